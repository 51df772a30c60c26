Imports Bestcode.MathParser
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports DevExpress.XtraTreeList
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.GLOBAL
Imports System.IO
Imports System.Windows.Forms

Namespace eBook
Public Class CLS_Book_Document

#Region "Properties"
    ''' <summary>
    ''' Document-number box. AttachFileFieldsHeader reads it to tell an already numbered document (a
    ''' positive integer) from a new capture, and ValidatePanel passes its text to the duplicate
    ''' lookup. When it is Nothing, header file links are deleted without that test and the
    ''' uniqueness check is skipped.
    ''' </summary>
    Private m_txtNumDoc As TextBox
    ''' <summary>
    ''' Header container, kept as Object so any of the supported container kinds can be given. All
    ''' access to its TabPages and Controls is late bound, and each method tests the exact runtime
    ''' type in an If/ElseIf with no Else, so a container of another type, including a subclass of a
    ''' listed one, is passed over without error.
    ''' </summary>
    Private m_HeaderPanel As Object
    ''' <summary>
    ''' Detail grid. Most methods act on it only when its DataSource is set; CalculateSumatories,
    ''' VerifyChanges and AttachFileFields also expect that DataSource to be a DataTable.
    ''' </summary>
    Private m_DetailGrid As CLS_EBOOKCAPTURA_DATAGRIDVIEW
    ''' <summary>
    ''' Totals grid. CalculateSumatories writes into it only when its DataSource is a DataTable that
    ''' already has a row, and ClearControls keeps exactly one blank row in it.
    ''' </summary>
    Private m_SumGrid As DataGridView
    ''' <summary>
    ''' Label for the creation and last-change line built by SetDocumentNumber and blanked by
    ''' ClearControls.
    ''' </summary>
    Private m_lblDocumentInfo As Label

    Private m_StaBar As StatusStrip

    ''' <summary>
    ''' Cache filled on the first read of HeaderFields and not rebuilt afterwards, so controls added
    ''' to or removed from the header later are not reflected in it.
    ''' </summary>
    Private m_HeaderFields As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection

    ''' <summary>
    ''' Can be replaced at any time; the methods read the field on each call, but the HeaderFields
    ''' cache keeps the fields of whichever header was present when it was first read.
    ''' </summary>
    Public Property HeaderPanel() As Object
        Get
            Return m_HeaderPanel
        End Get
        Set(ByVal value As Object)
            m_HeaderPanel = value
        End Set
    End Property
    Public Property DetailGrid() As CLS_EBOOKCAPTURA_DATAGRIDVIEW
        Get
            Return m_DetailGrid
        End Get
        Set(ByVal value As CLS_EBOOKCAPTURA_DATAGRIDVIEW)
            m_DetailGrid = value
        End Set
    End Property
    ''' <summary>
    ''' Write-only: the totals grid is given here or through a constructor and read back only by
    ''' CalculateSumatories and ClearControls.
    ''' </summary>
    Public WriteOnly Property SumGrid() As DataGridView
        Set(ByVal value As DataGridView)
            m_SumGrid = value
        End Set
    End Property
    Public Property NumDocTextBox() As TextBox
        Get
            Return m_txtNumDoc
        End Get
        Set(ByVal value As TextBox)
            m_txtNumDoc = value
        End Set
    End Property
    Public Property DocumentInfo() As Label
        Get
            Return m_lblDocumentInfo
        End Get
        Set(ByVal value As Label)
            m_lblDocumentInfo = value
        End Set
    End Property
    Public Property StaBar() As StatusStrip
        Get
            Return m_StaBar
        End Get
        Set(ByVal value As StatusStrip)
            m_StaBar = value
        End Set
    End Property

    ''' <summary>
    ''' Built lazily from the header controls by GetHeaderFields. If the header panel is Nothing at
    ''' that moment the getter returns Nothing and tries again on the next read, because the cache
    ''' stays empty.
    ''' </summary>
    Public ReadOnly Property HeaderFields() As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
        Get
            If m_HeaderFields Is Nothing Then
                m_HeaderFields = GetHeaderFields()
            End If

            Return m_HeaderFields
        End Get
    End Property

#End Region

#Region "Constructor"
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Header-only form: the detail and totals steps are skipped by every method that checks for
    ''' its grid before using it.
    ''' </summary>
    Public Sub New(ByVal HeaderPanel As Object)
        m_HeaderPanel = HeaderPanel
    End Sub
    ''' <summary>
    ''' The DetailGrid argument is typed DataGridView but stored in a CLS_EBOOKCAPTURA_DATAGRIDVIEW
    ''' field, so the conversion happens at run time: a grid of another type raises
    ''' InvalidCastException here, while Nothing is accepted. The same holds for the longer
    ''' overloads below.
    ''' </summary>
    Public Sub New(ByVal HeaderPanel As Object, ByVal DetailGrid As DataGridView)
        m_HeaderPanel = HeaderPanel
        m_DetailGrid = DetailGrid
    End Sub
    Public Sub New(ByVal HeaderPanel As Object, ByVal DetailGrid As DataGridView, ByVal SumGrid As DataGridView)
        m_HeaderPanel = HeaderPanel
        m_DetailGrid = DetailGrid
        m_SumGrid = SumGrid
    End Sub
    ''' <summary>
    ''' Adds the document-number box, which enables the uniqueness check in ValidatePanel and the
    ''' conditional link deletes in AttachFileFieldsHeader.
    ''' </summary>
    Public Sub New(ByVal NumDocTextBox As TextBox, ByVal HeaderPanel As Object, ByVal DetailGrid As DataGridView, ByVal SumGrid As DataGridView)
        m_txtNumDoc = NumDocTextBox
        m_HeaderPanel = HeaderPanel
        m_DetailGrid = DetailGrid
        m_SumGrid = SumGrid
    End Sub
    Public Sub New(ByVal NumDocTextBox As TextBox, ByVal HeaderPanel As Object, ByVal DetailGrid As DataGridView, ByVal SumGrid As DataGridView, ByVal StaBar As StatusStrip)
        m_txtNumDoc = NumDocTextBox
        m_HeaderPanel = HeaderPanel
        m_DetailGrid = DetailGrid
        m_SumGrid = SumGrid
        m_StaBar = StaBar
    End Sub
    Public Sub New(ByVal NumDocTextBox As TextBox, ByVal HeaderPanel As Object, ByVal DetailGrid As DataGridView, ByVal SumGrid As DataGridView, ByVal StaBar As StatusStrip, lblDocumentInformation As Label)
        m_txtNumDoc = NumDocTextBox
        m_HeaderPanel = HeaderPanel
        m_DetailGrid = DetailGrid
        m_SumGrid = SumGrid
        m_StaBar = StaBar
        m_lblDocumentInfo = lblDocumentInformation
    End Sub
#End Region

#Region "CalculateFields"
    ''' <summary>
    ''' Evaluates every formula field on the form with one MathParser whose variables are the
    ''' fields' Letters. Header pass: each numeric header field without help gets a row in
    ''' dtCalculations and a variable holding its editor value; header formulas then run in
    ''' CalcOrder, and each result goes both into the editor and back into its variable so later
    ''' formulas use it. Detail pass: for each grid row the column variables are reloaded from that
    ''' row's cells and the detail formulas run the same way. Totals are refreshed last through
    ''' CalculateSumatories, and only when the detail grid has a data source.
    ''' </summary>
    Public Sub CalculateFields()
        Dim MathParser As New Bestcode.MathParser.MathParser
        Dim dtCalculations As DataTable
        Dim drSources As DataRow()
        Dim drSources2 As DataRow()
        Dim drNewRow As DataRow

        Try
            'Para hacer los cálculos
            dtCalculations = New DataTable("Calculos")
            ' One row per calculable field: the control or column itself, its CalcOrder, Letter,
            ' FieldName, section E for header or D for detail, and its formula. CaseSensitive
            ' makes the string comparisons in the Select filters below exact.
            dtCalculations.CaseSensitive = True
            dtCalculations.Columns.Add("Control", GetType(Object))
            dtCalculations.Columns.Add("CalcOrder", GetType(Integer))
            dtCalculations.Columns.Add("Letter", GetType(String))
            dtCalculations.Columns.Add("ColName", GetType(String))
            dtCalculations.Columns.Add("Section", GetType(String))
            dtCalculations.Columns.Add("Formula", GetType(String))

            dtCalculations.Clear()

            If m_HeaderPanel IsNot Nothing Then
                ' Exact type match: a class derived from TabControl or XtraTabControl falls into
                ' neither branch and the header pass is skipped.
                If GetType(TabControl).Equals(m_HeaderPanel.GetType) OrElse GetType(XtraTabControl).Equals(m_HeaderPanel.GetType) Then
                    For Each tpage In m_HeaderPanel.TabPages
                        For Each cntrl As Control In tpage.Controls
                            ' Only controls whose direct base class is CTRL_BASE count as fields;
                            ' CTRL_BASE itself and classes two levels down are passed over. The
                            ' same test recurs throughout the class.
                            If GetType(CTRL_BASE).Equals(cntrl.GetType.BaseType) Then
                                ' Verificar si el control si es campo calculable.
                                If CType(cntrl, CTRL_BASE).Field IsNot Nothing AndAlso CType(cntrl, CTRL_BASE).Field.FieldType.Trim.ToUpper = "NUMERO" AndAlso CType(cntrl, CTRL_BASE).Field.HelpId = 0 Then
                                    ' Only NUMERO fields with HelpId 0 are calculable; numeric
                                    ' fields tied to a help list keep their value and never become
                                    ' variables.
                                    drNewRow = dtCalculations.NewRow
                                    drNewRow("Control") = cntrl
                                    drNewRow("CalcOrder") = CType(cntrl, CTRL_BASE).Field.CalculationOrder
                                    drNewRow("Letter") = CType(cntrl, CTRL_BASE).Field.Letter
                                    drNewRow("ColName") = CType(cntrl, CTRL_BASE).Field.FieldName
                                    ' E marks header rows; the detail pass adds D rows and selects
                                    ' them by this value.
                                    drNewRow("Section") = "E"
                                    drNewRow("Formula") = CType(cntrl, CTRL_BASE).Field.Formula
                                    dtCalculations.Rows.Add(drNewRow)
                                    ' La asignación de variables para cada campo numero que pueda ser usado en formulas
                                    If CType(cntrl, CTRL_BASE).Editor.Text.Trim <> "" AndAlso IsNumeric(CType(cntrl, CTRL_BASE).Editor.Text.Trim) Then
                                        ' The trimmed text is handed to the parser as is, and a
                                        ' blank or non-numeric editor becomes 0, so every
                                        ' calculable header letter is defined before any formula
                                        ' runs.
                                        MathParser.SetVariable(CType(cntrl, CTRL_BASE).Field.Letter, CType(cntrl, CTRL_BASE).Editor.Text.Trim)
                                    Else
                                        MathParser.SetVariable(CType(cntrl, CTRL_BASE).Field.Letter, 0)
                                    End If
                                End If
                            End If
                        Next
                    Next
                ElseIf GetType(FakePanel).Equals(m_HeaderPanel.GetType) OrElse GetType(System.Windows.Forms.Panel).Equals(m_HeaderPanel.GetType) OrElse _
                        GetType(XtraScrollableControl).Equals(m_HeaderPanel.GetType) Then
                    ' Same collection as the tab branch, for a header whose fields sit directly in
                    ' one container.
                    For Each cntrl As Control In m_HeaderPanel.Controls
                        If GetType(CTRL_BASE).Equals(cntrl.GetType.BaseType) Then
                            ' Verificar si el control si es campo calculable.
                            If CType(cntrl, CTRL_BASE).Field IsNot Nothing AndAlso CType(cntrl, CTRL_BASE).Field.FieldType.Trim.ToUpper = "NUMERO" AndAlso CType(cntrl, CTRL_BASE).Field.HelpId = 0 Then
                                drNewRow = dtCalculations.NewRow
                                drNewRow("Control") = cntrl
                                drNewRow("CalcOrder") = CType(cntrl, CTRL_BASE).Field.CalculationOrder
                                drNewRow("Letter") = CType(cntrl, CTRL_BASE).Field.Letter
                                drNewRow("ColName") = CType(cntrl, CTRL_BASE).Field.FieldName
                                drNewRow("Section") = "E"
                                drNewRow("Formula") = CType(cntrl, CTRL_BASE).Field.Formula
                                dtCalculations.Rows.Add(drNewRow)
                                ' La asignación de variables para cada campo numero que pueda ser usado en formulas
                                If CType(cntrl, CTRL_BASE).Editor.Text.Trim <> "" AndAlso IsNumeric(CType(cntrl, CTRL_BASE).Editor.Text.Trim) Then
                                    MathParser.SetVariable(CType(cntrl, CTRL_BASE).Field.Letter, CType(cntrl, CTRL_BASE).Editor.Text.Trim)
                                Else
                                    MathParser.SetVariable(CType(cntrl, CTRL_BASE).Field.Letter, 0)
                                End If

                            End If
                        End If
                    Next
                End If

                ' At this point the table holds only header rows, so this selects the header
                ' formulas without a Section filter. Sorting by CalcOrder lets one formula use
                ' another's result: with A=10, B=2, C = A*B at order 1 and D = C+1 at order 2, C
                ' becomes 20, its variable is updated, and D becomes 21. With the orders swapped,
                ' D would use C's earlier editor value.
                drSources = dtCalculations.Select("Formula is not null and Formula <> ''", "CalcOrder asc", DataViewRowState.CurrentRows)
                If drSources.Length > 0 Then
                    ' With no header formulas nothing is evaluated, but the variables set above
                    ' stay in the parser for the detail pass.
                    For Each drSource In drSources
                        MathParser.Expression = drSource("formula").ToString.Trim
                        Try
                            Dim result As String = MathParser.ValueAsString()
                            ' The result must read as a number and not be NaN; otherwise the field
                            ' is set to 0 and flagged through its ErrorProvider. A parser
                            ' exception takes the same path with its message appended.
                            If IsNumeric(result) AndAlso Not Double.IsNaN(result) Then
                                CType(drSource("Control"), CTRL_BASE).Editor.EditValue = CDbl(result)
                                ' Feeding the result back keeps later header formulas, and detail
                                ' formulas that reference header letters, consistent with what the
                                ' editor now shows.
                                MathParser.SetVariable(CType(drSource("Control"), CTRL_BASE).Field.Letter, CDbl(result))
                                ' An empty message removes any error icon left by an earlier
                                ' failed evaluation.
                                CType(drSource("Control"), CTRL_BASE).ErrorProvider1.SetError(drSource("Control"), "")
                            Else
                                ' A failed formula both zeroes the field and shows an error icon,
                                ' so the user can see which field's formula did not evaluate.
                                CType(drSource("Control"), CTRL_BASE).ErrorProvider1.SetError(drSource("Control"), "La fórmula provoca un error.")
                                CType(drSource("Control"), CTRL_BASE).Editor.EditValue = 0
                            End If
                        Catch ex As Exception
                            CType(drSource("Control"), CTRL_BASE).ErrorProvider1.SetError(drSource("Control"), "La fórmula provoca un error: " & ex.Message)
                            CType(drSource("Control"), CTRL_BASE).Editor.EditValue = 0
                        End Try
                    Next
                End If

            End If

            ' Detail pass. It runs even when the header pass did not, and reuses the same parser,
            ' so header variables set above remain available to detail formulas unless a detail
            ' column uses the same Letter.
            If m_DetailGrid IsNot Nothing AndAlso m_DetailGrid.DataSource IsNot Nothing Then
                ' Cuadricula de conceptos

                ' Columnas para conceptos
                For Each col As DataGridViewColumn In m_DetailGrid.Columns
                    ' Column rows are appended with section D; their variables start at 0 and are
                    ' overwritten for each grid row below.
                    If GetType(CLS_FieldTextBoxColumn).Equals(col.GetType) Then
                        Dim cntrl As CLS_FieldTextBoxColumn = CType(col, CLS_FieldTextBoxColumn)
                        If cntrl.Field IsNot Nothing AndAlso cntrl.Field.FieldType.Trim.ToUpper = "NUMERO" AndAlso cntrl.Field.HelpId = 0 Then
                            drNewRow = dtCalculations.NewRow
                            drNewRow("Control") = col
                            drNewRow("CalcOrder") = cntrl.Field.CalculationOrder
                            drNewRow("Letter") = cntrl.Field.Letter
                            drNewRow("ColName") = cntrl.Field.FieldName
                            drNewRow("Section") = "D"
                            drNewRow("Formula") = cntrl.Field.Formula.Trim
                            dtCalculations.Rows.Add(drNewRow)
                            MathParser.SetVariable(cntrl.Field.Letter, 0)
                        End If
                    End If
                Next

                ' Las filas de conceptos
                For Each row As DataGridViewRow In m_DetailGrid.Rows
                    ' The grid's placeholder row for new entries is skipped, so it is neither
                    ' calculated nor used to set variables.
                    If Not row.IsNewRow Then

                        ' Asignación de variables de columnas numericas que puedan intervenir en formulas
                        For Each col As DataGridViewColumn In m_DetailGrid.Columns
                            ' Every calculable column's variable is reloaded from the current row
                            ' before that row's formulas run, so results computed for one row
                            ' never carry into the next.
                            If GetType(CLS_FieldTextBoxColumn).Equals(col.GetType) Then
                                Dim cntrl As CLS_FieldTextBoxColumn = CType(col, CLS_FieldTextBoxColumn)
                                If cntrl.Field IsNot Nothing AndAlso cntrl.Field.FieldType.Trim.ToUpper = "NUMERO" AndAlso cntrl.Field.HelpId = 0 Then
                                    ' Se le asigna el valor de la celda a la variable en la expresión de Math Parser
                                    If IsNumeric(row.Cells(cntrl.Field.FieldName).Value) Then
                                        ' Cells are looked up by FieldName, so each calculable
                                        ' column's name must equal its field name. A DBNull or
                                        ' non-numeric cell counts as 0 for this row.
                                        MathParser.SetVariable(cntrl.Field.Letter, row.Cells(cntrl.Field.FieldName).Value)
                                    Else
                                        MathParser.SetVariable(cntrl.Field.Letter, 0)
                                    End If
                                End If
                            End If
                        Next

                        ' Los cálculos.
                        ' Buscar en el recordset las columnas que serán calculadas para el concepto actual.
                        drSources2 = dtCalculations.Select("Section = 'D' and Formula is not null and Formula <> ''", "CalcOrder asc", DataViewRowState.CurrentRows)
                        ' Only D rows are evaluated here; header formulas are not re-run per grid
                        ' row. The same CalcOrder rule as the header applies within a row.
                        If drSources2.Length > 0 Then
                            For Each drSource In drSources2
                                MathParser.Expression = drSource("formula").ToString.Trim
                                Dim strColName As String = drSource("ColName").ToString.Trim
                                Try
                                    Dim result As String = MathParser.ValueAsString()
                                    If IsNumeric(result) AndAlso Not Double.IsNaN(result) Then
                                        ' The cell is written only when its text differs from the
                                        ' result. When it already matches, the variable loaded
                                        ' from that cell already holds the same value, so skipping
                                        ' the update loses nothing. A cell whose Value is Nothing
                                        ' makes ToString throw and lands in the Catch, which
                                        ' writes 0.
                                        If row.Cells(strColName).Value.ToString.Trim <> CStr(result) Then
                                            row.Cells(strColName).Value = CStr(result)
                                            ' The result is stored as text; the column check
                                            ' guards the lookup of the column's Letter by name.
                                            If m_DetailGrid.Columns.Contains(strColName) AndAlso TypeOf m_DetailGrid.Columns(strColName) Is CLS_FieldTextBoxColumn Then
                                                MathParser.SetVariable(CType(m_DetailGrid.Columns(strColName), CLS_FieldTextBoxColumn).Field.Letter, CStr(result))
                                            End If

                                        End If
                                    Else
                                        ' An invalid result writes 0 into the cell but leaves the
                                        ' variable as loaded, so a later formula in the same row
                                        ' still sees the cell's earlier value.
                                        row.Cells(strColName).Value = 0
                                    End If
                                Catch ex As Exception
                                    row.Cells(strColName).Value = 0
                                End Try
                            Next ' loop through each expression in recordset
                        End If 'length>0 => expressions to evaluate
                    End If
                Next ' loop for campos numericos

                ' Una vez hechos todos los cálculos de la cuadrícula, se calculan las sumatorias.
                CalculateSumatories()

            End If
        Catch ex As Exception
            ' TargetSite names the method in which the exception was raised, which can be inside a
            ' field control or the parser rather than this method.
            MessageBox.Show("Error en la función CLS_BOOK_DOCUMENT.CalculateFields(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "CalculateSumatories"
    ''' <summary>
    ''' For each detail column that is numeric, totalizable and bound to a Double column of the
    ''' grid's DataTable, sums the non-DBNull cells of all grid rows and publishes the sum twice. It
    ''' goes into row 0 of the totals grid's DataTable under the same column name, and into the
    ''' header field named TOT_ plus the field name. Example: IMPORTE cells 100.5, 200 and DBNull
    ''' give 300.5, written to the totals row's IMPORTE and shown in the TOT_IMPORTE editor.
    ''' </summary>
    Private Sub CalculateSumatories()
        Dim total As Object

        Try

            If m_DetailGrid IsNot Nothing AndAlso m_DetailGrid.DataSource IsNot Nothing AndAlso m_DetailGrid.Columns.Count > 0 Then
                ' Las filas de conceptos
                For Each column As DataGridViewColumn In m_DetailGrid.Columns
                    If GetType(CLS_FieldTextBoxColumn).Equals(column.GetType) Then
                        Dim cntrl As CLS_FieldTextBoxColumn = CType(column, CLS_FieldTextBoxColumn)
                        ' Verificar que la columna sea numérica
                        If cntrl.Field IsNot Nothing AndAlso cntrl.Field.FieldType.Trim.ToUpper = "NUMERO" AndAlso cntrl.Field.FieldName.Trim <> "" AndAlso cntrl.Field.isTotalizable AndAlso m_DetailGrid IsNot Nothing AndAlso m_DetailGrid.DataSource IsNot Nothing AndAlso GetType(DataTable).Equals(m_DetailGrid.DataSource.GetType) AndAlso CType(m_DetailGrid.DataSource, DataTable).Columns.Contains(cntrl.Field.FieldName.Trim) AndAlso GetType(Double).Equals(CType(m_DetailGrid.DataSource, DataTable).Columns(cntrl.Field.FieldName.Trim).DataType) Then
                            total = 0.0
                            ' Recorrer cada fila y totalizar
                            For Each row As DataGridViewRow In m_DetailGrid.Rows
                                If Not IsDBNull(row.Cells(column.Index).Value) Then total += row.Cells(column.Index).Value
                            Next
                            ' El objetivo de esto es evitar lo siguiente:
                            '       - Sumatoria total tenga un valor diferente a cero, pero
                            '       - Los datos del detalle se eliminen (con esto todos los valores de la columnas quedarían igual a cero (0)), pero
                            '       - Sumatoria total tendría todavía un valor diferente de cero, y es erroneo.
                            ' En caso de no existir datos en la cuadrícula, la sumatoria debe igualarse a cero.
                            If total.Equals(DBNull.Value) Then total = 0.0
                            ' Asignarlo a la cuadrícula de totales.
                            If Me.m_SumGrid IsNot Nothing AndAlso Me.m_SumGrid.DataSource IsNot Nothing AndAlso GetType(DataTable).Equals(m_SumGrid.DataSource.GetType) AndAlso
                               CType(Me.m_SumGrid.DataSource, DataTable).Rows.Count > 0 AndAlso CType(m_SumGrid.DataSource, DataTable).Columns.Contains(cntrl.Field.FieldName) Then
                                ' The totals table must already have a row and a column with the
                                ' field's name; ClearControls guarantees the row by adding a blank
                                ' one after clearing.
                                CType(Me.m_SumGrid.DataSource, DataTable).Rows(0).Item(cntrl.Field.FieldName) = total
                            End If
                            ' Asignarla al control del encabezado del mismo nombre que el cntrl.Field.FieldName
                            If total IsNot Nothing AndAlso m_HeaderPanel IsNot Nothing Then
                                ' Primero obtener el control en el encabezado
                                If GetType(TabControl).Equals(m_HeaderPanel.GetType) OrElse GetType(XtraTabControl).Equals(m_HeaderPanel.GetType) Then
                                    ' Header targets are matched by name: field X gets its total
                                    ' in the numeric, non-help header field named TOT_X, compared
                                    ' trimmed and upper-cased. Exit For leaves only the current
                                    ' page's control loop, so later pages are still scanned.
                                    For Each objPage As Object In m_HeaderPanel.TabPages
                                        For Each cntrl2 As Control In objPage.Controls
                                            If GetType(CTRL_BASE).Equals(cntrl2.GetType.BaseType) AndAlso CType(cntrl2, CTRL_BASE).Field.FieldType.Trim.ToUpper = "NUMERO" AndAlso CType(cntrl2, CTRL_BASE).Field.HelpId = 0 AndAlso
                                               CType(cntrl2, CTRL_BASE).Field.FieldName.Trim.ToUpper = "TOT_" & cntrl.Field.FieldName.Trim.ToUpper Then
                                                ' Written as text, so the header editor shows the
                                                ' total's default string form.
                                                CType(cntrl2, CTRL_BASE).Editor.Text = total.ToString
                                                Exit For
                                            End If
                                        Next
                                    Next
                                ElseIf GetType(FakePanel).Equals(m_HeaderPanel.GetType) OrElse GetType(System.Windows.Forms.Panel).Equals(m_HeaderPanel.GetType) OrElse GetType(XtraScrollableControl).Equals(m_HeaderPanel.GetType) Then
                                    ' Single-container variant of the same TOT_ lookup; here Exit
                                    ' For ends the search at the first match.
                                    For Each cntrl2 As Control In m_HeaderPanel.Controls
                                        If GetType(CTRL_BASE).Equals(cntrl2.GetType.BaseType) AndAlso CType(cntrl2, CTRL_BASE).Field.FieldType.Trim.ToUpper = "NUMERO" AndAlso CType(cntrl2, CTRL_BASE).Field.HelpId = 0 AndAlso
                                           CType(cntrl2, CTRL_BASE).Field.FieldName.Trim.ToUpper = "TOT_" & cntrl.Field.FieldName.Trim.ToUpper Then
                                            CType(cntrl2, CTRL_BASE).Editor.Text = total.ToString
                                            Exit For
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    End If
                Next
            End If
            ' Cuadricula de sumatorias
            If m_SumGrid IsNot Nothing Then m_SumGrid.ClearSelection()
        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_BOOK_DOCUMENT.CalculateSumatories: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "ClearControls"
    ''' <summary>
    ''' Resets the form for a new document: each header field clears itself through its own
    ''' ClearControl, complementary grids lose their data source, the detail grid empties itself,
    ''' the totals table is emptied and given one fresh blank row, and the info label is blanked.
    ''' The blank totals row matters because CalculateSumatories only writes into an existing row 0.
    ''' </summary>
    Public Sub ClearControls()
        Dim row As DataRow

        Try
            ' Controles del encabezado
            If m_HeaderPanel IsNot Nothing Then
                If GetType(TabControl).Equals(m_HeaderPanel.GetType) OrElse GetType(XtraTabControl).Equals(m_HeaderPanel.GetType) Then
                    For Each tpage In m_HeaderPanel.TabPages
                        ' Loop variables are Object so ClearControl is resolved by late binding on
                        ' each concrete control class.
                        For Each cntrl As Object In tpage.Controls
                            If GetType(CTRL_BASE).Equals(cntrl.GetType.BaseType) Then
                                cntrl.ClearControl()
                            ElseIf GetType(CTRL_ComplementaryDataGridView).Equals(cntrl.GetType) Then
                                ' Complementary grids are matched by exact type rather than base
                                ' class, and are unbound rather than cleared row by row.
                                CType(cntrl, CTRL_ComplementaryDataGridView).DataSource = Nothing
                            End If
                        Next
                    Next
                ElseIf GetType(FakePanel).Equals(m_HeaderPanel.GetType) OrElse GetType(System.Windows.Forms.Panel).Equals(m_HeaderPanel.GetType) OrElse _
                        GetType(XtraScrollableControl).Equals(m_HeaderPanel.GetType) Then
                    For Each cntrl As Object In m_HeaderPanel.Controls
                        If GetType(CTRL_BASE).Equals(cntrl.GetType.BaseType) Then
                            cntrl.ClearControl()
                        ElseIf GetType(CTRL_ComplementaryDataGridView).Equals(cntrl.GetType) Then
                            CType(cntrl, CTRL_ComplementaryDataGridView).DataSource = Nothing
                        End If
                    Next
                End If
            End If

            ' Cuadricula de conceptos
            If m_DetailGrid IsNot Nothing AndAlso m_DetailGrid.DataSource IsNot Nothing Then
                ' Only the exact CLS_EBOOKCAPTURA_DATAGRIDVIEW type is cleared, through its own
                ' ClearDataGrid.
                If GetType(CLS_EBOOKCAPTURA_DATAGRIDVIEW).Equals(m_DetailGrid.GetType) Then
                    Me.m_DetailGrid.ClearDataGrid()
                End If
            End If

            ' Cuadricula de sumatorias
            If m_SumGrid IsNot Nothing AndAlso m_SumGrid.DataSource IsNot Nothing AndAlso GetType(DataTable).Equals(m_SumGrid.DataSource.GetType) Then
                With CType(m_SumGrid.DataSource, DataTable)
                    ' Clear removes the rows but keeps the columns and their default values, and
                    ' NewRow takes those defaults, so the single totals row starts from them.
                    .Clear()
                    .Rows.Add(.NewRow)
                End With
            End If

            ' Información de número y lugar de grabación.
            If m_lblDocumentInfo IsNot Nothing Then
                m_lblDocumentInfo.Text = ""
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_BOOK_DOCUMENT.ClearControls(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "InitDefaultValues"
    ' 1. Obtener el resultado de la consulta que define la inicialización de cada campo con valores por default
    '    Utilizar función en businesslayer existente para extraer los datos correspondientes
    '
    ' 2. Para cada parámetro existente en el resultado de la consulta, ubicar el correspondiente control en el encabezado del formulario o la cuadrícula de digitación
    '
    Public Sub InitDefaultValues(ByVal argParametros As String)
        ' Hands the parameter string unchanged to every header field's InitDefaultValue, which
        ' works out its own default; the detail grid is not touched.
        Try
            ' Controles del encabezado
            If m_HeaderPanel IsNot Nothing Then
                If GetType(TabControl).Equals(m_HeaderPanel.GetType) OrElse GetType(XtraTabControl).Equals(m_HeaderPanel.GetType) Then
                    For Each tpage As Object In m_HeaderPanel.TabPages
                        For Each cntrl As Object In tpage.Controls
                            If GetType(CTRL_BASE).Equals(cntrl.GetType.BaseType) Then
                                cntrl.InitDefaultValue(argParametros)
                            End If
                        Next
                    Next
                ElseIf GetType(FakePanel).Equals(m_HeaderPanel.GetType) OrElse GetType(System.Windows.Forms.Panel).Equals(m_HeaderPanel.GetType) OrElse _
                    GetType(XtraScrollableControl).Equals(m_HeaderPanel.GetType) Then
                    For Each cntrl As Object In m_HeaderPanel.Controls
                        If GetType(CTRL_BASE).Equals(cntrl.GetType.BaseType) Then
                            cntrl.InitDefaultValue(argParametros)
                        End If
                    Next
                End If
            End If
            ' Cuadricula de conceptos
            ' Aquí no debería de aplicar
        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_TAB_EST.isHelpUsed(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the string overload but passes a table of parameter values. On a tabbed header each
    ''' page is shown before its fields are initialized, and the first page is shown at the end, so
    ''' the header finishes on its first tab whichever tab was selected before.
    ''' </summary>
    Public Sub InitDefaultValues(ByVal ParameterValues As Hashtable)
        Try
            ' Controles del encabezado
            If m_HeaderPanel IsNot Nothing Then
                If GetType(TabControl).Equals(m_HeaderPanel.GetType) OrElse GetType(XtraTabControl).Equals(m_HeaderPanel.GetType) Then
                    For Each tpage As Object In m_HeaderPanel.TabPages
                        tpage.Show()
                        For Each cntrl As Object In tpage.Controls
                            If GetType(CTRL_BASE).Equals(cntrl.GetType.BaseType) Then
                                cntrl.InitDefaultValue(ParameterValues)
                            End If
                        Next
                    Next
                    ' Finalmente mostrar la primera Tab
                    HeaderPanel.TabPages(0).Show()
                ElseIf GetType(FakePanel).Equals(m_HeaderPanel.GetType) OrElse GetType(System.Windows.Forms.Panel).Equals(m_HeaderPanel.GetType) OrElse _
                    GetType(XtraScrollableControl).Equals(m_HeaderPanel.GetType) Then
                    For Each cntrl As Object In m_HeaderPanel.Controls
                        If GetType(CTRL_BASE).Equals(cntrl.GetType.BaseType) Then
                            cntrl.InitDefaultValue(ParameterValues)
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función InitDefaultValues(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "InitializeEnvironmentVariables"
    ''' <summary>
    ''' Asks each header field to set up its environment variable through its own
    ''' InitializeEnvironmentVariable; detail columns are not processed.
    ''' </summary>
    Public Sub InitializeEnvironmentVariables()
        Try
            ' Controles del encabezado
            If m_HeaderPanel IsNot Nothing Then
                If GetType(TabControl).Equals(m_HeaderPanel.GetType) OrElse GetType(XtraTabControl).Equals(m_HeaderPanel.GetType) Then
                    For Each tpage In m_HeaderPanel.TabPages
                        For Each cntrl As Object In tpage.Controls
                            If GetType(CTRL_BASE).Equals(cntrl.GetType.BaseType) Then
                                cntrl.InitializeEnvironmentVariable()
                            End If
                        Next
                    Next
                ElseIf GetType(FakePanel).Equals(m_HeaderPanel.GetType) OrElse GetType(System.Windows.Forms.Panel).Equals(m_HeaderPanel.GetType) OrElse
                    GetType(XtraScrollableControl).Equals(m_HeaderPanel.GetType) Then
                    For Each cntrl As Object In m_HeaderPanel.Controls
                        If GetType(CTRL_BASE).Equals(cntrl.GetType.BaseType) Then
                            cntrl.InitializeEnvironmentVariable()
                        End If
                    Next
                End If
            End If

            ' Cuadricula de conceptos
            If m_DetailGrid IsNot Nothing AndAlso m_DetailGrid.DataSource IsNot Nothing Then
                'Para identificar las variables de ambiente en conceptos, ya no será posible por ninguna vía.
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("CLS_Book_Document.InitializeEnvironmentVariables({0}): {1}", ex.TargetSite.Name, ex.Message))
        End Try
    End Sub
#End Region

#Region "SetHelpDescription"

    ''' <summary>
    ''' Asks each header field to refresh the description shown for its help code; detail cells keep
    ''' only their value text.
    ''' </summary>
    Public Sub SetHelpDescription()
        Try
            ' Controles del encabezado
            If m_HeaderPanel IsNot Nothing Then
                If GetType(TabControl).Equals(m_HeaderPanel.GetType) OrElse GetType(XtraTabControl).Equals(m_HeaderPanel.GetType) Then
                    For Each tpage In m_HeaderPanel.TabPages
                        For Each cntrl As Object In tpage.Controls
                            If GetType(CTRL_BASE).Equals(cntrl.GetType.BaseType) Then
                                cntrl.SetHelpDescription()
                            End If
                        Next
                    Next
                ElseIf GetType(FakePanel).Equals(m_HeaderPanel.GetType) OrElse GetType(System.Windows.Forms.Panel).Equals(m_HeaderPanel.GetType) OrElse _
                    GetType(XtraScrollableControl).Equals(m_HeaderPanel.GetType) Then
                    For Each cntrl As Object In m_HeaderPanel.Controls
                        If GetType(CTRL_BASE).Equals(cntrl.GetType.BaseType) Then
                            cntrl.SetHelpDescription()
                        End If
                    Next
                End If
            End If

            ' Cuadricula de conceptos
            If m_DetailGrid IsNot Nothing AndAlso m_DetailGrid.DataSource IsNot Nothing Then
                'Para identificar las descripciones de ayuda en conceptos, ya no será posible por ninguna vía.
                'Solo carga el texto del valor, la descripción se vuelve opcional
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("CLS_Book_Document.SetHelpDescription({0}): {1}", ex.TargetSite.Name, ex.Message))
        End Try
    End Sub
#End Region

#Region "AttachFileFields"
    ''' <summary>
    ''' Records file attachments for a saved document. Header file fields are handled per container
    ''' by AttachFileFieldsHeader, keyed by section E and CveEnc. For the detail, existing links are
    ''' first removed through the grid's DeleteUploadedFiles, then the stored detail rows for CveEnc
    ''' are read back, and for each row and each ARCHIVO column the row's stored file name is
    ''' uploaded under section D with the row's IDDET as key.
    ''' </summary>
    Public Sub AttachFileFields(ByVal BookId As Integer, ByVal CveEnc As Integer)
        Dim fileTo As FileStream = Nothing

        Try
            ' Controles del encabezado
            If m_HeaderPanel IsNot Nothing Then
                If GetType(TabControl).Equals(m_HeaderPanel.GetType) OrElse GetType(XtraTabControl).Equals(m_HeaderPanel.GetType) Then
                    ' Each page is passed as its own container; AttachFileFieldsHeader walks that
                    ' page's direct controls.
                    For Each tpage In m_HeaderPanel.TabPages
                        ' 1. Adjuntar archivos de encabezado.
                        AttachFileFieldsHeader(tpage, BookId, CveEnc)
                    Next
                ElseIf GetType(FakePanel).Equals(m_HeaderPanel.GetType) OrElse GetType(System.Windows.Forms.Panel).Equals(m_HeaderPanel.GetType) OrElse GetType(XtraScrollableControl).Equals(m_HeaderPanel.GetType) Then
                    ' 1. Adjuntar archivos de encabezado.
                    AttachFileFieldsHeader(m_HeaderPanel, BookId, CveEnc)
                End If
            End If

            ' Cuadricula de conceptos
            If m_DetailGrid IsNot Nothing AndAlso m_DetailGrid.DataSource IsNot Nothing Then
                ' Antes de volver a grabar los archivos, se borran las ligas a los archivos que se pudieran encontrar 
                ' para la actual cve_enc, si es una nueva cve_enc no habrán. En caso de modificación los detalles originales
                ' serán borrados y regrabados, por tanto los id_det de dichos archivos pudieran ya no existir o corresponder
                ' a otros conceptos.
                If GetType(CLS_EBOOKCAPTURA_DATAGRIDVIEW).Equals(m_DetailGrid.GetType) Then Me.m_DetailGrid.DeleteUploadedFiles()

                ' 1. Obtener la información del libro para la cve_enc indicada
                Dim dtDetail As DataTable = getTable(CType(Me.m_DetailGrid.DataSource, DataTable).TableName, "cve_enc = " & CveEnc)
                ' 2. Obtener los datos de id_det, nombre del campo, nombre del archivo.
                Dim drDetails As DataRow() = dtDetail.Select("", "", DataViewRowState.CurrentRows)

                ' The rows come from storage rather than from the grid, so the IDDET used for each
                ' link is the one the saved detail actually has. With CveEnc 57 the filter is
                ' cve_enc = 57; the table name is that of the grid's DataTable, so the DataSource
                ' must be a DataTable.
                If drDetails.Length > 0 Then
                    ' The empty filter and sort keep every current row in the order the table
                    ' holds them.
                    For Each dr As DataRow In drDetails
                        ' 3. Verificar si el dato_nvo corresponde a un campo de tipo archivo o no.
                        For Each col As DataGridViewColumn In Me.m_DetailGrid.Columns
                            If GetType(CLS_FieldTextBoxColumn).Equals(col.GetType) Then
                                ' Every exactly typed field column is checked on every stored row;
                                ' only ARCHIVO fields cause an upload, and the stored row must
                                ' contain a column with the field's trimmed name.
                                Dim field As CLS_Template_Fields = CType(col, CLS_FieldTextBoxColumn).Field
                                Select Case field.FieldType.Trim.ToUpper
                                    Case "ARCHIVO"
                                        ' 4. Si es de tipo archivo, obtener el nombre del archivo
                                        ' 5. Si existe el archivo, hacer una liga con el id_det y el nombre del campo correspondientes
                                        Dim fileAttachmentSchemaBAL As New CLS_FileFieldAttachmentBAL
                                        ' Each upload uses the current user's initials and the
                                        ' trimmed stored value as the file name; a new business
                                        ' object is created for every call.
                                        fileAttachmentSchemaBAL.UploadFile(BookId, "D", CInt(dr("IDDET")), field.FieldName, gUsuario.Iniciales, dr(field.FieldName.Trim).ToString.Trim)
                                    Case Else
                                End Select
                            End If
                        Next
                    Next
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función AttachFileFields: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the two-argument overload except that the stored detail rows are read through
    ''' the given connection string; header links are still handled by AttachFileFieldsHeader
    ''' without it.
    ''' </summary>
    Public Sub AttachFileFields(ByVal BookId As Integer, ByVal CveEnc As Integer, ByVal connectionString As String)
        Dim fileTo As FileStream = Nothing

        Try
            ' Controles del encabezado
            If m_HeaderPanel IsNot Nothing Then
                If GetType(TabControl).Equals(m_HeaderPanel.GetType) OrElse GetType(XtraTabControl).Equals(m_HeaderPanel.GetType) Then
                    For Each tpage In m_HeaderPanel.TabPages
                        ' 1. Adjuntar archivos de encabezado.
                        AttachFileFieldsHeader(tpage, BookId, CveEnc)
                    Next
                ElseIf GetType(FakePanel).Equals(m_HeaderPanel.GetType) OrElse GetType(System.Windows.Forms.Panel).Equals(m_HeaderPanel.GetType) OrElse GetType(XtraScrollableControl).Equals(m_HeaderPanel.GetType) Then
                    ' 1. Adjuntar archivos de encabezado.
                    AttachFileFieldsHeader(m_HeaderPanel, BookId, CveEnc)
                End If
            End If

            ' Cuadricula de conceptos
            If m_DetailGrid IsNot Nothing AndAlso m_DetailGrid.DataSource IsNot Nothing Then
                ' Antes de volver a grabar los archivos, se borran las ligas a los archivos que se pudieran encontrar 
                ' para la actual cve_enc, si es una nueva cve_enc no habrán. En caso de modificación los detalles originales
                ' serán borrados y regrabados, por tanto los id_det de dichos archivos pudieran ya no existir o corresponder
                ' a otros conceptos.
                If GetType(CLS_EBOOKCAPTURA_DATAGRIDVIEW).Equals(m_DetailGrid.GetType) Then Me.m_DetailGrid.DeleteUploadedFiles()

                ' 1. Obtener la información del libro para la cve_enc indicada
                Dim dtDetail As DataTable = getTable(CType(Me.m_DetailGrid.DataSource, DataTable).TableName, "cve_enc = " & CveEnc, connectionString)
                ' 2. Obtener los datos de id_det, nombre del campo, nombre del archivo.
                Dim drDetails As DataRow() = dtDetail.Select("", "", DataViewRowState.CurrentRows)

                If drDetails.Length > 0 Then
                    For Each dr As DataRow In drDetails
                        ' 3. Verificar si el dato_nvo corresponde a un campo de tipo archivo o no.
                        For Each col As DataGridViewColumn In Me.m_DetailGrid.Columns
                            If GetType(CLS_FieldTextBoxColumn).Equals(col.GetType) Then
                                Dim field As CLS_Template_Fields = CType(col, CLS_FieldTextBoxColumn).Field
                                Select Case field.FieldType.Trim.ToUpper
                                    Case "ARCHIVO"
                                        ' 4. Si es de tipo archivo, obtener el nombre del archivo
                                        ' 5. Si existe el archivo, hacer una liga con el id_det y el nombre del campo correspondientes
                                        Dim fileAttachmentSchemaBAL As New CLS_FileFieldAttachmentBAL
                                        fileAttachmentSchemaBAL.UploadFile(BookId, "D", CInt(dr("IDDET")), field.FieldName, gUsuario.Iniciales, dr(field.FieldName.Trim).ToString.Trim)
                                    Case Else
                                End Select
                            End If
                        Next
                    Next
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función AttachFileFields: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps header file links in step with the container's text and file fields, matched by exact
    ''' type CTRL_TEXTO or CTRL_FILE. An empty field removes the link stored under its field name, a
    ''' field whose control reports HasAttachedFile uploads its file, and a filled field without it
    ''' leaves the link as it is.
    ''' </summary>
    Private Sub AttachFileFieldsHeader(ByVal pnlHeader As Object, ByVal BookId As Integer, ByVal CveEnc As Integer)
        Dim objFileAttachmentSchemaBAL As CLS_FileFieldAttachmentBAL
        Try
            ' Controles del encabezado
            If pnlHeader IsNot Nothing Then
                objFileAttachmentSchemaBAL = New CLS_FileFieldAttachmentBAL
                For Each cntrl As Control In pnlHeader.Controls
                    If GetType(CTRL_TEXTO).Equals(cntrl.GetType) Then
                        ' 2. Buscar el dato_nvo para el nombre del campo
                        ' 3. Si el campo es de tipo archivo, adjuntarlo
                        Dim ctrlFIELD As CTRL_TEXTO = CType(cntrl, CTRL_TEXTO)
                        If String.IsNullOrEmpty(ctrlFIELD.Editor.Text.Trim) Then
                            ' La liga pudiera o no existir. Si es una captura nueva simplemente se ignora el borrado. Si es un documento existente se agradece el borrado.
                            ' Si es el caso de que el cve_enc esté capturando información anterior se hace un borrado, de lo contrario no se hace.
                            If NumDocTextBox IsNot Nothing Then
                                ' Deletion happens only for a document that already has a number:
                                ' with the box holding 15 the link is removed, with 0, blank or
                                ' non-numeric text nothing is deleted. Without a document-number
                                ' box the delete is always attempted.
                                If Not String.IsNullOrEmpty(NumDocTextBox.Text.Trim) AndAlso IsNumeric(NumDocTextBox.Text.Trim) AndAlso CInt(NumDocTextBox.Text.Trim) > 0 Then objFileAttachmentSchemaBAL.DeleteFile(BookId, "E", CveEnc, ctrlFIELD.Field.FieldName)
                            Else
                                objFileAttachmentSchemaBAL.DeleteFile(BookId, "E", CveEnc, ctrlFIELD.Field.FieldName)
                            End If
                        Else
                            ' Only a control reporting HasAttachedFile uploads; a non-empty field
                            ' without it leaves the stored link untouched.
                            If ctrlFIELD.HasAttachedFile Then
                                objFileAttachmentSchemaBAL.UploadFile(BookId, "E", CveEnc, ctrlFIELD.Field.FieldName, gUsuario.Iniciales, ctrlFIELD.Editor.Text.Trim)
                            End If
                        End If
                    ElseIf GetType(CTRL_FILE).Equals(cntrl.GetType) Then
                        Dim ctrlFIELD As CTRL_FILE = CType(cntrl, CTRL_FILE)
                        ' CTRL_FILE keeps its path in FileButtonEdit rather than Editor; otherwise
                        ' the rules match the text-field branch above.
                        If String.IsNullOrEmpty(ctrlFIELD.FileButtonEdit.Text.Trim) Then
                            ' La liga pudiera o no existir. Si es una captura nueva simplemente se ignora el borrado. Si es un documento existente se agradece el borrado.
                            ' Si es el caso de que el cve_enc esté capturando información anterior se hace un borrado, de lo contrario no se hace.
                            If NumDocTextBox IsNot Nothing Then
                                If Not String.IsNullOrEmpty(NumDocTextBox.Text.Trim) AndAlso IsNumeric(NumDocTextBox.Text.Trim) AndAlso CInt(NumDocTextBox.Text.Trim) > 0 Then objFileAttachmentSchemaBAL.DeleteFile(BookId, "E", CveEnc, ctrlFIELD.Field.FieldName)
                            Else
                                objFileAttachmentSchemaBAL.DeleteFile(BookId, "E", CveEnc, ctrlFIELD.Field.FieldName)
                            End If

                        Else
                            If ctrlFIELD.HasAttachedFile Then
                                objFileAttachmentSchemaBAL.UploadFile(BookId, "E", CveEnc, ctrlFIELD.Field.FieldName, gUsuario.Iniciales, ctrlFIELD.FileButtonEdit.Text.Trim)
                            End If
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función AttachFileFieldsHeader: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "BindingHeader"

    ''' <summary>
    ''' Uses the first row; an empty table makes Rows(0) throw here, outside any handler, so the
    ''' exception reaches the caller.
    ''' </summary>
    Public Sub SetDocumentNumber(ByVal dtEnc As DataTable)
        SetDocumentNumber(dtEnc.Rows(0))
    End Sub

    ''' <summary>
    ''' Propagates a loaded header row to the form: the info label, every header container through
    ''' SetDocumentNumberinHeader, and the detail grid's NumDoc. DBNull in NUM_DOC or CVE_ENC leaves
    ''' that number at 0. For the label the row must also have usuario, fha_alta, ultimousr and
    ''' fha_cambio columns.
    ''' </summary>
    Public Sub SetDocumentNumber(ByVal Row As DataRow)
        Dim intNumDoc As Integer
        Dim intCveEnc As Integer

        Try
            ' CInt throws for a stored value that is not numeric; the handler reports it and the
            ' rest of the method is skipped.
            If Not IsDBNull(Row("NUM_DOC")) Then
                intNumDoc = CInt(Row("NUM_DOC"))
            End If
            If Not IsDBNull(Row("CVE_ENC")) Then
                intCveEnc = CInt(Row("CVE_ENC"))
            End If

            If m_lblDocumentInfo IsNot Nothing Then
                ' Each half appears only when its user column is non-blank. With usuario ABC,
                ' fha_alta D1, ultimousr XYZ and fha_cambio D2 the label reads Creó: ABC - D1   |
                ' Modificó: XYZ - D2; with no modifying user only the first half is shown.
                m_lblDocumentInfo.Text = _
                    CStr(IIf(Not Row("usuario").ToString.Trim = "", String.Format("Creó: {0} - {1}", Row("usuario").ToString.Trim, Row("fha_alta").ToString.Trim), "") & _
                    IIf(Not Row("ultimousr").ToString.Trim = "", String.Format("   |   Modificó: {0} - {1}", Row("ultimousr").ToString.Trim, Row("fha_cambio").ToString.Trim), ""))
            End If

            If m_HeaderPanel IsNot Nothing Then
                If GetType(TabControl).Equals(m_HeaderPanel.GetType) OrElse GetType(XtraTabControl).Equals(m_HeaderPanel.GetType) Then
                    For Each page In m_HeaderPanel.TabPages
                        SetDocumentNumberinHeader(Row, page)
                    Next
                ElseIf GetType(FakePanel).Equals(m_HeaderPanel.GetType) OrElse GetType(System.Windows.Forms.Panel).Equals(m_HeaderPanel.GetType) OrElse _
                       GetType(XtraScrollableControl).Equals(m_HeaderPanel.GetType) Then
                    SetDocumentNumberinHeader(Row, m_HeaderPanel)
                End If
            End If

            If m_DetailGrid IsNot Nothing AndAlso m_DetailGrid.DataSource IsNot Nothing Then
                If GetType(CLS_EBOOKCAPTURA_DATAGRIDVIEW).Equals(m_DetailGrid.GetType) Then
                    ' Set only for the exact grid type, and only when the grid has a data source.
                    Me.m_DetailGrid.NumDoc = intNumDoc
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("CLS_BOOK_DOCUMENT.SetDocumentNumber: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Loads header controls from the row before telling them the document numbers. FECHA fields
    ''' get the stored date as short time or short date text depending on HourType; NUMERO fields
    ''' tied to help get the raw stored value in the editor's Tag; other types are left to the
    ''' controls themselves. Each field then receives SetDocumentNumber, and complementary grids
    ''' reload their data.
    ''' </summary>
    Private Sub SetDocumentNumberinHeader(ByVal Row As DataRow, ByVal HeaderPanel As Object)
        Dim intNumDoc As Integer
        Dim intCveEnc As Integer

        Try
            If Not IsDBNull(Row("NUM_DOC")) Then
                intNumDoc = CInt(Row("NUM_DOC"))
            End If
            If Not IsDBNull(Row("CVE_ENC")) Then
                intCveEnc = CInt(Row("CVE_ENC"))
            End If

            For Each cntrl As Object In HeaderPanel.Controls
                If GetType(CTRL_BASE).Equals(cntrl.GetType.BaseType) Then
                    Dim cntrlbase As CTRL_BASE = CType(cntrl, CTRL_BASE)
                    Select Case cntrlbase.Field.FieldType.Trim.ToUpper
                        Case "FECHA"
                            ' Every FECHA and NUMERO field's FieldName must be a column of the
                            ' row, or the lookup throws and the remaining controls of this
                            ' container are not processed.
                            If Not Row(cntrlbase.Field.FieldName).ToString.Trim = "" Then
                                If cntrlbase.Field.HourType Then
                                    cntrlbase.Editor.Text = CDate(Row(cntrlbase.Field.FieldName)).ToShortTimeString
                                Else : cntrlbase.Editor.Text = CDate(Row(cntrlbase.Field.FieldName)).ToShortDateString
                                End If
                            End If
                        Case "NUMERO"
                            If Not Row(cntrlbase.Field.FieldName).ToString.Trim = "" AndAlso cntrlbase.Field.HelpId > 0 Then
                                ' Only the Tag is set here, not the visible text; a blank stored
                                ' value leaves the Tag as it was.
                                cntrlbase.Editor.Tag = Row(cntrlbase.Field.FieldName)
                            End If
                        Case Else
                    End Select
                    ' Late bound on the Object loop variable, so each control class supplies its
                    ' own SetDocumentNumber with both numbers.
                    cntrl.SetDocumentNumber(intNumDoc, intCveEnc)
                ElseIf GetType(CTRL_ComplementaryDataGridView).Equals(cntrl.GetType) Then
                    CType(cntrl, CTRL_ComplementaryDataGridView).LoadDataSource()
                End If
            Next

        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_BOOK_DOCUMENT.setDocumentNumberinHeader: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "SaveNotes"
    ''' <summary>
    ''' Saves the note attached to each header field under the given document number. NumDoc is
    ''' assigned before Save so the note is stored against this document; fields without a note
    ''' object, or whose note object has no note, are skipped. The detail grid has no notes.
    ''' </summary>
    Public Sub SaveFieldNotes(ByVal num_doc As Integer)
        Try
            ' Controles del encabezado
            If m_HeaderPanel IsNot Nothing Then
                If GetType(TabControl).Equals(m_HeaderPanel.GetType) OrElse GetType(XtraTabControl).Equals(m_HeaderPanel.GetType) Then
                    For Each tpage In m_HeaderPanel.TabPages
                        For Each cntrl As Control In tpage.Controls
                            If GetType(CTRL_BASE).Equals(cntrl.GetType.BaseType) Then
                                Dim ctrlbase As CTRL_BASE = CType(cntrl, CTRL_BASE)
                                If ctrlbase.Note IsNot Nothing AndAlso ctrlbase.Note.Note IsNot Nothing Then
                                    ctrlbase.Note.NumDoc = num_doc
                                    ctrlbase.Note.Save()
                                End If
                            End If
                        Next
                    Next
                ElseIf GetType(FakePanel).Equals(m_HeaderPanel.GetType) OrElse GetType(System.Windows.Forms.Panel).Equals(m_HeaderPanel.GetType) OrElse _
                    GetType(XtraScrollableControl).Equals(m_HeaderPanel.GetType) Then
                    For Each cntrl As Control In m_HeaderPanel.Controls
                        If GetType(CTRL_BASE).Equals(cntrl.GetType.BaseType) Then
                            Dim ctrlbase As CTRL_BASE = CType(cntrl, CTRL_BASE)
                            If ctrlbase.Note IsNot Nothing AndAlso ctrlbase.Note.Note IsNot Nothing Then
                                ctrlbase.Note.NumDoc = num_doc
                                ctrlbase.Note.Save()
                            End If
                        End If
                    Next
                End If
            End If

            ' Cuadricula de conceptos
            ' No hay notas para la cuadricula de conceptos
        Catch ex As Exception
            MessageBox.Show(String.Format("CLS_BOOK_DOCUMENT.SaveFieldNotes: {0}", ex.Message))
        End Try
    End Sub
#End Region

#Region "SaveLinks"
    ''' <summary>
    ''' Commits links made from header fields before the document is saved. A numeric field linked
    ''' to another book whose link form was closed with OK has that linked document saved and takes
    ''' the returned value as its text; a text field with help and multiple selection saves its
    ''' selection and puts the returned id into its companion _MULTID field.
    ''' </summary>
    Public Sub SaveLinks()
        Try
            ' Controles del encabezado
            If m_HeaderPanel IsNot Nothing Then
                If GetType(TabControl).Equals(m_HeaderPanel.GetType) OrElse GetType(XtraTabControl).Equals(m_HeaderPanel.GetType) Then
                    ' The selected page is remembered because every page is shown in turn below;
                    ' it is shown again at the end.
                    Dim tabPageSelected As Object = Nothing
                    If GetType(TabControl).Equals(m_HeaderPanel.GetType) Then
                        tabPageSelected = CType(m_HeaderPanel, TabControl).SelectedTab
                    ElseIf GetType(XtraTabControl).Equals(m_HeaderPanel.GetType) Then
                        tabPageSelected = CType(m_HeaderPanel, XtraTabControl).SelectedTabPage
                    End If

                    For Each tpage In m_HeaderPanel.TabPages
                        tpage.Show()
                        For Each cntrl As Object In tpage.Controls
                            If GetType(CTRL_NUMERO).Equals(cntrl.GetType) Then
                                Dim cntrlCURR As CTRL_NUMERO = CType(cntrl, CTRL_NUMERO)
                                ' Verificar si hay documentos ligados por captura o por búsqueda.
                                If cntrlCURR.Field.LinkToBook > 0 AndAlso cntrlCURR.LinkForm IsNot Nothing AndAlso CType(cntrlCURR.LinkForm, Windows.Forms.Form).DialogResult = DialogResult.OK Then
                                    ' SaveDocument(False) is called on the linked form, and its
                                    ' return value becomes this field's text.
                                    cntrlCURR.Editor.Text = cntrlCURR.LinkForm.SaveDocument(False)
                                End If
                            ElseIf GetType(CTRL_TEXTO).Equals(cntrl.GetType) Then
                                Dim cntrlCURR As CTRL_TEXTO = CType(cntrl, CTRL_TEXTO)
                                ' Verificar si hay documentos ligados por captura o por búsqueda.
                                If cntrlCURR.Field.HelpId > 0 AndAlso cntrlCURR.Field.Multiple Then
                                    ' SaveMultipleHelp runs first and yields the id that
                                    ' SaveMultipleHelpId stores; for a field named CLIENTES the id
                                    ' goes to the field named CLIENTES_MULTID.
                                    SaveMultipleHelpId(cntrlCURR.Field.FieldName, cntrlCURR.SaveMultipleHelp)
                                End If
                            End If
                        Next
                    Next
                    ' Finalmente mostrar el que se selecccionó inicialmente.
                    If tabPageSelected IsNot Nothing Then tabPageSelected.Show()
                ElseIf GetType(FakePanel).Equals(m_HeaderPanel.GetType) OrElse GetType(System.Windows.Forms.Panel).Equals(m_HeaderPanel.GetType) OrElse _
                    GetType(XtraScrollableControl).Equals(m_HeaderPanel.GetType) Then
                    For Each cntrl As Object In m_HeaderPanel.Controls
                        If GetType(CTRL_NUMERO).Equals(cntrl.GetType) Then
                            Dim cntrlCURR As CTRL_NUMERO = CType(cntrl, CTRL_NUMERO)
                            ' Verificar si hay documentos ligados por captura o por búsqueda.
                            If cntrlCURR.Field.LinkToBook > 0 AndAlso cntrlCURR.LinkForm IsNot Nothing AndAlso CType(cntrlCURR.LinkForm, Windows.Forms.Form).DialogResult = DialogResult.OK Then
                                cntrlCURR.Editor.Text = cntrlCURR.LinkForm.SaveDocument(False)
                            End If
                        ElseIf GetType(CTRL_TEXTO).Equals(cntrl.GetType) Then
                            Dim cntrlCURR As CTRL_TEXTO = CType(cntrl, CTRL_TEXTO)
                            ' Verificar si hay documentos ligados por captura o por búsqueda.
                            If cntrlCURR.Field.HelpId > 0 AndAlso cntrlCURR.Field.Multiple Then
                                SaveMultipleHelpId(cntrlCURR.Field.FieldName, cntrlCURR.SaveMultipleHelp)
                            End If
                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_BOOK_DOCUMENT.SaveLinks: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the id into the first CTRL_NUMERO whose name is FieldName plus _MULTID, compared
    ''' trimmed and case-insensitively, and returns at once; when no such field exists nothing
    ''' happens.
    ''' </summary>
    Private Sub SaveMultipleHelpId(ByVal FieldName As String, ByVal Id As Integer)
        Try
            ' Controles del encabezado
            If m_HeaderPanel IsNot Nothing Then
                If GetType(FakePanel).Equals(m_HeaderPanel.GetType) OrElse GetType(System.Windows.Forms.Panel).Equals(m_HeaderPanel.GetType) OrElse _
                    GetType(XtraScrollableControl).Equals(m_HeaderPanel.GetType) Then
                    For Each cntrl As Object In m_HeaderPanel.Controls
                        If GetType(CTRL_NUMERO).Equals(cntrl.GetType) AndAlso CType(cntrl, CTRL_NUMERO).Field.FieldName.Trim.ToUpper = FieldName.Trim.ToUpper & "_MULTID" Then
                            CType(cntrl, CTRL_NUMERO).Editor.Text = Id
                            Return
                        End If
                    Next
                ElseIf GetType(TabControl).Equals(m_HeaderPanel.GetType) OrElse GetType(XtraTabControl).Equals(m_HeaderPanel.GetType) Then
                    For Each tpage In m_HeaderPanel.TabPages
                        For Each cntrl As Control In tpage.Controls
                            If GetType(CTRL_NUMERO).Equals(cntrl.GetType) AndAlso CType(cntrl, CTRL_NUMERO).Field.FieldName.Trim.ToUpper = FieldName.Trim.ToUpper & "_MULTID" Then
                                CType(cntrl, CTRL_NUMERO).Editor.Text = Id
                                Return
                            End If
                        Next
                    Next
                End If
            End If
            ' Finalmente cuadricula de conceptos
            ' Esto no se podrá hacer por el momento

        Catch ex As Exception
            MessageBox.Show(String.Format("CLS_BOOK_DOCUMENT.SaveMultipleHelpId: {0}", ex.Message))
        End Try
    End Sub
#End Region

#Region "BindingHeader"
    ''' <summary>
    ''' Graba los valores de los campos de captura ejecutando el método EndCurrentEdit de los BindingSource donde
    ''' hayan quedado los objetos relacionados.
    ''' En caso de que el control no sea de tipo bindable, se terminará la edición leyendo el valor del control
    ''' directamente y asignándose al correspondiente campo de la fila a grabar.
    ''' </summary>
    ''' <param name="Row">Fila a actualizar directamente</param>
    ''' <remarks></remarks>
    Public Sub bindingHeader(ByVal Row As DataRow)
        ' Tabbed headers are ended page by page. Row is used only for date fields and may be
        ' Nothing, in which case dates are not written.
        Try
            If m_HeaderPanel IsNot Nothing Then
                If GetType(TabControl).Equals(m_HeaderPanel.GetType) OrElse GetType(XtraTabControl).Equals(m_HeaderPanel.GetType) Then
                    For Each objPage As Object In m_HeaderPanel.TabPages
                        EndPanelEdition(objPage, Row)
                    Next
                ElseIf GetType(FakePanel).Equals(m_HeaderPanel.GetType) OrElse GetType(System.Windows.Forms.Panel).Equals(m_HeaderPanel.GetType) OrElse _
                    GetType(XtraScrollableControl).Equals(m_HeaderPanel.GetType) Then
                    EndPanelEdition(m_HeaderPanel, Row)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("bindingHeader: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Commits one container's edits: FECHA fields are copied into Row by hand, and every other
    ''' type pushes its editor value into the bound source by calling EndCurrentEdit on the manager
    ''' of each of the editor's bindings.
    ''' </summary>
    Private Sub EndPanelEdition(ByVal PanelObject As Object, ByVal Row As DataRow)
        Dim cntrlBASE As CTRL_BASE

        Try
            If PanelObject IsNot Nothing Then
                For Each cntrl As Control In PanelObject.Controls
                    If GetType(CTRL_BASE).Equals(cntrl.GetType.BaseType) Then
                        cntrlBASE = CType(cntrl, CTRL_BASE)
                        Select Case cntrlBASE.Field.FieldType.Trim.ToUpper
                            Case "FECHA"
                                ' No se concluye la edición, debido a que no utiliza un BindingManagerBase cuando se carga el documento.
                                ' En caso de que se pueda utilizar un BindingSource, se utilizaría el mismo principio de los controles NÚMERO, TEXTO, CLAVE y SINO.
                                If Row IsNot Nothing AndAlso Row.Table.Columns.Contains(CType(cntrl, CTRL_BASE).Field.FieldName) Then
                                    ' Blank text stores DBNull, valid date text is stored as text
                                    ' for the column to convert, and text that is not a date
                                    ' leaves the column unchanged. Fields whose name is not a
                                    ' column of Row are skipped.
                                    If cntrlBASE.Editor.Text.Trim = "" Then
                                        Row(cntrlBASE.Field.FieldName) = DBNull.Value
                                    ElseIf IsDate(cntrlBASE.Editor.Text.Trim) Then
                                        Row(cntrlBASE.Field.FieldName) = cntrlBASE.Editor.Text.Trim
                                    End If
                                End If
                            Case "TEXTO"
                                ' El Número de Documento no tiene BindingManagerBase
                                If cntrlBASE.Editor.DataBindings.Count > 0 Then
                                    ' Each binding is ended separately; bindings without a manager
                                    ' are skipped.
                                    For i As Integer = 0 To CInt(cntrlBASE.Editor.DataBindings.Count - 1)
                                        If cntrlBASE.Editor.DataBindings(i).BindingManagerBase IsNot Nothing Then cntrlBASE.Editor.DataBindings(i).BindingManagerBase.EndCurrentEdit()
                                    Next
                                End If
                            Case "NUMERO"
                                ' El Número de Documento no tiene BindingManagerBase
                                If cntrlBASE.Editor.DataBindings.Count > 0 Then
                                    For i As Integer = 0 To CInt(cntrlBASE.Editor.DataBindings.Count - 1)
                                        If cntrlBASE.Editor.DataBindings(i).BindingManagerBase IsNot Nothing Then cntrlBASE.Editor.DataBindings(i).BindingManagerBase.EndCurrentEdit()
                                    Next
                                End If
                            Case "CLAVE"
                                If cntrlBASE.Editor.DataBindings.Count > 0 Then
                                    For i As Integer = 0 To CInt(cntrlBASE.Editor.DataBindings.Count - 1)
                                        If cntrlBASE.Editor.DataBindings(i).BindingManagerBase IsNot Nothing Then cntrlBASE.Editor.DataBindings(i).BindingManagerBase.EndCurrentEdit()
                                    Next
                                End If
                            Case "SINO"
                                ' Errors while ending a SINO binding are swallowed, so the
                                ' remaining controls of the container are still committed.
                                Try
                                    If cntrlBASE.Editor.DataBindings.Count > 0 Then
                                        For i As Integer = 0 To CInt(cntrlBASE.Editor.DataBindings.Count - 1)
                                            If cntrlBASE.Editor.DataBindings(i).BindingManagerBase IsNot Nothing Then cntrlBASE.Editor.DataBindings(i).BindingManagerBase.EndCurrentEdit()
                                        Next
                                    End If
                                Catch ex As Exception

                                End Try
                            Case Else
                                If cntrlBASE.Editor.DataBindings.Count > 0 Then
                                    For i As Integer = 0 To CInt(cntrlBASE.Editor.DataBindings.Count - 1)
                                        If cntrlBASE.Editor.DataBindings(i).BindingManagerBase IsNot Nothing Then cntrlBASE.Editor.DataBindings(i).BindingManagerBase.EndCurrentEdit()
                                    Next
                                End If
                        End Select
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("EndPanelEdition: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Reverts unsaved header edits by cancelling the current edit on each field's binding
    ''' managers; date fields are skipped because EndPanelEdition writes them by hand instead of
    ''' through a binding.
    ''' </summary>
    Public Sub CancelHeaderEdition()
        Try
            If m_HeaderPanel IsNot Nothing Then
                If GetType(TabControl).Equals(m_HeaderPanel.GetType) OrElse GetType(XtraTabControl).Equals(m_HeaderPanel.GetType) Then
                    For Each objPage As Object In m_HeaderPanel.TabPages
                        CancelPanelEdition(objPage)
                    Next
                ElseIf GetType(FakePanel).Equals(m_HeaderPanel.GetType) OrElse GetType(System.Windows.Forms.Panel).Equals(m_HeaderPanel.GetType) OrElse _
                    GetType(XtraScrollableControl).Equals(m_HeaderPanel.GetType) Then
                    CancelPanelEdition(m_HeaderPanel)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("CancelHeaderEdition: {0}", ex.Message))
        End Try
    End Sub

    Private Sub CancelPanelEdition(ByVal PanelObject As Object)
        Dim cntrlBASE As CTRL_BASE
        Try
            If PanelObject IsNot Nothing Then
                For Each cntrl As Control In PanelObject.Controls
                    If GetType(CTRL_BASE).Equals(cntrl.GetType.BaseType) Then
                        cntrlBASE = CType(cntrl, CTRL_BASE)
                        Select Case cntrlBASE.Field.FieldType.Trim.ToUpper
                            Case "FECHA"
                                ' No existe necesidad de hacer un Cancel puesto que no habrá BindingManagerBase
                            Case "TEXTO"
                                If cntrlBASE.Editor.DataBindings.Count > 0 Then
                                    For i As Integer = 0 To CInt(cntrlBASE.Editor.DataBindings.Count - 1)
                                        ' A binding without a BindingManagerBase is skipped.
                                        If cntrlBASE.Editor.DataBindings(i).BindingManagerBase IsNot Nothing Then cntrlBASE.Editor.DataBindings(i).BindingManagerBase.CancelCurrentEdit()
                                    Next
                                End If
                            Case Else
                                If cntrlBASE.Editor.DataBindings.Count > 0 Then
                                    For i As Integer = 0 To CInt(cntrlBASE.Editor.DataBindings.Count - 1)
                                        If cntrlBASE.Editor.DataBindings(i).BindingManagerBase IsNot Nothing Then cntrlBASE.Editor.DataBindings(i).BindingManagerBase.CancelCurrentEdit()
                                    Next
                                End If
                        End Select
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("CancelPanelEdition: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Copies header values into the first header row of the CRM master document, for the fields
    ''' the CRM reports as present in the parent book. The master document must have a header table
    ''' with at least one row; otherwise nothing is copied.
    ''' </summary>
    Public Sub BindingCRMDocument(ByVal objCRM As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_CRM)
        Dim rowCRMSrc As DataRow
        Try
            'Código específico agregado para el CRM en la versión 1.6.
            If m_HeaderPanel IsNot Nothing AndAlso objCRM IsNot Nothing AndAlso Not objCRM.MasterDocument Is Nothing AndAlso Not objCRM.MasterDocument.dtEnc Is Nothing AndAlso objCRM.MasterDocument.dtEnc.Rows.Count > 0 Then
                rowCRMSrc = objCRM.MasterDocument.dtEnc.Rows(0)
                If GetType(TabControl).Equals(m_HeaderPanel.GetType) OrElse GetType(XtraTabControl).Equals(m_HeaderPanel.GetType) Then
                    For Each objPage As Object In m_HeaderPanel.TabPages
                        BindingCRMHeader(objPage, objCRM)
                    Next
                ElseIf GetType(FakePanel).Equals(m_HeaderPanel.GetType) OrElse GetType(System.Windows.Forms.Panel).Equals(m_HeaderPanel.GetType) OrElse GetType(XtraScrollableControl).Equals(m_HeaderPanel.GetType) Then
                    BindingCRMHeader(m_HeaderPanel, objCRM)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_BOOK_DOCUMENT.BindingCRMDocument: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes each qualifying field of one container into that row by type: FECHA as in
    ''' EndPanelEdition (blank gives DBNull, text that is not a date leaves the column), SINO as the
    ''' editor's EditValue, and every other type as trimmed editor text. Fields without a matching
    ''' column are skipped.
    ''' </summary>
    Private Sub BindingCRMHeader(ByVal HeaderPanel As Object, ByVal objCRM As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_CRM)
        Dim rowCRMSrc As DataRow
        Dim cntrlBASE As CTRL_BASE
        Try
            'Código específico agregado para el CRM en la versión 1.6.
            If m_HeaderPanel IsNot Nothing AndAlso objCRM IsNot Nothing AndAlso Not objCRM.MasterDocument Is Nothing AndAlso Not objCRM.MasterDocument.dtEnc Is Nothing AndAlso objCRM.MasterDocument.dtEnc.Rows.Count > 0 Then
                rowCRMSrc = objCRM.MasterDocument.dtEnc.Rows(0)
                ' Encabezado
                For Each cntrl As Control In HeaderPanel.Controls
                    If GetType(CTRL_BASE).Equals(cntrl.GetType.BaseType) Then
                        cntrlBASE = CType(cntrl, CTRL_BASE)
                        ' FieldisinParentBook decides field by field; fields it rejects are left
                        ' out of the copy.
                        If objCRM.FieldisinParentBook(cntrlBASE.Field.FieldName) Then
                            Select Case cntrlBASE.Field.FieldType.Trim.ToUpper
                                Case "FECHA"
                                    If rowCRMSrc.Table.Columns.Contains(cntrlBASE.Field.FieldName) Then
                                        If cntrlBASE.Editor.Text.Trim = "" Then
                                            rowCRMSrc(cntrlBASE.Field.FieldName) = DBNull.Value
                                        ElseIf IsDate(cntrlBASE.Editor.Text.Trim) Then
                                            rowCRMSrc(cntrlBASE.Field.FieldName) = cntrlBASE.Editor.Text.Trim
                                        End If
                                    End If
                                Case "TEXTO"
                                    If rowCRMSrc.Table.Columns.Contains(cntrlBASE.Field.FieldName) Then
                                        rowCRMSrc(cntrlBASE.Field.FieldName) = cntrlBASE.Editor.Text.Trim
                                    End If
                                Case "SINO"
                                    If rowCRMSrc.Table.Columns.Contains(cntrlBASE.Field.FieldName) Then
                                        ' SINO copies the editor value itself rather than its
                                        ' text, so the column receives the typed value.
                                        rowCRMSrc(cntrlBASE.Field.FieldName) = cntrlBASE.Editor.EditValue
                                    End If
                                Case Else
                                    If rowCRMSrc.Table.Columns.Contains(cntrlBASE.Field.FieldName) Then
                                        rowCRMSrc(cntrlBASE.Field.FieldName) = cntrlBASE.Editor.Text.Trim
                                    End If
                            End Select
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("CLS_BOOK_DOCUMENT.BindingCRMHeader: {0}", ex.Message))
        End Try
    End Sub
#End Region

#Region "CalculateNumber2Letter"
    ''' <summary>
    ''' Writes an amount in words into a header field. The numeric field's value is rounded to two
    ''' decimals, the integer part is turned into words by CLS_Numeric.Num2Text, and the cents are
    ''' appended as NN/100. Example: 1234.567 rounds to 1234.57 and formats as 1,234.57; its last
    ''' three characters .57 give 0.57 and the digits 57, so the text is Num2Text(1234), two spaces,
    ''' then 57/100.
    ''' </summary>
    Public Sub CalculateNumber2Letter(ByVal NumericFieldName As String, ByVal TextFieldName As String)
        Dim dblNumerico As Decimal
        Dim decNumber As Decimal
        Dim decent As Decimal

        dblNumerico = 0.0

        Dim letra As String = ""

        Try
            If Not String.IsNullOrEmpty(NumericFieldName) AndAlso Not String.IsNullOrEmpty(TextFieldName) Then
                'Si el número presenta mas de 2 decimales deberá ser válido el redondeo.
                'i.e.: 100.009 será considerado como 100.01
                dblNumerico = CDec(Math.Round(CDbl(GetFieldValue(NumericFieldName)), 2))

                ' GetFieldValue returns Nothing when the field is missing, which CDbl turns into
                ' 0, so nothing is written; text that is not a number raises an error reported by
                ' the handler. Zero and negative amounts write nothing, leaving the text field as
                ' it was.
                If dblNumerico > 0 Then
                    ' The formatted text ends with the decimal separator and two digits, so
                    ' starting three characters before the end isolates them; strDecimales keeps
                    ' the separator, and Mid from its second-to-last character keeps just the two
                    ' digits.
                    Dim intLen As Integer = Len(Format(dblNumerico, "###,###.00"))
                    Dim strDecimales = Mid(Format(dblNumerico, "###,###.00"), intLen - 2)

                    ' Subtracting the fraction leaves a whole number, so CLng loses nothing when
                    ' it converts the integer part for Num2Text.
                    letra = CLS_Numeric.Num2Text(CLng(Convert.ToDouble(dblNumerico) - CDbl(strDecimales))) & "  " & Mid(strDecimales, Len(strDecimales) - 1) & "/100"

                    If letra.Trim <> "" Then WriteinHeaderField(TextFieldName, letra)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función CalculateNumber2Letter: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "ClearLinkReferences"
    ' Debido a que la búsqueda y captura de los numeritos en documentos ligados (y en general), no dejaba limpiar los campos
    ' por que entre otras cosas se estaban limpiando los controles no prioritarios al iniciar
    Public Sub ClearLinkReferences()
        ' Blanks the text of every numeric header field tied to a help list (HelpId above 0),
        ' leaving all other fields as they are.
        Try
            ' Controles del encabezado
            If m_HeaderPanel IsNot Nothing Then
                If GetType(FakePanel).Equals(m_HeaderPanel.GetType) OrElse GetType(System.Windows.Forms.Panel).Equals(m_HeaderPanel.GetType) OrElse _
                    GetType(XtraScrollableControl).Equals(m_HeaderPanel.GetType) Then
                    For Each cntrl As Object In m_HeaderPanel.Controls
                        If GetType(CTRL_NUMERO).Equals(cntrl.GetType) AndAlso CType(cntrl, CTRL_NUMERO).Field.HelpId > 0 Then CType(cntrl, CTRL_NUMERO).Editor.Text = ""
                    Next
                ElseIf GetType(TabControl).Equals(m_HeaderPanel.GetType) OrElse GetType(XtraTabControl).Equals(m_HeaderPanel.GetType) Then
                    For Each tpage In m_HeaderPanel.TabPages
                        For Each cntrl As Control In tpage.Controls
                            If GetType(CTRL_NUMERO).Equals(cntrl.GetType) AndAlso CType(cntrl, CTRL_NUMERO).Field.HelpId > 0 Then CType(cntrl, CTRL_NUMERO).Editor.Text = ""
                        Next
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("CLS_BOOK_DOCUMENT.ClearLinkReferences: {0}", ex.Message))
        End Try
    End Sub
#End Region

#Region "WriteinHeaderField"
    ''' <summary>
    ''' Sets the first header field whose name matches FieldName, trimmed and case-insensitive,
    ''' converting Value by field type, then returns. Nothing is written when the name is blank, no
    ''' field matches, or Value is Nothing. Unlike GetFieldValue, a GroupControl header is searched
    ''' here.
    ''' </summary>
    Public Sub WriteinHeaderField(ByVal FieldName As String, ByVal Value As Object)
        Try
            If FieldName IsNot Nothing AndAlso FieldName.Trim <> "" AndAlso m_HeaderPanel IsNot Nothing AndAlso Value IsNot Nothing Then
                ' Obtenes el control del encabezado

                If GetType(FakePanel).Equals(m_HeaderPanel.GetType) OrElse GetType(System.Windows.Forms.Panel).Equals(m_HeaderPanel.GetType) OrElse _
                    GetType(XtraScrollableControl).Equals(m_HeaderPanel.GetType) OrElse GetType(GroupControl).Equals(m_HeaderPanel.GetType) Then
                    For Each ctrl As Control In m_HeaderPanel.Controls
                        If GetType(CTRL_BASE).Equals(ctrl.GetType.BaseType) AndAlso CType(ctrl, CTRL_BASE).Field.FieldName.Trim.ToUpper = FieldName.Trim.ToUpper Then
                            ' obtener el valor del campo
                            ' asignar el Valor
                            Select Case CType(ctrl, CTRL_BASE).Field.FieldType.Trim.ToUpper
                                Case "FECHA"
                                    ' Dates go to the date picker's Value, not to the editor text;
                                    ' a value that is not a date is ignored. A field of type FECHA
                                    ' must be a CTRL_FECHA or the cast throws.
                                    If IsDate(Value) Then CType(ctrl, CTRL_FECHA).dtpField.Value = CDate(Value)
                                Case "NUMERO"
                                    ' A plain number is shown as text. A number tied to a help
                                    ' list stores the value in Tag and then refreshes its
                                    ' description, which happens even when the value was rejected
                                    ' as non-numeric.
                                    If CType(ctrl, CTRL_NUMERO).Field.HelpId = 0 Then
                                        If IsNumeric(Value) AndAlso Not Double.IsNaN(CDbl(Value)) Then
                                            CType(ctrl, CTRL_NUMERO).Editor.Text = Value
                                        End If
                                    Else
                                        If IsNumeric(Value) AndAlso Not Double.IsNaN(CDbl(Value)) Then
                                            CType(ctrl, CTRL_NUMERO).Editor.Tag = Value
                                        End If
                                        CType(ctrl, CTRL_NUMERO).SetHelpDescription()
                                    End If
                                Case "SINO"
                                    ' Only the text True, in any letter case, gives True; every
                                    ' other value, such as 1 or Yes, gives False.
                                    If String.Compare(Value.ToString, "True", True) = 0 Then
                                        CType(ctrl, CTRL_BASE).EditValue = True
                                    Else : CType(ctrl, CTRL_BASE).EditValue = False
                                    End If
                                Case Else
                                    ' Other types take Value unchanged through the control's
                                    ' EditValue.
                                    CType(ctrl, CTRL_BASE).EditValue = Value
                            End Select
                            ' Only the first match is written; a later field with the same name
                            ' keeps its value.
                            Return
                        End If
                    Next
                ElseIf GetType(TabControl).Equals(m_HeaderPanel.GetType) OrElse GetType(XtraTabControl).Equals(m_HeaderPanel.GetType) Then
                    For Each page In m_HeaderPanel.TabPages
                        For Each ctrl As Control In page.Controls
                            If GetType(CTRL_BASE).Equals(ctrl.GetType.BaseType) AndAlso CType(ctrl, CTRL_BASE).Field.FieldName.Trim.ToUpper = FieldName.Trim.ToUpper Then
                                ' obtener el valor del campo
                                ' asignar el Valor
                                Select Case CType(ctrl, CTRL_BASE).Field.FieldType.Trim.ToUpper
                                    Case "FECHA"
                                        If IsDate(Value) Then CType(ctrl, CTRL_FECHA).dtpField.Value = CDate(Value)
                                    Case "NUMERO"
                                        If CType(ctrl, CTRL_NUMERO).Field.HelpId = 0 Then
                                            If IsNumeric(Value) AndAlso Not Double.IsNaN(CDbl(Value)) Then
                                                CType(ctrl, CTRL_NUMERO).Editor.Text = Value
                                            End If
                                        Else
                                            If IsNumeric(Value) AndAlso Not Double.IsNaN(CDbl(Value)) Then
                                                CType(ctrl, CTRL_NUMERO).Editor.Tag = Value
                                            End If
                                            CType(ctrl, CTRL_NUMERO).SetHelpDescription()
                                        End If
                                    Case "SINO"
                                        If String.Compare(Value.ToString, "True", True) = 0 Then
                                            CType(ctrl, CTRL_BASE).EditValue = True
                                        Else : CType(ctrl, CTRL_BASE).EditValue = False
                                        End If
                                    Case Else
                                        CType(ctrl, CTRL_BASE).EditValue = Value
                                End Select
                                ' In a tabbed header the search crosses pages, and this Return
                                ' stops it at the first match on any page.
                                Return
                            End If
                        Next
                    Next
                End If

            End If
        Catch ex As Exception
            MessageBox.Show("CLS_BOOK_DOCUMENT.WriteinHeaderField: " & ex.Message)
        End Try
    End Sub
#End Region

#Region "ChangeHeaderFieldsMandatoryProperty"
    ''' <summary>
    ''' Changes the first field with this name in one container: isMandatory follows bReadOnly, and
    ''' the control's fore color becomes red when bReadOnly is True and black when it is False. Exit
    ''' For stops after that field.
    ''' </summary>
    Private Sub ChangePageControlMandatoryProperty(ByVal PageObject As Object, ByVal FieldName As String, ByVal bReadOnly As Boolean)
        Dim cntrlBASE As CTRL_BASE
        Try
            If PageObject IsNot Nothing Then
                For Each cntrl As Control In PageObject.Controls
                    If GetType(CTRL_BASE).Equals(cntrl.GetType.BaseType) Then
                        cntrlBASE = CType(cntrl, CTRL_BASE)
                        If cntrlBASE.Field.FieldName.Trim.ToUpper = FieldName.Trim.ToUpper Then
                            If GetType(CTRL_FECHA).Equals(cntrl.GetType) Then CType(cntrl, CTRL_FECHA).Field.isMandatory = Not bReadOnly
                            CType(cntrl, CTRL_BASE).Field.isMandatory = bReadOnly
                            If bReadOnly Then
                                CType(cntrl, CTRL_BASE).ForeColor = System.Drawing.Color.Red
                            Else
                                CType(cntrl, CTRL_BASE).ForeColor = System.Drawing.Color.Black
                            End If
                            Exit For
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("ChangePageControlReadOnlyProperty: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Applies the change on every page of a tabbed header, so a field name found on several pages
    ''' is changed on each.
    ''' </summary>
    Public Sub ChangeHeaderControlMandatoryProperty(ByVal FieldName As String, ByVal bReadOnly As Boolean)
        Try
            If m_HeaderPanel IsNot Nothing Then
                If GetType(TabControl).Equals(m_HeaderPanel.GetType) OrElse GetType(XtraTabControl).Equals(m_HeaderPanel.GetType) Then
                    For Each tpage In m_HeaderPanel.TabPages
                        ChangePageControlMandatoryProperty(tpage, FieldName, bReadOnly)
                    Next
                ElseIf GetType(FakePanel).Equals(m_HeaderPanel.GetType) OrElse GetType(System.Windows.Forms.Panel).Equals(m_HeaderPanel.GetType) OrElse _
                    GetType(XtraScrollableControl).Equals(m_HeaderPanel.GetType) Then
                    ChangePageControlMandatoryProperty(m_HeaderPanel, FieldName, bReadOnly)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("ChangeHeaderControlReadOnlyProperty: {0}", ex.Message))
        End Try
    End Sub
#End Region
#Region "ChangeHeaderFieldsReadOnlyProperty"
    ''' <summary>
    ''' Switches every header field between read-only and editable, page by page or in the single
    ''' container.
    ''' </summary>
    Public Sub ChangeHeaderFieldsReadOnlyProperty(ByVal bReadOnly As Boolean)
        Try
            If m_HeaderPanel IsNot Nothing Then
                If GetType(TabControl).Equals(m_HeaderPanel.GetType) OrElse GetType(XtraTabControl).Equals(m_HeaderPanel.GetType) Then
                    For Each tpage In m_HeaderPanel.TabPages
                        ChangePageFieldsReadOnlyProperty(tpage, bReadOnly)
                    Next
                ElseIf GetType(FakePanel).Equals(m_HeaderPanel.GetType) OrElse GetType(System.Windows.Forms.Panel).Equals(m_HeaderPanel.GetType) OrElse _
                    GetType(XtraScrollableControl).Equals(m_HeaderPanel.GetType) Then
                    ChangePageFieldsReadOnlyProperty(m_HeaderPanel, bReadOnly)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("ChangeHeaderFieldsReadOnlyProperty: {0}", ex.Message))
        End Try
    End Sub

    Private Sub ChangePageFieldsReadOnlyProperty(ByVal PageObject As Object, ByVal bReadOnly As Boolean)
        Try
            If PageObject IsNot Nothing Then
                For Each cntrl As Control In PageObject.Controls
                    If GetType(CTRL_BASE).Equals(cntrl.GetType.BaseType) Then
                        ' Date pickers and check boxes also have their inner control disabled,
                        ' while every field's editor is made read-only through its Properties.
                        If GetType(CTRL_FECHA).Equals(cntrl.GetType) Then CType(cntrl, CTRL_FECHA).dtpField.Enabled = Not bReadOnly
                        If GetType(CTRL_CheckBox).Equals(cntrl.GetType) Then CType(CType(cntrl, CTRL_CheckBox).CheckCheckEdit, Control).Enabled = Not bReadOnly
                        CType(cntrl, CTRL_BASE).Editor.Properties.ReadOnly = bReadOnly
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("ChangePageFieldsReadOnlyProperty: {0}", ex.Message))
        End Try
    End Sub
