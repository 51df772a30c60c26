Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Namespace eBook.Forms
Partial Class xEBC580013

    Friend WithEvents MainSplitContainerControl As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents ConfigurationLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents CodeTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DisplayPreviewButtonCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents EmailTemplateButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents DisplayEmailButtonCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents AllowMultiselectionCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents DisplayExcelButtonCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ProcessesSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents AllowEditCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents AllowNewCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents FilterButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents SourceIdButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents SourceTypeComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents TitleTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents OptionsLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents FilterLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents AllowNewLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents AllowEditLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DisplayExcelButtonLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents AllowMultiSelectLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DisplayEmailButtonLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmailTemplateLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DisplayPreviewButtonLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PrincipalLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents TitleLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SourceTypeLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SourceIdLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Clave As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SubsetConfigXtraUserControl1 As LORVAVEX.MINETRA.WinForms.SubsetConfigXtraUserControl
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SubsetConfigRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents MainRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ReadOnlyCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents AllowDeleteCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents AllowEditOnGridCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
End Class
End Namespace
