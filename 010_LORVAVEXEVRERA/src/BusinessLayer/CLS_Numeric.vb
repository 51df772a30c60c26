' Converts the whole part of a Double to uppercase Spanish number words. Num2Text truncates, takes
' the absolute value and handles zero and the sign, then passes the rest to Words. Words peels off
' billions, millions, thousands and hundreds recursively, sending each remainder back through
' itself. Group picks the singular or plural scale word, and Join adds a space only when the
' remainder is non-empty.
Namespace BusinessLayer
''' <summary>
''' Amounts in Spanish words, as printed on invoices.
''' </summary>
Public Class CLS_Numeric

    ''' <summary>
    ''' Indexed directly by 0 to 29. Index 0 is empty so zero remainders disappear in Join, and
    ''' "UN"/"VEINTIUN" make 21000 read "VEINTIUN MIL".
    ''' </summary>
    Private Shared ReadOnly Unidades As String() = {"", "UN", "DOS", "TRES", "CUATRO", "CINCO", "SEIS", "SIETE", "OCHO", "NUEVE", "DIEZ",
        "ONCE", "DOCE", "TRECE", "CATORCE", "QUINCE", "DIECISEIS", "DIECISIETE", "DIECIOCHO", "DIECINUEVE", "VEINTE",
        "VEINTIUN", "VEINTIDOS", "VEINTITRES", "VEINTICUATRO", "VEINTICINCO", "VEINTISEIS", "VEINTISIETE", "VEINTIOCHO", "VEINTINUEVE"}
    ''' <summary>
    ''' Indexed by the tens digit only for 30 to 99; entries 0 to 2 are never read.
    ''' </summary>
    Private Shared ReadOnly Decenas As String() = {"", "", "", "TREINTA", "CUARENTA", "CINCUENTA", "SESENTA", "SETENTA", "OCHENTA", "NOVENTA"}
    Private Shared ReadOnly Centenas As String() = {"", "CIENTO", "DOSCIENTOS", "TRESCIENTOS", "CUATROCIENTOS", "QUINIENTOS", "SEISCIENTOS",
        "SETECIENTOS", "OCHOCIENTOS", "NOVECIENTOS"}

    ''' <summary>
    ''' The whole part of the amount in words: 1234 gives "MIL DOSCIENTOS TREINTA Y CUATRO"; 0 gives "CERO".
    ''' </summary>
    Public Shared Function Num2Text(ByVal Value As Double) As String
        ' CLng throws OverflowException when the value is beyond the Long range. Example: -12.9
        ' gives n = 12 and the result "MENOS DOCE".
        Dim n As Long = CLng(Math.Truncate(Math.Abs(Value)))
        If n = 0 Then Return "CERO"
        Dim text As String = Words(n)
        Return If(Value < 0, "MENOS " & text, text)
    End Function

    Private Shared Function Words(ByVal n As Long) As String
        ' Example: 2000000 gives Group(2) = "DOS MILLONES"; the remainder 0 gives "", so Join adds
        ' nothing.
        If n >= 1000000000000L Then Return Join(Group(n \ 1000000000000L, "UN BILLON", "BILLONES"), Words(n Mod 1000000000000L))
        If n >= 1000000 Then Return Join(Group(n \ 1000000, "UN MILLON", "MILLONES"), Words(n Mod 1000000))
        ' Example: 1500 gives "MIL QUINIENTOS", and 21000 gives "VEINTIUN MIL".
        If n >= 1000 Then Return Join(If(n \ 1000 = 1, "MIL", Words(n \ 1000) & " MIL"), Words(n Mod 1000))
        ' Example: 115 gives "CIENTO" joined with Words(15), "CIENTO QUINCE"; exactly 100 is
        ' "CIEN".
        If n >= 100 Then Return If(n = 100, "CIEN", Join(Centenas(CInt(n \ 100)), Words(n Mod 100)))
        ' Example: 45 gives "CUARENTA Y CINCO", and 40 gives just "CUARENTA".
        If n >= 30 Then Return Decenas(CInt(n \ 10)) & If(n Mod 10 > 0, " Y " & Unidades(CInt(n Mod 10)), "")
        Return Unidades(CInt(n))
    End Function

    Private Shared Function Group(ByVal count As Long, ByVal one As String, ByVal many As String) As String
        Return If(count = 1, one, Words(count) & " " & many)
    End Function
    Private Shared Function Join(ByVal first As String, ByVal rest As String) As String
        Return If(rest = "", first, first & " " & rest)
    End Function

End Class
End Namespace
