' Lists the installable programs in a DevExpress layout grid and lets the user install, update,
' uninstall and register serial keys for each one against the current Project. LoadData binds the
' product list, then GetActualAssemblies and GetActualSerialKeys fill per-row state (installed,
' server version, update flag, serial key) from the registered satellite records. The hyperlink
' click handlers read that state from the focused row to pick a wizard dialog, and they refresh
' the row when it reports success. Updating the main program runs in the background: a worker
' thread downloads and unpacks a helper package and reports steps through a shared callback
' object, and the UI handler then launches the helper executable. The shared bEnableEvents flag
' keeps a handler from running while another one is busy.
#Region "Importaciones"
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.DataLayer
Imports System.IO
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Controls
Imports LORVAVEX.MINETRA.WinForms.Chk_Net.Classes
Imports CLS_SatelliteInfo = LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects.CLS_SatelliteInfo
Imports LORVAVEX.MINETRA.WinForms.Chk_Net.Forms
Imports Ionic.Zip
#End Region

Namespace Controls
''' <summary>
''' Grid cells act as the working state. IsInstalled, HasUpdate, SerialKey and the link-text columns
''' decide which branch a click handler takes, so code that writes them changes what later clicks
''' do.
''' </summary>
Public Class DownloadSatellitesXtraUserControl
#Region "Variables de la Web"
    Private Const WebServiceUser As String = "webservice_user"
    Private Const WebServicePass As String = "<web-service-password>"
    ''' <summary>
    ''' Ends up as ProductUrl of the serial-key registration dialog.
    ''' </summary>
    Private Const urlCompararLicencias As String = "www.vendor.example/compralicencias/"
    ''' <summary>
    ''' Both are fetched by the background update: the zip holds the helper package, and the first
    ''' line of the text file holds the latest published helper version.
    ''' </summary>
    Private Const UrlChkVersion As String = "http://www.vendor.example/downloads/ChkVersion.zip"
    Private Const UrlChkVersionTxt As String = "http://www.vendor.example/downloads/ChkVersion.txt"
#End Region

#Region "Declaraciones de Variables"
    ''' <summary>
    ''' Lets the Load handler do its work on the first Load event only.
    ''' </summary>
    Private bStart As Boolean = True
    ''' <summary>
    ''' Guards against re-entry. Each handler clears it on entry and sets it again in its Finally
    ''' block, so clicks that arrive while another handler is busy are ignored. During a background
    ''' update the BEGIN step clears it, and ERROR or FINISHED set it again.
    ''' </summary>
    Private bEnableEvents As Boolean = True
    Public UpdateSatelite As Boolean = False
    ''' <summary>
    ''' RunUpdateMinetra replaces it with a new instance on each run. The worker thread fires its
    ''' steps through it and CallBack_GralCallBack receives them.
    ''' </summary>
    Private CallBack As PROCNASA.BackgroundTask.CLS_BackgroundCallBack
    ''' <summary>
    ''' Created for each update run over the parent form. It is shown on BEGIN and hidden on ERROR
    ''' or FINISHED.
    ''' </summary>
    Private LoadingSplash As PROCNASA.Controls.CTRL_LoadingSplash
#End Region
#Region "Propiedades"
    Private m_Project As MINETRA.CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo

    ''' <summary>
    ''' Every action needs it. The GetActual methods derive CONFIG from it, and the install and
    ''' register handlers refuse to run while it is Nothing.
    ''' </summary>
    Public Property Project As MINETRA.CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo
        Get
            Return Me.m_Project
        End Get
        Set(ByVal value As MINETRA.CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo)
            Me.m_Project = value
        End Set
    End Property
    ''' <summary>
    ''' May be Nothing. The install path creates and activates one on demand before it registers a
    ''' serial key, while the serial-key dialogs receive it as it is.
    ''' </summary>
    Public Property LicenseServiceProxy As MINETRA.CoreFoundation.Chk_Net.BusinessLayer.CLS_LicenseServiceProxy
