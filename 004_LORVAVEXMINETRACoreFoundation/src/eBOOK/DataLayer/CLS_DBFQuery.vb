' Reads a whole dBASE table into a DataTable through the Jet OLE DB provider, with the folder as
' the data source and the table name as the file. Errors are written to the console and produce
' Nothing instead of an exception.
Imports System.Data.OleDb
Namespace eBook.DataLayer
Public Class CLS_DBFQUERY

    Public Shared Function QueryDBF(ByVal TablaDBF As String, ByVal path As String) As DataTable
        Dim ocolumns(40) As DataColumn
        Dim sSQLQuery As String
        Dim dtTheQuery As New DataTable


        ' An empty path becomes ".", the current directory.
        If path.Length = 0 Then path = "."

        Try


            Dim u_conect As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Trim(path) + ";Extended Properties=dBASE IV;User ID=Admin;Password=")

            sSQLQuery = "SELECT * FROM " + Trim(TablaDBF) + ";"

            dtTheQuery = ExecuteOLEdbDatatable(u_conect, sSQLQuery)
            ' The result is named after the trimmed table name.
            If Not dtTheQuery Is Nothing Then dtTheQuery.TableName = Trim(TablaDBF)

            Return dtTheQuery

        Catch ex As Exception
            Console.WriteLine("Error en funcion QueryDBF: " + ex.Message)
            Return Nothing
        End Try
    End Function

    Private Shared Function ExecuteOLEdbDatatable(ByVal cn As OleDb.OleDbConnection, ByVal sql As String) As Data.DataTable
        Dim dt As New Data.DataTable
        Try
            Dim da As New OleDb.OleDbDataAdapter(sql, cn)
            ' Fill opens the closed connection itself and closes it again afterwards.
            da.Fill(dt)
            Return dt
        Catch ex As Exception
            Console.WriteLine("Error en ExecuteOLEdbDatatable: " + ex.Message)
            Return Nothing
        End Try
    End Function


End Class
End Namespace
