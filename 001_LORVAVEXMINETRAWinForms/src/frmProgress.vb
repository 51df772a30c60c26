''' <summary>
''' Progress of a batch (mass mailing and the like): the action running, a bar, the log of what
''' was done and the log of problems. The caller steps it and finally shows it modal to be read.
''' </summary>
Public Class frmProgress

    Public Property ActualAction As String
        Get
            Return lblActualAction.Text
        End Get
        Set(value As String)
            lblActualAction.Text = value
            Application.DoEvents()
        End Set
    End Property

    Public Property MaximumProgressValue As Integer
        Get
            Return pgbProgress.Maximum
        End Get
        Set(value As Integer)
            pgbProgress.Maximum = Math.Max(value, 0)
            pgbProgress.Value = 0
        End Set
    End Property

    Public Sub PerformProgressStep()
        If pgbProgress.Value < pgbProgress.Maximum Then pgbProgress.Value += 1
        Application.DoEvents()
    End Sub

    Public Sub AppendToActionLog(ByVal Text As String)
        txtActionLog.AppendText(Text & Environment.NewLine)
    End Sub

    Public Sub AppendToErrorLog(ByVal Text As String)
        txtErrorLog.AppendText(Text & Environment.NewLine)
    End Sub

End Class
