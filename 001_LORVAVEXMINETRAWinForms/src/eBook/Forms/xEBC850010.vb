' Edits one client record on a ribbon form: the first activation loads the general and integrator
' configuration, builds the main book header control, the key fields, the extra tabs and the
' process buttons, then shows the email and follow-up options that the integrator configuration
' asks for. Saving goes through the header user control, reads the record number back from the
' header table's "num_doc" column into ClientId, saves the additional books, notifies listeners
' and closes the form. The ribbon handlers and the key handler share bEnableEvents as a reentrancy
' guard: each clears it while working and sets it back to True in Finally, so events that arrive
' in the meantime are ignored. Contact editing uses bContactNewRow to know whether Cancel must
' remove a freshly added grid row. The follow-up, call, history and note windows are keyed by
' ClientId, so they depend on the record having been saved.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports System.Reflection
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.EVRERA.Classes
Imports DevExpress.XtraBars
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports LORVAVEX.MINETRA.WinForms.Schedule.Forms

Namespace eBook.Forms
Partial Public Class xEBC850010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

#Region "Propiedades"

    ''' <summary>
    ''' Raised only after a successful save, once the management form has been refreshed and just
    ''' before this form closes.
    ''' </summary>
    Public Event AfterEditFormSaved As AfterEditFormSavedEventHandler

#End Region

