Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraScheduler
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraRichEdit

Namespace eBOOK.Forms
    Partial Class xEBD470010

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
            Dim SuperToolTip11 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
            Dim ToolTipTitleItem21 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
            Dim ToolTipSeparatorItem11 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
            Dim ToolTipTitleItem22 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBD470010))
            Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
            Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
            Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
            Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
            Me.XMLFileButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
            Me.UpdateChkCheckEdit = New DevExpress.XtraEditors.CheckEdit()
            Me.DescriptionTextEdit = New DevExpress.XtraEditors.TextEdit()
            Me.NameTextEdit = New DevExpress.XtraEditors.TextEdit()
            Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
            Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
            Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
            Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
            Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
            Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
            Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
            Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
            Me.LayoutControl3 = New DevExpress.XtraLayout.LayoutControl()
            Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
            Me.LayoutControl4 = New DevExpress.XtraLayout.LayoutControl()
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
            Me.DescriptionParamTextEdit = New DevExpress.XtraEditors.TextEdit()
            Me.ParameterNameTextEdit = New DevExpress.XtraEditors.TextEdit()
            Me.ParameterHelpTextEdit = New DevExpress.XtraEditors.ButtonEdit()
            Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
            Me.ParameterNameLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
            Me.DescriptionLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
            Me.FieldTypeLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
            Me.CompareOperatorLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
            Me.DefaultValueLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
            Me.HelpLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
            Me.EnvironmentVariableLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
            Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
            Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
            Me.FiltroPadreLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
            Me.AyudaMultipleLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
            Me.ParameterEditorToolStrip = New System.Windows.Forms.ToolStrip()
            Me.tsbAcceptParameter = New System.Windows.Forms.ToolStripButton()
            Me.tsbCancelParameter = New System.Windows.Forms.ToolStripButton()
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
            Me.FiltroPadreGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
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
            Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
            Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
            Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
            Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
            Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
            Me.ToolsRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
            Me.SettingPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
            Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.OptionsRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
            Me.DesignerBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.ParamsBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
            Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
            CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.ClientPanel.SuspendLayout()
            CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SplitContainerControl1.SuspendLayout()
            CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.LayoutControl1.SuspendLayout()
            CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.GroupControl1.SuspendLayout()
            CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.LayoutControl2.SuspendLayout()
            CType(Me.XMLFileButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.UpdateChkCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.DescriptionTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.NameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.LayoutControl3.SuspendLayout()
            CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.GroupControl2.SuspendLayout()
            CType(Me.LayoutControl4, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.LayoutControl4.SuspendLayout()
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
            CType(Me.DescriptionParamTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ParameterNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ParameterHelpTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ParameterNameLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.DescriptionLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.FieldTypeLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.CompareOperatorLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.DefaultValueLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.HelpLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.EnvironmentVariableLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.FiltroPadreLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.AyudaMultipleLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.ParameterEditorToolStrip.SuspendLayout()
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
            CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'RibbonControl
            '
            Me.RibbonControl.ExpandCollapseItem.Id = 0
            Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SaveBarButtonItem, Me.DesignerBarButtonItem, Me.ParamsBarButtonItem})
            Me.RibbonControl.LargeImages = Me.LargeImageCollection
            Me.RibbonControl.MaxItemId = 12
            Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.ToolsRibbonPage})
            Me.RibbonControl.Size = New System.Drawing.Size(790, 130)
            Me.RibbonControl.Toolbar.ShowCustomizeItem = False
            '
            'ClientPanel
            '
            Me.ClientPanel.Controls.Add(Me.SplitContainerControl1)
            Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
            Me.ClientPanel.Size = New System.Drawing.Size(790, 438)
            '
            'GeneralSmallImageCollection
            '
            Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
            Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
            Me.GeneralSmallImageCollection.Images.SetKeyName(4, "1412975925_Revert.png")
            '
            'SplitContainerControl1
            '
            Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.SplitContainerControl1.Horizontal = False
            Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
            Me.SplitContainerControl1.Name = "SplitContainerControl1"
            Me.SplitContainerControl1.Panel1.Controls.Add(Me.LayoutControl1)
            Me.SplitContainerControl1.Panel1.Text = "Panel1"
            Me.SplitContainerControl1.Panel2.Controls.Add(Me.LayoutControl3)
            Me.SplitContainerControl1.Panel2.Text = "Panel2"
            Me.SplitContainerControl1.Size = New System.Drawing.Size(790, 438)
            Me.SplitContainerControl1.SplitterPosition = 167
            Me.SplitContainerControl1.TabIndex = 0
            Me.SplitContainerControl1.Text = "SplitContainerControl1"
            '
            'LayoutControl1
            '
            Me.LayoutControl1.Controls.Add(Me.GroupControl1)
            Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
            Me.LayoutControl1.Name = "LayoutControl1"
            Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
            Me.LayoutControl1.Root = Me.LayoutControlGroup1
            Me.LayoutControl1.Size = New System.Drawing.Size(790, 167)
            Me.LayoutControl1.TabIndex = 0
            Me.LayoutControl1.Text = "LayoutControl1"
            '
            'GroupControl1
            '
            Me.GroupControl1.Controls.Add(Me.LayoutControl2)
            Me.GroupControl1.Location = New System.Drawing.Point(12, 12)
            Me.GroupControl1.Name = "GroupControl1"
            Me.GroupControl1.Size = New System.Drawing.Size(766, 143)
            Me.GroupControl1.TabIndex = 4
            Me.GroupControl1.Text = "Configuración general"
            '
            'LayoutControl2
            '
            Me.LayoutControl2.Controls.Add(Me.XMLFileButtonEdit)
            Me.LayoutControl2.Controls.Add(Me.UpdateChkCheckEdit)
            Me.LayoutControl2.Controls.Add(Me.DescriptionTextEdit)
            Me.LayoutControl2.Controls.Add(Me.NameTextEdit)
            Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
            Me.LayoutControl2.Location = New System.Drawing.Point(2, 20)
            Me.LayoutControl2.Name = "LayoutControl2"
            Me.LayoutControl2.OptionsView.UseDefaultDragAndDropRendering = False
            Me.LayoutControl2.Root = Me.LayoutControlGroup2
            Me.LayoutControl2.Size = New System.Drawing.Size(762, 121)
            Me.LayoutControl2.TabIndex = 0
            Me.LayoutControl2.Text = "LayoutControl2"
            '
            'XMLFileButtonEdit
            '
            Me.XMLFileButtonEdit.Location = New System.Drawing.Point(77, 60)
            Me.XMLFileButtonEdit.MenuManager = Me.RibbonControl
            Me.XMLFileButtonEdit.Name = "XMLFileButtonEdit"
            Me.XMLFileButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
            Me.XMLFileButtonEdit.Properties.ReadOnly = True
            Me.XMLFileButtonEdit.Size = New System.Drawing.Size(673, 20)
            Me.XMLFileButtonEdit.StyleController = Me.LayoutControl2
            Me.XMLFileButtonEdit.TabIndex = 7
            '
            'UpdateChkCheckEdit
            '
            Me.UpdateChkCheckEdit.EditValue = True
            Me.UpdateChkCheckEdit.Location = New System.Drawing.Point(382, 12)
            Me.UpdateChkCheckEdit.MenuManager = Me.RibbonControl
            Me.UpdateChkCheckEdit.Name = "UpdateChkCheckEdit"
            Me.UpdateChkCheckEdit.Properties.Caption = "Actualizar por el Chk"
            Me.UpdateChkCheckEdit.Size = New System.Drawing.Size(368, 19)
            Me.UpdateChkCheckEdit.StyleController = Me.LayoutControl2
            Me.UpdateChkCheckEdit.TabIndex = 6
            '
            'DescriptionTextEdit
            '
            Me.DescriptionTextEdit.Location = New System.Drawing.Point(77, 36)
            Me.DescriptionTextEdit.MenuManager = Me.RibbonControl
            Me.DescriptionTextEdit.Name = "DescriptionTextEdit"
            Me.DescriptionTextEdit.Size = New System.Drawing.Size(673, 20)
            Me.DescriptionTextEdit.StyleController = Me.LayoutControl2
            Me.DescriptionTextEdit.TabIndex = 5
            '
            'NameTextEdit
            '
            Me.NameTextEdit.Location = New System.Drawing.Point(77, 12)
            Me.NameTextEdit.MenuManager = Me.RibbonControl
            Me.NameTextEdit.Name = "NameTextEdit"
            Me.NameTextEdit.Size = New System.Drawing.Size(301, 20)
            Me.NameTextEdit.StyleController = Me.LayoutControl2
            Me.NameTextEdit.TabIndex = 4
            '
            'LayoutControlGroup2
            '
            Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
            Me.LayoutControlGroup2.GroupBordersVisible = False
            Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.EmptySpaceItem1, Me.LayoutControlItem3, Me.LayoutControlItem5, Me.LayoutControlItem10})
            Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
            Me.LayoutControlGroup2.Size = New System.Drawing.Size(762, 121)
            Me.LayoutControlGroup2.TextVisible = False
            '
            'LayoutControlItem2
            '
            Me.LayoutControlItem2.AppearanceItemCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.LayoutControlItem2.AppearanceItemCaption.Options.UseForeColor = True
            Me.LayoutControlItem2.Control = Me.NameTextEdit
            Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
            Me.LayoutControlItem2.Name = "LayoutControlItem2"
            Me.LayoutControlItem2.Size = New System.Drawing.Size(370, 24)
            Me.LayoutControlItem2.Text = "Nombre:"
            Me.LayoutControlItem2.TextSize = New System.Drawing.Size(62, 13)
            '
            'EmptySpaceItem1
            '
            Me.EmptySpaceItem1.AllowHotTrack = False
            Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 72)
            Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
            Me.EmptySpaceItem1.Size = New System.Drawing.Size(742, 29)
            Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
            '
            'LayoutControlItem3
            '
            Me.LayoutControlItem3.Control = Me.DescriptionTextEdit
            Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 24)
            Me.LayoutControlItem3.Name = "LayoutControlItem3"
            Me.LayoutControlItem3.Size = New System.Drawing.Size(742, 24)
            Me.LayoutControlItem3.Text = "Descripción:"
            Me.LayoutControlItem3.TextSize = New System.Drawing.Size(62, 13)
            '
            'LayoutControlItem5
            '
            Me.LayoutControlItem5.Control = Me.UpdateChkCheckEdit
            Me.LayoutControlItem5.Location = New System.Drawing.Point(370, 0)
            Me.LayoutControlItem5.Name = "LayoutControlItem5"
            Me.LayoutControlItem5.Size = New System.Drawing.Size(372, 24)
            Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
            Me.LayoutControlItem5.TextVisible = False
            '
            'LayoutControlItem10
            '
            Me.LayoutControlItem10.AppearanceItemCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            Me.LayoutControlItem10.AppearanceItemCaption.Options.UseForeColor = True
            Me.LayoutControlItem10.Control = Me.XMLFileButtonEdit
            Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 48)
            Me.LayoutControlItem10.Name = "LayoutControlItem10"
            Me.LayoutControlItem10.Size = New System.Drawing.Size(742, 24)
            Me.LayoutControlItem10.Text = "Archivo XML:"
            Me.LayoutControlItem10.TextSize = New System.Drawing.Size(62, 13)
            '
            'LayoutControlGroup1
            '
            Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
            Me.LayoutControlGroup1.GroupBordersVisible = False
            Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
            Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
            Me.LayoutControlGroup1.Size = New System.Drawing.Size(790, 167)
            Me.LayoutControlGroup1.TextVisible = False
            '
            'LayoutControlItem1
            '
            Me.LayoutControlItem1.Control = Me.GroupControl1
            Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
            Me.LayoutControlItem1.Name = "LayoutControlItem1"
            Me.LayoutControlItem1.Size = New System.Drawing.Size(770, 147)
            Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
            Me.LayoutControlItem1.TextVisible = False
            '
            'LayoutControl3
            '
            Me.LayoutControl3.Controls.Add(Me.GroupControl2)
            Me.LayoutControl3.Dock = System.Windows.Forms.DockStyle.Fill
            Me.LayoutControl3.Location = New System.Drawing.Point(0, 0)
            Me.LayoutControl3.Name = "LayoutControl3"
            Me.LayoutControl3.OptionsView.UseDefaultDragAndDropRendering = False
            Me.LayoutControl3.Root = Me.LayoutControlGroup3
            Me.LayoutControl3.Size = New System.Drawing.Size(790, 266)
            Me.LayoutControl3.TabIndex = 0
            Me.LayoutControl3.Text = "LayoutControl3"
            '
            'GroupControl2
            '
            Me.GroupControl2.Controls.Add(Me.LayoutControl4)
            Me.GroupControl2.Location = New System.Drawing.Point(12, 12)
            Me.GroupControl2.Name = "GroupControl2"
            Me.GroupControl2.Size = New System.Drawing.Size(766, 242)
            Me.GroupControl2.TabIndex = 4
            Me.GroupControl2.Text = "Parámetros"
            '
            'LayoutControl4
            '
            Me.LayoutControl4.Controls.Add(Me.ParameterEditionPanelControl)
            Me.LayoutControl4.Controls.Add(Me.ParameterGridPanelControl)
            Me.LayoutControl4.Dock = System.Windows.Forms.DockStyle.Fill
            Me.LayoutControl4.Location = New System.Drawing.Point(2, 20)
            Me.LayoutControl4.Name = "LayoutControl4"
            Me.LayoutControl4.OptionsView.UseDefaultDragAndDropRendering = False
            Me.LayoutControl4.Root = Me.LayoutControlGroup4
            Me.LayoutControl4.Size = New System.Drawing.Size(762, 220)
            Me.LayoutControl4.TabIndex = 0
            Me.LayoutControl4.Text = "LayoutControl4"
            '
            'ParameterEditionPanelControl
            '
            Me.ParameterEditionPanelControl.Controls.Add(Me.ParameterEditionLayoutControl)
            Me.ParameterEditionPanelControl.Controls.Add(Me.ParameterEditorToolStrip)
            Me.ParameterEditionPanelControl.Location = New System.Drawing.Point(12, 122)
            Me.ParameterEditionPanelControl.Name = "ParameterEditionPanelControl"
            Me.ParameterEditionPanelControl.Size = New System.Drawing.Size(738, 86)
            Me.ParameterEditionPanelControl.TabIndex = 5
            Me.ParameterEditionPanelControl.Visible = False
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
            Me.ParameterEditionLayoutControl.Controls.Add(Me.DescriptionParamTextEdit)
            Me.ParameterEditionLayoutControl.Controls.Add(Me.ParameterNameTextEdit)
            Me.ParameterEditionLayoutControl.Controls.Add(Me.ParameterHelpTextEdit)
            Me.ParameterEditionLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ParameterEditionLayoutControl.Location = New System.Drawing.Point(2, 2)
            Me.ParameterEditionLayoutControl.Name = "ParameterEditionLayoutControl"
            Me.ParameterEditionLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
            Me.ParameterEditionLayoutControl.Root = Me.LayoutControlGroup5
            Me.ParameterEditionLayoutControl.Size = New System.Drawing.Size(705, 82)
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
            ToolTipTitleItem1.Text = "Ayuda Múltiple"
            ToolTipItem1.LeftIndent = 6
            ToolTipItem1.Text = "Indica si la ayuda seleccionada debe desplegarse como una ayuda multple, que perm" & _
    "ite seleccionar más de un elemento de la lista."
            ToolTipTitleItem2.LeftIndent = 6
            ToolTipTitleItem2.Text = "Ejemplo Software"
            SuperToolTip1.Items.Add(ToolTipTitleItem1)
            SuperToolTip1.Items.Add(ToolTipItem1)
            SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
            SuperToolTip1.Items.Add(ToolTipTitleItem2)
            Me.AyudaMultipleComboBoxEdit.SuperTip = SuperToolTip1
            Me.AyudaMultipleComboBoxEdit.TabIndex = 12
            '
            'FiltroPadreComboBoxEdit
            '
            Me.FiltroPadreComboBoxEdit.Location = New System.Drawing.Point(624, 28)
            Me.FiltroPadreComboBoxEdit.Name = "FiltroPadreComboBoxEdit"
            Me.FiltroPadreComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
            Me.FiltroPadreComboBoxEdit.Size = New System.Drawing.Size(98, 20)
            Me.FiltroPadreComboBoxEdit.StyleController = Me.ParameterEditionLayoutControl
            ToolTipTitleItem3.Text = "Filtro Padre"
            ToolTipItem2.LeftIndent = 6
            ToolTipItem2.Text = "Indica el nombre del filtro configurado previamente que es el padre para este fi" & _
    "ltro y permite que la ayuda de este filtro pueda ser prefiltrada."
            ToolTipTitleItem4.LeftIndent = 6
            ToolTipTitleItem4.Text = "Ejemplo Software"
            SuperToolTip2.Items.Add(ToolTipTitleItem3)
            SuperToolTip2.Items.Add(ToolTipItem2)
            SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
            SuperToolTip2.Items.Add(ToolTipTitleItem4)
            Me.FiltroPadreComboBoxEdit.SuperTip = SuperToolTip2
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
            ToolTipTitleItem5.Text = "Valor default"
            ToolTipItem3.LeftIndent = 6
            ToolTipItem3.Text = "Especifique un valor default para este parametro."
            ToolTipTitleItem6.LeftIndent = 6
            ToolTipTitleItem6.Text = "Ejemplo Software"
            SuperToolTip3.Items.Add(ToolTipTitleItem5)
            SuperToolTip3.Items.Add(ToolTipItem3)
            SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
            SuperToolTip3.Items.Add(ToolTipTitleItem6)
            Me.DefaultValueTextEdit.SuperTip = SuperToolTip3
            Me.DefaultValueTextEdit.TabIndex = 8
            '
            'CompareOperatorComboBoxEdit
            '
            Me.CompareOperatorComboBoxEdit.Location = New System.Drawing.Point(318, 28)
            Me.CompareOperatorComboBoxEdit.Name = "CompareOperatorComboBoxEdit"
            Me.CompareOperatorComboBoxEdit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
            Me.CompareOperatorComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
            Me.CompareOperatorComboBoxEdit.Properties.Items.AddRange(New Object() {"Igual a", "Diferente a", "Mayor que", "Menor que", "Mayor Igual a", "Menor Igual a"})
            Me.CompareOperatorComboBoxEdit.Properties.MaxLength = 30
            Me.CompareOperatorComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
            Me.CompareOperatorComboBoxEdit.Size = New System.Drawing.Size(98, 20)
            Me.CompareOperatorComboBoxEdit.StyleController = Me.ParameterEditionLayoutControl
            ToolTipTitleItem7.Text = "Operador de comparacion"
            ToolTipItem4.LeftIndent = 6
            ToolTipItem4.Text = "Especifique la opcion que se utilizara para comparar el valor de este parametro. " & _
    "Ej. Igual a, Diferente a, etc."
            ToolTipTitleItem8.LeftIndent = 6
            ToolTipTitleItem8.Text = "Ejemplo Software"
            SuperToolTip4.Items.Add(ToolTipTitleItem7)
            SuperToolTip4.Items.Add(ToolTipItem4)
            SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
            SuperToolTip4.Items.Add(ToolTipTitleItem8)
            Me.CompareOperatorComboBoxEdit.SuperTip = SuperToolTip4
            Me.CompareOperatorComboBoxEdit.TabIndex = 7
            '
            'FieldTypeComboBoxEdit
            '
            Me.FieldTypeComboBoxEdit.Location = New System.Drawing.Point(216, 28)
            Me.FieldTypeComboBoxEdit.Name = "FieldTypeComboBoxEdit"
            Me.FieldTypeComboBoxEdit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
            Me.FieldTypeComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
            Me.FieldTypeComboBoxEdit.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.FieldTypeComboBoxEdit.Properties.Items.AddRange(New Object() {"TEXTO", "FECHA", "CLAVE", "NUMERO"})
            Me.FieldTypeComboBoxEdit.Properties.MaxLength = 20
            Me.FieldTypeComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
            Me.FieldTypeComboBoxEdit.Size = New System.Drawing.Size(98, 20)
            Me.FieldTypeComboBoxEdit.StyleController = Me.ParameterEditionLayoutControl
            ToolTipTitleItem9.Text = "Tipo de Campo"
            ToolTipItem5.LeftIndent = 6
            ToolTipItem5.Text = "Selecciona el tipo de campo del parametro."
            ToolTipTitleItem10.LeftIndent = 6
            ToolTipTitleItem10.Text = "Ejemplo Software"
            SuperToolTip5.Items.Add(ToolTipTitleItem9)
            SuperToolTip5.Items.Add(ToolTipItem5)
            SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
            SuperToolTip5.Items.Add(ToolTipTitleItem10)
            Me.FieldTypeComboBoxEdit.SuperTip = SuperToolTip5
            Me.FieldTypeComboBoxEdit.TabIndex = 6
            '
            'DescriptionParamTextEdit
            '
            Me.DescriptionParamTextEdit.Location = New System.Drawing.Point(114, 28)
            Me.DescriptionParamTextEdit.Name = "DescriptionParamTextEdit"
            Me.DescriptionParamTextEdit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
            Me.DescriptionParamTextEdit.Properties.MaxLength = 60
            Me.DescriptionParamTextEdit.Size = New System.Drawing.Size(98, 20)
            Me.DescriptionParamTextEdit.StyleController = Me.ParameterEditionLayoutControl
            ToolTipTitleItem11.Text = "Descripcion"
            ToolTipItem6.LeftIndent = 6
            ToolTipItem6.Text = "Descripcion de la pregunta."
            ToolTipTitleItem12.LeftIndent = 6
            ToolTipTitleItem12.Text = "Ejemplo Software"
            SuperToolTip6.Items.Add(ToolTipTitleItem11)
            SuperToolTip6.Items.Add(ToolTipItem6)
            SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
            SuperToolTip6.Items.Add(ToolTipTitleItem12)
            Me.DescriptionParamTextEdit.SuperTip = SuperToolTip6
            Me.DescriptionParamTextEdit.TabIndex = 5
            '
            'ParameterNameTextEdit
            '
            Me.ParameterNameTextEdit.Location = New System.Drawing.Point(12, 28)
            Me.ParameterNameTextEdit.Name = "ParameterNameTextEdit"
            Me.ParameterNameTextEdit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
            Me.ParameterNameTextEdit.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
            Me.ParameterNameTextEdit.Properties.MaxLength = 50
            Me.ParameterNameTextEdit.Size = New System.Drawing.Size(98, 20)
            Me.ParameterNameTextEdit.StyleController = Me.ParameterEditionLayoutControl
            ToolTipTitleItem13.Text = "Nombre del parametro"
            ToolTipItem7.LeftIndent = 6
            ToolTipItem7.Text = "Especifique el nombre del parametro que puede recibir su reporte. Ejemplo @FechaF" & _
    "inal"
            ToolTipTitleItem14.LeftIndent = 6
            ToolTipTitleItem14.Text = "Ejemplo Software"
            SuperToolTip7.Items.Add(ToolTipTitleItem13)
            SuperToolTip7.Items.Add(ToolTipItem7)
            SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
            SuperToolTip7.Items.Add(ToolTipTitleItem14)
            Me.ParameterNameTextEdit.SuperTip = SuperToolTip7
            Me.ParameterNameTextEdit.TabIndex = 4
            '
            'ParameterHelpTextEdit
            '
            Me.ParameterHelpTextEdit.Location = New System.Drawing.Point(522, 28)
            Me.ParameterHelpTextEdit.Name = "ParameterHelpTextEdit"
            Me.ParameterHelpTextEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
            Me.ParameterHelpTextEdit.Size = New System.Drawing.Size(98, 20)
            Me.ParameterHelpTextEdit.StyleController = Me.ParameterEditionLayoutControl
            ToolTipTitleItem15.Text = "Ayuda"
            ToolTipItem8.LeftIndent = 6
            ToolTipItem8.Text = "Selecciona la ayuda a utilizar para este campo."
            ToolTipTitleItem16.LeftIndent = 6
            ToolTipTitleItem16.Text = "Ejemplo Software"
            SuperToolTip8.Items.Add(ToolTipTitleItem15)
            SuperToolTip8.Items.Add(ToolTipItem8)
            SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
            SuperToolTip8.Items.Add(ToolTipTitleItem16)
            Me.ParameterHelpTextEdit.SuperTip = SuperToolTip8
            Me.ParameterHelpTextEdit.TabIndex = 9
            '
            'LayoutControlGroup5
            '
            Me.LayoutControlGroup5.CustomizationFormText = "LayoutControlGroup1"
            Me.LayoutControlGroup5.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
            Me.LayoutControlGroup5.GroupBordersVisible = False
            Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ParameterNameLayoutControlItem, Me.DescriptionLayoutControlItem, Me.FieldTypeLayoutControlItem, Me.CompareOperatorLayoutControlItem, Me.DefaultValueLayoutControlItem, Me.HelpLayoutControlItem, Me.EnvironmentVariableLayoutControlItem, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.FiltroPadreLayoutControlItem, Me.AyudaMultipleLayoutControlItem})
            Me.LayoutControlGroup5.Name = "LayoutControlGroup1"
            Me.LayoutControlGroup5.Size = New System.Drawing.Size(1142, 65)
            Me.LayoutControlGroup5.TextVisible = False
            '
            'ParameterNameLayoutControlItem
            '
            Me.ParameterNameLayoutControlItem.Control = Me.ParameterNameTextEdit
            Me.ParameterNameLayoutControlItem.CustomizationFormText = "Nombre Parametro:"
            Me.ParameterNameLayoutControlItem.Location = New System.Drawing.Point(0, 0)
            Me.ParameterNameLayoutControlItem.Name = "ParameterNameLayoutControlItem"
            Me.ParameterNameLayoutControlItem.Size = New System.Drawing.Size(102, 45)
            Me.ParameterNameLayoutControlItem.Text = "Nombre Parametro:"
            Me.ParameterNameLayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
            Me.ParameterNameLayoutControlItem.TextSize = New System.Drawing.Size(98, 13)
            '
            'DescriptionLayoutControlItem
            '
            Me.DescriptionLayoutControlItem.Control = Me.DescriptionParamTextEdit
            Me.DescriptionLayoutControlItem.CustomizationFormText = "Descripcion:"
            Me.DescriptionLayoutControlItem.Location = New System.Drawing.Point(102, 0)
            Me.DescriptionLayoutControlItem.Name = "DescriptionLayoutControlItem"
            Me.DescriptionLayoutControlItem.Size = New System.Drawing.Size(102, 45)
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
            Me.FieldTypeLayoutControlItem.Size = New System.Drawing.Size(102, 45)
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
            Me.CompareOperatorLayoutControlItem.Size = New System.Drawing.Size(102, 45)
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
            Me.DefaultValueLayoutControlItem.Size = New System.Drawing.Size(102, 45)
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
            Me.HelpLayoutControlItem.Size = New System.Drawing.Size(102, 45)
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
            Me.EnvironmentVariableLayoutControlItem.Size = New System.Drawing.Size(102, 45)
            Me.EnvironmentVariableLayoutControlItem.Text = "Variable de Entorno:"
            Me.EnvironmentVariableLayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
            Me.EnvironmentVariableLayoutControlItem.TextSize = New System.Drawing.Size(98, 13)
            '
            'LayoutControlItem7
            '
            Me.LayoutControlItem7.Control = Me.ObligatorioComboBoxEdit
            Me.LayoutControlItem7.CustomizationFormText = "Obligatorio"
            Me.LayoutControlItem7.Location = New System.Drawing.Point(918, 0)
            Me.LayoutControlItem7.Name = "LayoutControlItem3"
            Me.LayoutControlItem7.Size = New System.Drawing.Size(102, 45)
            Me.LayoutControlItem7.Text = "Obligatorio"
            Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Top
            Me.LayoutControlItem7.TextSize = New System.Drawing.Size(98, 13)
            '
            'LayoutControlItem8
            '
            Me.LayoutControlItem8.Control = Me.ReadOnlyComboBoxEdit
            Me.LayoutControlItem8.CustomizationFormText = "Solo Lectura"
            Me.LayoutControlItem8.Location = New System.Drawing.Point(1020, 0)
            Me.LayoutControlItem8.Name = "LayoutControlItem4"
            Me.LayoutControlItem8.Size = New System.Drawing.Size(102, 45)
            Me.LayoutControlItem8.Text = "Solo Lectura"
            Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Top
            Me.LayoutControlItem8.TextSize = New System.Drawing.Size(98, 13)
            '
            'FiltroPadreLayoutControlItem
            '
            Me.FiltroPadreLayoutControlItem.Control = Me.FiltroPadreComboBoxEdit
            Me.FiltroPadreLayoutControlItem.CustomizationFormText = "Filtro Padre:"
            Me.FiltroPadreLayoutControlItem.Location = New System.Drawing.Point(612, 0)
            Me.FiltroPadreLayoutControlItem.Name = "FiltroPadreLayoutControlItem"
            Me.FiltroPadreLayoutControlItem.Size = New System.Drawing.Size(102, 45)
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
            Me.AyudaMultipleLayoutControlItem.Size = New System.Drawing.Size(102, 45)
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
            Me.ParameterEditorToolStrip.Location = New System.Drawing.Point(707, 2)
            Me.ParameterEditorToolStrip.Name = "ParameterEditorToolStrip"
            Me.ParameterEditorToolStrip.Size = New System.Drawing.Size(29, 82)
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
            'ParameterGridPanelControl
            '
            Me.ParameterGridPanelControl.Controls.Add(Me.ParameterGridControl)
            Me.ParameterGridPanelControl.Controls.Add(Me.ParameterPrincipalControlToolStrip)
            Me.ParameterGridPanelControl.Location = New System.Drawing.Point(12, 12)
            Me.ParameterGridPanelControl.Name = "ParameterGridPanelControl"
            Me.ParameterGridPanelControl.Size = New System.Drawing.Size(738, 106)
            Me.ParameterGridPanelControl.TabIndex = 4
            '
            'ParameterGridControl
            '
            Me.ParameterGridControl.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ParameterGridControl.Location = New System.Drawing.Point(2, 2)
            Me.ParameterGridControl.MainView = Me.ParameterGridView
            Me.ParameterGridControl.Name = "ParameterGridControl"
            Me.ParameterGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemLookUpEdit1, Me.HelpRepositoryItemLookUpEdit, Me.EnvironmentVariablesRepositoryItemComboBox, Me.EnvironmentVariablesRepositoryItemLookUpEdit, Me.RepositoryItemCheckEdit1, Me.RepositoryItemCheckEdit2})
            Me.ParameterGridControl.Size = New System.Drawing.Size(702, 102)
            Me.ParameterGridControl.TabIndex = 8
            Me.ParameterGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ParameterGridView, Me.GridView1})
            '
            'ParameterGridView
            '
            Me.ParameterGridView.ActiveFilterEnabled = False
            Me.ParameterGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ParameterNameGridColumn, Me.ParameterDescriptionGridColumn, Me.FieldTypeGridColumn, Me.CompareOperatorGridColumn, Me.DefaultValueGridColumn, Me.AyudaGridColumn, Me.FiltroPadreGridColumn, Me.EnvironmentVariableGridColumn, Me.IdGridColumn, Me.ObligatorioGridColumn, Me.ReadOnlyGridColumn})
            Me.ParameterGridView.GridControl = Me.ParameterGridControl
            Me.ParameterGridView.Name = "ParameterGridView"
            Me.ParameterGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
            Me.ParameterGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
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
            'EnvironmentVariableGridColumn
            '
            Me.EnvironmentVariableGridColumn.Caption = "Variable de Entorno"
            Me.EnvironmentVariableGridColumn.ColumnEdit = Me.EnvironmentVariablesRepositoryItemLookUpEdit
            Me.EnvironmentVariableGridColumn.FieldName = "EnvironmentVariable"
            Me.EnvironmentVariableGridColumn.Name = "EnvironmentVariableGridColumn"
            Me.EnvironmentVariableGridColumn.ToolTip = "Variable de entorno del sistema que se tomará para responder las preguntas del re" & _
    "porte."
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
            Me.ParameterPrincipalControlToolStrip.Location = New System.Drawing.Point(704, 2)
            Me.ParameterPrincipalControlToolStrip.Name = "ParameterPrincipalControlToolStrip"
            Me.ParameterPrincipalControlToolStrip.Size = New System.Drawing.Size(32, 102)
            Me.ParameterPrincipalControlToolStrip.TabIndex = 7
            Me.ParameterPrincipalControlToolStrip.Text = "ToolStrip1"
            '
            'tsbAddParameter
            '
            Me.tsbAddParameter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
            Me.tsbAddParameter.Image = CType(resources.GetObject("tsbAddParameter.Image"), System.Drawing.Image)
            Me.tsbAddParameter.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.tsbAddParameter.Name = "tsbAddParameter"
            Me.tsbAddParameter.Size = New System.Drawing.Size(29, 28)
            Me.tsbAddParameter.Text = "Agregar"
            '
            'tsbEditParameter
            '
            Me.tsbEditParameter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
            Me.tsbEditParameter.Image = CType(resources.GetObject("tsbEditParameter.Image"), System.Drawing.Image)
            Me.tsbEditParameter.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.tsbEditParameter.Name = "tsbEditParameter"
            Me.tsbEditParameter.Size = New System.Drawing.Size(29, 28)
            Me.tsbEditParameter.Text = "Editar"
            '
            'tsbDeleteParameter
            '
            Me.tsbDeleteParameter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
            Me.tsbDeleteParameter.Image = CType(resources.GetObject("tsbDeleteParameter.Image"), System.Drawing.Image)
            Me.tsbDeleteParameter.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.tsbDeleteParameter.Name = "tsbDeleteParameter"
            Me.tsbDeleteParameter.Size = New System.Drawing.Size(28, 28)
            Me.tsbDeleteParameter.Text = "Borrar"
            '
            'LayoutControlGroup4
            '
            Me.LayoutControlGroup4.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
            Me.LayoutControlGroup4.GroupBordersVisible = False
            Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6, Me.LayoutControlItem9})
            Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
            Me.LayoutControlGroup4.Size = New System.Drawing.Size(762, 220)
            Me.LayoutControlGroup4.TextVisible = False
            '
            'LayoutControlItem6
            '
            Me.LayoutControlItem6.Control = Me.ParameterGridPanelControl
            Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 0)
            Me.LayoutControlItem6.Name = "LayoutControlItem6"
            Me.LayoutControlItem6.Size = New System.Drawing.Size(742, 110)
            Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
            Me.LayoutControlItem6.TextVisible = False
            '
            'LayoutControlItem9
            '
            Me.LayoutControlItem9.Control = Me.ParameterEditionPanelControl
            Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 110)
            Me.LayoutControlItem9.Name = "LayoutControlItem9"
            Me.LayoutControlItem9.Size = New System.Drawing.Size(742, 90)
            Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
            Me.LayoutControlItem9.TextVisible = False
            '
            'LayoutControlGroup3
            '
            Me.LayoutControlGroup3.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
            Me.LayoutControlGroup3.GroupBordersVisible = False
            Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4})
            Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
            Me.LayoutControlGroup3.Size = New System.Drawing.Size(790, 266)
            Me.LayoutControlGroup3.TextVisible = False
            '
            'LayoutControlItem4
            '
            Me.LayoutControlItem4.Control = Me.GroupControl2
            Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
            Me.LayoutControlItem4.Name = "LayoutControlItem4"
            Me.LayoutControlItem4.Size = New System.Drawing.Size(770, 246)
            Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
            Me.LayoutControlItem4.TextVisible = False
            '
            'ToolsRibbonPage
            '
            Me.ToolsRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.SettingPageGroup, Me.OptionsRibbonPageGroup})
            Me.ToolsRibbonPage.Name = "ToolsRibbonPage"
            Me.ToolsRibbonPage.Text = "Opciones"
            '
            'SettingPageGroup
            '
            Me.SettingPageGroup.ItemLinks.Add(Me.SaveBarButtonItem)
            Me.SettingPageGroup.Name = "SettingPageGroup"
            Me.SettingPageGroup.Text = "General"
            '
            'SaveBarButtonItem
            '
            Me.SaveBarButtonItem.Caption = "Guardar"
            Me.SaveBarButtonItem.Id = 9
            Me.SaveBarButtonItem.ImageOptions.Image = My.Resources.Resources.Save_2
            Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
            Me.SaveBarButtonItem.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
            ToolTipTitleItem17.Text = "Guardar"
            ToolTipItem9.LeftIndent = 6
            ToolTipItem9.Text = "Guarda el dashboard"
            ToolTipTitleItem18.LeftIndent = 6
            ToolTipTitleItem18.Text = "Ejemplo Software"
            SuperToolTip9.Items.Add(ToolTipTitleItem17)
            SuperToolTip9.Items.Add(ToolTipItem9)
            SuperToolTip9.Items.Add(ToolTipSeparatorItem9)
            SuperToolTip9.Items.Add(ToolTipTitleItem18)
            Me.SaveBarButtonItem.SuperTip = SuperToolTip9
            '
            'OptionsRibbonPageGroup
            '
            Me.OptionsRibbonPageGroup.ItemLinks.Add(Me.DesignerBarButtonItem)
            Me.OptionsRibbonPageGroup.ItemLinks.Add(Me.ParamsBarButtonItem)
            Me.OptionsRibbonPageGroup.Name = "OptionsRibbonPageGroup"
            Me.OptionsRibbonPageGroup.Text = "Herramientas"
            '
            'DesignerBarButtonItem
            '
            Me.DesignerBarButtonItem.Caption = "Diseñar"
            Me.DesignerBarButtonItem.Id = 10
            Me.DesignerBarButtonItem.ImageOptions.LargeImageIndex = 9
            Me.DesignerBarButtonItem.Name = "DesignerBarButtonItem"
            Me.DesignerBarButtonItem.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
            ToolTipTitleItem19.Text = "Diseñar"
            ToolTipItem10.LeftIndent = 6
            ToolTipItem10.Text = "Abre una ventana donde podrá realizar el diseño del Dashboard con la opción de ap" & _
    "licar el XML generado al Dashboard actual."
            ToolTipTitleItem20.LeftIndent = 6
            ToolTipTitleItem20.Text = "Ejemplo Software"
            SuperToolTip10.Items.Add(ToolTipTitleItem19)
            SuperToolTip10.Items.Add(ToolTipItem10)
            SuperToolTip10.Items.Add(ToolTipSeparatorItem10)
            SuperToolTip10.Items.Add(ToolTipTitleItem20)
            Me.DesignerBarButtonItem.SuperTip = SuperToolTip10
            '
            'ParamsBarButtonItem
            '
            Me.ParamsBarButtonItem.Caption = "Buscar Params"
            Me.ParamsBarButtonItem.Id = 11
            Me.ParamsBarButtonItem.ImageOptions.LargeImageIndex = 10
            Me.ParamsBarButtonItem.Name = "ParamsBarButtonItem"
            Me.ParamsBarButtonItem.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
            ToolTipTitleItem21.Text = "Buscar Parámetros"
            ToolTipItem11.LeftIndent = 6
            ToolTipItem11.Text = "Hace una búsqueda de todos los parámetros requeridos para el Archivo XML seleccio" & _
    "nado."
            ToolTipTitleItem22.LeftIndent = 6
            ToolTipTitleItem22.Text = "Ejemplo Software"
            SuperToolTip11.Items.Add(ToolTipTitleItem21)
            SuperToolTip11.Items.Add(ToolTipItem11)
            SuperToolTip11.Items.Add(ToolTipSeparatorItem11)
            SuperToolTip11.Items.Add(ToolTipTitleItem22)
            Me.ParamsBarButtonItem.SuperTip = SuperToolTip11
            '
            'LargeImageCollection
            '
            Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
            Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
            Me.LargeImageCollection.Images.SetKeyName(0, "Printer Search.png")
            Me.LargeImageCollection.Images.SetKeyName(1, "addDash.png")
            Me.LargeImageCollection.Images.SetKeyName(2, "editDash.png")
            Me.LargeImageCollection.Images.SetKeyName(3, "deleteDash.png")
            Me.LargeImageCollection.Images.SetKeyName(4, "ExcelIcon64.png")
            Me.LargeImageCollection.Images.SetKeyName(5, "Dashboard.png")
            Me.LargeImageCollection.Images.SetKeyName(6, "Excel.png")
            Me.LargeImageCollection.Images.SetKeyName(7, "Printer.png")
            Me.LargeImageCollection.Images.SetKeyName(8, "Search.png")
            Me.LargeImageCollection.Images.SetKeyName(9, "designDash.png")
            Me.LargeImageCollection.Images.SetKeyName(10, "paramsDash.png")
            '
            'xEBD470010
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(790, 599)
            Me.Name = "xEBD470010"
            Me.Text = "xEBD470010"
            CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ClientPanel.ResumeLayout(False)
            CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.SplitContainerControl1.ResumeLayout(False)
            CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.LayoutControl1.ResumeLayout(False)
            CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.GroupControl1.ResumeLayout(False)
            CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
            Me.LayoutControl2.ResumeLayout(False)
            CType(Me.XMLFileButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.UpdateChkCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.DescriptionTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.NameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).EndInit()
            Me.LayoutControl3.ResumeLayout(False)
            CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
            Me.GroupControl2.ResumeLayout(False)
            CType(Me.LayoutControl4, System.ComponentModel.ISupportInitialize).EndInit()
            Me.LayoutControl4.ResumeLayout(False)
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
            CType(Me.DescriptionParamTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ParameterNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ParameterHelpTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ParameterNameLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.DescriptionLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.FieldTypeLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.CompareOperatorLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.DefaultValueLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.HelpLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.EnvironmentVariableLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.FiltroPadreLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.AyudaMultipleLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ParameterEditorToolStrip.ResumeLayout(False)
            Me.ParameterEditorToolStrip.PerformLayout()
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
            CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
    End Class
End Namespace
