' Stand-in for SQL Server (see README): rewrites the T-SQL idioms that the suite's SQL uses into MariaDB SQL:
' TOP n, ISNULL, GETDATE, LEN, CHARINDEX, CONVERT/CAST, + on strings, [brackets], dbo. and db..table,
' IDENTITY columns, @@IDENTITY, SCOPE_IDENTITY(), @@ROWCOUNT, the T-SQL column types with COLLATE,
' SELECT @v = ..., table hints, LIKE '[a-c]%' classes, table variables and table-valued functions in FROM,
' FULL OUTER JOIN of a table, INFORMATION_SCHEMA and sysobjects/syscolumns look-ups, a bare * after other select-list
' items, four-part names on this server.
' What it does not know stays as written, so that MariaDB answers it with an error.
Imports System.Globalization

Friend Class TSqlRewriter

    Private ReadOnly ctx As Session

    Private Shared ReadOnly Keywords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "SELECT", "FROM", "WHERE", "AND", "OR", "NOT", "AS", "ON", "IN", "IS", "LIKE", "BETWEEN", "THEN", "ELSE", "WHEN",
        "END", "ORDER", "GROUP", "BY", "HAVING", "INTO", "VALUES", "SET", "UNION", "ALL", "DISTINCT", "TOP", "JOIN",
        "INNER", "LEFT", "RIGHT", "OUTER", "CROSS", "FULL", "EXISTS", "ASC", "DESC", "WITH", "UPDATE", "DELETE",
        "INSERT", "ESCAPE", "COLLATE", "CASE", "LIMIT", "EXCEPT", "INTERSECT", "OPTION", "FOR", "DEFAULT"}

    Private Shared ReadOnly StringFunctions As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "CONCAT", "LTRIM", "RTRIM", "TRIM", "UPPER", "LOWER", "SUBSTRING", "LEFT", "RIGHT", "REPLACE", "REPEAT",
        "SPACE", "CHAR", "DATE_FORMAT", "LPAD", "RPAD", "REVERSE", "MONTHNAME", "DAYNAME", "UUID", "DATABASE"}

    Private Shared ReadOnly Hints As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "NOLOCK", "READUNCOMMITTED", "READPAST", "ROWLOCK", "UPDLOCK", "HOLDLOCK", "TABLOCK", "TABLOCKX", "XLOCK",
        "PAGLOCK", "NOWAIT", "READCOMMITTED", "SERIALIZABLE", "REPEATABLEREAD"}

    Sub New(ctx As Session)
        Me.ctx = ctx
    End Sub

    ' ---- expressions and queries ----

    ''' <summary>Rewrites a statement or an expression, parenthesis level by level.</summary>
    Function Rewrite(src As List(Of Tok)) As List(Of Tok)
        Dim out As New List(Of Tok)
        Dim i = 0
        While i < src.Count
            Dim t = src(i)
            Dim nxt = If(i + 1 < src.Count, src(i + 1), Nothing)
            Dim prev = If(out.Count > 0, out(out.Count - 1), Nothing)
            If t.IsName() AndAlso String.Equals(t.Value, "dbo", StringComparison.OrdinalIgnoreCase) AndAlso nxt IsNot Nothing AndAlso nxt.IsP(".") Then
                i += 2 : Continue While
            End If
            If t.IsName() AndAlso Not (prev IsNot Nothing AndAlso prev.IsP(".")) AndAlso NameDots(src, i) = 3 Then
                ' [server].[db].[schema].[table]: on this server itself, [db].[schema].[table]; there are no linked servers.
                If Not IsOwnServer(t.Value) Then Throw New TSqlException(7202, String.Format("Could not find server '{0}' in sys.servers.", t.Value))
                i += 2 : Continue While
            End If
            If t.IsP(".") AndAlso nxt IsNot Nothing AndAlso nxt.IsP(".") Then
                i += 1 : Continue While
            End If
            ' The COLLATE clause and its collation name are dropped. A comparison or sort
            ' therefore uses the MariaDB column's collation, whereas SQL Server applies the named
            ' one.
            If t.IsWord("COLLATE") AndAlso nxt IsNot Nothing Then
                i += 2 : Continue While
            End If
            If t.IsWord("WITH") AndAlso nxt IsNot Nothing AndAlso nxt.IsP("(") AndAlso IsHints(src, i + 1) Then
                i = Closing(src, i + 1) + 1 : Continue While
            End If
            ' Table hints are dropped, so locking and isolation stay MariaDB's own. In SQL Server,
            ' NOLOCK allows dirty reads and UPDLOCK or HOLDLOCK hold locks.
            If t.IsP("(") AndAlso prev IsNot Nothing AndAlso prev.IsName() AndAlso IsHints(src, i) Then
                i = Closing(src, i) + 1 : Continue While
            End If
            If t.IsName() AndAlso nxt IsNot Nothing AndAlso nxt.IsP("(") AndAlso prev IsNot Nothing AndAlso prev.IsWord("FROM", "JOIN") AndAlso Not IsHints(src, i + 1) Then
                Dim close = Closing(src, i + 1)
                Dim table = ctx.TableFunction(t, If(close = i + 2, New List(Of List(Of Tok)), SplitTop(src.GetRange(i + 2, close - i - 2))))
                If table IsNot Nothing Then out.Add(table) : i = close + 1 : Continue While
            End If
            If t.IsWord("LIKE") AndAlso nxt IsNot Nothing AndAlso nxt.Kind = TK.Str AndAlso nxt.Value.Contains("[") Then
                out.Add(MkWord("REGEXP")) : out.Add(MkStr(LikeRegex(nxt.Value))) : i += 2 : Continue While
            End If
            Dim consumed = 0
            Dim view = CatalogView(src, i, out, consumed)
            If view IsNot Nothing Then
                out.AddRange(view) : i += consumed : Continue While
            End If
            If t.Kind = TK.Word AndAlso nxt IsNot Nothing AndAlso nxt.IsP("(") AndAlso Not (prev IsNot Nothing AndAlso prev.IsP(".")) Then
                Dim close = Closing(src, i + 1)
                out.AddRange(CallFunction(t, src.GetRange(i + 2, close - i - 2)))
                i = close + 1 : Continue While
            End If
            If t.IsP("(") Then
                Dim close = Closing(src, i)
                out.Add(t) : out.AddRange(Rewrite(src.GetRange(i + 1, close - i - 1))) : out.Add(src(close))
                i = close + 1 : Continue While
            End If
            If t.Kind = TK.Var AndAlso ctx.IsTableVariable(t.Value) Then
                out.Add(MkIdent(t.Value)) : i += 1 : Continue While
            End If
            If t.Kind = TK.Var AndAlso t.Value.StartsWith("@@") Then
                out.AddRange(GlobalVariable(t.Value)) : i += 1 : Continue While
            End If
            If t.Kind = TK.Str Then
                ' Every string literal goes through DateLiteral, wherever it stands. SELECT
                ' '12/31/2024' thus yields '2024-12-31' here, while SQL Server returns the text
                ' unchanged unless it is converted to a date type.
                out.Add(DateLiteral(t, ctx.DateOrder)) : i += 1 : Continue While
            End If
            If t.IsWord("CURRENT_TIMESTAMP") Then
                out.AddRange(Tokenize("NOW()")) : i += 1 : Continue While
            End If
            out.Add(t) : i += 1
        End While
        StarAfterItems(out)
        TopToLimit(out)
        SelectAssignments(out)
        Concatenations(out)
        FullJoin(out)
        Return out
    End Function

    ''' <summary>SELECT a, * FROM t x JOIN u ...: MariaDB takes a bare * only first in the select list; after other
    ''' items it becomes what it stands for there: x.*, u.* (each table source by its alias, or else its name).</summary>
    Private Sub StarAfterItems(list As List(Of Tok))
        Dim star = -1, depth = 0
        For i = 1 To list.Count - 1
            If list(i).IsP("(") Then depth += 1
            If list(i).IsP(")") Then depth -= 1
            If depth = 0 AndAlso list(i).IsP("*") AndAlso list(i - 1).IsP(",") Then star = i : Exit For
        Next
        Dim from = If(star < 0, -1, FindTop(list, star, "FROM"))
        If from < 0 Then Return
        Dim sources As New List(Of Tok)
        Dim clauses = {"WHERE", "GROUP", "ORDER", "HAVING", "UNION", "EXCEPT", "INTERSECT", "FOR"}
        Dim k = from + 1
        While k < list.Count
            Dim first = k
            If list(k).IsP("(") Then k = Closing(list, k)
            While k + 2 < list.Count AndAlso list(k + 1).IsP(".") : k += 2 : End While
            Dim source = list.GetRange(first, k + 1 - first)
            k += 1
            If k < list.Count AndAlso list(k).IsWord("AS") Then k += 1
            If k < list.Count AndAlso (list(k).Kind = TK.Ident OrElse (list(k).Kind = TK.Word AndAlso Not IsClauseWord(list(k).Value))) Then source = list.GetRange(k, 1)
            If sources.Count > 0 Then sources.Add(MkPunct(","))
            sources.AddRange(source) : sources.Add(MkPunct(".")) : sources.Add(MkPunct("*"))
            ' The next source follows a comma or JOIN of this FROM, before the clauses after it.
            Dim d = 0
            While k < list.Count AndAlso Not (d = 0 AndAlso (list(k).IsP(",") OrElse list(k).IsWord("JOIN") OrElse list(k).IsWord(clauses)))
                If list(k).IsP("(") Then d += 1
                If list(k).IsP(")") Then d -= 1
                k += 1
            End While
            If k >= list.Count OrElse list(k).IsWord(clauses) Then Exit While
            k += 1
        End While
        list.RemoveAt(star)
        list.InsertRange(star, sources)
    End Sub

    ''' <summary>MariaDB has no FULL [OUTER] JOIN. SELECT ... FROM t a FULL JOIN u b ON c [joins] [WHERE w] becomes
    ''' the rows of the LEFT JOIN, then (UNION ALL) those of the RIGHT JOIN whose u row matches no t row:
    ''' ... RIGHT JOIN u b ON c [joins] WHERE (w) AND NOT EXISTS (SELECT 1 FROM t a WHERE c). Only with one table
    ''' before the FULL JOIN and without grouping, ordering, limits or set operators; another form is refused.</summary>
    Private Sub FullJoin(list As List(Of Tok))
        Dim full = FindTop(list, 0, "FULL")
        If full < 0 OrElse full + 1 >= list.Count OrElse Not list(full + 1).IsWord("OUTER", "JOIN") Then Return
        Dim join = If(list(full + 1).IsWord("OUTER"), full + 2, full + 1)
        Dim sel = -1
        For k = 0 To full
            If FindTop(list, k, "SELECT") = k Then sel = k
        Next
        Dim from = If(sel < 0, -1, FindTop(list, sel, "FROM"))
        Dim [on] = FindTop(list, join, "ON")
        Dim refuse = sel < 0 OrElse from < 0 OrElse from > full OrElse [on] < 0 OrElse FindTop(list, join, "FULL") >= 0 OrElse
            FindTop(list, sel, "GROUP", "ORDER", "HAVING", "LIMIT", "UNION", "EXCEPT", "INTERSECT", "INTO") >= 0 OrElse
            full - from - 1 < 1 OrElse full - from - 1 > 5 OrElse list.GetRange(from + 1, full - from - 1).Any(Function(t) t.IsP(",") OrElse t.IsP("("))
        If refuse Then Throw TSqlException.Unsupported("FULL OUTER JOIN in this form")
        ' The ON condition ends at the next join or at WHERE (LEFT/RIGHT followed by "(" are functions).
        Dim condEnd = list.Count
        Dim depth = 0
        For k = [on] + 1 To list.Count - 1
            If list(k).IsP("(") Then depth += 1
            If list(k).IsP(")") Then depth -= 1
            If depth = 0 AndAlso (list(k).IsWord("JOIN", "INNER", "CROSS", "WHERE", "OUTER") OrElse
                (list(k).IsWord("LEFT", "RIGHT") AndAlso Not (k + 1 < list.Count AndAlso list(k + 1).IsP("(")))) Then condEnd = k : Exit For
        Next
        Dim where = FindTop(list, condEnd, "WHERE")
        Dim notExists = Tokenize("NOT EXISTS (SELECT 1 FROM")
        notExists.AddRange(list.GetRange(from + 1, full - from - 1))
        notExists.Add(MkWord("WHERE"))
        notExists.AddRange(list.GetRange([on] + 1, condEnd - [on] - 1))
        notExists.Add(MkPunct(")"))
        Dim unmatched As New List(Of Tok)(list.GetRange(sel, full - sel))
        unmatched.Add(MkWord("RIGHT"))
        If where < 0 Then
            unmatched.AddRange(list.GetRange(join, list.Count - join))
            unmatched.Add(MkWord("WHERE"))
        Else
            unmatched.AddRange(list.GetRange(join, where + 1 - join))
            unmatched.Add(MkPunct("("))
            unmatched.AddRange(list.GetRange(where + 1, list.Count - where - 1))
            unmatched.Add(MkPunct(")"))
            unmatched.Add(MkWord("AND"))
        End If
        unmatched.AddRange(notExists)
        list.RemoveRange(full, join - full)
        list.Insert(full, MkWord("LEFT"))
        list.AddRange(Tokenize(If(sel + 1 < list.Count AndAlso list(sel + 1).IsWord("DISTINCT"), "UNION", "UNION ALL")))
        list.AddRange(unmatched)
    End Sub

    ''' <summary>A LIKE pattern with [a-c] or [^a] classes as the regular expression that MariaDB's REGEXP reads
    ''' (as LIKE, it matches the whole value, without regard to case).</summary>
    Private Shared Function LikeRegex(pattern As String) As String
        Dim sb As New Text.StringBuilder("^")
        Dim inClass = False
        For Each c In pattern
            If inClass Then
                sb.Append(If(c = "\"c, "\\", c.ToString()))
                inClass = c <> "]"c
            ElseIf c = "["c Then
                sb.Append(c) : inClass = True
            Else
                sb.Append(If(c = "%"c, ".*", If(c = "_"c, ".", Text.RegularExpressions.Regex.Escape(c.ToString()))))
            End If
        Next
        Return sb.Append("$").ToString()
    End Function

    Private Shared ReadOnly UsDate As New Text.RegularExpressions.Regex("^\d{1,2}/\d{1,2}/\d{4}( \d{1,2}:\d{2}(:\d{2}(\.\d+)?)?( ?[AaPp]\.? ?[Mm]\.?)?)?$")

    Private Shared ReadOnly UnseparatedDate As New Text.RegularExpressions.Regex("^(\d{4})(\d{2})(\d{2}) (\d{1,2}:\d{2}(:\d{2}(\.\d+)?)?)$")

    ''' <summary>A string such as '12/31/2024' or '12/31/2024 5:30:00 PM', which SQL Server (us_english) reads as
    ''' month/day/year (day/month/year after SET DATEFORMAT dmy), goes to MariaDB as '2024-12-31 17:30:00';
    ''' so does '20241231 17:30:00', which SQL Server reads the same under any date setting; other strings stay as they are.</summary>
    Private Shared Function DateLiteral(t As Tok, order As String) As Tok
        Dim unseparated = UnseparatedDate.Match(t.Value)
        If unseparated.Success Then Return MkStr(unseparated.Result("$1-$2-$3 $4"))
        If Not UsDate.IsMatch(t.Value) Then Return t
        Dim value As Date
        Dim text = t.Value.Replace(".", "").Replace(" m", "m").Replace(" M", "M").Replace("p", "P").Replace("a", "A").Replace("m", "M")
        Dim formats = {"M/d/yyyy", "M/d/yyyy H:mm", "M/d/yyyy H:mm:ss", "M/d/yyyy h:mm tt", "M/d/yyyy h:mm:ss tt", "M/d/yyyy h:mmtt", "M/d/yyyy h:mm:sstt"}
        If order = "dmy" Then formats = formats.Select(Function(f) "d/M" & f.Substring(3)).ToArray()
        If t.Value.Contains(".") AndAlso t.Value.Split(":"c).Length = 3 Then Return t
        If Not Date.TryParseExact(text, formats, CultureInfo.InvariantCulture, DateTimeStyles.None, value) Then Return t
        Return MkStr(value.ToString(If(text.Contains(":"), "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd"), CultureInfo.InvariantCulture))
    End Function

    ''' <summary>The dots of the dotted name at i: 3 for a four-part name server.db.schema.table (or server.db..table).</summary>
    Private Shared Function NameDots(src As List(Of Tok), i As Integer) As Integer
        Dim dots = 0, k = i + 1
        While k < src.Count AndAlso src(k).IsP(".")
            dots += 1
            k += If(k + 1 < src.Count AndAlso src(k + 1).IsName(), 2, 1)
        End While
        Return dots
    End Function

    ''' <summary>Whether a four-part name's server is the stand-in itself, as SQL Server resolves its own name: this
    ''' machine or a local address, with the stand-in's port when one is given (127.0.0.1,14330, as the settings write it).</summary>
    Private Shared Function IsOwnServer(name As String) As Boolean
        Dim parts = name.Split(","c)
        If parts.Length > 2 OrElse (parts.Length = 2 AndAlso parts(1).Trim() <> Port.ToString(CultureInfo.InvariantCulture)) Then Return False
        Return {"127.0.0.1", "localhost", ".", "(local)", Environment.MachineName}.Contains(parts(0).Trim(), StringComparer.OrdinalIgnoreCase)
    End Function

    Private Function IsHints(src As List(Of Tok), open As Integer) As Boolean
        Dim close = Closing(src, open)
        If close = open + 1 Then Return False
        For j = open + 1 To close - 1
            If Not (src(j).IsP(",") OrElse (src(j).Kind = TK.Word AndAlso Hints.Contains(src(j).Value))) Then Return False
        Next
        Return True
    End Function

    Private Function GlobalVariable(name As String) As List(Of Tok)
        Select Case name.ToUpperInvariant()
            ' @@IDENTITY and SCOPE_IDENTITY() both become LAST_INSERT_ID(). That gives the first
            ' value a multi-row INSERT generated and 0 when nothing was inserted, while SQL Server
            ' gives the last value, or NULL, and @@IDENTITY also sees inserts made by triggers.
            Case "@@IDENTITY" : Return Tokenize("LAST_INSERT_ID()")
            Case "@@ROWCOUNT" : Return {New Tok(TK.Num, ctx.RowCount.ToString(CultureInfo.InvariantCulture))}.ToList()
            Case "@@TRANCOUNT" : Return {New Tok(TK.Num, ctx.TranCount.ToString(CultureInfo.InvariantCulture))}.ToList()
            ' @@ERROR is always 0 here; SQL Server gives the error number of the statement just
            ' run.
            Case "@@ERROR" : Return {New Tok(TK.Num, "0")}.ToList()
            Case "@@SPID" : Return Tokenize("CONNECTION_ID()")
            Case "@@FETCH_STATUS" : Return {New Tok(TK.Num, ctx.FetchStatus.ToString(CultureInfo.InvariantCulture))}.ToList()
            Case "@@SERVERNAME" : Return Tokenize("@@hostname")
            Case "@@VERSION" : Return Tokenize("VERSION()")
            Case Else : Throw TSqlException.Unsupported(name)
        End Select
    End Function

    ''' <summary>SELECT [DISTINCT] TOP n ... becomes SELECT [DISTINCT] ... LIMIT n (also UPDATE/DELETE TOP (n)).</summary>
    Private Sub TopToLimit(list As List(Of Tok))
        Dim depth = 0
        For i = 0 To list.Count - 1
            ' TOP (n) leaves two tokens fewer than LIMIT n: the list is shorter than when the loop began.
            If i >= list.Count Then Exit For
            If list(i).IsP("(") Then depth += 1
            If list(i).IsP(")") Then depth -= 1
            If depth <> 0 OrElse Not list(i).IsWord("SELECT", "UPDATE", "DELETE") Then Continue For
            Dim j = i + 1
            If j < list.Count AndAlso list(j).IsWord("DISTINCT", "ALL") Then j += 1
            If j >= list.Count OrElse Not list(j).IsWord("TOP") Then Continue For
            Dim countTokens As List(Of Tok)
            Dim afterCount As Integer
            If list(j + 1).IsP("(") Then
                Dim close = Closing(list, j + 1)
                countTokens = list.GetRange(j + 2, close - j - 2)
                afterCount = close + 1
            Else
                countTokens = list.GetRange(j + 1, 1)
                afterCount = j + 2
            End If
            Dim percent = afterCount < list.Count AndAlso list(afterCount).IsWord("PERCENT")
            If percent Then afterCount += 1
            If afterCount + 1 < list.Count AndAlso list(afterCount).IsWord("WITH") AndAlso list(afterCount + 1).IsWord("TIES") Then Throw TSqlException.Unsupported("TOP ... WITH TIES")
            list.RemoveRange(j, afterCount - j)
            If percent Then
                If Join(countTokens) <> "100" Then Throw TSqlException.Unsupported("TOP ... PERCENT")
                Continue For
            End If
            Dim [end] = FindTop(list, j, "UNION", "EXCEPT", "INTERSECT")
            If [end] < 0 Then [end] = list.Count
            list.Insert([end], MkWord("LIMIT"))
            list.InsertRange([end] + 1, countTokens)
        Next
    End Sub

    ''' <summary>SELECT @v = expr assigns in T-SQL; in MariaDB that is SELECT @v := expr.</summary>
    Private Sub SelectAssignments(list As List(Of Tok))
        Dim depth = 0
        For i = 0 To list.Count - 1
            If list(i).IsP("(") Then depth += 1
            If list(i).IsP(")") Then depth -= 1
            If depth <> 0 OrElse Not list(i).IsWord("SELECT") Then Continue For
            Dim j = i + 1, d = 0, itemStart = True
            While j < list.Count
                Dim t = list(j)
                If t.IsP("(") Then d += 1
                If t.IsP(")") Then d -= 1
                If d = 0 AndAlso t.IsWord("FROM", "INTO", "WHERE", "UNION", "ORDER", "GROUP", "LIMIT") Then Exit While
                If d < 0 Then Exit While
                ' Only the assignment items are rewritten. SQL Server refuses a SELECT that mixes
                ' variable assignments with returned columns, but this passes such a SELECT on.
                If itemStart AndAlso t.Kind = TK.Var AndAlso Not t.Value.StartsWith("@@") AndAlso j + 1 < list.Count AndAlso list(j + 1).IsP("=") Then
                    list(j + 1) = MkPunct(":=")
                End If
                itemStart = d = 0 AndAlso t.IsP(",")
                j += 1
            End While
        Next
    End Sub

    ''' <summary>True when a SELECT only assigns variables (it then returns no rows to the client).</summary>
    Shared Function IsAssignmentSelect(list As List(Of Tok)) As Boolean
        Return list.Count > 2 AndAlso list(0).IsWord("SELECT") AndAlso list(1).Kind = TK.Var AndAlso list(2).IsP(":=")
    End Function

    ' ---- + on strings ----

    Private Sub Concatenations(list As List(Of Tok))
        Dim i = 0
        While i < list.Count
            If list(i).IsWord("CASE") Then i = CaseConcatenations(list, i) Else i += 1
        End While
        i = 0
        While i < list.Count
            Dim [end] = OperandEnd(list, i)
            If [end] < 0 Then i += 1 : Continue While
            Dim operands As New List(Of Tuple(Of Integer, Integer)) From {Tuple.Create(i, [end])}
            While [end] < list.Count AndAlso list([end]).IsP("+")
                Dim e2 = OperandEnd(list, [end] + 1)
                If e2 < 0 Then Exit While
                operands.Add(Tuple.Create([end] + 1, e2))
                [end] = e2
            End While
            ' Any string operand turns the whole chain into CONCAT. So '1' + 1, the number 2 in
            ' SQL Server, gives '11' here, and 'a' + 1, a conversion error in SQL Server, gives
            ' 'a1'.
            If operands.Count > 1 AndAlso operands.Any(Function(o) IsStringy(list, o.Item1, o.Item2)) Then
                Dim concat As New List(Of Tok) From {MkWord("CONCAT"), MkPunct("(")}
                For k = 0 To operands.Count - 1
                    If k > 0 Then concat.Add(MkPunct(","))
                    concat.AddRange(list.GetRange(operands(k).Item1, operands(k).Item2 - operands(k).Item1))
                Next
                concat.Add(MkPunct(")"))
                list.RemoveRange(i, [end] - i)
                list.InsertRange(i, concat)
                i += concat.Count
            Else
                i = [end]
            End If
        End While
    End Sub

    ''' <summary>+ on strings inside the WHEN, THEN and ELSE parts of the CASE at i; returns the index after its END.</summary>
    Private Function CaseConcatenations(list As List(Of Tok), i As Integer) As Integer
        Dim [end] = AtomEnd(list, i)
        If [end] < 0 Then Return i + 1
        Dim inner = list.GetRange(i + 1, [end] - i - 2)
        Concatenations(inner)
        list.RemoveRange(i + 1, [end] - i - 2)
        list.InsertRange(i + 1, inner)
        Return i + inner.Count + 2
    End Function

    ''' <summary>End (exclusive) of the operand of + that starts at i, or -1 when none starts there.</summary>
    Private Function OperandEnd(list As List(Of Tok), i As Integer) As Integer
        Dim j = AtomEnd(list, i)
        While j > 0 AndAlso j < list.Count AndAlso (list(j).IsP("*") OrElse list(j).IsP("/") OrElse list(j).IsP("%"))
            j = AtomEnd(list, j + 1)
        End While
        Return j
    End Function

    Private Function AtomEnd(list As List(Of Tok), i As Integer) As Integer
        If i >= list.Count Then Return -1
        Dim t = list(i)
        Select Case t.Kind
            Case TK.Str, TK.Num, TK.Var : Return i + 1
            Case TK.Punct
                If t.IsP("(") Then Return Closing(list, i) + 1
                If t.IsP("-") Then Return AtomEnd(list, i + 1)
                Return -1
        End Select
        If t.IsWord("CASE") Then
            Dim depth = 0
            For j = i To list.Count - 1
                If list(j).IsWord("CASE") Then depth += 1
                If list(j).IsWord("END") Then
                    depth -= 1
                    If depth = 0 Then Return j + 1
                End If
            Next
            Return -1
        End If
        If t.Kind = TK.Word AndAlso Keywords.Contains(t.Value) Then Return -1
        Dim k = i + 1
        While k + 1 < list.Count AndAlso list(k).IsP(".") AndAlso list(k + 1).IsName()
            k += 2
        End While
        If k < list.Count AndAlso list(k).IsP("(") Then k = Closing(list, k) + 1
        Return k
    End Function

    Private Function IsStringy(list As List(Of Tok), start As Integer, [end] As Integer) As Boolean
        Dim t = list(start)
        If [end] - start = 1 Then
            Select Case t.Kind
                Case TK.Str : Return True
                Case TK.Var : Return IsCharType(ctx.VariableType(t.Value))
                Case TK.Word, TK.Ident : Return ctx.IsStringColumn(t.Value)
            End Select
            Return False
        End If
        If t.IsP("(") Then
            Return IsStringy(list, start + 1, [end] - 1)
        End If
        If t.IsWord("CASE") Then
            For j = start To [end] - 2
                If list(j).IsWord("THEN", "ELSE") AndAlso OperandEnd(list, j + 1) > 0 AndAlso IsStringy(list, j + 1, OperandEnd(list, j + 1)) Then Return True
            Next
            Return False
        End If
        If list([end] - 1).IsP(")") AndAlso t.Kind = TK.Word Then
            If StringFunctions.Contains(t.Value) Then Return True
            Dim inner = list.GetRange(start + 2, [end] - start - 3)
            If t.IsWord("CAST", "CONVERT") Then
                Dim asAt = FindTop(inner, 0, "AS")
                Return asAt >= 0 AndAlso asAt + 1 < inner.Count AndAlso inner(asAt + 1).IsWord("CHAR")
            End If
            If t.IsWord("IFNULL", "COALESCE", "NULLIF", "IF") Then
                Return SplitTop(inner).Any(Function(a) a.Count > 0 AndAlso OperandEnd(a, 0) = a.Count AndAlso IsStringy(a, 0, a.Count))
            End If
            Return False
        End If
        If [end] - start = 3 AndAlso list(start + 1).IsP(".") Then Return ctx.IsStringColumn(list(start + 2).Value)
        Return False
    End Function

    Shared Function IsCharType(tsqlType As String) As Boolean
        If tsqlType Is Nothing Then Return False
        Dim t = tsqlType.ToLowerInvariant()
        Return t.StartsWith("nvarchar") OrElse t.StartsWith("varchar") OrElse t.StartsWith("nchar") OrElse t.StartsWith("char") OrElse
            t.StartsWith("ntext") OrElse t.StartsWith("text") OrElse t.StartsWith("sysname")
    End Function

    ' ---- functions ----

    Private Function CallFunction(name As Tok, inner As List(Of Tok)) As List(Of Tok)
        Dim args = If(inner.Count = 0, New List(Of List(Of Tok)), SplitTop(inner))
        Dim r = Function(k As Integer) Rewrite(args(k))
        Select Case name.Value.ToUpperInvariant()
            Case "ISNULL" : Return Fn("IFNULL", r(0), r(1))
            ' NOW() without a precision returns whole seconds, whereas GETDATE() carries
            ' milliseconds and SYSDATETIME() 100-nanosecond steps.
            Case "GETDATE", "SYSDATETIME" : Return Tokenize("NOW()")
            Case "GETUTCDATE" : Return Tokenize("UTC_TIMESTAMP()")
            Case "LEN" : Return Fn("CHAR_LENGTH", Fn("RTRIM", r(0)))
            ' LENGTH counts the bytes of the utf8mb4 text. An nvarchar value 'abc' therefore gives
            ' 3 here and 6 in SQL Server, which stores nvarchar as two bytes per character.
            Case "DATALENGTH" : Return Fn("LENGTH", r(0))
            Case "CHARINDEX" : Return Fn("LOCATE", args.Select(Function(a) Rewrite(a)).ToArray())
            Case "REPLICATE" : Return Fn("REPEAT", r(0), r(1))
            Case "IIF" : Return Fn("IF", r(0), r(1), r(2))
            Case "NEWID" : Return Tokenize("UUID()")
            Case "DB_NAME" : Return Tokenize("DATABASE()")
            Case "SCOPE_IDENTITY" : Return Tokenize("LAST_INSERT_ID()")
            ' CURRENT_USER() returns MariaDB's user@host account, not the login or database user
            ' name (such as dbo) that these functions give in SQL Server.
            Case "SUSER_SNAME", "USER_NAME", "SUSER_NAME" : Return Tokenize("CURRENT_USER()")
            ' EOMONTH's optional second argument, the months to add, is ignored. EOMONTH(d, 1)
            ' gives the end of d's own month here, and of the next month in SQL Server.
            Case "EOMONTH" : Return Fn("LAST_DAY", r(0))
            ' The second argument is ignored, so brackets are always used. SQL Server quotes with
            ' a given ' or " and returns NULL for input over 128 characters; this does neither.
            Case "QUOTENAME" : Return Tokenize("CONCAT('[', REPLACE(" & Join(r(0)) & ", ']', ']]'), ']')")
            Case "HOST_NAME" : Return {MkStr(ctx.HostName)}.ToList()
            Case "SERVERPROPERTY"
                If Join(args(0)).ToUpperInvariant() = "'INSTANCEDEFAULTDATAPATH'" Then Return Tokenize("@@datadir")
                If Not {"'SERVERNAME'", "'MACHINENAME'"}.Contains(Join(args(0)).ToUpperInvariant()) Then Throw TSqlException.Unsupported("SERVERPROPERTY(" & Join(args(0)) & ")")
                Return Tokenize("@@hostname")
            Case "CHAR", "NCHAR"
                ' With USING utf8mb4 each code is read as a UTF-8 byte, so codes above 127, such
                ' as 233, give no single character. SQL Server's CHAR takes them from the
                ' collation's code page, and NCHAR from Unicode.
                Dim res = r(0) : res.Add(MkWord("USING")) : res.Add(MkWord("utf8mb4"))
                Return Fn("CHAR", res)
            Case "ISNUMERIC"
                ' The pattern takes only optionally signed decimal digits. So '1e5', '$12' or
                ' '1,000' give 0 here where SQL Server's ISNUMERIC gives 1, and a NULL argument
                ' gives NULL rather than SQL Server's 0.
                Return Tokenize("(" & Join(r(0)) & " REGEXP '^[-+]?[0-9]*[.]?[0-9]+$')").Select(Function(x) x).ToList()
            Case "ROUND"
                If args.Count = 3 AndAlso Join(args(2)) <> "0" Then Return Fn("TRUNCATE", r(0), r(1))
                Return Fn("ROUND", r(0), r(1))
            Case "CAST"
                Dim asAt = FindTop(inner, 0, "AS")
                If asAt < 0 Then Throw New TSqlException(102, "Incorrect syntax near 'CAST'.")
                Return Cast(Rewrite(inner.GetRange(0, asAt)), inner.GetRange(asAt + 1, inner.Count - asAt - 1))
            Case "CONVERT" : Return Convert(args)
            Case "DATEADD"
                Dim res = Fn("CAST", r(2).Concat(Tokenize("AS DATETIME(3)")).ToList()) : res.Add(MkPunct(",")) : res.Add(MkWord("INTERVAL")) : res.Add(MkPunct("(")) : res.AddRange(r(1)) : res.Add(MkPunct(")")) : res.Add(MkWord(DatePart(args(0))))
                Return Fn("DATE_ADD", res)
            Case "DATEDIFF"
                Select Case DatePart(args(0))
                    Case "DAY" : Return Fn("DATEDIFF", r(2), r(1))
                    Case "YEAR" : Return Tokenize("(YEAR(" & Join(r(2)) & ") - YEAR(" & Join(r(1)) & "))")
                    Case "MONTH" : Return Tokenize(String.Format("((YEAR({0}) * 12 + MONTH({0})) - (YEAR({1}) * 12 + MONTH({1})))", Join(r(2)), Join(r(1))))
                    ' TIMESTAMPDIFF counts whole units elapsed, while SQL Server's DATEDIFF counts
                    ' unit boundaries crossed. From 10:59 to 11:01 that is 0 hours here and 1 in
                    ' SQL Server.
                    Case Else : Return Fn("TIMESTAMPDIFF", New List(Of Tok) From {MkWord(DatePart(args(0)))}, r(1), r(2))
                End Select
            Case "DATEPART"
                Select Case DatePart(args(0))
                    ' DAYOFWEEK numbers Sunday as 1, as SQL Server does under its default
                    ' DATEFIRST 7. A SET DATEFIRST does not change the result here.
                    Case "WEEKDAY" : Return Fn("DAYOFWEEK", r(1))
                    Case "DAYOFYEAR" : Return Fn("DAYOFYEAR", r(1))
                    ' For week, MariaDB's WEEK() with the default week format counts from 0 before
                    ' the year's first Sunday. So 2024-01-01 gives 0 here and 1 in SQL Server,
                    ' where the week holding January 1 is week 1.
                    Case Else : Return Fn(DatePart(args(0)), r(1))
                End Select
            Case "DATENAME"
                Select Case DatePart(args(0))
                    Case "MONTH" : Return Fn("MONTHNAME", r(1))
                    Case "WEEKDAY" : Return Fn("DAYNAME", r(1))
                    Case Else : Return Fn("CAST", Tokenize(Join(Fn(DatePart(args(0)), r(1))) & " AS CHAR"))
                End Select
            Case "OBJECT_ID" : Return ObjectId(args)
            Case "OBJECTPROPERTY"
                Dim kind As String
                Select Case Join(args(1)).Trim("'"c).ToUpperInvariant()
                    Case "ISPROCEDURE" : kind = "P"
                    Case "ISUSERTABLE", "ISTABLE" : kind = "U"
                    Case "ISVIEW" : kind = "V"
                    Case "ISTRIGGER" : kind = "TR"
                    Case Else : Throw TSqlException.Unsupported("OBJECTPROPERTY " & Join(args(1)))
                End Select
                Return Tokenize(String.Format("(({0}) IN (SELECT lvx_o.lvx_id FROM {1} lvx_o WHERE lvx_o.lvx_type = '{2}'))", Join(r(0)), ObjectIds, kind))
            Case "COLUMNPROPERTY"
                Dim condition As String
                Select Case Join(args(2)).Trim("'"c).ToUpperInvariant()
                    Case "ISIDENTITY" : condition = "lvx_c.EXTRA LIKE '%auto_increment%'"
                    Case "ALLOWSNULL" : condition = "lvx_c.IS_NULLABLE = 'YES'"
                    Case Else : Throw TSqlException.Unsupported("COLUMNPROPERTY " & Join(args(2)))
                End Select
                Return Tokenize(String.Format("(CONCAT(({0}), '|', ({1})) IN (SELECT CONCAT((CRC32(LOWER(lvx_c.TABLE_NAME)) & 2147483647), '|', lvx_c.COLUMN_NAME) FROM information_schema.COLUMNS lvx_c WHERE lvx_c.TABLE_SCHEMA = DATABASE() AND {2}))", Join(r(0)), Join(r(1)), condition))
            Case "IDENT_CURRENT", "FORMAT", "TRY_CONVERT", "OPENQUERY", "OPENROWSET", "OPENDATASOURCE", "FN_MY_PERMISSIONS"
                Throw TSqlException.Unsupported(name.Value & "()")
            Case Else
                Dim res As New List(Of Tok) From {name, MkPunct("(")}
                Dim rewritten = Rewrite(inner)
                If name.IsWord("IN", "ANY", "ALL", "SOME") AndAlso FindTop(rewritten, 0, "LIMIT") > 0 Then
                    ' MariaDB takes no LIMIT in an IN subquery, but does in a derived table inside it.
                    rewritten = Tokenize("SELECT * FROM (" & Join(rewritten) & ") AS lvx_in")
                End If
                res.AddRange(rewritten)
                res.Add(MkPunct(")"))
                Return res
        End Select
    End Function

    Private Shared Function Fn(fname As String, ParamArray parts As List(Of Tok)()) As List(Of Tok)
        Dim res As New List(Of Tok) From {MkWord(fname), MkPunct("(")}
        For k = 0 To parts.Length - 1
            If k > 0 Then res.Add(MkPunct(","))
            res.AddRange(parts(k))
        Next
        res.Add(MkPunct(")"))
        Return res
    End Function

    Private Function DatePart(arg As List(Of Tok)) As String
        Select Case Join(arg).Trim("'"c).ToLowerInvariant()
            Case "year", "yy", "yyyy" : Return "YEAR"
            Case "quarter", "qq", "q" : Return "QUARTER"
            Case "month", "mm", "m" : Return "MONTH"
            Case "dayofyear", "dy", "y" : Return "DAYOFYEAR"
            Case "day", "dd", "d" : Return "DAY"
            Case "week", "wk", "ww" : Return "WEEK"
            Case "weekday", "dw" : Return "WEEKDAY"
            Case "hour", "hh" : Return "HOUR"
            Case "minute", "mi", "n" : Return "MINUTE"
            Case "second", "ss", "s" : Return "SECOND"
            Case Else : Throw TSqlException.Unsupported("date part " & Join(arg))
        End Select
    End Function

    ''' <summary>CONVERT(type, expr[, style]): a cast, or a date written or read in the style's format.</summary>
    Private Function Convert(args As List(Of List(Of Tok))) As List(Of Tok)
        Dim target = CastType(args(0))
        Dim literal = args.Count > 2 AndAlso args(1).Count = 1 AndAlso args(1)(0).Kind = TK.Str ' read by the style, not as a date literal
        Dim value = If(literal, args(1), Rewrite(args(1)))
        If args.Count > 2 Then
            Dim style = CInt(Join(args(2)))
            Dim format As String = Nothing
            Select Case style Mod 100
                Case 1 : format = If(style > 100, "%m/%d/%Y", "%m/%d/%y")
                Case 2 : format = If(style > 100, "%Y.%m.%d", "%y.%m.%d")
                Case 3 : format = If(style > 100, "%d/%m/%Y", "%d/%m/%y")
                Case 4 : format = If(style > 100, "%d.%m.%Y", "%d.%m.%y")
                Case 5 : format = If(style > 100, "%d-%m-%Y", "%d-%m-%y")
                Case 6 : format = If(style > 100, "%d %b %Y", "%d %b %y")
                Case 7 : format = If(style > 100, "%b %d, %Y", "%b %d, %y")
                Case 8, 14 : format = "%H:%i:%s"
                Case 10 : format = If(style > 100, "%m-%d-%Y", "%m-%d-%y")
                Case 11 : format = If(style > 100, "%Y/%m/%d", "%y/%m/%d")
                Case 12 : format = If(style > 100, "%Y%m%d", "%y%m%d")
                Case 20 : format = "%Y-%m-%d %H:%i:%s"
                Case 21 : format = "%Y-%m-%d %H:%i:%s.%f"
                Case 23 : format = "%Y-%m-%d"
                Case 26 : format = "%Y-%m-%dT%H:%i:%s.%f"
            End Select
            If format IsNot Nothing Then
                If target(0).IsWord("CHAR") Then
                    Dim res As New List(Of Tok) From {MkWord("DATE_FORMAT"), MkPunct("(")}
                    res.AddRange(value) : res.Add(MkPunct(",")) : res.Add(MkStr(format)) : res.Add(MkPunct(")"))
                    If style Mod 100 = 21 Then Return Tokenize("LEFT(" & Join(res) & ", 23)")
                    Return res
                End If
                If target(0).IsWord("DATETIME", "DATE") Then
                    Return Tokenize("STR_TO_DATE(" & Join(value) & ", '" & format & "')")
                End If
            ElseIf style <> 0 Then
                Throw TSqlException.Unsupported("CONVERT style " & style)
            End If
        End If
        Return Cast(value, args(0))
    End Function

    ''' <summary>CAST(value AS type); to an integer the fraction is cut off and to bit any non-zero is 1, as in SQL Server,
    ''' typed TINYINT(1) by master.lvx_bit (MariaDB's CAST has no such type) so that it goes back as a bit column.</summary>
    Private Function Cast(value As List(Of Tok), type As List(Of Tok)) As List(Of Tok)
        If type(0).IsWord("bit") Then Return Tokenize("master.lvx_bit(IF((" & Join(value) & ") IS NULL, NULL, (" & Join(value) & ") <> 0))")
        ' TRUNCATE makes CAST('1.5' AS INT) give 1, where SQL Server fails on such a string.
        ' SIGNED also has no range, so CAST(300 AS TINYINT) gives 300 here but an overflow error
        ' in SQL Server.
        If CastType(type)(0).IsWord("SIGNED") Then value = Fn("TRUNCATE", value, Tokenize("0"))
        Dim res = New List(Of Tok)(value)
        res.Add(MkWord("AS"))
        res.AddRange(CastType(type))
        Return Fn("CAST", res)
    End Function

    ''' <summary>The MariaDB CAST target for a T-SQL type.</summary>
    Private Function CastType(type As List(Of Tok)) As List(Of Tok)
        Dim name = type(0).Value.ToLowerInvariant()
        Dim args = If(type.Count > 2 AndAlso type(1).IsP("("), SplitTop(type.GetRange(2, type.Count - 3)).Select(Function(a) Join(a)).ToList(), New List(Of String))
        Select Case name
            Case "int", "integer", "bigint", "smallint", "tinyint", "bit" : Return Tokenize("SIGNED")
            Case "numeric", "decimal"
                Return Tokenize(String.Format("DECIMAL({0},{1})", If(args.Count > 0, args(0), "18"), If(args.Count > 1, args(1), "0")))
            Case "money", "smallmoney" : Return Tokenize("DECIMAL(19,4)")
            Case "float", "real" : Return Tokenize("DOUBLE")
            Case "datetime", "smalldatetime", "datetime2" : Return Tokenize("DATETIME(3)")
            Case "date" : Return Tokenize("DATE")
            Case "time" : Return Tokenize("TIME(3)")
            Case "varchar", "nvarchar", "char", "nchar", "text", "ntext", "sysname"
                If args.Count > 0 AndAlso Not args(0).Equals("max", StringComparison.OrdinalIgnoreCase) Then Return Tokenize("CHAR(" & args(0) & ")")
                ' With no length, CHAR keeps the whole text, whereas SQL Server's CAST or CONVERT
                ' to varchar or nvarchar without a length cuts it to 30 characters.
                Return Tokenize("CHAR")
            Case "varbinary", "binary", "image" : Return Tokenize("BINARY")
            Case "uniqueidentifier" : Return Tokenize("CHAR(36)")
            Case Else : Throw TSqlException.Unsupported("conversion to " & name)
        End Select
    End Function

    Private Function ObjectId(args As List(Of List(Of Tok))) As List(Of Tok)
        Dim kind = If(args.Count > 1, " AND lvx_o.lvx_type = " & Join(args(1)), "")
        If args(0).Count = 1 AndAlso args(0)(0).Kind = TK.Str Then
            Dim parts = Tokenize(args(0)(0).Value).Where(Function(x) x.IsName()).ToList()
            If parts.Count = 0 Then Return Tokenize("NULL")
            Dim name = parts(parts.Count - 1).Value
            If name.StartsWith("#") Then Return Tokenize(If(ctx.TempTableExists(name), "1", "NULL"))
            ' Ids here are the CRC32 of the lower-cased name, so they differ from SQL Server's and
            ' two names can share one. A temporary table gives 1 rather than an object id.
            Return Tokenize(String.Format("(SELECT MIN(lvx_o.lvx_id) FROM {0} lvx_o WHERE lvx_o.lvx_name = '{1}'{2})", ObjectIds, name.Replace("'", "''"), kind))
        End If
        Return Tokenize(String.Format("(SELECT MIN(lvx_o.lvx_id) FROM {0} lvx_o WHERE lvx_o.lvx_name = REPLACE(REPLACE(REPLACE({1}, '[', ''), ']', ''), 'dbo.', ''){2})", ObjectIds, Join(Rewrite(args(0))), kind))
    End Function

    ' ---- catalog views ----

    Friend Const TableName As String = "IF(LOWER(t.TABLE_COMMENT) = t.TABLE_NAME, t.TABLE_COMMENT, t.TABLE_NAME)"

    ' The objects of the current database; the lvx_ names keep the caller's own column names from being taken for these.
    Private Shared ReadOnly ObjectIds As String =
        "(SELECT (CRC32(LOWER(t.TABLE_NAME)) & 2147483647) AS lvx_id, " & TableName & " AS lvx_name, IF(t.TABLE_TYPE = 'VIEW', 'V', 'U') AS lvx_type, " &
        "CAST(0 AS SIGNED) AS lvx_parent FROM information_schema.TABLES t WHERE t.TABLE_SCHEMA = DATABASE() " &
        "UNION ALL SELECT (CRC32(LOWER(p.name)) & 2147483647), p.name, p.kind, (CRC32(LOWER(p.tbl)) & 2147483647) FROM master.tsql_procs p WHERE p.db = DATABASE())"

    Private Shared ReadOnly SysObjects As String =
        "(SELECT lvx_id AS id, lvx_name AS name, lvx_type AS xtype, lvx_type AS type, lvx_parent AS parent_obj FROM " & ObjectIds & " lvx_objects)"

    ''' <summary>
    ''' Each view here has only the columns in its query, so naming any other column of SQL Server's
    ''' view fails in MariaDB. TABLE_SCHEMA is always 'dbo' and TABLE_CATALOG is the MariaDB
    ''' database name.
    ''' </summary>
    Private Shared ReadOnly Views As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"INFORMATION_SCHEMA.TABLES", "(SELECT t.TABLE_SCHEMA AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, " & TableName & " AS TABLE_NAME, " &
            "IF(t.TABLE_TYPE = 'VIEW', 'VIEW', 'BASE TABLE') AS TABLE_TYPE FROM information_schema.TABLES t WHERE t.TABLE_SCHEMA = DATABASE())"},
        {"INFORMATION_SCHEMA.COLUMNS", "(SELECT c.TABLE_SCHEMA AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, " & TableName & " AS TABLE_NAME, " &
            "c.COLUMN_NAME, CAST(c.ORDINAL_POSITION AS SIGNED) AS ORDINAL_POSITION, c.COLUMN_DEFAULT, c.IS_NULLABLE, " &
            "IF(c.COLUMN_COMMENT <> '', SUBSTRING_INDEX(c.COLUMN_COMMENT, '(', 1), c.DATA_TYPE) AS DATA_TYPE, " &
            "CASE WHEN c.COLUMN_COMMENT LIKE '%(max)' THEN -1 WHEN c.COLUMN_COMMENT LIKE '%char(%' THEN " &
            "CAST(SUBSTRING_INDEX(SUBSTRING_INDEX(c.COLUMN_COMMENT, '(', -1), ')', 1) AS SIGNED) " &
            "WHEN c.COLUMN_COMMENT IN ('ntext', 'text') THEN 1073741823 ELSE CAST(c.CHARACTER_MAXIMUM_LENGTH AS SIGNED) END AS CHARACTER_MAXIMUM_LENGTH, " &
            "CAST(c.NUMERIC_PRECISION AS SIGNED) AS NUMERIC_PRECISION, CAST(c.NUMERIC_SCALE AS SIGNED) AS NUMERIC_SCALE, c.COLLATION_NAME " &
            "FROM information_schema.COLUMNS c JOIN information_schema.TABLES t ON t.TABLE_SCHEMA = c.TABLE_SCHEMA AND t.TABLE_NAME = c.TABLE_NAME " &
            "WHERE c.TABLE_SCHEMA = DATABASE())"},
        {"INFORMATION_SCHEMA.KEY_COLUMN_USAGE", "(SELECT k.TABLE_SCHEMA AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, k.TABLE_NAME, k.COLUMN_NAME, " &
            "k.CONSTRAINT_NAME, k.ORDINAL_POSITION FROM information_schema.KEY_COLUMN_USAGE k WHERE k.TABLE_SCHEMA = DATABASE())"},
        {"INFORMATION_SCHEMA.VIEWS", "(SELECT v.TABLE_SCHEMA AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, v.TABLE_NAME, v.VIEW_DEFINITION " &
            "FROM information_schema.VIEWS v WHERE v.TABLE_SCHEMA = DATABASE())"},
        {"INFORMATION_SCHEMA.ROUTINES", "(SELECT p.db AS ROUTINE_CATALOG, 'dbo' AS ROUTINE_SCHEMA, p.name AS ROUTINE_NAME, p.name AS SPECIFIC_NAME, " &
            "'PROCEDURE' AS ROUTINE_TYPE, p.body AS ROUTINE_DEFINITION FROM master.tsql_procs p WHERE p.db = DATABASE() AND p.kind = 'P')"},
        {"sysobjects", SysObjects},
        {"sys.objects", "(SELECT o.id AS object_id, o.name, o.xtype AS type, o.parent_obj AS parent_object_id FROM " & SysObjects & " o)"},
        {"sys.tables", "(SELECT o.id AS object_id, o.name FROM " & SysObjects & " o WHERE o.xtype = 'U')"},
        {"sys.procedures", "(SELECT o.id AS object_id, o.name FROM " & SysObjects & " o WHERE o.xtype = 'P')"},
        {"sys.triggers", "(SELECT o.id AS object_id, o.name, o.parent_obj AS parent_id FROM " & SysObjects & " o WHERE o.xtype = 'TR')"},
        {"syscolumns", "(SELECT (CRC32(LOWER(c.TABLE_NAME)) & 2147483647) AS id, c.COLUMN_NAME AS name, c.ORDINAL_POSITION AS colid FROM information_schema.COLUMNS c WHERE c.TABLE_SCHEMA = DATABASE())"},
        {"sys.columns", "(SELECT (CRC32(LOWER(c.TABLE_NAME)) & 2147483647) AS object_id, c.COLUMN_NAME AS name, c.ORDINAL_POSITION AS column_id FROM information_schema.COLUMNS c WHERE c.TABLE_SCHEMA = DATABASE())"},
        {"sysindexes", "(SELECT DISTINCT s.INDEX_NAME AS name, (CRC32(LOWER(s.TABLE_NAME)) & 2147483647) AS id FROM information_schema.STATISTICS s WHERE s.TABLE_SCHEMA = DATABASE())"},
        {"sys.servers", "(SELECT 0 AS server_id, @@hostname AS name, 0 AS is_linked)"},
        {"sysdatabases", "(SELECT SCHEMA_NAME AS name, (CRC32(SCHEMA_NAME) & 2147483647) AS dbid FROM information_schema.SCHEMATA)"},
        {"sys.databases", "(SELECT SCHEMA_NAME AS name, (CRC32(SCHEMA_NAME) & 2147483647) AS database_id FROM information_schema.SCHEMATA)"}}

    ''' <summary>A catalog view at src(i) as a derived table (with the view's name as alias when none follows).</summary>
    Private Function CatalogView(src As List(Of Tok), i As Integer, out As List(Of Tok), ByRef consumed As Integer) As List(Of Tok)
        Dim t = src(i)
        If Not t.IsName() Then Return Nothing
        Dim key = t.Value
        consumed = 1
        If i + 2 < src.Count AndAlso src(i + 1).IsP(".") AndAlso src(i + 2).IsName() AndAlso
            (t.Value.Equals("INFORMATION_SCHEMA", StringComparison.OrdinalIgnoreCase) OrElse t.Value.Equals("sys", StringComparison.OrdinalIgnoreCase)) Then
            key = t.Value & "." & src(i + 2).Value
            consumed = 3
        End If
        Dim parameters = key.Equals("INFORMATION_SCHEMA.PARAMETERS", StringComparison.OrdinalIgnoreCase)
        If Not Views.ContainsKey(key) AndAlso Not parameters Then
            If consumed = 3 AndAlso t.Value.Equals("INFORMATION_SCHEMA", StringComparison.OrdinalIgnoreCase) Then Throw TSqlException.Unsupported(key)
            Return Nothing
        End If
        If i + consumed < src.Count AndAlso src(i + consumed).IsP(".") Then Return Nothing ' a column qualified by the view's name
        If out.Count >= 2 AndAlso out(out.Count - 1).IsP(".") Then out.RemoveRange(out.Count - 2, 2) ' master..sysdatabases
        Dim result = Tokenize(If(parameters, ctx.ParameterRows(), Views(key)))
        Dim nxt = If(i + consumed < src.Count, src(i + consumed), Nothing)
        Dim hasAlias = nxt IsNot Nothing AndAlso (nxt.Kind = TK.Ident OrElse (nxt.Kind = TK.Word AndAlso (nxt.IsWord("AS") OrElse Not IsClauseWord(nxt.Value))))
        If Not hasAlias Then result.Add(MkIdent(key.Split("."c).Last()))
        Return result
    End Function

    Private Shared Function IsClauseWord(word As String) As Boolean
        Return Keywords.Contains(word) OrElse {"JOIN", "INNER", "LEFT", "RIGHT", "CROSS", "FULL", "OUTER", "WHERE", "ORDER", "GROUP", "HAVING", "UNION", "ON"}.Contains(word.ToUpperInvariant())
    End Function

    ' ---- column types for CREATE/ALTER TABLE ----

    ''' <summary>A column definition: name, T-SQL type and options, as MariaDB text; identity is set when the column is an IDENTITY.</summary>
    Function ColumnDefinition(def As List(Of Tok), ByRef identity As Boolean) As String
        Dim name = def(0)
        If def.Count < 2 OrElse Not def(1).IsName() Then Throw TSqlException.Unsupported("column " & Join(def))
        Dim typeName = def(1).Value.ToLowerInvariant()
        Dim i = 2
        Dim args As New List(Of String)
        If i < def.Count AndAlso def(i).IsP("(") Then
            Dim close = Closing(def, i)
            args = SplitTop(def.GetRange(i + 1, close - i - 1)).Select(Function(a) Join(a).ToLowerInvariant()).ToList()
            i = close + 1
        End If
        Dim tsqlType = typeName & If(args.Count > 0, "(" & String.Join(",", args) & ")", "")
        Dim options As New List(Of String)
        identity = False
        Dim nullability = ""
        While i < def.Count
            Dim t = def(i)
            If t.IsWord("IDENTITY") Then
                identity = True
                i += 1
                ' The seed and increment of IDENTITY(seed, increment) are skipped unread, so
                ' numbering follows MariaDB's AUTO_INCREMENT settings rather than the given
                ' values.
                If i < def.Count AndAlso def(i).IsP("(") Then i = Closing(def, i) + 1
            ElseIf t.IsWord("NOT") AndAlso i + 1 < def.Count AndAlso def(i + 1).IsWord("NULL") Then
                nullability = "NOT NULL" : i += 2
            ElseIf t.IsWord("NULL") Then
                nullability = "NULL" : i += 1
            ElseIf t.IsWord("COLLATE") Then
                i += 2
            ElseIf t.IsWord("CONSTRAINT") Then
                i += 2
            ElseIf t.IsWord("DEFAULT") Then
                Dim e = i + 1
                If def(e).IsP("-") Then e += 1
                If def(e).IsP("(") Then
                    e = Closing(def, e) + 1
                ElseIf e + 1 < def.Count AndAlso def(e + 1).IsP("(") Then
                    e = Closing(def, e + 1) + 1
                Else
                    e += 1
                End If
                Dim value = Join(Rewrite(def.GetRange(i + 1, e - i - 1)))
                If Not value.StartsWith("(") Then value = "(" & value & ")"
                options.Add("DEFAULT " & value)
                i = e
            ElseIf t.IsWord("PRIMARY") Then
                options.Add("PRIMARY KEY") : i += 2
                While i < def.Count AndAlso def(i).IsWord("CLUSTERED", "NONCLUSTERED") : i += 1 : End While
            ElseIf t.IsWord("UNIQUE") Then
                options.Add("UNIQUE") : i += 1
                While i < def.Count AndAlso def(i).IsWord("CLUSTERED", "NONCLUSTERED") : i += 1 : End While
            ElseIf t.IsWord("ROWGUIDCOL") Then
                i += 1
            Else
                Throw TSqlException.Unsupported("column option " & Join(def.GetRange(i, def.Count - i)))
            End If
        End While
        Dim mariaType = ColumnType(typeName, args)
        If identity Then
            If Not {"int", "bigint", "smallint", "tinyint", "numeric", "decimal"}.Contains(typeName) Then Throw TSqlException.Unsupported("IDENTITY on " & typeName)
            If typeName = "numeric" OrElse typeName = "decimal" Then mariaType = "BIGINT"
            options.Insert(0, "AUTO_INCREMENT")
        End If
        Return String.Format("{0} {1} {2} {3} COMMENT '{4}'", name.Sql(), mariaType, nullability, String.Join(" ", options), tsqlType).Replace("  ", " ")
    End Function

    Private Function ColumnType(name As String, args As List(Of String)) As String
        Dim n = If(args.Count > 0 AndAlso args(0) <> "max", CInt(args(0)), -1)
        Select Case name
            Case "bigint" : Return "BIGINT"
            Case "int", "integer" : Return "INT"
            Case "smallint" : Return "SMALLINT"
            Case "tinyint" : Return "TINYINT UNSIGNED"
            ' TINYINT(1) keeps values from -128 to 127, so 2 stays 2, whereas a SQL Server bit
            ' column stores any non-zero value as 1.
            Case "bit" : Return "TINYINT(1)"
            Case "numeric", "decimal" : Return String.Format("DECIMAL({0},{1})", If(args.Count > 0, args(0), "18"), If(args.Count > 1, args(1), "0"))
            Case "money" : Return "DECIMAL(19,4)"
            Case "smallmoney" : Return "DECIMAL(10,4)"
            Case "float" : Return If(n > 0 AndAlso n <= 24, "FLOAT", "DOUBLE")
            Case "real" : Return "FLOAT"
            ' Exact milliseconds are kept here, while SQL Server rounds datetime to .000, .003 or
            ' .007 seconds. Likewise, smalldatetime keeps seconds here but is rounded to the
            ' minute in SQL Server.
            Case "datetime" : Return "DATETIME(3)"
            Case "smalldatetime" : Return "DATETIME"
            Case "datetime2" : Return "DATETIME(" & If(n >= 0, Math.Min(n, 6), 6) & ")"
            Case "date" : Return "DATE"
            Case "time" : Return "TIME(" & If(n >= 0, Math.Min(n, 6), 6) & ")"
            Case "char", "nchar"
                If n < 0 Then n = 1
                ' MariaDB strips trailing spaces from a CHAR value when read, whereas SQL Server
                ' returns char(n) padded to n. Above 255 the column becomes VARCHAR and keeps the
                ' value as given.
                Return If(n <= 255, "CHAR(" & n & ")", "VARCHAR(" & n & ")")
            Case "varchar", "nvarchar", "sysname"
                If name = "sysname" Then n = 128
                If args.Count > 0 AndAlso args(0) = "max" Then Return "LONGTEXT"
                If n < 0 Then n = 1
                Return If(n <= 255, "VARCHAR(" & n & ")", "TEXT")
            Case "text", "ntext", "xml" : Return "LONGTEXT"
            Case "binary" : Return "BINARY(" & Math.Max(n, 1) & ")"
            Case "varbinary"
                If n < 0 Then Return "LONGBLOB"
                Return If(n <= 255, "VARBINARY(" & n & ")", "BLOB")
            Case "image" : Return "LONGBLOB"
            Case "uniqueidentifier" : Return "CHAR(36)"
            Case Else : Throw TSqlException.Unsupported("column type " & name)
        End Select
    End Function

    ''' <summary>A table constraint (PRIMARY KEY, UNIQUE, FOREIGN KEY, CHECK) without the SQL Server storage options.</summary>
    Function TableConstraint(def As List(Of Tok)) As String
        Dim out As New List(Of Tok)
        Dim i = 0
        While i < def.Count
            Dim t = def(i)
            If t.IsWord("CLUSTERED", "NONCLUSTERED") Then
                i += 1
            ElseIf t.IsWord("WITH") Then
                i += 1
                If i < def.Count AndAlso def(i).IsP("(") Then
                    i = Closing(def, i) + 1
                Else
                    While i < def.Count AndAlso Not def(i).IsWord("ON") : i += 1 : End While
                End If
            ElseIf t.IsWord("ON") AndAlso i + 1 < def.Count AndAlso (def(i + 1).Value.Equals("PRIMARY", StringComparison.OrdinalIgnoreCase)) Then
                i += 2
            Else
                out.Add(t) : i += 1
            End If
        End While
        Return Join(Rewrite(out))
    End Function

End Class
