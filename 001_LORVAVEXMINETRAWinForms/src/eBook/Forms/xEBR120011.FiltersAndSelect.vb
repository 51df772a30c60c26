' Builds the field-selection and filter side of the report designer: it creates a field list
' control per book, restores saved selections and filters from a semicolon-separated configuration
' string, checks the selected fields, and turns them into a SQL statement. The DataTable that
' CreateSelectTable puts behind FieldsGridControl is the shared state: the loaders, the checks and
' GenerateSelect all read or fill it, so it must exist before any of them run. The old-format
' loaders act only on a ReportInfo with a positive Id whose configuration contains "@BQM=". They
' match saved entries against list items of the BookFieldsXtraUserControl instances already placed
' in the two split panels, so those controls must be created first.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls
Imports LORVAVEX.MINETRA.WinForms.eBook.Reports

Namespace eBook.Forms
Partial Class xEBR120011

#Region "Properties"

    Public Property ReportInfo As CLS_ReportInfo
#End Region

#Region "Methods"

#Region ";)"

    ''' <summary>
    ''' Creates one field list control for a book and places it in one of two panels. With
    ''' EnableCheck False it goes to the filter panel, where a double-click starts a filter. With
    ''' EnableCheck True it goes to the field-selection panel with check and uncheck handlers, and
    ''' rows already in ReportDataSet1.FieldsXtraUserControl are replayed onto it and onto the grid.
    ''' </summary>
    Private Function CreateBookFieldsXtraUserControl(ByVal BookId As Integer,
                                                     ByVal IsMasterBook As Boolean,
                                                     ByVal EnableCheck As Boolean) As Boolean

        Dim objBLLBook As New CLS_Book
        ' The book is read by Id first, since the external-data check and the control constructor
        ' both need its info.
        Dim objBookInfo As CLS_BookInfo = objBLLBook.GetBook(BookId)
        Dim connectionString As String = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString

        ' The result picks the constructor below. When True, the control is also given the system
        ' connection string; otherwise it is built from the book Id alone.
        Dim externalData As Boolean = objBLLBook.CheckAndGetExternalBookData(objBookInfo, connectionString)

        Dim BookFieldsXtraUserControl1 As BookFieldsXtraUserControl

        If externalData = False Then
            BookFieldsXtraUserControl1 = New BookFieldsXtraUserControl(objBookInfo.Id)
        Else
            BookFieldsXtraUserControl1 = New BookFieldsXtraUserControl(objBookInfo.Id,
                                                                       connectionString)
        End If

        With BookFieldsXtraUserControl1
            .isMasterBook = IsMasterBook
            .EnableCheck = EnableCheck
            ' With at least one complementary book in the tree, several field controls share the
            ' panel, so each docks to the top and they stack. With none, the single master control
            ' fills the panel.
            If Me.ComplementaryTreeList.Nodes.FirstNode IsNot Nothing Then
                .Dock = DockStyle.Top
            Else
                .Dock = DockStyle.Fill
            End If
            If EnableCheck = False Then
                Me.FilterSplitContainerControl.Panel1.Controls.Add(BookFieldsXtraUserControl1)
            End If
            ' BringToFront moves the control to the front of its parent's z-order, which also
            ' fixes its place among the other docked controls.
            .BringToFront()

            If EnableCheck = False Then AddHandler .FieldDoubleClick, AddressOf FilterFieldDoubleClick
            If EnableCheck Then Me.FieldSelectionSplitContainerControl.Panel1.Controls.Add(BookFieldsXtraUserControl1)

            If EnableCheck Then AddHandler .FieldChecked, AddressOf SelectFieldChecked
            If EnableCheck Then AddHandler .FieldUnchecked, AddressOf SelectFieldUnChecked
        End With

        ' Replays a stored layout, such as the FieldsXtraUserControl rows that
        ' GenerateReportConfigurationLayout writes. The work is done only for selection controls
        ' (EnableCheck True).
        If Me.ReportDataSet1.FieldsXtraUserControl IsNot Nothing AndAlso
           Me.ReportDataSet1.FieldsXtraUserControl.Rows.Count > 0 Then
            If EnableCheck Then
                For Each FieldsXtraUserControlRow As ReportsDataSet.FieldsXtraUserControlRow In Me.ReportDataSet1.FieldsXtraUserControl.Rows

                    ' Rows whose ColumnName is "FORMULACIÓN" (case-insensitive) do not come from a
                    ' book's list, so they go straight into the grid table as new rows instead of
                    ' checking a list item.
                    If String.Compare(FieldsXtraUserControlRow.ColumnName, "FORMULACIÓN", True) = 0 Then

                        Dim FieldsTable As DataTable = Me.FieldsGridControl.DataSource
                        Dim FieldsRow As DataRow = FieldsTable.NewRow()

                        FieldsRow("NOMBLOQUE") = FieldsXtraUserControlRow.ColumnName
                        FieldsRow("CAMPO") = FieldsXtraUserControlRow.FieldName
                        ' ORDEN takes the current row count, so rows keep the order they were
                        ' added in: the first gets 0, the next 1.
                        FieldsRow("ORDEN") = FieldsTable.Rows.Count

                        Dim addRow As Boolean
                        ' Each optional column is copied only when the stored table has it and the
                        ' value is not DBNull. If any read throws, addRow stays False and the row
                        ' is skipped with no message.
                        Try
                            If FieldsXtraUserControlRow.Table.Columns.Contains("FieldType") Then
                                If Not IsDBNull(FieldsXtraUserControlRow.FieldType) Then
                                    FieldsRow("FIELD_TYPE") = FieldsXtraUserControlRow.FieldType.ToString.Trim
                                End If
                            End If
                            If FieldsXtraUserControlRow.Table.Columns.Contains("Alias") Then
                                If Not IsDBNull(FieldsXtraUserControlRow._Alias) Then
                                    FieldsRow("ALIAS") = FieldsXtraUserControlRow._Alias.ToString.Trim
                                End If
                            End If
                            If FieldsXtraUserControlRow.Table.Columns.Contains("Formula") Then
                                If Not IsDBNull(FieldsXtraUserControlRow.Formula) Then
                                    FieldsRow("NOMCOL") = FieldsXtraUserControlRow.Formula.ToString.Trim
                                End If
                            End If
                            addRow = True
                        Catch ex As Exception

                        End Try

                        If addRow = True Then
                            FieldsTable.Rows.Add(FieldsRow)
                        End If

                    Else

                        ' For a book field, the stored Index is the item's position in lsvCampos.
                        ' It is used only on the control whose BookId matches the row, and that
                        ' item is selected and checked.
                        If BookFieldsXtraUserControl1.BookId = FieldsXtraUserControlRow.BookId Then
                            Dim lst As New ListViewItem
                            lst = BookFieldsXtraUserControl1.lsvCampos.Items(FieldsXtraUserControlRow.Index)
                            If Not lst Is Nothing Then
                                lst.Selected = True
                                lst.Checked = True
                            End If
                        End If

                    End If

                Next
            End If

        End If

        Return Nothing

    End Function

    ''' <summary>
    ''' Returns True when there is nothing old-format to load. If anything throws, the error is
    ''' shown and the function ends without a Return, so the result is the default False.
    ''' </summary>
    Private Function LoadReportFilters() As Boolean
        Try

            If Me.ReportInfo IsNot Nothing Then
                If Me.ReportInfo.Id > 0 Then
                    If Not String.IsNullOrEmpty(Me.ReportInfo.Configuration) Then
                        If InStr(Me.ReportInfo.Configuration, "@BQM=") > 0 Then
                            Return LoadReportFiltersOldWay(ReportInfo.Configuration)
                        End If
                    End If
                End If
            End If


            Return True

        Catch ex As Exception
            MessageBox.Show("LoadReportFilters(" & ex.TargetSite.Name & "): " &
                            ex.Message, "Error")
        End Try
    End Function

    Private Function LoadReportFiltersOldWay(ByVal ReportConfiguration As String) As Boolean

        Dim rows() As String = Split(ReportConfiguration, ";")

        If rows.Length > 0 Then
            For Each Value As String In rows
                If Value IsNot Nothing Then
                    ' validamos que no este vacio 
                    If Not Value.Trim = String.Empty Then
                        ' validamos que contenga informacion 
                        If Value.Length > 8 Then
                            ' buscamos la cadena que indicara los campos seleccionados
                            If InStr(Value.Trim, "@FTROS=") > 0 Then
                                ' Mid from position 8 drops the 7 characters of "@FTROS=",
                                ' assuming the trimmed segment starts with it. For example,
                                ' "@FTROS=1,5,..." becomes "1,5,...".
                                Dim FieldsString() As String = Split(Mid(Value.Trim, 8), "?")
                                If FieldsString.Length > 0 Then
                                    For Each Value2 As String In FieldsString
                                        ' validamos que no este vacio 
                                        If Value2 IsNot Nothing Then
                                            ' validamos que no este vacio 
                                            If Not Value2.Trim = String.Empty Then
                                                Dim FilterString() As String = Split(Value2, ",")
                                                ' A filter whose value contains a comma splits into
                                                ' more than nine parts and is skipped, like any
                                                ' entry with fewer parts.
                                                If FilterString.Length = 9 Then

                                                    ' Errors are caught per filter, so a bad entry shows
                                                    ' a message and the loop moves on to the next one.
                                                    Try
                                                        ' Each control in the filter panel must be a
                                                        ' BookFieldsXtraUserControl, or the loop cast throws
                                                        ' into the Catch below.
                                                        For Each Control As BookFieldsXtraUserControl In Me.FilterSplitContainerControl.Panel1.Controls
                                                            If Control.BookId = CInt(FilterString(1).Trim) Then

                                                                For Each Item As ListViewItem In Control.lsvCampos.Items
                                                                    ' Subitem 3 of a list item holds the text compared
                                                                    ' with the saved field name in part 2. Exit For
                                                                    ' below stops at the first match in each control.
                                                                    If Item.SubItems(3).Text.Trim = FilterString(2).Trim Then
                                                                        ' unhook 
                                                                        RemoveHandler Control.FieldDoubleClick, AddressOf FilterFieldDoubleClick
                                                                        ' select
                                                                        Item.Checked = True
                                                                        ' hook 
                                                                        AddHandler Control.FieldDoubleClick, AddressOf FilterFieldDoubleClick

                                                                        ' The book is read again by Id to fill in its Name
                                                                        ' and HeaderTableName, which the saved string does
                                                                        ' not carry.
                                                                        Dim Book As CLS_BookInfo =
                                                                            (New CLS_Book).GetBook(CInt(FilterString(1).ToString.Trim))

                                                                        Dim FilterControl As New BuildFilterXtraUserControl
                                                                        With FilterControl
                                                                            .BookName = Book.Name
                                                                            .FieldName = FilterString(2).Trim
                                                                            .FieldDescription = FilterString(3).Trim
                                                                            .SectionType = FilterString(4).Trim
                                                                            .FieldType = FilterString(5).Trim
                                                                            .HelpTableName = Book.HeaderTableName
                                                                            .FilterName =
                                                                                String.Format("@Ftro{0}", CInt(FilterString(0).Trim))
                                                                            .DisplayAskCheckEdit = True
                                                                            .ShowRemoveControlButton = True
                                                                        End With
                                                                        ' The control is added to the filter container
                                                                        ' before its editors are set below.
                                                                        FilterControl.AddControl(Me.BuildFiltersXtraUserControl1.FilterContainerXtraScrollableControl)
                                                                        Me.FilterId += +1

                                                                        With FilterControl
                                                                            .OperatorLookUpEdit.EditValue = FilterString(6).Trim
                                                                            ' For a "FECHA" field (case-insensitive), the value
                                                                            ' goes to the date editor only when IsDate accepts
                                                                            ' it, so a bad date leaves the editor empty. Every
                                                                            ' other type puts the text into the text editor.
                                                                            If String.Compare(FilterString(5).Trim, "FECHA", True) = 0 Then
                                                                                If IsDate(FilterString(8).Trim) Then
                                                                                    .FilterValueDateEdit.EditValue = CDate(FilterString(8).Trim)
                                                                                End If
                                                                            Else
                                                                                .FilterValueTextEdit.EditValue = FilterString(8).Trim
                                                                            End If
                                                                            If FilterString(7).Trim = "1" Then
                                                                                .AskFilterCheckEdit.Checked = True
                                                                            End If
                                                                        End With
                                                                        ' Keeps FilterId above every loaded number so new
                                                                        ' filters do not reuse one. For example, FilterId 2
                                                                        ' becomes 3 after the increment, and a saved number
                                                                        ' 5 then raises it to 6.
                                                                        If Me.FilterId <= CInt(FilterString(0).Trim) Then
                                                                            Me.FilterId = CInt(FilterString(0).Trim) + 1
                                                                        End If
                                                                        Exit For
                                                                    End If
                                                                Next
                                                            End If
                                                        Next
                                                    Catch ex As Exception
                                                        MessageBox.Show("LoadReportFiltersOldWay(" & ex.TargetSite.Name & "): " &
                                                                        ex.Message, "Error")
                                                    End Try
                                                End If
                                            End If
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        End If

    End Function

    ''' <summary>
    ''' Keeps, in order, only the characters of the trimmed input that appear in AllowedCharacters.
    ''' For example, "  a-b1 " with "ab1" allowed gives "ab1". If an exception occurs, such as a
    ''' Nothing input, the error is shown and "" is returned.
    ''' </summary>
    Public Function CleanString(ByVal OriginalString As String,
                                ByVal AllowedCharacters As String) As String

        Dim CleanedString As String = ""

        Try

            Dim pom As String = ""
            Dim X As Integer

            For X = 1 To OriginalString.Trim.Length
                ' InStr gives the 1-based position of the character in the allowed set, or 0 if it
                ' is absent, and If treats any nonzero position as True.
                If InStr(AllowedCharacters, Mid(OriginalString.Trim, X, 1)) Then
                    pom = pom + Mid(OriginalString.Trim, X, 1)
                End If
            Next X

            CleanedString = pom

        Catch ex As Exception
            MessageBox.Show("CleanString(" & ex.TargetSite.Name & "): " &
                            ex.Message & " : " & vbCrLf & ex.StackTrace)
        End Try

        Return CleanedString

    End Function

    ''' <summary>
    ''' Creates the grid's backing table only when the grid has no source yet. Later calls leave the
    ''' existing table and its rows in place.
    ''' </summary>
    Private Function CreateSelectTable() As Boolean

        Try
            If Me.FieldsGridControl.DataSource Is Nothing Then
                Dim SelectTable As New DataTable("SelectFields")

                ' ID numbers rows automatically, so loaders that build rows with NewRow never set
                ' it.
                SelectTable.Columns.Add(New DataColumn("ID", GetType(Int32)) With {.AutoIncrement = True})
                SelectTable.Columns.Add("BLOQUE", GetType(Integer))
                SelectTable.Columns.Add("NOMBLOQUE", GetType(String))
                SelectTable.Columns.Add("TABLA", GetType(String))
                SelectTable.Columns.Add("IDCAMPO", GetType(Integer))
                SelectTable.Columns.Add("CAMPO", GetType(String))
                SelectTable.Columns.Add("NOMCOL", GetType(String))
                SelectTable.Columns.Add("TIPOSEC", GetType(String))
                SelectTable.Columns.Add("Index", GetType(Integer))
                SelectTable.Columns.Add("BookId", GetType(Integer))
                SelectTable.Columns.Add("TIPOCAMPO", GetType(String))
                SelectTable.Columns.Add("ALIAS", GetType(String))
                SelectTable.Columns.Add("ORDEN", GetType(Integer))
                SelectTable.Columns.Add("FIELD_TYPE", GetType(String))
                SelectTable.Columns.Add("HOURTYPE", GetType(String))


                With SelectTable
                    ' The defaults make a row with no type count as a plain data field ("DATO") in
                    ' GenerateSelect and ValidateNumericFields, and make its date format style 103
                    ' rather than 108.
                    .Columns("FIELD_TYPE").DefaultValue = "DATO"
                    .Columns("HOURTYPE").DefaultValue = "No"
                End With


                ' AllowNew False stops the view from adding blank rows, so rows enter only through
                ' code.
                SelectTable.DefaultView.AllowNew = False
                Me.FieldsGridControl.DataSource = SelectTable
            Else
                Dim SelectTable As DataTable = Me.FieldsGridControl.DataSource
            End If

            Return True
        Catch ex As Exception
            MessageBox.Show("CreateSelectTable(" & ex.TargetSite.Name & "): " &
                            ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Like LoadReportFilters, this acts only on old-format configurations. It returns True
    ''' otherwise, and on an exception it shows the error and returns the default False.
    ''' </summary>
    Private Function LoadSelectFields() As Boolean

        Try

            If Me.ReportInfo IsNot Nothing Then
                If Me.ReportInfo.Id > 0 Then
                    If Not String.IsNullOrEmpty(Me.ReportInfo.Configuration) Then
                        If InStr(Me.ReportInfo.Configuration, "@BQM=") > 0 Then
                            Return LoadSelectFieldsOldWay(Me.ReportInfo.Configuration)
                        End If
                    End If
                End If
            End If

            Return True

        Catch ex As Exception
            MessageBox.Show("LoadSelectFields(" & ex.TargetSite.Name & "): " &
                            ex.Message, "Error")
        End Try

    End Function

    Private Function LoadSelectFieldsOldWay(ByVal ReportConfiguration As String) As Boolean

        Dim rows() As String = Split(ReportConfiguration, ";")

        If rows.Length > 0 Then
            For Each Value As String In rows

                If Value IsNot Nothing Then

                    ' validamos que no este vacio 
                    If Not Value.Trim = String.Empty Then
                        ' validamos que contenga informacion 
                        If Value.Length > 7 Then
                            ' buscamos la cadena que indicara los campos seleccionados
                            If InStr(Value.Trim, "@CPOS=") > 0 Then
                                ' Mid from position 7 drops the 6 characters of "@CPOS=", assuming
                                ' the trimmed segment starts with it. For example,
                                ' "@CPOS=3|Ventas|..." becomes "3|Ventas|...".
                                Dim FieldsString() As String = Split(Mid(Value.Trim, 7), "?")
                                If FieldsString.Length > 0 Then
                                    For Each Value2 As String In FieldsString
                                        ' validamos que no este vacio 
                                        If Value2 IsNot Nothing Then
                                            ' validamos que no este vacio 
                                            If Not Value2.Trim = String.Empty Then
                                                Dim FieldsString3() As String
                                                If InStr(Value2, "|") > 0 Then
                                                    FieldsString3 = Split(Value2, "|")
                                                Else
                                                    FieldsString3 = Split(Value2, ",")
                                                End If
                                                ' Entries with fewer than nine parts are skipped,
                                                ' since every part up to ALIAS is read by index.
                                                If FieldsString3.Length < 9 Then
                                                    Continue For
                                                End If
                                                ' Errors are caught per field, so one bad entry
                                                ' shows a message and loading goes on with the next.
                                                Try
                                                    Dim FieldsTable As DataTable = Me.FieldsGridControl.DataSource

                                                    If FieldsString3.Length >= 10 Then
                                                        ' A tenth part equal to "FORMULA" (case-insensitive)
                                                        ' marks an entry with no list item behind it, so it
                                                        ' is added to the grid directly without looking for
                                                        ' a book control.
                                                        If FieldsString3(9).Trim.ToUpper = "FORMULA" Then
                                                            Dim FieldsRow As DataRow = FieldsTable.NewRow

                                                            FieldsRow("BLOQUE") = FieldsString3(0).Trim
                                                            FieldsRow("NOMBLOQUE") = FieldsString3(1).Trim
                                                            FieldsRow("TABLA") = FieldsString3(2).Trim
                                                            FieldsRow("IDCAMPO") = FieldsString3(3).Trim
                                                            FieldsRow("CAMPO") = FieldsString3(4).Trim
                                                            FieldsRow("NOMCOL") = FieldsString3(5).Trim
                                                            FieldsRow("TIPOSEC") = FieldsString3(6).Trim
                                                            FieldsRow("TIPOCAMPO") = FieldsString3(7).Trim
                                                            FieldsRow("ALIAS") = FieldsString3(8).Trim
                                                            FieldsRow("ORDEN") = FieldsTable.Rows.Count
                                                            If FieldsString3.Length >= 10 Then
                                                                FieldsRow("FIELD_TYPE") = FieldsString3(9).Trim
                                                            End If
                                                            FieldsTable.Rows.Add(FieldsRow)

                                                        Else
                                                            ' Each control in the selection panel must be a
                                                            ' BookFieldsXtraUserControl, or the cast throws. The
                                                            ' item found is the first whose subitem 3 equals
                                                            ' part 5 (NOMCOL).
                                                            For Each Control As BookFieldsXtraUserControl In Me.FieldSelectionSplitContainerControl.Panel1.Controls
                                                                If Control.BookId = CInt(FieldsString3(0).Trim) Then
                                                                    For Each Item As ListViewItem In Control.lsvCampos.Items
                                                                        ' SelectFieldChecked is detached while Checked is
                                                                        ' set so it is not invoked for this load. The grid
                                                                        ' row is built here instead, with ORDEN equal to the
                                                                        ' current row count.
                                                                        If Item.SubItems(3).Text.Trim = FieldsString3(5).Trim Then
                                                                            ' unhook 
                                                                            RemoveHandler Control.FieldChecked, AddressOf SelectFieldChecked
                                                                            ' select
                                                                            Item.Checked = True
                                                                            ' hook 
                                                                            AddHandler Control.FieldChecked, AddressOf SelectFieldChecked

                                                                            Dim FieldsRow As DataRow = FieldsTable.NewRow

                                                                            FieldsRow("BLOQUE") = FieldsString3(0).Trim
                                                                            FieldsRow("NOMBLOQUE") = FieldsString3(1).Trim
                                                                            FieldsRow("TABLA") = FieldsString3(2).Trim
                                                                            FieldsRow("IDCAMPO") = FieldsString3(3).Trim
                                                                            FieldsRow("CAMPO") = FieldsString3(4).Trim
                                                                            FieldsRow("NOMCOL") = FieldsString3(5).Trim
                                                                            FieldsRow("TIPOSEC") = FieldsString3(6).Trim
                                                                            FieldsRow("TIPOCAMPO") = FieldsString3(7).Trim
                                                                            FieldsRow("ALIAS") = FieldsString3(8).Trim
                                                                            FieldsRow("ORDEN") = FieldsTable.Rows.Count
                                                                            If FieldsString3.Length >= 10 Then
                                                                                FieldsRow("FIELD_TYPE") = FieldsString3(9).Trim
                                                                            End If
                                                                            FieldsTable.Rows.Add(FieldsRow)

                                                                            Exit For
                                                                        End If
                                                                    Next
                                                                End If
                                                            Next
                                                        End If
                                                    Else
                                                        ' With only nine parts there is no FIELD_TYPE, so
                                                        ' the entry is always treated as a book field, and
                                                        ' the new row keeps the table default "DATO".
                                                        For Each Control As BookFieldsXtraUserControl In Me.FieldSelectionSplitContainerControl.Panel1.Controls
                                                            If Control.BookId = CInt(FieldsString3(0).Trim) Then
                                                                For Each Item As ListViewItem In Control.lsvCampos.Items
                                                                    If Item.SubItems(3).Text.Trim = FieldsString3(5).Trim Then
                                                                        ' unhook 
                                                                        RemoveHandler Control.FieldChecked, AddressOf SelectFieldChecked
                                                                        ' select
                                                                        Item.Checked = True
                                                                        ' hook 
                                                                        AddHandler Control.FieldChecked, AddressOf SelectFieldChecked

                                                                        Dim FieldsRow As DataRow = FieldsTable.NewRow

                                                                        FieldsRow("BLOQUE") = FieldsString3(0).Trim
                                                                        FieldsRow("NOMBLOQUE") = FieldsString3(1).Trim
                                                                        FieldsRow("TABLA") = FieldsString3(2).Trim
                                                                        FieldsRow("IDCAMPO") = FieldsString3(3).Trim
                                                                        FieldsRow("CAMPO") = FieldsString3(4).Trim
                                                                        FieldsRow("NOMCOL") = FieldsString3(5).Trim
                                                                        FieldsRow("TIPOSEC") = FieldsString3(6).Trim
                                                                        FieldsRow("TIPOCAMPO") = FieldsString3(7).Trim
                                                                        FieldsRow("ALIAS") = FieldsString3(8).Trim
                                                                        FieldsRow("ORDEN") = FieldsTable.Rows.Count
                                                                        If FieldsString3.Length >= 10 Then
                                                                            FieldsRow("FIELD_TYPE") = FieldsString3(9).Trim
                                                                        End If
                                                                        FieldsTable.Rows.Add(FieldsRow)

                                                                        Exit For
                                                                    End If
                                                                Next
                                                            End If
                                                        Next
                                                    End If

                                                Catch ex As Exception
                                                    MessageBox.Show("LoadSelectFieldsOldWay(" & ex.TargetSite.Name & "): " &
                                                                    ex.Message, "Error")
                                                End Try
                                            End If
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    End If
                End If

            Next
        End If

        Return True

    End Function

    ''' <summary>
    ''' The effective name of each current row is its ALIAS, or NOMCOL when the alias is blank,
    ''' compared in upper case. For example, two "Total" columns pass only if at least one has an
    ''' alias, such as "Suma". A duplicate or a blank NOMCOL throws, and the caller must handle it.
    ''' An empty grid shows a message and returns False.
    ''' </summary>
    Private Function ValidateFieldNames() As Boolean
        Dim Table As DataTable = Me.FieldsGridControl.DataSource
        Dim Rows() As DataRow = Table.Select("", "", DataViewRowState.CurrentRows)
        If Rows.Length > 0 Then
            Dim ColumnNameListByTableName As New Generic.List(Of String)
            For Each Row As DataRow In Rows
                If Not Row("NOMCOL").ToString.Trim = String.Empty Then
                    Dim ColumnName As String = Row("NOMCOL").ToString.Trim.ToUpper
                    If Not Row("ALIAS").ToString.Trim = String.Empty Then
                        ColumnName = Row("ALIAS").ToString.Trim.ToUpper
                    End If
                    If ColumnNameListByTableName.Contains(ColumnName) Then
                        Throw New Exception(String.Format("La columna [{0}] está duplicada, favor de utilizar los alias.", ColumnName))
                    Else
                        ColumnNameListByTableName.Add(ColumnName)
                    End If
                Else
                    Throw New Exception("Existe una columna mal creada, favor de revisar.")
                End If
            Next
            Return True
        Else
            MessageBox.Show("Debe seleccionar al menos un campo",
                            "Importante",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Error)
            Return False
        End If

    End Function

    ''' <summary>
    ''' Needs at least one current row that is both a data field and numeric, matched exactly on
    ''' 'DATO' and 'NUMERO'. Otherwise it throws rather than returning False.
    ''' </summary>
    Private Function ValidateNumericFields() As Boolean
        Dim Table As DataTable = Me.FieldsGridControl.DataSource
        Dim Rows() As DataRow = Table.Select("FIELD_TYPE = 'DATO' AND TIPOCAMPO = 'NUMERO'", "", DataViewRowState.CurrentRows)

        If Rows.Length <= 0 Then
            Throw New Exception("Es necesario que el área de trabajo contenga al menos un campo numérico")
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Gives each distinct TABLA value an alias in the order first met. For example, tables A, B, A
    ''' map to A→T1 and B→T2. The same map is passed to all three clause builders so they use the
    ''' same aliases.
    ''' </summary>
    Private Function GenerateSQLStatement() As String
        Dim FieldsTable As DataTable = Me.FieldsGridControl.DataSource
        Dim DistinctDataTable As DataTable = FieldsTable.DefaultView.ToTable(True, New String() {"TABLA"})
        Dim MappedDataTable As New Hashtable
        Dim i As Integer = 0
        For Each Row As DataRow In DistinctDataTable.Rows
            i += 1
            ' Hashtable.Add throws on a repeated key, which cannot happen here because the
            ' distinct view has one row per TABLA value.
            MappedDataTable.Add(Row("TABLA"), String.Format("T{0}", i))
        Next
        Dim statement As String = "SELECT " &
                                   Me.GenerateSelect(MappedDataTable) &
                                   " FROM " & Me.GenerateFrom(MappedDataTable) &
                                   " WHERE " & Me.GenerateWhere(MappedDataTable)

        ' Line breaks are removed so the statement ends up on one line.
        statement = Replace(statement, vbCrLf, String.Empty)

        Return statement
    End Function

    ''' <summary>
    ''' Builds the comma-separated SELECT list from current rows sorted by ORDEN. A "DATO" row is
    ''' emitted only when it has both TABLA and NOMCOL. Any other row is emitted as a formula only
    ''' when it has both Alias and NOMCOL.
    ''' </summary>
    Private Function GenerateSelect(ByVal tablesAlias As Hashtable) As String
        Dim SelectFields As String = ""
        Dim FieldsTable As DataTable = Me.FieldsGridControl.DataSource
        Dim Rows() As DataRow = FieldsTable.Select("", "ORDEN", DataViewRowState.CurrentRows)


        For Each SelectRow As DataRow In Rows
            Dim FieldName As String = ""
            'valida que solo se tome en cuenta el tipo DATO
            If SelectRow("FIELD_TYPE").ToString.Trim.ToUpper = "DATO" Then
                If Not SelectRow("TABLA").ToString.Trim = String.Empty AndAlso
                   Not SelectRow("NOMCOL").ToString.Trim = String.Empty Then
                    ' SQL Server CONVERT styles: 108 gives the time (hh:mi:ss) when HOURTYPE is
                    ' "Si", and 103 gives the date as dd/mm/yyyy otherwise. For example, table
                    ' alias T1 and column Fecha give convert(varchar,T1.[Fecha],108).
                    If SelectRow("TIPOCAMPO").ToString.Trim = "FECHA" Then
                        If SelectRow("HOURTYPE").ToString.Trim = "Si" Then
                            FieldName = "convert(varchar," & tablesAlias(SelectRow("TABLA").ToString.Trim) & "." & QuoteIdentifier(SelectRow("NOMCOL").ToString.Trim) & ",108)"
                        Else
                            FieldName = "convert(varchar," & tablesAlias(SelectRow("TABLA").ToString.Trim) & "." & QuoteIdentifier(SelectRow("NOMCOL").ToString.Trim) & ",103)"
                        End If
                    Else
                        FieldName = tablesAlias(SelectRow("TABLA").ToString.Trim) & "." & QuoteIdentifier(SelectRow("NOMCOL").ToString.Trim)
                    End If
                    ' The "Alias" lookup resolves to the ALIAS column because DataTable column
                    ' names match case-insensitively when only one name fits. IIf evaluates both
                    ' branches, so QuoteIdentifier runs even for a blank alias.
                    FieldName = FieldName & IIf(Not SelectRow("Alias").ToString.Trim = String.Empty,
                                                                        " As " & QuoteIdentifier(SelectRow("Alias").ToString.Trim),
                                                                        "")


                    ' The first field is taken as is, and later ones are appended after ", ".
                    SelectFields = IIf(SelectFields = String.Empty,
                                        FieldName,
                                        SelectFields & ", " & FieldName)
                End If
                ' se agrega el nuevo tipo de campo formula
            ElseIf SelectRow("Alias").ToString.Trim = String.Empty = False AndAlso
                SelectRow("NOMCOL").ToString.Trim = String.Empty = False Then
                ' For formula rows, NOMCOL holds the expression itself and is copied into the list
                ' unquoted. Only the alias is bracketed. The condition above reads as (x = "") =
                ' False, that is, both values are non-blank.
                FieldName = SelectRow("NOMCOL").ToString.Trim & " As " & QuoteIdentifier(SelectRow("Alias").ToString.Trim)
                SelectFields = IIf(SelectFields = String.Empty,
                                       FieldName,
                                       SelectFields & ", " & FieldName)
            End If
        Next
        Return SelectFields
    End Function

    ''' <summary>
    ''' Wraps a name in brackets and doubles any "]" inside it, so "a]b" becomes "[a]]b]".
    ''' </summary>
    Private Shared Function QuoteIdentifier(ByVal name As String) As String
        Return "[" & name.Replace("]", "]]") & "]"
    End Function

#End Region

#End Region

End Class
End Namespace
