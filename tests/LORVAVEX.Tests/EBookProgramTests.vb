Imports System.IO
Imports System.Windows.Forms
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports Xunit

''' <summary>
''' eBOOK.exe (003): option codes of each group run through its own MenuOptions, as its main window
''' and its start run them, on a new eBook database of the SQL Server stand-in. 003's MenuOptions is
''' reached by reflection, since 013 declares a LORVAVEX.MenuOptions too.
''' </summary>
Public Class EBookProgramTests
    Inherits KeepsSettingsAndUser
    Implements IClassFixture(Of EBookProgramTests.OwnProject)

    Private Const TestDatabase As String = "EBookProgramTests"
    ' Stands for eBOOK's main window, a RibbonForm (an XtraForm).
    Private ReadOnly m_Main As New DevExpress.XtraEditors.XtraForm With {.IsMdiContainer = True}
    Private ReadOnly m_Project As OwnProject

    ''' <summary>
    ''' A project on databases of its own, made by CHK_NET's import and verification with ANA as its
    ''' user, once for the tests of the class that need one, when the first of them asks.
    ''' </summary>
    Public Class OwnProject
        Public ReadOnly Config As New Lazy(Of CLS_Config99)(Function() MainProgramTests.NewProjectWithUser("EBookProject"))
    End Class

    Public Sub New(ByVal Project As OwnProject)
        m_Project = Project
        Dim config As New CLS_Config99("Lorvavex")
        config.Read()
        ResetDatabases(config, True, TestDatabase)
        config.DbSystem = TestDatabase
        config.CONN_STRING_BOOK = config.SystemConnectionString
        config.CONN_STRING_PASS = config.PassConnectionString
        config.CONN_STRING_SIST = config.WelraviaConnectionString
        config.CLAVE_SISTEMA = "eBOOK"
        [GLOBAL].CONFIG = config
        SQLDisconectedSchema.ExecuteNonQuery(MINETRA.CoreFoundation.CHK_NET.DataLayer.ModGlobal.eBookCreateDatabaseScript, config.SystemConnectionString, 999)
        [GLOBAL].gUsuario = New Classes.CLS_USUARIO With {.ID = 1, .Iniciales = "ADM", .Nombre = "Administrador", .Login = "admin", .Nivel = 1}
        m_Main.Show()
    End Sub

    Public Overrides Sub Dispose()
        m_Main.Dispose()
        MyBase.Dispose()
    End Sub

    ''' <summary>Runs a code as the main window does (ParentForm set) and returns the screen it opened.</summary>
    Private Function Perform(ByVal Code As String) As Form
        PerformOption(Code)
        Application.DoEvents()
        Return m_Main.MdiChildren.Single()
    End Function

    ''' <summary>
    ''' Runs a code of eBOOK's MenuOptions as its main window does (ParentForm set), with the parameters
    ''' that its start hands on after the code.
    ''' </summary>
    Private Sub PerformOption(ByVal Code As String, ByVal ParamArray Parameters As String())
        Dim MenuOptions As Type = Type.GetType("LORVAVEX.MenuOptions, eBOOK", True)
        Dim Options As Object = Activator.CreateInstance(MenuOptions, Code)
        MenuOptions.GetProperty("ParentForm").SetValue(Options, m_Main)
        CType(MenuOptions.GetProperty("ParameterList").GetValue(Options), List(Of String)).AddRange(Parameters)
        MenuOptions.GetMethod("PerformOption").Invoke(Options, Nothing)
    End Sub

    ''' <summary>The settings and the user as eBOOK's start sets them, ANA signed in, on the class's own project (or the one given).</summary>
    Private Sub SignInOnTheOwnProject(Optional ByVal Project As CLS_Config99 = Nothing)
        [GLOBAL].CONFIG = If(Project, m_Project.Config.Value)
        [GLOBAL].CONFIG.CLAVE_SISTEMA = "eBOOK"
        [GLOBAL].gUsuario = Classes.CLS_USUARIO.GetUsuaurioByLogin_("ANA")
    End Sub

    ''' <summary>The same on a new project of the test's own, for a test that needs the ids or the rows of a new project.</summary>
    Private Sub SignInOnANewProject(ByVal Prefix As String)
        SignInOnTheOwnProject(MainProgramTests.NewProjectWithUser(Prefix))
    End Sub

    ''' <summary>
    ''' Configuration, code AAB opens the book configuration; codes are trimmed and upper-cased.
    ''' Its Agregar (EC200020) saves a book and disposes itself while shown modally, and the
    ''' eBook window is enabled again.
    ''' </summary>
    <Fact>
    Public Sub ConfigurationCode_OpensBookConfiguration_WhateverItsCaseAndSpaces()
        NewBook("Compras", ("Folio", "TEXTO"))
        Dim Screen As Form = Perform(" aab ")
        Assert.IsType(Of MINETRA.WinForms.eBook.Forms.xEBC120013)(Screen)
        Assert.Same(m_Main, Screen.MdiParent)
        Dim Add As DevExpress.XtraBars.BarItem = MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "NewBookBarButtonItem")
        Assert.Equal({"EC200020", "Book actualizado correctamente."},
                     MainProgramTests.ScreensOpenedBy(m_Main, Sub() Add.PerformClick(), New Dictionary(Of String, Action(Of Form)) From {
                                                      {"EC200020", Sub(Book)
                                                                       Find(Book, "txtNomBloq").Text = "Ventas"
                                                                       MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Book, "saveBarButtonItem").PerformClick()
                                                                   End Sub}}))
        Assert.True(m_Main.Enabled)
    End Sub

    ''' <summary>
    ''' AAB's Agregar on a book whose template was deleted (a logical delete, as the template list does)
    ''' opens the new book's dialog without a template preset.
    ''' </summary>
    <Fact>
    Public Sub ConfigurationCode_NewBookOnABookOfADeletedTemplate_OpensTheBookDialog()
        NewBook("Ventas", ("Folio", "TEXTO"))
        Call New CLS_Template(New CLS_Book().GetBook(NewBook("Compras", ("Folio", "TEXTO"))).TemplateId).DeleteLogic()
        Dim Screen As Form = Perform("AAB")
        Dim Add As DevExpress.XtraBars.BarItem = MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "NewBookBarButtonItem")
        Assert.Equal({"EC200020"}, MainProgramTests.ScreensOpenedBy(m_Main, Sub() Add.PerformClick()))
    End Sub

    ''' <summary>
    ''' AAB's Modificar on a book, its description changed and saved (EC200020), keeps the book's
    ''' closing date with its time.
    ''' </summary>
    <Fact>
    Public Sub ConfigurationCode_BookEdited_KeepsItsClosingDateAndTime()
        Dim BookId As Integer = NewBook("Compras", ("Folio", "TEXTO"))
        SqlHelper.ExecuteNonQuery("update dbCONF_BLOQ set FHA_CIERR = '2026-03-15T17:30:45' where CVE_BLOQ = " & BookId, [GLOBAL].CONFIG.SystemConnectionString)
        Dim Screen As Form = Perform("AAB")
        Dim Grid = MainWindowTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(Screen, "BookCollectionGridView")
        Grid.FocusedRowHandle = Grid.LocateByValue("cve_bloq", BookId)
        Assert.Equal({"EC200020", "Book actualizado correctamente."},
                     MainProgramTests.ScreensOpenedBy(m_Main, Sub() MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "EditBookBarButtonItem").PerformClick(), New Dictionary(Of String, Action(Of Form)) From {
                                                      {"EC200020", Sub(Book)
                                                                       Find(Book, "txtDescription").Text = "Compras del mes"
                                                                       MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Book, "saveBarButtonItem").PerformClick()
                                                                   End Sub}}))
        Assert.Equal(New Date(2026, 3, 15, 17, 30, 45), CDate(SqlHelper.ExecuteScalar("select FHA_CIERR from dbCONF_BLOQ where CVE_BLOQ = " & BookId, [GLOBAL].CONFIG.SystemConnectionString)))
    End Sub

    ''' <summary>
    ''' AAB's Modificar on a book whose global variable is Folio, Folio replaced by Moneda in its variables
    ''' (EC510010) and saved: the database refuses Moneda's row, the save says so, and the book keeps Folio.
    ''' </summary>
    <Fact>
    Public Sub ConfigurationCode_BookVariablesReplacedAndRefused_KeepTheOldOnes()
        SignInOnTheOwnProject()
        Dim BookId As Integer = NewBook("Cotizaciones", ("Folio", "TEXTO"), ("Moneda", "TEXTO"))
        CLS_BOOK_GLOVALVARIABLES.saveVariables(BookId, {New CLS_BOOK_GLOVALVARIABLES With {.BookId = BookId, .BookField = "Folio"}})
        Dim Table As String = New MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_MAESTRA().GetHeaderTableName(MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_BOOK_GLOBALVARS.bookName_).Trim
        SqlHelper.ExecuteNonQuery("alter table " & Table & " add constraint CK_SinMoneda check (book_field <> 'Moneda')", [GLOBAL].CONFIG.SystemConnectionString)
        Try
            Dim Screen As Form = Perform("AAB")
            Dim Grid = MainWindowTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(Screen, "BookCollectionGridView")
            Grid.FocusedRowHandle = Grid.LocateByValue("cve_bloq", BookId)
            Assert.Equal({"EC200020", "EC510010", "Ocurrió un problema al tratar de actualizar las variables globales del book."},
                         MainProgramTests.ScreensOpenedBy(m_Main, Sub() MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "EditBookBarButtonItem").PerformClick(), New Dictionary(Of String, Action(Of Form)) From {
                                                          {"EC200020", Sub(Book)
                                                                           CType(Find(Book, "btnGlobalVars"), Button).PerformClick()
                                                                           MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Book, "saveBarButtonItem").PerformClick()
                                                                       End Sub},
                                                          {"EC510010", Sub(Variables)
                                                                           CType(Find(Variables, "lstVariables"), ListBox).SelectedItem = "Folio"
                                                                           CType(Find(Variables, "btnQuitar"), Button).PerformClick()
                                                                           CType(Find(Variables, "lstCampos"), ListBox).SelectedItem = "Moneda"
                                                                           CType(Find(Variables, "btnAgregar"), Button).PerformClick()
                                                                           CType(Find(Variables, "btnAceptar"), Button).PerformClick()
                                                                       End Sub}}))
            Assert.Equal({"Folio"}, If(CLS_BOOK_GLOVALVARIABLES.getGlobalVars(BookId), New CLS_BOOK_GLOVALVARIABLES() {}).Select(Function(v) v.BookField.Trim))
        Finally
            SqlHelper.ExecuteNonQuery("alter table " & Table & " drop constraint CK_SinMoneda", [GLOBAL].CONFIG.SystemConnectionString)
        End Try
    End Sub

    ''' <summary>
    ''' In the template editor xEBC100013 (as the template list edits a book's template), a
    ''' field's properties (FrmPropiedades, opened by a double click on its label) dispose themselves
    ''' on Aceptar while shown modally; the editor is enabled again and saves the template.
    ''' </summary>
    <Fact>
    Public Sub TemplateEditor_FieldPropertiesAccepted_TheEditorSavesTheTemplate()
        SignInOnTheOwnProject()
        Using Editor As New MINETRA.WinForms.eBook.Forms.xEBC100013(New CLS_Book().GetBook(NewBook("Almacen", ("Folio", "TEXTO"))).TemplateId)
            Editor.Show()
            Dim Field = Find(Editor, "tbpPrincipal").Controls.OfType(Of MINETRA.WinForms.CLS_Controles).Single
            Assert.Equal({"FrmPropiedades"}, MainProgramTests.ScreensOpenedBy(Editor, Sub() GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Field.Label, {EventArgs.Empty}),
                                                                              New Dictionary(Of String, Action(Of Form)) From {{"FrmPropiedades", Sub(Properties) MainWindowTests.Member(Of Button)(Properties, "btnaceptar").PerformClick()}}))
            Assert.True(Editor.Enabled)
            Assert.Equal({"El documento fue grabado exitosamente"}, MessagesOf(Sub() MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Editor, "SaveBarButtonItem").PerformClick()))
        End Using
    End Sub

    ''' <summary>
    ''' A field whose default value and display format are empty (NULL, as CHK_NET's import leaves the
    ''' display format) keeps them empty when the template editor saves its template; they don't become "0".
    ''' </summary>
    <Fact>
    Public Sub TemplateEditor_FieldWithoutDefaultValue_IsSavedWithoutOne()
        SignInOnTheOwnProject()
        Dim TemplateId As Integer = New CLS_Book().GetBook(NewBook("Bodega", ("Folio", "TEXTO"))).TemplateId
        SqlHelper.ExecuteNonQuery("update dbDOC_GRL01 set DEFVALUE = NULL, DisplayFormat = NULL where CVE_DOC = " & TemplateId, [GLOBAL].CONFIG.SystemConnectionString)
        Using Editor As New MINETRA.WinForms.eBook.Forms.xEBC100013(TemplateId)
            Editor.Show()
            Assert.Equal({"El documento fue grabado exitosamente"}, MessagesOf(Sub() MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Editor, "SaveBarButtonItem").PerformClick()))
        End Using
        Assert.Equal({"|"}, SqlHelper.ExecuteDatatable("select DEFVALUE, DisplayFormat from dbDOC_GRL01 where CVE_DOC = " & TemplateId, [GLOBAL].CONFIG.SystemConnectionString).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString.Trim & "|" & r(1).ToString.Trim))
    End Sub

    ''' <summary>
    ''' The template editor's Copiar on a template with two import settings (rows of the ConfigImportExcel
    ''' book), the second refused by the database for the copy: the save of the copy says so, and the
    ''' copy is left with neither of them rather than with the first alone.
    ''' </summary>
    <Fact>
    Public Sub TemplateEditor_CopyWithAnImportSettingRefused_CopiesNeitherOfThem()
        SignInOnTheOwnProject()
        Dim Table As String = New MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_MAESTRA().GetHeaderTableName("ConfigImportExcel").Trim
        Dim TemplateId As Integer = New CLS_Book().GetBook(NewBook("Inventario", ("Folio", "TEXTO"))).TemplateId
        SqlHelper.ExecuteNonQuery(String.Format("insert into {0} (num_doc, ListOrder, Prompt, HelpId, TemplateId) values (1, 1, 'Almacen', '', '{1}'), (2, 2, 'Producto', '', '{1}')", Table, TemplateId), [GLOBAL].CONFIG.SystemConnectionString)
        SqlHelper.ExecuteNonQuery(String.Format("alter table {0} add constraint CK_ProductoSoloOrigen check (Prompt <> 'Producto' or TemplateId = '{1}')", Table, TemplateId), [GLOBAL].CONFIG.SystemConnectionString)
        Try
            Using Editor As New MINETRA.WinForms.eBook.Forms.xEBC100013(TemplateId)
                Editor.Show()
                MessagesOf(Sub() MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Editor, "CopyBarButtonItem").PerformClick())
                Assert.Contains(MessagesOf(Sub() MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Editor, "SaveBarButtonItem").PerformClick(), DialogResult.No),
                                Function(m) m.StartsWith("Error en funcion CLS_CONFIGIMPORTEXCEL.insert"))
            End Using
        Finally
            SqlHelper.ExecuteNonQuery("alter table " & Table & " drop constraint CK_ProductoSoloOrigen", [GLOBAL].CONFIG.SystemConnectionString)
        End Try
        Dim Copy As Integer = CInt(SqlHelper.ExecuteScalar("select max(CVE_DOC) from dbCONF_DOC", [GLOBAL].CONFIG.SystemConnectionString))
        Assert.NotEqual(TemplateId, Copy)
        Assert.Equal(0, CInt(SqlHelper.ExecuteScalar(String.Format("select count(*) from {0} where TemplateId = '{1}'", Table, Copy), [GLOBAL].CONFIG.SystemConnectionString)))
    End Sub

    ''' <summary>
    ''' ABE's process buttons (xEBC750010), Agregar: the add dialog (xEBC750011) shows the program,
    ''' section and group lists; a save with none chosen says that the program is needed; two buttons made with
    ''' the three picked from their lists are saved, listed and stored. Their group is made on the
    ''' dialog's group configuration (xEBD570010): Agregar's dialog (xEBD560010) takes what is typed in its boxes
    ''' (with no key it says so and stays open with what was typed until the key is typed too), a
    ''' second group is made, the first is edited and the second deleted (each row clicked; Yes clicked), and the
    ''' group list offers the edited group.
    ''' </summary>
    <Fact>
    Public Sub ProcessButtonsCode_TwoButtonsMadeWithTheirProgramSectionAndGroup_AreListedAndStored()
        SignInOnTheOwnProject()
        Dim Buttons As New Queue(Of String)({"CIERRAMES", "ABREMES"})
        ' What is typed in the group dialog's boxes (Clave, Nombre, Descripción) before each Aceptar.
        Dim Typed As New Queue(Of String())({({"", "Cierre", "Fin de mes"}), ({"CIERRE", "", ""}), ({"APERTURA", "Apertura", ""}), ({"", " de mes", ""})})
        Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
            {"xEBC750011", Sub(Dialog)
                               Activate(Dialog)
                               Dim Save = MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Dialog, "SaveBarButtonItem")
                               ' The first dialog is saved once with nothing chosen, then makes the group.
                               If Buttons.Count = 2 Then
                                   Save.PerformClick()
                                   CType(Find(Dialog, "ConfigGroupSimpleButton"), Button).PerformClick()
                               End If
                               For Each Choice In {("ProgramComboBoxEdit", "eBook"), ("SeccionComboBoxEdit", "Procesos"), ("GroupsLookUpEdit", "Cierre de mes"), ("ProcessComboBoxEdit", "Command")}
                                   PickFromList(Dialog, Choice.Item1, Choice.Item2)
                               Next
                               Dim Code As String = Buttons.Dequeue()
                               For Each Field In {("ClaveTextEdit", Code), ("BotonNameTextEdit", Code.ToLower)}
                                   Dim Box As Control = Find(Dialog, Field.Item1)
                                   ClickOn(Box, New Drawing.Point(10, Box.Height \ 2), Function() Box.Text = Field.Item2, Field.Item2)
                               Next
                               Save.PerformClick()
                           End Sub},
            {"xEBD570010", Sub(Groups)
                               Activate(Groups)
                               Dim AddGroup = MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Groups, "AgregarBarButtonItem")
                               AddGroup.PerformClick()
                               AddGroup.PerformClick()
                               Dim Rows = Find(Groups, "GroupsGridControl").Controls.OfType(Of DataGridView).Single
                               For Each Item In {("Editar", "CIERRE"), ("Borrar", "APERTURA")}
                                   Dim Row = Rows.Rows.Cast(Of DataGridViewRow).Single(Function(r) CType(r.DataBoundItem, MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonsGroup_Info).Clave.Trim = Item.Item2)
                                   Dim Where = Rows.GetRowDisplayRectangle(Row.Index, False)
                                   ClickOn(Rows, New Drawing.Point(Where.X + Where.Width \ 2, Where.Y + Where.Height \ 2), Function() Rows.CurrentRow Is Row)
                                   MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Groups, Item.Item1 & "BarButtonItem").PerformClick()
                               Next
                           End Sub},
            {"xEBD560010", Sub(Group)
                               Dim Closed As Boolean
                               AddHandler Group.FormClosed, Sub() Closed = True
                               Do
                                   Dim Texts As String() = Typed.Dequeue()
                                   For i As Integer = 0 To 2
                                       Dim Box As Control = Find(Group, {"ClaveTextBox", "NombreTextBox", "DescripcionTextBox"}(i)), Text As String = Texts(i)
                                       If Text <> "" Then ClickOn(Box, New Drawing.Point(Box.Width - 5, Box.Height \ 2), Function() Box.Text.EndsWith(Text), Text)
                                   Next
                                   CType(Find(Group, "OkSimpleButton"), Button).PerformClick()
                                   ' Its message answered, the dialog has not closed and keeps what was typed.
                                   If Group.DialogResult = DialogResult.None Then Assert.Equal({"False", "Cierre", "Fin de mes"}, {CStr(Closed), Find(Group, "NombreTextBox").Text, Find(Group, "DescripcionTextBox").Text})
                               Loop While Group.DialogResult = DialogResult.None
                           End Sub},
            {"MessageBoxForm", Sub(Box)
                                   Dim First As Button = Box.Controls.OfType(Of Button).First
                                   ClickOn(First, New Drawing.Point(First.Width \ 2, First.Height \ 2), Function() Not Box.Visible)
                               End Sub}}
        Dim Screen As Form = Perform("ABE")
        Dim Add = MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "AddBarButtonItem")
        Dim Saved As String = "Proceso almacenado correctamente"
        Assert.Equal({"xEBC750011", "Debe especificar el Programa/Satélite donde aparecerá este Botón.", "xEBD570010", "xEBD560010", "xEBD560010.Save: CLS_ButtonsGroup_BAL.Save: No recibí la clave del grupo.",
                      "xEBD560010", "xEBD560010", "¿Borrar el grupo [Apertura] con la clave [APERTURA]?", Saved, "xEBC750011", Saved},
                     MainProgramTests.ScreensOpenedBy(m_Main, Sub()
                                                                 Add.PerformClick()
                                                                 Add.PerformClick()
                                                             End Sub, Answers))
        Assert.Equal({"CIERRE|Cierre de mes|Fin de mes"}, New CLS_ButtonsGroup_BAL().GetAllGroups.Select(Function(g) String.Join("|", g.Clave.Trim, g.Nombre.Trim, g.Descripcion.Trim)))
        Dim Listed = CType(CType(Find(Screen, "ProcessGridControl"), DevExpress.XtraGrid.GridControl).DataSource, IEnumerable(Of MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo))
        Assert.Equal({"ABREMES", "CIERRAMES"}, Listed.Select(Function(b) b.Code.Trim).OrderBy(Function(c) c))
        Assert.Equal({"ABREMES:abremes:eBook:Procesos:CIERRE", "CIERRAMES:cierrames:eBook:Procesos:CIERRE"},
                     New CLS_Button().FindBy(New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo).Select(Function(b) String.Join(":", b.Code.Trim, b.Prompt.Trim, b.ProgramName.Trim, b.ProgramSectionName.Trim, b.GroupKey.Trim)).OrderBy(Function(b) b))
        ' A stored button given to the button screen (xEBC990010) before it loads shows its program, section and type picked.
        Using ButtonScreen As New MINETRA.WinForms.eBook.Forms.xEBC990010
            MainWindowTests.Member(Of MINETRA.WinForms.CTRL_ButtonConfig)(ButtonScreen, "CtrL_ButtonConfig").ProcessInfo = New CLS_Button().FindBy(New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo).Single(Function(b) b.Code.Trim = "CIERRAMES")
            ButtonScreen.Show()
            Application.DoEvents()
            Assert.Equal({"eBook", "Procesos", "Command"}, {"ProgramComboBoxEdit", "SeccionComboBoxEdit", "ProcessComboBoxEdit"}.Select(Function(n) Find(ButtonScreen, n).Text))
        End Using
    End Sub

    ''' <summary>
    ''' ABE's add dialog (xEBC750011): a button whose group is cleared before Guardar (as Ctrl+Supr clears a DevExpress
    ''' list, which the stand-in's list can't) is saved with what was typed and no group, so it goes in the general group.
    ''' </summary>
    <Fact>
    Public Sub ProcessButtonsCode_ButtonWithItsGroupCleared_IsStoredWithoutAGroup()
        SignInOnTheOwnProject()
        Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
            {"xEBC750011", Sub(Dialog)
                               Activate(Dialog)
                               For Each Choice In {("ProgramComboBoxEdit", "eBook"), ("SeccionComboBoxEdit", "Procesos"), ("ProcessComboBoxEdit", "Command")}
                                   PickFromList(Dialog, Choice.Item1, Choice.Item2)
                               Next
                               For Each Field In {("ClaveTextEdit", "SINGRUPO"), ("BotonNameTextEdit", "singrupo")}
                                   Dim Box As Control = Find(Dialog, Field.Item1)
                                   ClickOn(Box, New Drawing.Point(10, Box.Height \ 2), Function() Box.Text = Field.Item2, Field.Item2)
                               Next
                               CType(Find(Dialog, "GroupsLookUpEdit"), DevExpress.XtraEditors.LookUpEdit).EditValue = Nothing
                               MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Dialog, "SaveBarButtonItem").PerformClick()
                           End Sub}}
        Dim Screen As Form = Perform("ABE")
        Assert.Equal({"xEBC750011", "Proceso almacenado correctamente"},
                     MainProgramTests.ScreensOpenedBy(m_Main, AddressOf MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "AddBarButtonItem").PerformClick, Answers))
        Assert.Equal({"singrupo:eBook:Procesos:"}, New CLS_Button().FindBy(New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo).Where(Function(b) b.Code.Trim = "SINGRUPO").
                     Select(Function(b) String.Join(":", b.Prompt.Trim, b.ProgramName.Trim, b.ProgramSectionName.Trim, b.GroupKey.Trim)))
    End Sub

    ''' <summary>Picks the item Text of a list of a screen with the mouse, as a user does.</summary>
    Private Shared Sub PickFromList(ByVal Screen As Form, ByVal Name As String, ByVal Text As String)
        Dim List = CType(Find(Screen, Name), ComboBox)
        PickRow(List, List.FindStringExact(Text))
        Assert.Equal(Text, List.Text)
    End Sub

    ''' <summary>
    ''' Code ABG opens the task-list configuration (not the parameter builder of a button). A new
    ''' item's type is picked with the mouse in its list, whose rows show the types' fields; EXE shows the parameters field.
    ''' </summary>
    <Fact>
    Public Sub TaskListCode_OpensTheTaskListConfiguration_WhereAnItemsTypeIsPickedFromItsList()
        SignInOnTheOwnProject()
        ' As large as eBOOK's window, so that the screen is seen whole there.
        m_Main.Size = New Drawing.Size(1000, 760)
        Dim Screen = Assert.IsType(Of MINETRA.WinForms.eBook.xEBC770010)(Perform("ABG"))
        CType(Find(Screen, "AddTaskSimpleButton"), Button).PerformClick()
        Dim Types = CType(Find(Screen, "ItemTypeLookUpEdit"), DevExpress.XtraEditors.LookUpEdit)
        Dim Table = CType(Types.Properties.DataSource, DataTable)
        Dim Exe = Table.Select("TIPO02 = 'EXE'").Single
        PickRow(Types, Table.Rows.IndexOf(Exe))
        Assert.Equal({"ID", "TIPO02", "RUTA02", "ICON02"}, Types.Properties.Columns.Select(Function(c) c.FieldName))
        Assert.Equal(Exe("ID"), Types.EditValue)
        Assert.Equal(DevExpress.XtraLayout.Utils.LayoutVisibility.Always, MainWindowTests.Member(Of DevExpress.XtraLayout.LayoutControlItem)(Screen, "ExeParametersLayoutControlItem").Visibility)
    End Sub

    ''' <summary>
    ''' On ABG, each task added with the mouse (Agregar, type BOOK picked from its list, its book
    ''' clicked in the book help and OK, Aceptar) is shown in the task grid at once; of three, the last, clicked and
    ''' deleted (Eliminar, Yes), leaves two shown, and a fourth added shows three; the second, clicked and moved up
    ''' (Subir), is saved first, and the list opened again on its id shows them in that order. Editar on the
    ''' first shows its type and book; another book picked and Aceptar changes that row in place. Cancelar after
    ''' Editar shows no message; an EXE task's parameters, shown by Editar on the list reopened, are kept by Aceptar and Guardar.
    ''' </summary>
    <Fact>
    Public Sub TaskList_TasksAddedAndTheLastDeleted_AreShownInItsGrid_OneMovedUp_AndSavedInThatOrder()
        SignInOnTheOwnProject()
        m_Main.Size = New Drawing.Size(1000, 760)
        Dim Books = {"TareaCompras", "TareaVentas", "TareaGastos", "TareaCobros"}
        For Each Book In Books
            NewBook(Book, ("Folio", "TEXTO"))
        Next
        Dim Screen As Form = Perform("ABG")
        Dim Shown = Function(List As Form) Find(List, "TasksGridControl").Controls.OfType(Of DataGridView).Single.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells("ItemDescriptionGridColumn").Value)).ToList
        Dim Press = Sub(Name As String, Done As Func(Of Boolean))
                        Dim Button As Control = Find(Screen, Name)
                        ClickOn(Button, New Drawing.Point(Button.Width \ 2, Button.Height \ 2), Done)
                    End Sub
        Dim Grid = Find(Screen, "TasksGridControl").Controls.OfType(Of DataGridView).Single
        Dim ClickRow = Sub(Row As Integer)
                           Dim Cell = Grid.GetCellDisplayRectangle(Grid.Columns("ItemDescriptionGridColumn").Index, Row, True)
                           ClickOn(Grid, New Drawing.Point(Cell.X + 10, Cell.Y + Cell.Height \ 2), Function() MainWindowTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(Screen, "TasksGridView").FocusedRowHandle = Row)
                       End Sub
        For Each Field In {("CodeTextEdit", "COMPRAS"), ("NameTextEdit", "Compras del mes")}
            Dim Box As Control = Find(Screen, Field.Item1)
            ClickOn(Box, New Drawing.Point(10, Box.Height \ 2), Function() Box.Text = Field.Item2, Field.Item2)
        Next
        Dim Panel As Control = Find(Screen, "NewRowPanelControl")
        Dim Types = CType(Find(Screen, "ItemTypeLookUpEdit"), DevExpress.XtraEditors.LookUpEdit)
        Dim Table = CType(Types.Properties.DataSource, DataTable)
        Dim BookType = Table.Select("TIPO02 = 'BOOK'").Single
        Dim Param As Control = Find(Screen, "ItemParamButtonEdit")
        Dim PickBook = Sub(Book As String)
                           Assert.Equal({"xEBA210010"}, MainProgramTests.ScreensOpenedBy(m_Main, Sub() ClickOn(Param, New Drawing.Point(Param.Width - 8, Param.Height \ 2), Function() Param.Text = Book), New Dictionary(Of String, Action(Of Form)) From {
                               {"xEBA210010", Sub(Help)
                                                  Dim List = Find(Help, "BooksGridControl").Controls.OfType(Of DataGridView).Single
                                                  Dim Row = List.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("NameGridColumn").Value).Trim = Book).Index
                                                  List.FirstDisplayedScrollingRowIndex = Row
                                                  Dim Cell = List.GetCellDisplayRectangle(List.Columns("NameGridColumn").Index, Row, True)
                                                  ClickOn(List, New Drawing.Point(Cell.X + 10, Cell.Y + Cell.Height \ 2), Function() List.CurrentCell?.RowIndex = Row)
                                                  Dim Ok As Control = Find(Help, "OkSimpleButton")
                                                  ClickOn(Ok, New Drawing.Point(Ok.Width \ 2, Ok.Height \ 2), Function() Help.DialogResult = DialogResult.OK)
                                              End Sub}}))
                       End Sub
        Dim Kept As New List(Of String)
        For Each Book In Books
            Press("AddTaskSimpleButton", Function() Panel.Visible)
            PickRow(Types, Table.Rows.IndexOf(BookType))
            PickBook(Book)
            Press("AcceptSimpleButton", Function() Not Panel.Visible)
            Kept.Add(Book)
            Assert.Equal(Kept, Shown(Screen))
            If Book = Books(2) Then
                ClickRow(2)
                Assert.Equal({"¿Confirma que desea eliminar la tarea de la lista?", "Lista eliminada correctamente."}, MessagesOf(Sub() Press("DeleteTaskSimpleButton", Function() Shown(Screen).Count = 2), DialogResult.Yes))
                Kept.Remove(Book)
                Assert.Equal(Kept, Shown(Screen))
            End If
        Next
        ClickRow(1)
        Press("MoveUpSimpleButton", Function() Shown(Screen).First = Books(1))
        Assert.Equal({Books(1), Books(0), Books(3)}, Shown(Screen))
        ClickRow(0)
        Press("EditTaskSimpleButton", Function() Panel.Visible)
        Assert.Equal({CInt(BookType("ID")), Books(1)}, {CInt(Types.EditValue), Param.Text})
        PickBook(Books(2))
        Press("AcceptSimpleButton", Function() Not Panel.Visible)
        ClickRow(0)
        Assert.Empty(MessagesOf(Sub()
                                    Press("EditTaskSimpleButton", Function() Panel.Visible)
                                    Press("CancelSimpleButton", Function() Not Panel.Visible)
                                End Sub))
        ' An EXE task: its program picked in the file dialog (its name typed, then Open), its parameters typed.
        Dim Exe = IO.Path.Combine(IO.Path.GetTempPath, "cierre.exe")
        IO.File.WriteAllText(Exe, "")
        Press("AddTaskSimpleButton", Function() Panel.Visible)
        PickRow(Types, Table.Rows.IndexOf(Table.Select("TIPO02 = 'EXE'").Single))
        Assert.Equal({"DialogForm"}, MainProgramTests.ScreensOpenedBy(m_Main, Sub() ClickOn(Param, New Drawing.Point(Param.Width - 8, Param.Height \ 2), Function() Param.Text = Exe), New Dictionary(Of String, Action(Of Form)) From {
            {"DialogForm", Sub(Dialog)
                               Dim Field = Function(Name As String) GetType(FileDialog).GetField(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Dialog.GetType.GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Dialog))
                               CType(Field("fileNameComboBox"), ComboBox).Text = Exe
                               CType(Field("openSaveButton"), Button).PerformClick()
                           End Sub}}))
        Dim Parameters As Control = Find(Screen, "ExeParametersTextEdit")
        ClickOn(Parameters, New Drawing.Point(10, Parameters.Height \ 2), Function() Parameters.Text = "USR mensual", "USR mensual")
        Press("AcceptSimpleButton", Function() Not Panel.Visible)
        Dim Order = {Books(2), Books(0), Books(3), Exe}
        Assert.Equal(Order, Shown(Screen))
        Assert.Equal({"Lista guardada correctamente."}, MessagesOf(Sub() MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "SaveBarButtonItem").PerformClick()))
        Dim Id = New MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_TaskList().GetTaskListId("Compras del mes")
        Using Saved As New MINETRA.WinForms.eBook.xEBC770010 With {.TaskListId = Id, .MdiParent = m_Main}
            Saved.Show()
            Application.DoEvents()
            Assert.Equal(Order, Shown(Saved))
            ' On the list reopened, Editar on the EXE task shows its parameters, and Aceptar and Guardar keep them.
            Screen = Saved
            Grid = Find(Saved, "TasksGridControl").Controls.OfType(Of DataGridView).Single
            Panel = Find(Saved, "NewRowPanelControl")
            Parameters = Find(Saved, "ExeParametersTextEdit")
            ClickRow(3)
            Press("EditTaskSimpleButton", Function() Panel.Visible)
            Assert.Equal((True, "USR mensual"), (Parameters.Visible, Parameters.Text))
            Press("AcceptSimpleButton", Function() Not Panel.Visible)
            Assert.Equal({"Lista guardada correctamente."}, MessagesOf(Sub() MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Saved, "SaveBarButtonItem").PerformClick()))
        End Using
        Assert.Equal("USR mensual", New MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_TaskList(Id).ListDetail.Last.ItemParam)
    End Sub

    ''' <summary>D. Configuración SQL Triggers: code CDD opens the trigger configuration, whose Load shows no error.</summary>
    <Fact>
    Public Sub TriggersCode_OpensTheSqlTriggerConfiguration()
        Dim Screen As Form = Nothing
        Assert.Empty(MessagesOf(Sub() Screen = Perform("CDD")))
        Assert.IsType(Of MINETRA.WinForms.eBook.Forms.xEBT130010)(Screen)
    End Sub

    ''' <summary>Capture: BA edits documents, BB the same screen in table mode.</summary>
    <Fact>
    Public Sub CaptureCodes_OpenDocumentAndTableEdition()
        Dim Table = Assert.IsType(Of MINETRA.WinForms.eBook.Forms.xEBC280012)(Perform("BB"))
        Assert.True(Table.UseTabularView)
    End Sub

    ''' <summary>
    ''' BA lists the books; Aceptar on a book of three fields opens its capture, where ANA saves
    ''' three documents (each the next folio of the book), finds one by the number typed in the number
    ''' box and saves her edit of it, then finds another by its number in the box's help (its double
    ''' click), which offers the three.
    ''' </summary>
    <Fact>
    Public Sub CaptureCode_SavesDocuments_FindsThemByNumber_AndSavesTheirEdits()
        SignInOnTheOwnProject()
        Dim Fields As New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Field_Collection
        For Each Field As String() In {({"Clave", "CLAVE", ""}), ({"Nombre", "TEXTO", ""}), ({"Saldo", "NUMERO", "A"})}
            Fields.Add(New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields With {.FieldName = Field(0), .Description = Field(0), .FieldType = Field(1), .Letter = Field(2),
                       .SectionType = "E"c, .Length = 50, .Width = 150, .Coord_X = 5, .Coord_Y = 5 + 25 * Fields.Count, .TabIndex = Fields.Count})
        Next
        Dim Books As New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book
        Dim BookId As Integer = Books.CreateBook(New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_BookStructure("Minetra",
            New MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo With {.Name = "Proveedores", .Description = "Proveedores"}, "Proveedores",
            New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template With {.Description = "Proveedores", .Fields = Fields}))

        Dim List = Assert.IsType(Of MINETRA.WinForms.eBook.Forms.xEBC280012)(Perform("BA"))
        Dim Grid = CType(CType(Find(List, "BooksGridControl"), DevExpress.XtraGrid.GridControl).MainView, DevExpress.XtraGrid.Views.Grid.GridView)
        Grid.FocusedRowHandle = Grid.LocateByValue("cve_bloq", BookId)
        Dim Shown As New List(Of String), Offered As New List(Of String)
        Dim Messages As List(Of String), Failure As Exception = Nothing
        Using Worker As New Timer With {.Interval = 300}, Picker As New Timer With {.Interval = 300}
            ' The number box's help: the documents it offers are read, and the third is picked.
            AddHandler Picker.Tick, Sub()
                                        For Each Help In Application.OpenForms.OfType(Of EVRERA.Forms.ayudaF4x__CxC)().ToList()
                                            Picker.Stop()
                                            Try
                                                Dim Rows = Help.Controls.OfType(Of DataGridView).Single
                                                Offered.AddRange(Rows.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)))
                                                Rows.CurrentCell = Rows.Rows(Offered.IndexOf("3")).Cells(0)
                                            Finally
                                                Help.DialogResult = DialogResult.OK
                                            End Try
                                        Next
                                    End Sub
            AddHandler Worker.Tick, Sub()
                                        Dim Capture = Application.OpenForms.OfType(Of MINETRA.WinForms.eBook.xEBC110014).FirstOrDefault(Function(f) f.Visible)
                                        If Capture Is Nothing Then Return
                                        Worker.Stop()
                                        Try
                                            ' The capture builds itself when it is first activated.
                                            GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Capture, {EventArgs.Empty})
                                            Dim Editor = Function(Name As String) CType(CType(Find(Capture, Name), MINETRA.WinForms.eBook.CTRL_BASE).Editor, Control)
                                            ' A field is typed in as a user does: the focus comes into it, leaving the control before it.
                                            Dim Type = Sub(Name As String, Text As String)
                                                           Editor(Name).Focus()
                                                           Editor(Name).Text = Text
                                                       End Sub
                                            For i As Integer = 1 To 3
                                                Type("Clave", "P0" & i)
                                                Type("Nombre", "Proveedor " & i)
                                                Type("Saldo", CStr(100 * i))
                                                Capture.SaveBarButtonItem.PerformClick()
                                            Next
                                            Capture.txtNumDoc.Text = "2"
                                            Editor("Nombre").Focus()
                                            Shown.Add(Editor("Nombre").Text)
                                            Type("Nombre", "Proveedor dos")
                                            Capture.SaveBarButtonItem.PerformClick()
                                            Picker.Start()
                                            GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Capture.txtNumDoc, {EventArgs.Empty})
                                            Shown.Add(Editor("Nombre").Text)
                                        Catch ex As Exception
                                            Failure = ex
                                        Finally
                                            Capture.Close()
                                        End Try
                                    End Sub
            Worker.Start()
            Messages = MessagesOf(AddressOf CType(Find(List, "AceptarSimpleButton"), Button).PerformClick)
        End Using

        Assert.Null(Failure)
        Assert.Equal({"Documento (1) grabado correctamente.", "Documento (2) grabado correctamente.", "Documento (3) grabado correctamente.", "Documento (2) grabado correctamente."}, Messages)
        Assert.Equal({"Proveedor 2", "Proveedor 3"}, Shown)
        Assert.Equal({"1", "2", "3"}, Offered)
        Dim Saved = SqlHelper.ExecuteDatatable("select NUM_DOC, Clave, Nombre, Saldo from " & Books.GetBook(BookId).HeaderTableName & " order by NUM_DOC", [GLOBAL].CONFIG.SystemConnectionString)
        Assert.Equal({"1 P01 Proveedor 1 100", "2 P02 Proveedor dos 200", "3 P03 Proveedor 3 300"},
                     Saved.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", CInt(r("NUM_DOC")), r("Clave").ToString.Trim, r("Nombre").ToString.Trim, CInt(r("Saldo")))))
    End Sub

    ''' <summary>
    ''' The CRM's code CC, answered Yes, makes the CRM's books and tables; its screens
    ''' BA, BB, BC, BD, BH and BE then open on their books without a message, and AB opens the client
    ''' tree over the companies typed on AA's company screen (xCRC150011, from the list's Agregar, by a
    ''' user of level 1) and saved with Grabar, each with its code (a group, and its branch under it).
    ''' </summary>
    <Fact>
    Public Sub CrmCodes_CCMakesTheCrmBooks_ThenItsScreensAndTheClientTreeOpenOnThem()
        SignInOnTheOwnProject()
        Assert.Equal({"Con este proceso verificará la estructura de las tablas que usa CRM. El proceso puede tardar un par de minutos. ¿Confirma que desea ejecutar el proceso de verificación de tablas de CRM?",
                      "Proceso de verificación terminado correctamente."}, MessagesOf(AddressOf New MINETRA.WinForms.CRM.MenuOptions("CC").PerformOption, DialogResult.Yes))
        [GLOBAL].gUsuario.Nivel = 1
        ' CD's mass replication with no client listed: "Replicar Todo al Front" replicates nothing and says nothing.
        Dim Replica As New MINETRA.WinForms.CRM.MenuOptions("CD") With {.ParentForm = m_Main}
        Assert.Empty(MessagesOf(AddressOf Replica.PerformOption))
        Using Screen As Form = m_Main.MdiChildren.Single
            Assert.Equal("REPLICA MASIVA DE EMPRESAS", Screen.Text)
            Assert.Empty(MessagesOf(AddressOf MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "btnReplicarTodos").PerformClick))
        End Using
        MINETRA.CoreFoundation.CRM.BusinessLayer.CLS_CoreBusiness_BAL.Save(New MINETRA.CoreFoundation.CRM.EntityObjects.CLS_CoreBusiness_Info With {.CoreBusiness = "Hotelería"})
        Dim Companies As New Queue(Of String())({New String() {"Grupo Norte", "GNO010101AAA", Nothing}, New String() {"Sucursal Centro", "SCE010101AAA", "Grupo Norte"}})
        Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
            {"xCRC150011", Sub(Screen)
                               Dim Company As String() = Companies.Dequeue
                               ' Activated (which binds the screen), as a window manager raises it.
                               GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Screen, {EventArgs.Empty})
                               Find(Screen, "NombreComercialTextEdit").Text = Company(0)
                               CType(Find(Screen, "TipoComboBoxEdit"), DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex = 0
                               Find(Screen, "RFCTextEdit").Text = Company(1)
                               Find(Screen, "EmailTextEdit").Text = "ventas@norte.mx"
                               For Each Name As String In {"GiroLookUpEdit", "ExecutiveLookUpEdit", "ParentCompanyLookUpEdit"}
                                   Dim Lookup = CType(Find(Screen, Name), DevExpress.XtraEditors.LookUpEdit)
                                   Dim Shown As String = If(Name = "ParentCompanyLookUpEdit", Company(2), Nothing)
                                   If Name <> "ParentCompanyLookUpEdit" OrElse Shown IsNot Nothing Then Lookup.EditValue = CType(Lookup.Properties.DataSource, DataTable).Select().First(Function(r) Shown Is Nothing OrElse CStr(r(Lookup.Properties.DisplayMember)).Trim = Shown)(Lookup.Properties.ValueMember)
                               Next
                               MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "SaveBarButtonItem").PerformClick()
                           End Sub}}
        Assert.Empty(MessagesOf(AddressOf New MINETRA.WinForms.CRM.MenuOptions("AA") With {.ParentForm = m_Main}.PerformOption))
        Using List As Form = m_Main.MdiChildren.Single
            Application.DoEvents()
            Dim Add As DevExpress.XtraBars.BarItem = MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(List, "AddBarButtonItem")
            Dim Opened = MainProgramTests.ScreensOpenedBy(m_Main, Sub()
                                                                     Add.PerformClick()
                                                                     Add.PerformClick()
                                                                 End Sub, Answers)
            Assert.Equal({"xCRC150011", "Datos actualizados correctamente.", "xCRC150011", "Datos actualizados correctamente."}, Opened.Where(Function(o) o.StartsWith("xCRC") OrElse o.StartsWith("Datos")))
        End Using
        Dim Saved = SqlHelper.ExecuteDatatable("select NombreComercial, Clave from eClient order by num_doc", [GLOBAL].CONFIG.SystemConnectionString)
        Assert.Equal({"Grupo Norte", "Sucursal Centro"}, Saved.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("NombreComercial")).Trim))
        Assert.DoesNotContain(Saved.Rows.Cast(Of DataRow), Function(r) r("Clave").ToString.Trim = "")
        ' A user of another level gets AA's list with Agregar and Borrar disabled.
        [GLOBAL].gUsuario.Nivel = 2
        Assert.Empty(MessagesOf(AddressOf New MINETRA.WinForms.CRM.MenuOptions("AA") With {.ParentForm = m_Main}.PerformOption))
        Using List As Form = m_Main.MdiChildren.Single
            Application.DoEvents()
            Assert.Equal({False, False}, {"AddBarButtonItem", "DeleteBarButtonItem"}.Select(Function(n) MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(List, n).Enabled))
        End Using
        [GLOBAL].gUsuario.Nivel = 1

        Dim Screens As New Dictionary(Of String, String) From {
            {"BA", "CAPTURA DE CONFIGURACIÓN DE HOTELES"}, {"BB", "CAPTURA DE GIROS"}, {"BC", "CAPTURA DE PAISES"}, {"BD", "CAPTURA DE ESTADOS"},
            {"BH", "CAPTURA DE SEGMENTO DE MERCADO"}, {"BE", "CAPTURA DE CONFIGURACIÓN GENERAL DEL CRM"}, {"AB", "CRM"}}
        Dim Nodes As New List(Of String)
        For Each Code As String In Screens.Keys
            Dim Options As New MINETRA.WinForms.CRM.MenuOptions(Code) With {.ParentForm = m_Main}
            Assert.Empty(MessagesOf(AddressOf Options.PerformOption))
            Using Screen As Form = m_Main.MdiChildren.Single
                Assert.Equal(Screens(Code), Screen.Text)
                If Code = "AB" Then
                    Dim Walk As Action(Of DevExpress.XtraTreeList.Nodes.TreeListNodes, String) = Nothing
                    Walk = Sub(Level, Indent)
                               For Each Node As DevExpress.XtraTreeList.Nodes.TreeListNode In Level
                                   Nodes.Add(Indent & Node.GetValue("description").ToString)
                                   Walk(Node.Nodes, Indent & "  ")
                               Next
                           End Sub
                    Walk(CType(Find(Screen, "ClientTreeList"), DevExpress.XtraTreeList.TreeList).Nodes, "")
                End If
            End Using
        Next
        Assert.Equal({"INICIO", "  Grupo Norte", "    Sucursal Centro"}, Nodes)
    End Sub

    ''' <summary>
    ''' On a licence of code 328 the CRM's company screen is xCRC150410. A company added
    ''' there from AA's list, then edited twice from AB's client tree (its phone changed each time),
    ''' keeps the code it was given.
    ''' </summary>
    <Fact>
    Public Sub CompanyScreenOfLicence328_EditedTwice_KeepsItsCode()
        SignInOnANewProject("EBookCompanies")
        [GLOBAL].CONFIG.LicenseCode = "328"
        MessagesOf(AddressOf New MINETRA.WinForms.CRM.MenuOptions("CC").PerformOption, DialogResult.Yes)
        [GLOBAL].gUsuario.Nivel = 1
        MINETRA.CoreFoundation.CRM.BusinessLayer.CLS_CoreBusiness_BAL.Save(New MINETRA.CoreFoundation.CRM.EntityObjects.CLS_CoreBusiness_Info With {.CoreBusiness = "Comercio"})
        Dim Phones As New Queue(Of String)({"5550000", "5550001", "5550002"})
        Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
            {"xCRC150410", Sub(Screen)
                               Activate(Screen)
                               If Phones.Count = 3 Then
                                   Find(Screen, "NombreComercialTextEdit").Text = "Grupo Sur"
                                   CType(Find(Screen, "TipoComboBoxEdit"), DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex = 0
                                   Find(Screen, "RFCTextEdit").Text = "GSU010101AAA"
                                   For Each Name As String In {"GiroLookUpEdit", "ExecutiveLookUpEdit"}
                                       Dim Lookup = CType(Find(Screen, Name), DevExpress.XtraEditors.LookUpEdit)
                                       Lookup.EditValue = CType(Lookup.Properties.DataSource, DataTable).Rows(0)(Lookup.Properties.ValueMember)
                                   Next
                               End If
                               Find(Screen, "TelefonoTextEdit").Text = Phones.Dequeue()
                               MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "SaveBarLargeButtonItem").PerformClick()
                           End Sub}}
        Dim Company As Func(Of String) = Function() String.Join(" ", SqlHelper.ExecuteDatatable("select Clave, Telefono from eClient where NombreComercial = 'Grupo Sur'", [GLOBAL].CONFIG.SystemConnectionString).Rows.Cast(Of DataRow).Select(Function(r) r("Clave").ToString.Trim & "/" & r("Telefono").ToString.Trim))
        Assert.Empty(MessagesOf(AddressOf New MINETRA.WinForms.CRM.MenuOptions("AA") With {.ParentForm = m_Main}.PerformOption))
        Using List As Form = m_Main.MdiChildren.Single
            MainProgramTests.ScreensOpenedBy(m_Main, AddressOf MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(List, "AddBarButtonItem").PerformClick, Answers)
        End Using
        Dim Code As String = Company().Split("/"c)(0)
        Assert.Equal(Code & "/5550000", Company())

        Call New MINETRA.WinForms.CRM.MenuOptions("AB") With {.ParentForm = m_Main}.PerformOption()
        Using Tree As Form = m_Main.MdiChildren.Single
            Activate(Tree)
            Dim Nodes = CType(Find(Tree, "ClientTreeList"), DevExpress.XtraTreeList.TreeList)
            Nodes.FocusedNode = Nodes.Nodes(0).Nodes.Cast(Of DevExpress.XtraTreeList.Nodes.TreeListNode).Single(Function(n) n.GetValue("description").ToString.Trim = "Grupo Sur")
            Dim Edit = MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Tree, "EditCompanyBarLargeButtonItem")
            Assert.Equal({"xCRC150410", "Datos actualizados correctamente.", "xCRC150410", "Datos actualizados correctamente."},
                         MainProgramTests.ScreensOpenedBy(m_Main, Sub()
                                                                     Edit.PerformClick()
                                                                     Edit.PerformClick()
                                                                 End Sub, Answers).Where(Function(o) o.StartsWith("xCRC") OrElse o.StartsWith("Datos")))
        End Using
        Assert.Equal(Code & "/5550002", Company())
    End Sub

    ''' <summary>
    ''' On a new project, whose report 1 (the CRM's ActividadesPendientes, made by CC) asks
    ''' @FECHAINICIAL and @FECHAFINAL, a dashboard added on XEBD450010 (xEBD470010, its design picked)
    ''' with the question @EXISTMIN, then opened with Editar and saved again, lists only its own
    ''' question; report 1's editor (CA, Editar, xEBR210012) still lists only its two.
    ''' </summary>
    <Fact>
    Public Sub Dashboard_SavedWithAQuestion_KeepsItApartFromTheReportOfItsId()
        SignInOnANewProject("EBookDashboards")
        MessagesOf(AddressOf New MINETRA.WinForms.CRM.MenuOptions("CC").PerformOption, DialogResult.Yes)
        Assert.Equal(1, New CLS_ReportBAL().GetId("ActividadesPendientes"))
        Dim Listed As New List(Of String)
        Dim Questions = Function(Screen As Form) String.Join(",", CType(CType(Find(Screen, "ParameterGridControl"), DevExpress.XtraGrid.GridControl).DataSource, IEnumerable).Cast(Of Object).Select(Function(q) CStr(CallByName(q, "FilterName", CallType.Get)).Trim))
        Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
            {"xEBD470010", Sub(Screen)
                               If Listed.Count = 0 Then
                                   Find(Screen, "NameTextEdit").Text = "Existencias"
                                   ' The design as the file pick leaves it: the file's name shown, its content kept.
                                   Dim Design As Control = Find(Screen, "XMLFileButtonEdit")
                                   Design.Text = "Existencias.xml"
                                   Design.Tag = "<Dashboard><DataSources /></Dashboard>"
                                   MainWindowTests.Member(Of ToolStripButton)(Screen, "tsbAddParameter").PerformClick()
                                   Find(Screen, "ParameterNameTextEdit").Text = "@EXISTMIN"
                                   Find(Screen, "DescriptionParamTextEdit").Text = "Existencia mínima"
                                   For Each Choice In {("FieldTypeComboBoxEdit", "NUMERO"), ("CompareOperatorComboBoxEdit", "Mayor Igual a"), ("ObligatorioComboBoxEdit", "No"), ("ReadOnlyComboBoxEdit", "No")}
                                       Dim Combo = CType(Find(Screen, Choice.Item1), DevExpress.XtraEditors.ComboBoxEdit)
                                       Combo.SelectedIndex = Combo.Properties.Items.IndexOf(Choice.Item2)
                                   Next
                                   MainWindowTests.Member(Of ToolStripButton)(Screen, "tsbAcceptParameter").PerformClick()
                               End If
                               Listed.Add("Dashboard: " & Questions(Screen))
                               MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "SaveBarButtonItem").PerformClick()
                           End Sub},
            {"xEBR210012", Sub(Screen) Listed.Add("Reporte: " & Questions(Screen))}}
        PerformOption("XEBD450010")
        Using Dashboards As Form = m_Main.MdiChildren.Single
            Dim Grid = MainWindowTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(Dashboards, "DashboardsGridView")
            For Each Button As String In {"AddBarButtonItem", "EditBarButtonItem"}
                Grid.FocusedRowHandle = Grid.LocateByValue("Name", "Existencias")
                MainProgramTests.ScreensOpenedBy(m_Main, AddressOf MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Dashboards, Button).PerformClick, Answers)
            Next
        End Using
        PerformOption("CA")
        Using Reports As Form = m_Main.MdiChildren.Single
            Dim Grid = MainWindowTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(Reports, "ReportGridView")
            Grid.FocusedRowHandle = Grid.LocateByValue("Id", 1)
            MainProgramTests.ScreensOpenedBy(m_Main, AddressOf MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Reports, "EditBarButtonItem").PerformClick, Answers)
        End Using
        Assert.Equal({"Dashboard: @EXISTMIN", "Dashboard: @EXISTMIN", "Reporte: @FECHAINICIAL,@FECHAFINAL"}, Listed)
    End Sub

    ''' <summary>
    ''' On AA's company screen (xCRC150011, from Agregar) a company saved with the country
    ''' and the state chosen stores those, and one saved with none chosen stores none.
    ''' </summary>
    <Fact>
    Public Sub CrmCompany_StoresOnlyTheCountryAndStateChosen()
        Dim Chosen As New List(Of Object)
        AddCrmCompanies(Sub(Screen)
                            TypeCrmCompany(Screen, "Grupo Norte", "GNO010101AAA")
                            Chosen.Add(Choose(Screen, "CountryLookUpEdit", "México"))
                            Chosen.Add(Choose(Screen, "StateLookUpEdit", "Jalisco"))
                            MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "SaveBarButtonItem").PerformClick()
                        End Sub,
                        Sub(Screen)
                            TypeCrmCompany(Screen, "Sucursal Centro", "SCE010101AAA")
                            MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "SaveBarButtonItem").PerformClick()
                        End Sub)
        Dim Saved = SqlHelper.ExecuteDatatable("select IdPais, IdEstado from eClient order by num_doc", [GLOBAL].CONFIG.SystemConnectionString)
        Assert.Equal({Chosen(0).ToString, Chosen(1).ToString, "", ""}, Saved.Rows.Cast(Of DataRow).SelectMany(Function(r) {r("IdPais").ToString, r("IdEstado").ToString}))
    End Sub

    ''' <summary>
    ''' A Mexican company (Jalisco) and a US one (Texas; the US and two of its states added to
    ''' the CRM's books), added on AA's company screen and each opened again from AA's list with Editar,
    ''' show in their state list, opened with the mouse, only their country's states.
    ''' </summary>
    <Fact>
    Public Sub CrmCompany_OpenedWithEditar_ListsOnlyItsCountrysStates()
        Dim Companies = {(Name:="Grupo Norte", RFC:="GNO010101AAA", Country:="México", State:="Jalisco"), (Name:="Norte Texas", RFC:="NTE010101AAA", Country:="Estados Unidos", State:="Texas")}
        Dim Countries As New List(Of Object)
        Dim Typed = Function(Company As (Name As String, RFC As String, Country As String, State As String)) New Action(Of Form)(
            Sub(Screen)
                TypeCrmCompany(Screen, Company.Name, Company.RFC)
                Countries.Add(Choose(Screen, "CountryLookUpEdit", Company.Country))
                Choose(Screen, "StateLookUpEdit", Company.State)
                MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "SaveBarButtonItem").PerformClick()
            End Sub)
        AddCrmCompanies(Sub(Screen)
                            ' The US and two of its states, added once CC has made the CRM's books.
                            Call New DefaultBooks.Country With {.Name = "Estados Unidos", .Abbreviation = "US"}.Save()
                            Dim US As Integer = DefaultBooks.Country.FindBy(New DefaultBooks.Country With {.Name = "Estados Unidos"}).Single.Id
                            For Each State As String In {"Texas", "California"}
                                Call New DefaultBooks.State With {.Name = State, .Abbreviation = State.Substring(0, 2).ToUpper, .CountryId = US}.Save()
                            Next
                            Typed(Companies(0))(Screen)
                        End Sub, Typed(Companies(1)))
        Dim Listed As New List(Of String)
        Assert.Empty(MessagesOf(AddressOf New MINETRA.WinForms.CRM.MenuOptions("AA") With {.ParentForm = m_Main}.PerformOption))
        Using List As Form = m_Main.MdiChildren.Single
            Activate(List)
            Dim Grid = MainWindowTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(List, "ClientGridView")
            For Each Company In Companies
                Grid.FocusedRowHandle = Grid.LocateByValue("NombreComercial", Company.Name)
                MainProgramTests.ScreensOpenedBy(m_Main, AddressOf MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(List, "EditBarButtonItem").PerformClick, New Dictionary(Of String, Action(Of Form)) From {
                    {"xCRC150011", Sub(Screen)
                                       Activate(Screen)
                                       Dim States = CType(Find(Screen, "StateLookUpEdit"), DevExpress.XtraEditors.LookUpEdit)
                                       ClickOn(States, New Drawing.Point(States.Width - 8, States.Height \ 2), Function() States.DroppedDown)
                                       Listed.Add(String.Join(",", States.Items.Cast(Of Object).Select(Function(i) States.GetItemText(i).Trim).OrderBy(Function(s) s)))
                                       ClickOn(States, New Drawing.Point(States.Width - 8, States.Height \ 2), Function() Not States.DroppedDown)
                                   End Sub}})
            Next
        End Using
        Assert.Equal(Countries.Select(Function(c) String.Join(",", DefaultBooks.State.GetSimpleHelpTable(CInt(c)).Rows.Cast(Of DataRow).Select(Function(r) r("Name").ToString.Trim).OrderBy(Function(s) s))), Listed)
        Assert.Equal("California,Texas", Listed(1))
    End Sub

    ''' <summary>
    ''' A company saved with Grabar closes its screen without validating its hidden boxes
    ''' (the contact's empty e-mail); a second screen closed unsaved, an RFC of the first typed, validates
    ''' nothing either (no RFC check, no duplicate companies).
    ''' </summary>
    <Fact>
    Public Sub CrmCompany_ScreenClosedSavedOrNot_ValidatesNothing()
        Dim Opened = AddCrmCompanies(Sub(Screen)
                                         TypeCrmCompany(Screen, "Grupo Norte", "GNO010101AAA")
                                         MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "SaveBarButtonItem").PerformClick()
                                         Assert.False(Screen.Visible)
                                     End Sub,
                                     Sub(Screen) TypeCrmCompany(Screen, "Grupo Norte Dos", "GNO010101AAA"))
        Assert.Equal({"xCRC150011", "Datos actualizados correctamente.", "xCRC150011"}, Opened)
    End Sub

    ''' <summary>
    ''' On a project of its own with the CRM's books (code CC) and a giro, ANA (of level 1) opens AA's
    ''' company list and adds with Agregar one company per answer, each given the screen (xCRC150011);
    ''' returns the screens opened.
    ''' </summary>
    Private Function AddCrmCompanies(ParamArray Answers() As Action(Of Form)) As List(Of String)
        SignInOnANewProject("EBookCrm")
        Assert.Equal(2, MessagesOf(AddressOf New MINETRA.WinForms.CRM.MenuOptions("CC").PerformOption, DialogResult.Yes).Count)
        [GLOBAL].gUsuario.Nivel = 1
        MINETRA.CoreFoundation.CRM.BusinessLayer.CLS_CoreBusiness_BAL.Save(New MINETRA.CoreFoundation.CRM.EntityObjects.CLS_CoreBusiness_Info With {.CoreBusiness = "Hotelería"})
        Dim Pending As New Queue(Of Action(Of Form))(Answers)
        Assert.Empty(MessagesOf(AddressOf New MINETRA.WinForms.CRM.MenuOptions("AA") With {.ParentForm = m_Main}.PerformOption))
        Using List As Form = m_Main.MdiChildren.Single
            Application.DoEvents()
            Dim Add As DevExpress.XtraBars.BarItem = MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(List, "AddBarButtonItem")
            Return MainProgramTests.ScreensOpenedBy(m_Main, Sub()
                                                                For Each Answer In Answers
                                                                    Add.PerformClick()
                                                                Next
                                                            End Sub, New Dictionary(Of String, Action(Of Form)) From {{"xCRC150011", Sub(Screen) Pending.Dequeue()(Screen)}})
        End Using
    End Function

    ''' <summary>Types on a company screen, once activated, the company's name, type, RFC and e-mail, and chooses its giro and executive.</summary>
    Private Shared Sub TypeCrmCompany(ByVal Screen As Form, ByVal Name As String, ByVal RFC As String)
        Activate(Screen)
        Find(Screen, "NombreComercialTextEdit").Text = Name
        CType(Find(Screen, "TipoComboBoxEdit"), DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex = 0
        Find(Screen, "RFCTextEdit").Text = RFC
        Find(Screen, "EmailTextEdit").Text = "ventas@norte.mx"
        CType(Find(Screen, "GiroLookUpEdit"), DevExpress.XtraEditors.LookUpEdit).SelectedIndex = 0
        CType(Find(Screen, "ExecutiveLookUpEdit"), DevExpress.XtraEditors.LookUpEdit).SelectedIndex = 0
    End Sub

    ''' <summary>Chooses in a lookup the item that shows Text, as the user picks it from its list; returns the item's value.</summary>
    Private Shared Function Choose(ByVal Screen As Form, ByVal Name As String, ByVal Text As String) As Object
        Dim Lookup = CType(Find(Screen, Name), DevExpress.XtraEditors.LookUpEdit)
        Lookup.SelectedIndex = Lookup.Items.Cast(Of Object).ToList.FindIndex(Function(i) Lookup.GetItemText(i).Trim = Text)
        Return Lookup.EditValue
    End Function

    ''' <summary>Reports: CA opens the report administrator.</summary>
    <Fact>
    Public Sub ReportCode_OpensTheReportAdministrator()
        Assert.IsType(Of MINETRA.WinForms.eBook.Forms.xEBR140011)(Perform("CA"))
    End Sub

    ''' <summary>
    ''' CA, a report with three questions, Visualizar: its question window (xEBR230013) shows each
    ''' prompt, where a click and the value typed go; the report (xEBR100016) lists the three values.
    ''' </summary>
    <Fact>
    Public Sub ReportWithThreeQuestions_EachPromptClickedAndTyped_TheReportListsTheirValues()
        SignInOnTheOwnProject()
        Dim Values As New Dictionary(Of String, String) From {{"@ZONA", "Norte"}, {"@CLIENTE", "Acme"}, {"@MINUTOS", "12"}}
        Call New CLS_ReportBAL().Save(New MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo With {.Name = "LlamadasPorZona", .SQLStatement = "select @ZONA as Zona, @CLIENTE as Cliente, @MINUTOS as Minutos", .ReporteX = True, .IsActive = True},
                                      Values.Keys.Select(Function(q) New MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportQuestionInfo With {.FilterName = q, .FilterPrompt = q, .FieldType = "TEXTO", .CompareOperator = "Igual a"}).ToList)
        Dim Listed As New List(Of String)
        Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
            {"xEBR230013", Sub(Questions)
                               Activate(Questions)
                               For Each Filter As Control In Find(Questions, "ClientPanel").Controls.Cast(Of Control).OrderBy(Function(c) c.Top)
                                   Dim Value As Control = Find(Filter, "FilterValueTextEdit")
                                   Dim Typed As String = Values(CStr(CallByName(Filter, "FilterName", CallType.Get)))
                                   ClickOn(Value, New Drawing.Point(10, Value.Height \ 2), Function() Value.Text = Typed, Typed)
                               Next
                               CType(Find(Questions, "AceptSimpleButton"), Button).PerformClick()
                           End Sub},
            {"xEBR100016", Sub(Report) Listed.AddRange(CType(CType(Find(Report, "ReportGridControl"), DevExpress.XtraGrid.GridControl).DataSource, DataTable).Rows(0).ItemArray.Select(Function(v) CStr(v)))}}
        Dim Reports As Form = Perform("CA")
        Dim Grid = MainWindowTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(Reports, "ReportGridView")
        Grid.FocusedRowHandle = Grid.LocateByValue("Id", New CLS_ReportBAL().GetId("LlamadasPorZona"))
        Assert.Equal({"xEBR230013", "xEBR100016"}, MainProgramTests.ScreensOpenedBy(m_Main, Sub() MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Reports, "VisualizarBarButtonItem").PerformClick(), Answers))
        Assert.Equal(Values.Values, Listed)
    End Sub

    ''' <summary>
    ''' On the advanced report editor (CA, Nuevo, Avanzada: xEBR210012) a question whose
    ''' Comparación is chosen last and one whose help is picked last (F4) are saved as chosen.
    ''' The first, edited again after both are added, offers as its parent only the second.
    ''' </summary>
    <Fact>
    Public Sub AdvancedReport_QuestionsChosenLast_AreSavedAsChosen()
        SignInOnTheOwnProject()
        Dim Help As DataRow = New CLS_HELP().GetSimpleHelpTable().Rows(0)
        Dim Parents As String = Nothing
        Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
            {"xEBR200011", Sub(Wizard)
                               CType(Find(Wizard, "rdbAdvanced"), RadioButton).Checked = True
                               Wizard.DialogResult = DialogResult.OK
                           End Sub},
            {"xEBR210012", Sub(Editor)
                               Find(Editor, "ReportNameTextEdit").Text = "VentasPorZona"
                               Find(Editor, "SqlStatementMemoEdit").Text = "select 1"
                               AddQuestion(Editor, "DescriptionTextEdit", "RepZona", Sub() ChooseItem(Editor, "CompareOperatorComboBoxEdit", "Diferente a"))
                               AddQuestion(Editor, "DescriptionTextEdit", "RepCliente", Sub()
                                                                                            Dim Field = CType(Find(Editor, "ParameterHelpTextEdit"), DevExpress.XtraEditors.ButtonEdit)
                                                                                            Field.PerformClick(Field.Properties.Buttons(0))
                                                                                        End Sub)
                               MainWindowTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(Editor, "ParameterGridView").FocusedRowHandle = 0
                               MainWindowTests.Member(Of ToolStripButton)(Editor, "tsbEditParameter").PerformClick()
                               Parents = String.Join(",", CType(Find(Editor, "FiltroPadreComboBoxEdit"), DevExpress.XtraEditors.ComboBoxEdit).Properties.Items.Cast(Of Object))
                               MainWindowTests.Member(Of ToolStripButton)(Editor, "tsbCancelParameter").PerformClick()
                               MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Editor, "SaveBarButtonItem").PerformClick()
                           End Sub},
            {"ayuda", Sub(List) Pick(List, Help(1).ToString.Trim)}}
        Dim Reports As Form = Perform("CA")
        Dim Opened = MainProgramTests.ScreensOpenedBy(m_Main, Sub() MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Reports, "NuevoBarButtonItem").PerformClick(), Answers)
        Assert.Equal({"xEBR200011", "xEBR210012", "ayuda", "Reporte actualizado correctamente."}, Opened)
        Assert.Equal({"RepZona|TEXTO|Diferente a|0", "RepCliente|TEXTO|Igual a|" & Help(0).ToString}, SavedQuestions("RepZona", "RepCliente"))
        Assert.Equal("RepCliente", Parents)
    End Sub

    ''' <summary>
    ''' On the dashboard editor (XEBD450010, Agregar: xEBD470010) a question whose field
    ''' type is chosen last is saved with that type.
    ''' </summary>
    <Fact>
    Public Sub Dashboard_QuestionTypeChosenLast_IsSavedAsChosen()
        SignInOnTheOwnProject()
        Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
            {"xEBD470010", Sub(Editor)
                               Find(Editor, "NameTextEdit").Text = "TableroVentas"
                               Dim Design = Find(Editor, "XMLFileButtonEdit")
                               Design.Text = "tablero.xml"
                               Design.Tag = "<Dashboard />"
                               AddQuestion(Editor, "DescriptionParamTextEdit", "TabZona", Sub() ChooseItem(Editor, "FieldTypeComboBoxEdit", "FECHA"))
                               MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Editor, "SaveBarButtonItem").PerformClick()
                           End Sub}}
        Dim Opened = MainProgramTests.ScreensOpenedBy(m_Main, Sub() MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Perform("XEBD450010"), "AddBarButtonItem").PerformClick(), Answers)
        Assert.Contains("xEBD470010", Opened)
        Assert.Equal({"TabZona|FECHA|Igual a|0"}, SavedQuestions("TabZona"))
    End Sub

    ''' <summary>
    ''' On a question panel: Agregar, the question's name and prompt (in PromptEditor), its type TEXTO
    ''' and Comparación "Igual a" chosen, then Last, the last thing the user does, and Aceptar.
    ''' </summary>
    Private Shared Sub AddQuestion(ByVal Editor As Form, ByVal PromptEditor As String, ByVal Name As String, ByVal Last As Action)
        MainWindowTests.Member(Of ToolStripButton)(Editor, "tsbAddParameter").PerformClick()
        Find(Editor, "ParameterNameTextEdit").Text = Name
        Find(Editor, PromptEditor).Text = "¿" & Name & "?"
        ChooseItem(Editor, "FieldTypeComboBoxEdit", "TEXTO")
        ChooseItem(Editor, "CompareOperatorComboBoxEdit", "Igual a")
        Last()
        MainWindowTests.Member(Of ToolStripButton)(Editor, "tsbAcceptParameter").PerformClick()
    End Sub

    ''' <summary>Chooses in a combo of fixed items the item Text, as the user picks it from its list.</summary>
    Private Shared Sub ChooseItem(ByVal Screen As Form, ByVal Name As String, ByVal Text As String)
        Dim Combo = CType(Find(Screen, Name), DevExpress.XtraEditors.ComboBoxEdit)
        Combo.SelectedIndex = Combo.Properties.Items.IndexOf(Text)
    End Sub

    ''' <summary>The saved questions (dbCONF_VARIABLESX) of the names given: name, field type, comparison and help id.</summary>
    Private Shared Function SavedQuestions(ByVal ParamArray Names As String()) As IEnumerable(Of String)
        Return SqlHelper.ExecuteDatatable("select VARIABLE, TIPO_DATO, COMPARATIVO, HELPID from dbCONF_VARIABLESX order by ID", [GLOBAL].CONFIG.SystemConnectionString).Rows.Cast(Of DataRow).
            Where(Function(r) Names.Contains(r("VARIABLE").ToString.Trim)).Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) v.ToString.Trim)))
    End Function

    ''' <summary>
    ''' Dashboards: CCB opens eBOOK's dashboard screen in advanced mode. Its viewer shows a dashboard
    ''' that has no stored procedure with the balance of its '+' row summed from the rows of its
    ''' workspace, with no error.
    ''' </summary>
    <Fact>
    Public Sub AdvancedDashboardCode_OpensTheDashboardsInAdvancedMode()
        Dim Screen As Form = Perform("CCB")
        Assert.Equal("LORVAVEX.eBOOK.frmTablerosdeControl", Screen.GetType.FullName)
        Assert.True(CBool(Screen.GetType.GetProperty("AdvancedMode").GetValue(Screen)))

        Dim Connection As String = [GLOBAL].CONFIG.SystemConnectionString
        Dim WorkSpace As Integer = NewBook("Ventas", ("Cuenta", "TEXTO"), ("Importe", "NUMERO"))
        SqlHelper.ExecuteNonQuery("insert into Ventas (Cuenta, Importe) values ('A100', 10), ('A100', 5), ('B200', 7)", Connection)
        SqlHelper.ExecuteNonQuery("insert into dbEFCONF20 (NOMBRE20, NOMREP20, ESTATUS, FORREP20, CVEBLOQ20, PROCEDURE20) values ('Saldos', 'dbEFCSaldos', 'A', 'R', " & WorkSpace & ", '')", Connection)
        SqlHelper.ExecuteNonQuery("insert into dbCONF_NIVEL (COLUMNA, TIPO, ORDEN, TABLERO) select 'Cuenta', 'NIVEL', 1, max(ID) from dbEFCONF20 union all select 'Importe', 'DATO', 1, max(ID) from dbEFCONF20", Connection)
        SqlHelper.ExecuteNonQuery("create table dbEFCSaldos (ID int identity primary key, RENGLON int, OPER1 nvarchar(2), CNIVELD nvarchar(100), DEPARTAMENTO nvarchar(50), C100 nvarchar(100), D100 nvarchar(50), NVAR nvarchar(50), PRINT_ROW bit, ENCABEZADO nvarchar(100), ANEXO nvarchar(100))", Connection)
        SqlHelper.ExecuteNonQuery("insert into dbEFCSaldos (RENGLON, OPER1, CNIVELD, DEPARTAMENTO, C100, D100, PRINT_ROW, ENCABEZADO, ANEXO) values (1, '+', 'A100', '', '', '', 1, 'Cuenta A100', '')", Connection)
        Dim Shown As DataTable = Nothing
        Dim Opened = MainProgramTests.ScreensOpenedBy(m_Main, Sub() CType(Find(Screen, "Button1"), Button).PerformClick(), New Dictionary(Of String, Action(Of Form)) From {
            {"frmCONFTABLEROS", Sub(Viewer)
                                    Dim List = CType(Find(Viewer, "dgvTableros"), DataGridView)
                                    List.CurrentCell = List.Rows(0).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                                    CType(Find(Viewer, "btnAbrir"), Button).PerformClick()
                                    Shown = CType(CType(Find(Viewer, "dgvTablero"), DataGridView).DataSource, DataTable)
                                End Sub}})
        Assert.Equal({"frmCONFTABLEROS"}, Opened)
        Assert.Equal("Cuenta A100", Shown.Rows(0)("DISPLAYMEMBER"))
        Assert.Equal(15.0, CDbl(Shown.Rows(0)("Importe")))
    End Sub

    ''' <summary>Utilities: DA opens the deletion of book records.</summary>
    <Fact>
    Public Sub UtilityCode_OpensRecordDeletion()
        Assert.IsType(Of MINETRA.WinForms.eBook.xEBP160011)(Perform("DA"))
    End Sub

    ''' <summary>
    ''' DA's Copiar copies the rows that Cargar put in the grid, from the book they came from, even
    ''' when another book has been picked since: here into the same book, after its confirmation.
    ''' </summary>
    <Fact>
    Public Sub RecordDeletion_CopyAfterAnotherBookIsPicked_CopiesTheLoadedRows()
        SignInOnTheOwnProject()
        Dim Loaded As Integer = NewBook("Origen", ("Folio", "TEXTO"))
        Dim Other As Integer = NewBook("Otro", ("Folio", "TEXTO"))
        NewDocument(Loaded, ("Folio", "ORIGEN-1"))
        NewDocument(Other, ("Folio", "OTRO-1"))
        Dim Screen As Form = Perform("DA")
        Dim Book = MainWindowTests.Member(Of DevExpress.XtraBars.BarEditItem)(Screen, "BookBarEditItem")
        Book.EditValue = Loaded
        MessagesOf(Sub() MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "LoadDataBarButtonItem").PerformClick(), DialogResult.Yes)
        Book.EditValue = Other
        MainProgramTests.ScreensOpenedBy(m_Main, Sub() MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "CopyRowsBarButtonItem").PerformClick(),
            New Dictionary(Of String, Action(Of Form)) From {
            {"xFrmSimpleLookUpSelector", Sub(Selector)
                                             CType(Selector.GetType.GetField("LookUpEdit").GetValue(Selector), DevExpress.XtraEditors.LookUpEdit).EditValue = Loaded
                                             Selector.DialogResult = DialogResult.OK
                                         End Sub},
            {"MessageBoxForm", Sub(Box) Box.DialogResult = DialogResult.Yes}})
        Assert.Equal({"ORIGEN-1", "ORIGEN-1"}, SqlHelper.ExecuteDatatable("select Folio from " & New CLS_Book().GetBook(Loaded).HeaderTableName & " order by NUM_DOC", [GLOBAL].CONFIG.SystemConnectionString).Rows.Cast(Of DataRow).Select(Function(r) r("Folio").ToString.Trim))
    End Sub

    ''' <summary>Users and permissions: XPWC120011 opens the positions.</summary>
    <Fact>
    Public Sub PositionsCode_OpensThePositions()
        Assert.IsType(Of MINETRA.WinForms.ABCP.Forms.xPWC280010)(Perform("XPWC120011"))
    End Sub

    ''' <summary>Picks on an F4 help list the first row that shows Text (the first row, Text Nothing), as a user does.</summary>
    Private Shared Sub Pick(ByVal Help As Form, Optional ByVal Text As String = Nothing)
        Dim List = CType(GetType(EVRERA.Forms.FRM_Lookup).GetField("grdDatos", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Help), DataGridView)
        List.CurrentCell = List.Rows.Cast(Of DataGridViewRow).First(Function(r) Text Is Nothing OrElse r.Cells.Cast(Of DataGridViewCell).Any(Function(c) CStr(c.Value).Trim = Text)).Cells(0)
        Help.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Virtual books, one screen over each source: ABAA (SQL Server) lists the server's tables and saves the
    ''' book of the chosen one; ABAB (Excel) lists the sheets of the chosen .xls file and saves the book of
    ''' one (its header row names the columns; its rows keep their dates); ABAC asks for an MS Access file; FA (Oracle) tests its connection, which no Oracle server
    ''' answers here. ABAD then updates the SQL Server and the Excel book, each chosen with F4, from its
    ''' source (EP300010, on a thread of its own that closes the window and then says so).
    ''' </summary>
    <Fact>
    Public Sub VirtualBookCodes_SaveTheBookOfTheirSource_WhichABADUpdates()
        Dim config As CLS_Config99 = [GLOBAL].CONFIG
        SQLDisconectedSchema.ExecuteNonQuery("create table dbo.Clientes (Clave varchar(10), Saldo money); insert into dbo.Clientes values ('C01', 10), ('C02', 20)", config.SystemConnectionString, 999)
        Dim Workbook As String = Path.Combine(Path.GetTempPath(), "EBookProgramTests_ventas.xls")
        Using Book As New ClosedXML.Excel.XLWorkbook, File As New FileStream(Workbook, FileMode.Create)
            Dim Sheet = Book.Worksheets.Add("Ventas")
            Sheet.Cell(1, 1).Value = "Folio"
            Sheet.Cell(2, 1).Value = "V01"
            Sheet.Cell(3, 1).Value = "V02"
            Sheet.Cell(1, 2).Value = "Fecha"
            Sheet.Cell(2, 2).Value = New Date(2026, 3, 15)
            Sheet.Cell(3, 2).Value = New Date(2026, 4, 1)
            Book.SaveAs(File)
        End Using
        Dim Seen As New List(Of String)
        Using Worker As New Timer With {.Interval = 300}, Answer As New Timer With {.Interval = 300}
            AddHandler Worker.Tick, Sub()
                                        Dim Screen = Application.OpenForms.OfType(Of MINETRA.WinForms.eBook.EC290030).FirstOrDefault(Function(f) f.Visible)
                                        If Screen Is Nothing Then Return
                                        Worker.Stop()
                                        Seen.Add(Screen.Text & "|" & Find(Screen, "lblTabla").Text & "|" & If(Find(Screen, "pnlServidor").Visible, "servidor", "") & If(Find(Screen, "pnlArchivo").Visible, "archivo", ""))
                                        If Seen.Count = 1 OrElse Seen.Count = 4 Then
                                            Find(Screen, "txtServidor").Text = config.Server
                                            Find(Screen, "txtBase").Text = config.DbSystem
                                            Find(Screen, "txtUsuario").Text = config.Username
                                            Find(Screen, "txtPassword").Text = config.Password
                                            CType(Find(Screen, "btnConectar"), Button).PerformClick()
                                            If Seen.Count = 4 Then
                                                Screen.Close()
                                                Return
                                            End If
                                            CType(Find(Screen, "cboTabla"), ComboBox).SelectedItem = "dbo.Clientes"
                                        ElseIf Seen.Count = 2 Then
                                            ' The file dialog is answered as a user does: the file's name typed, then Open (again at each tick
                                            ' until the dialog has closed: Open does nothing while the dialog is not yet shown).
                                            Dim Dialog = GetType(MINETRA.WinForms.eBook.EC290030).GetProperty("dlgArchivo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Screen)
                                            AddHandler Answer.Tick, Sub()
                                                                        Dim Field = Function(Name As String) GetType(FileDialog).GetField(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Dialog)
                                                                        CType(Field("fileNameComboBox"), ComboBox).Text = Workbook
                                                                        CType(Field("openSaveButton"), Button).PerformClick()
                                                                    End Sub
                                            Answer.Start()
                                            CType(Find(Screen, "btnArchivo"), Button).PerformClick()
                                            Answer.Stop()
                                            CType(Find(Screen, "cboTabla"), ComboBox).SelectedItem = "Ventas"
                                        Else
                                            Screen.Close()
                                            Worker.Start()
                                            Return
                                        End If
                                        ' The first column (Clave, Folio) is the book's key.
                                        CType(Find(Screen, "dgvColumnas"), DataGridView).Rows(0).Cells("Llave").Value = True
                                        CType(Find(Screen, "btnGuardar"), Button).PerformClick()
                                        Worker.Start()
                                    End Sub
            Worker.Start()
            For Each Code As String In {"ABAA", "ABAB", "ABAC", "FA"}
                Assert.Equal(If(Code = "ABAC", {}, If(Code = "FA", {"EC290030.btnConectar_Click: ORA-12541: TNS:No listener"}, {"Book virtual creado correctamente."})), MessagesOf(Sub() PerformOption(Code)))
            Next
        End Using
        Assert.Equal({"Book virtual de SQL Server|Tabla:|servidor", "Book virtual de archivo|Hoja:|archivo", "Book virtual de MS Access|Tabla:|archivo", "Book virtual de Oracle|Tabla:|servidor"}, Seen)

        PerformOption("ABAD")
        Dim Update As MINETRA.WinForms.eBook.EC300013 = m_Main.MdiChildren.OfType(Of MINETRA.WinForms.eBook.EC300013).Single
        Dim Rows As New List(Of String)
        ' Between the Clientes book's updates its source changes: a row added and one changed, then one removed.
        Dim Changes As New Queue(Of String)({"insert into dbo.Clientes values ('C03', 30); update dbo.Clientes set Saldo = 15 where Clave = 'C01'", "delete from dbo.Clientes where Clave = 'C02'"})
        Dim Clientes As New List(Of String)
        For Each Name As String In {"Clientes", "Ventas", "Clientes", "Clientes"}
            Assert.Equal({"ayudaF4x", "EP300010", "Book Actualizado correctamente."}, UpdateVirtualBook(Update, Name))
            Dim Table As String = New CLS_Book().GetBook(New CLS_Book().GetId(Name)).HeaderTableName
            Dim Book = SqlHelper.ExecuteDatatable("select * from " & Table, config.SystemConnectionString).Rows.Cast(Of DataRow)
            Rows.AddRange(Book.Select(Function(r) r(If(Name = "Clientes", "Clave", "Folio")).ToString.Trim))
            If Name = "Ventas" Then
                ' The sheet's header row names the columns; its rows come with their dates.
                Assert.Equal({"V01=2026-03-15", "V02=2026-04-01"}, Book.Select(Function(r) r("Folio").ToString.Trim & "=" & CDate(r("Fecha")).ToString("yyyy-MM-dd")).OrderBy(Function(x) x).ToArray)
            End If
            If Name = "Clientes" Then
                Clientes.Add(String.Join(",", Book.Select(Function(r) r("Clave").ToString.Trim & "=" & CDbl(r("Saldo"))).OrderBy(Function(s) s)))
                If Changes.Count > 0 Then SQLDisconectedSchema.ExecuteNonQuery(Changes.Dequeue(), config.SystemConnectionString, 999)
            End If
        Next
        Assert.Superset(New HashSet(Of String) From {"C01", "C02", "V01", "V02"}, New HashSet(Of String)(Rows))
        Assert.Equal({"C01=10,C02=20", "C01=15,C02=20,C03=30", "C01=15,C03=30"}, Clientes)
    End Sub

    ''' <summary>
    ''' On ABAD's screen (EC300013) the book's name typed, then F4 (the help lists the virtual books of that name, the
    ''' first is picked) and Actualizar; its progress window (EP300010) is waited for while it is open, as its user does, then
    ''' until its update and its clock end.
    ''' Gives the screens and messages opened, and Clock, the progress window's clock thread.
    ''' </summary>
    Private Function UpdateVirtualBook(ByVal Update As Form, ByVal Name As String, Optional ByRef Clock As Threading.Thread = Nothing) As List(Of String)
        Dim Progress As Threading.Thread = Nothing
        Dim Process As Threading.Thread = Nothing
        Dim Thread = Function(Window As Form, Member As String) CType(GetType(MINETRA.WinForms.eBook.EP300010).GetField(Member, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Window), Threading.Thread)
        Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
            {"ayudaF4x", Sub(Help) Pick(Help)},
            {"EP300010", Sub(Window)
                             Activate(Window)
                             Process = Thread(Window, "trdProcess")
                             Progress = Thread(Window, "trdProgress")
                             ' The user waits while the window is open, as eBOOK's window loop runs on.
                             While Window.Visible AndAlso Window.DialogResult = DialogResult.None
                                 Application.DoEvents()
                                 Threading.Thread.Sleep(10)
                             End While
                         End Sub}}
        Dim Field As Control = Find(Update, "txtBook")
        Field.Text = Name
        UpdateVirtualBook = MainProgramTests.ScreensOpenedBy(m_Main, Sub()
                                                                         GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Field, {New KeyEventArgs(Keys.F4)})
                                                                         CType(Find(Update, "btnActualizar"), Button).PerformClick()
                                                                         Dim Until As Date = Now.AddMinutes(1)
                                                                         While (Process.IsAlive OrElse Progress.IsAlive) AndAlso Now < Until
                                                                             Application.DoEvents()
                                                                         End While
                                                                     End Sub, Answers)
        Clock = Progress
    End Function

    ''' <summary>
    ''' ABAD on a SQL Server virtual book whose source table was renamed says that the book could not
    ''' be updated, and its progress window's clock stops: eBOOK's main window stays open and opens another option,
    ''' and ABAD once the table has its name again updates the book; a second update keeps a row with a NULL column.
    ''' </summary>
    <Fact>
    Public Sub VirtualBookUpdate_FailedOnARenamedSource_LeavesEBookRunning()
        Dim config As CLS_Config99 = [GLOBAL].CONFIG
        SQLDisconectedSchema.ExecuteNonQuery("create table dbo.Cuentas (Clave varchar(10), Saldo money); insert into dbo.Cuentas values ('K01', 5), ('K02', NULL)", config.SystemConnectionString, 999)
        Dim Book As New CLS_BookVirtual With {.BookName = "Cuentas", .Server = config.Server, .Database = config.DbSystem, .UserName = config.Username, .Password = config.Password, .TableSchema = "dbo", .TableName = "Cuentas"}
        For Each Column In {("Clave", True, CLS_Template_Fields.eFieldTypes.Texto), ("Saldo", False, CLS_Template_Fields.eFieldTypes.Numero)}
            Book.FieldConfigurations.Add(New CLS_VirtualBookField With {.ColumnName = Column.Item1, .OriginalColumn = Column.Item1, .IncludeColumn = True, .IsKeyColumn = CStr(Column.Item2), .ColumnType = Column.Item3})
        Next
        Assert.True(Book.Save() > 0)
        PerformOption("ABAD")
        Dim Update As MINETRA.WinForms.eBook.EC300013 = m_Main.MdiChildren.OfType(Of MINETRA.WinForms.eBook.EC300013).Single
        Dim Clock As Threading.Thread = Nothing
        SQLDisconectedSchema.ExecuteNonQuery("exec sp_rename 'dbo.Cuentas', 'CuentasAnteriores'", config.SystemConnectionString, 999)
        ' The data layer's own messages (the procedure's rebuild and run that failed) come before the window's.
        Dim Failed As List(Of String) = UpdateVirtualBook(Update, "Cuentas", Clock)
        Assert.Equal({"ayudaF4x", "EP300010"}, Failed.Take(2))
        Assert.Equal("Ocurrió un problema por lo cual el book virtual no pudo actualizarse.", Failed.Last)
        Assert.False(Clock.IsAlive)
        Assert.True(m_Main.Visible)
        PerformOption("AAB")
        Application.DoEvents()
        Assert.Single(m_Main.MdiChildren.OfType(Of MINETRA.WinForms.eBook.Forms.xEBC120013))
        SQLDisconectedSchema.ExecuteNonQuery("exec sp_rename 'dbo.CuentasAnteriores', 'Cuentas'", config.SystemConnectionString, 999)
        For Each Pass In {1, 2}
            Assert.Equal({"ayudaF4x", "EP300010", "Book Actualizado correctamente."}, UpdateVirtualBook(Update, "Cuentas"))
        Next
        Assert.Equal({"K01", "K02"}, SqlHelper.ExecuteDatatable("select Clave from " & New CLS_Book().GetBook(New CLS_Book().GetId("Cuentas")).HeaderTableName & " order by Clave", config.SystemConnectionString).Rows.Cast(Of DataRow).Select(Function(r) r("Clave").ToString.Trim))
    End Sub

    ''' <summary>
    ''' eBOOK's start on a settings file that can't be read: it says so ("Main : ...") and ends, without
    ''' its licence check and without its main window.
    ''' </summary>
    <Fact>
    Public Sub Start_OnAMalformedSettingsFile_SaysSoAndEnds()
        MainProgramTests.EndsAfterItsMessageOnAMalformedSettingsFile("eBOOK.exe ANA CLAVE1")
    End Sub

    ''' <summary>
    ''' "eBOOK.exe login password" on the project of the shipped settings (its databases
    ''' made by CHK_NET's import, the client named as CHK_NET's wizard names it, the user saved by ABCP's
    ''' class) stops at the licence check, which refuses here, and hands over to CHK_NET without signing
    ''' in; behind that check, with the settings read and the user signed in as the start does, the main
    ''' window xEBM100012 opens with no message on the way.
    ''' </summary>
    <Fact>
    Public Sub Start_WithoutLicence_OpensChkNet_BehindItTheUserOpensTheMainWindow()
        Dim config As New CLS_Config99("Lorvavex")
        config.Read()
        ResetDatabases(config, False, config.DbSystem, config.DbPass, config.DbWelravia)
        Assert.True(New MINETRA.Chk_Net.BusinessLayer.CLS_Project().ImportLibrary(New MINETRA.CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo With {
            .Id = CInt(config.ProjectCode), .ClientId = 1, .ConfigurationName = config.ProjectName, .ProjectKey = config.ProjectName, .Exe_Version = "5.2.0.7", .IdSerial = 1, .LicenseObjectId = "1", .LicenseSerial = "SIN LICENCIA",
            .EbookServer = config.Server, .EbookUser = config.Username, .EbookPassword = config.Password, .EbookDatabase = config.DbSystem,
            .PasswordServer = config.Server, .PasswordUser = config.Username, .PasswordPassword = config.Password, .PasswordDatabase = config.DbPass,
            .WelraviaServer = config.Server, .WelraviaUser = config.Username, .WelraviaPassword = config.Password, .WelraviaDatabase = config.DbWelravia}, False))
        config.CONN_STRING_SIST = config.WelraviaConnectionString
        config.CONN_STRING_PASS = config.PassConnectionString
        config.CONN_STRING_BOOK = config.SystemConnectionString
        [GLOBAL].CONFIG = config
        Dim ClientConfiguration As New MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_ClientConfiguration
        Dim Client = ClientConfiguration.GetConfig()
        Client.ClientName = "Comercial del Norte"
        ClientConfiguration.Save(Client)
        Assert.True(New Classes.CLS_USUARIO With {.Iniciales = "ANB", .Nombre = "Ana Beltrán", .Login = "ANA", .Password = "CLAVE1", .Nivel = 1}.Insert() > 0)

        Assert.EndsWith(IO.Path.Combine(Application.StartupPath, "CHK_NET.exe") & " LORVAVEX", MainProgramTests.ChkNetOpenedAfterTheLicenceWarning("eBOOK.exe ANA CLAVE1"))

        Assert.True(Classes.CLS_USUARIO.ExistUsuario_("ANA", "CLAVE1"))
        [GLOBAL].gUsuario = Classes.CLS_USUARIO.GetUsuaurioByLogin_("ANA")
        Using Main As Form = CType(Activator.CreateInstance(Type.GetType("LORVAVEX.xEBM100012, eBOOK", True)), Form)
            Assert.Empty(MessagesOf(AddressOf Main.Show))
        End Using
    End Sub

    ''' <summary>
    ''' A ribbon item of the main window xEBM100012 opens its screen inside the window. Each item of the ribbon,
    ''' the project menus' update and the second integrator among them, is in its list, found by its own id, below MaxItemId.
    ''' </summary>
    <Fact>
    Public Sub MainWindowRibbonItem_OpensItsScreenInsideTheWindow()
        Using Main As Form = CType(Activator.CreateInstance(Type.GetType("LORVAVEX.xEBM100012, eBOOK", True)), Form)
            Dim Ribbon = CType(Main, MINETRA.WinForms.MinetraMainMenuRibbonMDIForm).RibbonControl
            For Each Name In {"ActualizarMenusProyectoBarButtonItem", "Integrador2BarButtonItem"}
                Dim RibbonItem = MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Main, Name)
                Assert.Same(RibbonItem, Ribbon.Items.FindById(RibbonItem.Id))
                Assert.True(RibbonItem.Id < Ribbon.MaxItemId, Name)
            Next
            Dim Item = CType(Main.GetType.GetProperty("BookConfigurationBarButtonItem", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Main), DevExpress.XtraBars.BarButtonItem)
            Item.PerformClick()
            Application.DoEvents()
            Assert.IsType(Of MINETRA.WinForms.eBook.Forms.xEBC120013)(Main.MdiChildren.Single())
        End Using
    End Sub

    ''' <summary>Raises Activated on a screen that loads then, as a desktop does when it shows it (Xvfb activates no window).</summary>
    Friend Shared Sub Activate(ByVal Screen As Form)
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
    ''' Two signature cycles added on a book of purchase orders through XEBD270010 (its book
    ''' chosen with F4); the menu option CICLOFIRMAS of one opens its menu (xEBD430010), whose
    ''' reports list the book's documents: the general signatures both; those to sign both, until
    ''' ANA, signer of the cycle's group, checks OC-1 there and signs it (her login asked: a wrong password typed
    ''' first is refused and the login stays open for the right one); the signed
    ''' ones OC-1; the history both, with the group's signature on OC-1. Each report but the
    ''' general asks the user's initials (xEBR230013). The group, made on xEBD290010
    ''' with a step picked in its list, is found as the user's step by GetWorkFlowStep.
    ''' OC-2 signed with the Firmar of BA's capture, GASTOS chosen, is stored under the group REV; Firmar pressed again is refused, with no success after it.
    ''' On the general report, OC-4 signed shows its message on the refreshed list, and checked again with OC-3 is refused.
    ''' The cycle made hierarchical, OC-5 signed on the capture too is stored under REV, whose signer has signed other documents; pressed again, refused.
    ''' A first level with no signers yet added ahead of REV, OC-6 signed on the general report is stored under REV.
    ''' </summary>
    <Fact>
    Public Sub SignatureCycles_TwoOnABook_ReportsListTheDocumentsToSignAndSigned()
        SignInOnTheOwnProject()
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
                     MainProgramTests.ScreensOpenedBy(m_Main, Sub() PerformOption("XEBD270010"), Answers))
        Dim Saved As DataTable = New CLS_CicloDeFirmasBAL().GetCiclosByBookId(BookId)
        Assert.Equal({"COMPRAS", "GASTOS"}, Saved.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Clave")).Trim))

        Dim CycleId As Integer = New CLS_CicloDeFirmasBAL().GetEntityObject("GASTOS").Id
        Dim MenuId As Integer = MainProgramTests.NewMenuOption("Ciclo GASTOS", "CICLOFIRMAS", CycleId)
        ' The user's setting first, as ABCP saves it: the permissions 0 to 3 (general, to sign, signed,
        ' history) of the system CICLOFIRMA, which the project's verification grants only to the users it found.
        Dim Grant As New Classes.CLS_PERMISOS With {.Sistema = CStr(New MINETRA.CoreFoundation.ABCP.BusinessLayer.CLS_System().GetEntityObject("CICLOFIRMA").Id)}
        For Permission As Integer = 0 To 3
            Grant(Permission) = True
        Next
        Grant.Save([GLOBAL].gUsuario.ID)
        ' The cycle's group REV is made on xEBD290010, PASO1 picked in its step list (PASO2 saved
        ' first, so that PASO1's record number is not its order); ANA (ANB) is its only signer, as xEBD300010 saves them.
        For Each S In {("PASO2", 2), ("PASO1", 1)}
            Call New CLS_PasosFlujoDeTrabajoBAL().Save(New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_PasosFlujoDeTrabajoInfo With {.IdCiclo = CycleId.ToString, .ClavePaso = S.Item1, .Nombre = S.Item1, .OrdenDelPaso = S.Item2})
        Next
        Assert.Equal({"xEBD290010"}, MainProgramTests.ScreensOpenedBy(m_Main, Sub() Call New MINETRA.WinForms.eBook.Forms.xEBD290010(CycleId).ShowDialog(), New Dictionary(Of String, Action(Of Form)) From {
            {"xEBD290010", Sub(Group)
                               For Each Field In {("ClaveTextEdit", "REV"), ("NombreTextEdit", "Revision")}
                                   Dim Box As Control = Find(Group, Field.Item1)
                                   ClickOn(Box, New Drawing.Point(10, Box.Height \ 2), Function() Box.Text = Field.Item2, Field.Item2)
                               Next
                               PickFromList(Group, "PasoFlujoTrabajoLookUpEdit", "PASO1")
                               Dim Order = CType(Find(Group, "OrdenJerarquicoSpinEdit"), NumericUpDown), Sign = CType(Find(Group, "ActivarFirmaCheckEdit"), CheckBox), Ok As Control = Find(Group, "OkSimpleButton")
                               ClickOn(Order, New Drawing.Point(Order.Width - 6, Order.Height \ 4), Function() Order.Value = 1)
                               ClickOn(Sign, New Drawing.Point(8, Sign.Height \ 2), Function() Sign.Checked)
                               ClickOn(Ok, New Drawing.Point(Ok.Width \ 2, Ok.Height \ 2), Function() Group.DialogResult = DialogResult.OK)
                           End Sub}}))
        Dim GroupId As Integer = New CLS_GruposFirmantesBAL().GetEntityObject("REV").Id
        NewSigner(GroupId, "ANB")
        ' GetWorkFlowStep (the steps of a workflow cycle's signer) finds PASO1 as the user's step.
        Assert.Equal({GroupId & ":PASO1"}, New CLS_PasosFlujoDeTrabajoBAL().GetWorkFlowStep("ANB", CycleId).Rows.Cast(Of DataRow).Select(Function(r) r("GrupoId") & ":" & CStr(r("ClavePaso")).Trim))

        ' Each report (a subset): its title and the folios it lists once loaded (in the history, those that the group signed).
        Dim NonPublic As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim Listed As New List(Of String)
        Dim Shown As Action(Of Form, Object) =
            Sub(Screen, Previous)
                Dim Grid = CType(Find(Screen, "SubsetGridControl"), DevExpress.XtraGrid.GridControl)
                Dim Deadline As Date = Now.AddSeconds(20)
                While (Grid.DataSource Is Previous OrElse Not CBool(GetType(MINETRA.WinForms.eBookGeneralRibbonForm).GetField("bEnableEvents", NonPublic).GetValue(Screen))) AndAlso Now < Deadline
                    Application.DoEvents()
                End While
                Listed.Add(Screen.Text & ": " & String.Join(", ", CType(Grid.DataSource, DataTable).Rows.Cast(Of DataRow).Select(
                    Function(r) CStr(r("Folio")) & If(r.Table.Columns.Contains("REV_FechaFirma") AndAlso Not IsDBNull(r("REV_FechaFirma")), " firmado", ""))))
            End Sub
        Dim StillOpen As Boolean
        Dim Opened = MainProgramTests.ScreensOpenedBy(m_Main,
            Sub()
                Call New MINETRA.WinForms.Welravia.CLS_EXEC_MENU_OPTIONS With {.ParentForm = m_Main}.ExecuteOptionMenu(New MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_MENU_FILE().GetMenuOption(MenuId), 1, 0)
                Dim Menu As Form = m_Main.MdiChildren.Single()
                For Each Report As String In {"FirmasGeneralesWF", "FirmasPorRealizarWF", "FirmasRealizadasWF", "HistorialFirmasWF"}
                    CType(Find(Menu, Report), Button).PerformClick()
                Next
            End Sub,
            New Dictionary(Of String, Action(Of Form)) From {
            {"xEBC560013", Sub(Screen)
                               ' The subset reads its rows in the background once activated.
                               Activate(Screen)
                               Shown(Screen, Nothing)
                               If Screen.Text.StartsWith("FIRMAS POR REALIZAR") Then
                                   ' ANA checks OC-1 and signs it; the list is refreshed.
                                   Dim Before As Object = CType(Find(Screen, "SubsetGridControl"), DevExpress.XtraGrid.GridControl).DataSource
                                   CType(GetType(MINETRA.WinForms.eBook.Forms.xEBC560013).GetField("TempGridCheckMarksSelection", NonPublic).GetValue(Screen), MINETRA.WinForms.Common.GridCheckMarksSelection).SelectRow(0, True)
                                   MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "SignDocumentBarButtonItem").PerformClick()
                                   Shown(Screen, Before)
                               End If
                           End Sub},
            {"xEBR230013", AddressOf Activate},
            {"xPWC310010", Sub(Login)
                               Dim Password As Control = Find(Login, "PasswordTextEdit")
                               Dim Ok As Control = Find(Login, "OkSimpleButton")
                               ' This answer runs inside the login's own loop, which ends a closed login only once it returns: its close is seen by FormClosed.
                               Dim Closed As Boolean
                               AddHandler Login.FormClosed, Sub() Closed = True
                               ClickOn(Find(Login, "LoginTextEdit"), New Drawing.Point(10, 10), Function() Find(Login, "LoginTextEdit").Text = "ANA", "ANA")
                               ClickOn(Password, New Drawing.Point(10, 10), Function() Password.Text = "MALA1", "MALA1")
                               ClickOn(Ok, New Drawing.Point(Ok.Width \ 2, Ok.Height \ 2), Function() Password.Text = "")
                               StillOpen = Login.Visible AndAlso Not Closed
                               ClickOn(Password, New Drawing.Point(10, 10), Function() Password.Text = "CLAVE1", "CLAVE1")
                               ClickOn(Ok, New Drawing.Point(Ok.Width \ 2, Ok.Height \ 2), Function() Login.DialogResult = DialogResult.OK)
                           End Sub}})
        Assert.True(StillOpen)
        Assert.Equal({"xEBC560013", "xEBC560013", "xEBR230013", "xPWC310010", "Usuario o contraseña incorrectos.", "Proceso finalizado.", "xEBC560013", "xEBR230013", "xEBC560013", "xEBR230013", "xEBD430010"}, Opened)
        Assert.Equal({"FIRMAS GENERALES DE CICLOGASTOS: OC-1, OC-2", "FIRMAS POR REALIZAR DE CICLOGASTOS: OC-1, OC-2", "FIRMAS POR REALIZAR DE CICLOGASTOS: OC-2",
                      "FIRMAS REALIZADAS DE CICLOGASTOS: OC-1", "FIRMAS HISTORIAL DE CICLOGASTOS: OC-1 firmado, OC-2"}, Listed)

        ' OC-2 signed on BA's capture (its number typed, Firmar in the ribbon, GASTOS chosen) is stored under REV.
        m_Main.Bounds = New Drawing.Rectangle(0, 0, 1280, 1000)
        Dim List As Form = Perform("BA")
        Dim BookRows = Find(List, "BooksGridControl").Controls.OfType(Of DataGridView).Single
        Dim Book = BookRows.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("IdGridColumn").Value) = BookId)
        BookRows.FirstDisplayedScrollingRowIndex = Book.Index
        Dim Middle = Function(Box As Drawing.Rectangle) New Drawing.Point(Box.X + Box.Width \ 2, Box.Y + Box.Height \ 2)
        ClickOn(BookRows, Middle(BookRows.GetRowDisplayRectangle(Book.Index, True)), Function() BookRows.CurrentRow Is Book)
        Dim Aceptar As Control = Find(List, "AceptarSimpleButton"), Signed As Boolean, NumDoc As String = "2"
        Dim OnTheCapture As New Dictionary(Of String, Action(Of Form)) From {
            {"xEBC110014", Sub(Capture)
                               Activate(Capture)
                               Dim Number As Control = Find(Capture, "txtNumDoc")
                               ClickOn(Number, New Drawing.Point(10, Number.Height \ 2), Function() Number.Text = NumDoc, NumDoc)
                               ' Firmar is in the overflow of the ribbon's strip, which is narrower than its items; it is pressed twice.
                               Dim Sign = MainWindowTests.Member(Of IList(Of ToolStripItem))(MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Capture, "SignDocBarButtonItem"), "Views").Single
                               For Press As Integer = 1 To 2
                                   Signed = False
                                   If Sign.IsOnOverflow Then ClickOn(Sign.Owner, Middle(Sign.Owner.OverflowButton.Bounds), Function() Sign.Visible)
                                   ClickOn(Sign.GetCurrentParent, Middle(Sign.Bounds), Function() Signed)
                               Next
                           End Sub},
            {"xEBD320010", Sub(Chooser)
                               Dim CycleRows = Find(Chooser, "SelectGridControl").Controls.OfType(Of DataGridView).Single
                               Dim Gastos = CycleRows.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(CType(r.DataBoundItem, DataRowView)("Clave")).Trim = "GASTOS")
                               ClickOn(CycleRows, Middle(CycleRows.GetRowDisplayRectangle(Gastos.Index, True)), Function() CycleRows.CurrentRow Is Gastos)
                               Dim Accept As Control = Find(Chooser, "OkSimpleButton")
                               ClickOn(Accept, Middle(Accept.ClientRectangle), Function() Chooser.DialogResult = DialogResult.OK)
                               Signed = True
                           End Sub}}
        Assert.Equal({"xEBC110014", "xEBD320010", "Proceso terminado exitosamente", "xEBD320010", "El usuario ya ha firmado este documento"}, MainProgramTests.ScreensOpenedBy(m_Main, Sub() ClickOn(Aceptar, Middle(Aceptar.ClientRectangle), Function() Signed), OnTheCapture))
        Assert.Equal({GroupId}, New CLS_FirmaDelDocumentoBAL().GetEntityObjectByCicloDocumento(CycleId, 2).Rows.Cast(Of DataRow).Select(Function(r) CInt(r("GrupoFirmante"))))

        ' On the general report ANA signs OC-4, then OC-3 and OC-4 checked together: OC-4, signed already, is refused.
        For Each Folio As String In {"OC-3", "OC-4"}
            NewDocument(BookId, ("Folio", Folio))
        Next
        Dim Message As String = Nothing
        ' Each selection of folios is checked and signed in turn; a single folio's message is read from the refreshed list.
        Dim SignOnTheGeneralReport As Func(Of String()(), List(Of String)) =
            Function(Selections) MainProgramTests.ScreensOpenedBy(m_Main,
                Sub()
                    Call New MINETRA.WinForms.Welravia.CLS_EXEC_MENU_OPTIONS With {.ParentForm = m_Main}.ExecuteOptionMenu(New MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_MENU_FILE().GetMenuOption(MenuId), 1, 0)
                    CType(Find(m_Main.MdiChildren.OfType(Of MINETRA.WinForms.xEBD430010).Single, "FirmasGeneralesWF"), Button).PerformClick()
                End Sub,
                New Dictionary(Of String, Action(Of Form)) From {
                {"xEBC560013", Sub(Screen)
                                   Activate(Screen)
                                   Shown(Screen, Nothing)
                                   For Each Folios As String() In Selections
                                       Dim Before As Object = CType(Find(Screen, "SubsetGridControl"), DevExpress.XtraGrid.GridControl).DataSource
                                       Dim View = MainWindowTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(Screen, "SubSetGridView")
                                       Dim Checks = CType(GetType(MINETRA.WinForms.eBook.Forms.xEBC560013).GetField("TempGridCheckMarksSelection", NonPublic).GetValue(Screen), MINETRA.WinForms.Common.GridCheckMarksSelection)
                                       Checks.ClearSelection()
                                       For Each Handle As Integer In Enumerable.Range(0, View.RowCount).Where(Function(h) Folios.Contains(CStr(View.GetDataRow(h)("Folio"))))
                                           Checks.SelectRow(Handle, True)
                                       Next
                                       MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "SignDocumentBarButtonItem").PerformClick()
                                       If Folios.Length = 1 Then
                                           Shown(Screen, Before)
                                           Dim Refreshed = CType(CType(Find(Screen, "SubsetGridControl"), DevExpress.XtraGrid.GridControl).DataSource, DataTable)
                                           If Refreshed.Columns.Contains("Mensaje") Then Message = Refreshed.Select("Folio = '" & Folios(0) & "'").Single()("Mensaje").ToString
                                       End If
                                   Next
                               End Sub},
                {"xPWC310010", AddressOf AnaSignsIn}})
        Opened = SignOnTheGeneralReport({({"OC-4"}), ({"OC-3", "OC-4"})})
        Assert.Equal({"xEBC560013", "xPWC310010", "Proceso finalizado. Revise la columna de mensaje", "xPWC310010", "Imposible firmar el documento [4] por el usuario [Ana Beltrán]", "xEBD430010"}, Opened)
        Assert.Equal("Firma del documento realizada corectamente.", Message)

        ' The cycle made hierarchical, OC-5 signed on the capture goes to REV: its signer ANB has signed other documents, not this one.
        Dim Cycle = New CLS_CicloDeFirmasBAL().GetEntityObject(CycleId)
        Cycle.TipodeCiclo = MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo.eTipoDeCiclo.Jerarquica
        Call New CLS_CicloDeFirmasBAL().Save(Cycle)
        NewDocument(BookId, ("Folio", "OC-5"))
        ' A second signer in REV keeps the group open after ANB's signature, so her second press reaches the repeat check.
        NewSigner(GroupId, "LUZ")
        NumDoc = "5" : Signed = False
        Assert.Equal({"xEBC110014", "xEBD320010", "Proceso terminado exitosamente", "xEBD320010", "El usuario ya ha firmado este documento"}, MainProgramTests.ScreensOpenedBy(m_Main, Sub() ClickOn(Aceptar, Middle(Aceptar.ClientRectangle), Function() Signed), OnTheCapture))
        Assert.Equal({GroupId}, New CLS_FirmaDelDocumentoBAL().GetEntityObjectByCicloDocumento(CycleId, 5).Rows.Cast(Of DataRow).Select(Function(r) CInt(r("GrupoFirmante"))))

        ' A first level DIR with no signers yet, REV moved to the second: ANA signs OC-6 on the general report, under REV.
        Call New CLS_GruposFirmantesBAL().Save(New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_GruposFirmantesInfo With {.Clave = "DIR", .Nombre = "Direccion", .CicloId = CycleId, .OrdenJerarquico = 1, .ActivarFirma = True})
        Dim Rev = New CLS_GruposFirmantesBAL().GetEntityObject(GroupId)
        Rev.OrdenJerarquico = 2
        Call New CLS_GruposFirmantesBAL().Save(Rev)
        NewDocument(BookId, ("Folio", "OC-6"))
        Message = Nothing
        Opened = SignOnTheGeneralReport({({"OC-6"})})
        Assert.Equal({"xEBC560013", "xPWC310010", "Proceso finalizado. Revise la columna de mensaje", "xEBD430010"}, Opened)
        Assert.Equal("Firma del documento realizada corectamente.", Message)
        Assert.Equal({GroupId}, New CLS_FirmaDelDocumentoBAL().GetEntityObjectByCicloDocumento(CycleId, 6).Rows.Cast(Of DataRow).Select(Function(r) CInt(r("GrupoFirmante"))))
    End Sub

    ''' <summary>Adds the user of Iniciales to the signers of the group GroupId (iUsuariosFirmantes).</summary>
    Private Shared Sub NewSigner(ByVal GroupId As Integer, ByVal Iniciales As String)
        MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.InsertinBook("iUsuariosFirmantes", New List(Of MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues) From {
            New MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("IdGrupo", GroupId.ToString, MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Numero),
            New MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues("Iniciales", Iniciales, MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto)})
    End Sub

    ''' <summary>ANA (or User) signs in with her password on the signing login (xPWC310010).</summary>
    Private Shared Sub AnaSignsIn(ByVal Login As Form, Optional ByVal User As String = "ANA")
        For Each Field In {("LoginTextEdit", User), ("PasswordTextEdit", "CLAVE1")}
            Dim Box As Control = Find(Login, Field.Item1)
            ClickOn(Box, New Drawing.Point(10, 10), Function() Box.Text = Field.Item2, Field.Item2)
        Next
        Dim Ok As Control = Find(Login, "OkSimpleButton")
        ClickOn(Ok, New Drawing.Point(Ok.Width \ 2, Ok.Height \ 2), Function() Login.DialogResult = DialogResult.OK)
    End Sub

    ''' <summary>
    ''' A workflow cycle of steps PASO1 to PASO3 whose group ADV (PASO1) lets ANA (ANB) sign and
    ''' advance: on its list to sign she checks AN-1 and presses Anticipar Firma, the group's series
    ''' made when asked; the advance (xEBD550010) lists PASO2 and PASO3, PASO2 is picked with a
    ''' reason, and AN-1 is signed by ADV, its advance stored from PASO1 (order 1) to PASO2 (order 2).
    ''' AN-2's advance, authorized by LUZ of another group, ends in an error, not a success.
    ''' </summary>
    <Fact>
    Public Sub AdvanceSignature_FirstLaterStepPicked_SignsTheDocumentAndStoresTheStep()
        SignInOnTheOwnProject()
        Dim BookId As Integer = NewBook("Anticipos", ("Folio", "TEXTO"))
        NewDocument(BookId, ("Folio", "AN-1"))
        Dim CycleId As Integer = New CLS_CicloDeFirmasBAL().Save(New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo With {.Clave = "ANTICIPA", .Nombre = "Ciclo ANTICIPA", .BookId = BookId,
            .TipodeCiclo = MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo.eTipoDeCiclo.FlujoDeTrabajo})
        For Each S In {("PASO1", 1), ("PASO2", 2), ("PASO3", 3)}
            Call New CLS_PasosFlujoDeTrabajoBAL().Save(New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_PasosFlujoDeTrabajoInfo With {.IdCiclo = CycleId.ToString, .ClavePaso = S.Item1, .Nombre = S.Item1, .OrdenDelPaso = S.Item2})
        Next
        Dim GroupId As Integer = New CLS_GruposFirmantesBAL().Save(New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_GruposFirmantesInfo With {
            .Clave = "ADV", .Nombre = "Anticipo", .CicloId = CycleId, .OrdenJerarquico = 1, .PasoFlujoTrabajo = 1, .ActivarFirma = True, .ActivarAnticipar = True})
        NewSigner(GroupId, "ANB")
        Dim Grant As New Classes.CLS_PERMISOS With {.Sistema = CStr(New MINETRA.CoreFoundation.ABCP.BusinessLayer.CLS_System().GetEntityObject("CICLOFIRMA").Id)}
        Grant(1) = True
        Grant.Save([GLOBAL].gUsuario.ID)
        Dim MenuId As Integer = MainProgramTests.NewMenuOption("Ciclo ANTICIPA", "CICLOFIRMAS", CycleId)

        Dim NonPublic As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim Destinations As String() = Nothing
        Dim Signer As String = "ANA"
        Dim AdvanceOn = Function() MainProgramTests.ScreensOpenedBy(m_Main,
            Sub()
                Call New MINETRA.WinForms.Welravia.CLS_EXEC_MENU_OPTIONS With {.ParentForm = m_Main}.ExecuteOptionMenu(New MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_MENU_FILE().GetMenuOption(MenuId), 1, 0)
                CType(Find(m_Main.MdiChildren.OfType(Of MINETRA.WinForms.xEBD430010).Single, "FirmasPorRealizarWF"), Button).PerformClick()
            End Sub,
            New Dictionary(Of String, Action(Of Form)) From {
            {"xEBC560013", Sub(Screen)
                               ' The list reads its rows in the background once activated.
                               Activate(Screen)
                               Dim Deadline As Date = Now.AddSeconds(20)
                               Do While (CType(Find(Screen, "SubsetGridControl"), DevExpress.XtraGrid.GridControl).DataSource Is Nothing OrElse Not CBool(GetType(MINETRA.WinForms.eBookGeneralRibbonForm).GetField("bEnableEvents", NonPublic).GetValue(Screen))) AndAlso Now < Deadline
                                   Application.DoEvents()
                               Loop
                               CType(GetType(MINETRA.WinForms.eBook.Forms.xEBC560013).GetField("TempGridCheckMarksSelection", NonPublic).GetValue(Screen), MINETRA.WinForms.Common.GridCheckMarksSelection).SelectRow(0, True)
                               MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "AnticiparFirmaBarButtonItem").PerformClick()
                           End Sub},
            {"xEBR230013", AddressOf Activate},
            {"MessageBoxForm", Sub(Box) Box.DialogResult = DialogResult.OK},
            {"xEBD550010", Sub(Advance)
                               Dim Steps = CType(Find(Advance, "OPFirmaDestinoComboBoxEdit"), ComboBox)
                               Destinations = Steps.Items.Cast(Of Object).Select(Function(i) CStr(i).Trim).ToArray
                               PickRow(Steps, 0)
                               Dim Reason As Control = Find(Advance, "MotivoAntiMemoEdit")
                               ClickOn(Reason, New Drawing.Point(10, 10), Function() Reason.Text = "Urgente", "Urgente")
                               MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Advance, "AceparBarButtonItem").PerformClick()
                           End Sub},
            {"xPWC310010", Sub(Login) AnaSignsIn(Login, Signer)}})
        Dim Opened = AdvanceOn()
        Assert.Equal({"PASO2", "PASO3"}, Destinations)
        Assert.Contains("El documento [1] se firmó hasta el paso [PASO2].", Opened)
        Assert.Equal({GroupId}, New CLS_FirmaDelDocumentoBAL().GetEntityObjectByCicloDocumento(CycleId, 1).Rows.Cast(Of DataRow).Select(Function(r) CInt(r("GrupoFirmante"))))
        Dim Table As String = New MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_MAESTRA().GetHeaderTableName("iCicloFirmaAnticipo").Trim
        Assert.Equal({"1>2"}, SqlHelper.ExecuteDatatable($"SELECT OrdenPasoOrigen, OrdenPasoDestino FROM {Table} WHERE CicloId = {CycleId}", [GLOBAL].CONFIG.SystemConnectionString).Rows.Cast(Of DataRow).Select(Function(r) $"{r(0)}>{r(1)}"))

        ' LUZ, of PASO2's group REV, authorizes ADV's advance of AN-2: ADV can't sign it under her initials, and she is told so.
        Dim Rev As Integer = New CLS_GruposFirmantesBAL().Save(New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_GruposFirmantesInfo With {.Clave = "REV", .Nombre = "Revision", .CicloId = CycleId, .OrdenJerarquico = 2, .PasoFlujoTrabajo = 2, .ActivarFirma = True})
        NewSigner(Rev, "LUZ")
        Assert.True(New Classes.CLS_USUARIO With {.Iniciales = "LUZ", .Nombre = "Luz Ortega", .Login = "LUZ", .Password = "CLAVE1", .Nivel = 1}.Insert() > 0)
        NewDocument(BookId, ("Folio", "AN-2"))
        Signer = "LUZ"
        Opened = AdvanceOn()
        Assert.Contains("AceparBarButtonItem_ItemClick: No se ha podido encontrar el Grupo Firmante", Opened)
        Assert.Empty(New CLS_FirmaDelDocumentoBAL().GetEntityObjectByCicloDocumento(CycleId, 2).Rows)
    End Sub

    ''' <summary>
    ''' Two visual menus made on XEBD350010: Agregar, the header (key, name, picture) at the
    ''' right, Guardar, then a button placed on the designer (xEBD380010), named in its properties
    ''' (xEBD390010) and saved; the list shows both, and the menu option MENUVISUAL of one opens it
    ''' (xEBD370010) on its picture with its button.
    ''' </summary>
    <Fact>
    Public Sub VisualMenus_TwoMade_MenuOptionShowsOneWithItsPictureAndButton()
        SignInOnTheOwnProject()
        Dim Picture As String = IO.Path.Combine(IO.Path.GetTempPath(), "EBookProgramTests_fondo.png")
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
                     MainProgramTests.ScreensOpenedBy(m_Main, Sub() PerformOption("XEBD350010"), Answers))
        Assert.Equal({"Menú de COMPRAS", "Menú de VENTAS"}, Listed)

        Dim MenuId As Integer = MainProgramTests.NewMenuOption("Menú de compras", "MENUVISUAL", CInt(New CLS_MenuVisualBAL().GetSimpleHelpTable().Select("Clave = 'COMPRAS'").Single()("Id")))
        Call New MINETRA.WinForms.Welravia.CLS_EXEC_MENU_OPTIONS With {.ParentForm = m_Main}.ExecuteOptionMenu(New MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_MENU_FILE().GetMenuOption(MenuId), 1, 0)
        Dim Menu As Form = m_Main.MdiChildren.Single()
        Assert.Equal("Menú de COMPRAS", Menu.Text)
        Dim Shown As Control = Find(Menu, "MenuPanelControl")
        Assert.Equal(New Drawing.Size(40, 30), Shown.BackgroundImage.Size)
        Assert.Equal({"Pedidos de COMPRAS"}, Shown.Controls.Cast(Of Control).Select(Function(c) c.Text))
    End Sub

    ''' <summary>
    ''' Two agendas added on ABI's list (xSCC120010 → Agregar → xSCC110010) are listed there
    ''' with the system's agenda, and the activity agenda XAGENDA (xSCC130011) opens on all three, the system's ticked;
    ''' a click on its ribbon's agenda picker shows their list, where a click on another switches to it alone.
    ''' </summary>
    <Fact>
    Public Sub Agendas_TwoAdded_AreListedAndTheActivityAgendaShowsThem()
        SignInOnTheOwnProject()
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
                               Dim Agendas = CType(Find(Agenda, "ResourcesCheckedListBoxControl"), DevExpress.XtraEditors.CheckedListBoxControl)
                               Resources.AddRange(Agendas.Items.Cast(Of DevExpress.XtraEditors.Controls.CheckedListBoxItem).Select(Function(i) CType(i.Value, DevExpress.XtraScheduler.UI.ResourceCheckedListBoxItem).Resource.Caption))
                               Dim Ticked = Function() Agendas.CheckedItems.Cast(Of DevExpress.XtraEditors.Controls.CheckedListBoxItem).Select(Function(i) i.Value.ToString).ToList
                               Assert.Equal({"Agenda del Sistema"}, Ticked())
                               ' A click on the ribbon agenda picker's drop-down button shows the list of agendas at its own
                               ' size; a click on another agenda switches to it alone, and the popup closes.
                               Dim Item = MainWindowTests.Member(Of DevExpress.XtraBars.BarEditItem)(Agenda, "AgendaBarEditItem")
                               Dim Picker = AgendaPicker(Agenda)
                               Dim Drop = Picker.Controls.OfType(Of Button).Single
                               Dim Panel = MainWindowTests.Member(Of DevExpress.XtraEditors.PopupContainerControl)(Agenda, "PopupContainerControl2")
                               Dim Size = Panel.Size
                               ClickOn(Drop, New Drawing.Point(Drop.Width \ 2, Drop.Height \ 2), Function() Picker.IsPopupOpen AndAlso Agendas.IsHandleCreated)
                               Assert.True(Panel.Visible)
                               Assert.Equal(Size, Panel.Size)
                               Assert.InRange(Agendas.GetItemRectangle(2).Bottom, 1, Agendas.ClientSize.Height)
                               Dim Ventas = Agendas.GetItemRectangle(1)
                               Assert.Empty(MessagesOf(Sub() ClickOn(Agendas, New Drawing.Point(Ventas.X + 30, Ventas.Y + Ventas.Height \ 2), Function() Not Picker.IsPopupOpen)))
                               Assert.Equal({"Agenda de VENTAS"}, Ticked())
                               Assert.Equal("Agenda de VENTAS", Item.EditValue)
                               Agenda.Close()
                           End Sub}}
        PerformOption("ABI")
        Dim Screen As Form = m_Main.MdiChildren.Single()
        Dim Add = MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "AddBarButtonItem")
        Assert.Equal({"xSCC110010", "xSCC110010"}, MainProgramTests.ScreensOpenedBy(m_Main, Sub()
                                                                                                Add.PerformClick()
                                                                                                Add.PerformClick()
                                                                                            End Sub, Answers))
        Dim Rows = CType(CType(Find(Screen, "SchedulesGridControl"), DevExpress.XtraGrid.GridControl).DataSource, IEnumerable(Of MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo))
        Assert.Equal({"Agenda de COBRANZA", "Agenda del Sistema", "Agenda de VENTAS"}, Rows.Select(Function(r) r.Name))

        Assert.Equal({"xSCC130011"}, MainProgramTests.ScreensOpenedBy(m_Main, Sub() PerformOption("XAGENDA"), Answers))
        Assert.Equal({"Agenda del Sistema", "Agenda de VENTAS", "Agenda de COBRANZA"}, Resources)
    End Sub

    ''' <summary>XAGENDA's ribbon agenda picker: the editor that its ribbon shows for AgendaBarEditItem.</summary>
    Private Shared Function AgendaPicker(ByVal Agenda As Form) As DevExpress.XtraEditors.PopupContainerEdit
        Dim Item = MainWindowTests.Member(Of DevExpress.XtraBars.BarEditItem)(Agenda, "AgendaBarEditItem")
        Return CType(GetType(DevExpress.XtraBars.BarEditItem).GetField("m_Editors", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Item), List(Of Control)).OfType(Of DevExpress.XtraEditors.PopupContainerEdit).First
    End Function

    ''' <summary>An agenda picked on XAGENDA as a user does: a click on the ribbon picker's drop-down button, then on the agenda.</summary>
    Private Shared Sub PickAgenda(ByVal Agenda As Form, ByVal Name As String)
        Dim Agendas = MainWindowTests.Member(Of CheckedListBox)(Agenda, "ResourcesCheckedListBoxControl")
        ClickOn(AgendaPicker(Agenda).Controls.OfType(Of Button).Single, New Drawing.Point(5, 5), Function() Agendas.Visible)
        Dim Item = Agendas.GetItemRectangle(Agendas.Items.Cast(Of Object).Select(Function(i) i.ToString).ToList.IndexOf(Name))
        ClickOn(Agendas, New Drawing.Point(Item.X + 30, Item.Y + Item.Height \ 2), Function() Not Agendas.Visible)
    End Sub

    ''' <summary>
    ''' The ribbon item "Nueva actividad" of XAGENDA (xSCC130011) opens the screen's activity dialog
    ''' (xSCC140012) for a new activity on the ticked agenda, at the selected time (today, the start of the work time),
    ''' whose Agenda box shows that agenda.
    ''' </summary>
    <Fact>
    Public Sub ActivityAgenda_NewActivityItem_OpensTheActivityDialogOnTheTickedAgenda()
        SignInOnTheOwnProject()
        Dim Shown As New List(Of Object)
        Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
            {"xSCC130011", Sub(Agenda) MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Agenda, "NewAppointmentItem1").PerformClick()},
            {"xSCC140012", Sub(Dialog) Shown.AddRange({CType(Find(Dialog, "AppointmentResourceEdit1"), DevExpress.XtraScheduler.UI.AppointmentResourceEdit).ResourceId,
                                                       CType(Find(Dialog, "StartDateEdit"), DevExpress.XtraEditors.DateEdit).DateTime, CType(Find(Dialog, "StartTimeEdit"), DevExpress.XtraEditors.TimeEdit).Time.TimeOfDay,
                                                       Find(Dialog, "AppointmentResourceEdit1").Text})}}
        Assert.Equal({"xSCC130011", "xSCC140012"}, MainProgramTests.ScreensOpenedBy(m_Main, Sub() PerformOption("XAGENDA"), Answers))
        Dim SystemAgenda = SqlHelper.ExecuteScalar("SELECT NUM_DOC FROM " & New CLS_Book().GetBook(New CLS_Book().GetId("iScheduleConfig")).HeaderTableName & " WHERE Code = 'iAgendaSistema'", [GLOBAL].CONFIG.SystemConnectionString)
        Assert.Equal({CInt(SystemAgenda), CObj(Date.Today), TimeSpan.FromHours(6), "Agenda del Sistema"}, {CInt(Shown(0)), Shown(1), Shown(2), Shown(3)})
    End Sub

    ''' <summary>
    ''' On XAGENDA, an activity is saved through "Nueva actividad" and the dialog's Guardar on each of two
    ''' agendas: Guardar with the type cleared says that a type is needed; with a type chosen it saves
    ''' the activity in the system's agenda book (Agenda_Sistema) under its agenda, and each agenda shows only its own.
    ''' </summary>
    <Fact>
    Public Sub ActivityAgenda_ActivitiesSavedOnTwoAgendas_AreStoredAndShownOnTheirOwn()
        SignInOnTheOwnProject()
        Dim BookId As Integer = New CLS_Book().GetId("Agenda_Sistema")
        ' Two agendas of the class's project, deleted at the end so that the other agenda tests list theirs alone.
        Dim Made = {"SOPORTE", "COMPRAS"}.Select(Function(Code) New CLS_ScheduleConfigBAL().Save(New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo With {.Code = Code, .Name = "Agenda de " & Code, .BookId = BookId, .EsAvanzada = "N"})).ToList
        Dim Subjects As New Queue(Of String)({"Llamar a soporte", "Pedir a compras"})
        Dim Messages As New List(Of String)
        Dim Shown As New List(Of String)
        Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
            {"xSCC130011", Sub(Agenda)
                               Dim Listed = Find(Agenda, "ScheduleSchedulerControl").Controls.OfType(Of ListBox).Single
                               Dim Show = Sub() Shown.Add(String.Join(",", Listed.Items.Cast(Of DevExpress.XtraScheduler.Appointment).Select(Function(a) a.Subject)))
                               For Each Name As String In {"Agenda de SOPORTE", "Agenda de COMPRAS"}
                                   PickAgenda(Agenda, Name)
                                   MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Agenda, "NewAppointmentItem1").PerformClick()
                                   Show()
                               Next
                               PickAgenda(Agenda, "Agenda de SOPORTE")
                               Show()
                           End Sub},
            {"xSCC140012", Sub(Dialog)
                               Dim Types = CType(Find(Dialog, "AppointmentLabelEdit1"), ComboBox)
                               Dim Save = MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Dialog, "SaveBarButtonItem")
                               Find(Dialog, "SubjectTextEdit").Text = Subjects.Dequeue()
                               CType(Find(Dialog, "NotifyCheckEdit"), CheckBox).Checked = False
                               If Subjects.Count = 1 Then
                                   Types.SelectedIndex = -1
                                   Messages.AddRange(MessagesOf(Sub() Save.PerformClick()))
                               Else
                                   ' A new activity moved to yesterday in the start date editor is refused.
                                   Types.SelectedIndex = Types.FindStringExact("Visita")
                                   Dim Start = CType(Find(Dialog, "StartDateEdit"), DevExpress.XtraEditors.DateEdit)
                                   Start.DateTime = Date.Today.AddDays(-1)
                                   Messages.AddRange(MessagesOf(Sub() Save.PerformClick()))
                                   Start.DateTime = Date.Today
                               End If
                               Types.SelectedIndex = Types.FindStringExact("Visita")
                               Messages.AddRange(MessagesOf(Sub() Save.PerformClick()))
                           End Sub}}
        Try
            Assert.Equal({"xSCC130011", "xSCC140012", "xSCC140012"}, MainProgramTests.ScreensOpenedBy(m_Main, Sub() PerformOption("XAGENDA"), Answers))
        Finally
            Made.ForEach(Sub(Id) Call New CLS_ScheduleConfigBAL().Delete(Id))
        End Try
        Assert.Equal({"Es necesario que seleccione un tipo de actividad.", "La fecha de inicio de la actividad debe ser a futuro."}, Messages)
        Dim Stored = SqlHelper.ExecuteDatatable("SELECT ScheduleConfigCode, Comentario, TipoActividad FROM " & New CLS_Book().GetBook(BookId).HeaderTableName & " WHERE NUM_DOC > 0 ORDER BY NUM_DOC", [GLOBAL].CONFIG.SystemConnectionString)
        Assert.Equal({"SOPORTE:Llamar a soporte:Visita", "COMPRAS:Pedir a compras:Visita"}, Stored.Rows.Cast(Of DataRow).Select(Function(r) String.Join(":", r.ItemArray)))
        ' The activity first refused with yesterday's start is stored with today's.
        Assert.Equal({Date.Today, Date.Today}, SqlHelper.ExecuteDatatable("SELECT FechaInicio FROM " & New CLS_Book().GetBook(BookId).HeaderTableName & " WHERE NUM_DOC > 0 ORDER BY NUM_DOC", [GLOBAL].CONFIG.SystemConnectionString).Rows.Cast(Of DataRow).Select(Function(r) CDate(r(0)).Date))
        Assert.Equal({"Llamar a soporte", "Pedir a compras", "Llamar a soporte"}, Shown)
    End Sub

    ''' <summary>
    ''' Code ABJ lists the semaphore configurations (xEBC900010); one edited there (xEBC910010, a new name
    ''' and OK) keeps the workspace and the colour filters that it had.
    ''' </summary>
    <Fact>
    Public Sub SemaphoreCode_AConfigurationEdited_KeepsItsWorkspaceAndFilters()
        SignInOnTheOwnProject()
        Dim Id As Integer = New CLS_SemaphoreConfigBAL().Save(New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SemaphoreConfigInfo With {.Code = "COBROS", .Name = "Cobros", .WorkspaceId = 4, .GreenFilterId = 5, .YellowFilterId = 6, .RedFilterId = 7})
        Dim Screen As Form = Perform("ABJ")
        Activate(Screen)
        Dim Grid = MainWindowTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(Screen, "SemaphoreGridView")
        Grid.FocusedRowHandle = Grid.LocateByValue("Code", "COBROS")
        Assert.Equal({"xEBC910010"}, MainProgramTests.ScreensOpenedBy(m_Main, Sub() MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "EditSemaphoreBarButtonItem").PerformClick(), New Dictionary(Of String, Action(Of Form)) From {
            {"xEBC910010", Sub(Edit)
                               CType(CType(Find(Edit, "InfoPropertyGrid"), PropertyGrid).SelectedObject, MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SemaphoreConfigInfo).Name = "Cobranza"
                               CType(Find(Edit, "OkSimpleButton"), Button).PerformClick()
                           End Sub}}))
        Screen.Close()
        Dim Stored As DataRow = SqlHelper.ExecuteDatatable("SELECT Nombre, WorkspaceId, GreenFilterId, YellowFilterId, RedFilterId FROM " & New CLS_Book().GetBook(New CLS_Book().GetId(CLS_SemaphoreConfigBAL.m_BookName)).HeaderTableName & " WHERE NUM_DOC = " & Id, [GLOBAL].CONFIG.SystemConnectionString).Rows(0)
        Assert.Equal("Cobranza:4:5:6:7", String.Join(":", Stored("Nombre").ToString.Trim, CInt(Stored("WorkspaceId")), CInt(Stored("GreenFilterId")), CInt(Stored("YellowFilterId")), CInt(Stored("RedFilterId"))))
    End Sub

    ''' <summary>
    ''' On XAGENDA, the activity of each of two agendas is double-clicked; its dialog's Agenda box shows
    ''' that agenda, and Guardar saves a new subject and time, which Agenda_Sistema holds and XAGENDA opened again shows.
    ''' </summary>
    <Fact>
    Public Sub ActivityAgenda_ActivitiesEditedOnTwoAgendas_AreStoredAndShownWhenReopened()
        SignInOnANewProject("AgendaEdit")
        Dim BookId As Integer = New CLS_Book().GetId("Agenda_Sistema")
        Dim Start As Date = Date.Today.AddDays(1).AddHours(9)
        Dim Names = {"Agenda de OBRAS", "Agenda de CAJA"}
        For Each Code As String In {"OBRAS", "CAJA"}
            Dim Config As New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo With {.Code = Code, .Name = "Agenda de " & Code, .BookId = BookId, .EsAvanzada = "N"}
            Call New CLS_ScheduleConfigBAL().Save(Config)
            Call New CLS_ScheduleAppointment With {.ScheduleConfigInfo = Config}.SaveAppointment(New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleAppointmentInfo With {
                .Comment = "Visitar " & Code, .ActivityTypeName = "Visita", .AssignedUser = "ANA", .HighPriority = "False", .StartDate = Start, .EstimatedDate = Start.AddHours(1)})
        Next
        Dim Boxes As New List(Of String)
        Dim Shown As New List(Of String)
        Dim Listed = Function(Agenda As Form) Find(Agenda, "ScheduleSchedulerControl").Controls.OfType(Of ListBox).Single
        Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
            {"xSCC130011", Sub(Agenda)
                               For Each Name As String In Names
                                   PickAgenda(Agenda, Name)
                                   Dim Row = Listed(Agenda).GetItemRectangle(0)
                                   ClickOn(Listed(Agenda), New Drawing.Point(Row.X + 20, Row.Y + Row.Height \ 2), Function() Boxes.Count = Array.IndexOf(Names, Name) + 1, Twice:=True)
                               Next
                           End Sub},
            {"xSCC140012", Sub(Dialog)
                               Boxes.Add(Find(Dialog, "AppointmentResourceEdit1").Text)
                               Find(Dialog, "SubjectTextEdit").Text = "Revisar " & Boxes.Count
                               CType(Find(Dialog, "StartTimeEdit"), DevExpress.XtraEditors.TimeEdit).Time = Start.AddHours(Boxes.Count)
                               CType(Find(Dialog, "EndTimeEdit"), DevExpress.XtraEditors.TimeEdit).Time = Start.AddHours(Boxes.Count + 1)
                               MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Dialog, "SaveBarButtonItem").PerformClick()
                           End Sub}}
        Assert.Equal({"xSCC130011", "xSCC140012", "xSCC140012"}, MainProgramTests.ScreensOpenedBy(m_Main, Sub() PerformOption("XAGENDA"), Answers))
        Assert.Equal(Names, Boxes)
        Dim Stored = SqlHelper.ExecuteDatatable("SELECT ScheduleConfigCode, Comentario, FechaInicio, FechaEstimada FROM " & New CLS_Book().GetBook(BookId).HeaderTableName & " WHERE NUM_DOC > 0 ORDER BY NUM_DOC", [GLOBAL].CONFIG.SystemConnectionString)
        Assert.Equal({$"OBRAS|Revisar 1|{Start.AddHours(1)}|{Start.AddHours(2)}", $"CAJA|Revisar 2|{Start.AddHours(2)}|{Start.AddHours(3)}"}, Stored.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
        Answers = New Dictionary(Of String, Action(Of Form)) From {
            {"xSCC130011", Sub(Agenda)
                               For Each Name As String In Names
                                   PickAgenda(Agenda, Name)
                                   Shown.AddRange(Listed(Agenda).Items.Cast(Of DevExpress.XtraScheduler.Appointment).Select(Function(a) $"{a.Subject} {a.Start:HH:mm}-{a.End:HH:mm}"))
                               Next
                           End Sub}}
        Assert.Equal({"xSCC130011"}, MainProgramTests.ScreensOpenedBy(m_Main, Sub() PerformOption("XAGENDA"), Answers))
        Assert.Equal({"Revisar 1 10:00-11:00", "Revisar 2 11:00-12:00"}, Shown)

        ' An activity whose type has an apostrophe is listed on its agenda too.
        Call New CLS_ScheduleAppointment With {.ScheduleConfigInfo = New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo With {.Code = "CAJA", .BookId = BookId}}.SaveAppointment(New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleAppointmentInfo With {
            .Comment = "Visitar CAJA", .ActivityTypeName = "Visita d'obra", .AssignedUser = "ANA", .HighPriority = "False", .StartDate = Start, .EstimatedDate = Start.AddHours(1)})
        Shown.Clear()
        Answers = New Dictionary(Of String, Action(Of Form)) From {
            {"xSCC130011", Sub(Agenda)
                               For Each Name As String In Names
                                   PickAgenda(Agenda, Name)
                               Next
                               Shown.AddRange(Listed(Agenda).Items.Cast(Of DevExpress.XtraScheduler.Appointment).Select(Function(a) a.Subject))
                           End Sub}}
        Assert.Equal({"xSCC130011"}, MainProgramTests.ScreensOpenedBy(m_Main, Sub() PerformOption("XAGENDA"), Answers))
        Assert.Contains("Visitar CAJA", Shown)
    End Sub

    ''' <summary>
    ''' Two calendars made on FB (xEBD600010 → Agregar → the wizard xEBD620010: code, name and
    ''' the book of appointments, then Next to Finish) are saved with their layout and listed;
    ''' Ejecutar runs the first (xEBD610010), whose process buttons of groups 42 and 420 are shown in
    ''' panels of different IDs.
    ''' </summary>
    <Fact>
    Public Sub Calendars_TwoMadeWithTheWizard_AreSavedAndListed()
        SignInOnTheOwnProject()
        NewBook("Citas", ("Folio", "NUMERO"), ("Asunto", "TEXTO"), ("Inicio", "FECHA"), ("Fin", "FECHA"))
        Dim Codes As New Queue(Of String)({"CITAS", "ENTREGAS"})
        Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
            {"xEBD620010", Sub(Wizard)
                               Activate(Wizard)
                               Find(Wizard, "CodeTextEdit").Text = Codes.Peek
                               Find(Wizard, "NameTextEdit").Text = "Calendario de " & Codes.Dequeue()
                               ' The activities, statuses, labels and resources: the book of appointments in each, and
                               ' its fields for the four that a calendar needs, their ids and names.
                               For Each Lookup As String In {"AptBookNameLookUpEdit", "StaBookNameLookUpEdit", "LblBookNameLookUpEdit", "ResBookNameLookUpEdit", "ResStaBookNameLookUpEdit"}
                                   Dim Books = CType(Find(Wizard, Lookup), DevExpress.XtraEditors.LookUpEdit)
                                   Books.SelectedIndex = Books.Items.Cast(Of Object).Select(Function(i) Books.GetItemText(i).Trim).ToList.IndexOf("Citas")
                               Next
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
                           End Sub}}
        PerformOption("FB")
        Dim Screen As Form = m_Main.MdiChildren.Single()
        Dim Add = MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "AgregarBarButtonItem")
        Dim Saved As String = "Configuración guardada correctamente."
        Assert.Equal({"xEBD620010", Saved, "xEBD620010", Saved}, MainProgramTests.ScreensOpenedBy(m_Main, Sub()
                                                                                                              Add.PerformClick()
                                                                                                              Add.PerformClick()
                                                                                                          End Sub, Answers))
        Dim Rows = CType(CType(Find(Screen, "SchedulesGridControl"), DevExpress.XtraGrid.GridControl).DataSource, DataTable)
        Assert.Equal({"Calendario de CITAS", "Calendario de ENTREGAS"}, Rows.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Name")).Trim))

        ' A button of the first in each of two groups whose Ids are 42 and 420.
        Dim Db As String = [GLOBAL].CONFIG.SystemConnectionString
        For Each Id As Integer In {42, 420}
            SqlHelper.ExecuteNonQuery($"update dbCONF_BLOQ set FOL_ACT = {Id} where CVE_BLOQ = {New CLS_Book().GetId("iButtonsGroup")}", Db)
            Assert.Equal(Id, New CLS_ButtonsGroup_BAL().Save(New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonsGroup_Info With {.Clave = $"G{Id}", .Nombre = $"G{Id}"}))
            Call New CLS_Button().Save(New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo With {.Code = $"B{Id}", .Prompt = $"B{Id}", .ProgramName = "Scheduling",
                .ProgramSectionName = "ScheduleButtons", .IdConfiguracion = CInt(Rows.Rows(0)("NUM_DOC")), .Enabled = True, .GroupKey = $"G{Id}"})
        Next

        ' Ejecutar runs the focused one (the first) on its saved layout.
        Dim Shown As Integer, PanelIds As New List(Of Guid)
        Assert.Equal({"xEBD610010"}, MainProgramTests.ScreensOpenedBy(m_Main, Sub() MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "EjecutarBarButtonItem").PerformClick(),
            New Dictionary(Of String, Action(Of Form)) From {
            {"xEBD610010", Sub(Calendar)
                               Activate(Calendar)
                               Dim Until As Date = Now.AddSeconds(2)
                               While Now < Until
                                   Application.DoEvents()
                               End While
                               Dim Viewer = CType(Find(Calendar, "CtrL_ScheduleViewer1"), MINETRA.WinForms.eBOOK.Controls.CTRL_ScheduleViewer)
                               Shown = Viewer.ScheduleId
                               PanelIds.AddRange(MainWindowTests.Member(Of DevExpress.XtraBars.Docking.DockManager)(Viewer, "ButtonsDockManager").RootPanels.Cast(Of DevExpress.XtraBars.Docking.DockPanel).Where(Function(p) {"G42", "G420"}.Contains(CStr(p.Tag))).Select(Function(p) p.ID))
                               Calendar.Close()
                           End Sub}}))
        Assert.Equal(CInt(Rows.Rows(0)("NUM_DOC")), Shown)
        Assert.Equal(2, PanelIds.Distinct.Count)
    End Sub

    ''' <summary>Saves in a book a document of the values given to its fields, as the book's capture does.</summary>
    Private Shared Sub NewDocument(ByVal BookId As Integer, ByVal ParamArray Values() As (Field As String, Value As String))
        MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.InsertinBook(BookId, Values.Select(Function(v) New MINETRA.CoreFoundation.Common.DataLayer.CLS_FieldValues(v.Field, v.Value, MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto)).ToList)
    End Sub

    ''' <summary>
    ''' A template filter saved with a question, loaded again, all its questions removed and
    ''' saved once more keeps none of them.
    ''' </summary>
    <Fact>
    Public Sub TemplateFilter_QuestionsRemoved_AreNotSavedAgain()
        SignInOnTheOwnProject()
        Dim TemplateId As Integer = New CLS_Book().GetBook(NewBook("FiltroZona", ("Zona", "TEXTO"))).TemplateId
        Dim FilterId As Integer = New CLS_TemplateFilters With {.FilterDescription = "Zona pedida", .TemplateId = TemplateId, .FilterSelection = "[Zona] = @Zona",
            .FilterCollection = New List(Of CLS_TemplateFilters_Detail) From {New CLS_TemplateFilters_Detail With {.VariableName = "@Zona", .Concatena = "Y", .FieldName = "Zona",
                .FieldDescription = "Zona", .FieldBookType = "TEXTO", .SectionType = "E", .Operator = "=", .DefValue = "NORTE", .Ask = True}}}.Save()
        Dim Filter As New CLS_TemplateFilters(FilterId)
        Assert.Single(Filter.FilterCollection)
        Filter.FilterCollection.Clear()
        Filter.FilterSelection = ""
        Filter.Save()
        Assert.Null(New CLS_TemplateFilters(FilterId).FilterCollection)
    End Sub

    ''' <summary>
    ''' An application's book registration saved twice on the same new instance is one record,
    ''' the second save writing over the first.
    ''' </summary>
    <Fact>
    Public Sub AppExtAssemblyBookConfig_SavedTwice_IsOneRecord()
        SignInOnTheOwnProject()
        Dim Registration As New CLS_AppExtAssemblyBookConfig With {.AssemblyName = "APPDOBLE", .AssemblyBookName = "Pedidos", .AssemblyBookDescription = "Primera",
            .AssemblyBookId = NewBook("PedidosApp", ("Folio", "TEXTO")), .AssemblyBookFields = New List(Of CLS_AppExtAssemblyBookField)}
        Registration.Save()
        Registration.AssemblyBookDescription = "Segunda"
        Registration.Save()
        Dim Found = CLS_AppExtAssemblyBookConfig.FindBy(New CLS_AppExtAssemblyBookConfig With {.AssemblyName = "APPDOBLE"})
        Assert.Equal({"Segunda"}, Found.Select(Function(r) r.AssemblyBookDescription.Trim))
    End Sub

    ''' <summary>
    ''' Code AAE opens the subsets (xEBC590011); Agregar saves on xEBC580013 a subset over a book,
    ''' chosen as "Documental" with the book help and given a filter of the book, and one over a view
    ''' of the book, chosen with the view help; Ver runs each (xEBC560013) on the rows of its source,
    ''' the book's filtered by its filter.
    ''' </summary>
    <Fact>
    Public Sub SubsetCode_SavesSubsetsOverABookAndAView_ThatShowTheirRows()
        SignInOnTheOwnProject()
        Dim BookId As Integer = NewBook("VentasZona", ("Folio", "TEXTO"), ("Zona", "TEXTO"))
        For Each Sale In {("F1", "NORTE"), ("F2", "SUR"), ("F3", "NORTE")}
            NewDocument(BookId, ("Folio", Sale.Item1), ("Zona", Sale.Item2))
        Next
        Dim TemplateId As Integer = New CLS_Book().GetBook(BookId).TemplateId
        Call New CLS_TemplateFilters With {.FilterDescription = "Zona norte", .TemplateId = TemplateId, .FilterSelection = "[Zona] = 'NORTE'"}.Save()
        Call New CLS_View With {.Description = "Ventas por zona", .ParentTemplate = TemplateId, .BookId = BookId}.Save()
        PerformOption("AAE")
        Dim List As Form = m_Main.MdiChildren.Single
        Activate(List)
        Dim Subsets As New Queue(Of (Code As String, Type As String))({("NORTE", "Documental"), ("ZONAS", "ViewDocument")})
        Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
            {"xEBC580013", Sub(Screen)
                               Dim Subset = Subsets.Dequeue()
                               Activate(Screen)
                               Find(Screen, "CodeTextEdit").Text = Subset.Code
                               Find(Screen, "TitleTextEdit").Text = "Ventas " & Subset.Code
                               Dim SourceType = CType(Find(Screen, "SourceTypeComboBoxEdit"), DevExpress.XtraEditors.ComboBoxEdit)
                               SourceType.SelectedIndex = SourceType.Properties.Items.IndexOf(Subset.Type)
                               For Each Help As String In If(Subset.Code = "NORTE", {"SourceIdButtonEdit", "FilterButtonEdit"}, {"SourceIdButtonEdit"})
                                   Dim Field = CType(Find(Screen, Help), DevExpress.XtraEditors.ButtonEdit)
                                   Field.PerformClick(Field.Properties.Buttons(0))
                               Next
                               MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "SaveBarButtonItem").PerformClick()
                           End Sub},
            {"xEBA210010", Sub(Screen)
                               Dim Books = MainWindowTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(Find(Screen, "SelectBookXtraUserControl1"), "BooksGridView")
                               Books.FocusedRowHandle = Enumerable.Range(0, Books.DataRowCount).Single(Function(i) Books.GetRowCellValue(i, "des_bloq").ToString.Trim = "VentasZona")
                               Screen.DialogResult = DialogResult.OK
                           End Sub},
            {"xEBC440013", Sub(Screen)
                               Activate(Screen)
                               CType(Find(Screen, "SelectSimpleButton"), Button).PerformClick()
                           End Sub},
            {"ayudaF4x", Sub(Help) Pick(Help, "Ventas por zona")}}
        Dim Add = MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(List, "AddBarButtonItem")
        Dim Saved As String = "Subconjunto grabado correctamente."
        Assert.Equal({"xEBC580013", "xEBA210010", "xEBC440013", Saved, "xEBC580013", "ayudaF4x", Saved}, MainProgramTests.ScreensOpenedBy(m_Main, Sub()
                                                                                                                                                 Add.PerformClick()
                                                                                                                                                 Add.PerformClick()
                                                                                                                                             End Sub, Answers))

        Dim Grid = MainWindowTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(List, "SubsetGridView")
        Dim Shown As New List(Of String)
        For Each Code As String In {"NORTE", "ZONAS"}
            Grid.FocusedRowHandle = Grid.LocateByValue("Code", Code)
            Assert.Empty(MessagesOf(Sub() MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(List, "ViewBarButtonItem").PerformClick()))
            Using Run As MINETRA.WinForms.eBook.Forms.xEBC560013 = Application.OpenForms.OfType(Of MINETRA.WinForms.eBook.Forms.xEBC560013).Single
                ' The subset loads its rows on a thread of its own once activated.
                Dim Rows = MainWindowTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(Run, "SubSetGridView")
                Dim Until As Date = Now.AddSeconds(20)
                Assert.Empty(MessagesOf(Sub()
                                            Activate(Run)
                                            While Rows.DataRowCount = 0 AndAlso Now < Until
                                                Application.DoEvents()
                                            End While
                                        End Sub))
                Shown.Add(Code & ":" & String.Join(",", Enumerable.Range(0, Rows.DataRowCount).Select(Function(i) Rows.GetRowCellValue(i, "NUM_DOC").ToString)))
                Run.Close()
            End Using
        Next
        Assert.Equal({"NORTE:1,3", "ZONAS:1,2,3"}, Shown)

        ' A filter picked for the book is dropped when the source becomes the view before Grabar.
        Answers("xEBC580013") = Sub(Screen)
                                    Activate(Screen)
                                    Find(Screen, "CodeTextEdit").Text = "CAMBIO"
                                    Find(Screen, "TitleTextEdit").Text = "Ventas CAMBIO"
                                    Dim SourceType = CType(Find(Screen, "SourceTypeComboBoxEdit"), DevExpress.XtraEditors.ComboBoxEdit)
                                    For Each Source In {("Documental", {"SourceIdButtonEdit", "FilterButtonEdit"}), ("ViewDocument", {"SourceIdButtonEdit"})}
                                        SourceType.SelectedIndex = SourceType.Properties.Items.IndexOf(Source.Item1)
                                        For Each Help As String In Source.Item2
                                            Dim Field = CType(Find(Screen, Help), DevExpress.XtraEditors.ButtonEdit)
                                            Field.PerformClick(Field.Properties.Buttons(0))
                                        Next
                                    Next
                                    MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "SaveBarButtonItem").PerformClick()
                                End Sub
        Assert.Equal({"xEBC580013", "xEBA210010", "xEBC440013", "ayudaF4x", Saved}, MainProgramTests.ScreensOpenedBy(m_Main, Sub() Add.PerformClick(), Answers))
        Assert.Equal(0, New MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet().GetSubSetConfiguration("CAMBIO").FilterId)
    End Sub

    ''' <summary>
    ''' Code ABH opens the integrators v1 (xEBC820010): Agregar saves two integrators on their
    ''' dialog xEBC870011, Editar renames one there (its Clave kept), and Ejecutar opens each
    ''' (xEBC860010) on the rows of its book. SubConjuntos (xEBC880010) lists every subset
    ''' added with Agregar on xEBC890010 after each Aceptar. One deleted with Borrar (Yes) leaves
    ''' the list, the other stays.
    ''' </summary>
    <Fact>
    Public Sub IntegratorCode_AddsEditsAndRunsIntegrators()
        SignInOnTheOwnProject()
        Dim Books As New Dictionary(Of String, Integer) From {{"INT0", NewBook("ClientesIntegrador", ("Nombre", "TEXTO"))}, {"INT1", NewBook("ProveedoresIntegrador", ("Nombre", "TEXTO"))}}
        For Each Name In {("INT0", "Acme"), ("INT0", "Beta"), ("INT1", "Gamma")}
            NewDocument(Books(Name.Item1), ("Nombre", Name.Item2))
        Next
        PerformOption("ABH")
        Dim Screen As Form = m_Main.MdiChildren.Single
        Activate(Screen)
        Dim Grid = MainWindowTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(Screen, "AdditionalGridView")
        Dim Changes As New Queue(Of Action(Of MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo))
        For Each Clave As String In Books.Keys
            Changes.Enqueue(Sub(Config)
                                Config.Clave = Clave
                                Config.Nombre = "Integrador " & Clave
                                Config.BookId = Books(Clave)
                            End Sub)
        Next
        Changes.Enqueue(Sub(Config) Config.Nombre = "Seguimiento de clientes")
        Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
            {"xEBC870011", Sub(Edit)
                               Changes.Dequeue()(CType(Edit, MINETRA.WinForms.eBook.Forms.xEBC870011).AdditionalConfigBook)
                               CType(Find(Edit, "OkSimpleButton"), Button).PerformClick()
                           End Sub}}
        Dim Add = MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "AddIntegratorBarButtonItem")
        Assert.Equal({"xEBC870011", "xEBC870011"}, MainProgramTests.ScreensOpenedBy(m_Main, Sub()
                                                                                                Add.PerformClick()
                                                                                                Add.PerformClick()
                                                                                            End Sub, Answers))
        Grid.FocusedRowHandle = Grid.LocateByValue("Clave", "INT0")
        Assert.Equal({"xEBC870011"}, MainProgramTests.ScreensOpenedBy(m_Main, Sub() MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "EditIntegratorBarButtonItem").PerformClick(), Answers))
        Assert.Equal({"INT0|Seguimiento de clientes", "INT1|Integrador INT1"},
                     New CLS_IntegradorConfigBAL().GetSimpleReport().Rows.Cast(Of DataRow).Select(Function(r) r("Clave").ToString.Trim & "|" & r("Nombre").ToString.Trim).OrderBy(Function(s) s))

        Dim Shown As New List(Of String)
        For Each Clave As String In Books.Keys
            Grid.FocusedRowHandle = Grid.LocateByValue("Clave", Clave)
            Assert.Empty(MessagesOf(Sub() MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "ExecuteBarButtonItem").PerformClick()))
            Using Run As MINETRA.WinForms.eBook.Forms.xEBC860010 = m_Main.MdiChildren.OfType(Of MINETRA.WinForms.eBook.Forms.xEBC860010).Single
                Dim Rows = Run.CtrL_SeguimientoEmpresas1.ClientGridView
                Shown.Add(Clave & ":" & String.Join(",", Enumerable.Range(0, Rows.DataRowCount).Select(Function(i) Rows.GetRowCellValue(i, "Nombre").ToString.Trim)))
            End Using
        Next
        Assert.Equal({"INT0:Acme,Beta", "INT1:Gamma"}, Shown)

        ' Two subsets added to INT0, each typed on xEBC890010 and accepted; the list read after each.
        Grid.FocusedRowHandle = Grid.LocateByValue("Clave", "INT0")
        MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "SubsetsBarButtonItem").PerformClick()
        Using Subsets As Form = m_Main.MdiChildren.OfType(Of MINETRA.WinForms.eBook.Forms.xEBC880010).Single
            Activate(Subsets)
            Dim Listed = MainWindowTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(Subsets, "ProcessGridView")
            Dim Added As New List(Of String)
            Dim Rows = Function() Enumerable.Range(0, Listed.DataRowCount).Select(Function(i) Listed.GetRowCellValue(i, "SubconjuntoId").ToString & "|" & CStr(Listed.GetRowCellValue(i, "SubconjuntoName")))
            For Each Subset In {("1", "Ventas NORTE"), ("2", "Ventas SUR")}
                Assert.Equal({"xEBC890010"}, MainProgramTests.ScreensOpenedBy(m_Main, Sub() MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Subsets, "AddBarButtonItem").PerformClick(), New Dictionary(Of String, Action(Of Form)) From {
                    {"xEBC890010", Sub(Edit)
                                       ' Its rows: the category, Id, IntegradorId, SubconjuntoId, SubconjuntoName.
                                       TypeInto(CType(Find(Edit, "InfoPropertyGrid"), PropertyGrid), 3, Subset.Item1)
                                       TypeInto(CType(Find(Edit, "InfoPropertyGrid"), PropertyGrid), 4, Subset.Item2)
                                       Dim Ok As Control = Find(Edit, "OkSimpleButton")
                                       ClickOn(Ok, New Drawing.Point(Ok.Width \ 2, Ok.Height \ 2), Function() Edit.DialogResult = DialogResult.OK)
                                   End Sub}}))
                Added.Add(Subset.Item1 & "|" & Subset.Item2)
                Assert.Equal(Added, Rows())
            Next
            Listed.FocusedRowHandle = 0
            Assert.Equal({"¿Confirma que desea borrar el subconjunto seleccionado?", "Proceso borrado correctamente."}, MessagesOf(Sub() MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Subsets, "DeleteBarButtonItem").PerformClick(), DialogResult.Yes))
            Assert.Equal({"2|Ventas SUR"}, Rows())
        End Using
    End Sub

    ''' <summary>
    ''' Types Text at the end of the value of a property grid's row (counted from its top, each row_height high), as a
    ''' user does: a click on the value opens its box; Text is kept when the box is left.
    ''' </summary>
    Private Shared Sub TypeInto(ByVal Grid As PropertyGrid, ByVal Row As Integer, ByVal Text As String)
        Dim View As Control = Grid.Controls.Cast(Of Control).SelectMany(Function(c) c.Controls.Cast(Of Control)).Single(Function(c) c.GetType.Name = "PropertyGridView")
        Dim Height As Integer = CInt(View.GetType.GetField("row_height", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(View))
        Dim Box As TextBox = View.Controls.Cast(Of Control).SelectMany(Function(c) c.Controls.OfType(Of TextBox)).Single
        ClickOn(View, New Drawing.Point(Grid.Width - 20, Height * Row + Height \ 2), Function() Box.Text.EndsWith(Text), Text)
    End Sub

    ''' <summary>
    ''' An integrator over a book of this project with a statistics field (a key of the
    ''' header with a help) opens its record screen (Ejecutar, then Agregar on xEBC860010) with no
    ''' message; the field is shown in the statistics panel and what is typed in it is saved.
    ''' </summary>
    <Fact>
    Public Sub IntegratorRecord_WithAStatisticsField_ShowsAndSavesIt()
        Dim BookId As Integer = NewZonedClientsBook("EBookIntegrator", Sub(Zona) Zona.DefaultValue = "SUR")
        Call New CLS_IntegradorConfigBAL().Save(New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo With {.Clave = "ZON", .Nombre = "Clientes por zona", .BookId = BookId})
        Dim Run As Form = RunIntegrator("ZON")
        Assert.Empty(MessagesOf(Sub()
                                    MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Run, "AddBarButtonItem").PerformClick()
                                    Activate(m_Main.MdiChildren.OfType(Of MINETRA.WinForms.eBook.Forms.xEBC850010).Single)
                                End Sub))
        Using Record As MINETRA.WinForms.eBook.Forms.xEBC850010 = m_Main.MdiChildren.OfType(Of MINETRA.WinForms.eBook.Forms.xEBC850010).Single
            Assert.True(Find(Record, "lookupeditZona").Visible)
            ' Typed in as a user does: the focus comes into each field of the record, leaving the one before it.
            For Each Field In {("Nombre", "Cliente del norte"), ("Zona", "NORTE")}
                Dim Editor = CType(CType(Find(Record, Field.Item1), MINETRA.WinForms.eBook.CTRL_BASE).Editor, Control)
                Editor.Focus()
                Editor.Text = Field.Item2
            Next
            Assert.Equal({"Datos actualizados correctamente."}, MessagesOf(Sub() MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Record, "SaveBarButtonItem").PerformClick()))
        End Using
        ' The record opened again with Editar and saved keeps its zone, not the field's default (SUR).
        CType(Run, MINETRA.WinForms.eBook.Forms.xEBC860010).CtrL_SeguimientoEmpresas1.ClientGridView.FocusedRowHandle = 0
        Assert.Equal({"Datos actualizados correctamente."}, MessagesOf(Sub()
                                                                          MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Run, "EditBarButtonItem").PerformClick()
                                                                          Dim Again As Form = m_Main.MdiChildren.OfType(Of MINETRA.WinForms.eBook.Forms.xEBC850010).Single
                                                                          Activate(Again)
                                                                          MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Again, "SaveBarButtonItem").PerformClick()
                                                                      End Sub))
        Run.Dispose()
        Assert.Equal({"Cliente del norte|NORTE"}, SqlHelper.ExecuteDatatable("select Nombre, Zona from " & New CLS_Book().GetBook(BookId).HeaderTableName, [GLOBAL].CONFIG.SystemConnectionString).Rows.Cast(Of DataRow).Select(Function(r) r("Nombre").ToString.Trim & "|" & r("Zona").ToString.Trim))
    End Sub

    ''' <summary>
    ''' A process button of an integrator's run screen (xEBC860010) that runs the integrator opens its record screen
    ''' (xEBC850010) as a window of its own; there the help of a statistics field whose help is filtered by a parent
    ''' field (double click) opens (ayudaF4x__CxC) with no error.
    ''' </summary>
    <Fact>
    Public Sub IntegratorRecord_OpenedByAProcessButton_OpensTheHelpOfAFieldWithAParentField()
        Dim BookId As Integer = NewZonedClientsBook("EBookIntegratorButton", Sub(Zona)
                                                                                  Zona.ParentField = "Nombre"
                                                                                  Zona.FilterField = "Nombre"
                                                                              End Sub)
        NewDocument(BookId, ("Nombre", "Cliente del norte"), ("Zona", "NORTE"))
        Dim IntegradorId As Integer = New CLS_IntegradorConfigBAL().Save(New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo With {.Clave = "ZON", .Nombre = "Clientes por zona", .BookId = BookId})
        Call New CLS_Button().Save(New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo With {.Code = "ZONA", .Prompt = "Zona", .ProgramName = "Integrador", .ProgramSectionName = "IntegradorPrincipal",
            .IdConfiguracion = IntegradorId, .ProcessType = MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo.eType.iBtnMinetra, .Enabled = True,
            .MinetraOptionType = MINETRA.CoreFoundation.Welravia.EntityObjects.CLS_OptionTypeInfo.eMinetraElement.Integrador, .OptionTypeId = CStr(IntegradorId)})
        Dim Run As Form = RunIntegrator("ZON")
        CType(Run, MINETRA.WinForms.eBook.Forms.xEBC860010).CtrL_SeguimientoEmpresas1.ClientGridView.FocusedRowHandle = 0
        Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
            {"xEBC850010", Sub(Record)
                               Activate(Record)
                               GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Find(Record, "lookupeditZona"), {EventArgs.Empty})
                           End Sub}}
        Assert.Equal({"xEBC850010", "ayudaF4x__CxC"}, MainProgramTests.ScreensOpenedBy(m_Main, Sub() MainWindowTests.Member(Of DevExpress.XtraBars.Ribbon.RibbonPageGroup)(Run, "ProcessesRibbonPageGroup").ItemLinks(0).Item.PerformClick(), Answers))
        Run.Dispose()
    End Sub

    ''' <summary>
    ''' Signs in on a new project with a book of zones (NORTE) and a book ClientesZona of Nombre and Zona, a key with
    ''' the zones' help, whose field Zona is then set up by SetUp.
    ''' </summary>
    Private Function NewZonedClientsBook(ByVal Project As String, ByVal SetUp As Action(Of CLS_Template_Fields)) As Integer
        SignInOnANewProject(Project)
        Dim Zonas As Integer = NewBook("ZonasIntegrador", ("Nombre", "TEXTO"))
        NewDocument(Zonas, ("Nombre", "NORTE"))
        Dim HelpId As Integer = New CLS_HELP().Save(New MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo With {
            .Code = "ZONAS", .Description = "Zonas", .TableName = New CLS_Book().GetBook(Zonas).HeaderTableName, .Field1 = "Nombre", .Header1 = "Zona"})
        Dim Fields As New CLS_Template_Field_Collection
        For Each Field In {("Nombre", "TEXTO", 0), ("Zona", "CLAVE", HelpId)}
            Dim NewField As New CLS_Template_Fields With {.FieldName = Field.Item1, .Description = Field.Item1, .FieldType = Field.Item2, .HelpId = Field.Item3,
                       .SectionType = "E"c, .Length = 50, .Width = 112, .Coord_Y = 5 + 25 * Fields.Count, .TabIndex = Fields.Count}
            If Field.Item3 > 0 Then SetUp(NewField)
            Fields.Add(NewField)
        Next
        Return New CLS_Book().CreateBook(New CLS_BookStructure("Minetra", New MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo With {.Name = "ClientesZona", .HeaderTableName = "ClientesZona", .Description = "ClientesZona"},
                                                                 "ClientesZona", New CLS_Template With {.Description = "ClientesZona", .Fields = Fields}))
    End Function

    ''' <summary>ABH, then Ejecutar on the integrator of Clave: its run screen (xEBC860010).</summary>
    Private Function RunIntegrator(ByVal Clave As String) As Form
        PerformOption("ABH")
        Dim List As Form = m_Main.MdiChildren.Single
        Activate(List)
        Dim Grid = MainWindowTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(List, "AdditionalGridView")
        Grid.FocusedRowHandle = Grid.LocateByValue("Clave", Clave)
        MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(List, "ExecuteBarButtonItem").PerformClick()
        Return m_Main.MdiChildren.OfType(Of MINETRA.WinForms.eBook.Forms.xEBC860010).Single
    End Function

    ''' <summary>
    ''' On a project of its own, an integrator over a view with a statistics field (a CLAVE
    ''' field with a help), run from ABH (Ejecutar, xEBC860010): on its capture (Agregar, xEBC850010) a
    ''' value typed in the statistics editor is saved in the book with Grabar.
    ''' </summary>
    <Fact>
    Public Sub IntegratorCapture_ValueTypedInAStatisticsEditor_IsSaved()
        SignInOnANewProject("EBookIntegratorCapture")
        Dim BookId As Integer = NewBook("EstadisticaClientes", ("Nombre", "TEXTO"), ("Zona", "TEXTO"))
        Dim Stats As New CLS_Template_Field_Collection
        Stats.Add(New CLS_Template_Fields With {.FieldName = "Zona", .Description = "Zona", .FieldType = "CLAVE", .SectionType = "E"c, .Length = 50, .Width = 112, .HelpId = CInt(New CLS_HELP().GetSimpleHelpTable().Rows(0)(0))})
        Dim ViewId As Integer = New CLS_View With {.Description = "Estadística de clientes", .ParentTemplate = New CLS_Book().GetBook(BookId).TemplateId, .BookId = BookId, .Fields = Stats}.Save()
        Call New CLS_IntegradorConfigBAL().Save(New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo With {.Clave = "EST", .Nombre = "Estadística", .BookId = BookId, .ViewId = ViewId})
        MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(RunIntegrator("EST"), "AddBarButtonItem").PerformClick()
        Using Capture As Form = m_Main.MdiChildren.OfType(Of MINETRA.WinForms.eBook.Forms.xEBC850010).Single
            Assert.Equal({"Datos actualizados correctamente."}, MessagesOf(Sub()
                                                                              Activate(Capture)
                                                                              Find(Capture, "lookupeditZona").Text = "NORTE"
                                                                              MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Capture, "SaveBarButtonItem").PerformClick()
                                                                          End Sub))
        End Using
        Assert.Equal({"NORTE"}, SqlHelper.ExecuteDatatable("select Zona from EstadisticaClientes where num_doc > 0", [GLOBAL].CONFIG.SystemConnectionString).Rows.Cast(Of DataRow).Select(Function(r) r("Zona").ToString.Trim))
    End Sub

    ''' <summary>
    ''' On the procedure screen (code XEBD140010), Agregar saves two procedures on xEBD130010, each
    ''' made in the database as its usp_ procedure; "eBOOK.exe ANA CLAVE1 PROCEDIMIENTOS id" then runs
    ''' the one of the id that the screen lists, and says so.
    ''' </summary>
    <Fact>
    Public Sub ProceduresScreen_AddsTwoProcedures_TheProceduresCodeRunsOne()
        SignInOnTheOwnProject()
        SqlHelper.ExecuteNonQuery("CREATE TABLE Corridas (Fecha datetime)", [GLOBAL].CONFIG.SystemConnectionString)
        Dim Procedures As New Queue(Of (Name As String, Body As String))({("RegistraCorrida", "INSERT INTO Corridas (Fecha) VALUES (GETDATE())"), ("BorraCorridas", "DELETE FROM Corridas")})
        Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
            {"xEBD130010", Sub(Edit)
                               Dim Procedure = Procedures.Dequeue()
                               With CType(CType(Find(Edit, "ProcedurePropertyGrid"), PropertyGrid).SelectedObject, MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProceduresDbInfo)
                                   .Code = Procedure.Name.ToUpper
                                   .Name = Procedure.Name
                                   .StoredProcedure = Procedure.Body
                               End With
                               CType(Find(Edit, "OkSimpleButton"), Button).PerformClick()
                           End Sub}}
        Dim Screen As Form = Perform("XEBD140010")
        Dim Add = MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "AddBarButtonItem")
        Assert.Equal({"xEBD130010", "xEBD130010"}, MainProgramTests.ScreensOpenedBy(m_Main, Sub()
                                                                                                Add.PerformClick()
                                                                                                Add.PerformClick()
                                                                                            End Sub, Answers))
        Assert.True(SqlHelper.StoreProcedureExists("usp_REGISTRACORRIDA") AndAlso SqlHelper.StoreProcedureExists("usp_BORRACORRIDAS"))
        Dim Grid = MainWindowTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(Screen, "ProcessGridView")
        Dim Id = Grid.GetRowCellValue(Grid.LocateByValue("Nombre", "RegistraCorrida"), "Id")
        Assert.Equal({"Proceso terminado correctamente."}, MessagesOf(Sub() PerformOption("PROCEDIMIENTOS", CStr(Id))))
        Assert.Equal(1, CInt(SqlHelper.ExecuteScalar("SELECT COUNT(*) FROM Corridas", [GLOBAL].CONFIG.SystemConnectionString)))
    End Sub

    ''' <summary>
    ''' A procedure whose two parameters are typed cell by cell in xEBD130010's grid (where a click
    ''' in the new row adds a blank item under Mono) is made with those two; Ejecutar on XEBD140010 asks
    ''' their values (xEBD190010: each prompt shown, clicked and typed into) and runs it with them.
    ''' </summary>
    <Fact>
    Public Sub ProceduresScreen_ProcedureWithTwoParametersTypedInItsGrid_RunsWithTheirValues()
        SignInOnTheOwnProject()
        SqlHelper.ExecuteNonQuery("CREATE TABLE Llamadas (Cliente nvarchar(50), Minutos float)", [GLOBAL].CONFIG.SystemConnectionString)
        Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
            {"xEBD130010", Sub(Edit)
                               With CType(CType(Find(Edit, "ProcedurePropertyGrid"), PropertyGrid).SelectedObject, MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProceduresDbInfo)
                                   .Code = "REGISTRALLAMADA"
                                   .Name = "RegistraLlamada"
                                   .StoredProcedure = "INSERT INTO Llamadas (Cliente, Minutos) VALUES (@Cliente, @Minutos)"
                               End With
                               Dim Grid = CType(Find(Edit, "ParametersDataGridView"), DataGridView)
                               ' Each parameter typed cell by cell in the grid's new row, after a click there; its row is then committed as Enter does.
                               For Each Parameter In {({"@Cliente", "TEXTO"}), ({"@Minutos", "NUMERO"})}
                                   Grid.CurrentCell = Grid.Rows(Grid.NewRowIndex).Cells("Name")
                                   For Each Cell In {("Name", Parameter(0)), ("FieldType", Parameter(1)), ("Type", "ENTRADA")}
                                       Grid.Rows(Grid.NewRowIndex).Cells(Cell.Item1).Value = Cell.Item2
                                   Next
                                   Grid.EndEdit()
                                   CType(Grid.BindingContext(Grid.DataSource, Grid.DataMember), CurrencyManager).EndCurrentEdit()
                               Next
                               CType(Find(Edit, "OkSimpleButton"), Button).PerformClick()
                           End Sub},
            {"xEBD190010", Sub(Run)
                               Activate(Run)
                               ' Each prompt clicked and its value typed, as a user does.
                               For Each Filter As Control In Find(Run, "clientPanel").Controls
                                   Dim Value As Control = Find(Filter, "FilterValueTextEdit")
                                   Dim Typed As String = If(CStr(CallByName(Filter, "FieldName", CallType.Get)) = "@Cliente", "Acme", "12")
                                   ClickOn(Value, New Drawing.Point(10, Value.Height \ 2), Function() Value.Text = Typed, Typed)
                               Next
                               CType(Find(Run, "ExecuteSimpleButton"), Button).PerformClick()
                           End Sub}}
        Dim Screen As Form = Perform("XEBD140010")
        Assert.Equal({"xEBD130010"}, MainProgramTests.ScreensOpenedBy(m_Main, Sub() MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "AddBarButtonItem").PerformClick(), Answers))
        Dim Procedures = MainWindowTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(Screen, "ProcessGridView")
        Procedures.FocusedRowHandle = Procedures.LocateByValue("Nombre", "RegistraLlamada")
        Assert.Equal({"xEBD190010"}, MainProgramTests.ScreensOpenedBy(m_Main, Sub() MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "ExecuteProcedureBarButtonItem").PerformClick(), Answers))
        Dim Until As Date = Date.Now.AddSeconds(20)
        Dim Written = Function() SqlHelper.ExecuteDatatable("SELECT Cliente, Minutos FROM Llamadas", [GLOBAL].CONFIG.SystemConnectionString).Rows.Cast(Of DataRow).Select(Function(r) String.Join(":", r.ItemArray)).ToList
        Do While Written().Count = 0 AndAlso Date.Now < Until
            Application.DoEvents()
        Loop
        Assert.Equal({"Acme:12"}, Written())

        ' With both values given beforehand (each parameter's default), xEBD190010 runs it by itself once shown.
        Dim Parameters As New MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ProgramParametersBAL
        For Each Parameter In Parameters.GetEntityObjectsList(CInt(Procedures.GetFocusedRowCellValue("Id")))
            Parameter.DefaultValue = If(Parameter.Name = "@Cliente", "Beta", "7")
            Parameters.Save(Parameter)
        Next
        Assert.Equal({"xEBD190010"}, MainProgramTests.ScreensOpenedBy(m_Main, Sub() MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Screen, "ExecuteProcedureBarButtonItem").PerformClick(),
                                                                     New Dictionary(Of String, Action(Of Form)) From {{"xEBD190010", AddressOf Activate}}))
        Until = Date.Now.AddSeconds(20)
        Do While Written().Count < 2 AndAlso Date.Now < Until
            Application.DoEvents()
        Loop
        Assert.Equal({"Acme:12", "Beta:7"}, Written())
    End Sub

    ''' <summary>
    ''' ABB's mail templates (xEBC570011), Agregar: a template with a report attached (Reporte, picked
    ''' on the report help), Guardar and named, is saved with its message; Editar opens it with that report.
    ''' </summary>
    <Fact>
    Public Sub MailTemplate_SavedWithAReport_OpensWithIt()
        SignInOnTheOwnProject()
        Dim Settings As New MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_ClientConfiguration
        Dim Smtp = Settings.GetConfig()
        Smtp.SmtpServer = "127.0.0.1"
        Settings.Save(Smtp)
        Dim ReportId As Integer = New CLS_ReportBAL().Save(New MINETRA.CoreFoundation.eBook.EntityObjects.CLS_ReportInfo With {.Name = "VentasDelMes", .SQLStatement = "SELECT 1 AS Uno", .ReporteX = True, .IsActive = True}, Nothing)
        Dim Shown As New List(Of String)
        Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
            {"xFrmMailTemplate", Sub(Mail)
                                     If Shown.Count = 0 Then
                                         For Each Box In {("EmailTextEdit", "ana@norte.mx"), ("DisplayNameTextEdit", "Ana"), ("SubjectTextEdit", "Ventas"), ("SourceTextBox", "Ventas del mes")}
                                             Find(Mail, Box.Item1).Text = Box.Item2
                                         Next
                                         MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Mail, "ReportBarButtonItem").PerformClick()
                                     End If
                                     Shown.Add(Find(Mail, "AttachmentsTextBox").Text)
                                     If Shown.Count = 1 Then MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Mail, "SaveBarButtonItem").PerformClick()
                                 End Sub},
            {"ayudaF4x", Sub(Help) Pick(Help, "VentasDelMes")},
            {"xSaveAs", Sub(Name)
                            Find(Name, "TextEdit").Text = "Ventas"
                            CType(Find(Name, "OkSimpleButton"), Button).PerformClick()
                        End Sub}}
        Dim Templates As Form = Perform("ABB")
        Activate(Templates)
        Assert.Equal({"xFrmMailTemplate", "ayudaF4x", "xSaveAs", "Plantilla de correo grabada correctamente."},
                     MainProgramTests.ScreensOpenedBy(m_Main, AddressOf MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Templates, "AddBarButtonItem").PerformClick, Answers))
        Dim Grid = MainWindowTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(Templates, "TemplateGridView")
        Grid.FocusedRowHandle = Grid.LocateByValue("Name", "Ventas")
        Assert.Equal({"xFrmMailTemplate"}, MainProgramTests.ScreensOpenedBy(m_Main, AddressOf MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Templates, "EditBarButtonItem").PerformClick, Answers))
        Assert.Equal({"Reporte " & ReportId, "Reporte " & ReportId}, Shown)
    End Sub

    ''' <summary>
    ''' CM closes the month of an accounting system (xEBD220010), here a company that is not a consolidator, with
    ''' the consolidation check of the general configuration (eConfigGral) on: at its process month 12 the results
    ''' account is asked (xEBD340010); cancelled there, the close stops, and nothing is sent to the consolidation.
    ''' At month 5, with the check off, a close whose balances can't be recalculated (the project has no accounts
    ''' catalogue) stops at its error, and the process month stays. With an invoice book (eFact_Cfds) whose
    ''' invoices can't be read, the close stops at that error, before the balances.
    ''' </summary>
    <Fact>
    Public Sub MonthClose_CancelledAtTheResultsAccount_SendsNothingToTheConsolidation()
        SignInOnANewProject("EBookMonthClose")
        NewDocument(NewBook("eConfigGral", "CveCtaIva16 CveCtaIva11 CveCtaIva0 CveCtaIvaExento CveCtaMayorClientes CveCtaMayorProdcts CveCtaDescuento CveCtaIngresoPolizaApertura CveCtaPagoPolizaApertura AfectaIVAenPagosCxC CveCtaIvaTrasladado16 AfectaIVAenChequesCxP CveCtaIvaXacreeditar CveCtaIvaXacreeditable FiltraFacturasAPolizas CveFiltroFacturasAPolizas CveCtaISH CveCtaPropinaFront CveCtaMayorProveedores CveCtaGastoGeneral ctaEquivContpaqCLIENTES ctaEquivContpaqPROVEED IsCuentaEquivalencia idProyectoZalrevik idProyectoFacturak idProyectoCompras ResponsableCXC lFuncionamientoPantallaDOS lValidarUsuariosConectados FolioPolizaApertura FacturasAPolizasDolares CveCtaDolaresComplem CveCtaUtilidadPerdidaDolares lValidaConsolidaCierreApertura CuentasOmitir CveCtaAjuste CveCtaISR CveCtaImpDerecho CveCtaIvaRetenido CveCtaUtilidadUSD CveCtaPerdidaUSD CveFlujoPagosClientes CveFlujoPagosProv CMBanco CMRefBancaria CMDirectorio CMResponseWaitTime CxCContabilizaCtasOrden CtaClienteOrden CtaDevengarOrden CtaBancoOrden CtaChequeraDefault".Split(" "c).Select(Function(f) (f, "TEXTO")).ToArray), ("lValidaConsolidaCierreApertura", "S"))
        NewBook("EmpresasConsolida", ("ClaveSINF", "TEXTO"))
        Dim Id As Integer = New CLS_AccountingSystemBAL().Save(New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_AccountingSystemInfo With {.Clave = "EMP1", .Nombre = "Empresa uno", .EsEmpresaConsolidadora = "N",
            .IdAuxiliarMensualDepto = "0", .IdAuxiliarMensualDeptoNivel = "0", .IdAuxiliarAnualDepto = "0", .IdAuxiliarAnualDeptoNivel = "0", .IdPolizasXFechaResumenDepto = "0", .IdEstadoResultados = "0", .IdEstadoResultadosxDepto = "0", .IdBalanceGeneral = "0"})
        For Each Variable In {("MesProceso", 12), ("AnioProceso", Now.Year)}
            Call New CLS_ProjectVariableBAL().Save(New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProjectVariableInfo With {.ProgramName = "MINETRA", .SectionName = "EMP1", .VariableName = Variable.Item1, .NumeroValue = Variable.Item2})
        Next
        Dim Answers As New Dictionary(Of String, Action(Of Form)) From {
            {"xEBD220010", Sub(Close) MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Close, "btnProcess").PerformClick()},
            {"MessageBoxForm", Sub(Box) Box.DialogResult = DialogResult.Yes},
            {"xEBD340010", Sub(Account) CType(Find(Account, "CancelSimpleButton"), Button).PerformClick()}}
        Assert.Equal({"xEBD220010", "Cierre del Mes de Proceso Actual. ¿Desea continuar?", "xEBD340010"}, MainProgramTests.ScreensOpenedBy(m_Main, Sub() PerformOption("CM", CStr(Id)), Answers))

        SqlHelper.ExecuteNonQuery("update eConfigGral set lValidaConsolidaCierreApertura = 'N'", [GLOBAL].CONFIG.SystemConnectionString)
        Call New CLS_AccountingSystemBAL With {.ProgramName = "MINETRA"}.ModificaMes("EMP1", Now.Year, 5)
        Dim Shown = MainProgramTests.ScreensOpenedBy(m_Main, Sub() PerformOption("CM", CStr(Id)), Answers)
        Assert.Equal({"xEBD220010", "Cierre del Mes de Proceso Actual. ¿Desea continuar?"}, Shown.Take(2))
        Assert.StartsWith("btnProcess:RecalculaSaldo: ", Shown.Last)
        Assert.Equal(3, Shown.Count)
        Assert.Equal(5, CInt(New CLS_ProjectVariableBAL().GetProjectVariable("MINETRA", "EMP1", "MesProceso").NumeroValue))

        NewBook("eFact_Folios", ("FolioSerie", "TEXTO"))
        NewBook("eFact_Cfds", ("RFC", "TEXTO"))
        Shown = MainProgramTests.ScreensOpenedBy(m_Main, Sub() PerformOption("CM", CStr(Id)), Answers)
        Assert.Equal({"xEBD220010", "Cierre del Mes de Proceso Actual. ¿Desea continuar?"}, Shown.Take(2))
        Assert.StartsWith("SqlHelper.ExecuteDatatable: ", Shown.Last)
        Assert.Equal(3, Shown.Count)
    End Sub

    ''' <summary>
    ''' On the tree of an accounting catalogue (xEBC670010), Eliminar on a level-8 account, confirmed,
    ''' deletes it when no accounting system is active: no book of postings or balances can have used it.
    ''' </summary>
    <Fact>
    Public Sub AccountTree_Delete_RemovesALevelEightAccountWhenNoAccountingSystemIsActive()
        SignInOnTheOwnProject()
        Dim BookId As Integer = NewBook("CatalogoCuentas", ("CveCtaContable", "TEXTO"), ("NivelSum", "NUMERO"), ("IdPadre", "NUMERO"))
        NewDocument(BookId, ("CveCtaContable", "1101"), ("NivelSum", "8"), ("IdPadre", "0"))
        Dim Cfg As New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_BookTreeStructCfgInfo With {.Code = "CUENTAS", .Title = "Cuentas", .BookId = BookId,
            .ParentFieldName = "IdPadre", .IsAccountingCatalog = True, .AllowDelete = True, .FieldCfg = New List(Of MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_BookTreeStructFieldInfo) From {
                New MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_BookTreeStructFieldInfo With {.FieldName = "CveCtaContable", .FieldDescription = "Cuenta", .Order = 1}}}
        Using Tree As New MINETRA.WinForms.eBook.xEBC670010 With {.TreeStructCfg = Cfg, .MdiParent = m_Main}
            Tree.Show()
            Activate(Tree)
            Dim Accounts = CType(Find(Tree, "TreeStructTreeList"), DevExpress.XtraTreeList.TreeList)
            Accounts.FocusedNode = Accounts.Nodes(0)
            Assert.Equal({"¿Confirma que desea eliminar la cuenta: [1101]?", "Cuenta fué eliminada correctamente."},
                         MessagesOf(AddressOf MainWindowTests.Member(Of DevExpress.XtraBars.BarItem)(Tree, "DeleteBarButtonItem").PerformClick, DialogResult.Yes))
        End Using
        Assert.Equal(0, CInt(SqlHelper.ExecuteScalar("select count(*) from " & New CLS_Book().GetBook(BookId).HeaderTableName & " where NUM_DOC > 0", [GLOBAL].CONFIG.SystemConnectionString)))
    End Sub

End Class
