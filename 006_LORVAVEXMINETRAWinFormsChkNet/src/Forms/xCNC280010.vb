' A wizard form that updates an installed product from oldVersion to SatelliteVersion, running the
' slow work on background threads through InstalProcess and its CallBack. Load fills captions,
' wires CallBack_GralCallBack, shows the verification step table and sets the default backup
' choice from the client configuration. Committing the welcome page starts
' VerificationRequirement, and committing the verify page builds the update step table and starts
' InstallSatellite. Both report back as CallBack events keyed by StepCustom strings, which update
' grid rows by their ID column and move between wizard pages. Cancel sets isCancelled and aborts
' the running thread, and the completion page then appends the log file written during the update.
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.DataAccessObjects
Imports LORVAVEX.MINETRA.CoreFoundation.EntityBase
Imports LORVAVEX.MINETRA.CoreFoundation.SearchingServices
Imports LORVAVEX.MINETRA.WinForms.Chk_Net.ProductsService
Imports LORVAVEX.MINETRA.WinForms.Chk_Net.Classes.CLS_Process
Imports LORVAVEX.EVRERA.LayoutControls
Imports System.IO
Imports LORVAVEX.EVRERA.Cargar
Imports System.Threading
Imports System.Net
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.Controls
Imports LORVAVEX.MINETRA.CoreFoundation.DataAccessObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.EVRERA.BackgroundTask
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports System.ComponentModel
Imports LORVAVEX.MINETRA.CoreFoundation.BusinessLayer
Imports LORVAVEX.EVRERA.DevXtraExtender


Namespace Forms
Public Class xCNC280010

#Region "vars"

#Region "vars: carga inicial"

    ''' <summary>
    ''' Set by the caller before the form loads. SatelliteVersion is the target version and
    ''' oldVersion the installed one: InstallSatellite passes them as NewVersion and Version, and
    ''' Load shows both in the wizard captions.
    ''' </summary>
    Public Property SatelliteName As String
    Public Property SatelliteVersion As String
    Public Property ProyectInfo As LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo
    Public Property oldVersion As String

    ''' <summary>
    ''' Kept as text, so the setter stores CStr(True) = "True" and the getter turns it back with
    ''' CBool.
    ''' </summary>
    Private _Automatic As String

    Public Property Automatic As Boolean
        Get
            Return CBool(_Automatic)
        End Get
        Set(value As Boolean)
            _Automatic = CStr(value)
        End Set
    End Property
    ''' <summary>
    ''' When EnableForm is True and NameForm is set, cancelling before the update starts closes
    ''' NameForm instead of this form.
    ''' </summary>
    Public Property EnableForm As Boolean
    Public Property NameForm As Form

    'Variables
    Dim ProyectList As New List(Of Classes.CLS_SatelliteInstaller.CLS_ProjectInfo)
    Dim SearchProductLocal As List(Of Classes.CLS_SatelliteInstaller.CLS_ProductInfo)
    Dim InstalProcess As New Classes.CLS_SatelliteInstaller
    Dim ProyectoInfo As New Classes.CLS_SatelliteInstaller.CLS_ProjectInfo

    Public Installdependence As Boolean = False
#End Region


#Region "vars: actualizacion"

    ''' <summary>
    ''' Grid sources for the verification and update steps. Callback rows are found with a Select
    ''' filter on their ID column.
    ''' </summary>
    Dim DTVerify As DataTable
    Dim Dtupdate As DataTable
    ''' <summary>
    ''' Assigned only in InstallSatellite. If the update never ran it is still Nothing, File.Exists
    ''' returns False, and the completion page shows no log summary.
    ''' </summary>
    Dim PathLogFile As String
    Dim isDownloading As Boolean = False
    Dim ProcessClass As Classes.CLS_Process

    Dim myWebClient As WebClient
    Dim IsReversing As Boolean = False
    Private listFiles As New List(Of String)()
    Private Const WebServiceUser As String = "<WEB_SERVICE_USER>"
    Private Const WebServicePass As String = "<WEB_SERVICE_PASSWORD>"
    Dim NumIntentos As Integer = 1
    ''' <summary>
    ''' False until InstallSatellite copies installComplete or StatusStep sees the final DeleteZip
    ''' step finish. While it is False, PageValidating replaces the completion text with a cancelled
    ''' or incomplete message.
    ''' </summary>
    Public Result As Boolean
    '''<summary>
    ''' Instalacion encontrada en consulta.
    '''</summary>
    Dim InstalacionInfo As ProductsService.CLS_InstalacionInfo
    '''<summary>
    ''' URL del boletin de instalacion.
    ''' </summary>
    Dim BoletinText As String = ""
    '''<summary>
    ''' Lista con archivos previos a la actualizacion para reversar cambios.
    '''</summary>
    Private listOldFiles As New List(Of String)
    '''<summary>
    ''' Reglas ejecutables encontradas en verificacion.
    '''</summary>
    Dim Rules As ProductsService.CLS_ReglaInfo()
    ''' <summary>
    ''' Set True when the verify page is committed. From then on Cancel asks for confirmation and
    ''' aborts, instead of closing the form.
    ''' </summary>
    Dim IsProcessing As Boolean = False 'Se esta realizando el proceso de intstalacion o actualizacion
    ''' <summary>
    ''' Set only by a confirmed cancel. It silences ERROR message boxes and lets StatusStep jump to
    ''' the completion page once rollback is reported.
    ''' </summary>
    Dim isCancelled As Boolean = False
    ''' <summary>
    ''' Copied from InstalProcess.VerifyComplete after each verification run. SelectedPageChanging
    ''' reads it before the wizard moves to the page at index 2.
    ''' </summary>
    Dim verifyOK As Boolean = False
