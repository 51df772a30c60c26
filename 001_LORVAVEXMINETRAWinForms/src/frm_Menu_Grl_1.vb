' Main menu form that, on its first activation, makes sure a user is logged in, fills the status
' bar and starts polling for that user's new messages and flags. Setup runs once. It shows the
' form and calls checkUser, and it closes the form if no logged-in user results. Otherwise it
' starts the clock timer, refreshes both indicators and creates two 60-second polling timers that
' count ticks before querying. Double-clicking a status label opens the matching viewer and
' refreshes the counts afterwards. dtBANDERAS holds the last flag query, shared by the refresh and
' the viewer loop, and closing the form disables the polling timers.
Imports System.ComponentModel

Imports LORVAVEX.DATA.Dat
Imports LOGIC = LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.DATA.Mensajes

Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA
Imports LORVAVEX.DATA
Imports LORVAVEX.EVRERA.Forms
Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.LOGIC


Partial Public Class frm_Menu_Grl_1

#Region "VARIABLES"
    ''' <summary>
    ''' Guards the one-time setup in the Activated handler; it is cleared before any work, so later
    ''' activations, such as returning from a dialog, skip setup.
    ''' </summary>
    Dim bInicio_ As Boolean = True
    Public bInicio As Boolean = True
    ''' <summary>
    ''' Set to False while setup runs and restored in Finally, so a re-entrant Activated call during
    ''' setup does nothing.
    ''' </summary>
    Public bContinua As Boolean = True
    Dim thrMensajes As System.Threading.Thread
    Dim thrBanderas As System.Threading.Thread


    ''' <summary>
    ''' Polling timers created by PoolingMessages_ and PoolingBanderas_; they stay Nothing until
    ''' setup reaches that step, which is why Closing checks them before disabling.
    ''' </summary>
    Dim tmrMensajes As Timer
    Dim tmrBanderas As Timer

#End Region

