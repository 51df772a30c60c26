' Windows form that creates a new schedule activity or shows and edits an existing one, then saves
' it through the appointment business layer and sends notifications. The caller sets the public
' properties (schedule list, initial schedule, user, activity id, help answers and required flags)
' before showing it. All loading runs once in the first Activated event: schedule combo, users,
' activity types, book configuration and up to three "help" relation fields, which are resolved
' from the schedule configuration first and the book template second. Saving validates the
' controls, copies them into AppointmentObject, stores it, notifies, emails and closes with
' DialogResult.OK when an id comes back. The bEnableEvents flag is cleared during each handler's
' work and restored in Finally, so handlers do not run inside one another.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks

Namespace Schedule.Forms
''' <summary>
''' Holds the appointment being edited in AppointmentObject and the selected schedule configuration
''' in ScheduleBarEditItem.EditValue, which most methods below read again instead of caching it.
''' </summary>
Public Class xSCC140011


#Region "Variables"

    ''' <summary>
    ''' Schedule configurations offered in the schedule selector; also passed to the follow-up check
    ''' after a save.
    ''' </summary>
    Public Property ScheduleConfigurationList As List(Of CLS_ScheduleConfigInfo)
    ''' <summary>
    ''' Schedule preselected in the selector; for new activities its Notificar value becomes the
    ''' default of the notify check box.
    ''' </summary>
    Public Property InitialScheduleConfiguration As CLS_ScheduleConfigInfo
    ''' <summary>
    ''' Login user id; selects the executive on load and is passed to the user combo loader.
    ''' </summary>
    Public Property UserId As Integer
    ''' <summary>
    ''' Greater than zero loads that existing activity and switches the form to edit mode; zero or
    ''' less creates a new CLS_ScheduleAppointmentInfo.
    ''' </summary>
    Public Property ActivityId As Integer
    ''' <summary>
    ''' Preset answer for the first help field, replaced on load by the activity's HelpId1 when that
    ''' is positive.
    ''' </summary>
    Public Property Help1Answer As Integer
    Public Property Help2Answer As Integer
    Public Property Help3Answer As Integer
    Public Property [ReadOnly] As Boolean
    ''' <summary>
    ''' The three IsRequired flags make validation demand a value in the matching help control even
    ''' when that control is not visible.
    ''' </summary>
    Public Property Help1IsRequired As Boolean
    Public Property Help2IsRequired As Boolean
    Public Property Help3IsRequired As Boolean
    Public Property StartDateTime As DateTime '* Este campo es utilizado al crear una cita nueva, indica la fecha de inicio a la que fue llamada esta forma.
    Dim ScheduleBookConfiguration As CLS_BookInfo ' Esta info se utiliza para cargar la configuración de Helps.
    Dim ScheduleAppointmentBAL As CLS_ScheduleAppointment '* Business Access Layer
    ''' <summary>
    ''' Source of AnticipationDays for the delayed-activity warning; may stay Nothing, in which case
    ''' zero days are used.
    ''' </summary>
    Dim ScheduleUserConfigInfo As CLS_ScheduleUserConfigurationInfo
    Public Property AppointmentObject As CLS_ScheduleAppointmentInfo
    ''' <summary>
    ''' Created in the Activated handler and used again when saving, so a save relies on the form
    ''' having been activated first.
    ''' </summary>
    Dim Schedule As Classes.CLS_Schedule
    ''' <summary>
    ''' Kept after loading so the save can look up the supervisor row by id and read its "login"
    ''' column.
    ''' </summary>
    Dim dtUsers As DataTable '* tabla de usuarios utilizada como catalogo.
#End Region

    ''' <summary>
    ''' The business layer object is created after InitializeComponent, which is why the schedule
    ''' selector's EditValueChanged handler checks it for Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ScheduleAppointmentBAL = New CLS_ScheduleAppointment

    End Sub


    ''' <summary>
    ''' Performs the whole form load on the first activation only; later activations skip everything
    ''' because bStart is cleared at once.
    ''' </summary>
    Private Sub AppointmentEditForm_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        If Me.bStart Then
            Me.bStart = False
            ' Events are switched off while loading so that setting combo values below does not
            ' trigger the form's own handlers; the Finally block switches them back on.
            If Me.bEnableEvents Then
                Try
                    Me.bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor
                    ' General Form configuration.
                    FormNameBarStaticItem.Caption = Me.Name
                    Schedule = New Classes.CLS_Schedule
                    ' Fills the schedule selector; from here on ScheduleBarEditItem.EditValue is
                    ' the selected CLS_ScheduleConfigInfo used by the help loaders and the save.
                    Schedule.LoadScheduleComboBox(ScheduleBarEditItem, ScheduleConfigurationList, InitialScheduleConfiguration)
                    ' Edit mode versus new mode is decided only by ActivityId; the same test
                    ' chooses the branch at the end of this method.
                    If ActivityId > 0 Then
                        AppointmentObject = ScheduleAppointmentBAL.GetEntityObject(ActivityId)
                    Else
                        AppointmentObject = New CLS_ScheduleAppointmentInfo
                    End If

                    SetProgramMessage("Obteniendo la configuración general de la agenda...")
                    ' Called on the class, not on an instance; the result may be Nothing, which
                    ' the anticipation-days code below allows for.
                    ScheduleUserConfigInfo = CLS_ScheduleUserConfiguration.GetEntityObject
                    SetProgramMessage("Obteniendo la tabla de usuarios...")
                    ' Loads executives for the selected schedule into the combo and returns the
                    ' users table kept for the supervisor lookup at save time.
                    dtUsers = Schedule.LoadUserCombo(UserId, ExecutiveComboBoxEdit, ScheduleBarEditItem.EditValue)
                    ' Preselects the executive whose Id equals UserId; later branches may replace
                    ' this selection.
                    For Each User As WinForms.ABCP.UserTreeInfo In ExecutiveComboBoxEdit.Properties.Items
                        If User.Id = UserId Then
                            ExecutiveComboBoxEdit.EditValue = User
                            Exit For
                        End If
                    Next
                    Dim ActivityTypeBAL As New CLS_ScheduleActivityTypes
                    ' Activity types come from a help table; only the text of its second column is
                    ' put in the combo, so activities are matched and saved by name, not id.
                    Dim dtActivityTypes = ActivityTypeBAL.GetSimpleHelpTable

                    If Not dtActivityTypes Is Nothing AndAlso dtActivityTypes.Rows.Count > 0 Then
                        For Each activitydr As DataRow In dtActivityTypes.Rows
                            ActivityTypeComboBoxEdit.Properties.Items.Add(activitydr(dtActivityTypes.Columns(1).ColumnName).ToString.Trim)
                        Next
                    End If
                    ' The book of the selected schedule supplies the template used as a fallback
                    ' for help configuration; if no schedule is selected the cast gives Nothing
                    ' and reading BookId throws, ending the load in the Catch below.
                    ScheduleBookConfiguration = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBook(DirectCast(ScheduleBarEditItem.EditValue, CLS_ScheduleConfigInfo).BookId)
                    ' Without a valid book the form closes immediately; Return still passes
                    ' through Finally, so the cursor and event flag are restored.
                    If ScheduleBookConfiguration.Id <= 0 Then
                        MessageBox.Show("No pude obtener la configuración del book de la agenda.")
                        Me.Close()
                        Return
                    End If
                    ' Stored help ids replace the caller's preset answers only when positive, so a
                    ' new activity keeps whatever Help1Answer to Help3Answer the caller set.
                    If AppointmentObject.HelpId1 > 0 Then
                        Help1Answer = AppointmentObject.HelpId1
                    End If
                    If AppointmentObject.HelpId2 > 0 Then
                        Help2Answer = AppointmentObject.HelpId2
                    End If
                    If AppointmentObject.HelpId3 > 0 Then
                        Help3Answer = AppointmentObject.HelpId3
                    End If
                    ' Help1 uses the ButtonEdit overload and receives the stored Help1 text, so it
                    ' need not query the help table for it; Help2 and Help3 are lookup combos
                    ' loaded with their whole table.
                    GetHelpRelationalConfiguration(Help1ButtonEdit, Help1LayoutControlItem, "ayuda1", Help1Answer, AppointmentObject.Help1)
                    GetHelpRelationalConfiguration(Help2LookUpEdit, Help2LayoutControlItem, "ayuda2", Help2Answer)
                    GetHelpRelationalConfiguration(Help3LookUpEdit, Help3LayoutControlItem, "ayuda3", Help3Answer)

                    ' New activity: the first executive is selected, which overrides the UserId
                    ' match made above, and status index 0 is chosen.
                    If ActivityId <= 0 Then
                        '* Cuando va a dar de alta una nueva actividad.
                        If ExecutiveComboBoxEdit.Properties.Items.Count > 0 Then
                            ExecutiveComboBoxEdit.SelectedIndex = 0
                        End If
                        If ActivityTypeComboBoxEdit.Properties.Items.Count > 0 Then
                            '* el 2 que esta por omisión corresponde a actividades administrativas.
                            ActivityTypeComboBoxEdit.SelectedIndex = 2
                        End If
                        If StatusComboBoxEdit.Properties.Items.Count > 0 Then
                            StatusComboBoxEdit.SelectedIndex = 0
                        End If
                        ' The 1950 threshold treats an unset StartDateTime (DateTime's default
                        ' minimum) as missing; a value at 14:37 shows 14:00 in the time editor
                        ' because minutes are dropped.
                        If StartDateTime > New DateTime(1950, 1, 1) Then
                            StartDateDateEdit.EditValue = StartDateTime
                            StartTimeTimeEdit.EditValue = New DateTime(StartDateTime.Year, StartDateTime.Month, StartDateTime.Day, StartDateTime.Hour, 0, 0)
                        Else
                            StartDateDateEdit.EditValue = Now
                            StartTimeTimeEdit.EditValue = New DateTime(Now.Year, Now.Month, Now.Day, Now.Hour, 0, 0)
                        End If
                        ' Notify defaults to the initial schedule's Notificar setting, not to the
                        ' currently selected schedule's.
                        NotifyCheckEdit.EditValue = InitialScheduleConfiguration.Notificar
                    Else
                        '*Cuando va se va a consultar o editar una actividad existente.
                        AppointmentHistoryNavBarControl.OptionsNavPane.NavPaneState = DevExpress.XtraNavBar.NavPaneState.Expanded
                        ' Executive is matched by login, trimmed and upper-cased on both sides;
                        ' when nothing matches, the earlier selection remains.
                        For i As Integer = 0 To ExecutiveComboBoxEdit.Properties.Items.Count - 1
                            If DirectCast(ExecutiveComboBoxEdit.Properties.Items(i), WinForms.ABCP.UserTreeInfo).Login.Trim.ToUpper = AppointmentObject.AssignedUser.Trim.ToUpper Then
                                ExecutiveComboBoxEdit.SelectedIndex = i
                                Exit For
                            End If
                        Next
                        For i As Integer = 0 To ActivityTypeComboBoxEdit.Properties.Items.Count - 1
                            If ActivityTypeComboBoxEdit.Properties.Items(i).ToString.Trim.ToUpper = AppointmentObject.ActivityTypeName.Trim.ToUpper Then
                                ActivityTypeComboBoxEdit.SelectedIndex = i
                                Exit For
                            End If
                        Next
                        StatusComboBoxEdit.SelectedIndex = AppointmentObject.StatusId - 1
                        StartDateDateEdit.EditValue = AppointmentObject.StartDate
                        ' Only hour and minute matter here; the date part comes from Now but is
                        ' ignored at save time, where the date is read from StartDateDateEdit.
                        StartTimeTimeEdit.EditValue = New DateTime(Now.Year, Now.Month, Now.Day, AppointmentObject.StartHour, AppointmentObject.StartMinute, 0)
                        ' HighPriority is stored as the string "1" or "0"; only "1" checks the
                        ' box, and the save writes it back with the same encoding.
                        If Not String.IsNullOrEmpty(AppointmentObject.HighPriority) AndAlso AppointmentObject.HighPriority = "1" Then
                            HighPriorityCheckEdit.Checked = True
                        End If
                        NotifyCheckEdit.EditValue = AppointmentObject.Notify
                        Help1ButtonEdit.EditValue = AppointmentObject.Help1
                        Help1ButtonEdit.Tag = AppointmentObject.HelpId1
                        Help2LookUpEdit.EditValue = AppointmentObject.HelpId2
                        Help3LookUpEdit.EditValue = AppointmentObject.HelpId3
                        CommentMemoEdit.Text = AppointmentObject.Comment
                        CreationDateDateEdit.EditValue = AppointmentObject.CreationDate
                        EstimatedDateDateEdit.EditValue = AppointmentObject.EstimatedDate
                        ReprogDateDateEdit.EditValue = AppointmentObject.ReprogDate
                        EndDateDateEdit.EditValue = AppointmentObject.EndDate
                        AssignedToTextEdit.Text = AppointmentObject.AssignedUser
                        SupervisorTextEdit.Text = AppointmentObject.Supervisor
                        ' Warning threshold example: StartDate on day 10 with AnticipationDays 3
                        ' gives NoNotifyDate on day 7; from that moment on, a status at index 0 or
                        ' 1 shows the delayed label.
                        Dim AnticipationDays As Integer = 0
                        If ScheduleUserConfigInfo IsNot Nothing Then
                            AnticipationDays = ScheduleUserConfigInfo.AnticipationDays
                        End If
                        Dim NoNotifyDate = DateAdd(DateInterval.Day, AnticipationDays * (-1), AppointmentObject.StartDate)
                        If Now >= NoNotifyDate Then
                            If StatusComboBoxEdit.SelectedIndex < 2 Then '* Esta programado o en curso.
                                DelayedActivityLabelControl.Visible = True
                            End If
                        End If

                        ' Must run after StatusComboBoxEdit is set above, because it reads the
                        ' selected index to decide whether editing is locked.
                        VerifyCurrentStatusOptions()
                    End If

                Catch ex As Exception
                    ' Any load error is shown with the handler name; the form stays open with
                    ' whatever was loaded up to that point.
                    MessageBox.Show($"AppointmentEditForm_Activated: {ex.Message}")
                Finally
                    SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                    ' Re-enabling events in Finally keeps the handlers working after an error or
                    ' after the early Return for a missing book.
                    Me.bEnableEvents = True
                End Try
            End If 'If Me.bEnableEvents Then
        End If 'If Me.bStart Then
    End Sub


    ''' <summary>
    ''' Save path: validate, copy controls into AppointmentObject, store it, try notification and
    ''' email independently, report, run the follow-up check, then close only when the store
    ''' returned a positive id.
    ''' </summary>
    Private Sub SaveBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        If Me.bEnableEvents Then
            Try
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                ' Validation shows its own message and focus; on False nothing is changed and the
                ' form stays open.
                If CurrentConfigurationIsValid() Then
                    With AppointmentObject
                        .ActivityTypeName = ActivityTypeComboBoxEdit.Text
                        ' The cast is safe here only because validation required a selected
                        ' executive; the same item supplies BossId for the supervisor lookup
                        ' below.
                        .AssignedUser = DirectCast(ExecutiveComboBoxEdit.SelectedItem, WinForms.ABCP.UserTreeInfo).Login
                        .Comment = CommentMemoEdit.Text
                        .Help1 = Help1ButtonEdit.Text
                        ' Help ids are overwritten only when the control holds a value, so an id
                        ' already on the object is kept when the control is empty.
                        If Help1ButtonEdit.Tag IsNot Nothing Then
                            .HelpId1 = Help1ButtonEdit.Tag
                        End If
                        .Help2 = Help2LookUpEdit.Text
                        If Help2LookUpEdit.EditValue IsNot Nothing Then
                            .HelpId2 = Help2LookUpEdit.EditValue
                        End If
                        .Help3 = Help3LookUpEdit.Text
                        If Help3LookUpEdit.EditValue IsNot Nothing Then
                            .HelpId3 = Help3LookUpEdit.EditValue
                        End If
                        .HighPriority = IIf(HighPriorityCheckEdit.Checked, "1", "0")
                        .Notify = NotifyCheckEdit.EditValue
                        ' Combines the date from the date editor with hour and minute from the
                        ' time editor, seconds zero; StartHour and StartMinute repeat the same
                        ' time separately.
                        .StartDate = New Date(StartDateDateEdit.DateTime.Year, StartDateDateEdit.DateTime.Month, StartDateDateEdit.DateTime.Day, StartTimeTimeEdit.Time.Hour, StartTimeTimeEdit.Time.Minute, 0)
                        .StartHour = CDate(StartTimeTimeEdit.EditValue).Hour
                        .StartMinute = CDate(StartTimeTimeEdit.EditValue).Minute
                        ' A status at index 2 is stored as StatusId 3, matching the minus-one
                        ' mapping used on load.
                        .StatusId = StatusComboBoxEdit.SelectedIndex + 1 '* El combo de estatus tiene el mismo orden que las constantes de estatus.

                        ' Supervisor example: the selected executive has BossId 5, the filter "id
                        ' = 5" finds that user and its login is stored; with no match the
                        ' executive's own login becomes the supervisor.
                        Dim SupervisorDR As DataRow() = dtUsers.Select($"id = {DirectCast(ExecutiveComboBoxEdit.SelectedItem, WinForms.ABCP.UserTreeInfo).BossId}", "", DataViewRowState.CurrentRows)
                        If SupervisorDR IsNot Nothing AndAlso SupervisorDR.Length > 0 Then
                            .Supervisor = SupervisorDR(0)("login").ToString.Trim
                        Else
                            .Supervisor = DirectCast(ExecutiveComboBoxEdit.SelectedItem, WinForms.ABCP.UserTreeInfo).Login
                        End If


                    End With
                    ' The appointment is stored before any notification, so a later notification
                    ' or email failure never undoes the save.
                    Dim Id As Integer = ScheduleAppointmentBAL.Save(AppointmentObject)
                    Dim Msg As String = "Actividad calendarizada correctamente."
                    Dim NotifyBAL As New CoreFoundation.ABCP.BusinessLayer.CLS_User
                    ' The assigned user's record and the client configuration are read once and
                    ' shared by both notification calls below.
                    Dim NotifyUserInfo = NotifyBAL.GetEntityObject(AppointmentObject.AssignedUser)
                    Dim Welraviaconfig = New CoreFoundation.Welravia.BusinessLayer.CLS_ClientConfiguration().GetConfig
                    ' Each notification step has its own Try so one failure neither stops the
                    ' other nor aborts the save; the error text is appended to the final message
                    ' instead.
                    Try
                        ScheduleAppointmentBAL.NotifyActivity(AppointmentObject, NotifyUserInfo, Welraviaconfig)
                    Catch ex As Exception
                        Msg &= $" Sin embargo, al intentar notificar la actividad marcó un error.{vbNewLine}{ex.Message} "
                    End Try
                    Try
                        ScheduleAppointmentBAL.SendActivityByEmail(AppointmentObject, NotifyUserInfo, Welraviaconfig)
                    Catch ex As Exception
                        Msg &= $" Al intentar enviar la actividad por correo electrónico marcó error.{vbNewLine}{ex.Message} "
                    End Try
                    ' Shown whatever id Save returned, with any notification errors appended to
                    ' it.
                    MessageBox.Show(Msg, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    '* Verificar si se debe dar seguimiento a esta actividad.
                    Schedule.VerificaSeguimientoAlTerminar(ScheduleConfigurationList, ScheduleBarEditItem.EditValue, AppointmentObject)



                    ' When Save returns zero or less the form stays open and DialogResult is left
                    ' unchanged.
                    If Id > 0 Then
                        Me.DialogResult = DialogResult.OK
                        Me.Close()
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show($"SaveBarButtonItem_ItemClick: {ex.Message}")
            Finally
                Me.Cursor = Cursors.Default
                Me.bEnableEvents = True
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Keeps the business layer's ScheduleConfigInfo in step with the selected schedule; the
    ''' Nothing check covers changes raised during InitializeComponent, before the constructor
    ''' creates the object.
    ''' </summary>
    Private Sub ScheduleBarEditItem_EditValueChanged(sender As Object, e As EventArgs) Handles ScheduleBarEditItem.EditValueChanged
        If (Not ScheduleAppointmentBAL Is Nothing) Then
            ScheduleAppointmentBAL.ScheduleConfigInfo = DirectCast(ScheduleBarEditItem.EditValue, CLS_ScheduleConfigInfo)
        End If
    End Sub

    ''' <summary>
    ''' Opens the first help only when the selected schedule itself defines Help1Id; a help found
    ''' only through the book template is not opened by this handler.
    ''' </summary>
    Private Sub Help1ButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Help1ButtonEdit.ButtonClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Try
                SetProgramMessage("Abriendo la ayuda...")
                Dim ScheduleConfiguration As CLS_ScheduleConfigInfo = ScheduleBarEditItem.EditValue
                If Not ScheduleConfiguration Is Nothing AndAlso ScheduleConfiguration.Help1Id > 0 Then
                    PerformHelp(sender, ScheduleConfiguration.Help1Id)
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                Me.bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same behaviour as the button click, triggered by double-clicking the editor.
    ''' </summary>
    Private Sub Help1ButtonEdit_DoubleClick(sender As Object, e As EventArgs) Handles Help1ButtonEdit.DoubleClick
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Try
                SetProgramMessage("Abriendo la ayuda...")
                Dim ScheduleConfiguration As CLS_ScheduleConfigInfo = ScheduleBarEditItem.EditValue
                If Not ScheduleConfiguration Is Nothing AndAlso ScheduleConfiguration.Help1Id > 0 Then
                    PerformHelp(sender, ScheduleConfiguration.Help1Id)
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                Me.bEnableEvents = True
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Shows the F4 hint while the editor has focus; Leave clears it again.
    ''' </summary>
    Private Sub Help1ButtonEdit_Enter(sender As Object, e As EventArgs) Handles Help1ButtonEdit.Enter
        SetProgramMessage("<F4> Para desplegar la ayuda.")
    End Sub

    ''' <summary>
    ''' Every key press passes through the event guard, but only F4 opens the help.
    ''' </summary>
    Private Sub Help1ButtonEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles Help1ButtonEdit.KeyDown
        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Try
                SetProgramMessage("Abriendo la ayuda...")
                Dim ScheduleConfiguration As CLS_ScheduleConfigInfo = ScheduleBarEditItem.EditValue
                If Not ScheduleConfiguration Is Nothing AndAlso ScheduleConfiguration.Help1Id > 0 Then
                    If e.KeyCode = Keys.F4 Then
                        PerformHelp(sender, ScheduleConfiguration.Help1Id)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                Me.bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub Help1ButtonEdit_Leave(sender As Object, e As EventArgs) Handles Help1ButtonEdit.Leave
        SetProgramMessage("")
    End Sub

    ''' <summary>
    ''' Lookup-combo overload: resolves the help id for a field name ("ayuda1" to "ayuda3") from the
    ''' selected schedule, then from the book template's field of that name, and loads the combo
    ''' when an id is found.
    ''' </summary>
    Private Sub GetHelpRelationalConfiguration(Sender As DevExpress.XtraEditors.LookUpEdit, HelpLabelControl As DevExpress.XtraLayout.LayoutControlItem, FieldName As String, HelpAnswer As Integer)
        Try
            Dim ScheduleConfiguration As CLS_ScheduleConfigInfo = ScheduleBarEditItem.EditValue
            Dim HelpId As Integer
            ' With no selected schedule or no field name HelpId stays zero, which sends the search
            ' straight to the book template.
            If Not FieldName Is Nothing AndAlso Not ScheduleConfiguration Is Nothing Then
                Select Case FieldName
                    Case "ayuda1"
                        HelpId = ScheduleConfiguration.Help1Id
                    Case "ayuda2"
                        HelpId = ScheduleConfiguration.Help2Id
                    Case "ayuda3"
                        HelpId = ScheduleConfiguration.Help3Id
                End Select
            End If
            ' A positive id from the schedule configuration wins; the template is consulted only
            ' when it is zero or less.
            If HelpId > 0 Then
                LoadHelpCombo(Sender, HelpLabelControl, HelpId, HelpAnswer)
            Else
                '* No encontró la ayuda en la configuración de la agenda... debe buscar en el template del book.
                If ScheduleBookConfiguration.TemplateId > 0 Then '* Encontró el template... ahora busca la configuracion de la ayuda.
                    ' Searches the book's template fields by name and template id; only the first
                    ' matching field's HelpId is used.
                    Dim FieldsBAL As New CLS_Template_Fields
                    FieldsBAL.FieldName = FieldName
                    FieldsBAL.TemplateId = ScheduleBookConfiguration.TemplateId
                    Dim FieldsBC As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection = CLS_Template_Fields.FindBy(FieldsBAL)
                    If Not FieldsBC Is Nothing AndAlso FieldsBC.Count > 0 Then
                        HelpId = FieldsBC.Item(0).HelpId
                        If HelpId <= 0 Then
                            '* No fue necesario tener helps configuradas a nivel template, tratar de buscarlas a nivel book.
                            Select Case FieldName
                                Case "Ayuda1"
                                    HelpId = ScheduleConfiguration.Help1Id
                                Case "Ayuda2"
                                    HelpId = ScheduleConfiguration.Help2Id
                                Case "Ayuda3"
                                    HelpId = ScheduleConfiguration.Help3Id
                            End Select

                        End If
                        ' Called even when the resolved id is still zero; LoadHelpCombo then does
                        ' nothing and the control stays as designed.
                        LoadHelpCombo(Sender, HelpLabelControl, HelpId, HelpAnswer)
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show($"GetHelpRelationalConfiguration: {ex.Message}")
        End Try

    End Sub

    ''' <summary>
    ''' ButtonEdit overload with the same resolution order as the lookup version; it also carries
    ''' the help's display text so it can be shown without loading the whole table.
    ''' </summary>
    Private Sub GetHelpRelationalConfiguration(Sender As DevExpress.XtraEditors.ButtonEdit, HelpLabelControl As DevExpress.XtraLayout.LayoutControlItem, FieldName As String, HelpAnswer As Integer, HelpText As String)
        Try
            Dim ScheduleConfiguration As CLS_ScheduleConfigInfo = ScheduleBarEditItem.EditValue
            Dim HelpId As Integer
            If Not FieldName Is Nothing AndAlso Not ScheduleConfiguration Is Nothing Then
                Select Case FieldName
                    Case "ayuda1"
                        HelpId = ScheduleConfiguration.Help1Id
                    Case "ayuda2"
                        HelpId = ScheduleConfiguration.Help2Id
                    Case "ayuda3"
                        HelpId = ScheduleConfiguration.Help3Id
                End Select
            End If
            If HelpId > 0 Then
                ' Errors anywhere in the resolution are shown with the method name and do not stop
                ' the rest of the form load.
                LoadHelpButtonEdit(Sender, HelpLabelControl, HelpId, HelpAnswer, HelpText)
            Else
                '* No encontró la ayuda en la configuración de la agenda... debe buscar en el template del book.
                If ScheduleBookConfiguration.TemplateId > 0 Then '* Encontró el template... ahora busca la configuracion de la ayuda.
                    Dim FieldsBAL As New CLS_Template_Fields
                    FieldsBAL.FieldName = FieldName
                    FieldsBAL.TemplateId = ScheduleBookConfiguration.TemplateId
                    Dim FieldsBC As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection = CLS_Template_Fields.FindBy(FieldsBAL)
                    If Not FieldsBC Is Nothing AndAlso FieldsBC.Count > 0 Then
                        HelpId = FieldsBC.Item(0).HelpId
                        If HelpId <= 0 Then
                            '* No fue necesario tener helps configuradas a nivel template, tratar de buscarlas a nivel book.
                            Select Case FieldName
                                Case "Ayuda1"
                                    HelpId = ScheduleConfiguration.Help1Id
                                Case "Ayuda2"
                                    HelpId = ScheduleConfiguration.Help2Id
                                Case "Ayuda3"
                                    HelpId = ScheduleConfiguration.Help3Id
                            End Select

                        End If
                        LoadHelpButtonEdit(Sender, HelpLabelControl, HelpId, HelpAnswer, HelpText)
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show($"GetHelpRelationalConfiguration: {ex.Message}")
        End Try

    End Sub

    ''' <summary>
    ''' Binds the lookup to the full help table, showing Field1 and storing NUM_DOC as EditValue, so
    ''' the saved HelpId2 or HelpId3 is a help record number.
    ''' </summary>
    Private Sub LoadHelpCombo(Sender As DevExpress.XtraEditors.LookUpEdit, HelpLabelControl As DevExpress.XtraLayout.LayoutControlItem, HelpId As Integer, HelpAnswer As Object)
        If HelpId > 0 Then
            Dim HelpBAL As New CLS_HELP() '* Bussines Access Layer
            Dim HelpInfo As CLS_TabEstInfo = HelpBAL.GetHelp(HelpId)
            ' A help id that returns no record (Id zero or less) leaves the editor, its label and
            ' the help group untouched.
            If HelpInfo.Id > 0 Then
                With Sender.Properties
                    ' The empty string filter requests every row of the help table.
                    .DataSource = HelpBAL.GetHelpTable(HelpInfo, "")
                    .DisplayMember = HelpInfo.Field1.Trim.ToUpper
                    ' Column names are upper-cased, so the help table is expected to expose them
                    ' in that form; Field1 is always a column and Field2 to Field5 are added only
                    ' when non-empty, up to five columns.
                    .ValueMember = "NUM_DOC"
                    .NullText = $"[Seleccione {HelpInfo.Header1}]"
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(HelpInfo.Field1.Trim.ToUpper, HelpInfo.Header1))
                    If Not String.IsNullOrEmpty(HelpInfo.Field2) Then
                        .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(HelpInfo.Field2.Trim.ToUpper, HelpInfo.Header2))
                    End If
                    If Not String.IsNullOrEmpty(HelpInfo.Field3) Then
                        .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(HelpInfo.Field3.Trim.ToUpper, HelpInfo.Header3))
                    End If
                    If Not String.IsNullOrEmpty(HelpInfo.Field4) Then
                        .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(HelpInfo.Field4.Trim.ToUpper, HelpInfo.Header4))
                    End If
                    If Not String.IsNullOrEmpty(HelpInfo.Field5) Then
                        .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(HelpInfo.Field5.Trim.ToUpper, HelpInfo.Header5))
                    End If
                    .BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
                End With
                ' A preset answer is selected only when positive; otherwise NullText prompts the
                ' user to choose.
                If HelpAnswer > 0 Then
                    Sender.EditValue = HelpAnswer
                End If
                Sender.Visible = True
                HelpLabelControl.Text = $"{HelpInfo.Header1}:"
                HelpLabelControl.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                HelpAssignationGroupControl.Visible = True
                ' Lets pending window messages run so the newly shown help controls are laid out
                ' before loading continues.
                Application.DoEvents()
            End If
        End If

    End Sub


    ''' <summary>
    ''' The id lives in Tag and the text in EditValue; the save reads Tag for HelpId1 and Text for
    ''' Help1.
    ''' </summary>
    Private Sub LoadHelpButtonEdit(Sender As DevExpress.XtraEditors.ButtonEdit, HelpLabelControl As DevExpress.XtraLayout.LayoutControlItem, HelpId As Integer, HelpAnswer As Object, HelpText As String)
        If HelpId > 0 Then
            Dim HelpBAL As New CLS_HELP() '* Bussines Access Layer
            Dim HelpInfo As CLS_TabEstInfo = HelpBAL.GetHelp(HelpId)
            If HelpInfo.Id > 0 Then
                If HelpAnswer > 0 Then
                    Sender.Tag = HelpAnswer
                End If
                ' When no text was passed, the row whose num_doc equals the answer supplies Field1
                ' as the text; with an answer of zero the filter is "num_doc = 0".
                If String.IsNullOrEmpty(HelpText) Then
                    '* Si no trajo datos, busca la ayuda.
                    Dim dt As DataTable = HelpBAL.GetHelpTable(HelpInfo, $"num_doc = {HelpAnswer}")

                    If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                        HelpText = dt.Rows(0).Item(HelpInfo.Field1).ToString.Trim
                    End If
                End If
                ' Sets the editor text even when it is empty or Nothing, replacing any earlier
                ' value.
                Sender.EditValue = HelpText
                Sender.Visible = True
                HelpLabelControl.Text = $"{HelpInfo.Header1}:"
                HelpLabelControl.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                HelpAssignationGroupControl.Visible = True
                Application.DoEvents()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Checks executive, activity type, status, start date for new activities, the three helps and
    ''' the comment, in that order; the first failure shows a message, focuses that control and
    ''' returns False.
    ''' </summary>
    Private Function CurrentConfigurationIsValid() As Boolean
        Try
            '* Validar que se haya asignado a un ejecutivo.
            If ExecutiveComboBoxEdit.SelectedIndex < 0 Then
                MessageBox.Show("Es necesario que seleccione un ejecutivo para esta cita.")
                ExecutiveComboBoxEdit.Focus()
                Return False
            End If
            '* Validar que se haya indicado un tipo de actividad.
            If ActivityTypeComboBoxEdit.SelectedIndex < 0 Then
                MessageBox.Show("Es necesario que seleccione un tipo de actividad.")
                ActivityTypeComboBoxEdit.Focus()
                Return False
            End If
            '* Validar que se haya indicado un estatus.
            If StatusComboBoxEdit.SelectedIndex < 0 Then
                MessageBox.Show("Es necesario que indique el estatus de la actividad.")
                StatusComboBoxEdit.Focus()
                Return False
            End If
            '* Validar que se haya indicado un fecha y hora de inicio correcta.
            If AppointmentObject.Id = 0 Then
                ' Only new activities are checked, and against midnight today, so any time today
                ' passes while yesterday is rejected; edited activities may keep past dates.
                If StartDateDateEdit.EditValue < New DateTime(Now.Year, Now.Month, Now.Day, 0, 0, 0) Then
                    MessageBox.Show("La fecha de inicio de la actividad debe ser a futuro.")
                    StartDateDateEdit.Focus()
                    Return False
                End If
            End If
            '* Validar si se selecciono alguna opcion en las Ayudas.
            If Help1ButtonEdit.Visible Then
                ' A visible Help1 needs a Tag holding a selected id; an edited activity loads
                ' its stored id there, which is 0 when none was related. Text alone is not enough.
                If Help1ButtonEdit.Tag Is Nothing OrElse Help1ButtonEdit.Tag.Equals(0) Then
                    MessageBox.Show("Es necesario que esta actividad esté relacionada.")
                    Help1ButtonEdit.Focus()
                    Return False
                End If
            End If
            ' The IsRequired flags check EditValue even when the control is hidden, so a required
            ' help that was never loaded blocks saving.
            If Help1IsRequired Then
                If Help1ButtonEdit.EditValue Is Nothing Then
                    MessageBox.Show("Es necesario que esta actividad esté relacionada.")
                    Help1ButtonEdit.Focus()
                    Return False
                End If
            End If
            ' A visible lookup with nothing chosen has EditValue Nothing and blocks the save.
            If Help2LookUpEdit.Visible Then
                If Help2LookUpEdit.EditValue Is Nothing Then
                    MessageBox.Show("Es necesario que esta actividad esté relacionada.")
                    Help2LookUpEdit.Focus()
                    Return False
                End If
            End If
            If Help2IsRequired Then
                If Help2LookUpEdit.EditValue Is Nothing Then
                    MessageBox.Show("Es necesario que esta actividad esté relacionada.")
                    Help2LookUpEdit.Focus()
                    Return False
                End If
            End If
            If Help3LookUpEdit.Visible Then
                If Help3LookUpEdit.EditValue Is Nothing Then
                    MessageBox.Show("Es necesario que esta actividad esté relacionada.")
                    Help3LookUpEdit.Focus()
                    Return False
                End If
            End If
            If Help3IsRequired Then
                If Help3LookUpEdit.EditValue Is Nothing Then
                    MessageBox.Show("Es necesario que esta actividad esté relacionada.")
                    Help3LookUpEdit.Focus()
                    Return False
                End If
            End If

            '* Validar que se haya indicado un comentario.
            If String.IsNullOrEmpty(CommentMemoEdit.Text) Then
                MessageBox.Show("Debe indicar un comentario para esta actividad.")
                CommentMemoEdit.Focus()
                Return False
            End If

            '* Retornar True en caso de se haya hecho una validación exitosa.
            Return True
        Catch ex As Exception
            ' After the message the function ends without a Return, so an exception during
            ' validation yields False and the save is skipped.
            MessageBox.Show($"CurrentConfigurationIsValid: {ex.Message}")
        End Try

    End Function

    ''' <summary>
    ''' Locks the form for finished or cancelled activities; it is called only in edit mode after
    ''' the status is set.
    ''' </summary>
    Private Sub VerifyCurrentStatusOptions()
        Try
            Select Case StatusComboBoxEdit.SelectedIndex
                ' Combo indices 2 and 3 are StatusId 3 and 4 under the plus-one mapping used when
                ' saving.
                Case 2, 3 '* 3=>Terminada, 4=>Cancelada.
                    DisableAllControls()

            End Select

        Catch ex As Exception
            MessageBox.Show($"VerifyCurrentStatusOptions: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Makes every editable control read-only and disables Save, so a locked activity can be viewed
    ''' but not stored again.
    ''' </summary>
    Private Sub DisableAllControls()
        Try
            ExecutiveComboBoxEdit.Properties.ReadOnly = True
            ActivityTypeComboBoxEdit.Properties.ReadOnly = True
            StatusComboBoxEdit.Properties.ReadOnly = True
            StartDateDateEdit.Properties.ReadOnly = True
            StartTimeTimeEdit.Properties.ReadOnly = True
            HighPriorityCheckEdit.Properties.ReadOnly = True
            NotifyCheckEdit.Properties.ReadOnly = True
            Help1ButtonEdit.Properties.ReadOnly = True
            Help2LookUpEdit.Properties.ReadOnly = True
            Help3LookUpEdit.Properties.ReadOnly = True
            CommentMemoEdit.Properties.ReadOnly = True
            SaveBarButtonItem.Enabled = False
        Catch ex As Exception
            MessageBox.Show($"AppoinmentEditForm: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the help definition for the id and hands it, with the calling editor as sender, to
    ''' CLS_PERFORMHELP, which opens the help for that editor.
    ''' </summary>
    Private Sub PerformHelp(sender As Object, HelpId As Integer)
        Dim HelpBAL As New CLS_HELP() '* Bussines Access Layer
        Dim HelpInfo As CLS_TabEstInfo = HelpBAL.GetHelp(HelpId)
        ' The help id must be positive; every caller in this form checks Help1Id > 0 before
        ' calling.
        Dim xHelp As New WinForms.eBook.CLS_PERFORMHELP(sender, HelpInfo, False, "", 0)
        xHelp.PerformHelp()
    End Sub

End Class
End Namespace