#End Region

    Private Sub DownloadSatellitesXtraUserControl_Load(sender As Object, e As EventArgs) Handles Me.Load
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                ' Failures are written to the Application event log under the source ChkNet and
                ' also shown to the user. Finally clears the status text and restores the cursor
                ' and the flag even when loading fails.
                Try
                    Call LoadData()
                Catch ex As Exception
                    Dim strMessage As String = String.Format("DownloadSatellitesXtraUserControl_Load: {0}", ex.Message)
                    Call PROCNASA.BusinessLayer.CLS_EventLog.WriteToEventLog(strMessage, "ChkNet", EventLogEntryType.[Error], "Application")
                    MessageBox.Show(strMessage)
                Finally
                    Call Me.SetProgramMessage("")
                    bEnableEvents = True
                    Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Three cases come from the focused row. Installed with HasUpdate opens the update wizard;
    ''' installed without an update does nothing; not installed leads to an optional serial-key
    ''' dialog and then the install wizard. On success the row cells are edited in place instead of
    ''' reloading the grid.
    ''' </summary>
    Private Sub VerifyRepositoryItemHyperLinkEdit_Click(sender As Object, e As EventArgs) Handles VerifyRepositoryItemHyperLinkEdit.Click
        If bEnableEvents Then
            bEnableEvents = False
            Try
                If (Project IsNot Nothing) Then
                    If (SatellitesLayoutView.GetFocusedRow() IsNot Nothing) Then
                        If CBool(SatellitesLayoutView.GetFocusedRowCellValue(IsInstalledLayoutViewColumn)) Then 'Esta instalado
                            If CBool(SatellitesLayoutView.GetFocusedRowCellValue(HasUpdateLayoutViewColumn)) Then
                                Call SetProgramMessage(String.Format("Ejecutando asistente de actualizacion {0}...", SatellitesLayoutView.GetFocusedRowCellValue(AssemblyNameLayoutViewColumn)))
                                Dim IsUpdate As Boolean
                                ' For the main-program row the update is only started here and
                                ' continues on a background thread. IsUpdate therefore stays
                                ' False, and this handler leaves the row unchanged.
                                If SatellitesLayoutView.GetFocusedRowCellValue(AssemblyNameLayoutViewColumn) = "Minetra" Then

                                    RunUpdateMinetra()
                                Else
                                    Dim sateliteBAL As New CLS_SatelliteBAL()
                                    Dim SateliteName As String = CStr(SatellitesLayoutView.GetFocusedRowCellValue(AssemblyNameLayoutViewColumn))
                                    Dim oSatelite As CLS_SatelliteInfo = sateliteBAL.GetSatellite(SateliteName)
                                    Dim NewVersion As String = CStr(SatellitesLayoutView.GetFocusedRowCellValue(NewVersionLayoutViewColumn))
                                    Dim OldVersion As String = CStr(SatellitesLayoutView.GetFocusedRowCellValue(AssemblyVersionLayoutViewColumn))
                                    ' OnlyUpdateDlls is True when the version already registered
                                    ' for the satellite equals the grid's new version, for example
                                    ' registered "2.3" and new "2.3". GetSatellite must return a
                                    ' record here; a Nothing result makes reading Version throw,
                                    ' and the outer Catch shows the error.
                                    Dim UpdateDlls As Boolean = String.Equals(NewVersion, oSatelite.Version)
                                    Using xCNC280010 As New xCNC280010
                                        xCNC280010.ProyectInfo = Me.Project
                                        xCNC280010.SatelliteName = SateliteName
                                        xCNC280010.SatelliteVersion = NewVersion
                                        xCNC280010.oldVersion = OldVersion
                                        xCNC280010.OnlyUpdateDlls = UpdateDlls
                                        xCNC280010.ShowDialog()
                                        IsUpdate = xCNC280010.Result
                                    End Using
                                End If

                                ' After a successful update the row is marked up to date, the
                                ' verify link text is cleared, the installed version takes the new
                                ' version, and that version is registered for the satellite.
                                If IsUpdate Then
                                    SatellitesLayoutView.SetFocusedRowCellValue(HasUpdateLayoutViewColumn, Not IsUpdate)
                                    SatellitesLayoutView.SetFocusedRowCellValue(VerifyLayoutViewColumn, "")
                                    SatellitesLayoutView.SetFocusedRowCellValue(AssemblyVersionLayoutViewColumn, SatellitesLayoutView.GetFocusedRowCellValue(NewVersionLayoutViewColumn))
                                    Dim sateliteBAL As New CLS_SatelliteBAL
                                    sateliteBAL.RegisterSatellite(CStr(SatellitesLayoutView.GetFocusedRowCellValue(AssemblyNameLayoutViewColumn)), CStr(SatellitesLayoutView.GetFocusedRowCellValue(NewVersionLayoutViewColumn)))
                                End If
                            End If
                        Else
                            ' Starts as True so that a row which already shows a serial key goes
                            ' straight to the install wizard with OnlyUpdateDlls set.
                            ' GetActualSerialKeys writes the key, or the demo text, for every
                            ' registered satellite.
                            Dim UpdateDlls As Boolean = True
                            Dim SerialKeySat As String = ""
                            'Buscamos la instalación
                            Dim strSerialKey As String = SatellitesLayoutView.GetFocusedRowCellValue(SerialKeyLayoutViewColumn).ToString.Trim
                            Dim strProgramCode As String = CStr(SatellitesLayoutView.GetFocusedRowCellValue(AssemblyNameLayoutViewColumn))
                            ' An empty key cell means no satellite record matched this row. A full
                            ' install follows, and the user first chooses between a serial key and
                            ' an activation code in the dialog.
                            If String.IsNullOrEmpty(strSerialKey) Then
                                If strProgramCode.ToUpper.Equals("MINETRACORP") Then
                                    ' This program code may be installed only when
                                    ' CanInstallMinetraCorp returns True. The Return still runs
                                    ' the Finally block, so the flag and the cursor are restored.
                                    If Not CanInstallMinetraCorp() Then
                                        MessageBox.Show("Solo se permite la instalación de MinetraCorp en un proyecto por licencia.", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        Return
                                    End If
                                End If
                                UpdateDlls = False
                                'Verificamos que primero introduzcan si tienen un Serial Key o bien un código de activación
                                Using xCNC250010 As New xCNC250010 With {.LicenseServiceProxy = Me.LicenseServiceProxy, .Text = String.Format("Instalación de {0}", SatellitesLayoutView.GetFocusedRowCellValue(AssemblyNameLayoutViewColumn))}
                                    xCNC250010.InstructionsLabelControl.Text = "¿Especifique como quiere instalar este programa predefinido?"
                                    xCNC250010.ValidateSatelliteSerialKeyXtraUserControl1.ProgramCode = strProgramCode
                                    xCNC250010.ValidateSatelliteSerialKeyXtraUserControl1.ProductUrl = SatellitesLayoutView.GetFocusedRowCellValue(MoreInfoUrlLayoutViewColumn).ToString()
                                    ' Cancel aborts the install. OK with an invalid key continues
                                    ' with an empty SerialKeySat, so no key gets registered
                                    ' afterwards.
                                    If xCNC250010.ShowDialog(FindForm()) = DialogResult.OK Then
                                        If xCNC250010.ValidateSatelliteSerialKeyXtraUserControl1.IsValid Then
                                            SerialKeySat = xCNC250010.SerialKey
                                        End If
                                    Else
                                        Return
                                    End If
                                End Using
                            End If
                            Call SetProgramMessage(String.Format("Ejecutando asistente de instalación {0}...", strProgramCode))
                            ' Lets the status message paint before the modal wizard takes over.
                            Application.DoEvents()
                            Dim IsInstall As Boolean
                            Using xCNC270010 As New xCNC270010
                                xCNC270010.ProyectName = Me.Project
                                xCNC270010.SatelliteName = strProgramCode
                                xCNC270010.SatelliteVersion = CStr(SatellitesLayoutView.GetFocusedRowCellValue(NewVersionLayoutViewColumn))
                                xCNC270010.OnlyUpdateDlls = UpdateDlls
                                xCNC270010.ShowDialog()
                                IsInstall = xCNC270010.Result
                            End Using

                            ' Applies the same row refresh as the update branch, then registers
                            ' the program, its serial key and its product entry.
                            If IsInstall Then
                                SatellitesLayoutView.SetFocusedRowCellValue(IsInstalledLayoutViewColumn, IsInstall)
                                SatellitesLayoutView.SetFocusedRowCellValue(VerifyLayoutViewColumn, "")
                                SatellitesLayoutView.SetFocusedRowCellValue(AssemblyVersionLayoutViewColumn, SatellitesLayoutView.GetFocusedRowCellValue(NewVersionLayoutViewColumn))
                                'Registramos en el servidor
                                Dim sateliteBAL As New CLS_SatelliteBAL
                                sateliteBAL.RegisterSatellite(CStr(SatellitesLayoutView.GetFocusedRowCellValue(AssemblyNameLayoutViewColumn)), CStr(SatellitesLayoutView.GetFocusedRowCellValue(NewVersionLayoutViewColumn)))
                                'Registramos el serial key en el servidor
                                If Not String.IsNullOrEmpty(SerialKeySat) Then
                                    ' Created lazily because the property may be unset.
                                    ' LicenseServiceActive is called before its first use.
                                    If LicenseServiceProxy Is Nothing Then
                                        LicenseServiceProxy = New CLS_LicenseServiceProxy()
                                        LicenseServiceProxy.LicenseServiceActive()
                                    End If
                                    ' The key is recorded twice: with the license service under
                                    ' the project's Id, and through CLS_SatelliteBAL.
                                    LicenseServiceProxy.RegisterSatelliteSerialKey(Me.Project.Id, CStr(SatellitesLayoutView.GetFocusedRowCellValue(AssemblyNameLayoutViewColumn)), SerialKeySat)
                                    sateliteBAL.RegisterSatelliteSerialKey(CStr(SatellitesLayoutView.GetFocusedRowCellValue(AssemblyNameLayoutViewColumn)), SerialKeySat)
                                End If
                                ' Copies the four database connection settings from a freshly read
                                ' corporate configuration into the global CONFIG_CORP. The product
                                ' entry is saved only when a server name is present. Any failure
                                ' here is only written to the console and does not undo the
                                ' install.
                                Try
                                    'Registramos en el servidor el producto nuevo
                                    Dim intOldProjectCode As Integer = CONFIG.ProjectCode
                                    Dim ConfigCorp As PROCNASA.BusinessLayer.CLS_ConfigCorp = PROCNASA.[GLOBAL].CONFIG_CORP
                                    ConfigCorp = New PROCNASA.BusinessLayer.CLS_ConfigCorp("MinetraCorp")
                                    ConfigCorp.Read()
                                    PROCNASA.[GLOBAL].CONFIG_CORP.DbMinetraDataBase = ConfigCorp.DbMinetraDataBase
                                    PROCNASA.[GLOBAL].CONFIG_CORP.DbMinetraPassword = ConfigCorp.DbMinetraPassword
                                    PROCNASA.[GLOBAL].CONFIG_CORP.DbMinetraServer = ConfigCorp.DbMinetraServer
                                    PROCNASA.[GLOBAL].CONFIG_CORP.DbMinetraUser = ConfigCorp.DbMinetraUser

                                    If Not String.IsNullOrWhiteSpace(PROCNASA.[GLOBAL].CONFIG_CORP.DbMinetraServer) Then
                                        Dim ProductoSatelliteBAL As New MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ProductoSatelliteBAL()
                                        Dim ProductoSatelliteInfo As MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProductoSatelliteInfo = ProductoSatelliteBAL.GetEntityObjectByName(CStr(SatellitesLayoutView.GetFocusedRowCellValue(AssemblyNameLayoutViewColumn)))
                                        Dim SateliteInfo As CLS_SatelliteInfo = sateliteBAL.GetSatellite(CStr(SatellitesLayoutView.GetFocusedRowCellValue(AssemblyNameLayoutViewColumn)))
                                        ' The dates come from the satellite record that was
                                        ' registered just above.
                                        ProductoSatelliteInfo.InstallationDate = SateliteInfo.CreationDate
                                        ProductoSatelliteInfo.ExpirationDate = SateliteInfo.ExpirationDate
                                        ProductoSatelliteBAL.SaveByNameDbMinetra(ProductoSatelliteInfo)
                                    End If
                                Catch ex As Exception
                                    Console.WriteLine("No se registro el producto en DbMinetra")
                                End Try
                                ' Refreshes the keys for all rows, then sets the register link
                                ' text. The register handler exits while that text is empty, so
                                ' this is what enables it for the row.
                                Call GetActualSerialKeys()
                                SatellitesLayoutView.SetFocusedRowCellValue(RegisterSerialKeyLayoutViewColumn, "Registrar Serial Key")
                            End If
                        End If
                    End If
                Else
                    MessageBox.Show("No ha especificado el proyecto al cual desea instalarle los programas predefinidos.")
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("VerifyRepositoryItemHyperLinkEdit_Click:{0}", ex.Message))
            Finally
                Call SetProgramMessage("")
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
#Region "Proceso de Descarga"
    ''' <summary>
    ''' Each run gets a new callback object and splash, attaches the handler and passes a new thread
    ''' running UpdateChkVersion to RunMethod. Exceptions are rethrown with the method name as
    ''' prefix and reach the click handler's message box.
    ''' </summary>
    Private Sub RunUpdateMinetra()
        Try
            CallBack = New PROCNASA.BackgroundTask.CLS_BackgroundCallBack()
            LoadingSplash = New PROCNASA.Controls.CTRL_LoadingSplash(FindForm(), PROCNASA.Controls.CTRL_LoadingSplash.eLoadingType.Internal, DevExpress.Utils.HorzAlignment.Default)
            AddHandler CallBack.GralCallBack, AddressOf CallBack_GralCallBack
            CallBack.RunMethod(New Threading.Thread(Sub() Me.UpdateChkVersion()))
        Catch ex As Exception
            Throw New Exception(String.Format("RunUpdateMinetra: {0}", ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Dispatches the step names fired by UpdateChkVersion. The worker fires BEGIN, several
    ''' PROGRESS_UPDATE steps, then INIT_CHKVERSION on success or ERROR on failure, and FINISHED in
    ''' every case. Step names not listed here are ignored.
    ''' </summary>
    Private Sub CallBack_GralCallBack(sender As Object, e As BackgroundTask.CLS_BackgroundResponse)
        Try
            Select Case e.Response.StepCustom
                Case "BEGIN"
                    bEnableEvents = False
                    Cursor = Cursors.WaitCursor
                    LoadingSplash.Show()
                Case "PROGRESS_UPDATE"
                    LoadingSplash.SetCaption(e.Response.MssgGral)
                    LoadingSplash.SetDescription(e.Response.MssgDet)
                Case "INIT_CHKVERSION"
                    ' Launches the helper executable once the package files are in place.
                    RunProcessUpdateMinetra()
                Case "ERROR"
                    bEnableEvents = True
                    Cursor = Cursors.Default
                    LoadingSplash.Hide()
                    MessageBox.Show(e.Response.MssgGral, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case "FINISHED"
                    bEnableEvents = True
                    Cursor = Cursors.Default
                    LoadingSplash.Hide()
            End Select
        Catch ex As Exception
            MessageBox.Show(String.Format("CallBack_GralCallBack: {0}", ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Checks for an internet connection, then compares the local helper version with the published
    ''' one. It downloads, unpacks and copies the package only when the local version is older.
    ''' Either way it ends with INIT_CHKVERSION, unless an exception is raised, which becomes ERROR.
    ''' </summary>
    Private Sub UpdateChkVersion()
        Try
            Call CallBack.FireEvent(New BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "BEGIN"})
            Call CallBack.FireEvent(New BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "PROGRESS_UPDATE", .MssgGral = "Iniciando proceso", .MssgDet = ""})
            If Not CLS_ProductsProcess.IsConectedToInternet() Then
                Throw New Exception("No se tiene conexión a internet")
            Else
                Dim DownloadsFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Minetra", "Versions", "Downloads")
                Dim ChkVersionFolder As String = Path.Combine(DownloadsFolder, "ChkVersion")
                Dim AppFolder As String = Application.StartupPath
                Dim ChkVersionFileName As String = "ChkVersion.zip"
                Dim ChkVersionFileDownloadPath As String = Path.Combine(DownloadsFolder, ChkVersionFileName)
                Dim LastVersion As Version = Me.GetLastChkVersion(DownloadsFolder, Me.CallBack)
                Dim LocalChkVersion As String = CLS_ProductsProcess.GetAssemblyVersion("ChkVersion.exe")
                Dim AppVersion As New Version(If(String.IsNullOrEmpty(LocalChkVersion), "1.0", LocalChkVersion.Trim))
                If AppVersion < LastVersion Then
                    Call CallBack.FireEvent(New BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "PROGRESS_UPDATE", .MssgGral = "Descargando", .MssgDet = "Descargando complemento por favor espere..."})
                    Dim Intent As Integer = 0
                    Dim download As Boolean = False
                    ' Makes up to five attempts. Each attempt first deletes any partial file, and
                    ' exceptions are swallowed so the loop simply tries again. If every attempt
                    ' fails, the file check below raises the error.
                    While (Intent < 5 AndAlso Not download)
                        Try
                            Intent += 1
                            If File.Exists(ChkVersionFileDownloadPath) Then
                                File.Delete(ChkVersionFileDownloadPath)
                            End If
                            If Intent > 1 Then
                                Call CallBack.FireEvent(New BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "PROGRESS_UPDATE", .MssgGral = String.Format("Reintento de descarga {0}", Intent - 1), .MssgDet = "Descargando complemento por favor espere..."})
                            End If
                            Dim oWebClient As New Net.WebClient With {.Credentials = New Net.NetworkCredential("download_user", "<download-password>")}
                            With oWebClient
                                .DownloadFile(New Uri(UrlChkVersion), ChkVersionFileDownloadPath)
                                download = True
                            End With
                        Catch ex As Exception
                        End Try
                    End While

                    Call CallBack.FireEvent(New BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "PROGRESS_UPDATE", .MssgGral = "Descomprimiendo", .MssgDet = "Descomprimiendo complemento de actualización"})
                    If File.Exists(ChkVersionFileDownloadPath) Then
                        Using Zip As ZipFile = ZipFile.Read(ChkVersionFileDownloadPath)
                            ' Extraction silently overwrites files left in the extraction folder
                            ' by an earlier run.
                            Zip.ExtractAll(ChkVersionFolder, ExtractExistingFileAction.OverwriteSilently)
                            Zip.Dispose()
                        End Using
                    Else
                        Throw New Exception("No se encontro la actualizacion del chkversion")
                    End If
                    Call CallBack.FireEvent(New BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "PROGRESS_UPDATE", .MssgGral = "Actualizando archivos", .MssgDet = "Actualizando los archivos locales"})
                    Dim di As New DirectoryInfo(ChkVersionFolder)
                    Dim arrFileInfos As FileInfo() = di.GetFiles()
                    ' Files whose name contains "chkversion" in any case replace their copies in
                    ' the application folder. Any other file is moved only when the application
                    ' folder lacks it; otherwise the extracted copy is discarded. Only top-level
                    ' files of the extraction folder are handled.
                    For Each fiFileInfo As FileInfo In arrFileInfos
                        Dim destFileName As String = Path.Combine(AppFolder, fiFileInfo.Name)
                        If fiFileInfo.Name.ToLower().Contains("chkversion") AndAlso File.Exists(destFileName) Then
                            File.Delete(destFileName)
                        End If
                        If Not File.Exists(destFileName) Then
                            File.Move(fiFileInfo.FullName, destFileName)
                        Else
                            File.Delete(fiFileInfo.FullName)
                        End If
                    Next
                    ' Removes the extraction folder together with anything still in it, subfolders
                    ' included.
                    di.Delete(True)
                End If
                Call CallBack.FireEvent(New BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "INIT_CHKVERSION"})
            End If
        Catch ex As Exception
            Call CallBack.FireEvent(New BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "ERROR", .MssgGral = ex.Message})
        Finally
            Call CallBack.FireEvent(New BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "FINISHED"})
        End Try
    End Sub
    ''' <summary>
    ''' Downloads the version text file with the same five-attempt retry and parses its first line
    ''' as a Version. If every attempt fails it returns 1.0, which against the local fallback of 1.0
    ''' means no download. An empty file or a first line that is not a valid version throws, and the
    ''' exception is rethrown with the method prefix.
    ''' </summary>
    Private Function GetLastChkVersion(DownloadFolder As String, ByRef oCallBack As PROCNASA.BackgroundTask.CLS_BackgroundCallBack) As Version
        Try
            Call oCallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "PROGRESS_UPDATE", .MssgGral = "Buscando actualización", .MssgDet = "Verificando existencia de actualizaciones..."})
            Dim Intent As Integer = 0
            Dim download As Boolean = False
            Dim fileTxtDescarga As String = Path.Combine(DownloadFolder, "ChkVersion.txt")
            While (Intent < 5 AndAlso Not download)
                Try
                    Intent += 1
                    If File.Exists(fileTxtDescarga) Then File.Delete(fileTxtDescarga)
                    If Intent > 1 Then
                        Call oCallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "PROGRESS_UPDATE", .MssgGral = String.Format("Reintento de verificación {0}", Intent - 1), .MssgDet = "Verificando actualización..."})
                    End If
                    Dim oWebClient As New Net.WebClient With {.Credentials = New Net.NetworkCredential("download_user", "<download-password>")}
                    With oWebClient
                        .DownloadFile(New Uri(UrlChkVersionTxt), fileTxtDescarga)
                        download = True
                    End With
                Catch ex As Exception
                End Try
            End While
            Dim StrVersion As String = If(File.Exists(fileTxtDescarga), File.ReadAllLines(fileTxtDescarga)(0), "1.0")
            Return New Version(StrVersion)
        Catch ex As Exception
            Throw New Exception(String.Format("GetLastChkVersion: {0}", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Starts the helper from the startup folder with the arguments "1 0" followed by the focused
    ''' row's new version, for example "1 0 5.2.1". The row is read when the callback arrives, so
    ''' the focus still decides the version passed. Disposing the Process object does not stop the
    ''' started process.
    ''' </summary>
    Private Sub RunProcessUpdateMinetra()
        Using oProcess As New Process()
            Dim SateliteChkVersionInfo As New IO.FileInfo(String.Format("{0}\{1}", Path.GetFullPath(Application.StartupPath), "ChkVersion.exe"))
            Dim oStartInfo As New ProcessStartInfo
            Dim parameters As String = ""
            oStartInfo.FileName = SateliteChkVersionInfo.ToString()
            oStartInfo.WorkingDirectory = SateliteChkVersionInfo.DirectoryName
            oStartInfo.Arguments = $"1 0 {SatellitesLayoutView.GetFocusedRowCellValue(NewVersionLayoutViewColumn)}"

            oProcess.StartInfo = oStartInfo
            oProcess.StartInfo.UseShellExecute = False
            oProcess.StartInfo.RedirectStandardOutput = True
            oProcess.Start()

        End Using
    End Sub
    ''' <summary>
    ''' Asks the license web service, through GetDbMinetraConnection with the license code, whether
    ''' a database connection is already assigned. It returns True only when a non-empty response
    ''' carries no exception info and no result table with a Server column. An empty response, a
    ''' Server column or any exception gives False; the Catch has no Return, so the function yields
    ''' its default.
    ''' </summary>
    Private Function CanInstallMinetraCorp() As Boolean
        Try
            Dim LicenseId As Integer = CONFIG.LicenseCode
            Dim ServerURL As String = My.Settings.CHK_NETWinForms_LicenseDb_Service
            Dim soap As New PROCNASA.BusinessLayer.CLS_WebService.SOAP(ServerURL)
            Dim request As New PROCNASA.BusinessLayer.CLS_WebService.SOAP.WsRequestInfo() With {
                 .SoapAction = String.Format("http://tempuri.org/{0}", "GetDbMinetraConnection"),
                 .MethodName = "GetDbMinetraConnection",
                 .Params = New Dictionary(Of String, String)
            }
            request.Params.Add("LicenseId", CStr(LicenseId))
            Dim response As PROCNASA.BusinessLayer.CLS_WebService.SOAP.WsResponseInfo = soap.Invoke(request)
            If response Is Nothing OrElse String.IsNullOrWhiteSpace(response.ResponseString) Then
                Return False
            Else
                If response.ResponseExceptionInfo IsNot Nothing Then
                    Throw New Exception(String.Format("{0}. {1}", response.ResponseExceptionInfo.Status, response.ResponseExceptionInfo.Message))
                Else
                    Using DtsUsuarios As New DataSet()
                        Using sr As New StringReader(response.ResponseString)
                            DtsUsuarios.ReadXml(sr)
                        End Using
                        If DtsUsuarios IsNot Nothing AndAlso DtsUsuarios.Tables.Contains("GetDbMinetraConnectionResult") AndAlso DtsUsuarios.Tables("GetDbMinetraConnectionResult").Columns.Contains("Server") Then
                            Return False
                        End If
                    End Using
                End If
            End If
            Return True
        Catch ex As Exception
        End Try
    End Function
#End Region
    ''' <summary>
    ''' Passes the focused row's info URL to Process.Start, which opens it with the system's default
    ''' handler. An empty URL does nothing beyond the notice.
    ''' </summary>
    Private Sub MoreInfoUrlRepositoryItemHyperLinkEdit_Click(sender As Object, e As EventArgs) Handles MoreInfoUrlRepositoryItemHyperLinkEdit.Click
        If bEnableEvents Then
            bEnableEvents = False
            Try
                MessageBox.Show("Redireccionando a pagina web")
                If SatellitesLayoutView.GetFocusedRow() IsNot Nothing Then
                    If Not String.IsNullOrEmpty(CStr(SatellitesLayoutView.GetFocusedRowCellValue(MoreInfoUrlLayoutViewColumn))) Then
                        Call SetProgramMessage("Abriendo pagina web...")
                        Process.Start(SatellitesLayoutView.GetFocusedRowCellValue(MoreInfoUrlLayoutViewColumn))
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                Call SetProgramMessage("")
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub RegisterSerialKeyRepositoryItemHyperLinkEdit_Click(sender As Object, e As EventArgs) Handles RegisterSerialKeyRepositoryItemHyperLinkEdit.Click
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Dim oHyperLinkEdit As HyperLinkEdit = TryCast(sender, HyperLinkEdit)
                ' An empty link text means there is nothing to register. Exit Sub inside the Try
                ' still runs Finally, which restores the flag.
                If oHyperLinkEdit IsNot Nothing AndAlso String.IsNullOrEmpty(CStr(oHyperLinkEdit.EditValue)) Then
                    'Esta instalada ya la version, es cuestion de registrar el serial
                    Exit Sub
                End If
                If (Project IsNot Nothing) Then
                    If (SatellitesLayoutView.GetFocusedRow() IsNot Nothing) Then
                        Dim strSerialKey As String = SatellitesLayoutView.GetFocusedRowCellValue(SerialKeyLayoutViewColumn).ToString.Trim
                        Call SetProgramMessage(String.Format("Ejecutando el registro de serial key de {0}...", SatellitesLayoutView.GetFocusedRowCellValue(AssemblyNameLayoutViewColumn)))
                        Using xCNC240010 As New xCNC240010 With {.ProjectId = Me.Project.Id, .ProgramCode = CStr(SatellitesLayoutView.GetFocusedRowCellValue(AssemblyNameLayoutViewColumn)), .LicenseServiceProxy = Me.LicenseServiceProxy, .ProductUrl = CStr(SatellitesLayoutView.GetFocusedRowCellValue(MoreInfoUrlLayoutViewColumn))}
                            ' The With block reassigns the initializer values, so ProductUrl ends
                            ' up as urlCompararLicencias rather than the row's info URL.
                            With xCNC240010
                                .ProjectId = Me.Project.Id
                                .ProgramCode = CStr(SatellitesLayoutView.GetFocusedRowCellValue(AssemblyNameLayoutViewColumn))
                                .LicenseServiceProxy = Me.LicenseServiceProxy
                                .ProductUrl = urlCompararLicencias
                            End With
                            If xCNC240010.ShowDialog(FindForm) = DialogResult.OK Then
                                ' After OK the keys are reloaded and the link text is cleared,
                                ' which disables this link for the row until the text is set
                                ' again.
                                Call GetActualSerialKeys()
                                SatellitesLayoutView.SetFocusedRowCellValue(RegisterSerialKeyLayoutViewColumn, "")
                                MessageBox.Show("Serial Key registrado correctamente.", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        End Using
                    End If
                Else
                    MessageBox.Show("No ha especificado el proyecto al cual desea instalarle los programas predefinidos.")
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                Call SetProgramMessage("")
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Uses the same empty-link guard as registration. A program without a satellite record is
    ''' ignored without a message. After a successful uninstall the whole grid is reloaded rather
    ''' than edited.
    ''' </summary>
    Private Sub UninstallRepositoryItemHyperLinkEdit_Click(sender As Object, e As EventArgs) Handles UninstallRepositoryItemHyperLinkEdit.Click
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Dim oHyperLinkEdit As HyperLinkEdit = TryCast(sender, HyperLinkEdit)
                If oHyperLinkEdit IsNot Nothing AndAlso String.IsNullOrEmpty(CStr(oHyperLinkEdit.EditValue)) Then
                    Exit Sub
                End If
                Dim SatName As String = CStr(SatellitesLayoutView.GetFocusedRowCellValue(AssemblyNameLayoutViewColumn))
                Call SetProgramMessage("Revisamos que el programa ya esté instalado...")
                Dim satelliteBAL As New CLS_SatelliteBAL()
                Dim satelliteInfo As CLS_SatelliteInfo = satelliteBAL.GetSatellite(SatName)
                If satelliteInfo IsNot Nothing Then
                    If MessageBox.Show(String.Format("¿Confirma que desea desinstalar {0}?", SatName), "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        Call SetProgramMessage(String.Format("Desinstalando {0}...", SatName))
                        If UnistallSatellite(satelliteInfo) Then
                            Call LoadData()
                            MessageBox.Show("Programa predefinido desinstalado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("UninstallRepositoryItemHyperLinkEdit_Click: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                Call SetProgramMessage("")
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Status text reaches only a host form of type eBookGeneralRibbonForm. Under any other form
    ''' the call does nothing.
    ''' </summary>
    Private Sub SetProgramMessage(Message As String)
        Dim Form As eBookGeneralRibbonForm = TryCast(FindForm, eBookGeneralRibbonForm)
        If Form IsNot Nothing Then
            Form.SetProgramMessage(Message)
        End If
    End Sub
    Private Function CompareVersionText(a As String, b As String) As Integer
        Dim pa As String() = a.Trim().Split("."c)
        Dim pb As String() = b.Trim().Split("."c)
        For k As Integer = 0 To Math.Max(pa.Length, pb.Length) - 1
            Dim va As Double = If(k < pa.Length, Convert.ToDouble(pa(k)), 0)
            Dim vb As Double = If(k < pb.Length, Convert.ToDouble(pb(k)), 0)
            If va <> vb Then Return va.CompareTo(vb)
        Next
        Return 0
    End Function
    ''' <summary>
    ''' Checks the current CONFIG before GetActualAssemblies reassigns it from Project. With no
    ''' connection string or an unreachable database, the grid keeps its old data. Errors are shown,
    ''' not rethrown.
    ''' </summary>
    Public Sub LoadData()
        Try
            If Not String.IsNullOrEmpty(CONFIG.SystemConnectionString) AndAlso PROCNASA.DataAccess.SqlHelper.VerifyDatabaseConnection(CONFIG.SystemConnectionString) Then
                ' Rebinding drops the row state from the previous load, and the two calls below
                ' rebuild it.
                SatellitesGridControl.DataSource = CLS_ProductsProcess.getProductos()
                Call GetActualAssemblies()
                Call GetActualSerialKeys()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format(String.Format("LoadData:{0}", ex.Message)))
        End Try
    End Sub
    ''' <summary>
    ''' For each registered satellite, finds its row by program code, ignoring case, and fills the
    ''' version, installed, expiration and update cells. It needs a bound DataSource and a Project.
    ''' </summary>
    Public Sub GetActualAssemblies()
        Try
            Dim projectBAL As New CLS_Project()
            If Project IsNot Nothing Then
                CONFIG = projectBAL.GetConnectionStringsObject(Project)
            End If
            If CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty(CONFIG.SystemConnectionString) Then
                If SatellitesGridControl.DataSource IsNot Nothing AndAlso Project IsNot Nothing Then
                    Dim satelliteBAL As New CLS_SatelliteBAL()
                    Dim satellites As List(Of CLS_SatelliteInfo) = satelliteBAL.GetSatellites()
                    If satellites IsNot Nothing AndAlso satellites.Count > 0 Then
                        For Each satelliteInfo As CLS_SatelliteInfo In satellites
                            If satelliteInfo IsNot Nothing Then
                                For i As Integer = 0 To SatellitesLayoutView.RowCount - 1
                                    ' Exit For stops at the first matching row, so if the list
                                    ' repeats a program name, only its first row gets state.
                                    If String.Compare(SatellitesLayoutView.GetDataRow(i).Item(AssemblyNameLayoutViewColumn.FieldName).ToString().Trim().ToUpper(), satelliteInfo.ProgramCode.Trim().ToUpper(), True) = 0 Then
                                        SatellitesLayoutView.SetRowCellValue(i, ServerVersionLayoutViewColumn, satelliteInfo.Version)
                                        ' A row counts as installed only when its local assembly
                                        ' version cell is non-empty.
                                        If Not String.IsNullOrEmpty(SatellitesLayoutView.GetDataRow(i).Item(AssemblyVersionLayoutViewColumn.FieldName).ToString()) Then
                                            SatellitesLayoutView.SetRowCellValue(i, IsInstalledLayoutViewColumn, True)
                                            If Not String.IsNullOrEmpty(satelliteInfo.SerialKey) Then
                                                SatellitesLayoutView.SetRowCellValue(i, ExpirationDateLayoutViewColumn, String.Format("Expira: {0}", satelliteInfo.ExpirationDate.ToShortDateString()))
                                            End If
                                            ' The update flag is set only when the versions differ
                                            ' as text and the installed one is numerically older.
                                            ' For example, installed "1.9" and new "1.10" compare
                                            ' as 9 < 10 and get the flag. Installed "1.10" and new
                                            ' "1.9" also differ as text but are not flagged.
                                            If String.Compare(SatellitesLayoutView.GetDataRow(i).Item(NewVersionLayoutViewColumn.FieldName).ToString.Trim(), SatellitesLayoutView.GetDataRow(i).Item(AssemblyVersionLayoutViewColumn.FieldName).ToString.Trim(), True) <> 0 Then
                                                Dim OldVersion As String = SatellitesLayoutView.GetDataRow(i).Item(AssemblyVersionLayoutViewColumn.FieldName).ToString.Trim()
                                                Dim NewVersion As String = SatellitesLayoutView.GetDataRow(i).Item(NewVersionLayoutViewColumn.FieldName).ToString.Trim()
                                                If CompareVersionText(OldVersion, NewVersion) < 0 Then
                                                    SatellitesLayoutView.SetRowCellValue(i, HasUpdateLayoutViewColumn, True)
                                                End If
                                            End If
                                        End If
                                        Exit For
                                    End If
                                Next
                            End If
                        Next
                    End If
                    'Minetra
                    For i As Integer = 0 To SatellitesLayoutView.RowCount - 1
                        ' The main-program row is always marked installed, and its server version
                        ' comes from the product info record. Its update check also requires both
                        ' version cells to be non-empty.
                        If String.Compare(SatellitesLayoutView.GetDataRow(i).Item(AssemblyNameLayoutViewColumn.FieldName).ToString.Trim().ToUpper(), "Minetra".Trim().ToUpper(), True) = 0 Then
                            SatellitesLayoutView.SetRowCellValue(i, IsInstalledLayoutViewColumn, True)
                            Dim StrVersion As String = New CLS_ProductInfo().GetEntityObject().WelraviaVersion
                            SatellitesLayoutView.SetRowCellValue(i, ServerVersionLayoutViewColumn, StrVersion)
                            If String.Compare(SatellitesLayoutView.GetDataRow(i).Item(NewVersionLayoutViewColumn.FieldName).ToString.Trim(), SatellitesLayoutView.GetDataRow(i).Item(AssemblyVersionLayoutViewColumn.FieldName).ToString.Trim(), True) <> 0 Then
                                If SatellitesLayoutView.GetDataRow(i).Item(NewVersionLayoutViewColumn.FieldName).ToString <> "" AndAlso SatellitesLayoutView.GetDataRow(i).Item(AssemblyVersionLayoutViewColumn.FieldName) <> "" Then
                                    Dim OldVersion As String = SatellitesLayoutView.GetDataRow(i).Item(AssemblyVersionLayoutViewColumn.FieldName).ToString.Trim()
                                    Dim NewVersion As String = SatellitesLayoutView.GetDataRow(i).Item(NewVersionLayoutViewColumn.FieldName).ToString.Trim()
                                    If CompareVersionText(OldVersion, NewVersion) < 0 Then
                                        SatellitesLayoutView.SetRowCellValue(i, HasUpdateLayoutViewColumn, True)
                                    End If
                                End If
                            End If
                            Exit For
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("GetActualAssemblies: {0}", ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Marks HasUpdate on the first row matching each registered satellite, without any version
    ''' comparison.
    ''' </summary>
    Public Sub GetActualSatelites()
        Try
            Dim projectBAL As New CLS_Project()
            If Project IsNot Nothing Then
                CONFIG = projectBAL.GetConnectionStringsObject(Project)
            End If
            If CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty(CONFIG.SystemConnectionString) Then
                If SatellitesGridControl.DataSource IsNot Nothing AndAlso Project IsNot Nothing Then
                    Dim satelliteBAL As New CLS_SatelliteBAL()
                    Dim satellites As List(Of CLS_SatelliteInfo) = satelliteBAL.GetSatellites()
                    If satellites IsNot Nothing AndAlso satellites.Count > 0 Then
                        For Each satelliteInfo As CLS_SatelliteInfo In satellites
                            If satelliteInfo IsNot Nothing Then
                                For i As Integer = 0 To SatellitesLayoutView.RowCount - 1
                                    If String.Compare(SatellitesLayoutView.GetDataRow(i).Item(AssemblyNameLayoutViewColumn.FieldName).ToString.Trim(), satelliteInfo.ProgramCode.Trim().ToUpper(), True) = 0 Then
                                        SatellitesLayoutView.SetRowCellValue(i, HasUpdateLayoutViewColumn, True)
                                        Exit For
                                    End If
                                Next
                            End If
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("GetActualSatelites: {0}", ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Writes each registered satellite's key into its row, or "VERSION DEMO" when the key is
    ''' empty. Unlike the other loaders it has no Try, so exceptions reach the caller, such as the
    ''' install handler's message box.
    ''' </summary>
    Public Sub GetActualSerialKeys()
        Dim projectBAL As New CLS_Project()
        If Project IsNot Nothing Then
            CONFIG = projectBAL.GetConnectionStringsObject(Project)
        End If
        If CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty(CONFIG.SystemConnectionString) Then
            Dim satelliteBAL As New CLS_SatelliteBAL()
            Dim satellites As List(Of CLS_SatelliteInfo) = satelliteBAL.GetSatellites()
            If satellites IsNot Nothing AndAlso satellites.Count > 0 Then
                For Each satelliteInfo As CLS_SatelliteInfo In satellites
                    For i As Integer = 0 To SatellitesLayoutView.RowCount - 1
                        Dim strSerialKey As String = satelliteInfo.SerialKey
                        If String.IsNullOrEmpty(strSerialKey) Then strSerialKey = "VERSION DEMO"
                        If String.Compare(SatellitesLayoutView.GetDataRow(i).Item(AssemblyNameLayoutViewColumn.FieldName).ToString.Trim(), satelliteInfo.ProgramCode.Trim(), True) = 0 Then
                            SatellitesLayoutView.SetRowCellValue(i, SerialKeyLayoutViewColumn, strSerialKey)
                            Exit For
                        End If
                    Next
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Removes the menu entries, fixes up the configuration option, deletes the assembly
    ''' information, unregisters the satellite and deletes its files. Unregistering from the license
    ''' service may fail without effect. Every other failure is rethrown with a prefix, so the
    ''' function never returns False.
    ''' </summary>
    Private Function UnistallSatellite(satelliteInfo As CLS_SatelliteInfo) As Boolean
        Try
            'Desinstalamos su menu
            Dim menuBAL As New CoreFoundation.Welravia.BusinessLayer.CLS_MENU()
            menuBAL.DeleteSatelliteMenu(satelliteInfo.ProgramCode)
            'Desinstalamos su opcion de configuracion
            Dim configBal As New CoreFoundation.Welravia.BusinessLayer.CLS_ClientConfiguration()
            Dim optionType As Integer = configBal.GetOptionType()
            If optionType > 0 Then
                Dim optionTypeId As Integer = menuBAL.GetIdNIVMEN00(CObj(optionType))
                If optionTypeId = 0 Then
                    Call configBal.UpdateOptionTypeId()
                End If
            End If
            'Eliminamos la información del complemento
            Dim m_AppExtAssemblyBookConfig As New MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_AppExtAssemblyBookConfig()
            m_AppExtAssemblyBookConfig.DeleteAssemblyInformation(satelliteInfo.ProgramCode)
            'Desactivamos el producto en el servidor
            Call New CLS_SatelliteBAL().UnregisterSatellite(satelliteInfo.ProgramCode)
            'Desactivamos en servidor de licencias DbMinetra
            Try
                Dim LicenseServiceProxy As New CLS_LicenseServiceProxy
                LicenseServiceProxy.LicenseServiceActive()
                LicenseServiceProxy.UnregisterSatellite(Me.Project.Id, satelliteInfo.ProgramCode)
            Catch ex As Exception

            End Try

            Dim satellites As List(Of CLS_ProductsDLL.SateliteInfo) = CLS_ProductsDLL.LoadXML()
            ' When the DLL list has an entry for the main program, files are tracked per DLL. Each
            ' DLL of this satellite is deleted only if no other satellite lists the same DLL name.
            ' For example, if A lists a.dll and shared.dll and B lists shared.dll, uninstalling A
            ' deletes a.dll and keeps shared.dll.
            If satellites IsNot Nothing AndAlso satellites.Any(Function(x) x.NameSatelite = "Minetra") Then  'Buscamos en el Programa Principal
                'Verificamos si existe una instalacion del mismo dll en otro producto
                Dim list_Sateliites As List(Of CLS_ProductsDLL.SateliteInfo) = satellites.FindAll(Function(x) x.NameSatelite = satelliteInfo.ProgramCode)
                For Each sateliteInfo As CLS_ProductsDLL.SateliteInfo In list_Sateliites
                    Dim SatiliteDLL = satellites.Find(Function(x) x.NameSatelite <> satelliteInfo.ProgramCode AndAlso x.NameDll = sateliteInfo.NameDll)
                    If SatiliteDLL Is Nothing Then
                        Dim Path_DLL As String = String.Format("{0}\{1}", Application.StartupPath, sateliteInfo.NameDll)
                        If File.Exists(Path_DLL) Then File.Delete(Path_DLL)
                    End If
                Next
                'Buscamos en la aplicacion principal
                satellites.RemoveAll(Function(x) x.NameSatelite = satelliteInfo.ProgramCode)
                CLS_ProductsDLL.SaveXML(satellites)
            Else
                'Buscamos el satelite en el chkversion
                'Eliminamos
                If Not CLS_ProductsProcess.IsConectedToInternet OrElse Not CLS_ProductsProcess.DeleteProductoByWs(satelliteInfo.ProgramCode, satelliteInfo.Version, "") Then
                    Dim Path_Satelite As String = String.Format("{0}\{1}.exe", Application.StartupPath, satelliteInfo.ProgramCode)
                    If File.Exists(Path_Satelite) Then File.Delete(Path_Satelite)
                End If
            End If

            Return True
        Catch exc As Exception
            Throw New Exception(String.Format("UnistallSatellite: {0}", exc.Message))
        End Try
    End Function
End Class
End Namespace
