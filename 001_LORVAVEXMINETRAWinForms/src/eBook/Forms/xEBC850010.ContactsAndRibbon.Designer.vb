Imports DevExpress.XtraTreeList
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports LORVAVEX.MINETRA.CoreFoundation.MinetraToolService
Namespace eBook.Forms
Partial Public Class xEBC850010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    Friend WithEvents FirstSplitterControl As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents StatsLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents StatsLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents GeneralSplitContainerControl As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents AditionalInfoXtraTabControl As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents ContactsXtraTabPage As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ContactGridPanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ContactsGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents ContactsGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ContactNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ContactPositionGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ContactEmailGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ContactPhoneGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ContactExtensionGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ContactIsWhoDecidesGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents IsWhoDecidesBoolGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemLookUpEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents IsWhoDecidesRepositoryItemCheckEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents ContactPrincipalControlToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAddContact As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEditContact As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDeleteContact As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitterControl1 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents ContactEditPanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ContactLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ContactNameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents IsWhoDecidesCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ContactPhoneTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ContactEmailTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ContactFaxExtensionTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ContactExtensionTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ContactPositionTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ContactFaxTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ContactLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem22 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ContactEditorToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAcceptContact As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCancelContact As System.Windows.Forms.ToolStripButton
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents RegisterCallBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GeneralRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents PrincipalRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents FollowUpRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents FollowUpBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FollowUpHistoryBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ProcessesRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents DocumentNoteBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents OtherRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents SendEmailBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Public WithEvents BookHeaderXtraUserControlPrincipal As LORVAVEX.MINETRA.WinForms.eBook.Controls.BookHeaderXtraUserControl
    Public WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Service11 As LORVAVEX.MINETRA.CoreFoundation.MinetraToolService.Service1
End Class
End Namespace
