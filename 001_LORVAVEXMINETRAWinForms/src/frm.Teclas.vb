' This form is a panel of buttons and links that opens the program's tools and configuration
' screens, most of them through a shared WelraviaTrigger dispatcher. Setup runs once, on the first
' activation: it builds the trigger from WelraviaMainForm and disables the admin controls for
' users whose level is not 1. Most click handlers follow one pattern: return if bEnableEvents is
' False, clear it, show the wait cursor, do the work, then in Finally clear the program message,
' restore the cursor and set bEnableEvents back to True. WelraviaMainForm must be assigned before
' the form first activates, because the trigger is built from its value then.
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.EVRERA.BusinessLayer

Partial Public Class xfrm_Teclas


    ''' <summary>
    ''' Receives WelraviaMainForm as it stood at the first activation, so assigning the property
    ''' later does not change the object this trigger was built with.
    ''' </summary>
    Private WelraviaTrigger As Welravia.CLS_FormFunctionTrigger
    Private m_WelraviaMainForm As Object

    ''' <summary>
    ''' Must be set before the first activation. The trigger is built from it once, but
    ''' MenuConfigSimpleButto_Click reads it again on every click, so a later assignment affects
    ''' only that handler.
    ''' </summary>
    Public Property WelraviaMainForm As Object
        Get
            Return m_WelraviaMainForm
        End Get
        Set(value As Object)
            m_WelraviaMainForm = value
        End Set
    End Property

    Private Sub frm_Teclas_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' bStart gates one-time setup. It is cleared on the first pass, so later activations, such
        ' as focus coming back to this form, return here.
        If Not bStart Then
            Return
        End If
        ' bStart is cleared before the bEnableEvents test, so if events are disabled at the first
        ' activation, the setup below is skipped and is not retried on later activations.
        bStart = False
        If Not bEnableEvents Then
            Return
        End If
        bEnableEvents = False

        Text = My.Resources.AssemblyName
        ' The status-bar static item shows the form's Name property, not the caption set on the
        ' line above.
        Me.FormNameBarStaticItem.Caption = Me.Name

        Me.Cursor = Cursors.WaitCursor

        Try

            ' WelraviaTrigger is created only here, so every handler that calls it needs a
            ' completed first activation. Until then the call throws, and that handler's Catch
            ' shows the message.
            WelraviaTrigger = New Welravia.CLS_FormFunctionTrigger(Me.WelraviaMainForm)

            'Tabs
            If gUsuario.Nivel <> 1 Then
                ' Usuario no administrador
                Me.AdminLayoutControlGroup.Enabled = False
                ' For example, a user with Nivel 2 gets both the admin group and this item
                ' disabled, while a Nivel 1 user keeps them enabled as designed.
                Me.LayoutControlItem4.Enabled = False
            End If


        Catch ex As Exception
            ' Activation failures are also written to the Application event log under the assembly
            ' name; the click handlers below only show a message box.
            Dim sMsg As String = String.Format("frm_Teclas_Activated: {0}", ex.Message)
            CLS_EventLog.WriteToEventLog(sMsg, My.Resources.AssemblyName, EventLogEntryType.Error, "Application")
            MessageBox.Show(ex.Message)
        Finally
            ' SetProgramMessage is called with an empty string here and in each handler's Finally,
            ' clearing any status text the work left behind.
            SetProgramMessage("")
            Me.Cursor = Cursors.Default
            ' Restored even when setup threw; otherwise every guarded handler would keep returning
            ' early.
            bEnableEvents = True
        End Try
    End Sub

    ''' <summary>
    ''' Handles both the backup button and LinkLabel10, so either control starts the same project
    ''' backup through the trigger.
    ''' </summary>
    Private Sub BackupSimpleButto_Click(sender As Object, e As EventArgs) Handles BackupSimpleButto.Click, LinkLabel10.Click
        If bEnableEvents = False Then
            Return
        End If
        ' Clearing the flag before the work means a second click arriving during it returns at the
        ' top instead of starting the action twice.
        bEnableEvents = False

        Me.Cursor = Cursors.WaitCursor

        Try


            WelraviaTrigger.PerformBackupProject()


        Catch ex As Exception
            MessageBox.Show(String.Format("BackupSimpleButton_Click: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub CalculatorSimpleButto_Click(sender As Object, e As EventArgs) Handles CalculatorSimpleButto.Click
        If bEnableEvents = False Then
            Return
        End If
        bEnableEvents = False

        Me.Cursor = Cursors.WaitCursor

        Try

            Dim xfrm As New Forms.Calculadora
            ' Inside an MDI container the calculator opens as a modeless child, and bEnableEvents
            ' is restored as soon as Show returns. Otherwise ShowDialog blocks, and the flag stays
            ' False until the dialog closes.
            If MdiParent IsNot Nothing Then
                xfrm.MdiParent = MdiParent
                xfrm.Show()
            Else
                xfrm.ShowDialog()
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("CalculatorSimpleButton_Click: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub CalendarSimpleButto_Click(sender As Object, e As EventArgs) Handles CalendarSimpleButto.Click
        If bEnableEvents = False Then
            Return
        End If
        bEnableEvents = False

        Me.Cursor = Cursors.WaitCursor

        Try

            Dim xfrm As New Forms.Calendario
            If MdiParent IsNot Nothing Then
                xfrm.MdiParent = MdiParent
                xfrm.Show()
            Else
                xfrm.ShowDialog()
                ' WinForms disposes a modeless MDI child when it closes, but a form closed after
                ' ShowDialog is only hidden, so the modal path releases it here.
                xfrm.Dispose()
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("CalendarSimpleButton_Click: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try


    End Sub

    Private Sub MessagesSimpleButto_Click_1(sender As Object, e As EventArgs) Handles MessagesSimpleButto.Click

        If bEnableEvents = False Then
            Return
        End If
        bEnableEvents = False

        Me.Cursor = Cursors.WaitCursor

        Try

            ' Using disposes the messages dialog once ShowDialog returns, including when it
            ' throws.
            Using frm As New ABCP.Forms.xPWC230011
                frm.ShowDialog()
            End Using


        Catch ex As Exception
            MessageBox.Show(String.Format("MessagesSimpleButton_Click: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try


    End Sub

    Private Sub AgendaSimpleButto_Click(sender As Object, e As EventArgs) Handles AgendaSimpleButto.Click

        If bEnableEvents = False Then
            Return
        End If
        bEnableEvents = False

        Me.Cursor = Cursors.WaitCursor

        Try

            WelraviaTrigger.PerformScheduleForm()


        Catch ex As Exception
            MessageBox.Show(String.Format("AgendaSimpleButton_Click: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub FAQSimpleButto_Click(sender As Object, e As EventArgs) Handles FAQSimpleButto.Click

        If bEnableEvents = False Then
            Return
        End If
        bEnableEvents = False

        Me.Cursor = Cursors.WaitCursor

        Try

            ' The FAQ form is always shown modeless and becomes an MDI child only when this form
            ' has a parent. The current user's initials, name and level are assigned before Show,
            ' so they are already set when the form loads.
            With New Forms.Preguntas
                If MdiParent IsNot Nothing Then
                    .MdiParent = MdiParent
                End If
                .userInitials = gUsuario.Iniciales
                .userName = gUsuario.Nombre
                .userLevel = gUsuario.Nivel
                .Show()
            End With

        Catch ex As Exception
            MessageBox.Show(String.Format("FAQSimpleButton_Click: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub ChangePassSimpleButto_Click(sender As Object, e As EventArgs) Handles ChangePassSimpleButto.Click
        If bEnableEvents = False Then
            Return
        End If
        bEnableEvents = False

        Me.Cursor = Cursors.WaitCursor


        Try

            ' Passes the global current user to the password-change routine; any error it raises
            ' reaches the message box below.
            ChPass_([GLOBAL].gUsuario)


        Catch ex As Exception
            MessageBox.Show(String.Format("ChangePassSimpleButton_Click: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub ExitSimpleButto_Click(sender As Object, e As EventArgs) Handles ExitSimpleButto.Click
        ' This handler does not check bEnableEvents, so closing does not depend on the shared
        ' flag. FindForm returns the form that contains this control; for a top-level form that is
        ' the form itself.
        If FindForm() IsNot Nothing Then
            FindForm.Close()
        End If
    End Sub

    Private Sub GeneralConfigSimpleButto_Click(sender As Object, e As EventArgs) Handles GeneralConfigSimpleButto.Click

        If bEnableEvents = False Then
            Return
        End If
        bEnableEvents = False

        Me.Cursor = Cursors.WaitCursor


        Try

            ' The general configuration screen is opened entirely by the trigger; this handler
            ' adds only the guard, cursor and error message.
            WelraviaTrigger.PerfomWelraviaGeneralConfiguration()


        Catch ex As Exception
            MessageBox.Show(String.Format("GeneralConfigSimpleButton_Click: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub PermissionConfigSimpleButto_Click(sender As Object, e As EventArgs) Handles PermissionConfigSimpleButto.Click

        If bEnableEvents = False Then
            Return
        End If
        bEnableEvents = False

        Me.Cursor = Cursors.WaitCursor


        Try

            WelraviaTrigger.PerformMenuPermitionForm()


        Catch ex As Exception
            MessageBox.Show(String.Format("PermissionConfigSimpleButton_Click: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub UsersPassSimpleButto_Click(sender As Object, e As EventArgs) Handles UsersPassSimpleButto.Click
        If bEnableEvents = False Then
            Return
        End If
        bEnableEvents = False

        Me.Cursor = Cursors.WaitCursor


        Try

            WelraviaTrigger.PerformABCPForm()


        Catch ex As Exception
            MessageBox.Show(String.Format("UsersPassSimpleButton_Click: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub BooksConfigSimpleButto_Click(sender As Object, e As EventArgs) Handles BooksConfigSimpleButto.Click

        If bEnableEvents = False Then
            Return
        End If
        bEnableEvents = False

        Me.Cursor = Cursors.WaitCursor


        Try

            WelraviaTrigger.PerformeBookForm()


        Catch ex As Exception
            MessageBox.Show(String.Format("BooksConfigSimpleButton_Click: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub MenuConfigSimpleButto_Click(sender As Object, e As EventArgs) Handles MenuConfigSimpleButto.Click

        If bEnableEvents = False Then
            Return
        End If
        bEnableEvents = False

        Me.Cursor = Cursors.WaitCursor


        Try

            ' WelraviaMainForm is typed Object, so this call is late-bound. A missing member or a
            ' Nothing value fails only at run time and is caught below.
            WelraviaMainForm.ExecuteMenuConfig()


        Catch ex As Exception
            MessageBox.Show(String.Format("MenuConfigSimpleButton_Click: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub ProjectSwitchSimpleButto_Click(sender As Object, e As EventArgs) Handles ProjectSwitchSimpleButto.Click

        If bEnableEvents = False Then
            Return
        End If
        bEnableEvents = False

        Me.Cursor = Cursors.WaitCursor


        Try

            WelraviaTrigger.PerformProjectOrLicenseSelection()


        Catch ex As Exception
            MessageBox.Show(String.Format("ContactsSimpleButton_Click: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub BitacoraSimpleButto_Click(sender As Object, e As EventArgs) Handles BitacoraSimpleButto.Click

        If bEnableEvents = False Then
            Return
        End If
        bEnableEvents = False

        Me.Cursor = Cursors.WaitCursor

        Try

            Dim form As New Welravia.Forms.xESR100010
            ' Show(Me) makes this form the owner, so the log window stays in front of it and is
            ' minimized and closed along with it, while remaining modeless.
            form.Show(Me)

        Catch ex As Exception
            MessageBox.Show(String.Format("BitacoraSimpleButton_Click: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub RibbonSimpleButto_Click(sender As Object, e As EventArgs) Handles RibbonSimpleButto.Click


        ' Runs without the bEnableEvents guard. It needs WelraviaTrigger from the
        ' first activation, and any exception is shown in a message box.
        Try
            WelraviaTrigger.PerformRibbonConfigurationForm()
        Catch ex As Exception
            MessageBox.Show(String.Format("RibbonSimpleButton_Click: {0}", ex.Message))
        End Try


    End Sub

    Private Sub DocumentationSimpleButto_Click(sender As Object, e As EventArgs) Handles DocumentationSimpleButto.Click
        If bEnableEvents = False Then
            Return
        End If
        bEnableEvents = False

        Me.Cursor = Cursors.WaitCursor


        Try

            ' This button and the two documentation link labels below all open the same
            ' documentation tree through the trigger.
            WelraviaTrigger.PerformDocumentationTreeForm()


        Catch ex As Exception
            MessageBox.Show(String.Format("DocumentationSimpleButton_Click: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' One handler serves both link labels. It runs the same guard as the buttons, so a link click
    ''' made while another guarded action is running is ignored.
    ''' </summary>
    Private Sub UrlDocumentationLinkLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DocumentationLinkLabel.LinkClicked, UrlDocumentationLinkLabel.LinkClicked
        If bEnableEvents = False Then
            Return
        End If
        bEnableEvents = False

        Me.Cursor = Cursors.WaitCursor


        Try

            WelraviaTrigger.PerformDocumentationTreeForm()


        Catch ex As Exception
            MessageBox.Show(String.Format("UrlDocumentationLinkLabel_LinkClicked: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub


End Class
