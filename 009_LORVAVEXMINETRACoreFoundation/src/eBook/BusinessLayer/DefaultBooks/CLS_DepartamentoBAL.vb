' Defines the accounting-departments book and keeps its supporting records in place. It builds the
' book structure from the accounting-account template fields and seeds three default rows when the
' header table is empty. It also gets or creates the book's tree-view configuration and two lookup
' help entries. Every lookup keys off the BookName constant, which also serves as the header table
' name. The tree configuration first resolves the book id and re-verifies the structure through
' GetBookStructure. The help methods look up the book by name and create an entry only when none
' matches their description.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.BusinessLayer.DefaultBooks
Public Class CLS_DepartamentoBAL
    Inherits CLS_BaseDefaultBook

    ''' <summary>
    ''' Used as the book name, the header table name, the template description and the lookup key
    ''' passed to CLS_Book.GetId and CLS_Book.GetBook, so changing it detaches the class from any
    ''' book already stored under the old name.
    ''' </summary>
    Public Const BookName As String = "eDepartamentoContable"
    Private m_DepartamentoDAL As CLS_DepartamentoDAL

#Region "Constructores"
    Public Sub New()
        ' The instance is created here, but the members shown below call only shared members of
        ' CLS_DepartamentoDAL.
        m_DepartamentoDAL = New CLS_DepartamentoDAL
    End Sub
#End Region

#Region "Mantenimiento de la estructura del book"
    ''' <summary>
    ''' AssemblyName is passed unchanged into CLS_BookStructure. Any failure is rethrown with a
    ''' "GetBookStructure:" prefix and keeps the original as the inner exception.
    ''' </summary>
    Public Function GetBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
        Dim lvBookStruct As CLS_BookStructure = Nothing
        Try
            'Definicion del book
            Dim lvBookInfo As New CLS_BookInfo

            With lvBookInfo
                .Description = "Departamentos Contables"
                .HeaderTableName = BookName
                .Name = BookName
            End With


            'Template para la captura de datos
            'Una plantilla de captura es en la que defines los datos que deberá capturar el usuario
            'para una operacion. Pero puede haber varias plantillas para capturar cantidades
            'diferentes de datos. Digamos una de conjunto, o por cantidades. O segun se vaya
            'a llenar.
            Dim lvTemplate As New CLS_Template

            With lvTemplate
                .Description = BookName
                ' The capture fields come from the accounting-account template, which is why the
                ' seeded rows and help entries below use column names such as CveCtaContable,
                ' TipoCuenta and NivelSum.
                .Fields = CLS_CuentaContableBAL.GetTemplateFieldCollection
            End With


            lvBookStruct = New CLS_BookStructure(AssemblyName, lvBookInfo, "Book para la captura de los departamentos contables del sinf.", lvTemplate)

        Catch ex As Exception
            Dim msg As String

            msg = String.Format("GetBookStructure: {0}", ex.Message)
            Throw New Exception(msg, ex)
        End Try

        Return lvBookStruct

    End Function

    'Cuando se agrega un book al sinf, normalmente se agregan ciertos registros default
    'Estos son cuando tiene una lista catalogos fija y basica
    Public Sub InsertaRegistrosDefault()
        Try
            ' Loads the rows with num_doc above zero. Seeding happens only when this returns no
            ' rows, so calling the method again on a populated book inserts nothing.
            Dim lvDS As New CLS_BookDataset(BookName, "num_doc > 0")

            ' When the dataset has no header table, the method silently does nothing.
            If lvDS.HeaderTable IsNot Nothing Then
                If lvDS.HeaderTable.Rows.Count = 0 Then
                    Dim lvRow As DataRow
                    lvRow = lvDS.HeaderTable.NewRow
                    ' The "0000" row is written with NivelSum 1 and no IdCuentaPadre. The two rows
                    ' after it use NivelSum 8.
                    lvRow("CveCtaContable") = "0000"
                    lvRow("Descripcion") = "DEPARTAMENTOS"
                    lvRow("TipoCuenta") = 1
                    lvRow("NivelSum") = 1
                    lvDS.HeaderTable.Rows.Add(lvRow)

                    lvRow = lvDS.HeaderTable.NewRow
                    lvRow("CveCtaContable") = "50"
                    lvRow("Descripcion") = "BALANCE GENERAL"
                    lvRow("TipoCuenta") = 1
                    lvRow("NivelSum") = 8
                    ' IdCuentaPadre is the column the tree configuration names as ParentFieldName,
                    ' so both following rows hang under the node with id 1.
                    lvRow("IdCuentaPadre") = 1
                    lvDS.HeaderTable.Rows.Add(lvRow)

                    lvRow = lvDS.HeaderTable.NewRow
                    lvRow("CveCtaContable") = "01"
                    lvRow("Descripcion") = "DEPARTAMENTO 01 <ejemplo>"
                    lvRow("TipoCuenta") = 1
                    lvRow("NivelSum") = 8
                    lvRow("IdCuentaPadre") = 1
                    lvDS.HeaderTable.Rows.Add(lvRow)

                    ' A single Update call persists all three new rows together.
                    lvDS.Update()
                Else

                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region
#Region "TreeViewConfiguracion"

    ''' <summary>
    ''' Throws when GetId returns zero or less, meaning the book must already be registered before
    ''' its tree configuration can be requested.
    ''' </summary>
    Public Function GetOrCreateDeptoContableTreeConfig() As CLS_BookTreeStructCfgInfo
        Dim lvBookId As Integer = 0
        Dim lvBook As New CLS_Book

        lvBookId = lvBook.GetId(BookName)

        If lvBookId > 0 Then

            Dim lvHasChanges As Boolean

            'Garantiza que las propiedades de los campos de
            'siempre se generen para este book.
            lvBook.VerifyBookStruct(GetBookStructure("CxC"), lvHasChanges)

            Dim lvBookTreeStructCfgBAL As New CLS_BookTreeStructCfg
            Dim lvBookTreeStructCfgList As List(Of CLS_BookTreeStructCfgInfo)


            ' The configuration is identified by the pair of BookId and Code "DeptosContables".
            ' When several match, the first in the returned list is used.
            lvBookTreeStructCfgList = lvBookTreeStructCfgBAL.FindBy(New CLS_BookTreeStructCfgInfo With {.BookId = lvBookId, .Code = "DeptosContables"})

            If lvBookTreeStructCfgList IsNot Nothing AndAlso
                lvBookTreeStructCfgList.Count > 0 Then

                Return lvBookTreeStructCfgList(0)

            Else
                Dim lvConfig As New CLS_BookTreeStructCfgInfo

                With lvConfig
                    .BookId = lvBookId
                    .Code = "DeptosContables"
                    .Title = "Catalogo de Deptos Contables"
                    .ParentFieldName = "IdCuentaPadre"
                    .AllowAddNew = True
                    .AllowEdit = True
                    .AllowMoveTree = False 'Para que no se pueda mover.
                    .AllowDelete = True
                    .AccountCaracterNumber = 2
                    .IsAccountingCatalog = False
                    ' The displayed columns are ordered by their Order values 0, 1 and 3. The list
                    ' is built only when a new configuration is created, not when an existing one
                    ' is found.
                    .FieldCfg = New List(Of CLS_BookTreeStructFieldInfo)
                    .FieldCfg.Add(New CLS_BookTreeStructFieldInfo With {.FieldName = "CveCtaContable", .FieldDescription = "Cuenta Contable", .Order = 0})
                    .FieldCfg.Add(New CLS_BookTreeStructFieldInfo With {.FieldName = "Descripcion", .FieldDescription = "Descripcion", .Order = 1})
                    .FieldCfg.Add(New CLS_BookTreeStructFieldInfo With {.FieldName = "NivelSum", .FieldDescription = "NivelSum", .Order = 3})

                End With
                ' Save's return value becomes the Id, so the caller receives the same persisted
                ' configuration that a later FindBy would return.
                lvConfig.Id = lvBookTreeStructCfgBAL.Save(lvConfig)

                Return lvConfig
            End If


        Else
            Throw New Exception(String.Format("No encontré el id del book {0}", BookName))
        End If

    End Function

#End Region

    ''' <summary>
    ''' Both overloads delegate directly to the data layer. The second supplies an explicit
    ''' connection string instead of the default one.
    ''' </summary>
    Public Shared Function GetSimpleHelpTable() As DataTable
        Return CLS_DepartamentoDAL.GetSimpleHelpTable()
    End Function
    Public Shared Function GetSimpleHelpTable(ByVal _ConnectionString As String) As DataTable
        Return CLS_DepartamentoDAL.GetSimpleHelpTable(_ConnectionString)
    End Function

    ''' <summary>
    ''' Returns the id of the help entry described as "AYUDA-eDepartamentos", creating it on first
    ''' use. If the book is not found, Return Nothing on an Integer yields 0.
    ''' </summary>
    Public Function GetHelp_Departamento() As Integer
        Try
            Dim lvBookBAL As New CLS_Book
            Dim lvBook As CLS_BookInfo

            lvBook = lvBookBAL.GetBook(BookName)

            If lvBook IsNot Nothing AndAlso lvBook.Id > 0 Then
                Dim lvTableEst As New CLS_HELP
                Dim lvTabEst As New CLS_TabEstInfo

                lvTabEst.Description = "AYUDA-eDepartamentos"

                Dim lvTables As List(Of CLS_TabEstInfo)

                ' The search uses only the Description set just above, so the description alone
                ' decides whether an existing entry is reused.
                lvTables = lvTableEst.FindBy(lvTabEst)

                If lvTables IsNot Nothing AndAlso lvTables.Count > 0 Then
                    Return lvTables(0).Id
                Else
                    lvTabEst.Field1 = "CveCtaContable"
                    lvTabEst.Field2 = "Descripcion"
                    lvTabEst.Header1 = "Departamento"
                    lvTabEst.Header2 = "Descripcion"
                    lvTabEst.TableName = lvBook.HeaderTableName
                    ' For example, a book with id 12 gets the code "AF4-12".
                    ' GetHelp_DepartamentoNivel8 builds the same code, so the two entries differ
                    ' only by Description and their contents.
                    lvTabEst.Code = "AF4-" & lvBook.Id.ToString
                    lvTabEst.Status = CLS_TabEstInfo.eStatus.Active

                    Return lvTableEst.Save(lvTabEst)
                End If
            End If


            Return Nothing
        Catch ex As Exception
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Works like GetHelp_Departamento, but its entry shows four columns and carries a filter. It
    ''' also returns 0 when the book cannot be found.
    ''' </summary>
    Public Function GetHelp_DepartamentoNivel8() As Integer
        Try
            Dim lvBookBAL As New CLS_Book
            Dim lvBook As CLS_BookInfo

            lvBook = lvBookBAL.GetBook(BookName)

            If lvBook IsNot Nothing AndAlso lvBook.Id > 0 Then
                Dim lvTableEst As New CLS_HELP
                Dim lvTabEst As New CLS_TabEstInfo

                lvTabEst.Description = "AYUDA-eDepartamentos(Nivel8)"

                Dim lvTables As List(Of CLS_TabEstInfo)

                lvTables = lvTableEst.FindBy(lvTabEst)

                If lvTables IsNot Nothing AndAlso lvTables.Count > 0 Then
                    Return lvTables(0).Id
                Else
                    lvTabEst.Field1 = "CveCtaContable"
                    lvTabEst.Field2 = "Descripcion"
                    lvTabEst.Field3 = "TipoCuenta"
                    lvTabEst.Field4 = "NivelSum"
                    lvTabEst.Header1 = "CveCtaContable"
                    lvTabEst.Header2 = "Descripcion"
                    lvTabEst.Header3 = "TipoCuenta"
                    lvTabEst.Header4 = "NivelSum"
                    lvTabEst.TableName = lvBook.HeaderTableName
                    lvTabEst.Code = "AF4-" & lvBook.Id.ToString
                    lvTabEst.Status = CLS_TabEstInfo.eStatus.Active
                    ' The filter id comes from the accounting-account class, so this help entry
                    ' applies the same level-8 restriction that the account catalogue uses.
                    lvTabEst.FilterId = CLS_CuentaContableBAL.GetFilter_CuentaNivel8()

                    Return lvTableEst.Save(lvTabEst)
                End If
            End If

            Return Nothing
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Exposes the BookName constant through the base class property.
    ''' </summary>
    Public Overrides ReadOnly Property Book_Name As String
        Get
            Return BookName
        End Get
    End Property

    Public Overrides Sub VerifyHelpinFields()

        Try
        Catch ex As Exception
            Dim msg As String

            msg = String.Format("CLS_ProductCBAL.VerifyHelpinFields: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Sub

End Class

End Namespace
