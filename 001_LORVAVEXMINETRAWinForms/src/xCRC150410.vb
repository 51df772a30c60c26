' Designer-side part of the xCRC150410 form: it declares the controls that the rest of the partial
' class wires up, plus private fields for data and settings. The controls fall into a contact grid
' with an add/edit/delete ToolStrip, an editing panel with its own accept/cancel ToolStrip, and
' company-level editors such as RFC, type, segment, code, parent company, country and status.
' Because the fields are WithEvents, handlers elsewhere in the class can attach to them with
' Handles clauses.
#Region " Imports Directives "

Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class xCRC150410

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Grid columns for the contact list. Each is Friend, so code anywhere in the same assembly can
    ''' reach it, not only this form.
    ''' </summary>
    Friend WithEvents ContactNameGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ContactPositionGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ContactEmailGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ContactPhoneGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ContactExtensionGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' This column and IsWhoDecidesBoolGridColumn below both carry the who-decides flag; check
    ''' which one a change should touch.
    ''' </summary>
    Friend WithEvents ContactIsWhoDecidesGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A repository item is an in-place editor definition that grid columns can share, rather than
    ''' a standalone control.
    ''' </summary>
    Friend WithEvents RepositoryItemLookUpEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    ''' <summary>
    ''' This strip acts on the contact list as a whole, while ContactEditorToolStrip acts on the
    ''' record open in the edit panel.
    ''' </summary>
    Friend WithEvents ContactPrincipalControlToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAddContact As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEditContact As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDeleteContact As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitterControl1 As DevExpress.XtraEditors.SplitterControl
    ''' <summary>
    ''' The edit panel hosts ContactLayoutControl, whose LayoutControlItem16–23 each wrap one of the
    ''' text or check editors declared after it.
    ''' </summary>
    Friend WithEvents ContactEditPanelControl As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ContactLayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ContactNameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents IsWhoDecidesCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ContactPhoneTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ContactEmailTextEdit As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' The fax number and fax extension use separate editors, just as the phone number and phone
    ''' extension do.
    ''' </summary>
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
    ''' <summary>
    ''' This layout group holds the company-level items declared after it: RFC, parent, type, code,
    ''' segment, country and status.
    ''' </summary>
    Friend WithEvents StatsLayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents RFCTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents RFCLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' The type field is a ComboBoxEdit, so it offers a fixed item list, while segment, parent
    ''' company, country and status are LookUpEdits bound to a data source.
    ''' </summary>
    Friend WithEvents TipoComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents SegmentoLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ClaveTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ParentCompanyLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ParentIdLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents RFCTypeLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CodeLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents MarketSegmentLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents CountryLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents CountryLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents IsWhoDecidesRepositoryItemCheckEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents IsWhoDecidesBoolGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents StatusLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents StatusLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' This is a DevExpress bar item, not a ToolStrip button, so it belongs to a bar rather than to
    ''' either ToolStrip above.
    ''' </summary>
    Friend WithEvents SendContractBarLargeButtonItem As DevExpress.XtraBars.BarLargeButtonItem

#Region " My Members "
    Private ClientDocument As CLS_Book_Document
    ''' <summary>
    ''' RPGeneralConfig below has the same CLS_BookDataset type as this field, but the two are
    ''' separate references.
    ''' </summary>
    Private ContactDataset As CLS_BookDataset
    ''' <summary>
    ''' Defaults to False until set.
    ''' </summary>
    Private bContactNewRow As Boolean
    Private CRMGeneralConfig As CLS_GeneralConfigInfo
    Private RPGeneralConfig As CLS_BookDataset
    Private WelraviaGeneralConfig As CLS_WelraviaConfigurationInfo

    ''' <summary>
    ''' Both integers default to 0 until assigned.
    ''' </summary>
    Private ContractEmailTemplate As Integer
    Private ContractReport As Integer
#End Region

#Region "Attributes"

    Private m_ClientId As Integer
    ''' <summary>
    ''' Declares three DataTable fields in one statement. Each is Nothing until assigned, so code
    ''' must fill it before binding a lookup to it.
    ''' </summary>
    Private m_dtCoreBusiness, m_dtCountry, m_dtState As DataTable
    Private m_dtExecutives, m_dtMarketSegment As DataTable
    Private m_dtStatus As DataTable
    ''' <summary>
    ''' Starts as Nothing, so the list must be created before anything is added to it.
    ''' </summary>
    Private m_AdditionalBooks As List(Of CLS_CustomerAdditionalInfo)

#End Region

End Class
