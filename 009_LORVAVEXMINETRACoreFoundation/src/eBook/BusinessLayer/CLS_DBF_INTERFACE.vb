' Guards a DBF table query: blank arguments or any error yield Nothing instead of an exception.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer

Namespace eBook.BusinessLayer

    Public Class CLS_DBF_INTERFACE

        Public Shared Function getDBFTable(ByVal TableName As String, ByVal Path As String) As DataTable
            Try
                ' Whitespace-only names or paths count as missing, so no query runs.
                If TableName IsNot Nothing AndAlso TableName.Trim <> "" AndAlso Path IsNot Nothing AndAlso Path.Trim <> "" Then
                    Return CLS_DBFQUERY.QueryDBF(TableName, Path)
                Else
                    Return Nothing
                End If

            Catch ex As Exception
                ' Logs the failing method's name, and the Return below gives callers Nothing, the
                ' same result as for bad arguments.
                Console.WriteLine("Error en la función CLS_DBF_INTERFACE.getDBFTable(" & ex.TargetSite.Name & "): " & ex.Message)
                Return Nothing
            End Try
        End Function

    End Class
End Namespace
