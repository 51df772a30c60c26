' Lists the views returned by CLS_View.GetSimpleHelpTable in a grid. They load on the first Load
' and again on each refresh, and an error shows a message and leaves the grid as it was.
Namespace eBook.Forms
''' <summary>
''' Views of the project's books.
''' </summary>
Public Class xEBC260010

    Private Sub xEBC260010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If bStart Then
            bStart = False
            FormNameBarStaticItem.Caption = Me.Name
            LoadData()
        End If
    End Sub

    Private Sub LoadData()
        Try
            ViewsGridControl.DataSource = CoreFoundation.eBook.BusinessLayer.CLS_View.GetSimpleHelpTable()
            ' The columns follow whatever columns the returned table has.
            ViewsGridView.PopulateColumns()
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBC260010.LoadData: {0}", ex.Message))
        End Try
    End Sub

    Private Sub RefreshBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles RefreshBarButtonItem.ItemClick
        LoadData()
    End Sub

End Class
End Namespace
