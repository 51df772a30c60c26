Imports System.Windows.Forms
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports Xunit

''' <summary>
''' One new project for the tests of EBookJobsTests, made once (a project takes seconds to make), with
''' CONFIG and the user ANA as eBOOK's start leaves them ("eBOOK.exe ANA CLAVE1"); the global settings
''' are left as they were.
''' </summary>
Public Class EBookProject
    Public ReadOnly Config As CLS_Config99
    Public ReadOnly User As Classes.CLS_USUARIO

    Public Sub New()
        Dim Settings As CLS_Config99 = [GLOBAL].CONFIG
        Dim SignedIn As Classes.CLS_USUARIO = [GLOBAL].gUsuario
        Try
            Config = MainProgramTests.NewProjectWithUser()
            Config.CLAVE_SISTEMA = "eBOOK"
            User = Classes.CLS_USUARIO.GetUsuaurioByLogin_("ANA")
        Finally
            [GLOBAL].CONFIG = Settings
            [GLOBAL].gUsuario = SignedIn
        End Try
    End Sub
End Class

''' <summary>
''' A test class of eBOOK's screens: a main window (an MDI container, as eBOOK's own) shown for each test.
''' </summary>
Public MustInherit Class EBookMainWindow
    Inherits KeepsSettingsAndUser

    Protected ReadOnly m_Main As New Form With {.IsMdiContainer = True}

    Public Sub New()
        m_Main.Show()
    End Sub

    Public Overrides Sub Dispose()
        m_Main.Dispose()
        MyBase.Dispose()
    End Sub
End Class

