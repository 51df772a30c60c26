''' <summary>
''' Shows the log of a process (ModFunctions.ShowLog) in a read-only text box.
''' </summary>
Public Class frm_ProcessLog

    Public Property FormTitle As String
        Get
            Return lblTitle.Text
        End Get
        Set(ByVal value As String)
            lblTitle.Text = value
            Me.Text = value
        End Set
    End Property

    Public Property LogText As String
        Get
            Return txtLog.Text
        End Get
        Set(ByVal value As String)
            txtLog.Text = value
        End Set
    End Property

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
