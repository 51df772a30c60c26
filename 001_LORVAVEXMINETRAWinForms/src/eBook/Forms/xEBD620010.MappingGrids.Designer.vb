Namespace eBOOK.Forms
Partial Class xEBD620010

    Friend WithEvents StaFieldNameRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents StaLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents StaLayoutControlItemBookName As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ResGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents ResGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ResPropertyNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ResDisplayNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ResFieldNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ResFieldNameRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents ResBookNameLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ResLayoutControlItemBookName As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LblGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents LblGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LblPropertyNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LblDisplayNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LblFieldNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LblFieldNameRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents LblBookNameLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LblLayoutControlItemBookName As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents AptFilterButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents AptFilterLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ResFilterButtonEdit As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents ResFilterLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ResTabbedControlGroup As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents ResLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ResStaLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ResStaGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents ResStaGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ResStaBookNameLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ResStaLayoutControlItemBookName As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ResStaPropertyNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ResStaDisplaydNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ResStaFieldNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ResStaFieldNameRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents StaMandatoryGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LblMandatoryGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents AptMandatoryGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ResStaMandatoryGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ResMandatoryGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents FlyoutSimpleButton As DevExpress.XtraEditors.SimpleButton
End Class
End Namespace
