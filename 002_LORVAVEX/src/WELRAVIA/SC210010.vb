' Maintains a list of type codes, each with a program path and an icon path. Load reads them into
' the TIPO table of one DataSet, and reads dbDBFILE01 rows into ARCHIVOS. Leaving the type box, or
' picking a row from the F4 or double-click help, copies the matching TIPO row into the boxes.
' Saving edits that row or adds a new one and writes TIPO back through da; for an existing type it
' also copies the program path into dbDBFILE01 rows keyed by that type's ID. Load must succeed
' first, because every other handler reads ds.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.[GLOBAL]

Namespace WELRAVIA
Partial Public Class SC210010
    ''' <summary>
    ''' Fills TIPO in Load and later writes it back in btnGrabar_Click, so the save depends on this
    ''' same adapter instance.
    ''' </summary>
    Dim da As CLS_DATA
    Dim daARCH As CLS_DATA
    Dim ds As DataSet
    ''' <summary>
    ''' Set to False only while the type help runs from F4 or a double click, then restored to True.
    ''' </summary>
    Dim lContinua As Boolean = True
    ''' <summary>
    ''' True until the first Activated event; after that the handler stops moving focus.
    ''' </summary>
    Dim inicio As Boolean = True

    ''' <summary>
    ''' Both queries fill the same DataSet, so TIPO and ARCHIVOS live side by side in ds. If either
    ''' fill throws, the message box reports it and ds may hold only TIPO or nothing at all.
    ''' </summary>
    Private Sub SC210010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim strSQL As String = "SELECT * FROM dbDBEXEC02"
            da = New CLS_DATA(CONFIG.CONN_STRING_SIST)
            ds = New DataSet
            da.SetDataAdapter_(strSQL)
            da.DataAdapter.Fill(ds, "TIPO")

            strSQL = "SELECT * FROM dbDBFILE01"
            daARCH = New CLS_DATA(CONFIG.CONN_STRING_SIST)
            daARCH.SetDataAdapter_(strSQL)
            daARCH.DataAdapter.Fill(ds, "ARCHIVOS")

            Me.ActiveControl = Me.txtTipo
        Catch ex As Exception
            MessageBox.Show("SC210010_Load: " & ex.Message)
        Finally
            ' Runs on success and on failure alike, so the wait cursor never sticks and the type
            ' box always ends up focused.
            Me.Cursor = Cursors.Default
            Me.txtTipo.Focus()
        End Try
    End Sub

    ''' <summary>
    ''' Escape closes the form without saving. Enter is turned into a Tab so the user can move
    ''' through the boxes with it.
    ''' </summary>
    Private Sub SC210010_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Dispose()
        ElseIf e.KeyCode = Keys.Enter Then
            Me.ProcessTabKey(True)
        Else
        End If
    End Sub

    ''' <summary>
    ''' A blank or all-space type stops the save before any database work.
    ''' </summary>
    Private Sub btnGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
        If Me.txtTipo.Text.Trim().Length = 0 Then
            MessageBox.Show("Debe especificar el tipo", "Aviso")
            Me.txtTipo.Focus()
            Exit Sub
        End If

        ' The box forces upper case, so codes are matched and stored in capitals. The filter uses
        ' the trimmed text. "BOOK " matches a stored "BOOK", so it takes the edit path.
        Try
            ' Single quotes are doubled for the DataTable filter. For example, a typed A'B becomes
            ' TIPO02='A''B'.
            Dim rowList() As DataRow = ds.Tables("TIPO").Select("TIPO02='" & Me.txtTipo.Text.Trim().Replace("'", "''") & "'")
            Dim row As DataRow
            Dim mnuName As String
            Dim rows As Integer

            Dim idARC As Integer = 0

            If rowList.Length > 0 Then
                row = rowList(0)

                ' Writing the trimmed text back means a row found through "BOOK " is stored as
                ' "BOOK".
                row("TIPO02") = Me.txtTipo.Text.Trim()
                ' RUTA02 keeps the box text untrimmed, while ARCHIVO01 below gets the trimmed
                ' text.
                row("RUTA02") = Me.txtPrograma.Text

                row("ICON02") = Me.txtIcono.Text

                ' idARC is set only on this edit path, so it stays 0 for a new type.
                idARC = CInt(row("ID"))

            Else
                row = ds.Tables("TIPO").NewRow
                row("TIPO02") = Me.txtTipo.Text.Trim()
                row("RUTA02") = Me.txtPrograma.Text

                row("ICON02") = Me.txtIcono.Text

                ' The new row's ID is read back by reloading TIPO after the save.
                ds.Tables("TIPO").Rows.Add(row)
            End If

            ' If this throws, the catch shows the message, the boxes are not cleared, and the
            ' pending row changes stay in ds.
            da.DataAdapter.Update(ds.Tables("TIPO"))
            ' Only an insert refills TIPO. An edit already has its ID, so the cached table is left
            ' as it is.
            If rowList.Length = 0 Then
                ds.Tables("TIPO").Clear()
                da.DataAdapter.Fill(ds, "TIPO")
            End If

            ' Because idARC is 0 for a new type, saving a new type never touches dbDBFILE01.
            If idARC > 0 Then
                ' Every branch, Case Else included, builds and runs the same UPDATE, so the type
                ' code does not change the statement.
                Select Case Me.txtTipo.Text.Trim()
                    Case "BOOK"
                        ' Example: idARC 7 and a program box of "C:\App's\a.exe " give
                        ' ARCHIVO01='C:\App''s\a.exe' WHERE TIPO01=7.
                        mnuName = "UPDATE dbDBFILE01 SET ARCHIVO01='" & Me.txtPrograma.Text.Trim().Replace("'", "''") & "'" _
                                & " WHERE TIPO01=" & idARC
                        rows = SqlHelper.ExecuteNonQuery(mnuName, CONFIG.CONN_STRING_SIST)

                    Case "REPORTE"
                        mnuName = "UPDATE dbDBFILE01 SET ARCHIVO01='" & Me.txtPrograma.Text.Trim().Replace("'", "''") & "'" _
                                & " WHERE TIPO01=" & idARC
                        rows = SqlHelper.ExecuteNonQuery(mnuName, CONFIG.CONN_STRING_SIST)

                    Case "ERPT"
                        mnuName = "UPDATE dbDBFILE01 SET ARCHIVO01='" & Me.txtPrograma.Text.Trim().Replace("'", "''") & "'" _
                                & " WHERE TIPO01=" & idARC
                        rows = SqlHelper.ExecuteNonQuery(mnuName, CONFIG.CONN_STRING_SIST)

                    Case "VISTA"
                        mnuName = "UPDATE dbDBFILE01 SET ARCHIVO01='" & Me.txtPrograma.Text.Trim().Replace("'", "''") & "'" _
                                & " WHERE TIPO01=" & idARC
                        rows = SqlHelper.ExecuteNonQuery(mnuName, CONFIG.CONN_STRING_SIST)

                    Case "TABLERO"
                        mnuName = "UPDATE dbDBFILE01 SET ARCHIVO01='" & Me.txtPrograma.Text.Trim().Replace("'", "''") & "'" _
                                & " WHERE TIPO01=" & idARC
                        rows = SqlHelper.ExecuteNonQuery(mnuName, CONFIG.CONN_STRING_SIST)

                    Case "IMPORTAR"
                        mnuName = "UPDATE dbDBFILE01 SET ARCHIVO01='" & Me.txtPrograma.Text.Trim().Replace("'", "''") & "'" _
                                & " WHERE TIPO01=" & idARC
                        rows = SqlHelper.ExecuteNonQuery(mnuName, CONFIG.CONN_STRING_SIST)

                    Case "TABLA"
                        mnuName = "UPDATE dbDBFILE01 SET ARCHIVO01='" & Me.txtPrograma.Text.Trim().Replace("'", "''") & "'" _
                                & " WHERE TIPO01=" & idARC
                        rows = SqlHelper.ExecuteNonQuery(mnuName, CONFIG.CONN_STRING_SIST)

                    Case "LISTA"
                        mnuName = "UPDATE dbDBFILE01 SET ARCHIVO01='" & Me.txtPrograma.Text.Trim().Replace("'", "''") & "'" _
                                & " WHERE TIPO01=" & idARC
                        rows = SqlHelper.ExecuteNonQuery(mnuName, CONFIG.CONN_STRING_SIST)

                    Case "REF_WS"
                        mnuName = "UPDATE dbDBFILE01 SET ARCHIVO01='" & Me.txtPrograma.Text.Trim().Replace("'", "''") & "'" _
                                & " WHERE TIPO01=" & idARC
                        rows = SqlHelper.ExecuteNonQuery(mnuName, CONFIG.CONN_STRING_SIST)

                    Case "MOD_WS"
                        mnuName = "UPDATE dbDBFILE01 SET ARCHIVO01='" & Me.txtPrograma.Text.Trim().Replace("'", "''") & "'" _
                                & " WHERE TIPO01=" & idARC
                        rows = SqlHelper.ExecuteNonQuery(mnuName, CONFIG.CONN_STRING_SIST)

                    Case "TAB_EX"
                        mnuName = "UPDATE dbDBFILE01 SET ARCHIVO01='" & Me.txtPrograma.Text.Trim().Replace("'", "''") & "'" _
                                & " WHERE TIPO01=" & idARC
                        rows = SqlHelper.ExecuteNonQuery(mnuName, CONFIG.CONN_STRING_SIST)

                    Case "CALCS"
                        mnuName = "UPDATE dbDBFILE01 SET ARCHIVO01='" & Me.txtPrograma.Text.Trim().Replace("'", "''") & "'" _
                                & " WHERE TIPO01=" & idARC
                        rows = SqlHelper.ExecuteNonQuery(mnuName, CONFIG.CONN_STRING_SIST)

                    Case "DELREC"
                        mnuName = "UPDATE dbDBFILE01 SET ARCHIVO01='" & Me.txtPrograma.Text.Trim().Replace("'", "''") & "'" _
                                & " WHERE TIPO01=" & idARC
                        rows = SqlHelper.ExecuteNonQuery(mnuName, CONFIG.CONN_STRING_SIST)

                    Case "ACT_BV"
                        mnuName = "UPDATE dbDBFILE01 SET ARCHIVO01='" & Me.txtPrograma.Text.Trim().Replace("'", "''") & "'" _
                                & " WHERE TIPO01=" & idARC
                        rows = SqlHelper.ExecuteNonQuery(mnuName, CONFIG.CONN_STRING_SIST)

                    Case Else
                        mnuName = "UPDATE dbDBFILE01 SET ARCHIVO01='" & Me.txtPrograma.Text.Trim().Replace("'", "''") & "'" _
                                & " WHERE TIPO01=" & idARC
                        rows = SqlHelper.ExecuteNonQuery(mnuName, CONFIG.CONN_STRING_SIST)

                End Select
            End If

            MessageBox.Show("Información actualizada", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' The boxes are cleared only after a successful save, so the next entry starts empty.
            Me.txtTipo.Text = ""
            Me.txtPrograma.Text = ""
            Me.txtExtencion.Text = ""
            Me.txtIcono.Text = ""
            Me.txtTipo.Focus()

        Catch ex As Exception
            MessageBox.Show("btnGrabar_Click: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A trimmed type found in TIPO replaces all three boxes. An unknown type leaves them as typed.
    ''' Any error here is swallowed silently.
    ''' </summary>
    Private Sub txtTipo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTipo.Leave
        Try
            Dim row As DataRow
            Dim rowList() As DataRow = ds.Tables("TIPO").Select("TIPO02='" & Me.txtTipo.Text.Trim().Replace("'", "''") & "'")

            If rowList.Length > 0 Then
                row = rowList(0)

                Me.txtTipo.Text = CStr(row("TIPO02"))
                ' A null RUTA02 or ICON02 loads as an empty box.
                Me.txtPrograma.Text = row("RUTA02").ToString()

                ' The extension box is never saved and is not loaded from TIPO, so it is emptied
                ' whenever a known type loads.
                Me.txtExtencion.Text = ""

                Me.txtIcono.Text = row("ICON02").ToString()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' F4 fills the program box from a file dialog. Cancelling the dialog keeps the old text.
    ''' </summary>
    Private Sub txtPrograma_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPrograma.KeyDown
        If e.KeyCode = Keys.F4 Then
            ' ofdFile serves both the program box and the icon box, so the filter is reset before
            ' each use.
            Me.ofdFile.Filter = "Todos los archivos (*.*)|*.*"
            If Me.ofdFile.ShowDialog() = DialogResult.OK Then
                Me.txtPrograma.Text = ofdFile.FileName
            End If
        End If
    End Sub

    Private Sub txtIcono_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIcono.KeyDown
        If e.KeyCode = Keys.F4 Then
            Me.ofdFile.Filter = "Archivos imagen (*.gif)|*.gif"
            If Me.ofdFile.ShowDialog() = DialogResult.OK Then
                Me.txtIcono.Text = ofdFile.FileName
            End If
        End If
    End Sub

    ''' <summary>
    ''' F4 opens the type lookup. lContinua stays False for the length of that call.
    ''' </summary>
    Private Sub txtTipo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTipo.KeyDown
        If e.KeyCode = Keys.F4 Then
            lContinua = False
            Me.ayudaTipos_()
            lContinua = True

            Exit Sub
        End If
    End Sub

    Private Sub txtTipo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTipo.GotFocus
        ' Panel 1 holds the F4 hint while a box has focus, and each box's LostFocus clears it.
        Me.staBar.Panels(1).Text = "<F4> Ayuda de Tipos"
    End Sub

    Private Sub txtTipo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTipo.LostFocus
        Me.staBar.Panels(1).Text = ""
    End Sub

    Private Sub txtPrograma_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrograma.GotFocus
        Me.staBar.Panels(1).Text = "<F4> Ayuda de Programas"
    End Sub

    Private Sub txtPrograma_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrograma.LostFocus
        Me.staBar.Panels(1).Text = ""
    End Sub

    ''' <summary>
    ''' Shows the help grid over TIPO, with TIPO02 and RUTA02 as the Tipo and Ruta columns. The
    ''' remaining column slots are passed empty.
    ''' </summary>
    Private Sub ayudaTipos_()
        Try
            Dim row As DataRow
            row = Funciones.ayudaF4x_(Me.ds.Tables("TIPO"), _
                                Me.txtTipo.Text, _
                                "Ayuda tipos", _
                                "TIPO02", "Tipo", _
                                "RUTA02", "Ruta", _
                                "", "", "", "")
            ' Nothing means the user made no choice, and then the boxes stay unchanged.
            If Not row Is Nothing Then
                Me.txtTipo.Text = CStr(row("TIPO02"))
                ' CStr throws on a null RUTA02. The catch then shows the error after txtTipo has
                ' already been changed.
                Me.txtPrograma.Text = CStr(row("RUTA02"))
                ' The icon box is overwritten only by a stored icon that is not null and not
                ' blank, so an icon already typed survives otherwise.
                If Not IsDBNull(row("ICON02")) Then
                    If Trim(CStr(row("ICON02"))) <> "" Then
                        Me.txtIcono.Text = CStr(row("ICON02"))
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("ayudaTipos_: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A double click runs the same type lookup as F4.
    ''' </summary>
    Private Sub txtTipo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTipo.DoubleClick
        lContinua = False
        Me.ayudaTipos_()
        lContinua = True
    End Sub

    ''' <summary>
    ''' Closes the form without saving, just like Escape.
    ''' </summary>
    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Same file pick as F4 in the program box.
    ''' </summary>
    Private Sub txtPrograma_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrograma.DoubleClick
        Me.ofdFile.Filter = "Todos los archivos (*.*)|*.*"
        If Me.ofdFile.ShowDialog() = DialogResult.OK Then
            Me.txtPrograma.Text = ofdFile.FileName
        End If
    End Sub

    Private Sub txtIcono_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIcono.GotFocus
        Me.staBar.Panels(1).Text = "<F4> Ayuda de Iconos"
    End Sub

    Private Sub txtIcono_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIcono.LostFocus
        Me.staBar.Panels(1).Text = ""
    End Sub

    ''' <summary>
    ''' Same .gif pick as F4 in the icon box.
    ''' </summary>
    Private Sub txtIcono_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIcono.DoubleClick
        Me.ofdFile.Filter = "Archivos imagen (*.gif)|*.gif"
        If Me.ofdFile.ShowDialog() = DialogResult.OK Then
            Me.txtIcono.Text = ofdFile.FileName
        End If
    End Sub

    ''' <summary>
    ''' Activated fires whenever the form regains focus. Flipping inicio makes the focus move happen
    ''' only the first time.
    ''' </summary>
    Private Sub SC210010_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If (inicio) Then
            inicio = Not inicio
            Me.Focus()
            Me.txtTipo.Focus()
        End If
    End Sub
End Class
End Namespace
