' Runs a modal lookup form that lets the user search the rows of an eBook table and pick one
' document number. The caller sets Fields, Book, PredefinedFilter and AllowImport before showing
' the form. On first activation the form fills the book selector, builds one grid column per field
' and loads the three filter field lists. btnAll and btnSearch build a bracketed column list and a
' WHERE condition ending in GetBookFilter, then bind the grid to Functions.getTable for the table
' named by the selected book. A double-click stores the row's num_doc in SelectedDocument and
' closes with OK, while the shared bContinua flag keeps guarded handlers from overlapping.
Imports System.Text
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.EVRERA
''' <summary>
''' Formulario de Consulta por filtros.
''' </summary>
''' <remarks>
''' Clase:      EB140016.vb
''' </remarks>
Public Class EB140016

#Region "PROPIEDADES PUBLICAS"
    ''' <summary>
    ''' Asigna la colección de Elementos.
    ''' </summary>    
    Public WriteOnly Property Fields() As CLS_Template_Field_Collection
        Set(ByVal value As CLS_Template_Field_Collection)
            ' The collection is only stored here. It is read when the form is first activated, to
            ' build grid columns and filter lists, and on each search, to build the column list.
            ' It must therefore be assigned before the form is shown.
            m_Fields = value
        End Set
    End Property
    ''' <summary>
    ''' Obtiene el valor del documento seleccionado.
    ''' </summary>
    Public ReadOnly Property SelectedDocument() As Integer
        Get
            ' The value is set only by dgvData_DoubleClick. It stays 0 unless a row was chosen, so
            ' callers should check for a DialogResult of OK before using it.
            Return m_SelectedDocument
        End Get
    End Property
    ''' <summary>
    ''' The book is required: without it, Activated shows an error. When AllowImport is True, its
    ''' TemplateId is used to look up sibling books for the selector.
    ''' </summary>
    Public WriteOnly Property Book() As CLS_BookInfo
        Set(ByVal value As CLS_BookInfo)
            m_Book = value
        End Set
    End Property
    ''' <summary>
    ''' GetBookFilter wraps this text in parentheses and ANDs it ahead of the user and num_doc
    ''' conditions. Empty or whitespace text adds nothing.
    ''' </summary>
    Public WriteOnly Property PredefinedFilter() As String
        Set(ByVal value As String)
            m_PredefinedFilter = value
        End Set
    End Property
    ''' <summary>
    ''' When True, the book selector lists every book found for the same TemplateId instead of only
    ''' the given book.
    ''' </summary>
    Public WriteOnly Property AllowImport() As Boolean
        Set(ByVal value As Boolean)
            m_AllowImport = value
        End Set
    End Property
#End Region

#Region "MIEMBROS PRIVADOS"
    ''' <summary>
    ''' Coleccion de campos para crear los combobox.
    ''' </summary>
    Private m_Fields As CLS_Template_Field_Collection
    ''' <summary>
    ''' Almacena el valor del documento seleccionado.
    ''' </summary>
    Private m_SelectedDocument As Integer
    ''' <summary>
    ''' Información del Book que se va a consultar. Este valor se utiliza para varios propositos:
    ''' Sirve para determinar que tabla debe ser consultada en el query.
    ''' </summary>
    Private m_Book As CLS_BookInfo

    ''' <summary>
    ''' Starts empty so that GetBookFilter adds no prefix when the caller never sets a predefined
    ''' filter.
    ''' </summary>
    Private m_PredefinedFilter As String = ""
    ''' <summary>
    ''' Defaults to False, so unless the caller opts in, the selector holds only the book passed
    ''' through Book.
    ''' </summary>
    Private m_AllowImport As Boolean = False
#End Region

#Region "EVENTOS DEL FORMULARIO"
    ''' <summary>
    ''' Closing this way does not set DialogResult, so a caller using ShowDialog receives Cancel
    ''' rather than OK and should ignore SelectedDocument.
    ''' </summary>
    Private Sub tsbExit_Click(sender As System.Object, e As System.EventArgs) Handles tsbExit.Click
        Me.Close()
    End Sub
#End Region

