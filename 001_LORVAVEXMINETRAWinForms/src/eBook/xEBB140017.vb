' Lets a user search one book's header table with up to three field conditions, view the matching
' rows in a DevExpress grid, and pick one document to return to the caller. The caller sets Fields
' and Book, and optionally PredefinedFilter, before showing the form. On first activation the
' field list builds the grid columns and fills the three field combos. The search buttons turn
' combo, text box and date picker choices into a WHERE-style fragment, AND it with GetBookFilter,
' and load the result from Functions.getTable into BookBindingSource. A double-click on a row, or
' a document picked in the navigation dialog, is stored in SelectedDocument and the form closes
' with DialogResult.OK; handlers clear the inherited bEnableEvents flag while they run and restore
' it in Finally.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Text

Namespace eBook
Public Class xEBB140017
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

#Region "Eventos secundarios"
#Region "Form"
    ''' <summary>
    ''' Template field definitions from the caller. Activated reads them once to build grid columns
    ''' and combo lists, and both search buttons use them to decide which columns to query.
    ''' </summary>
    Private m_Fields As CLS_Template_Field_Collection
    Public WriteOnly Property Fields() As CLS_Template_Field_Collection
        Set(ByVal value As CLS_Template_Field_Collection)
            m_Fields = value
        End Set
    End Property
    ''' <summary>
    ''' Document number chosen by the user. It is set only just before the form closes with
    ''' DialogResult.OK and stays 0 if the form is closed any other way.
    ''' </summary>
    Private m_SelectedDocument As Integer
    Public ReadOnly Property SelectedDocument() As Integer
        Get
            Return m_SelectedDocument
        End Get
    End Property

    ''' <summary>
    ''' Book whose header table is queried. Its Id must be nonzero for btnAll_Click and positive for
    ''' btnSearch_Click before a query runs, and the navigation handler reads Id without checking
    ''' for Nothing.
    ''' </summary>
    Private m_Book As CLS_BookInfo
    Public WriteOnly Property Book() As CLS_BookInfo
        Set(ByVal value As CLS_BookInfo)
            m_Book = value
        End Set
    End Property
    ''' <summary>
    ''' Starts as "" so GetBookFilter can call Trim on it even when the caller never sets the
    ''' property.
    ''' </summary>
    Private m_PredefinedFilter As String = ""
    Public WriteOnly Property PredefinedFilter() As String
        Set(ByVal value As String)
            m_PredefinedFilter = value
        End Set
    End Property
    Private m_AllowImport As Boolean = False
    Public WriteOnly Property AllowImport() As Boolean
        Set(ByVal value As Boolean)
            m_AllowImport = value
        End Set
    End Property
    ''' <summary>
    ''' The body runs once per form instance because bStart is cleared first, so later activations,
    ''' such as returning from a dialog, do not add the grid columns a second time.
    ''' </summary>
    Private Sub xEBB140017_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If bStart Then
            bStart = False
            If bEnableEvents Then
                Try
                    Me.FilterResultGridView.ShowFindPanel()
                    Me.FormNameBarStaticItem.Caption = Me.Name
                    ' The filter check boxes ignore their events while this flag is False. The
                    ' cboField SelectedIndexChanged handlers do not check it.
                    bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor
                    ' Each combo gets its own list. ComboBoxes bound to the same list object share
                    ' one currency manager through the form's BindingContext, so choosing a field
                    ' in one combo would move the other two.
                    Dim lstFieldsComboField1 As New List(Of CLS_Template_Fields)
                    Dim lstFieldsComboField2 As New List(Of CLS_Template_Fields)
                    Dim lstFieldsComboField3 As New List(Of CLS_Template_Fields)
                    If (m_Fields IsNot Nothing) AndAlso (m_Fields.Count > 0) Then
                        CreateColumns(m_Fields)
                        For Each Field As CLS_Template_Fields In m_Fields
                            If Field IsNot Nothing Then
                                ' Fields flagged HourType are left out of the filter combos, but
                                ' CreateColumns still gives them grid columns.
                                If Not Field.HourType Then
                                    lstFieldsComboField1.Add(Field)
                                    lstFieldsComboField2.Add(Field)
                                    lstFieldsComboField3.Add(Field)
                                End If
                            End If
                        Next
                    End If

                    ' The combo displays Description, but SelectedItem stays the whole
                    ' CLS_Template_Fields object, which the other handlers cast back with TryCast
                    ' to read FieldType and FieldName.
                    cboField1.DataSource = lstFieldsComboField1
                    cboField1.DisplayMember = "Description"
                    cboField1.ValueMember = "FieldName"

                    cboField2.DataSource = lstFieldsComboField2
                    cboField2.DisplayMember = "Description"
                    cboField2.ValueMember = "FieldName"

                    cboField3.DataSource = lstFieldsComboField3
                    cboField3.DisplayMember = "Description"
                    cboField3.ValueMember = "FieldName"


                    ' Setting index 0 requires the compare and concatenation combos to already
                    ' hold items. In btnSearch_Click, compare index 0 means equality (LIKE for
                    ' text) and concatenation index 0 means AND.
                    cboCompare1.SelectedIndex = 0
                    cboCompare2.SelectedIndex = 0
                    cboCompare3.SelectedIndex = 0

                    cboConcatena2.SelectedIndex = 0
                    cboConcatena3.SelectedIndex = 0
                Catch ex As Exception
                    MessageBox.Show("xEBB140017_Activated: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    ' Finally runs whether or not setup failed, so the progress bar is hidden and
                    ' the cursor and event flag are restored in every case.
                    Me.ProgressBarEditItem.Visibility = BarItemVisibility.Never
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub
#End Region
#Region "Grid"
    ''' <summary>
    ''' Returns the focused row's NUM_DOC to the caller. Only a positive number is accepted; it goes
    ''' into m_SelectedDocument and the form closes with DialogResult.OK.
    ''' </summary>
    Private Sub dgvData_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilterResultGridView.DoubleClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                If (FilterResultGridView.GetFocusedRow() IsNot Nothing) Then
                    ' The cell value goes through ToString and then CInt, so 125 becomes "125" and
                    ' then 125. A DBNull cell gives "", CInt throws, and the Catch reports the
                    ' error instead of closing the form.
                    Dim intDocument As Integer = CInt((FilterResultGridView.GetFocusedRowCellValue("NUM_DOC")).ToString())
                    If (Not String.IsNullOrEmpty(intDocument)) AndAlso (IsNumeric(intDocument)) AndAlso (intDocument > 0) Then
                        m_SelectedDocument = intDocument
                        MyBase.DialogResult = Windows.Forms.DialogResult.OK
                        MyBase.Close()
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("dgvData_DoubleClick: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
#End Region
#Region "Botones de busqueda"
    ''' <summary>
    ''' Loads every row that passes only the book filter (predefined filter, optional login
    ''' restriction and num_doc &gt; 0) with no field conditions, then shows them in the grid.
    ''' </summary>
    Private Sub btnAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllSimpleButton.Click
        Dim aryToColumns(-1) As String
        Dim strFilter As String = ""
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                If (m_Book IsNot Nothing) AndAlso (m_Book.Id <> 0) Then

                    If (m_Fields IsNot Nothing) AndAlso (m_Fields.Count > 0) Then
                        ' Each field without Hide adds one bracketed column name. Hidden fields
                        ' are not queried even though CreateColumns gave them a grid column.
                        For Each template_Field As CLS_Template_Fields In m_Fields
                            If (template_Field IsNot Nothing) AndAlso (Not template_Field.Hide) Then
                                'Creamos las columnas
                                ReDim Preserve aryToColumns(aryToColumns.Length)
                                ' ReDim Preserve grows the array by one slot per accepted field
                                ' and keeps earlier entries. For fields A, B and C the array goes
                                ' from empty to {"[A]"} to {"[A]","[B]"} to {"[A]","[B]","[C]"}.
                                aryToColumns(aryToColumns.Length - 1) = String.Format("[{0}]", template_Field.FieldName)
                            End If
                        Next
                    End If

                    ' If no field is visible, nothing is queried and the grid keeps whatever it
                    ' showed before.
                    If aryToColumns.Length > 0 Then
                        Dim dtConsulta As DataTable = Functions.getTable(aryToColumns, m_Book.HeaderTableName, GetBookFilter())
                        If dtConsulta IsNot Nothing Then
                            ' The grid is fed through BookBindingSource with the table's
                            ' DefaultView. If getTable returns Nothing, the previous result stays
                            ' on screen.
                            BookBindingSource.DataSource = dtConsulta.DefaultView
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("btnAll_Click: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Setting the data source to Nothing empties the grid. The filter controls keep their values.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearSimpleButton.Click
        BookBindingSource.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' Shows the date picker for FECHA fields and the text box for every other type, so filter 1
    ''' takes its input from the control that btnSearch_Click reads for that type.
    ''' </summary>
    Private Sub cboField1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboField1.SelectedIndexChanged
        Try
            If cboField1.SelectedItem IsNot Nothing Then
                Dim Field As CLS_Template_Fields = TryCast(cboField1.SelectedItem, CLS_Template_Fields)
                If Field IsNot Nothing Then
                    Select Case Field.FieldType.Trim().ToUpper()
                        Case "FECHA" : dtpField1.Visible = True : txtField1.Visible = False
                        Case Else : dtpField1.Visible = False : txtField1.Visible = True
                    End Select
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("EB140016.cboField1_SelectedIndexChanged: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same date-or-text switch as filter 1, applied to filter 2's controls.
    ''' </summary>
    Private Sub cboField2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboField2.SelectedIndexChanged
        Try
            If cboField2.SelectedItem IsNot Nothing Then
                Dim Field As CLS_Template_Fields = TryCast(cboField2.SelectedItem, CLS_Template_Fields)
                If Field IsNot Nothing Then
                    Select Case Field.FieldType.Trim().ToUpper()
                        Case "FECHA" : dtpField2.Visible = True : txtField2.Visible = False
                        Case Else : dtpField2.Visible = False : txtField2.Visible = True
                    End Select
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("EB140016.cboField2_SelectedIndexChanged: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same date-or-text switch as filter 1, applied to filter 3's controls.
    ''' </summary>
    Private Sub cboField3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboField3.SelectedIndexChanged
        Try
            If cboField3.SelectedItem IsNot Nothing Then
                Dim Field As CLS_Template_Fields = TryCast(cboField3.SelectedItem, CLS_Template_Fields)
                If Field IsNot Nothing Then
                    Select Case Field.FieldType.Trim().ToUpper()
                        Case "FECHA" : dtpField3.Visible = True : txtField3.Visible = False
                        Case Else : dtpField3.Visible = False : txtField3.Visible = True
                    End Select
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("EB140016.cboField3_SelectedIndexChanged: " & ex.Message)
        End Try
    End Sub

#End Region
#Region "Validación de filtros"
    ''' <summary>
    ''' For NUMERO fields each keystroke goes to SoloNumeros together with the current text. A
    ''' result of 0 marks the key as handled, so it never reaches the text box. Other field types
    ''' accept any key.
    ''' </summary>
    Private Sub txtField1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtField1.KeyPress
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                If (cboField1.SelectedItem IsNot Nothing) Then
                    Dim Field As CLS_Template_Fields = TryCast(cboField1.SelectedItem, CLS_Template_Fields)
                    If (Field IsNot Nothing) AndAlso (Field.FieldType.Trim().ToUpper() = "NUMERO") Then
                        ' Asc turns the typed character into its character code as a Short, which
                        ' is the form SoloNumeros takes and returns.
                        Dim intKeyAscii As Short = Asc(e.KeyChar)
                        intKeyAscii = SoloNumeros(intKeyAscii, CType(sender, TextBox).Text)
                        If intKeyAscii = 0 Then e.Handled = True
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("txtField1_KeyPress: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same keystroke filter as txtField1_KeyPress, driven by filter 2's selected field.
    ''' </summary>
    Private Sub txtField2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtField2.KeyPress
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                If (cboField2.SelectedItem IsNot Nothing) Then
                    Dim Field As CLS_Template_Fields = TryCast(cboField2.SelectedItem, CLS_Template_Fields)
                    If (Field IsNot Nothing) AndAlso (Field.FieldType.Trim().ToUpper() = "NUMERO") Then
                        Dim intKeyAscii As Short = Asc(e.KeyChar)
                        intKeyAscii = SoloNumeros(intKeyAscii, CType(sender, TextBox).Text)
                        If intKeyAscii = 0 Then e.Handled = True
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("txtField2_KeyPress: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same keystroke filter as txtField1_KeyPress, driven by filter 3's selected field.
    ''' </summary>
    Private Sub txtField3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtField3.KeyPress
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                If (cboField3.SelectedItem IsNot Nothing) Then
                    Dim Field As CLS_Template_Fields = TryCast(cboField3.SelectedItem, CLS_Template_Fields)
                    If (Field IsNot Nothing) AndAlso (Field.FieldType.Trim().ToUpper() = "NUMERO") Then
                        Dim intKeyAscii As Short = Asc(e.KeyChar)
                        intKeyAscii = SoloNumeros(intKeyAscii, CType(sender, TextBox).Text)
                        If intKeyAscii = 0 Then e.Handled = True
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("txtField3_KeyPress: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
#End Region
#Region "Habilitar filtros"
    ''' <summary>
    ''' Filter 2's concatenation, field, comparison and both value controls follow the check box, so
    ''' a disabled filter cannot be edited. btnSearch_Click and FiltersAreValid also skip filter 2
    ''' while it is unchecked.
    ''' </summary>
    Private Sub chkEnableFilter2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableFilter2.CheckedChanged
        If bEnableEvents Then
            Try
                bEnableEvents = False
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
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same enable and disable logic as filter 2, applied to filter 3's five controls.
    ''' </summary>
    Private Sub chkEnableFilter3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableFilter3.CheckedChanged
        If bEnableEvents Then
            Try
                bEnableEvents = False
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
                bEnableEvents = True
            End Try
        End If
    End Sub

#End Region
#Region "Buscar"

    ''' <summary>
    ''' Builds up to three conditions, each as "column operator value". Conditions 2 and 3 are
    ''' joined by AND or OR from left to right with no extra grouping. The whole result is then
    ''' wrapped with the book filter as "(conditions) AND (book filter)". Nothing is queried if
    ''' FiltersAreValid rejects the input.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchSimpleButton.Click
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Dim aryToColumns(-1) As String
                Dim strFilter As String = ""
                Dim strTotalFilter As String = ""
                If FiltersAreValid() Then
                    If (cboField1.SelectedItem IsNot Nothing) Then
                        Dim Field As CLS_Template_Fields = TryCast(cboField1.SelectedItem, CLS_Template_Fields)
                        Dim sbFilter As New StringBuilder
                        If Field IsNot Nothing Then
                            Select Case Field.FieldType.Trim().ToUpper()
                                Case "FECHA"
                                    ' For FECHA fields the column is wrapped in the
                                    ' dateadd/datediff day-truncation idiom. This drops the time
                                    ' of day, so a stored value with any time on the picked day
                                    ' compares equal to that day.
                                    sbFilter.Append(String.Format("dateadd(dd, datediff(dd, 0, [{0}]), 0)", Field.FieldName))
                                Case Else
                                    sbFilter.Append(String.Format("[{0}]", Field.FieldName))
                            End Select
                            Select Case Field.FieldType.Trim().ToUpper()
                                Case "FECHA"
                                    ' Compare index maps to an operator: 0 is =, 1 is <>, 2 is <,
                                    ' 3 is >, 4 is <=, 5 is >=. The date is written as a quoted
                                    ' MM/dd/yyyy string, so the database must read month first.
                                    Select Case cboCompare1.SelectedIndex
                                        Case 0 : sbFilter.Append(String.Format(" = '{0}'", Format(dtpField1.Value, "MM/dd/yyyy")))
                                        Case 1 : sbFilter.Append(String.Format(" <> '{0}'", Format(dtpField1.Value, "MM/dd/yyyy")))
                                        Case 2 : sbFilter.Append(String.Format(" < '{0}'", Format(dtpField1.Value, "MM/dd/yyyy")))
                                        Case 3 : sbFilter.Append(String.Format(" > '{0}'", Format(dtpField1.Value, "MM/dd/yyyy")))
                                        Case 4 : sbFilter.Append(String.Format(" <= '{0}'", Format(dtpField1.Value, "MM/dd/yyyy")))
                                        Case 5 : sbFilter.Append(String.Format(" >= '{0}'", Format(dtpField1.Value, "MM/dd/yyyy")))
                                    End Select
                                Case "CLAVE", "TEXTO"
                                    Select Case cboCompare1.SelectedIndex
                                        ' For CLAVE and TEXTO, index 0 is a contains match rather
                                        ' than equality. Single quotes are doubled, so the input
                                        ' O'Neil becomes '%O''Neil%'.
                                        Case 0 : sbFilter.Append(String.Format(" LIKE '%{0}%'", txtField1.Text.Trim().Replace("'", "''")))
                                        Case 1 : sbFilter.Append(String.Format(" <> '{0}'", txtField1.Text.Trim().Replace("'", "''")))
                                        Case 2 : sbFilter.Append(String.Format(" < '{0}'", txtField1.Text.Trim().Replace("'", "''")))
                                        Case 3 : sbFilter.Append(String.Format(" > '{0}'", txtField1.Text.Trim().Replace("'", "''")))
                                        Case 4 : sbFilter.Append(String.Format(" <= '{0}'", txtField1.Text.Trim().Replace("'", "''")))
                                        Case 5 : sbFilter.Append(String.Format(" >= '{0}'", txtField1.Text.Trim().Replace("'", "''")))
                                    End Select
                                Case "NUMERO"
                                    Select Case cboCompare1.SelectedIndex
                                        ' NUMERO values are appended unquoted after passing
                                        ' through EB140016.SqlNumber. For field Qty with index 3
                                        ' the fragment is "[Qty] > " followed by SqlNumber's
                                        ' output.
                                        Case 0 : sbFilter.Append(String.Format(" = {0}", EB140016.SqlNumber(txtField1.Text.Trim())))
                                        Case 1 : sbFilter.Append(String.Format(" <> {0}", EB140016.SqlNumber(txtField1.Text.Trim())))
                                        Case 2 : sbFilter.Append(String.Format(" < {0}", EB140016.SqlNumber(txtField1.Text.Trim())))
                                        Case 3 : sbFilter.Append(String.Format(" > {0}", EB140016.SqlNumber(txtField1.Text.Trim())))
                                        Case 4 : sbFilter.Append(String.Format(" <= {0}", EB140016.SqlNumber(txtField1.Text.Trim())))
                                        Case 5 : sbFilter.Append(String.Format(" >= {0}", EB140016.SqlNumber(txtField1.Text.Trim())))
                                    End Select
                                Case "SINO"
                                    Select Case cboCompare1.SelectedIndex
                                        ' SINO fields have only two useful tests, so indices 2 to
                                        ' 5 fall back to "=". The value is appended unquoted;
                                        ' FiltersAreValid has already limited it to "1" or "0".
                                        Case 0, 2, 3, 4, 5 : sbFilter.Append(String.Format(" = {0}", txtField1.Text.Trim()))
                                        Case 1 : sbFilter.Append(String.Format(" <> {0}", txtField1.Text.Trim()))
                                    End Select
                            End Select
                            ' Filter 1 sets strFilter, and filters 2 and 3 append to it.
                            strFilter = sbFilter.ToString
                        End If
                    End If
                    If chkEnableFilter2.Checked Then
                        If (cboField2.SelectedItem IsNot Nothing) Then
                            Dim Field As CLS_Template_Fields = TryCast(cboField2.SelectedItem, CLS_Template_Fields)
                            Dim sbFilter As New StringBuilder
                            If Field IsNot Nothing Then
                                ' The joining word comes first in filter 2's fragment. With Name
                                ' LIKE 'a' in filter 1, OR, and SINO field Active set to 1, the
                                ' text becomes "[Name] LIKE '%a%' OR [Active] = 1".
                                Select Case cboConcatena2.SelectedIndex
                                    Case 0 : sbFilter.Append(" AND ")
                                    Case 1 : sbFilter.Append(" OR ")
                                End Select
                                Select Case Field.FieldType.Trim().ToUpper()
                                    Case "FECHA"
                                        sbFilter.Append(String.Format("dateadd(dd, datediff(dd, 0, [{0}]), 0)", Field.FieldName))
                                    Case Else
                                        sbFilter.Append(String.Format("[{0}]", Field.FieldName))
                                End Select

                                Select Case Field.FieldType.Trim().ToUpper()
                                    Case "FECHA"
                                        Select Case cboCompare2.SelectedIndex
                                            Case 0 : sbFilter.Append(String.Format(" = '{0}'", Format(dtpField2.Value, "MM/dd/yyyy")))
                                            Case 1 : sbFilter.Append(String.Format(" <> '{0}'", Format(dtpField2.Value, "MM/dd/yyyy")))
                                            Case 2 : sbFilter.Append(String.Format(" < '{0}'", Format(dtpField2.Value, "MM/dd/yyyy")))
                                            Case 3 : sbFilter.Append(String.Format(" > '{0}'", Format(dtpField2.Value, "MM/dd/yyyy")))
                                            Case 4 : sbFilter.Append(String.Format(" <= '{0}'", Format(dtpField2.Value, "MM/dd/yyyy")))
                                            Case 5 : sbFilter.Append(String.Format(" >= '{0}'", Format(dtpField2.Value, "MM/dd/yyyy")))
                                        End Select
                                    Case "CLAVE", "TEXTO"
                                        Select Case cboCompare2.SelectedIndex
                                            Case 0 : sbFilter.Append(String.Format(" LIKE '%{0}%'", txtField2.Text.Trim().Replace("'", "''")))
                                            Case 1 : sbFilter.Append(String.Format(" <> '{0}'", txtField2.Text.Trim().Replace("'", "''")))
                                            Case 2 : sbFilter.Append(String.Format(" < '{0}'", txtField2.Text.Trim().Replace("'", "''")))
                                            Case 3 : sbFilter.Append(String.Format(" > '{0}'", txtField2.Text.Trim().Replace("'", "''")))
                                            Case 4 : sbFilter.Append(String.Format(" <= '{0}'", txtField2.Text.Trim().Replace("'", "''")))
                                            Case 5 : sbFilter.Append(String.Format(" >= '{0}'", txtField2.Text.Trim().Replace("'", "''")))
                                        End Select
                                    Case "NUMERO"
                                        Select Case cboCompare2.SelectedIndex
                                            Case 0 : sbFilter.Append(String.Format(" = {0}", EB140016.SqlNumber(txtField2.Text.Trim())))
                                            Case 1 : sbFilter.Append(String.Format(" <> {0}", EB140016.SqlNumber(txtField2.Text.Trim())))
                                            Case 2 : sbFilter.Append(String.Format(" < {0}", EB140016.SqlNumber(txtField2.Text.Trim())))
                                            Case 3 : sbFilter.Append(String.Format(" > {0}", EB140016.SqlNumber(txtField2.Text.Trim())))
                                            Case 4 : sbFilter.Append(String.Format(" <= {0}", EB140016.SqlNumber(txtField2.Text.Trim())))
                                            Case 5 : sbFilter.Append(String.Format(" >= {0}", EB140016.SqlNumber(txtField2.Text.Trim())))
                                        End Select
                                    Case "SINO"
                                        Select Case cboCompare2.SelectedIndex
                                            Case 0, 2, 3, 4, 5 : sbFilter.Append(String.Format(" = {0}", txtField2.Text.Trim()))
                                            Case 1 : sbFilter.Append(String.Format(" <> {0}", txtField2.Text.Trim()))
                                        End Select
                                End Select

                                ' Filter 2 is appended directly after filter 1 with no parentheses
                                ' of its own.
                                strFilter &= sbFilter.ToString
                            End If
                        End If
                    End If
                    If chkEnableFilter3.Checked Then
                        If (cboField3.SelectedItem IsNot Nothing) Then
                            Dim Field As CLS_Template_Fields = TryCast(cboField3.SelectedItem, CLS_Template_Fields)
                            Dim sbFilter As New StringBuilder
                            If Field IsNot Nothing Then
                                ' Filter 3 is chained after the first two without parentheses, so
                                ' normal SQL precedence applies and AND binds before OR.
                                Select Case cboConcatena3.SelectedIndex
                                    Case 0 : sbFilter.Append(" AND ")
                                    Case 1 : sbFilter.Append(" OR ")
                                End Select
                                Select Case Field.FieldType.Trim().ToUpper()
                                    Case "FECHA"
                                        sbFilter.Append(String.Format("dateadd(dd, datediff(dd, 0, [{0}]), 0)", Field.FieldName))
                                    Case Else
                                        sbFilter.Append(String.Format("[{0}]", Field.FieldName))
                                End Select
                                Select Case Field.FieldType.Trim().ToUpper()
                                    Case "FECHA"
                                        Select Case cboCompare3.SelectedIndex
                                            Case 0 : sbFilter.Append(String.Format(" = '{0}'", Format(dtpField3.Value, "MM/dd/yyyy")))
                                            Case 1 : sbFilter.Append(String.Format(" <> '{0}'", Format(dtpField3.Value, "MM/dd/yyyy")))
                                            Case 2 : sbFilter.Append(String.Format(" < '{0}'", Format(dtpField3.Value, "MM/dd/yyyy")))
                                            Case 3 : sbFilter.Append(String.Format(" > '{0}'", Format(dtpField3.Value, "MM/dd/yyyy")))
                                            Case 4 : sbFilter.Append(String.Format(" <= '{0}'", Format(dtpField3.Value, "MM/dd/yyyy")))
                                            Case 5 : sbFilter.Append(String.Format(" >= '{0}'", Format(dtpField3.Value, "MM/dd/yyyy")))
                                        End Select
                                    Case "CLAVE", "TEXTO"
                                        Select Case cboCompare3.SelectedIndex
                                            Case 0 : sbFilter.Append(String.Format(" LIKE '%{0}%'", txtField3.Text.Trim().Replace("'", "''")))
                                            Case 1 : sbFilter.Append(String.Format(" <> '{0}'", txtField3.Text.Trim().Replace("'", "''")))
                                            Case 2 : sbFilter.Append(String.Format(" < '{0}'", txtField3.Text.Trim().Replace("'", "''")))
                                            Case 3 : sbFilter.Append(String.Format(" > '{0}'", txtField3.Text.Trim().Replace("'", "''")))
                                            Case 4 : sbFilter.Append(String.Format(" <= '{0}'", txtField3.Text.Trim().Replace("'", "''")))
                                            Case 5 : sbFilter.Append(String.Format(" >= '{0}'", txtField3.Text.Trim().Replace("'", "''")))
                                        End Select
                                    Case "NUMERO"
                                        Select Case cboCompare3.SelectedIndex
                                            Case 0 : sbFilter.Append(String.Format(" = {0}", EB140016.SqlNumber(txtField3.Text.Trim())))
                                            Case 1 : sbFilter.Append(String.Format(" <> {0}", EB140016.SqlNumber(txtField3.Text.Trim())))
                                            Case 2 : sbFilter.Append(String.Format(" < {0}", EB140016.SqlNumber(txtField3.Text.Trim())))
                                            Case 3 : sbFilter.Append(String.Format(" > {0}", EB140016.SqlNumber(txtField3.Text.Trim())))
                                            Case 4 : sbFilter.Append(String.Format(" <= {0}", EB140016.SqlNumber(txtField3.Text.Trim())))
                                            Case 5 : sbFilter.Append(String.Format(" >= {0}", EB140016.SqlNumber(txtField3.Text.Trim())))
                                        End Select
                                    Case "SINO"
                                        Select Case cboCompare3.SelectedIndex
                                            Case 0, 2, 3, 4, 5 : sbFilter.Append(String.Format(" = {0}", txtField3.Text.Trim()))
                                            Case 1 : sbFilter.Append(String.Format(" <> {0}", txtField3.Text.Trim()))
                                        End Select
                                End Select
                                strFilter &= sbFilter.ToString
                            End If
                        End If
                    End If
                    ' The user conditions are parenthesised so an OR among them cannot bypass the
                    ' book filter. For example: "([Name] LIKE '%a%' OR [Active] = 1) AND (num_doc
                    ' > 0)".
                    strTotalFilter = String.Format("({0}) AND ({1})", strFilter, Me.GetBookFilter)
                    ' This handler needs a positive book Id, while btnAll_Click accepts any
                    ' nonzero Id.
                    If (m_Book IsNot Nothing) AndAlso (m_Book.Id > 0) Then
                        If (m_Fields IsNot Nothing) AndAlso (m_Fields.Count > 0) Then
                            ' Builds the same column list as btnAll_Click: one bracketed name for
                            ' each field without Hide.
                            For Each Field As CLS_Template_Fields In m_Fields
                                If (Field IsNot Nothing) AndAlso (Not Field.Hide) Then
                                    'Creamos las columnas
                                    ReDim Preserve aryToColumns(aryToColumns.Length)
                                    aryToColumns(aryToColumns.Length - 1) = String.Format("[{0}]", Field.FieldName)
                                End If
                            Next
                        End If

                        If aryToColumns.Length > 0 Then
                            ' getTable receives the column list, the book's header table name and
                            ' the combined filter. The returned table's DefaultView replaces the
                            ' grid content.
                            Dim dtConsulta As DataTable = Functions.getTable(aryToColumns, m_Book.HeaderTableName, strTotalFilter)
                            If dtConsulta IsNot Nothing Then
                                BookBindingSource.DataSource = dtConsulta.DefaultView
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("btnSearch_Click: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If

    End Sub

#End Region
#Region "Exportar "
    ''' <summary>
    ''' Exports the grid's current content with CLS_Excel.ExportAndOpenExcelFile. A wait message is
    ''' shown first and is cleared in Finally even if the export fails.
    ''' </summary>
    Private Sub tsbExportExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExportExcelBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                'Eventos deshabilitados
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                SetProgramMessage("Espere un momento por favor...")

                CLS_Excel.ExportAndOpenExcelFile(Me.FilterResultGridControl)

            Catch ex As Exception
                MessageBox.Show(String.Format("tsbExportExcel_Click: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                'Eventos habilitados
                bEnableEvents = True
            End Try
        End If
    End Sub
#End Region
#Region "Navegar"

    ''' <summary>
    ''' Opens xEBB170010 with this book's Id and the same BookBindingSource, so the dialog works
    ''' over the rows already loaded here. A positive document chosen there becomes this form's
    ''' result, and the form closes with OK.
    ''' </summary>
    Private Sub NavigateBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles NavigateBarButtonItem.ItemClick
        If bEnableEvents Then
            'Eventos deshabilitados
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                Using frmDialog As New xEBB170010
                    ' If Book was never set, this line throws, and the Catch below reports the
                    ' error.
                    frmDialog.BookId = m_Book.Id
                    frmDialog.BookBindingSource = Me.BookBindingSource
                    If frmDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        If frmDialog.SelectedDocument > 0 Then
                            m_SelectedDocument = frmDialog.SelectedDocument
                            MyBase.DialogResult = Windows.Forms.DialogResult.OK
                            MyBase.Close()
                        End If
                    End If
                End Using
            Catch ex As Exception
                MessageBox.Show(String.Format("NavigateBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

#End Region
#End Region
#Region "Eventos secundarios"
#Region "Funciones y sub rutinas"
    ''' <summary>
    ''' Builds the condition every query must meet: the caller's predefined filter in parentheses,
    ''' then either a login restriction or only num_doc &gt; 0. With PredefinedFilter "x = 1" and no
    ''' restriction the result is "(x = 1) AND num_doc &gt; 0"; with an empty predefined filter it
    ''' is "num_doc &gt; 0".
    ''' </summary>
    Private Function GetBookFilter() As String
        Dim strFilter As String = ""
        ' Assigning to the function name sets the value returned when the Catch handles an
        ' exception, so a failure yields "" rather than Nothing.
        GetBookFilter = ""
        Try
            ' A blank or whitespace-only predefined filter adds nothing.
            strFilter = IIf(m_PredefinedFilter.Trim() <> String.Empty, "(" & m_PredefinedFilter & ") AND ", "")
            ' When permission entry 0 is False and entry 8 is True, rows are limited to the
            ' current login. Any quote in the login is doubled.
            If (Not gUsuario.Permisos(0)) AndAlso (gUsuario.Permisos(8)) Then
                strFilter &= "usuario = '" & Replace(gUsuario.Login, "'", "''") & "' and num_doc > 0"
            Else
                strFilter &= "num_doc > 0"
            End If
            Return strFilter
        Catch ex As Exception
            Console.WriteLine("EB140016.GetBookFilter: " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Checks each active filter's text against its field type. At the first problem it shows a
    ''' message, focuses the offending text box and returns False. Filters 2 and 3 are checked only
    ''' when enabled, and FECHA, CLAVE and TEXTO fields are not checked.
    ''' </summary>
    Private Function FiltersAreValid() As Boolean
        Try
            Dim Field As CLS_Template_Fields
            If (cboField1.SelectedItem IsNot Nothing) Then
                Field = TryCast(cboField1.SelectedItem, CLS_Template_Fields)
                If (Field IsNot Nothing) AndAlso (Field.FieldType.Trim().ToUpper() = "NUMERO") Then
                    ' For NUMERO, filter 1 is checked only for empty text, while filters 2 and 3
                    ' also require IsNumeric.
                    If txtField1.Text.Trim() = "" Then
                        MessageBox.Show("Debe completar el filtro.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        txtField1.Focus()
                        Return False
                    End If
                ElseIf (Field IsNot Nothing) AndAlso (Field.FieldType.Trim().ToUpper() = "SINO") Then
                    ' Only "1" and "0" are accepted for SINO, because btnSearch_Click appends this
                    ' text unquoted.
                    If (txtField1.Text.Trim() <> "1") AndAlso (txtField1.Text.Trim() <> "0") Then
                        MessageBox.Show("Para filtrar con campos SINO debe especificar 1 para SI y 0 para NO.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        txtField1.Focus()
                        Return False
                    End If
                End If
            End If
            If chkEnableFilter2.Checked Then
                If (cboField2.SelectedItem IsNot Nothing) Then
                    Field = TryCast(cboField2.SelectedItem, CLS_Template_Fields)
                    If (Field IsNot Nothing) AndAlso (Field.FieldType.Trim().ToUpper() = "NUMERO") Then
                        If txtField2.Text.Trim() = "" OrElse Not IsNumeric(txtField2.Text.Trim()) Then
                            MessageBox.Show("Debe completar el filtro.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            txtField2.Focus()
                            Return False
                        End If
                    ElseIf (Field IsNot Nothing) AndAlso (Field.FieldType.Trim().ToUpper() = "SINO") Then
                        If (txtField2.Text.Trim() <> "1") AndAlso (txtField2.Text.Trim() <> "0") Then
                            MessageBox.Show("Para filtrar con campos SINO debe especificar 1 para SI y 0 para NO.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            txtField2.Focus()
                            Return False
                        End If
                    End If
                End If
            End If
            If chkEnableFilter3.Checked Then
                If (cboField3.SelectedItem IsNot Nothing) Then
                    Field = TryCast(cboField3.SelectedItem, CLS_Template_Fields)
                    If (Field IsNot Nothing) AndAlso (Field.FieldType.Trim().ToUpper() = "NUMERO") Then
                        If txtField3.Text.Trim() = "" OrElse Not IsNumeric(txtField3.Text.Trim()) Then
                            MessageBox.Show("Debe completar el filtro.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            txtField3.Focus()
                            Return False
                        End If
                    ElseIf (Field IsNot Nothing) AndAlso (Field.FieldType.Trim().ToUpper() = "SINO") Then
                        If (txtField3.Text.Trim() <> "1") AndAlso (txtField3.Text.Trim() <> "0") Then
                            MessageBox.Show("Para filtrar con campos SINO debe especificar 1 para SI y 0 para NO.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            txtField3.Focus()
                            Return False
                        End If
                    End If
                End If
            End If

            ' Reached only when no check has failed.
            Return True
        Catch ex As Exception
            ' After an exception the function ends without Return, so it yields the Boolean
            ' default False and no search runs.
            MessageBox.Show("xEBB140017.FiltersAreValid: " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Adds one grid column per non-null field in collection order. VisibleIndex comes from a
    ''' counter that skips null entries, so the first three real fields get 0, 1 and 2.
    ''' </summary>
    Private Sub CreateColumns(ByVal Fields As CLS_Template_Field_Collection)
        Try
            If (Fields IsNot Nothing) AndAlso (Fields.Count > 0) Then
                Dim index As Integer = 0
                For Each Field As CLS_Template_Fields In Fields
                    If Field IsNot Nothing Then
                        Dim NewColumn As New GridColumn
                        With NewColumn
                            .Caption = Field.Description
                            .FieldName = Field.FieldName
                            .Name = Field.FieldName
                            .VisibleIndex = index
                            ' A column is visible when its field is not hidden and has a positive
                            ' Id. A field named NUM_DOC, in any letter case, is always visible.
                            .Visible = (Not Field.Hide AndAlso Field.Id > 0) OrElse (String.Compare(Field.FieldName, "NUM_DOC", True) = 0)
                            .Width = Field.Width

                            ' The NUM_DOC column gets a count summary, so the footer shows
                            ' "Registros: n", where n is the number of loaded rows.
                            If Field.FieldName.Trim().ToUpper() = "NUM_DOC" Then
                                .SummaryItem.FieldName = Field.FieldName.Trim().ToUpper()
                                .SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                                .SummaryItem.DisplayFormat = "Registros: {0}"
                            End If
                        End With
                        ' Columns are added to any the view already has. Activated calls this only
                        ' once, guarded by bStart.
                        FilterResultGridView.Columns.Add(NewColumn)
                        index += 1
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("CreateColumns: {0}", ex.Message))
        End Try
    End Sub
#End Region
#Region "Vista previa"
    ''' <summary>
    ''' Opens a print preview of the grid as it is currently displayed, including its columns and
    ''' summary.
    ''' </summary>
    Private Sub PreviewBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PreviewBarButtonItem.ItemClick
        Me.FilterResultGridControl.ShowPrintPreview()
    End Sub
#End Region

#Region "Search"
    ''' <summary>
    ''' Shows the grid's find panel again. Activated also opens it when the form first appears.
    ''' </summary>
    Private Sub SearchBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        Me.FilterResultGridView.ShowFindPanel()
    End Sub
#End Region
#End Region
End Class
End Namespace
