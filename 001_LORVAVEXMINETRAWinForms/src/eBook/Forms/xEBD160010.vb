' Keeps a catalog grid and a property grid in step. Each focus change and each reload puts the
' entity for the focused row in the property grid, and Save and Delete act on that object. Add
' puts a fresh object there without touching the grid, so focusing another row drops it. Save
' reloads only when the business layer returns a positive id. Delete needs an object with a
' positive Id and a confirmation.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
''' <summary>
''' Catalog configurations of the accounting systems: the list, with the selected one edited at
''' the right and saved with the ribbon button.
''' </summary>
Public Class xEBD160010

    ''' <summary>
    ''' One business-layer object shared by load, row conversion, save and delete.
    ''' </summary>
    Private m_Bal As New CLS_CatalogoConfigBAL

    Private Sub xEBD160010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If bStart Then
            bStart = False
            FormNameBarStaticItem.Caption = Me.Name
            LoadData()
        End If
    End Sub

    Private Sub LoadData()
        Try
            ' The overload with no argument supplies the grid's rows. The overload taking a
            ' DataRow builds the entity shown at the right.
            CatalogGridControl.DataSource = m_Bal.GetEntityObject()
            CatalogGridView.PopulateColumns()
            ' After a reload, the property grid shows the entity of whichever row is now focused,
            ' or is cleared when the grid is empty.
            ShowFocused()
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBD160010.LoadData: {0}", ex.Message))
        End Try
    End Sub

    Private Sub ShowFocused()
        Dim row As DataRowView = TryCast(CatalogGridView.GetFocusedRow(), DataRowView)
        ' With no focused row, as in an empty grid, the property grid is cleared.
        CatalogPropertyGrid.SelectedObject = If(row Is Nothing, Nothing, m_Bal.GetEntityObject(row.Row))
    End Sub

    Private Sub CatalogGridView_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles CatalogGridView.FocusedRowChanged
        ShowFocused()
    End Sub

    Private Sub AddBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddBarButtonItem.ItemClick
        ' Delete returns at once for this object while its Id is 0 or less.
        CatalogPropertyGrid.SelectedObject = New CLS_CatalogoConfigInfo
    End Sub

    Private Sub SaveBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        Dim info As CLS_CatalogoConfigInfo = TryCast(CatalogPropertyGrid.SelectedObject, CLS_CatalogoConfigInfo)
        If info Is Nothing Then Return
        Try
            ' A result of 0 or less leaves the grid untouched and keeps the edited object on
            ' screen.
            If m_Bal.Save(info) > 0 Then LoadData()
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBD160010.Save: {0}", ex.Message))
        End Try
    End Sub

    Private Sub DeleteBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        Dim info As CLS_CatalogoConfigInfo = TryCast(CatalogPropertyGrid.SelectedObject, CLS_CatalogoConfigInfo)
        ' An object with Id 0 or less was never saved, so there is nothing to delete.
        If info Is Nothing OrElse info.Id <= 0 Then Return
        If MessageBox.Show(String.Format("¿Desea borrar el catálogo [{0}]?", info.Name), "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
        Try
            m_Bal.Delete(info.Id)
            LoadData()
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBD160010.Delete: {0}", ex.Message))
        End Try
    End Sub

End Class
End Namespace
