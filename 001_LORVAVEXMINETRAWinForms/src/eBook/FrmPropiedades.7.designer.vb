Namespace eBook
Partial Class FrmPropiedades
    Inherits System.Windows.Forms.Form

    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NavBarGroupControlContainer20 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents NavBarGroupControlContainer21 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents NavBarGroup3 As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarGroup5 As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents SINODefaultValueCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents SINODefaultValueLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SINOImportacionLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents SINOImportationBookTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents SINOImportationBookLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SINOIsKeyFieldComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents SINOImportationFieldNameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SINOIsKeyFieldLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SINOImportationFieldNameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SINOSpecialFunctionsLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents SpecialFunctionsLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents SINOSpecialValidationTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SINOSpecialValidationLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SINOIsAutomaticComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents SINOSpecialFunctionTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SINOSpecialFunctionLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SINOIsAutomaticLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SINOInParameterTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SINOInParametersLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SINOOutParametersTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SINOOutParametersLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents LayoutControl3 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ComboBoxEdit1 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents TextEdit3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup7 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SINOactualizaCheckaComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents SINOactualizacheckaLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents FHAactulizaCheckaComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents CVEactualizcheckaComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents CVEactualizacheckaLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NUMactualizcheckaComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents NUMactualizacheckaLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TXTactualizacheckaComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents TXTactualizacheckaLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cboDefValueFHA As System.Windows.Forms.ComboBox
End Class
End Namespace
