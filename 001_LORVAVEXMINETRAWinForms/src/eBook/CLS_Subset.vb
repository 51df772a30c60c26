' Builds and fills a grid screen for a configured "subset": the data comes from a book's header
' table or from a report's stored procedure, and detail rows can be linked beneath it.
' CreateGridStyle resolves Book and its template Fields and turns them into grid columns.
' LoadStaticFilters turns the subset's template filter into PredefinedFilter plus editors on the
' filter bar. LoadDataSource then selects the grid's own columns, with a WHERE clause built from
' that text and the editor values, into the DataSet ds, and relates it to the cached detail table
' dtDet when SourceDetail is set. The CallBack variants repeat the load but hand every grid change
' to CallBack as a named step. The remaining members start external processes, open document
' editors and reload afterwards.
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBOOK

    ''' <summary>
    ''' Works on grid views, bars and forms that the caller assigns through the public properties.
    ''' It creates UI objects of its own only for process buttons, filter editors, grid columns and,
    ''' when none is assigned, a detached detail view.
    ''' </summary>
    Public Class CLS_Subset

        ''' <summary>
        ''' Holds SQL condition text built by LoadStaticFilters. LoadDataSource wraps it in
        ''' parentheses as the first part of the WHERE clause. It starts as "" so the Trim checks
        ''' work before any filter has been loaded.
        ''' </summary>
        Private PredefinedFilter As String = ""
        ''' <summary>
        ''' Set only by LoadStaticFilters. Its ModifiedQuery flag decides how filter-bar values are
        ''' used: they either replace variable names inside the predefined text or are appended as
        ''' new conditions.
        ''' </summary>
        Private Filter As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters
        ''' <summary>
        ''' Header template fields resolved by CreateGridStyle. CreateColumns turns them into grid
        ''' columns, and GetSelectedEmailFields reads them.
        ''' </summary>
        Private Fields As CLS_Template_Field_Collection
        ''' <summary>
        ''' Created on the first header load with the header connection string and then reused.
        ''' SaveData later calls Update on it, so it keeps the select statement that was set last.
        ''' </summary>
        Private DataAdapter As PROCNASA.DataAccess.CLS_SQL_DATA

        Public Const ModuleName As String = "SUBSET"
        ''' <summary>
        ''' Answers to the header report's questions. LoadReportAnswers is called only while this is
        ''' Nothing, so the first set of answers is reused on every later reload.
        ''' </summary>
        Public ReportAnswers As Hashtable
        ''' <summary>
        ''' Answers to the detail report's questions. Like the header answers, they are loaded once
        ''' and then kept.
        ''' </summary>
        Public ReportAnswersDET As Hashtable
        ''' <summary>
        ''' Questions of the header report, fetched again on every report-table load and compared
        ''' with ReportQuestionsDET.
        ''' </summary>
        Public m_ReportQuestions As List(Of CLS_ReportQuestionInfo)
        Public m_ReportQuestionsDET As List(Of CLS_ReportQuestionInfo)

        ''' <summary>
        ''' Detail rows, filled only by the detail loaders. LoadDataSource loads them only while
        ''' this is Nothing, so the same table object is added to ds again on each reload without
        ''' being fetched again.
        ''' </summary>
        Private dtDet As DataTable = Nothing
        ''' <summary>
        ''' Detail template fields resolved by CreateGridStyleDetail and passed to
        ''' CreateColumnsDetail.
        ''' </summary>
        Private FieldsDet As CLS_Template_Field_Collection
        ''' <summary>
        ''' Holds the header table "Compr", the detail table "Detalle" and the relation "Detalles"
        ''' between them. Each load removes the old relation before removing the tables, because a
        ''' DataSet rejects duplicate names and will not drop a table that a relation still uses.
        ''' </summary>
        Private ds As New DataSet("Comp")
        ''' <summary>
        ''' Questions of the detail report, set by the detail loaders. When they match the header
        ''' questions, the header report reuses ReportAnswersDET.
        ''' </summary>
        Private ReportQuestionsDET As List(Of CLS_ReportQuestionInfo)

        Private m_Subset As CLS_SubsetInfo
        Private m_SubsetGridView As DevExpress.XtraGrid.Views.Grid.GridView

        Private m_TempGridCheckMarksSelection As LORVAVEX.MINETRA.WinForms.Common.GridCheckMarksSelection

        Private m_FilterBar As Bar
        Private m_FilterParameters As Hashtable
        Private m_SearchBarButtonItem As BarButtonItem
        Private m_HasFilterQuestions As Boolean

        ''' <summary>
        ''' Must be set before any load or style method runs: LoadDataSource and
        ''' LoadDataSourceDetail read SourceType and SourceTypeDetail from it directly.
        ''' </summary>
        Public Property Subset() As CLS_SubsetInfo
            Get
                Return m_Subset
            End Get
            Set(value As CLS_SubsetInfo)
                m_Subset = value
            End Set
        End Property

        Public Property SubsetGridView() As DevExpress.XtraGrid.Views.Grid.GridView
            Get
                Return m_SubsetGridView
            End Get
            Set(value As DevExpress.XtraGrid.Views.Grid.GridView)
                m_SubsetGridView = value
            End Set
        End Property

        ''' <summary>
        ''' Check-mark helper on the header grid. Its checked rows supply the NUM_DOC list for
        ''' multi-select processes, and every header load clears it because the rows are replaced.
        ''' </summary>
        Public Property TempGridCheckMarksSelection() As Common.GridCheckMarksSelection
            Get
                Return m_TempGridCheckMarksSelection
            End Get
            Set(value As Common.GridCheckMarksSelection)
                m_TempGridCheckMarksSelection = value
            End Set
        End Property


        ''' <summary>
        ''' Hosts the SelectFilterBarEditItem editors that LoadStaticFilters inserts. LoadDataSource
        ''' reads their values, and the bar is hidden when the filter asks no questions.
        ''' </summary>
        Public Property FilterBar() As Bar
            Get
                Return m_FilterBar
            End Get
            Set(value As Bar)
                m_FilterBar = value
            End Set
        End Property

        ''' <summary>
        ''' Field-name-keyed values supplied by the caller. LoadStaticFilters uses them to preset
        ''' matching filter questions so they are not asked.
        ''' </summary>
        Public Property FilterParameters() As Hashtable
            Get
                Return m_FilterParameters
            End Get
            Set(value As Hashtable)
                m_FilterParameters = value
            End Set
        End Property

        ''' <summary>
        ''' LoadStaticFilters inserts each filter editor in front of this button's first link.
        ''' </summary>
        Public Property SearchBarButtonItem() As DevExpress.XtraBars.BarButtonItem
            Get
                Return m_SearchBarButtonItem
            End Get
            Set(value As DevExpress.XtraBars.BarButtonItem)
                m_SearchBarButtonItem = value
            End Set
        End Property

        ''' <summary>
        ''' Copied from Filter.HasQuestions at the end of LoadStaticFilters.
        ''' </summary>
        Public Property HasFilterQuestions() As Boolean
            Get
                Return m_HasFilterQuestions
            End Get
            Set(value As Boolean)
                m_HasFilterQuestions = value
            End Set
        End Property

        ''' <summary>
        ''' Header book resolved by CreateGridStyle. Its HeaderTableName is the table that
        ''' documental loads select from, and its Id gates the add, edit and delete actions.
        ''' </summary>
        Public Property Book As CLS_BookInfo

        Public Property MdiParentForm As Form
        ''' <summary>
        ''' A value above 0 turns on the lookup of session variables FILTER_PARM01 to FILTER_PARM09
        ''' under ModuleName in both the filter and report paths.
        ''' </summary>
        Public Property SessionId As Integer

        ''' <summary>
        ''' Detail grid view. CreateColumnsDetail creates a detached one when none was assigned, and
        ''' the loaders hide the RelationShipFieldDet column in it.
        ''' </summary>
        Public Property SubsetGridViewDet As DevExpress.XtraGrid.Views.Grid.GridView

        ''' <summary>
        ''' Header and detail lookups keep separate connection strings. Both start from the same
        ''' system connection string, and each is handed to CheckAndGetExternalBookData for its own
        ''' book.
        ''' </summary>
        Private m_HeaderConnectionString As String = PROCNASA.GLOBAL.CONFIG.SystemConnectionString
        Private m_DetailConnectionString As String = PROCNASA.GLOBAL.CONFIG.SystemConnectionString


        ''' <summary>
        ''' Detail book resolved by CreateGridStyleDetail. LoadDataSource calls that method again
        ''' whenever this is still Nothing.
        ''' </summary>
        Public Property BookDetail As CLS_BookInfo

        ''' <summary>Establece/obtiene el background worker.</summary>
        ''' <value>El background funcional.</value>
        ''' <returns>El background funcional.</returns>
        Public Property CallBack As PROCNASA.BackgroundTask.CLS_BackgroundCallBack

        ''' <summary>
        ''' SQL text of the header report. LoadDataSource replaces the report's statement with it
        ''' when it is not blank; with m_IsCicloFirma it is run directly instead of the stored
        ''' procedure.
        ''' </summary>
        Public Property m_SubsetActualSQLStatement As String

        ''' <summary>
        ''' Read only by LoadDataSource, where it switches report loading from the stored procedure
        ''' to m_SubsetActualSQLStatement.
        ''' </summary>
        Public Property m_IsCicloFirma As Boolean

        ''' <summary>Indica si los parámetros del reporte se generaron automáticamente o no</summary>
        Public Property AutoSummaryTypeNum As Boolean

        ''' <summary>
        ''' Doubles single quotes so that a value can sit inside a '...' SQL literal; for example
        ''' O'Neil becomes O''Neil. Nothing yields "".
        ''' </summary>
        Private Shared Function EscapeSqlText(Value As Object) As String
            If Value Is Nothing Then Return ""
            Return Value.ToString.Replace("'", "''")
        End Function

        ''' <summary>
        ''' Adds one large ribbon button per process that is not Nothing, has a non-blank FullPath
        ''' and is Visible. The Tag holds the process, but the click handler finds it again by
        ''' caption.
        ''' </summary>
        Public Sub CreateProcessButtons(ProcessesRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup)
            Dim i As Integer
            Try
                If Not Subset Is Nothing AndAlso Not Subset.Processes Is Nothing AndAlso Subset.Processes.Count > 0 Then
                    i = 0
                    For Each process As CLS_SubsetProcessInfo In Subset.Processes
                        If Not process Is Nothing AndAlso Not process.FullPath Is Nothing AndAlso Not process.FullPath.Trim = "" Then
                            If process.Visible Then
                                Dim btn As New BarButtonItem
                                With btn
                                    .Caption = process.ProcessName
                                    ' The counter i advances for every process, including skipped
                                    ' ones, so button names can have gaps: with the second process
                                    ' hidden the names are Button0 and Button2.
                                    .Name = "Button" & i
                                    .LargeImageIndex = 7
                                    .Tag = process
                                End With
                                ProcessesRibbonPageGroup.ItemLinks.Add(btn)
                                AddHandler btn.ItemClick, AddressOf ProcessBarItem_Click
                            End If
                        End If
                        i = i + 1
                    Next
                Else
                    ' With no subset or no processes the whole ribbon group is hidden rather than
                    ' left empty.
                    ProcessesRibbonPageGroup.Visible = False
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("CreateProcessButtons: {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Finds the clicked process by a trimmed, case-insensitive caption match and stops at the
        ''' first match, so two processes with the same name always run the first. It then replaces
        ''' the placeholders &amp;USR, &amp;PWD and &amp;NUM_DOC in its Parameters and starts it.
        ''' </summary>
        Private Sub ProcessBarItem_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
            'Abrir el programa
            Dim bt As BarButtonItem
            Dim Parameters As String
            Dim Command As String
            Try
                bt = CType(e.Item, DevExpress.XtraBars.BarButtonItem)
                If Not m_Subset Is Nothing AndAlso Not m_Subset.Processes Is Nothing AndAlso m_Subset.Processes.Count > 0 Then
                    For Each process As CLS_SubsetProcessInfo In m_Subset.Processes
                        If Not process Is Nothing AndAlso process.ProcessName.Trim.ToUpper = bt.Caption.Trim.ToUpper Then
                            Parameters = process.Parameters
                            ' In multi-select mode at least one row must be checked; with none
                            ' checked nothing starts, although the reload check below still runs.
                            If m_Subset.MultiSelect AndAlso SubsetGridView.RowCount > 0 Then
                                If TempGridCheckMarksSelection.SelectedCount > 0 Then
                                    Dim NumDocs As String = ""
                                    ' Joins the trimmed NUM_DOC of every checked row with commas
                                    ' and no spaces. For example, rows 12, 15 and 20 give
                                    ' "12,15,20".
                                    For i As Integer = 0 To TempGridCheckMarksSelection.SelectedCount - 1
                                        NumDocs &= IIf(Not String.IsNullOrEmpty(NumDocs), "," & CType(TempGridCheckMarksSelection.GetSelectedRow(i), DataRowView).Item("NUM_DOC").ToString.Trim, CType(TempGridCheckMarksSelection.GetSelectedRow(i), DataRowView).Item("NUM_DOC").ToString.Trim)
                                    Next
                                    Command = Parameters
                                    ' The VB Replace used here compares case-sensitively by
                                    ' default, so the placeholders must appear exactly as &USR,
                                    ' &PWD and &NUM_DOC in the process parameters.
                                    Parameters = Replace(Parameters, "&USR", PROCNASA.GLOBAL.gUsuario.Login)
                                    Parameters = Replace(Parameters, "&PWD", PROCNASA.GLOBAL.gUsuario.Password)
                                    Parameters = Replace(Parameters, "&NUM_DOC", NumDocs)
                                    ' StartProcess waits for the program to exit, so the reload
                                    ' below sees whatever the process changed.
                                    StartProcess(process.FullPath, Parameters)
                                End If
                            Else
                                ' In single-row mode the focused row is used. &NUM_DOC is replaced
                                ' only when the grid is bound to a DataTable that has a NUM_DOC
                                ' column; otherwise the placeholder is passed as it stands.
                                If SubsetGridView.RowCount > 0 Then
                                    Parameters = Replace(Parameters, "&USR", PROCNASA.GLOBAL.gUsuario.Login)
                                    Parameters = Replace(Parameters, "&PWD", PROCNASA.GLOBAL.gUsuario.Password)
                                    Dim dtEvent As DataTable = TryCast(SubsetGridView.GridControl.DataSource, DataTable)
                                    If Not dtEvent Is Nothing AndAlso dtEvent.Columns.Contains("NUM_DOC") Then
                                        Parameters = Replace(Parameters, "&NUM_DOC", SubsetGridView.GetFocusedRowCellValue("NUM_DOC").ToString.Trim)
                                    End If
                                    StartProcess(process.FullPath, Parameters)
                                End If
                            End If
                            ' The reload runs after the branch even when nothing was started
                            ' because the grid had no rows.
                            If process.UpdateAfterExecution Then
                                LoadDataSource()
                            End If
                            Exit For

                        End If
                    Next
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("ProcessBarItem_Click: {0}", ex.Message))
            End Try

        End Sub

        ''' <summary>
        ''' Rebuilds the header grid's data. Documental and ViewDocument sources select the grid's
        ''' current columns from Book.HeaderTableName. ReportTable sources run the report's stored
        ''' procedure, or its SQL text in signing-cycle mode. When SourceDetail is set, the result
        ''' is related to dtDet before it is bound.
        ''' </summary>
        Public Sub LoadDataSource()
            Dim lcolumnas As List(Of String) = Nothing
            Dim where As String = ""
            Dim where2 As String = ""


            Try
                ' Checked rows would refer to rows that are about to be replaced, so the selection
                ' is cleared first.
                If Not TempGridCheckMarksSelection Is Nothing AndAlso TempGridCheckMarksSelection.SelectedCount > 0 Then
                    TempGridCheckMarksSelection.ClearSelection()
                End If

                If Not m_Subset Is Nothing AndAlso m_Subset.Id > 0 Then
                    SubsetGridView.ViewCaption = Subset.Title
                End If

                ' Both documental kinds read the header table directly; a ReportTable source skips
                ' this block and is handled further down.
                If m_Subset.SourceType = CLS_SubsetInfo.eSubSetSourceType.Documental OrElse _
                    m_Subset.SourceType = CLS_SubsetInfo.eSubSetSourceType.ViewDocument Then

                    If Not Book Is Nothing AndAlso Not Book.HeaderTableName Is Nothing AndAlso Not Book.HeaderTableName.Trim = "" Then

                        ' The select list comes from the grid columns that CreateGridStyle built,
                        ' so that method must run first. With no columns, lcolumnas stays Nothing
                        ' and cve_enc is not added.
                        If SubsetGridView.Columns.Count > 0 Then
                            lcolumnas = New List(Of String)
                            For Each objcol As DevExpress.XtraGrid.Columns.GridColumn In SubsetGridView.Columns
                                If Not objcol.FieldName.Trim.ToUpper = "CHECKMARKSELECTION" Then
                                    lcolumnas.Add(objcol.FieldName)
                                End If
                            Next
                        End If

                        If Not lcolumnas Is Nothing Then
                            ' List.Contains is case-sensitive, so a column already named "CVE_ENC"
                            ' does not stop "cve_enc" from being added.
                            If Not lcolumnas.Contains("cve_enc") Then
                                lcolumnas.Add("cve_enc")
                            End If
                        End If

                        ' The predefined filter goes first, in parentheses, so that its own
                        ' or-conditions cannot mix with the conditions appended later.
                        where = IIf(Not PredefinedFilter.Trim = "", String.Format("({0})", PredefinedFilter), "")

                        ' Only items whose runtime type is exactly SelectFilterBarEditItem are
                        ' read, and items with an empty value add nothing.
                        For Each oBarItemLink In FilterBar.ItemLinks
                            If GetType(SelectFilterBarEditItem).Equals(oBarItemLink.Item.GetType()) Then
                                With CType(oBarItemLink.Item, SelectFilterBarEditItem)
                                    If .EditValue IsNot Nothing AndAlso Not String.IsNullOrEmpty(.EditValue) Then
                                        Select Case .eBookFieldType.Trim.ToUpper
                                            Case "FECHA"
                                                ' With a modified query the filter text already
                                                ' contains the variable names, so the date is put in
                                                ' their place in MM/dd/yyyy form rather than added
                                                ' as a new condition.
                                                If Not Me.Filter Is Nothing AndAlso Me.Filter.ModifiedQuery Then
                                                    where = where.Replace(.VariableName, String.Format("'{0}'", Format(.EditValue, "MM/dd/yyyy")))
                                                    Continue For
                                                Else
                                                    ' dateadd(dd, datediff(dd, 0, [F]), 0) drops the
                                                    ' time of day from the column, so a date filter
                                                    ' matches whole days. The first condition has no
                                                    ' joiner; later ones use "or" when
                                                    ' JoinConditionOperator is "O" and "and" otherwise.
                                                    where2 &= IIf(Not where2.Trim = "", String.Concat(" ", IIf(.JoinConditionOperator.Trim.ToUpper = "O", "or", "and"), " dateadd(dd, datediff(dd, 0, [", .FieldName.Trim, "]), 0) ", .CompareOperator, " '", Format(.EditValue, "MM/dd/yyyy"), "'"), String.Concat("dateadd(dd, datediff(dd, 0, [", .FieldName.Trim, "]), 0) ", .CompareOperator, " '", Format(.EditValue, "MM/dd/yyyy"), "'"))
                                                    Continue For
                                                End If
                                            Case Else
                                                If Not Me.Filter Is Nothing AndAlso Me.Filter.ModifiedQuery Then
                                                    where = where.Replace(.VariableName, String.Concat("'", EscapeSqlText(.EditValue), "'"))
                                                    Continue For
                                                Else

                                                    ' For example, field NOMBRE with value ab and a
                                                    ' "LIKE" operator gives [NOMBRE] LIKE '%ab%'. If it
                                                    ' follows a condition and its joiner is "O", the
                                                    ' text becomes "... or [NOMBRE] LIKE '%ab%'".
                                                    If .CompareOperator.Trim.ToUpper = "LIKE" Then
                                                        where2 &= IIf(Not where2.Trim = "", String.Concat(" ", IIf(.JoinConditionOperator.Trim.ToUpper = "O", "or", "and"), " [", .FieldName.Trim, "] LIKE '%", EscapeSqlText(.EditValue), "%'"), String.Concat("[", .FieldName.Trim, "] LIKE '%", EscapeSqlText(.EditValue), "%'"))
                                                    Else
                                                        ' Any other operator is written as-is between the
                                                        ' bracketed field and the quoted, escaped value, for
                                                        ' example [ZONA] <> 'N'.
                                                        where2 &= IIf(Not where2.Trim = "", String.Concat(" ", IIf(.JoinConditionOperator.Trim.ToUpper = "O", "or", "and"), " [", .FieldName.Trim, "] ", .CompareOperator, " '", EscapeSqlText(.EditValue), "'"), String.Concat("[", .FieldName.Trim, "] ", .CompareOperator, " '", EscapeSqlText(.EditValue), "'"))
                                                    End If
                                                End If
                                        End Select
                                    End If
                                End With
                            End If
                        Next

                        ' The editor conditions are wrapped and ANDed onto the predefined part.
                        ' With predefined text P and editor text X the result is "(P) and (X)";
                        ' with no predefined text it is just "(X)".
                        If Not where2.Trim = "" Then where = String.Concat(where, IIf(Not where.Trim = "", String.Format(" and ({0})", where2), String.Format("({0})", where2)))
                        ' num_doc > 0 is always appended in this branch. Continuing the example,
                        ' the result is "(P) and (X) and (num_doc > 0)", so rows whose num_doc is
                        ' 0, negative or null are never shown.
                        where = String.Concat(where, IIf(Not where.Trim = "", " and (num_doc > 0)", "num_doc > 0"))

                        If DataAdapter Is Nothing Then DataAdapter = New PROCNASA.DataAccess.CLS_SQL_DATA(m_HeaderConnectionString)

                        Dim strSql As String = PROCNASA.DataAccess.SqlHelper.GetSelectStatement(lcolumnas, Book.HeaderTableName, where)
                        ' The adapter keeps this statement, and SaveData's Update later works from
                        ' it.
                        Call DataAdapter.SetDataAdapter_(strSql)
                        Dim dtFilter As New DataTable("Principal")
                        Call DataAdapter.DataAdapter.Fill(dtFilter)

                        'Creacion de tablas para detalle
                        If Subset.SourceDetail Then

                            ' The relation has to go before the tables it links can be removed.
                            If ds.Relations.Contains("Detalles") Then
                                ds.Relations.Remove("Detalles")
                            End If
                            If ds.Tables.Contains("Compr") Then
                                ds.Tables.Remove("Compr")
                            End If
                            If ds.Tables.Contains("Detalle") Then
                                ds.Tables.Remove("Detalle")
                            End If

                            ' A missing detail book means the detail columns were never built, so
                            ' CreateGridStyleDetail runs before the detail rows are loaded from
                            ' those columns.
                            If BookDetail Is Nothing Then
                                CreateGridStyleDetail()
                            End If

                            ' The detail rows are fetched only once; later reloads attach the same
                            ' cached dtDet again.
                            If dtDet Is Nothing Then
                                LoadDataSourceDetail()
                            End If

                            ' The tables are renamed to the names the lookups and the relation
                            ' use. The header table was filled as "Principal".
                            dtDet.TableName = "Detalle"
                            dtFilter.TableName = "Compr"
                            ds.Tables.Add(dtDet)
                            ds.Tables.Add(dtFilter)

                            ' DataRelation needs both key columns to share a type. On a mismatch
                            ' the method stops with both tables already in ds, no relation, and
                            ' the grid still bound to its previous source.
                            If dtFilter.Columns(Subset.RelationShipFieldEnc).DataType <> dtDet.Columns(Subset.RelationShipFieldDet).DataType Then
                                MessageBox.Show("Las columnas no comparten el mismo tipo de dato.", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Return
                            End If

                            ' Passing False creates no constraints, so duplicate header keys and
                            ' detail rows without a header are both allowed.
                            Dim dr As New DataRelation("Detalles", dtFilter.Columns(Subset.RelationShipFieldEnc), dtDet.Columns(Subset.RelationShipFieldDet), False)
                            ds.Relations.Add(dr)


                            ' Binding the table that carries the Detalles relation lets the grid
                            ' reach the detail rows through it.
                            SubsetGridView.GridControl.DataSource = ds.Tables("Compr")


                            'ocultar la columna relacionada del detalle
                            SubsetGridViewDet.Columns(Subset.RelationShipFieldDet).Visible = False

                        Else
                            'limpiar las tablas
                            If ds.Tables.Contains("Compr") Then
                                ' Without detail data only the relation and the header table are
                                ' replaced; any Detalle table stays in ds.
                                If ds.Relations.Contains("Detalles") Then
                                    ds.Relations.Remove("Detalles")
                                End If
                                ds.Tables.Remove("Compr")
                            End If
                            dtFilter.TableName = "Compr"
                            ds.Tables.Add(dtFilter)

                            SubsetGridView.GridControl.DataSource = ds.Tables("Compr")
                        End If


                        If Subset.SourceDetail Then
                            ' With automatic column width off, BestFitColumns can widen the detail
                            ' columns past the view's width.
                            SubsetGridViewDet.OptionsView.ColumnAutoWidth = False
                            SubsetGridViewDet.BestFitColumns()
                        End If

                        Dim Columnas_col As Integer = System.Convert.ToInt32(SubsetGridView.Columns.Count)

                        For i As Integer = 0 To Columnas_col - 1
                            ' Makes the grid's auto-filter row match any part of a value instead
                            ' of only its start, for every column.
                            SubsetGridView.Columns(i).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
                        Next

                    End If

                End If

                ' In this branch SourceId is a report id. Data is produced only when the report
                ' has a stored procedure; otherwise dtReportData stays Nothing and the method
                ' returns further down.
                If m_Subset.SourceType = CLS_SubsetInfo.eSubSetSourceType.ReportTable Then
                    Dim dtReportData As DataTable = Nothing
                    Dim ConnectionStringFail As Boolean = False


                    Dim nReportId As Integer = m_Subset.SourceId
                    Dim ReportBAL As New CLS_ReportBAL
                    Dim oReportInfo As CLS_ReportInfo

                    oReportInfo = ReportBAL.GetReport(nReportId)

                    ' A SQL statement set beforehand replaces the one stored with the report.
                    ' Writing it back on the next line keeps the two the same for later calls.
                    If Not String.IsNullOrWhiteSpace(m_SubsetActualSQLStatement) Then oReportInfo.SQLStatement = m_SubsetActualSQLStatement

                    m_SubsetActualSQLStatement = oReportInfo.SQLStatement

                    If Not ConnectionStringFail Then
                        If Not oReportInfo Is Nothing Then
                            With oReportInfo
                                ' Report questions are fetched again on every load, but the
                                ' answers below are requested only when none are cached yet.
                                If Not String.IsNullOrEmpty(.StoredProcedure) Then
                                    'el reporte contiene un store procedure y se necesita ejecutar para obtener la fuente
                                    Me.m_ReportQuestions = ReportBAL.GetReportVariables(nReportId)
                                    Dim IsValid As Boolean = True

                                    'revisamos si fué llamado como una variable de ambiente
                                    Dim UseEnvVars As New ArrayList
                                    ' Reads SUBSET.FILTER_PARM01 through SUBSET.FILTER_PARM09 and
                                    ' keeps only those that exist, in order. If only 01 and 03
                                    ' exist, the list holds two values, and the second one belongs
                                    ' to parameter 03.
                                    If Me.SessionId > 0 Then
                                        Dim VarsEnv As New CLS_SESS_VARS(Me.SessionId)
                                        Dim VarExist As Boolean = False
                                        For i As Integer = 1 To 9
                                            Dim FilterParmValue As String = VarsEnv.getVar(String.Format("{0}.{1}{2}", ModuleName, "FILTER_PARM0", i), VarExist)
                                            If VarExist Then
                                                UseEnvVars.Add(FilterParmValue)
                                            End If
                                        Next
                                    End If

                                    ' The header and detail reports count as asking the same
                                    ' questions when the counts are equal and every header
                                    ' question has a detail question with the same FieldType and
                                    ' FilterName. The matching is not one-to-one, so header [A, A]
                                    ' against detail [A, B] also counts as the same.
                                    Dim IsExactlyTheSame As Boolean = False
                                    If Me.Subset.SourceDetail AndAlso Not ReportQuestionsDET Is Nothing Then
                                        If Me.m_ReportQuestions.Count = ReportQuestionsDET.Count Then

                                            IsExactlyTheSame = True
                                            For Each item As CLS_ReportQuestionInfo In Me.m_ReportQuestions
                                                Dim QuestionMatched As Boolean = False
                                                For Each itemDet As CLS_ReportQuestionInfo In ReportQuestionsDET
                                                    If item.FieldType = itemDet.FieldType And item.FilterName = itemDet.FilterName Then
                                                        QuestionMatched = True
                                                        Exit For
                                                    End If
                                                Next
                                                If Not QuestionMatched Then IsExactlyTheSame = False
                                            Next
                                        End If
                                    End If

                                    If IsExactlyTheSame Then
                                        ' This copies the reference, so from here on both fields
                                        ' point to one Hashtable and a change through either is
                                        ' seen by both.
                                        ReportAnswers = ReportAnswersDET
                                    End If

                                    ' Answers are requested only when none are cached. Once
                                    ' answered, later reloads reuse them without asking again.
                                    If ReportAnswers Is Nothing Then
                                        ReportAnswers = CLS_Report.LoadReportAnswers(Nothing, Me.m_ReportQuestions, UseEnvVars, IsValid)
                                    End If


                                    If IsValid Then
                                        ' In signing-cycle mode the SQL text is run directly and
                                        ' the answers are not passed to it.
                                        If Me.m_IsCicloFirma AndAlso Not String.IsNullOrWhiteSpace(m_SubsetActualSQLStatement) Then
                                            dtReportData = ReportBAL.GetReportTableFromSQLStatement(m_SubsetActualSQLStatement)
                                        Else
                                            dtReportData = ReportBAL.GetReportTableFromStoredProcedure(oReportInfo, ReportAnswers)
                                        End If
                                    End If

                                End If
                            End With
                        End If
                    End If

                    'Creacion de tablas para detalle
                    If Subset.SourceDetail Then
                        ' The old header and detail tables are removed before the empty-result
                        ' check, so with no report data ds is left without them while the grid
                        ' keeps its previous source.
                        If ds.Tables.Contains("Compr") Then
                            If ds.Relations.Contains("Detalles") Then
                                ds.Relations.Remove("Detalles")
                            End If
                            ds.Tables.Remove("Compr")
                        End If
                        If ds.Tables.Contains("Detalle") Then
                            ds.Tables.Remove("Detalle")
                        End If

                        If dtReportData Is Nothing Then
                            Return
                        End If
                        ' This branch does not load dtDet, so LoadDataSourceDetail must already
                        ' have filled it.
                        dtDet.TableName = "Detalle"
                        dtReportData.TableName = "Compr"
                        ds.Tables.Add(dtDet)
                        ds.Tables.Add(dtReportData)

                        ' The same type check as the documental path applies: on a mismatch the
                        ' grid is not rebound.
                        If dtReportData.Columns(Subset.RelationShipFieldEnc).DataType <> dtDet.Columns(Subset.RelationShipFieldDet).DataType Then
                            MessageBox.Show("Las columnas no comparten el mismo tipo de dato.", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Return
                        End If

                        Dim dr As New DataRelation("Detalles", dtReportData.Columns(Subset.RelationShipFieldEnc), dtDet.Columns(Subset.RelationShipFieldDet), False)
                        ds.Relations.Add(dr)

                        SubsetGridView.GridControl.DataSource = ds.Tables("Compr")


                        'ocultar la columna relacionada del detalle
                        SubsetGridViewDet.Columns(Subset.RelationShipFieldDet).Visible = False
                    Else
                        'limpiar las tablas
                        If ds.Tables.Contains("Compr") Then
                            ' Without detail data only the header table is replaced.
                            ds.Tables.Remove("Compr")
                        End If

                        If dtReportData Is Nothing Then
                            Return
                        End If

                        dtReportData.TableName = "Compr"
                        ds.Tables.Add(dtReportData)

                        SubsetGridView.GridControl.DataSource = ds.Tables("Compr")
                    End If


                    ' The auto-filter setting is applied after binding, to whatever columns the
                    ' grid has at that point.
                    Dim Columnas_col As Integer = System.Convert.ToInt32(SubsetGridView.Columns.Count)
                    For i As Integer = 0 To Columnas_col - 1
                        SubsetGridView.Columns(i).OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.Contains
                    Next

                    If Subset.SourceDetail Then
                        SubsetGridViewDet.OptionsView.ColumnAutoWidth = False
                        SubsetGridViewDet.BestFitColumns()
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("LoadDataSource: {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Does the same work as LoadDataSource but changes no grid directly. Each UI change is
        ''' fired through CallBack as a named StepCustom with its values, so the receiver must
        ''' handle every step name used here. Unlike LoadDataSource, it neither builds nor loads the
        ''' detail part when it is missing; dtDet must already exist when SourceDetail is set.
        ''' </summary>
        Public Sub LoadDataSourceCallBack()

            Dim lcolumnas As List(Of String) = Nothing
            Dim where As String = ""
            Dim where2 As String = ""


            Try
                ' The receiver clears the check-mark selection in response to this step.
                CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "CLEARTEMPGRIDMARKSEL"})


                If Not m_Subset Is Nothing AndAlso m_Subset.Id > 0 Then
                    CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "SETSUBSETTITLE"})
                End If

                If m_Subset.SourceType = CLS_SubsetInfo.eSubSetSourceType.Documental OrElse
                    m_Subset.SourceType = CLS_SubsetInfo.eSubSetSourceType.ViewDocument Then

                    If Not Book Is Nothing AndAlso Not Book.HeaderTableName Is Nothing AndAlso Not Book.HeaderTableName.Trim = "" Then

                        If SubsetGridView.Columns.Count > 0 Then
                            lcolumnas = New List(Of String)
                            For Each objcol As DevExpress.XtraGrid.Columns.GridColumn In SubsetGridView.Columns
                                If Not objcol.FieldName.Trim.ToUpper = "CHECKMARKSELECTION" Then
                                    lcolumnas.Add(objcol.FieldName)
                                End If
                            Next
                        End If

                        If Not lcolumnas Is Nothing Then
                            If Not lcolumnas.Contains("cve_enc") Then
                                lcolumnas.Add("cve_enc")
                            End If
                        End If

                        ' IIf returns Object, so CStr turns the result back into the string that
                        ' the later Replace calls need.
                        where = CStr(IIf(Not PredefinedFilter.Trim = "", String.Format("({0})", PredefinedFilter), ""))

                        For Each oBarItemLink In FilterBar.ItemLinks
                            If GetType(SelectFilterBarEditItem).Equals(oBarItemLink.Item.GetType()) Then
                                With CType(oBarItemLink.Item, SelectFilterBarEditItem)
                                    If .EditValue IsNot Nothing AndAlso Not String.IsNullOrEmpty(.EditValue) Then
                                        Select Case .eBookFieldType.Trim.ToUpper
                                            Case "FECHA"
                                                If Not Me.Filter Is Nothing AndAlso Me.Filter.ModifiedQuery Then
                                                    where = where.Replace(.VariableName, String.Format("'{0}'", Format(.EditValue, "MM/dd/yyyy")))
                                                    Continue For
                                                Else
                                                    where2 &= IIf(Not where2.Trim = "", String.Concat(" ", IIf(.JoinConditionOperator.Trim.ToUpper = "O", "or", "and"), " dateadd(dd, datediff(dd, 0, [", .FieldName.Trim, "]), 0) ", .CompareOperator, " '", Format(.EditValue, "MM/dd/yyyy"), "'"), String.Concat("dateadd(dd, datediff(dd, 0, [", .FieldName.Trim, "]), 0) ", .CompareOperator, " '", Format(.EditValue, "MM/dd/yyyy"), "'"))
                                                    Continue For
                                                End If
                                            Case Else
                                                If Not Me.Filter Is Nothing AndAlso Me.Filter.ModifiedQuery Then
                                                    where = where.Replace(.VariableName, String.Concat("'", EscapeSqlText(.EditValue), "'"))
                                                    Continue For
                                                Else

                                                    If .CompareOperator.Trim.ToUpper = "LIKE" Then
                                                        where2 &= IIf(Not where2.Trim = "", String.Concat(" ", IIf(.JoinConditionOperator.Trim.ToUpper = "O", "or", "and"), " [", .FieldName.Trim, "] LIKE '%", EscapeSqlText(.EditValue), "%'"), String.Concat("[", .FieldName.Trim, "] LIKE '%", EscapeSqlText(.EditValue), "%'"))
                                                    Else
                                                        where2 &= IIf(Not where2.Trim = "", String.Concat(" ", IIf(.JoinConditionOperator.Trim.ToUpper = "O", "or", "and"), " [", .FieldName.Trim, "] ", .CompareOperator, " '", EscapeSqlText(.EditValue), "'"), String.Concat("[", .FieldName.Trim, "] ", .CompareOperator, " '", EscapeSqlText(.EditValue), "'"))
                                                    End If
                                                End If
                                        End Select
                                    End If
                                End With
                            End If
                        Next

                        If Not where2.Trim = "" Then where = String.Concat(where, IIf(Not where.Trim = "", String.Format(" and ({0})", where2), String.Format("({0})", where2)))
                        where = String.Concat(where, IIf(Not where.Trim = "", " and (num_doc > 0)", "num_doc > 0"))

                        ' Shares the cached adapter with LoadDataSource, so SaveData works from
                        ' whichever load ran last.
                        If DataAdapter Is Nothing Then DataAdapter = New PROCNASA.DataAccess.CLS_SQL_DATA(m_HeaderConnectionString)

                        Dim strSql As String = PROCNASA.DataAccess.SqlHelper.GetSelectStatement(lcolumnas, Book.HeaderTableName, where)
                        Call DataAdapter.SetDataAdapter_(strSql)
                        Dim dtFilter As New DataTable("Principal")
                        Call DataAdapter.DataAdapter.Fill(dtFilter)

                        'Creacion de tablas para detalle
                        If Subset.SourceDetail Then

                            If ds.Tables.Contains("Compr") Then
                                If ds.Relations.Contains("Detalles") Then
                                    ds.Relations.Remove("Detalles")
                                End If
                                ds.Tables.Remove("Compr")
                            End If
                            If ds.Tables.Contains("Detalle") Then
                                ds.Tables.Remove("Detalle")
                            End If

                            ' Neither dtDet nor the detail columns are created here, unlike
                            ' LoadDataSource, so the detail loaders must have run before this
                            ' point.
                            dtDet.TableName = "Detalle"
                            dtFilter.TableName = "Compr"
                            ds.Tables.Add(dtDet)
                            ds.Tables.Add(dtFilter)

                            If dtFilter.Columns(Subset.RelationShipFieldEnc).DataType <> dtDet.Columns(Subset.RelationShipFieldDet).DataType Then
                                ' A type mismatch is reported through a SHOWMESSAGEBOX step
                                ' instead of a direct message box, and the table is not handed on
                                ' for binding.
                                CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "SHOWMESSAGEBOX", .StrValue = "Las columnas no comparten el mismo tipo de dato."})
                                Return
                            End If

                            Dim dr As New DataRelation("Detalles", dtFilter.Columns(Subset.RelationShipFieldEnc), dtDet.Columns(Subset.RelationShipFieldDet), False)
                            ds.Relations.Add(dr)

                            ' The header table is handed over in TableValue for the receiver to
                            ' bind.
                            CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "SETSOURCEBV", .TableValue = ds.Tables("Compr")})

                            'ocultar la columna relacionada del detalle
                            CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "RELATIONSHIPFIELDDET"})

                        Else
                            'limpiar las tablas
                            If ds.Tables.Contains("Compr") Then
                                ds.Tables.Remove("Compr")
                            End If
                            dtFilter.TableName = "Compr"
                            ds.Tables.Add(dtFilter)

                            CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "SETSOURCEBV", .TableValue = ds.Tables("Compr")})
                        End If


                        If Subset.SourceDetail Then
                            ' Asks the receiver to turn off automatic width on the detail view and
                            ' then best-fit its columns, in that order.
                            CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "SETCOLUMNAUTOWIDTHDET"})
                            CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "BESTFITCOLUMNSDET"})
                        End If

                        Dim Columnas_col As Integer = System.Convert.ToInt32(SubsetGridView.Columns.Count)

                        For i As Integer = 0 To Columnas_col - 1
                            ' One AUTOFILTERCONDITION step is fired per column, with the column
                            ' index in IntValue; 5 columns give indexes 0 to 4.
                            CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "AUTOFILTERCONDITION", .IntValue = i})
                        Next

                    End If

                End If

                If m_Subset.SourceType = CLS_SubsetInfo.eSubSetSourceType.ReportTable Then
                    Dim dtReportData As DataTable = Nothing
                    Dim ConnectionStringFail As Boolean = False


                    Dim nReportId As Integer = m_Subset.SourceId
                    Dim ReportBAL As New CLS_ReportBAL
                    Dim oReportInfo As CLS_ReportInfo

                    oReportInfo = ReportBAL.GetReport(nReportId)
                    ' Unlike LoadDataSource, any preset statement is overwritten here by the
                    ' report's own SQL, and signing-cycle mode is not checked below.
                    m_SubsetActualSQLStatement = oReportInfo.SQLStatement

                    If Not ConnectionStringFail Then
                        If Not oReportInfo Is Nothing Then
                            With oReportInfo
                                ' The answer handling below matches LoadDataSource, including
                                ' reuse of the detail answers when the questions match.
                                If Not String.IsNullOrEmpty(.StoredProcedure) Then
                                    'el reporte contiene un store procedure y se necesita ejecutar para obtener la fuente
                                    Me.m_ReportQuestions = ReportBAL.GetReportVariables(nReportId)
                                    Dim IsValid As Boolean = True

                                    'revisamos si fué llamado como una variable de ambiente
                                    Dim UseEnvVars As New ArrayList
                                    If Me.SessionId > 0 Then
                                        Dim VarsEnv As New CLS_SESS_VARS(Me.SessionId)
                                        Dim VarExist As Boolean = False
                                        For i As Integer = 1 To 9
                                            Dim FilterParmValue As String = VarsEnv.getVar(String.Format("{0}.{1}{2}", ModuleName, "FILTER_PARM0", i), VarExist)
                                            If VarExist Then
                                                UseEnvVars.Add(FilterParmValue)
                                            End If
                                        Next
                                    End If

                                    Dim IsExactlyTheSame As Boolean = False
                                    If Me.Subset.SourceDetail AndAlso Not ReportQuestionsDET Is Nothing Then
                                        If Me.m_ReportQuestions.Count = ReportQuestionsDET.Count Then

                                            IsExactlyTheSame = True
                                            For Each item As CLS_ReportQuestionInfo In Me.m_ReportQuestions
                                                Dim QuestionMatched As Boolean = False
                                                For Each itemDet As CLS_ReportQuestionInfo In ReportQuestionsDET
                                                    If item.FieldType = itemDet.FieldType And item.FilterName = itemDet.FilterName Then
                                                        QuestionMatched = True
                                                        Exit For
                                                    End If
                                                Next
                                                If Not QuestionMatched Then IsExactlyTheSame = False
                                            Next
                                        End If
                                    End If

                                    If IsExactlyTheSame Then
                                        ReportAnswers = ReportAnswersDET
                                    End If

                                    If ReportAnswers Is Nothing Then
                                        ReportAnswers = CLS_Report.LoadReportAnswers(Nothing, Me.m_ReportQuestions, UseEnvVars, IsValid)
                                    End If

                                    ' Every FECHA answer is turned into a Date so that the stored
                                    ' procedure receives a date rather than text. CDate throws on
                                    ' text it cannot parse, and that ends up as an ERROR step.
                                    ' When the answers are shared with ReportAnswersDET, the
                                    ' detail copy is converted too.
                                    For i As Integer = 0 To Me.m_ReportQuestions.Count - 1
                                        If Me.m_ReportQuestions(i).FieldType = "FECHA" AndAlso ReportAnswers IsNot Nothing Then
                                            ReportAnswers.Item(Me.m_ReportQuestions(i).FilterName) =
                                                CDate(ReportAnswers.Item(Me.m_ReportQuestions(i).FilterName))
                                        End If
                                    Next i

                                    ' The procedure runs when the report has no questions or when
                                    ' answers exist. Otherwise CANCELLED is fired and dtReportData
                                    ' stays Nothing, so the method returns below without
                                    ' rebinding.
                                    If Me.m_ReportQuestions.Count = 0 OrElse ReportAnswers IsNot Nothing Then

                                        If IsValid Then
                                            dtReportData = ReportBAL.GetReportTableFromStoredProcedure(oReportInfo, ReportAnswers)
                                        End If
                                    Else
                                        CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "CANCELLED"})
                                    End If
                                End If
                            End With
                        End If
                    End If

                    'Creacion de tablas para detalle
                    If Subset.SourceDetail Then
                        ' The same table swap as in LoadDataSource applies, with message and
                        ' binding sent as steps.
                        If ds.Tables.Contains("Compr") Then
                            If ds.Relations.Contains("Detalles") Then
                                ds.Relations.Remove("Detalles")
                            End If
                            ds.Tables.Remove("Compr")
                        End If
                        If ds.Tables.Contains("Detalle") Then
                            ds.Tables.Remove("Detalle")
                        End If

                        If dtReportData Is Nothing Then
                            Return
                        End If
                        dtDet.TableName = "Detalle"
                        dtReportData.TableName = "Compr"
                        ds.Tables.Add(dtDet)
                        ds.Tables.Add(dtReportData)

                        If dtReportData.Columns(Subset.RelationShipFieldEnc).DataType <> dtDet.Columns(Subset.RelationShipFieldDet).DataType Then
                            CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "SHOWMESSAGEBOX", .StrValue = "Las columnas no comparten el mismo tipo de dato."})
                            Return
                        End If

                        Dim dr As New DataRelation("Detalles", dtReportData.Columns(Subset.RelationShipFieldEnc), dtDet.Columns(Subset.RelationShipFieldDet), False)
                        ds.Relations.Add(dr)

                        CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "SETSOURCEBV", .TableValue = ds.Tables("Compr")})

                        'ocultar la columna relacionada del detalle
                        CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "RELATIONSHIPFIELDDET"})
                    Else
                        'limpiar las tablas
                        If ds.Tables.Contains("Compr") Then
                            ds.Tables.Remove("Compr")
                        End If

                        If dtReportData Is Nothing Then
                            Return
                        End If

                        dtReportData.TableName = "Compr"
                        ds.Tables.Add(dtReportData)

                        CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "SETSOURCEBV", .TableValue = ds.Tables("Compr")})
                    End If


                    Dim Columnas_col As Integer = System.Convert.ToInt32(SubsetGridView.Columns.Count)
                    For i As Integer = 0 To Columnas_col - 1
                        CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "AUTOFILTERCONDITION", .IntValue = i})
                    Next

                    If Subset.SourceDetail Then
                        ' These two view settings are marshalled to the grid control's thread with
                        ' Invoke. The same detail width setting is also fired as a step right
                        ' after.
                        SubsetGridView.GridControl.Invoke(New MethodInvoker(Sub()
                                                                                 SubsetGridView.OptionsView.ColumnAutoWidth = False
                                                                                 SubsetGridViewDet.OptionsView.ColumnAutoWidth = False
                                                                             End Sub))
                        CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "SETCOLUMNAUTOWIDTHDET"})
                        CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "BESTFITCOLUMNSDET"})
                    End If
                End If

            Catch ex As Exception
                ' Exceptions become an ERROR step carrying the message, unless the background task
                ' is already being cancelled.
                If Not CallBack.CancellationPending Then CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "ERROR", .StrValue = String.Format("LoadDataSource: {0}", ex.Message)})

            End Try
        End Sub

        ''' <summary>
        ''' Writes grid edits back through the adapter of the last header load. Before the update it
        ''' stamps ULTIMOUSR with the current login and FHA_CAMBIO with the current time on added
        ''' and modified rows. It returns False only when there are changes but no adapter; no
        ''' changes, or no DataView, gives True.
        ''' </summary>
        Public Function SaveData() As Boolean

            Dim table As DataView = TryCast(CType(SubsetGridView.DataSource, DataView), DataView)
            If Not table Is Nothing Then
                ' GetChanges returns Nothing when nothing changed, so an unedited grid skips the
                ' update entirely.
                Dim ltable As DataTable = table.Table.GetChanges()

                If Not ltable Is Nothing AndAlso ltable.Rows.Count > 0 Then

                    ' Only added and modified rows are stamped; deleted rows keep their old
                    ' values. The table must have ULTIMOUSR and FHA_CAMBIO columns for this to
                    ' succeed.
                    For Each dr As DataRow In table.Table.Rows
                        If dr.RowState = DataRowState.Added OrElse dr.RowState = DataRowState.Modified Then
                            dr("ULTIMOUSR") = PROCNASA.GLOBAL.gUsuario.Login
                            dr("FHA_CAMBIO") = Now
                        End If
                    Next

                    If Not DataAdapter Is Nothing AndAlso Not DataAdapter.DataAdapter Is Nothing Then
                        DataAdapter.DataAdapter.Update(table.Table)
                    Else
                        Return False
                    End If

                End If
            End If

            Return True
        End Function

        ''' <summary>
        ''' Starts the program with the given argument string and blocks the calling thread until it
        ''' exits. Start failures are shown in a message box rather than passed to the caller.
        ''' </summary>
        Private Sub StartProcess(ProcessFullPath As String, Parameters As String)
            Try
                Dim startInfo As New ProcessStartInfo(ProcessFullPath)

                startInfo.Arguments = Parameters
                Using myProcess As New Process
                    myProcess.StartInfo = startInfo
                    myProcess.Start()
                    myProcess.WaitForExit()
                End Using
            Catch ex As Exception
                MessageBox.Show(String.Format("StartProcess: {0}", ex.Message))
            End Try
        End Sub


        ''' <summary>
        ''' Resolves Book and Fields from the subset's source and rebuilds the header grid columns;
        ''' nothing happens unless SourceId is above 0. In every case the fixed "E" fields come
        ''' first, followed by the template fields sorted by tab index.
        ''' </summary>
        Public Sub CreateGridStyle()
            Try
                If Not Subset Is Nothing AndAlso Subset.SourceId > 0 Then

                    SubsetGridView.ViewCaption = Subset.Title

                    Dim oBook As New CoreFoundation.eBook.BusinessLayer.CLS_Book
                    Dim MyView As CoreFoundation.eBook.BusinessLayer.CLS_View

                    Select Case Subset.SourceType
                        Case CLS_SubsetInfo.eSubSetSourceType.Documental
                            ' For a documental source, SourceId is the book id, and the fields
                            ' come from the book's TemplateId read through the header connection.
                            Book = oBook.GetBook(Subset.SourceId)

                            oBook.CheckAndGetExternalBookData(Book, m_HeaderConnectionString)

                            Fields = oBook.GetFixedFields("E") + CLS_Template_Field_Collection.SortFieldsByTabIndex( _
                                    CLS_Template_Field_Collection.getTemplateFields( _
                                    Book.TemplateId, "E", m_HeaderConnectionString))

                        Case CLS_SubsetInfo.eSubSetSourceType.ViewDocument
                            ' For a view, SourceId is the view id. The book comes from the view,
                            ' while the view id itself is passed as the template id for the
                            ' fields.
                            MyView = New CoreFoundation.eBook.BusinessLayer.CLS_View(Subset.SourceId)
                            Book = oBook.GetBook(MyView.BookId)

                            oBook.CheckAndGetExternalBookData(Book, m_HeaderConnectionString)

                            Fields = oBook.GetFixedFields("E") + CLS_Template_Field_Collection.SortFieldsByTabIndex( _
                                    CLS_Template_Field_Collection.getTemplateFields( _
                                    Subset.SourceId, "E"))
                        ' ReportTable and Ineditos leave Book and Fields untouched, so
                        ' CreateColumns receives whatever Fields already held; before any earlier
                        ' call that is Nothing, and the grid is left with no columns.
                        Case CLS_SubsetInfo.eSubSetSourceType.ReportTable

                        Case CLS_SubsetInfo.eSubSetSourceType.Ineditos

                        Case Else
                            Book = oBook.GetBook(Subset.SourceId)
                            Fields = oBook.GetFixedFields("E") + CLS_Template_Field_Collection.SortFieldsByTabIndex( _
                                    CLS_Template_Field_Collection.getTemplateFields( _
                                    Book.TemplateId, "E"))
                    End Select


                    CreateColumns(Fields)

                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("CreateGridStyle: {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Clears the header grid and adds one column per field that is not Nothing, in collection
        ''' order, with consecutive VisibleIndex values. Numeric fields get sum summaries, NUM_DOC
        ''' gets a row count, and fields with a help id get a lookup editor.
        ''' </summary>
        Private Sub CreateColumns(Fields As CLS_Template_Field_Collection)
            Dim GridCol As DevExpress.XtraGrid.Columns.GridColumn

            Try
                If Not Subset Is Nothing Then
                    SubsetGridView.Columns.Clear()
                    If Not Fields Is Nothing AndAlso Fields.Count > 0 Then
                        Dim i As Integer = 0
                        For Each oField As CLS_Template_Fields In Fields
                            If Not oField Is Nothing Then
                                GridCol = New DevExpress.XtraGrid.Columns.GridColumn
                                With GridCol
                                    .Caption = oField.Description
                                    .FieldName = oField.FieldName
                                    .Name = oField.FieldName
                                    .VisibleIndex = i
                                    ' Hidden fields and fields with Id of 0 or less are not shown,
                                    ' except NUM_DOC in any letter case. For example, Hide=True on
                                    ' "num_doc" stays visible, while Id=0 on "TOTAL" is hidden.
                                    .Visible = IIf(oField.Hide OrElse oField.Id <= 0, IIf(String.Compare(oField.FieldName, "NUM_DOC", True) = 0, True, False), True)
                                    .Width = oField.Width
                                    .OptionsColumn.ReadOnly = oField.Read_Only

                                    ' The numeric display format applies to "NUMERO" in any letter
                                    ' case. The summary check further down compares
                                    ' case-sensitively, though.
                                    If String.Compare(oField.FieldType, "NUMERO", True) = 0 Then
                                        .DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                                        .DisplayFormat.FormatString = oField.DisplayFormat
                                    End If
                                    ' NUM_DOC is made read-only even when the field is not, and
                                    ' its footer counts rows, for example "Registros: 42".
                                    If oField.FieldName.Trim.ToUpper = "NUM_DOC" Then
                                        .OptionsColumn.ReadOnly = True
                                        .SummaryItem.FieldName = oField.FieldName.Trim.ToUpper
                                        .SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                                        .SummaryItem.DisplayFormat = "Registros: {0}"

                                    Else
                                        ' Only visible fields typed exactly "NUMERO" get a footer
                                        ' sum and a group sum, and only while AutoSummaryTypeNum
                                        ' is False. A DisplayFormat of n2 yields the format
                                        ' "{0:n2}".
                                        If oField.FieldType = "NUMERO" And .Visible Then
                                            .SummaryItem.FieldName = oField.FieldName
                                            If Not AutoSummaryTypeNum Then
                                                .SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                                                .SummaryItem.DisplayFormat = "{0:" & oField.DisplayFormat & "}"
                                                SubsetGridView.GroupSummary.Add(New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, oField.FieldName, GridCol, "{0:" & oField.DisplayFormat & "}"))
                                            End If
                                        End If
                                    End If

                                    ' A field with a help id gets a grid lookup editor over its
                                    ' help table. Field1 in upper case serves as both the shown
                                    ' and the stored value, and the find panel is always open. The
                                    ' editor is registered with the grid control.
                                    If oField.HelpId > 0 Then
                                        Dim riGrid As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
                                        Dim Hlp As New CoreFoundation.eBook.BusinessLayer.CLS_HELP
                                        Hlp.ConnectionString = m_HeaderConnectionString
                                        Dim o = oField.Help(m_HeaderConnectionString)
                                        Dim DtHelp As DataTable = Hlp.GetHelpTable(o, "")
                                        With riGrid
                                            .DataSource = DtHelp
                                            .DisplayMember = o.Field1.ToUpper
                                            .ValueMember = o.Field1.ToUpper
                                            .View.OptionsFind.AllowFindPanel = True
                                            .View.OptionsFind.AlwaysVisible = True
                                            .View.ShowFindPanel()
                                        End With
                                        .ColumnEdit = riGrid
                                        SubsetGridView.GridControl.RepositoryItems.Add(riGrid)
                                    End If
                                End With

                                SubsetGridView.Columns.Add(GridCol)
                                i += 1
                            End If
                        Next
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("CreateColumns: {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Depends on Fields, so CreateGridStyle must have run first.
        ''' </summary>
        Public Function GetSelectedEmailFields() As List(Of String)
            Return Common.Classes.CLS_Email.GetSelectedEmailFields(Fields)
        End Function

        ''' <summary>
        ''' Loads the subset's template filter and sets up PredefinedFilter and the filter bar; with
        ''' no FilterId the bar is hidden. Each question is preset from FilterParameters and then
        ''' from session variables. Questions still asked become bar editors, and the others go
        ''' straight into PredefinedFilter.
        ''' </summary>
        Public Sub LoadStaticFilters()
            Dim control As Controls.FilterSelectionXtraUserControl = Nothing
            Dim iIdx As Integer
            Dim i As Integer
            Try
                If Not m_Subset Is Nothing AndAlso m_Subset.FilterId > 0 Then
                    Filter = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters(m_Subset.FilterId)
                    PredefinedFilter = ""

                    ' Environment variables are applied before FilterSelection is read, so the
                    ' text read below already contains their values.
                    If Filter.HasEnvironmentVariables Then
                        Filter.ApplyEnvironmentVariables()
                    End If

                    ' A modified query keeps the full selection text, with variable names that get
                    ' replaced later. Otherwise the selection text is used only when there are no
                    ' questions, in which case the bar is hidden because nothing is left to ask.
                    If Filter.ModifiedQuery Then
                        PredefinedFilter = Filter.FilterSelection
                    Else
                        If Not Filter.HasQuestions Then

                            PredefinedFilter &= Filter.FilterSelection
                            FilterBar.Visible = False
                        End If
                    End If

                    If Filter.HasQuestions Then
                        iIdx = 1

                        ' When there are questions and the query is not modified, PredefinedFilter
                        ' is still "" here and is built only from the answered questions.
                        For Each filterQuestion In Filter.FilterCollection
                            If Not filterQuestion Is Nothing Then
                                If Not FilterParameters Is Nothing AndAlso FilterParameters.Count > 0 Then
                                    ' A caller value for the field becomes the default and stops
                                    ' the question from being asked.
                                    If FilterParameters.ContainsKey(filterQuestion.FieldName) Then
                                        filterQuestion.DefValue = FilterParameters(filterQuestion.FieldName).ToString
                                        filterQuestion.Ask = False
                                    End If
                                End If

                                If Me.SessionId > 0 Then
                                    Dim VarsEnv As New CLS_SESS_VARS(Me.SessionId)
                                    Dim VarExist As Boolean = False
                                    ' Questions are matched to session variables by position,
                                    ' counting every question that is not Nothing: the third reads
                                    ' SUBSET.FILTER_PARM03 and a tenth would read
                                    ' SUBSET.FILTER_PARM010. A non-empty session value overrides a
                                    ' caller value.
                                    Dim FilterParmValue As String = VarsEnv.getVar(String.Format("{0}.FILTER_PARM0{1}", ModuleName, iIdx), VarExist)
                                    If Not String.IsNullOrEmpty(FilterParmValue) Then
                                        filterQuestion.DefValue = FilterParmValue
                                        filterQuestion.Ask = False
                                    End If
                                End If

                                iIdx += 1

                                If filterQuestion.Ask Then
                                    With control
                                        ' Each question still asked becomes a bar editor that
                                        ' carries the variable name, field type, joiner and
                                        ' operator that LoadDataSource reads back.
                                        Dim filterItem As New SelectFilterBarEditItem
                                        With filterItem
                                            .VariableName = filterQuestion.VariableName
                                            .eBookFieldType = filterQuestion.FieldBookType
                                            .FieldName = filterQuestion.FieldName
                                            .FilterDescription = filterQuestion.FieldDescription
                                            .JoinConditionOperator = filterQuestion.Concatena
                                            .CompareOperator = filterQuestion.Operator
                                            .FilterBarManager = FilterBar.Manager
                                            .HelpId = filterQuestion.FieldHelpId
                                            .LoadControlConfiguration()
                                            .Obligatorio = filterQuestion.Obligatorio
                                        End With
                                        ' Inserting in front of the search button keeps the
                                        ' editors in question order, ahead of that button.
                                        FilterBar.InsertItem(SearchBarButtonItem.Links(0), filterItem)
                                    End With
                                    i += 1
                                Else
                                    If Not Filter.ModifiedQuery Then
                                        ' Here "O" or "OR" gives "or"; anything else gives "and".
                                        ' For example, [CLIENTE] = 'A' followed by a question with
                                        ' Concatena "O" on [ZONA] <> 'N' gives "[CLIENTE] = 'A' or
                                        ' [ZONA] <> 'N'". The value is escaped but not trimmed.
                                        PredefinedFilter &= IIf(Not PredefinedFilter.Trim = "", String.Concat(" ", IIf(filterQuestion.Concatena.Trim.ToUpper = "O" OrElse filterQuestion.Concatena.Trim.ToUpper = "OR", "or", "and"), " [", filterQuestion.FieldName, "] ", filterQuestion.Operator, " '", EscapeSqlText(filterQuestion.DefValue), "'"), String.Concat("[", filterQuestion.FieldName, "] ", filterQuestion.Operator, " '", EscapeSqlText(filterQuestion.DefValue), "'"))
                                    Else
                                        ' With a modified query, the answered value is trimmed,
                                        ' escaped, quoted and put in place of the question's
                                        ' variable name in the selection text.
                                        PredefinedFilter = PredefinedFilter.Replace(filterQuestion.VariableName, String.Format("'{0}'", EscapeSqlText(filterQuestion.DefValue.Trim)))
                                    End If
                                End If
                            End If
                        Next
                    End If
                    HasFilterQuestions = Filter.HasQuestions
                Else
                    FilterBar.Visible = False
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("EC560010.LoadStaticFilters: {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Opens the document editor for one new document in the header book; a ViewDocument source
        ''' also passes the view as template. The header grid is reloaded only when the dialog ends
        ''' with OK.
        ''' </summary>
        Public Sub AddBarButton()
            Try
                If Not m_Subset Is Nothing AndAlso Not Book Is Nothing AndAlso Book.Id > 0 Then
                    Using x As New LORVAVEX.MINETRA.WinForms.eBook.xEBC110014
                        With x
                            .ConnectionString = m_HeaderConnectionString
                            .BookId = Book.Id
                            If m_Subset.SourceType = CLS_SubsetInfo.eSubSetSourceType.ViewDocument Then
                                .TemplateId = m_Subset.SourceId
                                .isView = True
                            End If

                            .OnlyOneDocument = True

                            .ShowDialog()

                            If .DialogResult = Windows.Forms.DialogResult.OK Then
                                LoadDataSource()
                            End If
                        End With
                    End Using

                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("GetImageIndex: {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Opens the document editor on the focused row's NUM_DOC. This needs at least one row, a
        ''' book and AllowEdit. AllowDelete controls the delete button and ReadOnly is passed
        ''' through; the grid is reloaded on OK.
        ''' </summary>
        Public Sub EditObject()
            Try
                If SubsetGridView.RowCount > 0 Then
                    If Not m_Subset Is Nothing AndAlso Not Book Is Nothing AndAlso Book.Id > 0 AndAlso m_Subset.AllowEdit Then
                        Using x As New LORVAVEX.MINETRA.WinForms.eBook.xEBC110014
                            With x
                                .BookId = Book.Id
                                .ConnectionString = m_HeaderConnectionString

                                If m_Subset.SourceType = CLS_SubsetInfo.eSubSetSourceType.ViewDocument Then
                                    .TemplateId = m_Subset.SourceId
                                    ' For a view source, the editor runs in view mode only when
                                    ' the book has a projectId above 0.
                                    .isView = IIf(Book.projectId > 0, True, False)
                                End If
                                .OnlyOneDocument = True
                                .DeleteDocumentBarButtonItem.Enabled = m_Subset.AllowDelete
                                .DocumentNumber = SubsetGridView.GetFocusedRowCellValue("NUM_DOC")
                                .ReadOnly = m_Subset.ReadOnly
                                .ShowDialog()

                                If .DialogResult = Windows.Forms.DialogResult.OK Then
                                    LoadDataSource()
                                End If
                            End With
                        End Using

                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("EditObject: {0}", ex.Message))
            End Try
        End Sub


        ''' <summary>
        ''' Opens the editor for detail document NoDocumento, which comes from the caller.
        ''' Everything runs only when SubsetGridViewDet reports no rows. A report-based detail is
        ''' first traced back to its book; otherwise the detail book is used.
        ''' </summary>
        Public Sub EditObjectDet(NoDocumento As Int32)
            'Editar objeto

            Try
                If SubsetGridViewDet.RowCount = 0 Then
                    If Not m_Subset Is Nothing AndAlso m_Subset.AllowEdit AndAlso m_Subset.SourceDetail AndAlso m_Subset.SourceTypeDetail = CLS_SubsetInfo.eSubSetSourceType.ReportTable Then
                        Dim nReportId As Integer = m_Subset.SourceIdDetail
                        Dim ReportBAL As New CLS_ReportBAL
                        Dim oReportInfo As CLS_ReportInfo

                        oReportInfo = ReportBAL.GetReport(nReportId)

                        ' The report can be traced only when its SQL contains "NUM_DOC" and no
                        ' "JOIN"; both checks are case-sensitive.
                        If Not oReportInfo Is Nothing AndAlso Not oReportInfo.SQLStatement Is Nothing AndAlso oReportInfo.SQLStatement.Contains("NUM_DOC") AndAlso Not oReportInfo.SQLStatement.Contains("JOIN") Then

                            ' Takes the words between FROM and WHERE, ignoring case. "SELECT
                            ' NUM_DOC FROM DOCS WHERE X=1" gives "DOCS". A dotted name such as
                            ' dbo.T does not match \w, so the result is empty.
                            Dim TableName As String = Text.RegularExpressions.Regex.Match(oReportInfo.SQLStatement, String.Format("{0}\s(?<words>[\w\s]+)\s{1}", "FROM", "WHERE"), Text.RegularExpressions.RegexOptions.IgnoreCase).Groups.Item("words").Value

                            If Not String.IsNullOrEmpty(TableName) Then
                                Dim Maestra As New CLS_MAESTRA
                                Dim BookId As Integer = Maestra.GetBookIdbyTableName(TableName.Trim)

                                ' When a book owns that table, its editor opens and the method
                                ' returns; on OK only the detail data is reloaded.
                                If BookId > 0 Then
                                    Using x As New LORVAVEX.MINETRA.WinForms.eBook.xEBC110014
                                        With x
                                            .BookId = BookId
                                            .OnlyOneDocument = True
                                            .DeleteDocumentBarButtonItem.Enabled = m_Subset.AllowDelete
                                            .DocumentNumber = NoDocumento
                                            .ReadOnly = m_Subset.ReadOnly

                                            .ShowDialog()

                                            If .DialogResult = Windows.Forms.DialogResult.OK Then
                                                LoadDataSourceDetail()
                                            End If
                                        End With
                                    End Using
                                    Return
                                End If
                            End If

                        End If

                        ' This message is shown whenever the report could not be traced to a book.
                        ' Execution then continues to the detail-book check below.
                        MessageBox.Show("No se puede editar el registro ya que el origen es un Reporte", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    End If

                    ' The detail editor uses the detail connection string. A view detail passes
                    ' its view id as template but, unlike EditObject, sets no view mode.
                    If Not m_Subset Is Nothing AndAlso Not BookDetail Is Nothing AndAlso BookDetail.Id > 0 AndAlso m_Subset.AllowEdit Then
                        Using x As New LORVAVEX.MINETRA.WinForms.eBook.xEBC110014
                            With x
                                .BookId = BookDetail.Id
                                .ConnectionString = m_DetailConnectionString
                                If m_Subset.SourceTypeDetail = CLS_SubsetInfo.eSubSetSourceType.ViewDocument Then
                                    .TemplateId = m_Subset.SourceIdDetail
                                End If

                                .OnlyOneDocument = True
                                .DeleteDocumentBarButtonItem.Enabled = m_Subset.AllowDelete
                                .DocumentNumber = NoDocumento
                                .ReadOnly = m_Subset.ReadOnly

                                .ShowDialog()

                                If .DialogResult = Windows.Forms.DialogResult.OK Then
                                    LoadDataSourceDetail()
                                End If
                            End With
                        End Using

                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("EditObject: {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Deletes header document Id after fetching the book again through the header connection,
        ''' then confirms and reloads. It is guarded by AllowEdit and needs at least one row in the
        ''' header grid.
        ''' </summary>
        Public Sub DeleteObject(Id As Integer)
            'Borrar objeto
            Try
                If SubsetGridView.RowCount > 0 Then
                    If Not m_Subset Is Nothing AndAlso Not Book Is Nothing AndAlso Book.Id > 0 AndAlso m_Subset.AllowEdit Then
                        Dim Maestra As New CoreFoundation.eBook.BusinessLayer.CLS_Book() With
                            {
                                .ConnectionString = m_HeaderConnectionString
                            }

                        Dim objBook As CLS_BookInfo = Maestra.GetBook(Book.Id)
                        If Not objBook Is Nothing Then
                            Dim oDoc As New CoreFoundation.eBook.BusinessLayer.CLS_Book_Document(objBook, m_HeaderConnectionString)
                            Call oDoc.SetNumDocto(Id)
                            Call oDoc.Delete()
                            MessageBox.Show("Registro eliminado correctamente.", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            LoadDataSource()
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("DeleteObject: {0}", ex.Message))
            End Try

        End Sub

        ''' <summary>
        ''' Opens another subset screen for SubSetId with preset filter values. Inside an MDI
        ''' container it opens as a non-modal child; otherwise it is shown modally and disposed once
        ''' closed. The result is True either way.
        ''' </summary>
        Public Function PerformSubSet(SubSetId As Integer, ParameterValues As Hashtable, Optional AllowEditLayout As Boolean = False) As Boolean

            With New Forms.xEBC560013(SubSetId)
                .FilterParameters = ParameterValues
                .AllowEditLayout = AllowEditLayout
                If Not MdiParentForm Is Nothing AndAlso MdiParentForm.IsMdiContainer Then
                    .MdiParent = MdiParentForm
                    .Show()
                Else
                    .ShowDialog()
                    .Dispose()
                End If
            End With

            Return True
        End Function

        ''' <summary>
        ''' The session-based variant passes SessionId so that the new screen can read the
        ''' FILTER_PARM session variables, and it always hides the TerminarCiclo button.
        ''' </summary>
        Public Function PerformSubSet(SubSetId As Integer, SessionId As Integer, Optional AllowEditLayout As Boolean = False) As Boolean

            With New Forms.xEBC560013(SubSetId)
                .SessionId = SessionId
                .AllowEditLayout = AllowEditLayout
                'deshabilitar el boton de terminar ciclo si no es de firma
                .TerminarCicloBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                If Not MdiParentForm Is Nothing AndAlso MdiParentForm.IsMdiContainer Then
                    .MdiParent = MdiParentForm
                    .Show()
                Else
                    .ShowDialog()
                    .Dispose()
                End If
            End With

            Return True
        End Function

        ''' <summary>
        ''' The signing-cycle variant passes the cycle info, signing type and signer group to the
        ''' new screen, and hides the TerminarCiclo button only when FGral is True.
        ''' </summary>
        Public Function PerformSubSetFirma(SubSetId As Integer, SessionId As Integer, FGral As Boolean,
                                           ByVal TipoFirma As Integer, ByVal m_CicloFirmasInfo As CLS_CicloDeFirmasInfo, ByVal GrupoFirmanteId As Integer,
                                           Optional ByVal AllowEditLayout As Boolean = False) As Boolean

            With New Forms.xEBC560013(SubSetId)
                .CicloFirmasInfo = m_CicloFirmasInfo
                .SessionId = SessionId
                .AllowEditLayout = AllowEditLayout
                .TipoFirma = TipoFirma
                .GrupoFirmanteId = GrupoFirmanteId
                'deshabilitar el boton de terminar ciclo si no es de firma
                If FGral Then .TerminarCicloBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                If Not MdiParentForm Is Nothing AndAlso MdiParentForm.IsMdiContainer Then
                    .MdiParent = MdiParentForm
                    .Show()
                Else
                    .ShowDialog()
                    .Dispose()
                End If
            End With

            Return True
        End Function

        ''' <summary>
        ''' Adds a group sum with N2 formatting to each Double, Integer or Long column of the bound
        ''' DataTable whose grid column has no summary yet. Decimal and other numeric types are left
        ''' out.
        ''' </summary>
        Private Sub LoadNumericalTotals()
            Try
                Dim DataTable As DataTable = CType(SubsetGridView.GridControl.DataSource, DataTable)

                If Not DataTable Is Nothing AndAlso DataTable.Columns.Count > 0 Then
                    For Each Column As DataColumn In DataTable.Columns
                        If (Column.DataType.Equals(GetType(Double)) OrElse Column.DataType.Equals(GetType(Integer))) OrElse Column.DataType.Equals(GetType(Long)) Then
                            If Not (SubsetGridView.Columns(Column.ColumnName).Summary.Count > 0) Then
                                SubsetGridView.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, Column.ColumnName, SubsetGridView.Columns(Column.ColumnName))
                                SubsetGridView.Columns(Column.ColumnName).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                                SubsetGridView.Columns(Column.ColumnName).DisplayFormat.FormatString = "N2"
                            End If
                        End If
                    Next
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End Sub

#Region "Atributos detalle"

        ''' <summary>
        ''' Fills dtDet for the detail source. A documental detail selects every row of
        ''' BookDetail.HeaderTableName using the detail grid's columns, with no WHERE clause; the
        ''' link to header rows comes only from the relation built in LoadDataSource. A report
        ''' detail runs its stored procedure and rebuilds the detail columns from the result.
        ''' </summary>
        Public Sub LoadDataSourceDetail()
            Dim lcolumnas As List(Of String) = Nothing
            Dim where As String = ""
            Dim where2 As String = ""

            Try
                If Not TempGridCheckMarksSelection Is Nothing AndAlso TempGridCheckMarksSelection.SelectedCount > 0 Then
                    TempGridCheckMarksSelection.ClearSelection()
                End If

                If Not m_Subset Is Nothing AndAlso m_Subset.Id > 0 Then
                End If


                If m_Subset.SourceTypeDetail = CLS_SubsetInfo.eSubSetSourceType.Documental OrElse
                    m_Subset.SourceTypeDetail = CLS_SubsetInfo.eSubSetSourceType.ViewDocument Then

                    ' The select list comes from the detail columns, so CreateGridStyleDetail must
                    ' have built them first.
                    If Not BookDetail Is Nothing AndAlso Not BookDetail.HeaderTableName Is Nothing AndAlso Not BookDetail.HeaderTableName.Trim = "" Then

                        'Obtener columnas que no sean del tipo checkmarkselection
                        If SubsetGridViewDet.Columns.Count > 0 Then
                            lcolumnas = New List(Of String)
                            For Each objcol As DevExpress.XtraGrid.Columns.GridColumn In SubsetGridViewDet.Columns
                                If Not objcol.FieldName.Trim.ToUpper = "CHECKMARKSELECTION" Then
                                    lcolumnas.Add(objcol.FieldName)
                                End If
                            Next
                        End If

                        If Not lcolumnas.Contains("cve_enc") Then
                            lcolumnas.Add("cve_enc")
                        End If


                        Dim strSql As String = PROCNASA.DataAccess.SqlHelper.GetSelectStatement(lcolumnas, BookDetail.HeaderTableName, where)
                        ' Runs through the detail connection string rather than the cached header
                        ' adapter, so the detail table is never updated by SaveData.
                        dtDet = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(strSql, m_DetailConnectionString)

                        SubsetGridViewDet.OptionsView.ColumnAutoWidth = False

                    End If

                End If

                'SUBSET DETALLE DE TIPO REPORTE
                If m_Subset.SourceTypeDetail = CLS_SubsetInfo.eSubSetSourceType.ReportTable Then
                    Dim ConnectionStringFail As Boolean = False
                    Dim nReportId As Integer = m_Subset.SourceIdDetail
                    Dim ReportBAL As New CLS_ReportBAL
                    Dim oReportInfo As CLS_ReportInfo


                    oReportInfo = ReportBAL.GetReport(nReportId)

                    If Not ConnectionStringFail Then
                        If Not oReportInfo Is Nothing Then
                            With oReportInfo
                                ' The detail answers are cached in the same way as the header
                                ' answers: asked once and then reused on every later load.
                                If Not String.IsNullOrEmpty(.StoredProcedure) Then
                                    'el reporte contiene un store procedure y se necesita ejecutar para obtener la fuente
                                    'hay preguntas
                                    Me.ReportQuestionsDET = ReportBAL.GetReportVariables(nReportId)
                                    Dim IsValid As Boolean = True
                                    'revisamos si fué llamado como una variable de ambiente
                                    Dim UseEnvVars As New ArrayList
                                    ' The same SUBSET.FILTER_PARM01 to 09 session values as the
                                    ' header report are used, in the same order.
                                    If Me.SessionId > 0 Then
                                        Dim VarsEnv As New CLS_SESS_VARS(Me.SessionId)
                                        Dim VarExist As Boolean = False
                                        For i As Integer = 1 To 9
                                            Dim FilterParmValue As String = VarsEnv.getVar(String.Format("{0}.{1}{2}", ModuleName, "FILTER_PARM0", i), VarExist)
                                            If VarExist Then
                                                UseEnvVars.Add(FilterParmValue)
                                            End If
                                        Next
                                    End If

                                    If ReportAnswersDET Is Nothing Then
                                        ReportAnswersDET = CLS_Report.LoadReportAnswers(Nothing, Me.ReportQuestionsDET, UseEnvVars, IsValid)
                                    End If

                                    ' When the answers are not valid, dtDet keeps whatever table
                                    ' it held before.
                                    If IsValid Then
                                        dtDet = ReportBAL.GetReportTableFromStoredProcedure(oReportInfo, ReportAnswersDET)
                                    End If
                                End If
                            End With
                        End If
                    End If

                    ' Detail columns are rebuilt from the result's column names, so every column
                    ' the report returns is shown except the relationship column hidden below.
                    If Not dtDet Is Nothing Then
                        SubsetGridViewDet.Columns.Clear()
                        For Each oColumns As DataColumn In dtDet.Columns
                            Dim gridCol As DevExpress.XtraGrid.Columns.GridColumn
                            gridCol = New DevExpress.XtraGrid.Columns.GridColumn
                            gridCol.FieldName = oColumns.ColumnName
                            gridCol.Visible = True
                            SubsetGridViewDet.Columns.Add(gridCol)
                        Next
                    End If

                    SubsetGridViewDet.OptionsView.ColumnAutoWidth = False
                    'ocultar la columna relacionada del detalle
                    SubsetGridViewDet.Columns(Subset.RelationShipFieldDet).Visible = False
                End If


            Catch ex As Exception
                MessageBox.Show(String.Format("LoadDataSource: {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Background variant of LoadDataSourceDetail. Grid changes go out as steps: ADDCOLUMNTODET
        ''' carries each new column in Obj, together with SETCOLUMNAUTOWIDTHDET and
        ''' RELATIONSHIPFIELDDET. No step here clears the detail columns before new ones are added.
        ''' </summary>
        Public Sub LoadDataSourceDetailCallBack()
            Dim lcolumnas As List(Of String) = Nothing
            Dim where As String = ""
            Dim where2 As String = ""

            Try
                ' This asks the receiver to clear the header check marks, the same as a header
                ' load does.
                CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "CLEARTEMPGRIDMARKSEL"})

                If Not m_Subset Is Nothing AndAlso m_Subset.Id > 0 Then
                End If


                If m_Subset.SourceTypeDetail = CLS_SubsetInfo.eSubSetSourceType.Documental OrElse
                    m_Subset.SourceTypeDetail = CLS_SubsetInfo.eSubSetSourceType.ViewDocument Then

                    If Not BookDetail Is Nothing AndAlso Not BookDetail.HeaderTableName Is Nothing AndAlso Not BookDetail.HeaderTableName.Trim = "" Then

                        'Obtener columnas que no sean del tipo checkmarkselection
                        If SubsetGridViewDet.Columns.Count > 0 Then
                            lcolumnas = New List(Of String)
                            For Each objcol As DevExpress.XtraGrid.Columns.GridColumn In SubsetGridViewDet.Columns
                                If Not objcol.FieldName.Trim.ToUpper = "CHECKMARKSELECTION" Then
                                    lcolumnas.Add(objcol.FieldName)
                                End If
                            Next
                        End If

                        If Not lcolumnas.Contains("cve_enc") Then
                            lcolumnas.Add("cve_enc")
                        End If


                        Dim strSql As String = PROCNASA.DataAccess.SqlHelper.GetSelectStatement(lcolumnas, BookDetail.HeaderTableName, where)
                        ' Like the non-callback version, this reads the whole detail table with no
                        ' WHERE clause.
                        dtDet = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(strSql, m_DetailConnectionString)

                        CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "SETCOLUMNAUTOWIDTHDET"})
                    End If

                End If

                'SUBSET DETALLE DE TIPO REPORTE
                If m_Subset.SourceTypeDetail = CLS_SubsetInfo.eSubSetSourceType.ReportTable Then
                    Dim ConnectionStringFail As Boolean = False
                    Dim nReportId As Integer = m_Subset.SourceIdDetail
                    Dim ReportBAL As New CLS_ReportBAL
                    Dim oReportInfo As CLS_ReportInfo


                    oReportInfo = ReportBAL.GetReport(nReportId)

                    If Not ConnectionStringFail Then
                        If Not oReportInfo Is Nothing Then
                            With oReportInfo
                                If Not String.IsNullOrEmpty(.StoredProcedure) Then
                                    'el reporte contiene un store procedure y se necesita ejecutar para obtener la fuente
                                    'hay preguntas
                                    Me.ReportQuestionsDET = ReportBAL.GetReportVariables(nReportId)
                                    Dim IsValid As Boolean = True
                                    'revisamos si fué llamado como una variable de ambiente
                                    Dim UseEnvVars As New ArrayList
                                    If Me.SessionId > 0 Then
                                        Dim VarsEnv As New CLS_SESS_VARS(Me.SessionId)
                                        Dim VarExist As Boolean = False
                                        For i As Integer = 1 To 9
                                            Dim FilterParmValue As String = VarsEnv.getVar(String.Format("{0}.{1}{2}", ModuleName, "FILTER_PARM0", i), VarExist)
                                            If VarExist Then
                                                UseEnvVars.Add(FilterParmValue)
                                            End If
                                        Next
                                    End If

                                    If ReportAnswersDET Is Nothing Then
                                        ReportAnswersDET = CLS_Report.LoadReportAnswers(Nothing, Me.ReportQuestionsDET, UseEnvVars, IsValid)
                                    End If

                                    ' This mirrors the header callback: with questions but no
                                    ' answers it fires CANCELLED and leaves dtDet unchanged.
                                    If Me.ReportQuestionsDET.Count = 0 OrElse ReportAnswersDET IsNot Nothing Then

                                        If IsValid Then
                                            dtDet = ReportBAL.GetReportTableFromStoredProcedure(oReportInfo, ReportAnswersDET)
                                        End If
                                    Else
                                        CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "CANCELLED"})
                                    End If
                                End If
                            End With
                        End If
                    End If

                    If Not dtDet Is Nothing Then
                        For Each oColumns As DataColumn In dtDet.Columns
                            Dim gridCol As DevExpress.XtraGrid.Columns.GridColumn
                            gridCol = New DevExpress.XtraGrid.Columns.GridColumn
                            gridCol.FieldName = oColumns.ColumnName
                            gridCol.Visible = True
                            ' The column is created here but added to the view by the receiver of
                            ' ADDCOLUMNTODET.
                            CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "ADDCOLUMNTODET", .Obj = gridCol})
                        Next
                    End If

                    ' These steps are fired only when the subset uses detail data, whereas the
                    ' non-callback version hides the column unconditionally.
                    If Subset.SourceDetail Then
                        CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "SETCOLUMNAUTOWIDTHDET"})
                        'ocultar la columna relacionada del detalle
                        CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "RELATIONSHIPFIELDDET"})
                    End If
                End If


            Catch ex As Exception
                ' Failures go out as an ERROR step labelled LoadDETDataSource, unless the
                ' background task is being cancelled.
                If Not CallBack.CancellationPending Then CallBack.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "ERROR", .StrValue = String.Format("LoadDETDataSource: {0}", ex.Message)})

            End Try
        End Sub

        ''' <summary>
        ''' Detail counterpart of CreateGridStyle: it resolves BookDetail and FieldsDet from
        ''' SourceTypeDetail and SourceIdDetail through the detail connection, and runs only when
        ''' SourceIdDetail is above 0. For a ReportTable detail BookDetail stays Nothing, so
        ''' LoadDataSource calls this method again on every load.
        ''' </summary>
        Public Sub CreateGridStyleDetail()

            Try
                If Not Subset Is Nothing AndAlso Subset.SourceIdDetail > 0 Then

                    Dim oBook As New CoreFoundation.eBook.BusinessLayer.CLS_Book
                    Dim MyView As CoreFoundation.eBook.BusinessLayer.CLS_View
                    Select Case Subset.SourceTypeDetail
                        Case CLS_SubsetInfo.eSubSetSourceType.Documental
                            BookDetail = oBook.GetBook(Subset.SourceIdDetail)

                            oBook.CheckAndGetExternalBookData(BookDetail, m_DetailConnectionString)

                            FieldsDet = oBook.GetFixedFields("E") + CLS_Template_Field_Collection.SortFieldsByTabIndex( _
                                CLS_Template_Field_Collection.getTemplateFields( _
                                BookDetail.TemplateId, "E", m_DetailConnectionString))
                        Case CLS_SubsetInfo.eSubSetSourceType.ViewDocument

                            ' For a view detail, the view id is passed as the template id, the
                            ' same as for the header.
                            MyView = New CoreFoundation.eBook.BusinessLayer.CLS_View(Subset.SourceIdDetail)
                            BookDetail = oBook.GetBook(MyView.BookId)

                            oBook.CheckAndGetExternalBookData(BookDetail, m_DetailConnectionString)

                            FieldsDet = oBook.GetFixedFields("E") + CLS_Template_Field_Collection.SortFieldsByTabIndex( _
                                    CLS_Template_Field_Collection.getTemplateFields( _
                                    Subset.SourceIdDetail, "E"))
                        Case CLS_SubsetInfo.eSubSetSourceType.ReportTable

                        Case CLS_SubsetInfo.eSubSetSourceType.Ineditos

                        Case Else
                            BookDetail = oBook.GetBook(Subset.SourceIdDetail)
                            FieldsDet = oBook.GetFixedFields("E") + CLS_Template_Field_Collection.SortFieldsByTabIndex( _
                                    CLS_Template_Field_Collection.getTemplateFields( _
                                    BookDetail.TemplateId, "E"))
                    End Select


                    CreateColumnsDetail(FieldsDet)

                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("CreateGridStyle: {0}", ex.Message))
            End Try
        End Sub


        ''' <summary>
        ''' Same column rules as CreateColumns, except that visible "NUMERO" fields always get sums,
        ''' whatever AutoSummaryTypeNum says. When no detail view was assigned, it creates a
        ''' detached view and grid control to hold the columns.
        ''' </summary>
        Private Sub CreateColumnsDetail(fields As CLS_Template_Field_Collection)
            Dim GridCol As DevExpress.XtraGrid.Columns.GridColumn

            Try
                If Not Subset Is Nothing Then
                    If SubsetGridViewDet Is Nothing Then
                        SubsetGridViewDet = New DevExpress.XtraGrid.Views.Grid.GridView
                        SubsetGridViewDet.GridControl = New DevExpress.XtraGrid.GridControl
                    End If
                    SubsetGridViewDet.Columns.Clear()

                    If Not fields Is Nothing AndAlso fields.Count > 0 Then
                        Dim i As Integer = 0
                        For Each oField As CLS_Template_Fields In fields
                            If Not oField Is Nothing Then
                                GridCol = New DevExpress.XtraGrid.Columns.GridColumn
                                With GridCol
                                    .Caption = oField.Description
                                    .FieldName = oField.FieldName
                                    .Name = oField.FieldName
                                    .VisibleIndex = i
                                    ' The same visibility rule as the header applies: hidden
                                    ' fields and fields with Id of 0 or less are not shown, except
                                    ' NUM_DOC.
                                    .Visible = IIf(oField.Hide OrElse oField.Id <= 0, IIf(String.Compare(oField.FieldName, "NUM_DOC", True) = 0, True, False), True)
                                    .Width = oField.Width
                                    .OptionsColumn.ReadOnly = oField.Read_Only

                                    If String.Compare(oField.FieldType, "NUMERO", True) = 0 Then
                                        .DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                                        .DisplayFormat.FormatString = oField.DisplayFormat
                                    End If
                                    If oField.FieldName.Trim.ToUpper = "NUM_DOC" Then
                                        .OptionsColumn.ReadOnly = True
                                        .SummaryItem.FieldName = oField.FieldName.Trim.ToUpper
                                        .SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                                        .SummaryItem.DisplayFormat = "Registros: {0}"

                                    Else
                                        If oField.FieldType = "NUMERO" And .Visible Then
                                            .SummaryItem.FieldName = oField.FieldName
                                            .SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                                            .SummaryItem.DisplayFormat = "{0:" & oField.DisplayFormat & "}"
                                            SubsetGridViewDet.GroupSummary.Add(New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Sum, oField.FieldName, GridCol, "{0:" & oField.DisplayFormat & "}"))
                                        End If
                                    End If

                                    ' Help lookups for detail fields use the detail connection
                                    ' string.
                                    If oField.HelpId > 0 Then
                                        Dim riGrid As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
                                        Dim Hlp As New CoreFoundation.eBook.BusinessLayer.CLS_HELP
                                        Hlp.ConnectionString = m_DetailConnectionString
                                        Dim o = oField.Help(m_DetailConnectionString)
                                        Dim DtHelp As DataTable = Hlp.GetHelpTable(o, "")
                                        With riGrid
                                            .DataSource = DtHelp
                                            .DisplayMember = o.Field1.ToUpper
                                            .ValueMember = o.Field1.ToUpper
                                            .View.OptionsFind.AllowFindPanel = True
                                            .View.OptionsFind.AlwaysVisible = True
                                            .View.ShowFindPanel()
                                        End With
                                        .ColumnEdit = riGrid
                                        SubsetGridViewDet.GridControl.RepositoryItems.Add(riGrid)
                                    End If
                                End With

                                SubsetGridViewDet.Columns.Add(GridCol)
                                i += 1
                            End If
                        Next
                        ' The key column that relates detail rows to header rows is hidden once
                        ' all detail columns exist, since it repeats the header's key.
                        SubsetGridViewDet.Columns(Subset.RelationShipFieldDet).Visible = False
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("CreateColumns: {0}", ex.Message))
            End Try
        End Sub

#End Region

    End Class

End Namespace
