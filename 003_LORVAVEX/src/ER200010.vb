''' <summary>
''' Dialog that shows its own title in tslFormName on first activation and closes with an OK result
''' when btnOk is clicked.
''' </summary>
Public Class ER200010
    Inherits MINETRA.WinForms.frm_eBook_Grl2

    Private Sub ER200010_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If bInicio Then
            bInicio = False
            If bContinua Then
                Try
                    ' bContinua stays cleared while this block runs and is restored in Finally, so
                    ' a nested activation skips the block even if an exception occurs.
                    bContinua = False
                    Me.Cursor = Cursors.WaitCursor
                    tslFormName.Text = Me.Text
                Catch ex As Exception
                    MessageBox.Show("ER200010_Activated: " & ex.Message)
                Finally
                    Me.Cursor = Cursors.Default
                    bContinua = True
                End Try
            End If
        End If
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
