Imports DevExpress.XtraEditors
Imports LORVAVEX.MINETRA.WinForms.Common.Forms
Imports Xunit

Public Class DevExpressTests

    ''' <summary>A dialog of 001 on the DevExpress stand-in: it opens on today, Aceptar closes it with OK
    ''' and SelectedDate gives the date chosen in its DateEdit.</summary>
    <Fact>
    Public Sub SimpleDateSelection_OpensOnToday_AndAceptarReturnsTheChosenDate()
        Using dialog As New SimpleDateSelection()
            dialog.Show()
            Application.DoEvents()
            Assert.Equal(Date.Today, dialog.SelectedDate)

            CType(dialog.Controls.Find("DateEdit", True)(0), DateEdit).EditValue = New Date(2024, 2, 29)
            CType(dialog.Controls.Find("OkSimpleButton", True)(0), SimpleButton).PerformClick()

            Assert.Equal(DialogResult.OK, dialog.DialogResult)
            Assert.Equal(New Date(2024, 2, 29), dialog.SelectedDate)
        End Using
    End Sub

End Class
