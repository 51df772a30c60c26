Namespace eBook
''' <summary>
''' Editor of the HTML body of a mail or message: the HTML text, and its preview on the second tab.
''' </summary>
Public Class HTMLEditor

    Public Property BodyBackColor As Drawing.Color = Drawing.Color.White
    Public Property Document As Object

    Public Property BodyInnerHTML As String
        Get
            Return SourceTextBox.Text
        End Get
        Set(value As String)
            SourceTextBox.Text = If(value, "")
        End Set
    End Property

    ''' <summary>The body as plain text, without the HTML tags.</summary>
    Public Property BodyInnerText As String
        Get
            Return System.Text.RegularExpressions.Regex.Replace(SourceTextBox.Text, "<[^>]*>", "")
        End Get
        Set(value As String)
            SourceTextBox.Text = Net.WebUtility.HtmlEncode(If(value, ""))
        End Set
    End Property

    Private Sub HtmlTabControl_SelectedIndexChanged(sender As Object, e As EventArgs) Handles HtmlTabControl.SelectedIndexChanged
        If HtmlTabControl.SelectedTab Is PreviewTabPage Then
            PreviewWebBrowser.DocumentText = String.Format("<html><body style=""background-color:{0}"">{1}</body></html>", Drawing.ColorTranslator.ToHtml(BodyBackColor), SourceTextBox.Text)
        End If
    End Sub

End Class
End Namespace
