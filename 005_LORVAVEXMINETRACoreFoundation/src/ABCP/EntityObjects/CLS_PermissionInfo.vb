Namespace ABCP.EntityObjects

    ''' <summary>
    ''' A permission of a system (dbPERMISOS); Index is its position within the system.
    ''' </summary>
    Public Class CLS_PermissionInfo

        Public Property Id As Integer
        Public Property SystemId As Integer
        Public Property Index As Integer
        Public Property Description As String = ""

    End Class
End Namespace
