Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Windows.Forms
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms
Imports DevExpress.XtraBars
Imports Xunit

''' <summary>
''' The main program LORVAVEX.exe (002) on the project of the shipped settings, whose three databases
''' are made by the suite's own creation scripts: its start, run as its own process, stops at the
''' licence check, which refuses here, and hands over to CHK_NET; behind that check, with CONFIG as
''' the start sets it and the user signed in on the main window's own login, the main window builds
''' the menu and ribbon from the database and runs its menu options through CLS_EXEC_MENU_OPTIONS.
''' </summary>
Public Class MainProgramTests
    Inherits KeepsSettingsAndUser

    ''' <summary>
    ''' A project on the databases of the shipped settings, made by CHK_NET's own creation of a
    ''' project (the eBook, Pass and Welravia creation scripts) and verified as CHK_NET verifies it
    ''' (which creates the internal books); then the settings as the start reads them. With Prefix,
    ''' the project's databases are named after it instead.
    ''' </summary>
    Private Shared Function NewProject(Optional ByVal Prefix As String = Nothing) As CLS_Config99
        Dim config As New CLS_Config99("Lorvavex")
        config.Read()
        If Prefix IsNot Nothing Then
            config.DbSystem = Prefix & "eBook"
            config.DbPass = Prefix & "Pass"
            config.DbWelravia = Prefix & "Welravia"
        End If
        Dim Project As New MINETRA.CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo With {
            .Id = CInt(config.ProjectCode), .ClientId = 1, .ConfigurationName = config.ProjectName, .ProjectKey = config.ProjectName, .Exe_Version = "5.2.0.7", .IdSerial = 1, .LicenseObjectId = "1", .LicenseSerial = "SIN LICENCIA",
            .EbookServer = config.Server, .EbookUser = config.Username, .EbookPassword = config.Password, .EbookDatabase = config.DbSystem,
            .PasswordServer = config.Server, .PasswordUser = config.Username, .PasswordPassword = config.Password, .PasswordDatabase = config.DbPass,
            .WelraviaServer = config.Server, .WelraviaUser = config.Username, .WelraviaPassword = config.Password, .WelraviaDatabase = config.DbWelravia}
        ResetDatabases(config, False, config.DbSystem, config.DbPass, config.DbWelravia)
        Dim ProjectBAL As New MINETRA.Chk_Net.BusinessLayer.CLS_Project
        Assert.True(ProjectBAL.ImportLibrary(Project, False))
        Assert.True(ProjectBAL.VerifyProjectDatabases(Project))
        config.CONN_STRING_SIST = config.WelraviaConnectionString
        config.CONN_STRING_PASS = config.PassConnectionString
        config.CONN_STRING_BOOK = config.SystemConnectionString
        Return config
    End Function

#Region "X display and processes"

    ''' <summary>
    ''' The command line of the first process started by Parent whose line names Program, or Nothing. A process that
    ''' Parent started and outlived has another parent by then: it is known by the mark of StartMarked in its environment.
    ''' </summary>
    Private Shared Function ChildCommandLine(ByVal Parent As Process, ByVal Program As String) As String
        Dim Mark As String = Parent.StartInfo.EnvironmentVariables(StartMark)
        For Each Folder As String In Directory.GetDirectories("/proc")
            Dim Id As Integer
            If Not Integer.TryParse(Path.GetFileName(Folder), Id) Then Continue For
            Try
                Dim Line As String = File.ReadAllText(Folder & "/cmdline").Replace(ControlChars.NullChar, " "c).Trim
                If Line.Contains(Program) AndAlso (File.ReadAllText(Folder & "/status").Contains("PPid:" & vbTab & Parent.Id & vbLf) OrElse
                    (Mark IsNot Nothing AndAlso File.ReadAllText(Folder & "/environ").Contains(StartMark & "=" & Mark & ControlChars.NullChar))) Then
                    Try
                        Process.GetProcessById(Id).Kill()
                    Catch ex As Exception
                    End Try
                    Return Line
                End If
            Catch ex As IOException
            End Try
        Next
        Return Nothing
    End Function

    Private Const StartMark As String = "LVX_STARTED_BY_TEST"

    ''' <summary>Starts Program of Folder under mono, with a mark of its own in its environment, which what it starts inherits.</summary>
    Private Shared Function StartMarked(ByVal Program As String, ByVal Folder As String) As Process
        Dim Info As New ProcessStartInfo("mono", Program) With {.WorkingDirectory = Folder, .UseShellExecute = False}
        Info.EnvironmentVariables(StartMark) = Guid.NewGuid.ToString
        Return Process.Start(Info)
    End Function

