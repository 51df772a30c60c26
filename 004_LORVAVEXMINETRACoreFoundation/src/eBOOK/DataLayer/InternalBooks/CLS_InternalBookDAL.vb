Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBOOK.DataLayer.InternalBooks
    ''' <summary>
    ''' What the data layers of the internal books share: the connection (the system database
    ''' unless set), the book's header table, reading its live rows (NUM_DOC above 0) and the
    ''' logical delete, which turns NUM_DOC negative.
    ''' </summary>
    Public MustInherit Class CLS_InternalBookDAL

        Protected MustOverride ReadOnly Property InternalBookName As String

        Public Property ConnectionString As String

        Public Sub New()
            If [GLOBAL].CONFIG IsNot Nothing Then ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
        End Sub

        Protected Function HeaderTableName() As String
            Return New CLS_MAESTRA With {.ConnectionString = ConnectionString}.GetHeaderTableName(InternalBookName)
        End Function

        Protected Function DetailTableName() As String
            Return New CLS_MAESTRA With {.ConnectionString = ConnectionString}.GetDetailTableName(InternalBookName)
        End Function

        ''' <summary>
        ''' The live rows of the header table that meet Where, which may name parameters given in
        ''' pairs (name, value).
        ''' </summary>
        Protected Function SelectRows(ByVal Where As String, ByVal ParamArray Parameters As Object()) As DataTable
            Return Query(String.Format("select * from [{0}] where NUM_DOC > 0{1}", HeaderTableName(), If(String.IsNullOrEmpty(Where), "", " and " & Where)), Parameters)
        End Function

        Protected Function Query(ByVal Sql As String, ByVal ParamArray Parameters As Object()) As DataTable
            Using cn As New SqlConnection(ConnectionString)
                Dim da As New SqlDataAdapter(Sql, cn)
                For i As Integer = 0 To Parameters.Length - 2 Step 2
                    da.SelectCommand.Parameters.AddWithValue(CStr(Parameters(i)), If(Parameters(i + 1), DBNull.Value))
                Next
                Dim dt As New DataTable
                da.Fill(dt)
                Return dt
            End Using
        End Function

        Protected Function FirstRow(ByVal dt As DataTable) As DataRow
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then Return dt.Rows(0)
            Return Nothing
        End Function

        ''' <summary>
        ''' Marks the row deleted; returns the number of rows changed.
        ''' </summary>
        Public Overridable Function Delete(ByVal Id As Integer) As Integer
            Return CInt(Query(String.Format("update [{0}] set NUM_DOC = NUM_DOC * -1 where NUM_DOC = @ID; select @@ROWCOUNT", HeaderTableName()), "@ID", Id).Rows(0)(0))
        End Function

        Protected Shared Function Text(ByVal Row As DataRow, ByVal Column As String) As String
            Return Row(Column).ToString.Trim
        End Function

        Protected Shared Function Number(ByVal Row As DataRow, ByVal Column As String) As Integer
            If IsDBNull(Row(Column)) Then Return 0
            Return CInt(Row(Column))
        End Function

        Protected Shared Function Flag(ByVal Row As DataRow, ByVal Column As String) As Boolean
            If IsDBNull(Row(Column)) Then Return False
            Return CBool(Row(Column))
        End Function

    End Class
End Namespace
