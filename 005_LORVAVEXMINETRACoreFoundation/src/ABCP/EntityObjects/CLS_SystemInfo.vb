' Plain data holder for one system: a numeric id, then code, description and working path, all
' strings defaulting to empty.
Namespace ABCP.EntityObjects

    ''' <summary>
    ''' A system of dbTABSIST.
    ''' </summary>
    Public Class CLS_SystemInfo

        Public Property Id As Integer
        Public Property Code As String = ""
        Public Property Description As String = ""
        Public Property WorkingPath As String = ""

    End Class
End Namespace
