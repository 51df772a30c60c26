''' <summary>
''' The wait form that the screens give their SplashScreenManager: a progress panel that says the
''' screen is busy.
''' </summary>
Public Class WaitForm1

    Public Sub SetCaption(ByVal caption As String)
        ProgressPanel1.Caption = caption
    End Sub

    Public Sub SetDescription(ByVal description As String)
        ProgressPanel1.Description = description
    End Sub

End Class
