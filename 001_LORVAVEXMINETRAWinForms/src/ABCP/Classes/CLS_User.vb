' Shows a modal login dialog set up with the given user and optional project settings. It returns
' True or False depending on how the dialog ended. Any exception is reported in a message box and
' gives False.
Namespace ABCP.Classes
    Public Class CLS_User
        Public Function Login(xUsr As PROCNASA.Classes.CLS_USUARIO,
                              OwnerForm As Form,
                              Optional ChangeF9 As Boolean = False,
                              Optional ConnF9 As PROCNASA.BusinessLayer.CLS_Config99 = Nothing,
                              Optional ProjectName As String = "") As Boolean
            Dim xResult As PROCNASA.Classes.CLS_USUARIO = Nothing
            Dim xForm As LORVAVEX.MINETRA.WinForms.ABCP.Forms.xLogin = New Forms.xLogin(xUsr)
            xForm.ConnF9 = ConnF9
            xForm.ChangeProyectF9 = ChangeF9
            xForm.ProjectName = ProjectName
            Try
                ' ShowDialog blocks until the dialog closes. The form's bSalir flag then decides
                ' the result: when it is set, the function returns False.
                xForm.ShowDialog(OwnerForm)
                If xForm.bSalir Then
                    Return False
                Else
                    xUsr = xResult
                    Return True
                End If
            Catch ex As Exception
                ' After the message box, control falls through to the final Return False.
                MessageBox.Show("Login: " & ex.Message)
            Finally
                ' Runs on every path, including the early returns, so the dialog is disposed
                ' whenever Login exits.
                xForm.Dispose()
            End Try
            Return False
        End Function
    End Class
End Namespace
