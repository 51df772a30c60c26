Namespace eBook.Forms
''' <summary>
''' Book selection dialog: the book picked is read from SelectBookXtraUserControl1; a double click
''' on a book accepts it.
''' </summary>
Public Class xEBA210010

    Public Property ConnectionString As String
        Get
            Return SelectBookXtraUserControl1.ConnectionString
        End Get
        Set(value As String)
            SelectBookXtraUserControl1.ConnectionString = value
        End Set
    End Property

    Private Sub SelectBookXtraUserControl1_SelectBookDoubleClick(sender As Object, e As EventArgs) Handles SelectBookXtraUserControl1.SelectBookDoubleClick
        DialogResult = DialogResult.OK
    End Sub

End Class
End Namespace
