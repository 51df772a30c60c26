' Business layer for the client statuses the CRM uses. Save, FindBy and GetSimpleHelpTable pass
' through to CLS_StatusDAL, and GetBookStructure builds the definition of the book that holds the
' statuses, with a template of three text fields: Code, Name and Description.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.EVRERA.GLOBAL

Namespace CRM.BusinessLayer
    ''' <summary>
    ''' Saves the CRM client statuses and defines the book that stores them.
    ''' </summary>
    Public Class CLS_StatusBAL

        ''' <summary>
        ''' Same constant as the data layer, so the defined book and the stored records line up by
        ''' name.
        ''' </summary>
        Public Const BookName As String = DataLayer.CLS_StatusDAL.BookName

        ''' <summary>
        ''' Id 0 inserts and returns the new id; any other Id updates and returns that Id.
        ''' </summary>
        Public Shared Function Save(ByVal Info As EntityObjects.CLS_StatusInfo) As Integer
            ' A missing record means an exception before the data layer is called.
            If Info Is Nothing Then Throw New Exception("No recibí los parámetros completos para poder realizar la operación.")
            If Info.Id = 0 Then Return DataLayer.CLS_StatusDAL.Insert(Info)
            ' Update's result is not used; the caller gets back the same Id it passed.
            DataLayer.CLS_StatusDAL.Update(Info)
            Return Info.Id
        End Function

        Public Shared Function FindBy(ByVal Info As EntityObjects.CLS_StatusInfo) As List(Of EntityObjects.CLS_StatusInfo)
            Return DataLayer.CLS_StatusDAL.FindBy(Info)
        End Function

        Public Shared Function GetSimpleHelpTable() As DataTable
            Return DataLayer.CLS_StatusDAL.GetSimpleHelpTable()
        End Function

        Public Shared Function GetFieldCollectionStructure() As CLS_Template_Field_Collection
            Dim FieldColl As New CLS_Template_Field_Collection
            ' All three fields are text; Code and Name are added first, and Description last.
            FieldColl.Add(eBook.BusinessLayer.InternalBooks.ModCatalogBooks.HeaderField("Code", "Clave", "TEXTO", 1, 0))
            FieldColl.Add(eBook.BusinessLayer.InternalBooks.ModCatalogBooks.HeaderField("Name", "Nombre", "TEXTO", 2, 1))
            FieldColl.Add(eBook.BusinessLayer.InternalBooks.ModCatalogBooks.HeaderField("Description", "Descripción", "TEXTO", 0, 2))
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
                .Description = "Estatus de Cliente"
                .Status = eBook.EntityObjects.CLS_BookInfo.eStatus.Active
            End With
            Dim Template As New CLS_Template
            With Template
                .Description = Book.Name
                .Fields = GetFieldCollectionStructure()
            End With
            ' Bundles the assembly name, the book, a description text and the template, whose
            ' description repeats the book's name.
            Return New CLS_BookStructure(AssemblyName, Book, "Book para almacenar la configuración de los Estatus de clientes.", Template)
        End Function

    End Class
End Namespace
