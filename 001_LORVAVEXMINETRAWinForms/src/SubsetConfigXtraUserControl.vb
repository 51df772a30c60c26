' Turns left clicks on the subset grid into one of two events: a hit that lands on a column
' (header or cell) raises SelectedHeaderChanged carrying that column, while any other hit raises
' SelectedGrid.
Imports System.Windows.Forms
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.WinForms.eBook.EventArgsObjects

Public Class SubsetConfigXtraUserControl

    Public Event SelectedHeaderChanged(sender As Object, ByVal e As CLS_SelectedHeaderChangedEventArgs)
    Public Event SelectedGrid(sender As Object, ByVal e As EventArgs)

    Private Sub SubSetGridControl_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles SubsetGridControl.MouseClick
        Try
            Me.Cursor = Cursors.WaitCursor
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' The click's X and Y come from the grid control's MouseClick, so they are already
                ' in the coordinates the view expects.
                Dim hitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = Me.SubsetGridView.CalcHitInfo(New System.Drawing.Point(e.X, e.Y))
                If hitInfo IsNot Nothing AndAlso hitInfo.Column IsNot Nothing AndAlso hitInfo.Column.FieldName IsNot Nothing Then
                    Dim eventArg As New CLS_SelectedHeaderChangedEventArgs
                    eventArg.ColumnGrid = hitInfo.Column
                    RaiseEvent SelectedHeaderChanged(sender, eventArg)
                ElseIf hitInfo IsNot Nothing Then
                    RaiseEvent SelectedGrid(Me.SubsetGridControl, New EventArgs)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show($"AddExecutiveSimpleButton_Click: {ex.Message}")
        Finally
            ' Runs even when a subscriber's handler throws, so the wait cursor never stays stuck.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
