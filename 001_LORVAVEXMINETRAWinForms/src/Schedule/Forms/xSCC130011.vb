' Runs a DevExpress scheduler screen whose Load handler initializes the form through a fixed
' sequence of helper calls and then refreshes the scheduler. Double-clicking or editing an
' appointment opens an xSCC140012 dialog instead of the built-in editor, passing it the user
' configuration, the schedule configuration list and the ribbon's user choices. Every insert or
' change in the storage goes through one validation handler, which can cancel the operation and
' marks appointments whose dates moved. ScheduleFormIsLoading marks the load phase, and
' UseFormCapture is true only while the appointment dialog is open; both flags are reset in
' Finally blocks.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.Schedule.Classes
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraScheduler.UI
Imports LORVAVEX.EVRERA.GLOBAL

Namespace Schedule.Forms
Partial Public Class xSCC130011
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    Friend WithEvents ScheduleSchedulerControl As DevExpress.XtraScheduler.SchedulerControl
    Friend WithEvents SchedulerStorage1 As DevExpress.XtraScheduler.SchedulerStorage
    Friend WithEvents UserBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents UserRepositoryItemComboBox As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents TimeScaleRibbonPageGroup1 As DevExpress.XtraScheduler.UI.TimeScaleRibbonPageGroup
    Friend WithEvents LayoutRibbonPageGroup1 As DevExpress.XtraScheduler.UI.LayoutRibbonPageGroup
    Friend WithEvents SchedulerBarController1 As DevExpress.XtraScheduler.UI.SchedulerBarController
    Friend WithEvents AgendaBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemPopupContainerEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit
    Friend WithEvents RepositoryItemPopupContainerEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit
    Friend WithEvents Service11 As LORVAVEX.MINETRA.CoreFoundation.MinetraToolService.Service1
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanel1 As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents DateNavigator1 As DevExpress.XtraScheduler.DateNavigator
    Friend WithEvents hideContainerRight As DevExpress.XtraBars.Docking.AutoHideContainer
    Friend WithEvents ActividadesBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PopupContainerControl2 As DevExpress.XtraEditors.PopupContainerControl
    Friend WithEvents ResourcesCheckedListBoxControl As DevExpress.XtraScheduler.UI.ResourcesCheckedListBoxControl
    Friend WithEvents PendientesBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PersonalizeBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents SwitchToAgendaViewItem1 As DevExpress.XtraScheduler.UI.SwitchToAgendaViewItem
    Friend WithEvents SwitchToFullWeekViewItem1 As DevExpress.XtraScheduler.UI.SwitchToFullWeekViewItem
    Friend WithEvents SwitchToGanttViewItem1 As DevExpress.XtraScheduler.UI.SwitchToGanttViewItem

    Private ScheduleConfigBAL As CLS_ScheduleConfigBAL
    Private ScheduleAppointmentBAL As CLS_ScheduleAppointment
    Private ScheduleUserConfigInfo As CLS_ScheduleUserConfigurationInfo
    Private Schedule As CLS_Schedule
    ''' <summary>
    ''' Starts True and is cleared only in the Load handler's Finally block, so it becomes False
    ''' even when loading throws.
    ''' </summary>
    Private ScheduleFormIsLoading As Boolean = True
    Private OnSelectionSchedule As Boolean = False
    ''' <summary>
    ''' Set only around the modal ShowDialog call in EditAppointmentFormShowing.
    ''' </summary>
    Private UseFormCapture As Boolean = False

    Public Property UserId As Integer
    Public Property UserLogin As String

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Unlike the config and schedule objects, which are created in Load, this one exists as
        ' soon as the form is constructed.
        ScheduleAppointmentBAL = New CLS_ScheduleAppointment
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub xSCC130011_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            FormNameBarStaticItem.Caption = Me.Name
            ' The Finally block restores the default cursor, so an exception in any setup step
            ' cannot leave the wait cursor showing.
            Me.Cursor = Cursors.WaitCursor

            ScheduleConfigBAL = New CLS_ScheduleConfigBAL
            Schedule = New CLS_Schedule

            ' The helpers run strictly in this order. The first one that throws skips all later
            ' steps, and its message and stack trace are shown in a message box.
            LoadUserConfiguration()

            SetupSchedule()
            ScheduleMapping()
            LoadActivities()
            LoadStatuses()
            LoadSchedulesConfig()
            SelectDefaultSchedule()
            LoadUsers()
            LoadAppointments()
            ScheduleSchedulerControl.RefreshData()
            Dim val = SchedulerStorage1.Appointments.DataSource

        Catch ex As Exception
            MessageBox.Show(ex.Message & " " & ex.StackTrace)
        Finally
            SetProgramMessage(String.Empty)
            Cursor = Cursors.Default
            ScheduleFormIsLoading = False
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the scheduler's own appointment editor. Every exit path, including the early
    ''' return, reaches Finally, which sets e.Handled so the default form never opens.
    ''' </summary>
    Private Sub ScheduleSchedulerControl_EditAppointmentFormShowing(sender As Object, e As DevExpress.XtraScheduler.AppointmentFormEventArgs) Handles ScheduleSchedulerControl.EditAppointmentFormShowing
        Dim appointmentForm As xSCC140012 = Nothing
        Try
            ' An appointment with no schedule assigned cannot be edited. Because the Exit Sub is
            ' inside the Try block, Finally still runs, marks the event handled and resets
            ' UseFormCapture.
            If e.Appointment.ResourceId.Equals(ResourceEmpty.Id) Then
                MessageBox.Show("No se ha definido una agenda.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Dim scheduler As SchedulerControl = TryCast(sender, SchedulerControl)

            appointmentForm = New xSCC140012(scheduler, e.Appointment, e.OpenRecurrenceForm)

            With appointmentForm
                .ScheduleUserConfigInfo = ScheduleUserConfigInfo
                .ScheduleConfigurationList = ScheduleConfigurationList
                ' Copies the ribbon combo's items so the dialog offers the same user list, then
                ' preselects whichever user is currently chosen on the ribbon.
                .UserComboBoxEdit.Properties.Items.AddRange(UserRepositoryItemComboBox.Items)
                .UserComboBoxEdit.EditValue = UserBarEditItem.EditValue
            End With

            UseFormCapture = True

            ' Passes the dialog's result back through the event arguments.
            e.DialogResult = appointmentForm.ShowDialog()

        Catch ex As Exception
            MessageBox.Show(String.Format("ScheduleSchedulerControl_EditAppointmentFormShowing: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally

            ' The form is Nothing if the resource check returned early or the constructor threw,
            ' so it is disposed only when it was actually created.
            If Not appointmentForm Is Nothing Then
                appointmentForm.Dispose()
            End If

            'We've handled the event (otherwise our form would be overwritten).
            e.Handled = True
            UseFormCapture = False
        End Try
    End Sub

    ''' <summary>
    ''' Handles both inserts and changes. Each rule failure stores a text in MessageValidate and
    ''' exits. Finally then cancels the storage operation and shows that text, so every early Exit
    ''' Sub still reports its reason.
    ''' </summary>
    Private Sub OnAppointmentValidating(ByVal sender As Object, ByVal e As PersistentObjectCancelEventArgs) Handles SchedulerStorage1.AppointmentInserting, SchedulerStorage1.AppointmentChanging
        Dim MessageValidate As String = Nothing

        Try
            Dim appointment As Appointment = TryCast(e.Object, Appointment)

            ' Distinguishes a new insert from a change, which decides whether the ownership and
            ' transition checks below apply.
            Dim isNew As Boolean = SchedulerStorage1.Appointments.IsNewAppointment(appointment)

            ' Read through the storage mapping rather than from appointment.StatusKey. The code
            ' treats this value as the original status and compares it with StatusKey to detect
            ' transitions.
            Dim status As CLS_ScheduleAppointmentInfo.eStatus = CType(SchedulerStorage1.Appointments.GetObjectValue(appointment, "Estatus"), CLS_ScheduleAppointmentInfo.eStatus)

            If appointment.ResourceId.Equals(ResourceEmpty.Id) Then
                MessageValidate = "No se ha definido una agenda."
                Exit Sub
            End If

            ' Only existing appointments that carry a CF_User value are protected. That value must
            ' equal gUsuario.Login, not this form's UserLogin property.
            If Not isNew Then
                If Not appointment.CustomFields.Item("CF_User") Is Nothing Then
                    If appointment.CustomFields("CF_User") <> gUsuario.Login Then
                        MessageValidate = "No tiene permiso para modificar la actividad, ya que fue creada por otro usuario."
                        Exit Sub
                    End If
                End If
            End If

            ' Once the stored status is Cancel or Finish, every later change is refused, whatever
            ' the new values are.
            If status = CLS_ScheduleAppointmentInfo.eStatus.Cancel OrElse status = CLS_ScheduleAppointmentInfo.eStatus.Finish Then
                MessageValidate = "El estatus original de la actividad ya no permite realizar cambios sobre ella."
                Exit Sub
            End If

            ' Rejects a Nothing subject as well as a whitespace-only one. For example, "   " trims
            ' to an empty string and fails.
            If appointment.Subject Is Nothing OrElse String.IsNullOrEmpty(appointment.Subject.Trim()) Then
                MessageValidate = "El asunto de la actividad es obligatorio."
                Exit Sub
            End If

            If appointment.ResourceId.Equals(ResourceEmpty.Id) Then
                Dim scheduleResource = SchedulerStorage1.Appointments.GetObjectValue(appointment, "ResourceId")

                If scheduleResource Is Nothing OrElse IsDBNull(scheduleResource) OrElse String.IsNullOrEmpty(scheduleResource.ToString.Trim()) Then
                    scheduleResource = ResourceEmpty.Id
                End If

                If Not appointment.ResourceId.Equals(scheduleResource) Then
                    If MessageBox.Show("Si selecciona el recurso <Cualquiera>, la actividad será mostrada en todas las agendas, sin embargo estará guardada en el book de agenda del sistema. ¿Desea continuar?", "Información", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            End If

            If Not isNew Then
                ' Fires only on a transition into Cancel. An appointment that is already cancelled
                ' is caught earlier. Confirming turns off the reminder; declining cancels the
                ' change without a message, because MessageValidate stays Nothing.
                If appointment.StatusKey = CLS_ScheduleAppointmentInfo.eStatus.Cancel AndAlso status <> CLS_ScheduleAppointmentInfo.eStatus.Cancel Then
                    If MessageBox.Show(String.Format("¿Cancelar la actividad ""{0}""?", appointment.Subject.Trim()), "Información", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        appointment.HasReminder = False
                    Else
                        e.Cancel = True
                        Exit Sub
                    End If
                End If

                ' Same confirmation flow as the cancel transition, applied to a move into Finish.
                If appointment.StatusKey = CLS_ScheduleAppointmentInfo.eStatus.Finish AndAlso status <> CLS_ScheduleAppointmentInfo.eStatus.Finish Then
                    If MessageBox.Show(String.Format("¿Finalizar la actividad ""{0}""?", appointment.Subject.Trim()), "Información", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        appointment.HasReminder = False
                    Else
                        e.Cancel = True
                        Exit Sub
                    End If
                End If

                ' A read that throws keeps the appointment's current date, so no reprogramming is detected from it.
                Dim strtDateStart As DateTime = appointment.Start
                Dim strtDateEstimated As DateTime = appointment.End()

                Try
                    strtDateStart = SchedulerStorage1.Appointments.GetObjectValue(appointment, "FechaInicio")
                Catch ex As Exception
                End Try
                Try
                    strtDateEstimated = SchedulerStorage1.Appointments.GetObjectValue(appointment, "FechaEstimada")
                Catch ex As Exception

                End Try

                ' Example: FechaInicio is stored as 10:00 and the appointment is dragged to 11:00,
                ' so the times differ and CF_Reprogrammed becomes True. This code only ever sets
                ' the flag to True and never clears it.
                If appointment.Start <> strtDateStart OrElse appointment.End() <> strtDateEstimated Then
                    appointment.CustomFields("CF_Reprogrammed") = True
                End If

            Else
                ' A new appointment created directly as cancelled or finished is refused. Every
                ' other status passes. This Select Case does not exit, so the CF_ScheduleChanged
                ' assignment below still runs before Finally cancels.
                Select Case appointment.StatusKey
                    Case CLS_ScheduleAppointmentInfo.eStatus.Cancel
                        MessageValidate = "No es posible crear una actividad con el estatus ""Cancelado"""
                    Case CLS_ScheduleAppointmentInfo.eStatus.Finish
                        MessageValidate = "No es posible crear una actividad con el estatus ""Terminado"""
                End Select
            End If

            ' Takes the resource stored in the mapped data and normalizes Nothing, DBNull or blank
            ' text to ResourceEmpty.Id. The result is kept in CF_ScheduleChanged.
            Dim scheduleResourceId = SchedulerStorage1.Appointments.GetObjectValue(appointment, "ResourceId")

            If scheduleResourceId Is Nothing OrElse IsDBNull(scheduleResourceId) OrElse String.IsNullOrEmpty(scheduleResourceId.ToString.Trim()) Then
                scheduleResourceId = ResourceEmpty.Id
            End If

            appointment.CustomFields("CF_ScheduleChanged") = scheduleResourceId

        Catch ex As Exception
            ' Any unexpected error rejects the operation instead of letting a partly validated
            ' appointment be saved.
            e.Cancel = True
            MessageBox.Show(String.Format("OnAppointmentValidating: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Runs after every path, so a rule failure both cancels the operation and informs the
            ' user. Cancellations from a declined confirmation set e.Cancel directly and show no
            ' extra message.
            If Not MessageValidate Is Nothing Then
                e.Cancel = True
                MessageBox.Show(MessageValidate, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Try

    End Sub

End Class
End Namespace
