Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors

Namespace eBook.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEBC850010

    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm
    ' The container of the components InitializeComponent creates (not declared in the sources).
    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEBC850010))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem2 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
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
        Me.FirstSplitterControl = New DevExpress.XtraEditors.SplitterControl()
        Me.StatsLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.StatsLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ContactPrincipalControlToolStrip = New System.Windows.Forms.ToolStrip()
        Me.tsbAddContact = New System.Windows.Forms.ToolStripButton()
        Me.tsbEditContact = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeleteContact = New System.Windows.Forms.ToolStripButton()
        Me.GeneralSplitContainerControl = New DevExpress.XtraEditors.SplitContainerControl()
        Me.BookHeaderXtraUserControlPrincipal = New LORVAVEX.MINETRA.WinForms.eBook.Controls.BookHeaderXtraUserControl()
        Me.AditionalInfoXtraTabControl = New DevExpress.XtraTab.XtraTabControl()
        Me.ContactsXtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        Me.ContactGridPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.ContactsGridControl = New DevExpress.XtraGrid.GridControl()
        Me.ContactsGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ContactNameGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ContactPositionGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ContactEmailGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ContactPhoneGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ContactExtensionGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ContactIsWhoDecidesGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.IsWhoDecidesBoolGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemLookUpEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.IsWhoDecidesRepositoryItemCheckEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.SplitterControl1 = New DevExpress.XtraEditors.SplitterControl()
        Me.ContactEditPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.ContactLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.ContactNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.IsWhoDecidesCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.ContactPhoneTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ContactEmailTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ContactFaxExtensionTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ContactExtensionTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ContactPositionTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ContactFaxTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ContactLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ContactEditorToolStrip = New System.Windows.Forms.ToolStrip()
        Me.tsbAcceptContact = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancelContact = New System.Windows.Forms.ToolStripButton()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.GeneralRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.PrincipalRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.FollowUpRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RegisterCallBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.FollowUpBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.FollowUpHistoryBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.OtherRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SendEmailBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.DocumentNoteBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ProcessesRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.Service11 = New LORVAVEX.MINETRA.CoreFoundation.MinetraToolService.Service1()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatsLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatsLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContactPrincipalControlToolStrip.SuspendLayout()
        CType(Me.GeneralSplitContainerControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GeneralSplitContainerControl.SuspendLayout()
        CType(Me.AditionalInfoXtraTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AditionalInfoXtraTabControl.SuspendLayout()
        Me.ContactsXtraTabPage.SuspendLayout()
        CType(Me.ContactGridPanelControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContactGridPanelControl.SuspendLayout()
        CType(Me.ContactsGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ContactsGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IsWhoDecidesRepositoryItemCheckEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ContactEditPanelControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContactEditPanelControl.SuspendLayout()
        CType(Me.ContactLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContactLayoutControl.SuspendLayout()
        CType(Me.ContactNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IsWhoDecidesCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ContactPhoneTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ContactEmailTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ContactFaxExtensionTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ContactExtensionTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ContactPositionTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ContactFaxTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ContactLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContactEditorToolStrip.SuspendLayout()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SaveBarButtonItem, Me.RegisterCallBarButtonItem, Me.FollowUpBarButtonItem, Me.FollowUpHistoryBarButtonItem, Me.DocumentNoteBarButtonItem, Me.SendEmailBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 13
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.GeneralRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(1203, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.GeneralSplitContainerControl)
        Me.ClientPanel.Controls.Add(Me.FirstSplitterControl)
        Me.ClientPanel.Controls.Add(Me.StatsLayoutControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(1203, 608)
        Me.ClientPanel.TabIndex = 0
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'FirstSplitterControl
        '
        Me.FirstSplitterControl.Dock = System.Windows.Forms.DockStyle.Right
        Me.FirstSplitterControl.Location = New System.Drawing.Point(915, 0)
        Me.FirstSplitterControl.Name = "FirstSplitterControl"
        Me.FirstSplitterControl.Size = New System.Drawing.Size(5, 608)
        Me.FirstSplitterControl.TabIndex = 8
        Me.FirstSplitterControl.TabStop = False
        '
        'StatsLayoutControl
        '
        Me.StatsLayoutControl.Dock = System.Windows.Forms.DockStyle.Right
        Me.StatsLayoutControl.Location = New System.Drawing.Point(920, 0)
        Me.StatsLayoutControl.Name = "StatsLayoutControl"
        Me.StatsLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.StatsLayoutControl.Root = Me.LayoutControlGroup1
        Me.StatsLayoutControl.Size = New System.Drawing.Size(283, 608)
        Me.StatsLayoutControl.TabIndex = 7
        Me.StatsLayoutControl.Text = "LayoutControl1"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.StatsLayoutControlGroup})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(283, 608)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'StatsLayoutControlGroup
        '
        Me.StatsLayoutControlGroup.CustomizationFormText = "Estadísticas"
        Me.StatsLayoutControlGroup.Location = New System.Drawing.Point(0, 0)
        Me.StatsLayoutControlGroup.Name = "StatsLayoutControlGroup"
        Me.StatsLayoutControlGroup.Size = New System.Drawing.Size(263, 588)
        Me.StatsLayoutControlGroup.Text = "Estadísticas [CLAVES]"
        '
        'ContactPrincipalControlToolStrip
        '
        Me.ContactPrincipalControlToolStrip.Dock = System.Windows.Forms.DockStyle.Right
        Me.ContactPrincipalControlToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ContactPrincipalControlToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ContactPrincipalControlToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddContact, Me.tsbEditContact, Me.tsbDeleteContact})
        Me.ContactPrincipalControlToolStrip.Location = New System.Drawing.Point(878, 2)
        Me.ContactPrincipalControlToolStrip.Name = "ContactPrincipalControlToolStrip"
        Me.ContactPrincipalControlToolStrip.Size = New System.Drawing.Size(29, 246)
        Me.ContactPrincipalControlToolStrip.TabIndex = 4
        Me.ContactPrincipalControlToolStrip.Text = "ToolStrip1"
        '
        'tsbAddContact
        '
        Me.tsbAddContact.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAddContact.Image = CType(resources.GetObject("tsbAddContact.Image"), System.Drawing.Image)
        Me.tsbAddContact.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAddContact.Name = "tsbAddContact"
        Me.tsbAddContact.Size = New System.Drawing.Size(29, 28)
        Me.tsbAddContact.Text = "Agregar"
        '
        'tsbEditContact
        '
        Me.tsbEditContact.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbEditContact.Image = CType(resources.GetObject("tsbEditContact.Image"), System.Drawing.Image)
        Me.tsbEditContact.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEditContact.Name = "tsbEditContact"
        Me.tsbEditContact.Size = New System.Drawing.Size(29, 28)
        Me.tsbEditContact.Text = "Editar"
        '
        'tsbDeleteContact
        '
        Me.tsbDeleteContact.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDeleteContact.Image = CType(resources.GetObject("tsbDeleteContact.Image"), System.Drawing.Image)
        Me.tsbDeleteContact.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeleteContact.Name = "tsbDeleteContact"
        Me.tsbDeleteContact.Size = New System.Drawing.Size(29, 28)
        Me.tsbDeleteContact.Text = "Borrar"
        '
        'GeneralSplitContainerControl
        '
        Me.GeneralSplitContainerControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeneralSplitContainerControl.Horizontal = False
        Me.GeneralSplitContainerControl.Location = New System.Drawing.Point(0, 0)
        Me.GeneralSplitContainerControl.Name = "GeneralSplitContainerControl"
        '
        'GeneralSplitContainerControl.Panel1
        '
        Me.GeneralSplitContainerControl.Panel1.Controls.Add(Me.BookHeaderXtraUserControlPrincipal)
        Me.GeneralSplitContainerControl.Panel1.Text = "Panel1"
        '
        'GeneralSplitContainerControl.Panel2
        '
        Me.GeneralSplitContainerControl.Panel2.Controls.Add(Me.AditionalInfoXtraTabControl)
        Me.GeneralSplitContainerControl.Panel2.Text = "Panel2"
        Me.GeneralSplitContainerControl.Size = New System.Drawing.Size(915, 608)
        Me.GeneralSplitContainerControl.SplitterPosition = 230
        Me.GeneralSplitContainerControl.TabIndex = 9
        Me.GeneralSplitContainerControl.Text = "SplitContainerControl1"
        '
        'BookHeaderXtraUserControlPrincipal
        '
        Me.BookHeaderXtraUserControlPrincipal.Book = Nothing
        Me.BookHeaderXtraUserControlPrincipal.BookBindingSource = Nothing
        Me.BookHeaderXtraUserControlPrincipal.BookDataset = Nothing
        Me.BookHeaderXtraUserControlPrincipal.BookId = 0
        Me.BookHeaderXtraUserControlPrincipal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BookHeaderXtraUserControlPrincipal.ComplementaryTemplateControls = Nothing
        Me.BookHeaderXtraUserControlPrincipal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BookHeaderXtraUserControlPrincipal.Fields = Nothing
        Me.BookHeaderXtraUserControlPrincipal.frmNotes = Nothing
        Me.BookHeaderXtraUserControlPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.BookHeaderXtraUserControlPrincipal.Name = "BookHeaderXtraUserControlPrincipal"
        Me.BookHeaderXtraUserControlPrincipal.objDocumentUI = Nothing
        Me.BookHeaderXtraUserControlPrincipal.Pages = Nothing
        Me.BookHeaderXtraUserControlPrincipal.PredefinedFilter = ""
        Me.BookHeaderXtraUserControlPrincipal.ProgramMessageStaticBarItem = Nothing
        Me.BookHeaderXtraUserControlPrincipal.Size = New System.Drawing.Size(915, 230)
        Me.BookHeaderXtraUserControlPrincipal.TabIndex = 0
        Me.BookHeaderXtraUserControlPrincipal.TemplateId = 0
        '
        'AditionalInfoXtraTabControl
        '
        Me.AditionalInfoXtraTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AditionalInfoXtraTabControl.Location = New System.Drawing.Point(0, 0)
        Me.AditionalInfoXtraTabControl.Name = "AditionalInfoXtraTabControl"
        Me.AditionalInfoXtraTabControl.SelectedTabPage = Me.ContactsXtraTabPage
        Me.AditionalInfoXtraTabControl.Size = New System.Drawing.Size(915, 373)
        Me.AditionalInfoXtraTabControl.TabIndex = 0
        Me.AditionalInfoXtraTabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.ContactsXtraTabPage})
        '
        'ContactsXtraTabPage
        '
        Me.ContactsXtraTabPage.Controls.Add(Me.ContactGridPanelControl)
        Me.ContactsXtraTabPage.Name = "ContactsXtraTabPage"
        Me.ContactsXtraTabPage.PageEnabled = False
        Me.ContactsXtraTabPage.PageVisible = False
        Me.ContactsXtraTabPage.Size = New System.Drawing.Size(909, 345)
        Me.ContactsXtraTabPage.Text = "Contactos"
        '
        'ContactGridPanelControl
        '
        Me.ContactGridPanelControl.Controls.Add(Me.ContactsGridControl)
        Me.ContactGridPanelControl.Controls.Add(Me.ContactPrincipalControlToolStrip)
        Me.ContactGridPanelControl.Controls.Add(Me.SplitterControl1)
        Me.ContactGridPanelControl.Controls.Add(Me.ContactEditPanelControl)
        Me.ContactGridPanelControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContactGridPanelControl.Location = New System.Drawing.Point(0, 0)
        Me.ContactGridPanelControl.Name = "ContactGridPanelControl"
        Me.ContactGridPanelControl.Size = New System.Drawing.Size(909, 345)
        Me.ContactGridPanelControl.TabIndex = 0
        '
        'ContactsGridControl
        '
        Me.ContactsGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContactsGridControl.Location = New System.Drawing.Point(2, 2)
        Me.ContactsGridControl.MainView = Me.ContactsGridView
        Me.ContactsGridControl.Name = "ContactsGridControl"
        Me.ContactsGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemLookUpEdit1, Me.IsWhoDecidesRepositoryItemCheckEdit})
        Me.ContactsGridControl.Size = New System.Drawing.Size(876, 246)
        Me.ContactsGridControl.TabIndex = 6
        Me.ContactsGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ContactsGridView})
        '
        'ContactsGridView
        '
        Me.ContactsGridView.ActiveFilterEnabled = False
        Me.ContactsGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ContactNameGridColumn, Me.ContactPositionGridColumn, Me.ContactEmailGridColumn, Me.ContactPhoneGridColumn, Me.ContactExtensionGridColumn, Me.ContactIsWhoDecidesGridColumn, Me.IsWhoDecidesBoolGridColumn})
        Me.ContactsGridView.GridControl = Me.ContactsGridControl
        Me.ContactsGridView.Name = "ContactsGridView"
        Me.ContactsGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.ContactsGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.ContactsGridView.OptionsBehavior.Editable = False
        Me.ContactsGridView.OptionsCustomization.AllowFilter = False
        Me.ContactsGridView.OptionsCustomization.AllowGroup = False
        Me.ContactsGridView.OptionsCustomization.AllowSort = False
        Me.ContactsGridView.OptionsMenu.EnableGroupPanelMenu = False
        Me.ContactsGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.ContactsGridView.OptionsView.ShowGroupPanel = False
        '
        'ContactNameGridColumn
        '
        Me.ContactNameGridColumn.Caption = "Nombre"
        Me.ContactNameGridColumn.FieldName = "Name"
        Me.ContactNameGridColumn.Name = "ContactNameGridColumn"
        Me.ContactNameGridColumn.Visible = True
        Me.ContactNameGridColumn.VisibleIndex = 0
        '
        'ContactPositionGridColumn
        '
        Me.ContactPositionGridColumn.Caption = "Puesto"
        Me.ContactPositionGridColumn.FieldName = "Position"
        Me.ContactPositionGridColumn.Name = "ContactPositionGridColumn"
        Me.ContactPositionGridColumn.Visible = True
        Me.ContactPositionGridColumn.VisibleIndex = 1
        '
        'ContactEmailGridColumn
        '
        Me.ContactEmailGridColumn.Caption = "Email"
        Me.ContactEmailGridColumn.FieldName = "Email"
        Me.ContactEmailGridColumn.Name = "ContactEmailGridColumn"
        Me.ContactEmailGridColumn.Visible = True
        Me.ContactEmailGridColumn.VisibleIndex = 2
        '
        'ContactPhoneGridColumn
        '
        Me.ContactPhoneGridColumn.Caption = "Teléfono"
        Me.ContactPhoneGridColumn.FieldName = "Telephone"
        Me.ContactPhoneGridColumn.Name = "ContactPhoneGridColumn"
        Me.ContactPhoneGridColumn.Visible = True
        Me.ContactPhoneGridColumn.VisibleIndex = 3
        '
        'ContactExtensionGridColumn
        '
        Me.ContactExtensionGridColumn.Caption = "Extensión"
        Me.ContactExtensionGridColumn.FieldName = "Extension"
        Me.ContactExtensionGridColumn.Name = "ContactExtensionGridColumn"
        Me.ContactExtensionGridColumn.Visible = True
        Me.ContactExtensionGridColumn.VisibleIndex = 4
        '
        'ContactIsWhoDecidesGridColumn
        '
        Me.ContactIsWhoDecidesGridColumn.Caption = "¿Es quien decide?"
        Me.ContactIsWhoDecidesGridColumn.FieldName = "IsWhoDecides"
        Me.ContactIsWhoDecidesGridColumn.Name = "ContactIsWhoDecidesGridColumn"
        '
        'IsWhoDecidesBoolGridColumn
        '
        Me.IsWhoDecidesBoolGridColumn.Caption = "¿Es quien decide?"
        Me.IsWhoDecidesBoolGridColumn.FieldName = "GridColumn1"
        Me.IsWhoDecidesBoolGridColumn.Name = "IsWhoDecidesBoolGridColumn"
        Me.IsWhoDecidesBoolGridColumn.OptionsColumn.AllowEdit = False
        Me.IsWhoDecidesBoolGridColumn.OptionsColumn.AllowFocus = False
        Me.IsWhoDecidesBoolGridColumn.OptionsColumn.ReadOnly = True
        Me.IsWhoDecidesBoolGridColumn.ToolTip = "Indica si la persona que decide comprar alguno de nuestros productos"
        Me.IsWhoDecidesBoolGridColumn.UnboundExpression = "Iif([IsWhoDecides] == 1, True , False)"
        Me.IsWhoDecidesBoolGridColumn.UnboundType = DevExpress.Data.UnboundColumnType.[Boolean]
        Me.IsWhoDecidesBoolGridColumn.Visible = True
        Me.IsWhoDecidesBoolGridColumn.VisibleIndex = 5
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
        'IsWhoDecidesRepositoryItemCheckEdit
        '
        Me.IsWhoDecidesRepositoryItemCheckEdit.AutoHeight = False
        Me.IsWhoDecidesRepositoryItemCheckEdit.DisplayValueChecked = "1"
        Me.IsWhoDecidesRepositoryItemCheckEdit.DisplayValueUnchecked = "0"
        Me.IsWhoDecidesRepositoryItemCheckEdit.Name = "IsWhoDecidesRepositoryItemCheckEdit"
        '
        'SplitterControl1
        '
        Me.SplitterControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SplitterControl1.Location = New System.Drawing.Point(2, 248)
        Me.SplitterControl1.Name = "SplitterControl1"
        Me.SplitterControl1.Size = New System.Drawing.Size(905, 5)
        Me.SplitterControl1.TabIndex = 8
        Me.SplitterControl1.TabStop = False
        '
        'ContactEditPanelControl
        '
        Me.ContactEditPanelControl.Controls.Add(Me.ContactLayoutControl)
        Me.ContactEditPanelControl.Controls.Add(Me.ContactEditorToolStrip)
        Me.ContactEditPanelControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ContactEditPanelControl.Location = New System.Drawing.Point(2, 253)
        Me.ContactEditPanelControl.Name = "ContactEditPanelControl"
        Me.ContactEditPanelControl.Size = New System.Drawing.Size(905, 90)
        Me.ContactEditPanelControl.TabIndex = 7
        '
        'ContactLayoutControl
        '
        Me.ContactLayoutControl.Controls.Add(Me.ContactNameTextEdit)
        Me.ContactLayoutControl.Controls.Add(Me.IsWhoDecidesCheckEdit)
        Me.ContactLayoutControl.Controls.Add(Me.ContactPhoneTextEdit)
        Me.ContactLayoutControl.Controls.Add(Me.ContactEmailTextEdit)
        Me.ContactLayoutControl.Controls.Add(Me.ContactFaxExtensionTextEdit)
        Me.ContactLayoutControl.Controls.Add(Me.ContactExtensionTextEdit)
        Me.ContactLayoutControl.Controls.Add(Me.ContactPositionTextEdit)
        Me.ContactLayoutControl.Controls.Add(Me.ContactFaxTextEdit)
        Me.ContactLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContactLayoutControl.Location = New System.Drawing.Point(2, 2)
        Me.ContactLayoutControl.Name = "ContactLayoutControl"
        Me.ContactLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.ContactLayoutControl.Root = Me.ContactLayoutControlGroup
        Me.ContactLayoutControl.Size = New System.Drawing.Size(872, 86)
        Me.ContactLayoutControl.TabIndex = 22
        Me.ContactLayoutControl.Text = "LayoutControl2"
        '
        'ContactNameTextEdit
        '
        Me.ContactNameTextEdit.Location = New System.Drawing.Point(66, 12)
        Me.ContactNameTextEdit.Name = "ContactNameTextEdit"
        Me.ContactNameTextEdit.Properties.MaxLength = 150
        Me.ContactNameTextEdit.Size = New System.Drawing.Size(224, 20)
        Me.ContactNameTextEdit.StyleController = Me.ContactLayoutControl
        Me.ContactNameTextEdit.TabIndex = 7
        '
        'IsWhoDecidesCheckEdit
        '
        Me.IsWhoDecidesCheckEdit.Location = New System.Drawing.Point(294, 60)
        Me.IsWhoDecidesCheckEdit.Name = "IsWhoDecidesCheckEdit"
        Me.IsWhoDecidesCheckEdit.Properties.Caption = "¿Es quien decide?"
        Me.IsWhoDecidesCheckEdit.Size = New System.Drawing.Size(271, 19)
        Me.IsWhoDecidesCheckEdit.StyleController = Me.ContactLayoutControl
        Me.IsWhoDecidesCheckEdit.TabIndex = 21
        '
        'ContactPhoneTextEdit
        '
        Me.ContactPhoneTextEdit.Location = New System.Drawing.Point(348, 12)
        Me.ContactPhoneTextEdit.Name = "ContactPhoneTextEdit"
        Me.ContactPhoneTextEdit.Properties.MaxLength = 150
        Me.ContactPhoneTextEdit.Size = New System.Drawing.Size(217, 20)
        Me.ContactPhoneTextEdit.StyleController = Me.ContactLayoutControl
        Me.ContactPhoneTextEdit.TabIndex = 13
        '
        'ContactEmailTextEdit
        '
        Me.ContactEmailTextEdit.Location = New System.Drawing.Point(66, 60)
        Me.ContactEmailTextEdit.Name = "ContactEmailTextEdit"
        Me.ContactEmailTextEdit.Properties.MaxLength = 150
        Me.ContactEmailTextEdit.Size = New System.Drawing.Size(224, 20)
        Me.ContactEmailTextEdit.StyleController = Me.ContactLayoutControl
        Me.ContactEmailTextEdit.TabIndex = 11
        '
        'ContactFaxExtensionTextEdit
        '
        Me.ContactFaxExtensionTextEdit.Location = New System.Drawing.Point(623, 36)
        Me.ContactFaxExtensionTextEdit.Name = "ContactFaxExtensionTextEdit"
        Me.ContactFaxExtensionTextEdit.Properties.MaxLength = 150
        Me.ContactFaxExtensionTextEdit.Size = New System.Drawing.Size(220, 20)
        Me.ContactFaxExtensionTextEdit.StyleController = Me.ContactLayoutControl
        Me.ContactFaxExtensionTextEdit.TabIndex = 19
        '
        'ContactExtensionTextEdit
        '
        Me.ContactExtensionTextEdit.Location = New System.Drawing.Point(623, 12)
        Me.ContactExtensionTextEdit.Name = "ContactExtensionTextEdit"
        Me.ContactExtensionTextEdit.Properties.MaxLength = 150
        Me.ContactExtensionTextEdit.Size = New System.Drawing.Size(220, 20)
        Me.ContactExtensionTextEdit.StyleController = Me.ContactLayoutControl
        Me.ContactExtensionTextEdit.TabIndex = 15
        '
        'ContactPositionTextEdit
        '
        Me.ContactPositionTextEdit.Location = New System.Drawing.Point(66, 36)
        Me.ContactPositionTextEdit.Name = "ContactPositionTextEdit"
        Me.ContactPositionTextEdit.Properties.MaxLength = 150
        Me.ContactPositionTextEdit.Size = New System.Drawing.Size(224, 20)
        Me.ContactPositionTextEdit.StyleController = Me.ContactLayoutControl
        Me.ContactPositionTextEdit.TabIndex = 9
        '
        'ContactFaxTextEdit
        '
        Me.ContactFaxTextEdit.Location = New System.Drawing.Point(348, 36)
        Me.ContactFaxTextEdit.Name = "ContactFaxTextEdit"
        Me.ContactFaxTextEdit.Properties.MaxLength = 150
        Me.ContactFaxTextEdit.Size = New System.Drawing.Size(217, 20)
        Me.ContactFaxTextEdit.StyleController = Me.ContactLayoutControl
        Me.ContactFaxTextEdit.TabIndex = 17
        '
        'ContactLayoutControlGroup
        '
        Me.ContactLayoutControlGroup.CustomizationFormText = "ContactLayoutControlGroup"
        Me.ContactLayoutControlGroup.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.ContactLayoutControlGroup.GroupBordersVisible = False
        Me.ContactLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem16, Me.LayoutControlItem17, Me.LayoutControlItem18, Me.LayoutControlItem19, Me.LayoutControlItem20, Me.LayoutControlItem21, Me.LayoutControlItem22, Me.LayoutControlItem23})
        Me.ContactLayoutControlGroup.Location = New System.Drawing.Point(0, 0)
        Me.ContactLayoutControlGroup.Name = "ContactLayoutControlGroup"
        Me.ContactLayoutControlGroup.Size = New System.Drawing.Size(855, 92)
        Me.ContactLayoutControlGroup.Text = "ContactLayoutControlGroup"
        Me.ContactLayoutControlGroup.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.ContactNameTextEdit
        Me.LayoutControlItem16.CustomizationFormText = "Nombre:"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(282, 24)
        Me.LayoutControlItem16.Text = "Nombre:"
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.ContactPhoneTextEdit
        Me.LayoutControlItem17.CustomizationFormText = "Teléfono:"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(282, 0)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(275, 24)
        Me.LayoutControlItem17.Text = "Teléfono:"
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.ContactExtensionTextEdit
        Me.LayoutControlItem18.CustomizationFormText = "Extensión:"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(557, 0)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(278, 24)
        Me.LayoutControlItem18.Text = "Extensión:"
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.ContactPositionTextEdit
        Me.LayoutControlItem19.CustomizationFormText = "Puesto:"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(282, 24)
        Me.LayoutControlItem19.Text = "Puesto:"
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.ContactFaxTextEdit
        Me.LayoutControlItem20.CustomizationFormText = "Fax:"
        Me.LayoutControlItem20.Location = New System.Drawing.Point(282, 24)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(275, 24)
        Me.LayoutControlItem20.Text = "Fax:"
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.ContactFaxExtensionTextEdit
        Me.LayoutControlItem21.CustomizationFormText = "Extensión:"
        Me.LayoutControlItem21.Location = New System.Drawing.Point(557, 24)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(278, 48)
        Me.LayoutControlItem21.Text = "Extensión:"
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.ContactEmailTextEdit
        Me.LayoutControlItem22.CustomizationFormText = "Email:"
        Me.LayoutControlItem22.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(282, 24)
        Me.LayoutControlItem22.Text = "Email:"
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.IsWhoDecidesCheckEdit
        Me.LayoutControlItem23.CustomizationFormText = "LayoutControlItem23"
        Me.LayoutControlItem23.Location = New System.Drawing.Point(282, 48)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(275, 24)
        Me.LayoutControlItem23.Text = "LayoutControlItem23"
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem23.TextToControlDistance = 0
        Me.LayoutControlItem23.TextVisible = False
        '
        'ContactEditorToolStrip
        '
        Me.ContactEditorToolStrip.Dock = System.Windows.Forms.DockStyle.Right
        Me.ContactEditorToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ContactEditorToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ContactEditorToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAcceptContact, Me.tsbCancelContact})
        Me.ContactEditorToolStrip.Location = New System.Drawing.Point(874, 2)
        Me.ContactEditorToolStrip.Name = "ContactEditorToolStrip"
        Me.ContactEditorToolStrip.Size = New System.Drawing.Size(29, 86)
        Me.ContactEditorToolStrip.TabIndex = 3
        Me.ContactEditorToolStrip.Text = "ToolStrip1"
        '
        'tsbAcceptContact
        '
        Me.tsbAcceptContact.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAcceptContact.Image = CType(resources.GetObject("tsbAcceptContact.Image"), System.Drawing.Image)
        Me.tsbAcceptContact.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAcceptContact.Name = "tsbAcceptContact"
        Me.tsbAcceptContact.Size = New System.Drawing.Size(26, 28)
        Me.tsbAcceptContact.Text = "Aceptar"
        '
        'tsbCancelContact
        '
        Me.tsbCancelContact.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCancelContact.Image = My.Resources.Resources.cancel_24
        Me.tsbCancelContact.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancelContact.Name = "tsbCancelContact"
        Me.tsbCancelContact.Size = New System.Drawing.Size(26, 28)
        Me.tsbCancelContact.Text = "Cancelar"
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "Save_copy.gif")
        Me.LargeImageCollection.Images.SetKeyName(1, "Call.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "date_32_hot.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "CallHistoryC.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "SendLetter.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "exit_32_hot.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "Chat 2.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "Save.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "1427257338_email_compose.png")
        '
        'GeneralRibbonPage
        '
        Me.GeneralRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.PrincipalRibbonPageGroup, Me.FollowUpRibbonPageGroup, Me.OtherRibbonPageGroup, Me.ProcessesRibbonPageGroup})
        Me.GeneralRibbonPage.Name = "GeneralRibbonPage"
        Me.GeneralRibbonPage.Text = "Seguimiento a Empresa [NUEVO FORMULARIO]"
        '
        'PrincipalRibbonPageGroup
        '
        Me.PrincipalRibbonPageGroup.ItemLinks.Add(Me.SaveBarButtonItem)
        Me.PrincipalRibbonPageGroup.Name = "PrincipalRibbonPageGroup"
        Me.PrincipalRibbonPageGroup.Text = "Principal"
        '
        'SaveBarButtonItem
        '
        Me.SaveBarButtonItem.Caption = "Guardar"
        Me.SaveBarButtonItem.Description = "Guarda la configuración actual de la empresa."
        Me.SaveBarButtonItem.Id = 7
        Me.SaveBarButtonItem.LargeImageIndex = 7
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        ToolTipTitleItem1.Text = "Guardar"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Guarda la configuración actual de la empresa."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Fabrikam Sistemas"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem4)
        Me.SaveBarButtonItem.SuperTip = SuperToolTip1
        '
        'FollowUpRibbonPageGroup
        '
        Me.FollowUpRibbonPageGroup.ItemLinks.Add(Me.RegisterCallBarButtonItem)
        Me.FollowUpRibbonPageGroup.ItemLinks.Add(Me.FollowUpBarButtonItem)
        Me.FollowUpRibbonPageGroup.ItemLinks.Add(Me.FollowUpHistoryBarButtonItem)
        Me.FollowUpRibbonPageGroup.Name = "FollowUpRibbonPageGroup"
        Me.FollowUpRibbonPageGroup.Text = "Seguimientos"
        Me.FollowUpRibbonPageGroup.Visible = False
        '
        'RegisterCallBarButtonItem
        '
        Me.RegisterCallBarButtonItem.Caption = "Registrar Llamada"
        Me.RegisterCallBarButtonItem.Description = "Registra una llamada a la empresa actual."
        Me.RegisterCallBarButtonItem.Id = 8
        Me.RegisterCallBarButtonItem.LargeImageIndex = 1
        Me.RegisterCallBarButtonItem.Name = "RegisterCallBarButtonItem"
        ToolTipTitleItem2.Text = "Registrar Llamada"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Registra una llamada a la empresa actual."
        ToolTipTitleItem5.LeftIndent = 6
        ToolTipTitleItem5.Text = "Fabrikam Sistemas"
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem5)
        Me.RegisterCallBarButtonItem.SuperTip = SuperToolTip2
        '
        'FollowUpBarButtonItem
        '
        Me.FollowUpBarButtonItem.Caption = "Calendarizar Seguimiento"
        Me.FollowUpBarButtonItem.Description = "Calendarizar una actividad a la empresa actual."
        Me.FollowUpBarButtonItem.Id = 9
        Me.FollowUpBarButtonItem.LargeImageIndex = 2
        Me.FollowUpBarButtonItem.Name = "FollowUpBarButtonItem"
        ToolTipTitleItem3.Text = "Calendarizar Seguimiento"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Calendarizar un seguimiento a la empresa actual."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "Fabrikam Sistemas"
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.FollowUpBarButtonItem.SuperTip = SuperToolTip3
        '
        'FollowUpHistoryBarButtonItem
        '
        Me.FollowUpHistoryBarButtonItem.Caption = "Historial de Seguimientos"
        Me.FollowUpHistoryBarButtonItem.Description = "Ver el historial de los seguimientos relacionados a esta empresa."
        Me.FollowUpHistoryBarButtonItem.Id = 10
        Me.FollowUpHistoryBarButtonItem.LargeImageIndex = 3
        Me.FollowUpHistoryBarButtonItem.Name = "FollowUpHistoryBarButtonItem"
        ToolTipTitleItem7.Text = "Historial de Seguimientos"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Ver el historial de los seguimientos relacionados a esta empresa."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "Fabrikam Sistemas"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.FollowUpHistoryBarButtonItem.SuperTip = SuperToolTip4
        '
        'OtherRibbonPageGroup
        '
        Me.OtherRibbonPageGroup.ItemLinks.Add(Me.SendEmailBarButtonItem)
        Me.OtherRibbonPageGroup.ItemLinks.Add(Me.DocumentNoteBarButtonItem)
        Me.OtherRibbonPageGroup.Name = "OtherRibbonPageGroup"
        Me.OtherRibbonPageGroup.Text = "Otros"
        '
        'SendEmailBarButtonItem
        '
        Me.SendEmailBarButtonItem.Caption = "Enviar Correo"
        Me.SendEmailBarButtonItem.Id = 12
        Me.SendEmailBarButtonItem.LargeImageIndex = 4
        Me.SendEmailBarButtonItem.Name = "SendEmailBarButtonItem"
        '
        'DocumentNoteBarButtonItem
        '
        Me.DocumentNoteBarButtonItem.Caption = "Notas"
        Me.DocumentNoteBarButtonItem.Id = 11
        Me.DocumentNoteBarButtonItem.LargeImageIndex = 6
        Me.DocumentNoteBarButtonItem.Name = "DocumentNoteBarButtonItem"
        ToolTipTitleItem9.Text = "Notas"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Abre una pantalla que permite grabar una nota referente a este documento."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Fabrikam Sistemas"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.DocumentNoteBarButtonItem.SuperTip = SuperToolTip5
        '
        'ProcessesRibbonPageGroup
        '
        Me.ProcessesRibbonPageGroup.Name = "ProcessesRibbonPageGroup"
        Me.ProcessesRibbonPageGroup.Text = "Procesos"
        '
        'Service11
        '
        Me.Service11.Credentials = Nothing
        Me.Service11.Url = "http://www.toolservice.example/ToolService/service.asmx"
        Me.Service11.UseDefaultCredentials = False
        '
        'xEBC850010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1203, 770)
        Me.KeyPreview = True
        Me.Name = "xEBC850010"
        Me.Text = "SEGUIMIENTO A EMPRESA"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatsLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatsLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContactPrincipalControlToolStrip.ResumeLayout(False)
        Me.ContactPrincipalControlToolStrip.PerformLayout()
        CType(Me.GeneralSplitContainerControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GeneralSplitContainerControl.ResumeLayout(False)
        CType(Me.AditionalInfoXtraTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AditionalInfoXtraTabControl.ResumeLayout(False)
        Me.ContactsXtraTabPage.ResumeLayout(False)
        CType(Me.ContactGridPanelControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContactGridPanelControl.ResumeLayout(False)
        Me.ContactGridPanelControl.PerformLayout()
        CType(Me.ContactsGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ContactsGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IsWhoDecidesRepositoryItemCheckEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ContactEditPanelControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContactEditPanelControl.ResumeLayout(False)
        Me.ContactEditPanelControl.PerformLayout()
        CType(Me.ContactLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContactLayoutControl.ResumeLayout(False)
        CType(Me.ContactNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IsWhoDecidesCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ContactPhoneTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ContactEmailTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ContactFaxExtensionTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ContactExtensionTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ContactPositionTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ContactFaxTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ContactLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContactEditorToolStrip.ResumeLayout(False)
        Me.ContactEditorToolStrip.PerformLayout()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
