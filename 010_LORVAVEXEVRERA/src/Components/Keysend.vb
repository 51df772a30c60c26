Namespace Components
''' <summary>
''' Sends keystrokes to the active window.
''' </summary>
Public Class Keysend
    ''' <summary>
    ''' Sends the keys (SendKeys notation, as "{TAB}") after waiting the given milliseconds.
    ''' </summary>
    Public Shared Sub Sendkey(ByVal Keys As String, ByVal DelayMilliseconds As Integer)
        If DelayMilliseconds > 0 Then Threading.Thread.Sleep(DelayMilliseconds)
        SendKeys.Send(Keys)
    End Sub
End Class
End Namespace
