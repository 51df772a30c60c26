Namespace eBook.Forms
''' <summary>
''' Names a filter before it is saved; the filter text can still be corrected here.
''' </summary>
Public Class xEBC450012

    Private Sub OkSimpleButton_Click(sender As Object, e As EventArgs) Handles OkSimpleButton.Click
        If FilterNameTextEdit.Text.Trim = "" Then
            MessageBox.Show("Indique el nombre del filtro.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            DialogResult = DialogResult.None
        Else
            DialogResult = DialogResult.OK
        End If
    End Sub

End Class
End Namespace
