' Stand-in for DevExpress (DevExpress.XtraScheduler and its .UI, .Drawing parts), see README.
' A plain stand-in: the storage makes its appointments from the rows of Appointments.DataSource (by the
' mappings), and the scheduler lists them (start, end, subject) so that its forms open and the code runs; an
' appointment added to a bound storage gets its row there, and one changed (its EndUpdate) goes through the
' storage's change into its row. The bar controller's new-appointment item asks the
' scheduler's EditAppointmentFormShowing for a new one on the selected time and resource.
' The calendar views, drawing and the product's appointment forms are not made.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraScheduler

    ''' <summary>
    ''' Turns the rows of the appointment and resource data sources into Appointment and Resource
    ''' objects through the storages' mappings, and writes a bound appointment's mapped members back
    ''' into its row. SchedulerStorageBase owns the sub-storages and raises the inserting and
    ''' changing events. It also rebuilds every appointment on each data change, and
    ''' SchedulerControl follows by refilling its list. The scheduler's double-click and the bar
    ''' controller's new-appointment item both end in EditAppointmentFormShowing, and resource lists
    ''' bound to the scheduler decide SelectedResource. Unlike DevExpress, every reload builds new
    ''' Appointment objects, so references held across a data change are no longer in Items.
    ''' </summary>
    Public Enum UsedAppointmentType
        None = 0
        All = 1
        Custom = 2
        NonRecurring = 3
        Recurring = 4
    End Enum

    Public Enum AppointmentConflictsMode
        Allowed = 0
        Forbidden = 1
        Custom = 2
    End Enum

    Public Enum AllowDisplayAppointmentForm
        [Auto] = 0
        Always = 1
        Never = 2
    End Enum

    Public Enum AllowDisplayAppointmentDependencyForm
        [Auto] = 0
        Always = 1
        Never = 2
    End Enum

    Public Enum SchedulerGroupType
        None = 0
        [Date] = 1
        Resource = 2
    End Enum

    Public Enum SchedulerViewType
        Day = 0
        Week = 1
        Month = 2
        WorkWeek = 3
        Timeline = 4
        FullWeek = 5
        Gantt = 6
        Agenda = 7
        Year = 8
    End Enum

    Public Enum FieldValueType
        [Object] = 0
        [String] = 1
        [Integer] = 2
        [Decimal] = 3
        [DateTime] = 4
        [Boolean] = 5
        Duration = 6
        Text = 7
    End Enum

    Public Enum DXColorSavingType
        [Default] = 0
        OleColor = 1
        ArgbColor = 2
        ColorString = 3
        ColorInstance = 4
    End Enum

    Public Enum AppointmentType
        Normal = 0
        Pattern = 1
        Occurrence = 2
        ChangedOccurrence = 3
        DeletedOccurrence = 4
    End Enum

    Public Enum AppointmentStatusType
        Free = 0
        Tentative = 1
        Busy = 2
        OutOfOffice = 3
        WorkingElsewhere = 4
        Custom = 5
    End Enum

    Public Enum SchedulerMenuItemId
        DefaultMenu = 0
        AppointmentMenu = 1
        RulerMenu = 2
        Custom = 3
    End Enum

    Public Enum AppointmentSnapToCellsMode
        [Auto] = 0
        Always = 1
        Never = 2
        Disabled = 3
    End Enum

    Public Class TimeInterval
        Public Sub New()
        End Sub
        Public Sub New(ByVal start As Date, ByVal [end] As Date)
            Me.Start = start
            Me.End = [end]
        End Sub
        Public Property Start As Date
        Public Property [End] As Date
        Public ReadOnly Property Duration As TimeSpan
            Get
                Return [End] - Start
            End Get
        End Property
    End Class

    Public Class TimeOfDayInterval
        Public Sub New()
        End Sub
        Public Sub New(ByVal start As TimeSpan, ByVal [end] As TimeSpan)
            Me.Start = start
            Me.End = [end]
        End Sub
        Public Property Start As TimeSpan
        Public Property [End] As TimeSpan
    End Class

    Public Class Reminder
        Public Property TimeBeforeStart As TimeSpan = TimeSpan.FromMinutes(15)
    End Class

    Public Class CustomFieldCollection
        Private ReadOnly m_Values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Default Public Property Item(ByVal name As String) As Object
            Get
                Dim v As Object = Nothing
                m_Values.TryGetValue(name, v)
                Return v
            End Get
            Set(value As Object)
                m_Values(name) = value
            End Set
        End Property
    End Class

    ' Sets the identifier of a persistent object (an appointment once the database has given it one).
    Public Interface IIdProvider
        Sub SetId(ByVal id As Object)
    End Interface

    ' A persistent object's values in the data row it was made from.
    Public Interface IPersistentObject
        ReadOnly Property Id As Object
        Function GetRow(ByVal storage As Object) As Object
        Function GetValue(ByVal storage As Object, ByVal columnName As String) As Object
        Sub SetValue(ByVal storage As Object, ByVal columnName As String, ByVal val As Object)
    End Interface

    ' The resource of an appointment that has none: its Id is what ResourceId holds then.
    Public NotInheritable Class ResourceEmpty
        Private Sub New()
        End Sub
        Public Shared ReadOnly Property Id As Object = New EmptyResourceId
        Public Shared ReadOnly Property Resource As New Resource With {.Id = Id}
    End Class

    Public NotInheritable Class EmptyResourceId
        Friend Sub New()
        End Sub
        Public Overrides Function ToString() As String
            Return "ResourceEmpty"
        End Function
    End Class

    Public Class Appointment
        Implements IIdProvider, IPersistentObject

        Public Property Id As Object Implements IPersistentObject.Id
        Public Property Subject As String = ""
        Public Property Description As String = ""
        Public Property Location As String = ""
        Public Property Start As Date
        Public Property [End] As Date
        Public Property AllDay As Boolean
        Public Property LabelKey As Object = 0
        Public Property StatusKey As Object = 0
        Public Property ResourceId As Object = ResourceEmpty.Id
        Public Property HasReminder As Boolean
        Public Property PercentComplete As Integer
        Public Property Type As AppointmentType
        Public ReadOnly Property Reminder As New Reminder
        Public Property CustomFields As New CustomFieldCollection
        Friend Property Row As Object
        Friend Property Storage As AppointmentStorage

        Public Property Duration As TimeSpan
            Get
                Return [End] - Start
            End Get
            Set(value As TimeSpan)
                [End] = Start + value
            End Set
        End Property

        Public Function GetRow(ByVal storage As Object) As Object Implements IPersistentObject.GetRow
            Return Row
        End Function

        Public Function GetValue(ByVal storage As Object, ByVal columnName As String) As Object Implements IPersistentObject.GetValue
            Dim drv = TryCast(Row, DataRowView)
            If drv IsNot Nothing AndAlso drv.Row.Table.Columns.Contains(columnName) Then Return drv(columnName)
            Return CustomFields(columnName)
        End Function

        ' Into the appointment's data row when it has the column, else into its custom fields.
        Public Sub SetValue(ByVal storage As Object, ByVal columnName As String, ByVal val As Object) Implements IPersistentObject.SetValue
            Dim drv = TryCast(Row, DataRowView)
            If drv IsNot Nothing AndAlso drv.Row.Table.Columns.Contains(columnName) Then drv.Row(columnName) = If(val, DBNull.Value) Else CustomFields(columnName) = val
        End Sub

        Private Sub SetId(ByVal id As Object) Implements IIdProvider.SetId
            Me.Id = id
        End Sub

        Public Sub BeginUpdate()
        End Sub

        ' An appointment of a storage goes through the storage's change (its AppointmentChanging, AppointmentsChanged).
        Public Sub EndUpdate()
            If Storage IsNot Nothing AndAlso Storage.Items.Contains(Me) Then Storage.Owner?.ChangeAppointment(Me)
        End Sub

        Public Sub CancelUpdate()
        End Sub

        Public Function Copy() As Appointment
            Dim a = DirectCast(MemberwiseClone(), Appointment)
            a.CustomFields = CustomFields
            Return a
        End Function

        Public Overrides Function ToString() As String
            Return $"{Start:g} - {[End]:g}  {Subject}"
        End Function
    End Class

    Public Class AppointmentMappingInfo
        Public Property AppointmentId As String = ""
        Public Property Start As String = ""
        Public Property [End] As String = ""
        Public Property Subject As String = ""
        Public Property Description As String = ""
        Public Property Location As String = ""
        Public Property AllDay As String = ""
        Public Property Label As String = ""
        Public Property Status As String = ""
        Public Property ResourceId As String = ""
        Public Property ReminderInfo As String = ""
        Public Property RecurrenceInfo As String = ""
        Public Property Type As String = ""
        Public Property PercentComplete As String = ""
        Public Property TimeZoneId As String = ""
    End Class

    Public Class ResourceMappingInfo
        Public Property Id As String = ""
        Public Property Caption As String = ""
        Public Property Color As String = ""
        Public Property Image As String = ""
        Public Property ParentId As String = ""
    End Class

    Public Class AppointmentLabelMappingInfo
        Public Property Id As String = ""
        Public Property DisplayName As String = ""
        Public Property MenuCaption As String = ""
        Public Property Color As String = ""
    End Class

    Public Class AppointmentStatusMappingInfo
        Inherits AppointmentLabelMappingInfo
        Public Property Brush As String = ""
    End Class

    Public Class CustomFieldMappingBase
        Public Sub New()
        End Sub
        Public Sub New(ByVal name As String, ByVal member As String)
            Me.Name = name
            Me.Member = member
        End Sub
        Public Sub New(ByVal name As String, ByVal member As String, ByVal valueType As FieldValueType)
            Me.New(name, member)
            Me.ValueType = valueType
        End Sub
        Public Property Name As String = ""
        Public Property Member As String = ""
        Public Property ValueType As FieldValueType
    End Class

    Public Class AppointmentCustomFieldMapping
        Inherits CustomFieldMappingBase
        Public Sub New()
        End Sub
        Public Sub New(ByVal name As String, ByVal member As String)
            MyBase.New(name, member)
        End Sub
        Public Sub New(ByVal name As String, ByVal member As String, ByVal valueType As FieldValueType)
            MyBase.New(name, member, valueType)
        End Sub
    End Class

    Public Class ResourceCustomFieldMapping
        Inherits CustomFieldMappingBase
        Public Sub New()
        End Sub
        Public Sub New(ByVal name As String, ByVal member As String)
            MyBase.New(name, member)
        End Sub
    End Class

    Public Class CustomFieldMappingCollection(Of T As CustomFieldMappingBase)
        Inherits ObjectModel.Collection(Of T)
        Public Sub AddRange(ByVal items As T())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class

    Public Class AppointmentLabel
        Public Sub New()
        End Sub
        Public Sub New(ByVal displayName As String)
            Me.DisplayName = displayName
            MenuCaption = displayName
        End Sub
        Public Property Id As Object
        Public Property DisplayName As String = ""
        Public Property MenuCaption As String = ""
        Public Property Color As Color
    End Class

    Public Class AppointmentStatus
        Public Sub New()
        End Sub
        Public Sub New(ByVal displayName As String)
            Me.DisplayName = displayName
            MenuCaption = displayName
        End Sub
        Public Property Id As Object
        Public Property DisplayName As String = ""
        Public Property MenuCaption As String = ""
        Public Property Type As AppointmentStatusType
        Public Property Brush As Brush
        Public Property Color As Color
    End Class

    Public Class AppointmentLabelCollection
        Inherits ObjectModel.Collection(Of AppointmentLabel)

        Public Function CreateNewLabel(ByVal displayName As String) As AppointmentLabel
            Return New AppointmentLabel(displayName) With {.Id = Count}
        End Function

        Public Function CreateNewLabel(ByVal id As Object, ByVal displayName As String) As AppointmentLabel
            Return New AppointmentLabel(displayName) With {.Id = id}
        End Function

        Public Sub AddRange(ByVal items As IEnumerable(Of AppointmentLabel))
            For Each i In items.ToList()
                Add(i)
            Next
        End Sub

        Public Function Find(ByVal match As Predicate(Of AppointmentLabel)) As AppointmentLabel
            Return Me.FirstOrDefault(Function(l) match(l))
        End Function

        ' A key that no label has (a new appointment's 0) gives the first label.
        Public Function GetById(ByVal id As Object) As AppointmentLabel
            Return If(Me.FirstOrDefault(Function(l) Object.Equals(l.Id, id)), Me.FirstOrDefault())
        End Function
    End Class

    Public Class AppointmentStatusCollection
        Inherits ObjectModel.Collection(Of AppointmentStatus)

        Public Function CreateNewStatus(ByVal displayName As String) As AppointmentStatus
            Return New AppointmentStatus(displayName) With {.Id = Count}
        End Function

        Public Function CreateNewStatus(ByVal id As Object, ByVal displayName As String) As AppointmentStatus
            Return New AppointmentStatus(displayName) With {.Id = id}
        End Function

        Public Sub AddRange(ByVal items As IEnumerable(Of AppointmentStatus))
            For Each i In items.ToList()
                Add(i)
            Next
        End Sub

        Public Function Find(ByVal match As Predicate(Of AppointmentStatus)) As AppointmentStatus
            Return Me.FirstOrDefault(Function(l) match(l))
        End Function

        ' A key that no status has (a new appointment's 0) gives the first status.
        Public Function GetById(ByVal id As Object) As AppointmentStatus
            Return If(Me.FirstOrDefault(Function(l) Object.Equals(l.Id, id)), Me.FirstOrDefault())
        End Function
    End Class

    Public Class AppointmentCollection
        Inherits ObjectModel.Collection(Of Appointment)
    End Class

    Public Class PersistentObjectStorageBase
        Private m_DataSource As Object
        Friend Owner As SchedulerStorageBase

        Public Property DataMember As String = ""
        Public Property ColorSaving As DXColorSavingType
        ''' <summary>
        ''' Has no effect in this stub: it never listens to the list's changes. Rows added to the
        ''' data source outside the storage appear only after a reload (setting DataSource,
        ''' RefreshData, EndUpdate or EndInit). DevExpress reloads on such list changes when this is
        ''' True.
        ''' </summary>
        Public Property AutoReload As Boolean = True

        Public Property DataSource As Object
            Get
                Return m_DataSource
            End Get
            Set(value As Object)
                m_DataSource = value
                Owner?.OnDataChanged()
            End Set
        End Property

        Friend Function Rows() As IList
            If m_DataSource Is Nothing Then Return New ArrayList
            Try
                Return If(TryCast(ListBindingHelper.GetList(m_DataSource, DataMember), IList), New ArrayList)
            Catch ex As ArgumentException
                Return New ArrayList
            End Try
        End Function

        Friend Shared Function Read(ByVal row As Object, ByVal member As String) As Object
            If row Is Nothing OrElse String.IsNullOrEmpty(member) Then Return Nothing
            Dim p = TypeDescriptor.GetProperties(row).Find(member, True)
            Dim v = p?.GetValue(row)
            Return If(IsDBNull(v), Nothing, v)
        End Function
    End Class

    Public Class AppointmentStorage
        Inherits PersistentObjectStorageBase

        Private m_Items As List(Of Appointment)

        Public ReadOnly Property Mappings As New AppointmentMappingInfo
        Public ReadOnly Property CustomFieldMappings As New CustomFieldMappingCollection(Of AppointmentCustomFieldMapping)
        Public ReadOnly Property Labels As New AppointmentLabelCollection
        Public ReadOnly Property Statuses As New AppointmentStatusCollection
        Public Property ResourceSharing As Boolean
        ''' <summary>
        ''' Ignored in this stub: WriteRow writes the mapped Id column whatever this holds, whereas
        ''' DevExpress does not pass appointment ids to the data source when this is False.
        ''' </summary>
        Public Property CommitIdToDataSource As Boolean = True

        ' The appointments made from the data source's rows.
        Public ReadOnly Property Items As List(Of Appointment)
            Get
                If m_Items Is Nothing Then Reload()
                Return m_Items
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Appointment
            Get
                Return Items(index)
            End Get
        End Property

        ''' <summary>
        ''' Only the id, subject, description, location, start, end, label, status, resource,
        ''' all-day and custom-field mappings are read. Type, PercentComplete, ReminderInfo and
        ''' RecurrenceInfo are ignored, so every loaded appointment stays Normal with no reminder.
        ''' DevExpress reads these mapped fields as well.
        ''' </summary>
        Friend Sub Reload()
            m_Items = New List(Of Appointment)
            For Each r In Rows()
                Dim a As New Appointment With {.Row = r, .Storage = Me}
                a.Id = Read(r, Mappings.AppointmentId)
                a.Subject = Convert.ToString(Read(r, Mappings.Subject))
                a.Description = Convert.ToString(Read(r, Mappings.Description))
                a.Location = Convert.ToString(Read(r, Mappings.Location))
                Dim s = Read(r, Mappings.Start)
                If TypeOf s Is Date Then a.Start = CDate(s)
                Dim e = Read(r, Mappings.End)
                a.End = If(TypeOf e Is Date, CDate(e), a.Start)
                a.LabelKey = Read(r, Mappings.Label)
                a.StatusKey = Read(r, Mappings.Status)
                a.ResourceId = If(Read(r, Mappings.ResourceId), ResourceEmpty.Id)
                Dim ad = Read(r, Mappings.AllDay)
                If TypeOf ad Is Boolean Then a.AllDay = CBool(ad)
                For Each m In CustomFieldMappings
                    a.CustomFields(m.Name) = Read(r, m.Member)
                Next
                m_Items.Add(a)
            Next
        End Sub

        Public Function CreateAppointment(ByVal type As AppointmentType) As Appointment
            Return New Appointment With {.Type = type}
        End Function

        Public Sub Add(ByVal appointment As Appointment)
            appointment.Storage = Me
            Items.Add(appointment)
            Owner?.OnAppointmentsInserted(appointment)
        End Sub

        ''' <summary>
        ''' Only drops the appointment from Items in this stub: neither AppointmentDeleting nor
        ''' AppointmentsDeleted is raised and its data row stays. DevExpress raises both events and
        ''' deletes the bound row.
        ''' </summary>
        Public Sub Remove(ByVal appointment As Appointment)
            Items.Remove(appointment)
        End Sub

        ' As a bound storage does: the new appointment's row, added to the data source with its mapped members.
        Friend Sub AddRow(ByVal a As Appointment)
            Dim list = TryCast(Rows(), IBindingList)
            If list Is Nothing OrElse Not list.AllowNew Then Return
            Dim row = list.AddNew()
            WriteRow(a, row)
            a.Row = row
        End Sub

        ' The appointment's mapped members into its data row.
        Friend Sub WriteRow(ByVal a As Appointment, ByVal row As Object)
            Dim reminder = If(a.HasReminder, New XElement("Reminders", New XElement("Reminder", New XAttribute("AlertTime", a.Start - a.Reminder.TimeBeforeStart))).ToString(), Nothing)
            Dim values As New List(Of KeyValuePair(Of String, Object)) From {
                New KeyValuePair(Of String, Object)(Mappings.AppointmentId, a.Id), New KeyValuePair(Of String, Object)(Mappings.Start, a.Start),
                New KeyValuePair(Of String, Object)(Mappings.End, a.End), New KeyValuePair(Of String, Object)(Mappings.Subject, a.Subject),
                New KeyValuePair(Of String, Object)(Mappings.Description, a.Description), New KeyValuePair(Of String, Object)(Mappings.Location, a.Location),
                New KeyValuePair(Of String, Object)(Mappings.AllDay, a.AllDay), New KeyValuePair(Of String, Object)(Mappings.Label, a.LabelKey),
                New KeyValuePair(Of String, Object)(Mappings.Status, a.StatusKey), New KeyValuePair(Of String, Object)(Mappings.Type, a.Type),
                New KeyValuePair(Of String, Object)(Mappings.ResourceId, If(TypeOf a.ResourceId Is EmptyResourceId, Nothing, a.ResourceId)),
                New KeyValuePair(Of String, Object)(Mappings.PercentComplete, a.PercentComplete), New KeyValuePair(Of String, Object)(Mappings.ReminderInfo, reminder)}
            values.AddRange(CustomFieldMappings.Select(Function(m) New KeyValuePair(Of String, Object)(m.Member, a.CustomFields(m.Name))))
            For Each v In values.Where(Function(x) Not String.IsNullOrEmpty(x.Key))
                TypeDescriptor.GetProperties(row).Find(v.Key, True)?.SetValue(row, If(v.Value, If(TypeOf row Is DataRowView, DBNull.Value, Nothing)))
            Next
            TryCast(row, IEditableObject)?.EndEdit()
        End Sub

        Public Function IsNewAppointment(ByVal appointment As Appointment) As Boolean
            Return appointment IsNot Nothing AndAlso appointment.Row Is Nothing
        End Function

        Public Function GetObjectValue(ByVal appointment As Appointment, ByVal columnName As String) As Object
            Return appointment?.GetValue(Owner, columnName)
        End Function

        Public Sub SetObjectValue(ByVal appointment As Appointment, ByVal columnName As String, ByVal value As Object)
            appointment?.SetValue(Owner, columnName, value)
        End Sub
    End Class

    Public Class Resource
        Public Property Id As Object
        Public Property Caption As String = ""
        Public Property Color As Color
        Public Property CustomFields As New CustomFieldCollection
        Friend Property Row As Object
        Public Function GetRow(ByVal storage As Object) As Object
            Return Row
        End Function
    End Class

    Public Class ResourceStorage
        Inherits PersistentObjectStorageBase

        Public ReadOnly Property Mappings As New ResourceMappingInfo
        Public ReadOnly Property CustomFieldMappings As New CustomFieldMappingCollection(Of ResourceCustomFieldMapping)

        ''' <summary>
        ''' Builds new Resource objects from the rows on every read, filling only Id and Caption.
        ''' The Color and custom-field mappings are ignored, and two reads never give the same
        ''' instances. DevExpress keeps one object per resource.
        ''' </summary>
        Public ReadOnly Property Items As List(Of Resource)
            Get
                Return Rows().Cast(Of Object)().Select(Function(r) New Resource With {.Row = r, .Id = Read(r, Mappings.Id), .Caption = Convert.ToString(Read(r, Mappings.Caption))}).ToList()
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Rows().Count
            End Get
        End Property
    End Class

    Public Class AppointmentLabelDataStorage
        Inherits PersistentObjectStorageBase
        Public ReadOnly Property Mappings As New AppointmentLabelMappingInfo
    End Class

    Public Class AppointmentStatusDataStorage
        Inherits PersistentObjectStorageBase
        Public ReadOnly Property Mappings As New AppointmentStatusMappingInfo
    End Class

    Public Class AppointmentDependencyStorage
        Inherits PersistentObjectStorageBase
    End Class

    Public Class PersistentObjectCancelEventArgs
        Inherits CancelEventArgs
        Public Sub New(ByVal obj As Object)
            [Object] = obj
        End Sub
        Public ReadOnly Property [Object] As Object
    End Class

    Public Delegate Sub PersistentObjectCancelEventHandler(sender As Object, e As PersistentObjectCancelEventArgs)

    Public Class PersistentObjectsEventArgs
        Inherits EventArgs
        Public Sub New(ByVal objects As IList)
            Me.Objects = objects
        End Sub
        Public ReadOnly Property Objects As IList
    End Class

    Public Delegate Sub PersistentObjectsEventHandler(sender As Object, e As PersistentObjectsEventArgs)

    Public MustInherit Class SchedulerStorageBase
        Inherits Component
        Implements ISupportInitialize

        Public ReadOnly Property Appointments As New AppointmentStorage
        Public ReadOnly Property Resources As New ResourceStorage
        Public ReadOnly Property AppointmentDependencies As New AppointmentDependencyStorage
        Public Property EnableReminders As Boolean = True
        Public Property TimeZoneId As String = ""
        Friend Event DataChanged As EventHandler

        Public Event AppointmentInserting As PersistentObjectCancelEventHandler
        Public Event AppointmentChanging As PersistentObjectCancelEventHandler
        Public Event AppointmentDeleting As PersistentObjectCancelEventHandler
        Public Event AppointmentsInserted As PersistentObjectsEventHandler
        Public Event AppointmentsChanged As PersistentObjectsEventHandler
        Public Event AppointmentsDeleted As PersistentObjectsEventHandler

        Protected Sub New()
            Appointments.Owner = Me
            Resources.Owner = Me
            AppointmentDependencies.Owner = Me
        End Sub

        Friend Sub OnDataChanged()
            Appointments.Reload()
            RaiseEvent DataChanged(Me, EventArgs.Empty)
        End Sub

        Friend Sub OnAppointmentsInserted(ByVal a As Appointment)
            Dim c As New PersistentObjectCancelEventArgs(a)
            RaiseEvent AppointmentInserting(Me, c)
            If c.Cancel Then
                Appointments.Items.Remove(a)
                Return
            End If
            Appointments.AddRow(a)
            RaiseEvent AppointmentsInserted(Me, New PersistentObjectsEventArgs(New List(Of Appointment) From {a}))
            RaiseEvent DataChanged(Me, EventArgs.Empty)
        End Sub

        ' False when a handler of AppointmentChanging refuses the change: the appointments are made again from their rows.
        ' Else the change goes into the appointment's row.
        Public Function ChangeAppointment(ByVal a As Appointment) As Boolean
            Dim c As New PersistentObjectCancelEventArgs(a)
            RaiseEvent AppointmentChanging(Me, c)
            If c.Cancel Then
                ' A refused change reloads every appointment from its row in this stub. The passed
                ' appointment and any other reference held by the caller are therefore no longer
                ' in Items. In DevExpress the same appointment objects stay in the storage.
                OnDataChanged()
                Return False
            End If
            If a.Row IsNot Nothing Then Appointments.WriteRow(a, a.Row)
            RaiseEvent AppointmentsChanged(Me, New PersistentObjectsEventArgs(New List(Of Appointment) From {a}))
            RaiseEvent DataChanged(Me, EventArgs.Empty)
            Return True
        End Function

        Public Function GetObjectValue(ByVal obj As Object, ByVal columnName As String) As Object
            Return TryCast(obj, Appointment)?.GetValue(Me, columnName)
        End Function

        Public Sub RefreshData()
            OnDataChanged()
        End Sub

        Public Sub BeginUpdate()
        End Sub

        Public Sub EndUpdate()
            OnDataChanged()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            OnDataChanged()
        End Sub
    End Class

    Public Class SchedulerStorage
        Inherits SchedulerStorageBase

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container?.Add(Me)
        End Sub
    End Class

    Public Class SchedulerDataStorage
        Inherits SchedulerStorageBase

        ''' <summary>
        ''' Setting these storages' DataSource only reloads the appointments in this stub. Their
        ''' Mappings are never read and Appointments.Labels and Statuses are not filled from them,
        ''' whereas in DevExpress the bound rows become the labels and statuses.
        ''' </summary>
        Public ReadOnly Property Labels As New AppointmentLabelDataStorage
        Public ReadOnly Property Statuses As New AppointmentStatusDataStorage

        Public Sub New()
            Labels.Owner = Me
            Statuses.Owner = Me
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            container?.Add(Me)
        End Sub
    End Class

    '--- views and options ---

    Public Class TimeRuler
        Public Property Caption As String = ""
        Public Property Visible As Boolean = True
        Public Property TimeZoneId As String = ""
    End Class

    Public Class TimeRulerCollection
        Inherits ObjectModel.Collection(Of TimeRuler)
    End Class

    Public Class AppointmentDisplayOptions
        Public Property SnapToCellsMode As AppointmentSnapToCellsMode
        Public Property ShowRecurrence As Boolean = True
        Public Property ShowReminder As Boolean = True
        Public Property StartTimeVisibility As Integer
        Public Property EndTimeVisibility As Integer
    End Class

    Public Class SchedulerViewBase
        Public Property Enabled As Boolean = True
        Public Property DisplayName As String = ""
        Public Property ShortDisplayName As String = ""
        Public Property ResourcesPerPage As Integer
        Public Property ShowWorkTimeOnly As Boolean
        Public Property TimeScale As TimeSpan = TimeSpan.FromMinutes(30)
        Public ReadOnly Property WorkTime As New TimeOfDayInterval(TimeSpan.FromHours(8), TimeSpan.FromHours(17))
        Public ReadOnly Property TimeRulers As New TimeRulerCollection
        Public ReadOnly Property AppointmentDisplayOptions As New AppointmentDisplayOptions
    End Class

    Public Class SchedulerViewRepository
        Public ReadOnly Property DayView As New SchedulerViewBase
        Public ReadOnly Property WeekView As New SchedulerViewBase
        Public ReadOnly Property WorkWeekView As New SchedulerViewBase
        Public ReadOnly Property FullWeekView As New SchedulerViewBase
        Public ReadOnly Property MonthView As New SchedulerViewBase
        Public ReadOnly Property TimelineView As New SchedulerViewBase
        Public ReadOnly Property GanttView As New SchedulerViewBase
        Public ReadOnly Property AgendaView As New SchedulerViewBase
        Public ReadOnly Property YearView As New SchedulerViewBase
    End Class

    Public Class SchedulerOptionsCustomization
        Public Property AllowAppointmentConflicts As AppointmentConflictsMode
        Public Property AllowAppointmentCopy As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowAppointmentCreate As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowAppointmentDelete As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowAppointmentDrag As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowAppointmentDragBetweenResources As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowAppointmentEdit As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowAppointmentMultiSelect As Boolean = True
        Public Property AllowAppointmentResize As UsedAppointmentType = UsedAppointmentType.All
        Public Property AllowDisplayAppointmentDependencyForm As AllowDisplayAppointmentDependencyForm
        Public Property AllowDisplayAppointmentForm As AllowDisplayAppointmentForm
        Public Property AllowInplaceEditor As UsedAppointmentType = UsedAppointmentType.All
    End Class

    Public Class SchedulerOptionsBehavior
        Public Property SelectOnRightClick As Boolean
        Public Property ShowRemindersForm As Boolean = True
        Public Property RecurrentAppointmentEditAction As Integer
    End Class

    Public Class SchedulerOptionsView
        Public Property ShowOnlyResourceAppointments As Boolean
        Public Property FirstDayOfWeek As Integer
        Public Property NavigationButtons As Object
    End Class

    Public Class SchedulerColorSchema
        Public Property Cell As Color
        Public Property CellBorder As Color
        Public Property CellBorderDark As Color
        Public Property CellLight As Color
        Public Property CellLightBorder As Color
        Public Property CellLightBorderDark As Color
    End Class

    Public Class SchedulerColorSchemaCollection
        Inherits ObjectModel.Collection(Of SchedulerColorSchema)
    End Class

    Public Class AppointmentBaseCollection
        Inherits ObjectModel.Collection(Of Appointment)
    End Class

    '--- event args ---

    Public Class AppointmentEventArgs
        Inherits EventArgs
        Public Sub New(ByVal appointment As Appointment)
            Me.Appointment = appointment
        End Sub
        Public ReadOnly Property Appointment As Appointment
    End Class

    Public Class AppointmentOperationEventArgs
        Inherits AppointmentEventArgs
        Public Sub New(ByVal appointment As Appointment)
            MyBase.New(appointment)
        End Sub
        Public Property Allow As Boolean = True
        Public Property Recurring As Boolean
    End Class

    Public Delegate Sub AppointmentOperationEventHandler(sender As Object, e As AppointmentOperationEventArgs)

    Public Class AppointmentConflictEventArgs
        Inherits AppointmentEventArgs
        Public Sub New(ByVal appointment As Appointment, ByVal clone As Appointment, ByVal conflicts As AppointmentBaseCollection)
            MyBase.New(appointment)
            AppointmentClone = clone
            Me.Conflicts = conflicts
        End Sub
        Public ReadOnly Property AppointmentClone As Appointment
        Public ReadOnly Property Conflicts As AppointmentBaseCollection
        Public Property Interval As TimeInterval
    End Class

    Public Delegate Sub AppointmentConflictEventHandler(sender As Object, e As AppointmentConflictEventArgs)

    Public Class AppointmentFormEventArgs
        Inherits AppointmentEventArgs
        Public Sub New(ByVal appointment As Appointment)
            MyBase.New(appointment)
        End Sub
        Public Property Handled As Boolean
        Public Property DialogResult As DialogResult
        Public Property OpenRecurrenceForm As Boolean
        Public Property [ReadOnly] As Boolean
        Public Property CommandSourceObject As Object
    End Class

    Public Delegate Sub AppointmentFormEventHandler(sender As Object, e As AppointmentFormEventArgs)

    Public Interface IAppointmentFlyoutData
        ReadOnly Property Appointment As Appointment
        Property ShowLocation As Boolean
        Property ShowReminder As Boolean
        Property Subject As String
    End Interface

    Public Class AppointmentFlyoutData
        Implements IAppointmentFlyoutData
        Public Sub New(ByVal appointment As Appointment)
            Me.Appointment = appointment
        End Sub
        Public ReadOnly Property Appointment As Appointment Implements IAppointmentFlyoutData.Appointment
        Public Property ShowLocation As Boolean = True Implements IAppointmentFlyoutData.ShowLocation
        Public Property ShowReminder As Boolean = True Implements IAppointmentFlyoutData.ShowReminder
        Public Property Subject As String = "" Implements IAppointmentFlyoutData.Subject
    End Class

    Public Class AppointmentFlyoutShowingEventArgs
        Inherits EventArgs
        Public Sub New(ByVal data As IAppointmentFlyoutData)
            FlyoutData = data
        End Sub
        Public ReadOnly Property FlyoutData As IAppointmentFlyoutData
        Public Property Control As Control
        Public Property Cancel As Boolean
    End Class

    Public Delegate Sub AppointmentFlyoutShowingEventHandler(sender As Object, e As AppointmentFlyoutShowingEventArgs)

    Public Class AppointmentImagesEventArgs
        Inherits EventArgs
        Public Sub New(ByVal viewInfo As Object)
            Me.ViewInfo = viewInfo
        End Sub
        Public ReadOnly Property ViewInfo As Object
        Public ReadOnly Property ImageInfoList As New List(Of Object)
        Public ReadOnly Property Appointment As Appointment
            Get
                Return TryCast(ViewInfo, Drawing.AppointmentViewInfo)?.Appointment
            End Get
        End Property
    End Class

    Public Delegate Sub AppointmentImagesEventHandler(sender As Object, e As AppointmentImagesEventArgs)

    Public Class AppointmentViewInfoCustomizingEventArgs
        Inherits EventArgs
        Public Sub New(ByVal viewInfo As Drawing.AppointmentViewInfo)
            Me.ViewInfo = viewInfo
        End Sub
        Public Property ViewInfo As Drawing.AppointmentViewInfo
    End Class

    Public Delegate Sub AppointmentViewInfoCustomizingEventHandler(sender As Object, e As AppointmentViewInfoCustomizingEventArgs)

    Public Class GraphicsCache
        Private ReadOnly m_Graphics As Graphics
        Public Sub New(ByVal g As Graphics)
            m_Graphics = g
        End Sub
        Public ReadOnly Property Graphics As Graphics
            Get
                Return m_Graphics
            End Get
        End Property
        Public Sub FillRectangle(ByVal brush As Brush, ByVal rect As Rectangle)
            m_Graphics?.FillRectangle(brush, rect)
        End Sub
        Public Sub FillRectangle(ByVal color As Color, ByVal rect As Rectangle)
            Using b As New SolidBrush(color)
                m_Graphics?.FillRectangle(b, rect)
            End Using
        End Sub
        ''' <summary>
        ''' Gives a new brush on each call, which the caller has to dispose. The DevExpress cache
        ''' reuses its brushes and disposes them itself.
        ''' </summary>
        Public Function GetSolidBrush(ByVal color As Color) As Brush
            Return New SolidBrush(color)
        End Function
    End Class

    Public Class CustomDrawObjectEventArgs
        Inherits EventArgs
        Public Sub New(ByVal objectInfo As Object, ByVal bounds As Rectangle, ByVal cache As GraphicsCache)
            Me.ObjectInfo = objectInfo
            Me.Bounds = bounds
            Me.Cache = cache
        End Sub
        Public ReadOnly Property ObjectInfo As Object
        Public ReadOnly Property Bounds As Rectangle
        Public ReadOnly Property Cache As GraphicsCache
        Public ReadOnly Property Graphics As Graphics
            Get
                Return Cache?.Graphics
            End Get
        End Property
        Public Property Handled As Boolean
        ''' <summary>
        ''' Draws nothing in this stub, where DevExpress draws the element's default look.
        ''' </summary>
        Public Sub DrawDefault()
        End Sub
    End Class

    Public Delegate Sub CustomDrawObjectEventHandler(sender As Object, e As CustomDrawObjectEventArgs)

    Public Class SchedulerPopupMenu
        Inherits DevExpress.Utils.Menu.DXPopupMenu
        Public Property Id As SchedulerMenuItemId
    End Class

    Public Class PopupMenuShowingEventArgs
        Inherits EventArgs
        Public Sub New(ByVal menu As SchedulerPopupMenu)
            Me.Menu = menu
        End Sub
        Public Property Menu As SchedulerPopupMenu
    End Class

    Public Delegate Sub PopupMenuShowingEventHandler(sender As Object, e As PopupMenuShowingEventArgs)

    ' Lists the storage's appointments; double-click raises EditAppointmentFormShowing.
    Public Class SchedulerControl
        Inherits UserControl
        Implements ISupportInitialize

        Private ReadOnly m_List As New ListBox With {.Dock = DockStyle.Fill, .IntegralHeight = False}
        Private m_Storage As SchedulerStorageBase
        Private m_Updating As Integer

        Public ReadOnly Property Views As New SchedulerViewRepository
        Public ReadOnly Property OptionsCustomization As New SchedulerOptionsCustomization
        Public ReadOnly Property OptionsBehavior As New SchedulerOptionsBehavior
        Public ReadOnly Property OptionsView As New SchedulerOptionsView
        Public ReadOnly Property LimitInterval As New TimeInterval(Date.MinValue, Date.MaxValue)
        Public ReadOnly Property ResourceColorSchemas As New SchedulerColorSchemaCollection
        Public Property Start As Date = Date.Today
        Public Property GroupType As SchedulerGroupType
        Public Property ActiveViewType As SchedulerViewType
        Public Property MenuManager As DevExpress.Utils.Menu.IDXMenuManager

        Public Event AllowAppointmentConflicts As AppointmentConflictEventHandler
        Public Event AllowAppointmentEdit As AppointmentOperationEventHandler
        Public Event AllowAppointmentResize As AppointmentOperationEventHandler
        Public Event AllowAppointmentDelete As AppointmentOperationEventHandler
        Public Event AppointmentFlyoutShowing As AppointmentFlyoutShowingEventHandler
        Public Event AppointmentViewInfoCustomizing As AppointmentViewInfoCustomizingEventHandler
        Public Event CustomDrawTimeCell As CustomDrawObjectEventHandler
        Public Event EditAppointmentFormShowing As AppointmentFormEventHandler
        Public Event InitAppointmentImages As AppointmentImagesEventHandler
        Public Event PopupMenuShowing As PopupMenuShowingEventHandler
        Public Event SelectionChanged As EventHandler

        Public Sub New()
            Controls.Add(m_List)
            AddHandler m_List.SelectedIndexChanged, Sub(s, e) RaiseEvent SelectionChanged(Me, EventArgs.Empty)
            AddHandler m_List.DoubleClick, AddressOf OnListDoubleClick
        End Sub

        Public ReadOnly Property DayView As SchedulerViewBase
            Get
                Return Views.DayView
            End Get
        End Property
        Public ReadOnly Property WeekView As SchedulerViewBase
            Get
                Return Views.WeekView
            End Get
        End Property
        Public ReadOnly Property WorkWeekView As SchedulerViewBase
            Get
                Return Views.WorkWeekView
            End Get
        End Property
        Public ReadOnly Property FullWeekView As SchedulerViewBase
            Get
                Return Views.FullWeekView
            End Get
        End Property
        Public ReadOnly Property MonthView As SchedulerViewBase
            Get
                Return Views.MonthView
            End Get
        End Property
        Public ReadOnly Property TimelineView As SchedulerViewBase
            Get
                Return Views.TimelineView
            End Get
        End Property
        Public ReadOnly Property AgendaView As SchedulerViewBase
            Get
                Return Views.AgendaView
            End Get
        End Property
        Public ReadOnly Property GanttView As SchedulerViewBase
            Get
                Return Views.GanttView
            End Get
        End Property

        Public Property DataStorage As SchedulerStorageBase
            Get
                Return m_Storage
            End Get
            Set(value As SchedulerStorageBase)
                If m_Storage IsNot Nothing Then RemoveHandler m_Storage.DataChanged, AddressOf OnStorageChanged
                m_Storage = value
                If value IsNot Nothing Then AddHandler value.DataChanged, AddressOf OnStorageChanged
                OnStorageChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Storage As SchedulerStorageBase
            Get
                Return m_Storage
            End Get
            Set(value As SchedulerStorageBase)
                DataStorage = value
            End Set
        End Property

        ' Raised when the storage is set or its data change (the resources list follows it).
        Friend Event StorageDataChanged As EventHandler

        Private Sub OnStorageChanged(sender As Object, e As EventArgs)
            RefreshData()
            RaiseEvent StorageDataChanged(Me, EventArgs.Empty)
        End Sub

        ' The resource lists bound to the scheduler: the resources ticked there are the ones it shows.
        Friend ReadOnly ResourceLists As New List(Of UI.ResourcesCheckedListBoxControl)
        Private m_SelectedInterval As TimeInterval

        ' The selected cells: until one is chosen, the first cell of the day view's work time on the start day.
        Public Property SelectedInterval As TimeInterval
            Get
                Return If(m_SelectedInterval, New TimeInterval(Start.Date + DayView.WorkTime.Start, Start.Date + DayView.WorkTime.Start + DayView.TimeScale))
            End Get
            Set(value As TimeInterval)
                m_SelectedInterval = value
            End Set
        End Property

        ' The first resource ticked in a bound resource list, else the first of the storage's resources.
        Public ReadOnly Property SelectedResource As Resource
            Get
                Dim ticked = ResourceLists.SelectMany(Function(l) l.CheckedItems.Cast(Of DevExpress.XtraEditors.Controls.CheckedListBoxItem)()).Select(Function(i) DirectCast(i.Value, UI.ResourceCheckedListBoxItem).Resource)
                Return If(ticked.FirstOrDefault(), If(m_Storage?.Resources.Items.FirstOrDefault(), ResourceEmpty.Resource))
            End Get
        End Property

        ' The new-appointment command: an appointment on the selected time and resource, shown through EditAppointmentFormShowing.
        Friend Sub NewAppointment()
            If m_Storage Is Nothing OrElse OptionsCustomization.AllowAppointmentCreate = UsedAppointmentType.None Then Return
            Dim a = m_Storage.Appointments.CreateAppointment(AppointmentType.Normal)
            a.Start = SelectedInterval.Start
            a.End = SelectedInterval.End
            a.ResourceId = SelectedResource.Id
            RaiseEvent EditAppointmentFormShowing(Me, New AppointmentFormEventArgs(a))
        End Sub

        Public ReadOnly Property SelectedAppointments As AppointmentBaseCollection
            Get
                Dim c As New AppointmentBaseCollection
                For Each a In m_List.SelectedItems.OfType(Of Appointment)()
                    c.Add(a)
                Next
                Return c
            End Get
        End Property

        Public Sub RefreshData()
            If m_Updating > 0 Then Return
            m_List.BeginUpdate()
            m_List.Items.Clear()
            If m_Storage IsNot Nothing Then
                For Each a In m_Storage.Appointments.Items.OrderBy(Function(x) x.Start)
                    If a.Start >= LimitInterval.Start AndAlso a.Start <= LimitInterval.End Then m_List.Items.Add(a)
                Next
            End If
            m_List.EndUpdate()
        End Sub

        Private Sub OnListDoubleClick(sender As Object, e As EventArgs)
            Dim a = TryCast(m_List.SelectedItem, Appointment)
            If a Is Nothing Then Return
            Dim allow As New AppointmentOperationEventArgs(a)
            If OptionsCustomization.AllowAppointmentEdit = UsedAppointmentType.Custom Then RaiseEvent AllowAppointmentEdit(Me, allow)
            If Not allow.Allow OrElse OptionsCustomization.AllowAppointmentEdit = UsedAppointmentType.None Then Return
            RaiseEvent EditAppointmentFormShowing(Me, New AppointmentFormEventArgs(a))
        End Sub

        Public Sub BeginUpdate()
            m_Updating += 1
        End Sub

        Public Sub EndUpdate()
            m_Updating = Math.Max(0, m_Updating - 1)
            RefreshData()
        End Sub

        Public Sub CancelUpdate()
            m_Updating = Math.Max(0, m_Updating - 1)
        End Sub

        Public Sub GoToToday()
            Start = Date.Today
        End Sub

        ''' <summary>
        ''' Empty in this stub; DevExpress opens a print preview of the scheduler.
        ''' </summary>
        Public Sub ShowPrintPreview()
        End Sub

        ' The layout that CLS_ControlsLayouts keeps (the active view and the grouping), through a stream.
        Public Sub SaveLayoutToStream(ByVal stream As IO.Stream)
            Call New XElement("Layout", New XAttribute("ActiveViewType", ActiveViewType), New XAttribute("GroupType", GroupType)).Save(stream)
        End Sub

        Public Sub RestoreLayoutFromStream(ByVal stream As IO.Stream)
            Dim layout = XElement.Load(stream)
            ActiveViewType = [Enum].Parse(GetType(SchedulerViewType), CStr(layout.Attribute("ActiveViewType")))
            GroupType = [Enum].Parse(GetType(SchedulerGroupType), CStr(layout.Attribute("GroupType")))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            RefreshData()
        End Sub
    End Class

    Public Class DateNavigator
        Inherits MonthCalendar
        Implements ISupportInitialize

        Public Property SchedulerControl As SchedulerControl
        Public Property CellPadding As System.Windows.Forms.Padding
        Public Property ShowFooter As Boolean = True
        Public Property ShowHeader As Boolean = True
        Public Property ShowTodayButton As Boolean = True
        Public Property StyleController As IStyleController
        Public Property EditValue As Object
        Public ReadOnly Property CalendarTimeProperties As New RepositoryItemTimeEdit
        Public ReadOnly Property CalendarAppearance As New CalendarAppearance

        Public Event DisableCalendarDate As DevExpress.XtraEditors.Calendar.DisableCalendarDateEventHandler

        Public Property DateTime As Date
            Get
                Return SelectionStart
            End Get
            Set(value As Date)
                If value >= MinDate AndAlso value <= MaxDate Then SetDate(value)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class CalendarAppearance
        Public ReadOnly Property DayCellSpecial As New AppearanceObject
        Public ReadOnly Property DayCell As New AppearanceObject
        Public ReadOnly Property Header As New AppearanceObject
    End Class

End Namespace

Namespace DevExpress.XtraScheduler.Drawing

    Public Class SchedulerViewCellBase
        Public Property Interval As DevExpress.XtraScheduler.TimeInterval
        Public Property Bounds As Rectangle
        Public Property Selected As Boolean
    End Class

    Public Class TimeCell
        Inherits SchedulerViewCellBase
    End Class

    Public Class HorizontalSingleWeekCell
        Inherits SchedulerViewCellBase
    End Class

    Public Class MonthSingleWeekCell
        Inherits SchedulerViewCellBase
    End Class

    Public Class AppointmentViewInfo
        Public Property Appointment As DevExpress.XtraScheduler.Appointment
        Public Property Status As DevExpress.XtraScheduler.AppointmentStatus
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property StatusItems As New List(Of Object)
    End Class

    Public Class TimeLineAppointmentViewInfo
        Inherits AppointmentViewInfo
    End Class

End Namespace

Namespace DevExpress.XtraScheduler.UI

    Public Class SchedulerBarController
        Inherits Component
        Implements ISupportInitialize

        Public Property Control As DevExpress.XtraScheduler.SchedulerControl
        Public ReadOnly Property BarItems As New List(Of Object)

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container?.Add(Me)
        End Sub

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ' The items act on the controller's scheduler: a new-appointment item makes a new appointment there.
        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
            ' Only new-appointment items are wired up, so every other object in BarItems does
            ' nothing when clicked. In DevExpress each scheduler bar item runs its command.
            For Each item In BarItems.OfType(Of NewAppointmentItem)()
                AddHandler item.ItemClick, Sub(s, e) Control?.NewAppointment()
            Next
        End Sub
    End Class

    Public Class ResourceCheckedListBoxItem
        Public Property Resource As DevExpress.XtraScheduler.Resource
        Public Overrides Function ToString() As String
            Return If(Resource?.Caption, "")
        End Function
    End Class

    ' The storage's resources with check boxes.
    Public Class ResourcesCheckedListBoxControl
        Inherits DevExpress.XtraEditors.CheckedListBoxControl

        Private m_Scheduler As DevExpress.XtraScheduler.SchedulerControl

        Public Event ItemChecking As DevExpress.XtraEditors.Controls.ItemCheckingEventHandler

        Public Property SchedulerControl As DevExpress.XtraScheduler.SchedulerControl
            Get
                Return m_Scheduler
            End Get
            Set(value As DevExpress.XtraScheduler.SchedulerControl)
                If m_Scheduler IsNot Nothing Then RemoveHandler m_Scheduler.StorageDataChanged, AddressOf FillResources
                m_Scheduler?.ResourceLists.Remove(Me)
                m_Scheduler = value
                value?.ResourceLists.Add(Me)
                If value IsNot Nothing Then AddHandler value.StorageDataChanged, AddressOf FillResources
                FillResources(Me, EventArgs.Empty)
            End Set
        End Property

        ' Lists the storage's resources, each checked, whenever they change (resources loaded after the
        ' scheduler is built); loading appointments leaves the list and its checks as they are.
        Private Sub FillResources(sender As Object, e As EventArgs)
            Dim resources = If(m_Scheduler?.DataStorage?.Resources.Items, New List(Of DevExpress.XtraScheduler.Resource))
            If resources.Select(Function(r) r.Id).SequenceEqual(Items.Cast(Of DevExpress.XtraEditors.Controls.CheckedListBoxItem).Select(Function(i) DirectCast(i.Value, ResourceCheckedListBoxItem).Resource.Id)) Then Return
            ' Listing them raises no ItemChecking nor ItemCheck: they are not checks made on the list.
            WithoutItemEvents(Sub()
                                  Items.Clear()
                                  For Each r In resources
                                      Items.Add(New DevExpress.XtraEditors.Controls.CheckedListBoxItem(New ResourceCheckedListBoxItem With {.Resource = r}), True)
                                  Next
                              End Sub)
            ' The first item is the selected one, as in the product's list boxes.
            If Items.Count > 0 Then SelectedIndex = 0
        End Sub

        Protected Overrides Sub OnItemCheck(ice As System.Windows.Forms.ItemCheckEventArgs)
            If m_SettingAll Then
                MyBase.OnItemCheck(ice)
                Return
            End If
            Dim e As New DevExpress.XtraEditors.Controls.ItemCheckingEventArgs(ice.Index, ice.NewValue, ice.CurrentValue)
            RaiseEvent ItemChecking(Me, e)
            If e.Cancel Then ice.NewValue = ice.CurrentValue
            MyBase.OnItemCheck(ice)
        End Sub
    End Class

    ' The stand-in's base of the appointment forms' lists: the items that its subclass takes from the storage,
    ' each listed by its name with the item (a label, a status) as its value.
    Public MustInherit Class StorageItemsEdit
        Inherits DevExpress.XtraEditors.ComboBoxEdit
        Private ReadOnly m_ItemsOf As Func(Of DevExpress.XtraScheduler.AppointmentStorage, IEnumerable(Of DevExpress.XtraEditors.Controls.ImageComboBoxItem))
        Private m_Storage As DevExpress.XtraScheduler.SchedulerStorageBase

        Protected Sub New(ByVal itemsOf As Func(Of DevExpress.XtraScheduler.AppointmentStorage, IEnumerable(Of DevExpress.XtraEditors.Controls.ImageComboBoxItem)))
            m_ItemsOf = itemsOf
        End Sub

        Public Property Storage As DevExpress.XtraScheduler.SchedulerStorageBase
            Get
                Return m_Storage
            End Get
            Set(value As DevExpress.XtraScheduler.SchedulerStorageBase)
                m_Storage = value
                Properties.Items.Clear()
                If value IsNot Nothing Then Properties.Items.AddRange(m_ItemsOf(value.Appointments).ToList())
            End Set
        End Property
    End Class

    Public Class AppointmentLabelEdit
        Inherits StorageItemsEdit

        Public Sub New()
            MyBase.New(Function(a) a.Labels.Select(Function(l) New DevExpress.XtraEditors.Controls.ImageComboBoxItem(l.DisplayName, l)))
        End Sub
    End Class

    Public Class AppointmentStatusEdit
        Inherits StorageItemsEdit

        Public Sub New()
            MyBase.New(Function(a) a.Statuses.Select(Function(l) New DevExpress.XtraEditors.Controls.ImageComboBoxItem(l.DisplayName, l)))
        End Sub

        Public Sub SelectItemByDescription(ByVal description As String)
            For i = 0 To Items.Count - 1
                If Convert.ToString(Items(i)) = description Then SelectedIndex = i
            Next
        End Sub
    End Class

    ' The storage's resources, each by its caption; ResourceId is the id of the one shown.
    Public Class AppointmentResourceEdit
        Inherits StorageItemsEdit

        Public Sub New()
            MyBase.New(Function(a) a.Owner.Resources.Items.Select(Function(r) New DevExpress.XtraEditors.Controls.ImageComboBoxItem(r.Caption, r.Id)))
        End Sub

        Public Property ResourceId As Object
            Get
                Return EditValue
            End Get
            Set(value As Object)
                EditValue = value
            End Set
        End Property
    End Class

    Public Class RepositoryItemDuration
        Inherits RepositoryItemComboBox
        Public Property DisabledStateText As String = ""
        Public Property ShowEmptyItem As Boolean
    End Class

    Public Class DurationEdit
        Inherits DevExpress.XtraEditors.ComboBoxEdit

        Protected Overrides Function CreateProperties() As RepositoryItemComboBox
            Return New RepositoryItemDuration
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemDuration
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemDuration)
            End Get
        End Property
    End Class

End Namespace
