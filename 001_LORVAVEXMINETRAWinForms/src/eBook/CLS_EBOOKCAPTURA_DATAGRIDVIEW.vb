' Grid control for entering a document's detail rows, where each column is built from a template
' field definition instead of being declared at design time. LoadColumns reads the Fields
' collection and the detail DataTable to create typed columns and to set the table's column
' defaults. The cell events and the editing control's key, keypress and double-click handlers then
' look up the current column's field to drive help, validation, linked-document browsing, file
' attachments and special functions. The bContinua flag is shared by every public entry point and
' handler, so a handler that changes cells or opens dialogs does not re-enter another guarded one.
' The Excel export and import pair round-trips the rows bound through DataSource, which the import
' reads as a DataTable.
Imports DevExpress.XtraGrid.Views.Grid

Namespace eBook
    Public Class CLS_EBOOKCAPTURA_DATAGRIDVIEW
        Inherits DataGridView

#Region "Declaración de variables"

        ''' <summary>
        ''' Re-entrancy guard shared by every guarded handler and by ExportDetailDataToTempExcel:
        ''' each checks it, sets it False while working and sets it back to True in Finally. Events
        ''' raised while a handler runs (a cell value written, a dialog shown, DoEvents pumped)
        ''' therefore skip their own guarded handlers. The helpers called from inside those handlers
        ''' (BindingFields, executeSpectialFunction, checkforUploadedFile) do not check it.
        ''' </summary>
        Private bContinua As Boolean = True

#End Region

#Region "Eventos del control"

        ''' <summary>
        ''' Created once in each constructor and reused; its single item is cleared and added again
        ''' on every right-click.
        ''' </summary>
        Private ContextMnu As ContextMenuStrip
        Private RowCommited As Boolean
        ''' <summary>
        ''' Raised with short hint text for the host form to show, for example the function keys
        ''' available on the entered cell; CellValidated raises it with an empty string to clear the
        ''' hint.
        ''' </summary>
        Public Event MyControlMessaging(ByVal sender As Object, e As LORVAVEX.EVRERA.EventArguments.CLS_MessageEventArgs)

#End Region

#Region "Variables privadas "

        ''' <summary>
        ''' Template fields that LoadColumns turns into columns; when it is Nothing or empty,
        ''' LoadColumns adds no columns at all, not even the hidden id column.
        ''' </summary>
        Private m_Fields As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
        ''' <summary>
        ''' Set by the host; used to recalculate document fields after each validated cell, handed
        ''' to help columns on F4 or double-click, and read in BindingFields to tell a new document
        ''' (blank number box) from an existing one.
        ''' </summary>
        Private m_objDocumentUI As CLS_Book_Document
        ''' <summary>
        ''' Zero means no book: checkforUploadedFile, OpenFile and DownloadFile do nothing until it
        ''' is positive. LoadColumns copies it into each text column, so it has to be set before
        ''' LoadColumns runs.
        ''' </summary>
        Private m_bookid As Integer = 0
        ''' <summary>
        ''' Only written here and reset to 0 by ClearDataGrid.
        ''' </summary>
        Private m_numdoc As Integer = 0

#End Region

#Region "Propiedades"
        ''' <summary>
        ''' Replacing the collection after LoadColumns does not rebuild the columns; only the next
        ''' LoadColumns call reads it.
        ''' </summary>
        Public Property Fields() As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
            Get
                Return m_Fields
            End Get
            Set(ByVal value As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection)
                m_Fields = value
            End Set
        End Property

        Public WriteOnly Property DocumentUI() As CLS_Book_Document
            Set(ByVal value As CLS_Book_Document)
                m_objDocumentUI = value
            End Set
        End Property

        Public WriteOnly Property BookId() As Integer
            Set(ByVal value As Integer)
                m_bookid = value
            End Set
        End Property

        ''' <summary>
        ''' Stores the number and then calls SetEnableRows.
        ''' </summary>
        Public WriteOnly Property NumDoc() As Integer
            Set(ByVal value As Integer)
                m_numdoc = value
                '
                SetEnableRows()
                '
            End Set
        End Property
#End Region

