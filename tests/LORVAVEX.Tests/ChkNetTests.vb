Imports System.IO
Imports System.Reflection
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.Chk_Net
Imports Xunit

''' <summary>
''' CHK_NET (012 with 006): its main window and the screens it opens, the licence entry that the
''' licence service stand-in refuses, the security code page of the initial wizard, a project created
''' on the SQL Server stand-in and verified as CHK_NET VERIFYTABLES does, the payment behind its check.
''' </summary>
Public Class ChkNetTests
    Inherits KeepsSettingsAndUser

    ''' <summary>
    ''' Runs Action while every window it opens (screens and message boxes) is closed as soon as it
    ''' shows (a screen that asks before it closes is answered Yes); returns the class names of the
    ''' screens and the texts of the message boxes.
    ''' </summary>
    Private Shared Function WindowsOf(ByVal Action As Action) As (Screens As List(Of String), Messages As List(Of String))
        Dim Screens As New List(Of String), Messages As New List(Of String)
        Dim Before = Application.OpenForms.Cast(Of Form).ToList
        Dim Asked As New List(Of Form)
        Using Closer As New Timer With {.Interval = 300}
            ' The timer does not tick while its own handler waits, so a screen is closed after the
            ' handler returns: the box that its closing shows is then read by the next tick.
            AddHandler Closer.Tick, Sub()
                                        Dim Windows = Application.OpenForms.Cast(Of Form).Except(Before).ToList
                                        Dim Boxes = Windows.Where(Function(w) w.GetType.Name = "MessageBoxForm").ToList
                                        For Each Box In Boxes
                                            Messages.Add(CStr(Box.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Box)))
                                            ' A box shown while a screen closes asks whether to close it: Yes, as its Yes button answers.
                                            If Asked.Any(Function(s) s.Visible) Then Box.DialogResult = DialogResult.Yes
                                            Box.Close()
                                        Next
                                        If Boxes.Count > 0 Then Return
                                        For Each Screen In Windows.Where(Function(w) w.Visible)
                                            If Not Asked.Contains(Screen) Then Asked.Add(Screen) : Screens.Add(Screen.GetType.Name)
                                            Screen.BeginInvoke(New MethodInvoker(AddressOf Screen.Close))
                                        Next
                                    End Sub
            Closer.Start()
            Action()
            Application.DoEvents()
        End Using
        Return (Screens, Messages)
    End Function

    <Fact>
    Public Sub LicenceEntry_TheLicenceServiceRefusesTheKey_TheLicenceStaysUnvalidated()
        Using Host As New Form, Entry As New Controls.ValidateLicenseXtraUserControl
            Host.Controls.Add(Entry)
            Dim Shown = MessagesOf(Sub()
                                       Host.Show()
                                       Find(Entry, "LicenseTextEdit").Text = "AAAA-BBBB-CCCC-DDDD"
                                   End Sub)
            Assert.Contains(Shown, Function(m) m.Contains("Licencia rechazada"))
            Assert.False(Entry.IsValid)
            Assert.Null(Entry.LicenseInfo)
        End Using
    End Sub

    <Fact>
    Public Sub InitialWizard_SecurityCodeWhoseConfirmationDiffersInCase_IsNotAccepted()
        Using Host As New Form, Page As New Controls.SecurityCodeXtraUserControl With {.LicenseInfo = New CLS_LicenseInfo}
            Host.Controls.Add(Page)
            Host.Show()
            Find(Page, "SecurityCodeTextEdit").Text = "Clave7"
            Find(Page, "ConfirmSecurityCodeTextEdit").Text = "clave7"
            Find(Page, "EmailTextEdit").Text = "admin@lorvavex.mx"
            Dim Valid As Boolean
            Assert.Equal({"La confirmación del código de seguridad no concuerda."}, MessagesOf(Sub() Valid = Page.DataIsValid()))
            Assert.False(Valid)
        End Using
    End Sub

    <Fact>
    Public Sub InitialWizard_SavingTheSecurityCode_IsRefusedByTheLicenceService()
        Using Host As New Form, Page As New Controls.SecurityCodeXtraUserControl With {.LicenseInfo = New CLS_LicenseInfo With {.Id = 7},
                                                                                   .LicenseServiceProxy = New CLS_LicenseServiceProxy}
            Host.Controls.Add(Page)
            Host.Show()
            Find(Page, "SecurityCodeTextEdit").Text = "Clave7"
            Find(Page, "ConfirmSecurityCodeTextEdit").Text = "Clave7"
            Find(Page, "EmailTextEdit").Text = "admin@lorvavex.mx"
            Dim Saved As Boolean = True
            Dim Shown = MessagesOf(Sub() Saved = Page.SaveSecurityInfo())
            Assert.Contains(Shown, Function(m) m.Contains("Licencia rechazada"))
            Assert.False(Saved)
            ' The page had handed the typed code to the licence it edits before the service refused it.
            Assert.Equal("Clave7", Page.LicenseInfo.SecurityCode)
        End Using
    End Sub

    <Fact>
    Public Sub MainWindow_EachRibbonEntry_OpensItsScreen()
        Using Main As New MINETRA.CHK_NET.Forms.xCNM100011
            Main.Show()
            Application.DoEvents()
            Dim Ribbon = CType(Main.Controls.Find("RibbonControl", True).Single, DevExpress.XtraBars.Ribbon.RibbonControl)
            Dim Expected As New Dictionary(Of String, String) From {
                {"ValidateLicenseBarButtonItem", "xCNC140010"}, {"LicenseProjectsBarButtonItem", "xCNC120011"}, {"LicenseKeyProjectBarButtonItem", "CC120010"},
                {"SecurityCodeBarButtonItem", "xCNC160010"}, {"SecurityProfileBarButtonItem", "xCNC200010"}, {"SecurityAdmBarButtonItem", "FrmSecurityAdm"},
                {"InitialWizardBarButtonItem", "xCNC150010"}, {"ProjectsBarButtonItem", "xCNC180010"}, {"LibrariesBarButtonItem", "CC130010"},
                {"ProductsBarButtonItem", "xCNC100014"}, {"PredefinedProgramsBarButtonItem", "xCNC100013"}, {"InstallMinetraBarButtonItem", "xCNC300010"},
                {"LicenseAdmBarButtonItem", "frmMenu02"}, {"LicenseReportsBarButtonItem", "frmRep01"}, {"SetAsLibraryBarButtonItem", "FrmSetAsLibrary"}}
            Dim Missed As New List(Of String)
            For Each Entry In Expected
                Dim Item = Ribbon.Items.OfType(Of DevExpress.XtraBars.BarButtonItem).Single(Function(i) i.Name = Entry.Key)
                Dim Opened = WindowsOf(Sub() Item.PerformClick())
                If Not Opened.Screens.Contains(Entry.Value) Then Missed.Add(String.Format("{0} opened [{1}], said [{2}]", Entry.Key, String.Join(", ", Opened.Screens), String.Join(" | ", Opened.Messages)))
            Next
            Assert.True(Missed.Count = 0, String.Join(Environment.NewLine, Missed))
        End Using
    End Sub

    <Fact>
    Public Sub InstallWizard_TheMinetraServiceDoesNotRegisterTheDatabase_TheWizardStaysAndCreatesNoDatabase()
        Dim Server As New CLS_Config99("Lorvavex")
        Server.Read()
        Using Wizard As New Forms.xCNC300010 With {.LicenseInfo = New CLS_LicenseInfo With {.Id = 7, .SerialKey = "AAAA-BBBB-CCCC-DDDD"}}
            Dim Pages = CType(Find(Wizard, "WizardControl"), DevExpress.XtraWizard.WizardControl)
            Dim Shown = MessagesOf(Sub()
                                       Wizard.Show()
                                       Pages.SetNextPage()
                                       Find(Wizard, "ServerHostTextEdit").Text = Server.Server
                                       Find(Wizard, "ServerUserTextEdit").Text = Server.Username
                                       Find(Wizard, "ServerPasswordTextEdit").Text = Server.Password
                                       Find(Wizard, "ServerDatabaseTextEdit").Text = "ChkNetMinetra"
                                       Pages.SetNextPage()
                                       ' The database page works on its own thread: Next is off while it works, on again after an error.
                                       Dim Page = Pages.SelectedPage, Working As Boolean, Until = Now.AddSeconds(20)
                                       While Now < Until AndAlso Pages.SelectedPage Is Page AndAlso Not (Working AndAlso Page.AllowNext)
                                           Application.DoEvents()
                                           Working = Working OrElse Not Page.AllowNext
                                       End While
                                   End Sub)
            Assert.Equal(1, Pages.SelectedPageIndex)
            Assert.StartsWith("ProcessData: ", Assert.Single(Shown))
            Assert.False(SqlHelper.VerifyDatabaseConnection(Server.Server, Server.Username, Server.Password, "ChkNetMinetra"))
        End Using
    End Sub

    <Fact>
    Public Sub LicenceAdministration_PaymentStaysDisabled_ForALicenceThatIsNotMaster()
        Using Menu As New MINETRA.CHK_NET.frmMenu02
            Menu.Show()
            Application.DoEvents()
            Assert.False(Find(Menu, "btnPayConfirm").Enabled)
            Assert.True(Find(Menu, "btnClientAdm").Enabled)
        End Using
    End Sub

    ''' <summary>
    ''' Runs Test on the settings of the tests' folder as read from Lorvavex.sys; the file is written
    ''' back as it was afterwards.
    ''' </summary>
    Private Shared Sub KeepingTheSettingsFile(ByVal Test As Action(Of CLS_Config99))
        Dim Settings As String = Path.Combine(Path.GetDirectoryName(GetType(CLS_Config99).Assembly.Location), "Lorvavex.sys")
        Dim Shipped As String = File.ReadAllText(Settings)
        Try
            Dim Server As New CLS_Config99("Lorvavex")
            Server.Read()
            Test(Server)
        Finally
            File.WriteAllText(Settings, Shipped)
        End Try
    End Sub

    ''' <summary>
    ''' A project on the server of the settings Server, whose three databases are named after Prefix
    ''' (those of an earlier run dropped).
    ''' </summary>
    Private Shared Function NewProjectInfo(ByVal Server As CLS_Config99, ByVal Prefix As String) As CLS_ProjectInfo
        ResetDatabases(Server, False, Prefix & "Pass", Prefix & "Welravia", Prefix & "eBook")
        Return New CLS_ProjectInfo With {.ConfigurationName = Prefix & "Tests", .ProjectKey = "CHKT", .CreationDate = Now, .Exe_Version = "5.2.0.7",
            .EbookServer = Server.Server, .EbookUser = Server.Username, .EbookPassword = Server.Password, .EbookDatabase = Prefix & "eBook",
            .WelraviaServer = Server.Server, .WelraviaUser = Server.Username, .WelraviaPassword = Server.Password, .WelraviaDatabase = Prefix & "Welravia",
            .PasswordServer = Server.Server, .PasswordUser = Server.Username, .PasswordPassword = Server.Password, .PasswordDatabase = Prefix & "Pass"}
    End Function

    <Fact>
    Public Sub NewProject_ItsDatabasesAreBuiltOnTheStandIn_TheLicenceServiceRefusesIt_AndVerifyTablesPasses()
        KeepingTheSettingsFile(Sub(Server As CLS_Config99)
            Dim Project As CLS_ProjectInfo = NewProjectInfo(Server, "ChkNet")
            ' What the licence would give the project (CreateProjectXtraUserControl takes it from the validated licence).
            Dim Licence As New CLS_LicenseInfo With {.Id = 7, .ClientId = 3, .LicenseKey = "ChkNetTests", .SerialKey = "AAAA-BBBB-CCCC-DDDD"}
            Project.ClientId = Licence.ClientId : Project.IdSerial = Licence.Id : Project.LicenseObjectId = Licence.LicenseKey : Project.LicenseSerial = Licence.SerialKey
            Dim Creation As New MINETRA.Chk_Net.BusinessLayer.CLS_Project
            Dim ex = Assert.Throws(Of Exception)(Sub() Creation.CreateProject(Licence, Project, True, True, True, New CLS_LicenseServiceProxy, False))
            Assert.Contains("Licencia rechazada", ex.Message)
            ' Everything before the licence server's step was built: the three databases and their tables.
            Assert.True(SqlHelper.TableExists("dbMAESTRA", [GLOBAL].CONFIG.SystemConnectionString))
            Assert.Equal("ChkNeteBook", [GLOBAL].CONFIG.DbSystem)

            ' CHK_NET VERIFYTABLES on the project just saved as the current one.
            Dim App = Assembly.Load("CHK_NET").GetType("LORVAVEX.MINETRA.CHK_NET.My.MyApplication")
            Dim Instance = Activator.CreateInstance(App, True)
            Dim Shown = WindowsOf(Sub() App.GetMethod("VerifyTables", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Instance, Nothing))
            Assert.Equal({"Proceso de verificación terminado correctamente."}, Shown.Messages)
            Assert.Contains("xFrmProgress", Shown.Screens)
        End Sub)
    End Sub

    ''' <summary>
    ''' A project chosen on the projects screen xCNC180010 (listed as the licence service
    ''' lists a validated licence's projects) and selected with "Seleccionar proyecto" is saved to
    ''' Lorvavex.sys with the install's own settings that it held: the licence service address, the
    ''' mail server and the help folder.
    ''' </summary>
    <Fact>
    Public Sub ProjectSelected_TheSettingsFileKeepsTheLicenceServiceMailServerAndHelpFolder()
        KeepingTheSettingsFile(Sub(Install As CLS_Config99)
            ' The install's settings file with a help folder, in force as CHK_NET's main window reads it.
            Install.PATH_STRING = "/opt/lorvavex/ayuda"
            Install.Save()
            [GLOBAL].CONFIG = Install
            [GLOBAL].gUsuario = Nothing
            Dim Project As CLS_ProjectInfo = NewProjectInfo(Install, "ChkNetSel")
            Project.Id = 1 : Project.ClientId = 3 : Project.IdSerial = 7 : Project.LicenseObjectId = "ChkNetTests" : Project.LicenseSerial = "AAAA-BBBB-CCCC-DDDD"
            Assert.True(New MINETRA.Chk_Net.BusinessLayer.CLS_Project().ImportLibrary(Project, False))
            Dim Licence As New CLS_LicenseInfo With {.Id = 7, .ClientId = 3, .LicenseKey = "ChkNetTests", .SerialKey = "AAAA-BBBB-CCCC-DDDD", .ExpirationDate = Date.Today.AddYears(1), .VerificationDate = Date.Today}
            Using Screen As New Forms.xCNC180010 With {.LicenseInfo = Licence, .LicenseServiceProxy = New CLS_LicenseServiceProxy}
                ' The licence service refuses the list of projects: the project is listed as it would list it.
                MessagesOf(AddressOf Screen.Show)
                CType(Find(Screen, "ProjetsGridControl"), DevExpress.XtraGrid.GridControl).DataSource = New List(Of CLS_ProjectInfo) From {Project}
                Dim SelectItem = CType(Screen.GetType.GetProperty("SelectProjectBarButtonItem", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Screen), DevExpress.XtraBars.BarButtonItem)
                Assert.Contains("Configuracion del proyecto seleccionado correctamente.", MessagesOf(Sub() SelectItem.PerformClick(), DialogResult.No))
            End Using
            Dim Written As New CLS_Config99("Lorvavex")
            Written.Read()
            Assert.Equal({"ChkNetSeleBook", Install.LicenseServiceUrl, Install.MailServer, "/opt/lorvavex/ayuda"}, {Written.DbSystem, Written.LicenseServiceUrl, Written.MailServer, Written.PATH_STRING})
        End Sub)
    End Sub

    <Fact>
    Public Sub Satellites_TheLicenceServiceRefusesTheProject_ChkNetSaysSoAndOpensNoProducts()
        Dim App = Assembly.Load("CHK_NET").GetType("LORVAVEX.MINETRA.CHK_NET.My.MyApplication")
        Dim Instance = Activator.CreateInstance(App, True)
        Dim Shown = WindowsOf(Sub() App.GetMethod("ExecuteProductForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Instance, Nothing))
        Assert.Empty(Shown.Screens)
        Assert.Single(Shown.Messages)
        Assert.StartsWith("ExecuteProductForm: No fue posible comunicarse con el servicio de licencias", Shown.Messages(0))
        Assert.Contains("Licencia rechazada", Shown.Messages(0))
    End Sub

    ''' <summary>
    ''' The list of each product's libraries (DDLProducts.xml), which a satellite's uninstall reads:
    ''' saved while a file dialog has left the working folder elsewhere, it is found again in the
    ''' programs' folder, and the base module's entries are the libraries of that folder, not its
    ''' other files.
    ''' </summary>
    <Fact>
    Public Sub ProductsList_SavedFromAnotherWorkingFolder_IsFoundAndHoldsTheBaseLibraries()
        Dim List As String = Path.Combine(Application.StartupPath, MINETRA.WinForms.Chk_Net.Classes.CLS_ProductsDLL.filename)
        Dim Shipped As Byte() = If(File.Exists(List), File.ReadAllBytes(List), Nothing)
        Dim Before As String = Environment.CurrentDirectory
        Dim Elsewhere As String = Path.Combine(Path.GetTempPath(), "ChkNetTests.Dialog")
        Try
            Directory.CreateDirectory(Elsewhere)
            Environment.CurrentDirectory = Elsewhere
            MINETRA.WinForms.Chk_Net.Classes.CLS_ProductsDLL.SaveXML(New List(Of MINETRA.WinForms.Chk_Net.Classes.CLS_ProductsDLL.SateliteInfo) From {
                New MINETRA.WinForms.Chk_Net.Classes.CLS_ProductsDLL.SateliteInfo With {.NameSatelite = "SAT", .VersionSatelite = "1.0.0.0", .NameDll = "SAT.dll", .VersionDll = "1.0.0.0"}})
            Environment.CurrentDirectory = Application.StartupPath
            MINETRA.WinForms.Chk_Net.Classes.CLS_ProductsDLL.SaveCurrentDLLs()
            Dim Saved = MINETRA.WinForms.Chk_Net.Classes.CLS_ProductsDLL.LoadXML()
            Assert.Contains(Saved, Function(s) s.NameSatelite = "SAT" AndAlso s.NameDll = "SAT.dll")
            Dim Base = Saved.Where(Function(s) s.NameSatelite = "Minetra").Select(Function(s) s.NameDll).ToList
            Assert.Contains("LORVAVEX.EVRERA.dll", Base)
            Assert.All(Base, Sub(Name) Assert.EndsWith(".dll", Name))
        Finally
            Environment.CurrentDirectory = Before
            If Shipped Is Nothing Then File.Delete(List) Else File.WriteAllBytes(List, Shipped)
            If Directory.Exists(Elsewhere) Then Directory.Delete(Elsewhere, True)
        End Try
    End Sub

    ''' <summary>
    ''' The update and install wizards (xCNC280010, xCNC270010): an install step that reports an
    ''' error (StatusStep sends it with its general message only) has its message shown, and the
    ''' wizard moves to its summary.
    ''' </summary>
    <Fact>
    Public Sub InstallWizards_AnInstallStepReportsAnError_ItsMessageIsShownAndTheSummaryOpens()
        For Each Wizard As Form In {New Forms.xCNC280010 With {.SatelliteName = "SAT", .SatelliteVersion = "2.0.0.0", .oldVersion = "1.0.0.0"},
                                    New Forms.xCNC270010 With {.SatelliteName = "SAT", .SatelliteVersion = "2.0.0.0"}}
            Using Wizard
                MessagesOf(AddressOf Wizard.Show)
                Dim Installer = CType(Wizard.GetType.GetField("InstalProcess", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Wizard), Classes.CLS_SatelliteInstaller)
                Dim Shown = MessagesOf(Sub() Installer.CallBack.FireEvent(New BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "ERROR", .MssgGral = "No se pudo descomprimir el archivo."}))
                Assert.Equal({"No se pudo descomprimir el archivo."}, Shown)
                Assert.Same(Find(Wizard, "CompletionWizardPage1"), CType(Find(Wizard, "InstallWizardControl"), DevExpress.XtraWizard.WizardControl).SelectedPage)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub ChkAuto_ReportsItsStepsAndTheFailureThroughThePipe()
        Dim Config As New CLS_Config99("Lorvavex")
        Config.Read()
        Config.DbSystem = "ChkNetMissing"
        [GLOBAL].CONFIG = Config
        Dim App = Assembly.Load("CHK_NET").GetType("LORVAVEX.MINETRA.CHK_NET.My.MyApplication")
        Dim Instance = Activator.CreateInstance(App, True)
        Dim Received As New Text.StringBuilder
        ' The caller that starts CHK_NET CHKAUTO serves the pipe (in byte mode: Mono has no message mode).
        Using Server As New IO.Pipes.NamedPipeServerStream("ConnectionServer", IO.Pipes.PipeDirection.InOut, 1)
            Dim Reader = Task.Run(Sub()
                                      Server.WaitForConnection()
                                      Dim Buffer(1023) As Byte, Count As Integer
                                      Do
                                          Count = Server.Read(Buffer, 0, Buffer.Length)
                                          Received.Append(Text.Encoding.ASCII.GetString(Buffer, 0, Count))
                                      Loop While Count > 0
                                  End Sub)
            App.GetMethod("ChkAuto", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Instance, Nothing)
            ' CHK_NET ends after CHKAUTO, which closes its end of the pipe.
            CType(App.GetField("namedPipeClientStream", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Instance), IDisposable).Dispose()
            Assert.True(Reader.Wait(10000))
        End Using
        Assert.Equal("[PROGRESS]10[PROGRESS]20[ERROR]:No fue posible conectar con las bases de datos de este proyecto.", Received.ToString)
    End Sub

End Class
