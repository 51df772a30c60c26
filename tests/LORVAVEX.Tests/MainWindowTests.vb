Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms
Imports DevExpress.XtraBars
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraLayout
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports Xunit

''' <summary>
''' The static jobs of LORVAVEX.exe's main window (xESM100010) on a new project, with ANA signed in
''' on the window's own login: the keys of a level-1 user, the Miscelaneos menu, the Minetra tool
''' bar and the user's shortcut panel.
''' </summary>
Public Class MainWindowTests
    Inherits KeepsSettingsAndUser

    ''' <summary>A designer member of a form or control, by its name.</summary>
    Private Shared Function Member(Of T)(ByVal Owner As Object, ByVal Name As String) As T
        Return CType(Owner.GetType.GetProperty(Name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(Owner), T)
    End Function

    ''' <summary>The project and user of MainProgramTests.NewProjectWithUser, seeded once for the tests that share it.</summary>
    Private Shared Seeded As CLS_Config99

    ''' <summary>
    ''' CONFIG as the start leaves it on the shared project (seeded by the first test that asks), nobody
    ''' signed in yet. The tests that share it each add what they use, under names of their own.
    ''' </summary>
    Private Shared Function SharedProjectWithUser() As CLS_Config99
        If Seeded Is Nothing Then Seeded = MainProgramTests.NewProjectWithUser()
        [GLOBAL].CONFIG = Seeded
        [GLOBAL].gUsuario = Nothing
        Return Seeded
    End Function

    ''' <summary>The rows of a grid's data table, each as its columns' values joined by "|".</summary>
    Private Shared Function GridRows(ByVal Screen As Control, ByVal Grid As String, ByVal ParamArray Columns As String()) As List(Of String)
        Return CType(CType(Find(Screen, Grid), GridControl).DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", Columns.Select(Function(c) r(c).ToString.Trim))).ToList
    End Function

    ''' <summary>
    ''' J08: F12, F11, F5 and Ctrl+R open the menu configuration, the backup, the general
    ''' configuration and the ribbon configuration for a user of level 1 only (for ANA, of level 2,
    ''' they do nothing); after F12 the menu is rebuilt from the database.
    ''' </summary>
    <Fact>
    Public Sub MainWindow_LevelOneKeys_OpenTheirScreens()
        MainProgramTests.NewProjectWithUser()
        Dim Screens As New Dictionary(Of Keys, String) From {{Keys.F12, "xESC100013"}, {Keys.F11, "xESP130011"}, {Keys.F5, "xESC320010"}, {Keys.Control Or Keys.R, "xESC300011"}}
        Dim Main As MinetraMainMenuRibbonMDIForm = Nothing
        MainProgramTests.OpenMainWindow(Main)
        Using Main
            For Each Key As Keys In Screens.Keys
                Assert.Empty(MainProgramTests.Press(Main, Key))
            Next
            MainProgramTests.NewMenuOption("Tarifas", "SEMAFORO")
            [GLOBAL].gUsuario.Nivel = 1
            For Each Key As Keys In Screens.Keys
                Assert.Equal({Screens(Key)}, MainProgramTests.Press(Main, Key))
            Next
            Assert.Equal("&A. Tarifas", MainProgramTests.MenuLink(Main, "Tarifas").Caption)
        End Using
    End Sub

    ''' <summary>
    ''' J08: the Minetra tool bar's keys help, mail and password buttons, and the application menu's
    ''' "W. Miscelaneos" items (change of password, about this program), each open their screen.
    ''' </summary>
    <Fact>
    Public Sub MainWindow_ToolBarAndMiscelaneosMenu_OpenTheirScreens()
        MainProgramTests.NewProjectWithUser()
        Dim Main As MinetraMainMenuRibbonMDIForm = Nothing
        MainProgramTests.OpenMainWindow(Main)
        Using Main
            Dim Buttons As New Dictionary(Of String, String) From {{"bbtnAyuda", "xfrm_Teclas"}, {"bbtnCorreo", "xPWC230011"}, {"bbtnPassword", "ChPass"}}
            For Each Name As String In Buttons.Keys
                Dim Button As BarItem = Member(Of BarItem)(Main.XtraMinetraToolBar1, Name)
                Assert.Equal({Buttons(Name)}, MainProgramTests.ScreensOpenedBy(Main, Sub() Button.PerformClick()).Distinct)
            Next
            Dim Miscelaneos As BarItemLinkCollection = CType(MainProgramTests.MenuLink(Main, "Miscelaneos").Item, BarSubItem).ItemLinks
            ' The about screen last: its Load asks the licence service, which refuses here.
            Dim Items As New Dictionary(Of String, String) From {{"&A. Cambiar Contraseña", "ChPass"}, {"&B. Acerca de este programa", "frm_AcercaDe"}}
            For Each Caption As String In Items.Keys
                Dim Link As BarItemLink = Miscelaneos.Cast(Of BarItemLink).Single(Function(l) l.Caption = Caption)
                Assert.Equal({Items(Caption)}, MainProgramTests.ScreensOpenedBy(Main, Link).Distinct)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' J08: a shortcut of ANA to a menu option, saved by the program's own CLS_AccesoDirecto,
    ''' appears in the window's shortcut panel and, clicked, runs its menu option, naming the
    ''' shortcut in the status bar meanwhile; "Agregar Acceso Directo" opens the shortcut
    ''' configuration.
    ''' </summary>
    <Fact>
    Public Sub MainWindow_ShortcutPanel_ShowsTheUsersShortcutsAndRunsTheirOption()
        MainProgramTests.NewProjectWithUser()
        Dim MenuId As Integer = MainProgramTests.NewMenuOption("Cubo", "OLAPCUBE")
        [GLOBAL].gUsuario = New Classes.CLS_USUARIO With {.Login = "ANA"}
        Dim Shortcut As Object = Activator.CreateInstance(MainProgramTests.MainProgramType("LORVAVEX.WELRAVIA.CLS_AccesoDirecto"))
        Shortcut.NOMBRE = "Mi cubo"
        Shortcut.IDFILE = MenuId
        Assert.True(Shortcut.Guardar() > 0)
        [GLOBAL].gUsuario = Nothing

        Dim Main As MinetraMainMenuRibbonMDIForm = Nothing
        MainProgramTests.OpenMainWindow(Main)
        Using Main
            Dim Links As List(Of NavBarItemLink) = Member(Of NavBarGroup)(Main, "UserShortcutNavBarGroup").ItemLinks.Cast(Of NavBarItemLink).ToList
            Assert.Equal({"Mi cubo"}, Links.Select(Function(l) l.Caption))
            Dim Statuses As New List(Of String)
            AddHandler Main.MdiChildActivate, Sub() Statuses.Add(Main.ProgramMessageBarStaticItem.Caption)
            Assert.Equal({"No encontré el Cubo de datos con id: [1].", "xEBC720012"}, MainProgramTests.ScreensOpenedBy(Main, Sub() Links.Single.PerformClick()).Distinct)
            Assert.Contains("Ejecutando Mi cubo...", Statuses)
            Dim Add As NavBarItem = Member(Of NavBarItem)(Main, "AddShortcutNavBarItem")
            Assert.Equal({"frmConfigAccesoDirecto"}, MainProgramTests.ScreensOpenedBy(Main, Sub() Add.Links(0).PerformClick()).Distinct)
        End Using
    End Sub

    ''' <summary>
    ''' J08: an active alert, saved by the program's own CLS_AlertasConfigBAL, is announced at Load by
    ''' the status bar's alert item while the alert panel stays hidden; clicking the item shows the
    ''' panel with the alert's title, value and instructions, whose link runs the alert's process (here
    ''' an OLAP cube, opened as a dialog).
    ''' </summary>
    <Fact>
    Public Sub MainWindow_AlertPanel_ShowsTheActiveAlertFromTheStatusBar()
        MainProgramTests.NewProjectWithUser()
        Dim ProcessId As Integer = New CLS_Button().Save(New CLS_ButtonInfo With {.ProgramName = "MINETRA", .ProgramSectionName = "CIERRE", .Prompt = "Cubo de cierre",
                                                         .ProcessType = CLS_ButtonInfo.eType.iBtnMinetra, .MinetraOptionType = CLS_OptionTypeInfo.eMinetraElement.CuboDeDatos, .OptionTypeId = "1"})
        Assert.True(New CLS_AlertasConfigBAL().Save(New CLS_AlertasConfigInfo With {.Titulo = "Cierre de mes", .Valor = "Marzo de 2026", .Instrucciones = "Imprimir cierre", .Activo = 1, .IdProceso = ProcessId}) > 0)
        Dim Main As MinetraMainMenuRibbonMDIForm = Nothing
        MainProgramTests.OpenMainWindow(Main)
        Using Main
            Dim Panel As Control = Main.AlertControl
            Assert.Equal(BarItemVisibility.Always, Main.AlertBarStaticItem.Visibility)
            Assert.False(Panel.Visible)
            Main.AlertBarStaticItem.PerformClick()
            Assert.True(Panel.Visible)
            Assert.Equal(BarItemVisibility.Never, Main.AlertBarStaticItem.Visibility)
            Dim Link As LinkLabel = Member(Of LinkLabel)(Panel, "ProcesoLinkLabel")
            Assert.Equal({"Cierre de mes", "Marzo de 2026", "Imprimir cierre"},
                         {Member(Of SimpleLabelItem)(Panel, "TituloLabelControl").Text, Member(Of SimpleLabelItem)(Panel, "ValorLabelControl").Text, Link.Text})
            Assert.Equal({"xEBC720012"}, MainProgramTests.ScreensOpenedBy(Main, Sub() GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Link, New Object() {New LinkLabelLinkClickedEventArgs(Link.Links(0))})).Distinct)
        End Using
    End Sub

    ''' <summary>
    ''' J10: Respaldar on the backup screen (xESP130011, which F11 opens), with the backup folder of
    ''' the client configuration, backs up the project's three databases into that folder (two
    ''' backups, a second apart: six files); CHK_NET's project restore (xCNC260010) loads the second
    ''' backup into three new databases, with the menu option saved between the backups and the
    ''' eBook database's procedures.
    ''' </summary>
    <Fact>
    Public Sub Backup_TwoBackupsOfTheProject_ChkNetRestoresTheLatest()
        Dim Config As CLS_Config99 = MainProgramTests.NewProjectWithUser()
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "MainWindowTests.Respaldos")
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
        Dim ClientConfiguration As New CLS_ClientConfiguration
        Dim Settings As CLS_WelraviaConfigurationInfo = ClientConfiguration.GetConfig()
        Settings.BackupDirectory = Folder
        ClientConfiguration.Save(Settings)
        Dim Databases As New Dictionary(Of String, String) From {{"Pass", Config.DbPass}, {"Welravia", Config.DbWelravia}, {"eBook", Config.DbSystem}}
        ResetDatabases(Config, False, Databases.Values.Select(Function(d) "Respaldo" & d).ToArray)
        Dim Main As MinetraMainMenuRibbonMDIForm = Nothing
        MainProgramTests.OpenMainWindow(Main)
        Using Main
            Dim Screen As New xESP130011 With {.MdiParent = Main}
            Screen.Show()
            Dim Respaldar As Button = CType(Find(Screen, "BackupSimpleButton"), Button)
            Dim Said As String() = {"¿Desea ejecutar el respaldo de las bases de datos de este proyecto?", "Proyecto respaldado correctamente. Verifique en la carpeta " & Folder & " en el servidor de Base de Datos."}
            Assert.Equal(Said, MessagesOf(AddressOf Respaldar.PerformClick, DialogResult.Yes))
            ' The files are named by the second of the backup.
            Threading.Thread.Sleep(1000)
            MainProgramTests.NewMenuOption("Tarifas", "SEMAFORO")
            Assert.Equal(Said, MessagesOf(AddressOf Respaldar.PerformClick, DialogResult.Yes))
        End Using
        Dim Files As String() = Directory.GetFiles(Folder).OrderBy(Function(f) f).ToArray
        Assert.Equal(6, Files.Length)

        Using Wizard As New Chk_Net.Forms.xCNC260010
            Dim Pages = CType(Find(Wizard, "RestoreProjectWizardControl"), DevExpress.XtraWizard.WizardControl)
            Dim Restore As Control = Find(Wizard, "RestoreProjectDatabaseXtraUserControl1")
            Dim Shown = MessagesOf(Sub()
                                       Wizard.Show()
                                       Pages.SetNextPage()
                                       Find(Restore, "UserNameTextEdit").Text = Config.Username
                                       Find(Restore, "PasswordTextEdit").Text = Config.Password
                                       For Each Database In Databases
                                           Find(Restore, Database.Key & "DatabaseButtonEdit").Text = Files.Last(Function(f) Path.GetFileName(f).StartsWith(Database.Value))
                                           Find(Restore, Database.Key & "DatabaseNameTextEdit").Text = "Respaldo" & Database.Value
                                       Next
                                       Pages.SetNextPage()
                                   End Sub)
            Assert.Contains("Bases de datos restauradas correctamente", Shown)
        End Using
        ' The restore's checks opened these databases before they existed: SqlClient's pool would give that failure again.
        SqlClient.SqlConnection.ClearAllPools()
        Dim Restored = Function(Database As String) SqlHelper.BuildSQLConnectionString(Config.Server, Config.Username, Config.Password, "Respaldo" & Database)
        Assert.Equal(1, CInt(SqlHelper.ExecuteScalar("SELECT COUNT(*) FROM dbNIVMEN00 WHERE OPCION00 = 'Tarifas'", Restored(Config.DbWelravia))))
        Dim Procedures = Function(ConnectionString As String) CInt(SqlHelper.ExecuteScalar("SELECT COUNT(*) FROM sysobjects WHERE xtype = 'P'", ConnectionString))
        Assert.NotEqual(0, Procedures(Config.SystemConnectionString))
        Assert.Equal(Procedures(Config.SystemConnectionString), Procedures(Restored(Config.DbSystem)))
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' J07: Ctrl+R's ribbon configuration, for a user of level 1, adds two pages (each with its first
    ''' group) and an option of the menu to each group, and saves; the main window's ribbon then shows
    ''' both pages with their group and the option's button.
    ''' </summary>
    <Fact>
    Public Sub MainWindow_RibbonConfiguration_NewPagesShowOnTheRibbon()
        SharedProjectWithUser()
        Dim Pages As New Dictionary(Of String, String) From {{"Operacion", "Facturas"}, {"Consultas", "Saldos"}}
        For Each Caption As String In Pages.Values
            MainProgramTests.NewMenuOption(Caption, "SEMAFORO")
        Next
        Dim Names As New Queue(Of String)(Pages.Keys)
        Dim Options As New Queue(Of String)(Pages.Values)
        Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
            {"xESC300011", Sub(Screen)
                               Dim Tree As TreeList = Member(Of TreeList)(Screen, "RibbonTreeList")
                               For Each Page As String In Pages.Keys
                                   Member(Of BarItem)(Screen, "AddPageBarButtonItem").PerformClick()
                                   Tree.FocusedNode = Tree.Nodes.Cast(Of TreeListNode).Single(Function(n) CStr(n("Description")) = Page).Nodes(0)
                                   Member(Of BarItem)(Screen, "AddOptionBarButtonItem").PerformClick()
                               Next
                               Member(Of BarItem)(Screen, "SaveBarButtonItem").PerformClick()
                           End Sub},
            {"xSaveAs", Sub(Screen)
                            Find(Screen, "TextEdit").Text = Names.Dequeue()
                            CType(Find(Screen, "OkSimpleButton"), Button).PerformClick()
                        End Sub},
            {"ayudaF4x", Sub(Help)
                             Help.Controls.OfType(Of TextBox).Single.Text = Options.Dequeue()
                             Help.DialogResult = DialogResult.OK
                         End Sub}}
        Dim Main As MinetraMainMenuRibbonMDIForm = Nothing
        MainProgramTests.OpenMainWindow(Main)
        Using Main
            [GLOBAL].gUsuario.Nivel = 1
            Assert.Equal({"xESC300011", "xSaveAs", "ayudaF4x", "Configuración guardada correctamente."}, MainProgramTests.Press(Main, Keys.Control Or Keys.R, Answers))
            Assert.Equal(Pages.Select(Function(p) p.Key & "/" & p.Key & "/" & MainProgramTests.MenuLink(Main, p.Value).Caption),
                         Main.RibbonControl.Pages.Cast(Of RibbonPage).SelectMany(Function(p) p.Groups.Cast(Of RibbonPageGroup).SelectMany(Function(g) g.ItemLinks.Cast(Of BarItemLink).Select(Function(l) p.Text & "/" & g.Text & "/" & l.Caption))))
        End Using
    End Sub

    ''' <summary>
    ''' J13: the tool bar's mail, Nuevo: two recipients picked in the F4 help, a subject and a body typed
    ''' in, saved; the message then shows in the inbox of each recipient.
    ''' </summary>
    <Fact>
    Public Sub MainWindow_NewMessageToTwoUsers_ShowsInEachInbox()
        SharedProjectWithUser()
        Dim Recipients As New List(Of Classes.CLS_USUARIO) From {
            New Classes.CLS_USUARIO With {.Iniciales = "BEL", .Nombre = "Beto López", .Login = "BETO", .Password = "CLAVE2", .Nivel = 2},
            New Classes.CLS_USUARIO With {.Iniciales = "CAR", .Nombre = "Carla Ruiz", .Login = "CARLA", .Password = "CLAVE3", .Nivel = 2}}
        For Each Recipient As Classes.CLS_USUARIO In Recipients
            Assert.True(Recipient.Insert() > 0)
        Next
        Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
            {"xPWC230011", Sub(Screen)
                               Member(Of BarItem)(Screen, "NewMessageBarButtonItem").PerformClick()
                               Screen.Close()
                           End Sub},
            {"xPWC250010", Sub(Screen)
                               GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Find(Screen, "InicialesTextEdit"), New Object() {New KeyEventArgs(Keys.F4)})
                               Find(Screen, "AsuntoTextEdit").Text = "Cierre de mes"
                               Find(Screen, "SourceTextBox").Text = "Imprimir el cierre"
                               Member(Of BarItem)(Screen, "SaveBarButtonItem").PerformClick()
                           End Sub},
            {"ayudaMultiplex", Sub(Help)
                                   For Each Row As DataGridViewRow In Help.Controls.OfType(Of DataGridView).Single.Rows
                                       Row.Cells(0).Value = Recipients.Any(Function(r) r.Iniciales = CType(Row.DataBoundItem, DataRowView)("INICPW").ToString.Trim)
                                   Next
                                   Help.DialogResult = DialogResult.OK
                               End Sub}}
        Dim Main As MinetraMainMenuRibbonMDIForm = Nothing
        MainProgramTests.OpenMainWindow(Main)
        Using Main
            Dim Correo As BarItem = Member(Of BarItem)(Main.XtraMinetraToolBar1, "bbtnCorreo")
            Assert.Equal("Proceso terminado con éxito.", MainProgramTests.ScreensOpenedBy(Main, Sub() Correo.PerformClick(), Answers).Last)
            For Each Recipient As Classes.CLS_USUARIO In Recipients
                [GLOBAL].gUsuario = Classes.CLS_USUARIO.GetUsuaurioByLogin_(Recipient.Login)
                Dim Inbox As List(Of String) = Nothing
                MainProgramTests.ScreensOpenedBy(Main, Sub() Correo.PerformClick(), New Dictionary(Of String, Action(Of Form)) From {
                    {"xPWC230011", Sub(Screen)
                                       Inbox = GridRows(Screen, "MessagesGridControl", "mnomori77", "mAsunto", "mlinea177")
                                       Screen.Close()
                                   End Sub}})
                Assert.Equal({"Ana Beltrán|Cierre de mes|Imprimir el cierre"}, Inbox)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' J14: the tool bar's password button opens the change of password, whose Permisos button shows
    ''' the signed-in user's permissions: the user, then each permission with its result.
    ''' </summary>
    <Fact>
    Public Sub MainWindow_PasswordButton_ShowsTheUsersPermissions()
        SharedProjectWithUser()
        Dim User As Classes.CLS_USUARIO = Classes.CLS_USUARIO.GetUsuaurioByLogin_("ANA")
        User.Puesto = New Classes.CLS_PUESTO With {.Clave = "CAJERO", .Descripcion = "Cajero"}.Insert()
        Assert.Equal(1, User.Update())
        Dim Shown As New List(Of String)
        Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
            {"ChPass", Sub(Screen)
                           Screen.Controls.OfType(Of Button).Single(Function(b) b.Text = "&Permisos").PerformClick()
                           Screen.Close()
                       End Sub},
            {"xPWC180011", Sub(Screen)
                               Shown.Add(Find(Screen, "lblNombre").Text)
                               Shown.AddRange(GridRows(Screen, "PermisivosGridControl", "Permiso", "Resultante"))
                               Screen.Close()
                           End Sub}}
        Dim Main As MinetraMainMenuRibbonMDIForm = Nothing
        MainProgramTests.OpenMainWindow(Main)
        Using Main
            Dim Password As BarItem = Member(Of BarItem)(Main.XtraMinetraToolBar1, "bbtnPassword")
            Assert.Equal({"ChPass", "xPWC180011"}, MainProgramTests.ScreensOpenedBy(Main, Sub() Password.PerformClick(), Answers))
            Assert.Equal("Ana Beltrán", Shown.First)
            For Each Row As String In {"Ver Documentos por Firmar|NO", "Es Administrador?|NO", "Dias|1-31", "Horas|00:00-23:59", "Acceso Lunes|SI"}
                Assert.Contains(Row, Shown)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' J03: F9 lists the projects of the project file; choosing one switches to it and saves its
    ''' settings in Lorvavex.sys, the file every start reads; choosing the other saves that one. The
    ''' shipped Lorvavex.sys is put back afterwards.
    ''' </summary>
    <Fact>
    Public Sub MainWindow_ProjectSwitch_SavesTheProjectWhereTheStartReadsIt()
        Dim config As CLS_Config99 = SharedProjectWithUser()
        Dim Settings As String = Path.Combine(Path.GetDirectoryName(GetType(CLS_Config99).Assembly.Location), "Lorvavex.sys")
        Dim Shipped As Byte() = File.ReadAllBytes(Settings)
        Dim Projects As New List(Of MINETRA.CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo)
        For Each Project In {(Name:="Sucursal Norte", Id:=CInt(config.ProjectCode) + 1), (Name:=config.ProjectName, Id:=CInt(config.ProjectCode))}
            Projects.Add(New MINETRA.CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo With {.Id = Project.Id, .ConfigurationName = Project.Name, .ProjectKey = Project.Name,
                .LicenseObjectId = "1", .LicenseSerial = config.LicenseSerial,
                .EbookServer = config.Server, .EbookUser = config.Username, .EbookPassword = config.Password, .EbookDatabase = config.DbSystem,
                .PasswordServer = config.Server, .PasswordUser = config.Username, .PasswordPassword = config.Password, .PasswordDatabase = config.DbPass,
                .WelraviaServer = config.Server, .WelraviaUser = config.Username, .WelraviaPassword = config.Password, .WelraviaDatabase = config.DbWelravia})
        Next
        Dim Chosen As Integer
        Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
            {"xESP110011", Sub(Screen)
                               GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Screen, {EventArgs.Empty})
                               Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(Screen, "ProjectsGridView").FocusedRowHandle = Chosen
                               CType(Find(Screen, "OKSimpleButton"), Button).PerformClick()
                           End Sub}}
        Try
            Assert.True(New MINETRA.CoreFoundation.Chk_Net.BusinessLayer.CLS_Project().SerializeProjects(Projects))
            Dim Main As MinetraMainMenuRibbonMDIForm = Nothing
            MainProgramTests.OpenMainWindow(Main)
            Using Main
                For Chosen = 0 To Projects.Count - 1
                    Assert.Equal({"xESP110011", "Proyecto seleccionado correctamente."}, MainProgramTests.Press(Main, Keys.F9, Answers))
                    Dim Start As New CLS_Config99("Lorvavex")
                    Start.Read()
                    Assert.Equal({Projects(Chosen).ConfigurationName, CStr(Projects(Chosen).Id)}, {Start.ProjectName, Start.ProjectCode})
                Next
            End Using
        Finally
            File.WriteAllBytes(Settings, Shipped)
            File.Delete(MINETRA.CoreFoundation.Chk_Net.BusinessLayer.CLS_Project.SerializeFile)
        End Try
    End Sub

End Class
