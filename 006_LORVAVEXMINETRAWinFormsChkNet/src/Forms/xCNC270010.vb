' Runs a wizard that checks requirements for one satellite at one version and then installs it,
' showing each step's status in two grids. Load sets the titles, wires the installer's background
' callback to CallBack_GralCallBack, fills the verification table and picks the backup default
' from client configuration. Committing the welcome page starts VerificationRequirement through
' the callback, and its PROGRESS_REQUIREMENT events update DTVerify. A completed Dependence step
' moves to the install page. Committing the verify page builds DtInstall and starts
' InstallSatellite, whose PROGRESS events update DtInstall and may move to the completion page
' through StatusStep. InstalProcess, Result, isCancelled, IsProcessing and verifyOK are shared by
' the UI handlers and the worker methods.
Imports System.Threading

Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET
Imports LORVAVEX.MINETRA.WinForms.Chk_Net.Classes
Imports LORVAVEX.MINETRA.WinForms.Chk_Net.Classes.CLS_SatelliteInstaller
Imports LORVAVEX.MINETRA.WinForms.Chk_Net.Classes.CLS_Process
Imports LORVAVEX.EVRERA.Controls
Imports DevExpress.Data
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors


Namespace Forms
Public Class xCNC270010


#Region "Propiedades"
    ''' <summary>
    ''' Both name and version must be non-empty before the form loads, otherwise Load stops with a
    ''' message. They build the window title, the install paths and the verification request.
    ''' </summary>
    Public Property SatelliteName As String
    Public Property SatelliteVersion As String
    ''' <summary>
    ''' Given to InstalProcess as ProyectINFOInstall when the welcome page is committed, and passed
    ''' to InstallDependency when a dependency must be installed first.
    ''' </summary>
    Public Property ProyectName As LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo
    ''' <summary>
    ''' Only used on cancel while nothing is processing: when true and NameForm is set, NameForm is
    ''' closed together with this wizard.
    ''' </summary>
    Public Property EnableForm As Boolean
    Public Property NameForm As Form
