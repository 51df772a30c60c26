' Copies or moves the document on screen to another book chosen through the book help, opened by
' the button or F4. OK checks the target, then calls CopyDocumentTo or MoveDocumentTo on the
' caller-set BookDocument. On a positive result it keeps the new number in SelectedDocument and
' sets ClearScreen for a move. SourceBookId, DocumentId and BookDocument must be set by the
' caller.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Namespace eBook.Forms
''' <summary>
''' Exports the document on screen to another book, copying or moving it. ClearScreen tells the
''' caller that the document left the book (moved), so its screen is to be cleared.
''' </summary>
Public Class xEBP190010

    Public Property SourceBookId As Integer
    Public Property DocumentId As String
    ''' <summary>
    ''' Both copy and move go through this object, so it must be set before OK is pressed.
    ''' </summary>
    Public Property BookDocument As CoreFoundation.eBook.BusinessLayer.CLS_Book_Document
    Public Property SelectedDocument As Integer
    ''' <summary>
    ''' Set only on a successful export: True for a move, False for a copy.
    ''' </summary>
    Public Property ClearScreen As Boolean

    Private Sub xEBP190010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DocumentTextEdit.Text = DocumentId
    End Sub

    ''' <summary>
    ''' The button and F4 open the same help; OK later reads the chosen book id from the editor's
    ''' Tag.
    ''' </summary>
    Private Sub TargetBookButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles TargetBookButtonEdit.ButtonClick
        CLS_BasicHelps.BookHelp(TargetBookButtonEdit)
    End Sub

    Private Sub TargetBookButtonEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles TargetBookButtonEdit.KeyDown
        If e.KeyCode = Keys.F4 Then CLS_BasicHelps.BookHelp(TargetBookButtonEdit)
    End Sub

    Private Sub OkSimpleButton_Click(sender As Object, e As EventArgs) Handles OkSimpleButton.Click
        ' Reset first, so every failed check, a non-positive result and an exception keep the
        ' dialog open.
        DialogResult = DialogResult.None
        ' IsNumeric accepts a number or numeric text; a Tag of "12" passes and CInt gives book 12.
        If TargetBookButtonEdit.Tag Is Nothing OrElse Not IsNumeric(TargetBookButtonEdit.Tag) Then
            MessageBox.Show("Seleccione el book destino (F4).", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        Dim targetBook As Integer = CInt(TargetBookButtonEdit.Tag)
        ' Exporting a document to the book it already belongs to is refused.
        If targetBook = SourceBookId Then
            MessageBox.Show("El book destino debe ser distinto del book origen.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        Try
            If MoveCheckEdit.Checked Then
                SelectedDocument = BookDocument.MoveDocumentTo(targetBook)
            Else
                SelectedDocument = BookDocument.CopyDocumentTo(targetBook)
            End If
            ' A result of 0 or less counts as no export: no message is shown and the dialog stays
            ' open.
            If SelectedDocument > 0 Then
                ClearScreen = MoveCheckEdit.Checked
                MessageBox.Show(String.Format("Documento exportado con el número {0}.", SelectedDocument), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                DialogResult = DialogResult.OK
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBP190010: {0}", ex.Message))
        End Try
    End Sub

End Class
End Namespace
