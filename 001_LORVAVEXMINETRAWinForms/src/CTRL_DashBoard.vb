Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.EVRERA.[GLOBAL]

''' <summary>
''' Shows a control dashboard (CLS_DashBoard) in a grid: its initial presentation, and on a double
''' click the drill-down of the row (CLS_DashBoard.GetDrillDownTable), level by level, back to the
''' principal view with NavigateBack and ReloadPrincipalDashBoard. At full depth the drill-down
''' gives a document of the details book, which opens in its capture screen.
''' </summary>
Public Class CTRL_DashBoard

    Private m_DashBoard As CLS_DashBoard
    Private m_DashBoardId As Integer
    ''' <summary>
    ''' The levels shown, the principal presentation first; the grid shows the last one.
    ''' </summary>
    Private m_Levels As New Stack(Of DataTable)

    ''' <summary>
    ''' Raised with the row's description each time a row is drilled into.
    ''' </summary>
    Public Event DrillDown(ByVal sender As Object, ByVal e As eBook.DashBoardDrillDownEventArgs)

    Public Property DashBoard As CLS_DashBoard
        Get
            Return m_DashBoard
        End Get
        Set(ByVal value As CLS_DashBoard)
            m_DashBoard = value
            lblDashBoardInfo.Text = If(value Is Nothing, "", If(String.IsNullOrWhiteSpace(value.Prompt), value.Name, value.Prompt).Trim())
        End Set
    End Property

    ''' <summary>
    ''' Builds the dashboard when none is assigned yet and the id is positive.
    ''' </summary>
    Public Property DashBoardId As Integer
        Get
            Return m_DashBoardId
        End Get
        Set(ByVal value As Integer)
            m_DashBoardId = value
            If DashBoard Is Nothing AndAlso value > 0 Then DashBoard = New CLS_DashBoard(value)
        End Set
    End Property

    ''' <summary>
    ''' The host's status label, where the control reports what it is doing.
    ''' </summary>
    Public Property StabarInfo As ToolStripStatusLabel

    Public Property ShowToolbar As Boolean
        Get
            Return tsDashBoard.Visible
        End Get
        Set(ByVal value As Boolean)
            tsDashBoard.Visible = value
        End Set
    End Property

    Public Property ShowBackHomeButton As Boolean
        Get
            Return tsbBackHome.Visible
        End Get
        Set(ByVal value As Boolean)
            tsbBackHome.Visible = value
        End Set
    End Property

    Public Property ShowNavigateBackButton As Boolean
        Get
            Return tsbNavigateBack.Visible
        End Get
        Set(ByVal value As Boolean)
            tsbNavigateBack.Visible = value
        End Set
    End Property

    Public Property ShowRefreshButton As Boolean
        Get
            Return tsbRefresh.Visible
        End Get
        Set(ByVal value As Boolean)
            tsbRefresh.Visible = value
        End Set
    End Property

    Public Property ShowModifyTablesButton As Boolean
        Get
            Return tsbModifyTables.Visible
        End Get
        Set(ByVal value As Boolean)
            tsbModifyTables.Visible = value
        End Set
    End Property

    Public Property ShowFormattedExcelButton As Boolean
        Get
            Return tsbFormattedExcel.Visible
        End Get
        Set(ByVal value As Boolean)
            tsbFormattedExcel.Visible = value
        End Set
    End Property

    Public Property ShowOptionsMenuStrip As Boolean
        Get
            Return msOptions.Visible
        End Get
        Set(ByVal value As Boolean)
            msOptions.Visible = value
        End Set
    End Property

    Public Property ShowDashBoardInfoPanel As Boolean
        Get
            Return pnlDashBoardInfo.Visible
        End Get
        Set(ByVal value As Boolean)
            pnlDashBoardInfo.Visible = value
        End Set
    End Property

    Public Property ShowDrillDownInfoLabel As Boolean
        Get
            Return lblDrillDownInfo.Visible
        End Get
        Set(ByVal value As Boolean)
            lblDrillDownInfo.Visible = value
        End Set
    End Property

