' Lists the projects tied to a license serial key and lets the user select, consult, create,
' delete, back up, copy, restore or extend them. Load sets the toolbar from AdminMode, shows the
' product version, creates the business objects and fills the grid through LicenseServiceProxy.
' The caller sets LicenseInfo, LicenseServiceProxy, AdminMode and UserLogin before the form loads.
' Each toolbar handler reads the focused grid row, guards itself with the shared bEnableEvents
' flag and restores it in Finally. Selection, backup and plugin actions also replace or reuse the
' global PROCNASA.GLOBAL.CONFIG connection settings.
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports DevExpress.XtraGrid
Imports DevExpress.Utils
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports LORVAVEX.EVRERA.DataAccess
Imports System.IO

Namespace Forms
Public Class xCNC180010
    Private WelraviaVersion As String = ""

#Region " Atributes "
    ''' <summary>
    ''' Created in Load and used by nearly every handler, so the handlers depend on Load having run
    ''' first.
    ''' </summary>
    Private ProjectBAL As CLS_Project
    Private LicenseBAL As CLS_License
    Private m_LicenseInfo As CLS_LicenseInfo
    Private m_AdminMode As Boolean
    Private m_UserLogin As String
    Private m_LicenseServiceProxy As CLS_LicenseServiceProxy
#End Region

