' Plain data holder: a long id plus name and description, both defaulting to empty.
Namespace CRM.EntityObjects

    ''' <summary>
    ''' A sales office.
    ''' </summary>
    Public Class CLS_SalesOfficeInfo

        Public Property Id As Long
        Public Property Name As String = ""
        Public Property Description As String = ""

    End Class
End Namespace
