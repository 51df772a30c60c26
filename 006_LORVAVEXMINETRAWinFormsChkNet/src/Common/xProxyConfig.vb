Namespace Common.Forms
''' <summary>
''' Asks for the proxy through which the licence service is reached. Aceptar closes with OK; the
''' caller reads the values from ProxyConfigurationXtraUserControl1.
''' </summary>
Public Class xProxyConfig

    Private Sub OkSimpleButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OkSimpleButton.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
End Namespace
