Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils

Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBR210012
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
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
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem5 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem6 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem7 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem10 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBR210012))
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.ActualizarPorChkCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.GenerateXlsCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.ReportDescriptionTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ReportNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ReportDescriptionLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ActualizarPorChkLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.MainSplitContainerControl = New DevExpress.XtraEditors.SplitContainerControl()
        Me.ParameterGridPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.ParameterGridControl = New DevExpress.XtraGrid.GridControl()
        Me.ParameterGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ParameterNameGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ParameterDescriptionGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.FieldTypeGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CompareOperatorGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DefaultValueGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.AyudaGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.HelpRepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.EnvironmentVariableGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.EnvironmentVariablesRepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.IdGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ObligatorioGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.ReadOnlyGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemLookUpEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.EnvironmentVariablesRepositoryItemComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ParameterPrincipalControlToolStrip = New System.Windows.Forms.ToolStrip()
        Me.tsbAddParameter = New System.Windows.Forms.ToolStripButton()
        Me.tsbEditParameter = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeleteParameter = New System.Windows.Forms.ToolStripButton()
        Me.SplitterControl1 = New DevExpress.XtraEditors.SplitterControl()
        Me.ParameterEditionPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.ParameterEditionLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.AyudaMultipleComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.FiltroPadreComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ReadOnlyComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ObligatorioComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.EnvironmentVariableComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.DefaultValueTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.CompareOperatorComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.FieldTypeComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.DescriptionTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ParameterNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ParameterHelpTextEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ParameterNameLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DescriptionLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.FieldTypeLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CompareOperatorLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DefaultValueLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.HelpLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EnvironmentVariableLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.FiltroPadreLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.AyudaMultipleLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ParameterEditorToolStrip = New System.Windows.Forms.ToolStrip()
        Me.tsbAcceptParameter = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancelParameter = New System.Windows.Forms.ToolStripButton()
        Me.SQLStatementLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.SqlStatementMemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.SQLStatementLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.SqlStatementLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.FiltroPadreGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ActualizarPorChkCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GenerateXlsCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportDescriptionTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportDescriptionLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ActualizarPorChkLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainSplitContainerControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainSplitContainerControl.SuspendLayout()
        CType(Me.ParameterGridPanelControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ParameterGridPanelControl.SuspendLayout()
        CType(Me.ParameterGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ParameterGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HelpRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EnvironmentVariablesRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EnvironmentVariablesRepositoryItemComboBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ParameterPrincipalControlToolStrip.SuspendLayout()
        CType(Me.ParameterEditionPanelControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ParameterEditionPanelControl.SuspendLayout()
        CType(Me.ParameterEditionLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ParameterEditionLayoutControl.SuspendLayout()
        CType(Me.AyudaMultipleComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FiltroPadreComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReadOnlyComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ObligatorioComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EnvironmentVariableComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DefaultValueTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CompareOperatorComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FieldTypeComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DescriptionTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ParameterNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ParameterHelpTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ParameterNameLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DescriptionLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FieldTypeLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CompareOperatorLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DefaultValueLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HelpLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EnvironmentVariableLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FiltroPadreLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AyudaMultipleLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ParameterEditorToolStrip.SuspendLayout()
        CType(Me.SQLStatementLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SQLStatementLayoutControl.SuspendLayout()
        CType(Me.SqlStatementMemoEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SQLStatementLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SqlStatementLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SaveBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(788, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.MainSplitContainerControl)
        Me.ClientPanel.Controls.Add(Me.PanelControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(788, 417)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Herramientas"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.SaveBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Configuración"
        '
        'SaveBarButtonItem
        '
        Me.SaveBarButtonItem.Caption = "Guardar"
        Me.SaveBarButtonItem.Id = 8
        Me.SaveBarButtonItem.LargeImageIndex = 2
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        '
        'PanelControl1
        '
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.LayoutControl1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(788, 69)
        Me.PanelControl1.TabIndex = 0
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.ActualizarPorChkCheckEdit)
        Me.LayoutControl1.Controls.Add(Me.GenerateXlsCheckEdit)
        Me.LayoutControl1.Controls.Add(Me.ReportDescriptionTextEdit)
        Me.LayoutControl1.Controls.Add(Me.ReportNameTextEdit)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(788, 69)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'ActualizarPorChkCheckEdit
        '
        Me.ActualizarPorChkCheckEdit.EditValue = True
        Me.ActualizarPorChkCheckEdit.Location = New System.Drawing.Point(588, 12)
        Me.ActualizarPorChkCheckEdit.MenuManager = Me.RibbonControl
        Me.ActualizarPorChkCheckEdit.Name = "ActualizarPorChkCheckEdit"
        Me.ActualizarPorChkCheckEdit.Properties.Caption = "Actualizar Por el Chk"
        Me.ActualizarPorChkCheckEdit.Size = New System.Drawing.Size(188, 19)
        Me.ActualizarPorChkCheckEdit.StyleController = Me.LayoutControl1
        Me.ActualizarPorChkCheckEdit.TabIndex = 7
        '
        'GenerateXlsCheckEdit
        '
        Me.GenerateXlsCheckEdit.Location = New System.Drawing.Point(396, 12)
        Me.GenerateXlsCheckEdit.MenuManager = Me.RibbonControl
        Me.GenerateXlsCheckEdit.Name = "GenerateXlsCheckEdit"
        Me.GenerateXlsCheckEdit.Properties.Caption = "Generar Archivo Xls"
        Me.GenerateXlsCheckEdit.Size = New System.Drawing.Size(188, 19)
        Me.GenerateXlsCheckEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem1.Text = "Generar Archivo Xls"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Encienda esta opcion si desea que al ejecutar el reporte este genere una hoja de " &
    "excel con los datos del reporte."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.GenerateXlsCheckEdit.SuperTip = SuperToolTip1
        Me.GenerateXlsCheckEdit.TabIndex = 6
        '
        'ReportDescriptionTextEdit
        '
        Me.ReportDescriptionTextEdit.Location = New System.Drawing.Point(111, 36)
        Me.ReportDescriptionTextEdit.MenuManager = Me.RibbonControl
        Me.ReportDescriptionTextEdit.Name = "ReportDescriptionTextEdit"
        Me.ReportDescriptionTextEdit.Properties.MaxLength = 200
        Me.ReportDescriptionTextEdit.Size = New System.Drawing.Size(665, 20)
        Me.ReportDescriptionTextEdit.StyleController = Me.LayoutControl1
        Me.ReportDescriptionTextEdit.TabIndex = 5
        '
        'ReportNameTextEdit
        '
        Me.ReportNameTextEdit.Location = New System.Drawing.Point(111, 12)
        Me.ReportNameTextEdit.MenuManager = Me.RibbonControl
        Me.ReportNameTextEdit.Name = "ReportNameTextEdit"
        Me.ReportNameTextEdit.Properties.MaxLength = 50
        Me.ReportNameTextEdit.Size = New System.Drawing.Size(281, 20)
        Me.ReportNameTextEdit.StyleController = Me.LayoutControl1
        Me.ReportNameTextEdit.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.ReportDescriptionLayoutControlItem, Me.LayoutControlItem2, Me.ActualizarPorChkLayoutControlItem})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(788, 69)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ReportNameTextEdit
        Me.LayoutControlItem1.CustomizationFormText = "Nombre del Reporte"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(384, 24)
        Me.LayoutControlItem1.Text = "Nombre del Reporte"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(96, 13)
        '
        'ReportDescriptionLayoutControlItem
        '
        Me.ReportDescriptionLayoutControlItem.Control = Me.ReportDescriptionTextEdit
        Me.ReportDescriptionLayoutControlItem.CustomizationFormText = "LayoutControlItem2"
        Me.ReportDescriptionLayoutControlItem.Location = New System.Drawing.Point(0, 24)
        Me.ReportDescriptionLayoutControlItem.Name = "ReportDescriptionLayoutControlItem"
        Me.ReportDescriptionLayoutControlItem.Size = New System.Drawing.Size(768, 25)
        Me.ReportDescriptionLayoutControlItem.Text = "Descripción:"
        Me.ReportDescriptionLayoutControlItem.TextSize = New System.Drawing.Size(96, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.GenerateXlsCheckEdit
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(384, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(192, 24)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'ActualizarPorChkLayoutControlItem
        '
        Me.ActualizarPorChkLayoutControlItem.Control = Me.ActualizarPorChkCheckEdit
        Me.ActualizarPorChkLayoutControlItem.CustomizationFormText = "ActualizarPorChkLayoutControlItem"
        Me.ActualizarPorChkLayoutControlItem.Location = New System.Drawing.Point(576, 0)
        Me.ActualizarPorChkLayoutControlItem.Name = "ActualizarPorChkLayoutControlItem"
        Me.ActualizarPorChkLayoutControlItem.Size = New System.Drawing.Size(192, 24)
        Me.ActualizarPorChkLayoutControlItem.Text = "ActualizarPorChkLayoutControlItem"
        Me.ActualizarPorChkLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.ActualizarPorChkLayoutControlItem.TextToControlDistance = 0
        Me.ActualizarPorChkLayoutControlItem.TextVisible = False
        Me.ActualizarPorChkLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'MainSplitContainerControl
        '
        Me.MainSplitContainerControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainSplitContainerControl.Horizontal = False
        Me.MainSplitContainerControl.Location = New System.Drawing.Point(0, 69)
        Me.MainSplitContainerControl.Name = "MainSplitContainerControl"
        '
        'MainSplitContainerControl.Panel1
        '
        Me.MainSplitContainerControl.Panel1.Controls.Add(Me.ParameterGridPanelControl)
        Me.MainSplitContainerControl.Panel1.Controls.Add(Me.SplitterControl1)
        Me.MainSplitContainerControl.Panel1.Controls.Add(Me.ParameterEditionPanelControl)
        Me.MainSplitContainerControl.Panel1.Text = "Panel1"
        '
        'MainSplitContainerControl.Panel2
        '
        Me.MainSplitContainerControl.Panel2.Controls.Add(Me.SQLStatementLayoutControl)
        Me.MainSplitContainerControl.Panel2.Text = "Panel2"
        Me.MainSplitContainerControl.Size = New System.Drawing.Size(788, 348)
        Me.MainSplitContainerControl.SplitterPosition = 189
        Me.MainSplitContainerControl.TabIndex = 7
        Me.MainSplitContainerControl.Text = "SplitContainerControl1"
        '
        'ParameterGridPanelControl
        '
        Me.ParameterGridPanelControl.Controls.Add(Me.ParameterGridControl)
        Me.ParameterGridPanelControl.Controls.Add(Me.ParameterPrincipalControlToolStrip)
        Me.ParameterGridPanelControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ParameterGridPanelControl.Location = New System.Drawing.Point(0, 0)
        Me.ParameterGridPanelControl.Name = "ParameterGridPanelControl"
        Me.ParameterGridPanelControl.Size = New System.Drawing.Size(788, 109)
        Me.ParameterGridPanelControl.TabIndex = 0
        '
        'ParameterGridControl
        '
        Me.ParameterGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ParameterGridControl.Location = New System.Drawing.Point(2, 2)
        Me.ParameterGridControl.MainView = Me.ParameterGridView
        Me.ParameterGridControl.Name = "ParameterGridControl"
        Me.ParameterGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemLookUpEdit1, Me.HelpRepositoryItemLookUpEdit, Me.EnvironmentVariablesRepositoryItemComboBox, Me.EnvironmentVariablesRepositoryItemLookUpEdit, Me.RepositoryItemCheckEdit1, Me.RepositoryItemCheckEdit2})
        Me.ParameterGridControl.Size = New System.Drawing.Size(755, 105)
        Me.ParameterGridControl.TabIndex = 8
        Me.ParameterGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ParameterGridView, Me.GridView1})
        '
        'ParameterGridView
        '
        Me.ParameterGridView.ActiveFilterEnabled = False
        Me.ParameterGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ParameterNameGridColumn, Me.ParameterDescriptionGridColumn, Me.FieldTypeGridColumn, Me.CompareOperatorGridColumn, Me.DefaultValueGridColumn, Me.AyudaGridColumn, Me.FiltroPadreGridColumn, Me.EnvironmentVariableGridColumn, Me.IdGridColumn, Me.ObligatorioGridColumn, Me.ReadOnlyGridColumn})
        Me.ParameterGridView.GridControl = Me.ParameterGridControl
        Me.ParameterGridView.Name = "ParameterGridView"
        Me.ParameterGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.ParameterGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.ParameterGridView.OptionsBehavior.Editable = False
        Me.ParameterGridView.OptionsCustomization.AllowFilter = False
        Me.ParameterGridView.OptionsCustomization.AllowGroup = False
        Me.ParameterGridView.OptionsCustomization.AllowSort = False
        Me.ParameterGridView.OptionsMenu.EnableGroupPanelMenu = False
        Me.ParameterGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.ParameterGridView.OptionsView.ShowGroupPanel = False
        '
        'ParameterNameGridColumn
        '
        Me.ParameterNameGridColumn.Caption = "Nombre Parametro"
        Me.ParameterNameGridColumn.FieldName = "FilterName"
        Me.ParameterNameGridColumn.Name = "ParameterNameGridColumn"
        Me.ParameterNameGridColumn.OptionsColumn.AllowEdit = False
        Me.ParameterNameGridColumn.OptionsColumn.AllowFocus = False
        Me.ParameterNameGridColumn.OptionsColumn.ReadOnly = True
        Me.ParameterNameGridColumn.ToolTip = "Nombre de la variable para este parametro."
        Me.ParameterNameGridColumn.Visible = True
        Me.ParameterNameGridColumn.VisibleIndex = 0
        '
        'ParameterDescriptionGridColumn
        '
        Me.ParameterDescriptionGridColumn.Caption = "Descripcion"
        Me.ParameterDescriptionGridColumn.FieldName = "FilterPrompt"
        Me.ParameterDescriptionGridColumn.Name = "ParameterDescriptionGridColumn"
        Me.ParameterDescriptionGridColumn.OptionsColumn.AllowEdit = False
        Me.ParameterDescriptionGridColumn.OptionsColumn.AllowFocus = False
        Me.ParameterDescriptionGridColumn.OptionsColumn.ReadOnly = True
        Me.ParameterDescriptionGridColumn.Visible = True
        Me.ParameterDescriptionGridColumn.VisibleIndex = 1
        '
        'FieldTypeGridColumn
        '
        Me.FieldTypeGridColumn.Caption = "Tipo Campo"
        Me.FieldTypeGridColumn.FieldName = "FieldType"
        Me.FieldTypeGridColumn.Name = "FieldTypeGridColumn"
        Me.FieldTypeGridColumn.OptionsColumn.AllowEdit = False
        Me.FieldTypeGridColumn.OptionsColumn.AllowFocus = False
        Me.FieldTypeGridColumn.OptionsColumn.ReadOnly = True
        Me.FieldTypeGridColumn.ToolTip = "Tipo de Campo"
        Me.FieldTypeGridColumn.Visible = True
        Me.FieldTypeGridColumn.VisibleIndex = 2
        '
        'CompareOperatorGridColumn
        '
        Me.CompareOperatorGridColumn.Caption = "Comparacion"
        Me.CompareOperatorGridColumn.FieldName = "CompareOperator"
        Me.CompareOperatorGridColumn.Name = "CompareOperatorGridColumn"
        Me.CompareOperatorGridColumn.OptionsColumn.AllowEdit = False
        Me.CompareOperatorGridColumn.OptionsColumn.AllowFocus = False
        Me.CompareOperatorGridColumn.OptionsColumn.ReadOnly = True
        Me.CompareOperatorGridColumn.ToolTip = "Operador de comparacion"
        Me.CompareOperatorGridColumn.Visible = True
        Me.CompareOperatorGridColumn.VisibleIndex = 3
        '
        'DefaultValueGridColumn
        '
        Me.DefaultValueGridColumn.Caption = "Valor Default"
        Me.DefaultValueGridColumn.FieldName = "DefaultValue"
        Me.DefaultValueGridColumn.Name = "DefaultValueGridColumn"
        Me.DefaultValueGridColumn.OptionsColumn.AllowEdit = False
        Me.DefaultValueGridColumn.OptionsColumn.AllowFocus = False
        Me.DefaultValueGridColumn.OptionsColumn.ReadOnly = True
        Me.DefaultValueGridColumn.ToolTip = "Valor default para este parametro"
        Me.DefaultValueGridColumn.Visible = True
        Me.DefaultValueGridColumn.VisibleIndex = 4
        '
        'AyudaGridColumn
        '
        Me.AyudaGridColumn.Caption = "Ayuda F4"
        Me.AyudaGridColumn.ColumnEdit = Me.HelpRepositoryItemLookUpEdit
        Me.AyudaGridColumn.FieldName = "HelpId"
        Me.AyudaGridColumn.Name = "AyudaGridColumn"
        Me.AyudaGridColumn.OptionsColumn.AllowEdit = False
        Me.AyudaGridColumn.OptionsColumn.AllowFocus = False
        Me.AyudaGridColumn.OptionsColumn.ReadOnly = True
        Me.AyudaGridColumn.ToolTip = "Ayuda F4 para este parametro."
        Me.AyudaGridColumn.Visible = True
        Me.AyudaGridColumn.VisibleIndex = 5
        '
        'HelpRepositoryItemLookUpEdit
        '
        Me.HelpRepositoryItemLookUpEdit.AutoHeight = False
        Me.HelpRepositoryItemLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.HelpRepositoryItemLookUpEdit.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("id", "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("description", "Descripcion")})
        Me.HelpRepositoryItemLookUpEdit.Name = "HelpRepositoryItemLookUpEdit"
        Me.HelpRepositoryItemLookUpEdit.NullText = "[Selecciona una ayuda]"
        Me.HelpRepositoryItemLookUpEdit.ReadOnly = True
        '
        'EnvironmentVariableGridColumn
        '
        Me.EnvironmentVariableGridColumn.Caption = "Variable de Entorno"
        Me.EnvironmentVariableGridColumn.ColumnEdit = Me.EnvironmentVariablesRepositoryItemLookUpEdit
        Me.EnvironmentVariableGridColumn.FieldName = "EnvironmentVariable"
        Me.EnvironmentVariableGridColumn.Name = "EnvironmentVariableGridColumn"
        Me.EnvironmentVariableGridColumn.ToolTip = "Variable de entorno del sistema que se tomará para responder las preguntas del rep" &
    "orte."
        Me.EnvironmentVariableGridColumn.Visible = True
        Me.EnvironmentVariableGridColumn.VisibleIndex = 7
        '
        'EnvironmentVariablesRepositoryItemLookUpEdit
        '
        Me.EnvironmentVariablesRepositoryItemLookUpEdit.AutoHeight = False
        Me.EnvironmentVariablesRepositoryItemLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.EnvironmentVariablesRepositoryItemLookUpEdit.Name = "EnvironmentVariablesRepositoryItemLookUpEdit"
        Me.EnvironmentVariablesRepositoryItemLookUpEdit.NullText = ""
        '
        'IdGridColumn
        '
        Me.IdGridColumn.Caption = "Id"
        Me.IdGridColumn.FieldName = "Id"
        Me.IdGridColumn.Name = "IdGridColumn"
        '
        'ObligatorioGridColumn
        '
        Me.ObligatorioGridColumn.Caption = "Obligatorio"
        Me.ObligatorioGridColumn.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.ObligatorioGridColumn.FieldName = "Obligatorio"
        Me.ObligatorioGridColumn.Name = "ObligatorioGridColumn"
        Me.ObligatorioGridColumn.OptionsColumn.AllowEdit = False
        Me.ObligatorioGridColumn.OptionsColumn.ReadOnly = True
        Me.ObligatorioGridColumn.Visible = True
        Me.ObligatorioGridColumn.VisibleIndex = 8
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'ReadOnlyGridColumn
        '
        Me.ReadOnlyGridColumn.Caption = "Solo Lectura"
        Me.ReadOnlyGridColumn.ColumnEdit = Me.RepositoryItemCheckEdit2
        Me.ReadOnlyGridColumn.FieldName = "SoloLectura"
        Me.ReadOnlyGridColumn.Name = "ReadOnlyGridColumn"
        Me.ReadOnlyGridColumn.OptionsColumn.AllowEdit = False
        Me.ReadOnlyGridColumn.OptionsColumn.ReadOnly = True
        Me.ReadOnlyGridColumn.Visible = True
        Me.ReadOnlyGridColumn.VisibleIndex = 9
        '
        'RepositoryItemCheckEdit2
        '
        Me.RepositoryItemCheckEdit2.AutoHeight = False
        Me.RepositoryItemCheckEdit2.Name = "RepositoryItemCheckEdit2"
        '
        'RepositoryItemLookUpEdit1
        '
        Me.RepositoryItemLookUpEdit1.AllowFocused = False
        Me.RepositoryItemLookUpEdit1.AutoHeight = False
        Me.RepositoryItemLookUpEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemLookUpEdit1.DisplayMember = "Event"
        Me.RepositoryItemLookUpEdit1.Name = "RepositoryItemLookUpEdit1"
        Me.RepositoryItemLookUpEdit1.ValueMember = "Id"
        '
        'EnvironmentVariablesRepositoryItemComboBox
        '
        Me.EnvironmentVariablesRepositoryItemComboBox.AutoHeight = False
        Me.EnvironmentVariablesRepositoryItemComboBox.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.EnvironmentVariablesRepositoryItemComboBox.Items.AddRange(New Object() {"None", "Usuario"})
        Me.EnvironmentVariablesRepositoryItemComboBox.Name = "EnvironmentVariablesRepositoryItemComboBox"
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.ParameterGridControl
        Me.GridView1.Name = "GridView1"
        '
        'ParameterPrincipalControlToolStrip
        '
        Me.ParameterPrincipalControlToolStrip.Dock = System.Windows.Forms.DockStyle.Right
        Me.ParameterPrincipalControlToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ParameterPrincipalControlToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ParameterPrincipalControlToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddParameter, Me.tsbEditParameter, Me.tsbDeleteParameter})
        Me.ParameterPrincipalControlToolStrip.Location = New System.Drawing.Point(757, 2)
        Me.ParameterPrincipalControlToolStrip.Name = "ParameterPrincipalControlToolStrip"
        Me.ParameterPrincipalControlToolStrip.Size = New System.Drawing.Size(29, 105)
        Me.ParameterPrincipalControlToolStrip.TabIndex = 7
        Me.ParameterPrincipalControlToolStrip.Text = "ToolStrip1"
        '
        'tsbAddParameter
        '
        Me.tsbAddParameter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAddParameter.Image = CType(resources.GetObject("tsbAddParameter.Image"), System.Drawing.Image)
        Me.tsbAddParameter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAddParameter.Name = "tsbAddParameter"
        Me.tsbAddParameter.Size = New System.Drawing.Size(26, 28)
        Me.tsbAddParameter.Text = "Agregar"
        '
        'tsbEditParameter
        '
        Me.tsbEditParameter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbEditParameter.Image = CType(resources.GetObject("tsbEditParameter.Image"), System.Drawing.Image)
        Me.tsbEditParameter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEditParameter.Name = "tsbEditParameter"
        Me.tsbEditParameter.Size = New System.Drawing.Size(26, 28)
        Me.tsbEditParameter.Text = "Editar"
        '
        'tsbDeleteParameter
        '
        Me.tsbDeleteParameter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDeleteParameter.Image = CType(resources.GetObject("tsbDeleteParameter.Image"), System.Drawing.Image)
        Me.tsbDeleteParameter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeleteParameter.Name = "tsbDeleteParameter"
        Me.tsbDeleteParameter.Size = New System.Drawing.Size(26, 28)
        Me.tsbDeleteParameter.Text = "Borrar"
        '
        'SplitterControl1
        '
        Me.SplitterControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SplitterControl1.Location = New System.Drawing.Point(0, 109)
        Me.SplitterControl1.Name = "SplitterControl1"
        Me.SplitterControl1.Size = New System.Drawing.Size(788, 5)
        Me.SplitterControl1.TabIndex = 2
        Me.SplitterControl1.TabStop = False
        '
        'ParameterEditionPanelControl
        '
        Me.ParameterEditionPanelControl.Controls.Add(Me.ParameterEditionLayoutControl)
        Me.ParameterEditionPanelControl.Controls.Add(Me.ParameterEditorToolStrip)
        Me.ParameterEditionPanelControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ParameterEditionPanelControl.Location = New System.Drawing.Point(0, 114)
        Me.ParameterEditionPanelControl.Name = "ParameterEditionPanelControl"
        Me.ParameterEditionPanelControl.Size = New System.Drawing.Size(788, 75)
        Me.ParameterEditionPanelControl.TabIndex = 1
        '
        'ParameterEditionLayoutControl
        '
        Me.ParameterEditionLayoutControl.Controls.Add(Me.AyudaMultipleComboBoxEdit)
        Me.ParameterEditionLayoutControl.Controls.Add(Me.FiltroPadreComboBoxEdit)
        Me.ParameterEditionLayoutControl.Controls.Add(Me.ReadOnlyComboBoxEdit)
        Me.ParameterEditionLayoutControl.Controls.Add(Me.ObligatorioComboBoxEdit)
        Me.ParameterEditionLayoutControl.Controls.Add(Me.EnvironmentVariableComboBoxEdit)
        Me.ParameterEditionLayoutControl.Controls.Add(Me.DefaultValueTextEdit)
        Me.ParameterEditionLayoutControl.Controls.Add(Me.CompareOperatorComboBoxEdit)
        Me.ParameterEditionLayoutControl.Controls.Add(Me.FieldTypeComboBoxEdit)
        Me.ParameterEditionLayoutControl.Controls.Add(Me.DescriptionTextEdit)
        Me.ParameterEditionLayoutControl.Controls.Add(Me.ParameterNameTextEdit)
        Me.ParameterEditionLayoutControl.Controls.Add(Me.ParameterHelpTextEdit)
        Me.ParameterEditionLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ParameterEditionLayoutControl.Location = New System.Drawing.Point(2, 2)
        Me.ParameterEditionLayoutControl.Name = "ParameterEditionLayoutControl"
        Me.ParameterEditionLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.ParameterEditionLayoutControl.Root = Me.LayoutControlGroup2
        Me.ParameterEditionLayoutControl.Size = New System.Drawing.Size(755, 71)
        Me.ParameterEditionLayoutControl.TabIndex = 5
        Me.ParameterEditionLayoutControl.Text = "LayoutControl1"
        '
        'AyudaMultipleComboBoxEdit
        '
        Me.AyudaMultipleComboBoxEdit.Location = New System.Drawing.Point(726, 28)
        Me.AyudaMultipleComboBoxEdit.MenuManager = Me.RibbonControl
        Me.AyudaMultipleComboBoxEdit.Name = "AyudaMultipleComboBoxEdit"
        Me.AyudaMultipleComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.AyudaMultipleComboBoxEdit.Properties.Items.AddRange(New Object() {"No", "Si"})
        Me.AyudaMultipleComboBoxEdit.Size = New System.Drawing.Size(98, 20)
        Me.AyudaMultipleComboBoxEdit.StyleController = Me.ParameterEditionLayoutControl
        ToolTipTitleItem3.Text = "Ayuda Múltiple"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Indica si la ayuda seleccionada debe desplegarse como una ayuda multple, que perm" &
    "ite seleccionar más de un elemento de la lista."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.AyudaMultipleComboBoxEdit.SuperTip = SuperToolTip2
        Me.AyudaMultipleComboBoxEdit.TabIndex = 12
        '
        'FiltroPadreComboBoxEdit
        '
        Me.FiltroPadreComboBoxEdit.Location = New System.Drawing.Point(624, 28)
        Me.FiltroPadreComboBoxEdit.Name = "FiltroPadreComboBoxEdit"
        Me.FiltroPadreComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.FiltroPadreComboBoxEdit.Size = New System.Drawing.Size(98, 20)
        Me.FiltroPadreComboBoxEdit.StyleController = Me.ParameterEditionLayoutControl
        ToolTipTitleItem5.Text = "Filtro Padre"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Indica el nombre del filtro configurado previamente que es el padre para este fil" &
    "tro y permite que la ayuda de este filtro pueda ser prefiltrada."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.FiltroPadreComboBoxEdit.SuperTip = SuperToolTip3
        Me.FiltroPadreComboBoxEdit.TabIndex = 11
        '
        'ReadOnlyComboBoxEdit
        '
        Me.ReadOnlyComboBoxEdit.Location = New System.Drawing.Point(1032, 28)
        Me.ReadOnlyComboBoxEdit.MenuManager = Me.RibbonControl
        Me.ReadOnlyComboBoxEdit.Name = "ReadOnlyComboBoxEdit"
        Me.ReadOnlyComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ReadOnlyComboBoxEdit.Properties.Items.AddRange(New Object() {"No", "Si"})
        Me.ReadOnlyComboBoxEdit.Size = New System.Drawing.Size(98, 20)
        Me.ReadOnlyComboBoxEdit.StyleController = Me.ParameterEditionLayoutControl
        Me.ReadOnlyComboBoxEdit.TabIndex = 12
        '
        'ObligatorioComboBoxEdit
        '
        Me.ObligatorioComboBoxEdit.Location = New System.Drawing.Point(930, 28)
        Me.ObligatorioComboBoxEdit.MenuManager = Me.RibbonControl
        Me.ObligatorioComboBoxEdit.Name = "ObligatorioComboBoxEdit"
        Me.ObligatorioComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ObligatorioComboBoxEdit.Properties.Items.AddRange(New Object() {"No", "Si"})
        Me.ObligatorioComboBoxEdit.Size = New System.Drawing.Size(98, 20)
        Me.ObligatorioComboBoxEdit.StyleController = Me.ParameterEditionLayoutControl
        Me.ObligatorioComboBoxEdit.TabIndex = 11
        '
        'EnvironmentVariableComboBoxEdit
        '
        Me.EnvironmentVariableComboBoxEdit.Location = New System.Drawing.Point(828, 28)
        Me.EnvironmentVariableComboBoxEdit.Name = "EnvironmentVariableComboBoxEdit"
        Me.EnvironmentVariableComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.EnvironmentVariableComboBoxEdit.Size = New System.Drawing.Size(98, 20)
        Me.EnvironmentVariableComboBoxEdit.StyleController = Me.ParameterEditionLayoutControl
        Me.EnvironmentVariableComboBoxEdit.TabIndex = 10
        '
        'DefaultValueTextEdit
        '
        Me.DefaultValueTextEdit.Location = New System.Drawing.Point(420, 28)
        Me.DefaultValueTextEdit.Name = "DefaultValueTextEdit"
        Me.DefaultValueTextEdit.Properties.MaxLength = 4000
        Me.DefaultValueTextEdit.Size = New System.Drawing.Size(98, 20)
        Me.DefaultValueTextEdit.StyleController = Me.ParameterEditionLayoutControl
        ToolTipTitleItem7.Text = "Valor default"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Especifique un valor default para este parametro."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.DefaultValueTextEdit.SuperTip = SuperToolTip4
        Me.DefaultValueTextEdit.TabIndex = 8
        '
        'CompareOperatorComboBoxEdit
        '
        Me.CompareOperatorComboBoxEdit.Location = New System.Drawing.Point(318, 28)
        Me.CompareOperatorComboBoxEdit.Name = "CompareOperatorComboBoxEdit"
        Me.CompareOperatorComboBoxEdit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.CompareOperatorComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CompareOperatorComboBoxEdit.Properties.Items.AddRange(New Object() {"Igual a", "Diferente a", "Mayor que", "Menor que", "Mayor Igual a", "Menor Igual a"})
        Me.CompareOperatorComboBoxEdit.Properties.MaxLength = 30
        Me.CompareOperatorComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.CompareOperatorComboBoxEdit.Size = New System.Drawing.Size(98, 20)
        Me.CompareOperatorComboBoxEdit.StyleController = Me.ParameterEditionLayoutControl
        ToolTipTitleItem9.Text = "Operador de comparacion"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Especifique la opcion que se utilizara para comparar el valor de este parametro. " &
    "Ej. Igual a, Diferente a, etc."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "RalleNia"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.CompareOperatorComboBoxEdit.SuperTip = SuperToolTip5
        Me.CompareOperatorComboBoxEdit.TabIndex = 7
        '
        'FieldTypeComboBoxEdit
        '
        Me.FieldTypeComboBoxEdit.Location = New System.Drawing.Point(216, 28)
        Me.FieldTypeComboBoxEdit.Name = "FieldTypeComboBoxEdit"
        Me.FieldTypeComboBoxEdit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.FieldTypeComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.FieldTypeComboBoxEdit.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.FieldTypeComboBoxEdit.Properties.Items.AddRange(New Object() {"TEXTO", "FECHA", "CLAVE", "NUMERO"})
        Me.FieldTypeComboBoxEdit.Properties.MaxLength = 20
        Me.FieldTypeComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.FieldTypeComboBoxEdit.Size = New System.Drawing.Size(98, 20)
        Me.FieldTypeComboBoxEdit.StyleController = Me.ParameterEditionLayoutControl
        ToolTipTitleItem11.Text = "Tipo de Campo"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Selecciona el tipo de campo del parametro."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "RalleNia"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.FieldTypeComboBoxEdit.SuperTip = SuperToolTip6
        Me.FieldTypeComboBoxEdit.TabIndex = 6
        '
        'DescriptionTextEdit
        '
        Me.DescriptionTextEdit.Location = New System.Drawing.Point(114, 28)
        Me.DescriptionTextEdit.Name = "DescriptionTextEdit"
        Me.DescriptionTextEdit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.DescriptionTextEdit.Properties.MaxLength = 60
        Me.DescriptionTextEdit.Size = New System.Drawing.Size(98, 20)
        Me.DescriptionTextEdit.StyleController = Me.ParameterEditionLayoutControl
        ToolTipTitleItem13.Text = "Descripcion"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Descripcion de la pregunta."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "RalleNia"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.DescriptionTextEdit.SuperTip = SuperToolTip7
        Me.DescriptionTextEdit.TabIndex = 5
        '
        'ParameterNameTextEdit
        '
        Me.ParameterNameTextEdit.Location = New System.Drawing.Point(12, 28)
        Me.ParameterNameTextEdit.Name = "ParameterNameTextEdit"
        Me.ParameterNameTextEdit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.ParameterNameTextEdit.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ParameterNameTextEdit.Properties.MaxLength = 50
        Me.ParameterNameTextEdit.Size = New System.Drawing.Size(98, 20)
        Me.ParameterNameTextEdit.StyleController = Me.ParameterEditionLayoutControl
        ToolTipTitleItem15.Text = "Nombre del parametro"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Especifique el nombre del parametro que puede recibir su reporte. Ejemplo @FechaF" &
    "inal"
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "RalleNia"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.ParameterNameTextEdit.SuperTip = SuperToolTip8
        Me.ParameterNameTextEdit.TabIndex = 4
        '
        'ParameterHelpTextEdit
        '
        Me.ParameterHelpTextEdit.Location = New System.Drawing.Point(522, 28)
        Me.ParameterHelpTextEdit.Name = "ParameterHelpTextEdit"
        Me.ParameterHelpTextEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ParameterHelpTextEdit.Size = New System.Drawing.Size(98, 20)
        Me.ParameterHelpTextEdit.StyleController = Me.ParameterEditionLayoutControl
        ToolTipTitleItem17.Text = "Ayuda"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Selecciona la ayuda a utilizar para este campo."
        ToolTipTitleItem18.LeftIndent = 6
        ToolTipTitleItem18.Text = "RalleNia"
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        SuperToolTip9.Items.Add(ToolTipItem9)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip9.Items.Add(ToolTipTitleItem18)
        Me.ParameterHelpTextEdit.SuperTip = SuperToolTip9
        Me.ParameterHelpTextEdit.TabIndex = 9
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ParameterNameLayoutControlItem, Me.DescriptionLayoutControlItem, Me.FieldTypeLayoutControlItem, Me.CompareOperatorLayoutControlItem, Me.DefaultValueLayoutControlItem, Me.HelpLayoutControlItem, Me.EnvironmentVariableLayoutControlItem, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.FiltroPadreLayoutControlItem, Me.AyudaMultipleLayoutControlItem})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(1142, 60)
        Me.LayoutControlGroup2.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup2.TextVisible = False
        '
        'ParameterNameLayoutControlItem
        '
        Me.ParameterNameLayoutControlItem.Control = Me.ParameterNameTextEdit
        Me.ParameterNameLayoutControlItem.CustomizationFormText = "Nombre Parametro:"
        Me.ParameterNameLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.ParameterNameLayoutControlItem.Name = "ParameterNameLayoutControlItem"
        Me.ParameterNameLayoutControlItem.Size = New System.Drawing.Size(102, 40)
        Me.ParameterNameLayoutControlItem.Text = "Nombre Parametro:"
        Me.ParameterNameLayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.ParameterNameLayoutControlItem.TextSize = New System.Drawing.Size(98, 13)
        '
        'DescriptionLayoutControlItem
        '
        Me.DescriptionLayoutControlItem.Control = Me.DescriptionTextEdit
        Me.DescriptionLayoutControlItem.CustomizationFormText = "Descripcion:"
        Me.DescriptionLayoutControlItem.Location = New System.Drawing.Point(102, 0)
        Me.DescriptionLayoutControlItem.Name = "DescriptionLayoutControlItem"
        Me.DescriptionLayoutControlItem.Size = New System.Drawing.Size(102, 40)
        Me.DescriptionLayoutControlItem.Text = "Descripcion:"
        Me.DescriptionLayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.DescriptionLayoutControlItem.TextSize = New System.Drawing.Size(98, 13)
        '
        'FieldTypeLayoutControlItem
        '
        Me.FieldTypeLayoutControlItem.Control = Me.FieldTypeComboBoxEdit
        Me.FieldTypeLayoutControlItem.CustomizationFormText = "Tipo de Campo:"
        Me.FieldTypeLayoutControlItem.Location = New System.Drawing.Point(204, 0)
        Me.FieldTypeLayoutControlItem.Name = "FieldTypeLayoutControlItem"
        Me.FieldTypeLayoutControlItem.Size = New System.Drawing.Size(102, 40)
        Me.FieldTypeLayoutControlItem.Text = "Tipo de Campo:"
        Me.FieldTypeLayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.FieldTypeLayoutControlItem.TextSize = New System.Drawing.Size(98, 13)
        '
        'CompareOperatorLayoutControlItem
        '
        Me.CompareOperatorLayoutControlItem.Control = Me.CompareOperatorComboBoxEdit
        Me.CompareOperatorLayoutControlItem.CustomizationFormText = "Comparador:"
        Me.CompareOperatorLayoutControlItem.Location = New System.Drawing.Point(306, 0)
        Me.CompareOperatorLayoutControlItem.Name = "CompareOperatorLayoutControlItem"
        Me.CompareOperatorLayoutControlItem.Size = New System.Drawing.Size(102, 40)
        Me.CompareOperatorLayoutControlItem.Text = "Comparador:"
        Me.CompareOperatorLayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.CompareOperatorLayoutControlItem.TextSize = New System.Drawing.Size(98, 13)
        '
        'DefaultValueLayoutControlItem
        '
        Me.DefaultValueLayoutControlItem.Control = Me.DefaultValueTextEdit
        Me.DefaultValueLayoutControlItem.CustomizationFormText = "Valor default:"
        Me.DefaultValueLayoutControlItem.Location = New System.Drawing.Point(408, 0)
        Me.DefaultValueLayoutControlItem.Name = "DefaultValueLayoutControlItem"
        Me.DefaultValueLayoutControlItem.Size = New System.Drawing.Size(102, 40)
        Me.DefaultValueLayoutControlItem.Text = "Valor default:"
        Me.DefaultValueLayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.DefaultValueLayoutControlItem.TextSize = New System.Drawing.Size(98, 13)
        '
        'HelpLayoutControlItem
        '
        Me.HelpLayoutControlItem.Control = Me.ParameterHelpTextEdit
        Me.HelpLayoutControlItem.CustomizationFormText = "Ayuda:"
        Me.HelpLayoutControlItem.Location = New System.Drawing.Point(510, 0)
        Me.HelpLayoutControlItem.Name = "HelpLayoutControlItem"
        Me.HelpLayoutControlItem.Size = New System.Drawing.Size(102, 40)
        Me.HelpLayoutControlItem.Text = "Ayuda:"
        Me.HelpLayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.HelpLayoutControlItem.TextSize = New System.Drawing.Size(98, 13)
        '
        'EnvironmentVariableLayoutControlItem
        '
        Me.EnvironmentVariableLayoutControlItem.Control = Me.EnvironmentVariableComboBoxEdit
        Me.EnvironmentVariableLayoutControlItem.CustomizationFormText = "Variable de Entorno:"
        Me.EnvironmentVariableLayoutControlItem.Location = New System.Drawing.Point(816, 0)
        Me.EnvironmentVariableLayoutControlItem.Name = "EnvironmentVariableLayoutControlItem"
        Me.EnvironmentVariableLayoutControlItem.Size = New System.Drawing.Size(102, 40)
        Me.EnvironmentVariableLayoutControlItem.Text = "Variable de Entorno:"
        Me.EnvironmentVariableLayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.EnvironmentVariableLayoutControlItem.TextSize = New System.Drawing.Size(98, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ObligatorioComboBoxEdit
        Me.LayoutControlItem3.CustomizationFormText = "Obligatorio"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(918, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(102, 40)
        Me.LayoutControlItem3.Text = "Obligatorio"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(98, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ReadOnlyComboBoxEdit
        Me.LayoutControlItem4.CustomizationFormText = "Solo Lectura"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(1020, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(102, 40)
        Me.LayoutControlItem4.Text = "Solo Lectura"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(98, 13)
        '
        'FiltroPadreLayoutControlItem
        '
        Me.FiltroPadreLayoutControlItem.Control = Me.FiltroPadreComboBoxEdit
        Me.FiltroPadreLayoutControlItem.CustomizationFormText = "Filtro Padre:"
        Me.FiltroPadreLayoutControlItem.Location = New System.Drawing.Point(612, 0)
        Me.FiltroPadreLayoutControlItem.Name = "FiltroPadreLayoutControlItem"
        Me.FiltroPadreLayoutControlItem.Size = New System.Drawing.Size(102, 40)
        Me.FiltroPadreLayoutControlItem.Text = "Filtro Padre:"
        Me.FiltroPadreLayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.FiltroPadreLayoutControlItem.TextSize = New System.Drawing.Size(98, 13)
        '
        'AyudaMultipleLayoutControlItem
        '
        Me.AyudaMultipleLayoutControlItem.Control = Me.AyudaMultipleComboBoxEdit
        Me.AyudaMultipleLayoutControlItem.CustomizationFormText = "Ayuda Múltiple:"
        Me.AyudaMultipleLayoutControlItem.Location = New System.Drawing.Point(714, 0)
        Me.AyudaMultipleLayoutControlItem.Name = "AyudaMultipleLayoutControlItem"
        Me.AyudaMultipleLayoutControlItem.Size = New System.Drawing.Size(102, 40)
        Me.AyudaMultipleLayoutControlItem.Text = "Ayuda Múltiple:"
        Me.AyudaMultipleLayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.AyudaMultipleLayoutControlItem.TextSize = New System.Drawing.Size(98, 13)
        '
        'ParameterEditorToolStrip
        '
        Me.ParameterEditorToolStrip.Dock = System.Windows.Forms.DockStyle.Right
        Me.ParameterEditorToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ParameterEditorToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ParameterEditorToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAcceptParameter, Me.tsbCancelParameter})
        Me.ParameterEditorToolStrip.Location = New System.Drawing.Point(757, 2)
        Me.ParameterEditorToolStrip.Name = "ParameterEditorToolStrip"
        Me.ParameterEditorToolStrip.Size = New System.Drawing.Size(29, 71)
        Me.ParameterEditorToolStrip.TabIndex = 4
        Me.ParameterEditorToolStrip.Text = "ToolStrip1"
        '
        'tsbAcceptParameter
        '
        Me.tsbAcceptParameter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAcceptParameter.Image = CType(resources.GetObject("tsbAcceptParameter.Image"), System.Drawing.Image)
        Me.tsbAcceptParameter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAcceptParameter.Name = "tsbAcceptParameter"
        Me.tsbAcceptParameter.Size = New System.Drawing.Size(26, 28)
        Me.tsbAcceptParameter.Text = "Aceptar"
        '
        'tsbCancelParameter
        '
        Me.tsbCancelParameter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCancelParameter.Image = My.Resources.Resources.cancel_24
        Me.tsbCancelParameter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancelParameter.Name = "tsbCancelParameter"
        Me.tsbCancelParameter.Size = New System.Drawing.Size(26, 28)
        Me.tsbCancelParameter.Text = "Cancelar"
        '
        'SQLStatementLayoutControl
        '
        Me.SQLStatementLayoutControl.Controls.Add(Me.SqlStatementMemoEdit)
        Me.SQLStatementLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SQLStatementLayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.SQLStatementLayoutControl.Name = "SQLStatementLayoutControl"
        Me.SQLStatementLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.SQLStatementLayoutControl.Root = Me.LayoutControlGroup3
        Me.SQLStatementLayoutControl.Size = New System.Drawing.Size(788, 154)
        Me.SQLStatementLayoutControl.TabIndex = 1
        Me.SQLStatementLayoutControl.Text = "LayoutControl1"
        '
        'SqlStatementMemoEdit
        '
        Me.SqlStatementMemoEdit.Location = New System.Drawing.Point(24, 43)
        Me.SqlStatementMemoEdit.Name = "SqlStatementMemoEdit"
        Me.SqlStatementMemoEdit.Properties.AcceptsTab = True
        Me.SqlStatementMemoEdit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.SqlStatementMemoEdit.Properties.Appearance.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SqlStatementMemoEdit.Properties.Appearance.Options.UseFont = True
        Me.SqlStatementMemoEdit.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.SqlStatementMemoEdit.Properties.MaxLength = 20000
        Me.SqlStatementMemoEdit.Properties.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.SqlStatementMemoEdit.Size = New System.Drawing.Size(740, 87)
        Me.SqlStatementMemoEdit.StyleController = Me.SQLStatementLayoutControl
        ToolTipTitleItem19.Text = "Estatuto SQL"
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = "Indica el estatuto SQL que se utiliza para crear su reporte."
        ToolTipTitleItem20.LeftIndent = 6
        ToolTipTitleItem20.Text = "RalleNia"
        SuperToolTip10.Items.Add(ToolTipTitleItem19)
        SuperToolTip10.Items.Add(ToolTipItem10)
        SuperToolTip10.Items.Add(ToolTipSeparatorItem10)
        SuperToolTip10.Items.Add(ToolTipTitleItem20)
        Me.SqlStatementMemoEdit.SuperTip = SuperToolTip10
        Me.SqlStatementMemoEdit.TabIndex = 0
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup3.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup3.GroupBordersVisible = False
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.SQLStatementLayoutControlGroup})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(788, 154)
        Me.LayoutControlGroup3.Text = "LayoutControlGroup2"
        Me.LayoutControlGroup3.TextVisible = False
        '
        'SQLStatementLayoutControlGroup
        '
        Me.SQLStatementLayoutControlGroup.CustomizationFormText = "Estatutos SQL"
        Me.SQLStatementLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.SqlStatementLayoutControlItem})
        Me.SQLStatementLayoutControlGroup.Location = New System.Drawing.Point(0, 0)
        Me.SQLStatementLayoutControlGroup.Name = "SQLStatementLayoutControlGroup"
        Me.SQLStatementLayoutControlGroup.Size = New System.Drawing.Size(768, 134)
        Me.SQLStatementLayoutControlGroup.Text = "Estatutos SQL"
        '
        'SqlStatementLayoutControlItem
        '
        Me.SqlStatementLayoutControlItem.Control = Me.SqlStatementMemoEdit
        Me.SqlStatementLayoutControlItem.CustomizationFormText = "SqlStatementLayoutControlItem"
        Me.SqlStatementLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.SqlStatementLayoutControlItem.Name = "SqlStatementLayoutControlItem"
        Me.SqlStatementLayoutControlItem.Size = New System.Drawing.Size(744, 91)
        Me.SqlStatementLayoutControlItem.Text = "SqlStatementLayoutControlItem"
        Me.SqlStatementLayoutControlItem.TextSize = New System.Drawing.Size(0, 0)
        Me.SqlStatementLayoutControlItem.TextToControlDistance = 0
        Me.SqlStatementLayoutControlItem.TextVisible = False
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Report Edit 2.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "Save 2.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Save.png")
        '
        'FiltroPadreGridColumn
        '
        Me.FiltroPadreGridColumn.Caption = "Filtro Padre"
        Me.FiltroPadreGridColumn.FieldName = "FiltroPadre"
        Me.FiltroPadreGridColumn.Name = "FiltroPadreGridColumn"
        Me.FiltroPadreGridColumn.OptionsColumn.AllowEdit = False
        Me.FiltroPadreGridColumn.OptionsColumn.AllowFocus = False
        Me.FiltroPadreGridColumn.OptionsColumn.ReadOnly = True
        Me.FiltroPadreGridColumn.Visible = True
        Me.FiltroPadreGridColumn.VisibleIndex = 6
        '
        'xEBR210012
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(788, 579)
        Me.Name = "xEBR210012"
        Me.Text = "Configuración Avanzada de Reportes"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ActualizarPorChkCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GenerateXlsCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportDescriptionTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportDescriptionLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ActualizarPorChkLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainSplitContainerControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainSplitContainerControl.ResumeLayout(False)
        CType(Me.ParameterGridPanelControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ParameterGridPanelControl.ResumeLayout(False)
        Me.ParameterGridPanelControl.PerformLayout()
        CType(Me.ParameterGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ParameterGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HelpRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EnvironmentVariablesRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EnvironmentVariablesRepositoryItemComboBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ParameterPrincipalControlToolStrip.ResumeLayout(False)
        Me.ParameterPrincipalControlToolStrip.PerformLayout()
        CType(Me.ParameterEditionPanelControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ParameterEditionPanelControl.ResumeLayout(False)
        Me.ParameterEditionPanelControl.PerformLayout()
        CType(Me.ParameterEditionLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ParameterEditionLayoutControl.ResumeLayout(False)
        CType(Me.AyudaMultipleComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FiltroPadreComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReadOnlyComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ObligatorioComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EnvironmentVariableComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DefaultValueTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CompareOperatorComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FieldTypeComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DescriptionTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ParameterNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ParameterHelpTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ParameterNameLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DescriptionLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FieldTypeLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CompareOperatorLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DefaultValueLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HelpLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EnvironmentVariableLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FiltroPadreLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AyudaMultipleLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ParameterEditorToolStrip.ResumeLayout(False)
        Me.ParameterEditorToolStrip.PerformLayout()
        CType(Me.SQLStatementLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SQLStatementLayoutControl.ResumeLayout(False)
        CType(Me.SqlStatementMemoEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SQLStatementLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SqlStatementLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
