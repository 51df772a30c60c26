' Plain data holder for one user-to-group link: the link id, user and group ids, the group's key
' text, a status, and who created it and when.
Namespace ABCP.EntityObjects

    ''' <summary>
    ''' A user's membership of a group (dbREL_GROUP_USER).
    ''' </summary>
    Public Class CLS_RelGroupUserInfo

        ''' <summary>
        ''' XmlType gives this nested enum its own XML type name, RelGroupUserStatus, instead of
        ''' eStatus.
        ''' </summary>
        <System.Xml.Serialization.XmlType("RelGroupUserStatus")>
        Public Enum eStatus
            Enabled = 1
        End Enum

        Public Property Id As Long
        Public Property UserId As Integer
        Public Property GroupId As Integer
        Public Property ClaveGroup As String = ""
        Public Property Status As eStatus
        Public Property CreateUser As Integer
        Public Property CreateDate As Date

    End Class
End Namespace
