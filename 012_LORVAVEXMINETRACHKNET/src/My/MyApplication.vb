' Routes the application's startup by the first command-line argument: VERIFYTABLES, SATELLITES,
' TEST and CHKAUTO each run one task and then end the process with End, so the normal main form
' never opens for them. Any other argument is kept in UserLogin and startup carries on. Each task
' first makes sure the shared LORVAVEX.EVRERA.[GLOBAL].CONFIG exists and has a system connection
' string, reading it and copying its connection strings when it does not. ChkAuto runs without a
' user interface and reports only over a named pipe through SendMessage, which writes on the
' namedPipeClientStream field.
Imports System.IO.Pipes
Imports System.Text
Imports LORVAVEX.MINETRA.Chk_Net.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms
Imports LORVAVEX.EVRERA

Namespace My
Partial Class MyApplication

    ''' <summary>
    ''' Holds the first argument, trimmed and upper-cased, when it matches none of the task
    ''' keywords; it stays empty when no argument is given.
    ''' </summary>
    Public UserLogin As String = ""

    ' Variable de instancia para almacenar el objeto NamedPipeClientStream
    Dim namedPipeClientStream As NamedPipeClientStream

    ''' <summary>
    ''' Pipe name used for both connections in ChkAuto; the one-argument constructor targets a pipe
    ''' server on the local machine.
    ''' </summary>
    Private Const Serve As String = "ConnectionServer"


    Private Sub MyApplication_Startup(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
        Try
            ' Only the first argument is read, and matching ignores case and surrounding spaces,
            ' so " chkauto " selects CHKAUTO.
            If e.CommandLine.Count > 0 AndAlso
               Not String.IsNullOrEmpty(e.CommandLine(0)) Then
                Dim arg As String = e.CommandLine(0).Trim.ToUpper
                Select Case arg
                    Case "VERIFYTABLES"
                        VerifyTables()
                        End
                    Case "SATELLITES"
                        ExecuteProductForm()
                        End
                    Case "TEST"

                        ' This check looks at CONFIG but the With block fills CONFIG_CORP.
                        If LORVAVEX.EVRERA.[GLOBAL].CONFIG Is Nothing OrElse LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString.Trim = "" Then
                            LORVAVEX.EVRERA.[GLOBAL].CONFIG = New LORVAVEX.EVRERA.BusinessLayer.CLS_Config99("Lorvavex")
                            With LORVAVEX.EVRERA.[GLOBAL].CONFIG_CORP
                                .Read()
                                .CONN_STRING_SIST = .WelraviaConnectionString
                                .CONN_STRING_PASS = .PassConnectionString
                                .CONN_STRING_BOOK = .SystemConnectionString
                                .CONN_STRING_MINETRA = .DbMinetraConnectionString
                                .CLAVE_SISTEMA = "CHK_NET"
                            End With

                        End If

                        Dim FormTest = New LORVAVEX.MINETRA.WinForms.Chk_Net.Forms.Test
                        FormTest.ShowDialog()

                        End
                    Case "CHKAUTO"
                        ChkAuto()
                        End
                End Select
                UserLogin = arg
            End If
        Catch ex As Exception
            ' An exception here is only shown, and startup then goes on to the normal application.
            MessageBox.Show($"MyApplication_Startup: {ex.Message}")
        End Try
    End Sub

    Private Sub VerifyTables()
        Try
            ' The same lazy setup is repeated in each task: a missing CONFIG or a blank
            ' SystemConnectionString causes a fresh read, and the derived CONN_STRING_* values are
            ' refilled from it.
            If LORVAVEX.EVRERA.[GLOBAL].CONFIG Is Nothing OrElse LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString.Trim = "" Then
                LORVAVEX.EVRERA.[GLOBAL].CONFIG = New LORVAVEX.EVRERA.BusinessLayer.CLS_Config99("Lorvavex")
                With LORVAVEX.EVRERA.[GLOBAL].CONFIG
                    .Read()
                    .CONN_STRING_SIST = .WelraviaConnectionString
                    .CONN_STRING_PASS = .PassConnectionString
                    .CONN_STRING_BOOK = .SystemConnectionString
                    .CLAVE_SISTEMA = "CHK_NET"
                End With

            End If

            ' The progress form is built on this object's ProgressTable, so progress from
            ' VerifyProjectDatabases can reach the form.
            Dim Chk = New CLS_Project

            ' Usar progress bar para mostrar el progreso
            Using pbarr As New LORVAVEX.MINETRA.WinForms.xFrmProgress(Chk.ProgressTable)
                ' A maximum of 100 means the bar is driven as a percentage.
                pbarr.ProgressBarControl1.Properties.Maximum = 100
                pbarr.Show()
                ' Lets the form paint before the blocking verification call holds the UI thread.
                My.Application.DoEvents()

                ' Llamar al método de verificación de las bases de datos
                Chk.VerifyProjectDatabases(LORVAVEX.EVRERA.[GLOBAL].CONFIG)

                ' Cerrar el progress bar al finalizar
                pbarr.Close()
            End Using

            ' Confirmación de la finalización
            MessageBox.Show("Proceso de verificación terminado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ' The success message is skipped whenever verification throws, because control jumps
            ' straight here.
            MessageBox.Show($"VerifyTables: {ex.Message}")

        End Try
    End Sub

    Private Sub ExecuteProductForm()
        Try
            If LORVAVEX.EVRERA.[GLOBAL].CONFIG Is Nothing OrElse LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString.Trim = "" Then
                LORVAVEX.EVRERA.[GLOBAL].CONFIG = New LORVAVEX.EVRERA.BusinessLayer.CLS_Config99("Lorvavex")
                With LORVAVEX.EVRERA.[GLOBAL].CONFIG
                    .Read()
                    .CONN_STRING_SIST = .WelraviaConnectionString
                    .CONN_STRING_PASS = .PassConnectionString
                    .CONN_STRING_BOOK = .SystemConnectionString
                    .CLAVE_SISTEMA = "CHK_NET"
                End With
            End If

            Dim LS = New LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer.CLS_LicenseServiceProxy
            LS.LicenseServiceActive()
            ' CInt throws when ProjectCode is not numeric, and the catch below shows that error as
            ' a message.
            Dim PInfo = LS.GetProject(CInt(LORVAVEX.EVRERA.[GLOBAL].CONFIG.ProjectCode))

            Using FrmExec = New LORVAVEX.MINETRA.WinForms.Chk_Net.Forms.xCNC100014 With {.Project = PInfo}
                FrmExec.ShowDialog()

            End Using
        Catch ex As Exception
            MessageBox.Show($"ExecuteProductForm: {ex.Message}")

        End Try
    End Sub

    ''' <summary>
    ''' Runs as a child of a pipe server: Connect blocks with no timeout until a server named
    ''' ConnectionServer is listening.
    ''' </summary>
    Private Sub ChkAuto()
        Try
            If LORVAVEX.EVRERA.[GLOBAL].CONFIG Is Nothing OrElse LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString.Trim = "" Then
                LORVAVEX.EVRERA.[GLOBAL].CONFIG = New LORVAVEX.EVRERA.BusinessLayer.CLS_Config99("Lorvavex")
                With LORVAVEX.EVRERA.[GLOBAL].CONFIG
                    .Read()
                    .CONN_STRING_SIST = .WelraviaConnectionString
                    .CONN_STRING_PASS = .PassConnectionString
                    .CONN_STRING_BOOK = .SystemConnectionString
                    .CLAVE_SISTEMA = "CHK_NET"
                End With

            End If


            ' Fase 1: Conectar con el servidor a través de NamedPipeClientStream
            namedPipeClientStream = New NamedPipeClientStream(Serve)

            ' Crear el objeto CLS_Project para verificar las bases de datos
            Dim ProjectChk = New CLS_Project

            ' Conectar al pipe y verificar las bases de datos del proyecto
            namedPipeClientStream.Connect()
            ' The project object gets the already connected pipe so that it can write its own
            ' reports during verification.
            ProjectChk.namedPipeClientStream = namedPipeClientStream
            ProjectChk.VerifyProjectDatabases(LORVAVEX.EVRERA.[GLOBAL].CONFIG)

            ' Cerrar los streams después de completar el proceso
            namedPipeClientStream.Close()

        Catch ex As Exception
            ' Manejar cualquier excepción que ocurra durante la ejecución
            If namedPipeClientStream Is Nothing Then
                ' This second connection runs only if the error came before the first pipe object
                ' was created, so that the error can still be sent.
                namedPipeClientStream = New NamedPipeClientStream(Serve)
                namedPipeClientStream.Connect()
            End If
            ' Errors go to the server, not to a message box, so a headless run reports failure
            ' only through the pipe.
            SendMessage($"[ERROR]:{ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the progress text with no separator after the tag; for example, 45 is sent as
    ''' "[PROGRESS]45", which is 12 bytes.
    ''' </summary>
    Private Sub ProgressPerce(porcentaje As Integer)
        ' Enviar el progreso al servidor
        SendMessage("[PROGRESS]" & porcentaje.ToString())
    End Sub

    Private Sub SendMessage(Message As String)
        ' ASCII turns each non-ASCII character, such as an accented letter in an error text, into
        ' "?". No length or delimiter is added, so each message arrives as bare bytes.
        Dim messageBytes As Byte() = System.Text.Encoding.ASCII.GetBytes(Message)
        namedPipeClientStream.Write(messageBytes, 0, messageBytes.Length)
    End Sub
End Class
End Namespace
