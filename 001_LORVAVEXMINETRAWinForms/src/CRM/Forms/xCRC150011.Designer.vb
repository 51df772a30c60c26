Namespace CRM.Forms
Partial Public Class xCRC150011
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xCRC150011))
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
        Me.FirstSplitterControl = New DevExpress.XtraEditors.SplitterControl()
        Me.StatsLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.StatusLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.CountryLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.SegmentoLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.ParentCompanyLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.ClaveTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.GiroLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.ExecutiveLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.StateLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.StatsLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.CoreBusinessLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ExecutiveLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.StateLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ParentIdLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CodeLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.MarketSegmentLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CountryLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.StatusLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ContactPrincipalControlToolStrip = New System.Windows.Forms.ToolStrip()
        Me.tsbAddContact = New System.Windows.Forms.ToolStripButton()
        Me.tsbEditContact = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeleteContact = New System.Windows.Forms.ToolStripButton()
        Me.GeneralSplitContainerControl = New DevExpress.XtraEditors.SplitContainerControl()
        Me.GeneralInfoLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.TipoComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.RFCTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.CodigoPostalFiscalTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.StateTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.PaisFiscalTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.NombreComercialTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.FaxTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.MunicipioTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.TelefonoTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.EmailTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LocalidadTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.NoInteriorTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ReferenciaTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.NoExteriorTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.RazonSocialTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.CalleTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.ColoniaFiscalTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ComercialNameLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.RazonSocialLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.StreetLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.OutdoorNumberLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.IndoorNumberLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ReferenceLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ColoniaLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LocalidadLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.MunicipioLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EStateLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.PostCodeLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmailLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.PhoneLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.FaxLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.RFCLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.RFCTypeLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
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
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection()
        Me.GeneralRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.PrincipalRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.FollowUpRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RegisterCallBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.FollowUpBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.FollowUpHistoryBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ProcessesRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatsLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatsLayoutControl.SuspendLayout()
        CType(Me.StatusLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CountryLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SegmentoLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ParentCompanyLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClaveTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GiroLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExecutiveLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StateLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatsLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CoreBusinessLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExecutiveLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StateLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ParentIdLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CodeLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MarketSegmentLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CountryLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContactPrincipalControlToolStrip.SuspendLayout()
        CType(Me.GeneralSplitContainerControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GeneralSplitContainerControl.SuspendLayout()
        CType(Me.GeneralInfoLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GeneralInfoLayoutControl.SuspendLayout()
        CType(Me.TipoComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RFCTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CodigoPostalFiscalTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StateTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PaisFiscalTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NombreComercialTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FaxTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MunicipioTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TelefonoTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmailTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LocalidadTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoInteriorTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferenciaTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoExteriorTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RazonSocialTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CalleTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColoniaFiscalTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComercialNameLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RazonSocialLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StreetLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OutdoorNumberLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IndoorNumberLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReferenceLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColoniaLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LocalidadLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MunicipioLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EStateLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PostCodeLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmailLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PhoneLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FaxLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RFCLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RFCTypeLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SaveBarButtonItem, Me.RegisterCallBarButtonItem, Me.FollowUpBarButtonItem, Me.FollowUpHistoryBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 11
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.GeneralRibbonPage})
        Me.RibbonControl.Size = New System.Drawing.Size(782, 131)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.GeneralSplitContainerControl)
        Me.ClientPanel.Controls.Add(Me.FirstSplitterControl)
        Me.ClientPanel.Controls.Add(Me.StatsLayoutControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 131)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 417)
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
        Me.FirstSplitterControl.Location = New System.Drawing.Point(494, 0)
        Me.FirstSplitterControl.Name = "FirstSplitterControl"
        Me.FirstSplitterControl.Size = New System.Drawing.Size(5, 417)
        Me.FirstSplitterControl.TabIndex = 8
        Me.FirstSplitterControl.TabStop = False
        '
        'StatsLayoutControl
        '
        Me.StatsLayoutControl.Controls.Add(Me.StatusLookUpEdit)
        Me.StatsLayoutControl.Controls.Add(Me.CountryLookUpEdit)
        Me.StatsLayoutControl.Controls.Add(Me.SegmentoLookUpEdit)
        Me.StatsLayoutControl.Controls.Add(Me.ParentCompanyLookUpEdit)
        Me.StatsLayoutControl.Controls.Add(Me.ClaveTextEdit)
        Me.StatsLayoutControl.Controls.Add(Me.GiroLookUpEdit)
        Me.StatsLayoutControl.Controls.Add(Me.ExecutiveLookUpEdit)
        Me.StatsLayoutControl.Controls.Add(Me.StateLookUpEdit)
        Me.StatsLayoutControl.Dock = System.Windows.Forms.DockStyle.Right
        Me.StatsLayoutControl.Location = New System.Drawing.Point(499, 0)
        Me.StatsLayoutControl.Name = "StatsLayoutControl"
        Me.StatsLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.StatsLayoutControl.Root = Me.LayoutControlGroup1
        Me.StatsLayoutControl.Size = New System.Drawing.Size(283, 417)
        Me.StatsLayoutControl.TabIndex = 7
        Me.StatsLayoutControl.Text = "LayoutControl1"
        '
        'StatusLookUpEdit
        '
        Me.StatusLookUpEdit.Location = New System.Drawing.Point(103, 91)
        Me.StatusLookUpEdit.Name = "StatusLookUpEdit"
        Me.StatusLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.StatusLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.StatusLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("num_doc", "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Status", "Estatus")})
        Me.StatusLookUpEdit.Properties.NullText = "Selecciona el estatus"
        Me.StatusLookUpEdit.Size = New System.Drawing.Size(156, 20)
        Me.StatusLookUpEdit.StyleController = Me.StatsLayoutControl
        ToolTipTitleItem1.Text = "Estatus"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Selecciona el estatus del cliente en el ciclo de ventas."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.StatusLookUpEdit.SuperTip = SuperToolTip1
        Me.StatusLookUpEdit.TabIndex = 24
        '
        'CountryLookUpEdit
        '
        Me.CountryLookUpEdit.Location = New System.Drawing.Point(103, 187)
        Me.CountryLookUpEdit.Name = "CountryLookUpEdit"
        Me.CountryLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.CountryLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CountryLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Id", 50, "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", 200, "Nombre")})
        Me.CountryLookUpEdit.Properties.NullText = "Seleccione el pais"
        Me.CountryLookUpEdit.Size = New System.Drawing.Size(156, 20)
        Me.CountryLookUpEdit.StyleController = Me.StatsLayoutControl
        Me.CountryLookUpEdit.TabIndex = 23
        '
        'SegmentoLookUpEdit
        '
        Me.SegmentoLookUpEdit.Location = New System.Drawing.Point(103, 163)
        Me.SegmentoLookUpEdit.Name = "SegmentoLookUpEdit"
        Me.SegmentoLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.SegmentoLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SegmentoLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("num_doc", "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Segment", "Segmento")})
        Me.SegmentoLookUpEdit.Properties.NullText = "Selecciona el segmento de mercado"
        Me.SegmentoLookUpEdit.Size = New System.Drawing.Size(156, 20)
        Me.SegmentoLookUpEdit.StyleController = Me.StatsLayoutControl
        Me.SegmentoLookUpEdit.TabIndex = 20
        '
        'ParentCompanyLookUpEdit
        '
        Me.ParentCompanyLookUpEdit.Location = New System.Drawing.Point(103, 67)
        Me.ParentCompanyLookUpEdit.Name = "ParentCompanyLookUpEdit"
        Me.ParentCompanyLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.ParentCompanyLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ParentCompanyLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("id", "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("RFC", "RFC"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Nombre")})
        Me.ParentCompanyLookUpEdit.Properties.NullText = "Seleccione la empresa padre"
        Me.ParentCompanyLookUpEdit.Size = New System.Drawing.Size(156, 20)
        Me.ParentCompanyLookUpEdit.StyleController = Me.StatsLayoutControl
        ToolTipTitleItem3.Text = "Empresa padre"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Elije la empresa o grupo corporativo a la cual pertenece esta empresa."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.ParentCompanyLookUpEdit.SuperTip = SuperToolTip2
        Me.ParentCompanyLookUpEdit.TabIndex = 22
        '
        'ClaveTextEdit
        '
        Me.ClaveTextEdit.Location = New System.Drawing.Point(103, 43)
        Me.ClaveTextEdit.Name = "ClaveTextEdit"
        Me.ClaveTextEdit.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ClaveTextEdit.Properties.MaxLength = 4
        Me.ClaveTextEdit.Properties.ReadOnly = True
        Me.ClaveTextEdit.Size = New System.Drawing.Size(156, 20)
        Me.ClaveTextEdit.StyleController = Me.StatsLayoutControl
        Me.ClaveTextEdit.TabIndex = 19
        '
        'GiroLookUpEdit
        '
        Me.GiroLookUpEdit.Location = New System.Drawing.Point(103, 115)
        Me.GiroLookUpEdit.Name = "GiroLookUpEdit"
        Me.GiroLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.GiroLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.GiroLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("num_doc", 50, "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CoreBusiness", 200, "Giro")})
        Me.GiroLookUpEdit.Properties.NullText = "Selecciona el giro"
        Me.GiroLookUpEdit.Size = New System.Drawing.Size(156, 20)
        Me.GiroLookUpEdit.StyleController = Me.StatsLayoutControl
        Me.GiroLookUpEdit.TabIndex = 4
        '
        'ExecutiveLookUpEdit
        '
        Me.ExecutiveLookUpEdit.Location = New System.Drawing.Point(103, 139)
        Me.ExecutiveLookUpEdit.Name = "ExecutiveLookUpEdit"
        Me.ExecutiveLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.ExecutiveLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ExecutiveLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("tabpass_id", "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("nombrepw", "Nombre")})
        Me.ExecutiveLookUpEdit.Properties.NullText = "Selecciona la ejecutiva"
        Me.ExecutiveLookUpEdit.Size = New System.Drawing.Size(156, 20)
        Me.ExecutiveLookUpEdit.StyleController = Me.StatsLayoutControl
        Me.ExecutiveLookUpEdit.TabIndex = 12
        '
        'StateLookUpEdit
        '
        Me.StateLookUpEdit.Location = New System.Drawing.Point(103, 211)
        Me.StateLookUpEdit.Name = "StateLookUpEdit"
        Me.StateLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.StateLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.StateLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("num_doc", "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name05", "Estado")})
        Me.StateLookUpEdit.Properties.NullText = "Selecciona el estado"
        Me.StateLookUpEdit.Size = New System.Drawing.Size(156, 20)
        Me.StateLookUpEdit.StyleController = Me.StatsLayoutControl
        Me.StateLookUpEdit.TabIndex = 13
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.StatsLayoutControlGroup})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(283, 417)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'StatsLayoutControlGroup
        '
        Me.StatsLayoutControlGroup.CustomizationFormText = "Estadísticas"
        Me.StatsLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.CoreBusinessLayoutControlItem, Me.ExecutiveLayoutControlItem, Me.StateLayoutControlItem, Me.ParentIdLayoutControlItem, Me.CodeLayoutControlItem, Me.MarketSegmentLayoutControlItem, Me.CountryLayoutControlItem, Me.StatusLayoutControlItem})
        Me.StatsLayoutControlGroup.Location = New System.Drawing.Point(0, 0)
        Me.StatsLayoutControlGroup.Name = "StatsLayoutControlGroup"
        Me.StatsLayoutControlGroup.Size = New System.Drawing.Size(263, 397)
        Me.StatsLayoutControlGroup.Text = "Estadísticas"
        '
        'CoreBusinessLayoutControlItem
        '
        Me.CoreBusinessLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CoreBusinessLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.CoreBusinessLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.CoreBusinessLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.CoreBusinessLayoutControlItem.Control = Me.GiroLookUpEdit
        Me.CoreBusinessLayoutControlItem.CustomizationFormText = "Giro:"
        Me.CoreBusinessLayoutControlItem.Location = New System.Drawing.Point(0, 72)
        Me.CoreBusinessLayoutControlItem.Name = "CoreBusinessLayoutControlItem"
        Me.CoreBusinessLayoutControlItem.Size = New System.Drawing.Size(239, 24)
        Me.CoreBusinessLayoutControlItem.Text = "Giro:"
        Me.CoreBusinessLayoutControlItem.TextSize = New System.Drawing.Size(76, 13)
        '
        'ExecutiveLayoutControlItem
        '
        Me.ExecutiveLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExecutiveLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.ExecutiveLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.ExecutiveLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.ExecutiveLayoutControlItem.Control = Me.ExecutiveLookUpEdit
        Me.ExecutiveLayoutControlItem.CustomizationFormText = "Ejecutivo:"
        Me.ExecutiveLayoutControlItem.Location = New System.Drawing.Point(0, 96)
        Me.ExecutiveLayoutControlItem.Name = "ExecutiveLayoutControlItem"
        Me.ExecutiveLayoutControlItem.Size = New System.Drawing.Size(239, 24)
        Me.ExecutiveLayoutControlItem.Text = "Ejecutivo:"
        Me.ExecutiveLayoutControlItem.TextSize = New System.Drawing.Size(76, 13)
        '
        'StateLayoutControlItem
        '
        Me.StateLayoutControlItem.Control = Me.StateLookUpEdit
        Me.StateLayoutControlItem.CustomizationFormText = "Estado:"
        Me.StateLayoutControlItem.Location = New System.Drawing.Point(0, 168)
        Me.StateLayoutControlItem.Name = "StateLayoutControlItem"
        Me.StateLayoutControlItem.Size = New System.Drawing.Size(239, 186)
        Me.StateLayoutControlItem.Text = "Estado:"
        Me.StateLayoutControlItem.TextSize = New System.Drawing.Size(76, 13)
        '
        'ParentIdLayoutControlItem
        '
        Me.ParentIdLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ParentIdLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.ParentIdLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.ParentIdLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.ParentIdLayoutControlItem.Control = Me.ParentCompanyLookUpEdit
        Me.ParentIdLayoutControlItem.CustomizationFormText = "Empresa Padre:"
        Me.ParentIdLayoutControlItem.Location = New System.Drawing.Point(0, 24)
        Me.ParentIdLayoutControlItem.Name = "ParentIdLayoutControlItem"
        Me.ParentIdLayoutControlItem.Size = New System.Drawing.Size(239, 24)
        Me.ParentIdLayoutControlItem.Text = "Empresa Padre:"
        Me.ParentIdLayoutControlItem.TextSize = New System.Drawing.Size(76, 13)
        '
        'CodeLayoutControlItem
        '
        Me.CodeLayoutControlItem.Control = Me.ClaveTextEdit
        Me.CodeLayoutControlItem.CustomizationFormText = "Clave:"
        Me.CodeLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.CodeLayoutControlItem.Name = "CodeLayoutControlItem"
        Me.CodeLayoutControlItem.Size = New System.Drawing.Size(239, 24)
        Me.CodeLayoutControlItem.Text = "Clave:"
        Me.CodeLayoutControlItem.TextSize = New System.Drawing.Size(76, 13)
        '
        'MarketSegmentLayoutControlItem
        '
        Me.MarketSegmentLayoutControlItem.Control = Me.SegmentoLookUpEdit
        Me.MarketSegmentLayoutControlItem.CustomizationFormText = "Segmento:"
        Me.MarketSegmentLayoutControlItem.Location = New System.Drawing.Point(0, 120)
        Me.MarketSegmentLayoutControlItem.Name = "MarketSegmentLayoutControlItem"
        Me.MarketSegmentLayoutControlItem.Size = New System.Drawing.Size(239, 24)
        Me.MarketSegmentLayoutControlItem.Text = "Segmento:"
        Me.MarketSegmentLayoutControlItem.TextSize = New System.Drawing.Size(76, 13)
        '
        'CountryLayoutControlItem
        '
        Me.CountryLayoutControlItem.Control = Me.CountryLookUpEdit
        Me.CountryLayoutControlItem.CustomizationFormText = "Pais"
        Me.CountryLayoutControlItem.Location = New System.Drawing.Point(0, 144)
        Me.CountryLayoutControlItem.Name = "CountryLayoutControlItem"
        Me.CountryLayoutControlItem.Size = New System.Drawing.Size(239, 24)
        Me.CountryLayoutControlItem.Text = "Pais"
        Me.CountryLayoutControlItem.TextSize = New System.Drawing.Size(76, 13)
        '
        'StatusLayoutControlItem
        '
        Me.StatusLayoutControlItem.Control = Me.StatusLookUpEdit
        Me.StatusLayoutControlItem.CustomizationFormText = "Estatus:"
        Me.StatusLayoutControlItem.Location = New System.Drawing.Point(0, 48)
        Me.StatusLayoutControlItem.Name = "StatusLayoutControlItem"
        Me.StatusLayoutControlItem.Size = New System.Drawing.Size(239, 24)
        Me.StatusLayoutControlItem.Text = "Estatus:"
        Me.StatusLayoutControlItem.TextSize = New System.Drawing.Size(76, 13)
        '
        'ContactPrincipalControlToolStrip
        '
        Me.ContactPrincipalControlToolStrip.Dock = System.Windows.Forms.DockStyle.Right
        Me.ContactPrincipalControlToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ContactPrincipalControlToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ContactPrincipalControlToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddContact, Me.tsbEditContact, Me.tsbDeleteContact})
        Me.ContactPrincipalControlToolStrip.Location = New System.Drawing.Point(457, 2)
        Me.ContactPrincipalControlToolStrip.Name = "ContactPrincipalControlToolStrip"
        Me.ContactPrincipalControlToolStrip.Size = New System.Drawing.Size(29, 55)
        Me.ContactPrincipalControlToolStrip.TabIndex = 4
        Me.ContactPrincipalControlToolStrip.Text = "ToolStrip1"
        '
        'tsbAddContact
        '
        Me.tsbAddContact.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAddContact.Image = CType(resources.GetObject("tsbAddContact.Image"), System.Drawing.Image)
        Me.tsbAddContact.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAddContact.Name = "tsbAddContact"
        Me.tsbAddContact.Size = New System.Drawing.Size(26, 28)
        Me.tsbAddContact.Text = "Agregar"
        '
        'tsbEditContact
        '
        Me.tsbEditContact.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbEditContact.Image = CType(resources.GetObject("tsbEditContact.Image"), System.Drawing.Image)
        Me.tsbEditContact.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEditContact.Name = "tsbEditContact"
        Me.tsbEditContact.Size = New System.Drawing.Size(28, 28)
        Me.tsbEditContact.Text = "Editar"
        '
        'tsbDeleteContact
        '
        Me.tsbDeleteContact.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDeleteContact.Image = CType(resources.GetObject("tsbDeleteContact.Image"), System.Drawing.Image)
        Me.tsbDeleteContact.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeleteContact.Name = "tsbDeleteContact"
        Me.tsbDeleteContact.Size = New System.Drawing.Size(28, 28)
        Me.tsbDeleteContact.Text = "Borrar"
        '
        'GeneralSplitContainerControl
        '
        Me.GeneralSplitContainerControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeneralSplitContainerControl.Horizontal = False
        Me.GeneralSplitContainerControl.Location = New System.Drawing.Point(0, 0)
        Me.GeneralSplitContainerControl.Name = "GeneralSplitContainerControl"
        Me.GeneralSplitContainerControl.Panel1.Controls.Add(Me.GeneralInfoLayoutControl)
        Me.GeneralSplitContainerControl.Panel1.Text = "Panel1"
        Me.GeneralSplitContainerControl.Panel2.Controls.Add(Me.AditionalInfoXtraTabControl)
        Me.GeneralSplitContainerControl.Panel2.Text = "Panel2"
        Me.GeneralSplitContainerControl.Size = New System.Drawing.Size(494, 417)
        Me.GeneralSplitContainerControl.SplitterPosition = 230
        Me.GeneralSplitContainerControl.TabIndex = 9
        Me.GeneralSplitContainerControl.Text = "SplitContainerControl1"
        '
        'GeneralInfoLayoutControl
        '
        Me.GeneralInfoLayoutControl.Controls.Add(Me.TipoComboBoxEdit)
        Me.GeneralInfoLayoutControl.Controls.Add(Me.RFCTextEdit)
        Me.GeneralInfoLayoutControl.Controls.Add(Me.CodigoPostalFiscalTextEdit)
        Me.GeneralInfoLayoutControl.Controls.Add(Me.StateTextEdit)
        Me.GeneralInfoLayoutControl.Controls.Add(Me.PaisFiscalTextEdit)
        Me.GeneralInfoLayoutControl.Controls.Add(Me.NombreComercialTextEdit)
        Me.GeneralInfoLayoutControl.Controls.Add(Me.FaxTextEdit)
        Me.GeneralInfoLayoutControl.Controls.Add(Me.MunicipioTextEdit)
        Me.GeneralInfoLayoutControl.Controls.Add(Me.TelefonoTextEdit)
        Me.GeneralInfoLayoutControl.Controls.Add(Me.EmailTextEdit)
        Me.GeneralInfoLayoutControl.Controls.Add(Me.LocalidadTextEdit)
        Me.GeneralInfoLayoutControl.Controls.Add(Me.NoInteriorTextEdit)
        Me.GeneralInfoLayoutControl.Controls.Add(Me.ReferenciaTextEdit)
        Me.GeneralInfoLayoutControl.Controls.Add(Me.NoExteriorTextEdit)
        Me.GeneralInfoLayoutControl.Controls.Add(Me.RazonSocialTextEdit)
        Me.GeneralInfoLayoutControl.Controls.Add(Me.CalleTextEdit)
        Me.GeneralInfoLayoutControl.Controls.Add(Me.ColoniaFiscalTextEdit)
        Me.GeneralInfoLayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeneralInfoLayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.GeneralInfoLayoutControl.Name = "GeneralInfoLayoutControl"
        Me.GeneralInfoLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.GeneralInfoLayoutControl.Root = Me.LayoutControlGroup2
        Me.GeneralInfoLayoutControl.Size = New System.Drawing.Size(494, 230)
        Me.GeneralInfoLayoutControl.TabIndex = 0
        Me.GeneralInfoLayoutControl.Text = "General"
        '
        'TipoComboBoxEdit
        '
        Me.TipoComboBoxEdit.Location = New System.Drawing.Point(121, 12)
        Me.TipoComboBoxEdit.Name = "TipoComboBoxEdit"
        Me.TipoComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TipoComboBoxEdit.Properties.Items.AddRange(New Object() {"Nacional", "Extranjera"})
        Me.TipoComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.TipoComboBoxEdit.Size = New System.Drawing.Size(131, 20)
        Me.TipoComboBoxEdit.StyleController = Me.GeneralInfoLayoutControl
        ToolTipTitleItem5.Text = "Tipo de empresa"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Indica si la empresa es nacional o extranjera."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.TipoComboBoxEdit.SuperTip = SuperToolTip3
        Me.TipoComboBoxEdit.TabIndex = 21
        '
        'RFCTextEdit
        '
        Me.RFCTextEdit.Location = New System.Drawing.Point(365, 12)
        Me.RFCTextEdit.Name = "RFCTextEdit"
        Me.RFCTextEdit.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RFCTextEdit.Properties.MaxLength = 50
        Me.RFCTextEdit.Size = New System.Drawing.Size(132, 20)
        Me.RFCTextEdit.StyleController = Me.GeneralInfoLayoutControl
        Me.RFCTextEdit.TabIndex = 9
        '
        'CodigoPostalFiscalTextEdit
        '
        Me.CodigoPostalFiscalTextEdit.Location = New System.Drawing.Point(447, 156)
        Me.CodigoPostalFiscalTextEdit.Name = "CodigoPostalFiscalTextEdit"
        Me.CodigoPostalFiscalTextEdit.Size = New System.Drawing.Size(50, 20)
        Me.CodigoPostalFiscalTextEdit.StyleController = Me.GeneralInfoLayoutControl
        Me.CodigoPostalFiscalTextEdit.TabIndex = 22
        '
        'StateTextEdit
        '
        Me.StateTextEdit.Location = New System.Drawing.Point(121, 156)
        Me.StateTextEdit.Name = "StateTextEdit"
        Me.StateTextEdit.Size = New System.Drawing.Size(50, 20)
        Me.StateTextEdit.StyleController = Me.GeneralInfoLayoutControl
        Me.StateTextEdit.TabIndex = 23
        '
        'PaisFiscalTextEdit
        '
        Me.PaisFiscalTextEdit.Location = New System.Drawing.Point(284, 156)
        Me.PaisFiscalTextEdit.Name = "PaisFiscalTextEdit"
        Me.PaisFiscalTextEdit.Properties.MaxLength = 50
        Me.PaisFiscalTextEdit.Size = New System.Drawing.Size(50, 20)
        Me.PaisFiscalTextEdit.StyleController = Me.GeneralInfoLayoutControl
        Me.PaisFiscalTextEdit.TabIndex = 21
        '
        'NombreComercialTextEdit
        '
        Me.NombreComercialTextEdit.Location = New System.Drawing.Point(121, 36)
        Me.NombreComercialTextEdit.Name = "NombreComercialTextEdit"
        Me.NombreComercialTextEdit.Properties.MaxLength = 150
        Me.NombreComercialTextEdit.Size = New System.Drawing.Size(376, 20)
        Me.NombreComercialTextEdit.StyleController = Me.GeneralInfoLayoutControl
        Me.NombreComercialTextEdit.TabIndex = 11
        '
        'FaxTextEdit
        '
        Me.FaxTextEdit.Location = New System.Drawing.Point(447, 180)
        Me.FaxTextEdit.Name = "FaxTextEdit"
        Me.FaxTextEdit.Properties.MaxLength = 50
        Me.FaxTextEdit.Size = New System.Drawing.Size(50, 20)
        Me.FaxTextEdit.StyleController = Me.GeneralInfoLayoutControl
        Me.FaxTextEdit.TabIndex = 16
        '
        'MunicipioTextEdit
        '
        Me.MunicipioTextEdit.Location = New System.Drawing.Point(447, 132)
        Me.MunicipioTextEdit.Name = "MunicipioTextEdit"
        Me.MunicipioTextEdit.Properties.MaxLength = 50
        Me.MunicipioTextEdit.Size = New System.Drawing.Size(50, 20)
        Me.MunicipioTextEdit.StyleController = Me.GeneralInfoLayoutControl
        Me.MunicipioTextEdit.TabIndex = 19
        '
        'TelefonoTextEdit
        '
        Me.TelefonoTextEdit.Location = New System.Drawing.Point(284, 180)
        Me.TelefonoTextEdit.Name = "TelefonoTextEdit"
        Me.TelefonoTextEdit.Properties.MaxLength = 50
        Me.TelefonoTextEdit.Size = New System.Drawing.Size(50, 20)
        Me.TelefonoTextEdit.StyleController = Me.GeneralInfoLayoutControl
        Me.TelefonoTextEdit.TabIndex = 14
        '
        'EmailTextEdit
        '
        Me.EmailTextEdit.Location = New System.Drawing.Point(121, 180)
        Me.EmailTextEdit.Name = "EmailTextEdit"
        Me.EmailTextEdit.Properties.MaxLength = 100
        Me.EmailTextEdit.Size = New System.Drawing.Size(50, 20)
        Me.EmailTextEdit.StyleController = Me.GeneralInfoLayoutControl
        Me.EmailTextEdit.TabIndex = 15
        '
        'LocalidadTextEdit
        '
        Me.LocalidadTextEdit.Location = New System.Drawing.Point(284, 132)
        Me.LocalidadTextEdit.Name = "LocalidadTextEdit"
        Me.LocalidadTextEdit.Properties.MaxLength = 50
        Me.LocalidadTextEdit.Size = New System.Drawing.Size(50, 20)
        Me.LocalidadTextEdit.StyleController = Me.GeneralInfoLayoutControl
        Me.LocalidadTextEdit.TabIndex = 18
        '
        'NoInteriorTextEdit
        '
        Me.NoInteriorTextEdit.Location = New System.Drawing.Point(284, 108)
        Me.NoInteriorTextEdit.Name = "NoInteriorTextEdit"
        Me.NoInteriorTextEdit.Properties.MaxLength = 50
        Me.NoInteriorTextEdit.Size = New System.Drawing.Size(50, 20)
        Me.NoInteriorTextEdit.StyleController = Me.GeneralInfoLayoutControl
        Me.NoInteriorTextEdit.TabIndex = 15
        '
        'ReferenciaTextEdit
        '
        Me.ReferenciaTextEdit.Location = New System.Drawing.Point(447, 108)
        Me.ReferenciaTextEdit.Name = "ReferenciaTextEdit"
        Me.ReferenciaTextEdit.Properties.MaxLength = 50
        Me.ReferenciaTextEdit.Size = New System.Drawing.Size(50, 20)
        Me.ReferenciaTextEdit.StyleController = Me.GeneralInfoLayoutControl
        Me.ReferenciaTextEdit.TabIndex = 16
        '
        'NoExteriorTextEdit
        '
        Me.NoExteriorTextEdit.Location = New System.Drawing.Point(121, 108)
        Me.NoExteriorTextEdit.Name = "NoExteriorTextEdit"
        Me.NoExteriorTextEdit.Properties.MaxLength = 50
        Me.NoExteriorTextEdit.Size = New System.Drawing.Size(50, 20)
        Me.NoExteriorTextEdit.StyleController = Me.GeneralInfoLayoutControl
        Me.NoExteriorTextEdit.TabIndex = 14
        '
        'RazonSocialTextEdit
        '
        Me.RazonSocialTextEdit.Location = New System.Drawing.Point(121, 60)
        Me.RazonSocialTextEdit.Name = "RazonSocialTextEdit"
        Me.RazonSocialTextEdit.Properties.MaxLength = 150
        Me.RazonSocialTextEdit.Size = New System.Drawing.Size(376, 20)
        Me.RazonSocialTextEdit.StyleController = Me.GeneralInfoLayoutControl
        Me.RazonSocialTextEdit.TabIndex = 12
        '
        'CalleTextEdit
        '
        Me.CalleTextEdit.Location = New System.Drawing.Point(121, 84)
        Me.CalleTextEdit.Name = "CalleTextEdit"
        Me.CalleTextEdit.Properties.MaxLength = 150
        Me.CalleTextEdit.Size = New System.Drawing.Size(376, 20)
        Me.CalleTextEdit.StyleController = Me.GeneralInfoLayoutControl
        Me.CalleTextEdit.TabIndex = 13
        '
        'ColoniaFiscalTextEdit
        '
        Me.ColoniaFiscalTextEdit.Location = New System.Drawing.Point(121, 132)
        Me.ColoniaFiscalTextEdit.Name = "ColoniaFiscalTextEdit"
        Me.ColoniaFiscalTextEdit.Properties.MaxLength = 100
        Me.ColoniaFiscalTextEdit.Size = New System.Drawing.Size(50, 20)
        Me.ColoniaFiscalTextEdit.StyleController = Me.GeneralInfoLayoutControl
        Me.ColoniaFiscalTextEdit.TabIndex = 17
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.ComercialNameLayoutControlItem, Me.RazonSocialLayoutControlItem, Me.StreetLayoutControlItem, Me.OutdoorNumberLayoutControlItem, Me.IndoorNumberLayoutControlItem, Me.ReferenceLayoutControlItem, Me.ColoniaLayoutControlItem, Me.LocalidadLayoutControlItem, Me.MunicipioLayoutControlItem, Me.EStateLayoutControlItem, Me.LayoutControlItem1, Me.PostCodeLayoutControlItem, Me.EmailLayoutControlItem, Me.PhoneLayoutControlItem, Me.FaxLayoutControlItem, Me.RFCLayoutControlItem, Me.RFCTypeLayoutControlItem})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(509, 214)
        Me.LayoutControlGroup2.Text = "LayoutControlGroup2"
        Me.LayoutControlGroup2.TextVisible = False
        '
        'ComercialNameLayoutControlItem
        '
        Me.ComercialNameLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComercialNameLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.ComercialNameLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.ComercialNameLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.ComercialNameLayoutControlItem.Control = Me.NombreComercialTextEdit
        Me.ComercialNameLayoutControlItem.CustomizationFormText = "Nombre Comercial:"
        Me.ComercialNameLayoutControlItem.Location = New System.Drawing.Point(0, 24)
        Me.ComercialNameLayoutControlItem.Name = "ComercialNameLayoutControlItem"
        Me.ComercialNameLayoutControlItem.Size = New System.Drawing.Size(489, 24)
        Me.ComercialNameLayoutControlItem.Text = "Nombre Comercial:"
        Me.ComercialNameLayoutControlItem.TextSize = New System.Drawing.Size(106, 13)
        '
        'RazonSocialLayoutControlItem
        '
        Me.RazonSocialLayoutControlItem.Control = Me.RazonSocialTextEdit
        Me.RazonSocialLayoutControlItem.CustomizationFormText = "Razon Social:"
        Me.RazonSocialLayoutControlItem.Location = New System.Drawing.Point(0, 48)
        Me.RazonSocialLayoutControlItem.Name = "RazonSocialLayoutControlItem"
        Me.RazonSocialLayoutControlItem.Size = New System.Drawing.Size(489, 24)
        Me.RazonSocialLayoutControlItem.Text = "Razon Social:"
        Me.RazonSocialLayoutControlItem.TextSize = New System.Drawing.Size(106, 13)
        '
        'StreetLayoutControlItem
        '
        Me.StreetLayoutControlItem.Control = Me.CalleTextEdit
        Me.StreetLayoutControlItem.CustomizationFormText = "Calle:"
        Me.StreetLayoutControlItem.Location = New System.Drawing.Point(0, 72)
        Me.StreetLayoutControlItem.Name = "StreetLayoutControlItem"
        Me.StreetLayoutControlItem.Size = New System.Drawing.Size(489, 24)
        Me.StreetLayoutControlItem.Text = "Calle:"
        Me.StreetLayoutControlItem.TextSize = New System.Drawing.Size(106, 13)
        '
        'OutdoorNumberLayoutControlItem
        '
        Me.OutdoorNumberLayoutControlItem.Control = Me.NoExteriorTextEdit
        Me.OutdoorNumberLayoutControlItem.CustomizationFormText = "No. Exterior:"
        Me.OutdoorNumberLayoutControlItem.Location = New System.Drawing.Point(0, 96)
        Me.OutdoorNumberLayoutControlItem.Name = "OutdoorNumberLayoutControlItem"
        Me.OutdoorNumberLayoutControlItem.Size = New System.Drawing.Size(163, 24)
        Me.OutdoorNumberLayoutControlItem.Text = "No. Exterior:"
        Me.OutdoorNumberLayoutControlItem.TextSize = New System.Drawing.Size(106, 13)
        '
        'IndoorNumberLayoutControlItem
        '
        Me.IndoorNumberLayoutControlItem.Control = Me.NoInteriorTextEdit
        Me.IndoorNumberLayoutControlItem.CustomizationFormText = "No. Interior"
        Me.IndoorNumberLayoutControlItem.Location = New System.Drawing.Point(163, 96)
        Me.IndoorNumberLayoutControlItem.Name = "IndoorNumberLayoutControlItem"
        Me.IndoorNumberLayoutControlItem.Size = New System.Drawing.Size(163, 24)
        Me.IndoorNumberLayoutControlItem.Text = "No. Interior"
        Me.IndoorNumberLayoutControlItem.TextSize = New System.Drawing.Size(106, 13)
        '
        'ReferenceLayoutControlItem
        '
        Me.ReferenceLayoutControlItem.Control = Me.ReferenciaTextEdit
        Me.ReferenceLayoutControlItem.CustomizationFormText = "LayoutControlItem1"
        Me.ReferenceLayoutControlItem.Location = New System.Drawing.Point(326, 96)
        Me.ReferenceLayoutControlItem.Name = "ReferenceLayoutControlItem"
        Me.ReferenceLayoutControlItem.Size = New System.Drawing.Size(163, 24)
        Me.ReferenceLayoutControlItem.Text = "Referencia:"
        Me.ReferenceLayoutControlItem.TextSize = New System.Drawing.Size(106, 13)
        '
        'ColoniaLayoutControlItem
        '
        Me.ColoniaLayoutControlItem.Control = Me.ColoniaFiscalTextEdit
        Me.ColoniaLayoutControlItem.CustomizationFormText = "Colonia:"
        Me.ColoniaLayoutControlItem.Location = New System.Drawing.Point(0, 120)
        Me.ColoniaLayoutControlItem.Name = "ColoniaLayoutControlItem"
        Me.ColoniaLayoutControlItem.Size = New System.Drawing.Size(163, 24)
        Me.ColoniaLayoutControlItem.Text = "Colonia:"
        Me.ColoniaLayoutControlItem.TextSize = New System.Drawing.Size(106, 13)
        '
        'LocalidadLayoutControlItem
        '
        Me.LocalidadLayoutControlItem.Control = Me.LocalidadTextEdit
        Me.LocalidadLayoutControlItem.CustomizationFormText = "Localidad:"
        Me.LocalidadLayoutControlItem.Location = New System.Drawing.Point(163, 120)
        Me.LocalidadLayoutControlItem.Name = "LocalidadLayoutControlItem"
        Me.LocalidadLayoutControlItem.Size = New System.Drawing.Size(163, 24)
        Me.LocalidadLayoutControlItem.Text = "Localidad:"
        Me.LocalidadLayoutControlItem.TextSize = New System.Drawing.Size(106, 13)
        '
        'MunicipioLayoutControlItem
        '
        Me.MunicipioLayoutControlItem.Control = Me.MunicipioTextEdit
        Me.MunicipioLayoutControlItem.CustomizationFormText = "Municipio:"
        Me.MunicipioLayoutControlItem.Location = New System.Drawing.Point(326, 120)
        Me.MunicipioLayoutControlItem.Name = "MunicipioLayoutControlItem"
        Me.MunicipioLayoutControlItem.Size = New System.Drawing.Size(163, 24)
        Me.MunicipioLayoutControlItem.Text = "Municipio:"
        Me.MunicipioLayoutControlItem.TextSize = New System.Drawing.Size(106, 13)
        '
        'EStateLayoutControlItem
        '
        Me.EStateLayoutControlItem.Control = Me.StateTextEdit
        Me.EStateLayoutControlItem.CustomizationFormText = "LayoutControlItem1"
        Me.EStateLayoutControlItem.Location = New System.Drawing.Point(0, 144)
        Me.EStateLayoutControlItem.Name = "EStateLayoutControlItem"
        Me.EStateLayoutControlItem.Size = New System.Drawing.Size(163, 24)
        Me.EStateLayoutControlItem.Text = "Estado:"
        Me.EStateLayoutControlItem.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.PaisFiscalTextEdit
        Me.LayoutControlItem1.CustomizationFormText = "Pais:"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(163, 144)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(163, 24)
        Me.LayoutControlItem1.Text = "Pais:"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(106, 13)
        '
        'PostCodeLayoutControlItem
        '
        Me.PostCodeLayoutControlItem.Control = Me.CodigoPostalFiscalTextEdit
        Me.PostCodeLayoutControlItem.CustomizationFormText = "Codigo Postal:"
        Me.PostCodeLayoutControlItem.Location = New System.Drawing.Point(326, 144)
        Me.PostCodeLayoutControlItem.Name = "PostCodeLayoutControlItem"
        Me.PostCodeLayoutControlItem.Size = New System.Drawing.Size(163, 24)
        Me.PostCodeLayoutControlItem.Text = "Codigo Postal:"
        Me.PostCodeLayoutControlItem.TextSize = New System.Drawing.Size(106, 13)
        '
        'EmailLayoutControlItem
        '
        Me.EmailLayoutControlItem.Control = Me.EmailTextEdit
        Me.EmailLayoutControlItem.CustomizationFormText = "Email:"
        Me.EmailLayoutControlItem.Location = New System.Drawing.Point(0, 168)
        Me.EmailLayoutControlItem.Name = "EmailLayoutControlItem"
        Me.EmailLayoutControlItem.Size = New System.Drawing.Size(163, 26)
        Me.EmailLayoutControlItem.Text = "Email:"
        Me.EmailLayoutControlItem.TextSize = New System.Drawing.Size(106, 13)
        '
        'PhoneLayoutControlItem
        '
        Me.PhoneLayoutControlItem.Control = Me.TelefonoTextEdit
        Me.PhoneLayoutControlItem.CustomizationFormText = "Telefono:"
        Me.PhoneLayoutControlItem.Location = New System.Drawing.Point(163, 168)
        Me.PhoneLayoutControlItem.Name = "PhoneLayoutControlItem"
        Me.PhoneLayoutControlItem.Size = New System.Drawing.Size(163, 26)
        Me.PhoneLayoutControlItem.Text = "Telefono:"
        Me.PhoneLayoutControlItem.TextSize = New System.Drawing.Size(106, 13)
        '
        'FaxLayoutControlItem
        '
        Me.FaxLayoutControlItem.Control = Me.FaxTextEdit
        Me.FaxLayoutControlItem.CustomizationFormText = "Fax:"
        Me.FaxLayoutControlItem.Location = New System.Drawing.Point(326, 168)
        Me.FaxLayoutControlItem.Name = "FaxLayoutControlItem"
        Me.FaxLayoutControlItem.Size = New System.Drawing.Size(163, 26)
        Me.FaxLayoutControlItem.Text = "Fax:"
        Me.FaxLayoutControlItem.TextSize = New System.Drawing.Size(106, 13)
        '
        'RFCLayoutControlItem
        '
        Me.RFCLayoutControlItem.Control = Me.RFCTextEdit
        Me.RFCLayoutControlItem.CustomizationFormText = "RFC:"
        Me.RFCLayoutControlItem.Location = New System.Drawing.Point(244, 0)
        Me.RFCLayoutControlItem.Name = "RFCLayoutControlItem"
        Me.RFCLayoutControlItem.Size = New System.Drawing.Size(245, 24)
        Me.RFCLayoutControlItem.Text = "RFC:"
        Me.RFCLayoutControlItem.TextSize = New System.Drawing.Size(106, 13)
        '
        'RFCTypeLayoutControlItem
        '
        Me.RFCTypeLayoutControlItem.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RFCTypeLayoutControlItem.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.RFCTypeLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        Me.RFCTypeLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        Me.RFCTypeLayoutControlItem.Control = Me.TipoComboBoxEdit
        Me.RFCTypeLayoutControlItem.CustomizationFormText = "Tipo:"
        Me.RFCTypeLayoutControlItem.Location = New System.Drawing.Point(0, 0)
        Me.RFCTypeLayoutControlItem.Name = "RFCTypeLayoutControlItem"
        Me.RFCTypeLayoutControlItem.Size = New System.Drawing.Size(244, 24)
        Me.RFCTypeLayoutControlItem.Text = "Tipo:"
        Me.RFCTypeLayoutControlItem.TextSize = New System.Drawing.Size(106, 13)
        '
        'AditionalInfoXtraTabControl
        '
        Me.AditionalInfoXtraTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AditionalInfoXtraTabControl.Location = New System.Drawing.Point(0, 0)
        Me.AditionalInfoXtraTabControl.Name = "AditionalInfoXtraTabControl"
        Me.AditionalInfoXtraTabControl.SelectedTabPage = Me.ContactsXtraTabPage
        Me.AditionalInfoXtraTabControl.Size = New System.Drawing.Size(494, 182)
        Me.AditionalInfoXtraTabControl.TabIndex = 0
        Me.AditionalInfoXtraTabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.ContactsXtraTabPage})
        '
        'ContactsXtraTabPage
        '
        Me.ContactsXtraTabPage.Controls.Add(Me.ContactGridPanelControl)
        Me.ContactsXtraTabPage.Name = "ContactsXtraTabPage"
        Me.ContactsXtraTabPage.Size = New System.Drawing.Size(488, 154)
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
        Me.ContactGridPanelControl.Size = New System.Drawing.Size(488, 154)
        Me.ContactGridPanelControl.TabIndex = 2
        '
        'ContactsGridControl
        '
        Me.ContactsGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContactsGridControl.Location = New System.Drawing.Point(2, 2)
        Me.ContactsGridControl.MainView = Me.ContactsGridView
        Me.ContactsGridControl.Name = "ContactsGridControl"
        Me.ContactsGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemLookUpEdit1, Me.IsWhoDecidesRepositoryItemCheckEdit})
        Me.ContactsGridControl.Size = New System.Drawing.Size(455, 55)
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
        Me.SplitterControl1.Location = New System.Drawing.Point(2, 57)
        Me.SplitterControl1.Name = "SplitterControl1"
        Me.SplitterControl1.Size = New System.Drawing.Size(484, 5)
        Me.SplitterControl1.TabIndex = 8
        Me.SplitterControl1.TabStop = False
        '
        'ContactEditPanelControl
        '
        Me.ContactEditPanelControl.Controls.Add(Me.ContactLayoutControl)
        Me.ContactEditPanelControl.Controls.Add(Me.ContactEditorToolStrip)
        Me.ContactEditPanelControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ContactEditPanelControl.Location = New System.Drawing.Point(2, 62)
        Me.ContactEditPanelControl.Name = "ContactEditPanelControl"
        Me.ContactEditPanelControl.Size = New System.Drawing.Size(484, 90)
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
        Me.ContactLayoutControl.Size = New System.Drawing.Size(451, 86)
        Me.ContactLayoutControl.TabIndex = 22
        Me.ContactLayoutControl.Text = "LayoutControl2"
        '
        'ContactNameTextEdit
        '
        Me.ContactNameTextEdit.Location = New System.Drawing.Point(66, 12)
        Me.ContactNameTextEdit.Name = "ContactNameTextEdit"
        Me.ContactNameTextEdit.Properties.MaxLength = 150
        Me.ContactNameTextEdit.Size = New System.Drawing.Size(83, 20)
        Me.ContactNameTextEdit.StyleController = Me.ContactLayoutControl
        Me.ContactNameTextEdit.TabIndex = 7
        '
        'IsWhoDecidesCheckEdit
        '
        Me.IsWhoDecidesCheckEdit.Location = New System.Drawing.Point(153, 60)
        Me.IsWhoDecidesCheckEdit.Name = "IsWhoDecidesCheckEdit"
        Me.IsWhoDecidesCheckEdit.Properties.Caption = "¿Es quien decide?"
        Me.IsWhoDecidesCheckEdit.Size = New System.Drawing.Size(132, 19)
        Me.IsWhoDecidesCheckEdit.StyleController = Me.ContactLayoutControl
        Me.IsWhoDecidesCheckEdit.TabIndex = 21
        '
        'ContactPhoneTextEdit
        '
        Me.ContactPhoneTextEdit.Location = New System.Drawing.Point(207, 12)
        Me.ContactPhoneTextEdit.Name = "ContactPhoneTextEdit"
        Me.ContactPhoneTextEdit.Properties.MaxLength = 150
        Me.ContactPhoneTextEdit.Size = New System.Drawing.Size(78, 20)
        Me.ContactPhoneTextEdit.StyleController = Me.ContactLayoutControl
        Me.ContactPhoneTextEdit.TabIndex = 13
        '
        'ContactEmailTextEdit
        '
        Me.ContactEmailTextEdit.Location = New System.Drawing.Point(66, 60)
        Me.ContactEmailTextEdit.Name = "ContactEmailTextEdit"
        Me.ContactEmailTextEdit.Properties.MaxLength = 150
        Me.ContactEmailTextEdit.Size = New System.Drawing.Size(83, 20)
        Me.ContactEmailTextEdit.StyleController = Me.ContactLayoutControl
        Me.ContactEmailTextEdit.TabIndex = 11
        '
        'ContactFaxExtensionTextEdit
        '
        Me.ContactFaxExtensionTextEdit.Location = New System.Drawing.Point(343, 36)
        Me.ContactFaxExtensionTextEdit.Name = "ContactFaxExtensionTextEdit"
        Me.ContactFaxExtensionTextEdit.Properties.MaxLength = 150
        Me.ContactFaxExtensionTextEdit.Size = New System.Drawing.Size(80, 20)
        Me.ContactFaxExtensionTextEdit.StyleController = Me.ContactLayoutControl
        Me.ContactFaxExtensionTextEdit.TabIndex = 19
        '
        'ContactExtensionTextEdit
        '
        Me.ContactExtensionTextEdit.Location = New System.Drawing.Point(343, 12)
        Me.ContactExtensionTextEdit.Name = "ContactExtensionTextEdit"
        Me.ContactExtensionTextEdit.Properties.MaxLength = 150
        Me.ContactExtensionTextEdit.Size = New System.Drawing.Size(80, 20)
        Me.ContactExtensionTextEdit.StyleController = Me.ContactLayoutControl
        Me.ContactExtensionTextEdit.TabIndex = 15
        '
        'ContactPositionTextEdit
        '
        Me.ContactPositionTextEdit.Location = New System.Drawing.Point(66, 36)
        Me.ContactPositionTextEdit.Name = "ContactPositionTextEdit"
        Me.ContactPositionTextEdit.Properties.MaxLength = 150
        Me.ContactPositionTextEdit.Size = New System.Drawing.Size(83, 20)
        Me.ContactPositionTextEdit.StyleController = Me.ContactLayoutControl
        Me.ContactPositionTextEdit.TabIndex = 9
        '
        'ContactFaxTextEdit
        '
        Me.ContactFaxTextEdit.Location = New System.Drawing.Point(207, 36)
        Me.ContactFaxTextEdit.Name = "ContactFaxTextEdit"
        Me.ContactFaxTextEdit.Properties.MaxLength = 150
        Me.ContactFaxTextEdit.Size = New System.Drawing.Size(78, 20)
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
        Me.ContactLayoutControlGroup.Size = New System.Drawing.Size(435, 92)
        Me.ContactLayoutControlGroup.Text = "ContactLayoutControlGroup"
        Me.ContactLayoutControlGroup.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.ContactNameTextEdit
        Me.LayoutControlItem16.CustomizationFormText = "Nombre:"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(141, 24)
        Me.LayoutControlItem16.Text = "Nombre:"
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.ContactPhoneTextEdit
        Me.LayoutControlItem17.CustomizationFormText = "Teléfono:"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(141, 0)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(136, 24)
        Me.LayoutControlItem17.Text = "Teléfono:"
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.ContactExtensionTextEdit
        Me.LayoutControlItem18.CustomizationFormText = "Extensión:"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(277, 0)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(138, 24)
        Me.LayoutControlItem18.Text = "Extensión:"
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.ContactPositionTextEdit
        Me.LayoutControlItem19.CustomizationFormText = "Puesto:"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(141, 24)
        Me.LayoutControlItem19.Text = "Puesto:"
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.ContactFaxTextEdit
        Me.LayoutControlItem20.CustomizationFormText = "Fax:"
        Me.LayoutControlItem20.Location = New System.Drawing.Point(141, 24)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(136, 24)
        Me.LayoutControlItem20.Text = "Fax:"
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.ContactFaxExtensionTextEdit
        Me.LayoutControlItem21.CustomizationFormText = "Extensión:"
        Me.LayoutControlItem21.Location = New System.Drawing.Point(277, 24)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(138, 48)
        Me.LayoutControlItem21.Text = "Extensión:"
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.ContactEmailTextEdit
        Me.LayoutControlItem22.CustomizationFormText = "Email:"
        Me.LayoutControlItem22.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(141, 24)
        Me.LayoutControlItem22.Text = "Email:"
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.IsWhoDecidesCheckEdit
        Me.LayoutControlItem23.CustomizationFormText = "LayoutControlItem23"
        Me.LayoutControlItem23.Location = New System.Drawing.Point(141, 48)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(136, 24)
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
        Me.ContactEditorToolStrip.Location = New System.Drawing.Point(453, 2)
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
        '
        'GeneralRibbonPage
        '
        Me.GeneralRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.PrincipalRibbonPageGroup, Me.FollowUpRibbonPageGroup, Me.ProcessesRibbonPageGroup})
        Me.GeneralRibbonPage.Name = "GeneralRibbonPage"
        Me.GeneralRibbonPage.Text = "Seguimiento a Empresa"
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
        Me.SaveBarButtonItem.LargeImageIndex = 0
        Me.SaveBarButtonItem.Name = "SaveBarButtonItem"
        ToolTipTitleItem7.Text = "Guardar"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Guarda la configuración actual de la empresa."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        Me.SaveBarButtonItem.SuperTip = SuperToolTip4
        '
        'FollowUpRibbonPageGroup
        '
        Me.FollowUpRibbonPageGroup.ItemLinks.Add(Me.RegisterCallBarButtonItem)
        Me.FollowUpRibbonPageGroup.ItemLinks.Add(Me.FollowUpBarButtonItem)
        Me.FollowUpRibbonPageGroup.ItemLinks.Add(Me.FollowUpHistoryBarButtonItem)
        Me.FollowUpRibbonPageGroup.Name = "FollowUpRibbonPageGroup"
        Me.FollowUpRibbonPageGroup.Text = "Seguimientos"
        '
        'RegisterCallBarButtonItem
        '
        Me.RegisterCallBarButtonItem.Caption = "Registrar Llamada"
        Me.RegisterCallBarButtonItem.Description = "Registra una llamada a la empresa actual."
        Me.RegisterCallBarButtonItem.Id = 8
        Me.RegisterCallBarButtonItem.LargeImageIndex = 1
        Me.RegisterCallBarButtonItem.Name = "RegisterCallBarButtonItem"
        ToolTipTitleItem9.Text = "Registrar Llamada"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Registra una llamada a la empresa actual."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "RalleNia"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        Me.RegisterCallBarButtonItem.SuperTip = SuperToolTip5
        '
        'FollowUpBarButtonItem
        '
        Me.FollowUpBarButtonItem.Caption = "Calendarizar Seguimiento"
        Me.FollowUpBarButtonItem.Description = "Calendarizar una actividad a la empresa actual."
        Me.FollowUpBarButtonItem.Id = 9
        Me.FollowUpBarButtonItem.LargeImageIndex = 2
        Me.FollowUpBarButtonItem.Name = "FollowUpBarButtonItem"
        ToolTipTitleItem11.Text = "Calendarizar Seguimiento"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Calendarizar un seguimiento a la empresa actual."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "RalleNia"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        Me.FollowUpBarButtonItem.SuperTip = SuperToolTip6
        '
        'FollowUpHistoryBarButtonItem
        '
        Me.FollowUpHistoryBarButtonItem.Caption = "Historial de Seguimientos"
        Me.FollowUpHistoryBarButtonItem.Description = "Ver el historial de los seguimientos relacionados a esta empresa."
        Me.FollowUpHistoryBarButtonItem.Id = 10
        Me.FollowUpHistoryBarButtonItem.LargeImageIndex = 3
        Me.FollowUpHistoryBarButtonItem.Name = "FollowUpHistoryBarButtonItem"
        ToolTipTitleItem13.Text = "Historial de Seguimientos"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Ver el historial de los seguimientos relacionados a esta empresa."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "RalleNia"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.FollowUpHistoryBarButtonItem.SuperTip = SuperToolTip7
        '
        'ProcessesRibbonPageGroup
        '
        Me.ProcessesRibbonPageGroup.Name = "ProcessesRibbonPageGroup"
        Me.ProcessesRibbonPageGroup.Text = "Procesos"
        '
        'xCRC150011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "xCRC150011"
        Me.Text = "SEGUIMIENTO A EMPRESA"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatsLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatsLayoutControl.ResumeLayout(False)
        CType(Me.StatusLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CountryLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SegmentoLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ParentCompanyLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClaveTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GiroLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExecutiveLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StateLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatsLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CoreBusinessLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExecutiveLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StateLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ParentIdLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CodeLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MarketSegmentLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CountryLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContactPrincipalControlToolStrip.ResumeLayout(False)
        Me.ContactPrincipalControlToolStrip.PerformLayout()
        CType(Me.GeneralSplitContainerControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GeneralSplitContainerControl.ResumeLayout(False)
        CType(Me.GeneralInfoLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GeneralInfoLayoutControl.ResumeLayout(False)
        CType(Me.TipoComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RFCTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CodigoPostalFiscalTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StateTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PaisFiscalTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NombreComercialTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FaxTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MunicipioTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TelefonoTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmailTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LocalidadTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoInteriorTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferenciaTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoExteriorTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RazonSocialTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CalleTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColoniaFiscalTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComercialNameLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RazonSocialLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StreetLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OutdoorNumberLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IndoorNumberLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReferenceLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColoniaLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LocalidadLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MunicipioLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EStateLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PostCodeLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmailLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PhoneLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FaxLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RFCLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RFCTypeLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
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
