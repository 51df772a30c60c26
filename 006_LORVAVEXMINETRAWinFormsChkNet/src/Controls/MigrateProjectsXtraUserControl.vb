' The control lists the projects tied to the current license, lets the user tick the ones to
' migrate, and then runs two background phases. The download phase reads groups, puestos,
' group-user relations, users and products from each ticked project's own servers into in-memory
' DataTables. The import phase writes the queued rows into the central database and its web
' service. Each phase runs on a thread started through a CLS_BackgroundCallBack and reports back
' with string step codes such as SHOWLOADING, PROGRESS_DOWNLOAD, PROGRESS_IMPORT, FINISHED and
' ERROR, which a matching handler turns into splash and grid updates. The tables are shared
' fields: the download fills them and the import reads them, so the import is started only from
' the download handler's FINISHED case. The Config flags make the first table received in a run
' the schema template for each accumulating table, and ClearTables and ClearVariables reset that
' state between runs.
Imports System.Threading

Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls


Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET

Namespace Controls
Public Class MigrateProjectsXtraUserControl

#Region "Enums"

    ''' <summary>
    ''' Tags a ProcessStatus with the phase that produced it; Download is set explicitly to 1, so
    ''' Import is 2.
    ''' </summary>
    Public Enum TypeProcess
        Download = 1
        Import
    End Enum

    ''' <summary>
    ''' Names the stage a progress report refers to. Both progress handlers only act on Projects,
    ''' which they write to the import status column, and Products, which they write to the data
    ''' status column; a report for any other stage moves the splash bar only.
    ''' </summary>
    Public Enum StepProcess
        Projects
        Puess
        Groups
        Users
        Products
    End Enum

#End Region

#Region "Variables"

    ''' <summary>
    ''' Each callback is created in Load with its own UI handler. Workers fire events through the
    ''' callback they were given, but SetProgressStatusDownload and SetProgressStatusImport fire on
    ''' CallBackGetData and CallBackImport directly, so each helper belongs to one phase only.
    ''' </summary>
    Dim CallBackProjects As PROCNASA.BackgroundTask.CLS_BackgroundCallBack
    Dim CallBackGetData As PROCNASA.BackgroundTask.CLS_BackgroundCallBack
    Dim CallBackImport As PROCNASA.BackgroundTask.CLS_BackgroundCallBack


    ''' <summary>
    ''' SplashDownload and SplashImport are bar splashes driven by percentages from the progress
    ''' reports; splashLoading is a spinner used only while the project list is being fetched.
    ''' </summary>
    Dim SplashDownload As PROCNASA.Controls.CTRL_LoadingSplash
    Dim SplashImport As PROCNASA.Controls.CTRL_LoadingSplash
    Dim splashLoading As PROCNASA.Controls.CTRL_LoadingSplash

    ''' <summary>
    ''' Load replaces dtAllProjects and dtProducts with the structured tables before adding them
    ''' here. ListToDatatable fills and returns that same dtAllProjects instance, so the table in
    ''' this DataSet stays the one bound to the grid.
    ''' </summary>
    Dim dbMinetra As New DataSet("DbMinetra")
    Dim dtProducts As New DataTable("Products")
    ''' <summary>
    ''' Holds the product catalog of the project being downloaded. GetDataProjects sets it before
    ''' TableProducts runs, and TableProducts keeps only the satellites whose ProgramCode matches a
    ''' Name in this list.
    ''' </summary>
    Dim AllProducts As List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProductoSatelliteInfo)
    ''' <summary>
    ''' ListProjects is what the license service returned. ProjectsImported is the list
    ''' DeserializeProjects gives back, and YaImportados uses it to lock grid rows for projects that
    ''' were already migrated.
    ''' </summary>
    Dim ListProjects As List(Of CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo)
    Dim ProjectsImported As List(Of CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo)

    Dim ProjectBAL As New CoreFoundation.Chk_Net.BusinessLayer.CLS_Project

    ''' <summary>
    ''' Backs the grid. Its Import column is tri-state: True or False for a selectable project, and
    ''' DBNull for one already imported. CheckProjects, ShownEditor and GetDataProjects all treat
    ''' DBNull as not selectable.
    ''' </summary>
    Dim dtAllProjects As New DataTable("Projects")
    ''' <summary>
    ''' Created as a Clone of dtAllProjects on the first download of a run. It gets one row for each
    ''' ticked project whose server answered, and ImportDataToDbMinetra walks it row by row.
    ''' </summary>
    Dim dtProjectsToImport As DataTable

    ''' <summary>
    ''' For users, ToImport collects incoming rows with no match, Conflictos collects each matched
    ''' set followed by the incoming row, and dtUsuariosImported holds the central database's users,
    ''' read again at the start of every download.
    ''' </summary>
    Dim dtUsuariosToImport As New DataTable
    Dim dtConflictosUsuarios As New DataTable
    Dim dtUsuariosImported As DataTable

    ''' <summary>
    ''' Groups and puestos use the same ToImport, Conflictos and Imported pattern as users.
    ''' dtRelationGroupsUsers gathers the group-user relation rows of every downloaded project, each
    ''' one tagged with its PROJECT_ID.
    ''' </summary>
    Dim dtGruposToImport As New DataTable
    Dim dtConflictosGrupos As New DataTable
    Dim dtGruposImported As New DataTable
    Dim dtPuestosToImport As New DataTable
    Dim dtConflictosPuestos As New DataTable
    Dim dtPuestosImported As New DataTable
    Dim dtRelationGroupsUsers As New DataTable

    ''' <summary>
    ''' While a flag is True, the next matching Obtener call, or GetDataProjects for projects,
    ''' clones the incoming schema into the accumulating tables and sets the flag to False. Later
    ''' projects in the same run then append to those tables. ClearTables and ClearVariables set
    ''' every flag back to True.
    ''' </summary>
    Dim ConfigGroup As Boolean = True
    Dim ConfigUser As Boolean = True
    Dim ConfigPuesto As Boolean = True
    Dim ConfigRelation As Boolean = True
    Dim ConfigProject As Boolean = True


    ''' <summary>
    ''' Describe the project that GetDataProjects is working on. The Obtener functions stamp each
    ''' row with ProjectName and ProjectId. ImportDataToDbMinetra reads License without assigning
    ''' it, so during the import it holds the serial left by the last project of the download loop.
    ''' </summary>
    Dim ProjectName As String
    Dim ProjectId As String
    Dim License As String
    ''' <summary>
    ''' Rebuilt from each queued row by GetEntityObject during the import, then saved locally and
    ''' through the web service.
    ''' </summary>
    Dim ProjectInfo As CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo

    ''' <summary>
    ''' The denominator for the splash text and percentages. The button click sets it to the number
    ''' of ticked rows, GetDataProjects recounts the ticked rows, and the import resets it to the
    ''' number of queued projects.
    ''' </summary>
    Dim TotalProjects As Integer
    Dim ListProducts As New List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProductoSatelliteInfo)

    Private m_LicenseServiceProxy As CoreFoundation.Chk_Net.BusinessLayer.CLS_LicenseServiceProxy
    Private m_LicenseInfo As CoreFoundation.CHK_NET.EntityObjects.CLS_LicenseInfo

    ''' <summary>
    ''' Must be assigned by the host before LoadProjects runs. The background load passes
    ''' LicenseInfo.SerialKey to this proxy's GetProjects, and the import's FINISHED handler reads
    ''' LicenseInfo.SerialKey again.
    ''' </summary>
    Public Property LicenseServiceProxy As CoreFoundation.Chk_Net.BusinessLayer.CLS_LicenseServiceProxy
        Get
            Return m_LicenseServiceProxy
        End Get
        Set(value As CoreFoundation.Chk_Net.BusinessLayer.CLS_LicenseServiceProxy)
            m_LicenseServiceProxy = value
        End Set
    End Property

    Public Property LicenseInfo As CoreFoundation.CHK_NET.EntityObjects.CLS_LicenseInfo
        Get
            Return m_LicenseInfo
        End Get
        Set(value As CoreFoundation.CHK_NET.EntityObjects.CLS_LicenseInfo)
            m_LicenseInfo = value
        End Set
    End Property

    ''' <summary>
    ''' Set to True only in the import handler's FINISHED case.
    ''' </summary>
    Public Property Complete As Boolean = False

    ''' <summary>
    ''' Number the rows queued in each ToImport table as IdInterno, starting at 1. The counts run
    ''' across all projects of one download and are set back to 0 by ClearTables, not by
    ''' ClearVariables.
    ''' </summary>
    Dim IdInternoGroup As Integer = 0
    Dim IdInternoPuesto As Integer = 0
    Dim IdInternoUsuario As Integer = 0

#End Region

    ''' <summary>
    ''' Wires the three callbacks to their handlers, creates the splashes and builds the table
    ''' schemas. It does not load projects itself; the grid fills only when LoadProjects is called,
    ''' either by the host or by the reload button. Any exception here is shown in a message box and
    ''' the control stays half set up.
    ''' </summary>
    Private Sub MigrateProjectsXtraUserControl_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Inicializamos CallBacks
            CallBackProjects = New PROCNASA.BackgroundTask.CLS_BackgroundCallBack()
            AddHandler CallBackProjects.GralCallBack, AddressOf CallBack_LoadProjects

            CallBackGetData = New PROCNASA.BackgroundTask.CLS_BackgroundCallBack()
            AddHandler CallBackGetData.GralCallBack, AddressOf CallBack_DownloadData

            CallBackImport = New PROCNASA.BackgroundTask.CLS_BackgroundCallBack()
            AddHandler CallBackImport.GralCallBack, AddressOf CallBack_ImportData

            'inicializar splash
            SplashDownload = New PROCNASA.Controls.CTRL_LoadingSplash(Me, PROCNASA.Controls.CTRL_LoadingSplash.eLoadingType.KBar, DevExpress.Utils.HorzAlignment.Center)
            splashLoading = New PROCNASA.Controls.CTRL_LoadingSplash(Me, PROCNASA.Controls.CTRL_LoadingSplash.eLoadingType.Spinning, DevExpress.Utils.HorzAlignment.Center)
            SplashImport = New PROCNASA.Controls.CTRL_LoadingSplash(Me, PROCNASA.Controls.CTRL_LoadingSplash.eLoadingType.KBar, DevExpress.Utils.HorzAlignment.Center)


            ' Both structure methods replace the instances created in the field declarations, so
            ' they must run before the tables are added to dbMinetra. Otherwise the DataSet would
            ' hold tables that are no longer bound to the grid.
            EstructureTableProducts()
            EstructureTableProjects()

            dbMinetra.Tables.Add(dtAllProjects)
            dbMinetra.Tables.Add(dtProducts)

            ' Both status columns get the same image combo editor from Funciones; UpdateRow writes
            ' StatusProcess values into the columns behind these two grid columns.
            ImportGridColumn.ColumnEdit = LORVAVEX.MINETRA.WinForms.Chk_Net.Classes.Funciones.GetStatusRepositoryItemImageComboBox(False)
            DataGridColumn.ColumnEdit = LORVAVEX.MINETRA.WinForms.Chk_Net.Classes.Funciones.GetStatusRepositoryItemImageComboBox(False)

        Catch ex As Exception
            MessageBox.Show(String.Format("MigrateProjectsXtraUserControl_Load: {0}", ex.Message))
        End Try
    End Sub

#Region "Button Actions"
    ''' <summary>
    ''' Counts the ticked rows with the filter "Import = True". Rows whose Import is DBNull never
    ''' match. For example, five rows with two ticked and one locked as imported give TotalProjects
    ''' = 2 and start the download; zero ticked rows only show a message.
    ''' </summary>
    Private Sub ImportSimpleButton_Click(sender As Object, e As EventArgs) Handles ImportSimpleButton.Click
        Try

            Dim SelectedProjectss = dtAllProjects.Select($"Import = {True}")

            If SelectedProjectss.Length > 0 Then
                If MessageBox.Show($"Se importaran los Proyectos seleccionados{Environment.NewLine}Durante el proceso de importacion se podrian presentar problemas con registros duplicados durante el proceso se abrira un ventana para resolver los conflictos que se presenten{Environment.NewLine}¿Desea continuar?", "Información", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    TotalProjects = SelectedProjectss.Length
                    ' The download runs on a new Thread handed to RunMethod. The worker touches
                    ' controls only through events that CallBack_DownloadData handles.
                    CallBackGetData.RunMethod(New Thread(Sub() GetDataProjects(CallBackGetData)))
                End If

            Else
                MessageBox.Show("No hay proyectos seleccionados", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show($"MigrarSimpleButton_Click: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub ReloadSimpleButton_Click(sender As Object, e As EventArgs) Handles ReloadSimpleButton.Click
        Try
            ' Clears every table and Config flag through LoadProjects, then fetches the project
            ' list again from the license service.
            LoadProjects()
        Catch ex As Exception
            MessageBox.Show($"ReloadSimpleButton_Click: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub ProjectsGridView_ShownEditor(sender As Object, e As EventArgs) Handles ProjectsGridView.ShownEditor
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        ' Locks the cell editor of the focused row whenever that row's Import is DBNull, which
        ' YaImportados sets for projects already migrated. Rows set up that way cannot be ticked
        ' from the grid.
        view.ActiveEditor.Properties.ReadOnly = (ProjectsGridView.GetRowCellValue(ProjectsGridView.FocusedRowHandle, "Import") Is DBNull.Value)
    End Sub

    Private Sub SeleccionarTodosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SeleccionarTodosToolStripMenuItem.Click
        CheckProjects(True)
    End Sub

    Private Sub DeseleccionarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeseleccionarToolStripMenuItem.Click
        CheckProjects(False)
    End Sub

    ''' <summary>
    ''' Sets Import to the given value on every row except those holding DBNull, so select-all and
    ''' deselect-all leave locked rows untouched. An empty table does nothing.
    ''' </summary>
    Private Sub CheckProjects(Check As Boolean)
        If dtAllProjects IsNot Nothing AndAlso
           dtAllProjects.Rows.Count > 0 Then

            For Each row As DataRow In dtAllProjects.Rows
                If row("Import") IsNot DBNull.Value Then
                    row("Import") = Check
                End If
            Next
        End If
    End Sub

#End Region

#Region "Main Methods"

    ''' <summary>
    ''' Cargar proyectos de licencia
    ''' </summary>
    Public Sub LoadProjects()
        Try

            ' Empties the tables and resets the Config flags before the worker starts, so a reload
            ' rebuilds the grid from nothing and does not append to the old rows.
            ClearVariables()

            ' The call with a callback argument resolves to the private overload, which runs on
            ' the new thread.
            CallBackProjects.RunMethod(New Thread(Sub() LoadProjects(CallBackProjects)))
        Catch ex As Exception
            MessageBox.Show($"LoadProjects: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Obtenre Lista de proyectos a Migrar
    ''' </summary>
    ''' <param name="CallBack"></param>
    Private Sub LoadProjects(CallBack As PROCNASA.BackgroundTask.CLS_BackgroundCallBack)
        Try
            ' The worker never touches controls itself. SHOWLOADING lets the handler disable both
            ' buttons and show the spinner on the UI side.
            CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "SHOWLOADING"})

            ' If LicenseServiceProxy or LicenseInfo has not been set, the call throws and the
            ' Catch below reports ERROR.
            ListProjects = LicenseServiceProxy.GetProjects(LicenseInfo.SerialKey)

            ' se obtiene el Proyecto registrado actualmente en el dbminetra
            ProjectsImported = ProjectBAL.DeserializeProjects()

            ' A Nothing or empty list sends EMPTY. LOADDATA only signals the handler, which builds
            ' the grid from the ListProjects field on the UI side.
            If ListProjects IsNot Nothing AndAlso ListProjects.Count > 0 Then
                CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "LOADDATA"})
            Else
                CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "EMPTY"})
            End If

            ' On success HIDELOADING is fired here and again from Finally, so the handler hides
            ' the spinner twice. FINISHED follows and is the only step that re-enables both
            ' buttons.
            CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "HIDELOADING"})
            CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "FINISHED"})

        Catch ex As Exception
            ' A failure reports CANCELLED when a cancel was requested and ERROR otherwise.
            ' FINISHED is not sent on this path; the ERROR handler re-enables only the reload
            ' button, and CANCELLED re-enables neither.
            If CallBack.CancellationPending Then
                CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "CANCELLED"})
            Else
                CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "ERROR", .StrValue = String.Format("LoadProjects: {0}", ex.Message)})
            End If
        Finally
            CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "HIDELOADING"})
        End Try
    End Sub

    ''' <summary>
    ''' Callback para la carga de proyectos
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub CallBack_LoadProjects(sender As Object, e As PROCNASA.BackgroundTask.CLS_BackgroundResponse)
        Try
            ' Dispatches on the step code that LoadProjects fires.
            Select Case e.Response.StepCustom
                Case "ERROR"
                    MessageBox.Show($"Error: {e.Response.StrValue}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ReloadSimpleButton.Enabled = True
                Case "CANCELLED"
                    MessageBox.Show("Se cancelo la carga de proyectos", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Case "SHOWLOADING"
                    EnableButtons(False)
                    splashLoading.Show("Por favor espere", "Cargando proyectos...")
                Case "HIDELOADING"
                    splashLoading.Hide()
                Case "LOADDATA"
                    ' ListToDatatable appends to dtAllProjects and returns that same table;
                    ' ClearVariables has already emptied it, so rows are not duplicated. A
                    ' repeated PROJECTID violates the table's primary key, and ListToDatatable
                    ' then shows its own message and returns Nothing.
                    dtAllProjects = ListToDatatable(ListProjects)
                    ' EstructureTableProjects creates an unnamed table, so the name is set here.
                    dtAllProjects.TableName = "Projects"

                    ' Runs before binding, so rows of already imported projects show their locked
                    ' state as soon as the grid appears.
                    YaImportados(dtAllProjects)
                    ProjectsGridControl.DataSource = dtAllProjects

                Case "EMPTY"
                    MessageBox.Show("No hay proyectos para migrar", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ImportSimpleButton.Enabled = False
                    ReloadSimpleButton.Enabled = True
                Case "FINISHED"
                    EnableButtons(True)
            End Select

        Catch ex As Exception
            MessageBox.Show(String.Format("CallBack_GralCallBackProjects: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub EnableButtons(Enable As Boolean)
        ReloadSimpleButton.Enabled = Enable
        ImportSimpleButton.Enabled = Enable
    End Sub

    ''' <summary>
    ''' For each project in ProjectsImported whose Id matches a grid row, sets Import to DBNull,
    ''' which locks the row, writes 2 into both status columns and IMPORTADO as the message. For
    ''' example, an imported project with Id 7 locks the row whose PROJECTID is "7". Ids with no
    ''' grid row are ignored.
    ''' </summary>
    Private Sub YaImportados(dtProjects As DataTable)
        If ProjectsImported IsNot Nothing AndAlso ProjectsImported.Count > 0 Then
            ProjectsImported.ForEach(Sub(project)
                                         ' PROJECTID is an untyped, and therefore string, column,
                                         ' so the Id is quoted in the filter.
                                         Dim selecciona As String = $"PROJECTID = '{project.Id}'"
                                         Dim row = dtProjects.Select(selecciona)

                                         If row.Length > 0 Then
                                             row(0)("Import") = DBNull.Value
                                             row(0)("ImportProject") = 2
                                             row(0)("ImportData") = 2
                                             row(0)("ImportMessage") = "IMPORTADO"
                                         End If
                                     End Sub)
        End If
    End Sub

    ''' <summary>
    ''' Resets per-download state: the IdInterno counters, the Config flags and the rows of every
    ''' queue, conflict and Imported table, including dtProducts. It leaves dtAllProjects and
    ''' ListProjects alone. It does not empty dtRelationGroupsUsers either; resetting ConfigRelation
    ''' makes the next ObtenerRelaciones that receives rows replace that table with a fresh clone.
    ''' </summary>
    Private Sub ClearTables()
        IdInternoGroup = 0
        IdInternoUsuario = 0
        IdInternoPuesto = 0

        ConfigGroup = True
        ConfigUser = True
        ConfigPuesto = True
        ConfigRelation = True
        ConfigProject = True

        ' The table keeps its schema here, and the reset ConfigProject makes GetDataProjects clone
        ' it from dtAllProjects again anyway.
        If dtProjectsToImport IsNot Nothing Then
            dtProjectsToImport.Rows.Clear()
        End If
        If dtUsuariosToImport IsNot Nothing Then
            dtUsuariosToImport.Rows.Clear()
        End If
        If dtConflictosUsuarios IsNot Nothing Then
            dtConflictosUsuarios.Rows.Clear()
        End If
        If dtUsuariosImported IsNot Nothing Then
            dtUsuariosImported.Clear()
        End If

        If dtGruposToImport IsNot Nothing Then
            dtGruposToImport.Rows.Clear()
        End If
        If dtConflictosGrupos IsNot Nothing Then
            dtConflictosGrupos.Rows.Clear()
        End If
        If dtGruposImported IsNot Nothing Then
            dtGruposImported.Clear()
        End If
        If dtPuestosToImport IsNot Nothing Then
            dtPuestosToImport.Rows.Clear()
        End If
        If dtConflictosPuestos IsNot Nothing Then
            dtConflictosPuestos.Rows.Clear()
        End If
        If dtPuestosImported IsNot Nothing Then
            dtPuestosImported.Clear()
        End If
        If dtProducts IsNot Nothing Then
            dtProducts.Rows.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Runs on the download thread. For each ticked row it checks that the row's password server
    ''' answers and builds a connection string from the PASSWORD columns. If an already queued
    ''' project uses the same password database and server, the row is queued as shared (Compartido
    ''' SI) without reading anything. Otherwise the project's groups, relations, puestos and users
    ''' are read into the shared tables and the row is queued as NO. The project's products are then
    ''' read from its eBook server. Progress is reported after each stage through
    ''' SetProgressStatusDownload.
    ''' </summary>
    Private Sub GetDataProjects(CallBack As PROCNASA.BackgroundTask.CLS_BackgroundCallBack)
        ' A single status object is reused for every project, so Progress keeps adding up across
        ' projects. A project that is reached adds 0.2 at the start, 0.6 on the shared path or
        ' three steps of 0.2 on the other path, and 0.2 for products: 1.0 in total. After the
        ' first of two projects the bar therefore shows 100 × 1.0 / 2 = 50%.
        Dim downloadStatus As New ProcessStatus With {
           .TypeProcess = TypeProcess.Download,
           .Status = WinForms.Chk_Net.Classes.Funciones.StatusProcess.Downloading,
           .Message = String.Empty
        }

        ' Assigning Nothing to an Integer gives 0. processIndex counts the ticked projects
        ' attempted so far and becomes 1-based after its first increment.
        Dim k As Integer = Nothing
        Dim projectIndex As Integer = Nothing
        Dim processIndex As Integer = Nothing


        Try
            ' Resets counters, Config flags and queues, so every download rebuilds the import
            ' queues from scratch.
            ClearTables()

            CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "SHOWLOADING"})

            ' Read from the central database's connection string, not from a project's server. The
            ' Obtener functions look in these three tables before they look in the queues.
            dtUsuariosImported = PROCNASA.Classes.CLS_USUARIO.GetAllUsuarioDbMinetra(PROCNASA.GLOBAL.CONFIG_CORP.DbMinetraConnectionString)
            ' The TableName set here is what ObtenerGrupos, ObtenerPuestos and ObtenerUsuarios
            ' compare against to tell a match from the central database from a row queued earlier
            ' in this run, so it must stay equal to DbMinetraDataBase.
            dtUsuariosImported.TableName = PROCNASA.GLOBAL.CONFIG_CORP.DbMinetraDataBase
            ' Se obtienen los grupos y puestos ya Importados desde el dbMinetra sin filtro de Alguna llave
            dtGruposImported = PROCNASA.Classes.CLS_GROUP.GetAllGroups(PROCNASA.GLOBAL.CONFIG_CORP.DbMinetraConnectionString)
            dtGruposImported.TableName = PROCNASA.GLOBAL.CONFIG_CORP.DbMinetraDataBase
            dtPuestosImported = PROCNASA.Classes.CLS_PUESTO.GetAllPuestos(PROCNASA.GLOBAL.CONFIG_CORP.DbMinetraConnectionString)
            dtPuestosImported.TableName = PROCNASA.GLOBAL.CONFIG_CORP.DbMinetraDataBase

            If ConfigProject Then
                ConfigProject = False
                ' Clone copies the columns and the PROJECTID primary key but no rows.
                dtProjectsToImport = dtAllProjects.Clone()
            End If

            ' Recounted from the grid, so ticks changed after the click are still reflected in the
            ' n/Total text.
            TotalProjects = dtAllProjects.Select("Import = true").Length

            ' Si hay Proyectos de la Subida
            If dtAllProjects IsNot Nothing AndAlso dtAllProjects.Rows.Count > 0 Then
                For projectIndex = 0 To dtAllProjects.Rows.Count - 1

                    ' DBNull is tested first, and AndAlso stops there, so locked rows never reach
                    ' the comparison with True.
                    If dtAllProjects.Rows(projectIndex)("Import") IsNot DBNull.Value AndAlso
                       dtAllProjects.Rows(projectIndex)("Import") = True Then

                        k = 1
                        ' These reads sit outside the per-project Try. A failing CStr here, for
                        ' example on a DBNull value, goes to the outer Catch and ends the whole
                        ' loop instead of marking just this project.
                        Dim passServer = CStr(dtAllProjects.Rows(projectIndex)("PASSWORDSERVER"))
                        Dim passPassword = CStr(dtAllProjects.Rows(projectIndex)("PASSWORDPASSWORD"))
                        Dim passUser = CStr(dtAllProjects.Rows(projectIndex)("PASSWORDUSER"))
                        Dim passDatabase = CStr(dtAllProjects.Rows(projectIndex)("PASSWORDDATABASE"))

                        ProjectName = CStr(dtAllProjects(projectIndex)("PROJECTNAME"))
                        ProjectId = CStr(dtAllProjects(projectIndex)("PROJECTID"))
                        License = CStr(dtAllProjects(projectIndex)("LICENSESERIAL"))

                        Try
                            ' processIndex is incremented before the reachability check, so a
                            ' project whose server does not answer still takes its slot in the
                            ' "n/Total" text and in the Fail branch below. The check is made with
                            ' IsHostAvailable(passServer, 2).
                            processIndex += 1

                            ' se comprueba si hay conexion con el servidor a conectar
                            If PROCNASA.DataAccess.SqlHelper.IsHostAvailable(passServer, 2) Then

                                ' se ejecuta el callback para notificar recepcion del proyecto IMportado
                                With downloadStatus
                                    ' Status and MessageError are reset at the start of each
                                    ' project, because a Fail from the previous project would
                                    ' otherwise carry over to this one.
                                    .Status = MINETRA.WinForms.Chk_Net.Classes.Funciones.StatusProcess.Downloading
                                    .ProjectName = ProjectName
                                    .StepProcess = StepProcess.Projects
                                    ' The first 0.2 of this project's 1.0. StepProcess Projects
                                    ' makes the handler write Downloading into the import status
                                    ' column.
                                    .Progress += 0.2
                                    .Index = processIndex
                                    ' PROJECTID is stored as a string; a value that is not numeric
                                    ' makes CInt throw, which lands in the inner Catch for this
                                    ' project only.
                                    .ProjectId = CInt(ProjectId)
                                    .MessageError = String.Empty
                                End With

                                SetProgressStatusDownload(downloadStatus)

                                Dim ConnectionString As String = PROCNASA.DataAccess.SqlHelper.BuildSQLConnectionString(passServer, passUser, passPassword, passDatabase)
                                ' Set for each project reached, so after the loop this global
                                ' holds the connection string of the last one.
                                PROCNASA.GLOBAL.CONFIG.PassConnectionString = ConnectionString

                                ' Two projects with the same PASSWORDDATABASE and PASSWORDSERVER
                                ' count as sharing one set of users and groups. The filter below
                                ' checks the queue before the current row is added, so the first
                                ' such project takes the full path and the later ones take the
                                ' shared path.
                                k += 1
                                'Filtro utilizado para buscar si ya hay un Proyecto Localmente
                                Dim filterMinetraProjects = String.Format("PASSWORDDATABASE = '{0}' AND PASSWORDSERVER = '{1}'", dtAllProjects(projectIndex)("PASSWORDDATABASE"), dtAllProjects(projectIndex)("PASSWORDSERVER"))

                                'Rows que saca dtRows si ya hay Projecto Descargado o Directamente del servidor 
                                Dim rows = dtProjectsToImport.Select(filterMinetraProjects)
                                ' Matches queued rows with the same PROJECTID.
                                Dim rows2 = dtProjectsToImport.Select($"PROJECTID = '{dtAllProjects(projectIndex)("PROJECTID")}'")

                                ' Verificar si hay Proyecyo Descargado y su progreso 
                                If rows IsNot Nothing AndAlso rows.Length > 0 Then

                                    ' Notificar el progreso
                                    With downloadStatus
                                        ' The shared path adds 0.6 in one go, matching the three
                                        ' 0.2 steps of the other path, so every project reached
                                        ' still totals 1.0.
                                        .Progress += 0.6
                                    End With

                                    SetProgressStatusDownload(downloadStatus)
                                    ' ImportRow copies the grid row, including Import = True and
                                    ' its status columns, into the queue.
                                    dtProjectsToImport.ImportRow(dtAllProjects(projectIndex))

                                    ' Compartido is set by selecting the copy again, because
                                    ' ImportRow adds a copy and changing the source grid row would
                                    ' not affect the queued row.
                                    Dim rowRelation = dtProjectsToImport.Select($"PROJECTID = '{dtAllProjects(projectIndex)("PROJECTID")}'")
                                    If rowRelation.Length > 0 Then
                                        rowRelation(0)("Compartido") = "SI"
                                    End If

                                Else
                                    ' Creador Projecto Nuevo a importar

                                    Dim hayGrupos = ObtenerGrupos(PROCNASA.Classes.CLS_GROUP.GetAllGroups(ConnectionString))

                                    ' Notifificar

                                    With downloadStatus
                                        ' Each Obtener call gets a fresh table read from this
                                        ' project's own server and stamps its rows with
                                        ' ProjectName and ProjectId, which is why both are
                                        ' assigned before this branch.
                                        .Progress += 0.2
                                    End With

                                    SetProgressStatusDownload(downloadStatus)

                                    ' ObtenerRelaciones only appends rows and always returns
                                    ' False. ObtenerPuestos compares against the central puestos
                                    ' and against the puestos already queued in this run.
                                    Dim hayRelaciones = ObtenerRelaciones(PROCNASA.Classes.CLS_GROUP.GetAllRelations(ConnectionString))
                                    Dim hayPuestos = ObtenerPuestos(PROCNASA.Classes.CLS_PUESTO.GetAllPuestos(ConnectionString))

                                    With downloadStatus
                                        .Progress += 0.2
                                    End With

                                    SetProgressStatusDownload(downloadStatus)

                                    Dim hayUsuarios = ObtenerUsuarios(PROCNASA.Classes.CLS_USUARIO.GetAllUsuario_(ConnectionString))

                                    With downloadStatus
                                        ' Third 0.2 step of the full path, reported after the
                                        ' users have been read and sorted into queue or conflicts.
                                        .Progress += 0.2
                                    End With

                                    SetProgressStatusDownload(downloadStatus)

                                    If hayGrupos OrElse hayPuestos OrElse hayRelaciones Or hayUsuarios Then

                                    End If

                                    ' The project is queued only after its groups, relations,
                                    ' puestos and users have been read, so the import finds them
                                    ' by PROJECT_ID.
                                    dtProjectsToImport.ImportRow(dtAllProjects(projectIndex))

                                    ' As on the shared path, the flag is written on the queued
                                    ' copy, found again by PROJECTID.
                                    Dim rowNoRelation = dtProjectsToImport.Select($"PROJECTID = '{dtAllProjects(projectIndex)("PROJECTID")}'")
                                    If rowNoRelation.Length > 0 Then
                                        rowNoRelation(0)("Compartido") = "NO"
                                    End If

                                End If

                                ' Proceso Productos 
                                Try
                                    ' The project's product catalog, which TableProducts uses to
                                    ' keep only the satellites that have a catalog entry.
                                    AllProducts = MINETRA.WinForms.Chk_Net.Classes.CLS_ProductsProcess.GetProducts(New CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo With {.Id = CInt(ProjectId), .LicenseSerial = License})

                                    ' These globals are set to this project's eBook connection
                                    ' before GetSatellites runs, and they keep the last project's
                                    ' values after the loop.
                                    PROCNASA.GLOBAL.CONFIG.DbSystem = CStr(dtAllProjects(projectIndex)("EBOOKDATABASE"))
                                    PROCNASA.GLOBAL.CONFIG.Username = CStr(dtAllProjects(projectIndex)("EBOOKUSER"))
                                    PROCNASA.GLOBAL.CONFIG.Server = CStr(dtAllProjects(projectIndex)("EBOOKSERVER"))
                                    PROCNASA.GLOBAL.CONFIG.Password = CStr(dtAllProjects(projectIndex)("EBOOKPASSWORD"))
                                    PROCNASA.GLOBAL.CONFIG.LicenseSerial = License

                                    ' Products are read only if the eBook server answers to
                                    ' IsHostAvailable with the argument 5; otherwise this project
                                    ' queues no products.
                                    If PROCNASA.DataAccess.SqlHelper.IsHostAvailable(PROCNASA.GLOBAL.CONFIG.Server, 5) Then
                                        Dim resultProduct As List(Of CoreFoundation.CHK_NET.EntityObjects.CLS_SatelliteInfo)
                                        Dim Products As New CoreFoundation.Chk_Net.BusinessLayer.CLS_SatelliteBAL
                                        resultProduct = Products.GetSatellites()

                                        ' Adds rows to dtProducts tagged with this project's Id
                                        ' and name; the import later picks them by PROJECTID.
                                        TableProducts(resultProduct, CInt(ProjectId), ProjectName)
                                    End If

                                Catch ex As Exception
                                    ' A product failure is only written to the console. The
                                    ' project is still queued and the Products step below still
                                    ' reports progress.
                                    Console.WriteLine("Error ---> " + ex.Message)
                                End Try

                                ' notificar
                                With downloadStatus
                                    ' The final 0.2 of the project. StepProcess Products makes the
                                    ' handler write into the data status column.
                                    .Progress += 0.2
                                    .StepProcess = StepProcess.Products
                                End With

                                SetProgressStatusDownload(downloadStatus)

                            Else
                                ' Server did not answer: the project is not queued, and Progress
                                ' jumps to processIndex. For example, with three ticked projects
                                ' and the second one unreachable, Progress becomes 2 and the bar
                                ' shows 66%. The next project continues adding from there.
                                With downloadStatus
                                    .Status = MINETRA.WinForms.Chk_Net.Classes.Funciones.StatusProcess.Fail
                                    .Index = processIndex
                                    ' Because Progress is shared, this assignment also discards
                                    ' whatever fraction the earlier projects had left.
                                    .Progress = processIndex
                                    .ProjectId = CInt(ProjectId)
                                    .MessageError = "No se pudo conectar con el servidor"
                                End With

                                SetProgressStatusDownload(downloadStatus)
                            End If

                        Catch ex As Exception
                            With downloadStatus
                                .Status = MINETRA.WinForms.Chk_Net.Classes.Funciones.StatusProcess.Fail
                                .Index = processIndex
                                ' Rounds a partial total up to a whole project. A failure at 1.4
                                ' shows 2.0, so the bar stays aligned to project boundaries.
                                .Progress = Math.Ceiling(.Progress)
                                .ProjectId = CInt(ProjectId)
                                .MessageError = $"GetDataProjects: {ex.Message}"
                            End With

                            SetProgressStatusDownload(downloadStatus)
                        End Try
                    End If
                Next

                ' FINISHED is fired only inside this If. It is the event that hides the download
                ' bar, re-enables the buttons and starts the import.
                CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "FINISHED"})
            End If

        Catch ex As Exception
            ' A failure outside the per-project Try reports Fail for the current project, then
            ' ERROR, then FINISHED. That FINISHED still starts the import of whatever was queued
            ' before the failure.
            If CallBack.CancellationPending Then
                CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "CANCELLED"})
            Else
                With downloadStatus
                    .Status = MINETRA.WinForms.Chk_Net.Classes.Funciones.StatusProcess.Fail
                    .Index = processIndex
                    .Progress = Math.Ceiling(.Progress)
                    .ProjectId = CInt(ProjectId)
                    .MessageError = $"GetDataProjects: {ex.Message}"
                End With

                SetProgressStatusDownload(downloadStatus)
                CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "ERROR", .StrValue = String.Format("GetDataProjects: {0}", ex.Message)})
                CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "FINISHED"})
            End If
        Finally
            ' The download handler ignores HIDELOADING; its bar is hidden in the FINISHED case
            ' instead.
            CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "HIDELOADING"})
        End Try
    End Sub

    Private Sub CallBack_DownloadData(sender As Object, e As PROCNASA.BackgroundTask.CLS_BackgroundResponse)
        Try
            ' Dispatches on the step codes fired by GetDataProjects and SetProgressStatusDownload.
            Select Case e.Response.StepCustom
                Case "ERROR"
                    MessageBox.Show($"Error: {e.Response.StrValue}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Case "PROGRESS_DOWNLOAD"
                    Dim progressStatus = TryCast(e.Response.Obj, ProcessStatus)
                    ' The project's grid row is found by its Id; a report for an Id that is not in
                    ' the grid changes nothing, not even the splash.
                    Dim rows = dtAllProjects.Select($"PROJECTID = '{progressStatus.ProjectId}'")

                    If rows IsNot Nothing AndAlso rows.Length > 0 Then
                        Dim row = rows(0)

                        SplashDownload.SetDescription($"Descargando {progressStatus.Index}/{TotalProjects}")
                        ' Percent is 100 × Progress / TotalProjects. For example, four projects
                        ' with Progress 2.4 give CInt(240 / 4) = 60. Math.Max keeps the divisor at
                        ' least 1 when TotalProjects is 0.
                        SplashDownload.SetProgressValue(CInt((100 * progressStatus.Progress) / Math.Max(1, TotalProjects)))

                        ' Without an error only the column of the reported stage is updated. With
                        ' an error, both status columns receive the Fail status and the message
                        ' column receives the error text.
                        If String.IsNullOrWhiteSpace(progressStatus.MessageError) Then
                            Select Case progressStatus.StepProcess
                                Case StepProcess.Projects
                                    UpdateRow(row, ImportGridColumn.FieldName, progressStatus)
                                Case StepProcess.Products
                                    UpdateRow(row, DataGridColumn.FieldName, progressStatus)
                            End Select
                        Else
                            UpdateRow(row, ImportGridColumn.FieldName, progressStatus)
                            UpdateRow(row, DataGridColumn.FieldName, progressStatus)
                        End If
                    End If

                Case "CANCELLED"
                    MessageBox.Show("Importación cancelada", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Case "SHOWLOADING"
                    EnableButtons(False)
                    SplashDownload.SetProgressValue(0)
                    ' The bar is reset to 0 before it is shown, so a second download does not
                    ' start from the previous run's percentage.
                    SplashDownload.SetDescription($"Descargando {e.Response.StrValue}: {(e.Response.IntValue + 1)}/{TotalProjects}")
                    SplashDownload.Show()
                Case "HIDELOADING"
                Case "FINISHED"
                    ' Hides the bar before the import starts, because the import uses its own
                    ' splash.
                    SplashDownload.Hide()

                    ' The import is started only when at least one project was queued; if every
                    ' server failed, nothing is imported.
                    If dtProjectsToImport IsNot Nothing AndAlso dtProjectsToImport.Rows.Count > 0 Then
                        ' Runs on a new thread through CallBackImport, and the buttons below are
                        ' re-enabled while that import is still running.
                        CallBackImport.RunMethod(New Thread(Sub() ImportDataToDbMinetra(CallBackImport)))
                    End If

                    EnableButtons(True)
            End Select
        Catch ex As Exception
            MessageBox.Show(String.Format("CallBack_DownloadData: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

#Region "Download Data"

    ''' <summary>
    ''' Adds the bookkeeping columns to a freshly downloaded table before it is cloned, so the queue
    ''' and conflict tables inherit them. IdInterno is untyped. PROJECT_ID is skipped when IdProject
    ''' is False, and ID is added only if missing. The other columns are added unconditionally, so
    ''' calling this twice on one table throws a duplicate column error.
    ''' </summary>
    Private Sub AddControlColumns(ByRef Table As DataTable, Optional IdProject As Boolean = True)
        Table.Columns.Add("IdInterno")
        If IdProject = True Then Table.Columns.Add("PROJECT_ID", GetType(Integer))
        Table.Columns.Add("PROJECT_NAME", GetType(String))
        Table.Columns.Add("NewId", GetType(Integer))
        If Not Table.Columns.Contains("ID") Then Table.Columns.Add("ID", GetType(Integer))

    End Sub

    ''' <summary>
    ''' Sorts each downloaded group by GROUP_NAME plus GROUP_DESCRIPTION, looking first in the
    ''' central groups and then in the groups queued earlier in this run. With no match the group is
    ''' numbered and queued. With a match it goes to conflicts, and the function returns True. With
    ''' a match on Grupo Default it is dropped silently. Empty or Nothing input returns False and
    ''' leaves every table unchanged.
    ''' </summary>
    Private Function ObtenerGrupos(ListGroups As DataTable) As Boolean
        Dim resultHayConflictos As Boolean

        If ListGroups IsNot Nothing AndAlso ListGroups.Rows.Count > 0 Then
            AddControlColumns(ListGroups, True)

            ' The first project with groups sets the schema of both group tables for the whole
            ' run.
            If ConfigGroup Then
                ConfigGroup = False
                dtGruposToImport = ListGroups.Clone()
                dtConflictosGrupos = ListGroups.Clone()
            End If

            For Each row As DataRow In ListGroups.Rows
                ' The stamps are written on the downloaded table's own row before it is copied, so
                ' the queued or conflict copy carries them.
                row("PROJECT_NAME") = ProjectName
                row("PROJECT_ID") = ProjectId

                ' Single quotes are doubled so that names like O'Brien do not break the filter
                ' expression.
                Dim selecciona = String.Format("GROUP_NAME = '{0}' AND GROUP_DESCRIPTION = '{1}'", row("GROUP_NAME").ToString().Replace("'", "''"), row("GROUP_DESCRIPTION").ToString().Replace("'", "''"))
                Dim importados = dtGruposImported.Select(selecciona)

                ' The queue is searched only when the central database has no match, so a central
                ' match always takes precedence over a group queued earlier in this run.
                If importados.Length = 0 Then
                    importados = dtGruposToImport.Select(selecciona)
                End If

                ' Because the name is part of the filter, every match has the same GROUP_NAME, so
                ' checking the first match is enough to spot Grupo Default.
                If importados.Length > 0 Then
                    If Not importados(0)("GROUP_NAME") = "Grupo Default" Then
                        For Each Group As DataRow In importados
                            ' The TableName tells a central row from a queued one. The ID and
                            ' PROJECT_NAME assignments change the matched row in place in
                            ' dtGruposImported or dtGruposToImport before it is copied into the
                            ' conflict table.
                            If importados(0).Table.TableName = PROCNASA.GLOBAL.CONFIG_CORP.DbMinetraDataBase Then
                                If Not dtGruposImported.Columns.Contains("ID") Then
                                    dtGruposImported.Columns.Add("ID", GetType(Integer))
                                    dtGruposImported.Columns.Add("PROJECT_NAME", GetType(String))
                                End If
                                Group("ID") = Group("CVE_ENC")
                                Group("PROJECT_NAME") = "DBMINETRA"
                            Else
                                If dtGruposToImport.Columns.Contains("CVE_ENC") Then
                                    Group("ID") = Group("CVE_ENC")
                                    Group("PROJECT_NAME") = "DBMINETRA"
                                End If
                            End If


                            ' The conflict table receives the existing rows first and the incoming
                            ' row last. Existing rows are tagged PROJECT_NAME DBMINETRA, with ID
                            ' taken from CVE_ENC.
                            dtConflictosGrupos.ImportRow(Group)
                            resultHayConflictos = True
                        Next
                        ' The incoming row is added once, after all of its matches, so each
                        ' conflict block is N existing rows followed by one incoming row.
                        dtConflictosGrupos.ImportRow(row)
                    End If
                Else
                    ' Only rows with no match get an IdInterno and are queued.
                    IdInternoGroup += 1

                    row("IdInterno") = IdInternoGroup
                    dtGruposToImport.ImportRow(row)
                End If
            Next

        End If

        Return resultHayConflictos
    End Function

    ''' <summary>
    ''' Same flow as ObtenerGrupos, but keyed on CVEPUESS alone. A match whose DESPUESS equals the
    ''' incoming one is skipped without queuing or conflict. A match on SIST is dropped silently.
    ''' Only a different DESPUESS creates a conflict. For example, central A1/X and incoming A1/X
    ''' skip, while incoming A1/Y records a conflict. Empty input returns False.
    ''' </summary>
    Private Function ObtenerPuestos(ListPuestos As DataTable) As Boolean
        Dim resultHayConflictos As Boolean

        If ListPuestos IsNot Nothing AndAlso ListPuestos.Rows.Count > 0 Then
            AddControlColumns(ListPuestos, True)

            If ConfigPuesto Then
                ConfigPuesto = False
                dtPuestosToImport = ListPuestos.Clone()
                dtConflictosPuestos = ListPuestos.Clone()
            End If

            For Each row As DataRow In ListPuestos.Rows
                row("PROJECT_NAME") = ProjectName
                row("PROJECT_ID") = ProjectId

                Dim selecciona = String.Format("CVEPUESS = '{0}'", row("CVEPUESS"))
                Dim importados = dtPuestosImported.Select(selecciona)

                If importados.Length = 0 Then
                    importados = dtPuestosToImport.Select(selecciona)
                End If

                If importados IsNot Nothing AndAlso importados.Length > 0 Then
                    ' This skip means the project's own row is not queued when an equal puesto
                    ' already exists centrally or in the queue.
                    If importados(0)("DESPUESS") = row("DESPUESS") Then Continue For

                    If Not importados(0)("CVEPUESS") = "SIST" Then
                        For Each Puesto As DataRow In importados
                            If importados(0).Table.TableName = PROCNASA.GLOBAL.CONFIG_CORP.DbMinetraDataBase Then
                                If Not dtPuestosImported.Columns.Contains("ID") Then
                                    dtPuestosImported.Columns.Add("ID", GetType(Integer))
                                    dtPuestosImported.Columns.Add("PROJECT_NAME", GetType(String))
                                End If
                                Puesto("ID") = Puesto("CVE_ENC")
                                Puesto("PROJECT_NAME") = "DBMINETRA"
                            Else
                                If dtPuestosToImport.Columns.Contains("CVE_ENC") Then
                                    Puesto("ID") = Puesto("CVE_ENC")
                                    Puesto("PROJECT_NAME") = "DBMINETRA"
                                End If
                            End If


                            dtConflictosPuestos.ImportRow(Puesto)
                            resultHayConflictos = True
                        Next
                        dtConflictosPuestos.ImportRow(row)

                    End If
                Else
                    IdInternoPuesto += 1

                    row("IdInterno") = IdInternoPuesto
                    dtPuestosToImport.ImportRow(row)
                End If

            Next

        End If
        Return resultHayConflictos
    End Function

    ''' <summary>
    ''' Adds untyped PROJECT_ID and PROJECT_NAME columns, then copies every relation row into
    ''' dtRelationGroupsUsers. The table is cloned on the first call of a run, so rows from every
    ''' project accumulate together. resultHayConflictos is never assigned, so the function returns
    ''' False.
    ''' </summary>
    Private Function ObtenerRelaciones(ListRelation As DataTable) As Boolean
        Dim resultHayConflictos As Boolean

        If ListRelation IsNot Nothing AndAlso ListRelation.Rows.Count > 0 Then
            ListRelation.Columns.Add("PROJECT_ID")
            ListRelation.Columns.Add("PROJECT_NAME")

            If ConfigRelation Then
                ConfigRelation = False
                dtRelationGroupsUsers = ListRelation.Clone()
            End If

            For Each row As DataRow In ListRelation.Rows
                row("PROJECT_NAME") = ProjectName
                row("PROJECT_ID") = ProjectId
                dtRelationGroupsUsers.ImportRow(row)
            Next

            ' Rows copied above already carry ProjectId; this pass fills only accumulated rows
            ' whose PROJECT_ID is still DBNull.
            For Each rowRelation As DataRow In dtRelationGroupsUsers.Rows
                If rowRelation("PROJECT_ID") Is DBNull.Value Then
                    rowRelation("PROJECT_ID") = ProjectId
                End If
            Next
        End If

        Return resultHayConflictos
    End Function

    ''' <summary>
    ''' Sorts downloaded users by INICPW, checking the central users first and then those queued
    ''' earlier in this run. A match on either of the two initials in the Case below is dropped. A
    ''' match with the same EMAIL is skipped. Any other match goes to conflicts with the existing
    ''' rows first, and the function returns True. Unmatched users are numbered and queued.
    ''' </summary>
    Private Function ObtenerUsuarios(ListUsuarios As DataTable) As Boolean
        Dim resultHayConflictos As Boolean

        If ListUsuarios IsNot Nothing AndAlso ListUsuarios.Rows.Count > 0 Then
            AddControlColumns(ListUsuarios)
            Try
                If ConfigUser Then
                    ConfigUser = False
                    dtUsuariosToImport = ListUsuarios.Clone()
                    dtConflictosUsuarios = ListUsuarios.Clone()
                    ' dtUsuariosImported is read again at the start of each download, so it gets
                    ' the bookkeeping columns, without PROJECT_ID, once per run on this first
                    ' call.
                    AddControlColumns(dtUsuariosImported, False)
                End If

                For Each row As DataRow In ListUsuarios.Rows
                    ' A failure on one user shows a message and moves on to the next row; the
                    ' outer Try catches failures outside that loop.
                    Try

                    Dim projectPermitBal As New CoreFoundation.ABCP.BusinessLayer.CLS_ProjectPermit
                    Dim result = projectPermitBal.GetProjectPermitions(CStr(row("INICPW")))

                    row("PROJECT_NAME") = ProjectName
                    row("PROJECT_ID") = ProjectId

                    ' The incoming email is lowercased before the comparison below and before it
                    ' is queued. The stored email it is compared with is used as read.
                    row("EMAIL") = row("EMAIL").ToString().ToLower()

                    Dim selecciona = String.Format("INICPW = '{0}'", row("INICPW"))
                    Dim importados = dtUsuariosImported.Select(selecciona)

                    ' As for groups, a central match always takes precedence over a user already
                    ' queued in this run.
                    If importados.Length = 0 Then
                        importados = dtUsuariosToImport.Select(selecciona)
                    End If

                    If importados IsNot Nothing AndAlso importados.Length > 0 Then
                        Select Case CStr(importados(0)("INICPW"))
                            Case "LORVAVEX", "DEMO"
                            Case Else
                                If importados(0)("EMAIL") = row("EMAIL") Then Continue For

                                ' Matched rows are changed in place and copied into
                                ' dtConflictosUsuarios, and the incoming row is appended after
                                ' them.
                                For Each User As DataRow In importados
                                    If importados(0).Table.TableName = PROCNASA.GLOBAL.CONFIG_CORP.DbMinetraDataBase Then
                                        If Not dtUsuariosImported.Columns.Contains("ID") Then
                                            dtUsuariosImported.Columns.Add("ID", GetType(Integer))
                                            dtUsuariosImported.Columns.Add("PROJECT_NAME", GetType(String))
                                        End If
                                        User("ID") = User("CVE_ENC")
                                        User("PROJECT_NAME") = "DBMINETRA"
                                    Else
                                        If dtUsuariosToImport.Columns.Contains("CVE_ENC") Then
                                            User("ID") = User("CVE_ENC")
                                            User("PROJECT_NAME") = "DBMINETRA"
                                        End If
                                    End If
                                    dtConflictosUsuarios.ImportRow(User)
                                    resultHayConflictos = True
                                Next
                                dtConflictosUsuarios.ImportRow(row)
                        End Select
                    Else
                        ' The counter numbers only the users that are queued.
                        IdInternoUsuario += 1

                        row("IdInterno") = IdInternoUsuario
                        dtUsuariosToImport.ImportRow(row)
                    End If
                    Catch ex As Exception
                        MessageBox.Show(String.Format("Import: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End Try

                Next
            Catch ex As Exception
                MessageBox.Show(String.Format("Import: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If

        Return resultHayConflictos
    End Function

    ''' <summary>
    ''' Runs on the import thread. For each queued project it saves the project locally and then
    ''' through the web service, and continues only when Consecutivo is positive. It then saves that
    ''' project's groups, puestos and users, rebuilding user-to-group and user-to-puesto links from
    ''' the NewId values written in this pass, and finally saves its products. Each stage reports
    ''' progress, and a failure in one project shows a message and moves on to the next.
    ''' </summary>
    Private Sub ImportDataToDbMinetra(Callback As PROCNASA.BackgroundTask.CLS_BackgroundCallBack)
        Try

            Dim Count As Integer = Nothing
            Dim DbConsWS As New CoreFoundation.DbMinetraWS.Minetra
            Dim ProjectBalImport As New CoreFoundation.Chk_Net.BusinessLayer.CLS_Project
            Callback.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "SHOWLOADING"})

            If dtProjectsToImport IsNot Nothing AndAlso dtProjectsToImport.Rows.Count > 0 Then

                ' Each queued project adds five steps of 0.2 to the shared Progress, 1.0 per
                ' project. With three projects, finishing the second one shows 100 × 2.0 / 3 =
                ' 66%.
                TotalProjects = dtProjectsToImport.Rows.Count
                Dim ProcessatusImport As New ProcessStatus With {
                    .TypeProcess = TypeProcess.Import,
                    .Message = String.Empty,
                    .MessageError = String.Empty,
                    .Progress = 0D
                }

                For Each projectRow As DataRow In dtProjectsToImport.Rows
                    Try
                        Count += 1
                        ' The project is rebuilt from the queued row, which is a copy of the grid
                        ' row taken during the download.
                        ProjectInfo = ProjectBalImport.GetEntityObject(projectRow)

                        ' Copiar Proyectos
                        With ProcessatusImport
                            .Status = MINETRA.WinForms.Chk_Net.Classes.Funciones.StatusProcess.Processing
                            .ProjectName = ProjectInfo.ConfigurationName
                            .StepProcess = StepProcess.Projects
                            .Index = Count
                            .ProjectId = ProjectInfo.Id
                            .MessageError = String.Empty
                        End With

                        SetProgressStatusImport(ProcessatusImport)

                        If ProjectInfo IsNot Nothing Then
                            ' Points the saved project at the central database described in
                            ' CONFIG_CORP rather than at the values downloaded with it.
                            ProjectInfo.MinetraDatabase = PROCNASA.GLOBAL.CONFIG_CORP.DbMinetraDataBase
                            ProjectInfo.MinetraPassword = PROCNASA.GLOBAL.CONFIG_CORP.DbMinetraPassword
                            ProjectInfo.MinetraServer = PROCNASA.GLOBAL.CONFIG_CORP.DbMinetraServer
                            ProjectInfo.MinetraUser = PROCNASA.GLOBAL.CONFIG_CORP.DbMinetraUser

                            ' A positive result becomes Consecutivo and is written back to the
                            ' queued row. The row's CONSECUTIVO column is reached by the lookup
                            ' that ignores case, since no column is spelled Consecutivo.
                            Dim Exito As Integer = ProjectBalImport.SaveProjectsLocal(ProjectInfo, License)

                            If Exito > 0 Then
                                ProjectInfo.Consecutivo = Exito
                                ProjectBalImport.SaveProjectsWS(ProjectInfo)
                                projectRow("Consecutivo") = Exito
                            End If
                        End If

                        ' Groups, puestos, users and products for this project run only when
                        ' Consecutivo is positive; otherwise the project reports nothing more.
                        If ProjectInfo.Consecutivo > 0 Then
                            ' Importar Projecto Terminado y Notificar Progreso
                            With ProcessatusImport
                                .Status = MINETRA.WinForms.Chk_Net.Classes.Funciones.StatusProcess.Success
                                .StepProcess = StepProcess.Projects
                                .Progress += 0.2
                            End With

                            SetProgressStatusImport(ProcessatusImport)

                            ' Importar Grupos
                            Dim GroupWSInfo As New CoreFoundation.DbMinetraWS.CLS_GroupInfo

                            If dtGruposToImport IsNot Nothing AndAlso dtGruposToImport.Rows.Count > 0 Then
                                ' Selects only the queued groups stamped with this project's Id
                                ' during the download.
                                Dim FindGroups = dtGruposToImport.Select($"PROJECT_ID = '{ProjectInfo.Id}'")

                                If FindGroups IsNot Nothing AndAlso FindGroups.Count > 0 Then
                                    For Each GroupInfo As DataRow In FindGroups
                                        'Si hay grupos del mismo Proyecto los regitra uno por uno
                                        If GroupInfo("PROJECT_ID") = ProjectInfo.Id Then
                                            Try
                                                Dim group = PROCNASA.Classes.CLS_GROUP.GetEntityObject(GroupInfo)
                                                Dim response = group.SaveInDbMinetra(ProjectInfo.Id, ProjectInfo.LicenseSerial)

                                                ' A positive id from the local save is kept in
                                                ' NewId, so users below can link to the new group;
                                                ' the web service save runs only after that.
                                                If response > 0 Then
                                                    GroupInfo("NewId") = response
                                                    Dim responseRemoto = group.SaveInDbMinetraWS(GroupWSInfo, DbConsWS, License)
                                                End If
                                            Catch ex As Exception
                                                ' A failure leaves NewId at 0, so the user loop will
                                                ' not use this group.
                                                GroupInfo("NewId") = 0
                                            End Try
                                        End If
                                    Next
                                End If
                            End If

                            ' Importar grupos Terminados
                            With ProcessatusImport
                                .Status = MINETRA.WinForms.Chk_Net.Classes.Funciones.StatusProcess.Success
                                .StepProcess = StepProcess.Groups
                                .Progress += 0.2

                            End With

                            SetProgressStatusImport(ProcessatusImport)

                            ' Importar Puestos

                            Dim PuestosWSInfo As New CoreFoundation.DbMinetraWS.CLS_PuestoInfo

                            If dtPuestosToImport IsNot Nothing AndAlso dtPuestosToImport.Rows.Count > 0 Then
                                ' Puestos follow the same pattern as groups: a positive local id
                                ' goes into NewId and triggers the web service save, and a failure
                                ' writes 0.
                                Dim FindPuestos = dtPuestosToImport.Select($"PROJECT_ID = '{ProjectInfo.Id}'")

                                If FindPuestos.Length > 0 Then

                                    For Each Puestoinfo As DataRow In FindPuestos
                                        Try
                                            Dim puestos = PROCNASA.Classes.CLS_PUESTO.GetEntityObject(Puestoinfo)
                                            Dim responsePuesto = puestos.SaveInDbMinetra(License)

                                            If responsePuesto > 0 Then
                                                Puestoinfo("NewId") = responsePuesto
                                                puestos.SaveInDbMinetraWS(PuestosWSInfo, DbConsWS, License)
                                            End If
                                        Catch ex As Exception
                                            Puestoinfo("NewId") = 0
                                        End Try
                                    Next

                                End If

                            End If

                            ' Importar Puestos Terminados
                            With ProcessatusImport
                                .Status = MINETRA.WinForms.Chk_Net.Classes.Funciones.StatusProcess.Success
                                .StepProcess = StepProcess.Puess
                                .Progress += 0.2

                            End With

                            SetProgressStatusImport(ProcessatusImport)

                            Dim UserWsinfo As New CoreFoundation.DbMinetraWS.CLS_UsuarioInfo

                            If dtUsuariosToImport IsNot Nothing AndAlso dtUsuariosToImport.Rows.Count > 0 Then
                                Dim FindUsers = dtUsuariosToImport.Select($"PROJECT_ID = '{ProjectInfo.Id}'")


                                ' Each user is linked to a group by GROUP_NAME: central CVE_ENC
                                ' first, then a queued group with a positive NewId, else 1.
                                ' Puestos use CVEPUESS the same way. If a queued match exists but
                                ' its NewId is not positive, the value GetEntityObject produced
                                ' stays. For example, a user in a group that is queued only, with
                                ' NewId 12, gets GroupId 12.
                                For Each UserInfo As DataRow In FindUsers
                                    'Si hay Usuarios del mismo Proyecto los regitra uno por uno

                                    Dim user = PROCNASA.Classes.CLS_USUARIO.GetEntityObject(UserInfo)
                                    ' Finds the user's relation row by its ID and project. With no
                                    ' such row, relationRow(0) below throws and the Catch records
                                    ' NewId 0.
                                    Dim filterRelation As String = $"USER_ID = '{UserInfo("ID")}' AND PROJECT_ID = '{UserInfo("PROJECT_ID")}'"
                                    Dim relationRow = dtRelationGroupsUsers.Select(filterRelation)
                                    ' Looks only in the central groups table; the queue lookup
                                    ' below is not filtered by project, so the first queued group
                                    ' with that name wins.
                                    Dim groups = dtGruposImported.Select($"GROUP_NAME = '{UserInfo("GROUP_NAME").ToString().Replace("'", "''")}'")

                                    'Relacion de Usuario Grupos
                                    If groups.Length > 0 Then
                                        user.GroupId = groups(0)("CVE_ENC")
                                    Else
                                        Dim groupsImported = dtGruposToImport.Select($"GROUP_NAME = '{UserInfo("GROUP_NAME").ToString().Replace("'", "''")}'")
                                        If groupsImported.Length > 0 Then
                                            If groupsImported(0)("NewId") > 0 Then
                                                user.GroupId = groupsImported(0)("NewId")
                                            End If
                                        Else
                                            ' 1 is used only when the name appears neither
                                            ' centrally nor in the queue.
                                            user.GroupId = 1
                                        End If
                                    End If

                                    'Relacion Usuario puestos
                                    Dim puestos = dtPuestosImported.Select($"CVEPUESS='{UserInfo("CVEPUESS")}'")

                                    If puestos.Length > 0 Then
                                        user.Puesto = puestos(0)("CVE_ENC")
                                    Else
                                        ' Same fallback order as for groups: central CVE_ENC, then
                                        ' a queued puesto with a positive NewId, then 1.
                                        Dim puestosImported = dtPuestosToImport.Select($"CVEPUESS='{UserInfo("CVEPUESS")}'")
                                        If puestosImported.Length > 0 Then
                                            If puestosImported(0)("NewId") > 0 Then
                                                user.Puesto = puestosImported(0)("NewId")
                                            End If
                                        Else
                                            user.Puesto = 1
                                        End If
                                    End If
                                    Try

                                        ' The user is imported only when both links are positive;
                                        ' otherwise NewId is set to 0.
                                        If user.GroupId > 0 And user.Puesto > 0 Then
                                            Dim response = user.ImportToDbMinetra(relationRow(0), License)

                                            If response > 0 Then
                                                UserInfo("NewId") = response
                                                ' The relation's GROUP_ID, CREATE_DATE and
                                                ' CREATE_USER are passed as strings to the web
                                                ' service import.
                                                Dim Args As String() = {CStr(relationRow(0)("GROUP_ID")), CStr(relationRow(0)("CREATE_DATE")), CStr(relationRow(0)("CREATE_USER"))}
                                                Dim responseRemoto = user.ImportToDbMinetraWS(Args, UserWsinfo, DbConsWS, License)
                                                'Registrar Relacion a LocalVariable y DBMinetra WS
                                                PROCNASA.Classes.CLS_DBMINETRA.SaveRelationImport(user.Iniciales, user.ID, responseRemoto, response, ProjectInfo.Id, License)
                                                ' The link between the old and new user ids is
                                                ' recorded both locally and through the web service,
                                                ' using the local id and the remote one.
                                                Dim responseWSRelation = DbConsWS.RelationImport(user.Iniciales, user.ID, responseRemoto, response, ProjectInfo.Id, License)


                                            End If
                                        Else
                                            UserInfo("NewId") = 0
                                        End If
                                    Catch ex As Exception
                                        UserInfo("NewId") = 0
                                    End Try
                                Next

                            End If

                            ' IMportar usuarios Terminados
                            With ProcessatusImport
                                .Status = MINETRA.WinForms.Chk_Net.Classes.Funciones.StatusProcess.Success
                                .StepProcess = StepProcess.Users
                                .Progress += 0.2
                            End With

                            SetProgressStatusImport(ProcessatusImport)

                            ' Importar Products
                            Threading.Thread.Sleep(100)
                            With ProcessatusImport
                                .Status = MINETRA.WinForms.Chk_Net.Classes.Funciones.StatusProcess.Processing
                                .StepProcess = StepProcess.Products
                            End With

                            SetProgressStatusImport(ProcessatusImport)

                            Dim ProductsImportByName As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ProductoSatelliteBAL

                            If dtProducts IsNot Nothing AndAlso dtProducts.Rows.Count > 0 Then
                                Dim FindProducts = dtProducts.Select($"PROJECTID = '{ProjectInfo.Id}'")

                                If FindProducts.Length > 0 Then
                                    ' These globals are set to the current project before
                                    ' SaveByName runs, and they are set only when the project has
                                    ' products.
                                    PROCNASA.GLOBAL.CONFIG.ProjectCode = CStr(ProjectInfo.Id)
                                    PROCNASA.GLOBAL.CONFIG.LicenseSerial = ProjectInfo.LicenseSerial

                                    For Each ProductInfo As DataRow In FindProducts
                                        Try
                                            ' Each failure writes 0 into ID, and the other
                                            ' products of the project are still attempted.
                                            Dim response = ProductsImportByName.SaveByName(ProductsImportByName.GetEntityObject(ProductInfo))
                                            ProductInfo("Imported") = If(response > 0, MINETRA.WinForms.Chk_Net.Classes.Funciones.StatusProcess.Success, MINETRA.WinForms.Chk_Net.Classes.Funciones.StatusProcess.Fail)
                                            ' The If has one Integer branch, so Nothing becomes
                                            ' the Integer 0 there: a failed save writes 0 into ID.
                                            ProductInfo("ID") = If(response > 0, response, Nothing)
                                        Catch ex As Exception
                                            ProductInfo("ID") = 0
                                        End Try
                                    Next
                                End If
                            End If

                            ' Importar Proyecto Terminado
                            With ProcessatusImport
                                ' The fifth 0.2 step closes the project at 1.0 of progress.
                                .Status = MINETRA.WinForms.Chk_Net.Classes.Funciones.StatusProcess.Success
                                .StepProcess = StepProcess.Products
                                .Progress += 0.2
                                .Message = "IMPORTACION COMPLETA"
                            End With
                            SetProgressStatusImport(ProcessatusImport)
                        End If
                    Catch ex As Exception
                        ' A failure anywhere in a project shows a message and moves to the next
                        ' queued project without sending a Fail report.
                        MessageBox.Show("Error" + ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End Try
                Next
            Else
                MessageBox.Show($"No hay datos para importar", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            ' FINISHED makes the handler save the refreshed project list and set Complete.
            Callback.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "FINISHED"})
        Catch ex As Exception
            ' Cancellation is read from the CallBackImport field, the same object the import
            ' thread was started with.
            If CallBackImport.CancellationPending Then
                Callback.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "CANCELLED"})
            Else
                Callback.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "ERROR", .StrValue = String.Format("ImportData: {0}", ex.Message)})
            End If
        Finally
            Callback.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "HIDELOADING"})
        End Try
    End Sub

    Private Sub CallBack_ImportData(sender As Object, e As PROCNASA.BackgroundTask.CLS_BackgroundResponse)
        Try
            ' Dispatches on the step codes fired by ImportDataToDbMinetra and
            ' SetProgressStatusImport.
            Select Case e.Response.StepCustom
                Case "ERROR"
                    MessageBox.Show($"Error: {e.Response.StrValue}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Case "CANCELLED"
                    MessageBox.Show($"La importación fue cancelada ", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Case "SHOWLOADING"
                    ' The bar is reset before it is shown, so a second import starts from zero.
                    SplashImport.SetProgressValue(0)
                    SplashImport.SetDescription($"Importando {(e.Response.IntValue + 1)}/{TotalProjects}")
                    SplashImport.Show()
                Case "HIDELOADING"
                    SplashImport.Hide()
                Case "PROGRESS_IMPORT"
                    ' Progress handling mirrors the download handler. It finds the row by project
                    ' Id, sets the bar to 100 × Progress / TotalProjects and updates the status
                    ' columns.
                    Dim progressStatus = TryCast(e.Response.Obj, ProcessStatus)
                    Dim rows = dtAllProjects.Select($"PROJECTID = '{progressStatus.ProjectId}'")
                    Dim row As DataRow

                    If rows IsNot Nothing AndAlso rows.Length > 0 Then
                        row = rows(0)

                        SplashImport.SetDescription($"Importanto {progressStatus.Index}/{TotalProjects}")
                        SplashImport.SetProgressValue(CInt((100 * progressStatus.Progress) / Math.Max(1, TotalProjects)))

                        If String.IsNullOrWhiteSpace(progressStatus.MessageError) Then

                            Select Case progressStatus.StepProcess
                                Case StepProcess.Projects
                                    UpdateRow(row, ImportGridColumn.FieldName, progressStatus)
                                Case StepProcess.Products
                                    ' Both Products reports, Processing and then Success, also
                                    ' clear the column behind ImportarGridColumn to DBNull through
                                    ' the Enable argument.
                                    UpdateRow(row, DataGridColumn.FieldName, progressStatus, True)
                            End Select

                        Else
                            UpdateRow(row, ImportGridColumn.FieldName, progressStatus)
                            UpdateRow(row, DataGridColumn.FieldName, progressStatus)
                        End If
                    End If
                Case "FINISHED"
                    ' The updated project list is fetched and saved with SerializeProjects only
                    ' when it is not empty. LoadProjects reads the list of imported projects back
                    ' through DeserializeProjects.
                    Dim Projects = ProjectBAL.GetProjects(LicenseInfo.SerialKey)
                    If Projects IsNot Nothing AndAlso Projects.Count > 0 Then
                        ProjectBAL.SerializeProjects(Projects)
                    End If

                    If MessageBox.Show($"Imformación Importada{Environment.NewLine}¿Desea ver el resultado de la importacion?", "Información", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                    End If

                    ' Set after the dialog, whichever answer was given.
                    Complete = True

            End Select
        Catch ex As Exception
            MessageBox.Show(String.Format("CallBack_ImportData: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Sends the report through CallBackImport and pauses the worker 10 milliseconds after each
    ''' one; the download counterpart does not pause.
    ''' </summary>
    Private Sub SetProgressStatusImport(Status As ProcessStatus)
        CallBackImport.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "PROGRESS_IMPORT", .Obj = Status})
        Thread.Sleep(10)
    End Sub

    Private Sub SetProgressStatusDownload(Status As ProcessStatus)
        CallBackGetData.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "PROGRESS_DOWNLOAD", .Obj = Status})
    End Sub

    ''' <summary>
    ''' Writes the status into the given column and the text into the message column, preferring
    ''' MessageError over Message. BeginEdit and EndEdit apply the changes to the row together.
    ''' </summary>
    Private Sub UpdateRow(row As DataRow, ColumnName As String, Status As ProcessStatus, Optional Enable As Boolean = False)
        row.BeginEdit()

        row(ColumnName) = Status.Status

        If Not String.IsNullOrWhiteSpace(Status.MessageError) Then
            row(MessageGridColumn.FieldName) = Status.MessageError
        Else
            row(MessageGridColumn.FieldName) = Status.Message
        End If

        If Enable Then
            ' Only the import's Products reports pass Enable True.
            row(ImportarGridColumn.FieldName) = DBNull.Value
        End If

        row.EndEdit()
    End Sub
    ' Limpiar Variables por iteracion en el boton actualizar proyecto
    Private Sub ClearVariables()
        ' Called before every project load. It empties the project list, the grid table and all
        ' queue, conflict and Imported tables, then resets the Config flags. It leaves dtProducts
        ' and the IdInterno counters alone; ClearTables resets those at the start of each
        ' download.
        Try
            If ListProjects IsNot Nothing Then
                ListProjects.Clear()
            End If

            If dtAllProjects IsNot Nothing Then
                dtAllProjects.Rows.Clear()
            End If

            If dtProjectsToImport IsNot Nothing Then
                dtProjectsToImport.Rows.Clear()
            End If

            If dtUsuariosToImport IsNot Nothing Then
                dtUsuariosToImport.Rows.Clear()
            End If
            If dtConflictosUsuarios IsNot Nothing Then
                dtConflictosUsuarios.Rows.Clear()
            End If
            If dtUsuariosImported IsNot Nothing Then
                dtUsuariosImported.Clear()
            End If

            If dtGruposToImport IsNot Nothing Then
                dtGruposToImport.Rows.Clear()
            End If
            If dtConflictosGrupos IsNot Nothing Then
                dtConflictosGrupos.Rows.Clear()
            End If
            If dtGruposImported IsNot Nothing Then
                dtGruposImported.Clear()
            End If
            If dtPuestosToImport IsNot Nothing Then
                dtPuestosToImport.Rows.Clear()
            End If
            If dtConflictosPuestos IsNot Nothing Then
                dtConflictosPuestos.Rows.Clear()
            End If
            If dtPuestosImported IsNot Nothing Then
                dtPuestosImported.Clear()
            End If

            If dtRelationGroupsUsers IsNot Nothing AndAlso dtRelationGroupsUsers.Rows.Count > 0 Then
                If dtAllProjects IsNot Nothing Then
                    dtAllProjects.Rows.Clear()
                End If
            End If

            ' With all flags True, the next download clones fresh schemas instead of appending to
            ' tables shaped by the previous run.
            ConfigProject = True
            ConfigGroup = True
            ConfigPuesto = True
            ConfigRelation = True
            ConfigUser = True

        Catch ex As Exception
            MessageBox.Show(String.Format("ClearVariables: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

#End Region

#Region "Test Project"

    ''' <summary>
    ''' Builds the grid schema. Import is Boolean, so it can hold True, False or DBNull. ImportData
    ''' and ImportProject are Integer status columns. Every other column is untyped and therefore
    ''' String, which is why Select filters quote PROJECTID.
    ''' </summary>
    Private Sub EstructureTableProjects()
        dtAllProjects = New DataTable
        dtAllProjects.Columns.Add("Import", GetType(Boolean))
        dtAllProjects.Columns.Add("CVE_ENC")
        dtAllProjects.Columns.Add("PROJECTNAME")
        dtAllProjects.Columns.Add("PROJECTKEY")
        dtAllProjects.Columns.Add("PROJECTID")
        dtAllProjects.Columns.Add("FHA_ALTA")
        dtAllProjects.Columns.Add("EBOOKDATABASE")
        dtAllProjects.Columns.Add("EBOOKPASSWORD")
        dtAllProjects.Columns.Add("EBOOKSERVER")
        dtAllProjects.Columns.Add("EBOOKUSER")
        dtAllProjects.Columns.Add("CONFIGDATABASE")
        dtAllProjects.Columns.Add("CONFIGPASSWORD")
        dtAllProjects.Columns.Add("CONFIGSERVER")
        dtAllProjects.Columns.Add("CONFIGUSER")
        dtAllProjects.Columns.Add("PASSWORDDATABASE")
        dtAllProjects.Columns.Add("PASSWORDPASSWORD")
        dtAllProjects.Columns.Add("PASSWORDSERVER")
        dtAllProjects.Columns.Add("PASSWORDUSER")
        dtAllProjects.Columns.Add("MINETRADATABASE")
        dtAllProjects.Columns.Add("MINETRAPASSWORD")
        dtAllProjects.Columns.Add("MINETRASERVER")
        dtAllProjects.Columns.Add("MINETRAUSER")
        dtAllProjects.Columns.Add("LICENSEOBJECTID")
        dtAllProjects.Columns.Add("LICENSESERIAL")
        dtAllProjects.Columns.Add("CONSECUTIVO")
        dtAllProjects.Columns.Add("EXE_VERSION")
        dtAllProjects.Columns.Add("ImportData", GetType(Integer))
        dtAllProjects.Columns.Add("ImportProject", GetType(Integer))
        dtAllProjects.Columns.Add("ImportMessage")
        dtAllProjects.Columns.Add("Compartido")

        ' PROJECTID is the primary key, so adding two rows with the same Id throws.
        Dim dtColumn As DataColumn() = {dtAllProjects.Columns("PROJECTID")}
        dtAllProjects.PrimaryKey = dtColumn
    End Sub

    ''' <summary>
    ''' Toma la lista de proyectos cargada desde el servicio y carga 
    ''' el valor en una DataTable
    ''' </summary>
    ''' <param name="listprojects"></param>
    ''' <returns></returns>
    Private Function ListToDatatable(listprojects As List(Of CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo)) As DataTable
        Try
            ' Only builds the schema when the table is missing, so normally rows are appended to
            ' the existing, already cleared table.
            If dtAllProjects Is Nothing Then
                EstructureTableProjects()
            End If

            For Each project As CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo In listprojects
                Dim newRow = dtAllProjects.NewRow

                ' New rows start ticked off but selectable; YaImportados later sets Import to
                ' DBNull for projects already migrated.
                newRow("Import") = False
                newRow("CVE_ENC") = 0
                ' The Id is stored as text in an untyped column; Id 7 becomes "7", which is why
                ' the filters elsewhere compare with PROJECTID = '7'.
                newRow("PROJECTID") = project.Id
                newRow("PROJECTKEY") = project.ProjectKey
                newRow("PROJECTNAME") = project.ConfigurationName
                newRow("FHA_ALTA") = project.CreationDate
                newRow("EBOOKDATABASE") = project.EbookDatabase
                newRow("EBOOKPASSWORD") = project.EbookPassword
                newRow("EBOOKSERVER") = project.EbookServer
                newRow("EBOOKUSER") = project.EbookUser
                newRow("CONFIGDATABASE") = project.WelraviaDatabase
                newRow("CONFIGPASSWORD") = project.WelraviaPassword
                newRow("CONFIGSERVER") = project.WelraviaServer
                newRow("CONFIGUSER") = project.WelraviaUser
                newRow("PASSWORDDATABASE") = project.PasswordDatabase
                newRow("PASSWORDPASSWORD") = project.PasswordPassword
                newRow("PASSWORDSERVER") = project.PasswordServer
                newRow("PASSWORDUSER") = project.PasswordUser
                newRow("MINETRADATABASE") = project.MinetraDatabase
                newRow("MINETRAPASSWORD") = project.MinetraPassword
                newRow("MINETRASERVER") = project.MinetraServer
                newRow("MINETRAUSER") = project.MinetraUser
                newRow("LICENSEOBJECTID") = project.LicenseObjectId
                newRow("LICENSESERIAL") = project.LicenseSerial
                newRow("CONSECUTIVO") = project.Consecutivo
                newRow("EXE_VERSION") = project.Exe_Version

                ' Status columns start as DBNull and the message as empty text until a progress
                ' report fills them.
                newRow("ImportData") = DBNull.Value
                newRow("ImportProject") = DBNull.Value
                newRow("ImportMessage") = String.Empty

                dtAllProjects.Rows.Add(newRow)
            Next

            ' Returns the field itself, not a copy, so the caller binds the same table that the
            ' other methods read.
            Return dtAllProjects
        Catch ex As Exception
            MessageBox.Show(String.Format("ListToDataTable: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        ' Reached only after an exception, once the message has been shown.
        Return Nothing
    End Function

#End Region

#Region "Test Products"
    ''' <summary>
    ''' Builds the product queue schema. PROJECTID is a String column, so an Integer Id stored here
    ''' becomes text, and the import selects rows with PROJECTID = '&lt;id&gt;'. ID stays DBNull
    ''' until the import writes the saved id or 0.
    ''' </summary>
    Private Sub EstructureTableProducts()

        dtProducts = New DataTable
        dtProducts.Columns.Add("ID", GetType(Integer))
        dtProducts.Columns.Add("Imported", GetType(Integer))
        dtProducts.Columns.Add("PROJECTID", GetType(String))
        dtProducts.Columns.Add("PROJECTNAME", GetType(String))
        dtProducts.Columns.Add("NUM_DOC", GetType(Integer))
        dtProducts.Columns.Add("Name", GetType(String))
        dtProducts.Columns.Add("Version", GetType(String))
        dtProducts.Columns.Add("Description", GetType(String))
        dtProducts.Columns.Add("URL", GetType(String))
        dtProducts.Columns.Add("ExeFile", GetType(String))
        dtProducts.Columns.Add("Icon", GetType(String))
        dtProducts.Columns.Add("ExpirationDate", GetType(String))
        dtProducts.Columns.Add("InstallationDate", GetType(String))
        dtProducts.Columns.Add("ProductLicense", GetType(String))

    End Sub

    ''' <summary>
    ''' For each satellite of the current project, finds the catalog entry in AllProducts whose Name
    ''' equals the satellite's ProgramCode. Unmatched satellites are skipped. A matched row combines
    ''' the catalog's name, description, URL, file and icon with the satellite's version,
    ''' expiration, serial and creation date. If AllProducts is Nothing the lookup throws and the
    ''' Catch shows a message.
    ''' </summary>
    Private Sub TableProducts(Products As List(Of CoreFoundation.CHK_NET.EntityObjects.CLS_SatelliteInfo), ProjectId As Integer, ProjectName As String)
        Try
            If dtProducts Is Nothing Then
                EstructureTableProducts()
            End If

            For Each satellite In Products
                Dim newRow = dtProducts.NewRow

                ' Only the first catalog entry with that name is used.
                Dim productExist As Object = AllProducts.Where(Function(product) product.Name = satellite.ProgramCode).FirstOrDefault()

                If productExist IsNot Nothing Then
                    ' Imported starts at 0; the import overwrites it with Success or Fail for each
                    ' saved product.
                    newRow("Imported") = 0
                    newRow("PROJECTID") = ProjectId
                    newRow("PROJECTNAME") = ProjectName
                    newRow("Name") = productExist.Name
                    newRow("Version") = If(String.IsNullOrEmpty(satellite.Version), "1.0.0.0", satellite.Version)
                    newRow("Description") = productExist.Description
                    newRow("URL") = productExist.URL
                    newRow("ExeFile") = productExist.ExeFile
                    newRow("Icon") = productExist.Icon

                    ' These three values come from the satellite, not from the catalog entry.
                    newRow("ExpirationDate") = satellite.ExpirationDate
                    newRow("ProductLicense") = satellite.SerialKey
                    newRow("InstallationDate") = satellite.CreationDate

                    dtProducts.Rows.Add(newRow)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(String.Format("TableProducts: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
#End Region

#End Region

End Class
End Namespace
