Namespace eBook
Partial Class FrmPropiedades

    Friend WithEvents TXTMaxLengthSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents TXTMaxLenghtLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TXTMultilineComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents TXTMultilineLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TXTReadOnlyComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents TXTReadOnlyLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TXTIsEmailComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents TXTIsEmailLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TXTDefaultValueTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TXTDefaultValueLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TXTEnvironmentVariableLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TXTFieldNameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TXTFieldNameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TXTDocumentationMemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents TXTDocumentationLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ButtonPanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents txtNUMParametrosEntrada As Windows.Forms.TextBox
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents Label2 As Windows.Forms.Label
    Friend WithEvents txtNUMParametrosSalida As Windows.Forms.TextBox
    Friend WithEvents txtTXTParametrosEntrada As Windows.Forms.TextBox
    Friend WithEvents Label7 As Windows.Forms.Label
    Friend WithEvents Label8 As Windows.Forms.Label
    Friend WithEvents txtTXTParametrosSalida As Windows.Forms.TextBox
    Friend WithEvents txtFHAParametrosEntrada As Windows.Forms.TextBox
    Friend WithEvents Label10 As Windows.Forms.Label
    Friend WithEvents Label11 As Windows.Forms.Label
    Friend WithEvents txtFhaParametrosSalida As Windows.Forms.TextBox
    Friend WithEvents txtCVEParametrosEntrada As Windows.Forms.TextBox
    Friend WithEvents Label12 As Windows.Forms.Label
    Friend WithEvents Label14 As Windows.Forms.Label
    Friend WithEvents txtCVEParametrosSalida As Windows.Forms.TextBox
    Friend WithEvents pnlSINO As Windows.Forms.Panel
    Friend WithEvents SINONavBarControl As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents NavBarGroup1 As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarGroupControlContainer18 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents SINODocumentationMemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents SINOFieldNameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SINOReadOnlyComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents SINOHideComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents SINOTabIndexSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents SINOSearchFieldComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtDescripcionSINO As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
End Class
End Namespace
