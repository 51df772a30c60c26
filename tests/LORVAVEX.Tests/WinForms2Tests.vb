Imports System.Windows.Forms
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports Xunit

''' <summary>
''' Jobs of 001's ABCP, Welravia, CRM, Schedule and Common screens, run through their own code
''' against the SQL Server stand-in.
''' </summary>
Public Class WinForms2Tests
    Inherits KeepsSettingsAndUser

    Private Const PassDatabase As String = "WinForms2Pass"
    Private Const WelraviaDatabase As String = "WinForms2Welravia"
    Private Const BookDatabase As String = "WinForms2Book"

    ''' <summary>
    ''' The shipped settings with the users and Welravia databases pointed at new databases made by the
    ''' suite's own scripts, as ABCP and the desktop set them past their licence checks.
    ''' </summary>
    Private Shared Sub NewDatabases()
        Dim config As New CLS_Config99("Lorvavex")
        config.Read()
        ResetDatabases(config, True, PassDatabase, WelraviaDatabase)
        config.DbPass = PassDatabase
        config.DbWelravia = WelraviaDatabase
        config.CONN_STRING_PASS = config.PassConnectionString
        config.CLAVE_SISTEMA = "ABCP"
        [GLOBAL].CONFIG = config
        [GLOBAL].gUsuario = New Classes.CLS_USUARIO With {.ID = 1, .Iniciales = "ADM", .Nombre = "Administrador", .Login = "admin"}
        SQLDisconectedSchema.ExecuteNonQuery(LORVAVEX.MINETRA.CoreFoundation.CHK_NET.DataLayer.ModGlobal.PassUpgradeScript, config.PassConnectionString, 999)
        SQLDisconectedSchema.ExecuteNonQuery(LORVAVEX.MINETRA.CoreFoundation.CHK_NET.DataLayer.ModGlobal.WelraviaUpgradeScript, config.WelraviaConnectionString, 999)
    End Sub

    ''' <summary>The eBook database of the project pointed at a new database made by the suite's own script.</summary>
    Private Shared Sub NewBookDatabase()
        Dim config As CLS_Config99 = [GLOBAL].CONFIG
        ResetDatabases(config, True, BookDatabase)
        config.DbSystem = BookDatabase
        config.CONN_STRING_BOOK = config.SystemConnectionString
        SQLDisconectedSchema.ExecuteNonQuery(LORVAVEX.MINETRA.CoreFoundation.CHK_NET.DataLayer.ModGlobal.eBookCreateDatabaseScript, config.SystemConnectionString, 999)
    End Sub

    ''' <summary>A component of a screen (a bar item, a grid view), by the name the designer gives it.</summary>
    Private Shared Function Part(Of T)(ByVal Screen As Object, ByVal Name As String) As T
        Return CType(Screen.GetType.GetProperty(Name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).GetValue(Screen, Nothing), T)
    End Function

    ''' <summary>Runs Action while every message box it opens is read and closed, and every other dialog closed; returns their texts ([name] for a dialog).</summary>
    Private Shared Function MessagesOf(ByVal Action As Action) As List(Of String)
        Dim Messages As New List(Of String)
        Using Closer As New Timer With {.Interval = 200}
            AddHandler Closer.Tick, Sub()
                                        For Each Box As Form In Application.OpenForms.Cast(Of Form).ToList
                                            If Box.GetType.Name = "MessageBoxForm" Then
                                                Messages.Add(CStr(Box.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Box)))
                                                Box.Close()
                                            ElseIf Box.Modal Then
                                                Messages.Add("[" & Box.Name & "]")
                                                Box.Close()
                                            End If
                                        Next
                                    End Sub
            Closer.Start()
            Action()
            Application.DoEvents()
        End Using
        Return Messages
    End Function

    ''' <summary>A menu tree as the permission screens build it: every node's Tag is its menu item id.</summary>
    Private Shared Function MenuTree(ParamArray Items() As (Id As Integer, Checked As Boolean)) As TreeView
        Dim Tree As New TreeView()
        Dim Root = Tree.Nodes.Add("Menú")
        Dim Parent As TreeNode = Root
        For Each Item In Items
            Dim Node = Parent.Nodes.Add(CStr(Item.Id))
            Node.Tag = Item.Id
            Node.Checked = Item.Checked
            Parent = Node
        Next
        Return Tree
    End Function

    ''' <summary>
    ''' The menu permissions of a user are saved for every item under the root, nested ones
    ''' included, and saving again updates the user's rows instead of adding new ones.
    ''' </summary>
    <Fact>
    Public Sub MenuPermissions_OfAUser_AreSavedForEveryItem_AndUpdatedOnTheNextSave()
        NewDatabases()
        Dim User As New Classes.CLS_USUARIO With {.Iniciales = "ABC"}
        Dim Permitions As New LORVAVEX.MINETRA.WinForms.Welravia.CLS_MenuPermitions()

        Assert.True(Permitions.SetMenuPermitions(User, MenuTree((10, True), (11, False))))
        Assert.True(Permitions.SetMenuPermitions(User, MenuTree((10, False), (11, True))))

        Dim Rows = SqlHelper.ExecuteDatatable("SELECT INICPW, ID_ITEM, permiso FROM dbPERMITMENU ORDER BY ID_ITEM", [GLOBAL].CONFIG.WelraviaConnectionString).Rows.Cast(Of DataRow).
            Select(Function(r) $"{r("INICPW")} {CInt(r("ID_ITEM"))} {CBool(r("permiso"))}").ToList()
        Assert.Equal({"ABC 10 False", "ABC 11 True"}, Rows)
    End Sub

    ''' <summary>
    ''' A group typed on the group screen (xPWC170011) is saved with its level, days and hours,
    ''' and the groups screen (xPWC290010) lists it.
    ''' </summary>
    <Fact>
    Public Sub Group_SavedOnItsScreen_IsStored_AndListedOnTheGroupsScreen()
        NewDatabases()
        Using Screen As New LORVAVEX.MINETRA.WinForms.ABCP.Forms.xPWC170011()
            Screen.Show()
            Application.DoEvents()
            Find(Screen, "txtClave").Text = "CAJA"
            Find(Screen, "txtDescripcion").Text = "Cajeros"
            CType(Find(Screen, "chkLevel"), CheckBox).Checked = False
            CType(Find(Screen, "chkDia0"), CheckBox).Checked = False
            Assert.Equal({"La información ha sido actualizada."}, MessagesOf(Sub() Part(Of DevExpress.XtraBars.BarItem)(Screen, "SaveBarButtonItem").PerformClick()))
        End Using

        Dim Saved = Classes.CLS_GROUP.GetGroupByCode_("CAJA")
        Assert.Equal("Cajeros", Saved.Descripcion)
        Assert.Equal(99, Saved.Nivel)
        Assert.True(Saved.Viernes AndAlso Not Saved.Lunes)

        Using Groups As New LORVAVEX.MINETRA.WinForms.ABCP.Forms.xPWC290010()
            Groups.Show()
            Application.DoEvents()
            Dim Rows = CType(CType(Find(Groups, "GruposGridControl"), DevExpress.XtraGrid.GridControl).DataSource, DataTable).Rows
            Assert.Equal("CAJA", Rows.Cast(Of DataRow).Single()("GROUP_NAME").ToString)
        End Using
    End Sub

    ''' <summary>
    ''' The user screen (xPWC100011) opened on a user's initials shows that user; a changed name
    ''' and level are saved, and the summary of the user's permissions (xPWC180011) follows.
    ''' </summary>
    <Fact>
    Public Sub User_OpenedByItsInitials_IsEditedAndSaved_ThenItsPermissionSummaryOpens()
        NewDatabases()
        Dim Puesto As Integer = New Classes.CLS_PUESTO With {.Clave = "VEN", .Descripcion = "Ventas", .Nivel = 99}.Insert()
        Dim Grupo As Integer = New Classes.CLS_GROUP With {.Clave = "CAJA", .Descripcion = "Cajeros", .Nivel = 99}.Insert()
        Dim Id As Integer = New Classes.CLS_USUARIO With {.Iniciales = "ANB", .Nombre = "Ana", .Login = "ANA", .Password = "CLAVE1", .Correo = "ana@example.com",
                                                          .Nivel = 99, .Puesto = Puesto, .GroupId = Grupo}.Insert()

        Using Screen As New LORVAVEX.MINETRA.WinForms.ABCP.Forms.xPWC100011() With {.UserInitialsParm = "ANB"}
            Screen.Show()
            Application.DoEvents()
            Assert.Equal("Ana", Find(Screen, "txtNombre").Text)
            Assert.Equal("ana@example.com", Find(Screen, "txtMail").Text)
            Find(Screen, "txtNombre").Text = "Ana Beltrán"
            CType(Find(Screen, "chkLevel"), CheckBox).Checked = True
            Assert.Equal({"La información ha sido actualizada. A continuación se presentará un resumen de sus permisivos.", "[xPWC180011]"},
                         MessagesOf(Sub() Part(Of DevExpress.XtraBars.BarItem)(Screen, "SaveBarButtonItem").PerformClick()))
        End Using

        Dim Saved = Classes.CLS_USUARIO.GetUsuaurioByIniciales_("ANB")
        Assert.Equal(Id, Saved.ID)
        Assert.Equal("Ana Beltrán", Saved.Nombre)
        Assert.Equal(1, Saved.Nivel)
        Assert.Equal("CLAVE1", Saved.Password)
        Assert.Equal(Puesto, Saved.Puesto)
    End Sub

    ''' <summary>
    ''' The menu permissions screen of groups (xESC140011) opened on a group shows the menu with
    ''' that group's grants; ticking an entry ticks its sub-entries, and saving stores the whole tree.
    ''' </summary>
    <Fact>
    Public Sub GroupMenuPermissions_ShowTheGrants_AndSaveTheTickedTree()
        NewDatabases()
        Dim cs As String = [GLOBAL].CONFIG.WelraviaConnectionString
        Assert.True(New Classes.CLS_GROUP With {.Clave = "CAJA", .Descripcion = "Cajeros"}.Insert() > 0)
        SqlHelper.ExecuteNonQuery("INSERT INTO dbNIVMEN00 (IDPADRE00, CLAVES00, OPCION00, ACTIVA00) VALUES (0, 'A', 'Ventas', 1), (1, 'A1', 'Facturas', 1), (0, 'B', 'Compras', 1); " &
                                  "INSERT INTO dbGROUPMENU (GROUP_NAME, ID_ITEM, permiso) VALUES ('CAJA', 3, 1)", cs)

        Using Screen As New LORVAVEX.MINETRA.WinForms.Welravia.Forms.xESC140011() With {.suggestedUser = "caja "}
            Screen.Show()
            Application.DoEvents()
            Dim Tree = CType(Find(Screen, "treeMenu"), TreeView)
            Dim Root = Tree.Nodes(0)
            Assert.Equal({"Ventas False", "Compras True"}, Root.Nodes.Cast(Of TreeNode).Select(Function(n) $"{n.Text} {n.Checked}"))
            Assert.Equal("Cajeros", Find(Screen, "DescrTextEdit").Text)

            Root.Nodes(0).Checked = True
            Root.Nodes(1).Checked = False
            Assert.True(Root.Nodes(0).Nodes(0).Checked)
            Assert.Equal({"Permisivos actualizados"}, MessagesOf(Sub() Part(Of DevExpress.XtraBars.BarItem)(Screen, "SaveBarButtonItem").PerformClick()))
            ' A group typed after the save but never looked up saves nothing over the saved one.
            Find(Screen, "txtIniciales").Text = "VENTAS"
            Assert.Contains("Indique Clave de Grupo", MessagesOf(Sub() Part(Of DevExpress.XtraBars.BarItem)(Screen, "SaveBarButtonItem").PerformClick()))
            Find(Screen, "txtIniciales").Text = ""
        End Using

        Dim Rows = SqlHelper.ExecuteDatatable("SELECT GROUP_NAME, ID_ITEM, permiso FROM dbGROUPMENU ORDER BY ID_ITEM", cs).Rows.Cast(Of DataRow).
            Select(Function(r) $"{r("GROUP_NAME")} {CInt(r("ID_ITEM"))} {CBool(r("permiso"))}").ToList()
        Assert.Equal({"CAJA 1 True", "CAJA 2 True", "CAJA 3 False"}, Rows)
    End Sub

    ''' <summary>
    ''' The menu permissions screen of users (xESC120011) opened on a user saves the ticked tree
    ''' for that user; initials typed after the save but never looked up save nothing.
    ''' </summary>
    <Fact>
    Public Sub UserMenuPermissions_SaveTheTickedTree_AndNothingForInitialsNotLookedUp()
        NewDatabases()
        Dim cs As String = [GLOBAL].CONFIG.WelraviaConnectionString
        Dim Puesto As Integer = New Classes.CLS_PUESTO With {.Clave = "VEN", .Descripcion = "Ventas", .Nivel = 99}.Insert()
        Dim Grupo As Integer = New Classes.CLS_GROUP With {.Clave = "CAJA", .Descripcion = "Cajeros", .Nivel = 99}.Insert()
        Call New Classes.CLS_USUARIO With {.Iniciales = "ANB", .Nombre = "Ana", .Login = "ANA", .Password = "CLAVE1", .Nivel = 99, .Puesto = Puesto, .GroupId = Grupo}.Insert()
        SqlHelper.ExecuteNonQuery("INSERT INTO dbNIVMEN00 (IDPADRE00, CLAVES00, OPCION00, ACTIVA00) VALUES (0, 'A', 'Ventas', 1), (0, 'B', 'Compras', 1)", cs)

        Using Screen As New LORVAVEX.MINETRA.WinForms.Welravia.Forms.xESC120011() With {.suggestedUser = "ANB"}
            Screen.Show()
            Application.DoEvents()
            CType(Find(Screen, "treeMenu"), TreeView).Nodes(0).Nodes(0).Checked = True
            Assert.Equal({"Permisivos actualizados"}, MessagesOf(Sub() Part(Of DevExpress.XtraBars.BarItem)(Screen, "SaveBarButtonItem").PerformClick()))
            Find(Screen, "InicialesTextEdit").Text = "XYZ"
            Assert.Contains("Usuario no registrado.", MessagesOf(Sub() Part(Of DevExpress.XtraBars.BarItem)(Screen, "SaveBarButtonItem").PerformClick()))
        End Using

        Dim Rows = SqlHelper.ExecuteDatatable("SELECT INICPW, ID_ITEM, permiso FROM dbPERMITMENU ORDER BY ID_ITEM", cs).Rows.Cast(Of DataRow).
            Select(Function(r) $"{r("INICPW").ToString.Trim} {CInt(r("ID_ITEM"))} {CBool(r("permiso"))}").ToList()
        Assert.Equal({"ANB 1 True", "ANB 2 False"}, Rows)
    End Sub

    ''' <summary>CRM option AB opens the client tree (xCRC190010); a code CRM doesn't know opens nothing and says so.</summary>
    <Fact>
    Public Sub CrmOptionAB_OpensTheClientTree_AndAnUnknownCodeSaysSo()
        NewDatabases()
        Assert.Equal({"[xCRC190010]"}, MessagesOf(Sub() Call New LORVAVEX.MINETRA.WinForms.CRM.MenuOptions(" ab").PerformOption()))
        Assert.Equal({"La opción especificada no es una opción válida para el programa."}, MessagesOf(Sub() Call New LORVAVEX.MINETRA.WinForms.CRM.MenuOptions("ZZ").PerformOption()))
    End Sub

    ''' <summary>
    ''' The schedule configurations screen (xSCC120010) of a project whose eBook database lacks the
    ''' schedule template asks for the table verification and lists nothing.
    ''' </summary>
    <Fact>
    Public Sub ScheduleConfigurations_WithoutTheScheduleTemplate_AskForTheTableVerification()
        NewDatabases()
        NewBookDatabase()

        Using Screen As New LORVAVEX.MINETRA.WinForms.Schedule.Forms.xSCC120010()
            Assert.Equal({"No se encontró la platilla de agenda. Favor de ejecutar la verificacion de tablas de Minetra."},
                         MessagesOf(Sub()
                                        Screen.Show()
                                        Application.DoEvents()
                                    End Sub))
            Assert.Null(CType(Find(Screen, "SchedulesGridControl"), DevExpress.XtraGrid.GridControl).DataSource)
        End Using
    End Sub

    ''' <summary>
    ''' eBOOK's code ABI (its ribbon's Configuración de Agenda) opens the schedule configurations
    ''' (xSCC120010) inside the main window, listing the system's agenda that the table verification installs.
    ''' </summary>
    <Fact>
    Public Sub ScheduleCode_OpensTheScheduleConfigurations_WithTheSystemAgenda()
        NewDatabases()
        NewBookDatabase()
        Call New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_InternalBook_StructVerification().ExecuteBookVerification()

        Using Main As New Form With {.IsMdiContainer = True}
            Main.Show()
            ' 003's MenuOptions, by reflection (013 declares a LORVAVEX.MenuOptions too), run as its main window runs it.
            Dim MenuOptions As Type = Type.GetType("LORVAVEX.MenuOptions, eBOOK", True)
            Dim Options As Object = Activator.CreateInstance(MenuOptions, "ABI")
            MenuOptions.GetProperty("ParentForm").SetValue(Options, Main)
            Assert.Empty(MessagesOf(Sub() MenuOptions.GetMethod("PerformOption").Invoke(Options, Nothing)))

            Dim Screen = Assert.IsType(Of LORVAVEX.MINETRA.WinForms.Schedule.Forms.xSCC120010)(Main.MdiChildren.Single())
            Dim Rows = CType(CType(Find(Screen, "SchedulesGridControl"), DevExpress.XtraGrid.GridControl).DataSource, IEnumerable(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo))
            Assert.Equal({"Agenda del Sistema"}, Rows.Select(Function(r) r.Name))
        End Using
    End Sub

End Class