#Region "Properties"

    ''' <summary>
    ''' Record number of the client being edited. Save overwrites it from the header table's
    ''' "num_doc" column, and a value above zero is what the follow-up history and note windows
    ''' treat as a saved record.
    ''' </summary>
    Public Property ClientId() As Integer
        Set(ByVal value As Integer)
            Me.m_ClientId = value
        End Set
        Get
            Return (Me.m_ClientId)
        End Get
    End Property

    ''' <summary>
    ''' Lookup tables are plain pass-throughs to their m_ fields, with no copying or validation in
    ''' the property itself.
    ''' </summary>
    Public Property dtCoreBusiness() As DataTable
        Set(ByVal value As DataTable)
            Me.m_dtCoreBusiness = value
        End Set
        Get
            Return (Me.m_dtCoreBusiness)
        End Get
    End Property

    Public Property dtCountry() As DataTable
        Set(ByVal value As DataTable)
            Me.m_dtCountry = value
        End Set
        Get
            Return (Me.m_dtCountry)
        End Get
    End Property

    Public Property dtState() As DataTable
        Set(ByVal value As DataTable)
            Me.m_dtState = value
        End Set
        Get
            Return (Me.m_dtState)
        End Get
    End Property

    Public Property dtExecutives() As DataTable
        Set(ByVal value As DataTable)
            Me.m_dtExecutives = value
        End Set
        Get
            Return Me.m_dtExecutives
        End Get
    End Property

    Public Property dtMarketSegment() As DataTable
        Set(ByVal value As DataTable)
            Me.m_dtMarketSegment = value
        End Set
        Get
            Return Me.m_dtMarketSegment
        End Get
    End Property

    Public Property dtStatus() As DataTable
        Set(ByVal value As DataTable)
            Me.m_dtStatus = value
        End Set
        Get
            Return Me.m_dtStatus
        End Get
    End Property


    Public Property AdditionalBooks As List(Of CLS_IntegradorPestanasInfo)
        Get
            Return Me.m_AdditionalBooks
        End Get
        Set(ByVal value As List(Of CLS_IntegradorPestanasInfo))
            Me.m_AdditionalBooks = value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before the first activation, because the Activated handler uses it to load
    ''' IntegradorConfig, which decides the special events, the email button and the agenda group.
    ''' </summary>
    Public Property idConfigIntegrador As Integer
        Get
            Return Me.m_idConfigIntegrador
        End Get
        Set(ByVal value As Integer)
            Me.m_idConfigIntegrador = value
        End Set
    End Property

    ''' <summary>
    ''' Optional. When it is set, its CtrL_SeguimientoEmpresas1 list is reloaded after a successful
    ''' save, and any error during that reload is ignored.
    ''' </summary>
    Public Property ManagementForm As xEBC860010

    Public Property CustomObject As Object

    Public Property RowSelected As DataRow

#End Region

    ''' <summary>
    ''' Builds the form once, on its first activation. bStart is cleared before the Try, so a
    ''' failure part way through is not retried on later activations and leaves the form partly
    ''' built.
    ''' </summary>
    Private Sub ClientEditForm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If bStart Then
            bStart = False
            If bEnableEvents Then
                Try
                    bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor

                    FormNameBarStaticItem.Caption = Me.Name
                    ' The window title comes from the AssemblyName resource, while the status bar
                    ' item shows the form's Name.
                    Me.Text = My.Resources.AssemblyName
                    FormNameBarStaticItem.Caption = Me.Name

                    ' The email list starts empty each time the form is set up.
                    Me.m_eMailList = New List(Of String)

                    'Deshabilitamos la configuracion de columnas si es administrador
                    If Not gUsuario Is Nothing Then
                        ' Users whose Nivel is not 1 get read-only editors in the stats group. The
                        ' type test is an exact match, so only controls whose runtime type is
                        ' exactly LookUpEdit or TextEdit are locked, and editors of derived types
                        ' stay editable. CObj makes the Properties access late-bound, which works
                        ' because both types expose Properties.ReadOnly.
                        If Not CType(gUsuario, CLS_ELEMENTO).Nivel = 1 Then
                            For Each obj As LayoutControlItem In StatsLayoutControlGroup.Items
                                If GetType(LookUpEdit).Equals(obj.Control.GetType) OrElse GetType(TextEdit).Equals(obj.Control.GetType) Then
                                    CObj(obj.Control).Properties.ReadOnly = True
                                End If
                            Next
                        End If
                    End If

                    'Creamos los libros
                    SetProgramMessage("Cargando la configuración general de Minetra.")
                    Dim oConfig As New CLS_ClientConfiguration
                    ' Kept for the life of the form. The email handler later takes the SMTP
                    ' server, port, login, password, SSL flag and client name from it.
                    Me.m_GeneralConfig = oConfig.GetConfig

                    SetProgramMessage("Carga la configuración del IntegradorConfig...")
                    Dim oIntConfig As New CLS_IntegradorConfigBAL
                    ' This can return Nothing for an unknown id, which is why every use of
                    ' IntegradorConfig below is guarded.
                    Me.IntegradorConfig = oIntConfig.GetEntityObject(Me.idConfigIntegrador)

                    If Not IntegradorConfig Is Nothing Then
                        LoadBookSpecialEvents(IntegradorConfig.BookId)
                    End If

                    SetProgramMessage("Creando campos del book o vista principal...")
                    ' The form is shown before the header control and the tabs are built, so the
                    ' window is already visible while the status messages below are updated.
                    Me.Show()
                    LoadBookHeaderControl()

                    'Definimos cuales serian los campos key
                    SetProgramMessage("Creando campos clave adicionales...")
                    ' Key fields, additional tabs and process buttons are created after the header
                    ' control has been built.
                    CreateClaveFields2()

                    'Creamos los libros y sus campos
                    SetProgramMessage("Creando pestañas adicionales...")
                    CreateAdditionalInfoTabs()

                    'Cargamos los procesos adicionales
                    SetProgramMessage("Creando botones de procesos especiales...")
                    LoadAdditionalProcess()


                    ' Without an integrator configuration, the email button and the follow-up
                    ' group keep the visibility they were given in the designer.
                    If Not IntegradorConfig Is Nothing Then
                        'Si usa email habilitamos el boton de envio de correos
                        If IntegradorConfig.ShowEmailButton Then
                            VerifyEmailTemplateIcon()
                            SendEmailBarButtonItem.Visibility = BarItemVisibility.Always
                        Else
                            SendEmailBarButtonItem.Visibility = BarItemVisibility.Never
                        End If

                        ' The schedule configuration is loaded only when the agenda is used. The
                        ' follow-up, call and history windows take m_ScheduleConfigInfo from here.
                        If IntegradorConfig.UsarAgenda Then
                            'Cargamos las Configuraciones de la Agenda
                            LoadScheduleConfiguration()
                            FollowUpRibbonPageGroup.Visible = True
                        End If
                    End If

                    RibbonControl.Focus()
                Catch ex As System.Exception
                    ' Errors are shown with the handler name as a prefix, and the form stays open
                    ' with whatever was built before the failure.
                    MessageBox.Show(String.Format("ClientEditForm_Activated: {0}", ex.Message))
                Finally
                    ' Runs on success and on failure, so the status text, the cursor and the event
                    ' guard are always restored.
                    SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ctrl+G saves. The save handler returns at once while bEnableEvents is False, so the flag is
    ''' set to True only for the duration of PerformClick and then cleared again, leaving the
    ''' Finally block to restore it.
    ''' </summary>
    Private Sub xEBC850010_KeyDown(sender As System.Object, e As KeyEventArgs)
        If bEnableEvents Then
            Me.bEnableEvents = False

            Try
                If e.Control AndAlso e.KeyCode = Keys.G Then
                    'Guardar Ctrl+G
                    bEnableEvents = True
                    Me.SaveBarButtonItem.PerformClick()
                    bEnableEvents = False
                End If

            Catch ex As System.Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Saves in a fixed order: commit pending edits, validate, save the header, read back the
    ''' record number, then save the additional books, refresh the listeners and close. A failed
    ''' header save or a zero record number stops the sequence before the additional books are
    ''' touched.
    ''' </summary>
    Private Sub SaveBarButtonItem_ItemClick_1(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                SetProgramMessage("Guardando los cambios, espere un momento por favor...")

                'Guardamos los cambios del CustomLayout
                EndControlEdit()

                If FormIsValid() Then
                    SetProgramMessage("Grabando la información...")

                    ' Hands the note form (Nothing if no note was opened) to the header control,
                    ' so a note entered before saving is passed along with the header save.
                    BookHeaderXtraUserControlPrincipal.frmNotes = frmNotes

                    ' Exit Sub still runs the Finally block, which restores the cursor and the
                    ' event guard.
                    If Not BookHeaderXtraUserControlPrincipal.Save Then
                        MessageBox.Show("No se ha grabado información.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If

                    ' Reads the number from the first header row. A value such as " 1234 " is
                    ' trimmed and becomes 1234, while non-numeric text throws and is reported by
                    ' the Catch. If the column holds DBNull, ClientId keeps its previous value.
                    If Not IsDBNull(BookHeaderXtraUserControlPrincipal.BookDataset.HeaderTable.Rows(0).Item("num_doc")) Then
                        Me.ClientId = CType(BookHeaderXtraUserControlPrincipal.BookDataset.HeaderTable.Rows(0).Item("num_doc").ToString.Trim, Integer)
                    End If

                    ' If ClientId is still zero after the save, nothing further happens: no
                    ' additional books are saved, no message is shown and the form stays open.
                    If Me.ClientId > 0 Then
                        BookHeaderXtraUserControlPrincipal.Focus()

                        'Guardamos los libros adicionales
                        SaveAdditionalBooks()
                        FireAfterDocumentIsSaved()

                        MessageBox.Show("Datos actualizados correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' DialogResult is set before Close, so a caller that opened this form as a
                        ' dialog receives OK.
                        Me.DialogResult = DialogResult.OK
                        ' An error while refreshing the management form is swallowed, so it cannot
                        ' stop the event from being raised or the form from closing.
                        Try
                            If Not Me.ManagementForm Is Nothing Then
                                Me.ManagementForm.CtrL_SeguimientoEmpresas1.LoadData(True)
                            End If
                        Catch ex As Exception

                        End Try

                        RaiseEvent AfterEditFormSaved(New EventArgs)

                        Me.Close()
                    End If
                End If
            Catch ex As System.Exception
                MessageBox.Show(String.Format("SaveBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

#Region "Contacts"

    ''' <summary>
    ''' Appends a blank row to the DataTable behind the grid, moves to the last row and flags it as
    ''' new, so Cancel knows to remove it. A data source that is not a DataTable makes CType throw,
    ''' which the Catch reports.
    ''' </summary>
    Private Sub tsbAddContact_Click(sender As Object, e As EventArgs) Handles tsbAddContact.Click
        Try
            If Not Me.ContactsGridControl.DataSource Is Nothing Then
                Dim oTable As DataTable = CType(Me.ContactsGridControl.DataSource, DataTable)
                oTable.Rows.Add(oTable.NewRow)
                Me.ContactsGridView.MoveLast()
                bContactNewRow = True
                EnableContactEditingControl()
            Else
                MessageBox.Show("Existe un problema con la estructura de este book por lo cual no podrá editarlo.")
            End If
        Catch ex As System.Exception
            MessageBox.Show(String.Format("tsbAddContact_Click: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Each bound editor is reverted through its binding property: "Text" for the text boxes and
    ''' "Checked" for the check box.
    ''' </summary>
    Private Sub tsbCancelContact_Click(sender As Object, e As EventArgs) Handles tsbCancelContact.Click
        Try
            CancelControlCurrentEdit(ContactNameTextEdit, "Text")
            CancelControlCurrentEdit(ContactPositionTextEdit, "Text")
            CancelControlCurrentEdit(ContactEmailTextEdit, "Text")
            CancelControlCurrentEdit(ContactPhoneTextEdit, "Text")
            CancelControlCurrentEdit(ContactExtensionTextEdit, "Text")
            CancelControlCurrentEdit(ContactFaxTextEdit, "Text")
            CancelControlCurrentEdit(ContactFaxExtensionTextEdit, "Text")
            CancelControlCurrentEdit(IsWhoDecidesCheckEdit, "Checked")

            ' Only a row added by tsbAddContact is removed, and the row removed is whichever one
            ' has focus at that moment. Cancelling an edit of an existing row only reverts the
            ' editors.
            If Me.bContactNewRow Then
                If Not Me.ContactsGridView.DataSource Is Nothing Then
                    If Me.ContactsGridView.DataRowCount > 0 Then
                        Me.ContactsGridView.DeleteRow(Me.ContactsGridView.FocusedRowHandle)
                    End If
                End If
            End If

            bContactNewRow = False
            DisableContactEditingControl()
        Catch ex As System.Exception
            MessageBox.Show(String.Format("tsbCancelContact_Click: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' When validation fails, the editors stay enabled and bContactNewRow stays set, so the user
    ''' can correct the values or cancel.
    ''' </summary>
    Private Sub tsbAcceptContact_Click(sender As Object, e As EventArgs) Handles tsbAcceptContact.Click
        Try
            If Not Me.ContactsGridControl.DataSource Is Nothing Then
                If ContactConfigurationIsValid() Then
                    ' Pushes each editor's value into the bound row, the counterpart of
                    ' CancelControlCurrentEdit above.
                    EndControlCurrentEdit(ContactNameTextEdit, "Text")
                    EndControlCurrentEdit(ContactPositionTextEdit, "Text")
                    EndControlCurrentEdit(ContactEmailTextEdit, "Text")
                    EndControlCurrentEdit(ContactPhoneTextEdit, "Text")
                    EndControlCurrentEdit(ContactExtensionTextEdit, "Text")
                    EndControlCurrentEdit(ContactFaxTextEdit, "Text")
                    EndControlCurrentEdit(ContactFaxExtensionTextEdit, "Text")
                    EndControlCurrentEdit(IsWhoDecidesCheckEdit, "Checked")

                    Me.bContactNewRow = False
                    DisableContactEditingControl()
                End If
            End If
        Catch ex As System.Exception
            MessageBox.Show(String.Format("tsbAcceptContact_Click: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking the grid and pressing the Edit button share this handler, which only enables
    ''' the editors when the grid has at least one row.
    ''' </summary>
    Private Sub tsbEditContact_Click(sender As Object, e As EventArgs) Handles ContactsGridView.DoubleClick, tsbEditContact.Click
        Try
            If Not Me.ContactsGridControl.DataSource Is Nothing Then
                If Me.ContactsGridView.DataRowCount > 0 Then
                    EnableContactEditingControl()
                End If
            End If
        Catch ex As System.Exception
            MessageBox.Show(String.Format("tsbEditContact_Click: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the focused row only after a Yes answer. bContactNewRow is left unchanged here.
    ''' </summary>
    Private Sub tsbDeleteContact_Click(sender As Object, e As EventArgs) Handles tsbDeleteContact.Click
        Try
            If Not Me.ContactsGridView.DataSource Is Nothing Then
                If Me.ContactsGridView.DataRowCount > 0 Then
                    If MessageBox.Show("¿Confirma que desea eliminar el registro actual?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Me.ContactsGridView.DeleteRow(Me.ContactsGridView.FocusedRowHandle)
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("tsbDeleteContact_Click: {0}", ex.Message))
        End Try
    End Sub

#End Region

#Region "Follow Up"

    ''' <summary>
    ''' Opens the scheduling dialog only for a saved company, passing the schedule configuration,
    ''' the current user's ID and ClientId. Using disposes the dialog when it closes.
    ''' </summary>
    Private Sub FollowUpBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles FollowUpBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                If CompanyHasBeenSaved() Then
                    Using oForm As New xSCC140011

                        With oForm
                            .InitialScheduleConfiguration = Me.m_ScheduleConfigInfo
                            .UserId = gUsuario.ID
                            .Help1Answer = Me.ClientId
                            .ShowDialog()
                        End With
                    End Using
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("FollowUpBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the follow-up button, except that the record number goes to HelpId1.
    ''' </summary>
    Private Sub RegisterCallBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles RegisterCallBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                If CompanyHasBeenSaved() Then
                    Using oForm As New xSCC150011
                        With oForm
                            .InitialScheduleConfiguration = Me.m_ScheduleConfigInfo
                            .UserId = gUsuario.ID
                            .HelpId1 = Me.ClientId
                            .ShowDialog()
                        End With
                    End Using
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("RegisterCallBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Each process button carries its CLS_ButtonInfo in Tag. Parameter values are taken from the
    ''' first row of the header table and collected in a Hashtable that CLS_Process receives.
    ''' </summary>
    Private Sub ProcessButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs)
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                Dim oItem As BarButtonItem = CType(e.Item, BarButtonItem)
                Dim oProcess As CLS_ButtonInfo = CType(oItem.Tag, CLS_ButtonInfo)
                Dim sParameter As String()

                SetProgramMessage("Cargando los parametros...")
                Dim hash As New Hashtable
                Dim Cols As String() = Nothing
                Dim oTable As DataTable = BookHeaderXtraUserControlPrincipal.BookDataset.HeaderTable

                ' Or evaluates both sides, so this block also runs when the type is MinetraBus
                ' and the option is EXE. Both sections then add to the same hash. A key added
                ' twice throws ArgumentException, which the Catch shows, and the process is not
                ' run.
                If oProcess.ProcessType = CLS_ButtonInfo.eType.Process Or oProcess.MinetraOptionType = CLS_OptionTypeInfo.eMinetraElement.EXE Then
                    ' Tokens are separated by single spaces, so doubled spaces produce empty
                    ' tokens that are skipped. For example, "&num_doc nombre" gives the key
                    ' "&num_doc" and the key "nombre", each with its row value. A token that names
                    ' no column is dropped without notice.
                    sParameter = oProcess.ExeParameters.Trim.Split(" ")

                    If Not sParameter Is Nothing Then
                        If sParameter.Count > 0 Then
                            For Each par As String In sParameter
                                If Not String.IsNullOrEmpty(par) Then
                                    Dim isparameter As Boolean = (InStr(par, "&") > 0)

                                    par = par.Replace("&", "")
                                    If Not String.IsNullOrEmpty(par) AndAlso oTable.Columns.Contains(par) Then
                                        hash.Add(IIf(isparameter, String.Format("&{0}", par), par), oTable.Rows(0).Item(par))
                                    End If
                                End If
                            Next
                        End If
                    End If
                End If

                'Buscamos los parametros
                If oProcess.ProcessType = CLS_ButtonInfo.eType.MinetraBus Then
                    Dim arrParameters As String() = Nothing
                    ' Entries are separated by ";" and each entry is split on "=".
                    arrParameters = oProcess.MinetraParameters.Trim.Split(";")

                    For Each sParameters As String In arrParameters
                        Cols = sParameters.Trim.Split("=")
                        If Not Cols Is Nothing Then
                            If Cols.Count > 0 Then
                                Select Case oProcess.MinetraOptionType
                                    Case CLS_OptionTypeInfo.eMinetraElement.ZOOM, CLS_OptionTypeInfo.eMinetraElement.EXE, CLS_OptionTypeInfo.eMinetraElement.DESCARGAS
                                        ' For these option types only an exact "key=column" pair
                                        ' counts. "cliente=&num_doc" maps the key "cliente" to the
                                        ' row's num_doc value, and entries with no "=" or more
                                        ' than one are ignored.
                                        If Cols.Length = 2 Then
                                            Dim sKey As String = Cols(1).Replace("&", "")
                                            If oTable.Columns.Contains(sKey) Then
                                                hash.Add(Cols(0), oTable.Rows(0).Item(sKey))
                                            End If
                                        End If

                                    Case Else
                                        ' For other option types both sides of an entry are
                                        ' treated as column tokens. "a=&num_doc" adds "&num_doc"
                                        ' with its value, and adds "a" only if a column of that
                                        ' name exists.
                                        For Each par As String In Cols
                                            If Not String.IsNullOrEmpty(par) Then
                                                Dim isparameter As Boolean = (InStr(par, "&") > 0)
                                                par = par.Replace("&", "")

                                                If Not String.IsNullOrEmpty(par) AndAlso oTable.Columns.Contains(par) Then
                                                    hash.Add(IIf(isparameter, String.Format("&{0}", par), par), oTable.Rows(0).Item(par))
                                                End If
                                            End If
                                        Next
                                End Select
                            End If
                        End If
                    Next
                End If

                Dim oProcessHandler As New CLS_Process
                ' Running the process is left entirely to CLS_Process, with the collected hash.
                oProcessHandler.ExecuteProcess(oProcess, hash)

            Catch ex As System.Exception
                MessageBox.Show(String.Format("ProcessButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub FollowUpHistoryBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles FollowUpHistoryBarButtonItem.ItemClick
        If bEnableEvents Then
            Me.bEnableEvents = False

            Try
                SetProgramMessage("Ejecutando el historial de seguimientos...")

                ' History is shown only for a record that has a number. The filter becomes, for
                ' example, "idhelp1 = 1234", and the grid title includes the same number.
                If (Me.ClientId > 0) Then
                    Using oForm As New xSCC100011
                        With oForm
                            .InitialScheduleConfiguration = Me.m_ScheduleConfigInfo
                            .DesiredFilter = String.Format("idhelp1 = {0}", Me.ClientId)
                            .GridTitle = String.Format("Historial de seguimientos realizados a {0}", Me.ClientId)
                            .ShowDialog()
                        End With
                    End Using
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

#End Region

    Private Sub DocumentNoteBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles DocumentNoteBarButtonItem.ItemClick
        If bEnableEvents Then
            Me.bEnableEvents = False

            Try
                SetProgramMessage("Ejecutando el formulario para agregar una nota...")
                ' The note form is reused unless none exists yet or the last one was cancelled, so
                ' a note that was accepted but not yet saved is reopened with its content and
                ' later goes to the header control on save. An unsaved record gets a note form
                ' keyed with 0.
                If Me.frmNotes Is Nothing OrElse Me.frmNotes.DialogResult = Windows.Forms.DialogResult.Cancel Then
                    If Me.ClientId > 0 Then
                        Me.frmNotes = New xEBN180021(Me.BookHeaderXtraUserControlPrincipal.Book.HeaderTableName, Me.ClientId)
                    Else
                        Me.frmNotes = New xEBN180021(Me.BookHeaderXtraUserControlPrincipal.Book.HeaderTableName, 0)
                    End If
                End If

                Me.frmNotes.ShowDialog(Me)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub SendEmailBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles SendEmailBarButtonItem.ItemClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False

            Try
                Me.Cursor = Cursors.WaitCursor
                SetProgramMessage("Mostramos la configuración de los campos email...")

                ' Only the first field marked as an email field is used, and its current value in
                ' the form becomes the single recipient.
                Dim oFieldList As List(Of String) = CLS_Email.GetSelectedEmailFields(BookHeaderXtraUserControlPrincipal.Fields)
                If oFieldList IsNot Nothing AndAlso oFieldList.Count > 0 Then

                    Dim eMailTwo As String = BookHeaderXtraUserControlPrincipal.objDocumentUI.GetFieldValue(oFieldList(0))
                    Dim oListTwo As List(Of String) = (New String() {eMailTwo}).ToList

                    'Buscamos los correos que se van a enviar
                    SetProgramMessage("Cargando la configuración del correo.")

                    ' The template is prefilled with the client name and uses the SMTP login as
                    ' the sender, then the user edits it. A Nothing result means the dialog was
                    ' cancelled and nothing is sent.
                    Dim oEmailTemplate As New CLS_EmailTemplateInfo With {
                        .DisplayName = Me.m_GeneralConfig.ClientName,
                        .EmailSender = Me.m_GeneralConfig.SmtpLogin,
                        .Name = "Envio desde Integrador",
                        .Destinatarios = oListTwo}

                    oEmailTemplate = CLS_Email.ShowAndEditEmailTemplateConfig(oEmailTemplate)

                    If oEmailTemplate IsNot Nothing Then
                        'Ejecutamos el envio del correo
                        SetProgramMessage("Enviamos el correo..")
                        ' The recipients passed here are oListTwo, the address read from the form.
                        ' The sender address, display name, subject, body and attachments come
                        ' from the edited template, and the server settings come from the
                        ' configuration loaded on activation.
                        LORVAVEX.EVRERA.BusinessLayer.CLS_Email.SendEmailMessage(Me.m_GeneralConfig.SmtpServer, Me.m_GeneralConfig.SmtpPort,
                                               Me.m_GeneralConfig.SmtpLogin, Me.m_GeneralConfig.SmtpPass,
                                               oEmailTemplate.EmailSender, oEmailTemplate.DisplayName, oListTwo,
                                               oEmailTemplate.Subject, oEmailTemplate.Body, False, True, oEmailTemplate.FilesPath, Me.m_GeneralConfig.SmtpSSL)

                        MessageBox.Show("Correo enviado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Else
                    ' Thrown into this handler's own Catch, so the user sees the message with the
                    ' handler name as a prefix.
                    Throw New Exception("No tiene configurado ningun campo como tipo correo electrónico.")
                End If

            Catch ex As System.Exception
                MessageBox.Show(String.Format("SendEmailBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

End Class
End Namespace