#Region " Properties "
    ''' <summary>
    ''' Load fetches projects only when this is set; LoadProjects, create and copy read its
    ''' SerialKey.
    ''' </summary>
    Public Property LicenseInfo() As CLS_LicenseInfo
        Get
            Return m_LicenseInfo
        End Get
        Set(ByVal value As CLS_LicenseInfo)
            m_LicenseInfo = value
        End Set
    End Property
    ''' <summary>
    ''' Read by VerifyPermitions to enable the admin buttons, and by Load to decide whether to offer
    ''' the creation wizard.
    ''' </summary>
    Public Property AdminMode() As Boolean
        Get
            Return m_AdminMode
        End Get
        Set(ByVal value As Boolean)
            m_AdminMode = value
        End Set
    End Property
    ''' <summary>
    ''' Its trimmed value names the per-user .sys file that a successful project selection deletes.
    ''' </summary>
    Public Property UserLogin() As String
        Get
            Return m_UserLogin
        End Get
        Set(ByVal value As String)
            m_UserLogin = value
        End Set
    End Property
    ''' <summary>
    ''' Source of the project list and the gate for creating, copying and deleting projects; it is
    ''' passed on to each child form.
    ''' </summary>
    Public Property LicenseServiceProxy() As CLS_LicenseServiceProxy
        Get
            Return m_LicenseServiceProxy
        End Get
        Set(ByVal value As CLS_LicenseServiceProxy)
            m_LicenseServiceProxy = value
        End Set
    End Property
#End Region

#Region " Form Events "
    Private Sub xCNC180010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' bStart lets the body run only once; bEnableEvents blocks the toolbar handlers until
        ' Finally restores it.
        If Not bStart Then Exit Sub
        bStart = False
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor
        FormNameBarStaticItem.Caption = Me.Name
        UserNameBarStaticItem.Caption = ""

        Try
            ' Showing the form first lets the status messages below appear while loading runs.
            Show()
            SetProgramMessage("Se verifican los permisivos...")
            VerifyPermitions()
            SetProgramMessage("Obteniendo la version del producto...")
            ' The caption holds the fixed version string, and the select handler later parses it
            ' and compares it with the database version.
            VersionBarStaticItem.Caption = GetWelraviaVersion()
            LicenseBAL = New CLS_License
            ProjectBAL = New CLS_Project

            If Not LicenseInfo Is Nothing Then
                LoadProjects()
            Else
                MessageBox.Show("No ha especificado la licencia para obtener los proyectos.")
            End If
            ' Runs after LoadProjects because the wizard offer depends on the grid's row count.
            If AdminMode Then SuggestCreateProjectWizard()

        Catch ex As System.Exception
            MessageBox.Show(String.Format("xCNC180010_Load: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub SelectProjectBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SelectProjectBarButtonItem.ItemClick
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor
        Try
            ' A grid with no focused row returns Nothing, and the Exit Sub still passes through
            ' Finally, which re-enables events.
            Dim Project As CLS_ProjectInfo = CType(ProjectsGridView.GetFocusedRow, CLS_ProjectInfo)
            If Project Is Nothing Then Exit Sub

            ' The global config is replaced before the connection test, so it keeps this project's
            ' settings even if the test below throws.
            PROCNASA.GLOBAL.CONFIG = ProjectBAL.GetConnectionStringsObject(Project)
            SetProgramMessage("Validando conexión con la base de datos...")
            ' Or does not short-circuit, so all three connection strings are tested every time,
            ' and a failure on any one of them aborts the selection.
            If Not SqlHelper.VerifyDatabaseConnection(PROCNASA.GLOBAL.CONFIG.PassConnectionString) Or _
                Not SqlHelper.VerifyDatabaseConnection(PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString) Or _
                Not SqlHelper.VerifyDatabaseConnection(PROCNASA.GLOBAL.CONFIG.SystemConnectionString) Then
                Throw New System.Exception("No se pudo seleccionar este proyecto debido a que no se pudo establecer conexión con la base de datos.")
            End If
            SetProgramMessage("Obteniendo la informacion de la version...")
            ' Verificamos si se debe de actulizar la base de datos del proyecto
            Dim BAL_Product As New BusinessLayer.CLS_ProductInfo With {.ConnectionString = PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString}
            Dim EO_Product As EntityObjects.CLS_ProductInfo = BAL_Product.GetEntityObject()
            Dim VersionBD As Version = Nothing
            If Not Version.TryParse(EO_Product.WelraviaVersion, VersionBD) OrElse VersionBD < New Version(VersionBarStaticItem.Caption) OrElse _
                MessageBox.Show(String.Format("¿Desea ejecutar el proceso de actualización de la base de datos del proyecto?.", ProductVersion, EO_Product.WelraviaVersion, vbCrLf), "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                SetProgramMessage("Actualizando el proyecto...")
                ' A separately qualified CLS_Project, distinct from the ProjectBAL instance, whose
                ' ProgressTable feeds the progress form.
                Dim BAL_SetupProject As New LORVAVEX.MINETRA.Chk_Net.BusinessLayer.CLS_Project

                ' Set before verification so VerifyProjectDatabases works toward the running
                ' product version.
                Project.Exe_Version = VersionBarStaticItem.Caption
                Using ProgressForm As New xFrmProgress(BAL_SetupProject.ProgressTable)
                    ProgressForm.ProgressBarControl1.Properties.Maximum = 100
                    ProgressForm.Show(Me)
                    ' Lets the modeless progress form paint before the verification below runs on
                    ' the UI thread.
                    Application.DoEvents()
                    Dim sError As String = ""
                    ' Each pass retries VerifyProjectDatabases. The loop ends when it returns True
                    ' or the user declines another attempt. An exception leaves verified as it was
                    ' and shows its message in the prompt.
                    Dim verified As Boolean = Nothing
                    Do
                        Try
                            verified = BAL_SetupProject.VerifyProjectDatabases(Project)
                        Catch ex As System.Exception
                            sError = ex.Message
                        End Try
                    Loop While Not verified AndAlso MessageBox.Show(String.Format("El proceso de verificación no se completó, ¿Desea volver a intentar desde el paso en el que se interrumpió?{0}{0}El Error: {1}", vbCrLf, sError), "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes
                    ProgressForm.Close()
                End Using
            End If

            'Replication to local
            SetProgramMessage("Replicando la informacion de licenciamiento a la base de datos local...")
            ' Runs whether or not the update ran, copying the license data into the project's
            ' local database.
            ProjectBAL.SaveLicenseToLocalServer(Project, LicenseInfo)
            SetProgramMessage("Guardando la configuracio en archivo .Sys...")
            ' The selected project's config is written to its .Sys file and then read back into
            ' the same global object.
            PROCNASA.GLOBAL.CONFIG.LoadXMLSchema()
            PROCNASA.GLOBAL.CONFIG.Save()
            PROCNASA.GLOBAL.CONFIG.Read()

            'Deleting the user config file
            If Not String.IsNullOrEmpty(m_UserLogin) AndAlso String.Compare(UserLogin.Trim, "LORVAVEX", True) <> 0 Then
                ' The trimmed login is compared case-insensitively against a fixed login name,
                ' whose .sys file is never removed. For any other non-empty login, "<login>.sys"
                ' in the current directory is deleted.
                If File.Exists(String.Format("{0}.sys", UserLogin)) Then File.Delete(String.Format("{0}.sys", UserLogin))
            End If

            'Reload projects and information
            Dim SelectedHandle As Integer = ProjectsGridView.GetRowHandle(ProjectsGridView.GetFocusedDataSourceRowIndex)
            LoadProjects()
            ProjectsGridView.MoveBy(SelectedHandle)

            MessageBox.Show("Configuracion del proyecto seleccionado correctamente.", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As System.Exception
            Dim msg As String
            ' Known SQL connection failures are recognised by substrings of the message and shown
            ' as friendlier text; any other error keeps its own message.
            If ex.Message.Contains("Cannot open database") Then
                msg = String.Format("No se encontró el nombre de base de datos configurado")
            ElseIf ex.Message.Contains("error: 40") Then
                msg = String.Format("No se pudo establecer conexión con el Servidor de Base de Datos.{0}", Environment.NewLine)
                msg += String.Format("Favor de revisar que tenga acceso al Servidor y el servicio de SQL se encuentre activo.{0}", Environment.NewLine)
                msg += String.Format("Si persiste el problema, contacte a Soporte para su atención inmediata.{0}", Environment.NewLine)
            ElseIf ex.Message.Contains("Login failed") Then
                msg = String.Format("El nombre de usuario y/o contraseña de base de datos son incorrectos")
            Else
                msg = ex.Message
            End If
            MessageBox.Show(String.Format(msg), "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub ConsultProjectBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ConsultProjectBarButtonItem.ItemClick
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim Project As CLS_ProjectInfo = CType(ProjectsGridView.GetFocusedRow, CLS_ProjectInfo)
            If Project Is Nothing Then Exit Sub

            ' Opened read-only, so the creation form serves only to view the focused project.
            Using CreateProjectForm As New xCNC190010 With {.ProjectInfo = Project, .ReadOnly = True, .LicenseServiceProxy = Me.LicenseServiceProxy}
                CreateProjectForm.ShowDialog(Me)
            End Using

        Catch ex As System.Exception
            MessageBox.Show(String.Format("ConsultProjectBarButtonItem_ItemClick: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub CreateProjectBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles CreateProjectBarButtonItem.ItemClick
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor
        Try
            ' The license service decides whether the serial key allows another project.
            If LicenseServiceProxy.CanCreateNewProject(LicenseInfo.SerialKey) Then
                Dim CreateProjectForm As New xCNC230010 With {.LicenseInfo = LicenseInfo, .LicenseServiceProxy = Me.LicenseServiceProxy}
                CreateProjectForm.ShowDialog(Me)
                ' The grid is reloaded and moved to the last row after the dialog closes, whatever
                ' its result.
                LoadProjects()
                ProjectsGridView.MoveLast()
            Else
                MessageBox.Show("Debido a su configuracion, ya no es posible crear mas proyectos en esta licencia.")
            End If

        Catch ex As System.Exception
            MessageBox.Show(String.Format("CreateProjectBarButtonItem_ItemClick: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub DeleteProjectBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteProjectBarButtonItem.ItemClick
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim Project As CLS_ProjectInfo = CType(ProjectsGridView.GetFocusedRow, CLS_ProjectInfo)
            ' Stops unless a row is focused and the user answers Yes to the data-loss warning.
            If Project Is Nothing OrElse Not MessageBox.Show(String.Format("Confirma que desea eliminar el proyecto [{0}]. Considere que se intentarán eliminar las bases de datos del proyecto, por lo que LOS DATOS SE PERDERAN. {1}{1}¿Confirma que desea eliminar el proyecto?", Project.ConfigurationName, vbCrLf), "Importante", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then Exit Sub

            ' Backup failures are swallowed, so deletion continues even when no backup could be
            ' made.
            Try
                SetProgramMessage("Respaldando el proyecto...")
                ProjectBAL.BackupProject(Project.PasswordServer, Project.PasswordUser, Project.PasswordPassword, Project.EbookDatabase, Project.PasswordDatabase, Project.WelraviaDatabase)
            Catch ex As Exception
                'No Code
            End Try

            SetProgramMessage("Eliminando el proyecto...")
            ' The grid is reloaded only when the service reports the deletion succeeded; a False
            ' result shows nothing.
            If LicenseServiceProxy.DeleteProject(Project.Id) Then
                Dim SelectHandle As Integer = ProjectsGridView.GetRowHandle(ProjectsGridView.GetFocusedDataSourceRowIndex)
                LoadProjects()
                ProjectsGridView.MoveBy(SelectHandle)
                MessageBox.Show("Proyecto eliminado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As System.Exception
            MessageBox.Show(String.Format("DeleteProjectBarButtonItem_ItemClick: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub BackupProjectBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BackupProjectBarButtonItem.ItemClick
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim Project As CLS_ProjectInfo = CType(ProjectsGridView.GetFocusedRow, CLS_ProjectInfo)
            ' Only Yes continues; the vbCrLf argument has no placeholder in this text, so it does
            ' not appear.
            If Project Is Nothing OrElse Not MessageBox.Show(String.Format("Confirma que desea ejecutar el proceso de respaldo para el proyecto [{0}]. Este proceso puede tardar algunos minutos.", Project.ConfigurationName, vbCrLf), "Importante", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then Exit Sub

            'Comprovamos la conectividad con el proyecto
            Try
                SetProgramMessage("Verificando la conectividad con el proyecto.")
                ' Any connection exception ends the backup here with its own message, before the
                ' global config is touched.
                ProjectBAL.VerifyConnectionToProjectDatabases(Project)
            Catch ex As System.Exception
                MessageBox.Show("No fue posible realizar la conexion a las bases de datos de este proyecto, por lo que por el momento no es posible respaldarlo")
                Exit Sub
            End Try

            ' The backup reads its connection data from the global config, so it is set to this
            ' project first.
            PROCNASA.GLOBAL.CONFIG = ProjectBAL.GetConnectionStringsObject(Project)

            ' When BackupCanBeDone returns False, the handler ends without any message.
            If ProjectBAL.BackupCanBeDone(Project.PasswordServer, Project.PasswordUser, Project.PasswordPassword, Project.EbookDatabase, Project.PasswordDatabase, Project.WelraviaDatabase) Then
                SetProgramMessage("Respaldando el proyecto...")
                ProjectBAL.BackupProject(PROCNASA.GLOBAL.CONFIG)
                MessageBox.Show("Proyecto respaldado correctamente.", "Información.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As System.Exception
            MessageBox.Show(String.Format("{0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub PluginsBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PluginsBarButtonItem.ItemClick
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim Project As CLS_ProjectInfo = CType(ProjectsGridView.GetFocusedRow, CLS_ProjectInfo)
            If Project Is Nothing Then Exit Sub

            'Comprovamos la conectividad con el proyecto
            Try
                SetProgramMessage("Verificando la conectividad con el proyecto.")
                ProjectBAL.VerifyConnectionToProjectDatabases(Project)
            Catch ex As System.Exception
                MessageBox.Show(String.Format("No fue posible establecer la conexión a las bases de datos del proyecto [{0}], por lo que por el momento no es posible utilizar esta opción para este proyecto.", Project.ConfigurationName))
                Exit Sub
            End Try

            'Validamos la versión de la base de datos - sólo para versiones 5.1 o inferiores
            Dim pVersion As New Version(Project.Exe_Version)
            If pVersion < New Version("5.1.0.0") Then
                Const m_Version As String = "5.2.0.7"
                If String.Compare(m_Version, Project.Exe_Version, True) > 0 Then
                    MessageBox.Show(String.Format("Para poder instalar o actualizar los programas predefinidos, primero debe actualizar la versión del proyecto a [{0}] haciendo click en el botón SELECCIONAR.", m_Version), "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            End If

            ' An existing global config that has a system connection string is reused as it is;
            ' otherwise it is built from the focused project.
            If PROCNASA.GLOBAL.CONFIG Is Nothing OrElse String.IsNullOrEmpty(PROCNASA.GLOBAL.CONFIG.SystemConnectionString) Then
                PROCNASA.GLOBAL.CONFIG = ProjectBAL.GetConnectionStringsObject(Project)
            End If
            PROCNASA.GLOBAL.CONFIG.LoadXMLSchema()
            ' The config is saved before the setup utility opens, so the utility has a .Sys file
            ' to work from.
            PROCNASA.GLOBAL.CONFIG.Save()

            Using SetupUtilityForm As New xCNC100014
                With SetupUtilityForm
                    .Project = Project
                    .LicenseServiceProxy = Me.LicenseServiceProxy
                    .ShowDialog()
                End With
            End Using

        Catch ex As System.Exception
            MessageBox.Show(String.Format("PluginsBarButtonItem_ItemClick: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub CopyProjectBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles CopyProjectBarButtonItem.ItemClick
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim Project As CLS_ProjectInfo = CType(ProjectsGridView.GetFocusedRow, CLS_ProjectInfo)
            ' The prompt warns that copying needs the SQL integration service on this machine;
            ' only Yes continues.
            If Project Is Nothing OrElse Not MessageBox.Show(String.Format("Importante: Esta opción solo está disponible si en este equipo tiene instalado el servicio de Integration Services de SQL Server. ¿Confirma que desea copiar el proyecto [{0}] a un nuevo proyecto?", Project.ConfigurationName), "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then Exit Sub

            If LicenseServiceProxy.CanCreateNewProject(LicenseInfo.SerialKey) Then
                Using CopyProjectForm As New xCNC210010 With {.LicenseInfo = LicenseInfo, .SourceProjectInfo = Project, .LicenseServiceProxy = Me.LicenseServiceProxy}
                    ' The copy form prepares its default database and suggested names before it is
                    ' shown.
                    CopyProjectForm.GetNewProjectDefaultDatabase()
                    CopyProjectForm.SuggestDatabaseNames()
                    ' Only an OK result reloads the grid.
                    If CopyProjectForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then LoadProjects()
                End Using
            Else
                MessageBox.Show("Debido a su configuracion, ya no es posible crear mas proyectos en esta licencia.")
            End If

        Catch ex As System.Exception
            MessageBox.Show(String.Format("CopyProjectBarButtonItem_ItemClick: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub RestoreDatabaseBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RestoreDatabaseBarButtonItem.ItemClick
        If Not bEnableEvents Then Exit Sub
        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor
        Try
            Using ObjForm As New xCNC260010 With {.LicenseServiceProxy = Me.LicenseServiceProxy, .LicenseInfo = Me.LicenseInfo}
                ObjForm.ShowDialog()
            End Using
            ' The reload and move to the last row run after every close of the restore dialog,
            ' even when it was cancelled.
            LoadProjects()
            ProjectsGridView.MoveLast()
        Catch ex As System.Exception
            MessageBox.Show(String.Format("RestoreDatabaseBarButtonItem_ItemClick: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub ProjectsGridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProjectsGridView.DoubleClick
        ' Routes through the Select handler, so it is subject to the same bEnableEvents guard and
        ' checks.
        SelectProjectBarButtonItem.PerformClick()
    End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' Returns a fixed string rather than reading an assembly version; it becomes the status bar
    ''' caption and Project.Exe_Version.
    ''' </summary>
    Private Function GetWelraviaVersion() As String
        Return "5.2.0.7"
    End Function

    ''' <summary>
    ''' The grid is bound even to an empty or Nothing list, but projects are serialized only when at
    ''' least one exists. On an exception the message is shown and the function returns False, the
    ''' Boolean default.
    ''' </summary>
    Private Function LoadProjects() As Boolean
        Try
            SetProgramMessage("Obteniendo la informacion de los proyectos...")
            Dim Projects As List(Of CLS_ProjectInfo) = LicenseServiceProxy.GetProjects(LicenseInfo.SerialKey)
            ProjetsGridControl.DataSource = Projects
            ProjectsGridView.BestFitColumns()

            SetProgramMessage("Serializando los proyectos...")
            ' ProjectBAL must already exist, which Load ensures before its first call.
            If Not Projects Is Nothing AndAlso Projects.Count > 0 Then ProjectBAL.SerializeProjects(Projects)
            Return True
        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' The seven admin buttons all follow the AdminMode field, while the Select button is left
    ''' untouched and stays usable for every user.
    ''' </summary>
    Private Function VerifyPermitions() As Boolean
        ConsultProjectBarButtonItem.Enabled = m_AdminMode
        CreateProjectBarButtonItem.Enabled = m_AdminMode
        DeleteProjectBarButtonItem.Enabled = m_AdminMode
        BackupProjectBarButtonItem.Enabled = m_AdminMode
        PluginsBarButtonItem.Enabled = m_AdminMode
        CopyProjectBarButtonItem.Enabled = m_AdminMode
        RestoreDatabaseBarButtonItem.Enabled = m_AdminMode

    End Function
    ''' <summary>
    ''' The wizard is offered only when the grid has no rows. It opens modeless with Show, so Load
    ''' finishes without waiting, and no reload follows it here.
    ''' </summary>
    Private Sub SuggestCreateProjectWizard()
        If ProjectsGridView.RowCount <= 0 Then
            If MessageBox.Show("Hemos detectado que aun no ha creado ningun proyecto de Minetra. Podemos ayudarle con un asistente de creación de proyectos o usted puede crear los proyectos dando click en el botón [Crear Proyecto]. ¿Desea que se le ayude a crear un nuevo proyecto con el asistente de creación de proyectos de Minetra?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim objForm As New xCNC230010 With {.LicenseInfo = LicenseInfo, .LicenseServiceProxy = Me.LicenseServiceProxy}
                objForm.Show(Me)
            End If

        End If
    End Sub

#End Region

End Class
End Namespace
