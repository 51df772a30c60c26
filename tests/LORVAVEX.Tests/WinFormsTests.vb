Imports System.Windows.Forms
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports Xunit

''' <summary>
''' Screens of 001 (WinForms) opened under Xvfb through their own code: the task-list log of
''' Welravia on a log in the SQL Server stand-in, the date dialog of the book capture, and a form of
''' the general status-bar kind.
''' </summary>
Public Class WinFormsTests
    Implements IDisposable

    Private Const TestDatabase As String = "WinFormsTests"
    Private ReadOnly m_Config As CLS_Config99 = [GLOBAL].CONFIG
    Private ReadOnly m_User As Classes.CLS_USUARIO = [GLOBAL].gUsuario

    Public Sub New()
        [GLOBAL].gUsuario = New Classes.CLS_USUARIO With {.ID = 3, .Iniciales = "PRU", .Nombre = "Usuario de Prueba", .Login = "prueba"}
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        [GLOBAL].CONFIG = m_Config
        [GLOBAL].gUsuario = m_User
    End Sub

    Private Shared Function Find(Of T As Control)(ByVal Parent As Control, ByVal Name As String) As T
        Return CType(Parent.Controls.Find(Name, True).Single(), T)
    End Function

    ''' <summary>The shipped settings with the Welravia database pointed at a new database holding the task-list log.</summary>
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
        SqlHelper.ExecuteNonQuery("CREATE TABLE dbTaskList_LOG (tasklist_id int, tasklist_name nvarchar(100), item_id int, item_desc nvarchar(200), " &
                                  "item_order int, event_type int, event_date datetime, event_desc nvarchar(200), event_result int, event_user nvarchar(50))",
                                  config.WelraviaConnectionString)
        Return config.WelraviaConnectionString
    End Function

    ''' <summary>J32: the log of a task list shows that list's events only, newest first, with date, step and user.</summary>
    <Fact>
    Public Sub TaskListLog_ShowsTheEventsOfItsList_NewestFirst()
        Dim cs As String = NewWelraviaDatabase()
        SqlHelper.ExecuteNonQuery("INSERT INTO dbTaskList_LOG (tasklist_id, tasklist_name, item_id, event_date, event_desc, event_user) VALUES " &
                                  "(7, 'Cierre', 1, '2024-03-01T09:15:00', 'Inicio de la lista', 'ABC'), " &
                                  "(7, 'Cierre', 2, '2024-03-01T10:40:00', 'Paso 2 terminado', 'XYZ'), " &
                                  "(8, 'Otra', 1, '2024-03-02T08:00:00', 'De otra lista', 'ABC')", cs)

        Using Log As New LORVAVEX.MINETRA.WinForms.Welravia.SC280020 With {.TaskList_Id = 7}
            Log.Show()
            Application.DoEvents()
            Dim Entries = Find(Of ListBox)(Log, "lstLog").Items.Cast(Of Object).Select(Function(i) i.ToString()).ToList()

            Assert.Equal({"01/03/2024 10:40 Paso 2 terminado Usuario: XYZ", "01/03/2024 09:15 Inicio de la lista Usuario: ABC"}, Entries)
        End Using
    End Sub

    ''' <summary>A list with no events opens with an empty log.</summary>
    <Fact>
    Public Sub TaskListLog_OfAListWithoutEvents_IsEmpty()
        NewWelraviaDatabase()
        Using Log As New LORVAVEX.MINETRA.WinForms.Welravia.SC280020 With {.TaskList_Id = 99}
            Log.Show()
            Application.DoEvents()
            Assert.Empty(Find(Of ListBox)(Log, "lstLog").Items)
        End Using
    End Sub

    ''' <summary>J41: the date dialog of the capture names itself and the signed user on its status bar, and Escape closes it.</summary>
    <Fact>
    Public Sub DateDialog_ShowsItsNameAndUser_AndEscapeClosesIt()
        Dim Dialog As New LORVAVEX.MINETRA.WinForms.frm_Fecha()
        Dialog.Show()
        Application.DoEvents()
        Dim Status = Dialog.Controls.OfType(Of StatusStrip)().SelectMany(Function(s) s.Items.Cast(Of ToolStripItem)).ToDictionary(Function(i) i.Name, Function(i) i.Text)
        Assert.Equal("frm_Fecha", Status("tslFormName"))
        Assert.Equal("Usuario de Prueba", Status("tslUserName"))

        ' frm_eBook_Grl2 closes its dialogs on Escape (KeyPreview routes the key to the form).
        Dim KeyDown = GetType(LORVAVEX.MINETRA.WinForms.frm_eBook_Grl2).GetMethod("frm_eBook_Grl2_KeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        KeyDown.Invoke(Dialog, {Dialog, New KeyEventArgs(Keys.Escape)})
        Application.DoEvents()
        Assert.True(Dialog.IsDisposed)
    End Sub

    ''' <summary>A form of the general status-bar kind (MinetraBaseXtraForm1) shows the signed user and the version when it loads.</summary>
    <Fact>
    Public Sub GeneralBarForm_ShowsTheSignedUserAndVersion()
        Using Form As New LORVAVEX.MINETRA.WinForms.xCRC200010()
            Form.Show()
            Application.DoEvents()
            Assert.Equal("Usuario de Prueba", Form.UserNameBarStaticItem.Caption)
            Assert.Equal("5.2.0.7", Form.VersionBarStaticItem.Caption)
            Form.SetProgramMessage("Cargando...")
            Assert.Equal("Cargando...", Form.ProgramMessageBarStaticItem.Caption)
        End Using
    End Sub

End Class