#End Region
#Region "ChangeHeaderControlReadOnlyProperty"
    ''' <summary>
    ''' Locks or unlocks a single header field by name, searching every page of a tabbed header.
    ''' </summary>
    Public Sub ChangeHeaderControlReadOnlyProperty(ByVal FieldName As String, ByVal bReadOnly As Boolean)
        Try
            If m_HeaderPanel IsNot Nothing Then
                If GetType(TabControl).Equals(m_HeaderPanel.GetType) OrElse GetType(XtraTabControl).Equals(m_HeaderPanel.GetType) Then
                    For Each tpage In m_HeaderPanel.TabPages
                        ChangePageControlReadOnlyProperty(tpage, FieldName, bReadOnly)
                    Next
                ElseIf GetType(FakePanel).Equals(m_HeaderPanel.GetType) OrElse GetType(System.Windows.Forms.Panel).Equals(m_HeaderPanel.GetType) OrElse _
                    GetType(XtraScrollableControl).Equals(m_HeaderPanel.GetType) Then
                    ChangePageControlReadOnlyProperty(m_HeaderPanel, FieldName, bReadOnly)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("ChangeHeaderControlReadOnlyProperty: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Besides ReadOnly, the editor's background turns light gray when locked and white when
    ''' editable, and a CTRL_CLAVE also has its first button enabled or disabled to match. Exit For
    ''' stops at the first field with this name in the container.
    ''' </summary>
    Private Sub ChangePageControlReadOnlyProperty(ByVal PageObject As Object, ByVal FieldName As String, ByVal bReadOnly As Boolean)
        Dim cntrlBASE As CTRL_BASE
        Try
            If PageObject IsNot Nothing Then
                For Each cntrl As Control In PageObject.Controls
                    If GetType(CTRL_BASE).Equals(cntrl.GetType.BaseType) Then
                        cntrlBASE = CType(cntrl, CTRL_BASE)
                        If cntrlBASE.Field.FieldName.Trim.ToUpper = FieldName.Trim.ToUpper Then
                            If GetType(CTRL_FECHA).Equals(cntrl.GetType) Then CType(cntrl, CTRL_FECHA).dtpField.Enabled = Not bReadOnly
                            If GetType(CTRL_CheckBox).Equals(cntrl.GetType) Then CType(CType(cntrl, CTRL_CheckBox).CheckCheckEdit, Control).Enabled = Not bReadOnly
                            If GetType(CTRL_CLAVE).Equals(cntrl.GetType) Then CType(cntrl, CTRL_CLAVE).ButtonEdit.Properties.Buttons(0).Enabled = Not bReadOnly
                            cntrlBASE.Editor.Properties.ReadOnly = bReadOnly
                            If bReadOnly Then
                                cntrlBASE.Editor.Properties.Appearance.BackColor = System.Drawing.Color.LightGray
                            Else : cntrlBASE.Editor.Properties.Appearance.BackColor = System.Drawing.Color.White
                            End If
                            Exit For
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("ChangePageControlReadOnlyProperty: {0}", ex.Message))
        End Try
    End Sub
