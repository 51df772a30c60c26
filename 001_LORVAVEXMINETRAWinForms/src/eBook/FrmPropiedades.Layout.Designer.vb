Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPropiedades

    ' The designer body of this form was not in the sources: this InitializeComponent creates
    ' the controls the code declares and lays them out plainly.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cboFuncionAutomTXT = New System.Windows.Forms.ComboBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.txtValidaEspTXT = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.txtFuncionEspTXT = New System.Windows.Forms.TextBox()
        Me.cboFuncionAutomNUM = New System.Windows.Forms.ComboBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.pnlFuncionesEspFHA = New System.Windows.Forms.Panel()
        Me.cboFuncionAutomFHA = New System.Windows.Forms.ComboBox()
        Me.txtValidaEspFHA = New System.Windows.Forms.TextBox()
        Me.txtFuncionEspFHA = New System.Windows.Forms.TextBox()
        Me.pnlFuncionesEspCVE = New System.Windows.Forms.Panel()
        Me.cboFuncionAutomCVE = New System.Windows.Forms.ComboBox()
        Me.txtValidaEspCVE = New System.Windows.Forms.TextBox()
        Me.txtFuncionEspCVE = New System.Windows.Forms.TextBox()
        Me.cboHourType = New System.Windows.Forms.ComboBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.lblCalcTots = New System.Windows.Forms.Label()
        Me.cboCalcTots = New System.Windows.Forms.ComboBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.NumericFieldPropertiesNavBarControl = New DevExpress.XtraNavBar.NavBarControl()
        Me.GeneralConfigNavBarGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NavBarGroupControlContainer1 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.NavBarGroupControlContainer2 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.NavBarGroupControlContainer3 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.NavBarGroupControlContainer4 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.NavBarGroupControlContainer5 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.CalculationsNavBarGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NumericHelpNavBarGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.DocumentImportNavBarGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.SpecialFunctionsNavBarGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.TextFieldPropertiesNavBarControl = New DevExpress.XtraNavBar.NavBarControl()
        Me.TextGeneralConfigNavBarGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NavBarGroupControlContainer6 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.NavBarGroupControlContainer7 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.TextHelpNavBarGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.TextDocumentImportNavBarGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.TextSpecialFunctionsNavBarGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NavBarGroupControlContainer8 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.NavBarGroupControlContainer9 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.DateFieldPropertiesNavBarControl = New DevExpress.XtraNavBar.NavBarControl()
        Me.DateGeneralConfigNavBarGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.DateDocumentImportNavBarGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.DateNavBarGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NavBarGroupControlContainer10 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.NavBarGroupControlContainer11 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.NavBarGroupControlContainer12 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.KeyFieldPropertiesNavBarControl = New DevExpress.XtraNavBar.NavBarControl()
        Me.KeyGeneralConfigNavBarGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NavBarGroupControlContainer16 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.NavBarGroupControlContainer13 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.NavBarGroupControlContainer14 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.NavBarGroupControlContainer15 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.KeyHelpNavBarGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.KeyDocumentImportNavBarGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.KeySpecialFunctionsNavBarGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NavBarGroupControlContainer17 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.KeyPasswordConfigNavBarGroup = New DevExpress.XtraNavBar.NavBarGroup()
        Me.TXTMaxLengthSpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.TXTMaxLenghtLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TXTMultilineComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.TXTMultilineLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TXTReadOnlyComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.TXTReadOnlyLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TXTIsEmailComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.TXTIsEmailLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TXTDefaultValueTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.TXTDefaultValueLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TXTEnvironmentVariableLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TXTFieldNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.TXTFieldNameLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TXTDocumentationMemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.TXTDocumentationLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ButtonPanelControl = New DevExpress.XtraEditors.PanelControl()
        Me.txtNUMParametrosEntrada = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNUMParametrosSalida = New System.Windows.Forms.TextBox()
        Me.txtTXTParametrosEntrada = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTXTParametrosSalida = New System.Windows.Forms.TextBox()
        Me.txtFHAParametrosEntrada = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtFhaParametrosSalida = New System.Windows.Forms.TextBox()
        Me.txtCVEParametrosEntrada = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtCVEParametrosSalida = New System.Windows.Forms.TextBox()
        Me.pnlSINO = New System.Windows.Forms.Panel()
        Me.SINONavBarControl = New DevExpress.XtraNavBar.NavBarControl()
        Me.NavBarGroup1 = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NavBarGroupControlContainer18 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.SINODocumentationMemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.SINOFieldNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.SINOReadOnlyComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.SINOHideComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.SINOTabIndexSpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.SINOSearchFieldComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtDescripcionSINO = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.NavBarGroupControlContainer20 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.NavBarGroupControlContainer21 = New DevExpress.XtraNavBar.NavBarGroupControlContainer()
        Me.NavBarGroup3 = New DevExpress.XtraNavBar.NavBarGroup()
        Me.NavBarGroup5 = New DevExpress.XtraNavBar.NavBarGroup()
        Me.SINODefaultValueCheckEdit = New DevExpress.XtraEditors.CheckEdit()
        Me.SINODefaultValueLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SINOImportacionLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.SINOImportationBookTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.SINOImportationBookLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SINOIsKeyFieldComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.SINOImportationFieldNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.SINOIsKeyFieldLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SINOImportationFieldNameLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SINOSpecialFunctionsLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.SpecialFunctionsLayoutControlGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.SINOSpecialValidationTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.SINOSpecialValidationLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SINOIsAutomaticComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.SINOSpecialFunctionTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.SINOSpecialFunctionLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SINOIsAutomaticLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SINOInParameterTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.SINOInParametersLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SINOOutParametersTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.SINOOutParametersLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.LayoutControl3 = New DevExpress.XtraLayout.LayoutControl()
        Me.TextEdit1 = New DevExpress.XtraEditors.TextEdit()
        Me.TextEdit2 = New DevExpress.XtraEditors.TextEdit()
        Me.ComboBoxEdit1 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.TextEdit3 = New DevExpress.XtraEditors.TextEdit()
        Me.TextEdit4 = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SINOactualizaCheckaComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.SINOactualizacheckaLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.FHAactulizaCheckaComboBox = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.CVEactualizcheckaComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.CVEactualizacheckaLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.NUMactualizcheckaComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.NUMactualizacheckaLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TXTactualizacheckaComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.TXTactualizacheckaLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.cboDefValueFHA = New System.Windows.Forms.ComboBox()
        Me.PnlTexto = New System.Windows.Forms.Panel()
        Me.lblayudaF4 = New System.Windows.Forms.Label()
        Me.lblcampollave = New System.Windows.Forms.Label()
        Me.txtnomCampoTXT = New System.Windows.Forms.TextBox()
        Me.lblnomcampo = New System.Windows.Forms.Label()
        Me.lbltabbinding = New System.Windows.Forms.Label()
        Me.cmbcampollaveTXT = New System.Windows.Forms.ComboBox()
        Me.txtcampofiltroTXT = New System.Windows.Forms.TextBox()
        Me.lblcampofiltro = New System.Windows.Forms.Label()
        Me.lblcampopadre = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.PnlClave = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cmbcampollaveCVE = New System.Windows.Forms.ComboBox()
        Me.txtcampofiltroCVE = New System.Windows.Forms.TextBox()
        Me.txttablabindingCVE = New System.Windows.Forms.TextBox()
        Me.txtayudaCVE = New System.Windows.Forms.TextBox()
        Me.txtnomcampoCVE = New System.Windows.Forms.TextBox()
        Me.txttablapasswordCVE = New System.Windows.Forms.TextBox()
        Me.cmbcampollaveNUM = New System.Windows.Forms.ComboBox()
        Me.txttablabindingNUM = New System.Windows.Forms.TextBox()
        Me.txtnomcampoNUM = New System.Windows.Forms.TextBox()
        Me.PnlFecha = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.btnaceptar = New System.Windows.Forms.Button()
        Me.PnlNumero = New System.Windows.Forms.Panel()
        Me.cmbvisibleFHA = New System.Windows.Forms.ComboBox()
        Me.cmbcampollaveFHA = New System.Windows.Forms.ComboBox()
        Me.NumericHelpPanel = New System.Windows.Forms.Panel()
        Me.cmbcampopadreNUM = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbUnicoNUM = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtAyudaNum = New System.Windows.Forms.TextBox()
        Me.txtcampofiltroNUM = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.cmbRelacionalNUM = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.NumEnvironmentVariableComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.TXTEnvironmentVariableComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.FHAEnvironmentVariableComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.FHAEnvironmentVariableLabel = New System.Windows.Forms.Label()
        Me.CVEEnvironmentVariableComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.CVEGeneralConfigLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.CVEDescriptionTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.CVEDescriptionLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CVEIsMandatoryComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.CVEIsMandatoryLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CVESearchFieldComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.CVESearchFieldLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CVETabIndexSpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.CVETabIndexLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CVEWidthTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.CVEWidthLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CVEHideComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.CVEHideLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CVEReadOnlyComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.CVEReadonlyLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CVEDefaultValueTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.DefaultValueLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CVEEnvironmentVariableLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CVEFieldNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.CVEFieldNameLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CVEDocumentationMemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.CVEDocumentationLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.NUMGeneralConfigLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.NUMDescriptionTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.NUMDescriptionLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.NUMMandatoryComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.NUMMandatoryLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.NUMLinkToBookButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.NUMLinkToBookLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.NUMUseColorLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.NUMUseColorComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.NUMLinkToViewButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.NUMLinkToViewLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.NUMDocumentationMemoEdit = New DevExpress.XtraEditors.MemoEdit()
        Me.NUMFieldNameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.NUMDefaultValueTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.NUMReadOnlyComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.NUMHideComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.NUMWidthTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.NUMTabIndexSpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.NUMSearchFieldComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.NUMSeachFieldLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.NUMTabIndexLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.NUMWidthLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.NUMHideLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.NUMValidationButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.NUMValidationLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.NUMReadOnlyLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.NUMDefaultValueLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.NUMFieldNameLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.NUMDocumentationLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.NUMDisplayFormatButtonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.DisplayFormatLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TextGeneralConfigLayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.TXTDescriptionTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.TXTDescriptionLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TXTMandatoryComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.TXTMandatoryLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TXTSearchFieldComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.TXTSearchFieldLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TXTTabindexSpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.TXTTabindexLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TXTWidthSpinEdit = New DevExpress.XtraEditors.SpinEdit()
        Me.TXTWidthLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TXTHideComboBoxEdit = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.TXTHideLayoutControlItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.txttablabindingFHA = New System.Windows.Forms.TextBox()
        Me.txtdescripcionFHA = New System.Windows.Forms.TextBox()
        Me.txttabindexFHA = New System.Windows.Forms.TextBox()
        Me.txtnomCampoFHA = New System.Windows.Forms.TextBox()
        Me.cmbcampopadreTXT = New System.Windows.Forms.ComboBox()
        Me.cmbcampopadreCVE = New System.Windows.Forms.ComboBox()
        Me.cmbPasswordCVE = New System.Windows.Forms.ComboBox()
        Me.txtTablaBindingTXT = New System.Windows.Forms.TextBox()
        Me.txtayudaTXT = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.cmbwebservice = New System.Windows.Forms.ComboBox()
        Me.btncancelar = New System.Windows.Forms.Button()
        Me.txtformula = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cmbunicoCVE = New System.Windows.Forms.ComboBox()
        Me.cmbunicoTXT = New System.Windows.Forms.ComboBox()
        Me.cmbmultiple = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtordencalculo = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.cmbSoloLecturaFHA = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.cmbRelacionalCVE = New System.Windows.Forms.ComboBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.cmbRelacionalFHA = New System.Windows.Forms.ComboBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.cmbRelacionalTXT = New System.Windows.Forms.ComboBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtNombreFHA = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtDocumentacionFHA = New System.Windows.Forms.TextBox()
        Me.pnlImportacionCVE = New System.Windows.Forms.Panel()
        Me.pnlCamposRelacionadosCVE = New System.Windows.Forms.Panel()
        Me.pnlConfiguracionPassCVE = New System.Windows.Forms.Panel()
        Me.pnlImportacionFHA = New System.Windows.Forms.Panel()
        Me.pnlCalculos = New System.Windows.Forms.Panel()
        Me.pnlImportacionNUM = New System.Windows.Forms.Panel()
        Me.pnlImportacionTXT = New System.Windows.Forms.Panel()
        Me.pnlCamposRelacionadosTXT = New System.Windows.Forms.Panel()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.cmbLlaveBookFHA = New System.Windows.Forms.ComboBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txtValidaEspNUM = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.pnlFuncionesEspNUM = New System.Windows.Forms.Panel()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.txtFuncionEspNUM = New System.Windows.Forms.TextBox()
        Me.pnlFuncionesEspTXT = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        Dim lbl_cboFuncionAutomTXT As New System.Windows.Forms.Label With {.Text = "Funcion Autom TXT", .Location = New System.Drawing.Point(12, 15), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlTexto.Controls.Add(lbl_cboFuncionAutomTXT)
        Me.cboFuncionAutomTXT.Location = New System.Drawing.Point(167, 12)
        Me.cboFuncionAutomTXT.Size = New System.Drawing.Size(220, 20)
        Me.cboFuncionAutomTXT.Name = "cboFuncionAutomTXT"
        Me.cboFuncionAutomTXT.Items.AddRange(New Object() {"No", "Si"})
        Me.PnlTexto.Controls.Add(Me.cboFuncionAutomTXT)
        Dim lbl_txtValidaEspTXT As New System.Windows.Forms.Label With {.Text = "Valida Esp TXT", .Location = New System.Drawing.Point(402, 15), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlTexto.Controls.Add(lbl_txtValidaEspTXT)
        Me.txtValidaEspTXT.Location = New System.Drawing.Point(557, 12)
        Me.txtValidaEspTXT.Size = New System.Drawing.Size(220, 20)
        Me.txtValidaEspTXT.Name = "txtValidaEspTXT"
        Me.PnlTexto.Controls.Add(Me.txtValidaEspTXT)
        Dim lbl_txtFuncionEspTXT As New System.Windows.Forms.Label With {.Text = "Funcion Esp TXT", .Location = New System.Drawing.Point(12, 45), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlTexto.Controls.Add(lbl_txtFuncionEspTXT)
        Me.txtFuncionEspTXT.Location = New System.Drawing.Point(167, 42)
        Me.txtFuncionEspTXT.Size = New System.Drawing.Size(220, 20)
        Me.txtFuncionEspTXT.Name = "txtFuncionEspTXT"
        Me.PnlTexto.Controls.Add(Me.txtFuncionEspTXT)
        Dim lbl_cboFuncionAutomNUM As New System.Windows.Forms.Label With {.Text = "Funcion Autom NUM", .Location = New System.Drawing.Point(12, 15), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlNumero.Controls.Add(lbl_cboFuncionAutomNUM)
        Me.cboFuncionAutomNUM.Location = New System.Drawing.Point(167, 12)
        Me.cboFuncionAutomNUM.Size = New System.Drawing.Size(220, 20)
        Me.cboFuncionAutomNUM.Name = "cboFuncionAutomNUM"
        Me.cboFuncionAutomNUM.Items.AddRange(New Object() {"No", "Si"})
        Me.PnlNumero.Controls.Add(Me.cboFuncionAutomNUM)
        Dim lbl_cboFuncionAutomFHA As New System.Windows.Forms.Label With {.Text = "Funcion Autom FHA", .Location = New System.Drawing.Point(12, 15), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlFecha.Controls.Add(lbl_cboFuncionAutomFHA)
        Me.cboFuncionAutomFHA.Location = New System.Drawing.Point(167, 12)
        Me.cboFuncionAutomFHA.Size = New System.Drawing.Size(220, 20)
        Me.cboFuncionAutomFHA.Name = "cboFuncionAutomFHA"
        Me.cboFuncionAutomFHA.Items.AddRange(New Object() {"No", "Si"})
        Me.PnlFecha.Controls.Add(Me.cboFuncionAutomFHA)
        Dim lbl_txtValidaEspFHA As New System.Windows.Forms.Label With {.Text = "Valida Esp FHA", .Location = New System.Drawing.Point(402, 15), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlFecha.Controls.Add(lbl_txtValidaEspFHA)
        Me.txtValidaEspFHA.Location = New System.Drawing.Point(557, 12)
        Me.txtValidaEspFHA.Size = New System.Drawing.Size(220, 20)
        Me.txtValidaEspFHA.Name = "txtValidaEspFHA"
        Me.PnlFecha.Controls.Add(Me.txtValidaEspFHA)
        Dim lbl_txtFuncionEspFHA As New System.Windows.Forms.Label With {.Text = "Funcion Esp FHA", .Location = New System.Drawing.Point(12, 45), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlFecha.Controls.Add(lbl_txtFuncionEspFHA)
        Me.txtFuncionEspFHA.Location = New System.Drawing.Point(167, 42)
        Me.txtFuncionEspFHA.Size = New System.Drawing.Size(220, 20)
        Me.txtFuncionEspFHA.Name = "txtFuncionEspFHA"
        Me.PnlFecha.Controls.Add(Me.txtFuncionEspFHA)
        Dim lbl_cboFuncionAutomCVE As New System.Windows.Forms.Label With {.Text = "Funcion Autom CVE", .Location = New System.Drawing.Point(12, 15), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlClave.Controls.Add(lbl_cboFuncionAutomCVE)
        Me.cboFuncionAutomCVE.Location = New System.Drawing.Point(167, 12)
        Me.cboFuncionAutomCVE.Size = New System.Drawing.Size(220, 20)
        Me.cboFuncionAutomCVE.Name = "cboFuncionAutomCVE"
        Me.cboFuncionAutomCVE.Items.AddRange(New Object() {"No", "Si"})
        Me.PnlClave.Controls.Add(Me.cboFuncionAutomCVE)
        Dim lbl_txtValidaEspCVE As New System.Windows.Forms.Label With {.Text = "Valida Esp CVE", .Location = New System.Drawing.Point(402, 15), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlClave.Controls.Add(lbl_txtValidaEspCVE)
        Me.txtValidaEspCVE.Location = New System.Drawing.Point(557, 12)
        Me.txtValidaEspCVE.Size = New System.Drawing.Size(220, 20)
        Me.txtValidaEspCVE.Name = "txtValidaEspCVE"
        Me.PnlClave.Controls.Add(Me.txtValidaEspCVE)
        Dim lbl_txtFuncionEspCVE As New System.Windows.Forms.Label With {.Text = "Funcion Esp CVE", .Location = New System.Drawing.Point(12, 45), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlClave.Controls.Add(lbl_txtFuncionEspCVE)
        Me.txtFuncionEspCVE.Location = New System.Drawing.Point(167, 42)
        Me.txtFuncionEspCVE.Size = New System.Drawing.Size(220, 20)
        Me.txtFuncionEspCVE.Name = "txtFuncionEspCVE"
        Me.PnlClave.Controls.Add(Me.txtFuncionEspCVE)
        Dim lbl_TXTMaxLengthSpinEdit As New System.Windows.Forms.Label With {.Text = "Max Length", .Location = New System.Drawing.Point(402, 45), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlTexto.Controls.Add(lbl_TXTMaxLengthSpinEdit)
        Me.TXTMaxLengthSpinEdit.Location = New System.Drawing.Point(557, 42)
        Me.TXTMaxLengthSpinEdit.Size = New System.Drawing.Size(220, 20)
        Me.TXTMaxLengthSpinEdit.Name = "TXTMaxLengthSpinEdit"
        Me.PnlTexto.Controls.Add(Me.TXTMaxLengthSpinEdit)
        Dim lbl_TXTMultilineComboBoxEdit As New System.Windows.Forms.Label With {.Text = "Multiline", .Location = New System.Drawing.Point(12, 75), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlTexto.Controls.Add(lbl_TXTMultilineComboBoxEdit)
        Me.TXTMultilineComboBoxEdit.Location = New System.Drawing.Point(167, 72)
        Me.TXTMultilineComboBoxEdit.Size = New System.Drawing.Size(220, 20)
        Me.TXTMultilineComboBoxEdit.Name = "TXTMultilineComboBoxEdit"
        Me.TXTMultilineComboBoxEdit.Properties.Items.AddRange(New Object() {"No", "Si"})
        Me.PnlTexto.Controls.Add(Me.TXTMultilineComboBoxEdit)
        Dim lbl_TXTReadOnlyComboBoxEdit As New System.Windows.Forms.Label With {.Text = "Read Only", .Location = New System.Drawing.Point(402, 75), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlTexto.Controls.Add(lbl_TXTReadOnlyComboBoxEdit)
        Me.TXTReadOnlyComboBoxEdit.Location = New System.Drawing.Point(557, 72)
        Me.TXTReadOnlyComboBoxEdit.Size = New System.Drawing.Size(220, 20)
        Me.TXTReadOnlyComboBoxEdit.Name = "TXTReadOnlyComboBoxEdit"
        Me.TXTReadOnlyComboBoxEdit.Properties.Items.AddRange(New Object() {"No", "Si"})
        Me.PnlTexto.Controls.Add(Me.TXTReadOnlyComboBoxEdit)
        Dim lbl_TXTIsEmailComboBoxEdit As New System.Windows.Forms.Label With {.Text = "Is Email", .Location = New System.Drawing.Point(12, 105), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlTexto.Controls.Add(lbl_TXTIsEmailComboBoxEdit)
        Me.TXTIsEmailComboBoxEdit.Location = New System.Drawing.Point(167, 102)
        Me.TXTIsEmailComboBoxEdit.Size = New System.Drawing.Size(220, 20)
        Me.TXTIsEmailComboBoxEdit.Name = "TXTIsEmailComboBoxEdit"
        Me.TXTIsEmailComboBoxEdit.Properties.Items.AddRange(New Object() {"No", "Si"})
        Me.PnlTexto.Controls.Add(Me.TXTIsEmailComboBoxEdit)
        Dim lbl_TXTDefaultValueTextEdit As New System.Windows.Forms.Label With {.Text = "Default Value", .Location = New System.Drawing.Point(402, 105), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlTexto.Controls.Add(lbl_TXTDefaultValueTextEdit)
        Me.TXTDefaultValueTextEdit.Location = New System.Drawing.Point(557, 102)
        Me.TXTDefaultValueTextEdit.Size = New System.Drawing.Size(220, 20)
        Me.TXTDefaultValueTextEdit.Name = "TXTDefaultValueTextEdit"
        Me.PnlTexto.Controls.Add(Me.TXTDefaultValueTextEdit)
        Dim lbl_TXTFieldNameTextEdit As New System.Windows.Forms.Label With {.Text = "Field Name", .Location = New System.Drawing.Point(12, 135), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlTexto.Controls.Add(lbl_TXTFieldNameTextEdit)
        Me.TXTFieldNameTextEdit.Location = New System.Drawing.Point(167, 132)
        Me.TXTFieldNameTextEdit.Size = New System.Drawing.Size(220, 20)
        Me.TXTFieldNameTextEdit.Name = "TXTFieldNameTextEdit"
        Me.PnlTexto.Controls.Add(Me.TXTFieldNameTextEdit)
        Dim lbl_TXTDocumentationMemoEdit As New System.Windows.Forms.Label With {.Text = "Documentation", .Location = New System.Drawing.Point(402, 135), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlTexto.Controls.Add(lbl_TXTDocumentationMemoEdit)
        Me.TXTDocumentationMemoEdit.Location = New System.Drawing.Point(557, 132)
        Me.TXTDocumentationMemoEdit.Size = New System.Drawing.Size(220, 20)
        Me.TXTDocumentationMemoEdit.Name = "TXTDocumentationMemoEdit"
        Me.PnlTexto.Controls.Add(Me.TXTDocumentationMemoEdit)
        Me.ButtonPanelControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonPanelControl.Size = New System.Drawing.Size(800, 40)
        Me.Controls.Add(Me.ButtonPanelControl)
        Dim lbl_txtNUMParametrosEntrada As New System.Windows.Forms.Label With {.Text = "Parametros Entrada", .Location = New System.Drawing.Point(402, 15), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlNumero.Controls.Add(lbl_txtNUMParametrosEntrada)
        Me.txtNUMParametrosEntrada.Location = New System.Drawing.Point(557, 12)
        Me.txtNUMParametrosEntrada.Size = New System.Drawing.Size(220, 20)
        Me.txtNUMParametrosEntrada.Name = "txtNUMParametrosEntrada"
        Me.PnlNumero.Controls.Add(Me.txtNUMParametrosEntrada)
        Dim lbl_txtNUMParametrosSalida As New System.Windows.Forms.Label With {.Text = "Parametros Salida", .Location = New System.Drawing.Point(12, 45), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlNumero.Controls.Add(lbl_txtNUMParametrosSalida)
        Me.txtNUMParametrosSalida.Location = New System.Drawing.Point(167, 42)
        Me.txtNUMParametrosSalida.Size = New System.Drawing.Size(220, 20)
        Me.txtNUMParametrosSalida.Name = "txtNUMParametrosSalida"
        Me.PnlNumero.Controls.Add(Me.txtNUMParametrosSalida)
        Dim lbl_txtTXTParametrosEntrada As New System.Windows.Forms.Label With {.Text = "Parametros Entrada", .Location = New System.Drawing.Point(12, 165), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlTexto.Controls.Add(lbl_txtTXTParametrosEntrada)
        Me.txtTXTParametrosEntrada.Location = New System.Drawing.Point(167, 162)
        Me.txtTXTParametrosEntrada.Size = New System.Drawing.Size(220, 20)
        Me.txtTXTParametrosEntrada.Name = "txtTXTParametrosEntrada"
        Me.PnlTexto.Controls.Add(Me.txtTXTParametrosEntrada)
        Dim lbl_txtTXTParametrosSalida As New System.Windows.Forms.Label With {.Text = "Parametros Salida", .Location = New System.Drawing.Point(402, 165), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlTexto.Controls.Add(lbl_txtTXTParametrosSalida)
        Me.txtTXTParametrosSalida.Location = New System.Drawing.Point(557, 162)
        Me.txtTXTParametrosSalida.Size = New System.Drawing.Size(220, 20)
        Me.txtTXTParametrosSalida.Name = "txtTXTParametrosSalida"
        Me.PnlTexto.Controls.Add(Me.txtTXTParametrosSalida)
        Dim lbl_txtFHAParametrosEntrada As New System.Windows.Forms.Label With {.Text = "Parametros Entrada", .Location = New System.Drawing.Point(402, 45), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlFecha.Controls.Add(lbl_txtFHAParametrosEntrada)
        Me.txtFHAParametrosEntrada.Location = New System.Drawing.Point(557, 42)
        Me.txtFHAParametrosEntrada.Size = New System.Drawing.Size(220, 20)
        Me.txtFHAParametrosEntrada.Name = "txtFHAParametrosEntrada"
        Me.PnlFecha.Controls.Add(Me.txtFHAParametrosEntrada)
        Dim lbl_txtFhaParametrosSalida As New System.Windows.Forms.Label With {.Text = "Fha Parametros Salida", .Location = New System.Drawing.Point(12, 75), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlFecha.Controls.Add(lbl_txtFhaParametrosSalida)
        Me.txtFhaParametrosSalida.Location = New System.Drawing.Point(167, 72)
        Me.txtFhaParametrosSalida.Size = New System.Drawing.Size(220, 20)
        Me.txtFhaParametrosSalida.Name = "txtFhaParametrosSalida"
        Me.PnlFecha.Controls.Add(Me.txtFhaParametrosSalida)
        Dim lbl_txtCVEParametrosEntrada As New System.Windows.Forms.Label With {.Text = "Parametros Entrada", .Location = New System.Drawing.Point(402, 45), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlClave.Controls.Add(lbl_txtCVEParametrosEntrada)
        Me.txtCVEParametrosEntrada.Location = New System.Drawing.Point(557, 42)
        Me.txtCVEParametrosEntrada.Size = New System.Drawing.Size(220, 20)
        Me.txtCVEParametrosEntrada.Name = "txtCVEParametrosEntrada"
        Me.PnlClave.Controls.Add(Me.txtCVEParametrosEntrada)
        Dim lbl_txtCVEParametrosSalida As New System.Windows.Forms.Label With {.Text = "Parametros Salida", .Location = New System.Drawing.Point(12, 75), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlClave.Controls.Add(lbl_txtCVEParametrosSalida)
        Me.txtCVEParametrosSalida.Location = New System.Drawing.Point(167, 72)
        Me.txtCVEParametrosSalida.Size = New System.Drawing.Size(220, 20)
        Me.txtCVEParametrosSalida.Name = "txtCVEParametrosSalida"
        Me.PnlClave.Controls.Add(Me.txtCVEParametrosSalida)
        Me.pnlSINO.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSINO.AutoScroll = True
        Me.pnlSINO.Visible = False
        Me.Controls.Add(Me.pnlSINO)
        Dim lbl_SINODocumentationMemoEdit As New System.Windows.Forms.Label With {.Text = "Documentation", .Location = New System.Drawing.Point(12, 15), .Size = New System.Drawing.Size(150, 16)}
        Me.pnlSINO.Controls.Add(lbl_SINODocumentationMemoEdit)
        Me.SINODocumentationMemoEdit.Location = New System.Drawing.Point(167, 12)
        Me.SINODocumentationMemoEdit.Size = New System.Drawing.Size(220, 20)
        Me.SINODocumentationMemoEdit.Name = "SINODocumentationMemoEdit"
        Me.pnlSINO.Controls.Add(Me.SINODocumentationMemoEdit)
        Dim lbl_SINOFieldNameTextEdit As New System.Windows.Forms.Label With {.Text = "Field Name", .Location = New System.Drawing.Point(402, 15), .Size = New System.Drawing.Size(150, 16)}
        Me.pnlSINO.Controls.Add(lbl_SINOFieldNameTextEdit)
        Me.SINOFieldNameTextEdit.Location = New System.Drawing.Point(557, 12)
        Me.SINOFieldNameTextEdit.Size = New System.Drawing.Size(220, 20)
        Me.SINOFieldNameTextEdit.Name = "SINOFieldNameTextEdit"
        Me.pnlSINO.Controls.Add(Me.SINOFieldNameTextEdit)
        Dim lbl_SINOReadOnlyComboBoxEdit As New System.Windows.Forms.Label With {.Text = "Read Only", .Location = New System.Drawing.Point(12, 45), .Size = New System.Drawing.Size(150, 16)}
        Me.pnlSINO.Controls.Add(lbl_SINOReadOnlyComboBoxEdit)
        Me.SINOReadOnlyComboBoxEdit.Location = New System.Drawing.Point(167, 42)
        Me.SINOReadOnlyComboBoxEdit.Size = New System.Drawing.Size(220, 20)
        Me.SINOReadOnlyComboBoxEdit.Name = "SINOReadOnlyComboBoxEdit"
        Me.SINOReadOnlyComboBoxEdit.Properties.Items.AddRange(New Object() {"No", "Si"})
        Me.pnlSINO.Controls.Add(Me.SINOReadOnlyComboBoxEdit)
        Dim lbl_SINOHideComboBoxEdit As New System.Windows.Forms.Label With {.Text = "Hide", .Location = New System.Drawing.Point(402, 45), .Size = New System.Drawing.Size(150, 16)}
        Me.pnlSINO.Controls.Add(lbl_SINOHideComboBoxEdit)
        Me.SINOHideComboBoxEdit.Location = New System.Drawing.Point(557, 42)
        Me.SINOHideComboBoxEdit.Size = New System.Drawing.Size(220, 20)
        Me.SINOHideComboBoxEdit.Name = "SINOHideComboBoxEdit"
        Me.SINOHideComboBoxEdit.Properties.Items.AddRange(New Object() {"No", "Si"})
        Me.pnlSINO.Controls.Add(Me.SINOHideComboBoxEdit)
        Dim lbl_SINOTabIndexSpinEdit As New System.Windows.Forms.Label With {.Text = "Tab Index", .Location = New System.Drawing.Point(12, 75), .Size = New System.Drawing.Size(150, 16)}
        Me.pnlSINO.Controls.Add(lbl_SINOTabIndexSpinEdit)
        Me.SINOTabIndexSpinEdit.Location = New System.Drawing.Point(167, 72)
        Me.SINOTabIndexSpinEdit.Size = New System.Drawing.Size(220, 20)
        Me.SINOTabIndexSpinEdit.Name = "SINOTabIndexSpinEdit"
        Me.pnlSINO.Controls.Add(Me.SINOTabIndexSpinEdit)
        Dim lbl_SINOSearchFieldComboBoxEdit As New System.Windows.Forms.Label With {.Text = "Search Field", .Location = New System.Drawing.Point(402, 75), .Size = New System.Drawing.Size(150, 16)}
        Me.pnlSINO.Controls.Add(lbl_SINOSearchFieldComboBoxEdit)
        Me.SINOSearchFieldComboBoxEdit.Location = New System.Drawing.Point(557, 72)
        Me.SINOSearchFieldComboBoxEdit.Size = New System.Drawing.Size(220, 20)
        Me.SINOSearchFieldComboBoxEdit.Name = "SINOSearchFieldComboBoxEdit"
        Me.pnlSINO.Controls.Add(Me.SINOSearchFieldComboBoxEdit)
        Dim lbl_txtDescripcionSINO As New System.Windows.Forms.Label With {.Text = "Descripcion SINO", .Location = New System.Drawing.Point(12, 105), .Size = New System.Drawing.Size(150, 16)}
        Me.pnlSINO.Controls.Add(lbl_txtDescripcionSINO)
        Me.txtDescripcionSINO.Location = New System.Drawing.Point(167, 102)
        Me.txtDescripcionSINO.Size = New System.Drawing.Size(220, 20)
        Me.txtDescripcionSINO.Name = "txtDescripcionSINO"
        Me.pnlSINO.Controls.Add(Me.txtDescripcionSINO)
        Dim lbl_SINODefaultValueCheckEdit As New System.Windows.Forms.Label With {.Text = "Default Value", .Location = New System.Drawing.Point(402, 105), .Size = New System.Drawing.Size(150, 16)}
        Me.pnlSINO.Controls.Add(lbl_SINODefaultValueCheckEdit)
        Me.SINODefaultValueCheckEdit.Location = New System.Drawing.Point(557, 102)
        Me.SINODefaultValueCheckEdit.Size = New System.Drawing.Size(220, 20)
        Me.SINODefaultValueCheckEdit.Name = "SINODefaultValueCheckEdit"
        Me.pnlSINO.Controls.Add(Me.SINODefaultValueCheckEdit)
        Dim lbl_SINOImportationBookTextEdit As New System.Windows.Forms.Label With {.Text = "Importation Book", .Location = New System.Drawing.Point(12, 135), .Size = New System.Drawing.Size(150, 16)}
        Me.pnlSINO.Controls.Add(lbl_SINOImportationBookTextEdit)
        Me.SINOImportationBookTextEdit.Location = New System.Drawing.Point(167, 132)
        Me.SINOImportationBookTextEdit.Size = New System.Drawing.Size(220, 20)
        Me.SINOImportationBookTextEdit.Name = "SINOImportationBookTextEdit"
        Me.pnlSINO.Controls.Add(Me.SINOImportationBookTextEdit)
        Dim lbl_SINOIsKeyFieldComboBoxEdit As New System.Windows.Forms.Label With {.Text = "Is Key Field", .Location = New System.Drawing.Point(402, 135), .Size = New System.Drawing.Size(150, 16)}
        Me.pnlSINO.Controls.Add(lbl_SINOIsKeyFieldComboBoxEdit)
        Me.SINOIsKeyFieldComboBoxEdit.Location = New System.Drawing.Point(557, 132)
        Me.SINOIsKeyFieldComboBoxEdit.Size = New System.Drawing.Size(220, 20)
        Me.SINOIsKeyFieldComboBoxEdit.Name = "SINOIsKeyFieldComboBoxEdit"
        Me.SINOIsKeyFieldComboBoxEdit.Properties.Items.AddRange(New Object() {"No", "Si"})
        Me.pnlSINO.Controls.Add(Me.SINOIsKeyFieldComboBoxEdit)
        Dim lbl_SINOImportationFieldNameTextEdit As New System.Windows.Forms.Label With {.Text = "Importation Field Name", .Location = New System.Drawing.Point(12, 165), .Size = New System.Drawing.Size(150, 16)}
        Me.pnlSINO.Controls.Add(lbl_SINOImportationFieldNameTextEdit)
        Me.SINOImportationFieldNameTextEdit.Location = New System.Drawing.Point(167, 162)
        Me.SINOImportationFieldNameTextEdit.Size = New System.Drawing.Size(220, 20)
        Me.SINOImportationFieldNameTextEdit.Name = "SINOImportationFieldNameTextEdit"
        Me.pnlSINO.Controls.Add(Me.SINOImportationFieldNameTextEdit)
        Dim lbl_SINOSpecialValidationTextEdit As New System.Windows.Forms.Label With {.Text = "Special Validation", .Location = New System.Drawing.Point(402, 165), .Size = New System.Drawing.Size(150, 16)}
        Me.pnlSINO.Controls.Add(lbl_SINOSpecialValidationTextEdit)
        Me.SINOSpecialValidationTextEdit.Location = New System.Drawing.Point(557, 162)
        Me.SINOSpecialValidationTextEdit.Size = New System.Drawing.Size(220, 20)
        Me.SINOSpecialValidationTextEdit.Name = "SINOSpecialValidationTextEdit"
        Me.pnlSINO.Controls.Add(Me.SINOSpecialValidationTextEdit)
        Dim lbl_SINOIsAutomaticComboBoxEdit As New System.Windows.Forms.Label With {.Text = "Is Automatic", .Location = New System.Drawing.Point(12, 195), .Size = New System.Drawing.Size(150, 16)}
        Me.pnlSINO.Controls.Add(lbl_SINOIsAutomaticComboBoxEdit)
        Me.SINOIsAutomaticComboBoxEdit.Location = New System.Drawing.Point(167, 192)
        Me.SINOIsAutomaticComboBoxEdit.Size = New System.Drawing.Size(220, 20)
        Me.SINOIsAutomaticComboBoxEdit.Name = "SINOIsAutomaticComboBoxEdit"
        Me.SINOIsAutomaticComboBoxEdit.Properties.Items.AddRange(New Object() {"No", "Si"})
        Me.pnlSINO.Controls.Add(Me.SINOIsAutomaticComboBoxEdit)
        Dim lbl_SINOSpecialFunctionTextEdit As New System.Windows.Forms.Label With {.Text = "Special Function", .Location = New System.Drawing.Point(402, 195), .Size = New System.Drawing.Size(150, 16)}
        Me.pnlSINO.Controls.Add(lbl_SINOSpecialFunctionTextEdit)
        Me.SINOSpecialFunctionTextEdit.Location = New System.Drawing.Point(557, 192)
        Me.SINOSpecialFunctionTextEdit.Size = New System.Drawing.Size(220, 20)
        Me.SINOSpecialFunctionTextEdit.Name = "SINOSpecialFunctionTextEdit"
        Me.pnlSINO.Controls.Add(Me.SINOSpecialFunctionTextEdit)
        Dim lbl_SINOInParameterTextEdit As New System.Windows.Forms.Label With {.Text = "In Parameter", .Location = New System.Drawing.Point(12, 225), .Size = New System.Drawing.Size(150, 16)}
        Me.pnlSINO.Controls.Add(lbl_SINOInParameterTextEdit)
        Me.SINOInParameterTextEdit.Location = New System.Drawing.Point(167, 222)
        Me.SINOInParameterTextEdit.Size = New System.Drawing.Size(220, 20)
        Me.SINOInParameterTextEdit.Name = "SINOInParameterTextEdit"
        Me.pnlSINO.Controls.Add(Me.SINOInParameterTextEdit)
        Dim lbl_SINOOutParametersTextEdit As New System.Windows.Forms.Label With {.Text = "Out Parameters", .Location = New System.Drawing.Point(402, 225), .Size = New System.Drawing.Size(150, 16)}
        Me.pnlSINO.Controls.Add(lbl_SINOOutParametersTextEdit)
        Me.SINOOutParametersTextEdit.Location = New System.Drawing.Point(557, 222)
        Me.SINOOutParametersTextEdit.Size = New System.Drawing.Size(220, 20)
        Me.SINOOutParametersTextEdit.Name = "SINOOutParametersTextEdit"
        Me.pnlSINO.Controls.Add(Me.SINOOutParametersTextEdit)
        Dim lbl_SINOactualizaCheckaComboBoxEdit As New System.Windows.Forms.Label With {.Text = "actualiza Checka", .Location = New System.Drawing.Point(12, 255), .Size = New System.Drawing.Size(150, 16)}
        Me.pnlSINO.Controls.Add(lbl_SINOactualizaCheckaComboBoxEdit)
        Me.SINOactualizaCheckaComboBoxEdit.Location = New System.Drawing.Point(167, 252)
        Me.SINOactualizaCheckaComboBoxEdit.Size = New System.Drawing.Size(220, 20)
        Me.SINOactualizaCheckaComboBoxEdit.Name = "SINOactualizaCheckaComboBoxEdit"
        Me.SINOactualizaCheckaComboBoxEdit.Properties.Items.AddRange(New Object() {"Si", "No"})
        Me.pnlSINO.Controls.Add(Me.SINOactualizaCheckaComboBoxEdit)
        Dim lbl_FHAactulizaCheckaComboBox As New System.Windows.Forms.Label With {.Text = "actuliza Checka", .Location = New System.Drawing.Point(402, 75), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlFecha.Controls.Add(lbl_FHAactulizaCheckaComboBox)
        Me.FHAactulizaCheckaComboBox.Location = New System.Drawing.Point(557, 72)
        Me.FHAactulizaCheckaComboBox.Size = New System.Drawing.Size(220, 20)
        Me.FHAactulizaCheckaComboBox.Name = "FHAactulizaCheckaComboBox"
        Me.FHAactulizaCheckaComboBox.Items.AddRange(New Object() {"Si", "No"})
        Me.PnlFecha.Controls.Add(Me.FHAactulizaCheckaComboBox)
        Dim lbl_CVEactualizcheckaComboBoxEdit As New System.Windows.Forms.Label With {.Text = "actualizchecka", .Location = New System.Drawing.Point(402, 75), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlClave.Controls.Add(lbl_CVEactualizcheckaComboBoxEdit)
        Me.CVEactualizcheckaComboBoxEdit.Location = New System.Drawing.Point(557, 72)
        Me.CVEactualizcheckaComboBoxEdit.Size = New System.Drawing.Size(220, 20)
        Me.CVEactualizcheckaComboBoxEdit.Name = "CVEactualizcheckaComboBoxEdit"
        Me.CVEactualizcheckaComboBoxEdit.Properties.Items.AddRange(New Object() {"Si", "No"})
        Me.PnlClave.Controls.Add(Me.CVEactualizcheckaComboBoxEdit)
        Dim lbl_NUMactualizcheckaComboBoxEdit As New System.Windows.Forms.Label With {.Text = "actualizchecka", .Location = New System.Drawing.Point(402, 45), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlNumero.Controls.Add(lbl_NUMactualizcheckaComboBoxEdit)
        Me.NUMactualizcheckaComboBoxEdit.Location = New System.Drawing.Point(557, 42)
        Me.NUMactualizcheckaComboBoxEdit.Size = New System.Drawing.Size(220, 20)
        Me.NUMactualizcheckaComboBoxEdit.Name = "NUMactualizcheckaComboBoxEdit"
        Me.NUMactualizcheckaComboBoxEdit.Properties.Items.AddRange(New Object() {"Si", "No"})
        Me.PnlNumero.Controls.Add(Me.NUMactualizcheckaComboBoxEdit)
        Dim lbl_TXTactualizacheckaComboBoxEdit As New System.Windows.Forms.Label With {.Text = "actualizachecka", .Location = New System.Drawing.Point(12, 195), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlTexto.Controls.Add(lbl_TXTactualizacheckaComboBoxEdit)
        Me.TXTactualizacheckaComboBoxEdit.Location = New System.Drawing.Point(167, 192)
        Me.TXTactualizacheckaComboBoxEdit.Size = New System.Drawing.Size(220, 20)
        Me.TXTactualizacheckaComboBoxEdit.Name = "TXTactualizacheckaComboBoxEdit"
        Me.TXTactualizacheckaComboBoxEdit.Properties.Items.AddRange(New Object() {"Si", "No"})
        Me.PnlTexto.Controls.Add(Me.TXTactualizacheckaComboBoxEdit)
        Dim lbl_cboDefValueFHA As New System.Windows.Forms.Label With {.Text = "Def Value FHA", .Location = New System.Drawing.Point(12, 105), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlFecha.Controls.Add(lbl_cboDefValueFHA)
        Me.cboDefValueFHA.Location = New System.Drawing.Point(167, 102)
        Me.cboDefValueFHA.Size = New System.Drawing.Size(220, 20)
        Me.cboDefValueFHA.Name = "cboDefValueFHA"
        Me.cboDefValueFHA.Items.AddRange(New Object() {"", "HOY"})
        Me.PnlFecha.Controls.Add(Me.cboDefValueFHA)
        Me.PnlTexto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlTexto.AutoScroll = True
        Me.PnlTexto.Visible = False
        Me.Controls.Add(Me.PnlTexto)
        Dim lbl_txtnomCampoTXT As New System.Windows.Forms.Label With {.Text = "nom Campo TXT", .Location = New System.Drawing.Point(402, 195), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlTexto.Controls.Add(lbl_txtnomCampoTXT)
        Me.txtnomCampoTXT.Location = New System.Drawing.Point(557, 192)
        Me.txtnomCampoTXT.Size = New System.Drawing.Size(220, 20)
        Me.txtnomCampoTXT.Name = "txtnomCampoTXT"
        Me.PnlTexto.Controls.Add(Me.txtnomCampoTXT)
        Dim lbl_cmbcampollaveTXT As New System.Windows.Forms.Label With {.Text = "campollave TXT", .Location = New System.Drawing.Point(12, 225), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlTexto.Controls.Add(lbl_cmbcampollaveTXT)
        Me.cmbcampollaveTXT.Location = New System.Drawing.Point(167, 222)
        Me.cmbcampollaveTXT.Size = New System.Drawing.Size(220, 20)
        Me.cmbcampollaveTXT.Name = "cmbcampollaveTXT"
        Me.cmbcampollaveTXT.Items.AddRange(New Object() {"No", "Si"})
        Me.PnlTexto.Controls.Add(Me.cmbcampollaveTXT)
        Dim lbl_txtcampofiltroTXT As New System.Windows.Forms.Label With {.Text = "campofiltro TXT", .Location = New System.Drawing.Point(402, 225), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlTexto.Controls.Add(lbl_txtcampofiltroTXT)
        Me.txtcampofiltroTXT.Location = New System.Drawing.Point(557, 222)
        Me.txtcampofiltroTXT.Size = New System.Drawing.Size(220, 20)
        Me.txtcampofiltroTXT.Name = "txtcampofiltroTXT"
        Me.PnlTexto.Controls.Add(Me.txtcampofiltroTXT)
        Me.PnlClave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlClave.AutoScroll = True
        Me.PnlClave.Visible = False
        Me.Controls.Add(Me.PnlClave)
        Dim lbl_cmbcampollaveCVE As New System.Windows.Forms.Label With {.Text = "campollave CVE", .Location = New System.Drawing.Point(12, 105), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlClave.Controls.Add(lbl_cmbcampollaveCVE)
        Me.cmbcampollaveCVE.Location = New System.Drawing.Point(167, 102)
        Me.cmbcampollaveCVE.Size = New System.Drawing.Size(220, 20)
        Me.cmbcampollaveCVE.Name = "cmbcampollaveCVE"
        Me.cmbcampollaveCVE.Items.AddRange(New Object() {"No", "Si"})
        Me.PnlClave.Controls.Add(Me.cmbcampollaveCVE)
        Dim lbl_txtcampofiltroCVE As New System.Windows.Forms.Label With {.Text = "campofiltro CVE", .Location = New System.Drawing.Point(402, 105), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlClave.Controls.Add(lbl_txtcampofiltroCVE)
        Me.txtcampofiltroCVE.Location = New System.Drawing.Point(557, 102)
        Me.txtcampofiltroCVE.Size = New System.Drawing.Size(220, 20)
        Me.txtcampofiltroCVE.Name = "txtcampofiltroCVE"
        Me.PnlClave.Controls.Add(Me.txtcampofiltroCVE)
        Dim lbl_txttablabindingCVE As New System.Windows.Forms.Label With {.Text = "tablabinding CVE", .Location = New System.Drawing.Point(12, 135), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlClave.Controls.Add(lbl_txttablabindingCVE)
        Me.txttablabindingCVE.Location = New System.Drawing.Point(167, 132)
        Me.txttablabindingCVE.Size = New System.Drawing.Size(220, 20)
        Me.txttablabindingCVE.Name = "txttablabindingCVE"
        Me.PnlClave.Controls.Add(Me.txttablabindingCVE)
        Dim lbl_txtayudaCVE As New System.Windows.Forms.Label With {.Text = "ayuda CVE", .Location = New System.Drawing.Point(402, 135), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlClave.Controls.Add(lbl_txtayudaCVE)
        Me.txtayudaCVE.Location = New System.Drawing.Point(557, 132)
        Me.txtayudaCVE.Size = New System.Drawing.Size(220, 20)
        Me.txtayudaCVE.Name = "txtayudaCVE"
        Me.PnlClave.Controls.Add(Me.txtayudaCVE)
        Dim lbl_txtnomcampoCVE As New System.Windows.Forms.Label With {.Text = "nomcampo CVE", .Location = New System.Drawing.Point(12, 165), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlClave.Controls.Add(lbl_txtnomcampoCVE)
        Me.txtnomcampoCVE.Location = New System.Drawing.Point(167, 162)
        Me.txtnomcampoCVE.Size = New System.Drawing.Size(220, 20)
        Me.txtnomcampoCVE.Name = "txtnomcampoCVE"
        Me.PnlClave.Controls.Add(Me.txtnomcampoCVE)
        Dim lbl_txttablapasswordCVE As New System.Windows.Forms.Label With {.Text = "tablapassword CVE", .Location = New System.Drawing.Point(402, 165), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlClave.Controls.Add(lbl_txttablapasswordCVE)
        Me.txttablapasswordCVE.Location = New System.Drawing.Point(557, 162)
        Me.txttablapasswordCVE.Size = New System.Drawing.Size(220, 20)
        Me.txttablapasswordCVE.Name = "txttablapasswordCVE"
        Me.PnlClave.Controls.Add(Me.txttablapasswordCVE)
        Dim lbl_cmbcampollaveNUM As New System.Windows.Forms.Label With {.Text = "campollave NUM", .Location = New System.Drawing.Point(12, 75), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlNumero.Controls.Add(lbl_cmbcampollaveNUM)
        Me.cmbcampollaveNUM.Location = New System.Drawing.Point(167, 72)
        Me.cmbcampollaveNUM.Size = New System.Drawing.Size(220, 20)
        Me.cmbcampollaveNUM.Name = "cmbcampollaveNUM"
        Me.cmbcampollaveNUM.Items.AddRange(New Object() {"No", "Si"})
        Me.PnlNumero.Controls.Add(Me.cmbcampollaveNUM)
        Dim lbl_txttablabindingNUM As New System.Windows.Forms.Label With {.Text = "tablabinding NUM", .Location = New System.Drawing.Point(402, 75), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlNumero.Controls.Add(lbl_txttablabindingNUM)
        Me.txttablabindingNUM.Location = New System.Drawing.Point(557, 72)
        Me.txttablabindingNUM.Size = New System.Drawing.Size(220, 20)
        Me.txttablabindingNUM.Name = "txttablabindingNUM"
        Me.PnlNumero.Controls.Add(Me.txttablabindingNUM)
        Dim lbl_txtnomcampoNUM As New System.Windows.Forms.Label With {.Text = "nomcampo NUM", .Location = New System.Drawing.Point(12, 105), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlNumero.Controls.Add(lbl_txtnomcampoNUM)
        Me.txtnomcampoNUM.Location = New System.Drawing.Point(167, 102)
        Me.txtnomcampoNUM.Size = New System.Drawing.Size(220, 20)
        Me.txtnomcampoNUM.Name = "txtnomcampoNUM"
        Me.PnlNumero.Controls.Add(Me.txtnomcampoNUM)
        Me.PnlFecha.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFecha.AutoScroll = True
        Me.PnlFecha.Visible = False
        Me.Controls.Add(Me.PnlFecha)
        Me.btnaceptar.Text = "Aceptar"
        Me.btnaceptar.Location = New System.Drawing.Point(620, 8)
        Me.btnaceptar.Size = New System.Drawing.Size(80, 24)
        Me.btnaceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonPanelControl.Controls.Add(Me.btnaceptar)
        Me.PnlNumero.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlNumero.AutoScroll = True
        Me.PnlNumero.Visible = False
        Me.Controls.Add(Me.PnlNumero)
        Dim lbl_cmbvisibleFHA As New System.Windows.Forms.Label With {.Text = "visible FHA", .Location = New System.Drawing.Point(402, 105), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlFecha.Controls.Add(lbl_cmbvisibleFHA)
        Me.cmbvisibleFHA.Location = New System.Drawing.Point(557, 102)
        Me.cmbvisibleFHA.Size = New System.Drawing.Size(220, 20)
        Me.cmbvisibleFHA.Name = "cmbvisibleFHA"
        Me.cmbvisibleFHA.Items.AddRange(New Object() {"No", "Si"})
        Me.PnlFecha.Controls.Add(Me.cmbvisibleFHA)
        Dim lbl_cmbcampollaveFHA As New System.Windows.Forms.Label With {.Text = "campollave FHA", .Location = New System.Drawing.Point(12, 135), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlFecha.Controls.Add(lbl_cmbcampollaveFHA)
        Me.cmbcampollaveFHA.Location = New System.Drawing.Point(167, 132)
        Me.cmbcampollaveFHA.Size = New System.Drawing.Size(220, 20)
        Me.cmbcampollaveFHA.Name = "cmbcampollaveFHA"
        Me.cmbcampollaveFHA.Items.AddRange(New Object() {"No", "Si"})
        Me.PnlFecha.Controls.Add(Me.cmbcampollaveFHA)
        Dim lbl_cmbcampopadreNUM As New System.Windows.Forms.Label With {.Text = "campopadre NUM", .Location = New System.Drawing.Point(402, 105), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlNumero.Controls.Add(lbl_cmbcampopadreNUM)
        Me.cmbcampopadreNUM.Location = New System.Drawing.Point(557, 102)
        Me.cmbcampopadreNUM.Size = New System.Drawing.Size(220, 20)
        Me.cmbcampopadreNUM.Name = "cmbcampopadreNUM"
        Me.PnlNumero.Controls.Add(Me.cmbcampopadreNUM)
        Dim lbl_cmbUnicoNUM As New System.Windows.Forms.Label With {.Text = "Unico NUM", .Location = New System.Drawing.Point(12, 135), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlNumero.Controls.Add(lbl_cmbUnicoNUM)
        Me.cmbUnicoNUM.Location = New System.Drawing.Point(167, 132)
        Me.cmbUnicoNUM.Size = New System.Drawing.Size(220, 20)
        Me.cmbUnicoNUM.Name = "cmbUnicoNUM"
        Me.cmbUnicoNUM.Items.AddRange(New Object() {"No", "Si"})
        Me.PnlNumero.Controls.Add(Me.cmbUnicoNUM)
        Dim lbl_txtAyudaNum As New System.Windows.Forms.Label With {.Text = "Ayuda Num", .Location = New System.Drawing.Point(402, 135), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlNumero.Controls.Add(lbl_txtAyudaNum)
        Me.txtAyudaNum.Location = New System.Drawing.Point(557, 132)
        Me.txtAyudaNum.Size = New System.Drawing.Size(220, 20)
        Me.txtAyudaNum.Name = "txtAyudaNum"
        Me.PnlNumero.Controls.Add(Me.txtAyudaNum)
        Dim lbl_txtcampofiltroNUM As New System.Windows.Forms.Label With {.Text = "campofiltro NUM", .Location = New System.Drawing.Point(12, 165), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlNumero.Controls.Add(lbl_txtcampofiltroNUM)
        Me.txtcampofiltroNUM.Location = New System.Drawing.Point(167, 162)
        Me.txtcampofiltroNUM.Size = New System.Drawing.Size(220, 20)
        Me.txtcampofiltroNUM.Name = "txtcampofiltroNUM"
        Me.PnlNumero.Controls.Add(Me.txtcampofiltroNUM)
        Dim lbl_cmbRelacionalNUM As New System.Windows.Forms.Label With {.Text = "Relacional NUM", .Location = New System.Drawing.Point(402, 165), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlNumero.Controls.Add(lbl_cmbRelacionalNUM)
        Me.cmbRelacionalNUM.Location = New System.Drawing.Point(557, 162)
        Me.cmbRelacionalNUM.Size = New System.Drawing.Size(220, 20)
        Me.cmbRelacionalNUM.Name = "cmbRelacionalNUM"
        Me.cmbRelacionalNUM.Items.AddRange(New Object() {"No", "Si"})
        Me.PnlNumero.Controls.Add(Me.cmbRelacionalNUM)
        Dim lbl_NumEnvironmentVariableComboBoxEdit As New System.Windows.Forms.Label With {.Text = "Num Environment Variable", .Location = New System.Drawing.Point(12, 195), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlNumero.Controls.Add(lbl_NumEnvironmentVariableComboBoxEdit)
        Me.NumEnvironmentVariableComboBoxEdit.Location = New System.Drawing.Point(167, 192)
        Me.NumEnvironmentVariableComboBoxEdit.Size = New System.Drawing.Size(220, 20)
        Me.NumEnvironmentVariableComboBoxEdit.Name = "NumEnvironmentVariableComboBoxEdit"
        Me.PnlNumero.Controls.Add(Me.NumEnvironmentVariableComboBoxEdit)
        Dim lbl_TXTEnvironmentVariableComboBoxEdit As New System.Windows.Forms.Label With {.Text = "Environment Variable", .Location = New System.Drawing.Point(12, 255), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlTexto.Controls.Add(lbl_TXTEnvironmentVariableComboBoxEdit)
        Me.TXTEnvironmentVariableComboBoxEdit.Location = New System.Drawing.Point(167, 252)
        Me.TXTEnvironmentVariableComboBoxEdit.Size = New System.Drawing.Size(220, 20)
        Me.TXTEnvironmentVariableComboBoxEdit.Name = "TXTEnvironmentVariableComboBoxEdit"
        Me.PnlTexto.Controls.Add(Me.TXTEnvironmentVariableComboBoxEdit)
        Dim lbl_FHAEnvironmentVariableComboBoxEdit As New System.Windows.Forms.Label With {.Text = "Environment Variable", .Location = New System.Drawing.Point(402, 135), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlFecha.Controls.Add(lbl_FHAEnvironmentVariableComboBoxEdit)
        Me.FHAEnvironmentVariableComboBoxEdit.Location = New System.Drawing.Point(557, 132)
        Me.FHAEnvironmentVariableComboBoxEdit.Size = New System.Drawing.Size(220, 20)
        Me.FHAEnvironmentVariableComboBoxEdit.Name = "FHAEnvironmentVariableComboBoxEdit"
        Me.PnlFecha.Controls.Add(Me.FHAEnvironmentVariableComboBoxEdit)
        Dim lbl_CVEEnvironmentVariableComboBoxEdit As New System.Windows.Forms.Label With {.Text = "Environment Variable", .Location = New System.Drawing.Point(12, 195), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlClave.Controls.Add(lbl_CVEEnvironmentVariableComboBoxEdit)
        Me.CVEEnvironmentVariableComboBoxEdit.Location = New System.Drawing.Point(167, 192)
        Me.CVEEnvironmentVariableComboBoxEdit.Size = New System.Drawing.Size(220, 20)
        Me.CVEEnvironmentVariableComboBoxEdit.Name = "CVEEnvironmentVariableComboBoxEdit"
        Me.PnlClave.Controls.Add(Me.CVEEnvironmentVariableComboBoxEdit)
        Dim lbl_CVEDescriptionTextEdit As New System.Windows.Forms.Label With {.Text = "Description", .Location = New System.Drawing.Point(402, 195), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlClave.Controls.Add(lbl_CVEDescriptionTextEdit)
        Me.CVEDescriptionTextEdit.Location = New System.Drawing.Point(557, 192)
        Me.CVEDescriptionTextEdit.Size = New System.Drawing.Size(220, 20)
        Me.CVEDescriptionTextEdit.Name = "CVEDescriptionTextEdit"
        Me.PnlClave.Controls.Add(Me.CVEDescriptionTextEdit)
        Dim lbl_CVEIsMandatoryComboBoxEdit As New System.Windows.Forms.Label With {.Text = "Is Mandatory", .Location = New System.Drawing.Point(12, 225), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlClave.Controls.Add(lbl_CVEIsMandatoryComboBoxEdit)
        Me.CVEIsMandatoryComboBoxEdit.Location = New System.Drawing.Point(167, 222)
        Me.CVEIsMandatoryComboBoxEdit.Size = New System.Drawing.Size(220, 20)
        Me.CVEIsMandatoryComboBoxEdit.Name = "CVEIsMandatoryComboBoxEdit"
        Me.CVEIsMandatoryComboBoxEdit.Properties.Items.AddRange(New Object() {"No", "Si"})
        Me.PnlClave.Controls.Add(Me.CVEIsMandatoryComboBoxEdit)
        Dim lbl_CVESearchFieldComboBoxEdit As New System.Windows.Forms.Label With {.Text = "Search Field", .Location = New System.Drawing.Point(402, 225), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlClave.Controls.Add(lbl_CVESearchFieldComboBoxEdit)
        Me.CVESearchFieldComboBoxEdit.Location = New System.Drawing.Point(557, 222)
        Me.CVESearchFieldComboBoxEdit.Size = New System.Drawing.Size(220, 20)
        Me.CVESearchFieldComboBoxEdit.Name = "CVESearchFieldComboBoxEdit"
        Me.PnlClave.Controls.Add(Me.CVESearchFieldComboBoxEdit)
        Dim lbl_CVETabIndexSpinEdit As New System.Windows.Forms.Label With {.Text = "Tab Index", .Location = New System.Drawing.Point(12, 255), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlClave.Controls.Add(lbl_CVETabIndexSpinEdit)
        Me.CVETabIndexSpinEdit.Location = New System.Drawing.Point(167, 252)
        Me.CVETabIndexSpinEdit.Size = New System.Drawing.Size(220, 20)
        Me.CVETabIndexSpinEdit.Name = "CVETabIndexSpinEdit"
        Me.PnlClave.Controls.Add(Me.CVETabIndexSpinEdit)
        Dim lbl_CVEWidthTextEdit As New System.Windows.Forms.Label With {.Text = "Width", .Location = New System.Drawing.Point(402, 255), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlClave.Controls.Add(lbl_CVEWidthTextEdit)
        Me.CVEWidthTextEdit.Location = New System.Drawing.Point(557, 252)
        Me.CVEWidthTextEdit.Size = New System.Drawing.Size(220, 20)
        Me.CVEWidthTextEdit.Name = "CVEWidthTextEdit"
        Me.PnlClave.Controls.Add(Me.CVEWidthTextEdit)
        Dim lbl_CVEHideComboBoxEdit As New System.Windows.Forms.Label With {.Text = "Hide", .Location = New System.Drawing.Point(12, 285), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlClave.Controls.Add(lbl_CVEHideComboBoxEdit)
        Me.CVEHideComboBoxEdit.Location = New System.Drawing.Point(167, 282)
        Me.CVEHideComboBoxEdit.Size = New System.Drawing.Size(220, 20)
        Me.CVEHideComboBoxEdit.Name = "CVEHideComboBoxEdit"
        Me.CVEHideComboBoxEdit.Properties.Items.AddRange(New Object() {"No", "Si"})
        Me.PnlClave.Controls.Add(Me.CVEHideComboBoxEdit)
        Dim lbl_CVEReadOnlyComboBoxEdit As New System.Windows.Forms.Label With {.Text = "Read Only", .Location = New System.Drawing.Point(402, 285), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlClave.Controls.Add(lbl_CVEReadOnlyComboBoxEdit)
        Me.CVEReadOnlyComboBoxEdit.Location = New System.Drawing.Point(557, 282)
        Me.CVEReadOnlyComboBoxEdit.Size = New System.Drawing.Size(220, 20)
        Me.CVEReadOnlyComboBoxEdit.Name = "CVEReadOnlyComboBoxEdit"
        Me.CVEReadOnlyComboBoxEdit.Properties.Items.AddRange(New Object() {"No", "Si"})
        Me.PnlClave.Controls.Add(Me.CVEReadOnlyComboBoxEdit)
        Dim lbl_CVEDefaultValueTextEdit As New System.Windows.Forms.Label With {.Text = "Default Value", .Location = New System.Drawing.Point(12, 315), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlClave.Controls.Add(lbl_CVEDefaultValueTextEdit)
        Me.CVEDefaultValueTextEdit.Location = New System.Drawing.Point(167, 312)
        Me.CVEDefaultValueTextEdit.Size = New System.Drawing.Size(220, 20)
        Me.CVEDefaultValueTextEdit.Name = "CVEDefaultValueTextEdit"
        Me.PnlClave.Controls.Add(Me.CVEDefaultValueTextEdit)
        Dim lbl_CVEFieldNameTextEdit As New System.Windows.Forms.Label With {.Text = "Field Name", .Location = New System.Drawing.Point(402, 315), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlClave.Controls.Add(lbl_CVEFieldNameTextEdit)
        Me.CVEFieldNameTextEdit.Location = New System.Drawing.Point(557, 312)
        Me.CVEFieldNameTextEdit.Size = New System.Drawing.Size(220, 20)
        Me.CVEFieldNameTextEdit.Name = "CVEFieldNameTextEdit"
        Me.PnlClave.Controls.Add(Me.CVEFieldNameTextEdit)
        Dim lbl_CVEDocumentationMemoEdit As New System.Windows.Forms.Label With {.Text = "Documentation", .Location = New System.Drawing.Point(12, 345), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlClave.Controls.Add(lbl_CVEDocumentationMemoEdit)
        Me.CVEDocumentationMemoEdit.Location = New System.Drawing.Point(167, 342)
        Me.CVEDocumentationMemoEdit.Size = New System.Drawing.Size(220, 20)
        Me.CVEDocumentationMemoEdit.Name = "CVEDocumentationMemoEdit"
        Me.PnlClave.Controls.Add(Me.CVEDocumentationMemoEdit)
        Dim lbl_NUMDescriptionTextEdit As New System.Windows.Forms.Label With {.Text = "Description", .Location = New System.Drawing.Point(402, 195), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlNumero.Controls.Add(lbl_NUMDescriptionTextEdit)
        Me.NUMDescriptionTextEdit.Location = New System.Drawing.Point(557, 192)
        Me.NUMDescriptionTextEdit.Size = New System.Drawing.Size(220, 20)
        Me.NUMDescriptionTextEdit.Name = "NUMDescriptionTextEdit"
        Me.PnlNumero.Controls.Add(Me.NUMDescriptionTextEdit)
        Dim lbl_NUMMandatoryComboBoxEdit As New System.Windows.Forms.Label With {.Text = "Mandatory", .Location = New System.Drawing.Point(12, 225), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlNumero.Controls.Add(lbl_NUMMandatoryComboBoxEdit)
        Me.NUMMandatoryComboBoxEdit.Location = New System.Drawing.Point(167, 222)
        Me.NUMMandatoryComboBoxEdit.Size = New System.Drawing.Size(220, 20)
        Me.NUMMandatoryComboBoxEdit.Name = "NUMMandatoryComboBoxEdit"
        Me.NUMMandatoryComboBoxEdit.Properties.Items.AddRange(New Object() {"No", "Si"})
        Me.PnlNumero.Controls.Add(Me.NUMMandatoryComboBoxEdit)
        Dim lbl_NUMLinkToBookButtonEdit As New System.Windows.Forms.Label With {.Text = "Link To Book", .Location = New System.Drawing.Point(402, 225), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlNumero.Controls.Add(lbl_NUMLinkToBookButtonEdit)
        Me.NUMLinkToBookButtonEdit.Location = New System.Drawing.Point(557, 222)
        Me.NUMLinkToBookButtonEdit.Size = New System.Drawing.Size(220, 20)
        Me.NUMLinkToBookButtonEdit.Name = "NUMLinkToBookButtonEdit"
        Me.PnlNumero.Controls.Add(Me.NUMLinkToBookButtonEdit)
        Dim lbl_NUMUseColorComboBoxEdit As New System.Windows.Forms.Label With {.Text = "Use Color", .Location = New System.Drawing.Point(12, 255), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlNumero.Controls.Add(lbl_NUMUseColorComboBoxEdit)
        Me.NUMUseColorComboBoxEdit.Location = New System.Drawing.Point(167, 252)
        Me.NUMUseColorComboBoxEdit.Size = New System.Drawing.Size(220, 20)
        Me.NUMUseColorComboBoxEdit.Name = "NUMUseColorComboBoxEdit"
        Me.NUMUseColorComboBoxEdit.Properties.Items.AddRange(New Object() {"No", "Si"})
        Me.PnlNumero.Controls.Add(Me.NUMUseColorComboBoxEdit)
        Dim lbl_NUMLinkToViewButtonEdit As New System.Windows.Forms.Label With {.Text = "Link To View", .Location = New System.Drawing.Point(402, 255), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlNumero.Controls.Add(lbl_NUMLinkToViewButtonEdit)
        Me.NUMLinkToViewButtonEdit.Location = New System.Drawing.Point(557, 252)
        Me.NUMLinkToViewButtonEdit.Size = New System.Drawing.Size(220, 20)
        Me.NUMLinkToViewButtonEdit.Name = "NUMLinkToViewButtonEdit"
        Me.PnlNumero.Controls.Add(Me.NUMLinkToViewButtonEdit)
        Dim lbl_NUMDocumentationMemoEdit As New System.Windows.Forms.Label With {.Text = "Documentation", .Location = New System.Drawing.Point(12, 285), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlNumero.Controls.Add(lbl_NUMDocumentationMemoEdit)
        Me.NUMDocumentationMemoEdit.Location = New System.Drawing.Point(167, 282)
        Me.NUMDocumentationMemoEdit.Size = New System.Drawing.Size(220, 20)
        Me.NUMDocumentationMemoEdit.Name = "NUMDocumentationMemoEdit"
        Me.PnlNumero.Controls.Add(Me.NUMDocumentationMemoEdit)
        Dim lbl_NUMFieldNameTextEdit As New System.Windows.Forms.Label With {.Text = "Field Name", .Location = New System.Drawing.Point(402, 285), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlNumero.Controls.Add(lbl_NUMFieldNameTextEdit)
        Me.NUMFieldNameTextEdit.Location = New System.Drawing.Point(557, 282)
        Me.NUMFieldNameTextEdit.Size = New System.Drawing.Size(220, 20)
        Me.NUMFieldNameTextEdit.Name = "NUMFieldNameTextEdit"
        Me.PnlNumero.Controls.Add(Me.NUMFieldNameTextEdit)
        Dim lbl_NUMDefaultValueTextEdit As New System.Windows.Forms.Label With {.Text = "Default Value", .Location = New System.Drawing.Point(12, 315), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlNumero.Controls.Add(lbl_NUMDefaultValueTextEdit)
        Me.NUMDefaultValueTextEdit.Location = New System.Drawing.Point(167, 312)
        Me.NUMDefaultValueTextEdit.Size = New System.Drawing.Size(220, 20)
        Me.NUMDefaultValueTextEdit.Name = "NUMDefaultValueTextEdit"
        Me.PnlNumero.Controls.Add(Me.NUMDefaultValueTextEdit)
        Dim lbl_NUMReadOnlyComboBoxEdit As New System.Windows.Forms.Label With {.Text = "Read Only", .Location = New System.Drawing.Point(402, 315), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlNumero.Controls.Add(lbl_NUMReadOnlyComboBoxEdit)
        Me.NUMReadOnlyComboBoxEdit.Location = New System.Drawing.Point(557, 312)
        Me.NUMReadOnlyComboBoxEdit.Size = New System.Drawing.Size(220, 20)
        Me.NUMReadOnlyComboBoxEdit.Name = "NUMReadOnlyComboBoxEdit"
        Me.NUMReadOnlyComboBoxEdit.Properties.Items.AddRange(New Object() {"No", "Si"})
        Me.PnlNumero.Controls.Add(Me.NUMReadOnlyComboBoxEdit)
        Dim lbl_NUMHideComboBoxEdit As New System.Windows.Forms.Label With {.Text = "Hide", .Location = New System.Drawing.Point(12, 345), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlNumero.Controls.Add(lbl_NUMHideComboBoxEdit)
        Me.NUMHideComboBoxEdit.Location = New System.Drawing.Point(167, 342)
        Me.NUMHideComboBoxEdit.Size = New System.Drawing.Size(220, 20)
        Me.NUMHideComboBoxEdit.Name = "NUMHideComboBoxEdit"
        Me.NUMHideComboBoxEdit.Properties.Items.AddRange(New Object() {"No", "Si"})
        Me.PnlNumero.Controls.Add(Me.NUMHideComboBoxEdit)
        Dim lbl_NUMWidthTextEdit As New System.Windows.Forms.Label With {.Text = "Width", .Location = New System.Drawing.Point(402, 345), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlNumero.Controls.Add(lbl_NUMWidthTextEdit)
        Me.NUMWidthTextEdit.Location = New System.Drawing.Point(557, 342)
        Me.NUMWidthTextEdit.Size = New System.Drawing.Size(220, 20)
        Me.NUMWidthTextEdit.Name = "NUMWidthTextEdit"
        Me.PnlNumero.Controls.Add(Me.NUMWidthTextEdit)
        Dim lbl_NUMTabIndexSpinEdit As New System.Windows.Forms.Label With {.Text = "Tab Index", .Location = New System.Drawing.Point(12, 375), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlNumero.Controls.Add(lbl_NUMTabIndexSpinEdit)
        Me.NUMTabIndexSpinEdit.Location = New System.Drawing.Point(167, 372)
        Me.NUMTabIndexSpinEdit.Size = New System.Drawing.Size(220, 20)
        Me.NUMTabIndexSpinEdit.Name = "NUMTabIndexSpinEdit"
        Me.PnlNumero.Controls.Add(Me.NUMTabIndexSpinEdit)
        Dim lbl_NUMSearchFieldComboBoxEdit As New System.Windows.Forms.Label With {.Text = "Search Field", .Location = New System.Drawing.Point(402, 375), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlNumero.Controls.Add(lbl_NUMSearchFieldComboBoxEdit)
        Me.NUMSearchFieldComboBoxEdit.Location = New System.Drawing.Point(557, 372)
        Me.NUMSearchFieldComboBoxEdit.Size = New System.Drawing.Size(220, 20)
        Me.NUMSearchFieldComboBoxEdit.Name = "NUMSearchFieldComboBoxEdit"
        Me.PnlNumero.Controls.Add(Me.NUMSearchFieldComboBoxEdit)
        Dim lbl_NUMValidationButtonEdit As New System.Windows.Forms.Label With {.Text = "Validation", .Location = New System.Drawing.Point(12, 405), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlNumero.Controls.Add(lbl_NUMValidationButtonEdit)
        Me.NUMValidationButtonEdit.Location = New System.Drawing.Point(167, 402)
        Me.NUMValidationButtonEdit.Size = New System.Drawing.Size(220, 20)
        Me.NUMValidationButtonEdit.Name = "NUMValidationButtonEdit"
        Me.PnlNumero.Controls.Add(Me.NUMValidationButtonEdit)
        Dim lbl_NUMDisplayFormatButtonEdit As New System.Windows.Forms.Label With {.Text = "Display Format", .Location = New System.Drawing.Point(402, 405), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlNumero.Controls.Add(lbl_NUMDisplayFormatButtonEdit)
        Me.NUMDisplayFormatButtonEdit.Location = New System.Drawing.Point(557, 402)
        Me.NUMDisplayFormatButtonEdit.Size = New System.Drawing.Size(220, 20)
        Me.NUMDisplayFormatButtonEdit.Name = "NUMDisplayFormatButtonEdit"
        Me.PnlNumero.Controls.Add(Me.NUMDisplayFormatButtonEdit)
        Dim lbl_TXTDescriptionTextEdit As New System.Windows.Forms.Label With {.Text = "Description", .Location = New System.Drawing.Point(402, 255), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlTexto.Controls.Add(lbl_TXTDescriptionTextEdit)
        Me.TXTDescriptionTextEdit.Location = New System.Drawing.Point(557, 252)
        Me.TXTDescriptionTextEdit.Size = New System.Drawing.Size(220, 20)
        Me.TXTDescriptionTextEdit.Name = "TXTDescriptionTextEdit"
        Me.PnlTexto.Controls.Add(Me.TXTDescriptionTextEdit)
        Dim lbl_TXTMandatoryComboBoxEdit As New System.Windows.Forms.Label With {.Text = "Mandatory", .Location = New System.Drawing.Point(12, 285), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlTexto.Controls.Add(lbl_TXTMandatoryComboBoxEdit)
        Me.TXTMandatoryComboBoxEdit.Location = New System.Drawing.Point(167, 282)
        Me.TXTMandatoryComboBoxEdit.Size = New System.Drawing.Size(220, 20)
        Me.TXTMandatoryComboBoxEdit.Name = "TXTMandatoryComboBoxEdit"
        Me.TXTMandatoryComboBoxEdit.Properties.Items.AddRange(New Object() {"No", "Si"})
        Me.PnlTexto.Controls.Add(Me.TXTMandatoryComboBoxEdit)
        Dim lbl_TXTSearchFieldComboBoxEdit As New System.Windows.Forms.Label With {.Text = "Search Field", .Location = New System.Drawing.Point(402, 285), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlTexto.Controls.Add(lbl_TXTSearchFieldComboBoxEdit)
        Me.TXTSearchFieldComboBoxEdit.Location = New System.Drawing.Point(557, 282)
        Me.TXTSearchFieldComboBoxEdit.Size = New System.Drawing.Size(220, 20)
        Me.TXTSearchFieldComboBoxEdit.Name = "TXTSearchFieldComboBoxEdit"
        Me.PnlTexto.Controls.Add(Me.TXTSearchFieldComboBoxEdit)
        Dim lbl_TXTTabindexSpinEdit As New System.Windows.Forms.Label With {.Text = "Tabindex", .Location = New System.Drawing.Point(12, 315), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlTexto.Controls.Add(lbl_TXTTabindexSpinEdit)
        Me.TXTTabindexSpinEdit.Location = New System.Drawing.Point(167, 312)
        Me.TXTTabindexSpinEdit.Size = New System.Drawing.Size(220, 20)
        Me.TXTTabindexSpinEdit.Name = "TXTTabindexSpinEdit"
        Me.PnlTexto.Controls.Add(Me.TXTTabindexSpinEdit)
        Dim lbl_TXTWidthSpinEdit As New System.Windows.Forms.Label With {.Text = "Width", .Location = New System.Drawing.Point(402, 315), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlTexto.Controls.Add(lbl_TXTWidthSpinEdit)
        Me.TXTWidthSpinEdit.Location = New System.Drawing.Point(557, 312)
        Me.TXTWidthSpinEdit.Size = New System.Drawing.Size(220, 20)
        Me.TXTWidthSpinEdit.Name = "TXTWidthSpinEdit"
        Me.PnlTexto.Controls.Add(Me.TXTWidthSpinEdit)
        Dim lbl_TXTHideComboBoxEdit As New System.Windows.Forms.Label With {.Text = "Hide", .Location = New System.Drawing.Point(12, 345), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlTexto.Controls.Add(lbl_TXTHideComboBoxEdit)
        Me.TXTHideComboBoxEdit.Location = New System.Drawing.Point(167, 342)
        Me.TXTHideComboBoxEdit.Size = New System.Drawing.Size(220, 20)
        Me.TXTHideComboBoxEdit.Name = "TXTHideComboBoxEdit"
        Me.TXTHideComboBoxEdit.Properties.Items.AddRange(New Object() {"No", "Si"})
        Me.PnlTexto.Controls.Add(Me.TXTHideComboBoxEdit)
        Dim lbl_txttablabindingFHA As New System.Windows.Forms.Label With {.Text = "tablabinding FHA", .Location = New System.Drawing.Point(12, 165), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlFecha.Controls.Add(lbl_txttablabindingFHA)
        Me.txttablabindingFHA.Location = New System.Drawing.Point(167, 162)
        Me.txttablabindingFHA.Size = New System.Drawing.Size(220, 20)
        Me.txttablabindingFHA.Name = "txttablabindingFHA"
        Me.PnlFecha.Controls.Add(Me.txttablabindingFHA)
        Dim lbl_txtdescripcionFHA As New System.Windows.Forms.Label With {.Text = "descripcion FHA", .Location = New System.Drawing.Point(402, 165), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlFecha.Controls.Add(lbl_txtdescripcionFHA)
        Me.txtdescripcionFHA.Location = New System.Drawing.Point(557, 162)
        Me.txtdescripcionFHA.Size = New System.Drawing.Size(220, 20)
        Me.txtdescripcionFHA.Name = "txtdescripcionFHA"
        Me.PnlFecha.Controls.Add(Me.txtdescripcionFHA)
        Dim lbl_txttabindexFHA As New System.Windows.Forms.Label With {.Text = "tabindex FHA", .Location = New System.Drawing.Point(12, 195), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlFecha.Controls.Add(lbl_txttabindexFHA)
        Me.txttabindexFHA.Location = New System.Drawing.Point(167, 192)
        Me.txttabindexFHA.Size = New System.Drawing.Size(220, 20)
        Me.txttabindexFHA.Name = "txttabindexFHA"
        Me.PnlFecha.Controls.Add(Me.txttabindexFHA)
        Dim lbl_txtnomCampoFHA As New System.Windows.Forms.Label With {.Text = "nom Campo FHA", .Location = New System.Drawing.Point(402, 195), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlFecha.Controls.Add(lbl_txtnomCampoFHA)
        Me.txtnomCampoFHA.Location = New System.Drawing.Point(557, 192)
        Me.txtnomCampoFHA.Size = New System.Drawing.Size(220, 20)
        Me.txtnomCampoFHA.Name = "txtnomCampoFHA"
        Me.PnlFecha.Controls.Add(Me.txtnomCampoFHA)
        Dim lbl_cmbcampopadreTXT As New System.Windows.Forms.Label With {.Text = "campopadre TXT", .Location = New System.Drawing.Point(402, 345), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlTexto.Controls.Add(lbl_cmbcampopadreTXT)
        Me.cmbcampopadreTXT.Location = New System.Drawing.Point(557, 342)
        Me.cmbcampopadreTXT.Size = New System.Drawing.Size(220, 20)
        Me.cmbcampopadreTXT.Name = "cmbcampopadreTXT"
        Me.PnlTexto.Controls.Add(Me.cmbcampopadreTXT)
        Dim lbl_cmbcampopadreCVE As New System.Windows.Forms.Label With {.Text = "campopadre CVE", .Location = New System.Drawing.Point(402, 345), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlClave.Controls.Add(lbl_cmbcampopadreCVE)
        Me.cmbcampopadreCVE.Location = New System.Drawing.Point(557, 342)
        Me.cmbcampopadreCVE.Size = New System.Drawing.Size(220, 20)
        Me.cmbcampopadreCVE.Name = "cmbcampopadreCVE"
        Me.PnlClave.Controls.Add(Me.cmbcampopadreCVE)
        Dim lbl_cmbPasswordCVE As New System.Windows.Forms.Label With {.Text = "Password CVE", .Location = New System.Drawing.Point(12, 375), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlClave.Controls.Add(lbl_cmbPasswordCVE)
        Me.cmbPasswordCVE.Location = New System.Drawing.Point(167, 372)
        Me.cmbPasswordCVE.Size = New System.Drawing.Size(220, 20)
        Me.cmbPasswordCVE.Name = "cmbPasswordCVE"
        Me.cmbPasswordCVE.Items.AddRange(New Object() {"No", "Si"})
        Me.PnlClave.Controls.Add(Me.cmbPasswordCVE)
        Dim lbl_txtTablaBindingTXT As New System.Windows.Forms.Label With {.Text = "Tabla Binding TXT", .Location = New System.Drawing.Point(12, 375), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlTexto.Controls.Add(lbl_txtTablaBindingTXT)
        Me.txtTablaBindingTXT.Location = New System.Drawing.Point(167, 372)
        Me.txtTablaBindingTXT.Size = New System.Drawing.Size(220, 20)
        Me.txtTablaBindingTXT.Name = "txtTablaBindingTXT"
        Me.PnlTexto.Controls.Add(Me.txtTablaBindingTXT)
        Dim lbl_txtayudaTXT As New System.Windows.Forms.Label With {.Text = "ayuda TXT", .Location = New System.Drawing.Point(402, 375), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlTexto.Controls.Add(lbl_txtayudaTXT)
        Me.txtayudaTXT.Location = New System.Drawing.Point(557, 372)
        Me.txtayudaTXT.Size = New System.Drawing.Size(220, 20)
        Me.txtayudaTXT.Name = "txtayudaTXT"
        Me.PnlTexto.Controls.Add(Me.txtayudaTXT)
        Me.btncancelar.Text = "Cancelar"
        Me.btncancelar.Location = New System.Drawing.Point(706, 8)
        Me.btncancelar.Size = New System.Drawing.Size(80, 24)
        Me.btncancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonPanelControl.Controls.Add(Me.btncancelar)
        Dim lbl_txtformula As New System.Windows.Forms.Label With {.Text = "formula", .Location = New System.Drawing.Point(12, 405), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlTexto.Controls.Add(lbl_txtformula)
        Me.txtformula.Location = New System.Drawing.Point(167, 402)
        Me.txtformula.Size = New System.Drawing.Size(220, 20)
        Me.txtformula.Name = "txtformula"
        Me.PnlTexto.Controls.Add(Me.txtformula)
        Dim lbl_cmbunicoCVE As New System.Windows.Forms.Label With {.Text = "unico CVE", .Location = New System.Drawing.Point(402, 375), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlClave.Controls.Add(lbl_cmbunicoCVE)
        Me.cmbunicoCVE.Location = New System.Drawing.Point(557, 372)
        Me.cmbunicoCVE.Size = New System.Drawing.Size(220, 20)
        Me.cmbunicoCVE.Name = "cmbunicoCVE"
        Me.cmbunicoCVE.Items.AddRange(New Object() {"No", "Si"})
        Me.PnlClave.Controls.Add(Me.cmbunicoCVE)
        Dim lbl_cmbunicoTXT As New System.Windows.Forms.Label With {.Text = "unico TXT", .Location = New System.Drawing.Point(402, 405), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlTexto.Controls.Add(lbl_cmbunicoTXT)
        Me.cmbunicoTXT.Location = New System.Drawing.Point(557, 402)
        Me.cmbunicoTXT.Size = New System.Drawing.Size(220, 20)
        Me.cmbunicoTXT.Name = "cmbunicoTXT"
        Me.cmbunicoTXT.Items.AddRange(New Object() {"No", "Si"})
        Me.PnlTexto.Controls.Add(Me.cmbunicoTXT)
        Dim lbl_txtordencalculo As New System.Windows.Forms.Label With {.Text = "ordencalculo", .Location = New System.Drawing.Point(12, 435), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlTexto.Controls.Add(lbl_txtordencalculo)
        Me.txtordencalculo.Location = New System.Drawing.Point(167, 432)
        Me.txtordencalculo.Size = New System.Drawing.Size(220, 20)
        Me.txtordencalculo.Name = "txtordencalculo"
        Me.PnlTexto.Controls.Add(Me.txtordencalculo)
        Dim lbl_cmbSoloLecturaFHA As New System.Windows.Forms.Label With {.Text = "Solo Lectura FHA", .Location = New System.Drawing.Point(12, 225), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlFecha.Controls.Add(lbl_cmbSoloLecturaFHA)
        Me.cmbSoloLecturaFHA.Location = New System.Drawing.Point(167, 222)
        Me.cmbSoloLecturaFHA.Size = New System.Drawing.Size(220, 20)
        Me.cmbSoloLecturaFHA.Name = "cmbSoloLecturaFHA"
        Me.cmbSoloLecturaFHA.Items.AddRange(New Object() {"No", "Si"})
        Me.PnlFecha.Controls.Add(Me.cmbSoloLecturaFHA)
        Dim lbl_cmbRelacionalCVE As New System.Windows.Forms.Label With {.Text = "Relacional CVE", .Location = New System.Drawing.Point(12, 405), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlClave.Controls.Add(lbl_cmbRelacionalCVE)
        Me.cmbRelacionalCVE.Location = New System.Drawing.Point(167, 402)
        Me.cmbRelacionalCVE.Size = New System.Drawing.Size(220, 20)
        Me.cmbRelacionalCVE.Name = "cmbRelacionalCVE"
        Me.cmbRelacionalCVE.Items.AddRange(New Object() {"No", "Si"})
        Me.PnlClave.Controls.Add(Me.cmbRelacionalCVE)
        Dim lbl_cmbmultiple As New System.Windows.Forms.Label With {.Text = "multiple", .Location = New System.Drawing.Point(402, 405), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlClave.Controls.Add(lbl_cmbmultiple)
        Me.cmbmultiple.Location = New System.Drawing.Point(557, 402)
        Me.cmbmultiple.Size = New System.Drawing.Size(220, 20)
        Me.cmbmultiple.Name = "cmbmultiple"
        Me.cmbmultiple.Items.AddRange(New Object() {"No", "Si"})
        Me.PnlClave.Controls.Add(Me.cmbmultiple)
        Dim lbl_cmbRelacionalFHA As New System.Windows.Forms.Label With {.Text = "Relacional FHA", .Location = New System.Drawing.Point(402, 225), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlFecha.Controls.Add(lbl_cmbRelacionalFHA)
        Me.cmbRelacionalFHA.Location = New System.Drawing.Point(557, 222)
        Me.cmbRelacionalFHA.Size = New System.Drawing.Size(220, 20)
        Me.cmbRelacionalFHA.Name = "cmbRelacionalFHA"
        Me.cmbRelacionalFHA.Items.AddRange(New Object() {"No", "Si"})
        Me.PnlFecha.Controls.Add(Me.cmbRelacionalFHA)
        Dim lbl_cmbRelacionalTXT As New System.Windows.Forms.Label With {.Text = "Relacional TXT", .Location = New System.Drawing.Point(402, 435), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlTexto.Controls.Add(lbl_cmbRelacionalTXT)
        Me.cmbRelacionalTXT.Location = New System.Drawing.Point(557, 432)
        Me.cmbRelacionalTXT.Size = New System.Drawing.Size(220, 20)
        Me.cmbRelacionalTXT.Name = "cmbRelacionalTXT"
        Me.cmbRelacionalTXT.Items.AddRange(New Object() {"No", "Si"})
        Me.PnlTexto.Controls.Add(Me.cmbRelacionalTXT)
        Dim lbl_txtNombreFHA As New System.Windows.Forms.Label With {.Text = "Nombre FHA", .Location = New System.Drawing.Point(12, 255), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlFecha.Controls.Add(lbl_txtNombreFHA)
        Me.txtNombreFHA.Location = New System.Drawing.Point(167, 252)
        Me.txtNombreFHA.Size = New System.Drawing.Size(220, 20)
        Me.txtNombreFHA.Name = "txtNombreFHA"
        Me.PnlFecha.Controls.Add(Me.txtNombreFHA)
        Dim lbl_txtDocumentacionFHA As New System.Windows.Forms.Label With {.Text = "Documentacion FHA", .Location = New System.Drawing.Point(402, 255), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlFecha.Controls.Add(lbl_txtDocumentacionFHA)
        Me.txtDocumentacionFHA.Location = New System.Drawing.Point(557, 252)
        Me.txtDocumentacionFHA.Size = New System.Drawing.Size(220, 20)
        Me.txtDocumentacionFHA.Name = "txtDocumentacionFHA"
        Me.PnlFecha.Controls.Add(Me.txtDocumentacionFHA)
        Dim lbl_cmbLlaveBookFHA As New System.Windows.Forms.Label With {.Text = "Llave Book FHA", .Location = New System.Drawing.Point(12, 285), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlFecha.Controls.Add(lbl_cmbLlaveBookFHA)
        Me.cmbLlaveBookFHA.Location = New System.Drawing.Point(167, 282)
        Me.cmbLlaveBookFHA.Size = New System.Drawing.Size(220, 20)
        Me.cmbLlaveBookFHA.Name = "cmbLlaveBookFHA"
        Me.PnlFecha.Controls.Add(Me.cmbLlaveBookFHA)
        Dim lbl_cboHourType As New System.Windows.Forms.Label With {.Text = "Hour Type", .Location = New System.Drawing.Point(402, 285), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlFecha.Controls.Add(lbl_cboHourType)
        Me.cboHourType.Location = New System.Drawing.Point(557, 282)
        Me.cboHourType.Size = New System.Drawing.Size(220, 20)
        Me.cboHourType.Name = "cboHourType"
        Me.cboHourType.Items.AddRange(New Object() {"Fecha", "Hora"})
        Me.PnlFecha.Controls.Add(Me.cboHourType)
        Dim lbl_txtValidaEspNUM As New System.Windows.Forms.Label With {.Text = "Valida Esp NUM", .Location = New System.Drawing.Point(12, 435), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlNumero.Controls.Add(lbl_txtValidaEspNUM)
        Me.txtValidaEspNUM.Location = New System.Drawing.Point(167, 432)
        Me.txtValidaEspNUM.Size = New System.Drawing.Size(220, 20)
        Me.txtValidaEspNUM.Name = "txtValidaEspNUM"
        Me.PnlNumero.Controls.Add(Me.txtValidaEspNUM)
        Dim lbl_txtFuncionEspNUM As New System.Windows.Forms.Label With {.Text = "Funcion Esp NUM", .Location = New System.Drawing.Point(402, 435), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlNumero.Controls.Add(lbl_txtFuncionEspNUM)
        Me.txtFuncionEspNUM.Location = New System.Drawing.Point(557, 432)
        Me.txtFuncionEspNUM.Size = New System.Drawing.Size(220, 20)
        Me.txtFuncionEspNUM.Name = "txtFuncionEspNUM"
        Me.PnlNumero.Controls.Add(Me.txtFuncionEspNUM)
        Dim lbl_cboCalcTots As New System.Windows.Forms.Label With {.Text = "Calc Tots", .Location = New System.Drawing.Point(12, 465), .Size = New System.Drawing.Size(150, 16)}
        Me.PnlNumero.Controls.Add(lbl_cboCalcTots)
        Me.cboCalcTots.Location = New System.Drawing.Point(167, 462)
        Me.cboCalcTots.Size = New System.Drawing.Size(220, 20)
        Me.cboCalcTots.Name = "cboCalcTots"
        Me.cboCalcTots.Items.AddRange(New Object() {"No", "Si"})
        Me.PnlNumero.Controls.Add(Me.cboCalcTots)
        Me.ButtonPanelControl.SendToBack()
        Me.ClientSize = New System.Drawing.Size(800, 560)
        Me.Name = "FrmPropiedades"
        Me.Text = "Propiedades del campo"
        Me.ResumeLayout(False)
    End Sub

End Class
End Namespace
