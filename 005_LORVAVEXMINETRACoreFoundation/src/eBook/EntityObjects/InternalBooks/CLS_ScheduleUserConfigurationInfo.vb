' Display settings for the schedule screen: the working hours, the interval and view options, then
' a background, text and duration colour for each of five states. The Color properties default to
' Color.Empty, so an instance built in code has no colours until they are assigned.
Namespace eBook.EntityObjects.InternalBooks

    ''' <summary>
    ''' How the schedule screen looks for the users: hours, interval and a colour for each status.
    ''' </summary>
    Public Class CLS_ScheduleUserConfigurationInfo

        ''' <summary>
        ''' The hours are kept as strings, not times, so any parsing is done by the code that reads
        ''' them.
        ''' </summary>
        Public Property InitialHour As String = ""
        Public Property FinalHour As String = ""
        Public Property Interval As Integer
        Public Property AnticipationDays As Integer
        Public Property ViewExpiredActivities As String = ""
        Public Property GroupType As Integer
        Public Property ActiveViewType As Integer
        ''' <summary>
        ''' An Integer, not a Boolean like WorkTimeOnly.
        ''' </summary>
        Public Property SnapToCells As Integer
        Public Property WorkTimeOnly As Boolean
        Public Property AllowShowMultiSchedule As Boolean
        Public Property AllowScheduleChange As Boolean
        Public Property CalendarLocation As Integer
        ''' <summary>
        ''' These three colours are the set with no state in their names; each later set of three
        ''' carries its state in the name.
        ''' </summary>
        Public Property BackgroundColor As Color
        Public Property TextColor As Color
        Public Property DurationColor As Color
        Public Property BackgroundInProcessColor As Color
        Public Property TextInProcessColor As Color
        Public Property DurationInProcessColor As Color
        Public Property BackgroundFinishedColor As Color
        Public Property TextFinishedColor As Color
        Public Property DurationFinishedColor As Color
        Public Property BackgroundCancelledColor As Color
        Public Property TextCancelledColor As Color
        Public Property DurationCancelledColor As Color
        ''' <summary>
        ''' Finalizado has its own set, apart from Finished.
        ''' </summary>
        Public Property BackgroundFinalizadoColor As Color
        Public Property TextFinalizadoColor As Color
        Public Property DurationFinalizadoColor As Color

    End Class
End Namespace
