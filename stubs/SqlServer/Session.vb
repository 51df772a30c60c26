' Stand-in for SQL Server (see README): one client session. It runs each T-SQL statement on MariaDB (one MariaDB
' database per catalog) after the rewriting of TSqlRewriter, and runs itself what MariaDB has no statement for:
' IF/ELSE, WHILE, TRY/CATCH, DECLARE, cursors, table variables (temporary tables named `@t`), EXEC and
' INSERT ... EXEC, stored procedures, triggers and table-valued functions (their T-SQL text is kept in
' master.tsql_procs and run here when called), USE, CREATE/DROP DATABASE, BACKUP/RESTORE DATABASE (with MariaDB's
' client tools), and the transaction count.
Imports System.Globalization
Imports MySqlConnector

Friend Class Session
    Implements IDisposable

    Private Const SqlMode As String = "STRICT_ALL_TABLES,NO_BACKSLASH_ESCAPES,PAD_CHAR_TO_FULL_LENGTH,NO_ENGINE_SUBSTITUTION,ERROR_FOR_DIVISION_BY_ZERO"
    Private Const Charset As String = "CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci"

    Private Shared ReadOnly ErrorNumbers As New Dictionary(Of Integer, Integer) From {
        {1146, 208}, {1054, 207}, {1062, 2627}, {1064, 102}, {1049, 911}, {1050, 2714}, {1051, 3701}, {1452, 547},
        {1451, 547}, {1048, 515}, {1364, 515}, {1406, 8152}, {1366, 245}, {1292, 241}, {1007, 1801}, {1008, 3701},
        {1060, 2705}, {1091, 3728}, {1365, 8134}}

    Private ReadOnly tds As TdsConnection
    Private ReadOnly conn As MySqlConnection
    Private meta As MySqlConnection
    Private ReadOnly rw As TSqlRewriter
    Private ReadOnly loginDatabase As String
    Private database As String
    Friend RowCount As Long
    Friend TranCount As Integer
    Friend Failed As Boolean
    Friend DateOrder As String = "mdy"
    Private tranId As Long
    Private noCount, fmtOnly, browse As Boolean
    Private procDepth As Integer
    Friend ReadOnly HostName As String
    Friend FetchStatus As Integer = -1
    Private ReadOnly cursors As New Dictionary(Of String, Cursor)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly tableVariables As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    Private captureInto As String  ' INSERT ... EXEC: the INSERT that takes the rows of the EXEC's queries
    Private captured As Long
    Private ReadOnly varTypes As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly stringColumns As New Dictionary(Of String, Boolean)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly comments As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)

    Private Class ReturnSignal
        Inherits Exception
        Friend Status As Integer
    End Class

    Private Class BreakSignal
        Inherits Exception
    End Class

    ''' <summary>A cursor: its query, and its rows once OPEN has read them.</summary>
    Private Class Cursor
        Friend Query As List(Of Tok)
        Friend Rows As List(Of Object())
        Friend Position As Integer
    End Class

    ''' <summary>The master database, the table of T-SQL procedures and triggers, and lvx_bit (a cast to bit).</summary>
    Shared Sub Prepare()
        For attempt = 1 To 60
            Try
                Using c As New MySqlConnection(MariaDbConnectionString)
                    c.Open()
                    For Each statement As String In {"CREATE DATABASE IF NOT EXISTS master " & Charset,
                        "CREATE TABLE IF NOT EXISTS master.tsql_procs (db VARCHAR(64) NOT NULL, name VARCHAR(128) NOT NULL, " &
                        "kind VARCHAR(2) NOT NULL, tbl VARCHAR(128) NOT NULL DEFAULT '', events VARCHAR(64) NOT NULL DEFAULT '', " &
                        "params LONGTEXT, body LONGTEXT, PRIMARY KEY (db, name)) " & Charset,
                        "ALTER TABLE master.tsql_procs ADD COLUMN IF NOT EXISTS source LONGTEXT",
                        "CREATE FUNCTION IF NOT EXISTS master.lvx_bit(v TINYINT) RETURNS TINYINT(1) DETERMINISTIC RETURN v"}
                        Call New MySqlCommand(statement, c).ExecuteNonQuery()
                    Next
                End Using
                Return
            Catch ex As MySqlException When attempt < 60
                Threading.Thread.Sleep(500)
            End Try
        Next
    End Sub

    Sub New(tds As TdsConnection, catalog As String, host As String)
        Me.tds = tds
        HostName = host
        rw = New TSqlRewriter(Me)
        conn = New MySqlConnection(MariaDbConnectionString)
        Try
            conn.Open()
            Setup()
            Exec("USE " & MkIdent(catalog).Sql())
        Catch
            conn.Dispose()
            Throw
        End Try
        database = catalog
        loginDatabase = catalog
    End Sub

    ''' <summary>innodb_strict_mode off: a table may declare more nvarchar than fits in one InnoDB row (as SQL Server,
    ''' whose rows hold the same columns in half the bytes, allows); long values of a row go off-page.</summary>
    Private Sub Setup()
        Exec("SET NAMES utf8mb4 COLLATE utf8mb4_general_ci, sql_mode = '" & SqlMode & "', innodb_strict_mode = 0")
    End Sub

    ''' <summary>A pooled connection taken again: a fresh session in the login database.</summary>
    Sub Reset()
        conn.ResetConnectionAsync().GetAwaiter().GetResult()
        Setup()
        Exec("USE " & MkIdent(loginDatabase).Sql())
        database = loginDatabase
        TranCount = 0 : noCount = False : fmtOnly = False : browse = False : RowCount = 0 : DateOrder = "mdy"
        varTypes.Clear()
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        conn.Dispose()
        If meta IsNot Nothing Then meta.Dispose()
    End Sub

    ' ---- requests ----

    Sub RunBatch(text As String)
        Failed = False
        NewRequest()
        Try
            Run(TSqlParser.Parse(text))
        Catch ex As ReturnSignal
        Catch ex As Exception
            Report(ex)
            LogRefusal(ex, text)
        End Try
    End Sub

    Sub RunRpc(name As String, params As List(Of RpcParameter))
        Failed = False
        NewRequest()
        Try
            If name.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
                If params.Count > 1 Then DeclareTypes(CStr(params(1).Value))
                Bind(params.Skip(2).Select(Function(p) Tuple.Create(p.Name, Literal(p.Value))))
                procDepth += 1
                Try
                    Run(TSqlParser.Parse(CStr(params(0).Value)))
                Catch ex As ReturnSignal
                Finally
                    procDepth -= 1
                End Try
            Else
                Dim args = params.Select(Function(p) New ProcArgument With {.Name = p.Name, .Value = Tokenize(Literal(p.Value))}).ToList()
                Dim nameTokens = Tokenize(name)
                tds.ReturnStatus(If(SystemProcedure(nameTokens.Last().Value, args), 0, CallProcedure(nameTokens, args)))
            End If
            For i = 0 To params.Count - 1
                If params(i).IsOutput AndAlso params(i).Name <> "" Then tds.ReturnValue(i, params(i), Scalar("SELECT " & params(i).Name))
            Next
        Catch ex As Exception
            Report(ex)
            LogRefusal(ex, If(name.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) AndAlso params.Count > 0, CStr(params(0).Value), name))
        End Try
    End Sub

    ''' <summary>As SQL Server's error log: each request that ends in an error, with its text, on the standard error.</summary>
    Private Shared Sub LogRefusal(ex As Exception, text As String)
        ' Every request that ends in an error is written to standard error here. SQL Server's
        ' error log takes only errors raised WITH LOG or of severity 20 and above, not each
        ' ordinary severity-16 error.
        Dim oneLine = System.Text.RegularExpressions.Regex.Replace(If(text, ""), "\s+", " ").Trim()
        Console.Error.WriteLine("{0:HH:mm:ss} error: {1} :: {2}", Date.Now, ex.Message, If(oneLine.Length > 3000, oneLine.Substring(0, 3000) & " ...", oneLine))
    End Sub

    ''' <summary>Cursors and table variables last one request (they are LOCAL to the batch).</summary>
    Private Sub NewRequest()
        stringColumns.Clear()
        ' Cursors are dropped at each new request, as LOCAL cursors are. In SQL Server a cursor
        ' declared without LOCAL is GLOBAL by default and lasts until DEALLOCATE or the end of the
        ' connection.
        cursors.Clear()
        tableVariables.Clear()
    End Sub

    Private Sub Report(ex As Exception)
        Failed = True
        Dim my = TryCast(ex, MySqlException)
        Dim ts = TryCast(ex, TSqlException)
        If my IsNot Nothing Then
            Dim number As Integer = 0
            ' A MariaDB error with no mapping is reported as 50000 plus its MariaDB number, and
            ' every MariaDB error goes out with severity 16. SQL Server gives each error its own
            ' number and severity.
            If Not ErrorNumbers.TryGetValue(my.Number, number) Then number = 50000 + my.Number
            tds.SqlError(number, 16, my.Message)
        ElseIf ts IsNot Nothing Then
            tds.SqlError(ts.Number, ts.Severity, ts.Message)
        Else
            tds.SqlError(50000, 16, ex.Message)
            Console.Error.WriteLine(ex.ToString())
        End If
    End Sub

    ' ---- transactions ----

    Sub BeginTransaction(isolation As Integer)
        Try
            Dim level = {"", "READ UNCOMMITTED", "READ COMMITTED", "REPEATABLE READ", "SERIALIZABLE"}
            ' A TDS isolation value of 5 (snapshot), or any value outside 1 to 4, leaves the level
            ' unchanged and raises no error.
            If isolation > 0 AndAlso isolation < level.Length Then Exec("SET TRANSACTION ISOLATION LEVEL " & level(isolation))
            Begin()
        Catch ex As Exception
            Report(ex)
        End Try
    End Sub

    Sub CommitTransaction()
        Try
            If TranCount = 0 Then Throw New TSqlException(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
            TranCount = 1
            Commit()
        Catch ex As Exception
            Report(ex)
        End Try
    End Sub

    Sub RollbackTransaction()
        Try
            Rollback()
        Catch ex As Exception
            Report(ex)
        End Try
    End Sub

    Private Sub Begin()
        If TranCount = 0 Then
            Exec("START TRANSACTION")
            tranId += 1
            tds.TransactionChanged(8, tranId)
        End If
        TranCount += 1
    End Sub

    Private Sub Commit()
        If TranCount = 0 Then Throw New TSqlException(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        TranCount -= 1
        If TranCount = 0 Then
            Exec("COMMIT")
            tds.TransactionChanged(9, tranId)
        End If
    End Sub

    Private Sub Rollback()
        If TranCount = 0 Then Throw New TSqlException(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        Exec("ROLLBACK")
        TranCount = 0
        tds.TransactionChanged(10, tranId)
    End Sub

    ''' <summary>MariaDB commits before DDL; the open transaction goes on after it.</summary>
    Private Sub AfterDdl()
        comments.Clear()
        stringColumns.Clear()
        ' MariaDB commits before DDL and TRUNCATE, so work done earlier in an open transaction is
        ' already committed. A later ROLLBACK undoes neither that work nor the DDL, while in SQL
        ' Server both roll back.
        If TranCount > 0 Then Exec("START TRANSACTION")
    End Sub

    ' ---- running statements ----

    Private Sub Run(statements As List(Of Stmt))
        For Each s In statements
            Run(s)
        Next
    End Sub

    Private Sub Run(s As Stmt)
        Select Case s.Kind
            Case StmtKind.Block : Run(s.Body)
            Case StmtKind.If
                If Condition(s.Tokens) Then
                    Run(s.ThenPart)
                ElseIf s.ElsePart IsNot Nothing Then
                    Run(s.ElsePart)
                End If
            Case StmtKind.While
                Dim guard = 0
                While Condition(s.Tokens)
                    guard += 1
                    ' SQL Server sets no such limit. Here a WHILE that loops more than a million
                    ' times fails with error 50000.
                    If guard > 1000000 Then Throw New TSqlException(50000, "WHILE ran more than a million times.")
                    Try
                        Run(s.ThenPart)
                    Catch ex As BreakSignal
                        Exit While
                    End Try
                End While
            Case StmtKind.Try
                Try
                    Run(s.Body)
                Catch ex As Exception When Not (TypeOf ex Is ReturnSignal OrElse TypeOf ex Is BreakSignal)
                    Run(s.ElsePart)
                End Try
            Case Else : Simple(s.Tokens, s.Source)
        End Select
    End Sub

    Private Function Condition(tokens As List(Of Tok)) As Boolean
        Dim value = Scalar("SELECT CASE WHEN " & Join(rw.Rewrite(tokens)) & " THEN 1 ELSE 0 END")
        Return System.Convert.ToInt32(value) = 1
    End Function

    Private Sub Simple(t As List(Of Tok), source As String)
        Dim word2 = If(t.Count > 1, t(1).Value.ToUpperInvariant(), "")
        Select Case t(0).Value.ToUpperInvariant()
            Case "SELECT" : SelectStatement(t)
            Case "INSERT", "UPDATE", "DELETE" : Dml(t)
            Case "DECLARE" : DeclareStatement(t)
            Case "SET" : SetStatement(t)
            Case "EXEC", "EXECUTE" : ExecStatement(t)
            Case "BEGIN" : Begin()
            Case "COMMIT" : Commit()
            ' Any savepoint or transaction name after ROLLBACK is ignored, so ROLLBACK TRANSACTION
            ' savepoint undoes the whole transaction and sets the count to zero. SQL Server rolls
            ' back only to the savepoint and keeps @@TRANCOUNT. SAVE TRANSACTION itself ends in
            ' the unsupported error.
            Case "ROLLBACK" : Rollback()
            Case "USE" : Use(t(1).Value)
            Case "CREATE", "ALTER", "DROP" : Ddl(t, source)
            Case "TRUNCATE" : Exec(Join(rw.Rewrite(t))) : AfterDdl()
            Case "RETURN"
                Dim r As New ReturnSignal
                If t.Count > 1 Then r.Status = System.Convert.ToInt32(Scalar("SELECT " & Join(rw.Rewrite(t.GetRange(1, t.Count - 1)))))
                Throw r
            Case "PRINT" : tds.Info(System.Convert.ToString(Scalar("SELECT " & Join(rw.Rewrite(t.GetRange(1, t.Count - 1)))), CultureInfo.InvariantCulture))
            Case "RAISERROR" : RaiseError(t)
            ' CONTINUE, GOTO and WAITFOR are not among these words, so they end in the unsupported
            ' error. SQL Server runs them.
            Case "BREAK" : Throw New BreakSignal
            Case "OPEN", "FETCH", "CLOSE", "DEALLOCATE" : CursorStatement(t)
            Case "BACKUP", "RESTORE" : BackupOrRestore(t)
            Case Else : Throw TSqlException.Unsupported(Join(t))
        End Select
    End Sub

    Private Sub RaiseError(t As List(Of Tok))
        Dim inner = If(t(1).IsP("("), t.GetRange(2, Closing(t, 1) - 2), t.GetRange(1, t.Count - 1))
        Dim args = SplitTop(inner)
        Dim message = System.Convert.ToString(Scalar("SELECT " & Join(rw.Rewrite(args(0)))), CultureInfo.InvariantCulture)
        ' The severity must be a literal number: a variable there fails the CInt conversion, while
        ' SQL Server accepts one.
        Dim severity = If(args.Count > 1, CInt(Join(args(1))), 16)
        ' The message is sent as it is. Printf-style arguments after the severity and state are
        ' not substituted, a message number is shown as its digits rather than looked up in
        ' sys.messages, and severities above 16 become 16. SQL Server substitutes, looks up and
        ' keeps the severity.
        If severity <= 10 Then tds.Info(message) Else Throw New TSqlException(50000, message, Math.Min(severity, 16))
    End Sub

    Private ReadOnly Property DoneToken As Byte
        Get
            Return CByte(If(procDepth > 0, &HFF, &HFD))
        End Get
    End Property

    Private Sub SelectStatement(t As List(Of Tok))
        Dim into = FindTop(t, 1, "INTO")
        Dim from = FindTop(t, 1, "FROM")
        If into > 0 AndAlso (from < 0 OrElse into < from) Then
            If fmtOnly Then Return
            ' SELECT ... INTO table FROM ... creates the table from the rows.
            Dim nameEnd = into + 2
            While nameEnd + 1 < t.Count AndAlso t(nameEnd).IsP(".") : nameEnd += 2 : End While
            Dim target = t.GetRange(into + 1, nameEnd - into - 1)
            Dim query = t.GetRange(0, into)
            query.AddRange(t.GetRange(nameEnd, t.Count - nameEnd))
            Dim temp = target.Last().Value.StartsWith("#")
            Dim sql = "CREATE " & If(temp, "TEMPORARY ", "") & "TABLE " & Join(rw.Rewrite(target)) & " " & Charset & " AS " & Join(rw.Rewrite(query))
            RowCount = Exec(sql)
            If Not temp Then AfterDdl()
            If Not noCount Then tds.Done(DoneToken, &H11, &HC1, RowCount)
            Return
        End If
        Dim rewritten = rw.Rewrite(t)
        If TSqlRewriter.IsAssignmentSelect(rewritten) Then
            RowCount = 0
            Using cmd As New MySqlCommand(Join(rewritten), conn), reader = cmd.ExecuteReader()
                While reader.Read() : RowCount += 1 : End While
            End Using
            Return
        End If
        Query(Join(rewritten))
    End Sub

    ''' <summary>Runs a query and sends every result set it gives.</summary>
    Private Sub Query(sql As String)
        If captureInto IsNot Nothing Then
            captured += Exec(captureInto & " " & sql)
            Return
        End If
        Using cmd As New MySqlCommand(sql, conn) With {.CommandTimeout = 0}, reader = cmd.ExecuteReader()
            Do
                If reader.FieldCount > 0 Then
                    Dim columns = reader.GetColumnSchema().Select(Function(c) TdsColumn.FromMariaDb(c, CommentType(c.BaseSchemaName, c.BaseTableName, c.BaseColumnName))).ToList()
                    RowCount = tds.ResultSet(reader, columns, browse, Not fmtOnly)
                    tds.Done(DoneToken, If(noCount, 1, &H11), &HC1, RowCount)
                End If
            Loop While reader.NextResult()
        End Using
    End Sub

    Private Sub Dml(t As List(Of Tok))
        If fmtOnly Then Return
        Dim kind = t(0).Value.ToUpperInvariant()
        Dim statement = New List(Of Tok)(t)
        Select Case kind
            Case "INSERT"
                If Not statement(1).IsWord("INTO") Then statement.Insert(1, MkWord("INTO"))
                Dim defaults = FindTop(statement, 2, "DEFAULT")
                If defaults > 0 AndAlso defaults + 1 < statement.Count AndAlso statement(defaults + 1).IsWord("VALUES") Then
                    statement.RemoveRange(defaults, 2)
                    statement.InsertRange(defaults, Tokenize("() VALUES ()"))
                End If
                Dim execAt = FindTop(statement, 2, "EXEC", "EXECUTE")
                If execAt > 0 Then
                    ' INSERT t [(columns)] EXEC ...: the rows that the EXEC selects go into t instead of to the client.
                    captureInto = Join(rw.Rewrite(statement.GetRange(0, execAt))) : captured = 0
                    Try
                        ExecStatement(statement.GetRange(execAt, statement.Count - execAt))
                    Finally
                        captureInto = Nothing
                    End Try
                    RowCount = captured
                    If Not noCount Then tds.Done(DoneToken, &H11, &HC3, RowCount)
                    Return
                End If
            Case "UPDATE"
                Dim from = FindTop(statement, 1, "FROM")
                If from > 0 Then
                    ' UPDATE t SET ... FROM t JOIN ... WHERE ... becomes UPDATE t JOIN ... SET ... WHERE ...
                    Dim setAt = FindTop(statement, 1, "SET")
                    Dim where = FindTop(statement, from, "WHERE")
                    If where < 0 Then where = statement.Count
                    Dim target = statement.GetRange(1, setAt - 1)
                    Dim sources = statement.GetRange(from + 1, where - from - 1)
                    Dim targetName = target.Last().Value
                    Dim named = sources.Any(Function(x) x.IsName() AndAlso String.Equals(x.Value, targetName, StringComparison.OrdinalIgnoreCase))
                    Dim updated As New List(Of Tok) From {statement(0)}
                    If Not named Then updated.AddRange(target) : updated.Add(MkPunct(","))
                    updated.AddRange(sources)
                    updated.AddRange(statement.GetRange(setAt, from - setAt))
                    updated.AddRange(statement.GetRange(where, statement.Count - where))
                    statement = updated
                End If
                statement = UpdateVariables(statement)
            Case "DELETE"
                Dim second = FindTop(statement, 2, "FROM")
                If second > 0 Then
                    If statement(1).IsWord("FROM") Then statement.RemoveAt(1) Else second += 1
                    ' DELETE [FROM] t FROM t a JOIN ...: MariaDB names the target by its alias.
                    For k = second To statement.Count - 2
                        If statement(k).IsName() AndAlso String.Equals(statement(k).Value, statement(1).Value, StringComparison.OrdinalIgnoreCase) AndAlso Not statement(k - 1).IsP(".") Then
                            Dim aliasAt = If(statement(k + 1).IsWord("AS"), k + 2, k + 1)
                            If aliasAt < statement.Count AndAlso (statement(aliasAt).Kind = TK.Ident OrElse (statement(aliasAt).Kind = TK.Word AndAlso
                                Not statement(aliasAt).IsWord("WHERE", "INNER", "LEFT", "RIGHT", "JOIN", "CROSS", "FULL", "ON"))) Then statement(1) = statement(aliasAt)
                            Exit For
                        End If
                    Next
                ElseIf Not statement(1).IsWord("FROM") AndAlso second < 0 Then
                    statement.Insert(1, MkWord("FROM"))
                End If
        End Select
        ' At a procedure depth of 20 or more the statement runs with no triggers at all. SQL
        ' Server fires nested triggers up to 32 levels and then fails with error 217.
        Dim triggers = If(procDepth < 20, TriggersFor(kind, statement), New List(Of Object())())
        If triggers.Count > 0 Then
            RunWithTriggers(kind, statement, triggers)
        Else
            RowCount = Exec(Join(rw.Rewrite(statement)))
        End If
        If Not noCount Then tds.Done(DoneToken, &H11, If(kind = "INSERT", &HC3, If(kind = "DELETE", &HC4, &HC5)), RowCount)
    End Sub

    ''' <summary>UPDATE t SET col = x, @v = e: MariaDB sets no variable in SET, so @v := e goes inside the
    ''' assignment before it (col still gets x as it was before @v changed), or inside the one after it.</summary>
    Private Shared Function UpdateVariables(statement As List(Of Tok)) As List(Of Tok)
        Dim setAt = FindTop(statement, 1, "SET")
        Dim [end] = FindTop(statement, setAt + 1, "WHERE", "FROM")
        If [end] < 0 Then [end] = statement.Count
        Dim items = SplitTop(statement.GetRange(setAt + 1, [end] - setAt - 1))
        If Not items.Any(Function(i) i.Count > 2 AndAlso i(0).Kind = TK.Var AndAlso i(1).IsP("=")) Then Return statement
        Dim columns As New List(Of String)
        Dim pending As New List(Of String)
        For Each item In items
            Dim value = Join(item.GetRange(2, item.Count - 2))
            If item(0).Kind = TK.Var AndAlso item(1).IsP("=") Then
                If columns.Count = 0 Then
                    pending.Add(String.Format("({0} := ({1})) IS NULL AND 0", item(0).Value, value))
                Else
                    Dim last = columns(columns.Count - 1)
                    Dim eq = last.IndexOf(" = ")
                    columns(columns.Count - 1) = String.Format("{0} = IF(((@lvx_value := ({1})) IS NULL AND 0) OR (({2} := ({3})) IS NULL AND 0), NULL, @lvx_value)",
                                                              last.Substring(0, eq), last.Substring(eq + 3), item(0).Value, value)
                End If
            Else
                Dim eq = item.FindIndex(Function(x) x.IsP("="))
                Dim column = Join(item.GetRange(0, eq)), expression = Join(item.GetRange(eq + 1, item.Count - eq - 1))
                columns.Add(If(pending.Count = 0, column & " = " & expression, String.Format("{0} = IF({1}, NULL, {2})", column, String.Join(" OR ", pending), expression)))
                pending.Clear()
            End If
        Next
        Dim result = statement.GetRange(0, setAt + 1)
        result.AddRange(Tokenize(String.Join(", ", columns)))
        result.AddRange(statement.GetRange([end], statement.Count - [end]))
        Return result
    End Function

    ''' <summary>AFTER triggers of the statement's table for this kind of statement: (name, body) pairs.</summary>
    Private Function TriggersFor(kind As String, statement As List(Of Tok)) As List(Of Object())
        Dim at = If(kind = "INSERT", 2, If(kind = "DELETE", 2, 1))
        Dim table = TableAt(statement, at)
        Dim result As New List(Of Object())
        If table Is Nothing OrElse table.StartsWith("#") Then Return result
        Using cmd As New MySqlCommand("SELECT name, body FROM master.tsql_procs WHERE db = DATABASE() AND kind = 'TR' AND tbl = @t AND FIND_IN_SET(@k, events)", conn)
            cmd.Parameters.AddWithValue("@t", table)
            cmd.Parameters.AddWithValue("@k", kind)
            Using reader = cmd.ExecuteReader()
                While reader.Read()
                    result.Add({reader.GetString(0), reader.GetString(1)})
                End While
            End Using
        End Using
        Return result
    End Function

    Private Shared Function TableAt(t As List(Of Tok), at As Integer) As String
        If at >= t.Count OrElse Not t(at).IsName() Then Return Nothing
        Dim last = at
        While last + 2 < t.Count AndAlso t(last + 1).IsP(".") AndAlso t(last + 2).IsName() : last += 2 : End While
        Return t(last).Value
    End Function

    ''' <summary>Runs a statement whose table has AFTER triggers: the rows it touched are put in the temporary
    ''' tables inserted and deleted, then each trigger's T-SQL runs.</summary>
    Private Sub RunWithTriggers(kind As String, statement As List(Of Tok), triggers As List(Of Object()))
        Dim table = MkIdent(TableAt(statement, If(kind = "UPDATE", 1, 2))).Sql()
        Dim key = System.Convert.ToString(Scalar("SELECT COLUMN_NAME FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = DATABASE() AND TABLE_NAME = '" &
                                         TableAt(statement, If(kind = "UPDATE", 1, 2)).Replace("'", "''") & "' AND (COLUMN_KEY = 'PRI' OR EXTRA LIKE '%auto_increment%') ORDER BY EXTRA LIKE '%auto_increment%' DESC LIMIT 1"))
        ' Here a trigger needs a key column, and for INSERT also an IDENTITY column, because
        ' inserted is found through LAST_INSERT_ID. SQL Server fires triggers on any table.
        If key = "" Then Throw TSqlException.Unsupported("a trigger on a table without a key")
        Dim k = MkIdent(key).Sql()
        Exec("DROP TEMPORARY TABLE IF EXISTS inserted, deleted")
        Dim where = FindTop(statement, 1, "WHERE")
        Dim condition = If(where > 0, " " & Join(rw.Rewrite(statement.GetRange(where, statement.Count - where))), "")
        If kind <> "INSERT" Then Exec("CREATE TEMPORARY TABLE deleted AS SELECT * FROM " & table & condition)
        RowCount = Exec(Join(rw.Rewrite(statement)))
        Select Case kind
            Case "INSERT"
                If RowCount > 0 AndAlso System.Convert.ToInt64(Scalar("SELECT LAST_INSERT_ID()")) = 0 Then Throw TSqlException.Unsupported("an INSERT trigger on a table without IDENTITY")
                Exec(String.Format("CREATE TEMPORARY TABLE inserted AS SELECT * FROM {0} WHERE {1} >= LAST_INSERT_ID() AND {1} < LAST_INSERT_ID() + {2}", table, k, RowCount))
            Case "UPDATE"
                ' For an UPDATE, inserted holds only rows whose key still matches a row of
                ' deleted, so rows whose key the UPDATE changed are missing. SQL Server's inserted
                ' holds every updated row.
                Exec(String.Format("CREATE TEMPORARY TABLE inserted AS SELECT * FROM {0} WHERE {1} IN (SELECT {1} FROM deleted)", table, k))
            Case Else
                Exec("CREATE TEMPORARY TABLE inserted AS SELECT * FROM deleted WHERE 1 = 0")
        End Select
        If kind = "INSERT" Then Exec("CREATE TEMPORARY TABLE deleted AS SELECT * FROM inserted WHERE 1 = 0")
        Dim count = RowCount
        Dim savedNoCount = noCount
        procDepth += 1
        Try
            For Each trigger In triggers
                Try
                    Run(TSqlParser.Parse(CStr(trigger(1))))
                Catch ex As ReturnSignal
                End Try
            Next
        Finally
            procDepth -= 1
            noCount = savedNoCount
            Exec("DROP TEMPORARY TABLE IF EXISTS inserted, deleted")
        End Try
        RowCount = count
    End Sub

    Private Sub DeclareStatement(t As List(Of Tok))
        If t(1).Kind <> TK.Var Then DeclareCursor(t) : Return
        Dim tableAt = If(t(2).IsWord("AS"), 3, 2)
        If t(tableAt).IsWord("TABLE") Then DeclareTable(t(1).Value, t.GetRange(tableAt + 1, t.Count - tableAt - 1)) : Return
        Dim sets As New List(Of String)
        For Each item In SplitTop(t.GetRange(1, t.Count - 1))
            If item.Count < 2 OrElse item(0).Kind <> TK.Var Then Throw TSqlException.Unsupported(Join(t))
            Dim i = 1
            If item(i).IsWord("AS") Then i += 1
            If item(i).IsWord("TABLE", "CURSOR") OrElse (i + 1 < item.Count AndAlso item(i + 1).IsWord("CURSOR")) Then Throw TSqlException.Unsupported("DECLARE ... " & item(i).Value)
            Dim eq = item.FindIndex(Function(x) x.IsP("="))
            Dim typeEnd = If(eq > 0, eq, item.Count)
            varTypes(item(0).Value) = String.Join("", item.GetRange(i, typeEnd - i).Select(Function(x) x.Value)).ToLowerInvariant()
            sets.Add(item(0).Value & " = " & If(eq > 0, Join(rw.Rewrite(item.GetRange(eq + 1, item.Count - eq - 1))), TypedNull(item.GetRange(i, typeEnd - i))))
        Next
        ' Variables are MariaDB user variables of the connection: they keep their values into
        ' later batches and are seen by the procedures and triggers run here. SQL Server's
        ' variables live for one batch or one procedure call.
        Exec("SET " & String.Join(", ", sets))
    End Sub

    ''' <summary>The NULL that a declared variable holds until it is set, of its declared type (an untyped NULL reads back as binary).</summary>
    Private Function TypedNull(type As List(Of Tok)) As String
        Try
            Return Join(rw.Rewrite(Tokenize("CAST(NULL AS " & Join(type) & ")")))
        Catch ex As TSqlException
            Return "NULL"
        End Try
    End Function

    ''' <summary>DECLARE @t TABLE (...): a temporary table named `@t`, which the rewriter puts where @t is read or written.</summary>
    Private Sub DeclareTable(name As String, definition As List(Of Tok))
        tableVariables.Add(name)
        Exec("DROP TEMPORARY TABLE IF EXISTS " & MkIdent(name).Sql())
        Dim create As New List(Of Tok) From {MkWord("CREATE"), MkWord("TABLE"), MkIdent(name)}
        create.AddRange(definition)
        CreateTable(create, 2)
    End Sub

    Friend Function IsTableVariable(name As String) As Boolean
        Return tableVariables.Contains(name)
    End Function

    ''' <summary>DECLARE name [options] CURSOR [options] FOR select.</summary>
    Private Sub DeclareCursor(t As List(Of Tok))
        Dim forAt = FindTop(t, 2, "FOR")
        If forAt < 0 OrElse Not t.GetRange(2, forAt - 2).Any(Function(x) x.IsWord("CURSOR")) Then Throw TSqlException.Unsupported(Join(t))
        If cursors.ContainsKey(t(1).Value) Then Throw New TSqlException(16915, String.Format("A cursor with the name '{0}' already exists.", t(1).Value))
        ' The FOR query runs only at OPEN, which reads every row at once, so each cursor acts as
        ' STATIC whatever options it was declared with. SQL Server's DYNAMIC or KEYSET cursors see
        ' later changes.
        cursors(t(1).Value) = New Cursor With {.Query = t.GetRange(forAt + 1, t.Count - forAt - 1)}
    End Sub

    ''' <summary>OPEN (which reads all the cursor's rows), FETCH [NEXT] [FROM] name INTO @v, ..., CLOSE and DEALLOCATE.</summary>
    Private Sub CursorStatement(t As List(Of Tok))
        Dim i = 1
        ' Only NEXT is skipped. FETCH PRIOR, FIRST, LAST, ABSOLUTE or RELATIVE leaves that word
        ' where the cursor name is read and fails with error 16916, while SQL Server supports them
        ' on scroll cursors.
        While i < t.Count AndAlso t(i).IsWord("NEXT", "FROM", "GLOBAL") : i += 1 : End While
        Dim c As Cursor = Nothing
        If i >= t.Count OrElse Not cursors.TryGetValue(t(i).Value, c) Then Throw New TSqlException(16916, String.Format("A cursor with the name '{0}' does not exist.", If(i < t.Count, t(i).Value, "")))
        Select Case t(0).Value.ToUpperInvariant()
            Case "OPEN"
                c.Rows = New List(Of Object())
                c.Position = 0
                Using cmd As New MySqlCommand(Join(rw.Rewrite(c.Query)), conn) With {.CommandTimeout = 0}, reader = cmd.ExecuteReader()
                    While reader.Read()
                        Dim row(reader.FieldCount - 1) As Object
                        reader.GetValues(row)
                        c.Rows.Add(row)
                    End While
                End Using
            Case "FETCH"
                If c.Rows Is Nothing Then Throw New TSqlException(16917, "Cursor is not open.")
                If i + 1 >= t.Count OrElse Not t(i + 1).IsWord("INTO") Then Throw TSqlException.Unsupported("FETCH without INTO")
                FetchStatus = If(c.Position < c.Rows.Count, 0, -1)
                If FetchStatus <> 0 Then Return
                Dim row = c.Rows(c.Position)
                c.Position += 1
                Bind(SplitTop(t.GetRange(i + 2, t.Count - i - 2)).Select(Function(v, k) Tuple.Create(v(0).Value, Literal(row(k)))))
            Case "CLOSE" : c.Rows = Nothing
            Case Else : cursors.Remove(t(i).Value)
        End Select
    End Sub

    ''' <summary>The declared types of sp_executesql's parameters ("@a int, @b nvarchar(10)").</summary>
    Private Sub DeclareTypes(declaration As String)
        If String.IsNullOrEmpty(declaration) Then Return
        For Each item In SplitTop(Tokenize(declaration))
            If item.Count > 1 AndAlso item(0).Kind = TK.Var Then
                varTypes(item(0).Value) = String.Join("", item.Skip(1).TakeWhile(Function(x) Not x.IsWord("OUTPUT", "OUT")).Select(Function(x) x.Value)).ToLowerInvariant()
            End If
        Next
    End Sub

    Private Sub SetStatement(t As List(Of Tok))
        If t.Count > 2 AndAlso t(1).Kind = TK.Var Then
            Dim op = t(2).Value
            Dim value = rw.Rewrite(t.GetRange(3, t.Count - 3))
            Dim sql = "SET " & t(1).Value & " = "
            If op = "=" Then
                sql &= Join(value)
            ElseIf op.Length = 2 AndAlso op(1) = "="c Then
                Dim combined As New List(Of Tok) From {t(1), MkPunct(op(0).ToString()), MkPunct("(")}
                combined.AddRange(t.GetRange(3, t.Count - 3))
                combined.Add(MkPunct(")"))
                sql &= Join(rw.Rewrite(combined))
            Else
                Throw TSqlException.Unsupported(Join(t))
            End If
            Exec(sql)
            RowCount = 1
            Return
        End If
        Dim [option] = t(1).Value.ToUpperInvariant()
        Dim onOff = t.Last().Value.ToUpperInvariant() = "ON"
        Select Case [option]
            Case "NOCOUNT" : noCount = onOff
            Case "DATEFORMAT"
                DateOrder = t.Last().Value.ToLowerInvariant()
                ' Only mdy and dmy are accepted; SQL Server also takes ymd, ydm, myd and dym.
                If DateOrder <> "mdy" AndAlso DateOrder <> "dmy" Then Throw TSqlException.Unsupported(Join(t))
            Case "FMTONLY" : fmtOnly = onOff
            Case "NO_BROWSETABLE" : browse = onOff
            Case "TRANSACTION" : Exec(Join(t))
            Case "ROWCOUNT", "IMPLICIT_TRANSACTIONS"
                ' A nonzero SET ROWCOUNT and IMPLICIT_TRANSACTIONS ON are refused here; SQL Server
                ' honours both.
                If t.Last().Value <> "0" AndAlso t.Last().Value.ToUpperInvariant() <> "OFF" Then Throw TSqlException.Unsupported(Join(t))
            ' These are all ignored, though some change SQL Server's behaviour. XACT_ABORT ON
            ' rolls back the transaction on a run-time error, IDENTITY_INSERT OFF refuses explicit
            ' IDENTITY values, and LOCK_TIMEOUT bounds lock waits. MariaDB always takes explicit
            ' values in an auto_increment column.
            Case "ANSI_NULLS", "ANSI_PADDING", "ANSI_WARNINGS", "ARITHABORT", "CONCAT_NULL_YIELDS_NULL", "QUOTED_IDENTIFIER",
                 "NUMERIC_ROUNDABORT", "XACT_ABORT", "IDENTITY_INSERT", "LANGUAGE", "DATEFIRST", "LOCK_TIMEOUT",
                 "TEXTSIZE", "DEADLOCK_PRIORITY", "STATISTICS", "ANSI_NULL_DFLT_ON", "CURSOR_CLOSE_ON_COMMIT"
                ' Options that change nothing MariaDB does here.
            Case Else : Throw TSqlException.Unsupported(Join(t))
        End Select
    End Sub

    ' ---- EXEC and procedures ----

    Private Class ProcArgument
        Friend Name As String = ""
        Friend Value As List(Of Tok)
        Friend Output As Boolean
    End Class

    Private Sub ExecStatement(t As List(Of Tok))
        If t(1).IsP("(") Then
            Dim close = Closing(t, 1)
            Nested(CStr(Scalar("SELECT " & Join(rw.Rewrite(t.GetRange(2, close - 2))))))
            Return
        End If
        Dim i = 1
        Dim statusVariable As String = Nothing
        If t(i).Kind = TK.Var AndAlso i + 1 < t.Count AndAlso t(i + 1).IsP("=") Then statusVariable = t(i).Value : i += 2
        Dim nameStart = i
        i += 1
        While i + 1 < t.Count AndAlso t(i).IsP(".") : i += 2 : End While
        Dim name = t.GetRange(nameStart, i - nameStart)
        Dim args As New List(Of ProcArgument)
        If i < t.Count Then
            For Each item In SplitTop(t.GetRange(i, t.Count - i))
                Dim a As New ProcArgument
                If item.Count > 2 AndAlso item(0).Kind = TK.Var AndAlso item(1).IsP("=") Then a.Name = item(0).Value : item = item.GetRange(2, item.Count - 2)
                If item.Count > 1 AndAlso item.Last().IsWord("OUTPUT", "OUT") Then a.Output = True : item = item.GetRange(0, item.Count - 1)
                a.Value = item
                args.Add(a)
            Next
        End If
        Dim procName = name.Last().Value
        Select Case procName.ToLowerInvariant()
            Case "sp_executesql"
                If args.Count > 1 Then DeclareTypes(CStr(Scalar("SELECT " & Join(rw.Rewrite(args(1).Value)))))
                Dim statement = CStr(Scalar("SELECT " & Join(rw.Rewrite(args(0).Value))))
                Bind(args.Skip(2).Select(Function(a) Tuple.Create(a.Name, Join(rw.Rewrite(a.Value)))))
                Nested(statement)
            Case Else
                If SystemProcedure(procName, args) Then Return
                Dim status = CallProcedure(name, args)
                If statusVariable IsNot Nothing Then Exec("SET " & statusVariable & " = " & status)
                tds.ReturnStatus(status)
                tds.Done(&HFE, 1, &HE0, 0)
        End Select
    End Sub

    ''' <summary>Sets @name = value for each pair (value as MariaDB text).</summary>
    Private Sub Bind(pairs As IEnumerable(Of Tuple(Of String, String)))
        Dim sets = pairs.Where(Function(p) p.Item1 <> "").Select(Function(p) p.Item1 & " = " & p.Item2).ToList()
        If sets.Count > 0 Then Exec("SET " & String.Join(", ", sets))
    End Sub

    Private Sub Nested(text As String)
        procDepth += 1
        Try
            Run(TSqlParser.Parse(text))
        Finally
            procDepth -= 1
        End Try
    End Sub

    ''' <summary>Runs a procedure created with CREATE PROCEDURE (or with kind TF a table-valued function, whose
    ''' body begins with RETURNS @t TABLE (...) AS); returns its RETURN status.</summary>
    Private Function CallProcedure(name As List(Of Tok), args As List(Of ProcArgument), Optional kind As String = "P") As Integer
        Dim procName = name.Where(Function(x) x.IsName()).Last().Value
        Dim params As String = Nothing, body As String = Nothing
        Using cmd As New MySqlCommand("SELECT params, body FROM master.tsql_procs WHERE db = DATABASE() AND name = @n AND kind = @k", conn)
            cmd.Parameters.AddWithValue("@n", procName)
            cmd.Parameters.AddWithValue("@k", kind)
            Using reader = cmd.ExecuteReader()
                If reader.Read() Then params = reader.GetString(0) : body = reader.GetString(1)
            End Using
        End Using
        If body Is Nothing Then Throw New TSqlException(2812, "Could not find stored procedure '" & procName & "'.")
        Dim declared = If(params.Trim() = "", New List(Of List(Of Tok)), SplitTop(Tokenize(params)))
        Dim sets As New List(Of Tuple(Of String, String))
        Dim outputs As New List(Of Tuple(Of String, String))
        For k = 0 To declared.Count - 1
            Dim d = declared(k)
            Dim pname = d(0).Value
            Dim eq = d.FindIndex(Function(x) x.IsP("="))
            Dim typeEnd = If(eq > 0, eq, d.Count)
            While typeEnd > 1 AndAlso d(typeEnd - 1).IsWord("OUTPUT", "OUT", "READONLY") : typeEnd -= 1 : End While
            varTypes(pname) = String.Join("", d.GetRange(1, typeEnd - 1).Where(Function(x) Not x.IsWord("AS")).Select(Function(x) x.Value)).ToLowerInvariant()
            Dim arg = args.FirstOrDefault(Function(a) String.Equals(a.Name, pname, StringComparison.OrdinalIgnoreCase))
            If arg Is Nothing AndAlso k < args.Count AndAlso args(k).Name = "" Then arg = args(k)
            Dim value As String
            If arg IsNot Nothing AndAlso Not (arg.Value.Count = 1 AndAlso arg.Value(0).IsWord("DEFAULT")) Then
                value = Join(rw.Rewrite(arg.Value))
                If arg.Output AndAlso arg.Value.Count = 1 AndAlso arg.Value(0).Kind = TK.Var Then outputs.Add(Tuple.Create(arg.Value(0).Value, pname))
            ElseIf eq > 0 Then
                value = Join(rw.Rewrite(d.GetRange(eq + 1, typeEnd - eq - 1)))
            Else
                Throw New TSqlException(201, String.Format("Procedure or function '{0}' expects parameter '{1}', which was not supplied.", procName, pname))
            End If
            sets.Add(Tuple.Create(pname, value))
        Next
        Dim unknown = args.FirstOrDefault(Function(a) a.Name <> "" AndAlso Not declared.Any(Function(d) String.Equals(d(0).Value, a.Name, StringComparison.OrdinalIgnoreCase)))
        If unknown IsNot Nothing Then Throw New TSqlException(8145, String.Format("{0} is not a parameter for procedure {1}.", unknown.Name, procName))
        ' Parameters are bound as connection-wide user variables. A procedure's parameter
        ' therefore overwrites a caller's variable of the same name and keeps its value after the
        ' call, while in SQL Server each call has its own scope.
        Bind(sets)
        Dim status = 0
        Dim savedNoCount = noCount
        If kind = "TF" Then
            Dim head = Tokenize(body)
            Dim asAt = FindTop(head, 0, "AS")
            DeclareTable(head(1).Value, head.GetRange(3, asAt - 3))
            body = body.Substring(head(asAt + 1).Pos)
            noCount = True
        End If
        ' Procedures here can call themselves with no nesting limit. SQL Server stops at 32 levels
        ' with error 217.
        procDepth += 1
        Try
            Run(TSqlParser.Parse(body))
        Catch ex As ReturnSignal
            status = ex.Status
        Finally
            procDepth -= 1
            noCount = savedNoCount
        End Try
        Bind(outputs.Select(Function(o) Tuple.Create(o.Item1, o.Item2)))
        Return status
    End Function

    ''' <summary>A table-valued function read in FROM: its T-SQL runs here with the arguments' values and fills
    ''' its result table, which the query then reads in its place; Nothing when there is no such function.</summary>
    Friend Function TableFunction(name As Tok, args As List(Of List(Of Tok))) As Tok
        Dim result = Scalar("SELECT tbl FROM master.tsql_procs WHERE db = DATABASE() AND kind = 'TF' AND name = " & Literal(name.Value))
        If result Is Nothing Then Return Nothing
        CallProcedure(New List(Of Tok) From {name}, args.Select(Function(a) New ProcArgument With {.Value = a}).ToList(), "TF")
        Return MkIdent(CStr(result))
    End Function

    ''' <summary>INFORMATION_SCHEMA.PARAMETERS: a row for each parameter of the procedures and functions kept here.</summary>
    Friend Function ParameterRows() As String
        Dim rows As New List(Of String) From {"SELECT CAST(NULL AS CHAR) AS SPECIFIC_NAME, 0 AS ORDINAL_POSITION, CAST(NULL AS CHAR) AS PARAMETER_MODE, " &
            "CAST(NULL AS CHAR) AS PARAMETER_NAME, CAST(NULL AS CHAR) AS DATA_TYPE FROM DUAL WHERE 1 = 0"}
        Using cmd As New MySqlCommand("SELECT name, params FROM master.tsql_procs WHERE db = DATABASE() AND kind IN ('P', 'TF') AND params <> ''", conn), reader = cmd.ExecuteReader()
            While reader.Read()
                Dim declared = SplitTop(Tokenize(reader.GetString(1)))
                For k = 0 To declared.Count - 1
                    Dim d = declared(k).Where(Function(x) Not x.IsWord("AS")).ToList()
                    rows.Add(String.Format("SELECT {0}, {1}, '{2}', {3}, {4}", Literal(reader.GetString(0)), k + 1, If(d.Any(Function(x) x.IsWord("OUTPUT", "OUT")), "INOUT", "IN"),
                                           Literal(d(0).Value), Literal(d(1).Value.ToLowerInvariant())))
                Next
            End While
        End Using
        Return "(" & String.Join(" UNION ALL ", rows) & ")"
    End Function

    ''' <summary>The system procedures the suite calls: sp_rename, sp_helptext, sp_spaceused and sp_columns.</summary>
    Private Function SystemProcedure(name As String, args As List(Of ProcArgument)) As Boolean
        Select Case name.ToLowerInvariant()
            Case "sp_rename" : Rename(args)
            Case "sp_helptext"
                Dim objectName = Tokenize(CStr(Scalar("SELECT " & Join(rw.Rewrite(args(0).Value))))).Where(Function(x) x.IsName()).Last().Value
                Dim definition = Scalar("SELECT source FROM master.tsql_procs WHERE db = DATABASE() AND name = " & Literal(objectName))
                If definition Is Nothing Then definition = Scalar("SELECT VIEW_DEFINITION FROM information_schema.VIEWS WHERE TABLE_SCHEMA = DATABASE() AND TABLE_NAME = " & Literal(objectName))
                If definition Is Nothing Then Throw New TSqlException(15009, String.Format("The object '{0}' does not exist in database '{1}' or is invalid for this operation.", objectName, database))
                Dim lines = Text.RegularExpressions.Regex.Split(CStr(definition), "(?<=\n)").Where(Function(l) l <> "").ToList()
                Query(String.Join(" UNION ALL ", lines.Select(Function(l, k) "SELECT " & Literal(l) & If(k = 0, " AS `Text`", ""))))
            Case "sp_columns"
                ' TYPE_NAME as SQL Server gives it: the declared type, with " identity" ("numeric() identity").
                Const type = "IF(c.COLUMN_COMMENT <> '', SUBSTRING_INDEX(c.COLUMN_COMMENT, '(', 1), c.DATA_TYPE)"
                Query("SELECT DATABASE() AS TABLE_QUALIFIER, 'dbo' AS TABLE_OWNER, " & TSqlRewriter.TableName & " AS TABLE_NAME, c.COLUMN_NAME, CONCAT(" & type & ", IF(c.EXTRA NOT LIKE '%auto_increment%', '', " &
                      "IF(" & type & " IN ('numeric', 'decimal'), '() identity', ' identity'))) AS TYPE_NAME, IF(c.IS_NULLABLE = 'YES', 1, 0) AS NULLABLE, " &
                      "CAST(c.ORDINAL_POSITION AS SIGNED) AS ORDINAL_POSITION FROM information_schema.COLUMNS c JOIN information_schema.TABLES t ON t.TABLE_SCHEMA = c.TABLE_SCHEMA AND t.TABLE_NAME = c.TABLE_NAME " &
                      "WHERE c.TABLE_SCHEMA = DATABASE() AND c.TABLE_NAME = " &
                      Join(rw.Rewrite(args(0).Value)) & " ORDER BY c.ORDINAL_POSITION")
            ' Any table-name argument is ignored: both result sets always cover the whole current
            ' database. Given a table name, SQL Server reports that table's rows and space.
            Case "sp_spaceused"
                Const tables = " FROM information_schema.TABLES WHERE TABLE_SCHEMA = DATABASE()"
                Query("SELECT DATABASE() AS database_name, CONCAT(ROUND(IFNULL(SUM(DATA_LENGTH + INDEX_LENGTH + DATA_FREE), 0) / 1048576, 2), ' MB') AS database_size, " &
                      "CONCAT(ROUND(IFNULL(SUM(DATA_FREE), 0) / 1048576, 2), ' MB') AS `unallocated space`" & tables)
                Query("SELECT CONCAT(IFNULL(SUM(DATA_LENGTH + INDEX_LENGTH + DATA_FREE), 0) DIV 1024, ' KB') AS reserved, CONCAT(IFNULL(SUM(DATA_LENGTH), 0) DIV 1024, ' KB') AS data, " &
                      "CONCAT(IFNULL(SUM(INDEX_LENGTH), 0) DIV 1024, ' KB') AS index_size, CONCAT(IFNULL(SUM(DATA_FREE), 0) DIV 1024, ' KB') AS unused" & tables)
            Case Else : Return False
        End Select
        Return True
    End Function

    Private Sub Rename(args As List(Of ProcArgument))
        Dim oldName = CStr(Scalar("SELECT " & Join(rw.Rewrite(args(0).Value))))
        Dim newName = CStr(Scalar("SELECT " & Join(rw.Rewrite(args(1).Value))))
        Dim kind = If(args.Count > 2, CStr(Scalar("SELECT " & Join(rw.Rewrite(args(2).Value)))).ToUpperInvariant(), "OBJECT")
        Dim parts = Tokenize(oldName).Where(Function(x) x.IsName() AndAlso Not x.Value.Equals("dbo", StringComparison.OrdinalIgnoreCase)).ToList()
        ' Only COLUMN is told apart: any other kind, INDEX included, is renamed as a table, and no
        ' caution message is sent. SQL Server renames an index when given 'INDEX' and prints a
        ' caution about breaking scripts.
        If kind = "COLUMN" Then
            Exec(String.Format("ALTER TABLE {0} RENAME COLUMN {1} TO {2}", parts(parts.Count - 2).Sql(), parts.Last().Sql(), MkIdent(newName).Sql()))
        Else
            Exec(String.Format("RENAME TABLE {0} TO {1}", parts.Last().Sql(), MkIdent(newName).Sql()))
            Exec(String.Format("ALTER TABLE {0} COMMENT = '{1}'", MkIdent(newName).Sql(), newName.Replace("'", "''")))
        End If
        AfterDdl()
    End Sub

    ' ---- DDL ----

    Private Sub Ddl(t As List(Of Tok), source As String)
        Dim verb = t(0).Value.ToUpperInvariant()
        Dim i = 1
        Dim unique = False
        While t(i).IsWord("UNIQUE", "CLUSTERED", "NONCLUSTERED")
            If t(i).IsWord("UNIQUE") Then unique = True
            i += 1
        End While
        Dim what = t(i).Value.ToUpperInvariant()
        If what = "PROC" Then what = "PROCEDURE"
        Select Case verb & " " & what
            Case "CREATE TABLE" : CreateTable(t, i + 1)
            Case "ALTER TABLE" : AlterTable(t, i + 1)
            Case "DROP TABLE"
                Dim j = i + 1
                Dim ifExists = t(j).IsWord("IF")
                If ifExists Then j += 2
                Dim names = SplitTop(t.GetRange(j, t.Count - j))
                Dim temp = names.All(Function(n) n.Last().Value.StartsWith("#"))
                Exec("DROP " & If(temp, "TEMPORARY ", "") & "TABLE " & If(ifExists, "IF EXISTS ", "") & String.Join(", ", names.Select(Function(n) Join(rw.Rewrite(n)))))
                If Not temp Then AfterDdl()
            Case "CREATE INDEX"
                Dim onAt = FindTop(t, i, "ON")
                Dim open = t.FindIndex(onAt, Function(x) x.IsP("("))
                Dim close = Closing(t, open)
                ' MariaDB indexes a text column (an nvarchar longer than 255) only by a prefix: its declared length.
                Dim lengths As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                Using cmd As New MySqlCommand("SHOW FULL COLUMNS FROM " & Join(rw.Rewrite(t.GetRange(onAt + 1, open - onAt - 1))), conn), reader = cmd.ExecuteReader()
                    While reader.Read()
                        Dim declared = Text.RegularExpressions.Regex.Match(reader.GetString(8), "char\((\d+)\)")
                        If reader.GetString(1).EndsWith("text") AndAlso declared.Success Then lengths(reader.GetString(0)) = "(" & declared.Groups(1).Value & ")"
                    End While
                End Using
                Dim columns = SplitTop(t.GetRange(open + 1, close - open - 1)).Select(Function(c) MkIdent(c(0).Value).Sql() & If(lengths.ContainsKey(c(0).Value), lengths(c(0).Value), "") & " " & Join(c.Skip(1)))
                Exec("CREATE " & If(unique, "UNIQUE ", "") & "INDEX " & Join(rw.Rewrite(t.GetRange(i + 1, open - i - 1))) & " (" & String.Join(", ", columns) & ")")
                AfterDdl()
            Case "DROP INDEX"
                Dim rest = t.GetRange(i + 1, t.Count - i - 1)
                Dim onAt = FindTop(rest, 0, "ON")
                If onAt > 0 Then
                    Exec("DROP INDEX " & Join(rw.Rewrite(rest)))
                Else
                    Dim parts = rest.Where(Function(x) x.IsName()).ToList()
                    Exec(String.Format("DROP INDEX {0} ON {1}", parts.Last().Sql(), parts(parts.Count - 2).Sql()))
                End If
                AfterDdl()
            Case "CREATE VIEW", "ALTER VIEW"
                Dim asAt = FindTop(t, i + 1, "AS")
                Exec(If(verb = "CREATE", "CREATE", "CREATE OR REPLACE") & " VIEW " & Join(rw.Rewrite(t.GetRange(i + 1, asAt - i - 1))) & " AS " & Join(rw.Rewrite(t.GetRange(asAt + 1, t.Count - asAt - 1))))
                AfterDdl()
            Case "DROP VIEW" : Exec(Join(rw.Rewrite(t))) : AfterDdl()
            Case "CREATE PROCEDURE", "ALTER PROCEDURE" : StoreProcedure(t, i + 1, verb = "ALTER", source)
            Case "CREATE FUNCTION", "ALTER FUNCTION" : StoreFunction(t, i + 1, verb = "ALTER", source)
            Case "CREATE TRIGGER", "ALTER TRIGGER" : StoreTrigger(t, i + 1, verb = "ALTER", source)
            Case "DROP PROCEDURE", "DROP TRIGGER", "DROP FUNCTION"
                For Each n In SplitTop(t.GetRange(i + 1, t.Count - i - 1))
                    Dim procName = n.Where(Function(x) x.IsName()).Last().Value
                    Using cmd As New MySqlCommand("DELETE FROM master.tsql_procs WHERE db = DATABASE() AND name = @n", conn)
                        cmd.Parameters.AddWithValue("@n", procName)
                        ' The row is deleted whatever its kind, so DROP PROCEDURE also removes a
                        ' trigger or function of that name. SQL Server refuses a DROP whose kind
                        ' does not match the object (error 3705).
                        If cmd.ExecuteNonQuery() = 0 Then Throw New TSqlException(3701, String.Format("Cannot drop the {0} '{1}', because it does not exist or you do not have permission.", what.ToLowerInvariant(), procName))
                    End Using
                Next
            Case "CREATE DATABASE"
                Exec("CREATE DATABASE " & t(i + 1).Sql() & " " & Charset)
            Case "DROP DATABASE"
                For Each n In SplitTop(t.GetRange(i + 1, t.Count - i - 1))
                    ' MariaDB drops a database even while a session is using it; SQL Server
                    ' refuses with error 3702.
                    Exec("DROP DATABASE " & n(0).Sql())
                    Using cmd As New MySqlCommand("DELETE FROM master.tsql_procs WHERE db = @d", conn)
                        cmd.Parameters.AddWithValue("@d", n(0).Value.ToLowerInvariant())
                        cmd.ExecuteNonQuery()
                    End Using
                Next
            Case "ALTER DATABASE"
                ' SET options (SINGLE_USER, MULTI_USER, recovery model ...) change nothing here.
                If Not t.Any(Function(x) x.IsWord("SET")) Then Throw TSqlException.Unsupported(Join(t))
            Case Else : Throw TSqlException.Unsupported(Join(t))
        End Select
    End Sub

    Private Shared Function CountNameTokens(t As List(Of Tok), at As Integer) As Integer
        Dim n = 1
        While at + n + 1 < t.Count AndAlso t(at + n).IsP(".") : n += 2 : End While
        Return n
    End Function

    Private Sub CreateTable(t As List(Of Tok), at As Integer)
        Dim open = t.FindIndex(at, Function(x) x.IsP("("))
        Dim close = Closing(t, open)
        Dim nameTokens = rw.Rewrite(t.GetRange(at, open - at))
        Dim name = t(open - 1).Value
        Dim temp = name.StartsWith("#") OrElse name.StartsWith("@")
        Dim items As New List(Of String)
        Dim keys As New List(Of String)
        For Each def In SplitTop(t.GetRange(open + 1, close - open - 1))
            If def.Count = 0 Then Continue For
            If def(0).IsWord("CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK") Then
                items.Add(rw.TableConstraint(def))
            Else
                Dim identity As Boolean
                items.Add(rw.ColumnDefinition(def, identity))
                If identity AndAlso Not def.Any(Function(x) x.IsWord("PRIMARY")) Then keys.Add("KEY (" & def(0).Sql() & ")")
            End If
        Next
        items.AddRange(keys)
        Exec(String.Format("CREATE {0}TABLE {1} ({2}) {3} COMMENT = '{4}'", If(temp, "TEMPORARY ", ""), Join(nameTokens), String.Join(", ", items), Charset, name.Replace("'", "''")))
        If Not temp Then AfterDdl()
    End Sub

    Private Sub AlterTable(t As List(Of Tok), at As Integer)
        Dim nameEnd = at + CountNameTokens(t, at)
        Dim table = Join(rw.Rewrite(t.GetRange(at, nameEnd - at)))
        Dim action = t(nameEnd).Value.ToUpperInvariant()
        Dim rest = t.GetRange(nameEnd + 1, t.Count - nameEnd - 1)
        Dim changes As New List(Of String)
        Select Case action
            Case "ADD"
                For Each def In SplitTop(rest)
                    If def(0).IsWord("CONSTRAINT") AndAlso def.Count > 2 AndAlso def(2).IsWord("DEFAULT") Then
                        ' CONSTRAINT name DEFAULT (value) FOR column
                        Dim forAt = def.FindIndex(Function(x) x.IsWord("FOR"))
                        changes.Add("ALTER COLUMN " & def(forAt + 1).Sql() & " SET DEFAULT " & Join(rw.Rewrite(def.GetRange(3, forAt - 3))))
                    ElseIf def(0).IsWord("CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK") Then
                        changes.Add("ADD " & rw.TableConstraint(def))
                    Else
                        Dim identity As Boolean
                        changes.Add("ADD COLUMN " & rw.ColumnDefinition(def, identity) & If(identity, ", ADD KEY (" & def(0).Sql() & ")", ""))
                    End If
                Next
            Case "ALTER"
                Dim def = rest.GetRange(1, rest.Count - 1)
                Dim identity As Boolean
                ' MODIFY COLUMN replaces the whole definition, so a default or auto_increment not
                ' restated is lost. SQL Server's ALTER COLUMN keeps the column's default
                ' constraint and IDENTITY.
                changes.Add("MODIFY COLUMN " & rw.ColumnDefinition(def, identity))
            Case "DROP"
                Dim kind = "COLUMN"
                If rest(0).IsWord("COLUMN", "CONSTRAINT") Then kind = rest(0).Value.ToUpperInvariant() : rest = rest.GetRange(1, rest.Count - 1)
                For Each n In SplitTop(rest)
                    ' A primary key is recognised only by a constraint name that begins with PK;
                    ' SQL Server drops whatever constraint has the given name.
                    If kind = "CONSTRAINT" AndAlso n(0).Value.StartsWith("PK", StringComparison.OrdinalIgnoreCase) Then
                        changes.Add("DROP PRIMARY KEY")
                    Else
                        changes.Add("DROP " & kind & " " & n(0).Sql())
                    End If
                Next
            Case Else : Throw TSqlException.Unsupported(Join(t))
        End Select
        Exec("ALTER TABLE " & table & " " & String.Join(", ", changes))
        AfterDdl()
    End Sub

    ''' <summary>CREATE/ALTER PROCEDURE name params AS body: the T-SQL is kept and run by EXEC.</summary>
    Private Sub StoreProcedure(t As List(Of Tok), at As Integer, alter As Boolean, source As String)
        Dim nameEnd = at + CountNameTokens(t, at)
        Dim name = t(nameEnd - 1).Value
        Dim asAt = FindTop(t, nameEnd, "AS")
        If asAt < 0 Then Throw New TSqlException(156, "Incorrect syntax: CREATE PROCEDURE without AS.")
        Dim paramTokens = t.GetRange(nameEnd, asAt - nameEnd)
        If paramTokens.Count > 0 AndAlso paramTokens(0).IsP("(") Then paramTokens = paramTokens.GetRange(1, Closing(paramTokens, 0) - 1)
        Dim withAt = FindTop(paramTokens, 0, "WITH")
        If withAt >= 0 Then paramTokens = paramTokens.GetRange(0, withAt)
        Save(name, "P", "", "", Join(paramTokens), source.Substring(t(asAt + 1).Pos), source.Substring(t(0).Pos), alter)
    End Sub

    ''' <summary>CREATE/ALTER FUNCTION name (params) RETURNS @t TABLE (...) AS body: kept like a procedure, with its
    ''' result table's name, and run where a query reads it (TableFunction). Other kinds of function are refused.</summary>
    Private Sub StoreFunction(t As List(Of Tok), at As Integer, alter As Boolean, source As String)
        Dim nameEnd = at + CountNameTokens(t, at)
        Dim returnsAt = FindTop(t, nameEnd, "RETURNS")
        ' Scalar and inline table-valued functions are refused here; SQL Server supports both.
        If returnsAt < 0 OrElse t(returnsAt + 1).Kind <> TK.Var OrElse Not t(returnsAt + 2).IsWord("TABLE") Then Throw TSqlException.Unsupported("a function that is not a multi-statement table-valued function")
        Dim paramTokens = t.GetRange(nameEnd, returnsAt - nameEnd)
        If paramTokens.Count > 0 AndAlso paramTokens(0).IsP("(") Then paramTokens = paramTokens.GetRange(1, Closing(paramTokens, 0) - 1)
        Save(t(nameEnd - 1).Value, "TF", t(returnsAt + 1).Value, "", Join(paramTokens), source.Substring(t(returnsAt).Pos), source.Substring(t(0).Pos), alter)
    End Sub

    ''' <summary>CREATE/ALTER TRIGGER name ON table AFTER|FOR events AS body: run after each such statement on the table.</summary>
    Private Sub StoreTrigger(t As List(Of Tok), at As Integer, alter As Boolean, source As String)
        Dim nameEnd = at + CountNameTokens(t, at)
        Dim name = t(nameEnd - 1).Value
        Dim onAt = FindTop(t, nameEnd, "ON")
        Dim tableEnd = onAt + 1 + CountNameTokens(t, onAt + 1)
        Dim table = t(tableEnd - 1).Value
        Dim asAt = FindTop(t, tableEnd, "AS")
        Dim timing = t(tableEnd)
        If timing.IsWord("INSTEAD") Then Throw TSqlException.Unsupported("INSTEAD OF triggers")
        Dim events = t.GetRange(tableEnd + 1, asAt - tableEnd - 1).Where(Function(x) x.IsWord("INSERT", "UPDATE", "DELETE")).Select(Function(x) x.Value.ToUpperInvariant())
        Save(name, "TR", table, String.Join(",", events), "", source.Substring(t(asAt + 1).Pos), source.Substring(t(0).Pos), alter)
    End Sub

    Private Sub Save(name As String, kind As String, table As String, events As String, params As String, body As String, text As String, alter As Boolean)
        Using cmd As New MySqlCommand(If(alter, "UPDATE master.tsql_procs SET tbl = @t, events = @e, params = @p, body = @b, source = @s WHERE db = DATABASE() AND name = @n AND kind = @k",
                                           "INSERT INTO master.tsql_procs (db, name, kind, tbl, events, params, body, source) VALUES (DATABASE(), @n, @k, @t, @e, @p, @b, @s)"), conn)
            cmd.Parameters.AddWithValue("@s", text)
            cmd.Parameters.AddWithValue("@n", name)
            cmd.Parameters.AddWithValue("@k", kind)
            cmd.Parameters.AddWithValue("@t", table)
            cmd.Parameters.AddWithValue("@e", events)
            cmd.Parameters.AddWithValue("@p", params)
            cmd.Parameters.AddWithValue("@b", body)
            Try
                If cmd.ExecuteNonQuery() = 0 Then Throw New TSqlException(208, String.Format("Invalid object name '{0}'.", name))
            Catch ex As MySqlException When ex.Number = 1062
                Throw New TSqlException(2714, String.Format("There is already an object named '{0}' in the database.", name))
            End Try
        End Using
    End Sub

    Private Sub Use(name As String)
        Exec("USE " & MkIdent(name).Sql())
        tds.DatabaseChanged(name, database)
        database = name
        comments.Clear()
    End Sub

    ' ---- BACKUP and RESTORE ----

    ''' <summary>BACKUP DATABASE name TO DISK = 'file' writes the database as an SQL script: a first line that names it,
    ''' its tables and rows (mariadb-dump), then its procedures, triggers and functions (its rows of master.tsql_procs,
    ''' as a table tsql_procs). RESTORE FILELISTONLY FROM DISK = 'file' lists the backup's data and log file as SQL
    ''' Server does; RESTORE DATABASE name FROM DISK = 'file' [WITH MOVE ...] creates the database, runs the script in
    ''' it (mariadb) and keeps its procedures under its name. A backslash of the file's path is the folder separator.</summary>
    Private Sub BackupOrRestore(t As List(Of Tok))
        Dim disk = FindTop(t, 1, "DISK")
        If disk < 0 OrElse Not t(disk + 1).IsP("=") OrElse Not t(1).IsWord("DATABASE", "FILELISTONLY") Then Throw TSqlException.Unsupported(Join(t))
        Dim file = CStr(Scalar("SELECT " & Join(rw.Rewrite(t.GetRange(disk + 2, 1))))).Replace("\"c, IO.Path.DirectorySeparatorChar)
        Dim name = t(2).Value
        If t(0).IsWord("BACKUP") Then
            Using output = IO.File.Create(file)
                Dim header = Text.Encoding.UTF8.GetBytes("-- BACKUP DATABASE " & name & vbLf)
                output.Write(header, 0, header.Length)
                MariaDbTool("mariadb-dump", "--single-transaction --hex-blob """ & name & """", Nothing, output)
                MariaDbTool("mariadb-dump", "--single-transaction --hex-blob master tsql_procs ""--where=db = '" & name.ToLowerInvariant().Replace("'", "''") & "'""", Nothing, output)
            End Using
            Return
        End If
        Dim source = IO.File.ReadLines(file).FirstOrDefault()
        ' Only files that begin with the header line this BACKUP writes can be restored; a backup
        ' written by SQL Server fails here with error 3241.
        If source Is Nothing OrElse Not source.StartsWith("-- BACKUP DATABASE ") Then Throw New TSqlException(3241, String.Format("The media family on device '{0}' is incorrectly formed. SQL Server cannot process this media family.", file))
        source = source.Substring(19)
        If t(1).IsWord("FILELISTONLY") Then
            ' This result has three columns; SQL Server's FILELISTONLY gives many more, such as
            ' sizes, file group and file ids.
            Query(String.Format("SELECT {0} AS LogicalName, CONCAT(@@datadir, {0}, '.mdf') AS PhysicalName, 'D' AS Type UNION ALL SELECT {1}, CONCAT(@@datadir, {1}, '.ldf'), 'L'", Literal(source), Literal(source & "_log")))
            Return
        End If
        ' WITH REPLACE and MOVE are ignored. Restoring over an existing database fails at CREATE
        ' DATABASE (MariaDB 1007, sent as 1801), while SQL Server's REPLACE overwrites it.
        Exec("CREATE DATABASE " & MkIdent(name).Sql() & " " & Charset)
        Try
            Using input = IO.File.OpenRead(file)
                MariaDbTool("mariadb", """" & name & """", input, Nothing)
            End Using
            Using cmd As New MySqlCommand("INSERT INTO master.tsql_procs (db, name, kind, tbl, events, params, body, source) SELECT @d, name, kind, tbl, events, params, body, source FROM " & MkIdent(name).Sql() & ".tsql_procs", conn)
                cmd.Parameters.AddWithValue("@d", name.ToLowerInvariant())
                cmd.ExecuteNonQuery()
            End Using
            Exec("DROP TABLE " & MkIdent(name).Sql() & ".tsql_procs")
        Catch
            Exec("DROP DATABASE " & MkIdent(name).Sql())
            Throw
        End Try
    End Sub

    ''' <summary>Runs a MariaDB client tool on the stand-in's MariaDB server, input as its standard input and its
    ''' standard output into output; when it fails, its error output is the SQL error.</summary>
    Private Shared Sub MariaDbTool(tool As String, arguments As String, input As IO.Stream, output As IO.Stream)
        Dim server As New MySqlConnectionStringBuilder(MariaDbConnectionString)
        Dim login = String.Format("--no-defaults --protocol=TCP --host={0} --port={1} --user={2} --default-character-set=utf8mb4 ", server.Server, server.Port, server.UserID)
        If server.Password <> "" Then login &= "--password=""" & server.Password & """ "
        Dim info As New ProcessStartInfo(tool, login & arguments) With {.UseShellExecute = False, .RedirectStandardInput = input IsNot Nothing,
                                                                        .RedirectStandardOutput = output IsNot Nothing, .RedirectStandardError = True}
        Using p = Process.Start(info)
            Dim errors = p.StandardError.ReadToEndAsync()
            If input IsNot Nothing Then input.CopyTo(p.StandardInput.BaseStream) : p.StandardInput.Close()
            If output IsNot Nothing Then p.StandardOutput.BaseStream.CopyTo(output)
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New TSqlException(3013, String.Format("{0} is terminating abnormally: {1}", tool, errors.Result.Trim()))
        End Using
    End Sub

    ' ---- MariaDB ----

    Private Function Exec(sql As String) As Integer
        Using cmd As New MySqlCommand(sql, conn) With {.CommandTimeout = 0}
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    Private Function Scalar(sql As String) As Object
        Using cmd As New MySqlCommand(sql, conn) With {.CommandTimeout = 0}
            Dim value = cmd.ExecuteScalar()
            Return If(TypeOf value Is DBNull, Nothing, value)
        End Using
    End Function

    ''' <summary>A .NET value as a MariaDB literal.</summary>
    Friend Shared Function Literal(value As Object) As String
        Dim inv = CultureInfo.InvariantCulture
        If value Is Nothing OrElse TypeOf value Is DBNull Then Return "NULL"
        If TypeOf value Is String Then Return "'" & CStr(value).Replace("'", "''") & "'"
        If TypeOf value Is Boolean Then Return If(CBool(value), "1", "0")
        If TypeOf value Is Date Then Return "CAST('" & CDate(value).ToString("yyyy-MM-dd HH:mm:ss.fff", inv) & "' AS DATETIME(3))"
        If TypeOf value Is TimeSpan Then Return "'" & CType(value, TimeSpan).ToString("c", inv) & "'"
        If TypeOf value Is Byte() Then Return If(CType(value, Byte()).Length = 0, "X''", "0x" & BitConverter.ToString(CType(value, Byte())).Replace("-", ""))
        If TypeOf value Is Guid Then Return "'" & value.ToString() & "'"
        If TypeOf value Is Double Then Return CDbl(value).ToString("R", inv)
        If TypeOf value Is Single Then Return CSng(value).ToString("R", inv)
        Return System.Convert.ToString(value, inv)
    End Function

    Private Function MetaConnection() As MySqlConnection
        If meta Is Nothing Then
            meta = New MySqlConnection(MariaDbConnectionString)
            meta.Open()
        End If
        Return meta
    End Function

    ''' <summary>The T-SQL type a column was created with (kept in its comment), or Nothing.</summary>
    Private Function CommentType(schema As String, table As String, column As String) As String
        If String.IsNullOrEmpty(table) OrElse String.IsNullOrEmpty(column) OrElse table.StartsWith("#") Then Return Nothing
        If String.IsNullOrEmpty(schema) Then schema = database
        Dim key = schema & "." & table
        Dim columns As Dictionary(Of String, String) = Nothing
        If Not comments.TryGetValue(key, columns) Then
            columns = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Using cmd As New MySqlCommand("SELECT COLUMN_NAME, COLUMN_COMMENT FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = @s AND TABLE_NAME = @t AND COLUMN_COMMENT <> ''", MetaConnection())
                cmd.Parameters.AddWithValue("@s", schema)
                cmd.Parameters.AddWithValue("@t", table)
                Using reader = cmd.ExecuteReader()
                    While reader.Read() : columns(reader.GetString(0)) = reader.GetString(1) : End While
                End Using
            End Using
            comments(key) = columns
        End If
        Dim type As String = Nothing
        columns.TryGetValue(column, type)
        Return type
    End Function

    ' ---- what the rewriter asks ----

    Friend Function VariableType(name As String) As String
        Dim type As String = Nothing
        varTypes.TryGetValue(name, type)
        Return type
    End Function

    ''' <summary>Whether the columns of this name in the current database hold text.</summary>
    Friend Function IsStringColumn(name As String) As Boolean
        Dim result As Boolean
        If stringColumns.TryGetValue(name, result) Then Return result
        Using cmd As New MySqlCommand("SELECT COUNT(*), SUM(DATA_TYPE IN ('char', 'varchar', 'text', 'tinytext', 'mediumtext', 'longtext')) FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = @s AND COLUMN_NAME = @c", MetaConnection())
            cmd.Parameters.AddWithValue("@s", database)
            cmd.Parameters.AddWithValue("@c", name)
            Using reader = cmd.ExecuteReader()
                reader.Read()
                result = reader.GetInt64(0) > 0 AndAlso System.Convert.ToInt64(reader.GetValue(1)) = reader.GetInt64(0)
            End Using
        End Using
        stringColumns(name) = result
        Return result
    End Function

    Friend Function TempTableExists(name As String) As Boolean
        Try
            Exec("SELECT 1 FROM " & MkIdent(name).Sql() & " LIMIT 0")
            Return True
        Catch ex As MySqlException When ex.Number = 1146
            Return False
        End Try
    End Function

End Class
