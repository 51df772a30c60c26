' Plain data holder for a super user: identity and login credentials, contact details, position in
' a hierarchy, mail use, day and hour range values, and group memberships.
Namespace ABCP.EntityObjects

    ''' <summary>
    ''' A super user, kept in the corporate database.
    ''' </summary>
    Public Class CLS_SuperUserInfo

        Public Property Id As Integer
        Public Property Initials As String = ""
        Public Property Login As String = ""
        Public Property Name As String = ""
        Public Property Password As String = ""
        Public Property Email As String = ""
        Public Property Telefono As String = ""
        Public Property Code As String = ""
        Public Property PositionId As Integer
        Public Property Level As Integer
        Public Property ChiefId As Integer
        Public Property UseMail As Boolean
        Public Property Days As String = ""
        Public Property InitialDay As Short
        Public Property FinalDay As Short
        Public Property InitialHour As Date
        Public Property FinalHour As Date
        ''' <summary>
        ''' It has no initializer, so MemberOf is Nothing rather than an empty list until a caller
        ''' assigns it.
        ''' </summary>
        Public Property MemberOf As List(Of CLS_RelGroupUserInfo)

    End Class
End Namespace
