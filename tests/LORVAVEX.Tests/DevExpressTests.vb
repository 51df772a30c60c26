Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports DevExpress.XtraEditors
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports LORVAVEX.MINETRA.WinForms.Common.Forms
Imports Xunit

''' <summary>
''' The DevExpress stand-in under screens of 001, opened as the program opens them, on the SQL Server
''' stand-in: the schedule configuration wizard (xEBD620010, grid, lookups, layout, tabbed groups,
''' wizard pages), the ribbon configuration (xESC300011, tree and ribbon), a date dialog, and the
''' application menu of the ABCP main window.
''' </summary>
Public Class DevExpressTests
    Inherits KeepsSettingsAndUser

    Private Const BookDatabase As String = "DevExpressBook"
    Private Const WelraviaDatabase As String = "DevExpressWelravia"
    Private Const PassDatabase As String = "DevExpressPass"

    Public Sub New()
        [GLOBAL].gUsuario = New Classes.CLS_USUARIO With {.ID = 1, .Iniciales = "ADM", .Nombre = "Administrador", .Login = "admin"}
    End Sub

    ''' <summary>
    ''' The shipped settings with the eBook, Welravia and users databases made new by the suite's own scripts;
    ''' with InternalBooks, the eBook database also holds the suite's internal books (schedules ...).
    ''' </summary>
    Private Shared Function NewDatabases(Optional ByVal InternalBooks As Boolean = False) As CLS_Config99
        Dim config As New CLS_Config99("Lorvavex")
        config.Read()
        ResetDatabases(config, True, BookDatabase, WelraviaDatabase, PassDatabase)
        config.DbSystem = BookDatabase
        config.CONN_STRING_BOOK = config.SystemConnectionString
        config.DbWelravia = WelraviaDatabase
        config.DbPass = PassDatabase
        config.CONN_STRING_PASS = config.PassConnectionString
        [GLOBAL].CONFIG = config
        SQLDisconectedSchema.ExecuteNonQuery(MINETRA.CoreFoundation.CHK_NET.DataLayer.ModGlobal.eBookCreateDatabaseScript, config.SystemConnectionString, 999)
        SQLDisconectedSchema.ExecuteNonQuery(MINETRA.CoreFoundation.CHK_NET.DataLayer.ModGlobal.WelraviaUpgradeScript, config.WelraviaConnectionString, 999)
        SQLDisconectedSchema.ExecuteNonQuery(MINETRA.CoreFoundation.CHK_NET.DataLayer.ModGlobal.PassCreateDatabaseScript, config.PassConnectionString, 999)
        If InternalBooks Then Call New MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_InternalBook_StructVerification().ExecuteBookVerification()
        Return config
    End Function

    ''' <summary>A component of a screen (a grid view, a layout group, a bar item), by its designer name.</summary>
    Private Shared Function Part(Of T)(ByVal Screen As Object, ByVal Name As String) As T
        Return CType(Screen.GetType.GetProperty(Name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(Screen, Nothing), T)
    End Function

    ''' <summary>
    ''' Runs Open, which shows a dialog of type T as the program does; once it is up, Inspect runs on it and
    ''' the dialog is closed. Message boxes are read and closed on the way; returns their texts.
    ''' </summary>
    Private Shared Function WhileShown(Of T As Form)(ByVal Open As Action, ByVal Inspect As Action(Of T)) As List(Of String)
        Dim Messages As New List(Of String)
        Dim Failure As ExceptionDispatchInfo = Nothing
        Dim Done As Boolean = False
        Using Closer As New Timer With {.Interval = 300}
            AddHandler Closer.Tick, Sub()
                                        For Each Box As Form In Application.OpenForms.Cast(Of Form).ToList
                                            If Box.GetType.Name = "MessageBoxForm" Then
                                                Messages.Add(CStr(Box.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Box)))
                                                Box.Close()
                                            End If
                                        Next
                                        Dim Screen = Application.OpenForms.OfType(Of T).FirstOrDefault
                                        If Done OrElse Screen Is Nothing Then Return
                                        Done = True
                                        Try
                                            Application.DoEvents()
                                            Inspect(Screen)
                                        Catch ex As Exception
                                            Failure = ExceptionDispatchInfo.Capture(ex)
                                        End Try
                                        If Not Screen.IsDisposed AndAlso Screen.Visible Then Screen.Close()
                                    End Sub
            Closer.Start()
            Open()
        End Using
        Failure?.Throw()
        Assert.True(Done, "The screen did not open: " & String.Join(" | ", Messages))
        Return Messages
    End Function

    ''' <summary>The schedules control adds a configuration through the wizard; Inspect sees the wizard once it has loaded.</summary>
    Private Shared Function NewScheduleWizard(ByVal Inspect As Action(Of MINETRA.WinForms.eBOOK.Forms.xEBD620010), Optional ByVal InternalBooks As Boolean = False) As List(Of String)
        Dim config = NewDatabases(InternalBooks)
        SqlHelper.ExecuteNonQuery("INSERT INTO dbCONF_BLOQ (DES_BLOQ, CVE_DOC, FHA_CREA, FOL_INIT, FOL_ACT, ESTATUS) VALUES " &
                                  "('VENTAS', 1, GETDATE(), 1, 1, 'A'), ('COMPRAS', 2, GETDATE(), 1, 1, 'A')", config.SystemConnectionString)
        Using Schedules As New MINETRA.WinForms.eBOOK.Controls.CTRL_Schedules
            ' The wizard loads when it is first activated; Xvfb has no window manager to activate it.
            Return WhileShown(Of MINETRA.WinForms.eBOOK.Forms.xEBD620010)(AddressOf Schedules.Agregar,
                                                                          Sub(Wizard)
                                                                              GetType(Form).GetMethod("OnActivated", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Wizard, {EventArgs.Empty})
                                                                              Inspect(Wizard)
                                                                          End Sub)
        End Using
    End Function

    ''' <summary>A dialog of 001: it opens on today, Aceptar closes it with OK and SelectedDate gives the date chosen in its DateEdit.</summary>
    <Fact>
    Public Sub DateEdit_SimpleDateSelection_OpensOnToday_AndAceptarReturnsTheChosenDate()
        Using dialog As New SimpleDateSelection()
            dialog.Show()
            Application.DoEvents()
            Assert.Equal(Date.Today, dialog.SelectedDate)

            CType(dialog.Controls.Find("DateEdit", True)(0), DateEdit).EditValue = New Date(2024, 2, 29)
            CType(dialog.Controls.Find("OkSimpleButton", True)(0), SimpleButton).PerformClick()

            Assert.Equal(DialogResult.OK, dialog.DialogResult)
            Assert.Equal(New Date(2024, 2, 29), dialog.SelectedDate)
        End Using
    End Sub

    ''' <summary>Grid: the activity mapping of a new configuration shows one row a property, and the focused row gives its cells.</summary>
    <Fact>
    Public Sub Grid_ScheduleWizard_ShowsTheActivityMapping_AndTheFocusedRow()
        Dim Rows As New List(Of String)
        Dim Focused As Object = Nothing
        Dim Messages = NewScheduleWizard(Sub(Wizard)
                                             Dim Grid = CType(Find(Wizard, "AptGridControl"), DevExpress.XtraGrid.GridControl)
                                             Dim View = Part(Of DevExpress.XtraGrid.Views.Grid.GridView)(Wizard, "AptGridView")
                                             Dim Table = CType(Grid.DataSource, DataTable)
                                             Rows.AddRange(Table.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("PropertyName"))))
                                             Assert.Equal(Table.Rows.Count, View.RowCount)
                                             Assert.True(Grid.Controls.OfType(Of DataGridView).Single.Rows.Count >= Table.Rows.Count)
                                             View.FocusedRowHandle = 2
                                             Focused = View.GetFocusedRowCellValue("PropertyName")
                                         End Sub)
        Assert.Empty(Messages)
        Assert.Contains("Start", Rows)
        Assert.Equal(Rows(2), Focused)
    End Sub

    ''' <summary>Lookups: the book lookups list the project's books; choosing one gives its name as value and its document as Tag, and leaves the others.</summary>
    <Fact>
    Public Sub LookUp_ScheduleWizard_ListsTheBooks_AndChoosingOneFindsItsDocument()
        Dim Listed As New List(Of String)
        Dim Chosen As Object = Nothing
        Dim Document As Object = Nothing
        Dim Said As List(Of String) = Nothing
        Dim Messages = NewScheduleWizard(Sub(Wizard)
                                             Dim Books = CType(Find(Wizard, "AptBookNameLookUpEdit"), LookUpEdit)
                                             Listed.AddRange(Books.Items.Cast(Of Object).Select(Function(i) Books.GetItemText(i).Trim))
                                             Dim Statuses = CType(Find(Wizard, "StaBookNameLookUpEdit"), LookUpEdit)
                                             Dim StatusBook As Object = Statuses.EditValue
                                             Said = MessagesOf(Sub() Books.SelectedIndex = Listed.IndexOf("COMPRAS"))
                                             Chosen = Books.EditValue
                                             ' The other lookups over the same books keep their own choice.
                                             Assert.Equal(StatusBook, Statuses.EditValue)
                                             Document = Books.Tag
                                         End Sub)
        Assert.Empty(Messages)
        Assert.Empty(Said)
        Assert.Equal({"COMPRAS", "VENTAS"}, Listed.OrderBy(Function(b) b))
        Assert.Equal("COMPRAS", CStr(Chosen).Trim)
        Assert.Equal(2, CInt(Document))
    End Sub

    ''' <summary>Layout and tabbed groups: the general page shows its captioned editors; a tabbed group shows only its selected page's items.</summary>
    <Fact>
    Public Sub Layout_ScheduleWizard_ShowsCaptionedItems_AndTheSelectedTabPageOnly()
        Dim Captions As New List(Of String)
        Dim Shown As New List(Of Boolean)
        Dim Pages As New List(Of String)
        Dim Messages = NewScheduleWizard(Sub(Wizard)
                                             Dim Steps = Part(Of DevExpress.XtraWizard.WizardControl)(Wizard, "WizardControl1")
                                             Steps.SelectedPage = Part(Of DevExpress.XtraWizard.WizardPage)(Wizard, "GeneralWizardPage")
                                             Application.DoEvents()
                                             Dim Code = Find(Wizard, "CodeTextEdit")
                                             Captions.AddRange(Code.Parent.Controls.OfType(Of Label).Where(Function(l) l.Visible).Select(Function(l) l.Text))
                                             Steps.SelectedPage = Part(Of DevExpress.XtraWizard.WizardPage)(Wizard, "AptWizardPage")
                                             Application.DoEvents()
                                             Dim Tabs = Part(Of DevExpress.XtraLayout.TabbedControlGroup)(Wizard, "AptTabbedControlGroup")
                                             Pages.AddRange(Tabs.TabPages.Cast(Of DevExpress.XtraLayout.LayoutGroup).Select(Function(p) p.Text))
                                             Shown.Add(Find(Wizard, "AptGridControl").Visible)
                                             Shown.Add(Find(Wizard, "StaGridControl").Visible)
                                             Tabs.SelectedTabPageIndex = 1
                                             Application.DoEvents()
                                             Shown.Add(Find(Wizard, "AptGridControl").Visible)
                                             Shown.Add(Find(Wizard, "StaGridControl").Visible)
                                         End Sub)
        Assert.Empty(Messages)
        Assert.Contains("Clave:", Captions)
        Assert.Equal({"Actividades", "Estatus", "Etiquetas"}, Pages)
        Assert.Equal({True, False, False, True}, Shown)
    End Sub

    ''' <summary>Wizard: the general page keeps the user there without a code, goes on with code and name, and Back returns to it.</summary>
    <Fact>
    Public Sub Wizard_ScheduleWizard_NextChecksTheGeneralPage_AndBackReturns()
        Dim Visited As New List(Of String)
        Dim Refused As List(Of String) = Nothing
        Dim Messages = NewScheduleWizard(Sub(Wizard)
                                             Dim Steps = Part(Of DevExpress.XtraWizard.WizardControl)(Wizard, "WizardControl1")
                                             Steps.SelectedPage = Part(Of DevExpress.XtraWizard.WizardPage)(Wizard, "GeneralWizardPage")
                                             Refused = MessagesOf(AddressOf Steps.SetNextPage)
                                             Visited.Add(Steps.SelectedPage.Name)
                                             Find(Wizard, "CodeTextEdit").Text = "AGENDA1"
                                             Find(Wizard, "NameTextEdit").Text = "Agenda de ventas"
                                             Refused.AddRange(MessagesOf(AddressOf Steps.SetNextPage))
                                             Visited.Add(Steps.SelectedPage.Name)
                                             Steps.SetPreviousPage()
                                             Visited.Add(Steps.SelectedPage.Name)
                                         End Sub, InternalBooks:=True)
        Assert.Empty(Messages)
        Assert.Equal({"El campo [Clave] es obligatorio."}, Refused)
        Assert.Equal({"GeneralWizardPage", "AptWizardPage", "GeneralWizardPage"}, Visited)
    End Sub

    ''' <summary>The ribbon configuration as the Welravia function key opens it, on a page with a group and an option.</summary>
    Private Shared Function RibbonConfiguration(ByVal Inspect As Action(Of MINETRA.WinForms.Welravia.Forms.xESC300011)) As List(Of String)
        Dim config = NewDatabases()
        SqlHelper.ExecuteNonQuery("INSERT INTO dbRibbonConfiguration (ParentId, Description, MenuOptionId, [Order], ItemType) VALUES " &
                                  "(NULL, 'Ventas', NULL, 0, 0), (1, 'Documentos', NULL, 0, 1), (2, 'Facturas', 7, 0, 2)", config.WelraviaConnectionString)
        Return WhileShown(Of MINETRA.WinForms.Welravia.Forms.xESC300011)(Sub() Call New MINETRA.WinForms.Welravia.CLS_FormFunctionTrigger().PerformRibbonConfigurationForm(), Inspect)
    End Function

    ''' <summary>Tree: the ribbon configuration shows page, group and option nested; focusing the group lets options, not groups, be added.</summary>
    <Fact>
    Public Sub Tree_RibbonConfiguration_NestsItsItems_AndTheFocusedLevelSetsTheButtons()
        Dim Nodes As New List(Of String)
        Dim Buttons As New List(Of Boolean)
        Dim Messages = RibbonConfiguration(Sub(Screen)
                                               Dim Tree = CType(Find(Screen, "RibbonTreeList"), DevExpress.XtraTreeList.TreeList)
                                               Dim Walk As Action(Of IEnumerable, String) = Nothing
                                               Walk = Sub(Level, Path)
                                                          For Each Node As DevExpress.XtraTreeList.Nodes.TreeListNode In Level
                                                              Nodes.Add(Path & CStr(Node("Description")))
                                                              Walk(Node.Nodes, Path & CStr(Node("Description")) & "/")
                                                          Next
                                                      End Sub
                                               Walk(Tree.Nodes, "")
                                               Assert.True(Nodes.Count = 3, String.Join(", ", Nodes))
                                               Tree.FocusedNode = Tree.Nodes(0).Nodes(0)
                                               Buttons.Add(Part(Of DevExpress.XtraBars.BarItem)(Screen, "AddGroupBarButtonItem").Enabled)
                                               Buttons.Add(Part(Of DevExpress.XtraBars.BarItem)(Screen, "AddOptionBarButtonItem").Enabled)
                                           End Sub)
        Assert.Empty(Messages)
        Assert.Equal({"Ventas", "Ventas/Documentos", "Ventas/Documentos/Facturas"}, Nodes)
        Assert.Equal({False, True}, Buttons)
    End Sub

    ''' <summary>Ribbon: Guardar, clicked where the ribbon shows it, saves the configuration and closes the screen with OK.</summary>
    <Fact>
    Public Sub Ribbon_RibbonConfiguration_GuardarClickedOnTheRibbon_SavesAndCloses()
        Dim Result As DialogResult
        Dim Messages As List(Of String) = Nothing
        RibbonConfiguration(Sub(Screen)
                                               Dim Ribbon = CType(Find(Screen, "RibbonControl"), DevExpress.XtraBars.Ribbon.RibbonControl)
                                               Dim Shown = Ribbon.Controls.OfType(Of TabControl).Single.SelectedTab.Controls.OfType(Of ToolStrip).Single.Items
                                               Messages = MessagesOf(AddressOf Shown.Cast(Of ToolStripItem).Single(Function(i) i.Text = "Guardar").PerformClick)
                                               Result = Screen.DialogResult
                                           End Sub)
        Assert.Equal({"Configuración guardada correctamente."}, Messages)
        Assert.Equal(DialogResult.OK, Result)
    End Sub

    ''' <summary>
    ''' The application menu of the ABCP main window drops down from the ribbon's application button with
    ''' its designer entries; Salir, clicked there, closes the window.
    ''' </summary>
    <Fact>
    Public Sub ApplicationMenu_AbcpMainWindow_DropsDownItsEntries_AndSalirCloses()
        Dim Entries As New List(Of String)
        Using Main As New ABCP.Forms.xPWM100012
            MessagesOf(AddressOf Main.Show)
            Dim Ribbon = CType(Find(Main, "RibbonControl"), DevExpress.XtraBars.Ribbon.RibbonControl)
            Dim Button = Ribbon.Controls.OfType(Of ToolStrip).SelectMany(Function(s) s.Items.OfType(Of ToolStripDropDownButton)).Single(Function(b) b.Name = "ApplicationButton")
            Assert.True(Button.Visible)
            Button.ShowDropDown()
            Entries.AddRange(Button.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text))
            Button.DropDownItems.Cast(Of ToolStripItem).Single(Function(i) i.Text = "&Z. Salir").PerformClick()
            Application.DoEvents()
            Assert.Equal({"&A. Configuracion", "&B. Procesos", "&Z. Salir"}, Entries)
            Assert.False(Main.Visible)
        End Using
    End Sub

End Class
