''' <summary>
''' Facts about the Windows the program runs on. CLS_EXEC_MENU_OPTIONS uses it to ignore the error
''' a started program raises on Windows 8 and later when it is closed from the taskbar.
''' </summary>
Public NotInheritable Class CLS_Windows
    Private Sub New()
    End Sub

    ''' <summary>True on Windows 8 (NT 6.2) and later; False on older Windows and on other systems.</summary>
    Public Shared Function IsWindows8OrNewer() As Boolean
        Dim os As OperatingSystem = Environment.OSVersion
        If os.Platform <> PlatformID.Win32NT Then Return False
        Return os.Version >= New Version(6, 2)
    End Function
End Class
