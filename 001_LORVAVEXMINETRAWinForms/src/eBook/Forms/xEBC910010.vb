' Shows a CLS_SemaphoreConfigInfo in a property grid and saves it through CLS_SemaphoreConfigBAL
' on OK. When the caller passes none, a new object is created and stays in the property.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
''' <summary>
''' Adds or edits a semaphore configuration (schedule, workspace and the reports of each colour);
''' saved on OK.
''' </summary>
Public Class xEBC910010

    Public Property SemaphoreConfigInfo As CLS_SemaphoreConfigInfo

    Private Sub xEBC910010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If SemaphoreConfigInfo Is Nothing Then SemaphoreConfigInfo = New CLS_SemaphoreConfigInfo
        InfoPropertyGrid.SelectedObject = SemaphoreConfigInfo
    End Sub

    Private Sub OkSimpleButton_Click(sender As Object, e As EventArgs) Handles OkSimpleButton.Click
        Try
            ' Only a positive Save result sets OK; zero or less leaves DialogResult unset here.
            If (New CLS_SemaphoreConfigBAL).Save(SemaphoreConfigInfo) > 0 Then DialogResult = DialogResult.OK
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBC910010.Save: {0}", ex.Message))
            ' After an error, None keeps the dialog open with the values as they were edited.
            DialogResult = DialogResult.None
        End Try
    End Sub

End Class
End Namespace
