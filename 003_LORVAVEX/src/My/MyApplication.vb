Imports LORVAVEX.MINETRA.WinForms.Chk_Net

Namespace My

    ''' <summary>
    ''' The start of eBOOK.exe, run by the suite as "eBOOK.exe login password [code [parameters]]".
    ''' </summary>
    Partial Friend Class MyApplication

        Public Const SystemName As String = "eBOOK"

        Public Sub New()
            MyBase.New(ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.ShutDownStyle = ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = My.Forms.xEBM100012
        End Sub

        ''' <summary>
        ''' Reads the settings, checks the licence, signs in with the login and password of the
        ''' arguments and, when a code follows them, runs that option of MenuOptions with the
        ''' arguments after it and ends without opening the main window.
        ''' </summary>
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            Try
                With PROCNASA.GLOBAL.CONFIG
                    .Read()
                    .CONN_STRING_SIST = .WelraviaConnectionString
                    .CONN_STRING_PASS = .PassConnectionString
                    .CONN_STRING_BOOK = .SystemConnectionString
                    .CLAVE_SISTEMA = SystemName
                End With

                'LICENCIA DE SISTEMA
                Dim License As New PROCNASA.Classes.CLS_LIC_LOCAL With {.ConnectionString = PROCNASA.GLOBAL.CONFIG.CONN_STRING_BOOK}
                If Not License.ReadLicInfo(PROCNASA.GLOBAL.CONFIG.LicenseObjectId) Then
                    MessageBox.Show("El sistema no puede leer informacion de licenciamiento. ", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Call New CLS_ChkNet().ExecuteChkNet()
                    End
                End If
                Dim LICValida As Integer = License.ValidateLicInfo()
                Dim Reason As String = "", HostId As String = "", Act As Integer
                If LICValida >= 1 AndAlso PROCNASA.Classes.CLS_LIC_LOCAL.LicenciaValida(PROCNASA.GLOBAL.CONFIG, SystemName, Val(PROCNASA.GLOBAL.CONFIG.LicenseCode), Reason, HostId, Act) <> 0 Then
                    If LICValida = 1 Or LICValida = 2 Then
                        MessageBox.Show("Hay actualizaciones del sistema disponibles. Favor de usar el sistema en una estacion con acceso a Internet.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else
                        MessageBox.Show("Han pasado mas de 6 meses desde su ultima actualizacion. Favor de usar el sistema en una estacion con acceso a Internet.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Call New CLS_ChkNet().ExecuteChkNet()
                        End
                    End If
                End If

                If Not PROCNASA.DataAccess.SqlHelper.VerifyDatabaseConnection(PROCNASA.GLOBAL.CONFIG.PassConnectionString) Then
                    MessageBox.Show("No se encuentra disponible la Base de Datos de Usuarios. Consulte con su administrador de sistemas", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End
                End If

                If e.CommandLine.Count > 1 Then
                    If Not PROCNASA.Classes.CLS_USUARIO.ExistUsuario_(e.CommandLine(0), e.CommandLine(1)) Then
                        MessageBox.Show("No existe el usuario", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End
                    End If
                    PROCNASA.GLOBAL.gUsuario = PROCNASA.Classes.CLS_USUARIO.GetUsuaurioByLogin_(e.CommandLine(0))

                    If e.CommandLine.Count > 2 Then
                        Dim Opcion As New MenuOptions(e.CommandLine(2))
                        Opcion.ParameterList.AddRange(e.CommandLine.Skip(3))
                        Opcion.PerformOption()
                        End
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("Main : {0}", ex.Message))
            End Try
        End Sub

    End Class
End Namespace
