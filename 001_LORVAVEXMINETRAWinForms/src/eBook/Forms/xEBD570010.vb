' Lists button groups in a grid and lets the user add, edit or delete them. The list is loaded
' once, on the first activation, through the business-layer object that the other handlers reuse.
' Add and edit open the xEBD560010 dialog modally with a group info object and then reload the
' grid. Every handler clears bEnableEvents while it runs, so any other handler that fires
' meanwhile returns at once; the Finally block turns it back on.
Option Explicit On
Option Strict On
Option Infer On

Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.WinForms.eBOOK

Namespace eBOOK.Forms

Partial Public Class xEBD570010
    ''' <summary>
    ''' The buttons group_ bal.
    ''' </summary>
    Private ButtonsGroupBal As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks.CLS_ButtonsGroup_BAL
    ''' <summary>
    ''' Gets or sets the buttons group info.
    ''' </summary>
    Public Property ButtonsGroupInfo As LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_ButtonsGroup_Info

    ''' <summary>
    ''' Activated fires each time the form regains focus, so the bStart check keeps loading to the
    ''' first time. Finally clears bStart even when loading throws, so a failed load is not retried.
    ''' ButtonsGroupBal is created only here, so the other handlers depend on this having run first.
    ''' </summary>
    Private Sub xEBD570010_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If Not Me.bStart Then Return
        If Not Me.bEnableEvents Then Return
        Me.bEnableEvents = False

        Try
            'Renglones
            Me.ButtonsGroupBal = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks.CLS_ButtonsGroup_BAL
            Me.GroupsGridControl.DataSource = Me.ButtonsGroupBal.GetAllGroups
        Catch ex As Exception
            MessageBox.Show(String.Format("AgregarBarButtonItem_ItemClick: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Me.bEnableEvents = True
            Me.bStart = False
        End Try
    End Sub

    Private Sub AgregarBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AgregarBarButtonItem.ItemClick
        If Not Me.bEnableEvents Then Return
        Me.bEnableEvents = False

        Try
            ' A new, empty info object is passed, so the dialog starts a new group rather than
            ' editing an existing one.
            Using ltf = New xEBD560010 With {.GroupInfo = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_ButtonsGroup_Info}
                ltf.ShowDialog()
            End Using
            ' The dialog result is not checked, so the grid reloads whether the user saved or
            ' cancelled.
            Me.GroupsGridControl.DataSource = Me.ButtonsGroupBal.GetAllGroups
        Catch ex As Exception
            MessageBox.Show(String.Format("AgregarBarButtonItem_ItemClick: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Me.bEnableEvents = True
        End Try
    End Sub

    Private Sub BorrarBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BorrarBarButtonItem.ItemClick
        If Not Me.bEnableEvents Then Return
        Me.bEnableEvents = False

        Try
            ' An empty grid, or a focused row that is not a group info, ends the handler quietly.
            ' Finally still turns events back on.
            If Me.GroupsGridView.RowCount <= 0 Then Return
            Dim lFocused = TryCast(Me.GroupsGridView.GetFocusedRow, LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_ButtonsGroup_Info)
            If lFocused Is Nothing Then Return
            ' The delete goes by Id and only runs on Yes. The grid is then reloaded so the removed
            ' row disappears.
            If MessageBox.Show(String.Format("¿Borrar el grupo [{0}] con la clave [{1}]?", lFocused.Nombre, lFocused.Clave), "Información", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Me.ButtonsGroupBal.Delete(lFocused.Id)
                Me.GroupsGridControl.DataSource = Me.ButtonsGroupBal.GetAllGroups
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("BorrarBarButtonItem_ItemClick: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Me.bEnableEvents = True
        End Try
    End Sub

    Private Sub EditarBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditarBarButtonItem.ItemClick
        If Not Me.bEnableEvents Then Return
        Me.bEnableEvents = False

        Try
            If Me.GroupsGridView.RowCount <= 0 Then Return
            Dim lFocused = TryCast(Me.GroupsGridView.GetFocusedRow, LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_ButtonsGroup_Info)
            If lFocused Is Nothing Then Return
            ' The focused row object itself is handed to the dialog, so the dialog changes that
            ' object directly rather than a copy.
            Using ltf = New xEBD560010 With {.GroupInfo = lFocused}
                ltf.ShowDialog()
            End Using
            Me.GroupsGridControl.DataSource = Me.ButtonsGroupBal.GetAllGroups
        Catch ex As Exception
            MessageBox.Show(String.Format("EditarBarButtonItem_ItemClick: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Me.bEnableEvents = True
        End Try
    End Sub

    Private Sub GroupsGridControl_DoubleClick(sender As Object, e As EventArgs) Handles GroupsGridControl.DoubleClick
        ' Double-click goes through the edit button's click, so the edit handler's guards apply.
        ' If another handler is running, the double-click does nothing.
        Me.EditarBarButtonItem.PerformClick()
    End Sub
End Class
End Namespace
