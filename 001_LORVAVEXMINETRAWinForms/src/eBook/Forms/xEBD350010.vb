Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
''' <summary>
''' Visual menus: the list, and the designer xEBD380010 to add or edit one.
''' </summary>
Public Class xEBD350010

    Private Sub xEBD350010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If bStart Then
            bStart = False
            FormNameBarStaticItem.Caption = Me.Name
            LoadData()
        End If
    End Sub

    Private Sub LoadData()
        Try
            MenusGridControl.DataSource = (New CLS_MenuVisualBAL).GetSimpleHelpTable()
            MenusGridView.PopulateColumns()
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBD350010.LoadData: {0}", ex.Message))
        End Try
    End Sub

    Private Sub OpenDesigner(ByVal Info As CLS_MenuVisualInfo)
        Using frm As New xEBD380010 With {.MenuVisualInfo = Info}
            frm.ShowDialog(Me)
        End Using
        LoadData()
    End Sub

    Private Sub AddBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddBarButtonItem.ItemClick
        OpenDesigner(New CLS_MenuVisualInfo)
    End Sub

    Private Sub EditBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditBarButtonItem.ItemClick, MenusGridView.DoubleClick
        Dim row As DataRowView = TryCast(MenusGridView.GetFocusedRow(), DataRowView)
        If row Is Nothing Then Return
        OpenDesigner((New CLS_MenuVisualBAL).GetEntityObject(CInt(row(0))))
    End Sub

End Class
End Namespace
