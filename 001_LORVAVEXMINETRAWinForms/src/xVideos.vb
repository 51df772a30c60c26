''' <summary>
''' Shows a web page (downloads, training videos) inside Minetra.
''' </summary>
Public Class xVideos

    Public Property Url As String

    Private Sub xVideos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not String.IsNullOrEmpty(Url) Then VideosWebBrowser.Navigate(Url)
    End Sub

End Class
