' Event handlers and helpers for the subset configuration form. They open lookups from the source,
' filter, email template, signature-cycle and detail-source editors, and they show or hide toolbar
' buttons on SubsetConfigXtraUserControl1 as the permission check boxes change. Saving copies
' control values into m_Subset through EndBindingControls, checks the detail fields, persists
' through m_SubsetBAL.Save, stores the grid layout and closes the form. Most handlers share
' bEnableEvents as a reentrancy guard: they clear it on entry and restore it in Finally. The
' lookup editors keep the selected id in their Tag, and EndBindingControls later reads that Tag.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports LORVAVEX.MINETRA.WinForms.Catalogs

Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.ProcnasaCatalogs
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.Forms
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.EVRERA.BusinessLayer

Namespace eBook.Forms
Partial Public Class xEBC580013

#Region "Eventos"
    ''' <summary>
    ''' F4 passes the editor itself to CLS_BasicHelps.GetCicloDeFirmasHelp. While the help runs,
    ''' bEnableEvents is False, so nested key events from this form are ignored. Finally restores
    ''' the status text, cursor and guard even when the help throws. This handler only shows the
    ''' exception message and writes nothing to the event log.
    ''' </summary>
    Private Sub CicloDeFirmasButtonEdit_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CicloDeFirmasButtonEdit.KeyDown
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Try
                If e.KeyCode = Windows.Forms.Keys.F4 Then
                    SetProgramMessage("Cargando la ayuda de Ciclos de Firma")
                    CLS_BasicHelps.GetCicloDeFirmasHelp(sender)
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage("")
                Cursor = Cursors.Default
                Me.bEnableEvents = True

            End Try
        End If
    End Sub

    ''' <summary>
    ''' CicloDeFirmasButtonEdit.Leave is also handled by SourceIdButtonEdit_Leave, so leaving this
    ''' editor runs both handlers; this one only clears the status text.
    ''' </summary>
    Private Sub CicloDeFirmasButtonEdit_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CicloDeFirmasButtonEdit.Leave

        SetProgramMessage("")
    End Sub

    ''' <summary>
    ''' One handler shows the F4 hint for four lookup editors; their Leave handlers clear it again.
    ''' </summary>
    Private Sub SourceIdButtonEdit_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles SourceIdButtonEdit.Enter, FilterButtonEdit.Enter, EmailTemplateButtonEdit.Enter, CicloDeFirmasButtonEdit.Enter
        SetProgramMessage("<F4> Para obtener ayuda.")
    End Sub

    ''' <summary>
    ''' On F4 this calls GetSourceHelp. On failure the message is prefixed with the handler name,
    ''' written to the Application event log as an error and then shown. Finally resets the guard
    ''' and cursor so that a failed lookup does not leave the form ignoring later events.
    ''' </summary>
    Private Sub SourceIdButtonEdit_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles SourceIdButtonEdit.KeyDown
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                If e.KeyCode = Keys.F4 Then
                    Me.GetSourceHelp()

                End If
            Catch ex As Exception

                Dim strMessage As String = String.Format("SourceIdButtonEdit_KeyDown: {0}", ex.Message)

                Call CLS_EventLog.WriteToEventLog(strMessage, "Welravia", EventLogEntryType.Error, "Application")

                MessageBox.Show(strMessage)

            Finally
                SetProgramMessage("")

                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same guard, logging and cleanup pattern as the source editor, but F4 calls GetFilterHelp.
    ''' </summary>
    Private Sub FilterButtonEdit_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles FilterButtonEdit.KeyDown
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                If e.KeyCode = Keys.F4 Then
                    Me.GetFilterHelp()
                End If
            Catch ex As Exception
                Dim strMessage As String = String.Format("FilterButtonEdit_KeyDown: {0}", ex.Message)

                Call CLS_EventLog.WriteToEventLog(strMessage, "Welravia", EventLogEntryType.Error, "Application")

                MessageBox.Show(strMessage)
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shared by the four lookup editors: every printable character is marked handled, so it never
    ''' reaches the text. Control characters such as Backspace still pass, so the user can erase a
    ''' value but cannot type one; values come only from the lookups.
    ''' </summary>
    Private Sub SourceIdButtonEdit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SourceIdButtonEdit.KeyPress, FilterButtonEdit.KeyPress, EmailTemplateButtonEdit.KeyPress, CicloDeFirmasButtonEdit.KeyPress
        If Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' sender is used late-bound, so the control must expose Text and Tag. If the text is empty or
    ''' only spaces, Tag becomes 0. EndBindingControls then copies that 0 into the matching m_Subset
    ''' id (for example FilterId = 0), and GetFilterName treats an id that is not above 0 as no
    ''' selection and returns "".
    ''' </summary>
    Private Sub SourceIdButtonEdit_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles SourceIdButtonEdit.Leave, FilterButtonEdit.Leave, EmailTemplateButtonEdit.Leave, CicloDeFirmasButtonEdit.Leave
        SetProgramMessage("")
        If sender.text.trim = "" Then
            sender.tag = 0
        End If
    End Sub
    ''' <summary>
    ''' Gives a live preview on the embedded subset control: checked sets the matching toolbar item
    ''' to Always, unchecked sets it to Never. The handlers below follow the same mapping, one check
    ''' box to one bar item.
    ''' </summary>
    Private Sub AllowEditCheckEdit_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles AllowEditCheckEdit.CheckedChanged
        If sender.Checked Then
            SubsetConfigXtraUserControl1.EditBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Else
            SubsetConfigXtraUserControl1.EditBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        End If
    End Sub

    ''' <summary>
    ''' Controls the Add toolbar item.
    ''' </summary>
    Private Sub AllowNewCheckEdit_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles AllowNewCheckEdit.CheckedChanged
        If sender.Checked Then
            SubsetConfigXtraUserControl1.AddBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Else
            SubsetConfigXtraUserControl1.AddBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        End If
    End Sub

    ''' <summary>
    ''' Controls the Delete toolbar item.
    ''' </summary>
    Private Sub AllowDeleteCheckEdit_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles AllowDeleteCheckEdit.CheckedChanged
        If sender.Checked Then
            SubsetConfigXtraUserControl1.DeleteBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Else
            SubsetConfigXtraUserControl1.DeleteBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        End If
    End Sub


    ''' <summary>
    ''' Editing on the grid is tied to SaveBarButtonItem, the grid's save button, rather than to a
    ''' large button.
    ''' </summary>
    Private Sub AllowEditOnGridCheckEdit_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles AllowEditOnGridCheckEdit.CheckedChanged
        If sender.Checked Then
            SubsetConfigXtraUserControl1.SaveBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Else
            SubsetConfigXtraUserControl1.SaveBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

        End If
    End Sub

    ''' <summary>
    ''' Controls the send-email toolbar item.
    ''' </summary>
    Private Sub DisplayEmailButtonCheckEdit_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DisplayEmailButtonCheckEdit.CheckedChanged
        If sender.Checked Then
            SubsetConfigXtraUserControl1.SendEmailBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Else
            SubsetConfigXtraUserControl1.SendEmailBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        End If
    End Sub

    ''' <summary>
    ''' Controls the Excel export toolbar item.
    ''' </summary>
    Private Sub DisplayExcelButtonCheckEdit_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DisplayExcelButtonCheckEdit.CheckedChanged
        If sender.Checked Then
            SubsetConfigXtraUserControl1.ExportExcelBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Else
            SubsetConfigXtraUserControl1.ExportExcelBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        End If
    End Sub

    ''' <summary>
    ''' Controls the print preview toolbar item.
    ''' </summary>
    Private Sub DisplayPreviewButtonCheckEdit_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DisplayPreviewButtonCheckEdit.CheckedChanged
        If sender.Checked Then
            SubsetConfigXtraUserControl1.PrintPreviewBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Else
            SubsetConfigXtraUserControl1.PrintPreviewBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        End If
    End Sub


    ''' <summary>
    ''' A double click opens the email template lookup with no key check, using the same guard and
    ''' logging as the F4 path.
    ''' </summary>
    Private Sub EmailTemplateButtonEdit_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles EmailTemplateButtonEdit.DoubleClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False

            Me.Cursor = Cursors.WaitCursor

            Try
                GetEmailTemplateHelp()
            Catch ex As Exception

                Dim strMessage As String = String.Format("EmailTemplateButtonEdit_DoubleClick: {0}", ex.Message)

                Call CLS_EventLog.WriteToEventLog(strMessage, "Welravia", EventLogEntryType.Error, "Application")

                MessageBox.Show(strMessage)
            Finally
                SetProgramMessage("")

                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default

            End Try
        End If
    End Sub

    ''' <summary>
    ''' F4 path to the same GetEmailTemplateHelp call as the double click.
    ''' </summary>
    Private Sub EmailTemplateButtonEdit_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles EmailTemplateButtonEdit.KeyDown
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                If e.KeyCode = Keys.F4 Then
                    GetEmailTemplateHelp()
                End If
            Catch ex As Exception


                Dim strMessage As String = String.Format("BrowseSimpleButton_Click: {0}", ex.Message)

                Call CLS_EventLog.WriteToEventLog(strMessage, "Welravia", EventLogEntryType.Error, "Application")

                MessageBox.Show(strMessage)
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Edits m_Subset.Processes in the modal xEBC600011 dialog. The dialog receives the current
    ''' value, and only OK writes the dialog's value back; Cancel leaves m_Subset unchanged. Using
    ''' disposes the dialog on every path. Nothing happens when no subset is loaded.
    ''' </summary>
    Private Sub ProcessesSimpleButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ProcessesSimpleButton.Click
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                If Not m_Subset Is Nothing Then
                    Using objFilters As New xEBC600011
                        objFilters.Processes = m_Subset.Processes

                        If objFilters.ShowDialog() = DialogResult.OK Then
                            m_Subset.Processes = objFilters.Processes

                        End If
                    End Using

                End If
            Catch ex As Exception

                Dim strMessage As String = String.Format("ProcessesSimpleButton_Click: {0}", ex.Message)

                Call CLS_EventLog.WriteToEventLog(strMessage, "Welravia", EventLogEntryType.Error, "Application")

                MessageBox.Show(strMessage)

            Finally
                SetProgramMessage("")

                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Save flow. The steps run in a fixed order: copy the controls into m_Subset, run FormIsValid,
    ''' check or clear the detail fields, call Save, then store the layout and close.
    ''' </summary>
    Private Sub SaveBarLargeButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                If Not m_Subset Is Nothing Then

                    ' Must run before Save so that the values written come from the current
                    ' controls and not from the state when the form was loaded.
                    Me.EndBindingControls()

                    If Me.FormIsValid() Then
                        With m_Subset
                            Try
                                ' With details enabled, four inputs are required. Each missing one
                                ' shows a message and leaves through Exit Sub; the outer Finally
                                ' still runs, so the guard and cursor are restored.
                                If Me.CheckEditDetalle.Checked Then
                                    If String.IsNullOrEmpty(Me.TextEditCampoRelacionEnc.EditValue) Then
                                        MessageBox.Show("Favor de capturar campo relacion Principal.", "Guardar", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        Exit Sub
                                    End If
                                    ' Index 0 of the detail source type combo is rejected as no
                                    ' type chosen.
                                    If Me.SourceType2ComboBoxEdit.SelectedIndex = 0 Then
                                        MessageBox.Show("Favor de capturar el tipo de Origen de datos detalles.", "Guardar", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        Exit Sub
                                    End If
                                    ' Rejects a null or empty value in the detail source editor.
                                    If String.IsNullOrEmpty(Me.SourceId2ButtonEdit.EditValue) Or String.IsNullOrEmpty(Me.SourceId2ButtonEdit.EditValue) Then
                                        MessageBox.Show("Favor de capturar el Origen de datos detalles.", "Guardar", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        Exit Sub
                                    End If
                                    If String.IsNullOrEmpty(Me.TextEditCampoRelacionDet.EditValue) Then
                                        MessageBox.Show("Favor de capturar campo relacion Detalle.", "Guardar", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        Exit Sub
                                    End If

                                Else
                                    ' With details disabled, the detail id, type and both
                                    ' relationship fields are cleared. This overwrites what
                                    ' EndBindingControls copied, so leftover values in the detail
                                    ' controls are not persisted.
                                    m_Subset.SourceIdDetail = 0
                                    m_Subset.SourceTypeDetail = CLS_SubsetInfo.eSubSetSourceType.[Nothing]
                                    m_Subset.RelationShipFieldDet = ""
                                    m_Subset.RelationShipFieldEnc = ""

                                End If

                                ' A result of 0 or more counts as success. A negative result
                                ' leaves the form open without any message.
                                If Me.m_SubsetBAL.Save(m_Subset) >= 0 Then
                                    ' The layout is stored only after a successful save, keyed by
                                    ' "SUBSET", the grid control's name and Subset.Id.
                                    CLS_ControlsLayouts.SaveLayout("SUBSET", SubsetConfigXtraUserControl1.SubsetGridView.Name, Subset.Id, SubsetConfigXtraUserControl1.SubsetGridView)
                                    ' DialogResult is set before Close, so a caller that opened
                                    ' the form modally receives OK.
                                    Me.DialogResult = DialogResult.OK

                                    MessageBox.Show("Subconjunto grabado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    Me.Close()
                                End If
                            Catch ex As Exception
                                ' Errors from the checks or from Save are only shown here and not
                                ' logged, and the outer Catch is not reached for them.
                                MessageBox.Show(ex.Message)
                            End Try

                        End With

                    End If

                End If
            Catch ex As Exception

                Dim strMessage As String = String.Format("SaveBarLargeButtonItem_ItemClick: {0}", ex.Message)

                Call CLS_EventLog.WriteToEventLog(strMessage, "Welravia", EventLogEntryType.Error, "Application")

                MessageBox.Show(strMessage)

            Finally
                SetProgramMessage("")

                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub


    ''' <summary>
    ''' A single click on the detail source editor opens the detail lookup directly, without waiting
    ''' for F4.
    ''' </summary>
    Private Sub SourceId2ButtonEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SourceId2ButtonEdit.Click
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try

                Me.GetSourceHelpDetail()

            Catch ex As Exception


                Dim strMessage As String = String.Format("SourceId2ButtonEdit_Click: {0}", ex.Message)

                Call CLS_EventLog.WriteToEventLog(strMessage, "Welravia", EventLogEntryType.Error, "Application")

                MessageBox.Show(strMessage)
            Finally
                SetProgramMessage("")

                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default

            End Try
        End If
    End Sub


    ''' <summary>
    ''' A double click opens the same GetSourceHelpDetail lookup under the same guard.
    ''' </summary>
    Private Sub SourceId2ButtonEdit_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles SourceId2ButtonEdit.DoubleClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False

            Me.Cursor = Cursors.WaitCursor

            Try
                Me.GetSourceHelpDetail()
            Catch ex As Exception

                Dim strMessage As String = String.Format("SourceId2ButtonEdit_DoubleClick: {0}", ex.Message)

                Call CLS_EventLog.WriteToEventLog(strMessage, "Welravia", EventLogEntryType.Error, "Application")

                MessageBox.Show(strMessage)
            Finally
                SetProgramMessage("")

                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default

            End Try
        End If
    End Sub

    ''' <summary>
    ''' The detail editor has its own hint handler, separate from the shared one for the four main
    ''' lookup editors.
    ''' </summary>
    Private Sub SourceId2ButtonEdit_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles SourceId2ButtonEdit.Enter
        SetProgramMessage("<F4> Para obtener ayuda.")
    End Sub

    ''' <summary>
    ''' F4 route to GetSourceHelpDetail, with the same logging and cleanup as the other lookup
    ''' handlers.
    ''' </summary>
    Private Sub SourceId2ButtonEdit_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles SourceId2ButtonEdit.KeyDown
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                If e.KeyCode = Keys.F4 Then
                    Me.GetSourceHelpDetail()
                End If
            Catch ex As Exception

                Dim strMessage As String = String.Format("SourceId2ButtonEdit_KeyDown: {0}", ex.Message)

                Call CLS_EventLog.WriteToEventLog(strMessage, "Welravia", EventLogEntryType.Error, "Application")

                MessageBox.Show(strMessage)

            Finally
                SetProgramMessage("")

                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same typing block as the shared KeyPress handler: only control characters such as Backspace
    ''' get through.
    ''' </summary>
    Private Sub SourceId2ButtonEdit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SourceId2ButtonEdit.KeyPress
        If Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Clearing the detail editor sets its Tag to 0, and EndBindingControls then copies 0 into
    ''' SourceIdDetail.
    ''' </summary>
    Private Sub SourceId2ButtonEdit_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles SourceId2ButtonEdit.Leave
        SetProgramMessage("")
        If sender.text.trim = "" Then
            sender.tag = 0
        End If
    End Sub

    Private Sub SourceTypeComboBoxEdit2_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SourceType2ComboBoxEdit.SelectedIndexChanged

    End Sub

    Private Sub CheckEditDetalle_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckEditDetalle.CheckedChanged

    End Sub

    ''' <summary>
    ''' Calls ValidarUsoDetalles each time the detail check box's value changes.
    ''' </summary>
    Private Sub CheckEditDetalle_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckEditDetalle.EditValueChanged
        ValidarUsoDetalles()
    End Sub
#End Region

    ''' <summary>
    ''' Returns "" unless a subset is loaded, its SourceType is not Nothing and SourceId is above 0.
    ''' The source type then picks the lookup: Documental reads the book name through
    ''' CLS_Book.GetBook, ViewDocument reads the CLS_View description, and ReportTable asks
    ''' CLS_ReportBAL for the report name. Any other type returns "". Errors are shown and
    ''' swallowed, and the name is still "" at that point because it is assigned only after a lookup
    ''' succeeds.
    ''' </summary>
    Private Function GetSourceName() As String
        Dim strName As String = ""

        Try
            If Not m_Subset Is Nothing AndAlso m_Subset.SourceType <> CLS_SubsetInfo.eSubSetSourceType.[Nothing] AndAlso m_Subset.SourceId > 0 Then
                Select Case m_Subset.SourceType
                    Case CLS_SubsetInfo.eSubSetSourceType.Documental
                        Dim objBookBAL As New CLS_Book
                        Dim objBook As CLS_BookInfo = objBookBAL.GetBook(m_Subset.SourceId)
                        strName = objBook.Name

                    Case CLS_SubsetInfo.eSubSetSourceType.ViewDocument
                        Dim objView As New CLS_View(m_Subset.SourceId)
                        strName = objView.Description

                    Case CLS_SubsetInfo.eSubSetSourceType.ReportTable
                        Dim objReportBAL As New CLS_ReportBAL
                        strName = objReportBAL.GetReportName(m_Subset.SourceId)

                End Select
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("EC580010.GetSourceName: {0}", ex.Message))
        End Try

        Return strName
    End Function

    ''' <summary>
    ''' Returns "" when no subset is loaded or FilterId is 0 or less, for example after the filter
    ''' editor was cleared and its Tag reset to 0. Unlike GetSourceName, errors are written to the
    ''' console and thrown again, so the caller must handle them.
    ''' </summary>
    Private Function GetFilterName() As String
        Dim strName As String = ""

        Try
            If Not m_Subset Is Nothing AndAlso m_Subset.FilterId > 0 Then
                Dim objFilter As New CLS_TemplateFilters(m_Subset.FilterId)
                strName = objFilter.FilterDescription
            End If
        Catch ex As Exception
            Console.WriteLine(String.Format("EC580010.GetFilterName: {0}", ex.Message))
            Throw ex
        End Try

        Return strName
    End Function

    ''' <summary>
    ''' The template BAL is created before the id check. The name is read only when EmailTemplate is
    ''' above 0, and errors are thrown again after being written to the console.
    ''' </summary>
    Private Function GetEmailTemplateName() As String
        Dim strName As String = ""

        Try
            Dim objEmailTemplateBAL As New CLS_EmailTemplate
            If Not m_Subset Is Nothing AndAlso m_Subset.EmailTemplate > 0 Then
                Dim objEmailTemplate As CLS_EmailTemplateInfo = objEmailTemplateBAL.GetEmailTemplate(m_Subset.EmailTemplate)
                strName = objEmailTemplate.Name
            End If
        Catch ex As Exception
            Console.WriteLine(String.Format("EC580010.GetEmailTemplateName: {0}", ex.Message))
            Throw ex
        End Try

        Return strName
    End Function

    ''' <summary>
    ''' Also returns "" when GetEntityObject finds no record. Errors are shown in a message box and
    ''' swallowed instead of thrown.
    ''' </summary>
    Private Function GetCicloDeFirmasName() As String
        Dim strName As String = ""

        Try
            Dim objCicloDeFirmasBAL As New CLS_CicloDeFirmasBAL
            If Not m_Subset Is Nothing AndAlso m_Subset.IdCicloDeFirmas > 0 Then
                Dim objCicloDeFirmas As CLS_CicloDeFirmasInfo = objCicloDeFirmasBAL.GetEntityObject(m_Subset.IdCicloDeFirmas)
                If Not objCicloDeFirmas Is Nothing Then
                    strName = objCicloDeFirmas.Nombre
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBC580013.GetCicloDeFirmasName: {0}", ex.Message))
        End Try

        Return strName
    End Function

    ''' <summary>
    ''' Copies the control state into m_Subset and is called from the save handler before
    ''' validation. Text values are trimmed. Lookup ids are copied from Tag only when Tag is not
    ''' Nothing, so a lookup the user never touched keeps the id already in m_Subset.
    ''' </summary>
    Private Sub EndBindingControls()
        Try
            With m_Subset
                .Code = CodeTextEdit.Text.Trim()
                .Title = TitleTextEdit.Text.Trim()
                .AllowNew = AllowNewCheckEdit.Checked
                .AllowEdit = AllowEditCheckEdit.Checked
                .AllowDelete = AllowDeleteCheckEdit.Checked
                .AllowEditOnGrid = AllowEditOnGridCheckEdit.Checked
                .DisplayEmailButton = DisplayEmailButtonCheckEdit.Checked
                .DisplayExcelButton = DisplayExcelButtonCheckEdit.Checked
                .DisplayPreviewButton = DisplayPreviewButtonCheckEdit.Checked
                .ReadOnly = ReadOnlyCheckEdit.Checked
                ' CInt on a Boolean gives -1 for True and 0 for False, so GenerateFile receives -1
                ' when the box is checked.
                .GenerateFile = CInt(GenerateFileCheckEdit.Checked)

                If Not EmailTemplateButtonEdit.Tag Is Nothing Then
                    .EmailTemplate = CInt(EmailTemplateButtonEdit.Tag)
                End If

                If Not CicloDeFirmasButtonEdit.Tag Is Nothing Then
                    .IdCicloDeFirmas = CInt(CicloDeFirmasButtonEdit.Tag)
                End If

                If Not FilterButtonEdit.Tag Is Nothing Then
                    .FilterId = CInt(FilterButtonEdit.Tag)
                End If

                .MultiSelect = AllowMultiselectionCheckEdit.Checked

                If Not SourceIdButtonEdit.Tag Is Nothing Then
                    .SourceId = CInt(SourceIdButtonEdit.Tag)
                End If

                ' The combo index is cast directly to eSubSetSourceType, so the order of the combo
                ' items must match the order of the enum values; the same holds for the detail
                ' type below.
                .SourceType = CType(SourceTypeComboBoxEdit.SelectedIndex, CLS_SubsetInfo.eSubSetSourceType)

                .SourceDetail = CheckEditDetalle.Checked

                If Not SourceId2ButtonEdit.Tag Is Nothing Then
                    .SourceIdDetail = CInt(SourceId2ButtonEdit.Tag)
                End If

                .SourceTypeDetail = CType(SourceType2ComboBoxEdit.SelectedIndex, CLS_SubsetInfo.eSubSetSourceType)
                .RelationShipFieldDet = TextEditCampoRelacionDet.Text.Trim()
                .RelationShipFieldEnc = TextEditCampoRelacionEnc.Text.Trim()
            End With
        Catch ex As Exception
            ' The error is shown and the method returns normally. Properties set before the
            ' failure stay set, and the save handler continues to FormIsValid.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class

End Namespace
