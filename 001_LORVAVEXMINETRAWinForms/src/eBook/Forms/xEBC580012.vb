' Edits a subset definition held in a CLS_SubsetInfo object and saves it through the subset
' business object. On first activation the form fills the source-type list from the enum, creates
' a new object when the caller supplied none, loads its process list, binds the editors to the
' object and looks up display names for the ids kept in each button editor's Tag. The button
' editors take values only from help dialogs opened by button click, double-click or F4; each
' dialog writes an id to Tag and a name to Text. The option check boxes mirror their state onto
' toolbar buttons of an embedded preview control. Saving copies every editor back into the object,
' checks code and title, calls Save and closes with DialogResult OK, while the handlers share
' bEnableEvents so only one action runs at a time.
Imports DevExpress.XtraEditors.Controls

Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer

Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
Public Class xEBC580012

#Region "Declarations"
    ''' <summary>
    ''' Business-layer object for subsets: it loads the process list during activation and persists
    ''' the whole object on save. It is created here and created again at activation.
    ''' </summary>
    Private m_SubsetBAL As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet
    ''' <summary>
    ''' Backing store for Subset. It is Nothing until the caller assigns it or activation creates
    ''' one, and the caller's choice sets the mode: assigned means update, left Nothing means new.
    ''' </summary>
    Private m_Subset As CLS_SubsetInfo
#End Region

