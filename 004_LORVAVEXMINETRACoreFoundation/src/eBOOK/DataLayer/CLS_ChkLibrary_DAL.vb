' Every method takes an optional connection string and resolves it through Connection, so one
' object can query both the source and the target database of a copy without changing its own
' ConnectionString. ExistTableName asks INFORMATION_SCHEMA directly, while the two table-name
' lookups hand the resolved string to a new CLS_MAESTRA and return its answer.
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA

Namespace eBOOK.DataLayer
    ''' <summary>
    ''' What copying a library between projects reads from a database: whether a table exists and
    ''' the tables of a book. An empty connection string means this object's own.
    ''' </summary>
    Public Class CLS_ChkLibrary_DAL

        Public Property ConnectionString As String

        Public Sub New()
            ' Stays Nothing when CONFIG is unset; then a connection string only comes from a
            ' non-empty NewConnectionString argument.
            If [GLOBAL].CONFIG IsNot Nothing Then ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
        End Sub

        Private Function Connection(ByVal NewConnectionString As String) As String
            ' Uses IsNullOrEmpty, so both Nothing and the default argument fall back to
            ' ConnectionString.
            Return If(String.IsNullOrEmpty(NewConnectionString), ConnectionString, NewConnectionString)
        End Function

        Public Function ExistTableName(ByVal TableName As String, Optional ByVal NewConnectionString As String = "") As Boolean
            Using cn As New SqlConnection(Connection(NewConnectionString))
                cn.Open()
                Dim Cmd As New SqlCommand("select count(*) from INFORMATION_SCHEMA.TABLES where TABLE_NAME = @TABLE", cn)
                Cmd.Parameters.AddWithValue("@TABLE", TableName)
                ' Matches the name in any schema, so a table of that name under any owner counts.
                ' count(*) always returns a row, so the cast never sees NULL.
                Return CInt(Cmd.ExecuteScalar()) > 0
            End Using
        End Function

        Public Function GetHeaderTableName(ByVal BookName As String, Optional ByVal NewConnectionString As String = "") As String
            Return New CLS_MAESTRA With {.ConnectionString = Connection(NewConnectionString)}.GetHeaderTableName(BookName)
        End Function

        Public Function GetDetailtableName(ByVal BookName As String, Optional ByVal NewConnectionString As String = "") As String
            Return New CLS_MAESTRA With {.ConnectionString = Connection(NewConnectionString)}.GetDetailTableName(BookName)
        End Function

    End Class
End Namespace
