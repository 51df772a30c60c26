' Wraps SelectTemplateXtraUserControl1 as a dialog. Its two properties pass through the control's
' current template, and a double click closes the dialog with OK, after which the caller reads
' them.
Namespace eBook.Forms
''' <summary>
''' Template selection dialog; a double click on a template accepts it.
''' </summary>
Public Class xEBA220010

    Public ReadOnly Property SelectedTemplateId As Integer
        Get
            Return SelectTemplateXtraUserControl1.SelectedTemplateId
        End Get
    End Property

    Public ReadOnly Property SelectedTemplateName As String
        Get
            Return SelectTemplateXtraUserControl1.SelectedTemplateName
        End Get
    End Property

    Private Sub SelectTemplateXtraUserControl1_SelectTemplateDoubleClick(sender As Object, e As EventArgs) Handles SelectTemplateXtraUserControl1.SelectTemplateDoubleClick
        DialogResult = DialogResult.OK
    End Sub

End Class
End Namespace
