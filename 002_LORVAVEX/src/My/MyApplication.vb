' Handles this WinForms application's startup, unhandled-exception and network-change events. At
' startup it shows a progress form and loads the shared PROCNASA.GLOBAL.CONFIG. It then checks the
' project name and the database, reads and validates the local license (checking it remotely when
' required), loads general configuration and can log in an Active Directory user named on the
' command line. Each step depends on config values set before it. Most failures dispose the form
' and end the process with End, usually after running ExecuteChkNet on a new CLS_ChkNet.
Imports System.IO
Imports LORVAVEX.MINETRA.WinForms.Chk_Net
Imports LORVAVEX.WELRAVIA

Namespace My
    Partial Friend Class MyApplication


        ''' <summary>
        ''' VALIDA QUE LA APLICACIONES TENGA ACTIVA UNA LICENCIA VALIDA PARA EJECUTAR EL SISTEMA
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup


            Dim szRegKey As String = ""                                 ' Clave LOCAL
            Dim szReason As String = ""                                 ' Explicacion
            Dim license_sistema As PROCNASA.Classes.CLS_LIC_LOCAL
            Dim LICValida As Integer
            Dim RemoteCode As Integer
            Dim NumMaxCon As Integer
            Dim fecha_sys As Date

            Try
                Dim form As New LORVAVEX.MINETRA.WinForms.SP100011
                form.Show()
                ' DoEvents lets the form paint and the label update before the blocking work that
                ' follows; without these calls the progress text would not appear until startup
                ' finished.
                Application.DoEvents()
                'Leemos la configuracion del Archivo de Config
                form.lblInfo.Text = "Leyendo Configuracion..."
                Application.DoEvents()
                ' Configuration is created and read first because every later step reads its
                ' connection strings, license fields or project name.
                PROCNASA.GLOBAL.CONFIG = New PROCNASA.BusinessLayer.CLS_Config99("Lorvavex")
                PROCNASA.GLOBAL.CONFIG.Read()
                ' CONN_STRING_BOOK, copied here, is the connection string the license reader is
                ' given further down, so this copy must happen before the license step.
                PROCNASA.GLOBAL.CONFIG.CONN_STRING_SIST = PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString
                PROCNASA.GLOBAL.CONFIG.CONN_STRING_PASS = PROCNASA.GLOBAL.CONFIG.PassConnectionString
                PROCNASA.GLOBAL.CONFIG.CONN_STRING_BOOK = PROCNASA.GLOBAL.CONFIG.SystemConnectionString
                'poner global
                PROCNASA.GLOBAL.CONFIG = PROCNASA.GLOBAL.CONFIG

                form.lblInfo.Text = "Probando conexiones..."
                Application.DoEvents()

                fecha_sys = Now
                ' An empty ProjectName takes the exit path: the form is disposed, ExecuteChkNet
                ' runs, and End terminates the process without running any later startup step.
                If PROCNASA.GLOBAL.CONFIG.ProjectName = "" Then
                    form.Dispose()

                    Dim zChk_Net As New CLS_ChkNet
                    zChk_Net.ExecuteChkNet()
                    End
                End If

                ' The same exit path is taken when validateDataBase_ returns False.
                If (validateDataBase_() = False) Then
                    form.Dispose()

                    Dim zChk_Net As New CLS_ChkNet
                    zChk_Net.ExecuteChkNet()
                    End
                End If

                'LICENCIA DE SISTEMA
                Dim fecha_lic As Date
                fecha_lic = Now
                form.lblInfo.Text = "Obteniendo informacion de Licencia..."
                Application.DoEvents()
                license_sistema = New PROCNASA.Classes.CLS_LIC_LOCAL
                license_sistema.ConnectionString = PROCNASA.GLOBAL.CONFIG.CONN_STRING_BOOK
                fecha_sys = Now
                ' A False result from ReadLicInfo for the configured LicenseObjectId shows a
                ' warning, then takes the same exit path.
                If Not license_sistema.ReadLicInfo(PROCNASA.GLOBAL.CONFIG.LicenseObjectId) Then
                    form.Dispose()
                    MessageBox.Show("El sistema no puede leer informacion de licenciamiento. ", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Dim zChk_Net As New CLS_ChkNet
                    zChk_Net.ExecuteChkNet()
                    End
                End If

                ' isLibrary is compared with the string "1". The serial is copied to
                ' gLicenseSerial only when it differs, while gIsLicenseLibrary receives the value
                ' in every case.
                If license_sistema.isLibrary <> "1" Then
                    gLicenseSerial = PROCNASA.GLOBAL.CONFIG.LicenseSerial
                End If
                fecha_lic = Now
                gIsLicenseLibrary = license_sistema.isLibrary

                form.lblInfo.Text = "Se obtuvo informacion de Licencia..."
                Application.DoEvents()
                ' A result below 1 skips the remote check. At 1 or above, remote codes 0 and 4 are
                ' accepted. For example, LICValida 2 with RemoteCode 3 shows the updates warning
                ' but startup continues, while LICValida 3 with RemoteCode 3 shows the six-month
                ' warning and terminates.
                LICValida = license_sistema.ValidateLicInfo
                If LICValida >= 1 Then 'está licencia en servidor maestro
                    form.lblInfo.Text = "Validando Licencia en Servidor Maestro"
                    Application.DoEvents()

                    RemoteCode = PROCNASA.Classes.CLS_LIC_LOCAL.LicenciaValida(PROCNASA.GLOBAL.CONFIG, gSISTEMA, PROCNASA.GLOBAL.CONFIG.LicenseCode, szRegKey, szReason, NumMaxCon)
                    If RemoteCode = 0 Or RemoteCode = 4 Then
                        'todo bien
                    Else
                        form.Dispose()
                        If LICValida = 1 Or LICValida = 2 Then
                            MessageBox.Show("Hay actualizaciones del sistema disponibles. Favor de usar el sistema en una estacion con acceso a Internet.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Else
                            MessageBox.Show("Han pasado mas de 6 meses desde su ultima actualizacion. Favor de usar el sistema en una estacion con acceso a Internet.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Dim zChk_Net As New CLS_ChkNet
                            zChk_Net.ExecuteChkNet()
                            End
                        End If

                    End If


                End If

                'lee configuracion
                form.lblInfo.Text = "Obteniendo Informacion General..."
                Application.DoEvents()
                fecha_sys = Now
                ' If GetConfiguracionGeneral fails, the process ends here without a message from
                ' this method.
                If Not GetConfiguracionGeneral() Then
                    form.Dispose()
                    End
                End If
                fecha_sys = Now

                ' gSISTEMA is copied into the config only after general configuration has loaded.
                PROCNASA.GLOBAL.CONFIG.CLAVE_SISTEMA = gSISTEMA

                form.lblInfo.Text = "Obteniendo imagen de fondo..."
                Application.DoEvents()

                ' LOGIN POR PARAMETRO AI
                If e.CommandLine.Count > 0 Then
                    Try
                        ' Contains on the argument collection matches only an argument exactly
                        ' equal to this token.
                        If e.CommandLine.Contains("[ACTIVE_DIRECTORY_LOGIN]") Then
                            If (Not form Is Nothing) Then form.lblInfo.Text = "Iniciando sesión de usuario de Active Directory..."

                            ' If the file is missing, an empty ActiveDirectory.login file is
                            ' created in the current working directory. AppendText opens the file
                            ' and Close releases its handle at once.
                            If File.Exists("ActiveDirectory.login") = False Then
                                File.AppendText("ActiveDirectory.login").Close()
                            End If

                            Dim usrInfo As PROCNASA.EntityObjects.CLS_ADUser_Info = PROCNASA.BusinessLayer.CLS_ActiveDirectory.GetCurrentUser()
                            If (usrInfo Is Nothing) Then Throw New Exception("No fue posible obtener la información del usuario de Active Directory.")

                            ' The user is looked up by the Active Directory GUID. A missing user
                            ' raises an exception, which the inner Catch shows before exiting.
                            PROCNASA.GLOBAL.gUsuario = PROCNASA.Classes.CLS_USUARIO.GetUsuarioByActiveDirectoryGUID_(usrInfo.Guid)
                            If (PROCNASA.GLOBAL.gUsuario Is Nothing) Then Throw New Exception($"No se encontró al usuario <{usrInfo.Name}> en MINETRA, favor de notificar al administrador.")

                            PROCNASA.Classes.CLS_USUARIO.ExistUsuario_(PROCNASA.GLOBAL.gUsuario.Login, PROCNASA.GLOBAL.gUsuario.Password)
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, "LOGIN POR ACTIVE DIRECTORY", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        ' The process exits with code 0 even when the Active Directory login
                        ' failed.
                        Environment.Exit(0)
                    End Try
                End If

                form.Dispose()

            Catch ex As Exception
                ' Any other startup exception is shown with a "Main :" prefix, and End terminates
                ' the process.
                MessageBox.Show($"Main : {ex.Message}")
                End
            End Try

        End Sub

        Private Sub MyApplication_UnhandledException(sender As Object, e As ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            ' The handler shows the exception message and stack trace and leaves e.ExitApplication
            ' unchanged, so the framework's default then applies.
            MessageBox.Show($"WelraviaUnhandledException: {e.Exception.Message}{vbCrLf}{e.Exception.StackTrace}")
        End Sub

        Private Sub MyApplication_NetworkAvailabilityChanged(sender As Object, e As Devices.NetworkAvailableEventArgs) Handles Me.NetworkAvailabilityChanged
            ' Only a loss of network is reported; when the network comes back, no message is
            ' shown.
            If Not e.IsNetworkAvailable Then
                MessageBox.Show("Cambió el estado de la red. La aplicación puede funcionar de forma incorrecta.")
            End If
        End Sub


    End Class
End Namespace
