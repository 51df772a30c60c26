<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xCRR110010
    Inherits LORVAVEX.MINETRA.WinForms.MinetraGeneralXtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xCRR110010))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.components = New System.ComponentModel.Container()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.GeneralDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.GeneralBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.TopToolsBar = New DevExpress.XtraBars.Bar()
        Me.PrintPreviewBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.ExportExcelBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.ExitBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.TopMenuBar = New DevExpress.XtraBars.Bar()
        Me.FormTitleBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.FilterBar = New DevExpress.XtraBars.Bar()
        Me.HotelBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.HotelRepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.CloseDateBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.InitialDateRepositoryItemDateEdit = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.SearchBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.SmallImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.FormNameBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.VersionBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.UserNameBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.ProgressBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.ProgressRepositoryItemProgressBar = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.BarLargeButtonItem1 = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.SelectAllRepositoryItemCheckEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemTextEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemTextEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemTextEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemTextEdit5 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemTextEdit6 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.FinalDateRepositoryItemDateEdit = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.TypTabRepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.StatsReportGridControl = New DevExpress.XtraGrid.GridControl()
        Me.StatsReportBandedGridView = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView()
        Me.GeneralGridBand = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.GrupalBandedGridColumn = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.HotelBandedGridColumn = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GroupBandedGridColumn = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.ClaveBandedGridColumn = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.ExecutivegridBand = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.ExecutiveBandedGridColumn = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.DaygridBand = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.LlegadasBandedGridColumn = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.HabitacionesBandedGridColumn = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.PaxBandedGridColumn = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.TarifaDiaBandedGridColumn = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.TarifaPromedioBandedGridColumn = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.PorOcupBandedGridColumn = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridBand2 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.EntraMesBandedGridColumn = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.CtosMesBandedGridColumn = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.NoPerMesBandedGridColumn = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.TarifaMesBandedGridColumn = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.TarPromMesBandedGridColumn = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.PorOcupMesBandedGridColumn = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.CtosProDiaBandedGridColumn = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.CtosProMesBandedGridColumn = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HotelRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InitialDateRepositoryItemDateEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InitialDateRepositoryItemDateEdit.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgressRepositoryItemProgressBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SelectAllRepositoryItemCheckEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FinalDateRepositoryItemDateEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FinalDateRepositoryItemDateEdit.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TypTabRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatsReportGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatsReportBandedGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusMinetraXtraStatusBar
        '
        Me.StatusMinetraXtraStatusBar.Version = "10.0.30319.1"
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
        Me.LargeImageCollection.Images.SetKeyName(8, "Save Check.png")
        Me.LargeImageCollection.Images.SetKeyName(9, "Security.png")
        Me.LargeImageCollection.Images.SetKeyName(10, "Security Delete.png")
        Me.LargeImageCollection.Images.SetKeyName(11, "lock_32.png")
        Me.LargeImageCollection.Images.SetKeyName(12, "unlock_32.png")
        Me.LargeImageCollection.Images.SetKeyName(13, "Printer Search.png")
        Me.LargeImageCollection.Images.SetKeyName(14, "Bank 2 Edit 1.png")
        Me.LargeImageCollection.Images.SetKeyName(15, "excelicon.png")
        '
        'GeneralDefaultLookAndFeel
        '
        Me.GeneralDefaultLookAndFeel.LookAndFeel.SkinName = "DevExpress Style"
        '
        'GeneralBarManager
        '
        Me.GeneralBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.TopToolsBar, Me.TopMenuBar, Me.FilterBar})
        Me.GeneralBarManager.Categories.AddRange(New DevExpress.XtraBars.BarManagerCategory() {New DevExpress.XtraBars.BarManagerCategory("Main", New System.Guid("430bf02b-bc96-4c31-bd8e-85b0ddf38315"))})
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlTop)
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlBottom)
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlLeft)
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlRight)
        Me.GeneralBarManager.Form = Me
        Me.GeneralBarManager.Images = Me.SmallImageCollection
        Me.GeneralBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.FormNameBarStaticItem, Me.VersionBarStaticItem, Me.UserNameBarStaticItem, Me.ProgressBarEditItem, Me.BarLargeButtonItem1, Me.SearchBarButtonItem, Me.FormTitleBarStaticItem, Me.HotelBarEditItem, Me.CloseDateBarEditItem, Me.ExportExcelBarLargeButtonItem, Me.PrintPreviewBarLargeButtonItem, Me.ExitBarLargeButtonItem})
        Me.GeneralBarManager.LargeImages = Me.LargeImageCollection
        Me.GeneralBarManager.MainMenu = Me.TopMenuBar
        Me.GeneralBarManager.MaxItemId = 45
        Me.GeneralBarManager.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ProgressRepositoryItemProgressBar, Me.SelectAllRepositoryItemCheckEdit, Me.RepositoryItemTextEdit1, Me.RepositoryItemTextEdit2, Me.RepositoryItemTextEdit3, Me.RepositoryItemTextEdit4, Me.RepositoryItemTextEdit5, Me.RepositoryItemTextEdit6, Me.HotelRepositoryItemLookUpEdit, Me.InitialDateRepositoryItemDateEdit, Me.FinalDateRepositoryItemDateEdit, Me.TypTabRepositoryItemLookUpEdit})
        '
        'TopToolsBar
        '
        Me.TopToolsBar.BarName = "Tools"
        Me.TopToolsBar.DockCol = 0
        Me.TopToolsBar.DockRow = 1
        Me.TopToolsBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.TopToolsBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.PrintPreviewBarLargeButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ExportExcelBarLargeButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ExitBarLargeButtonItem)})
        Me.TopToolsBar.OptionsBar.AllowQuickCustomization = False
        Me.TopToolsBar.OptionsBar.DrawDragBorder = False
        Me.TopToolsBar.OptionsBar.MultiLine = True
        Me.TopToolsBar.OptionsBar.UseWholeRow = True
        Me.TopToolsBar.Text = "Tools"
        '
        'PrintPreviewBarLargeButtonItem
        '
        Me.PrintPreviewBarLargeButtonItem.Caption = "Vista Preeliminar"
        Me.PrintPreviewBarLargeButtonItem.Id = 43
        Me.PrintPreviewBarLargeButtonItem.LargeImageIndex = 13
        Me.PrintPreviewBarLargeButtonItem.Name = "PrintPreviewBarLargeButtonItem"
        '
        'ExportExcelBarLargeButtonItem
        '
        Me.ExportExcelBarLargeButtonItem.Caption = "Exportar Excel"
        Me.ExportExcelBarLargeButtonItem.Id = 42
        Me.ExportExcelBarLargeButtonItem.LargeImageIndex = 15
        Me.ExportExcelBarLargeButtonItem.Name = "ExportExcelBarLargeButtonItem"
        '
        'ExitBarLargeButtonItem
        '
        Me.ExitBarLargeButtonItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.ExitBarLargeButtonItem.Caption = "Salir"
        Me.ExitBarLargeButtonItem.Id = 44
        Me.ExitBarLargeButtonItem.LargeImageIndex = 0
        Me.ExitBarLargeButtonItem.Name = "ExitBarLargeButtonItem"
        '
        'TopMenuBar
        '
        Me.TopMenuBar.BarName = "Main menu"
        Me.TopMenuBar.DockCol = 0
        Me.TopMenuBar.DockRow = 0
        Me.TopMenuBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.TopMenuBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.FormTitleBarStaticItem)})
        Me.TopMenuBar.OptionsBar.AllowQuickCustomization = False
        Me.TopMenuBar.OptionsBar.DrawDragBorder = False
        Me.TopMenuBar.OptionsBar.MultiLine = True
        Me.TopMenuBar.OptionsBar.UseWholeRow = True
        Me.TopMenuBar.Text = "Main menu"
        '
        'FormTitleBarStaticItem
        '
        Me.FormTitleBarStaticItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.FormTitleBarStaticItem.Caption = "REPORTE DE ESTADISTICAS"
        Me.FormTitleBarStaticItem.Id = 34
        Me.FormTitleBarStaticItem.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormTitleBarStaticItem.ItemAppearance.Normal.Options.UseFont = True
        Me.FormTitleBarStaticItem.Name = "FormTitleBarStaticItem"
        Me.FormTitleBarStaticItem.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'FilterBar
        '
        Me.FilterBar.BarName = "FilterBar"
        Me.FilterBar.DockCol = 0
        Me.FilterBar.DockRow = 2
        Me.FilterBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.FilterBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.HotelBarEditItem), New DevExpress.XtraBars.LinkPersistInfo(Me.CloseDateBarEditItem), New DevExpress.XtraBars.LinkPersistInfo(Me.SearchBarButtonItem)})
        Me.FilterBar.OptionsBar.DrawDragBorder = False
        Me.FilterBar.OptionsBar.MultiLine = True
        Me.FilterBar.OptionsBar.UseWholeRow = True
        Me.FilterBar.Text = "FilterBar"
        '
        'HotelBarEditItem
        '
        Me.HotelBarEditItem.Caption = "Hotel:"
        Me.HotelBarEditItem.Description = "Hotel"
        Me.HotelBarEditItem.Edit = Me.HotelRepositoryItemLookUpEdit
        Me.HotelBarEditItem.Id = 38
        Me.HotelBarEditItem.Name = "HotelBarEditItem"
        Me.HotelBarEditItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem1.Text = "Hotel"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Selecciona el hotel del cual requiere obtener las empresas nacionales que manejan" & _
    "."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.HotelBarEditItem.SuperTip = SuperToolTip1
        Me.HotelBarEditItem.Width = 200
        '
        'HotelRepositoryItemLookUpEdit
        '
        Me.HotelRepositoryItemLookUpEdit.AutoHeight = False
        Me.HotelRepositoryItemLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.HotelRepositoryItemLookUpEdit.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", 200, "Hotel")})
        Me.HotelRepositoryItemLookUpEdit.Name = "HotelRepositoryItemLookUpEdit"
        Me.HotelRepositoryItemLookUpEdit.NullText = "[Selecciona un hotel]"
        '
        'CloseDateBarEditItem
        '
        Me.CloseDateBarEditItem.Caption = "Fecha Corte:"
        Me.CloseDateBarEditItem.Edit = Me.InitialDateRepositoryItemDateEdit
        Me.CloseDateBarEditItem.Id = 39
        Me.CloseDateBarEditItem.Name = "CloseDateBarEditItem"
        Me.CloseDateBarEditItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem3.Text = "Fecha inicial"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Especifica la fecha inicial en la cual quiere traer el reporte de replicas del ho" & _
    "tel especificado."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.CloseDateBarEditItem.SuperTip = SuperToolTip2
        Me.CloseDateBarEditItem.Width = 100
        '
        'InitialDateRepositoryItemDateEdit
        '
        Me.InitialDateRepositoryItemDateEdit.AutoHeight = False
        Me.InitialDateRepositoryItemDateEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.InitialDateRepositoryItemDateEdit.Name = "InitialDateRepositoryItemDateEdit"
        Me.InitialDateRepositoryItemDateEdit.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        '
        'SearchBarButtonItem
        '
        Me.SearchBarButtonItem.Caption = "Buscar"
        Me.SearchBarButtonItem.Id = 27
        Me.SearchBarButtonItem.ImageIndex = 3
        Me.SearchBarButtonItem.Name = "SearchBarButtonItem"
        Me.SearchBarButtonItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem5.Text = "Buscar una empresa"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Llena alguno de los parámetros para establecer un filtro de busqueda de empresas." & _
    ""
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.SearchBarButtonItem.SuperTip = SuperToolTip3
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(774, 114)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 544)
        Me.barDockControlBottom.Size = New System.Drawing.Size(774, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 114)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 430)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(774, 114)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 430)
        '
        'SmallImageCollection
        '
        Me.SmallImageCollection.ImageStream = CType(resources.GetObject("SmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.SmallImageCollection.Images.SetKeyName(0, "win_32_hot.png")
        Me.SmallImageCollection.Images.SetKeyName(1, "user_32_hot.png")
        Me.SmallImageCollection.Images.SetKeyName(2, "inf_32.png")
        Me.SmallImageCollection.Images.SetKeyName(3, "zoom_16.png")
        '
        'FormNameBarStaticItem
        '
        Me.FormNameBarStaticItem.Caption = "FormName"
        Me.FormNameBarStaticItem.Description = "Nombre de la forma"
        Me.FormNameBarStaticItem.Id = 0
        Me.FormNameBarStaticItem.ImageIndex = 0
        Me.FormNameBarStaticItem.ImageIndexDisabled = 0
        Me.FormNameBarStaticItem.Name = "FormNameBarStaticItem"
        Me.FormNameBarStaticItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.FormNameBarStaticItem.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'VersionBarStaticItem
        '
        Me.VersionBarStaticItem.Caption = "Version"
        Me.VersionBarStaticItem.Description = "Numero de version del programa"
        Me.VersionBarStaticItem.Id = 1
        Me.VersionBarStaticItem.Name = "VersionBarStaticItem"
        Me.VersionBarStaticItem.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'UserNameBarStaticItem
        '
        Me.UserNameBarStaticItem.Caption = "UserName"
        Me.UserNameBarStaticItem.Description = "Nombre del usuario"
        Me.UserNameBarStaticItem.Id = 2
        Me.UserNameBarStaticItem.ImageIndex = 1
        Me.UserNameBarStaticItem.ItemAppearance.Normal.Options.UseImage = True
        Me.UserNameBarStaticItem.Name = "UserNameBarStaticItem"
        Me.UserNameBarStaticItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.UserNameBarStaticItem.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'ProgressBarEditItem
        '
        Me.ProgressBarEditItem.Caption = "ProgramProgress"
        Me.ProgressBarEditItem.Description = "Progreso del programa"
        Me.ProgressBarEditItem.Edit = Me.ProgressRepositoryItemProgressBar
        Me.ProgressBarEditItem.Id = 5
        Me.ProgressBarEditItem.Name = "ProgressBarEditItem"
        Me.ProgressBarEditItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Me.ProgressBarEditItem.Width = 100
        '
        'ProgressRepositoryItemProgressBar
        '
        Me.ProgressRepositoryItemProgressBar.Name = "ProgressRepositoryItemProgressBar"
        '
        'BarLargeButtonItem1
        '
        Me.BarLargeButtonItem1.Caption = "Prueba"
        Me.BarLargeButtonItem1.Id = 9
        Me.BarLargeButtonItem1.LargeImageIndex = 0
        Me.BarLargeButtonItem1.Name = "BarLargeButtonItem1"
        '
        'SelectAllRepositoryItemCheckEdit
        '
        Me.SelectAllRepositoryItemCheckEdit.AutoHeight = False
        Me.SelectAllRepositoryItemCheckEdit.DisplayValueUnchecked = "Seleccionar todos"
        Me.SelectAllRepositoryItemCheckEdit.Name = "SelectAllRepositoryItemCheckEdit"
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'RepositoryItemTextEdit2
        '
        Me.RepositoryItemTextEdit2.AutoHeight = False
        Me.RepositoryItemTextEdit2.Name = "RepositoryItemTextEdit2"
        '
        'RepositoryItemTextEdit3
        '
        Me.RepositoryItemTextEdit3.AutoHeight = False
        Me.RepositoryItemTextEdit3.Name = "RepositoryItemTextEdit3"
        '
        'RepositoryItemTextEdit4
        '
        Me.RepositoryItemTextEdit4.AutoHeight = False
        Me.RepositoryItemTextEdit4.Name = "RepositoryItemTextEdit4"
        '
        'RepositoryItemTextEdit5
        '
        Me.RepositoryItemTextEdit5.AutoHeight = False
        Me.RepositoryItemTextEdit5.Name = "RepositoryItemTextEdit5"
        '
        'RepositoryItemTextEdit6
        '
        Me.RepositoryItemTextEdit6.AutoHeight = False
        Me.RepositoryItemTextEdit6.Name = "RepositoryItemTextEdit6"
        '
        'FinalDateRepositoryItemDateEdit
        '
        Me.FinalDateRepositoryItemDateEdit.AutoHeight = False
        Me.FinalDateRepositoryItemDateEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.FinalDateRepositoryItemDateEdit.Name = "FinalDateRepositoryItemDateEdit"
        Me.FinalDateRepositoryItemDateEdit.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        '
        'TypTabRepositoryItemLookUpEdit
        '
        Me.TypTabRepositoryItemLookUpEdit.AutoHeight = False
        Me.TypTabRepositoryItemLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TypTabRepositoryItemLookUpEdit.Name = "TypTabRepositoryItemLookUpEdit"
        Me.TypTabRepositoryItemLookUpEdit.NullText = "[Seleccione la estadistica]"
        '
        'StatsReportGridControl
        '
        Me.StatsReportGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StatsReportGridControl.Location = New System.Drawing.Point(0, 114)
        Me.StatsReportGridControl.MainView = Me.StatsReportBandedGridView
        Me.StatsReportGridControl.MenuManager = Me.GeneralBarManager
        Me.StatsReportGridControl.Name = "StatsReportGridControl"
        Me.StatsReportGridControl.Size = New System.Drawing.Size(774, 403)
        Me.StatsReportGridControl.TabIndex = 5
        Me.StatsReportGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.StatsReportBandedGridView, Me.GridView2})
        '
        'StatsReportBandedGridView
        '
        Me.StatsReportBandedGridView.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.GeneralGridBand, Me.ExecutivegridBand, Me.DaygridBand, Me.GridBand2})
        Me.StatsReportBandedGridView.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.GrupalBandedGridColumn, Me.HotelBandedGridColumn, Me.GroupBandedGridColumn, Me.ClaveBandedGridColumn, Me.ExecutiveBandedGridColumn, Me.LlegadasBandedGridColumn, Me.HabitacionesBandedGridColumn, Me.PaxBandedGridColumn, Me.TarifaDiaBandedGridColumn, Me.TarifaPromedioBandedGridColumn, Me.CtosProDiaBandedGridColumn, Me.PorOcupBandedGridColumn, Me.EntraMesBandedGridColumn, Me.CtosMesBandedGridColumn, Me.NoPerMesBandedGridColumn, Me.TarifaMesBandedGridColumn, Me.TarPromMesBandedGridColumn, Me.CtosProMesBandedGridColumn, Me.PorOcupMesBandedGridColumn})
        Me.StatsReportBandedGridView.GridControl = Me.StatsReportGridControl
        Me.StatsReportBandedGridView.GroupPanelText = "Selecciona y arrastra una columna aqui para agrupar los datos en base a esa colum" & _
    "na"
        Me.StatsReportBandedGridView.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "CtosDia", Me.HabitacionesBandedGridColumn, ""), New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "EntraDia", Me.LlegadasBandedGridColumn, ""), New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "NoPerdia", Me.PaxBandedGridColumn, ""), New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "CtosProDia", Me.CtosProDiaBandedGridColumn, ""), New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "TarifaDia", Me.TarifaDiaBandedGridColumn, "{0:c2}"), New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "EntraMes", Me.EntraMesBandedGridColumn, ""), New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "CtosMes", Me.CtosMesBandedGridColumn, ""), New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "NoPerMes", Me.NoPerMesBandedGridColumn, ""), New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "TarifaMes", Me.TarifaMesBandedGridColumn, "{0:c2}"), New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, "CtosProMes", Me.CtosProMesBandedGridColumn, "")})
        Me.StatsReportBandedGridView.Name = "StatsReportBandedGridView"
        Me.StatsReportBandedGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.StatsReportBandedGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.StatsReportBandedGridView.OptionsBehavior.Editable = False
        Me.StatsReportBandedGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.StatsReportBandedGridView.OptionsView.ColumnAutoWidth = False
        Me.StatsReportBandedGridView.OptionsView.ShowFooter = True
        '
        'GeneralGridBand
        '
        Me.GeneralGridBand.Columns.Add(Me.GrupalBandedGridColumn)
        Me.GeneralGridBand.Columns.Add(Me.HotelBandedGridColumn)
        Me.GeneralGridBand.Columns.Add(Me.GroupBandedGridColumn)
        Me.GeneralGridBand.Columns.Add(Me.ClaveBandedGridColumn)
        Me.GeneralGridBand.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
        Me.GeneralGridBand.Name = "GeneralGridBand"
        Me.GeneralGridBand.ToolTip = "Datos generales"
        Me.GeneralGridBand.Width = 621
        '
        'GrupalBandedGridColumn
        '
        Me.GrupalBandedGridColumn.Caption = "Grupal"
        Me.GrupalBandedGridColumn.FieldName = "Grupal"
        Me.GrupalBandedGridColumn.Name = "GrupalBandedGridColumn"
        Me.GrupalBandedGridColumn.OptionsColumn.AllowEdit = False
        Me.GrupalBandedGridColumn.OptionsColumn.AllowFocus = False
        Me.GrupalBandedGridColumn.OptionsColumn.ReadOnly = True
        Me.GrupalBandedGridColumn.ToolTip = "Agrupamiento"
        '
        'HotelBandedGridColumn
        '
        Me.HotelBandedGridColumn.Caption = "Hotel"
        Me.HotelBandedGridColumn.FieldName = "Name"
        Me.HotelBandedGridColumn.Name = "HotelBandedGridColumn"
        Me.HotelBandedGridColumn.OptionsColumn.AllowEdit = False
        Me.HotelBandedGridColumn.OptionsColumn.AllowFocus = False
        Me.HotelBandedGridColumn.OptionsColumn.ReadOnly = True
        Me.HotelBandedGridColumn.Visible = True
        Me.HotelBandedGridColumn.Width = 163
        '
        'GroupBandedGridColumn
        '
        Me.GroupBandedGridColumn.Caption = "Grupo"
        Me.GroupBandedGridColumn.FieldName = "NombreComercial"
        Me.GroupBandedGridColumn.Name = "GroupBandedGridColumn"
        Me.GroupBandedGridColumn.OptionsColumn.AllowEdit = False
        Me.GroupBandedGridColumn.OptionsColumn.AllowFocus = False
        Me.GroupBandedGridColumn.OptionsColumn.ReadOnly = True
        Me.GroupBandedGridColumn.Visible = True
        Me.GroupBandedGridColumn.Width = 158
        '
        'ClaveBandedGridColumn
        '
        Me.ClaveBandedGridColumn.Caption = "Clave"
        Me.ClaveBandedGridColumn.FieldName = "Clave"
        Me.ClaveBandedGridColumn.Name = "ClaveBandedGridColumn"
        Me.ClaveBandedGridColumn.OptionsColumn.AllowEdit = False
        Me.ClaveBandedGridColumn.OptionsColumn.AllowFocus = False
        Me.ClaveBandedGridColumn.OptionsColumn.ReadOnly = True
        Me.ClaveBandedGridColumn.ToolTip = "Clave de la empresa"
        Me.ClaveBandedGridColumn.Visible = True
        Me.ClaveBandedGridColumn.Width = 300
        '
        'ExecutivegridBand
        '
        Me.ExecutivegridBand.Columns.Add(Me.ExecutiveBandedGridColumn)
        Me.ExecutivegridBand.Name = "ExecutivegridBand"
        Me.ExecutivegridBand.Width = 128
        '
        'ExecutiveBandedGridColumn
        '
        Me.ExecutiveBandedGridColumn.Caption = "Ejecutivo"
        Me.ExecutiveBandedGridColumn.FieldName = "nombrepw"
        Me.ExecutiveBandedGridColumn.Name = "ExecutiveBandedGridColumn"
        Me.ExecutiveBandedGridColumn.OptionsColumn.AllowEdit = False
        Me.ExecutiveBandedGridColumn.OptionsColumn.AllowFocus = False
        Me.ExecutiveBandedGridColumn.OptionsColumn.ReadOnly = True
        Me.ExecutiveBandedGridColumn.Visible = True
        Me.ExecutiveBandedGridColumn.Width = 128
        '
        'DaygridBand
        '
        Me.DaygridBand.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.DaygridBand.AppearanceHeader.Options.UseFont = True
        Me.DaygridBand.AppearanceHeader.Options.UseTextOptions = True
        Me.DaygridBand.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.DaygridBand.Caption = "Dia"
        Me.DaygridBand.Columns.Add(Me.LlegadasBandedGridColumn)
        Me.DaygridBand.Columns.Add(Me.HabitacionesBandedGridColumn)
        Me.DaygridBand.Columns.Add(Me.PaxBandedGridColumn)
        Me.DaygridBand.Columns.Add(Me.TarifaDiaBandedGridColumn)
        Me.DaygridBand.Columns.Add(Me.TarifaPromedioBandedGridColumn)
        Me.DaygridBand.Columns.Add(Me.PorOcupBandedGridColumn)
        Me.DaygridBand.Name = "DaygridBand"
        Me.DaygridBand.ToolTip = "Datos del dia"
        Me.DaygridBand.Width = 355
        '
        'LlegadasBandedGridColumn
        '
        Me.LlegadasBandedGridColumn.Caption = "Ll."
        Me.LlegadasBandedGridColumn.FieldName = "EntraDia"
        Me.LlegadasBandedGridColumn.Name = "LlegadasBandedGridColumn"
        Me.LlegadasBandedGridColumn.OptionsColumn.AllowEdit = False
        Me.LlegadasBandedGridColumn.OptionsColumn.AllowFocus = False
        Me.LlegadasBandedGridColumn.OptionsColumn.ReadOnly = True
        Me.LlegadasBandedGridColumn.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.LlegadasBandedGridColumn.ToolTip = "Llegadas de la empresa"
        Me.LlegadasBandedGridColumn.Visible = True
        Me.LlegadasBandedGridColumn.Width = 50
        '
        'HabitacionesBandedGridColumn
        '
        Me.HabitacionesBandedGridColumn.Caption = "Habs"
        Me.HabitacionesBandedGridColumn.FieldName = "CtosDia"
        Me.HabitacionesBandedGridColumn.Name = "HabitacionesBandedGridColumn"
        Me.HabitacionesBandedGridColumn.OptionsColumn.AllowEdit = False
        Me.HabitacionesBandedGridColumn.OptionsColumn.AllowFocus = False
        Me.HabitacionesBandedGridColumn.OptionsColumn.ReadOnly = True
        Me.HabitacionesBandedGridColumn.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.HabitacionesBandedGridColumn.ToolTip = "Habitaciones"
        Me.HabitacionesBandedGridColumn.Visible = True
        Me.HabitacionesBandedGridColumn.Width = 50
        '
        'PaxBandedGridColumn
        '
        Me.PaxBandedGridColumn.Caption = "Pax"
        Me.PaxBandedGridColumn.FieldName = "NoPerdia"
        Me.PaxBandedGridColumn.Name = "PaxBandedGridColumn"
        Me.PaxBandedGridColumn.OptionsColumn.AllowEdit = False
        Me.PaxBandedGridColumn.OptionsColumn.AllowFocus = False
        Me.PaxBandedGridColumn.OptionsColumn.ReadOnly = True
        Me.PaxBandedGridColumn.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.PaxBandedGridColumn.ToolTip = "Paxes"
        Me.PaxBandedGridColumn.Visible = True
        Me.PaxBandedGridColumn.Width = 50
        '
        'TarifaDiaBandedGridColumn
        '
        Me.TarifaDiaBandedGridColumn.Caption = "Ing. Netos"
        Me.TarifaDiaBandedGridColumn.DisplayFormat.FormatString = "{0:c2}"
        Me.TarifaDiaBandedGridColumn.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.TarifaDiaBandedGridColumn.FieldName = "TarifaDia"
        Me.TarifaDiaBandedGridColumn.Name = "TarifaDiaBandedGridColumn"
        Me.TarifaDiaBandedGridColumn.OptionsColumn.AllowEdit = False
        Me.TarifaDiaBandedGridColumn.OptionsColumn.AllowFocus = False
        Me.TarifaDiaBandedGridColumn.OptionsColumn.ReadOnly = True
        Me.TarifaDiaBandedGridColumn.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "TarifaDia", "{0:c2}")})
        Me.TarifaDiaBandedGridColumn.ToolTip = "Ingresos Netos"
        Me.TarifaDiaBandedGridColumn.Visible = True
        '
        'TarifaPromedioBandedGridColumn
        '
        Me.TarifaPromedioBandedGridColumn.Caption = "Tar. Prom."
        Me.TarifaPromedioBandedGridColumn.DisplayFormat.FormatString = "{0:c2}"
        Me.TarifaPromedioBandedGridColumn.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.TarifaPromedioBandedGridColumn.FieldName = "TarifaPromedioBandedGridColumn"
        Me.TarifaPromedioBandedGridColumn.Name = "TarifaPromedioBandedGridColumn"
        Me.TarifaPromedioBandedGridColumn.OptionsColumn.AllowEdit = False
        Me.TarifaPromedioBandedGridColumn.OptionsColumn.AllowFocus = False
        Me.TarifaPromedioBandedGridColumn.OptionsColumn.ReadOnly = True
        Me.TarifaPromedioBandedGridColumn.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Average, "TarifaPromedioBandedGridColumn", "{0:c2}")})
        Me.TarifaPromedioBandedGridColumn.ToolTip = "Tarifa Promedio"
        Me.TarifaPromedioBandedGridColumn.UnboundExpression = "Iif([CtosDia] > 0,  [TarifaDia] / [CtosDia], 0)"
        Me.TarifaPromedioBandedGridColumn.UnboundType = DevExpress.Data.UnboundColumnType.[Decimal]
        Me.TarifaPromedioBandedGridColumn.Visible = True
        '
        'PorOcupBandedGridColumn
        '
        Me.PorOcupBandedGridColumn.Caption = "% Oc."
        Me.PorOcupBandedGridColumn.DisplayFormat.FormatString = "{0:n1}"
        Me.PorOcupBandedGridColumn.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.PorOcupBandedGridColumn.FieldName = "PorOcupBandedGridColumn"
        Me.PorOcupBandedGridColumn.Name = "PorOcupBandedGridColumn"
        Me.PorOcupBandedGridColumn.OptionsColumn.AllowEdit = False
        Me.PorOcupBandedGridColumn.OptionsColumn.AllowFocus = False
        Me.PorOcupBandedGridColumn.OptionsColumn.ReadOnly = True
        Me.PorOcupBandedGridColumn.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "PorOcupBandedGridColumn", "{0:n1}")})
        Me.PorOcupBandedGridColumn.ToolTip = "% de ocupación"
        Me.PorOcupBandedGridColumn.UnboundExpression = "Iif([CtosProDia] > 0, [CtosDia] / [CtosProDia] * 100, 0)"
        Me.PorOcupBandedGridColumn.UnboundType = DevExpress.Data.UnboundColumnType.[Decimal]
        Me.PorOcupBandedGridColumn.Visible = True
        Me.PorOcupBandedGridColumn.Width = 55
        '
        'GridBand2
        '
        Me.GridBand2.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.GridBand2.AppearanceHeader.Options.UseFont = True
        Me.GridBand2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand2.Caption = "Mes"
        Me.GridBand2.Columns.Add(Me.EntraMesBandedGridColumn)
        Me.GridBand2.Columns.Add(Me.CtosMesBandedGridColumn)
        Me.GridBand2.Columns.Add(Me.NoPerMesBandedGridColumn)
        Me.GridBand2.Columns.Add(Me.TarifaMesBandedGridColumn)
        Me.GridBand2.Columns.Add(Me.TarPromMesBandedGridColumn)
        Me.GridBand2.Columns.Add(Me.PorOcupMesBandedGridColumn)
        Me.GridBand2.Name = "GridBand2"
        Me.GridBand2.Width = 355
        '
        'EntraMesBandedGridColumn
        '
        Me.EntraMesBandedGridColumn.Caption = "Lleg."
        Me.EntraMesBandedGridColumn.FieldName = "EntraMes"
        Me.EntraMesBandedGridColumn.Name = "EntraMesBandedGridColumn"
        Me.EntraMesBandedGridColumn.OptionsColumn.AllowEdit = False
        Me.EntraMesBandedGridColumn.OptionsColumn.AllowFocus = False
        Me.EntraMesBandedGridColumn.OptionsColumn.ReadOnly = True
        Me.EntraMesBandedGridColumn.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.EntraMesBandedGridColumn.ToolTip = "Llegadas del mes"
        Me.EntraMesBandedGridColumn.Visible = True
        Me.EntraMesBandedGridColumn.Width = 50
        '
        'CtosMesBandedGridColumn
        '
        Me.CtosMesBandedGridColumn.Caption = "Habs."
        Me.CtosMesBandedGridColumn.FieldName = "CtosMes"
        Me.CtosMesBandedGridColumn.Name = "CtosMesBandedGridColumn"
        Me.CtosMesBandedGridColumn.OptionsColumn.AllowEdit = False
        Me.CtosMesBandedGridColumn.OptionsColumn.AllowFocus = False
        Me.CtosMesBandedGridColumn.OptionsColumn.ReadOnly = True
        Me.CtosMesBandedGridColumn.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.CtosMesBandedGridColumn.ToolTip = "Habitaciones del mes"
        Me.CtosMesBandedGridColumn.Visible = True
        Me.CtosMesBandedGridColumn.Width = 50
        '
        'NoPerMesBandedGridColumn
        '
        Me.NoPerMesBandedGridColumn.Caption = "Pax."
        Me.NoPerMesBandedGridColumn.FieldName = "NoPerMes"
        Me.NoPerMesBandedGridColumn.Name = "NoPerMesBandedGridColumn"
        Me.NoPerMesBandedGridColumn.OptionsColumn.AllowEdit = False
        Me.NoPerMesBandedGridColumn.OptionsColumn.AllowFocus = False
        Me.NoPerMesBandedGridColumn.OptionsColumn.ReadOnly = True
        Me.NoPerMesBandedGridColumn.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.NoPerMesBandedGridColumn.ToolTip = "Personas del mes"
        Me.NoPerMesBandedGridColumn.Visible = True
        Me.NoPerMesBandedGridColumn.Width = 50
        '
        'TarifaMesBandedGridColumn
        '
        Me.TarifaMesBandedGridColumn.Caption = "Ing Netos"
        Me.TarifaMesBandedGridColumn.DisplayFormat.FormatString = "{0:c2}"
        Me.TarifaMesBandedGridColumn.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.TarifaMesBandedGridColumn.FieldName = "TarifaMes"
        Me.TarifaMesBandedGridColumn.Name = "TarifaMesBandedGridColumn"
        Me.TarifaMesBandedGridColumn.OptionsColumn.AllowEdit = False
        Me.TarifaMesBandedGridColumn.OptionsColumn.AllowFocus = False
        Me.TarifaMesBandedGridColumn.OptionsColumn.ReadOnly = True
        Me.TarifaMesBandedGridColumn.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "TarifaMes", "{0:c2}")})
        Me.TarifaMesBandedGridColumn.ToolTip = "Ingresos Netos"
        Me.TarifaMesBandedGridColumn.Visible = True
        '
        'TarPromMesBandedGridColumn
        '
        Me.TarPromMesBandedGridColumn.Caption = "Tar. Prom."
        Me.TarPromMesBandedGridColumn.DisplayFormat.FormatString = "{0:c2}"
        Me.TarPromMesBandedGridColumn.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.TarPromMesBandedGridColumn.FieldName = "TarPromMesBandedGridColumn"
        Me.TarPromMesBandedGridColumn.Name = "TarPromMesBandedGridColumn"
        Me.TarPromMesBandedGridColumn.OptionsColumn.AllowEdit = False
        Me.TarPromMesBandedGridColumn.OptionsColumn.AllowFocus = False
        Me.TarPromMesBandedGridColumn.OptionsColumn.ReadOnly = True
        Me.TarPromMesBandedGridColumn.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Average, "TarPromMesBandedGridColumn", "{0:c2}")})
        Me.TarPromMesBandedGridColumn.UnboundExpression = "Iif([CtosMes]  > 0, [TarifaMes] / [CtosMes] , 0)"
        Me.TarPromMesBandedGridColumn.UnboundType = DevExpress.Data.UnboundColumnType.[Decimal]
        Me.TarPromMesBandedGridColumn.Visible = True
        '
        'PorOcupMesBandedGridColumn
        '
        Me.PorOcupMesBandedGridColumn.Caption = "% Oc."
        Me.PorOcupMesBandedGridColumn.DisplayFormat.FormatString = "{0:n1}"
        Me.PorOcupMesBandedGridColumn.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.PorOcupMesBandedGridColumn.FieldName = "PorOcupMesBandedGridColumn"
        Me.PorOcupMesBandedGridColumn.Name = "PorOcupMesBandedGridColumn"
        Me.PorOcupMesBandedGridColumn.OptionsColumn.AllowEdit = False
        Me.PorOcupMesBandedGridColumn.OptionsColumn.AllowFocus = False
        Me.PorOcupMesBandedGridColumn.OptionsColumn.ReadOnly = True
        Me.PorOcupMesBandedGridColumn.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "PorOcupMesBandedGridColumn", "{0:n1}")})
        Me.PorOcupMesBandedGridColumn.ToolTip = "Porcentaje de ocupación del mes"
        Me.PorOcupMesBandedGridColumn.UnboundExpression = "Iif([CtosProMes] > 0, [CtosMes] / [CtosProMes] * 100, 0)"
        Me.PorOcupMesBandedGridColumn.UnboundType = DevExpress.Data.UnboundColumnType.[Decimal]
        Me.PorOcupMesBandedGridColumn.Visible = True
        Me.PorOcupMesBandedGridColumn.Width = 55
        '
        'CtosProDiaBandedGridColumn
        '
        Me.CtosProDiaBandedGridColumn.Caption = "Ctos. Prom. Dia"
        Me.CtosProDiaBandedGridColumn.FieldName = "CtosProDia"
        Me.CtosProDiaBandedGridColumn.Name = "CtosProDiaBandedGridColumn"
        Me.CtosProDiaBandedGridColumn.OptionsColumn.AllowEdit = False
        Me.CtosProDiaBandedGridColumn.OptionsColumn.AllowFocus = False
        Me.CtosProDiaBandedGridColumn.OptionsColumn.ReadOnly = True
        Me.CtosProDiaBandedGridColumn.ToolTip = "Cuartos promedio dia"
        '
        'CtosProMesBandedGridColumn
        '
        Me.CtosProMesBandedGridColumn.Caption = "Ctos. Prom. Mes"
        Me.CtosProMesBandedGridColumn.FieldName = "CtosProMes"
        Me.CtosProMesBandedGridColumn.Name = "CtosProMesBandedGridColumn"
        Me.CtosProMesBandedGridColumn.OptionsColumn.AllowEdit = False
        Me.CtosProMesBandedGridColumn.OptionsColumn.AllowFocus = False
        Me.CtosProMesBandedGridColumn.OptionsColumn.ReadOnly = True
        Me.CtosProMesBandedGridColumn.ToolTip = "Cuarto promedio mes"
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.StatsReportGridControl
        Me.GridView2.Name = "GridView2"
        '
        'xCRR110010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(774, 544)
        Me.Controls.Add(Me.StatsReportGridControl)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "xCRR110010"
        Me.Controls.SetChildIndex(Me.barDockControlTop, 0)
        Me.Controls.SetChildIndex(Me.barDockControlBottom, 0)
        Me.Controls.SetChildIndex(Me.barDockControlRight, 0)
        Me.Controls.SetChildIndex(Me.barDockControlLeft, 0)
        Me.Controls.SetChildIndex(Me.StatusMinetraXtraStatusBar, 0)
        Me.Controls.SetChildIndex(Me.StatsReportGridControl, 0)
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HotelRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InitialDateRepositoryItemDateEdit.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InitialDateRepositoryItemDateEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgressRepositoryItemProgressBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SelectAllRepositoryItemCheckEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FinalDateRepositoryItemDateEdit.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FinalDateRepositoryItemDateEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TypTabRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatsReportGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatsReportBandedGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Public WithEvents GeneralDefaultLookAndFeel As DevExpress.LookAndFeel.DefaultLookAndFeel
    Public WithEvents GeneralBarManager As DevExpress.XtraBars.BarManager
    Public WithEvents TopToolsBar As DevExpress.XtraBars.Bar
    Public WithEvents TopMenuBar As DevExpress.XtraBars.Bar
    Friend WithEvents FormTitleBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents FilterBar As DevExpress.XtraBars.Bar
    Friend WithEvents HotelBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents HotelRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents CloseDateBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents InitialDateRepositoryItemDateEdit As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents FinalDateRepositoryItemDateEdit As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents SearchBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Public WithEvents SmallImageCollection As DevExpress.Utils.ImageCollection
    Public WithEvents FormNameBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public WithEvents VersionBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public WithEvents UserNameBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Public WithEvents ProgressBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents ProgressRepositoryItemProgressBar As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents BarLargeButtonItem1 As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents SelectAllRepositoryItemCheckEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemTextEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemTextEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemTextEdit5 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemTextEdit6 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents TypTabRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents ExportExcelBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents StatsReportGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents StatsReportBandedGridView As DevExpress.XtraGrid.Views.BandedGrid.BandedGridView
    Friend WithEvents GridBand1 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents GrupalBandedGridColumn As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents ClaveBandedGridColumn As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents LlegadasBandedGridColumn As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents HabitacionesBandedGridColumn As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents PaxBandedGridColumn As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents TarifaDiaBandedGridColumn As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents TarifaPromedioBandedGridColumn As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents CtosProDiaBandedGridColumn As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents PorOcupBandedGridColumn As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents EntraMesBandedGridColumn As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents CtosMesBandedGridColumn As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents NoPerMesBandedGridColumn As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents TarifaMesBandedGridColumn As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents TarPromMesBandedGridColumn As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents CtosProMesBandedGridColumn As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents PorOcupMesBandedGridColumn As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents PrintPreviewBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents ExitBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents HotelBandedGridColumn As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents ExecutiveBandedGridColumn As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GroupBandedGridColumn As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
    Friend WithEvents GeneralGridBand As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents ExecutivegridBand As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents DaygridBand As DevExpress.XtraGrid.Views.BandedGrid.GridBand
    Friend WithEvents GridBand2 As DevExpress.XtraGrid.Views.BandedGrid.GridBand
End Class
