Namespace eBook.EntityObjects.InternalBooks

    ''' <summary>
    ''' A type of schedule activity (its DescrTipo).
    ''' </summary>
    Public Class CLS_ScheduleActivityTypeInfo

        Public Property Id As Integer
        Public Property Name As String = ""

    End Class
End Namespace
