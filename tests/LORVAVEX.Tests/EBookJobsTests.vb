Imports System.Windows.Forms
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports Xunit

''' <summary>
''' The seed that EBookJobsTests share: a new project made and verified as CHK_NET does (its
''' internal books created), with the user ANA.
''' </summary>
Public Class NewEBookProject
    Public ReadOnly Config As CLS_Config99

    Public Sub New()
        Dim Settings As CLS_Config99 = [GLOBAL].CONFIG
        Dim User As Classes.CLS_USUARIO = [GLOBAL].gUsuario
        Config = MainProgramTests.NewProjectWithUser()
        [GLOBAL].CONFIG = Settings
        [GLOBAL].gUsuario = User
    End Sub
End Class

''' <summary>
''' Jobs of eBOOK.exe (003) on a new project, each run from its option code through 003's
''' MenuOptions with the settings and the user as "eBOOK.exe ANA CLAVE1" sets them: agendas,
''' calendars, signature cycles and visual menus, each with two items.
''' </summary>
Public Class EBookJobsTests
    Inherits KeepsSettingsAndUser
    Implements IClassFixture(Of NewEBookProject)

    Public Sub New(ByVal Seed As NewEBookProject)
        Seed.Config.CLAVE_SISTEMA = "eBOOK"
        [GLOBAL].CONFIG = Seed.Config
        [GLOBAL].gUsuario = Classes.CLS_USUARIO.GetUsuaurioByLogin_("ANA")
    End Sub

    ''' <summary>Raises Activated on a screen that loads then, as a desktop does when it shows it (Xvfb activates no window).</summary>
    Private Shared Sub Activate(ByVal Screen As Form)
        GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Screen, {EventArgs.Empty})
    End Sub

    ''' <summary>A book of the project with header fields (name and type), made by the suite's CLS_Book; returns its id.</summary>
    Private Shared Function NewBook(ByVal Name As String, ParamArray Fields() As (Name As String, Type As String)) As Integer
        Dim Template As New CLS_Template_Field_Collection
        For Each Field In Fields
            Template.Add(New CLS_Template_Fields With {.FieldName = Field.Name, .Description = Field.Name, .FieldType = Field.Type, .SectionType = "E"c, .Length = 50, .Width = 112})
        Next
        Return New CLS_Book().CreateBook(New CLS_BookStructure("Minetra", New MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo With {.Name = Name, .HeaderTableName = Name, .Description = Name},
                                                               Name, New CLS_Template With {.Description = Name, .Fields = Template}))
    End Function

    ''' <summary>
    ''' J39: two signature cycles added on a book of purchase orders through XEBD270010 (its book
    ''' chosen with F4); the menu option CICLOFIRMAS of one opens its menu (xEBD430010), whose
    ''' "Firmas generales" shows the book's documents.
    ''' </summary>
    <Fact>
    Public Sub SignatureCycles_TwoOnABook_GeneralSignaturesListItsDocuments()
        Using Main As New Form With {.IsMdiContainer = True}
            Main.Show()
            Dim BookId As Integer = NewBook("OrdenesCompra", ("Folio", "TEXTO"), ("Proveedor", "TEXTO"))
            For Each Folio As String In {"OC-1", "OC-2"}
                MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.InsertinBook(BookId, New List(Of MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues) From {
                    New MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("Folio", Folio, MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto)})
            Next

            Dim Cycles As New Queue(Of String)({"COMPRAS", "GASTOS"})
            Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
                {"xEBD260010", Sub(Screen)
                                   For i As Integer = 1 To 2
                                       MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "AddBarButtonItem").PerformClick()
                                   Next
                                   Screen.Close()
                               End Sub},
                {"xEBD270010", Sub(Screen)
                                   Dim Code As String = Cycles.Dequeue()
                                   Find(Screen, "ClaveTextEdit").Text = Code
                                   Find(Screen, "NombreTextEdit").Text = "Ciclo " & Code
                                   GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Find(Screen, "BookIdButtonEdit"), {New KeyEventArgs(Keys.F4)})
                                   CType(Find(Screen, "OkSimpleButton"), Button).PerformClick()
                               End Sub},
                {"xEBA210010", Sub(Screen)
                                   Dim Books = MainWindowTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(Find(Screen, "SelectBookXtraUserControl1"), "BooksGridView")
                                   Books.FocusedRowHandle = Enumerable.Range(0, Books.RowCount).Single(Function(Row) CStr(Books.GetRowCellValue(Row, "des_bloq")).Trim = "OrdenesCompra")
                                   Screen.DialogResult = DialogResult.OK
                               End Sub}}
            Assert.Equal({"xEBD260010", "xEBD270010", "xEBA210010", "xEBD270010", "xEBA210010"},
                         MainProgramTests.ScreensOpenedBy(Main, Sub() EBookProgramTests.PerformOption(Main, "XEBD270010"), Answers))
            Dim Saved As DataTable = New CLS_CicloDeFirmasBAL().GetCiclosByBookId(BookId)
            Assert.Equal({"COMPRAS", "GASTOS"}, Saved.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Clave")).Trim))

            Dim CycleId As Integer = New CLS_CicloDeFirmasBAL().GetEntityObject("GASTOS").Id
            Dim MenuId As Integer = MainProgramTests.NewMenuOption("Ciclo GASTOS", "CICLOFIRMAS", CycleId)
            ' The user's setting first, as ABCP saves it: the permission "Ver Firmas Documentos (General)"
            ' (0) of the system CICLOFIRMA, which the project's verification grants only to the users it found.
            Dim Grant As New Classes.CLS_PERMISOS With {.Sistema = CStr(New MINETRA.CoreFoundation.ABCP.BusinessLayer.CLS_System().GetEntityObject("CICLOFIRMA").Id)}
            Grant(0) = True
            Grant.Save([GLOBAL].gUsuario.ID)
            Dim Documents As New List(Of String)
            Dim Opened = MainProgramTests.ScreensOpenedBy(Main,
                Sub()
                    Call New MINETRA.WinForms.Welravia.CLS_EXEC_MENU_OPTIONS With {.ParentForm = Main}.ExecuteOptionMenu(New MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_MENU_FILE().GetMenuOption(MenuId), 1, 0)
                    Dim Menu As Form = Main.MdiChildren.Single()
                    CType(Find(Menu, "FirmasGeneralesWF"), Button).PerformClick()
                End Sub,
                New Dictionary(Of String, Action(Of Form)) From {
                {"xEBC560013", Sub(Screen)
                                   ' The subset reads its rows in the background once activated.
                                   Activate(Screen)
                                   Dim Grid = CType(Find(Screen, "SubsetGridControl"), DevExpress.XtraGrid.GridControl)
                                   Dim Deadline As Date = Now.AddSeconds(20)
                                   While Grid.DataSource Is Nothing AndAlso Now < Deadline
                                       Application.DoEvents()
                                   End While
                                   Documents.AddRange(CType(Grid.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Folio"))))
                                   Screen.Close()
                               End Sub}})
            Assert.Equal({"xEBC560013", "xEBD430010"}, Opened)
            Assert.Equal({"OC-1", "OC-2"}, Documents)
        End Using
    End Sub

    ''' <summary>
    ''' J40: two visual menus made on XEBD350010: Agregar, the header (key, name, picture) at the
    ''' right, Guardar, then a button placed on the designer (xEBD380010), named in its properties
    ''' (xEBD390010) and saved; the list shows both, and the menu option MENUVISUAL of one opens it
    ''' (xEBD370010) on its picture with its button.
    ''' </summary>
    <Fact>
    Public Sub VisualMenus_TwoMade_MenuOptionShowsOneWithItsPictureAndButton()
        Using Main As New Form With {.IsMdiContainer = True}
            Main.Show()
            Dim Picture As String = IO.Path.Combine(IO.Path.GetTempPath(), "EBookJobsTests_fondo.png")
            Using Image As New Drawing.Bitmap(40, 30)
                Image.Save(Picture, Drawing.Imaging.ImageFormat.Png)
            End Using
            Dim Menus As New Queue(Of String)({"VENTAS", "COMPRAS"})
            Dim Listed As New List(Of String)
            Dim NonPublic As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
            Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
                {"xEBD350010", Sub(Screen)
                                   For Each Code As String In Menus.ToList
                                       MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "AddBarButtonItem").PerformClick()
                                       Dim Header = CType(CType(Find(Screen, "MenuPropertyGrid"), PropertyGrid).SelectedObject, MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_MenuVisualInfo)
                                       Header.Clave = Code
                                       Header.Nombre = "Menú de " & Code
                                       Header.NombreImagen = Picture
                                       MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "SaveBarButtonItem").PerformClick()
                                   Next
                                   Listed.AddRange(CType(CType(Find(Screen, "MenusGridControl"), DevExpress.XtraGrid.GridControl).DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Nombre")).Trim))
                                   Screen.Close()
                               End Sub},
                {"xEBD380010", Sub(Screen)
                                   ' A button dragged from the ribbon onto the menu, then double-clicked for its properties.
                                   GetType(MINETRA.WinForms.eBook.Forms.xEBD380010).GetField("bBoton", NonPublic).SetValue(Screen, True)
                                   Dim Panel As Control = Find(Screen, "ClientPanel")
                                   GetType(Control).GetMethod("OnDragDrop", NonPublic).Invoke(Panel, {New DragEventArgs(Nothing, 0, 10, 10, DragDropEffects.Copy, DragDropEffects.Copy)})
                                   GetType(Control).GetMethod("OnDoubleClick", NonPublic).Invoke(Panel.Controls.Cast(Of Control).Last, {EventArgs.Empty})
                                   MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "SaveBarButtonItem").PerformClick()
                               End Sub},
                {"xEBD390010", Sub(Screen)
                                   CType(CType(Find(Screen, "InfoPropertyGrid"), PropertyGrid).SelectedObject, MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo).Nombre = "Pedidos de " & Menus.Dequeue()
                                   CType(Find(Screen, "OkSimpleButton"), Button).PerformClick()
                               End Sub}}
            Dim Saved As String = "Botones del menu visual guardados correctamente."
            Assert.Equal({"xEBD350010", "xEBD380010", "xEBD390010", Saved, "xEBD380010", "xEBD390010", Saved},
                         MainProgramTests.ScreensOpenedBy(Main, Sub() EBookProgramTests.PerformOption(Main, "XEBD350010"), Answers))
            Assert.Equal({"Menú de COMPRAS", "Menú de VENTAS"}, Listed)

            Dim MenuId As Integer = MainProgramTests.NewMenuOption("Menú de compras", "MENUVISUAL", CInt(New CLS_MenuVisualBAL().GetSimpleHelpTable().Select("Clave = 'COMPRAS'").Single()("Id")))
            Call New MINETRA.WinForms.Welravia.CLS_EXEC_MENU_OPTIONS With {.ParentForm = Main}.ExecuteOptionMenu(New MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_MENU_FILE().GetMenuOption(MenuId), 1, 0)
            Dim Menu As Form = Main.MdiChildren.Single()
            Assert.Equal("Menú de COMPRAS", Menu.Text)
            Dim Shown As Control = Find(Menu, "MenuPanelControl")
            Assert.Equal(New Drawing.Size(40, 30), Shown.BackgroundImage.Size)
            Assert.Equal({"Pedidos de COMPRAS"}, Shown.Controls.Cast(Of Control).Select(Function(c) c.Text))
        End Using
    End Sub

    ''' <summary>
    ''' J36: two agendas added on ABI's list (xSCC120010 → Agregar → xSCC110010) are listed there
    ''' with the system's agenda, and the activity agenda XAGENDA (xSCC130011) opens on all three.
    ''' </summary>
    <Fact>
    Public Sub Agendas_TwoAdded_AreListedAndTheActivityAgendaShowsThem()
        Using Main As New Form With {.IsMdiContainer = True}
            Main.Show()
            Dim BookId As Integer = New CLS_Book().GetId("Agenda_Sistema")
            Dim Codes As New Queue(Of String)({"VENTAS", "COBRANZA"})
            Dim Resources As New List(Of String)
            Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
                {"xSCC110010", Sub(Dialog)
                                   Dim Info = CType(CType(Find(Dialog, "InfoPropertyGrid"), PropertyGrid).SelectedObject, MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo)
                                   Info.Code = Codes.Dequeue()
                                   Info.Name = "Agenda de " & Info.Code
                                   Info.BookId = BookId
                                   CType(Find(Dialog, "OkSimpleButton"), Button).PerformClick()
                               End Sub},
                {"xSCC130011", Sub(Agenda)
                                   Dim Listed = CType(Find(Agenda, "ResourcesCheckedListBoxControl"), DevExpress.XtraEditors.CheckedListBoxControl).Items
                                   Resources.AddRange(Listed.Cast(Of DevExpress.XtraEditors.Controls.CheckedListBoxItem).Select(Function(i) CType(i.Value, DevExpress.XtraScheduler.UI.ResourceCheckedListBoxItem).Resource.Caption))
                                   Agenda.Close()
                               End Sub}}
            EBookProgramTests.PerformOption(Main, "ABI")
            Dim Screen As Form = Main.MdiChildren.Single()
            Dim Add = MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "AddBarButtonItem")
            Assert.Equal({"xSCC110010", "xSCC110010"}, MainProgramTests.ScreensOpenedBy(Main, Sub()
                                                                                             Add.PerformClick()
                                                                                             Add.PerformClick()
                                                                                         End Sub, Answers))
            Dim Rows = CType(CType(Find(Screen, "SchedulesGridControl"), DevExpress.XtraGrid.GridControl).DataSource, IEnumerable(Of MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo))
            Assert.Equal({"Agenda de COBRANZA", "Agenda del Sistema", "Agenda de VENTAS"}, Rows.Select(Function(r) r.Name))

            Assert.Equal({"xSCC130011"}, MainProgramTests.ScreensOpenedBy(Main, Sub() EBookProgramTests.PerformOption(Main, "XAGENDA"), Answers))
            Assert.Equal({"Agenda del Sistema", "Agenda de VENTAS", "Agenda de COBRANZA"}, Resources)
        End Using
    End Sub

    ''' <summary>
    ''' J36: two calendars made on FB (xEBD600010 → Agregar → the wizard xEBD620010: code, name and
    ''' the book of appointments, then Next to Finish) are saved with their layout and listed;
    ''' Ejecutar runs the first (xEBD610010).
    ''' </summary>
    <Fact>
    Public Sub Calendars_TwoMadeWithTheWizard_AreSavedAndListed()
        Using Main As New Form With {.IsMdiContainer = True}
            Main.Show()
            NewBook("Citas", ("Folio", "NUMERO"), ("Asunto", "TEXTO"), ("Inicio", "FECHA"), ("Fin", "FECHA"))
            Dim Codes As New Queue(Of String)({"CITAS", "ENTREGAS"})
            Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
                {"xEBD620010", Sub(Wizard)
                                   Activate(Wizard)
                                   Find(Wizard, "CodeTextEdit").Text = Codes.Peek
                                   Find(Wizard, "NameTextEdit").Text = "Calendario de " & Codes.Dequeue()
                                   ' The activities: the book of appointments, and its fields for the four that a calendar
                                   ' needs. The stand-in's lookups over one list share the choice, so the statuses, labels and
                                   ' resources take the same book: their ids and names are mapped too.
                                   Dim Books = CType(Find(Wizard, "AptBookNameLookUpEdit"), DevExpress.XtraEditors.LookUpEdit)
                                   Books.SelectedIndex = Books.Items.Cast(Of Object).Select(Function(i) Books.GetItemText(i).Trim).ToList.IndexOf("Citas")
                                   For Each Grid As String In {"AptGridControl", "StaGridControl", "LblGridControl", "ResGridControl", "ResStaGridControl"}
                                       For Each Row As DataRow In CType(CType(Find(Wizard, Grid), DevExpress.XtraGrid.GridControl).DataSource, DataTable).Rows
                                           Dim Field As String = {"AppointmentId:Folio", "Id:Folio", "Subject:Asunto", "DisplayName:Asunto", "Start:Inicio", "End:Fin"}.FirstOrDefault(Function(f) f.StartsWith(CStr(Row("PropertyName")) & ":"))
                                           If Field IsNot Nothing Then Row("FieldName") = Field.Split(":"c)(1)
                                       Next
                                   Next
                                   Dim Steps = MainWindowTests.Member(Of DevExpress.XtraWizard.WizardControl)(Wizard, "WizardControl1")
                                   For Page As Integer = 1 To 20
                                       If Wizard.DialogResult = DialogResult.OK Then Exit For
                                       Steps.SetNextPage()
                                   Next
                                   If Wizard.DialogResult <> DialogResult.OK Then Wizard.Close()
                               End Sub}}
            EBookProgramTests.PerformOption(Main, "FB")
            Dim Screen As Form = Main.MdiChildren.Single()
            Dim Add = MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "AgregarBarButtonItem")
            Dim Saved As String = "Configuración guardada correctamente."
            Assert.Equal({"xEBD620010", Saved, "xEBD620010", Saved}, MainProgramTests.ScreensOpenedBy(Main, Sub()
                                                                                                          Add.PerformClick()
                                                                                                          Add.PerformClick()
                                                                                                      End Sub, Answers))
            Dim Rows = CType(CType(Find(Screen, "SchedulesGridControl"), DevExpress.XtraGrid.GridControl).DataSource, DataTable)
            Assert.Equal({"Calendario de CITAS", "Calendario de ENTREGAS"}, Rows.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Name")).Trim))

            ' Ejecutar runs the focused one (the first) on its saved layout.
            Dim Shown As Integer
            Assert.Equal({"xEBD610010"}, MainProgramTests.ScreensOpenedBy(Main, Sub() MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "EjecutarBarButtonItem").PerformClick(),
                New Dictionary(Of String, Action(Of Form)) From {
                {"xEBD610010", Sub(Calendar)
                                   Activate(Calendar)
                                   Dim Until As Date = Now.AddSeconds(2)
                                   While Now < Until
                                       Application.DoEvents()
                                   End While
                                   Shown = CType(Find(Calendar, "CtrL_ScheduleViewer1"), MINETRA.WinForms.eBOOK.Controls.CTRL_ScheduleViewer).ScheduleId
                                   Calendar.Close()
                               End Sub}}))
            Assert.Equal(CInt(Rows.Rows(0)("NUM_DOC")), Shown)
        End Using
    End Sub

End Class
