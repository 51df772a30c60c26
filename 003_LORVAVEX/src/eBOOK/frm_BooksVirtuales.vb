Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Namespace eBOOK
''' <summary>
''' Creates a virtual book over a table of a SQL Server database: the table's columns become the
''' book's fields (included or not, key or not) and CLS_BookVirtual saves the configuration.
''' </summary>
Public Class frm_BooksVirtuales

    Private m_Columns As DataTable

    Private Function ConnectionString() As String
        Return New SqlConnectionStringBuilder With {.DataSource = txtServidor.Text.Trim, .InitialCatalog = txtBase.Text.Trim, .UserID = txtUsuario.Text.Trim, .Password = txtPassword.Text}.ConnectionString
    End Function

    Private Sub btnConectar_Click(sender As Object, e As EventArgs) Handles btnConectar.Click
        Try
            cboTabla.Items.Clear()
            Using cn As New SqlConnection(ConnectionString())
                cn.Open()
                Using cmd As New SqlCommand("SELECT TABLE_SCHEMA + '.' + TABLE_NAME FROM INFORMATION_SCHEMA.TABLES ORDER BY 1", cn)
                    Using dr = cmd.ExecuteReader()
                        While dr.Read()
                            cboTabla.Items.Add(dr.GetString(0))
                        End While
                    End Using
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show("frm_BooksVirtuales.btnConectar_Click: " & ex.Message)
        End Try
    End Sub

    Private Sub cboTabla_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTabla.SelectedIndexChanged
        Dim parts() As String = cboTabla.Text.Split("."c)
        Try
            m_Columns = New DataTable("Columns")
            m_Columns.Columns.Add("Columna", GetType(String))
            m_Columns.Columns.Add("Incluir", GetType(Boolean))
            m_Columns.Columns.Add("Llave", GetType(Boolean))
            m_Columns.Columns.Add("Tipo", GetType(String))
            Using cn As New SqlConnection(ConnectionString())
                cn.Open()
                Using cmd As New SqlCommand("SELECT COLUMN_NAME, DATA_TYPE FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_SCHEMA = @schema AND TABLE_NAME = @table ORDER BY ORDINAL_POSITION", cn)
                    cmd.Parameters.AddWithValue("@schema", parts(0))
                    cmd.Parameters.AddWithValue("@table", parts(1))
                    Using dr = cmd.ExecuteReader()
                        While dr.Read()
                            m_Columns.Rows.Add(dr.GetString(0), True, False, FieldTypeOf(dr.GetString(1)).ToString)
                        End While
                    End Using
                End Using
            End Using
            dgvColumnas.DataSource = m_Columns
            dgvColumnas.Columns("Columna").ReadOnly = True
            If txtNombre.Text.Trim = "" Then txtNombre.Text = parts(1)
        Catch ex As Exception
            MessageBox.Show("frm_BooksVirtuales.cboTabla_SelectedIndexChanged: " & ex.Message)
        End Try
    End Sub

    Private Shared Function FieldTypeOf(ByVal DataType As String) As CLS_Template_Fields.eFieldTypes
        Select Case DataType.ToLower
            Case "date", "datetime", "datetime2", "smalldatetime", "datetimeoffset"
                Return CLS_Template_Fields.eFieldTypes.Fecha
            Case "int", "smallint", "tinyint", "bigint", "decimal", "numeric", "float", "real", "money", "smallmoney"
                Return CLS_Template_Fields.eFieldTypes.Numero
            Case Else
                Return CLS_Template_Fields.eFieldTypes.Texto
        End Select
    End Function

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        If m_Columns Is Nothing OrElse txtNombre.Text.Trim = "" Then
            MessageBox.Show("Seleccione la conexión, la tabla y el nombre del book.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        Dim parts() As String = cboTabla.Text.Split("."c)
        Try
            Dim virtualBook As New CLS_BookVirtual With {.BookName = txtNombre.Text.Trim, .Server = txtServidor.Text.Trim, .Database = txtBase.Text.Trim,
                .UserName = txtUsuario.Text.Trim, .Password = txtPassword.Text, .TableSchema = parts(0), .TableName = parts(1)}
            For Each row As DataRow In m_Columns.Rows
                virtualBook.FieldConfigurations.Add(New CLS_VirtualBookField With {
                    .ColumnName = CStr(row("Columna")), .OriginalColumn = CStr(row("Columna")),
                    .IncludeColumn = CBool(row("Incluir")), .IsKeyColumn = CStr(CBool(row("Llave"))),
                    .ColumnType = CType([Enum].Parse(GetType(CLS_Template_Fields.eFieldTypes), CStr(row("Tipo"))), CLS_Template_Fields.eFieldTypes)})
            Next
            If virtualBook.Save() > 0 Then
                MessageBox.Show("Book virtual creado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                DialogResult = DialogResult.OK
            End If
        Catch ex As Exception
            MessageBox.Show("frm_BooksVirtuales.btnGuardar_Click: " & ex.Message)
        End Try
    End Sub

End Class
End Namespace
