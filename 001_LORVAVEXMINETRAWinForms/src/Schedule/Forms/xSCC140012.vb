' Edits one scheduler appointment in a dialog, including three optional reference "help" fields
' whose lookups come from the schedule configuration of the appointment's resource or from its
' book template. The caller creates the form with the scheduler, the appointment and a flag, and
' must set ScheduleConfigurationList before the form loads, since every configuration lookup
' searches that list. Load copies the appointment into the editors, resolves and shows the help
' fields, evens out their widths and may lock the form by status. Save validates the editors,
' writes them back inside BeginUpdate/EndUpdate, adds a new appointment to storage and closes with
' OK.
Imports DevExpress.XtraScheduler
Imports LORVAVEX.MINETRA.WinForms.Components
Imports LORVAVEX.MINETRA.WinForms.ABCP
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks

Namespace Schedule.Forms
Public Class xSCC140012
    ''' <summary>
    ''' Book record loaded from the resource configuration's BookId; its TemplateId is the fallback
    ''' source for help ids when the resource configuration has none.
    ''' </summary>
    Private ScheduleBookConfiguration As CLS_BookInfo
    Private ScheduleAppointmentBAL As CLS_ScheduleAppointment
    Private ScheduleConfigInfo As CLS_ScheduleConfigInfo
    Private Scheduler As SchedulerControl
    ''' <summary>
    ''' The appointment being edited; Save writes straight into this object, so for an existing
    ''' appointment the changes land on the stored instance.
    ''' </summary>
    Public CurrentAppointment As Appointment
    Private OpenRecurrenceForm As Boolean
    Private HelpLocationX As New List(Of Integer)
    ''' <summary>
    ''' Captured once in the constructor, before any Add, so it keeps its value for the whole life
    ''' of the form even after Save adds the appointment.
    ''' </summary>
    Private IsNew As Boolean
    Public Property ScheduleUserConfigInfo As CLS_ScheduleUserConfigurationInfo
    ''' <summary>
    ''' Must be assigned by the caller before Load; GetScheduleConfig searches it by resource id,
    ''' and a missing list fails there as a wrapped exception.
    ''' </summary>
    Public Property ScheduleConfigurationList As List(Of CLS_ScheduleConfigInfo)
    ''' <summary>
    ''' Selected record ids for the three help fields, seeded from the appointment's CF_HelpId
    ''' custom fields on load and passed on to the help loaders.
    ''' </summary>
    Public Property Help1Answer As Integer
    Public Property Help2Answer As Integer
    Public Property Help3Answer As Integer
    ''' <summary>
    ''' Extra requirement flags checked in CurrentConfigurationIsValid on top of the
    ''' visibility-based checks; they are only read here, so the caller sets them.
    ''' </summary>
    Public Property Help1IsRequired As Boolean
    Public Property Help2IsRequired As Boolean
    Public Property Help3IsRequired As Boolean
    Public Property [ReadOnly] As Boolean

    ''' <summary>
    ''' Binds the label, resource and status editors to the scheduler's storage so their item lists
    ''' come from it, and decides IsNew by asking the storage whether the appointment is already in
    ''' its collection.
    ''' </summary>
    Public Sub New(Scheduler As SchedulerControl, CurrentAppointment As DevExpress.XtraScheduler.Appointment, OpenRecurrenceForm As Boolean)

        ' La llamada a InitializeComponent() es requerida por el Diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.Scheduler = Scheduler
        Me.CurrentAppointment = CurrentAppointment
        Me.OpenRecurrenceForm = OpenRecurrenceForm
        Me.AppointmentLabelEdit1.Storage = Scheduler.Storage
        Me.AppointmentResourceEdit1.Storage = Scheduler.Storage
        Me.AppointmentStatusEdit1.Storage = Scheduler.Storage
        IsNew = Me.Scheduler.Storage.Appointments.IsNewAppointment(Me.CurrentAppointment)
    End Sub
    ''' <summary>
    ''' Fills the editors from CurrentAppointment. The book lookup must succeed first: if it returns
    ''' an Id of zero or less the form reports it and closes before any editor is filled. Any
    ''' exception is shown as a warning and the form stays open with whatever was loaded so far.
    ''' </summary>
    Private Sub xSCC140012_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Me.FormNameBarStaticItem.Caption = Me.Name
            ScheduleAppointmentBAL = New CLS_ScheduleAppointment
            ScheduleConfigInfo = GetScheduleConfig(Me.CurrentAppointment.ResourceId)
            Me.ScheduleBookConfiguration = (New CLS_Book()).GetBook(Me.ScheduleConfigInfo.BookId)
            If ScheduleBookConfiguration.Id <= 0 Then
                MessageBox.Show("No pude obtener la configuración del book de la agenda.")
                Me.Close()
                Return
            End If
            'Carga la pantalla
            Me.SubjectTextEdit.Text = Me.CurrentAppointment.Subject
            Me.LocationTextEdit.Text = Me.CurrentAppointment.Location
            Me.AppointmentLabelEdit1.SelectedIndex = CInt(Me.CurrentAppointment.LabelKey)
            Me.CommentMemoEdit.Text = Me.CurrentAppointment.Description
            Me.AllDayCheckEdit.Checked = Me.CurrentAppointment.AllDay
            ' The date and time parts go to separate editors; round-tripping through the short
            ' date string drops the time, so the date editor holds midnight of the start day and
            ' the time editor holds the start time.
            Me.StartDateEdit.DateTime = CDate(Me.CurrentAppointment.Start.ToShortDateString)
            Me.StartTimeEdit.Time = Me.CurrentAppointment.Start
            Me.EndDateEdit.DateTime = CDate(Me.CurrentAppointment.End.ToShortDateString)
            Me.EndTimeEdit.Time = Me.CurrentAppointment.End
            Me.AppointmentResourceEdit1.ResourceId = Me.CurrentAppointment.ResourceId
            ' The status is looked up by StatusKey in the storage and selected by its display
            ' name, so the status editor must list an item with the same DisplayName.
            Dim CurrentStatus As AppointmentStatus = DirectCast(Me.Scheduler.DataStorage.Appointments.Statuses.GetById(Me.CurrentAppointment.StatusKey), AppointmentStatus)
            Me.AppointmentStatusEdit1.SelectItemByDescription(CurrentStatus.DisplayName)
            Me.ReminderCheckEdit.Checked = Me.CurrentAppointment.HasReminder
            Me.DurationEdit1.Enabled = Me.ReminderCheckEdit.Checked
            ' Index 3 is the default reminder choice; when the appointment already has a reminder,
            ' the next line replaces it with the reminder's TimeBeforeStart value.
            Me.DurationEdit1.SelectedIndex = 3
            If CurrentAppointment.Reminder IsNot Nothing Then Me.DurationEdit1.SelectedItem = CurrentAppointment.Reminder.TimeBeforeStart
            ' The help ids are stored as custom fields; CInt turns an empty field into 0, which
            ' the checks below treat as "no answer".
            Dim Help1Id As Integer = CInt(Me.CurrentAppointment.CustomFields("CF_HelpId1"))
            Dim Help2Id As Integer = CInt(Me.CurrentAppointment.CustomFields("CF_HelpId2"))
            Dim Help3Id As Integer = CInt(Me.CurrentAppointment.CustomFields("CF_HelpId3"))
            ' New appointments keep the editor's designer default for Notify; only existing ones
            ' read CF_Notify back.
            If Not IsNew Then Me.NotifyCheckEdit.Checked = CBool(Me.CurrentAppointment.CustomFields("CF_Notify"))
            Me.HighPriorityCheckEdit.Checked = CBool(Me.CurrentAppointment.CustomFields("CF_HighPriority"))
            Me.Help1ButtonEdit.EditValue = Me.CurrentAppointment.CustomFields("CF_Help1Value")
            ' Help1 keeps its selected record id in Tag and shows text in EditValue, while the
            ' Help2 and Help3 lookups keep the id directly in EditValue.
            Me.Help1ButtonEdit.Tag = Help1Id
            Me.Help2LookUpEdit.EditValue = Help2Id
            Me.Help3LookUpEdit.EditValue = Help3Id
            If Help1Id > 0 Then Me.Help1Answer = Help1Id
            If Help2Id > 0 Then Me.Help2Answer = Help2Id
            If Help3Id > 0 Then Me.Help3Answer = Help3Id
            ' Help1 passes its stored display text so the loader can skip a table lookup; the
            ' lookup overloads get no text because they display from their own data source.
            Me.GetHelpRelationalConfiguration(Me.Help1ButtonEdit, Me.Help1LayoutControlItem, "Ayuda1", Me.Help1Answer, CStr(Me.CurrentAppointment.CustomFields("CF_Help1Value")))
            Me.GetHelpRelationalConfiguration(Me.Help2LookUpEdit, Me.Help2LayoutControlItem, "Ayuda2", Me.Help2Answer)
            Me.GetHelpRelationalConfiguration(Me.Help3LookUpEdit, Me.Help3LayoutControlItem, "Ayuda3", Me.Help3Answer)
            '---- Recalcula los anchos de las ayudas disponibles
            Dim HelpCounter As Integer = 0
            Dim HelpWidth As Integer = 0
            If Me.Help1LayoutControlItem.Visible Then
                HelpCounter = HelpCounter + 1
                HelpWidth = HelpWidth + Me.Help1LayoutControlItem.Width
            End If
            If Me.Help2LayoutControlItem.Visible Then
                HelpCounter = HelpCounter + 1
                HelpWidth = HelpWidth + Me.Help2LayoutControlItem.Width
            End If
            If Me.Help3LayoutControlItem.Visible Then
                HelpCounter = HelpCounter + 1
                HelpWidth = HelpWidth + Me.Help3LayoutControlItem.Width
            End If
            If Me.Help1LayoutControlItem.Visible Then Me.Help1LayoutControlItem.Width = CInt(HelpWidth / HelpCounter)
            If Me.Help2LayoutControlItem.Visible Then Me.Help2LayoutControlItem.Width = CInt(HelpWidth / HelpCounter)
            If Me.Help3LayoutControlItem.Visible Then Me.Help3LayoutControlItem.Width = CInt(HelpWidth / HelpCounter)
            ' Runs last so a locked status overrides the editors just filled.
            VerifyCurrentStatusOptions()
        Catch ex As Exception
            MessageBox.Show($"xSCC140012_Load: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Validates, then copies the editors into the appointment inside one BeginUpdate/EndUpdate
    ''' block so the scheduler sees a single change. Any exception cancels the pending update and
    ''' shows a warning, leaving the dialog open.
    ''' </summary>
    Private Sub SaveBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        Try
            If CurrentConfigurationIsValid() Then
                ' The date comes from the date editor and the time from the time editor; seconds
                ' are kept and milliseconds are dropped.
                Dim NewStart As DateTime = New DateTime(Me.StartDateEdit.DateTime.Year, Me.StartDateEdit.DateTime.Month, Me.StartDateEdit.DateTime.Day, Me.StartTimeEdit.Time.Hour, Me.StartTimeEdit.Time.Minute, Me.StartTimeEdit.Time.Second)
                Dim NewEnd As DateTime = New DateTime(Me.EndDateEdit.DateTime.Year, Me.EndDateEdit.DateTime.Month, Me.EndDateEdit.DateTime.Day, Me.EndTimeEdit.Time.Hour, Me.EndTimeEdit.Time.Minute, Me.EndTimeEdit.Time.Second)
                ' Equal start and end pass, giving a zero-length appointment.
                If Not (NewEnd >= NewStart) Then
                    MessageBox.Show($"La fecha y hora final no puede ser anterior a la fecha y hora de inicio.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                End If
                ' Rejects a subject made only of spaces, which the untrimmed check in
                ' CurrentConfigurationIsValid lets through.
                If String.IsNullOrEmpty(Me.SubjectTextEdit.Text.Trim) Then
                    MessageBox.Show($"Debe especificar el asunto de esta actividad.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return
                End If
                Me.CurrentAppointment.BeginUpdate()
                Me.CurrentAppointment.Subject = Me.SubjectTextEdit.Text.Trim
                Me.CurrentAppointment.Location = Me.LocationTextEdit.Text.Trim
                Me.CurrentAppointment.LabelKey = Me.AppointmentLabelEdit1.SelectedIndex
                Me.CurrentAppointment.Description = Me.CommentMemoEdit.Text
                Me.CurrentAppointment.AllDay = Me.AllDayCheckEdit.Checked
                ' Start is set before Duration so the end is rebuilt from the new start. For
                ' example, 09:30 to 11:00 on the same day gives a Duration of 1:30 and End 11:00.
                Me.CurrentAppointment.Start = NewStart
                Me.CurrentAppointment.Duration = NewEnd - NewStart
                Me.CurrentAppointment.ResourceId = AppointmentResourceEdit1.ResourceId
                Dim NewStatus As AppointmentStatus = DirectCast(Me.AppointmentStatusEdit1.SelectedItem.Value, AppointmentStatus)
                Me.CurrentAppointment.StatusKey = NewStatus.Id
                Me.CurrentAppointment.HasReminder = Me.ReminderCheckEdit.Checked
                If Me.CurrentAppointment.Reminder IsNot Nothing Then
                    ' The reminder's lead time is only written when the appointment already has a
                    ' Reminder object, so setting HasReminder on the line above comes first.
                    If DurationEdit1.SelectedItem IsNot Nothing Then Me.CurrentAppointment.Reminder.TimeBeforeStart = CType(Me.DurationEdit1.SelectedItem, TimeSpan)
                End If
                ' CurrentConfigurationIsValid has already checked that a user is selected, so
                ' EditValue is expected to hold a UserTreeInfo here.
                Dim SelectedUser As UserTreeInfo = CType(UserComboBoxEdit.EditValue, UserTreeInfo)
                Me.CurrentAppointment.CustomFields("CF_User") = SelectedUser.Login
                Me.CurrentAppointment.CustomFields("CF_Notify") = Me.NotifyCheckEdit.Checked
                Me.CurrentAppointment.CustomFields("CF_HighPriority") = Me.HighPriorityCheckEdit.Checked

                Me.CurrentAppointment.CustomFields("CF_Help1Value") = Me.Help1ButtonEdit.Text
                Me.CurrentAppointment.CustomFields("CF_Help2Value") = Me.Help2LookUpEdit.Text
                Me.CurrentAppointment.CustomFields("CF_Help3Value") = Me.Help3LookUpEdit.Text

                ' Each help id is written only when the editor holds one, so an empty editor
                ' leaves the stored id unchanged.
                If Help1ButtonEdit.Tag IsNot Nothing Then Me.CurrentAppointment.CustomFields("CF_HelpId1") = Help1ButtonEdit.Tag
                If Help2LookUpEdit.EditValue IsNot Nothing Then Me.CurrentAppointment.CustomFields("CF_HelpId2") = Help2LookUpEdit.EditValue
                If Help3LookUpEdit.EditValue IsNot Nothing Then Me.CurrentAppointment.CustomFields("CF_HelpId3") = Help3LookUpEdit.EditValue

                Me.CurrentAppointment.EndUpdate()
                ' Only a new appointment has to be added to storage, after EndUpdate so it enters
                ' with all its fields set; existing ones were edited in place.
                If IsNew Then Scheduler.Storage.Appointments.Add(Me.CurrentAppointment)
                ' Setting DialogResult on a form shown modally closes it and returns OK to the
                ' caller.
                Me.DialogResult = DialogResult.OK
            End If
        Catch ex As Exception
            Me.CurrentAppointment.CancelUpdate()
            MessageBox.Show($"AcceptSimpleButton_Click: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Enables the reminder lead-time editor only while the reminder box is checked.
    ''' </summary>
    Private Sub ReminderCheckEdit_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReminderCheckEdit.CheckedChanged
        Dim Reminder As DevExpress.XtraEditors.CheckEdit = TryCast(sender, DevExpress.XtraEditors.CheckEdit)
        If Reminder IsNot Nothing Then DurationEdit1.Enabled = Reminder.Checked
    End Sub
    ''' <summary>
    ''' Hides and disables both time editors for all-day appointments; Save still reads their Time
    ''' values when it builds the start and end.
    ''' </summary>
    Private Sub AllDayCheckEdit_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AllDayCheckEdit.CheckedChanged
        Dim checkEdit As DevExpress.XtraEditors.CheckEdit = TryCast(sender, DevExpress.XtraEditors.CheckEdit)
        If checkEdit IsNot Nothing Then
            StartTimeEdit.Enabled = Not checkEdit.Checked
            StartTimeEdit.Visible = Not checkEdit.Checked
            EndTimeEdit.Enabled = Not checkEdit.Checked
            EndTimeEdit.Visible = Not checkEdit.Checked
        End If
    End Sub
    ''' <summary>
    ''' The button, double-click and F4 handlers all open the Help1 lookup through PerformHelp. They
    ''' read the configuration of the resource selected now rather than the one used at load time,
    ''' and they show any exception PerformHelp rethrows.
    ''' </summary>
    Private Sub Help1ButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles Help1ButtonEdit.ButtonClick
        Try
            Dim CurrentScheduleConfigInfo As CLS_ScheduleConfigInfo = GetScheduleConfig(Me.AppointmentResourceEdit1.ResourceId)
            ' The guard and the help id both come from the configuration of the resource now
            ' shown.
            If CurrentScheduleConfigInfo IsNot Nothing AndAlso CurrentScheduleConfigInfo.Help1Id > 0 Then Call Me.PerformHelp(sender, CurrentScheduleConfigInfo.Help1Id)
        Catch ex As Exception
            MessageBox.Show($"Help1ButtonEdit_ButtonClick: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub Help1ButtonEdit_DoubleClick(sender As Object, e As EventArgs) Handles Help1ButtonEdit.DoubleClick
        Try
            Dim CurrentScheduleConfigInfo As CLS_ScheduleConfigInfo = GetScheduleConfig(Me.AppointmentResourceEdit1.ResourceId)
            If CurrentScheduleConfigInfo IsNot Nothing AndAlso CurrentScheduleConfigInfo.Help1Id > 0 Then Call Me.PerformHelp(sender, CurrentScheduleConfigInfo.Help1Id)
        Catch ex As Exception
            MessageBox.Show($"Help1ButtonEdit_DoubleClick: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub Help1ButtonEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles Help1ButtonEdit.KeyDown
        Try
            Dim CurrentScheduleConfigInfo As CLS_ScheduleConfigInfo = GetScheduleConfig(Me.AppointmentResourceEdit1.ResourceId)
            If CurrentScheduleConfigInfo IsNot Nothing AndAlso CurrentScheduleConfigInfo.Help1Id > 0 Then
                If e.KeyCode = Keys.F4 Then Call Me.PerformHelp(sender, CurrentScheduleConfigInfo.Help1Id)
            End If
        Catch ex As Exception
            MessageBox.Show($"Help1ButtonEdit_KeyDown: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Shows the F4 hint while Help1 has focus; Leave clears it.
    ''' </summary>
    Private Sub Help1ButtonEdit_Enter(sender As Object, e As EventArgs) Handles Help1ButtonEdit.Enter
        SetProgramMessage("<F4> Para desplegar la ayuda.")
    End Sub
    Private Sub Help1ButtonEdit_Leave(sender As Object, e As EventArgs) Handles Help1ButtonEdit.Leave
        SetProgramMessage(String.Empty)
    End Sub
    ''' <summary>
    ''' Returns the configuration whose Id equals the given resource id, or Nothing when none
    ''' matches, since List.Find returns the type's default. A resource id that CInt cannot convert
    ''' raises an exception that is rethrown with the method name prefixed.
    ''' </summary>
    Private Function GetScheduleConfig(ByVal Id As Object) As CLS_ScheduleConfigInfo
        Try
            Return ScheduleConfigurationList.Find(Function(Config) Config.Id = CInt(Id))
        Catch ex As Exception
            Throw New Exception($"GetScheduleConfig: {ex.Message}")
        End Try
    End Function
    ''' <summary>
    ''' Sets up a lookup-style help field. The help id comes from the resource configuration's
    ''' Help1Id, Help2Id or Help3Id, chosen by FieldName. If that id is not positive, the first book
    ''' template field with the same name supplies it, falling back to the configuration value when
    ''' the template's id is also not positive. With no usable id the editor's layout item keeps its
    ''' designed visibility. Errors are shown, not rethrown, so one bad field does not stop the
    ''' others from loading.
    ''' </summary>
    Private Sub GetHelpRelationalConfiguration(ByVal Sender As DevExpress.XtraEditors.LookUpEdit, ByVal HelpLabelControl As DevExpress.XtraLayout.LayoutControlItem, ByVal FieldName As String, ByVal HelpAnswer As Integer)
        Try
            Dim CurrentConfiguration As CLS_ScheduleConfigInfo = GetScheduleConfig(AppointmentResourceEdit1.ResourceId)
            Dim HelpId As Integer
            If FieldName IsNot Nothing AndAlso CurrentConfiguration IsNot Nothing Then
                Select Case FieldName
                    Case "Ayuda1"
                        HelpId = CurrentConfiguration.Help1Id
                    Case "Ayuda2"
                        HelpId = CurrentConfiguration.Help2Id
                    Case "Ayuda3"
                        HelpId = CurrentConfiguration.Help3Id
                End Select
            End If
            If HelpId > 0 Then
                LoadHelpCombo(Sender, HelpLabelControl, HelpId, HelpAnswer)
            Else
                If ScheduleBookConfiguration.TemplateId > 0 Then
                    Dim BookTemplateField As New CLS_Template_Fields With {.FieldName = FieldName, .TemplateId = ScheduleBookConfiguration.TemplateId}
                    ' FindBy is called with a sample object holding FieldName and TemplateId, and
                    ' only the first match is used.
                    Dim BookTemplateFieldCollection As CLS_Template_Field_Collection = CLS_Template_Fields.FindBy(BookTemplateField)
                    If BookTemplateFieldCollection IsNot Nothing AndAlso BookTemplateFieldCollection.Count > 0 Then
                        HelpId = BookTemplateFieldCollection.Item(0).HelpId
                        If HelpId <= 0 Then
                            Select Case FieldName
                                Case "Ayuda1"
                                    HelpId = CurrentConfiguration.Help1Id
                                Case "Ayuda2"
                                    HelpId = CurrentConfiguration.Help2Id
                                Case "Ayuda3"
                                    HelpId = CurrentConfiguration.Help3Id
                            End Select
                        End If
                        LoadHelpCombo(Sender, HelpLabelControl, HelpId, HelpAnswer)
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show($"GetHelpRelationalConfiguration: {ex.Message}")
        End Try
    End Sub
    ''' <summary>
    ''' Same resolution as the lookup overload, for the Help1 button editor; it also passes the text
    ''' already stored on the appointment so the loader can skip a table lookup.
    ''' </summary>
    Private Sub GetHelpRelationalConfiguration(ByVal Sender As DevExpress.XtraEditors.ButtonEdit, ByVal HelpLabelControl As DevExpress.XtraLayout.LayoutControlItem, ByVal FieldName As String, ByVal HelpAnswer As Integer, ByVal HelpText As String)
        Try
            Dim CurrentConfiguration As CLS_ScheduleConfigInfo = GetScheduleConfig(AppointmentResourceEdit1.ResourceId)
            Dim HelpId As Integer
            If FieldName IsNot Nothing AndAlso CurrentConfiguration IsNot Nothing Then
                Select Case FieldName
                    Case "Ayuda1"
                        HelpId = CurrentConfiguration.Help1Id
                    Case "Ayuda2"
                        HelpId = CurrentConfiguration.Help2Id
                    Case "Ayuda3"
                        HelpId = CurrentConfiguration.Help3Id
                End Select
            End If
            If HelpId > 0 Then
                LoadHelpButtonEdit(Sender, HelpLabelControl, HelpId, HelpAnswer, HelpText)
            Else
                If ScheduleBookConfiguration.TemplateId > 0 Then
                    Dim BookTemplateField As New CLS_Template_Fields With {.FieldName = FieldName, .TemplateId = ScheduleBookConfiguration.TemplateId}
                    Dim BookTemplateFieldCollection As CLS_Template_Field_Collection = CLS_Template_Fields.FindBy(BookTemplateField)
                    If BookTemplateFieldCollection IsNot Nothing AndAlso BookTemplateFieldCollection.Count > 0 Then
                        HelpId = BookTemplateFieldCollection.Item(0).HelpId
                        If HelpId <= 0 Then
                            Select Case FieldName
                                Case "Ayuda1"
                                    HelpId = CurrentConfiguration.Help1Id
                                Case "Ayuda2"
                                    HelpId = CurrentConfiguration.Help2Id
                                Case "Ayuda3"
                                    HelpId = CurrentConfiguration.Help3Id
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
    ''' Binds a lookup editor to the help's data table. The display column is Field1 trimmed and
    ''' upper-cased, the value column is NUM_DOC, and up to four more columns are added for Field2
    ''' to Field5 when they are set. A positive HelpAnswer preselects that record. The editor, its
    ''' layout item and the help group are then made visible, which Load relies on when it sums the
    ''' visible widths.
    ''' </summary>
    Private Sub LoadHelpCombo(ByVal Sender As DevExpress.XtraEditors.LookUpEdit, ByVal HelpLabelControl As DevExpress.XtraLayout.LayoutControlItem, ByVal HelpId As Integer, ByVal HelpAnswer As Object)
        If HelpId > 0 Then
            Dim HelpDAL = New CLS_HELP
            Dim HelpInfo As CLS_TabEstInfo = HelpDAL.GetHelp(HelpId)
            ' A help whose Id is not positive was not found, so the editor is left unbound and
            ' hidden.
            If HelpInfo.Id > 0 Then
                With Sender.Properties
                    .DataSource = HelpDAL.GetHelpTable(HelpInfo, "")
                    .DisplayMember = HelpInfo.Field1.Trim.ToUpper
                    .ValueMember = "NUM_DOC"
                    .NullText = $"[Seleccione {HelpInfo.Header1}]"
                    ' Columns are appended, so this assumes the editor starts with no columns, as
                    ' it does on a single Load.
                    .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(HelpInfo.Field1.Trim.ToUpper, HelpInfo.Header1))
                    If Not String.IsNullOrEmpty(HelpInfo.Field2) Then .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(HelpInfo.Field2.Trim.ToUpper, HelpInfo.Header2))
                    If Not String.IsNullOrEmpty(HelpInfo.Field3) Then .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(HelpInfo.Field3.Trim.ToUpper, HelpInfo.Header3))
                    If Not String.IsNullOrEmpty(HelpInfo.Field4) Then .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(HelpInfo.Field4.Trim.ToUpper, HelpInfo.Header4))
                    If Not String.IsNullOrEmpty(HelpInfo.Field5) Then .Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(HelpInfo.Field5.Trim.ToUpper, HelpInfo.Header5))
                    .BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
                End With
                If HelpAnswer > 0 Then Sender.EditValue = HelpAnswer
                Sender.Visible = True
                HelpLabelControl.Text = $"{HelpInfo.Header1}:"
                HelpLabelControl.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Me.HelpLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                ' Processes pending window messages before returning to Load.
                System.Windows.Forms.Application.DoEvents()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the Help1 button editor: Tag receives the record id and EditValue receives its display
    ''' text. When no text was stored, the row is fetched by filter, so an answer of 15 becomes
    ''' "num_doc = 15" and the row's Field1 value is shown. If no row matches, the text stays empty.
    ''' </summary>
    Private Sub LoadHelpButtonEdit(ByVal Sender As DevExpress.XtraEditors.ButtonEdit, ByVal HelpLabelControl As DevExpress.XtraLayout.LayoutControlItem, ByVal HelpId As Integer, ByVal HelpAnswer As Object, ByVal HelpText As String)
        If HelpId > 0 Then
            Dim HelpDAL = New CLS_HELP
            Dim HelpInfo As CLS_TabEstInfo = HelpDAL.GetHelp(HelpId)
            If HelpInfo.Id > 0 Then
                ' HelpAnswer arrives as Object, so this comparison is late-bound; an answer of 0
                ' leaves the Tag that Load set unchanged.
                If HelpAnswer > 0 Then Sender.Tag = HelpAnswer
                If String.IsNullOrEmpty(HelpText) Then
                    Dim dt As DataTable = HelpDAL.GetHelpTable(HelpInfo, String.Format("{0} = {1}", "num_doc", HelpAnswer))
                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then HelpText = dt.Rows(0).Item(HelpInfo.Field1).ToString.Trim
                End If
                Sender.EditValue = HelpText
                Sender.Visible = True
                HelpLabelControl.Text = $"{HelpInfo.Header1}:"
                HelpLabelControl.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Me.HelpLayoutControlGroup.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                System.Windows.Forms.Application.DoEvents()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checks the editors in a fixed order. The first failure shows a message, focuses that control
    ''' and returns False, so the user fixes one problem at a time. If an exception occurs, its
    ''' message is shown and the function ends without a Return, which yields the Boolean default
    ''' False and stops the save.
    ''' </summary>
    Private Function CurrentConfigurationIsValid() As Boolean
        Try
            'Valida el campo ejecutivo
            If UserComboBoxEdit.SelectedIndex < 0 Then
                MessageBox.Show($"Es necesario que seleccione un ejecutivo para esta cita.")
                UserComboBoxEdit.Focus()
                Return False
            End If
            If AppointmentLabelEdit1.SelectedIndex < 0 Then
                MessageBox.Show($"Es necesario que seleccione un tipo de actividad.")
                AppointmentLabelEdit1.Focus()
                Return False
            End If
            If AppointmentStatusEdit1.SelectedIndex < 0 Then
                MessageBox.Show($"Es necesario que indique el estatus de la actividad.")
                AppointmentStatusEdit1.Focus()
                Return False
            End If
            'Valida la fecha de inicio de la actividad
            If IsNew Then
                ' The cutoff is midnight today, so any time today passes. The start checked here
                ' is the date in the start editor, because the editors are copied into the
                ' appointment only after validation.
                If Me.StartDateEdit.DateTime.Date < New DateTime(Now.Year, Now.Month, Now.Day, 0, 0, 0) Then
                    MessageBox.Show($"La fecha de inicio de la actividad debe ser a futuro.")
                    StartDateEdit.Focus()
                    Return False
                End If
            End If
            'Valida el campo ayuda
            If Me.Help1ButtonEdit.Visible AndAlso (Me.Help1ButtonEdit.Tag Is Nothing OrElse Me.Help1ButtonEdit.Tag.Equals(0)) Then
                MessageBox.Show($"Es necesario que esta actividad esté relacionada.")
                Me.Help1ButtonEdit.Focus()
                Return False
            End If
            'Valida el campo ayuda requerido
            If Help1IsRequired AndAlso Me.Help1ButtonEdit.EditValue Is Nothing Then
                MessageBox.Show($"Es necesario que esta actividad esté relacionada.")
                Me.Help1ButtonEdit.Focus()
                Return False
            End If
            ' Visible Help2 and Help3 lookups must hold an EditValue; the matching IsRequired
            ' flags repeat the same test even when the editor is hidden.
            If Me.Help2LookUpEdit.Visible AndAlso Me.Help2LookUpEdit.EditValue Is Nothing Then
                MessageBox.Show($"Es necesario que esta actividad esté relacionada.")
                Me.Help2LookUpEdit.Focus()
                Return False
            End If
            If Help2IsRequired AndAlso Me.Help2LookUpEdit.EditValue Is Nothing Then
                MessageBox.Show($"Es necesario que esta actividad esté relacionada.")
                Me.Help2LookUpEdit.Focus()
                Return False
            End If
            If Me.Help3LookUpEdit.Visible AndAlso Me.Help3LookUpEdit.EditValue Is Nothing Then
                MessageBox.Show($"Es necesario que esta actividad esté relacionada.")
                Me.Help3LookUpEdit.Focus()
                Return False
            End If
            If Help3IsRequired AndAlso Me.Help3LookUpEdit.EditValue Is Nothing Then
                MessageBox.Show($"Es necesario que esta actividad esté relacionada.")
                Me.Help3LookUpEdit.Focus()
                Return False
            End If
            ' This catches only an empty subject; the trimmed check in the save handler rejects
            ' one made of spaces.
            If String.IsNullOrEmpty(Me.SubjectTextEdit.Text) Then
                MessageBox.Show($"Debe indicar el asunto para esta actividad.")
                Me.SubjectTextEdit.Focus()
                Return False
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show($"CurrentConfigurationIsValid: {ex.Message}")
        End Try
    End Function
    ''' <summary>
    ''' Status keys 3 and 4 lock the form through DisableAllControls; 1, 2 and any other key leave
    ''' it editable. It uses the stored StatusKey, so the status picked in the editor does not
    ''' change the lock until the form is reopened.
    ''' </summary>
    Private Sub VerifyCurrentStatusOptions()
        Try
            Select Case CInt(CurrentAppointment.StatusKey)
                Case 1
                    '---------------------------------------------------------------------
                    '-- Si es una actividad nueva no modifica las opciones de estatus
                    '---------------------------------------------------------------------
                Case 2
                    '---------------------------------------------------------------------
                    '-- Si es una actividad planeada no modifica las opciones de estatus
                    '---------------------------------------------------------------------
                Case 3, 4
                    DisableAllControls()
            End Select
        Catch ex As Exception
            MessageBox.Show($"VerifyCurrentStatusOptions: {ex.Message}")
        End Try
    End Sub
    ''' <summary>
    ''' Makes the editing controls read-only and disables Save, so nothing can be written back. The
    ''' help editors are not in this list, so they can still be changed on screen, but the change
    ''' cannot be saved.
    ''' </summary>
    Private Sub DisableAllControls()
        Try
            SubjectTextEdit.Properties.ReadOnly = True
            LocationTextEdit.Properties.ReadOnly = True
            AppointmentLabelEdit1.Properties.ReadOnly = True
            CommentMemoEdit.Properties.ReadOnly = True
            AllDayCheckEdit.Properties.ReadOnly = True
            StartDateEdit.Properties.ReadOnly = True
            StartTimeEdit.Properties.ReadOnly = True
            EndDateEdit.Properties.ReadOnly = True
            EndTimeEdit.Properties.ReadOnly = True
            AppointmentResourceEdit1.Properties.ReadOnly = True
            AppointmentStatusEdit1.Properties.ReadOnly = True
            ReminderCheckEdit.Properties.ReadOnly = True
            NotifyCheckEdit.Properties.ReadOnly = True
            HighPriorityCheckEdit.Properties.ReadOnly = True
            UserComboBoxEdit.Properties.ReadOnly = True
            '---- Deshabilita botones de barra
            SaveBarButtonItem.Enabled = False
        Catch ex As Exception
            MessageBox.Show($"AppoinmentEditForm: {ex.Message}")
        End Try
    End Sub
    ''' <summary>
    ''' Opens the help picker for the sending editor. The bEnableEvents flag is cleared for the
    ''' duration and restored in Finally, so a second click, double-click or F4 while the help is
    ''' open is ignored. The help opens only while the current resource configuration has a positive
    ''' Help1Id, and the picker is built from the HelpId passed in. Exceptions are rethrown with the
    ''' method name prefixed, for the calling handler to show, after Finally has cleared the status
    ''' message and reset the cursor.
    ''' </summary>
    Private Sub PerformHelp(ByVal sender As Object, ByVal HelpId As Integer)
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("Abriendo la ayuda...")
                Dim CurrentConfiguration As CLS_ScheduleConfigInfo = GetScheduleConfig(AppointmentResourceEdit1.ResourceId)
                If CurrentConfiguration IsNot Nothing AndAlso CurrentConfiguration.Help1Id > 0 Then
                    Dim HelpDAL = New CLS_HELP
                    Dim HelpInfo As CLS_TabEstInfo = HelpDAL.GetHelp(HelpId)
                    Dim Perform = New LORVAVEX.MINETRA.WinForms.eBook.CLS_PERFORMHELP(sender, HelpInfo, False, "", 0)
                    Perform.PerformHelp()
                End If
            Catch ex As Exception
                Throw New Exception($"PerformHelp: {ex.Message}")
            Finally
                SetProgramMessage(String.Empty)
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
End Class
End Namespace
