' Collects SQL Server connection details, three backup file paths and three target database names,
' checks them, then restores each backup as a new database. On load it pre-fills the server from
' SMO's enumeration of local instances. RestoreProjectDatabases always runs ValidateConfiguration
' first, then restores the Passwords, Welravia and eBook backups in that order over one connection
' to master. Progress text reaches the host form only through SetProgramMessage.
Imports DevExpress.XtraEditors.Controls
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports Microsoft.SqlServer.Management.Smo
Imports System.Windows.Forms

Namespace Common.Controls
Public Class RestoreProjectDatabaseXtraUserControl

    ''' <summary>
    ''' Passing True limits the enumeration to local instances; the first row's first column becomes
    ''' the server name. When nothing is found the field stays blank, so validation stops at the
    ''' server check unless the user types a name.
    ''' </summary>
    Private Sub RestoreProjectDatabaseXtraUserControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt As DataTable

        dt = SmoApplication.EnumAvailableSqlServers(True)

        If dt IsNot Nothing AndAlso dt.Rows.Count <> 0 Then
            Dim Server As String = dt.Rows(0).Item(0).ToString
            ServerTextEdit.EditValue = Server
        Else
            MessageBox.Show("Esta opción solo funciona cuando se ejecuta en un servidor con SQL server instalado.")
        End If
    End Sub


    Private Sub PassDatabaseButtonEdit_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles PassDatabaseButtonEdit.ButtonClick _
                                                                                                                                                                    , eBookDatabaseButtonEdit.ButtonClick _
                                                                                                                                                                    , WelraviaDatabaseButtonEdit.ButtonClick
        ' One handler serves all three backup editors; sender is an Object, so Text is set
        ' late-bound on whichever editor was clicked.
        sender.Text = CLS_FileAccess.PerformOpenFileDialog("Seleccione un archivo de respaldo", "Archivo de Respaldo|*.bak", "bak")
    End Sub

    ''' <summary>
    ''' Runs three steps and stops at the first failure, showing a message and returning False.
    ''' Empty-field checks also focus the offending editor. The password is never checked for
    ''' emptiness, so a blank password is accepted.
    ''' </summary>
    Public Function ValidateConfiguration() As Boolean
        SetProgramMessage("Paso 1: Validar que todos los campos estén completos...")
        If ServerTextEdit.Text = String.Empty Then
            MessageBox.Show("Debe especificar el nombre de un servidor.")
            ServerTextEdit.Focus()
            Return False
        End If

        If UserNameTextEdit.Text = String.Empty Then
            MessageBox.Show("Debe especificar el usuario para conectar a la base de datos.")
            UserNameTextEdit.Focus()
            Return False
        End If

        If PassDatabaseButtonEdit.Text = String.Empty Then
            MessageBox.Show("Debe especificar el nombre del archivo de respaldo de la BD de Passwords.")
            PassDatabaseButtonEdit.Focus()
            Return False
        End If

        If WelraviaDatabaseButtonEdit.Text = String.Empty Then
            MessageBox.Show("Debe especificar el nombre del archivo de respaldo de la BD de Welravia.")
            WelraviaDatabaseButtonEdit.Focus()
            Return False
        End If

        If eBookDatabaseButtonEdit.Text = String.Empty Then
            MessageBox.Show("Debe especificar el nombre del archivo de respaldo de la BD de eBook.")
            eBookDatabaseButtonEdit.Focus()
            Return False
        End If

        If PassDatabaseNameTextEdit.Text = String.Empty Then
            MessageBox.Show("Debe especificar el nombre la base de datos de Passwords.")
            PassDatabaseNameTextEdit.Focus()
            Return False
        End If

        If WelraviaDatabaseNameTextEdit.Text = String.Empty Then
            MessageBox.Show("Debe especificar el nombre la base de datos de Welravia.")
            WelraviaDatabaseNameTextEdit.Focus()
            Return False
        End If

        If eBookDatabaseNameTextEdit.Text = String.Empty Then
            MessageBox.Show("Debe especificar el nombre la base de datos de eBook.")
            eBookDatabaseNameTextEdit.Focus()
            Return False
        End If

        SetProgramMessage("Paso 2: Verificamos que haya conexión al servidor...")
        ' Connecting to master proves the server and credentials before any target name is tested.
        If Not SqlHelper.VerifyDatabaseConnection(ServerTextEdit.Text, UserNameTextEdit.Text, PasswordTextEdit.Text, "master") Then
            MessageBox.Show("No se puede realizar la conexión con el servidor SQL, verifique los datos de conexión.")
            Return False
        End If

        SetProgramMessage("Paso 3: Verificamos que los nombres de base de datos no existan en el servidor...")
        ' Existence is tested by trying to connect to each target name, so here a successful
        ' connection is the failure case. A thrown exception counts as "does not exist", the same
        ' as a failed connection.
        Dim Valid As Boolean = False

        Try
            Valid = SqlHelper.VerifyDatabaseConnection(ServerTextEdit.Text.Trim, UserNameTextEdit.Text.Trim, PasswordTextEdit.Text, PassDatabaseNameTextEdit.Text.Trim)
        Catch ex As Exception
            Valid = False
        End Try


        ' Example: entering "Pass" when a database Pass already exists makes the connection
        ' succeed, Valid becomes True, and the method returns False.
        If Valid Then
            MessageBox.Show($"La base de datos especificada [{PassDatabaseNameTextEdit.Text.Trim}] ya existe. Favor de especificar otro nombre de base de datos.")
            Return False
        End If

        Try
            Valid = SqlHelper.VerifyDatabaseConnection(ServerTextEdit.Text.Trim, UserNameTextEdit.Text.Trim, PasswordTextEdit.Text, WelraviaDatabaseNameTextEdit.Text.Trim)
        Catch ex As Exception
            Valid = False
        End Try


        If Valid Then
            MessageBox.Show($"La base de datos especificada [{WelraviaDatabaseNameTextEdit.Text.Trim}] ya existe. Favor de especificar otro nombre de base de datos.")
            Return False
        End If

        Try
            Valid = SqlHelper.VerifyDatabaseConnection(ServerTextEdit.Text.Trim, UserNameTextEdit.Text.Trim, PasswordTextEdit.Text, eBookDatabaseNameTextEdit.Text.Trim)
        Catch ex As Exception
            Valid = False
        End Try

        If Valid Then
            MessageBox.Show($"La base de datos especificada [{eBookDatabaseNameTextEdit.Text.Trim}] ya existe. Favor de especificar otro nombre de base de datos.")
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Returns False only when validation fails. The restore calls' results are not checked and no
    ''' exception is caught here, so True means all three calls returned without throwing.
    ''' </summary>
    Public Function RestoreProjectDatabases() As Boolean
        If Not ValidateConfiguration() Then Return False

        Dim ConnectionString As String
        Dim DBFilesDirectory As String
        Dim DBInfo As DataTable

        ConnectionString = SqlHelper.BuildSQLConnectionString(ServerTextEdit.Text, UserNameTextEdit.Text, PasswordTextEdit.Text, "master")

        ' The server's data directory is read once and reused as the file location for all three
        ' restores.
        DBFilesDirectory = SqlHelper.GetSQLDataDirectory(ConnectionString)

        '--Restore PassDatabase
        SetProgramMessage("Restaurando BD de Passwords...")
        ' Backup metadata is read from the file first and handed to RestoreDatabase. DBInfo is
        ' reassigned before each restore, so each one uses its own file's metadata.
        DBInfo = SqlHelper.InfoBackUpToRestore(PassDatabaseButtonEdit.Text, ConnectionString)
        SqlHelper.RestoreDatabase(PassDatabaseNameTextEdit.Text, PassDatabaseButtonEdit.Text, DBFilesDirectory, DBInfo, ConnectionString)

        '--Restore WelraviaDatabase
        SetProgramMessage("Restaurando BD de Welravia...")
        DBInfo = SqlHelper.InfoBackUpToRestore(WelraviaDatabaseButtonEdit.Text, ConnectionString)
        SqlHelper.RestoreDatabase(WelraviaDatabaseNameTextEdit.Text, WelraviaDatabaseButtonEdit.Text, DBFilesDirectory, DBInfo, ConnectionString)

        '--Restore eBookDatabase
        SetProgramMessage("Restaurando BD de eBook...")
        DBInfo = SqlHelper.InfoBackUpToRestore(eBookDatabaseButtonEdit.Text, ConnectionString)
        SqlHelper.RestoreDatabase(eBookDatabaseNameTextEdit.Text, eBookDatabaseButtonEdit.Text, DBFilesDirectory, DBInfo, ConnectionString)

        Return True
    End Function

    Public Sub SetProgramMessage(ByVal Message As String)
        ' The check compares the form's immediate base type, so it passes only for a form that
        ' directly inherits eBookGeneralRibbonForm. Otherwise, or before the control is placed on
        ' a form, the message is silently dropped.
        If FindForm() IsNot Nothing AndAlso GetType(eBookGeneralRibbonForm).Equals(FindForm.GetType.BaseType) Then
            CType(FindForm, eBookGeneralRibbonForm).SetProgramMessage(Message)
        End If
    End Sub
End Class
End Namespace