#End Region

#Region "DetailGrid"
#Region "EditControls"
    ''' <summary>
    ''' Locks the whole form: every header field and then the whole detail grid.
    ''' </summary>
    Public Sub SetEditControlsAsReadonly()
        Try
            ' Controles del encabezado
            ChangeHeaderFieldsReadOnlyProperty(True)
            ChangeDetailGridReadOnlyProperty(True)
        Catch ex As Exception
            MessageBox.Show(String.Format("SetEditControlsAsReadonly: {0}", ex.Message))
        End Try
    End Sub

#End Region

#Region "ChangeDetailGridReadOnlyProperty"

    Public Sub ChangeDetailGridReadOnlyProperty(ByVal bReadOnly As Boolean)
        Try
            ' While the grid-wide ReadOnly is True every cell is read-only, whatever the
            ' per-column settings made by the methods below.
            If m_DetailGrid IsNot Nothing Then m_DetailGrid.ReadOnly = bReadOnly
        Catch ex As Exception
            MessageBox.Show(String.Format("ChangeDetailGridReadOnlyProperty: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Locks or unlocks one column by name; the grid-wide flag set by
    ''' ChangeDetailGridReadOnlyProperty still takes precedence while it is True.
    ''' </summary>
    Public Sub ChangeDetailFieldReadOnlyProperty(ByVal columnName As String, ByVal bReadOnly As Boolean)
        Try
            If m_DetailGrid IsNot Nothing Then m_DetailGrid.Columns(columnName).ReadOnly = bReadOnly
        Catch ex As Exception
            MessageBox.Show(String.Format("ChangeDetailGridReadOnlyProperty: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Every column must be a DataGridViewTextBoxColumn or derived from it: the typed For Each
    ''' casts each column, and any other column type raises InvalidCastException to the caller
    ''' because this method has no handler.
    ''' </summary>
    Public Sub ChangeDetailFieldsdReadOnlyProperty(ByVal bReadOnly As Boolean)
        If m_DetailGrid IsNot Nothing Then
            For Each tmpColumn As DataGridViewTextBoxColumn In m_DetailGrid.Columns
                tmpColumn.ReadOnly = bReadOnly
            Next
        End If
    End Sub

