' Validates and derives field names for the properties form, and keeps the base-field keys of
' header controls distinct. Header controls are read directly from PnlEncabezado when it is
' exactly a Panel, or from every tab page when it is exactly a TabControl. Only controls whose Tag
' is the string "Control" are treated as CLS_Controles. Detail fields come from the columns of
' dgDetalle's data source and their styles in its first table style. The validators share one
' convention: True means the name was rejected, after a message is shown and focus goes back to
' the text box.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.eBook
Imports System.Web

Namespace eBook
Partial Public Class FrmPropiedades

    ''' <summary>
    ''' Scans header controls, then detail grid columns, for a name equal to the sender's text,
    ''' ignoring case and surrounding spaces, so "Cliente " collides with "CLIENTE". Items whose
    ''' ID_Datos differs from ControlSeccion's are always compared. Among items sharing its
    ''' ID_Datos, encabezado decides which set skips the edited item by ID: when True a header
    ''' control skips itself and every grid column is compared; when False every header control is
    ''' compared and the grid column with the same ID is skipped. The first collision stops the
    ''' search.
    ''' </summary>
    Private Function Valida_NoDuplicarNombre(ControlSeccion As Object, encabezado As Boolean, ByVal txtSender As System.Object) As Boolean
        Valida_NoDuplicarNombre = False

        Dim ctl As Control
        Dim tipo As Type
        Dim Nombre, Valor As Object

        ' The comparison is by exact type, so a subclass of Panel or TabControl matches neither
        ' branch and only the grid check runs.
        If GetType(Panel).Equals(PnlEncabezado.GetType) Then
            For Each ctl In PnlEncabezado.Controls
                If ctl.Tag Is Nothing Then Continue For
                tipo = ctl.Tag.GetType
                ' Non-string tags are skipped before the comparison with "Control", which is
                ' late-bound because Tag is an Object.
                If tipo.Equals(Type.GetType("System.String")) Then
                    If ctl.Tag = "Control" Then
                        ' ControlSeccion is typed Object, so ID_Datos and ID are resolved at run
                        ' time and must exist on whatever is passed in.
                        If CType(ctl, CLS_Controles).ID_Datos <> ControlSeccion.ID_Datos Then
                            Nombre = UCase(CType(ctl, CLS_Controles).Nombre.Trim)
                            Valor = UCase(txtSender.Text.Trim)
                            ' Both sides are trimmed, upper-cased strings held in Object
                            ' variables, so this = is a late-bound string comparison.
                            If Nombre = Valor Then
                                Valida_NoDuplicarNombre = True
                                MsgBox("El nombre está siendo utilizado por otro campo. Favor de elegir otro nombre")
                                txtSender.Focus()
                                Exit Function
                            End If
                        Else
                            If encabezado Then
                                If CType(ctl, CLS_Controles).ID <> CType(ControlSeccion, CLS_Controles).ID Then
                                    Nombre = UCase(CType(ctl, CLS_Controles).Nombre.Trim)
                                    Valor = UCase(txtSender.Text.Trim)
                                    If Nombre = Valor Then
                                        Valida_NoDuplicarNombre = True
                                        MsgBox("El nombre está siendo utilizado por otro campo. Favor de elegir otro nombre")
                                        txtSender.Focus()
                                        Exit Function
                                    End If
                                End If
                            Else
                                Nombre = UCase(CType(ctl, CLS_Controles).Nombre.Trim)
                                Valor = UCase(txtSender.Text.Trim)
                                If Nombre = Valor Then
                                    Valida_NoDuplicarNombre = True
                                    MsgBox("El nombre está siendo utilizado por otro campo. Favor de elegir otro nombre")
                                    txtSender.Focus()
                                    Exit Function
                                End If
                            End If

                        End If
                    End If
                End If
            Next
        ElseIf GetType(TabControl).Equals(PnlEncabezado.GetType) Then
            ' Applies the same checks as the Panel branch to the controls of each tab page.
            For Each Pestaña As TabPage In CType(PnlEncabezado, TabControl).TabPages
                For Each ctl In Pestaña.Controls
                    If ctl.Tag IsNot Nothing Then
                        tipo = ctl.Tag.GetType
                        If tipo.Equals(Type.GetType("System.String")) Then
                            If ctl.Tag = "Control" Then
                                If CType(ctl, CLS_Controles).ID_Datos <> ControlSeccion.ID_Datos Then
                                    Nombre = UCase(CType(ctl, CLS_Controles).Nombre.Trim)
                                    Valor = UCase(txtSender.Text.Trim)
                                    If Nombre = Valor Then
                                        Valida_NoDuplicarNombre = True
                                        MsgBox("El nombre está siendo utilizado por otro campo. Favor de elegir otro nombre")
                                        txtSender.Focus()
                                        Exit Function
                                    End If
                                Else
                                    If encabezado Then
                                        If CType(ctl, CLS_Controles).ID <> CType(ControlSeccion, CLS_Controles).ID Then
                                            Nombre = UCase(CType(ctl, CLS_Controles).Nombre.Trim)
                                            Valor = UCase(txtSender.Text.Trim)
                                            If Nombre = Valor Then
                                                Valida_NoDuplicarNombre = True
                                                MsgBox("El nombre está siendo utilizado por otro campo. Favor de elegir otro nombre")
                                                txtSender.Focus()
                                                Exit Function
                                            End If
                                        End If
                                    Else
                                        Nombre = UCase(CType(ctl, CLS_Controles).Nombre.Trim)
                                        Valor = UCase(txtSender.Text.Trim)
                                        If Nombre = Valor Then
                                            Valida_NoDuplicarNombre = True
                                            MsgBox("El nombre está siendo utilizado por otro campo. Favor de elegir otro nombre")
                                            txtSender.Focus()
                                            Exit Function
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
            Next
        End If
        Dim Col As DataColumn

        ' Each data column needs a CLS_TextBoxColumn style of the same name in the first table
        ' style, otherwise reading its members throws.
        For Each Col In dgDetalle.DataSource.Columns
            If CType(dgDetalle.TableStyles(0).GridColumnStyles(Col.ColumnName), CLS_TextBoxColumn).ID_Datos <> ControlSeccion.ID_Datos Then
                Nombre = UCase(CType(dgDetalle.TableStyles(0).GridColumnStyles(Col.ColumnName), CLS_TextBoxColumn).Nombre.Trim)
                Valor = UCase(txtSender.Text.Trim)
                If Nombre = Valor Then
                    Valida_NoDuplicarNombre = True
                    MsgBox("El nombre está siendo utilizado por otro campo. Favor de elegir otro nombre")
                    txtSender.Focus()
                    Exit Function
                End If
            Else
                ' Here the roles are reversed from the header scan: an edited header control
                ' (encabezado True) is compared against every grid column of its own ID_Datos,
                ' with none skipped.
                If encabezado Then
                    Nombre = UCase(CType(dgDetalle.TableStyles(0).GridColumnStyles(Col.ColumnName), CLS_TextBoxColumn).Nombre.Trim)
                    Valor = UCase(txtSender.Text.Trim)
                    If Nombre = Valor Then
                        Valida_NoDuplicarNombre = True
                        MsgBox("El nombre está siendo utilizado por otro campo. Favor de elegir otro nombre")
                        txtSender.Focus()
                        Exit Function
                    End If
                Else
                    ' The column with the same ID is skipped as the item itself only when a grid
                    ' column is being edited.
                    If CType(dgDetalle.TableStyles(0).GridColumnStyles(Col.ColumnName), CLS_TextBoxColumn).ID <> ControlSeccion.ID Then
                        Nombre = UCase(CType(dgDetalle.TableStyles(0).GridColumnStyles(Col.ColumnName), CLS_TextBoxColumn).Nombre.Trim)
                        Valor = UCase(txtSender.Text.Trim)
                        If Nombre = Valor Then
                            Valida_NoDuplicarNombre = True
                            MsgBox("El nombre está siendo utilizado por otro campo. Favor de elegir otro nombre")
                            txtSender.Focus()
                            Exit Function
                        End If
                    End If
                End If
            End If
        Next

        ' Reached only when neither scan found a collision.
        Valida_NoDuplicarNombre = False

    End Function

    'Funciones para la validación de nombres reservados y la validación de nombres iniciales numéricos
    'Funcion que recibe un objeto donde asigna un nombre con base en
    '    la descrpción del campo y validando que sea un nombre válido e
    '    irrepetible
    Function Genera_Nombre(ByVal campotexto) As String
        Dim sAnexo, sChar As String
        Dim i As Integer
        sChar = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ_1234567890"
        sAnexo = ""
        ' Builds the name one character at a time from the trimmed text, keeping only ASCII
        ' letters, digits and underscore, so accented letters, spaces and punctuation are dropped.
        ' For example, "Número de Cliente Especial" becomes "NmerodeClienteEspecial". Empty text
        ' yields an empty string.
        For i = 1 To campotexto.Text.Trim.Length
            ' InStr returns a 1-based position, or 0 when the character is absent, and any nonzero
            ' position counts as True.
            If InStr(sChar, Mid(campotexto.Text.Trim, i, 1)) Then
                sAnexo = sAnexo & Mid(campotexto.Text.Trim, i, 1)
            End If
        Next
        ' Keeps at most the first 15 characters, so the example above ends as "NmerodeClienteE";
        ' shorter results are unchanged.
        Genera_Nombre = Mid(sAnexo, 1, 15)
    End Function
    ''' <summary>
    ''' Returns True (rejected) when the trimmed text begins with a character that compares as a
    ''' string between "0" and "9". Empty text gives an empty first character, which is less than
    ''' "0", so it passes.
    ''' </summary>
    Function Valida_inicionumerico(ByVal txtSender) As Boolean
        If Mid(txtSender.Text.Trim, 1, 1) >= "0" And Mid(txtSender.Text.Trim, 1, 1) <= "9" Then
            MsgBox("El nombre del campo no puede iniciar con un número")
            txtSender.Focus()
            Valida_inicionumerico = True
        Else
            Valida_inicionumerico = False
        End If
    End Function

    ''' <summary>
    ''' Recorre los camposBase para revocar la selección de los mismos
    ''' </summary>
    Public Sub RecorreCamposBase(Llave As String, ControlOrigen As CLS_Controles, llaveOriginal As String)
        Dim ctl As Control
        Dim tipo As Type
        ' Stays Nothing unless some other header control already holds the key Llave.
        Dim Seleccionado As CLS_Controles = Nothing
        Dim sLlave As String
        Try
            ' The origin is marked before the search. The search below excludes it by trimmed
            ' Nombre, so any control sharing its name is never chosen either.
            ControlOrigen.MarcaCampoBase(Llave)
            If GetType(Panel).Equals(PnlEncabezado.GetType) Then

                'Recorremos los controles existentes en el Panel Encabezado
                For Each ctl In PnlEncabezado.Controls
                    If ctl.Tag Is Nothing Then Continue For
                    'Revisamos el tipo de objeto (campo)
                    tipo = ctl.Tag.GetType
                    If tipo.Equals(Type.GetType("System.String")) Then
                        If ctl.Tag = "Control" Then
                            If Trim(CType(ctl, CLS_Controles).Nombre) <> Trim(ControlOrigen.Nombre) Then
                                If CType(ctl, CLS_Controles).esCampoBase = Llave Then
                                    Seleccionado = CType(ctl, CLS_Controles)
                                    Exit For
                                End If
                            End If
                        End If
                    End If

                Next

            ElseIf GetType(TabControl).Equals(PnlEncabezado.GetType) Then

                ' Exit For below leaves only the current tab's loop, so later tabs are still
                ' scanned and a later match replaces Seleccionado.
                For Each Pestaña As TabPage In CType(PnlEncabezado, TabControl).TabPages
                    For Each ctl In Pestaña.Controls
                        If ctl.Tag Is Nothing Then Continue For
                        'Revisamos el tipo de objeto (campo)
                        tipo = ctl.Tag.GetType
                        If tipo.Equals(Type.GetType("System.String")) Then
                            If ctl.Tag = "Control" Then
                                If Trim(CType(ctl, CLS_Controles).Nombre) <> Trim(ControlOrigen.Nombre) Then
                                    If CType(ctl, CLS_Controles).esCampoBase = Llave Then
                                        Seleccionado = CType(ctl, CLS_Controles)
                                        Exit For
                                    End If
                                End If
                            End If
                        End If

                    Next
                Next

            End If
            ' The control that already held Llave moves to the next key in the cycle 1 to 5: "3"
            ' becomes "4" and "5" wraps to "1". The recursive call marks it and displaces any
            ' further holder of that key in the same way.
            If Not Seleccionado Is Nothing Then
                If CInt(Llave) + 1 < 6 Then
                    sLlave = (CInt(Llave) + 1).ToString
                Else
                    sLlave = "1"
                End If
                ' When the next key would be llaveOriginal, the chain has come full circle, so the
                ' last displaced control is unmarked instead. Because every next key falls in 1 to
                ' 5, this ends the recursion within five further calls when llaveOriginal is in
                ' that range.
                If sLlave <> llaveOriginal Then
                    Call RecorreCamposBase(sLlave, Seleccionado, llaveOriginal)
                Else
                    Seleccionado.DesMarcaCampoBase2()
                End If
            End If
        Catch ex As Exception
            ' A non-numeric key in CInt, or a failure in the marking calls, is reported by the
            ' call where it happens. Nothing runs after the recursive call, so the chain simply
            ' stops there.
            MessageBox.Show("Error en la función RecorreCamposBase: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Rejects a trimmed name that isReservedName reports as reserved, following the same
    ''' True-means-rejected convention as the other validators.
    ''' </summary>
    Public Function ValidaNombresReservados(ByVal sender) As Boolean
        Try
            If isReservedName(sender.Text.Trim) Then
                MessageBox.Show("Este nombre de campo es reservado. Favor de elegir otro nombre", "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                sender.Focus()
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' On an exception the name is reported as not reserved (False), so the caller proceeds
            ' as if it had passed.
            MessageBox.Show("Error en la función validaNombresReservados: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

End Class
End Namespace
