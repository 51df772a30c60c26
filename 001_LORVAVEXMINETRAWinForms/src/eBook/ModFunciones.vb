' Helpers for keystroke filtering and for hit-testing a DevExpress grid under the mouse.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Namespace eBook
Public Module ModFunciones

#Region "Objeto Grilla y controles en la aplicacion"
    Public Function SoloNumeros(ByVal Keyascii As Short, ByVal texto As String) As Short
        If InStr("1234567890", Chr(Keyascii)) = 0 Then
            SoloNumeros = 0
        Else
            SoloNumeros = Keyascii
        End If

        ' Digits, backspace (8) and Enter (13) always pass. Minus and the decimal point pass only
        ' if texto holds none yet, so key 46 with texto "12.5" returns 0.
        Select Case Keyascii

            Case 8
                SoloNumeros = Keyascii
            Case 13
                SoloNumeros = Keyascii
            Case 45 ' Permitir el signo menos
                If InStr(texto, "-") = 0 Then
                    SoloNumeros = Keyascii
                End If
            Case 46 ' Permitir el punto decimal
                If InStr(texto, ".") = 0 Then
                    SoloNumeros = Keyascii
                End If

        End Select

    End Function
    Public Function IsRow(ByVal m_view As GridView) As Boolean
        ' Maps the screen cursor into grid coordinates; true only over a data row, not a group
        ' row.
        Dim p As Point = m_view.GridControl.PointToClient(Cursor.Position)
        Dim hi As GridHitInfo = m_view.CalcHitInfo(p)
        IsRow = Not hi Is Nothing AndAlso hi.InRow AndAlso (Not hi.InGroupRow)
    End Function
#End Region

End Module
End Namespace
