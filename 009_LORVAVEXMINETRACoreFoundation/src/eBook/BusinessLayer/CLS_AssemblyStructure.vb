' Base for module assemblies that register their default books. A subclass supplies its name,
' description, icon, URL and list of book structures. ExecuteAssemblyBookStructure walks that
' list, merges each declared book with any stored book of the same name, verifies its structure
' and records it under the assembly name. Progress goes to the first row of the progress table and
' out through ProgressPercent. UnInstallSatellite removes the registrations that are keyed by the
' assembly name.
Imports System.Drawing
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.EVRERA.Data
Imports LORVAVEX.EVRERA.Data.GeneralTables
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer


Namespace eBook.BusinessLayer

    Public MustInherit Class CLS_AssemblyStructure
        Implements IDefaultBooks

        Public Event ProgressPercent(ByVal percent As Integer)
        ''' <summary>
        ''' Shared with callers through ProgressTable; only row 0 is ever used.
        ''' </summary>
        Protected m_ProgressTable As GeneralTables.ProgressTableDataTable

        Public MustOverride Function GetAssemblyName() As String
        Public MustOverride Function GetAssemblyDescription() As String
        Public MustOverride Function GetAssemblyIcon() As Image
        Public MustOverride Function GetAssemblyUrl() As String
        Public MustOverride Function GetDefaultBookStruct() As List(Of CLS_BookStructure) Implements IDefaultBooks.GetDefaultBookStruct

        Public Sub New()
            If Me.ProgressTable Is Nothing _
            Then Me.ProgressTable = New GeneralTables.ProgressTableDataTable
        End Sub

        Public Property ProgressTable() As GeneralTables.ProgressTableDataTable Implements IDefaultBooks.ProgressTable
            Get
                Return Me.m_ProgressTable
            End Get
            Set(ByVal value As GeneralTables.ProgressTableDataTable)
                Me.m_ProgressTable = value
            End Set
        End Property


        ''' <summary>
        ''' Returns how many structures were processed, or 0 when the list is Nothing or empty, in
        ''' which case the progress table is left untouched.
        ''' </summary>
        Public Overridable Function ExecuteAssemblyBookStructure() As Integer
            Dim ListStruct As List(Of CLS_BookStructure) = Me.GetDefaultBookStruct
            Dim RowProgress As GeneralTables.ProgressTableRow
            Dim intProgressIncrement As Integer
            Dim BookBAL As CLS_Book
            Dim BookExists As CLS_BookInfo

            Dim intReturn As Integer = 0

            If Not ListStruct Is Nothing AndAlso ListStruct.Count > 0 Then

                If Me.ProgressTable Is Nothing Then Me.ProgressTable = New GeneralTables.ProgressTableDataTable

                ' Adds row 0 only when the table is empty, so an existing first row is reused and
                ' reset below.
                If Not Me.ProgressTable Is Nothing AndAlso Not Me.ProgressTable.Rows.Count > 0 Then Me.ProgressTable.Rows.Add(Me.ProgressTable.NewRow)
                RowProgress = Me.ProgressTable.Rows(0)

                ' The division yields a Double that is rounded into the Integer; with 3 structures
                ' the step is 33, so the bar ends at 99, not 100.
                intProgressIncrement = 100 / ListStruct.Count

                RowProgress.Value = 0
                RowProgress.Maximum = 100

                ' Pumps pending UI messages so a form showing the progress row can repaint during
                ' the loop.
                System.Windows.Forms.Application.DoEvents()
                BookBAL = New CLS_Book
                For Each BookStr As CLS_BookStructure In ListStruct
                    With BookStr
                        RowProgress.Message = String.Format("Verificando book {0}...", IIf(String.IsNullOrEmpty(.Book.Description), .Book.Name, .Book.Description))

                        ' Vemos si ya fue registrado para no supervisar las propiedades con auditoría
                        BookExists = BookBAL.GetBook(.Book.Name)
                        Dim BookReview As CLS_BookInfo = CLS_Reflection.CopyPropertyValues(.Book)
                        If BookExists IsNot Nothing Then .Book = BookExists

                        Dim IsNew As Boolean = False
                        .Book.IsForModule = True
                        .Template.TemplateType = CLS_TemplateInfo.eType.Process
                        .Book.ModuleName = Me.GetAssemblyName
                        .Book.MandatoryParameters = BookReview.MandatoryParameters
                        .Book.MandatoryProcess = BookReview.MandatoryProcess
                        Dim iBookId As Integer = BookBAL.VerifyBookStruct(.Book, .Template, IsNew)

                        ' Uses the id returned by the verification so the configuration points at
                        ' the stored book.
                        CLS_AppExtAssemblyBookConfig.RegisterBookStruct(Me.GetAssemblyName, iBookId, BookStr)

                        intReturn += 1

                        RowProgress.Value += intProgressIncrement

                        System.Windows.Forms.Application.DoEvents()
                        ' Sends the running total, not the step.
                        RaiseEvent ProgressPercent(RowProgress.Value)
                    End With
                Next
            End If

            Return intReturn
        End Function

        ''' <summary>
        ''' The three local removals run first, and any exception from them propagates. The license
        ''' call's exceptions are swallowed, so True is returned whenever the local steps succeed.
        ''' </summary>
        Public Overridable Function UnInstallSatellite(ByVal ProjectId As Integer) As Boolean
            Dim BAL As New CLS_MENU
            BAL.DeleteSatelliteMenu(Me.GetAssemblyName)

            Dim InternalBAL As New CLS_AppExtAssemblyBookConfig
            InternalBAL.DeleteAssemblyInformation(Me.GetAssemblyName)

            Dim ChkBAL As New CLS_SatelliteBAL
            ChkBAL.UnregisterSatellite(Me.GetAssemblyName)

            Try
                Dim LicBAL As New CLS_LicenseServiceProxy
                LicBAL.LicenseServiceActive()
                LicBAL.UnregisterSatellite(ProjectId, Me.GetAssemblyName)
            Catch ex As Exception
                'No reportarlo porque podría no existir el servicio
            End Try

            Return True
        End Function

    End Class
End Namespace
