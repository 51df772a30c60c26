' Attaches a file picked by the user to a document of a signing cycle. The browse button fills the
' path and, if empty, the description. OK checks that the file exists, then builds a
' CLS_iDigitalizador_DoctosInfo from the caller-set ids plus the file's name, extension and size,
' and saves it. BookId, DocId, CicloId and GrupoFirmanteId must be set before OK.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
''' <summary>
''' Adds a digitized file to a document in a signing cycle; saved on OK.
''' </summary>
Public Class xEBD490010

    Public Property BookId As Integer
    Public Property DocId As Integer
    Public Property CicloId As Integer
    Public Property GrupoFirmanteId As Integer

    Private Sub FileButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles FileButtonEdit.ButtonClick
        Using dialog As New OpenFileDialog
            If dialog.ShowDialog(Me) = DialogResult.OK Then
                FileButtonEdit.Text = dialog.FileName
                ' Only an empty description is filled, so text the user typed is kept; picking
                ' "report.pdf" gives "report".
                If DescripcionTextEdit.Text.Trim = "" Then DescripcionTextEdit.Text = IO.Path.GetFileNameWithoutExtension(dialog.FileName)
            End If
        End Using
    End Sub

    Private Sub OkSimpleButton_Click(sender As Object, e As EventArgs) Handles OkSimpleButton.Click
        ' Cleared first, so the missing-file return and a failed or zero-result Save all keep the
        ' dialog open.
        DialogResult = DialogResult.None
        Dim path As String = FileButtonEdit.Text.Trim
        ' File.Exists also returns False for an empty path, so a blank editor stops here.
        If Not IO.File.Exists(path) Then
            MessageBox.Show("Seleccione un archivo existente.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        Try
            ' FileSize is the length in bytes written as text; FileType keeps the leading dot, for
            ' example ".pdf".
            Dim info As New CLS_iDigitalizador_DoctosInfo With {
                .BookId = BookId, .DocId = DocId, .CicloId = CicloId, .GrupoFirmanteId = GrupoFirmanteId,
                .Descripcion = DescripcionTextEdit.Text.Trim, .ArchivoDir = path, .FileName = IO.Path.GetFileName(path),
                .FileType = IO.Path.GetExtension(path), .FileSize = New IO.FileInfo(path).Length.ToString}
            If (New CLS_iDigitalizador_DoctosBAL).Save(info) > 0 Then DialogResult = DialogResult.OK
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBD490010.Save: {0}", ex.Message))
        End Try
    End Sub

End Class
End Namespace
