' A user control that shows a DevExpress scheduler for one configured schedule, with optional
' filters and action panels. InicializarControl loads the schedule configuration, builds the
' filter editors and raises OnFiltersLoad so the host can place them, and locks the scheduler into
' read-only mode. It then clicks the filter button, and that click runs the first data load.
' Loading and process-button discovery run on background threads. They report back through
' CLS_BackgroundCallBack.GralCallBack as named steps: DATARESULT binds the returned tables and
' maps their columns, and SHOWPROCESSBUTTONS docks the action panels. The bEnableEvents flag is
' shared by the button handlers and the loading steps, so a click made while another handler or a
' load is running does nothing.
Imports DevExpress.XtraScheduler
Imports LORVAVEX.EVRERA.BackgroundTask

Imports eBOOK_ENT = LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports eBOOK_BAL = LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks
Imports eBookCore = LORVAVEX.MINETRA.CoreFoundation.eBook

Namespace eBOOK.Controls
Public Class CTRL_ScheduleViewer
    ''' <summary>
    ''' Carries the filters built by LoadFilters and the two bar buttons to OnFiltersLoad handlers.
    ''' The same ScheduleFilters instance is stored in both buttons' Tag, so values a handler's UI
    ''' writes into the edit items are read again on every filter or clear click.
    ''' </summary>
    Public Class FiltersEventHandler
        Inherits EventArgs
        Property Filters As ScheduleFilters
        Property FilterButtonItem As DevExpress.XtraBars.BarButtonItem
        Property ClearFilterButtonItem As DevExpress.XtraBars.BarButtonItem
    End Class

    ''' <summary>
    ''' Either filter can be Nothing when the schedule configuration has no positive filter id.
    ''' GetFilterString turns Nothing into an empty string, so that side loads unfiltered.
    ''' </summary>
    Public Class ScheduleFilters
        Property AppointmentsFilter As FilterInfo
        Property ResourcesFilter As FilterInfo
    End Class

    ''' <summary>
    ''' PredefinedFilter is computed once by LoadFilters from questions that are not asked.
    ''' FilterEditItems holds the prompted questions, whose EditValue is re-read on each filter
    ''' click.
    ''' </summary>
    Public Class FilterInfo
        Property PredefinedFilter As String
        Property TemplateFilters As eBOOK_BAL.CLS_TemplateFilters
        Property FilterEditItems As List(Of SelectFilterBarEditItem)
    End Class

    ''' <summary>
    ''' Raised only when at least one of the two filters ended up with edit items.
    ''' </summary>
    Public Event OnFiltersLoad As EventHandler(Of FiltersEventHandler)

    ''' <summary>
    ''' Re-entrancy flag. Each button handler clears it for its own duration and restores it in
    ''' Finally. The SHOWLOADING and HIDELOADING steps also clear and set it, so clicks made while
    ''' the splash is visible are ignored.
    ''' </summary>
    Dim bEnableEvents As Boolean = True
    ''' <summary>
    ''' Runs work on background threads and raises GralCallBack with the step codes handled in
    ''' Callback_GralCallBack.
    ''' </summary>
    Private Callback As CLS_BackgroundCallBack
    Private splash As PROCNASA.Controls.CTRL_LoadingSplash
    Private SchedulesConfigBal As eBOOK_BAL.CLS_eSchedulesConfig_BAL
    Private SchedulesConfigInfo As eBOOK_ENT.CLS_eSchedulesConfig_Info
    ''' <summary>
    ''' Loads the process-button configuration and runs a chosen process against the selected
    ''' appointment's row.
    ''' </summary>
    Private ProcessButtons As CLS_ProcessButtons
    ''' <summary>
    ''' Starts True and is passed to every LoadData call. AsignarDatos turns it False once a
    ''' returned layout XML has been applied, so later loads pass False.
    ''' </summary>
    Private LoadLayout As Boolean = True
    ''' <summary>
    ''' Keeps the resource-status table from the last load result. Unlike the other tables, it is
    ''' not bound to the storage.
    ''' </summary>
    Private ResourceStatusesDataSource As DataTable

    ''' <summary>
    ''' The order of steps matters. ScheduleId must be set before the configuration is fetched.
    ''' LoadFilters reads the configuration's filter ids. The scheduler options must be set before
    ''' the first load. PerformClick needs the Tag and the callback already in place. Any failure is
    ''' rethrown with this method's name as a prefix.
    ''' </summary>
    Public Sub InicializarControl()
        Try
            SchedulesConfigBal = New eBOOK_BAL.CLS_eSchedulesConfig_BAL
            ' The splash belongs to this control and shows progress. Only the callback steps show
            ' it, hide it or change its text.
            splash = New PROCNASA.Controls.CTRL_LoadingSplash(Me, PROCNASA.Controls.CTRL_LoadingSplash.eLoadingType.Progress)
            splash.SetCaption("Espere un momento...")
            ProcessButtons = New CLS_ProcessButtons
            AddHandler ProcessButtons.OnProcessButtonClick, AddressOf ProcessButtons_OnProcessButtonClick

            Callback = New CLS_BackgroundCallBack
            AddHandler Callback.GralCallBack, AddressOf Callback_GralCallBack

            ' LoadFilters reads this result's filter ids without a null check, so a schedule id
            ' with no configuration surfaces as an exception from this method.
            SchedulesConfigInfo = SchedulesConfigBal.GetEntityObject(ScheduleId)

            LoadFilters()
            SetupSchedule()
            ' Routes the first load through FiltrarBarButtonItem_ItemClick, so the required-field
            ' check applies here too. If a required filter has no default value, a message is
            ' shown and no data loads until the user fills it in and clicks again.
            FiltrarBarButtonItem.PerformClick()

            '************************************************************************************************
            'Carga la configuración de procesos para el botón de acciones
            '************************************************************************************************
            Callback.RunMethod(New Threading.Thread(Sub()
                                                        ' Runs on its own thread, passing the callback so
                                                        ' progress and results come back as steps. The list
                                                        ' of dock panels received in the SHOWPROCESSBUTTONS
                                                        ' step is handed to AgregarProcesos.
                                                        ProcessButtons.LoadProcessButtons(Callback, eBOOK_ENT.CLS_ButtonInfo.eProgramName.Scheduling, eBOOK_ENT.CLS_ButtonInfo.eSectionProgramName.ScheduleButtons, ScheduleId, OptionKey)
                                                    End Sub))
        Catch ex As Exception
            Throw New Exception($"InicializarControl: {ex.Message}")
        End Try
    End Sub