#End Region

    ''' <summary>
    ''' The start reads the shipped settings, finds the project's databases, and cannot read a
    ''' licence: it says so, and once that is acknowledged it opens CHK_NET for the user (none is
    ''' signed in yet, so "LORVAVEX") and ends without showing the main window.
    ''' </summary>
    <Fact>
    Public Sub Start_WithoutLicence_SaysSoThenOpensChkNetAndEnds()
        NewProject()
        Assert.EndsWith(Path.Combine(Application.StartupPath, "CHK_NET.exe") & " LORVAVEX", ChkNetOpenedAfterTheLicenceWarning("LORVAVEX.exe"))
    End Sub

    ''' <summary>
    ''' Starts Program of the tests' folder as its own process, which says that it cannot read a
    ''' licence; acknowledges that and returns the command line of the CHK_NET that it opens then
    ''' (none before); the program ends.
    ''' </summary>
    Friend Shared Function ChkNetOpenedAfterTheLicenceWarning(ByVal Program As String) As String
        Using Started As Process = StartMarked(Program, Application.StartupPath)
            Try
                Dim Deadline As Date = Now.AddSeconds(90)
                While Not WindowTitles().Contains("Aviso") AndAlso Not Started.HasExited AndAlso Now < Deadline
                    Threading.Thread.Sleep(200)
                End While
                Assert.Contains("Aviso", WindowTitles())
                Assert.Null(ChildCommandLine(Started, "CHK_NET.exe"))

                Dim ChkNet As String = Nothing
                Dim Pressed As Date = Date.MinValue
                Deadline = Now.AddSeconds(30)
                While ChkNet Is Nothing AndAlso Not Started.HasExited AndAlso Now < Deadline
                    ' Enter again while the box stays: a key pressed before the box is under the pointer is lost.
                    If Now > Pressed.AddSeconds(2) AndAlso WindowTitles().Contains("Aviso") Then
                        PressEnter()
                        Pressed = Now
                    End If
                    ChkNet = ChildCommandLine(Started, "CHK_NET.exe")
                End While
                ' The program may end as soon as it has started CHK_NET.
                If ChkNet Is Nothing Then ChkNet = ChildCommandLine(Started, "CHK_NET.exe")
                Assert.True(Started.WaitForExit(30000))
                Assert.DoesNotContain("Aviso", WindowTitles())
                Return ChkNet
            Finally
                If Not Started.HasExited Then Started.Kill()
            End Try
        End Using
    End Function

    ''' <summary>
    ''' A settings file that can't be read: the start says so ("Main : ...") and ends, without
    ''' its licence check and without the main window.
    ''' </summary>
    <Fact>
    Public Sub Start_OnAMalformedSettingsFile_SaysSoAndEnds()
        EndsAfterItsMessageOnAMalformedSettingsFile("LORVAVEX.exe")
    End Sub

    ''' <summary>
    ''' Starts Program as its own process from a copy of the tests' folder whose Lorvavex.sys can't be
    ''' read (the shared one is left as it is); its message box, which has no caption, is seen by its
    ''' OK button and acknowledged, and the program ends.
    ''' </summary>
    Friend Shared Sub EndsAfterItsMessageOnAMalformedSettingsFile(ByVal Program As String)
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "MainProgramTests.Malformed")
        Directory.CreateDirectory(Folder)
        For Each Name As String In Directory.GetFiles(Application.StartupPath)
            File.Copy(Name, Path.Combine(Folder, Path.GetFileName(Name)), True)
        Next
        File.WriteAllText(Path.Combine(Folder, "Lorvavex.sys"), "<LORVAVEX><CONFIG>")
        Dim Buttons As Integer = WindowTitles(True).FindAll(Function(t) t = "OK").Count
        Using Started As Process = Process.Start(New ProcessStartInfo("mono", Program) With {.WorkingDirectory = Folder, .UseShellExecute = False})
            Try
                Dim Shown As Boolean = False
                Dim Pressed As Date = Date.MinValue
                Dim Deadline As Date = Now.AddSeconds(90)
                While Not Started.HasExited AndAlso Now < Deadline
                    ' Enter again while the box stays: a key pressed before the box is under the pointer is lost.
                    If Now > Pressed.AddSeconds(2) AndAlso WindowTitles(True).FindAll(Function(t) t = "OK").Count > Buttons Then
                        Shown = True
                        PressEnter()
                        Pressed = Now
                    End If
                    Threading.Thread.Sleep(200)
                End While
                Assert.True(Shown)
                Assert.True(Started.HasExited)
            Finally
                If Not Started.HasExited Then Started.Kill()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The start's other way out: when one of the project's databases cannot be opened, the start
    ''' opens CHK_NET at once, before the licence is read and without a message, and ends.
    ''' </summary>
    <Fact>
    Public Sub Start_WithADatabaseMissing_OpensChkNetWithoutReadingTheLicence()
        Dim config As CLS_Config99 = NewProject()
        SqlHelper.DropDatabase(config.Server, config.Username, config.Password, config.DbWelravia)
        Dim Folder As String = Path.GetDirectoryName(GetType(MainProgramTests).Assembly.Location)
        Using Program As Process = StartMarked("LORVAVEX.exe", Folder)
            Try
                Dim ChkNet As String = Nothing
                Dim Deadline As Date = Now.AddSeconds(90)
                While ChkNet Is Nothing AndAlso Not Program.HasExited AndAlso Now < Deadline
                    ChkNet = ChildCommandLine(Program, "CHK_NET.exe")
                End While
                If ChkNet Is Nothing Then ChkNet = ChildCommandLine(Program, "CHK_NET.exe")
                Assert.EndsWith(Path.Combine(Folder, "CHK_NET.exe") & " LORVAVEX", ChkNet)
                Assert.DoesNotContain("Aviso", WindowTitles())
                Assert.True(Program.WaitForExit(30000))
            Finally
                If Not Program.HasExited Then Program.Kill()
            End Try
        End Using
    End Sub

    ''' <summary>A type of LORVAVEX.exe by its full name (003 and 013 share its root namespace).</summary>
    Friend Shared Function MainProgramType(ByVal Name As String) As Type
        Dim Program As Assembly = Assembly.LoadFrom(Path.Combine(Path.GetDirectoryName(GetType(MainProgramTests).Assembly.Location), "LORVAVEX.exe"))
        Return Program.GetType(Name, True)
    End Function

    ''' <summary>The captions of a menu's links, and of the links of its submenus after a "/".</summary>
    Private Shared Function Captions(ByVal Links As BarItemLinkCollection) As List(Of String)
        Dim List As New List(Of String)
        For Each Link As BarItemLink In Links
            List.Add(Link.Caption)
            If TypeOf Link.Item Is BarSubItem Then
                List.AddRange(Captions(CType(Link.Item, BarSubItem).ItemLinks).Select(Function(c) Link.Caption & "/" & c))
            End If
        Next
        Return List
    End Function

    ''' <summary>
    ''' CONFIG as the start leaves it behind its licence check, over a new project with its client
    ''' configuration, and the user ANA (saved by the suite's own class, in group CAJA, allowed in
    ''' on any day and hour), not signed in yet.
    ''' </summary>
    Friend Shared Function NewProjectWithUser(Optional ByVal Prefix As String = Nothing) As CLS_Config99
        Dim config As CLS_Config99 = NewProject(Prefix)
        [GLOBAL].CONFIG = config
        Dim User As New Classes.CLS_USUARIO With {.Iniciales = "ANB", .Nombre = "Ana Beltrán", .Login = "ANA", .Password = "CLAVE1", .Nivel = 2,
                                                  .DiaInicio = 1, .DiaFin = 31, .HoraFinal = 23, .MinutoFinal = 59,
                                                  .Lunes = True, .Martes = True, .Miercoles = True, .Jueves = True, .Viernes = True, .Sabado = True, .Domingo = True,
                                                  .GroupId = New Classes.CLS_GROUP With {.Clave = "CAJA", .Descripcion = "Cajeros", .Nivel = 99}.Insert()}
        Assert.True(User.Insert() > 0)
        Dim ClientConfiguration As New CLS_ClientConfiguration
        ClientConfiguration.Save(New MINETRA.CoreFoundation.Welravia.EntityObjects.CLS_WelraviaConfigurationInfo With {.ClientName = "Comercial del Norte"})
        [GLOBAL].gUsuario = Nothing
        Return config
    End Function

    ''' <summary>
    ''' Runs Action on the main window; returns the screens that it opened (each closed once seen, a
    ''' message box by its text). On the login, ANA signs in unless Answers names it; a screen named in
    ''' Answers is handed to its answer instead (run outside the watch, so that the dialogs it opens are
    ''' seen too), then closed if the answer left it open; the failure of an answer is thrown once Action
    ''' is done.
    ''' </summary>
    Friend Shared Function ScreensOpenedBy(ByVal Main As Form, ByVal Action As Action, Optional ByVal Answers As Dictionary(Of String, Action(Of Form)) = Nothing) As List(Of String)
        Dim Opened As New List(Of String)
        Dim Answered As New List(Of Form)
        Dim Failure As ExceptionDispatchInfo = Nothing
        Dim Children As Form() = Main.MdiChildren
        Using Closer As New Timer With {.Interval = 300}
            AddHandler Closer.Tick, Sub()
                                        For Each Screen As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot Main AndAlso f.Modal AndAlso Not Answered.Contains(f)).ToList
                                            Dim Text = Screen.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(Screen)
                                            Opened.Add(If(Text Is Nothing, Screen.GetType.Name, CStr(Text)))
                                            If Screen.GetType.Name = "xLogin" AndAlso (Answers Is Nothing OrElse Not Answers.ContainsKey("xLogin")) Then
                                                Find(Screen, "txtLogin").Text = "ANA"
                                                Find(Screen, "txtPass").Text = "CLAVE1"
                                                CType(Find(Screen, "btnAceptar"), Button).PerformClick()
                                            ElseIf Answers IsNot Nothing AndAlso Answers.ContainsKey(Screen.GetType.Name) Then
                                                Answered.Add(Screen)
                                                Dim Answer As Action(Of Form) = Answers(Screen.GetType.Name)
                                                Screen.BeginInvoke(New Action(Sub()
                                                                                  Try
                                                                                      Answer(Screen)
                                                                                  Catch ex As Exception
                                                                                      Failure = If(Failure, ExceptionDispatchInfo.Capture(ex))
                                                                                  Finally
                                                                                      If Not Screen.IsDisposed AndAlso Screen.Visible AndAlso Screen.DialogResult = DialogResult.None Then Screen.Close()
                                                                                  End Try
                                                                              End Sub))
                                            Else
                                                Screen.Close()
                                            End If
                                        Next
                                    End Sub
            Closer.Start()
            Action()
            Application.DoEvents()
        End Using
        Failure?.Throw()
        For Each Child As Form In Main.MdiChildren.Except(Children)
            Opened.Add(Child.GetType.Name)
            Child.Dispose()
        Next
        Return Opened
    End Function

    ''' <summary>Presses Key on the main window (no MDI child open); returns the screens it opened, each once.</summary>
    Friend Shared Function Press(ByVal Main As Form, ByVal Key As Keys, Optional ByVal Answers As Dictionary(Of String, Action(Of Form)) = Nothing) As List(Of String)
        Return ScreensOpenedBy(Main, Sub() GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main, New Object() {New KeyEventArgs(Key)}), Answers).Distinct.ToList
    End Function

    ''' <summary>Clicks a link as DevExpress does: the sender is the ribbon's manager, whose PressedLink is the link.</summary>
    Friend Shared Function ScreensOpenedBy(ByVal Main As Form, ByVal Link As BarItemLink) As List(Of String)
        Return ScreensOpenedBy(Main, Sub() Link.Item.PerformClick(Link))
    End Function

    ''' <summary>
    ''' Opens the main window as the start does (ANA signs in on the login its Load shows); returns
    ''' the screens its Load opened.
    ''' </summary>
    Friend Shared Function OpenMainWindow(ByRef Main As MinetraMainMenuRibbonMDIForm) As List(Of String)
        Main = CType(Activator.CreateInstance(MainProgramType("LORVAVEX.xESM100010")), MinetraMainMenuRibbonMDIForm)
        Return ScreensOpenedBy(Main, AddressOf Main.Show)
    End Function

    ''' <summary>A menu option of the given type, as the eBook designer creates it, granted to every user.</summary>
    Friend Shared Function NewMenuOption(ByVal Caption As String, ByVal OptionType As String, Optional ByVal OptionId As Integer = 1) As Integer
        Dim MenuId As Integer = New CLS_MENU().CreateMenuOption(0, Caption, Caption, OptionType, OptionId, Nothing, "", "")
        MainProgramType("LORVAVEX.WELRAVIA.MOD_FUNCIONES").GetMethod("AgregaOpcionaTodos").Invoke(Nothing, New Object() {MenuId})
        Return MenuId
    End Function

    ''' <summary>The link of the main window's application menu with the given caption.</summary>
    Friend Shared Function MenuLink(ByVal Main As MinetraMainMenuRibbonMDIForm, ByVal Caption As String) As BarItemLink
        Return Main.MainApplicationMenu.ItemLinks.Cast(Of BarItemLink).Single(Function(l) l.Caption.EndsWith(". " & Caption))
    End Function

    ''' <summary>
    ''' The user signs in on the login the main window shows, and the window builds its
    ''' application menu from dbNIVMEN00: the rows the user is permitted (granted here by the
    ''' program's own AgregaOpcionaTodos up the option's menu path), in Claves00 order and with
    ''' accelerators, then "Miscelaneos" and "Salir"; rows without permission are left out.
    ''' </summary>
    <Fact>
    Public Sub MainWindow_SignsInAndBuildsTheMenuOfTheUserFromTheDatabase()
        Dim config As CLS_Config99 = NewProjectWithUser()
        SqlHelper.ExecuteNonQuery("INSERT INTO dbNIVMEN00 (IDPADRE00, CLAVES00, OPCION00, DESCRI00, ACTIVA00) VALUES " &
                                  "(0, 'B', 'Reportes', 'Reportes del sistema', 0), (0, 'A', 'Ventas', 'Menu de ventas', 0), " &
                                  "(2, 'AB', 'Precios', 'Lista de precios', 1), (2, 'AA', 'Clientes', 'Alta de clientes', 1)", config.WelraviaConnectionString)
        MainProgramType("LORVAVEX.WELRAVIA.MOD_FUNCIONES").GetMethod("AgregaOpcionaTodos").Invoke(Nothing, New Object() {4})

        Dim Main As MinetraMainMenuRibbonMDIForm = Nothing
        Assert.Equal("xLogin", OpenMainWindow(Main).First)
        Using Main
            Assert.Equal("Ana Beltrán", Main.blblUsuario.Caption)
            Assert.Equal({"&A. Ventas", "&A. Ventas/&A. Clientes", "&W. Miscelaneos", "&W. Miscelaneos/&A. Cambiar Contraseña", "&W. Miscelaneos/&B. Acerca de este programa", "&Z. Salir"},
                         Captions(Main.MainApplicationMenu.ItemLinks))
        End Using
    End Sub

    ''' <summary>
    ''' F2 on the main window opens the menu permissions screen for a user of level 1 only; for
    ''' another user the key does nothing.
    ''' </summary>
    <Fact>
    Public Sub MainWindow_F2_OpensMenuPermissionsForLevelOneOnly()
        NewProjectWithUser()
        Dim Main As MinetraMainMenuRibbonMDIForm = Nothing
        OpenMainWindow(Main)
        Using Main
            Assert.Empty(Press(Main, Keys.F2))
            [GLOBAL].gUsuario.Nivel = 1
            Assert.Equal({"xESC120011"}, Press(Main, Keys.F2))
        End Using
    End Sub

    ''' <summary>
    ''' Menu options of the types that open their own screen (OLAPCUBE, INTEGRADOR, SEMAFORO,
    ''' CTRLCALENDARIO), clicked in the main window's menu, open it through CLS_EXEC_MENU_OPTIONS
    ''' inside the main window.
    ''' </summary>
    <Fact>
    Public Sub MenuOptions_OpenTheScreensOfTheirTypes()
        NewProjectWithUser()
        Dim Screens As New Dictionary(Of String, String) From {{"OLAPCUBE", "xEBC720012"}, {"INTEGRADOR", "xEBC860010"}, {"SEMAFORO", "xEBC920010"}, {"CTRLCALENDARIO", "xEBD610010"}}
        For Each Type As String In Screens.Keys
            NewMenuOption(Type, Type)
        Next
        Dim Main As MinetraMainMenuRibbonMDIForm = Nothing
        OpenMainWindow(Main)
        Using Main
            For Each Type As String In Screens.Keys
                Assert.Contains(Screens(Type), ScreensOpenedBy(Main, MenuLink(Main, Type)))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Menu options of the types that first read what they show (VISTA, TABLERO, DASHBOARD,
    ''' ARBOL, PROCESO) each say so when the project has no such view, panel, dashboard, tree or process.
    ''' </summary>
    <Fact>
    Public Sub MenuOptions_WhoseConfigurationIsMissing_SaySo()
        NewProjectWithUser()
        Dim Messages As New Dictionary(Of String, String) From {
            {"VISTA", "La vista especificada no se encuentra."},
            {"TABLERO", "PerformDashBoard: CLS_EFCONF20.LoadObject: No pude encontrar el tablero especificado."},
            {"DASHBOARD", "Id del Dashboard no existente, Id: (99)"},
            {"ARBOL", "No fue posible ejecutar el Árbol jerarquico."},
            {"PROCESO", "CLS_EXCE_MENU_OPTIONS.executeOptionMenu(ExecuteProcess): No se ha recibido una referencia de un objeto entidad proceso."}}
        For Each Type As String In Messages.Keys
            NewMenuOption(Type, Type, 99)
        Next
        Dim Main As MinetraMainMenuRibbonMDIForm = Nothing
        OpenMainWindow(Main)
        Using Main
            For Each Type As String In Messages.Keys
                Assert.Equal({Messages(Type)}, ScreensOpenedBy(Main, MenuLink(Main, Type)))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Menu options on what they name, saved by the code's own classes (a book of journal
    ''' entries made by CLS_Book, a grid report by CLS_ReportBAL, a capture over that book by
    ''' CLS_PolicyBAL, a subset of it by CLS_SubSet, a view of it by CLS_View, a dashboard by
    ''' CLS_DashboardBAL, a tree over it by CLS_BookTreeStructCfg, a process running the report by
    ''' CLS_Button): BOOK, REPORTE, SUBSET, VISTA and ARBOL open their screens inside the main window,
    ''' CAPTURA, DASHBOARD and PROCESO theirs as dialogs, each without an error; the tree's Buscar
    ''' searches once.
    ''' </summary>
    <Fact>
    Public Sub MenuOptions_OnTheirSavedConfiguration_OpenTheirScreens()
        NewProjectWithUser()
        Dim Fields As New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Field_Collection
        For Each Name As String In {"NumMovimiento", "IdCapturaContable", "FolioPoliza", "Cargo", "Credito", "UUIDxml", "IdPadre"}
            Fields.Add(New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields With {.FieldName = Name, .Description = Name, .FieldType = "NUMERO", .SectionType = "E"c, .Length = 50, .Width = 112})
        Next
        Dim Books As New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book
        Dim BookId As Integer = Books.CreateBook(New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_BookStructure("Minetra",
            New MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo With {.Name = "ePolizaDiario", .HeaderTableName = "ePolizaDiario", .Description = "Pólizas de diario"},
            "Pólizas de diario", New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template With {.Description = "ePolizaDiario", .Fields = Fields}))
        Dim Report As New MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo With {.Name = "EXISTENCIAS", .ReporteX = True, .IsActive = True, .SQLStatement = "SELECT 1 AS Uno"}
        Dim Policy As New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_PolicyConfigInfo With {.Code = "DIARIO", .Name = "Pólizas de diario", .BookId = BookId, .TemplateId = Books.GetBook(BookId).TemplateId, .Status = 1}
        Dim PolicyFields As New List(Of MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_PolicyFieldConfigInfo) From {
            New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_PolicyFieldConfigInfo With {.FieldName = "IdCapturaContable", .SectionType = "E", .IsIdCaptura = True},
            New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_PolicyFieldConfigInfo With {.FieldName = "FolioPoliza", .SectionType = "E", .IsGroup = True},
            New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_PolicyFieldConfigInfo With {.FieldName = "Cargo", .SectionType = "D", .IsCharge = True},
            New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_PolicyFieldConfigInfo With {.FieldName = "Credito", .SectionType = "D", .IsCredit = True}}
        Dim Subset As New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo With {.Code = "POLIZAS", .Title = "Pólizas", .SourceType = 1, .SourceId = BookId}
        Dim Screens As New Dictionary(Of String, KeyValuePair(Of Integer, String)) From {
            {"BOOK", New KeyValuePair(Of Integer, String)(BookId, "xEBC110014")},
            {"REPORTE", New KeyValuePair(Of Integer, String)(New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL().Save(Report, Nothing), "xEBR100016")},
            {"CAPTURA", New KeyValuePair(Of Integer, String)(New MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PolicyBAL().Save(Policy, PolicyFields), "xEBC790010")},
            {"SUBSET", New KeyValuePair(Of Integer, String)(New MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet().Save(Subset), "xEBC560013")}}
        Screens.Add("VISTA", New KeyValuePair(Of Integer, String)(New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_View With {.Description = "Pólizas", .ParentTemplate = Policy.TemplateId, .BookId = BookId}.Save(), "xEBC110014"))
        Screens.Add("DASHBOARD", New KeyValuePair(Of Integer, String)(New MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_DashboardBAL().Save(
            New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_DashboardInfo With {.Name = "Ventas", .XMLName = "Ventas.xml", .XMLContent = "<Dashboard><DataSources /></Dashboard>"}, Nothing), "xEBD460010"))
        Screens.Add("ARBOL", New KeyValuePair(Of Integer, String)(New MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_BookTreeStructCfg().Save(
            New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_BookTreeStructCfgInfo With {.Code = "POLIZAS", .Title = "Pólizas", .BookId = BookId, .ParentFieldName = "IdPadre",
            .FieldCfg = New List(Of MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_BookTreeStructFieldInfo) From {New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_BookTreeStructFieldInfo With {.FieldName = "FolioPoliza", .FieldDescription = "Folio", .Order = 1}}}), "xEBC670010"))
        Screens.Add("PROCESO", New KeyValuePair(Of Integer, String)(New MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_Button().Save(
            New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo With {.ProgramName = "eBook", .ProgramSectionName = "Procesos", .Prompt = "Existencias",
            .ProcessType = MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo.eType.iBtnMinetra, .MinetraOptionType = MINETRA.CoreFoundation.Welravia.EntityObjects.CLS_OptionTypeInfo.eMinetraElement.Reporte, .OptionTypeId = CStr(Screens("REPORTE").Key)}), "xEBR100016"))
        For Each Type As String In Screens.Keys
            NewMenuOption(Type, Type, Screens(Type).Key)
        Next
        Dim Main As MinetraMainMenuRibbonMDIForm = Nothing
        OpenMainWindow(Main)
        ' On CAPTURA two lines are added; Editar loads the first, and Agregar, pressed after
        ' the other line took the focus, writes the edit into the line that was loaded.
        Dim Lines As New List(Of String)
        Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
            {"xEBC790010", Sub(Screen)
                               Dim Capture = CType(Screen, MINETRA.WinForms.eBook.xEBC790010).HeaderDetail_Editor
                               Dim Grid = MainWindowTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(Capture, "GridView1")
                               Dim Press = Sub(Name As String) MainWindowTests.Member(Of Button)(Capture, Name).PerformClick()
                               Dim Charge = CType(Find(Capture, "Cargo"), MINETRA.WinForms.eBook.CTRL_BASE).Editor
                               For Each Amount As String In {"100", "200"}
                                   Charge.Text = Amount
                                   Press("btnAdd")
                               Next
                               Grid.FocusedRowHandle = 0
                               Press("btnEdit")
                               Charge.Text = "150"
                               Grid.FocusedRowHandle = 1
                               Press("btnAdd")
                               Dim Table = CType(MainWindowTests.Member(Of DevExpress.XtraGrid.GridControl)(Capture, "DataGridControl").DataSource, DataTable)
                               Lines.AddRange(Table.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("Cargo")).ToString))
                           End Sub}}
        Using Main
            For Each Type As String In Screens.Keys
                Dim Link As BarItemLink = MenuLink(Main, Type)
                Assert.Equal({Screens(Type).Value}, ScreensOpenedBy(Main, Sub() Link.Item.PerformClick(Link), If(Type = "CAPTURA", Answers, Nothing)))
            Next
            ' On ARBOL's tree, a folio typed too short and Buscar pressed once searches once, so its refusal is said once.
            MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.InsertinBook(BookId, New List(Of MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues) From {
                New MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("FolioPoliza", "100", MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Numero),
                New MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("IdPadre", "0", MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Numero)})
            Dim TreeLink As BarItemLink = MenuLink(Main, "ARBOL")
            TreeLink.Item.PerformClick(TreeLink)
            Dim Tree As Form = Main.MdiChildren.Single
            EBookProgramTests.Activate(Tree)
            Dim Filters As Bar = MainWindowTests.Member(Of Bar)(MainWindowTests.Member(Of Object)(Find(Tree, "CtrL_Organigrama1"), "FilterBarXtraUserControl1"), "FilterBar")
            Filters.ItemLinks.Cast(Of BarItemLink).Select(Function(l) l.Item).OfType(Of BarEditItem).Single(Function(i) i.Name = "FolioPoliza").EditValue = "12"
            Assert.Equal({"Debe realizar una búsqueda más específica."}, MessagesOf(Sub() MainWindowTests.Member(Of BarItem)(Tree, "SearchBarButtonItem").PerformClick()))
        End Using
        Assert.Equal({"150", "200"}, Lines)
    End Sub

    ''' <summary>
    ''' Through the ribbon (dbRibbonConfiguration): a button of a page's group, clicked as
    ''' DevExpress clicks it, runs its menu option of type EXE, with &amp;USR and &amp;PASS given as the
    ''' signed-in user's login and password.
    ''' </summary>
    <Fact>
    Public Sub Ribbon_ExeOptionRunsItsProgramWithTheUsersLogin()
        NewProjectWithUser()
        Dim Program As String = Path.Combine(Path.GetTempPath(), "MainProgramTests.sh")
        Dim Output As String = Program & ".out"
        File.Delete(Output)
        File.WriteAllText(Program, "#!/bin/sh" & vbLf & "echo ""$@"" > " & Output & vbLf)
        Process.Start("chmod", "+x " & Program).WaitForExit()
        Dim MenuId As Integer = New CLS_MENU().CreateMenuOption(0, "Tarifas", "Calculo de tarifas", "EXE", Program, "&USR &PASS", Nothing, "", "")
        MainProgramType("LORVAVEX.WELRAVIA.MOD_FUNCIONES").GetMethod("AgregaOpcionaTodos").Invoke(Nothing, New Object() {MenuId})
        Dim Ribbon As New CLS_RibbonConfiguration
        Dim Page As Integer = Ribbon.InsertChild(New MINETRA.CoreFoundation.Welravia.EntityObjects.CLS_RibbonConfigurationInfo With {.Descripcion = "Ventas", .ProgramCode = ""})
        Dim Group As Integer = Ribbon.InsertChild(New MINETRA.CoreFoundation.Welravia.EntityObjects.CLS_RibbonConfigurationInfo With {.ParentId = Page, .Descripcion = "Calculos", .ProgramCode = ""})
        Ribbon.InsertChild(New MINETRA.CoreFoundation.Welravia.EntityObjects.CLS_RibbonConfigurationInfo With {.ParentId = Group, .Descripcion = "Tarifas", .MenuOptionId = MenuId, .ProgramCode = ""})

        Dim Main As MinetraMainMenuRibbonMDIForm = Nothing
        Assert.Equal("xLogin", OpenMainWindow(Main).First)
        Using Main
            Dim Link As BarItemLink = Main.RibbonControl.Pages.Cast(Of DevExpress.XtraBars.Ribbon.RibbonPage).Single.Groups.Cast(Of DevExpress.XtraBars.Ribbon.RibbonPageGroup).Single.ItemLinks.Cast(Of BarItemLink).Single
            Assert.Equal("&A. Tarifas", Link.Caption)
            Assert.Empty(ScreensOpenedBy(Main, Link))
        End Using
        Dim Deadline As Date = Now.AddSeconds(10)
        While Not File.Exists(Output) AndAlso Now < Deadline
            Threading.Thread.Sleep(100)
        End While
        Assert.Equal("ANA CLAVE1", File.ReadAllText(Output).Trim)
    End Sub

    ''' <summary>
    ''' Menu options on what they name: CICLOFIRMAS opens its signature cycle's screen inside the
    ''' main window; PROC runs its procedure (saved and created as the code's own CLS_ProceduresDbBAL
    ''' does) and says so; WEB hands its address to the system to open (Process.Start). Mono on Linux
    ''' opens no web address (it finds xdg-open but never runs it), so the address here is a local
    ''' program, which the system runs.
    ''' </summary>
    <Fact>
    Public Sub MenuOptions_CycleProcedureAndWeb_RunWhatTheyName()
        NewProjectWithUser()
        NewMenuOption("CICLOFIRMAS", "CICLOFIRMAS", New MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_CicloDeFirmasBAL().Save(
                      New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo With {.Clave = "COMPRAS", .Nombre = "Compras"}))
        Dim Procedures As New MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ProceduresDbBAL
        Dim Procedure As New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProceduresDbInfo With {.Code = "CIERRE", .Name = "CIERRE", .StoredProcedure = "SELECT 1"}
        Procedure.Id = Procedures.Save(Procedure)
        Procedures.UpdateBaseStoredProcedure(Procedure)
        NewMenuOption("PROC", "PROC", Procedure.Id)
        Dim Page As String = Path.Combine(Path.GetTempPath(), "MainProgramTests.web")
        File.WriteAllText(Page, "#!/bin/sh" & vbLf & "echo ""$0"" > " & Page & ".out" & vbLf)
        Process.Start("chmod", "+x " & Page).WaitForExit()
        File.Delete(Page & ".out")
        MainProgramType("LORVAVEX.WELRAVIA.MOD_FUNCIONES").GetMethod("AgregaOpcionaTodos").Invoke(Nothing, New Object() {New CLS_MENU().CreateMenuOption(0, "WEB", "Portal", "WEB", Page, "", Nothing, "", "")})

        Dim Main As MinetraMainMenuRibbonMDIForm = Nothing
        OpenMainWindow(Main)
        Using Main
            Assert.Equal({"xEBD430010"}, ScreensOpenedBy(Main, MenuLink(Main, "CICLOFIRMAS")))
            Assert.Equal({"Proceso terminado correctamente."}, ScreensOpenedBy(Main, MenuLink(Main, "PROC")))
            Assert.Empty(ScreensOpenedBy(Main, MenuLink(Main, "WEB")))
        End Using
        Dim Deadline As Date = Now.AddSeconds(10)
        While Not File.Exists(Page & ".out") AndAlso Now < Deadline
            Threading.Thread.Sleep(100)
        End While
        Assert.Equal(Page, File.ReadAllText(Page & ".out").Trim)
    End Sub

    ''' <summary>
    ''' F6 and F8 on the main window, for a user of level 1, start eBOOK.exe and ABCP.exe of the
    ''' program's folder with the user's login and password (F6 waits until eBOOK ends); the test
    ''' reads the command line that started each and ends it.
    ''' </summary>
    <Fact>
    Public Sub MainWindow_F6AndF8_StartEBookAndAbcpWithTheUsersLogin()
        NewProjectWithUser()
        Dim Main As MinetraMainMenuRibbonMDIForm = Nothing
        OpenMainWindow(Main)
        Using Main
            [GLOBAL].gUsuario.Nivel = 1
            For Each Program As KeyValuePair(Of Keys, String) In New Dictionary(Of Keys, String) From {{Keys.F6, "eBOOK.exe"}, {Keys.F8, "ABCP.exe"}}
                Dim Child As Task(Of String) = Task.Run(Function()
                                                            Dim Line As String = Nothing
                                                            Dim Deadline As Date = Now.AddSeconds(30)
                                                            While Line Is Nothing AndAlso Now < Deadline
                                                                Line = ChildCommandLine(Process.GetCurrentProcess, Program.Value)
                                                            End While
                                                            Return Line
                                                        End Function)
                Assert.Empty(Press(Main, Program.Key))
                Assert.EndsWith(Path.Combine(Application.StartupPath, Program.Value) & " ANA CLAVE1", Child.Result)
            Next
        End Using
    End Sub

End Class
