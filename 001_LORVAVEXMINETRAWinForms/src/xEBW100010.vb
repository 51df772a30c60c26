' Runs a wizard that copies menu and ribbon (quick-access) entries from the active project into
' one or more other projects found in the license. On load it refreshes the local project file
' from the license service and lists those projects in a grid. Leaving the project page records
' the target ids, loads the source trees (and, for a single target, the destination trees) on a
' worker thread, and builds one progress row per target and step. Worker code reports only through
' CallBack events keyed by a StepCustom string, which CallBack_GralCallBack turns into tree data,
' splash text, progress cells and error-log lines. Migration repoints the shared
' PROCNASA.GLOBAL.CONFIG at each target in turn and restores the source project when it ends, so
' dtMenu and dtRibbon must already hold the source tables that LoadData fills.
Imports System.IO
Imports DevExpress.XtraBars
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.BackgroundTask
Imports LORVAVEX.EVRERA.Controls

Public Class xEBW100010

#Region "Variables"


  ''' <summary>
  ''' Source project code, copied from the running configuration at load time; it is kept out of
  ''' ListProjectId in both selection paths of NextClick.
  ''' </summary>
  Private OldProjectId As Integer
  ''' <summary>
  ''' Destination id, set only when exactly one project is selected; LoadData and LoadControlMenu
  ''' use it only in that case, for the destination trees.
  ''' </summary>
  Private NewProjectId As Integer
  ''' <summary>
  ''' Target projects; LoadStep builds progress rows from it and MigrateMenuRibbon loops over it.
  ''' </summary>
  Private ListProjectId As List(Of Integer)
  Private Confirm As Boolean = False
  ''' <summary>
  ''' Worker threads start through RunMethod and report back through FireEvent; the handler is
  ''' attached in the Load event.
  ''' </summary>
  Private CallBack As CLS_BackgroundCallBack
  Private LoadingSplash As CTRL_LoadingSplash
  ''' <summary>
  ''' Progress table with three rows per target, found by the IdProyecto and Pasos columns;
  ''' UPDATEROW writes column 4 (Avance) and column 5 (Estatus).
  ''' </summary>
  Private dtSteep As DataTable
  Private ItemRibbon As List(Of Integer)
  Private ItemMenu As List(Of Integer)
  ''' <summary>
  ''' Source ribbon and menu tables kept by LoadData; MigrateMenuRibbon hands them to the business
  ''' layer and compares their row counts with the checked node counts.
  ''' </summary>
  Private dtRibbon As DataTable
  Private dtMenu As DataTable
  Private IsComplete As Boolean = False
#End Region

#Region "Main"

  Private Sub xEBW100010_Load(sender As Object, e As EventArgs) Handles Me.Load
    Try
      FormNameBarStaticItem.Caption = Name

      ' The synchronisation writes the project file that LoadProjectsFromLicense reads next, so
      ' these two calls must stay in this order.
      Call SincronizeAndCreateProjectFile()

      Call LoadProjectsFromLicense()

      'Conectar y llenar la lista proyectos
      ListProjectId = New List(Of Integer)
      ' Captured before any ChangeConfig99Connection call, which rewrites a separate global
      ' configuration during loading and migration.
      OldProjectId = LORVAVEX.EVRERA.GLOBAL.CONFIG.ProjectCode
      CallBack = New CLS_BackgroundCallBack()
      ' Wired here, before any Next click can start a worker that fires events.
      AddHandler CallBack.GralCallBack, AddressOf CallBack_GralCallBack

      LoadingSplash = New CTRL_LoadingSplash(Me, CType(0, CTRL_LoadingSplash.eLoadingType), DevExpress.Utils.HorzAlignment.Default)

    Catch ex As Exception
      MessageBox.Show($"")
    End Try

  End Sub


#End Region

#Region "WizardControl"

#Region "Proyecto a Importar"

  Private Sub UpdateProjectWizardControl_NextClick(sender As Object, e As DevExpress.XtraWizard.WizardCommandButtonClickEventArgs) Handles UpdateProjectWizardControl.NextClick
    Try
      ' Pages are matched by caption text; setting e.Handled to True keeps the wizard on the
      ' current page.
      Select Case e.Page.Text
        Case ProjectsWizardPage.Text
          If ProjectsGridView.GetSelectedRows.Count = 1 Then
            ' The grid display text is converted implicitly to Integer.
            NewProjectId = ProjectsGridView.GetRowCellDisplayText(ProjectsGridView.FocusedRowHandle, "Id")
            ListProjectId = New List(Of Integer)
            ListProjectId.Add(ProjectsGridView.GetRowCellDisplayText(ProjectsGridView.FocusedRowHandle, "Id"))
            ' Choosing the source project itself is refused, and the wizard stays on this page.
            If NewProjectId = OldProjectId Then
              MessageBox.Show("No se puede seleccinar el mismo proyecto base", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
              e.Handled = True
            Else
              ' LoadData runs on a worker thread, while LoadStep runs right away on this thread
              ' and needs only ListProjectId.
              CallBack.RunMethod(New Threading.Thread(Sub() LoadData()))
              LoadStep()
              e.Handled = False
            End If
            Call LoadControlMenu()
          ElseIf ProjectsGridView.GetSelectedRows.Count > 1 Then
            ListProjectId = New List(Of Integer)
            For Each id In ProjectsGridView.GetSelectedRows
              If OldProjectId <> ProjectsGridView.GetRowCellDisplayText(id, "Id") Then
                ListProjectId.Add(ProjectsGridView.GetRowCellDisplayText(id, "Id"))
              End If
            Next
            ' LoadControlMenu runs before LoadData here, so the trees already have their key and
            ' parent columns and captions when the data arrives.
            Call LoadControlMenu()
            CallBack.RunMethod(New Threading.Thread(Sub() LoadData()))
            LoadStep()
            e.Handled = False
          Else
            MessageBox.Show("Seleccione un proyecto", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            e.Handled = True
            Exit Select
          End If

        Case RibbonWizardPage.Text
          ' At least one checked node in either source tree is needed to move on.
          If OldRibbonTreeList.GetAllCheckedNodes.Count > 0 OrElse MenuTreeList.GetAllCheckedNodes.Count > 0 Then
            e.Handled = False
          Else
            MessageBox.Show("Debe seleccionar por lo menos una opción del Menu o Acceso Rápido", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            e.Handled = True
            Exit Select
          End If
        Case ImportWizardPage.Text
          ' Cancel is turned off once the import page is left, and Finish is enabled on the
          ' completion page.
          ImportWizardPage.AllowCancel = False
          CompletionWizardPage2.AllowFinish = True
        Case ConfirmWizardPage.Text
          ' The check-box values are copied into locals so the worker lambda receives plain
          ' Booleans rather than reading the editors itself.
          Dim OverWriteMenu As Boolean = OverWriteMenuCheckEdit.EditValue
          Dim OverWriteRibbon As Boolean = OverWriteRibbonCheckEdit.EditValue
          CallBack.RunMethod(New Threading.Thread(Sub() MigrateMenuRibbon(MenuTreeList.GetAllCheckedNodes, OldRibbonTreeList.GetAllCheckedNodes, OverWriteMenu, OverWriteRibbon)))
          e.Handled = False
          Return
        Case CompletionWizardPage2.Text
          CompletionWizardPage2.AllowFinish = True
          Return
      End Select
    Catch ex As Exception
      Throw New Exception($"RibbonWizardControl_NextClick: {ex.Message}")
    End Try
  End Sub

  Private Sub UpdateProjectWizardControl_PrevClick(sender As Object, e As DevExpress.XtraWizard.WizardCommandButtonClickEventArgs) Handles UpdateProjectWizardControl.PrevClick
    Try
      Select Case e.Page.Text
        ' Back is swallowed on the import page, so the user cannot go back to the earlier pages
        ' from there.
        Case ImportWizardPage.Text
          e.Handled = True
      End Select
    Catch ex As Exception
      Throw New Exception($"RibbonWizardControl_PrevClick: {ex.Message}")
    End Try
  End Sub

  ''' <summary>
  ''' Image 0 marks nodes with children and image 1 marks leaves; only the expanded node and its
  ''' direct children are updated, and deeper levels get their images when they are expanded.
  ''' </summary>
  Private Sub MenuTreeList_AfterExpand(sender As Object, e As NodeEventArgs) Handles MenuTreeList.AfterExpand
    If e.Node.HasChildren Then
      e.Node.ImageIndex = 0
      For Each item As TreeListNode In e.Node.Nodes
        If item.HasChildren Then
          item.ImageIndex = 0
        Else
          item.ImageIndex = 1
        End If

      Next
    Else
      e.Node.ImageIndex = 1
    End If
  End Sub

  ''' <summary>
  ''' Same image rule as MenuTreeList, applied to the destination menu tree.
  ''' </summary>
  Private Sub MenuDestinoTreeList_AfterExpand(sender As Object, e As NodeEventArgs) Handles MenuDestinoTreeList.AfterExpand
    If e.Node.HasChildren Then
      e.Node.ImageIndex = 0
      For Each item As TreeListNode In e.Node.Nodes
        If item.HasChildren Then
          item.ImageIndex = 0
        Else
          item.ImageIndex = 1
        End If

      Next
    Else
      e.Node.ImageIndex = 1
    End If
  End Sub

  ''' <summary>
  ''' Same image rule, applied to the source ribbon tree.
  ''' </summary>
  Private Sub OldRibbonTreeList_AfterExpand(sender As Object, e As NodeEventArgs) Handles OldRibbonTreeList.AfterExpand
    If e.Node.HasChildren Then
      e.Node.ImageIndex = 0
      For Each item As TreeListNode In e.Node.Nodes
        If item.HasChildren Then
          item.ImageIndex = 0
        Else
          item.ImageIndex = 1
        End If

      Next
    Else
      e.Node.ImageIndex = 1
    End If
  End Sub

  ''' <summary>
  ''' Same image rule, applied to the destination ribbon tree.
  ''' </summary>
  Private Sub NewRibbonTreeList_AfterExpand(sender As Object, e As NodeEventArgs) Handles NewRibbonTreeList.AfterExpand
    If e.Node.HasChildren Then
      e.Node.ImageIndex = 0
      For Each item As TreeListNode In e.Node.Nodes
        If item.HasChildren Then
          item.ImageIndex = 0
        Else
          item.ImageIndex = 1
        End If
      Next
    Else
      e.Node.ImageIndex = 1
    End If
  End Sub

  ''' <summary>
  ''' Fills the project grid from the local project file; NextClick later reads its Id column. If
  ''' the file yields no projects, the grid keeps whatever data source it already had.
  ''' </summary>
  Private Sub LoadProjectsFromLicense()

    Try
      Dim clsPy = New CLS_Project
      Dim lstPy = clsPy.DeserializeProjects()

      If (lstPy IsNot Nothing AndAlso lstPy.Count > 0) Then
        Dim dt As New DataTable

        dt.Columns.Add("Id", GetType(Integer))
        dt.Columns.Add("ConfigurationName", GetType(String))
        dt.Columns.Add("Version", GetType(String))

        For Each py As CLS_ProjectInfo In lstPy
          dt.Rows.Add(py.Id, py.ConfigurationName, py.Exe_Version)
        Next

        ProjectsGridControl.DataSource = dt
      End If
    Catch ex As Exception
      MessageBox.Show($"LoadProjectsFromLicense: {ex.Message}")
    End Try

  End Sub

  ''' <summary>
  ''' Recupera la lista de proyectos del servicio en el archivo de proyectos 
  ''' </summary>
  ''' <returns></returns>
  Private Function SincronizeAndCreateProjectFile() As Boolean
    ' Any exception from the proxy calls goes up to the Catch in the Load event; the function
    ' returns True whenever it completes.
    Dim clsLicSrv = New CLS_LicenseServiceProxy
    clsLicSrv.LicenseServiceActive()

    'Traer todos los proyectos
    Dim lstPy = clsLicSrv.GetProjects(LORVAVEX.EVRERA.GLOBAL.CONFIG.LicenseSerial)

    Dim clsPy = New CLS_Project
    clsPy.SerializeProjects(lstPy)
    Return True
  End Function

  ''' <summary>
  ''' Runs on a worker thread and touches no control directly; each result goes back as an event
  ''' tagged OLD (source) or NEW (destination).
  ''' </summary>
  Private Sub LoadData()
    Try

      CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "MESSAGESPLASH", .MssgGral = "Espere un momento...", .MssgDet = "Obteniendo Menus"})
      ' The menu class is given a connection string, while the ribbon class below is created
      ' without one, which is why the global configuration is switched to the project before the
      ' ribbon is read.
      Dim clsMenu As New LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_MENU With {.ConnectionString = GetConnection(OldProjectId).WelraviaConnectionString}
      Dim dtMenu As DataTable = clsMenu.GetTreeMenuTable

      ' The local dtMenu hides the field of the same name, so the source table is stored through
      ' Me explicitly.
      Me.dtMenu = dtMenu
      CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "LOADDATAMENU", .StrValue = "OLD", .TableValue = dtMenu})

      ChangeConfig99Connection(OldProjectId)

      Dim clsRibbon = New LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_RibbonConfiguration
      Dim dtRibbon As DataTable = clsRibbon.GetSimpleTable

      Me.dtRibbon = dtRibbon
      CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "LOADDATARIBBON", .StrValue = "OLD", .TableValue = dtRibbon})

      ' Destination trees are loaded only when there is a single target; with several targets they
      ' stay hidden.
      If (ListProjectId Is Nothing OrElse ListProjectId.Count = 1) Then
        clsMenu = New LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_MENU With {.ConnectionString = GetConnection(NewProjectId).WelraviaConnectionString}
        dtMenu = clsMenu.GetTreeMenuTable

        CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "LOADDATAMENU", .StrValue = "NEW", .TableValue = dtMenu})

        ChangeConfig99Connection(NewProjectId)
        clsRibbon = New LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_RibbonConfiguration
        dtRibbon = clsRibbon.GetSimpleTable
        CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "LOADDATARIBBON", .StrValue = "NEW", .TableValue = dtRibbon})

      End If

      ' Sent last so the splash closes only after every table event has been queued.
      CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "HIDESPLASH"})


    Catch ex As Exception
      MessageBox.Show($"LoadData: {ex.Message}")
    End Try
  End Sub

  ''' <summary>
  ''' Sets key and parent columns and captions on the trees. The menu trees key on "ID" and the
  ''' ribbon trees on "Id", matching the columns of the tables each one later receives.
  ''' </summary>
  Private Sub LoadControlMenu()
    Try
      Dim config As CLS_Config99
      Dim configNew As CLS_Config99
      config = GetConnection(OldProjectId)
      configNew = GetConnection(NewProjectId)

      MenuTreeList.KeyFieldName = "ID"
      MenuTreeList.ParentFieldName = "ParentId"
      MenuTreeList.OptionsBehavior.PopulateServiceColumns = True
      MenuTreeList.Caption = config.ProjectName

      OldRibbonTreeList.KeyFieldName = "Id"
      OldRibbonTreeList.ParentFieldName = "ParentId"
      OldRibbonTreeList.OptionsBehavior.PopulateServiceColumns = True
      OldRibbonTreeList.Caption = config.ProjectName

      ' With more than one target, the destination tree panels are hidden because no single
      ' destination project exists to show.
      If ListProjectId Is Nothing OrElse ListProjectId.Count = 1 Then
        NewMenuLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        NewRibbonLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

        MenuDestinoTreeList.KeyFieldName = "ID"
        MenuDestinoTreeList.ParentFieldName = "ParentId"
        MenuDestinoTreeList.OptionsBehavior.PopulateServiceColumns = True
        MenuDestinoTreeList.Caption = configNew.ProjectName

        NewRibbonTreeList.KeyFieldName = "Id"
        NewRibbonTreeList.ParentFieldName = "ParentId"
        NewRibbonTreeList.OptionsBehavior.PopulateServiceColumns = True
        NewRibbonTreeList.Caption = configNew.ProjectName
      Else
        NewMenuLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        NewRibbonLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

        MenuDestinoTreeList.Visible = False
        NewRibbonTreeList.Visible = False
      End If
    Catch ex As Exception
      MessageBox.Show($"LoadControlMenu: {ex.Message}")
    End Try

  End Sub

  ''' <summary>
  ''' Looks up the project in the local project file first and asks the license service only if it
  ''' is not found there. It builds a new CLS_Config99 and leaves the global configuration as it is.
  ''' It returns Nothing when ProjectId is zero or negative, when no project with a positive Id is
  ''' found, or when anything throws.
  ''' </summary>
  Public Function GetConnection(ProjectId As Integer) As CLS_Config99
    Try
      If ProjectId > 0 Then
        Dim clsLicSrv = New CLS_LicenseServiceProxy
        clsLicSrv.LicenseServiceActive()
        Dim clsPy = New CLS_Project
        'Buscar en proyectos 
        Dim py As CLS_ProjectInfo = clsPy.GetProjectFromSys(ProjectId)

        If py Is Nothing Then
          'Servicio de licensias
          py = clsLicSrv.GetProject(ProjectId)
        End If
        Dim Message As String = String.Empty

        If py IsNot Nothing AndAlso py.Id > 0 Then
          Dim ConnProject As New CLS_Config99
          With ConnProject
            .ProjectName = py.ConfigurationName
            .LicenseSerial = py.LicenseSerial
            .LicenseObjectId = py.LicenseObjectId
            .ProjectCode = py.Id
            ' Builds three connection strings, one per database (Ebook, Welravia, password), each
            ' from its own server, user, password and database fields.
            .SystemConnectionString = PROCNASA.DataAccess.SqlHelper.BuildSQLConnectionString(py.EbookServer, py.EbookUser, py.EbookPassword, py.EbookDatabase)
            .WelraviaConnectionString = PROCNASA.DataAccess.SqlHelper.BuildSQLConnectionString(py.WelraviaServer, py.WelraviaUser, py.WelraviaPassword, py.WelraviaDatabase)
            .PassConnectionString = PROCNASA.DataAccess.SqlHelper.BuildSQLConnectionString(py.PasswordServer, py.PasswordUser, py.PasswordPassword, py.PasswordDatabase)

            ' CONN_STRING_SIST takes the Welravia string and CONN_STRING_BOOK takes the system
            ' (Ebook) string.
            .CONN_STRING_SIST = .WelraviaConnectionString
            .CONN_STRING_PASS = .PassConnectionString
            .CONN_STRING_BOOK = .SystemConnectionString

          End With
          Return ConnProject
        End If
      End If
      Return Nothing
    Catch ex As Exception
      Return Nothing
    End Try
  End Function
  ''' <summary>
  ''' Same lookup as GetConnection, but it writes the result into the shared PROCNASA.GLOBAL.CONFIG
  ''' that classes without an explicit connection string use. It returns True on success. It returns
  ''' False with no change when the id is not positive or no project is found, and also returns
  ''' False on an exception.
  ''' </summary>
  Public Function ChangeConfig99Connection(ProjectId As Integer) As Boolean
    Try
      If ProjectId > 0 Then
        Dim clsLicSrv = New CLS_LicenseServiceProxy
        clsLicSrv.LicenseServiceActive()
        Dim clsPy = New CLS_Project
        'Buscar en proyectos 
        Dim py As CLS_ProjectInfo = clsPy.GetProjectFromSys(ProjectId)

        If py Is Nothing Then
          'Servicio de licensias
          py = clsLicSrv.GetProject(ProjectId)
        End If
        Dim Message As String = String.Empty

        If py IsNot Nothing AndAlso py.Id > 0 Then
          With PROCNASA.GLOBAL.CONFIG
            .ProjectName = py.ConfigurationName
            .LicenseSerial = py.LicenseSerial
            .LicenseObjectId = py.LicenseObjectId
            .ProjectCode = py.Id
            .SystemConnectionString = PROCNASA.DataAccess.SqlHelper.BuildSQLConnectionString(py.EbookServer, py.EbookUser, py.EbookPassword, py.EbookDatabase)
            .WelraviaConnectionString = PROCNASA.DataAccess.SqlHelper.BuildSQLConnectionString(py.WelraviaServer, py.WelraviaUser, py.WelraviaPassword, py.WelraviaDatabase)
            .PassConnectionString = PROCNASA.DataAccess.SqlHelper.BuildSQLConnectionString(py.PasswordServer, py.PasswordUser, py.PasswordPassword, py.PasswordDatabase)

            .CONN_STRING_SIST = .WelraviaConnectionString
            .CONN_STRING_PASS = .PassConnectionString
            .CONN_STRING_BOOK = .SystemConnectionString

          End With
          Return True
        End If
      End If
      Return False
    Catch
      Return False
    End Try
  End Function

  ''' <summary>
  ''' Rebuilds the progress grid with steps 1 (menu), 2 (ribbon) and 3 (remove leftovers) for each
  ''' target, all at 0 percent with an empty status; e.g. targets 3 and 7 give six rows.
  ''' </summary>
  Private Sub LoadStep()
    Try
      dtSteep = New DataTable()
      dtSteep.Columns.Add("Pasos", GetType(Integer))
      dtSteep.Columns.Add("IdProyecto", GetType(String))
      dtSteep.Columns.Add("Proyecto", GetType(String))
      dtSteep.Columns.Add("Descripcion", GetType(String))
      dtSteep.Columns.Add("Avance", GetType(Integer))
      dtSteep.Columns.Add("Estatus", GetType(String))

      For Each Project As Integer In ListProjectId.OrderBy(Function(x) x = x)
        Dim config = GetConnection(Project)
        ' IdProyecto holds the id as text; UPDATEROW compares it with the integer IntValue of each
        ' event.
        dtSteep.Rows.Add(1, Project, String.Format("{0} - {1}", Project, config.ProjectName), "Actualizar Menú", 0, String.Empty)
        dtSteep.Rows.Add(2, Project, String.Format("{0} - {1}", Project, config.ProjectName), "Actualizar Ribbon", 0, String.Empty)
        dtSteep.Rows.Add(3, Project, String.Format("{0} - {1}", Project, config.ProjectName), "Eliminar Opciones Restantes", 0, String.Empty)
      Next

      ProgressGridControl.DataSource = dtSteep
      ProgressGridControl.Refresh()
      ProgressGridView.ExpandAllGroups()

    Catch ex As Exception
      MessageBox.Show($"LoadStep: {ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

#End Region

#End Region

#Region "Functions"

#Region "Migrator"

  ''' <summary>
  ''' For each target project, checked menu nodes are saved, then checked ribbon nodes, then
  ''' leftovers may be removed. Each node goes through CLS_ChkLibrary_BAL with both the source and
  ''' the target configuration.
  ''' </summary>
  Private Sub MigrateMenuRibbon(ListMenus As List(Of TreeListNode), ListRibbon As List(Of TreeListNode), OverWriteMenu As Boolean, OverWriteRibbon As Boolean)
    Dim clsConfigNew As CLS_Config99
    Dim clsConfig As CLS_Config99

    Try

      Me.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "START"})
      ' The source configuration is built once; the target configuration and the global
      ' configuration are switched for each id.
      clsConfig = Me.GetConnection(OldProjectId)

      For Each id As Integer In ListProjectId.OrderBy(Function(x) x = x)
        Try

          clsConfigNew = Me.GetConnection(id)
          ChangeConfig99Connection(id)

          '------------Inicia el proceso de copiar los Menus "Label de Menu"
          Dim iStep As Integer = 1
          Dim iError As Integer = 0
          Dim ConfigData As New CLS_ChkLibrary_BAL() With {.Menus = Me.dtMenu}
          For Each node As TreeListNode In ListMenus
            Try
              ' The first event of each node only sets the status text; its DecimalValue is 0,
              ' which UPDATEROW skips.
              Me.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "UPDATEROW", .IntValue = id, .StrValue = 1, .MssgGral = $"{iStep}/{ListMenus.Count}: Creando {node.Item("Option")}"})
              Dim item As Integer = ConfigData.SaveMenu(node.Item("ID"), clsConfig, clsConfigNew, OverWriteMenu, True)
              ' Percentage is iStep*100/count, e.g. the 3rd of 4 nodes reports 75.
              Me.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "UPDATEROW", .IntValue = id, .DecimalValue = ((iStep * 100) / ListMenus.Count), .StrValue = 1})
            Catch ex As Exception
              ' A failing node is logged to the error file and counted, and the loop goes on with
              ' the next node.
              Me.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "CONSOLELOG", .MssgError = $"{node.Item("Option")}[{node.Item("Id")}]: {ex.Message}"})
              iError += 1
            Finally
              iStep += 1
            End Try
          Next
          ' The step is closed at 100 and its status reflects whether any node failed.
          Me.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "UPDATEROW", .IntValue = id, .DecimalValue = 100, .StrValue = 1, .MssgGral = IIf(iError > 0, "Se completo con errores", "Completado")})
          '------------Finaliza el proceso de copiar los Menus "Label de Menu"

          '------------Inicia el proceso de copiar los Options "Label de Options"
          iStep = 1
          iError = 0

          ConfigData.Ribbon = Me.dtRibbon
          For Each node As TreeListNode In ListRibbon
            Try
              Me.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "UPDATEROW", .IntValue = id, .StrValue = 2, .MssgGral = $"{iStep}/{ListRibbon.Count}: Creando {node.GetValue("Description")}"})
              Dim item As Integer = ConfigData.SaveRibbon(node.GetValue("Id"), clsConfig, clsConfigNew, OverWriteRibbon)
              Me.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "UPDATEROW", .IntValue = id, .DecimalValue = ((iStep * 100) / ListRibbon.Count), .StrValue = 2})
            Catch ex As Exception
              Me.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "CONSOLELOG", .MssgError = $"{node.GetValue("Description")}[{node.GetValue("Id")}]: {ex.Message}"})
              iError += 1
            Finally
              iStep += 1
            End Try
          Next
          Me.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "UPDATEROW", .IntValue = id, .DecimalValue = 100, .StrValue = 2, .MssgGral = IIf(iError > 0, "Se completo con errores", "Completado")})
          '------------Finaliza el proceso de copiar los Options "Label de Options"

          Try
            Me.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "UPDATEROW", .IntValue = id, .StrValue = 3, .MssgGral = $"Eliminando opciones..."})
            ' Leftover ribbon entries are removed only when every row of the source ribbon table
            ' was checked, e.g. 40 rows and 40 checked nodes; items are removed before the ribbon
            ' itself.
            If Me.dtRibbon.Rows.Count = ListRibbon.Count Then
              ConfigData.RemoveRibbonItems(clsConfigNew)
              ConfigData.DeleteRibbon(clsConfigNew)
            End If
            Me.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "UPDATEROW", .IntValue = id, .StrValue = 3, .DecimalValue = 50})
            ' Same rule for menus, compared with the source menu table.
            If Me.dtMenu.Rows.Count = ListMenus.Count Then
              ConfigData.RemoveMenuItems(clsConfigNew)
              ConfigData.DeleteMenu(clsConfigNew)
            End If
            Me.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "UPDATEROW", .IntValue = id, .StrValue = 3, .DecimalValue = 100, .MssgGral = "Completado"})
          Catch ex As Exception
            Me.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "CONSOLELOG", .MssgError = $"Eliminando opciones: {ex.Message}"})
            Me.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "UPDATEROW", .IntValue = id, .StrValue = 3, .DecimalValue = 100, .MssgGral = "Se completo con errores"})
          End Try

        Catch
        End Try

      Next

    Catch ex As Exception
      MessageBox.Show($"MigrarBarButtonItem_ItemClick: {ex.Message}")
    Finally
      ' Runs even after an error, so the global configuration points back at the source project
      ' and FINISHED always unlocks the import page.
      ChangeConfig99Connection(OldProjectId)
      Me.CallBack.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "FINISHED"})
    End Try
  End Sub

  ''' <summary>
  ''' Receives every event fired through CallBack and acts on the StepCustom tag; unknown tags are
  ''' ignored.
  ''' </summary>
  Private Sub CallBack_GralCallBack(sender As Object, e As CLS_BackgroundResponse)
    Try
      Select Case e.Response.StepCustom
        Case "START"
          ' Events are turned off and Next on the import page is disabled until FINISHED arrives.
          bEnableEvents = False
          ImportWizardPage.AllowNext = False
          ItemRibbon = New List(Of Integer)
          ItemMenu = New List(Of Integer)
        Case "LOADDATARIBBON"
          If e.Response.StrValue = "OLD" Then
            OldRibbonTreeList.DataSource = e.Response.TableValue
            MenuTreeList.CheckAll()
          End If
          If e.Response.StrValue = "NEW" Then
            NewRibbonTreeList.DataSource = e.Response.TableValue
          End If
        Case "LOADDATAMENU"
          If e.Response.StrValue = "OLD" Then
            MenuTreeList.DataSource = e.Response.TableValue
            MenuTreeList.CheckAll()
          End If
          If e.Response.StrValue = "NEW" Then
            MenuDestinoTreeList.DataSource = e.Response.TableValue
          End If
        Case "MESSAGESPLASH"
          ' The splash is shown only if hidden, then its caption and description are updated.
          If Not LoadingSplash.Visible Then
            LoadingSplash.Show()
          End If
          LoadingSplash.SetCaption(e.Response.MssgGral)
          LoadingSplash.SetDescription(e.Response.MssgDet)
        Case "SHOWSPLASH"
          LoadingSplash.Show(e.Response.MssgGral, e.Response.MssgDet)
        Case "HIDESPLASH"
          If LoadingSplash.Visible Then
            LoadingSplash.Hide()
          End If
        Case "UPDATEROW"
          ' Finds the progress row by target id and step number. A DecimalValue of 0 leaves the
          ' percentage as it is, and an empty message leaves the status as it is.
          Dim lstRows As List(Of DataRow) = dtSteep.Select().ToList()
          Dim index As String = lstRows.FindIndex(Function(x) x("IdProyecto") = e.Response.IntValue AndAlso x("Pasos") = e.Response.StrValue)
          If e.Response.DecimalValue > 0 Then
            dtSteep.Rows(index)(4) = e.Response.DecimalValue
          End If
          If Not String.IsNullOrEmpty(e.Response.MssgGral) Then
            dtSteep.Rows(index)(5) = e.Response.MssgGral
          End If
          ' The same table is assigned again and the grid refreshed so the changed cells are
          ' redrawn.
          ProgressGridControl.DataSource = dtSteep
          ProgressGridControl.Refresh()
        Case "NEWPROJECT"
          ProgressGridControl.DataSource = e.Response.TableValue
          ProgressGridControl.Refresh()
        Case "CONSOLELOG"
          ' Each log line is appended by reading the whole file and writing it back, with
          ' Errores.txt resolved against the current working directory.
          If IO.File.Exists("Errores.txt") Then
            CLS_FileAccess.WriteTextFile("Errores.txt", CLS_FileAccess.ReadTextFile("Errores.txt") & e.Response.MssgError & vbNewLine)
          Else
            CLS_FileAccess.WriteTextFile("Errores.txt", e.Response.MssgError & vbNewLine)
          End If
        Case "ERROR"
          If LoadingSplash.Visible Then
            LoadingSplash.Hide()
          End If
          MessageBox.Show(e.Response.MssgError, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Case "FINISHED"
          ' Next is enabled again and events are turned back on once migration ends.
          ImportWizardPage.AllowNext = True
          MessageBox.Show("Proceso Finalizado", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
          bEnableEvents = True
      End Select
    Catch ex As Exception
      MessageBox.Show($"CallBack_GralCallBack: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Try
  End Sub

#End Region

#End Region

#Region "Wizard Confirm"


  ''' <summary>
  ''' Finish and Cancel both just close the form.
  ''' </summary>
  Private Sub UpdateProjectWizardControl_FinishClick(sender As Object, e As ComponentModel.CancelEventArgs) Handles UpdateProjectWizardControl.FinishClick
    Me.Close()
  End Sub

  Private Sub UpdateProjectWizardControl_CancelClick(sender As Object, e As ComponentModel.CancelEventArgs) Handles UpdateProjectWizardControl.CancelClick
    Me.Close()
  End Sub

#End Region

End Class
