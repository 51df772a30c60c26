' Lets the user pick one document of a book and returns its number in SelectedDocument, closing
' with DialogResult OK. At load the grid is bound either to the caller's BookBindingSource as
' given or, when there is none, to rows read from the book's header table. The OK button and a
' double click on the grid both go through AcceptDocument. The caller sets BookId or
' BookBindingSource before showing the form.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook
''' <summary>
''' Lists the documents of a book (the caller's binding source when it gives one) so that one is
''' picked: SelectedDocument is its number (NUM_DOC).
''' </summary>
Public Class xEBB170010

    Public Property BookId As Integer
    Public Property BookBindingSource As BindingSource
    Public Property SelectedDocument As Integer

    Private Sub xEBB170010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            If BookBindingSource IsNot Nothing Then
                DocumentsGridControl.DataSource = BookBindingSource
            Else
                ' Only this branch uses BookId; the book supplies the caption suffix and the name
                ' of the header table that is queried.
                Dim book As CLS_BookInfo = (New CLS_Book).GetBook(BookId)
                Me.Text = String.Format("{0} - {1}", Me.Text, book.Name)
                ' Rows with num_doc 0 or less are left out, and the rest are sorted by document
                ' number.
                DocumentsGridControl.DataSource = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(String.Format("select * from [{0}] where num_doc > 0 order by num_doc", book.HeaderTableName), LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
            End If
            ' Columns are generated from whichever source was bound, so they follow its fields.
            DocumentsGridView.PopulateColumns()
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBB170010_Load: {0}", ex.Message))
        End Try
    End Sub

    Private Sub AcceptDocument()
        Dim value As Object = DocumentsGridView.GetFocusedRowCellValue("NUM_DOC")
        ' With no focused row or a null number the dialog stays open and SelectedDocument keeps
        ' its previous value.
        If value Is Nothing OrElse IsDBNull(value) Then Return
        SelectedDocument = CInt(value)
        DialogResult = DialogResult.OK
    End Sub

    Private Sub OkSimpleButton_Click(sender As Object, e As EventArgs) Handles OkSimpleButton.Click
        AcceptDocument()
    End Sub

    Private Sub DocumentsGridView_DoubleClick(sender As Object, e As EventArgs) Handles DocumentsGridView.DoubleClick
        AcceptDocument()
    End Sub

End Class
End Namespace
