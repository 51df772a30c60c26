' Holds the contact directory configurations from CLS_ContactDirectoryConfigBAL in a grid and
' edits one at a time in a property grid. The property grid follows the focused row, and Add puts
' an unsaved new object into it. Save and Delete act on whatever the property grid holds, then
' reload the list.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
''' <summary>
''' Contact directory configurations: the list, with the selected one edited at the right and
''' saved with the ribbon button.
''' </summary>
Public Class xEBC930010

    ''' <summary>
    ''' One instance serves every load, save and delete made from this form.
    ''' </summary>
    Private ReadOnly m_Bal As New CLS_ContactDirectoryConfigBAL

    Private Sub xEBC930010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If bStart Then
            bStart = False
            FormNameBarStaticItem.Caption = Me.Name
            LoadData()
        End If
    End Sub

    Private Sub LoadData()
        Try
            ' FindBy gets an empty criteria object. After the reload the property grid shows the
            ' focused row, so an object just added is replaced by its row in the saved list.
            DirectoryGridControl.DataSource = m_Bal.FindBy(New CLS_ContactDirectoryConfigInfo)
            DirectoryGridView.PopulateColumns()
            DirectoryPropertyGrid.SelectedObject = DirectoryGridView.GetFocusedRow()
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBC930010.LoadData: {0}", ex.Message))
        End Try
    End Sub

    Private Sub DirectoryGridView_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles DirectoryGridView.FocusedRowChanged
        ' Focusing any row replaces what the property grid holds, including an unsaved object from
        ' Add.
        DirectoryPropertyGrid.SelectedObject = DirectoryGridView.GetFocusedRow()
    End Sub

    Private Sub AddBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddBarButtonItem.ItemClick
        ' The new object is not in the grid until Save succeeds and the list reloads, and focusing
        ' another row before that drops it.
        DirectoryPropertyGrid.SelectedObject = New CLS_ContactDirectoryConfigInfo
    End Sub

    Private Sub SaveBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        ' Save acts on the property grid, not the focused row, so the unsaved object from Add is
        ' the one saved.
        Dim info As CLS_ContactDirectoryConfigInfo = TryCast(DirectoryPropertyGrid.SelectedObject, CLS_ContactDirectoryConfigInfo)
        If info Is Nothing Then Return
        Try
            ' Only a positive result reloads the list.
            If m_Bal.Save(info) > 0 Then LoadData()
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBC930010.Save: {0}", ex.Message))
        End Try
    End Sub

    Private Sub DeleteBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        Dim info As CLS_ContactDirectoryConfigInfo = TryCast(DirectoryPropertyGrid.SelectedObject, CLS_ContactDirectoryConfigInfo)
        ' An object with an Id of 0 or below has never been saved, so it is not deleted.
        If info Is Nothing OrElse info.Id <= 0 Then Return
        ' Any answer other than Yes cancels.
        If MessageBox.Show(String.Format("¿Desea borrar el directorio [{0}]?", info.Name), "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
        Try
            m_Bal.Delete(info.Id)
            LoadData()
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBC930010.Delete: {0}", ex.Message))
        End Try
    End Sub

End Class
End Namespace
