Namespace EventArguments
''' <summary>
''' A message that a control sends to its form's status line.
''' </summary>
Public Class CLS_MessageEventArgs
    Inherits EventArgs

    Public Sub New(ByVal Message As String)
        Me.Message = Message
    End Sub
    Public ReadOnly Property Message As String
End Class
End Namespace
