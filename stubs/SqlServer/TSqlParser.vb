' Stand-in for SQL Server (see README): splits a T-SQL batch into statements, with or without ";",
' and into the control-of-flow blocks IF ... ELSE, BEGIN ... END, WHILE and BEGIN TRY ... END CATCH that the
' stand-in runs itself.

Friend Enum StmtKind
    Simple
    [If]
    Block
    [While]
    [Try]
End Enum

Friend Class Stmt
    Friend Kind As StmtKind
    Friend Tokens As List(Of Tok)       ' the statement, or the condition of IF/WHILE
    Friend Body As New List(Of Stmt)     ' BEGIN ... END, BEGIN TRY ... END TRY
    Friend ThenPart, ElsePart As Stmt    ' ElsePart of a TRY: its CATCH block
    Friend Source As String              ' the text the tokens were read from
End Class

Friend Class TSqlParser

    Private Shared ReadOnly Starts As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "SELECT", "INSERT", "UPDATE", "DELETE", "DECLARE", "SET", "IF", "WHILE", "BEGIN", "EXEC", "EXECUTE", "RETURN",
        "TRUNCATE", "USE", "PRINT", "DROP", "CREATE", "ALTER", "COMMIT", "ROLLBACK", "RAISERROR", "OPEN", "CLOSE",
        "FETCH", "DEALLOCATE", "BREAK", "CONTINUE", "SAVE", "GRANT", "BACKUP", "RESTORE"}

    Private ReadOnly t As List(Of Tok)
    Private ReadOnly source As String
    Private pos As Integer

    Private Sub New(text As String)
        source = text
        t = Tokenize(text)
    End Sub

    Shared Function Parse(text As String) As List(Of Stmt)
        Dim p As New TSqlParser(text)
        Dim tokens = p.t
        Dim list = p.Block(False)
        If p.pos < tokens.Count Then Throw New TSqlException(156, "Incorrect syntax near the keyword '" & tokens(p.pos).Value & "'.")
        Return list
    End Function

    Private Function Block(untilEnd As Boolean) As List(Of Stmt)
        Dim list As New List(Of Stmt)
        Do
            SkipSemicolons()
            If pos >= t.Count Then Exit Do
            If t(pos).IsWord("END") Then
                If untilEnd Then Exit Do
                Throw New TSqlException(156, "Incorrect syntax near the keyword 'END'.")
            End If
            list.Add(Statement())
        Loop
        Return list
    End Function

    Private Sub SkipSemicolons()
        While pos < t.Count AndAlso t(pos).IsP(";") : pos += 1 : End While
    End Sub

    Private Function Statement() As Stmt
        SkipSemicolons()
        If pos >= t.Count Then Throw New TSqlException(102, "Incorrect syntax near the end of the batch.")
        Dim first = t(pos)
        If first.IsWord("IF", "WHILE") Then
            pos += 1
            Dim s As New Stmt With {.Kind = If(first.IsWord("IF"), StmtKind.If, StmtKind.While), .Tokens = Condition()}
            s.ThenPart = Statement()
            If s.Kind = StmtKind.If Then
                Dim save = pos
                SkipSemicolons()
                If pos < t.Count AndAlso t(pos).IsWord("ELSE") Then
                    pos += 1
                    s.ElsePart = Statement()
                Else
                    pos = save
                End If
            End If
            Return s
        End If
        If first.IsWord("BEGIN") AndAlso pos + 1 < t.Count AndAlso t(pos + 1).IsWord("TRY") Then
            Dim s As New Stmt With {.Kind = StmtKind.Try, .Body = TryPart("TRY")}
            SkipSemicolons()
            If Not (pos + 1 < t.Count AndAlso t(pos).IsWord("BEGIN") AndAlso t(pos + 1).IsWord("CATCH")) Then Throw New TSqlException(102, "Incorrect syntax: END TRY without BEGIN CATCH.")
            s.ElsePart = New Stmt With {.Kind = StmtKind.Block, .Body = TryPart("CATCH")}
            Return s
        End If
        If first.IsWord("BEGIN") AndAlso Not (pos + 1 < t.Count AndAlso t(pos + 1).IsWord("TRAN", "TRANSACTION", "DISTRIBUTED")) Then
            pos += 1
            Dim s As New Stmt With {.Kind = StmtKind.Block, .Body = Block(True)}
            If pos >= t.Count Then Throw New TSqlException(102, "Incorrect syntax: BEGIN without END.")
            pos += 1
            Return s
        End If
        Return Simple()
    End Function

    ''' <summary>BEGIN TRY|CATCH statements END TRY|CATCH.</summary>
    Private Function TryPart(word As String) As List(Of Stmt)
        pos += 2
        Dim body = Block(True)
        If pos + 1 >= t.Count OrElse Not t(pos + 1).IsWord(word) Then Throw New TSqlException(102, "Incorrect syntax: BEGIN " & word & " without END " & word & ".")
        pos += 2
        Return body
    End Function

    ''' <summary>The condition of IF/WHILE: up to the first statement keyword outside parentheses.</summary>
    Private Function Condition() As List(Of Tok)
        Dim start = pos, depth = 0
        While pos < t.Count
            If t(pos).IsP("(") Then depth += 1
            If t(pos).IsP(")") Then depth -= 1
            If depth = 0 AndAlso t(pos).Kind = TK.Word AndAlso Starts.Contains(t(pos).Value) Then Exit While
            pos += 1
        End While
        If pos = start Then Throw New TSqlException(102, "Incorrect syntax: IF without a condition.")
        Return t.GetRange(start, pos - start)
    End Function

    Private Function Simple() As Stmt
        Dim start = pos
        Dim first = t(pos)
        Dim k = first.Value.ToUpperInvariant()
        If first.Kind <> TK.Word Then Throw New TSqlException(102, "Incorrect syntax near '" & first.Value & "'.")
        ' CREATE/ALTER PROCEDURE, TRIGGER, VIEW and FUNCTION take the rest of the batch.
        If (k = "CREATE" OrElse k = "ALTER") AndAlso pos + 1 < t.Count AndAlso t(pos + 1).IsWord("PROC", "PROCEDURE", "TRIGGER", "VIEW", "FUNCTION") Then
            ' CREATE or ALTER of a procedure, trigger, view or function is taken here anywhere in
            ' the batch, even after other statements, and swallows the rest. SQL Server refuses
            ' such a statement unless it is the first in its batch.
            pos = t.Count
            Return New Stmt With {.Kind = StmtKind.Simple, .Tokens = t.GetRange(start, pos - start), .Source = source}
        End If
        Dim depth = 0, caseDepth = 0
        Dim sawSet = False, sawRows = False
        pos += 1
        While pos < t.Count
            Dim x = t(pos)
            If x.IsP("(") Then
                depth += 1
            ElseIf x.IsP(")") Then
                depth -= 1
            ElseIf depth = 0 Then
                If x.IsP(";") Then Exit While
                If x.IsWord("CASE") Then
                    caseDepth += 1
                ElseIf x.IsWord("END") Then
                    If caseDepth = 0 Then Exit While
                    caseDepth -= 1
                ElseIf x.IsWord("ELSE") Then
                    If caseDepth = 0 Then Exit While
                ElseIf x.Kind = TK.Word AndAlso Starts.Contains(x.Value) AndAlso Not Continues(k, x, t(pos - 1), sawSet, sawRows) Then
                    Exit While
                End If
                If x.IsWord("VALUES") Then sawRows = True
            End If
            pos += 1
        End While
        Return New Stmt With {.Kind = StmtKind.Simple, .Tokens = t.GetRange(start, pos - start), .Source = source}
    End Function

    ''' <summary>Whether a statement keyword inside the statement that began with k belongs to it.</summary>
    Private Shared Function Continues(k As String, x As Tok, prev As Tok, ByRef sawSet As Boolean, ByRef sawRows As Boolean) As Boolean
        If prev.IsWord("UNION", "ALL", "EXCEPT", "INTERSECT", "ON", "FOR", "AFTER", "OF", "INSTEAD") AndAlso Not (k = "SET" AndAlso prev.IsWord("ON")) Then Return True
        Dim w = x.Value.ToUpperInvariant()
        Select Case k
            Case "INSERT"
                If (w = "SELECT" OrElse w = "EXEC" OrElse w = "EXECUTE") AndAlso Not sawRows Then sawRows = True : Return True
            Case "UPDATE"
                If w = "SET" AndAlso Not sawSet Then sawSet = True : Return True
            Case "ALTER"
                If w = "ALTER" OrElse w = "DROP" Then Return True
            Case "SET"
                If w = "TRANSACTION" Then Return True
        End Select
        Return False
    End Function

End Class
