' Edits the properties of one iField passed by the caller, alongside a list of the other fields to
' use when writing the formula. Load copies Field into the editors and lists every entry of Fields
' except Field itself. A double click appends the chosen name to the formula, and OK writes the
' editors back into Field. FieldName is shown but never written back.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.Interfaces

Namespace eBook.Forms
''' <summary>
''' Properties of a header field being laid out: on OK the field takes the values edited here. A
''' double click on a field of the list adds it to the formula.
''' </summary>
Public Class xEBC190012

    Public Property Field As iField
    Public Property Fields As List(Of iField)

    Private Sub xEBC190012_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With no Field the editors stay empty, and OK does nothing either.
        If Field Is Nothing Then Return
        FieldNameTextEdit.Text = Field.FieldName
        DescriptionTextEdit.Text = Field.Description
        DefaultValueTextEdit.Text = Field.DefaultValue
        DisplayFormatTextEdit.Text = Field.DisplayFormat
        ValidationTextEdit.Text = Field.Validation
        FormulaMemoEdit.Text = Field.Formula
        DocumentationMemoEdit.Text = Field.Documentation
        If Fields IsNot Nothing Then
            For Each other As iField In Fields
                ' IsNot compares references, so another object with the same name is still listed.
                If other IsNot Field Then FieldsListBoxControl.Items.Add(other.FieldName)
            Next
        End If
    End Sub

    Private Sub FieldsListBoxControl_DoubleClick(sender As Object, e As EventArgs) Handles FieldsListBoxControl.DoubleClick
        If FieldsListBoxControl.SelectedItem Is Nothing Then Return
        ' Appends at the end, not at the caret: formula "A+" and a double click on Total give
        ' "A+[Total]".
        FormulaMemoEdit.Text &= String.Format("[{0}]", FieldsListBoxControl.SelectedItem)
    End Sub

    Private Sub OkSimpleButton_Click(sender As Object, e As EventArgs) Handles OkSimpleButton.Click
        If Field Is Nothing Then Return
        ' Description, DisplayFormat, Validation and Formula are trimmed, while DefaultValue and
        ' Documentation keep their spaces.
        Field.Description = DescriptionTextEdit.Text.Trim
        Field.DefaultValue = DefaultValueTextEdit.Text
        Field.DisplayFormat = DisplayFormatTextEdit.Text.Trim
        Field.Validation = ValidationTextEdit.Text.Trim
        Field.Formula = FormulaMemoEdit.Text.Trim
        Field.Documentation = DocumentationMemoEdit.Text
    End Sub

End Class
End Namespace
