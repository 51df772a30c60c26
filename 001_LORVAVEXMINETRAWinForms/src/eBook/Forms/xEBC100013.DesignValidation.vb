' Design-time checks for the header tab pages and grid columns, plus a keystroke filter for
' numeric input. The two validations walk the same tbcEncabezado tab pages and only look at
' controls whose exact runtime type is CLS_Controles. They report problems through MessageBox
' instead of throwing.
Option Explicit On
Imports System
Imports System.Data.OleDb

Namespace eBook.Forms
Partial Public Class xEBC100013

#Region " Funciones Generales "

#Region "Validaciones durante el diseño"

    ''' <summary>
    ''' Returns the first repeated name, compared after trimming and uppercasing, or "" when every
    ''' name is unique.
    ''' </summary>
    Private Function ValidaNombresDuplicados() As String
        Dim foo(), bar As String
        ' A bound of -1 gives a zero-length array, so Length starts at 0 and each ReDim Preserve
        ' grows it by one.
        ReDim foo(-1)
        ValidaNombresDuplicados = ""
        Try
            For Each TabP As TabPage In tbcEncabezado.TabPages
                For Each ctrl As Control In TabP.Controls
                    ' The test is an exact type match, so controls of a derived type are skipped.
                    If GetType(CLS_Controles).Equals(ctrl.GetType) Then
                        If foo.Length = 0 Then
                            ReDim Preserve foo(foo.Length)
                            foo(foo.Length - 1) = DirectCast(ctrl, CLS_Controles).Nombre.Trim.ToUpper
                        Else
                            For Each bar In foo
                                If bar = DirectCast(ctrl, CLS_Controles).Nombre.Trim.ToUpper Then
                                    ValidaNombresDuplicados = bar
                                    Exit Function
                                End If
                            Next
                            ReDim Preserve foo(foo.Length)
                            foo(foo.Length - 1) = DirectCast(ctrl, CLS_Controles).Nombre.Trim.ToUpper
                        End If
                    End If
                Next
            Next

            ' Column names go into the same list as control names. A control "Total" and a column
            ' " total" therefore clash, and "TOTAL" is returned.
            For Each GrdCol As CLS_TextBoxColumn In Me.TableStyle1.GridColumnStyles
                If foo.Length = 0 Then
                    ReDim Preserve foo(foo.Length)
                    foo(foo.Length - 1) = GrdCol.Nombre.Trim.ToUpper
                Else
                    For Each bar In foo
                        If bar = GrdCol.Nombre.Trim.ToUpper Then
                            ValidaNombresDuplicados = bar
                            Exit Function
                        End If
                    Next
                    ReDim Preserve foo(foo.Length)
                    foo(foo.Length - 1) = GrdCol.Nombre.Trim.ToUpper
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en la función ValidaNombresDuplicados({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Base-field slots "1" to "3" may each belong to at most one control. The function warns and
    ''' returns False on the first slot claimed twice, otherwise True.
    ''' </summary>
    Private Function ValidaCamposBase() As Boolean
        Dim i, Contador As Integer
        Dim ctrl As Control

        Try
            ValidaCamposBase = True
            For i = 1 To 3
                Contador = 0
                For Each TabP As TabPage In tbcEncabezado.TabPages
                    For Each ctrl In TabP.Controls
                        If GetType(CLS_Controles).Equals(ctrl.GetType) Then
                            ' esCampoBase is compared as text, so only the strings "1", "2" and
                            ' "3" are counted.
                            If DirectCast(ctrl, CLS_Controles).esCampoBase = i.ToString Then
                                Contador += 1
                            End If
                        End If
                    Next
                Next
                If Contador > 1 Then
                    MessageBox.Show("Existe más de 1 campo declarado como Base (" + i.ToString + "). Favor de modificarlos para no duplicar campos base.", "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("Error en función ValidaCamposBase: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function

    ''' <summary>
    ''' Returns the key code to accept a key, or 0 to reject it. Digits, backspace and Enter are
    ''' accepted, and a period only while texto has none.
    ''' </summary>
    Public Function SoloNumeros(ByVal Keyascii As Short, texto As String) As Short
        If InStr("1234567890", Chr(Keyascii)) = 0 Then
            SoloNumeros = 0
        Else
            SoloNumeros = Keyascii
        End If
        Select Case Keyascii
            Case 8  'backspace
                SoloNumeros = Keyascii
            Case 13  'Enter
                SoloNumeros = Keyascii
            Case 46 ' punto
                ' With texto "3.5", InStr finds the period at position 2, so the earlier 0 stands
                ' and the second period is rejected.
                If InStr(texto, ".") = 0 Then
                    SoloNumeros = Keyascii
                End If

        End Select
    End Function

#End Region

#End Region


End Class
End Namespace
