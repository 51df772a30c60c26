Namespace ABCP.EntityObjects

    ''' <summary>
    ''' A user of the Pass database (dbTABPASS). The eBook keeps a copy of the users in the book
    ''' TabPass_Sistema, whose columns the constants name.
    ''' </summary>
    Public Class CLS_UserInfo

        Public Const BookName As String = "TabPass_Sistema"
        Public Const TabpassIdField As String = "TabPass_Id"
        Public Const NamePwField As String = "NOMBREPW"

        Public Property Id As Integer
        Public Property Initials As String = ""
        Public Property Login As String = ""
        Public Property Name As String = ""
        Public Property Password As String = ""
        Public Property Email As String = ""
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
        Public Property MemberOf As List(Of CLS_RelGroupUserInfo)

    End Class
End Namespace
