Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports Xunit

''' <summary>
''' Jobs of LORVAVEX.exe's main window that change what the project holds (its ribbon, messages between
''' users, the user's position, the settings file), with ANA signed in on the window's own login. Its
''' tests share one project, seeded by the first of them: a class of their own, so that no test that
''' seeds its own project runs between them.
''' </summary>
Public Class MainWindowJobsTests
    Inherits KeepsSettingsAndUser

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
    ''' Ctrl+R's ribbon configuration, for a user of level 1, adds two pages (each with its first
    ''' group) and an option of the menu to each group, and saves; the main window's ribbon then shows
    ''' both pages with their group and the option's button. Once ANA lacks the second option, her next
    ''' login shows its page without it, and says no error.
    ''' </summary>
    <Fact>
    Public Sub MainWindow_RibbonConfiguration_NewPagesShowOnTheRibbon()
        SharedProjectWithUser()
        Dim Pages As New Dictionary(Of String, String) From {{"Operacion", "Facturas"}, {"Consultas", "Saldos"}}
        Dim Ids = Pages.Values.Select(Function(Caption) MainProgramTests.NewMenuOption(Caption, "SEMAFORO")).ToList
        Dim Names As New Queue(Of String)(Pages.Keys)
        Dim Options As New Queue(Of String)(Pages.Values)
        Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
            {"xESC300011", Sub(Screen)
                               Dim Tree As TreeList = MainWindowTests.Member(Of TreeList)(Screen, "RibbonTreeList")
                               For Each Page As String In Pages.Keys
                                   MainWindowTests.Member(Of BarItem)(Screen, "AddPageBarButtonItem").PerformClick()
                                   Tree.FocusedNode = Tree.Nodes.Cast(Of TreeListNode).Single(Function(n) CStr(n("Description")) = Page).Nodes(0)
                                   MainWindowTests.Member(Of BarItem)(Screen, "AddOptionBarButtonItem").PerformClick()
                               Next
                               MainWindowTests.Member(Of BarItem)(Screen, "SaveBarButtonItem").PerformClick()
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
        Call New MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_MenuPermitions().SaveMenuPermition("ANB", Ids(1), False)
        [GLOBAL].gUsuario = Nothing
        Assert.DoesNotContain(MainProgramTests.OpenMainWindow(Main), Function(Said) Said.StartsWith("HasPermision"))
        Using Main
            Assert.Equal({"Operacion", "Consultas"}, Main.RibbonControl.Pages.Cast(Of RibbonPage).Select(Function(p) p.Text))
            Assert.Empty(Main.RibbonControl.Pages(1).Groups(0).ItemLinks)
        End Using
    End Sub

    ''' <summary>
    ''' F12's menu configuration (xESC100013 → Agregar → xESC200011) makes a folder, then an EXE and a WEB
    ''' option inside it, each type picked with the mouse in the "Acción a Realizar" list, whose rows show the option
    ''' types' fields; Guardar without a key says so. The tree shows them, stored with their types.
    ''' </summary>
    <Fact>
    Public Sub MainWindow_MenuConfiguration_OptionTypesPickedFromTheirList_AreSaved()
        SharedProjectWithUser()
        Dim Options As New Queue(Of String())({New String() {"Herramientas", "HERR", ""}, New String() {"Calculadora", "CALC", "EXE"}, New String() {"Portal", "", "WEB"}})
        Dim Columns As New List(Of String)
        Dim Shown As New List(Of String)
        Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
            {"xESC100013", Sub(Screen)
                               Dim Tree = CType(Find(Screen, "treeMenu"), TreeView)
                               Dim Folder = Function() Tree.Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Herramientas")
                               Tree.SelectedNode = Tree.Nodes(0)
                               For Each Made As String In {"folder", "EXE", "WEB"}
                                   MainWindowTests.Member(Of BarItem)(Screen, "AddElementBarButtonItem").PerformClick()
                                   Tree.SelectedNode = Folder()
                               Next
                               Shown.AddRange(Folder().Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
                           End Sub},
            {"xESC200011", Sub(Dialog)
                               Dim Made = Options.Dequeue()
                               Find(Dialog, "PromptTextEdit").Text = Made(0)
                               Find(Dialog, "ClaveTextEdit").Text = Made(1)
                               CType(Find(Dialog, "IsFolderCheckEdit"), CheckBox).Checked = Made(2) = ""
                               If Made(2) <> "" Then
                                   Dim Types = CType(Find(Dialog, "OptionTypeLookUpEdit"), DevExpress.XtraEditors.LookUpEdit)
                                   Dim Table = CType(Types.Properties.DataSource, DataTable)
                                   PickRow(Types, Table.Rows.IndexOf(Table.Select("TIPO02 = '" & Made(2) & "'").Single))
                                   Columns.Add(String.Join(",", Types.Properties.Columns.Select(Function(c) c.FieldName)))
                                   Find(Dialog, "NameButtonEdit").Text = If(Made(2) = "EXE", GetType(MainWindowJobsTests).Assembly.Location, "http://127.0.0.1/portal")
                               End If
                               Dim Save = MainWindowTests.Member(Of BarItem)(Dialog, "SaveBarButtonItem")
                               Save.PerformClick()
                               If Made(1) = "" Then
                                   Find(Dialog, "ClaveTextEdit").Text = "PORTAL"
                                   Save.PerformClick()
                               End If
                           End Sub}}
        Dim Main As MinetraMainMenuRibbonMDIForm = Nothing
        MainProgramTests.OpenMainWindow(Main)
        Using Main
            [GLOBAL].gUsuario.Nivel = 1
            Assert.Equal({"xESC100013", "xESC200011", "Elemento de menu grabado correctamente", "No ha especificado la clave de esta opción."}, MainProgramTests.Press(Main, Keys.F12, Answers))
        End Using
        Assert.Equal({"ID,TIPO02,RUTA02,ICON02", "ID,TIPO02,RUTA02,ICON02"}, Columns)
        Assert.Equal({"Calculadora", "Portal"}, Shown)
        Dim OptionTypes As New MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_OptionType
        Assert.Equal({OptionTypes.GetId("EXE"), OptionTypes.GetId("WEB")}, {"CALC", "PORTAL"}.Select(Function(Key) New MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_MENU_FILE().FindBy(New MINETRA.CoreFoundation.Welravia.EntityObjects.CLS_MenuOptionInfo With {.Clave = Key}, False).Single.ItemType))
    End Sub

    ''' <summary>
    ''' The tool bar's mail, Nuevo: two recipients picked in the F4 help, a subject and a body typed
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
                               MainWindowTests.Member(Of BarItem)(Screen, "NewMessageBarButtonItem").PerformClick()
                           End Sub},
            {"xPWC250010", Sub(Screen)
                               GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Find(Screen, "InicialesTextEdit"), New Object() {New KeyEventArgs(Keys.F4)})
                               Find(Screen, "AsuntoTextEdit").Text = "Cierre de mes"
                               Find(Screen, "SourceTextBox").Text = "Imprimir el cierre"
                               MainWindowTests.Member(Of BarItem)(Screen, "SaveBarButtonItem").PerformClick()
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
            Dim Correo As BarItem = MainWindowTests.Member(Of BarItem)(Main.XtraMinetraToolBar1, "bbtnCorreo")
            Assert.Equal("Proceso terminado con éxito.", MainProgramTests.ScreensOpenedBy(Main, Sub() Correo.PerformClick(), Answers).Last)
            For Each Recipient As Classes.CLS_USUARIO In Recipients
                [GLOBAL].gUsuario = Classes.CLS_USUARIO.GetUsuaurioByLogin_(Recipient.Login)
                Dim Inbox As List(Of String) = Nothing
                MainProgramTests.ScreensOpenedBy(Main, Sub() Correo.PerformClick(), New Dictionary(Of String, Action(Of Form)) From {
                    {"xPWC230011", Sub(Screen)
                                       Inbox = GridRows(Screen, "MessagesGridControl", "mnomori77", "mAsunto", "mlinea177")
                                   End Sub}})
                Assert.Equal({"Ana Beltrán|Cierre de mes|Imprimir el cierre"}, Inbox)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' The tool bar's password button opens the change of password, whose Permisos button shows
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
                       End Sub},
            {"xPWC180011", Sub(Screen)
                               Shown.Add(Find(Screen, "lblNombre").Text)
                               Shown.AddRange(GridRows(Screen, "PermisivosGridControl", "Permiso", "Resultante"))
                           End Sub}}
        Dim Main As MinetraMainMenuRibbonMDIForm = Nothing
        MainProgramTests.OpenMainWindow(Main)
        Using Main
            Dim Password As BarItem = MainWindowTests.Member(Of BarItem)(Main.XtraMinetraToolBar1, "bbtnPassword")
            Assert.Equal({"ChPass", "xPWC180011"}, MainProgramTests.ScreensOpenedBy(Main, Sub() Password.PerformClick(), Answers))
            Assert.Equal("Ana Beltrán", Shown.First)
            For Each Row As String In {"Ver Documentos por Firmar|NO", "Es Administrador?|NO", "Dias|1-31", "Horas|00:00-23:59", "Acceso Lunes|SI"}
                Assert.Contains(Row, Shown)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' F9 lists the projects of the project file; choosing one switches to it and saves its
    ''' settings in Lorvavex.sys, the file every start reads; choosing the other saves that one. Where
    ''' the user's password differs in the chosen project, she signs in there, even after opening and
    ''' cancelling the login's own project switch. The shipped Lorvavex.sys is put back afterwards.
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
        Dim Cancel As Boolean
        Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
            {"xESP110011", Sub(Screen)
                               If Cancel Then
                                   CType(Find(Screen, "CancelSimpleButton"), Button).PerformClick()
                                   Return
                               End If
                               GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Screen, {EventArgs.Empty})
                               MainWindowTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(Screen, "ProjectsGridView").FocusedRowHandle = Chosen
                               CType(Find(Screen, "OKSimpleButton"), Button).PerformClick()
                           End Sub}}
        Try
            Assert.True(New MINETRA.CoreFoundation.Chk_Net.BusinessLayer.CLS_Project().SerializeProjects(Projects))
            Dim Main As MinetraMainMenuRibbonMDIForm = Nothing
            MainProgramTests.OpenMainWindow(Main)
            Using Main
                For Chosen = 0 To Projects.Count - 1
                    ' The windows of the tests before this one left ANA's sessions open: the switch's new session warns of them (frmMessage).
                    Dim Opened As List(Of String) = MainProgramTests.Press(Main, Keys.F9, Answers)
                    Assert.Equal({"xESP110011", "Proyecto seleccionado correctamente."}, {Opened.First, Opened.Last})
                    Dim Start As New CLS_Config99("Lorvavex")
                    Start.Read()
                    Assert.Equal({Projects(Chosen).ConfigurationName, CStr(Projects(Chosen).Id)}, {Start.ProjectName, Start.ProjectCode})
                Next
                ' ANA's password differs in the chosen project, so the switch asks her to sign in
                ' there; on that login she opens the project switch and cancels it, then signs in.
                Chosen = 1
                [GLOBAL].gUsuario.Password = "OTRA"
                Answers.Add("xLogin", Sub(Screen)
                                          Cancel = True
                                          CType(Find(Screen, "btnChangeProject"), Button).PerformClick()
                                          Cancel = False
                                          Find(Screen, "txtLogin").Text = "ANA"
                                          Find(Screen, "txtPass").Text = "CLAVE1"
                                          CType(Find(Screen, "btnAceptar"), Button).PerformClick()
                                      End Sub)
                Assert.Contains("xLogin", MainProgramTests.Press(Main, Keys.F9, Answers))
                Assert.Equal("ANA", [GLOBAL].gUsuario.Login)
            End Using
        Finally
            File.WriteAllBytes(Settings, Shipped)
            File.Delete(MINETRA.CoreFoundation.Chk_Net.BusinessLayer.CLS_Project.SerializeFile)
        End Try
    End Sub

End Class
