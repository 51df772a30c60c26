Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports LORVAVEX.MINETRA.MinetraObjects.My
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.libraries.Library
Imports DevExpress.XtraReports.UI
Imports LORVAVEX.MINETRA.BusinessLayer
Imports DevExpress.XtraRichEdit
Imports LORVAVEX.MINETRA.MinetraObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Core.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Core.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.DefaultBooks

Namespace eBook
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class BookHeaderDetail_CapturaControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block runs the base Dispose even if disposing the component container
        ' throws, so the control's own handle and resources are still released.
        Try
            ' When disposing is False the call comes from the finalizer, and other managed objects
            ' such as the component container must not be touched then.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These WithEvents fields stay Nothing until InitializeComponent assigns them. Handlers
    ''' declared with Handles attach only at that assignment.
    ''' </summary>
    Friend WithEvents ClientXtraScrollableControl As XtraScrollableControl
    Friend WithEvents PanelControl7 As PanelControl
    Friend WithEvents btnSave As Button
    Friend WithEvents GroupControl3 As GroupControl
    Friend WithEvents GroupControl_DET As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl_ENC As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PanelControl2 As PanelControl
    Friend WithEvents lblTitulo As Label
    Friend WithEvents txtNumAgrupacion As TextEdit
    Friend WithEvents lblNumDocto As LabelControl
    Friend WithEvents PanelBtnsDet As PanelControl
    Friend WithEvents btnEdit As SimpleButton
    Friend WithEvents btnAdd As SimpleButton
    Friend WithEvents DataGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents btnDelete As SimpleButton
    Friend WithEvents PanelBtnsEnc As PanelControl
    Friend WithEvents btnNew As SimpleButton
    Friend WithEvents PanelControl1 As PanelControl
    Friend WithEvents lblSumCargos As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents lblSumAbonos As Label
    Friend WithEvents btnRegresar As Button
    Friend WithEvents btnNuevo As SimpleButton
    Friend WithEvents btnBorrar As SimpleButton
    Friend WithEvents btnBuscar As SimpleButton
    Friend WithEvents DetailXtraScrollableControl As XtraScrollableControl
    Friend WithEvents HeaderXtraScrollableControl As XtraScrollableControl
    Friend WithEvents Label1 As Label
    Friend WithEvents btnImprimir As SimpleButton
    Friend WithEvents txtSumCargos As SpinEdit
    Friend WithEvents DiferenciaTextBox As SpinEdit
    Friend WithEvents txtSumAbonos As SpinEdit
    Friend WithEvents btnZalrevik As SimpleButton
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents btnXMLzalrevik As SimpleButton
    Friend WithEvents lblAvisoPeriodo As Label
    Friend WithEvents TransferSimpleButton As SimpleButton

    Private m_IdCaptura As Integer
    Private m_BookId As Integer
    Private m_TemplateId As Integer
    Private m_GrupoValue As Integer
    Private m_IsAccountingSistem As Boolean
    Private m_permiteEdicion As Boolean
    Private numBook As Integer = 0
    Private numPlantilla As Integer = 0
    Private fieldIdCaptura As String = ""
    Private fieldGrupo As String = ""
    Private fieldAbonos As String = ""
    Private fieldCargos As String = ""
    Private Book As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo
    Private BookDataset As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_BookDataset
    ''' <summary>
    ''' This comparison is always false, so any filter built from this default value selects no
    ''' rows.
    ''' </summary>
    Private PredefinedFilter As String = "1>2"
    Public objDocumentUI_Enc As CLS_Book_Document
    Public objDocumentUI_Det As CLS_Book_Document
    Private Fields As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
    Private bNewRow As Boolean = True
    Private PolicyConfigBAL As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PolicyBAL
    Private PolicyConfigInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_PolicyConfigInfo
    Private PolicyFieldsConfig As List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_PolicyFieldConfigInfo)
    Public Event My_Message As My_MessageEventHandler
    Private ProgramName As String = "Polizas"
    Private SectionName As String = "Polizas"
    ''' <summary>
    ''' The processing month and year default to the system clock's values when the control is
    ''' created, not when it is shown or saved.
    ''' </summary>
    Private MesProceso As Integer = Now.Month
    Private AnioProceso As Integer = Now.Year
    Private idZalrevikProject As Integer = 0
    Private stringConexionZalrevik As String = ""
    Private XML_ZalrevikInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.CLS_gMaestraInfo = Nothing
    Private SessionId_ChequesTransferencias As Integer = 0
    Private Folio As Integer = 0
    Private SinfPermissions As LORVAVEX.EVRERA.Classes.CLS_PERMISOS
    ''' <summary>
    ''' Both permissions start as allowed. Editing and deleting stay enabled unless these flags are
    ''' set to False.
    ''' </summary>
    Private PermisoModificarPoliza As Boolean = True
    Private PermisoEliminarPoliza As Boolean = True

    ''' <summary>
    ''' InitializeComponent has to run first, because every designer control field above is Nothing
    ''' until it does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
End Namespace
