Public NotInheritable Class SP100011

    ''' <summary>
    ''' The designer text is a format: version 2.5 shows as "Versión 2.05".
    ''' </summary>
    Private Sub SplashScreen1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Set up the dialog text at runtime according to the application's assembly information.  
        lblInfo.Text = String.Format(lblInfo.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)
        Copyright.Text = My.Application.Info.Copyright
    End Sub

End Class
