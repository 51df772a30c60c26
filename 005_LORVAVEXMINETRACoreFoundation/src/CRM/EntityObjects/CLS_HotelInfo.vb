' Plain data holder for a hotel: its identity, the server and port of its statistics service, the
' statistic type and an administrator email.
Namespace CRM.EntityObjects

    ''' <summary>
    ''' A hotel whose statistics service is read (book CRM_Hotels).
    ''' </summary>
    Public Class CLS_HotelInfo

        ''' <summary>
        ''' Name of the book that holds these records.
        ''' </summary>
        Public Const BookName As String = "CRM_Hotels"

        Public Property Id As Integer
        Public Property Code As String = ""
        Public Property Name As String = ""
        Public Property Description As String = ""
        Public Property Server As String = ""
        Public Property Port As Integer
        Public Property StatType As String = ""
        Public Property EmailHotelAdministrator As String = ""

    End Class
End Namespace
