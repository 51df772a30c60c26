' Shows a folder browser and returns the selected folder path. It returns an empty string when the
' dialog is cancelled, or after an exception has been shown in a message box.
Imports System.Windows.Forms

Namespace Common.Classes
Public Class CLS_Directory

    Public Shared Function SelectPath() As String
        Dim result As String = ""
        Try
            Using fbdFilePath As New FolderBrowserDialog
                With fbdFilePath
                    .Description = "Selecciona un directorio"
                    .ShowDialog()
                    result = .SelectedPath
                End With
            End Using
        Catch ex As Exception
            MessageBox.Show(String.Format("SelectDirectory: {0}", ex.Message))
        End Try

        Return result
    End Function

End Class
End Namespace
