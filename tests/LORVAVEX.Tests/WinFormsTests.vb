Imports System.Windows.Forms
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports Xunit

''' <summary>
''' Screens of 001 (WinForms) opened under Xvfb through their own code: the task-list log of
''' Welravia on a log in the SQL Server stand-in, the date dialog of the book capture, a form of
''' the general status-bar kind, the formulas of a captured document, the properties of a template
''' field, the books page of the report wizard and the capture of a book.
''' </summary>
Public Class WinFormsTests
    Inherits KeepsSettingsAndUser

    Private Const TestDatabase As String = "WinFormsTests"

    Public Sub New()
        [GLOBAL].gUsuario = New Classes.CLS_USUARIO With {.ID = 3, .Iniciales = "PRU", .Nombre = "Usuario de Prueba", .Login = "prueba"}
    End Sub

    Private Shared Function Find(Of T As Control)(ByVal Parent As Control, ByVal Name As String) As T
        Return CType(Parent.Controls.Find(Name, True).Single(), T)
    End Function

    ''' <summary>The shipped settings with the Welravia database pointed at a new database holding the task-list log.</summary>
    Private Shared Function NewWelraviaDatabase() As String
        Dim config As New CLS_Config99("Lorvavex")
        config.Read()
        ResetDatabases(config, True, TestDatabase)
        config.DbWelravia = TestDatabase
        [GLOBAL].CONFIG = config
        SqlHelper.ExecuteNonQuery("CREATE TABLE dbTaskList_LOG (tasklist_id int, tasklist_name nvarchar(100), item_id int, item_desc nvarchar(200), " &
                                  "item_order int, event_type int, event_date datetime, event_desc nvarchar(200), event_result int, event_user nvarchar(50))",
                                  config.WelraviaConnectionString)
        Return config.WelraviaConnectionString
    End Function

    ''' <summary>The log of a task list shows that list's events only, newest first, with date, step and user.</summary>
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

    ''' <summary>An event a task list logs under a day-first culture (es-MX) is stored with its date and shown in the log.</summary>
    <Fact>
    Public Sub TaskListLog_AnEventLoggedUnderADayFirstCulture_IsShownWithItsDate()
        NewWelraviaDatabase()
        Using New CultureScope(New Globalization.CultureInfo("es-MX"))
            Assert.Equal(1, New MINETRA.CoreFoundation.Welravia.DataLayer.CLS_TASKLIST_LOG With {.TaskList_id = 7, .Event_Date = New Date(2024, 3, 15, 9, 15, 0), .Event_Desc = "Inicio de la lista", .Event_User = "ABC"}.Insert())
        End Using

        Using Log As New LORVAVEX.MINETRA.WinForms.Welravia.SC280020 With {.TaskList_Id = 7}
            Log.Show()
            Application.DoEvents()
            Assert.Equal({"15/03/2024 09:15 Inicio de la lista Usuario: ABC"}, Find(Of ListBox)(Log, "lstLog").Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray())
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

    ''' <summary>The date dialog of the capture names itself and the signed user on its status bar, and Escape closes it.</summary>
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

    ''' <summary>
    ''' The Excel import wizard (xEP110021): its file page lets the user go on only once the file
    ''' exists, and going on lists the sheets of that workbook in the order they are stored.
    ''' </summary>
    <Fact>
    Public Sub ExcelImportWizard_FilePage_ListsTheSheetsOfAnExistingWorkbook()
        Dim FileName As String = IO.Path.Combine(IO.Path.GetTempPath(), "WinFormsTests_Import.xlsx")
        Using Book As New ClosedXML.Excel.XLWorkbook()
            Book.AddWorksheet("Clientes").Cell(1, 1).Value = "Nombre"
            Book.AddWorksheet("Saldos").Cell(1, 1).Value = "Importe"
            Book.SaveAs(FileName)
        End Using

        Using Wizard As New LORVAVEX.MINETRA.WinForms.xEP110021()
            Wizard.Show()
            Application.DoEvents()
            Dim Control = Find(Of DevExpress.XtraWizard.WizardControl)(Wizard, "WizardControl1")
            Dim FilePage = Find(Of DevExpress.XtraWizard.WizardPage)(Wizard, "wpSeleccionArchivo")
            Control.SelectedPage = FilePage
            Assert.False(FilePage.AllowNext)

            Find(Of DevExpress.XtraEditors.ButtonEdit)(Wizard, "ebtnArchivo").Text = FileName
            Assert.True(FilePage.AllowNext)

            Control.SetNextPage()
            Assert.Same(Find(Of DevExpress.XtraWizard.WizardPage)(Wizard, "wpSeleccionWorksheet"), Control.SelectedPage)
            Dim Sheets = Find(Of DevExpress.XtraEditors.ListBoxControl)(Wizard, "lboxWorksheets").Items.Cast(Of Object).Select(Function(i) i.ToString()).ToList()
            Assert.Equal({"Clientes", "Saldos"}, Sheets)
        End Using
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

    ''' <summary>Raises a control's event through its own On method, as the control does when the user acts.</summary>
    Private Shared Sub Raise(ByVal Target As Control, ByVal OnMethod As String)
        Target.GetType().GetMethod(OnMethod, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, {GetType(EventArgs)}, Nothing).Invoke(Target, {EventArgs.Empty})
    End Sub

    ''' <summary>A number field of a book's header, as the capture builds it from the template.</summary>
    Private Shared Function NumberField(ByVal Document As LORVAVEX.MINETRA.WinForms.eBook.CLS_Book_Document, ByVal Header As Control, ByVal Letter As String, ByVal Formula As String, ByVal Order As Integer) As LORVAVEX.MINETRA.WinForms.eBook.CTRL_NUMERO
        Dim Field As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields() With {
            .FieldType = "NUMERO", .FieldName = "CAMPO_" & Letter, .Letter = Letter, .Formula = Formula, .CalculationOrder = Order}
        Dim Ctrl As New LORVAVEX.MINETRA.WinForms.eBook.CTRL_NUMERO(Field, Document)
        Header.Controls.Add(Ctrl)
        Return Ctrl
    End Function

    ''' <summary>The header formulas of a captured document run in calculation order, each one seeing the results before it.</summary>
    <Fact>
    Public Sub BookDocument_HeaderFormulas_RunInCalculationOrder()
        Dim Header As New Panel()
        Dim Document As New LORVAVEX.MINETRA.WinForms.eBook.CLS_Book_Document(Header)
        Dim Total = NumberField(Document, Header, "C", "A+B", 2)
        Dim Amount = NumberField(Document, Header, "A", "", 0)
        Dim Tax = NumberField(Document, Header, "B", "A*0.16", 1)
        Amount.Editor.Text = "100"

        Document.CalculateFields()

        Assert.Equal(16.0, CDbl(Tax.EditValue), 6)
        Assert.Equal(116.0, CDbl(Total.EditValue), 6)
    End Sub

    ''' <summary>A formula that can't be evaluated marks its field with the error and leaves it at 0.</summary>
    <Fact>
    Public Sub BookDocument_BrokenFormula_MarksTheFieldAndSetsZero()
        Dim Header As New Panel()
        Dim Document As New LORVAVEX.MINETRA.WinForms.eBook.CLS_Book_Document(Header)
        Dim Amount = NumberField(Document, Header, "A", "", 0)
        Dim Broken = NumberField(Document, Header, "B", "A*", 1)
        Amount.Editor.Text = "100"
        Broken.Editor.Text = "5"

        Document.CalculateFields()

        Assert.Equal(0.0, CDbl(Broken.EditValue))
        Assert.StartsWith("La fórmula provoca un error", Broken.ErrorProvider1.GetError(Broken))
    End Sub

    ''' <summary>
    ''' In the properties of a header number field, leaving the description copies it into
    ''' the empty documentation, and a double-click on the formula offers the letters of the other
    ''' number fields and adds the chosen one.
    ''' </summary>
    <Fact>
    Public Sub FieldProperties_DescriptionLeave_AndFormulaHelpDoubleClick()
        Dim Header As New Panel()
        Dim Designer As New Form()
        Designer.Controls.Add(Header)
        Dim Total As New LORVAVEX.MINETRA.WinForms.CLS_Controles(False) With {.TipoCampo = "Numero", .Descripcion = "Total", .Nombre = "TOTAL", .Letra = "B"}
        Total.addControl(Header, New Drawing.Point(10, 10))
        Dim Amount As New LORVAVEX.MINETRA.WinForms.CLS_Controles(False) With {.TipoCampo = "Numero", .Descripcion = "Importe", .Nombre = "IMPORTE", .Letra = "A"}
        Amount.addControl(Header, New Drawing.Point(10, 40))

        Using Form As New LORVAVEX.MINETRA.WinForms.eBook.FrmPropiedades(Total, Header)
            Form.Show()
            Application.DoEvents()

            Dim Description = Find(Of DevExpress.XtraEditors.TextEdit)(Form, "NUMDescriptionTextEdit")
            Description.Text = "Total a pagar"
            Raise(Description, "OnLeave")
            Assert.Equal("Total a pagar", Find(Of Control)(Form, "NUMDocumentationMemoEdit").Text)

            ' The help list opens modal: the test reads what it offers and accepts the first row.
            Dim Offered As New List(Of String)
            Dim Accept As New Timer With {.Interval = 100}
            AddHandler Accept.Tick, Sub()
                                        For Each Help In Application.OpenForms.OfType(Of LORVAVEX.EVRERA.Forms.ayudaF4x)().ToList()
                                            Accept.Stop()
                                            Offered.AddRange(Help.DataSource.Rows.Cast(Of DataRow).Select(Function(r) r("Letra").ToString()))
                                            Help.DialogResult = DialogResult.OK
                                        Next
                                    End Sub
            Accept.Start()
            Dim Formula = Find(Of TextBox)(Form, "txtformula")
            Raise(Formula, "OnDoubleClick")
            Accept.Dispose()

            Assert.Equal({"A"}, Offered)
            Assert.Equal("A", Formula.Text)
        End Using
        Designer.Dispose()
    End Sub

    ''' <summary>Runs Action while every message box it opens is read and closed; returns their texts.</summary>
    Private Shared Function MessagesOf(ByVal Action As Action) As List(Of String)
        Dim Messages As New List(Of String)
        Using Closer As New Timer With {.Interval = 200}
            AddHandler Closer.Tick, Sub()
                                        For Each Box As Form In Application.OpenForms.Cast(Of Form).ToList
                                            If Box.GetType.Name = "MessageBoxForm" Then
                                                Messages.Add(CStr(Box.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Box)))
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

    ''' <summary>
    ''' The books page of the report wizard (xEBR120011) lists the books of the project,
    ''' doesn't let the user go on without a master book, and once one is chosen commits and opens
    ''' the relations page.
    ''' </summary>
    <Fact>
    Public Sub ReportWizard_BooksPage_NeedsAMasterBook_ThenCommits()
        Dim config As New CLS_Config99("Lorvavex")
        config.Read()
        ResetDatabases(config, True, TestDatabase)
        config.DbSystem = TestDatabase
        config.CONN_STRING_BOOK = config.SystemConnectionString
        [GLOBAL].CONFIG = config
        LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteNonQuery(LORVAVEX.MINETRA.CoreFoundation.CHK_NET.DataLayer.ModGlobal.eBookCreateDatabaseScript, config.SystemConnectionString, 999)
        SqlHelper.ExecuteNonQuery("INSERT INTO dbCONF_BLOQ (DES_BLOQ, CVE_DOC, FHA_CREA, FOL_INIT, FOL_ACT, ESTATUS) VALUES ('VENTAS', 1, GETDATE(), 1, 1, 'A')", config.SystemConnectionString)

        Using Wizard As New LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBR120011()
            Wizard.Show()
            Application.DoEvents()
            Dim Control = Wizard.Controls.Find("SeleccionDeBooksWizardPage", True).Single().Parent
            Dim Steps = CType(Control, DevExpress.XtraWizard.WizardControl)
            Dim BooksPage = Find(Of DevExpress.XtraWizard.WizardPage)(Wizard, "SeleccionDeBooksWizardPage")
            Steps.SelectedPage = BooksPage
            Application.DoEvents()
            Raise(BooksPage, "OnEnter")

            Assert.Equal({"Es necesario elegir el book maestro."}, MessagesOf(AddressOf Steps.SetNextPage))
            Assert.Same(BooksPage, Steps.SelectedPage)

            Dim MasterButton = CType(Wizard.GetType().GetProperty("MasterBookSimpleButton", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(Wizard), Button)
            MasterButton.PerformClick()
            Assert.NotEqual(0, Wizard.MasterBookId)

            Assert.Empty(MessagesOf(AddressOf Steps.SetNextPage))
            Assert.Same(Find(Of DevExpress.XtraWizard.WizardPage)(Wizard, "RelationshipsWizardPage"), Steps.SelectedPage)
        End Using
    End Sub

    ''' <summary>
    ''' The capture of a book (xEBC110014, as the menu and the linked fields open it, with only the
    ''' book's id) reads the book from the project's database, takes its title from the book and
    ''' builds a field for each header field of its template, without an error on the way; the
    ''' products' Impuesto and Descuento are shown apart, not one over the other.
    ''' </summary>
    <Fact>
    Public Sub BookCapture_OpenedByItsId_ShowsTheFieldsOfItsTemplate()
        Dim config As New CLS_Config99("Lorvavex")
        config.Read()
        ResetDatabases(config, True, TestDatabase, TestDatabase & "Pass")
        config.DbSystem = TestDatabase
        config.CONN_STRING_BOOK = config.SystemConnectionString
        config.DbPass = TestDatabase & "Pass"
        config.CONN_STRING_PASS = config.PassConnectionString
        [GLOBAL].CONFIG = config
        LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteNonQuery(LORVAVEX.MINETRA.CoreFoundation.CHK_NET.DataLayer.ModGlobal.eBookCreateDatabaseScript, config.SystemConnectionString, 999)
        LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteNonQuery(LORVAVEX.MINETRA.CoreFoundation.CHK_NET.DataLayer.ModGlobal.PassCreateDatabaseScript, config.CONN_STRING_PASS, 999)
        Dim Verification As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_InternalBook_StructVerification()
        Verification.ExecuteBookVerification()
        Dim Structure_ = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.CLS_ProductBAL().GetBookStructure("Minetra")
        Dim BookId As Integer = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book().CreateBook(Structure_)
        Dim TemplateFields = Structure_.Template.Fields.Cast(Of LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields).Select(Function(f) f.FieldName.Trim.ToUpper).ToList()

        Dim Shown As New List(Of String)
        Dim Overlap As Boolean = True
        Dim Messages = MessagesOf(Sub()
                                      Using Capture As New LORVAVEX.MINETRA.WinForms.eBook.xEBC110014() With {.BookId = BookId}
                                          Capture.Show()
                                          ' The capture builds itself when it is first activated.
                                          GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Capture, {EventArgs.Empty})
                                          Application.DoEvents()
                                          Shown.Add(Capture.Text)
                                          Dim Walk As Action(Of Control) = Nothing
                                          Walk = Sub(c)
                                                     If TypeOf c Is LORVAVEX.MINETRA.WinForms.eBook.CTRL_BASE Then Shown.Add(CType(c, LORVAVEX.MINETRA.WinForms.eBook.CTRL_BASE).Field.FieldName.Trim.ToUpper)
                                                     For Each Child As Control In c.Controls
                                                         Walk(Child)
                                                     Next
                                                 End Sub
                                          Walk(Capture)
                                          Dim Tax = Capture.Controls.Find("Impuesto", True).OfType(Of LORVAVEX.MINETRA.WinForms.eBook.CTRL_BASE).Single
                                          Dim Discount = Capture.Controls.Find("Descuento", True).OfType(Of LORVAVEX.MINETRA.WinForms.eBook.CTRL_BASE).Single
                                          Overlap = Tax.RectangleToScreen(Tax.ClientRectangle).IntersectsWith(Discount.RectangleToScreen(Discount.ClientRectangle))
                                      End Using
                                  End Sub)

        Assert.Empty(Messages)
        Assert.Equal("CAPTURA DE PRODUCTOS", Shown(0))
        Assert.NotEmpty(Shown.Skip(1))
        Assert.All(Shown.Skip(1), Sub(f) Assert.Contains(f, TemplateFields))
        Assert.False(Overlap)
    End Sub

End Class
