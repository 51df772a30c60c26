' Edits a CLS_ScheduleConfigInfo in a property grid and saves it through CLS_ScheduleConfigBAL on
' OK. When the caller gives no object, Load creates one with EsAvanzada "N".
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace Schedule.Forms
''' <summary>
''' Adds or edits a schedule configuration; saved on OK.
''' </summary>
Public Class xSCC110010

    Public Property ScheduleConfigInfo As CLS_ScheduleConfigInfo

    Private Sub xSCC110010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If ScheduleConfigInfo Is Nothing Then ScheduleConfigInfo = New CLS_ScheduleConfigInfo With {.EsAvanzada = "N"}
        InfoPropertyGrid.SelectedObject = ScheduleConfigInfo
    End Sub

    Private Sub OkSimpleButton_Click(sender As Object, e As EventArgs) Handles OkSimpleButton.Click
        Try
            ' Only a Save result above zero sets OK. On an exception the result is reset to None,
            ' so a failed save is not reported to the caller as OK.
            If (New CLS_ScheduleConfigBAL).Save(ScheduleConfigInfo) > 0 Then DialogResult = DialogResult.OK
        Catch ex As Exception
            MessageBox.Show(String.Format("xSCC110010.Save: {0}", ex.Message))
            DialogResult = DialogResult.None
        End Try
    End Sub

End Class
End Namespace
