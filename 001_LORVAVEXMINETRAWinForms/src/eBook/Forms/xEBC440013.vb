' Lists the saved filters of one template in a grid and lets the user add, edit, delete, preview,
' export and pick one of them. On its first activation the form loads the filters for the template
' given through Template, so Template, AllowVariableFilters and UseBrackets must be set before it
' is shown. Adding and editing both open the filter builder dialog (xEBC410011) with the
' template's fields, then the naming dialog (xEBC450012), then save the filter and reload the
' grid. Every handler that opens a dialog or saves clears the shared bEnableEvents flag while it
' runs and sets it back in Finally, which blocks nested clicks. The caller reads SelectedFilter
' after the Select button closes the form with OK.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraScheduler
Imports DEV = LORVAVEX.MINETRA.WinForms.Common.Classes
Namespace eBook.Forms
Public Class xEBC440013
#Region "Private Vars"
    ''' <summary>
    ''' Template id used both to load the grid and to build new filters; zero or less means no
    ''' template was given, and the add handler then asks the user to choose one.
    ''' </summary>
    Private m_Template As Short
    Private m_AllowVariableFilters As Boolean
    ''' <summary>
    ''' Starts True, so filter builders get brackets unless the caller turns them off.
    ''' </summary>
    Private m_UseBrackets As Boolean = True
#End Region
#Region "Public Methods"
    ''' <summary>
    ''' Shows or hides the ribbon page with the tool configuration; it only changes the control, so
    ''' it can be set at any time.
    ''' </summary>
    Public WriteOnly Property ShowToolConfiguration() As Boolean
        Set(ByVal value As Boolean)
            GeneralRibbonPage.Visible = value
        End Set
    End Property
    Public WriteOnly Property ShowSelectionPanel() As Boolean
        Set(ByVal value As Boolean)
            SelectionPanelControl.Visible = value
        End Set
    End Property
    ''' <summary>
    ''' Write-only and read by GetObjects during the first activation, so setting it afterwards does
    ''' not reload the grid.
    ''' </summary>
    Public WriteOnly Property Template() As Short
        Set(ByVal value As Short)
            m_Template = value
        End Set
    End Property
    ''' <summary>
    ''' Passed on to the filter builder dialog, and in editing also decides whether each rebuilt
    ''' filter row shows its ask check box.
    ''' </summary>
    Public Property AllowVariableFilters() As Boolean
        Get
            Return m_AllowVariableFilters
        End Get
        Set(ByVal value As Boolean)
            m_AllowVariableFilters = value
        End Set
    End Property
    ''' <summary>
    ''' Gives Nothing when the grid has no data source or no row has focus; otherwise the focused
    ''' row cast to the filter type, so the grid must stay bound to CLS_TemplateFilters objects.
    ''' </summary>
    Public ReadOnly Property SelectedFilter() As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters
        Get
            If FiltersGridControl.DataSource IsNot Nothing Then
                If FiltersGridView.GetFocusedRow IsNot Nothing Then
                    Return DirectCast(FiltersGridView.GetFocusedRow, CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters)
                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
        End Get
    End Property
    Public Property UseBrackets() As Boolean
        Get
            Return m_UseBrackets
        End Get
        Set(ByVal value As Boolean)
            m_UseBrackets = value
        End Set
    End Property

#End Region
#Region "Private Methods"
    ''' <summary>
    ''' Activated fires each time the form regains focus; bStart limits loading to the first time,
    ''' and bEnableEvents keeps the load from running inside another handler.
    ''' </summary>
    Private Sub EC440013_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                FormNameBarStaticItem.Caption = Name
                FiltersGridView.ShowFindPanel()
                Try
                    Call GetObjects()
                Catch ex As Exception
                    MessageBox.Show(String.Format("EC440012_Activated: {0}", ex.Message))
                Finally
                    ' Clears the status text that GetObjects sets while loading, even when loading
                    ' fails.
                    Call SetProgramMessage("")
                    bEnableEvents = True
                    Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub
    Private Sub CancelSimpleButton_Click(sender As Object, e As System.EventArgs) Handles CancelSimpleButton.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Creates a filter in three steps: build conditions, name the resulting filter text, save, and
    ''' then reload the grid so the new row appears.
    ''' </summary>
    Private Sub AddFilterBarButtonItem_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddFilterBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                Dim i_Template As Short = 0
                'Identificar el id del template del filtro
                If m_Template <= 0 Then
                    i_Template = LORVAVEX.MINETRA.WinForms.eBOOK.CLS_BasicHelps.TemplateHelp()
                Else
                    i_Template = m_Template
                End If
                If i_Template > 0 Then
                    'de la plantilla traer los campos disponibles
                    Using xForm As xEBC410011 = New xEBC410011
                        With xForm
                            .AllowVariableFilters = m_AllowVariableFilters
                            ' Fixed fields of type "E" are joined with the template's own fields
                            ' and sorted by tab index, so the builder offers both kinds in one
                            ' ordered list.
                            .Fields = CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.SortFieldsByTabIndex((New CoreFoundation.eBOOK.BusinessLayer.CLS_Book).GetFixedFields("E") + CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.getTemplateFields_SimpleHelp(i_Template, "E"))
                            .UseBrackets = UseBrackets
                            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                                Dim s_Filter As String = .FilterString.Trim
                                ' An empty or blank filter string after Trim means the builder
                                ' produced no conditions, and the user is told the filter could
                                ' not be generated.
                                If Not String.IsNullOrEmpty(s_Filter) Then
                                    Using xForm1 As xEBC450012 = New xEBC450012
                                        With xForm1
                                            .FilterTextEdit.Text = s_Filter.Trim
                                            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                                                Dim s_FilterName As String = .FilterNameTextEdit.Text.Trim
                                                Dim o_Filters As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters
                                                With o_Filters
                                                    .FilterDescription = s_FilterName.Trim
                                                    .FilterSelection = xForm1.FilterTextEdit.Text.Trim
                                                    ' True when the user changed the generated text in
                                                    ' the naming dialog; the comparison ignores case and
                                                    ' outer spaces, so "A = 1" against "a = 1 " gives
                                                    ' False.
                                                    .ModifiedQuery = IIf(s_Filter.Trim.ToUpper <> xForm1.FilterTextEdit.Text.Trim.ToUpper, True, False)
                                                    .TemplateId = i_Template
                                                    ' The structured conditions come from the builder
                                                    ' dialog, which is still open in its Using block, so
                                                    ' they are read before that dialog is disposed.
                                                    .FilterCollection = xForm.BuildFiltersXtraUserControl1.ConvertFiltersToLogic
                                                    Try
                                                        ' A result of zero or more counts as success; a
                                                        ' negative result leaves the grid as it was and
                                                        ' shows no message.
                                                        If .Save >= 0 Then
                                                            Call GetObjects()
                                                            MessageBox.Show("Filtro guardado correctamente.")
                                                        End If
                                                    Catch ex As Exception
                                                        MessageBox.Show(ex.Message)
                                                    End Try
                                                End With
                                            End If
                                        End With
                                    End Using
                                Else
                                    MessageBox.Show("No fue posible generar el filtro.")
                                End If
                            End If
                        End With
                    End Using
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("AddFilterBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Call SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Deletes the focused filter after a Yes/No question, by saving it with its id negated.
    ''' </summary>
    Private Sub DeleteFilterBarButtonItem_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteFilterBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                If FiltersGridView.GetFocusedRow IsNot Nothing Then
                    Dim o_Filter As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters = DirectCast(FiltersGridView.GetFocusedRow, CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters)
                    If MessageBox.Show(String.Format("¿Desea eliminar el filtro [{0}]?", o_Filter.FilterDescription), "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        With o_Filter
                            ' The negated id is what sets this Save apart from the one in the add
                            ' and edit handlers; an id of 7 is sent as -7.
                            .FilterId *= -1
                            Try
                                If .Save >= 0 Then
                                    Call GetObjects()
                                    MessageBox.Show("Registro borrado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Else
                                    ' On a negative result the sign is turned back, so -7 returns
                                    ' to 7 and the row in the grid keeps its real id.
                                    .FilterId *= -1
                                End If
                            Catch ex As Exception
                                ' An exception also restores the sign before the message, leaving
                                ' the object as it was before the attempt.
                                .FilterId *= -1
                                MessageBox.Show(ex.Message)
                            End Try
                        End With
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("DeleteFilterBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Call SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Reopens the builder with the saved conditions of the focused filter rebuilt as rows, then
    ''' saves the changed conditions on the same object.
    ''' </summary>
    Private Sub EditFilterBarButtonItem_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditFilterBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                If FiltersGridView.GetFocusedRow IsNot Nothing Then
                    Dim o_Object As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters = DirectCast(FiltersGridView.GetFocusedRow, CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters)
                    If o_Object IsNot Nothing Then
                        Using xForm As xEBC410011 = New xEBC410011
                            With xForm
                                .AllowVariableFilters = m_AllowVariableFilters
                                ' Uses the filter's own TemplateId, not m_Template, so the field
                                ' list matches the template the filter was made for.
                                .Fields = CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.SortFieldsByTabIndex((New CoreFoundation.eBOOK.BusinessLayer.CLS_Book).GetFixedFields("E") + CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.getTemplateFields_SimpleHelp(o_Object.TemplateId, "E"))
                                .UseBrackets = UseBrackets
                                If o_Object.FilterCollection IsNot Nothing AndAlso o_Object.FilterCollection.Count > 0 Then
                                    ' Shared across the loop, so a condition without a numeric
                                    ' suffix takes the previous value plus one.
                                    Dim i_FilterValue As Integer = 0
                                    For Each o_Filter As CoreFoundation.eBook.BusinessLayer.CLS_TemplateFilters_Detail In o_Object.FilterCollection
                                        If o_Filter IsNot Nothing Then
                                            ' Mid from the sixth character takes the suffix of the
                                            ' variable name; a name of five characters or fewer
                                            ' gives an empty string and leaves the counter
                                            ' unchanged. Suffixes "3" then none give ids 3 and 4.
                                            If Not String.IsNullOrEmpty(Mid(o_Filter.VariableName, 6)) Then
                                                If IsNumeric(Mid(o_Filter.VariableName, 6)) Then
                                                    i_FilterValue = CInt(Mid(o_Filter.VariableName, 6))
                                                End If
                                            End If
                                            ' Each saved condition becomes a new builder row that
                                            ' carries the saved field, operator, join, ask and
                                            ' required settings.
                                            Dim o_FilterContainer As New LORVAVEX.MINETRA.WinForms.eBook.Controls.BuildFilterXtraUserControl
                                            With o_FilterContainer
                                                .FieldName = o_Filter.FieldName
                                                .FieldDescription = o_Filter.FieldDescription
                                                .SectionType = o_Filter.SectionType
                                                .FieldType = o_Filter.FieldBookType.Trim.ToUpper
                                                .FilterName = o_Filter.VariableName
                                                .FilterId = i_FilterValue
                                                .FilterUnionComboBoxEdit.Text = o_Filter.Concatena.Trim.ToUpper
                                                .AskFilterCheckEdit.Checked = o_Filter.Ask
                                                .ObligatorioCheckEdit.Checked = o_Filter.Obligatorio
                                                .FieldNameTextEdit.Text = o_Filter.FieldName
                                                .EnvironmentVariablesComboBoxEdit.EditValue = o_Filter.EnvironmentVariable
                                                .OperatorLookUpEdit.EditValue = o_Filter.Operator
                                                ' A date editor is used only for "FECHA" fields
                                                ' whose default value parses as a date; any other
                                                ' case, including an unparseable date, goes to the
                                                ' text box.
                                                If o_Filter.FieldBookType.Trim.ToUpper = "FECHA" AndAlso IsDate(o_Filter.DefValue) Then
                                                    .FilterValueDateEdit.EditValue = o_Filter.DefValue
                                                Else
                                                    .FilterValueTextEdit.Text = o_Filter.DefValue.Trim
                                                End If
                                                .FieldHelpId = o_Filter.FieldHelpId
                                                .DisplayAskCheckEdit = m_AllowVariableFilters
                                                .ShowRemoveControlButton = True
                                                ' The row adds itself into the builder dialog's
                                                ' scroll container; ArrangeFilters after the loop
                                                ' lays out all added rows at once.
                                                .AddControl(xForm.BuildFiltersXtraUserControl1.FilterContainerXtraScrollableControl)
                                                i_FilterValue += 1
                                            End With
                                        End If
                                    Next
                                    xForm.BuildFiltersXtraUserControl1.ArrangeFilters()
                                End If
                                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                                    Dim s_Filter As String = .FilterString.Trim
                                    If Not String.IsNullOrEmpty(s_Filter) Then
                                        Using xForm1 As xEBC450012 = New xEBC450012
                                            With xForm1
                                                .FilterTextEdit.Text = s_Filter.Trim
                                                ' The filter text and name are read-only here, so
                                                ' the naming dialog only confirms; ModifiedQuery
                                                ' below therefore normally comes out False.
                                                .FilterTextEdit.Properties.ReadOnly = True
                                                .FilterNameTextEdit.Text = o_Object.FilterDescription
                                                .FilterNameTextEdit.Properties.ReadOnly = True
                                                If .ShowDialog = Windows.Forms.DialogResult.OK Then        'Modificar el filtro
                                                    With o_Object
                                                        .FilterDescription = xForm1.FilterNameTextEdit.Text.Trim
                                                        .FilterSelection = xForm1.FilterTextEdit.Text.Trim
                                                        .ModifiedQuery = IIf(s_Filter.Trim.ToUpper <> xForm1.FilterTextEdit.Text.Trim.ToUpper, True, False)
                                                        ' The conditions are replaced with whatever the
                                                        ' builder holds when it closed, including rows the
                                                        ' user removed or added.
                                                        .FilterCollection = xForm.BuildFiltersXtraUserControl1.ConvertFiltersToLogic
                                                        Try
                                                            ' As in the add handler, zero or more is success and
                                                            ' triggers a reload, so the edited values show in
                                                            ' the grid.
                                                            If .Save >= 0 Then
                                                                Call GetObjects()
                                                                MessageBox.Show("Filtro guardado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                                            End If
                                                        Catch ex As Exception
                                                            MessageBox.Show(ex.Message)
                                                        End Try
                                                    End With
                                                End If
                                            End With
                                        End Using
                                    Else
                                        MessageBox.Show("No fue posible generar el filtro.")
                                    End If
                                End If
                            End With
                        End Using
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("EditFilterBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Call SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Closing with OK tells the caller to read SelectedFilter; the Cancel button closes without
    ''' setting DialogResult.
    ''' </summary>
    Private Sub SelectSimpleButton_Click(sender As Object, e As System.EventArgs) Handles SelectSimpleButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    ''' <summary>
    ''' Routes through the edit button, so the same bEnableEvents guard and focused-row check apply
    ''' to a double click.
    ''' </summary>
    Private Sub FiltersGridControl_DoubleClick(sender As Object, e As System.EventArgs) Handles FiltersGridControl.DoubleClick
        EditFilterBarButtonItem.PerformClick()
    End Sub
    ''' <summary>
    ''' Unlike the other guarded handlers it does not switch to the wait cursor, but it still blocks
    ''' other handlers while the preview is open.
    ''' </summary>
    Private Sub PreviewBarButtonItem_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles PreviewBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Call SetProgramMessage("Generando Vista Previa")
                FiltersGridView.ShowPrintPreview()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Atención", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                Call SetProgramMessage("")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Reopens the grid's find panel, which the first activation also shows.
    ''' </summary>
    Private Sub SearchBarButtonItem_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        FiltersGridView.ShowFindPanel()
    End Sub
    Private Sub Export2ExcelBarButtonItem_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Export2ExcelBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                Call SetProgramMessage("Exportando a Excel. Espere un momento por favor...")
                ' Exports the grid as it is bound at that moment, so a failed load exports an
                ' empty or stale grid.
                DEV.CLS_Excel.ExportAndOpenExcelFile(FiltersGridControl)
            Catch ex As Exception
                MessageBox.Show(String.Format("ExportExcelBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Call SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Called on first activation and after each successful save or delete; it catches its own
    ''' errors, so callers' Catch blocks never see a load failure.
    ''' </summary>
    Private Sub GetObjects()
        Try
            Call SetProgramMessage("Cargando los filtros existentes...")
            ' A blank filter object with only TemplateId set serves as the search criteria for
            ' FindBy.
            Dim o_TemplateFilter As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters
            o_TemplateFilter.TemplateId = m_Template
            FiltersGridControl.DataSource = CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters.FindBy(o_TemplateFilter)
            ' Column widths are refitted after each rebind so new or longer descriptions stay
            ' readable.
            FiltersGridView.BestFitColumns()
        Catch ex As Exception
            MessageBox.Show("EC440013.GetObjects: " & ex.Message)
        End Try
    End Sub
#End Region
End Class
End Namespace
