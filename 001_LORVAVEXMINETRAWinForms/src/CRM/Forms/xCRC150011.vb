' Declares the designer-side half of a ribbon form that inherits eBookGeneralRibbonForm and builds
' a contact grid, a contact editor panel and ribbon commands from DevExpress and WinForms
' controls. Every control is a Friend WithEvents field, so the other half of the partial class can
' bind its events through Handles clauses. Private fields hold the form's working state: a book
' document, a contact dataset, a new-row flag, three configuration objects, a client id, several
' lookup tables and a list of additional customer information.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Namespace CRM.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class xCRC150011
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ContactPhoneGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ContactExtensionGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ContactIsWhoDecidesGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A RepositoryItemCheckEdit is how a DevExpress grid column shows a Boolean cell as a
    ''' checkbox, which fits this Boolean column and the check-edit repository item below.
    ''' </summary>
    Friend WithEvents IsWhoDecidesBoolGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemLookUpEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents IsWhoDecidesRepositoryItemCheckEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    ''' <summary>
    ''' This toolstrip holds the add, edit and delete buttons for contacts, and each button raises
    ''' its own Click event.
    ''' </summary>
    Friend WithEvents ContactPrincipalControlToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAddContact As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEditContact As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDeleteContact As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitterControl1 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents ContactEditPanelControl As DevExpress.XtraEditors.PanelControl
    ''' <summary>
    ''' The LayoutControl arranges its editors through LayoutControlItem entries. The eight items
    ''' declared below match the eight editors in count.
    ''' </summary>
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
    ''' <summary>
    ''' This second toolstrip carries the accept and cancel buttons that go with the contact editor
    ''' panel.
    ''' </summary>
    Friend WithEvents ContactEditorToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAcceptContact As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCancelContact As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Ribbon items can take their large icons from this ImageCollection by index.
    ''' </summary>
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RegisterCallBarButtonItem As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Ribbon items appear only when added to a RibbonPageGroup, and each group must sit on a
    ''' RibbonPage such as this one.
    ''' </summary>
    Friend WithEvents GeneralRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents PrincipalRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents FollowUpRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents FollowUpBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FollowUpHistoryBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ProcessesRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup

    Private ClientDocument As CLS_Book_Document
    Private ContactDataset As CLS_BookDataset
    ''' <summary>
    ''' A Visual Basic Boolean field starts as False until code assigns it.
    ''' </summary>
    Private bContactNewRow As Boolean

    Private CRMGeneralConfig As CLS_GeneralConfigInfo
    ''' <summary>
    ''' This field has the same CLS_BookDataset type as ContactDataset, but it is a separate
    ''' reference.
    ''' </summary>
    Private RPGeneralConfig As CLS_BookDataset
    Private WelraviaGeneralConfig As CLS_ClientConfiguration

    ''' <summary>
    ''' An Integer field starts at 0 until a client id is assigned.
    ''' </summary>
    Private m_ClientId As Integer

    ''' <summary>
    ''' These DataTable fields start as Nothing. Reading rows from any of them before it is assigned
    ''' throws a NullReferenceException.
    ''' </summary>
    Private m_dtCoreBusiness As DataTable
    Private m_dtCountry As DataTable
    Private m_dtState As DataTable
    Private m_dtExecutives As DataTable
    Private m_dtMarketSegment As DataTable
    Private m_dtStatus As DataTable

    ''' <summary>
    ''' This list starts as Nothing, so it must be created with New before any Add call.
    ''' </summary>
    Private m_AdditionalBooks As List(Of CLS_CustomerAdditionalInfo)
End Class
End Namespace
