' Wraps stored views for the business layer as CLS_View, a CLS_Template that also carries a
' connection string. A view can be built empty, loaded by id through the base class, or copied
' from a data-layer row, whose columns GetView maps onto the template properties. The two search
' functions work by example: each property of the given view that differs from a freshly
' constructed CLS_View becomes a filter criterion for the data layer, and the matching rows come
' back as views. The remaining shared functions pass straight through to the data layer's help
' tables and id lookup.
Namespace eBook.BusinessLayer
    Public Class CLS_View
        Inherits CLS_Template

#Region "Propiedades"
        Private m_ConnectionString As String

        Public Property ConnectionString As String
            Get
                Return m_ConnectionString
            End Get
            Set(value As String)
                m_ConnectionString = value
            End Set
        End Property
#End Region

#Region "Constructores"
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal ViewId As Integer)
            MyBase.New(ViewId)
        End Sub

        ''' <summary>
        ''' No base constructor is named, so the parameterless one runs first, and GetView then
        ''' overwrites the mapped properties; a Nothing row leaves the defaults.
        ''' </summary>
        Public Sub New(ByVal Template As DataLayer.CLS_VIEW)
            GetView(Template)
        End Sub
#End Region

#Region "Métodos privados"
        ''' <summary>
        ''' Copies the columns one to one, and properties not listed keep their values from
        ''' construction. Any error is replaced by a new Exception that holds only the message text,
        ''' without the original as inner exception.
        ''' </summary>
        Private Sub GetView(ByVal View As DataLayer.CLS_VIEW)
            Try
                If View IsNot Nothing Then
                    With View
                        BookId = .Cve_Bloq
                        CommonTemplate = .Common_Template
                        Description = .Desc_Doc
                        Id = .Cve_Doc
                        LastModification = .Ult_Acc
                        LastPassword = .Ult_Pasw
                        ParentTemplate = .PlantillaPadre
                        PnlHeight = .Alto_Pnlenc
                        Status = .Estatus
                        Version = .Version
                    End With
                End If
            Catch ex As Exception
                Dim Message As String = String.Format("CLS_TEMPLATE.getTemplate: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Sub
#End Region

#Region "Métodos públicos"
        Public Shared Function FindBy(ByVal Template As CLS_View) As List(Of CLS_View)
            FindBy = Nothing
            Try
                If Template IsNot Nothing Then
                    ' A fresh view supplies the default values. Only properties that differ from
                    ' them go into the filter, so a value equal to its default cannot be searched
                    ' for.
                    Dim Default_CLS_Template As New CLS_View
                    Dim Filter As New DataLayer.CLS_VIEW
                    With Template
                        If .BookId <> Default_CLS_Template.BookId Then Filter.Cve_Bloq = .BookId
                        If .CommonTemplate <> Default_CLS_Template.CommonTemplate Then Filter.Common_Template = .CommonTemplate
                        ' Description and Status are compared trimmed and uppercased, so a value
                        ' differing only in case or surrounding spaces adds no criterion. Both
                        ' must be non-Nothing, or Trim throws and the catch wraps the error.
                        If .Description.Trim.ToUpper <> Default_CLS_Template.Description.Trim.ToUpper Then Filter.Desc_Doc = .Description
                        If .Id <> Default_CLS_Template.Id Then Filter.Cve_Doc = .Id
                        If .ParentTemplate <> Default_CLS_Template.ParentTemplate Then Filter.PlantillaPadre = .ParentTemplate
                        If .PnlHeight <> Default_CLS_Template.PnlHeight Then Filter.Alto_Pnlenc = .PnlHeight
                        If .Status.Trim.ToUpper <> Default_CLS_Template.Status.Trim.ToUpper Then Filter.Estatus = .Status
                        ' LastModification, LastPassword and Version are never used as criteria
                        ' here.
                        Dim Data() As DataLayer.CLS_VIEW = Filter.FindBy(Filter)
                        ' Returns Nothing, not an empty list, when the template is Nothing or no
                        ' rows match; Nothing entries among the rows are skipped.
                        If Data IsNot Nothing AndAlso Data.Length > 0 Then
                            Dim List As New List(Of CLS_View)
                            For Each View As DataLayer.CLS_VIEW In Data
                                If View IsNot Nothing Then List.Add(New CLS_View(View))
                            Next
                            Return List
                        End If
                    End With
                End If
            Catch ex As Exception
                Dim Message As String = String.Format("CLS_.: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function

        ''' <summary>
        ''' Devuelve un arreglo con el Id y Descripcion del libro para el 
        ''' objeto CatalogSimpleHelp
        ''' </summary>
        ''' <param name="View"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function SimpleHelp_FindBy(ByVal View As CLS_View) As CLS_View()
            SimpleHelp_FindBy = Nothing
            Dim ReturnValues() As CLS_View = Nothing
            Try
                If View IsNot Nothing Then
                    Dim Default_View As New CLS_View
                    Dim Filter As New DataLayer.CLS_VIEW

                    With Filter
                        ' Follows the same query-by-example rule as FindBy, but with plain
                        ' comparisons, so case and spaces count, and with LastPassword as an extra
                        ' criterion; VB string <> treats Nothing as equal to "".
                        If View.BookId <> Default_View.BookId Then .Cve_Bloq = View.BookId
                        If View.CommonTemplate <> Default_View.CommonTemplate Then .Common_Template = View.CommonTemplate
                        If View.Description <> Default_View.Description Then .Desc_Doc = View.Description
                        If View.Id <> Default_View.Id Then .Cve_Doc = View.Id
                        If View.LastPassword <> Default_View.LastPassword Then .Ult_Pasw = View.LastPassword
                        If View.ParentTemplate <> Default_View.ParentTemplate Then .PlantillaPadre = View.ParentTemplate
                        If View.PnlHeight <> Default_View.PnlHeight Then .Alto_Pnlenc = View.PnlHeight
                        If View.Status <> Default_View.Status Then .Estatus = View.Status
                        Dim d() As DataLayer.CLS_VIEW = DataLayer.CLS_VIEW.SimpleHelp_FindBy(Filter)
                        If d IsNot Nothing Then
                            ' The array grows by one for each non-Nothing row through ReDim
                            ' Preserve, and each entry carries only Id and Description; for
                            ' example, rows {A, Nothing, B} give a two-element array.
                            ReturnValues = New CLS_View() {}

                            For i As Integer = 0 To d.Length - 1
                                If d(i) IsNot Nothing Then
                                    ReDim Preserve ReturnValues(ReturnValues.Length)
                                    ReturnValues(ReturnValues.Length - 1) = New CLS_View

                                    With ReturnValues(ReturnValues.Length - 1)
                                        .Id = d(i).Cve_Doc
                                        .Description = d(i).Desc_Doc
                                    End With
                                End If
                            Next
                        End If
                        ' The result is Nothing if View or the data-layer result is Nothing, and
                        ' otherwise an array that may be empty.
                        SimpleHelp_FindBy = ReturnValues
                    End With
                End If
            Catch ex As Exception
                ' Unlike FindBy, errors are only logged, and the function then returns Nothing.
                Console.WriteLine("Error en la función CLS_VIEW.SimpleHelp_FindBy(" & ex.TargetSite.Name & "): " & ex.Message)
            End Try
        End Function

        Public Shared Function GetSimpleHelpTable() As DataTable
            Return DataLayer.CLS_VIEW.GetSimpleHelpTable
        End Function

        Public Shared Function GetSimpleHelpTable(BookId As Integer) As DataTable
            Return DataLayer.CLS_VIEW.GetSimpleHelpTable(BookId)
        End Function

        Public Shared Function GetSimpleHelpTableExternalBook(BookId As Integer) As DataTable
            Return DataLayer.CLS_VIEW.GetSimpleHelpTableExternalBook(BookId)
        End Function

        ''' <summary>
        ''' Instance method, but the lookup by view name uses no instance state.
        ''' </summary>
        Public Function GetId(ByVal ViewName As String) As Integer
            Return DataLayer.CLS_VIEW.GetViewId(ViewName)
        End Function

        Public Shared Function GetSimpleHelpTableActualizarProyectobyBiblioteca() As DataTable
            Return DataLayer.CLS_VIEW.GetSimpleHelpTableActualizarProyectobyBiblioteca()
        End Function
#End Region
    End Class
End Namespace