#End Region
    Dim ProyectList As New List(Of CLS_SatelliteInstaller.CLS_ProjectInfo)
    Dim InstalProcess As New CLS_SatelliteInstaller
    Dim proyectINFO As New CLS_SatelliteInstaller.CLS_ProjectInfo
    ''' <summary>
    ''' Created in Load and hidden on every ERROR and FINISHED callback.
    ''' </summary>
    Dim LoadingSplash As CTRL_LoadingSplash
    ''' <summary>
    ''' Written by VerificationRequirement from InstalProcess.VerifyComplete and read when the
    ''' wizard moves to its third page.
    ''' </summary>
    Dim verifyOK As Boolean = False

    Public Installdependence As Boolean = False

    Dim ProcessClass As CLS_Process

    ''' <summary>
    ''' Full log file path set by InstallSatellite. PageValidating appends the file's lines to the
    ''' completion text when the file exists.
    ''' </summary>
    Private PathLogFile As String


    ''' <summary>
    ''' Set from installComplete after the install call, or set to true when the DeleteZip step
    ''' completes at 100. It decides which summary the completion page shows.
    ''' </summary>
    Public Result As Boolean = False
    ''' <summary>
    ''' Set when the install starts. Cancel then asks for confirmation and aborts instead of closing
    ''' the form.
    ''' </summary>
    Private IsProcessing As Boolean = False
    ''' <summary>
    ''' Set when the user confirms a cancel during processing. It suppresses error dialogs and lets
    ''' StatusStep move to the completion page.
    ''' </summary>
    Private isCancelled As Boolean = False

    ''' <summary>
    ''' Both tables are located by their ID column in the callback: DTVerify uses the verify step
    ''' value directly, and DtInstall uses the value mapped by stepInstall.
    ''' </summary>
    Dim DTVerify As DataTable

    Dim DtInstall As DataTable
    Private isDownloading As Boolean = False

    ''' <summary>
    ''' Passed to the installer and to FillDefaultSteps. When true it also skips the backup size
    ''' prompt.
    ''' </summary>
    Public Property OnlyUpdateDlls As Boolean = False

    ''' <summary>
    ''' Runs on the thread handed to CallBack.RunMethod. It copies name and version into the
    ''' installer before verifying, because the installer reads them from itself. Any exception is
    ''' shown in a message box instead of being raised.
    ''' </summary>
    Public Sub VerificationRequirement()
        Try

            InstalProcess.SatelliteName = SatelliteName
            InstalProcess.SatelliteVersion = SatelliteVersion


            InstalProcess.VerifyRequirementstInstall()


            verifyOK = InstalProcess.VerifyComplete
        Catch ex As Exception
            MessageBox.Show(String.Format("VerificationRequirement: {0}", ex.Message), "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

#Region "Procesos de Actualizacion"
    Private Sub InstallSatellite()
        Try
            ' The main, download folder and download file paths are copied into the shared
            ' PathFiles on CLS_Process, so they are reached through the class and not through this
            ' path instance.
            Dim path As New CLS_Processes.CLS_PathFiles(SatelliteName, "", SatelliteVersion)
            CLS_Process.PathFiles.MainPath = path.MainPath
            CLS_Process.PathFiles.DownloadFullFolderName = path.DownloadFullFolderName
            CLS_Process.PathFiles.DownloadFullFileName = path.DownloadFullFileName
            ' Keeps the log path up to and including its last backslash, e.g. "C:\Logs\sat.log"
            ' gives "C:\Logs\". A path with no backslash gives an empty string, and creating that
            ' directory throws into the catch below.
            If Not IO.Directory.Exists(path.LogFullFileName.Substring(0, path.LogFullFileName.LastIndexOf("\") + 1)) Then
                IO.Directory.CreateDirectory(path.LogFullFileName.Substring(0, path.LogFullFileName.LastIndexOf("\") + 1))
            End If

            PathLogFile = path.LogFullFileName
            ' Flags are set before NewInstallSatellites, which receives only the name and the new
            ' version through CLS_ProductInfo.
            InstalProcess.KeepDownloadedFile = False
            InstalProcess.isInstallProcess = True
            InstalProcess.OnlyUpdateDlls = OnlyUpdateDlls


            Dim NewSatellite As New CLS_ProductInfo
            NewSatellite.Name = SatelliteName
            NewSatellite.NewVersion = SatelliteVersion
            InstalProcess.NewInstallSatellites(NewSatellite)

            ' Read after NewInstallSatellites returns, so Result reflects the installer's own
            ' completion flag.
            Result = InstalProcess.installComplete

        Catch ex As Exception
            ' Exceptions are raised again as an ERROR callback so the UI handler shows them and
            ' moves to the completion page, unless the user cancelled.
            InstalProcess.CallBack.FireEvent(New LORVAVEX.EVRERA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "ERROR", .MssgGral = ex.Message})
        End Try
    End Sub


    Private Function canContinue(ByVal LastStep As CLS_Process.StepType) As Boolean
        Try
            canContinue = True
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Maps an update step to its row ID in DtInstall: UnzipSatellite→3, MoveFiles→4, BackupDB→5,
    ''' CHK→6, DeleteZip→7. Any other step uses its own enum value as the ID, so a MoveFiles
    ''' progress event updates the row where ID=4.
    ''' </summary>
    Private Function stepInstall(ByVal Install As StatusStep) As Integer
        Select Case Install.CurrentStep
            Case CLS_Process.StepTypeUpdate.UnzipSatellite
                Return 3
            Case CLS_Process.StepTypeUpdate.MoveFiles
                Return 4
            Case CLS_Process.StepTypeUpdate.BackupDB
                Return 5
            Case CLS_Process.StepTypeUpdate.CHK
                Return 6
            Case CLS_Process.StepTypeUpdate.DeleteZip
                Return 7
            Case Else
                Return Install.CurrentStep
        End Select

    End Function

    ''' <summary>
    ''' Reacts to an install step after its grid row is updated. An _Error status is fired again as
    ''' an ERROR event. A _Completed status ends the install only for DeleteZip at 100 percent,
    ''' which enables Next, blocks cancel, sets Result and jumps to the completion page.
    ''' </summary>
    Private Sub StatusStep(ByVal Install As StatusStep)
        Select Case Install.Status
            Case CLS_Process.StatusStepType._Error
                InstalProcess.CallBack.FireEvent(New LORVAVEX.EVRERA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "ERROR", .MssgGral = Install.Message})
            Case CLS_Process.StatusStepType._Completed
                If Install.CurrentStep = CLS_Process.StepTypeUpdate.DeleteZip AndAlso Install.ProgressAmount = 100 Then
                    InstallWizardPage.AllowNext = True
                    InstallWizardPage.AllowCancel = False
                    Result = True
                    InstallWizardControl.SelectedPage = CompletionWizardPage1
                End If
        End Select

        'verificamos si se hizo presionado la cancelación.
        If isCancelled Then
            ' After a cancel, nothing happens while the download step is still below 100.
            ' Otherwise the wizard jumps to the completion page when the download step reports
            ' with no Result yet, or when any step message contains "[Revertido]".
            If Install.CurrentStep <> CLS_Process.StepTypeUpdate.DownloadSatellite OrElse Install.ProgressAmount = 100 Then
                '--Verificamos si el paqute se descargo para el unzip
                If Not Result AndAlso Install.CurrentStep = CLS_Process.StepTypeUpdate.DownloadSatellite OrElse (Not String.IsNullOrEmpty(Install.Message) AndAlso Install.Message.Contains("[Revertido]")) Then

                    '--habilitamos la reversa.
                    InstallWizardPage.AllowNext = True
                    InstallWizardControl.SelectedPage = CompletionWizardPage1
                End If
            End If
        End If

    End Sub
#End Region

#Region "Wizard"


    ''' <summary>
    ''' Each label's designer text is used as a format string, e.g. {0} in the welcome text becomes
    ''' the satellite name. The empty name or version check runs after the labels are formatted, so
    ''' a failure skips the callback wiring and everything after it.
    ''' </summary>
    Private Sub xCNC270010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Text = String.Format("{0}{1} [{2}]", "Asistente de Instalación ", Me.SatelliteName, Me.SatelliteVersion)
            InstallWizardControl.Text = InstallWizardControl.Text.Replace("Producto", String.Format("{0} [{1}]", Me.SatelliteName, Me.SatelliteVersion))
            FormNameBarStaticItem.Caption = Me.Name
            InstallWizardControl.NextText = "Instalar"
            WelcomeLabelControl.Text = String.Format(WelcomeLabelControl.Text, Me.SatelliteName)

            CompletationLabelControl.Text = String.Format(CompletationLabelControl.Text, Me.SatelliteName, Me.SatelliteVersion)

            If String.IsNullOrEmpty(Me.SatelliteName) OrElse String.IsNullOrEmpty(Me.SatelliteVersion) Then
                Throw New Exception("No se recibieron el satelite y version a instalar.")
            End If

            ' The callback must exist and have its handler attached before any RunMethod call.
            ' Verification, the verify button and the install all run through it.
            InstalProcess.CallBack = New LORVAVEX.EVRERA.BackgroundTask.CLS_BackgroundCallBack
            AddHandler InstalProcess.CallBack.GralCallBack, AddressOf CallBack_GralCallBack
            LoadingSplash = New CTRL_LoadingSplash(Me, CTRL_LoadingSplash.eLoadingType.General, DevExpress.Utils.HorzAlignment.Default)

            ' Assigned to the shared property on CLS_Process before FillDefaultStepsVerify builds
            ' the verification table.
            CLS_Process.StatusImageCollection = Me.StatusImageCollection

            DTVerify = CLS_Process.FillDefaultStepsVerify()

            VerifyGridControl.DataSource = DTVerify
            ' Sets the backup default. Nunca means no backup and Siempre means always back up.
            ' PorDia backs up unless the project's ebook database was last backed up today: a
            ' backup earlier today leaves the box unchecked, and one yesterday checks it. With no
            ' config, the defaults are left unchanged.
            Dim doBackupFrecuency As New LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_ClientConfiguration()
            Dim config = doBackupFrecuency.GetConfig()
            If config IsNot Nothing Then
                Select Case config.BackupFrecuency

                    Case CoreFoundation.Welravia.EntityObjects.CLS_WelraviaConfigurationInfo.backupsFrecuency.Nunca
                        doBackupCheckEdit.Checked = False
                        ' doBackup is set explicitly because CheckedChanged fires only when the
                        ' checked state actually changes.
                        InstalProcess.doBackup = False
                    Case CoreFoundation.Welravia.EntityObjects.CLS_WelraviaConfigurationInfo.backupsFrecuency.Siempre
                        doBackupCheckEdit.Checked = True
                        InstalProcess.doBackup = True
                    Case CoreFoundation.Welravia.EntityObjects.CLS_WelraviaConfigurationInfo.backupsFrecuency.PorDia
                        Dim serviceProxy As New CoreFoundation.Chk_Net.BusinessLayer.CLS_LicenseServiceProxy
                        serviceProxy.LicenseServiceActive()
                        ' CInt throws when ProjectCode is not numeric, and the Load catch then
                        ' shows the error.
                        Dim _projectInfo = serviceProxy.GetProject(CInt(PROCNASA.GLOBAL.CONFIG.ProjectCode))
                        If PROCNASA.DataAccess.SqlHelper.VerifyLastBackup(_projectInfo.EbookDatabase).Date = Date.Now.Date Then
                            doBackupCheckEdit.Checked = False
                            InstalProcess.doBackup = False
                        Else
                            doBackupCheckEdit.Checked = True
                            InstalProcess.doBackup = True
                        End If
                End Select
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("xCNC270010_Load: {0}", ex.Message), "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

#Region "Pagina de Bienvenida Install"
    ''' <summary>
    ''' Leaving the welcome page blocks going back from the verify page, passes the project info and
    ''' starts the requirement check through the callback.
    ''' </summary>
    Private Sub WelcomeWizardPage1_PageCommit(ByVal sender As Object, ByVal e As EventArgs) Handles WelcomeWizardPage1.PageCommit
        Try
            InstallWizardControl.NextText = "Instalar"
            InstallWizardControl.FinishText = "Finalizar"
            VerifyWizardPage.AllowBack = False
            InstalProcess.ProyectINFOInstall = ProyectName
            InstalProcess.CallBack.RunMethod(New Threading.Thread(Sub() VerificationRequirement()))
        Catch ex As Exception
            ' A failure here allows cancel on the install page again, so the user can still leave.
            InstallWizardPage.AllowCancel = True
            MessageBox.Show(String.Format("WelcomeWizardPage1_PageCommit: {0}", ex.Message), "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
#End Region

#Region "Pagina de Final de INstall"
#End Region
    Private Sub CompletionWizardPage1_PageCommit(ByVal sender As Object, ByVal e As EventArgs) Handles CompletionWizardPage1.PageCommit

    End Sub


    ''' <summary>
    ''' e.Cancel stops the wizard's own cancel handling so this handler decides. While processing, a
    ''' confirmed cancel only aborts the callback, and the later ERROR or StatusStep events move to
    ''' the completion page. Otherwise the form closes, together with NameForm when EnableForm is
    ''' set.
    ''' </summary>
    Private Sub InstallWizardControl_CancelClick(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles InstallWizardControl.CancelClick
        Try
            e.Cancel = True
            If IsProcessing Then
                Dim message = "El proceso de instalación está en curso, esta seguro que desea cancelarlo." & vbNewLine & "Terminado el paso actual se revertira los cambios y a continuación se cerrará el asistente."
                If MessageBox.Show(message, "Confirmacion de cancelacion.", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                    isCancelled = True
                    InstallWizardPage.AllowCancel = False
                    InstalProcess.CallBack.Abort()


                End If
            Else
                If EnableForm AndAlso NameForm IsNot Nothing Then
                    NameForm.Close()
                End If
                Me.Close()
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("InstallWizardControl_CancelClick: {0}", ex.Message), "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub xCNC270010_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Try



            Dim currentProcess As Object = New Process
            Dim targetName As String = IIf(SatelliteName = "Zalbeno", "ChkZalbeno", SatelliteName)

            For Each currentProcess In Process.GetProcesses
                If currentProcess.ProcessName = targetName Then

                End If
            Next
        Catch ex As Exception
            Console.WriteLine(String.Format("xCNC270010_FormClosing: {0}", ex.Message))
        End Try


    End Sub

#End Region

#Region "Pagina Verificar"

    ''' <summary>
    ''' Verification is restarted only when no worker thread exists or the previous one has ended,
    ''' so two runs never update DTVerify at the same time.
    ''' </summary>
    Private Sub VerifySimpleButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles VerifySimpleButton.Click
        Try
            If IsNothing(InstalProcess.CallBack.ThreadToRun) OrElse Not InstalProcess.CallBack.ThreadToRun.IsAlive Then
                InstalProcess.CallBack.RunMethod(New Threading.Thread(Sub() VerificationRequirement()))
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("VerifySimpleButton_Click: {0}", ex.Message), "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Starts the install. When a backup is planned, not limited to DLLs, and backupSize is at
    ''' least 5, the user is asked first; for example, a size of 7 shows the prompt, and No turns
    ''' the backup off. The step table is then built from the final OnlyUpdateDlls and doBackup
    ''' values.
    ''' </summary>
    Private Sub VerifyWizardPage_PageCommit(ByVal sender As Object, ByVal e As EventArgs) Handles VerifyWizardPage.PageCommit
        Try

            '--Verificamos si incluira el respaldo
            If InstalProcess.doBackup AndAlso Not Me.OnlyUpdateDlls AndAlso InstalProcess.backupSize >= 5 Then
                Dim resultBackupMessage = MessageBox.Show(String.Format("El respaldo de la base de datos ocupara {0} Gigabytes, ¿Desea realizar el respaldo?", InstalProcess.backupSize),
                                                          "Informacion", MessageBoxButtons.YesNo, MessageBoxIcon.Information)

                If resultBackupMessage = DialogResult.No Then
                    InstalProcess.doBackup = False
                End If
            End If

            ' Set before the worker starts so any cancel from now on asks for confirmation.
            IsProcessing = True
            InstallWizardControl.NextText = "Siguiente"
            DtInstall = CLS_Process.FillDefaultSteps(OnlyUpdateDlls, InstalProcess.doBackup)
            ProcessGridControl.DataSource = DtInstall

            ' Next stays disabled until FINISHED arrives or StatusStep sees DeleteZip complete.
            InstallWizardPage.AllowNext = False

            InstalProcess.CallBack.RunMethod(New Threading.Thread(Sub() InstallSatellite()))

        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Pagina Status Install"
    ''' <summary>
    ''' Guards entry to the page at index 2: if verification did not finish, the user must confirm,
    ''' and No cancels the page change.
    ''' </summary>
    Private Sub InstallWizardControl_SelectedPageChanging(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageChangingEventArgs) Handles InstallWizardControl.SelectedPageChanging
        Try
            If e.Page.Equals(InstallWizardControl.Pages(2)) Then
                If Not verifyOK Then

                    Dim VerResult = MessageBox.Show("La verificacion no termino correctamente. ¿Desea continuar apesar de ello?", "Informacion", MessageBoxButtons.YesNo, MessageBoxIcon.Information)

                    If VerResult = DialogResult.No Then
                        e.Cancel = True
                    End If

                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' When install did not succeed, the completion text is replaced with a cancelled or an
    ''' incomplete heading using size markup, with {0} set to the satellite name. The log lines are
    ''' then appended as "text␠", two newlines, "Procesos realizados", a newline, and one log line
    ''' per line.
    ''' </summary>
    Private Sub InstallWizardPage_PageValidating(ByVal sender As Object, ByVal e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles InstallWizardPage.PageValidating
        Try
            '--desabilitamos el boton cancelar 
            CompletionWizardPage1.AllowCancel = False
            '--verificamos si hubo un problema para completar el proceso.
            If Not Result Then

                Dim completationtext As String = String.Empty
                If isCancelled Then
                    completationtext = "<size=12>Instalación cancelada.<br><size=8>El proceso de instalación de {0}, fue interrumpido por el usuario <br>a continuación se muestra un resumen de las acciones realizadas."
                Else
                    completationtext = "<size=12>Instalación incompleta.<br><size=8>El proceso de instalación de {0}, no se pudo completar correctamente <br>a continuación se muestra un resumen de las acciones realizadas.  "
                End If

                CompletationLabelControl.Text = String.Format(completationtext, SatelliteName)
            End If
            If IO.File.Exists(PathLogFile) Then
                CompletationLabelControl.Text = String.Format("{0} {1}{1}Procesos realizados{1}{2}", CompletationLabelControl.Text, vbNewLine, String.Join(vbNewLine, IO.File.ReadAllLines(PathLogFile)))
            End If
        Catch ex As Exception
        End Try

    End Sub
#End Region

#Region "CallBack"

    ''' <summary>
    ''' Dispatches on StepCustom: BEGIN, PROGRESS, PROGRESS_REQUIREMENT, ERROR and FINISHED. Other
    ''' values are ignored. Any exception raised in a branch is shown as an error dialog.
    ''' </summary>
    Private Sub CallBack_GralCallBack(ByVal sender As Object, ByVal e As LORVAVEX.EVRERA.BackgroundTask.CLS_BackgroundResponse)
        Try
            Select Case e.Response.StepCustom

                Case "BEGIN"
                    bEnableEvents = False
                Case "PROGRESS"
                    If Not e.Response.Obj Is Nothing Then

                        Dim ObjectStep As StatusStep = TryCast(e.Response.Obj, StatusStep)
                        If Not ObjectStep Is Nothing Then
                            Dim Filtro As String = String.Empty
                            ' The filter has the form "ID=4". Only the first matching row is
                            ' updated, and when no row matches StatusStep still runs.
                            Dim stepInstaller As Integer = stepInstall(ObjectStep)

                            Filtro = String.Format("{0}={1}", "ID", stepInstaller)

                            Dim Lista As DataRow() = DtInstall.Select(Filtro)

                            If Lista IsNot Nothing AndAlso Lista.Count > 0 Then
                                With Lista(0)
                                    .BeginEdit()
                                    .Item("Estatus") = GetImageFromCollection(ObjectStep.Status)
                                    ' A negative ProgressAmount and a Nothing Message leave the
                                    ' existing cell values unchanged.
                                    If Not ObjectStep.ProgressAmount < 0 Then .Item("Proceso") = ObjectStep.ProgressAmount
                                    If Not ObjectStep.Message Is Nothing Then .Item("Mensaje") = ObjectStep.Message
                                    .EndEdit()
                                End With
                            End If

                            StatusStep(ObjectStep)
                        End If
                    End If

                Case "PROGRESS_REQUIREMENT"
                    '--Verificamos los requermientos
                    Dim ObjectVerifyStep As StatusVerifyStep = TryCast(e.Response.Obj, StatusVerifyStep)
                    If Not ObjectVerifyStep Is Nothing Then
                        Dim Filtro As String = String.Empty
                        ' Verify steps are not remapped: the enum value itself is the row ID.
                        Filtro = String.Format("{0}={1}", "ID", CInt(ObjectVerifyStep.CurrentStep))

                        Dim Lista As DataRow() = DTVerify.Select(Filtro)

                        If Lista IsNot Nothing AndAlso Lista.Count > 0 Then
                            With Lista(0)
                                .BeginEdit()
                                .Item("Estatus") = GetImageFromCollection(ObjectVerifyStep.Status)
                                ' The message is trimmed without a null check, so a Nothing
                                ' message ends up in the outer catch.
                                .Item("Mensaje") = ObjectVerifyStep.Message.Trim()
                                .EndEdit()
                            End With
                        End If
                        ' Only the Dependence step can enable Next on the verify page. Every other
                        ' verify step disables it again.
                        If ObjectVerifyStep.CurrentStep = CLS_Process.VerifySteps.Dependence Then
                            '---Ejecutamos el proceso de dependencia.

                            If ObjectVerifyStep.Status = CLS_Process.StatusStepType._Error Then

                                VerifyWizardPage.AllowNext = False

                                ' OK hides the wizard and installs the missing dependency, passing
                                ' this form along. Cancel closes the wizard.
                                Dim StrMessage = MessageBox.Show(ObjectVerifyStep.Message, "Información", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)

                                If StrMessage = System.Windows.Forms.DialogResult.OK Then

                                    Dim proc As New CLS_Processes
                                    Me.Hide()
                                    proc.InstallDependency(ProyectName, ObjectVerifyStep.ProductName, Me, True)


                                Else
                                    MessageBox.Show("Instalación cancelada, A continuación se cerrará el proceso de instalación.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    Me.Close()
                                End If



                            Else
                                VerifyWizardPage.AllowNext = True
                                If ObjectVerifyStep.Status = CLS_Process.StatusStepType._Completed Then
                                    ' The wizard jumps to the install page. The commit handler is
                                    ' called directly only when the jump started from the verify
                                    ' page and was not cancelled by the SelectedPageChanging
                                    ' guard, so the install starts without the user pressing Next.
                                    Dim FromVerifyPage As Boolean = InstallWizardControl.SelectedPage Is VerifyWizardPage
                                    InstallWizardControl.SelectedPage = InstallWizardPage
                                    If FromVerifyPage AndAlso InstallWizardControl.SelectedPage Is InstallWizardPage Then VerifyWizardPage_PageCommit(VerifyWizardPage, EventArgs.Empty)
                                End If
                            End If
                        Else

                            VerifyWizardPage.AllowNext = False
                        End If
                    End If

                Case "ERROR"


                    bEnableEvents = True

                    ' No dialog is shown for an aborted thread ("Subproceso anulado") or after a
                    ' cancel. Otherwise MssgGral is shown, or StrValue when MssgGral is empty, and
                    ' the wizard moves to the completion page. The splash is hidden in every case.
                    If (e.Response.StrValue Is Nothing OrElse Not e.Response.StrValue.Contains("Subproceso anulado")) AndAlso Not isCancelled Then
                        MessageBox.Show(If(String.IsNullOrEmpty(e.Response.MssgGral), e.Response.StrValue, e.Response.MssgGral), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        InstallWizardPage.AllowCancel = False
                        InstallWizardControl.SelectedPage = CompletionWizardPage1
                    End If
                    LoadingSplash.Hide()
                Case "FINISHED"
                    bEnableEvents = True

                    ' FINISHED is the signal that lets the user leave the install page.
                    InstallWizardPage.AllowNext = True
                    LoadingSplash.Hide()
            End Select


        Catch ex As Exception
            MessageBox.Show(String.Format("CallBack_GralCallBack: {0}", ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Keeps the installer flag in step with the checkbox, including the changes made in Load, so
    ''' the verify page commit reads the current choice.
    ''' </summary>
    Private Sub doBackupCheckEdit_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles doBackupCheckEdit.CheckedChanged
        Try
            InstalProcess.doBackup = doBackupCheckEdit.Checked
        Catch ex As Exception
            MessageBox.Show(String.Format("doBackupCheckEdit_CheckedChanged: {0}", ex.Message), "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub InstallWizardControl_Click(sender As Object, e As EventArgs) Handles InstallWizardControl.Click

    End Sub
End Class
End Namespace
