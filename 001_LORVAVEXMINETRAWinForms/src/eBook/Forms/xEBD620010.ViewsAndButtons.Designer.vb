Imports LORVAVEX.MINETRA.WinBase.eBOOK

Namespace eBOOK.Forms
    Partial Class xEBD620010

        Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
        Friend WithEvents LayoutControl3 As DevExpress.XtraLayout.LayoutControl
        Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
        Friend WithEvents AptPropertyNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents AptDisplayNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents AptFieldNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents EndDateIdSpinEdit As DevExpress.XtraEditors.SpinEdit
        Friend WithEvents StartDateIdSpinEdit As DevExpress.XtraEditors.SpinEdit
        Friend WithEvents StartDateIdLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
        Friend WithEvents EndDateIdLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
        Friend WithEvents StartDateIntervalLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
        Friend WithEvents StartDateBookLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
        Friend WithEvents EndDateIntervalLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
        Friend WithEvents EndDateBookLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
        Friend WithEvents ViewsWizardPage As DevExpress.XtraWizard.WizardPage
        Friend WithEvents LayoutControl6 As DevExpress.XtraLayout.LayoutControl
        Friend WithEvents SchedulerControl1 As DevExpress.XtraScheduler.SchedulerControl
        Friend WithEvents SchedulerDataStorage1 As DevExpress.XtraScheduler.SchedulerDataStorage
        Friend WithEvents PropertyGridControl1 As DevExpress.XtraVerticalGrid.PropertyGridControl
        Friend WithEvents LayoutControlGroup9 As DevExpress.XtraLayout.LayoutControlGroup
        Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
        Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
        Friend WithEvents SplitterItem1 As DevExpress.XtraLayout.SplitterItem
        Friend WithEvents EndDateExcludeCheckEdit As DevExpress.XtraEditors.CheckEdit
        Friend WithEvents StartDateExcludeCheckEdit As DevExpress.XtraEditors.CheckEdit
        Friend WithEvents StartDateExcludeLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
        Friend WithEvents EndDateExcludeLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
        Friend WithEvents ButtonsWizardPage As DevExpress.XtraWizard.WizardPage
        Friend WithEvents LayoutControl7 As DevExpress.XtraLayout.LayoutControl
        Friend WithEvents bAgregarSimpleButton As DevExpress.XtraEditors.SimpleButton
        Friend WithEvents bBorrareSimpleButton As DevExpress.XtraEditors.SimpleButton
        Friend WithEvents bEditarSimpleButton As DevExpress.XtraEditors.SimpleButton
        Friend WithEvents LayoutControlGroup10 As DevExpress.XtraLayout.LayoutControlGroup
        Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
        Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
        Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
        Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
        Friend WithEvents CtrL_Processes1 As LORVAVEX.MINETRA.WinForms.eBOOK.Controls.CTRL_Processes
        Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
        Friend WithEvents EndDateSetTimeCheckEdit As DevExpress.XtraEditors.CheckEdit
        Friend WithEvents StartDateSetTimeCheckEdit As DevExpress.XtraEditors.CheckEdit
        Friend WithEvents EndDateTimeOfDayTimeEdit As DevExpress.XtraEditors.TimeEdit
        Friend WithEvents StartDateTimeOfDayTimeEdit As DevExpress.XtraEditors.TimeEdit
        Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
        Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
        Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
        Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
        Friend WithEvents AptTabbedControlGroup As DevExpress.XtraLayout.TabbedControlGroup
        Friend WithEvents AptLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
        Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
        Friend WithEvents LblLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
        Friend WithEvents StaBookNameLookUpEdit As DevExpress.XtraEditors.LookUpEdit
        Friend WithEvents StaGridControl As DevExpress.XtraGrid.GridControl
        Friend WithEvents StaGridView As DevExpress.XtraGrid.Views.Grid.GridView
        Friend WithEvents StaPropertyNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents StaDisplayNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
        Friend WithEvents StaFieldNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    End Class

End Namespace
