Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
''' <summary>
''' Visual menus: the list; the header (key, name, description and picture file) of a new or
''' edited one at the right, saved with Guardar; and the designer xEBD380010 for its buttons.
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
        MenuPropertyGrid.SelectedObject = New CLS_MenuVisualInfo
    End Sub

    ''' <summary>
    ''' Saves the header at the right; a new menu then gets its buttons in the designer.
    ''' </summary>
    Private Sub SaveBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        Dim Info As CLS_MenuVisualInfo = TryCast(MenuPropertyGrid.SelectedObject, CLS_MenuVisualInfo)
        If Info Is Nothing Then Return
        Try
            Dim IsNew As Boolean = Info.Id <= 0
            Call (New CLS_MenuVisualBAL).Save(Info)
            If IsNew Then OpenDesigner(Info) Else LoadData()
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBD350010.Save: {0}", ex.Message))
        End Try
    End Sub

    Private Sub EditBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditBarButtonItem.ItemClick, MenusGridView.DoubleClick
        Dim row As DataRowView = TryCast(MenusGridView.GetFocusedRow(), DataRowView)
        If row Is Nothing Then Return
        MenuPropertyGrid.SelectedObject = (New CLS_MenuVisualBAL).GetEntityObject(CInt(row(0)))
        OpenDesigner(CType(MenuPropertyGrid.SelectedObject, CLS_MenuVisualInfo))
    End Sub

End Class
End Namespace
