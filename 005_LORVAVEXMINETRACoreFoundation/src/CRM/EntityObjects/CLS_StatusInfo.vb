' Plain data holder: a long id plus code, name and description strings that default to empty.
Namespace CRM.EntityObjects

    ''' <summary>
    ''' A customer status.
    ''' </summary>
    Public Class CLS_StatusInfo

        Public Property Id As Long
        Public Property Code As String = ""
        Public Property Name As String = ""
        Public Property Description As String = ""

    End Class
End Namespace
