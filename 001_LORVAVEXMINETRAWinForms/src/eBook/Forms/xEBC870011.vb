' Shows a CLS_IntegradorConfigInfo in a property grid and saves it through CLS_IntegradorConfigBAL
' on OK. A caller that passes none gets a new, empty object to fill in.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
''' <summary>
''' Adds or edits an integrator configuration (CLS_IntegradorConfigBAL); saved on OK.
''' </summary>
Public Class xEBC870011

    Public Property idConfiguracion As Integer
    Public Property AdditionalConfigBook As CLS_IntegradorConfigInfo

    Private Sub xEBC870011_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If AdditionalConfigBook Is Nothing Then AdditionalConfigBook = New CLS_IntegradorConfigInfo
        InfoPropertyGrid.SelectedObject = AdditionalConfigBook
    End Sub

    Private Sub OkSimpleButton_Click(sender As Object, e As EventArgs) Handles OkSimpleButton.Click
        Try
            ' Only a positive result from Save sets OK; a result of zero or less leaves
            ' DialogResult unset here.
            If (New CLS_IntegradorConfigBAL).Save(AdditionalConfigBook) > 0 Then DialogResult = DialogResult.OK
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBC870011.Save: {0}", ex.Message))
            ' None keeps the form open after an error, so the values can be corrected.
            DialogResult = DialogResult.None
        End Try
    End Sub

End Class
End Namespace
