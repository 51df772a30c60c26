Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks

Namespace eBook.Forms
''' <summary>
''' Asks for the results account used by the year-end closing; SelectedAccount is the account code,
''' which must exist in the accounts catalog.
''' </summary>
Public Class xEBD340010

    Public Property SelectedAccount As String = ""

    Private Sub AccountTextEdit_Leave(sender As Object, e As EventArgs) Handles AccountTextEdit.Leave
        DescriptionTextEdit.Text = ""
        If AccountTextEdit.Text.Trim = "" Then Return
        Dim account = (New CLS_CuentaContableBAL).GetCuentaInfo(AccountTextEdit.Text.Trim)
        If account IsNot Nothing Then DescriptionTextEdit.Text = account.Descripcion
    End Sub

    Private Sub OkSimpleButton_Click(sender As Object, e As EventArgs) Handles OkSimpleButton.Click
        Dim account = (New CLS_CuentaContableBAL).GetCuentaInfo(AccountTextEdit.Text.Trim)
        If account Is Nothing Then
            MessageBox.Show("La cuenta no existe en el catálogo.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            DialogResult = DialogResult.None
            Return
        End If
        SelectedAccount = AccountTextEdit.Text.Trim
        DialogResult = DialogResult.OK
    End Sub

End Class
End Namespace
