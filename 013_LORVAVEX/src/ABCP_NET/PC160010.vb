' A form for keeping the rows of table dbCONSIS99, each a key CVESIS99 with description DESSIS99
' and path DIRTRA99. Load reads the whole table once into a DataTable through an adapter whose
' insert, update and delete commands come from a command builder. Save and Delete change that
' cached table and then push it back with the adapter. Leaving the key box looks the key up in the
' cache and fills the other boxes, and F4 or a double-click opens a lookup over the same cache.
' Every other handler uses dt and da, so they need Load to have succeeded.
Option Strict Off
Option Explicit On

Imports LORVAVEX.EVRERA
Imports System.Data
Imports System.Data.SqlClient
Imports LORVAVEX.ABCP_NET
Imports LORVAVEX.EVRERA.[GLOBAL]

Namespace ABCP_NET
Partial Public Class PC160010
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Built once in Load and reused by Save and Delete, so both send changes through the same
    ''' generated commands.
    ''' </summary>
    Dim da As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    Dim dt As DataTable
    ''' <summary>
    ''' False only while the lookup runs, so a LostFocus on the key box during that time skips
    ''' reloading the other fields.
    ''' </summary>
    Dim bContinua As Boolean = True

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub PC160010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim sql As String = "SELECT * FROM dbCONSIS99"
            da = New SqlDataAdapter(sql, CONFIG.CONN_STRING_PASS)
            ' The command builder works its commands out from the SELECT's schema, and it can only
            ' build update and delete commands if the table has a primary key or unique column.
            cmd = New SqlCommandBuilder(da)
            da.InsertCommand = cmd.GetInsertCommand
            da.DeleteCommand = cmd.GetDeleteCommand
            da.UpdateCommand = cmd.GetUpdateCommand
            dt = New DataTable
            ' Later searches run on this copy, not on the database, so rows that others add after
            ' Load are not seen until the form is reopened.
            da.Fill(dt)
            btnAyuda.Enabled = False
        Catch ex As Exception
            MessageBox.Show("PC160010_Load: " & ex.Message)
            ' The screen closes once it is shown: under Mono, a window inside the main window that
            ' closes during its Load makes Show throw.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        End Try
    End Sub

    Private Sub PC160010_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ProcessTabKey(True)
        Else
            Funciones.Teclas_(Me.ActiveControl, e, [GLOBAL].gUsuario)
        End If
    End Sub

    Private Sub btnGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGrabar.Click
        Try
            If Not validaCampos_() Then Exit Sub

            ' Apostrophes are doubled for the filter: a key A'B becomes CVESIS99='A''B'. Only the
            ' first match is used.
            Dim aRows() As DataRow = dt.Select("CVESIS99='" & txtClave.Text.Replace("'", "''") & "'")
            Dim raRow As DataRow
            ' An existing key changes only its description and path, and an unknown key adds a new
            ' row.
            If aRows.Length > 0 Then
                raRow = aRows(0)
                raRow("DESSIS99") = txtNombre.Text
                raRow("DIRTRA99") = txtRuta.Text
            Else
                raRow = dt.NewRow
                raRow.Item("CVESIS99") = txtClave.Text
                raRow.Item("DESSIS99") = txtNombre.Text
                raRow.Item("DIRTRA99") = txtRuta.Text
                dt.Rows.Add(raRow)
            End If
            ' If Update throws, the catch shows the message and the row stays pending in dt, so
            ' the next Save sends it again.
            da.Update(dt)
            dt.AcceptChanges()
            MessageBox.Show("Registro actualizado", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Information)

            txtClave.Text = ""
            txtNombre.Text = ""
            txtRuta.Text = ""
            txtClave.Focus()
        Catch ex As Exception
            MessageBox.Show("btnGrabar_Click: " & ex.Message)
        End Try
    End Sub

    Private Sub btnBorrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        Try
            ' Delete shares the check with Save, so it also refuses an empty description.
            If Not validaCampos_() Then Exit Sub

            Dim res As DialogResult = MessageBox.Show("¿Desea eliminar el registro?", "Seleccione una opción", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If res = DialogResult.Yes Then
                Dim aRows() As DataRow = dt.Select("CVESIS99='" & txtClave.Text.Replace("'", "''") & "'")
                Dim raRow As DataRow
                If aRows.Length > 0 Then
                    raRow = aRows(0)
                    ' Delete only marks the row, and the row leaves the table when Update
                    ' succeeds.
                    raRow.Delete()
                Else
                    MessageBox.Show("No existe el registro", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                da.Update(dt)
                dt.AcceptChanges()
                MessageBox.Show("Registro borrado", "Presiones el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Information)

                txtClave.Text = ""
                txtNombre.Text = ""
                txtRuta.Text = ""
                txtClave.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show("btnGrabar_Click: " & ex.Message)
        End Try
    End Sub

    Private Sub btnSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Dispose(True)
    End Sub

    Private Sub txtClave_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClave.LostFocus
        Try
            ' Skipped while the lookup window is open.
            If bContinua Then
                If txtClave.Text.Trim <> "" Then
                    Dim aRows() As DataRow = dt.Select("CVESIS99='" & txtClave.Text.Replace("'", "''") & "'")
                    If aRows.Length > 0 Then
                        Dim raRow As DataRow = aRows(0)
                        ' CStr throws on a null description, and the catch then shows the message.
                        ' A null path is shown as empty.
                        txtNombre.Text = CStr(raRow("DESSIS99"))
                        txtRuta.Text = CStr(IIf(IsDBNull(raRow("DIRTRA99")), "", raRow("DIRTRA99")))
                    Else
                        ' An unknown key clears both fields, so the next Save inserts a new row.
                        txtNombre.Text = ""
                        txtRuta.Text = ""
                    End If
                End If
                ' Undoes the F4 hint that GotFocus sets.
                btnAyuda.Enabled = False
                staBar.Panels.Item(1).Text = ""
            End If
        Catch ex As Exception
            MessageBox.Show("btnGrabar_Click: " & ex.Message)
        End Try
    End Sub

    Private Function validaCampos_() As Boolean
        ' The key is checked before the description. The path is not required.
        If txtClave.Text.Trim = "" Then
            MessageBox.Show("Especifique clave del sistema", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtClave.Focus()
            Return False
        ElseIf txtNombre.Text.Trim = "" Then
            MessageBox.Show("Especifique nombre del sistema", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtNombre.Focus()
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub txtClave_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClave.GotFocus
        btnAyuda.Enabled = True
        staBar.Panels.Item(1).Text = "<F4> Ayuda de sistemas"
    End Sub

    Private Sub txtClave_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtClave.KeyDown
        If e.KeyCode = Keys.F4 Then
            bContinua = False
            ayudaSistemas_()
            bContinua = True
        End If
    End Sub

    Private Sub txtClave_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClave.DoubleClick
        bContinua = False
        ayudaSistemas_()
        bContinua = True
    End Sub

    Private Sub ayudaSistemas_()
        Try
            ' If nothing is chosen the result is Nothing and the key is left as it was. Only the
            ' key is copied, and the other fields fill in when the key box loses focus.
            Dim raRow As DataRow = Funciones.ayudaF4x_(dt, txtClave.Text.Trim, "Ayuda de sistemas", "CVESIS99", "Clave", "DESSIS99", "Descripción", "", "", "", "")
            If Not raRow Is Nothing Then
                txtClave.Text = CStr(raRow("CVESIS99"))
            End If
        Catch ex As Exception
            MessageBox.Show("ayudaSistemas_: " & ex.Message)
        End Try
    End Sub

End Class
End Namespace
