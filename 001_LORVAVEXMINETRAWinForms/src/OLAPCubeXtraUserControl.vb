' Turns left clicks on the embedded pivot grid into events for the host: a click on a field header
' raises SelectedHeaderChanged with that field, and any other hit raises SelectedPivotGrid.
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports LORVAVEX.MINETRA.WinForms.eBook.EventArgsObjects

Public Class OLAPCubeXtraUserControl
    Public Event SelectedHeaderChanged(ByVal sender As Object, ByVal e As CLS_SelectedHeaderChangedEventArgs)
    Public Event SelectedPivotGrid(ByVal sender As Object, ByVal e As EventArgs)

    Private Sub OLAPCubePivotGridControl_MouseClick(sender As Object, e As MouseEventArgs) Handles OLAPCubePivotGridControl.MouseClick
        Try
            ' The Finally block restores the default cursor, even when hit testing or an event
            ' handler throws.
            Cursor = Cursors.WaitCursor

            If e.Button = Windows.Forms.MouseButtons.Left Then
                Dim vHitInfo As DevExpress.XtraPivotGrid.PivotGridHitInfo = Me.OLAPCubePivotGridControl.CalcHitInfo(New Point(e.X, e.Y))


                ' Header selection needs a hit, a headers area and a field on it; a hit lacking
                ' any of these raises the general grid event instead.
                If Not vHitInfo Is Nothing AndAlso Not vHitInfo.HeadersAreaInfo Is Nothing AndAlso Not vHitInfo.HeadersAreaInfo.Field Is Nothing Then

                    Dim eSelectedHeaderChangedEventArgs As New CLS_SelectedHeaderChangedEventArgs
                    eSelectedHeaderChangedEventArgs.Field = vHitInfo.HeadersAreaInfo.Field
                    RaiseEvent SelectedHeaderChanged(sender, eSelectedHeaderChangedEventArgs)

                ElseIf Not vHitInfo Is Nothing Then

                    RaiseEvent SelectedPivotGrid(OLAPCubePivotGridControl, New EventArgs())

                End If
            End If
        Catch ex As Exception
            ' Exceptions, including those from handlers of either event, are shown to the user
            ' instead of propagating.
            MessageBox.Show(String.Format("AddExecutiveSimpleButton_Click: {0}", ex.Message))
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
End Class
