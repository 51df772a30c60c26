' Stand-in for SQL Server (see README): reads T-SQL text into tokens and writes tokens back as MariaDB text.
' [x] and "x" become `x` (without trailing blanks, which SQL Server ignores in names), #temp names become `#temp`, N'..' becomes '..', comments are dropped.
Imports System.Text

Friend Enum TK
    Word
    Ident
    Str
    Num
    Var
    Punct
End Enum

Friend Class Tok
    Friend Kind As TK
    Friend Value As String
    Friend Pos As Integer

    Sub New(kind As TK, value As String, Optional pos As Integer = -1)
        Me.Kind = kind : Me.Value = value : Me.Pos = pos
    End Sub

    ''' <summary>An unquoted word equal to one of the given ones, ignoring case.</summary>
    Function IsWord(ParamArray words As String()) As Boolean
        If Kind <> TK.Word Then Return False
        For Each w In words
            If String.Equals(Value, w, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function

    Function IsP(p As String) As Boolean
        Return Kind = TK.Punct AndAlso Value = p
    End Function

    ''' <summary>A name, quoted or not.</summary>
    Function IsName() As Boolean
        Return Kind = TK.Word OrElse Kind = TK.Ident
    End Function

    Function Sql() As String
        Select Case Kind
            Case TK.Ident : Return "`" & Value.TrimEnd(" "c).Replace("`", "``") & "`"
            Case TK.Str : Return "'" & Value.Replace("'", "''") & "'"
            Case Else : Return Value
        End Select
    End Function

    Overrides Function ToString() As String
        Return Sql()
    End Function
End Class

