' Converts two fixed date-time strings to Date, shows the seconds between them, and shows a
' generic message if conversion fails.
Namespace ABCP_NET
Module PF100010
    Public Function ActualizaPublecom_(ByVal usr As ABCP_NET.CLS_USUARIO) As Integer
        Try
            Dim cdt1 As Date
            Dim cdt2 As Date

            Dim cstring1 As String = "09/05/2005 15:45:15"
            Dim cstring2 As String = "09/05/2005 16:46:15"

            cdt1 = cstring1
            cdt2 = cstring2

            ' Both strings have the same date part and differ by one hour and one minute, so the
            ' result is 3660.
            Dim nresp As Long = DateDiff(DateInterval.Second, cdt1, cdt2)

            MessageBox.Show("SEGUNDOS: " & nresp.ToString)

        Catch ex As Exception
            MessageBox.Show("ERROR")
        Finally
        End Try

    End Function

End Module
End Namespace