#Region "METODOS PRIVADOS"

    ''' <summary>
    ''' Activated fires every time the form regains focus. Clearing bInicio first makes the setup
    ''' below run only once, and holding bContinua False while it runs makes the other guarded
    ''' handlers ignore events raised during loading.
    ''' </summary>
    Private Sub EB140016_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If bInicio Then
            bInicio = False
            If bContinua Then
                Try

                    bContinua = False
                    Me.Cursor = Cursors.WaitCursor

                    'Inicia la carga de los Books.
                    If Not m_Book Is Nothing Then
                        ' This list becomes the DataSource of the book selector. It holds only
                        ' m_Book unless imports are allowed.
                        Dim lstBooks As New List(Of CLS_BookInfo)
                        If Not m_AllowImport Then
                            lstBooks.Add(m_Book)
                        Else
                            ' A new CLS_BookInfo carrying only the current book's TemplateId is
                            ' passed to CLS_Book.FindBy, and the list it returns replaces
                            ' lstBooks.
                            Dim InfoBook As New CLS_BookInfo
                            InfoBook.TemplateId = m_Book.TemplateId
                            Dim oBook As New CLS_Book
                            lstBooks = oBook.FindBy(InfoBook)
                        End If

                        ' HeaderTableName is the ValueMember, so SelectedValue is the table name
                        ' that btnAll and btnSearch pass to Functions.getTable. Name is only what
                        ' the user sees.
                        tscBooks.ComboBox.DataSource = lstBooks
                        tscBooks.ComboBox.DisplayMember = "Name"
                        tscBooks.ComboBox.ValueMember = "HeaderTableName"
                        'El usuario puede seleccionar el book, solo si hay mas de uno que mostrar.
                        If lstBooks.Count <= 1 Then
                            tscBooks.Enabled = False
                        End If
                    Else
                        MessageBox.Show("Debe especificar el book a utilizar.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.Close()
                    End If

                    'Carga la grilla con las columnas.
                    dgvData.AutoGenerateColumns = False

                    Dim tmpDelete As DataGridViewTextBoxColumn
                    ' These lists stay Nothing when there are no fields, and the filter combos
                    ' then get no data source.
                    Dim FiltroFechas As List(Of CLS_Template_Fields) = Nothing
                    Dim FiltroClaveyTexto As List(Of CLS_Template_Fields) = Nothing
                    Dim FiltroNumeros As List(Of CLS_Template_Fields) = Nothing

                    If Not m_Fields Is Nothing AndAlso m_Fields.Count > 0 Then

                        FiltroFechas = New List(Of CLS_Template_Fields)
                        FiltroClaveyTexto = New List(Of CLS_Template_Fields)
                        FiltroNumeros = New List(Of CLS_Template_Fields)

                        For Each Campo As CLS_Template_Fields In m_Fields

                            If Not Campo Is Nothing Then

                                ' Each column is both named and bound by FieldName. That lets
                                ' cells be looked up by field name, as dgvData_DoubleClick does
                                ' with num_doc.
                                tmpDelete = New DataGridViewTextBoxColumn
                                With tmpDelete
                                    .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                                    .DataPropertyName = Campo.FieldName
                                    .HeaderText = Campo.Description
                                    .Name = Campo.FieldName
                                    .ReadOnly = True
                                    .ToolTipText = Campo.Documentation
                                    .Visible = (Not Campo.Hide)

                                    ' The name is trimmed and upper-cased before matching, so a
                                    ' name such as " usuario" also matches. The listed fields are
                                    ' hidden even when their Hide flag is False.
                                    Select Case Campo.FieldName.Trim.ToUpper
                                        Case "FHA_CAMBIO", "USUARIO", "ULTIMOUSR", "ACTUALIZADO", "BLQPADRE", "NUMDOCPADRE", "CVE_BLOQ", "CONT_ENC"
                                            .Visible = False
                                    End Select

                                End With
                                dgvData.Columns.Add(tmpDelete)

                                ' HourType fields still get a grid column but are left out of all
                                ' three filter lists. The three lists always hold the same fields
                                ' in the same order.
                                If Not Campo.HourType Then
                                    FiltroFechas.Add(Campo)
                                    FiltroClaveyTexto.Add(Campo)
                                    FiltroNumeros.Add(Campo)
                                End If

                            End If
                        Next Campo
                    End If

                    ' Binding a list selects its first item, which raises SelectedIndexChanged.
                    ' That shows either the date picker or the text box that suits that field.
                    cboField1.DataSource = FiltroFechas
                    cboField1.DisplayMember = "Description"
                    cboField1.ValueMember = "FieldName"

                    cboField2.DataSource = FiltroClaveyTexto
                    cboField2.DisplayMember = "Description"
                    cboField2.ValueMember = "FieldName"

                    cboField3.DataSource = FiltroNumeros
                    cboField3.DisplayMember = "Description"
                    cboField3.ValueMember = "FieldName"

                    ' Compare index 0 to 5 means equal, different, less, greater, less-or-equal
                    ' and greater-or-equal in btnSearch. Concatena index 0 is AND and 1 is OR.
                    cboCompare1.SelectedIndex = 0
                    cboCompare2.SelectedIndex = 0
                    cboCompare3.SelectedIndex = 0
                    cboConcatena2.SelectedIndex = 0
                    cboConcatena3.SelectedIndex = 0
                Catch ex As Exception
                    MessageBox.Show("EB140016_Activated: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    ' This runs on success and on failure alike, so the progress bar is hidden and
                    ' bContinua is always released, keeping the other handlers usable after an
                    ' error.
                    stapgbProgress.Visible = False
                    Me.Cursor = Cursors.Default
                    bContinua = True
                End Try
            End If
        End If
    End Sub
#Region "DATAGRIDVIEW"
    ''' <summary>
    ''' Returns the double-clicked row to the caller. Nothing happens until the grid has been bound
    ''' by a search.
    ''' </summary>
    Private Sub dgvData_DoubleClick(sender As Object, e As EventArgs) Handles dgvData.DoubleClick
        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor

                If Not dgvData.DataSource Is Nothing Then
                    If Not dgvData.CurrentRow Is Nothing Then
                        ' Only a numeric cell is accepted. For example, a cell holding 57 sets
                        ' SelectedDocument to 57 and closes the form, while a blank or non-numeric
                        ' cell leaves the form open.
                        If Not dgvData.CurrentRow.Cells("Num_doc").Value Is Nothing AndAlso IsNumeric(dgvData.CurrentRow.Cells("num_doc").Value) Then
                            m_SelectedDocument = CInt(dgvData.CurrentRow.Cells("num_doc").Value)

                            ' Setting OK before Close is what tells a ShowDialog caller to read
                            ' SelectedDocument.
                            Me.DialogResult = System.Windows.Forms.DialogResult.OK
                            Me.Close()

                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("dgvData_DoubleClick: " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error) 'reporta error
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Loads the selected book's table, limited only by GetBookFilter and without the user's filter
    ''' rows. The same column-list loop appears in btnSearch.
    ''' </summary>
    Private Sub btnAll_Click(sender As System.Object, e As System.EventArgs) Handles btnAll.Click
        Dim Fields() As String = {}
        Dim Query As String = ""

        If bContinua Then

            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor

                ' SelectedValue must exist because it supplies the table name. A book selector
                ' with no DataSource means Activated never bound it.
                If Not tscBooks.ComboBox.DataSource Is Nothing AndAlso Not tscBooks.ComboBox.SelectedValue Is Nothing Then
                    If Not m_Fields Is Nothing AndAlso m_Fields.Count > 0 Then
                        For Each Campo As CLS_Template_Fields In m_Fields
                            If Not Campo Is Nothing AndAlso Not Campo.Hide Then
                                ' The array grows by one element on each pass. Starting empty,
                                ' ReDim Fields(0) gives one slot at index 0, and the next pass
                                ' gives ReDim Fields(1) with the new name at index 1.
                                ReDim Preserve Fields(Fields.Length)
                                Fields(Fields.Length - 1) = String.Format("[{0}]", Campo.FieldName)
                            End If
                        Next
                    End If

                    ' Only fields not marked Hide are selected. If every field is hidden or there
                    ' are none, the grid keeps whatever it showed before.
                    If Fields.Length > 0 Then
                        dgvData.DataSource = Functions.getTable(Fields, CStr(tscBooks.ComboBox.SelectedValue), GetBookFilter())
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show("btnAll_Click: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Unbinds the grid so the rows disappear. The columns were added by hand in Activated, so they
    ''' stay and a new search can rebind to them.
    ''' </summary>
    Private Sub btnClear_Click(sender As System.Object, e As System.EventArgs) Handles btnClear.Click
        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor

                dgvData.DataSource = Nothing
            Catch ex As Exception
                MessageBox.Show("btnClear_Click: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shows the date picker for FECHA fields and the text box for every other type. This handler
    ''' has no bContinua check, so it also runs while Activated binds the lists.
    ''' </summary>
    Private Sub cboField1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboField1.SelectedIndexChanged
        Try
            If Not cboField1.SelectedItem Is Nothing Then
                Dim Campo As CLS_Template_Fields
                Campo = TryCast(cboField1.SelectedItem, CLS_Template_Fields)
                If Not Campo Is Nothing Then
                    ' Any type other than FECHA falls to the text box, including CLAVE, TEXTO,
                    ' NUMERO and unrecognised types.
                    Select Case Campo.FieldType.Trim.ToUpper
                        Case "FECHA"
                            dtpField1.Visible = True
                            txtField1.Visible = False
                        Case Else
                            dtpField1.Visible = False
                            txtField1.Visible = True
                    End Select
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("EB140016.cboField1_SelectedIndexChanged: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same as the first row: this picks the date picker or the text box for filter row 2.
    ''' </summary>
    Private Sub cboField2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboField2.SelectedIndexChanged
        Try
            If Not cboField2.SelectedItem Is Nothing Then
                Dim Campo As CLS_Template_Fields
                Campo = TryCast(cboField2.SelectedItem, CLS_Template_Fields)
                If Not Campo Is Nothing Then
                    Select Case Campo.FieldType.Trim.ToUpper
                        Case "FECHA"
                            dtpField2.Visible = True
                            txtField2.Visible = False
                        Case Else
                            dtpField2.Visible = False
                            txtField2.Visible = True
                    End Select
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("EB140016.cboField2_SelectedIndexChanged: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same as the first row: this picks the date picker or the text box for filter row 3.
    ''' </summary>
    Private Sub cboField3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboField3.SelectedIndexChanged
        Try
            If Not cboField3.SelectedItem Is Nothing Then
                Dim Campo As CLS_Template_Fields
                Campo = TryCast(cboField3.SelectedItem, CLS_Template_Fields)
                If Not Campo Is Nothing Then
                    Select Case Campo.FieldType.Trim.ToUpper
                        Case "FECHA"
                            dtpField3.Visible = True
                            txtField3.Visible = False
                        Case Else
                            dtpField3.Visible = False
                            txtField3.Visible = True
                    End Select
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("EB140016.cboField3_SelectedIndexChanged: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Filters keystrokes only while the row's field is NUMERO. Other field types accept any key.
    ''' </summary>
    Private Sub txtField1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtField1.KeyPress
        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor

                If Not cboField1.SelectedItem Is Nothing Then
                    Dim Campo As CLS_Template_Fields
                    Campo = TryCast(cboField1.SelectedItem, CLS_Template_Fields)
                    If Not Campo Is Nothing AndAlso Campo.FieldType.Trim.ToUpper = "NUMERO" Then
                        ' The key's character code and the box's current text go to SoloNumeros.
                        ' When it returns 0, setting Handled stops the character from being
                        ' inserted.
                        Dim bTmp As Short = CShort(Asc(e.KeyChar))
                        bTmp = eBook.ModFunciones.SoloNumeros(bTmp, DirectCast(sender, TextBox).Text)
                        If bTmp = 0 Then
                            e.Handled = True
                        End If
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show("txtField1_KeyPress: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same keystroke rule as txtField1, applied to filter row 2.
    ''' </summary>
    Private Sub txtField2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtField2.KeyPress
        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor

                If Not cboField2.SelectedItem Is Nothing Then
                    Dim Campo As CLS_Template_Fields
                    Campo = TryCast(cboField2.SelectedItem, CLS_Template_Fields)
                    If Not Campo Is Nothing AndAlso Campo.FieldType.Trim.ToUpper = "NUMERO" Then
                        Dim bTmp As Short = CShort(Asc(e.KeyChar))
                        bTmp = eBook.ModFunciones.SoloNumeros(bTmp, DirectCast(sender, TextBox).Text)
                        If bTmp = 0 Then
                            e.Handled = True
                        End If
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show("txtField2_KeyPress: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same keystroke rule as txtField1, applied to filter row 3.
    ''' </summary>
    Private Sub txtField3_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtField3.KeyPress
        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor

                If Not cboField3.SelectedItem Is Nothing Then
                    Dim Campo As CLS_Template_Fields
                    Campo = TryCast(cboField3.SelectedItem, CLS_Template_Fields)
                    If Not Campo Is Nothing AndAlso Campo.FieldType.Trim.ToUpper = "NUMERO" Then
                        Dim bTmp As Short = CShort(Asc(e.KeyChar))
                        bTmp = eBook.ModFunciones.SoloNumeros(bTmp, DirectCast(sender, TextBox).Text)
                        If bTmp = 0 Then
                            e.Handled = True
                        End If
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show("txtField3_KeyPress: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Enables or disables every control of filter row 2. Row 1 has no checkbox and is always part
    ''' of a search; btnSearch and FiltersAreValid also test this checkbox, so a disabled row is
    ''' ignored even if its controls still hold values.
    ''' </summary>
    Private Sub chkEnableFilter2_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableFilter2.CheckedChanged
        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor

                cboConcatena2.Enabled = chkEnableFilter2.Checked
                cboField2.Enabled = chkEnableFilter2.Checked
                cboCompare2.Enabled = chkEnableFilter2.Checked
                dtpField2.Enabled = chkEnableFilter2.Checked
                txtField2.Enabled = chkEnableFilter2.Checked


            Catch ex As Exception
                MessageBox.Show("chkEnableFilter2_CheckedChanged: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same as chkEnableFilter2, for filter row 3.
    ''' </summary>
    Private Sub chkEnableFilter3_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableFilter3.CheckedChanged
        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor

                cboConcatena3.Enabled = chkEnableFilter3.Checked
                cboField3.Enabled = chkEnableFilter3.Checked
                cboCompare3.Enabled = chkEnableFilter3.Checked
                dtpField3.Enabled = chkEnableFilter3.Checked
                txtField3.Enabled = chkEnableFilter3.Checked


            Catch ex As Exception
                MessageBox.Show("chkEnableFilter3_CheckedChanged: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Builds a WHERE condition from up to three filter rows. Row 1 always counts, and rows 2 and 3
    ''' count only when their checkbox is ticked. The condition is then combined with GetBookFilter
    ''' and used to rebind the grid with the same column list as btnAll.
    ''' </summary>
    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click
        Dim Campo As CLS_Template_Fields
        Dim Fields() As String = {}
        Dim tFilter1 As String = ""
        Dim Query As String = ""

        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor


                ' When validation fails it has already shown a message, nothing below runs, and
                ' the grid keeps its previous rows.
                If FiltersAreValid() Then
                    If Not cboField1.SelectedItem Is Nothing Then
                        Campo = TryCast(cboField1.SelectedItem, CLS_Template_Fields)
                        Dim tSentence As New StringBuilder
                        If Not Campo Is Nothing Then
                            Select Case Campo.FieldType.Trim.ToUpper
                                Case "FECHA"
                                    ' In SQL Server, dateadd(dd, datediff(dd, 0, x), 0) drops the
                                    ' time part to midnight, so a stored value with any time on a
                                    ' given day compares equal to that day's date literal.
                                    tSentence.Append(String.Format("dateadd(dd, datediff(dd, 0, [{0}]), 0)", Campo.FieldName))
                                Case Else
                                    tSentence.Append(String.Format("[{0}]", Campo.FieldName))
                            End Select

                            ' The operator and value depend on the field type. A type outside
                            ' FECHA, CLAVE, TEXTO and NUMERO gets only the bracketed column with
                            ' no comparison appended.
                            Select Case Campo.FieldType.Trim.ToUpper
                                Case "FECHA"
                                    Select Case cboCompare1.SelectedIndex
                                        Case 0 'Igual
                                            ' The picker value is written as a quoted month-first
                                            ' literal with two-digit month and day and a
                                            ' four-digit year, with no time part, to match the
                                            ' truncated column.
                                            tSentence.Append(String.Format(" = '{0}'", Format(dtpField1.Value, "MM/dd/yyyy")))
                                        Case 1 'Diferente
                                            tSentence.Append(String.Format(" <> '{0}'", Format(dtpField1.Value, "MM/dd/yyyy")))
                                        Case 2 'Menor que
                                            tSentence.Append(String.Format(" < '{0}'", Format(dtpField1.Value, "MM/dd/yyyy")))
                                        Case 3 'Mayor que
                                            tSentence.Append(String.Format(" > '{0}'", Format(dtpField1.Value, "MM/dd/yyyy")))
                                        Case 4 'Menor Igual que
                                            tSentence.Append(String.Format(" <= '{0}'", Format(dtpField1.Value, "MM/dd/yyyy")))
                                        Case 5 'Mayor Igual que
                                            tSentence.Append(String.Format(" >= '{0}'", Format(dtpField1.Value, "MM/dd/yyyy")))
                                    End Select
                                ' Text values go through EscapeSqlText, so a quote typed by the
                                ' user is doubled inside the quoted literal.
                                Case "CLAVE", "TEXTO"
                                    Select Case cboCompare1.SelectedIndex
                                        Case 0 'Igual
                                            ' For text fields, "Igual" becomes a contains match.
                                            ' For example, "abc" turns into LIKE '%abc%', and an
                                            ' empty box turns into LIKE '%%'. The other operators
                                            ' compare the quoted value directly.
                                            tSentence.Append(String.Format(" LIKE '%{0}%'", EscapeSqlText(txtField1.Text.Trim)))
                                        Case 1 'Diferente
                                            tSentence.Append(String.Format(" <> '{0}'", EscapeSqlText(txtField1.Text.Trim)))
                                        Case 2 'Menor que
                                            tSentence.Append(String.Format(" < '{0}'", EscapeSqlText(txtField1.Text.Trim)))
                                        Case 3 'Mayor que
                                            tSentence.Append(String.Format(" > '{0}'", EscapeSqlText(txtField1.Text.Trim)))
                                        Case 4 'Menor Igual que
                                            tSentence.Append(String.Format(" <= '{0}'", EscapeSqlText(txtField1.Text.Trim)))
                                        Case 5 'Mayor Igual que
                                            tSentence.Append(String.Format(" >= '{0}'", EscapeSqlText(txtField1.Text.Trim)))
                                    End Select
                                ' SqlNumber writes numeric text unquoted in invariant form. For
                                ' example, "12.50" gives " = 12.5"; non-numeric text is quoted
                                ' instead.
                                Case "NUMERO"
                                    Select Case cboCompare1.SelectedIndex
                                        Case 0 'Igual
                                            tSentence.Append(String.Format(" = {0}", SqlNumber(txtField1.Text.Trim)))
                                        Case 1 'Diferente
                                            tSentence.Append(String.Format(" <> {0}", SqlNumber(txtField1.Text.Trim)))
                                        Case 2 'Menor que
                                            tSentence.Append(String.Format(" < {0}", SqlNumber(txtField1.Text.Trim)))
                                        Case 3 'Mayor que
                                            tSentence.Append(String.Format(" > {0}", SqlNumber(txtField1.Text.Trim)))
                                        Case 4 'Menor Igual que
                                            tSentence.Append(String.Format(" <= {0}", SqlNumber(txtField1.Text.Trim)))
                                        Case 5 'Mayor Igual que
                                            tSentence.Append(String.Format(" >= {0}", SqlNumber(txtField1.Text.Trim)))
                                    End Select
                            End Select
                            ' tFilter1 starts with row 1's condition. Rows 2 and 3 are appended to
                            ' it, each with its own leading connector.
                            tFilter1 = tSentence.ToString
                        End If
                    End If

                    ' Row 2 is skipped entirely unless its checkbox is ticked, whatever its
                    ' controls contain.
                    If chkEnableFilter2.Checked Then
                        If Not cboField2.SelectedItem Is Nothing Then
                            Campo = TryCast(cboField2.SelectedItem, CLS_Template_Fields)
                            Dim tSentence As New StringBuilder
                            If Not Campo Is Nothing Then

                                ' The connector goes before the condition. Rows are joined left to
                                ' right with no inner parentheses, so SQL precedence applies: A OR
                                ' B AND C is evaluated as A OR (B AND C).
                                Select Case cboConcatena2.SelectedIndex
                                    Case 0 'Y
                                        tSentence.Append(" AND ")
                                    Case 1 'O
                                        tSentence.Append(" OR ")
                                End Select


                                Select Case Campo.FieldType.Trim.ToUpper
                                    Case "FECHA"
                                        tSentence.Append(String.Format("dateadd(dd, datediff(dd, 0, [{0}]), 0)", Campo.FieldName))
                                    Case Else
                                        tSentence.Append(String.Format("[{0}]", Campo.FieldName))
                                End Select

                                Select Case Campo.FieldType.Trim.ToUpper
                                    Case "FECHA"
                                        Select Case cboCompare2.SelectedIndex
                                            Case 0 'Igual
                                                tSentence.Append(String.Format(" = '{0}'", Format(dtpField2.Value, "MM/dd/yyyy")))
                                            Case 1 'Diferente
                                                tSentence.Append(String.Format(" <> '{0}'", Format(dtpField2.Value, "MM/dd/yyyy")))
                                            Case 2 'Menor que
                                                tSentence.Append(String.Format(" < '{0}'", Format(dtpField2.Value, "MM/dd/yyyy")))
                                            Case 3 'Mayor que
                                                tSentence.Append(String.Format(" > '{0}'", Format(dtpField2.Value, "MM/dd/yyyy")))
                                            Case 4 'Menor Igual que
                                                tSentence.Append(String.Format(" <= '{0}'", Format(dtpField2.Value, "MM/dd/yyyy")))
                                            Case 5 'Mayor Igual que
                                                tSentence.Append(String.Format(" >= '{0}'", Format(dtpField2.Value, "MM/dd/yyyy")))
                                        End Select
                                    Case "CLAVE", "TEXTO"
                                        Select Case cboCompare2.SelectedIndex
                                            Case 0 'Igual
                                                tSentence.Append(String.Format(" LIKE '%{0}%'", EscapeSqlText(txtField2.Text.Trim)))
                                            Case 1 'Diferente
                                                tSentence.Append(String.Format(" <> '{0}'", EscapeSqlText(txtField2.Text.Trim)))
                                            Case 2 'Menor que
                                                tSentence.Append(String.Format(" < '{0}'", EscapeSqlText(txtField2.Text.Trim)))
                                            Case 3 'Mayor que
                                                tSentence.Append(String.Format(" > '{0}'", EscapeSqlText(txtField2.Text.Trim)))
                                            Case 4 'Menor Igual que
                                                tSentence.Append(String.Format(" <= '{0}'", EscapeSqlText(txtField2.Text.Trim)))
                                            Case 5 'Mayor Igual que
                                                tSentence.Append(String.Format(" >= '{0}'", EscapeSqlText(txtField2.Text.Trim)))
                                        End Select
                                    ' In every row, NUMERO values go through SqlNumber and are
                                    ' compared without quotes.
                                    Case "NUMERO"
                                        Select Case cboCompare2.SelectedIndex
                                            Case 0 'Igual
                                                tSentence.Append(String.Format(" = {0}", SqlNumber(txtField2.Text.Trim)))
                                            Case 1 'Diferente
                                                tSentence.Append(String.Format(" <> {0}", SqlNumber(txtField2.Text.Trim)))
                                            Case 2 'Menor que
                                                tSentence.Append(String.Format(" < {0}", SqlNumber(txtField2.Text.Trim)))
                                            Case 3 'Mayor que
                                                tSentence.Append(String.Format(" > {0}", SqlNumber(txtField2.Text.Trim)))
                                            Case 4 'Menor Igual que
                                                tSentence.Append(String.Format(" <= {0}", SqlNumber(txtField2.Text.Trim)))
                                            Case 5 'Mayor Igual que
                                                tSentence.Append(String.Format(" >= {0}", SqlNumber(txtField2.Text.Trim)))
                                        End Select
                                End Select

                                ' Row 2's text, including its leading AND or OR, is appended
                                ' directly after row 1.
                                tFilter1 &= tSentence.ToString
                            End If
                        End If
                    End If

                    ' Row 3 follows the same rules as row 2 and is appended after it.
                    If chkEnableFilter3.Checked Then
                        If Not cboField3.SelectedItem Is Nothing Then
                            Campo = TryCast(cboField3.SelectedItem, CLS_Template_Fields)
                            Dim tSentence As New StringBuilder
                            If Not Campo Is Nothing Then

                                ' Row 3 has its own connector, chosen independently of row 2's.
                                Select Case cboConcatena3.SelectedIndex
                                    Case 0 'Y
                                        tSentence.Append(" AND ")
                                    Case 1 'O
                                        tSentence.Append(" OR ")
                                End Select


                                Select Case Campo.FieldType.Trim.ToUpper
                                    Case "FECHA"
                                        tSentence.Append(String.Format("dateadd(dd, datediff(dd, 0, [{0}]), 0)", Campo.FieldName))
                                    Case Else
                                        tSentence.Append(String.Format("[{0}]", Campo.FieldName))
                                End Select

                                Select Case Campo.FieldType.Trim.ToUpper
                                    Case "FECHA"
                                        Select Case cboCompare3.SelectedIndex
                                            Case 0 'Igual
                                                tSentence.Append(String.Format(" = '{0}'", Format(dtpField3.Value, "MM/dd/yyyy")))
                                            Case 1 'Diferente
                                                tSentence.Append(String.Format(" <> '{0}'", Format(dtpField3.Value, "MM/dd/yyyy")))
                                            Case 2 'Menor que
                                                tSentence.Append(String.Format(" < '{0}'", Format(dtpField3.Value, "MM/dd/yyyy")))
                                            Case 3 'Mayor que
                                                tSentence.Append(String.Format(" > '{0}'", Format(dtpField3.Value, "MM/dd/yyyy")))
                                            Case 4 'Menor Igual que
                                                tSentence.Append(String.Format(" <= '{0}'", Format(dtpField3.Value, "MM/dd/yyyy")))
                                            Case 5 'Mayor Igual que
                                                tSentence.Append(String.Format(" >= '{0}'", Format(dtpField3.Value, "MM/dd/yyyy")))
                                        End Select
                                    Case "CLAVE", "TEXTO"
                                        Select Case cboCompare3.SelectedIndex
                                            Case 0 'Igual
                                                tSentence.Append(String.Format(" LIKE '%{0}%'", EscapeSqlText(txtField3.Text.Trim)))
                                            Case 1 'Diferente
                                                tSentence.Append(String.Format(" <> '{0}'", EscapeSqlText(txtField3.Text.Trim)))
                                            Case 2 'Menor que
                                                tSentence.Append(String.Format(" < '{0}'", EscapeSqlText(txtField3.Text.Trim)))
                                            Case 3 'Mayor que
                                                tSentence.Append(String.Format(" > '{0}'", EscapeSqlText(txtField3.Text.Trim)))
                                            Case 4 'Menor Igual que
                                                tSentence.Append(String.Format(" <= '{0}'", EscapeSqlText(txtField3.Text.Trim)))
                                            Case 5 'Mayor Igual que
                                                tSentence.Append(String.Format(" >= '{0}'", EscapeSqlText(txtField3.Text.Trim)))
                                        End Select
                                    Case "NUMERO"
                                        Select Case cboCompare3.SelectedIndex
                                            Case 0 'Igual
                                                tSentence.Append(String.Format(" = {0}", SqlNumber(txtField3.Text.Trim)))
                                            Case 1 'Diferente
                                                tSentence.Append(String.Format(" <> {0}", SqlNumber(txtField3.Text.Trim)))
                                            Case 2 'Menor que
                                                tSentence.Append(String.Format(" < {0}", SqlNumber(txtField3.Text.Trim)))
                                            Case 3 'Mayor que
                                                tSentence.Append(String.Format(" > {0}", SqlNumber(txtField3.Text.Trim)))
                                            Case 4 'Menor Igual que
                                                tSentence.Append(String.Format(" <= {0}", SqlNumber(txtField3.Text.Trim)))
                                            Case 5 'Mayor Igual que
                                                tSentence.Append(String.Format(" >= {0}", SqlNumber(txtField3.Text.Trim)))
                                        End Select
                                End Select

                                ' Row 3's text is appended last, after rows 1 and 2.
                                tFilter1 &= tSentence.ToString
                            End If
                        End If
                    End If

                    ' The user condition is wrapped in parentheses so that an OR inside it cannot
                    ' bypass the book filter. For example, a text row on Nombre with "abc" and a
                    ' numeric row (AND, Monto > 100) give "([Nombre] LIKE '%abc%' AND [Monto] >
                    ' 100) AND (num_doc > 0)".
                    Query &= "(" + tFilter1 & ") AND " & "(" & GetBookFilter() & ")"

                    ' The same table-name and non-hidden column rules as btnAll apply. Only the
                    ' condition differs.
                    If Not tscBooks.ComboBox.DataSource Is Nothing AndAlso Not tscBooks.ComboBox.SelectedValue Is Nothing Then
                        If Not m_Fields Is Nothing AndAlso m_Fields.Count > 0 Then
                            For Each Campo In m_Fields
                                If Not Campo Is Nothing AndAlso Not Campo.Hide Then
                                    ReDim Preserve Fields(Fields.Length)
                                    Fields(Fields.Length - 1) = String.Format("[{0}]", Campo.FieldName)
                                End If
                            Next
                        End If

                        If Fields.Length > 0 Then
                            dgvData.DataSource = Functions.getTable(Fields, CStr(tscBooks.ComboBox.SelectedValue), Query)
                        End If
                    End If
                End If


            Catch ex As Exception
                MessageBox.Show("btnSearch_Click: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Exports whatever rows the grid currently shows to Excel and opens the resulting file.
    ''' </summary>
    Private Sub tsbExportExcel_Click(sender As Object, e As EventArgs) Handles tsbExportExcel.Click
        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor
                stapgbProgress.Value = 0
                stapgbProgress.Visible = True
                stalblProgramMessage.Text = "Espere un momento por favor..."
                ' DoEvents lets the status text and progress bar paint before the export occupies
                ' the UI thread.
                Application.DoEvents()
                'Exportando y abriendo el documento Excel
                CLS_Excel.ExportAndOpenExcelFile(dgvData)
            Catch ex As Exception
                MessageBox.Show(String.Format("tsbExportExcel_Click: {0}", ex.Message))
            Finally
                ' The status bar is reset and the guard released whether or not the export
                ' succeeded.
                stapgbProgress.Visible = False
                stalblProgramMessage.Text = ""
                Application.DoEvents()
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub
#End Region

#Region "METODOS HELPERS"


    ''' <summary>
    ''' Builds the condition that every load and search must satisfy: the optional predefined
    ''' filter, then a num_doc &gt; 0 rule and possibly an owner restriction.
    ''' </summary>
    Private Function GetBookFilter() As String
        'Description: para filtrar la lista superior segun el permiso del usuario q ingresa.
        Dim tMyFind As String = ""
        GetBookFilter = ""

        Try
            ' For example, a predefined filter of "estado = 1" gives the prefix "(estado = 1) AND
            ' ", and an empty one gives no prefix.
            tMyFind = CStr(IIf(m_PredefinedFilter.Trim <> String.Empty, "(" & m_PredefinedFilter & ") AND ", ""))
            'Consulto si el usuario actual tiene permisos de visualizar documentos de todos los usuarios
            'el valor 0, segun el archivo de carga le corresponde a "permite visualizar documentos de todos los usuarios"
            If Not gUsuario.Permisos(0) AndAlso gUsuario.Permisos(8) Then 'documento sin bloqueo
                ' The user restriction applies only when Permisos(0) is False and Permisos(8) is
                ' True. For example, login "user1" gives "usuario = 'user1' and num_doc > 0", and
                ' every other permission combination gives just "num_doc > 0".
                tMyFind &= "usuario = '" & EscapeSqlText(gUsuario.Login) & "' and num_doc > 0"
            Else
                tMyFind &= "num_doc > 0"
            End If

            GetBookFilter = tMyFind

        Catch ex As Exception
            ' Because the result was set to "" before the Try, a failure returns an empty string
            ' and only writes the error to the console.
            Console.WriteLine("EB140016.GetBookFilter: " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal. For example,
    ''' O'Neil becomes O''Neil, and other characters are left as they are.
    ''' </summary>
    Friend Shared Function EscapeSqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function
    ''' <summary>
    ''' Numeric text is parsed as a Double and written with the round-trip "R" format in invariant
    ''' culture, so the decimal separator is always a period. Text that IsNumeric rejects, such as
    ''' "abc", is returned quoted and escaped as 'abc'.
    ''' </summary>
    Friend Shared Function SqlNumber(ByVal value As String) As String
        If IsNumeric(value) Then
            Return CDbl(value).ToString("R", System.Globalization.CultureInfo.InvariantCulture)
        End If
        Return "'" & EscapeSqlText(value) & "'"
    End Function
    ''' <summary>
    ''' Rejects a search only when an active NUMERO row has an empty text box. It shows a message
    ''' and focuses the first such box; date and text rows pass even when empty.
    ''' </summary>
    Private Function FiltersAreValid() As Boolean
        Try
            ' Row 1 is always checked, because btnSearch always uses it.
            If Not cboField1.SelectedItem Is Nothing Then
                Dim Campo As CLS_Template_Fields
                Campo = TryCast(cboField1.SelectedItem, CLS_Template_Fields)
                If Not Campo Is Nothing Then
                    If Campo.FieldType.Trim.ToUpper = "NUMERO" Then
                        If txtField1.Text.Trim = "" Then
                            MessageBox.Show("Debe completar el filtro.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            txtField1.Focus()
                            FiltersAreValid = False
                            ' Exit Try skips the True assignment at the end, so the function
                            ' returns the False just set. An exception also returns False, the
                            ' default, after its message.
                            Exit Try
                        End If

                    End If
                End If
            End If

            ' Row 2 is validated only when its checkbox is ticked, matching how btnSearch uses it.
            If chkEnableFilter2.Checked Then
                If Not cboField2.SelectedItem Is Nothing Then
                    Dim Campo As CLS_Template_Fields
                    Campo = TryCast(cboField2.SelectedItem, CLS_Template_Fields)
                    If Not Campo Is Nothing Then
                        If Campo.FieldType.Trim.ToUpper = "NUMERO" Then
                            If txtField2.Text.Trim = "" Then
                                MessageBox.Show("Debe completar el filtro.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                txtField2.Focus()
                                FiltersAreValid = False
                                Exit Try
                            End If
                        End If
                    End If
                End If
            End If

            ' Row 3 follows the same rule as row 2.
            If chkEnableFilter3.Checked Then
                If Not cboField3.SelectedItem Is Nothing Then
                    Dim Campo As CLS_Template_Fields
                    Campo = TryCast(cboField3.SelectedItem, CLS_Template_Fields)
                    If Not Campo Is Nothing Then
                        If Campo.FieldType.Trim.ToUpper = "NUMERO" Then
                            If txtField3.Text.Trim = "" Then
                                MessageBox.Show("Debe completar el filtro.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                txtField3.Focus()
                                FiltersAreValid = False
                                Exit Try
                            End If
                        End If
                    End If
                End If
            End If


            ' This is reached only when no enabled numeric row is empty.
            FiltersAreValid = True

        Catch ex As Exception
            MessageBox.Show("EB140016.FiltersAreValid: " & ex.Message)
        End Try
    End Function

#End Region

End Class
