Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraSplashScreen

Namespace eBOOK.Forms
Partial Class xEBC560013
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm
    ' The container of the components InitializeComponent creates (not declared in the sources).
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC560013))
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem12 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem10 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip11 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem21 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem13 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem11 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem22 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip12 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem23 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem14 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem12 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem24 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip13 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem25 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem15 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem13 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem26 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip14 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem27 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem16 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem14 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem28 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip15 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem29 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem17 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem15 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem30 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip16 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem31 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem18 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem16 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem32 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip17 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem33 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem19 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem17 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem34 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip18 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem35 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem20 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem18 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem36 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip19 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem37 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem21 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem19 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem38 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip20 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem39 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem22 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem20 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem40 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip21 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem41 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem23 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem21 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem42 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip22 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem43 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem24 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem22 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem44 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.DetSubSetGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.SubsetGridControl = New DevExpress.XtraGrid.GridControl()
        Me.SubSetGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GeneralBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.FilterBar = New DevExpress.XtraBars.Bar()
        Me.SearchBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.BarLargeButtonItem1 = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ProgressRepositoryItemProgressBar = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.SelectAllRepositoryItemCheckEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.SubsetRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.PrincipalRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AddBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.EditBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DeleteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.FilterBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.UpdateBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SignDocumentBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.FirmasPorLoteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.CancelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DescartarBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.AnticiparFirmaBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DevolverBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SustituirBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.TerminarCicloBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DigitalizadorRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.AgregarDoctoBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SeguimientoRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RegistrarLlamadaBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.CalendarizarSeguimientoBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.HistoralSeguimientosBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ProcessesRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ToolsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PrintPreviewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SendEmailBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.NotaBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.FirmaXLoteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SplashScreenManager1 = New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(WaitForm1), True, True)
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.CicloFirmasDPFBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DetSubSetGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubsetGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubSetGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgressRepositoryItemProgressBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SelectAllRepositoryItemCheckEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.AddBarButtonItem, Me.EditBarButtonItem, Me.PrintPreviewBarButtonItem, Me.ExportExcelBarButtonItem, Me.SendEmailBarButtonItem, Me.FilterBarButtonItem, Me.DeleteBarButtonItem, Me.SaveBarButtonItem, Me.UpdateBarButtonItem, Me.SignDocumentBarButtonItem, Me.CancelBarButtonItem, Me.DescartarBarButtonItem, Me.TerminarCicloBarButtonItem, Me.RegistrarLlamadaBarButtonItem, Me.CalendarizarSeguimientoBarButtonItem, Me.HistoralSeguimientosBarButtonItem, Me.FirmaXLoteBarButtonItem, Me.FirmasPorLoteBarButtonItem, Me.AgregarDoctoBarButtonItem, Me.NotaBarButtonItem, Me.DevolverBarButtonItem, Me.SustituirBarButtonItem, Me.AnticiparFirmaBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 33
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.SubsetRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(780, 130)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.SubsetGridControl)
        Me.ClientPanel.Controls.Add(Me.barDockControlLeft)
        Me.ClientPanel.Controls.Add(Me.barDockControlRight)
        Me.ClientPanel.Controls.Add(Me.barDockControlBottom)
        Me.ClientPanel.Controls.Add(Me.barDockControlTop)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
        Me.ClientPanel.Size = New System.Drawing.Size(780, 418)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(4, "zoom_16.png")
        '
        'DetSubSetGridView
        '
        Me.DetSubSetGridView.GridControl = Me.SubsetGridControl
        Me.DetSubSetGridView.Name = "DetSubSetGridView"
        Me.DetSubSetGridView.OptionsBehavior.Editable = False
        '
        'SubsetGridControl
        '
        Me.SubsetGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        GridLevelNode1.LevelTemplate = Me.DetSubSetGridView
        GridLevelNode1.RelationName = "Detalles"
        Me.SubsetGridControl.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.SubsetGridControl.Location = New System.Drawing.Point(0, 31)
        Me.SubsetGridControl.MainView = Me.SubSetGridView
        Me.SubsetGridControl.MenuManager = Me.GeneralBarManager
        Me.SubsetGridControl.Name = "SubsetGridControl"
        Me.SubsetGridControl.Size = New System.Drawing.Size(780, 387)
        Me.SubsetGridControl.TabIndex = 5
        Me.SubsetGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.SubSetGridView, Me.DetSubSetGridView})
        '
        'SubSetGridView
        '
        Me.SubSetGridView.Appearance.ViewCaption.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold)
        Me.SubSetGridView.Appearance.ViewCaption.Options.UseFont = True
        Me.SubSetGridView.GridControl = Me.SubsetGridControl
        Me.SubSetGridView.GroupPanelText = "Arrastra una columna aqui para agrupar mediante esa columna"
        Me.SubSetGridView.Name = "SubSetGridView"
        Me.SubSetGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.SubSetGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.SubSetGridView.OptionsBehavior.Editable = False
        Me.SubSetGridView.OptionsPrint.AutoWidth = False
        Me.SubSetGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.SubSetGridView.OptionsSelection.MultiSelect = True
        Me.SubSetGridView.OptionsView.BestFitMaxRowCount = 100
        Me.SubSetGridView.OptionsView.ColumnAutoWidth = False
        Me.SubSetGridView.OptionsView.ShowFooter = True
        Me.SubSetGridView.OptionsView.ShowViewCaption = True
        '
        'GeneralBarManager
        '
        Me.GeneralBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.FilterBar})
        Me.GeneralBarManager.Categories.AddRange(New DevExpress.XtraBars.BarManagerCategory() {New DevExpress.XtraBars.BarManagerCategory("Main", New System.Guid("430bf02b-bc96-4c31-bd8e-85b0ddf38315"))})
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlTop)
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlBottom)
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlLeft)
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlRight)
        Me.GeneralBarManager.Form = Me.ClientPanel
        Me.GeneralBarManager.Images = Me.GeneralSmallImageCollection
        Me.GeneralBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarLargeButtonItem1, Me.SearchBarButtonItem})
        Me.GeneralBarManager.LargeImages = Me.LargeImageCollection
        Me.GeneralBarManager.MaxItemId = 21
        Me.GeneralBarManager.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ProgressRepositoryItemProgressBar, Me.SelectAllRepositoryItemCheckEdit})
        '
        'FilterBar
        '
        Me.FilterBar.BarName = "Barra de filtros"
        Me.FilterBar.DockCol = 0
        Me.FilterBar.DockRow = 0
        Me.FilterBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.FilterBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SearchBarButtonItem)})
        Me.FilterBar.OptionsBar.AllowQuickCustomization = False
        Me.FilterBar.OptionsBar.MultiLine = True
        Me.FilterBar.OptionsBar.UseWholeRow = True
        Me.FilterBar.Text = "Custom 5"
        '
        'SearchBarButtonItem
        '
        Me.SearchBarButtonItem.Caption = "Buscar"
        Me.SearchBarButtonItem.Id = 18
        Me.SearchBarButtonItem.ImageOptions.ImageIndex = 4
        Me.SearchBarButtonItem.Name = "SearchBarButtonItem"
        Me.SearchBarButtonItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem5.Text = "Buscar"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Realizar una busqueda en el subconjunto dependiendo de los criterios seleccionado" &
    "s en los filtros."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "EjemploSoft"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem5)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.SearchBarButtonItem.SuperTip = SuperToolTip3
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.GeneralBarManager
        Me.barDockControlTop.Size = New System.Drawing.Size(780, 31)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 418)
        Me.barDockControlBottom.Manager = Me.GeneralBarManager
        Me.barDockControlBottom.Size = New System.Drawing.Size(780, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 31)
        Me.barDockControlLeft.Manager = Me.GeneralBarManager
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 387)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(780, 31)
        Me.barDockControlRight.Manager = Me.GeneralBarManager
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 387)
        '
        'BarLargeButtonItem1
        '
        Me.BarLargeButtonItem1.Caption = "Prueba"
        Me.BarLargeButtonItem1.Id = 9
        Me.BarLargeButtonItem1.ImageOptions.LargeImageIndex = 0
        Me.BarLargeButtonItem1.Name = "BarLargeButtonItem1"
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "exit_32_hot.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "add_24.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "draw_24.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "delete_32_hot.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "mail_32.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "mailbox_32.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "excel_export.gif")
        Me.LargeImageCollection.Images.SetKeyName(7, "confg_32.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "Mail 2.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "Table Row Add.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "Table Row View.png")
        Me.LargeImageCollection.Images.SetKeyName(11, "ExcelIcon64.png")
        Me.LargeImageCollection.Images.SetKeyName(12, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(13, "Filter.png")
        Me.LargeImageCollection.Images.SetKeyName(14, "Table Row Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(15, "Save 2.png")
        Me.LargeImageCollection.Images.SetKeyName(16, "Excel.png")
        Me.LargeImageCollection.Images.SetKeyName(17, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(18, "Save.png")
        Me.LargeImageCollection.Images.SetKeyName(19, "Search.png")
        Me.LargeImageCollection.Images.SetKeyName(20, "Documents Refresh.png")
        Me.LargeImageCollection.Images.SetKeyName(21, "Contact Edit.png")
        Me.LargeImageCollection.Images.SetKeyName(22, "Contact Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(23, "Contact Restricted.png")
        Me.LargeImageCollection.Images.SetKeyName(24, "Calendarizar_Seguimiento.png")
        Me.LargeImageCollection.Images.SetKeyName(25, "Historial_Seguimiento.png")
        Me.LargeImageCollection.Images.SetKeyName(26, "Registrar_Llamada.png")
        Me.LargeImageCollection.Images.SetKeyName(27, "Contact Edit 2.png")
        Me.LargeImageCollection.Images.SetKeyName(28, "Documents Add.png")
        Me.LargeImageCollection.Images.SetKeyName(29, "Documents Restricted.png")
        Me.LargeImageCollection.Images.SetKeyName(30, "Documents Search.png")
        Me.LargeImageCollection.Images.SetKeyName(31, "Scanner.png")
        Me.LargeImageCollection.Images.SetKeyName(32, "Clipboard Add.png")
        Me.LargeImageCollection.Images.SetKeyName(33, "DevolucionV3.png")
        Me.LargeImageCollection.Images.SetKeyName(34, "Sustitucionv2.png")
        Me.LargeImageCollection.Images.SetKeyName(35, "Anticipar.png")
        '
        'ProgressRepositoryItemProgressBar
        '
        Me.ProgressRepositoryItemProgressBar.Name = "ProgressRepositoryItemProgressBar"
        '
        'SelectAllRepositoryItemCheckEdit
        '
        Me.SelectAllRepositoryItemCheckEdit.AutoHeight = False
        Me.SelectAllRepositoryItemCheckEdit.DisplayValueUnchecked = "Seleccionar todos"
        Me.SelectAllRepositoryItemCheckEdit.Name = "SelectAllRepositoryItemCheckEdit"
        '
        'SubsetRibbonPage
        '
        Me.SubsetRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.PrincipalRibbonPageGroup, Me.RibbonPageGroup1, Me.DigitalizadorRibbonPageGroup, Me.SeguimientoRibbonPageGroup, Me.ProcessesRibbonPageGroup, Me.ToolsRibbonPageGroup})
        Me.SubsetRibbonPage.Name = "SubsetRibbonPage"
        Me.SubsetRibbonPage.Text = "Subconjunto"
        '
        'PrincipalRibbonPageGroup
        '
        Me.PrincipalRibbonPageGroup.ItemLinks.Add(Me.AddBarButtonItem)
        Me.PrincipalRibbonPageGroup.ItemLinks.Add(Me.EditBarButtonItem)
        Me.PrincipalRibbonPageGroup.ItemLinks.Add(Me.DeleteBarButtonItem)
        Me.PrincipalRibbonPageGroup.Name = "PrincipalRibbonPageGroup"
        Me.PrincipalRibbonPageGroup.Text = "Principal"
        '
        'AddBarButtonItem
        '
        Me.AddBarButtonItem.Caption = "Agregar"
        Me.AddBarButtonItem.Description = "Agrega un elemento al subconjunto actual"
        Me.AddBarButtonItem.Id = 7
        Me.AddBarButtonItem.ImageOptions.LargeImageIndex = 9
        Me.AddBarButtonItem.Name = "AddBarButtonItem"
        ToolTipTitleItem7.Text = "Agregar"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Agrega un elemento al subconjunto actual"
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "EjemploSoft"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem6)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.AddBarButtonItem.SuperTip = SuperToolTip4
        '
        'EditBarButtonItem
        '
        Me.EditBarButtonItem.Caption = "Editar"
        Me.EditBarButtonItem.Description = "Edita el elemento seleccionado actualmente"
        Me.EditBarButtonItem.Id = 8
        Me.EditBarButtonItem.ImageOptions.LargeImageIndex = 10
        Me.EditBarButtonItem.Name = "EditBarButtonItem"
        ToolTipTitleItem9.Text = "Editar"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Edita el elemento seleccionado actualmente"
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "EjemploSoft"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem7)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.EditBarButtonItem.SuperTip = SuperToolTip5
        '
        'DeleteBarButtonItem
        '
        Me.DeleteBarButtonItem.Caption = "Eliminar"
        Me.DeleteBarButtonItem.Id = 13
        Me.DeleteBarButtonItem.ImageOptions.LargeImageIndex = 14
        Me.DeleteBarButtonItem.Name = "DeleteBarButtonItem"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.SaveBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.FilterBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.UpdateBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.SignDocumentBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.FirmasPorLoteBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.CancelBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.DescartarBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.AnticiparFirmaBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.DevolverBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.SustituirBarButtonItem)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.TerminarCicloBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Opciones"
        '
        'SaveBarButtonItem
        '
        Me.SaveBarButtonItem.Caption = "Guardar"
        Me.SaveBarButtonItem.Id = 14
        Me.SaveBarButtonItem.ImageOptions.LargeImageIndex = 18
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        ToolTipTitleItem11.Text = "Guardar"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Guarda en la base de datos las modificaciones que haya realizado en la informació" &
    "n del subconjunto"
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "EjemploSoft"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem8)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.SaveBarButtonItem.SuperTip = SuperToolTip6
        '
        'FilterBarButtonItem
        '
        Me.FilterBarButtonItem.Caption = "Filtrar"
        Me.FilterBarButtonItem.Description = "Filtrar el contenido del subconjunto"
        Me.FilterBarButtonItem.Id = 12
        Me.FilterBarButtonItem.ImageOptions.LargeImageIndex = 13
        Me.FilterBarButtonItem.Name = "FilterBarButtonItem"
        ToolTipTitleItem13.Text = "Filtrar"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Filtrar el contenido del subconjunto"
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "EjemploSoft"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem9)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.FilterBarButtonItem.SuperTip = SuperToolTip7
        '
        'UpdateBarButtonItem
        '
        Me.UpdateBarButtonItem.Caption = "Actualizar"
        Me.UpdateBarButtonItem.Id = 15
        Me.UpdateBarButtonItem.ImageOptions.LargeImageIndex = 20
        Me.UpdateBarButtonItem.Name = "UpdateBarButtonItem"
        ToolTipTitleItem15.Text = "Actualizar"
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = "Mediante este botón podrá actualizar nuevamente la información con la base de dat" &
    "os."
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "EjemploSoft"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem10)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.UpdateBarButtonItem.SuperTip = SuperToolTip8
        '
        'SignDocumentBarButtonItem
        '
        Me.SignDocumentBarButtonItem.Caption = "Firmar Documento"
        Me.SignDocumentBarButtonItem.Id = 16
        Me.SignDocumentBarButtonItem.ImageOptions.LargeImageIndex = 21
        Me.SignDocumentBarButtonItem.Name = "SignDocumentBarButtonItem"
        ToolTipTitleItem17.Text = "Firmar Documento"
        ToolTipItem11.LeftIndent = 6
        ToolTipItem11.Text = "Permite agregarle una firma al documento."
        ToolTipTitleItem18.LeftIndent = 6
        ToolTipTitleItem18.Text = "EjemploSoft"
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        SuperToolTip9.Items.Add(ToolTipItem11)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip9.Items.Add(ToolTipTitleItem18)
        Me.SignDocumentBarButtonItem.SuperTip = SuperToolTip9
        Me.SignDocumentBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'FirmasPorLoteBarButtonItem
        '
        Me.FirmasPorLoteBarButtonItem.Caption = "Firmas Por Lote"
        Me.FirmasPorLoteBarButtonItem.Id = 25
        Me.FirmasPorLoteBarButtonItem.ImageOptions.LargeImageIndex = 27
        Me.FirmasPorLoteBarButtonItem.Name = "FirmasPorLoteBarButtonItem"
        ToolTipTitleItem19.Text = "Firmas Por Lote"
        ToolTipItem12.LeftIndent = 6
        ToolTipItem12.Text = "Permite crear y firmar lotes de firmas."
        ToolTipTitleItem20.LeftIndent = 6
        ToolTipTitleItem20.Text = "EjemploSoft"
        SuperToolTip10.Items.Add(ToolTipTitleItem19)
        SuperToolTip10.Items.Add(ToolTipItem12)
        SuperToolTip10.Items.Add(ToolTipSeparatorItem10)
        SuperToolTip10.Items.Add(ToolTipTitleItem20)
        Me.FirmasPorLoteBarButtonItem.SuperTip = SuperToolTip10
        Me.FirmasPorLoteBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'CancelBarButtonItem
        '
        Me.CancelBarButtonItem.Caption = "Cancelar Firma"
        Me.CancelBarButtonItem.Id = 17
        Me.CancelBarButtonItem.ImageOptions.LargeImageIndex = 23
        Me.CancelBarButtonItem.Name = "CancelBarButtonItem"
        ToolTipTitleItem21.Text = "Cancelar Firma"
        ToolTipItem13.LeftIndent = 6
        ToolTipItem13.Text = "Permite cancelar la firma del documento."
        ToolTipTitleItem22.LeftIndent = 6
        ToolTipTitleItem22.Text = "EjemploSoft"
        SuperToolTip11.Items.Add(ToolTipTitleItem21)
        SuperToolTip11.Items.Add(ToolTipItem13)
        SuperToolTip11.Items.Add(ToolTipSeparatorItem11)
        SuperToolTip11.Items.Add(ToolTipTitleItem22)
        Me.CancelBarButtonItem.SuperTip = SuperToolTip11
        Me.CancelBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'DescartarBarButtonItem
        '
        Me.DescartarBarButtonItem.Caption = "Descartar Documento"
        Me.DescartarBarButtonItem.Id = 18
        Me.DescartarBarButtonItem.ImageOptions.LargeImageIndex = 22
        Me.DescartarBarButtonItem.Name = "DescartarBarButtonItem"
        ToolTipTitleItem23.Text = "Descartar Documento"
        ToolTipItem14.LeftIndent = 6
        ToolTipItem14.Text = "Permite descartar un documento (Se excluye del ciclo de firmas)."
        ToolTipTitleItem24.LeftIndent = 6
        ToolTipTitleItem24.Text = "EjemploSoft"
        SuperToolTip12.Items.Add(ToolTipTitleItem23)
        SuperToolTip12.Items.Add(ToolTipItem14)
        SuperToolTip12.Items.Add(ToolTipSeparatorItem12)
        SuperToolTip12.Items.Add(ToolTipTitleItem24)
        Me.DescartarBarButtonItem.SuperTip = SuperToolTip12
        Me.DescartarBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'AnticiparFirmaBarButtonItem
        '
        Me.AnticiparFirmaBarButtonItem.Caption = "Anticipar Firma"
        Me.AnticiparFirmaBarButtonItem.Id = 32
        Me.AnticiparFirmaBarButtonItem.ImageOptions.LargeImageIndex = 35
        Me.AnticiparFirmaBarButtonItem.Name = "AnticiparFirmaBarButtonItem"
        ToolTipTitleItem25.Text = "Anticipar Firma"
        ToolTipItem15.LeftIndent = 6
        ToolTipItem15.Text = "Permite firmar documentos e indicar el Orden/Paso de firma destino del documento." &
    ""
        ToolTipTitleItem26.LeftIndent = 6
        ToolTipTitleItem26.Text = "EjemploSoft"
        SuperToolTip13.Items.Add(ToolTipTitleItem25)
        SuperToolTip13.Items.Add(ToolTipItem15)
        SuperToolTip13.Items.Add(ToolTipSeparatorItem13)
        SuperToolTip13.Items.Add(ToolTipTitleItem26)
        Me.AnticiparFirmaBarButtonItem.SuperTip = SuperToolTip13
        Me.AnticiparFirmaBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'DevolverBarButtonItem
        '
        Me.DevolverBarButtonItem.Caption = "Devolver Documento"
        Me.DevolverBarButtonItem.Id = 30
        Me.DevolverBarButtonItem.ImageOptions.LargeImageIndex = 33
        Me.DevolverBarButtonItem.Name = "DevolverBarButtonItem"
        ToolTipTitleItem27.Text = "Devolver Documento"
        ToolTipItem16.LeftIndent = 6
        ToolTipItem16.Text = "Permite devolver un documento a un Orden/Paso de firma anterior."
        ToolTipTitleItem28.LeftIndent = 6
        ToolTipTitleItem28.Text = "EjemploSoft"
        SuperToolTip14.Items.Add(ToolTipTitleItem27)
        SuperToolTip14.Items.Add(ToolTipItem16)
        SuperToolTip14.Items.Add(ToolTipSeparatorItem14)
        SuperToolTip14.Items.Add(ToolTipTitleItem28)
        Me.DevolverBarButtonItem.SuperTip = SuperToolTip14
        Me.DevolverBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'SustituirBarButtonItem
        '
        Me.SustituirBarButtonItem.Caption = "Sustituir Documento"
        Me.SustituirBarButtonItem.Id = 31
        Me.SustituirBarButtonItem.ImageOptions.LargeImageIndex = 34
        Me.SustituirBarButtonItem.Name = "SustituirBarButtonItem"
        Me.SustituirBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'TerminarCicloBarButtonItem
        '
        Me.TerminarCicloBarButtonItem.Caption = "Terminar Ciclo"
        Me.TerminarCicloBarButtonItem.Id = 20
        Me.TerminarCicloBarButtonItem.ImageOptions.LargeImageIndex = 7
        Me.TerminarCicloBarButtonItem.Name = "TerminarCicloBarButtonItem"
        ToolTipTitleItem29.Text = "Terminar Ciclo"
        ToolTipItem17.LeftIndent = 6
        ToolTipItem17.Text = "Permite terminar el documento en el ciclo de firmas, usando el procedimiento conf" &
    "igurado previamente."
        ToolTipTitleItem30.LeftIndent = 6
        ToolTipTitleItem30.Text = "EjemploSoft"
        SuperToolTip15.Items.Add(ToolTipTitleItem29)
        SuperToolTip15.Items.Add(ToolTipItem17)
        SuperToolTip15.Items.Add(ToolTipSeparatorItem15)
        SuperToolTip15.Items.Add(ToolTipTitleItem30)
        Me.TerminarCicloBarButtonItem.SuperTip = SuperToolTip15
        Me.TerminarCicloBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'DigitalizadorRibbonPageGroup
        '
        Me.DigitalizadorRibbonPageGroup.ItemLinks.Add(Me.AgregarDoctoBarButtonItem)
        Me.DigitalizadorRibbonPageGroup.Name = "DigitalizadorRibbonPageGroup"
        Me.DigitalizadorRibbonPageGroup.Text = "Digitalizador"
        Me.DigitalizadorRibbonPageGroup.Visible = False
        '
        'AgregarDoctoBarButtonItem
        '
        Me.AgregarDoctoBarButtonItem.Caption = "Digitalización"
        Me.AgregarDoctoBarButtonItem.Id = 26
        Me.AgregarDoctoBarButtonItem.ImageOptions.LargeImageIndex = 31
        Me.AgregarDoctoBarButtonItem.Name = "AgregarDoctoBarButtonItem"
        ToolTipTitleItem31.Text = "Digitalizador"
        ToolTipItem18.LeftIndent = 6
        ToolTipItem18.Text = "Permite Agregar,Eliminar y Visualizar archivos adjuntos al registro seleccionado." &
    ""
        ToolTipTitleItem32.LeftIndent = 6
        ToolTipTitleItem32.Text = "EjemploSoft"
        SuperToolTip16.Items.Add(ToolTipTitleItem31)
        SuperToolTip16.Items.Add(ToolTipItem18)
        SuperToolTip16.Items.Add(ToolTipSeparatorItem16)
        SuperToolTip16.Items.Add(ToolTipTitleItem32)
        Me.AgregarDoctoBarButtonItem.SuperTip = SuperToolTip16
        '
        'SeguimientoRibbonPageGroup
        '
        Me.SeguimientoRibbonPageGroup.ItemLinks.Add(Me.RegistrarLlamadaBarButtonItem)
        Me.SeguimientoRibbonPageGroup.ItemLinks.Add(Me.CalendarizarSeguimientoBarButtonItem)
        Me.SeguimientoRibbonPageGroup.ItemLinks.Add(Me.HistoralSeguimientosBarButtonItem)
        Me.SeguimientoRibbonPageGroup.Name = "SeguimientoRibbonPageGroup"
        Me.SeguimientoRibbonPageGroup.Text = "Seguimiento"
        '
        'RegistrarLlamadaBarButtonItem
        '
        Me.RegistrarLlamadaBarButtonItem.Caption = "Registrar Llamada"
        Me.RegistrarLlamadaBarButtonItem.Id = 21
        Me.RegistrarLlamadaBarButtonItem.ImageOptions.LargeImageIndex = 26
        Me.RegistrarLlamadaBarButtonItem.Name = "RegistrarLlamadaBarButtonItem"
        ToolTipTitleItem33.Text = "Registrar Llamada"
        ToolTipItem19.LeftIndent = 6
        ToolTipItem19.Text = "Registra una llamada realizada."
        ToolTipTitleItem34.LeftIndent = 6
        ToolTipTitleItem34.Text = "EjemploSoft"
        SuperToolTip17.Items.Add(ToolTipTitleItem33)
        SuperToolTip17.Items.Add(ToolTipItem19)
        SuperToolTip17.Items.Add(ToolTipSeparatorItem17)
        SuperToolTip17.Items.Add(ToolTipTitleItem34)
        Me.RegistrarLlamadaBarButtonItem.SuperTip = SuperToolTip17
        '
        'CalendarizarSeguimientoBarButtonItem
        '
        Me.CalendarizarSeguimientoBarButtonItem.Caption = "Calendarizar Seguimiento"
        Me.CalendarizarSeguimientoBarButtonItem.Id = 22
        Me.CalendarizarSeguimientoBarButtonItem.ImageOptions.LargeImageIndex = 24
        Me.CalendarizarSeguimientoBarButtonItem.Name = "CalendarizarSeguimientoBarButtonItem"
        ToolTipTitleItem35.Text = "Calendarizar Seguimiento"
        ToolTipItem20.LeftIndent = 6
        ToolTipItem20.Text = "Calendariza una actividad de seguimiento al documento actualmente seleccionado."
        ToolTipTitleItem36.LeftIndent = 6
        ToolTipTitleItem36.Text = "EjemploSoft"
        SuperToolTip18.Items.Add(ToolTipTitleItem35)
        SuperToolTip18.Items.Add(ToolTipItem20)
        SuperToolTip18.Items.Add(ToolTipSeparatorItem18)
        SuperToolTip18.Items.Add(ToolTipTitleItem36)
        Me.CalendarizarSeguimientoBarButtonItem.SuperTip = SuperToolTip18
        '
        'HistoralSeguimientosBarButtonItem
        '
        Me.HistoralSeguimientosBarButtonItem.Caption = "Historial de Seguimientos"
        Me.HistoralSeguimientosBarButtonItem.Id = 23
        Me.HistoralSeguimientosBarButtonItem.ImageOptions.LargeImageIndex = 25
        Me.HistoralSeguimientosBarButtonItem.Name = "HistoralSeguimientosBarButtonItem"
        ToolTipTitleItem37.Text = "Historial de Seguimientos"
        ToolTipItem21.LeftIndent = 6
        ToolTipItem21.Text = "Muestra una pantalla con el historial de los seguimientos registrados al document" &
    "o seleccionado."
        ToolTipTitleItem38.LeftIndent = 6
        ToolTipTitleItem38.Text = "EjemploSoft"
        SuperToolTip19.Items.Add(ToolTipTitleItem37)
        SuperToolTip19.Items.Add(ToolTipItem21)
        SuperToolTip19.Items.Add(ToolTipSeparatorItem19)
        SuperToolTip19.Items.Add(ToolTipTitleItem38)
        Me.HistoralSeguimientosBarButtonItem.SuperTip = SuperToolTip19
        '
        'ProcessesRibbonPageGroup
        '
        Me.ProcessesRibbonPageGroup.Name = "ProcessesRibbonPageGroup"
        Me.ProcessesRibbonPageGroup.Text = "Procesos"
        '
        'ToolsRibbonPageGroup
        '
        Me.ToolsRibbonPageGroup.ItemLinks.Add(Me.PrintPreviewBarButtonItem)
        Me.ToolsRibbonPageGroup.ItemLinks.Add(Me.ExportExcelBarButtonItem)
        Me.ToolsRibbonPageGroup.ItemLinks.Add(Me.SendEmailBarButtonItem)
        Me.ToolsRibbonPageGroup.ItemLinks.Add(Me.NotaBarButtonItem)
        Me.ToolsRibbonPageGroup.Name = "ToolsRibbonPageGroup"
        Me.ToolsRibbonPageGroup.Text = "Herramientas"
        '
        'PrintPreviewBarButtonItem
        '
        Me.PrintPreviewBarButtonItem.Caption = "Vista Preliminar"
        Me.PrintPreviewBarButtonItem.Description = "Observa una vista preliminar de la vista actual"
        Me.PrintPreviewBarButtonItem.Id = 9
        Me.PrintPreviewBarButtonItem.ImageOptions.LargeImageIndex = 17
        Me.PrintPreviewBarButtonItem.Name = "PrintPreviewBarButtonItem"
        ToolTipTitleItem39.Text = "Vista Preliminar"
        ToolTipItem22.LeftIndent = 6
        ToolTipItem22.Text = "Observa una vista preliminar del subconjunto."
        ToolTipTitleItem40.LeftIndent = 6
        ToolTipTitleItem40.Text = "EjemploSoft"
        SuperToolTip20.Items.Add(ToolTipTitleItem39)
        SuperToolTip20.Items.Add(ToolTipItem22)
        SuperToolTip20.Items.Add(ToolTipSeparatorItem20)
        SuperToolTip20.Items.Add(ToolTipTitleItem40)
        Me.PrintPreviewBarButtonItem.SuperTip = SuperToolTip20
        '
        'ExportExcelBarButtonItem
        '
        Me.ExportExcelBarButtonItem.Caption = "Exportar a Excel"
        Me.ExportExcelBarButtonItem.Description = "Exporta la vista actual del subconjunto a un archivo de excel."
        Me.ExportExcelBarButtonItem.Id = 10
        Me.ExportExcelBarButtonItem.ImageOptions.LargeImageIndex = 16
        Me.ExportExcelBarButtonItem.Name = "ExportExcelBarButtonItem"
        ToolTipTitleItem41.Text = "Exportar a Excel"
        ToolTipItem23.LeftIndent = 6
        ToolTipItem23.Text = "Exporta la vista actual del subconjunto a un archivo de excel."
        ToolTipTitleItem42.LeftIndent = 6
        ToolTipTitleItem42.Text = "EjemploSoft"
        SuperToolTip21.Items.Add(ToolTipTitleItem41)
        SuperToolTip21.Items.Add(ToolTipItem23)
        SuperToolTip21.Items.Add(ToolTipSeparatorItem21)
        SuperToolTip21.Items.Add(ToolTipTitleItem42)
        Me.ExportExcelBarButtonItem.SuperTip = SuperToolTip21
        '
        'SendEmailBarButtonItem
        '
        Me.SendEmailBarButtonItem.Caption = "Enviar Correo"
        Me.SendEmailBarButtonItem.Description = "Envia un correo al registro especificado"
        Me.SendEmailBarButtonItem.Id = 11
        Me.SendEmailBarButtonItem.ImageOptions.LargeImageIndex = 8
        Me.SendEmailBarButtonItem.Name = "SendEmailBarButtonItem"
        ToolTipTitleItem43.Text = "Enviar Correo"
        ToolTipItem24.LeftIndent = 6
        ToolTipItem24.Text = "Envia un correo al registro especificado"
        ToolTipTitleItem44.LeftIndent = 6
        ToolTipTitleItem44.Text = "EjemploSoft"
        SuperToolTip22.Items.Add(ToolTipTitleItem43)
        SuperToolTip22.Items.Add(ToolTipItem24)
        SuperToolTip22.Items.Add(ToolTipSeparatorItem22)
        SuperToolTip22.Items.Add(ToolTipTitleItem44)
        Me.SendEmailBarButtonItem.SuperTip = SuperToolTip22
        '
        'NotaBarButtonItem
        '
        Me.NotaBarButtonItem.Caption = "Notas"
        Me.NotaBarButtonItem.Id = 29
        Me.NotaBarButtonItem.ImageOptions.LargeImageIndex = 32
        Me.NotaBarButtonItem.Name = "NotaBarButtonItem"
        Me.NotaBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'FirmaXLoteBarButtonItem
        '
        Me.FirmaXLoteBarButtonItem.Caption = "Firmas por Lote"
        Me.FirmaXLoteBarButtonItem.Id = 24
        Me.FirmaXLoteBarButtonItem.ImageOptions.LargeImageIndex = 27
        Me.FirmaXLoteBarButtonItem.Name = "FirmaXLoteBarButtonItem"
        '
        'SplashScreenManager1
        '
        Me.SplashScreenManager1.ClosingDelay = 500
        '
        'xEBC560013
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(780, 579)
        Me.Name = "xEBC560013"
        Me.Text = "NOMBRE DEL SUBCONJUNTO"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.ClientPanel.PerformLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DetSubSetGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubsetGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubSetGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgressRepositoryItemProgressBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SelectAllRepositoryItemCheckEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
