' Serves as the ribbon-based MDI main menu. Nearly every ribbon button's ItemClick handler passes
' a fixed option code to PerformOption, which builds a MenuOptions object for that code and runs
' it with this form as parent. PerformOption uses the bEnableEvents flag as a busy guard, so only
' one option runs through it at a time, and it restores the flag, cursor and program message
' whether the option succeeds or throws. The Load handler runs the wizard configuration check,
' shows the form name in a bar item and sets the shared ModFunciones.DesignMode flag. Exit closes
' the form, and one button opens a dialog directly instead of going through PerformOption.
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.WinForms

Partial Public Class xEBM100012
    Inherits MINETRA.WinForms.MinetraMainMenuRibbonMDIForm

    ''' <summary>
    ''' Each Handles clause binds a handler to a bar button, which must be a WithEvents field of
    ''' this class; renaming a button means changing its Handles clause too. PerformOption uses the
    ''' first argument only as a label in its error message, while the second argument, here "EH",
    ''' is the only thing MenuOptions receives to choose the action.
    ''' </summary>
    Private Sub Front2MinetraBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles Front2MinetraBarButtonItem.ItemClick
        PerformOption("Front2MinetraBarButtonItem_ItemClick", "EH")
    End Sub
    'Visual Book
    Private Sub TemplateConfigurationBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles TemplateConfigurationBarButtonItem.ItemClick
        ' Option codes are plain string literals with no common length or format: three letters
        ' here, two to four letters, single letters, a whole word and ten-character codes further
        ' down. A mistyped code compiles fine, and if MenuOptions throws on it, the failure shows
        ' up only as PerformOption's message box.
        PerformOption("TemplateConfigurationBarButtonItem_ItemClick", "AAA")
    End Sub
    Private Sub BookConfigurationBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BookConfigurationBarButtonItem.ItemClick
        PerformOption("BookConfigurationBarButtonItem_ItemClick", "AAB")
    End Sub
    Private Sub ViewConfigurationBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ViewConfigurationBarButtonItem.ItemClick
        PerformOption("ViewConfigurationBarButtonItem_ItemClick", "AAC")
    End Sub
    Private Sub FilterConfigurationBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles FilterConfigurationBarButtonItem.ItemClick
        PerformOption("FilterConfigurationBarButtonItem_ItemClick", "AAD")
    End Sub
    Private Sub SubsetConfigurationBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SubsetConfigurationBarButtonItem.ItemClick
        PerformOption("SubsetConfigurationBarButtonItem_ItemClick", "AAE")
    End Sub
    ''' <summary>
    ''' The four virtual book buttons use four-letter codes, "ABAA" to "ABAD", one per button, so
    ''' each button keeps its own code even though they share a prefix.
    ''' </summary>
    Private Sub NewVirtualBookBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles NewVirtualBookBarButtonItem.ItemClick
        PerformOption("NewVirtualBookBarButtonItem_ItemClick", "ABAA")
    End Sub
    Private Sub NewVirtualBookExcelBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles NewVirtualBookExcelBarButtonItem.ItemClick
        PerformOption("NewVirtualBookExcelBarButtonItem_ItemClick", "ABAB")
    End Sub
    Private Sub NewVirtualBookAccessBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles NewVirtualBookAccessBarButtonItem.ItemClick
        PerformOption("NewVirtualBookAccessBarButtonItem_ItemClick", "ABAC")
    End Sub
    Private Sub VirtualBookUpdateBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles VirtualBookUpdateBarButtonItem.ItemClick
        PerformOption("VirtualBookUpdateBarButtonItem_ItemClick", "ABAD")
    End Sub
    ''' <summary>
    ''' Here the button field names carry the code after "mnu" (mnuCCA_, mnuCCB_), but that is only
    ''' part of the name; the literal passed below is what reaches MenuOptions, so the name and the
    ''' literal have to be kept in step by hand.
    ''' </summary>
    Private Sub DashboardsBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCCA_DashboardsBarButtonItem.ItemClick
        PerformOption("DashboardsBarButtonItem_ItemClick", "CCA")
    End Sub
    Private Sub AdvancedDashBoardsBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCCB_AdvancedDashBoardsBarButtonItem.ItemClick
        PerformOption("AdvancedDashBoardsBarButtonItem_ItemClick", "CCB")
    End Sub

    ''Email Templates Configuration
    Private Sub EmailTemplateConfigurationBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuABB_EmailTemplateConfigurationBarButtonItem.ItemClick
        PerformOption("EmailTemplateConfigurationBarButtonItem_ItemClick", "ABB")
    End Sub
    'Excel Import
    Private Sub ExcelImportBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDC_ExcelImportBarButtonItem.ItemClick
        ' Only the code and this form reach MenuOptions, so two buttons given the same code would
        ' run the same option; the "D" group down to Header Detail Import ("DC" to "DH", with
        ' "DEA" and "DEB" in between) relies on each literal being distinct.
        PerformOption("ExcelImportBarButtonItem_ItemClick", "DC")
    End Sub
    'Book Update From Excel
    Private Sub BookUpdateFromExcelBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDD_BookUpdateFromExcelBarButtonItem.ItemClick
        PerformOption("BookUpdateFromExcelBarButtonItem_ItemClick", "DD")
    End Sub
    'CreateCommonTemplateBarButtonItem
    Private Sub CreateCommonTemplateBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDEA_CreateCommonTemplateBarButtonItem.ItemClick
        PerformOption("CreateCommonTemplateBarButtonItem_ItemClick", "DEA")
    End Sub
    'ImportCommonTemplateBarButtonItem
    Private Sub ImportCommonTemplateBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDEB_ImportCommonTemplateBarButtonItem.ItemClick
        PerformOption("ImportCommonTemplateBarButtonItem_ItemClick", "DEB")
    End Sub
    'Book Update From Book
    Private Sub BookUpdateFromBookBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDF_BookUpdateFromBookBarButtonItem.ItemClick
        PerformOption("BookUpdateFromBookBarButtonItem_ItemClick", "DF")
    End Sub
    'Formula Recalculation
    Private Sub FormulaRecalculationBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDG_FormulaRecalculationBarButtonItem.ItemClick
        PerformOption("FormulaRecalculationBarButtonItem_ItemClick", "DG")
    End Sub
    'Header Detail Import
    Private Sub HeaderDetailImportBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDH_HeaderDetailImportBarButtonItem.ItemClick
        PerformOption("HeaderDetailImportBarButtonItem_ItemClick", "DH")
    End Sub
    'Olap Cubes Configuration
    Private Sub TreeViewBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuABC_TreeViewBarButtonItem.ItemClick
        PerformOption("TreeViewBarButtonItem_ItemClick", "ABC")
    End Sub
    Private Sub OlapCubesBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCD_OlapCubesBarButtonItem.ItemClick
        PerformOption("OlapCubesBarButtonItem_ItemClick", "CD")
    End Sub
    Private Sub DatabaseConnectionsBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuABD_DatabaseConnectionsBarButtonItem.ItemClick
        PerformOption("DatabaseConnectionsBarButtonItem_ItemClick", "ABD")
    End Sub
    ''' <summary>
    ''' This method handles BarButtonItem2, so the link to the button comes from the Handles clause
    ''' and not from the method name.
    ''' </summary>
    Private Sub ConfigCaptura_BarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem2.ItemClick
        PerformOption("DatabaseConnectionsBarButtonItem_ItemClick", "ABF")
    End Sub
    Private Sub Integrador_BarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuABH_IntegradorBarButtonItem.ItemClick
        PerformOption("Integrador_BarButtonItem_ItemClick", "ABH")
    End Sub
    Private Sub TaskListsBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuABG_TaskListsBarButtonItem.ItemClick
        PerformOption("OlapCubesBarButtonItem_ItemClick", "ABG")
    End Sub
    'Document Edit
    Private Sub DocumentEditBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles DocumentEditBarButtonItem.ItemClick
        ' As with every handler that calls PerformOption, a click that reaches PerformOption while
        ' another option is still in progress is dropped, not queued, because bEnableEvents is
        ' checked first.
        PerformOption("DocumentEditBarButtonItem_ItemClick", "BA")
    End Sub
    'Table Edit
    Private Sub TableEditBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles TableEditBarButtonItem.ItemClick
        PerformOption("TableEditBarButtonItem_ItemClick", "BB")
    End Sub
    'Reports
    Private Sub ReportsBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ReportsBarButtonItem.ItemClick
        PerformOption("ReportsBarButtonItem_ItemClick", "CA")
    End Sub
    Private Sub WorkSpaceBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles WorkSpaceBarButtonItem.ItemClick
        PerformOption("WorkSpaceBarButtonItem_ItemClick", "CB")
    End Sub
    'Delete Book
    Private Sub BookDeleteBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BookDeleteBarButtonItem.ItemClick
        ' This class asks for no confirmation before passing "DA" on, so a click goes straight to
        ' MenuOptions once the busy guard allows it.
        PerformOption("BookDeleteBarButtonItem_ItemClick", "DA")
    End Sub
    'Import Books From Project
    Private Sub ImportBookFromProjectBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ImportBookFromProjectBarButtonItem.ItemClick
        PerformOption("ImportBookFromProjectBarButtonItem_ItemClick", "DB")
    End Sub
    ''Execute Checks
    Private Sub ExecuteChkBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExecuteChkBarButtonItem.ItemClick
        PerformOption("ExecuteChkBarButtonItem_ItemClick", "DI")
    End Sub
    'Account
    'Consolidation Groups Form
    Private Sub AccountConsolidationBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles AccountConsolidationBarButtonItem.ItemClick
        PerformOption("AccountConsolidationBarButtonItem_ItemClick", "EA")
    End Sub
    Private Sub PrismaGetMonthBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrismaGetMonthBarButtonItem.ItemClick
        PerformOption("PrismaGetMonthBarButtonItem_ItemClick", "EB")
    End Sub
    Private Sub TecMilCreateWSBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles TecMilCreateWSBarButtonItem.ItemClick
        PerformOption("TecMilCreateWSBarButtonItem_ItemClick", "EC")
    End Sub
    Private Sub TecMilListDistributionBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles TecMilListDistributionBarButtonItem.ItemClick
        PerformOption("TecMilListDistributionBarButtonItem_ItemClick", "ED")
    End Sub
    Private Sub TecMilPromoterListBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles TecMilPromoterListBarButtonItem.ItemClick
        PerformOption("TecMilPromoterListBarButtonItem_ItemClick", "EE")
    End Sub
    Private Sub BanquetesBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BanquetesBarButtonItem.ItemClick
        PerformOption("BanquetesBarButtonItem_ItemClick", "EF")
    End Sub
    'Exit Option
    Private Sub ExitBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExitBarButtonItem.ItemClick
        ' Exit bypasses PerformOption, so it is not blocked by bEnableEvents and has no error
        ' handling here; closing an MDI parent in WinForms also closes its MDI child forms.
        Me.Close()
    End Sub
    Private Sub ProcessConfigBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuABE_ProcessConfigBarButtonItem.ItemClick
        PerformOption("ProcessConfigBarButtonItem_ItemClick", "ABE")
    End Sub
    Private Sub mnuEG_DineroElectronicoBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuEG_DineroElectronicoBarButtonItem.ItemClick
        PerformOption("mnuEG_DineroElectronicoBarButtonItem_ItemClick", "EG")
    End Sub

    Private Sub ScheduleConfigBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ScheduleConfigBarButtonItem.ItemClick
        PerformOption("ScheduleConfigBarButtonItem_ItemClick", "ABI")
    End Sub

    Private Sub AgendaAvanzadaBarButtonItem3_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles AgendaAvanzadaBarButtonItem3.ItemClick
        ' Codes are not limited to letter groups: "AGENDA" is passed exactly as written, with no
        ' trimming or case change.
        PerformOption("AgendaAvanzadaBarButtonItem3_ItemClick", "AGENDA")
    End Sub
    Private Sub TriggersSQLBarButtonItem3_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles TriggersSQLBarButtonItem3.ItemClick
        PerformOption("TriggersSQLBarButtonItem3_ItemClick", "CDD")
    End Sub
    Private Sub ActualizaProyectoConBibliotecaBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ActualizaProyectoConBibliotecaBarButtonItem.ItemClick
        PerformOption("ActualizaProyectoConBibliotecaBarButtonItem_ItemClick", "GAK")
    End Sub
    Private Sub SemaphoreBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SemaphoreBarButtonItem.ItemClick
        PerformOption("ScheduleConfigBarButtonItem_ItemClick", "ABJ")
    End Sub
    Private Sub DirectoryConfigurationBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles DirectoryConfigurationBarButtonItem.ItemClick
        PerformOption("DirectoryConfigurationBarButtonItem_ItemClick", "ABK")
    End Sub
    Private Sub AvisosBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles AvisosBarButtonItem.ItemClick
        PerformOption("AvisosBarButtonItem_ItemClick", "ABL")
    End Sub
    Private Sub GeneralConfigBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles GeneralConfigBarButtonItem.ItemClick
        ' Single-letter codes such as "A", "F" and "G" are passed unpadded, so "A" and "AAA" reach
        ' MenuOptions as different strings.
        PerformOption("GeneralConfigBarButtonItem_ItemClick", "A")
    End Sub
    Private Sub MenuConfigurationBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles MenuConfigurationBarButtonItem.ItemClick
        PerformOption("MenuConfigurationBarButtonItem_ItemClick", "F")
    End Sub
    Private Sub UserConfigurationBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles UserConfigurationBarButtonItem.ItemClick
        PerformOption("UserConfigurationBarButtonItem_ItemClick", "G")

    End Sub
    Private Sub PositionConfigurationBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PositionConfigurationBarButtonItem.ItemClick
        ' From here on, the codes are ten-character strings with mixed case ("XPWC…" here, "xESC…"
        ' and "xEBD…" below); this class never changes their case, so MenuOptions receives them
        ' exactly as typed.
        PerformOption("PositionConfigurationBarButtonItem_ItemClick", "XPWC120011")
    End Sub
    Private Sub GroupConfigurationBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles GroupConfigurationBarButtonItem.ItemClick
        PerformOption("GroupConfigurationBarButtonItem_ItemClick", "XPWC170011")
    End Sub
    Private Sub MenuPermisionsBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles MenuPermisionsBarButtonItem.ItemClick
        PerformOption("MenuPermisionsBarButtonItem_ItemClick", "XESC120011")
    End Sub
    Private Sub xEBM100012_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The wizard configuration check runs first, before the caption is set or the DesignMode
        ' flag is changed.
        Me.ChekWizardConfigurationInfo()
        ' Shows the form's Name property, not its Text, in the blblForma bar item.
        Me.blblForma.Caption = Me.Name
        ' ModFunciones.DesignMode is reached through its type name, so this is shared state that
        ' stays True for all later readers in the process; nothing in this class sets it back.
        MINETRA.CoreFoundation.eBook.ModFunciones.DesignMode = True
    End Sub
    'GrupoConfig
    Private Sub PermisosGruposBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PermisosGruposBarButtonItem.ItemClick
        PerformOption("PermisosGruposBarButtonItem_ItemClick", "xESC140011")
    End Sub
    Private Sub PermisosPuestoBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PermisosPuestoBarButtonItem.ItemClick
        PerformOption("PermisosGruposBarButtonItem_ItemClick", "xESC150011")
    End Sub
    Private Sub ProceduresBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ProceduresBarButtonItem.ItemClick
        PerformOption("ProceduresBarButtonItem_ItemClick", "xEBD140010")
    End Sub
    Private Sub AccountingSystemBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles AccountingSystemBarButtonItem.ItemClick
        PerformOption("AccountingSystemBarButtonItem_ItemClick", "xEBD200010")
    End Sub
    Private Sub CicloDeFirmasBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles CicloDeFirmasBarButtonItem.ItemClick
        PerformOption("CicloDeFirmasBarButtonItem_ItemClick", "XEBD270010")
    End Sub
    ''' <summary>
    ''' Opens its dialog directly instead of calling PerformOption, so there is no busy guard, no
    ''' wait cursor and no message box, and any exception from the dialog leaves the click handler.
    ''' The Using block disposes the dialog after ShowDialog returns, which is needed because
    ''' closing a modal form only hides it.
    ''' </summary>
    Private Sub BarButtonItem6_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem6.ItemClick
        Using PlugTemaForm As New xEBC550010
            PlugTemaForm.ShowDialog()
        End Using
    End Sub
    Private Sub MenuVisualBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles MenuVisualBarButtonItem.ItemClick
        PerformOption("MenuVisualBarButtonItem_ItemClick", "XEBD350010")
    End Sub
    Private Sub AdminDashboardBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AdminDashboardBarButtonItem.ItemClick
        PerformOption("AdminDashboardBarButtonItem_ItemClick", "XEBD450010")
    End Sub
    Private Sub DesignDashboardBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DesignDashboardBarButtonItem.ItemClick
        PerformOption("DesignDashboardBarButtonItem_ItemClick", "XEBD480010")
    End Sub
    Private Sub Integrador2BarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Integrador2BarButtonItem.ItemClick

        ' "ABH2" is a different string from the "ABH" used by the first integrator button, so the
        ' two buttons reach MenuOptions as separate options.
        PerformOption("Integrador_BarButtonItem_ItemClick", "ABH2")

    End Sub
    Private Sub ConfScheduleBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ConfScheduleBarButtonItem.ItemClick
        PerformOption("ConfScheduleBarButtonItem_ItemClick", "FB")
    End Sub
    ''' <summary>
    ''' The empty body replaces the base implementation and does not call MyBase, so a call to this
    ''' method on this form does nothing.
    ''' </summary>
    Protected Overrides Sub GetCenterPanelImage()

    End Sub
    ''' <summary>
    ''' Shared dispatcher for the option buttons. Sender only prefixes the error text, and sOption
    ''' is handed to a new MenuOptions. Example: Table Edit calls this with
    ''' ("TableEditBarButtonItem_ItemClick", "BB"); if bEnableEvents is True, the flag drops to
    ''' False, a wait cursor appears, and MenuOptions("BB") runs with this form as parent. If it
    ''' throws with message "X", the user sees "TableEditBarButtonItem_ItemClick: X", and then
    ''' Finally restores the flag and cursor.
    ''' </summary>
    Private Sub PerformOption(ByVal Sender As String, ByVal sOption As String)
        ' Busy guard: while a call is in progress, or whenever something else has set the same
        ' flag to False, the request returns at once, with no message and no cursor change.
        If Not Me.bEnableEvents Then Exit Sub
        ' The flag is cleared before any work starts, so any nested call that reaches this method
        ' while MenuOptions is still running is ignored.
        Me.bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim _Options As MenuOptions
            ' A new MenuOptions is built for each click, so no option object is reused from one
            ' click to the next.
            _Options = New MenuOptions(sOption)
            ' ParentForm is set before PerformOption is called, so the MenuOptions object already
            ' has this form when it performs the option.
            _Options.ParentForm = Me
            _Options.PerformOption()
        Catch ex As Exception
            ' The exception is shown rather than rethrown, so the click handler returns normally;
            ' the user sees only the label and the exception's Message, not its type or stack
            ' trace.
            MessageBox.Show(String.Format("{0}: {1}", Sender, ex.Message))
        Finally
            ' Finally runs after both success and failure; without it, an exception would leave
            ' bEnableEvents False and every later click routed through PerformOption would be
            ' ignored. SetProgramMessage is called with an empty string on every exit path.
            Me.SetProgramMessage("")
            Me.bEnableEvents = True
            ' The cursor is reset last, after events are enabled again, so the wait cursor stays
            ' visible for the whole time the option runs.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
