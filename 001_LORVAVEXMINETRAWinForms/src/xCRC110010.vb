' Maintains sales offices: the grid lists them and the property grid edits whichever object it is
' given. Focus changes, Add and LoadData all replace that object. Save sends it to
' CLS_SalesOfficeBAL and then reloads, so afterwards the editor shows the row focused after
' rebinding rather than the saved object itself.
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
''' <summary>
''' Sales offices of the CRM: the list, with the selected one edited at the right and saved with the ribbon button.
''' </summary>
Public Class xCRC110010

    Private Sub xCRC110010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Runs only on the first load; later Load events leave the grid as it is.
        If bStart Then
            bStart = False
            FormNameBarStaticItem.Caption = Me.Name
            LoadData()
        End If
    End Sub

    Private Sub LoadData()
        Try
            ListGridControl.DataSource = CLS_SalesOfficeBAL.FindBy(New CLS_SalesOfficeInfo)
            ListGridView.PopulateColumns()
            ' Repoints the editor at the row focused after rebinding, so it never keeps an object
            ' from the previous list.
            InfoPropertyGrid.SelectedObject = ListGridView.GetFocusedRow()
        Catch ex As Exception
            MessageBox.Show(String.Format("xCRC110010.LoadData: {0}", ex.Message))
        End Try
    End Sub

    Private Sub ListGridView_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles ListGridView.FocusedRowChanged
        InfoPropertyGrid.SelectedObject = ListGridView.GetFocusedRow()
    End Sub

    Private Sub AddBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddBarButtonItem.ItemClick
        ' The new object is not in the grid until it is saved; focusing another row replaces it
        ' and it is lost.
        InfoPropertyGrid.SelectedObject = New CLS_SalesOfficeInfo
    End Sub

    Private Sub SaveBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        Dim info As CLS_SalesOfficeInfo = TryCast(InfoPropertyGrid.SelectedObject, CLS_SalesOfficeInfo)
        ' Nothing is sent when the editor holds no sales office.
        If info Is Nothing Then Return
        Try
            CLS_SalesOfficeBAL.Save(info)
            ' On failure the grid is not reloaded, so the editor still holds the object for
            ' another attempt.
            LoadData()
        Catch ex As Exception
            MessageBox.Show(String.Format("xCRC110010.Save: {0}", ex.Message))
        End Try
    End Sub

    Private Sub RefreshBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles RefreshBarButtonItem.ItemClick
        LoadData()
    End Sub

End Class
