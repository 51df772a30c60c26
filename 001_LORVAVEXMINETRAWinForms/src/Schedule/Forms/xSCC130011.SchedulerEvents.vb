' Handles the scheduler form's events. It saves each appointment the storage reports as inserted
' or changed, blocks conflicts and resizing for cancelled or finished appointments, colours
' appointments by status, and keeps the checked schedules, the user combo and the loaded
' appointments in step. A save maps the appointment to an entity and picks a schedule
' configuration from its resource. It then saves through ScheduleAppointmentBAL and writes the
' returned id back into the appointment. When an existing appointment has moved to a schedule with
' a different book, the code saves a copy and deletes the old record. The OnSelectionSchedule and
' ScheduleFormIsLoading flags suppress reloads while selections are changed in code or the form is
' loading. LoadSchedulesConfig has to run before any save, because it sets DefaultScheduleInfo and
' the scheduler's resource data source.
Imports DevExpress.Utils.Win
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.UI
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.ABCP

Namespace Schedule.Forms
Partial Public Class xSCC130011

#Region "Propiedades"

    ''' <summary>
    ''' Set by LoadSchedulesConfig to the configuration whose Code is "iAgendaSistema".
    ''' OnAppointmentSave falls back to it for appointments on the empty resource. If no row has
    ''' that code, it stays Nothing and every save fails into the outer catch.
    ''' </summary>
    Private DefaultScheduleInfo As CLS_ScheduleConfigInfo

    ''' <summary>
    ''' Schedule configuration rows, also bound as the scheduler's resources.
    ''' </summary>
    Private dtSchedules As DataTable
    ''' <summary>
    ''' Activity types, with an added Index column that holds the label id created for each row.
    ''' </summary>
    Private dtActivities As DataTable
    ''' <summary>
    ''' The table returned by the last LoadUserCombo call.
    ''' </summary>
    Private dtUsers As DataTable

    ''' <summary>
    ''' Handed to the customization dialog in PersonalizeBarButtonItem_ItemClick.
    ''' </summary>
    Private EntityConfiguration As PROCNASA.BusinessLayer.CLS_EntityObject.EntityXml

#End Region

#Region "Eventos y métodos"
    ''' <summary>
    ''' Handles both inserted and changed appointments in one loop. An exception in any appointment
    ''' stops the loop for the rest and is shown as a single message.
    ''' </summary>
    Private Sub OnAppointmentSave(ByVal sender As Object, ByVal e As PersistentObjectsEventArgs) Handles SchedulerStorage1.AppointmentsChanged, SchedulerStorage1.AppointmentsInserted
        Try
            For Each Appointment As Appointment In e.Objects
                Dim Insert As Boolean = False
                ' An appointment with no id, or one that is zero or negative, is treated as new.
                ' That is why the id written back after saving matters.
                If Appointment.Id Is Nothing OrElse Appointment.Id <= 0 Then
                    Insert = True
                End If
                Dim AppointmentInfo As CLS_ScheduleAppointmentInfo = AppointmentToEntity(Appointment)

                Dim ScheduleChanged As Boolean = False
                Dim ScheduleConfigInfo As CLS_ScheduleConfigInfo = Nothing
                Dim CurrentScheduleConfigInfo As CLS_ScheduleConfigInfo = Nothing

                ' This custom field holds the schedule id that the current resource is compared
                ' with. It is also the schedule from which the old record is deleted when the
                ' appointment has moved.
                Dim oScheduleId As Object = Appointment.CustomFields("CF_ScheduleChanged")
                Dim ScheduleId As Integer = DefaultScheduleInfo.Id

                Dim CurrentScheduleId As Integer = DefaultScheduleInfo.Id

                ' The target schedule is the appointment's resource, except for the empty
                ' resource, which maps to the default schedule.
                If Not Appointment.ResourceId.Equals(ResourceEmpty.Id) Then
                    ScheduleId = Appointment.ResourceId
                End If

                If oScheduleId IsNot Nothing AndAlso Not oScheduleId.Equals(ResourceEmpty.Id) Then
                    CurrentScheduleId = oScheduleId
                End If

                ScheduleConfigInfo = GetScheduleConfig(ScheduleId)
                CurrentScheduleConfigInfo = GetScheduleConfig(CurrentScheduleId)

                ' Example: an existing appointment has ResourceId 5 and CF_ScheduleChanged 3. If
                ' schedules 5 and 3 have different BookId values, it counts as moved. If they
                ' share a book, it is updated in place.
                If Not Insert AndAlso Not Appointment.ResourceId.Equals(oScheduleId) Then
                    If Not ScheduleConfigInfo.BookId = CurrentScheduleConfigInfo.BookId Then
                        ScheduleChanged = True 'Se cambió la agenda de ubicación, no se puede actualizar
                    End If
                End If

                ' The original id is captured before it may be cleared, so the old record can
                ' still be deleted after the copy is saved.
                Dim AppointmentId As Integer = CInt(AppointmentInfo.Id)

                If ScheduleChanged Then
                    ' Clearing the id keeps the save from addressing the record that is deleted
                    ' below. The id returned by the save becomes the appointment's id.
                    AppointmentInfo.Id = 0
                End If

                ' ScheduleConfigInfo is shared state on the BAL. It is set here before the save
                ' and set again before the delete, so each call uses the schedule chosen just
                ' before it.
                ScheduleAppointmentBAL.ScheduleConfigInfo = Nothing
                If Appointment.ResourceId.Equals(ResourceEmpty.Id) Then
                    ScheduleAppointmentBAL.ScheduleConfigInfo = DefaultScheduleInfo
                Else
                    ScheduleAppointmentBAL.ScheduleConfigInfo = ScheduleConfigInfo
                End If

                Dim Id As Integer = ScheduleAppointmentBAL.SaveAppointment(AppointmentInfo)

                ' The returned id goes into the appointment and its NUM_DOC field. Later edits
                ' then see a positive id and are not treated as inserts.
                CType(Appointment, IIdProvider).SetId(Id)
                CType(Appointment, IPersistentObject).SetValue(SchedulerStorage1, "num_doc".ToUpper(), Id)

                If ScheduleChanged Then
                    'Eliminar la actividad del otro CDO
                    ScheduleAppointmentBAL.ScheduleConfigInfo = Nothing
                    If Appointment.ResourceId.Equals(ResourceEmpty.Id) Then
                        ScheduleAppointmentBAL.ScheduleConfigInfo = CurrentScheduleConfigInfo
                    Else
                        ScheduleAppointmentBAL.ScheduleConfigInfo = CurrentScheduleConfigInfo

                    End If
                    ' Removes the record under the captured original id, using the previous
                    ' schedule's configuration set just above.
                    ScheduleAppointmentBAL.DeleteAppointment(AppointmentId)
                End If

                'Si la actividad tiene marcada la notificación, se envía un email al usuario asignado
                Dim ErrorMessage As String = String.Empty
                Dim UserConfigBAL As New CLS_User
                ' The assigned user's information and the client configuration feed both
                ' notification calls below.
                Dim UserInfo As CLS_UserInfo = UserConfigBAL.GetEntityObject(AppointmentInfo.AssignedUser)

                Dim ClientConfig As New CLS_ClientConfiguration
                Dim WelraviaConfigInfo As CLS_WelraviaConfigurationInfo = ClientConfig.GetConfig

                If AppointmentInfo.Notify Then
                    ' Notification and e-mail each have their own Try, so a failure in one neither
                    ' stops the other nor undoes the save. Their messages are gathered and shown
                    ' once as information.
                    Try
                        ScheduleAppointmentBAL.NotifyActivity(AppointmentInfo, UserInfo, WelraviaConfigInfo)
                    Catch ex As Exception
                        ErrorMessage += String.Format(" Sin embargo, al intentar notificar la actividad marcó un error.{0}{1} ", vbCrLf, ex.Message)
                    End Try

                    Try
                        ScheduleAppointmentBAL.SendActivityByEmail(AppointmentInfo, UserInfo, WelraviaConfigInfo)
                    Catch ex As Exception
                        ErrorMessage += String.Format(" Al intentar enviar la actividad por correo electrónico marcó error.{0}{1} ", vbCrLf, ex.Message)
                    End Try
                End If

                If Not String.IsNullOrEmpty(ErrorMessage) Then
                    MessageBox.Show(ErrorMessage, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                ' Offered only for finished appointments whose schedule enables
                ' SeguimientoAlTerminar. A copy with status key 1 is moved a week ahead, so a
                ' start on Monday at 10:00 becomes the next Monday at 10:00.
                If Appointment.StatusKey = CLS_ScheduleAppointmentInfo.eStatus.Finished AndAlso ScheduleConfigInfo.SeguimientoAlTerminar Then
                    If MessageBox.Show("¿Desea agendar la siguiente actividad de seguimiento?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        Dim Clon As Appointment = Appointment.Copy()
                        Clon.StatusKey = 1
                        Clon.Start = Clon.Start.AddDays(7)

                        ' Opens the copy through the edit-form handler; the copy is not added to
                        ' the storage here.
                        ScheduleSchedulerControl_EditAppointmentFormShowing(ScheduleSchedulerControl, New AppointmentFormEventArgs(Clon))
                    End If
                End If
            Next
        Catch ex As Exception
            ' Failures are reported with the method name as a prefix.
            MessageBox.Show(String.Format("OnAppointmentSave: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Adding the clone itself to Conflicts makes the conflict list non-empty, so the scheduler
    ''' refuses to move cancelled or finished appointments. Other statuses keep the default conflict
    ''' check.
    ''' </summary>
    Private Sub ScheduleSchedulerControl_AllowAppointmentConflicts(ByVal sender As Object, ByVal e As AppointmentConflictEventArgs) Handles ScheduleSchedulerControl.AllowAppointmentConflicts
        Select Case e.AppointmentClone.StatusKey
            Case CLS_ScheduleAppointmentInfo.eStatus.Cancelled
                e.Conflicts.Add(e.AppointmentClone)
            Case CLS_ScheduleAppointmentInfo.eStatus.Finished
                e.Conflicts.Add(e.AppointmentClone)
        End Select
    End Sub

    ''' <summary>
    ''' Cancelled and finished appointments cannot be resized. Other statuses keep the default
    ''' e.Allow.
    ''' </summary>
    Private Sub ScheduleSchedulerControl_AllowAppointmentResize(ByVal sender As Object, ByVal e As AppointmentOperationEventArgs) Handles ScheduleSchedulerControl.AllowAppointmentResize
        Select Case e.Appointment.StatusKey
            Case CLS_ScheduleAppointmentInfo.eStatus.Cancelled
                e.Allow = False
            Case CLS_ScheduleAppointmentInfo.eStatus.Finished
                e.Allow = False
        End Select
    End Sub

    ''' <summary>
    ''' In single-check mode with exactly one item checked, any change to a state other than Checked
    ''' is cancelled. This keeps one schedule selected at all times.
    ''' </summary>
    Private Sub ResourcesCheckedListBoxControl_ItemChecking(ByVal sender As Object, ByVal e As ItemCheckingEventArgs) Handles ResourcesCheckedListBoxControl.ItemChecking
        Try
            If ResourcesCheckedListBoxControl.CheckMode = CheckMode.Single Then
                If ResourcesCheckedListBoxControl.CheckedItemsCount = 1 Then
                    If e.NewValue <> CheckState.Checked Then
                        e.Cancel = True
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("ResourcesCheckedListBoxControl_ItemChecking: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' OnSelectionSchedule guards against re-entry. UnCheckAll and CheckSelectedItems raise
    ''' ItemCheck again, and those nested calls then do nothing. The flag also stops the user
    ''' handler from reloading appointments while LoadUsers changes the selected user.
    ''' </summary>
    Private Sub ResourcesCheckedListBoxControl_ItemCheck(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ItemCheckEventArgs) Handles ResourcesCheckedListBoxControl.ItemCheck
        Try
            If Not OnSelectionSchedule Then
                OnSelectionSchedule = True
                ' Clearing all items and then checking the highlighted ones leaves a single
                ' schedule checked.
                If ResourcesCheckedListBoxControl.CheckMode = CheckMode.Single Then
                    ResourcesCheckedListBoxControl.UnCheckAll()
                    ResourcesCheckedListBoxControl.CheckSelectedItems()
                End If

                ' The caption joins the checked values with ", ", so schedules A and B give "A,
                ' B". With nothing checked it shows "(Ninguno)" and appointments are not reloaded.
                Dim Values As String = "(Ninguno)"
                If ResourcesCheckedListBoxControl.CheckedItems.Count > 0 Then
                    Values = String.Empty

                    For Each Item As CheckedListBoxItem In ResourcesCheckedListBoxControl.CheckedItems
                        If Not String.IsNullOrEmpty(Values) Then Values &= ", "
                        Values &= Item.Value.ToString()
                    Next

                    If Not ScheduleFormIsLoading Then LoadAppointments()
                End If

                If Not ScheduleFormIsLoading Then
                    ' Runs even when nothing is checked; in that case LoadUsers leaves the combo
                    ' unchanged.
                    LoadUsers()
                End If

                AgendaBarEditItem.EditValue = Values

                OnSelectionSchedule = False
            End If
        Catch ex As Exception
            ' The flag is reset on error as well, otherwise every later check would be ignored.
            OnSelectionSchedule = False
            MessageBox.Show(String.Format("ResourcesCheckedListBoxControl_ItemCheck: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' In single mode the popup closes after a pick, once the form has finished loading.
            ' This runs whether or not an error occurred.
            If Not ScheduleFormIsLoading AndAlso ResourcesCheckedListBoxControl.CheckMode = CheckMode.Single AndAlso DirectCast(PopupContainerControl2.OwnerEdit, PopupContainerEdit).IsPopupOpen Then
                DirectCast(PopupContainerControl2.OwnerEdit, PopupContainerEdit).ClosePopup()
            End If
        End Try
    End Sub

    Private Sub UserBarEditItem_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles UserBarEditItem.EditValueChanged
        Try
            ' Reloads appointments when the user changes, unless the form is loading or ItemCheck
            ' is driving the change, since that path reloads on its own.
            If Not ScheduleFormIsLoading And Not OnSelectionSchedule Then LoadAppointments()
        Catch ex As Exception
            MessageBox.Show(String.Format("UserBarEditItem_SelectedIndexChanged: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub ActividadesBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles ActividadesBarButtonItem.ItemClick
        Try
            ' Opens the activity list for the first selected schedule and does nothing when none
            ' is selected. A missing user value raises an error inside the Try, which is then
            ' shown.
            Dim SelectedSchedules As List(Of CLS_ScheduleConfigInfo) = GetSelectedSchedules()

            If SelectedSchedules IsNot Nothing AndAlso SelectedSchedules.Count > 0 Then
                Dim ItemEdit As UserTreeInfo = DirectCast(UserBarEditItem.EditValue, UserTreeInfo)

                Using Form As New xSCC100011
                    With Form
                        .ScheduleConfigurationList = Me.ScheduleConfigurationList
                        .InitialScheduleConfiguration = SelectedSchedules(0)
                        .GridTitle = String.Format("ACTIVIDADES DE [{0}]", ItemEdit.Login)

                        .ShowDialog()
                    End With
                End Using
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("ActividadesBarButtonItem_ItemClick: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the same list, filtered to rows with estatus below 3 or null/0. Public schedules show
    ''' every user. Other schedules are limited to the selected user's login, with single quotes
    ''' doubled so ab'c becomes ab''c and a missing login becomes an empty string.
    ''' </summary>
    Private Sub PendientesBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles PendientesBarButtonItem.ItemClick
        Try
            Dim SelectedSchedules As List(Of CLS_ScheduleConfigInfo) = GetSelectedSchedules()

            If SelectedSchedules IsNot Nothing AndAlso SelectedSchedules.Count > 0 Then
                Dim ItemEdit As UserTreeInfo = DirectCast(UserBarEditItem.EditValue, UserTreeInfo)

                Using Form As New xSCC100011
                    With Form
                        .ScheduleConfigurationList = Me.ScheduleConfigurationList
                        .InitialScheduleConfiguration = SelectedSchedules(0)
                        Dim User As UserTreeInfo = DirectCast(UserBarEditItem.EditValue, UserTreeInfo)
                        .GridTitle = String.Format("ACTIVIDADES PENDIENTES DE [{0}]", User.Name.Trim.ToUpper)
                        If .InitialScheduleConfiguration.IsPublic Then
                            .DesiredFilter = "(estatus < 3 OR (ISNULL(estatus, 0) = 0))"
                        Else
                            .DesiredFilter = String.Format("UsuarioAsignado = '{0}' AND (estatus < 3 OR (ISNULL(estatus, 0) = 0))", If(User.Login, String.Empty).Replace("'", "''"))
                        End If

                        .ShowDialog()
                    End With
                End Using
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("PendientesBarButtonItem_ItemClick: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' None uses fixed white on black, and the other statuses take colours from the user
    ''' configuration. Unlisted statuses keep their default look, and errors are ignored so drawing
    ''' goes on.
    ''' </summary>
    Private Sub ScheduleSchedulerControl_AppointmentViewInfoCustomizing(ByVal sender As Object, ByVal e As AppointmentViewInfoCustomizingEventArgs) Handles ScheduleSchedulerControl.AppointmentViewInfoCustomizing
        Try
            Select Case e.ViewInfo.Appointment.StatusKey
                Case CLS_ScheduleAppointmentInfo.eStatus.None
                    e.ViewInfo.Appearance.BackColor = Color.White
                    e.ViewInfo.Appearance.ForeColor = Color.Black
                Case CLS_ScheduleAppointmentInfo.eStatus.Planned
                    e.ViewInfo.Appearance.BackColor = ScheduleUserConfigInfo.BackgroundColor
                    e.ViewInfo.Appearance.ForeColor = ScheduleUserConfigInfo.TextColor
                Case CLS_ScheduleAppointmentInfo.eStatus.InProcess
                    e.ViewInfo.Appearance.BackColor = ScheduleUserConfigInfo.BackgroundInProcessColor
                    e.ViewInfo.Appearance.ForeColor = ScheduleUserConfigInfo.TextInProcessColor
                Case CLS_ScheduleAppointmentInfo.eStatus.Finished
                    e.ViewInfo.Appearance.BackColor = ScheduleUserConfigInfo.BackgroundFinishedColor
                    e.ViewInfo.Appearance.ForeColor = ScheduleUserConfigInfo.TextFinishedColor
                Case CLS_ScheduleAppointmentInfo.eStatus.Cancelled
                    e.ViewInfo.Appearance.BackColor = ScheduleUserConfigInfo.BackgroundCancelledColor
                    e.ViewInfo.Appearance.ForeColor = ScheduleUserConfigInfo.TextCancelledColor
            End Select
        Catch

        End Try
    End Sub

    Private Sub PersonalizeBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles PersonalizeBarButtonItem.ItemClick
        ' Declared outside the Try so the Finally can dispose the dialog even when ShowDialog or
        ' SetupSchedule throws.
        Dim Form As xSCC160011 = Nothing
        Try
            Form = New xSCC160011

            With Form
                .ScheduleUserConfigInfo = ScheduleUserConfigInfo
                .EntityConfiguration = EntityConfiguration
                .Scheduler = ScheduleSchedulerControl
                .ShowDialog()

                Dim DR As DialogResult = .DialogResult

                ' Settings are applied only when the dialog returns OK. Errors from SetupSchedule
                ' are passed on to the outer handler, and the wait form is closed either way.
                If DR = DialogResult.OK Then
                    Dim SplashScreen As New DevExpress.XtraSplashScreen.SplashScreenManager(Me, GetType(WaitForm1), False, True)
                    Try
                        SplashScreen.ShowWaitForm()
                        SplashScreen.SetWaitFormCaption("Espere un momento...")
                        SplashScreen.SetWaitFormDescription("Aplicando configuración.")

                        SetupSchedule()
                        ScheduleSchedulerControl.Refresh()
                    Catch
                        Throw
                    Finally
                        ' Closing only a visible wait form avoids calling CloseWaitForm when
                        ' ShowWaitForm itself failed.
                        If SplashScreen.IsSplashFormVisible Then
                            SplashScreen.CloseWaitForm()
                        End If
                    End Try
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("PersonalizeBarButtonItem_ItemClick: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            If Form IsNot Nothing Then
                Form.Dispose()
            End If
        End Try
    End Sub
#End Region

#Region "Métodos personalizados"
    ''' <summary>
    ''' Rebuilds ScheduleConfigurationList from scratch. The FieldMapping fills each entity's Id
    ''' from the NUM_DOC column. If several rows carry the system code, the last one becomes the
    ''' default.
    ''' </summary>
    Private Sub LoadSchedulesConfig()
        Try
            dtSchedules = ScheduleConfigBAL.GetSchedulesConfig()

            Dim EntityObject As New PROCNASA.BusinessLayer.CLS_EntityObject
            EntityObject.FieldMapping = New Hashtable
            EntityObject.FieldMapping.Add("Id", "NUM_DOC")

            ScheduleConfigurationList = New List(Of CLS_ScheduleConfigInfo)
            For Each Row As DataRow In dtSchedules.Rows
                Dim SchduleInfo As New CLS_ScheduleConfigInfo()
                EntityObject.FillEntityObject(SchduleInfo, Row)

                ScheduleConfigurationList.Add(SchduleInfo)

                If SchduleInfo.Code = "iAgendaSistema" Then
                    DefaultScheduleInfo = SchduleInfo
                End If
            Next

            ' Binding the table as resources makes the resource ids the values that
            ' OnAppointmentSave passes to GetScheduleConfig.
            SchedulerStorage1.Resources.DataSource = dtSchedules
        Catch ex As Exception
            ' Errors are rethrown with the method name prefixed so the caller can show them.
            Throw New Exception(String.Format("LoadSchedulesConfig: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Loads users for the first non-public selected schedule, or the first schedule if all are
    ''' public; [public, private, private] gives index 1. It then reselects the previously chosen
    ''' user, or this form's UserId when none was chosen. If that user is no longer listed,
    ''' EditValue keeps its old value.
    ''' </summary>
    Private Sub LoadUsers()
        Try
            SetProgramMessage("Cargando ejecutivos...")

            Dim Schedules As List(Of CLS_ScheduleConfigInfo) = GetSelectedSchedules()

            If Schedules IsNot Nothing AndAlso Schedules.Count > 0 Then
                Dim Index As Integer = Schedules.FindIndex(Function(Item) Not Item.IsPublic)

                If Index < 0 Then
                    Index = 0
                End If

                Dim CurrentUserId As Integer = Me.UserId

                If UserBarEditItem.EditValue IsNot Nothing Then
                    Dim User As UserTreeInfo = DirectCast(UserBarEditItem.EditValue, UserTreeInfo)

                    CurrentUserId = User.Id
                End If

                dtUsers = Me.Schedule.LoadUserCombo(Me.UserId, UserRepositoryItemComboBox, Schedules(Index))

                For Each User As UserTreeInfo In UserRepositoryItemComboBox.Items
                    If User.Id = CurrentUserId Then
                        UserBarEditItem.EditValue = User
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("LoadUsers: {0}", ex.Message))
        Finally
            ' The status message is cleared whether loading succeeded or failed.
            SetProgramMessage(String.Empty)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the labels and creates one per activity row, captioned with DescrTipo. The new label
    ''' id is written into the row's Index column, which is added only if absent, so repeated calls
    ''' reuse it.
    ''' </summary>
    Private Sub LoadActivities()
        Try
            SchedulerStorage1.Appointments.Labels.Clear()

            Dim Types As New CLS_ScheduleActivityTypes
            dtActivities = Types.GetSimpleHelpTable()

            If Not dtActivities.Columns.Contains("Index") Then dtActivities.Columns.Add("Index", GetType(Integer))

            Dim Collection As New AppointmentLabelCollection
            Dim NewLabel As AppointmentLabel

            For Each Row As DataRow In dtActivities.Rows
                NewLabel = Collection.CreateNewLabel(Row("DescrTipo"))
                NewLabel.MenuCaption = Row("DescrTipo")

                Row("Index") = NewLabel.Id
                Collection.Add(NewLabel)
            Next

            ' The labels are added together after the loop, so the storage receives the whole set
            ' at once.
            SchedulerStorage1.Appointments.Labels.AddRange(Collection)
        Catch ex As Exception
            Throw New Exception(String.Format("LoadActivities: {0}", ex.Message))
        End Try
    End Sub
#End Region
End Class
End Namespace
