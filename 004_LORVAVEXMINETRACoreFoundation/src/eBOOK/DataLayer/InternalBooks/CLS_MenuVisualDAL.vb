' Reads and writes visual menu rows: key, name, description and the image file name.
' GetEntityObject finds a live row by its NUM_DOC and maps it straight into an info object.
' GetFieldValues feeds the same four fields to the shared book functions for Insert and Update,
' and deletion is the base class's logical delete.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBOOK.DataLayer.InternalBooks
    ''' <summary>
    ''' Data layer of the internal book iMenuVisual: the visual menus (a background image, file
    ''' field NombreImagen, on which the buttons of iMenuVisualButton sit).
    ''' </summary>
    Public Class CLS_MenuVisualDAL
        Inherits CLS_InternalBookDAL

        Public Const BookName As String = "iMenuVisual"

        Protected Overrides ReadOnly Property InternalBookName As String
            Get
                Return BookName
            End Get
        End Property

        Public Function GetEntityObject(ByVal Id As Integer) As CLS_MenuVisualInfo
            ' Returns Nothing both for an Id that does not exist and for a logically deleted row,
            ' since SelectRows keeps only NUM_DOC above 0.
            Dim Row As DataRow = FirstRow(SelectRows("NUM_DOC = @ID", "@ID", Id))
            If Row Is Nothing Then Return Nothing
            Return New CLS_MenuVisualInfo With {
                .Id = Number(Row, CLS_MenuVisualInfo.FieldName.Id),
                .Clave = Text(Row, CLS_MenuVisualInfo.FieldName.Clave),
                .Nombre = Text(Row, CLS_MenuVisualInfo.FieldName.Nombre),
                .Descripcion = Text(Row, CLS_MenuVisualInfo.FieldName.Descripcion),
                .NombreImagen = Text(Row, CLS_MenuVisualInfo.FieldName.NombreImagen)}
        End Function

        ''' <summary>
        ''' Leaves Id out, because Update passes it separately to name the row; Clave is typed as a
        ''' key field and the other three as text.
        ''' </summary>
        Private Function GetFieldValues(ByVal Info As CLS_MenuVisualInfo) As List(Of CLS_FieldValues)
            With Info
                Return New List(Of CLS_FieldValues) From {
                    New CLS_FieldValues(CLS_MenuVisualInfo.FieldName.Clave, .Clave, ModEnums.FieldType.Clave),
                    New CLS_FieldValues(CLS_MenuVisualInfo.FieldName.Nombre, .Nombre, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_MenuVisualInfo.FieldName.Descripcion, .Descripcion, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_MenuVisualInfo.FieldName.NombreImagen, .NombreImagen, ModEnums.FieldType.Texto)}
            End With
        End Function

        Public Function Insert(ByVal Info As CLS_MenuVisualInfo) As Integer
            Return Functions.InsertinBook(BookName, GetFieldValues(Info), Nothing, ConnectionString)
        End Function

        Public Function Update(ByVal Info As CLS_MenuVisualInfo) As Integer
            Return Functions.UpdateinBook(BookName, GetFieldValues(Info), Nothing, Info.Id, ConnectionString)
        End Function

        Public Function GetSimpleHelpTable() As DataTable
            ' Help list of live menus ordered by key, with NUM_DOC shown as Id.
            Return Query(String.Format("select NUM_DOC as Id, Nombre, Clave, Descripcion from [{0}] where NUM_DOC > 0 order by Clave", HeaderTableName()))
        End Function

    End Class
End Namespace
