Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository

Namespace eBook.Forms
Partial Class xEBT130010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents TriggerNameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents MainSplitContainerControl As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents SplitterControl1 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents ParameterEditionPanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ParameterEditionLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents EnvironmentVariableComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents DefaultValueTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CompareOperatorComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents FieldTypeComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents DescriptionTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ParameterNameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ParameterNameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DescriptionLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents FieldTypeLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CompareOperatorLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DefaultValueLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents HelpLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EnvironmentVariableLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ParameterEditorToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAcceptParameter As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCancelParameter As System.Windows.Forms.ToolStripButton
    Friend WithEvents ParameterGridPanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ParameterGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents ParameterGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ParameterNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ParameterDescriptionGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents FieldTypeGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CompareOperatorGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DefaultValueGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents AyudaGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents HelpRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents EnvironmentVariableGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents EnvironmentVariablesRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents RepositoryItemLookUpEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents EnvironmentVariablesRepositoryItemComboBox As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ParameterPrincipalControlToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAddParameter As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEditParameter As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDeleteParameter As System.Windows.Forms.ToolStripButton
    Friend WithEvents SQLStatementLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents SqlStatementMemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents SQLStatementLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents SqlStatementLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents ParameterHelpTextEdit As ButtonEdit
    Friend WithEvents IdGridColumn As GridColumn
    Friend WithEvents TriggerDescriptionTextEdit As TextEdit
    Friend WithEvents ReportDescriptionLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ReadOnlyComboBoxEdit As ComboBoxEdit
    Friend WithEvents ObligatorioComboBoxEdit As ComboBoxEdit
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
End Class
End Namespace
