' Lists the accounting capture configurations and opens xEBC810010 modally to add or edit one. The
' grid is reloaded after every dialog closes, whatever its result. Delete asks for confirmation
' and reloads only when the business layer reports success. All reads go through LoadData, which
' shows failures in a message box instead of throwing.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook
''' <summary>
''' Accounting capture (policy) configurations: the list, and xEBC810010 to add or edit one.
''' </summary>
Public Class xEBC800010

    Private Sub xEBC800010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The flag is cleared on the first pass, so later Load events neither reload the grid nor
        ' reset the caption.
        If bStart Then
            bStart = False
            FormNameBarStaticItem.Caption = Me.Name
            LoadData()
        End If
    End Sub

    Private Sub LoadData()
        Try
            PolicyGridControl.DataSource = (New CLS_PolicyBAL).GetAllConfigurations()
            PolicyGridView.PopulateColumns()
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBC800010.LoadData: {0}", ex.Message))
        End Try
    End Sub

    Private Sub OpenConfiguration(ByVal PolicyConfigInfo As CLS_PolicyConfigInfo)
        ' The dialog is disposed when the Using block ends; it receives the grid's own row object,
        ' not a copy, since TryCast only yields reference types.
        Using frm As New xEBC810010 With {.PolicyConfigInfo = PolicyConfigInfo}
            frm.ShowDialog(Me)
        End Using
        ' Reloads after both add and edit, even when the dialog was cancelled.
        LoadData()
    End Sub

    Private Sub AddBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddBarButtonItem.ItemClick
        OpenConfiguration(New CLS_PolicyConfigInfo)
    End Sub

    ''' <summary>
    ''' Also handles a double click on the grid; with no focused row, or one that is not a
    ''' CLS_PolicyConfigInfo, nothing opens.
    ''' </summary>
    Private Sub EditBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditBarButtonItem.ItemClick, PolicyGridView.DoubleClick
        Dim info As CLS_PolicyConfigInfo = TryCast(PolicyGridView.GetFocusedRow(), CLS_PolicyConfigInfo)
        If info IsNot Nothing Then OpenConfiguration(info)
    End Sub

    Private Sub DeleteBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        Dim info As CLS_PolicyConfigInfo = TryCast(PolicyGridView.GetFocusedRow(), CLS_PolicyConfigInfo)
        If info Is Nothing Then Return
        If MessageBox.Show(String.Format("¿Desea borrar la configuración [{0}]?", info.Name), "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
        Try
            ' A false result leaves the grid as it was, without any message.
            If (New CLS_PolicyBAL).Delete(info) Then LoadData()
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBC800010.Delete: {0}", ex.Message))
        End Try
    End Sub

End Class
End Namespace