#Region " Presentation "

    ''' <summary>
    ''' Computes the initial presentation of the dashboard and shows it as the only level.
    ''' </summary>
    Public Sub PopulatePrincipalDashBoard()
        SetMessage("Calculando el tablero de control...")
        m_Levels.Clear()
        Dim Presentation As DataTable = DashBoard.GetInitialPresentation()
        If Presentation IsNot Nothing Then m_Levels.Push(Presentation)
        ShowLevel()
        SetMessage("")
    End Sub

    ''' <summary>
    ''' Back to the principal presentation, dropping every drill-down level.
    ''' </summary>
    Public Sub ReloadPrincipalDashBoard()
        While m_Levels.Count > 1
            m_Levels.Pop()
        End While
        ShowLevel()
    End Sub

    ''' <summary>
    ''' Back one drill-down level; the principal presentation stays.
    ''' </summary>
    Public Sub NavigateBack()
        If m_Levels.Count > 1 Then m_Levels.Pop()
        ShowLevel()
    End Sub

    ''' <summary>
    ''' Rebuilds the dashboard's workspace (asking its filters) and computes the presentation again.
    ''' </summary>
    Public Sub RefreshWorkSpace()
        If Welravia.CLS_EXEC_MENU_OPTIONS.performRefreshWS(DashBoard.WorkSpaceId) = 0 Then PopulatePrincipalDashBoard()
    End Sub

    ''' <summary>
    ''' Lets the user change the books of the dashboard's workspace, then computes it again.
    ''' </summary>
    Public Sub ModifyTables(ByVal arg1 As String, ByVal arg2 As String)
        If Welravia.CLS_EXEC_MENU_OPTIONS.performModifyWS(DashBoard.WorkSpaceId, "", arg1, arg2) = 0 Then PopulatePrincipalDashBoard()
    End Sub

    ''' <summary>
    ''' Writes the principal presentation to the dashboard's Excel file (ExcelPath), which the
    ''' formatted Excel template reads.
    ''' </summary>
    Public Sub SavePrincipalToExcel()
        If m_Levels.Count > 0 Then CLS_DashBoard.ExportDashBoardPresentation2Excel(m_Levels.Last(), DashBoard.ExcelPath)
    End Sub

    ''' <summary>
    ''' Opens the dashboard's formatted Excel template.
    ''' </summary>
    Public Sub ShowFormattedExcelFile()
        Dim FileName As String = DashBoard.DownloadFormattedExcelFile()
        If Not String.IsNullOrEmpty(FileName) Then Process.Start(FileName)
    End Sub

    ''' <summary>
    ''' Unless the dashboard allows zeros, hides the rows whose amounts are all zero; description
    ''' rows (headers, blanks, totals) stay.
    ''' </summary>
    Public Sub ApplyShowZerosConfiguration()
        If DashBoard Is Nothing OrElse DashBoard.AllowZeros OrElse dgvDashBoard.DataSource Is Nothing Then Exit Sub
        Dim Manager As CurrencyManager = CType(BindingContext(dgvDashBoard.DataSource), CurrencyManager)
        Manager.SuspendBinding()
        For Each GridRow As DataGridViewRow In dgvDashBoard.Rows
            Dim Row As DataRow = CType(GridRow.DataBoundItem, DataRowView).Row
            If Not String.IsNullOrWhiteSpace(Row("VALUEMEMBER").ToString()) AndAlso AllZeros(Row) Then GridRow.Visible = False
        Next
        Manager.ResumeBinding()
    End Sub

    Private Shared Function AllZeros(ByVal Row As DataRow) As Boolean
        For Each Column As DataColumn In Row.Table.Columns
            If IsNumeric(Row(Column)) AndAlso CDbl(Row(Column)) <> 0 Then Return False
        Next
        Return True
    End Function

    Private Sub ShowLevel()
        dgvDashBoard.DataSource = If(m_Levels.Count > 0, m_Levels.Peek(), Nothing)
        For Each Name As String In {"VALUEMEMBER", "DEPTOMEMBER"}
            If dgvDashBoard.Columns.Contains(Name) Then dgvDashBoard.Columns(Name).Visible = False
        Next
        If dgvDashBoard.Columns.Contains("DISPLAYMEMBER") Then dgvDashBoard.Columns("DISPLAYMEMBER").HeaderText = ""
        lblDrillDownInfo.Text = If(m_Levels.Count > 1, m_Levels.Peek().Rows(0)("DISPLAYMEMBER").ToString().Trim(), "")
        tsbNavigateBack.Enabled = m_Levels.Count > 1
        tsbBackHome.Enabled = m_Levels.Count > 1
    End Sub

    ''' <summary>
    ''' Drills into the double-clicked row: its amounts (the accumulator columns) are the total the
    ''' next level is shown against. A document number opens that document of the details book.
    ''' </summary>
    Private Sub dgvDashBoard_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDashBoard.CellDoubleClick
        Try
            If e.RowIndex < 0 OrElse DashBoard Is Nothing OrElse DashBoard.Acumulator Is Nothing Then Exit Sub
            Dim Row As DataRow = CType(dgvDashBoard.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
            Dim ValueMember As String = Row("VALUEMEMBER").ToString().Trim()
            If ValueMember = "" Then Exit Sub
            Dim Total As DataTable = DashBoard.Acumulator.Clone()
            Dim TotalRow As DataRow = Total.NewRow()
            For Each Column As DataColumn In Total.Columns
                If Row.Table.Columns.Contains(Column.ColumnName) Then TotalRow(Column.ColumnName) = Row(Column.ColumnName)
            Next
            Total.Rows.Add(TotalRow)
            Dim Description As String = Row("DISPLAYMEMBER").ToString().Trim()
            SetMessage("Obteniendo el detalle...")
            Dim Result As Object = DashBoard.GetDrillDownTable(ValueMember, Row("DEPTOMEMBER").ToString().Trim(), Total, Description)
            If TypeOf Result Is DataTable Then
                m_Levels.Push(CType(Result, DataTable))
                ShowLevel()
                RaiseEvent DrillDown(Me, New eBook.DashBoardDrillDownEventArgs(Description))
            ElseIf Result IsNot Nothing Then
                Dim Values As New Hashtable From {{"DOC_NUMBER", CInt(Result)}}
                Dim Element As New eBook.CLS_eBookElement
                Element.ExecuteBook(DashBoard.DetailsBookId, Values)
            End If
        Catch ex As Exception
            MessageBox.Show("dgvDashBoard_CellDoubleClick: " & ex.Message)
        Finally
            SetMessage("")
        End Try
    End Sub

#End Region

#Region " Crystal "

    ''' <summary>
    ''' Stores the rows on screen in the user's table TMPTABLERO{id}_{initials} (one text column per
    ''' visible grid column), which the dashboard's Crystal report reads.
    ''' </summary>
    Public Sub saveTempTableCrystal(ByVal Grid As DataGridView)
        Dim TableName As String = String.Format("TMPTABLERO{0}_{1}", DashBoard.Id, gUsuario.Iniciales.Trim())
        Dim Columns As List(Of DataGridViewColumn) = Grid.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible AndAlso c.DataPropertyName <> "").ToList()
        Using Connection As New SqlConnection(CONFIG.SystemConnectionString)
            Connection.Open()
            Using Command As New SqlCommand(String.Format("IF OBJECT_ID('{0}') IS NOT NULL DROP TABLE {0}", TableName), Connection)
                Command.ExecuteNonQuery()
                Command.CommandText = String.Format("CREATE TABLE {0} ({1})", TableName, String.Join(", ", Columns.Select(Function(c) "[" & c.DataPropertyName & "] nvarchar(255)")))
                Command.ExecuteNonQuery()
            End Using
            Dim Insert As String = String.Format("INSERT INTO {0} VALUES ({1})", TableName, String.Join(", ", Enumerable.Range(0, Columns.Count).Select(Function(i) "@p" & i)))
            For Each GridRow As DataGridViewRow In Grid.Rows
                If Not GridRow.Visible Then Continue For
                Using Command As New SqlCommand(Insert, Connection)
                    For i As Integer = 0 To Columns.Count - 1
                        Command.Parameters.AddWithValue("@p" & i, If(GridRow.Cells(Columns(i).Index).Value Is Nothing, DBNull.Value, CObj(GridRow.Cells(Columns(i).Index).Value.ToString())))
                    Next
                    Command.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

#End Region

#Region " Toolbar "

    Private Sub tsbBackHome_Click(sender As Object, e As EventArgs) Handles tsbBackHome.Click
        ReloadPrincipalDashBoard()
    End Sub

    Private Sub tsbNavigateBack_Click(sender As Object, e As EventArgs) Handles tsbNavigateBack.Click
        NavigateBack()
    End Sub

    Private Sub tsbRefresh_Click(sender As Object, e As EventArgs) Handles tsbRefresh.Click
        RefreshWorkSpace()
    End Sub

    Private Sub tsbModifyTables_Click(sender As Object, e As EventArgs) Handles tsbModifyTables.Click
        ModifyTables("", "")
    End Sub

    Private Sub tsbFormattedExcel_Click(sender As Object, e As EventArgs) Handles tsbFormattedExcel.Click
        ShowFormattedExcelFile()
    End Sub

    Private Sub mnuExportExcel_Click(sender As Object, e As EventArgs) Handles mnuExportExcel.Click
        Common.Classes.CLS_Excel.ExportAndOpenExcelFile(dgvDashBoard)
    End Sub

#End Region

    Private Sub SetMessage(ByVal Message As String)
        If StabarInfo IsNot Nothing Then StabarInfo.Text = Message
    End Sub

End Class
