' A toolbar user control whose buttons each open a tool in a modal dialog: key list, calculator,
' calendar, messages, FAQ, password change or schedule. Each handler creates its dialog in a Using
' block and catches any exception, showing a message box that starts with the handler's name. The
' messages, FAQ and password tools all work on the global gUsuario user. After the messages dialog
' closes, the control raises MessageFormClosed. The key and description arrays are exposed as
' paired properties.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports LORVAVEX.EVRERA.GLOBAL
Public Class CTRL_COMMONTOOLS
    ''' <summary>
    ''' keys and desc are parallel arrays, so "F2" goes with "Configuración de Permisos". Either
    ''' setter can replace one array alone, so the caller must keep both lengths and orders matched.
    ''' </summary>
    Private keys As String() =  {"F2", "F5", "F6", "F8", "F9", "F10", "F12", "Ctrl>+<B"}
    Private desc As String() = {"Configuración de Permisos",
                                "Configuración General",
                                "Configuración books",
                                "Usuarios y contraseñas",
                                "Licencia y proyectos",
                                "Configuración de ejecutables",
                                "Configuración de menus",
                                "___ Consulta bitacora"}

    ''' <summary>
    ''' Raised only by tsbMessages_Click, after the modal messages dialog returns and before it is
    ''' disposed.
    ''' </summary>
    Public Event MessageFormClosed()

    Public Property keyNames As String()
        Get
            Return keys
        End Get
        Set(value As String())
            keys = value
        End Set
    End Property

    Public Property keyDescriptions As String()
        Get
            Return desc
        End Get
        Set(value As String())
            desc = value
        End Set
    End Property

    Private Sub tsbExit_Click(sender As Object, e As EventArgs) Handles tsbExit.Click
        ' FindForm returns Nothing while the control is not on a form, and then the click does
        ' nothing.
        If Me.FindForm() IsNot Nothing Then Me.FindForm().Close()
    End Sub

    Private Sub tsbKeys_Click(sender As Object, e As EventArgs) Handles tsbKeys.Click
        Try
            Using teclas_ As New xfrm_Teclas
                With teclas_
                    ' Hands the hosting form to the key dialog; this is Nothing if the control is
                    ' not yet on a form.
                    .WelraviaMainForm = Me.FindForm()
                    .ShowDialog()
                End With
            End Using
        Catch ex As Exception
            ' The handler's name in the message shows which button failed, because every handler
            ' uses this same report pattern.
            MessageBox.Show(String.Format("tsbKeys_Click: {0}", ex.Message))
        End Try
    End Sub

    Private Sub tsbCalc_Click(sender As Object, e As EventArgs) Handles tsbCalc.Click
        Try
            Using calc_ As New PROCNASA.Forms.Calculadora
                calc_.ShowDialog()
            End Using
        Catch ex As Exception
            MessageBox.Show("tsbCalc_Click: " & ex.Message)
        End Try
    End Sub

    Private Sub tsbCalendar_Click(sender As Object, e As EventArgs) Handles tsbCalendar.Click
        Try
            Using calendar_ As New PROCNASA.Forms.Calendario
                calendar_.ShowDialog()
            End Using
        Catch ex As Exception
            MessageBox.Show("tsbCalendar_Click: " & ex.Message)
        End Try
    End Sub

    Private Sub tsbMessages_Click(sender As Object, e As EventArgs) Handles tsbMessages.Click
        Try
            Using mensajes_ As New PROCNASA.Forms.Mensajes(gUsuario)
                mensajes_.ShowDialog()
                ' Raised inside the Using block, so a listener runs while the dialog object still
                ' exists but is closed.
                RaiseEvent MessageFormClosed()
            End Using
        Catch ex As Exception
            MessageBox.Show("tsbMessages_Click: " & ex.Message)
        End Try
    End Sub

    Private Sub tsbContacts_Click(sender As Object, e As EventArgs) Handles tsbContacts.Click

    End Sub

    Private Sub tsbFAQ_Click(sender As Object, e As EventArgs) Handles tsbFAQ.Click
        Try
            Using preguntas_ As New PROCNASA.Forms.Preguntas
                With preguntas_
                    .userInitials = gUsuario.Iniciales
                    .userName = gUsuario.Nombre
                    ' The cast to CLS_ELEMENTO is needed to read Nivel; if gUsuario is not of that
                    ' type, the cast throws and the Catch below reports it.
                    .userLevel = CType(gUsuario, PROCNASA.Classes.CLS_ELEMENTO).Nivel
                    .ShowDialog()
                End With
            End Using
        Catch ex As Exception
            MessageBox.Show("tsbFAQ_Click: " & ex.Message)
        End Try
    End Sub

    Private Sub tsbChangePass_Click(sender As Object, e As EventArgs) Handles tsbChangePass.Click
        Try
            Call Funciones.ChPass_(gUsuario)
        Catch ex As Exception
            MessageBox.Show("tsbChangePass_Click: " & ex.Message)
        End Try
    End Sub

    Private Sub tsbOrganizer_Click(sender As Object, e As EventArgs) Handles tsbOrganizer.Click
        Try
            Call startNewAgenda()
        Catch ex As Exception
            ' Unlike the other handlers, this one adds the stack trace to the message.
            MessageBox.Show("tsbOrganizer_Click: " & ex.Message & " " & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Public, so a host can open the schedule without a button click; any exception here reaches
    ''' the caller unless it comes through tsbOrganizer_Click.
    ''' </summary>
    Public Sub startNewAgenda()

        Dim oSchedule As New CLS_Schedule
        Call oSchedule.ExecuteSchedule()

    End Sub

End Class
