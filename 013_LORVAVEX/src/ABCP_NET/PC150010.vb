' A Windows form for maintaining permission records in dbPERMISOS, which are keyed by system
' (CVESIST) and permission number (PERMISO), for the system chosen in cmbSistema. Load binds the
' system combo and builds a SqlDataAdapter with generated commands over that system's rows,
' filling the shared DataSet. Leaving the combo refills the DataSet for the newly chosen system.
' Save and delete change rows in ds.Tables(0) and then push them to the server through da.Update;
' a newly inserted permission also gets a dbTABPERMIT row for the user found by initials. The F4
' or double-click help picks a row from the loaded table, and lContinua holds back the lookup in
' txtPermiso_LostFocus while that help runs.
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Classes

Namespace ABCP_NET
Public Class PC150010
    ''' <summary>
    ''' Shared by every handler: Load creates it, getPermisosBySistema_ swaps its select text, and
    ''' save and delete send changes through it.
    ''' </summary>
    Dim da As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    ''' <summary>
    ''' Holds the single table "PERMISOS"; handlers reach it as ds.Tables(0), so it must remain the
    ''' only table.
    ''' </summary>
    Dim ds As DataSet
    Dim rows() As DataRow

    ''' <summary>
    ''' False only while the help runs, so focus moving to the help window does not trigger the
    ''' description lookup in txtPermiso_LostFocus.
    ''' </summary>
    Dim lContinua As Boolean = True

    Private Sub PC150010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Cargar combo de sistemas
            Dim dtSistemas As DataTable
            ' The combo must be filled first because the query below reads
            ' cmbSistema.SelectedValue. If no table comes back, SelectedValue.ToString throws, the
            ' Catch shows the message and da is never created.
            dtSistemas = CLS_SISTEMA.GetAllSistemas_
            If Not dtSistemas Is Nothing Then
                cmbSistema.DataSource = dtSistemas
                cmbSistema.DisplayMember = "DESSIS99"
                cmbSistema.ValueMember = "ID"
            End If

            ' For example, a system ID of 3 gives "SELECT * FROM dbPERMISOS WHERE CVESIST=3;".
            Dim sql = "SELECT * FROM dbPERMISOS WHERE CVESIST=" & cmbSistema.SelectedValue.ToString & ";"

            da = New SqlClient.SqlDataAdapter(sql, [GLOBAL].CONFIG.CONN_STRING_PASS)
            ' The builder derives the update, delete and insert commands from the select. These
            ' only fit while later selects read the same table and columns.
            cmd = New SqlCommandBuilder(da)
            da.UpdateCommand = cmd.GetUpdateCommand
            da.DeleteCommand = cmd.GetDeleteCommand
            da.InsertCommand = cmd.GetInsertCommand

            ds = New DataSet
            da.Fill(ds, "PERMISOS")

            ' Help and delete stay off until txtPermiso gets focus or an existing permission is
            ' found.
            btnAyuda.Enabled = False
            btnBorrar.Enabled = False

        Catch ex As Exception
            MessageBox.Show("PC150010_Load: " & ex.Message)
        End Try

    End Sub

    Private Sub PC150010_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter moves focus as Tab would, which also fires the LostFocus handlers that load data.
        If e.KeyCode = Keys.Enter Then
            ProcessTabKey(True)
            Exit Sub
        End If
        Funciones.Teclas_(Me.ActiveControl, e, [GLOBAL].gUsuario)

    End Sub

    Private Sub txtPermiso_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPermiso.KeyPress
        ' Lets only digits and control keys such as Backspace through, so typed text can feed the
        ' numeric Select filter and CInt.
        If Char.IsDigit(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub

    Private Sub btnGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
        Try
            If Not validaCampos_() Then
                Exit Sub
            End If

            Dim rows() As DataRow
            ' For system 3 and permission 12, the filter reads "CVESIST=3 AND PERMISO=12". No
            ' match means insert.
            rows = ds.Tables(0).Select("CVESIST=" & cmbSistema.SelectedValue.ToString & " AND PERMISO=" & txtPermiso.Text)

            Dim row As DataRow
            Dim SQLINSERT As String = ""

            ' An existing row only gets a new DESPERMIT; its key columns stay unchanged.
            If rows.Length > 0 Then
                'Actualizar
                row = rows(0)
                row.Item("DESPERMIT") = txtDescripcion.Text
            Else
                'Insertar 

                row = ds.Tables(0).NewRow
                row.Item("CVESIST") = cmbSistema.SelectedValue
                row.Item("PERMISO") = CInt(txtPermiso.Text)
                row.Item("DESPERMIT") = txtDescripcion.Text

                ds.Tables(0).Rows.Add(row)

                ' The grant is only prepared here; it is sent after da.Update has stored the
                ' permission, so a failed permission insert leaves no grant behind.
                Dim usuario As CLS_USUARIO = CLS_USUARIO.GetUsuarioByIniciales_("LORVAVEX")
                If Not usuario Is Nothing Then
                    ' For user ID 7, system 3 and permission 12, this gives VALUES(7,3,12).
                    ' SQLINSERT stays empty when updating or when no user is found, so no grant is
                    ' sent.
                    SQLINSERT = "INSERT INTO dbTABPERMIT (CVEUSER,CVESIST,PERMISO) VALUES(" & usuario.ID.ToString & "," & row("CVESIST").ToString() & "," & row.Item("PERMISO") & ")"

                End If

            End If

            ' Sends the added or modified row. If it throws, the Catch reports the error and the
            ' pending change stays in the table.
            da.Update(ds.Tables(0))
            ds.Tables(0).AcceptChanges()

            If SQLINSERT <> "" Then
                PROCNASA.DataAccess.SqlHelper.ExecuteNonQuery(SQLINSERT, [GLOBAL].CONFIG.CONN_STRING_PASS)
            End If

            MessageBox.Show("Registro actualizado", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Information)

            txtPermiso.Text = ""
            txtDescripcion.Text = ""
            btnBorrar.Enabled = False
            btnAyuda.Enabled = False
            cmbSistema.Focus()

        Catch ex As Exception
            MessageBox.Show("btnGrabar_Click: " & ex.Message)
        End Try
    End Sub

    Private Sub cmbSistema_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSistema.LostFocus
        ' Reloads the table so that lookups, save and delete act only on the chosen system's rows.
        getPermisosBySistema_(CInt(cmbSistema.SelectedValue))

    End Sub

    Private Sub txtPermiso_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPermiso.KeyDown
        If e.KeyCode = Keys.F4 Then
            ' lContinua is lowered around the help so the LostFocus fired by the help window does
            ' not overwrite the picked description.
            lContinua = False
            ayudaPermisos_()
            lContinua = True
        End If
    End Sub

    Private Sub txtPermiso_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPermiso.DoubleClick
        lContinua = False
        ayudaPermisos_()
        lContinua = True

    End Sub

    Private Sub txtPermiso_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPermiso.GotFocus
        btnAyuda.Enabled = True
        staBar.Panels.Item(1).Text = "<F4> Ayuda de permisos"
    End Sub

    Private Sub txtPermiso_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPermiso.LostFocus
        ' When the number exists, the description is filled and delete is enabled. Help and the
        ' status text are reset either way.
        If lContinua = True Then
            If txtPermiso.Text.Trim <> "" Then
                Dim rows() As DataRow
                rows = ds.Tables(0).Select("CVESIST=" & cmbSistema.SelectedValue.ToString & " AND PERMISO=" & txtPermiso.Text)
                If rows.Length > 0 Then
                    Dim row As DataRow = rows(0)
                    txtDescripcion.Text = CStr(row.Item("DESPERMIT"))
                    btnBorrar.Enabled = True
                Else
                    txtDescripcion.Text = ""
                    btnBorrar.Enabled = False
                End If
            End If
        End If
        btnAyuda.Enabled = False
        staBar.Panels.Item(1).Text = ""
    End Sub

    Private Sub btnBorrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        Try
            If Not validaCampos_() Then
                Exit Sub
            End If

            Dim resultado As DialogResult
            resultado = MessageBox.Show("¿Desea eliminar el registro?", "Seleccione una opción", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If resultado = DialogResult.Yes Then
                Dim rows() As DataRow
                ' With no match, nothing is marked and Update is never reached.
                rows = ds.Tables(0).Select("CVESIST=" & cmbSistema.SelectedValue.ToString & " AND PERMISO=" & txtPermiso.Text)

                If rows.Length > 0 Then
                    Dim row As DataRow
                    row = rows(0)
                    ' Delete only marks the row; the server row goes on da.Update.
                    row.Delete()
                Else
                    MessageBox.Show("No existe el registro", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                da.Update(ds.Tables(0))
                ds.Tables(0).AcceptChanges()

                MessageBox.Show("Registro borrado", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtPermiso.Text = ""
                txtDescripcion.Text = ""

                cmbSistema.Focus()

            End If
        Catch ex As Exception
            ' Undoes every pending change in the table, including the row marked deleted, so a
            ' failed Update leaves the local table as it was last accepted.
            ds.Tables(0).RejectChanges()
            MessageBox.Show("btnBorrar_Click: " & ex.Message)
        End Try

    End Sub

    Private Sub btnAyuda_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAyuda.Click
        Try
            Dim row As DataRow
            ' Gives back the chosen row, or Nothing when nothing was picked, in which case the
            ' text boxes are left alone.
            row = Funciones.ayudaF4x_(ds.Tables(0), "", "Ayuda", "PERMISO", "Permiso", "DESPERMIT", "Descripcion", "", "", "", "")
            If Not row Is Nothing Then
                txtPermiso.Text = row("PERMISO").ToString.Trim
                txtDescripcion.Text = row("DESPERMIT").ToString.Trim
            End If
        Catch ex As Exception
            MessageBox.Show("btnAyuda_Click: " & ex.Message)
        End Try
    End Sub

    Private Sub btnSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Dispose(True)
    End Sub
    ''' <summary>
    ''' Shared by F4 and double-click. It does the same as btnAyuda_Click but converts with CStr and
    ''' does not trim.
    ''' </summary>
    Private Sub ayudaPermisos_()
        Try
            Dim row As DataRow
            row = Funciones.ayudaF4x_(ds.Tables(0), "", "Ayuda de permisivos", "PERMISO", "Permiso", "DESPERMIT", "Descripción", "", "", "", "")

            If Not row Is Nothing Then
                txtPermiso.Text = CStr(row.Item("PERMISO"))
                txtDescripcion.Text = CStr(row.Item("DESPERMIT"))
            End If

        Catch ex As Exception
            MessageBox.Show("ayudaPermisos_: " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Has no Return, so it yields the default 0; its only caller ignores the result.
    ''' </summary>
    Private Function getPermisosBySistema_(ByVal Id As Integer) As Integer
        Try
            ' Clear drops the rows, including any pending changes, but keeps the table, so
            ' ds.Tables(0) and the generated commands still fit after the refill.
            ds.Clear()
            Dim sql As String = "SELECT * FROM dbPERMISOS WHERE CVESIST=" & Id.ToString & ";"

            da.SelectCommand.CommandText = sql
            da.Fill(ds, "PERMISOS")

        Catch ex As Exception
            ' The message names cmbSistema_LostFocus, the only caller.
            MessageBox.Show("cmbSistema_LostFocus: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Checks only that the number is not blank; that it is numeric relies on the KeyPress filter.
    ''' </summary>
    Private Function validaCampos_() As Boolean
        If txtPermiso.Text.Trim = "" Then
            MessageBox.Show("Indique número de permisivo", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtPermiso.Focus()
            Return False
        End If
        Return True
    End Function

End Class
End Namespace
