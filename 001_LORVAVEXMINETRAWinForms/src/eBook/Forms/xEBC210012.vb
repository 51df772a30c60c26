' Offers four rule kinds in a radio group and joins the typed values into the Validacion string
' when OK is clicked. Validacion stays empty until OK.
Namespace eBook.Forms
''' <summary>
''' Builds the validation rule of a number field in the form CLS_Template_Fields checks it:
''' "&gt;N", "&lt;N", "A-B" or a list "a,b,c".
''' </summary>
Public Class xEBC210012

    Public Property Validacion As String = ""

    Private Sub xEBC210012_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With RuleRadioGroup.Properties.Items
            .Add(New DevExpress.XtraEditors.Controls.RadioGroupItem(">", "Mayor que"))
            .Add(New DevExpress.XtraEditors.Controls.RadioGroupItem("<", "Menor que"))
            .Add(New DevExpress.XtraEditors.Controls.RadioGroupItem("-", "Rango (valor hasta)"))
            .Add(New DevExpress.XtraEditors.Controls.RadioGroupItem(",", "Lista de valores (separados por coma)"))
        End With
        ' Greater-than is the starting rule.
        RuleRadioGroup.EditValue = ">"
    End Sub

    Private Sub RuleRadioGroup_EditValueChanged(sender As Object, e As EventArgs) Handles RuleRadioGroup.EditValueChanged
        ' Only the range rule uses a second value.
        Value2TextEdit.Enabled = CStr(RuleRadioGroup.EditValue) = "-"
    End Sub

    Private Sub OkSimpleButton_Click(sender As Object, e As EventArgs) Handles OkSimpleButton.Click
        Dim value1 As String = Value1TextEdit.Text.Trim
        Select Case CStr(RuleRadioGroup.EditValue)
            Case ">", "<"
                ' "<" with 10 gives "<10".
                Validacion = CStr(RuleRadioGroup.EditValue) & value1
            Case "-"
                ' 5 and 20 give "5-20", with both sides trimmed.
                Validacion = value1 & "-" & Value2TextEdit.Text.Trim
            Case Else
                ' The list rule drops every space: "1, 2 ,3" gives "1,2,3".
                Validacion = value1.Replace(" ", "")
        End Select
    End Sub

End Class
End Namespace
