' Runs the report wizard through DevExpress wizard page events. Entering the books page creates
' the master and complementary lists. PageValidating stops a forward move until a page is
' complete. PageCommit hands each page's result on: books give relations, relations give filter
' books, filters give ReportQuestions and field lists, fields give the SQL query, and the query
' gives a preview and a saved CLS_ReportInfo. The master and complementary book ids are read from
' their lists on demand, and field order lives in the ORDEN column of the fields grid's table.
Imports DevExpress.XtraWizard
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls

Namespace eBook.Forms
''' <summary>
''' The steps of the report wizard: books, relations, filters, fields, query, preview and save.
''' Each page commits what it gathered before the next one opens.
''' </summary>
Partial Public Class xEBR120011

    ''' <summary>The report being edited; 0 for a new one.</summary>
    Public Property ReportId As Integer
    ''' <summary>
    ''' Replaced at each filter commit by the filters marked to be asked, so a list loaded earlier
    ''' does not survive that page.
    ''' </summary>
    Public Property ReportQuestions As New List(Of CLS_ReportQuestionInfo)

    ''' <summary>The book chosen as master (first row of its list); 0 while none is chosen.</summary>
    Public ReadOnly Property MasterBookId As Integer
        Get
            ' Derived from the list rather than stored, so removing the master's row brings it
            ' back to 0.
            Dim master As DataTable = TryCast(MasterBookTreeList.DataSource, DataTable)
            If master Is Nothing OrElse master.Rows.Count = 0 Then Return 0
            ' Column 0 holds the book id, because the page Enter maps the id column to the first
            ' column of the book table.
            Return CInt(master.Rows(0)(0))
        End Get
    End Property

    Private Function ComplementaryBookIds() As List(Of Integer)
        Dim ids As New List(Of Integer)
        Dim complementary As DataTable = TryCast(ComplementaryTreeList.DataSource, DataTable)
        If complementary IsNot Nothing Then
            ' CurrentRows leaves out rows marked Deleted; ids come back in table order.
            For Each row As DataRow In complementary.Select("", "", DataViewRowState.CurrentRows)
                ids.Add(CInt(row(0)))
            Next
        End If
        Return ids
    End Function

