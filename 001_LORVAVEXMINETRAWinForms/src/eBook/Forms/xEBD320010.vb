Namespace eBook.Forms
''' <summary>
''' Chooses one of the signing cycles of a book (CicloDAtaTable); CicloId is the one accepted.
''' </summary>
Public Class xEBD320010

    Public Property CicloDAtaTable As DataTable
    Public Property CicloId As Integer

    Private Sub xEBD320010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SelectGridControl.DataSource = CicloDAtaTable
        SelectGridView.PopulateColumns()
    End Sub

    Private Sub AcceptRow()
        Dim row As DataRowView = TryCast(SelectGridView.GetFocusedRow(), DataRowView)
        If row Is Nothing Then
            DialogResult = DialogResult.None
            Return
        End If
        ' The cycles are rows of the cycles book: their id is NUM_DOC when present.
        CicloId = CInt(row(If(row.Row.Table.Columns.Contains("NUM_DOC"), "NUM_DOC", row.Row.Table.Columns(0).ColumnName)))
        DialogResult = DialogResult.OK
    End Sub

    Private Sub OkSimpleButton_Click(sender As Object, e As EventArgs) Handles OkSimpleButton.Click
        AcceptRow()
    End Sub

    Private Sub SelectGridView_DoubleClick(sender As Object, e As EventArgs) Handles SelectGridView.DoubleClick
        AcceptRow()
    End Sub

End Class
End Namespace
