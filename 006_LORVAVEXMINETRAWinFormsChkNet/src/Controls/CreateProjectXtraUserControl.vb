' Collects the settings for a new project (name, code, one SQL Server target and names for three
' databases), validates them and hands a CLS_ProjectInfo to the business layer, which creates or
' copies the project. The server radio group decides where the connection values come from: local
' SQL Express defaults, a demo server supplied by LicenseServiceProxy, or a satellite server read
' from a web service, optionally with a satellite serial key. Callers must set LicenseInfo and
' LicenseServiceProxy before calling the validation, create or copy methods, because these
' dereference both. CreateProject and CopyProject follow one sequence:
' ValidateActualConfiguration, then GetProjectConfigurationObject, then the business-layer call
' under a progress form. A separate region looks for installed SQL Server instances and, when none
' is found, downloads and silently installs SQL Express.
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.BusinessLayer
Imports System.Net
Namespace Controls
Public Class CreateProjectXtraUserControl

    Private bEnableEvents As Boolean = True
    ''' <summary>
    ''' Created in the Load handler, so any member that uses these fields (for example
    ''' ValidateExistingProject) needs the control to have loaded first.
    ''' </summary>
    Private LicenseBAL As MINETRA.CoreFoundation.Chk_Net.BusinessLayer.CLS_License
    Private ProjectBAL As MINETRA.CoreFoundation.Chk_Net.BusinessLayer.CLS_Project

    ''' <summary>
    ''' Raised only by DownloadSql, after the SQL Express installer process has exited.
    ''' </summary>
    Public Event ActionComplited(ByVal Sender As Object, ByVal e As EventArgs)


    ''' <summary>
    ''' Filled by AskZalrevikSerialKey and read by CreateProject when the satellite is registered.
    ''' Empty means no satellite serial key is registered.
    ''' </summary>
    Private ZalrevikSerialKey As String = ""

#Region "Properties"

    'Esta propiedad se sugiere deshabilitarla cuando se desee que participe en el copiado de proyecto para trabajar 
    ' desde la interface y no desde aqui. Por lo pronto lo hacemos así.
    Public Property AllowSelectDatabaseCreation As Boolean
        Get
            ' Reads only the passwords-module check edit. The setter changes all three together,
            ' so this value stands for the group as long as the three are changed only through
            ' this property.
            Return CreatePassDatabaseCheckEdit.Enabled
        End Get
        Set(ByVal value As Boolean)
            CreatePassDatabaseCheckEdit.Enabled = value
            CreateWelraviaDatabaseCheckEdit.Enabled = value
            CreateeBookDatabaseCheckEdit.Enabled = value
        End Set
    End Property
    Public Property CreateDatabases As Boolean
        Get
            ' Same convention as AllowSelectDatabaseCreation: the getter reads one check edit and
            ' the setter sets all three.
            Return CreatePassDatabaseCheckEdit.Checked
        End Get
        Set(ByVal value As Boolean)
            CreatePassDatabaseCheckEdit.Checked = value
            CreateWelraviaDatabaseCheckEdit.Checked = value
            CreateeBookDatabaseCheckEdit.Checked = value
        End Set
    End Property
    Private m_LicenseInfo As CLS_LicenseInfo
    Public Property LicenseInfo() As CLS_LicenseInfo
        Get
            Return m_LicenseInfo
        End Get
        Set(ByVal value As CLS_LicenseInfo)
            m_LicenseInfo = value
        End Set
    End Property
    Private m_ProjectInfo As CLS_ProjectInfo
    Public Property ProjectInfo() As CLS_ProjectInfo
        Get
            Return m_ProjectInfo
        End Get
        Set(ByVal value As CLS_ProjectInfo)
            m_ProjectInfo = value
        End Set
    End Property
    ''' <summary>
    ''' The getter reads only the project-name editor. The setter delegates to SetAsReadOnly, which
    ''' changes every text editor and every create check edit.
    ''' </summary>
    Public Property [ReadOnly]() As Boolean
        Get
            Return ProjectNameTextEdit.Properties.ReadOnly
        End Get
        Set(ByVal Value As Boolean)
            SetAsReadOnly(Value)
        End Set
    End Property
    Private m_LicenseServiceProxy As MINETRA.CoreFoundation.Chk_Net.BusinessLayer.CLS_LicenseServiceProxy
    Public Property LicenseServiceProxy() As MINETRA.CoreFoundation.Chk_Net.BusinessLayer.CLS_LicenseServiceProxy
        Get
            Return m_LicenseServiceProxy
        End Get
        Set(ByVal value As MINETRA.CoreFoundation.Chk_Net.BusinessLayer.CLS_LicenseServiceProxy)
            m_LicenseServiceProxy = value
        End Set
    End Property

    Public Property ShowProjectInfo As Boolean
        Get

            ' The getter reads Visible, which reports whether the group is actually shown. The
            ' setter writes Visibility, which is the layout setting.
            Return ProjectInfoLayoutControlGroup.Visible
        End Get
        Set(value As Boolean)
            If value Then
                ProjectInfoLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            Else
                ProjectInfoLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            End If

        End Set
    End Property
#End Region


    ''' <summary>
    ''' Business objects are created first, then existing project data is bound, then the connection
    ''' defaults are loaded, then focus is placed.
    ''' </summary>
    Private Sub CreateProjectXtraUserControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LicenseBAL = New MINETRA.CoreFoundation.Chk_Net.BusinessLayer.CLS_License
        ProjectBAL = New MINETRA.CoreFoundation.Chk_Net.BusinessLayer.CLS_Project

        ' Binding happens only when a license with a serial key is present. Otherwise the fields
        ' keep their designer values.
        If ((Not LicenseInfo Is Nothing) AndAlso Not String.IsNullOrEmpty(LicenseInfo.SerialKey)) Then
            BindControls()
        End If

        Me.GetSQLExpressConnectionInfo()


        ' If the project name editor is hidden, the password field gets focus instead.
        If ProjectNameTextEdit.Visible Then
            ProjectNameTextEdit.Focus()
        Else
            PasswordTextEdit.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Index 1 uses the demo server from the license service, index 2 uses the satellite server
    ''' from the web service, and any other index means the user's own server with editable
    ''' connection fields.
    ''' </summary>
    Private Sub ServerRadioGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ServerRadioGroup.SelectedIndexChanged

        Select Case ServerRadioGroup.SelectedIndex
            ' The values are fetched only if the user confirms. If the user answers No, nothing
            ' changes.
            Case 1 ' Servidor Minetra
                'Obtenemos datos de conexion al servidor demo garantizados por minetra
                If MessageBox.Show(String.Format("Se le proporcionarán los datos del servidor para base de datos demo de minetra. IMPORTANTE: Solo utilice estos datos para instalar proyectos demos, se recomienda que proyectos importantes se hospeden en servidores con este servicio como Zalrevik. {0}{0}¿Confirma que desea utilizar los datos de conexión al servidor Minetra?", vbCrLf), "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    GetNewProjectDefaultDatabase()
                    HideConnectionControls()
                End If
            Case 2 ' Servidor Zalrevik
                ' The fields are cleared before the service call, so if the call throws they stay
                ' empty instead of keeping the previous server's values.
                ClearServerInfo() 'Limpiamos campos de informacion del servidor
                GetZalrevikConnectionInfo()
                HideConnectionControls()
                ' This must run after GetZalrevikConnectionInfo, because it compares the server
                ' field, which is filled by that call, against the satellite host values.
                AskZalrevikSerialKey()
            Case Else ' Servidor Propio
                ShowConnectionControls() 'Mostramos controles de edicion de conexion
                ClearServerInfo() 'Limpiamos campos de informacion del servidor
                GetSQLExpressConnectionInfo() 'Cargamos informacion de conexion a sql dentro de controles de texto
        End Select
    End Sub

    ''' <summary>
    ''' Builds three database names. Each is a module prefix, then the first four characters of the
    ''' serial key, then four random digits shared by all three. Example: serial "ABCD-1234" with
    ''' random digits 0,7,3,9 gives dbPABCD0739, dbSABCD0739 and dbEABCD0739. A key shorter than
    ''' four characters, or a null key, throws here. The message box reports it and the fields are
    ''' left unchanged.
    ''' </summary>
    Public Sub SuggestDatabaseNames(ByVal LicenseSerialKey As String)

        Try
            Dim DatabaseSufix As String = ""
            Dim strCharacter As Char()

            Dim TotalCharacters As Integer
            strCharacter = LicenseSerialKey
            For i = 0 To LicenseSerialKey.Length - 1
                TotalCharacters += Asc(strCharacter(i))
            Next
            ' The seed is the current millisecond (0 to 999), so two calls within the same
            ' millisecond produce the same suffix.
            Dim rndDatabaseSufix As New Random(Now.Millisecond)

            For i = 1 To 4
                ' Next(0, 10) returns 0 to 9, so each pass appends exactly one digit. Leading
                ' zeros are kept because the digits are joined as text.
                DatabaseSufix &= rndDatabaseSufix.Next(0, 10)
            Next
            Dim PasswordSufix As Char()
            ' ToCharArray(0, 4) fails on a key shorter than four characters, before Substring is
            ' reached.
            PasswordSufix = LicenseSerialKey.ToCharArray(0, 4)
            Dim ProjectKey As String

            ProjectKey = LicenseSerialKey.Substring(0, 4)

            PassDatabaseTextEdit.Text = String.Format("dbP{0}{1}", ProjectKey, DatabaseSufix)
            WelraviaDatabaseTextEdit.Text = String.Format("dbS{0}{1}", ProjectKey, DatabaseSufix)
            eBookDatabaseTextEdit.Text = String.Format("dbE{0}{1}", ProjectKey, DatabaseSufix)

        Catch ex As Exception
            MessageBox.Show(String.Format("SuggestDatabaseNames: {0}", ex.Message))

        End Try


    End Sub
    ''' <summary>
    ''' Fills server, user and password from the license service's demo connection. If the service
    ''' returns Nothing, the fields keep their values. Any exception is swallowed and the function
    ''' ends without a Return, which in VB yields False.
    ''' </summary>
    Public Function GetNewProjectDefaultDatabase() As Boolean
        Try
            Dim MinetraProjectConnectionInfo = LicenseServiceProxy.GetMinetraConnectionInfo
            If Not MinetraProjectConnectionInfo Is Nothing Then

                ServerTextEdit.Text = MinetraProjectConnectionInfo.Server
                UserNameTextEdit.Text = MinetraProjectConnectionInfo.UserName
                PasswordTextEdit.Text = MinetraProjectConnectionInfo.Password

            End If
            Return True
        Catch ex As Exception
        End Try

    End Function
    Public Function GetZalrevikConnectionInfo() As Boolean
        ' The service client is disposed by Using. Exceptions from the call are not caught here
        ' and reach the caller, the radio group handler.
        Using ws As New ZalrevikService.ServiceClient
            Dim ZalrevikDefaultDBServer As ZalrevikService.ConnectionInfo = ws.GetZalrevikConnectionInfo

            ' The service returns the server, login and password encrypted, so each one goes
            ' through CLS_Encryption.Decrypt before it is shown.
            ServerTextEdit.Text = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(ZalrevikDefaultDBServer.Server)
            UserNameTextEdit.Text = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(ZalrevikDefaultDBServer.Login)
            PasswordTextEdit.Text = LORVAVEX.EVRERA.BusinessLayer.CLS_Encryption.Decrypt(ZalrevikDefaultDBServer.Password)
        End Using
        Return True
    End Function
    ''' <summary>
    ''' Loads defaults for a local SQL Express named instance: server .\SQLEXPRESS and user sa. This
    ''' instance name matches the one GetArguments passes to the installer.
    ''' </summary>
    Public Function GetSQLExpressConnectionInfo() As Boolean

        'GENERACION DE BASE DE DATOS
        ServerTextEdit.Text = ".\SQLEXPRESS"
        UserNameTextEdit.Text = "sa"
        PassDatabaseTextEdit.Text = "SA_PASSWORD_PLACEHOLDER"
        Return True

    End Function

    ''' <summary>
    ''' Hides the server, user and password items and the spacer next to them. The values stay in
    ''' the editors and are still used for validation and project creation.
    ''' </summary>
    Public Function HideConnectionControls() As Boolean
        ServerLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        UserNameLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        PasswordLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        EmptySpaceItem1.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        Return True
    End Function

    Public Function ShowConnectionControls() As Boolean
        ServerLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        UserNameLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        PasswordLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        EmptySpaceItem1.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always


        Return True
    End Function

    ''' <summary>
    ''' Clears only the server, user and password. The three database names are left as they are.
    ''' </summary>
    Public Function ClearServerInfo() As Boolean
        ServerTextEdit.Text = String.Empty
        UserNameTextEdit.Text = String.Empty
        PasswordTextEdit.Text = String.Empty
        Return True
    End Function

    ''' <summary>
    ''' Failures are reported by throwing an exception with a user-facing message, not by returning
    ''' False. The checks run in this order: name and code uniqueness (a remote call), license
    ''' presence, required fields, then live connection tests. False comes back only if
    ''' ValidateProjectNameAndCode returns False.
    ''' </summary>
    Public Function ValidateActualConfiguration() As Boolean
        If ValidateProjectNameAndCode() Then
            'Validacion de datos de licenciamiento
            If LicenseInfo Is Nothing Then Throw New Exception("No especifico la informacion de licenciamiento.")
            If String.IsNullOrEmpty(LicenseInfo.SerialKey) Then Throw New Exception("No ha especificado la licencia.")

            'Validacion de parametros de conexion
            'Servidor
            If ServerTextEdit.Text.Trim = "" Then Throw New Exception("No ha especificado el nombre del servidor o ip donde se instalará la base de datos.")
            'si el tipo de configuracion de conexion es a travez de un usuario y password verificamos los valores que se hayan asignado
            If WindowsAuthCheckEdit.Checked = False Then
                ' User and password are required only for SQL authentication. With Windows
                ' authentication they are cleared and disabled.
                If UserNameTextEdit.Text.Trim = "" Then Throw New Exception("No ha especificado el usuario con el cual se conectará al servidor de base de datos.")
                If PasswordTextEdit.Text.Trim = "" Then Throw New Exception("No ha especificado la contraseña con la cual se conectará al servidor de base de datos.")
            End If
            ' All three database names are required even when a create box is unchecked, because
            ' an existing database is then connected to by that name.
            If PassDatabaseTextEdit.Text.Trim = "" Then Throw New Exception("No ha especificado el nombre de la base de datos para el módulo de passwords.")
            If WelraviaDatabaseTextEdit.Text.Trim = "" Then Throw New Exception("No ha especificado el nombre de la base de datos para el módulo de welravia.")
            If eBookDatabaseTextEdit.Text.Trim = "" Then Throw New Exception("No ha especificado el nombre de la base de datos para el módulo de ebook.")

            'Validacion de conexion
            If WindowsAuthCheckEdit.Checked = True Then
                ' The per-database checks run only after a connection to master succeeds.
                If SqlHelper.VerifyDatabaseConnectionWithWindowsAuth(ServerTextEdit.Text.Trim, "master") Then ' Check connection and permission to connect on master
                    Dim Connected As Boolean = False
                    ' Logic for each database: if it is to be created, a successful connection
                    ' means it already exists and is rejected, and an exception is treated as
                    ' "absent". If it is not to be created, it must already exist, and an
                    ' exception is turned into a "could not connect" error.
                    If CreatePassDatabaseCheckEdit.Checked = True Then
                        Try
                            Connected = SqlHelper.VerifyDatabaseConnectionWithWindowsAuth(ServerTextEdit.Text.Trim, PassDatabaseTextEdit.Text.Trim)
                        Catch ex As Exception
                            Connected = False
                        End Try
                        If Connected Then Throw New Exception(String.Format("La base de datos especificada [{0}] ya existe. Favor de especificar otro nombre de base de datos.", PassDatabaseTextEdit.Text.Trim))
                    Else
                        Try
                            Connected = SqlHelper.VerifyDatabaseConnectionWithWindowsAuth(ServerTextEdit.Text.Trim, PassDatabaseTextEdit.Text.Trim)
                        Catch ex As Exception
                            Throw New Exception(String.Format("No fue posible conectarse a la base de datos [{0}]", PassDatabaseTextEdit.Text.Trim))
                        End Try
                    End If
                    If CreateWelraviaDatabaseCheckEdit.Checked = True Then
                        Try
                            Connected = SqlHelper.VerifyDatabaseConnectionWithWindowsAuth(ServerTextEdit.Text.Trim, WelraviaDatabaseTextEdit.Text.Trim)
                        Catch ex As Exception
                            Connected = False
                        End Try
                        If Connected Then Throw New Exception(String.Format("La base de datos especificada [{0}] ya existe. Favor de especificar otro nombre de base de datos.", WelraviaDatabaseTextEdit.Text.Trim))
                    Else
                        Try
                            Connected = SqlHelper.VerifyDatabaseConnectionWithWindowsAuth(ServerTextEdit.Text.Trim, WelraviaDatabaseTextEdit.Text.Trim)
                        Catch ex As Exception
                            Throw New Exception(String.Format("No fue posible conectarse a la base de datos [{0}]", WelraviaDatabaseTextEdit.Text.Trim))
                        End Try
                    End If
                    If CreateeBookDatabaseCheckEdit.Checked = True Then
                        Try
                            Connected = SqlHelper.VerifyDatabaseConnectionWithWindowsAuth(ServerTextEdit.Text.Trim, eBookDatabaseTextEdit.Text.Trim)
                        Catch ex As Exception
                            Connected = False
                        End Try
                        If Connected Then Throw New Exception(String.Format("La base de datos especificada [{0}] ya existe. Favor de especificar otro nombre de base de datos.", eBookDatabaseTextEdit.Text.Trim))
                    Else
                        Try
                            Connected = SqlHelper.VerifyDatabaseConnectionWithWindowsAuth(ServerTextEdit.Text.Trim, eBookDatabaseTextEdit.Text.Trim)
                        Catch ex As Exception
                            Throw New Exception(String.Format("No fue posible conectarse a la base de datos [{0}]", eBookDatabaseTextEdit.Text.Trim))
                        End Try
                    End If
                End If
            Else
                ' Same checks as the Windows-authentication branch, using the entered user name
                ' and password.
                If SqlHelper.VerifyDatabaseConnection(ServerTextEdit.Text.Trim, UserNameTextEdit.Text.Trim, PasswordTextEdit.Text.Trim, "master") Then ' Check connection and permission to connect on master
                    Dim Connected As Boolean = False
                    If CreatePassDatabaseCheckEdit.Checked = True Then
                        Try
                            Connected = SqlHelper.VerifyDatabaseConnection(ServerTextEdit.Text.Trim, UserNameTextEdit.Text.Trim, PasswordTextEdit.Text.Trim, PassDatabaseTextEdit.Text.Trim)
                        Catch ex As Exception
                            Connected = False
                        End Try
                        If Connected Then Throw New Exception(String.Format("La base de datos especificada [{0}] ya existe. Favor de especificar otro nombre de base de datos.", PassDatabaseTextEdit.Text.Trim))
                    Else
                        Try
                            Connected = SqlHelper.VerifyDatabaseConnection(ServerTextEdit.Text.Trim, UserNameTextEdit.Text.Trim, PasswordTextEdit.Text.Trim, PassDatabaseTextEdit.Text.Trim)
                        Catch ex As Exception
                            Throw New Exception(String.Format("No fue posible conectarse a la base de datos [{0}]", PassDatabaseTextEdit.Text.Trim))
                        End Try
                    End If
                    If CreateWelraviaDatabaseCheckEdit.Checked = True Then
                        Try
                            Connected = SqlHelper.VerifyDatabaseConnection(ServerTextEdit.Text.Trim, UserNameTextEdit.Text.Trim, PasswordTextEdit.Text.Trim, WelraviaDatabaseTextEdit.Text.Trim)
                        Catch ex As Exception
                            Connected = False
                        End Try
                        If Connected Then Throw New Exception(String.Format("La base de datos especificada [{0}] ya existe. Favor de especificar otro nombre de base de datos.", WelraviaDatabaseTextEdit.Text.Trim))
                    Else
                        Try
                            Connected = SqlHelper.VerifyDatabaseConnection(ServerTextEdit.Text.Trim, UserNameTextEdit.Text.Trim, PasswordTextEdit.Text.Trim, WelraviaDatabaseTextEdit.Text.Trim)
                        Catch ex As Exception
                            Throw New Exception(String.Format("No fue posible conectarse a la base de datos [{0}]", WelraviaDatabaseTextEdit.Text.Trim))
                        End Try
                    End If
                    If CreateeBookDatabaseCheckEdit.Checked = True Then
                        Try
                            Connected = SqlHelper.VerifyDatabaseConnection(ServerTextEdit.Text.Trim, UserNameTextEdit.Text.Trim, PasswordTextEdit.Text.Trim, eBookDatabaseTextEdit.Text.Trim)
                        Catch ex As Exception
                            Connected = False
                        End Try
                        If Connected Then Throw New Exception(String.Format("La base de datos especificada [{0}] ya existe. Favor de especificar otro nombre de base de datos.", eBookDatabaseTextEdit.Text.Trim))
                    Else
                        Try
                            Connected = SqlHelper.VerifyDatabaseConnection(ServerTextEdit.Text.Trim, UserNameTextEdit.Text.Trim, PasswordTextEdit.Text.Trim, eBookDatabaseTextEdit.Text.Trim)
                        Catch ex As Exception
                            Throw New Exception(String.Format("No fue posible conectarse a la base de datos [{0}]", eBookDatabaseTextEdit.Text.Trim))
                        End Try
                    End If
                End If
            End If
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Needs LicenseInfo and LicenseServiceProxy to be set, because the existing projects are
    ''' fetched with LicenseInfo.SerialKey before any null check on the license.
    ''' </summary>
    Public Function ValidateProjectNameAndCode() As Boolean
        If ProjectNameTextEdit.Text.Trim = "" Then Throw New Exception("No especificó el nombre del proyecto.")
        If ProjectCodeTextEdit.Text.Trim = "" Then Throw New Exception("No ha especificado la clave del proyecto.")

        'Validacion de nombre de configuraciones
        Dim ConfigList As List(Of CLS_ProjectInfo) = LicenseServiceProxy.GetProjects(LicenseInfo.SerialKey)
        If Not ConfigList Is Nothing AndAlso ConfigList.Count > 0 Then
            For Each conf In ConfigList
                ' Comparisons ignore case, so "demo" collides with an existing "Demo". The name is
                ' tested before the code. Either match throws, so a new project must differ from
                ' every existing one in both name and key.
                If String.Compare(conf.ConfigurationName, ProjectNameTextEdit.Text.Trim, True) = 0 Then
                    Throw New Exception("El nombre de la configuración especificada ya existe. Favor de especificar otro nombre de proyecto.")
                Else
                    If String.Compare(conf.ProjectKey, ProjectCodeTextEdit.Text.Trim, True) = 0 Then
                        Throw New Exception("La clave de proyecto especificada ya existe. Favor de indicar otra clave de proyecto.")
                    End If
                End If
            Next
        End If
        Return True
    End Function

    ''' <summary>
    ''' Uses the ProjectBAL field, which exists only after the Load handler has run.
    ''' </summary>
    Public Function ValidateExistingProject(ByVal ProjectInfo As CLS_ProjectInfo) As Boolean
        Return ProjectBAL.VerifyConnectionToProjectDatabases(ProjectInfo)
    End Function

    ''' <summary>
    ''' Copies the editor values into ProjectInfo. All three modules get the same server, user and
    ''' password; only their database names differ. The existing object is reused when present, so
    ''' fields not set here (such as Id) keep their values. Any error is prefixed with the method
    ''' name, written to the console and thrown again as a new Exception.
    ''' </summary>
    Public Function GetProjectConfigurationObject() As CLS_ProjectInfo

        Try
            If ProjectInfo Is Nothing Then
                ProjectInfo = New CLS_ProjectInfo()
            End If
            ' The license must have a positive Id. Otherwise the method throws, and that exception
            ' is then wrapped by the Catch below.
            If LicenseInfo.Id > 0 Then
                With ProjectInfo
                    .ClientId = LicenseInfo.ClientId
                    .ConfigurationName = ProjectNameTextEdit.Text.Trim
                    .CreationDate = Now
                    'eBook
                    .EbookDatabase = eBookDatabaseTextEdit.Text.Trim
                    .EbookPassword = PasswordTextEdit.Text.Trim
                    .EbookServer = ServerTextEdit.Text.Trim
                    .EbookUser = UserNameTextEdit.Text.Trim
                    'Welravia
                    .WelraviaDatabase = WelraviaDatabaseTextEdit.Text.Trim
                    .WelraviaPassword = PasswordTextEdit.Text.Trim
                    .WelraviaServer = ServerTextEdit.Text.Trim
                    .WelraviaUser = UserNameTextEdit.Text.Trim
                    .Exe_Version = "5.2.0.7"
                    .IdSerial = LicenseInfo.Id
                    .LicenseObjectId = LicenseInfo.LicenseKey
                    .LicenseSerial = LicenseInfo.SerialKey
                    'Passwords
                    .PasswordDatabase = PassDatabaseTextEdit.Text.Trim
                    .PasswordPassword = PasswordTextEdit.Text.Trim
                    .PasswordServer = ServerTextEdit.Text.Trim
                    .PasswordUser = UserNameTextEdit.Text.Trim
                    .ProjectKey = ProjectCodeTextEdit.Text.Trim
                End With
            Else
                Throw New Exception("No fue posible encontrar la configuración de la licencia.")
            End If

            Return ProjectInfo
        Catch ex As Exception
            Dim Msg As String = String.Format("CreateProjectXtraUserControl.GetProjectConfigurationObjet: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Function

    ''' <summary>
    ''' Mirrors GetProjectConfigurationObject. The server, user and password are read from the
    ''' passwords-module fields only, because the three modules share them. It returns True only
    ''' when ProjectInfo is set; otherwise it falls through and returns False.
    ''' </summary>
    Public Function BindControls() As Boolean
        Try
            If Not ProjectInfo Is Nothing Then
                ProjectNameTextEdit.Text = ProjectInfo.ConfigurationName
                ServerTextEdit.Text = ProjectInfo.PasswordServer
                ProjectCodeTextEdit.Text = ProjectInfo.ProjectKey
                UserNameTextEdit.Text = ProjectInfo.PasswordUser
                PasswordTextEdit.Text = ProjectInfo.PasswordPassword
                PassDatabaseTextEdit.Text = ProjectInfo.PasswordDatabase
                WelraviaDatabaseTextEdit.Text = ProjectInfo.WelraviaDatabase
                eBookDatabaseTextEdit.Text = ProjectInfo.EbookDatabase
                ' An empty user name is taken to mean Windows authentication. Checking the box
                ' fires WindowsAuthCheckEdit_CheckedChanged, which disables and clears the user
                ' and password editors.
                If UserNameTextEdit.Text = "" Then
                    WindowsAuthCheckEdit.Checked = True
                End If
                Return True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Applies the flag to every text editor and every create check edit. The server radio group
    ''' and the Windows-authentication check edit are not affected.
    ''' </summary>
    Private Function SetAsReadOnly(ByVal Value As Boolean) As Boolean
        Try
            ProjectNameTextEdit.Properties.ReadOnly = Value

            ProjectCodeTextEdit.Properties.ReadOnly = Value

            ServerTextEdit.Properties.ReadOnly = Value

            UserNameTextEdit.Properties.ReadOnly = Value

            PasswordTextEdit.Properties.ReadOnly = Value

            eBookDatabaseTextEdit.Properties.ReadOnly = Value

            PassDatabaseTextEdit.Properties.ReadOnly = Value

            WelraviaDatabaseTextEdit.Properties.ReadOnly = Value

            CreateeBookDatabaseCheckEdit.Properties.ReadOnly = Value

            CreatePassDatabaseCheckEdit.Properties.ReadOnly = Value

            CreateWelraviaDatabaseCheckEdit.Properties.ReadOnly = Value
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function

    'Creamos la infraestructur de  datos 
    Public Function CreateProject() As Boolean
        ' This local variable shadows the ProjectBAL field and has a type from a different
        ' namespace. The field is not used here.
        Dim ProjectBAL As New MINETRA.Chk_Net.BusinessLayer.CLS_Project

        ' Validation throws on bad input, so the progress form appears only for settings that have
        ' been validated.
        If ValidateActualConfiguration() Then
            ProjectInfo = GetProjectConfigurationObject() ' Construimos el objeto

            'Mostramos progreso
            Using ProgressForm As New xFrmProgress(ProjectBAL.ProgressTable)
                ProgressForm.ProgressBarControl1.Properties.Maximum = 100
                ' The form is shown modelessly with this control's form as owner. DoEvents lets it
                ' paint before the blocking business call runs on the UI thread.
                ProgressForm.Show((Me.FindForm))
                System.Windows.Forms.Application.DoEvents()
                ProjectBAL.CreateProject(LicenseInfo, ProjectInfo, CreatePassDatabaseCheckEdit.Checked, CreateWelraviaDatabaseCheckEdit.Checked, CreateeBookDatabaseCheckEdit.Checked, LicenseServiceProxy, WindowsAuthCheckEdit.Checked)
                ' If CreateProject throws, Close is skipped, but the Using block still disposes
                ' the form.
                ProgressForm.Close()
            End Using
            'RegisterSatellite
            If String.Compare(ServerTextEdit.Text.Trim, "www.zalrevik.example", True) = 0 OrElse String.Compare(ServerTextEdit.Text.Trim, "203.0.113.10", True) = 0 Then
                ' Runs only when the server text equals one of the two satellite host values
                ' (case-insensitive). The satellite is registered remotely through the proxy by
                ' project Id and locally through CLS_SatelliteBAL. The serial key is added in both
                ' places only when AskZalrevikSerialKey stored one.
                LicenseServiceProxy.RegisterSatellite(ProjectInfo.Id, "Zalrevik")
                If Not String.IsNullOrEmpty(ZalrevikSerialKey) Then
                    LicenseServiceProxy.RegisterSatelliteSerialKey(ProjectInfo.Id, "Zalrevik", ZalrevikSerialKey)
                End If
                Dim satBLL As New MINETRA.CoreFoundation.Chk_Net.BusinessLayer.CLS_SatelliteBAL
                satBLL.RegisterSatellite("Zalrevik", "")
                If Not String.IsNullOrEmpty(ZalrevikSerialKey) Then
                    satBLL.RegisterSatelliteSerialKey("Zalrevik", ZalrevikSerialKey)
                End If
            End If
        End If
        ' Returns True whenever no exception escapes. Failures reach the caller as exceptions.
        Return True

    End Function

    ''' <summary>
    ''' The key is reset first, so cancelling the dialog or entering an invalid key leaves it empty.
    ''' The dialog appears only when the server field holds one of the satellite host values.
    ''' </summary>
    Private Sub AskZalrevikSerialKey()
        ZalrevikSerialKey = ""
        If String.Compare(ServerTextEdit.Text.Trim, "www.zalrevik.example", True) = 0 OrElse String.Compare(ServerTextEdit.Text.Trim, "203.0.113.10", True) = 0 Then
            Dim frm As New Forms.xCNC250010 With {
                .LicenseServiceProxy = LicenseServiceProxy}
            ' Wrapping frm in Using ensures the dialog is disposed after ShowDialog returns.
            Using Zalrevik As Forms.xCNC250010 = frm
                If Zalrevik.ShowDialog(Me.FindForm) = System.Windows.Forms.DialogResult.OK Then
                    If Zalrevik.ValidateSatelliteSerialKeyXtraUserControl1.IsValid Then
                        ' The key is kept only when the dialog returned OK and its validation
                        ' control reports the key as valid.
                        ZalrevikSerialKey = Zalrevik.SerialKey
                    End If
                End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Same flow as CreateProject, except that the business layer copies SourceProjectInfo into the
    ''' new configuration and returns the new project's Id. If validation returns False, the result
    ''' is the Integer default, 0.
    ''' </summary>
    Public Function CopyProject(ByVal SourceProjectInfo As CLS_ProjectInfo) As Integer
        Dim ProjectBAL As New MINETRA.Chk_Net.BusinessLayer.CLS_Project
        Dim NewProjectId As Integer
        If ValidateActualConfiguration() Then
            ProjectInfo = GetProjectConfigurationObject() ' Construimos el objeto


            'Mostramos progreso
            Using ProgressForm As New xFrmProgress(ProjectBAL.ProgressTable)
                ' The progress bar uses a smaller maximum than CreateProject (15 instead of 100),
                ' and the form is shown without an owner.
                ProgressForm.ProgressBarControl1.Properties.Maximum = 15
                ProgressForm.Show()
                System.Windows.Forms.Application.DoEvents()
                NewProjectId = ProjectBAL.CopyProject(LicenseInfo, SourceProjectInfo, ProjectInfo, LicenseServiceProxy, WindowsAuthCheckEdit.Checked)
                ProgressForm.Close()
            End Using

        End If
        Return NewProjectId

    End Function


#Region "SqlDownLoader"



    ''' <summary>
    ''' este metodo lo que va a hacer es verificar si se encuantra isntaldo sql
    ''' lanzando q es lo que nos devuelve la lista de instancias instaladas
    ''' </summary>
    ''' <remarks></remarks>
    Public Function DownLoadSqlExpress() As String
        ' EnumAvailableSqlServers(True) lists only local instances. If any are found, the first
        ' one is reported and returned. Otherwise the download-and-install path runs and the
        ' function returns Nothing. Errors are rethrown as a new Exception that carries only the
        ' message.
        Try
            SplashScreenManager1.ShowWaitForm()
            SplashScreenManager1.SetWaitFormCaption("Buscando instancias instaladas")
            SetProgresDescription("Buscando Informacion de SQL")
            Dim sqlInstaces = Microsoft.SqlServer.Management.Smo.SmoApplication.EnumAvailableSqlServers(True)

            If Not (sqlInstaces Is Nothing) AndAlso sqlInstaces.Rows.Count <> 0 Then
                ' The first column of the first row of the SMO table, which holds the instance's
                ' name.
                Dim InstanceDesc = sqlInstaces.Rows(0)(0).ToString
                MessageBox.Show(String.Format("Detectamos que tiene la siguiente instacnia de sql: {0}", InstanceDesc), "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                SplashScreenManager1.CloseWaitForm()
                Return InstanceDesc
            Else
                DownloadSql()

                SplashScreenManager1.CloseWaitForm()
                Return Nothing
            End If
        Catch ex As Exception
            Dim M As String = ex.Message
            Console.WriteLine(String.Format("Error en DownLoadSqlExpress:{0}{1}", vbCrLf, M))
            Throw New Exception(M)
        End Try


    End Function

    ''' <summary>
    ''' retorna un hash table que contiene elURL de donde se debe de descargar el archivo
    ''' y por otro lado, el nombre del archivo que se debe de etornar
    ''' </summary>
    ''' <returns>rtOrna la informacion de descarga de sql</returns>
    ''' <remarks></remarks>
    Private Function GetDownloadURl() As Hashtable
        ' Chooses the x64 or x86 installer based on whether the operating system is 64-bit, not on
        ' the bitness of the current process. The two key names must match the ones DownloadSql
        ' reads.
        Try
            Dim resulta As New Hashtable
            Dim DownloadSQlDirection As String
            Dim SqlName As String

            SetProgresDescription("Comprobando la aquitectura del procesador...")
            If Environment.Is64BitOperatingSystem Then
                DownloadSQlDirection = "https://www.minetra.example/Downloads/SQLEXPR_x64_ENU.exe"
                SqlName = "SQLEXPR_x64_ENU.exe"
            Else
                DownloadSQlDirection = "https://www.minetra.example/Downloads/SQLEXPR_x86_ENU.exe"
                SqlName = "SQLEXPR_x86_ENU.exe"
            End If
            resulta.Add("DownloadSQlDirection", String.Format("{0}", DownloadSQlDirection))
            resulta.Add("SqlName", String.Format("{0}", SqlName))
            Return resulta
        Catch ex As Exception
            Throw New Exception(String.Format("Error en GetDownloadURl: {0}", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' instala sql server
    ''' </summary>
    ''' <param name="SQlName">nombre de archivo que es el que se va a instalar</param>
    ''' <remarks></remarks>
    Private Sub InstalSql(ByVal SQlName As String)

        ' Runs the installer from the application startup folder without the shell and waits for
        ' it to exit. This blocks the calling thread for the whole installation.
        Try
            SetProgresDescription("Instalando SQL....")
            Dim processline As New Process
            Dim sqlExpressProcess As New ProcessStartInfo()

            Dim SqlFilePath As String = String.Format("{0}\{1}", Application.StartupPath, SQlName)
            Dim argumetos = GetArguments(SQlName)

            sqlExpressProcess.FileName = SqlFilePath
            sqlExpressProcess.Arguments = argumetos
            sqlExpressProcess.UseShellExecute = False

            processline.StartInfo = sqlExpressProcess
            processline.Start()
            processline.WaitForExit()

        Catch ex As Exception
            Throw New Exception(String.Format("Error en InstalSql: {0}", ex.Message))
        End Try

    End Sub
    ''' <summary>
    ''' retorna los argumentos con lo que instala SQL
    ''' </summary>
    ''' <param name="SQlName">Nombre para ver cual es el que va a instalar</param>
    ''' <returns>Retorn el string con los argumentos</returns>
    ''' <remarks></remarks>
    Private Function GetArguments(ByVal SQlName As String) As String
        ' Builds the command line for a quiet, progress-only install of the database engine only.
        ' It uses SQL authentication with an sa password, the instance name SQLExpress (matching
        ' the .\SQLEXPRESS default in GetSQLExpressConnectionInfo), fixed service accounts, the
        ' local administrators group as sysadmins, and acceptance of the license terms.
        Return String.Format("{0} /QS /ACTION=Install /FEATURES=SQLEngine /SECURITYMODE=SQL /SAPWD=""SA_PASSWORD_PLACEHOLDER"" /INSTANCENAME=SQLExpress /SQLSVCACCOUNT=""NT AUTHORITY\SYSTEM"" ", SQlName) &
           "/SQLSYSADMINACCOUNTS=""BUILTIN\ADMINISTRATORS"" /AGTSVCACCOUNT=""NT AUTHORITY\Network Service"" /IACCEPTSQLSERVERLICENSETERMS "
    End Function
    ''' <summary>
    ''' Muestra info en pantalla acerca de lo que esta haciendo
    ''' </summary>
    ''' <param name="Message">Mesa que se va a mostrar</param>
    ''' <remarks></remarks>
    Private Sub SetProgresDescription(ByVal Message As String)
        ' Writes to the SplashScreenManager wait form, so a wait form must already be shown.
        SplashScreenManager1.SetWaitFormDescription(Message)
    End Sub

    ''' <summary>
    ''' Descarga sql 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DownloadSql()

        ' Called only from DownLoadSqlExpress when no local instance is found, while the wait form
        ' opened there is still showing.
        SplashScreenManager1.SetWaitFormDescription("Obteniendo URL de descarga")
        Dim DownloadSqlUrl As String = ""
        Dim fileName As String = ""
        Dim DataSqlToDonwload As Hashtable = GetDownloadURl()

        ' Hashtable.Item returns Object, which is converted to String here through VB's implicit
        ' conversion.
        DownloadSqlUrl = DataSqlToDonwload.Item("DownloadSQlDirection")
        fileName = DataSqlToDonwload.Item("SqlName")
        If Not String.IsNullOrEmpty(fileName) AndAlso Not String.IsNullOrEmpty(DownloadSqlUrl) Then
            If MessageBox.Show("El asistente de configuracion de base de datos ha detectado que no cuenta con Sql, desea que lo descargemos e instalemos por usted? ", "Informacion", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' An installer already present in the startup folder is reused. Otherwise it is
                ' downloaded to that folder first.
                If System.IO.File.Exists(String.Format("{0}\{1}", Application.StartupPath, fileName)) Then
                    SplashScreenManager1.SetWaitFormCaption("Instalamos sql...")
                Else
                    SplashScreenManager1.SetWaitFormCaption("Descargando sql...")
                    SetProgresDescription(String.Format("Descargando sql {0}", fileName))

                    Dim Cliente As New WebClient
                    ' DownloadFile is synchronous, so the UI waits until the whole file has been
                    ' written.
                    Cliente.DownloadFile(DownloadSqlUrl, String.Format("{0}\{1}", Application.StartupPath, fileName))
                End If
                InstalSql(fileName)
                ' The event is raised only after the installer exits. If the user declines,
                ' nothing is raised.
                RaiseEvent ActionComplited(Me, New EventArgs)
            End If

        End If

    End Sub
#End Region




    Private Sub WindowsAuthCheckEdit_CheckedChanged(sender As Object, e As EventArgs) Handles WindowsAuthCheckEdit.CheckedChanged
        ' Checking the box disables and clears the user and password. Unchecking it re-enables
        ' them but does not restore the earlier values.
        If WindowsAuthCheckEdit.Checked = True Then
            UserNameTextEdit.Enabled = False
            PasswordTextEdit.Enabled = False
            UserNameTextEdit.Text = ""
            PasswordTextEdit.Text = ""
        Else
            UserNameTextEdit.Enabled = True
            PasswordTextEdit.Enabled = True
        End If
    End Sub


End Class
End Namespace
