' Sets up the schedule form in a fixed order. LoadUserConfiguration fills ScheduleUserConfigInfo
' with defaults and then loads stored values over them; LoadStatuses and SetupSchedule read that
' object to colour the statuses and configure the views, so it must run before both.
' SelectDefaultSchedule checks one resource in ResourcesCheckedListBoxControl. LoadAppointments
' then asks GetSelectedSchedules for the checked resources' configurations, fetches their
' appointments, tags each row with a label index and binds the table to SchedulerStorage1. Every
' method rethrows failures as a new Exception whose message is a label followed by the original
' message only.
Imports DevExpress.XtraScheduler.UI
Imports DevExpress.XtraScheduler

Namespace Schedule.Forms

Partial Public Class xSCC130011

    ''' <summary>
    ''' Holds the table returned by GetAppointments, extended with a LabelKey column and bound as
    ''' the appointment data source. It is replaced on every LoadAppointments call.
    ''' </summary>
    Private dtAppointments As DataTable

    'Configuration data

#Region "Atributos dinámicos"

    ''' <summary>
    ''' Searched by Id in GetScheduleConfig, so it must be assigned before any resource lookup runs;
    ''' if it is Nothing, Find throws and the error surfaces as "GetScheduleConfig: ...".
    ''' </summary>
    Public Property ScheduleConfigurationList As List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo)

#End Region

