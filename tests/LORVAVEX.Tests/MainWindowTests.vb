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
    Friend Shared Function Member(Of T)(ByVal Owner As Object, ByVal Name As String) As T
        Return CType(Owner.GetType.GetProperty(Name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(Owner), T)
    End Function

    ''' <summary>
    ''' F12, F11, F5 and Ctrl+R open the menu configuration, the backup, the general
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
    ''' F5's configuration, on "Configuración del usuario" with another user picked in its lookup,
    ''' goes on with that user's configuration.
    ''' </summary>
    <Fact>
    Public Sub MainWindow_F5_UserConfigurationOfThePickedUser()
        MainProgramTests.NewProjectWithUser()
        Assert.True(New Classes.CLS_USUARIO With {.Iniciales = "BTO", .Nombre = "Beto", .Login = "BETO", .Password = "X"}.Insert() > 0)
        Call New CLS_ClientConfiguration().Save(New CLS_WelraviaConfigurationInfo With {.ClientName = "Sucursal Beto", .UserName = "BETO"})
        Dim Shown As String = Nothing, General As String = Nothing
        Dim Main As MinetraMainMenuRibbonMDIForm = Nothing
        MainProgramTests.OpenMainWindow(Main)
        Using Main
            [GLOBAL].gUsuario.Nivel = 1
            Assert.Equal({"xESC320010"}, MainProgramTests.Press(Main, Keys.F5, New Dictionary(Of String, Action(Of Form)) From {
                {"xESC320010", Sub(Screen)
                                   EBookProgramTests.Activate(Screen)
                                   Dim Steps = Member(Of DevExpress.XtraWizard.WizardControl)(Screen, "WizardControl1")
                                   Steps.SelectedPage = Member(Of DevExpress.XtraWizard.WizardPage)(Screen, "SelectConfigurationWizardPage")
                                   Application.DoEvents()
                                   Member(Of DevExpress.XtraEditors.RadioGroup)(Screen, "RadioGroup1").SelectedIndex = 1
                                   Dim Users = Member(Of DevExpress.XtraEditors.LookUpEdit)(Screen, "UserLookUpEdit")
                                   PickRow(Users, CType(Users.Properties.DataSource, DataTable).Rows.Cast(Of DataRow).ToList.FindIndex(Function(r) r("login").ToString.Trim = "BETO"))
                                   Steps.SetNextPage()
                                   Application.DoEvents()
                                   Shown = Find(Screen, "NombreTextEdit").Text
                                   Steps.SetPreviousPage()
                                   Application.DoEvents()
                                   Member(Of DevExpress.XtraEditors.RadioGroup)(Screen, "RadioGroup1").SelectedIndex = 0
                                   Steps.SetNextPage()
                                   Application.DoEvents()
                                   General = Find(Screen, "NombreTextEdit").Text
                               End Sub}}))
        End Using
        Assert.Equal("Sucursal Beto", Shown)
        Assert.Equal(New CLS_ClientConfiguration().GetConfig().ClientName, General)
    End Sub

    ''' <summary>
    ''' The Minetra tool bar's keys help, mail and password buttons, and the application menu's
    ''' "W. Miscelaneos" items (change of password, about this program), each open their screen; the
    ''' licence service's refusal in the about screen is shown and the window goes on (F9 then opens its screen).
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
            Dim Refused As String = "No fue posible comunicarse con el servicio de licencias (WebService): Licencia rechazada: el servicio de licencias no autoriza esta solicitud."
            Dim Items As New Dictionary(Of String, String()) From {{"&A. Cambiar Contraseña", {"ChPass"}}, {"&B. Acerca de este programa", {Refused, "frm_AcercaDe"}}}
            For Each Caption As String In Items.Keys
                Dim Link As BarItemLink = Miscelaneos.Cast(Of BarItemLink).Single(Function(l) l.Caption = Caption)
                Assert.Equal(Items(Caption), MainProgramTests.ScreensOpenedBy(Main, Link).Distinct)
            Next
            Assert.Equal({"xESP110011"}, MainProgramTests.Press(Main, Keys.F9))
        End Using
    End Sub

    ''' <summary>
    ''' A shortcut of ANA to a menu option, saved by the program's own CLS_AccesoDirecto,
    ''' appears in the window's shortcut panel; "Agregar Acceso Directo" opens the shortcut
    ''' configuration, whose tree holds the menu options (an option without an icon of its own gets
    ''' the blank one), and a shortcut to the option picked there is saved and joins the panel;
    ''' clicked, it runs its menu option, naming the shortcut in the status bar meanwhile.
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
            Dim Group As NavBarGroup = Member(Of NavBarGroup)(Main, "UserShortcutNavBarGroup")
            Assert.Equal({"Mi cubo"}, Group.ItemLinks.Cast(Of NavBarItemLink).Select(Function(l) l.Caption))
            Dim Add As NavBarItem = Member(Of NavBarItem)(Main, "AddShortcutNavBarItem")
            Assert.Equal({"frmConfigAccesoDirecto", "Acceso directo grabado correctamente"},
                         MainProgramTests.ScreensOpenedBy(Main, Sub() Add.Links(0).PerformClick(), New Dictionary(Of String, Action(Of Form)) From {
                                                          {"frmConfigAccesoDirecto", Sub(Screen)
                                                                                         ' The screen builds its tree when it is first activated.
                                                                                         GetType(Form).GetMethod("OnActivated", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Screen, {EventArgs.Empty})
                                                                                         Dim Tree As TreeView = CType(Find(Screen, "tvOpciones"), TreeView)
                                                                                         Tree.SelectedNode = Tree.Nodes.Cast(Of TreeNode).SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)).FirstOrDefault(Function(n) n.Text = "Cubo")
                                                                                         CType(Find(Screen, "btnGuardar"), Button).PerformClick()
                                                                                     End Sub}}).Distinct)
            Dim Links As List(Of NavBarItemLink) = Group.ItemLinks.Cast(Of NavBarItemLink).ToList
            Assert.Equal({"Mi cubo", "Cubo"}, Links.Select(Function(l) l.Caption))
            Dim Statuses As New List(Of String)
            AddHandler Main.MdiChildActivate, Sub() Statuses.Add(Main.ProgramMessageBarStaticItem.Caption)
            Assert.Equal({"No encontré el Cubo de datos con id: [1].", "xEBC720012"}, MainProgramTests.ScreensOpenedBy(Main, Sub() Links.Last.PerformClick()).Distinct)
            Assert.Contains("Ejecutando Cubo...", Statuses)
        End Using
    End Sub

    ''' <summary>
    ''' A user without permission on the project of the start is offered the project switch twice;
    ''' cancelling the first and picking a project she is permitted on in the second, she goes on there.
    ''' The shipped Lorvavex.sys is put back afterwards.
    ''' </summary>
    <Fact>
    Public Sub MainWindow_UserWithoutPermission_GoesOnInTheProjectPickedAtTheSecondSwitch()
        Dim config As CLS_Config99 = MainProgramTests.NewProjectWithUser()
        Dim Settings As String = Path.Combine(Path.GetDirectoryName(GetType(CLS_Config99).Assembly.Location), "Lorvavex.sys")
        Dim Shipped As Byte() = File.ReadAllBytes(Settings)
        Dim Permitted As Integer = CInt(config.ProjectCode) + 1
        Dim Project As New MINETRA.CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo With {.Id = Permitted, .ConfigurationName = "Sucursal Norte", .ProjectKey = "Sucursal Norte",
            .LicenseObjectId = "1", .LicenseSerial = config.LicenseSerial,
            .EbookServer = config.Server, .EbookUser = config.Username, .EbookPassword = config.Password, .EbookDatabase = config.DbSystem,
            .PasswordServer = config.Server, .PasswordUser = config.Username, .PasswordPassword = config.Password, .PasswordDatabase = config.DbPass,
            .WelraviaServer = config.Server, .WelraviaUser = config.Username, .WelraviaPassword = config.Password, .WelraviaDatabase = config.DbWelravia}
        Dim Switches As Integer = 0
        Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
            {"xESP110011", Sub(Screen)
                               Switches += 1
                               If Switches = 1 Then
                                   CType(Find(Screen, "CancelSimpleButton"), Button).PerformClick()
                                   Return
                               End If
                               EBookProgramTests.Activate(Screen)
                               CType(Find(Screen, "OKSimpleButton"), Button).PerformClick()
                           End Sub}}
        Try
            Assert.True(New MINETRA.CoreFoundation.Chk_Net.BusinessLayer.CLS_Project().SerializeProjects(New List(Of MINETRA.CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo) From {Project}))
            Assert.True(New MINETRA.CoreFoundation.ABCP.BusinessLayer.CLS_ProjectPermit().SaveProjectPermitions("ANB", New Hashtable From {{CInt(config.ProjectCode), False}, {Permitted, True}}))
            Dim Main As MinetraMainMenuRibbonMDIForm = CType(Activator.CreateInstance(MainProgramTests.MainProgramType("LORVAVEX.xESM100010")), MinetraMainMenuRibbonMDIForm)
            Using Main
                Dim Opened As List(Of String) = MainProgramTests.ScreensOpenedBy(Main, AddressOf Main.Show, Answers)
                Assert.Equal(2, Switches)
                Assert.Contains("Proyecto seleccionado correctamente.", Opened)
                Assert.DoesNotContain("Favor de revisar los permisivos de su usuario a los proyectos con su administrador del sistema.", Opened)
                Assert.Equal(CStr(Permitted), [GLOBAL].CONFIG.ProjectCode)
            End Using
        Finally
            File.WriteAllBytes(Settings, Shipped)
        End Try
    End Sub

    ''' <summary>
    ''' An active alert, saved by the program's own CLS_AlertasConfigBAL, is announced at Load by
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
    ''' Respaldar on the backup screen (xESP130011, which F11 opens), with the backup folder of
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

End Class
