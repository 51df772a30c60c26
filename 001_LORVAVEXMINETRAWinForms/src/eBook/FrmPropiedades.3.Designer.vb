Namespace eBook
Partial Class FrmPropiedades
    Inherits System.Windows.Forms.Form

    Friend WithEvents cboFuncionAutomTXT As System.Windows.Forms.ComboBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents txtValidaEspTXT As System.Windows.Forms.TextBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents txtFuncionEspTXT As System.Windows.Forms.TextBox
    Friend WithEvents cboFuncionAutomNUM As System.Windows.Forms.ComboBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents pnlFuncionesEspFHA As System.Windows.Forms.Panel
    Friend WithEvents cboFuncionAutomFHA As System.Windows.Forms.ComboBox
    Friend WithEvents txtValidaEspFHA As System.Windows.Forms.TextBox
    Friend WithEvents txtFuncionEspFHA As System.Windows.Forms.TextBox
    Friend WithEvents pnlFuncionesEspCVE As System.Windows.Forms.Panel
    Friend WithEvents cboFuncionAutomCVE As System.Windows.Forms.ComboBox
    Friend WithEvents txtValidaEspCVE As System.Windows.Forms.TextBox
    Friend WithEvents txtFuncionEspCVE As System.Windows.Forms.TextBox
    Friend WithEvents cboHourType As ComboBox
    Friend WithEvents Label84 As Label
    Friend WithEvents lblCalcTots As Label
    Friend WithEvents cboCalcTots As ComboBox
    Friend WithEvents Label85 As Label
    Friend WithEvents NumericFieldPropertiesNavBarControl As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents GeneralConfigNavBarGroup As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarGroupControlContainer1 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents NavBarGroupControlContainer2 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents NavBarGroupControlContainer3 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents NavBarGroupControlContainer4 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents NavBarGroupControlContainer5 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents CalculationsNavBarGroup As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NumericHelpNavBarGroup As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents DocumentImportNavBarGroup As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents SpecialFunctionsNavBarGroup As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents TextFieldPropertiesNavBarControl As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents TextGeneralConfigNavBarGroup As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarGroupControlContainer6 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents NavBarGroupControlContainer7 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents TextHelpNavBarGroup As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents TextDocumentImportNavBarGroup As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents TextSpecialFunctionsNavBarGroup As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarGroupControlContainer8 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents NavBarGroupControlContainer9 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents DateFieldPropertiesNavBarControl As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents DateGeneralConfigNavBarGroup As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents DateDocumentImportNavBarGroup As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents DateNavBarGroup As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarGroupControlContainer10 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents NavBarGroupControlContainer11 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents NavBarGroupControlContainer12 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents KeyFieldPropertiesNavBarControl As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents KeyGeneralConfigNavBarGroup As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarGroupControlContainer16 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents NavBarGroupControlContainer13 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents NavBarGroupControlContainer14 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents NavBarGroupControlContainer15 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents KeyHelpNavBarGroup As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents KeyDocumentImportNavBarGroup As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents KeySpecialFunctionsNavBarGroup As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarGroupControlContainer17 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents KeyPasswordConfigNavBarGroup As DevExpress.XtraNavBar.NavBarGroup

End Class
End Namespace
