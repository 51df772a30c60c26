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
    Implements IDisposable

    Private Const TestDatabase As String = "WinForms2Tests"
    Private ReadOnly m_Config As CLS_Config99 = [GLOBAL].CONFIG
    Private ReadOnly m_User As Classes.CLS_USUARIO = [GLOBAL].gUsuario

    Public Sub Dispose() Implements IDisposable.Dispose
        [GLOBAL].CONFIG = m_Config
        [GLOBAL].gUsuario = m_User
    End Sub

    ''' <summary>The shipped settings with the Welravia database pointed at a new, empty database.</summary>
    Private Shared Function NewWelraviaDatabase() As String
        Dim config As New CLS_Config99("Lorvavex")
        config.Read()
        Try
            SqlHelper.DropDatabase(config.Server, config.Username, config.Password, TestDatabase)
        Catch ex As Exception
        End Try
        SqlHelper.CreateDatabase(config.Server, config.Username, config.Password, TestDatabase)
        config.DbWelravia = TestDatabase
        [GLOBAL].CONFIG = config
        Return config.WelraviaConnectionString
    End Function

    ''' <summary>
    ''' The shipped settings with the users database pointed at a new database made by the suite's own
    ''' script, as ABCP sets it past its licence check.
    ''' </summary>
    Private Shared Function NewUsersDatabase() As String
        Dim config As New CLS_Config99("Lorvavex")
        config.Read()
        Try
            SqlHelper.DropDatabase(config.Server, config.Username, config.Password, TestDatabase)
        Catch ex As Exception
        End Try
        SqlHelper.CreateDatabase(config.Server, config.Username, config.Password, TestDatabase)
        config.DbPass = TestDatabase
        config.CONN_STRING_PASS = config.PassConnectionString
        config.CLAVE_SISTEMA = "ABCP"
        [GLOBAL].CONFIG = config
        SQLDisconectedSchema.ExecuteNonQuery(LORVAVEX.MINETRA.CoreFoundation.CHK_NET.DataLayer.ModGlobal.PassUpgradeScript, config.PassConnectionString, 999)
        Return config.PassConnectionString
    End Function

    Private Shared Function Find(ByVal Screen As Control, ByVal Name As String) As Control
        Return Screen.Controls.Find(Name, True).Single
    End Function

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
    ''' J08: the menu permissions of a user are saved for every item under the root, nested ones
    ''' included, and saving again updates the user's rows instead of adding new ones.
    ''' </summary>
    <Fact>
    Public Sub MenuPermissions_OfAUser_AreSavedForEveryItem_AndUpdatedOnTheNextSave()
        Dim cs As String = NewWelraviaDatabase()
        SqlHelper.ExecuteNonQuery("CREATE TABLE dbPERMITMENU (ID numeric(18,0) IDENTITY(1,1) NOT NULL PRIMARY KEY, INICPW nvarchar(10) NULL, ID_ITEM numeric(18,0) NULL, permiso bit NULL)", cs)
        Dim User As New Classes.CLS_USUARIO With {.Iniciales = "ABC"}
        Dim Permitions As New LORVAVEX.MINETRA.WinForms.Welravia.CLS_MenuPermitions()

        Assert.True(Permitions.SetMenuPermitions(User, MenuTree((10, True), (11, False))))
        Assert.True(Permitions.SetMenuPermitions(User, MenuTree((10, False), (11, True))))

        Dim Rows = SqlHelper.ExecuteDatatable("SELECT INICPW, ID_ITEM, permiso FROM dbPERMITMENU ORDER BY ID_ITEM", cs).Rows.Cast(Of DataRow).
            Select(Function(r) $"{r("INICPW")} {CInt(r("ID_ITEM"))} {CBool(r("permiso"))}").ToList()
        Assert.Equal({"ABC 10 False", "ABC 11 True"}, Rows)
    End Sub

    ''' <summary>
    ''' J19: a group typed on the group screen (xPWC170011) is saved with its level, days and hours,
    ''' and the groups screen (xPWC290010) lists it.
    ''' </summary>
    <Fact>
    Public Sub Group_SavedOnItsScreen_IsStored_AndListedOnTheGroupsScreen()
        NewUsersDatabase()
        [GLOBAL].gUsuario = New Classes.CLS_USUARIO With {.ID = 1, .Iniciales = "ADM", .Nombre = "Administrador", .Login = "admin"}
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
    ''' J17: the user screen (xPWC100011) opened on a user's initials shows that user; a changed name
    ''' and level are saved, and the summary of the user's permissions (xPWC180011) follows.
    ''' </summary>
    <Fact>
    Public Sub User_OpenedByItsInitials_IsEditedAndSaved_ThenItsPermissionSummaryOpens()
        NewUsersDatabase()
        [GLOBAL].gUsuario = New Classes.CLS_USUARIO With {.ID = 1, .Iniciales = "ADM", .Nombre = "Administrador", .Login = "admin"}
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

End Class
