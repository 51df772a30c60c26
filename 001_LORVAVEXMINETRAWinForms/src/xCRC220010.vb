' Maintains CRM client subsets: the grid lists them and the property grid edits the one it is
' given. That object is replaced on load, on a focus change and by Add. Save hands it to
' CLS_ClientSubsetBAL and reloads, and then the editor shows the row focused after rebinding, not
' necessarily the one just saved.
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
''' <summary>
''' Client subsets of the CRM: the list, with the selected one edited at the right and saved with the ribbon button.
''' </summary>
Public Class xCRC220010

    Private Sub xCRC220010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The list is loaded only on the first Load event.
        If bStart Then
            bStart = False
            FormNameBarStaticItem.Caption = Me.Name
            LoadData()
        End If
    End Sub

    Private Sub LoadData()
        Try
            ListGridControl.DataSource = CLS_ClientSubsetBAL.FindBy(New CLS_ClientSubsetInfo)
            ListGridView.PopulateColumns()
            ' Keeps the editor in step with the rebound list instead of an object from the earlier
            ' one.
            InfoPropertyGrid.SelectedObject = ListGridView.GetFocusedRow()
        Catch ex As Exception
            MessageBox.Show(String.Format("xCRC220010.LoadData: {0}", ex.Message))
        End Try
    End Sub

    Private Sub ListGridView_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles ListGridView.FocusedRowChanged
        InfoPropertyGrid.SelectedObject = ListGridView.GetFocusedRow()
    End Sub

    Private Sub AddBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddBarButtonItem.ItemClick
        ' Until it is saved the new subset lives only in the editor; focusing a grid row discards
        ' it.
        InfoPropertyGrid.SelectedObject = New CLS_ClientSubsetInfo
    End Sub

    Private Sub SaveBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        Dim info As CLS_ClientSubsetInfo = TryCast(InfoPropertyGrid.SelectedObject, CLS_ClientSubsetInfo)
        ' Does nothing when the editor is empty or holds another type.
        If info Is Nothing Then Return
        Try
            CLS_ClientSubsetBAL.Save(info)
            ' Not reached if the save throws, so the editor keeps the unsaved values.
            LoadData()
        Catch ex As Exception
            MessageBox.Show(String.Format("xCRC220010.Save: {0}", ex.Message))
        End Try
    End Sub

    Private Sub RefreshBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles RefreshBarButtonItem.ItemClick
        LoadData()
    End Sub

End Class
