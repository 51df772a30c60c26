' Passes a statistic report request (close date, hotel id and two statistic codes) to the data
' layer and returns its DataTable as is, with no checks or error wrapping.
Namespace Front.BusinessLayer

    Public Class CLS_StatisticReportsBAL

        Public Shared Function GetStatisticReport(CloseDate As Date, HotelId As Integer, StatCode1 As String, StatCode2 As String) As DataTable
            Dim t As DataTable
            t = DataLayer.CLS_StatisticReportsDAL.GetStatisticReport(CloseDate, HotelId, StatCode1, StatCode2)
            Return t
        End Function
    End Class

End Namespace
