Namespace eBook
''' <summary>
''' Files and reports attached to a mail template: the names are listed in one line; AddFiles and
''' AddReport add them, asking for them when no argument is given.
''' </summary>
Public Class CTL_MailFilesAttached

    Public Property FilesPath As List(Of String)
    Public Property ReportAttached As List(Of Integer)
    Public Property MailTemplateId As Integer

    Private Sub ShowAttachments()
        Dim names As New List(Of String)
        If FilesPath IsNot Nothing Then names.AddRange(FilesPath.Select(Function(f) IO.Path.GetFileName(f)))
        If ReportAttached IsNot Nothing Then names.AddRange(ReportAttached.Select(Function(r) String.Format("Reporte {0}", r)))
        AttachmentsTextBox.Text = String.Join("; ", names)
    End Sub

    Public Sub AddFiles(ByVal FilePath As String)
        If FilesPath Is Nothing Then FilesPath = New List(Of String)
        If Not FilesPath.Contains(FilePath) Then FilesPath.Add(FilePath)
        ShowAttachments()
    End Sub

    Public Sub AddFiles()
        Using dialog As New OpenFileDialog With {.Multiselect = True}
            If dialog.ShowDialog(Me) = DialogResult.OK Then
                For Each file As String In dialog.FileNames
                    AddFiles(file)
                Next
            End If
        End Using
    End Sub

    Public Sub AddReport(ByVal ReportId As Integer)
        If ReportAttached Is Nothing Then ReportAttached = New List(Of Integer)
        If Not ReportAttached.Contains(ReportId) Then ReportAttached.Add(ReportId)
        ShowAttachments()
    End Sub

    Public Sub AddReport()
        Dim picker As New TextBox
        CLS_BasicHelps.ReportHelp(picker)
        If picker.Tag IsNot Nothing AndAlso IsNumeric(picker.Tag) Then AddReport(CInt(picker.Tag))
    End Sub

End Class
End Namespace