#Region "Funciones y procedimientos"

    ''' <summary>
    ''' Carga el listado de estados de la actividad
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadStatuses()
        Try
            ' Clearing first keeps repeated calls from stacking duplicate statuses in the storage.
            SchedulerStorage1.Appointments.Statuses.Clear()

            ' Statuses are built in a standalone collection and handed to the storage in one
            ' AddRange at the end.
            Dim lst As New AppointmentStatusCollection
            Dim nStatus As AppointmentStatus

            Dim sStatus_New = lst.CreateNewStatus("Nuevo")
            sStatus_New.Type = AppointmentStatusType.Custom
            sStatus_New.MenuCaption = "Nuevo"
            sStatus_New.Brush = New SolidBrush(Color.LightGray)
            lst.Add(sStatus_New)

            nStatus = lst.CreateNewStatus("Programado")
            nStatus.Type = AppointmentStatusType.Custom
            nStatus.MenuCaption = "Programado"
            ' The brushes read colours from ScheduleUserConfigInfo, so LoadUserConfiguration must
            ' have run first or this line fails.
            nStatus.Brush = New SolidBrush(ScheduleUserConfigInfo.DurationColor)
            lst.Add(nStatus)

            nStatus = lst.CreateNewStatus("En curso")
            nStatus.Type = AppointmentStatusType.Custom
            nStatus.MenuCaption = "En curso"
            nStatus.Brush = New SolidBrush(ScheduleUserConfigInfo.DurationInProcessColor)
            lst.Add(nStatus)

            nStatus = lst.CreateNewStatus("Terminado")
            nStatus.Type = AppointmentStatusType.Custom
            nStatus.MenuCaption = "Terminado"
            nStatus.Brush = New SolidBrush(ScheduleUserConfigInfo.DurationFinishedColor)
            lst.Add(nStatus)

            nStatus = lst.CreateNewStatus("Cancelado")
            nStatus.Type = AppointmentStatusType.Custom
            nStatus.MenuCaption = "Cancelado"
            nStatus.Brush = New SolidBrush(ScheduleUserConfigInfo.DurationCancelledColor)
            lst.Add(nStatus)

            ' Nuevo is removed before the range is added, so the storage receives only four
            ' statuses, in the order Programado, En curso, Terminado, Cancelado.
            lst.Remove(sStatus_New)

            SchedulerStorage1.Appointments.Statuses.AddRange(lst)
        Catch ex As Exception
            Throw New Exception(String.Format("GetStatuses: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Carga las actividades
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadAppointments()
        Dim UserTreeInfo As ABCP.UserTreeInfo
        Dim sKey As String

        Try
            SetProgramMessage("Cargando actividades...")
            ' EditValue is cast to UserTreeInfo; an empty selector makes the Login access throw,
            ' and the error is reported as "LoadAppointments: ...".
            UserTreeInfo = UserBarEditItem.EditValue
            ' The query is limited to the configurations of the resources currently checked in the
            ' resource list.
            dtAppointments = ScheduleAppointmentBAL.GetAppointments(UserTreeInfo.Login.Trim, GetSelectedSchedules)

            If dtAppointments IsNot Nothing Then
                sKey = "LabelKey"
                ' The integer column is added only when absent, so a table that already carries
                ' LabelKey does not raise a duplicate-column error.
                If Not dtAppointments.Columns.Contains(sKey) Then dtAppointments.Columns.Add(sKey, GetType(Integer))

                For Each drAppointment As DataRow In dtAppointments.Rows
                    ' Each row starts with the Nuevo enum value and keeps it unless a matching
                    ' activity type is found below.
                    drAppointment(sKey) = CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleAppointmentInfo.eStatus.Nuevo
                    ' Builds a DataTable.Select filter on the activity description, doubling
                    ' single quotes so the literal stays valid. For example, a TipoActividad of
                    ' Visita becomes DescrTipo = 'Visita', and O'Neil becomes 'O''Neil'.
                    Dim drActivities = dtActivities.Select(String.Format("{0} = '{1}'", "DescrTipo", drAppointment("TipoActividad").ToString().Replace("'", "''")))

                    ' Select returns an empty array when nothing matches, which the Length test
                    ' covers. When several activities share a description, only the first row's
                    ' Index is used.
                    If drActivities IsNot Nothing AndAlso drActivities.Length > 0 Then drAppointment(sKey) = drActivities(0)("Index")
                Next
            End If

            ' The storage is bound to whatever the query returned, Nothing included.
            SchedulerStorage1.Appointments.DataSource = dtAppointments
        Catch ex As Exception
            Throw New Exception(String.Format("LoadAppointments: {0}", ex.Message))
        Finally
            ' Runs on success and on failure, so the progress message never stays on screen.
            SetProgramMessage(String.Empty)
        End Try
    End Sub

    ''' <summary>
    ''' Carga la configuración usada por el scheduler
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadUserConfiguration()
        Try
            ' Creates the persistence helper whose Load at the end of this method fills
            ' ScheduleUserConfigInfo.
            EntityConfiguration = New PROCNASA.BusinessLayer.CLS_EntityObject.EntityXml("cfggrl", Nothing, "SYSTEM", "CFGGRL")
            ScheduleUserConfigInfo = New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleUserConfigurationInfo
            ' Defaults are assigned before Load, so any value Load supplies replaces the one set
            ' here.
            With ScheduleUserConfigInfo
                .WorkTimeOnly = True
                ' The hours are kept as text and later turned into work-time bounds by
                ' TimeSpan.Parse in SetupSchedule; "06:00" becomes 6 hours.
                .InitialHour = "06:00"
                .FinalHour = "23:00"
                ' Minutes per time-scale row: SetupSchedule passes this value to
                ' TimeSpan.FromMinutes, so 60 gives one-hour rows.
                .Interval = 60
                .AnticipationDays = 5
                .ViewExpiredActivities = True
                .DurationColor = Color.FromArgb(255, 32, 64, 255)
                .TextColor = Color.Black
                .BackgroundColor = Color.White
                .DurationInProcessColor = Color.Yellow
                .TextInProcessColor = Color.Black
                .BackgroundInProcessColor = Color.FromArgb(255, 255, 255, 128)
                .DurationFinishedColor = Color.LimeGreen
                .TextFinishedColor = Color.Black
                .BackgroundFinishedColor = Color.FromArgb(255, 128, 255, 128)
                .DurationCancelledColor = Color.Red
                .TextCancelledColor = Color.Black
                .BackgroundCancelledColor = Color.FromArgb(255, 255, 128, 128)
                .ActiveViewType = SchedulerViewType.Day
                .GroupType = SchedulerGroupType.Resource
                .SnapToCells = 0
                .CalendarLocation = ElementLocation.Right
                .AllowShowMultiSchedule = False
                .AllowScheduleChange = False
            End With

            ' Keys are ScheduleUserConfigInfo property names and values are the stored field codes
            ' that Load uses to fill those properties.
            EntityConfiguration.FieldMapping = New Hashtable
            With ScheduleUserConfigInfo
                EntityConfiguration.FieldMapping.Add("InitialHour", "HINI") 'Hora inicio
                EntityConfiguration.FieldMapping.Add("FinalHour", "HFIN") 'Hora fin
                EntityConfiguration.FieldMapping.Add("Interval", "INTER") 'Intervalos de tiempo
                EntityConfiguration.FieldMapping.Add("AnticipationDays", "DANT") 'Días de anticipación
                EntityConfiguration.FieldMapping.Add("ViewExpiredActivities", "PVEN") 'Ver actividades vencidas
                EntityConfiguration.FieldMapping.Add("DurationColor", "CDUR") 'Color duracion
                EntityConfiguration.FieldMapping.Add("TextColor", "CTEX") 'Color texto
                EntityConfiguration.FieldMapping.Add("BackgroundColor", "CFON") 'Color de fondo
                EntityConfiguration.FieldMapping.Add("DurationInProcessColor", "CDURP") 'Color duracion en proceso
                EntityConfiguration.FieldMapping.Add("TextInProcessColor", "CTEXP") 'Color texto en proceso
                EntityConfiguration.FieldMapping.Add("BackgroundInProcessColor", "CFONP") 'Color de fondo en proceso
                EntityConfiguration.FieldMapping.Add("DurationFinishedColor", "CDURT") 'Color duracion terminado
                EntityConfiguration.FieldMapping.Add("TextFinishedColor", "CTEXT") 'Color texto terminado
                EntityConfiguration.FieldMapping.Add("BackgroundFinishedColor", "CFONT") 'Color de fondo terminado
                EntityConfiguration.FieldMapping.Add("DurationCancelledColor", "CDURC") 'Color duracion cancelado
                EntityConfiguration.FieldMapping.Add("TextCancelledColor", "CTEXC") 'Color texto cancelado
                EntityConfiguration.FieldMapping.Add("BackgroundCancelledColor", "CFONC") 'Color de fondo cancelado
                EntityConfiguration.FieldMapping.Add("DurationFinalizadoColor", "CDURF") 'Color duracion finalizado
                EntityConfiguration.FieldMapping.Add("TextFinalizadoColor", "CTEXF") 'Color texto finalizado
                EntityConfiguration.FieldMapping.Add("BackgroundFinalizadoColor", "CFONF") 'Color de fondo finalizado
            End With

            EntityConfiguration.Load(ScheduleUserConfigInfo)
        Catch ex As Exception
            Throw New Exception(String.Format("LoadConfiguration: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Configura el elemento scheduler
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetupSchedule()
        Try
            ' Every view opens on the current date.
            ScheduleSchedulerControl.Start = Today()
            ScheduleSchedulerControl.GroupType = ScheduleUserConfigInfo.GroupType
            ScheduleSchedulerControl.ActiveViewType = ScheduleUserConfigInfo.ActiveViewType
            ScheduleSchedulerControl.WeekView.AppointmentDisplayOptions.SnapToCellsMode = ScheduleUserConfigInfo.SnapToCells
            ScheduleSchedulerControl.MonthView.AppointmentDisplayOptions.SnapToCellsMode = ScheduleUserConfigInfo.SnapToCells
            ScheduleSchedulerControl.AgendaView.AppointmentDisplayOptions.SnapToCellsMode = ScheduleUserConfigInfo.SnapToCells
            ScheduleSchedulerControl.DayView.ShowWorkTimeOnly = ScheduleUserConfigInfo.WorkTimeOnly
            ' Relies on the stored hours being valid time text; a malformed value throws a
            ' FormatException, reported as "SetupSchedule: ...".
            ScheduleSchedulerControl.DayView.WorkTime.Start = TimeSpan.Parse(ScheduleUserConfigInfo.InitialHour)
            ScheduleSchedulerControl.DayView.WorkTime.End = TimeSpan.Parse(ScheduleUserConfigInfo.FinalHour)
            ' With Interval 60, TimeSpan.FromMinutes gives a 60-minute scale. Only the day,
            ' work-week and full-week views get a time scale here; the timeline view below
            ' receives only its work-time bounds.
            ScheduleSchedulerControl.DayView.TimeScale = TimeSpan.FromMinutes(ScheduleUserConfigInfo.Interval)
            ScheduleSchedulerControl.DayView.AppointmentDisplayOptions.SnapToCellsMode = ScheduleUserConfigInfo.SnapToCells
            ScheduleSchedulerControl.WorkWeekView.ShowWorkTimeOnly = ScheduleUserConfigInfo.WorkTimeOnly
            ScheduleSchedulerControl.WorkWeekView.WorkTime.Start = TimeSpan.Parse(ScheduleUserConfigInfo.InitialHour)
            ScheduleSchedulerControl.WorkWeekView.WorkTime.End = TimeSpan.Parse(ScheduleUserConfigInfo.FinalHour)
            ScheduleSchedulerControl.WorkWeekView.TimeScale = TimeSpan.FromMinutes(ScheduleUserConfigInfo.Interval)
            ScheduleSchedulerControl.WorkWeekView.AppointmentDisplayOptions.SnapToCellsMode = ScheduleUserConfigInfo.SnapToCells
            ScheduleSchedulerControl.FullWeekView.ShowWorkTimeOnly = ScheduleUserConfigInfo.WorkTimeOnly
            ScheduleSchedulerControl.FullWeekView.WorkTime.Start = TimeSpan.Parse(ScheduleUserConfigInfo.InitialHour)
            ScheduleSchedulerControl.FullWeekView.WorkTime.End = TimeSpan.Parse(ScheduleUserConfigInfo.FinalHour)
            ScheduleSchedulerControl.FullWeekView.TimeScale = TimeSpan.FromMinutes(ScheduleUserConfigInfo.Interval)
            ScheduleSchedulerControl.FullWeekView.AppointmentDisplayOptions.SnapToCellsMode = ScheduleUserConfigInfo.SnapToCells
            ScheduleSchedulerControl.TimelineView.WorkTime.Start = TimeSpan.Parse(ScheduleUserConfigInfo.InitialHour)
            ScheduleSchedulerControl.TimelineView.WorkTime.End = TimeSpan.Parse(ScheduleUserConfigInfo.FinalHour)
            ScheduleSchedulerControl.TimelineView.AppointmentDisplayOptions.SnapToCellsMode = ScheduleUserConfigInfo.SnapToCells

            'Si permite ver varios calendarios a la vez
            If ScheduleUserConfigInfo.AllowShowMultiSchedule Then
                ' Multiple mode lets several schedules be checked at once and shows a close button
                ' on the popup, since the popup stays open while several items are ticked.
                ResourcesCheckedListBoxControl.CheckMode = DevExpress.XtraEditors.CheckMode.Multiple
                ResourcesCheckedListBoxControl.CheckStyle = CType(-2, DevExpress.XtraEditors.Controls.CheckStyles)
                RepositoryItemPopupContainerEdit3.ShowPopupCloseButton = True
            Else
                ' Single mode allows one checked schedule and hides the popup close button.
                ResourcesCheckedListBoxControl.CheckMode = DevExpress.XtraEditors.CheckMode.Single
                ResourcesCheckedListBoxControl.CheckStyle = CType(16, DevExpress.XtraEditors.Controls.CheckStyles)
                RepositoryItemPopupContainerEdit3.ShowPopupCloseButton = False
            End If

            'Si permite arrastrar calendarios
            If ScheduleUserConfigInfo.AllowScheduleChange Then
                ' Dragging an appointment onto another resource is allowed for all appointments or
                ' for none, depending on the configuration.
                ScheduleSchedulerControl.OptionsCustomization.AllowAppointmentDragBetweenResources = UsedAppointmentType.All
            Else
                ScheduleSchedulerControl.OptionsCustomization.AllowAppointmentDragBetweenResources = UsedAppointmentType.None
            End If

            'Ubicar el selector de calendario
            LocateCalendar(ScheduleUserConfigInfo.CalendarLocation)

            'Mapear los estados para formatear las actividades según configuración
            For Each nStatus As AppointmentStatus In SchedulerStorage1.Appointments.Statuses
                With nStatus
                    ' Brushes are reapplied by exact display-name match, so stored colour changes
                    ' reach the existing statuses without rebuilding them. A status with any other
                    ' name keeps its brush, and the Nuevo branch applies only if such a status
                    ' exists in the storage.
                    Select Case nStatus.DisplayName
                        Case "Nuevo" : nStatus.Brush = New SolidBrush(Color.LightGray)
                        Case "Programado" : nStatus.Brush = New SolidBrush(ScheduleUserConfigInfo.DurationColor)
                        Case "En curso" : nStatus.Brush = New SolidBrush(ScheduleUserConfigInfo.DurationInProcessColor)
                        Case "Terminado" : nStatus.Brush = New SolidBrush(ScheduleUserConfigInfo.DurationFinishedColor)
                        Case "Cancelado" : nStatus.Brush = New SolidBrush(ScheduleUserConfigInfo.DurationCancelledColor)
                    End Select
                End With
            Next
        Catch ex As Exception
            Throw New Exception(String.Format("SetupSchedule: {0}", ex.Message))
        End Try
    End Sub

#End Region

#Region "Funciones y procedimientos personalizados"

    ''' <summary>
    ''' Seleccionar el primer calendario
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelectDefaultSchedule()
        Try
            ' Clearing all checks first means exactly one item ends up checked, whatever was
            ' checked before.
            ResourcesCheckedListBoxControl.UnCheckAll()

            ' Stays 0 when no resource has the system schedule code, so the first item becomes the
            ' default.
            Dim nScheduleIndex As Integer = 0

            For nIndex As Integer = 0 To ResourcesCheckedListBoxControl.Items.Count - 1
                ' Each item's value is expected to be a ResourceCheckedListBoxItem carrying the
                ' scheduler resource whose Id keys the configuration list.
                Dim cCheckedItem As ResourceCheckedListBoxItem = ResourcesCheckedListBoxControl.GetItemValue(nIndex)
                Dim sConfig As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo = GetScheduleConfig(cCheckedItem.Resource.Id)

                ' The first resource whose configuration code matches wins, and the loop stops
                ' there.
                If sConfig.Code = "iAgendaSistema" Then
                    nScheduleIndex = nIndex
                    Exit For
                End If
            Next

            ' The count guard avoids checking index 0 in an empty list.
            If ResourcesCheckedListBoxControl.Items.Count > 0 Then ResourcesCheckedListBoxControl.SetItemChecked(nScheduleIndex, True)
        Catch ex As Exception
            Throw New Exception(String.Format("SelectDefaultSchedule: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Obtiene el objeto CLS_ScheduleConfigInfo
    ''' </summary>
    ''' <param name="Id"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetScheduleConfig(ByVal Id As Integer) As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo
        Try
            ' Find returns Nothing when no configuration has this Id, and the first match when
            ' several share it.
            Return ScheduleConfigurationList.Find(Function(x) x.Id = Id)
        Catch ex As Exception
            Throw New Exception(String.Format("GetScheduleConfig: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Obtener los calendarios activos en la aplicación ya sea que se pedan ver varios a la vez, como si no
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetSelectedSchedules() As List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo)
        Dim lstCheckedItems As List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo)

        Try
            lstCheckedItems = New List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo)

            ' Walks the checked items in list order, so the result follows the order in which the
            ' resources appear in the list.
            For Each cCheckedItem As DevExpress.XtraEditors.Controls.CheckedListBoxItem In ResourcesCheckedListBoxControl.CheckedItems
                Dim rsItem As ResourceCheckedListBoxItem = cCheckedItem.Value
                Dim sConfig = GetScheduleConfig(rsItem.Resource.Id)

                ' Checked resources without a configuration are skipped, so the result can be
                ' empty but is never Nothing.
                If sConfig IsNot Nothing Then lstCheckedItems.Add(sConfig)
            Next

            Return lstCheckedItems
        Catch ex As Exception
            Throw New Exception(String.Format("GetSelectedSchedules: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Ubicar el calendario en el sitio especificado
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LocateCalendar(ByVal CalendarLocation As ElementLocation)
        Try
            ' The panel is made visible before it is docked and switched to AutoHide afterwards,
            ' so it ends up collapsed at the chosen edge.
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Visible
            Select Case CalendarLocation
                Case ElementLocation.Top
                    DockPanel1.Dock = DevExpress.XtraBars.Docking.DockingStyle.Top
                Case ElementLocation.Bottom
                    DockPanel1.Dock = DevExpress.XtraBars.Docking.DockingStyle.Bottom
                Case ElementLocation.Left
                    DockPanel1.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
                ' Any value not listed above, Right included, docks the panel on the right.
                Case Else 'Derecha
                    DockPanel1.Dock = DevExpress.XtraBars.Docking.DockingStyle.Right
            End Select
            DockPanel1.FloatVertical = True
            DockPanel1.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        Catch ex As Exception
            Throw New Exception(String.Format("LocateCalendar: {0}", ex.Message))
        End Try
    End Sub

#End Region

End Class

End Namespace
