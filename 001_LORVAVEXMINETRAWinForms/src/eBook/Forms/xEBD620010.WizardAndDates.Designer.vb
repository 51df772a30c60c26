Imports LORVAVEX.MINETRA.Legacy
Imports LORVAVEX.MINETRA.WinForms.Util
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Layout
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Namespace eBOOK.Forms
Partial Public Class xEBD620010
    Friend WithEvents WizardControl1 As DevExpress.XtraWizard.WizardControl
    Friend WithEvents WelcomeWizardPage1 As DevExpress.XtraWizard.WelcomeWizardPage
    Friend WithEvents AptWizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents CompletionWizardPage1 As DevExpress.XtraWizard.CompletionWizardPage
    Friend WithEvents ResWizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents GeneralWizardPage As DevExpress.XtraWizard.WizardPage
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents DescriptionTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents NameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CodeTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CodeLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DescriptionLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents StartDateIntervalValueSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents StartDateIntervalTypeComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents StartDateFieldNameLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents StartDateBookNameLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents StartDateDateEdit As DevExpress.XtraEditors.DateEdit
    Friend WithEvents StartDateTypeComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents StartDateIntervalValueLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents StartDateIntervalTypeLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents StartDateFieldNameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents StartDateBookNameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents StartDateLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents StartDateTypeLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents OutOfIntervalCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EndDateIntervalTypeComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents EndDateBookNameLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents EndDateDateEdit As DevExpress.XtraEditors.DateEdit
    Friend WithEvents EndDateTypeComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents EndDateFieldNameLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents EndDateIntervalValueSpinEdit As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EndDateIntervalTypeLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EndDateBookNameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EndDateLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EndDateTypeLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EndDateFieldNameLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EndDateIntervalValueLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents AptGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents AptGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents AptFieldNameRepositoryItemLookUpEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents AptLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents AptBookNameLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
End Class
End Namespace
