' Hosts UpdateProductsXtraUserControl1, calling its LoadDataControl when the form loads and its
' OpenAssistantUpdate when the button is clicked.
Namespace Forms
Public Class Test

    Private Sub UpdateProductsSimpleButton_Click(sender As Object, e As EventArgs) Handles UpdateProductsSimpleButton.Click

        UpdateProductsXtraUserControl1.OpenAssistantUpdate()

    End Sub

    Private Sub Test_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        UpdateProductsXtraUserControl1.LoadDataControl()

    End Sub


End Class
End Namespace
