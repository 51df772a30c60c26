Namespace eBook.Forms
Partial Class xEBR120011
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    Friend WithEvents ReportWizardControl As DevExpress.XtraWizard.WizardControl
    Friend WithEvents WelcomeWizardPage1 As DevExpress.XtraWizard.WelcomeWizardPage
    Friend WithEvents SeleccionDeBooksWizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents CompletionWizardPage1 As DevExpress.XtraWizard.CompletionWizardPage
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents MasterBookSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents DeleteBookSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents AddBookSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents MasterBookTreeList As DevExpress.XtraTreeList.TreeList
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ComplementaryTreeList As DevExpress.XtraTreeList.TreeList
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IdTreeListColumn As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents BookTreeListColumn As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents IdComplementaryTreeListColumn As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents BookCaomplementaryTreeListColumn As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents RelationshipsWizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents FilterSelectionWizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents FilterGroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents FilterSplitContainerControl As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents SelectFieldsGridWizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents GraficWizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents FieldSelectionSplitContainerControl As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents FieldsGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents FieldsGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents FilterBloquGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents FilterCampoGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents FilterAliasGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents FilterOrdenGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DownSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents UpSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents FormulaSimpleButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GraphicGroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents QueryMemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents GraficoXtraScrollableControl As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents PreviewWizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents SaveReportWizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents GroupControl5 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PreviewGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents PreviewGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GroupControl6 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
End Class
End Namespace
