' Runs at application startup to load the configuration once, stop if the database cannot be
' reached, and optionally sign in a user and run one menu option from the command line. The global
' CONFIG and gUsuario objects keep the result for the rest of the program.
Namespace My
    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup

            Try

                ''tratar de obtener un archivo de configuracion
                If PROCNASA.GLOBAL.CONFIG Is Nothing OrElse PROCNASA.GLOBAL.CONFIG.SystemConnectionString.Trim = "" Then

                    ' A new configuration is built only when none exists or its system connection
                    ' string is blank, so one that is already loaded is kept.
                    PROCNASA.GLOBAL.CONFIG = New PROCNASA.BusinessLayer.CLS_Config99("Lorvavex")

                    With PROCNASA.GLOBAL.CONFIG
                        ' Read must come before the copies below, because the three connection
                        ' strings are taken from what it loads.
                        .Read()
                        .CONN_STRING_SIST = .WelraviaConnectionString
                        .CONN_STRING_PASS = .PassConnectionString
                        .CONN_STRING_BOOK = .SystemConnectionString
                        .CLAVE_SISTEMA = SystemName
                    End With

                End If

                ''comprobar acceso a base principal
                If PROCNASA.DataAccess.SqlHelper.VerifyDatabaseConnection(PROCNASA.GLOBAL.CONFIG.PassConnectionString) Then

                    ''VALIDAR USUARIO
                    If PROCNASA.GLOBAL.gUsuario Is Nothing OrElse PROCNASA.GLOBAL.gUsuario.Login.Trim = "" Then


                        ' At least two arguments are needed: the first two go to ExistUsuario_,
                        ' and the first is used as the login. With fewer arguments, startup goes
                        ' on with no user set.
                        If e.CommandLine.Count > 1 Then

                            If PROCNASA.Classes.CLS_USUARIO.ExistUsuario_(e.CommandLine(0), e.CommandLine(1)) Then

                                PROCNASA.GLOBAL.gUsuario = PROCNASA.Classes.CLS_USUARIO.GetUsuaurioByLogin_(e.CommandLine(0))

                            Else

                                MessageBox.Show("No existe el usuario", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                End

                            End If

                            If e.CommandLine.Count > 2 Then


                                ' For the arguments "u p OPT a b", the option code is OPT, and the
                                ' loop adds a and b (indexes 3 and 4) as parameters.
                                Dim opcode As String = e.CommandLine(2)
                                Dim mo As New MenuOptions(opcode)

                                If e.CommandLine.Count > 3 Then

                                    For x As Integer = 3 To e.CommandLine.Count - 1
                                        mo.ParameterList.Add(e.CommandLine(x))
                                    Next

                                End If

                                ' The process ends after the option runs, so it never reaches the
                                ' main window. With exactly two arguments, the main window opens
                                ' for the signed-in user.
                                mo.PerformOption()

                                End

                            End If


                        End If

                    End If

                Else

                    End

                End If
                ''--------fin---vailidar usuario

            Catch ex As Exception

                ' The error is shown and startup is cancelled, so the main window does not
                ' open.
                MessageBox.Show(String.Format("{0} ::: {1}", ex.TargetSite.Name, ex.Message))
                e.Cancel = True

            End Try

        End Sub

    End Class
End Namespace
