' Partial form code for an eBook capture form: caller-set session inputs, the document objects it
' holds, one-time setup on first activation, and keyboard shortcuts. Callers fill the write-only
' properties (book, template, document number, filters, parameters), and those values are kept in
' backing fields for the rest of the class. On the first Activated event the form runs a fixed
' setup chain that ends with InitDocument. The shared flag bEnableEvents is cleared while a
' handler works and restored in Finally. KeyDown maps Ctrl and Alt keys onto ribbon and toolbar
' button clicks.
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.CLS_Configuration
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.CLS_PublicFunctions
Imports DevExpress.XtraEditors
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer

Namespace eBook
Partial Public Class xEBC110014
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    Friend WithEvents pnlDetail As System.Windows.Forms.Panel
    Friend WithEvents dgvSummatories As System.Windows.Forms.DataGridView
    Friend WithEvents pnlEncabezado As System.Windows.Forms.Panel
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblDocumentInformation As System.Windows.Forms.Label
    Friend WithEvents picEdit As System.Windows.Forms.PictureBox
    Public WithEvents txtNumDoc As System.Windows.Forms.TextBox
    Friend WithEvents lblNumDoc As System.Windows.Forms.Label
    Friend WithEvents NewDocumentBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents EbookCapturaRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents ABCRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents AdvancedSearchBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ImportDocumentBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ExportDetailToExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents OtherOptionsRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ImportDetailFromExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents NotesBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ReportsBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents OptionalProcessBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents TaskListsBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FormulationsBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents KeyHelpBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RepositoryItemProgressBar2 As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
    Friend WithEvents NavigateRowsBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents XtraMinetraToolBar2 As XtraMinetraToolBar
    Friend WithEvents WorkAreaXtraScrollableControl As DevExpress.XtraEditors.XtraScrollableControl
    Friend WithEvents ExportDocumentBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Public WithEvents SaveBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Public WithEvents dgvDetail As CLS_EBOOKCAPTURA_DATAGRIDVIEW
    Public WithEvents DeleteDocumentBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SignDocBarButtonItem As DevExpress.XtraBars.BarButtonItem

#Region " Class Level Variables "

