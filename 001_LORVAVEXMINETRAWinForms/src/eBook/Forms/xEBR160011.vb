' Shows the available workspaces in a grid and deletes the focused one after a yes/no question.
' The list is loaded on the first Load, on refresh and after a delete that returns True, and
' failures are shown in a message box.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Namespace eBook.Forms
''' <summary>
''' Workspaces available to the reports and dashboards; one can be deleted.
''' </summary>
Public Class xEBR160011

    Private Sub xEBR160011_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If bStart Then
            bStart = False
            FormNameBarStaticItem.Caption = Me.Name
            LoadData()
        End If
    End Sub

    Private Sub LoadData()
        Try
            WorkspacesGridControl.DataSource = CLS_WorkSpace.GetWorkSpacesAvailable()
            WorkspacesGridView.PopulateColumns()
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBR160011.LoadData: {0}", ex.Message))
        End Try
    End Sub

    Private Sub RefreshBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles RefreshBarButtonItem.ItemClick
        LoadData()
    End Sub

    Private Sub DeleteBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        ' Nothing happens unless the focused row is a DataRowView.
        Dim row As DataRowView = TryCast(WorkspacesGridView.GetFocusedRow(), DataRowView)
        If row Is Nothing Then Return
        If MessageBox.Show("¿Desea borrar el área de trabajo seleccionada?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
        Try
            ' The row's first column is taken as the workspace id; a False result leaves the list
            ' as it is.
            If (New CLS_WorkSpace).Delete(CInt(row(0))) Then LoadData()
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBR160011.Delete: {0}", ex.Message))
        End Try
    End Sub

End Class
End Namespace
