Namespace eBook
Partial Class FrmPropiedades

    Friend WithEvents NumericHelpPanel As System.Windows.Forms.Panel
    Friend WithEvents cmbcampopadreNUM As System.Windows.Forms.ComboBox

    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbUnicoNUM As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtAyudaNum As System.Windows.Forms.TextBox
    Friend WithEvents txtcampofiltroNUM As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents cmbRelacionalNUM As System.Windows.Forms.ComboBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents NumEnvironmentVariableComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents TXTEnvironmentVariableComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents FHAEnvironmentVariableComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents FHAEnvironmentVariableLabel As System.Windows.Forms.Label
    Friend WithEvents CVEEnvironmentVariableComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents CVEGeneralConfigLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents CVEDescriptionTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents CVEDescriptionLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CVEIsMandatoryComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents CVEIsMandatoryLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CVESearchFieldComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents CVESearchFieldLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CVETabIndexSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents CVETabIndexLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CVEWidthTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CVEWidthLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CVEHideComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents CVEHideLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CVEReadOnlyComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents CVEReadonlyLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CVEDefaultValueTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DefaultValueLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CVEEnvironmentVariableLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CVEFieldNameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CVEFieldNameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CVEDocumentationMemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents CVEDocumentationLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NUMGeneralConfigLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents NUMDescriptionTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents NUMDescriptionLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NUMMandatoryComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents NUMMandatoryLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NUMLinkToBookButtonEdit As DevExpress.XtraEditors.ButtonEdit
End Class
End Namespace
