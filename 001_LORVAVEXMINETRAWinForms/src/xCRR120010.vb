' Loads hotel and executive lookup lists once, when the form is first activated. On request it
' fetches a client production tree for an optional hotel and a required date range, and binds it
' to ClientTreeList. The tree can then be narrowed by commercial name and executive:
' GetSearchResult selects the matching rows, GetParents and GetChilden collect related ids, and
' the table's DefaultView.RowFilter is set to that id list. Every handler uses bEnableEvents as a
' guard: it runs only when the flag is True, clears it while working, and restores it in Finally.
' Print preview and Excel export act on ClientTreeList as currently bound.
Imports System.Text
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraLayout.Utils
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.EVRERA.BusinessLayer


Public Class xCRR120010

#Region "Subrutinas"

    ''' <summary>
    ''' bStart is cleared at once, so this setup runs only on the first activation and does nothing
    ''' when the user returns to the form later.
    ''' </summary>
    Private Sub xCRR120010_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim totalRows As Integer
        Dim dsPassword As InternalBooks.CLS_PasswordsTable
        Dim ExecutivePasswordTable As DataTable
        Dim RepositoryPasswordTable As DataTable

        If bStart = True Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Me.Text = My.Resources.AssemblyName
                StatusMinetraXtraStatusBar.FormName = MyBase.Name
                Me.Cursor = Cursors.WaitCursor
                Try
                    SetProgramMessage("Obteniendo tabla de hoteles...")
                    Dim dataTableLookup As DataTable = CLS_HotelBAL.GetSimpleHelpTable()
                    With Me.HotelLookUpEdit.Properties
                        .DataSource = dataTableLookup
                        ' The lookup depends on column order in the help table: column 0 is the
                        ' stored value and column 1 is the text shown.
                        .DisplayMember = dataTableLookup.Columns(1).ColumnName
                        .ValueMember = dataTableLookup.Columns(0).ColumnName
                    End With

                    SetProgramMessage("Obteniendo tabla de ejecutivos...")
                    dsPassword = New InternalBooks.CLS_PasswordsTable
                    ExecutivePasswordTable = dsPassword.GetSimpleHelpTable
                    With Me.ExecutiveLookUpEdit.Properties
                        .DataSource = ExecutivePasswordTable
                        ' For executives the shown text comes from column 2, not column 1, while
                        ' column 0 is still the stored value.
                        .DisplayMember = ExecutivePasswordTable.Columns(2).ColumnName
                        .ValueMember = ExecutivePasswordTable.Columns(0).ColumnName
                    End With

                    RepositoryPasswordTable = ExecutivePasswordTable.Copy
                    ' Gets the same table and the same display and value columns as
                    ' ExecutiveLookUpEdit.
                    With Me.ExecutiveRepositoryItemLookUpEdit
                        .DataSource = ExecutivePasswordTable
                        .DisplayMember = ExecutivePasswordTable.Columns(2).ColumnName
                        .ValueMember = ExecutivePasswordTable.Columns(0).ColumnName
                    End With

                    ' Runs last, so the date fields already hold defaults when the form first
                    ' appears and a report can be requested right away.
                    ClearControls()
                Catch ex As Exception
                    ' Load failures are written to the Application event log under source "CRM"
                    ' and also shown to the user.
                    Call CLS_EventLog.WriteToEventLog(
                        String.Format("xCRR120010_Activated: {0}", ex.Message),
                        "CRM", Diagnostics.EventLogEntryType.Error, "Application")
                    MessageBox.Show(ex.Message)
                Finally
                    SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                    ' Restored in Finally so that a failed load does not leave every other handler
                    ' blocked.
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub

    Private Sub ExitBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExitBarLargeButtonItem.ItemClick
        Me.Close()
    End Sub

    Private Sub PrintPreviewBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintPreviewBarLargeButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                SetProgramMessage("Obteniendo la vista preeliminar. Espere un momento por favor...")

                ClientTreeList.ShowPrintPreview()
            Catch ex As Exception
                MessageBox.Show(String.Format("PrintPreviewBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub ExportExcelBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportExcelBarLargeButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                SetProgramMessage("Exportando a Excel. Espere un momento por favor...")

                LORVAVEX.MINETRA.WinForms.Common.Classes.CLS_Excel.ExportAndOpenExcelFile(Me.ClientTreeList)
            Catch ex As Exception
                MessageBox.Show(String.Format("ExportExcelBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' A hotel is optional but both dates are required; without them nothing is fetched and the
    ''' current tree stays as it was.
    ''' </summary>
    Private Sub ViewReportSimpleButton_Click(sender As Object, e As EventArgs) Handles ViewReportSimpleButton.Click
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Dim iHotelId As Integer
            Try
                ' 0 is what gets passed when no hotel is chosen or the edit value is not numeric.
                iHotelId = 0
                If Me.HotelLookUpEdit.EditValue IsNot Nothing Then
                    If IsNumeric(Me.HotelLookUpEdit.EditValue) Then
                        iHotelId = CInt(Me.HotelLookUpEdit.EditValue)
                    End If
                End If
                If Me.InitialDateDateEdit.EditValue IsNot Nothing AndAlso
                    IsDate(Me.InitialDateDateEdit.EditValue) AndAlso
                    Me.FinalDateDateEdit.EditValue IsNot Nothing AndAlso
                    IsDate(Me.FinalDateDateEdit.EditValue) Then
                    SetProgramMessage("Obteniendo los datos del reporte...")
                    Dim objDistribution As New DefaultBooks.Client
                    Me.ClientTreeList.DataSource = objDistribution.GetClientTreeProduction(iHotelId,
                                                               CDate(Me.InitialDateDateEdit.EditValue),
                                                               CDate(Me.FinalDateDateEdit.EditValue))
                    ' Reapplies the current name and executive criteria to the freshly loaded
                    ' table.
                    GetSearchResult()
                Else
                    MessageBox.Show("Debe indicar la fecha inicial y final a considerar en el reporte.")
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("ViewReportBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub ClearSimpleButton_Click(sender As Object, e As EventArgs) Handles ClearSimpleButton.Click
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ClearControls()
            Catch ex As Exception
                MessageBox.Show(String.Format("ClearSimpleButton_Click: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

#End Region

#Region "Funciones"

    ''' <summary>
    ''' Keeps matching rows in context: each match keeps its whole ancestor chain and its direct
    ''' children, so the tree still links up to the root.
    ''' </summary>
    Private Sub GetSearchResult()
        Dim dt As DataTable
        Dim FilterCodes As List(Of String)
        Dim sbFilter As StringBuilder, ResultRows() As DataRow, sbRows As StringBuilder

        Try
            dt = CType(Me.ClientTreeList.DataSource, DataTable)
            If dt IsNot Nothing Then
                FilterCodes = New List(Of String)
                'Elimina cualquier filtro anterior que pudiera tener
                dt.DefaultView.RowFilter = ""
                'Si indico algun criterio de busqueda
                If Not String.IsNullOrEmpty(Me.NombreComercialTextEdit.Text) OrElse
                Me.ExecutiveLookUpEdit.EditValue IsNot Nothing Then
                    sbFilter = New StringBuilder
                    If Not String.IsNullOrEmpty(Me.NombreComercialTextEdit.Text) Then
                        ' Doubling apostrophes keeps the literal intact; O'Neil becomes like
                        ' '%O''Neil%', a substring match on description.
                        sbFilter.Append(String.Format("[description] like '%{0}%'", Me.NombreComercialTextEdit.Text.Replace("'", "''")))
                    End If
                    If Me.ExecutiveLookUpEdit.EditValue IsNot Nothing Then
                        If Not String.IsNullOrEmpty(sbFilter.ToString.Trim) Then
                            sbFilter.Append(" and ")
                        End If
                        ' The value is inserted without quotes, so it is compared as a number;
                        ' with both criteria set the expression reads, for example, [description]
                        ' like '%abc%' and Executive = 15.
                        sbFilter.Append(String.Format("Executive = {0}", Me.ExecutiveLookUpEdit.EditValue))
                    End If
                    ResultRows = dt.Select(sbFilter.ToString, "", DataViewRowState.CurrentRows)
                    For Each Row As DataRow In ResultRows
                        'Recupera todos los padres
                        GetParents(Row, FilterCodes)
                        'Recupera todos los hijos
                        GetChilden(Row, FilterCodes)
                    Next

                    sbRows = New StringBuilder
                    'Debido a que el nodo principal tiene un ParentId = 0
                    'El elemento principal no forma parte de la lista.
                    sbRows.Append("id = 0 ")

                    For Each Id As String In FilterCodes
                        sbRows.Append(String.Format("or id = {0} ", Id))
                    Next

                    ' When nothing matches, FilterCodes is empty and only the id = 0 row stays
                    ' visible.
                    dt.DefaultView.RowFilter = sbRows.ToString()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("GetSearchResult: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Recursive: it adds the row's own id when positive, then finds the row whose id equals this
    ''' parentid and repeats. The climb stops at a parentid that is null, 0 or not found. For id 12
    ''' with parent 5 under parent 0, it adds 12 and then 5.
    ''' </summary>
    Private Sub GetParents(Row As DataRow, FilterCodes As List(Of String))
        Dim dt As DataTable, Rows() As DataRow
        Try
            dt = CType(Me.ClientTreeList.DataSource, DataTable)
            If dt IsNot Nothing Then
                If Row IsNot Nothing Then
                    ' Row ids of 0 or less are never added, which is why GetSearchResult adds the
                    ' id = 0 row itself.
                    If Not IsDBNull(Row("id")) AndAlso CInt(Row("id")) > 0 Then
                        FilterCodes.Add(CStr(Row("id")))
                    End If
                    If Not IsDBNull(Row("parentid")) AndAlso CInt(Row("parentid")) > 0 Then
                        ' Select runs on the whole table, not on the filtered view, so ancestors
                        ' are found even while an earlier filter was in place.
                        Rows = dt.Select(String.Format("id = {0}", CInt(Row("parentid"))), "", DataViewRowState.CurrentRows)
                        If Rows IsNot Nothing AndAlso Rows.Length > 0 Then
                            For Each crrRow As DataRow In Rows
                                GetParents(crrRow, FilterCodes)
                            Next
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("GetParents: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Covers one level only: it adds the ids of rows whose parentid equals this row's id, so
    ''' grandchildren are not included. The row's own id is added by GetParents.
    ''' </summary>
    Private Sub GetChilden(Row As DataRow, FilterCodes As List(Of String))
        Dim dt As DataTable, Rows() As DataRow
        Try
            dt = CType(Me.ClientTreeList.DataSource, DataTable)
            If dt IsNot Nothing Then
                If Row IsNot Nothing Then
                    If Not IsDBNull(Row("id")) AndAlso CInt(Row("id")) > 0 Then
                        ' The id value is formatted straight into the expression, so it relies on
                        ' id being numeric.
                        Rows = dt.Select(String.Format("parentid = {0}", Row("id")), "", DataViewRowState.CurrentRows)
                        If Rows IsNot Nothing AndAlso Rows.Length > 0 Then
                            For Each crrRow As DataRow In Rows
                                ' Ids are stored as trimmed strings, the same form GetParents
                                ' uses, so they can be joined straight into the id filter.
                                FilterCodes.Add(crrRow("id").ToString.Trim)
                            Next
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("GetChilden: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Resets the search criteria and sets both dates to the day before today. It is called on
    ''' first load and by the Clear button.
    ''' </summary>
    Private Sub ClearControls()
        Try
            Me.HotelLookUpEdit.EditValue = Nothing
            ' Subtracting one day from Now keeps the current time of day; at 10:30 on the 15th,
            ' both fields become the 14th at 10:30.
            Me.InitialDateDateEdit.EditValue = DateAdd(DateInterval.Day, -1, Now)
            Me.FinalDateDateEdit.EditValue = DateAdd(DateInterval.Day, -1, Now)
            Me.NombreComercialTextEdit.Text = ""
            Me.ExecutiveLookUpEdit.EditValue = Nothing
        Catch ex As Exception
            MessageBox.Show(String.Format("ClearControls: {0}", ex.Message))
        End Try
    End Sub

#End Region

End Class
