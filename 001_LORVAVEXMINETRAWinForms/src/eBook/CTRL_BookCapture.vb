' Hosts the capture screen for one configured book. It loads the book, its template and table
' schema, builds header editors and a detail grid from field definitions, then loads, creates,
' saves, deletes, imports, exports and signs documents identified by the number in txtNumDoc.
' LoadData must run first and runs only once, and its steps depend on one another in order. User
' actions share the bEnableEvents flag so only one runs at a time; leaving txtNumDoc is what loads
' a document, so many actions set the flag back to True just before ProcessTabKey to let that load
' happen. Toolbar state and status text reach the host through events, and progress through a
' shared bar item.
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.Welravia


Namespace eBOOK
Public Class CTRL_BookCapture

#Region "Variables Miembro y Constantes"

    ''' <summary>
    ''' Set to False by the first LoadData call, so the load sequence runs at most once for the
    ''' control's lifetime even if the host calls LoadData again.
    ''' </summary>
    Private bStart As Boolean = True
    ''' <summary>
    ''' Re-entrancy guard used by the handlers and toolbar actions: each one runs only while it is
    ''' True, sets it False for its duration and restores True in Finally. Code that wants a nested
    ''' action to run sets it True just around that call. The main case is the txtNumDoc Leave
    ''' handler fired by ProcessTabKey.
    ''' </summary>
    Private bEnableEvents As Boolean = True

    ''' <summary>
    ''' Configuration of the book being captured, loaded by LoadBookConfig. Its Id, table names,
    ''' reports, processes and task lists drive most actions below.
    ''' </summary>
    Protected m_objBook As CoreFoundation.eBook.EntityObjects.CLS_BookInfo
    ''' <summary>
    ''' Template resolved from m_TemplateId, which is the book's own template unless another was
    ''' passed in. LoadControls reads its pages and complementary controls.
    ''' </summary>
    Protected m_Template As CoreFoundation.eBook.BusinessLayer.CLS_Template
    ''' <summary>
    ''' Detail-section field definitions, reloaded by LoadControls. A null or empty collection means
    ''' the book has no detail grid, and several actions check for that.
    ''' </summary>
    Protected FieldsDET As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
    ''' <summary>
    ''' Notes dialog kept between calls to Notas, so text typed before a first save can be written
    ''' by SaveDocument once the number exists. ClearForm drops it.
    ''' </summary>
    Protected frmNotes As WinForms.eBook.Forms.xEBN180021
    Protected frmAdvancedSearch As WinForms.eBOOK.Forms.xEBC140015

    Public tbcEncabezado As DevExpress.XtraTab.XtraTabControl
    Protected tbpPrincipal As DevExpress.XtraTab.XtraTabPage

    ''' <summary>
    ''' CRM helper for the book. FindDocument hands it the row's folio, and SaveDocument binds to it
    ''' and may save its master document.
    ''' </summary>
    Protected objCRM As CoreFoundation.eBook.BusinessLayer.CLS_CRM

    ''' <summary>
    ''' Extra SQL condition combined with every document lookup and passed to the search and import
    ''' dialogs. LoadFilter fills it from FilterId only while it is still blank.
    ''' </summary>
    Protected PredefinedFilter As String = ""

    ''' <summary>
    ''' Prefix for session variable names, so BOOK_ID is read as BOOK.BOOK_ID.
    ''' </summary>
    Protected Const ModuleName As String = "BOOK."

    ''' <summary>
    ''' Special-event rows configured for this book, loaded once by LoadBookSpecialEvents. The Fire
    ''' methods search it by event type.
    ''' </summary>
    Protected BookSpecialEvents As List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo)

    ''' <summary>
    ''' Path of the temporary workbook written by ExportarDetallesAExcel. ImportarDetallesDesdeExcel
    ''' reads it back and blanks it only after a successful import.
    ''' </summary>
    Protected TempDetailFileName As String = ""

    ''' <summary>
    ''' Toolbar whose utility buttons the Alt hotkeys click; LoadData creates it fresh.
    ''' </summary>
    Protected XtraMinetraToolBar1 As XtraMinetraToolBar
    ''' <summary>
    ''' Activity log writer. Each logged action pushes its entry before acting, so an attempt is
    ''' recorded even when the action then fails.
    ''' </summary>
    Protected BitacoraBAL As CoreFoundation.Welravia.BusinessLayer.CLS_Bitacora

#End Region

#Region "Properties"

    ''' <summary>
    ''' One layout group per template page, filled by LoadControls in page order.
    ''' </summary>
    Private m_HeaderControlGroups As List(Of DevExpress.XtraLayout.LayoutControlGroup)
    Private m_DetailsControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    ''' <summary>
    ''' Created only when the template has more than one page. Whether it is Nothing decides if page
    ''' groups go into tabs or straight into the main layout group.
    ''' </summary>
    Private TabbedPagesGroups As DevExpress.XtraLayout.TabbedControlGroup

    ''' <summary>
    ''' Container for header editors: LoadDocumentUI hands it to the document UI object, and
    ''' LoadControls adds each visible header editor to it.
    ''' </summary>
    Public HeaderControls As New CLS_Book_Document.FakePanel

    ''' <summary>
    ''' Raised with status text through SetProgramMessage; String.Empty is sent when an action
    ''' finishes.
    ''' </summary>
    Public Event OnSetProgramMessage As EventHandler(Of String)
    ''' <summary>
    ''' The two button events carry a ButtonStatusEventArgs in which only Enabled, or only Visible,
    ''' is meaningful.
    ''' </summary>
    Public Event OnButtonEnabledChange As EventHandler(Of ButtonStatusEventArgs)
    Public Event OnButtonVisibilityChange As EventHandler(Of ButtonStatusEventArgs)
    Public Event OnProgressVisibilityChange As EventHandler(Of Boolean)
    Public Event OnProgressValueChange As EventHandler(Of Integer)

    ''' <summary>
    ''' Book to capture. It must be above zero by the time LoadBookConfig runs, either set by the
    ''' host or read from session variables.
    ''' </summary>
    Private m_BookId As Integer
    ''' <summary>
    ''' Template override; zero or less makes LoadBookConfig fall back to the book's own template.
    ''' </summary>
    Private m_TemplateId As Integer
    ''' <summary>
    ''' Document number to open on start; InitDocument copies it into txtNumDoc when it is above
    ''' zero.
    ''' </summary>
    Private m_num_doc As Integer
    ''' <summary>
    ''' Id of the parent book when this screen runs as a child window. Above zero it hides
    ''' navigation buttons, keeps GuardarDocumento from calling SaveDocument and closes the window
    ''' after any save attempt.
    ''' </summary>
    Private m_BookParent As Integer
    ''' <summary>
    ''' When True the screen is limited to a single document: navigation buttons hide, txtNumDoc is
    ''' disabled and a successful save closes the window. The host sets it, or a DOC_NUMBER session
    ''' variable does.
    ''' </summary>
    Private m_OneDocument As Boolean = False
    ''' <summary>
    ''' Default values for a new document in the string form accepted by InitDefaultValues; applied
    ''' before ParameterValues.
    ''' </summary>
    Private m_argsDocument As String = ""
    ''' <summary>
    ''' Template filter to expand in LoadFilter; only values above zero are used.
    ''' </summary>
    Private m_FilterId As Integer
    ''' <summary>
    ''' Positional values substituted into the FilterId template filter.
    ''' </summary>
    Private m_FilterParams As ArrayList
    Private m_grupoId As Integer
    ''' <summary>
    ''' Default values for a new document, applied after m_argsDocument; only a non-empty table is
    ''' used.
    ''' </summary>
    Private m_ParameterValues As Hashtable
    ''' <summary>
    ''' Session whose variables LoadSessionVariables reads. Zero or less means no session, and the
    ''' properties keep the host's values.
    ''' </summary>
    Private m_SessionId As Integer
    ''' <summary>
    ''' Header field definitions. If the host sets them before LoadData, LoadControls uses them
    ''' instead of reading the template.
    ''' </summary>
    Private m_HeaderFields As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
    ''' <summary>
    ''' UI-side document object that knows the header panel and the detail and summary grids. It
    ''' calculates, validates and copies editor values into the data row.
    ''' </summary>
    Protected m_objDocumentUI As CLS_Book_Document
    ''' <summary>
    ''' Data-side document holding the header table dtEnc and the detail table dtDet. getTableSchema
    ''' creates it, and find, save, delete, import and export all use it.
    ''' </summary>
    Protected m_BookDoc As CoreFoundation.eBook.BusinessLayer.CLS_Book_Document

    Public Property BookId As Integer
        Get
            Return m_BookId
        End Get
        Set(value As Integer)
            m_BookId = value
        End Set
    End Property

    ''' <summary>
    ''' The write-only inputs here are meant to be set by the host before LoadData;
    ''' LoadSessionVariables can overwrite them from the session.
    ''' </summary>
    Public WriteOnly Property TemplateId As Integer
        Set(value As Integer)
            m_TemplateId = value
        End Set
    End Property

    Public WriteOnly Property DocumentNumber As Integer
        Set(value As Integer)
            m_num_doc = value
        End Set
    End Property

    Public WriteOnly Property BookParent As Integer
        Set(value As Integer)
            m_BookParent = value
        End Set
    End Property

    Public WriteOnly Property OnlyOneDocument As Boolean
        Set(value As Boolean)
            m_OneDocument = value
        End Set
    End Property

    Public WriteOnly Property InitArgumentsString As String
        Set(value As String)
            m_argsDocument = value
        End Set
    End Property

    ''' <summary>
    ''' The getter creates an empty table on first read so callers can add entries directly.
    ''' LoadDocument reads the field itself and ignores an empty table.
    ''' </summary>
    Public Property ParameterValues As Hashtable
        Get
            If m_ParameterValues Is Nothing Then
                m_ParameterValues = New Hashtable
            End If
            Return m_ParameterValues
        End Get
        Set(ByVal value As Hashtable)
            m_ParameterValues = value
        End Set
    End Property

    Public WriteOnly Property FilterId As Integer
        Set(value As Integer)
            m_FilterId = value
        End Set
    End Property

    Public WriteOnly Property FilterParams As ArrayList
        Set(value As ArrayList)
            m_FilterParams = value
        End Set
    End Property

    Public Property SessionId As Integer
        Get
            Return m_SessionId
        End Get
        Set(value As Integer)
            m_SessionId = value
        End Set
    End Property

    Public Property HeaderFields As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
        Get
            Return m_HeaderFields
        End Get
        Set(value As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection)
            m_HeaderFields = value
        End Set
    End Property

    Public Property objDocumentUI As CLS_Book_Document
        Get
            Return m_objDocumentUI
        End Get
        Set(value As CLS_Book_Document)
            m_objDocumentUI = value
        End Set
    End Property

    Public Property BookDoc As CoreFoundation.eBook.BusinessLayer.CLS_Book_Document
        Get
            Return m_BookDoc
        End Get
        Set(value As CoreFoundation.eBook.BusinessLayer.CLS_Book_Document)
            m_BookDoc = value
        End Set
    End Property

    ''' <summary>
    ''' When set, header editors bind to its HeaderTable and the detail grid to an empty clone of
    ''' its DetailsTable instead of the live document tables. The document UI is then built without
    ''' the number box.
    ''' </summary>
    Public Property BookDataSet As CoreFoundation.eBook.BusinessLayer.CLS_BookDataset

    ''' <summary>
    ''' Blocks GuardarDocumento and BorrarDocumento and lets SaveDocumentToExecuteThisOption skip
    ''' saving. In child or one-document mode it also disables the save and delete buttons and the
    ''' editors.
    ''' </summary>
    Public Property [ReadOnly] As Boolean

    ''' <summary>
    ''' Number of the last document written by SaveDocument.
    ''' </summary>
    Public Property SavedDocumentNumber As Integer

    ''' <summary>
    ''' The three bar items are optional: LoadData creates a new instance for any the host left
    ''' Nothing.
    ''' </summary>
    Public Property ProgressBarEditItem As DevExpress.XtraBars.BarEditItem

    Public Property ExitBarButtonItem As DevExpress.XtraBars.BarButtonItem

    Public Property RepositoryItemProgressBar1 As DevExpress.XtraEditors.Repository.RepositoryItemProgressBar

    ''' <summary>
    ''' Form that hosts this control. CloseParentForm closes it, and GuardarDocumento sets its
    ''' DialogResult to OK before that.
    ''' </summary>
    Public Property FormParent As Form

    Public Property UrlDocumentation As String

    ''' <summary>
    ''' Filled during LoadControls; Nothing before LoadData.
    ''' </summary>
    Public ReadOnly Property HeaderControlGroups As List(Of DevExpress.XtraLayout.LayoutControlGroup)
        Get
            Return m_HeaderControlGroups
        End Get
    End Property

    ''' <summary>
    ''' Created only when the book has detail fields; otherwise it stays Nothing.
    ''' </summary>
    Public ReadOnly Property DetailsControlGroup As DevExpress.XtraLayout.LayoutControlGroup
        Get
            Return m_DetailsControlGroup
        End Get
    End Property

    ''' <summary>
    ''' Devuelve true si se realizó un proceso de guardado.
    ''' </summary>
    Public ReadOnly Property SavedDocument As Boolean
        Get
            Return m_SavedDocument
        End Get
    End Property
#End Region

