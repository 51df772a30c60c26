' Wraps the standard open and save file dialogs: callers pass a title, filter and default
' extension and get file paths back as strings. Each dialog is created and disposed per call and
' appends the default extension to names typed without one. An exception is shown in a message
' box, and the method then returns Nothing.
Imports System.Windows.Forms

Namespace Common.Classes
Public Class CLS_FileAccess

    ''' <summary>
    ''' Does not check the dialog result: on cancel, FileName is still its initial empty string.
    ''' Callers therefore get "" for a cancel and Nothing only after an exception.
    ''' </summary>
    Public Shared Function PerformOpenFileDialog(ByVal Title As String, ByVal Filter As String, ByVal Extension As String) As String
        Dim result As String = Nothing
        Try
            Using opdFileToOpen As New OpenFileDialog
                With opdFileToOpen
                    .AddExtension = True
                    .AutoUpgradeEnabled = True
                    .DefaultExt = Extension
                    .Filter = Filter
                    .Title = Title
                    .ShowDialog()
                    result = .FileName
                End With
            End Using
        Catch ex As Exception
            MessageBox.Show(String.Format("PerformOpenFileDialog: {0}", ex.Message))
        End Try

        Return result
    End Function

    ''' <summary>
    ''' FileNames holds every selected path when MultiSelect is True and a single path otherwise. It
    ''' is an empty array when the user cancels.
    ''' </summary>
    Public Shared Function PerformOpenFileDialog(ByVal Title As String, ByVal Filter As String, ByVal Extension As String, ByVal MultiSelect As Boolean) As String()
        Dim result() As String = Nothing
        Try
            Using opdFileToOpen As New OpenFileDialog
                With opdFileToOpen

                    .AddExtension = True
                    .AutoUpgradeEnabled = True
                    .DefaultExt = Extension
                    .Filter = Filter
                    .Title = Title
                    .Multiselect = MultiSelect
                    .ShowDialog()
                    result = .FileNames
                End With
            End Using

        Catch ex As Exception
            MessageBox.Show(String.Format("PerformOpenFileDialog: {0}", ex.Message))
        End Try

        Return result
    End Function

    ''' <summary>
    ''' OverwritePrompt makes the dialog ask before accepting an existing file. The result is read
    ''' without checking DialogResult, so a cancel yields the empty initial FileName.
    ''' </summary>
    Public Shared Function PerformSaveFileDialog(ByVal Title As String, ByVal Filter As String, ByVal Extension As String) As String
        Dim result As String = Nothing
        Try
            Using tsdSaveAs As New SaveFileDialog
                With tsdSaveAs
                    .AddExtension = True
                    .AutoUpgradeEnabled = True
                    .DefaultExt = Extension
                    .Filter = Filter
                    .OverwritePrompt = True
                    .Title = Title
                    .ShowDialog()
                    result = .FileName

                End With
            End Using

        Catch ex As Exception
            MessageBox.Show(String.Format("PerformSaveFileDialog: {0}", ex.Message))
        End Try

        Return result
    End Function

    Public Shared Function PerformSaveFileDialog(ByVal Title As String, ByVal Filter As String, ByVal Extension As String, ByVal FileName As String) As String
        Dim result As String = Nothing
        Try
            Using tsdSaveAs As New SaveFileDialog
                With tsdSaveAs
                    .AddExtension = True
                    .AutoUpgradeEnabled = True
                    .DefaultExt = Extension
                    .Filter = Filter
                    .OverwritePrompt = True
                    .Title = Title
                    .FileName = FileName
                    ' The result must be checked because FileName was preset. After a cancel it
                    ' would still hold the caller's suggested name and look like a real choice, so
                    ' "" is returned instead.
                    result = If(.ShowDialog() = DialogResult.OK, .FileName, "")
                End With
            End Using

        Catch ex As Exception
            MessageBox.Show(String.Format("PerformSaveFileDialog: {0}", ex.Message))
        End Try

        Return result
    End Function

End Class
End Namespace
