<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xCRC140010
    Inherits MinetraGeneralXtraForm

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
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xCRC140010))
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
        Me.components = New System.ComponentModel.Container()
        Me.GeneralBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.OptionBar = New DevExpress.XtraBars.Bar()
        Me.btnSave = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.btnExit = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.FormTitleBar = New DevExpress.XtraBars.Bar()
        Me.FormTitleBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.SearchCompanyLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.CompanySearchXtraUserControl1 = New LORVAVEX.MINETRA.WinForms.CompanySearchXtraUserControl()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.SearchCompanyLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.btnRemoveAll = New DevExpress.XtraEditors.SimpleButton()
        Me.btnRemove = New DevExpress.XtraEditors.SimpleButton()
        Me.btnAdd = New DevExpress.XtraEditors.SimpleButton()
        Me.CampainLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.DetailGridControl = New DevExpress.XtraGrid.GridControl()
        Me.DetailGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CompanyIdGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CompanyNameGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CompanyNameRepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.txtDescription = New DevExpress.XtraEditors.TextEdit()
        Me.txtName = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.CampainLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.NameLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DescriptionLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.GeneralBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.SearchCompanyLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SearchCompanyLayoutControl.SuspendLayout()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SearchCompanyLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.CampainLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CampainLayoutControl.SuspendLayout()
        CType(Me.DetailGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DetailGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CompanyNameRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CampainLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DescriptionLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusMinetraXtraStatusBar
        '
        Me.StatusMinetraXtraStatusBar.Version = "8.0.50727.42"
        '
        'GeneralBarManager
        '
        Me.GeneralBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.OptionBar, Me.FormTitleBar})
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlTop)
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlBottom)
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlLeft)
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlRight)
        Me.GeneralBarManager.Form = Me
        Me.GeneralBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnSave, Me.btnExit, Me.FormTitleBarStaticItem})
        Me.GeneralBarManager.LargeImages = Me.LargeImageCollection
        Me.GeneralBarManager.MainMenu = Me.FormTitleBar
        Me.GeneralBarManager.MaxItemId = 4
        '
        'OptionBar
        '
        Me.OptionBar.BarName = "Tools"
        Me.OptionBar.DockCol = 0
        Me.OptionBar.DockRow = 1
        Me.OptionBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.OptionBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.btnSave), New DevExpress.XtraBars.LinkPersistInfo(Me.btnExit)})
        Me.OptionBar.OptionsBar.AllowQuickCustomization = False
        Me.OptionBar.OptionsBar.DrawDragBorder = False
        Me.OptionBar.OptionsBar.UseWholeRow = True
        Me.OptionBar.Text = "Tools"
        '
        'btnSave
        '
        Me.btnSave.Caption = "Guardar"
        Me.btnSave.Id = 1
        Me.btnSave.LargeImageIndex = 0
        Me.btnSave.Name = "btnSave"
        ToolTipTitleItem7.Text = "Guardar"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Guarda la configuracion actual en la base de datos."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "RalleNia"
        SuperToolTip6.Items.Add(ToolTipTitleItem7)
        SuperToolTip6.Items.Add(ToolTipItem7)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem8)
        Me.btnSave.SuperTip = SuperToolTip6
        '
        'btnExit
        '
        Me.btnExit.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.btnExit.Caption = "Salir"
        Me.btnExit.Id = 2
        Me.btnExit.LargeImageIndex = 1
        Me.btnExit.Name = "btnExit"
        ToolTipTitleItem9.Text = "Salir"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Salir de esta pantalla y regresar a la pantalla anterior."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "RalleNia"
        SuperToolTip7.Items.Add(ToolTipTitleItem9)
        SuperToolTip7.Items.Add(ToolTipItem8)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem10)
        Me.btnExit.SuperTip = SuperToolTip7
        '
        'FormTitleBar
        '
        Me.FormTitleBar.BarName = "Custom 3"
        Me.FormTitleBar.DockCol = 0
        Me.FormTitleBar.DockRow = 0
        Me.FormTitleBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.FormTitleBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.FormTitleBarStaticItem)})
        Me.FormTitleBar.OptionsBar.AllowQuickCustomization = False
        Me.FormTitleBar.OptionsBar.DrawDragBorder = False
        Me.FormTitleBar.OptionsBar.MultiLine = True
        Me.FormTitleBar.OptionsBar.UseWholeRow = True
        Me.FormTitleBar.Text = "Custom 3"
        '
        'FormTitleBarStaticItem
        '
        Me.FormTitleBarStaticItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.FormTitleBarStaticItem.Caption = "CONFIGURACIÓN DE CAMPAÑAS"
        Me.FormTitleBarStaticItem.Id = 3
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
        Me.barDockControlTop.Size = New System.Drawing.Size(774, 87)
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
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 87)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 457)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(774, 87)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 457)
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Save 2.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "exit_32_hot.png")
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.SearchCompanyLayoutControl)
        Me.PanelControl1.Controls.Add(Me.PanelControl4)
        Me.PanelControl1.Controls.Add(Me.CampainLayoutControl)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 87)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(774, 430)
        Me.PanelControl1.TabIndex = 5
        '
        'SearchCompanyLayoutControl
        '
        Me.SearchCompanyLayoutControl.Controls.Add(Me.CompanySearchXtraUserControl1)
        Me.SearchCompanyLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SearchCompanyLayoutControl.Location = New System.Drawing.Point(386, 2)
        Me.SearchCompanyLayoutControl.Name = "SearchCompanyLayoutControl"
        Me.SearchCompanyLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.SearchCompanyLayoutControl.Root = Me.LayoutControlGroup1
        Me.SearchCompanyLayoutControl.Size = New System.Drawing.Size(386, 426)
        Me.SearchCompanyLayoutControl.TabIndex = 4
        Me.SearchCompanyLayoutControl.Text = "LayoutControl1"
        '
        'CompanySearchXtraUserControl1
        '
        Me.CompanySearchXtraUserControl1.MinetraStatusBar = Nothing
        Me.CompanySearchXtraUserControl1.dtCoreBusiness = Nothing
        Me.CompanySearchXtraUserControl1.dtCountry = Nothing
        Me.CompanySearchXtraUserControl1.dtExecutives = Nothing
        Me.CompanySearchXtraUserControl1.dtMarketSegment = Nothing
        Me.CompanySearchXtraUserControl1.dtState = Nothing
        Me.CompanySearchXtraUserControl1.dtStatus = Nothing
        Me.CompanySearchXtraUserControl1.Location = New System.Drawing.Point(24, 43)
        Me.CompanySearchXtraUserControl1.Name = "CompanySearchXtraUserControl1"
        Me.CompanySearchXtraUserControl1.Size = New System.Drawing.Size(338, 359)
        Me.CompanySearchXtraUserControl1.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.SearchCompanyLayoutControlGroup})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(386, 426)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'SearchCompanyLayoutControlGroup
        '
        Me.SearchCompanyLayoutControlGroup.CustomizationFormText = "Búsqueda de empresas"
        Me.SearchCompanyLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.SearchCompanyLayoutControlGroup.Location = New System.Drawing.Point(0, 0)
        Me.SearchCompanyLayoutControlGroup.Name = "SearchCompanyLayoutControlGroup"
        Me.SearchCompanyLayoutControlGroup.Size = New System.Drawing.Size(366, 406)
        Me.SearchCompanyLayoutControlGroup.Text = "Búsqueda de empresas"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.CompanySearchXtraUserControl1
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(342, 363)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'PanelControl4
        '
        Me.PanelControl4.Controls.Add(Me.btnRemoveAll)
        Me.PanelControl4.Controls.Add(Me.btnRemove)
        Me.PanelControl4.Controls.Add(Me.btnAdd)
        Me.PanelControl4.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelControl4.Location = New System.Drawing.Point(344, 2)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(42, 426)
        Me.PanelControl4.TabIndex = 2
        '
        'btnRemoveAll
        '
        Me.btnRemoveAll.Location = New System.Drawing.Point(7, 298)
        Me.btnRemoveAll.Name = "btnRemoveAll"
        Me.btnRemoveAll.Size = New System.Drawing.Size(28, 23)
        Me.btnRemoveAll.TabIndex = 2
        Me.btnRemoveAll.Text = ">>"
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(7, 257)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(28, 23)
        Me.btnRemove.TabIndex = 1
        Me.btnRemove.Text = ">"
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(7, 217)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(28, 23)
        Me.btnAdd.TabIndex = 0
        Me.btnAdd.Text = "<"
        '
        'CampainLayoutControl
        '
        Me.CampainLayoutControl.Controls.Add(Me.DetailGridControl)
        Me.CampainLayoutControl.Controls.Add(Me.txtDescription)
        Me.CampainLayoutControl.Controls.Add(Me.txtName)
        Me.CampainLayoutControl.Dock = System.Windows.Forms.DockStyle.Left
        Me.CampainLayoutControl.Location = New System.Drawing.Point(2, 2)
        Me.CampainLayoutControl.Name = "CampainLayoutControl"
        Me.CampainLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.CampainLayoutControl.Root = Me.LayoutControlGroup2
        Me.CampainLayoutControl.Size = New System.Drawing.Size(342, 426)
        Me.CampainLayoutControl.TabIndex = 3
        Me.CampainLayoutControl.Text = "LayoutControl2"
        '
        'DetailGridControl
        '
        Me.DetailGridControl.Location = New System.Drawing.Point(24, 91)
        Me.DetailGridControl.MainView = Me.DetailGridView
        Me.DetailGridControl.MenuManager = Me.GeneralBarManager
        Me.DetailGridControl.Name = "DetailGridControl"
        Me.DetailGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.CompanyNameRepositoryItemLookUpEdit})
        Me.DetailGridControl.Size = New System.Drawing.Size(294, 311)
        Me.DetailGridControl.TabIndex = 0
        Me.DetailGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.DetailGridView})
        '
        'DetailGridView
        '
        Me.DetailGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CompanyIdGridColumn, Me.CompanyNameGridColumn})
        Me.DetailGridView.GridControl = Me.DetailGridControl
        Me.DetailGridView.Name = "DetailGridView"
        Me.DetailGridView.OptionsBehavior.Editable = False
        Me.DetailGridView.OptionsView.ColumnAutoWidth = False
        Me.DetailGridView.OptionsView.ShowGroupPanel = False
        Me.DetailGridView.OptionsView.ShowViewCaption = True
        Me.DetailGridView.ViewCaption = "Detalle Campaña"
        '
        'CompanyIdGridColumn
        '
        Me.CompanyIdGridColumn.Caption = "Id"
        Me.CompanyIdGridColumn.FieldName = "CompanyId"
        Me.CompanyIdGridColumn.Name = "CompanyIdGridColumn"
        Me.CompanyIdGridColumn.OptionsColumn.AllowEdit = False
        Me.CompanyIdGridColumn.OptionsColumn.AllowFocus = False
        Me.CompanyIdGridColumn.OptionsColumn.ReadOnly = True
        Me.CompanyIdGridColumn.Visible = True
        Me.CompanyIdGridColumn.VisibleIndex = 0
        '
        'CompanyNameGridColumn
        '
        Me.CompanyNameGridColumn.Caption = "Nombre Comercial"
        Me.CompanyNameGridColumn.ColumnEdit = Me.CompanyNameRepositoryItemLookUpEdit
        Me.CompanyNameGridColumn.FieldName = "CompanyId"
        Me.CompanyNameGridColumn.Name = "CompanyNameGridColumn"
        Me.CompanyNameGridColumn.OptionsColumn.AllowEdit = False
        Me.CompanyNameGridColumn.OptionsColumn.AllowFocus = False
        Me.CompanyNameGridColumn.OptionsColumn.ReadOnly = True
        Me.CompanyNameGridColumn.Visible = True
        Me.CompanyNameGridColumn.VisibleIndex = 1
        Me.CompanyNameGridColumn.Width = 275
        '
        'CompanyNameRepositoryItemLookUpEdit
        '
        Me.CompanyNameRepositoryItemLookUpEdit.AutoHeight = False
        Me.CompanyNameRepositoryItemLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CompanyNameRepositoryItemLookUpEdit.Name = "CompanyNameRepositoryItemLookUpEdit"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(86, 67)
        Me.txtDescription.MenuManager = Me.GeneralBarManager
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(232, 20)
        Me.txtDescription.StyleController = Me.CampainLayoutControl
        ToolTipTitleItem1.Text = "Descripcion"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Especifique la descripcion de la campaña, puede indicar el objetivo de realizar e" & _
    "sta campaña."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.txtDescription.SuperTip = SuperToolTip1
        Me.txtDescription.TabIndex = 5
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(86, 43)
        Me.txtName.MenuManager = Me.GeneralBarManager
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(232, 20)
        Me.txtName.StyleController = Me.CampainLayoutControl
        ToolTipTitleItem3.Text = "Nombre"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Indica el nombre de la campaña"
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.txtName.SuperTip = SuperToolTip2
        Me.txtName.TabIndex = 4
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.CampainLayoutControlGroup})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(342, 426)
        Me.LayoutControlGroup2.Text = "LayoutControlGroup2"
        Me.LayoutControlGroup2.TextVisible = False
        '
        'CampainLayoutControlGroup
        '
        Me.CampainLayoutControlGroup.CustomizationFormText = "LayoutControlGroup3"
        Me.CampainLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.NameLayoutControlItem, Me.DescriptionLayoutControlItem, Me.LayoutControlItem3})
        Me.CampainLayoutControlGroup.Location = New System.Drawing.Point(0, 0)
        Me.CampainLayoutControlGroup.Name = "CampainLayoutControlGroup"
        Me.CampainLayoutControlGroup.Size = New System.Drawing.Size(322, 406)
        Me.CampainLayoutControlGroup.Text = "Datos de la campaña"
        '
        'NameLayoutControlItem
        '
        Me.NameLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.NameLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.NameLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.NameLayoutControlItem.Control = Me.txtName
        Me.NameLayoutControlItem.CustomizationFormText = "Nombre:"
        Me.NameLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.NameLayoutControlItem.Name = "NameLayoutControlItem"
        Me.NameLayoutControlItem.Size = New System.Drawing.Size(298, 24)
        Me.NameLayoutControlItem.Text = "Nombre:"
        Me.NameLayoutControlItem.TextSize = New System.Drawing.Size(58, 13)
        '
        'DescriptionLayoutControlItem
        '
        Me.DescriptionLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptionLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.DescriptionLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.DescriptionLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.DescriptionLayoutControlItem.Control = Me.txtDescription
        Me.DescriptionLayoutControlItem.CustomizationFormText = "Descripción:"
        Me.DescriptionLayoutControlItem.Location = New System.Drawing.Point(0, 24)
        Me.DescriptionLayoutControlItem.Name = "DescriptionLayoutControlItem"
        Me.DescriptionLayoutControlItem.Size = New System.Drawing.Size(298, 24)
        Me.DescriptionLayoutControlItem.Text = "Descripción:"
        Me.DescriptionLayoutControlItem.TextSize = New System.Drawing.Size(58, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.DetailGridControl
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(298, 315)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'xCRC140010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(774, 544)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "xCRC140010"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.barDockControlTop, 0)
        Me.Controls.SetChildIndex(Me.barDockControlBottom, 0)
        Me.Controls.SetChildIndex(Me.barDockControlRight, 0)
        Me.Controls.SetChildIndex(Me.barDockControlLeft, 0)
        Me.Controls.SetChildIndex(Me.StatusMinetraXtraStatusBar, 0)
        Me.Controls.SetChildIndex(Me.PanelControl1, 0)
        CType(Me.GeneralBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.SearchCompanyLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SearchCompanyLayoutControl.ResumeLayout(False)
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SearchCompanyLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        CType(Me.CampainLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CampainLayoutControl.ResumeLayout(False)
        CType(Me.DetailGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DetailGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CompanyNameRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CampainLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DescriptionLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GeneralBarManager As DevExpress.XtraBars.BarManager
    Friend WithEvents OptionBar As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents btnSave As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents btnExit As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents txtDescription As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents btnRemoveAll As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnRemove As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents DetailGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents DetailGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CompanyIdGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CompanyNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CompanyNameRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents FormTitleBar As DevExpress.XtraBars.Bar
    Friend WithEvents FormTitleBarStaticItem As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents CampainLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents CampainLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents NameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DescriptionLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SearchCompanyLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents SearchCompanyLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents CompanySearchXtraUserControl1 As LORVAVEX.MINETRA.WinForms.CompanySearchXtraUserControl
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem

End Class
