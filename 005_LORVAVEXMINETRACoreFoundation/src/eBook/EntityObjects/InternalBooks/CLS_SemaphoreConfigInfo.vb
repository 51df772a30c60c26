' A traffic-light configuration. It holds one principal report, plus a report, a filter and a
' description for each of green, yellow and red. It is tied to a schedule and a workspace, and
' unset ids are 0.
Namespace eBook.EntityObjects.InternalBooks

    ''' <summary>
    ''' A traffic-light (semáforo) configuration: a report and a filter for each colour.
    ''' </summary>
    Public Class CLS_SemaphoreConfigInfo

        Public Property Id As Integer
        Public Property Code As String = ""
        Public Property Name As String = ""
        Public Property Description As String = ""
        Public Property ScheduleId As Integer
        Public Property WorkspaceId As Integer
        Public Property PrincipalReportId As Integer
        ''' <summary>
        ''' Each colour has its own report id here, its own filter id and its own description below;
        ''' a change to one colour must touch all three.
        ''' </summary>
        Public Property ReportGreenId As Integer
        Public Property ReportYellowId As Integer
        Public Property ReportRedId As Integer
        Public Property GreenFilterId As Integer
        Public Property YellowFilterId As Integer
        Public Property RedFilterId As Integer
        Public Property DescriptionGreen As String = ""
        Public Property DescriptionYellow As String = ""
        Public Property DescriptionRed As String = ""
        ''' <summary>
        ''' False on a new instance.
        ''' </summary>
        Public Property UsarAgenda As Boolean

    End Class
End Namespace
