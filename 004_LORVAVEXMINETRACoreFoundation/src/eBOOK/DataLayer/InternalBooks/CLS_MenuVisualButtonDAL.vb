' Maps the buttons of visual menus between header-table rows and button info objects, covering
' each button's type, focus colour, position and the option it opens. The lookups by Id, by key
' and by filter each build a condition for the base class's SelectRows, which keeps only live
' rows. The row overload of GetEntityObject then turns the first row, or every row, into an info
' object. Insert and Update write the same nine fields from GetFieldValues, and deletion is the
' base class's logical delete.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBOOK.DataLayer.InternalBooks
    ''' <summary>
    ''' Data layer of the internal book iMenuVisualButton: the buttons placed on a visual menu.
    ''' </summary>
    Public Class CLS_MenuVisualButtonDAL
        Inherits CLS_InternalBookDAL

        Public Const BookName As String = "iMenuVisualButton"

        Protected Overrides ReadOnly Property InternalBookName As String
            Get
                Return BookName
            End Get
        End Property

        Public Function GetEntityObject(ByVal Row As DataRow) As CLS_MenuVisualBotonInfo
            ' TipoBoton and ColorFoco are stored as numbers and cast back to their enums here; a
            ' null column reads as 0 and becomes enum value 0.
            Return New CLS_MenuVisualBotonInfo With {
                .Id = Number(Row, CLS_MenuVisualBotonInfo.FieldName.Id),
                .IdMenuVisual = Number(Row, CLS_MenuVisualBotonInfo.FieldName.IdMenuVisual),
                .Clave = Text(Row, CLS_MenuVisualBotonInfo.FieldName.Clave),
                .Nombre = Text(Row, CLS_MenuVisualBotonInfo.FieldName.Nombre),
                .Descripcion = Text(Row, CLS_MenuVisualBotonInfo.FieldName.Descripcion),
                .TipoBoton = CType(Number(Row, CLS_MenuVisualBotonInfo.FieldName.TipoBoton), CLS_MenuVisualBotonInfo.eTipoBoton),
                .ColorFoco = CType(Number(Row, CLS_MenuVisualBotonInfo.FieldName.ColorFoco), CLS_MenuVisualBotonInfo.eColorFoco),
                .CoordenadaX = Number(Row, CLS_MenuVisualBotonInfo.FieldName.CoordenadaX),
                .CoordenadaY = Number(Row, CLS_MenuVisualBotonInfo.FieldName.CoordenadaY),
                .IdOpcion = Number(Row, CLS_MenuVisualBotonInfo.FieldName.IdOpcion)}
        End Function

        Public Function GetEntityObject(ByVal Id As Integer) As CLS_MenuVisualBotonInfo
            Dim Row As DataRow = FirstRow(SelectRows("NUM_DOC = @ID", "@ID", Id))
            If Row Is Nothing Then Return Nothing
            Return GetEntityObject(Row)
        End Function

        Public Function GetEntityObject(ByVal Code As String) As CLS_MenuVisualBotonInfo
            ' Matches on Clave alone, across all menus, so when buttons of two menus share a key
            ' the row returned first wins.
            Dim Row As DataRow = FirstRow(SelectRows("Clave = @CODE", "@CODE", Code))
            If Row Is Nothing Then Return Nothing
            Return GetEntityObject(Row)
        End Function

        ''' <summary>
        ''' The buttons that match the menu, key and option set in Filter (unset ones do not filter).
        ''' </summary>
        Public Function FindBy(ByVal Filter As CLS_MenuVisualBotonInfo) As List(Of CLS_MenuVisualBotonInfo)
            ' Seeded with 1 = 1 so the join below always yields a valid condition, even when no
            ' filter field is set.
            Dim Where As New List(Of String) From {"1 = 1"}
            If Filter.Id <> 0 Then Where.Add("NUM_DOC = @ID")
            If Filter.IdMenuVisual <> 0 Then Where.Add("IdMenuVisual = @MENU")
            If Not String.IsNullOrEmpty(Filter.Clave) Then Where.Add("Clave = @CODE")
            If Filter.IdOpcion <> 0 Then Where.Add("IdOpcion = @OPTION")
            ' All four parameters are always sent, whether or not their condition was added, and a
            ' null Clave goes as DBNull through Query. Example: IdMenuVisual 5 with the rest unset
            ' gives 1 = 1 and IdMenuVisual = @MENU, which returns every live button of menu 5.
            Return SelectRows(String.Join(" and ", Where), "@ID", Filter.Id, "@MENU", Filter.IdMenuVisual, "@CODE", Filter.Clave, "@OPTION", Filter.IdOpcion).
                Rows.Cast(Of DataRow).Select(Function(r) GetEntityObject(r)).ToList
        End Function

        ''' <summary>
        ''' The two enums are written as integers, matching the CType casts in GetEntityObject; Id
        ''' is not written and reaches Update separately.
        ''' </summary>
        Private Function GetFieldValues(ByVal Info As CLS_MenuVisualBotonInfo) As List(Of CLS_FieldValues)
            With Info
                Return New List(Of CLS_FieldValues) From {
                    New CLS_FieldValues(CLS_MenuVisualBotonInfo.FieldName.IdMenuVisual, .IdMenuVisual, ModEnums.FieldType.Numero),
                    New CLS_FieldValues(CLS_MenuVisualBotonInfo.FieldName.Clave, .Clave, ModEnums.FieldType.Clave),
                    New CLS_FieldValues(CLS_MenuVisualBotonInfo.FieldName.Nombre, .Nombre, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_MenuVisualBotonInfo.FieldName.Descripcion, .Descripcion, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_MenuVisualBotonInfo.FieldName.TipoBoton, CInt(.TipoBoton), ModEnums.FieldType.Numero),
                    New CLS_FieldValues(CLS_MenuVisualBotonInfo.FieldName.ColorFoco, CInt(.ColorFoco), ModEnums.FieldType.Numero),
                    New CLS_FieldValues(CLS_MenuVisualBotonInfo.FieldName.CoordenadaX, .CoordenadaX, ModEnums.FieldType.Numero),
                    New CLS_FieldValues(CLS_MenuVisualBotonInfo.FieldName.CoordenadaY, .CoordenadaY, ModEnums.FieldType.Numero),
                    New CLS_FieldValues(CLS_MenuVisualBotonInfo.FieldName.IdOpcion, .IdOpcion, ModEnums.FieldType.Numero)}
            End With
        End Function

        Public Function Insert(ByVal Info As CLS_MenuVisualBotonInfo) As Integer
            Return Functions.InsertinBook(BookName, GetFieldValues(Info), Nothing, ConnectionString)
        End Function

        Public Function Update(ByVal Info As CLS_MenuVisualBotonInfo) As Integer
            Return Functions.UpdateinBook(BookName, GetFieldValues(Info), Nothing, Info.Id, ConnectionString)
        End Function

        Public Function GetSimpleHelpTable() As DataTable
            ' Help list of live buttons ordered by key, with NUM_DOC renamed to Id.
            Return Query(String.Format("select NUM_DOC as Id, Clave, Nombre, IdMenuVisual from [{0}] where NUM_DOC > 0 order by Clave", HeaderTableName()))
        End Function

    End Class
End Namespace
