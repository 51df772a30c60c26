' Runs a wizard that creates a project, walking data through its pages in order. The name page
' copies the name and code into the embedded project-creation control. The connection page then
' creates the databases and hands the resulting project info to the satellites control. The user
' page reloads the connection configuration, creates an admin user and saves the client
' configuration, including proxy details. Each handler that does work clears the shared
' bEnableEvents flag for its duration, so an event raised during the work is ignored, and restores
' the flag in Finally.
Imports DevExpress.XtraWizard
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.Chk_Net.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer

Namespace Forms
Public Class xCNC230010

    ''' <summary>
    ''' The value lives on the project-creation control and the form keeps no copy. It must be set
    ''' before the name page validates, because that step reads SerialKey from it; a Nothing value
    ''' makes that step throw, and the page shows the exception message.
    ''' </summary>
    Property LicenseInfo As CLS_LicenseInfo
        Get
            Return CType(CreateProjectXtraUserControl1, Controls.CreateProjectXtraUserControl).LicenseInfo
        End Get
        Set(ByVal value As CLS_LicenseInfo)
            CType(CreateProjectXtraUserControl1, Controls.CreateProjectXtraUserControl).LicenseInfo = value
        End Set
    End Property

    ''' <summary>
    ''' The setter gives both embedded controls the same proxy object, while the getter reads only
    ''' the project-creation control's copy.
    ''' </summary>
    Property LicenseServiceProxy As CLS_LicenseServiceProxy
        Get
            Return CType(CreateProjectXtraUserControl1, Controls.CreateProjectXtraUserControl).LicenseServiceProxy
        End Get
        Set(ByVal value As CLS_LicenseServiceProxy)
            CType(CreateProjectXtraUserControl1, Controls.CreateProjectXtraUserControl).LicenseServiceProxy = value
            CType(InstallSatellitesXtraUserControl1, Controls.DownloadSatellitesXtraUserControl).LicenseServiceProxy = value
        End Set
    End Property

#Region "Events"

    ''' <summary>
    ''' bStart limits this setup to one pass. The wait cursor is set before the bEnableEvents check,
    ''' and the Finally block resets it to the default.
    ''' </summary>
    Private Sub xCNC230010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If bStart Then
            bStart = False
            Me.Cursor = Cursors.WaitCursor

            Me.FormNameBarStaticItem.Caption = Me.Name

            If bEnableEvents Then
                bEnableEvents = False

                Try
                    Me.SetProgramMessage("Ejecutando la verificacion de tablas...")
                    ' VB string literals have no escapes, so "\n" is the two characters backslash
                    ' and n. Replacing it turns markers in the page text into real line breaks.
                    Me.WelcomeWizardPage.IntroductionText = Me.WelcomeWizardPage.IntroductionText.Replace("\n", Constants.vbCrLf)
                    Me.CompletionWizardPage.FinishText = Me.CompletionWizardPage.FinishText.Replace("\n", Constants.vbCrLf)

                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                Finally
                    Me.SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs after validation has let the page go forward. It switches the project control to
    ''' database-creation mode, with project info hidden, before the connection page is shown.
    ''' </summary>
    Private Sub ProjectNameWizardPage_PageCommit(sender As Object, e As EventArgs) Handles ProjectNameWizardPage.PageCommit
        Me.CreateProjectXtraUserControl1.ShowProjectInfo = False
        Me.CreateProjectXtraUserControl1.CreateDatabases = True
    End Sub
    ''' <summary>
    ''' Runs only on forward moves, so going Back skips these checks. Any exception from the copy,
    ''' validation or name-suggestion calls becomes the page's error text and keeps the wizard on
    ''' this page.
    ''' </summary>
    Private Sub ProjectNameWizardPage_PageValidating(sender As Object, e As WizardPageValidatingEventArgs) Handles ProjectNameWizardPage.PageValidating

        If e.Direction = DevExpress.XtraWizard.Direction.Forward Then

            If bEnableEvents Then
                bEnableEvents = False

                Try
                    Me.SetProgramMessage("Validando los datos del proyecto...")
                    Me.CreateProjectXtraUserControl1.ProjectNameTextEdit.Text = Me.ProjectNameTextEdit.Text
                    Me.CreateProjectXtraUserControl1.ProjectCodeTextEdit.Text = Me.ProjectCodeTextEdit.Text
                    Me.CreateProjectXtraUserControl1.ValidateProjectNameAndCode()
                    ' Database names are derived from the license serial key, which is why
                    ' LicenseInfo must already be set.
                    Me.CreateProjectXtraUserControl1.SuggestDatabaseNames(Me.LicenseInfo.SerialKey)
                    ' Unlocks the project control for editing, ready for the connection page.
                    Me.CreateProjectXtraUserControl1.ReadOnly = False

                    e.Valid = True

                Catch ex As Exception
                    e.ErrorText = ex.Message
                    e.Valid = False
                Finally
                    Me.SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' The demo connection data is filled in only when the user answers Yes. Declining leaves the
    ''' current connection fields unchanged.
    ''' </summary>
    Private Sub DemoDataSimpleButton_Click(sender As Object, e As EventArgs) Handles DemoDataSimpleButton.Click
        If bEnableEvents Then
            bEnableEvents = False
            Try

                Dim Msg As String
                Msg = String.Format("Se le proporcionarán los datos del servidor para base de " & _
                                    "datos demo de minetra. IMPORTANTE: Solo utilice estos datos para instalar proyectos " & _
                                    "demos, se recomienda que proyectos importantes se hospeden en servidores con este " & _
                                    "servicio como Zalrevik. {0}{0}¿Confirma que desea utilizar los datos de conexión al servidor " & _
                                    "Minetra?", Constants.vbCrLf)

                If MessageBox.Show(Msg, "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Me.SetProgramMessage("Obteniendo los datos demo...")
                    Me.CreateProjectXtraUserControl1.GetNewProjectDefaultDatabase()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                Me.SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub WhatIsThisSimpleButton_Click(sender As Object, e As EventArgs) Handles WhatIsThisSimpleButton.Click
        MessageBox.Show("Los datos de conexión a la base de datos es información relevante que se utiliza para crear las bases de datos donde se guardará la información que vaya generando en el proyecto. Minetra requiere conectarse a un servidor de SQL Server 2005 o superior y puede ser la version express. Los datos que aqui se piden son los datos del servidor y nombres de bases de datos que desea utilizar para su proyecto. Si aun no cuenta con SQL Server puede descargar la version express de la pagina de minetra, si desea crear un proyecto DEMO puede utilizar el servidor de base de datos demo haciendo click en el botón SERVIDOR MINETRA. Si su proyecto es importante y desea un servicio más completo, puede pedir informes sobre nuestros servicios de ZALREVIK.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    ''' <summary>
    ''' Creates the project when the user moves forward from the connection page. Back, Next and
    ''' Cancel are disabled during the work so the user cannot leave mid-creation, and Finally turns
    ''' all three back on whatever the outcome.
    ''' </summary>
    Private Sub DBConnectionWizardPage_PageValidating(sender As Object, e As WizardPageValidatingEventArgs) Handles DBConnectionWizardPage.PageValidating

        If e.Direction = DevExpress.XtraWizard.Direction.Forward Then

            If bEnableEvents Then
                bEnableEvents = False

                Try
                    Me.SetProgramMessage("Validando datos del proyecto...")

                    Me.DBConnectionWizardPage.AllowNext = False
                    Me.DBConnectionWizardPage.AllowBack = False
                    Me.DBConnectionWizardPage.AllowCancel = False

                    ' When the configuration check returns False, the page is marked invalid
                    ' without setting any error text here.
                    If Me.CreateProjectXtraUserControl1.ValidateActualConfiguration Then

                        Me.SetProgramMessage("Creando el proyecto...")
                        If Me.CreateProjectXtraUserControl1.CreateProject Then
                            MessageBox.Show("Bases de datos creadas correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)

                            ' The satellites control receives the created project before the
                            ' products table is updated, so its later loads work against this
                            ' project.
                            Me.InstallSatellitesXtraUserControl1.Project = Me.CreateProjectXtraUserControl1.ProjectInfo

                            ' LoadData is called only when the products update returns True.
                            ' SaveCurrentDLLs runs in either case.
                            If CLS_ProductsProcess.UpdateTableProducts(Me.CreateProjectXtraUserControl1.ProjectInfo) Then
                                Me.InstallSatellitesXtraUserControl1.LoadData()
                            End If

                            CLS_ProductsDLL.SaveCurrentDLLs()

                            e.Valid = True
                        Else
                            e.ErrorText = "El proyecto no se creó."
                            e.Valid = False
                        End If

                    Else
                        e.Valid = False
                    End If

                Catch ex As Exception
                    e.ErrorText = ex.Message
                    e.Valid = False
                Finally
                    Me.DBConnectionWizardPage.AllowNext = True
                    Me.DBConnectionWizardPage.AllowBack = True
                    Me.DBConnectionWizardPage.AllowCancel = True

                    Me.SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Finishing the wizard closes the modal form with OK. The cancel path below only closes the
    ''' form, which leaves a non-OK result, so the caller can tell the two apart.
    ''' </summary>
    Private Sub CompletionWizardPage_PageCommit(sender As Object, e As EventArgs) Handles CompletionWizardPage.PageCommit
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
    Private Sub CreateProjectWizardControl_CancelClick(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles CreateProjectWizardControl.CancelClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs after PredefinedUserWizardPage_PageValidating has let the page go, so the configuration
    ''' it wrote is already saved when these loads run.
    ''' </summary>
    Private Sub PredefinedUserWizardPage_PageCommit(sender As Object, e As EventArgs) Handles PredefinedUserWizardPage.PageCommit
        'Carga los datos de los satelites
        InstallSatellitesXtraUserControl1.LoadData()

        'Obtiene los gadgets o DLL que tiene instalado actualmente
        InstallSatellitesXtraUserControl1.GetActualAssemblies()

        'Obtiene las licencias de los sistemas que tiene instalado
        InstallSatellitesXtraUserControl1.GetActualSerialKeys()
    End Sub
    ''' <summary>
    ''' Unlike the other validating handlers, this one does not check direction. Only an exception
    ''' sets e.Valid to False here, so a skipped user creation does not block the page.
    ''' </summary>
    Private Sub PredefinedUserWizardPage_PageValidating(sender As Object, e As WizardPageValidatingEventArgs) Handles PredefinedUserWizardPage.PageValidating
        If bEnableEvents Then
            bEnableEvents = False

            Try
                Me.SetProgramMessage("Leyendo los datos de conexion...")

                ' A fresh configuration object is built and read here, so the user creation and
                ' client-configuration steps below work from the current stored connection data.
                [GLOBAL].CONFIG = New CLS_Config99("LORVAVEX")
                [GLOBAL].CONFIG.Read()

                Me.SetProgramMessage("Validando datos del usuario...")
                If Me.BasicCreateAdminUserUserControl1.ControlConfigurationIsValid Then
                    Me.SetProgramMessage("Creando el usuario...")
                    Me.BasicCreateAdminUserUserControl1.CreateUser()
                End If

                Me.SetProgramMessage("Se guarda la configuración general...")
                Dim objClientConfig As CLS_ClientConfiguration = New CLS_ClientConfiguration
                Dim objConfig As CLS_WelraviaConfigurationInfo = objClientConfig.GetConfig()
                ' When GetConfig returns Nothing, nothing is saved and the page still proceeds.
                If Not objConfig Is Nothing Then
                    objConfig.ClientName = ProjectNameTextEdit.Text
                    ' Proxy settings are copied only when a proxy object exists and its address
                    ' has a non-empty host; otherwise the saved configuration keeps its existing
                    ' proxy fields.
                    If Not Me.LicenseServiceProxy Is Nothing AndAlso
                       Not Me.LicenseServiceProxy.Proxy Is Nothing AndAlso
                       Not String.IsNullOrEmpty(LicenseServiceProxy.Proxy.Address.Host) Then

                        objConfig.ProxyServer = Me.LicenseServiceProxy.Proxy.Address.Host
                        objConfig.ProxyPort = Me.LicenseServiceProxy.Proxy.Address.Port
                        Dim crdtls As System.Net.NetworkCredential
                        ' CType on a reference throws when the credentials are not a
                        ' NetworkCredential. The Catch then turns that exception into the page's
                        ' error text.
                        crdtls = CType(LicenseServiceProxy.Proxy.Credentials, System.Net.NetworkCredential)
                        If Not crdtls Is Nothing Then
                            objConfig.ProxyDomain = crdtls.Domain
                            objConfig.ProxyLogin = crdtls.UserName
                            objConfig.ProxyPass = crdtls.Password
                        End If
                    End If
                    objClientConfig.Save(objConfig)
                End If

            Catch ex As Exception
                e.ErrorText = ex.Message
                e.Valid = False
            Finally
                Me.SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Index 0 of the server radio group is the own-server option. For that option, a non-blank
    ''' string returned by the SQL Express download fills the server field, while a blank result
    ''' leaves the field as it was. Any other option only shows a message.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Try
            If CreateProjectXtraUserControl1.ServerRadioGroup.SelectedIndex = 0 Then

                Dim strConnectionString As String = CreateProjectXtraUserControl1.DownLoadSqlExpress()
                If Not String.IsNullOrWhiteSpace(strConnectionString) Then

                    CreateProjectXtraUserControl1.ServerTextEdit.Text = strConnectionString
                End If
            Else
                MessageBox.Show("En esta opcion no es necesario que cuente con un servidor propio, ya que toda su informacion será almacenada en nuestros servidores.")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' The project-creation control signals that it has finished an action, and the wizard moves to
    ''' its next page in response.
    ''' </summary>
    Private Sub CreateProjectXtraUserControl1_ActionComplited(Sender As Object, e As EventArgs) Handles CreateProjectXtraUserControl1.ActionComplited
        CreateProjectWizardControl.SetNextPage()
    End Sub

#End Region
    ''' <summary>
    ''' Fires when the page is shown and also when it is hidden, so the focus request is made in
    ''' both cases.
    ''' </summary>
    Private Sub PredefinedUserWizardPage_VisibleChanged(sender As Object, e As EventArgs) Handles PredefinedUserWizardPage.VisibleChanged
        BasicCreateAdminUserUserControl1.InitialsTextEdit.Focus()
    End Sub

    ''' <summary>
    ''' As above, this moves focus to the project name field on both showing and hiding the page.
    ''' </summary>
    Private Sub ProjectNameWizardPage_VisibleChanged(sender As Object, e As EventArgs) Handles ProjectNameWizardPage.VisibleChanged
        CreateProjectXtraUserControl1.ProjectNameTextEdit.Focus()
    End Sub

End Class
End Namespace
