Namespace eBook
''' <summary>
''' Splits an SQL statement into tokens for CLS_Report: words and numbers (upper-cased), quoted
''' literals (kept as written), parentheses, commas and comparison operators. nextToken gives ""
''' at the end.
''' </summary>
Public Class CLS_Tokenizer

    Private m_Text As String = ""
    Private m_Pos As Integer

    Public Sub init(ByVal Text As String)
        m_Text = If(Text, "")
        m_Pos = 0
    End Sub

    Public Function nextToken() As String
        While m_Pos < m_Text.Length AndAlso Char.IsWhiteSpace(m_Text(m_Pos))
            m_Pos += 1
        End While
        If m_Pos >= m_Text.Length Then Return ""
        Dim iStart As Integer = m_Pos
        Dim c As Char = m_Text(m_Pos)
        If c = "'"c Then
            ' A literal runs to its closing quote; a doubled quote stays inside it.
            m_Pos += 1
            While m_Pos < m_Text.Length
                If m_Text(m_Pos) = "'"c Then
                    If m_Pos + 1 < m_Text.Length AndAlso m_Text(m_Pos + 1) = "'"c Then
                        m_Pos += 2
                        Continue While
                    End If
                    m_Pos += 1
                    Exit While
                End If
                m_Pos += 1
            End While
            Return m_Text.Substring(iStart, m_Pos - iStart)
        End If
        If "(),".IndexOf(c) >= 0 Then
            m_Pos += 1
            Return c.ToString
        End If
        If "=<>!".IndexOf(c) >= 0 Then
            m_Pos += 1
            While m_Pos < m_Text.Length AndAlso "=<>".IndexOf(m_Text(m_Pos)) >= 0
                m_Pos += 1
            End While
            Return m_Text.Substring(iStart, m_Pos - iStart)
        End If
        While m_Pos < m_Text.Length AndAlso Not Char.IsWhiteSpace(m_Text(m_Pos)) AndAlso "(),'=<>!".IndexOf(m_Text(m_Pos)) < 0
            m_Pos += 1
        End While
        Return m_Text.Substring(iStart, m_Pos - iStart).ToUpper
    End Function

End Class
End Namespace
