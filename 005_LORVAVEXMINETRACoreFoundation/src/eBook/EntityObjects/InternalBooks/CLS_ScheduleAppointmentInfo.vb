' One activity of a schedule: who it is assigned to, its status, its three help links and a set of
' dates. StatusId uses an enum in which several names share one number. Parsing any of those names
' gives the same value, but converting a value back to a name may give any one of them.
Namespace eBook.EntityObjects.InternalBooks

    ''' <summary>
    ''' One activity of a schedule (Agenda book). The screens name the same statuses in several ways,
    ''' so those names share one value.
    ''' </summary>
    Public Class CLS_ScheduleAppointmentInfo

        ''' <summary>
        ''' Because members share values, Enum.ToString or GetName on a shared value may return any
        ''' of its names, so compare values and not names; for example Finished and Closed are both
        ''' 3.
        ''' </summary>
        Public Enum eStatus
            None = 0
            Nuevo = 0
            Registered = 0
            Notice = 1
            Planned = 1
            Approved = 1
            InProcess = 2
            Completed = 3
            Finished = 3
            Finish = 3
            Realizado = 3
            Closed = 3
            Canceled = 4
            Cancelled = 4
            Cancel = 4
        End Enum

        ''' <summary>
        ''' Long, unlike the Integer Ids of the other records here.
        ''' </summary>
        Public Property Id As Long
        Public Property ScheduleConfigCode As String = ""
        Public Property ActivityTypeName As String = ""
        Public Property SubActivityTypeName As String = ""
        Public Property AssignedUser As String = ""
        Public Property AsignadoPor As String = ""
        Public Property Supervisor As String = ""
        Public Property Supervisor2 As String = ""
        ''' <summary>
        ''' Defaults to 0, which is None, Nuevo and Registered at once.
        ''' </summary>
        Public Property StatusId As eStatus
        Public Property Comment As String = ""
        Public Property HighPriority As String = ""
        Public Property Notify As Boolean
        Public Property AllDay As Boolean
        Public Property Location As String = ""
        Public Property PercentComplete As Integer
        Public Property ReminderInfo As String = ""
        Public Property Type As Integer
        Public Property HelpId1 As Integer
        Public Property HelpId2 As Integer
        Public Property HelpId3 As Integer
        Public Property Help1 As String = ""
        Public Property Help2 As String = ""
        Public Property Help3 As String = ""
        Public Property Resultado As String = ""
        Public Property Meta As String = ""
        Public Property Enterado As String = ""
        ''' <summary>
        ''' Unset Date properties hold Date's default, midnight of 1 January 0001, not Nothing.
        ''' </summary>
        Public Property CreationDate As Date
        Public Property StartDate As Date
        ''' <summary>
        ''' Hour and minute are kept apart from StartDate, so a start time has to be read from all
        ''' three.
        ''' </summary>
        Public Property StartHour As Integer
        Public Property StartMinute As Integer
        Public Property EstimatedDate As Date
        Public Property OriginalDate As Date
        Public Property ReprogDate As Date
        Public Property ModificationDate As Date
        Public Property EndDate As Date
        Public Property CancelationDate As Date

    End Class
End Namespace
