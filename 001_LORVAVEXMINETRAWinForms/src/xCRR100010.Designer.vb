#Region "IMPORTS"
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
#End Region
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xCRR100010
    Inherits MinetraGeneralXtraForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xCRR100010))
        Dim ReplicateBarLargeButtonItem_SuperToolTip As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim HotelBarEditItem_SuperToolTip As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem10 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim InitialDateBarEditItem_SuperToolTip As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem11 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim FinalDateBarEditItem_SuperToolTip As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem12 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem12 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SearchBarButtonItem_SuperToolTip As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem13 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem13 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.components = New System.ComponentModel.Container()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.GeneralDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.GeneralBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.TopToolsBar = New DevExpress.XtraBars.Bar()
        Me.PrintPreviewBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.ExportExcelBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.ReplicateBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.ExitBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.TopMenuBar = New DevExpress.XtraBars.Bar()
        Me.FormTitleBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.FilterBar = New DevExpress.XtraBars.Bar()
        Me.HotelBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.HotelRepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.InitialDateBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.InitialDateRepositoryItemDateEdit = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.FinalDateBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.FinalDateRepositoryItemDateEdit = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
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
        Me.ReplicationReportGridControl = New DevExpress.XtraGrid.GridControl()
        Me.ReplicationReportGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.IdGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.HotelNameGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ProcessDateGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CommentsGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.HasErrorGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.EstatusIconGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.HasErrorRepositoryItemCheckEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HotelRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InitialDateRepositoryItemDateEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InitialDateRepositoryItemDateEdit.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FinalDateRepositoryItemDateEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FinalDateRepositoryItemDateEdit.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgressRepositoryItemProgressBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SelectAllRepositoryItemCheckEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReplicationReportGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReplicationReportGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HasErrorRepositoryItemCheckEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusMinetraXtraStatusBar
        '
        Me.StatusMinetraXtraStatusBar.Version = "9.0.21022.8"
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
        Me.LargeImageCollection.Images.SetKeyName(16, "Table Refresh.png")
        Me.LargeImageCollection.Images.SetKeyName(17, "ExcelIcon64.png")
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
        Me.GeneralBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.FormNameBarStaticItem, Me.VersionBarStaticItem, Me.UserNameBarStaticItem, Me.ProgressBarEditItem, Me.BarLargeButtonItem1, Me.SearchBarButtonItem, Me.FormTitleBarStaticItem, Me.HotelBarEditItem, Me.InitialDateBarEditItem, Me.FinalDateBarEditItem, Me.ExportExcelBarLargeButtonItem, Me.PrintPreviewBarLargeButtonItem, Me.ExitBarLargeButtonItem, Me.ReplicateBarLargeButtonItem})
        Me.GeneralBarManager.LargeImages = Me.LargeImageCollection
        Me.GeneralBarManager.MainMenu = Me.TopMenuBar
        Me.GeneralBarManager.MaxItemId = 45
        Me.GeneralBarManager.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ProgressRepositoryItemProgressBar, Me.SelectAllRepositoryItemCheckEdit, Me.RepositoryItemTextEdit1, Me.RepositoryItemTextEdit2, Me.RepositoryItemTextEdit3, Me.RepositoryItemTextEdit4, Me.RepositoryItemTextEdit5, Me.RepositoryItemTextEdit6, Me.HotelRepositoryItemLookUpEdit, Me.InitialDateRepositoryItemDateEdit, Me.FinalDateRepositoryItemDateEdit})
        '
        'TopToolsBar
        '
        Me.TopToolsBar.BarName = "Tools"
        Me.TopToolsBar.DockCol = 0
        Me.TopToolsBar.DockRow = 1
        Me.TopToolsBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.TopToolsBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.PrintPreviewBarLargeButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ExportExcelBarLargeButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ReplicateBarLargeButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.ExitBarLargeButtonItem)})
        Me.TopToolsBar.OptionsBar.AllowQuickCustomization = False
        Me.TopToolsBar.OptionsBar.DrawDragBorder = False
        Me.TopToolsBar.OptionsBar.MultiLine = True
        Me.TopToolsBar.OptionsBar.UseWholeRow = True
        Me.TopToolsBar.Text = "Tools"
        '
        'PrintPreviewBarLargeButtonItem
        '
        Me.PrintPreviewBarLargeButtonItem.Caption = "Preeliminar"
        Me.PrintPreviewBarLargeButtonItem.Id = 42
        Me.PrintPreviewBarLargeButtonItem.LargeImageIndex = 13
        Me.PrintPreviewBarLargeButtonItem.Name = "PrintPreviewBarLargeButtonItem"
        '
        'ExportExcelBarLargeButtonItem
        '
        Me.ExportExcelBarLargeButtonItem.Caption = "Exportar"
        Me.ExportExcelBarLargeButtonItem.Id = 41
        Me.ExportExcelBarLargeButtonItem.LargeImageIndex = 17
        Me.ExportExcelBarLargeButtonItem.Name = "ExportExcelBarLargeButtonItem"
        '
        'ReplicateBarLargeButtonItem
        '
        Me.ReplicateBarLargeButtonItem.Caption = "Replicar"
        Me.ReplicateBarLargeButtonItem.Id = 44
        Me.ReplicateBarLargeButtonItem.LargeImageIndex = 16
        Me.ReplicateBarLargeButtonItem.Name = "ReplicateBarLargeButtonItem"
        ToolTipTitleItem9.Text = "Replicar"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Busca los dias faltantes en el rango de fechas seleccionado y envia a replicar cu" & _
    "alquier dia faltante."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Larkfield Software"
        ReplicateBarLargeButtonItem_SuperToolTip.Items.Add(ToolTipTitleItem9)
        ReplicateBarLargeButtonItem_SuperToolTip.Items.Add(ToolTipItem9)
        ReplicateBarLargeButtonItem_SuperToolTip.Items.Add(ToolTipSeparatorItem9)
        ReplicateBarLargeButtonItem_SuperToolTip.Items.Add(ToolTipTitleItem10)
        Me.ReplicateBarLargeButtonItem.SuperTip = ReplicateBarLargeButtonItem_SuperToolTip
        '
        'ExitBarLargeButtonItem
        '
        Me.ExitBarLargeButtonItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.ExitBarLargeButtonItem.Caption = "Salir"
        Me.ExitBarLargeButtonItem.Id = 43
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
        Me.FormTitleBarStaticItem.Caption = "REPORTE DE REPLICAS DESDE EL FRONT OFFICE"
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
        Me.FilterBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.HotelBarEditItem), New DevExpress.XtraBars.LinkPersistInfo(Me.InitialDateBarEditItem), New DevExpress.XtraBars.LinkPersistInfo(Me.FinalDateBarEditItem), New DevExpress.XtraBars.LinkPersistInfo(Me.SearchBarButtonItem)})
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
        ToolTipTitleItem11.Text = "Hotel"
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = "Selecciona el hotel del cual requiere obtener las empresas nacionales que manejan" & _
    "."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "Larkfield Software"
        HotelBarEditItem_SuperToolTip.Items.Add(ToolTipTitleItem11)
        HotelBarEditItem_SuperToolTip.Items.Add(ToolTipItem10)
        HotelBarEditItem_SuperToolTip.Items.Add(ToolTipSeparatorItem10)
        HotelBarEditItem_SuperToolTip.Items.Add(ToolTipTitleItem12)
        Me.HotelBarEditItem.SuperTip = HotelBarEditItem_SuperToolTip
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
        'InitialDateBarEditItem
        '
        Me.InitialDateBarEditItem.Caption = "Fecha Inicial:"
        Me.InitialDateBarEditItem.Edit = Me.InitialDateRepositoryItemDateEdit
        Me.InitialDateBarEditItem.Id = 39
        Me.InitialDateBarEditItem.Name = "InitialDateBarEditItem"
        Me.InitialDateBarEditItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem13.Text = "Fecha inicial"
        ToolTipItem11.LeftIndent = 6
        ToolTipItem11.Text = "Especifica la fecha inicial en la cual quiere traer el reporte de replicas del ho" & _
    "tel especificado."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "Larkfield Software"
        InitialDateBarEditItem_SuperToolTip.Items.Add(ToolTipTitleItem13)
        InitialDateBarEditItem_SuperToolTip.Items.Add(ToolTipItem11)
        InitialDateBarEditItem_SuperToolTip.Items.Add(ToolTipSeparatorItem11)
        InitialDateBarEditItem_SuperToolTip.Items.Add(ToolTipTitleItem14)
        Me.InitialDateBarEditItem.SuperTip = InitialDateBarEditItem_SuperToolTip
        Me.InitialDateBarEditItem.Width = 100
        '
        'InitialDateRepositoryItemDateEdit
        '
        Me.InitialDateRepositoryItemDateEdit.AutoHeight = False
        Me.InitialDateRepositoryItemDateEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.InitialDateRepositoryItemDateEdit.Name = "InitialDateRepositoryItemDateEdit"
        Me.InitialDateRepositoryItemDateEdit.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        '
        'FinalDateBarEditItem
        '
        Me.FinalDateBarEditItem.Caption = "FinalDate"
        Me.FinalDateBarEditItem.Edit = Me.FinalDateRepositoryItemDateEdit
        Me.FinalDateBarEditItem.Id = 40
        Me.FinalDateBarEditItem.Name = "FinalDateBarEditItem"
        Me.FinalDateBarEditItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem15.Text = "Fecha final"
        ToolTipItem12.LeftIndent = 6
        ToolTipItem12.Text = "Especifique la fecha final para definir el rango de fechas del cual quiere obten" & _
    "er el reporte de replicas del hotel especificado."
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "Larkfield Software"
        FinalDateBarEditItem_SuperToolTip.Items.Add(ToolTipTitleItem15)
        FinalDateBarEditItem_SuperToolTip.Items.Add(ToolTipItem12)
        FinalDateBarEditItem_SuperToolTip.Items.Add(ToolTipSeparatorItem12)
        FinalDateBarEditItem_SuperToolTip.Items.Add(ToolTipTitleItem16)
        Me.FinalDateBarEditItem.SuperTip = FinalDateBarEditItem_SuperToolTip
        Me.FinalDateBarEditItem.Width = 100
        '
        'FinalDateRepositoryItemDateEdit
        '
        Me.FinalDateRepositoryItemDateEdit.AutoHeight = False
        Me.FinalDateRepositoryItemDateEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.FinalDateRepositoryItemDateEdit.Name = "FinalDateRepositoryItemDateEdit"
        Me.FinalDateRepositoryItemDateEdit.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        '
        'SearchBarButtonItem
        '
        Me.SearchBarButtonItem.Caption = "Buscar"
        Me.SearchBarButtonItem.Id = 27
        Me.SearchBarButtonItem.ImageIndex = 3
        Me.SearchBarButtonItem.Name = "SearchBarButtonItem"
        Me.SearchBarButtonItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem17.Text = "Buscar una empresa"
        ToolTipItem13.LeftIndent = 6
        ToolTipItem13.Text = "Llena alguno de los parámetros para establecer un filtro de busqueda de empresas" & _
    "."
        ToolTipTitleItem18.LeftIndent = 6
        ToolTipTitleItem18.Text = "Larkfield Software"
        SearchBarButtonItem_SuperToolTip.Items.Add(ToolTipTitleItem17)
        SearchBarButtonItem_SuperToolTip.Items.Add(ToolTipItem13)
        SearchBarButtonItem_SuperToolTip.Items.Add(ToolTipSeparatorItem13)
        SearchBarButtonItem_SuperToolTip.Items.Add(ToolTipTitleItem18)
        Me.SearchBarButtonItem.SuperTip = SearchBarButtonItem_SuperToolTip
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
        'ReplicationReportGridControl
        '
        Me.ReplicationReportGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReplicationReportGridControl.Location = New System.Drawing.Point(0, 114)
        Me.ReplicationReportGridControl.MainView = Me.ReplicationReportGridView
        Me.ReplicationReportGridControl.MenuManager = Me.GeneralBarManager
        Me.ReplicationReportGridControl.Name = "ReplicationReportGridControl"
        Me.ReplicationReportGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.HasErrorRepositoryItemCheckEdit})
        Me.ReplicationReportGridControl.Size = New System.Drawing.Size(774, 403)
        Me.ReplicationReportGridControl.TabIndex = 6
        Me.ReplicationReportGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ReplicationReportGridView})
        '
        'ReplicationReportGridView
        '
        Me.ReplicationReportGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.IdGridColumn, Me.HotelNameGridColumn, Me.ProcessDateGridColumn, Me.CommentsGridColumn, Me.HasErrorGridColumn, Me.EstatusIconGridColumn})
        Me.ReplicationReportGridView.GridControl = Me.ReplicationReportGridControl
        Me.ReplicationReportGridView.GroupPanelText = "Arrastra una columna aqui para agrupar en base a esa columna"
        Me.ReplicationReportGridView.Name = "ReplicationReportGridView"
        Me.ReplicationReportGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.ReplicationReportGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.ReplicationReportGridView.OptionsBehavior.Editable = False
        Me.ReplicationReportGridView.OptionsView.ColumnAutoWidth = False
        '
        'IdGridColumn
        '
        Me.IdGridColumn.Caption = "Id"
        Me.IdGridColumn.FieldName = "num_doc"
        Me.IdGridColumn.Name = "IdGridColumn"
        Me.IdGridColumn.OptionsColumn.AllowEdit = False
        Me.IdGridColumn.OptionsColumn.AllowFocus = False
        Me.IdGridColumn.OptionsColumn.ReadOnly = True
        Me.IdGridColumn.Visible = True
        Me.IdGridColumn.VisibleIndex = 0
        Me.IdGridColumn.Width = 50
        '
        'HotelNameGridColumn
        '
        Me.HotelNameGridColumn.Caption = "Hotel"
        Me.HotelNameGridColumn.FieldName = "name"
        Me.HotelNameGridColumn.Name = "HotelNameGridColumn"
        Me.HotelNameGridColumn.OptionsColumn.AllowEdit = False
        Me.HotelNameGridColumn.OptionsColumn.AllowFocus = False
        Me.HotelNameGridColumn.OptionsColumn.ReadOnly = True
        Me.HotelNameGridColumn.Visible = True
        Me.HotelNameGridColumn.VisibleIndex = 1
        Me.HotelNameGridColumn.Width = 161
        '
        'ProcessDateGridColumn
        '
        Me.ProcessDateGridColumn.Caption = "Fecha"
        Me.ProcessDateGridColumn.DisplayFormat.FormatString = "G"
        Me.ProcessDateGridColumn.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ProcessDateGridColumn.FieldName = "processdate"
        Me.ProcessDateGridColumn.Name = "ProcessDateGridColumn"
        Me.ProcessDateGridColumn.OptionsColumn.AllowEdit = False
        Me.ProcessDateGridColumn.OptionsColumn.AllowFocus = False
        Me.ProcessDateGridColumn.OptionsColumn.ReadOnly = True
        Me.ProcessDateGridColumn.Visible = True
        Me.ProcessDateGridColumn.VisibleIndex = 2
        Me.ProcessDateGridColumn.Width = 126
        '
        'CommentsGridColumn
        '
        Me.CommentsGridColumn.Caption = "Comentarios"
        Me.CommentsGridColumn.FieldName = "comment"
        Me.CommentsGridColumn.Name = "CommentsGridColumn"
        Me.CommentsGridColumn.OptionsColumn.AllowEdit = False
        Me.CommentsGridColumn.OptionsColumn.AllowFocus = False
        Me.CommentsGridColumn.OptionsColumn.ReadOnly = True
        Me.CommentsGridColumn.Visible = True
        Me.CommentsGridColumn.VisibleIndex = 3
        Me.CommentsGridColumn.Width = 325
        '
        'HasErrorGridColumn
        '
        Me.HasErrorGridColumn.Caption = "Estatus"
        Me.HasErrorGridColumn.FieldName = "haserror"
        Me.HasErrorGridColumn.Name = "HasErrorGridColumn"
        Me.HasErrorGridColumn.OptionsColumn.AllowEdit = False
        Me.HasErrorGridColumn.OptionsColumn.AllowFocus = False
        Me.HasErrorGridColumn.OptionsColumn.ReadOnly = True
        '
        'EstatusIconGridColumn
        '
        Me.EstatusIconGridColumn.Caption = "Estatus"
        Me.EstatusIconGridColumn.ColumnEdit = Me.HasErrorRepositoryItemCheckEdit
        Me.EstatusIconGridColumn.FieldName = "GridColumn1"
        Me.EstatusIconGridColumn.Name = "EstatusIconGridColumn"
        Me.EstatusIconGridColumn.ToolTip = "Indica el estado de la réplica"
        Me.EstatusIconGridColumn.UnboundExpression = "Iif([haserror]  ==  0,  true, false)"
        Me.EstatusIconGridColumn.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        Me.EstatusIconGridColumn.Visible = True
        Me.EstatusIconGridColumn.VisibleIndex = 4
        '
        'HasErrorRepositoryItemCheckEdit
        '
        Me.HasErrorRepositoryItemCheckEdit.AllowFocused = False
        Me.HasErrorRepositoryItemCheckEdit.AutoHeight = False
        Me.HasErrorRepositoryItemCheckEdit.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style16
        Me.HasErrorRepositoryItemCheckEdit.Name = "HasErrorRepositoryItemCheckEdit"
        Me.HasErrorRepositoryItemCheckEdit.PictureChecked = CType(resources.GetObject("HasErrorRepositoryItemCheckEdit.PictureChecked"), System.Drawing.Image)
        Me.HasErrorRepositoryItemCheckEdit.PictureUnchecked = CType(resources.GetObject("HasErrorRepositoryItemCheckEdit.PictureUnchecked"), System.Drawing.Image)
        Me.HasErrorRepositoryItemCheckEdit.ReadOnly = True
        '
        'xCRR100010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(774, 544)
        Me.Controls.Add(Me.ReplicationReportGridControl)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "xCRR100010"
        Me.Controls.SetChildIndex(Me.barDockControlTop, 0)
        Me.Controls.SetChildIndex(Me.barDockControlBottom, 0)
        Me.Controls.SetChildIndex(Me.barDockControlRight, 0)
        Me.Controls.SetChildIndex(Me.barDockControlLeft, 0)
        Me.Controls.SetChildIndex(Me.StatusMinetraXtraStatusBar, 0)
        Me.Controls.SetChildIndex(Me.ReplicationReportGridControl, 0)
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HotelRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InitialDateRepositoryItemDateEdit.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InitialDateRepositoryItemDateEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FinalDateRepositoryItemDateEdit.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FinalDateRepositoryItemDateEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgressRepositoryItemProgressBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SelectAllRepositoryItemCheckEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReplicationReportGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReplicationReportGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HasErrorRepositoryItemCheckEdit, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents ReplicationReportGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents ReplicationReportGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents InitialDateBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents InitialDateRepositoryItemDateEdit As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents FinalDateBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents FinalDateRepositoryItemDateEdit As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents IdGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents HotelNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ProcessDateGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CommentsGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents HasErrorGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents HasErrorRepositoryItemCheckEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents ExportExcelBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents PrintPreviewBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents ExitBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents EstatusIconGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ReplicateBarLargeButtonItem As BarLargeButtonItem
End Class
