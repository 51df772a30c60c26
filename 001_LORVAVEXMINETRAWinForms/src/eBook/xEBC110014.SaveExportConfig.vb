' Drives a book-document capture form: saving, exporting, signing, a round trip of the detail grid
' through a temporary Excel file, and the loaders that build the form from session variables, book
' configuration, table schemas and template pages. Every click handler is guarded by the shared
' bEnableEvents flag. The handler clears the flag while it runs and restores it in Finally, so
' nested events raised by focus or text changes are ignored. The loaders feed each other through
' fields: m_BookId leads to m_objBook, which leads to m_BookDoc and the grid bindings, and
' m_TemplateId leads to m_Template, then the tab pages, then objDocumentUI and the complementary
' controls. Each loader catches its own exceptions and only shows a message, so a failure leaves
' the later fields Nothing.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports System.ComponentModel
Imports Oracle.ManagedDataAccess.Client
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls
Imports LORVAVEX.EVRERA.EventArguments

Namespace eBook
Partial Public Class xEBC110014
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    ''' <summary>
    ''' Built in CreateTabPages and read by CreateComplementaryControls, which throws into its own
    ''' message box when this is still Nothing.
    ''' </summary>
    Protected m_Template As CLS_Template
    ''' <summary>
    ''' Created only when the template has more than one page. Leaving it Nothing is how
    ''' CreateComplementaryControls chooses pnlEncabezado instead of a tab page.
    ''' </summary>
    Public tbcEncabezado As DevExpress.XtraTab.XtraTabControl
    ''' <summary>
    ''' First tab of tbcEncabezado. Its "Principal" text is replaced by the name of the template
    ''' page whose Order is 0.
    ''' </summary>
    Protected tbpPrincipal As DevExpress.XtraTab.XtraTabPage
    ''' <summary>
    ''' Created from m_objBook in LoadBookConfig once the book is found.
    ''' </summary>
    Protected objCRM As CLS_CRM

    ''' <summary>
    ''' Prefix for some session variable names: ModuleName &amp; "BOOK_ID" reads the variable
    ''' "BOOK.BOOK_ID". The other keys write the same "BOOK." prefix as a literal.
    ''' </summary>
    Protected Const ModuleName As String = "BOOK."

    ''' <summary>
    ''' Path of the temporary Excel file written by the detail export. A non-empty value is the only
    ''' thing that lets the import handler act, and a successful import clears it.
    ''' </summary>
    Protected TempDetailFileName As String

#Region "Propiedades"
    ''' <summary>
    ''' Set from session or the BookId property. LoadBookConfig replaces it with the resolved id
    ''' when the book is external.
    ''' </summary>
    Private m_BookId As Integer
    ''' <summary>
    ''' If still zero or negative after LoadBookConfig, it falls back to the book's own TemplateId.
    ''' CreateTabPages uses it to load m_Template.
    ''' </summary>
    Private m_TemplateId As Integer
    ''' <summary>
    ''' Zero means the save handler saves the document itself. A positive value skips SaveDocument
    ''' and makes the form close with OK. It is also copied to m_BookDoc.ParentBook.
    ''' </summary>
    Private m_BookParent As Integer
    ''' <summary>
    ''' When True, a save that clears every check closes the form with OK.
    ''' </summary>
    Private m_OneDocument As Boolean
    ''' <summary>
    ''' Holds only the non-empty FILTER_PARM values, in name order, so gaps close up. If only PARM01
    ''' and PARM03 are set, the list has two items and index 1 holds PARM03.
    ''' </summary>
    Private m_FilterParams As ArrayList
#End Region

#Region "Variables Públicas"

    ''' <summary>
    ''' When True, LoadBookConfig keeps the current template id even if the book resolves as
    ''' external.
    ''' </summary>
    Public isView As Boolean
#End Region

#Region "Eventos"