#End Region

#End Region

#Region "VerifyChanges"
    ''' <summary>
    ''' Reports whether the document has unsaved changes. Any pending change in the detail DataTable
    ''' answers True at once. For the header, bindingHeader first pushes the editors into row 0 so
    ''' GetChanges sees them. Modified or deleted header rows without an added row answer True; when
    ''' the header row is new, its controls are compared with their field defaults instead, so a new
    ''' document left at its defaults is not counted as changed.
    ''' </summary>
    Public Function VerifyChanges(ByVal HeaderTable As DataTable) As Boolean
        Dim dtChanges As DataTable

        Try
            If m_DetailGrid IsNot Nothing AndAlso m_DetailGrid.DataSource IsNot Nothing Then
                If GetType(DataTable).Equals(m_DetailGrid.DataSource.GetType) Then
                    ' GetChanges returns Nothing when the table has no pending changes; any added,
                    ' modified or deleted detail row counts.
                    dtChanges = CType(m_DetailGrid.DataSource, DataTable).GetChanges()
                    If dtChanges IsNot Nothing AndAlso dtChanges.Rows.Count > 0 Then
                        VerifyChanges = True
                        Exit Function
                    End If
                End If
            End If
            If HeaderTable IsNot Nothing AndAlso HeaderTable.Rows.Count > 0 Then
                ' Must run before GetChanges, otherwise edits still held only by the controls
                ' would not appear in the table.
                bindingHeader(HeaderTable.Rows(0))
                dtChanges = HeaderTable.GetChanges()

                ' Implementación de nuevo método que determina si la información del HeaderTable es novedad
                ' también considerado los valores predeterminados que se asignan a las columnas. Esto en sustitución de el
                ' IsEmptyHeader (De momento). 
                ' IMPORTANTE!!!: Este nuevo método solo determina que hay cambios con respecto a los valores default que ya
                ' tienen las columnas del DataTable. Con esto se podrá decir si hay cambios en el documento por primera vez.
                ' Sin embargo si el usuario salió de la pantalla y el libro se pasó a estado de captura, entonces el segundo
                ' cambio no funcionará puesto que no se le mostrará su documento previo con los valores default, el usuario
                ' ya será capaz indicar simultáneamente toda la información y se podrá guardar la información indicada por 
                ' el usuario. Las excepciones muy generales deberán de considerarse para evitar un guardado extraño en 
                ' la base de datos.
                Dim rowsAdded As Integer = 0
                Dim rowsResult As DataRow()
                If dtChanges IsNot Nothing Then
                    ' Only added rows are counted here; a header row that was loaded and then
                    ' edited shows as modified and is handled by the branch below.
                    rowsResult = dtChanges.Select("", "", DataViewRowState.Added)
                    If rowsResult IsNot Nothing AndAlso rowsResult.Length > 0 Then rowsAdded = rowsResult.Length
                End If

                If rowsAdded = 0 Then
                    If dtChanges IsNot Nothing AndAlso dtChanges.Rows.Count > 0 Then
                        VerifyChanges = True
                        Exit Function
                    End If
                Else
                    ' Existe una fila agregada, pero se debe de verificar que sea igual o no a los valores default del Datatable
                    ' correspondiente, de lo contrario simplemente lo considerará como una fila nueva.
                    ' Recorrer los controles del encabezado
                    If m_HeaderPanel IsNot Nothing Then
                        If GetType(TabControl).Equals(m_HeaderPanel.GetType) OrElse GetType(XtraTabControl).Equals(m_HeaderPanel.GetType) Then
                            For Each tpage In m_HeaderPanel.TabPages
                                For Each cntrl As Control In tpage.Controls
                                    If GetType(CTRL_BASE).Equals(cntrl.GetType.BaseType) Then
                                        Dim cntrlBASE As CTRL_BASE = CType(cntrl, CTRL_BASE)
                                        If cntrlBASE.Field IsNot Nothing Then
                                            Select Case cntrlBASE.Field.FieldType.Trim.ToUpper
                                                Case "FECHA"
                                                Case "NUMERO"
                                                    ' Comparison is trimmed and case-insensitive. Dates
                                                    ' are ignored, and a numeric field showing 0 counts
                                                    ' as unchanged even when its default differs: with a
                                                    ' blank default, 0 is no change but 5 returns True.
                                                    If cntrlBASE.Editor.Text.Trim.ToUpper <> cntrlBASE.Field.DefaultValue.Trim.ToUpper AndAlso cntrlBASE.Editor.Text.Trim.Trim <> "0" Then Return True
                                                Case Else
                                                    If cntrlBASE.Editor.Text.Trim.ToUpper <> cntrlBASE.Field.DefaultValue.Trim.ToUpper Then Return True
                                            End Select
                                        End If
                                    End If
                                Next
                            Next
                        ElseIf GetType(FakePanel).Equals(m_HeaderPanel.GetType) OrElse GetType(System.Windows.Forms.Panel).Equals(m_HeaderPanel.GetType) OrElse _
                            GetType(XtraScrollableControl).Equals(m_HeaderPanel.GetType) Then
                            For Each cntrl As Control In m_HeaderPanel.Controls
                                If GetType(CTRL_BASE).Equals(cntrl.GetType.BaseType) Then
                                    Dim cntrlBASE As CTRL_BASE = CType(cntrl, CTRL_BASE)
                                    If cntrlBASE.Field IsNot Nothing Then
                                        Select Case cntrlBASE.Field.FieldType.Trim.ToUpper
                                            Case "FECHA"
                                            Case "NUMERO"
                                                If cntrlBASE.Editor.Text.Trim.ToUpper <> cntrlBASE.Field.DefaultValue.Trim.ToUpper AndAlso cntrlBASE.Editor.Text.Trim.Trim <> "0" Then Return True
                                            Case Else
                                                If cntrlBASE.Editor.Text.Trim.ToUpper <> cntrlBASE.Field.DefaultValue.Trim.ToUpper Then Return True
                                        End Select
                                    End If
                                End If
                            Next
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_BOOK_DOCUMENT.VerifyChanges(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Reached when nothing differs, and also after an exception has been reported.
        Return False
    End Function
#End Region

#Region "HeaderIsEmpty"
    ''' <summary>
    ''' True only when every field editor in the header has blank trimmed text. In a tabbed header
    ''' the scan of a page stops at its first filled field but the remaining pages are still
    ''' visited, which cannot turn the answer back to True.
    ''' </summary>
    Public Function HeaderIsEmpty() As Boolean
        Dim bValor As Boolean = True

        Try
            'Realizar el recorrido de todos los controles en cualquier pestaña
            If m_HeaderPanel IsNot Nothing Then
                If GetType(TabControl).Equals(m_HeaderPanel.GetType) OrElse GetType(XtraTabControl).Equals(m_HeaderPanel.GetType) Then
                    For Each p As Object In m_HeaderPanel.TabPages
                        For Each c As Object In p.Controls
                            If c IsNot Nothing AndAlso GetType(CTRL_BASE).Equals(c.GetType.BaseType) Then
                                If c.Editor.Text.Trim <> "" Then
                                    bValor = False
                                    Exit For
                                End If
                            End If
                        Next
                    Next
                ElseIf GetType(FakePanel).Equals(m_HeaderPanel.GetType) OrElse GetType(System.Windows.Forms.Panel).Equals(m_HeaderPanel.GetType) OrElse _
                    GetType(XtraScrollableControl).Equals(m_HeaderPanel.GetType) Then
                    For Each c As Object In m_HeaderPanel.Controls
                        If c IsNot Nothing AndAlso GetType(CTRL_BASE).Equals(c.GetType.BaseType) Then
                            If c.Editor.Text.Trim <> "" Then
                                bValor = False
                                Exit For
                            End If
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en la función HeaderIsEmpty: {0}", ex.Message))
        End Try

        Return bValor
    End Function
