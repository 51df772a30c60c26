Namespace eBook
Partial Class FrmPropiedades

    Friend WithEvents NUMLinkToBookLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NUMUseColorLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NUMUseColorComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents NUMLinkToViewButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents NUMLinkToViewLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NUMDocumentationMemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents NUMFieldNameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents NUMDefaultValueTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents NUMReadOnlyComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents NUMHideComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents NUMWidthTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents NUMTabIndexSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents NUMSearchFieldComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents NUMSeachFieldLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NUMTabIndexLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NUMWidthLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NUMHideLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NUMValidationButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents NUMValidationLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NUMReadOnlyLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NUMDefaultValueLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NUMFieldNameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NUMDocumentationLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NUMDisplayFormatButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents DisplayFormatLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TextGeneralConfigLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents TXTDescriptionTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TXTDescriptionLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TXTMandatoryComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents TXTMandatoryLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TXTSearchFieldComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents TXTSearchFieldLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TXTTabindexSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents TXTTabindexLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TXTWidthSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents TXTWidthLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TXTHideComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents TXTHideLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
End Class
End Namespace
