' Business layer for the client's additional information pages: Save, FindBy and GetSimpleReport
' pass straight to CLS_CustomerAdditionalDAL, while GetBookStructure describes the book those
' pages live in. The book definition joins a CLS_BookInfo with a template whose fields come from
' GetFieldCollectionStructure. It reads the shared gUsuario, which must be set before
' GetBookStructure is called.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.EVRERA.GLOBAL

Namespace CRM.BusinessLayer
    ''' <summary>
    ''' Saves the additional pages of client information (a book or view related to the client) and defines the book that stores them.
    ''' </summary>
    Public Class CLS_CustomerAdditionalBAL

        ''' <summary>
        ''' Taken from the data layer, so the book this class defines and the one the data layer
        ''' reads and writes always share a name.
        ''' </summary>
        Public Const BookName As String = DataLayer.CLS_CustomerAdditionalDAL.BookName

        ''' <summary>
        ''' Id 0 inserts and returns the new id; any other Id updates and returns that Id.
        ''' </summary>
        Public Shared Function Save(ByVal Info As EntityObjects.CLS_CustomerAdditionalInfo) As Integer
            ' A missing record fails here, before any data-layer call.
            If Info Is Nothing Then Throw New Exception("No recibí los parámetros completos para poder realizar la operación.")
            If Info.Id = 0 Then Return DataLayer.CLS_CustomerAdditionalDAL.Insert(Info)
            ' Whatever Update returns is ignored; the caller gets back the Id it sent.
            DataLayer.CLS_CustomerAdditionalDAL.Update(Info)
            Return Info.Id
        End Function

        Public Shared Function FindBy(ByVal Info As EntityObjects.CLS_CustomerAdditionalInfo) As List(Of EntityObjects.CLS_CustomerAdditionalInfo)
            Return DataLayer.CLS_CustomerAdditionalDAL.FindBy(Info)
        End Function

        Public Shared Function GetSimpleReport() As DataTable
            Return DataLayer.CLS_CustomerAdditionalDAL.GetSimpleReport()
        End Function

        Public Shared Function GetFieldCollectionStructure() As CLS_Template_Field_Collection
            Dim FieldColl As New CLS_Template_Field_Collection
            ' Each page record has six fields: page name, description and relation field as text,
            ' and the book id, view id and relation type as numbers.
            FieldColl.Add(eBook.BusinessLayer.InternalBooks.ModCatalogBooks.HeaderField("PageName", "Página", "TEXTO", 1, 0))
            FieldColl.Add(eBook.BusinessLayer.InternalBooks.ModCatalogBooks.HeaderField("PageDescription", "Descripción", "TEXTO", 2, 1))
            FieldColl.Add(eBook.BusinessLayer.InternalBooks.ModCatalogBooks.HeaderField("BookId", "Book", "NUMERO", 0, 2))
            FieldColl.Add(eBook.BusinessLayer.InternalBooks.ModCatalogBooks.HeaderField("ViewId", "Vista", "NUMERO", 0, 3))
            FieldColl.Add(eBook.BusinessLayer.InternalBooks.ModCatalogBooks.HeaderField("RelationField", "Campo de relación", "TEXTO", 0, 4))
            FieldColl.Add(eBook.BusinessLayer.InternalBooks.ModCatalogBooks.HeaderField("RelationType", "Tipo de relación", "NUMERO", 0, 5))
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
                .Description = "Información adicional del cliente"
                .Status = eBook.EntityObjects.CLS_BookInfo.eStatus.Active
            End With
            Dim Template As New CLS_Template
            With Template
                .Description = Book.Name
                .Fields = GetFieldCollectionStructure()
            End With
            ' CLS_BookStructure bundles the assembly name, the book, a description text and the
            ' template into one definition.
            Return New CLS_BookStructure(AssemblyName, Book, "Book para almacenar las páginas de información adicional de los clientes.", Template)
        End Function

    End Class
End Namespace