#Region "Constructores"

        ''' <summary>
        ''' With this constructor Fields must be assigned through the property before LoadColumns,
        ''' or no columns are created.
        ''' </summary>
        Public Sub New()
            ContextMnu = New ContextMenuStrip
        End Sub


        ''' <summary>
        ''' Keeps the given collection as the source for LoadColumns.
        ''' </summary>
        Public Sub New(Fields As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection)
            m_Fields = Fields
            ContextMnu = New ContextMenuStrip
        End Sub
#End Region

#Region "Métodos públicos "
        ''' <summary>
        ''' Adds one column per template field that has a matching column in dtDocument, in the
        ''' collection's order, after an optional hidden id column, and writes default values into
        ''' dtDocument's columns so rows created later start with them. Existing grid columns are
        ''' not removed first. Returns 0 on success and also when there is nothing to build (no
        ''' fields or no table); returns -1 after showing the error when any step throws, leaving
        ''' the columns added so far in place.
        ''' </summary>
        Public Function LoadColumns(ByVal dtDocument As DataTable) As Integer
            Try

                ' Fields whose trimmed name is not a column of dtDocument are skipped, so the
                ' table decides which fields appear; a field listed twice is added twice.
                If Not m_Fields Is Nothing AndAlso m_Fields.Count > 0 AndAlso Not dtDocument Is Nothing Then
                    'Agregar el campo oculto para el ID del detalle
                    If dtDocument.Columns.Contains("iddet") Then
                        Dim txOculta As New DataGridViewTextBoxColumn()
                            With txOculta
                                ''Definimos los datos que contiene este objeto 
                                .DataPropertyName = "iddet"
                                ''Definimos el texto que va a contener la cabecera de la columna 
                                .HeaderText = "id"
                                ''''Damos un nombre a la columna 
                                .Name = "iddet"
                                '''Hacemos que la columna no sea editable 
                                .ReadOnly = True
                                '''Impedimos que se pueda ordenar 
                                .SortMode = DataGridViewColumnSortMode.NotSortable
                                .Visible = False
                                .Width = 0
                            End With
                            Columns.Add(txOculta)
                    End If
                    For Each Field As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields In m_Fields
                        If Not Field Is Nothing AndAlso dtDocument.Columns.Contains(Field.FieldName.Trim) Then

                            ' The type is trimmed and upper-cased, so "fecha " and "FECHA" both
                            ' build a date column; any type other than FECHA and SINO falls to
                            ' Case Else.
                            Select Case Field.FieldType.Trim.ToUpper
                                Case "FECHA"
                                    ' HourType chooses between an hour column and a calendar
                                    ' column; both bind to the same field name.
                                    If Field.HourType Then
                                        Dim dgHourCol As New CLS_HourColumn

                                            With dgHourCol
                                                'Definimos los datos que contiene este objeto 
                                                .DataPropertyName = Field.FieldName
                                                'Definimos el texto que va a contener la cabecera de la columna 
                                                .HeaderText = Field.Description
                                                '''Damos un nombre a la columna 
                                                .Name = Field.FieldName
                                                '''Hacemos que la columna sea editable 
                                                .ReadOnly = Field.Read_Only
                                                '''Impedimos que se pueda ordenar 
                                                .SortMode = DataGridViewColumnSortMode.NotSortable
                                                .Visible = Not Field.Hide
                                                .Width = Field.Width
                                                ' When the field names an environment variable, its
                                                ' value becomes the table default, but only if it is
                                                ' not Nothing and IsDate accepts it; a non-date
                                                ' value leaves any previous default untouched.
                                                If Field.EnvironmentVariable > 0 Then
                                                    Dim curr_fecha = CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.GetEnvironmentVariableValue(Field.EnvironmentVariable)
                                                    If Not curr_fecha Is Nothing AndAlso IsDate(curr_fecha) Then
                                                        dtDocument.Columns(Field.FieldName.Trim).DefaultValue = curr_fecha
                                                    End If
                                                End If
                                            End With
                                            Columns.Add(dgHourCol)
                                    Else
                                        Dim dgCalendarCol As New CLS_CalendarColumn

                                            With dgCalendarCol
                                                'Definimos los datos que contiene este objeto 
                                                .DataPropertyName = Field.FieldName
                                                'Definimos el texto que va a contener la cabecera de la columna 
                                                .HeaderText = Field.Description
                                                '''Damos un nombre a la columna 
                                                .Name = Field.FieldName
                                                '''Hacemos que la columna sea editable 
                                                .ReadOnly = Field.Read_Only
                                                '''Impedimos que se pueda ordenar 
                                                .SortMode = DataGridViewColumnSortMode.NotSortable
                                                .Visible = Not Field.Hide
                                                .Width = Field.Width
                                                ' "HOY" fixes the default to the moment LoadColumns
                                                ' runs, not to the time each row is created. The
                                                ' environment-variable check that follows runs after
                                                ' it, so a valid date from the variable replaces it.
                                                If Field.DefaultValue = "HOY" Then
                                                    dtDocument.Columns(Field.FieldName.Trim).DefaultValue = Now
                                                End If
                                                If Field.EnvironmentVariable > 0 Then
                                                    Dim curr_fecha = CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.GetEnvironmentVariableValue(Field.EnvironmentVariable)
                                                    If Not curr_fecha Is Nothing AndAlso IsDate(curr_fecha) Then
                                                        dtDocument.Columns(Field.FieldName.Trim).DefaultValue = curr_fecha
                                                    End If
                                                End If
                                            End With
                                            Columns.Add(dgCalendarCol)
                                    End If
                                ' Yes/no fields become check box columns. A DefaultValue of "True"
                                ' or "1", compared without case, sets True as the default; "0" or
                                ' "False" set nothing, so new rows start with the table's own
                                ' default.
                                Case "SINO"
                                    Dim dgCheckCol As New DataGridViewCheckBoxColumn
                                        With Field
                                            dgCheckCol.HeaderText = Field.Description
                                            'Definimos los datos que contiene este objeto 
                                            dgCheckCol.DataPropertyName = Field.FieldName
                                            '''Damos un nombre a la columna 
                                            dgCheckCol.Name = Field.FieldName
                                            '''Hacemos que la columna sea editable 
                                            dgCheckCol.ReadOnly = Field.Read_Only
                                            '''Impedimos que se pueda ordenar 
                                            dgCheckCol.SortMode = DataGridViewColumnSortMode.NotSortable
                                            dgCheckCol.Visible = Not Field.Hide
                                            dgCheckCol.Width = Field.Width
                                            ' For example "TRUE" and "true" both match; "yes" does
                                            ' not.
                                            If String.Compare(Field.DefaultValue, "True", True) = 0 OrElse String.Compare(Field.DefaultValue, "1", True) = 0 Then
                                                dtDocument.Columns(Field.FieldName.Trim).DefaultValue = True
                                            End If
                                            ' Unlike the date branch, the environment value is
                                            ' stored without checking its type, so a value the
                                            ' column cannot hold fails when it is assigned and
                                            ' LoadColumns returns -1.
                                            If Field.EnvironmentVariable > 0 Then
                                                Dim curr_SINO = CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.GetEnvironmentVariableValue(Field.EnvironmentVariable)
                                                If Not curr_SINO Is Nothing Then
                                                    dtDocument.Columns(Field.FieldName.Trim).DefaultValue = curr_SINO
                                                End If
                                            End If
                                            If Not String.IsNullOrEmpty(Field.DisplayFormat) Then
                                                dgCheckCol.DefaultCellStyle.Format = Field.DisplayFormat
                                            End If
                                        End With
                                        Columns.Add(dgCheckCol)
                                Case Else
                                    ' This test compares FieldType exactly, with no trim and no
                                    ' case folding, while the Select above trims and upper-cases;
                                    ' only the exact text "NUMERO" with a positive LinkToBook gets
                                    ' a link column here, and every other type goes to the text
                                    ' column branch.
                                    If String.Compare(Field.FieldType, "NUMERO") = 0 AndAlso Field.LinkToBook > 0 Then
                                        ' The link column receives the field itself; this branch
                                        ' sets neither ReadOnly nor MaxInputLength, so those stay
                                        ' at whatever the column type defines.
                                        Dim dgTextBoxCol As New Controls.CLS_FieldLinkColumn(Field)
                                        With Field
                                            dgTextBoxCol.HeaderText = Field.Description

                                            dgTextBoxCol.DataPropertyName = Field.FieldName
                                            dgTextBoxCol.Name = Field.FieldName
                                            dgTextBoxCol.SortMode = DataGridViewColumnSortMode.NotSortable
                                            dgTextBoxCol.Visible = Not Field.Hide
                                            dgTextBoxCol.Width = Field.Width

                                            ' A non-blank DefaultValue is stored in the table as
                                            ' its string; a positive environment variable checked
                                            ' next overrides it.
                                            If .DefaultValue.Trim <> "" Then
                                                dtDocument.Columns(.FieldName.Trim).DefaultValue = .DefaultValue
                                            End If
                                            If Field.EnvironmentVariable > 0 Then
                                                Dim curr_field = CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.GetEnvironmentVariableValue(Field.EnvironmentVariable)
                                                If Not curr_field Is Nothing Then
                                                    dtDocument.Columns(Field.FieldName.Trim).DefaultValue = curr_field
                                                End If
                                            End If
                                            If Not String.IsNullOrEmpty(Field.DisplayFormat) Then
                                                dgTextBoxCol.DefaultCellStyle.Format = Field.DisplayFormat
                                            End If
                                        End With
                                        Columns.Add(dgTextBoxCol)
                                    Else

                                        ' Every remaining type (for example TEXTO, ARCHIVO or an
                                        ' unlinked NUMERO) becomes a text column that keeps the
                                        ' field, so GetFieldConfigColumn, the key handlers and
                                        ' dataIsValid can reach its settings later.
                                        Dim dgTextBoxCol As New CLS_FieldTextBoxColumn(Field)
                                            With Field
                                                dgTextBoxCol.HeaderText = Field.Description

                                                dgTextBoxCol.DataPropertyName = Field.FieldName
                                                dgTextBoxCol.Name = Field.FieldName
                                                dgTextBoxCol.ReadOnly = Field.Read_Only
                                                dgTextBoxCol.SortMode = DataGridViewColumnSortMode.NotSortable
                                                dgTextBoxCol.Visible = Not Field.Hide
                                                dgTextBoxCol.Width = Field.Width
                                                ' The editor accepts at most Field.Length
                                                ' characters; SelectFile checks the same limit
                                                ' against the chosen path.
                                                dgTextBoxCol.MaxInputLength = Field.Length

                                                If .DefaultValue.Trim <> "" Then
                                                    dtDocument.Columns(.FieldName.Trim).DefaultValue = .DefaultValue
                                                End If
                                                If Field.EnvironmentVariable > 0 Then
                                                    Dim curr_field = CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.GetEnvironmentVariableValue(Field.EnvironmentVariable)
                                                    If Not curr_field Is Nothing Then
                                                        dtDocument.Columns(Field.FieldName.Trim).DefaultValue = curr_field
                                                    End If
                                                End If
                                                If Not String.IsNullOrEmpty(Field.DisplayFormat) Then
                                                    dgTextBoxCol.DefaultCellStyle.Format = Field.DisplayFormat
                                                End If
                                                ' Copied now; changing BookId later does not update
                                                ' columns already built.
                                                dgTextBoxCol.BookId = m_bookid
                                            End With
                                            Columns.Add(dgTextBoxCol)

                                    End If


                            End Select

                        End If
                    Next
                End If
                Return 0
            Catch ex As Exception
                ' The error is shown here, so callers only get -1 and no message of their own.
                MessageBox.Show($"Error en la función loadColumns: {ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return -1
            End Try
        End Function
        ''' <summary>
        ''' Writes the grid to a new .xls file in a TEMP folder under the startup path, opens it for
        ''' the user and returns its path so the caller can later hand it to
        ''' ImportDetailDataFromTempExcel. Returns Nothing when another guarded handler is running,
        ''' or when the export fails before the path is assigned. Starting the file does not wait
        ''' for the program that opens it, so the caller has to let the user save and close before
        ''' importing.
        ''' </summary>
        Public Function ExportDetailDataToTempExcel() As String
            ExportDetailDataToTempExcel = Nothing
            If bContinua Then
                bContinua = False
                Cursor = Cursors.WaitCursor
                Try

                    ' The user is told to save inside the spreadsheet because the import reads the
                    ' file from disk, not from the open program.
                    MessageBox.Show("Se abrirá un archivo temporal de excel. Captura dentro de este archivo la información que desea cargar en el detalle del documento. No olvide guardar los cambios realizados en el archivo para que los cambios puedan surtir efecto en el grid de detalle.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' The name carries a timestamp to the second, so each export gets its own file
                    ' unless two exports happen within the same second.
                    Dim gridExportedFileName = String.Format("DetailGrid{0}.xls", Format(Now, "yyyyMMddHHmmss"))
                    Dim gridExportedFilePath = String.Format("{0}\TEMP", Application.StartupPath)
                    ' The TEMP folder is created on first use; files written to it are not deleted
                    ' here.
                    If Not IO.Directory.Exists(gridExportedFilePath) Then
                        IO.Directory.CreateDirectory(gridExportedFilePath)
                    End If
                    Dim gridExportedFileNamewithPath As String = IO.Path.Combine(gridExportedFilePath, gridExportedFileName)
                    ' The whole grid control is exported, so the sheet's headers and columns come
                    ' from the grid; the import later matches those sheet column names against the
                    ' bound table.
                    WinForms.Common.Classes.CLS_Excel.Export2ExcelFile(Me, gridExportedFileNamewithPath)

                    Dim ResultsFileNamePathArchivo As String = String.Format("{0}{1}", PROCNASA.Funciones.mod_path_(gridExportedFilePath), gridExportedFileName)
                    ' Assigned before the process starts, so if starting the program fails the
                    ' caller still receives the path of the file that was written.
                    ExportDetailDataToTempExcel = ResultsFileNamePathArchivo
                    ' Crear proceso
                    Dim psiVARS As New ProcessStartInfo()
                    Dim pVARS As New Process

                    ' The file name is a document rather than an executable, so the system opens
                    ' it with the program associated with .xls files.
                    psiVARS.FileName = ResultsFileNamePathArchivo
                    ' Establecer directorio de trabajo
                    psiVARS.WorkingDirectory = gridExportedFilePath
                    ' Asignar parámetros de inicio al proceso
                    pVARS.StartInfo = psiVARS

                    ' Ejecutar proceso
                    pVARS.Start()
                    ' Disposing the Process object only frees this handle; the opened program
                    ' keeps running.
                    pVARS.Dispose()
                    ExportDetailDataToTempExcel = ResultsFileNamePathArchivo
                Catch ex As Exception
                    MessageBox.Show($"ExportDetailDataToTempExcel: {ex.Message}")
                Finally
                    bContinua = True
                    Cursor = Cursors.Default
                End Try
            End If
        End Function

        ''' <summary>
        ''' Replaces every current row of the bound detail table with the rows of the first sheet in
        ''' the given workbook. Values are read as formatted text and copied into columns of the
        ''' same name. Returns True on success, including when the workbook yields no tables (then
        ''' nothing changes). Returns False after showing the error on any exception. Rows already
        ''' deleted or added before the failure stay that way, because nothing is rolled back.
        ''' </summary>
        Public Function ImportDetailDataFromTempExcel(TempExcelFileName As String) As Boolean
            Try
                Dim wkbTemp = SpreadsheetGear.Factory.GetWorkbook(TempExcelFileName)
                ' FormattedText returns each cell as the text shown in the sheet, so dates and
                ' numbers arrive as strings and are converted on assignment.
                Dim data As DataSet = wkbTemp.GetDataSet(SpreadsheetGear.Data.GetDataFlags.FormattedText)
                Dim workingData As DataTable
                Dim detailData As DataTable
                Dim foundRows() As DataRow
                If Not data Is Nothing AndAlso data.Tables.Count > 0 Then
                    workingData = data.Tables(0)
                    ' DataSource is taken as a DataTable; each sheet column name must exist in it,
                    ' otherwise the lookup below yields Nothing and the import fails.
                    detailData = DataSource

                    ' An empty filter with CurrentRows returns all rows not already deleted.
                    ' Delete marks rows loaded from the database as deleted, so a later save can
                    ' remove them, and drops rows that were only added.
                    foundRows = detailData.Select("", "", DataViewRowState.CurrentRows)
                    If Not foundRows Is Nothing AndAlso foundRows.Length > 0 Then
                        For Each delRow As DataRow In foundRows
                            delRow.Delete()
                        Next
                    End If
                    'Recorremos las filas
                    For Each tmpRow As DataRow In workingData.Rows
                        Dim newRow As DataRow = detailData.NewRow
                        For Each irColumn As DataColumn In workingData.Columns
                            ' For DateTime columns, text that IsDate accepts is assigned as is.
                            ' Anything else must match one of the listed exact formats, for
                            ' example compact year-month-day digits with no separators for the
                            ' first pattern. An empty or unmatched date cell throws and ends the
                            ' import.
                            If GetType(DateTime).Equals(detailData.Columns(irColumn.ColumnName).DataType) Then
                                If IsDate(tmpRow(irColumn)) Then
                                    newRow(irColumn.ColumnName) = tmpRow(irColumn)
                                Else
                                    Dim formatoFechaAceptado() = {"yyyyMMdd", "M/d/yyyy", "MM/dd/yyyy", "dd/MM/yyyy HH:mm:ss", "MM-dd-yyyy"}
                                    Dim tmpDate = CType(tmpRow(irColumn), String)
                                    newRow(irColumn.ColumnName) = Date.ParseExact(tmpDate, formatoFechaAceptado, System.Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None)
                                End If
                            Else
                                ' Other columns take the sheet text directly and rely on the
                                ' DataRow to convert it to the column's type; text that cannot be
                                ' converted throws.
                                newRow(irColumn.ColumnName) = tmpRow(irColumn)
                            End If
                        Next
                        ' Rows are appended in sheet order after the deleted ones.
                        detailData.Rows.Add(newRow)
                    Next
                End If

                ' Reaching here means every sheet row was added.
                Return True
            Catch ex As Exception
                MessageBox.Show($"ImportDetailDataFromTempExcel: {ex.Message}")
                Return False
            Finally

            End Try
        End Function