#Region "Public Properties"
    ''' <summary>
    ''' To edit an existing subset, set this before the form is first activated. After a successful
    ''' save it holds the object that was passed to Save, including any processes edited in the
    ''' processes dialog.
    ''' </summary>
    Public Property Subset() As CLS_SubsetInfo
        Get
            Return Me.m_Subset
        End Get
        Set(ByVal value As CLS_SubsetInfo)
            Me.m_Subset = value
        End Set
    End Property
#End Region

#Region "Form Logic"
    ''' <summary>
    ''' Activated fires every time the form regains focus, so bStart limits the setup to the first
    ''' activation. bEnableEvents is cleared during setup so the guarded handlers ignore events
    ''' raised while controls are filled and bound.
    ''' </summary>
    Private Sub EC580011_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Me.bStart Then
            Me.bStart = False
            If Me.bEnableEvents Then
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Try

                    Me.Text = My.Resources.AssemblyName
                    Me.FormNameBarStaticItem.Caption = Me.Name

                    Dim sourceTypeList As String()
                    Dim sourceTypeItem As String

                    Me.m_SubsetBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet                          'Instancia BAL de subconjunto
                    sourceTypeList = [Enum].GetNames(GetType(CLS_SubsetInfo.eSubSetSourceType))
                    For Each sourceTypeItem In sourceTypeList
                        Me.SourceTypeComboBoxEdit.Properties.Items.Add(sourceTypeItem)
                    Next

                    If Not (Me.m_Subset Is Nothing) Then                     'Significa que estan en modo actualizacion
                        Me.CodeTextEdit.Properties.ReadOnly = True           'La clave del subconjunto ya no puede ser modificada en modo actualizacion
                    Else                                                     'En modo nuevo se instancia el objeto Subset
                        Me.m_Subset = New CLS_SubsetInfo
                    End If

                    ' m_Subset has just been ensured above, so this block runs in both new and
                    ' update mode.
                    If Not (Me.Subset Is Nothing) Then
                        ' Replaces whatever Processes the caller set with the list stored for this
                        ' Id. The processes button edits this list, and the list goes to Save as
                        ' part of the object.
                        Me.m_Subset.Processes = Me.m_SubsetBAL.GetSubsetProcessList(Me.m_Subset.Id)  'Carga los procesos del subconjunto

                        With Me.m_Subset

                            ' Each binding is two-way, but EndBindingControls still copies every
                            ' editor into the object before validation. That copy fixes the values
                            ' that are saved, whatever the bindings have pushed.
                            Me.TitleTextEdit.DataBindings.Add("Text", Me.m_Subset, "Title")

                            ' Setting the index raises SelectedIndexChanged, which is not guarded
                            ' by bEnableEvents. That handler clears the source and filter editors
                            ' and shows or hides the options group, so this line must come before
                            ' the source and filter bindings below or their values would be wiped.
                            Me.SourceTypeComboBoxEdit.SelectedIndex = Me.m_Subset.SourceType
                            ' Tag carries only the numeric source id, so the visible name is
                            ' looked up separately from SourceType and SourceId.
                            Me.SourceIdButtonEdit.DataBindings.Add("Tag", Me.m_Subset, "SourceId")
                            Me.SourceIdButtonEdit.Text = Me.GetSourceName()

                            ' The filter works the same way as the source editor: the id goes in
                            ' Tag and the description is looked up for Text.
                            Me.FilterButtonEdit.DataBindings.Add("Tag", Me.m_Subset, "FilterId")
                            Me.FilterButtonEdit.Text = Me.GetFilterName()
                            ' Binding Checked can raise the CheckedChanged handlers below. That
                            ' sets the preview toolbar buttons to match the stored options.
                            Me.AllowNewCheckEdit.DataBindings.Add("Checked", Me.m_Subset, "AllowNew")
                            Me.AllowEditCheckEdit.DataBindings.Add("Checked", Me.m_Subset, "AllowEdit")
                            Me.AllowDeleteCheckEdit.DataBindings.Add("Checked", Me.m_Subset, "AllowDelete")
                            Me.AllowEditOnGridCheckEdit.DataBindings.Add("Checked", Me.m_Subset, "AllowEditOnGrid")
                            Me.DisplayExcelButtonCheckEdit.DataBindings.Add("Checked", Me.m_Subset, "DisplayExcelButton")
                            Me.DisplayEmailButtonCheckEdit.DataBindings.Add("Checked", Me.m_Subset, "DisplayEmailButton")
                            Me.DisplayPreviewButtonCheckEdit.DataBindings.Add("Checked", Me.m_Subset, "DisplaypreviewButton")
                            Me.AllowMultiselectionCheckEdit.DataBindings.Add("Checked", Me.m_Subset, "MultiSelect")
                            Me.ReadOnlyCheckEdit.DataBindings.Add("Checked", Me.m_Subset, "ReadOnly")

                            ' The email-template editor keeps the template id in Tag and shows the
                            ' name found by GetEmailTemplateName.
                            Me.EmailTemplateButtonEdit.DataBindings.Add("Tag", Me.m_Subset, "EmailTemplate")
                            Me.EmailTemplateButtonEdit.Text = Me.GetEmailTemplateName()

                            ' The signature-cycle editor keeps IdCicloDeFirmas in Tag and shows
                            ' the name from GetCicloDeFirmasName.
                            Me.CicloDeFirmasButtonEdit.DataBindings.Add("Tag", Me.m_Subset, "IdCicloDeFirmas")
                            Me.CicloDeFirmasButtonEdit.Text = Me.GetCicloDeFirmasName()

                            ' Code is copied as plain text instead of bound. EndBindingControls
                            ' writes it back, and in update mode the editor is read-only.
                            Me.CodeTextEdit.Text = Me.m_Subset.Code

                        End With
                    End If
                Catch ex As Exception
                    ' A failure here includes any exception rethrown by GetFilterName or
                    ' GetEmailTemplateName. When that happens the setup lines after the failing
                    ' call are skipped.
                    Dim strMessage As String = String.Format("EC580011_Activated: {0}", ex.Message)

                    ' The error is written to the Windows Application event log under a fixed
                    ' source name and then shown to the user.
                    CLS_EventLog.WriteToEventLog(strMessage, "Welravia", EventLogEntryType.Error, "Application")
                    MessageBox.Show(strMessage)
                Finally
                    ' Runs on success and on error alike. It clears the status message, re-enables
                    ' event handling and restores the cursor.
                    Me.SetProgramMessage("")
                    Me.bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    Private Sub TitleTextEdit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TitleTextEdit.TextChanged
        ' The preview control's caption follows the title as it is typed. sender.Text is
        ' late-bound, which relies on Option Strict being off.
        Me.SubsetConfigXtraUserControl1.SubsetNameBarStaticItem.Caption = sender.Text
    End Sub

    Private Sub SourceTypeComboBoxEdit_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SourceTypeComboBoxEdit.SelectedIndexChanged
        ' Ids chosen for another source type are meaningless after a type change, so source and
        ' filter are reset. Tag 0 is the same "none" value the Leave handler sets and the name
        ' lookups treat as empty, since they require an id above 0.
        Me.SourceIdButtonEdit.Tag = 0
        Me.SourceIdButtonEdit.Text = ""
        Me.FilterButtonEdit.Tag = 0
        Me.FilterButtonEdit.Text = ""

        ' Index 0 hides the whole options group. Any other index shows it, and EnableOptionGroup
        ' enables each option according to the type.
        If Me.SourceTypeComboBoxEdit.SelectedIndex = 0 Then
            Me.DisableOptionGroup()
        Else
            Me.EnableOptionGroup()
        End If
    End Sub

    ''' <summary>
    ''' This pattern repeats in every guarded handler: the flag blocks re-entry while a help dialog
    ''' is open, a wait cursor is shown, errors are logged and displayed, and Finally restores the
    ''' state.
    ''' </summary>
    Private Sub SourceIdButtonEdit_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles SourceIdButtonEdit.ButtonClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Me.GetSourceHelp()
            Catch ex As Exception
                Dim strMessage As String = String.Format("BrowseSimpleButton_Click: {0}", ex.Message)
                CLS_EventLog.WriteToEventLog(strMessage, "Welravia", EventLogEntryType.Error, "Application")
                MessageBox.Show(strMessage)
            Finally
                Me.SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking the source editor opens the same help as its button.
    ''' </summary>
    Private Sub SourceIdButtonEdit_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SourceIdButtonEdit.DoubleClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Me.GetSourceHelp()
            Catch ex As Exception
                Dim strMessage As String = String.Format("SourceIdButtonEdit_DoubleClick: {0}", ex.Message)
                CLS_EventLog.WriteToEventLog(strMessage, "Welravia", EventLogEntryType.Error, "Application")
                MessageBox.Show(strMessage)
            Finally
                Me.SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Filter help needs a source type and a source id first. GetFilterHelp shows a message instead
    ''' of the dialog when either is missing.
    ''' </summary>
    Private Sub FilterButtonEdit_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles FilterButtonEdit.ButtonClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Me.GetFilterHelp()
            Catch ex As Exception
                Dim strMessage As String = String.Format("FilterButtonEdit_ButtonClick: {0}", ex.Message)
                CLS_EventLog.WriteToEventLog(strMessage, "Welravia", EventLogEntryType.Error, "Application")
                MessageBox.Show(strMessage)
            Finally
                Me.SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub FilterButtonEdit_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilterButtonEdit.DoubleClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Me.GetFilterHelp()
            Catch ex As Exception
                Dim strMessage As String = String.Format("FilterButtonEdit_DoubleClick: {0}", ex.Message)
                CLS_EventLog.WriteToEventLog(strMessage, "Welravia", EventLogEntryType.Error, "Application")
                MessageBox.Show(strMessage)
            Finally
                Me.SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens the email-template picker. Exceptions rethrown by GetEmailTemplateHelp are logged and
    ''' displayed here.
    ''' </summary>
    Private Sub EmailTemplateButtonEdit_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles EmailTemplateButtonEdit.ButtonClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Me.GetEmailTemplateHelp()
            Catch ex As Exception
                Dim strMessage As String = String.Format("EmailTemplateButtonEdit_ButtonClick: {0}", ex.Message)
                CLS_EventLog.WriteToEventLog(strMessage, "Welravia", EventLogEntryType.Error, "Application")
                MessageBox.Show(strMessage)
            Finally
                Me.SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' A single handler serves both button click and double-click, so it takes plain EventArgs. The
    ''' editor itself is passed to the help routine, and the event log is not written on error.
    ''' </summary>
    Private Sub CicloDeFirmasButtonEdit_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CicloDeFirmasButtonEdit.ButtonClick, CicloDeFirmasButtonEdit.DoubleClick
        If bEnableEvents Then
            bEnableEvents = False

            Try
                SetProgramMessage("Cargando la ayuda de Ciclos de Firma")
                CLS_BasicHelps.GetCicloDeFirmasHelp(sender)

            Catch ex As Exception
                MessageBox.Show(ex.Message)

            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default

                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Only F4 opens the signature-cycle help. Any other key still takes and releases the
    ''' bEnableEvents flag.
    ''' </summary>
    Private Sub CicloDeFirmasButtonEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CicloDeFirmasButtonEdit.KeyDown
        If bEnableEvents Then
            bEnableEvents = False

            Try
                If e.KeyCode = Keys.F4 Then
                    SetProgramMessage("Cargando la ayuda de Ciclos de Firma")
                    CLS_BasicHelps.GetCicloDeFirmasHelp(sender)
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)

            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default

                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' CicloDeFirmasButtonEdit.Leave is also handled by SourceIdButtonEdit_Leave, so both run when
    ''' the editor loses focus.
    ''' </summary>
    Private Sub CicloDeFirmasButtonEdit_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CicloDeFirmasButtonEdit.Leave
        Me.SetProgramMessage("")
    End Sub

    ''' <summary>
    ''' Shared by all four lookup editors: entering one shows the F4 hint, and the Leave handlers
    ''' clear it.
    ''' </summary>
    Private Sub SourceIdButtonEdit_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CicloDeFirmasButtonEdit.Enter, SourceIdButtonEdit.Enter, FilterButtonEdit.Enter, EmailTemplateButtonEdit.Enter
        Me.SetProgramMessage("<F4> Para obtener ayuda.")
    End Sub

    ''' <summary>
    ''' F4 is the keyboard route to the same source help as click and double-click.
    ''' </summary>
    Private Sub SourceIdButtonEdit_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SourceIdButtonEdit.KeyDown
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                If e.KeyCode = Keys.F4 Then                          'Key Code 115 = F4
                    Me.GetSourceHelp()
                End If
            Catch ex As Exception
                Dim strMessage As String = String.Format("SourceIdButtonEdit_KeyDown: {0}", ex.Message)
                CLS_EventLog.WriteToEventLog(strMessage, "Welravia", EventLogEntryType.Error, "Application")
                MessageBox.Show(strMessage)
            Finally
                Me.SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub FilterButtonEdit_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FilterButtonEdit.KeyDown
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                If e.KeyCode = Keys.F4 Then         'Key Code 115 = F4
                    Me.GetFilterHelp()
                End If
            Catch ex As Exception
                Dim strMessage As String = String.Format("FilterButtonEdit_KeyDown: {0}", ex.Message)
                CLS_EventLog.WriteToEventLog(strMessage, "Welravia", EventLogEntryType.Error, "Application")
                MessageBox.Show(strMessage)
            Finally
                Me.SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Printable characters are swallowed, so lookup values can only come from the help dialogs.
    ''' Control characters such as Backspace still pass, which lets the user clear the text.
    ''' </summary>
    Private Sub SourceIdButtonEdit_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SourceIdButtonEdit.KeyPress, FilterButtonEdit.KeyPress, EmailTemplateButtonEdit.KeyPress, CicloDeFirmasButtonEdit.KeyPress
        If Char.IsControl(e.KeyChar) = False Then
            e.Handled = True         'Impide al usuario digitar
        End If
    End Sub

    Private Sub SourceIdButtonEdit_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CicloDeFirmasButtonEdit.Leave, SourceIdButtonEdit.Leave, FilterButtonEdit.Leave, EmailTemplateButtonEdit.Leave
        SetProgramMessage("")
        ' A blank editor, for example after Backspace, gets Tag 0. EndBindingControls then stores
        ' 0, and the name lookups, which require an id above 0, return "".
        If sender.text.trim = "" Then
            sender.tag = 0
        End If
    End Sub

    ''' <summary>
    ''' Each option check box shows or hides one toolbar button of the preview control: checked
    ''' gives Always and unchecked gives Never. This one controls the edit button.
    ''' </summary>
    Private Sub AllowEditCheckEdit_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AllowEditCheckEdit.CheckedChanged
        If sender.Checked Then
            Me.SubsetConfigXtraUserControl1.EditBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Else
            Me.SubsetConfigXtraUserControl1.EditBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        End If
    End Sub

    ''' <summary>
    ''' Allowing new records shows the add button on the preview toolbar.
    ''' </summary>
    Private Sub AllowNewCheckEdit_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AllowNewCheckEdit.CheckedChanged
        If sender.Checked Then
            Me.SubsetConfigXtraUserControl1.AddBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Else
            Me.SubsetConfigXtraUserControl1.AddBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        End If
    End Sub

    ''' <summary>
    ''' Allowing deletes shows the delete button on the preview toolbar.
    ''' </summary>
    Private Sub AllowDeleteCheckEdit_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AllowDeleteCheckEdit.CheckedChanged
        If sender.Checked Then
            Me.SubsetConfigXtraUserControl1.DeleteBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Else
            Me.SubsetConfigXtraUserControl1.DeleteBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        End If
    End Sub

    ''' <summary>
    ''' Editing on the grid is tied to the preview's save button rather than the edit button.
    ''' </summary>
    Private Sub AllowEditOnGridCheckEdit_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AllowEditOnGridCheckEdit.CheckedChanged
        If sender.Checked Then
            Me.SubsetConfigXtraUserControl1.SaveBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Else
            Me.SubsetConfigXtraUserControl1.SaveBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        End If
    End Sub

    ''' <summary>
    ''' The email option shows the send-email button on the preview toolbar.
    ''' </summary>
    Private Sub DisplayEmailButtonCheckEdit_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DisplayEmailButtonCheckEdit.CheckedChanged
        If sender.Checked Then
            Me.SubsetConfigXtraUserControl1.SendEmailBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Else
            Me.SubsetConfigXtraUserControl1.SendEmailBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        End If
    End Sub

    ''' <summary>
    ''' The Excel option shows the export button on the preview toolbar.
    ''' </summary>
    Private Sub DisplayExcelButtonCheckEdit_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DisplayExcelButtonCheckEdit.CheckedChanged
        If sender.Checked Then
            Me.SubsetConfigXtraUserControl1.ExportExcelBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Else
            Me.SubsetConfigXtraUserControl1.ExportExcelBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        End If
    End Sub

    ''' <summary>
    ''' The preview option shows the print-preview button on the preview toolbar.
    ''' </summary>
    Private Sub DisplayPreviewButtonCheckEdit_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DisplayPreviewButtonCheckEdit.CheckedChanged
        If sender.Checked Then
            Me.SubsetConfigXtraUserControl1.PrintPreviewBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Else
            Me.SubsetConfigXtraUserControl1.PrintPreviewBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        End If
    End Sub

    ''' <summary>
    ''' Double-click on the email-template editor opens the same picker as its button and F4.
    ''' </summary>
    Private Sub EmailTemplateButtonEdit_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailTemplateButtonEdit.DoubleClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Me.GetEmailTemplateHelp()
            Catch ex As Exception
                Dim strMessage As String = String.Format("EmailTemplateButtonEdit_DoubleClick: {0}", ex.Message)
                CLS_EventLog.WriteToEventLog(strMessage, "Welravia", EventLogEntryType.Error, "Application")
                MessageBox.Show(strMessage)
            Finally
                Me.SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub EmailTemplateButtonEdit_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles EmailTemplateButtonEdit.KeyDown
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                If e.KeyCode = Keys.F4 Then         'Key Code F4
                    Me.GetEmailTemplateHelp()
                End If
            Catch ex As Exception
                Dim strMessage As String = String.Format("BrowseSimpleButton_Click: {0}", ex.Message)
                CLS_EventLog.WriteToEventLog(strMessage, "Welravia", EventLogEntryType.Error, "Application")
                MessageBox.Show(strMessage)
            Finally
                Me.SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens the processes editor on the subset's current process list.
    ''' </summary>
    Private Sub ProcessesSimpleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProcessesSimpleButton.Click
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                If Not (Me.m_Subset Is Nothing) Then
                    Using xForm As New xEBC600011

                        With xForm
                            ' The dialog receives the current collection, and the result is
                            ' assigned back only on OK. Cancelling keeps the list held before the
                            ' dialog opened.
                            .Processes = Me.m_Subset.Processes                   'Carga la colección de procesos

                            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                                Me.m_Subset.Processes = .Processes               'Si el usuario grabo los procesos los asigna al objeto de suconjunto
                            End If
                        End With
                    End Using
                End If
            Catch ex As Exception
                Dim strMessage As String = String.Format("ProcessesSimpleButton_Click: {0}", ex.Message)
                CLS_EventLog.WriteToEventLog(strMessage, "Welravia", EventLogEntryType.Error, "Application")
                MessageBox.Show(strMessage)
            Finally
                Me.SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Saving runs in a fixed order: copy editors into the object, validate, persist, then close.
    ''' </summary>
    Private Sub SaveBarLargeButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                If Not (Me.m_Subset Is Nothing) Then
                    ' EndBindingControls must run first so that Save receives the current editor
                    ' values, including lookup ids held only in Tags.
                    Me.EndBindingControls()
                    If Me.FormIsValid Then
                        With Me.m_Subset
                            Try
                                ' Any result of 0 or more counts as success. Setting DialogResult
                                ' to OK tells the caller the subset was stored. A negative result
                                ' leaves the form open without a message.
                                If Me.m_SubsetBAL.Save(Me.m_Subset) >= 0 Then
                                    Me.DialogResult = Windows.Forms.DialogResult.OK
                                    MessageBox.Show("Subconjunto grabado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    Me.Close()
                                End If
                            Catch ex As Exception
                                ' Save errors are only displayed here, not logged, and the form
                                ' stays open so the user can retry.
                                MessageBox.Show(ex.Message)
                            End Try
                        End With
                    End If
                End If
            Catch ex As Exception
                Dim strMessage As String = String.Format("SaveBarLargeButtonItem_ItemClick: {0}", ex.Message)
                CLS_EventLog.WriteToEventLog(strMessage, "Welravia", EventLogEntryType.Error, "Application")
                MessageBox.Show(strMessage)
            Finally
                Me.SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

#End Region

#Region "General Methods"

    ''' <summary>
    ''' Resolves the display name for the current SourceId through the business object that matches
    ''' SourceType. It returns "" when there is no source type, when the id is 0 or less, or when
    ''' the lookup fails, in which case the error is shown but not rethrown.
    ''' </summary>
    Private Function GetSourceName() As String
        Dim oBook As CLS_BookInfo
        Dim oBookBAL As CLS_Book
        Dim oView As CLS_View
        Dim oReportBAL As CLS_ReportBAL
        Dim strSourceName As String = ""

        Try
            If Not (Me.m_Subset Is Nothing) Then
                ' The source type is compared as an enum value here, whereas GetSourceHelp picks
                ' by combo index. Both rely on the index-to-value correspondence set up in
                ' Activated.
                If Me.m_Subset.SourceType <> CLS_SubsetInfo.eSubSetSourceType.[Nothing] AndAlso Me.m_Subset.SourceId > 0 Then
                    Select Case Me.m_Subset.SourceType
                        Case CLS_SubsetInfo.eSubSetSourceType.Documental    'Libro
                            oBookBAL = New CLS_Book
                            oBook = oBookBAL.GetBook(Me.m_Subset.SourceId)
                            strSourceName = oBook.Name

                        Case CLS_SubsetInfo.eSubSetSourceType.ViewDocument    'Vista
                            oView = New CLS_View(Me.m_Subset.SourceId)
                            strSourceName = oView.Description

                        ' Report sources have a name service, so no entity is loaded.
                        Case CLS_SubsetInfo.eSubSetSourceType.ReportTable    'Reporte
                            oReportBAL = New CLS_ReportBAL
                            strSourceName = oReportBAL.GetReportName(Me.m_Subset.SourceId)

                    End Select
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("EC580010.GetSourceName: {0}", ex.Message))
        End Try

        Return strSourceName
    End Function

    ''' <summary>
    ''' Returns the filter description for FilterId, or "" when the id is 0 or less. Unlike
    ''' GetSourceName, errors are rethrown to the caller.
    ''' </summary>
    Private Function GetFilterName() As String
        Dim oFilter As CLS_TemplateFilters
        Dim strFilterName As String = ""

        Try
            If Not (Me.m_Subset Is Nothing) Then
                If Me.m_Subset.FilterId > 0 Then
                    oFilter = New CLS_TemplateFilters(Me.m_Subset.FilterId)
                    strFilterName = oFilter.FilterDescription
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(String.Format("EC580010.GetFilterName: {0}", ex.Message))
            Throw ex
        End Try
        Return strFilterName
    End Function

    ''' <summary>
    ''' Returns the name of the email template whose id is in EmailTemplate, or "" when that id is 0
    ''' or less. Errors are written to the console and rethrown.
    ''' </summary>
    Private Function GetEmailTemplateName() As String
        Dim oEmailTemplate As CLS_EmailTemplateInfo
        Dim strEmailTemplateName As String = ""

        Try
            Dim oEmailTemplateBAL As New CLS_EmailTemplate
            If Not (Me.m_Subset Is Nothing) Then
                If Me.m_Subset.EmailTemplate > 0 Then
                    oEmailTemplate = oEmailTemplateBAL.GetEmailTemplate(Me.m_Subset.EmailTemplate)
                    strEmailTemplateName = oEmailTemplate.Name
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(String.Format("EC580010.GetEmailTemplateName: {0}", ex.Message))
            Throw ex
        End Try
        Return strEmailTemplateName
    End Function

    ''' <summary>
    ''' Returns the signature cycle's Nombre, or "" when the id is 0 or less or no entity is found.
    ''' Errors are shown and swallowed.
    ''' </summary>
    Private Function GetCicloDeFirmasName() As String
        Dim oCicloDeFirmasInfo As CLS_CicloDeFirmasInfo
        Dim strCicloDeFirmasName As String = ""
        Try
            Dim oBusinessLayer As New CLS_CicloDeFirmasBAL
            If Not Me.m_Subset Is Nothing Then
                If Me.m_Subset.IdCicloDeFirmas > 0 Then
                    oCicloDeFirmasInfo = oBusinessLayer.GetEntityObject(Me.m_Subset.IdCicloDeFirmas)
                    If Not oCicloDeFirmasInfo Is Nothing Then
                        strCicloDeFirmasName = oCicloDeFirmasInfo.Nombre
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBC580012.GetCicloDeFirmasName: {0}", ex.Message))
        End Try
        Return strCicloDeFirmasName
    End Function

    ''' <summary>
    ''' Copies every editor into m_Subset, whatever the bindings have already done. Lookup ids are
    ''' converted from Tag with CInt, and a Tag of Nothing leaves the stored id unchanged. An
    ''' exception is only displayed, so the fields set before it keep their new values.
    ''' </summary>
    Private Sub EndBindingControls()
        Try
            With Me.m_Subset
                .Code = Me.CodeTextEdit.Text.Trim
                .Title = Me.TitleTextEdit.Text.Trim
                .AllowNew = AllowNewCheckEdit.Checked
                .AllowEdit = AllowEditCheckEdit.Checked
                .AllowDelete = AllowDeleteCheckEdit.Checked
                .AllowEditOnGrid = AllowEditOnGridCheckEdit.Checked
                .DisplayEmailButton = DisplayEmailButtonCheckEdit.Checked
                .DisplayExcelButton = DisplayExcelButtonCheckEdit.Checked
                .DisplayPreviewButton = DisplayPreviewButtonCheckEdit.Checked
                .ReadOnly = ReadOnlyCheckEdit.Checked
                If Not EmailTemplateButtonEdit.Tag Is Nothing Then
                    .EmailTemplate = CInt(EmailTemplateButtonEdit.Tag)
                End If
                If Not Me.CicloDeFirmasButtonEdit.Tag Is Nothing Then
                    .IdCicloDeFirmas = CInt(CicloDeFirmasButtonEdit.Tag)
                End If
                If Not FilterButtonEdit.Tag Is Nothing Then
                    .FilterId = CInt(FilterButtonEdit.Tag)
                End If
                .MultiSelect = AllowMultiselectionCheckEdit.Checked
                If Not SourceIdButtonEdit.Tag Is Nothing Then
                    .SourceId = CInt(SourceIdButtonEdit.Tag)
                End If
                ' The combo index is assigned straight to the enum property. If no item is
                ' selected, SelectedIndex is -1 and that value is stored.
                .SourceType = SourceTypeComboBoxEdit.SelectedIndex
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the trimmed code first, then the trimmed title. The first empty one produces a
    ''' message, receives focus and makes the function return False; for example, a code of "  "
    ''' trims to "" and fails. If an exception is caught, the function falls through and returns the
    ''' Boolean default, False.
    ''' </summary>
    Private Function FormIsValid() As Boolean
        Try
            If String.IsNullOrEmpty(Me.CodeTextEdit.Text.Trim) Then
                MessageBox.Show("Debe indicar la Clave del subconjunto.")
                Me.CodeTextEdit.Focus()
                Return False
            End If

            If String.IsNullOrEmpty(Me.TitleTextEdit.Text.Trim) Then
                MessageBox.Show("Debe indicar el nombre del subconjunto.")
                Me.TitleTextEdit.Focus()
                Return False
            End If

            Return True

        Catch ex As Exception
            MessageBox.Show(String.Format("FormIsValid: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Opens the lookup for the chosen source type, and each help routine receives the editor
    ''' itself. Index 0 means no type has been chosen, and only a message is shown.
    ''' </summary>
    Private Sub GetSourceHelp()
        Try
            If Me.SourceTypeComboBoxEdit.SelectedIndex > 0 Then
                ' The previous id is kept so that a change of source can be detected after the
                ' help closes.
                Dim oldSourceId As Object = Me.SourceIdButtonEdit.Tag
                Select Case Me.SourceTypeComboBoxEdit.SelectedIndex
                    Case 1                                                  'Libro
                        CLS_BasicHelps.BookHelp(Me.SourceIdButtonEdit)

                    Case 2          'Vistas
                        CLS_BasicHelps.ViewHelp(Me.SourceIdButtonEdit)

                    Case 3                                                  'Reportes
                        CLS_BasicHelps.ReportHelp(Me.SourceIdButtonEdit)
                End Select
                ' Comparing as strings handles any boxed Tag type, and Nothing becomes "". For
                ' example, if Tag goes from 5 to 7, "5" differs from "7" and the filter is cleared
                ' because it belonged to the old source. If the Tag is unchanged, the filter is
                ' kept.
                If Convert.ToString(oldSourceId) <> Convert.ToString(Me.SourceIdButtonEdit.Tag) Then
                    Me.FilterButtonEdit.Tag = 0
                    Me.FilterButtonEdit.Text = ""
                End If
            Else
                MessageBox.Show("Debe seleccionar primero el tipo de fuente para el subconjunto.")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("EC580010.GetSourceHelp: {0}", ex.Message))
        End Try
    End Sub

    Private Sub GetFilterHelp()
        Try
            If Me.SourceTypeComboBoxEdit.SelectedIndex > 0 Then                                  'Si ya se definio la fuente de datos
                ' AndAlso short-circuits, so the late-bound "> 0" test runs only on numeric tags.
                ' A Tag of 0, as set by a type change or a blank Leave, gets the "choose a source"
                ' message.
                If IsNumeric(Me.SourceIdButtonEdit.Tag) AndAlso Me.SourceIdButtonEdit.Tag > 0 Then
                    Dim intTemplateId As Integer
                    ' Filters are tied to a template. For a book (index 1) the template is the
                    ' book's TemplateId; for a view (index 2) the source id itself is the template
                    ' id. Report sources (index 3) and any other index leave without a dialog.
                    Select Case Me.SourceTypeComboBoxEdit.SelectedIndex
                        Case 1                                          'Libro
                            Dim oBook As CLS_BookInfo

                            oBook = New CLS_Book().GetBook(Me.SourceIdButtonEdit.Tag)
                            intTemplateId = oBook.TemplateId

                        Case 2                                          'Vista
                            intTemplateId = Me.SourceIdButtonEdit.Tag

                        Case Else
                            Exit Sub
                    End Select
                    ' The dialog is opened for the chosen template with variable filters and the
                    ' selection panel enabled. Only OK with a selected filter updates the editor,
                    ' so cancelling keeps the current filter.
                    Using xForm As New xEBC440013
                        With xForm
                            .AllowVariableFilters = True
                            .Template = intTemplateId
                            .ShowSelectionPanel = True
                            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                                If Not .SelectedFilter Is Nothing Then
                                    Me.FilterButtonEdit.Tag = .SelectedFilter.FilterId
                                    Me.FilterButtonEdit.Text = .SelectedFilter.FilterDescription
                                End If
                            End If
                        End With
                    End Using
                Else                                                                        'Si la fuente de datos no se ha elegido
                    MessageBox.Show("Debe primero seleccionar un origen de datos.")
                    Me.SourceIdButtonEdit.Focus()
                    Exit Sub
                End If
            Else                                                                            'Si el Tipo de Fuente de Datos no esta definido
                MessageBox.Show("Debe seleccionar un tipo de fuente de datos diferente.")
                Me.SourceTypeComboBoxEdit.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("EC580010.GetFilterHelp: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Lists email templates from a help table and writes the chosen row into the editor. The first
    ''' column is treated as the id and the second as the description. Errors are written to the
    ''' console and rethrown to the calling handler.
    ''' </summary>
    Private Sub GetEmailTemplateHelp()
        Try
            Dim dtHelpData As DataTable
            Dim drHelpDataRow As DataRow
            Dim oEmailTemplate As New CLS_EmailTemplate

            dtHelpData = oEmailTemplate.GetSimpleHelpTable

            ' A missing or empty table produces a message instead of the picker.
            If Not (dtHelpData Is Nothing) AndAlso dtHelpData.Rows.Count > 0 Then

                drHelpDataRow = Funciones.ayudaF4x_(dtHelpData, _
                                                "", _
                                                "Ayuda de Plantillas de Correo", _
                                                dtHelpData.Columns(0).ColumnName, "Id", _
                                                dtHelpData.Columns(1).ColumnName, "Descripción", _
                                                "", _
                                                "", _
                                                "", _
                                                "" _
                                                )
                ' A Nothing result leaves the editor's Tag and Text as they were.
                If Not (drHelpDataRow Is Nothing) Then
                    Me.EmailTemplateButtonEdit.Tag = drHelpDataRow(dtHelpData.Columns(0).ColumnName)
                    Me.EmailTemplateButtonEdit.Text = drHelpDataRow(dtHelpData.Columns(1).ColumnName).ToString.Trim
                End If
            Else
                MessageBox.Show("No existen datos para ser desplegados.")
            End If
        Catch ex As Exception
            Console.WriteLine(String.Format("EC580010.GetEmailTemplateHelp: {0}", ex.Message))
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Book (index 1) and view (index 2) sources get every option. Report (index 3) gets only
    ''' Excel, multiselection, preview and signature cycle; filter, edit rights, email, email
    ''' template and read-only are disabled. For example, switching from 2 to 3 disables
    ''' FilterButtonEdit but keeps AllowMultiselectionCheckEdit enabled.
    ''' </summary>
    Private Sub EnableOptionGroup()
        Try
            Me.FilterButtonEdit.Enabled = (Me.SourceTypeComboBoxEdit.SelectedIndex = 1 OrElse Me.SourceTypeComboBoxEdit.SelectedIndex = 2)
            Me.AllowNewCheckEdit.Enabled = (Me.SourceTypeComboBoxEdit.SelectedIndex = 1 OrElse Me.SourceTypeComboBoxEdit.SelectedIndex = 2)
            Me.AllowEditCheckEdit.Enabled = (Me.SourceTypeComboBoxEdit.SelectedIndex = 1 OrElse Me.SourceTypeComboBoxEdit.SelectedIndex = 2)
            Me.AllowDeleteCheckEdit.Enabled = (Me.SourceTypeComboBoxEdit.SelectedIndex = 1 OrElse Me.SourceTypeComboBoxEdit.SelectedIndex = 2)
            Me.AllowEditOnGridCheckEdit.Enabled = (Me.SourceTypeComboBoxEdit.SelectedIndex = 1 OrElse Me.SourceTypeComboBoxEdit.SelectedIndex = 2)
            Me.DisplayExcelButtonCheckEdit.Enabled = True
            Me.AllowMultiselectionCheckEdit.Enabled = True

            Me.DisplayPreviewButtonCheckEdit.Enabled = True
            Me.DisplayEmailButtonCheckEdit.Enabled = (Me.SourceTypeComboBoxEdit.SelectedIndex = 1 OrElse Me.SourceTypeComboBoxEdit.SelectedIndex = 2)
            Me.EmailTemplateButtonEdit.Enabled = (Me.SourceTypeComboBoxEdit.SelectedIndex = 1 OrElse Me.SourceTypeComboBoxEdit.SelectedIndex = 2)

            Me.CicloDeFirmasButtonEdit.Enabled = True
            Me.ReadOnlyCheckEdit.Enabled = (Me.SourceTypeComboBoxEdit.SelectedIndex = 1 OrElse Me.SourceTypeComboBoxEdit.SelectedIndex = 2)

            ' The group is shown again in case a previous switch to index 0 hid it.
            Me.OptionsLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        Catch ex As Exception
            MessageBox.Show(String.Format("EnableOptionGroup: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' This only hides the group and leaves the option values unchanged. EndBindingControls still
    ''' copies them into the subset on save.
    ''' </summary>
    Private Sub DisableOptionGroup()
        Try
            Me.OptionsLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        Catch ex As Exception
            MessageBox.Show(String.Format("DisableOptionGroup: {0}", ex.Message))
        End Try
    End Sub

#End Region

End Class
End Namespace
