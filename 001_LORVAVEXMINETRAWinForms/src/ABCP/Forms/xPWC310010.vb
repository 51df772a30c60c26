Imports LORVAVEX.EVRERA.Classes

Namespace ABCP.Forms
''' <summary>
''' Asks a user for login and password to authorise an action (a signature and the like);
''' Usuario is the user authorised.
''' </summary>
Public Class xPWC310010

    Public Property Usuario As CLS_USUARIO

    Private Sub OkSimpleButton_Click(sender As Object, e As EventArgs) Handles OkSimpleButton.Click
        If CLS_USUARIO.ExistUsuario_(LoginTextEdit.Text.Trim, PasswordTextEdit.Text) Then
            Usuario = CLS_USUARIO.GetUsuaurioByLogin_(LoginTextEdit.Text.Trim)
            DialogResult = DialogResult.OK
        Else
            MessageBox.Show("Usuario o contraseña incorrectos.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            PasswordTextEdit.Text = ""
            DialogResult = DialogResult.None
        End If
    End Sub

End Class
End Namespace