#Region "Calendar"
    ''' <summary>
    ''' Makes the scheduler view-only. Creating, deleting, resizing, copying and in-place editing
    ''' are off. Editing is set to Custom so the AllowAppointmentEdit event decides, and the
    ''' appointment form can still be opened to view details. AsignarDatos calls this again after
    ''' restoring a layout.
    ''' </summary>
    Private Sub SetupSchedule()
        With Me.SchedulerControl1.OptionsCustomization
            .AllowAppointmentMultiSelect = False

            .AllowInplaceEditor = UsedAppointmentType.None
            .AllowDisplayAppointmentForm = AllowDisplayAppointmentForm.Always

            .AllowAppointmentEdit = UsedAppointmentType.Custom

            .AllowAppointmentCreate = UsedAppointmentType.None
            .AllowAppointmentDelete = UsedAppointmentType.None
            .AllowAppointmentResize = UsedAppointmentType.None
            .AllowAppointmentCopy = UsedAppointmentType.None

            ' Custom mode hands conflict decisions to the scheduler's AllowAppointmentConflicts
            ' event.
            .AllowAppointmentConflicts = AppointmentConflictsMode.Custom

        End With
    End Sub

    ''' <summary>
    ''' Because editing is Custom, the scheduler asks here for each appointment, and every request
    ''' is refused.
    ''' </summary>
    Private Sub SchedulerControl1_AllowAppointmentEdit(sender As Object, e As AppointmentOperationEventArgs) Handles SchedulerControl1.AllowAppointmentEdit
        e.Allow = False
    End Sub

    ''' <summary>
    ''' Shades each day and time cell outside the StartDate..EndDate range with a lavender tint, a
    ''' darker one when the cell is selected. Setting e.Handled skips the default painting for those
    ''' cells. Errors are swallowed so one bad cell cannot break painting of the view.
    ''' </summary>
    Private Sub SchedulerControl1_CustomDrawTimeCell(sender As Object, e As CustomDrawObjectEventArgs) Handles SchedulerControl1.CustomDrawTimeCell
        Try
            Dim dtInterval As TimeInterval = Nothing

            e.ObjectInfo.GetType()
            ' These are exact type checks, not "is-a" checks. A cell whose runtime type is another
            ' class, even a subclass, reaches Else and is drawn normally.
            If e.ObjectInfo.GetType() Is GetType(DevExpress.XtraScheduler.Drawing.TimeCell) Then
                Dim oTimeCell As DevExpress.XtraScheduler.Drawing.TimeCell = TryCast(e.ObjectInfo, DevExpress.XtraScheduler.Drawing.TimeCell)
                dtInterval = oTimeCell.Interval
            ElseIf e.ObjectInfo.GetType() Is GetType(DevExpress.XtraScheduler.Drawing.HorizontalSingleWeekCell) Then
                Dim oTimeCell As DevExpress.XtraScheduler.Drawing.HorizontalSingleWeekCell = TryCast(e.ObjectInfo, DevExpress.XtraScheduler.Drawing.HorizontalSingleWeekCell)
                dtInterval = oTimeCell.Interval
            ElseIf e.ObjectInfo.GetType() Is GetType(DevExpress.XtraScheduler.Drawing.MonthSingleWeekCell) Then
                Dim oTimeCell As DevExpress.XtraScheduler.Drawing.MonthSingleWeekCell = TryCast(e.ObjectInfo, DevExpress.XtraScheduler.Drawing.MonthSingleWeekCell)
                dtInterval = oTimeCell.Interval
            Else
                Exit Sub
            End If

            ' Only the calendar days are compared. With StartDate on day 5 and EndDate on day 10,
            ' a cell starting at 23:30 on day 10 is drawn normally, and the cell starting at 00:00
            ' on day 11 is shaded.
            If dtInterval.Start.Date < StartDate.Date OrElse dtInterval.Start.Date > EndDate.Date Then
                Dim oTimeCell As DevExpress.XtraScheduler.Drawing.SchedulerViewCellBase = TryCast(e.ObjectInfo, DevExpress.XtraScheduler.Drawing.SchedulerViewCellBase)
                If oTimeCell.Selected Then
                    e.Cache.FillRectangle(e.Cache.GetSolidBrush(Color.FromArgb(255, 200, 200, 220)), e.Bounds)

                Else
                    e.Cache.FillRectangle(e.Cache.GetSolidBrush(Color.FromArgb(255, 220, 220, 240)), e.Bounds)
                End If
                e.Handled = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Greys out navigator days outside the range. Unlike the cell painting, this compares full
    ''' Date values, so any time part in StartDate or EndDate affects which edge days stay enabled.
    ''' </summary>
    Private Sub DateNavigator1_DisableCalendarDate(sender As Object, e As DevExpress.XtraEditors.Calendar.DisableCalendarDateEventArgs) Handles DateNavigator1.DisableCalendarDate
        If e.Date < StartDate OrElse e.Date > EndDate Then
            e.IsDisabled = True
        End If
    End Sub
#End Region

#Region "Containers"
    ''' <summary>
    ''' Runs the clicked process with the DataRow behind the first selected appointment.
    ''' Multi-select is off, so there is at most one. The row is Nothing when nothing is selected or
    ''' the appointment is not backed by a DataRowView. Errors appear as a warning box rather than
    ''' propagating.
    ''' </summary>
    Private Sub ProcessButtons_OnProcessButtonClick(e As eBOOK_ENT.CLS_ButtonInfo)
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Try
                    Dim dr As DataRow = Nothing
                    If SchedulerControl1.SelectedAppointments.Count > 0 Then
                        Dim dRowView As DataRowView = TryCast(SchedulerControl1.SelectedAppointments(0).GetRow(SchedulerDataStorage1), DataRowView)
                        If dRowView IsNot Nothing Then dr = dRowView.Row
                    End If
                    CLS_ProcessButtons.PerformProcessButton(e, dr)
                Catch ex As Exception
                    MessageBox.Show(String.Format("ProcessButtons_OnProcessButtonClick: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            Finally
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Reads the shared ScheduleFilters from the button's Tag. It stops at the first required edit
    ''' item whose value is Nothing or whitespace in either filter, then builds both filter strings
    ''' and starts a background load. If the Tag holds no ScheduleFilters, the load runs with two
    ''' empty filters.
    ''' </summary>
    Private Sub FiltrarBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles FiltrarBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Try
                    Dim appmt_filter As String = String.Empty
                    Dim rsso_filter As String = String.Empty

                    Dim fFilters As ScheduleFilters = TryCast(e.Item.Tag, ScheduleFilters)
                    If fFilters IsNot Nothing Then
                        If fFilters.AppointmentsFilter IsNot Nothing AndAlso fFilters.AppointmentsFilter.FilterEditItems IsNot Nothing AndAlso fFilters.AppointmentsFilter.FilterEditItems.Count > 0 Then
                            ' Find returns the first match in list order, so only the first
                            ' missing required field is named in the message.
                            Dim objEmpty As SelectFilterBarEditItem = fFilters.AppointmentsFilter.FilterEditItems.Find(Function(x) x.Obligatorio AndAlso (x.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(CStr(x.EditValue))))
                            If objEmpty IsNot Nothing Then
                                MessageBox.Show(String.Format("El campo [{0}] es obligario.", objEmpty.Description), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                ' Leaving here still runs the outer Finally, so bEnableEvents is
                                ' restored and the user can click again.
                                Exit Sub
                            End If
                        End If
                        If fFilters.ResourcesFilter IsNot Nothing AndAlso fFilters.ResourcesFilter.FilterEditItems IsNot Nothing AndAlso fFilters.ResourcesFilter.FilterEditItems.Count > 0 Then
                            Dim objEmpty As SelectFilterBarEditItem = fFilters.ResourcesFilter.FilterEditItems.Find(Function(x) x.Obligatorio AndAlso (x.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(CStr(x.EditValue))))
                            If objEmpty IsNot Nothing Then
                                MessageBox.Show(String.Format("El campo [{0}] es obligario.", objEmpty.Description), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Exit Sub
                            End If
                        End If

                        ' These strings go to CargarDatos, which returns as soon as the load
                        ' thread has started. The flag is restored before the data arrives, and
                        ' the SHOWLOADING step is what blocks clicks during the load.
                        appmt_filter = GetFilterString(fFilters.AppointmentsFilter)
                        rsso_filter = GetFilterString(fFilters.ResourcesFilter)
                    End If
                    '************************************************************************************************
                    'Ejecuta la carga de datos del calendario en Background
                    '************************************************************************************************
                    CargarDatos(appmt_filter, rsso_filter)

                Catch ex As Exception
                    MessageBox.Show(String.Format("FiltrarBarButtonItem_ItemClick: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            Finally
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' After a Yes, sets every edit item of both filters to Nothing and reloads. Required items are
    ''' not checked on this path, so the reload runs with only the predefined parts of the filters.
    ''' </summary>
    Private Sub LimpiarFiltrosBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles LimpiarFiltrosBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Try
                    ' Answering No changes nothing and triggers no load.
                    If MessageBox.Show("¿Limpiar filtros?", "Filtros", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        Dim fFilters As ScheduleFilters = TryCast(e.Item.Tag, ScheduleFilters)
                        If fFilters IsNot Nothing Then
                            If fFilters.AppointmentsFilter IsNot Nothing AndAlso fFilters.AppointmentsFilter.FilterEditItems IsNot Nothing Then
                                For Each it In fFilters.AppointmentsFilter.FilterEditItems
                                    it.EditValue = Nothing
                                Next
                            End If
                            If fFilters.ResourcesFilter IsNot Nothing AndAlso fFilters.ResourcesFilter.FilterEditItems IsNot Nothing Then
                                For Each it In fFilters.ResourcesFilter.FilterEditItems
                                    it.EditValue = Nothing
                                Next
                            End If
                            ' With every value cleared, GetFilterString skips all edit items. Each
                            ' result is either "(PredefinedFilter)" or empty.
                            Dim appmt_filter As String = GetFilterString(fFilters.AppointmentsFilter)
                            Dim rsso_filter As String = GetFilterString(fFilters.ResourcesFilter)

                            '************************************************************************************************
                            'Ejecuta la carga de datos del calendario en Background
                            '************************************************************************************************
                            CargarDatos(appmt_filter, rsso_filter)
                        End If
                    End If
                Catch ex As Exception
                    MessageBox.Show(String.Format("LimpiarFiltrosBarButtonItem_ItemClick: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            Finally
                bEnableEvents = True
            End Try
        End If
    End Sub
#End Region

#Region "Background"
    ''' <summary>
    ''' Hides the location and reminder in the appointment tooltip. When the configuration has a
    ''' FlyoutHtmlText template, each [Column] token is replaced with that column's value from the
    ''' appointment's data row, HTML-encoded. The result is shown in a 320x240 WebBrowser that
    ''' becomes the flyout content. Without a template, the default flyout content is kept.
    ''' </summary>
    Private Sub SchedulerControl1_AppointmentFlyoutShowing(sender As Object, e As AppointmentFlyoutShowingEventArgs) Handles SchedulerControl1.AppointmentFlyoutShowing
        Try
            With e.FlyoutData
                .ShowLocation = False
                .ShowReminder = False
            End With


            If SchedulesConfigInfo IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(SchedulesConfigInfo.FlyoutHtmlText) Then
                Dim strHtmlText As New System.Text.StringBuilder
                strHtmlText.Append(SchedulesConfigInfo.FlyoutHtmlText)

                ' The lazy pattern takes the shortest bracketed run. "[Subject] at [Start]" yields
                ' two tokens instead of one match spanning both.
                Dim regExp = New System.Text.RegularExpressions.Regex("\[.*?\]")
                ' Tokens are found in the original template while replacements go into the
                ' builder, so brackets inside inserted values are never treated as new tokens.
                Dim matches As System.Text.RegularExpressions.MatchCollection = regExp.Matches(SchedulesConfigInfo.FlyoutHtmlText)

                If matches.Count > 0 Then
                    ' Without a DataRowView behind the appointment, the template is shown with its
                    ' tokens left as they are.
                    Dim drv As DataRowView = TryCast(e.FlyoutData.Appointment.GetRow(SchedulerDataStorage1), DataRowView)
                    If drv IsNot Nothing Then
                        For Each item As System.Text.RegularExpressions.Match In matches
                            Try
                                ' The token text must name a column of the row's table. For an
                                ' unknown name, Columns(name) returns Nothing, reading DataType
                                ' throws, and the inner Catch leaves that token unchanged in the
                                ' output.
                                Dim column_name As String = item.Value.Replace("[", "").Replace("]", "")
                                Dim column_value As String = String.Empty
                                Dim column_dataType = drv.Row.Table.Columns(column_name).DataType

                                ' A date column formats its value with a fixed pattern. A DBNull
                                ' date leaves the value empty, so the token is replaced by
                                ' nothing.
                                Dim scope As Boolean = (column_dataType Is GetType(Date))
                                If scope Then
                                    If Not IsDBNull(drv.Row(column_name)) Then
                                        column_value = CDate(drv.Row(column_name)).ToString("yyy-MM-dd hh:mm:ss tt")
                                    End If
                                Else
                                    scope = (column_dataType Is GetType(Boolean))
                                    If scope Then
                                        ' A Boolean column renders as "Si" or "No", and DBNull
                                        ' counts as "No".
                                        column_value = If((IsDBNull(drv.Row(column_name)) OrElse Not CBool(drv.Row(column_name))), "No", "Si")
                                    Else
                                        ' Any other type uses its trimmed ToString. DBNull gives
                                        ' an empty string.
                                        column_value = drv.Row(column_name).ToString.Trim
                                    End If
                                End If

                                ' StringBuilder.Replace replaces every occurrence. A token
                                ' repeated in the template is filled on its first match, and later
                                ' duplicate matches find nothing left to replace.
                                strHtmlText.Replace($"[{column_name}]", System.Net.WebUtility.HtmlEncode(column_value))
                            Catch ex2 As Exception

                            End Try
                        Next
                    End If
                End If

                ' Drag-drop, the context menu, scroll bars and browser shortcuts are all turned
                ' off, so the flyout acts as a fixed 320x240 display.
                Dim cntControl As New WebBrowser
                With cntControl
                    .AllowWebBrowserDrop = False
                    .IsWebBrowserContextMenuEnabled = False
                    .ScrollBarsEnabled = False
                    .WebBrowserShortcutsEnabled = False
                    .Size = New Size(320, 240)
                    .DocumentText = strHtmlText.ToString
                End With
                e.Control = cntControl

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Must be set before InicializarControl. ScheduleId selects the configuration. StartDate and
    ''' EndDate bound each load and are then overwritten from every load result. OptionKey is passed
    ''' to both background calls.
    ''' </summary>
    Public Property ScheduleId As Integer
    Public Property StartDate As Date
    Public Property EndDate As Date
    Public Property OptionKey As String

    ''' <summary>
    ''' Dispatches each background report by its StepCustom code. Unknown codes are ignored.
    ''' Exceptions from AsignarDatos or AgregarProcesos end up here and are shown as a warning
    ''' instead of reaching the background runner.
    ''' </summary>
    Private Sub Callback_GralCallBack(sender As Object, e As CLS_BackgroundResponse)
        Try
            Select Case e.Response.StepCustom
                Case "ERROR"
                    MessageBox.Show(e.Response.StrValue, "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Case "SHOWLOADING"
                    ' While the splash is shown, the filter, clear and process handlers return at
                    ' once because bEnableEvents is False. HIDELOADING re-enables them.
                    Me.bEnableEvents = False
                    splash.Show()
                Case "HIDELOADING"
                    Me.bEnableEvents = True
                    splash.Hide()
                Case "PROGRESS"
                    splash.SetDescription(e.Response.MssgDet)
                Case "DATARESULT"
                    '************************************************************************************************
                    'Asigna los datos al calendario
                    '************************************************************************************************
                    AsignarDatos(TryCast(e.Response.Obj, eBOOK_ENT.CLS_eSchedulesConfig_Info.DataResult))

                Case "SHOWPROCESSBUTTONS"
                    ' TryCast yields Nothing for any other payload type, and AgregarProcesos then
                    ' does nothing.
                    AgregarProcesos(TryCast(e.Response.Obj, List(Of DevExpress.XtraBars.Docking.DockPanel)))
            End Select
        Catch ex As Exception
            MessageBox.Show(String.Format("Callback_GralCallBack: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
#End Region

#Region "Scheduler Control"
    ''' <summary>
    ''' Empties the scheduler's default right-click menu, the one with the DefaultMenu id, so view
    ''' commands cannot be reached from it. Other menus are left as they are.
    ''' </summary>
    Private Sub SchedulerControl1_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles SchedulerControl1.PopupMenuShowing
        Try
            If e.Menu.Id = DevExpress.XtraScheduler.SchedulerMenuItemId.DefaultMenu Then
                DirectCast(e.Menu, DevExpress.Utils.Menu.DXSubMenuItem).Items.Clear()
            End If
        Catch ex As Exception
            Console.WriteLine($"SchedulerControl1_PopupMenuShowing: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Only for appointments drawn in the timeline view. The status strip is cleared when no status
    ''' source is bound or the appointment has no status id. The appointment is painted light gray
    ''' when it has no label, no label source is bound, or its label id is missing from the labels
    ''' table.
    ''' </summary>
    Private Sub SchedulerControl1_InitAppointmentImages(sender As Object, e As DevExpress.XtraScheduler.AppointmentImagesEventArgs) Handles SchedulerControl1.InitAppointmentImages
        Try
            Dim tV As DevExpress.XtraScheduler.Drawing.TimeLineAppointmentViewInfo = TryCast(e.ViewInfo, DevExpress.XtraScheduler.Drawing.TimeLineAppointmentViewInfo)
            If tV IsNot Nothing Then
                With tV
                    If (SchedulerDataStorage1.Statuses.DataSource Is Nothing OrElse .Status.Id Is Nothing OrElse String.IsNullOrWhiteSpace(.Status.Id.ToString)) Then
                        .StatusItems.Clear()
                    End If

                    If SchedulerDataStorage1.Labels.DataSource IsNot Nothing AndAlso .Appointment.LabelKey IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(.Appointment.LabelKey.ToString) Then
                        Dim dt As DataTable = TryCast(SchedulerDataStorage1.Labels.DataSource, DataTable)
                        If dt IsNot Nothing Then
                            ' Builds a row filter from the label key. A key of 3 gives "Id = '3'",
                            ' and zero matching rows mark the label as unknown.
                            Dim x = dt.Select($"Id = '{.Appointment.LabelKey.ToString}'")
                            If x.Count = 0 Then
                                .Appearance.BackColor = Color.LightGray
                            End If
                        End If
                    Else
                        .Appearance.BackColor = Color.LightGray
                    End If
                End With
            End If
        Catch ex As Exception
            Console.WriteLine($"SchedulerControl1_InitAppointmentImages: {ex.Message}")
        End Try
    End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' Returns the column name only when the table is non-null and has that column. Otherwise it
    ''' returns Nothing, and assigning Nothing to a mapping clears that mapping.
    ''' </summary>
    Private Function CheckField(ByVal dt As DataTable, ByVal FieldName As String) As String
        If (dt IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(FieldName) AndAlso dt.Columns.Contains(FieldName)) Then
            Return FieldName
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Binds the storage mappings by fixed column names. Appointment columns that match none of the
    ''' standard names become custom fields. It must run after AsignarDatos sets the data sources,
    ''' because it inspects them, and a source that is not a DataTable is skipped.
    ''' </summary>
    Private Sub MapearCampos()
        Try
            With Me.SchedulerDataStorage1
                '************************************************************************************************
                'Verifica si se le asigno columnas personalizadas, 
                '************************************************************************************************
                Dim dtApt As DataTable = TryCast(Me.SchedulerDataStorage1.Appointments.DataSource, DataTable)
                If (dtApt IsNot Nothing) Then
                    '************************************************************************************************
                    'Obtiene la configuración de mapeo de la tabla de citas
                    '************************************************************************************************
                    Dim strMaps As New List(Of String)
                    ' Each standard mapping that found its column is recorded in strMaps, so the
                    ' loop below does not also register that column as a custom field.
                    With .Appointments.Mappings()
                        .AppointmentId = CheckField(dtApt, "AppointmentId")

                        If Not String.IsNullOrWhiteSpace(.AppointmentId) Then strMaps.Add(.AppointmentId)

                        .Subject = CheckField(dtApt, "Subject")
                        If Not String.IsNullOrWhiteSpace(.Subject) Then strMaps.Add(.Subject)

                        .Description = CheckField(dtApt, "Description")
                        If Not String.IsNullOrWhiteSpace(.Description) Then strMaps.Add(.Description)

                        .Start = CheckField(dtApt, "Start")
                        If Not String.IsNullOrWhiteSpace(.Start) Then strMaps.Add(.Start)

                        .End = CheckField(dtApt, "End")
                        If Not String.IsNullOrWhiteSpace(.End) Then strMaps.Add(.End)

                        .ResourceId = CheckField(dtApt, "ResourceId")
                        If Not String.IsNullOrWhiteSpace(.ResourceId) Then strMaps.Add(.ResourceId)

                        .Status = CheckField(dtApt, "Status")
                        If Not String.IsNullOrWhiteSpace(.Status) Then strMaps.Add(.Status)

                        .Label = CheckField(dtApt, "Label")
                        If Not String.IsNullOrWhiteSpace(.Label) Then strMaps.Add(.Label)

                        .AllDay = CheckField(dtApt, "AllDay")
                        If Not String.IsNullOrWhiteSpace(.AllDay) Then strMaps.Add(.AllDay)

                        .Location = CheckField(dtApt, "Location")
                        If Not String.IsNullOrWhiteSpace(.Location) Then strMaps.Add(.Location)
                    End With

                    '************************************************************************************************
                    'Limpia las columnas personalizadas
                    '************************************************************************************************
                    .Appointments.CustomFieldMappings.Clear()
                    ' For example, a table with AppointmentId, Subject, Start, End and Priority
                    ' (Integer) maps the first four as standard fields and adds Priority as an
                    ' Integer custom field. Names are compared ignoring case.
                    For Each dc As DataColumn In dtApt.Columns
                        '************************************************************************************************
                        'Agrega las nuevas columnas personalizadas
                        '************************************************************************************************
                        If (strMaps.FindIndex(Function(x) x.Equals(dc.ColumnName, StringComparison.OrdinalIgnoreCase)) < 0) Then
                            Dim oCustom = GetAppointmentCustomField(dc.ColumnName, dc.DataType)
                            If (oCustom IsNot Nothing) Then .Appointments.CustomFieldMappings.Add(oCustom)
                        End If
                    Next
                End If

                Dim dtSts As DataTable = TryCast(Me.SchedulerDataStorage1.Statuses.DataSource, DataTable)
                If (dtSts IsNot Nothing) Then
                    With .Statuses.Mappings()
                        .Id = CheckField(dtSts, "Id")
                        .DisplayName = CheckField(dtSts, "DisplayName")
                        ' Statuses take their caption from DisplayName and their brush from the
                        ' Color column.
                        .MenuCaption = .DisplayName
                        .Brush = CheckField(dtSts, "Color")
                    End With
                End If

                Dim dtLbl As DataTable = TryCast(Me.SchedulerDataStorage1.Labels.DataSource, DataTable)
                If (dtLbl IsNot Nothing) Then
                    With .Labels.Mappings()
                        .Id = CheckField(dtLbl, "Id")
                        .DisplayName = CheckField(dtLbl, "DisplayName")
                        .MenuCaption = .DisplayName
                        .Color = CheckField(dtLbl, "Color")

                        If (String.IsNullOrWhiteSpace(.MenuCaption) AndAlso Not String.IsNullOrWhiteSpace(.DisplayName)) Then
                            .MenuCaption = .DisplayName
                        End If

                    End With
                End If


                Dim dtRso As DataTable = TryCast(Me.SchedulerDataStorage1.Resources.DataSource, DataTable)
                If (dtRso IsNot Nothing) Then
                    With .Resources.Mappings()
                        .Id = CheckField(dtRso, "Id")
                        ' Resources use DisplayName as the caption. ParentId, when present,
                        ' enables parent-child grouping of resources.
                        .Caption = CheckField(dtRso, "DisplayName")
                        .ParentId = CheckField(dtRso, "ParentId")
                        ' Custom resource fields are cleared and rebuilt on each load, so a column
                        ' dropped from a later result stops being mapped. StatusId and
                        ' StatusDisplayName are added as text fields only when present, and the
                        ' StatusColor and StatusImage columns drive each resource's color and
                        ' image.
                        Me.SchedulerDataStorage1.Resources.CustomFieldMappings.Clear()
                        Dim oStatusId = GetResourceCustomField(dtRso, "StatusId")
                        If (oStatusId IsNot Nothing) Then Me.SchedulerDataStorage1.Resources.CustomFieldMappings.Add(oStatusId)
                        Dim oStatusDsc = GetResourceCustomField(dtRso, "StatusDisplayName")
                        If (oStatusDsc IsNot Nothing) Then Me.SchedulerDataStorage1.Resources.CustomFieldMappings.Add(oStatusDsc)
                        .Color = CheckField(dtRso, "StatusColor")
                        .Image = CheckField(dtRso, "StatusImage")
                    End With
                End If
            End With
        Catch ex As Exception
            Throw New Exception($"MapearCampos: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Returns a text-typed custom resource mapping whose name and member equal the column, or
    ''' Nothing when the table lacks the column.
    ''' </summary>
    Private Function GetResourceCustomField(ByVal dt As DataTable, ByVal FieldName As String) As ResourceCustomFieldMapping
        Dim strCol = CheckField(dt, FieldName)
        If Not String.IsNullOrWhiteSpace(strCol) Then
            Dim oCustom As New ResourceCustomFieldMapping()
            With oCustom
                .ValueType = FieldValueType.Text
                .Name = strCol
                .Member = strCol
            End With
            Return oCustom
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Picks the custom-field value type from the column's CLR type. Select Case on a Type compares
    ''' for equality, so only the listed types match. A Byte or Guid column falls to Else and is
    ''' mapped as Duration.
    ''' </summary>
    Private Function GetAppointmentCustomField(ByVal FieldName As String, ByVal FieldType As Type) As AppointmentCustomFieldMapping
        If Not String.IsNullOrWhiteSpace(FieldName) Then
            Dim oCustom As New AppointmentCustomFieldMapping()
            With oCustom
                Select Case FieldType
                    Case GetType(Boolean)
                        .ValueType = FieldValueType.Boolean
                    Case GetType(Date)
                        .ValueType = FieldValueType.DateTime
                    Case GetType(Decimal), GetType(Single), GetType(Double)
                        .ValueType = FieldValueType.Decimal
                    Case GetType(Short), GetType(Integer), GetType(Long)
                        .ValueType = FieldValueType.Integer
                    Case GetType(String)
                        .ValueType = FieldValueType.Text
                    Case Else
                        .ValueType = FieldValueType.Duration
                End Select

                .Name = FieldName
                .Member = FieldName
            End With
            Return oCustom
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns a text-typed custom appointment mapping when the table has the column, and Nothing
    ''' otherwise.
    ''' </summary>
    Private Function GetAppointmentCustomField(ByVal dt As DataTable, ByVal FieldName As String, ByVal FieldType As Type) As AppointmentCustomFieldMapping
        Dim strCol = CheckField(dt, FieldName)
        If Not String.IsNullOrWhiteSpace(strCol) Then
            Dim oCustom As New AppointmentCustomFieldMapping()
            With oCustom
                .ValueType = FieldValueType.Text

                .Name = strCol
                .Member = strCol
            End With
            Return oCustom
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Adds this control's Home and View ribbon pages to the host's ribbon so their commands appear
    ''' in the host window.
    ''' </summary>
    Public Sub SetParentRibbonPages(ByVal ParentRibbon As DevExpress.XtraBars.Ribbon.RibbonControl)
        ParentRibbon.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {HomeRibbonPage1, ViewRibbonPage1})
    End Sub

    ''' <summary>
    ''' Starts LoadData on a new thread with the date-only range, OptionKey, the parent form's name,
    ''' both filter strings and the current LoadLayout flag. The Try only covers starting the
    ''' thread. Progress, errors and the DATARESULT payload come back through the callback steps.
    ''' </summary>
    Private Sub CargarDatos(ByVal AptFilter As String, ByVal ResFilter As String)
        Try
            Callback.RunMethod(New Threading.Thread(Sub()
                                                        SchedulesConfigBal.LoadData(Callback, SchedulesConfigInfo, StartDate.Date, EndDate.Date, OptionKey, Me.ParentForm.Name, AptFilter, ResFilter, LoadLayout)
                                                    End Sub))
        Catch ex As Exception
            Throw New Exception($"CargarDatos: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Applies a load result to the scheduler inside BeginUpdate and EndUpdate, so the view
    ''' repaints once. It does nothing if the control is disposed or the result is Nothing. On
    ''' failure, CancelUpdate is called before the exception is rethrown.
    ''' </summary>
    Private Sub AsignarDatos(ByVal result As eBOOK_ENT.CLS_eSchedulesConfig_Info.DataResult)
        Try
            If Not Me.IsDisposed AndAlso result IsNot Nothing Then
                splash.SetDescription("Asignando datos...")
                splash.Refresh()

                Try
                    SchedulerControl1.BeginUpdate()
                    With result
                        ' A returned layout is applied, and LoadLayout turns False, so later
                        ' CargarDatos calls pass False.
                        If (Not String.IsNullOrWhiteSpace(.ScheduleLayoutXml)) Then
                            LoadLayout = False
                            Common.Classes.CLS_ScheduleLayout.RestoreCustomlayout(SchedulerControl1, .ScheduleLayoutXml)
                            ' el restore del layout resetea la configuracion del scheduler
                            SetupSchedule()
                        End If

                        ' Later flyout rendering and AgregarProcesos read the configuration from
                        ' this result rather than the one fetched during initialization.
                        SchedulesConfigInfo = result.SchedulesConfigInfo

                        ' The shading, the navigator limits and later loads all follow the range
                        ' returned by the server.
                        StartDate = .StartDate
                        EndDate = .EndDate
                        SchedulerControl1.LimitInterval.Start = .LimitStartDate
                        ' One day is added to the end limit. With LimitEndDate at 00:00 on day 10,
                        ' the limit ends at 00:00 on day 11, so all of day 10 stays reachable.
                        SchedulerControl1.LimitInterval.End = .LimitEndDate.AddDays(1)

                        ' Each table replaces its source only when present. A Nothing table keeps
                        ' whatever was bound by the previous load.
                        If (.TableResources IsNot Nothing) Then SchedulerDataStorage1.Resources.DataSource = .TableResources
                        If (.TableResourceStatuses IsNot Nothing) Then ResourceStatusesDataSource = .TableResourceStatuses
                        If (.TableAppointmentStatuses IsNot Nothing) Then SchedulerDataStorage1.Statuses.DataSource = .TableAppointmentStatuses
                        If (.TableAppointmentLabels IsNot Nothing) Then SchedulerDataStorage1.Labels.DataSource = .TableAppointmentLabels
                        ' Appointments are bound after the statuses, labels and resources.
                        ' MapearCampos then reads all four sources and maps them.
                        If (.TableAppointments IsNot Nothing) Then SchedulerDataStorage1.Appointments.DataSource = .TableAppointments

                        MapearCampos()

                    End With
                    SchedulerDataStorage1.RefreshData()
                    SchedulerControl1.EndUpdate()
                Catch ex As Exception
                    SchedulerControl1.CancelUpdate()
                    Throw ex
                End Try
            End If
        Catch ex As Exception
            Throw New Exception($"AsignarDatos: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Panels arrives as Object, so Count is resolved late-bound. The saved dock layout is looked
    ''' up by this control's name, the dock manager's name and the configuration code, and it is
    ''' passed along with the panels so they reopen where they were left.
    ''' </summary>
    Private Sub AgregarProcesos(ByVal Panels As Object)
        Try
            If Not Me.IsDisposed AndAlso Panels IsNot Nothing AndAlso SchedulesConfigInfo IsNot Nothing Then
                If Panels IsNot Nothing AndAlso Panels.Count > 0 Then
                    '************************************************************************************************
                    'Obtiene la configuración para el panel
                    '************************************************************************************************
                    Dim strLayout As String = Common.Classes.CLS_ControlsLayouts.GetLayoutXml(Me.Name, NameOf(ButtonsDockManager), SchedulesConfigInfo.Code)
                    ProcessButtons.AddProcessPanels(ButtonsDockManager, Panels, strLayout)
                End If
            End If
        Catch ex As Exception
            Throw New Exception($"AgregarProcesos: {ex.Message}")
        End Try
    End Sub
#End Region

#Region "Filters"
    ''' <summary>
    ''' Creates one ScheduleFilters, stores it in both button Tags, and fills both filters from the
    ''' configuration ids. The event is raised synchronously, so the host's handler finishes placing
    ''' the editors before InicializarControl triggers the first filter click.
    ''' </summary>
    Private Sub LoadFilters()
        Try
            Dim FirtersArgs As New FiltersEventHandler
            FirtersArgs.Filters = New ScheduleFilters
            FirtersArgs.FilterButtonItem = FiltrarBarButtonItem
            FirtersArgs.ClearFilterButtonItem = LimpiarFiltrosBarButtonItem
            FiltrarBarButtonItem.Tag = FirtersArgs.Filters
            LimpiarFiltrosBarButtonItem.Tag = FirtersArgs.Filters

            With FirtersArgs.Filters
                .AppointmentsFilter = LoadFilters(SchedulesConfigInfo.AppointmentFilterId)
                .ResourcesFilter = LoadFilters(SchedulesConfigInfo.ResourceFilterId)

                If (.AppointmentsFilter IsNot Nothing AndAlso .AppointmentsFilter.FilterEditItems IsNot Nothing AndAlso .AppointmentsFilter.FilterEditItems.Count > 0) OrElse
                        (.ResourcesFilter IsNot Nothing AndAlso .ResourcesFilter.FilterEditItems IsNot Nothing AndAlso .ResourcesFilter.FilterEditItems.Count > 0) Then
                    RaiseEvent OnFiltersLoad(Me, FirtersArgs)
                End If
            End With
        Catch ex As Exception
            Throw New Exception($"LoadFilterPage: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Returns Nothing when the id is not positive or no template is found for it. Otherwise, each
    ''' question with Ask still True becomes an edit item. The rest go into PredefinedFilter: they
    ''' fill the template's placeholders when the query is modified, or are joined into a condition
    ''' list when it is not. A template with no questions uses its FilterSelection as is.
    ''' </summary>
    Private Function LoadFilters(ByVal FilterId As Integer) As FilterInfo
        Dim result As New FilterInfo
        Dim bFound As Boolean
        Try
            Dim QryWhere As String = String.Empty
            Dim hasValor As New Hashtable
            Dim sFuente As String = "Minetra"
            Dim _Questions As Integer = 0

            If Not (FilterId > 0) Then Return Nothing
            result.TemplateFilters = New eBOOK_BAL.CLS_TemplateFilters(FilterId)
            If result.TemplateFilters Is Nothing OrElse Not (result.TemplateFilters.FilterId > 0) Then Return Nothing
            result.FilterEditItems = New List(Of SelectFilterBarEditItem)
            With result
                ' Environment variables are applied before the query and defaults are read, so the
                ' code below sees values that already include them.
                If (.TemplateFilters.HasEnvironmentVariables) Then
                    .TemplateFilters.ApplyEnvironmentVariables() ' aplica las variables de entorno
                End If
                If (.TemplateFilters.ModifiedQuery) Then
                    QryWhere = .TemplateFilters.FilterSelection
                Else
                    If (Not .TemplateFilters.HasQuestions) Then
                        QryWhere = .TemplateFilters.FilterSelection
                    End If
                End If
                If (.TemplateFilters.HasQuestions) Then
                    Dim n As Integer = 1
                    For Each it In .TemplateFilters.FilterCollection
                        If (it IsNot Nothing) Then
                            If Not hasValor Is Nothing AndAlso hasValor.Count > 0 AndAlso hasValor.ContainsKey(it.FieldName) Then
                                it.DefValue = CStr(hasValor(it.FieldName))
                                it.Ask = False
                            End If

                            If (_Questions > 0) Then
                                Dim _Env As New eBookCore.BusinessLayer.CLS_SESS_VARS(CStr(_Questions))
                                Dim _TmpValue As String = _Env.getVar($"{sFuente}.FILTER_PARM0{n}", bFound)
                                If Not String.IsNullOrEmpty(_TmpValue) Then
                                    it.DefValue = _TmpValue
                                    it.Ask = False
                                End If
                            End If
                            n += 1
                            If (it.Ask) Then
                                ' Items built here always have AyudaMultiple set, so
                                ' GetFilterString treats their values as ';'-separated lists.
                                Dim item As New SelectFilterBarEditItem With {.AyudaMultiple = True, .MultiHelp = True, .VariableName = it.VariableName, .eBookFieldType = it.FieldBookType, .FieldName = it.FieldName, .FilterDescription = it.FieldDescription, .JoinConditionOperator = it.Concatena, .CompareOperator = it.Operator, .HelpId = it.FieldHelpId}
                                item.LoadControlConfiguration()
                                item.Obligatorio = it.Obligatorio
                                .FilterEditItems.Add(item)
                            Else
                                If Not (.TemplateFilters.ModifiedQuery) Then
                                    ' The first condition ignores its own Concatena, and later
                                    ' ones join with "or" when Concatena is "O" or "OR", otherwise
                                    ' "and". For example, Status = 'A' followed by a question on
                                    ' Region with "O", "=" and default N gives [Status] = 'A' or
                                    ' [Region] = 'N'.
                                    QryWhere &= If(Not String.IsNullOrWhiteSpace(QryWhere), $" { If(it.Concatena.Trim.ToUpper = "O" OrElse it.Concatena.Trim.ToUpper = "OR", "or", "and")} [{it.FieldName}] {it.Operator} '{it.DefValue}'", $"[{it.FieldName}] {it.Operator} '{it.DefValue}'")
                                Else
                                    ' Every occurrence of the question's variable name is replaced
                                    ' with its quoted, trimmed default. "[Zone] = @Z" with @Z
                                    ' defaulting to " 4 " becomes "[Zone] = '4'".
                                    QryWhere = QryWhere.Replace(it.VariableName, $"'{it.DefValue.Trim}'")
                                End If
                            End If
                        End If
                    Next
                End If
                ' PredefinedFilter stays empty when every question is asked and the query is not
                ' modified.
                .PredefinedFilter = QryWhere
            End With
            Return result
        Catch ex As Exception
            Throw New Exception($"LoadFilters: {ex.Message}")
        End Try
    End Function

    ''' <summary>
    ''' Returns empty for a Nothing filter. Otherwise it wraps PredefinedFilter in parentheses, then
    ''' appends one condition per non-blank edit item. Each item's own JoinConditionOperator decides
    ''' AND or OR, and a join word is added only when something already precedes it. Values pass
    ''' through the sqlEscape helper. Any error is rethrown with this method's name.
    ''' </summary>
    Private Function GetFilterString(ByVal fInfo As FilterInfo) As String
        Try
            If fInfo IsNot Nothing Then
                Dim QryWhere As New System.Text.StringBuilder
                If (Not String.IsNullOrWhiteSpace(fInfo.PredefinedFilter)) Then
                    QryWhere.AppendFormat("({0})", fInfo.PredefinedFilter)
                End If

                ' Any FilterInfo that LoadFilters returns has a list here, possibly empty, so the
                ' loop simply adds nothing for a filter with no prompts.
                For Each item In fInfo.FilterEditItems
                    If item.EditValue Is Nothing OrElse String.IsNullOrWhiteSpace(item.EditValue.ToString) Then
                        Continue For
                    End If

                    With item
                        Dim strValor As String = item.EditValue.ToString.Trim
                        If (QryWhere.Length > 0) Then
                            QryWhere.Append($" {If(.JoinConditionOperator.Trim.ToUpper = "O" OrElse .JoinConditionOperator.Trim.ToUpper = "OR", "OR", "AND")} ")
                        End If

                        If item.AyudaMultiple Then
                            Dim ParamHelp As New System.Text.StringBuilder
                            ' A multi-value item is split on ';' with empty parts dropped. "A; B"
                            ' with "=" on Code gives ([Code] = 'A' OR [Code] = 'B'). With LIKE,
                            ' each value becomes a contains match joined by OR.
                            Dim Datos() As String = strValor.Split(New String() {";"}, StringSplitOptions.RemoveEmptyEntries)
                            For j As Integer = 0 To Datos.Length - 1
                                Dim valor As String = PROCNASA.Funciones.sqlEscape(Datos(j).Trim)
                                Select Case item.CompareOperator.Trim.ToUpper
                                    Case "LIKE"
                                        If ParamHelp.Length > 0 Then ParamHelp.Append(" OR ")
                                        ParamHelp.AppendFormat("[{0}] {1} '%{2}%'", item.FieldName, item.CompareOperator, valor)
                                    Case "IN"
                                        If ParamHelp.Length > 0 Then ParamHelp.Append(",")
                                        ParamHelp.AppendFormat("'{0}'", valor)
                                        ' For IN, the quoted values collect as a comma list, and
                                        ' the column and operator are wrapped around them at the
                                        ' last index. "A;B" gives ([Code] IN ('A','B')).
                                        If (j >= Datos.Length - 1) Then
                                            Dim tmp As String = String.Format("[{0}] {1} ({2})", item.FieldName, item.CompareOperator, ParamHelp.ToString)
                                            ParamHelp.Clear()
                                            ParamHelp.Append(tmp)
                                        End If
                                    Case Else
                                        If ParamHelp.Length > 0 Then ParamHelp.Append(" OR ")
                                        ParamHelp.AppendFormat("[{0}] {1} '{2}'", item.FieldName, item.CompareOperator, valor)
                                End Select
                            Next
                            QryWhere.AppendFormat("({0})", ParamHelp.ToString)
                        Else
                            ' A single-value item of type FECHA compares only the day part of the
                            ' column, using DATEADD and DATEDIFF, so the time of day in stored
                            ' values does not affect the match.
                            Select Case item.eBookFieldType.Trim.ToUpper
                                Case "FECHA" ' Filtro de Fecha -> comparacion entre un datetimepicker
                                    QryWhere.AppendFormat("DATEADD(DD,DATEDIFF(DD,0,[{0}]),0) {1} '{2}'", item.FieldName, item.CompareOperator, PROCNASA.Funciones.sqlEscape(Format(strValor, "MM/dd/yyyy")))
                                Case Else
                                    Select Case item.CompareOperator.Trim.ToUpper
                                        Case "LIKE"
                                            QryWhere.AppendFormat("[{0}] {1} '%{2}%'", item.FieldName, item.CompareOperator, PROCNASA.Funciones.sqlEscape(strValor))
                                        Case "IN"
                                            Dim ParamHelp As New System.Text.StringBuilder
                                            ' A single-value IN splits on commas rather than
                                            ' semicolons. "1, 2" gives [Id] IN ('1','2').
                                            Dim Datos() As String = strValor.Split(New String() {","}, StringSplitOptions.RemoveEmptyEntries)
                                            For Each item2 As String In Datos
                                                If ParamHelp.Length > 0 Then ParamHelp.Append(",")
                                                ParamHelp.AppendFormat("'{0}'", PROCNASA.Funciones.sqlEscape(item2.Trim))
                                            Next
                                            QryWhere.AppendFormat("[{0}] {1} ({2})", item.FieldName, item.CompareOperator, ParamHelp.ToString)
                                        Case Else
                                            QryWhere.AppendFormat("[{0}] {1} '{2}'", item.FieldName, item.CompareOperator, PROCNASA.Funciones.sqlEscape(strValor))
                                    End Select
                            End Select
                        End If
                    End With
                Next
                ' For example, a predefined "Active = 1" and one item Code = A give "(Active = 1)
                ' AND ([Code] = 'A')".
                Return QryWhere.ToString
            End If
            Return String.Empty
        Catch ex As Exception
            Throw New Exception($"GetFilterString: {ex.Message}")
        End Try
    End Function
#End Region

End Class
End Namespace