#Region "Books"

    Private Sub SeleccionDeBooksWizardPage_Enter(sender As Object, e As EventArgs) Handles SeleccionDeBooksWizardPage.Enter
        ' The lists are built on the first visit only, so going back to this page keeps the books
        ' already chosen.
        If MasterBookTreeList.DataSource IsNot Nothing Then Return
        Try
            Dim books As DataTable = SelectBookXtraUserControl1.OriginalDatatable
            ' Clone copies the columns but no rows, so both lists start empty with the same layout
            ' as the book list.
            MasterBookTreeList.DataSource = books.Clone()
            ComplementaryTreeList.DataSource = books.Clone()
            ' The first column is shown as the id and the second as the name, matching what
            ' MasterBookId and ComplementaryBookIds read.
            IdTreeListColumn.FieldName = books.Columns(0).ColumnName
            BookTreeListColumn.FieldName = books.Columns(1).ColumnName
            IdComplementaryTreeListColumn.FieldName = books.Columns(0).ColumnName
            BookCaomplementaryTreeListColumn.FieldName = books.Columns(1).ColumnName
            ' An existing report reloads its settings only after the empty lists exist to receive
            ' them.
            If ReportId > 0 Then LoadReportConfiguration()
        Catch ex As Exception
            MessageBox.Show(String.Format("SeleccionDeBooksWizardPage_Enter: {0}", ex.Message))
        End Try
    End Sub

    Private Sub MasterBookSimpleButton_Click(sender As Object, e As EventArgs) Handles MasterBookSimpleButton.Click
        If SelectBookXtraUserControl1.SelectedBookId <= 0 Then Return
        ' Only one master is allowed; it has to be removed before another can be chosen.
        If MasterBookId > 0 Then
            MessageBox.Show("Ya hay un book maestro; quítelo para elegir otro.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        LoadMasterBook(SelectBookXtraUserControl1.SelectedBookId)
    End Sub

    Private Sub AddBookSimpleButton_Click(sender As Object, e As EventArgs) Handles AddBookSimpleButton.Click
        If SelectBookXtraUserControl1.SelectedBookId <= 0 Then Return
        ' Complementary books are related to the master, so one must be chosen first.
        If MasterBookId <= 0 Then
            MessageBox.Show("Primero elija el book maestro.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        LoadComplementaryBook(SelectBookXtraUserControl1.SelectedBookId)
    End Sub

    ''' <summary>Takes the focused complementary book (or the master when none) back to the list.</summary>
    Private Sub DeleteBookSimpleButton_Click(sender As Object, e As EventArgs) Handles DeleteBookSimpleButton.Click
        ' A focused complementary book is removed first; the master is removed only when the
        ' complementary list has no focused node.
        Dim list As DevExpress.XtraTreeList.TreeList = If(ComplementaryTreeList.FocusedNode IsNot Nothing, ComplementaryTreeList, MasterBookTreeList)
        If list.FocusedNode Is Nothing Then Return
        Dim row As DataRowView = TryCast(list.GetDataRecordByNode(list.FocusedNode), DataRowView)
        If row Is Nothing Then Return
        ' The book is given back to the selection control before its row is removed from the list.
        SelectBookXtraUserControl1.ReactivateBook(CInt(row(0)))
        row.Row.Delete()
        ' AcceptChanges drops the deleted row from the table, so MasterBookId and
        ' ComplementaryBookIds no longer see it.
        CType(list.DataSource, DataTable).AcceptChanges()
        list.RefreshDataSource()
    End Sub

    Private Sub SeleccionDeBooksWizardPage_PageValidating(sender As Object, e As WizardPageValidatingEventArgs) Handles SeleccionDeBooksWizardPage.PageValidating
        ' Moving backward is never checked.
        If e.Direction <> Direction.Forward Then Return
        If MasterBookId <= 0 Then
            e.Valid = False
            e.ErrorText = "Es necesario elegir el book maestro."
            Return
        End If
        Dim bookBal As New CLS_Book
        ' The master is checked first, then each complementary book. Only books for which
        ' CheckAndGetExternalBookData returns True go to VerifyServerBook, and the loop stops at
        ' the first one it rejects.
        For Each bookId As Integer In {MasterBookId}.Concat(ComplementaryBookIds())
            Dim book As CLS_BookInfo = bookBal.GetBook(bookId)
            Dim connectionString As String = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
            If bookBal.CheckAndGetExternalBookData(book, connectionString) AndAlso Not VerifyServerBook(book.Name, bookId = MasterBookId, connectionString, e) Then Return
        Next
    End Sub

    Private Sub SeleccionDeBooksWizardPage_PageCommit(sender As Object, e As EventArgs) Handles SeleccionDeBooksWizardPage.PageCommit
        ' Relation panels are cleared, so revisiting the page does not add duplicates; one
        ' GetRelations call is made for each master–complementary pair.
        BookRelationsXtraUserControl1.RelationConainerXtraScrollableControl.Controls.Clear()
        For Each bookId As Integer In ComplementaryBookIds()
            GetRelations(MasterBookId, bookId)
        Next
    End Sub

#End Region

#Region "Relations and filters"

    Private Sub RelationshipsWizardPage_PageValidating(sender As Object, e As WizardPageValidatingEventArgs) Handles RelationshipsWizardPage.PageValidating
        ' Only a forward move needs a relation field for every complementary book.
        If e.Direction = Direction.Forward AndAlso Not BookRelationsXtraUserControl1.RelationConfigurationIsValid() Then
            e.Valid = False
            e.ErrorText = "Indique el campo de relación de cada book complementario."
        End If
    End Sub

    Private Sub RelationshipsWizardPage_PageCommit(sender As Object, e As EventArgs) Handles RelationshipsWizardPage.PageCommit
        LoadBooksForFilterSelection()
    End Sub

    ''' <summary>
    ''' Keeps the filters as report questions and prepares the field selection with the books of
    ''' the report.
    ''' </summary>
    Private Sub FilterSelectionWizardPage_PageCommit(sender As Object, e As EventArgs) Handles FilterSelectionWizardPage.PageCommit
        ' A new list on each commit; filters whose ask box is unchecked give no question.
        ReportQuestions = New List(Of CLS_ReportQuestionInfo)
        For Each filter As BuildFilterXtraUserControl In BuildFiltersXtraUserControl1.Filters()
            If filter.AskFilterCheckEdit.Checked Then
                ReportQuestions.Add(New CLS_ReportQuestionInfo With {
                    .ReportId = ReportId, .FilterName = filter.FilterName, .FilterPrompt = filter.FieldDescription,
                    .FieldType = filter.FieldType, .FieldTable = filter.HelpTableName, .FieldName = filter.FieldName,
                    .CompareOperator = CStr(filter.OperatorLookUpEdit.EditValue), .DefaultValue = filter.FilterValueTextEdit.Text,
                    .HelpId = filter.FieldHelpId, .Obligatorio = filter.ObligatorioCheckEdit.Checked, .SoloLectura = filter.ReadOnlyCheckEdit.Checked})
            End If
        Next
        ' The panel is cleared, then the select table is created before the book field controls
        ' (master first), and the selected fields are loaded last.
        FieldSelectionSplitContainerControl.Panel1.Controls.Clear()
        CreateSelectTable()
        CreateBookFieldsXtraUserControl(MasterBookId, True, True)
        For Each bookId As Integer In ComplementaryBookIds()
            CreateBookFieldsXtraUserControl(bookId, False, True)
        Next
        LoadSelectFields()
    End Sub

#End Region

#Region "Fields"

    ''' <summary>A checked field becomes a column of the report.</summary>
    Private Sub SelectFieldChecked(ByVal sender As Object, ByVal e As ItemCheckEventArgs)
        ' e.Index is the item's position in that book's field list. It is stored in the Index
        ' column, so unchecking can find the row by book and position.
        Dim book As BookFieldsXtraUserControl = CType(sender, BookFieldsXtraUserControl)
        Dim item As ListViewItem = book.lsvCampos.Items(e.Index)
        Dim fields As DataTable = CType(FieldsGridControl.DataSource, DataTable)
        Dim row As DataRow = fields.NewRow()
        row("BLOQUE") = book.BookId
        row("NOMBLOQUE") = book.GroupControl1.Text
        ' Section "D" takes the detail table and anything else the header table, with the name
        ' wrapped in brackets.
        row("TABLA") = String.Format("[{0}]", If(item.SubItems(1).Text.Trim.ToUpper = "D", book.DetailTableName, book.HeaderTableName))
        ' Val gives 0 when the sub-item text is not numeric.
        row("IDCAMPO") = CInt(Val(item.SubItems(2).Text))
        row("CAMPO") = item.Text
        row("NOMCOL") = item.SubItems(3).Text.Trim
        row("TIPOSEC") = item.SubItems(1).Text.Trim
        row("Index") = e.Index
        row("BookId") = book.BookId
        row("TIPOCAMPO") = item.SubItems(4).Text.Trim.ToUpper
        ' The count before the add puts the field at the end: with three fields, the new one gets
        ' ORDEN 3.
        row("ORDEN") = fields.Rows.Count
        fields.Rows.Add(row)
    End Sub

    Private Sub SelectFieldUnChecked(ByVal sender As Object, ByVal e As ItemCheckEventArgs)
        Dim book As BookFieldsXtraUserControl = CType(sender, BookFieldsXtraUserControl)
        Dim fields As DataTable = CType(FieldsGridControl.DataSource, DataTable)
        ' Rows match on both the book and the list position, since the same position can occur in
        ' several books.
        For Each row As DataRow In fields.Select(String.Format("BLOQUE = {0} AND Index = {1}", book.BookId, e.Index))
            row.Delete()
        Next
        fields.AcceptChanges()
    End Sub

    ''' <summary>Swaps the order of the focused field with the one before (Offset -1) or after (+1).</summary>
    Private Sub MoveField(ByVal Offset As Integer)
        Dim focused As DataRowView = TryCast(FieldsGridView.GetFocusedRow(), DataRowView)
        If focused Is Nothing Then Return
        Dim fields As DataTable = CType(FieldsGridControl.DataSource, DataTable)
        Dim order As Integer = CInt(focused("ORDEN"))
        ' With the focused field at ORDEN 2 and Offset -1, the row at 1 gets 2 and the focused one
        ' gets 1. At either end no neighbour exists and nothing moves.
        Dim other As DataRow() = fields.Select(String.Format("ORDEN = {0}", order + Offset))
        If other.Length = 0 Then Return
        other(0)("ORDEN") = order
        focused("ORDEN") = order + Offset
    End Sub

    Private Sub UpSimpleButton_Click(sender As Object, e As EventArgs) Handles UpSimpleButton.Click
        MoveField(-1)
    End Sub

    Private Sub DownSimpleButton_Click(sender As Object, e As EventArgs) Handles DownSimpleButton.Click
        MoveField(1)
    End Sub

    ''' <summary>Adds a calculated column: a SQL expression over the fields, with its own name.</summary>
    Private Sub FormulaSimpleButton_Click(sender As Object, e As EventArgs) Handles FormulaSimpleButton.Click
        ' InputBox returns an empty string on Cancel, so cancelling either prompt adds nothing.
        Dim formula As String = InputBox("Expresión de la columna (SQL):", "Fórmula").Trim
        If formula = "" Then Return
        Dim name As String = InputBox("Nombre de la columna:", "Fórmula").Trim
        If name = "" Then Return
        Dim fields As DataTable = CType(FieldsGridControl.DataSource, DataTable)
        Dim row As DataRow = fields.NewRow()
        ' A formula row has no book: NOMCOL holds the SQL expression, CAMPO and ALIAS hold the
        ' given name, and FIELD_TYPE marks it as FORMULA.
        row("NOMBLOQUE") = "FORMULACIÓN"
        row("CAMPO") = name
        row("NOMCOL") = formula
        row("ALIAS") = name
        row("FIELD_TYPE") = "FORMULA"
        row("ORDEN") = fields.Rows.Count
        fields.Rows.Add(row)
    End Sub

    Private Sub SelectFieldsGridWizardPage_PageValidating(sender As Object, e As WizardPageValidatingEventArgs) Handles SelectFieldsGridWizardPage.PageValidating
        If e.Direction <> Direction.Forward Then Return
        Try
            ' ValidateFieldNames returning False blocks the move; an exception blocks it too and
            ' shows its message as the error text.
            If Not ValidateFieldNames() Then e.Valid = False
        Catch ex As Exception
            e.Valid = False
            e.ErrorText = ex.Message
        End Try
    End Sub

    ''' <summary>Builds the query of the report and shows its books side by side.</summary>
    Private Sub SelectFieldsGridWizardPage_PageCommit(sender As Object, e As EventArgs) Handles SelectFieldsGridWizardPage.PageCommit
        ' The query is built from the fields table before the book diagram is drawn.
        QueryMemoEdit.Text = GenerateSQLStatement()
        GraficoXtraScrollableControl.Controls.Clear()
        For Each bookId As Integer In {MasterBookId}.Concat(ComplementaryBookIds())
            ' One control is added per book, master first, each at 220 by 160;
            ' SetGraphicsPositions then lays them out.
            GraficoXtraScrollableControl.Controls.Add(New BookFieldsXtraUserControl(bookId) With {.isMasterBook = (bookId = MasterBookId), .Size = New Drawing.Size(220, 160)})
        Next
        SetGraphicsPositions()
    End Sub

#End Region

#Region "Query, preview and save"

    Private Sub GraficWizardPage_PageCommit(sender As Object, e As EventArgs) Handles GraficWizardPage.PageCommit
        Try
            ' Runs whatever text the query editor holds. On failure a message is shown, but the
            ' commit still goes ahead with the old preview.
            PreviewGridControl.DataSource = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(QueryMemoEdit.Text, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
            PreviewGridView.PopulateColumns()
        Catch ex As Exception
            MessageBox.Show(String.Format("No fue posible ejecutar la consulta: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub PreviewWizardPage_PageCommit(sender As Object, e As EventArgs) Handles PreviewWizardPage.PageCommit
        ' The existing report's name is suggested only when the name box is empty.
        If ReportNameTextEdit.Text.Trim = "" AndAlso ReportInfo IsNot Nothing Then ReportNameTextEdit.Text = ReportInfo.Name
    End Sub

    Private Sub SaveReportWizardPage_PageValidating(sender As Object, e As WizardPageValidatingEventArgs) Handles SaveReportWizardPage.PageValidating
        ' Saving needs a report name when moving forward.
        If e.Direction = Direction.Forward AndAlso ReportNameTextEdit.Text.Trim = "" Then
            e.Valid = False
            e.ErrorText = "Escriba el nombre del reporte."
        End If
    End Sub

    Private Sub SaveReportWizardPage_PageCommit(sender As Object, e As EventArgs) Handles SaveReportWizardPage.PageCommit
        Try
            If m_ReportBAL Is Nothing Then m_ReportBAL = New CLS_ReportBAL
            ' A new report starts as basic and active; an existing one keeps its own flags.
            If ReportInfo Is Nothing Then ReportInfo = New CLS_ReportInfo With {.IsBasic = True, .IsActive = True}
            With ReportInfo
                .Name = ReportNameTextEdit.Text.Trim
                .Description = DescriptionTextEdit.Text.Trim
                .SQLStatement = QueryMemoEdit.Text
                .Configuration = GenerateReportConfigurationLayout()
                .ActualizarPorChk = ActualizarPorChkCheckEdit.Checked
            End With
            ' ReportId takes the id SaveReport returns; an exception is only shown, and the wizard
            ' is not stopped.
            ReportId = SaveReport()
        Catch ex As Exception
            MessageBox.Show(String.Format("SaveReportWizardPage_PageCommit: {0}", ex.Message))
        End Try
    End Sub

#End Region

End Class
End Namespace
