' Offers two unrelated shared helpers: a file check that passes its ByRef length straight to the
' data layer, and a conversion of a 1-based column number into spreadsheet column letters, where 0
' gives an empty string.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer

Namespace eBook.BusinessLayer
Public Class CLS_EXCEL_SUPPORT_LOGIC

#Region "Check File"

    Public Shared Function ValidaArchivoExista(ByVal fileName As String, ByRef length As Long) As Boolean
        Return CLS_EXCEL_SUPPORT_DATA.ValidaArchivoExista(fileName, length)
    End Function

    Public Shared Function getExcelColumnName(ByVal index As Integer) As String
        Dim alphabet As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"

        Dim retCode As String = Nothing
        If (index = 0) Then
            retCode = ""
        ElseIf index <= alphabet.Length Then
            retCode = alphabet.Substring(index - 1, 1)
        Else
            ' For index 27, temp is 1 and temp1 is 0, giving AA; 52 gives AZ; only numbers up to
            ' 702 (ZZ) fit two letters.
            Dim temp As Integer = Int((index - 1) / alphabet.Length)
            Dim temp1 As Integer = (index - 1) Mod alphabet.Length
            retCode = alphabet.Substring(temp - 1, 1) + alphabet.Substring(temp1, 1)
        End If

        Return retCode
    End Function

#End Region

End Class
End Namespace
