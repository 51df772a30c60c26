''' <summary>
''' Base of the CRM screens (xCRC…, xCRR…): an XtraForm with the Minetra status bar at its foot.
''' The screens guard their handlers with bEnableEvents, run their first load once with bStart and
''' report progress with SetProgramMessage.
''' </summary>
Public Class MinetraGeneralXtraForm

    Protected bStart As Boolean = True
    Protected bEnableEvents As Boolean = True

    Public Sub SetProgramMessage(ByVal Message As String)
        StatusMinetraXtraStatusBar.ProgramMessage = Message
    End Sub

End Class
