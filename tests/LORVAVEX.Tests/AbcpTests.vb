Imports System.Reflection
Imports System.Windows.Forms
Imports LORVAVEX.ABCP_NET
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports Xunit

''' <summary>
''' ABCP (013) behind its licence check, which refuses here: users, positions and groups saved by
''' ABCP's own classes into the users database and their books, the systems and permissions screens,
''' and the menu options (BAA synchronises the books), on the SQL Server stand-in.
''' </summary>
Public Class AbcpTests
    Inherits KeepsSettingsAndUser

    Public Sub New()
        [GLOBAL].gUsuario = New Classes.CLS_USUARIO With {.ID = 1, .Iniciales = "ADM", .Nombre = "Administrador", .Login = "admin"}
    End Sub

    ''' <summary>
    ''' The shipped settings with the users, eBook and Welravia (menus) databases pointed at new
    ''' databases made by the suite's own creation scripts, as ABCP's Sub Main sets them past its
    ''' licence check. With Books, the eBook database holds the books that mirror users, positions and
    ''' groups.
    ''' </summary>
    Private Shared Function NewDatabases(ByVal Books As Boolean) As String
        Dim config As New CLS_Config99("Lorvavex")
        config.Read()
        ResetDatabases(config, True, "AbcpPass", "AbcpBook", "AbcpWelravia")
        config.DbPass = "AbcpPass"
        config.DbSystem = "AbcpBook"
        config.DbWelravia = "AbcpWelravia"
        config.CONN_STRING_SIST = config.WelraviaConnectionString
        config.CONN_STRING_PASS = config.PassConnectionString
        config.CONN_STRING_BOOK = config.SystemConnectionString
        config.CLAVE_SISTEMA = "ABCP"
        [GLOBAL].CONFIG = config
        SQLDisconectedSchema.ExecuteNonQuery(MINETRA.CoreFoundation.CHK_NET.DataLayer.ModGlobal.PassUpgradeScript, config.PassConnectionString, 999)
        SQLDisconectedSchema.ExecuteNonQuery(MINETRA.CoreFoundation.CHK_NET.DataLayer.ModGlobal.eBookCreateDatabaseScript, config.SystemConnectionString, 999)
        SQLDisconectedSchema.ExecuteNonQuery(MINETRA.CoreFoundation.CHK_NET.DataLayer.ModGlobal.WelraviaUpgradeScript, config.WelraviaConnectionString, 999)
        If Books Then MirrorBooks()
        Return config.PassConnectionString
    End Function

    ''' <summary>The books that mirror users (1), positions (2) and groups (3), with their header tables.</summary>
    Private Shared Sub MirrorBooks()
        Book(1, "TabPass_Sistema", "TabPass_ID int, INICPW nvarchar(6), NOMBREPW nvarchar(50), PUESTO int, NIVEL int, EMAIL nvarchar(30), CODIGO nvarchar(20), IDJEFE int, USAR_EMAIL int, [LOGIN] nvarchar(10)")
        Book(2, "TabPuess_Sistema", "TabPues_ID int, CVEPUESS nvarchar(6), DESPUESS nvarchar(50), NIVEL int")
        Book(3, "Groups_Sistema", "Group_ID int, GROUP_NAME nvarchar(50), GROUP_DESCRIPTION nvarchar(200), NIVEL int")
    End Sub

    Private Shared Sub Book(ByVal Id As Integer, ByVal Name As String, ByVal Columns As String)
        SqlHelper.ExecuteNonQuery("INSERT INTO dbCONF_BLOQ (DES_BLOQ, CVE_DOC, FHA_CREA, FOL_INIT, FOL_ACT, ESTATUS) VALUES ('" & Name & "', 1, GETDATE(), 1, 1, 'A'); " &
                                  "INSERT INTO dbMAESTRA (CVE_BLOQ, ID_DOC, TAB_ENC, TAB_DET) VALUES (" & Id & ", 1, 'dbENC" & Id & "', 'dbDET" & Id & "'); " &
                                  "CREATE TABLE dbENC" & Id & " (CVE_ENC numeric(9) IDENTITY PRIMARY KEY, CVE_BLOQ numeric(9), NUM_DOC numeric(9), FHA_ALTA datetime, FHA_CAMBIO datetime, " &
                                  "USUARIO nvarchar(50), ULTIMOUSR nvarchar(50), NUMDOCPADRE numeric(9), BLQPADRE numeric(9), " & Columns & ")", [GLOBAL].CONFIG.SystemConnectionString)
    End Sub

    Private Shared Function BookRows(ByVal Id As Integer) As DataTable
        Return SqlHelper.ExecuteDatatable("SELECT * FROM dbENC" & Id & " ORDER BY CVE_ENC", [GLOBAL].CONFIG.SystemConnectionString)
    End Function

    ''' <summary>
    ''' ABCP's MenuOptions (003 declares one of the same name), by reflection on ABCP.exe.
    ''' </summary>
    Private Shared Sub PerformOption(ByVal Code As String)
        Dim OptionsType As Type = GetType(CLS_USUARIO).Assembly.GetType("LORVAVEX.MenuOptions", True)
        Dim Options As Object = Activator.CreateInstance(OptionsType, Code)
        OptionsType.GetMethod("PerformOption").Invoke(Options, Nothing)
    End Sub

    Private Shared Function NewPosition(ByVal Clave As String, ByVal Descripcion As String) As Integer
        Return New CLS_POSITION With {.Clave = Clave, .Descripcion = Descripcion, .Nivel = 99, .Lunes = True}.Insert()
    End Function

    Private Shared Function NewGroup(ByVal Clave As String, ByVal Descripcion As String) As Integer
        Return New CLS_GROUP With {.Clave = Clave, .Descripcion = Descripcion, .Nivel = 99, .Viernes = True}.Insert()
    End Function

    ''' <summary>A position saved by ABCP's class gets its row and its copy in the positions book; one updated keeps its permissions on its own id.</summary>
    <Fact>
    Public Sub Position_Inserted_IsStoredAndCopiedToItsBook()
        Dim cs As String = NewDatabases(True)
        Dim Id As Integer = NewPosition("VEN", "Ventas")

        Assert.True(Id > 0)
        Dim Read As CLS_POSITION = CLS_POSITION.GetPuestoByClave("VEN")
        Assert.Equal(Id, Read.ID)
        Assert.Equal("Ventas", Read.Descripcion)
        Assert.True(Read.Lunes AndAlso Not Read.Martes)
        Dim Copy As DataRow = BookRows(2).Rows.Cast(Of DataRow).Single
        Assert.Equal(Id, CInt(Copy("TabPues_ID")))
        Assert.Equal("VEN", Copy("CVEPUESS").ToString)

        ' A second position, updated with a permission, keeps it on its own id.
        Dim OtherId As Integer = NewPosition("ADM", "Administración")
        Dim Other As CLS_POSITION = CLS_POSITION.GetPuestoByClave("ADM")
        Other.Permisos.Sistema = "1"
        Other.Permisos(3) = True
        Assert.Equal(1, Other.Update())
        Assert.Equal(OtherId, CInt(SqlHelper.ExecuteScalar("SELECT CVEPUES FROM dbROLPERMIT WHERE PERMISO = 3", cs)))
    End Sub

    ''' <summary>A group saved by ABCP's class gets its row and its copy in the groups book; one updated keeps its permissions on its own id.</summary>
    <Fact>
    Public Sub Group_Inserted_IsStoredAndCopiedToItsBook()
        Dim cs As String = NewDatabases(True)
        Dim Id As Integer = NewGroup("CAJA", "Cajeros")

        Assert.True(Id > 0)
        Dim Read As CLS_GROUP = CLS_GROUP.GetGroupByCode("CAJA")
        Assert.Equal(Id, Read.ID)
        Assert.Equal("Cajeros", Read.Descripcion)
        Assert.True(Read.Viernes AndAlso Not Read.Lunes)
        Dim Copy As DataRow = BookRows(3).Rows.Cast(Of DataRow).Single
        Assert.Equal(Id, CInt(Copy("Group_ID")))
        Assert.Equal("CAJA", Copy("GROUP_NAME").ToString)

        ' A second group, updated with a permission, keeps it on its own id.
        Dim OtherId As Integer = NewGroup("VIP", "Clientes")
        Dim Other As CLS_GROUP = CLS_GROUP.GetGroupByCode("VIP")
        Other.Permisos.Sistema = "1"
        Other.Permisos(3) = True
        Assert.Equal(1, Other.Update())
        Assert.Equal(OtherId, CInt(SqlHelper.ExecuteScalar("SELECT GROUP_ID FROM dbGROUPPERMIT WHERE PERMISO = 3", cs)))
    End Sub

    ''' <summary>
    ''' A system saved on the systems screen (a key never saved can't be deleted), a permission of it on the permissions
    ''' screen, then a user of a position and a group saved by ABCP's class with that permission
    ''' granted: the user signs in, is read back with position and group, holds the permission and
    ''' is in the users book.
    ''' </summary>
    <Fact>
    Public Sub User_WithPositionGroupAndASystemPermission_SignsInAndHoldsThePermission()
        Dim cs As String = NewDatabases(True)
        Using Systems As New PC160010
            Systems.Show()
            Find(Systems, "txtClave").Text = "ABCP"
            Find(Systems, "txtNombre").Text = "Control de accesos"
            Assert.Equal({"Registro actualizado"}, MessagesOf(Sub() CType(Find(Systems, "btnGrabar"), Button).PerformClick()))
            ' Deleting a key that was never saved says so.
            Find(Systems, "txtClave").Text = "XYZ"
            Find(Systems, "txtNombre").Text = "Sin guardar"
            Assert.Equal({"¿Desea eliminar el registro?", "No existe el registro"}, MessagesOf(Sub() CType(Find(Systems, "btnBorrar"), Button).PerformClick(), DialogResult.Yes))
        End Using
        Dim SystemId As Integer = Classes.CLS_SISTEMA.GetSistemaId("ABCP", cs)
        Assert.True(SystemId > 0)
        Using Permissions As New PC150010
            Permissions.Show()
            Find(Permissions, "txtPermiso").Text = "5"
            Find(Permissions, "txtDescripcion").Text = "Alta de usuarios"
            Assert.Equal({"Registro actualizado"}, MessagesOf(Sub() CType(Find(Permissions, "btnGrabar"), Button).PerformClick()))
        End Using
        Assert.Equal("Alta de usuarios", SqlHelper.ExecuteScalar("SELECT DESPERMIT FROM dbPERMISOS WHERE CVESIST = " & SystemId & " AND PERMISO = 5", cs).ToString)

        Dim User As New CLS_USUARIO With {.Iniciales = "ANB", .Nombre = "Ana Beltrán", .Login = "ANA", .Password = "CLAVE1",
                                          .Puesto = NewPosition("VEN", "Ventas"), .GroupId = NewGroup("CAJA", "Cajeros")}
        User.Permisos.Sistema = CStr(SystemId)
        User.Permisos(5) = True
        Dim Id As Integer = User.Insert()

        Assert.True(Id > 0)
        Assert.True(Classes.CLS_USUARIO.ExistUsuario_("ANA", "CLAVE1"))
        Dim Read As CLS_USUARIO = CLS_USUARIO.GetUsuarioByLogin_("ANA")
        Assert.Equal("Ana Beltrán", Read.Nombre)
        Assert.Equal("VEN", Read.PositionCode)
        Assert.Equal("CAJA", Read.GroupCode)
        Assert.True(Read.Permisos(5))
        Assert.True(Classes.CLS_PERMISOS.GetPermissions("ANA", "ABCP", cs)(5))
        Assert.False(Classes.CLS_PERMISOS.GetPermissions("ANA", "ABCP", cs)(4))
        Assert.Equal(Id, CInt(BookRows(1).Rows.Cast(Of DataRow).Single()("TabPass_ID")))
    End Sub

    ''' <summary>The administrator that a new project's set-up creates signs in with the password as typed.</summary>
    <Fact>
    Public Sub AdminUser_CreatedWithAQuoteInItsPassword_SignsInWithIt()
        Dim cs As String = NewDatabases(False)
        Dim Id As Integer = New MINETRA.CoreFoundation.ABCP.BusinessLayer.CLS_User(cs).CreateAdminUser("Ana Beltrán", "ANB", "ana@lorvavex.mx", "ANA", "D'Angelo1")

        Assert.True(Id > 0)
        Assert.True(CLS_USUARIO.ExistUsuario_("ANA", "D'Angelo1"))
    End Sub

    ''' <summary>Option BAA copies every user, position and group that the books lack, once.</summary>
    <Fact>
    Public Sub OptionBAA_SynchronisesUsersPositionsAndGroupsIntoTheirBooks()
        NewDatabases(False)
        ' Saved while the books don't exist yet: each class saves its row, leaves the book alone and says nothing.
        Dim UserId As Integer
        Assert.Empty(MessagesOf(Sub() UserId = New CLS_USUARIO With {.Iniciales = "ANB", .Nombre = "Ana", .Login = "ANA", .Password = "X",
                                                                      .Puesto = NewPosition("VEN", "Ventas"), .GroupId = NewGroup("CAJA", "Cajeros")}.Insert()))
        Assert.True(UserId > 0)
        MirrorBooks()

        Assert.Equal({"Sincronizacion terminada"}, MessagesOf(Sub() PerformOption("BAA")))
        MessagesOf(Sub() PerformOption("baa "))

        Assert.Equal("ANA", BookRows(1).Rows.Cast(Of DataRow).Single()("LOGIN").ToString)
        Assert.Equal("VEN", BookRows(2).Rows.Cast(Of DataRow).Single()("CVEPUESS").ToString)
        Assert.Equal("CAJA", BookRows(3).Rows.Cast(Of DataRow).Single()("GROUP_NAME").ToString)
    End Sub

    ''' <summary>
    ''' Runs Action while every window it opens (screens and message boxes) is closed as soon as it
    ''' shows; returns the class names of the screens and the texts of the message boxes.
    ''' </summary>
    Private Shared Function WindowsOf(ByVal Action As Action) As (Screens As List(Of String), Messages As List(Of String))
        Dim Screens As New List(Of String), Messages As New List(Of String)
        Dim Before = Application.OpenForms.Cast(Of Form).ToList
        Using Closer As New Timer With {.Interval = 300}
            AddHandler Closer.Tick, Sub()
                                        For Each Window As Form In Application.OpenForms.Cast(Of Form).Except(Before).ToList
                                            If Window.GetType.Name = "MessageBoxForm" Then
                                                Messages.Add(CStr(Window.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Window)))
                                            ElseIf Window.Visible Then
                                                Screens.Add(Window.GetType.Name)
                                            Else
                                                Continue For
                                            End If
                                            Window.Close()
                                        Next
                                    End Sub
            Closer.Start()
            Action()
            Application.DoEvents()
        End Using
        Return (Screens, Messages)
    End Function

    ''' <summary>
    ''' The main window that Sub Main opens past its licence check; each ribbon entry opens
    ''' its screen (the systems, permissions and menu screens inside it), and the synchronisation says
    ''' it is done.
    ''' </summary>
    <Fact>
    Public Sub MainWindow_EachRibbonEntry_OpensItsScreen()
        SqlHelper.ExecuteNonQuery("INSERT INTO dbCONSIS99 (CVESIS99, DESSIS99) VALUES ('ABCP', 'Control de accesos')", NewDatabases(True))
        Using Main As New ABCP.Forms.xPWM100012
            Main.Show()
            Application.DoEvents()
            Dim Expected As New Dictionary(Of String, String) From {
                {"UserConfigBarButtonItem", "xPWC270010"}, {"SystemConfigBarButtonItem", "PC160010"}, {"PermissionsBarButtonItem", "PC150010"},
                {"PositionConfigBarButtonItem", "xPWC280010"}, {"GroupConfigBarButtonItem", "xPWC290010"}, {"MenuByUserBarButtonItem", "xESC120011"},
                {"MenuByPositionBarButtonItem", "xESC150011"}, {"MenuByGroupBarButtonItem", "xESC140011"}, {"UserBookSincronizationBarButtonItem", "Sincronizacion terminada"}}
            Dim Missed As New List(Of String)
            For Each Entry In Expected
                Dim Item = CType(Main.GetType.GetProperty(Entry.Key, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Main), DevExpress.XtraBars.BarButtonItem)
                Dim Opened = WindowsOf(Sub() Item.PerformClick())
                ' A screen opened inside the main window stays open until it is closed here.
                Dim Screens = Opened.Screens.Concat(Main.MdiChildren.Select(Function(Child) Child.GetType.Name)).ToList
                For Each Child As Form In Main.MdiChildren
                    Child.Close()
                Next
                If Not Screens.Concat(Opened.Messages).SequenceEqual({Entry.Value}) Then Missed.Add(String.Format("{0} opened [{1}], said [{2}]", Entry.Key, String.Join(", ", Screens), String.Join(" | ", Opened.Messages)))
            Next
            Assert.True(Missed.Count = 0, String.Join(Environment.NewLine, Missed))
        End Using
    End Sub

    ''' <summary>
    ''' ABCP's users screen: "Resumen de permisos" on a user whose login differs from her initials
    ''' opens the summary of that user.
    ''' </summary>
    <Fact>
    Public Sub MainWindow_UsersScreen_PermissionSummaryShowsTheFocusedUser()
        NewDatabases(True)
        Assert.True(New CLS_USUARIO With {.Iniciales = "ANB", .Nombre = "Ana", .Login = "ANA", .Password = "X", .Puesto = NewPosition("VEN", "Ventas"), .GroupId = NewGroup("CAJA", "Cajeros")}.Insert() > 0)
        Dim Shown As String = Nothing
        Using Main As New ABCP.Forms.xPWM100012
            Main.Show()
            Application.DoEvents()
            Dim Users = CType(Main.GetType.GetProperty("UserConfigBarButtonItem", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Main), DevExpress.XtraBars.BarButtonItem)
            Assert.Equal({"xPWC270010", "xPWC180011"}, MainProgramTests.ScreensOpenedBy(Main, Sub() Users.PerformClick(), New Dictionary(Of String, Action(Of Form)) From {
                {"xPWC270010", Sub(Screen) CType(Screen.GetType.GetProperty("ResumnPBarButtonItem", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Screen), DevExpress.XtraBars.BarButtonItem).PerformClick()},
                {"xPWC180011", Sub(Dialog) Shown = Find(Dialog, "lblInitials").Text}}))
        End Using
        Assert.Equal("ANB", Shown)
    End Sub

    ''' <summary>
    ''' ABCP's main window: its "B. Permisos de Menu" items "A. Por Usuario", "B. Por Puesto" and
    ''' "C. Por Grupo" open their screens inside it, where a user's, a position's and a group's permission to
    ''' a menu option is ticked and saved; the user's screen, reopened once the position and the group hold
    ''' permissions, loads them with no error and saves again.
    ''' </summary>
    <Fact>
    Public Sub MainWindow_MenuPermissionItems_SaveTheirPermissionsInsideIt()
        NewDatabases(True)
        Dim ItemId As Integer = CInt(SqlHelper.ExecuteScalar("INSERT INTO dbNIVMEN00 (IDPADRE00, CLAVES00, OPCION00, ACTIVA00, SISTEM00) VALUES (0, '01', 'Tarifas', 1, 1); SELECT SCOPE_IDENTITY()", [GLOBAL].CONFIG.WelraviaConnectionString))
        Assert.True(New CLS_USUARIO With {.Iniciales = "ANB", .Nombre = "Ana", .Login = "ANA", .Password = "X", .Puesto = NewPosition("VEN", "Ventas"), .GroupId = NewGroup("CAJA", "Cajeros")}.Insert() > 0)
        Dim Entries = {("MenuByUserBarButtonItem", "InicialesTextEdit", "ANB"), ("MenuByPositionBarButtonItem", "txtIniciales", "VEN"), ("MenuByGroupBarButtonItem", "txtIniciales", "CAJA"), ("MenuByUserBarButtonItem", "InicialesTextEdit", "ANB")}
        Using Main As New ABCP.Forms.xPWM100012
            Main.Show()
            Application.DoEvents()
            For Each Entry In Entries
                CType(Main.GetType.GetProperty(Entry.Item1, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Main), DevExpress.XtraBars.BarButtonItem).PerformClick()
                Dim Screen As Form = Main.MdiChildren.Single
                ' The code typed, then the box left: the screen loads its permissions.
                Dim Code As Control = Find(Screen, Entry.Item2)
                Code.Text = Entry.Item3
                Assert.Empty(MessagesOf(Sub()
                                            For Each Raised In {"OnLeave", "OnLostFocus"}
                                                GetType(Control).GetMethod(Raised, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Code, {EventArgs.Empty})
                                            Next
                                        End Sub))
                CType(Find(Screen, "treeMenu"), TreeView).Nodes(0).Nodes(0).Checked = True
                Dim Save = CType(Screen.GetType.GetProperty("SaveBarButtonItem", BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public).GetValue(Screen), DevExpress.XtraBars.BarButtonItem)
                Assert.Equal({"Permisivos actualizados"}, MessagesOf(Sub() Save.PerformClick()))
                Screen.Close()
            Next
        End Using
        For Each Saved In {"dbPERMITMENU WHERE INICPW = 'ANB'", "dbPPOSITIONMENU WHERE CVEPUESS = 'VEN'", "dbGROUPMENU WHERE GROUP_NAME = 'CAJA'"}
            Assert.True(CBool(SqlHelper.ExecuteScalar("SELECT permiso FROM " & Saved & " AND ID_ITEM = " & ItemId, [GLOBAL].CONFIG.WelraviaConnectionString)), Saved)
        Next
    End Sub

    ''' <summary>
    ''' ABCP's start cannot read a licence: it says so, and once that is acknowledged it opens
    ''' CHK_NET.exe of its own folder and ends.
    ''' </summary>
    <Fact>
    Public Sub Start_WithoutLicence_SaysSoThenOpensChkNetAndEnds()
        Assert.EndsWith(" " & IO.Path.Combine(Application.StartupPath, "CHK_NET.exe"), MainProgramTests.ChkNetOpenedAfterTheLicenceWarning("ABCP.exe"))
    End Sub

    ''' <summary>
    ''' ABCP started from a copy of the programs' folder, whose settings name the project's
    ''' licence and whose licence record (written through CHK_NET's CLS_LocalLicense) was last verified
    ''' seven months ago: the licence service refuses it, so the start says that over six months have
    ''' passed, opens CHK_NET and ends without its main window, as LORVAVEX.exe's and eBOOK.exe's starts do.
    ''' </summary>
    <Fact>
    Public Sub Start_LicenceLastVerifiedOverSixMonthsAgo_TheServiceRefuses_OpensChkNetAndEnds()
        NewDatabases(False)
        Dim Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "AbcpTests.Start")
        IO.Directory.CreateDirectory(Folder)
        For Each Name As String In IO.Directory.GetFiles(Application.StartupPath)
            IO.File.Copy(Name, IO.Path.Combine(Folder, IO.Path.GetFileName(Name)), True)
        Next
        With [GLOBAL].CONFIG
            .LicenseSerial = "AAAA-BBBB-CCCC-DDDD" : .LicenseCode = "7" : .LicenseObjectId = "AbcpTests"
            .ConfigFileName = IO.Path.Combine(Folder, "Lorvavex.sys")
            .Save()
        End With
        Call New MINETRA.CoreFoundation.Chk_Net.BusinessLayer.CLS_LocalLicense().Save(New MINETRA.CoreFoundation.CHK_NET.EntityObjects.CLS_LocalLicenseInfo With {
            .LicenseId = 7, .LicenseCode = "AbcpTests", .ExpirationDate = Date.Today.AddYears(1), .LastVerification = Date.Today.AddMonths(-7), .MaxProjects = 3, .MaxUsers = 10, .ProjectId = 1})
        ' The record is read, so the warning is not the one of a licence that can't be read.
        Assert.True(New Classes.CLS_LIC_LOCAL With {.ConnectionString = [GLOBAL].CONFIG.SystemConnectionString}.ReadLicInfo("AbcpTests"))

        Assert.EndsWith(" " & IO.Path.Combine(Folder, "CHK_NET.exe"), MainProgramTests.ChkNetOpenedAfterTheLicenceWarning(IO.Path.Combine(Folder, "ABCP.exe")))
    End Sub

    ''' <summary>A code that ABCP doesn't know opens nothing and says so.</summary>
    <Fact>
    Public Sub UnknownOption_OpensNothingAndSaysSo()
        Assert.Equal({"La opción especificada no es una opción válida para el programa."}, MessagesOf(Sub() PerformOption("ZZ")))
    End Sub

End Class
