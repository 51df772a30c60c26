' A setup wizard form that stores the Minetra database connection and creates the database,
' registers the license, creates a super user, and then shows project migration and product
' updates. The database and super-user pages hand their work to worker threads through two
' background callbacks wired in Load. Each worker raises SHOWLOADING, then FINISHED, ERROR or
' CANCELLED, then HIDELOADING, and the matching handler turns these into splash, message and page
' changes. Those two pages always validate as invalid, so the wizard moves past them only when a
' FINISHED handler calls SetNextPage. The bEnableEvents flag blocks re-entry into the handlers
' while a step runs.
Imports DevExpress.XtraEditors
Imports System.Threading
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer

Namespace Forms
''' <summary>
''' Callers set LicenseInfo and LicenseServiceProxy before the form loads, since Load passes them to
''' the migration control and the database step reads Id, SerialKey and the limits from LicenseInfo.
''' After an OK result, OpenAdminProjects holds whether the box on the last page was checked.
''' </summary>
Public Class xCNC300010

#Region "Propiedades Publicas"

    Public Property LicenseInfo As CLS_LicenseInfo
    Public Property OpenAdminProjects As Boolean
    Public Property LicenseServiceProxy As CLS_LicenseServiceProxy

#End Region

#Region "Propiedades Privadas"

    ''' <summary>
    ''' Only its ID is used; it holds the value returned when the root user is saved to the web
    ''' service.
    ''' </summary>
    Dim UserInfo As New PROCNASA.Classes.CLS_USUARIO
    Private ProjectBAL As New CoreFoundation.Chk_Net.BusinessLayer.CLS_Project
    ''' <summary>
    ''' Rebuilt from the trimmed text boxes on each validation of the database page, then read by
    ''' the worker that creates the database.
    ''' </summary>
    Private ProjectInfo As CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo
    Private MinetraWs As New CoreFoundation.DbMinetraWS.Minetra
    ''' <summary>
    ''' Reused across attempts; the worker overwrites its license fields before each SaveLicence
    ''' call.
    ''' </summary>
    Private licenseInfoWs As New CoreFoundation.CHK_NET.EntityObjects.CLS_LicenseInfo
    ''' <summary>
    ''' Same four trimmed values as ProjectInfo, in the shape passed to SaveDbMinetraConnection.
    ''' </summary>
    Private Connection As LORVAVEX.EVRERA.DataAccess.EntityObjects.CLS_SQLConnectionInfo
    ''' <summary>
    ''' Set from SaveDbMinetraConnection; a value above 0 lets the rest of the database step run.
    ''' </summary>
    Private ConnectionId As Integer = 0
    Private CallBackDbMinetra As PROCNASA.BackgroundTask.CLS_BackgroundCallBack
    Private CallBackRevert As PROCNASA.BackgroundTask.CLS_BackgroundCallBack
    Private CallBackRootUser As PROCNASA.BackgroundTask.CLS_BackgroundCallBack
    ''' <summary>
    ''' Created in Load and shown or hidden by both callback handlers, so Load must have run before
    ''' any step starts.
    ''' </summary>
    Private Splash As PROCNASA.Controls.CTRL_LoadingSplash

#End Region
#Region "Privados"

    ''' <summary>
    ''' Wires each background callback to its handler and builds the splash. bEnableEvents is
    ''' cleared during setup and restored in Finally, so an error here only shows a message and the
    ''' form stays open.
    ''' </summary>
    Private Sub xCNC300010_Load(sender As Object, e As EventArgs) Handles Me.Load
        If bEnableEvents Then
            bEnableEvents = False
            Try
                FormNameBarStaticItem.Caption = Name
                CallBackDbMinetra = New PROCNASA.BackgroundTask.CLS_BackgroundCallBack
                AddHandler CallBackDbMinetra.GralCallBack, AddressOf CallBack_GralCallBackMinetra
                CallBackRootUser = New PROCNASA.BackgroundTask.CLS_BackgroundCallBack
                AddHandler CallBackRootUser.GralCallBack, AddressOf CallBack_GralCallBackSuperUser
                MigrateProjectsXtraUserControl1.LicenseInfo = Me.LicenseInfo
                MigrateProjectsXtraUserControl1.LicenseServiceProxy = Me.LicenseServiceProxy
                Splash = New PROCNASA.Controls.CTRL_LoadingSplash(Me, PROCNASA.Controls.CTRL_LoadingSplash.eLoadingType.RoundAndText, DevExpress.Utils.HorzAlignment.Center)

            Catch ex As Exception
                MessageBox.Show(String.Format("xCNC300010_Load: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' e.Valid is set to False up front, so this page never lets the wizard advance by itself; the
    ''' worker's FINISHED event calls SetNextPage instead.
    ''' </summary>
    Private Sub DbMinetraWizardPage_PageValidating(sender As Object, e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles DbMinetraWizardPage.PageValidating
        If bEnableEvents Then
            bEnableEvents = False
            e.Valid = False
            Try
                ProjectInfo = New CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo
                With ProjectInfo
                    .MinetraServer = ServerHostTextEdit.Text.Trim
                    .MinetraUser = ServerUserTextEdit.Text.Trim
                    .MinetraPassword = ServerPasswordTextEdit.Text.Trim
                    .MinetraDatabase = ServerDatabaseTextEdit.Text.Trim
                End With

                ' The return value is not checked: an empty field throws, the catch shows its
                ' message, and no worker starts. Example: a host of only spaces trims to empty, so
                ' the host box gets focus and no connection is tried.
                ConfigurationMinetraIsValid()

                Connection = New LORVAVEX.EVRERA.DataAccess.EntityObjects.CLS_SQLConnectionInfo
                With Connection
                    .Server = ServerHostTextEdit.Text.Trim
                    .UserName = ServerUserTextEdit.Text.Trim
                    .Password = ServerPasswordTextEdit.Text.Trim
                    .Database = ServerDatabaseTextEdit.Text.Trim
                End With

                ' The lambda captures CallBackDbMinetra so the worker reports through the same
                ' object whose GralCallBack is handled by CallBack_GralCallBackMinetra.
                CallBackDbMinetra.RunMethod(New Thread(New ThreadStart(Sub() CreateDbMinetra(CallBackDbMinetra))))
            Catch ex As Exception
                e.Valid = False
                MessageBox.Show(String.Format("DbMinetraWizardPage_PageValidating: {0}", ex.Message),
                                "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                bEnableEvents = True
                ' Clears the status text on every path, including validation errors.
                SetProgramMessage("")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' As on the database page, validation starts as False and the worker's FINISHED event moves
    ''' on. If the user control reports invalid input, no worker runs and the page stays.
    ''' </summary>
    Private Sub SuperUsuarioWizardPage_PageValidating(sender As Object, e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles SuperUsuarioWizardPage.PageValidating
        If bEnableEvents Then
            bEnableEvents = False
            Try
                e.Valid = False
                If BasicCreateSuperUserUserControl1.ControlConfigurationIsValid Then CallBackRootUser.RunMethod(New Thread(New ThreadStart(Sub() SaveRootUser(CallBackRootUser))))
            Catch ex As Exception
                e.Valid = False
                MessageBox.Show(String.Format("SuperUsuarioWizardPage_PageValidating: {0}", ex.Message),
                                "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' e.Cancel stops the wizard's own finish handling; setting DialogResult starts closing the
    ''' form when it is shown as a dialog, which passes through FormClosing and its page-index rule.
    ''' </summary>
    Private Sub WizardControl_FinishClick(sender As Object, e As ComponentModel.CancelEventArgs) Handles WizardControl.FinishClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                e.Cancel = True
                OpenAdminProjects = OpenProjectsCheckEdit.Checked
                Me.DialogResult = DialogResult.OK
            Catch ex As Exception
                MessageBox.Show(String.Format("WizardControl_FinishClick: {0}", ex.Message),
                                "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Both answers of the prompt set e.Cancel, so the wizard's own cancel action does not run
    ''' here; whether the form closes is left to FormClosing.
    ''' </summary>
    Private Sub WizardControl_CancelClick(sender As Object, e As ComponentModel.CancelEventArgs) Handles WizardControl.CancelClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                If MessageBox.Show("El asistente unicamente se cerrara los cambios no seran revertidos" + Environment.NewLine + "¿Desea cerrar el asistente?", "Información", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    e.Cancel = True
                Else
                    e.Cancel = True
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("WizardControl_CancelClick: {0}", ex.Message),
                                "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Loads the project list each time the migration page opens and turns off the wizard's Cancel
    ''' button on it.
    ''' </summary>
    Private Sub WizardPage1_PageInit(sender As Object, e As EventArgs) Handles MigrationWizardPage.PageInit
        MigrateProjectsXtraUserControl1.LoadProjects()
        MigrationWizardPage.AllowCancel = False
    End Sub

    ''' <summary>
    ''' A completed migration passes; otherwise the user must confirm skipping it, and answering No
    ''' keeps the wizard on this page.
    ''' </summary>
    Private Sub MigrationWizardPage_PageValidating(sender As Object, e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles MigrationWizardPage.PageValidating
        If MigrateProjectsXtraUserControl1.Complete Then
            e.Valid = True
        Else
            Dim action = MessageBox.Show("Saltar el proceso de importacion, el proceso puede realizarlo desde el administrador de proyecyos" + Environment.NewLine + "¿Seguro que desea continuar?", "Información", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If action = Windows.Forms.DialogResult.Yes Then
                e.Valid = True
            Else
                e.Valid = False
            End If
        End If
    End Sub

    Private Sub SuperUsuarioWizardPage_PageInit(sender As Object, e As EventArgs) Handles SuperUsuarioWizardPage.PageInit
        BasicCreateSuperUserUserControl1.InitialsTextEdit.Focus()
    End Sub

    Private Sub DbMinetraWizardPage_PageInit(sender As Object, e As EventArgs) Handles DbMinetraWizardPage.PageInit
        ServerHostTextEdit.Focus()
    End Sub

    ''' <summary>
    ''' Index 0 asks for confirmation through CloseWindow, index 5 closes without asking, and any
    ''' other index refuses to close. Example: with a middle page such as the super user page
    ''' selected, the close box does nothing.
    ''' </summary>
    Private Sub xCNC300010_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Select Case WizardControl.SelectedPageIndex
            Case 0
                e.Cancel = CloseWindow()
            Case 5
                e.Cancel = False
            Case Else
                e.Cancel = True
        End Select
    End Sub

    ''' <summary>
    ''' Returns the value for e.Cancel, not a confirmation: Yes gives False so the form closes, No
    ''' gives True so it stays.
    ''' </summary>
    Private Function CloseWindow() As Boolean
        Dim action As DialogResult = MessageBox.Show("El asistente se cerrara" + Environment.NewLine + "¿Seguro que desea cerrarlo?", "Información", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If action = Windows.Forms.DialogResult.Yes Then
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub UpdateProductsSimpleButton_Click(sender As Object, e As EventArgs) Handles UpdateProductsSimpleButton.Click
        UpdateProductsXtraUserControl1.OpenAssistantUpdate()
    End Sub

    ''' <summary>
    ''' Verifica que los parámetros ingresados  por el usuario estén correctos para crear la configuracion de conexión hacia la Base de Datos
    ''' <returns>Retorna ture o false</returns>
    ''' </summary>
    ''' <remarks>Lanza una expceción si no están correcto los parámetros</remarks>
    Private Function ConfigurationMinetraIsValid() As Boolean
        ' Checked in the order host, database, password, user; the first empty one gets focus and
        ' its message is thrown, so one problem is reported per try.
        If String.IsNullOrEmpty(ServerHostTextEdit.Text.Trim) Then
            ServerHostTextEdit.Focus()
            Throw New Exception("Debe especificar la Ip del Servidor")
        End If

        If String.IsNullOrEmpty(ServerDatabaseTextEdit.Text.Trim) Then
            ServerDatabaseTextEdit.Focus()
            Throw New Exception("Debe especificar el Nombre de la Base de datos.")
        End If

        If String.IsNullOrEmpty(ServerPasswordTextEdit.Text.Trim) Then
            ServerPasswordTextEdit.Focus()
            Throw New Exception("Debe especificar la Constraseña de Conexion al Servidor.")
        End If

        If String.IsNullOrEmpty(ServerUserTextEdit.Text.Trim) Then
            ServerUserTextEdit.Focus()
            Throw New Exception("Debe especificar el Usuario de Conexion al Servidor.")
        End If

        ' Reached only when all four fields are non-empty after trimming, so the function either
        ' returns True or throws.
        Return True
    End Function

#Region "Crear Base de Minetra"

    ''' <summary>
    ''' Handles each event the database worker raises. ERROR re-enables Next and hides the splash;
    ''' HIDELOADING, raised last from the worker's Finally, hides it again and restores
    ''' bEnableEvents, so the validating handlers ignore input from SHOWLOADING until then.
    ''' </summary>
    Private Function CallBack_GralCallBackMinetra(sender As Object, e As PROCNASA.BackgroundTask.CLS_BackgroundResponse) As Boolean
        Try
            Select Case e.Response.StepCustom
                Case "ERROR"
                    MessageBox.Show(e.Response.StrValue, "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    DbMinetraWizardPage.AllowNext = True
                    Splash.Hide()
                Case "CANCELLED"
                    MessageBox.Show("Proceso cancelado", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                Case "SHOWLOADING"
                    bEnableEvents = False
                    Splash.Show("Espere un momento", "Creando base de datos...")
                    SetProgramMessage("Creando base de datos")
                    DbMinetraWizardPage.AllowNext = False

                Case "HIDELOADING"
                    Splash.Hide()
                    bEnableEvents = True

                Case "FINISHED"
                    DbMinetraWizardPage.AllowNext = True
                    SetProgramMessage("")
                    ' Advances the wizard directly, since the page's own validation always reports
                    ' invalid.
                    WizardControl.SetNextPage()

            End Select

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Información")
        End Try
    End Function

    ''' <summary>
    ''' Runs on the worker thread. The connection is saved first and must return an ID above 0; then
    ''' the database is created, the CONFIG_CORP globals are set, and the license is sent to the web
    ''' service and stored locally. Example: an ID of 0 skips all of that and raises ERROR with the
    ''' connection message.
    ''' </summary>
    Private Sub CreateDbMinetra(CallBack As PROCNASA.BackgroundTask.CLS_BackgroundCallBack)
        Try
            ' Raised first so the handler blocks events and disables Next before the slow calls
            ' start.
            CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo() With {.StepCustom = "SHOWLOADING"})
            ConnectionId = MinetraWs.SaveDbMinetraConnection(Connection, LicenseInfo.Id, LicenseInfo.SerialKey)
            If ConnectionId > 0 Then
                ' Later steps are not undone if one of them throws. ERROR re-enables Next, so a
                ' retry calls SaveDbMinetraConnection again for the same data.
                ProjectBAL.CreateDbMinetraDatabase(ProjectInfo)

                ' Publishes the new database settings to the shared CONFIG_CORP globals, only
                ' after the database was created without an exception.
                PROCNASA.GLOBAL.CONFIG_CORP.DbMinetraServer = ProjectInfo.MinetraServer
                PROCNASA.GLOBAL.CONFIG_CORP.DbMinetraUser = ProjectInfo.MinetraUser
                PROCNASA.GLOBAL.CONFIG_CORP.DbMinetraPassword = ProjectInfo.MinetraPassword
                PROCNASA.GLOBAL.CONFIG_CORP.DbMinetraDataBase = ProjectInfo.MinetraDatabase

                ' Only client, serial key, the two limits and the expiration date are copied into
                ' the reused licenseInfoWs before it is sent.
                With licenseInfoWs
                    .ClientId = LicenseInfo.ClientId
                    .SerialKey = LicenseInfo.SerialKey
                    .MaximumProjects = LicenseInfo.MaximumProjects
                    .MaximumUsers = LicenseInfo.MaximumUsers
                    .ExpirationDate = LicenseInfo.ExpirationDate
                End With
                MinetraWs.SaveLicence(licenseInfoWs)

                ' guarda la licencia localmente
                Dim licessense = New CoreFoundation.Chk_Net.BusinessLayer.CLS_LocalLicense
                ' Stores the full LicenseInfo locally, not the reduced copy sent to the service.
                licessense.SaveDbMinetraLocal(LicenseInfo)
                CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo() With {.StepCustom = "FINISHED"})
            Else
                CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo() With {.StepCustom = "ERROR", .StrValue = String.Format("ProcessData: {0}", "No fue posible conectar con las bases de datos")})
            End If
        Catch ex As Exception
            ' An exception while cancellation is pending is reported as CANCELLED rather than
            ' ERROR; the handler does not re-enable Next for that case.
            If CallBack.CancellationPending Then
                CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo() With {.StepCustom = "CANCELLED"})
            Else
                CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo() With {.StepCustom = "ERROR", .StrValue = String.Format("ProcessData: {0}", ex.Message)})
            End If
        Finally
            ' Raised last on success, error or cancel, so the splash is hidden and bEnableEvents
            ' restored in every case.
            CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo() With {.StepCustom = "HIDELOADING"})
        End Try
    End Sub

#End Region

#Region "Super Usuario"

    ''' <summary>
    ''' Same event protocol as the database step. ERROR re-enables Next on the super user page;
    ''' FINISHED moves on without re-enabling it, and CANCELLED leaves it disabled.
    ''' </summary>
    Private Function CallBack_GralCallBackSuperUser(sender As Object, e As PROCNASA.BackgroundTask.CLS_BackgroundResponse) As Boolean
        Try
            Select Case e.Response.StepCustom
                Case "ERROR"
                    MessageBox.Show(e.Response.StrValue, "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    SuperUsuarioWizardPage.AllowNext = True
                Case "CANCELLED"
                    MessageBox.Show("Proceso cancelado", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Case "SHOWLOADING"
                    bEnableEvents = False
                    SuperUsuarioWizardPage.AllowNext = False
                    Splash.Show("Espere un momento", "Guardando datos del super usuario...")
                    SetProgramMessage("Guardando datos del super usuario")
                Case "HIDELOADING"
                    Splash.Hide()
                    bEnableEvents = True
                Case "FINISHED"
                    WizardControl.SetNextPage()
                    SetProgramMessage("")
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Información")
        End Try
    End Function

    ''' <summary>
    ''' Runs on the worker thread and reads the six fields straight from the user control's text
    ''' boxes, without trimming.
    ''' </summary>
    Private Sub SaveRootUser(CallBack As PROCNASA.BackgroundTask.CLS_BackgroundCallBack)
        Try
            CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo() With {.StepCustom = "SHOWLOADING"})
            Dim rootUserInfo As New CoreFoundation.ABCP.EntityObjects.CLS_SuperUserInfo
            With rootUserInfo
                .Initials = BasicCreateSuperUserUserControl1.InitialsTextEdit.Text
                .Name = BasicCreateSuperUserUserControl1.NameTextEdit.Text
                .Password = BasicCreateSuperUserUserControl1.PasswordTextEdit.Text
                .Login = BasicCreateSuperUserUserControl1.UserNameTextEdit.Text
                .Email = BasicCreateSuperUserUserControl1.EmailTextEdit.Text
                .Telefono = BasicCreateSuperUserUserControl1.TelefonoTextEdit.Text
            End With
            ' crear el usuario local y en la nube
            UserInfo.ID = MinetraWs.SaveRootUser(rootUserInfo, LicenseInfo.SerialKey)

            ' asignar la licencia al usuario
            If UserInfo.ID > 0 Then
                ' Reached only when the service returned an ID above 0; the serial key is set on
                ' the control before CreateUser so the local user is created with the license.
                BasicCreateSuperUserUserControl1.License = LicenseInfo.SerialKey
                BasicCreateSuperUserUserControl1.CreateUser()
            End If

            ' Raised whether or not the ID was above 0, so the wizard moves on in both cases.
            CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo() With {.StepCustom = "FINISHED"})
        Catch ex As Exception
            If CallBack.CancellationPending Then
                CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo() With {.StepCustom = "CANCELLED"})
            Else
                CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo() With {.StepCustom = "ERROR", .StrValue = String.Format("ProcessData: {0}", ex.Message)})
            End If
        Finally
            CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo() With {.StepCustom = "HIDELOADING"})
        End Try
    End Sub

#End Region

#Region "Update Products"

    ''' <summary>
    ''' Reloads the update control's data each time the product update page is shown.
    ''' </summary>
    Private Sub UpdateProductsWizardPage_PageInit(sender As Object, e As EventArgs) Handles UpdateProductsWizardPage.PageInit
        UpdateProductsXtraUserControl1.LoadDataControl()
    End Sub

#End Region
#End Region
End Class
End Namespace
