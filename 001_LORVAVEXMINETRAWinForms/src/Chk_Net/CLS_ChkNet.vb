' Starts CHK_NET.exe from the application's startup folder, passing one command-line argument
' chosen by each method, and blocks the caller until that process exits. The argument is the
' current user's login, the word SATELLITES, or VerifyTables. Only the table check is Shared, so
' it runs without an instance. Any exception, such as the executable being absent, is caught and
' shown in a message box instead of being rethrown.
Imports System
Imports System.IO


Namespace Chk_Net
Public Class CLS_ChkNet

    Public Sub New()

    End Sub

    Public Sub ExecuteChkNet()

        Try
            Dim startInfo As New ProcessStartInfo

            ' Creating process
            Using loadedApp As New Process

            ' Set application
            Dim currentDirectory = Application.StartupPath
            startInfo = New ProcessStartInfo(Path.Combine(currentDirectory, "CHK_NET.exe"))
            ' The child process gets the same startup folder as its working directory, so relative
            ' paths it opens resolve beside the executable.
            startInfo.WorkingDirectory = currentDirectory
            Dim user = "LORVAVEX"
            ' With no logged-in user, the literal "LORVAVEX" is passed in place of a login.
            If LORVAVEX.EVRERA.GLOBAL.gUsuario IsNot Nothing Then
                user = LORVAVEX.EVRERA.GLOBAL.gUsuario.Login
            End If
            startInfo.Arguments = user
            loadedApp.StartInfo = startInfo
            loadedApp.Start()
            ' WaitForExit is called without a timeout, so the calling thread stays blocked for as
            ' long as CHK_NET keeps running.
            loadedApp.WaitForExit()
            End Using

        Catch ex As Exception
            MessageBox.Show($"ExecuteChkNet: {ex.Message}")
        End Try
    End Sub

    Public Sub ExecuteSatelliteManagmentForm()

        Try
            Dim startInfo As New ProcessStartInfo

            ' Creating process
            Using loadedApp As New Process

            ' Set application
            Dim currentDirectory = Application.StartupPath
            startInfo = New ProcessStartInfo(Path.Combine(currentDirectory, "CHK_NET.exe"))
            startInfo.WorkingDirectory = currentDirectory
            startInfo.Arguments = "SATELLITES"
            loadedApp.StartInfo = startInfo
            loadedApp.Start()
            loadedApp.WaitForExit()
            End Using

        Catch ex As Exception
            MessageBox.Show($"ExecuteChkNet: {ex.Message}")
        End Try
    End Sub
    Public Shared Sub ChkNetVerifyTables()
        Try
            Dim startInfo As New ProcessStartInfo

            ' Creating process
            Using loadedApp As New Process

            ' Set application
            Dim currentDirectory = Application.StartupPath
            startInfo = New ProcessStartInfo(Path.Combine(currentDirectory, "CHK_NET.exe"))
            startInfo.WorkingDirectory = currentDirectory
            ' Both the argument's letter case and its spelling differ from SATELLITES, so they are
            ' kept exactly as written.
            startInfo.Arguments = "VerifyTables"
            loadedApp.StartInfo = startInfo
            loadedApp.Start()
            loadedApp.WaitForExit()
            End Using

        Catch ex As Exception
            MessageBox.Show($"ChkNetVerifyTables: {ex.Message}")
        End Try

    End Sub
End Class
End Namespace
