' Drives the download, install, update and rollback of satellite programs kept in the
' application's startup folder, along with the requirement checks that run before them.
' CLS_SatelliteInstaller is the entry point. Its plural wrapper methods bracket the work with
' SHOWLOADING, FINISHED or FINISHVERIFY, ERROR and HIDELOADING callback events. Its single-product
' methods build one CLS_Processes per product and call its steps in a fixed order, stopping at the
' first step that returns False. CLS_Processes keeps per-run state: the paths built by Initialize,
' the names of files it backed up or moved, and the installation info fetched from the product
' service; a failing step undoes earlier steps through ReverseStep or ReverseStepInstall. Progress
' reaches the UI as PROGRESS and PROGRESS_REQUIREMENT events carrying StatusStep or
' StatusVerifyStep objects, and step messages are also appended to a per-satellite log file.
Imports System.ComponentModel
Imports System.IO
Imports System.Net
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.Chk_Net.ProductsService
Imports LORVAVEX.MINETRA.WinForms.Chk_Net.Classes.CLS_Process
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BackgroundTask
Imports LORVAVEX.EVRERA.BusinessLayer
Imports Ionic.Zip
Imports System.IO.Pipes
Imports System.Threading


Namespace Classes
''' <summary>
''' Holds the options shared by every operation on one instance (callback, backup and DLL-only
''' switches, target project) and runs them on top of CLS_Processes.
''' </summary>
Public Class CLS_SatelliteInstaller
    Public Property ProductsList As List(Of CLS_ProductoSatelliteInfo)
    Public Property SatelliteName As String
    Public Property SatelliteVersion As String
    Public Property KeepDownloadedFile As Boolean
    Public Property CallBack As CLS_BackgroundCallBack
    Public Property ProjectsList As List(Of CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo)
    ''' <summary>
    ''' Each successful FindSatellite in DownloadSatellite, UpdateSatellite(CLS_ProductInfo) and
    ''' NewInstallSatellite appends here. UpdateSatellite(CLS_ProjectInfo) looks entries up by
    ''' product name and new version, so it can reuse the fetched info instead of querying again.
    ''' The list is never cleared here, so repeated runs on one instance keep adding entries.
    ''' </summary>
    Public Property Installations As New List(Of CLS_InstalacionInfo)
    Public Property ProyectINFOInstall As CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo
    ''' <summary>
    ''' Set only at the very end of UpdateSatellite(CLS_ProductInfo) or NewInstallSatellite, after
    ''' every step returned True. An early Return leaves it unchanged, so a value from an earlier
    ''' run on the same instance survives.
    ''' </summary>
    Public Property installComplete As Boolean
    ''' <summary>
    ''' Set by VerifyRequirementInstall only after all five checks returned True.
    ''' </summary>
    Public Property VerifyComplete As Boolean
    Public Property isInstallProcess As Boolean
    ''' <summary>
    ''' When True, the install methods stop after moving files and skip ExecuteCHK.
    ''' </summary>
    Public Property OnlyUpdateDlls As Boolean
    ''' <summary>
    ''' Copied from CLS_Processes.backupSize right after DiskSpace; it is compared there with free
    ''' space in gigabytes.
    ''' </summary>
    Public Property backupSize As Double
    Public Property doBackup As Boolean = True

    ''' <summary>
    ''' Runs four checks in order on one CLS_Processes: connection, folder permission, disk space
    ''' and backup permission, so that object's verifyOK flag accumulates across them. Each check
    ''' returns False only when it threw. A failed requirement still returns True and is reported to
    ''' the UI through a PROGRESS_REQUIREMENT event, so the chain continues even on an offline
    ''' machine. Exceptions are swallowed, so callers never learn of a failure from this method.
    ''' </summary>
    Public Sub VerifyRequirement(Optional ListProjectInfo As List(Of CLS_ProjectInfo) = Nothing)
        Try
            Dim processes As New CLS_Processes With {.CallBack = CallBack}
            Dim result As Boolean = processes.CheckConnection()
            If Not result Then Return
            result = processes.DiskPermission()
            If Not result Then Return
            ' Both branches pass the argument through unchanged. A Nothing list makes DiskSpace
            ' take a single backup size instead of summing per project.
            result = If(ListProjectInfo Is Nothing, processes.DiskSpace(Nothing), processes.DiskSpace(ListProjectInfo))
            If Not result Then Return
            ' Besides reporting, this writes each listed project's BackupPermission flag, which
            ' UpdateSatellite(CLS_ProjectInfo) later reads to skip projects.
            result = processes.BackupPermission(ListProjectInfo)
            If Not result Then Return
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' UI-facing wrapper. The Finally guarantees HIDELOADING after either FINISHVERIFY or ERROR.
    ''' CallBack must be set before calling, because PostCallbackString uses it without a Nothing
    ''' check.
    ''' </summary>
    Public Sub VerifyRequirements(ProjectsList As List(Of CLS_ProjectInfo))
        Try
            PostCallbackString(CallBack, "SHOWLOADING", Nothing)
            VerifyRequirement(ProjectsList)
            PostCallbackString(CallBack, "FINISHVERIFY", Nothing)
        Catch ex As Exception
            PostCallbackString(CallBack, "ERROR", ex.Message)
        Finally
            PostCallbackString(CallBack, "HIDELOADING", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Updates one product's files without touching databases. The steps are: find, download, close
    ''' running copies, copy the old version's listed files to the backup folder, zip that backup,
    ''' extract, and move the new files into the startup folder. A step that fails has already
    ''' reported the error and undone earlier steps, so the chain just stops. Unlike
    ''' UpdateSatellite(CLS_ProductInfo), this runs neither BackupDB nor ExecuteCHK;
    ''' UpdateSatellite(CLS_ProjectInfo) does that per project.
    ''' </summary>
    Public Sub DownloadSatellite(ProductInfo As CLS_ProductInfo)
        Try
            Dim processes As New CLS_Processes With {
                .CallBack = CallBack,
                .SatelliteName = ProductInfo.Name,
                .OldVersion = ProductInfo.Version,
                .NewVersion = ProductInfo.NewVersion
            }
            ' Initialize must follow the name and version settings, because it builds the path
            ' object from them; every later step reads its folders from that object.
            processes.Initialize()
            Dim result As Boolean = processes.FindSatellite(True)
            If Not result Then Return
            ' Recorded right after the search, before the download, so
            ' UpdateSatellite(CLS_ProjectInfo) can find this info even if a later step fails.
            Installations.Add(processes.InstalacionInfo)
            result = processes.DownloadVersion()
            If Not result Then Return
            result = processes.KillProcess()
            If Not result Then Return
            result = processes.BackCurrentVersion()
            If Not result Then Return
            result = processes.CompressBackupFiles()
            If Not result Then Return
            result = processes.unZipFile()
            If Not result Then Return
            result = processes.MoveFiles()
            If Not result Then Return
            ' This is the installer's own flag. The CLS_Processes above keeps its default False,
            ' so a rollback inside this run also deletes the downloaded zip.
            If Not KeepDownloadedFile Then
                result = processes.DeleteZip()
                If Not result Then Return
            End If
        Catch ex As Exception
            Console.WriteLine(String.Format("DownloadSatellite: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Products run one after another. DownloadSatellite catches its own exceptions, so a failure
    ''' stops only that product, and FINISHED is posted even when some products failed.
    ''' </summary>
    Public Sub DownloadSatellites(ProductsList As List(Of CLS_ProductInfo))
        Try
            PostCallbackString(CallBack, "SHOWLOADING", Nothing)
            For Each product In ProductsList
                DownloadSatellite(product)
            Next
            PostCallbackString(CallBack, "FINISHED", Nothing)
        Catch ex As Exception
            PostCallbackString(CallBack, "ERROR", ex.Message)
        Finally
            PostCallbackString(CallBack, "HIDELOADING", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the database part of an update for one project after its files were replaced. It saves
    ''' the project's configuration, backs up its databases once, then runs the CHK for every
    ''' product of the project that the server still lists. A project whose BackupPermission flag is
    ''' False (set during verification by BackupPermission) is skipped entirely. Each product's
    ''' outcome is stored as UpdateCompleted 2 for success or 3 for failure;
    ''' CLS_ProjectInfo.UpdateCompleted combines these.
    ''' </summary>
    Public Sub UpdateSatellite(ProjectInfo As CLS_ProjectInfo)
        Try
            If Not ProjectInfo.BackupPermission Then Return
            Dim projectBal As New CLS_Project
            ' Loads the project's connection settings, gives them the fixed file name and saves
            ' them. The configuration is therefore on disk under that name before any product's
            ' CHK runs.
            Dim config As CLS_Config99 = projectBal.GetConnectionStringsObject(ProjectInfo)
            config.LoadXMLSchema()
            config.ConfigFileName = "LORVAVEX.sys"
            config.Save()
            Dim processes As New CLS_Processes With {
                .CallBack = CallBack,
                .ProyectInfo = ProjectInfo
            }
            ' No satellite name is set yet. This Initialize only gives BackupDB a path object for
            ' its log calls; the loop calls Initialize again for each product.
            processes.Initialize()
            ' A failed backup returns before any product is touched, so no CHK runs on a project
            ' whose backup failed.
            Dim result As Boolean = processes.BackupDB(ProjectInfo.DoBackup)
            If Not result Then Return
            ' Server-side product list for this project. A local product that the server does not
            ' list keeps its UpdateCompleted value unchanged.
            Dim products As List(Of CLS_ProductoSatelliteInfo) = CLS_ProductsProcess.GetProducts(ProjectInfo)
            For Each product In ProjectInfo.ProductsListInfo
                Try
                    ' Names are matched case-insensitively against the server list.
                    Dim found As CLS_ProductoSatelliteInfo = products.Find(Function(x) x.Name.Equals(product.Name, StringComparison.OrdinalIgnoreCase))
                    If found IsNot Nothing Then
                        With processes
                            .SatelliteName = product.Name
                            .OldVersion = product.Version
                            .NewVersion = found.Version
                        End With
                        If Installations IsNot Nothing Then
                            ' Reuses info gathered by DownloadSatellite when this instance
                            ' downloaded the same product and version. If nothing matches, Find
                            ' yields Nothing and ExecuteCHK fetches the info itself. This product
                            ' match is case-sensitive, unlike the server match above.
                            processes.InstalacionInfo = Installations.Find(Function(x) x.Producto.Equals(processes.SatelliteName) AndAlso x.Version.Equals(processes.NewVersion))
                        End If
                        ' Rebuilds the paths for this product so the log file and the CHK location
                        ' follow it. The same CLS_Processes object is reused across the loop.
                        processes.Initialize()
                        ' 2 and 3 are the success and failure codes that
                        ' CLS_ProjectInfo.UpdateCompleted reads. A failing ExecuteCHK has already
                        ' run its rollback chain from the CHK step before returning False.
                        product.UpdateCompleted = If(processes.ExecuteCHK(), 2, 3)
                    End If
                Catch ex As Exception
                    Console.WriteLine(String.Format("Updating{0}: {1}", product.Name, ex.Message))
                End Try
            Next
        Catch ex As Exception
            Console.WriteLine(String.Format("UpdateSatellite: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Projects run one after another; UpdateSatellite catches its own exceptions, so FINISHED is
    ''' posted even when some projects failed.
    ''' </summary>
    Public Sub UpdateSatellites(ProjectsProductsList As List(Of CLS_ProjectInfo))
        Try
            PostCallbackString(CallBack, "SHOWLOADING", Nothing)
            For Each project In ProjectsProductsList
                UpdateSatellite(project)
            Next
            PostCallbackString(CallBack, "FINISHED", Nothing)
        Catch ex As Exception
            PostCallbackString(CallBack, "ERROR", ex.Message)
        Finally
            PostCallbackString(CallBack, "HIDELOADING", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Collects, across all projects, the installed products that the server lists, and sets each
    ''' product's NewVersion to the server's version. The result holds one entry per name and server
    ''' version. Example: if two projects both have product A and the server reports 2.0 for both,
    ''' only the first project's object is added, though both objects get NewVersion 2.0. Any
    ''' exception is rethrown with the method name as prefix.
    ''' </summary>
    Public Shared Function GetAllSatellitesUpdates(ProjectsList As List(Of CLS_ProjectInfo)) As List(Of CLS_ProductInfo)
        Try
            Dim result As New List(Of CLS_ProductInfo)
            For Each project In ProjectsList
                ' Fetched before the Nothing check below, so the server is queried even for
                ' projects without products.
                Dim products As List(Of CLS_ProductoSatelliteInfo) = CLS_ProductsProcess.GetProducts(project)
                If project.ProductsListInfo IsNot Nothing Then
                    For Each product In project.ProductsListInfo
                        Dim found As CLS_ProductoSatelliteInfo = products.Find(Function(x) x.Name.Equals(product.Name, StringComparison.OrdinalIgnoreCase))
                        If found IsNot Nothing Then
                            product.NewVersion = found.Version
                            ' The duplicate test compares names case-insensitively and versions
                            ' case-insensitively against NewVersion values already collected.
                            If result.Find(Function(x) x.Name.Equals(found.Name, StringComparison.OrdinalIgnoreCase) AndAlso x.NewVersion.Equals(found.Version, StringComparison.OrdinalIgnoreCase)) Is Nothing Then result.Add(product)
                        End If
                    Next
                End If
            Next
            Return result
        Catch ex As Exception
            Throw New Exception(String.Format("GetAllSatellitesUpdates: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Sends a custom step name and optional text to the UI. Unlike SetProgressStatus in
    ''' CLS_Processes, there is no Nothing check on the callback.
    ''' </summary>
    Public Shared Sub PostCallbackString(Callback As CLS_BackgroundCallBack, StepCustom As String, str As String)
        Callback.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = StepCustom, .StrValue = str})
    End Sub

    ''' <summary>
    ''' Install-time variant of VerifyRequirement: the same four checks, followed by the dependency
    ''' rules of SatelliteName at SatelliteVersion. backupSize is copied right after DiskSpace, the
    ''' step that computes it. VerifyComplete becomes True only when every check returned True,
    ''' which for these checks means they all ran without throwing. Whether each requirement passed
    ''' is carried only in the PROGRESS_REQUIREMENT events.
    ''' </summary>
    Public Sub VerifyRequirementInstall(Optional ListProjectInfo As List(Of CLS_ProjectInfo) = Nothing)
        Try
            Dim processes As New CLS_Processes With {.CallBack = CallBack}
            Dim result As Boolean = processes.CheckConnection()
            If Not result Then Return
            result = processes.DiskPermission()
            If Not result Then Return
            result = If(ListProjectInfo Is Nothing, processes.DiskSpace(Nothing), processes.DiskSpace(ListProjectInfo))
            If Not result Then Return
            backupSize = processes.backupSize
            result = processes.BackupPermission(ListProjectInfo)
            If Not result Then Return
            ' SatelliteName and SatelliteVersion must be set on the installer first. If either is
            ' Nothing, the dependency check does no lookup and reports an Error status with an
            ' empty message.
            result = processes.CheckRulesDependencia(SatelliteName, SatelliteVersion)
            If Not result Then Return
            VerifyComplete = result
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Wrapper with the same event bracket as VerifyRequirements. Passing Nothing makes DiskSpace
    ''' and BackupPermission work from the current global settings instead of a project list.
    ''' </summary>
    Public Sub VerifyRequirementstInstall()
        Try
            PostCallbackString(CallBack, "SHOWLOADING", Nothing)
            VerifyRequirementInstall(Nothing)
            PostCallbackString(CallBack, "FINISHVERIFY", Nothing)
        Catch ex As Exception
            PostCallbackString(CallBack, "ERROR", ex.Message)
        Finally
            PostCallbackString(CallBack, "HIDELOADING", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Full single-product update used by the install screen. Files are backed up and replaced as
    ''' in DownloadSatellite, the database of ProyectINFOInstall is backed up before extraction, and
    ''' ExecuteCHK runs afterwards. ProcessToPerform takes isInstallProcess, which picks the install
    ''' rollback in the later steps. KeepDownloadedFile is forced True on the CLS_Processes, so a
    ''' rollback keeps the zip; the final DeleteZip still depends on the installer's own
    ''' KeepDownloadedFile.
    ''' </summary>
    Public Sub UpdateSatellite(ProductInfo As CLS_ProductInfo)
        Try
            Dim processes As New CLS_Processes With {
                .CallBack = CallBack,
                .SatelliteName = ProductInfo.Name,
                .OldVersion = ProductInfo.Version,
                .NewVersion = ProductInfo.NewVersion,
                .ProyectInfo = ProyectINFOInstall,
                .ProcessToPerform = isInstallProcess,
                .KeepDownloadedFile = True
            }
            processes.Initialize()
            Dim result As Boolean = processes.FindSatellite(True)
            If Not result Then Return
            Installations.Add(processes.InstalacionInfo)
            result = processes.DownloadVersion()
            If Not result Then Return
            result = processes.KillProcess()
            If Not result Then Return
            result = processes.BackCurrentVersion()
            If Not result Then Return
            result = processes.CompressBackupFiles()
            If Not result Then Return
            Dim installInfo As CLS_InstalacionInfo = CLS_ProductsProcess.GetURLBySatelliteVersion(ProductInfo.Name, ProductInfo.NewVersion)
            Dim makeBackup As Boolean = True
            If installInfo.Reglas IsNot Nothing AndAlso installInfo.Reglas.Any(Function(x) x.Accion = 3) Then makeBackup = False
            If OnlyUpdateDlls Then makeBackup = False
            If Not doBackup Then
                makeBackup = False
            Else
                makeBackup = True
            End If
            ' The database backup runs after the old files are zipped and before the new ones are
            ' extracted. A failure here rolls back through the backup chain while the startup
            ' folder still holds the old version.
            result = processes.BackupDB(makeBackup)
            If Not result Then Return
            result = processes.unZipFile()
            If Not result Then Return
            result = processes.MoveFiles()
            If Not result Then Return
            ' With OnlyUpdateDlls, no database check runs after the file move.
            If Not OnlyUpdateDlls Then
                result = processes.ExecuteCHK()
                If Not result Then Return
            End If
            If Not KeepDownloadedFile Then
                result = processes.DeleteZip()
                If Not result Then Return
            End If
            ' Reached only when every step succeeded, so result is True here.
            installComplete = result
        Catch ex As Exception
            Console.WriteLine(String.Format("DownloadSatellite: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' First-time install. Nothing is installed yet, so there is no process to close and no old
    ''' files to back up: the download is extracted and moved in directly, then the database step
    ''' and CHK run. Rollbacks from unZipFile, MoveFiles and ExecuteCHK take the install path
    ''' because ProcessToPerform is isInstallProcess. Unlike the update path, BackupDB runs after
    ''' MoveFiles.
    ''' </summary>
    Public Sub NewInstallSatellite(ProductInfo As CLS_ProductInfo)
        Try
            Dim processes As New CLS_Processes With {
                .CallBack = CallBack,
                .SatelliteName = ProductInfo.Name,
                .OldVersion = ProductInfo.Version,
                .NewVersion = ProductInfo.NewVersion,
                .ProyectInfo = ProyectINFOInstall,
                .ProcessToPerform = isInstallProcess,
                .KeepDownloadedFile = True
            }
            processes.Initialize()
            Dim result As Boolean = processes.FindSatellite(True)
            If Not result Then Return
            Installations.Add(processes.InstalacionInfo)
            result = processes.DownloadVersion()
            If Not result Then Return
            result = processes.unZipFile()
            If Not result Then Return
            result = processes.MoveFiles()
            If Not result Then Return
            Dim installInfo As CLS_InstalacionInfo = CLS_ProductsProcess.GetURLBySatelliteVersion(ProductInfo.Name, ProductInfo.NewVersion)
            Dim makeBackup As Boolean = True
            If installInfo.Reglas IsNot Nothing AndAlso installInfo.Reglas.Any(Function(x) x.Accion = 3) Then makeBackup = False
            If OnlyUpdateDlls Then makeBackup = False
            If Not doBackup Then
                makeBackup = False
            Else
                makeBackup = True
            End If
            result = processes.BackupDB(makeBackup)
            If Not result Then Return
            If Not OnlyUpdateDlls Then
                result = processes.ExecuteCHK()
                If Not result Then Return
            End If
            If Not KeepDownloadedFile Then
                result = processes.DeleteZip()
                If Not result Then Return
            End If
            installComplete = result
        Catch ex As Exception
            Console.WriteLine(String.Format("NewInstallSatellite: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Chooses a first install or an update of one product from isInstallProcess, inside the usual
    ''' SHOWLOADING/FINISHED/HIDELOADING bracket.
    ''' </summary>
    Public Sub NewInstallSatellites(ProductInfo As CLS_ProductInfo)
        Try
            PostCallbackString(CallBack, "SHOWLOADING", Nothing)
            If isInstallProcess Then
                NewInstallSatellite(ProductInfo)
            Else
                UpdateSatellite(ProductInfo)
            End If
            PostCallbackString(CallBack, "FINISHED", Nothing)
        Catch ex As Exception
            PostCallbackString(CallBack, "ERROR", ex.Message)
        Finally
            PostCallbackString(CallBack, "HIDELOADING", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Project entity extended with the products installed in it and with flags set during
    ''' verification and update.
    ''' </summary>
    Public Class CLS_ProjectInfo
        Inherits CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo
        Public Property ProductsListInfo As List(Of CLS_ProductInfo)
        Public Property BackupPermission As Boolean
        ''' <summary>
        ''' Computed from the products and never stored: 2 only when every product has
        ''' UpdateCompleted 2, otherwise 3. Example: products at 2, 2 and 3 give 3; an empty or
        ''' missing product list gives 2. The private setter discards its value.
        ''' </summary>
        Public Property UpdateCompleted As Integer
            Get
                Dim result = True
                If Me.ProductsListInfo IsNot Nothing AndAlso Me.ProductsListInfo.Count > 0 Then
                    For Each item In Me.ProductsListInfo
                        If item.UpdateCompleted <> 2 Then
                            result = False : Exit For
                        End If
                    Next
                End If
                Return If(result, 2, 3)
            End Get
            Private Set(value As Integer)
            End Set
        End Property
        ''' <summary>
        ''' Per-project switch. DiskSpace adds this project's backup size only when it is True,
        ''' BackupPermission skips the permission query when it is False, and UpdateSatellite passes
        ''' it to BackupDB.
        ''' </summary>
        Public Property DoBackup As Boolean

        ''' <summary>
        ''' Builds an extended project from a base instance. It reads every writable public property
        ''' of the source's runtime type and assigns the value on the new object. Properties that
        ''' only the extension has stay at their defaults unless the source is already this extended
        ''' type. A Nothing source or any reflection error is written to the console and rethrown as
        ''' a plain Exception with a prefixed message.
        ''' </summary>
        Public Shared Function Convert(SourceObject As CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo) As CLS_ProjectInfo
            Try
                If SourceObject Is Nothing Then Throw New Exception("No recibí una instancia del objeto.")
                Dim result As New CLS_ProjectInfo

                Dim properties = SourceObject.GetType().GetProperties()
                If (properties IsNot Nothing AndAlso properties.Length > 0) Then
                    For Each item In properties
                        If item.CanWrite Then
                            Dim nval = item.GetValue(SourceObject, Nothing)
                            item.SetValue(result, nval, Nothing)
                        End If
                    Next
                End If

                Return result
            Catch ex As Exception
                Dim msg = String.Format("Convert: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function
    End Class
    ''' <summary>
    ''' Product entity extended with the server's newer version and the per-product outcome code (2
    ''' or 3) written by UpdateSatellite(CLS_ProjectInfo).
    ''' </summary>
    Public Class CLS_ProductInfo
        Inherits CLS_ProductoSatelliteInfo
        Public Property NewVersion As String
        Public Property UpdateCompleted As Integer

        ''' <summary>
        ''' Same reflection copy as CLS_ProjectInfo.Convert: writable public properties of the
        ''' source's runtime type are assigned one by one, and errors are logged and rethrown.
        ''' </summary>
        Public Shared Function Convert(SourceObject As CLS_ProductoSatelliteInfo) As CLS_ProductInfo
            Try
                If SourceObject Is Nothing Then Throw New Exception("No recibí una instancia del objeto.")
                Dim result As New CLS_ProductInfo

                Dim properties = SourceObject.GetType().GetProperties()
                If (properties IsNot Nothing AndAlso properties.Length > 0) Then
                    For Each item In properties
                        If item.CanWrite Then
                            Dim nval = item.GetValue(SourceObject, Nothing)
                            item.SetValue(result, nval, Nothing)
                        End If
                    Next
                End If

                Return result
            Catch ex As Exception
                Dim msg = String.Format("Convert: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function
    End Class

    ''' <summary>
    ''' Carries out one product's installation run. Set the name and versions, call Initialize, then
    ''' call the steps in order. The private fields carry state from each step to the next and into
    ''' the rollback, so an instance's lists reflect every step it has run.
    ''' </summary>
    Public Class CLS_Processes
        Const WebServiceUser As String = "updates_user"
        Const WebServicePass As String = "<WEB_SERVICE_PASSWORD>"
        ''' <summary>
        ''' Names of the files and new directories that MoveFiles actually placed in the startup
        ''' folder; the rollback moves exactly these back to the extraction folder.
        ''' </summary>
        Dim listFiles As New List(Of String)
        ''' <summary>
        ''' Download attempt counter. It starts at 1 and is raised by tryReDownload before each
        ''' retry.
        ''' </summary>
        Dim NumIntentos As Integer = 1
        ''' <summary>
        ''' Names of old-version files copied by BackCurrentVersion; MoveFiles lets new files
        ''' overwrite these names.
        ''' </summary>
        Dim listOldFiles As New List(Of String)
        Dim IsProcessing As Boolean = False
        ''' <summary>
        ''' Checked at the start of KillProcess and of every later step except DeleteZip. When True,
        ''' the step throws, reports the error and rolls back.
        ''' </summary>
        Dim isCancelled As Boolean = False
        ''' <summary>
        ''' Starts unsignalled. DownloadVersion resets it before each download and blocks on it
        ''' until DownloadFileCompleted sets it, which turns the asynchronous WebClient download
        ''' into a blocking step.
        ''' </summary>
        Dim completeEvent As New ManualResetEventSlim(False)
        Dim PathFiles As CLS_PathFiles
        Dim myWebClient As WebClient
        ''' <summary>
        ''' Logical AND of the requirement checks. CheckConnection assigns it, and each later check
        ''' keeps it False once it is False; otherwise it takes that check's own result.
        ''' </summary>
        Dim verifyOK As Boolean = False
        Public Property SatelliteName As String
        Public Property OldVersion As String
        Public Property NewVersion As String
        Public Property ProyectInfo As CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo
        Public Property InstalacionInfo As CLS_InstalacionInfo
        Public Property Automatic As Boolean
        Public Property CallBack As CLS_BackgroundCallBack
        Public Property KeepDownloadedFile As Boolean
        ''' <summary>
        ''' True for a first install; it makes unZipFile, MoveFiles and ExecuteCHK call
        ''' ReverseStepInstall instead of ReverseStep.
        ''' </summary>
        Public Property ProcessToPerform As Boolean
        ''' <summary>
        ''' Running total of database backup sizes from DiskSpace, compared there with the free
        ''' gigabytes on the startup drive.
        ''' </summary>
        Public Property backupSize As Double

        Public Sub StartVerify()
            CheckConnection()
        End Sub

        ''' <summary>
        ''' Reports Waiting, then Completed or Error, for the connection step. The method returns
        ''' True whenever the query ran, whatever its answer; only an exception gives False. The
        ''' answer itself goes into verifyOK and the status.
        ''' </summary>
        Public Function CheckConnection() As Boolean
            Dim statusStep As New StatusVerifyStep

            Try
                With statusStep
                    .CurrentStep = VerifySteps.Connection
                    .Status = StatusStepType._Waiting
                    .Message = "Revisando conexión."
                End With
                SetRequirementStatus(statusStep)

                Dim ProcessResult As Boolean
                Dim msg As String = String.Empty
                ProcessResult = CLS_ProductsProcess.IsConectedToInternet
                msg = IIf(ProcessResult, "OK", "El equipo no esta conectado a internet. Favor de verificar su conexion y que esta tenga acceso a internet.")

                verifyOK = ProcessResult
                With statusStep
                    .Status = If(ProcessResult, StatusStepType._Completed, StatusStepType._Error)
                    .Message = msg
                End With
                SetRequirementStatus(statusStep)

                Return True
            Catch ex As Exception
                With statusStep
                    .CurrentStep = VerifySteps.Connection
                    .Message = String.Format("No se pudo validar el requerimiento: [{0}]", ex.Message)
                    .Status = StatusStepType._Error
                End With
                SetRequirementStatus(statusStep)
                Return False
            End Try
        End Function

        Public Function DiskPermission() As Boolean
            Dim statusStep As New StatusVerifyStep

            Try
                With statusStep
                    .CurrentStep = VerifySteps.PermissionFolder
                    .Status = StatusStepType._Waiting
                    .Message = "Revisando permiso a la carpeta."
                End With
                SetRequirementStatus(statusStep)

                Dim ProcessResult As Boolean = False
                Try
                    ' The permission test is whether the startup folder's access control list can
                    ' be read. Success counts as OK and any exception as no permission; the list's
                    ' entries are not inspected.
                    Dim directorySecurity As System.Security.AccessControl.DirectorySecurity = Directory.GetAccessControl(Application.StartupPath)
                    ProcessResult = True
                Catch ex As Exception
                    ProcessResult = False
                End Try
                Dim msg As String = IIf(ProcessResult, "OK", "No se tiene permisos de escritura en la ruta principal de instalación.")
                ' Keeps an earlier failure: if verifyOK is already False it stays False, otherwise
                ' it takes this check's result.
                verifyOK = IIf(verifyOK, ProcessResult, verifyOK)

                With statusStep
                    .Status = If(ProcessResult, StatusStepType._Completed, StatusStepType._Error)
                    .Message = msg
                End With
                SetRequirementStatus(statusStep)

                Return True
            Catch ex As Exception
                With statusStep
                    .CurrentStep = VerifySteps.PermissionFolder
                    .Message = String.Format("No se pudo validar el requerimiento: [{0}]", ex.Message)
                    .Status = StatusStepType._Error
                End With
                SetRequirementStatus(statusStep)
                Return False
            Finally


            End Try

        End Function

        Public Function DiskSpace(Optional ProjectList As List(Of CLS_ProjectInfo) = Nothing) As Boolean
            Dim statusStep As New StatusVerifyStep

            Try
                With statusStep
                    .CurrentStep = VerifySteps.AvaliableSpace
                    .Status = StatusStepType._Waiting
                    .Message = "Revisando cantidad de espacio disponible."
                End With
                SetRequirementStatus(statusStep)

                ' For each project, the shared [GLOBAL].CONFIG is switched to that project's
                ' connection settings and the argument-less CheckSizeBackupDB is called. Sizes of
                ' projects with DoBackup are summed. Example: two such projects sized 1.5 and 0.7
                ' give 2.2. The field is not reset first, so a second call on the same instance
                ' adds to the earlier total.
                If ProjectList IsNot Nothing AndAlso ProjectList.Count > 0 Then
                    Dim rProyecto As New CLS_Project
                    For Each rp In ProjectList
                        [GLOBAL].CONFIG = rProyecto.GetConnectionStringsObject(rp)
                        If rp.DoBackup Then backupSize += CLS_ProductsProcess.CheckSizeBackupDB()
                    Next
                Else
                    ' Without a project list, the single size is assigned instead of added.
                    backupSize = CLS_ProductsProcess.CheckSizeBackupDB
                End If

                ' The first character of the startup path is taken as the drive letter, e.g. C
                ' from C:\App.
                Dim rootDirectoy As String = Application.StartupPath.Substring(0, 1)
                Dim root_drive As New DriveInfo(rootDirectoy)
                Dim ProcessResult As Boolean = False
                Dim msg As String = String.Empty

                If root_drive.IsReady Then
                    ' Bytes divided by 1073741824 give gibibytes as a Double, and assigning that
                    ' to a Long rounds to the nearest whole number, with ties going to the even
                    ' value. Example: 1.6 GiB free becomes 2 and passes the test below, while 1.4
                    ' becomes 1 and fails, since "> 1" needs at least 2 after rounding.
                    Dim GigasAvaliable As Long = root_drive.AvailableFreeSpace / 1073741824

                    If GigasAvaliable > 1 Then ProcessResult = True Else msg = "El equipo no cuenta con la memoria necesaria. Se recomienda tener al menos 1Gb disponible para un correcto funcionamiento."

                    ' When space falls short of the backup size, the check fails only if the
                    ' database is local. For a remote server the message turns into advice, and
                    ' ProcessResult keeps the outcome of the 1 GB test.
                    If GigasAvaliable < backupSize Then
                        If CLS_ProductsProcess.IsLocalDB Then
                            ProcessResult = False
                            msg = String.Format("El equipo no cuenta con la memoria necesaria para el respaldo de base de datos. Espacio requerido {0} Gigabytes aprox.", backupSize)
                        Else
                            msg = String.Format("Considere tener al menos {0} Gigabytes de espacio diponible en el servidor de base dedatos para los respaldos", backupSize)
                        End If
                    End If
                End If

                verifyOK = IIf(verifyOK, ProcessResult, verifyOK)
                With statusStep
                    .Status = If(ProcessResult, StatusStepType._Completed, StatusStepType._Error)
                    .Message = If(String.IsNullOrEmpty(msg), "OK", msg)
                End With
                SetRequirementStatus(statusStep)

                Return True
            Catch ex As Exception
                With statusStep
                    .CurrentStep = VerifySteps.AvaliableSpace
                    .Message = String.Format("No se pudo validar el requerimiento: [{0}]", ex.Message)
                    .Status = StatusStepType._Error
                End With
                SetRequirementStatus(statusStep)
                Return False
            Finally


            End Try
        End Function

        Public Function BackupPermission(Optional ProjectList As List(Of CLS_ProjectInfo) = Nothing) As Boolean
            Dim statusStep As New StatusVerifyStep

            Try
                With statusStep
                    .CurrentStep = VerifySteps.BackupPermission
                    .Status = StatusStepType._Waiting
                    .Message = "Revisando permisivo de respaldo de BD."
                End With
                SetRequirementStatus(statusStep)

                Dim ProcessResult As Boolean
                Dim msg As String = String.Empty

                ' Walks the projects, switching [GLOBAL].CONFIG to each before asking
                ' HasBackupPermission. Projects with DoBackup False count as permitted without
                ' asking. Each visited project's BackupPermission flag is written, and the loop
                ' stops at the first refusal, so later projects keep whatever flag they had. The
                ' reported result is that of the last project examined.
                If ProjectList IsNot Nothing AndAlso ProjectList.Count > 0 Then
                    Dim rProyecto As New CLS_Project
                    For Each rp In ProjectList
                        [GLOBAL].CONFIG = rProyecto.GetConnectionStringsObject(rp)

                        If Not rp.DoBackup Then
                            ProcessResult = True
                        Else
                            ProcessResult = CLS_ProductsProcess.HasBackupPermission
                        End If

                        rp.BackupPermission = ProcessResult

                        If Not rp.BackupPermission Then
                            Exit For
                        End If
                    Next
                Else
                    ' Without a list, a single permission query decides the result.
                    ProcessResult = CLS_ProductsProcess.HasBackupPermission
                End If

                msg = IIf(ProcessResult, "OK", "El usuario actual no tiene permisos para respaldar la Base de datos. Poder realizar un respaldo permite la restauracion del sitema en caso de un error.")

                verifyOK = IIf(verifyOK, ProcessResult, verifyOK)
                With statusStep
                    .Status = If(ProcessResult, StatusStepType._Completed, StatusStepType._Error)
                    .Message = msg
                End With
                SetRequirementStatus(statusStep)

                Return True
            Catch ex As Exception
                With statusStep
                    .CurrentStep = VerifySteps.BackupPermission
                    .Message = String.Format("No se pudo validar el requerimiento: [{0}]", ex.Message)
                    .Status = StatusStepType._Error
                End With
                SetRequirementStatus(statusStep)
                Return False
            Finally


            End Try
        End Function

        ''' <summary>
        ''' Fetches the installation rules of the given satellite version and stores them in
        ''' InstalacionInfo. For each rule with Accion 1, it checks that the product named in
        ''' Parametros is among the installed satellites, comparing upper-cased codes after trimming
        ''' the parameter. A missing product makes the result False, builds a question for the UI,
        ''' and puts that product's name in the status's ProductName so the UI knows what to offer.
        ''' If several are missing, the last one found wins.
        ''' </summary>
        Public Function CheckRulesDependencia(SatelliteName As String, NewVersion As String) As Boolean
            Dim statusStep As New StatusVerifyStep

            Try
                With statusStep
                    .CurrentStep = VerifySteps.Dependence
                    .Status = StatusStepType._Waiting
                    .Message = "Revisando si depende otro producto."
                End With
                SetRequirementStatus(statusStep)

                Dim ProcessResult As Boolean
                Dim msg As String = String.Empty
                Dim adic As String = String.Empty
                Dim dep As String = String.Empty

                ' With a Nothing name or version, ProcessResult keeps its default False and the
                ' message stays empty. If the lookup itself returns Nothing, the check passes.
                If SatelliteName IsNot Nothing AndAlso NewVersion IsNot Nothing Then
                    InstalacionInfo = CLS_ProductsProcess.GetURLBySatelliteVersion(SatelliteName, NewVersion)
                    ProcessResult = True
                    msg = "Ok"
                    If InstalacionInfo IsNot Nothing AndAlso InstalacionInfo.Reglas IsNot Nothing AndAlso InstalacionInfo.Reglas.Any(Function(x) x.Accion = 1) Then
                        Dim bSatellite As New CLS_SatelliteBAL
                        Dim satList = bSatellite.GetSatellites()
                        For i = 0 To InstalacionInfo.Reglas.Length - 1
                            If InstalacionInfo.Reglas(i).Accion = 1 AndAlso Not String.IsNullOrEmpty(InstalacionInfo.Reglas(i).Parametros) Then
                                If satList.Find(Function(x) x.ProgramCode.ToUpper = InstalacionInfo.Reglas(i).Parametros.ToUpper.Trim) Is Nothing Then
                                    ProcessResult = False
                                    msg = String.Format("{2}Para poder instalar {0}, primero necesita tener instalado {1}.{2}¿Desea instalar {1}?", SatelliteName, InstalacionInfo.Reglas(i).Parametros.Trim, vbCrLf)
                                    dep = InstalacionInfo.Reglas(i).Parametros.Trim
                                End If
                            End If
                        Next
                    End If
                End If
                msg = IIf(ProcessResult, msg, msg)

                verifyOK = IIf(verifyOK, ProcessResult, verifyOK)
                Dim classProducts As New CLS_Processes
                With statusStep
                    .Status = If(ProcessResult, StatusStepType._Completed, StatusStepType._Error)
                    .Message = msg
                    .ProductName = dep
                End With
                SetRequirementStatus(statusStep)

                Return True
            Catch ex As Exception
                With statusStep
                    .CurrentStep = VerifySteps.Dependence
                    .Message = String.Format("No se pudo validar el requerimiento: [{0}]", ex.Message)
                    .Status = StatusStepType._Error
                End With
                SetRequirementStatus(statusStep)
                Return False
            End Try
        End Function
        ''' <summary>
        ''' Offers to install a missing dependency. It finds the product by exact name in the
        ''' project's server list, shows the xCNC270010 dialog modally, and on acceptance registers
        ''' the satellite and loads a new download control. It then shows the form object passed in
        ''' and starts that object's VerificationRequirement on a new thread through a new callback,
        ''' which replaces this instance's CallBack. NameForm is late-bound, so at run time it must
        ''' expose Show and VerificationRequirement. Errors are reported as a Dependence requirement
        ''' status.
        ''' </summary>
        Public Function InstallDependency(ProyectInfo As CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo, NameProduct As String, NameForm As Object, processToPerform As Boolean) As Boolean


            Dim Result As Boolean
            Dim statusStep As New StatusVerifyStep

            Try
                If ProyectInfo IsNot Nothing AndAlso NameProduct IsNot Nothing Then
                    Dim classProducts As New CLS_ProductsProcess
                    Dim listProductsProject = CLS_ProductsProcess.GetProducts(ProyectInfo)

                    Dim Product = listProductsProject.Find(Function(x) x.Name = NameProduct)
                    Dim install As Boolean = False
                    If Not Product Is Nothing Then

                        Dim form As New Forms.xCNC270010
                        form.SatelliteName = Product.Name
                        form.SatelliteVersion = Product.Version
                        form.ProyectName = ProyectInfo

                        Using form
                            form.NameForm = form
                            form.EnableForm = True
                            form.ShowDialog()
                            install = form.Result
                        End Using

                        If install = True Then
                            Dim satelliteBAL As New CLS_SatelliteBAL
                            satelliteBAL.RegisterSatellite(Product.Name, Product.Version)
                            Dim downloadSatelliteXtra As New Controls.DownloadSatellitesXtraUserControl
                            downloadSatelliteXtra.LoadData()
                        End If

                        NameForm.Show()
                        CallBack = New CLS_BackgroundCallBack
                        CallBack.RunMethod(New System.Threading.Thread(Sub() NameForm.VerificationRequirement()))

                    End If
                End If

            Catch ex As Exception
                With statusStep
                    .CurrentStep = VerifySteps.Dependence
                    .Message = String.Format("InstallDependency: [{0}]", ex.Message)
                    .Status = StatusStepType._Error
                End With
                SetRequirementStatus(statusStep)
            End Try

            Return Result
        End Function
        ''' <summary>
        ''' Fetches the installation info for SatelliteName at NewVersion into InstalacionInfo,
        ''' which DownloadVersion, AddListDLL and ExecuteCHK read later. Progress moves through 0,
        ''' 40, 80 and 100. Missing info or an empty download URL fails the step, and no rollback
        ''' runs because nothing on disk has changed yet.
        ''' </summary>
        Public Function FindSatellite(CompleteInstall As Boolean) As Boolean
            Dim Result As Boolean
            Dim statusStep As New StatusStep With {
                .CurrentStep = StepTypeUpdate.SearchSatellite,
                .Status = StatusStepType._Waiting,
                .ProgressAmount = 0,
                .Message = "Buscando satelite..."
            }

            Try
                SetProgressStatus(statusStep, "Buscando producto...")

                ' An offline machine fails the step before any server lookup.
                If Not CLS_ProductsProcess.IsConectedToInternet Then Throw New Exception("No se ha establecido conexión con www.minetra.com.mx")

                statusStep.ProgressAmount = 40
                SetProgressStatus(statusStep)

                InstalacionInfo = CLS_ProductsProcess.GetURLBySatelliteVersion(SatelliteName, NewVersion)

                statusStep.ProgressAmount = 80
                SetProgressStatus(statusStep)

                If InstalacionInfo Is Nothing OrElse String.IsNullOrEmpty(InstalacionInfo.URLDescarga) Then Throw New Exception("No se pudo recuperar la información del producto a descargar.")
                ' A non-empty bulletin goes to the UI as a BOLETIN event carrying the satellite
                ' name; BoolValue tells the UI whether a bulletin link is available.
                If Not String.IsNullOrEmpty(InstalacionInfo.Boletin) Then
                    CallBack.FireEvent(New CLS_BackgroundResponseInfo With {
                                       .StepCustom = "BOLETIN",
                                       .StrValue = SatelliteName,
                                       .MssgGral = String.Format("Boletin: {0}{1}", vbCrLf, InstalacionInfo.Boletin),
                                       .BoolValue = Not String.IsNullOrEmpty(InstalacionInfo.URLBoletin)
                                       })
                End If

                With statusStep
                    .Status = StatusStepType._Completed
                    .ProgressAmount = 100
                    .Message = "Búsqueda finalizada"
                End With
                SetProgressStatus(statusStep, "Búsqueda finalizada")

                ' Every caller passes True, which returns success here.
                If CompleteInstall Then Return True
            Catch ex As Exception
                With statusStep
                    .Status = StatusStepType._Error
                    statusStep.Message = String.Format("Proceso interrumpido. Error: {0}", ex.Message)
                End With
                SetProgressStatus(statusStep, statusStep.Message)
                Return False
            End Try
            Return Result
        End Function
        ''' <summary>
        ''' Ensures a valid zip of the new version sits at DownloadFullFileName. An existing
        ''' non-empty file is reused without downloading; otherwise the file is fetched while this
        ''' thread waits. Either way the file must open as a zip, or the step goes to tryReDownload,
        ''' which deletes the file and calls this method again.
        ''' </summary>
        Public Function DownloadVersion() As Boolean
            Dim Result As Boolean

            Try

                'Preparando el estatus del proceso
                Dim statusStep As New StatusStep With {
                    .CurrentStep = StepTypeUpdate.DownloadSatellite,
                    .Status = StatusStepType._Processing,
                    .ProgressAmount = 0,
                    .Message = String.Empty
                }
                'Mandando el estatus de inicio de proceso
                statusStep.Message = If(NumIntentos = 1, "Descargando...", String.Format("Reintento {0}...", NumIntentos))
                SetProgressStatus(statusStep, "Descargando producto...")

                ' The downloads folder lives under the roaming application-data path, not the
                ' startup folder.
                If Not Directory.Exists(PathFiles.DownloadFullFolderName) Then Directory.CreateDirectory(PathFiles.DownloadFullFolderName)
                Dim existDownload As Boolean = False
                If File.Exists(PathFiles.DownloadFullFileName) AndAlso New FileInfo(PathFiles.DownloadFullFileName).Length > 0 Then
                    existDownload = True
                Else
                    If File.Exists(PathFiles.DownloadFullFileName) Then
                        File.Delete(PathFiles.DownloadFullFileName)
                    End If
                    ' A new WebClient is created for each attempt. Its progress events drive the
                    ' bar, and its completion event releases the wait below. Completion fires
                    ' after success, error or cancellation alike, so the zip check that follows
                    ' decides the outcome.
                    Dim myWebClient As New WebClient
                    AddHandler myWebClient.DownloadProgressChanged, AddressOf DownloadProgressChanged
                    AddHandler myWebClient.DownloadFileCompleted, AddressOf DownloadFileCompleted
                    myWebClient.Credentials = New NetworkCredential("download_user", "<DOWNLOAD_PASSWORD>")
                    completeEvent.Reset()
                    myWebClient.DownloadFileAsync(New Uri(InstalacionInfo.URLDescarga), PathFiles.DownloadFullFileName)
                    completeEvent.Wait()
                End If

                ' Opening the archive is the validity test; a truncated or failed download throws
                ' here.
                Try
                    Using zip = ZipFile.Read(PathFiles.DownloadFullFileName)
                    End Using
                    existDownload = True
                Catch

                    existDownload = False
                End Try

                If existDownload Then
                    With statusStep
                        .Status = StatusStepType._Completed
                        .ProgressAmount = 100
                        .Message = "Descarga Finalizada"
                    End With
                    SetProgressStatus(statusStep, statusStep.Message)
                    Return True
                Else

                    Return tryReDownload()
                End If
            Catch ex As Exception
                Return tryReDownload()
            End Try
        End Function
        ''' <summary>
        ''' Retry policy. While NumIntentos is at most 5, it is raised, the thread sleeps 3 seconds,
        ''' the file is deleted and DownloadVersion runs again recursively. Counting the first
        ''' attempt as 1, that allows five retries and six attempts in all. After that an Error
        ''' status is sent and False is returned, with no rollback, because the download changed
        ''' nothing in the startup folder.
        ''' </summary>
        Private Function tryReDownload() As Boolean
            Try
                If NumIntentos <= 5 Then

                    NumIntentos += 1

                    System.Threading.Thread.Sleep(3000)

                    If File.Exists(PathFiles.DownloadFullFileName) Then
                        File.Delete(PathFiles.DownloadFullFileName)
                    End If
                    Return DownloadVersion()
                Else
                    IsProcessing = False
                    Dim statusStep As New StatusStep With {
                        .CurrentStep = StepTypeUpdate.DownloadSatellite,
                        .Status = StatusStepType._Error,
                        .ProgressAmount = 0,
                        .Message = "[Error en la descarga...]"
                    }
                    SetProgressStatus(statusStep, String.Format("Error al descargar el producto <{0}>", SatelliteName))
                End If
            Catch ex As Exception
                Console.WriteLine(ex.Message)
            End Try
            Return False
        End Function
        ''' <summary>
        ''' Forwards the WebClient's percentage to the UI with no message, so the bar moves without
        ''' log entries.
        ''' </summary>
        Private Sub DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs)
            Try
                Dim statusStep As New StatusStep With {
                    .CurrentStep = StepTypeUpdate.DownloadSatellite,
                    .Status = StatusStepType._Processing,
                    .ProgressAmount = e.ProgressPercentage,
                    .Message = Nothing
                }
                SetProgressStatus(statusStep)
            Catch ex As Exception
                Console.WriteLine(ex.Message)
            End Try
        End Sub
        Private Sub DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
            completeEvent.Set()
        End Sub

        ''' <summary>
        ''' Closes running copies of the satellite after asking the user. Only processes started
        ''' from the startup folder's SatelliteName.exe count. OK kills each one and waits for it to
        ''' exit; Cancel throws, and the rollback for this step only marks the search and download
        ''' as reverted.
        ''' </summary>
        Public Function KillProcess() As Boolean
            Dim Result As Boolean

            Dim statusStep As New StatusStep With {
                .CurrentStep = StepTypeUpdate.KillProcess,
                .Status = StatusStepType._Processing,
                .ProgressAmount = 0,
                .Message = String.Empty
            }

            Try
                SetProgressStatus(statusStep, "Finalizando procesos...")

                If isCancelled Then Throw New Exception("Proceso cancelado por el usuario.")

                Dim Processes = GetRunningSatellite()
                Dim msg As String
                If Processes IsNot Nothing AndAlso Processes.Count > 0 Then
                    msg = String.Format("Es necesario cerrar el programa <{0}.exe>, No podrá  utilizar este programa hasta concluir la actualización.{1}Presione ""Aceptar"" para cerrar el programa <{0}.exe> y continuar con la actualización.{1}Presione Cancelar para detener el proceso de actualización.", SatelliteName, Environment.NewLine)

                    If MessageBox.Show(msg, "Confirmación", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.OK Then

                        For Each p In Processes
                            p.Kill()
                            p.WaitForExit()
                        Next
                    Else
                        Throw New Exception("Cancelado por Usuario")
                    End If

                End If

                With statusStep
                    .Status = StatusStepType._Completed
                    .ProgressAmount = 100
                    .Message = "Procesos finalizados"
                End With
                SetProgressStatus(statusStep, statusStep.Message)

                Return True
            Catch ex As Exception
                With statusStep
                    .Status = StatusStepType._Error
                    statusStep.Message = String.Format("Proceso interrumpido. Error: {0}", ex.Message)
                End With
                SetProgressStatus(statusStep, statusStep.Message)
                ReverseStep(StepTypeUpdate.KillProcess)
                Return False
            End Try
        End Function
        ''' <summary>
        ''' Matches processes by name first, then by full executable path compared
        ''' case-insensitively with the startup folder's SatelliteName.exe, so the same program
        ''' running from elsewhere is left alone. Processes whose main module cannot be read are
        ''' skipped.
        ''' </summary>
        Private Function GetRunningSatellite() As List(Of Process)
            Dim result As New List(Of Process)
            Try
                Dim Processes = Process.GetProcessesByName(SatelliteName, Environment.MachineName)

                If Processes IsNot Nothing AndAlso Processes.Length > 0 Then
                    Dim Paths As String = Path.GetFullPath(Path.Combine(PathFiles.MainPath, String.Format("{0}.exe", SatelliteName)))
                    For Each p In Processes
                        Dim ProcessPath As String
                        Try
                            ProcessPath = Path.GetFullPath(p.MainModule.FileName)
                        Catch
                            Continue For
                        End Try

                        If ProcessPath.Equals(Paths, StringComparison.OrdinalIgnoreCase) Then result.Add(p)
                    Next
                End If
            Catch ex As Exception
                Throw New Exception(String.Format("GetRunningSatelite: {0}", ex.Message))
            End Try
            Return result
        End Function
        ''' <summary>
        ''' Copies to the backup folder only those startup-folder files that the old version's
        ''' Archivos list names, matched case-insensitively, and records their names in
        ''' listOldFiles. If the old version's info or file list is missing, nothing is copied and
        ''' the step still completes. A failure rolls back from BackupFiles, moving copied files
        ''' back where missing.
        ''' </summary>
        Public Function BackCurrentVersion() As Boolean
            Dim Result As Boolean

            Dim statusStep As New StatusStep With {
                .CurrentStep = StepTypeUpdate.BackupFiles,
                .Status = StatusStepType._Processing,
                .ProgressAmount = 0,
                .Message = String.Empty
            }

            Dim dir As DirectoryInfo
            Dim files() As FileInfo

            Try
                SetProgressStatus(statusStep, "Respaldando archivos de versión previa...")

                If isCancelled Then Throw New Exception("Proceso cancelado por el usuario.")

                If Not Directory.Exists(PathFiles.BackupSatelliteFullFolderName) Then Directory.CreateDirectory(PathFiles.BackupSatelliteFullFolderName)

                dir = New DirectoryInfo(PathFiles.MainPath)
                files = dir.GetFiles()

                Dim pInfo As CLS_InstalacionInfo = CLS_ProductsProcess.GetURLBySatelliteVersion(SatelliteName, OldVersion)
                Dim filesInfo As New List(Of FileInfo)

                If pInfo IsNot Nothing AndAlso pInfo.Archivos IsNot Nothing AndAlso pInfo.Archivos.Length > 0 Then
                    For Each file In files
                        Dim listInfo = pInfo.Archivos.Where(Function(x) x.Nombre.Equals(file.Name, StringComparison.OrdinalIgnoreCase)).ToArray()
                        If listInfo IsNot Nothing AndAlso listInfo.Length > 0 Then
                            filesInfo.Add(file)
                        End If
                    Next
                End If

                ' Math.Max avoids dividing by zero when no file matches. Example with three files:
                ' each adds 33.33, shown after rounding as 33, 67 and 100.
                Dim pStep As Double = 100 / Math.Max(1, filesInfo.Count)
                Dim copyAmount As Double = 0
                For Each f In filesInfo
                    CopyFileToDirectory(f.FullName, PathFiles.BackupSatelliteFullFolderName)
                    listOldFiles.Add(f.Name)
                    copyAmount += pStep
                    With statusStep
                        .Status = StatusStepType._Processing
                        .ProgressAmount = Math.Round(copyAmount)
                        .Message = String.Format("Copiando ""{0}""", f.Name)
                    End With
                    SetProgressStatus(statusStep)
                Next

                With statusStep
                    .Status = StatusStepType._Completed
                    .ProgressAmount = 100
                    .Message = "Respaldo finalizado"
                End With
                SetProgressStatus(statusStep, statusStep.Message)

                Return True
            Catch ex As Exception
                With statusStep
                    .Status = StatusStepType._Error
                    statusStep.Message = String.Format("Proceso interrumpido. Error: {0}", ex.Message)
                End With
                SetProgressStatus(statusStep, statusStep.Message)
                ReverseStep(StepTypeUpdate.BackupFiles)
                Return False
            End Try
        End Function
        ''' <summary>
        ''' Overwrites an existing file of the same name. The case-insensitive path comparison skips
        ''' copying a file onto itself, and a missing source or empty directory does nothing.
        ''' </summary>
        Private Sub CopyFileToDirectory(ByVal FileName As String, ByVal _Directory As String)
            If Not String.IsNullOrEmpty(_Directory) AndAlso File.Exists(FileName) Then
                Dim fi As New FileInfo(FileName)
                If Not Directory.Exists(_Directory) Then Directory.CreateDirectory(_Directory)

                Dim DestFile = Path.Combine(_Directory, fi.Name)

                If Not String.Compare(FileName, DestFile, True) = 0 Then
                    If File.Exists(DestFile) Then File.Delete(DestFile)
                    File.Copy(FileName, DestFile)
                End If
            End If
        End Sub
        ''' <summary>
        ''' Returns True only when the file was actually moved. If the destination exists and
        ''' DeleteExistFile is False, the source stays (or is deleted when DeleteUnmovedFiles is
        ''' True) and False is returned. A missing source, empty directory or move onto the same
        ''' path also yields False.
        ''' </summary>
        Private Function MoveFileToDirectory(ByVal FileName As String, ByVal _Directory As String, Optional DeleteUnmovedFiles As Boolean = False, Optional DeleteExistFile As Boolean = False) As Boolean
            If Not String.IsNullOrEmpty(_Directory) AndAlso File.Exists(FileName) Then
                Dim fi = New FileInfo(FileName)
                If Not Directory.Exists(_Directory) Then Directory.CreateDirectory(_Directory)

                Dim DestFile As String = Path.Combine(_Directory, fi.Name)

                If Not String.Compare(FileName, DestFile, True) = 0 Then
                    If DeleteExistFile Then File.Delete(DestFile)
                    If Not File.Exists(DestFile) Then
                        File.Move(FileName, DestFile)
                        Return True
                    Else
                        If DeleteUnmovedFiles Then File.Delete(FileName)
                        Return False
                    End If
                End If
            End If
        End Function
        ''' <summary>
        ''' Zips the backup folder into BackupFullFileName, which carries the old version. If that
        ''' zip already exists, a suffix with the current time in yyMMddhhmm form is added, so
        ''' earlier backups are kept. After saving, the unzipped backup folder is deleted, and a
        ''' failed delete is only logged. unZipBackup later picks the newest zip whose name starts
        ''' with the same base, so suffixed names are still found.
        ''' </summary>
        Public Function CompressBackupFiles() As Boolean
            Dim Result As Boolean

            Dim statusStep As New StatusStep With {
                .CurrentStep = StepTypeUpdate.CompressFiles,
                .Status = StatusStepType._Processing,
                .ProgressAmount = 0,
                .Message = String.Empty
            }

            Try
                SetProgressStatus(statusStep, "Comprimiendo archivos respaldados...")

                If isCancelled Then Throw New Exception("Proceso cancelado por el usuario.")

                Dim BackupFileName As String = PathFiles.BackupFullFileName

                If File.Exists(PathFiles.BackupFullFileName) Then BackupFileName = String.Format("{0}_{1}.zip", PathFiles.BackupFullFileName.Replace(".zip", ""), Date.Now.ToString("yyMMddhhmm"))
                ' If even the suffixed name exists, nothing is zipped and the step still reports
                ' completion.
                If Not File.Exists(BackupFileName) Then
                    Using zip As New ZipFile
                        AddHandler zip.SaveProgress, AddressOf ZipProgress

                        zip.AddDirectory(PathFiles.BackupSatelliteFullFolderName)
                        zip.Save(BackupFileName)
                    End Using

                    Try
                        Dim dirDelete As New DirectoryInfo(PathFiles.BackupSatelliteFullFolderName)
                        dirDelete.Delete(True)
                    Catch ex As Exception
                        Console.WriteLine(ex.Message)
                    End Try
                End If
                With statusStep
                    .Status = StatusStepType._Completed
                    .ProgressAmount = 100
                    .Message = "Compresión finalizada"
                End With
                SetProgressStatus(statusStep, statusStep.Message)

                Return True
            Catch ex As Exception
                With statusStep
                    .Status = StatusStepType._Error
                    statusStep.Message = String.Format("Proceso interrumpido. Error: {0}", ex.Message)
                End With
                SetProgressStatus(statusStep, statusStep.Message)
                ReverseStep(StepTypeUpdate.CompressFiles)
                Return False
            End Try
        End Function
        ''' <summary>
        ''' Percentage of entries written. The Double quotient is rounded when stored in the
        ''' Integer; e.g. 1 of 3 entries gives 33.
        ''' </summary>
        Private Sub ZipProgress(ByVal sender As Object, ByVal e As SaveProgressEventArgs)
            If e.EventType = Ionic.Zip.ZipProgressEventType.Saving_AfterWriteEntry Then
                Dim pVal As Integer = (e.EntriesSaved * 100) / e.EntriesTotal

                Dim statusStep As New StatusStep With {
                    .CurrentStep = StepTypeUpdate.CompressFiles,
                    .Status = StatusStepType._Processing,
                    .ProgressAmount = pVal,
                    .Message = String.Format("Comprimiendo ""{0}""", If(e.CurrentEntry Is Nothing, Nothing, e.CurrentEntry.FileName))
                }
                SetProgressStatus(statusStep)
            End If
        End Sub

        ''' <summary>
        ''' With DoBackup True it requires ProyectInfo, checks that the project's databases are
        ''' reachable, and backs them up if BackupCanBeDone accepts the project's server, user,
        ''' password and database names. When BackupCanBeDone refuses, the step still completes
        ''' without a backup. With DoBackup False it only reports the skipped backup and its size. A
        ''' failure rolls back from BackupDB through the file backup chain.
        ''' </summary>
        Public Function BackupDB(DoBackup As Boolean) As Boolean
            Dim Result As Boolean
            '======================================================================================================
            ' BACKUP DB
            '======================================================================================================

            ' Determinar la información existente para que podamos restaurar el proyecto
            ' en la falla de la execucion, incluyendo BD

            Dim statusStep As New StatusStep With {
                .CurrentStep = StepTypeUpdate.BackupDB,
                .Status = StatusStepType._Processing,
                .ProgressAmount = 0,
                .Message = String.Empty
            }

            Try


                SetProgressStatus(statusStep, String.Format("Respaldando bases de datos..."))

                If isCancelled Then Throw New Exception("Proceso cancelado por el usuario.")

                If DoBackup Then

                    If ProyectInfo Is Nothing Then Throw New Exception("No se recibió correctamente la información del proyecto")

                    Dim ProjectBal As New CLS_Project
                    Dim config As CLS_Config99

                    Try
                        With statusStep
                            .ProgressAmount = 10
                            .Message = "Verificando la conectividad con el proyecto."
                        End With
                        SetProgressStatus(statusStep)

                        ' Any connection error is replaced by a fixed message, so the underlying
                        ' error text is not reported.
                        ProjectBal.VerifyConnectionToProjectDatabases(ProyectInfo)
                    Catch ex As Exception
                        Throw New Exception("No fue posible conectarse a las bases de datos de este proyecto, por el momento no es posible realizar el respaldo.")
                    End Try

                    config = ProjectBal.GetConnectionStringsObject(ProyectInfo)

                    If ProjectBal.BackupCanBeDone(ProyectInfo.PasswordServer, ProyectInfo.PasswordUser, ProyectInfo.PasswordPassword, ProyectInfo.EbookDatabase, ProyectInfo.PasswordDatabase, ProyectInfo.WelraviaDatabase) Then
                        With statusStep
                            .ProgressAmount = 20
                            .Message = "Respaldando BD del proyecto..."
                        End With
                        SetProgressStatus(statusStep)

                        ProjectBal.BackupProject(config)
                    End If
                End If

                With statusStep
                    .Status = StatusStepType._Completed
                    .ProgressAmount = 100
                    .Message = "BD Respaldado correctamente."
                End With
                ' The size is shown in megabytes with grouping; e.g. 1234.5 formats as 1,234.5.
                If Not DoBackup Then statusStep.Message = String.Format("OK - Respaldo omitido ({0:###,###.##} MegaBytes)", CLS_ProductsProcess.CheckSizeBackupDB_InMB())
                SetProgressStatus(statusStep, statusStep.Message)

                Return True
            Catch ex As Exception
                With statusStep
                    .Status = StatusStepType._Error
                    statusStep.Message = String.Format("Proceso interrumpido. Error: {0}", ex.Message)
                End With
                SetProgressStatus(statusStep, statusStep.Message)
                ReverseStep(StepTypeUpdate.BackupDB)
                Return False
            End Try
        End Function
        ''' <summary>
        ''' Extracts the downloaded zip into UncompressedFullFolderName, silently overwriting
        ''' anything left there by earlier runs.
        ''' </summary>
        Public Function unZipFile() As Boolean
            Dim Result As Boolean

            Dim statusStep As New StatusStep With {
                .CurrentStep = StepTypeUpdate.UnzipSatellite,
                .Status = StatusStepType._Processing,
                .ProgressAmount = 0,
                .Message = String.Empty
            }

            Try
                SetProgressStatus(statusStep, "Descomprimiendo archivos de la nueva versión...")

                If isCancelled Then Throw New Exception("Proceso cancelado por el usuario.")

                If Not File.Exists(PathFiles.DownloadFullFileName) Then Throw New Exception("No se encontró el archivo zip descargado.")

                Using zip As ZipFile = Ionic.Zip.ZipFile.Read(PathFiles.DownloadFullFileName)
                    AddHandler zip.ExtractProgress, AddressOf ExtractProgress
                    zip.ExtractAll(PathFiles.UncompressedFullFolderName, ExtractExistingFileAction.OverwriteSilently)
                    zip.Dispose()
                End Using

                With statusStep
                    .Status = StatusStepType._Completed
                    .ProgressAmount = 100
                    .Message = "Archivos descomprimidos"
                End With
                SetProgressStatus(statusStep, statusStep.Message)

                Return True
            Catch ex As Exception
                With statusStep
                    .Status = StatusStepType._Error
                    statusStep.Message = String.Format("Proceso interrumpido. Error: {0}", ex.Message)
                End With
                SetProgressStatus(statusStep, statusStep.Message)
                If (ProcessToPerform) Then
                    ReverseStepInstall(StepTypeUpdate.UnzipSatellite)
                Else
                    ReverseStep(StepTypeUpdate.UnzipSatellite)
                End If

                Return False
            End Try
        End Function
        ''' <summary>
        ''' Same percentage rule as ZipProgress, counted over extracted entries.
        ''' </summary>
        Private Sub ExtractProgress(ByVal sender As Object, ByVal e As Ionic.Zip.ExtractProgressEventArgs)
            If e.EventType = Ionic.Zip.ZipProgressEventType.Extracting_AfterExtractEntry Then
                Dim pVal As Integer = (e.EntriesExtracted * 100) / e.EntriesTotal

                Dim statusStep As New StatusStep With {
                    .CurrentStep = StepTypeUpdate.UnzipSatellite,
                    .Status = StatusStepType._Processing,
                    .ProgressAmount = pVal,
                    .Message = String.Format("Descomprimiendo ""{0}""", If(e.CurrentEntry Is Nothing, Nothing, e.CurrentEntry.FileName))
                }
                SetProgressStatus(statusStep)
            End If
        End Sub
        ''' <summary>
        ''' Moves the extracted top-level files, then the top-level directories, into the startup
        ''' folder. An existing file is replaced only if the new one is an .exe or its name was
        ''' backed up by BackCurrentVersion; otherwise the existing file stays and the extracted
        ''' copy is deleted. Example: a new Sat.exe replaces the old one, while an existing file
        ''' absent from the old version's list survives. Only moved files, and directories that did
        ''' not exist before, go into listFiles.
        ''' </summary>
        Public Function MoveFiles() As Boolean
            Dim Result As Boolean

            Dim statusStep As New StatusStep With {
                .CurrentStep = StepTypeUpdate.MoveFiles,
                .Status = StatusStepType._Processing,
                .ProgressAmount = 0,
                .Message = "Moviendo archivos..."
            }

            Try
                SetProgressStatus(statusStep, "Moviendo archivos...")

                If isCancelled Then Throw New Exception("Proceso cancelado por el usuario.")

                Dim downloadedDir As New DirectoryInfo(PathFiles.UncompressedFullFolderName)
                Dim downloadedFiles() = downloadedDir.GetFiles()

                Dim pStep As Double = 100 / Math.Max(1, downloadedFiles.Count)
                Dim pCount As Double = 0

                For Each item In downloadedFiles
                    ' A zip named after the satellite inside the extraction folder is left where
                    ' it is.
                    If Not item.Name = SatelliteName + ".zip" Then
                        If MoveFileToDirectory(item.FullName, PathFiles.MainPath, True, item.Extension = ".exe" OrElse listOldFiles.Contains(item.Name, StringComparer.OrdinalIgnoreCase)) Then
                            listFiles.Add(item.Name)
                        End If
                    End If
                    pCount += pStep

                    With statusStep
                        .Status = StatusStepType._Processing
                        ' ProgressAmount is an Integer, so the running Double is rounded; e.g. 2
                        ' of 3 files shows 67.
                        .ProgressAmount = pCount
                        .Message = String.Format("Moviendo ""{0}""", item.Name)
                    End With
                    SetProgressStatus(statusStep, statusStep.Message)
                Next

                Dim downloadedDirectorys() = downloadedDir.GetDirectories()
                ' Directory progress restarts at 0 and runs its own 0–100 pass.
                pStep = 100 / Math.Max(1, downloadedDirectorys.Count)
                pCount = 0
                For Each f In downloadedDirectorys
                    Dim newPath As String = PathFiles.MainPath + "\" + f.Name

                    If Not Directory.Exists(newPath) Then
                        FileIO.FileSystem.MoveDirectory(f.FullName, newPath)
                        listFiles.Add(f.Name)
                    Else
                        ' Directories that already existed are merged with overwrite and not
                        ' recorded, so a rollback leaves them in place.
                        FileIO.FileSystem.MoveDirectory(f.FullName, newPath, True)
                    End If

                    pCount += pStep

                    With statusStep
                        .Status = StatusStepType._Processing
                        .ProgressAmount = pCount
                        .Message = String.Format("Moviendo ""{0}""", f.Name)
                    End With
                    SetProgressStatus(statusStep, statusStep.Message)
                Next

                With statusStep
                    .Status = StatusStepType._Completed
                    .ProgressAmount = 100
                    .Message = "Movimiento Finalizado"
                End With
                SetProgressStatus(statusStep, statusStep.Message)

                Return True
            Catch ex As Exception
                With statusStep
                    .Status = StatusStepType._Error
                    statusStep.Message = String.Format("Proceso interrumpido. Error: {0}", ex.Message)
                End With
                SetProgressStatus(statusStep, statusStep.Message)
                If (ProcessToPerform) Then
                    ReverseStepInstall(StepTypeUpdate.MoveFiles)
                Else
                    ReverseStep(StepTypeUpdate.MoveFiles)
                End If

                Return False
            End Try
        End Function
        ''' <summary>
        ''' Runs every Accion 2 rule of the installation info after confirming the project's
        ''' databases are reachable. Each rule's Parametros begins with an executable name ending in
        ''' .exe. CHK_NET.exe is handled in-process through VerifyProjectDatabases; any other
        ''' executable is started from the startup folder with the rest of the text as arguments and
        ''' reports progress over a named pipe. A rule whose text is SKIP only posts a notice. Any
        ''' failure reports the error and runs the rollback matching ProcessToPerform.
        ''' </summary>
        Public Function ExecuteCHK() As Boolean
            Dim Result As Boolean

            Dim statusStep As New StatusStep With {
                .CurrentStep = StepTypeUpdate.CHK,
                .Status = StatusStepType._Processing,
                .ProgressAmount = 0,
                .Message = String.Empty
            }

            Try
                SetProgressStatus(statusStep, "Actualizando bases de datos...")

                If isCancelled Then Throw New Exception("Proceso cancelado por el usuario.")

                Dim startInfo = New System.Diagnostics.ProcessStartInfo()


                '==================================================================================================
                ' Leer el archivo installInfo y buscar el CHK o los CHKs que se tengan que correr
                ' recuerda que un producto posteriormente pudo haber solicitado correr varios CHKs.
                ' ejecutar cada CHK y cerrarlo entonces.
                '==================================================================================================

                If InstalacionInfo Is Nothing Then InstalacionInfo = CLS_ProductsProcess.GetURLBySatelliteVersion(SatelliteName, NewVersion)

                ' At least one Accion 2 rule is required; without one, the step fails and rolls
                ' back.
                If InstalacionInfo.Reglas Is Nothing OrElse Not InstalacionInfo.Reglas.Any(Function(x) x.Accion = 2) Then Throw New Exception("No se especificó el CHK a correr en la información de la actualzación.")

                Try
                    Dim projectBal As New CLS_Project
                    projectBal.VerifyConnectionToProjectDatabases(ProyectInfo)
                Catch ex As Exception
                    Throw New Exception("No fue posible conectarse a las bases de datos de este proyecto, por el momento no es posible realizar la actualización.")
                End Try

                For Each regla In InstalacionInfo.Reglas
                    If regla.Accion = 2 Then

                        ' Cuts Parametros just after ".exe". Example: "Chk.exe /u:&USR /p:&PSS"
                        ' gives chk_name "Chk.exe", and the arguments below become "/u:&USR
                        ' /p:&PSS".
                        Dim chk_name As String = regla.Parametros.Substring(0, regla.Parametros.IndexOf(".exe") + 4)

                        If regla.Parametros.Trim.Equals("SKIP") Then
                            With statusStep
                                .Status = StatusStepType._Processing
                                .ProgressAmount = 0
                                .Message = String.Format("Verificacion de tablas de {0} no se ejecuto, posiblemente se requerira la futura ejecucion manual.", InstalacionInfo.Producto)
                            End With
                            SetProgressStatus(statusStep, statusStep.Message)
                        Else
                            If chk_name.Equals("CHK_NET.exe") Then
                                Dim rProyecto As New Global.LORVAVEX.MINETRA.Chk_Net.BusinessLayer.CLS_Project
                                Dim Eresult As Boolean
                                Dim mError As String = ""
                                Dim complete As Boolean
                                ' Repeats the in-process verification while it fails and the user
                                ' answers Yes to retrying; answering No leaves the loop with the
                                ' last failure.
                                Do
                                    Try
                                        Eresult = rProyecto.VerifyProjectDatabases(ProyectInfo)
                                    Catch ex As Exception
                                        mError = ex.Message
                                    End Try
                                    complete = Eresult = False AndAlso MessageBox.Show(String.Format("El proceso de verificación no se completó, ¿Desea volver a intentar desde el paso en el que se interrumpió?{0}{0}El Error: {1}", vbCrLf, mError), "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes
                                Loop While (complete)
                                ' mError holds the last exception text, or is empty when
                                ' verification returned False without throwing.
                                If Not Eresult Then Throw New Exception(mError)
                            Else

                                Dim params As String = regla.Parametros.Replace(chk_name, "").Trim

                                Dim user As String = "LORVAVEX"
                                Dim pass As String = "XXXX"
                                ' The &USR and &PSS tokens in the arguments are replaced by the
                                ' login and password of a user looked up by a fixed login, or else
                                ' the first user. Preset values remain when the found user's
                                ' fields are Nothing. This also overwrites the shared
                                ' [GLOBAL].gUsuario.
                                [GLOBAL].gUsuario = PROCNASA.Classes.CLS_USUARIO.GetUsuaurioByLogin_("LORVAVEX")
                                If [GLOBAL].gUsuario Is Nothing Then [GLOBAL].gUsuario = PROCNASA.Classes.CLS_USUARIO.GetFirstUser()
                                If Not [GLOBAL].gUsuario.Login Is Nothing Then user = [GLOBAL].gUsuario.Login
                                If Not [GLOBAL].gUsuario.Password Is Nothing Then pass = [GLOBAL].gUsuario.Password
                                params = params.Replace("&USR", user)
                                params = params.Replace("&PSS", pass)

                                Dim processTask As New Process
                                Using processTask
                                    Dim fileChk = New FileInfo(String.Format("{0}\{1}", PathFiles.MainPath, chk_name))
                                    startInfo.FileName = fileChk.ToString 'Archivo chk  
                                    startInfo.WorkingDirectory = fileChk.DirectoryName 'Carpeta donde se encuentra el chk
                                    startInfo.Arguments = params
                                    processTask.StartInfo = startInfo
                                    processTask.StartInfo.UseShellExecute = False
                                    processTask.StartInfo.RedirectStandardOutput = True

                                    ' The checker is started before the pipe server exists, so the
                                    ' checker has to reach ConnectionServer after this point.
                                    processTask.Start()

                                    Dim cts = New CancellationTokenSource
                                    Dim token As CancellationToken = cts.Token
                                    Dim tFake As System.Threading.Tasks.Task = Nothing

                                    Try
                                        ' Server end of a single-instance, message-mode pipe named
                                        ' ConnectionServer. The checker connects as the client and
                                        ' writes text messages.
                                        Using pipeClient As NamedPipeServerStream = New NamedPipeServerStream("ConnectionServer", PipeDirection.InOut, 1, PipeTransmissionMode.Message)
                                            ' Fallback: if no client connects within 10 seconds,
                                            ' FakeChk connects and closes at once, so
                                            ' WaitForConnection cannot block forever. A real
                                            ' connection cancels the token first, and the fallback
                                            ' then does nothing.
                                            tFake = System.Threading.Tasks.Task.Factory.StartNew(
                                                Sub()
                                                    Thread.Sleep(10000)
                                                    If Not token.IsCancellationRequested Then
                                                        FakeChk()
                                                    End If
                                                End Sub, token)
                                            pipeClient.WaitForConnection()
                                            cts.Cancel()
                                            Dim response As String = String.Empty
                                            Dim messageProgress As String = String.Empty
                                            ' New Byte(1024) has 1025 elements. Each read is
                                            ' followed by a fresh zeroed array of the same size,
                                            ' so bytes from an earlier, longer read do not linger.
                                            Dim buffer = New Byte(1024) {}
                                            Dim count As Short = 0
                                            ' The outer loop handles one complete message per pass
                                            ' and runs until the client disconnects;
                                            ' MessageClientProduct may throw to end it early.
                                            Do
                                                Do
                                                    pipeClient.Read(buffer, 0, buffer.Length)
                                                    response = System.Text.Encoding.UTF8.GetString(buffer)
                                                    buffer = New Byte(buffer.Length - 1) {}
                                                    count += 1
                                                Loop Until pipeClient.IsMessageComplete
                                                messageProgress = response.Replace("\0", "")
                                                MessageClientProduct(messageProgress, statusStep)

                                            Loop While pipeClient.IsConnected
                                            ' count is the total number of reads. The fallback
                                            ' client sends nothing and disconnects, which leaves a
                                            ' single read, so one read or fewer means the checker
                                            ' never connected.
                                            If tFake IsNot Nothing AndAlso count <= 1 Then
                                                Throw New Exception("No se logro conectar al proceso del CHK")
                                            End If
                                        End Using
                                    Catch ex As Exception
                                        Throw New Exception(ex.Message)
                                    Finally
                                        ' Allows the checker 10 seconds to exit after the pipe
                                        ' closes, then kills it.
                                        Dim exited = processTask.WaitForExit(10000)
                                        If tFake IsNot Nothing AndAlso tFake.IsCompleted Then tFake.Dispose()
                                        If Not exited Then processTask.Kill()

                                    End Try
                                End Using
                            End If

                        End If

                    End If

                Next regla

                With statusStep
                    .Status = StatusStepType._Completed
                    .ProgressAmount = 100
                    .Message = "Actualización Finalizada"
                End With
                SetProgressStatus(statusStep, statusStep.Message)

                Return True
            Catch ex As Exception
                With statusStep
                    .Status = StatusStepType._Error
                    statusStep.Message = String.Format("Proceso interrumpido. Error: {0}", ex.Message)
                End With
                SetProgressStatus(statusStep, statusStep.Message)
                If (ProcessToPerform) Then
                    ReverseStepInstall(StepTypeUpdate.CHK)
                Else
                    ReverseStep(StepTypeUpdate.CHK)
                End If
                Return False
            End Try
        End Function
        ''' <summary>
        ''' Connects to the local pipe with a 1-second timeout and closes at once; any error is
        ''' ignored.
        ''' </summary>
        Private Sub FakeChk()
            Try
                Dim pipeClient As NamedPipeClientStream = New NamedPipeClientStream("ConnectionServer")
                pipeClient.Connect(1000)
                pipeClient.Dispose()
            Catch ex As Exception
            End Try
        End Sub
        ''' <summary>
        ''' "[PROGRESS] n" sets the bar to n, with a waiting text at 100 or more. "[ERROR] text"
        ''' throws with that text, which ends the pipe loop and fails the step. Other messages are
        ''' ignored, and a non-numeric progress value throws a FormatException.
        ''' </summary>
        Private Sub MessageClientProduct(Message As String, status As StatusStep)
            If (Message.Contains("[PROGRESS]")) Then
                Dim pg As Integer = Integer.Parse(Message.Replace("[PROGRESS]", "").Trim)
                With status
                    .Status = StatusStepType._Processing
                    .ProgressAmount = pg
                    .Message = If(pg >= 100, "Espere un momento...", Nothing)
                End With
                SetProgressStatus(status)
            ElseIf (Message.Contains("[ERROR]")) Then
                Throw New Exception(Message.Replace("[ERROR]", String.Empty).Trim)
            End If
        End Sub
        ''' <summary>
        ''' Clears the downloads folder except the newest zip of each product, deletes every
        ''' subfolder there (including extraction folders), then rewrites the DLL list. When both
        ''' versions are set it calls DeleteProductoByWs with the name and both versions; a False
        ''' answer only posts a note at 99%. There is no rollback: errors are reported and False is
        ''' returned.
        ''' </summary>
        Public Function DeleteZip() As Boolean
            Dim Result As Boolean

            Dim statusStep As New StatusStep With {
                .CurrentStep = StepTypeUpdate.DeleteZip,
                .Status = StatusStepType._Processing,
                .ProgressAmount = 0,
                .Message = "Eliminando..."
            }

            Try
                SetProgressStatus(statusStep, "Eliminado archivo ZIP descargado...")

                Dim dir As DirectoryInfo
                Dim files() As FileInfo
                Dim directorys() As DirectoryInfo

                If Directory.Exists(PathFiles.DownloadFullFolderName) Then

                    dir = New DirectoryInfo(PathFiles.DownloadFullFolderName)
                    files = dir.GetFiles()
                    directorys = dir.GetDirectories()

                    ' Passed ByRef, so files comes back without the zips that must be kept.
                    ExcludeLastZip(files)

                    Dim pStep As Double = 100 / Math.Max(1, files.Count + directorys.Count)
                    Dim pCount As Double = 0

                    For Each f In files
                        File.Delete(f.FullName)
                        pCount += pStep
                        With statusStep
                            .Status = StatusStepType._Processing
                            .ProgressAmount = pCount
                            .Message = Nothing
                        End With
                        SetProgressStatus(statusStep)
                    Next

                    For Each d In directorys
                        Directory.Delete(d.FullName, True)
                        pCount += pStep
                        With statusStep
                            .Status = StatusStepType._Processing
                            .ProgressAmount = pCount
                            .Message = Nothing
                        End With
                        SetProgressStatus(statusStep)
                    Next

                End If

                AddListDLL()
                If (Not String.IsNullOrWhiteSpace(OldVersion) AndAlso Not String.IsNullOrWhiteSpace(NewVersion)) AndAlso Not CLS_ProductsProcess.DeleteProductoByWs(SatelliteName, OldVersion, NewVersion) Then
                    With statusStep
                        .Status = StatusStepType._Processing
                        .ProgressAmount = 99
                        .Message = "No se logro eliminar los archivos de la version anterior."
                    End With
                    SetProgressStatus(statusStep)
                End If

                With statusStep
                    .Status = StatusStepType._Completed
                    .ProgressAmount = 100
                    .Message = "Eliminación Finalizada"
                End With
                SetProgressStatus(statusStep, statusStep.Message)

                Return True
            Catch ex As Exception
                With statusStep
                    .Status = StatusStepType._Error
                    statusStep.Message = String.Format("Proceso interrumpido. Error: {0}", ex.Message)
                End With
                SetProgressStatus(statusStep, statusStep.Message)
                Return False
            End Try
        End Function
        ''' <summary>
        ''' Removes from the array the zip files that must survive: for each base name before ".v",
        ''' the one with the highest version. Example: Sat.v1.2.zip and Sat.v1.10.zip compare as
        ''' versions 1.2 and 1.10, so Sat.v1.10.zip is kept and Sat.v1.2.zip is deleted. Zip names
        ''' without ".v" are not kept, and non-zip files stay in the array. Version text that does
        ''' not parse throws, with the method name added.
        ''' </summary>
        Private Sub ExcludeLastZip(ByRef files As FileInfo())
            Try
                If files IsNot Nothing AndAlso files.Length > 0 Then
                    Dim listFiles As List(Of FileInfo) = files.ToList()
                    Dim listZip As List(Of FileInfo) = listFiles.FindAll(Function(x) x.Name.Contains(".zip"))

                    If listZip IsNot Nothing AndAlso listZip.Count > 0 Then
                        Dim listNameZip As New List(Of String)
                        For Each f In listZip
                            If f.Name.Contains(".v") Then
                                Dim nameFile As String = f.Name.Substring(0, f.Name.IndexOf(".v"))
                                If listNameZip.Count > 0 AndAlso listNameZip.Any(Function(x) x.Substring(0, x.IndexOf(".v")).Equals(nameFile)) Then
                                    Dim nameFileOld As String = listNameZip.First(Function(x) x.Substring(0, x.IndexOf(".v")).Equals(nameFile))
                                    Dim newVersion As Version = New Version(f.Name.Replace(nameFile, "").Replace(".v", "").Replace(".zip", ""))
                                    Dim oldVersion As Version = New Version(nameFileOld.Replace(nameFile, "").Replace(".v", "").Replace(".zip", ""))
                                    If newVersion > oldVersion Then
                                        listNameZip.Remove(nameFileOld)
                                        listNameZip.Add(f.Name)
                                    End If
                                Else
                                    listNameZip.Add(f.Name)
                                End If
                            End If
                        Next
                        If listNameZip IsNot Nothing AndAlso listNameZip.Count > 0 Then
                            For Each item In listNameZip
                                listFiles.RemoveAll(Function(x) x.Name.Equals(item))
                            Next
                        End If
                        files = listFiles.ToArray()
                    End If
                End If
            Catch ex As Exception
                Throw New Exception(String.Format("ExcludeLastZip: {0}", ex.Message))
            End Try

        End Sub
        ''' <summary>
        ''' Rewrites the stored DLL list. All entries for SatelliteName are removed, and one entry
        ''' per file of the new installation info is added with the product and file versions.
        ''' InstalacionInfo must be set, or the access throws and DeleteZip fails.
        ''' </summary>
        Private Sub AddListDLL()
            Try
                Dim listDll As List(Of CLS_ProductsDLL.SateliteInfo) = CLS_ProductsDLL.LoadXML()
                If listDll Is Nothing Then
                    listDll = New List(Of CLS_ProductsDLL.SateliteInfo)
                End If
                listDll.RemoveAll(Function(x) x.NameSatelite = SatelliteName)
                If InstalacionInfo.Archivos IsNot Nothing AndAlso InstalacionInfo.Archivos.Length > 0 Then
                    For Each info In InstalacionInfo.Archivos
                        Dim dllInfo As CLS_ProductsDLL.SateliteInfo = New CLS_ProductsDLL.SateliteInfo()
                        With dllInfo
                            .NameSatelite = InstalacionInfo.Producto
                            .VersionSatelite = InstalacionInfo.Version
                            .NameDll = info.Nombre
                            .VersionDll = info.Version
                        End With
                        listDll.Add(dllInfo)
                    Next
                End If
                CLS_ProductsDLL.SaveXML(listDll)
            Catch ex As Exception
                Throw New Exception(String.Format("AddListDLL: {0}", ex.Message))
            End Try

        End Sub

        ''' <summary>
        ''' Must run after SatelliteName, OldVersion and NewVersion are set and before any step,
        ''' because all paths come from the object built here. Calling it again after changing those
        ''' values rebuilds the paths.
        ''' </summary>
        Public Sub Initialize()
            PathFiles = New CLS_PathFiles(SatelliteName, OldVersion, NewVersion)
        End Sub


        ''' <summary>
        ''' Appends one line to the day's log. Errors, including a missing Versions folder, are
        ''' ignored, so nothing is logged until that folder exists.
        ''' </summary>
        Public Sub WriteOnLog(text As String)
            Try
                If String.IsNullOrEmpty(text) Then Return
                File.AppendAllText(PathFiles.LogFullFileName, String.Format("{0}{1}", text, Environment.NewLine))
            Catch
            End Try
        End Sub

        ''' <summary>
        ''' Stamps the product, new version and project id on the status, fires it as a PROGRESS
        ''' event, and logs a line with the local time only when LogMessage is given.
        ''' </summary>
        Public Sub SetProgressStatus(status As StatusStep, Optional LogMessage As String = Nothing)
            status.ProductName = SatelliteName
            status.Version = NewVersion
            If Me.ProyectInfo IsNot Nothing Then status.ProyectId = Me.ProyectInfo.Id
            If CallBack IsNot Nothing Then CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "PROGRESS", .Obj = status})

            If Not String.IsNullOrWhiteSpace(LogMessage) Then WriteOnLog(String.Format("[{0}] {1}", DateTime.Now.ToLocalTime, LogMessage))
        End Sub
        ''' <summary>
        ''' Undoes an update from the failed step backwards by recursion. CHK or MoveFiles moves
        ''' placed files back to the extraction folder. Unzip then deletes the extraction folder
        ''' and, unless KeepDownloadedFile is set, the zip. CompressFiles or BackupDB extracts the
        ''' newest backup zip into the backup folder. BackupFiles moves backup files back to the
        ''' startup folder, and finally download and search are marked reverted. Example: a BackupDB
        ''' failure runs only the last three stages.
        ''' </summary>
        Private Sub ReverseStep(paso As StepTypeUpdate)
            IsProcessing = False
            Select Case paso
                Case StepTypeUpdate.CHK, StepTypeUpdate.MoveFiles
                    ReturnToFolderDownloadedFiles(listFiles)
                    CheckAsRevertedStep(StepTypeUpdate.MoveFiles)
                    ReverseStep(StepTypeUpdate.UnzipSatellite)
                Case StepTypeUpdate.UnzipSatellite
                    DeleteDownloadedFiles()
                    CheckAsRevertedStep(StepTypeUpdate.UnzipSatellite)
                    ReverseStep(StepTypeUpdate.CompressFiles)
                Case StepTypeUpdate.BackupDB, StepTypeUpdate.CompressFiles
                    unZipBackup()
                    CheckAsRevertedStep(StepTypeUpdate.CompressFiles)
                    ReverseStep(StepTypeUpdate.BackupFiles)
                Case StepTypeUpdate.BackupFiles
                    ReturnBackupDLLtoOrigin()
                    CheckAsRevertedStep(StepTypeUpdate.BackupFiles)
                    ReverseStep(StepTypeUpdate.DownloadSatellite)
                Case StepTypeUpdate.DownloadSatellite, StepTypeUpdate.KillProcess
                    CheckAsRevertedStep(StepTypeUpdate.DownloadSatellite)
                    CheckAsRevertedStep(StepTypeUpdate.SearchSatellite)
            End Select
        End Sub
        ''' <summary>
        ''' Shorter chain for first installs, where no backup exists. MoveFiles or CHK moves placed
        ''' files back; Unzip then deletes the downloads and marks the kill, download and search
        ''' steps as reverted.
        ''' </summary>
        Private Sub ReverseStepInstall(paso As StepTypeUpdate)
            IsProcessing = False
            Select Case paso
                Case StepTypeUpdate.MoveFiles, StepTypeUpdate.CHK
                    ReturnToFolderDownloadedFiles(listFiles)
                    CheckAsRevertedStep(StepTypeUpdate.BackupFiles)
                    ReverseStepInstall(StepTypeUpdate.UnzipSatellite)
                Case StepTypeUpdate.UnzipSatellite
                    DeleteDownloadedFiles()
                    CheckAsRevertedStep(StepTypeUpdate.KillProcess)
                    CheckAsRevertedStep(StepTypeUpdate.DownloadSatellite)
                    CheckAsRevertedStep(StepTypeUpdate.SearchSatellite)
            End Select
        End Sub
        ''' <summary>
        ''' A reverted step is shown as Completed with 0 progress and the "[Revertido]" text.
        ''' </summary>
        Private Sub CheckAsRevertedStep(CurrentStep As StepTypeUpdate)
            Dim statusStep As New StatusStep With {
                .CurrentStep = CurrentStep,
                .Status = StatusStepType._Completed,
                .ProgressAmount = 0,
                .Message = "[Revertido]"
            }
            SetProgressStatus(statusStep)
        End Sub
        Public Sub SetRequirementStatus(status As StatusVerifyStep)
            If CallBack IsNot Nothing Then CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "PROGRESS_REQUIREMENT", .Obj = status})
        End Sub
        ''' <summary>
        ''' Acts only when the zip still exists. It deletes the extraction folder, ignoring errors,
        ''' and deletes the zip unless KeepDownloadedFile is set; the Finally marks the download as
        ''' reverted either way.
        ''' </summary>
        Private Sub DeleteDownloadedFiles()
            Try
                If File.Exists(PathFiles.DownloadFullFileName) Then
                    Try
                        If Directory.Exists(PathFiles.UncompressedFullFolderName) Then Directory.Delete(PathFiles.UncompressedFullFolderName, True)
                    Catch
                    End Try
                    If Not KeepDownloadedFile Then File.Delete(PathFiles.DownloadFullFileName)
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("DeleteDownloadedFiles: {0}", ex.Message))
            Finally
                CheckAsRevertedStep(StepTypeUpdate.DownloadSatellite)
            End Try
        End Sub
        ''' <summary>
        ''' Moves each recorded name from the startup folder back to the extraction folder, as a
        ''' file or a directory; names no longer present are skipped.
        ''' </summary>
        Private Sub ReturnToFolderDownloadedFiles(listFiles As List(Of String))
            Dim newFilePath As String
            Dim oldFilePath As String
            For Each f In listFiles
                oldFilePath = PathFiles.MainPath + "\" + f
                newFilePath = PathFiles.UncompressedFullFolderName + "\" + f
                If File.Exists(oldFilePath) Then
                    File.Move(oldFilePath, newFilePath)
                ElseIf Directory.Exists(oldFilePath) Then
                    FileIO.FileSystem.MoveDirectory(oldFilePath, newFilePath)
                End If
            Next
            Dim statusStep As New StatusStep With {
                .CurrentStep = StepTypeUpdate.DownloadSatellite,
                .Status = StatusStepType._Completed,
                .ProgressAmount = 0,
                .Message = "[Revertido]"
            }
            SetProgressStatus(statusStep)
        End Sub
        ''' <summary>
        ''' For each file in the backup folder: if a file of that name exists in the startup folder,
        ''' the backup copy is deleted; otherwise the backup copy is moved there. Progress counts
        ''' down from 100. Errors on single files and on the final folder delete are ignored.
        ''' </summary>
        Private Sub ReturnBackupDLLtoOrigin()
            Dim statusStep As New StatusStep With {
                .CurrentStep = StepTypeUpdate.BackupFiles,
                .Status = StatusStepType._Processing,
                .ProgressAmount = 0,
                .Message = Nothing
            }
            Dim dir As New DirectoryInfo(Me.PathFiles.BackupSatelliteFullFolderName)
            Dim files() As FileInfo
            If dir.Exists Then
                files = dir.GetFiles()
                Dim pAmount As Double = 100 / Math.Max(1, files.Count)
                Dim pAcrum As Double = 0
                For Each f In files
                    Try
                        Dim FileInPath = Path.Combine(Me.PathFiles.MainPath, f.Name)
                        If File.Exists(FileInPath) Then
                            f.Delete()
                        Else
                            f.MoveTo(FileInPath)
                        End If
                    Catch
                    End Try
                    pAcrum += pAmount
                    With statusStep
                        .Status = StatusStepType._Processing
                        .ProgressAmount = Math.Round(100 - pAcrum)
                        .Message = String.Format("Revirtiendo ""{0}""", f.Name)
                    End With
                    SetProgressStatus(statusStep)
                Next

                Try
                    dir.Delete(True)
                Catch
                End Try
            End If
            With statusStep
                .Status = StatusStepType._Completed
                .ProgressAmount = 0
                .Message = "[Revertido]"
            End With
            SetProgressStatus(statusStep)
        End Sub
        ''' <summary>
        ''' Finds the newest zip in the backup folder, by creation time, whose name starts with the
        ''' satellite and old version. Example: base Sat.v1.2 matches both Sat.v1.2.zip and a
        ''' timestamped Sat.v1.2_ zip, and the later one wins. It extracts that zip into the backup
        ''' satellite folder for ReturnBackupDLLtoOrigin. If no zip is found, the error is logged
        ''' and the rollback continues.
        ''' </summary>
        Private Sub unZipBackup()
            Try
                Dim BackupFullFolderName = Me.PathFiles.BackupFullFolderName

                Dim BackupFullFileName = Me.PathFiles.BackupFullFileName

                If Not Directory.Exists(BackupFullFolderName) Then Directory.CreateDirectory(BackupFullFolderName)
                Dim dir = New IO.DirectoryInfo(BackupFullFolderName)

                Dim nameBackup = Path.GetFileNameWithoutExtension(Path.GetFileName(BackupFullFileName))
                Dim files = dir.GetFiles("*.zip", SearchOption.TopDirectoryOnly).Where(Function(x) x.Name.StartsWith(nameBackup)).OrderByDescending(Function(x) x.CreationTime).ToArray()
                If files Is Nothing OrElse Not files.Length > 0 Then Throw New Exception("No se encontró el zip del respaldo.")
                BackupFullFileName = files(0).FullName

                If Directory.Exists(BackupFullFolderName) AndAlso File.Exists(BackupFullFileName) Then
                    Using zip As ZipFile = ZipFile.Read(BackupFullFileName)
                        AddHandler zip.ExtractProgress, AddressOf ExtractBackupProgress
                        zip.ExtractAll(Me.PathFiles.BackupSatelliteFullFolderName, ExtractExistingFileAction.OverwriteSilently)
                        zip.Dispose()
                    End Using
                End If
                Dim statusStep As New StatusStep With {
                    .CurrentStep = StepTypeUpdate.CompressFiles,
                    .Status = StatusStepType._Completed,
                    .ProgressAmount = 0,
                    .Message = "[Revertido]"
                }
                SetProgressStatus(statusStep)

            Catch ex As Exception
                Console.WriteLine(String.Format("unZipBackup: {0}", ex.Message))
            End Try
        End Sub
        ''' <summary>
        ''' Counts down from 100 as entries come back, mirroring the compression progress in
        ''' reverse.
        ''' </summary>
        Private Sub ExtractBackupProgress(ByVal sender As Object, ByVal e As Ionic.Zip.ExtractProgressEventArgs)
            If e.EventType = Ionic.Zip.ZipProgressEventType.Extracting_AfterExtractEntry Then
                Dim pVal As Integer = 100 - Math.Round((e.EntriesExtracted * 100) / e.EntriesTotal)

                Dim statusStep As New StatusStep With {
                        .CurrentStep = StepTypeUpdate.CompressFiles,
                        .Status = StatusStepType._Processing,
                        .ProgressAmount = pVal,
                        .Message = String.Format("Extrayendo ""{0}""", If(e.CurrentEntry Is Nothing, Nothing, e.CurrentEntry.FileName))
                        }
                SetProgressStatus(statusStep)
            End If
        End Sub
        ''' <summary>
        ''' Derives every path for one product and version pair. Logs and backups go under the
        ''' startup folder's Versions subfolder; downloads and extraction go under the user's
        ''' roaming application-data folder.
        ''' </summary>
        Public Class CLS_PathFiles
            Private SatelliteName As String
            Private OldVersion As String
            Private NewVersion As String
            Public Const LorvavexSys As String = "Lorvavex.sys"
            Public ReadOnly Property LogFullFileName As String
                Get
                    ' One log file per satellite, version and day; e.g. Sat at 2.1 writes
                    ' LogInstallSat2.1- followed by the yyyyMMdd date and .txt.
                    Return Path.Combine(MainPath, FolderName.Versions, String.Format("{0}{1}{2}-{3}.txt", "LogInstall", SatelliteName, NewVersion, Now.ToString("yyyyMMdd")))
                End Get
            End Property
            Public ReadOnly Property MainPath As String
                Get
                    ' The satellites are installed into the running application's own startup
                    ' folder.
                    Return Path.GetFullPath(Windows.Forms.Application.StartupPath)
                End Get
            End Property
            Public ReadOnly Property AppDataMainPath As String
                Get
                    Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Minetra")
                End Get
            End Property
            Public ReadOnly Property DownloadFullFolderName As String
                Get
                    Return Path.Combine(AppDataMainPath, FolderName.Versions, FolderName.Downloads)
                End Get
            End Property
            Public ReadOnly Property DownloadFullFileName As String
                Get
                    ' Example: Sat at 2.1 gives Sat.v2.1.zip. ExcludeLastZip depends on this ".v"
                    ' pattern to group and compare zips.
                    Return Path.Combine(DownloadFullFolderName, String.Format("{0}.v{1}.zip", SatelliteName, NewVersion))
                End Get
            End Property
            Public ReadOnly Property UncompressedFullFolderName As String
                Get
                    ' The extraction folder sits inside the downloads folder, so DeleteZip's
                    ' subfolder sweep removes it too.
                    Return Path.Combine(AppDataMainPath, FolderName.Versions, FolderName.Downloads, SatelliteName)
                End Get
            End Property
            Public ReadOnly Property BackupFullFolderName As String
                Get
                    Return Path.Combine(MainPath, FolderName.Versions, FolderName.Backup)
                End Get
            End Property
            Public ReadOnly Property BackupSatelliteFullFolderName As String
                Get
                    Return Path.Combine(MainPath, FolderName.Versions, FolderName.Backup, SatelliteName)
                End Get
            End Property
            Public ReadOnly Property BackupFullFileName As String
                Get
                    ' Named after the old version, since it holds the files being replaced;
                    ' CompressBackupFiles adds a time suffix when this name is taken.
                    Return Path.Combine(BackupFullFolderName, String.Format("{0}.v{1}.zip", SatelliteName, OldVersion))
                End Get
            End Property

            Public Sub New(SatelliteName As String, OldVersion As String, NewVersion As String)
                Me.SatelliteName = SatelliteName
                Me.OldVersion = OldVersion
                Me.NewVersion = NewVersion
            End Sub
            Public Structure FolderName
                Const Versions As String = "Versions"
                Const Downloads As String = "Downloads"
                Const Backup As String = "Backup"
            End Structure
        End Class
    End Class

    ''' <summary>
    ''' Payload of PROGRESS events; SetProgressStatus fills in the product, version and project id.
    ''' ProgressAmount is an Integer, so Double progress assigned to it is rounded.
    ''' </summary>
    Public Class StatusStep
        Public Property ProyectId As Integer
        Public Property ProductName As String
        Public Property Version As String
        Public Property CurrentStep As StepTypeUpdate
        Public Property Status As StatusStepType
        Public Property ProgressAmount As Integer
        Public Property Message As String

    End Class
    ''' <summary>
    ''' Payload of PROGRESS_REQUIREMENT events. ProductName is filled only by the dependency check,
    ''' with the missing product the UI can offer to install.
    ''' </summary>
    Public Class StatusVerifyStep
        Public Property ProductName As String
        Public Property CurrentStep As VerifySteps
        Public Property ProgressAmount As Integer
        Public Property Message As String
        Public Property Status As StatusStepType
    End Class
End Class
End Namespace