#Region "Métodos Públicos"

    ''' <summary>
    ''' Runs the load sequence the first time only, and the order matters. Session variables may set
    ''' BookId and TemplateId, which LoadBookConfig needs; getTableSchema needs m_objBook;
    ''' createTableStyle needs dtDet and creates dgvDetail, which LoadDocumentUI then captures.
    ''' LoadControls needs the document UI and the template. Special events must be loaded before
    ''' InitDocument, which may already load a document and fire them.
    ''' </summary>
    Public Sub LoadData()
        If bStart Then
            bStart = False
            If bEnableEvents Then
                Try
                    bEnableEvents = False
                    Cursor = Windows.Forms.Cursors.WaitCursor
                    ' Created when absent so later steps can set EditValue and Visibility without
                    ' checks.
                    If ProgressBarEditItem Is Nothing Then ProgressBarEditItem = New DevExpress.XtraBars.BarEditItem
                    If ExitBarButtonItem Is Nothing Then ExitBarButtonItem = New DevExpress.XtraBars.BarButtonItem
                    If RepositoryItemProgressBar1 Is Nothing Then RepositoryItemProgressBar1 = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar
                    XtraMinetraToolBar1 = New XtraMinetraToolBar
                    BitacoraBAL = New CoreFoundation.Welravia.BusinessLayer.CLS_Bitacora
                    LoadSessionVariables()
                    LoadBookConfig()
                    getTableSchema()
                    createTableStyle()
                    LoadDocumentUI()
                    LoadControls()
                    GeneralLayoutControl.Refresh()
                    LoadFilter()
                    LoadBookSpecialEvents()
                    InitDocument()
                    ' Focus goes to the number box only when InitDocument left it enabled, that
                    ' is, outside child and one-document mode.
                    If txtNumDoc.Enabled Then txtNumDoc.Focus()
                Catch ex As Exception
                    MessageBox.Show($"EC110013_Activated: {ex.Message}")
                Finally
                    ' Runs even when a step threw, so the status text, progress bar, cursor and
                    ' guard flag are reset every time.
                    SetProgramMessage(String.Empty)
                    ProgressBarEditItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                    Cursor = Windows.Forms.Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the host should keep the window open, which happens only when there are
    ''' unsaved changes and the user answers No to leaving. With no changes the function ends
    ''' without Return and gives the Boolean default, False.
    ''' </summary>
    Public Function Closing() As Boolean
        If VerifyChanges() Then
            Return MessageBox.Show("Ha realizado cambios ¿Desea salir sin guardarlos?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes
        End If
    End Function

    Public Sub HotKey(ByVal e As KeyEventArgs)
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Windows.Forms.Cursors.WaitCursor
                If e.Control AndAlso e.KeyCode = Keys.N Then
                    bEnableEvents = True
                    NuevoDocumento()
                    bEnableEvents = False
                ElseIf e.Control AndAlso e.KeyCode = Keys.G Then
                    bEnableEvents = True
                    GuardarDocumento()
                    bEnableEvents = False
                ElseIf e.Control AndAlso e.KeyCode = Keys.B Then
                    bEnableEvents = True
                    BusquedaAvanzada()
                    bEnableEvents = False
                ElseIf e.Control AndAlso e.KeyCode = Keys.I Then
                    bEnableEvents = True
                    ImportarDocumento()
                    bEnableEvents = False
                ElseIf e.Control AndAlso e.KeyCode = Keys.A Then
                    bEnableEvents = True
                    AyudaDeTeclas()
                    bEnableEvents = False
                ElseIf e.Control AndAlso e.KeyCode = Keys.S Then
                    bEnableEvents = True
                    ' Ctrl+S is exit here, not save; saving is Ctrl+G.
                    ExitBarButtonItem.PerformClick()
                    bEnableEvents = False
                ElseIf e.Control AndAlso e.KeyCode = Keys.R Then
                    bEnableEvents = True
                    Reportes()
                    bEnableEvents = False
                ElseIf e.Alt And e.KeyCode = Keys.A Then
                    ' The Alt branches click toolbar buttons while the guard is still False, so
                    ' any of this control's guarded methods reached through those clicks returns
                    ' at once.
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
            Catch ex As Exception
                MessageBox.Show($"HotKey: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                Cursor = Windows.Forms.Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

#End Region

#Region "Eventos"

    ''' <summary>
    ''' Opens a lookup of this book's stored documents so the user can pick one into txtNumDoc.
    ''' Column 1 is num_doc, and the first five base header fields fill columns 2 to 6 in order;
    ''' further fields are left out. Once a positive number is picked, the guarded tab makes the
    ''' Leave handler load it.
    ''' </summary>
    Private Sub txtNumDoc_DoubleClick(sender As Object, e As EventArgs) Handles txtNumDoc.DoubleClick
        Dim oFields As New CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Windows.Forms.Cursors.WaitCursor
                Dim oAyudaInfo As New CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo
                With oAyudaInfo
                    .Description = "Ayuda de Documentos"
                    .TableName = m_objBook.HeaderTableName
                    .Field1 = "num_doc"
                    .Header1 = "Folio"
                    If HeaderFields IsNot Nothing AndAlso HeaderFields.Count > 0 Then
                        oFields = CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.getBaseFields(HeaderFields)
                        If oFields IsNot Nothing AndAlso oFields.Count > 0 Then
                            Dim index As Integer = 0
                            For Each oField As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields In oFields
                                If oField IsNot Nothing Then
                                    ' index counts only non-null fields, so a null entry leaves no
                                    ' gap in the columns.
                                    Select Case index
                                        Case 0
                                            .Field2 = oField.FieldName
                                            .Header2 = oField.Description
                                        Case 1
                                            .Field3 = oField.FieldName
                                            .Header3 = oField.Description
                                        Case 2
                                            .Field4 = oField.FieldName
                                            .Header4 = oField.Description
                                        Case 3
                                            .Field5 = oField.FieldName
                                            .Header5 = oField.Description
                                        Case 4
                                            .Field6 = oField.FieldName
                                            .Header6 = oField.Description
                                    End Select
                                    index = index + 1
                                End If
                            Next
                        End If
                    End If
                    ' Builds the same restriction that FindDocument uses. Example:
                    ' PredefinedFilter "tipo = 2", with permission flag 0 off, flag 8 on and login
                    ' ab'c, gives (tipo = 2) AND usuario = 'ab''c' and num_doc > 0; the quote is
                    ' doubled so the login stays one SQL literal. With no predefined filter and
                    ' other permissions, the filter is just num_doc > 0.
                    Dim filter As String = IIf(PredefinedFilter.Trim <> String.Empty, $"({PredefinedFilter}) AND ", "")
                    If Not PROCNASA.GLOBAL.gUsuario.Permisos(0) AndAlso PROCNASA.GLOBAL.gUsuario.Permisos(8) Then
                        filter = $"{filter}usuario = '{Replace(PROCNASA.GLOBAL.gUsuario.Login, "'", "''")}' and num_doc > 0"
                    Else
                        filter = $"{filter}num_doc > 0"
                    End If
                    Dim ayudas = New CLS_PERFORMHELP(txtNumDoc, oAyudaInfo, False, filter, 0)
                    ayudas.PerformHelp()
                    ' IsNumeric is checked before CInt so text left in the box cannot throw; only
                    ' a positive number triggers the load.
                    If txtNumDoc.Text.Trim <> "" AndAlso IsNumeric(txtNumDoc.Text) AndAlso CInt(txtNumDoc.Text.Trim) > 0 Then
                        bEnableEvents = True
                        ProcessTabKey(True)
                        bEnableEvents = False
                    End If
                End With
            Catch ex As Exception
                MessageBox.Show($"Error en la función txtNumDoc_DoubleClick({ex.TargetSite.Name}): {ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Cursor = Windows.Forms.Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub txtNumDoc_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNumDoc.KeyDown
        ' F4 opens the same document lookup as a double click; every other key is left to
        ' KeyPress.
        If e.KeyCode = System.Windows.Forms.Keys.F4 Then
            txtNumDoc_DoubleClick(sender, New EventArgs)
        Else
            Return
        End If
    End Sub

    Private Sub txtNumDoc_KeyPress(ByVal sender As Object, _
                                 ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                                 Handles txtNumDoc.KeyPress
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Windows.Forms.Cursors.WaitCursor
                ' Typed characters other than digits are dropped. Control characters such as
                ' Backspace pass so editing still works.
                If Not Char.IsDigit(e.KeyChar) _
                AndAlso Not Char.IsControl(e.KeyChar) Then
                    e.Handled = True
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función txtNumDoc_KeyPress(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Cursor = Windows.Forms.Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Leaving the number box loads the document typed there, or starts a new one when the box is
    ''' empty. Several actions reuse this by setting the guard True and calling ProcessTabKey
    ''' instead of calling LoadDocument directly.
    ''' </summary>
    Private Sub txtNumDoc_Leave(ByVal sender As Object, _
                               ByVal e As System.EventArgs) _
                               Handles txtNumDoc.Leave
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Windows.Forms.Cursors.WaitCursor
                LoadDocument()
            Catch ex As Exception
                MessageBox.Show($"txtNumDoc_Leave({ex.TargetSite.Name}): {ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' LoadDocument shows the progress bar; it is hidden here whether loading succeeded
                ' or not.
                ProgressBarEditItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Cursor = Windows.Forms.Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub txtNumDoc_Enter(sender As Object, e As EventArgs) Handles txtNumDoc.Enter
        SetProgramMessage("<F4> para ayuda de documentos")
    End Sub

    ''' <summary>
    ''' Public so it can be attached to the message events of the header editors and the detail grid
    ''' in LoadControls; it forwards their text to the status bar.
    ''' </summary>
    Public Sub ControlMessaging(ByVal sender As Object, ByVal e As PROCNASA.EventArguments.CLS_MessageEventArgs)
        SetProgramMessage(e.Message)
    End Sub

    ''' <summary>
    ''' Keeps each summary column as wide as its detail column so totals line up under the values. A
    ''' detail column with no Sum_ counterpart, such as IDDET, makes the lookup fail, and the empty
    ''' Catch ignores it.
    ''' </summary>
    Private Sub DetailsDataGridView_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles dgvDetail.ColumnWidthChanged
        Try
            dgvSummatories.Columns($"Sum_{e.Column.Name}").Width = e.Column.Width
            dgvSummatories.HorizontalScrollingOffset = dgvDetail.HorizontalScrollingOffset
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Matching the row header widths keeps the first data column of both grids at the same x
    ''' position.
    ''' </summary>
    Private Sub DetailsDataGridView_RowHeadersWidthChanged(sender As Object, e As EventArgs) Handles dgvDetail.RowHeadersWidthChanged
        Try
            dgvSummatories.RowHeadersWidth = dgvDetail.RowHeadersWidth
            dgvSummatories.HorizontalScrollingOffset = dgvDetail.HorizontalScrollingOffset
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The summary grid is disabled, so it moves sideways only by copying the detail grid's
    ''' horizontal offset.
    ''' </summary>
    Private Sub DetailsDataGridView_Scroll(sender As Object, e As ScrollEventArgs) Handles dgvDetail.Scroll
        Try
            dgvSummatories.HorizontalScrollingOffset = dgvDetail.HorizontalScrollingOffset
        Catch
        End Try
    End Sub

#End Region

#Region "ToolBar Events"

    ''' <summary>
    ''' Starts a blank document through NewDocument; errors are shown with the failing method's
    ''' name.
    ''' </summary>
    Public Sub NuevoDocumento()
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Windows.Forms.Cursors.WaitCursor
                NewDocument()
            Catch ex As Exception
                MessageBox.Show("Error en la función NuevoDocumento(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Cursor = Windows.Forms.Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens the advanced search with the fixed header fields, this book's header fields and the
    ''' predefined filter. A chosen document is put in the box and loaded by the guarded tab.
    ''' </summary>
    Public Sub BusquedaAvanzada()
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Windows.Forms.Cursors.WaitCursor
                Using oBuscaDocto As New WinForms.eBook.xEBB140017()
                    With oBuscaDocto
                        .Fields = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetFixedFields("E") + HeaderFields
                        .PredefinedFilter = PredefinedFilter
                        .Book = m_objBook
                        .ShowDialog(Me)
                        If .DialogResult = DialogResult.OK AndAlso .SelectedDocument > 0 Then
                            txtNumDoc.Text = .SelectedDocument
                            bEnableEvents = True
                            txtNumDoc.Focus()
                            ' Simular que presione el Tab
                            ProcessTabKey(True)
                            bEnableEvents = False
                        End If
                    End With
                End Using
            Catch ex As Exception
                MessageBox.Show("Error en la función BusquedaAvanzada(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Cursor = Windows.Forms.Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Save entry point for the toolbar and Ctrl+G. It moves focus, recalculates, validates
    ''' (including the before-save event) and checks ownership of an existing document, then calls
    ''' SaveDocument in interactive mode, which clears the screen on success. The Finally block
    ''' always resets the progress bar and the guard and may close the window.
    ''' </summary>
    Public Sub GuardarDocumento()
        Dim saved As Boolean

        If bEnableEvents Then
            If [ReadOnly] Then
                MessageBox.Show("No es posible guardar el documento, se encuentra en modo de solo lectura.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' Starts as True so that only the failure paths below need to change it.
            saved = True
            Try
                bEnableEvents = False
                Cursor = Windows.Forms.Cursors.WaitCursor
                ' Configuramos la barra de progreso
                ProgressBarEditItem.EditValue = RepositoryItemProgressBar1.Minimum
                ProgressBarEditItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                ' Focus moves on while the guard is False, so the editor being typed in loses
                ' focus before values are read, and leaving txtNumDoc does not reload the
                ' document.
                ProcessTabKey(True)
                PanelControl1.Focus()
                ' Realizamos los campos calculados.
                SetProgramMessage("Realizando los cálculos previos...")
                ' Calculated fields are refreshed before validation; with detail fields present,
                ' the calculation runs three times in total.
                If objDocumentUI IsNot Nothing Then
                    objDocumentUI.CalculateFields()
                End If
                If FieldsDET IsNot Nothing AndAlso FieldsDET.Count > 0 Then
                    objDocumentUI.CalculateFields()
                    objDocumentUI.CalculateFields()
                End If
                PerformStep()
                ' formIsValid checks the data and runs the before-save special event; either one
                ' can stop the save.
                If formIsValid() Then
                    If objDocumentUI IsNot Nothing Then
                        ' Only a document that already has a number gets the ownership check; a
                        ' new document with an empty box goes straight to saving.
                        If txtNumDoc.Text.Trim <> "" Then
                            If Not m_BookDoc.ValidateDocumentforModification > 0 Then
                                MessageBox.Show("El documento pertenece a otra persona y no puede ser alterado. Favor de revisar el permiso TODOS LOS DOCUMENTOS con su administrador.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                ' Exit Sub still runs the Finally block, and that block closes a
                                ' child window.
                                saved = False
                                Exit Sub
                            End If
                        End If
                        ' In a child window (m_BookParent above zero) nothing is written here; the
                        ' window only closes in the Finally block below.
                        If m_BookParent = 0 Then SaveDocument(True)
                    End If
                Else
                    ' A failed validation, a refused permission or an exception sets saved to False.
                    saved = False
                End If
            Catch ex As Exception
                saved = False
                MessageBox.Show($"Guardar: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                If ProgressBarEditItem IsNot Nothing Then ProgressBarEditItem.EditValue = RepositoryItemProgressBar1.Maximum
                If ProgressBarEditItem IsNot Nothing Then ProgressBarEditItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                SetProgramMessage(String.Empty)
                Cursor = Windows.Forms.Cursors.Default
                bEnableEvents = True
                ' A child window closes after any attempt. A one-document window closes only when
                ' validation and the permission check passed and no error occurred.
                If m_BookParent > 0 OrElse (m_OneDocument AndAlso saved) Then
                    ' The host reads this through SavedDocument after the window closes.
                    m_SavedDocument = True
                    If FormParent IsNot Nothing Then FormParent.DialogResult = DialogResult.OK
                    CloseParentForm()
                End If
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Deletes the loaded document after four gates: not read-only, a document is loaded, the user
    ''' may modify it, and the user confirms. A second question appears only when
    ''' DocumentisUsedbyAnother reports references, because OrElse skips it otherwise.
    ''' </summary>
    Public Sub BorrarDocumento()
        Dim oExcepcion As Exception = Nothing

        If bEnableEvents Then
            If [ReadOnly] Then
                MessageBox.Show("No es posible borrar el documento, se encuentra en modo de solo lectura.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Try
                bEnableEvents = False
                Cursor = Windows.Forms.Cursors.WaitCursor
                If txtNumDoc.Text.Trim <> "" AndAlso m_BookDoc IsNot Nothing AndAlso m_BookDoc.dtEnc IsNot Nothing AndAlso m_BookDoc.dtEnc.Rows.Count > 0 Then
                    If m_BookDoc.ValidateDocumentforModification > 0 Then
                        If MessageBox.Show("¿Confirma que desea eliminar este documento?",
                               "Pregunta",
                               MessageBoxButtons.YesNo,
                               MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            If Not m_BookDoc.DocumentisUsedbyAnother() _
                            OrElse MessageBox.Show("Existen otros documentos que están haciendo referencia a este mediante una ayuda, ¿Desea eliminar de todos modos?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                                Try
                                    ' The entry is logged before Delete runs, so a failed delete
                                    ' still leaves an attempt in the log.
                                    BitacoraBAL.PushBitacora(PROCNASA.GLOBAL.gUsuario.ID,
                                                             CLS_BitacoraInfo.eType.MODIFICACION_DE_CONTENIDO,
                                                             $"eBookCaptura: Book [{m_objBook.Name}] Intenta el borrado del documento [{txtNumDoc.Text}]"
                                                             )

                                    Dim i As Integer = m_BookDoc.Delete()
                                    MessageBox.Show("Documento eliminado correctamente", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    ' After a successful delete the screen is cleared and the box
                                    ' emptied. The guard is still False, so nothing reloads until
                                    ' the user leaves the box.
                                    ClearForm()
                                    txtNumDoc.Text = ""
                                    txtNumDoc.Focus()
                                Catch ex As Exception
                                    MessageBox.Show("Ocurrió un problema por lo cual el documento no puede ser eliminado: " & ex.Message, "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                End Try
                            End If
                        End If
                    Else
                        MessageBox.Show("El documento pertenece a otra persona y no puede ser alterado", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función Borrar(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Cursor = Windows.Forms.Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Copies a document from another book into the current screen. The import proceeds only when a
    ''' document was chosen and the selected combo item is exactly a CLS_BookInfo. The runtime types
    ''' are compared for equality, so a derived type is refused.
    ''' </summary>
    Public Sub ImportarDocumento()
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Windows.Forms.Cursors.WaitCursor
                Using frmImport As New EB140016
                    With frmImport
                        .Fields = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetFixedFields("E") + HeaderFields
                        .PredefinedFilter = PredefinedFilter
                        .Book = m_objBook
                        .AllowImport = True
                        .ShowDialog()
                        If .DialogResult = DialogResult.OK AndAlso .SelectedDocument > 0 _
                           AndAlso .tscBooks.ComboBox.DataSource IsNot Nothing AndAlso .tscBooks.ComboBox.SelectedItem IsNot Nothing AndAlso GetType(CoreFoundation.eBook.EntityObjects.CLS_BookInfo).Equals(.tscBooks.ComboBox.SelectedItem.GetType) Then

                            BitacoraBAL.PushBitacora(PROCNASA.GLOBAL.gUsuario.ID,
                                                     CLS_BitacoraInfo.eType.MODIFICACION_DE_CONTENIDO,
                                                     $"eBookCaptura: Book [{m_objBook.Name}] Intenta la importación del documento [{ .SelectedDocument}]"
                                                     )

                            ' The tab runs with the guard False, so it moves focus without
                            ' reloading. ImportDocument then fills m_BookDoc from the chosen book
                            ' and document.
                            txtNumDoc.Focus()
                            ProcessTabKey(True)
                            Dim importBookId As Integer = CType(.tscBooks.ComboBox.SelectedItem, CoreFoundation.eBook.EntityObjects.CLS_BookInfo).Id
                            m_BookDoc.ImportDocument(importBookId, .SelectedDocument)
                            ' Limpiamos los vínculos a campos de ayuda.
                            objDocumentUI.ClearLinkReferences()
                        End If
                    End With
                End Using
                ' Runs whether or not a document was imported: any number in the box is cleared
                ' and the edit marker hidden, so the screen no longer shows a stored document
                ' number.
                If txtNumDoc.Text.Trim.Trim <> "" Then
                    txtNumDoc.Text = ""
                    picEdit.Visible = False
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función ImportarDocumento(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Cursor = Windows.Forms.Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Requires a loaded document; otherwise the user is sent back to the number box. The export
    ''' dialog gets the book id, the number and the data-side document, and it can ask for the
    ''' screen to be reset afterwards.
    ''' </summary>
    Public Sub ExportarDocumento()
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("Exportando el documento...")
                If txtNumDoc.Text.Trim <> String.Empty AndAlso m_BookDoc IsNot Nothing AndAlso m_BookDoc.dtEnc IsNot Nothing AndAlso m_BookDoc.dtEnc.Rows.Count > 0 Then

                    BitacoraBAL.PushBitacora(PROCNASA.GLOBAL.gUsuario.ID,
                                             CLS_BitacoraInfo.eType.MODIFICACION_DE_CONTENIDO,
                                             $"eBookCaptura: Book [{m_objBook.Name}] Intenta exportar el documento [{txtNumDoc.Text}]"
                                             )

                    Dim oForm As New Forms.xEBP190010
                    With oForm
                        .SourceBookId = BookId
                        .DocumentId = txtNumDoc.Text.Trim
                        .BookDocument = m_BookDoc
                        Using oForm
                            If oForm.ShowDialog(Me) = DialogResult.OK Then
                                If oForm.ClearScreen Then
                                    ClearForm()
                                    txtNumDoc.Text = ""
                                    txtNumDoc.Enabled = True
                                    txtNumDoc.Focus()
                                End If
                            End If
                        End Using
                    End With
                Else
                    MessageBox.Show("Primero debe seleccionar un documento a exportar.")
                    txtNumDoc.Focus()
                End If
            Catch ex As Exception
                MessageBox.Show($"ExportarDocumento: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                SetProgramMessage("")
                Cursor = Windows.Forms.Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens the record navigator for this book. A chosen number is put in the box and loaded by
    ''' tabbing out with the guard True, and the Finally block resets the guard on every path.
    ''' </summary>
    Public Sub NavegarRegistros()
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Windows.Forms.Cursors.WaitCursor
            Try
                Using frm As New WinForms.eBook.xEBB170010 With {.BookId = m_BookId}
                    If frm.ShowDialog(Me) = DialogResult.OK _
                    AndAlso frm.SelectedDocument > 0 Then
                        txtNumDoc.Focus()
                        txtNumDoc.Text = frm.SelectedDocument
                        bEnableEvents = True
                        ProcessTabKey(True)
                    End If
                End Using
            Catch ex As Exception
                MessageBox.Show($"NavegarDocumentos: {ex.Message}")
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Windows.Forms.Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Works as a round trip with ImportarDetallesDesdeExcel. This step writes the detail rows to a
    ''' temporary workbook and enables the import button; the user edits the file and imports it
    ''' back. Books without detail fields are refused.
    ''' </summary>
    Public Sub ExportarDetallesAExcel()
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Windows.Forms.Cursors.WaitCursor
            Try
                If FieldsDET IsNot Nothing AndAlso FieldsDET.Count > 0 Then

                    BitacoraBAL.PushBitacora(PROCNASA.GLOBAL.gUsuario.ID,
                                             CLS_BitacoraInfo.eType.MODIFICACION_DE_CONTENIDO,
                                             $"eBookCaptura: Book [{m_objBook.Name}] Intenta cargar de excel el detalle en el documento [{txtNumDoc.Text}]"
                                             )

                    TempDetailFileName = dgvDetail.ExportDetailDataToTempExcel()
                    ChangeButtonEnabled(ButtonStatusEventArgs.eButton.IMPORTAR_DETALLES_EXCEL, True)
                Else
                    MessageBox.Show("Esta opción solo puede utilizarse para books que tienen configurado campos en detalle.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Catch ex As Exception
                MessageBox.Show($"ExportarDetallesAExcel: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Windows.Forms.Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Does nothing until ExportarDetallesAExcel has set TempDetailFileName. When an import fails,
    ''' the file name and the enabled button stay, so the user can fix the workbook and try again.
    ''' </summary>
    Public Sub ImportarDetallesDesdeExcel()
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Windows.Forms.Cursors.WaitCursor
            Try
                If Not String.IsNullOrEmpty(TempDetailFileName) Then
                    If dgvDetail.ImportDetailDataFromTempExcel(TempDetailFileName) Then
                        ChangeButtonEnabled(ButtonStatusEventArgs.eButton.IMPORTAR_DETALLES_EXCEL, False)
                        TempDetailFileName = ""
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show($"ImportarDetallesDesdeExcel: {ex.Message}")
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Windows.Forms.Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Reuses the notes dialog across calls so unsaved note text survives; a new one is made when
    ''' none exists or the last one was cancelled. Without a document number the dialog gets 0.
    ''' SaveDocument later gives it the real number if it was closed with OK.
    ''' </summary>
    Public Sub Notas()
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Windows.Forms.Cursors.WaitCursor
                If frmNotes Is Nothing OrElse frmNotes.DialogResult = System.Windows.Forms.DialogResult.Cancel Then
                    If txtNumDoc.Text.Trim <> "" Then
                        frmNotes = New WinForms.eBook.Forms.xEBN180021(m_objBook.HeaderTableName, txtNumDoc.Text.Trim)
                    Else
                        frmNotes = New WinForms.eBook.Forms.xEBN180021(m_objBook.HeaderTableName, 0)
                    End If
                End If
                frmNotes.ShowDialog()
            Catch ex As Exception
                MessageBox.Show($"Error en la función Notas({ex.TargetSite.Name}): {ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Cursor = Windows.Forms.Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs one of the book's two configured reports for the current document. When both Report1
    ''' and Report2 are positive numbers, the user picks one from a list; otherwise the first valid
    ''' one is used. The document is saved first when needed, and the report receives only the
    ''' document number.
    ''' </summary>
    Public Sub Reportes()
        Dim report As CLS_Report
        Dim ReportDirectory As String = PROCNASA.Funciones.mod_path_(Application.StartupPath)
        Dim i_report As Integer = 0
        Dim [ParamArray] As ArrayList

        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Windows.Forms.Cursors.WaitCursor
                PanelControl1.Focus()
                If m_objBook IsNot Nothing AndAlso (m_objBook.Report1.Trim <> "" OrElse m_objBook.Report2.Trim <> "") Then
                    If m_objBook.Report1.Trim <> "" AndAlso IsNumeric(m_objBook.Report1) AndAlso CInt(m_objBook.Report1) > 0 _
                    AndAlso m_objBook.Report2 <> "" AndAlso IsNumeric(m_objBook.Report2) AndAlso CInt(m_objBook.Report2) > 0 Then
                        ' Si hay 2 reportes, obtiene los nombres delos reportes y solicita al usuario determinar que reporte
                        ' pretente imprimir. Si elige cancelar se sale de la función.
                        Dim dtReportes As New DataTable("Reports")
                        dtReportes.Columns.Add("Id", GetType(Integer))
                        dtReportes.Columns.Add("Report", GetType(String))
                        Dim oReports = New CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL
                        Dim NewRow As DataRow
                        NewRow = dtReportes.NewRow
                        NewRow("Id") = m_objBook.Report1
                        NewRow("Report") = oReports.GetReportName(m_objBook.Report1)
                        dtReportes.Rows.Add(NewRow)
                        NewRow = dtReportes.NewRow
                        NewRow("Id") = m_objBook.Report2
                        NewRow("Report") = oReports.GetReportName(m_objBook.Report2)
                        dtReportes.Rows.Add(NewRow)
                        Dim drSelected As DataRow
                        drSelected = PROCNASA.Funciones.ayudaF4x_(dtReportes, _
                                                                "", _
                                                                "Reportes Disponibles", _
                                                                "Id", _
                                                                "Id", _
                                                                "Report", _
                                                                "Reporte", _
                                                                "", _
                                                                "", _
                                                                "", _
                                                                "")
                        ' A cancelled pick leaves i_report at 0, so no report runs.
                        If Not drSelected Is Nothing Then
                            i_report = drSelected("id")
                        End If
                    Else
                        ' Example: Report1 "" with Report2 "12" skips the list and runs report 12.
                        ' Report1 "x" with Report2 "12" also runs 12, because "x" fails IsNumeric
                        ' in both checks.
                        If m_objBook.Report1.Trim <> "" AndAlso IsNumeric(m_objBook.Report1) _
                        AndAlso CInt(m_objBook.Report1) > 0 Then
                            i_report = CInt(m_objBook.Report1.Trim)
                        ElseIf m_objBook.Report2.Trim <> "" AndAlso IsNumeric(m_objBook.Report2) _
                        AndAlso CInt(m_objBook.Report2) > 0 Then
                            i_report = CInt(m_objBook.Report2.Trim)
                        End If
                    End If
                    If i_report > 0 Then 'obtiene que reporte va a correr
                        ' Returns False when the user declines to save a new document or its save
                        ' fails; the report is then skipped.
                        If SaveDocumentToExecuteThisOption() Then
                            SetProgramMessage("Ejecutando el reporte...")
                            report = New CLS_Report
                            [ParamArray] = New ArrayList
                            [ParamArray].Add(txtNumDoc.Text.Trim)
                            report.PerformReport(i_report, [ParamArray], 0)
                        End If
                    End If
                    ' The document is reloaded by its number afterwards, whether or not a report
                    ' ran, when the box holds a number.
                    If txtNumDoc.Text.Trim <> "" AndAlso IsNumeric(txtNumDoc.Text) Then
                        m_BookDoc.SetNumDocto(txtNumDoc.Text)
                    End If
                Else
                    MessageBox.Show("No existe un reporte configurado para este book.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función tsbReport_Click(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                SetProgramMessage("")
                Cursor = Windows.Forms.Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Launches the book's optional external program with its parameter template expanded by
    ''' parseParametros. &amp;NUM_DOC becomes the current number, or 0 for an unsaved document. The
    ''' program starts through Shell, and this method does not wait for it to end.
    ''' </summary>
    Public Sub ProcesoOpcional()
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Windows.Forms.Cursors.WaitCursor
                If m_objBook IsNot Nothing AndAlso Not String.IsNullOrEmpty(m_objBook.OptionalProcess.Trim) Then
                    If SaveDocumentToExecuteThisOption() Then
                        Dim processLine As String
                        processLine = m_objBook.OptionalProcess & " " & _
                                      parseParametros(m_objBook.OptionalParameters, IIf(txtNumDoc.Text.Trim <> "" AndAlso IsNumeric(txtNumDoc.Text.Trim) AndAlso CInt(txtNumDoc.Text.Trim) <> 0, txtNumDoc.Text, 0))
                        Dim oFile = New IO.FileInfo(m_objBook.OptionalProcess.Trim)
                        ' A missing program file is reported and nothing runs.
                        If Not oFile.Exists Then
                            MessageBox.Show("El proceso especificado no se encuentra", "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Else

                            ' The log entry records the configured parameter template, not the
                            ' expanded values.
                            BitacoraBAL.PushBitacora(PROCNASA.GLOBAL.gUsuario.ID,
                                                     CLS_BitacoraInfo.eType.MODIFICACION_DE_CONTENIDO,
                                                     $"eBookCaptura: Book [{m_objBook.Name}] Se manda a ejecutar el proceso [{m_objBook.OptionalProcess} {m_objBook.OptionalParameters}]."
                                                     )

                            Shell(processLine, AppWinStyle.NormalFocus)
                        End If
                    End If
                Else
                    MessageBox.Show("Este book no tiene configurado ningún proceso opcional.")
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función tsbOptionalProcess_Click(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Cursor = Windows.Forms.Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Guarded wrapper; the work happens in ExecuteTaskLists.
    ''' </summary>
    Public Sub ListaDeTareas()
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Windows.Forms.Cursors.WaitCursor
                ExecuteTaskLists()
            Catch ex As Exception
                MessageBox.Show("Error en la función tsbTaskList_Click(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Cursor = Windows.Forms.Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shows a dialog listing the header and detail field definitions together.
    ''' </summary>
    Public Sub ConsultarFormulas()
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Windows.Forms.Cursors.WaitCursor
                Using oConsultaFormulas As New WinForms.eBook.Forms.xEBC400012()
                    oConsultaFormulas.Fields = HeaderFields + FieldsDET
                    oConsultaFormulas.ShowDialog()
                End Using
            Catch ex As Exception
                MessageBox.Show("Error en la función txtValue_Leave(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Cursor = Windows.Forms.Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Public Sub AyudaDeTeclas()
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Windows.Forms.Cursors.WaitCursor
                ' The key help dialog receives UrlDocumentation through its initializer.
                Using o As New WinForms.eBook.EA100020 With {.UrlDocumentation = UrlDocumentation}
                    o.ShowDialog()
                End Using
            Catch ex As Exception
                MessageBox.Show("Error en la función tsbInfo_Click(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Cursor = Windows.Forms.Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Signing needs a saved document, so Val of the box must be above zero. Every refusal inside
    ''' SignDocumment is an exception, so the success message appears only when a signature was
    ''' stored.
    ''' </summary>
    Public Sub FirmarDocumento()
        If bEnableEvents Then
            bEnableEvents = False
            Try
                If Val(txtNumDoc.Text.Trim) > 0 Then
                    SignDocumment()
                    MessageBox.Show("Proceso terminado exitosamente", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
            End Try
        End If
    End Sub

#End Region

#Region "BookSpecialEvents Handlers"

    ''' <summary>
    ''' Loads the book's special events once per LoadData. If loading fails, the list stays Nothing
    ''' and no special event handler runs afterwards.
    ''' </summary>
    Private Sub LoadBookSpecialEvents()
        Try
            Dim oCriteria = New CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo
            oCriteria.BookId = m_objBook.Id
            BookSpecialEvents = CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_BookSpecialEvent.FindBy(oCriteria)
        Catch ex As Exception
            MessageBox.Show($"LoadBookSpecialEvents: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Returns the handler name of the first configured event of the given type that has one, or an
    ''' empty string when there is none.
    ''' </summary>
    Private Function GetDelegateNameForEvent(ByVal EventType As CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo.eEventType) As String
        Dim DelName As String = ""
        Try
            Dim DelegateName As String = ""
            If BookSpecialEvents IsNot Nothing Then
                For Each DelegateEvent As CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo In BookSpecialEvents
                    If DelegateEvent IsNot Nothing AndAlso DelegateEvent.EventTypeId = EventType AndAlso Not String.IsNullOrEmpty(DelegateEvent.xBookDelegateName) Then
                        DelegateName = DelegateEvent.xBookDelegateName
                        Exit For
                    End If
                Next
            End If
            DelName = DelegateName
        Catch ex As Exception
            MessageBox.Show($"GetDelegateNameForEvent: {ex.Message}")
        End Try
        Return DelName
    End Function

    ''' <summary>
    ''' Returns the event record matched the same way as in GetDelegateNameForEvent, or a blank new
    ''' record when none matches, so callers can read its parameter lists without a null check.
    ''' </summary>
    Private Function GetEventHandler(ByVal EventType As CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo.eEventType) As CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo
        Try
            Dim DelName As String = ""
            Dim DelegateName As CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo
            DelegateName = New CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo
            If BookSpecialEvents IsNot Nothing Then
                For Each DelegateEvent As CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo In BookSpecialEvents
                    If DelegateEvent IsNot Nothing AndAlso DelegateEvent.EventTypeId = EventType AndAlso Not String.IsNullOrEmpty(DelegateEvent.xBookDelegateName) Then
                        DelegateName = DelegateEvent
                        Exit For
                    End If
                Next
            End If
            Return DelegateName
        Catch ex As Exception
            MessageBox.Show($"GetDelegateNameForEvent: {ex.Message}")
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Runs the configured handler for selecting an existing document, passing the hosting form and
    ''' the event's in and out parameters. Nothing runs when no handler name is configured, and
    ''' errors are shown rather than passed on.
    ''' </summary>
    Private Sub FireDocumentSelectionChanged()
        Try
            Dim DelName As String = GetDelegateNameForEvent(CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo.eEventType.AlSeleccionarDocumentoExistente)
            Dim DelEvent As CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo
            DelEvent = New CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo
            DelEvent = GetEventHandler(CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo.eEventType.AlSeleccionarDocumentoExistente)
            If Not String.IsNullOrEmpty(DelName) Then
                xBook.BookEventHandlers.ExecuteHandler(FormParent, DelName, DelEvent.InParameters, DelEvent.OutParameters)
            End If
        Catch ex As Exception
            MessageBox.Show($"FireDocumentSelectionChanged: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Same lookup for the after-save event; SaveDocument calls it once all post-save steps are
    ''' done.
    ''' </summary>
    Private Sub FireAfterDocumentIsSaved()
        Try
            Dim DelName As String = GetDelegateNameForEvent(CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo.eEventType.DespuesDeGuardarDocumento)
            Dim DelEvent As CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo
            DelEvent = New CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo
            DelEvent = GetEventHandler(CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo.eEventType.DespuesDeGuardarDocumento)
            If Not String.IsNullOrEmpty(DelName) Then
                xBook.BookEventHandlers.ExecuteHandler(FormParent, DelName, DelEvent.InParameters, DelEvent.OutParameters)
            End If
        Catch ex As Exception
            MessageBox.Show($"FireAfterDocumentIsSaved: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Same lookup for the new-document event; LoadDocument calls it after the blank row and its
    ''' defaults are in place.
    ''' </summary>
    Private Sub FireNewDocumentCreating()
        Try
            Dim DelName As String = GetDelegateNameForEvent(CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo.eEventType.AlCrearDocumentoNuevo)
            Dim DelEvent As CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo
            DelEvent = New CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo
            DelEvent = GetEventHandler(CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo.eEventType.AlCrearDocumentoNuevo)
            If Not String.IsNullOrEmpty(DelName) Then
                xBook.BookEventHandlers.ExecuteHandler(FormParent, DelName, DelEvent.InParameters, DelEvent.OutParameters)
            End If
        Catch ex As Exception
            MessageBox.Show($"FireNewDocumentCreating: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' The only event whose result matters: a configured handler that returns False stops the save
    ''' in formIsValid. With no handler, saving is allowed. There is no Try here, so a handler error
    ''' reaches formIsValid, which treats it as invalid.
    ''' </summary>
    Private Function FireBeforeSavingDocument() As Boolean
        Dim DelName As String = GetDelegateNameForEvent(CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo.eEventType.AlIntentarGuardarDocumento)
        Dim DelEvent As CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo
        DelEvent = New CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo
        DelEvent = GetEventHandler(CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo.eEventType.AlIntentarGuardarDocumento)
        If Not String.IsNullOrEmpty(DelName) Then
            Return xBook.BookEventHandlers.ExecuteHandler(FormParent, DelName, DelEvent.InParameters, DelEvent.OutParameters)
        Else
            Return True
        End If
    End Function

#End Region

#Region "Firmas"

    ''' <summary>
    ''' Adds the current user's signature to the document within one of the book's signature cycles.
    ''' Errors are passed on to the caller, which shows them instead of the success message.
    ''' </summary>
    Private Sub SignDocumment()
        Try

            BitacoraBAL.PushBitacora(PROCNASA.GLOBAL.gUsuario.ID,
                                     CLS_BitacoraInfo.eType.MODIFICACION_DE_CONTENIDO,
                                     $"eBookCaptura: Book [{m_objBook.Name}] Intenta firmar el documento [{txtNumDoc.Text}]."
                                     )

            Dim BusinessFirmantes As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_UsuariosFirmantesBAL
            ' The document's number as CreateFirma stores it.
            Dim NumDoc As Integer = CInt(Val(txtNumDoc.Text.Trim))
            Dim BusinessCicloDeFirmas As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_CicloDeFirmasBAL
            Dim JerarquiasDT As DataTable
            ' Choosing the cycle: with several cycles the user picks one in a dialog, and
            ' cancelling aborts; with exactly one, it is used; with none, the document cannot be
            ' signed.
            JerarquiasDT = BusinessCicloDeFirmas.GetCiclosByBookId(m_BookId)
            Dim CicloFirmas As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo = BusinessCicloDeFirmas.GetCicloByBookId(m_BookId)
            If JerarquiasDT IsNot Nothing AndAlso JerarquiasDT.Rows.Count > 1 Then
                Using TempForm As New xEBD320010
                    With TempForm
                        .CicloDAtaTable = JerarquiasDT
                        If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                            CicloFirmas = BusinessCicloDeFirmas.GetEntityObject(.CicloId)
                        Else
                            Throw New Exception("Ciclo de Firmas inválido.")
                        End If
                    End With
                End Using
            ElseIf JerarquiasDT.Rows.Count = 1 Then
                CicloFirmas = BusinessCicloDeFirmas.GetEntityObject(JerarquiasDT.Rows(0))
            Else
                Throw New Exception("No se puede firmar este documento.")
            End If
            Dim BusinessDocumentosFirmados = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_FirmaDelDocumentoBAL
            If CicloFirmas IsNot Nothing Then
                Dim BusinessGrupos = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_GruposFirmantesBAL
                Dim JerarquiasDocumentoDt As DataTable = BusinessGrupos.GetEntityObjects(CicloFirmas.Id)
                Dim index As Integer
                If CicloFirmas.TipodeCiclo = CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo.eTipoDeCiclo.Jerarquica Then
                    ' In a hierarchical cycle the groups are walked in ascending OrdenJerarquico.
                    ' The current level is the first group that has no signers or no signatures on
                    ' this document, or fewer of them than signers. That row's NUM_DOC becomes index.
                    JerarquiasDocumentoDt.DefaultView.Sort = $"{CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_GruposFirmantesInfo.eSchema.OrdenJerarquico} ASC"
                    For Each oRowView As DataRowView In JerarquiasDocumentoDt.DefaultView
                        Dim TempSingersDt As DataTable = BusinessFirmantes.GetEntityObjects(oRowView("NUM_DOC"))
                        Dim DocumentSignersDT As DataTable = BusinessDocumentosFirmados.GetEntityObjectByGroup(oRowView("NUM_DOC"))
                        ' Counts the signatures already on this document in this group. Example: a
                        ' level with 3 signers and 1 signature is still open, so it becomes index.
                        ' A level with 2 signers and 2 signatures is complete, and the walk moves
                        ' on to the next level.
                        Dim DocumentSignatures As Integer = If(DocumentSignersDT Is Nothing, 0, DocumentSignersDT.Select($"{CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_FirmaDelDocumentoInfo.eSchema.IdDocumento} = {NumDoc}").Length)
                        If TempSingersDt IsNot Nothing AndAlso TempSingersDt.Rows.Count > 0 AndAlso DocumentSignatures > 0 Then
                            If TempSingersDt.Rows.Count > DocumentSignatures Then
                                index = oRowView("NUM_DOC")
                                Exit For
                            End If
                        Else
                            index = oRowView("NUM_DOC")
                            Exit For
                        End If
                    Next
                    Dim LastLevelDT As DataTable
                    ' Only a signer of the open level may sign, matched by the user's initials. A
                    ' user who already has a signature for this document in that group is refused.
                    LastLevelDT = BusinessFirmantes.GetEntityObjects(index)
                    If LastLevelDT IsNot Nothing And LastLevelDT.Rows.Count > 0 Then
                        Dim foundRows As DataRow()
                        foundRows = LastLevelDT.Select($"{CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_UsuariosFirmantesInfo.eSchema.Iniciales} = '{PROCNASA.GLOBAL.gUsuario.Iniciales}'")
                        If foundRows.Length > 0 Then
                            Dim SignedDocumentDt As DataTable
                            SignedDocumentDt = BusinessDocumentosFirmados.GetEntityObjectByGroup(index)
                            If SignedDocumentDt IsNot Nothing AndAlso SignedDocumentDt.Rows.Count > 0 Then
                                Dim Rows As DataRow()
                                Rows = SignedDocumentDt.Select($"{CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_FirmaDelDocumentoInfo.eSchema.Iniciales} = '{PROCNASA.GLOBAL.gUsuario.Iniciales}' and {CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_FirmaDelDocumentoInfo.eSchema.IdDocumento} = {NumDoc}")
                                If Rows.Length > 0 Then
                                    Throw New Exception("El usuario ya ha firmado este documento")
                                Else
                                    BusinessDocumentosFirmados.Save(CreateFirma(index, CicloFirmas.Id))
                                End If
                            Else
                                BusinessDocumentosFirmados.Save(CreateFirma(index, CicloFirmas.Id))
                            End If
                        Else
                            Throw New Exception("No puede firmar este documento.")
                        End If
                    Else
                        Throw New Exception("El usuario no esta autorizado para firmar este documento")
                    End If
                Else
                    ' In a non-hierarchical cycle the user signs in the first group, in table
                    ' order, that lists their initials; group order and the signatures in other
                    ' groups don't matter.
                    For Each oRow As DataRow In JerarquiasDocumentoDt.Rows
                        Dim TempSignersDT = BusinessFirmantes.GetEntityObjects(oRow("NUM_DOC"))
                        If TempSignersDT IsNot Nothing AndAlso TempSignersDT.Rows.Count > 0 Then
                            Dim Rows = TempSignersDT.Select($"{CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_UsuariosFirmantesInfo.eSchema.Iniciales} = '{PROCNASA.GLOBAL.gUsuario.Iniciales}'")
                            If Rows.Length > 0 Then
                                index = oRow("NUM_DOC")
                                Exit For
                            End If
                        End If
                    Next
                    ' index stays 0 when the user belongs to no group.
                    If index <> 0 Then
                        Dim DocumentSignersDT = BusinessDocumentosFirmados.GetEntityObjectByGroup(index)
                        If DocumentSignersDT IsNot Nothing AndAlso DocumentSignersDT.Rows.Count > 0 Then
                            Dim Rows = DocumentSignersDT.Select($"{CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_FirmaDelDocumentoInfo.eSchema.Iniciales} = '{PROCNASA.GLOBAL.gUsuario.Iniciales}' and {CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_FirmaDelDocumentoInfo.eSchema.IdDocumento} = {NumDoc}")
                            If Rows IsNot Nothing AndAlso Rows.Length > 0 Then
                                Throw New Exception("El usuario ya ha firmado este documento")
                            Else
                                BusinessDocumentosFirmados.Save(CreateFirma(index, CicloFirmas.Id))
                            End If
                        Else
                            BusinessDocumentosFirmados.Save(CreateFirma(index, CicloFirmas.Id))
                        End If
                    Else
                        Throw New Exception("El usuario no puede firmar el documento.")
                    End If
                End If
            Else
                Throw New Exception("No existe un ciclo de firmas ara este documento.")
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Builds the signature record from the document number in the box, the current time, the group
    ''' key (the group row's NUM_DOC), the user's initials and the cycle id.
    ''' </summary>
    Private Function CreateFirma(ByVal ClaveGrupo As Integer, ByVal CicloId As Integer) As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_FirmaDelDocumentoInfo
        Dim FirmaInfo As New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_FirmaDelDocumentoInfo
        With FirmaInfo
            .DocId = CInt(Val(txtNumDoc.Text.Trim))
            .FechaFirmado = Date.Now
            .GrupoFirmante = ClaveGrupo
            .Iniciales = PROCNASA.GLOBAL.gUsuario.Iniciales
            .Ciclo = CicloId
        End With
        Return FirmaInfo
    End Function

#End Region

#Region "Funciones Auxiliares"

    ''' <summary>
    ''' Raises the status text event; a handler error is shown instead of breaking the current
    ''' action.
    ''' </summary>
    Private Sub SetProgramMessage(ByVal Message As String)
        Try
            RaiseEvent OnSetProgramMessage(Me, Message)
        Catch ex As Exception
            MessageBox.Show($"SetProgramMessage: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Wraps a control in a layout item captioned with Description. The item name is the
    ''' description without special characters plus a fixed suffix.
    ''' </summary>
    Public Function GetLayoutItem(ByVal Editor As Control, ByVal Description As String, ByVal TextVisible As Boolean) As DevExpress.XtraLayout.LayoutControlItem
        Dim oLayoutControlItem As New DevExpress.XtraLayout.LayoutControlItem
        oLayoutControlItem.Control = Editor
        oLayoutControlItem.Name = $"{PROCNASA.Funciones.RemoveSpecialCharacters(Description)}LayoutControlItem"
        oLayoutControlItem.CustomizationFormText = Description
        oLayoutControlItem.Text = Description
        oLayoutControlItem.TextVisible = TextVisible
        Return oLayoutControlItem
    End Function

    Private Sub CloseParentForm()
        If FormParent IsNot Nothing Then FormParent.Close()
    End Sub

    ''' <summary>
    ''' Only Enabled is meaningful for this event; Visible keeps its default.
    ''' </summary>
    Private Sub ChangeButtonEnabled(ByVal Button As ButtonStatusEventArgs.eButton, ByVal Enabled As Boolean)
        RaiseEvent OnButtonEnabledChange(Me, New ButtonStatusEventArgs With {.Button = Button, .Enabled = Enabled})
    End Sub

    Private Sub ChangeButtonVisibility(ByVal Button As ButtonStatusEventArgs.eButton, ByVal Visible As Boolean)
        RaiseEvent OnButtonVisibilityChange(Me, New ButtonStatusEventArgs With {.Button = Button, .Visible = Visible})
    End Sub

    ''' <summary>
    ''' Event data for toolbar state. The event it arrives with tells which of Enabled or Visible to
    ''' read.
    ''' </summary>
    Public Class ButtonStatusEventArgs
        Inherits EventArgs

        ''' <summary>
        ''' Values are given explicitly, so adding a member doesn't shift the numbers of the others.
        ''' </summary>
        Public Enum eButton
            NUEVO_DOCUMENTO = 0
            GUARDAR_DOCUMENTO = 1
            BORRAR_DOCUMENTO = 2
            BUSQUEDA_AVANZADA = 3
            IMPORTAR_DOCUMENTO = 4
            EXPORTAR_DOCUMENTO = 5
            NAVEGAR_RESGISTROS = 6
            EXPORTAR_DETALLES_EXCEL = 7
            IMPORTAR_DETALLES_EXCEL = 8
            NOTAS = 9
            REPORTES = 10
            PROCESO_OPCIONAL = 11
            LISTA_TAREAS = 12
            CONSULTAR_FORMULAS = 13
            AYUDA_TECLAS = 14
            FIRMAR_DOCUMENTO = 15
        End Enum

        Public Property Button As eButton
        Public Property Enabled As Boolean
        Public Property Visible As Boolean

    End Class

#End Region

#Region "Procedimientos de Use para EC110013"

    ''' <summary>
    ''' Overrides host-set properties with session variables when SessionId is above zero. It reads
    ''' BOOK.BOOK_ID, BOOK.VIEW_ID, BOOK.DOC_NUMBER (which also forces one-document mode),
    ''' BOOK.FILTER_ID, and BOOK.FILTER_PARM01 to BOOK.FILTER_PARM10. An empty value leaves the
    ''' current setting untouched.
    ''' </summary>
    Protected Overridable Sub LoadSessionVariables()
        Try
            Dim ssBO As CoreFoundation.eBook.BusinessLayer.CLS_SESS_VARS
            Dim bInherited As Boolean
            If Me.SessionId > 0 Then
                ssBO = New CoreFoundation.eBook.BusinessLayer.CLS_SESS_VARS(Me.SessionId)
                If ssBO.getSessionId <> 0 Then
                    Dim strValue As String = ""
                    ' CInt on a non-numeric value throws; the outer Catch shows it and the
                    ' remaining variables are skipped. Only FILTER_ID is checked with IsNumeric
                    ' first.
                    strValue = ssBO.getVar(ModuleName & "BOOK_ID", bInherited)
                    If strValue.Length > 0 Then
                        Me.BookId = CInt(strValue)
                    End If
                    strValue = ssBO.getVar("BOOK.VIEW_ID", bInherited)
                    If strValue.Length > 0 Then
                        Me.TemplateId = CInt(strValue)
                    End If
                    strValue = ssBO.getVar(ModuleName & "DOC_NUMBER", bInherited)
                    If strValue.Length > 0 Then
                        Me.DocumentNumber = CInt(strValue)
                        Me.OnlyOneDocument = True
                    End If
                    strValue = ssBO.getVar("BOOK.FILTER_ID", bInherited)
                    If strValue.Length > 0 AndAlso IsNumeric(strValue) AndAlso CInt(strValue) > 0 Then
                        Me.FilterId = CInt(strValue)
                    End If
                    ' A capacity of 10 sets the loop to ten keys, FILTER_PARM01 to FILTER_PARM10.
                    ' Empty values are skipped rather than kept as gaps, so if PARM02 is empty and
                    ' PARM03 holds a value, that value becomes the second entry.
                    m_FilterParams = New ArrayList(10)
                    For i = 0 To m_FilterParams.Capacity - 1
                        strValue = ssBO.getVar("BOOK.FILTER_PARM" & Format(i + 1, "00"), bInherited)
                        If strValue.Length > 0 Then
                            m_FilterParams.Add(strValue)
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("LoadSessionVariables: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the book and its template, sets the window caption, sets the enabled state of the
    ''' report, optional process and task list buttons, and creates the CRM helper. A missing id or
    ''' an unknown book shows a message and closes the parent form.
    ''' </summary>
    Protected Overridable Sub LoadBookConfig()
        Try
            SetProgramMessage("Cargando la configuración principal del Book...")
            ' Obtenemos que tabla se usará para obtener la configuración de cada control en la captura.
            If m_BookId > 0 Then
                m_objBook = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBook(m_BookId)
                With m_objBook
                    If .Id > 0 Then
                        ' The caption uses the description when there is one, else the name, both
                        ' upper-cased.
                        Me.Text = $"CAPTURA DE {IIf(.Description.Trim <> "", .Description.Trim.ToUpper, .Name.Trim.ToUpper)}"
                        ' An explicit template id from the host or the session wins; otherwise the
                        ' book's own template is used.
                        If m_TemplateId <= 0 Then m_TemplateId = .TemplateId
                        m_Template = New CoreFoundation.eBook.BusinessLayer.CLS_Template(m_TemplateId)
                        ChangeButtonEnabled(ButtonStatusEventArgs.eButton.REPORTES, (Not String.IsNullOrWhiteSpace(.Report1)) OrElse (Not String.IsNullOrWhiteSpace(.Report2)))
                        ChangeButtonEnabled(ButtonStatusEventArgs.eButton.PROCESO_OPCIONAL, (Not String.IsNullOrWhiteSpace(.OptionalProcess)))
                        ChangeButtonEnabled(ButtonStatusEventArgs.eButton.LISTA_TAREAS, (.TaskList1 > 0 OrElse .TaskList2 > 0))
                        ' For a monthly book the user picks a date, and the table names are
                        ' rebuilt for that month before getTableSchema reads them.
                        If m_objBook.isMonthlyBook Then
                            Using oFecha As New frm_Fecha
                                With oFecha
                                    .ShowDialog()
                                    ' The name is the prefix, the two-digit month, characters 2
                                    ' and 3 of the year text (its last two digits for a four-digit
                                    ' year) and the book id. Example: month 7, a year ending in 25
                                    ' and book 57 give dbENC072557 and dbDET072557.
                                    m_objBook.HeaderTableName = "dbENC" & Format(.dtpDate.Value.Month, "0#") & New String(.dtpDate.Value.Year.ToString.ToCharArray, 2, 2) & m_BookId
                                    m_objBook.DetailTableName = "dbDET" & Format(.dtpDate.Value.Month, "0#") & New String(.dtpDate.Value.Year.ToString.ToCharArray, 2, 2) & m_BookId
                                End With
                            End Using
                        End If
                        objCRM = New CoreFoundation.eBook.BusinessLayer.CLS_CRM(m_objBook)
                        If ProgressBarEditItem IsNot Nothing AndAlso ProgressBarEditItem.EditValue IsNot Nothing Then ProgressBarEditItem.EditValue = ProgressBarEditItem.EditValue + 1
                    Else
                        MessageBox.Show("No encuentro la configuración del book " & m_BookId, "Importante", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        CloseParentForm()
                    End If
                End With
            Else
                MessageBox.Show("No recibí el id del book a capturar.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                CloseParentForm()
            End If
        Catch ex As Exception
            MessageBox.Show($"LoadBookConfig({ex.TargetSite.Name}): {ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Creates the data-side document from the book's header and detail table names and checks that
    ''' both tables came back with columns. If not, the screen cannot capture anything, and the
    ''' parent form is closed.
    ''' </summary>
    Protected Overridable Sub getTableSchema()
        Dim dtTable As New DataTable
        Try
            SetProgramMessage("Cargando la configuración principal del Book...")
            If m_objBook IsNot Nothing Then
                With m_objBook
                    If .HeaderTableName IsNot Nothing AndAlso .HeaderTableName.Trim <> "" AndAlso
                    .DetailTableName IsNot Nothing AndAlso .DetailTableName.Trim <> "" Then
                        m_BookDoc = New CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(m_objBook)
                        m_BookDoc.ParentBook = m_BookParent
                        If m_BookDoc.dtEnc IsNot Nothing AndAlso m_BookDoc.dtEnc.Columns.Count > 0 AndAlso
                        m_BookDoc.dtDet IsNot Nothing AndAlso m_BookDoc.dtDet.Columns.Count > 0 Then
                            If ProgressBarEditItem.EditValue IsNot Nothing Then ProgressBarEditItem.EditValue = ProgressBarEditItem.EditValue + 1
                        Else
                            MessageBox.Show("No pude obtener la estructura de la tablas del book.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            CloseParentForm()
                        End If
                    Else
                        MessageBox.Show("No tengo la información de tablas de este book en dbMaestra.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        CloseParentForm()
                    End If
                End With
            Else
                MessageBox.Show("No tengo referencia al objeto Book.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                CloseParentForm()
            End If
        Catch ex As Exception
            MessageBox.Show($"EC110013.getTableSchema(): {ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Creates a new detail grid and the summary grid's data. Because dgvDetail is replaced here,
    ''' its Handles-clause handlers move to the new instance. This must run before LoadDocumentUI so
    ''' the document UI captures this grid.
    ''' </summary>
    Protected Overridable Sub createTableStyle()
        Dim TablaVacia As DataTable
        Try
            SetProgramMessage("Cargando el estilo...")
            dgvDetail = New CLS_EBOOKCAPTURA_DATAGRIDVIEW
            dgvDetail.Name = "BookDetailsDataGridView"
            With dgvDetail
                .AutoGenerateColumns = False
                If BookDataSet IsNot Nothing AndAlso BookDataSet.DetailsTable IsNot Nothing Then
                    ' Clone copies only the table structure, so with a BookDataSet the grid starts
                    ' empty but has the right columns.
                    .DataSource = BookDataSet.DetailsTable.Clone
                Else
                    .DataSource = m_BookDoc.dtDet
                End If
            End With

            ' Obtiene los campos totalizables.
            TablaVacia = New DataTable
            ' Only Double columns get a slot for totals, and the single empty row gives the
            ' summary grid one line to show them in.
            For Each Columna As DataColumn In m_BookDoc.dtDet.Columns
                If GetType(Double).Equals(Columna.DataType) Then
                    TablaVacia.Columns.Add(Columna.ColumnName, GetType(Double))
                End If
            Next

            ' Agrega una fila vacia
            TablaVacia.Rows.Add(TablaVacia.NewRow)

            With dgvSummatories
                .AutoGenerateColumns = False
                .DataSource = TablaVacia
            End With

            PerformStep()
        Catch ex As Exception
            MessageBox.Show($"EC110013.createTableStyle({ex.TargetSite.Name}): {ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "Objeto Libre"

    ''' <summary>
    ''' Builds layout items for the template's extra controls on one page. Only labels are produced;
    ''' other types are ignored. Positions snap like the header editors: X to the nearest 100 and Y
    ''' to the nearest 10.
    ''' </summary>
    Protected Function LoadComplementaryControls(ByVal PageIndex As Integer) As List(Of DevExpress.XtraLayout.BaseLayoutItem)
        Dim ControlHeight = 100
        Dim ControlWidth = 10
        Dim ComplementaryItems = New List(Of DevExpress.XtraLayout.BaseLayoutItem)
        Try
            If m_Template.ComplementaryControls IsNot Nothing AndAlso m_Template.ComplementaryControls.Count > 0 Then
                For Each TemplateControl In m_Template.ComplementaryControls
                    If TemplateControl.PageIndex = PageIndex Then
                        Select Case TemplateControl.ControlType
                            Case CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo.eTemplateComplementaryControlTypes.Etiqueta
                                Dim SimpleLabelItem1 As DevExpress.XtraLayout.SimpleLabelItem
                                SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
                                SimpleLabelItem1.Text = TemplateControl.Caption
                                SimpleLabelItem1.Name = $"{TemplateControl.Name}{TemplateControl.Id.ToString}"
                                SimpleLabelItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
                                ' Math.Round rounds halves to the even value: CoordX 149 gives
                                ' 100, 150 gives 200 and 250 gives 200.
                                SimpleLabelItem1.X = Math.Round(TemplateControl.CoordX / ControlHeight) * ControlHeight
                                SimpleLabelItem1.Y = Math.Round(TemplateControl.CoordY / ControlWidth) * ControlWidth
                                ComplementaryItems.Add(SimpleLabelItem1)
                            Case CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo.eTemplateComplementaryControlTypes.Indefinido
                        End Select
                    End If

                Next
            End If
            Return ComplementaryItems
        Catch ex As Exception
            Throw New Exception($"LoadComplementaryControls: {ex.Message}")
        End Try
    End Function

    ''' <summary>
    ''' Builds the header and detail areas. Each template page becomes a layout group holding the
    ''' editors of the header fields on that page, and with several pages the groups become tabs.
    ''' Header editors are created by field type, bound to the header table and added to the
    ''' document UI's header panel. When detail fields exist, a splitter, the detail grid and the
    ''' aligned summary grid are added below.
    ''' </summary>
    Private Sub LoadControls()
        Try
            Dim PageItems As List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_TemplateHeaderPageInfo) = m_Template.Pages
            ' A template without pages still gets one default page, so its fields have a group.
            If PageItems Is Nothing Then PageItems = New List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_TemplateHeaderPageInfo)

            If PageItems.Count <= 0 Then
                Dim FakePageItem As New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_TemplateHeaderPageInfo
                With FakePageItem
                    .Name = "Principal"
                    .Description = "Pagina default para encabezado."
                    .TemplateId = m_Template.Id
                End With
                PageItems.Add(FakePageItem)
            End If

            ' Paired with EndUpdate and ResumeLayout in Finally, so the layout is unlocked again
            ' even when building fails.
            GeneralLayoutControl.SuspendLayout()
            GeneralLayoutControl.BeginUpdate()

            SetProgramMessage("Obteniendo la configuración de campos de encabezado...")
            ' Header fields preset by the host are kept; detail fields are always read from the
            ' template.
            If HeaderFields Is Nothing Then HeaderFields = CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.getTemplateFields(m_TemplateId, "E")
            PerformStep()

            SetProgramMessage("Obteniendo la configuración de campos de detalle...")
            FieldsDET = CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.getTemplateFields(m_TemplateId, "D")
            PerformStep()

            SetProgramMessage("Ordenando los campos para captura...")
            HeaderFields = CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.SortFieldsByTabIndex(HeaderFields)
            FieldsDET = CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.SortFieldsByTabIndex(FieldsDET)

            Dim ControlHeight = 100
            Dim ControlWidth = 10

            ' Tabs are used only for two or more pages; a single page group is added directly to
            ' the main layout group.
            If PageItems IsNot Nothing AndAlso PageItems.Count > 1 Then
                If TabbedPagesGroups Is Nothing Then
                    TabbedPagesGroups = New DevExpress.XtraLayout.TabbedControlGroup
                    TabbedPagesGroups.Name = "GeneralBookPages"
                    TabbedPagesGroups.Padding = New DevExpress.XtraLayout.Utils.Padding(10)
                End If
            End If

            m_HeaderControlGroups = New List(Of DevExpress.XtraLayout.LayoutControlGroup)
            ' All header editors bind to this table: the dataset's header table when BookDataSet
            ' is set, else the live dtEnc.
            Dim templateDataTable As DataTable = If(BookDataSet Is Nothing, m_BookDoc.dtEnc, BookDataSet.HeaderTable)

            ' Mapa de imagen de página para el grupo.
            Dim PageImage As Image = DevExpress.Images.ImageResourceCache.Default.GetImage("images/ui/window_16x16.png")
            For Each DefinedPage In PageItems

                Dim HeaderGroup As New DevExpress.XtraLayout.LayoutControlGroup
                Try
                    HeaderGroup.BeginInit()
                    With HeaderGroup
                        .Name = $"GeneralHeaderGroup{DefinedPage.Name}"
                        .Text = DefinedPage.Name
                        .OptionsToolTip.AllowHtmlString = DevExpress.Utils.DefaultBoolean.[True]
                        .OptionsToolTip.ToolTipTitle = DefinedPage.Name
                        .Padding = New DevExpress.XtraLayout.Utils.Padding(10)
                        If Not String.IsNullOrWhiteSpace(DefinedPage.Description) Then .OptionsToolTip.ToolTip = $"{DefinedPage.Description.Trim}<br><b>Contoso</b>"
                    End With

                    Dim PageLayoutControls As New List(Of DevExpress.XtraLayout.BaseLayoutItem)

                    For Each fieldDefinition As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields In HeaderFields
                        ' Fields are matched to pages by a PageIndex equal to the page's Order; a
                        ' field whose PageIndex matches no page gets no editor.
                        If fieldDefinition.PageIndex <> DefinedPage.Order Then Continue For
                        ' Fields whose column is missing from the bound table are skipped.
                        If fieldDefinition IsNot Nothing AndAlso templateDataTable.Columns.Contains(fieldDefinition.FieldName) Then

                            ' Modificar la ubicación para que se acomde al grid que por alguna razón tiene 10 renglones.
                            ' Ajuste para controles añadidos.
                            fieldDefinition.Coord_X = Math.Round(fieldDefinition.Coord_X / ControlHeight) * ControlHeight
                            ' The snapped values are written back into the field definitions in
                            ' HeaderFields, so anything reading those definitions later sees the
                            ' snapped coordinates.
                            fieldDefinition.Coord_Y = Math.Round(fieldDefinition.Coord_Y / ControlWidth) * ControlWidth
                            Dim BaseControl As WinForms.eBook.CTRL_BASE = Nothing

                            ' Crear el control de captura correspondiente
                            Select Case fieldDefinition.FieldType.Trim.ToUpper
                                ' Field types map to editors. An unknown type leaves BaseControl
                                ' Nothing, and the field is skipped entirely.
                                Case "CLAVE"
                                    BaseControl = New WinForms.eBook.CTRL_CLAVE(fieldDefinition, objDocumentUI)
                                Case "TEXTO"
                                    If fieldDefinition.MultiLine Then
                                        BaseControl = New WinForms.eBook.CTRL_MEMO(fieldDefinition, objDocumentUI)
                                    Else
                                        BaseControl = New WinForms.eBook.CTRL_TEXTO(fieldDefinition, objDocumentUI)
                                    End If
                                Case "NUMERO"
                                    BaseControl = New WinForms.eBook.CTRL_NUMERO(fieldDefinition, objDocumentUI)
                                Case "FECHA"
                                    BaseControl = New WinForms.eBook.CTRL_FECHA(fieldDefinition, objDocumentUI)
                                Case "SINO"
                                    BaseControl = New WinForms.eBook.CTRL_CheckBox(fieldDefinition, objDocumentUI)
                                Case "ARCHIVO"
                                    BaseControl = New WinForms.eBook.CTRL_FILE(fieldDefinition, objDocumentUI)
                            End Select

                            If BaseControl IsNot Nothing Then

                                BaseControl.Book = m_objBook
                                BaseControl.CtrlBaseLoad()
                                Dim FieldBase As New CTRL_FIELDBASE(BaseControl)
                                FieldBase.Name = $"{fieldDefinition.FieldName}FieldBaseControl"

                                ' A hidden field goes neither into the header panel nor into the
                                ' layout, but its editor is still created and bound below.
                                If Not fieldDefinition.Hide Then
                                    CType(objDocumentUI.HeaderPanel, CLS_Book_Document.FakePanel).Controls.Add(BaseControl)
                                    PageLayoutControls.Add(FieldBase.GetLayoutItem)
                                End If

                                ' Binding happens for hidden and visible fields alike.
                                BaseControl.BindTable(templateDataTable)

                                ' Si es un campo link (tambien conocido como un campo de ayuda) hay que llenar algunas cosas
                                ' esto puede ser en un procedimiento independiente
                                If fieldDefinition.FieldType.Trim.ToUpper = "NUMERO" AndAlso BaseControl.Field.LinkToBook > 0 Then
                                    ' For a NUMERO field linked to another book, the link child's
                                    ' Tag is bound to the field's column in the live dtEnc, even
                                    ' when the editor itself is bound to a BookDataSet table.
                                    Dim LinkControls() As Control = FieldBase.Controls.Find("lnkNumero", False)
                                    If LinkControls IsNot Nothing AndAlso LinkControls.Length > 0 Then
                                        LinkControls(0).DataBindings.Add("Tag", m_BookDoc.dtEnc, fieldDefinition.FieldName)
                                    End If
                                End If

                                ' Agregar controlador de mensajes de campo
                                AddHandler BaseControl.My_Message, AddressOf ControlMessaging
                            End If
                        End If
                    Next

                    ' Cargamos los controles complementarios si existen.
                    PageLayoutControls.AddRange(LoadComplementaryControls(DefinedPage.Order))

                    HeaderGroup.AddRange(PageLayoutControls.ToArray)
                Finally
                    HeaderGroup.EndInit()
                End Try

                ' A single-page template puts the group straight into the layout with the page
                ' icon. A multi-page template adds it as a tab, and the icon is set on each tab
                ' after the loop.
                If TabbedPagesGroups Is Nothing Then
                    GeneralLayoutControlGroup.AddGroup(HeaderGroup)
                    HeaderGroup.CaptionImageOptions.Image = PageImage
                Else
                    TabbedPagesGroups.AddTabPage(HeaderGroup)
                End If

                m_HeaderControlGroups.Add(HeaderGroup)

            Next

            If TabbedPagesGroups IsNot Nothing Then
                ' The first tab is selected so the first page shows when the screen opens.
                If TabbedPagesGroups.TabPages.Count > 0 Then TabbedPagesGroups.SelectedTabPageIndex = 0
                GeneralLayoutControlGroup.AddTabbedGroup(TabbedPagesGroups)
                For Each oPage As DevExpress.XtraLayout.LayoutControlGroup In TabbedPagesGroups.TabPages
                    oPage.CaptionImageOptions.Image = PageImage
                Next
            End If

            ' Cargar controles de detalle.
            SetProgramMessage("Cargando campos de Detalle...")
            ' The Excel import button starts disabled; only ExportarDetallesAExcel enables it.
            ChangeButtonEnabled(ButtonStatusEventArgs.eButton.IMPORTAR_DETALLES_EXCEL, False)
            If FieldsDET IsNot Nothing AndAlso FieldsDET.Count > 0 Then
                ' Agregar el splitter
                Dim oSplitter = New DevExpress.XtraLayout.SplitterItem
                oSplitter.Name = "GeneralSplitter"
                GeneralLayoutControlGroup.AddItem(oSplitter)
                ' Agregar el grid de detalles
                m_DetailsControlGroup = GeneralLayoutControlGroup.AddGroup("Detalles")
                m_DetailsControlGroup.Name = "GeneralDetailsGroup"
                m_DetailsControlGroup.Padding = New DevExpress.XtraLayout.Utils.Padding(0)
                m_DetailsControlGroup.CaptionImageOptions.Image = DevExpress.Images.ImageResourceCache.Default.GetImage("images/richedit/inserttablecaption_16x16.png")
                m_DetailsControlGroup.AppearanceTabPage.Header.BackColor = System.Drawing.Color.FromArgb(249, 239, 248)
                With dgvDetail
                    .Dock = DockStyle.Fill
                    .Fields = FieldsDET
                    .DocumentUI = objDocumentUI
                    .BookId = m_objBook.Id
                    .LoadColumns(m_BookDoc.dtDet)
                End With
                AddHandler dgvDetail.MyControlMessaging, AddressOf Me.ControlMessaging
                Dim SomeTotalizableFields As Boolean = False
                ' Columnas de totales
                With dgvSummatories
                    ' Summary columns mirror every detail column except IDDET, with the same
                    ' visibility, format, data property and width. Each is named Sum_ plus the
                    ' detail column name, which the width and scroll handlers rely on.
                    For Each oColumn As DataGridViewColumn In dgvDetail.Columns
                        If oColumn.DataPropertyName.Trim.ToUpper <> "IDDET" Then

                            ' Crear las columnas de totales (Summatories)
                            Dim oSummatoryColumn As New DataGridViewTextBoxColumn
                            ' Only NUMERO columns marked totalizable get a header caption; other
                            ' summary columns stay blank.
                            If GetType(WinForms.eBook.CLS_FieldTextBoxColumn).Equals(oColumn.GetType) AndAlso CType(oColumn, WinForms.eBook.CLS_FieldTextBoxColumn).Field.FieldType.Trim.ToUpper = "NUMERO" AndAlso CType(oColumn, WinForms.eBook.CLS_FieldTextBoxColumn).Field.isTotalizable Then
                                oSummatoryColumn.HeaderText = oColumn.HeaderText
                                SomeTotalizableFields = True
                            Else
                                oSummatoryColumn.HeaderText = ""
                            End If
                            oSummatoryColumn.Visible = oColumn.Visible
                            oSummatoryColumn.DefaultCellStyle.Format = oColumn.DefaultCellStyle.Format
                            oSummatoryColumn.DataPropertyName = oColumn.DataPropertyName
                            oSummatoryColumn.Width = oColumn.Width
                            oSummatoryColumn.Name = $"Sum_{oColumn.Name}"
                            .Columns.Add(oSummatoryColumn)
                        End If
                    Next

                    ' Disabled and without headers, the summary grid serves only as a display
                    ' strip. It is hidden entirely when no column is totalizable.
                    .Enabled = False
                    .ColumnHeadersVisible = False
                    .Visible = SomeTotalizableFields
                    .ClearSelection()
                End With

                ' Both grids share one panel that fills the details group.
                Dim oPanelControl As New DevExpress.XtraEditors.PanelControl With {.Name = "PanelDetails", .Dock = DockStyle.Fill}
                oPanelControl.Controls.Add(dgvDetail)
                oPanelControl.Controls.Add(dgvSummatories)
                m_DetailsControlGroup.AddItem(GetLayoutItem(oPanelControl, "Tabla de detalles", False))
                ChangeButtonEnabled(ButtonStatusEventArgs.eButton.IMPORTAR_DETALLES_EXCEL, False)
            End If

            PerformStep()
        Catch ex As Exception
            ' Errors are re-thrown with a method label, and LoadData shows them in its own
            ' message.
            Throw New Exception($"LoadHeaderControls: {ex.Message}")
        Finally
            GeneralLayoutControl.EndUpdate()
            GeneralLayoutControl.ResumeLayout()
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Final start-up step: shows the control, preloads a requested document, applies the child or
    ''' one-document restrictions, and shows the sign button only when the book has signature
    ''' cycles.
    ''' </summary>
    Private Sub InitDocument()

        Try
            ' Forzamos el Shown()
            Show()

            txtNumDoc.Focus()

            ' Buscar un documento si está especificado
            If m_num_doc > 0 Then
                SetProgramMessage("Buscando documento...")
                ' The number is placed in the box so the LoadDocument call below finds it.
                txtNumDoc.Text = m_num_doc
            End If

            ' Si se trata de un Book hijo se debe de posicionar automaticamente en
            ' el documento sugerido por el padre, sin necesidad de que presione enter.
            If m_BookParent > 0 OrElse m_num_doc > 0 OrElse m_OneDocument Then LoadDocument()

            ' Si el Book padre es mayor 1 es porque se está utilizando en ventana de apoyo
            ' para ayuda u otro proceso complementario. Por tanto ocultamos las opciones no
            ' necesarias.
            If m_BookParent > 0 OrElse m_OneDocument Then

                ' Ocultar las opciones necesarias
                ChangeButtonVisibility(ButtonStatusEventArgs.eButton.BUSQUEDA_AVANZADA, False)
                ChangeButtonVisibility(ButtonStatusEventArgs.eButton.IMPORTAR_DOCUMENTO, False)
                ChangeButtonVisibility(ButtonStatusEventArgs.eButton.NUEVO_DOCUMENTO, False)
                ' In restricted mode the delete button stays visible only when a document number
                ' was given.
                If m_num_doc = 0 Then
                    ChangeButtonVisibility(ButtonStatusEventArgs.eButton.BORRAR_DOCUMENTO, False)
                End If
                ChangeButtonVisibility(ButtonStatusEventArgs.eButton.NAVEGAR_RESGISTROS, False)
                txtNumDoc.Enabled = False
                ' ReadOnly changes buttons and editors only in child or one-document mode; in the
                ' normal screen it is enforced by the checks in GuardarDocumento and
                ' BorrarDocumento.
                If [ReadOnly] Then
                    ChangeButtonEnabled(ButtonStatusEventArgs.eButton.GUARDAR_DOCUMENTO, False)
                    ChangeButtonEnabled(ButtonStatusEventArgs.eButton.BORRAR_DOCUMENTO, False)
                    objDocumentUI.ChangeDetailGridReadOnlyProperty(True)
                    objDocumentUI.ChangeHeaderFieldsReadOnlyProperty(True)
                End If

            End If

            Dim CicloDeFirmasBAL As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_CicloDeFirmasBAL
            Dim JerarquiasDT As DataTable
            JerarquiasDT = CicloDeFirmasBAL.GetCiclosByBookId(m_BookId)
            ' Hidden first and shown again when at least one cycle exists, so the button's
            ' visibility is set on every start.
            ChangeButtonVisibility(ButtonStatusEventArgs.eButton.FIRMAR_DOCUMENTO, False)
            If JerarquiasDT IsNot Nothing AndAlso JerarquiasDT.Rows.Count > 0 Then ChangeButtonVisibility(ButtonStatusEventArgs.eButton.FIRMAR_DOCUMENTO, True)
            PerformStep()
        Catch ex As Exception
            MessageBox.Show("Error en la función EC110013.InitDocument: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Expands the template filter FilterId with the positional session parameters; an existing
    ''' PredefinedFilter is kept as it is.
    ''' </summary>
    Private Sub LoadFilter()
        Try
            ' Crear el Filter predeterminado. Si el parametro FilterId se estableció.
            If m_FilterId > 0 AndAlso PredefinedFilter.Trim = "" Then
                PredefinedFilter = WinForms.eBook.CLS_PERFORMFILTERS.GetTemplateFilterString(m_FilterId, m_FilterParams, True)
            End If
        Catch ex As Exception
            MessageBox.Show($"EC110013.LoadFilter: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Empties the header and detail tables, clears the editors and forgets the notes dialog. Clear
    ''' followed by AcceptChanges leaves both tables with no rows and no pending changes.
    ''' </summary>
    Private Sub ClearForm()
        SetProgramMessage("Limpiando Controles...")
        Try
            If Not m_BookDoc Is Nothing Then
                With m_BookDoc
                    If .dtEnc IsNot Nothing Then .dtEnc.Clear() : .dtEnc.AcceptChanges()
                    If .dtDet IsNot Nothing Then .dtDet.Clear() : .dtDet.AcceptChanges()
                End With
            End If

            If objDocumentUI IsNot Nothing Then objDocumentUI.ClearControls()
            picEdit.Visible = False
            frmNotes = Nothing
        Catch ex As Exception
            MessageBox.Show("Error en la función EC110013.InitForm(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            PerformStep()
        End Try
    End Sub

    ''' <summary>
    ''' Loads one stored document into the screen. The same permission filter as the lookup is
    ''' passed along with the number, and when nothing comes back the user is told that the document
    ''' doesn't exist.
    ''' </summary>
    Private Sub FindDocument(ByVal DocumentNumber As Integer)

        SetProgramMessage("Obteniendo datos del documento...")

        Try
            If DocumentNumber > 0 Then
                ClearForm()
                Dim filter As String = IIf(PredefinedFilter.Trim <> String.Empty, $"({PredefinedFilter}) AND ", "")
                If Not PROCNASA.GLOBAL.gUsuario.Permisos(0) AndAlso PROCNASA.GLOBAL.gUsuario.Permisos(8) Then
                    filter = $"{filter}usuario = '{Replace(PROCNASA.GLOBAL.gUsuario.Login, "'", "''")}' and num_doc > 0"
                Else
                    filter = $"{filter}num_doc > 0"
                End If

                ' Buscar el documento especificado
                m_BookDoc.SetNumDocto(DocumentNumber, filter)

                ' Verificar si el documento existe, en este caso pasamos a la función que llena los controles con la información del documento
                ' ya que se ha verificado que es un documento de apertura
                If m_BookDoc.dtEnc IsNot Nothing AndAlso m_BookDoc.dtEnc.Rows.Count > 0 Then
                    ' The edit marker shows that a stored document is on screen; ClearForm hides
                    ' it.
                    picEdit.Visible = True
                    If Not IsDBNull(m_BookDoc.dtEnc.Rows(0).Item("NUM_DOC")) AndAlso _
                    Not IsDBNull(m_BookDoc.dtEnc.Rows(0).Item("CVE_ENC")) Then
                        ' The UI's number display is updated only when both NUM_DOC and CVE_ENC
                        ' hold values in the row.
                        objDocumentUI.SetDocumentNumber(m_BookDoc.dtEnc)
                    End If

                    ' Iniciar el folio CRM si es que aplica en este documento.
                    If m_BookDoc.dtEnc.Columns.Contains("folio") AndAlso Not IsDBNull(m_BookDoc.dtEnc.Rows(0)("folio")) Then
                        ' A folio column with a value ties the CRM helper to that record.
                        objCRM.setNumDocto(CType(m_BookDoc.dtEnc.Rows(0)("folio"), Integer))
                    End If

                    ' Disparamos el evento de cambio de documento.
                    FireDocumentSelectionChanged()
                Else
                    MessageBox.Show("El documento seleccionado no existe", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txtNumDoc.Focus()
                End If
            Else
                MessageBox.Show("No recibí el número de documento.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show($"EC110013.FindDocument: {ex.Message}")
        Finally
            SetProgramMessage(String.Empty)
            PerformStep()
        End Try
    End Sub

    ''' <summary>
    ''' Starts a new document by emptying the box and tabbing out with the guard True. The Leave
    ''' handler then runs LoadDocument with an empty number, which builds a blank row.
    ''' </summary>
    Private Sub NewDocument()

        SetProgramMessage("Generando documento nuevo...")

        Try
            txtNumDoc.Text = ""
            txtNumDoc.Focus()
            bEnableEvents = True
            ProcessTabKey(True)
            bEnableEvents = False
        Catch ex As Exception
            MessageBox.Show("Error en la función EC110013.NewDocument(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            SetProgramMessage("")
            PerformStep()
        End Try
    End Sub

    ''' <summary>
    ''' Creates the UI-side document. Without a BookDataSet it is tied to the number box, the header
    ''' panel, both grids and the information label; with one it gets only the panel and the grids.
    ''' It must run after createTableStyle has created dgvDetail.
    ''' </summary>
    Private Sub LoadDocumentUI()
        If BookDataSet Is Nothing Then
            If tbcEncabezado IsNot Nothing Then
                objDocumentUI = New CLS_Book_Document(txtNumDoc, HeaderControls, dgvDetail, dgvSummatories, Nothing, lblDocumentInformation)
            Else
                objDocumentUI = New CLS_Book_Document(txtNumDoc, HeaderControls, dgvDetail, dgvSummatories, Nothing, lblDocumentInformation)
            End If
        Else
            objDocumentUI = New CLS_Book_Document
            objDocumentUI.HeaderPanel = HeaderControls
            objDocumentUI.DetailGrid = dgvDetail
            objDocumentUI.SumGrid = dgvSummatories
        End If
    End Sub

    ''' <summary>
    ''' Loads the number in the box, or prepares a new document when the box is empty. Unsaved
    ''' changes are offered for saving first.
    ''' </summary>
    Private Sub LoadDocument()
        Try
            ProgressBarEditItem.EditValue = RepositoryItemProgressBar1.Maximum / 2
            ProgressBarEditItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            SetProgramMessage("Obteniendo datos del documento...")
            ' Si ha realizado cambios preguntar si desea conservarlos
            If VerifyChanges() Then
                If MessageBox.Show("Ha realizado cambios ¿Desea guardarlos?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    bEnableEvents = True
                    ' The number is kept because an interactive save clears the box; writing it
                    ' back means the document the user asked for is loaded next. The guard is set
                    ' True only around GuardarDocumento, which would otherwise do nothing.
                    Dim doc As String = txtNumDoc.Text
                    GuardarDocumento()
                    bEnableEvents = False
                    ProcessTabKey(True)
                    txtNumDoc.Text = doc
                End If
            End If
            SetProgramMessage("Obteniendo datos del documento...")
            If txtNumDoc.Text.Trim <> String.Empty Then
                ' The box accepts only digits, but a number beyond the Integer range, such as
                ' 9999999999, makes CInt throw, and the Catch shows it.
                FindDocument(CInt(txtNumDoc.Text.Trim))
            Else
                ClearForm()
                ' DefaultValue is set to a fresh Guid before NewRow, so each new document row gets
                ' its own RowGuid.
                If m_BookDoc.dtEnc.Columns.Contains("RowGuid") Then
                    m_BookDoc.dtEnc.Columns("RowGuid").DefaultValue = Guid.NewGuid
                End If
                Dim NewRow As DataRow = m_BookDoc.dtEnc.NewRow()
                If m_BookDoc IsNot Nothing Then m_BookDoc.dtEnc.Rows.Add(NewRow)
                ' Agregamos el los valores que se hayan definido por default.
                If objDocumentUI IsNot Nothing AndAlso Not String.IsNullOrEmpty(m_argsDocument) Then
                    ' String defaults are applied first and ParameterValues second.
                    objDocumentUI.InitDefaultValues(m_argsDocument)
                End If
                If objDocumentUI IsNot Nothing AndAlso m_ParameterValues IsNot Nothing AndAlso m_ParameterValues.Count <> 0 Then
                    objDocumentUI.InitDefaultValues(m_ParameterValues)
                End If
                If objDocumentUI IsNot Nothing Then objDocumentUI.InitializeEnvironmentVariables()
                If objDocumentUI IsNot Nothing Then objDocumentUI.SetHelpDescription()
                FireNewDocumentCreating()
            End If
            SetProgramMessage(String.Empty)
            ProgressBarEditItem.EditValue = RepositoryItemProgressBar1.Maximum
        Catch ex As Exception
            MessageBox.Show($"LoadDocument: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Advances the progress bar by one when it has a value; EditValue is an Object, so the
    ''' addition is late bound.
    ''' </summary>
    Private Sub PerformStep()
        Try
            If ProgressBarEditItem.EditValue IsNot Nothing Then
                With ProgressBarEditItem
                    .EditValue = .EditValue + 1
                End With
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función PerformStep: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#Region "Listas de tareas"

    ''' <summary>
    ''' Runs one of the book's task lists with values taken from header fields. The book's global
    ''' variables name the fields, and for each variable the text of every matching header editor is
    ''' appended to optionVars, in variable order. Then the list is chosen, the document is saved if
    ''' needed, and the task list dialog runs with those values.
    ''' </summary>
    Private Sub ExecuteTaskLists()
        Dim optionVariables As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_BOOK_GLOVALVARIABLES()
        Dim dtTaskList As DataTable
        Dim optionVars As String() = Nothing
        Dim taskListsId As Integer = 0

        Try
            ' Verifica si existen listas de tareas en el book
            If m_objBook IsNot Nothing AndAlso (m_objBook.TaskList1 > 0 OrElse m_objBook.TaskList2 > 0) Then

                BitacoraBAL.PushBitacora(PROCNASA.GLOBAL.gUsuario.ID,
                                         CLS_BitacoraInfo.eType.MODIFICACION_DE_CONTENIDO,
                                         $"eBookCaptura: Book [{m_objBook.Name}] Intenta la ejecución de una lista de tareas [{m_objBook.TaskList1}/{m_objBook.TaskList2}]"
                                         )

                ' Obtiene las variables que se enviaran a la lista de tareas
                optionVariables = CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_BOOK_GLOVALVARIABLES.getGlobalVars(m_objBook.Id)
                If optionVariables IsNot Nothing AndAlso optionVariables.Length > 0 Then
                    ' Starts an empty array that ReDim Preserve grows by one per matched field.
                    ' When the book has no variables, optionVars stays Nothing and is passed on
                    ' that way.
                    ReDim optionVars(-1)
                    For Each OptionVariable As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_BOOK_GLOVALVARIABLES In optionVariables
                        If OptionVariable IsNot Nothing Then

                            ' Obtiene el valor del control con el campo especificado
                            If GeneralLayoutControl.Controls.Contains(tbcEncabezado) Then

                                ' Field names are compared trimmed and upper-cased. Only controls
                                ' whose direct base type is CTRL_BASE count, since BaseType is
                                ' compared for equality.
                                For Each oTabPage As TabPage In tbcEncabezado.TabPages
                                    For Each oControl As Object In oTabPage.Controls
                                        ' Comprobar si el control es un campo del encabezado exceptuando el de num_doc
                                        If GetType(WinForms.eBook.CTRL_BASE).Equals(oControl.GetType.BaseType) AndAlso CType(oControl, WinForms.eBook.CTRL_BASE).Field.FieldName.Trim.ToUpper = OptionVariable.BookField.Trim.ToUpper Then

                                            ' Agregar el valor del campo
                                            ReDim Preserve optionVars(optionVars.Length)
                                            optionVars(optionVars.Length - 1) = CType(oControl, WinForms.eBook.CTRL_BASE).Editor.Text.Trim
                                        End If
                                    Next
                                Next

                            Else 'Busca el campo en la tabla y en otros controles
                                For Each oControl In GeneralLayoutControl.Controls
                                    ' Comprobar si el control es un campo que no sea num_doc
                                    If GetType(WinForms.eBook.CTRL_BASE).Equals(oControl.GetType.BaseType) AndAlso CType(oControl, WinForms.eBook.CTRL_BASE).Field.FieldName.Trim.ToUpper = OptionVariable.BookField.Trim.ToUpper Then

                                        ' Agregar el valor del campo
                                        ReDim Preserve optionVars(optionVars.Length)
                                        optionVars(optionVars.Length - 1) = CType(oControl, WinForms.eBook.CTRL_BASE).Editor.Text.Trim
                                    End If
                                Next
                            End If

                        End If
                    Next
                End If

                ' Si se pasaron la misma lista a los 2 campos, se ejecuta directamente 
                ' de lo contrario se pide al usuario, seleccionar una de las 2 listas de tareas
                If m_objBook.TaskList1 > 0 AndAlso m_objBook.TaskList2 > 0 Then
                    ' Example: TaskList1 = TaskList2 = 4 runs list 4 without asking. Lists 4 and 6
                    ' show both names, and a cancelled pick leaves taskListsId at 0, so nothing
                    ' runs.
                    If m_objBook.TaskList1 = m_objBook.TaskList2 Then
                        taskListsId = m_objBook.TaskList1
                    Else
                        ' Proceso de obtener datatable que se despliegue en el ayuda
                        dtTaskList = New DataTable("TaskLists")
                        dtTaskList.Columns.Add("Id", GetType(Integer))
                        dtTaskList.Columns.Add("TaskList", GetType(String))
                        Dim taskListsBusiness = New CLS_TaskList
                        ' Obtiene los 2 registros de tareas para desplegar en el datatable
                        Dim NewRow As DataRow
                        NewRow = dtTaskList.NewRow
                        NewRow("Id") = m_objBook.TaskList1
                        NewRow("TaskList") = taskListsBusiness.GetTaskListName(m_objBook.TaskList1)
                        dtTaskList.Rows.Add(NewRow)
                        NewRow = dtTaskList.NewRow
                        NewRow("Id") = m_objBook.TaskList2
                        NewRow("TaskList") = taskListsBusiness.GetTaskListName(m_objBook.TaskList2)
                        dtTaskList.Rows.Add(NewRow)
                        Dim drSelected As DataRow
                        drSelected = PROCNASA.Funciones.ayudaF4x_(dtTaskList,
                                                                  "",
                                                                  "Tareas Disponibles",
                                                                  "Id",
                                                                  "Id",
                                                                  "TaskList",
                                                                  "Tarea",
                                                                  "",
                                                                  "",
                                                                  "",
                                                                  "")
                        ' En caso de que no se haya seleccionado ninguna tarea
                        If drSelected IsNot Nothing Then
                            taskListsId = drSelected.Item("id")
                        End If
                    End If
                ElseIf m_objBook.TaskList1 > 0 Then
                    taskListsId = m_objBook.TaskList1
                ElseIf m_objBook.TaskList2 > 0 Then
                    taskListsId = m_objBook.TaskList2
                End If

                ' AndAlso keeps the save prompt from appearing when no list was chosen.
                If taskListsId > 0 AndAlso SaveDocumentToExecuteThisOption() Then
                    Using taskListForm As New Welravia.SC240020(taskListsId)
                        With taskListForm
                            .Global_Variables = optionVars
                            .ShowDialog()
                        End With
                    End Using
                End If
            Else
                MessageBox.Show("No existen listas configuradas.")
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función executeTaskList(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "Parse de parámetros"

    ''' <summary>
    ''' Makes sure the document is stored before an option runs. In read-only mode it returns True
    ''' without saving. A document with a number is saved quietly, and the result of that save is
    ''' ignored. A new one is saved only if the user agrees, and is then reloaded by its new number.
    ''' </summary>
    Private Function SaveDocumentToExecuteThisOption() As Boolean
        If Not [ReadOnly] Then
            If Not String.IsNullOrEmpty(txtNumDoc.Text.Trim) Then
                SaveDocument(False)
            Else
                If MessageBox.Show("El documento no se ha guardado. Debe primero guardar este documento para poder utilizar esta opción. ¿Desea guardar el documento?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    ' A new document is saved on request and then loaded by its new number. A
                    ' failed save returns 0 or -1, and the option does not run.
                    Dim savedNumber As Integer = SaveDocument(False)
                    If savedNumber <= 0 Then Return False
                    txtNumDoc.Text = savedNumber
                    FindDocument(savedNumber)
                Else
                    Return False
                End If
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Expands a space-separated parameter template into a command line. &amp;USR, &amp;PASS,
    ''' &amp;CVE_BLOQ or &amp;NUM_BLOQ, and &amp;NUM_DOC become the login, the password, the book id
    ''' and num_doc. Any other token loses every &amp; and, if it then names a header column,
    ''' becomes that column's row 0 value quoted by QuoteArgument; otherwise it stays as text.
    ''' Example: &amp;NUM_DOC &amp;CLIENTE /q, with CLIENTE set to Foo Bar and num_doc 12, gives 12
    ''' "Foo Bar" /q with a trailing space.
    ''' </summary>
    Private Function parseParametros(ByVal cLine As String, ByVal num_doc As Integer) As String
        Dim substrings As String()
        Dim strings As String
        Dim i As Integer

        Try
            substrings = cLine.Split(Chr(32))
            strings = ""

            If substrings.Length > 0 Then
                For i = 0 To substrings.Length - 1
                    Select Case substrings(i).Trim.ToUpper
                        Case "&USR"
                            strings = strings & PROCNASA.GLOBAL.gUsuario.Login & " "
                        Case "&PASS"
                            strings = strings & PROCNASA.GLOBAL.gUsuario.Password & " "
                        Case "&CVE_BLOQ", "&NUM_BLOQ"
                            strings = strings & CStr(m_objBook.Id) & " "
                        Case "&NUM_DOC"
                            strings = strings & CStr(num_doc) & " "
                        Case Else
                            ' Mirar si la variable coincide con algún campo de la tabla
                            Dim Variable As String
                            Variable = substrings(i).Trim
                            ' Empty tokens from repeated spaces add nothing. An & inside a literal
                            ' is also removed, so a&b becomes ab.
                            If Not String.IsNullOrEmpty(Variable) Then
                                Variable = Variable.Replace("&", "")
                                ' Reading row 0 throws when the header table has no rows; the
                                ' Catch then returns an empty string.
                                If Not String.IsNullOrEmpty(Variable) AndAlso m_BookDoc.dtEnc.Columns.Contains(Variable) Then
                                    strings = $"{strings}{QuoteArgument(m_BookDoc.dtEnc.Rows(0).Item(Variable).ToString.Trim)} "
                                Else
                                    strings = strings & Variable & " "
                                End If
                            End If
                    End Select
                Next
                parseParametros = strings
            Else
                parseParametros = ""
            End If
        Catch ex As Exception
            MessageBox.Show($"parseParametros: {ex.Message}")
            parseParametros = ""
        End Try
    End Function

    ''' <summary>
    ''' Quotes one argument for a Windows command line so it stays a single argument when the line
    ''' is split. A null or empty value becomes "", so it keeps its own place among the
    ''' arguments. A value with no space, tab, CR, LF or double quote comes back unchanged.
    ''' Otherwise the value is wrapped in quotes. An inner quote becomes \", and the
    ''' backslashes right before it are doubled. Backslashes at the very end are doubled so they
    ''' don't escape the closing quote. Example: say "hi" becomes "say \"hi\"", and C:\my dir\
    ''' becomes "C:\my dir\\".
    ''' </summary>
    Private Shared Function QuoteArgument(ByVal value As String) As String
        If String.IsNullOrEmpty(value) Then
            Return New String(ControlChars.Quote, 2)
        End If
        If value.IndexOfAny(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, """"c}) < 0 Then
            Return value
        End If
        Dim sb As New System.Text.StringBuilder("""")
        Dim backslashes As Integer = 0
        For Each c As Char In value
            If c = "\"c Then
                backslashes += 1
            ElseIf c = """"c Then
                sb.Append("\"c, backslashes * 2 + 1)
                sb.Append(c)
                backslashes = 0
            Else
                sb.Append("\"c, backslashes)
                sb.Append(c)
                backslashes = 0
            End If
        Next
        sb.Append("\"c, backslashes * 2)
        sb.Append(""""c)
        Return sb.ToString()
    End Function

#End Region

    ''' <summary>
    ''' True when the document UI reports edits against dtEnc. Missing objects give False. An
    ''' exception shows a message, and the function ends with the Boolean default, False.
    ''' </summary>
    Private Function VerifyChanges() As Boolean

        Try
            If m_BookDoc IsNot Nothing AndAlso objDocumentUI IsNot Nothing Then
                Return objDocumentUI.VerifyChanges(m_BookDoc.dtEnc)
            Else
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show($"Error en la función VerifyChanges({ex.TargetSite.Name}): {ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Data validation runs before the before-save event, so a handler never runs on data that
    ''' failed validation. Exit Try jumps to the Return below with valid set to False. With no
    ''' document UI, the form counts as valid.
    ''' </summary>
    Private Function formIsValid() As Boolean
        Dim valid As Boolean = True
        Try
            ' Validamos la captura de datos.
            If objDocumentUI IsNot Nothing Then

                With objDocumentUI

                    ' Verificar la validación de datos
                    SetProgramMessage("Validando los datos capturados...")
                    If Not .DataIsValid Then
                        valid = False
                        Exit Try
                    End If
                    PerformStep()

                    ' Disparar la función delegada
                    SetProgramMessage("Se dispara la función especial de xbook antes de guardar los elementos...")
                    If Not FireBeforeSavingDocument() Then
                        valid = False
                        Exit Try
                    End If

                End With

            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función formIsValid: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            valid = False
        End Try
        Return valid
    End Function

#Region "Guardado de datos"

    ''' <summary>
    ''' Set by GuardarDocumento when it closes the window after a save attempt; exposed as
    ''' SavedDocument.
    ''' </summary>
    Private m_SavedDocument As Boolean

    ''' <summary>
    ''' Writes the document and runs the post-save steps, returning the saved number. It returns -1
    ''' when the user declines to see a concurrent change. It returns 0 when the refresh was chosen,
    ''' the save raised another error, there was no header row, or an outer error occurred.
    ''' InteractiveMode adds progress steps and clears the screen afterwards; with False the
    ''' document stays on screen.
    ''' </summary>
    Public Function SaveDocument(ByVal InteractiveMode As Boolean) As Integer
        Dim CurrentDocNumber As Integer
        Dim CurrentVoucherId As Integer
        Dim SaveException As Exception = Nothing
        Try

            BitacoraBAL.PushBitacora(PROCNASA.GLOBAL.gUsuario.ID,
                                     CLS_BitacoraInfo.eType.MODIFICACION_DE_CONTENIDO,
                                     $"eBookCaptura: Book [{m_objBook.Name}] Intenta el guardar el documento [{Val(txtNumDoc.Text)}]."
                                     )

            ' Focus moves to the number box first, so the editor being typed in loses focus before
            ' values are copied. Callers in this class hold the guard False here, so nothing
            ' reloads.
            txtNumDoc.Focus()

            SetProgramMessage("Guardando links...")
            objDocumentUI.SaveLinks()
            If InteractiveMode Then PerformStep()

            SetProgramMessage("Escribiendo valores de controles...")
            If m_BookDoc.dtEnc IsNot Nothing AndAlso m_BookDoc.dtEnc.Rows.Count > 0 Then
                ' Copies the editor values into the single header row before saving.
                objDocumentUI.bindingHeader(m_BookDoc.dtEnc.Rows.Item(0))
                PerformStep()

                objDocumentUI.BindingCRMDocument(objCRM)
                PerformStep()

                SetProgramMessage("Guardando encabezado y detalle...")

                Dim VoucherIdChanged As Integer

                ' On a concurrency conflict the user can reload the stored version by tabbing out
                ' with the guard True; the local edits are not saved in that case.
                Try
                    VoucherIdChanged = m_BookDoc.Save()
                Catch ex As DBConcurrencyException

                    If MessageBox.Show("Otro usuario ha hecho modificaciones a este documento antes que usted. ¿Desea ver las modificaciones realizadas?",
                                   "Pregunta",
                                   MessageBoxButtons.YesNo,
                                   MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then

                        Return -1
                    Else
                        txtNumDoc.Focus()
                        bEnableEvents = True
                        ProcessTabKey(True)
                        bEnableEvents = False
                        MessageBox.Show("Aviso: Los datos se han refrescado",
                                        "Aviso",
                                        MessageBoxButtons.OK,
                                        MessageBoxIcon.Information)
                        Exit Function
                    End If
                Catch ex As Exception
                    MessageBox.Show(
                     $"Ocurrió el siguiente error al tratar de grabar el documento: {vbCrLf}{ex.Message}",
                     "Error",
                     MessageBoxButtons.OK,
                     MessageBoxIcon.Exclamation)
                    Exit Function
                End Try

                ' NUM_DOC is read only after Save, so it reflects what Save left in the row.
                If Not IsDBNull(m_BookDoc.dtEnc.Rows.Item(0).Item("NUM_DOC")) Then
                    CurrentDocNumber = CInt(m_BookDoc.dtEnc.Rows.Item(0).Item("NUM_DOC"))
                    SavedDocumentNumber = CurrentDocNumber
                    SaveDocument = CurrentDocNumber
                End If

                CurrentVoucherId = m_BookDoc.HDRId
                If InteractiveMode Then PerformStep()
                ' The remaining steps need both a document number and a header id. If either is
                ' missing, the user is told, and the number is still returned.
                If CurrentDocNumber > 0 AndAlso CurrentVoucherId > 0 Then
                    SetProgramMessage("Guardando cambios en book maestro (CRM)...")
                    Try
                        ' An error while saving the CRM master is reported, and the remaining steps
                        ' still run.
                        If objCRM.CurrentBookisCRMList Then
                            If objCRM.MasterDocument IsNot Nothing AndAlso objCRM.MasterDocument.dtEnc IsNot Nothing Then
                                Dim ex1 As Exception = Nothing
                                objCRM.MasterDocument.Save()
                            End If
                        End If
                    Catch ex As Exception
                        MessageBox.Show(String.Format("Ocurrió el siguiente error al tratar de grabar el book maestro (CRM): {0}{1}", vbCrLf, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End Try

                    ' Guardar la nota del documento
                    SetProgramMessage("Guardando nota del documento...")
                    ' A notes dialog closed with OK, possibly before the document had a number, is
                    ' saved now under the real number.
                    If frmNotes IsNot Nothing AndAlso frmNotes.DialogResult = Windows.Forms.DialogResult.OK Then
                        frmNotes.Num_Doc = CurrentDocNumber
                        frmNotes.SaveNote()
                    End If
                    If InteractiveMode Then PerformStep()

                    ' Guardar los campos con notas
                    SetProgramMessage("Guardando notas relacionadas a los campos...")
                    objDocumentUI.SaveFieldNotes(CurrentDocNumber)
                    If InteractiveMode Then PerformStep()

                    ' Ligar archivos relacionados a los campos del documento
                    SetProgramMessage("Guardando archivos relacionados a los campos...")
                    ' File fields are attached by book id and header id, not by document number.
                    objDocumentUI.AttachFileFields(m_objBook.Id, CurrentVoucherId)
                    If InteractiveMode Then PerformStep()

                    ' Ejecutar el proceso obligatorio
                    SetProgramMessage("Ejecutando procedimiento obligatorio...")
                    ' The mandatory process runs synchronously: WaitForExit blocks this thread
                    ' until the program ends, so the after-save event and the screen clearing wait
                    ' for it.
                    If m_objBook IsNot Nothing AndAlso m_objBook.MandatoryProcess.Trim <> "" Then
                        If IO.File.Exists(m_objBook.MandatoryProcess.Trim) Then

                            BitacoraBAL.PushBitacora(PROCNASA.GLOBAL.gUsuario.ID,
                                                     CLS_BitacoraInfo.eType.EJECUCION_Y_MUESTREO_DE_REPORTES,
                                                     $"eBookCaptura: Book [{m_objBook.Name}] Ejecutando procedimiento obligatorio [{m_objBook.MandatoryProcess}]."
                                                     )

                            Dim oInfo As System.Diagnostics.ProcessStartInfo = New System.Diagnostics.ProcessStartInfo(m_objBook.MandatoryProcess, parseParametros(m_objBook.MandatoryParameters.Trim, CurrentDocNumber))
                            ' The working directory is the path up to and including its last
                            ' backslash; for example, D:\tools\run.exe gives D:\tools\. A path
                            ' without a backslash gives an empty string, and the process then uses
                            ' the current directory.
                            oInfo.WorkingDirectory = m_objBook.MandatoryProcess.Substring(0, InStrRev(m_objBook.MandatoryProcess, "\"))
                            Using oProcess As Process = New Process()
                            oProcess.StartInfo = oInfo
                            oProcess.Start()
                            oProcess.WaitForExit()
                            End Using
                        Else
                            MessageBox.Show($"No fue posible ejecutar el proceso obligatorio ya que no encuentro el archivo {m_objBook.MandatoryProcess.Trim}")
                        End If
                    End If
                    If InteractiveMode Then PerformStep()

                    ' Lanzar el proceso especial despúes de guardar que puede ser definido por el usuario.
                    SetProgramMessage("Se dispara el evento de después de guardar...")
                    FireAfterDocumentIsSaved()
                    ' Completamos la barra de avance
                    ProgressBarEditItem.EditValue = RepositoryItemProgressBar1.Maximum
                    ' Limpiamos la pantalla si se guardó de manera interactiva
                    If InteractiveMode Then
                        ' Only interactive saves clear the screen and re-enable the number box for
                        ' the next document.
                        SetProgramMessage("Documento grabado correctamente.")
                        ClearForm()
                        txtNumDoc.Text = ""
                        txtNumDoc.Enabled = True
                        txtNumDoc.Focus()
                    End If
                Else
                    MessageBox.Show("No fue posible obtener el numero de documento", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Return CurrentDocNumber
            Else
                ' With no header row there is nothing captured to save, and the function returns
                ' 0.
                MessageBox.Show("Existe un problema al intentar guardar los datos de su captura. Su captura no podrá guardarse.")
            End If

        Catch ex As Exception
            MessageBox.Show($"EC110013.SaveDocument: {ex.Message}")
        End Try
    End Function

#End Region

End Class
End Namespace