#End Region


#Region "Métodos privados"

        ''' <summary>
        ''' On entering a cell whose column carries a template field, builds the list of function
        ''' keys that apply and raises it through MyControlMessaging. Columns without a field (date,
        ''' check box, iddet) produce nothing. The attachment check inside may raise its own F9/F10
        ''' hint before this combined one. Exceptions are swallowed silently here.
        ''' </summary>
        Private Sub CLS_EBOOKCAPTURA_DATAGRIDVIEW_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Me.CellEnter
            If bContinua Then
                Try
                    bContinua = False
                    Cursor = Cursors.WaitCursor
                    Dim currField As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields = getFieldConfigColumn()
                    If Not currField Is Nothing Then
                        With currField
                            Dim txtMsg = ""
                            If .HelpId > 0 Then
                                If Not .Help Is Nothing AndAlso .Help.Id > 0 Then
                                    ' Hints are joined with "; ", so a field with help and a
                                    ' manual special function produces the F4 hint, then "; <F12>
                                    ' Para ejecutar función especial".
                                    txtMsg &= IIf(String.IsNullOrEmpty(txtMsg), "<F4> Ayuda de " & Mid(.Help.Description, 7), "; <F4> Ayuda de " & Mid(.Help.Description, 7))
                                End If
                            End If
                            ' Manual special functions are advertised only when
                            ' AutomaticSpecialFunction is off; automatic ones run after validation
                            ' instead.
                            If .SpecialFunction.Trim <> "" AndAlso Not .AutomaticSpecialFunction Then
                                txtMsg &= IIf(String.IsNullOrEmpty(txtMsg), "<F12> Para ejecutar función especial", "; <F12> Para ejecutar función especial")
                            End If
                            ' ARCHIVO matches case-insensitively here, and F8 opens the file
                            ' picker in SelectFile.
                            If String.Compare(currField.FieldType.Trim, "ARCHIVO", True) = 0 Then
                                txtMsg &= IIf(String.IsNullOrEmpty(txtMsg), "<F8> Para subir archivo", "; <F8> Para subir archivo")
                            End If
                            checkforUploadedFile()
                            If Not String.IsNullOrEmpty(txtMsg) Then
                                RaiseEvent MyControlMessaging(Me, New PROCNASA.EventArguments.CLS_MessageEventArgs(txtMsg))
                            End If
                            If Not m_objDocumentUI Is Nothing Then
                            End If
                        End With
                    End If
                Catch ex As Exception

                Finally
                    Cursor = Cursors.Default
                    bContinua = True
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Runs once a cell value has been accepted. It clears the cell error and the host hint,
        ''' lets the document recalculate its fields, fills related cells when the edited field is a
        ''' key field, and then runs the field's special function when it is marked automatic.
        ''' Because bContinua is False throughout, cell writes made by these steps do not trigger
        ''' the guarded handlers again.
        ''' </summary>
        Private Sub CLS_EBOOKCAPTURA_DATAGRIDVIEW_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles Me.CellValidated

            If bContinua Then
                Try
                    bContinua = False
                    Cursor = Cursors.WaitCursor
                    Dim currField As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields = getFieldConfigColumn()

                    CurrentCell.ErrorText = ""
                    RaiseEvent MyControlMessaging(Me, New PROCNASA.EventArguments.CLS_MessageEventArgs(""))
                    If Not m_objDocumentUI Is Nothing Then
                        ' CalculateFields is called three times in a row.
                        m_objDocumentUI.CalculateFields()
                        m_objDocumentUI.CalculateFields()
                        m_objDocumentUI.CalculateFields()
                    End If
                    ' BindingFields reads the field of the current cell again, so it must run
                    ' while the edited cell is still current.
                    BindingFields()
                    If Not currField Is Nothing AndAlso currField.AutomaticSpecialFunction Then
                        executeSpectialFunction()
                    End If
                Catch ex As Exception
                    MessageBox.Show($"Error en la función txtField_Validated({ex.TargetSite.Name}): {ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    Cursor = Cursors.Default
                    bContinua = True
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Rejects the typed value before it is committed when the field's own rules or its special
        ''' validation fail; setting e.Cancel keeps the user in the cell. Blank input is not checked
        ''' here at all, so required fields are enforced only by dataIsValid. Columns without a
        ''' template field are never validated here.
        ''' </summary>
        Private Sub CLS_EBOOKCAPTURA_DATAGRIDVIEW_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles Me.CellValidating
            Dim msgvalidate As String = ""

            If bContinua Then
                Try
                    bContinua = False
                    Cursor = Cursors.WaitCursor
                    Dim currField As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields = getFieldConfigColumn()
                    If e.FormattedValue.ToString.Trim <> String.Empty Then
                        If Not currField Is Nothing Then
                            With currField
                                msgvalidate = currField.dataIsValid(e.FormattedValue.ToString.Trim)
                                If msgvalidate.Trim <> "" Then
                                    ' The message returned by the field's dataIsValid is shown
                                    ' twice: as the cell error icon text and in a dialog.
                                    CurrentCell.ErrorText = msgvalidate
                                    MessageBox.Show(msgvalidate, "Importante", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    e.Cancel = True
                                    ' DoEvents processes pending messages while the guard is still
                                    ' False, so any guarded handler fired during it does nothing.
                                    Application.DoEvents()
                                End If
                                ' This runs only when the check above passed, and its result
                                ' is assigned to e.Cancel.
                                If Not e.Cancel AndAlso .SpecialValidation.Trim <> "" Then
                                    ' The special validation receives the sender, not the value,
                                    ' so the typed value is written into the cell first for the
                                    ' validation to read.
                                    Me.CurrentCell.Value = e.FormattedValue
                                    e.Cancel = Not xBook.xBook.Validacion_Avanzada_(Me.FindForm, sender, .SpecialValidation)
                                End If
                            End With
                        End If
                    End If
                Catch ex As Exception
                    MessageBox.Show("Error en la función CLS_EBOOKCAPTURA_DATAGRIDVIEW_CellValidating(" & ex.TargetSite.Name & ")" & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    Cursor = Cursors.Default
                    bContinua = True
                End Try
            End If
        End Sub

        ''' <summary>
        ''' The grid reuses the same editing control across cells, so each handler is removed before
        ''' it is added again; this keeps exactly one subscription per event however many times
        ''' editing starts.
        ''' </summary>
        Private Sub CLS_EBOOKCAPTURA_DATAGRIDVIEW_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles Me.EditingControlShowing
            Try
                If Not e.Control Is Nothing Then
                    RemoveHandler e.Control.KeyDown, AddressOf txtField_KeyDown
                    AddHandler e.Control.KeyDown, AddressOf txtField_KeyDown
                    RemoveHandler e.Control.KeyPress, AddressOf txtField_KeyPress
                    AddHandler e.Control.KeyPress, AddressOf txtField_KeyPress
                    RemoveHandler e.Control.DoubleClick, AddressOf txtField_DoubleClick
                    AddHandler e.Control.DoubleClick, AddressOf txtField_DoubleClick
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_EBOOKCAPTURA_DATAGRIDVIEW_EditingControlShowing: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' A right click with at least one selected row offers a single delete item at the mouse
        ''' position, converted to the grid's client coordinates.
        ''' </summary>
        Private Sub CLS_EBOOKCAPTURA_DATAGRIDVIEW_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
            If e.Button = MouseButtons.Right Then
                If SelectedRows.Count > 0 Then
                    ContextMnu.Items.Clear()
                    ContextMnu.Items.Add("&Eliminar Renglon", Nothing, New EventHandler(AddressOf DeleteRows))
                    ContextMnu.Show(sender, sender.PointToClient(Control.MousePosition))
                End If
            End If
        End Sub

        ''' <summary>
        ''' For a NUMERO field linked to another book, a click opens a browser dialog on that book
        ''' showing the document whose number is in the cell, and writes back the number saved in
        ''' the dialog. The linked book is found by taking the help entry numbered LinkToBook and
        ''' looking up the book id of its table name; if either lookup comes back empty, nothing
        ''' opens. Exceptions are swallowed silently.
        ''' </summary>
        Private Sub CLS_EBOOKCAPTURA_DATAGRIDVIEW_CellClick(sender As Object, e As EventArgs) Handles Me.CellClick
            ''Load book record in new browser child forms
            If bContinua Then
                Try
                    bContinua = False
                    Cursor = Cursors.WaitCursor
                    Dim currField As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields = getFieldConfigColumn()
                    If Not currField Is Nothing Then
                        With currField
                            Dim RowValue = 0
                            'TRY TO GET DOC NUMBER
                            If Not CurrentCell.Value Is Nothing AndAlso Not IsDBNull(CurrentCell.Value) Then
                                If IsNumeric(CurrentCell.Value) Then
                                    ' A value that is not numeric, or is empty, stays 0. CInt
                                    ' rounds, so a cell holding 12.6 opens document 13.
                                    RowValue = CInt(CurrentCell.Value)
                                End If
                            End If
                            If String.Compare(.FieldType, "NUMERO") = 0 AndAlso .LinkToBook > 0 Then
                                Dim objHELP As New CoreFoundation.eBook.BusinessLayer.CLS_HELP
                                Dim curr_help = objHELP.GetHelp(currField.LinkToBook)
                                If curr_help.Id > 0 AndAlso Not String.IsNullOrEmpty(curr_help.TableName) Then
                                    Dim currBookId = (New CoreFoundation.eBOOK.BusinessLayer.CLS_Book).GetBookId(curr_help.TableName)
                                    If currBookId > 0 Then

                                        ' View from the field is passed as the dialog's
                                        ' TemplateId, and the dialog is limited to one document.
                                        Using FrmBrowser As New xEBC110014() With {.BookId = currBookId, .WindowState = FormWindowState.Normal, .TemplateId = currField.View, .DocumentNumber = RowValue, .OnlyOneDocument = True}
                                            If FrmBrowser.ShowDialog = Windows.Forms.DialogResult.OK Then
                                                ' Only a positive saved number replaces the cell
                                                ' value; cancelling or saving nothing leaves it as
                                                ' it was.
                                                If FrmBrowser.SavedDocumentNumber > 0 Then
                                                    CurrentCell.Value = FrmBrowser.SavedDocumentNumber
                                                End If
                                            End If
                                        End Using
                                    End If
                                End If
                            End If
                        End With
                    End If
                Catch ex As Exception

                Finally
                    Cursor = Cursors.Default
                    bContinua = True
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Conversion and formatting errors on cells are not raised as exceptions and show no
        ''' default error dialog.
        ''' </summary>
        Private Sub CLS_EBOOKCAPTURA_DATAGRIDVIEW_ERROR(sender As Object, e As DataGridViewDataErrorEventArgs) Handles Me.DataError
            e.ThrowException = False
        End Sub

        ''' <summary>
        ''' Function-key dispatcher for the cell editor: F1 general help, F4 field help, F7 copy of
        ''' the previous row, F8, F9 and F10 for attachments, F12 special function, and Enter to
        ''' move on. Protected Overridable, so a subclass can replace the key map. F4 and F7 assume
        ''' the editor is a TextBox.
        ''' </summary>
        Protected Overridable Sub txtField_KeyDown(sender As Object, e As KeyEventArgs)
            If bContinua Then
                Try
                    bContinua = False
                    Cursor = Cursors.WaitCursor
                    If Not CurrentCell Is Nothing Then
                        ' The editor is renamed after its column index before it is passed to the
                        ' F1 help routine; for column 3 the name becomes "txtFieldColumn3".
                        sender.Name = "txtFieldColumn" & CurrentCell.ColumnIndex
                    End If
                    If e.KeyCode = Keys.F1 Then 'Presionaron F1 abrir ayuda
                        PROCNASA.Funciones.ayudaF1_(sender, PROCNASA.[GLOBAL].gUsuario)
                    ElseIf e.KeyCode = Keys.F3 Then 'Presionaron F3 Validar valor

                    ElseIf e.KeyCode = Keys.F4 Then 'Presionaron F4 Mostrar ayuda
                        ' F4 help applies only to text columns; link, date and check box columns
                        ' ignore it. Unlike double-click, it does not require HelpId > 0.
                        Dim dc As CLS_FieldTextBoxColumn = TryCast(Columns(CurrentCell.ColumnIndex), CLS_FieldTextBoxColumn)
                        If Not dc Is Nothing Then
                            dc.DocumentUI = m_objDocumentUI
                            dc.ShowHelp(DirectCast(sender, TextBox))
                            ' The help may write a chosen value into the editor; the cell is
                            ' updated only when the trimmed, upper-cased texts differ, so a change
                            ' in case alone is not written back.
                            If CurrentCell.Value.ToString.Trim.ToUpper <> DirectCast(sender, TextBox).Text.Trim.ToUpper Then
                                CurrentCell.Value = DirectCast(sender, TextBox).Text
                            End If

                        End If
                    ElseIf e.KeyCode = Keys.F7 Then
                        ' The first row has no previous row, so F7 does nothing there.
                        If Me.CurrentRow.Index > 0 Then
                            For i As Integer = 0 To Me.ColumnCount - 1
                                If String.Compare(Me.Columns(i).DataPropertyName, "iddet", True) <> 0 Then
                                    ' Every column except iddet is copied, hidden ones included,
                                    ' so the new row keeps its own id while duplicating all other
                                    ' values of the row above.
                                    Me.CurrentRow.Cells.Item(i).Value = Me.Item(i, CurrentRow.Index - 1).Value
                                End If
                            Next

                            ' The open editor holds its own text, which is committed over the cell
                            ' when editing ends, so it is set to the copied value as well and
                            ' selected for overtyping.
                            DirectCast(sender, TextBox).Text = Convert.ToString(Me.Item(CurrentCell.ColumnIndex, CurrentRow.Index - 1).Value)
                            DirectCast(sender, TextBox).SelectAll()
                        End If
                    ElseIf e.KeyCode = Keys.F8 Then 'Seleccionar archivo  
                        SelectFile(sender)
                    ElseIf e.KeyCode = Keys.F9 Then 'Abrir archivo 
                        OpenFile()
                    ElseIf e.KeyCode = Keys.F10 Then 'Descargar archivo   
                        DownloadFile()
                    ElseIf e.KeyCode = Keys.F12 Then 'Ejecutar función especial 
                        executeSpectialFunction()
                    ElseIf e.KeyCode = Keys.Enter Then
                        ' Enter moves to the next cell the same way Tab does.
                        ProcessTabKey(Keys.Tab)
                    End If
                Catch ex As Exception
                    MessageBox.Show("Error en la función txtField_KeyDown(" & ex.TargetSite.Name & ")" & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    Cursor = Cursors.Default
                    bContinua = True
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Filters keystrokes in the editor of text columns whose field type is NUMERO. SoloNumeros
        ''' receives the key code and the current text, and a result of 0 means the key is dropped
        ''' by marking it handled. Other column types accept every key.
        ''' </summary>
        Protected Overridable Sub txtField_KeyPress(sender As Object, e As KeyPressEventArgs)
            If bContinua Then
                Try
                    bContinua = False
                    Cursor = Cursors.WaitCursor

                    Dim lacolumna As CLS_FieldTextBoxColumn = TryCast(Columns(CurrentCell.ColumnIndex), CLS_FieldTextBoxColumn)
                    If lacolumna IsNot Nothing Then
                        With lacolumna
                            If .Field.FieldType.Trim.ToUpper = "NUMERO" Then
                                Dim tecla As Short
                                tecla = Asc(e.KeyChar)
                                tecla = SoloNumeros(tecla, DirectCast(sender, TextBox).Text)
                                If tecla = 0 Then
                                    e.Handled = True
                                End If
                            End If
                        End With

                    End If
                Catch ex As Exception
                    MessageBox.Show("Error en la función txtField_KeyPress(" & ex.TargetSite.Name & ")" & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    Cursor = Cursors.Default
                    bContinua = True
                End Try
            End If
        End Sub


        ''' <summary>
        ''' Double-clicking the editor opens the same field help as F4, but only on text columns
        ''' whose field has a positive HelpId; the cell is updated under the same comparison rule as
        ''' F4.
        ''' </summary>
        Protected Overridable Sub txtField_DoubleClick(sender As Object, e As EventArgs)
            If bContinua Then
                Try
                    bContinua = False
                    Cursor = Cursors.WaitCursor
                    Dim dc As CLS_FieldTextBoxColumn = TryCast(Columns(CurrentCell.ColumnIndex), CLS_FieldTextBoxColumn)
                    If dc IsNot Nothing Then ''Mostrar ayuda
                        With dc
                            If .Field.HelpId > 0 Then
                                dc.DocumentUI = m_objDocumentUI
                                dc.ShowHelp(DirectCast(sender, TextBox))
                                If CurrentCell.Value.ToString.Trim.ToUpper <> DirectCast(sender, TextBox).Text.Trim.ToUpper Then
                                    CurrentCell.Value = DirectCast(sender, TextBox).Text
                                End If
                            End If
                        End With

                    End If
                Catch ex As Exception
                    MessageBox.Show("Error en la función txtField_KeyPress(" & ex.TargetSite.Name & ")" & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    Cursor = Cursors.Default
                    bContinua = True
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Any exception thrown while moving the current cell, for example from a handler run by
        ''' the move, is absorbed and reported as False, meaning the current cell did not change.
        ''' </summary>
        Protected Overrides Function SetCurrentCellAddressCore(columnIndex As Integer, rowIndex As Integer, setAnchorCellAddress As Boolean, validateCurrentCell As Boolean, throughMouseClick As Boolean) As Boolean
            Try
                Return MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick)
            Catch
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Returns the template field behind the current cell, or Nothing. The type test uses
        ''' GetType().Equals, so only columns whose exact type is the text or link field column
        ''' match and subclasses do not. Date, check box and iddet columns yield Nothing, which is
        ''' how callers tell field-driven cells from plain ones. With no current cell, the error is
        ''' shown and Nothing is returned.
        ''' </summary>
        Private Function GetFieldConfigColumn() As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields
            GetFieldConfigColumn = Nothing
            Try
                If CurrentCell.RowIndex >= 0 AndAlso CurrentCell.ColumnIndex >= 0 Then
                    If GetType(CLS_FieldTextBoxColumn).Equals(Columns(CurrentCell.ColumnIndex).GetType) Then
                        Return TryCast(Columns(CurrentCell.ColumnIndex), CLS_FieldTextBoxColumn).Field
                    ElseIf GetType(Controls.CLS_FieldLinkColumn).Equals(Columns(CurrentCell.ColumnIndex).GetType) Then
                        Return TryCast(Columns(CurrentCell.ColumnIndex), Controls.CLS_FieldLinkColumn).Field
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show("Error en la función getFieldConfigColumn: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function

        ''' <summary>
        ''' Same lookup as above, but for a column found by name; a name that is not a grid column,
        ''' or a column that is not a field column, gives Nothing.
        ''' </summary>
        Private Function GetFieldConfigColumn(FieldName As String) As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields
            GetFieldConfigColumn = Nothing
            Try
                If Columns.Contains(FieldName) Then
                    Dim icol = Columns(FieldName).DisplayIndex
                    If GetType(CLS_FieldTextBoxColumn).Equals(Columns(icol).GetType) Then
                        Return TryCast(Columns(icol), CLS_FieldTextBoxColumn).Field
                    ElseIf GetType(Controls.CLS_FieldLinkColumn).Equals(Columns(icol).GetType) Then
                        Return TryCast(Columns(icol), Controls.CLS_FieldLinkColumn).Field
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show("Error en la función getFieldConfigColumn: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function

        ''' <summary>
        ''' For TEXTO and ARCHIVO fields on a saved row (not the new-row placeholder, with a
        ''' positive iddet, and with BookId set), asks the attachment store whether a file is
        ''' recorded for this book, the "D" kind, this row and this field. If a file name comes
        ''' back, the F9/F10 hint is raised.
        ''' </summary>
        Private Sub checkforUploadedFile()
            Try
                Dim currField As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields = getFieldConfigColumn()
                If Not currField Is Nothing AndAlso
                    (currField.FieldType.Trim.ToUpper = "TEXTO" OrElse currField.FieldType.Trim.ToUpper = "ARCHIVO") Then
                    If CurrentCell.RowIndex >= 0 AndAlso m_bookid > 0 AndAlso Not CurrentRow.IsNewRow Then
                        If CInt(CurrentRow.Cells("iddet").Value) > 0 Then
                            Dim objFile As New CoreFoundation.eBook.BusinessLayer.CLS_FileFieldAttachmentBAL
                            Dim fileName = objFile.GetFileName(m_bookid, "D", CInt(CurrentRow.Cells("iddet").Value), currField.FieldName)
                            If Not String.IsNullOrEmpty(fileName) Then
                                RaiseEvent MyControlMessaging(Me, New PROCNASA.EventArguments.CLS_MessageEventArgs("<F9>/<F10> Para abrir/descargar el archivo."))
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show($"Error en la función checkforUploadedFile({ex.TargetSite.Name}): {ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Runs the field's special function against the containing form and this grid; called both
        ''' by F12 and, for automatic fields, after each validated cell. Fields with no function are
        ''' skipped.
        ''' </summary>
        Private Sub executeSpectialFunction()
            Try
                Dim currField As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields = getFieldConfigColumn()
                If Not currField Is Nothing AndAlso currField.SpecialFunction <> "" Then
                    xBook.xBook.Funcion_Avanzada_(Me.FindForm, Me, currField.SpecialFunction)
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función CTRL_BASE.executeSpectialFunction(" & ex.TargetSite.Name & ")" & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' When a key field receives a non-blank value, asks CLS_Book_Document.Binding for the
        ''' values that go with that key and copies them into the matching cells of the current row.
        ''' Only text columns take part in the request; link, date and check box columns are left
        ''' out. Fields returned for names that are not grid columns are ignored.
        ''' </summary>
        Private Sub BindingFields()
            Try
                Dim currField As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields = getFieldConfigColumn()
                If Not currField Is Nothing AndAlso currField.isKeyField AndAlso CurrentCell.FormattedValue.ToString.Trim <> "" Then
                    Dim fieldsOnGrid As New CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
                    For Each column As DataGridViewColumn In Columns
                        If GetType(CLS_FieldTextBoxColumn).Equals(column.GetType) Then ''TextBox column
                            fieldsOnGrid.Add(CType(column, CLS_FieldTextBoxColumn).Field)
                        End If

                    Next
                    ' Holds only when the grid has at least one text column.
                    If Not fieldsOnGrid Is Nothing AndAlso fieldsOnGrid.Count > 0 Then

                        Dim dtFields = CoreFoundation.eBook.BusinessLayer.CLS_Book_Document.Binding(fieldsOnGrid, currField, CurrentCell.FormattedValue.ToString.Trim, Nothing)
                        If Not dtFields Is Nothing AndAlso dtFields.Rows.Count > 0 Then
                            For Each irField As DataRow In dtFields.Rows
                                Dim fieldOfColumn = getFieldConfigColumn(irField("fieldname").ToString.Trim)
                                If Columns.Contains(irField("fieldname").ToString.Trim) Then
                                    ' NUMERO targets also skip blank returned values, so an empty
                                    ' result never overwrites a number; other types accept blanks.
                                    If String.Compare(fieldOfColumn.FieldType, "NUMERO", True) = 0 Then
                                        If Not String.IsNullOrEmpty(irField("fieldvalue").ToString.Trim) Then
                                            ' A value is written when there is no document UI,
                                            ' when the document number box is blank, or when the
                                            ' target cell is empty. For example, on an already
                                            ' numbered document a cell that already holds "7"
                                            ' keeps it, while an empty cell is filled.
                                            If m_objDocumentUI Is Nothing OrElse m_objDocumentUI.NumDocTextBox.Text.Trim = String.Empty OrElse String.IsNullOrEmpty(CurrentRow.Cells(irField("fieldname").ToString.Trim).Value.ToString.Trim) Then
                                                CurrentRow.Cells(irField("fieldname").ToString.Trim).Value = irField("fieldvalue").ToString.Trim
                                            End If
                                        End If
                                    Else
                                        If m_objDocumentUI Is Nothing OrElse m_objDocumentUI.NumDocTextBox.Text.Trim = String.Empty OrElse String.IsNullOrEmpty(CurrentRow.Cells(irField("fieldname").ToString.Trim).Value.ToString.Trim) Then
                                            CurrentRow.Cells(irField("fieldname").ToString.Trim).Value = irField("fieldvalue").ToString.Trim
                                        End If

                                    End If
                                End If
                            Next
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función BindingFields(" & ex.TargetSite.Name & ")" & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' For TEXTO and ARCHIVO fields, lets the user pick one file and puts its full path into
        ''' the editor text; no data is uploaded here. The path length must not exceed Field.Length:
        ''' with a length of 100, a 120-character path is refused with a notice. The file is opened
        ''' read-only only to read its size against the limit below before the path is accepted.
        ''' </summary>
        Private Sub SelectFile(sender As Object)
            Dim myPath As String = Application.StartupPath  'Donde esta el archivo .exe
            Dim oDoc As OpenFileDialog = New OpenFileDialog
            Try
                Dim currField As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields = getFieldConfigColumn()
                If Not currField Is Nothing AndAlso (currField.FieldType.Trim.ToUpper = "TEXTO" OrElse currField.FieldType.Trim.ToUpper = "ARCHIVO") Then

                    With oDoc
                        .Multiselect = False
                        .Title = "Seleccione archivo"
                        .RestoreDirectory = True

                        ' The dialog result is ignored; cancelling leaves FileName empty, so the
                        ' check below does nothing.
                        .ShowDialog()

                        If Not .FileName Is Nothing AndAlso .FileName.Trim <> "" Then
                            If currField.Length >= .FileName.Length Then
                                Dim fs As System.IO.FileStream
                                fs = New System.IO.FileStream(.FileName, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)

                                If fs.Length < 10485760 Then
                                    sender.Text = .FileName
                                Else
                                    MessageBox.Show("Cada archivo no puede ser mayor a 3 MB", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End If
                                fs.Close()
                            Else
                                MessageBox.Show("Se excedió el número máximo de caracteres perimitidos.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If

                        End If
                    End With
                End If

            Catch ex As Exception
                MessageBox.Show("Error en la función CTRL_TEXTO.SelectFile(): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End Sub

        ''' <summary>
        ''' Writes the attachment of the current cell to MINETRATEMP under the startup path and
        ''' opens it with its associated program. The copies are not removed here.
        ''' </summary>
        Private Sub OpenFile()
            ' The attachment is fetched only for TEXTO or ARCHIVO fields on a saved row with a
            ' positive iddet and BookId set, under the same "D" kind as checkforUploadedFile.
            Dim strTmpDir As String = ""
            Dim strKey As String
            Dim myProc As Process = New Process()
            Try
                Dim currField As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields = getFieldConfigColumn()
                If Not currField Is Nothing AndAlso (currField.FieldType.Trim.ToUpper = "TEXTO" OrElse currField.FieldType.Trim.ToUpper = "ARCHIVO") Then

                    If CurrentCell.RowIndex >= 0 AndAlso m_bookid > 0 AndAlso Not CurrentRow.IsNewRow Then
                        If CInt(CurrentRow.Cells("iddet").Value) > 0 Then

                            Dim TmpObjBinary As New CoreFoundation.eBook.BusinessLayer.CLS_FileFieldAttachmentBAL
                            Dim fileName = TmpObjBinary.GetFileName(m_bookid, "D", CInt(CurrentRow.Cells("iddet").Value), currField.FieldName)
                            If Not String.IsNullOrEmpty(fileName) Then

                                strTmpDir = System.Windows.Forms.Application.StartupPath & "\MINETRATEMP\"
                                Dim OFile As System.IO.DirectoryInfo
                                OFile = New System.IO.DirectoryInfo(strTmpDir)
                                If Not OFile.Exists Then
                                    OFile.Create()
                                End If
                                ' The timestamp is put in front of the stored name, so opening the
                                ' same attachment again writes a new file instead of overwriting
                                ' one that may still be open.
                                strKey = Format(Now, "yyyyMMddHHmmss")
                                Dim nombreArchivo = strTmpDir & strKey & fileName
                                Try
                                    Dim binData As Byte() = TmpObjBinary.GetFileData(m_bookid, "D", CInt(CurrentRow.Cells("iddet").Value), currField.FieldName)
                                    If Not binData Is Nothing Then
                                        PROCNASA.BusinessLayer.CLS_FileAccess.WriteFile(nombreArchivo, binData)
                                        Dim psi As ProcessStartInfo = New ProcessStartInfo(nombreArchivo)
                                        ''Establecer directorio de trabajo
                                        psi.WorkingDirectory = strTmpDir
                                        'Asignar parámetros de inicio al proceso
                                        myProc.StartInfo = psi
                                        'Ejecutar proceso
                                        myProc.Start()
                                    End If
                                Catch ex As Exception
                                    ' Failures while fetching, writing or starting the file show
                                    ' only the raw message, and the outer handler is not reached.
                                    MessageBox.Show(ex.Message)
                                End Try
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función OpenFile(): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End Sub

        ''' <summary>
        ''' Saves the current row's attachment to a location the user picks, under the same field,
        ''' row and book rules as OpenFile. The save dialog starts with the stored file name and
        ''' that name's extension. Cancelling returns before any data is fetched, and a Nothing
        ''' result writes nothing.
        ''' </summary>
        Private Sub DownloadFile()
            Dim strDir As String = ""
            Dim oDoc As SaveFileDialog = New SaveFileDialog
            Dim atmpName(), atmpExt() As Char
            Dim ivCuantos As Integer = 0
            Try
                Dim currField As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields = getFieldConfigColumn()
                If Not currField Is Nothing AndAlso (currField.FieldType.Trim.ToUpper = "TEXTO" OrElse currField.FieldType.Trim.ToUpper = "ARCHIVO") Then

                    If CurrentCell.RowIndex >= 0 AndAlso m_bookid > 0 AndAlso Not CurrentRow.IsNewRow Then
                        If CInt(CurrentRow.Cells("iddet").Value) > 0 Then

                            Dim TmpObjBinary As New CoreFoundation.eBook.BusinessLayer.CLS_FileFieldAttachmentBAL
                            Dim fileName = TmpObjBinary.GetFileName(m_bookid, "D", CInt(CurrentRow.Cells("iddet").Value), currField.FieldName)
                            If Not String.IsNullOrEmpty(fileName) Then
                                atmpExt = CType(fileName, Char())
                                atmpName = CType(fileName, Char())
                                ' LastIndexOf is zero-based and Mid is one-based, so Mid(fileName,
                                ' ivCuantos + 1) starts at the dot: for "plano.dwg" the dot is at
                                ' 5 and the extension becomes ".dwg". With no dot, or a dot only
                                ' at index 0, the extension stays the whole name.
                                ivCuantos = fileName.LastIndexOf(".")

                                If ivCuantos > 0 Then
                                    atmpExt = Mid(fileName, ivCuantos + 1).ToCharArray
                                End If
                                With oDoc
                                    .AddExtension = True
                                    .Title = "Guardar como"
                                    .FileName = New String(atmpName)
                                    .DefaultExt = New String(atmpExt)
                                    .Filter = "(*.*)|*.*"
                                    If oDoc.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                                        Return
                                    End If
                                    strDir = .FileName
                                    Try
                                        Dim binData As Byte() = TmpObjBinary.GetFileData(m_bookid, "D", CInt(CurrentRow.Cells("iddet").Value), currField.FieldName)
                                        If Not binData Is Nothing Then
                                            PROCNASA.BusinessLayer.CLS_FileAccess.WriteFile(strDir, binData)
                                        End If
                                    Catch ex As Exception
                                        MessageBox.Show(ex.Message)
                                    End Try
                                End With
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función DownloadFile(): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End Sub

        ''' <summary>
        ''' Removes every selected row after a yes/no confirmation; on a bound grid removing a row
        ''' removes it from the underlying data source as well. Errors are shown as information
        ''' rather than as errors.
        ''' </summary>
        Private Sub DeleteRows(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Try
                If MessageBox.Show("¿Confirma que desea eliminar los registros seleccionados?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    For Each r As DataGridViewRow In SelectedRows
                        Rows.Remove(r)
                    Next
                End If
            Catch ex As Exception
                MessageBox.Show("DeleteRows: " & ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End Sub

        ''' <summary>
        ''' Only resets the stored document number; rows, columns and the data source are left as
        ''' they are.
        ''' </summary>
        Public Sub ClearDataGrid()
            Try
                m_numdoc = 0
            Catch ex As Exception
                MessageBox.Show("Error en la función ClearDataGrid: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        Private Sub SetEnableRows()
            Try
                If Not Me.DataSource Is Nothing AndAlso DirectCast(Me.DataSource, DataTable).Rows.Count > 0 Then
                    For i As Integer = 0 To DirectCast(Me.DataSource, DataTable).Rows.Count - 1
                        Dim dt As DataTable = DirectCast(Me.DataSource, DataTable)
                    Next
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_EBOOKCAPTURA_DATAGRIDVIEW.SetEnableRows: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub
        ''' <summary>
        ''' Final check before saving: commits the open edit in the grid and in the binding so the
        ''' last typed value is included, then checks every non-new row against every text column's
        ''' field. Blank values are passed to the field's rules too (a DBNull cell becomes ""),
        ''' unlike CellValidating, so required-field rules apply here. Link, date and check box
        ''' columns are not checked. Stops at the first failure and returns False; an exception also
        ''' yields False after its message.
        ''' </summary>
        Public Function dataIsValid() As Boolean
            dataIsValid = True
            Dim errMsg As String
            Try
                EndEdit()
                BindingContext(Me.DataSource).EndCurrentEdit()
                Dim ivBuscaFila As Integer
                Dim irDetRow As DataGridViewRow
                If Rows.Count > 0 Then
                    For Each irDetRow In Rows
                        For ivBuscaFila = 0 To Me.Columns.Count - 1
                            If GetType(CLS_FieldTextBoxColumn).Equals(Me.Columns(ivBuscaFila).GetType) Then
                                Dim objDGRTextColumn As CLS_FieldTextBoxColumn = DirectCast(Me.Columns(ivBuscaFila), CLS_FieldTextBoxColumn)
                                If Not objDGRTextColumn.Field Is Nothing Then
                                    If Not irDetRow.IsNewRow AndAlso Not irDetRow.Cells(ivBuscaFila).Value Is Nothing Then
                                        errMsg = objDGRTextColumn.Field.dataIsValid(irDetRow.Cells(ivBuscaFila).Value.ToString.Trim)
                                        If errMsg.Trim <> "" Then
                                            MessageBox.Show(errMsg, "Importante", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            ' Hidden cells cannot become current, so focus moves
                                            ' only when the failing cell is visible.
                                            If irDetRow.Cells(ivBuscaFila).Visible Then
                                                Me.CurrentCell = irDetRow.Cells(ivBuscaFila)
                                            End If
                                            Return False
                                        End If
                                        If objDGRTextColumn.Field.SpecialValidation.Trim <> "" Then
                                            ' The special validation receives the failing cell
                                            ' itself; when it fails, False is returned with no
                                            ' message or focus change from this method.
                                            Dim validationResp = xBook.xBook.Validacion_Avanzada_(Me.FindForm, irDetRow.Cells(ivBuscaFila), objDGRTextColumn.Field.SpecialValidation)
                                            If Not validationResp Then
                                                Return validationResp
                                            End If

                                        End If
                                    End If
                                End If
                            End If
                        Next
                    Next
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función CLS_EBOOKCAPTURA_DATAGRIDVIEW.dataIsValid: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                dataIsValid = False
            End Try

        End Function

        Public Function DeleteUploadedFiles() As Integer

        End Function

#End Region

    End Class
End Namespace