''' <summary>
''' eBOOK.exe's designer jobs that rest on a project's internal books (subsets, integrators,
''' procedures), each from its option code through the screens it opens, on one new project.
''' </summary>
Public Class EBookJobsTests
    Inherits EBookMainWindow
    Implements IClassFixture(Of EBookProject)

    Public Sub New(ByVal Project As EBookProject)
        [GLOBAL].CONFIG = Project.Config
        [GLOBAL].gUsuario = Project.User
    End Sub

    ''' <summary>A book of text fields made by CLS_Book, with the rows given (one value per field) saved in its header table.</summary>
    Private Shared Function NewBook(ByVal Name As String, ByVal FieldNames As String(), ByVal ParamArray Rows As String()()) As CLS_BookInfo
        Dim Fields As New CLS_Template_Field_Collection
        For Each Field As String In FieldNames
            Fields.Add(New CLS_Template_Fields With {.FieldName = Field, .Description = Field, .FieldType = "TEXTO", .SectionType = "E"c, .Length = 50, .Width = 112})
        Next
        Dim Books As New CLS_Book
        Dim Book As CLS_BookInfo = Books.GetBook(Books.CreateBook(New CLS_BookStructure("Minetra", New CLS_BookInfo With {.Name = Name, .HeaderTableName = Name, .Description = Name}, Name,
                                                                                       New CLS_Template With {.Description = Name, .Fields = Fields})))
        For i As Integer = 0 To Rows.Length - 1
            SqlHelper.ExecuteNonQuery(String.Format("INSERT INTO {0} (NUM_DOC, CVE_BLOQ, {1}) VALUES ({2}, {3}, '{4}')", Name, String.Join(", ", FieldNames), i + 1, Book.Id, String.Join("', '", Rows(i))),
                                      [GLOBAL].CONFIG.SystemConnectionString)
        Next
        Return Book
    End Function

    ''' <summary>
    ''' J27: code AAE opens the subsets (xEBC590011); Agregar saves on xEBC580013 a subset over a book,
    ''' chosen as "Documental" with the book help and given a filter of the book, and one over a view
    ''' of the book, chosen with the view help; Ver runs each (xEBC560013) on the rows of its source,
    ''' the book's filtered by its filter.
    ''' </summary>
    <Fact>
    Public Sub SubsetCode_SavesSubsetsOverABookAndAView_ThatShowTheirRows()
        Dim Book As CLS_BookInfo = NewBook("eVentasSub", {"Folio", "Zona"}, {"F1", "NORTE"}, {"F2", "SUR"}, {"F3", "NORTE"})
        Dim Filter As New CLS_TemplateFilters With {.FilterDescription = "Zona norte", .TemplateId = Book.TemplateId, .FilterSelection = "[Zona] = 'NORTE'"}
        Filter.Save()
        Dim View As New CLS_View With {.Description = "Ventas por zona", .ParentTemplate = Book.TemplateId, .BookId = Book.Id}
        View.Save()
        EBookProgramTests.PerformOption(m_Main, "AAE")
        Dim List As MINETRA.WinForms.eBook.Forms.xEBC590011 = m_Main.MdiChildren.OfType(Of MINETRA.WinForms.eBook.Forms.xEBC590011).Single
        Activate(List)
        Dim Seen As New List(Of String)
        For Each Subset In {New With {.Code = "NORTE", .Type = "Documental", .Filter = True}, New With {.Code = "ZONAS", .Type = "ViewDocument", .Filter = False}}
            Dim Answer As Func(Of Form, Boolean) = Nothing
            Answer = Function(Screen As Form) As Boolean
                         Select Case Screen.GetType.Name
                             Case "xEBC580013"
                                 Activate(Screen)
                                 Find(Screen, "CodeTextEdit").Text = Subset.Code
                                 Find(Screen, "TitleTextEdit").Text = "Ventas " & Subset.Code
                                 Dim SourceType = CType(Find(Screen, "SourceTypeComboBoxEdit"), DevExpress.XtraEditors.ComboBoxEdit)
                                 SourceType.SelectedIndex = SourceType.Properties.Items.IndexOf(Subset.Type)
                                 For Each Help As String In If(Subset.Filter, {"SourceIdButtonEdit", "FilterButtonEdit"}, {"SourceIdButtonEdit"})
                                     Dim Field = CType(Find(Screen, Help), DevExpress.XtraEditors.ButtonEdit)
                                     Seen.AddRange(MainProgramTests.ScreensOpenedBy(m_Main, Sub() Field.PerformClick(Field.Properties.Buttons(0)), Answer))
                                 Next
                                 Seen.AddRange(MainProgramTests.ScreensOpenedBy(m_Main, Sub() MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "SaveBarButtonItem").PerformClick()))
                                 If Screen.Visible Then Screen.Close()
                             Case "xEBA210010"
                                 Dim Books = MainWindowTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(Find(Screen, "SelectBookXtraUserControl1"), "BooksGridView")
                                 Books.FocusedRowHandle = Enumerable.Range(0, Books.DataRowCount).Single(Function(i) Books.GetRowCellValue(i, "des_bloq").ToString.Trim = Book.Name)
                                 Screen.DialogResult = DialogResult.OK
                             Case "xEBC440013"
                                 Activate(Screen)
                                 CType(Find(Screen, "SelectSimpleButton"), Button).PerformClick()
                             Case "ayudaF4x"
                                 Screen.DialogResult = DialogResult.OK
                             Case Else
                                 Return False
                         End Select
                         Return True
                     End Function
            Seen.AddRange(MainProgramTests.ScreensOpenedBy(m_Main, Sub() MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(List, "AddBarButtonItem").PerformClick(), Answer))
        Next
        Assert.Equal({"xEBA210010", "xEBC440013", "Subconjunto grabado correctamente.", "xEBC580013", "ayudaF4x", "Subconjunto grabado correctamente.", "xEBC580013"}, Seen)

        Dim Grid = MainWindowTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(List, "SubsetGridView")
        Dim Shown As New List(Of String)
        For Each Code As String In {"NORTE", "ZONAS"}
            Grid.FocusedRowHandle = Grid.LocateByValue("Code", Code)
            Assert.Empty(MessagesOf(Sub() MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(List, "ViewBarButtonItem").PerformClick()))
            Using Run As MINETRA.WinForms.eBook.Forms.xEBC560013 = Application.OpenForms.OfType(Of MINETRA.WinForms.eBook.Forms.xEBC560013).Single
                Dim Rows = MainWindowTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(Run, "SubSetGridView")
                Dim Loaded As Date = Now.AddSeconds(20)
                Assert.Empty(MessagesOf(Sub()
                                            Activate(Run)
                                            While Rows.DataRowCount = 0 AndAlso Now < Loaded
                                                Application.DoEvents()
                                            End While
                                        End Sub))
                Shown.Add(Code & ":" & String.Join(",", Enumerable.Range(0, Rows.DataRowCount).Select(Function(i) Rows.GetRowCellValue(i, "NUM_DOC").ToString)))
                Run.Close()
            End Using
        Next
        Assert.Equal({"NORTE:1,3", "ZONAS:1,2,3"}, Shown)
    End Sub

    ''' <summary>
    ''' J37: "eBOOK.exe ANA CLAVE1 PROCEDIMIENTOS id" runs the procedure of that id, saved and created as
    ''' the procedure screen xEBD140010 does (CLS_ProceduresDbBAL: its usp_ procedure), and says so.
    ''' </summary>
    <Fact>
    Public Sub ProceduresCode_RunsTheProcedureOfTheGivenId()
        SqlHelper.ExecuteNonQuery("CREATE TABLE Corridas (Fecha datetime)", [GLOBAL].CONFIG.SystemConnectionString)
        Dim Procedures As New CLS_ProceduresDbBAL
        Dim Procedure As New CLS_ProceduresDbInfo With {.Code = "CORRIDA", .Name = "RegistraCorrida", .StoredProcedure = "INSERT INTO Corridas (Fecha) VALUES (GETDATE())"}
        Procedure.Id = Procedures.Save(Procedure)
        Procedures.UpdateBaseStoredProcedure(Procedure)
        Assert.Equal({"Proceso terminado correctamente."}, MessagesOf(Sub() EBookProgramTests.PerformOption(Nothing, "PROCEDIMIENTOS", CStr(Procedure.Id))))
        Assert.Equal(1, CInt(SqlHelper.ExecuteScalar("SELECT COUNT(*) FROM Corridas", [GLOBAL].CONFIG.SystemConnectionString)))
    End Sub

    ''' <summary>
    ''' J34: code ABH opens the integrators v1 (xEBC820010): Agregar saves two integrators on their
    ''' dialog xEBC870011, Editar renames one there (its Clave kept), and Ejecutar opens each
    ''' (xEBC860010) on the rows of its book.
    ''' </summary>
    <Fact>
    Public Sub IntegratorCode_AddsEditsAndRunsIntegrators()
        Dim Clients As CLS_BookInfo = NewBook("eClientesInt", {"Nombre"}, {"Acme"}, {"Beta"})
        Dim Suppliers As CLS_BookInfo = NewBook("eProveedoresInt", {"Nombre"}, {"Gamma"})
        EBookProgramTests.PerformOption(m_Main, "ABH")
        Dim Screen As MINETRA.WinForms.eBook.Forms.xEBC820010 = m_Main.MdiChildren.OfType(Of MINETRA.WinForms.eBook.Forms.xEBC820010).Single
        Activate(Screen)
        Dim Grid = MainWindowTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(Screen, "AdditionalGridView")
        Dim Dialog = Function(Change As Action(Of CLS_IntegradorConfigInfo)) Function(Edit As Form)
                                                                                 If TypeOf Edit IsNot MINETRA.WinForms.eBook.Forms.xEBC870011 Then Return False
                                                                                 Change(CType(Edit, MINETRA.WinForms.eBook.Forms.xEBC870011).AdditionalConfigBook)
                                                                                 CType(Find(Edit, "OkSimpleButton"), Button).PerformClick()
                                                                                 If Edit.Visible Then Edit.Close()
                                                                                 Return True
                                                                             End Function
        For Each Integrator In {New With {.Clave = "INT0", .Book = Clients}, New With {.Clave = "INT1", .Book = Suppliers}}
            Assert.Equal({"xEBC870011"}, MainProgramTests.ScreensOpenedBy(m_Main, Sub() MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "AddIntegratorBarButtonItem").PerformClick(),
                                                                           Dialog(Sub(Config)
                                                                                      Config.Clave = Integrator.Clave
                                                                                      Config.Nombre = "Integrador " & Integrator.Book.Name
                                                                                      Config.BookId = Integrator.Book.Id
                                                                                  End Sub)))
        Next
        Grid.FocusedRowHandle = Grid.LocateByValue("Clave", "INT0")
        Assert.Equal({"xEBC870011"}, MainProgramTests.ScreensOpenedBy(m_Main, Sub() MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "EditIntegratorBarButtonItem").PerformClick(),
                                                                       Dialog(Sub(Config) Config.Nombre = "Seguimiento de clientes")))
        Assert.Equal({"INT0|Seguimiento de clientes", "INT1|Integrador eProveedoresInt"},
                     New CLS_IntegradorConfigBAL().GetSimpleReport().Rows.Cast(Of DataRow).Select(Function(r) r("Clave").ToString.Trim & "|" & r("Nombre").ToString.Trim).OrderBy(Function(s) s))

        Dim Shown As New List(Of String)
        For Each Clave As String In {"INT0", "INT1"}
            Grid.FocusedRowHandle = Grid.LocateByValue("Clave", Clave)
            Assert.Empty(MessagesOf(Sub() MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "ExecuteBarButtonItem").PerformClick()))
            Using Run As MINETRA.WinForms.eBook.Forms.xEBC860010 = m_Main.MdiChildren.OfType(Of MINETRA.WinForms.eBook.Forms.xEBC860010).Single
                Dim Rows = Run.CtrL_SeguimientoEmpresas1.ClientGridView
                Shown.Add(Clave & ":" & String.Join(",", Enumerable.Range(0, Rows.DataRowCount).Select(Function(i) Rows.GetRowCellValue(i, "Nombre").ToString.Trim)))
            End Using
        Next
        Assert.Equal({"INT0:Acme,Beta", "INT1:Gamma"}, Shown)
    End Sub

End Class
