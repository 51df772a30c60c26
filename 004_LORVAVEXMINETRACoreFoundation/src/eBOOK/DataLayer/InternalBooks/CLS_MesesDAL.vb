' Supplies a month lookup table, returning NumeroMes and NombreMes for rows with a positive
' num_doc from the header table resolved for the "Meses" book. Both the table lookup and the query
' use the global system connection string.
Namespace eBook.DataLayer.InternalBooks
    Public Class CLS_MesesDAL

        Public Const BookName As String = "Meses"

        Public Shared Function GetSimpleHelpTable() As DataTable
            Try
                Dim HeaderTableName As String = MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName(BookName, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)

                Dim sqlSelect As String =
                    String.Format("Select {0}, {1} FROM {2} WHERE num_doc > 0;", "NumeroMes", "NombreMes", HeaderTableName)
                Return PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sqlSelect, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)

            Catch ex As Exception
                ' The method name is prefixed so that both the console line and the rethrown
                ' exception show where the failure happened.
                Dim msgErr As String = String.Format("CLS__MesesDAL.GetSimpleHelpTable: {0}", ex.Message)
                Console.WriteLine(msgErr)
                Throw New Exception(msgErr)
            End Try
        End Function
    End Class
End Namespace
