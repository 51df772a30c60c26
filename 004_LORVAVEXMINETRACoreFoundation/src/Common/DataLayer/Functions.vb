' Loads SQL query results into DataTables and derives the count query used for progress reporting.
' The GetDataTable overloads open a SqlConnection, read the schema from the data reader, build an
' empty table with TableOfSchema and copy each row in. The overload with progress arguments first
' runs CountQuery on the same statement to set the maximum. The field-list overload only assembles
' a SELECT statement and hands it to the progress overload.
Imports LORVAVEX.EVRERA

Namespace Common.DataLayer
Public Module Functions

#Region "Functions"

    ''' <summary>
    ''' The count query of a select: everything from its first FROM set off by white space, a line
    ''' break included, under "select count(*)", without a closing ORDER BY, which a count can't
    ''' take. "SELECT a, b FROM t WHERE x=1 ORDER BY a" gives "select count(*)  FROM t WHERE x=1".
    ''' Without such a FROM the result is not valid SQL, and running it fails.
    ''' </summary>
    Public Function CountQuery(ByVal SelectStatement As String) As String
        ' The ORDER BY pattern is anchored to the end of the text and allows only balanced
        ' parentheses one level deep, so a trailing ORDER BY ROUND(a, 2) is removed, while an
        ' ORDER BY inside a subquery, followed by that subquery's closing parenthesis, is left in
        ' place.
        Return System.Text.RegularExpressions.Regex.Replace("select count(*) " & SelectStatement.Substring(System.Text.RegularExpressions.Regex.Match(SelectStatement, "\sFROM\s", System.Text.RegularExpressions.RegexOptions.IgnoreCase).Index), "\sORDER\s+BY\s[^()]*(\([^()]*\)[^()]*)*$", "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
    End Function

    ''' <summary>
    ''' An empty table with a column for each column of a reader's schema, of its type. A name that
    ''' repeats gets a generated one, so the columns stay in step with the reader's GetValues.
    ''' </summary>
    Public Function TableOfSchema(ByVal SchemaTable As DataTable) As DataTable
        Dim dt As New DataTable
        For Each row As DataRow In SchemaTable.Rows
            ' DataType holds a System.Type whose ToString is its full name, such as System.Int32,
            ' and Type.GetType turns that back into the type; an empty name makes the collection
            ' generate one such as Column1.
            dt.Columns.Add(If(dt.Columns.Contains(row("ColumnName").ToString), "", row("ColumnName").ToString), Type.GetType(row("DataType").ToString))
        Next
        Return dt
    End Function

    ''' <summary>
    ''' Builds select &lt;fields&gt; from &lt;table&gt; with an optional where clause and loads it
    ''' with progress. Blank or Nothing entries in Fields are skipped, and an empty or Nothing list
    ''' selects *; Fields A, blank, B with table T and filter X=1 give select A, B from T where X=1.
    ''' Returns Nothing without querying when the table or connection string is blank, or when every
    ''' entry in Fields is blank.
    ''' </summary>
    Public Function GetDataTable(ByVal Fields As List(Of String), ByVal TableName As String, ByVal FilterString As String, ByVal ConnectionString As String, ByRef ProgressValue As Integer, ByRef ProgressMaximum As Integer) As DataTable
        Dim dt As DataTable = Nothing
        Try
            If Not TableName Is Nothing AndAlso TableName.Trim <> "" AndAlso Not ConnectionString Is Nothing AndAlso ConnectionString.Trim <> "" Then
                Dim sql As String

                Dim SelectString As String = ""

                If Not Fields Is Nothing AndAlso Fields.Count > 0 Then
                    For Each Field As String In Fields
                        If Not Field Is Nothing AndAlso Field.Trim <> "" Then
                            SelectString &= IIf(SelectString.Trim <> "", ", " & Field, Field)
                        End If
                    Next
                Else
                    SelectString = "*"
                End If

                If SelectString.Trim <> "" Then
                    sql = String.Format("select {0} from {1}{2}", _
                                       SelectString, _
                                       TableName, _
                                       IIf(Not FilterString Is Nothing AndAlso FilterString.Trim <> "", " where " & FilterString, ""))
                    dt = GetDataTable(sql, ConnectionString, ProgressValue, ProgressMaximum)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine("Functions.GetDataTable: " + ex.Message)
            Throw ex
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Sets ProgressMaximum to the row count from CountQuery, then raises ProgressValue by one per
    ''' row read, never above that maximum, so rows added between the two queries still leave it at
    ''' the maximum. Blank arguments throw.
    ''' </summary>
    Public Function GetDataTable(ByVal SQLStatement As String, ByVal ConnectionString As String, ByRef ProgressValue As Integer, ByRef ProgressMaximum As Integer) As DataTable
        Dim dt As DataTable = Nothing
        Try
            If Not SQLStatement Is Nothing AndAlso SQLStatement.Trim <> "" AndAlso Not ConnectionString Is Nothing AndAlso ConnectionString.Trim <> "" Then
                Using cn As SqlClient.SqlConnection = New SqlClient.SqlConnection(ConnectionString)
                cn.Open()

                'Se saca la cuenta de registros a procesar:
                Dim cmd As New SqlClient.SqlCommand(CountQuery(SQLStatement), cn)
                ProgressMaximum = CInt(cmd.ExecuteScalar)
                ProgressValue = 0

                cmd = New SqlClient.SqlCommand(SQLStatement, cn)
                Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
                ' The schema is read before the first Read so the table's columns exist when rows
                ' arrive; a statement that returns no result set gives no schema and throws.
                Dim dtSchema As DataTable = dr.GetSchemaTable
                If Not dtSchema Is Nothing AndAlso dtSchema.Rows.Count > 0 Then
                    dt = TableOfSchema(dtSchema)
                Else
                    Throw New Exception("No fue posible obtener el schema.")
                End If
                Dim rRow As DataRow
                Do While dr.Read
                    rRow = dt.NewRow
                    ' The array has one slot per table column, which TableOfSchema made equal to
                    ' the reader's field count, so GetValues fills every slot and ItemArray lines
                    ' up by position.
                    Dim rValues(dt.Columns.Count - 1) As Object
                    dr.GetValues(rValues)
                    rRow.ItemArray = rValues
                    dt.Rows.Add(rRow)
                    If ProgressValue < ProgressMaximum Then
                        ProgressValue = ProgressValue + 1
                    End If
                Loop
                dr.Close()
                cn.Close()
                cn.Dispose()
                End Using
            Else
                Throw New Exception("No recibí los parámetros completos.")
            End If
        Catch ex As Exception
            Console.WriteLine("Functions.GetDataTable: " + ex.Message)
            Throw ex
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Same load as the progress overload, without the count query or progress values; blank
    ''' arguments throw here too.
    ''' </summary>
    Public Function GetDataTable(ByVal SQLStatement As String, ByVal ConnectionString As String) As DataTable
        Dim dt As DataTable = Nothing
        Try
            If Not SQLStatement Is Nothing AndAlso SQLStatement.Trim <> "" AndAlso Not ConnectionString Is Nothing AndAlso ConnectionString.Trim <> "" Then
                Using cn As SqlClient.SqlConnection = New SqlClient.SqlConnection(ConnectionString)
                cn.Open()

                Dim cmd As New SqlClient.SqlCommand(SQLStatement, cn)
                Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader
                Dim dtSchema As DataTable = dr.GetSchemaTable
                If Not dtSchema Is Nothing AndAlso dtSchema.Rows.Count > 0 Then
                    dt = TableOfSchema(dtSchema)
                Else
                    Throw New Exception("No fue posible obtener el schema.")
                End If
                Dim rRow As DataRow
                Do While dr.Read
                    rRow = dt.NewRow
                    Dim rValues(dt.Columns.Count - 1) As Object
                    dr.GetValues(rValues)
                    rRow.ItemArray = rValues
                    dt.Rows.Add(rRow)
                Loop
                dr.Close()
                cn.Close()
                cn.Dispose()
                End Using
            Else
                Throw New Exception("No recibí los parámetros completos.")
            End If
        Catch ex As Exception
            Console.WriteLine("Functions.GetDataTable: " + ex.Message)
            Throw ex
        End Try
        Return dt
    End Function

#End Region

End Module
End Namespace