Friend Module TSqlTokens

    Function Tokenize(sql As String) As List(Of Tok)
        Dim list As New List(Of Tok)
        Dim i = 0, n = sql.Length
        While i < n
            Dim c = sql(i)
            Dim start = i
            If Char.IsWhiteSpace(c) Then
                i += 1
            ElseIf c = "-"c AndAlso i + 1 < n AndAlso sql(i + 1) = "-"c Then
                While i < n AndAlso sql(i) <> vbLf(0) : i += 1 : End While
            ElseIf c = "/"c AndAlso i + 1 < n AndAlso sql(i + 1) = "*"c Then
                ' An unclosed block comment simply ends the text here, with no error. SQL Server
                ' rejects the batch with error 113 for a missing end comment mark.
                Dim depth = 0
                Do
                    If i + 1 < n AndAlso sql(i) = "/"c AndAlso sql(i + 1) = "*"c Then
                        depth += 1 : i += 2
                    ElseIf i + 1 < n AndAlso sql(i) = "*"c AndAlso sql(i + 1) = "/"c Then
                        depth -= 1 : i += 2
                    Else
                        i += 1
                    End If
                Loop While depth > 0 AndAlso i < n
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso sql(i + 1) = "'"c) Then
                If c <> "'"c Then i += 1
                list.Add(New Tok(TK.Str, ReadQuoted(sql, i, "'"c), start))
            ElseIf c = "["c Then
                list.Add(New Tok(TK.Ident, ReadQuoted(sql, i, "]"c), start))
            ElseIf c = """"c OrElse c = "`"c Then
                list.Add(New Tok(TK.Ident, ReadQuoted(sql, i, c), start))
            ElseIf c = "@"c OrElse c = "#"c Then
                i += 1
                While i < n AndAlso (sql(i) = c OrElse IsWordChar(sql(i))) : i += 1 : End While
                list.Add(New Tok(If(c = "@"c, TK.Var, TK.Ident), sql.Substring(start, i - start), start))
            ElseIf c = "0"c AndAlso i + 1 < n AndAlso (sql(i + 1) = "x"c OrElse sql(i + 1) = "X"c) Then
                i += 2
                While i < n AndAlso Uri.IsHexDigit(sql(i)) : i += 1 : End While
                Dim hex = sql.Substring(start + 2, i - start - 2)
                list.Add(New Tok(TK.Num, If(hex = "", "X''", "X'" & If(hex.Length Mod 2 = 1, "0", "") & hex & "'"), start))
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(sql(i + 1))) Then
                While i < n AndAlso (Char.IsDigit(sql(i)) OrElse sql(i) = "."c) : i += 1 : End While
                If i + 1 < n AndAlso (sql(i) = "e"c OrElse sql(i) = "E"c) AndAlso (Char.IsDigit(sql(i + 1)) OrElse sql(i + 1) = "-"c OrElse sql(i + 1) = "+"c) Then
                    i += 2
                    While i < n AndAlso Char.IsDigit(sql(i)) : i += 1 : End While
                End If
                list.Add(New Tok(TK.Num, sql.Substring(start, i - start), start))
            ElseIf IsWordChar(c) Then
                ' A word stops at # or @. SQL Server allows both after the first character of a
                ' regular identifier, so a#b is three tokens here but one name there.
                While i < n AndAlso (IsWordChar(sql(i)) OrElse sql(i) = "$"c) : i += 1 : End While
                list.Add(New Tok(TK.Word, sql.Substring(start, i - start), start))
            Else
                Dim two = If(i + 1 < n, sql.Substring(i, 2), "")
                If {"<=", ">=", "<>", "!=", "!<", "!>", "+=", "-=", "*=", "/=", "::", ":="}.Contains(two) Then
                    list.Add(New Tok(TK.Punct, two, start)) : i += 2
                Else
                    list.Add(New Tok(TK.Punct, c.ToString(), start)) : i += 1
                End If
            End If
        End While
        Return list
    End Function

    Private Function IsWordChar(c As Char) As Boolean
        Return Char.IsLetterOrDigit(c) OrElse c = "_"c
    End Function

    Private Function ReadQuoted(sql As String, ByRef i As Integer, close As Char) As String
        Dim sb As New StringBuilder
        i += 1
        While i < sql.Length
            If sql(i) = close Then
                If i + 1 < sql.Length AndAlso sql(i + 1) = close Then
                    sb.Append(close) : i += 2
                    Continue While
                End If
                i += 1
                Return sb.ToString()
            End If
            sb.Append(sql(i)) : i += 1
        End While
        Throw New TSqlException(105, "Unclosed quotation mark after the character string '" & sb.ToString() & "'.")
    End Function

    ''' <summary>MariaDB text of a token list.</summary>
    Function Join(tokens As IEnumerable(Of Tok)) As String
        Dim sb As New StringBuilder
        Dim prev As Tok = Nothing
        For Each t In tokens
            If prev IsNot Nothing Then
                Dim tight = t.IsP(",") OrElse t.IsP(")") OrElse t.IsP(".") OrElse t.IsP(";") OrElse prev.IsP("(") OrElse prev.IsP(".") OrElse
                    (t.IsP("(") AndAlso prev.Kind = TK.Word)
                If Not tight Then sb.Append(" "c)
            End If
            sb.Append(t.Sql())
            prev = t
        Next
        Return sb.ToString()
    End Function

    ''' <summary>Index of the ")" that closes the "(" at index open.</summary>
    Function Closing(tokens As List(Of Tok), open As Integer) As Integer
        Dim depth = 0
        For i = open To tokens.Count - 1
            If tokens(i).IsP("(") Then depth += 1
            If tokens(i).IsP(")") Then
                depth -= 1
                If depth = 0 Then Return i
            End If
        Next
        ' SQL Server's error 102 reads "Incorrect syntax near" the offending token, while this
        ' stub's message names no token.
        Throw New TSqlException(102, "Incorrect syntax: a parenthesis is not closed.")
    End Function

    ''' <summary>Splits tokens at the commas outside parentheses.</summary>
    Function SplitTop(tokens As List(Of Tok), Optional separator As String = ",") As List(Of List(Of Tok))
        Dim parts As New List(Of List(Of Tok))
        Dim current As New List(Of Tok)
        Dim depth = 0
        For Each t In tokens
            If t.IsP("(") Then depth += 1
            If t.IsP(")") Then depth -= 1
            If depth = 0 AndAlso t.IsP(separator) Then
                parts.Add(current) : current = New List(Of Tok)
            Else
                current.Add(t)
            End If
        Next
        parts.Add(current)
        Return parts
    End Function

    ''' <summary>Index of the first word at depth 0 (from start) that is one of words, or -1.</summary>
    Function FindTop(tokens As List(Of Tok), start As Integer, ParamArray words As String()) As Integer
        Dim depth = 0
        For i = start To tokens.Count - 1
            If tokens(i).IsP("(") Then depth += 1
            If tokens(i).IsP(")") Then depth -= 1
            If depth = 0 AndAlso tokens(i).IsWord(words) Then Return i
        Next
        Return -1
    End Function

    Function MkWord(text As String) As Tok
        Return New Tok(TK.Word, text)
    End Function

    Function MkPunct(text As String) As Tok
        Return New Tok(TK.Punct, text)
    End Function

    Function MkStr(text As String) As Tok
        Return New Tok(TK.Str, text)
    End Function

    Function MkIdent(text As String) As Tok
        Return New Tok(TK.Ident, text)
    End Function

End Module

''' <summary>An error that goes back to the client as an SQL error.</summary>
Friend Class TSqlException
    Inherits Exception
    Friend ReadOnly Number As Integer
    Friend ReadOnly Severity As Integer

    Sub New(number As Integer, message As String, Optional severity As Integer = 16)
        MyBase.New(message)
        Me.Number = number : Me.Severity = severity
    End Sub

    Shared Function Unsupported(what As String) As TSqlException
        Return New TSqlException(40001, "The SQL Server stand-in cannot run this statement: " & what)
    End Function
End Class