#End Region

#Region "dataIsValid"
    ' Método para verificar si la información capturada en el encabezado y detalle es válida.
    '--------------------------------------------------------------------------------------------------------------------------------------------
    ' Esto se hace campo x campo, verificando cada uno de los datos y sus respectivas validaciones.
    ' En sí, este método se divide en dos partes, en la primera se realiza la captura de información en el ENCABEZADO,
    ' Y en una segunda parte, si es que existe, se realiza la validación de la cuadricula de conceptos.
    Public Function DataIsValid() As Boolean
        ' Validates the header first and then the detail, returning False at the first failure.
        Dim bValor As Boolean = True

        Try
            ' Primer paso, Realizar el recorrido de la validación de todos los controles en cualquier pestaña
            If m_HeaderPanel IsNot Nothing Then
                If GetType(TabControl).Equals(m_HeaderPanel.GetType) OrElse GetType(XtraTabControl).Equals(m_HeaderPanel.GetType) Then
                    Dim tabPageSelected As Object = Nothing
                    If GetType(TabControl).Equals(m_HeaderPanel.GetType) Then
                        tabPageSelected = CType(m_HeaderPanel, TabControl).SelectedTab
                    ElseIf GetType(XtraTabControl).Equals(m_HeaderPanel.GetType) Then
                        tabPageSelected = CType(m_HeaderPanel, XtraTabControl).SelectedTabPage
                    End If

                    ' Each page is shown before it is validated. On failure the method returns
                    ' with the offending page still shown, so the focused control is visible; the
                    ' originally selected page is restored only when every page passes.
                    For Each p As Object In m_HeaderPanel.TabPages
                        p.Show()
                        If Not ValidatePanel(p) Then
                            bValor = False
                            Return bValor
                        End If
                    Next
                    If tabPageSelected IsNot Nothing Then tabPageSelected.Show()
                ElseIf GetType(FakePanel).Equals(m_HeaderPanel.GetType) OrElse GetType(System.Windows.Forms.Panel).Equals(m_HeaderPanel.GetType) OrElse _
                    GetType(XtraScrollableControl).Equals(m_HeaderPanel.GetType) OrElse GetType(GroupControl).Equals(m_HeaderPanel.GetType) Then
                    If Not ValidatePanel(m_HeaderPanel) Then
                        bValor = False
                        Return bValor
                    End If
                End If
            End If

            ' Paso Final: Validación de la cuadricula de conceptos
            '****************************************************************************************************************************************************
            ' Validación del detalle del documento
            If m_DetailGrid IsNot Nothing AndAlso m_DetailGrid.DataSource IsNot Nothing AndAlso m_DetailGrid.Rows.Count > 0 AndAlso GetType(CLS_EBOOKCAPTURA_DATAGRIDVIEW).Equals(m_DetailGrid.GetType) Then
                ' Detail validation is delegated to the grid and runs only for the exact grid type
                ' with a data source and at least one row.
                If Not m_DetailGrid.dataIsValid Then
                    bValor = False
                    Return bValor
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función dataIsValid: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' An exception fails validation here, as in ValidatePanel.
            bValor = False
        End Try

        Return bValor
    End Function

    ''' <summary>
    ''' Checks each field of one container in order and stops at the first failure, after showing a
    ''' message and focusing the editor. Three checks apply per field: the field's own dataIsValid
    ''' on the trimmed EditValue, uniqueness against other documents, and an optional special
    ''' validation expression.
    ''' </summary>
    Private Function ValidatePanel(ByVal Panel As Object) As Boolean
        Dim bValor As Boolean = True

        Try
            Dim value As String
            Dim msg As String

            ' Only direct children whose base class is CTRL_BASE and that carry a Field are
            ' checked.
            For Each c As Object In Panel.Controls
                If c IsNot Nothing AndAlso GetType(CTRL_BASE).Equals(c.GetType.BaseType) Then
                    ' ************************************************************************************************************************
                    ' En el encabezado hay diferentes tipos de control, y no existe un denominador común, por tanto se hace un Cast:
                    '       CTRL_SEXO
                    '       CTRL_FECHA
                    '       CTRL_NUMERO
                    '       CTRL_CLAVE
                    '       CTRL_TEXTO
                    ' ************************************************************************************************************************
                    Dim cntrl As CTRL_BASE = CType(c, CTRL_BASE)

                    If cntrl.Field IsNot Nothing Then
                        ' ************************************************************************************************************************
                        ' 1) Validación del tipo de dato, Obligatoriedad
                        If cntrl.Editor.EditValue IsNot Nothing Then
                            ' EditValue rather than Text is validated, trimmed, with Nothing
                            ' treated as blank.
                            value = cntrl.Editor.EditValue.ToString.Trim
                        Else : value = ""
                        End If

                        ' A control with a connection string validates through it; otherwise the
                        ' field's own default source is used. The returned text is the error
                        ' message, and blank means valid.
                        If String.IsNullOrEmpty(cntrl.ConnectionString) Then
                            msg = cntrl.Field.dataIsValid(value)
                        Else
                            msg = cntrl.Field.dataIsValid(value, cntrl.ConnectionString)
                        End If

                        ' ************************************************************************************************************************
                        ' Verificar si todos está correcto
                        If msg.Trim <> "" Then
                            MessageBox.Show(msg, "Importante", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            cntrl.Editor.Focus()
                            bValor = False
                            Exit For
                        End If

                        ' ************************************************************************************************************************

                        ' 2) Validación unique para verificar si existe el dato y existe previamente en otro documento limitando la captura.
                        If cntrl.Field.Unique Then
                            ' ************************************************************************************************************************
                            ' (1.1) Captura
                            If NumDocTextBox IsNot Nothing Then
                                ' The lookup receives the current document-number text, the header
                                ' table name and the editor text; a positive result is reported as
                                ' the number of a document already holding the value and fails
                                ' validation. With no document-number box the uniqueness check is
                                ' skipped.
                                Dim intNumDoc As Integer = 0
                                If String.IsNullOrEmpty(cntrl.ConnectionString) Then
                                    intNumDoc = cntrl.Field.LookforDuplicateData(NumDocTextBox.Text, cntrl.Book.HeaderTableName, cntrl.Editor.Text)
                                Else
                                    intNumDoc = cntrl.Field.LookforDuplicateDataExternal(NumDocTextBox.Text, cntrl.Book.HeaderTableName, cntrl.Editor.Text, cntrl.ConnectionString)
                                End If
                                If intNumDoc > 0 Then
                                    MessageBox.Show(String.Format("[{0}] ya existe en el documento {1} y no puede ser duplicado ¿Desea ver la información del documento?", cntrl.Editor.Text, intNumDoc), "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                                    cntrl.Editor.Focus()
                                    bValor = False
                                    Exit For
                                End If
                            End If
                        Else
                            '   Modificación
                        End If

                        ' Validaciones Especiales (OPCIONAL)
                        If cntrl.Field.SpecialValidation.Trim <> "" Then
                            ' The special expression is evaluated by xBook.Validacion_Avanzada_
                            ' with the field's form and control; a False result fails validation.
                            If Not LORVAVEX.MINETRA.xBook.xBook.Validacion_Avanzada_(cntrl.FindForm, c, cntrl.Field.SpecialValidation) Then
                                bValor = False
                                Exit For
                            End If
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(String.Format("ValidatePanel: {0}", ex.Message))
            bValor = False
        End Try

        ' Every failure leaves the loop at once, so an exception can only arise while bValor is
        ' still True. In that case the message is shown and the panel is reported invalid.
        Return bValor
    End Function
#End Region

#Region "GetFieldValue"
    ''' <summary>
    ''' Returns the value of the first header field named FieldName, trimmed and case-insensitive:
    ''' the date picker's Value for FECHA fields and the trimmed editor text for all others. Returns
    ''' Nothing when the name is Nothing, the header is missing, or no field matches. A GroupControl
    ''' header is not searched here.
    ''' </summary>
    Public Function GetFieldValue(ByVal FieldName As String) As Object
        Dim result As Object = Nothing

        Try
            If FieldName IsNot Nothing AndAlso m_HeaderPanel IsNot Nothing Then
                If GetType(FakePanel).Equals(m_HeaderPanel.GetType) OrElse GetType(System.Windows.Forms.Panel).Equals(m_HeaderPanel.GetType) OrElse _
                    GetType(XtraScrollableControl).Equals(m_HeaderPanel.GetType) Then
                    For Each cntrl As Control In m_HeaderPanel.Controls
                        If GetType(CTRL_BASE).Equals(cntrl.GetType.BaseType) Then
                            Dim cntrlBASE As CTRL_BASE = CType(cntrl, CTRL_BASE)
                            If cntrlBASE.Field.FieldName.Trim.ToUpper = FieldName.Trim.ToUpper Then
                                ' 1. Procesar cada control del encabezado
                                ' 2. Utilizar la funcion que devuelve el valor asignado al campo
                                If cntrlBASE.Field.FieldType.Trim.ToUpper = "FECHA" Then
                                    result = CType(cntrl, CTRL_FECHA).dtpField.Value
                                Else : result = cntrlBASE.Editor.Text.Trim
                                End If
                                Return result
                            End If
                        End If
                    Next
                ElseIf GetType(TabControl).Equals(m_HeaderPanel.GetType) OrElse GetType(XtraTabControl).Equals(m_HeaderPanel.GetType) Then
                    For Each tabPage In m_HeaderPanel.TabPages
                        For Each cntrl As Control In tabPage.Controls
                            If GetType(CTRL_BASE).Equals(cntrl.GetType.BaseType) Then
                                Dim cntrlBASE As CTRL_BASE = CType(cntrl, CTRL_BASE)
                                If cntrlBASE.Field.FieldName.Trim.ToUpper = FieldName.Trim.ToUpper Then
                                    ' 1. Procesar cada control del encabezado
                                    ' 2. Utilizar la funcion que devuelve el valor asignado al campo
                                    If cntrlBASE.Field.FieldType.Trim.ToUpper = "FECHA" Then
                                        result = CType(cntrl, CTRL_FECHA).dtpField.Value
                                    Else : result = cntrlBASE.Editor.Text.Trim
                                    End If
                                    Return result
                                End If
                            End If
                        Next
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("CLS_BOOK_DOCUMENT.GetFieldValue: {0}", ex.Message))
        End Try

        Return result
    End Function
#End Region

#Region "GetHeaderControl"
    ''' <summary>
    ''' Finds the first header field control named FieldName with the same matching rules as
    ''' GetFieldValue, returning Nothing when there is none.
    ''' </summary>
    Public Function GetHeaderControl(ByVal FieldName As String) As Control
        Dim result As Control = Nothing

        Try
            If FieldName IsNot Nothing AndAlso m_HeaderPanel IsNot Nothing Then
                If GetType(FakePanel).Equals(m_HeaderPanel.GetType) OrElse GetType(System.Windows.Forms.Panel).Equals(m_HeaderPanel.GetType) OrElse _
                    GetType(XtraScrollableControl).Equals(m_HeaderPanel.GetType) Then
                    For Each cntrl As Control In m_HeaderPanel.Controls
                        If GetType(CTRL_BASE).Equals(cntrl.GetType.BaseType) Then
                            Dim cntrlBASE As CTRL_BASE = CType(cntrl, CTRL_BASE)
                            If cntrlBASE.Field.FieldName.Trim.ToUpper = FieldName.Trim.ToUpper Then
                                result = cntrl
                                Return result
                            End If
                        End If
                    Next
                ElseIf GetType(TabControl).Equals(m_HeaderPanel.GetType) OrElse GetType(XtraTabControl).Equals(m_HeaderPanel.GetType) Then
                    For Each tabPage In m_HeaderPanel.TabPages
                        For Each cntrl As Control In tabPage.Controls
                            If GetType(CTRL_BASE).Equals(cntrl.GetType.BaseType) Then
                                Dim cntrlBASE As CTRL_BASE = CType(cntrl, CTRL_BASE)
                                If cntrlBASE.Field.FieldName.Trim.ToUpper = FieldName.Trim.ToUpper Then
                                    result = cntrl
                                    Return result
                                End If
                            End If
                        Next
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("CLS_BOOK_DOCUMENT.GetHeaderControl: {0}", ex.Message))
        End Try

        Return result
    End Function
