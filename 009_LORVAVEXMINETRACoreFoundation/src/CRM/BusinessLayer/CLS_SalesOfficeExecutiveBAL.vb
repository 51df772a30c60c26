' Business layer for linking sales offices with their executives. Save and FindBy pass records to
' CLS_SalesOffice_ExecutiveDAL, GetUnAssignedExecutivesSimpleHelpTable returns that layer's help
' table, and GetBookStructure describes the book that stores the links. Each link is one record
' with two numeric fields, the office id and the executive id.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.EVRERA.GLOBAL

Namespace CRM.BusinessLayer
    ''' <summary>
    ''' Saves which executives belong to which sales office and defines the book that stores it.
    ''' </summary>
    Public Class CLS_SalesOfficeExecutiveBAL

        ''' <summary>
        ''' Shared with the data layer, so both address the same book.
        ''' </summary>
        Public Const BookName As String = DataLayer.CLS_SalesOffice_ExecutiveDAL.BookName

        ''' <summary>
        ''' Id 0 inserts and returns the new id; any other Id updates and returns that Id.
        ''' </summary>
        Public Shared Function Save(ByVal Info As EntityObjects.CLS_SalesOffice_ExecutiveInfo) As Integer
            ' A missing record fails here, before the data layer is reached.
            If Info Is Nothing Then Throw New Exception("No recibí los parámetros completos para poder realizar la operación.")
            If Info.Id = 0 Then Return DataLayer.CLS_SalesOffice_ExecutiveDAL.Insert(Info)
            ' Update's own return value is dropped; the Id passed in is the one returned.
            DataLayer.CLS_SalesOffice_ExecutiveDAL.Update(Info)
            Return Info.Id
        End Function

        Public Shared Function FindBy(ByVal Info As EntityObjects.CLS_SalesOffice_ExecutiveInfo) As List(Of EntityObjects.CLS_SalesOffice_ExecutiveInfo)
            Return DataLayer.CLS_SalesOffice_ExecutiveDAL.FindBy(Info)
        End Function

        Public Shared Function GetUnAssignedExecutivesSimpleHelpTable() As DataTable
            Return DataLayer.CLS_SalesOffice_ExecutiveDAL.GetUnAssignedExecutivesSimpleHelpTable()
        End Function

        Public Shared Function GetFieldCollectionStructure() As CLS_Template_Field_Collection
            Dim FieldColl As New CLS_Template_Field_Collection
            ' Both fields are numeric ids, the office first and the executive second.
            FieldColl.Add(eBook.BusinessLayer.InternalBooks.ModCatalogBooks.HeaderField("SalesOfficeId", "Oficina de venta", "NUMERO", 1, 0))
            FieldColl.Add(eBook.BusinessLayer.InternalBooks.ModCatalogBooks.HeaderField("ExecutiveId", "Ejecutivo", "NUMERO", 2, 1))
            Return FieldColl
        End Function

        ''' <summary>
        ''' The book, starting at folio 1, and its template; reads gUsuario.Login when called.
        ''' </summary>
        Public Shared Function GetBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
            Dim Book As New eBook.EntityObjects.CLS_BookInfo
            With Book
                .ActualFolio = 1
                .InitialFolio = 1
                .LastUser = gUsuario.Login
                .Name = BookName
                .Description = "Ejecutivos por Oficina de Venta"
                .Status = eBook.EntityObjects.CLS_BookInfo.eStatus.Active
            End With
            Dim Template As New CLS_Template
            With Template
                .Description = Book.Name
                .Fields = GetFieldCollectionStructure()
            End With
            ' The definition pairs the book with a template built from
            ' GetFieldCollectionStructure, whose description is the book's name.
            Return New CLS_BookStructure(AssemblyName, Book, "Book para relacionar las oficinas de venta con sus ejecutivos.", Template)
        End Function

    End Class
End Namespace
