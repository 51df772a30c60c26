Partial Class xCRC150410
    Inherits LORVAVEX.MINETRA.WinForms.MinetraGeneralXtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem13 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem13 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem14 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem14 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem15 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem15 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem16 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem16 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip11 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem21 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem17 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem17 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem22 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip12 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem23 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem18 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem18 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem24 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip13 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem25 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem19 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem19 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem26 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip14 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem27 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem20 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem20 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem28 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xCRC150410))
        Me.GeneralBarManager = New DevExpress.XtraBars.BarManager()
        Me.OptionBar = New DevExpress.XtraBars.Bar()
        Me.SaveBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.RegFollowUpBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.AppointmentBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.CallHistoryBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.SendContractBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.ExitBarLargeButtonItem = New DevExpress.XtraBars.BarLargeButtonItem()
        Me.FormTitleBar = New DevExpress.XtraBars.Bar()
        Me.FormTitleBarStaticItem = New DevExpress.XtraBars.BarStaticItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection()
        Me.GeneralDefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel()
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
        Me.FirstSplitterControl = New DevExpress.XtraEditors.SplitterControl()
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
        Me.ContactPrincipalControlToolStrip = New System.Windows.Forms.ToolStrip()
        Me.tsbAddContact = New System.Windows.Forms.ToolStripButton()
        Me.tsbEditContact = New System.Windows.Forms.ToolStripButton()
        Me.tsbDeleteContact = New System.Windows.Forms.ToolStripButton()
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
        CType(Me.GeneralBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.ContactPrincipalControlToolStrip.SuspendLayout()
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
        Me.SuspendLayout()
        '
        'StatusMinetraXtraStatusBar
        '
        Me.StatusMinetraXtraStatusBar.Version = "10.0.30319.1"
        '
        'GeneralBarManager
        '
        Me.GeneralBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.OptionBar, Me.FormTitleBar})
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlTop)
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlBottom)
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlLeft)
        Me.GeneralBarManager.DockControls.Add(Me.barDockControlRight)
        Me.GeneralBarManager.Form = Me
        Me.GeneralBarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.SaveBarLargeButtonItem, Me.RegFollowUpBarLargeButtonItem, Me.AppointmentBarLargeButtonItem, Me.ExitBarLargeButtonItem, Me.FormTitleBarStaticItem, Me.CallHistoryBarLargeButtonItem, Me.SendContractBarLargeButtonItem})
        Me.GeneralBarManager.LargeImages = Me.LargeImageCollection
        Me.GeneralBarManager.MainMenu = Me.FormTitleBar
        Me.GeneralBarManager.MaxItemId = 10
        '
        'OptionBar
        '
        Me.OptionBar.BarName = "Custom 3"
        Me.OptionBar.DockCol = 0
        Me.OptionBar.DockRow = 1
        Me.OptionBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.OptionBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SaveBarLargeButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.RegFollowUpBarLargeButtonItem, True), New DevExpress.XtraBars.LinkPersistInfo(Me.AppointmentBarLargeButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.CallHistoryBarLargeButtonItem), New DevExpress.XtraBars.LinkPersistInfo(Me.SendContractBarLargeButtonItem, True), New DevExpress.XtraBars.LinkPersistInfo(Me.ExitBarLargeButtonItem)})
        Me.OptionBar.OptionsBar.AllowQuickCustomization = False
        Me.OptionBar.OptionsBar.DrawDragBorder = False
        Me.OptionBar.OptionsBar.UseWholeRow = True
        Me.OptionBar.Text = "Custom 3"
        '
        'SaveBarLargeButtonItem
        '
        Me.SaveBarLargeButtonItem.Caption = "Guardar"
        Me.SaveBarLargeButtonItem.Id = 3
        Me.SaveBarLargeButtonItem.LargeImageIndex = 0
        Me.SaveBarLargeButtonItem.Name = "SaveBarLargeButtonItem"
        ToolTipTitleItem13.Text = "Guardar"
        ToolTipItem13.LeftIndent = 6
        ToolTipItem13.Text = "Guarda los datos capturados en la pantalla a la base de datos de empresas." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "RalleNia"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem13)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem13)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        Me.SaveBarLargeButtonItem.SuperTip = SuperToolTip7
        '
        'RegFollowUpBarLargeButtonItem
        '
        Me.RegFollowUpBarLargeButtonItem.Caption = "Registrar"
        Me.RegFollowUpBarLargeButtonItem.Id = 4
        Me.RegFollowUpBarLargeButtonItem.LargeImageIndex = 1
        Me.RegFollowUpBarLargeButtonItem.Name = "RegFollowUpBarLargeButtonItem"
        ToolTipTitleItem15.Text = "Registrar"
        ToolTipItem14.LeftIndent = 6
        ToolTipItem14.Text = "Mediante esta opción usted podrá registrar una llamada que le ha realizado a este" &
    " cliente."
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "RalleNia"
        SuperToolTip8.Items.Add(ToolTipTitleItem15)
        SuperToolTip8.Items.Add(ToolTipItem14)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem14)
        SuperToolTip8.Items.Add(ToolTipTitleItem16)
        Me.RegFollowUpBarLargeButtonItem.SuperTip = SuperToolTip8
        '
        'AppointmentBarLargeButtonItem
        '
        Me.AppointmentBarLargeButtonItem.Caption = "Calendarizar"
        Me.AppointmentBarLargeButtonItem.Id = 5
        Me.AppointmentBarLargeButtonItem.LargeImageIndex = 2
        Me.AppointmentBarLargeButtonItem.Name = "AppointmentBarLargeButtonItem"
        ToolTipTitleItem17.Text = "Calendarizar"
        ToolTipItem15.LeftIndent = 6
        ToolTipItem15.Text = "Mediante esta opción usted podrá calendarizar una cita a esta empresa."
        ToolTipTitleItem18.LeftIndent = 6
        ToolTipTitleItem18.Text = "RalleNia"
        SuperToolTip9.Items.Add(ToolTipTitleItem17)
        SuperToolTip9.Items.Add(ToolTipItem15)
        SuperToolTip9.Items.Add(ToolTipSeparatorItem15)
        SuperToolTip9.Items.Add(ToolTipTitleItem18)
        Me.AppointmentBarLargeButtonItem.SuperTip = SuperToolTip9
        '
        'CallHistoryBarLargeButtonItem
        '
        Me.CallHistoryBarLargeButtonItem.Caption = "Historial"
        Me.CallHistoryBarLargeButtonItem.Id = 8
        Me.CallHistoryBarLargeButtonItem.LargeImageIndex = 3
        Me.CallHistoryBarLargeButtonItem.Name = "CallHistoryBarLargeButtonItem"
        ToolTipTitleItem19.Text = "Historial"
        ToolTipItem16.LeftIndent = 6
        ToolTipItem16.Text = "Mediante esta opción usted podrá consultar el historial de seguimientos realizado" &
    "s a esta empresa."
        ToolTipTitleItem20.LeftIndent = 6
        ToolTipTitleItem20.Text = "RalleNia"
        SuperToolTip10.Items.Add(ToolTipTitleItem19)
        SuperToolTip10.Items.Add(ToolTipItem16)
        SuperToolTip10.Items.Add(ToolTipSeparatorItem16)
        SuperToolTip10.Items.Add(ToolTipTitleItem20)
        Me.CallHistoryBarLargeButtonItem.SuperTip = SuperToolTip10
        '
        'SendContractBarLargeButtonItem
        '
        Me.SendContractBarLargeButtonItem.Caption = "Contrato"
        Me.SendContractBarLargeButtonItem.Id = 9
        Me.SendContractBarLargeButtonItem.LargeImageIndex = 4
        Me.SendContractBarLargeButtonItem.Name = "SendContractBarLargeButtonItem"
        '
        'ExitBarLargeButtonItem
        '
        Me.ExitBarLargeButtonItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.ExitBarLargeButtonItem.Caption = "Salir"
        Me.ExitBarLargeButtonItem.Id = 6
        Me.ExitBarLargeButtonItem.LargeImageIndex = 5
        Me.ExitBarLargeButtonItem.Name = "ExitBarLargeButtonItem"
        ToolTipTitleItem21.Text = "Salir"
        ToolTipItem17.LeftIndent = 6
        ToolTipItem17.Text = "Salir de esta pantalla y regresar a la anterior."
        ToolTipTitleItem22.LeftIndent = 6
        ToolTipTitleItem22.Text = "RalleNia"
        SuperToolTip11.Items.Add(ToolTipTitleItem21)
        SuperToolTip11.Items.Add(ToolTipItem17)
        SuperToolTip11.Items.Add(ToolTipSeparatorItem17)
        SuperToolTip11.Items.Add(ToolTipTitleItem22)
        Me.ExitBarLargeButtonItem.SuperTip = SuperToolTip11
        '
        'FormTitleBar
        '
        Me.FormTitleBar.BarName = "Custom 4"
        Me.FormTitleBar.DockCol = 0
        Me.FormTitleBar.DockRow = 0
        Me.FormTitleBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.FormTitleBar.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.FormTitleBarStaticItem)})
        Me.FormTitleBar.OptionsBar.AllowQuickCustomization = False
        Me.FormTitleBar.OptionsBar.DisableCustomization = True
        Me.FormTitleBar.OptionsBar.DrawDragBorder = False
        Me.FormTitleBar.OptionsBar.MultiLine = True
        Me.FormTitleBar.OptionsBar.UseWholeRow = True
        Me.FormTitleBar.Text = "Custom 4"
        '
        'FormTitleBarStaticItem
        '
        Me.FormTitleBarStaticItem.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.FormTitleBarStaticItem.Caption = "SEGUIMIENTO A EMPRESAS"
        Me.FormTitleBarStaticItem.Id = 7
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
        Me.LargeImageCollection.Images.SetKeyName(0, "Save_copy.gif")
        Me.LargeImageCollection.Images.SetKeyName(1, "Call.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "date_32_hot.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "CallHistoryC.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "SendLetter.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "exit_32_hot.png")
        '
        'GeneralDefaultLookAndFeel
        '
        Me.GeneralDefaultLookAndFeel.LookAndFeel.SkinName = "DevExpress Style"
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
        Me.StatsLayoutControl.Location = New System.Drawing.Point(491, 87)
        Me.StatsLayoutControl.Name = "StatsLayoutControl"
        Me.StatsLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        Me.StatsLayoutControl.Root = Me.LayoutControlGroup1
        Me.StatsLayoutControl.Size = New System.Drawing.Size(283, 430)
        Me.StatsLayoutControl.TabIndex = 5
        Me.StatsLayoutControl.Text = "LayoutControl1"
        '
        'StatusLookUpEdit
        '
        Me.StatusLookUpEdit.Location = New System.Drawing.Point(104, 91)
        Me.StatusLookUpEdit.MenuManager = Me.GeneralBarManager
        Me.StatusLookUpEdit.Name = "StatusLookUpEdit"
        Me.StatusLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.StatusLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.StatusLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("num_doc", "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Status", "Estatus")})
        Me.StatusLookUpEdit.Properties.NullText = "Selecciona el estatus"
        Me.StatusLookUpEdit.Size = New System.Drawing.Size(155, 20)
        Me.StatusLookUpEdit.StyleController = Me.StatsLayoutControl
        ToolTipTitleItem23.Text = "Estatus"
        ToolTipItem18.LeftIndent = 6
        ToolTipItem18.Text = "Selecciona el estatus del cliente en el ciclo de ventas."
        ToolTipTitleItem24.LeftIndent = 6
        ToolTipTitleItem24.Text = "RalleNia"
        SuperToolTip12.Items.Add(ToolTipTitleItem23)
        SuperToolTip12.Items.Add(ToolTipItem18)
        SuperToolTip12.Items.Add(ToolTipSeparatorItem18)
        SuperToolTip12.Items.Add(ToolTipTitleItem24)
        Me.StatusLookUpEdit.SuperTip = SuperToolTip12
        Me.StatusLookUpEdit.TabIndex = 24
        '
        'CountryLookUpEdit
        '
        Me.CountryLookUpEdit.Location = New System.Drawing.Point(104, 187)
        Me.CountryLookUpEdit.MenuManager = Me.GeneralBarManager
        Me.CountryLookUpEdit.Name = "CountryLookUpEdit"
        Me.CountryLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.CountryLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CountryLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Id", 50, "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", 200, "Nombre")})
        Me.CountryLookUpEdit.Properties.NullText = "Seleccione el pais"
        Me.CountryLookUpEdit.Size = New System.Drawing.Size(155, 20)
        Me.CountryLookUpEdit.StyleController = Me.StatsLayoutControl
        Me.CountryLookUpEdit.TabIndex = 23
        '
        'SegmentoLookUpEdit
        '
        Me.SegmentoLookUpEdit.Location = New System.Drawing.Point(104, 163)
        Me.SegmentoLookUpEdit.Name = "SegmentoLookUpEdit"
        Me.SegmentoLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.SegmentoLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SegmentoLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("num_doc", "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Segment", "Segmento")})
        Me.SegmentoLookUpEdit.Properties.NullText = "Selecciona el segmento de mercado"
        Me.SegmentoLookUpEdit.Size = New System.Drawing.Size(155, 20)
        Me.SegmentoLookUpEdit.StyleController = Me.StatsLayoutControl
        Me.SegmentoLookUpEdit.TabIndex = 20
        '
        'ParentCompanyLookUpEdit
        '
        Me.ParentCompanyLookUpEdit.Location = New System.Drawing.Point(104, 67)
        Me.ParentCompanyLookUpEdit.Name = "ParentCompanyLookUpEdit"
        Me.ParentCompanyLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.ParentCompanyLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ParentCompanyLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("id", "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("RFC", "RFC"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Nombre")})
        Me.ParentCompanyLookUpEdit.Properties.NullText = "Seleccione la empresa padre"
        Me.ParentCompanyLookUpEdit.Size = New System.Drawing.Size(155, 20)
        Me.ParentCompanyLookUpEdit.StyleController = Me.StatsLayoutControl
        ToolTipTitleItem25.Text = "Empresa padre"
        ToolTipItem19.LeftIndent = 6
        ToolTipItem19.Text = "Elije la empresa o grupo corporativo a la cual pertenece esta empresa."
        ToolTipTitleItem26.LeftIndent = 6
        ToolTipTitleItem26.Text = "RalleNia"
        SuperToolTip13.Items.Add(ToolTipTitleItem25)
        SuperToolTip13.Items.Add(ToolTipItem19)
        SuperToolTip13.Items.Add(ToolTipSeparatorItem19)
        SuperToolTip13.Items.Add(ToolTipTitleItem26)
        Me.ParentCompanyLookUpEdit.SuperTip = SuperToolTip13
        Me.ParentCompanyLookUpEdit.TabIndex = 22
        '
        'ClaveTextEdit
        '
        Me.ClaveTextEdit.Location = New System.Drawing.Point(104, 43)
        Me.ClaveTextEdit.Name = "ClaveTextEdit"
        Me.ClaveTextEdit.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ClaveTextEdit.Properties.MaxLength = 4
        Me.ClaveTextEdit.Properties.ReadOnly = True
        Me.ClaveTextEdit.Size = New System.Drawing.Size(155, 20)
        Me.ClaveTextEdit.StyleController = Me.StatsLayoutControl
        Me.ClaveTextEdit.TabIndex = 19
        '
        'GiroLookUpEdit
        '
        Me.GiroLookUpEdit.Location = New System.Drawing.Point(104, 115)
        Me.GiroLookUpEdit.Name = "GiroLookUpEdit"
        Me.GiroLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.GiroLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.GiroLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("num_doc", 50, "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CoreBusiness", 200, "Giro")})
        Me.GiroLookUpEdit.Properties.NullText = "Selecciona el giro"
        Me.GiroLookUpEdit.Size = New System.Drawing.Size(155, 20)
        Me.GiroLookUpEdit.StyleController = Me.StatsLayoutControl
        Me.GiroLookUpEdit.TabIndex = 4
        '
        'ExecutiveLookUpEdit
        '
        Me.ExecutiveLookUpEdit.Location = New System.Drawing.Point(104, 139)
        Me.ExecutiveLookUpEdit.Name = "ExecutiveLookUpEdit"
        Me.ExecutiveLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.ExecutiveLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ExecutiveLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("tabpass_id", "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("nombrepw", "Nombre")})
        Me.ExecutiveLookUpEdit.Properties.NullText = "Selecciona la ejecutiva"
        Me.ExecutiveLookUpEdit.Size = New System.Drawing.Size(155, 20)
        Me.ExecutiveLookUpEdit.StyleController = Me.StatsLayoutControl
        Me.ExecutiveLookUpEdit.TabIndex = 12
        '
        'StateLookUpEdit
        '
        Me.StateLookUpEdit.Location = New System.Drawing.Point(104, 211)
        Me.StateLookUpEdit.Name = "StateLookUpEdit"
        Me.StateLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.StateLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.StateLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("num_doc", "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name05", "Estado")})
        Me.StateLookUpEdit.Properties.NullText = "Selecciona el estado"
        Me.StateLookUpEdit.Size = New System.Drawing.Size(155, 20)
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
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(283, 430)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'StatsLayoutControlGroup
        '
        Me.StatsLayoutControlGroup.CustomizationFormText = "Estadísticas"
        Me.StatsLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.CoreBusinessLayoutControlItem, Me.ExecutiveLayoutControlItem, Me.StateLayoutControlItem, Me.ParentIdLayoutControlItem, Me.CodeLayoutControlItem, Me.MarketSegmentLayoutControlItem, Me.CountryLayoutControlItem, Me.StatusLayoutControlItem})
        Me.StatsLayoutControlGroup.Location = New System.Drawing.Point(0, 0)
        Me.StatsLayoutControlGroup.Name = "StatsLayoutControlGroup"
        Me.StatsLayoutControlGroup.Size = New System.Drawing.Size(263, 410)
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
        Me.StateLayoutControlItem.Size = New System.Drawing.Size(239, 199)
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
        'FirstSplitterControl
        '
        Me.FirstSplitterControl.Dock = System.Windows.Forms.DockStyle.Right
        Me.FirstSplitterControl.Location = New System.Drawing.Point(485, 87)
        Me.FirstSplitterControl.Name = "FirstSplitterControl"
        Me.FirstSplitterControl.Size = New System.Drawing.Size(6, 430)
        Me.FirstSplitterControl.TabIndex = 6
        Me.FirstSplitterControl.TabStop = False
        '
        'GeneralSplitContainerControl
        '
        Me.GeneralSplitContainerControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GeneralSplitContainerControl.Horizontal = False
        Me.GeneralSplitContainerControl.Location = New System.Drawing.Point(0, 87)
        Me.GeneralSplitContainerControl.Name = "GeneralSplitContainerControl"
        '
        'GeneralSplitContainerControl.Panel1
        '
        Me.GeneralSplitContainerControl.Panel1.Controls.Add(Me.GeneralInfoLayoutControl)
        Me.GeneralSplitContainerControl.Panel1.Text = "Panel1"
        '
        'GeneralSplitContainerControl.Panel2
        '
        Me.GeneralSplitContainerControl.Panel2.Controls.Add(Me.AditionalInfoXtraTabControl)
        Me.GeneralSplitContainerControl.Panel2.Text = "Panel2"
        Me.GeneralSplitContainerControl.Size = New System.Drawing.Size(485, 430)
        Me.GeneralSplitContainerControl.SplitterPosition = 230
        Me.GeneralSplitContainerControl.TabIndex = 7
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
        Me.GeneralInfoLayoutControl.Size = New System.Drawing.Size(485, 230)
        Me.GeneralInfoLayoutControl.TabIndex = 0
        Me.GeneralInfoLayoutControl.Text = "General"
        '
        'TipoComboBoxEdit
        '
        Me.TipoComboBoxEdit.Location = New System.Drawing.Point(122, 12)
        Me.TipoComboBoxEdit.Name = "TipoComboBoxEdit"
        Me.TipoComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TipoComboBoxEdit.Properties.Items.AddRange(New Object() {"Nacional", "Extranjera"})
        Me.TipoComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.TipoComboBoxEdit.Size = New System.Drawing.Size(132, 20)
        Me.TipoComboBoxEdit.StyleController = Me.GeneralInfoLayoutControl
        ToolTipTitleItem27.Text = "Tipo de empresa"
        ToolTipItem20.LeftIndent = 6
        ToolTipItem20.Text = "Indica si la empresa es nacional o extranjera."
        ToolTipTitleItem28.LeftIndent = 6
        ToolTipTitleItem28.Text = "RalleNia"
        SuperToolTip14.Items.Add(ToolTipTitleItem27)
        SuperToolTip14.Items.Add(ToolTipItem20)
        SuperToolTip14.Items.Add(ToolTipSeparatorItem20)
        SuperToolTip14.Items.Add(ToolTipTitleItem28)
        Me.TipoComboBoxEdit.SuperTip = SuperToolTip14
        Me.TipoComboBoxEdit.TabIndex = 21
        '
        'RFCTextEdit
        '
        Me.RFCTextEdit.Location = New System.Drawing.Point(368, 12)
        Me.RFCTextEdit.Name = "RFCTextEdit"
        Me.RFCTextEdit.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RFCTextEdit.Properties.MaxLength = 50
        Me.RFCTextEdit.Size = New System.Drawing.Size(132, 20)
        Me.RFCTextEdit.StyleController = Me.GeneralInfoLayoutControl
        Me.RFCTextEdit.TabIndex = 9
        '
        'CodigoPostalFiscalTextEdit
        '
        Me.CodigoPostalFiscalTextEdit.Location = New System.Drawing.Point(450, 156)
        Me.CodigoPostalFiscalTextEdit.Name = "CodigoPostalFiscalTextEdit"
        Me.CodigoPostalFiscalTextEdit.Size = New System.Drawing.Size(50, 20)
        Me.CodigoPostalFiscalTextEdit.StyleController = Me.GeneralInfoLayoutControl
        Me.CodigoPostalFiscalTextEdit.TabIndex = 22
        '
        'StateTextEdit
        '
        Me.StateTextEdit.Location = New System.Drawing.Point(122, 156)
        Me.StateTextEdit.MenuManager = Me.GeneralBarManager
        Me.StateTextEdit.Name = "StateTextEdit"
        Me.StateTextEdit.Size = New System.Drawing.Size(50, 20)
        Me.StateTextEdit.StyleController = Me.GeneralInfoLayoutControl
        Me.StateTextEdit.TabIndex = 23
        '
        'PaisFiscalTextEdit
        '
        Me.PaisFiscalTextEdit.Location = New System.Drawing.Point(286, 156)
        Me.PaisFiscalTextEdit.Name = "PaisFiscalTextEdit"
        Me.PaisFiscalTextEdit.Properties.MaxLength = 50
        Me.PaisFiscalTextEdit.Size = New System.Drawing.Size(50, 20)
        Me.PaisFiscalTextEdit.StyleController = Me.GeneralInfoLayoutControl
        Me.PaisFiscalTextEdit.TabIndex = 21
        '
        'NombreComercialTextEdit
        '
        Me.NombreComercialTextEdit.Location = New System.Drawing.Point(122, 36)
        Me.NombreComercialTextEdit.Name = "NombreComercialTextEdit"
        Me.NombreComercialTextEdit.Properties.MaxLength = 150
        Me.NombreComercialTextEdit.Size = New System.Drawing.Size(378, 20)
        Me.NombreComercialTextEdit.StyleController = Me.GeneralInfoLayoutControl
        Me.NombreComercialTextEdit.TabIndex = 11
        '
        'FaxTextEdit
        '
        Me.FaxTextEdit.Location = New System.Drawing.Point(450, 180)
        Me.FaxTextEdit.Name = "FaxTextEdit"
        Me.FaxTextEdit.Properties.MaxLength = 50
        Me.FaxTextEdit.Size = New System.Drawing.Size(50, 20)
        Me.FaxTextEdit.StyleController = Me.GeneralInfoLayoutControl
        Me.FaxTextEdit.TabIndex = 16
        '
        'MunicipioTextEdit
        '
        Me.MunicipioTextEdit.Location = New System.Drawing.Point(450, 132)
        Me.MunicipioTextEdit.Name = "MunicipioTextEdit"
        Me.MunicipioTextEdit.Properties.MaxLength = 50
        Me.MunicipioTextEdit.Size = New System.Drawing.Size(50, 20)
        Me.MunicipioTextEdit.StyleController = Me.GeneralInfoLayoutControl
        Me.MunicipioTextEdit.TabIndex = 19
        '
        'TelefonoTextEdit
        '
        Me.TelefonoTextEdit.Location = New System.Drawing.Point(286, 180)
        Me.TelefonoTextEdit.Name = "TelefonoTextEdit"
        Me.TelefonoTextEdit.Properties.MaxLength = 50
        Me.TelefonoTextEdit.Size = New System.Drawing.Size(50, 20)
        Me.TelefonoTextEdit.StyleController = Me.GeneralInfoLayoutControl
        Me.TelefonoTextEdit.TabIndex = 14
        '
        'EmailTextEdit
        '
        Me.EmailTextEdit.Location = New System.Drawing.Point(122, 180)
        Me.EmailTextEdit.Name = "EmailTextEdit"
        Me.EmailTextEdit.Properties.MaxLength = 100
        Me.EmailTextEdit.Size = New System.Drawing.Size(50, 20)
        Me.EmailTextEdit.StyleController = Me.GeneralInfoLayoutControl
        Me.EmailTextEdit.TabIndex = 15
        '
        'LocalidadTextEdit
        '
        Me.LocalidadTextEdit.Location = New System.Drawing.Point(286, 132)
        Me.LocalidadTextEdit.Name = "LocalidadTextEdit"
        Me.LocalidadTextEdit.Properties.MaxLength = 50
        Me.LocalidadTextEdit.Size = New System.Drawing.Size(50, 20)
        Me.LocalidadTextEdit.StyleController = Me.GeneralInfoLayoutControl
        Me.LocalidadTextEdit.TabIndex = 18
        '
        'NoInteriorTextEdit
        '
        Me.NoInteriorTextEdit.Location = New System.Drawing.Point(286, 108)
        Me.NoInteriorTextEdit.Name = "NoInteriorTextEdit"
        Me.NoInteriorTextEdit.Properties.MaxLength = 50
        Me.NoInteriorTextEdit.Size = New System.Drawing.Size(50, 20)
        Me.NoInteriorTextEdit.StyleController = Me.GeneralInfoLayoutControl
        Me.NoInteriorTextEdit.TabIndex = 15
        '
        'ReferenciaTextEdit
        '
        Me.ReferenciaTextEdit.Location = New System.Drawing.Point(450, 108)
        Me.ReferenciaTextEdit.Name = "ReferenciaTextEdit"
        Me.ReferenciaTextEdit.Properties.MaxLength = 50
        Me.ReferenciaTextEdit.Size = New System.Drawing.Size(50, 20)
        Me.ReferenciaTextEdit.StyleController = Me.GeneralInfoLayoutControl
        Me.ReferenciaTextEdit.TabIndex = 16
        '
        'NoExteriorTextEdit
        '
        Me.NoExteriorTextEdit.Location = New System.Drawing.Point(122, 108)
        Me.NoExteriorTextEdit.Name = "NoExteriorTextEdit"
        Me.NoExteriorTextEdit.Properties.MaxLength = 50
        Me.NoExteriorTextEdit.Size = New System.Drawing.Size(50, 20)
        Me.NoExteriorTextEdit.StyleController = Me.GeneralInfoLayoutControl
        Me.NoExteriorTextEdit.TabIndex = 14
        '
        'RazonSocialTextEdit
        '
        Me.RazonSocialTextEdit.Location = New System.Drawing.Point(122, 60)
        Me.RazonSocialTextEdit.Name = "RazonSocialTextEdit"
        Me.RazonSocialTextEdit.Properties.MaxLength = 150
        Me.RazonSocialTextEdit.Size = New System.Drawing.Size(378, 20)
        Me.RazonSocialTextEdit.StyleController = Me.GeneralInfoLayoutControl
        Me.RazonSocialTextEdit.TabIndex = 12
        '
        'CalleTextEdit
        '
        Me.CalleTextEdit.Location = New System.Drawing.Point(122, 84)
        Me.CalleTextEdit.Name = "CalleTextEdit"
        Me.CalleTextEdit.Properties.MaxLength = 150
        Me.CalleTextEdit.Size = New System.Drawing.Size(378, 20)
        Me.CalleTextEdit.StyleController = Me.GeneralInfoLayoutControl
        Me.CalleTextEdit.TabIndex = 13
        '
        'ColoniaFiscalTextEdit
        '
        Me.ColoniaFiscalTextEdit.Location = New System.Drawing.Point(122, 132)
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
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(512, 214)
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
        Me.ComercialNameLayoutControlItem.Size = New System.Drawing.Size(492, 24)
        Me.ComercialNameLayoutControlItem.Text = "Nombre Comercial:"
        Me.ComercialNameLayoutControlItem.TextSize = New System.Drawing.Size(106, 13)
        '
        'RazonSocialLayoutControlItem
        '
        Me.RazonSocialLayoutControlItem.Control = Me.RazonSocialTextEdit
        Me.RazonSocialLayoutControlItem.CustomizationFormText = "Razon Social:"
        Me.RazonSocialLayoutControlItem.Location = New System.Drawing.Point(0, 48)
        Me.RazonSocialLayoutControlItem.Name = "RazonSocialLayoutControlItem"
        Me.RazonSocialLayoutControlItem.Size = New System.Drawing.Size(492, 24)
        Me.RazonSocialLayoutControlItem.Text = "Razon Social:"
        Me.RazonSocialLayoutControlItem.TextSize = New System.Drawing.Size(106, 13)
        '
        'StreetLayoutControlItem
        '
        Me.StreetLayoutControlItem.Control = Me.CalleTextEdit
        Me.StreetLayoutControlItem.CustomizationFormText = "Calle:"
        Me.StreetLayoutControlItem.Location = New System.Drawing.Point(0, 72)
        Me.StreetLayoutControlItem.Name = "StreetLayoutControlItem"
        Me.StreetLayoutControlItem.Size = New System.Drawing.Size(492, 24)
        Me.StreetLayoutControlItem.Text = "Calle:"
        Me.StreetLayoutControlItem.TextSize = New System.Drawing.Size(106, 13)
        '
        'OutdoorNumberLayoutControlItem
        '
        Me.OutdoorNumberLayoutControlItem.Control = Me.NoExteriorTextEdit
        Me.OutdoorNumberLayoutControlItem.CustomizationFormText = "No. Exterior:"
        Me.OutdoorNumberLayoutControlItem.Location = New System.Drawing.Point(0, 96)
        Me.OutdoorNumberLayoutControlItem.Name = "OutdoorNumberLayoutControlItem"
        Me.OutdoorNumberLayoutControlItem.Size = New System.Drawing.Size(164, 24)
        Me.OutdoorNumberLayoutControlItem.Text = "No. Exterior:"
        Me.OutdoorNumberLayoutControlItem.TextSize = New System.Drawing.Size(106, 13)
        '
        'IndoorNumberLayoutControlItem
        '
        Me.IndoorNumberLayoutControlItem.Control = Me.NoInteriorTextEdit
        Me.IndoorNumberLayoutControlItem.CustomizationFormText = "No. Interior"
        Me.IndoorNumberLayoutControlItem.Location = New System.Drawing.Point(164, 96)
        Me.IndoorNumberLayoutControlItem.Name = "IndoorNumberLayoutControlItem"
        Me.IndoorNumberLayoutControlItem.Size = New System.Drawing.Size(164, 24)
        Me.IndoorNumberLayoutControlItem.Text = "No. Interior"
        Me.IndoorNumberLayoutControlItem.TextSize = New System.Drawing.Size(106, 13)
        '
        'ReferenceLayoutControlItem
        '
        Me.ReferenceLayoutControlItem.Control = Me.ReferenciaTextEdit
        Me.ReferenceLayoutControlItem.CustomizationFormText = "LayoutControlItem1"
        Me.ReferenceLayoutControlItem.Location = New System.Drawing.Point(328, 96)
        Me.ReferenceLayoutControlItem.Name = "ReferenceLayoutControlItem"
        Me.ReferenceLayoutControlItem.Size = New System.Drawing.Size(164, 24)
        Me.ReferenceLayoutControlItem.Text = "Referencia:"
        Me.ReferenceLayoutControlItem.TextSize = New System.Drawing.Size(106, 13)
        '
        'ColoniaLayoutControlItem
        '
        Me.ColoniaLayoutControlItem.Control = Me.ColoniaFiscalTextEdit
        Me.ColoniaLayoutControlItem.CustomizationFormText = "Colonia:"
        Me.ColoniaLayoutControlItem.Location = New System.Drawing.Point(0, 120)
        Me.ColoniaLayoutControlItem.Name = "ColoniaLayoutControlItem"
        Me.ColoniaLayoutControlItem.Size = New System.Drawing.Size(164, 24)
        Me.ColoniaLayoutControlItem.Text = "Colonia:"
        Me.ColoniaLayoutControlItem.TextSize = New System.Drawing.Size(106, 13)
        '
        'LocalidadLayoutControlItem
        '
        Me.LocalidadLayoutControlItem.Control = Me.LocalidadTextEdit
        Me.LocalidadLayoutControlItem.CustomizationFormText = "Localidad:"
        Me.LocalidadLayoutControlItem.Location = New System.Drawing.Point(164, 120)
        Me.LocalidadLayoutControlItem.Name = "LocalidadLayoutControlItem"
        Me.LocalidadLayoutControlItem.Size = New System.Drawing.Size(164, 24)
        Me.LocalidadLayoutControlItem.Text = "Localidad:"
        Me.LocalidadLayoutControlItem.TextSize = New System.Drawing.Size(106, 13)
        '
        'MunicipioLayoutControlItem
        '
        Me.MunicipioLayoutControlItem.Control = Me.MunicipioTextEdit
        Me.MunicipioLayoutControlItem.CustomizationFormText = "Municipio:"
        Me.MunicipioLayoutControlItem.Location = New System.Drawing.Point(328, 120)
        Me.MunicipioLayoutControlItem.Name = "MunicipioLayoutControlItem"
        Me.MunicipioLayoutControlItem.Size = New System.Drawing.Size(164, 24)
        Me.MunicipioLayoutControlItem.Text = "Municipio:"
        Me.MunicipioLayoutControlItem.TextSize = New System.Drawing.Size(106, 13)
        '
        'EStateLayoutControlItem
        '
        Me.EStateLayoutControlItem.Control = Me.StateTextEdit
        Me.EStateLayoutControlItem.CustomizationFormText = "LayoutControlItem1"
        Me.EStateLayoutControlItem.Location = New System.Drawing.Point(0, 144)
        Me.EStateLayoutControlItem.Name = "EStateLayoutControlItem"
        Me.EStateLayoutControlItem.Size = New System.Drawing.Size(164, 24)
        Me.EStateLayoutControlItem.Text = "Estado:"
        Me.EStateLayoutControlItem.TextSize = New System.Drawing.Size(106, 13)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.PaisFiscalTextEdit
        Me.LayoutControlItem1.CustomizationFormText = "Pais:"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(164, 144)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(164, 24)
        Me.LayoutControlItem1.Text = "Pais:"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(106, 13)
        '
        'PostCodeLayoutControlItem
        '
        Me.PostCodeLayoutControlItem.Control = Me.CodigoPostalFiscalTextEdit
        Me.PostCodeLayoutControlItem.CustomizationFormText = "Codigo Postal:"
        Me.PostCodeLayoutControlItem.Location = New System.Drawing.Point(328, 144)
        Me.PostCodeLayoutControlItem.Name = "PostCodeLayoutControlItem"
        Me.PostCodeLayoutControlItem.Size = New System.Drawing.Size(164, 24)
        Me.PostCodeLayoutControlItem.Text = "Codigo Postal:"
        Me.PostCodeLayoutControlItem.TextSize = New System.Drawing.Size(106, 13)
        '
        'EmailLayoutControlItem
        '
        Me.EmailLayoutControlItem.Control = Me.EmailTextEdit
        Me.EmailLayoutControlItem.CustomizationFormText = "Email:"
        Me.EmailLayoutControlItem.Location = New System.Drawing.Point(0, 168)
        Me.EmailLayoutControlItem.Name = "EmailLayoutControlItem"
        Me.EmailLayoutControlItem.Size = New System.Drawing.Size(164, 26)
        Me.EmailLayoutControlItem.Text = "Email:"
        Me.EmailLayoutControlItem.TextSize = New System.Drawing.Size(106, 13)
        '
        'PhoneLayoutControlItem
        '
        Me.PhoneLayoutControlItem.Control = Me.TelefonoTextEdit
        Me.PhoneLayoutControlItem.CustomizationFormText = "Telefono:"
        Me.PhoneLayoutControlItem.Location = New System.Drawing.Point(164, 168)
        Me.PhoneLayoutControlItem.Name = "PhoneLayoutControlItem"
        Me.PhoneLayoutControlItem.Size = New System.Drawing.Size(164, 26)
        Me.PhoneLayoutControlItem.Text = "Telefono:"
        Me.PhoneLayoutControlItem.TextSize = New System.Drawing.Size(106, 13)
        '
        'FaxLayoutControlItem
        '
        Me.FaxLayoutControlItem.Control = Me.FaxTextEdit
        Me.FaxLayoutControlItem.CustomizationFormText = "Fax:"
        Me.FaxLayoutControlItem.Location = New System.Drawing.Point(328, 168)
        Me.FaxLayoutControlItem.Name = "FaxLayoutControlItem"
        Me.FaxLayoutControlItem.Size = New System.Drawing.Size(164, 26)
        Me.FaxLayoutControlItem.Text = "Fax:"
        Me.FaxLayoutControlItem.TextSize = New System.Drawing.Size(106, 13)
        '
        'RFCLayoutControlItem
        '
        Me.RFCLayoutControlItem.Control = Me.RFCTextEdit
        Me.RFCLayoutControlItem.CustomizationFormText = "RFC:"
        Me.RFCLayoutControlItem.Location = New System.Drawing.Point(246, 0)
        Me.RFCLayoutControlItem.Name = "RFCLayoutControlItem"
        Me.RFCLayoutControlItem.Size = New System.Drawing.Size(246, 24)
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
        Me.RFCTypeLayoutControlItem.Size = New System.Drawing.Size(246, 24)
        Me.RFCTypeLayoutControlItem.Text = "Tipo:"
        Me.RFCTypeLayoutControlItem.TextSize = New System.Drawing.Size(106, 13)
        '
        'AditionalInfoXtraTabControl
        '
        Me.AditionalInfoXtraTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AditionalInfoXtraTabControl.Location = New System.Drawing.Point(0, 0)
        Me.AditionalInfoXtraTabControl.Name = "AditionalInfoXtraTabControl"
        Me.AditionalInfoXtraTabControl.SelectedTabPage = Me.ContactsXtraTabPage
        Me.AditionalInfoXtraTabControl.Size = New System.Drawing.Size(485, 194)
        Me.AditionalInfoXtraTabControl.TabIndex = 0
        Me.AditionalInfoXtraTabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.ContactsXtraTabPage})
        '
        'ContactsXtraTabPage
        '
        Me.ContactsXtraTabPage.Controls.Add(Me.ContactGridPanelControl)
        Me.ContactsXtraTabPage.Name = "ContactsXtraTabPage"
        Me.ContactsXtraTabPage.Size = New System.Drawing.Size(480, 168)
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
        Me.ContactGridPanelControl.Size = New System.Drawing.Size(480, 168)
        Me.ContactGridPanelControl.TabIndex = 2
        '
        'ContactsGridControl
        '
        Me.ContactsGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContactsGridControl.Location = New System.Drawing.Point(2, 2)
        Me.ContactsGridControl.MainView = Me.ContactsGridView
        Me.ContactsGridControl.Name = "ContactsGridControl"
        Me.ContactsGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemLookUpEdit1, Me.IsWhoDecidesRepositoryItemCheckEdit})
        Me.ContactsGridControl.Size = New System.Drawing.Size(447, 68)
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
        'ContactPrincipalControlToolStrip
        '
        Me.ContactPrincipalControlToolStrip.Dock = System.Windows.Forms.DockStyle.Right
        Me.ContactPrincipalControlToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ContactPrincipalControlToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ContactPrincipalControlToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAddContact, Me.tsbEditContact, Me.tsbDeleteContact})
        Me.ContactPrincipalControlToolStrip.Location = New System.Drawing.Point(449, 2)
        Me.ContactPrincipalControlToolStrip.Name = "ContactPrincipalControlToolStrip"
        Me.ContactPrincipalControlToolStrip.Size = New System.Drawing.Size(29, 68)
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
        Me.tsbEditContact.Size = New System.Drawing.Size(26, 28)
        Me.tsbEditContact.Text = "Editar"
        '
        'tsbDeleteContact
        '
        Me.tsbDeleteContact.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDeleteContact.Image = CType(resources.GetObject("tsbDeleteContact.Image"), System.Drawing.Image)
        Me.tsbDeleteContact.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDeleteContact.Name = "tsbDeleteContact"
        Me.tsbDeleteContact.Size = New System.Drawing.Size(26, 28)
        Me.tsbDeleteContact.Text = "Borrar"
        '
        'SplitterControl1
        '
        Me.SplitterControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SplitterControl1.Location = New System.Drawing.Point(2, 71)
        Me.SplitterControl1.Name = "SplitterControl1"
        Me.SplitterControl1.Size = New System.Drawing.Size(476, 6)
        Me.SplitterControl1.TabIndex = 8
        Me.SplitterControl1.TabStop = False
        '
        'ContactEditPanelControl
        '
        Me.ContactEditPanelControl.Controls.Add(Me.ContactLayoutControl)
        Me.ContactEditPanelControl.Controls.Add(Me.ContactEditorToolStrip)
        Me.ContactEditPanelControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ContactEditPanelControl.Location = New System.Drawing.Point(2, 76)
        Me.ContactEditPanelControl.Name = "ContactEditPanelControl"
        Me.ContactEditPanelControl.Size = New System.Drawing.Size(476, 90)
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
        Me.ContactLayoutControl.Size = New System.Drawing.Size(443, 86)
        Me.ContactLayoutControl.TabIndex = 22
        Me.ContactLayoutControl.Text = "LayoutControl2"
        '
        'ContactNameTextEdit
        '
        Me.ContactNameTextEdit.Location = New System.Drawing.Point(67, 12)
        Me.ContactNameTextEdit.Name = "ContactNameTextEdit"
        Me.ContactNameTextEdit.Properties.MaxLength = 150
        Me.ContactNameTextEdit.Size = New System.Drawing.Size(78, 20)
        Me.ContactNameTextEdit.StyleController = Me.ContactLayoutControl
        Me.ContactNameTextEdit.TabIndex = 7
        '
        'IsWhoDecidesCheckEdit
        '
        Me.IsWhoDecidesCheckEdit.Location = New System.Drawing.Point(149, 60)
        Me.IsWhoDecidesCheckEdit.Name = "IsWhoDecidesCheckEdit"
        Me.IsWhoDecidesCheckEdit.Properties.Caption = "¿Es quien decide?"
        Me.IsWhoDecidesCheckEdit.Size = New System.Drawing.Size(131, 19)
        Me.IsWhoDecidesCheckEdit.StyleController = Me.ContactLayoutControl
        Me.IsWhoDecidesCheckEdit.TabIndex = 21
        '
        'ContactPhoneTextEdit
        '
        Me.ContactPhoneTextEdit.Location = New System.Drawing.Point(204, 12)
        Me.ContactPhoneTextEdit.Name = "ContactPhoneTextEdit"
        Me.ContactPhoneTextEdit.Properties.MaxLength = 150
        Me.ContactPhoneTextEdit.Size = New System.Drawing.Size(76, 20)
        Me.ContactPhoneTextEdit.StyleController = Me.ContactLayoutControl
        Me.ContactPhoneTextEdit.TabIndex = 13
        '
        'ContactEmailTextEdit
        '
        Me.ContactEmailTextEdit.Location = New System.Drawing.Point(67, 60)
        Me.ContactEmailTextEdit.Name = "ContactEmailTextEdit"
        Me.ContactEmailTextEdit.Properties.MaxLength = 150
        Me.ContactEmailTextEdit.Size = New System.Drawing.Size(78, 20)
        Me.ContactEmailTextEdit.StyleController = Me.ContactLayoutControl
        Me.ContactEmailTextEdit.TabIndex = 11
        '
        'ContactFaxExtensionTextEdit
        '
        Me.ContactFaxExtensionTextEdit.Location = New System.Drawing.Point(339, 36)
        Me.ContactFaxExtensionTextEdit.Name = "ContactFaxExtensionTextEdit"
        Me.ContactFaxExtensionTextEdit.Properties.MaxLength = 150
        Me.ContactFaxExtensionTextEdit.Size = New System.Drawing.Size(76, 20)
        Me.ContactFaxExtensionTextEdit.StyleController = Me.ContactLayoutControl
        Me.ContactFaxExtensionTextEdit.TabIndex = 19
        '
        'ContactExtensionTextEdit
        '
        Me.ContactExtensionTextEdit.Location = New System.Drawing.Point(339, 12)
        Me.ContactExtensionTextEdit.Name = "ContactExtensionTextEdit"
        Me.ContactExtensionTextEdit.Properties.MaxLength = 150
        Me.ContactExtensionTextEdit.Size = New System.Drawing.Size(76, 20)
        Me.ContactExtensionTextEdit.StyleController = Me.ContactLayoutControl
        Me.ContactExtensionTextEdit.TabIndex = 15
        '
        'ContactPositionTextEdit
        '
        Me.ContactPositionTextEdit.Location = New System.Drawing.Point(67, 36)
        Me.ContactPositionTextEdit.Name = "ContactPositionTextEdit"
        Me.ContactPositionTextEdit.Properties.MaxLength = 150
        Me.ContactPositionTextEdit.Size = New System.Drawing.Size(78, 20)
        Me.ContactPositionTextEdit.StyleController = Me.ContactLayoutControl
        Me.ContactPositionTextEdit.TabIndex = 9
        '
        'ContactFaxTextEdit
        '
        Me.ContactFaxTextEdit.Location = New System.Drawing.Point(204, 36)
        Me.ContactFaxTextEdit.Name = "ContactFaxTextEdit"
        Me.ContactFaxTextEdit.Properties.MaxLength = 150
        Me.ContactFaxTextEdit.Size = New System.Drawing.Size(76, 20)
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
        Me.ContactLayoutControlGroup.Size = New System.Drawing.Size(427, 92)
        Me.ContactLayoutControlGroup.Text = "ContactLayoutControlGroup"
        Me.ContactLayoutControlGroup.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.ContactNameTextEdit
        Me.LayoutControlItem16.CustomizationFormText = "Nombre:"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(137, 24)
        Me.LayoutControlItem16.Text = "Nombre:"
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.ContactPhoneTextEdit
        Me.LayoutControlItem17.CustomizationFormText = "Teléfono:"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(137, 0)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(135, 24)
        Me.LayoutControlItem17.Text = "Teléfono:"
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.ContactExtensionTextEdit
        Me.LayoutControlItem18.CustomizationFormText = "Extensión:"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(272, 0)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(135, 24)
        Me.LayoutControlItem18.Text = "Extensión:"
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.ContactPositionTextEdit
        Me.LayoutControlItem19.CustomizationFormText = "Puesto:"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(137, 24)
        Me.LayoutControlItem19.Text = "Puesto:"
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.ContactFaxTextEdit
        Me.LayoutControlItem20.CustomizationFormText = "Fax:"
        Me.LayoutControlItem20.Location = New System.Drawing.Point(137, 24)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(135, 24)
        Me.LayoutControlItem20.Text = "Fax:"
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.ContactFaxExtensionTextEdit
        Me.LayoutControlItem21.CustomizationFormText = "Extensión:"
        Me.LayoutControlItem21.Location = New System.Drawing.Point(272, 24)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(135, 48)
        Me.LayoutControlItem21.Text = "Extensión:"
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.ContactEmailTextEdit
        Me.LayoutControlItem22.CustomizationFormText = "Email:"
        Me.LayoutControlItem22.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(137, 24)
        Me.LayoutControlItem22.Text = "Email:"
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.IsWhoDecidesCheckEdit
        Me.LayoutControlItem23.CustomizationFormText = "LayoutControlItem23"
        Me.LayoutControlItem23.Location = New System.Drawing.Point(137, 48)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(135, 24)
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
        Me.ContactEditorToolStrip.Location = New System.Drawing.Point(445, 2)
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
        'xCRC150410
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(774, 544)
        Me.Controls.Add(Me.GeneralSplitContainerControl)
        Me.Controls.Add(Me.FirstSplitterControl)
        Me.Controls.Add(Me.StatsLayoutControl)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "xCRC150410"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.barDockControlTop, 0)
        Me.Controls.SetChildIndex(Me.barDockControlBottom, 0)
        Me.Controls.SetChildIndex(Me.barDockControlRight, 0)
        Me.Controls.SetChildIndex(Me.barDockControlLeft, 0)
        Me.Controls.SetChildIndex(Me.StatusMinetraXtraStatusBar, 0)
        Me.Controls.SetChildIndex(Me.StatsLayoutControl, 0)
        Me.Controls.SetChildIndex(Me.FirstSplitterControl, 0)
        Me.Controls.SetChildIndex(Me.GeneralSplitContainerControl, 0)
        CType(Me.GeneralBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me.ContactPrincipalControlToolStrip.ResumeLayout(False)
        Me.ContactPrincipalControlToolStrip.PerformLayout()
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
        Me.ResumeLayout(False)

    End Sub
End Class
