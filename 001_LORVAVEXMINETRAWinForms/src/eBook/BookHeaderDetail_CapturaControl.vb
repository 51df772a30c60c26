' Hosts the capture screen for one accounting voucher, with header and detail groups, a grid,
' charge and credit totals, and action buttons. LoadControls drives it. First loadConfiguracion
' reads the capture configuration for IdCaptura and fixes the book, template and field names. Then
' LoadHeaderControls and obtieneMesAnioProceso run, and either the voucher in GrupoValue is loaded
' or the screen is cleared for a new one. The book and its dataset are kept in fields across
' loads, while the row filter is rebuilt on each load, and ControlMessaging forwards messages to
' the host through the My_Message event.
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
        ' Try/Finally makes MyBase.Dispose run even when disposing the designer components throws,
        ' so the base control is still released.
        Try
            ' The component container is disposed only on an explicit Dispose (disposing True) and
            ' only when the designer created it.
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
    ''' Designer-created controls; WithEvents lets Handles clauses in this class attach to their
    ''' events, and Friend lets the designer partial assign them.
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

    ''' <summary>
    ''' Backing fields of the public properties; m_BookId and m_TemplateId are overwritten from the
    ''' configuration on every load.
    ''' </summary>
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
    ''' The expression 1&gt;2 is never true, so a dataset built with this starting filter holds no
    ''' rows until loadConfiguracion assigns the voucher's filter.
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
    ''' The processing month and year start at the month and year of the moment the control is
    ''' constructed.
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
    ''' Both voucher permissions start granted.
    ''' </summary>
    Private PermisoModificarPoliza As Boolean = True
    Private PermisoEliminarPoliza As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Id of the capture configuration (CLS_PolicyBAL) that names the book, its template and the
    ''' roles of its fields; every saved row is stamped with it.
    ''' </summary>
    Public Property IdCaptura As Integer
        Get
            Return m_IdCaptura
        End Get
        Set(value As Integer)
            m_IdCaptura = value
        End Set
    End Property

    ''' <summary>
    ''' Overwritten by loadConfiguracion with the configured book, so a value set before
    ''' LoadControls does not survive it.
    ''' </summary>
    Public Property BookId As Integer
        Get
            Return m_BookId
        End Get
        Set(value As Integer)
            m_BookId = value
        End Set
    End Property

    ''' <summary>
    ''' Overwritten by loadConfiguracion with the configured template, so a value set before
    ''' LoadControls does not survive it.
    ''' </summary>
    Public Property TemplateId As Integer
        Get
            Return m_TemplateId
        End Get
        Set(value As Integer)
            m_TemplateId = value
        End Set
    End Property

    ''' <summary>
    ''' Folio of the voucher on screen; zero for a new voucher.
    ''' </summary>
    Public Property GrupoValue As Integer
        Get
            Return m_GrupoValue
        End Get
        Set(value As Integer)
            m_GrupoValue = value
        End Set
    End Property

    ''' <summary>
    ''' True when the configuration belongs to an accounting system; the processing period is then
    ''' read from that system's section.
    ''' </summary>
    Public Property IsAccountingSystem As Boolean
        Get
            Return m_IsAccountingSistem
        End Get
        Set(value As Boolean)
            m_IsAccountingSistem = value
        End Set
    End Property

    ''' <summary>
    ''' Builds the capture for IdCaptura: configuration, editors and grid columns, processing period,
    ''' then the voucher in GrupoValue, or a blank one when it is zero.
    ''' </summary>
    Public Sub LoadControls()
        Try
            ' Runs first so BookId, TemplateId, the four field names and PredefinedFilter are set
            ' before the later steps run.
            loadConfiguracion()
            LoadHeaderControls()
            obtieneMesAnioProceso()
            ' Only a positive folio loads an existing voucher; zero or a negative value clears the
            ' screen for a new one.
            If GrupoValue > 0 Then
                ' The integer folio is turned into text by implicit conversion.
                txtNumAgrupacion.Text = GrupoValue
                ' The period warning and the restricted permissions are applied only when
                ' setNumDoctGrupo returns True; otherwise neither call is made.
                If setNumDoctGrupo() Then
                    avisaPolizaPeriodoAnterior()
                    SetUserPermissions(False)
                End If
            Else
                clearControls()
                SetUserPermissions(True)
            End If
        Catch ex As Exception
            ' An exception from any step lands here, the remaining steps are skipped, and the
            ' message is shown with the method name as prefix.
            MessageBox.Show("LoadControls: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the configuration of IdCaptura (book, template, the id-capture, group, charge and
    ''' credit fields) and sets PredefinedFilter to the rows of the voucher in GrupoValue. The book
    ''' and its dataset are made once, so the grid stays bound to the same table.
    ''' </summary>
    Private Sub loadConfiguracion()
        ' A new business object is made on every call, so nothing from a previous configuration is
        ' carried over through it.
        PolicyConfigBAL = New CLS_PolicyBAL
        PolicyConfigInfo = PolicyConfigBAL.GetPolicyInfo(IdCaptura)
        PolicyFieldsConfig = PolicyConfigBAL.GetFieldsConfiguration(IdCaptura)
        BookId = PolicyConfigInfo.BookId
        TemplateId = PolicyConfigInfo.TemplateId
        ' Each lookup is given PolicyFieldsConfig and only its FieldName is kept; a Nothing result
        ' makes .FieldName throw, which LoadControls reports.
        fieldIdCaptura = PolicyConfigBAL.GetIdCapturaField(PolicyFieldsConfig).FieldName
        fieldGrupo = PolicyConfigBAL.GetGroupField(PolicyFieldsConfig).FieldName
        fieldCargos = PolicyConfigBAL.GetChargeField(PolicyFieldsConfig).FieldName
        fieldAbonos = PolicyConfigBAL.GetCreditField(PolicyFieldsConfig).FieldName
        If Book Is Nothing Then Book = New CLS_Book().GetBook(BookId)
        ' The dataset is built before the filter below is assigned, so on the first load it
        ' receives the starting 1>2 filter, not the voucher's.
        If BookDataset Is Nothing Then BookDataset = New CLS_BookDataset(BookId, PredefinedFilter)
        ' Example: IdCaptura 7 and GrupoValue 15 give "<id field> = 7 AND <group field> = 15";
        ' with GrupoValue 0 the group part reads "= 0". Both values are inserted unquoted.
        PredefinedFilter = String.Format("{0} = {1} AND {2} = {3}", fieldIdCaptura, IdCaptura, fieldGrupo, GrupoValue)
    End Sub

    ''' <summary>
    ''' Passes a field editor's message on to the form that hosts this control.
    ''' </summary>
    Private Sub ControlMessaging(ByVal sender As Object, ByVal e As LORVAVEX.EVRERA.EventArguments.CLS_MessageEventArgs)
        ' sender and e go out unchanged; with no handler attached, RaiseEvent does nothing.
        RaiseEvent My_Message(sender, e)
    End Sub

End Class
End Namespace
