' Shows the users who hold one position, with their groups, in a read-only grid. The caller sets
' PosId, PosName and PosDesc before the form loads. Load puts the name and description in the
' labels, then populateDG queries users joined to their groups for that position and copies
' trimmed fields into a five-column table bound to the grid. Double-clicking a row opens a detail
' dialog for that row's initials. Errors are shown in message boxes and not passed to the caller.
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL

Namespace ABCP_NET
Public Class PC190010
    Inherits System.Windows.Forms.Form

    Public PosId As String
    Public PosName As String
    Public PosDesc As String


#Region " Windows Form Designer generated code "

    Public Sub New()
        InitializeComponent()
    End Sub

#End Region

#Region " Business Logic "

#Region " Procedures "
    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Dispose()
    End Sub
    Private Sub PC190010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Me.lblName.Text = Me.PosName
            Me.lblDescription.Text = Me.PosDesc

            Application.DoEvents()
            ' The DoEvents calls around each cursor change let the wait cursor paint before the
            ' query blocks the UI thread, and let the default cursor paint after it.
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            'obtiene los datos
            Me.populateDG(Me.PosId)

            'Activa el cursor del mouse
            Application.DoEvents()
            Me.Cursor = Cursors.Default
            Application.DoEvents()

            Me.sbpMensaje.Text = "Presione Doble-Click en el extremo izquierdo del usuario " + _
                            "para ver su detalle"

        Catch ex As Exception
            MessageBox.Show(String.Format("Error en PC190010_Load: {0}", ex.Message))
        End Try
    End Sub
    Private Sub populateDG(ByVal positionId As String)
        'Lista de usuarios a los que se les ha asignado el puesto
        'seleccionado
        Dim dt As New DataTable
        Dim dc As New DataColumn
        Dim dr As DataRow
        Dim dtUserProyect As New DataTable
        Dim i As Integer
        Dim sqlQuery As String

        ' The connection string comes from CONFIG.PassConnectionString, so this grid reads
        ' whatever database that setting names.
        Dim clsData As New CLS_DATA(CONFIG.PassConnectionString)

        dc.ColumnName = "Iniciales" : dc.Caption = "Iniciales"
        dt.Columns.Add(dc)

        dc = New DataColumn
        dc.ColumnName = "Nombre" : dc.Caption = "Nombre"
        dt.Columns.Add(dc)

        dc = New DataColumn
        dc.ColumnName = "Correo" : dc.Caption = "Correo"
        dt.Columns.Add(dc)

        dc = New DataColumn
        dc.ColumnName = "Login" : dc.Caption = "Login"
        dt.Columns.Add(dc)

        dc = New DataColumn
        dc.ColumnName = "Grupo" : dc.Caption = "Grupo"
        dt.Columns.Add(dc)

        Try

            ' The join yields one row per user and group pair, so a user in three groups appears
            ' three times, sorted by INICPW.
            sqlQuery = "select a.*,c.GROUP_DESCRIPTION from dbTabPass a, " + _
                       "dbREL_GROUP_USER b, dbGroups c where a.id=b.user_id " + _
                       "and b.group_id=c.id and a.puesto=@puesto" + _
                       " order by a.INICPW;"

            clsData.SetDataAdapter_(sqlQuery)

            ' The parameter is created from the adapter's own select command so its type matches
            ' that command's provider; the value is never spliced into the SQL text.
            Dim prmPuesto As System.Data.Common.DbParameter = clsData.DataAdapter.SelectCommand.CreateParameter()
            prmPuesto.ParameterName = "@puesto"
            prmPuesto.Value = positionId
            clsData.DataAdapter.SelectCommand.Parameters.Add(prmPuesto)

            clsData.DataAdapter.Fill(dtUserProyect)

            ' The loop is one-based and reads row i - 1, so 4 result rows are read at indexes 0 to
            ' 3. An empty result binds an empty table, which the double-click handler checks for.
            For i = 1 To dtUserProyect.Rows.Count

                dr = dt.NewRow

                dr.Item("Iniciales") = dtUserProyect.Rows.Item(i - 1).Item("INICPW").ToString.Trim
                dr.Item("Nombre") = dtUserProyect.Rows.Item(i - 1).Item("NOMBREPW").ToString.Trim
                dr.Item("Correo") = dtUserProyect.Rows.Item(i - 1).Item("EMAIL").ToString.Trim
                dr.Item("Login") = dtUserProyect.Rows.Item(i - 1).Item("LOGIN").ToString.Trim
                dr.Item("Grupo") = dtUserProyect.Rows.Item(i - 1).Item("GROUP_DESCRIPTION").ToString.Trim
                dt.Rows.Add(dr)
            Next

            Me.DataGrid1.DataSource = dt

            ' These flags turn off adding, editing and deleting rows through the table's default
            ' view.
            dt.DefaultView.AllowDelete = False
            dt.DefaultView.AllowNew = False
            dt.DefaultView.AllowEdit = False

        Catch ex As Exception
            MessageBox.Show("Error en populateGrid: " & ex.Message)

        End Try

    End Sub
    Private Sub DataGrid1_Navigate(ByVal sender As System.Object, ByVal ne As System.Windows.Forms.NavigateEventArgs) Handles DataGrid1.Navigate
    End Sub
    Private Sub DataGrid1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGrid1.DoubleClick

        '---Get a handle of the datatable contained in the datagrid.
        Dim dt As DataTable = DataGrid1.DataSource

        '---If the DataGrid has no rows, return.
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Exit Sub

        '---Handle a double-click operation.
        Dim frmLocal As MINETRA.WinForms.ABCP.Forms.xPWC100011 = Nothing

        Try

            frmLocal = New MINETRA.WinForms.ABCP.Forms.xPWC100011
            ' Column 0 holds Iniciales because it was the first column added in populateDG, so the
            ' column order there must not change.
            frmLocal.UserInitialsParm = DataGrid1.Item(DataGrid1.CurrentRowIndex, 0).ToString.Trim
            frmLocal.ShowDialog()

        Catch ex As Exception
            MessageBox.Show("Error en DataGrid1_DoucleClick: " & ex.Message, "Aviso")

        Finally
            ' The dialog is disposed here because a form shown with ShowDialog is not disposed
            ' when it closes.
            frmLocal.Dispose()

        End Try

    End Sub
#End Region

#End Region

End Class
End Namespace
