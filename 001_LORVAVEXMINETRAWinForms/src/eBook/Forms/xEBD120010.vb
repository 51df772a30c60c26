Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.Forms
''' <summary>
''' Parameters of a special event of a book (input, or output when m_OutParameters): a double
''' click on a field of the book adds it to the list, separated by commas.
''' </summary>
Public Class xEBD120010

    Public Property BookId As Integer
    Public m_OutParameters As Boolean

    Private Sub xEBD120010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If m_OutParameters Then Me.Text = "Parámetros de salida del evento"
        Try
            Dim book As CLS_BookInfo = (New CLS_Book).GetBook(BookId)
            Dim fields As CLS_Template_Field_Collection = CLS_Template_Field_Collection.getTemplateFields(book.TemplateId)
            If fields Is Nothing Then Return
            For Each field As CLS_Template_Fields In fields
                FieldsListBoxControl.Items.Add(field.FieldName.Trim)
            Next
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBD120010_Load: {0}", ex.Message))
        End Try
    End Sub

    Private Sub FieldsListBoxControl_DoubleClick(sender As Object, e As EventArgs) Handles FieldsListBoxControl.DoubleClick
        If FieldsListBoxControl.SelectedItem Is Nothing Then Return
        Dim parameters As String = ParametersTextEdit.Text.Trim
        ParametersTextEdit.Text = If(parameters = "", "", parameters & ",") & CStr(FieldsListBoxControl.SelectedItem)
    End Sub

End Class
End Namespace