#End Region

#Region "GetHeaderFields"
    ''' <summary>
    ''' Collects the Field of each header field control in container and page order, for the
    ''' HeaderFields cache. Returns Nothing only when there is no header panel; a container of
    ''' another type yields an empty collection.
    ''' </summary>
    Private Function GetHeaderFields() As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
        Dim result As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection = Nothing

        Try
            If m_HeaderPanel IsNot Nothing Then
                Dim collection As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection

                If GetType(FakePanel).Equals(m_HeaderPanel.GetType) OrElse GetType(System.Windows.Forms.Panel).Equals(m_HeaderPanel.GetType) OrElse _
                    GetType(XtraScrollableControl).Equals(m_HeaderPanel.GetType) OrElse GetType(GroupControl).Equals(m_HeaderPanel.GetType) Then
                    ' Encabezado
                    For Each cntrl As Control In m_HeaderPanel.Controls
                        If GetType(CTRL_BASE).Equals(cntrl.GetType.BaseType) Then
                            collection.Add(CType(cntrl, CTRL_BASE).Field)
                        End If
                    Next
                ElseIf GetType(TabControl).Equals(m_HeaderPanel.GetType) OrElse GetType(XtraTabControl).Equals(m_HeaderPanel.GetType) Then
                    ' Encabezado
                    For Each tabPage In m_HeaderPanel.TabPages
                        For Each cntrl As Control In tabPage.Controls
                            If GetType(CTRL_BASE).Equals(cntrl.GetType.BaseType) Then
                                collection.Add(CType(cntrl, CTRL_BASE).Field)
                            End If
                        Next
                    Next
                End If

                result = collection
                Return result
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("CLS_BOOK_DOCUMENT.GetHeaderFields: {0}", ex.Message))
        End Try

        Return result
    End Function
#End Region

#Region "GetDetailColumnTotal"
    ''' <summary>
    ''' Sums the column over all grid rows. RowCount includes the new row when the grid offers one,
    ''' and its cells are added like any other. Nothing and DBNull cells are skipped. An unknown
    ''' column or an unbound grid returns 0.
    ''' </summary>
    Public Function GetDetailColumnTotal(ByVal FieldName As String) As Double
        Dim result As Double = 0.0

        Try
            ' An unbound grid, one without columns, or an unknown column name leaves result at 0.
            If m_DetailGrid IsNot Nothing AndAlso m_DetailGrid.DataSource IsNot Nothing AndAlso m_DetailGrid.Columns.Count > 0 Then
                If m_DetailGrid.Columns.Contains(FieldName) Then
                    For i As Integer = 0 To m_DetailGrid.RowCount - 1
                        ' The cell is located through the column's index for each row; the sum is
                        ' late bound, so a cell holding text that is not a number raises an error.
                        If m_DetailGrid(m_DetailGrid.Columns(FieldName).Index, i).Value IsNot Nothing AndAlso Not IsDBNull(m_DetailGrid(m_DetailGrid.Columns(FieldName).Index, i).Value) Then
                            result += m_DetailGrid(m_DetailGrid.Columns(FieldName).Index, i).Value
                        End If
                    Next i
                End If
            End If

            Return result
        Catch ex As Exception
            ' After the message the function ends without a Return, so it yields 0.
            MessageBox.Show(String.Format("GetDetailColumnTotal: {0}", ex.Message))
        End Try
    End Function
#End Region

#Region "FakePanel"
    ''' <summary>
    ''' Holder with a Controls list, so a set of field controls that do not share one container can
    ''' be passed as the header and walked by the same late-bound Controls loops as a Panel.
    ''' </summary>
    Public Class FakePanel
        Public Property Controls As List(Of Control) = New List(Of Control)
    End Class
#End Region

End Class

End Namespace
