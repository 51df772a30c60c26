Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Namespace eBOOK
''' <summary>
''' Creates a virtual book over a sheet of an Excel file: the sheet's columns (named by its first
''' row) become the book's fields (included or not, key or not) and CLS_BookVirtual saves them.
''' </summary>
Public Class frmFileVirtualBook

    Private m_Hojas As DataSet
    Private m_Columns As DataTable

    Private Sub btnArchivo_Click(sender As Object, e As EventArgs) Handles btnArchivo.Click
        If dlgArchivo.ShowDialog(Me) <> DialogResult.OK Then Return
        txtArchivo.Text = dlgArchivo.FileName
        Try
            cboHoja.Items.Clear()
            Dim oWorkBook As SpreadsheetGear.IWorkbook = SpreadsheetGear.Factory.GetWorkbook(txtArchivo.Text)
            m_Hojas = oWorkBook.GetDataSet(SpreadsheetGear.Data.GetDataFlags.None)
            For index = 0 To oWorkBook.Sheets.Count - 1
                cboHoja.Items.Add(oWorkBook.Sheets.Item(index).Name.Trim)
            Next
        Catch ex As Exception
            MessageBox.Show("frmFileVirtualBook.btnArchivo_Click: " & ex.Message)
        End Try
    End Sub

    Private Sub cboHoja_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboHoja.SelectedIndexChanged
        m_Columns = New DataTable("Columns")
        m_Columns.Columns.Add("Columna", GetType(String))
        m_Columns.Columns.Add("Incluir", GetType(Boolean))
        m_Columns.Columns.Add("Llave", GetType(Boolean))
        m_Columns.Columns.Add("Tipo", GetType(String))
        For Each col As DataColumn In m_Hojas.Tables(cboHoja.SelectedIndex).Columns
            m_Columns.Rows.Add(col.ColumnName, True, False, FieldTypeOf(col.DataType).ToString)
        Next
        dgvColumnas.DataSource = m_Columns
        dgvColumnas.Columns("Columna").ReadOnly = True
        If txtNombre.Text.Trim = "" Then txtNombre.Text = cboHoja.Text
    End Sub

    Private Shared Function FieldTypeOf(ByVal DataType As Type) As CLS_Template_Fields.eFieldTypes
        If DataType Is GetType(DateTime) Then Return CLS_Template_Fields.eFieldTypes.Fecha
        If DataType Is GetType(Double) OrElse DataType Is GetType(Decimal) OrElse DataType Is GetType(Integer) OrElse DataType Is GetType(Long) Then Return CLS_Template_Fields.eFieldTypes.Numero
        Return CLS_Template_Fields.eFieldTypes.Texto
    End Function

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        If m_Columns Is Nothing OrElse txtNombre.Text.Trim = "" Then
            MessageBox.Show("Seleccione el archivo, la hoja y el nombre del book.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        Try
            Dim virtualBook As New CLS_BookVirtual With {.BookName = txtNombre.Text.Trim, .IsFileBased = True, .FileName = txtArchivo.Text.Trim, .WorkSheetName = cboHoja.Text}
            For Each row As DataRow In m_Columns.Rows
                virtualBook.FieldConfigurations.Add(New CLS_VirtualBookField With {
                    .ColumnName = CStr(row("Columna")), .OriginalColumn = CStr(row("Columna")),
                    .IncludeColumn = CBool(row("Incluir")), .IsKeyColumn = CStr(CBool(row("Llave"))),
                    .ColumnType = CType([Enum].Parse(GetType(CLS_Template_Fields.eFieldTypes), CStr(row("Tipo"))), CLS_Template_Fields.eFieldTypes)})
            Next
            If virtualBook.Save() > 0 Then
                MessageBox.Show("Book virtual creado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                DialogResult = DialogResult.OK
            End If
        Catch ex As Exception
            MessageBox.Show("frmFileVirtualBook.btnGuardar_Click: " & ex.Message)
        End Try
    End Sub

End Class
End Namespace
