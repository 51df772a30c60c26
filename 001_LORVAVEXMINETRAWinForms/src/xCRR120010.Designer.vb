<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xCRR120010
    Inherits LORVAVEX.MINETRA.WinForms.MinetraGeneralXtraForm

    'Form invalida a Dispose para limpiar la lista de componentes.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xCRR120010))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.GeneralBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.TopToolsBar = New DevExpress.XtraBars.Bar()
        Me.PrintPreviewBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.ExportExcelBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.ExitBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.TopMenuBar = New DevExpress.XtraBars.Bar()
        Me.FormTitleBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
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
        Me.ViewReportBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.InitialDateBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemDateEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.FinalDateBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemDateEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.SelectAllRepositoryItemCheckEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemTextEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemTextEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemTextEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemTextEdit5 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemTextEdit6 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.HotelRepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.InitialDateRepositoryItemDateEdit = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.FinalDateRepositoryItemDateEdit = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.TypTabRepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.ClientTreeList = New DevExpress.XtraTreeList.TreeList()
        Me.DescriptionTreeListColumn = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.CodeTreeListColumn = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.RoomsTreeListColumn = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.RoomRevenueTreeListColumn = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.ExecutiveTreeListColumn = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.ExecutiveRepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.FilterLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.ClearSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.ExecutiveLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.NombreComercialTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ViewReportSimpleButton = New DevExpress.XtraEditors.SimpleButton()
        Me.FinalDateDateEdit = New DevExpress.XtraEditors.DateEdit()
        Me.InitialDateDateEdit = New DevExpress.XtraEditors.DateEdit()
        Me.HotelLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.HotelLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.InitialDateLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.FinalDateLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.NombreComercialLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ExecutiveLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GeneralBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgressRepositoryItemProgressBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit1.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit2.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SelectAllRepositoryItemCheckEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HotelRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InitialDateRepositoryItemDateEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InitialDateRepositoryItemDateEdit.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FinalDateRepositoryItemDateEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FinalDateRepositoryItemDateEdit.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TypTabRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientTreeList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExecutiveRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FilterLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FilterLayoutControl.SuspendLayout()
        CType(Me.ExecutiveLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NombreComercialTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FinalDateDateEdit.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FinalDateDateEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InitialDateDateEdit.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InitialDateDateEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HotelLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HotelLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InitialDateLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FinalDateLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NombreComercialLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExecutiveLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'GeneralBarManager
        '
        Me.GeneralBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.TopToolsBar, Me.TopMenuBar})
        Me.GeneralBarManager.Categories.AddRange(New DevExpress.XtraBars.BarManagerCategory() {New DevExpress.XtraBars.BarManagerCategory("Main", New System.Guid("430bf02b-bc96-4c31-bd8e-85b0ddf38315"))})
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlTop)
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlBottom)
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlLeft)
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlRight)
        Me.GeneralBarManager.Form = Me
        Me.GeneralBarManager.Images = Me.SmallImageCollection
        Me.GeneralBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.FormNameBarStaticItem, Me.VersionBarStaticItem, Me.UserNameBarStaticItem, Me.ProgressBarEditItem, Me.BarLargeButtonItem1, Me.ViewReportBarButtonItem, Me.FormTitleBarStaticItem, Me.ExportExcelBarLargeButtonItem, Me.PrintPreviewBarLargeButtonItem, Me.ExitBarLargeButtonItem, Me.InitialDateBarEditItem, Me.FinalDateBarEditItem})
        Me.GeneralBarManager.LargeImages = Me.LargeImageCollection
        Me.GeneralBarManager.MainMenu = Me.TopMenuBar
        Me.GeneralBarManager.MaxItemId = 47
        Me.GeneralBarManager.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ProgressRepositoryItemProgressBar, Me.SelectAllRepositoryItemCheckEdit, Me.RepositoryItemTextEdit1, Me.RepositoryItemTextEdit2, Me.RepositoryItemTextEdit3, Me.RepositoryItemTextEdit4, Me.RepositoryItemTextEdit5, Me.RepositoryItemTextEdit6, Me.HotelRepositoryItemLookUpEdit, Me.InitialDateRepositoryItemDateEdit, Me.FinalDateRepositoryItemDateEdit, Me.TypTabRepositoryItemLookUpEdit, Me.RepositoryItemDateEdit1, Me.RepositoryItemDateEdit2})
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
        Me.FormTitleBarStaticItem.Caption = "REPORTE DE PRODUCCION DE EMPRESAS"
        Me.FormTitleBarStaticItem.Id = 34
        Me.FormTitleBarStaticItem.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormTitleBarStaticItem.ItemAppearance.Normal.Options.UseFont = True
        Me.FormTitleBarStaticItem.Name = "FormTitleBarStaticItem"
        Me.FormTitleBarStaticItem.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(774, 89)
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
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 89)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 455)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(774, 89)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 455)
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
        'ViewReportBarButtonItem
        '
        Me.ViewReportBarButtonItem.Caption = "Ver Reporte"
        Me.ViewReportBarButtonItem.Id = 27
        Me.ViewReportBarButtonItem.ImageIndex = 3
        Me.ViewReportBarButtonItem.Name = "ViewReportBarButtonItem"
        Me.ViewReportBarButtonItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem1.Text = "Buscar una empresa"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Llena alguno de los parámetros para establecer un filtro de busqueda de empresas."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.ViewReportBarButtonItem.SuperTip = SuperToolTip1
        '
        'InitialDateBarEditItem
        '
        Me.InitialDateBarEditItem.Caption = "Fecha Inicial:"
        Me.InitialDateBarEditItem.Edit = Me.RepositoryItemDateEdit1
        Me.InitialDateBarEditItem.Id = 45
        Me.InitialDateBarEditItem.Name = "InitialDateBarEditItem"
        Me.InitialDateBarEditItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.InitialDateBarEditItem.Width = 75
        '
        'RepositoryItemDateEdit1
        '
        Me.RepositoryItemDateEdit1.AutoHeight = False
        Me.RepositoryItemDateEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit1.Name = "RepositoryItemDateEdit1"
        Me.RepositoryItemDateEdit1.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        '
        'FinalDateBarEditItem
        '
        Me.FinalDateBarEditItem.Caption = "Fecha Final:"
        Me.FinalDateBarEditItem.Edit = Me.RepositoryItemDateEdit2
        Me.FinalDateBarEditItem.Id = 46
        Me.FinalDateBarEditItem.Name = "FinalDateBarEditItem"
        Me.FinalDateBarEditItem.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.FinalDateBarEditItem.Width = 75
        '
        'RepositoryItemDateEdit2
        '
        Me.RepositoryItemDateEdit2.AutoHeight = False
        Me.RepositoryItemDateEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit2.Name = "RepositoryItemDateEdit2"
        Me.RepositoryItemDateEdit2.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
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
        'HotelRepositoryItemLookUpEdit
        '
        Me.HotelRepositoryItemLookUpEdit.AutoHeight = False
        Me.HotelRepositoryItemLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.HotelRepositoryItemLookUpEdit.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", 200, "Hotel")})
        Me.HotelRepositoryItemLookUpEdit.Name = "HotelRepositoryItemLookUpEdit"
        Me.HotelRepositoryItemLookUpEdit.NullText = "[Selecciona un hotel]"
        '
        'InitialDateRepositoryItemDateEdit
        '
        Me.InitialDateRepositoryItemDateEdit.AutoHeight = False
        Me.InitialDateRepositoryItemDateEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.InitialDateRepositoryItemDateEdit.Name = "InitialDateRepositoryItemDateEdit"
        Me.InitialDateRepositoryItemDateEdit.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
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
        'ClientTreeList
        '
        Me.ClientTreeList.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.DescriptionTreeListColumn, Me.CodeTreeListColumn, Me.RoomsTreeListColumn, Me.RoomRevenueTreeListColumn, Me.ExecutiveTreeListColumn})
        Me.ClientTreeList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ClientTreeList.KeyFieldName = "Id"
        Me.ClientTreeList.Location = New System.Drawing.Point(0, 163)
        Me.ClientTreeList.Name = "ClientTreeList"
        Me.ClientTreeList.OptionsBehavior.Editable = False
        Me.ClientTreeList.OptionsBehavior.EnableFiltering = True
        Me.ClientTreeList.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.ClientTreeList.OptionsSelection.MultiSelect = True
        Me.ClientTreeList.OptionsView.ShowRowFooterSummary = True
        Me.ClientTreeList.OptionsView.ShowSummaryFooter = True
        Me.ClientTreeList.ParentFieldName = "ParentId"
        Me.ClientTreeList.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ExecutiveRepositoryItemLookUpEdit})
        Me.ClientTreeList.Size = New System.Drawing.Size(774, 354)
        Me.ClientTreeList.TabIndex = 5
        '
        'DescriptionTreeListColumn
        '
        Me.DescriptionTreeListColumn.AllNodesSummary = True
        Me.DescriptionTreeListColumn.Caption = "Empresa"
        Me.DescriptionTreeListColumn.FieldName = "Description"
        Me.DescriptionTreeListColumn.Name = "DescriptionTreeListColumn"
        Me.DescriptionTreeListColumn.OptionsColumn.AllowEdit = False
        Me.DescriptionTreeListColumn.OptionsColumn.AllowFocus = False
        Me.DescriptionTreeListColumn.OptionsColumn.ReadOnly = True
        Me.DescriptionTreeListColumn.RowFooterSummary = DevExpress.XtraTreeList.SummaryItemType.Count
        Me.DescriptionTreeListColumn.RowFooterSummaryStrFormat = "Registros: {0}"
        Me.DescriptionTreeListColumn.SummaryFooter = DevExpress.XtraTreeList.SummaryItemType.Count
        Me.DescriptionTreeListColumn.SummaryFooterStrFormat = "Registros: {0}"
        Me.DescriptionTreeListColumn.Visible = True
        Me.DescriptionTreeListColumn.VisibleIndex = 0
        Me.DescriptionTreeListColumn.Width = 200
        '
        'CodeTreeListColumn
        '
        Me.CodeTreeListColumn.Caption = "Clave"
        Me.CodeTreeListColumn.FieldName = "Code"
        Me.CodeTreeListColumn.Name = "CodeTreeListColumn"
        Me.CodeTreeListColumn.OptionsColumn.AllowEdit = False
        Me.CodeTreeListColumn.OptionsColumn.AllowFocus = False
        Me.CodeTreeListColumn.OptionsColumn.ReadOnly = True
        Me.CodeTreeListColumn.Visible = True
        Me.CodeTreeListColumn.VisibleIndex = 1
        '
        'RoomsTreeListColumn
        '
        Me.RoomsTreeListColumn.AllNodesSummary = True
        Me.RoomsTreeListColumn.Caption = "Cuartos Noche"
        Me.RoomsTreeListColumn.FieldName = "Rooms"
        Me.RoomsTreeListColumn.Name = "RoomsTreeListColumn"
        Me.RoomsTreeListColumn.OptionsColumn.AllowEdit = False
        Me.RoomsTreeListColumn.OptionsColumn.AllowFocus = False
        Me.RoomsTreeListColumn.OptionsColumn.ReadOnly = True
        Me.RoomsTreeListColumn.RowFooterSummary = DevExpress.XtraTreeList.SummaryItemType.Sum
        Me.RoomsTreeListColumn.RowFooterSummaryStrFormat = "{0:n0}"
        Me.RoomsTreeListColumn.SummaryFooter = DevExpress.XtraTreeList.SummaryItemType.Sum
        Me.RoomsTreeListColumn.SummaryFooterStrFormat = "{0:n0}"
        Me.RoomsTreeListColumn.Visible = True
        Me.RoomsTreeListColumn.VisibleIndex = 2
        '
        'RoomRevenueTreeListColumn
        '
        Me.RoomRevenueTreeListColumn.AllNodesSummary = True
        Me.RoomRevenueTreeListColumn.Caption = "Ingresos"
        Me.RoomRevenueTreeListColumn.FieldName = "Rate"
        Me.RoomRevenueTreeListColumn.Format.FormatString = "{0:c2}"
        Me.RoomRevenueTreeListColumn.Format.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RoomRevenueTreeListColumn.Name = "RoomRevenueTreeListColumn"
        Me.RoomRevenueTreeListColumn.OptionsColumn.AllowEdit = False
        Me.RoomRevenueTreeListColumn.OptionsColumn.AllowFocus = False
        Me.RoomRevenueTreeListColumn.OptionsColumn.ReadOnly = True
        Me.RoomRevenueTreeListColumn.RowFooterSummary = DevExpress.XtraTreeList.SummaryItemType.Sum
        Me.RoomRevenueTreeListColumn.RowFooterSummaryStrFormat = "{0:c2}"
        Me.RoomRevenueTreeListColumn.SummaryFooter = DevExpress.XtraTreeList.SummaryItemType.Sum
        Me.RoomRevenueTreeListColumn.SummaryFooterStrFormat = "{0:c2}"
        Me.RoomRevenueTreeListColumn.Visible = True
        Me.RoomRevenueTreeListColumn.VisibleIndex = 3
        '
        'ExecutiveTreeListColumn
        '
        Me.ExecutiveTreeListColumn.Caption = "Ejecutivo"
        Me.ExecutiveTreeListColumn.ColumnEdit = Me.ExecutiveRepositoryItemLookUpEdit
        Me.ExecutiveTreeListColumn.FieldName = "Executive"
        Me.ExecutiveTreeListColumn.Name = "ExecutiveTreeListColumn"
        Me.ExecutiveTreeListColumn.OptionsColumn.AllowEdit = False
        Me.ExecutiveTreeListColumn.OptionsColumn.AllowFocus = False
        Me.ExecutiveTreeListColumn.OptionsColumn.ReadOnly = True
        Me.ExecutiveTreeListColumn.Visible = True
        Me.ExecutiveTreeListColumn.VisibleIndex = 4
        '
        'ExecutiveRepositoryItemLookUpEdit
        '
        Me.ExecutiveRepositoryItemLookUpEdit.AutoHeight = False
        Me.ExecutiveRepositoryItemLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ExecutiveRepositoryItemLookUpEdit.Name = "ExecutiveRepositoryItemLookUpEdit"
        Me.ExecutiveRepositoryItemLookUpEdit.NullText = ""
        '
        'FilterLayoutControl
        '
        Me.FilterLayoutControl.Controls.Add(Me.ClearSimpleButton)
        Me.FilterLayoutControl.Controls.Add(Me.ExecutiveLookUpEdit)
        Me.FilterLayoutControl.Controls.Add(Me.NombreComercialTextEdit)
        Me.FilterLayoutControl.Controls.Add(Me.ViewReportSimpleButton)
        Me.FilterLayoutControl.Controls.Add(Me.FinalDateDateEdit)
        Me.FilterLayoutControl.Controls.Add(Me.InitialDateDateEdit)
        Me.FilterLayoutControl.Controls.Add(Me.HotelLookUpEdit)
        Me.FilterLayoutControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.FilterLayoutControl.Location = New System.Drawing.Point(0, 89)
        Me.FilterLayoutControl.Name = "FilterLayoutControl"
        Me.FilterLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.FilterLayoutControl.Root = Me.LayoutControlGroup1
        Me.FilterLayoutControl.Size = New System.Drawing.Size(774, 74)
        Me.FilterLayoutControl.TabIndex = 6
        Me.FilterLayoutControl.Text = "LayoutControl1"
        '
        'ClearSimpleButton
        '
        Me.ClearSimpleButton.Location = New System.Drawing.Point(693, 38)
        Me.ClearSimpleButton.Name = "ClearSimpleButton"
        Me.ClearSimpleButton.Size = New System.Drawing.Size(69, 22)
        Me.ClearSimpleButton.StyleController = Me.FilterLayoutControl
        Me.ClearSimpleButton.TabIndex = 10
        Me.ClearSimpleButton.Text = "Limpiar"
        '
        'ExecutiveLookUpEdit
        '
        Me.ExecutiveLookUpEdit.Location = New System.Drawing.Point(376, 36)
        Me.ExecutiveLookUpEdit.MenuManager = Me.GeneralBarManager
        Me.ExecutiveLookUpEdit.Name = "ExecutiveLookUpEdit"
        Me.ExecutiveLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ExecutiveLookUpEdit.Properties.NullText = "[Selecciona el ejecutivo]"
        Me.ExecutiveLookUpEdit.Size = New System.Drawing.Size(116, 20)
        Me.ExecutiveLookUpEdit.StyleController = Me.FilterLayoutControl
        Me.ExecutiveLookUpEdit.TabIndex = 9
        '
        'NombreComercialTextEdit
        '
        Me.NombreComercialTextEdit.Location = New System.Drawing.Point(106, 36)
        Me.NombreComercialTextEdit.MenuManager = Me.GeneralBarManager
        Me.NombreComercialTextEdit.Name = "NombreComercialTextEdit"
        Me.NombreComercialTextEdit.Size = New System.Drawing.Size(172, 20)
        Me.NombreComercialTextEdit.StyleController = Me.FilterLayoutControl
        Me.NombreComercialTextEdit.TabIndex = 8
        '
        'ViewReportSimpleButton
        '
        Me.ViewReportSimpleButton.Location = New System.Drawing.Point(693, 12)
        Me.ViewReportSimpleButton.Name = "ViewReportSimpleButton"
        Me.ViewReportSimpleButton.Size = New System.Drawing.Size(69, 22)
        Me.ViewReportSimpleButton.StyleController = Me.FilterLayoutControl
        Me.ViewReportSimpleButton.TabIndex = 7
        Me.ViewReportSimpleButton.Text = "Ver Reporte"
        '
        'FinalDateDateEdit
        '
        Me.FinalDateDateEdit.EditValue = Nothing
        Me.FinalDateDateEdit.Location = New System.Drawing.Point(590, 12)
        Me.FinalDateDateEdit.MenuManager = Me.GeneralBarManager
        Me.FinalDateDateEdit.Name = "FinalDateDateEdit"
        Me.FinalDateDateEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.FinalDateDateEdit.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.FinalDateDateEdit.Size = New System.Drawing.Size(99, 20)
        Me.FinalDateDateEdit.StyleController = Me.FilterLayoutControl
        Me.FinalDateDateEdit.TabIndex = 6
        '
        'InitialDateDateEdit
        '
        Me.InitialDateDateEdit.EditValue = Nothing
        Me.InitialDateDateEdit.Location = New System.Drawing.Point(376, 12)
        Me.InitialDateDateEdit.MenuManager = Me.GeneralBarManager
        Me.InitialDateDateEdit.Name = "InitialDateDateEdit"
        Me.InitialDateDateEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.InitialDateDateEdit.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.InitialDateDateEdit.Size = New System.Drawing.Size(116, 20)
        Me.InitialDateDateEdit.StyleController = Me.FilterLayoutControl
        Me.InitialDateDateEdit.TabIndex = 5
        '
        'HotelLookUpEdit
        '
        Me.HotelLookUpEdit.Location = New System.Drawing.Point(106, 12)
        Me.HotelLookUpEdit.MenuManager = Me.GeneralBarManager
        Me.HotelLookUpEdit.Name = "HotelLookUpEdit"
        Me.HotelLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.HotelLookUpEdit.Properties.NullText = "[Seleccione un hotel]"
        Me.HotelLookUpEdit.Size = New System.Drawing.Size(172, 20)
        Me.HotelLookUpEdit.StyleController = Me.FilterLayoutControl
        Me.HotelLookUpEdit.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.HotelLayoutControlItem, Me.InitialDateLayoutControlItem, Me.FinalDateLayoutControlItem, Me.LayoutControlItem1, Me.NombreComercialLayoutControlItem, Me.ExecutiveLayoutControlItem, Me.LayoutControlItem2})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(774, 74)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'HotelLayoutControlItem
        '
        Me.HotelLayoutControlItem.Control = Me.HotelLookUpEdit
        Me.HotelLayoutControlItem.CustomizationFormText = "Hotel:"
        Me.HotelLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.HotelLayoutControlItem.Name = "HotelLayoutControlItem"
        Me.HotelLayoutControlItem.Size = New System.Drawing.Size(270, 24)
        Me.HotelLayoutControlItem.Text = "Hotel:"
        Me.HotelLayoutControlItem.TextSize = New System.Drawing.Size(90, 13)
        '
        'InitialDateLayoutControlItem
        '
        Me.InitialDateLayoutControlItem.Control = Me.InitialDateDateEdit
        Me.InitialDateLayoutControlItem.CustomizationFormText = "Fecha Inicial:"
        Me.InitialDateLayoutControlItem.Location = New System.Drawing.Point(270, 0)
        Me.InitialDateLayoutControlItem.Name = "InitialDateLayoutControlItem"
        Me.InitialDateLayoutControlItem.Size = New System.Drawing.Size(214, 24)
        Me.InitialDateLayoutControlItem.Text = "Fecha Inicial:"
        Me.InitialDateLayoutControlItem.TextSize = New System.Drawing.Size(90, 13)
        '
        'FinalDateLayoutControlItem
        '
        Me.FinalDateLayoutControlItem.Control = Me.FinalDateDateEdit
        Me.FinalDateLayoutControlItem.CustomizationFormText = "Fecha Final:"
        Me.FinalDateLayoutControlItem.Location = New System.Drawing.Point(484, 0)
        Me.FinalDateLayoutControlItem.Name = "FinalDateLayoutControlItem"
        Me.FinalDateLayoutControlItem.Size = New System.Drawing.Size(197, 54)
        Me.FinalDateLayoutControlItem.Text = "Fecha Final:"
        Me.FinalDateLayoutControlItem.TextSize = New System.Drawing.Size(90, 13)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ViewReportSimpleButton
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(681, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(73, 26)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'NombreComercialLayoutControlItem
        '
        Me.NombreComercialLayoutControlItem.Control = Me.NombreComercialTextEdit
        Me.NombreComercialLayoutControlItem.CustomizationFormText = "Nombre Comercial:"
        Me.NombreComercialLayoutControlItem.Location = New System.Drawing.Point(0, 24)
        Me.NombreComercialLayoutControlItem.Name = "NombreComercialLayoutControlItem"
        Me.NombreComercialLayoutControlItem.Size = New System.Drawing.Size(270, 30)
        Me.NombreComercialLayoutControlItem.Text = "Nombre Comercial:"
        Me.NombreComercialLayoutControlItem.TextSize = New System.Drawing.Size(90, 13)
        '
        'ExecutiveLayoutControlItem
        '
        Me.ExecutiveLayoutControlItem.Control = Me.ExecutiveLookUpEdit
        Me.ExecutiveLayoutControlItem.CustomizationFormText = "Ejecutivo:"
        Me.ExecutiveLayoutControlItem.Location = New System.Drawing.Point(270, 24)
        Me.ExecutiveLayoutControlItem.Name = "ExecutiveLayoutControlItem"
        Me.ExecutiveLayoutControlItem.Size = New System.Drawing.Size(214, 30)
        Me.ExecutiveLayoutControlItem.Text = "Ejecutivo:"
        Me.ExecutiveLayoutControlItem.TextSize = New System.Drawing.Size(90, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ClearSimpleButton
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(681, 26)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(73, 28)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'xCRR120010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(774, 544)
        Me.Controls.Add(Me.ClientTreeList)
        Me.Controls.Add(Me.FilterLayoutControl)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "xCRR120010"
        Me.Controls.SetChildIndex(Me.barDockControlTop, 0)
        Me.Controls.SetChildIndex(Me.barDockControlBottom, 0)
        Me.Controls.SetChildIndex(Me.barDockControlRight, 0)
        Me.Controls.SetChildIndex(Me.barDockControlLeft, 0)
        Me.Controls.SetChildIndex(Me.StatusMinetraXtraStatusBar, 0)
        Me.Controls.SetChildIndex(Me.FilterLayoutControl, 0)
        Me.Controls.SetChildIndex(Me.ClientTreeList, 0)
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GeneralBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgressRepositoryItemProgressBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit1.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit2.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SelectAllRepositoryItemCheckEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HotelRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InitialDateRepositoryItemDateEdit.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InitialDateRepositoryItemDateEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FinalDateRepositoryItemDateEdit.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FinalDateRepositoryItemDateEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TypTabRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientTreeList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExecutiveRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FilterLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FilterLayoutControl.ResumeLayout(False)
        CType(Me.ExecutiveLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NombreComercialTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FinalDateDateEdit.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FinalDateDateEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InitialDateDateEdit.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InitialDateDateEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HotelLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HotelLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InitialDateLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FinalDateLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NombreComercialLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExecutiveLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Public WithEvents GeneralBarManager As DevExpress.XtraBars.BarManager
    Public WithEvents TopToolsBar As DevExpress.XtraBars.Bar
    Friend WithEvents PrintPreviewBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents ExportExcelBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents ExitBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem
    Public WithEvents TopMenuBar As DevExpress.XtraBars.Bar
    Friend WithEvents FormTitleBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents HotelRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents InitialDateRepositoryItemDateEdit As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents ViewReportBarButtonItem As DevExpress.XtraBars.BarButtonItem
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
    Friend WithEvents FinalDateRepositoryItemDateEdit As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents TypTabRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents ClientTreeList As DevExpress.XtraTreeList.TreeList
    Friend WithEvents DescriptionTreeListColumn As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents CodeTreeListColumn As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents RoomsTreeListColumn As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents RoomRevenueTreeListColumn As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents InitialDateBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemDateEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents FinalDateBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemDateEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents FilterLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents HotelLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents HotelLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents InitialDateDateEdit As DevExpress.XtraEditors.DateEdit
    Friend WithEvents InitialDateLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents FinalDateDateEdit As DevExpress.XtraEditors.DateEdit
    Friend WithEvents FinalDateLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ViewReportSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ExecutiveTreeListColumn As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents NombreComercialTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents NombreComercialLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ExecutiveLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ExecutiveLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ClearSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ExecutiveRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
End Class