#Region "Barra Principal"


    ''' <summary>
    ''' Save flow: commit focus, recalculate fields, check formIsValid, check modification
    ''' permission for an existing document, then save only for a book without a parent. The local
    ''' flag valid records any refusal or error, so Finally can decide whether to close the form.
    ''' </summary>
    Private Sub tsbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveBarButtonItem.ItemClick
        If Not bEnableEvents Then
            Exit Sub
        End If

        Dim valid As Boolean
        valid = True

        Try
            ' Cleared before the focus moves below, so handlers guarded by bEnableEvents do
            ' nothing while the save prepares.
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            ProgressBarEditItem.EditValue = RepositoryItemProgressBar1.Minimum
            ProgressBarEditItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            ' Moves focus off the active editor and onto the ribbon before fields are calculated.
            Me.ProcessTabKey(True)
            RibbonControl.Focus()

            SetProgramMessage("Realizando los cálculos previos...")
            If Not (objDocumentUI Is Nothing) Then
                objDocumentUI.CalculateFields()
            End If
            ' With the detail panel showing, CalculateFields runs twice more, for three passes in
            ' all when objDocumentUI exists.
            If pnlDetail.Visible Then
                objDocumentUI.CalculateFields()
                objDocumentUI.CalculateFields()
            End If

            PerformStep()
            If Me.formIsValid Then

                If Not (objDocumentUI Is Nothing) Then
                    ' The permission check applies only when a document number is present. A blank
                    ' number goes straight to the save step.
                    If txtNumDoc.Text.Trim <> "" Then
                        ' A result of zero or less refuses the change.
                        If m_BookDoc.ValidateDocumentforModification <= 0 Then
                            MessageBox.Show("El documento pertenece a otra persona y no puede ser alterado. Favor de revisar el permiso TODOS LOS DOCUMENTOS con su administrador.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            valid = False
                            ' Exit Sub inside Try still runs Finally, which restores the cursor,
                            ' progress bar and event flag. Because valid is False, a one-document
                            ' form stays open, but a form with a parent book still closes with OK.
                            Exit Sub
                        End If
                    End If

                    ' With a parent book nothing is saved here; Finally then closes the form with
                    ' OK.
                    If m_BookParent = 0 Then
                        Me.SaveDocument(True)
                    End If
                End If

            Else
                valid = False
            End If
        Catch ex As Exception
            valid = False
            MessageBox.Show($"tsbSave_Click: {ex.Message}")
        Finally
            ' The progress bar is filled, then hidden, each step guarded against a disposed or
            ' missing item.
            If Not Me.ProgressBarEditItem Is Nothing Then
                Me.ProgressBarEditItem.EditValue = RepositoryItemProgressBar1.Maximum
            End If

            If Not Me.ProgressBarEditItem Is Nothing Then
                Me.ProgressBarEditItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            End If

            If Not ProgramMessageBarStaticItem Is Nothing Then
                Me.ProgramMessageBarStaticItem.Caption = ""
            End If
            Me.Cursor = Cursors.Default
            bEnableEvents = True
            ' With a parent book, the form always closes with OK, even if validation failed or an
            ' error occurred. In one-document mode it closes only if formIsValid passed, the
            ' permission check passed and no error occurred, because each of these clears valid.
            If m_BookParent > 0 OrElse (m_OneDocument AndAlso valid) Then
                DialogResult = Windows.Forms.DialogResult.OK
                Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Runs only when the detail panel is visible. It writes an audit entry through BitacoraBAL,
    ''' exports the detail grid to a temporary Excel file, and enables the import button that reads
    ''' that file back.
    ''' </summary>
    Private Sub LoadDetailFromExcelToolStripButton_Click(sender As Object, e As EventArgs) Handles ExportDetailToExcelBarButtonItem.ItemClick
        If Not bEnableEvents Then
            Exit Sub
        End If
        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor
        Try
            If pnlDetail.Visible Then
                BitacoraBAL.PushBitacora(PROCNASA.[GLOBAL].gUsuario.ID, CoreFoundation.Welravia.EntityObjects.CLS_BitacoraInfo.eType.MODIFICACION, $"eBookCaptura: Book [{m_objBook.Name}] Intenta cargar de excel el detalle en el documento [{txtNumDoc.Text}]")
                ' The returned path is kept so ImportDetailFromExcelToolStripButton_Click can find
                ' the file later.
                TempDetailFileName = dgvDetail.ExportDetailDataToTempExcel()
                ImportDetailFromExcelBarButtonItem.Enabled = True
            Else
                MessageBox.Show("Esta opción solo puede utilizarse para books que tienen configurado campos en detalle.")
            End If
        Catch ex As Exception
            MessageBox.Show($"LoadDetailFromExcelToolStripButton_Click: {ex.Message}")
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Reads the edited temporary file back into dgvDetail. Without a prior export the path is
    ''' empty and nothing happens, with no message.
    ''' </summary>
    Private Sub ImportDetailFromExcelToolStripButton_Click(sender As Object, e As EventArgs) Handles ImportDetailFromExcelBarButtonItem.ItemClick
        If Not bEnableEvents Then
            Exit Sub
        End If
        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not String.IsNullOrEmpty(TempDetailFileName) Then
                ' Only on success are the button disabled and the path cleared, so the same file
                ' cannot be imported twice. After a False result both stay, and the user can
                ' retry.
                If dgvDetail.ImportDetailDataFromTempExcel(TempDetailFileName) Then
                    ImportDetailFromExcelBarButtonItem.Enabled = False
                    TempDetailFileName = ""
                End If
            End If
        Catch ex As Exception
            MessageBox.Show($"ImportDetailFromExcelToolStripButton_Click: {ex.Message}")
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "Barra de Navegación"

    ''' <summary>
    ''' Opens xEBB170010 for the current book. On OK with a positive SelectedDocument, it writes
    ''' that number into txtNumDoc and tabs out of it.
    ''' </summary>
    Private Sub NavigateRowsBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles NavigateRowsBarButtonItem.ItemClick
        If Not bEnableEvents Then
            Exit Sub
        End If

        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor

        Try
            Using frm As New xEBB170010
                frm.BookId = m_BookId
                If frm.ShowDialog(Me) = DialogResult.OK AndAlso frm.SelectedDocument > 0 Then
                    txtNumDoc.Focus()
                    txtNumDoc.Text = frm.SelectedDocument
                    ' Turned back on before ProcessTabKey, so handlers reached by leaving
                    ' txtNumDoc are not blocked by the guard. Finally sets it True again either
                    ' way.
                    bEnableEvents = True
                    ProcessTabKey(True)
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show($"LoadDataBarButtonItem_ItemClick: {ex.Message}")
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "Barra de Operaciones"

    ''' <summary>
    ''' Exporting needs a document number and a loaded m_BookDoc whose header table has at least one
    ''' row. Otherwise the user is told to pick a document first.
    ''' </summary>
    Private Sub ExportDocumentBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles ExportDocumentBarButtonItem.ItemClick
        If Not bEnableEvents Then
            Exit Sub
        End If

        bEnableEvents = False

        Try
            SetProgramMessage("Exportando el documento...")

            If txtNumDoc.Text.Trim <> String.Empty AndAlso Not (m_BookDoc Is Nothing) AndAlso Not (m_BookDoc.dtEnc Is Nothing) AndAlso m_BookDoc.dtEnc.Rows.Count > 0 Then
                BitacoraBAL.PushBitacora(PROCNASA.[GLOBAL].gUsuario.ID, CoreFoundation.Welravia.EntityObjects.CLS_BitacoraInfo.eType.MODIFICACION, $"eBookCaptura: Book [{m_objBook.Name}] Intenta exportar el documento [{txtNumDoc.Text}]")

                ' The dialog receives the book id, document number and the document object itself.
                Using frm As New xEBP190010
                    frm.SourceBookId = Me.BookId
                    frm.DocumentId = txtNumDoc.Text.Trim
                    frm.BookDocument = Me.m_BookDoc
                    ' Only when the dialog returns OK and asks for ClearScreen is the form reset,
                    ' ready for a new document number.
                    If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK AndAlso frm.ClearScreen Then
                        Me.ClearForm()
                        txtNumDoc.Text = ""
                        txtNumDoc.Enabled = True
                        txtNumDoc.Focus()
                    End If
                End Using
            Else
                MessageBox.Show("Primero debe seleccionar un documento a exportar.")
                txtNumDoc.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            SetProgramMessage("")
            Me.Cursor = Cursors.Default
            bEnableEvents = True
        End Try
    End Sub

    ''' <summary>
    ''' Signs only when txtNumDoc starts with a positive number. Val gives 0 for text such as "abc",
    ''' which skips the call, and 12 for "12abc", which proceeds. The success message shows only if
    ''' SignDocumment did not throw.
    ''' </summary>
    Private Sub SignDocBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles SignDocBarButtonItem.ItemClick
        If Not bEnableEvents Then
            Exit Sub
        End If

        bEnableEvents = False
        Try
            If Val(Me.txtNumDoc.Text.Trim) > 0 Then
                SignDocumment()
                MessageBox.Show("Proceso terminado exitosamente", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            bEnableEvents = True
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Forwards a message carried by CLS_MessageEventArgs to the form's status text. Its signature
    ''' fits an event handler for that argument type.
    ''' </summary>
    Public Sub ControlMessaging(ByVal sender As Object, ByVal e As CLS_MessageEventArgs)
        SetProgramMessage(e.Message)
    End Sub

#End Region

#Region "Configuración Inicial"

    ''' <summary>
    ''' Copies session variables into the form's properties. Reading happens only when SessionId is
    ''' positive and the session object reports a non-zero id. An empty value leaves the matching
    ''' property unchanged. A non-numeric value makes CInt throw, and the Catch then skips every
    ''' variable after it.
    ''' </summary>
    Protected Overridable Sub LoadSessionVariables()
        Dim oSessVars As CLS_SESS_VARS
        Dim sValue As String
        Dim bExplicit As Boolean

        Try
            If Me.SessionId > 0 Then
                oSessVars = New CLS_SESS_VARS(Me.SessionId)
                If oSessVars.getSessionId = 0 Then Exit Sub

                'Este método determina si se tomó el valor directamente
                'de la variable de sesión o de la tabla del irep.

                sValue = oSessVars.getVar(ModuleName & "BOOK_ID", bExplicit)
                If sValue.Length > 0 Then
                    Me.BookId = CInt(sValue)
                End If

                sValue = oSessVars.getVar("BOOK.VIEW_ID", bExplicit)
                If sValue.Length > 0 Then
                    Me.TemplateId = CInt(sValue)
                End If

                sValue = oSessVars.getVar(ModuleName & "DOC_NUMBER", bExplicit)
                If sValue.Length > 0 Then
                    ' A document number in the session also switches the form to one-document
                    ' mode.
                    Me.DocumentNumber = CInt(sValue)
                    Me.OnlyOneDocument = True
                End If

                sValue = oSessVars.getVar("BOOK.FILTER_ID", bExplicit)
                ' Unlike the ids above, the filter id is checked for being numeric and positive
                ' before conversion.
                If sValue.Length > 0 AndAlso IsNumeric(sValue) AndAlso CInt(sValue) > 0 Then
                    Me.FilterId = CInt(sValue)
                End If

                m_FilterParams = New ArrayList(10)
                For I As Integer = 0 To m_FilterParams.Capacity - 1
                    sValue = oSessVars.getVar("BOOK.FILTER_PARM" & Format(I + 1, "00"), bExplicit)
                    If sValue.Length > 0 Then
                        m_FilterParams.Add(sValue)
                    End If
                Next

            End If 'Me.SessionId > 0 Then
        Catch ex As Exception
            MessageBox.Show("LoadSessionVariables: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the book configuration for m_BookId into m_objBook and sets the title, the enabled
    ''' state of the optional buttons, monthly table names and objCRM. A zero or negative id, or a
    ''' book whose Id is not positive, shows a warning and closes the form.
    ''' </summary>
    Protected Overridable Sub LoadBookConfig()
        Try
            SetProgramMessage("Cargando la configuración principal del Book...")

            If m_BookId > 0 Then
                Dim bBal As New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                If Not String.IsNullOrEmpty(ConnectionString) Then bBal.ConnectionString = ConnectionString
                Dim bExter As Boolean
                m_objBook = bBal.GetBook(m_BookId)
                ' True when the book resolves as external. m_BookId then takes the resolved book's
                ' Id, and the template follows that book unless the form is in view mode.
                bExter = bBal.CheckAndGetExternalBookData(m_objBook, ConnectionString)

                If bExter Then
                    m_BookId = m_objBook.Id
                    If Not isView Then
                        m_TemplateId = m_objBook.TemplateId
                    End If
                End If

                With m_objBook
                    If .Id > 0 Then
                        ' The title uses the description when it is not blank, otherwise the name,
                        ' upper-cased in both cases.
                        Me.Text = "CAPTURA DE " & IIf(.Description.Trim <> "", .Description.Trim.ToUpper(), .Name.Trim.ToUpper())
                        If m_TemplateId <= 0 Then
                            m_TemplateId = .TemplateId
                        End If

                        ' Reports need at least one report name, the optional process needs a
                        ' process name, and task lists need either list id to be positive.
                        Me.ReportsBarButtonItem.Enabled = Not String.IsNullOrEmpty(.Report1) OrElse Not String.IsNullOrEmpty(.Report2)
                        Me.OptionalProcessBarButtonItem.Enabled = Not String.IsNullOrEmpty(.OptionalProcess)
                        Me.TaskListsBarButtonItem.Enabled = .TaskList1 > 0 OrElse .TaskList2 > 0

                        ' Monthly books keep data in tables named by month and year. The name
                        ' joins the month padded to two digits, the last two digits of the year,
                        ' and the book id. Month 3 gives "03", and a year ending in 24 gives "24",
                        ' so book 57 reads dbENC032457 and dbDET032457.
                        If m_objBook.isMonthlyBook Then
                            Using frmVarFecha As New frm_Fecha
                                With frmVarFecha
                                    .ShowDialog()
                                    m_objBook.HeaderTableName = "dbENC" & Format(.dtpDate.Value.Month, "0#") & New String(.dtpDate.Value.Year.ToString.ToCharArray(2, 2)) & m_BookId
                                    m_objBook.DetailTableName = "dbDET" & Format(.dtpDate.Value.Month, "0#") & New String(.dtpDate.Value.Year.ToString.ToCharArray(2, 2)) & m_BookId
                                End With
                            End Using
                        End If

                        objCRM = New CLS_CRM(m_objBook)

                        ' The progress bar is advanced only when it already holds a value.
                        If ProgressBarEditItem.EditValue IsNot Nothing Then
                            ProgressBarEditItem.EditValue += 1
                        End If
                    Else
                        MessageBox.Show("No encuentro la configuración del book " & m_BookId, "Importante", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Me.Close()
                    End If
                End With
            Else
                MessageBox.Show("No recibí el id del book a capturar.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.Close()
            End If

        Catch ex As Exception
            ' TargetSite.Name adds the name of the method where the exception was raised.
            MessageBox.Show($"LoadBookConfig({ex.TargetSite.Name}): {ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Builds m_BookDoc from m_objBook, which therefore must be loaded first. Both header and
    ''' detail table names must be non-blank, and both resulting tables must have columns. Otherwise
    ''' the form shows a warning and closes.
    ''' </summary>
    Protected Overridable Sub getTableSchema()

        Dim dt As New DataTable

        Try
            SetProgramMessage("Cargando la configuración principal del Book...")
            If Not (m_objBook Is Nothing) Then
                With m_objBook
                    If Not (.HeaderTableName Is Nothing OrElse .HeaderTableName.Trim = "") AndAlso
                            Not (.DetailTableName Is Nothing OrElse .DetailTableName.Trim = "") Then
                        If String.IsNullOrEmpty(Me.ConnectionString) Then
                            ' The document object takes the form's connection string only when one
                            ' is set.
                            m_BookDoc = New CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(m_objBook)
                        Else
                            m_BookDoc = New CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(m_objBook, Me.ConnectionString)
                        End If
                        m_BookDoc.ParentBook = m_BookParent

                        'El siguiente bloque obtiene la estructura de datos para poder crear toda la interfaz
                        If Not (m_BookDoc.dtEnc Is Nothing) AndAlso m_BookDoc.dtEnc.Columns.Count > 0 AndAlso
                           Not (m_BookDoc.dtDet Is Nothing) AndAlso m_BookDoc.dtDet.Columns.Count > 0 Then

                            If ProgressBarEditItem.EditValue IsNot Nothing Then
                                ProgressBarEditItem.EditValue += 1
                            End If
                        Else
                            MessageBox.Show("No pude obtener la estructura de la tablas del book.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Me.Close()
                        End If

                    Else
                        MessageBox.Show("No tengo la información de tablas de este book en dbMaestra.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Me.Close()
                    End If
                End With
            Else
                MessageBox.Show("No tengo referencia al objeto Book.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.Close()
            End If

        Catch ex As Exception
            MessageBox.Show($"EC110013.getTableSchema(): {ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Binds dgvDetail to m_BookDoc.dtDet without generated columns. It then builds a one-row
    ''' summary table with a Double column for each Double column of the detail, under the same
    ''' name. Detail columns Code (String), Qty (Double) and Amount (Double) yield a summary with
    ''' only Qty and Amount. This needs m_BookDoc from getTableSchema; if it is Nothing, the error
    ''' is caught and shown.
    ''' </summary>
    Protected Overridable Sub createTableStyle()
        Dim dtSumm As DataTable
        Try
            SetProgramMessage("Cargando el estilo...")

            With dgvDetail
                .AutoGenerateColumns = False
                .DataSource = m_BookDoc.dtDet
            End With

            dtSumm = New DataTable

            For Each col As DataColumn In m_BookDoc.dtDet.Columns
                If GetType(Double).Equals(col.DataType) Then
                    dtSumm.Columns.Add(col.ColumnName, GetType(Double))
                End If
            Next

            ' This single empty row is the only row dgvSummatories shows.
            dtSumm.Rows.Add(dtSumm.NewRow)

            With dgvSummatories
                .AutoGenerateColumns = False
                .DataSource = dtSumm
            End With

            PerformStep()

        Catch ex As Exception
            MessageBox.Show($"EC110013.createTableStyle({ex.TargetSite.Name}): {ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Loads m_Template for m_TemplateId. When the template has more than one page, it builds a tab
    ''' control on pnlEncabezado with one tab for each page; a single page leaves tbcEncabezado
    ''' Nothing.
    ''' </summary>
    Protected Overridable Sub CreateTabPages()
        Try
            SetProgramMessage("Cargando la configuración de la plantilla...")
            If String.IsNullOrEmpty(Me.ConnectionString) Then
                m_Template = New CLS_Template(m_TemplateId)
            Else
                m_Template = New CLS_Template(m_TemplateId, Me.ConnectionString)
            End If
            ' A template with a parent overrides the title set from the book with the template
            ' description.
            If m_Template.ParentTemplate > 0 Then
                Me.Text = "CAPTURA DE " & m_Template.Description.Trim.ToUpper()
            End If

            SetProgramMessage("Cargando las páginas de la plantilla...")
            Dim templatePages As List(Of CLS_TemplateHeaderPageInfo) = m_Template.Pages
            With templatePages
                If templatePages IsNot Nothing AndAlso .Count > 0 Then
                    ' Si solo cuenta con 1 página no genera la nueva página y deja los objetos en el panel.
                    ' Si cuenta con mas de una página genera las páginas y agrega los objetos a dicha página.
                    If .Count > 1 Then
                        Me.Show()
                        tbpPrincipal = New DevExpress.XtraTab.XtraTabPage With {
                            .Text = "Principal",
                            .AutoScroll = True
                        }

                        ' Crea el control para poder agregar las Tab Pages
                        tbcEncabezado = New DevExpress.XtraTab.XtraTabControl With {
                            .Dock = DockStyle.Fill,
                            .TabStop = False,
                            .ShowToolTips = True,
                            .Font = New Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                        }
                        ' Agrega la primera Tab Page
                        tbcEncabezado.TabPages.Add(tbpPrincipal)
                        pnlEncabezado.Controls.Add(tbcEncabezado)

                        ' Pages are taken in list order. The page with Order 0 renames the first
                        ' tab, and each other page is appended, so tab indexes follow list order.
                        ' This is the numbering PageIndex uses in CreateComplementaryControls.
                        For Each templatePage As CLS_TemplateHeaderPageInfo In templatePages
                            If Not (templatePage Is Nothing) Then
                                With templatePage
                                    If .Order = 0 Then
                                        ' Agrega el nombre de la página de acuerdo al nombre de la pestaña de la primer página en la configuración 
                                        tbpPrincipal.Text = .Name
                                    Else
                                        Dim ltmpTabPage As New DevExpress.XtraTab.XtraTabPage()
                                        ltmpTabPage.Text = .Name
                                        ltmpTabPage.Tooltip = .Description
                                        ltmpTabPage.AutoScroll = True
                                        ' Agrega las demás páginas
                                        tbcEncabezado.TabPages.Add(ltmpTabPage)
                                    End If
                                End With
                            End If
                        Next
                    End If
                End If

                ' The progress step happens even when only one page, or none, was found.
                If ProgressBarEditItem.EditValue IsNot Nothing Then
                    ProgressBarEditItem.EditValue += 1
                End If
            End With

        Catch ex As Exception
            MessageBox.Show($"EC110013.CreateTabPages({ex.TargetSite.Name}): {ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Creates objDocumentUI over either the tab control or the header panel, then places the
    ''' template's complementary grids and labels. This relies on CreateTabPages having run, because
    ''' tbcEncabezado and m_Template both come from it.
    ''' </summary>
    Protected Overridable Sub CreateComplementaryControls()
        Dim dgCtrl As CTRL_ComplementaryDataGridView
        Dim labelCtrl As CTRL_ComplementaryLabelXtraUserControl

        Try
            SetProgramMessage("Creando los campos complementarios...")
            With Me
                If Not .tbcEncabezado Is Nothing Then
                    objDocumentUI = New CLS_Book_Document(txtNumDoc, .tbcEncabezado, dgvDetail, dgvSummatories, Nothing, lblDocumentInformation)
                Else
                    objDocumentUI = New CLS_Book_Document(txtNumDoc, pnlEncabezado, dgvDetail, dgvSummatories, Nothing, lblDocumentInformation)
                End If
            End With

            If Not (m_Template Is Nothing) Then
                ' If the book named by CLS_ComplementaryTemplateControls().BookName does not
                ' exist, the method returns early. objDocumentUI is still created, but no
                ' complementary control is added.
                If Not (New CoreFoundation.eBOOK.BusinessLayer.CLS_Book()).ChkifBookExists(New CLS_ComplementaryTemplateControls().BookName) Then
                    Exit Sub
                End If

                Dim templateControls As List(Of CLS_ComplementaryTemplateControlInfo) = m_Template.ComplementaryControls
                With templateControls
                    If templateControls IsNot Nothing AndAlso .Count > 0 Then
                        For Each compCtrlConfig As CLS_ComplementaryTemplateControlInfo In templateControls
                            If Not (compCtrlConfig Is Nothing) Then
                                With compCtrlConfig
                                    ' Only Grid and Label types are placed. Any other type is
                                    ' passed over.
                                    Select Case .ControlType
                                        Case CLS_ComplementaryTemplateControlInfo.eTemplateComplementaryControlTypes.Grid
                                            dgCtrl = New CTRL_ComplementaryDataGridView(compCtrlConfig)
                                            dgCtrl.Dock = DockStyle.Fill
                                            dgCtrl.DocumentUI = objDocumentUI
                                            ' PageIndex refers to the tab order built in
                                            ' CreateTabPages. An index outside that range throws,
                                            ' and the controls that follow are not added. With
                                            ' one page the grid goes on the header panel.
                                            If Not (Me.tbcEncabezado Is Nothing) Then
                                                tbcEncabezado.TabPages.Item(compCtrlConfig.PageIndex).Controls.Add(dgCtrl)
                                            Else
                                                Me.pnlEncabezado.Controls.Add(dgCtrl)
                                            End If
                                        Case CLS_ComplementaryTemplateControlInfo.eTemplateComplementaryControlTypes.Label
                                            ' Labels take their size and position from the
                                            ' configuration, while grids fill their container.
                                            labelCtrl = New CTRL_ComplementaryLabelXtraUserControl With {
                                                .ControlConfig = compCtrlConfig,
                                                .Height = compCtrlConfig.Height,
                                                .Width = compCtrlConfig.Width
                                            }
                                            labelCtrl.Location = New Point(compCtrlConfig.CoordX, compCtrlConfig.CoordY)
                                            If Not (Me.tbcEncabezado Is Nothing) Then
                                                tbcEncabezado.TabPages.Item(compCtrlConfig.PageIndex).Controls.Add(labelCtrl)
                                            Else
                                                Me.pnlEncabezado.Controls.Add(labelCtrl)
                                            End If
                                    End Select
                                End With
                            End If
                        Next
                    End If
                End With
            Else
                ' Raised inside the same Try, so the Catch below shows it as a message and nothing
                ' else stops.
                Throw New Exception("No fue posible cargar la configuración de la plantilla.")
            End If

        Catch ex As Exception
            MessageBox.Show($"EC110013.CreateComplementaryControls: {ex.Message}")
        End Try
    End Sub

#End Region

End Class
End Namespace
