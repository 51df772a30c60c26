' Runs SQL Server queries and stored procedures, each call opening its own SqlConnection from the
' given string and closing it before returning. Row-returning methods copy the reader into a
' disconnected DataTable built from the reader's schema. The scalar and non-query methods return
' the raw command result. A null or empty query, procedure name or connection string raises an
' exception before any connection is made. Each failure is written to the console and rethrown as
' a plain Exception whose message names the method and carries the original message.
Imports System.Data.SqlClient
Imports System.Text

Namespace Common.DataLayer.DataAccess.SQL
Public Class SQLDisconectedSchema

    ''' <summary>
    ''' Copies every row of SelectStatement into a new DataTable whose columns come from
    ''' Functions.TableOfSchema. Whitespace-only arguments are also rejected, so a statement of only
    ''' spaces fails with the incomplete-parameters message behind the method prefix.
    ''' </summary>
    Public Shared Function ExecuteDatatable(ByVal SelectStatement As String, ByVal ConnectionString As String) As DataTable

        Try
            If Not SelectStatement Is Nothing AndAlso SelectStatement.Trim <> "" _
                        AndAlso Not ConnectionString Is Nothing AndAlso ConnectionString.Trim <> "" Then

                Using cnx_SQL As New SqlConnection(ConnectionString)
                cnx_SQL.Open()

                Dim cmd As New SqlCommand(SelectStatement, cnx_SQL)

                Dim dr As SqlDataReader
                Dim dtTemp As DataTable
                Dim SchemaTable As DataTable

                dr = cmd.ExecuteReader
                SchemaTable = dr.GetSchemaTable()

                If Not SchemaTable Is Nothing AndAlso SchemaTable.Rows.Count > 0 Then
                    ' El SchemaTable contiene los parámetros físicos de los datos en la instancia SQL Server
                    dtTemp = Functions.TableOfSchema(SchemaTable)
                Else
                    Throw New Exception("No fue posible obtener el schema.")
                End If

                Do While dr.Read
                    Dim drowNew As DataRow = dtTemp.NewRow
                    Dim values(dtTemp.Columns.Count - 1) As Object

                    dr.GetValues(values)
                    drowNew.ItemArray = values

                    dtTemp.Rows.Add(drowNew)
                Loop
                dr.Close()

                cnx_SQL.Close()
                cnx_SQL.Dispose()

                Return dtTemp
                End Using

            Else
                Throw New Exception("No recibí los parámetros completos.")
            End If

        Catch ex As Exception
            Dim ErrMsg As String = "CLS_SQLDisconectedSchema.ExecuteDatatable: " & ex.Message
            Console.WriteLine(ErrMsg)
            Throw New Exception(ErrMsg)
        End Try
    End Function

    ''' <summary>
    ''' Does the same copy as the two-argument overload, plus progress reporting. ProgressMaximum
    ''' comes from a count query run first on the same connection, and ProgressValue rises by one
    ''' per row without passing it. Unlike the OLE DB loader, a failing count here aborts the whole
    ''' call.
    ''' </summary>
    Public Shared Function ExecuteDatatable(ByVal SelectStatement As String, ByVal ConnectionString As String, ByRef ProgressMaximum As Integer, ByRef ProgressValue As Integer) As DataTable

        Try
            If Not SelectStatement Is Nothing AndAlso SelectStatement.Trim <> "" _
                        AndAlso Not ConnectionString Is Nothing AndAlso ConnectionString.Trim <> "" Then

                Using cnx_SQL As New SqlConnection(ConnectionString)

                cnx_SQL.Open()

                ' Obtener el RecordCount para usarlo en el control de link
                ' ====================================================================

                ' With no FROM the count query throws.
                Dim str_cmd As String = Functions.CountQuery(SelectStatement)
                Dim cmd As New SqlCommand(str_cmd, cnx_SQL)


                ' The Object returned by ExecuteScalar is converted to Integer on assignment to
                ' the ByRef parameter.
                ProgressMaximum = cmd.ExecuteScalar
                ProgressValue = 0


                ' The count command is replaced by the real select, which reuses the same open
                ' connection now that ExecuteScalar has finished reading.
                cmd = New SqlCommand(SelectStatement, cnx_SQL)

                Dim dr As SqlDataReader
                Dim dtTemp As DataTable
                Dim SchemaTable As DataTable

                dr = cmd.ExecuteReader
                SchemaTable = dr.GetSchemaTable()

                If Not SchemaTable Is Nothing AndAlso SchemaTable.Rows.Count > 0 Then
                    ' El SchemaTable contiene los parámetros físicos de los datos en la instancia SQL Server
                    dtTemp = Functions.TableOfSchema(SchemaTable)
                Else
                    Throw New Exception("No fue posible obtener el schema.")
                End If

                While dr.Read
                    Dim drowNew As DataRow = dtTemp.NewRow
                    Dim values(dtTemp.Columns.Count - 1) As Object

                    dr.GetValues(values)
                    drowNew.ItemArray = values

                    dtTemp.Rows.Add(drowNew)

                    'encapsulación del incremento del progreso para que nunca sobrepase el máximo disponible.
                    If ProgressValue < ProgressMaximum Then
                        ProgressValue += 1
                    End If
                End While

                dr.Close()

                cnx_SQL.Close()
                cnx_SQL.Dispose()

                Return dtTemp
                End Using
            Else
                Throw New Exception("No recibí los parámetros completos.")
            End If

        Catch ex As Exception
            Dim ErrMsg As String = "CLS_SQLDisconectedSchema.ExecuteDatatable: " & ex.Message
            Console.WriteLine(ErrMsg)
            Throw New Exception(ErrMsg)
        End Try
    End Function

    ''' <summary>
    ''' Ejecuta una instrucción en el servidor de BD con un timeout = 30 segundos
    ''' </summary>
    ''' <param name="Query">Texto de la colsulta a ejecutar</param>
    ''' <param name="Connectionstring">String de conexión a la BD.</param>
    ''' <returns>El resultado de la ejecución</returns>
    Public Overloads Shared Function ExecuteScalar(ByVal Query As String, ByVal Connectionstring As String) As Object

        Return ExecuteScalar(Query, Connectionstring, 30)

    End Function

    ''' <summary>
    ''' Ejecuta una instrucción en el servidor de BD
    ''' </summary>
    ''' <param name="Query">Texto de la colsulta a ejecutar</param>
    ''' <param name="Connectionstring">String de conexión a la BD.</param>
    ''' <returns>El resultado de la ejecución</returns>
    Public Overloads Shared Function ExecuteScalar(ByVal Query As String, ByVal Connectionstring As String, ByVal CommandTimeout As Integer) As Object
        ' Declared outside Try so the Finally block can close the connection whether the query
        ' succeeds, fails or returns early.
        Dim objCnx_SQL As SqlConnection = Nothing

        Try

            If Not String.IsNullOrEmpty(Query) AndAlso Not String.IsNullOrEmpty(Connectionstring) Then

                objCnx_SQL = New SqlConnection(Connectionstring)
                objCnx_SQL.Open()

                Using cmd_SQL As New SqlCommand(Query)
                    cmd_SQL.Connection = objCnx_SQL
                    cmd_SQL.CommandTimeout = CommandTimeout

                    ' Returning from inside the Using still disposes the command, and the Finally
                    ' below then closes and disposes the connection.
                    Return cmd_SQL.ExecuteScalar()
                End Using


            Else
                Throw New ArgumentException("No recibí los parámetros completos.")
            End If

        Catch ex As Exception
            ' The query text goes into the message so the failing statement can be identified from
            ' the console output.
            Dim ErrMsg As String = String.Format("Al intentar ejecutar el siguiente query: {0} - SQLConnectedSchema.ExecuteScalar: {1}", Query, ex.Message)
            Console.WriteLine(ErrMsg)
            Throw New Exception(ErrMsg)
        Finally
            If Not objCnx_SQL Is Nothing AndAlso objCnx_SQL.State = ConnectionState.Open Then
                ' Cerrar la conexión en caso de que quede abierta por problemas
                objCnx_SQL.Close()
                objCnx_SQL.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Ejecuta la sentencia Query suministrada en la conexión a algún servidor SQL
    ''' </summary>
    ''' <param name="Query">Sentencia SQL a ejecutar</param>
    ''' <param name="Connectionstring">Conexión a la fuente de datos</param>
    ''' <returns>Resultado de la ejecución</returns>
    Public Overloads Shared Function ExecuteNonQuery(ByVal Query As String, ByVal Connectionstring As String) As Integer
        ' No CommandTimeout is set, so this overload uses the SqlCommand default. The value
        ' returned is the affected-row count from ExecuteNonQuery.
        Dim objCnx_SQL As SqlConnection = Nothing

        Try

            If Not String.IsNullOrEmpty(Query) AndAlso Not String.IsNullOrEmpty(Connectionstring) Then

                objCnx_SQL = New SqlConnection(Connectionstring)
                objCnx_SQL.Open()

                Using cmd_SQL As New SqlCommand(Query)
                    cmd_SQL.Connection = objCnx_SQL
                    Return cmd_SQL.ExecuteNonQuery
                End Using


            Else
                Throw New ArgumentException("No recibí los parámetros completos.")
            End If

        Catch ex As Exception
            Dim ErrMsg As String = String.Format("SQLDisconectedSchema.ExecuteNonQuery: {0}", ex.Message)
            Console.WriteLine(ErrMsg)
            Throw New Exception(ErrMsg)
        Finally
            If Not objCnx_SQL Is Nothing AndAlso objCnx_SQL.State = ConnectionState.Open Then
                ' Cerrar la conexión en caso de que quede abierta por problemas
                objCnx_SQL.Close()
                objCnx_SQL.Dispose()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Ejecuta la sentencia Query suministrada en la conexión a algún servidor SQL
    ''' </summary>
    ''' <param name="Query">Sentencia SQL a ejecutar</param>
    ''' <param name="Connectionstring">Conexión a la fuente de datos</param>
    ''' <returns>Resultado de la ejecución</returns>
    Public Overloads Shared Function ExecuteNonQuery(ByVal Query As String, ByVal Connectionstring As String, ByVal Timeout As Integer) As Integer
        ' Works like the two-argument overload but with a caller-chosen timeout in seconds, where
        ' SqlCommand treats 0 as no limit.
        Dim objCnx_SQL As SqlConnection = Nothing

        Try

            If Not String.IsNullOrEmpty(Query) AndAlso Not String.IsNullOrEmpty(Connectionstring) Then

                objCnx_SQL = New SqlConnection(Connectionstring)
                objCnx_SQL.Open()

                Using cmd_SQL As New SqlCommand(Query)
                    cmd_SQL.Connection = objCnx_SQL
                    cmd_SQL.CommandTimeout = Timeout
                    Return cmd_SQL.ExecuteNonQuery
                End Using


            Else
                Throw New ArgumentException("No recibí los parámetros completos.")
            End If

        Catch ex As Exception
            Dim ErrMsg As String = String.Format("SQLDisconectedSchema.ExecuteNonQuery: {0}", ex.Message)
            Console.WriteLine(ErrMsg)
            Throw New Exception(ErrMsg)
        Finally
            If Not objCnx_SQL Is Nothing AndAlso objCnx_SQL.State = ConnectionState.Open Then
                ' Cerrar la conexión en caso de que quede abierta por problemas
                objCnx_SQL.Close()
                objCnx_SQL.Dispose()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Passes Nothing as the parameter table, so the procedure runs without any supplied
    ''' parameters.
    ''' </summary>
    Public Overloads Shared Function GetTableFromStoredProcedure(ByVal SPName As String, ByVal ConnectionString As String) As DataTable

        Return GetTableFromStoredProcedure(SPName, Nothing, ConnectionString)

    End Function

    ''' <summary>
    ''' Runs a stored procedure with a 120-second timeout and copies the rows of its first result
    ''' set into a DataTable typed from the reader's schema.
    ''' </summary>
    Public Overloads Shared Function GetTableFromStoredProcedure(ByVal SPName As String, ByVal ParameterValues As Hashtable, ByVal ConnectionString As String) As DataTable

        Try
            If Not String.IsNullOrEmpty(SPName) AndAlso Not String.IsNullOrEmpty(ConnectionString) Then

                Using cnx_SQL As New SqlConnection(ConnectionString)
                cnx_SQL.Open()

                Dim cmd As New SqlCommand(SPName, cnx_SQL)
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandTimeout = 120

                If Not ParameterValues Is Nothing AndAlso ParameterValues.Count > 0 Then
                    ' Each Hashtable key becomes a parameter name through ToString, and its value
                    ' is passed unchanged. Hashtable order is not fixed, so parameters are matched
                    ' by name, not by position.
                    For Each Key As Object In ParameterValues.Keys
                        cmd.Parameters.AddWithValue(Key.ToString, ParameterValues.Item(Key))
                    Next
                End If

                Dim dr As SqlDataReader
                Dim dtTemp As DataTable
                Dim SchemaTable As DataTable

                dr = cmd.ExecuteReader
                SchemaTable = dr.GetSchemaTable()

                If Not SchemaTable Is Nothing AndAlso SchemaTable.Rows.Count > 0 Then
                    ' El SchemaTable contiene los parámetros físicos de los datos en la instancia SQL Server
                    dtTemp = New DataTable()
                    For Each dtr As DataRow In SchemaTable.Rows
                        dtTemp.Columns.Add(dtr("ColumnName").ToString, Type.GetType(dtr("DataType").ToString))
                    Next
                Else
                    Throw New Exception("No fue posible obtener el schema.")
                End If

                Do While dr.Read
                    Dim drowNew As DataRow = dtTemp.NewRow
                    Dim values(dtTemp.Columns.Count - 1) As Object

                    dr.GetValues(values)
                    drowNew.ItemArray = values

                    dtTemp.Rows.Add(drowNew)
                Loop
                dr.Close()

                cnx_SQL.Close()
                cnx_SQL.Dispose()

                Return dtTemp
                End Using
            Else
                Throw New Exception("No recibí los parámetros completos.")
            End If

        Catch ex As Exception
            ' Failures here carry the ExecuteDatatable prefix, so in console output they read like
            ' failures of the query loaders.
            Dim ErrMsg As String = "CLS_SQLDisconectedSchema.ExecuteDatatable: " & ex.Message
            Console.WriteLine(ErrMsg)
            Throw New Exception(ErrMsg)
        End Try

    End Function

    ''' <summary>
    ''' Runs a stored procedure with a 90-second timeout and returns the ExecuteScalar value: the
    ''' first column of the first row, or Nothing when the procedure returns no rows.
    ''' </summary>
    Public Shared Function ExecuteStoredProcedure(ByVal SPName As String, ByVal ParameterValues As Hashtable, ByVal ConnectionString As String) As Object
        Try
            If Not String.IsNullOrEmpty(SPName) AndAlso Not String.IsNullOrEmpty(ConnectionString) Then

                Using cnx_SQL As New SqlConnection(ConnectionString)
                cnx_SQL.Open()

                Dim retval As Object
                Using cmd As New SqlCommand(SPName, cnx_SQL)
                    cmd.CommandType = CommandType.StoredProcedure
                    cmd.CommandTimeout = 90


                    If Not ParameterValues Is Nothing AndAlso ParameterValues.Count > 0 Then
                        For Each Key As Object In ParameterValues.Keys
                            cmd.Parameters.AddWithValue(Key.ToString, ParameterValues.Item(Key))
                        Next
                    End If

                    retval = cmd.ExecuteScalar
                End Using

                cnx_SQL.Close()
                cnx_SQL.Dispose()

                Return retval
                End Using
            Else
                Throw New Exception("No recibí los parámetros completos.")
            End If

        Catch ex As Exception
            Dim ErrMsg As String = String.Format("CLS_SQLDisconectedSchema.ExecuteStoredProcedure: {0}", ex.Message)
            Console.WriteLine(ErrMsg)
            Throw New Exception(ErrMsg)
        End Try
    End Function


    ''' <summary>
    ''' Searches INFORMATION_SCHEMA.TABLES of the connected database by name only, so a table of
    ''' that name under any schema makes the result True.
    ''' </summary>
    Public Shared Function TableExists(ByVal Tablename As String, ByVal ConnectionString As String) As Boolean

        Try
            Dim stb As New StringBuilder()

            ' Single quotes are doubled before formatting, so a name like a'b becomes a''b inside
            ' the literal.
            stb.AppendFormat("if exists(select table_name from information_schema.tables where table_name = '{0}') select 1; else select 0;", Replace(Tablename, "'", "''"))

            Dim cnt As Integer
            ' Uses the two-argument ExecuteScalar, which applies the 30-second timeout and returns
            ' 1 or 0 as an Object that is converted to Integer here.
            cnt = ExecuteScalar(stb.ToString, ConnectionString)

            If cnt > 0 Then
                Return True
            Else
                Return False
            End If


        Catch ex As Exception

            Dim ErrMsg As String = "SQLDisconectedSchema.TableExists: " & ex.Message
            Console.WriteLine(ErrMsg)
            Throw New Exception(ErrMsg)

        End Try

    End Function

End Class
End Namespace
