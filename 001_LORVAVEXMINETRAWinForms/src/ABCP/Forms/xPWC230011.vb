' Hosts a mail-style screen whose right split panel shows one user control at a time: an inbox
' list, an outbox list or a notice editor. The form load and each navigation link clear the panel,
' dispose the previous control of that kind, build a new one, load its data, dock it to fill the
' panel and add it. The shared Path field records which view is shown, and the refresh, delete and
' find ribbon buttons use it to pick the control they act on. ShowButtons switches which ribbon
' buttons are visible between the inbox and outbox layouts.
Imports DevExpress.XtraNavBar
Imports CONTROL = LORVAVEX.MINETRA.WinForms.ABCP.Controls

Namespace ABCP.Forms
Public Class xPWC230011
#Region "Variables Locales"
    ''' <summary>
    ''' Each field holds the most recently built control of its kind; the navigation handlers
    ''' dispose the old instance before replacing it.
    ''' </summary>
    Private CTRL_Inbox As CONTROL.CTRL_Inbox
    Private CTRL_OutBox As CONTROL.CTRL_Outbox
    Private CTRL_Aviso As CONTROL.CTRL_Aviso

    ''' <summary>
    ''' Set to "InBox", "OutBox" or "CTRL_Aviso". Refresh, Delete and Find only test the first two
    ''' values, so while the notice view is shown no branch matches and those buttons take no
    ''' action.
    ''' </summary>
    Private Path As String = ""


#End Region

    ''' <summary>
    ''' Both bStart and bEnableEvents must be True to run, and both are cleared while the inbox is
    ''' built. The new-notice button checks bEnableEvents and exits while it is False. Finally
    ''' restores both flags even when building the inbox throws.
    ''' </summary>
    Private Sub xPWC230011_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Not bStart Then Exit Sub
        If Not bEnableEvents Then Exit Sub
        bStart = False
        bEnableEvents = False

        SetProgramMessage("Obteniendo informacion de los mensajes...")
        Me.Cursor = Cursors.WaitCursor
        FormNameBarStaticItem.Caption = Me.Name

        Try
            SplitContainerControl1.Panel2.Controls.Clear()
            CTRL_Inbox = New CONTROL.CTRL_Inbox()
            CTRL_Inbox.GetInbox(0)
            CTRL_Inbox.Dock = DockStyle.Fill
            Path = "InBox"
            ' True selects the inbox layout: Unread, Delete and Delete All are visible and Resend
            ' is hidden.
            ShowButtons(True)
            Me.SplitContainerControl1.Panel2.Controls.Add(CTRL_Inbox)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            bStart = True
            bEnableEvents = True
            SetProgramMessage("")
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Builds a new inbox control on every click instead of reusing the old one, so each click
    ''' reloads the data. The ?. guard skips Dispose when no inbox control exists.
    ''' </summary>
    Private Sub inboxIte_LinkClicked(sender As Object, e As NavBarLinkEventArgs) Handles inboxIte.LinkClicked
        Try
            ' Re-enables the ribbon group that NewFlagItem_LinkClicked disables for the notice
            ' view.
            inboxRibbonPageGroup.Enabled = True
            Me.Cursor = Cursors.WaitCursor
            SplitContainerControl1.Panel2.Controls.Clear()
            CTRL_Inbox?.Dispose()
            CTRL_Inbox = New CONTROL.CTRL_Inbox()
            CTRL_Inbox.GetInbox(0)
            CTRL_Inbox.Dock = DockStyle.Fill
            Path = "InBox"
            ShowButtons(True)
            SplitContainerControl1.Panel2.Controls.Add(CTRL_Inbox)


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Always calls the inbox control, whatever Path holds.
    ''' </summary>
    Private Sub NewMessageBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles NewMessageBarButtonItem.ItemClick
        Try
            Me.Cursor = Cursors.WaitCursor
            CTRL_Inbox.NewMessage()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Targets the inbox control only; ShowButtons(False) hides this button in the outbox layout.
    ''' </summary>
    Private Sub NoreadBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles NoreadBarButtonItem.ItemClick
        Try
            Me.Cursor = Cursors.WaitCursor
            CTRL_Inbox.MarcarNoLeido()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Reloads whichever list Path names; the inbox reload passes the same argument 0 used when the
    ''' view is first built.
    ''' </summary>
    Private Sub RefrechBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles RefrechBarButtonItem.ItemClick
        Try
            Me.Cursor = Cursors.WaitCursor
            Select Case Path
                Case "InBox"
                    CTRL_Inbox.GetInbox(0)
                Case "OutBox"
                    CTRL_OutBox.GetOutBox()
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Deletes through the control that matches Path. The outbox layout hides this button, so in
    ''' practice it runs for the inbox.
    ''' </summary>
    Private Sub DeleteBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        Try
            Me.Cursor = Cursors.WaitCursor
            Select Case Path
                Case "InBox"
                    CTRL_Inbox.DeleteMessage()
                Case "OutBox"
                    CTRL_OutBox.DeleteMessage()
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Always calls the inbox control; the outbox layout hides this button.
    ''' </summary>
    Private Sub DeleteAllBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteAllBarButtonItem.ItemClick
        Try
            Me.Cursor = Cursors.WaitCursor
            CTRL_Inbox.DeleteAllMessage()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other handlers, this has no Try block and no wait cursor, so an exception from
    ''' Find is not caught here.
    ''' </summary>
    Private Sub FindBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles FindBarButtonItem.ItemClick
        Select Case Path
            Case "InBox"
                CTRL_Inbox.Find()
            Case "OutBox"
                CTRL_OutBox.Find()
        End Select
    End Sub

    ''' <summary>
    ''' Builds a new outbox view and applies the outbox layout. Unlike the inbox link, it does not
    ''' set a wait cursor.
    ''' </summary>
    Private Sub outboxItem_LinkClicked(sender As Object, e As NavBarLinkEventArgs) Handles outboxItem.LinkClicked
        Try
            inboxRibbonPageGroup.Enabled = True
            SplitContainerControl1.Panel2.Controls.Clear()
            CTRL_OutBox?.Dispose()
            CTRL_OutBox = New CONTROL.CTRL_Outbox()
            CTRL_OutBox.GetOutBox()
            CTRL_OutBox.Dock = DockStyle.Fill
            ShowButtons(False)
            Path = "OutBox"
            SplitContainerControl1.Panel2.Controls.Add(CTRL_OutBox)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Calls the outbox control; the button is shown only by ShowButtons(False).
    ''' </summary>
    Private Sub ReSendBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ReSendBarButtonItem.ItemClick
        Try
            CTRL_OutBox.ReSendMessage()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    ''' <summary>
    ''' Guarded only by bEnableEvents, so it does nothing while the form load is running. The flag
    ''' is cleared during the rebuild and restored in Finally.
    ''' </summary>
    Private Sub avisonuevoBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles avisonuevoBarButtonItem.ItemClick
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False

        SetProgramMessage("Obteniendo informacion de los avisos")
        Try

            SplitContainerControl1.Panel2.Controls.Clear()
            CTRL_Aviso?.Dispose()
            CTRL_Aviso = New CONTROL.CTRL_Aviso()
            CTRL_Aviso.GetFlags()
            Path = "CTRL_Aviso"
            CTRL_Aviso.Dock = DockStyle.Fill

            SplitContainerControl1.Panel2.Controls.Add(CTRL_Aviso)
            ' NewFlag is called only after the control has been docked and added to the panel.
            CTRL_Aviso.NewFlag()


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            bEnableEvents = True
            SetProgramMessage("")
        End Try
    End Sub

    ''' <summary>
    ''' Performs the same rebuild as the new-notice path but ends with EditFlag. It leaves
    ''' bEnableEvents and the ribbon group unchanged.
    ''' </summary>
    Private Sub EditNavBarItem_LinkClicked(sender As Object, e As NavBarLinkEventArgs)
        Try
            SplitContainerControl1.Panel2.Controls.Clear()
            CTRL_Aviso?.Dispose()
            CTRL_Aviso = New CONTROL.CTRL_Aviso()
            CTRL_Aviso.GetFlags()
            Path = "CTRL_Aviso"
            CTRL_Aviso.Dock = DockStyle.Fill
            SplitContainerControl1.Panel2.Controls.Add(CTRL_Aviso)
            CTRL_Aviso.EditFlag()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub NewFlagItem_LinkClicked(sender As Object, e As NavBarLinkEventArgs) Handles NewFlagItem.LinkClicked
        Try
            ' Disables the inbox ribbon group while notices are shown; the inbox and outbox links
            ' enable it again.
            inboxRibbonPageGroup.Enabled = False
            SplitContainerControl1.Panel2.Controls.Clear()
            CTRL_Aviso?.Dispose()
            CTRL_Aviso = New CONTROL.CTRL_Aviso()
            CTRL_Aviso.GetFlags()
            Path = "CTRL_Aviso"
            CTRL_Aviso.Dock = DockStyle.Fill
            SplitContainerControl1.Panel2.Controls.Add(CTRL_Aviso)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    ''' <summary>
    ''' True gives the inbox layout and False the outbox layout. In the outbox layout Find gets
    ''' large image 4. The inbox layout sets the large index to -1, which means no large image, and
    ''' sets the small image to 6.
    ''' </summary>
    Private Sub ShowButtons(YoN As Boolean)
        If Not YoN Then
            NoreadBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            ReSendBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            DeleteBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            DeleteAllBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            FindBarButtonItem.LargeImageIndex = 4
        Else
            NoreadBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            ReSendBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            DeleteBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            DeleteAllBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            FindBarButtonItem.LargeImageIndex = -1
            FindBarButtonItem.ImageIndex = 6
        End If
    End Sub

    ''' <summary>
    ''' Starts an external executable found in the application's start-up folder. The existence
    ''' check uses the full path, but the start info passes only the file name and sets
    ''' WorkingDirectory to that folder.
    ''' </summary>
    Private Sub MailFuturoPoolingBarButtonItem2_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles MailFuturoPoolingBarButtonItem2.ItemClick
        Try

            Cursor = Cursors.WaitCursor
            ' Processes pending messages so the wait cursor is painted before the file check and
            ' the launch.
            Application.DoEvents()
            Dim sExeFile As String = $"{Application.StartupPath}\AvisosMailsPoolExe.exe"

            If IO.File.Exists(sExeFile) Then
                ' Disposing the Process at End Using only releases the local object. It does not
                ' stop the started program, and the code does not wait for that program to exit.
                Using oProcess As New Process
                Dim oStartInfo As New ProcessStartInfo

                With oStartInfo
                    .FileName = "AvisosMailsPoolExe.exe"
                    .WorkingDirectory = Application.StartupPath
                End With
                oProcess.StartInfo = oStartInfo

                oProcess.Start()
                End Using
            Else
                MessageBox.Show("No encontre el ejecutable [AvisosMailsPoolExe.exe]", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            ' Puts the handler name in front of the exception message to show where it came from.
            MessageBox.Show($"MailFuturoPoolingBarButtonItem2_ItemClick: {ex.Message}")
        Finally
            Cursor = Cursors.Default
            Application.DoEvents()
        End Try

    End Sub
End Class
End Namespace