#End Region

    'NO CONFUNDIR CON SearchProductLocal
    Dim CallBack As CLS_BackgroundCallBack
    ''' <summary>
    ''' Created in Load and hidden when the callback reports ERROR or FINISHED.
    ''' </summary>
    Dim LoadingSplash As CTRL_LoadingSplash
    Dim completeEvent As New ManualResetEventSlim(False)
#End Region


#Region "init"

    Sub New()
        InitializeComponent()
    End Sub
#End Region

#Region "form-controls"


    ''' <summary>
    ''' Sets up captions, the callback wiring, the verification grid and the backup default. Any
    ''' failure is shown in a message box and the form stays open.
    ''' </summary>
    Private Sub xCNC270010_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try

            FormNameBarStaticItem.Caption = Me.Name


            InstallWizardControl.NextText = "Actualización"

            ' For example, a name of Nomina and a version of 2.1 give "Asistente de Actualización
            ' Nomina[2.1]".
            Me.Text = String.Format("{0}{1}[{2}]", "Asistente de Actualización ", SatelliteName, SatelliteVersion)

            InstallWizardControl.Text = InstallWizardControl.Text.Replace("Producto", String.Format("{0} [{1}] Versión anterior[{2}]", SatelliteName, SatelliteVersion, oldVersion))
            ' BoletinText is still empty here, so placeholder {1} of the welcome text is filled
            ' with an empty string.
            WelcomeLabelControl.Text = String.Format(WelcomeLabelControl.Text, SatelliteName, BoletinText)
            CompletationLabelControl.Text = String.Format(CompletationLabelControl.Text, SatelliteName, SatelliteVersion)

            ' The callback must exist and be wired before either page commit calls RunMethod on
            ' it, or no progress events reach this form.
            InstalProcess.CallBack = New CLS_BackgroundCallBack()
            AddHandler InstalProcess.CallBack.GralCallBack, AddressOf CallBack_GralCallBack

            LoadingSplash = New CTRL_LoadingSplash(Me, CTRL_LoadingSplash.eLoadingType.buttons, DevExpress.Utils.HorzAlignment.Default)


            'Asignamos 
            Classes.CLS_Process.StatusImageCollection = StatusImageCollection
            ProcessClass = New Classes.CLS_Process()
            DTVerify = Classes.CLS_Process.FillDefaultStepsVerify()
            VerifyGridControl.DataSource = DTVerify

            Dim ClientConfig As CLS_WelraviaConfigurationInfo
            Dim ConfigBL = New CLS_ClientConfiguration()
            ClientConfig = ConfigBL.GetConfig()
            ' With no configuration, or a frequency not listed below, the checkbox keeps its
            ' designer state and doBackup is left unchanged. Setting Checked also fires
            ' doBackupCheckEdit_CheckedChanged, which writes the same value to doBackup.
            If ClientConfig IsNot Nothing Then
                Select Case ClientConfig.BackupFrecuency
                    Case CLS_WelraviaConfigurationInfo.backupsFrecuency.Nunca
                        doBackupCheckEdit.Checked = False
                        InstalProcess.doBackup = False
                    Case CLS_WelraviaConfigurationInfo.backupsFrecuency.Siempre
                        doBackupCheckEdit.Checked = True
                        InstalProcess.doBackup = True
                    ' Daily mode backs up only if the last database backup was not made today. For
                    ' example, a backup dated today at 09:00 has the same .Date as Date.Now, so
                    ' the backup is turned off.
                    Case CLS_WelraviaConfigurationInfo.backupsFrecuency.PorDia
                        Dim LicProxy = New CLS_LicenseServiceProxy()
                        LicProxy.LicenseServiceActive()
                        Dim project = LicProxy.GetProject(CInt(LORVAVEX.EVRERA.[GLOBAL].CONFIG.ProjectCode))
                        Dim LastBackupDate = SqlHelper.VerifyLastBackup(project.EbookDatabase)
                        If LastBackupDate.Date = Date.Now.Date Then
                            doBackupCheckEdit.Checked = False
                            InstalProcess.doBackup = False
                        Else
                            doBackupCheckEdit.Checked = True
                            InstalProcess.doBackup = True
                        End If
                End Select
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("xCNC280010_Load:{0}", ex.Message), "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try

    End Sub

#Region "vars: opciones de los asistentes"
    Dim _OnlyUpdateDlls As Boolean

    ''' <summary>
    ''' When True, it is passed to the update step table and the installer, and the large-backup
    ''' prompt on the verify page is skipped.
    ''' </summary>
    Public Property OnlyUpdateDlls As Boolean
        Get
            Return _OnlyUpdateDlls
        End Get
        Set(value As Boolean)
            _OnlyUpdateDlls = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' ProyectINFOInstall must be set before the verification thread starts, because
    ''' VerificationRequirement runs right after on that thread.
    ''' </summary>
    Private Sub WelcomeWizardPage1_PageCommit(sender As Object, e As System.EventArgs) Handles WelcomeWizardPage1.PageCommit
        Try
            InstallWizardControl.NextText = "Actualizar"
            InstallWizardControl.FinishText = "Finalizar"
            InstalProcess.ProyectINFOInstall = ProyectInfo
            InstalProcess.CallBack.RunMethod(New Thread(Sub() VerificationRequirement()))

        Catch ex As Exception
            MessageBox.Show(String.Format("WelcomeWizardPage1_PageCommit: {0}", ex.Message), "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try

    End Sub

    ''' <summary>
    ''' Also called directly by the callback when the dependence check completes. The step table is
    ''' built after the size prompt, so FillDefaultStepsUpdate gets the final backup choice.
    ''' </summary>
    Private Sub VerifyWizardPage_PageCommit(sender As Object, e As System.EventArgs) Handles VerifyWizardPage.PageCommit
        Try
            If InstalProcess.doBackup = True Then
                If OnlyUpdateDlls = False Then
                    ' For example, a backupSize of 7 reaches the prompt, and answering No turns
                    ' the backup off for this run only.
                    If InstalProcess.backupSize >= 5 Then
                        Dim reslt = MessageBox.Show(String.Format("El respaldo de la base de datos ocupara {0} Gigabytes, ¿Desea realizar el respaldo?", InstalProcess.backupSize), "Informacion", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk)
                        If reslt = DialogResult.No Then InstalProcess.doBackup = False
                    End If
                End If
            End If

            IsProcessing = True
            InstallWizardControl.NextText = "Siguiente"
            Dtupdate = Classes.CLS_Process.FillDefaultStepsUpdate(OnlyUpdateDlls, InstalProcess.doBackup)
            ProcessGridControl.DataSource = Dtupdate

            ' Next stays disabled until the callback reports FINISHED or StatusStep sees DeleteZip
            ' complete at 100.
            InstallWizardPage.AllowNext = False
            InstalProcess.CallBack.RunMethod(New Thread(Sub() InstallSatellite()))

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' bEnableEvents guards against re-entry while the lookup runs. It is restored in Finally only
    ''' if it was on before, so a handler that was already off stays off.
    ''' </summary>
    Private Sub BoletinSimpleButton_Click(sender As System.Object, e As System.EventArgs) Handles BoletinSimpleButton.Click
        Dim wasEnabled As Boolean = bEnableEvents
        Try
            If bEnableEvents Then
                bEnableEvents = False
                ' The lookup runs only once; its result is cached in InstalacionInfo for later
                ' clicks. The link opens only when a non-empty bulletin URL is found.
                If InstalacionInfo Is Nothing Then InstalacionInfo = Classes.CLS_ProductsProcess.GetURLBySatelliteVersion(SatelliteName, SatelliteVersion)
                If InstalacionInfo IsNot Nothing AndAlso Not String.IsNullOrEmpty(InstalacionInfo.URLBoletin) Then
                    Process.Start(InstalacionInfo.URLBoletin)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("BoletinSimpleButton_Click: {0}", ex.Message), "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Finally
            If wasEnabled Then bEnableEvents = True
        End Try
    End Sub

    Private Sub VerifySimpleButton_Click(sender As System.Object, e As System.EventArgs) Handles VerifySimpleButton.Click
        Try
            ' A new verification starts only when none has run yet or the last thread has ended,
            ' so repeated clicks do not run two at once.
            If IsNothing(InstalProcess.CallBack.ThreadToRun) OrElse Not InstalProcess.CallBack.ThreadToRun.IsAlive Then
                InstalProcess.CallBack.RunMethod(New Thread(Sub() VerificationRequirement()))
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("VerifySimpleButton_Click: {0}", ex.Message), "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub

    Private Sub VersionesSimpleButton_Click(sender As System.Object, e As System.EventArgs) Handles VersionesSimpleButton.Click
        Try
            ' Opens the version dialog modally with the same name, old version and target version.
            ' Using disposes it once it is closed.
            Using frm As New xCNC290010
                frm.SatelliteName = SatelliteName
                frm.OldVersion = oldVersion
                frm.NewVersion = SatelliteVersion
                frm.ShowDialog()
            End Using
        Catch ex As Exception
            MessageBox.Show(String.Format("VersionesSimpleButton_Click: {0}", ex.Message), "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub


    Private Sub InstallWizardControl_CancelClick(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles InstallWizardControl.CancelClick
        Try
            ' The wizard's own cancel is always suppressed. This handler decides whether to abort
            ' the update or close a form.
            e.Cancel = True
            If IsProcessing Then
                Dim MessageCancel = "El proceso de instalación está en curso, esta seguro que desea cancelarlo." + vbNewLine +
                    "Terminado el paso actual se revertira los cambios y a continuación se cerrará el asistente."
                Dim reslt = MessageBox.Show(MessageCancel, "Confirmacion de cancelacion.", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk)
                ' After confirming, the running callback thread is aborted and Cancel is disabled,
                ' so the abort cannot be requested twice.
                If reslt = System.Windows.Forms.DialogResult.Yes Then
                    isCancelled = True
                    InstalProcess.CallBack.Abort()
                    InstallWizardPage.AllowCancel = False
                End If
            Else
                If EnableForm AndAlso NameForm IsNot Nothing Then
                    NameForm.Close()
                Else
                    Me.Close()
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("InstallWizardControl_CancelClick: {0}", ex.Message), "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try

    End Sub

    Private Sub WelcomeLabelControl_HyperlinkClick(sender As System.Object, e As DevExpress.Utils.HyperlinkClickEventArgs) Handles WelcomeLabelControl.HyperlinkClick
        Try
            ' Opens whatever link the label's hyperlink carries, such as the bulletin URL.
            ' Failures are ignored.
            Process.Start(e.Link)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Runs when the install page is left. It locks Cancel on the completion page and builds the
    ''' summary text from Result, isCancelled and the log file.
    ''' </summary>
    Private Sub InstallWizardPage_PageValidating(sender As Object, e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles InstallWizardPage.PageValidating
        Try

            CompletionWizardPage1.AllowCancel = False

            If Result = False Then

                Dim strTemp As String = String.Empty
                If isCancelled Then
                    strTemp = "<size=12>Actualización cancelada.<br><size=8>El proceso de actualización de {0}, fue interrumpido por el usuario <br>a continuación se muestra un resumen de las acciones realizadas."
                Else
                    strTemp = "<size=12>Actualización incompleta.<br><size=8>El proceso de actualización de {0}, no se pudo completar correctamente <br>a continuación se muestra un resumen de las acciones realizadas.  "
                End If
                CompletationLabelControl.Text = String.Format(strTemp, SatelliteName)
            End If

            If File.Exists(PathLogFile) Then
                Dim ArrStep() As String = File.ReadAllLines(PathLogFile)
                ' Each log line becomes one summary line. For example, lines "A" and "B" give the
                ' current text, a space, a blank line, "Procesos realizados", then A and B on
                ' separate lines.
                CompletationLabelControl.Text = String.Format("{0} {1}{1}Procesos realizados{1}{2}", CompletationLabelControl.Text, vbNewLine, String.Join(vbNewLine, ArrStep))
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Receives every background event. StepCustom chooses the branch: BEGIN, PROGRESS,
    ''' PROGRESS_REQUIREMENT, ERROR or FINISHED. Any other value is ignored.
    ''' </summary>
    Private Sub CallBack_GralCallBack(sender As Object, e As CLS_BackgroundResponse)
        Try
            Select Case e.Response.StepCustom
                Case "BEGIN"
                    bEnableEvents = False
                Case "PROGRESS"
                    If e.Response.Obj IsNot Nothing Then
                        Dim Install As Classes.CLS_SatelliteInstaller.StatusStep = TryCast(e.Response.Obj, Classes.CLS_SatelliteInstaller.StatusStep)
                        If Install IsNot Nothing Then
                            Dim strfilter As String = String.Empty
                            ' For example, a CurrentStep of 3 gives the filter "ID=3". If no row
                            ' matches, the grid is left as it is, but StatusStep still runs.
                            strfilter = String.Format("{0}={1}", "ID", CInt(Install.CurrentStep))
                            Dim DRArr() As DataRow = Dtupdate.Select(strfilter)
                            If DRArr IsNot Nothing AndAlso DRArr.Count > 0 Then
                                Dim DRow As DataRow = DRArr(0)
                                DRow.BeginEdit()
                                DRow("Estatus") = GetImageFromCollection(Install.Status)
                                ' A negative ProgressAmount or a Nothing message leaves that cell
                                ' as it was, so partial updates do not overwrite earlier values.
                                If Install.ProgressAmount >= 0 Then DRow("Proceso") = Install.ProgressAmount
                                If Install.Message IsNot Nothing Then DRow("Mensaje") = Install.Message
                                DRow.EndEdit()
                            End If
                            StatusStep(Install)
                        End If
                    End If
                Case "PROGRESS_REQUIREMENT"
                    Dim Install As Classes.CLS_SatelliteInstaller.StatusVerifyStep =
                        TryCast(e.Response.Obj, Classes.CLS_SatelliteInstaller.StatusVerifyStep)
                    If Install IsNot Nothing Then
                        Dim strfilter As String = String.Empty
                        strfilter = String.Format("{0}={1}", "ID", CInt(Install.CurrentStep))
                        Dim DRArr() As DataRow = DTVerify.Select(strfilter)

                        If DRArr IsNot Nothing AndAlso DRArr.Count > 0 Then
                            Dim DRow As DataRow = DRArr(0)
                            DRow.BeginEdit()
                            DRow("Estatus") = GetImageFromCollection(Install.Status)
                            DRow("Mensaje") = Install.Message
                            DRow.EndEdit()
                        End If
                        ' Only the dependence step can enable Next on the verify page. Reports for
                        ' any other verification step disable it.
                        If Install.CurrentStep = Classes.CLS_Process.VerifySteps.Dependence Then
                            If Install.Status = Classes.CLS_Process.StatusStepType._Error Then
                                VerifyWizardPage.AllowNext = False
                                Dim reslt As DialogResult = MessageBox.Show(Install.Message, "Información", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)

                                If reslt = System.Windows.Forms.DialogResult.OK Then

                                    ' The product name is taken from the second comma-separated
                                    ' part of the message, after its first 33 characters are
                                    ' dropped. A message without a comma, or with a shorter second
                                    ' part, throws, and the outer Catch reports the error.
                                    Dim prod = Install.Message.Split(CChar(","))

                                    Dim Producto = prod(1).Remove(0, 33).Trim
                                    Dim P As New Classes.CLS_SatelliteInstaller.CLS_Processes()
                                    ' The form is hidden, not closed, and is passed to
                                    ' InstallDependency together with the project info.
                                    Me.Hide()
                                    P.InstallDependency(ProyectInfo, Producto, Me, False)

                                Else
                                    MessageBox.Show("Instalación cancelada, A continuación se cerrará el proceso de instalación.",
                                                    "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    ' Declining the dependence install ends the whole wizard.
                                    Me.Close()

                                End If

                            Else
                                VerifyWizardPage.AllowNext = True
                                If Install.Status = Classes.CLS_Process.StatusStepType._Completed Then
                                    ' A completed dependence check skips the Verify page's Next,
                                    ' moves straight to the install page and runs the Verify page
                                    ' commit. SelectedPageChanging still asks about verifyOK.
                                    Dim FromVerifyPage As Boolean = Me.InstallWizardControl.SelectedPage Is VerifyWizardPage
                                    Me.InstallWizardControl.SelectedPage = InstallWizardPage
                                    If FromVerifyPage AndAlso Me.InstallWizardControl.SelectedPage Is InstallWizardPage Then VerifyWizardPage_PageCommit(VerifyWizardPage, EventArgs.Empty)
                                End If
                            End If
                        Else
                            VerifyWizardPage.AllowNext = False
                        End If
                    End If
                ' An abort message containing "Subproceso anulado", or any error after a user
                ' cancel, is not shown. Any other error shows MssgGral, or StrValue when MssgGral
                ' is empty, locks Cancel and jumps to the completion page. The splash is hidden in
                ' both cases.
                Case "ERROR"
                    bEnableEvents = True
                    If (e.Response.StrValue Is Nothing OrElse Not e.Response.StrValue.Contains("Subproceso anulado")) AndAlso Not isCancelled Then
                        MessageBox.Show(If(String.IsNullOrEmpty(e.Response.MssgGral), e.Response.StrValue, e.Response.MssgGral), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.InstallWizardPage.AllowCancel = False
                        Me.InstallWizardControl.SelectedPage = Me.CompletionWizardPage1
                    End If
                    LoadingSplash.Hide()
                ' Ends the background run: events are turned back on, Next on the install page is
                ' re-enabled and the splash is hidden.
                Case "FINISHED"
                    bEnableEvents = True
                    InstallWizardPage.AllowNext = True 'Habilitamos el boton 
                    LoadingSplash.Hide()
                Case Else
            End Select
        Catch ex As Exception
            MessageBox.Show(String.Format("CallBack_GralCallBack: {0}", ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "verificacion"
    '''<summary>
    ''' Verifica los requerimientos previos a la instalacion; se ejecuta en un hilo aparte.
    '''</summary>
    Private Sub VerificationRequirement()
        ' Runs on the callback thread. Name and version are copied into the installer before the
        ' check runs. If the check throws, verifyOK keeps its previous value.
        Try
            InstalProcess.SatelliteName = SatelliteName
            InstalProcess.SatelliteVersion = SatelliteVersion
            InstalProcess.VerifyRequirementstInstall()
            verifyOK = InstalProcess.VerifyComplete
        Catch ex As Exception
            MessageBox.Show(String.Format("VerificationRequirement: {0}", ex.Message), "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub

#End Region

#Region "installer"
    ''' <summary>
    ''' Descargamos el archivo
    ''' Creamos los respaldos
    ''' Descomprimimos y actualizamos archivos
    ''' Borramos archivos antiguos
    ''' </summary>
    Private Sub InstallSatellite()

        ' Runs on the callback thread. The installer reports its steps through PROGRESS events,
        ' and any exception here becomes an ERROR event, so the UI handles failures in one place.
        Try

            Dim TmpParam As New Classes.CLS_SatelliteInstaller.CLS_Processes.CLS_PathFiles(SatelliteName, oldVersion, SatelliteVersion)
            ' The update paths for this name and version pair are copied into PathFiles. The log
            ' path is kept for the completion summary.
            PathFiles.MainPath = TmpParam.MainPath
            PathLogFile = TmpParam.LogFullFileName
            PathFiles.DownloadFullFolderName = TmpParam.DownloadFullFolderName
            PathFiles.DownloadFullFileName = TmpParam.DownloadFullFileName
            PathFiles.BackupFullFolderName = TmpParam.BackupFullFolderName
            PathFiles.BackupFullFileName = TmpParam.BackupFullFileName

            ' The folder is the log path up to and including its last backslash. For example,
            ' C:\x\logs\a.log gives C:\x\logs\. A path with no backslash gives an empty string,
            ' CreateDirectory throws, and the error goes to the Catch.
            If Not Directory.Exists(TmpParam.LogFullFileName.Substring(0, TmpParam.LogFullFileName.LastIndexOf("\") + 1)) Then
                Directory.CreateDirectory(TmpParam.LogFullFileName.Substring(0, TmpParam.LogFullFileName.LastIndexOf("\") + 1))
            End If


            InstalProcess.KeepDownloadedFile = False

            InstalProcess.isInstallProcess = False
            InstalProcess.OnlyUpdateDlls = OnlyUpdateDlls

            Dim Produc = New Classes.CLS_SatelliteInstaller.CLS_ProductInfo() With {.Name = SatelliteName, .Version = oldVersion, .NewVersion = SatelliteVersion}
            InstalProcess.NewInstallSatellites(Produc)
            ' Set only after NewInstallSatellites returns. StatusStep may already have set Result
            ' to True when DeleteZip finished.
            Result = InstalProcess.installComplete

        Catch ex As Exception
            InstalProcess.CallBack.FireEvent(New CLS_BackgroundResponseInfo() _
                                                             With {.StepCustom = "ERROR", .StrValue = ex.Message})
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Leaving for the page at index 2 while verifyOK is False asks for confirmation. Answering No
    ''' keeps the wizard on the current page.
    ''' </summary>
    Private Sub InstallWizardControl_SelectedPageChanging(sender As Object, e As DevExpress.XtraWizard.WizardPageChangingEventArgs) Handles InstallWizardControl.SelectedPageChanging
        Try
            If e.Page.Equals(InstallWizardControl.Pages.Item(2)) Then
                If verifyOK = False Then
                    Dim respuesta = MessageBox.Show("La verificacion no termino correctamente. ¿Desea continuar apesar de ello?", "Informacion", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                    If respuesta = System.Windows.Forms.DialogResult.No Then
                        e.Cancel = True
                    End If
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub

    '''<summary>
    ''' Muestra el avance de cada paso
    '''</summary>
    '''<param name="Install">Objeto de tipo StatusStep que tiene el status de cada paso</param>
    Private Sub StatusStep(Install As Classes.CLS_SatelliteInstaller.StatusStep)
        Select Case Install.Status
            Case Classes.CLS_Process.StatusStepType._Error
                InstalProcess.CallBack.FireEvent(New CLS_BackgroundResponseInfo() _
                                                     With {.StepCustom = "ERROR", .MssgGral = Install.Message})
            Case Classes.CLS_Process.StatusStepType._Completed
                ' Success is recognised only when DeleteZip completes with a progress of 100. That
                ' sets Result and moves to the completion page with Cancel locked.
                If Install.CurrentStep = Classes.CLS_Process.StepTypeUpdate.DeleteZip AndAlso Install.ProgressAmount = 100 Then
                    InstallWizardPage.AllowNext = True
                    InstallWizardPage.AllowCancel = False
                    Result = True
                    InstallWizardControl.SelectedPage = CompletionWizardPage1
                End If
        End Select

        If isCancelled Then
            ' While a cancelled download is still in progress below 100, nothing is done yet.
            If Install.CurrentStep = Classes.CLS_Process.StepTypeUpdate.DownloadSatellite AndAlso Install.ProgressAmount <> 100 Then Return

            ' AndAlso binds tighter than OrElse. The wizard moves on when either a download step
            ' is reported with Result False, or any step message contains "[Revertido]".
            If Not Result AndAlso Install.CurrentStep = Classes.CLS_Process.StepTypeUpdate.DownloadSatellite _
                OrElse Not String.IsNullOrEmpty(Install.Message) AndAlso Install.Message.Contains("[Revertido]") Then
                InstallWizardPage.AllowNext = True
                InstallWizardControl.SelectedPage = CompletionWizardPage1
            End If

        End If
    End Sub

#Region "opciones de los asistentes"

    ''' <summary>
    ''' Keeps the installer's backup flag in step with the checkbox, including when Load sets
    ''' Checked from the configuration.
    ''' </summary>
    Private Sub doBackupCheckEdit_CheckedChanged(sender As Object, e As EventArgs) Handles doBackupCheckEdit.CheckedChanged
        Try
            InstalProcess.doBackup = doBackupCheckEdit.Checked
        Catch ex As Exception
            MessageBox.Show(String.Format("doBackupCheckEdit_CheckedChanged: {0}", ex.Message), "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub

#End Region

End Class
End Namespace