#Region "EVENTOS -FORMA-"

    Protected Friend Overridable Sub frm_Menu_Grl_1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If bInicio_ Then
            bInicio_ = False
            If bContinua Then
                Try
                    bContinua = False
                    Me.Cursor = Cursors.WaitCursor

                    ' An upper bound of -1 gives zero-length arrays, so the common toolbar gets no
                    ' key names or descriptions.
                    Dim asKeyNames(-1) As String
                    Dim asKeyDescriptions(-1) As String
                    CtrL_COMMONTOOLS1.keyNames = asKeyNames
                    CtrL_COMMONTOOLS1.keyDescriptions = asKeyDescriptions

                    stalblDate.Text = Now.ToShortDateString
                    stalblHour.Text = Now.ToShortTimeString

                    ' The form is made visible before checkUser runs, so anything checkUser opens
                    ' appears with the menu already on screen.
                    Me.Show()

                    ' verifica si se esta logeado, no / muestrapantalla de login
                    checkUser()
                    ' checkUser sets gUsuario to Nothing when login fails; the form then closes
                    ' without starting any timer, and Finally still restores the cursor.
                    If gUsuario Is Nothing OrElse gUsuario.Login.Trim = "" Then
                        Me.Close()
                        Return
                    End If

                    ' inicia flags de banderas y mensajes

                    Me.TmrHora.Enabled = True

                    ' These steps read gUsuario, so they must stay after the login check;
                    ' verificaMensajes_ and verificaBanderas_ use gUsuario.ID directly.
                    configuraBarraEstado_()
                    ' inicializa funciones de mensajes a forma
                    verificaMensajes_()
                    ' inicializa funciones de banderas a forma
                    verificaBanderas_()

                    PoolingMessages_()
                    PoolingBanderas_()

                    System.Windows.Forms.Application.DoEvents()

                Catch ex As Exception
                    MessageBox.Show("Error en la función frm_Menu_Grl_1(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    Me.Cursor = Cursors.Default
                    bContinua = True
                End Try
            End If
        End If
    End Sub


#End Region

#Region "EVENTOS"

#Region "EVENTOS - CONTROLES"

    'Eventos====================================================================================
    Private Sub stalblMessages_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles stalblMessages.DoubleClick
        ' muestra los mensajes del sistema
        Dim oMsg As New Forms.Mensajes([GLOBAL].gUsuario, "M")
        oMsg.ShowDialog()

        ' Reading messages in the dialog can change both counts, so both labels are refreshed
        ' after it closes.
        verificaMensajes_()
        verificaBanderas_()
    End Sub

    Private Sub stalblFlags_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles stalblFlags.DoubleClick
        Try
            ' muestra las banderas del sistema
            verificaBanderas_()

            If Not dtBANDERAS Is Nothing Then
                If dtBANDERAS.Rows.Count > 0 Then
                    Dim oMsg As mensajes_visor
                    ' i is a 1-based position into dtBANDERAS; the row shown is i - 1.
                    Dim i As Integer = 1
                    ' The loop ends only when the viewer sets ReturnRequested; action 1 moves
                    ' forward, any other value moves back, and the index is clamped, so with 3
                    ' rows and i = 3 a forward request reopens row 3.
                    While 1 = 1
                        oMsg = New mensajes_visor([GLOBAL].gUsuario, CInt(dtBANDERAS.Rows(i - 1).Item("ID")))
                        oMsg.firstRecord = False
                        oMsg.lastRecord = False

                        ' firstRecord and lastRecord tell the viewer it is at an end; with a
                        ' single row both are True.
                        If i = 1 Then
                            oMsg.firstRecord = True
                        End If
                        If i = dtBANDERAS.Rows.Count Then
                            oMsg.lastRecord = True
                        End If

                        oMsg.ShowDialog()

                        If Not oMsg.ReturnRequested Then
                            If oMsg.action = 1 Then
                                If i < dtBANDERAS.Rows.Count Then
                                    i += 1
                                End If
                            Else
                                If i > 1 Then
                                    i -= 1
                                End If
                            End If
                        Else
                            Exit While
                        End If
                    End While
                    ' Viewing may have changed the flags, so the label is cleared and then
                    ' recomputed by verificaBanderas_.
                    stalblFlags.Text = ""

                    verificaBanderas_()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("btnBanderas_Click: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs while TmrHora is enabled by setup and keeps the date and time labels current; any error
    ''' is ignored.
    ''' </summary>
    Private Sub tmrHora_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TmrHora.Tick
        Try
            stalblDate.Text = Now.ToShortDateString
            stalblHour.Text = Now.ToShortTimeString

        Catch ex As Exception

        End Try
    End Sub

    Protected Friend Overridable Sub frm_Menu_Grl_1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            ' Only the two polling timers are stopped here; TmrHora is left as it is.
            If Not tmrBanderas Is Nothing Then
                tmrBanderas.Enabled = False
            End If
            If Not tmrMensajes Is Nothing Then
                tmrMensajes.Enabled = False
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función frm_Menu_Grl_1_Closing(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


#End Region

#Region "EVENTOS - OPERACION"

    ' configura la barra de estado
    Private Sub configuraBarraEstado_()
        Try
            stalblFormName.Text = Me.Name
            stalblVersion.Text = Application.ProductVersion

            If Not gUsuario Is Nothing Then
                stalblUserName.Text = gUsuario.Nombre
            End If
            stalblProgramMessage.Text = ""

        Catch ex As Exception
            MessageBox.Show("configuraBarraEstado_: " & ex.Message)
        End Try
    End Sub
    ' revisa si hay un usuario validado en el sistema, si no lo hay se llama al login del sistema
    Private Sub checkUser()
        Try
            ' Login is attempted only for a missing user or a blank login; an existing user is
            ' reused. A fresh CLS_USUARIO is passed to login_, and a False result resets the
            ' global user to Nothing so the caller closes the form.
            If gUsuario Is Nothing OrElse gUsuario.Login.Trim = "" Then
                'check user
                gUsuario = New CLS_USUARIO

                If Not login_(gUsuario) Then
                    gUsuario = Nothing
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función checkUser(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

#Region "mensajes"

    Private Sub PoolingMessages_()
        Try

            tmrMensajes = New Timer
            AddHandler tmrMensajes.Tick, AddressOf tmrMensajes_Tick
            ' Ticks every 60000 ms, one minute; tmrMensajes_Tick throttles the actual query
            ' further.
            tmrMensajes.Interval = 60000
            tmrMensajes.Enabled = True

        Catch ex As Exception
            MessageBox.Show("PoolingMessages_: " & ex.Message)
        End Try
    End Sub
    Dim cw As Integer
    Private Sub tmrMensajes_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' cw counts skipped ticks: ticks 1 to 4 raise it from 0 to 4, and the fifth tick sees
            ' 4, resets it and queries, so messages are checked about every five minutes.
            If cw >= 4 Then
                cw = 0
                verificaMensajes_()
                Return
            End If
            cw += 1
        Catch ex As Exception
            MessageBox.Show("tmrMensajes_Tick" & ex.Message)
            ' Disabling the timer on error stops the same message box from reappearing every
            ' minute.
            tmrMensajes.Enabled = False
        End Try
    End Sub
    ' informa si hay mensajes nuevos
    Private Sub verificaMensajes_()
        Try


            Dim iMsg As Integer
            ' The returned number is used as the new-message count: a positive value shows it in
            ' red, while zero or less shows " (0)" with the default color.
            iMsg = CheckNewMessage_(gUsuario.ID)
            If iMsg > 0 Then
                stalblMessages.Text = "Mensajes (" & iMsg.ToString & ")"
                stalblMessages.BackColor = Drawing.Color.Red
                System.Windows.Forms.Application.DoEvents()
            Else
                stalblMessages.Text = " (0)"
                stalblMessages.BackColor = Drawing.Color.Empty
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función frm_FullScreen_Grl_1.verificaMensajes_(" & ex.TargetSite.Name & "): " & ex.Message & vbNewLine & ex.StackTrace, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "banderas"
    Private Sub PoolingBanderas_()
        Try

            tmrBanderas = New Timer
            AddHandler tmrBanderas.Tick, AddressOf tmrBanderas_Tick
            tmrBanderas.Interval = 60000
            tmrBanderas.Enabled = True

        Catch ex As Exception
            MessageBox.Show("PoolingBanderas_: " & ex.Message)
        End Try
    End Sub
    Dim cx As Integer
    Private Sub tmrBanderas_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' With cx >= 1 the first tick only increments and the second resets and queries, so
            ' flags are checked about every two minutes.
            If cx >= 1 Then
                cx = 0
                verificaBanderas_()
                Return
            End If
            cx += 1
        Catch ex As Exception
            MessageBox.Show("tmrBanderas_Tick" & ex.Message)
            ' As with the message timer, a failure stops flag polling instead of repeating the
            ' error box.
            tmrBanderas.Enabled = False
        End Try
    End Sub
    ''' <summary>
    ''' Last flag table, used for the status label count and by the viewer loop in
    ''' stalblFlags_DoubleClick; it is replaced on every refresh.
    ''' </summary>
    Dim dtBANDERAS As System.Data.DataTable
    Private Sub verificaBanderas_()

        Try
            ' A Nothing table and an empty table both clear the label; errors are written to the
            ' console rather than shown, so failed polls stay silent.
            dtBANDERAS = CheckNewBanderas_(gUsuario.ID)

            If Not dtBANDERAS Is Nothing Then
                If dtBANDERAS.Rows.Count > 0 Then
                    stalblFlags.Text = "Aviso (" & dtBANDERAS.Rows.Count.ToString & ")"
                Else
                    stalblFlags.Text = ""


                End If
            Else
                stalblFlags.Text = ""
            End If

        Catch ex As Exception
            Console.WriteLine("Error en la función verificaBanderas_(" & ex.TargetSite.Name & "): " & ex.Message)
        End Try
    End Sub
#End Region

#End Region

#End Region

End Class
