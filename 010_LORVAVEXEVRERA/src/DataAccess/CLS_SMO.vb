' Copies a SQL Server database table by table using only queries: CopyDatabase creates the target
' database, lists the source's base tables and hands each to CopyTable. CopyTable rebuilds the
' table from INFORMATION_SCHEMA.COLUMNS, with TypeSize supplying lengths and precisions, then
' copies the rows one parameterized INSERT at a time.
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA.DataAccess.EntityObjects

Namespace DataAccess
''' <summary>
''' Copies a whole database between servers, as SQL Server Management Objects' transfer does:
''' the target database is created, then each table of the source with its columns and rows.
''' </summary>
Public Class CLS_SMO

    ''' <summary>
    ''' True when every table was copied; False when any step failed (the reason goes to the console).
    ''' </summary>
    Public Function CopyDatabase(ByVal Source As CLS_SQLConnectionInfo, ByVal Target As CLS_SQLConnectionInfo) As Boolean
        ' Any exception in any step ends the copy with False; tables copied before it remain in
        ' the target.
        Try
            Dim sourceCs As String = SqlHelper.BuildSQLConnectionString(Source.Server, Source.UserName, Source.Password, Source.Database)
            Dim targetCs As String = SqlHelper.BuildSQLConnectionString(Target.Server, Target.UserName, Target.Password, Target.Database)
            ' The target database must exist before the CREATE TABLE statements run against
            ' targetCs.
            SqlHelper.CreateDatabase(Target.Server, Target.UserName, Target.Password, Target.Database)
            ' Only base tables are listed, so views are not copied.
            Dim tables As DataTable = SqlHelper.ExecuteDatatable("SELECT TABLE_NAME FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_TYPE = 'BASE TABLE'", sourceCs)
            For Each table As DataRow In tables.Rows
                CopyTable(table("TABLE_NAME").ToString, sourceCs, targetCs)
            Next
            Return True
        Catch ex As Exception
            Console.WriteLine("CLS_SMO.CopyDatabase: {0}", ex.Message)
            Return False
        End Try
    End Function

    Private Shared Sub CopyTable(ByVal Name As String, ByVal SourceCs As String, ByVal TargetCs As String)
        Dim columns As DataTable = SqlHelper.ExecuteDatatable(
            "SELECT COLUMN_NAME, DATA_TYPE, CHARACTER_MAXIMUM_LENGTH, NUMERIC_PRECISION, NUMERIC_SCALE, IS_NULLABLE, " &
            "COLUMNPROPERTY(OBJECT_ID(TABLE_NAME), COLUMN_NAME, 'IsIdentity') AS IS_IDENTITY FROM INFORMATION_SCHEMA.COLUMNS " &
            "WHERE TABLE_NAME = @Table ORDER BY ORDINAL_POSITION", New Hashtable From {{"@Table", Name}}, SourceCs, 30)
        Dim definitions As New List(Of String)
        Dim identity As Boolean = False
        For Each col As DataRow In columns.Rows
            ' COLUMNPROPERTY returns 1 for an identity column; a NULL reads as not identity. Any
            ' identity column switches the insert to IDENTITY_INSERT mode below.
            Dim isIdentity As Boolean = Not IsDBNull(col("IS_IDENTITY")) AndAlso CInt(col("IS_IDENTITY")) = 1
            identity = identity OrElse isIdentity
            ' Each definition reads, for example, [ID] int IDENTITY(1,1) NOT NULL or [NAME]
            ' nvarchar(50) NULL.
            definitions.Add(String.Format("[{0}] {1}{2}{3} {4}", col("COLUMN_NAME"), col("DATA_TYPE"), TypeSize(col), If(isIdentity, " IDENTITY(1,1)", ""),
                                          If(col("IS_NULLABLE").ToString = "YES", "NULL", "NOT NULL")))
        Next
        SqlHelper.ExecuteNonQuery(String.Format("CREATE TABLE [{0}] ({1})", Name, String.Join(", ", definitions)), TargetCs)

        Dim rows As DataTable = SqlHelper.ExecuteDatatable(String.Format("SELECT * FROM [{0}]", Name), SourceCs)
        ' An empty table is created but gets no inserts.
        If rows.Rows.Count = 0 Then Return
        Dim names As String = String.Join(", ", rows.Columns.Cast(Of DataColumn).Select(Function(c) "[" & c.ColumnName & "]"))
        ' Parameters are named by column position, @p0, @p1 and so on, in the same order as the
        ' column names.
        Dim values As String = String.Join(", ", rows.Columns.Cast(Of DataColumn).Select(Function(c, i) "@p" & i))
        Dim insert As String = String.Format("INSERT INTO [{0}] ({1}) VALUES ({2})", Name, names, values)
        ' Rows keep their ids, so the identity column takes the values given.
        If identity Then insert = String.Format("SET IDENTITY_INSERT [{0}] ON; {1}; SET IDENTITY_INSERT [{0}] OFF;", Name, insert)
        For Each row As DataRow In rows.Rows
            Dim pars As New Hashtable
            For i As Integer = 0 To rows.Columns.Count - 1
                ' Values are bound by the same positions, so row(i) fills @pi.
                pars.Add("@p" & i, row(i))
            Next
            SqlHelper.ExecuteNonQuery(insert, pars, TargetCs, 30)
        Next
    End Sub

    ''' <summary>
    ''' The length or precision that follows the type name: (50), (MAX), (18,0) or nothing.
    ''' </summary>
    Private Shared Function TypeSize(ByVal Col As DataRow) As String
        Dim type As String = Col("DATA_TYPE").ToString.ToLower
        If {"char", "varchar", "nchar", "nvarchar", "binary", "varbinary"}.Contains(type) AndAlso Not IsDBNull(Col("CHARACTER_MAXIMUM_LENGTH")) Then
            Dim length As Integer = CInt(Col("CHARACTER_MAXIMUM_LENGTH"))
            ' CHARACTER_MAXIMUM_LENGTH is -1 for MAX types: nvarchar with -1 gives (MAX), with 50
            ' gives (50).
            Return If(length < 0, "(MAX)", "(" & length & ")")
        End If
        ' Decimal and numeric take precision and scale, as (18,2); every other type, such as int,
        ' gets nothing.
        If {"decimal", "numeric"}.Contains(type) Then Return String.Format("({0},{1})", Col("NUMERIC_PRECISION"), Col("NUMERIC_SCALE"))
        Return ""
    End Function

End Class
End Namespace
