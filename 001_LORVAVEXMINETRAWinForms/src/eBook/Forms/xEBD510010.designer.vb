Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBD510010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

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
        Me.components = New System.ComponentModel.Container()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBD510010))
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
        Dim SuperToolTip12 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem23 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem12 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem12 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem24 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.RibbonPage1 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.eLayoutBookConfigGridPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.eLayoutBookConfigGridControl = New DevExpress.XtraGrid.GridControl()
        Me.eLayoutBookConfigGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.BookIdGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BookNameGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.IdGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemLookUpEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.HelpRepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.EnvironmentVariablesRepositoryItemComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.EnvironmentVariablesRepositoryItemLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ParameterPrincipalControlToolStrip = New System.Windows.Forms.ToolStrip()
        Me.tsbAddBookConfig = New System.Windows.Forms.ToolStripButton()
        Me.tsbEditBookConfig = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeleteBookConfig = New System.Windows.Forms.ToolStripButton()
        Me.EditionPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.BookButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.BookLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbAcceptBookConfig = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancelBookConfig = New System.Windows.Forms.ToolStripButton()
        Me.NameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.DescriptionTextEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.FileExtentionTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.SeparatorTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.EndLineTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.DecimalSeparatorTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.SeparationTypeComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.NameLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.DescriptionLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.FileExtentionLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SeparatorLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EndLineLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DecimalSeparatorLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SeparationTypeLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.eLayoutBookConfigLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.miniToolStrip = New System.Windows.Forms.ToolStrip()
        Me.tsbAcceptParameter = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancelParameter = New System.Windows.Forms.ToolStripButton()
        Me.ParameterEditionLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.ParameterHelpTextEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.ParameterNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.TextEdit1 = New DevExpress.XtraEditors.TextEdit()
        Me.FieldTypeComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.CompareOperatorComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.DefaultValueTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.EnvironmentVariableComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ObligatorioComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ReadOnlyComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.FiltroPadreComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.AyudaMultipleComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.AyudaMultipleLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.eLayoutBookConfigGridPanelControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.eLayoutBookConfigGridPanelControl.SuspendLayout()
        CType(Me.eLayoutBookConfigGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.eLayoutBookConfigGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HelpRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EnvironmentVariablesRepositoryItemComboBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EnvironmentVariablesRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ParameterPrincipalControlToolStrip.SuspendLayout()
        CType(Me.EditionPanelControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EditionPanelControl.SuspendLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.BookButtonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.NameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DescriptionTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileExtentionTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SeparatorTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EndLineTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DecimalSeparatorTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SeparationTypeComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DescriptionLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileExtentionLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SeparatorLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EndLineLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DecimalSeparatorLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SeparationTypeLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.eLayoutBookConfigLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ParameterEditionLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ParameterHelpTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ParameterNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FieldTypeComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CompareOperatorComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DefaultValueTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EnvironmentVariableComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ObligatorioComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReadOnlyComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FiltroPadreComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AyudaMultipleComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AyudaMultipleLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SaveBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 130)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.LayoutControl1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 130)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 418)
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
        Me.RibbonPage1.Text = "Configuracion de Layout"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.SaveBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "ABC"
        '
        'SaveBarButtonItem
        '
        Me.SaveBarButtonItem.Caption = "Guardar"
        Me.SaveBarButtonItem.Id = 8
        Me.SaveBarButtonItem.ImageOptions.LargeImageIndex = 0
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        ToolTipTitleItem1.Text = "Guardar"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Guarda la información configurada en el book de menus Visuales"
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Contoso Software"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.SaveBarButtonItem.SuperTip = SuperToolTip1
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Save.png")
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.eLayoutBookConfigGridPanelControl)
        Me.LayoutControl1.Controls.Add(Me.EditionPanelControl)
        Me.LayoutControl1.Controls.Add(Me.NameTextEdit)
        Me.LayoutControl1.Controls.Add(Me.DescriptionTextEdit)
        Me.LayoutControl1.Controls.Add(Me.FileExtentionTextEdit)
        Me.LayoutControl1.Controls.Add(Me.SeparatorTextEdit)
        Me.LayoutControl1.Controls.Add(Me.EndLineTextEdit)
        Me.LayoutControl1.Controls.Add(Me.DecimalSeparatorTextEdit)
        Me.LayoutControl1.Controls.Add(Me.SeparationTypeComboBoxEdit)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(582, 334, 250, 350)
        Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(782, 418)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'eLayoutBookConfigGridPanelControl
        '
        Me.eLayoutBookConfigGridPanelControl.Controls.Add(Me.eLayoutBookConfigGridControl)
        Me.eLayoutBookConfigGridPanelControl.Controls.Add(Me.ParameterPrincipalControlToolStrip)
        Me.eLayoutBookConfigGridPanelControl.Location = New System.Drawing.Point(34, 218)
        Me.eLayoutBookConfigGridPanelControl.Name = "eLayoutBookConfigGridPanelControl"
        Me.eLayoutBookConfigGridPanelControl.Size = New System.Drawing.Size(724, 108)
        Me.eLayoutBookConfigGridPanelControl.TabIndex = 12
        '
        'eLayoutBookConfigGridControl
        '
        Me.eLayoutBookConfigGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.eLayoutBookConfigGridControl.Location = New System.Drawing.Point(2, 2)
        Me.eLayoutBookConfigGridControl.MainView = Me.eLayoutBookConfigGridView
        Me.eLayoutBookConfigGridControl.Name = "eLayoutBookConfigGridControl"
        Me.eLayoutBookConfigGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemLookUpEdit1, Me.HelpRepositoryItemLookUpEdit, Me.EnvironmentVariablesRepositoryItemComboBox, Me.EnvironmentVariablesRepositoryItemLookUpEdit, Me.RepositoryItemCheckEdit1, Me.RepositoryItemCheckEdit2})
        Me.eLayoutBookConfigGridControl.Size = New System.Drawing.Size(691, 104)
        Me.eLayoutBookConfigGridControl.TabIndex = 8
        Me.eLayoutBookConfigGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.eLayoutBookConfigGridView, Me.GridView1})
        '
        'eLayoutBookConfigGridView
        '
        Me.eLayoutBookConfigGridView.ActiveFilterEnabled = False
        Me.eLayoutBookConfigGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.BookIdGridColumn, Me.BookNameGridColumn, Me.IdGridColumn})
        Me.eLayoutBookConfigGridView.GridControl = Me.eLayoutBookConfigGridControl
        Me.eLayoutBookConfigGridView.Name = "eLayoutBookConfigGridView"
        Me.eLayoutBookConfigGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.eLayoutBookConfigGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.eLayoutBookConfigGridView.OptionsBehavior.Editable = False
        Me.eLayoutBookConfigGridView.OptionsCustomization.AllowFilter = False
        Me.eLayoutBookConfigGridView.OptionsCustomization.AllowGroup = False
        Me.eLayoutBookConfigGridView.OptionsCustomization.AllowSort = False
        Me.eLayoutBookConfigGridView.OptionsMenu.EnableGroupPanelMenu = False
        Me.eLayoutBookConfigGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.eLayoutBookConfigGridView.OptionsView.ShowGroupPanel = False
        '
        'BookIdGridColumn
        '
        Me.BookIdGridColumn.Caption = "BookId"
        Me.BookIdGridColumn.CustomizationCaption = "BookId"
        Me.BookIdGridColumn.FieldName = "BookId"
        Me.BookIdGridColumn.Name = "BookIdGridColumn"
        Me.BookIdGridColumn.OptionsColumn.AllowEdit = False
        Me.BookIdGridColumn.OptionsColumn.AllowFocus = False
        Me.BookIdGridColumn.OptionsColumn.ReadOnly = True
        Me.BookIdGridColumn.ToolTip = "Book Id"
        Me.BookIdGridColumn.Visible = True
        Me.BookIdGridColumn.VisibleIndex = 0
        '
        'BookNameGridColumn
        '
        Me.BookNameGridColumn.Caption = "Nombre del Book"
        Me.BookNameGridColumn.FieldName = "BookName"
        Me.BookNameGridColumn.Name = "BookNameGridColumn"
        Me.BookNameGridColumn.OptionsColumn.AllowEdit = False
        Me.BookNameGridColumn.OptionsColumn.AllowFocus = False
        Me.BookNameGridColumn.OptionsColumn.ReadOnly = True
        Me.BookNameGridColumn.Visible = True
        Me.BookNameGridColumn.VisibleIndex = 1
        '
        'IdGridColumn
        '
        Me.IdGridColumn.Caption = "Id"
        Me.IdGridColumn.FieldName = "Id"
        Me.IdGridColumn.Name = "IdGridColumn"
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
        'HelpRepositoryItemLookUpEdit
        '
        Me.HelpRepositoryItemLookUpEdit.AutoHeight = False
        Me.HelpRepositoryItemLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.HelpRepositoryItemLookUpEdit.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("id", "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("description", "Descripcion")})
        Me.HelpRepositoryItemLookUpEdit.Name = "HelpRepositoryItemLookUpEdit"
        Me.HelpRepositoryItemLookUpEdit.NullText = "[Selecciona una ayuda]"
        Me.HelpRepositoryItemLookUpEdit.ReadOnly = True
        '
        'EnvironmentVariablesRepositoryItemComboBox
        '
        Me.EnvironmentVariablesRepositoryItemComboBox.AutoHeight = False
        Me.EnvironmentVariablesRepositoryItemComboBox.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.EnvironmentVariablesRepositoryItemComboBox.Items.AddRange(New Object() {"None", "Usuario"})
        Me.EnvironmentVariablesRepositoryItemComboBox.Name = "EnvironmentVariablesRepositoryItemComboBox"
        '
        'EnvironmentVariablesRepositoryItemLookUpEdit
        '
        Me.EnvironmentVariablesRepositoryItemLookUpEdit.AutoHeight = False
        Me.EnvironmentVariablesRepositoryItemLookUpEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.EnvironmentVariablesRepositoryItemLookUpEdit.Name = "EnvironmentVariablesRepositoryItemLookUpEdit"
        Me.EnvironmentVariablesRepositoryItemLookUpEdit.NullText = ""
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'RepositoryItemCheckEdit2
        '
        Me.RepositoryItemCheckEdit2.AutoHeight = False
        Me.RepositoryItemCheckEdit2.Name = "RepositoryItemCheckEdit2"
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.eLayoutBookConfigGridControl
        Me.GridView1.Name = "GridView1"
        '
        'ParameterPrincipalControlToolStrip
        '
        Me.ParameterPrincipalControlToolStrip.Dock = System.Windows.Forms.DockStyle.Right
        Me.ParameterPrincipalControlToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ParameterPrincipalControlToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ParameterPrincipalControlToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddBookConfig, Me.tsbEditBookConfig, Me.tsbDeleteBookConfig})
        Me.ParameterPrincipalControlToolStrip.Location = New System.Drawing.Point(693, 2)
        Me.ParameterPrincipalControlToolStrip.Name = "ParameterPrincipalControlToolStrip"
        Me.ParameterPrincipalControlToolStrip.Size = New System.Drawing.Size(29, 104)
        Me.ParameterPrincipalControlToolStrip.TabIndex = 7
        Me.ParameterPrincipalControlToolStrip.Text = "ToolStrip1"
        '
        'tsbAddBookConfig
        '
        Me.tsbAddBookConfig.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAddBookConfig.Image = CType(resources.GetObject("tsbAddBookConfig.Image"), System.Drawing.Image)
        Me.tsbAddBookConfig.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAddBookConfig.Name = "tsbAddBookConfig"
        Me.tsbAddBookConfig.Size = New System.Drawing.Size(26, 28)
        Me.tsbAddBookConfig.Text = "Agregar"
        '
        'tsbEditBookConfig
        '
        Me.tsbEditBookConfig.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbEditBookConfig.Image = CType(resources.GetObject("tsbEditBookConfig.Image"), System.Drawing.Image)
        Me.tsbEditBookConfig.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEditBookConfig.Name = "tsbEditBookConfig"
        Me.tsbEditBookConfig.Size = New System.Drawing.Size(26, 28)
        Me.tsbEditBookConfig.Text = "Editar"
        '
        'tsbDeleteBookConfig
        '
        Me.tsbDeleteBookConfig.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDeleteBookConfig.Image = CType(resources.GetObject("tsbDeleteBookConfig.Image"), System.Drawing.Image)
        Me.tsbDeleteBookConfig.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeleteBookConfig.Name = "tsbDeleteBookConfig"
        Me.tsbDeleteBookConfig.Size = New System.Drawing.Size(26, 28)
        Me.tsbDeleteBookConfig.Text = "Borrar"
        '
        'EditionPanelControl
        '
        Me.EditionPanelControl.Controls.Add(Me.LayoutControl2)
        Me.EditionPanelControl.Controls.Add(Me.ToolStrip1)
        Me.EditionPanelControl.Location = New System.Drawing.Point(12, 342)
        Me.EditionPanelControl.Name = "EditionPanelControl"
        Me.EditionPanelControl.Size = New System.Drawing.Size(758, 64)
        Me.EditionPanelControl.TabIndex = 8
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.BookButtonEdit)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.Location = New System.Drawing.Point(2, 2)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl2.Root = Me.LayoutControlGroup3
        Me.LayoutControl2.Size = New System.Drawing.Size(722, 60)
        Me.LayoutControl2.TabIndex = 5
        Me.LayoutControl2.Text = "LayoutControl1"
        '
        'BookButtonEdit
        '
        Me.BookButtonEdit.Location = New System.Drawing.Point(12, 28)
        Me.BookButtonEdit.Name = "BookButtonEdit"
        Me.BookButtonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.BookButtonEdit.Size = New System.Drawing.Size(698, 20)
        Me.BookButtonEdit.StyleController = Me.LayoutControl2
        ToolTipTitleItem3.Text = "Ayuda"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Selecciona la ayuda a utilizar para este campo."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Contoso Software"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.BookButtonEdit.SuperTip = SuperToolTip2
        Me.BookButtonEdit.TabIndex = 9
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup3.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
        Me.LayoutControlGroup3.GroupBordersVisible = False
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.BookLayoutControlItem})
        Me.LayoutControlGroup3.Name = "Root"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(722, 60)
        Me.LayoutControlGroup3.TextVisible = False
        '
        'BookLayoutControlItem
        '
        Me.BookLayoutControlItem.Control = Me.BookButtonEdit
        Me.BookLayoutControlItem.CustomizationFormText = "Book:"
        Me.BookLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.BookLayoutControlItem.Name = "BookLayoutControlItem"
        Me.BookLayoutControlItem.Size = New System.Drawing.Size(702, 40)
        Me.BookLayoutControlItem.Text = "Book:"
        Me.BookLayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.BookLayoutControlItem.TextSize = New System.Drawing.Size(27, 13)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAcceptBookConfig, Me.tsbCancelBookConfig})
        Me.ToolStrip1.Location = New System.Drawing.Point(724, 2)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(32, 60)
        Me.ToolStrip1.TabIndex = 4
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbAcceptBookConfig
        '
        Me.tsbAcceptBookConfig.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAcceptBookConfig.Image = CType(resources.GetObject("tsbAcceptBookConfig.Image"), System.Drawing.Image)
        Me.tsbAcceptBookConfig.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAcceptBookConfig.Name = "tsbAcceptBookConfig"
        Me.tsbAcceptBookConfig.Size = New System.Drawing.Size(29, 28)
        Me.tsbAcceptBookConfig.Text = "Aceptar"
        '
        'tsbCancelBookConfig
        '
        Me.tsbCancelBookConfig.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCancelBookConfig.Image = My.Resources.Resources.cancel_24
        Me.tsbCancelBookConfig.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancelBookConfig.Name = "tsbCancelBookConfig"
        Me.tsbCancelBookConfig.Size = New System.Drawing.Size(28, 28)
        Me.tsbCancelBookConfig.Text = "Cancelar"
        '
        'NameTextEdit
        '
        Me.NameTextEdit.Location = New System.Drawing.Point(145, 12)
        Me.NameTextEdit.MenuManager = Me.RibbonControl
        Me.NameTextEdit.Name = "NameTextEdit"
        Me.NameTextEdit.Properties.MaxLength = 80
        Me.NameTextEdit.Size = New System.Drawing.Size(249, 20)
        Me.NameTextEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem5.Text = "Nombre"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Nombre que desea establecer a la configuracion del Layout."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Contoso Software"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.NameTextEdit.SuperTip = SuperToolTip3
        Me.NameTextEdit.TabIndex = 0
        '
        'DescriptionTextEdit
        '
        Me.DescriptionTextEdit.Location = New System.Drawing.Point(145, 36)
        Me.DescriptionTextEdit.MenuManager = Me.RibbonControl
        Me.DescriptionTextEdit.Name = "DescriptionTextEdit"
        Me.DescriptionTextEdit.Properties.MaxLength = 200
        Me.DescriptionTextEdit.Size = New System.Drawing.Size(625, 28)
        Me.DescriptionTextEdit.StyleController = Me.LayoutControl1
        ToolTipTitleItem7.Text = "Descripcion "
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Establece una descripcion larga de lo que servira la configuracion."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Contoso Software"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.DescriptionTextEdit.SuperTip = SuperToolTip4
        Me.DescriptionTextEdit.TabIndex = 2
        '
        'FileExtentionTextEdit
        '
        Me.FileExtentionTextEdit.Location = New System.Drawing.Point(145, 68)
        Me.FileExtentionTextEdit.MenuManager = Me.RibbonControl
        Me.FileExtentionTextEdit.Name = "FileExtentionTextEdit"
        Me.FileExtentionTextEdit.Size = New System.Drawing.Size(249, 20)
        Me.FileExtentionTextEdit.StyleController = Me.LayoutControl1
        Me.FileExtentionTextEdit.TabIndex = 3
        '
        'SeparatorTextEdit
        '
        Me.SeparatorTextEdit.Location = New System.Drawing.Point(145, 116)
        Me.SeparatorTextEdit.MenuManager = Me.RibbonControl
        Me.SeparatorTextEdit.Name = "SeparatorTextEdit"
        Me.SeparatorTextEdit.Size = New System.Drawing.Size(249, 20)
        Me.SeparatorTextEdit.StyleController = Me.LayoutControl1
        Me.SeparatorTextEdit.TabIndex = 5
        '
        'EndLineTextEdit
        '
        Me.EndLineTextEdit.Location = New System.Drawing.Point(145, 140)
        Me.EndLineTextEdit.MenuManager = Me.RibbonControl
        Me.EndLineTextEdit.Name = "EndLineTextEdit"
        Me.EndLineTextEdit.Size = New System.Drawing.Size(249, 20)
        Me.EndLineTextEdit.StyleController = Me.LayoutControl1
        Me.EndLineTextEdit.TabIndex = 6
        '
        'DecimalSeparatorTextEdit
        '
        Me.DecimalSeparatorTextEdit.Location = New System.Drawing.Point(145, 164)
        Me.DecimalSeparatorTextEdit.MenuManager = Me.RibbonControl
        Me.DecimalSeparatorTextEdit.Name = "DecimalSeparatorTextEdit"
        Me.DecimalSeparatorTextEdit.Size = New System.Drawing.Size(249, 20)
        Me.DecimalSeparatorTextEdit.StyleController = Me.LayoutControl1
        Me.DecimalSeparatorTextEdit.TabIndex = 7
        '
        'SeparationTypeComboBoxEdit
        '
        Me.SeparationTypeComboBoxEdit.Location = New System.Drawing.Point(145, 92)
        Me.SeparationTypeComboBoxEdit.MenuManager = Me.RibbonControl
        Me.SeparationTypeComboBoxEdit.Name = "SeparationTypeComboBoxEdit"
        Me.SeparationTypeComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SeparationTypeComboBoxEdit.Size = New System.Drawing.Size(249, 20)
        Me.SeparationTypeComboBoxEdit.StyleController = Me.LayoutControl1
        Me.SeparationTypeComboBoxEdit.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.NameLayoutControlItem, Me.EmptySpaceItem3, Me.DescriptionLayoutControlItem, Me.FileExtentionLayoutControlItem, Me.SeparatorLayoutControlItem, Me.EndLineLayoutControlItem, Me.DecimalSeparatorLayoutControlItem, Me.SeparationTypeLayoutControlItem, Me.eLayoutBookConfigLayoutControlGroup, Me.EmptySpaceItem1, Me.LayoutControlItem9, Me.EmptySpaceItem5})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(782, 418)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'NameLayoutControlItem
        '
        Me.NameLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NameLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.NameLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.NameLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.NameLayoutControlItem.Control = Me.NameTextEdit
        Me.NameLayoutControlItem.CustomizationFormText = "Nombre:"
        Me.NameLayoutControlItem.Location = New System.Drawing.Point(10, 0)
        Me.NameLayoutControlItem.Name = "NameLayoutControlItem"
        Me.NameLayoutControlItem.Size = New System.Drawing.Size(376, 24)
        Me.NameLayoutControlItem.Text = "Nombre:"
        Me.NameLayoutControlItem.TextSize = New System.Drawing.Size(120, 13)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(10, 330)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'DescriptionLayoutControlItem
        '
        Me.DescriptionLayoutControlItem.Control = Me.DescriptionTextEdit
        Me.DescriptionLayoutControlItem.CustomizationFormText = "Descripción:"
        Me.DescriptionLayoutControlItem.Location = New System.Drawing.Point(10, 24)
        Me.DescriptionLayoutControlItem.Name = "DescriptionLayoutControlItem"
        Me.DescriptionLayoutControlItem.Size = New System.Drawing.Size(752, 32)
        Me.DescriptionLayoutControlItem.Text = "Descripción:"
        Me.DescriptionLayoutControlItem.TextSize = New System.Drawing.Size(120, 13)
        '
        'FileExtentionLayoutControlItem
        '
        Me.FileExtentionLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.FileExtentionLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.FileExtentionLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.FileExtentionLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.FileExtentionLayoutControlItem.Control = Me.FileExtentionTextEdit
        Me.FileExtentionLayoutControlItem.CustomizationFormText = "Extensión de archivo:"
        Me.FileExtentionLayoutControlItem.Location = New System.Drawing.Point(10, 56)
        Me.FileExtentionLayoutControlItem.Name = "FileExtentionLayoutControlItem"
        Me.FileExtentionLayoutControlItem.Size = New System.Drawing.Size(376, 24)
        Me.FileExtentionLayoutControlItem.Text = "Extensión de archivo:"
        Me.FileExtentionLayoutControlItem.TextSize = New System.Drawing.Size(120, 13)
        '
        'SeparatorLayoutControlItem
        '
        Me.SeparatorLayoutControlItem.Control = Me.SeparatorTextEdit
        Me.SeparatorLayoutControlItem.Location = New System.Drawing.Point(10, 104)
        Me.SeparatorLayoutControlItem.Name = "SeparatorLayoutControlItem"
        Me.SeparatorLayoutControlItem.Size = New System.Drawing.Size(376, 24)
        Me.SeparatorLayoutControlItem.Text = "Separador:"
        Me.SeparatorLayoutControlItem.TextSize = New System.Drawing.Size(120, 13)
        '
        'EndLineLayoutControlItem
        '
        Me.EndLineLayoutControlItem.Control = Me.EndLineTextEdit
        Me.EndLineLayoutControlItem.Location = New System.Drawing.Point(10, 128)
        Me.EndLineLayoutControlItem.Name = "EndLineLayoutControlItem"
        Me.EndLineLayoutControlItem.Size = New System.Drawing.Size(376, 24)
        Me.EndLineLayoutControlItem.Text = "Fin de línea:"
        Me.EndLineLayoutControlItem.TextSize = New System.Drawing.Size(120, 13)
        '
        'DecimalSeparatorLayoutControlItem
        '
        Me.DecimalSeparatorLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.DecimalSeparatorLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.DecimalSeparatorLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.DecimalSeparatorLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.DecimalSeparatorLayoutControlItem.Control = Me.DecimalSeparatorTextEdit
        Me.DecimalSeparatorLayoutControlItem.Location = New System.Drawing.Point(10, 152)
        Me.DecimalSeparatorLayoutControlItem.Name = "DecimalSeparatorLayoutControlItem"
        Me.DecimalSeparatorLayoutControlItem.Size = New System.Drawing.Size(376, 24)
        Me.DecimalSeparatorLayoutControlItem.Text = "Separador decimal:"
        Me.DecimalSeparatorLayoutControlItem.TextSize = New System.Drawing.Size(120, 13)
        '
        'SeparationTypeLayoutControlItem
        '
        Me.SeparationTypeLayoutControlItem.Control = Me.SeparationTypeComboBoxEdit
        Me.SeparationTypeLayoutControlItem.Location = New System.Drawing.Point(10, 80)
        Me.SeparationTypeLayoutControlItem.Name = "SeparationTypeLayoutControlItem"
        Me.SeparationTypeLayoutControlItem.Size = New System.Drawing.Size(376, 24)
        Me.SeparationTypeLayoutControlItem.Text = "Tipo de separación:"
        Me.SeparationTypeLayoutControlItem.TextSize = New System.Drawing.Size(120, 13)
        '
        'eLayoutBookConfigLayoutControlGroup
        '
        Me.eLayoutBookConfigLayoutControlGroup.CustomizationFormText = "Books a importar:"
        Me.eLayoutBookConfigLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.eLayoutBookConfigLayoutControlGroup.Location = New System.Drawing.Point(10, 176)
        Me.eLayoutBookConfigLayoutControlGroup.Name = "eLayoutBookConfigLayoutControlGroup"
        Me.eLayoutBookConfigLayoutControlGroup.Size = New System.Drawing.Size(752, 154)
        Me.eLayoutBookConfigLayoutControlGroup.Text = "Books a importar:"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.eLayoutBookConfigGridPanelControl
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(728, 112)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(386, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(376, 24)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.EditionPanelControl
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 330)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(762, 68)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(386, 56)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(376, 120)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'miniToolStrip
        '
        Me.miniToolStrip.AutoSize = False
        Me.miniToolStrip.CanOverflow = False
        Me.miniToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.miniToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.miniToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.miniToolStrip.Location = New System.Drawing.Point(1, 33)
        Me.miniToolStrip.Name = "miniToolStrip"
        Me.miniToolStrip.Size = New System.Drawing.Size(29, 91)
        Me.miniToolStrip.TabIndex = 4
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
        'ParameterEditionLayoutControl
        '
        Me.ParameterEditionLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ParameterEditionLayoutControl.Location = New System.Drawing.Point(2, 2)
        Me.ParameterEditionLayoutControl.Name = "ParameterEditionLayoutControl"
        Me.ParameterEditionLayoutControl.OptionsFocus.EnableAutoTabOrder = False
        Me.ParameterEditionLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.ParameterEditionLayoutControl.Root = Nothing
        Me.ParameterEditionLayoutControl.Size = New System.Drawing.Size(725, 91)
        Me.ParameterEditionLayoutControl.TabIndex = 5
        '
        'ParameterHelpTextEdit
        '
        Me.ParameterHelpTextEdit.Location = New System.Drawing.Point(522, 28)
        Me.ParameterHelpTextEdit.Name = "ParameterHelpTextEdit"
        Me.ParameterHelpTextEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ParameterHelpTextEdit.Size = New System.Drawing.Size(98, 20)
        ToolTipTitleItem9.Text = "Ayuda"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Selecciona la ayuda a utilizar para este campo."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Contoso Software"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.ParameterHelpTextEdit.SuperTip = SuperToolTip5
        Me.ParameterHelpTextEdit.TabIndex = 9
        '
        'ParameterNameTextEdit
        '
        Me.ParameterNameTextEdit.Location = New System.Drawing.Point(12, 28)
        Me.ParameterNameTextEdit.Name = "ParameterNameTextEdit"
        Me.ParameterNameTextEdit.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.ParameterNameTextEdit.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ParameterNameTextEdit.Properties.MaxLength = 50
        Me.ParameterNameTextEdit.Size = New System.Drawing.Size(98, 20)
        ToolTipTitleItem11.Text = "Nombre del parametro"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Especifique el nombre del parametro que puede recibir su reporte. Ejemplo @FechaF" & _
    "inal"
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "Contoso Software"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.ParameterNameTextEdit.SuperTip = SuperToolTip6
        Me.ParameterNameTextEdit.TabIndex = 4
        '
        'TextEdit1
        '
        Me.TextEdit1.Location = New System.Drawing.Point(114, 28)
        Me.TextEdit1.Name = "TextEdit1"
        Me.TextEdit1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.TextEdit1.Properties.MaxLength = 60
        Me.TextEdit1.Size = New System.Drawing.Size(98, 20)
        ToolTipTitleItem13.Text = "Descripcion"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Descripcion de la pregunta."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "Contoso Software"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.TextEdit1.SuperTip = SuperToolTip7
        Me.TextEdit1.TabIndex = 5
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
        ToolTipTitleItem15.Text = "Tipo de Campo"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Selecciona el tipo de campo del parametro."
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "Contoso Software"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem8)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.FieldTypeComboBoxEdit.SuperTip = SuperToolTip8
        Me.FieldTypeComboBoxEdit.TabIndex = 6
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
        ToolTipTitleItem17.Text = "Operador de comparacion"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Especifique la opcion que se utilizara para comparar el valor de este parametro. " & _
    "Ej. Igual a, Diferente a, etc."
        ToolTipTitleItem18.LeftIndent = 6
        ToolTipTitleItem18.Text = "Contoso Software"
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        SuperToolTip9.Items.Add(ToolTipItem9)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip9.Items.Add(ToolTipTitleItem18)
        Me.CompareOperatorComboBoxEdit.SuperTip = SuperToolTip9
        Me.CompareOperatorComboBoxEdit.TabIndex = 7
        '
        'DefaultValueTextEdit
        '
        Me.DefaultValueTextEdit.Location = New System.Drawing.Point(420, 28)
        Me.DefaultValueTextEdit.Name = "DefaultValueTextEdit"
        Me.DefaultValueTextEdit.Properties.MaxLength = 4000
        Me.DefaultValueTextEdit.Size = New System.Drawing.Size(98, 20)
        ToolTipTitleItem19.Text = "Valor default"
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = "Especifique un valor default para este parametro."
        ToolTipTitleItem20.LeftIndent = 6
        ToolTipTitleItem20.Text = "Contoso Software"
        SuperToolTip10.Items.Add(ToolTipTitleItem19)
        SuperToolTip10.Items.Add(ToolTipItem10)
        SuperToolTip10.Items.Add(ToolTipSeparatorItem10)
        SuperToolTip10.Items.Add(ToolTipTitleItem20)
        Me.DefaultValueTextEdit.SuperTip = SuperToolTip10
        Me.DefaultValueTextEdit.TabIndex = 8
        '
        'EnvironmentVariableComboBoxEdit
        '
        Me.EnvironmentVariableComboBoxEdit.Location = New System.Drawing.Point(828, 28)
        Me.EnvironmentVariableComboBoxEdit.Name = "EnvironmentVariableComboBoxEdit"
        Me.EnvironmentVariableComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.EnvironmentVariableComboBoxEdit.Size = New System.Drawing.Size(98, 20)
        Me.EnvironmentVariableComboBoxEdit.TabIndex = 10
        '
        'ObligatorioComboBoxEdit
        '
        Me.ObligatorioComboBoxEdit.Location = New System.Drawing.Point(930, 28)
        Me.ObligatorioComboBoxEdit.MenuManager = Me.RibbonControl
        Me.ObligatorioComboBoxEdit.Name = "ObligatorioComboBoxEdit"
        Me.ObligatorioComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ObligatorioComboBoxEdit.Properties.Items.AddRange(New Object() {"No", "Si"})
        Me.ObligatorioComboBoxEdit.Size = New System.Drawing.Size(98, 20)
        Me.ObligatorioComboBoxEdit.TabIndex = 11
        '
        'ReadOnlyComboBoxEdit
        '
        Me.ReadOnlyComboBoxEdit.Location = New System.Drawing.Point(1032, 28)
        Me.ReadOnlyComboBoxEdit.MenuManager = Me.RibbonControl
        Me.ReadOnlyComboBoxEdit.Name = "ReadOnlyComboBoxEdit"
        Me.ReadOnlyComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ReadOnlyComboBoxEdit.Properties.Items.AddRange(New Object() {"No", "Si"})
        Me.ReadOnlyComboBoxEdit.Size = New System.Drawing.Size(98, 20)
        Me.ReadOnlyComboBoxEdit.TabIndex = 12
        '
        'FiltroPadreComboBoxEdit
        '
        Me.FiltroPadreComboBoxEdit.Location = New System.Drawing.Point(624, 28)
        Me.FiltroPadreComboBoxEdit.Name = "FiltroPadreComboBoxEdit"
        Me.FiltroPadreComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.FiltroPadreComboBoxEdit.Size = New System.Drawing.Size(98, 20)
        ToolTipTitleItem21.Text = "Filtro Padre"
        ToolTipItem11.LeftIndent = 6
        ToolTipItem11.Text = "Indica el nombre del filtro configurado previamente que es el padre para este fil" & _
    "tro y permite que la ayuda de este filtro pueda ser prefiltrada."
        ToolTipTitleItem22.LeftIndent = 6
        ToolTipTitleItem22.Text = "Contoso Software"
        SuperToolTip11.Items.Add(ToolTipTitleItem21)
        SuperToolTip11.Items.Add(ToolTipItem11)
        SuperToolTip11.Items.Add(ToolTipSeparatorItem11)
        SuperToolTip11.Items.Add(ToolTipTitleItem22)
        Me.FiltroPadreComboBoxEdit.SuperTip = SuperToolTip11
        Me.FiltroPadreComboBoxEdit.TabIndex = 11
        '
        'AyudaMultipleComboBoxEdit
        '
        Me.AyudaMultipleComboBoxEdit.Location = New System.Drawing.Point(726, 28)
        Me.AyudaMultipleComboBoxEdit.MenuManager = Me.RibbonControl
        Me.AyudaMultipleComboBoxEdit.Name = "AyudaMultipleComboBoxEdit"
        Me.AyudaMultipleComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.AyudaMultipleComboBoxEdit.Properties.Items.AddRange(New Object() {"No", "Si"})
        Me.AyudaMultipleComboBoxEdit.Size = New System.Drawing.Size(98, 20)
        ToolTipTitleItem23.Text = "Ayuda Múltiple"
        ToolTipItem12.LeftIndent = 6
        ToolTipItem12.Text = "Indica si la ayuda seleccionada debe desplegarse como una ayuda multple, que perm" & _
    "ite seleccionar más de un elemento de la lista."
        ToolTipTitleItem24.LeftIndent = 6
        ToolTipTitleItem24.Text = "Contoso Software"
        SuperToolTip12.Items.Add(ToolTipTitleItem23)
        SuperToolTip12.Items.Add(ToolTipItem12)
        SuperToolTip12.Items.Add(ToolTipSeparatorItem12)
        SuperToolTip12.Items.Add(ToolTipTitleItem24)
        Me.AyudaMultipleComboBoxEdit.SuperTip = SuperToolTip12
        Me.AyudaMultipleComboBoxEdit.TabIndex = 12
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(1142, 74)
        Me.LayoutControlGroup2.TextVisible = False
        '
        'AyudaMultipleLayoutControlItem
        '
        Me.AyudaMultipleLayoutControlItem.CustomizationFormText = "Ayuda Múltiple:"
        Me.AyudaMultipleLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.AyudaMultipleLayoutControlItem.Name = "AyudaMultipleLayoutControlItem"
        Me.AyudaMultipleLayoutControlItem.Size = New System.Drawing.Size(1122, 54)
        Me.AyudaMultipleLayoutControlItem.Text = "Ayuda Múltiple:"
        Me.AyudaMultipleLayoutControlItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.AyudaMultipleLayoutControlItem.TextSize = New System.Drawing.Size(98, 13)
        '
        'xEBD510010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xEBD510010"
        Me.Text = "Configuracion de Layout"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.eLayoutBookConfigGridPanelControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.eLayoutBookConfigGridPanelControl.ResumeLayout(False)
        Me.eLayoutBookConfigGridPanelControl.PerformLayout()
        CType(Me.eLayoutBookConfigGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.eLayoutBookConfigGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HelpRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EnvironmentVariablesRepositoryItemComboBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EnvironmentVariablesRepositoryItemLookUpEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ParameterPrincipalControlToolStrip.ResumeLayout(False)
        Me.ParameterPrincipalControlToolStrip.PerformLayout()
        CType(Me.EditionPanelControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EditionPanelControl.ResumeLayout(False)
        Me.EditionPanelControl.PerformLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.BookButtonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.NameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DescriptionTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileExtentionTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SeparatorTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EndLineTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DecimalSeparatorTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SeparationTypeComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DescriptionLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileExtentionLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SeparatorLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EndLineLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DecimalSeparatorLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SeparationTypeLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.eLayoutBookConfigLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ParameterEditionLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ParameterHelpTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ParameterNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FieldTypeComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CompareOperatorComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DefaultValueTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EnvironmentVariableComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ObligatorioComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReadOnlyComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FiltroPadreComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AyudaMultipleComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AyudaMultipleLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents NameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents NameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DescriptionLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents DescriptionTextEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents FileExtentionTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents FileExtentionLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SeparatorTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SeparatorLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EndLineTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DecimalSeparatorTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SeparationTypeComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents EndLineLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DecimalSeparatorLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SeparationTypeLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents eLayoutBookConfigLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents miniToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAcceptParameter As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCancelParameter As System.Windows.Forms.ToolStripButton
    Friend WithEvents ParameterEditionLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ParameterHelpTextEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents ParameterNameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents FieldTypeComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents CompareOperatorComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents DefaultValueTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents EnvironmentVariableComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ObligatorioComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ReadOnlyComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents FiltroPadreComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents AyudaMultipleComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents AyudaMultipleLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EditionPanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents BookButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents BookLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAcceptBookConfig As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCancelBookConfig As System.Windows.Forms.ToolStripButton
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents eLayoutBookConfigGridPanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents eLayoutBookConfigGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents eLayoutBookConfigGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents BookIdGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents HelpRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents BookNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents IdGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemLookUpEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents EnvironmentVariablesRepositoryItemComboBox As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents EnvironmentVariablesRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ParameterPrincipalControlToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAddBookConfig As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEditBookConfig As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDeleteBookConfig As System.Windows.Forms.ToolStripButton
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
End Class
End Namespace
