Namespace My

    ''' <summary>
    ''' The start of eBOOK.exe, run by the suite as "eBOOK.exe login password [code [parameters]]"
    ''' (002 on F6, CLS_EXEC_MENU_OPTIONS with an option's parameters); the same start as ABCP's.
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
            Me.MainForm = Global.LORVAVEX.xEBM100012
        End Sub

        ''' <summary>
        ''' Reads the settings, checks the licence as LORVAVEX.exe's start does, signs in with the login and
        ''' password of the arguments and, when a code follows them, runs that option of MenuOptions with the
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

                ' The licence of system eBOOK, read and validated as LORVAVEX.exe's start does: where it can't be
                ' read, or its last verification is over six months old and the licence service doesn't confirm
                ' it, CHK_NET opens and eBOOK ends.
                Dim Licencia As New PROCNASA.Classes.CLS_LIC_LOCAL With {.ConnectionString = PROCNASA.GLOBAL.CONFIG.CONN_STRING_BOOK}
                Dim LICValida As Integer = If(Licencia.ReadLicInfo(PROCNASA.GLOBAL.CONFIG.LicenseObjectId), Licencia.ValidateLicInfo, -1)
                If LICValida >= 1 AndAlso {0, 4}.Contains(PROCNASA.Classes.CLS_LIC_LOCAL.LicenciaValida(PROCNASA.GLOBAL.CONFIG, SystemName, Val(PROCNASA.GLOBAL.CONFIG.LicenseCode), "", "", 0)) Then LICValida = 0
                Select Case LICValida
                    Case 0
                    Case 1, 2
                        MessageBox.Show("Hay actualizaciones del sistema disponibles. Favor de usar el sistema en una estacion con acceso a Internet.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Case Else
                        MessageBox.Show(If(LICValida < 0, "El sistema no puede leer informacion de licenciamiento. ", "Han pasado mas de 6 meses desde su ultima actualizacion. Favor de usar el sistema en una estacion con acceso a Internet."), "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Call New LORVAVEX.MINETRA.WinForms.Chk_Net.CLS_ChkNet().ExecuteChkNet()
                        End
                End Select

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
                End
            End Try
        End Sub

    End Class
End Namespace
