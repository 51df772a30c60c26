Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.Forms
''' <summary>
''' Text (HTML) shown when the pointer rests on an appointment of a schedule; a double click on a
''' field adds its placeholder [FieldName]. On OK FlyoutHtmlText holds the text.
''' </summary>
Public Class xEBD640010

    Public Property Fields As CLS_Template_Field_Collection
    Public Property FlyoutHtmlText As String = ""

    Private Sub xEBD640010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FlyoutMemoEdit.Text = FlyoutHtmlText
        If Fields Is Nothing Then Return
        For Each field As CLS_Template_Fields In Fields
            FieldsListBoxControl.Items.Add(field.FieldName.Trim)
        Next
    End Sub

    Private Sub FieldsListBoxControl_DoubleClick(sender As Object, e As EventArgs) Handles FieldsListBoxControl.DoubleClick
        If FieldsListBoxControl.SelectedItem Is Nothing Then Return
        FlyoutMemoEdit.Text &= String.Format("[{0}]", FieldsListBoxControl.SelectedItem)
    End Sub

    Private Sub OkSimpleButton_Click(sender As Object, e As EventArgs) Handles OkSimpleButton.Click
        FlyoutHtmlText = FlyoutMemoEdit.Text
    End Sub

End Class
End Namespace
