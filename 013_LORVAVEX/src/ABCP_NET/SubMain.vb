' Starts the desktop application. Main first calls GetConfiguracionGeneral, which loads
' configuration, checks licensing and probes both databases, and ends the process if that fails.
' Command-line arguments can then log a user in (first two) and run a single menu option directly
' (third onward), after which the process ends without showing the main form. Otherwise the
' xPWM100012 form is shown modally. Licence failures launch the external CHK_NET.exe through
' ExecuteChkNet before the process terminates, and configuration is shared through CONFIG, which
' is published as [GLOBAL].CONFIG.
Imports System
Imports System.Windows.Forms
Imports LORVAVEX.ABCP.Funciones
Imports LORVAVEX.ABCP.Forms
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.GLOBAL

Namespace ABCP_NET
Module SubMain


    Sub Main(ByVal aArrgs As String())

        Dim Forma As Form
        Dim strUsuario As String = ""
        Dim strPassword As String = ""

        Try

            ' End stops the process immediately; GetConfiguracionGeneral has already shown its own
            ' message by then.
            If Not GetConfiguracionGeneral() Then
                End
            End If

            [GLOBAL].CONFIG.CLAVE_SISTEMA = gSISTEMA

            ' Credentials are read only when at least two arguments arrive; with zero or one
            ' argument no login happens and strUsuario and strPassword stay empty.
            If aArrgs.Length > 1 Then
                strUsuario = aArrgs(0)
                strPassword = aArrgs(1)

                ' An unknown user and password pair ends the process after the warning, so the
                ' option execution below never runs once given credentials have been rejected.
                If LORVAVEX.EVRERA.Classes.CLS_USUARIO.ExistUsuario_(strUsuario, strPassword) Then
                    LORVAVEX.EVRERA.GLOBAL.gUsuario = PROCNASA.Classes.CLS_USUARIO.GetUsuaurioByLogin_(strUsuario)
                Else
                    MessageBox.Show("No existe el usuario", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End
                End If
            End If

            ' With three or more arguments the third is the system id: for example "user pass 7"
            ' builds MenuOptions("7") and performs it, and End then exits without showing the main
            ' form.
            If aArrgs.Length > 2 Then
                Dim SistemaId As String = aArrgs(2)
                Dim Opcion As New MenuOptions(SistemaId)

                If aArrgs.Length > 3 Then
                    ' With four or more arguments every argument, including user, password and
                    ' system id, is appended in order, so consumers of ParameterList see the whole
                    ' argument list starting at index 0.
                    For Each Param As String In aArrgs
                        Opcion.ParameterList.Add(Param)
                    Next
                End If

                Opcion.PerformOption()
                End
            End If

            If strUsuario.Trim <> "" And strPassword.Trim <> "" Then
                Forma = New xPWM100012
            Else
                Forma = New xPWM100012
            End If

            ' ShowDialog blocks until the form closes; Main then returns and the application
            ' exits.
            Forma.ShowDialog()

        Catch ex As Exception
            ' Any unexpected startup exception is only reported, and Main then ends.
            MessageBox.Show(String.Format("Main : {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only after the licence checks pass and both databases open. If an exception
    ''' reaches the outer Catch, the message is shown and the function falls through to its default
    ''' return value of False.
    ''' </summary>
    Private Function GetConfiguracionGeneral() As Boolean
        Dim sqlCon As SqlClient.SqlConnection = Nothing
        Dim LicenseMessage As String = "", HostID As String = ""
        Dim ActWELRAVIA As Integer

        Try
            CONFIG.Read()

            'set connection strings for current session -intende to be generic but support affected just for WELRAVIA system
            CONFIG.CONN_STRING_SIST = CONFIG.WelraviaConnectionString
            CONFIG.CONN_STRING_PASS = CONFIG.PassConnectionString
            CONFIG.CONN_STRING_BOOK = CONFIG.SystemConnectionString
            CONFIG.CLAVE_SISTEMA = gSISTEMA

            ' Publishing CONFIG as [GLOBAL].CONFIG makes the session's connection strings and
            ' system key visible to code that reads the global configuration.
            [GLOBAL].CONFIG = CONFIG

            [GLOBAL].CONFIG.CONN_STRING_SIST = CONFIG.WelraviaConnectionString
            [GLOBAL].CONFIG.CONN_STRING_PASS = CONFIG.PassConnectionString
            [GLOBAL].CONFIG.CONN_STRING_BOOK = CONFIG.SystemConnectionString
            [GLOBAL].CONFIG.CLAVE_SISTEMA = gSISTEMA


            Dim XCLS_LIC_LOCAL As New LORVAVEX.EVRERA.Classes.CLS_LIC_LOCAL
            XCLS_LIC_LOCAL.ConnectionString = CONFIG.CONN_STRING_BOOK

            ' If licence information cannot be read, CHK_NET is launched and the process ends here
            ' instead of returning to Main.
            If Not XCLS_LIC_LOCAL.ReadLicInfo(CONFIG.LicenseObjectId) Then
                MessageBox.Show("El sistema no puede leer informacion de licenciamiento. ", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ExecuteChkNet()
                End
            End If

            Dim RetValue As Integer = XCLS_LIC_LOCAL.ValidateLicInfo()

            ' A ValidateLicInfo result below 1 skips the LicenciaValida check entirely. When the
            ' licence service doesn't confirm the licence (it confirms with 0 or 4, as LORVAVEX.exe's
            ' and eBOOK.exe's starts read it), results 1 and 2 only warn, and any higher result launches CHK_NET
            ' and ends the process.
            If Not RetValue < 1 Then
                If Not {0, 4}.Contains(LORVAVEX.EVRERA.Classes.CLS_LIC_LOCAL.LicenciaValida(CONFIG, gSISTEMA, CInt(CONFIG.LicenseCode), LicenseMessage, HostID, ActWELRAVIA)) Then
                    If RetValue = 1 Or RetValue = 2 Then
                        MessageBox.Show("Hay actualizaciones del sistema disponibles. Favor de usar el sistema en una estacion con acceso a Internet.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else
                        MessageBox.Show("Han pasado mas de 6 meses desde su ultima actualizacion. Favor de usar el sistema en una estacion con acceso a Internet.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ExecuteChkNet()
                        End
                    End If
                End If
            End If

            'Probamos la conexión con el sistema de booking
            Try
                ' The connection is opened and closed only to prove that it can be reached. On
                ' failure the function returns False, and Main then ends.
                sqlCon = New SqlClient.SqlConnection(CONFIG.SystemConnectionString)
                sqlCon.Open()
                sqlCon.Close()
            Catch ex As Exception
                MessageBox.Show("No se encuentra disponible la Base de Datos del Sistema. Consulte con su administrador de sistemas",
                        "Presione el boton para continuar",
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Exclamation)
                Return False
            Finally
                If sqlCon IsNot Nothing Then sqlCon.Dispose()
            End Try

            'Probamos la conexión con el sistema de usuarios
            Try
                ' This is the same reachability check for the users database, so a missing users
                ' database also stops startup.
                sqlCon = New SqlClient.SqlConnection(CONFIG.PassConnectionString)
                sqlCon.Open()
                sqlCon.Close()
            Catch ex As Exception
                MessageBox.Show("No se encuentra disponible la Base de Datos de Usuarios. Consulte con su administrador de sistemas", "Presione el boton para continuar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Finally
                sqlCon.Close()
            End Try

            Return True
        Catch ex As Exception
            MessageBox.Show("GetConfiguracionGeneral : " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Starts CHK_NET.exe from the application's startup folder without waiting for it to finish.
    ''' Every caller ends the process right after this call.
    ''' </summary>
    Private Sub ExecuteChkNet()
        Dim startInfo As New Diagnostics.ProcessStartInfo
        Dim processExec As New Diagnostics.Process
        Dim AppPath As String = Application.StartupPath
        startInfo = New Diagnostics.ProcessStartInfo(LORVAVEX.EVRERA.Funciones.mod_path_(AppPath) & "CHK_NET.exe")
        startInfo.WorkingDirectory = AppPath
        processExec.StartInfo = startInfo
        processExec.Start()
    End Sub

End Module
End Namespace
