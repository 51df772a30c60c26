' Provides a form whose buttons start a backup or open the restore form. Both click handlers and
' the load handler share the bEnableEvents flag: each clears it while working and sets it back in
' Finally, so a second click during a running action is ignored. Load also uses bStart so its
' setup runs only while both flags are true. Errors are shown in a message box rather than
' propagated.
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Public Class xESP130011

#Region " PROPIEDADES"
    Public Property Projects As List(Of CLS_ProjectInfo)
    Public Property SelectedProject As CLS_ProjectInfo
#End Region

#Region " LOAD"

    Private Sub xESP130011_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both flags must be true for the setup to run; the Finally block sets them back to true
        ' even after an exception, so later events are not blocked.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Me.SetProgramMessage("Obteniendo informacion...")
                Me.FormNameBarStaticItem.Caption = Me.Name
                Me.Cursor = Cursors.WaitCursor
                Try
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    bStart = True
                    bEnableEvents = True
                    Me.SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

#End Region

#Region " WORKFLOW"

    Private Sub BackupSimpleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackupSimpleButton.Click
        ' A click arriving while another handler holds bEnableEvents false does nothing.
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try

                Dim BackupEngine As New CLS_Backup
                ' A failure here is caught below, and its message is shown prefixed with the
                ' handler name.
                BackupEngine.ExecuteBackUp()

            Catch ex As Exception
                MessageBox.Show(String.Format("BackupSimpleButton_Click: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub RestoreSimpleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestoreSimpleButton.Click
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Dim xBackup As New SP130011
                ' Inside an MDI parent the restore form opens as a child without blocking, so the
                ' flags are reset at once. Otherwise ShowDialog blocks, and the flags stay false
                ' until the dialog closes.
                If Me.MdiParent IsNot Nothing Then
                    xBackup.MdiParent = MdiParent
                    xBackup.Show()
                Else
                    xBackup.ShowDialog()
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("RestoreSimpleButton_Click: {0}", ex.Message))
            Finally
                Me.SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

#End Region

End Class
