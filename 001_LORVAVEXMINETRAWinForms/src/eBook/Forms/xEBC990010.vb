' Dialog form whose load handler runs inside a wait-cursor and status-message wrapper, and whose
' save button closes it with a Yes result.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
Public Class xEBC990010
    Private Sub xEBC990010_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' Both flags are cleared for the duration of the load so it cannot re-enter, and the
        ' Finally block restores them even when an exception is shown.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                SetProgramMessage("Obteniendo informacion...")
                Me.Cursor = Cursors.WaitCursor
                Try
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    bStart = True
                    bEnableEvents = True
                    SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    Private Sub SaveSimpleButton_Click(sender As Object, e As EventArgs) Handles SaveSimpleButton.Click
        ' A caller that opened this form modally reads Yes as the returned result.
        DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub
End Class
End Namespace
