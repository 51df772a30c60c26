' Runs administrative and lookup statements against SQL Server: the highest value of a key column,
' database backup and restore, the server's name, and a table's column list. Each statement is
' built as text. Database names are bracketed after doubling any closing bracket, and literals are
' quoted after doubling any single quote, before running through SQLDisconectedSchema or the
' PROCNASA SqlHelper. Restoring takes two calls in order: InfoBackUpToRestore reads a backup's
' file list, and that table is passed to RestoreDatabase to name the files to move. Most methods
' log a failure to the console and throw a new exception carrying the method name and the original
' message.
#Region "Imports"
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports SpreadsheetGear
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess

#End Region 'Imports

Namespace Common.DataLayer.DataAccess.SQL
Public Class SQLFunctions

#Region "Main Routines"

    ''' <summary>
    ''' Obtiene el último valor asignado a la llave primaria en la tabla
    ''' </summary>
    ''' <param name="TableName">Tabla objetivo</param>
    ''' <param name="FieldName">Llave primaria</param>
    ''' <param name="SQLFilter">Filtro para SQL</param>
    ''' <param name="ConnectionString">Cadena de conexión a la BD</param>
    Public Shared Function GetLastAssignedKey(TableName As String, FieldName As String, SQLFilter As String, ConnectionString As String) As Object

        Try

            ' Table, field and filter go into the SQL as given. Ordering descending and taking the
            ' top row yields the largest value of the field among matching rows, so keys 3, 9 and
            ' 5 give 9. A missing table, field or connection string throws, and the handler below
            ' rewraps that exception.
            If Not String.IsNullOrEmpty(TableName) AndAlso Not String.IsNullOrEmpty(FieldName) AndAlso Not String.IsNullOrEmpty(ConnectionString) Then
                Dim sql As String
                If Not String.IsNullOrEmpty(SQLFilter) Then
                    sql = String.Format("select top 1 {0} from {1} where {2} order by {0} desc;",
                                        FieldName, TableName, SQLFilter)
                Else
                    sql = String.Format("select top 1 {0} from {1} order by {0} desc;",
                                        FieldName, TableName)
                End If
                Return SQLDisconectedSchema.ExecuteScalar(sql, ConnectionString)
            Else
                Throw New Exception("No recibí los argumentos completos.")
            End If

        Catch ex As Exception
            ' Only the message of the caught exception is carried into the new one, prefixed with
            ' the method name; the original is not kept as its inner exception.
            Dim ErrMsg As String = String.Format("SQLFunctions.GetLastAssignedKey: {0}", ex.Message)
            Console.WriteLine(ErrMsg)
            Throw New Exception(ErrMsg)
        End Try

    End Function

    ''' <summary>
    ''' Builds its own connection string from the four arguments and backs up the named database to
    ''' a file path as the SQL Server instance sees it. Returns True on success; every failure
    ''' throws, so False is never returned.
    ''' </summary>
    Public Shared Function BackupDatabase(BackupFileFullName As String,
                                          Server As String,
                                          User As String,
                                          Password As String,
                                          Database As String) As Boolean

        Try

            Dim connectionString As String
            connectionString = PROCNASA.DataAccess.SqlHelper.BuildSQLConnectionString(Server, User, Password, Database)
            Dim Sql As String
            ' Doubling ] keeps the name inside its brackets, and doubling ' keeps the path inside
            ' its literal, so a'b.bak becomes 'a''b.bak'.
            Sql = String.Format("BACKUP DATABASE [{0}] TO DISK='{1}'",
                                Replace(Database, "]", "]]"), Replace(BackupFileFullName, "'", "''"))

            SQLDisconectedSchema.ExecuteNonQuery(Sql, connectionString, 0)

            Return True
        Catch ex As Exception
            Dim ErrMsg As String = String.Format("SQLFunctions.BackupDatabase: {0}", ex.Message)
            Console.WriteLine(ErrMsg)
            Throw New Exception(ErrMsg)
        End Try

    End Function

    Public Shared Function InfoBackUpToRestore(archivoBAK As String) As DataTable


        Try

            ' Credentials come from the global configuration, and the database is master, so no
            ' target database has to exist yet.
            Dim server = [GLOBAL].CONFIG.Server
            Dim user = [GLOBAL].CONFIG.Username
            Dim password = [GLOBAL].CONFIG.Password
            Dim database As String = "master"

            Dim connectionString As String
            connectionString = PROCNASA.DataAccess.SqlHelper.BuildSQLConnectionString(server, user, password, database)
            Dim sql As String = ""
            ' RESTORE FILELISTONLY returns one row per file stored in the backup, with a
            ' LogicalName column that RestoreDatabase reads.
            sql = "RESTORE FILELISTONLY FROM DISK = '" & Replace(archivoBAK, "'", "''") & "'"

            Return SQLDisconectedSchema.ExecuteDatatable(sql, connectionString)


        Catch ex As Exception
            Dim ErrMsg As String = String.Format("SQLFunctions.InfoBackUpToRestore: {0}", ex.Message)
            Console.WriteLine(ErrMsg)
            Throw New Exception(ErrMsg)

        End Try

    End Function


    Public Shared Function RestoreDatabase(nombreBase As String,
                                           archivoBAK As String,
                                          directRestauro As String,
                                          dtInfoBackUp As DataTable) As Boolean

        Try

            Dim server = [GLOBAL].CONFIG.Server
            Dim user = [GLOBAL].CONFIG.Username
            Dim password = [GLOBAL].CONFIG.Password
            Dim database As String = "master"

            Dim connectionString As String
            connectionString = PROCNASA.DataAccess.SqlHelper.BuildSQLConnectionString(server, user, password, database)

            ' Row 0 is taken as the data file and row 1 as the log file, so the table must hold at
            ' least two rows in that order; a shorter table throws, and that exception is
            ' rewrapped below.
            Dim nombreLogCopia As String = dtInfoBackUp.Rows(0).Item("LogicalName").ToString.Trim
            Dim nombreLogLog As String = dtInfoBackUp.Rows(1).Item("LogicalName").ToString.Trim


            Dim sql As String = ""
            ' directRestauro is joined to the database name with no separator, so it must end with
            ' one: C:\Data\ and Sales give C:\Data\Sales.MDF and C:\Data\Sales_log.LDF, the
            ' targets each MOVE relocates its logical file to.
            sql = "RESTORE DATABASE [" & Replace(nombreBase, "]", "]]") & "] FROM DISK = '" & Replace(archivoBAK, "'", "''") & "' " &
                    "With MOVE '" & Replace(nombreLogCopia, "'", "''") & "' TO '" & Replace(directRestauro & nombreBase, "'", "''") & ".MDF', " &
                    "MOVE '" & Replace(nombreLogLog, "'", "''") & "' TO '" & Replace(directRestauro & nombreBase, "'", "''") & "_log.LDF'"
            SQLDisconectedSchema.ExecuteNonQuery(sql, connectionString)


            Return True

        Catch ex As Exception
            Dim ErrMsg As String = String.Format("SQLFunctions.RestoreDatabase: {0}", ex.Message)
            Console.WriteLine(ErrMsg)
            Throw New Exception(ErrMsg)

        End Try

    End Function

    ''' <summary>
    ''' Asks the server for SERVERPROPERTY('ServerName') over a connection built from the arguments
    ''' and returns the value trimmed, or Nothing when ExecuteScalar gives Nothing.
    ''' </summary>
    Public Shared Function GetSQLServerName(Server As String, User As String, Password As String, Database As String) As String

        Dim result As String = Nothing
        Try


            Dim sqlconnectionString As String = PROCNASA.DataAccess.SqlHelper.BuildSQLConnectionString(Server, User, Password, Database)

            Dim query As String

            query = "Select SERVERPROPERTY('ServerName') as ServerName"
            Dim r As Object = SQLDisconectedSchema.ExecuteScalar(query, sqlconnectionString)
            If Not r Is Nothing Then
                result = r.ToString.Trim
            End If


        Catch ex As Exception
            Dim ErrMsg As String = String.Format("SQLFunction.InstallBackgroundImage: {0}", ex.Message)
            Console.WriteLine(ErrMsg)
            Throw New Exception(ErrMsg)

        End Try

        Return result

    End Function


    ''' <summary>
    ''' Lists the columns of every table with this name in INFORMATION_SCHEMA.COLUMNS, whatever its
    ''' schema, and names the returned DataTable after the table. Exceptions are not caught here.
    ''' </summary>
    Public Shared Function GetSchemaColumnTable(TableName As String, ConnectionString As String) As DataTable
        Dim sql As String = String.Format("select * from information_schema.columns where table_name = '{0}'", Replace(TableName, "'", "''"))
        Dim dt As DataTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sql, ConnectionString)
        dt.TableName = TableName
        Return dt
    End Function

    ''' <summary>
    ''' Same query, run through the given CLS_SqlCommandWithTransaction instead of a connection
    ''' string.
    ''' </summary>
    Public Shared Function GetSchemaColumnTable(TableName As String, Transaction As CLS_SqlCommandWithTransaction) As DataTable
        Dim sql As String = String.Format("select * from information_schema.columns where table_name = '{0}'", Replace(TableName, "'", "''"))
        Dim dt As DataTable = Transaction.ExecuteDatable(sql)
        dt.TableName = TableName
        Return dt
    End Function

#End Region 'Main Routines

End Class
End Namespace
