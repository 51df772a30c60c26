Partial Class xEBM100012
    Inherits LORVAVEX.MINETRA.WinForms.MinetraMainMenuRibbonMDIForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem10 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem21 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip19 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem42 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem20 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem20 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem43 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip15 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem36 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem14 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem14 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem37 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip17 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem38 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem16 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem16 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem39 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip18 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem40 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem18 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem18 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem41 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip20 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem44 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem22 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem22 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem45 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip21 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem46 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem24 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem24 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem47 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBM100012))
        Me.ConfigurationBarSubItem = New DevExpress.XtraBars.BarSubItem
        Me.BasicConfigurationBarSubItem = New DevExpress.XtraBars.BarSubItem
        Me.TemplateConfigurationBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.BookConfigurationBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.ViewConfigurationBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.FilterConfigurationBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.SubsetConfigurationBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.AdvanceConfigurationBarSubItem = New DevExpress.XtraBars.BarSubItem
        Me.VirtualBookConfgurationBarSubItem = New DevExpress.XtraBars.BarSubItem
        Me.NewVirtualBookBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.NewVirtualBookExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.NewVirtualBookAccessBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.VirtualBookUpdateBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.NewVirtualBookOracleBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.mnuABB_EmailTemplateConfigurationBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.mnuABC_TreeViewBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.mnuABD_DatabaseConnectionsBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.BarSubItem4 = New DevExpress.XtraBars.BarSubItem
        Me.mnuABH_IntegradorBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.Integrador2BarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.BarSubItemAgendas = New DevExpress.XtraBars.BarSubItem
        Me.ScheduleConfigBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.AgendaAvanzadaBarButtonItem3 = New DevExpress.XtraBars.BarButtonItem
        Me.SemaphoreBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.DirectoryConfigurationBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.AvisosBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.AccountingSystemBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.CicloDeFirmasBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.MenuVisualBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.CaptureBarSubItem = New DevExpress.XtraBars.BarSubItem
        Me.DocumentEditBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.TableEditBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.BarSubItem3 = New DevExpress.XtraBars.BarSubItem
        Me.mnuDC_ExcelImportBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.mnuDD_BookUpdateFromExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.ImportBookFromProjectBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.mnuDF_BookUpdateFromBookBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.mnuDEB_ImportCommonTemplateBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.GeneralConfigBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.mnuABE_ProcessConfigBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.mnuABG_TaskListsBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.mnuDE_CommonTemplatesConfigurationBarSubItem = New DevExpress.XtraBars.BarSubItem
        Me.mnuDEA_CreateCommonTemplateBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.mnuDG_FormulaRecalculationBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.mnuDH_HeaderDetailImportBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.mnuCD_OlapCubesBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.DashbordConfigurationBarSubItem = New DevExpress.XtraBars.BarSubItem
        Me.mnuCCA_DashboardsBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.mnuCCB_AdvancedDashBoardsBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.ReportsBarSubItem = New DevExpress.XtraBars.BarSubItem
        Me.ReportsBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.WorkSpaceBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.DashboardRealBarSubItem = New DevExpress.XtraBars.BarSubItem
        Me.AdminDashboardBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.DesignDashboardBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.ProcessesBarSubItem = New DevExpress.XtraBars.BarSubItem
        Me.ProceduresBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.TriggersSQLBarButtonItem3 = New DevExpress.XtraBars.BarButtonItem
        Me.ExecuteChkBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.BookDeleteBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.UtilitiesBarSubItem = New DevExpress.XtraBars.BarSubItem
        Me.BasicUtilitiesBarSubItem = New DevExpress.XtraBars.BarSubItem
        Me.BarButtonItem6 = New DevExpress.XtraBars.BarButtonItem
        Me.ActualizaProyectoConBibliotecaBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.AdvancedUtilitiesBarSubItem = New DevExpress.XtraBars.BarSubItem
        Me.AccountConsolidationBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.PrismaGetMonthBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.TecMilCreateWSBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.TecMilListDistributionBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.TecMilPromoterListBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.BanquetesBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.mnuEG_DineroElectronicoBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem
        Me.Front2MinetraBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.ExitBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.MenuConfigurationBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.UserConfigurationBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.UserAndPrivilegsBarSubItem = New DevExpress.XtraBars.BarSubItem
        Me.PositionConfigurationBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.GroupConfigurationBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.BarSubItem1 = New DevExpress.XtraBars.BarSubItem
        Me.MenuPermisionsBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.BarSubItem2 = New DevExpress.XtraBars.BarSubItem
        Me.PermisosGruposBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.PermisosPuestoBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem4 = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItem5 = New DevExpress.XtraBars.BarButtonItem
        Me.ConfScheduleBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        Me.ActualizarMenusProyectoBarButtonItem = New DevExpress.XtraBars.BarButtonItem
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SmallImageStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainApplicationMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationButtonDropDownControl = Me.MainApplicationMenu
        Me.RibbonControl.ApplicationButtonImageOptions.Image = CType(resources.GetObject("RibbonControl.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.ConfigurationBarSubItem, Me.CaptureBarSubItem, Me.ReportsBarSubItem, Me.ProcessesBarSubItem, Me.UtilitiesBarSubItem, Me.BasicConfigurationBarSubItem, Me.AdvanceConfigurationBarSubItem, Me.TemplateConfigurationBarButtonItem, Me.BookConfigurationBarButtonItem, Me.ViewConfigurationBarButtonItem, Me.FilterConfigurationBarButtonItem, Me.SubsetConfigurationBarButtonItem, Me.VirtualBookConfgurationBarSubItem, Me.DashbordConfigurationBarSubItem, Me.mnuABB_EmailTemplateConfigurationBarButtonItem, Me.mnuDC_ExcelImportBarButtonItem, Me.mnuDD_BookUpdateFromExcelBarButtonItem, Me.mnuDE_CommonTemplatesConfigurationBarSubItem, Me.mnuDF_BookUpdateFromBookBarButtonItem, Me.mnuDG_FormulaRecalculationBarButtonItem, Me.mnuDH_HeaderDetailImportBarButtonItem, Me.mnuABC_TreeViewBarButtonItem, Me.mnuCD_OlapCubesBarButtonItem, Me.mnuABD_DatabaseConnectionsBarButtonItem, Me.NewVirtualBookBarButtonItem, Me.NewVirtualBookExcelBarButtonItem, Me.NewVirtualBookAccessBarButtonItem, Me.VirtualBookUpdateBarButtonItem, Me.mnuCCA_DashboardsBarButtonItem, Me.mnuCCB_AdvancedDashBoardsBarButtonItem, Me.DocumentEditBarButtonItem, Me.TableEditBarButtonItem, Me.ReportsBarButtonItem, Me.WorkSpaceBarButtonItem, Me.BookDeleteBarButtonItem, Me.ExitBarButtonItem, Me.AccountConsolidationBarButtonItem, Me.PrismaGetMonthBarButtonItem, Me.TecMilCreateWSBarButtonItem, Me.TecMilListDistributionBarButtonItem, Me.TecMilPromoterListBarButtonItem, Me.BanquetesBarButtonItem, Me.mnuDEA_CreateCommonTemplateBarButtonItem, Me.mnuDEB_ImportCommonTemplateBarButtonItem, Me.ImportBookFromProjectBarButtonItem, Me.mnuABE_ProcessConfigBarButtonItem, Me.BarButtonItem1, Me.BarButtonItem2, Me.mnuABG_TaskListsBarButtonItem, Me.mnuABH_IntegradorBarButtonItem, Me.mnuEG_DineroElectronicoBarButtonItem, Me.ExecuteChkBarButtonItem, Me.ScheduleConfigBarButtonItem, Me.SemaphoreBarButtonItem, Me.DirectoryConfigurationBarButtonItem, Me.AvisosBarButtonItem, Me.GeneralConfigBarButtonItem, Me.MenuConfigurationBarButtonItem, Me.UserConfigurationBarButtonItem, Me.BasicUtilitiesBarSubItem, Me.AdvancedUtilitiesBarSubItem, Me.UserAndPrivilegsBarSubItem, Me.PositionConfigurationBarButtonItem, Me.GroupConfigurationBarButtonItem, Me.BarSubItem1, Me.CicloDeFirmasBarButtonItem, Me.MenuPermisionsBarButtonItem, Me.BarSubItem2, Me.PermisosGruposBarButtonItem, Me.PermisosPuestoBarButtonItem, Me.BarButtonItem4, Me.ProceduresBarButtonItem, Me.BarButtonItem5, Me.AccountingSystemBarButtonItem, Me.Front2MinetraBarButtonItem, Me.BarButtonItem6, Me.BarSubItem3, Me.BarSubItemAgendas, Me.AgendaAvanzadaBarButtonItem3, Me.TriggersSQLBarButtonItem3, Me.ActualizaProyectoConBibliotecaBarButtonItem, Me.MenuVisualBarButtonItem, Me.DashboardRealBarSubItem, Me.AdminDashboardBarButtonItem, Me.DesignDashboardBarButtonItem, Me.NewVirtualBookOracleBarButtonItem, Me.Integrador2BarButtonItem, Me.BarSubItem4, Me.ConfScheduleBarButtonItem, Me.ActualizarMenusProyectoBarButtonItem})
        Me.RibbonControl.MaxItemId = 148
        Me.RibbonControl.SearchEditItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.RibbonControl.SearchEditItem.EditWidth = 150
        Me.RibbonControl.SearchEditItem.Id = -5000
        Me.RibbonControl.SearchEditItem.ImageOptions.AllowGlyphSkinning = DevExpress.Utils.DefaultBoolean.True
        Me.RibbonControl.Size = New System.Drawing.Size(704, 58)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'LargeImage
        '
        Me.LargeImage.ImageStream = CType(resources.GetObject("LargeImage.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImage.Images.SetKeyName(0, "Documents New_32x32.png")
        Me.LargeImage.Images.SetKeyName(1, "Documents Timestamp_32x32.png")
        Me.LargeImage.Images.SetKeyName(2, "Documents Check Out_32x32.png")
        Me.LargeImage.Images.SetKeyName(3, "Documents Check_32x32.png")
        Me.LargeImage.Images.SetKeyName(4, "Documents Delete_32x32.png")
        Me.LargeImage.Images.SetKeyName(5, "Perspective Save Configuration_32x32.png")
        Me.LargeImage.Images.SetKeyName(6, "Group_32x32.png")
        Me.LargeImage.Images.SetKeyName(7, "Shipping 2.png")
        Me.LargeImage.Images.SetKeyName(8, "Software.png")
        Me.LargeImage.Images.SetKeyName(9, "Bank 2 Add_32x32.png")
        Me.LargeImage.Images.SetKeyName(10, "Building_32x32.png")
        Me.LargeImage.Images.SetKeyName(11, "Graphic-Design_32x32.png")
        Me.LargeImage.Images.SetKeyName(12, "Industrial_32x32.png")
        Me.LargeImage.Images.SetKeyName(13, "Industrial-2_32x32.png")
        Me.LargeImage.Images.SetKeyName(14, "Mathematics_32x32.png")
        Me.LargeImage.Images.SetKeyName(15, "Printing-and-Publishing_32x32.png")
        Me.LargeImage.Images.SetKeyName(16, "Security_32x32.png")
        Me.LargeImage.Images.SetKeyName(17, "Mail List.png")
        Me.LargeImage.Images.SetKeyName(18, "Logout.png")
        Me.LargeImage.Images.SetKeyName(19, "Check Book.png")
        Me.LargeImage.Images.SetKeyName(20, "confg_32.png")
        Me.LargeImage.Images.SetKeyName(21, "Document 2 Edit 2.png")
        Me.LargeImage.Images.SetKeyName(22, "History.png")
        Me.LargeImage.Images.SetKeyName(23, "Report.png")
        Me.LargeImage.Images.SetKeyName(24, "Symbol Configuration 2.png")
        Me.LargeImage.Images.SetKeyName(25, "Tools 4.png")
        Me.LargeImage.Images.SetKeyName(26, "Filter Configuration.png")
        Me.LargeImage.Images.SetKeyName(27, "Books.png")
        Me.LargeImage.Images.SetKeyName(28, "SpreadSheet.png")
        Me.LargeImage.Images.SetKeyName(29, "Find Text.png")
        Me.LargeImage.Images.SetKeyName(30, "Window Dialog.png")
        Me.LargeImage.Images.SetKeyName(31, "Abacus 2.png")
        Me.LargeImage.Images.SetKeyName(32, "Books 2 Scan Progress.png")
        Me.LargeImage.Images.SetKeyName(33, "Cabinet 2 Insert.png")
        Me.LargeImage.Images.SetKeyName(34, "Cabinet 3 Insert.png")
        Me.LargeImage.Images.SetKeyName(35, "Cabinet Insert.png")
        Me.LargeImage.Images.SetKeyName(36, "Calculator Total.png")
        Me.LargeImage.Images.SetKeyName(37, "Money Box .png")
        Me.LargeImage.Images.SetKeyName(38, "SpreadSheet Progress.png")
        Me.LargeImage.Images.SetKeyName(39, "SpreadSheet Total.png")
        Me.LargeImage.Images.SetKeyName(40, "Objects 2.png")
        Me.LargeImage.Images.SetKeyName(41, "Bulb On.png")
        Me.LargeImage.Images.SetKeyName(42, "Email Edit 2.png")
        Me.LargeImage.Images.SetKeyName(43, "Data 1 Sitemap.png")
        Me.LargeImage.Images.SetKeyName(44, "Data 1 Table.png")
        Me.LargeImage.Images.SetKeyName(45, "Data 2 Network.png")
        Me.LargeImage.Images.SetKeyName(46, "File Sharing.png")
        Me.LargeImage.Images.SetKeyName(47, "Mail 2.png")
        Me.LargeImage.Images.SetKeyName(48, "SQL Data 2.png")
        Me.LargeImage.Images.SetKeyName(49, "Table Column Add After.png")
        Me.LargeImage.Images.SetKeyName(50, "Table.png")
        Me.LargeImage.Images.SetKeyName(51, "Bar Chart 3.png")
        Me.LargeImage.Images.SetKeyName(52, "Bar Chart 4.png")
        Me.LargeImage.Images.SetKeyName(53, "Document 2 Edit 2.png")
        Me.LargeImage.Images.SetKeyName(54, "SpreadSheet Edit 1.png")
        Me.LargeImage.Images.SetKeyName(55, "Table Row.png")
        Me.LargeImage.Images.SetKeyName(56, "Table Row Delete.png")
        Me.LargeImage.Images.SetKeyName(57, "Logout.png")
        Me.LargeImage.Images.SetKeyName(58, "Books Scan Progress.png")
        Me.LargeImage.Images.SetKeyName(59, "Clipboard.png")
        Me.LargeImage.Images.SetKeyName(60, "Calendar.png")
        Me.LargeImage.Images.SetKeyName(61, "semaphore_ico.png")
        Me.LargeImage.Images.SetKeyName(62, "1363739795_Address Book.png")
        Me.LargeImage.Images.SetKeyName(63, "Taskk.png")
        Me.LargeImage.Images.SetKeyName(64, "kmenuedit.png")
        Me.LargeImage.Images.SetKeyName(65, "User 3.png")
        Me.LargeImage.Images.SetKeyName(66, "Group 5.png")
        Me.LargeImage.Images.SetKeyName(67, "1374101094_application-code.png")
        Me.LargeImage.Images.SetKeyName(68, "1377288237_cabinet.png")
        Me.LargeImage.Images.SetKeyName(69, "1378176483_cashbox.png")
        Me.LargeImage.Images.SetKeyName(70, "1378246469_Books.png")
        Me.LargeImage.Images.SetKeyName(71, "Certificate.png")
        Me.LargeImage.Images.SetKeyName(72, "Dashboard.png")
        Me.LargeImage.Images.SetKeyName(73, "designDash.png")
        Me.LargeImage.Images.SetKeyName(74, "settingDash.png")
        '
        'SmallImageStatus
        '
        Me.SmallImageStatus.ImageStream = CType(resources.GetObject("SmallImageStatus.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.SmallImageStatus.Images.SetKeyName(0, "User 3_12x12.png")
        Me.SmallImageStatus.Images.SetKeyName(1, "Software.png")
        Me.SmallImageStatus.Images.SetKeyName(2, "Window.png")
        Me.SmallImageStatus.Images.SetKeyName(3, "Symbol New.png")
        Me.SmallImageStatus.Images.SetKeyName(4, "Symbol Information 2.png")
        Me.SmallImageStatus.Images.SetKeyName(5, "Email Edit 2.png")
        Me.SmallImageStatus.Images.SetKeyName(6, "Flag.png")
        Me.SmallImageStatus.Images.SetKeyName(7, "Document 2 Edit 2.png")
        Me.SmallImageStatus.Images.SetKeyName(8, "History.png")
        Me.SmallImageStatus.Images.SetKeyName(9, "Report.png")
        Me.SmallImageStatus.Images.SetKeyName(10, "Symbol Configuration 2.png")
        Me.SmallImageStatus.Images.SetKeyName(11, "Tools 4.png")
        Me.SmallImageStatus.Images.SetKeyName(12, "Books.png")
        Me.SmallImageStatus.Images.SetKeyName(13, "SpreadSheet.png")
        Me.SmallImageStatus.Images.SetKeyName(14, "Document Configuration.png")
        Me.SmallImageStatus.Images.SetKeyName(15, "Find Text.png")
        Me.SmallImageStatus.Images.SetKeyName(16, "Window Dialog.png")
        Me.SmallImageStatus.Images.SetKeyName(17, "Filter Configuration.png")
        Me.SmallImageStatus.Images.SetKeyName(18, "Bulb On.png")
        Me.SmallImageStatus.Images.SetKeyName(19, "Connection.png")
        Me.SmallImageStatus.Images.SetKeyName(20, "Email Edit 2.png")
        Me.SmallImageStatus.Images.SetKeyName(21, "Objects 2.png")
        Me.SmallImageStatus.Images.SetKeyName(22, "Systems.png")
        Me.SmallImageStatus.Images.SetKeyName(23, "Task.png")
        Me.SmallImageStatus.Images.SetKeyName(24, "Data 1 Sitemap.png")
        Me.SmallImageStatus.Images.SetKeyName(25, "Data 2 Table.png")
        Me.SmallImageStatus.Images.SetKeyName(26, "File Sharing.png")
        Me.SmallImageStatus.Images.SetKeyName(27, "Mail 2.png")
        Me.SmallImageStatus.Images.SetKeyName(28, "SQL Data Sort 2.png")
        Me.SmallImageStatus.Images.SetKeyName(29, "Table Column Add After.png")
        Me.SmallImageStatus.Images.SetKeyName(30, "Bar Chart 4.png")
        Me.SmallImageStatus.Images.SetKeyName(31, "Bar Chart 3.png")
        Me.SmallImageStatus.Images.SetKeyName(32, "SpreadSheet Add.png")
        Me.SmallImageStatus.Images.SetKeyName(33, "SpreadSheet Progress.png")
        Me.SmallImageStatus.Images.SetKeyName(34, "SpreadSheet Edit 1.png")
        Me.SmallImageStatus.Images.SetKeyName(35, "Document 2 Edit 2.png")
        Me.SmallImageStatus.Images.SetKeyName(36, "Table Row.png")
        Me.SmallImageStatus.Images.SetKeyName(37, "Table Row Delete.png")
        Me.SmallImageStatus.Images.SetKeyName(38, "Logout.png")
        '
        'XtraMinetraToolBar1
        '
        Me.XtraMinetraToolBar1.Location = New System.Drawing.Point(657, 58)
        Me.XtraMinetraToolBar1.Size = New System.Drawing.Size(47, 354)
        '
        'MainApplicationMenu
        '
        Me.MainApplicationMenu.ItemLinks.Add(Me.BarSubItem1)
        Me.MainApplicationMenu.ItemLinks.Add(Me.ConfigurationBarSubItem)
        Me.MainApplicationMenu.ItemLinks.Add(Me.ProcessesBarSubItem)
        Me.MainApplicationMenu.ItemLinks.Add(Me.ReportsBarSubItem)
        Me.MainApplicationMenu.ItemLinks.Add(Me.UserAndPrivilegsBarSubItem)
        Me.MainApplicationMenu.ItemLinks.Add(Me.BarSubItem2)
        Me.MainApplicationMenu.ItemLinks.Add(Me.UtilitiesBarSubItem)
        Me.MainApplicationMenu.ItemLinks.Add(Me.ExitBarButtonItem)
        '
        'ConfigurationBarSubItem
        '
        Me.ConfigurationBarSubItem.Caption = "&B. Configuracion de Capturas"
        Me.ConfigurationBarSubItem.Id = 48
        Me.ConfigurationBarSubItem.ImageOptions.ImageIndex = 10
        Me.ConfigurationBarSubItem.ImageOptions.LargeImageIndex = 24
        Me.ConfigurationBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BasicConfigurationBarSubItem), New DevExpress.XtraBars.LinkPersistInfo(Me.AdvanceConfigurationBarSubItem), New DevExpress.XtraBars.LinkPersistInfo(Me.CaptureBarSubItem)})
        Me.ConfigurationBarSubItem.Name = "ConfigurationBarSubItem"
        '
        'BasicConfigurationBarSubItem
        '
        Me.BasicConfigurationBarSubItem.Caption = "&A. Configuracion Basica"
        Me.BasicConfigurationBarSubItem.Id = 53
        Me.BasicConfigurationBarSubItem.ImageOptions.ImageIndex = 10
        Me.BasicConfigurationBarSubItem.ImageOptions.LargeImageIndex = 24
        Me.BasicConfigurationBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.TemplateConfigurationBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.BookConfigurationBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ViewConfigurationBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.FilterConfigurationBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.SubsetConfigurationBarButtonItem)})
        Me.BasicConfigurationBarSubItem.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.SmallImagesText
        Me.BasicConfigurationBarSubItem.Name = "BasicConfigurationBarSubItem"
        '
        'TemplateConfigurationBarButtonItem
        '
        Me.TemplateConfigurationBarButtonItem.Caption = "&B. Plantillas"
        Me.TemplateConfigurationBarButtonItem.Id = 55
        Me.TemplateConfigurationBarButtonItem.ImageOptions.ImageIndex = 16
        Me.TemplateConfigurationBarButtonItem.ImageOptions.LargeImageIndex = 30
        Me.TemplateConfigurationBarButtonItem.Name = "TemplateConfigurationBarButtonItem"
        '
        'BookConfigurationBarButtonItem
        '
        Me.BookConfigurationBarButtonItem.Caption = "&C. Books"
        Me.BookConfigurationBarButtonItem.Id = 56
        Me.BookConfigurationBarButtonItem.ImageOptions.ImageIndex = 12
        Me.BookConfigurationBarButtonItem.ImageOptions.LargeImageIndex = 27
        Me.BookConfigurationBarButtonItem.Name = "BookConfigurationBarButtonItem"
        '
        'ViewConfigurationBarButtonItem
        '
        Me.ViewConfigurationBarButtonItem.Caption = "&D. Vistas"
        Me.ViewConfigurationBarButtonItem.Id = 57
        Me.ViewConfigurationBarButtonItem.ImageOptions.ImageIndex = 15
        Me.ViewConfigurationBarButtonItem.ImageOptions.LargeImageIndex = 29
        Me.ViewConfigurationBarButtonItem.Name = "ViewConfigurationBarButtonItem"
        '
        'FilterConfigurationBarButtonItem
        '
        Me.FilterConfigurationBarButtonItem.Caption = "&E. Filtros"
        Me.FilterConfigurationBarButtonItem.Id = 58
        Me.FilterConfigurationBarButtonItem.ImageOptions.ImageIndex = 17
        Me.FilterConfigurationBarButtonItem.ImageOptions.LargeImageIndex = 26
        Me.FilterConfigurationBarButtonItem.Name = "FilterConfigurationBarButtonItem"
        '
        'SubsetConfigurationBarButtonItem
        '
        Me.SubsetConfigurationBarButtonItem.Caption = "&F. Subconjuntos"
        Me.SubsetConfigurationBarButtonItem.Id = 59
        Me.SubsetConfigurationBarButtonItem.ImageOptions.ImageIndex = 13
        Me.SubsetConfigurationBarButtonItem.ImageOptions.LargeImageIndex = 28
        Me.SubsetConfigurationBarButtonItem.Name = "SubsetConfigurationBarButtonItem"
        '
        'AdvanceConfigurationBarSubItem
        '
        Me.AdvanceConfigurationBarSubItem.Caption = "&B. Configuracion Avanzada"
        Me.AdvanceConfigurationBarSubItem.Id = 54
        Me.AdvanceConfigurationBarSubItem.ImageOptions.ImageIndex = 10
        Me.AdvanceConfigurationBarSubItem.ImageOptions.LargeImageIndex = 24
        Me.AdvanceConfigurationBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.VirtualBookConfgurationBarSubItem), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuABB_EmailTemplateConfigurationBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuABC_TreeViewBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuABD_DatabaseConnectionsBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.Caption, Me.BarSubItem4, "&F. Configuración de integrador"), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItemAgendas), New DevExpress.XtraBars.LinkPersistInfo(Me.SemaphoreBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.DirectoryConfigurationBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.AvisosBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.AccountingSystemBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.CicloDeFirmasBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.MenuVisualBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.Caption, Me.ConfScheduleBarButtonItem, "&O. Configuración de calendarios")})
        Me.AdvanceConfigurationBarSubItem.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.SmallImagesText
        Me.AdvanceConfigurationBarSubItem.Name = "AdvanceConfigurationBarSubItem"
        '
        'VirtualBookConfgurationBarSubItem
        '
        Me.VirtualBookConfgurationBarSubItem.Caption = "&A. Books Virtuales"
        Me.VirtualBookConfgurationBarSubItem.Id = 60
        Me.VirtualBookConfgurationBarSubItem.ImageOptions.ImageIndex = 25
        Me.VirtualBookConfgurationBarSubItem.ImageOptions.LargeImageIndex = 45
        Me.VirtualBookConfgurationBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.NewVirtualBookBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.NewVirtualBookExcelBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.NewVirtualBookAccessBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.VirtualBookUpdateBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.NewVirtualBookOracleBarButtonItem)})
        Me.VirtualBookConfgurationBarSubItem.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.SmallImagesText
        Me.VirtualBookConfgurationBarSubItem.Name = "VirtualBookConfgurationBarSubItem"
        '
        'NewVirtualBookBarButtonItem
        '
        Me.NewVirtualBookBarButtonItem.Caption = "&A. Nuevo Book Virtual"
        Me.NewVirtualBookBarButtonItem.Id = 72
        Me.NewVirtualBookBarButtonItem.ImageOptions.ImageIndex = 25
        Me.NewVirtualBookBarButtonItem.ImageOptions.LargeImageIndex = 45
        Me.NewVirtualBookBarButtonItem.Name = "NewVirtualBookBarButtonItem"
        '
        'NewVirtualBookExcelBarButtonItem
        '
        Me.NewVirtualBookExcelBarButtonItem.Caption = "&B. Nuevo Book Virtual (Excel o DBF)"
        Me.NewVirtualBookExcelBarButtonItem.Id = 73
        Me.NewVirtualBookExcelBarButtonItem.ImageOptions.ImageIndex = 25
        Me.NewVirtualBookExcelBarButtonItem.ImageOptions.LargeImageIndex = 44
        Me.NewVirtualBookExcelBarButtonItem.Name = "NewVirtualBookExcelBarButtonItem"
        '
        'NewVirtualBookAccessBarButtonItem
        '
        Me.NewVirtualBookAccessBarButtonItem.Caption = "&C. Nuevo Book Virtual (MS Access)"
        Me.NewVirtualBookAccessBarButtonItem.Id = 74
        Me.NewVirtualBookAccessBarButtonItem.ImageOptions.ImageIndex = 25
        Me.NewVirtualBookAccessBarButtonItem.ImageOptions.LargeImageIndex = 45
        Me.NewVirtualBookAccessBarButtonItem.Name = "NewVirtualBookAccessBarButtonItem"
        '
        'VirtualBookUpdateBarButtonItem
        '
        Me.VirtualBookUpdateBarButtonItem.Caption = "&D. Actualizacion de Book Virtual"
        Me.VirtualBookUpdateBarButtonItem.Id = 75
        Me.VirtualBookUpdateBarButtonItem.ImageOptions.ImageIndex = 25
        Me.VirtualBookUpdateBarButtonItem.ImageOptions.LargeImageIndex = 32
        Me.VirtualBookUpdateBarButtonItem.Name = "VirtualBookUpdateBarButtonItem"
        '
        'NewVirtualBookOracleBarButtonItem
        '
        Me.NewVirtualBookOracleBarButtonItem.Caption = "E. Nuevo Book Virutual (Oracle)"
        Me.NewVirtualBookOracleBarButtonItem.Id = 143
        Me.NewVirtualBookOracleBarButtonItem.ImageOptions.ImageIndex = 25
        Me.NewVirtualBookOracleBarButtonItem.ImageOptions.LargeImageIndex = 45
        Me.NewVirtualBookOracleBarButtonItem.Name = "NewVirtualBookOracleBarButtonItem"
        '
        'mnuABB_EmailTemplateConfigurationBarButtonItem
        '
        Me.mnuABB_EmailTemplateConfigurationBarButtonItem.Caption = "&B. Plantillas de Correo"
        Me.mnuABB_EmailTemplateConfigurationBarButtonItem.Id = 62
        Me.mnuABB_EmailTemplateConfigurationBarButtonItem.ImageOptions.ImageIndex = 5
        Me.mnuABB_EmailTemplateConfigurationBarButtonItem.ImageOptions.LargeImageIndex = 47
        Me.mnuABB_EmailTemplateConfigurationBarButtonItem.Name = "mnuABB_EmailTemplateConfigurationBarButtonItem"
        '
        'mnuABC_TreeViewBarButtonItem
        '
        Me.mnuABC_TreeViewBarButtonItem.Caption = "&C. Catálogos Contables"
        Me.mnuABC_TreeViewBarButtonItem.Description = "Mediante esta opcion puede crear catálogos contables"
        Me.mnuABC_TreeViewBarButtonItem.Id = 69
        Me.mnuABC_TreeViewBarButtonItem.ImageOptions.ImageIndex = 24
        Me.mnuABC_TreeViewBarButtonItem.ImageOptions.LargeImageIndex = 43
        Me.mnuABC_TreeViewBarButtonItem.Name = "mnuABC_TreeViewBarButtonItem"
        '
        'mnuABD_DatabaseConnectionsBarButtonItem
        '
        Me.mnuABD_DatabaseConnectionsBarButtonItem.Caption = "&D. Conexiones a Bases de Datos"
        Me.mnuABD_DatabaseConnectionsBarButtonItem.Id = 71
        Me.mnuABD_DatabaseConnectionsBarButtonItem.ImageOptions.ImageIndex = 19
        Me.mnuABD_DatabaseConnectionsBarButtonItem.ImageOptions.LargeImageIndex = 45
        Me.mnuABD_DatabaseConnectionsBarButtonItem.Name = "mnuABD_DatabaseConnectionsBarButtonItem"
        '
        'BarSubItem4
        '
        Me.BarSubItem4.Caption = "Configuración de integrador"
        Me.BarSubItem4.Id = 145
        Me.BarSubItem4.ImageOptions.LargeImageIndex = 46
        Me.BarSubItem4.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.Caption, Me.mnuABH_IntegradorBarButtonItem, "&A. Configuración de Integrador v1"), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.Caption Or DevExpress.XtraBars.BarLinkUserDefines.KeyTip, Me.Integrador2BarButtonItem, "&B. Configuración de Integrador v2", False, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.Standard, "", "")})
        Me.BarSubItem4.Name = "BarSubItem4"
        '
        'mnuABH_IntegradorBarButtonItem
        '
        Me.mnuABH_IntegradorBarButtonItem.Caption = "Configuración de Integrador v1"
        Me.mnuABH_IntegradorBarButtonItem.Description = "Ingrese a la pantalla de configuracion de pantallas integradoras"
        Me.mnuABH_IntegradorBarButtonItem.Id = 98
        Me.mnuABH_IntegradorBarButtonItem.ImageOptions.LargeImageIndex = 46
        Me.mnuABH_IntegradorBarButtonItem.Name = "mnuABH_IntegradorBarButtonItem"
        '
        'Integrador2BarButtonItem
        '
        Me.Integrador2BarButtonItem.Caption = "Configuración de Integrador v2"
        Me.Integrador2BarButtonItem.Id = 144
        Me.Integrador2BarButtonItem.ImageOptions.LargeImageIndex = 46
        Me.Integrador2BarButtonItem.Name = "Integrador2BarButtonItem"
        '
        'BarSubItemAgendas
        '
        Me.BarSubItemAgendas.Caption = "G. Configuración de Agendas"
        Me.BarSubItemAgendas.Description = "Modulo de configuracion de agendas del sistema."
        Me.BarSubItemAgendas.Id = 135
        Me.BarSubItemAgendas.ImageOptions.LargeImageIndex = 60
        Me.BarSubItemAgendas.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ScheduleConfigBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.AgendaAvanzadaBarButtonItem3)})
        Me.BarSubItemAgendas.Name = "BarSubItemAgendas"
        '
        'ScheduleConfigBarButtonItem
        '
        Me.ScheduleConfigBarButtonItem.Caption = "&A. Configuracion de Agendas"
        Me.ScheduleConfigBarButtonItem.Description = "Modulo de configuracion de agendas del sistema."
        Me.ScheduleConfigBarButtonItem.Id = 101
        Me.ScheduleConfigBarButtonItem.ImageOptions.ImageIndex = 16
        Me.ScheduleConfigBarButtonItem.ImageOptions.LargeImageIndex = 45
        Me.ScheduleConfigBarButtonItem.Name = "ScheduleConfigBarButtonItem"
        '
        'AgendaAvanzadaBarButtonItem3
        '
        Me.AgendaAvanzadaBarButtonItem3.Caption = "B. Configuración de Agenda Avanzada"
        Me.AgendaAvanzadaBarButtonItem3.Id = 136
        Me.AgendaAvanzadaBarButtonItem3.ImageOptions.ImageIndex = 14
        Me.AgendaAvanzadaBarButtonItem3.ImageOptions.LargeImageIndex = 60
        Me.AgendaAvanzadaBarButtonItem3.Name = "AgendaAvanzadaBarButtonItem3"
        '
        'SemaphoreBarButtonItem
        '
        Me.SemaphoreBarButtonItem.Caption = "&H. Configuración de Semaforeo"
        Me.SemaphoreBarButtonItem.Description = "Esta opcion permite crear filtros que permiten visualizar los registros en base " & _
            "a criterios de colores."
        Me.SemaphoreBarButtonItem.Id = 102
        Me.SemaphoreBarButtonItem.ImageOptions.LargeImageIndex = 61
        Me.SemaphoreBarButtonItem.Name = "SemaphoreBarButtonItem"
        '
        'DirectoryConfigurationBarButtonItem
        '
        Me.DirectoryConfigurationBarButtonItem.Caption = "& I. Configuración de Directorios"
        Me.DirectoryConfigurationBarButtonItem.Description = "Permite crear las configuraciones para utilizar el Directorio de minetra."
        Me.DirectoryConfigurationBarButtonItem.Id = 106
        Me.DirectoryConfigurationBarButtonItem.ImageOptions.LargeImageIndex = 62
        Me.DirectoryConfigurationBarButtonItem.Name = "DirectoryConfigurationBarButtonItem"
        '
        'AvisosBarButtonItem
        '
        Me.AvisosBarButtonItem.Caption = "&J. Configuracion de Alertas"
        Me.AvisosBarButtonItem.Description = "Establece la configuracion de los avisos del sistema."
        Me.AvisosBarButtonItem.Id = 108
        Me.AvisosBarButtonItem.ImageOptions.LargeImageIndex = 63
        Me.AvisosBarButtonItem.Name = "AvisosBarButtonItem"
        '
        'AccountingSystemBarButtonItem
        '
        Me.AccountingSystemBarButtonItem.Caption = "L. Configuracion de Sistemas Contables"
        Me.AccountingSystemBarButtonItem.Description = "Permite crear la infraestructura básica para llevar un sistema contable"
        Me.AccountingSystemBarButtonItem.Id = 130
        Me.AccountingSystemBarButtonItem.ImageOptions.LargeImageIndex = 70
        Me.AccountingSystemBarButtonItem.Name = "AccountingSystemBarButtonItem"
        '
        'CicloDeFirmasBarButtonItem
        '
        Me.CicloDeFirmasBarButtonItem.Caption = "&M. Configuración Ciclo de Firmas"
        Me.CicloDeFirmasBarButtonItem.Description = "Permite crear ciclos de firmas de autorización a cualquier book de Minetra."
        Me.CicloDeFirmasBarButtonItem.Id = 120
        Me.CicloDeFirmasBarButtonItem.ImageOptions.LargeImageIndex = 71
        Me.CicloDeFirmasBarButtonItem.Name = "CicloDeFirmasBarButtonItem"
        '
        'MenuVisualBarButtonItem
        '
        Me.MenuVisualBarButtonItem.Caption = "&N. Configuración Menus Visuales"
        Me.MenuVisualBarButtonItem.Description = "Mediante esta opcion podrá configurar nuevos menus visuales"
        Me.MenuVisualBarButtonItem.Id = 139
        Me.MenuVisualBarButtonItem.ImageOptions.LargeImageIndex = 64
        Me.MenuVisualBarButtonItem.Name = "MenuVisualBarButtonItem"
        ToolTipTitleItem1.Text = "Configuracion de Menus Visuales"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Mediante esta opción podremos crear nuevos menus visuales con imagenes."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.MenuVisualBarButtonItem.SuperTip = SuperToolTip1
        '
        'CaptureBarSubItem
        '
        Me.CaptureBarSubItem.Caption = "&C. Ejecutar Capturas"
        Me.CaptureBarSubItem.Id = 49
        Me.CaptureBarSubItem.ImageOptions.ImageIndex = 7
        Me.CaptureBarSubItem.ImageOptions.LargeImageIndex = 21
        Me.CaptureBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.DocumentEditBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.TableEditBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarSubItem3, DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu)})
        Me.CaptureBarSubItem.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.SmallImagesText
        Me.CaptureBarSubItem.Name = "CaptureBarSubItem"
        '
        'DocumentEditBarButtonItem
        '
        Me.DocumentEditBarButtonItem.Caption = "&A. Captura de Documentos"
        Me.DocumentEditBarButtonItem.Id = 78
        Me.DocumentEditBarButtonItem.ImageOptions.ImageIndex = 35
        Me.DocumentEditBarButtonItem.ImageOptions.LargeImageIndex = 53
        Me.DocumentEditBarButtonItem.Name = "DocumentEditBarButtonItem"
        Me.DocumentEditBarButtonItem.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'TableEditBarButtonItem
        '
        Me.TableEditBarButtonItem.Caption = "&B. Captura de Tabla"
        Me.TableEditBarButtonItem.Id = 79
        Me.TableEditBarButtonItem.ImageOptions.ImageIndex = 34
        Me.TableEditBarButtonItem.ImageOptions.LargeImageIndex = 54
        Me.TableEditBarButtonItem.Name = "TableEditBarButtonItem"
        '
        'BarSubItem3
        '
        Me.BarSubItem3.Caption = "&C. Importación de Datos"
        Me.BarSubItem3.Id = 134
        Me.BarSubItem3.ImageOptions.LargeImageIndex = 49
        Me.BarSubItem3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDC_ExcelImportBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDD_BookUpdateFromExcelBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ImportBookFromProjectBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDF_BookUpdateFromBookBarButtonItem)})
        Me.BarSubItem3.Name = "BarSubItem3"
        '
        'mnuDC_ExcelImportBarButtonItem
        '
        Me.mnuDC_ExcelImportBarButtonItem.Caption = "&A. Importacion de Archivo de Excel"
        Me.mnuDC_ExcelImportBarButtonItem.Id = 63
        Me.mnuDC_ExcelImportBarButtonItem.ImageOptions.ImageIndex = 13
        Me.mnuDC_ExcelImportBarButtonItem.ImageOptions.LargeImageIndex = 38
        Me.mnuDC_ExcelImportBarButtonItem.Name = "mnuDC_ExcelImportBarButtonItem"
        '
        'mnuDD_BookUpdateFromExcelBarButtonItem
        '
        Me.mnuDD_BookUpdateFromExcelBarButtonItem.Caption = "&B. Actualizacion de Book desde Excel"
        Me.mnuDD_BookUpdateFromExcelBarButtonItem.Id = 64
        Me.mnuDD_BookUpdateFromExcelBarButtonItem.ImageOptions.ImageIndex = 13
        Me.mnuDD_BookUpdateFromExcelBarButtonItem.ImageOptions.LargeImageIndex = 31
        Me.mnuDD_BookUpdateFromExcelBarButtonItem.Name = "mnuDD_BookUpdateFromExcelBarButtonItem"
        '
        'ImportBookFromProjectBarButtonItem
        '
        Me.ImportBookFromProjectBarButtonItem.Caption = "&C. Importar un book desde otro proyecto"
        Me.ImportBookFromProjectBarButtonItem.Description = "Seleccione configuración que hizo en otro proyecto e importelo para este proyecto" & _
            "."
        Me.ImportBookFromProjectBarButtonItem.Id = 92
        Me.ImportBookFromProjectBarButtonItem.ImageOptions.LargeImageIndex = 58
        Me.ImportBookFromProjectBarButtonItem.Name = "ImportBookFromProjectBarButtonItem"
        '
        'mnuDF_BookUpdateFromBookBarButtonItem
        '
        Me.mnuDF_BookUpdateFromBookBarButtonItem.Caption = "&D. Actualizacion de Book desde otro Book"
        Me.mnuDF_BookUpdateFromBookBarButtonItem.Id = 66
        Me.mnuDF_BookUpdateFromBookBarButtonItem.ImageOptions.ImageIndex = 25
        Me.mnuDF_BookUpdateFromBookBarButtonItem.ImageOptions.LargeImageIndex = 45
        Me.mnuDF_BookUpdateFromBookBarButtonItem.Name = "mnuDF_BookUpdateFromBookBarButtonItem"
        '
        'mnuDEB_ImportCommonTemplateBarButtonItem
        '
        Me.mnuDEB_ImportCommonTemplateBarButtonItem.Caption = "&A. Importar Archivo de Excel"
        Me.mnuDEB_ImportCommonTemplateBarButtonItem.Id = 91
        Me.mnuDEB_ImportCommonTemplateBarButtonItem.ImageOptions.ImageIndex = 32
        Me.mnuDEB_ImportCommonTemplateBarButtonItem.ImageOptions.LargeImageIndex = 50
        Me.mnuDEB_ImportCommonTemplateBarButtonItem.Name = "mnuDEB_ImportCommonTemplateBarButtonItem"
        '
        'GeneralConfigBarButtonItem
        '
        Me.GeneralConfigBarButtonItem.Caption = "&A. Configuración General"
        Me.GeneralConfigBarButtonItem.Id = 110
        Me.GeneralConfigBarButtonItem.ImageOptions.LargeImageIndex = 20
        Me.GeneralConfigBarButtonItem.Name = "GeneralConfigBarButtonItem"
        ToolTipTitleItem20.Text = "Configuracion General"
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = "Accede al asistente de configuración general de minetra para poder configurar dat" & _
            "os generales, logo, fondo, datos de correo, entre otras cosas."
        ToolTipTitleItem21.LeftIndent = 6
        ToolTipTitleItem21.Text = "RalleNia"
        SuperToolTip10.Items.Add(ToolTipTitleItem20)
        SuperToolTip10.Items.Add(ToolTipItem10)
        SuperToolTip10.Items.Add(ToolTipSeparatorItem10)
        SuperToolTip10.Items.Add(ToolTipTitleItem21)
        Me.GeneralConfigBarButtonItem.SuperTip = SuperToolTip10
        '
        'mnuABE_ProcessConfigBarButtonItem
        '
        Me.mnuABE_ProcessConfigBarButtonItem.Caption = "&B. Configuración de Procesos"
        Me.mnuABE_ProcessConfigBarButtonItem.Id = 93
        Me.mnuABE_ProcessConfigBarButtonItem.ImageOptions.LargeImageIndex = 24
        Me.mnuABE_ProcessConfigBarButtonItem.Name = "mnuABE_ProcessConfigBarButtonItem"
        '
        'mnuABG_TaskListsBarButtonItem
        '
        Me.mnuABG_TaskListsBarButtonItem.Caption = "&C. Listas de Tareas"
        Me.mnuABG_TaskListsBarButtonItem.Description = "Configuración de listas de tareas"
        Me.mnuABG_TaskListsBarButtonItem.Id = 97
        Me.mnuABG_TaskListsBarButtonItem.ImageOptions.LargeImageIndex = 59
        Me.mnuABG_TaskListsBarButtonItem.Name = "mnuABG_TaskListsBarButtonItem"
        ToolTipTitleItem18.Text = "Listas de Tareas"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Mediante esta opción usted podrá crear listas de ejecución donde puede hacer que " & _
            "se ejecuten de manera secuencial una o varias opciones de minetra y enviandoles " & _
            "parámetros."
        ToolTipTitleItem19.LeftIndent = 6
        ToolTipTitleItem19.Text = "RalleNia"
        SuperToolTip9.Items.Add(ToolTipTitleItem18)
        SuperToolTip9.Items.Add(ToolTipItem8)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip9.Items.Add(ToolTipTitleItem19)
        Me.mnuABG_TaskListsBarButtonItem.SuperTip = SuperToolTip9
        '
        'mnuDE_CommonTemplatesConfigurationBarSubItem
        '
        Me.mnuDE_CommonTemplatesConfigurationBarSubItem.Caption = "&E. Importacion con Esquema de Plantillas Comunes"
        Me.mnuDE_CommonTemplatesConfigurationBarSubItem.Id = 65
        Me.mnuDE_CommonTemplatesConfigurationBarSubItem.ImageOptions.ImageIndex = 29
        Me.mnuDE_CommonTemplatesConfigurationBarSubItem.ImageOptions.LargeImageIndex = 46
        Me.mnuDE_CommonTemplatesConfigurationBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDEA_CreateCommonTemplateBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDEB_ImportCommonTemplateBarButtonItem)})
        Me.mnuDE_CommonTemplatesConfigurationBarSubItem.Name = "mnuDE_CommonTemplatesConfigurationBarSubItem"
        '
        'mnuDEA_CreateCommonTemplateBarButtonItem
        '
        Me.mnuDEA_CreateCommonTemplateBarButtonItem.Caption = "&A. Crear Plantilla Comun"
        Me.mnuDEA_CreateCommonTemplateBarButtonItem.Id = 90
        Me.mnuDEA_CreateCommonTemplateBarButtonItem.ImageOptions.ImageIndex = 32
        Me.mnuDEA_CreateCommonTemplateBarButtonItem.ImageOptions.LargeImageIndex = 50
        Me.mnuDEA_CreateCommonTemplateBarButtonItem.Name = "mnuDEA_CreateCommonTemplateBarButtonItem"
        '
        'mnuDG_FormulaRecalculationBarButtonItem
        '
        Me.mnuDG_FormulaRecalculationBarButtonItem.Caption = "&G. Recalculo de Formulas"
        Me.mnuDG_FormulaRecalculationBarButtonItem.Id = 67
        Me.mnuDG_FormulaRecalculationBarButtonItem.ImageOptions.ImageIndex = 25
        Me.mnuDG_FormulaRecalculationBarButtonItem.ImageOptions.LargeImageIndex = 39
        Me.mnuDG_FormulaRecalculationBarButtonItem.Name = "mnuDG_FormulaRecalculationBarButtonItem"
        '
        'mnuDH_HeaderDetailImportBarButtonItem
        '
        Me.mnuDH_HeaderDetailImportBarButtonItem.Caption = "&H. Importacion a un Book Encabezado/Detalle"
        Me.mnuDH_HeaderDetailImportBarButtonItem.Id = 68
        Me.mnuDH_HeaderDetailImportBarButtonItem.ImageOptions.ImageIndex = 25
        Me.mnuDH_HeaderDetailImportBarButtonItem.ImageOptions.LargeImageIndex = 32
        Me.mnuDH_HeaderDetailImportBarButtonItem.Name = "mnuDH_HeaderDetailImportBarButtonItem"
        '
        'mnuCD_OlapCubesBarButtonItem
        '
        Me.mnuCD_OlapCubesBarButtonItem.Caption = "&D. Cubos de Datos"
        Me.mnuCD_OlapCubesBarButtonItem.Id = 70
        Me.mnuCD_OlapCubesBarButtonItem.ImageOptions.ImageIndex = 21
        Me.mnuCD_OlapCubesBarButtonItem.ImageOptions.LargeImageIndex = 37
        Me.mnuCD_OlapCubesBarButtonItem.Name = "mnuCD_OlapCubesBarButtonItem"
        '
        'DashbordConfigurationBarSubItem
        '
        Me.DashbordConfigurationBarSubItem.Caption = "&C. Tableros de Control"
        Me.DashbordConfigurationBarSubItem.Id = 61
        Me.DashbordConfigurationBarSubItem.ImageOptions.ImageIndex = 29
        Me.DashbordConfigurationBarSubItem.ImageOptions.LargeImageIndex = 28
        Me.DashbordConfigurationBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCCA_DashboardsBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCCB_AdvancedDashBoardsBarButtonItem)})
        Me.DashbordConfigurationBarSubItem.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.SmallImagesText
        Me.DashbordConfigurationBarSubItem.Name = "DashbordConfigurationBarSubItem"
        '
        'mnuCCA_DashboardsBarButtonItem
        '
        Me.mnuCCA_DashboardsBarButtonItem.Caption = "&A. Tableros de Control"
        Me.mnuCCA_DashboardsBarButtonItem.Id = 76
        Me.mnuCCA_DashboardsBarButtonItem.ImageOptions.ImageIndex = 30
        Me.mnuCCA_DashboardsBarButtonItem.ImageOptions.LargeImageIndex = 51
        Me.mnuCCA_DashboardsBarButtonItem.Name = "mnuCCA_DashboardsBarButtonItem"
        '
        'mnuCCB_AdvancedDashBoardsBarButtonItem
        '
        Me.mnuCCB_AdvancedDashBoardsBarButtonItem.Caption = "&B. Tableros de Control (Departamental)"
        Me.mnuCCB_AdvancedDashBoardsBarButtonItem.Id = 77
        Me.mnuCCB_AdvancedDashBoardsBarButtonItem.ImageOptions.ImageIndex = 31
        Me.mnuCCB_AdvancedDashBoardsBarButtonItem.ImageOptions.LargeImageIndex = 52
        Me.mnuCCB_AdvancedDashBoardsBarButtonItem.Name = "mnuCCB_AdvancedDashBoardsBarButtonItem"
        '
        'ReportsBarSubItem
        '
        Me.ReportsBarSubItem.Caption = "&D. Reportes"
        Me.ReportsBarSubItem.Id = 50
        Me.ReportsBarSubItem.ImageOptions.ImageIndex = 9
        Me.ReportsBarSubItem.ImageOptions.LargeImageIndex = 23
        Me.ReportsBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ReportsBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.WorkSpaceBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.DashbordConfigurationBarSubItem), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuCD_OlapCubesBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.DashboardRealBarSubItem)})
        Me.ReportsBarSubItem.Name = "ReportsBarSubItem"
        '
        'ReportsBarButtonItem
        '
        Me.ReportsBarButtonItem.Caption = "&A. Reportes"
        Me.ReportsBarButtonItem.Id = 80
        Me.ReportsBarButtonItem.ImageOptions.ImageIndex = 9
        Me.ReportsBarButtonItem.ImageOptions.LargeImageIndex = 23
        Me.ReportsBarButtonItem.Name = "ReportsBarButtonItem"
        '
        'WorkSpaceBarButtonItem
        '
        Me.WorkSpaceBarButtonItem.Caption = "&B. Workspace"
        Me.WorkSpaceBarButtonItem.Id = 81
        Me.WorkSpaceBarButtonItem.ImageOptions.ImageIndex = 36
        Me.WorkSpaceBarButtonItem.ImageOptions.LargeImageIndex = 55
        Me.WorkSpaceBarButtonItem.Name = "WorkSpaceBarButtonItem"
        '
        'DashboardRealBarSubItem
        '
        Me.DashboardRealBarSubItem.Caption = "&E. Dashboards"
        Me.DashboardRealBarSubItem.Id = 140
        Me.DashboardRealBarSubItem.ImageOptions.LargeImageIndex = 72
        Me.DashboardRealBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.AdminDashboardBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.DesignDashboardBarButtonItem)})
        Me.DashboardRealBarSubItem.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.SmallImagesText
        Me.DashboardRealBarSubItem.Name = "DashboardRealBarSubItem"
        '
        'AdminDashboardBarButtonItem
        '
        Me.AdminDashboardBarButtonItem.Caption = "Config. Dasboard"
        Me.AdminDashboardBarButtonItem.Id = 141
        Me.AdminDashboardBarButtonItem.ImageOptions.LargeImageIndex = 74
        Me.AdminDashboardBarButtonItem.Name = "AdminDashboardBarButtonItem"
        '
        'DesignDashboardBarButtonItem
        '
        Me.DesignDashboardBarButtonItem.Caption = "Diseñador Dashboard"
        Me.DesignDashboardBarButtonItem.Id = 142
        Me.DesignDashboardBarButtonItem.ImageOptions.LargeImageIndex = 73
        Me.DesignDashboardBarButtonItem.Name = "DesignDashboardBarButtonItem"
        '
        'ProcessesBarSubItem
        '
        Me.ProcessesBarSubItem.Caption = "&C. Procesos"
        Me.ProcessesBarSubItem.Id = 51
        Me.ProcessesBarSubItem.ImageOptions.ImageIndex = 8
        Me.ProcessesBarSubItem.ImageOptions.LargeImageIndex = 22
        Me.ProcessesBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ProceduresBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuABE_ProcessConfigBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuABG_TaskListsBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.TriggersSQLBarButtonItem3)})
        Me.ProcessesBarSubItem.Name = "ProcessesBarSubItem"
        '
        'ProceduresBarButtonItem
        '
        Me.ProceduresBarButtonItem.Caption = "A. Procedimientos"
        Me.ProceduresBarButtonItem.Id = 127
        Me.ProceduresBarButtonItem.ImageOptions.LargeImageIndex = 67
        Me.ProceduresBarButtonItem.Name = "ProceduresBarButtonItem"
        '
        'TriggersSQLBarButtonItem3
        '
        Me.TriggersSQLBarButtonItem3.Caption = "D. Configuración SQL Triggers"
        Me.TriggersSQLBarButtonItem3.Description = "Configuración SQL Triggers"
        Me.TriggersSQLBarButtonItem3.Id = 137
        Me.TriggersSQLBarButtonItem3.ImageOptions.LargeImageIndex = 43
        Me.TriggersSQLBarButtonItem3.Name = "TriggersSQLBarButtonItem3"
        '
        'ExecuteChkBarButtonItem
        '
        Me.ExecuteChkBarButtonItem.Caption = "&J. Verificación de Tablas"
        Me.ExecuteChkBarButtonItem.Description = "Ejecuta la verificación de tablas de minetra."
        Me.ExecuteChkBarButtonItem.Id = 100
        Me.ExecuteChkBarButtonItem.ImageOptions.ImageIndex = 24
        Me.ExecuteChkBarButtonItem.ImageOptions.LargeImageIndex = 48
        Me.ExecuteChkBarButtonItem.Name = "ExecuteChkBarButtonItem"
        ToolTipTitleItem42.Text = "Verificación de Tablas"
        ToolTipItem20.LeftIndent = 6
        ToolTipItem20.Text = "Ejecuta el proceso de verificación de tablas de minetra."
        ToolTipTitleItem43.LeftIndent = 6
        ToolTipTitleItem43.Text = "RalleNia"
        SuperToolTip19.Items.Add(ToolTipTitleItem42)
        SuperToolTip19.Items.Add(ToolTipItem20)
        SuperToolTip19.Items.Add(ToolTipSeparatorItem20)
        SuperToolTip19.Items.Add(ToolTipTitleItem43)
        Me.ExecuteChkBarButtonItem.SuperTip = SuperToolTip19
        '
        'BookDeleteBarButtonItem
        '
        Me.BookDeleteBarButtonItem.Caption = "&A. Eliminacion Basica de Registros de un book"
        Me.BookDeleteBarButtonItem.Id = 82
        Me.BookDeleteBarButtonItem.ImageOptions.ImageIndex = 37
        Me.BookDeleteBarButtonItem.ImageOptions.LargeImageIndex = 56
        Me.BookDeleteBarButtonItem.Name = "BookDeleteBarButtonItem"
        '
        'UtilitiesBarSubItem
        '
        Me.UtilitiesBarSubItem.Caption = "&G. Utilerias Varias"
        Me.UtilitiesBarSubItem.Id = 52
        Me.UtilitiesBarSubItem.ImageOptions.ImageIndex = 11
        Me.UtilitiesBarSubItem.ImageOptions.LargeImageIndex = 25
        Me.UtilitiesBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BasicUtilitiesBarSubItem), New DevExpress.XtraBars.LinkPersistInfo(Me.AdvancedUtilitiesBarSubItem)})
        Me.UtilitiesBarSubItem.Name = "UtilitiesBarSubItem"
        '
        'BasicUtilitiesBarSubItem
        '
        Me.BasicUtilitiesBarSubItem.Caption = "&A. Utilerías Básicas"
        Me.BasicUtilitiesBarSubItem.Id = 113
        Me.BasicUtilitiesBarSubItem.ImageOptions.LargeImageIndex = 25
        Me.BasicUtilitiesBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BookDeleteBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ImportBookFromProjectBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDC_ExcelImportBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDD_BookUpdateFromExcelBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDE_CommonTemplatesConfigurationBarSubItem), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDF_BookUpdateFromBookBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDG_FormulaRecalculationBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDH_HeaderDetailImportBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem6), New DevExpress.XtraBars.LinkPersistInfo(Me.ActualizaProyectoConBibliotecaBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ExecuteChkBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ActualizarMenusProyectoBarButtonItem)})
        Me.BasicUtilitiesBarSubItem.Name = "BasicUtilitiesBarSubItem"
        '
        'BarButtonItem6
        '
        Me.BarButtonItem6.Caption = "I. Importacion de un Book Encabezado/Detalle 2"
        Me.BarButtonItem6.Id = 133
        Me.BarButtonItem6.Name = "BarButtonItem6"
        '
        'ActualizaProyectoConBibliotecaBarButtonItem
        '
        Me.ActualizaProyectoConBibliotecaBarButtonItem.Caption = "K. Actualizar Proyecto con Biblioteca"
        Me.ActualizaProyectoConBibliotecaBarButtonItem.Description = "Actualizar Proyecto con Biblioteca"
        Me.ActualizaProyectoConBibliotecaBarButtonItem.Id = 138
        Me.ActualizaProyectoConBibliotecaBarButtonItem.ImageOptions.LargeImageIndex = 45
        Me.ActualizaProyectoConBibliotecaBarButtonItem.Name = "ActualizaProyectoConBibliotecaBarButtonItem"
        '
        'AdvancedUtilitiesBarSubItem
        '
        Me.AdvancedUtilitiesBarSubItem.Caption = "&B. Utilerías Avanzadas"
        Me.AdvancedUtilitiesBarSubItem.Id = 114
        Me.AdvancedUtilitiesBarSubItem.ImageOptions.LargeImageIndex = 25
        Me.AdvancedUtilitiesBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.AccountConsolidationBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.PrismaGetMonthBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.TecMilCreateWSBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.TecMilListDistributionBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.TecMilPromoterListBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.BanquetesBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuEG_DineroElectronicoBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem2), New DevExpress.XtraBars.LinkPersistInfo(Me.Front2MinetraBarButtonItem)})
        Me.AdvancedUtilitiesBarSubItem.Name = "AdvancedUtilitiesBarSubItem"
        '
        'AccountConsolidationBarButtonItem
        '
        Me.AccountConsolidationBarButtonItem.Caption = "&A. Consolidacion de Catalogo de Cuentas"
        Me.AccountConsolidationBarButtonItem.Id = 84
        Me.AccountConsolidationBarButtonItem.ImageOptions.DisabledImageIndex = 11
        Me.AccountConsolidationBarButtonItem.ImageOptions.ImageIndex = 11
        Me.AccountConsolidationBarButtonItem.ImageOptions.LargeImageIndex = 25
        Me.AccountConsolidationBarButtonItem.Name = "AccountConsolidationBarButtonItem"
        '
        'PrismaGetMonthBarButtonItem
        '
        Me.PrismaGetMonthBarButtonItem.Caption = "&B. PrismaGetMonth"
        Me.PrismaGetMonthBarButtonItem.Id = 85
        Me.PrismaGetMonthBarButtonItem.ImageOptions.DisabledImageIndex = 11
        Me.PrismaGetMonthBarButtonItem.ImageOptions.ImageIndex = 11
        Me.PrismaGetMonthBarButtonItem.ImageOptions.LargeImageIndex = 25
        Me.PrismaGetMonthBarButtonItem.Name = "PrismaGetMonthBarButtonItem"
        '
        'TecMilCreateWSBarButtonItem
        '
        Me.TecMilCreateWSBarButtonItem.Caption = "&C. TecMilCreateWS"
        Me.TecMilCreateWSBarButtonItem.Id = 86
        Me.TecMilCreateWSBarButtonItem.ImageOptions.ImageIndex = 11
        Me.TecMilCreateWSBarButtonItem.ImageOptions.LargeImageIndex = 25
        Me.TecMilCreateWSBarButtonItem.Name = "TecMilCreateWSBarButtonItem"
        '
        'TecMilListDistributionBarButtonItem
        '
        Me.TecMilListDistributionBarButtonItem.Caption = "&D. TecMilListDistribution"
        Me.TecMilListDistributionBarButtonItem.Id = 87
        Me.TecMilListDistributionBarButtonItem.ImageOptions.ImageIndex = 11
        Me.TecMilListDistributionBarButtonItem.ImageOptions.LargeImageIndex = 25
        Me.TecMilListDistributionBarButtonItem.Name = "TecMilListDistributionBarButtonItem"
        '
        'TecMilPromoterListBarButtonItem
        '
        Me.TecMilPromoterListBarButtonItem.Caption = "&E. TecMilPromoterList"
        Me.TecMilPromoterListBarButtonItem.Id = 88
        Me.TecMilPromoterListBarButtonItem.ImageOptions.ImageIndex = 11
        Me.TecMilPromoterListBarButtonItem.ImageOptions.LargeImageIndex = 25
        Me.TecMilPromoterListBarButtonItem.Name = "TecMilPromoterListBarButtonItem"
        '
        'BanquetesBarButtonItem
        '
        Me.BanquetesBarButtonItem.Caption = "&F. Banquetes"
        Me.BanquetesBarButtonItem.Id = 89
        Me.BanquetesBarButtonItem.ImageOptions.ImageIndex = 11
        Me.BanquetesBarButtonItem.ImageOptions.LargeImageIndex = 25
        Me.BanquetesBarButtonItem.Name = "BanquetesBarButtonItem"
        '
        'mnuEG_DineroElectronicoBarButtonItem
        '
        Me.mnuEG_DineroElectronicoBarButtonItem.Caption = "&G. Configuracion Dinero Electrónico"
        Me.mnuEG_DineroElectronicoBarButtonItem.Description = "Pantalla de configuración de dinero electrónico"
        Me.mnuEG_DineroElectronicoBarButtonItem.Id = 99
        Me.mnuEG_DineroElectronicoBarButtonItem.ImageOptions.LargeImageIndex = 25
        Me.mnuEG_DineroElectronicoBarButtonItem.Name = "mnuEG_DineroElectronicoBarButtonItem"
        ToolTipTitleItem36.Text = "Configuración Dinero Electrónico"
        ToolTipItem14.LeftIndent = 6
        ToolTipItem14.Text = "Pantalla de configuración de dinero electrónico, en esta pantalla usted podrá con" & _
            "figurar la pantalla para cargar crédito a las tarjetas de dinero electrónico."
        ToolTipTitleItem37.LeftIndent = 6
        ToolTipTitleItem37.Text = "RalleNia"
        SuperToolTip15.Items.Add(ToolTipTitleItem36)
        SuperToolTip15.Items.Add(ToolTipItem14)
        SuperToolTip15.Items.Add(ToolTipSeparatorItem14)
        SuperToolTip15.Items.Add(ToolTipTitleItem37)
        Me.mnuEG_DineroElectronicoBarButtonItem.SuperTip = SuperToolTip15
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "X. PRUEBAS"
        Me.BarButtonItem1.Id = 94
        Me.BarButtonItem1.ImageOptions.ImageIndex = 11
        Me.BarButtonItem1.ImageOptions.LargeImageIndex = 25
        Me.BarButtonItem1.Name = "BarButtonItem1"
        Me.BarButtonItem1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "Y. CAPTURA"
        Me.BarButtonItem2.Id = 96
        Me.BarButtonItem2.ImageOptions.ImageIndex = 11
        Me.BarButtonItem2.ImageOptions.LargeImageIndex = 25
        Me.BarButtonItem2.Name = "BarButtonItem2"
        Me.BarButtonItem2.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'Front2MinetraBarButtonItem
        '
        Me.Front2MinetraBarButtonItem.Caption = "Z. Front2Minetra"
        Me.Front2MinetraBarButtonItem.Id = 131
        Me.Front2MinetraBarButtonItem.ImageOptions.ImageIndex = 11
        Me.Front2MinetraBarButtonItem.Name = "Front2MinetraBarButtonItem"
        '
        'ExitBarButtonItem
        '
        Me.ExitBarButtonItem.Caption = "&Z. Salir"
        Me.ExitBarButtonItem.Id = 83
        Me.ExitBarButtonItem.ImageOptions.ImageIndex = 38
        Me.ExitBarButtonItem.ImageOptions.LargeImageIndex = 57
        Me.ExitBarButtonItem.Name = "ExitBarButtonItem"
        '
        'MenuConfigurationBarButtonItem
        '
        Me.MenuConfigurationBarButtonItem.Caption = "&A. Menu de Opciones"
        Me.MenuConfigurationBarButtonItem.Id = 111
        Me.MenuConfigurationBarButtonItem.ImageOptions.LargeImageIndex = 64
        Me.MenuConfigurationBarButtonItem.Name = "MenuConfigurationBarButtonItem"
        ToolTipTitleItem38.Text = "Menú de opciones"
        ToolTipItem16.LeftIndent = 6
        ToolTipItem16.Text = "Accede al menu principal de opciones para publicar los elementos diseñados en est" & _
            "e módulo"
        ToolTipTitleItem39.LeftIndent = 6
        ToolTipTitleItem39.Text = "RalleNia"
        SuperToolTip17.Items.Add(ToolTipTitleItem38)
        SuperToolTip17.Items.Add(ToolTipItem16)
        SuperToolTip17.Items.Add(ToolTipSeparatorItem16)
        SuperToolTip17.Items.Add(ToolTipTitleItem39)
        Me.MenuConfigurationBarButtonItem.SuperTip = SuperToolTip17
        '
        'UserConfigurationBarButtonItem
        '
        Me.UserConfigurationBarButtonItem.Caption = "&A. Configuración de Usuarios"
        Me.UserConfigurationBarButtonItem.Id = 112
        Me.UserConfigurationBarButtonItem.ImageOptions.LargeImageIndex = 65
        Me.UserConfigurationBarButtonItem.Name = "UserConfigurationBarButtonItem"
        ToolTipTitleItem40.Text = "Usuarios y Privilegios"
        ToolTipItem18.LeftIndent = 6
        ToolTipItem18.Text = "Accede a la pantalla de creación y edición de usuarios y modifica sus privilegios" & _
            "."
        ToolTipTitleItem41.LeftIndent = 6
        ToolTipTitleItem41.Text = "RalleNia"
        SuperToolTip18.Items.Add(ToolTipTitleItem40)
        SuperToolTip18.Items.Add(ToolTipItem18)
        SuperToolTip18.Items.Add(ToolTipSeparatorItem18)
        SuperToolTip18.Items.Add(ToolTipTitleItem41)
        Me.UserConfigurationBarButtonItem.SuperTip = SuperToolTip18
        '
        'UserAndPrivilegsBarSubItem
        '
        Me.UserAndPrivilegsBarSubItem.Caption = "&E. Usuarios y Privilegios"
        Me.UserAndPrivilegsBarSubItem.Id = 115
        Me.UserAndPrivilegsBarSubItem.ImageOptions.LargeImageIndex = 65
        Me.UserAndPrivilegsBarSubItem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.UserConfigurationBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.PositionConfigurationBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.GroupConfigurationBarButtonItem)})
        Me.UserAndPrivilegsBarSubItem.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.SmallImagesText
        Me.UserAndPrivilegsBarSubItem.Name = "UserAndPrivilegsBarSubItem"
        '
        'PositionConfigurationBarButtonItem
        '
        Me.PositionConfigurationBarButtonItem.Caption = "&B. Configuración de Puestos"
        Me.PositionConfigurationBarButtonItem.Description = "Accede a la pantalla de configuración de puestos"
        Me.PositionConfigurationBarButtonItem.Id = 116
        Me.PositionConfigurationBarButtonItem.ImageOptions.LargeImageIndex = 16
        Me.PositionConfigurationBarButtonItem.Name = "PositionConfigurationBarButtonItem"
        ToolTipTitleItem44.Text = "Configuracion de Puestos"
        ToolTipItem22.LeftIndent = 6
        ToolTipItem22.Text = "Accede a la pantalla donde podrá configurar los puestos y sus privilegios."
        ToolTipTitleItem45.LeftIndent = 6
        ToolTipTitleItem45.Text = "RalleNia"
        SuperToolTip20.Items.Add(ToolTipTitleItem44)
        SuperToolTip20.Items.Add(ToolTipItem22)
        SuperToolTip20.Items.Add(ToolTipSeparatorItem22)
        SuperToolTip20.Items.Add(ToolTipTitleItem45)
        Me.PositionConfigurationBarButtonItem.SuperTip = SuperToolTip20
        '
        'GroupConfigurationBarButtonItem
        '
        Me.GroupConfigurationBarButtonItem.Caption = "&C. Configuracion de Grupos"
        Me.GroupConfigurationBarButtonItem.Description = "Accede a la pantalla de configuración de grupos y sus privilegios"
        Me.GroupConfigurationBarButtonItem.Id = 117
        Me.GroupConfigurationBarButtonItem.ImageOptions.LargeImageIndex = 66
        Me.GroupConfigurationBarButtonItem.Name = "GroupConfigurationBarButtonItem"
        ToolTipTitleItem46.Text = "Configuración de Grupos"
        ToolTipItem24.LeftIndent = 6
        ToolTipItem24.Text = "Accede a la pantalla de configuración de grupos y sus privilegios"
        ToolTipTitleItem47.LeftIndent = 6
        ToolTipTitleItem47.Text = "RalleNia"
        SuperToolTip21.Items.Add(ToolTipTitleItem46)
        SuperToolTip21.Items.Add(ToolTipItem24)
        SuperToolTip21.Items.Add(ToolTipSeparatorItem24)
        SuperToolTip21.Items.Add(ToolTipTitleItem47)
        Me.GroupConfigurationBarButtonItem.SuperTip = SuperToolTip21
        '
        'BarSubItem1
        '
        Me.BarSubItem1.Caption = "& A. Configuracion"
        Me.BarSubItem1.Id = 119
        Me.BarSubItem1.ImageOptions.LargeImageIndex = 20
        Me.BarSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.GeneralConfigBarButtonItem)})
        Me.BarSubItem1.Name = "BarSubItem1"
        '
        'MenuPermisionsBarButtonItem
        '
        Me.MenuPermisionsBarButtonItem.Caption = "B. Permisos de Menu (Usuario)"
        Me.MenuPermisionsBarButtonItem.Id = 121
        Me.MenuPermisionsBarButtonItem.ImageOptions.LargeImageIndex = 64
        Me.MenuPermisionsBarButtonItem.Name = "MenuPermisionsBarButtonItem"
        '
        'BarSubItem2
        '
        Me.BarSubItem2.Caption = "F. Menu de Usuario"
        Me.BarSubItem2.Id = 122
        Me.BarSubItem2.ImageOptions.LargeImageIndex = 64
        Me.BarSubItem2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.MenuConfigurationBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.MenuPermisionsBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.PermisosGruposBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.PermisosPuestoBarButtonItem)})
        Me.BarSubItem2.Name = "BarSubItem2"
        '
        'PermisosGruposBarButtonItem
        '
        Me.PermisosGruposBarButtonItem.Caption = "C. Permisos Menu (Grupos)"
        Me.PermisosGruposBarButtonItem.Id = 123
        Me.PermisosGruposBarButtonItem.ImageOptions.LargeImageIndex = 64
        Me.PermisosGruposBarButtonItem.Name = "PermisosGruposBarButtonItem"
        '
        'PermisosPuestoBarButtonItem
        '
        Me.PermisosPuestoBarButtonItem.Caption = "D. Permisos Menu (Puesto)"
        Me.PermisosPuestoBarButtonItem.Id = 124
        Me.PermisosPuestoBarButtonItem.ImageOptions.LargeImageIndex = 64
        Me.PermisosPuestoBarButtonItem.Name = "PermisosPuestoBarButtonItem"
        '
        'BarButtonItem4
        '
        Me.BarButtonItem4.Caption = "BarButtonItem4"
        Me.BarButtonItem4.Id = 126
        Me.BarButtonItem4.Name = "BarButtonItem4"
        '
        'BarButtonItem5
        '
        Me.BarButtonItem5.Caption = "BarButtonItem5"
        Me.BarButtonItem5.Id = 128
        Me.BarButtonItem5.Name = "BarButtonItem5"
        '
        'ConfScheduleBarButtonItem
        '
        Me.ConfScheduleBarButtonItem.Caption = "Configuración de calendarios"
        Me.ConfScheduleBarButtonItem.Description = "Permite crear calendarios personalizados para visualizar información de books"
        Me.ConfScheduleBarButtonItem.Id = 146
        Me.ConfScheduleBarButtonItem.ImageOptions.Image = CType(resources.GetObject("BarButtonItem3.ImageOptions.Image"), System.Drawing.Image)
        Me.ConfScheduleBarButtonItem.Name = "ConfScheduleBarButtonItem"
        '
        'ActualizarMenusProyectoBarButtonItem
        '
        Me.ActualizarMenusProyectoBarButtonItem.Caption = "L.Actualizar Menus de Proyecto"
        Me.ActualizarMenusProyectoBarButtonItem.Id = 147
        Me.ActualizarMenusProyectoBarButtonItem.Name = "ActualizarMenusProyectoBarButtonItem"
        '
        'xEBM100012
        '
        Me.Appearance.Image = CType(resources.GetObject("xEBM100012.Appearance.Image"), System.Drawing.Image)
        Me.Appearance.Options.UseImage = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.BackgroundImageLayoutStore = System.Windows.Forms.ImageLayout.Stretch
        Me.BackgroundImageStore = My.Resources.Resources.MinetraDiseno
        Me.ClientSize = New System.Drawing.Size(704, 436)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.IconOptions.Icon = CType(resources.GetObject("xEBM100012.IconOptions.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "xEBM100012"
        Me.Text = "eBook"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SmallImageStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainApplicationMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
