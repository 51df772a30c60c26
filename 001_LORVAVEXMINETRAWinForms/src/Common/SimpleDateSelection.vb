Namespace Common.Forms
''' <summary>
''' Asks for one date; it starts on today and Aceptar closes with OK.
''' </summary>
Public Class SimpleDateSelection

    Public ReadOnly Property SelectedDate As Date
        Get
            Return CDate(DateEdit.DateTime)
        End Get
    End Property

    Private Sub SimpleDateSelection_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        DateEdit.DateTime = Today
    End Sub

    Private Sub OkSimpleButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OkSimpleButton.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
End Namespace
