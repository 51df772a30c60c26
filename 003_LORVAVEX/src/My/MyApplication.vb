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
        ''' Reads the settings, signs in with the login and password of the arguments and, when a
        ''' code follows them, runs that option of MenuOptions with the arguments after it and ends
        ''' without opening the main window.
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
