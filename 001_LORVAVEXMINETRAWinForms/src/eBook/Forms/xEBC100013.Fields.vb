Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook.Forms
Partial Public Class xEBC100013

#Region "Fields on the panel and the grid"
    ''' <summary>The header fields: the CLS_Controles on the pages of the header panel.</summary>
    Private Function HeaderFields() As List(Of CLS_Controles)
        Dim Result As New List(Of CLS_Controles)
        For Each Page As TabPage In tbcEncabezado.TabPages
            For Each Ctrl As Control In Page.Controls
                If TypeOf Ctrl Is CLS_Controles Then Result.Add(DirectCast(Ctrl, CLS_Controles))
            Next
        Next
        Return Result
    End Function

    ''' <summary>The detail fields: the columns of the detail grid's table style.</summary>
    Private Function DetailFields() As List(Of CLS_TextBoxColumn)
        Dim Result As New List(Of CLS_TextBoxColumn)
        For Each Column As DataGridColumnStyle In TableStyle1.GridColumnStyles
            If TypeOf Column Is CLS_TextBoxColumn Then Result.Add(DirectCast(Column, CLS_TextBoxColumn))
        Next
        Return Result
    End Function

    Private Shared Function SameName(ByVal a As String, ByVal b As String) As Boolean
        Return String.Compare(If(a, "").Trim, If(b, "").Trim, True) = 0
    End Function

    ''' <summary>
    ''' The next letter free for a number field: formulas name number fields by one letter (the
    ''' LETRA column holds one character), so A to Z in order, skipping those taken by the header's
    ''' and the grid's number fields. Nothing when all 26 are taken.
    ''' </summary>
    Private Function getNextLetter() As String
        Dim Used As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        For Each Field As CLS_Controles In HeaderFields()
            If String.Compare(Field.TipoCampo, "Numero", True) = 0 AndAlso Not String.IsNullOrWhiteSpace(Field.Letra) Then Used.Add(Field.Letra.Trim)
        Next
        For Each Column As CLS_TextBoxColumn In DetailFields()
            If String.Compare(Column.TipoCampo, "Numero", True) = 0 AndAlso Not String.IsNullOrWhiteSpace(Column.Letra) Then Used.Add(Column.Letra.Trim)
        Next
        For Code As Integer = Asc("A"c) To Asc("Z"c)
            If Not Used.Contains(Chr(Code)) Then Return Chr(Code)
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Whether the field of a list item is already placed: among the header fields when Header,
    ''' among the grid columns otherwise (hidden ones count too). Matched by name.
    ''' </summary>
    Private Function ControlyaExiste(ByVal Item As CLS_ListViewItem, ByVal Header As Boolean) As Boolean
        If Item Is Nothing Then Return False
        If Header Then Return HeaderFields().Exists(Function(f) SameName(f.Nombre, Item.Nombre))
        Return DetailFields().Exists(Function(c) SameName(c.Nombre, Item.Nombre))
    End Function

    ''' <summary>
    ''' Checks the items of the field list whose field is already placed (header or grid) and
    ''' unchecks the others. The ItemCheck handler, which keeps the user from changing the marks,
    ''' is detached meanwhile.
    ''' </summary>
    Private Sub ChecaItemsyaExistan(ByVal List As ListView)
        Dim Placed As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        For Each Field As CLS_Controles In HeaderFields()
            Placed.Add(If(Field.Nombre, "").Trim)
        Next
        For Each Column As CLS_TextBoxColumn In DetailFields()
            Placed.Add(If(Column.Nombre, "").Trim)
        Next
        RemoveHandler lsvCampos.ItemCheck, AddressOf lsvCampos_ItemCheck
        Try
            For Each Item As ListViewItem In List.Items
                Dim Name As String = If(TypeOf Item Is CLS_ListViewItem, DirectCast(Item, CLS_ListViewItem).Nombre, Item.Text)
                Item.Checked = Placed.Contains(If(Name, "").Trim)
            Next
        Finally
            AddHandler lsvCampos.ItemCheck, AddressOf lsvCampos_ItemCheck
        End Try
    End Sub

    ''' <summary>Empties the list of fields offered for dragging (it is refilled for a virtual or view template).</summary>
    Private Sub QuitaListViewItems()
        lsvCampos.Items.Clear()
    End Sub
#End Region

#Region "Kind of template"
    ''' <summary>The active blocks (books) of a template: dbCONF_BLOQ rows with that CVE_DOC.</summary>
    Private Function BlocksOf(ByVal CveDoc As Object) As DataTable
        If CveDoc Is Nothing OrElse IsDBNull(CveDoc) OrElse Not IsNumeric(CveDoc) Then Return Nothing
        Return SqlHelper.ExecuteDatatable(String.Format("SELECT BOOKVIRTUAL, INTERNO FROM dbCONF_BLOQ WHERE ESTATUS = 'A' AND CVE_DOC = {0}", CInt(CveDoc)), BookConnectionString)
    End Function

    ''' <summary>esVirtual_ is set when a book of the template is a virtual book (BOOKVIRTUAL not 0).</summary>
    Private Sub ChecaSiEsVirtual(ByVal CveDoc As Object)
        esVirtual_ = False
        Dim Blocks As DataTable = BlocksOf(CveDoc)
        If Blocks Is Nothing Then Exit Sub
        For Each Row As DataRow In Blocks.Rows
            If Not IsDBNull(Row("BOOKVIRTUAL")) AndAlso CInt(Row("BOOKVIRTUAL")) <> 0 Then esVirtual_ = True
        Next
    End Sub

    ''' <summary>
    ''' Whether the template belongs to an internal book of the system (INTERNO); such templates
    ''' are shown but not saved or deleted here.
    ''' </summary>
    Private Function esBookInterno(ByVal CveDoc As Object) As Boolean
        Dim Blocks As DataTable = BlocksOf(CveDoc)
        If Blocks Is Nothing Then Return False
        For Each Row As DataRow In Blocks.Rows
            If Not IsDBNull(Row("INTERNO")) AndAlso CBool(Row("INTERNO")) Then
                IsInternalBook = True
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>Whether the book being designed lives in another database (found at load).</summary>
    Private Function esBookExterno() As Boolean
        Return IsExternalBook
    End Function
#End Region

#Region "Columns of the book's tables"
    ' dtCamposExistentes (table_name, column_name) is read by AlterTableFields from the book's tables.

    ''' <summary>Whether the book's tables already have a column with this name.</summary>
    Private Function ChecaSiCampoExiste2(ByVal FieldName As String) As Boolean
        If dtCamposExistentes Is Nothing OrElse String.IsNullOrWhiteSpace(FieldName) Then Return False
        For Each Row As DataRow In dtCamposExistentes.Rows
            If Row.RowState <> DataRowState.Deleted AndAlso SameName(Row("column_name").ToString, FieldName) Then Return True
        Next
        Return False
    End Function

    ''' <summary>Forgets a column just dropped, so a field of that name can be added again.</summary>
    Private Sub BorraCampoExistente(ByVal FieldName As String)
        If dtCamposExistentes Is Nothing Then Exit Sub
        For Each Row As DataRow In dtCamposExistentes.Select()
            If SameName(Row("column_name").ToString, FieldName) Then dtCamposExistentes.Rows.Remove(Row)
        Next
    End Sub

    ''' <summary>Records a column just added, so it is not added twice (header and detail tables).</summary>
    Private Sub AgregaCampoExistente(ByVal FieldName As String)
        If dtCamposExistentes Is Nothing OrElse ChecaSiCampoExiste2(FieldName) Then Exit Sub
        Dim Row As DataRow = dtCamposExistentes.NewRow()
        Row("table_name") = String.Empty
        Row("column_name") = FieldName
        dtCamposExistentes.Rows.Add(Row)
    End Sub
#End Region

#Region "New view and copy"
    ''' <summary>
    ''' A new view starts with no base (key) field marked: the marks of the parent template's fields
    ''' are cleared, and the user marks the view's own.
    ''' </summary>
    Private Sub initAllCamposBase()
        For Each Field As CLS_Controles In HeaderFields()
            If IsNumeric(Field.esCampoBase) AndAlso CInt(Field.esCampoBase) > 0 Then
                Field.DesMarcaCampoBase2()
                Field.ActualizaLabelLlave()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Turns the loaded template into a new one with the same fields: the key is cleared (Save then
    ''' takes the insert path and gives the next key) and the description is marked as a copy.
    ''' </summary>
    Private Sub PrepareForCopyTemplate()
        If String.IsNullOrWhiteSpace(txttipodoc.Text) Then
            MessageBox.Show("Primero cargue la plantilla que desea copiar.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        modificar = False
        _ActualTemplate = Nothing
        txttipodoc.Text = String.Empty
        txttipodoc.Enabled = False
        If Not txtdescripcion.Text.StartsWith("COPIA DE ", StringComparison.OrdinalIgnoreCase) Then
            txtdescripcion.Text = "COPIA DE " & txtdescripcion.Text.Trim
        End If
        SaveBarButtonItem.Enabled = True
        DeleteBarButtonItem.Enabled = False
        MessageBox.Show("La plantilla se grabará como una plantilla nueva con los mismos campos.", "Copia de plantilla", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
#End Region

End Class
End Namespace
