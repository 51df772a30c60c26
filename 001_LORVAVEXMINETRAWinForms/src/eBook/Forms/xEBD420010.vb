Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
''' <summary>
''' When a user belongs to several signer groups (or workflow steps) of a cycle, picks the one to
''' act as: GrupoId and m_IdGrupoSelect are its id. TipoFirma tells the caller which action asked.
''' </summary>
Public Class xEBD420010

    Public Property CicloDeFirmas As CLS_CicloDeFirmasInfo
    Public Property Iniciales As String
    Public Property CicloId As Integer
    Public Property dtWFS As DataTable
    Public Property TipoFirma As Integer
    Public Property TipoCiclo As Integer
    Public Property GrupoId As Integer
    Public m_IdGrupoSelect As Integer

    Private Sub xEBD420010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SelectGridControl.DataSource = dtWFS
        SelectGridView.PopulateColumns()
    End Sub

    Private Sub AcceptRow()
        Dim row As DataRowView = TryCast(SelectGridView.GetFocusedRow(), DataRowView)
        If row Is Nothing Then
            DialogResult = DialogResult.None
            Return
        End If
        GrupoId = CInt(row(If(row.Row.Table.Columns.Contains("NUM_DOC"), "NUM_DOC", row.Row.Table.Columns(0).ColumnName)))
        m_IdGrupoSelect = GrupoId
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
