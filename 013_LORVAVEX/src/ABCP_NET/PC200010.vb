' Shows, read-only, the users who belong to one group. The caller sets GroupId, GroupName and
' GroupDesc before the form loads. On load, the name and description go to the labels, and
' populateDG queries the group's users with their position description. It copies five trimmed
' columns into a new DataTable bound to DataGrid1. Double-clicking a row opens a detail dialog for
' that row's initials.
Imports LORVAVEX.EVRERA.DataAccess
Namespace ABCP_NET
Public Class PC200010
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region
    ''' <summary>
    ''' GroupId must parse as a Long. An empty or non-numeric value makes populateDG show an error
    ''' and leaves the grid unbound.
    ''' </summary>
    Public GroupId As String
    Public GroupName As String
    Public GroupDesc As String

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Dispose()
    End Sub

    Private Sub PC200010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            lblName.Text = GroupName
            lblDescription.Text = GroupDesc

            ' Each DoEvents lets pending paint messages run, so the labels and the wait cursor
            ' appear before the query blocks the UI thread.
            Application.DoEvents()
            Me.Cursor = Cursors.WaitCursor

            Application.DoEvents()
            populateDG(GroupId)

            Application.DoEvents()
            Me.Cursor = Cursors.Default
            Application.DoEvents()
            sbpMensaje.Text = "Presione Doble-Click en el extremo izquierdo del usuario para ver su detalle"
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en PC200010_Load: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Builds a five-column table whose column order matters: the double-click handler reads column
    ''' 0 as the initials.
    ''' </summary>
    Private Sub populateDG(ByVal GroupId As String)
        Dim dtTable As New DataTable
        Dim dcColumn As New DataColumn
        Dim drRow As DataRow
        Dim dtReporte As New DataTable
        Dim i As Integer, strSelect As String
        Dim DBA As New CLS_DATA(PROCNASA.[GLOBAL].CONFIG.PassConnectionString)
        dcColumn.ColumnName = "Iniciales"
        dcColumn.Caption = "Iniciales"
        dtTable.Columns.Add(dcColumn)

        dcColumn = New DataColumn
        dcColumn.ColumnName = "Nombre"
        dcColumn.Caption = "Nombre"
        dtTable.Columns.Add(dcColumn)

        dcColumn = New DataColumn
        dcColumn.ColumnName = "Correo"
        dcColumn.Caption = "Correo"
        dtTable.Columns.Add(dcColumn)

        dcColumn = New DataColumn
        dcColumn.ColumnName = "Login"
        dcColumn.Caption = "Login"
        dtTable.Columns.Add(dcColumn)

        dcColumn = New DataColumn
        dcColumn.ColumnName = "Puesto"
        dcColumn.Caption = "Puesto"
        dtTable.Columns.Add(dcColumn)

        Try
            ' The id is parsed and rebuilt as text, so only a plain number is concatenated into
            ' the SQL. For example, " 42" becomes "42".
            strSelect = "select a.*,c.DESPUESS from dbTabPass a, dbREL_GROUP_USER b, dbTABPUESS c where a.id=b.user_id " & _
                " and a.puesto=c.id and b.GROUP_ID=" & Long.Parse(GroupId).ToString() & " order by a.INICPW;"

            DBA.SetDataAdapter_(strSelect)
            DBA.DataAdapter.Fill(dtReporte)
            ' The loop is 1-based, so each row is read at i - 1. With zero rows, an empty table is
            ' still bound.
            For i = 1 To dtReporte.Rows.Count
                drRow = dtTable.NewRow()
                drRow("Iniciales") = dtReporte.Rows(i - 1).Item("INICPW").ToString.Trim()
                drRow("Nombre") = dtReporte.Rows(i - 1).Item("NOMBREPW").ToString.Trim()
                drRow("Correo") = dtReporte.Rows(i - 1).Item("EMAIL").ToString.Trim()
                drRow("Login") = dtReporte.Rows(i - 1).Item("LOGIN").ToString.Trim()
                drRow("Puesto") = dtReporte.Rows(i - 1).Item("DESPUESS").ToString.Trim()
                dtTable.Rows.Add(drRow)
            Next
            DataGrid1.DataSource = dtTable
            ' Turning off delete, new and edit on the default view makes the bound grid read-only.
            dtTable.DefaultView.AllowDelete = False
            dtTable.DefaultView.AllowNew = False
            dtTable.DefaultView.AllowEdit = False
        Catch ex As Exception
            MessageBox.Show("Error en populateGrid: " & ex.Message)
        End Try
    End Sub

    Private Sub DataGrid1_Navigate(ByVal sender As Object, ByVal ne As System.Windows.Forms.NavigateEventArgs) Handles DataGrid1.Navigate

    End Sub

    Private Sub DataGrid1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.DoubleClick
        Dim frmUsersDetail As MINETRA.WinForms.ABCP.Forms.xPWC100011 = Nothing
        Dim dtDataSource As DataTable = DataGrid1.DataSource
        ' This exits when nothing is bound, for example after the query failed, or when the group
        ' has no users.
        If dtDataSource Is Nothing OrElse dtDataSource.Rows.Count = 0 Then Exit Sub
        Try
            frmUsersDetail = New MINETRA.WinForms.ABCP.Forms.xPWC100011
            frmUsersDetail.UserInitialsParm = DataGrid1(DataGrid1.CurrentRowIndex, 0).ToString.Trim
            frmUsersDetail.ShowDialog()
        Catch ex As Exception
            MessageBox.Show("Error en DataGrid1_DoucleClick: " & ex.Message, "Aviso")
        Finally
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            frmUsersDetail.Dispose()
        End Try
    End Sub
End Class
End Namespace
