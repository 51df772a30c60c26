Partial Class xCRC150510

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim ConditionValidationRule1 As DevExpress.XtraEditors.DXErrorProvider.ConditionValidationRule = New DevExpress.XtraEditors.DXErrorProvider.ConditionValidationRule()
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xCRC150510))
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
        MainSplitContainerControl = New DevExpress.XtraEditors.SplitContainerControl()
        GeneralLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        NombreComercialTextEdit = New DevExpress.XtraEditors.TextEdit()
        CodigoPostalTextEdit = New DevExpress.XtraEditors.TextEdit()
        CalleyNumeroTextEdit = New DevExpress.XtraEditors.TextEdit()
        EmailTextEdit = New DevExpress.XtraEditors.TextEdit()
        FaxTextEdit = New DevExpress.XtraEditors.TextEdit()
        ColoniaTextEdit = New DevExpress.XtraEditors.TextEdit()
        EstadoLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        CiudadTextEdit = New DevExpress.XtraEditors.TextEdit()
        PaisTextEdit = New DevExpress.XtraEditors.TextEdit()
        TelefonoTextEdit = New DevExpress.XtraEditors.TextEdit()
        LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        NombreComercialLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CalleyNumeroLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        ColoniaLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CiudadLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        EstadoLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        PaisLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        TelefonoLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CodigoPostalLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        EmailLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        FaxLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        AdditionalXtraTabControl = New DevExpress.XtraTab.XtraTabControl()
        ContactsXtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        SplitterControl1 = New DevExpress.XtraEditors.SplitterControl()
        ContactEditPanelControl = New DevExpress.XtraEditors.PanelControl()
        ContactLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        ContactNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        ContactFaxExtensionTextEdit = New DevExpress.XtraEditors.TextEdit()
        IsWhoDecidesCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        ContactPositionTextEdit = New DevExpress.XtraEditors.TextEdit()
        ContactExtensionTextEdit = New DevExpress.XtraEditors.TextEdit()
        ContactEmailTextEdit = New DevExpress.XtraEditors.TextEdit()
        ContactPhoneTextEdit = New DevExpress.XtraEditors.TextEdit()
        ContactFaxTextEdit = New DevExpress.XtraEditors.TextEdit()
        LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        ContactNameLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        ContactPositionLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        ContactEmailLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        ContactPhoneLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        ContactFaxLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        ContactPhoneExtensionLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        ContactFaxExtensionLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        ContactEditorToolStrip = New System.Windows.Forms.ToolStrip()
        tsbAcceptContact = New System.Windows.Forms.ToolStripButton()
        tsbCancelContact = New System.Windows.Forms.ToolStripButton()
        ContactGridPanelControl = New DevExpress.XtraEditors.PanelControl()
        ContactsGridControl = New DevExpress.XtraGrid.GridControl()
        ContactsGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        ContactNameGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        ContactPositionGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        ContactEmailGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        ContactPhoneGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        ContactExtensionGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        ContactIsWhoDecidesGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        RepositoryItemLookUpEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        ContactPrincipalControlToolStrip = New System.Windows.Forms.ToolStrip()
        tsbAddContact = New System.Windows.Forms.ToolStripButton()
        tsbEditContact = New System.Windows.Forms.ToolStripButton()
        tsbDeleteContact = New System.Windows.Forms.ToolStripButton()
        DatosFiscalesXtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        DatosFiscalesLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        RazonSocialTextEdit = New DevExpress.XtraEditors.TextEdit()
        CodigoPostalFiscalTextEdit = New DevExpress.XtraEditors.TextEdit()
        EstadoFiscalLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        CalleTextEdit = New DevExpress.XtraEditors.TextEdit()
        PaisFiscalTextEdit = New DevExpress.XtraEditors.TextEdit()
        NoExteriorTextEdit = New DevExpress.XtraEditors.TextEdit()
        NoInteriorTextEdit = New DevExpress.XtraEditors.TextEdit()
        ReferenciaTextEdit = New DevExpress.XtraEditors.TextEdit()
        ColoniaFiscalTextEdit = New DevExpress.XtraEditors.TextEdit()
        LocalidadTextEdit = New DevExpress.XtraEditors.TextEdit()
        MunicipioTextEdit = New DevExpress.XtraEditors.TextEdit()
        LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        NoExteriorLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        NoInteriorLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CalleLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        RazonSocialLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        PaisFiscalLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        EstadoFiscalLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        ReferenciaLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        MunicipioLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        LocalidadLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        ColoniaFiscalLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        CodigoPostalFiscalLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        ExpedienteXtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        AditionalInfoLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        TarifaTextEdit = New DevExpress.XtraEditors.TextEdit()
        CompetenciaTextEdit = New DevExpress.XtraEditors.TextEdit()
        TipoMovimientoLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        ConocemosTodosContactosCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        NoFolletosTextEdit = New DevExpress.XtraEditors.TextEdit()
        FaltaParaHospedarTextEdit = New DevExpress.XtraEditors.TextEdit()
        EnviarKitBanquetesCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        VecesalMesTextEdit = New DevExpress.XtraEditors.TextEdit()
        VecesalAnioTextEdit = New DevExpress.XtraEditors.TextEdit()
        PersonasTextEdit = New DevExpress.XtraEditors.TextEdit()
        HanUsadoSalonesCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        RentanSalonesCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        EnviarFolletosCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        TarifasActualizadasCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        SehanHospedadoCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        NochesEstanciaTextEdit = New DevExpress.XtraEditors.TextEdit()
        CtosNochealMesTextEdit = New DevExpress.XtraEditors.TextEdit()
        LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        TipoMovtoLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        VecesAnioLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        VecesMesLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        PersonasLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        NochesEstanciaPromLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        NoFolletosLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        CuartosNocheMesLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Tarifa = New DevExpress.XtraLayout.LayoutControlItem()
        RecorridosXtraTabPage = New DevExpress.XtraTab.XtraTabPage()
        QuienAtendioLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        QuienAtendioLabelControl = New DevExpress.XtraEditors.LabelControl()
        CuandoVinoDateEdit = New DevExpress.XtraEditors.DateEdit()
        CuandoVinoLabelControl = New DevExpress.XtraEditors.LabelControl()
        PuestoQuienVinoTextEdit = New DevExpress.XtraEditors.TextEdit()
        PuestoQuienVinoLabelControl = New DevExpress.XtraEditors.LabelControl()
        QuienVinoTextEdit = New DevExpress.XtraEditors.TextEdit()
        QuienVinoLabelControl = New DevExpress.XtraEditors.LabelControl()
        VinieronRecorridoCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        BeneficioValleLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        CoordinadoraLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        ParentCompanyLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        ClaveTextEdit = New DevExpress.XtraEditors.TextEdit()
        TipoComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        RFCTextEdit = New DevExpress.XtraEditors.TextEdit()
        GiroLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        EjecutivaLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        BeneficioCentroLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        ConvenioCentroLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        ConvenioValleLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        CoordinadoraLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        ClaveLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        TipoLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        RFCLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        GiroLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        EjecutivaLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        ConvenioCentroLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        BeneficioCentroLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        ConvenioValleLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        BeneficioValleLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        ParentCompanyLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        LargeImageCollection = New DevExpress.Utils.ImageCollection()
        GeneralRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        GeneralRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        SaveBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        FollowUpRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        RegFollowUpBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        AppointmentBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        CallHistoryBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        EmailRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        SendRateLetterBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        SendAgreementBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        SendCveReservasBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        SendMail = New DevExpress.XtraBars.BarButtonItem()
        DxValidationProvider1 = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider()
        PopupMenu1 = New DevExpress.XtraBars.PopupMenu()
        BarSubItem1 = New DevExpress.XtraBars.BarSubItem()
        BarSubItem2 = New DevExpress.XtraBars.BarSubItem()
        SplitterControl2 = New DevExpress.XtraEditors.SplitterControl()
        LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        ClientPanel.SuspendLayout()
        CType(GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(MainSplitContainerControl, System.ComponentModel.ISupportInitialize).BeginInit()
        MainSplitContainerControl.SuspendLayout()
        CType(GeneralLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        GeneralLayoutControl.SuspendLayout()
        CType(NombreComercialTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(CodigoPostalTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(CalleyNumeroTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(EmailTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(FaxTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ColoniaTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(EstadoLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(CiudadTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PaisTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(TelefonoTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(NombreComercialLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(CalleyNumeroLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ColoniaLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(CiudadLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(EstadoLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PaisLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(TelefonoLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(CodigoPostalLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(EmailLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(FaxLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(AdditionalXtraTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        AdditionalXtraTabControl.SuspendLayout()
        ContactsXtraTabPage.SuspendLayout()
        CType(ContactEditPanelControl, System.ComponentModel.ISupportInitialize).BeginInit()
        ContactEditPanelControl.SuspendLayout()
        CType(ContactLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        ContactLayoutControl.SuspendLayout()
        CType(ContactNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ContactFaxExtensionTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(IsWhoDecidesCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ContactPositionTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ContactExtensionTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ContactEmailTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ContactPhoneTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ContactFaxTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ContactNameLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ContactPositionLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ContactEmailLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ContactPhoneLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ContactFaxLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ContactPhoneExtensionLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ContactFaxExtensionLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        ContactEditorToolStrip.SuspendLayout()
        CType(ContactGridPanelControl, System.ComponentModel.ISupportInitialize).BeginInit()
        ContactGridPanelControl.SuspendLayout()
        CType(ContactsGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ContactsGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        ContactPrincipalControlToolStrip.SuspendLayout()
        DatosFiscalesXtraTabPage.SuspendLayout()
        CType(DatosFiscalesLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        DatosFiscalesLayoutControl.SuspendLayout()
        CType(RazonSocialTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(CodigoPostalFiscalTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(EstadoFiscalLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(CalleTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PaisFiscalTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(NoExteriorTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(NoInteriorTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ReferenciaTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ColoniaFiscalTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LocalidadTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(MunicipioTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(NoExteriorLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(NoInteriorLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(CalleLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RazonSocialLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PaisFiscalLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(EstadoFiscalLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ReferenciaLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(MunicipioLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LocalidadLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ColoniaFiscalLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(CodigoPostalFiscalLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        ExpedienteXtraTabPage.SuspendLayout()
        CType(AditionalInfoLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        AditionalInfoLayoutControl.SuspendLayout()
        CType(TarifaTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(CompetenciaTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(TipoMovimientoLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ConocemosTodosContactosCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(NoFolletosTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(FaltaParaHospedarTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(EnviarKitBanquetesCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(VecesalMesTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(VecesalAnioTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PersonasTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(HanUsadoSalonesCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RentanSalonesCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(EnviarFolletosCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(TarifasActualizadasCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SehanHospedadoCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(NochesEstanciaTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(CtosNochealMesTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(TipoMovtoLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(VecesAnioLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(VecesMesLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PersonasLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(NochesEstanciaPromLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(NoFolletosLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(CuartosNocheMesLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Tarifa, System.ComponentModel.ISupportInitialize).BeginInit()
        RecorridosXtraTabPage.SuspendLayout()
        CType(QuienAtendioLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(CuandoVinoDateEdit.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(CuandoVinoDateEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PuestoQuienVinoTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(QuienVinoTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(VinieronRecorridoCheckEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(BeneficioValleLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(CoordinadoraLayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CoordinadoraLayoutControl.SuspendLayout()
        CType(ParentCompanyLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ClaveTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(TipoComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RFCTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(GiroLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(EjecutivaLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(BeneficioCentroLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ConvenioCentroLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ConvenioValleLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(CoordinadoraLayoutControlGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ClaveLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(TipoLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(RFCLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(GiroLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(EjecutivaLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ConvenioCentroLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(BeneficioCentroLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ConvenioValleLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(BeneficioValleLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ParentCompanyLayoutControlItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(DxValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' RibbonControl
        ' 
        RibbonControl.ApplicationButtonDropDownControl = PopupMenu1
        RibbonControl.ApplicationCaption = "SEGUIMIENTO A EMPRESAS"
        RibbonControl.ExpandCollapseItem.Id = 0
        RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {SaveBarButtonItem, RegFollowUpBarButtonItem, AppointmentBarButtonItem, CallHistoryBarButtonItem, BarSubItem1, SendRateLetterBarButtonItem, SendAgreementBarButtonItem, SendCveReservasBarButtonItem, BarSubItem2, SendMail})
        RibbonControl.LargeImages = LargeImageCollection
        RibbonControl.MaxItemId = 17
        RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {GeneralRibbonPage})
        RibbonControl.SetPopupContextMenu(RibbonControl, PopupMenu1)
        RibbonControl.Size = New Size(924, 130)
        RibbonControl.Toolbar.ShowCustomizeItem = False
        ' 
        ' ClientPanel
        ' 
        ClientPanel.Controls.Add(MainSplitContainerControl)
        ClientPanel.Controls.Add(SplitterControl2)
        ClientPanel.Controls.Add(CoordinadoraLayoutControl)
        ClientPanel.Location = New Point(0, 130)
        ClientPanel.Size = New Size(924, 418)
        ' 
        ' GeneralSmallImageCollection
        ' 
        GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        ' 
        ' MainSplitContainerControl
        ' 
        MainSplitContainerControl.Dock = DockStyle.Fill
        MainSplitContainerControl.Horizontal = False
        MainSplitContainerControl.Location = New Point(0, 0)
        MainSplitContainerControl.Name = "MainSplitContainerControl"
        MainSplitContainerControl.Panel1.Controls.Add(GeneralLayoutControl)
        MainSplitContainerControl.Panel1.Text = "Panel1"
        MainSplitContainerControl.Panel2.Controls.Add(AdditionalXtraTabControl)
        MainSplitContainerControl.Panel2.Text = "Panel2"
        MainSplitContainerControl.Size = New Size(684, 418)
        MainSplitContainerControl.SplitterPosition = 178
        MainSplitContainerControl.TabIndex = 0
        MainSplitContainerControl.Text = "SplitContainerControl1"
        ' 
        ' GeneralLayoutControl
        ' 
        GeneralLayoutControl.Controls.Add(NombreComercialTextEdit)
        GeneralLayoutControl.Controls.Add(CodigoPostalTextEdit)
        GeneralLayoutControl.Controls.Add(CalleyNumeroTextEdit)
        GeneralLayoutControl.Controls.Add(EmailTextEdit)
        GeneralLayoutControl.Controls.Add(FaxTextEdit)
        GeneralLayoutControl.Controls.Add(ColoniaTextEdit)
        GeneralLayoutControl.Controls.Add(EstadoLookUpEdit)
        GeneralLayoutControl.Controls.Add(CiudadTextEdit)
        GeneralLayoutControl.Controls.Add(PaisTextEdit)
        GeneralLayoutControl.Controls.Add(TelefonoTextEdit)
        GeneralLayoutControl.Dock = DockStyle.Fill
        GeneralLayoutControl.Location = New Point(0, 0)
        GeneralLayoutControl.Name = "GeneralLayoutControl"
        GeneralLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        GeneralLayoutControl.Root = LayoutControlGroup1
        GeneralLayoutControl.Size = New Size(684, 178)
        GeneralLayoutControl.TabIndex = 21
        GeneralLayoutControl.Text = "LayoutControl1"
        ' 
        ' NombreComercialTextEdit
        ' 
        NombreComercialTextEdit.Location = New Point(121, 12)
        NombreComercialTextEdit.MenuManager = RibbonControl
        NombreComercialTextEdit.Name = "NombreComercialTextEdit"
        NombreComercialTextEdit.Properties.MaxLength = 150
        NombreComercialTextEdit.Size = New Size(551, 20)
        NombreComercialTextEdit.StyleController = GeneralLayoutControl
        NombreComercialTextEdit.TabIndex = 1
        ConditionValidationRule1.ErrorText = "This value is not valid"
        DxValidationProvider1.SetValidationRule(NombreComercialTextEdit, ConditionValidationRule1)
        ' 
        ' CodigoPostalTextEdit
        ' 
        CodigoPostalTextEdit.Location = New Point(459, 108)
        CodigoPostalTextEdit.MenuManager = RibbonControl
        CodigoPostalTextEdit.Name = "CodigoPostalTextEdit"
        CodigoPostalTextEdit.Properties.Mask.EditMask = "00000"
        CodigoPostalTextEdit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        CodigoPostalTextEdit.Properties.Mask.UseMaskAsDisplayFormat = True
        CodigoPostalTextEdit.Size = New Size(213, 20)
        CodigoPostalTextEdit.StyleController = GeneralLayoutControl
        CodigoPostalTextEdit.TabIndex = 8
        ' 
        ' CalleyNumeroTextEdit
        ' 
        CalleyNumeroTextEdit.Location = New Point(121, 36)
        CalleyNumeroTextEdit.MenuManager = RibbonControl
        CalleyNumeroTextEdit.Name = "CalleyNumeroTextEdit"
        CalleyNumeroTextEdit.Properties.MaxLength = 150
        CalleyNumeroTextEdit.Size = New Size(551, 20)
        CalleyNumeroTextEdit.StyleController = GeneralLayoutControl
        CalleyNumeroTextEdit.TabIndex = 2
        ' 
        ' EmailTextEdit
        ' 
        EmailTextEdit.Location = New Point(121, 132)
        EmailTextEdit.MenuManager = RibbonControl
        EmailTextEdit.Name = "EmailTextEdit"
        EmailTextEdit.Properties.MaxLength = 100
        EmailTextEdit.Size = New Size(225, 20)
        EmailTextEdit.StyleController = GeneralLayoutControl
        EmailTextEdit.TabIndex = 9
        ' 
        ' FaxTextEdit
        ' 
        FaxTextEdit.Location = New Point(459, 132)
        FaxTextEdit.MenuManager = RibbonControl
        FaxTextEdit.Name = "FaxTextEdit"
        FaxTextEdit.Properties.MaxLength = 50
        FaxTextEdit.Size = New Size(213, 20)
        FaxTextEdit.StyleController = GeneralLayoutControl
        FaxTextEdit.TabIndex = 10
        ' 
        ' ColoniaTextEdit
        ' 
        ColoniaTextEdit.Location = New Point(121, 60)
        ColoniaTextEdit.MenuManager = RibbonControl
        ColoniaTextEdit.Name = "ColoniaTextEdit"
        ColoniaTextEdit.Properties.MaxLength = 150
        ColoniaTextEdit.Size = New Size(225, 20)
        ColoniaTextEdit.StyleController = GeneralLayoutControl
        ColoniaTextEdit.TabIndex = 3
        ' 
        ' EstadoLookUpEdit
        ' 
        EstadoLookUpEdit.Location = New Point(121, 84)
        EstadoLookUpEdit.MenuManager = RibbonControl
        EstadoLookUpEdit.Name = "EstadoLookUpEdit"
        EstadoLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        EstadoLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        EstadoLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("cve_enc", "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("estado", "Estado")})
        EstadoLookUpEdit.Properties.NullText = "Selecciona el estado"
        EstadoLookUpEdit.Size = New Size(225, 20)
        EstadoLookUpEdit.StyleController = GeneralLayoutControl
        EstadoLookUpEdit.TabIndex = 5
        ' 
        ' CiudadTextEdit
        ' 
        CiudadTextEdit.Location = New Point(459, 60)
        CiudadTextEdit.MenuManager = RibbonControl
        CiudadTextEdit.Name = "CiudadTextEdit"
        CiudadTextEdit.Properties.MaxLength = 100
        CiudadTextEdit.Size = New Size(213, 20)
        CiudadTextEdit.StyleController = GeneralLayoutControl
        CiudadTextEdit.TabIndex = 4
        ' 
        ' PaisTextEdit
        ' 
        PaisTextEdit.Location = New Point(459, 84)
        PaisTextEdit.MenuManager = RibbonControl
        PaisTextEdit.Name = "PaisTextEdit"
        PaisTextEdit.Properties.MaxLength = 100
        PaisTextEdit.Size = New Size(213, 20)
        PaisTextEdit.StyleController = GeneralLayoutControl
        PaisTextEdit.TabIndex = 6
        ' 
        ' TelefonoTextEdit
        ' 
        TelefonoTextEdit.Location = New Point(121, 108)
        TelefonoTextEdit.MenuManager = RibbonControl
        TelefonoTextEdit.Name = "TelefonoTextEdit"
        TelefonoTextEdit.Properties.MaxLength = 50
        TelefonoTextEdit.Size = New Size(225, 20)
        TelefonoTextEdit.StyleController = GeneralLayoutControl
        TelefonoTextEdit.TabIndex = 7
        ' 
        ' LayoutControlGroup1
        ' 
        LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.True
        LayoutControlGroup1.GroupBordersVisible = False
        LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {NombreComercialLayoutControlItem, CalleyNumeroLayoutControlItem, ColoniaLayoutControlItem, CiudadLayoutControlItem, EstadoLayoutControlItem, PaisLayoutControlItem, TelefonoLayoutControlItem, CodigoPostalLayoutControlItem, EmailLayoutControlItem, FaxLayoutControlItem})
        LayoutControlGroup1.Name = "LayoutControlGroup1"
        LayoutControlGroup1.Size = New Size(684, 178)
        LayoutControlGroup1.TextVisible = False
        ' 
        ' NombreComercialLayoutControlItem
        ' 
        NombreComercialLayoutControlItem.AppearanceItemCaption.Font = New Font("Tahoma", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        NombreComercialLayoutControlItem.AppearanceItemCaption.ForeColor = Color.Red
        NombreComercialLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        NombreComercialLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        NombreComercialLayoutControlItem.Control = NombreComercialTextEdit
        NombreComercialLayoutControlItem.CustomizationFormText = "Nombre Comercial:"
        NombreComercialLayoutControlItem.Location = New Point(0, 0)
        NombreComercialLayoutControlItem.Name = "NombreComercialLayoutControlItem"
        NombreComercialLayoutControlItem.Size = New Size(664, 24)
        NombreComercialLayoutControlItem.Text = "Nombre Comercial:"
        NombreComercialLayoutControlItem.TextSize = New Size(106, 13)
        ' 
        ' CalleyNumeroLayoutControlItem
        ' 
        CalleyNumeroLayoutControlItem.Control = CalleyNumeroTextEdit
        CalleyNumeroLayoutControlItem.CustomizationFormText = "Calle y Numero:"
        CalleyNumeroLayoutControlItem.Location = New Point(0, 24)
        CalleyNumeroLayoutControlItem.Name = "CalleyNumeroLayoutControlItem"
        CalleyNumeroLayoutControlItem.Size = New Size(664, 24)
        CalleyNumeroLayoutControlItem.Text = "Calle y Numero:"
        CalleyNumeroLayoutControlItem.TextSize = New Size(106, 13)
        ' 
        ' ColoniaLayoutControlItem
        ' 
        ColoniaLayoutControlItem.Control = ColoniaTextEdit
        ColoniaLayoutControlItem.CustomizationFormText = "Colonia:"
        ColoniaLayoutControlItem.Location = New Point(0, 48)
        ColoniaLayoutControlItem.Name = "ColoniaLayoutControlItem"
        ColoniaLayoutControlItem.Size = New Size(338, 24)
        ColoniaLayoutControlItem.Text = "Colonia:"
        ColoniaLayoutControlItem.TextSize = New Size(106, 13)
        ' 
        ' CiudadLayoutControlItem
        ' 
        CiudadLayoutControlItem.Control = CiudadTextEdit
        CiudadLayoutControlItem.CustomizationFormText = "Ciudad:"
        CiudadLayoutControlItem.Location = New Point(338, 48)
        CiudadLayoutControlItem.Name = "CiudadLayoutControlItem"
        CiudadLayoutControlItem.Size = New Size(326, 24)
        CiudadLayoutControlItem.Text = "Ciudad:"
        CiudadLayoutControlItem.TextSize = New Size(106, 13)
        ' 
        ' EstadoLayoutControlItem
        ' 
        EstadoLayoutControlItem.Control = EstadoLookUpEdit
        EstadoLayoutControlItem.CustomizationFormText = "Estado:"
        EstadoLayoutControlItem.Location = New Point(0, 72)
        EstadoLayoutControlItem.Name = "EstadoLayoutControlItem"
        EstadoLayoutControlItem.Size = New Size(338, 24)
        EstadoLayoutControlItem.Text = "Estado:"
        EstadoLayoutControlItem.TextSize = New Size(106, 13)
        ' 
        ' PaisLayoutControlItem
        ' 
        PaisLayoutControlItem.Control = PaisTextEdit
        PaisLayoutControlItem.CustomizationFormText = "Pais:"
        PaisLayoutControlItem.Location = New Point(338, 72)
        PaisLayoutControlItem.Name = "PaisLayoutControlItem"
        PaisLayoutControlItem.Size = New Size(326, 24)
        PaisLayoutControlItem.Text = "Pais:"
        PaisLayoutControlItem.TextSize = New Size(106, 13)
        ' 
        ' TelefonoLayoutControlItem
        ' 
        TelefonoLayoutControlItem.Control = TelefonoTextEdit
        TelefonoLayoutControlItem.CustomizationFormText = "Telefono:"
        TelefonoLayoutControlItem.Location = New Point(0, 96)
        TelefonoLayoutControlItem.Name = "TelefonoLayoutControlItem"
        TelefonoLayoutControlItem.Size = New Size(338, 24)
        TelefonoLayoutControlItem.Text = "Telefono:"
        TelefonoLayoutControlItem.TextSize = New Size(106, 13)
        ' 
        ' CodigoPostalLayoutControlItem
        ' 
        CodigoPostalLayoutControlItem.Control = CodigoPostalTextEdit
        CodigoPostalLayoutControlItem.CustomizationFormText = "Codigo Postal:"
        CodigoPostalLayoutControlItem.Location = New Point(338, 96)
        CodigoPostalLayoutControlItem.Name = "CodigoPostalLayoutControlItem"
        CodigoPostalLayoutControlItem.Size = New Size(326, 24)
        CodigoPostalLayoutControlItem.Text = "Codigo Postal:"
        CodigoPostalLayoutControlItem.TextSize = New Size(106, 13)
        ' 
        ' EmailLayoutControlItem
        ' 
        EmailLayoutControlItem.Control = EmailTextEdit
        EmailLayoutControlItem.CustomizationFormText = "LayoutControlItem1"
        EmailLayoutControlItem.Location = New Point(0, 120)
        EmailLayoutControlItem.Name = "EmailLayoutControlItem"
        EmailLayoutControlItem.Size = New Size(338, 38)
        EmailLayoutControlItem.Text = "Email:"
        EmailLayoutControlItem.TextSize = New Size(106, 13)
        ' 
        ' FaxLayoutControlItem
        ' 
        FaxLayoutControlItem.Control = FaxTextEdit
        FaxLayoutControlItem.CustomizationFormText = "Fax:"
        FaxLayoutControlItem.Location = New Point(338, 120)
        FaxLayoutControlItem.Name = "FaxLayoutControlItem"
        FaxLayoutControlItem.Size = New Size(326, 38)
        FaxLayoutControlItem.Text = "Fax:"
        FaxLayoutControlItem.TextSize = New Size(106, 13)
        ' 
        ' AdditionalXtraTabControl
        ' 
        AdditionalXtraTabControl.Dock = DockStyle.Fill
        AdditionalXtraTabControl.Location = New Point(0, 0)
        AdditionalXtraTabControl.Name = "AdditionalXtraTabControl"
        AdditionalXtraTabControl.SelectedTabPage = ContactsXtraTabPage
        AdditionalXtraTabControl.Size = New Size(684, 235)
        AdditionalXtraTabControl.TabIndex = 0
        AdditionalXtraTabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {ContactsXtraTabPage, DatosFiscalesXtraTabPage, ExpedienteXtraTabPage, RecorridosXtraTabPage})
        ' 
        ' ContactsXtraTabPage
        ' 
        ContactsXtraTabPage.AutoScroll = True
        ContactsXtraTabPage.Controls.Add(ContactGridPanelControl)
        ContactsXtraTabPage.Controls.Add(SplitterControl1)
        ContactsXtraTabPage.Controls.Add(ContactEditPanelControl)
        ContactsXtraTabPage.Name = "ContactsXtraTabPage"
        ContactsXtraTabPage.Size = New Size(678, 207)
        ContactsXtraTabPage.Text = "Contactos"
        ContactsXtraTabPage.Tooltip = "Contactos de la empresa"
        ' 
        ' SplitterControl1
        ' 
        SplitterControl1.Dock = DockStyle.Bottom
        SplitterControl1.Location = New Point(0, 114)
        SplitterControl1.Name = "SplitterControl1"
        SplitterControl1.Size = New Size(678, 5)
        SplitterControl1.TabIndex = 3
        SplitterControl1.TabStop = False
        ' 
        ' ContactEditPanelControl
        ' 
        ContactEditPanelControl.Controls.Add(ContactLayoutControl)
        ContactEditPanelControl.Controls.Add(ContactEditorToolStrip)
        ContactEditPanelControl.Dock = DockStyle.Bottom
        ContactEditPanelControl.Location = New Point(0, 119)
        ContactEditPanelControl.Name = "ContactEditPanelControl"
        ContactEditPanelControl.Size = New Size(678, 88)
        ContactEditPanelControl.TabIndex = 2
        ' 
        ' ContactLayoutControl
        ' 
        ContactLayoutControl.Controls.Add(ContactNameTextEdit)
        ContactLayoutControl.Controls.Add(ContactFaxExtensionTextEdit)
        ContactLayoutControl.Controls.Add(IsWhoDecidesCheckEdit)
        ContactLayoutControl.Controls.Add(ContactPositionTextEdit)
        ContactLayoutControl.Controls.Add(ContactExtensionTextEdit)
        ContactLayoutControl.Controls.Add(ContactEmailTextEdit)
        ContactLayoutControl.Controls.Add(ContactPhoneTextEdit)
        ContactLayoutControl.Controls.Add(ContactFaxTextEdit)
        ContactLayoutControl.Dock = DockStyle.Fill
        ContactLayoutControl.Location = New Point(2, 2)
        ContactLayoutControl.Name = "ContactLayoutControl"
        ContactLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        ContactLayoutControl.Root = LayoutControlGroup3
        ContactLayoutControl.Size = New Size(645, 84)
        ContactLayoutControl.TabIndex = 22
        ContactLayoutControl.Text = "LayoutControl1"
        ' 
        ' ContactNameTextEdit
        ' 
        ContactNameTextEdit.Location = New Point(66, 12)
        ContactNameTextEdit.MenuManager = RibbonControl
        ContactNameTextEdit.Name = "ContactNameTextEdit"
        ContactNameTextEdit.Properties.MaxLength = 150
        ContactNameTextEdit.Size = New Size(241, 20)
        ContactNameTextEdit.StyleController = ContactLayoutControl
        ContactNameTextEdit.TabIndex = 7
        ' 
        ' ContactFaxExtensionTextEdit
        ' 
        ContactFaxExtensionTextEdit.Location = New Point(532, 36)
        ContactFaxExtensionTextEdit.MenuManager = RibbonControl
        ContactFaxExtensionTextEdit.Name = "ContactFaxExtensionTextEdit"
        ContactFaxExtensionTextEdit.Properties.MaxLength = 150
        ContactFaxExtensionTextEdit.Size = New Size(84, 20)
        ContactFaxExtensionTextEdit.StyleController = ContactLayoutControl
        ContactFaxExtensionTextEdit.TabIndex = 19
        ' 
        ' IsWhoDecidesCheckEdit
        ' 
        IsWhoDecidesCheckEdit.Location = New Point(311, 60)
        IsWhoDecidesCheckEdit.MenuManager = RibbonControl
        IsWhoDecidesCheckEdit.Name = "IsWhoDecidesCheckEdit"
        IsWhoDecidesCheckEdit.Properties.Caption = "¿Es quien decide?"
        IsWhoDecidesCheckEdit.Size = New Size(163, 19)
        IsWhoDecidesCheckEdit.StyleController = ContactLayoutControl
        IsWhoDecidesCheckEdit.TabIndex = 21
        ' 
        ' ContactPositionTextEdit
        ' 
        ContactPositionTextEdit.Location = New Point(66, 36)
        ContactPositionTextEdit.MenuManager = RibbonControl
        ContactPositionTextEdit.Name = "ContactPositionTextEdit"
        ContactPositionTextEdit.Properties.MaxLength = 150
        ContactPositionTextEdit.Size = New Size(241, 20)
        ContactPositionTextEdit.StyleController = ContactLayoutControl
        ContactPositionTextEdit.TabIndex = 9
        ' 
        ' ContactExtensionTextEdit
        ' 
        ContactExtensionTextEdit.Location = New Point(532, 12)
        ContactExtensionTextEdit.MenuManager = RibbonControl
        ContactExtensionTextEdit.Name = "ContactExtensionTextEdit"
        ContactExtensionTextEdit.Properties.MaxLength = 150
        ContactExtensionTextEdit.Size = New Size(84, 20)
        ContactExtensionTextEdit.StyleController = ContactLayoutControl
        ContactExtensionTextEdit.TabIndex = 15
        ' 
        ' ContactEmailTextEdit
        ' 
        ContactEmailTextEdit.Location = New Point(66, 60)
        ContactEmailTextEdit.MenuManager = RibbonControl
        ContactEmailTextEdit.Name = "ContactEmailTextEdit"
        ContactEmailTextEdit.Properties.MaxLength = 150
        ContactEmailTextEdit.Size = New Size(241, 20)
        ContactEmailTextEdit.StyleController = ContactLayoutControl
        ContactEmailTextEdit.TabIndex = 11
        ' 
        ' ContactPhoneTextEdit
        ' 
        ContactPhoneTextEdit.Location = New Point(365, 12)
        ContactPhoneTextEdit.MenuManager = RibbonControl
        ContactPhoneTextEdit.Name = "ContactPhoneTextEdit"
        ContactPhoneTextEdit.Properties.MaxLength = 150
        ContactPhoneTextEdit.Size = New Size(109, 20)
        ContactPhoneTextEdit.StyleController = ContactLayoutControl
        ContactPhoneTextEdit.TabIndex = 13
        ' 
        ' ContactFaxTextEdit
        ' 
        ContactFaxTextEdit.Location = New Point(365, 36)
        ContactFaxTextEdit.MenuManager = RibbonControl
        ContactFaxTextEdit.Name = "ContactFaxTextEdit"
        ContactFaxTextEdit.Properties.MaxLength = 150
        ContactFaxTextEdit.Size = New Size(109, 20)
        ContactFaxTextEdit.StyleController = ContactLayoutControl
        ContactFaxTextEdit.TabIndex = 17
        ' 
        ' LayoutControlGroup3
        ' 
        LayoutControlGroup3.CustomizationFormText = "LayoutControlGroup3"
        LayoutControlGroup3.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.True
        LayoutControlGroup3.GroupBordersVisible = False
        LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {ContactNameLayoutControlItem, ContactPositionLayoutControlItem, ContactEmailLayoutControlItem, ContactPhoneLayoutControlItem, ContactFaxLayoutControlItem, LayoutControlItem1, ContactPhoneExtensionLayoutControlItem, ContactFaxExtensionLayoutControlItem})
        LayoutControlGroup3.Name = "LayoutControlGroup3"
        LayoutControlGroup3.Size = New Size(628, 92)
        LayoutControlGroup3.TextVisible = False
        ' 
        ' ContactNameLayoutControlItem
        ' 
        ContactNameLayoutControlItem.AppearanceItemCaption.Font = New Font("Tahoma", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        ContactNameLayoutControlItem.AppearanceItemCaption.ForeColor = Color.Red
        ContactNameLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        ContactNameLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        ContactNameLayoutControlItem.Control = ContactNameTextEdit
        ContactNameLayoutControlItem.CustomizationFormText = "Nombre:"
        ContactNameLayoutControlItem.Location = New Point(0, 0)
        ContactNameLayoutControlItem.Name = "ContactNameLayoutControlItem"
        ContactNameLayoutControlItem.Size = New Size(299, 24)
        ContactNameLayoutControlItem.Text = "Nombre:"
        ContactNameLayoutControlItem.TextSize = New Size(51, 13)
        ' 
        ' ContactPositionLayoutControlItem
        ' 
        ContactPositionLayoutControlItem.Control = ContactPositionTextEdit
        ContactPositionLayoutControlItem.CustomizationFormText = "Posicion:"
        ContactPositionLayoutControlItem.Location = New Point(0, 24)
        ContactPositionLayoutControlItem.Name = "ContactPositionLayoutControlItem"
        ContactPositionLayoutControlItem.Size = New Size(299, 24)
        ContactPositionLayoutControlItem.Text = "Puesto:"
        ContactPositionLayoutControlItem.TextSize = New Size(51, 13)
        ' 
        ' ContactEmailLayoutControlItem
        ' 
        ContactEmailLayoutControlItem.Control = ContactEmailTextEdit
        ContactEmailLayoutControlItem.CustomizationFormText = "Email:"
        ContactEmailLayoutControlItem.Location = New Point(0, 48)
        ContactEmailLayoutControlItem.Name = "ContactEmailLayoutControlItem"
        ContactEmailLayoutControlItem.Size = New Size(299, 24)
        ContactEmailLayoutControlItem.Text = "Email:"
        ContactEmailLayoutControlItem.TextSize = New Size(51, 13)
        ' 
        ' ContactPhoneLayoutControlItem
        ' 
        ContactPhoneLayoutControlItem.Control = ContactPhoneTextEdit
        ContactPhoneLayoutControlItem.CustomizationFormText = "Telefono:"
        ContactPhoneLayoutControlItem.Location = New Point(299, 0)
        ContactPhoneLayoutControlItem.Name = "ContactPhoneLayoutControlItem"
        ContactPhoneLayoutControlItem.Size = New Size(167, 24)
        ContactPhoneLayoutControlItem.Text = "Telefono:"
        ContactPhoneLayoutControlItem.TextSize = New Size(51, 13)
        ' 
        ' ContactFaxLayoutControlItem
        ' 
        ContactFaxLayoutControlItem.Control = ContactFaxTextEdit
        ContactFaxLayoutControlItem.CustomizationFormText = "Fax:"
        ContactFaxLayoutControlItem.Location = New Point(299, 24)
        ContactFaxLayoutControlItem.Name = "ContactFaxLayoutControlItem"
        ContactFaxLayoutControlItem.Size = New Size(167, 24)
        ContactFaxLayoutControlItem.Text = "Fax:"
        ContactFaxLayoutControlItem.TextSize = New Size(51, 13)
        ' 
        ' LayoutControlItem1
        ' 
        LayoutControlItem1.Control = IsWhoDecidesCheckEdit
        LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        LayoutControlItem1.Location = New Point(299, 48)
        LayoutControlItem1.Name = "LayoutControlItem1"
        LayoutControlItem1.Size = New Size(167, 24)
        LayoutControlItem1.TextSize = New Size(0, 0)
        LayoutControlItem1.TextVisible = False
        ' 
        ' ContactPhoneExtensionLayoutControlItem
        ' 
        ContactPhoneExtensionLayoutControlItem.Control = ContactExtensionTextEdit
        ContactPhoneExtensionLayoutControlItem.CustomizationFormText = "Extension:"
        ContactPhoneExtensionLayoutControlItem.Location = New Point(466, 0)
        ContactPhoneExtensionLayoutControlItem.Name = "ContactPhoneExtensionLayoutControlItem"
        ContactPhoneExtensionLayoutControlItem.Size = New Size(142, 24)
        ContactPhoneExtensionLayoutControlItem.Text = "Extension:"
        ContactPhoneExtensionLayoutControlItem.TextSize = New Size(51, 13)
        ' 
        ' ContactFaxExtensionLayoutControlItem
        ' 
        ContactFaxExtensionLayoutControlItem.Control = ContactFaxExtensionTextEdit
        ContactFaxExtensionLayoutControlItem.CustomizationFormText = "Extension:"
        ContactFaxExtensionLayoutControlItem.Location = New Point(466, 24)
        ContactFaxExtensionLayoutControlItem.Name = "ContactFaxExtensionLayoutControlItem"
        ContactFaxExtensionLayoutControlItem.Size = New Size(142, 48)
        ContactFaxExtensionLayoutControlItem.Text = "Extension:"
        ContactFaxExtensionLayoutControlItem.TextSize = New Size(51, 13)
        ' 
        ' ContactEditorToolStrip
        ' 
        ContactEditorToolStrip.Dock = DockStyle.Right
        ContactEditorToolStrip.GripStyle = ToolStripGripStyle.Hidden
        ContactEditorToolStrip.ImageScalingSize = New Size(24, 24)
        ContactEditorToolStrip.Items.AddRange(New ToolStripItem() {tsbAcceptContact, tsbCancelContact})
        ContactEditorToolStrip.Location = New Point(647, 2)
        ContactEditorToolStrip.Name = "ContactEditorToolStrip"
        ContactEditorToolStrip.Size = New Size(29, 84)
        ContactEditorToolStrip.TabIndex = 3
        ContactEditorToolStrip.Text = "ToolStrip1"
        ' 
        ' tsbAcceptContact
        ' 
        tsbAcceptContact.DisplayStyle = ToolStripItemDisplayStyle.Image
        tsbAcceptContact.Image = CType(resources.GetObject("tsbAcceptContact.Image"), Image)
        tsbAcceptContact.ImageTransparentColor = Color.Magenta
        tsbAcceptContact.Name = "tsbAcceptContact"
        tsbAcceptContact.Size = New Size(26, 28)
        tsbAcceptContact.Text = "Aceptar"
        ' 
        ' tsbCancelContact
        ' 
        tsbCancelContact.DisplayStyle = ToolStripItemDisplayStyle.Image
        tsbCancelContact.Image = My.Resources.Resources.cancel_24
        tsbCancelContact.ImageTransparentColor = Color.Magenta
        tsbCancelContact.Name = "tsbCancelContact"
        tsbCancelContact.Size = New Size(26, 28)
        tsbCancelContact.Text = "Cancelar"
        ' 
        ' ContactGridPanelControl
        ' 
        ContactGridPanelControl.Controls.Add(ContactsGridControl)
        ContactGridPanelControl.Controls.Add(ContactPrincipalControlToolStrip)
        ContactGridPanelControl.Dock = DockStyle.Fill
        ContactGridPanelControl.Location = New Point(0, 0)
        ContactGridPanelControl.Name = "ContactGridPanelControl"
        ContactGridPanelControl.Size = New Size(678, 207)
        ContactGridPanelControl.TabIndex = 1
        ' 
        ' ContactsGridControl
        ' 
        ContactsGridControl.Dock = DockStyle.Fill
        ContactsGridControl.Location = New Point(2, 2)
        ContactsGridControl.MainView = ContactsGridView
        ContactsGridControl.MenuManager = RibbonControl
        ContactsGridControl.Name = "ContactsGridControl"
        ContactsGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {RepositoryItemLookUpEdit1})
        ContactsGridControl.Size = New Size(645, 203)
        ContactsGridControl.TabIndex = 6
        ContactsGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {ContactsGridView})
        ' 
        ' ContactsGridView
        ' 
        ContactsGridView.ActiveFilterEnabled = False
        ContactsGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {ContactNameGridColumn, ContactPositionGridColumn, ContactEmailGridColumn, ContactPhoneGridColumn, ContactExtensionGridColumn, ContactIsWhoDecidesGridColumn})
        ContactsGridView.GridControl = ContactsGridControl
        ContactsGridView.Name = "ContactsGridView"
        ContactsGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
        ContactsGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
        ContactsGridView.OptionsBehavior.Editable = False
        ContactsGridView.OptionsCustomization.AllowFilter = False
        ContactsGridView.OptionsCustomization.AllowGroup = False
        ContactsGridView.OptionsCustomization.AllowSort = False
        ContactsGridView.OptionsMenu.EnableGroupPanelMenu = False
        ContactsGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        ContactsGridView.OptionsView.ShowGroupPanel = False
        ' 
        ' ContactNameGridColumn
        ' 
        ContactNameGridColumn.Caption = "Nombre"
        ContactNameGridColumn.FieldName = "Nombre"
        ContactNameGridColumn.Name = "ContactNameGridColumn"
        ContactNameGridColumn.Visible = True
        ContactNameGridColumn.VisibleIndex = 0
        ' 
        ' ContactPositionGridColumn
        ' 
        ContactPositionGridColumn.Caption = "Puesto"
        ContactPositionGridColumn.FieldName = "Puesto"
        ContactPositionGridColumn.Name = "ContactPositionGridColumn"
        ContactPositionGridColumn.Visible = True
        ContactPositionGridColumn.VisibleIndex = 1
        ' 
        ' ContactEmailGridColumn
        ' 
        ContactEmailGridColumn.Caption = "Email"
        ContactEmailGridColumn.FieldName = "Email"
        ContactEmailGridColumn.Name = "ContactEmailGridColumn"
        ContactEmailGridColumn.Visible = True
        ContactEmailGridColumn.VisibleIndex = 2
        ' 
        ' ContactPhoneGridColumn
        ' 
        ContactPhoneGridColumn.Caption = "Teléfono"
        ContactPhoneGridColumn.FieldName = "Telefono"
        ContactPhoneGridColumn.Name = "ContactPhoneGridColumn"
        ContactPhoneGridColumn.Visible = True
        ContactPhoneGridColumn.VisibleIndex = 3
        ' 
        ' ContactExtensionGridColumn
        ' 
        ContactExtensionGridColumn.Caption = "Extensión"
        ContactExtensionGridColumn.FieldName = "Extension"
        ContactExtensionGridColumn.Name = "ContactExtensionGridColumn"
        ContactExtensionGridColumn.Visible = True
        ContactExtensionGridColumn.VisibleIndex = 4
        ' 
        ' ContactIsWhoDecidesGridColumn
        ' 
        ContactIsWhoDecidesGridColumn.Caption = "¿Es quien decide?"
        ContactIsWhoDecidesGridColumn.FieldName = "EsQuienDecide"
        ContactIsWhoDecidesGridColumn.Name = "ContactIsWhoDecidesGridColumn"
        ContactIsWhoDecidesGridColumn.Visible = True
        ContactIsWhoDecidesGridColumn.VisibleIndex = 5
        ' 
        ' RepositoryItemLookUpEdit1
        ' 
        RepositoryItemLookUpEdit1.AllowFocused = False
        RepositoryItemLookUpEdit1.AutoHeight = False
        RepositoryItemLookUpEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        RepositoryItemLookUpEdit1.DisplayMember = "Event"
        RepositoryItemLookUpEdit1.Name = "RepositoryItemLookUpEdit1"
        RepositoryItemLookUpEdit1.ValueMember = "Id"
        ' 
        ' ContactPrincipalControlToolStrip
        ' 
        ContactPrincipalControlToolStrip.Dock = DockStyle.Right
        ContactPrincipalControlToolStrip.GripStyle = ToolStripGripStyle.Hidden
        ContactPrincipalControlToolStrip.ImageScalingSize = New Size(24, 24)
        ContactPrincipalControlToolStrip.Items.AddRange(New ToolStripItem() {tsbAddContact, tsbEditContact, tsbDeleteContact})
        ContactPrincipalControlToolStrip.Location = New Point(647, 2)
        ContactPrincipalControlToolStrip.Name = "ContactPrincipalControlToolStrip"
        ContactPrincipalControlToolStrip.Size = New Size(29, 203)
        ContactPrincipalControlToolStrip.TabIndex = 4
        ContactPrincipalControlToolStrip.Text = "ToolStrip1"
        ' 
        ' tsbAddContact
        ' 
        tsbAddContact.DisplayStyle = ToolStripItemDisplayStyle.Image
        tsbAddContact.Image = CType(resources.GetObject("tsbAddContact.Image"), Image)
        tsbAddContact.ImageTransparentColor = Color.Magenta
        tsbAddContact.Name = "tsbAddContact"
        tsbAddContact.Size = New Size(26, 28)
        tsbAddContact.Text = "Agregar"
        ' 
        ' tsbEditContact
        ' 
        tsbEditContact.DisplayStyle = ToolStripItemDisplayStyle.Image
        tsbEditContact.Image = CType(resources.GetObject("tsbEditContact.Image"), Image)
        tsbEditContact.ImageTransparentColor = Color.Magenta
        tsbEditContact.Name = "tsbEditContact"
        tsbEditContact.Size = New Size(26, 28)
        tsbEditContact.Text = "Editar"
        ' 
        ' tsbDeleteContact
        ' 
        tsbDeleteContact.DisplayStyle = ToolStripItemDisplayStyle.Image
        tsbDeleteContact.Image = CType(resources.GetObject("tsbDeleteContact.Image"), Image)
        tsbDeleteContact.ImageTransparentColor = Color.Magenta
        tsbDeleteContact.Name = "tsbDeleteContact"
        tsbDeleteContact.Size = New Size(26, 28)
        tsbDeleteContact.Text = "Borrar"
        ' 
        ' DatosFiscalesXtraTabPage
        ' 
        DatosFiscalesXtraTabPage.AutoScroll = True
        DatosFiscalesXtraTabPage.Controls.Add(DatosFiscalesLayoutControl)
        DatosFiscalesXtraTabPage.Name = "DatosFiscalesXtraTabPage"
        DatosFiscalesXtraTabPage.Size = New Size(532, 210)
        DatosFiscalesXtraTabPage.Text = "Datos fiscales"
        DatosFiscalesXtraTabPage.Tooltip = "Datos fiscales de la empresa"
        ' 
        ' DatosFiscalesLayoutControl
        ' 
        DatosFiscalesLayoutControl.Controls.Add(RazonSocialTextEdit)
        DatosFiscalesLayoutControl.Controls.Add(CodigoPostalFiscalTextEdit)
        DatosFiscalesLayoutControl.Controls.Add(EstadoFiscalLookUpEdit)
        DatosFiscalesLayoutControl.Controls.Add(CalleTextEdit)
        DatosFiscalesLayoutControl.Controls.Add(PaisFiscalTextEdit)
        DatosFiscalesLayoutControl.Controls.Add(NoExteriorTextEdit)
        DatosFiscalesLayoutControl.Controls.Add(NoInteriorTextEdit)
        DatosFiscalesLayoutControl.Controls.Add(ReferenciaTextEdit)
        DatosFiscalesLayoutControl.Controls.Add(ColoniaFiscalTextEdit)
        DatosFiscalesLayoutControl.Controls.Add(LocalidadTextEdit)
        DatosFiscalesLayoutControl.Controls.Add(MunicipioTextEdit)
        DatosFiscalesLayoutControl.Dock = DockStyle.Fill
        DatosFiscalesLayoutControl.Location = New Point(0, 0)
        DatosFiscalesLayoutControl.Name = "DatosFiscalesLayoutControl"
        DatosFiscalesLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        DatosFiscalesLayoutControl.Root = LayoutControlGroup4
        DatosFiscalesLayoutControl.Size = New Size(532, 210)
        DatosFiscalesLayoutControl.TabIndex = 29
        DatosFiscalesLayoutControl.Text = "LayoutControl1"
        ' 
        ' RazonSocialTextEdit
        ' 
        RazonSocialTextEdit.Location = New Point(84, 12)
        RazonSocialTextEdit.MenuManager = RibbonControl
        RazonSocialTextEdit.Name = "RazonSocialTextEdit"
        RazonSocialTextEdit.Properties.MaxLength = 150
        RazonSocialTextEdit.Size = New Size(273, 20)
        RazonSocialTextEdit.StyleController = DatosFiscalesLayoutControl
        RazonSocialTextEdit.TabIndex = 1
        ' 
        ' CodigoPostalFiscalTextEdit
        ' 
        CodigoPostalFiscalTextEdit.Location = New Point(433, 108)
        CodigoPostalFiscalTextEdit.MenuManager = RibbonControl
        CodigoPostalFiscalTextEdit.Name = "CodigoPostalFiscalTextEdit"
        CodigoPostalFiscalTextEdit.Size = New Size(87, 20)
        CodigoPostalFiscalTextEdit.StyleController = DatosFiscalesLayoutControl
        CodigoPostalFiscalTextEdit.TabIndex = 11
        ' 
        ' EstadoFiscalLookUpEdit
        ' 
        EstadoFiscalLookUpEdit.Location = New Point(84, 108)
        EstadoFiscalLookUpEdit.MenuManager = RibbonControl
        EstadoFiscalLookUpEdit.Name = "EstadoFiscalLookUpEdit"
        EstadoFiscalLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFit
        EstadoFiscalLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        EstadoFiscalLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("cve_enc", "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("estado", "Estado")})
        EstadoFiscalLookUpEdit.Properties.NullText = "Selecciona el estado"
        EstadoFiscalLookUpEdit.Size = New Size(99, 20)
        EstadoFiscalLookUpEdit.StyleController = DatosFiscalesLayoutControl
        EstadoFiscalLookUpEdit.TabIndex = 9
        ' 
        ' CalleTextEdit
        ' 
        CalleTextEdit.Location = New Point(84, 36)
        CalleTextEdit.MenuManager = RibbonControl
        CalleTextEdit.Name = "CalleTextEdit"
        CalleTextEdit.Properties.MaxLength = 150
        CalleTextEdit.Size = New Size(273, 20)
        CalleTextEdit.StyleController = DatosFiscalesLayoutControl
        CalleTextEdit.TabIndex = 2
        ' 
        ' PaisFiscalTextEdit
        ' 
        PaisFiscalTextEdit.Location = New Point(259, 108)
        PaisFiscalTextEdit.MenuManager = RibbonControl
        PaisFiscalTextEdit.Name = "PaisFiscalTextEdit"
        PaisFiscalTextEdit.Properties.MaxLength = 50
        PaisFiscalTextEdit.Size = New Size(98, 20)
        PaisFiscalTextEdit.StyleController = DatosFiscalesLayoutControl
        PaisFiscalTextEdit.TabIndex = 10
        ' 
        ' NoExteriorTextEdit
        ' 
        NoExteriorTextEdit.Location = New Point(84, 60)
        NoExteriorTextEdit.MenuManager = RibbonControl
        NoExteriorTextEdit.Name = "NoExteriorTextEdit"
        NoExteriorTextEdit.Properties.MaxLength = 50
        NoExteriorTextEdit.Size = New Size(99, 20)
        NoExteriorTextEdit.StyleController = DatosFiscalesLayoutControl
        NoExteriorTextEdit.TabIndex = 3
        ' 
        ' NoInteriorTextEdit
        ' 
        NoInteriorTextEdit.Location = New Point(259, 60)
        NoInteriorTextEdit.MenuManager = RibbonControl
        NoInteriorTextEdit.Name = "NoInteriorTextEdit"
        NoInteriorTextEdit.Properties.MaxLength = 50
        NoInteriorTextEdit.Size = New Size(98, 20)
        NoInteriorTextEdit.StyleController = DatosFiscalesLayoutControl
        NoInteriorTextEdit.TabIndex = 4
        ' 
        ' ReferenciaTextEdit
        ' 
        ReferenciaTextEdit.Location = New Point(433, 60)
        ReferenciaTextEdit.MenuManager = RibbonControl
        ReferenciaTextEdit.Name = "ReferenciaTextEdit"
        ReferenciaTextEdit.Properties.MaxLength = 50
        ReferenciaTextEdit.Size = New Size(87, 20)
        ReferenciaTextEdit.StyleController = DatosFiscalesLayoutControl
        ReferenciaTextEdit.TabIndex = 5
        ' 
        ' ColoniaFiscalTextEdit
        ' 
        ColoniaFiscalTextEdit.Location = New Point(84, 84)
        ColoniaFiscalTextEdit.MenuManager = RibbonControl
        ColoniaFiscalTextEdit.Name = "ColoniaFiscalTextEdit"
        ColoniaFiscalTextEdit.Properties.MaxLength = 100
        ColoniaFiscalTextEdit.Size = New Size(99, 20)
        ColoniaFiscalTextEdit.StyleController = DatosFiscalesLayoutControl
        ColoniaFiscalTextEdit.TabIndex = 6
        ' 
        ' LocalidadTextEdit
        ' 
        LocalidadTextEdit.Location = New Point(259, 84)
        LocalidadTextEdit.MenuManager = RibbonControl
        LocalidadTextEdit.Name = "LocalidadTextEdit"
        LocalidadTextEdit.Properties.MaxLength = 50
        LocalidadTextEdit.Size = New Size(98, 20)
        LocalidadTextEdit.StyleController = DatosFiscalesLayoutControl
        LocalidadTextEdit.TabIndex = 7
        ' 
        ' MunicipioTextEdit
        ' 
        MunicipioTextEdit.Location = New Point(433, 84)
        MunicipioTextEdit.MenuManager = RibbonControl
        MunicipioTextEdit.Name = "MunicipioTextEdit"
        MunicipioTextEdit.Properties.MaxLength = 50
        MunicipioTextEdit.Size = New Size(87, 20)
        MunicipioTextEdit.StyleController = DatosFiscalesLayoutControl
        MunicipioTextEdit.TabIndex = 8
        ' 
        ' LayoutControlGroup4
        ' 
        LayoutControlGroup4.CustomizationFormText = "LayoutControlGroup4"
        LayoutControlGroup4.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.True
        LayoutControlGroup4.GroupBordersVisible = False
        LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {NoExteriorLayoutControlItem, NoInteriorLayoutControlItem, CalleLayoutControlItem, RazonSocialLayoutControlItem, PaisFiscalLayoutControlItem, EstadoFiscalLayoutControlItem, EmptySpaceItem1, ReferenciaLayoutControlItem, MunicipioLayoutControlItem, LocalidadLayoutControlItem, ColoniaFiscalLayoutControlItem, CodigoPostalFiscalLayoutControlItem})
        LayoutControlGroup4.Name = "LayoutControlGroup4"
        LayoutControlGroup4.Size = New Size(532, 210)
        LayoutControlGroup4.TextVisible = False
        ' 
        ' NoExteriorLayoutControlItem
        ' 
        NoExteriorLayoutControlItem.Control = NoExteriorTextEdit
        NoExteriorLayoutControlItem.CustomizationFormText = "No. Exterior:"
        NoExteriorLayoutControlItem.Location = New Point(0, 48)
        NoExteriorLayoutControlItem.Name = "NoExteriorLayoutControlItem"
        NoExteriorLayoutControlItem.Size = New Size(175, 24)
        NoExteriorLayoutControlItem.Text = "No. Exterior:"
        NoExteriorLayoutControlItem.TextSize = New Size(69, 13)
        ' 
        ' NoInteriorLayoutControlItem
        ' 
        NoInteriorLayoutControlItem.Control = NoInteriorTextEdit
        NoInteriorLayoutControlItem.CustomizationFormText = "No. Interior:"
        NoInteriorLayoutControlItem.Location = New Point(175, 48)
        NoInteriorLayoutControlItem.Name = "NoInteriorLayoutControlItem"
        NoInteriorLayoutControlItem.Size = New Size(174, 24)
        NoInteriorLayoutControlItem.Text = "No. Interior:"
        NoInteriorLayoutControlItem.TextSize = New Size(69, 13)
        ' 
        ' CalleLayoutControlItem
        ' 
        CalleLayoutControlItem.Control = CalleTextEdit
        CalleLayoutControlItem.CustomizationFormText = "Calle:"
        CalleLayoutControlItem.Location = New Point(0, 24)
        CalleLayoutControlItem.Name = "CalleLayoutControlItem"
        CalleLayoutControlItem.Size = New Size(349, 24)
        CalleLayoutControlItem.Text = "Calle:"
        CalleLayoutControlItem.TextSize = New Size(69, 13)
        ' 
        ' RazonSocialLayoutControlItem
        ' 
        RazonSocialLayoutControlItem.Control = RazonSocialTextEdit
        RazonSocialLayoutControlItem.CustomizationFormText = "Razon Social:"
        RazonSocialLayoutControlItem.Location = New Point(0, 0)
        RazonSocialLayoutControlItem.Name = "RazonSocialLayoutControlItem"
        RazonSocialLayoutControlItem.Size = New Size(349, 24)
        RazonSocialLayoutControlItem.Text = "Razon Social:"
        RazonSocialLayoutControlItem.TextSize = New Size(69, 13)
        ' 
        ' PaisFiscalLayoutControlItem
        ' 
        PaisFiscalLayoutControlItem.Control = PaisFiscalTextEdit
        PaisFiscalLayoutControlItem.CustomizationFormText = "Pais:"
        PaisFiscalLayoutControlItem.Location = New Point(175, 96)
        PaisFiscalLayoutControlItem.Name = "PaisFiscalLayoutControlItem"
        PaisFiscalLayoutControlItem.Size = New Size(174, 94)
        PaisFiscalLayoutControlItem.Text = "Pais:"
        PaisFiscalLayoutControlItem.TextSize = New Size(69, 13)
        ' 
        ' EstadoFiscalLayoutControlItem
        ' 
        EstadoFiscalLayoutControlItem.Control = EstadoFiscalLookUpEdit
        EstadoFiscalLayoutControlItem.CustomizationFormText = "LayoutControlItem2"
        EstadoFiscalLayoutControlItem.Location = New Point(0, 96)
        EstadoFiscalLayoutControlItem.Name = "EstadoFiscalLayoutControlItem"
        EstadoFiscalLayoutControlItem.Size = New Size(175, 94)
        EstadoFiscalLayoutControlItem.Text = "Estado:"
        EstadoFiscalLayoutControlItem.TextSize = New Size(69, 13)
        ' 
        ' EmptySpaceItem1
        ' 
        EmptySpaceItem1.AllowHotTrack = False
        EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        EmptySpaceItem1.Location = New Point(349, 0)
        EmptySpaceItem1.Name = "EmptySpaceItem1"
        EmptySpaceItem1.Size = New Size(163, 48)
        EmptySpaceItem1.TextSize = New Size(0, 0)
        ' 
        ' ReferenciaLayoutControlItem
        ' 
        ReferenciaLayoutControlItem.Control = ReferenciaTextEdit
        ReferenciaLayoutControlItem.CustomizationFormText = "Referencia:"
        ReferenciaLayoutControlItem.Location = New Point(349, 48)
        ReferenciaLayoutControlItem.Name = "ReferenciaLayoutControlItem"
        ReferenciaLayoutControlItem.Size = New Size(163, 24)
        ReferenciaLayoutControlItem.Text = "Referencia:"
        ReferenciaLayoutControlItem.TextSize = New Size(69, 13)
        ' 
        ' MunicipioLayoutControlItem
        ' 
        MunicipioLayoutControlItem.Control = MunicipioTextEdit
        MunicipioLayoutControlItem.CustomizationFormText = "Municipio:"
        MunicipioLayoutControlItem.Location = New Point(349, 72)
        MunicipioLayoutControlItem.Name = "MunicipioLayoutControlItem"
        MunicipioLayoutControlItem.Size = New Size(163, 24)
        MunicipioLayoutControlItem.Text = "Municipio:"
        MunicipioLayoutControlItem.TextSize = New Size(69, 13)
        ' 
        ' LocalidadLayoutControlItem
        ' 
        LocalidadLayoutControlItem.Control = LocalidadTextEdit
        LocalidadLayoutControlItem.CustomizationFormText = "Localidad:"
        LocalidadLayoutControlItem.Location = New Point(175, 72)
        LocalidadLayoutControlItem.Name = "LocalidadLayoutControlItem"
        LocalidadLayoutControlItem.Size = New Size(174, 24)
        LocalidadLayoutControlItem.Text = "Localidad:"
        LocalidadLayoutControlItem.TextSize = New Size(69, 13)
        ' 
        ' ColoniaFiscalLayoutControlItem
        ' 
        ColoniaFiscalLayoutControlItem.Control = ColoniaFiscalTextEdit
        ColoniaFiscalLayoutControlItem.CustomizationFormText = "Colonia:"
        ColoniaFiscalLayoutControlItem.Location = New Point(0, 72)
        ColoniaFiscalLayoutControlItem.Name = "ColoniaFiscalLayoutControlItem"
        ColoniaFiscalLayoutControlItem.Size = New Size(175, 24)
        ColoniaFiscalLayoutControlItem.Text = "Colonia:"
        ColoniaFiscalLayoutControlItem.TextSize = New Size(69, 13)
        ' 
        ' CodigoPostalFiscalLayoutControlItem
        ' 
        CodigoPostalFiscalLayoutControlItem.Control = CodigoPostalFiscalTextEdit
        CodigoPostalFiscalLayoutControlItem.CustomizationFormText = "LayoutControlItem2"
        CodigoPostalFiscalLayoutControlItem.Location = New Point(349, 96)
        CodigoPostalFiscalLayoutControlItem.Name = "CodigoPostalFiscalLayoutControlItem"
        CodigoPostalFiscalLayoutControlItem.Size = New Size(163, 94)
        CodigoPostalFiscalLayoutControlItem.Text = "Codigo Postal:"
        CodigoPostalFiscalLayoutControlItem.TextSize = New Size(69, 13)
        ' 
        ' ExpedienteXtraTabPage
        ' 
        ExpedienteXtraTabPage.AutoScroll = True
        ExpedienteXtraTabPage.Controls.Add(AditionalInfoLayoutControl)
        ExpedienteXtraTabPage.Name = "ExpedienteXtraTabPage"
        ExpedienteXtraTabPage.Size = New Size(532, 210)
        ExpedienteXtraTabPage.Text = "Informacion Adicional"
        ExpedienteXtraTabPage.Tooltip = "Informacion adicional del cliente"
        ' 
        ' AditionalInfoLayoutControl
        ' 
        AditionalInfoLayoutControl.Controls.Add(TarifaTextEdit)
        AditionalInfoLayoutControl.Controls.Add(CompetenciaTextEdit)
        AditionalInfoLayoutControl.Controls.Add(TipoMovimientoLookUpEdit)
        AditionalInfoLayoutControl.Controls.Add(ConocemosTodosContactosCheckEdit)
        AditionalInfoLayoutControl.Controls.Add(NoFolletosTextEdit)
        AditionalInfoLayoutControl.Controls.Add(FaltaParaHospedarTextEdit)
        AditionalInfoLayoutControl.Controls.Add(EnviarKitBanquetesCheckEdit)
        AditionalInfoLayoutControl.Controls.Add(VecesalMesTextEdit)
        AditionalInfoLayoutControl.Controls.Add(VecesalAnioTextEdit)
        AditionalInfoLayoutControl.Controls.Add(PersonasTextEdit)
        AditionalInfoLayoutControl.Controls.Add(HanUsadoSalonesCheckEdit)
        AditionalInfoLayoutControl.Controls.Add(RentanSalonesCheckEdit)
        AditionalInfoLayoutControl.Controls.Add(EnviarFolletosCheckEdit)
        AditionalInfoLayoutControl.Controls.Add(TarifasActualizadasCheckEdit)
        AditionalInfoLayoutControl.Controls.Add(SehanHospedadoCheckEdit)
        AditionalInfoLayoutControl.Controls.Add(NochesEstanciaTextEdit)
        AditionalInfoLayoutControl.Controls.Add(CtosNochealMesTextEdit)
        AditionalInfoLayoutControl.Dock = DockStyle.Fill
        AditionalInfoLayoutControl.Location = New Point(0, 0)
        AditionalInfoLayoutControl.Name = "AditionalInfoLayoutControl"
        AditionalInfoLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        AditionalInfoLayoutControl.Root = LayoutControlGroup5
        AditionalInfoLayoutControl.Size = New Size(532, 210)
        AditionalInfoLayoutControl.TabIndex = 40
        AditionalInfoLayoutControl.Text = "LayoutControl1"
        ' 
        ' TarifaTextEdit
        ' 
        TarifaTextEdit.Location = New Point(161, 204)
        TarifaTextEdit.MenuManager = RibbonControl
        TarifaTextEdit.Name = "TarifaTextEdit"
        TarifaTextEdit.Size = New Size(488, 20)
        TarifaTextEdit.StyleController = AditionalInfoLayoutControl
        TarifaTextEdit.TabIndex = 16
        ' 
        ' CompetenciaTextEdit
        ' 
        CompetenciaTextEdit.Location = New Point(161, 180)
        CompetenciaTextEdit.MenuManager = RibbonControl
        CompetenciaTextEdit.Name = "CompetenciaTextEdit"
        CompetenciaTextEdit.Properties.AutoHeight = False
        CompetenciaTextEdit.Size = New Size(488, 20)
        CompetenciaTextEdit.StyleController = AditionalInfoLayoutControl
        CompetenciaTextEdit.TabIndex = 15
        ' 
        ' TipoMovimientoLookUpEdit
        ' 
        TipoMovimientoLookUpEdit.Location = New Point(161, 12)
        TipoMovimientoLookUpEdit.MenuManager = RibbonControl
        TipoMovimientoLookUpEdit.Name = "TipoMovimientoLookUpEdit"
        TipoMovimientoLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        TipoMovimientoLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        TipoMovimientoLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("cve_enc", "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("tipomovimiento", "Tipo de Movimiento")})
        TipoMovimientoLookUpEdit.Properties.NullText = "Selecciona el tipo de movimiento"
        TipoMovimientoLookUpEdit.Size = New Size(88, 20)
        TipoMovimientoLookUpEdit.StyleController = AditionalInfoLayoutControl
        TipoMovimientoLookUpEdit.TabIndex = 0
        ' 
        ' ConocemosTodosContactosCheckEdit
        ' 
        ConocemosTodosContactosCheckEdit.Location = New Point(258, 156)
        ConocemosTodosContactosCheckEdit.MenuManager = RibbonControl
        ConocemosTodosContactosCheckEdit.Name = "ConocemosTodosContactosCheckEdit"
        ConocemosTodosContactosCheckEdit.Properties.Caption = "Conocemos todos los contactos que enviar hospedaje?"
        ConocemosTodosContactosCheckEdit.Size = New Size(391, 19)
        ConocemosTodosContactosCheckEdit.StyleController = AditionalInfoLayoutControl
        ConocemosTodosContactosCheckEdit.TabIndex = 13
        ' 
        ' NoFolletosTextEdit
        ' 
        NoFolletosTextEdit.Location = New Point(560, 60)
        NoFolletosTextEdit.MenuManager = RibbonControl
        NoFolletosTextEdit.Name = "NoFolletosTextEdit"
        NoFolletosTextEdit.Size = New Size(89, 20)
        NoFolletosTextEdit.StyleController = AditionalInfoLayoutControl
        NoFolletosTextEdit.TabIndex = 6
        ' 
        ' FaltaParaHospedarTextEdit
        ' 
        FaltaParaHospedarTextEdit.Location = New Point(161, 156)
        FaltaParaHospedarTextEdit.MenuManager = RibbonControl
        FaltaParaHospedarTextEdit.Name = "FaltaParaHospedarTextEdit"
        FaltaParaHospedarTextEdit.Properties.MaxLength = 200
        FaltaParaHospedarTextEdit.Size = New Size(93, 20)
        FaltaParaHospedarTextEdit.StyleController = AditionalInfoLayoutControl
        FaltaParaHospedarTextEdit.TabIndex = 14
        ' 
        ' EnviarKitBanquetesCheckEdit
        ' 
        EnviarKitBanquetesCheckEdit.Location = New Point(255, 132)
        EnviarKitBanquetesCheckEdit.MenuManager = RibbonControl
        EnviarKitBanquetesCheckEdit.Name = "EnviarKitBanquetesCheckEdit"
        EnviarKitBanquetesCheckEdit.Properties.Caption = "Enviar kit banquetes?"
        EnviarKitBanquetesCheckEdit.Size = New Size(394, 19)
        EnviarKitBanquetesCheckEdit.StyleController = AditionalInfoLayoutControl
        EnviarKitBanquetesCheckEdit.TabIndex = 12
        ' 
        ' VecesalMesTextEdit
        ' 
        VecesalMesTextEdit.Location = New Point(161, 60)
        VecesalMesTextEdit.MenuManager = RibbonControl
        VecesalMesTextEdit.Name = "VecesalMesTextEdit"
        VecesalMesTextEdit.Size = New Size(88, 20)
        VecesalMesTextEdit.StyleController = AditionalInfoLayoutControl
        VecesalMesTextEdit.TabIndex = 4
        ' 
        ' VecesalAnioTextEdit
        ' 
        VecesalAnioTextEdit.Location = New Point(161, 36)
        VecesalAnioTextEdit.MenuManager = RibbonControl
        VecesalAnioTextEdit.Name = "VecesalAnioTextEdit"
        VecesalAnioTextEdit.Size = New Size(88, 20)
        VecesalAnioTextEdit.StyleController = AditionalInfoLayoutControl
        VecesalAnioTextEdit.TabIndex = 2
        ' 
        ' PersonasTextEdit
        ' 
        PersonasTextEdit.Location = New Point(161, 84)
        PersonasTextEdit.MenuManager = RibbonControl
        PersonasTextEdit.Name = "PersonasTextEdit"
        PersonasTextEdit.Size = New Size(88, 20)
        PersonasTextEdit.StyleController = AditionalInfoLayoutControl
        PersonasTextEdit.TabIndex = 7
        ' 
        ' HanUsadoSalonesCheckEdit
        ' 
        HanUsadoSalonesCheckEdit.Location = New Point(253, 108)
        HanUsadoSalonesCheckEdit.MenuManager = RibbonControl
        HanUsadoSalonesCheckEdit.Name = "HanUsadoSalonesCheckEdit"
        HanUsadoSalonesCheckEdit.Properties.Caption = "Han usado salones?"
        HanUsadoSalonesCheckEdit.Size = New Size(396, 19)
        HanUsadoSalonesCheckEdit.StyleController = AditionalInfoLayoutControl
        HanUsadoSalonesCheckEdit.TabIndex = 10
        ' 
        ' RentanSalonesCheckEdit
        ' 
        RentanSalonesCheckEdit.Location = New Point(253, 84)
        RentanSalonesCheckEdit.MenuManager = RibbonControl
        RentanSalonesCheckEdit.Name = "RentanSalonesCheckEdit"
        RentanSalonesCheckEdit.Properties.Caption = "Rentan salones?"
        RentanSalonesCheckEdit.Size = New Size(396, 19)
        RentanSalonesCheckEdit.StyleController = AditionalInfoLayoutControl
        RentanSalonesCheckEdit.TabIndex = 8
        ' 
        ' EnviarFolletosCheckEdit
        ' 
        EnviarFolletosCheckEdit.Location = New Point(253, 60)
        EnviarFolletosCheckEdit.MenuManager = RibbonControl
        EnviarFolletosCheckEdit.Name = "EnviarFolletosCheckEdit"
        EnviarFolletosCheckEdit.Properties.Caption = "Desea enviar folletos?"
        EnviarFolletosCheckEdit.Size = New Size(154, 19)
        EnviarFolletosCheckEdit.StyleController = AditionalInfoLayoutControl
        EnviarFolletosCheckEdit.TabIndex = 5
        ' 
        ' TarifasActualizadasCheckEdit
        ' 
        TarifasActualizadasCheckEdit.Location = New Point(253, 36)
        TarifasActualizadasCheckEdit.MenuManager = RibbonControl
        TarifasActualizadasCheckEdit.Name = "TarifasActualizadasCheckEdit"
        TarifasActualizadasCheckEdit.Properties.Caption = "Tarifas actualizadas?"
        TarifasActualizadasCheckEdit.Size = New Size(396, 19)
        TarifasActualizadasCheckEdit.StyleController = AditionalInfoLayoutControl
        TarifasActualizadasCheckEdit.TabIndex = 3
        ' 
        ' SehanHospedadoCheckEdit
        ' 
        SehanHospedadoCheckEdit.Location = New Point(253, 12)
        SehanHospedadoCheckEdit.MenuManager = RibbonControl
        SehanHospedadoCheckEdit.Name = "SehanHospedadoCheckEdit"
        SehanHospedadoCheckEdit.Properties.Caption = "Se han hospedado?"
        SehanHospedadoCheckEdit.Size = New Size(396, 19)
        SehanHospedadoCheckEdit.StyleController = AditionalInfoLayoutControl
        SehanHospedadoCheckEdit.TabIndex = 1
        ' 
        ' NochesEstanciaTextEdit
        ' 
        NochesEstanciaTextEdit.Location = New Point(161, 108)
        NochesEstanciaTextEdit.MenuManager = RibbonControl
        NochesEstanciaTextEdit.Name = "NochesEstanciaTextEdit"
        NochesEstanciaTextEdit.Size = New Size(88, 20)
        NochesEstanciaTextEdit.StyleController = AditionalInfoLayoutControl
        NochesEstanciaTextEdit.TabIndex = 9
        ' 
        ' CtosNochealMesTextEdit
        ' 
        CtosNochealMesTextEdit.Location = New Point(161, 132)
        CtosNochealMesTextEdit.MenuManager = RibbonControl
        CtosNochealMesTextEdit.Name = "CtosNochealMesTextEdit"
        CtosNochealMesTextEdit.Size = New Size(90, 20)
        CtosNochealMesTextEdit.StyleController = AditionalInfoLayoutControl
        CtosNochealMesTextEdit.TabIndex = 11
        ' 
        ' LayoutControlGroup5
        ' 
        LayoutControlGroup5.CustomizationFormText = "LayoutControlGroup5"
        LayoutControlGroup5.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.True
        LayoutControlGroup5.GroupBordersVisible = False
        LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {TipoMovtoLayoutControlItem, VecesAnioLayoutControlItem, VecesMesLayoutControlItem, PersonasLayoutControlItem, NochesEstanciaPromLayoutControlItem, LayoutControlItem2, LayoutControlItem3, LayoutControlItem4, LayoutControlItem5, LayoutControlItem6, LayoutControlItem7, LayoutControlItem8, NoFolletosLayoutControlItem, LayoutControlItem9, CuartosNocheMesLayoutControlItem, LayoutControlItem10, Tarifa})
        LayoutControlGroup5.Name = "LayoutControlGroup5"
        LayoutControlGroup5.Size = New Size(661, 236)
        LayoutControlGroup5.TextVisible = False
        ' 
        ' TipoMovtoLayoutControlItem
        ' 
        TipoMovtoLayoutControlItem.Control = TipoMovimientoLookUpEdit
        TipoMovtoLayoutControlItem.CustomizationFormText = "Tipo de Movimiento:"
        TipoMovtoLayoutControlItem.Location = New Point(0, 0)
        TipoMovtoLayoutControlItem.Name = "TipoMovtoLayoutControlItem"
        TipoMovtoLayoutControlItem.Size = New Size(241, 24)
        TipoMovtoLayoutControlItem.Text = "Tipo de Movimiento:"
        TipoMovtoLayoutControlItem.TextSize = New Size(146, 13)
        ' 
        ' VecesAnioLayoutControlItem
        ' 
        VecesAnioLayoutControlItem.Control = VecesalAnioTextEdit
        VecesAnioLayoutControlItem.CustomizationFormText = "Veces al año:"
        VecesAnioLayoutControlItem.Location = New Point(0, 24)
        VecesAnioLayoutControlItem.Name = "VecesAnioLayoutControlItem"
        VecesAnioLayoutControlItem.Size = New Size(241, 24)
        VecesAnioLayoutControlItem.Text = "Veces al año:"
        VecesAnioLayoutControlItem.TextSize = New Size(146, 13)
        ' 
        ' VecesMesLayoutControlItem
        ' 
        VecesMesLayoutControlItem.Control = VecesalMesTextEdit
        VecesMesLayoutControlItem.CustomizationFormText = "Veces al Mes:"
        VecesMesLayoutControlItem.Location = New Point(0, 48)
        VecesMesLayoutControlItem.Name = "VecesMesLayoutControlItem"
        VecesMesLayoutControlItem.Size = New Size(241, 24)
        VecesMesLayoutControlItem.Text = "Veces al Mes:"
        VecesMesLayoutControlItem.TextSize = New Size(146, 13)
        ' 
        ' PersonasLayoutControlItem
        ' 
        PersonasLayoutControlItem.Control = PersonasTextEdit
        PersonasLayoutControlItem.CustomizationFormText = "Personas:"
        PersonasLayoutControlItem.Location = New Point(0, 72)
        PersonasLayoutControlItem.Name = "PersonasLayoutControlItem"
        PersonasLayoutControlItem.Size = New Size(241, 24)
        PersonasLayoutControlItem.Text = "Personas:"
        PersonasLayoutControlItem.TextSize = New Size(146, 13)
        ' 
        ' NochesEstanciaPromLayoutControlItem
        ' 
        NochesEstanciaPromLayoutControlItem.Control = NochesEstanciaTextEdit
        NochesEstanciaPromLayoutControlItem.CustomizationFormText = "Noches estancia prom:"
        NochesEstanciaPromLayoutControlItem.Location = New Point(0, 96)
        NochesEstanciaPromLayoutControlItem.Name = "NochesEstanciaPromLayoutControlItem"
        NochesEstanciaPromLayoutControlItem.Size = New Size(241, 24)
        NochesEstanciaPromLayoutControlItem.Text = "Noches estancia prom:"
        NochesEstanciaPromLayoutControlItem.TextSize = New Size(146, 13)
        ' 
        ' LayoutControlItem2
        ' 
        LayoutControlItem2.Control = FaltaParaHospedarTextEdit
        LayoutControlItem2.CustomizationFormText = "Que falta para hospedar aqui?"
        LayoutControlItem2.Location = New Point(0, 144)
        LayoutControlItem2.Name = "LayoutControlItem2"
        LayoutControlItem2.Size = New Size(246, 24)
        LayoutControlItem2.Text = "Que falta para hospedar aqui?"
        LayoutControlItem2.TextSize = New Size(146, 13)
        ' 
        ' LayoutControlItem3
        ' 
        LayoutControlItem3.Control = SehanHospedadoCheckEdit
        LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        LayoutControlItem3.Location = New Point(241, 0)
        LayoutControlItem3.Name = "LayoutControlItem3"
        LayoutControlItem3.Size = New Size(400, 24)
        LayoutControlItem3.TextSize = New Size(0, 0)
        LayoutControlItem3.TextVisible = False
        ' 
        ' LayoutControlItem4
        ' 
        LayoutControlItem4.Control = TarifasActualizadasCheckEdit
        LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        LayoutControlItem4.Location = New Point(241, 24)
        LayoutControlItem4.Name = "LayoutControlItem4"
        LayoutControlItem4.Size = New Size(400, 24)
        LayoutControlItem4.TextSize = New Size(0, 0)
        LayoutControlItem4.TextVisible = False
        ' 
        ' LayoutControlItem5
        ' 
        LayoutControlItem5.Control = EnviarFolletosCheckEdit
        LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        LayoutControlItem5.Location = New Point(241, 48)
        LayoutControlItem5.Name = "LayoutControlItem5"
        LayoutControlItem5.Size = New Size(158, 24)
        LayoutControlItem5.TextSize = New Size(0, 0)
        LayoutControlItem5.TextVisible = False
        ' 
        ' LayoutControlItem6
        ' 
        LayoutControlItem6.Control = RentanSalonesCheckEdit
        LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        LayoutControlItem6.Location = New Point(241, 72)
        LayoutControlItem6.Name = "LayoutControlItem6"
        LayoutControlItem6.Size = New Size(400, 24)
        LayoutControlItem6.TextSize = New Size(0, 0)
        LayoutControlItem6.TextVisible = False
        ' 
        ' LayoutControlItem7
        ' 
        LayoutControlItem7.Control = HanUsadoSalonesCheckEdit
        LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        LayoutControlItem7.Location = New Point(241, 96)
        LayoutControlItem7.Name = "LayoutControlItem7"
        LayoutControlItem7.Size = New Size(400, 24)
        LayoutControlItem7.TextSize = New Size(0, 0)
        LayoutControlItem7.TextVisible = False
        ' 
        ' LayoutControlItem8
        ' 
        LayoutControlItem8.Control = EnviarKitBanquetesCheckEdit
        LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        LayoutControlItem8.Location = New Point(243, 120)
        LayoutControlItem8.Name = "LayoutControlItem8"
        LayoutControlItem8.Size = New Size(398, 24)
        LayoutControlItem8.TextSize = New Size(0, 0)
        LayoutControlItem8.TextVisible = False
        ' 
        ' NoFolletosLayoutControlItem
        ' 
        NoFolletosLayoutControlItem.Control = NoFolletosTextEdit
        NoFolletosLayoutControlItem.CustomizationFormText = "No Folletos:"
        NoFolletosLayoutControlItem.Location = New Point(399, 48)
        NoFolletosLayoutControlItem.Name = "NoFolletosLayoutControlItem"
        NoFolletosLayoutControlItem.Size = New Size(242, 24)
        NoFolletosLayoutControlItem.Text = "No Folletos:"
        NoFolletosLayoutControlItem.TextSize = New Size(146, 13)
        ' 
        ' LayoutControlItem9
        ' 
        LayoutControlItem9.Control = ConocemosTodosContactosCheckEdit
        LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        LayoutControlItem9.Location = New Point(246, 144)
        LayoutControlItem9.Name = "LayoutControlItem9"
        LayoutControlItem9.Size = New Size(395, 24)
        LayoutControlItem9.TextSize = New Size(0, 0)
        LayoutControlItem9.TextVisible = False
        ' 
        ' CuartosNocheMesLayoutControlItem
        ' 
        CuartosNocheMesLayoutControlItem.Control = CtosNochealMesTextEdit
        CuartosNocheMesLayoutControlItem.CustomizationFormText = "Cuartos Noche al Mes:"
        CuartosNocheMesLayoutControlItem.Location = New Point(0, 120)
        CuartosNocheMesLayoutControlItem.Name = "CuartosNocheMesLayoutControlItem"
        CuartosNocheMesLayoutControlItem.Size = New Size(243, 24)
        CuartosNocheMesLayoutControlItem.Text = "Cuartos Noche al Mes:"
        CuartosNocheMesLayoutControlItem.TextSize = New Size(146, 13)
        ' 
        ' LayoutControlItem10
        ' 
        LayoutControlItem10.Control = CompetenciaTextEdit
        LayoutControlItem10.CustomizationFormText = "Competencia"
        LayoutControlItem10.Location = New Point(0, 168)
        LayoutControlItem10.MaxSize = New Size(641, 24)
        LayoutControlItem10.MinSize = New Size(641, 24)
        LayoutControlItem10.Name = "LayoutControlItem10"
        LayoutControlItem10.Size = New Size(641, 24)
        LayoutControlItem10.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        LayoutControlItem10.Text = "Competencia"
        LayoutControlItem10.TextSize = New Size(146, 13)
        ' 
        ' Tarifa
        ' 
        Tarifa.Control = TarifaTextEdit
        Tarifa.CustomizationFormText = "Tarifa"
        Tarifa.Location = New Point(0, 192)
        Tarifa.Name = "Tarifa"
        Tarifa.Size = New Size(641, 24)
        Tarifa.TextSize = New Size(146, 13)
        ' 
        ' RecorridosXtraTabPage
        ' 
        RecorridosXtraTabPage.Controls.Add(QuienAtendioLookUpEdit)
        RecorridosXtraTabPage.Controls.Add(QuienAtendioLabelControl)
        RecorridosXtraTabPage.Controls.Add(CuandoVinoDateEdit)
        RecorridosXtraTabPage.Controls.Add(CuandoVinoLabelControl)
        RecorridosXtraTabPage.Controls.Add(PuestoQuienVinoTextEdit)
        RecorridosXtraTabPage.Controls.Add(PuestoQuienVinoLabelControl)
        RecorridosXtraTabPage.Controls.Add(QuienVinoTextEdit)
        RecorridosXtraTabPage.Controls.Add(QuienVinoLabelControl)
        RecorridosXtraTabPage.Controls.Add(VinieronRecorridoCheckEdit)
        RecorridosXtraTabPage.Name = "RecorridosXtraTabPage"
        RecorridosXtraTabPage.Size = New Size(532, 210)
        RecorridosXtraTabPage.Text = "Recorridos"
        RecorridosXtraTabPage.Tooltip = "Recorridos realizados"
        ' 
        ' QuienAtendioLookUpEdit
        ' 
        QuienAtendioLookUpEdit.Location = New Point(122, 118)
        QuienAtendioLookUpEdit.MenuManager = RibbonControl
        QuienAtendioLookUpEdit.Name = "QuienAtendioLookUpEdit"
        QuienAtendioLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFit
        QuienAtendioLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        QuienAtendioLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("tabpass_id", "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("nombrepw", "Nombre")})
        QuienAtendioLookUpEdit.Properties.NullText = "Selecciona el ejecutivo que atendió"
        QuienAtendioLookUpEdit.Size = New Size(145, 20)
        QuienAtendioLookUpEdit.TabIndex = 4
        ' 
        ' QuienAtendioLabelControl
        ' 
        QuienAtendioLabelControl.Location = New Point(41, 121)
        QuienAtendioLabelControl.Name = "QuienAtendioLabelControl"
        QuienAtendioLabelControl.Size = New Size(71, 13)
        QuienAtendioLabelControl.TabIndex = 24
        QuienAtendioLabelControl.Text = "Quien atendió:"
        ' 
        ' CuandoVinoDateEdit
        ' 
        CuandoVinoDateEdit.EditValue = Nothing
        CuandoVinoDateEdit.Location = New Point(122, 92)
        CuandoVinoDateEdit.MenuManager = RibbonControl
        CuandoVinoDateEdit.Name = "CuandoVinoDateEdit"
        CuandoVinoDateEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        CuandoVinoDateEdit.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        CuandoVinoDateEdit.Size = New Size(145, 20)
        CuandoVinoDateEdit.TabIndex = 3
        ' 
        ' CuandoVinoLabelControl
        ' 
        CuandoVinoLabelControl.Location = New Point(50, 95)
        CuandoVinoLabelControl.Name = "CuandoVinoLabelControl"
        CuandoVinoLabelControl.Size = New Size(64, 13)
        CuandoVinoLabelControl.TabIndex = 22
        CuandoVinoLabelControl.Text = "Cuando vino:"
        ' 
        ' PuestoQuienVinoTextEdit
        ' 
        PuestoQuienVinoTextEdit.Location = New Point(122, 66)
        PuestoQuienVinoTextEdit.MenuManager = RibbonControl
        PuestoQuienVinoTextEdit.Name = "PuestoQuienVinoTextEdit"
        PuestoQuienVinoTextEdit.Properties.MaxLength = 100
        PuestoQuienVinoTextEdit.Size = New Size(145, 20)
        PuestoQuienVinoTextEdit.TabIndex = 2
        ' 
        ' PuestoQuienVinoLabelControl
        ' 
        PuestoQuienVinoLabelControl.Location = New Point(77, 69)
        PuestoQuienVinoLabelControl.Name = "PuestoQuienVinoLabelControl"
        PuestoQuienVinoLabelControl.Size = New Size(37, 13)
        PuestoQuienVinoLabelControl.TabIndex = 20
        PuestoQuienVinoLabelControl.Text = "Puesto:"
        ' 
        ' QuienVinoTextEdit
        ' 
        QuienVinoTextEdit.Location = New Point(122, 40)
        QuienVinoTextEdit.MenuManager = RibbonControl
        QuienVinoTextEdit.Name = "QuienVinoTextEdit"
        QuienVinoTextEdit.Properties.MaxLength = 100
        QuienVinoTextEdit.Size = New Size(145, 20)
        QuienVinoTextEdit.TabIndex = 1
        ' 
        ' QuienVinoLabelControl
        ' 
        QuienVinoLabelControl.Location = New Point(8, 43)
        QuienVinoLabelControl.Name = "QuienVinoLabelControl"
        QuienVinoLabelControl.Size = New Size(108, 13)
        QuienVinoLabelControl.TabIndex = 18
        QuienVinoLabelControl.Text = "Nombre de quien vino:"
        ' 
        ' VinieronRecorridoCheckEdit
        ' 
        VinieronRecorridoCheckEdit.Location = New Point(120, 16)
        VinieronRecorridoCheckEdit.MenuManager = RibbonControl
        VinieronRecorridoCheckEdit.Name = "VinieronRecorridoCheckEdit"
        VinieronRecorridoCheckEdit.Properties.Caption = "Vinieron a recorrido?"
        VinieronRecorridoCheckEdit.Size = New Size(123, 19)
        VinieronRecorridoCheckEdit.TabIndex = 0
        ' 
        ' BeneficioValleLookUpEdit
        ' 
        BeneficioValleLookUpEdit.Location = New Point(123, 258)
        BeneficioValleLookUpEdit.MenuManager = RibbonControl
        BeneficioValleLookUpEdit.Name = "BeneficioValleLookUpEdit"
        BeneficioValleLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        BeneficioValleLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        BeneficioValleLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("clave", "Clave"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("descripcion", "Descripción")})
        BeneficioValleLookUpEdit.Properties.NullText = "[Selecciona el beneficio]"
        BeneficioValleLookUpEdit.Size = New Size(88, 20)
        BeneficioValleLookUpEdit.StyleController = CoordinadoraLayoutControl
        BeneficioValleLookUpEdit.TabIndex = 31
        ' 
        ' CoordinadoraLayoutControl
        ' 
        CoordinadoraLayoutControl.Controls.Add(ParentCompanyLookUpEdit)
        CoordinadoraLayoutControl.Controls.Add(ClaveTextEdit)
        CoordinadoraLayoutControl.Controls.Add(TipoComboBoxEdit)
        CoordinadoraLayoutControl.Controls.Add(RFCTextEdit)
        CoordinadoraLayoutControl.Controls.Add(GiroLookUpEdit)
        CoordinadoraLayoutControl.Controls.Add(BeneficioValleLookUpEdit)
        CoordinadoraLayoutControl.Controls.Add(EjecutivaLookUpEdit)
        CoordinadoraLayoutControl.Controls.Add(BeneficioCentroLookUpEdit)
        CoordinadoraLayoutControl.Controls.Add(ConvenioCentroLookUpEdit)
        CoordinadoraLayoutControl.Controls.Add(ConvenioValleLookUpEdit)
        CoordinadoraLayoutControl.Dock = DockStyle.Right
        CoordinadoraLayoutControl.Location = New Point(689, 0)
        CoordinadoraLayoutControl.Name = "CoordinadoraLayoutControl"
        CoordinadoraLayoutControl.OptionsView.UseDefaultDragAndDropRendering = False
        CoordinadoraLayoutControl.Root = LayoutControlGroup2
        CoordinadoraLayoutControl.Size = New Size(235, 418)
        CoordinadoraLayoutControl.TabIndex = 1
        CoordinadoraLayoutControl.Text = "LayoutControl1"
        ' 
        ' ParentCompanyLookUpEdit
        ' 
        ParentCompanyLookUpEdit.Location = New Point(123, 42)
        ParentCompanyLookUpEdit.MenuManager = RibbonControl
        ParentCompanyLookUpEdit.Name = "ParentCompanyLookUpEdit"
        ParentCompanyLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        ParentCompanyLookUpEdit.Size = New Size(88, 20)
        ParentCompanyLookUpEdit.StyleController = CoordinadoraLayoutControl
        ParentCompanyLookUpEdit.TabIndex = 32
        ' 
        ' ClaveTextEdit
        ' 
        ClaveTextEdit.Location = New Point(123, 66)
        ClaveTextEdit.Name = "ClaveTextEdit"
        ClaveTextEdit.Properties.CharacterCasing = CharacterCasing.Upper
        ClaveTextEdit.Properties.MaxLength = 4
        ClaveTextEdit.Properties.ReadOnly = True
        ClaveTextEdit.Size = New Size(88, 20)
        ClaveTextEdit.StyleController = CoordinadoraLayoutControl
        ClaveTextEdit.TabIndex = 22
        ' 
        ' TipoComboBoxEdit
        ' 
        TipoComboBoxEdit.Location = New Point(123, 90)
        TipoComboBoxEdit.Name = "TipoComboBoxEdit"
        TipoComboBoxEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        TipoComboBoxEdit.Properties.Items.AddRange(New Object() {"Nacional", "Extranjera"})
        TipoComboBoxEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        TipoComboBoxEdit.Size = New Size(88, 20)
        TipoComboBoxEdit.StyleController = CoordinadoraLayoutControl
        ToolTipTitleItem1.Text = "Tipo de empresa"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Indica si la empresa es nacional o extranjera."
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "RalleNia"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        TipoComboBoxEdit.SuperTip = SuperToolTip1
        TipoComboBoxEdit.TabIndex = 22
        ' 
        ' RFCTextEdit
        ' 
        RFCTextEdit.Location = New Point(123, 114)
        RFCTextEdit.MenuManager = RibbonControl
        RFCTextEdit.Name = "RFCTextEdit"
        RFCTextEdit.Properties.MaxLength = 50
        RFCTextEdit.Size = New Size(88, 20)
        RFCTextEdit.StyleController = CoordinadoraLayoutControl
        RFCTextEdit.TabIndex = 0
        ' 
        ' GiroLookUpEdit
        ' 
        GiroLookUpEdit.Location = New Point(123, 138)
        GiroLookUpEdit.MenuManager = RibbonControl
        GiroLookUpEdit.Name = "GiroLookUpEdit"
        GiroLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        GiroLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("num_doc", "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CoreBusiness", "Giro")})
        GiroLookUpEdit.Properties.NullText = "Selecciona el giro"
        GiroLookUpEdit.Size = New Size(88, 20)
        GiroLookUpEdit.StyleController = CoordinadoraLayoutControl
        GiroLookUpEdit.TabIndex = 1
        ' 
        ' EjecutivaLookUpEdit
        ' 
        EjecutivaLookUpEdit.Location = New Point(123, 162)
        EjecutivaLookUpEdit.MenuManager = RibbonControl
        EjecutivaLookUpEdit.Name = "EjecutivaLookUpEdit"
        EjecutivaLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        EjecutivaLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        EjecutivaLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("tabpass_id", "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("nombrepw", "Nombre")})
        EjecutivaLookUpEdit.Properties.NullText = "Selecciona la ejecutiva"
        EjecutivaLookUpEdit.Size = New Size(88, 20)
        EjecutivaLookUpEdit.StyleController = CoordinadoraLayoutControl
        EjecutivaLookUpEdit.TabIndex = 2
        ' 
        ' BeneficioCentroLookUpEdit
        ' 
        BeneficioCentroLookUpEdit.Location = New Point(123, 210)
        BeneficioCentroLookUpEdit.MenuManager = RibbonControl
        BeneficioCentroLookUpEdit.Name = "BeneficioCentroLookUpEdit"
        BeneficioCentroLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        BeneficioCentroLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        BeneficioCentroLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("clave", "Clave"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("descripcion", "Descripción")})
        BeneficioCentroLookUpEdit.Properties.NullText = "[Selecciona el beneficio]"
        BeneficioCentroLookUpEdit.Size = New Size(88, 20)
        BeneficioCentroLookUpEdit.StyleController = CoordinadoraLayoutControl
        BeneficioCentroLookUpEdit.TabIndex = 29
        ' 
        ' ConvenioCentroLookUpEdit
        ' 
        ConvenioCentroLookUpEdit.Location = New Point(123, 186)
        ConvenioCentroLookUpEdit.MenuManager = RibbonControl
        ConvenioCentroLookUpEdit.Name = "ConvenioCentroLookUpEdit"
        ConvenioCentroLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        ConvenioCentroLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        ConvenioCentroLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("segmento", "Segmento"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("descripcion", "Descripcion")})
        ConvenioCentroLookUpEdit.Properties.NullText = "[Selecciona el convenio]"
        ConvenioCentroLookUpEdit.Size = New Size(88, 20)
        ConvenioCentroLookUpEdit.StyleController = CoordinadoraLayoutControl
        ConvenioCentroLookUpEdit.TabIndex = 23
        ' 
        ' ConvenioValleLookUpEdit
        ' 
        ConvenioValleLookUpEdit.Location = New Point(123, 234)
        ConvenioValleLookUpEdit.MenuManager = RibbonControl
        ConvenioValleLookUpEdit.Name = "ConvenioValleLookUpEdit"
        ConvenioValleLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        ConvenioValleLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        ConvenioValleLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("segmento", "Segmento"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("descripcion", "Descripcion")})
        ConvenioValleLookUpEdit.Properties.NullText = "[Selecciona el convenio]"
        ConvenioValleLookUpEdit.Size = New Size(88, 20)
        ConvenioValleLookUpEdit.StyleController = CoordinadoraLayoutControl
        ConvenioValleLookUpEdit.TabIndex = 25
        ' 
        ' LayoutControlGroup2
        ' 
        LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.True
        LayoutControlGroup2.GroupBordersVisible = False
        LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {CoordinadoraLayoutControlGroup})
        LayoutControlGroup2.Name = "LayoutControlGroup2"
        LayoutControlGroup2.Size = New Size(235, 418)
        LayoutControlGroup2.TextVisible = False
        ' 
        ' CoordinadoraLayoutControlGroup
        ' 
        CoordinadoraLayoutControlGroup.CustomizationFormText = "Coordinadora"
        CoordinadoraLayoutControlGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {ClaveLayoutControlItem, TipoLayoutControlItem, RFCLayoutControlItem, GiroLayoutControlItem, EjecutivaLayoutControlItem, ConvenioCentroLayoutControlItem, BeneficioCentroLayoutControlItem, ConvenioValleLayoutControlItem, BeneficioValleLayoutControlItem, ParentCompanyLayoutControlItem})
        CoordinadoraLayoutControlGroup.Location = New Point(0, 0)
        CoordinadoraLayoutControlGroup.Name = "CoordinadoraLayoutControlGroup"
        CoordinadoraLayoutControlGroup.Size = New Size(215, 398)
        CoordinadoraLayoutControlGroup.Text = "Coordinadora"
        ' 
        ' ClaveLayoutControlItem
        ' 
        ClaveLayoutControlItem.AppearanceItemCaption.Font = New Font("Tahoma", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ClaveLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        ClaveLayoutControlItem.Control = ClaveTextEdit
        ClaveLayoutControlItem.CustomizationFormText = "Clave:"
        ClaveLayoutControlItem.Location = New Point(0, 24)
        ClaveLayoutControlItem.Name = "ClaveLayoutControlItem"
        ClaveLayoutControlItem.Size = New Size(191, 24)
        ClaveLayoutControlItem.Text = "Clave:"
        ClaveLayoutControlItem.TextSize = New Size(96, 13)
        ' 
        ' TipoLayoutControlItem
        ' 
        TipoLayoutControlItem.AppearanceItemCaption.Font = New Font("Tahoma", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        TipoLayoutControlItem.AppearanceItemCaption.ForeColor = Color.Red
        TipoLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        TipoLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        TipoLayoutControlItem.Control = TipoComboBoxEdit
        TipoLayoutControlItem.CustomizationFormText = "Tipo:"
        TipoLayoutControlItem.Location = New Point(0, 48)
        TipoLayoutControlItem.Name = "TipoLayoutControlItem"
        TipoLayoutControlItem.Size = New Size(191, 24)
        TipoLayoutControlItem.Text = "Tipo:"
        TipoLayoutControlItem.TextSize = New Size(96, 13)
        ' 
        ' RFCLayoutControlItem
        ' 
        RFCLayoutControlItem.Control = RFCTextEdit
        RFCLayoutControlItem.CustomizationFormText = "RFC:"
        RFCLayoutControlItem.Location = New Point(0, 72)
        RFCLayoutControlItem.Name = "RFCLayoutControlItem"
        RFCLayoutControlItem.Size = New Size(191, 24)
        RFCLayoutControlItem.Text = "RFC:"
        RFCLayoutControlItem.TextSize = New Size(96, 13)
        ' 
        ' GiroLayoutControlItem
        ' 
        GiroLayoutControlItem.AppearanceItemCaption.Font = New Font("Tahoma", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        GiroLayoutControlItem.AppearanceItemCaption.ForeColor = Color.Red
        GiroLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        GiroLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        GiroLayoutControlItem.Control = GiroLookUpEdit
        GiroLayoutControlItem.CustomizationFormText = "Giro:"
        GiroLayoutControlItem.Location = New Point(0, 96)
        GiroLayoutControlItem.Name = "GiroLayoutControlItem"
        GiroLayoutControlItem.Size = New Size(191, 24)
        GiroLayoutControlItem.Text = "Giro:"
        GiroLayoutControlItem.TextSize = New Size(96, 13)
        ' 
        ' EjecutivaLayoutControlItem
        ' 
        EjecutivaLayoutControlItem.AppearanceItemCaption.Font = New Font("Tahoma", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        EjecutivaLayoutControlItem.AppearanceItemCaption.ForeColor = Color.Red
        EjecutivaLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        EjecutivaLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        EjecutivaLayoutControlItem.Control = EjecutivaLookUpEdit
        EjecutivaLayoutControlItem.CustomizationFormText = "Ejecutiva:"
        EjecutivaLayoutControlItem.Location = New Point(0, 120)
        EjecutivaLayoutControlItem.Name = "EjecutivaLayoutControlItem"
        EjecutivaLayoutControlItem.Size = New Size(191, 24)
        EjecutivaLayoutControlItem.Text = "Ejecutiva:"
        EjecutivaLayoutControlItem.TextSize = New Size(96, 13)
        ' 
        ' ConvenioCentroLayoutControlItem
        ' 
        ConvenioCentroLayoutControlItem.AppearanceItemCaption.Font = New Font("Tahoma", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        ConvenioCentroLayoutControlItem.AppearanceItemCaption.ForeColor = Color.Red
        ConvenioCentroLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        ConvenioCentroLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        ConvenioCentroLayoutControlItem.Control = ConvenioCentroLookUpEdit
        ConvenioCentroLayoutControlItem.CustomizationFormText = "Convenio Centro:"
        ConvenioCentroLayoutControlItem.Location = New Point(0, 144)
        ConvenioCentroLayoutControlItem.Name = "ConvenioCentroLayoutControlItem"
        ConvenioCentroLayoutControlItem.Size = New Size(191, 24)
        ConvenioCentroLayoutControlItem.Text = "Convenio Centro:"
        ConvenioCentroLayoutControlItem.TextSize = New Size(96, 13)
        ' 
        ' BeneficioCentroLayoutControlItem
        ' 
        BeneficioCentroLayoutControlItem.Control = BeneficioCentroLookUpEdit
        BeneficioCentroLayoutControlItem.CustomizationFormText = "Beneficio Centro:"
        BeneficioCentroLayoutControlItem.Location = New Point(0, 168)
        BeneficioCentroLayoutControlItem.Name = "BeneficioCentroLayoutControlItem"
        BeneficioCentroLayoutControlItem.Size = New Size(191, 24)
        BeneficioCentroLayoutControlItem.Text = "Beneficio Centro:"
        BeneficioCentroLayoutControlItem.TextSize = New Size(96, 13)
        ' 
        ' ConvenioValleLayoutControlItem
        ' 
        ConvenioValleLayoutControlItem.AppearanceItemCaption.Font = New Font("Tahoma", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        ConvenioValleLayoutControlItem.AppearanceItemCaption.ForeColor = Color.Red
        ConvenioValleLayoutControlItem.AppearanceItemCaption.Options.UseFont = True
        ConvenioValleLayoutControlItem.AppearanceItemCaption.Options.UseForeColor = True
        ConvenioValleLayoutControlItem.Control = ConvenioValleLookUpEdit
        ConvenioValleLayoutControlItem.CustomizationFormText = "Convenio Valle:"
        ConvenioValleLayoutControlItem.Location = New Point(0, 192)
        ConvenioValleLayoutControlItem.Name = "ConvenioValleLayoutControlItem"
        ConvenioValleLayoutControlItem.Size = New Size(191, 24)
        ConvenioValleLayoutControlItem.Text = "Convenio Valle:"
        ConvenioValleLayoutControlItem.TextSize = New Size(96, 13)
        ' 
        ' BeneficioValleLayoutControlItem
        ' 
        BeneficioValleLayoutControlItem.Control = BeneficioValleLookUpEdit
        BeneficioValleLayoutControlItem.CustomizationFormText = "Beneficio Valle:"
        BeneficioValleLayoutControlItem.Location = New Point(0, 216)
        BeneficioValleLayoutControlItem.Name = "BeneficioValleLayoutControlItem"
        BeneficioValleLayoutControlItem.Size = New Size(191, 140)
        BeneficioValleLayoutControlItem.Text = "Beneficio Valle:"
        BeneficioValleLayoutControlItem.TextSize = New Size(96, 13)
        ' 
        ' ParentCompanyLayoutControlItem
        ' 
        ParentCompanyLayoutControlItem.Control = ParentCompanyLookUpEdit
        ParentCompanyLayoutControlItem.CustomizationFormText = "ParentCompanyLayoutControlItem"
        ParentCompanyLayoutControlItem.Location = New Point(0, 0)
        ParentCompanyLayoutControlItem.Name = "ParentCompanyLayoutControlItem"
        ParentCompanyLayoutControlItem.Size = New Size(191, 24)
        ParentCompanyLayoutControlItem.Text = "Empresa padre:"
        ParentCompanyLayoutControlItem.TextSize = New Size(96, 13)
        ' 
        ' LargeImageCollection
        ' 
        LargeImageCollection.ImageSize = New Size(32, 32)
        LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        LargeImageCollection.Images.SetKeyName(0, "Save_copy.gif")
        LargeImageCollection.Images.SetKeyName(1, "Call.png")
        LargeImageCollection.Images.SetKeyName(2, "date_32_hot.png")
        LargeImageCollection.Images.SetKeyName(3, "CallHistoryC.png")
        LargeImageCollection.Images.SetKeyName(4, "SendLetter.png")
        ' 
        ' GeneralRibbonPage
        ' 
        GeneralRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {GeneralRibbonPageGroup, FollowUpRibbonPageGroup, EmailRibbonPageGroup})
        GeneralRibbonPage.Name = "GeneralRibbonPage"
        GeneralRibbonPage.Text = "General"
        ' 
        ' GeneralRibbonPageGroup
        ' 
        GeneralRibbonPageGroup.ItemLinks.Add(SaveBarButtonItem)
        GeneralRibbonPageGroup.Name = "GeneralRibbonPageGroup"
        GeneralRibbonPageGroup.Text = "General"
        ' 
        ' SaveBarButtonItem
        ' 
        SaveBarButtonItem.Caption = "Guardar"
        SaveBarButtonItem.Description = "Guarda los datos de la empresa actual."
        SaveBarButtonItem.Id = 6
        SaveBarButtonItem.ImageOptions.LargeImageIndex = 0
        SaveBarButtonItem.Name = "SaveBarButtonItem"
        ToolTipTitleItem3.Text = "Guardar la empresa"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Guarda los datos capturados en la pantalla a la base de datos de empresas."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "RalleNia"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem2)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        SaveBarButtonItem.SuperTip = SuperToolTip2
        ' 
        ' FollowUpRibbonPageGroup
        ' 
        FollowUpRibbonPageGroup.ItemLinks.Add(RegFollowUpBarButtonItem)
        FollowUpRibbonPageGroup.ItemLinks.Add(AppointmentBarButtonItem)
        FollowUpRibbonPageGroup.ItemLinks.Add(CallHistoryBarButtonItem)
        FollowUpRibbonPageGroup.Name = "FollowUpRibbonPageGroup"
        FollowUpRibbonPageGroup.Text = "Seguimiento"
        ' 
        ' RegFollowUpBarButtonItem
        ' 
        RegFollowUpBarButtonItem.Caption = "Registrar"
        RegFollowUpBarButtonItem.Description = "Registrar un seguimiento realizado a esta empresa."
        RegFollowUpBarButtonItem.Id = 7
        RegFollowUpBarButtonItem.ImageOptions.LargeImageIndex = 1
        RegFollowUpBarButtonItem.Name = "RegFollowUpBarButtonItem"
        ToolTipTitleItem5.Text = "Registrar una llamada"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Mediante esta opción usted podrá registrar una llamada que le ha realizado a e" &
    "ste cliente."
        ToolTipTitleItem6.LeftIndent = 6
        ToolTipTitleItem6.Text = "RalleNia"
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        RegFollowUpBarButtonItem.SuperTip = SuperToolTip3
        ' 
        ' AppointmentBarButtonItem
        ' 
        AppointmentBarButtonItem.Caption = "Calendarizar"
        AppointmentBarButtonItem.Description = "Calendarizar un seguimiento a esta empresa."
        AppointmentBarButtonItem.Id = 8
        AppointmentBarButtonItem.ImageOptions.LargeImageIndex = 2
        AppointmentBarButtonItem.Name = "AppointmentBarButtonItem"
        ToolTipTitleItem7.Text = "Calendarizar una cita."
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Mediante esta opción usted podrá calendarizar una cita a esta empresa."
        ToolTipTitleItem8.LeftIndent = 6
        ToolTipTitleItem8.Text = "RalleNia"
        SuperToolTip4.Items.Add(ToolTipTitleItem7)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip4.Items.Add(ToolTipTitleItem8)
        AppointmentBarButtonItem.SuperTip = SuperToolTip4
        ' 
        ' CallHistoryBarButtonItem
        ' 
        CallHistoryBarButtonItem.Caption = "Historial"
        CallHistoryBarButtonItem.Id = 9
        CallHistoryBarButtonItem.ImageOptions.LargeImageIndex = 3
        CallHistoryBarButtonItem.Name = "CallHistoryBarButtonItem"
        ToolTipTitleItem9.Text = "Historial de seguimientos."
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Mediante esta opción usted podrá consultar el historial de seguimientos realizad" &
    "os a esta empresa."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "RalleNia"
        SuperToolTip5.Items.Add(ToolTipTitleItem9)
        SuperToolTip5.Items.Add(ToolTipItem5)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem5)
        SuperToolTip5.Items.Add(ToolTipTitleItem10)
        CallHistoryBarButtonItem.SuperTip = SuperToolTip5
        ' 
        ' EmailRibbonPageGroup
        ' 
        EmailRibbonPageGroup.ItemLinks.Add(SendRateLetterBarButtonItem)
        EmailRibbonPageGroup.ItemLinks.Add(SendAgreementBarButtonItem)
        EmailRibbonPageGroup.ItemLinks.Add(SendCveReservasBarButtonItem)
        EmailRibbonPageGroup.ItemLinks.Add(SendMail)
        EmailRibbonPageGroup.Name = "EmailRibbonPageGroup"
        EmailRibbonPageGroup.Text = "Correo"
        ' 
        ' SendRateLetterBarButtonItem
        ' 
        SendRateLetterBarButtonItem.Caption = "Enviar Tarifa"
        SendRateLetterBarButtonItem.Description = "Enviar a la empresa la carta tarifa"
        SendRateLetterBarButtonItem.Id = 11
        SendRateLetterBarButtonItem.ImageOptions.LargeImageIndex = 4
        SendRateLetterBarButtonItem.Name = "SendRateLetterBarButtonItem"
        ToolTipTitleItem11.Text = "Enviar Carta Tarifa"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Enviar un email a los contactos con los datos de la tarifa asignada a la empresa" &
    " y sus beneficios."
        ToolTipTitleItem12.LeftIndent = 6
        ToolTipTitleItem12.Text = "RalleNia"
        SuperToolTip6.Items.Add(ToolTipTitleItem11)
        SuperToolTip6.Items.Add(ToolTipItem6)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem6)
        SuperToolTip6.Items.Add(ToolTipTitleItem12)
        SendRateLetterBarButtonItem.SuperTip = SuperToolTip6
        ' 
        ' SendAgreementBarButtonItem
        ' 
        SendAgreementBarButtonItem.Caption = "Enviar Convenio"
        SendAgreementBarButtonItem.Id = 12
        SendAgreementBarButtonItem.ImageOptions.LargeImageIndex = 4
        SendAgreementBarButtonItem.Name = "SendAgreementBarButtonItem"
        ToolTipTitleItem13.Text = "Enviar Carta Convenio"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Enviar un correo electronico a los contactos de la empresa con el documento del " &
    "convenio asignado a la empresa y sus beneficios."
        ToolTipTitleItem14.LeftIndent = 6
        ToolTipTitleItem14.Text = "RalleNia"
        SuperToolTip7.Items.Add(ToolTipTitleItem13)
        SuperToolTip7.Items.Add(ToolTipItem7)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem7)
        SuperToolTip7.Items.Add(ToolTipTitleItem14)
        SendAgreementBarButtonItem.SuperTip = SuperToolTip7
        ' 
        ' SendCveReservasBarButtonItem
        ' 
        SendCveReservasBarButtonItem.Caption = "Enviar Cve Reservas"
        SendCveReservasBarButtonItem.Id = 13
        SendCveReservasBarButtonItem.ImageOptions.LargeImageIndex = 4
        SendCveReservasBarButtonItem.Name = "SendCveReservasBarButtonItem"
        ' 
        ' SendMail
        ' 
        SendMail.Caption = "Enviar Correo"
        SendMail.Id = 16
        SendMail.ImageOptions.LargeImageIndex = 4
        SendMail.Name = "SendMail"
        ' 
        ' PopupMenu1
        ' 
        PopupMenu1.ItemLinks.Add(SaveBarButtonItem)
        PopupMenu1.ItemLinks.Add(BarSubItem1)
        PopupMenu1.ItemLinks.Add(BarSubItem2)
        PopupMenu1.Name = "PopupMenu1"
        PopupMenu1.Ribbon = RibbonControl
        ' 
        ' BarSubItem1
        ' 
        BarSubItem1.Caption = "Seguimiento"
        BarSubItem1.Id = 10
        BarSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(RegFollowUpBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(AppointmentBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(CallHistoryBarButtonItem)})
        BarSubItem1.Name = "BarSubItem1"
        ' 
        ' BarSubItem2
        ' 
        BarSubItem2.Caption = "Envio de Correos"
        BarSubItem2.Id = 14
        BarSubItem2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(SendRateLetterBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(SendAgreementBarButtonItem), New DevExpress.XtraBars.LinkPersistInfo(SendCveReservasBarButtonItem)})
        BarSubItem2.Name = "BarSubItem2"
        ' 
        ' SplitterControl2
        ' 
        SplitterControl2.Dock = DockStyle.Right
        SplitterControl2.Location = New Point(684, 0)
        SplitterControl2.Name = "SplitterControl2"
        SplitterControl2.Size = New Size(5, 418)
        SplitterControl2.TabIndex = 2
        SplitterControl2.TabStop = False
        ' 
        ' LayoutControlItem11
        ' 
        LayoutControlItem11.Control = CompetenciaTextEdit
        LayoutControlItem11.CustomizationFormText = "Competencia"
        LayoutControlItem11.Location = New Point(0, 168)
        LayoutControlItem11.Name = "LayoutControlItem10"
        LayoutControlItem11.Size = New Size(246, 24)
        LayoutControlItem11.Text = "Competencia"
        LayoutControlItem11.TextSize = New Size(146, 13)
        ' 
        ' EmptySpaceItem2
        ' 
        EmptySpaceItem2.AllowHotTrack = False
        EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        EmptySpaceItem2.Location = New Point(0, 216)
        EmptySpaceItem2.Name = "EmptySpaceItem2"
        EmptySpaceItem2.Size = New Size(641, 10)
        EmptySpaceItem2.TextSize = New Size(0, 0)
        ' 
        ' xCRC150510
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        ClientSize = New Size(924, 579)
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        Name = "xCRC150510"
        Text = "SEGUIMIENTO A EMPRESA"
        WindowState = FormWindowState.Maximized
        CType(RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        ClientPanel.ResumeLayout(False)
        CType(GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(MainSplitContainerControl, System.ComponentModel.ISupportInitialize).EndInit()
        MainSplitContainerControl.ResumeLayout(False)
        CType(GeneralLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        GeneralLayoutControl.ResumeLayout(False)
        CType(NombreComercialTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(CodigoPostalTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(CalleyNumeroTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(EmailTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(FaxTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ColoniaTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(EstadoLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(CiudadTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PaisTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(TelefonoTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NombreComercialLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(CalleyNumeroLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ColoniaLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(CiudadLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(EstadoLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PaisLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(TelefonoLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(CodigoPostalLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(EmailLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(FaxLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(AdditionalXtraTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        AdditionalXtraTabControl.ResumeLayout(False)
        ContactsXtraTabPage.ResumeLayout(False)
        CType(ContactEditPanelControl, System.ComponentModel.ISupportInitialize).EndInit()
        ContactEditPanelControl.ResumeLayout(False)
        ContactEditPanelControl.PerformLayout()
        CType(ContactLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        ContactLayoutControl.ResumeLayout(False)
        CType(ContactNameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ContactFaxExtensionTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(IsWhoDecidesCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ContactPositionTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ContactExtensionTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ContactEmailTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ContactPhoneTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ContactFaxTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ContactNameLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ContactPositionLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ContactEmailLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ContactPhoneLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ContactFaxLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ContactPhoneExtensionLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ContactFaxExtensionLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        ContactEditorToolStrip.ResumeLayout(False)
        ContactEditorToolStrip.PerformLayout()
        CType(ContactGridPanelControl, System.ComponentModel.ISupportInitialize).EndInit()
        ContactGridPanelControl.ResumeLayout(False)
        ContactGridPanelControl.PerformLayout()
        CType(ContactsGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ContactsGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        ContactPrincipalControlToolStrip.ResumeLayout(False)
        ContactPrincipalControlToolStrip.PerformLayout()
        DatosFiscalesXtraTabPage.ResumeLayout(False)
        CType(DatosFiscalesLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        DatosFiscalesLayoutControl.ResumeLayout(False)
        CType(RazonSocialTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(CodigoPostalFiscalTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(EstadoFiscalLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(CalleTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PaisFiscalTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NoExteriorTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NoInteriorTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ReferenciaTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ColoniaFiscalTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LocalidadTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(MunicipioTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NoExteriorLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NoInteriorLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(CalleLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RazonSocialLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PaisFiscalLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(EstadoFiscalLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ReferenciaLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(MunicipioLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LocalidadLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ColoniaFiscalLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(CodigoPostalFiscalLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        ExpedienteXtraTabPage.ResumeLayout(False)
        CType(AditionalInfoLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        AditionalInfoLayoutControl.ResumeLayout(False)
        CType(TarifaTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(CompetenciaTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(TipoMovimientoLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ConocemosTodosContactosCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NoFolletosTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(FaltaParaHospedarTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(EnviarKitBanquetesCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(VecesalMesTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(VecesalAnioTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PersonasTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(HanUsadoSalonesCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RentanSalonesCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(EnviarFolletosCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(TarifasActualizadasCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SehanHospedadoCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NochesEstanciaTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(CtosNochealMesTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(TipoMovtoLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(VecesAnioLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(VecesMesLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PersonasLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NochesEstanciaPromLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NoFolletosLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(CuartosNocheMesLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Tarifa, System.ComponentModel.ISupportInitialize).EndInit()
        RecorridosXtraTabPage.ResumeLayout(False)
        RecorridosXtraTabPage.PerformLayout()
        CType(QuienAtendioLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(CuandoVinoDateEdit.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(CuandoVinoDateEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PuestoQuienVinoTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(QuienVinoTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(VinieronRecorridoCheckEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(BeneficioValleLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(CoordinadoraLayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        CoordinadoraLayoutControl.ResumeLayout(False)
        CType(ParentCompanyLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ClaveTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(TipoComboBoxEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RFCTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(GiroLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(EjecutivaLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(BeneficioCentroLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ConvenioCentroLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ConvenioValleLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(CoordinadoraLayoutControlGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ClaveLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(TipoLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(RFCLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(GiroLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(EjecutivaLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ConvenioCentroLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(BeneficioCentroLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ConvenioValleLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(BeneficioValleLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ParentCompanyLayoutControlItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(DxValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub
End Class
