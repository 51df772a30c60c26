Namespace CRM.EntityObjects

    ''' <summary>
    ''' A sales campaign (book iCRM_Campain).
    ''' </summary>
    Public Class CLS_CampainInfo

        Public Property Id As Long
        Public Property Name As String = ""
        Public Property Description As String = ""

    End Class
End Namespace