#Region "Session Variables"
    ''' <summary>
    ''' Readable and writable, unlike most session inputs here, which only store their value in an
    ''' m_ field.
    ''' </summary>
    Public Property BookId() As Integer
        Get
            Return m_BookId
        End Get
        Set(ByVal Value As Integer)
            m_BookId = Value
        End Set
    End Property
    ''' <summary>
    ''' Write-only: the value is kept in m_TemplateId and can't be read back through this property.
    ''' </summary>
    Public WriteOnly Property TemplateId() As Integer
        Set(ByVal Value As Integer)
            m_TemplateId = Value
        End Set
    End Property
    Public WriteOnly Property DocumentNumber() As Integer
        Set(ByVal Value As Integer)
            m_num_doc = Value
        End Set
    End Property
    Public WriteOnly Property BookParent() As Integer
        Set(ByVal Value As Integer)
            m_BookParent = Value
        End Set
    End Property
    Public WriteOnly Property OnlyOneDocument() As Boolean
        Set(ByVal Value As Boolean)
            m_OneDocument = Value
        End Set
    End Property
    Public WriteOnly Property InitArgumentsString() As String
        Set(ByVal Value As String)
            m_argsDocument = Value
        End Set
    End Property
    ''' <summary>
    ''' The getter creates an empty Hashtable on first read, so it never returns Nothing unless
    ''' Nothing was assigned and not yet replaced by another read; assigning Nothing makes the next
    ''' read create a fresh empty table.
    ''' </summary>
    Public Property ParameterValues() As System.Collections.Hashtable
        Get
            If m_ParameterValues Is Nothing Then
                m_ParameterValues = New System.Collections.Hashtable
            End If
            Return m_ParameterValues
        End Get
        Set(ByVal Value As System.Collections.Hashtable)
            m_ParameterValues = Value
        End Set
    End Property
    Public WriteOnly Property FilterId() As Integer
        Set(ByVal Value As Integer)
            m_FilterId = Value
        End Set
    End Property
    Public WriteOnly Property FilterParams() As ArrayList
        Set(ByVal Value As ArrayList)
            m_FilterParams = Value
        End Set
    End Property
    Public Property SessionId() As Integer
        Get
            Return m_SessionId
        End Get
        Set(ByVal Value As Integer)
            m_SessionId = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Holds whatever collection is assigned; the property neither copies it nor checks it.
    ''' </summary>
    Public Property HeaderFields() As CLS_Template_Field_Collection
        Get
            Return m_HeaderFields
        End Get
        Set(ByVal Value As CLS_Template_Field_Collection)
            m_HeaderFields = Value
        End Set
    End Property
    ''' <summary>
    ''' Typed the same as BookDataset but backed by m_objDocumentUI, a separate field, so setting
    ''' one doesn't change the other.
    ''' </summary>
    Public Property objDocumentUI() As CLS_Book_Document
        Get
            Return m_objDocumentUI
        End Get
        Set(ByVal Value As CLS_Book_Document)
            m_objDocumentUI = Value
        End Set
    End Property
    ''' <summary>
    ''' Backed by m_BookDoc, independent of objDocumentUI.
    ''' </summary>
    Public Property BookDataset() As CoreFoundation.eBook.BusinessLayer.CLS_Book_Document
        Get
            Return m_BookDoc
        End Get
        Set(ByVal Value As CoreFoundation.eBook.BusinessLayer.CLS_Book_Document)
            m_BookDoc = Value
        End Set
    End Property

    ''' <summary>
    ''' Brackets are needed because ReadOnly is a Visual Basic keyword; this is a plain flag in
    ''' _ReadOnly.
    ''' </summary>
    Public Property [ReadOnly]() As Boolean
        Get
            Return _ReadOnly
        End Get
        Set(ByVal Value As Boolean)
            _ReadOnly = Value
        End Set
    End Property

    ''' <summary>
    ''' Plain stored value in _SavedDocumentNumber with no checks on get or set.
    ''' </summary>
    Public Property SavedDocumentNumber() As Integer
        Get
            Return _SavedDocumentNumber
        End Get
        Set(ByVal value As Integer)
            _SavedDocumentNumber = value
        End Set
    End Property


#End Region


    ''' <summary>
    ''' Runs the whole setup chain only once: bStart is cleared before the bEnableEvents check, so
    ''' if events are disabled on the first activation the chain is skipped and never retried.
    ''' </summary>
    Private Sub EC110013_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If bStart Then
            bStart = False
            If bEnableEvents Then
                Try
                    ' Clearing the flag first keeps other handlers gated on it from reacting while
                    ' controls are built and filled.
                    bEnableEvents = False
                    Cursor = Cursors.WaitCursor
                    ' The second toolbar is hidden only when the form is hosted as an MDI child.
                    If Not MdiParent Is Nothing Then XtraMinetraToolBar2.Visible = False
                    FormNameBarStaticItem.Caption = Name
                    ' A fresh toolbar object is made here; KeyDown's Alt shortcuts click buttons
                    ' on this instance, so they depend on this setup having run.
                    XtraMinetraToolBar1 = New XtraMinetraToolBar
                    BitacoraBAL = New LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_Bitacora
                    ' Steps run strictly in this order; an exception in any step skips all later
                    ' ones, InitDocument included, and goes to the message box below.
                    LoadSessionVariables()
                    LoadBookConfig()
                    getTableSchema()
                    createTableStyle()
                    CreateTabPages()
                    CreateComplementaryControls()
                    CreateControls()
                    pnlEncabezado.Refresh()
                    LoadFilter()
                    LoadBookSpecialEvents()
                    InitDocument()
                    ' Focus is set only if the document number box is enabled, since focusing a
                    ' disabled box has no effect.
                    If txtNumDoc.Enabled Then
                        txtNumDoc.Focus()
                    End If
                Catch Err As Exception
                    ' The error is shown but not rethrown, so the form stays open in whatever
                    ' partly built state it reached.
                    MessageBox.Show(String.Format("EC110013_Activated: {0}", Err.Message))
                Finally
                    ' Runs on success and on failure: clears the status caption, hides the
                    ' progress bar, resets the cursor and turns events back on.
                    ProgramMessageBarStaticItem.Caption = ""
                    ProgressBarEditItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles FormClosing but has an empty body, so closing is never cancelled or delayed here.
    ''' </summary>
    Private Sub EC110013_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub

    ''' <summary>
    ''' Shortcuts work only while bEnableEvents is True, so keys pressed during setup or another
    ''' guarded handler are ignored.
    ''' </summary>
    Private Sub EC110013_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                ' Each Ctrl shortcut sets the flag to True just for its PerformClick and clears it
                ' again afterward, so the clicked button's handler runs with the flag set as it
                ' would from a mouse click; Finally sets the flag to True at the end.
                If e.Control AndAlso e.KeyCode = Keys.N Then
                    bEnableEvents = True
                    NewDocumentBarButtonItem.PerformClick()
                    bEnableEvents = False
                ElseIf e.Control AndAlso e.KeyCode = Keys.G Then
                    bEnableEvents = True
                    SaveBarButtonItem.PerformClick()
                    bEnableEvents = False
                ElseIf e.Control AndAlso e.KeyCode = Keys.B Then
                    bEnableEvents = True
                    AdvancedSearchBarButtonItem.PerformClick()
                    bEnableEvents = False
                ElseIf e.Control AndAlso e.KeyCode = Keys.I Then
                    bEnableEvents = True
                    ImportDocumentBarButtonItem.PerformClick()
                    bEnableEvents = False
                ElseIf e.Control AndAlso e.KeyCode = Keys.A Then
                    bEnableEvents = True
                    KeyHelpBarButtonItem.PerformClick()
                    bEnableEvents = False
                ElseIf e.Control AndAlso e.KeyCode = Keys.S Then
                    bEnableEvents = True
                    ExitBarButtonItem.PerformClick()
                    bEnableEvents = False
                ElseIf e.Control AndAlso e.KeyCode = Keys.R Then
                    bEnableEvents = True
                    ReportsBarButtonItem.PerformClick()
                    bEnableEvents = False
                ElseIf e.Alt And e.KeyCode = Keys.A Then
                    XtraMinetraToolBar1.bbtnAgenda.PerformClick()
                ElseIf e.Alt And e.KeyCode = Keys.S Then
                    XtraMinetraToolBar1.bbtnCalculadora.PerformClick()
                ElseIf e.Alt And e.KeyCode = Keys.D Then
                    XtraMinetraToolBar1.bbtnContactos.PerformClick()
                ElseIf e.Alt And e.KeyCode = Keys.C Then
                    XtraMinetraToolBar1.bbtnCalendario.PerformClick()
                ElseIf e.Alt And e.KeyCode = Keys.P Then
                    XtraMinetraToolBar1.bbtnSoporte.PerformClick()
                ElseIf e.Alt And e.KeyCode = Keys.L Then
                    XtraMinetraToolBar1.bbtnPassword.PerformClick()
                ElseIf e.Alt And e.KeyCode = Keys.Z Then
                    bEnableEvents = True
                    ExitBarButtonItem.PerformClick()
                    bEnableEvents = False
                End If
            Catch Err As Exception
                ' Err.TargetSite.Name gives the method where the exception was thrown, which may
                ' be inside a button handler rather than this one.
                MessageBox.Show("Error en la función EC110013_KeyDown(" & Err.TargetSite.Name & "): " & Err.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' Always resets the cursor and turns events back on, even after an error or an
                ' Exit click.
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub


End Class
End Namespace
