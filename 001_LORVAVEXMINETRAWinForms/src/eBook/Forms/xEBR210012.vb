' Edits one report definition and its list of question parameters, then saves the report, or in
' workspace mode saves a workspace whose SQL is built from the answers. Load copies the report's
' settings into the editors and binds the parameter grid to the question list object itself.
' Because of that binding, rows added or deleted in the grid change the same list that Save passes
' on. The edition panel and the grid take turns being active: Enable/DisableContactEditingControl
' switch between them, and Accept or Cancel commits or reverts the panel's bindings. The shared
' flag bEnableEvents is cleared while a guarded handler runs and restored in its Finally, so those
' handlers cannot re-enter one another.
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraReports.UI
Imports System.ComponentModel
Imports DevExpress.XtraEditors

Namespace eBook.Forms
Partial Public Class xEBR210012

    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ObligatorioGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ReadOnlyGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents ActualizarPorChkCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ActualizarPorChkLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents FiltroPadreComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents FiltroPadreLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents AyudaMultipleComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents AyudaMultipleLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' LoadFiltroPadreComboBox reads this column from the focused row to preselect the parent
    ''' filter in the combo.
    ''' </summary>
    Friend WithEvents FiltroPadreGridColumn As DevExpress.XtraGrid.Columns.GridColumn

#Region "Form Parameters"
    ''' <summary>
    ''' Report being edited. If it is still Nothing when the form loads, Load replaces the backing
    ''' field with a new empty report.
    ''' </summary>
    Public Property Reportinfo() As EntityObjects.CLS_ReportInfo
        Get
            Return Me.m_ReportInfo
        End Get
        Set(ByVal value As EntityObjects.CLS_ReportInfo)
            Me.m_ReportInfo = value
        End Set
    End Property

    ''' <summary>
    ''' Question list for the report. The grid is bound to this same list instance, so grid
    ''' additions and deletions change the list that Save persists.
    ''' </summary>
    Public Property ReportQuestionInfo() As List(Of EntityObjects.CLS_ReportQuestionInfo)
        Get
            Return Me.m_ReportQuestioninfo
        End Get
        Set(ByVal value As List(Of EntityObjects.CLS_ReportQuestionInfo))
            Me.m_ReportQuestioninfo = value
        End Set
    End Property

    ''' <summary>
    ''' When True, Save stores a workspace through CLS_WorkSpace with SQL resolved from the answers,
    ''' instead of saving the report definition.
    ''' </summary>
    Public Property IsWorkspace As Boolean

#End Region

#Region "Form Events"

    Private Sub xEBR210012_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' bStart is cleared here and set again in Finally, so the guard only blocks a re-entrant
        ' Load while one is running. Both flags are restored even if loading throws.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False

                FormNameBarStaticItem.Caption = Me.Name
                Cursor = Cursors.WaitCursor
                Try
                    ' Save reuses this business object, so it must exist before any save. Its
                    ' connection string comes from the global system configuration.
                    ReportBal = New BusinessLayer.CLS_ReportBAL() With {.ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString}
                    ' The form opens in grid mode with the parameter edition panel hidden.
                    Me.DisableContactEditingControl()

                    If m_ReportInfo IsNot Nothing Then

                        ReportNameTextEdit.EditValue = m_ReportInfo.Name
                        ReportDescriptionTextEdit.EditValue = m_ReportInfo.Description
                        GenerateXlsCheckEdit.Checked = m_ReportInfo.GenerateXls
                        ActualizarPorChkCheckEdit.EditValue = m_ReportInfo.ActualizarPorChk
                        ' Save writes SQLStatement back from this editor, so it starts with the
                        ' report's statement.
                        SqlStatementMemoEdit.Text = m_ReportInfo.SQLStatement

                        ' The ActualizarPorChk option is shown only for Lista and Estandar
                        ' reports. For other types its layout item keeps its designer visibility.
                        If (m_ReportInfo.ReportType = EntityObjects.CLS_ReportInfo.eReportType.Lista) _
                                OrElse (m_ReportInfo.ReportType = EntityObjects.CLS_ReportInfo.eReportType.Estandar) Then
                            ActualizarPorChkLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        End If
                    Else
                        ' With no report supplied, the form starts from an empty report and an
                        ' empty question list. isNew makes parameter deletion skip the database
                        ' call, since nothing is stored yet.
                        m_ReportInfo = New EntityObjects.CLS_ReportInfo
                        m_ReportQuestioninfo = New List(Of EntityObjects.CLS_ReportQuestionInfo)
                        isNew = True
                    End If

                    ' The list itself is bound, not a copy, so Add's cast of DataSource back to
                    ' the list reaches the same object that Save sends.
                    ParameterGridControl.DataSource = m_ReportQuestioninfo
                    LoadQuestions()
                    LoadEnvionmentVariables()

                Catch ex As Exception
                    ' A load failure is shown as an information message and the form stays open
                    ' with whatever was already filled in.
                    MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    bStart = True
                    bEnableEvents = True
                    SetProgramMessage("")
                    Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

#End Region

#Region "Parameter Controls"

    Private Sub tsbAddParameter_Click(sender As Object, e As EventArgs) Handles tsbAddParameter.Click
        Try
            ' Appends a blank question to the bound list and focuses it as the last row, so the
            ' edition panel edits the new row. bParameterNewRow lets Cancel remove it again.
            Dim Parameter As New EntityObjects.CLS_ReportQuestionInfo
            CType(ParameterGridControl.DataSource, List(Of EntityObjects.CLS_ReportQuestionInfo)).Add(Parameter)
            ParameterGridControl.RefreshDataSource()
            ParameterGridView.MoveLast()

            Me.EnableContactEditingControl()
            bParameterNewRow = True
        Catch ex As Exception
            MessageBox.Show(String.Format("tsbAddParameter_Click: {0}", ex.Message))
        End Try
    End Sub

    Private Sub tsbAcceptParameter_Click(sender As Object, e As EventArgs) Handles tsbAcceptParameter.Click
        Try
            ' If validation fails, nothing is written back and the panel stays open on the
            ' offending editor.
            If Me.ParameterConfigurationIsValid Then

                ' Pushes each editor's value into the focused question through its binding. The
                ' property named must be the bound one: Text for text editors, Tag for the help
                ' id, SelectedIndex for the option combos and EditValue for the parent filter.
                Me.EndControlCurrentEdit(ParameterNameTextEdit, "Text")
                Me.EndControlCurrentEdit(DescriptionTextEdit, "Text")
                Me.EndControlCurrentEdit(FieldTypeComboBoxEdit, "Text")
                Me.EndControlCurrentEdit(CompareOperatorComboBoxEdit, "Text")
                Me.EndControlCurrentEdit(DefaultValueTextEdit, "Text")
                Me.EndControlCurrentEdit(ParameterHelpTextEdit, "Tag")

                Me.EndControlCurrentEdit(EnvironmentVariableComboBoxEdit, "SelectedIndex")
                Me.EndControlCurrentEdit(ObligatorioComboBoxEdit, "SelectedIndex")
                Me.EndControlCurrentEdit(ReadOnlyComboBoxEdit, "SelectedIndex")
                Me.EndControlCurrentEdit(FiltroPadreComboBoxEdit, "EditValue")
                Me.EndControlCurrentEdit(AyudaMultipleComboBoxEdit, "SelectedIndex")

                ' The help lookup table is reloaded on every accept and given to the grid's lookup
                ' editor, with column 0 as the stored value and column 1 as the shown text.
                ' HelpTable is also what Validating searches when it turns typed text into an id.
                Dim balObject As New BusinessLayer.CLS_HELP()
                HelpTable = balObject.GetSimpleHelpTable()
                With Me.HelpRepositoryItemLookUpEdit
                    .DataSource = HelpTable
                    .DisplayMember = HelpTable.Columns(1).ColumnName
                    .ValueMember = HelpTable.Columns(0).ColumnName
                End With

                ' Returns to grid mode. The refresh inside makes the committed values show in the
                ' grid.
                Me.DisableContactEditingControl()
                bParameterNewRow = False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("tsbAcceptParameter_Click: {0}", ex.Message))
        End Try
    End Sub

    Private Sub ParameterHelpTextEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles ParameterHelpTextEdit.ButtonClick
        GetHelp(sender)
    End Sub

    ' HelpTextEdit_DoubleClick handles the double click (guarded by bEnableEvents); joining this one too
    ' opened the help twice.
    Private Sub ParameterHelpTextEdit_DoubleClick(sender As Object, e As EventArgs)
        GetHelp(sender)
    End Sub

    Private Sub tsbDeleteParameter_Click(sender As Object, e As EventArgs) Handles tsbDeleteParameter.Click

        ' Guarded so the delete cannot run again while its confirmation box is open.
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                If Me.ParameterGridControl.DataSource IsNot Nothing Then

                    If ParameterGridView.RowCount > 0 Then
                        If MessageBox.Show("¿Confirma que desea eliminar el parámetro?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                            Dim balReport As New BusinessLayer.CLS_ReportBAL
                            ' The Id of the focused question is read before the row is removed,
                            ' because it is needed for the database delete.
                            Dim questionID As Integer = ParameterGridView.GetFocusedRowCellValue("Id")

                            Try

                                ' For a stored report, the question is deleted in the database
                                ' first. If that call throws, DeleteRow is skipped by the inner
                                ' Catch and the row stays visible.
                                If Not isNew Then
                                    balReport.DeleteQuestions(questionID)
                                End If

                                ParameterGridView.DeleteRow(ParameterGridView.FocusedRowHandle)
                                ParameterGridControl.RefreshDataSource()

                            Catch ex As Exception
                                MessageBox.Show(String.Format("No fue posible borrar la variable debido al siguiente problema: {0}", ex.Message))
                            End Try

                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("tsbDeleteParameter_Click: {0}", ex.Message))
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If

    End Sub

    Private Sub tsbCancelParameter_Click(sender As Object, e As EventArgs) Handles tsbCancelParameter.Click
        Try
            ' Reverts the pending binding edits of the panel's editors to the values held by the
            ' focused question.
            Me.CancelControlCurrentEdit(ParameterNameTextEdit, "Text")
            Me.CancelControlCurrentEdit(DescriptionTextEdit, "Text")
            Me.CancelControlCurrentEdit(FieldTypeComboBoxEdit, "Text")
            Me.CancelControlCurrentEdit(CompareOperatorComboBoxEdit, "Text")
            Me.CancelControlCurrentEdit(DefaultValueTextEdit, "Text")
            Me.CancelControlCurrentEdit(ParameterHelpTextEdit, "Tag")
            Me.CancelControlCurrentEdit(EnvironmentVariableComboBoxEdit, "SelectedIndex")
            Me.CancelControlCurrentEdit(FiltroPadreComboBoxEdit, "EditValue")
            Me.CancelControlCurrentEdit(AyudaMultipleComboBoxEdit, "SelectedIndex")

            ' bParameterNewRow is True only between Add and Accept or Cancel. In that case the
            ' focused row is the blank one Add appended, and it is removed so no empty question is
            ' left in the list.
            If bParameterNewRow Then
                If ParameterGridView.DataSource IsNot Nothing AndAlso ParameterGridView.DataRowCount > 0 Then
                    ParameterGridView.DeleteRow(ParameterGridView.FocusedRowHandle)
                End If
            End If

            bParameterNewRow = False
            DisableContactEditingControl()

        Catch ex As Exception
            MessageBox.Show(String.Format("ServiceIsProcesed: {0}", ex.Message))
        End Try
    End Sub

    Private Sub tsbEditParameter_Click(sender As Object, e As EventArgs) Handles tsbEditParameter.Click
        Try
            ' The panel opens only when there is a focused row to edit; with an empty list the
            ' click does nothing.
            If Me.ParameterGridControl.DataSource IsNot Nothing AndAlso ParameterGridView.DataRowCount > 0 Then
                EnableContactEditingControl()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("tsbEditParameter_Click: {0}", ex.Message))
        End Try
    End Sub

    Private Sub HelpTextEdit_DoubleClick(sender As Object, e As EventArgs) Handles ParameterHelpTextEdit.DoubleClick

        ' Clearing bEnableEvents while help is open stops KeyDown and the other guarded handlers
        ' from opening a second help at the same time.
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                GetHelp(sender)
            Catch ex As Exception
                MessageBox.Show(String.Format("HelpTextEdit_DoubleClick: {0}", ex.Message))
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If

    End Sub

    Private Sub HelpTextEdit_Enter(sender As Object, e As EventArgs) Handles ParameterHelpTextEdit.Enter
        ' The hint is cleared again in Validated when the editor is left.
        SetProgramMessage("<F4> para obtener ayuda")
    End Sub

    Private Sub HelpTextEdit_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ParameterHelpTextEdit.KeyDown
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                If e.KeyCode = Keys.F4 Then
                    GetHelp(sender)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("HelpTextEdit_KeyDown: {0}", ex.Message))
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub HelpTextEdit_Validated(sender As Object, e As EventArgs) Handles ParameterHelpTextEdit.Validated
        SetProgramMessage("")

        ' Tag holds the help id. An empty text resets it to 0, which Validating treats as "not yet
        ' resolved".
        If String.IsNullOrEmpty(ParameterHelpTextEdit.Text) Then
            ParameterHelpTextEdit.Tag = 0
        End If
    End Sub

    Private Sub HelpTextEdit_Validating(sender As Object, e As CancelEventArgs) Handles ParameterHelpTextEdit.Validating
        Try
            ' Runs only when text was typed but no id has been set yet (Tag is 0). Validation is
            ' never cancelled, so focus always leaves the editor.
            If Not String.IsNullOrEmpty(ParameterHelpTextEdit.Text) Then
                If ParameterHelpTextEdit.Tag IsNot Nothing AndAlso ParameterHelpTextEdit.Tag = 0 Then
                    Dim DRs() As DataRow
                    ' Single quotes are doubled for the DataTable filter syntax, so a typed a'b
                    ' becomes the filter description = 'a''b'.
                    DRs = HelpTable.Select(String.Format("description = '{0}'", ParameterHelpTextEdit.Text.Replace("'", "''")), "", DataViewRowState.CurrentRows)

                    ' The first matching row's id becomes the Tag. With no match, or a DBNull id,
                    ' Tag stays 0.
                    If DRs.Length > 0 Then
                        If Not IsDBNull(DRs(0)("id")) Then
                            ParameterHelpTextEdit.Tag = DRs(0)("id")
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("HelpTextEdit_Validating: {0}", ex.Message))
        End Try
    End Sub

#End Region

    Private Sub SaveBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        ' Outer Try restores the message, cursor and event flag. Inner Try reports validation and
        ' save failures and leaves the form open.
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                SetProgramMessage("Guardando la configuración del reporte...")

                Try
                    If ReportConfigurationIsValid() Then
                        With Me.m_ReportInfo
                            .Name = StringClean(ReportNameTextEdit.EditValue)
                            .Description = ReportDescriptionTextEdit.EditValue
                            .GenerateXls = GenerateXlsCheckEdit.Checked
                            .SQLStatement = SqlStatementMemoEdit.Text
                            ' These three flags are fixed on every save from this form, whatever
                            ' the report held before.
                            .ReporteX = True
                            .IsActive = True
                            .IsBasic = False
                            .ActualizarPorChk = ActualizarPorChkCheckEdit.EditValue


                            If Not IsWorkspace Then


                                ' Report and question list are saved together in one call.
                                Me.ReportBal.Save(m_ReportInfo, m_ReportQuestioninfo)
                                MessageBox.Show("Reporte actualizado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)

                            Else

                                Dim bService As Boolean

                                ' The answers are gathered from this form for the current
                                ' questions and substituted into the SQL text from the editor.
                                ' That resolved statement is stored with the workspace.
                                Dim htAnswer As Hashtable = CLS_Report.LoadReportAnswers(Me, Me.ReportQuestionInfo, New ArrayList, bService)
                                Dim sql As String = Me.ReportBal.GetReportSQLStatement(SqlStatementMemoEdit.Text, htAnswer)

                                Dim balWorkspace As New BusinessLayer.CLS_WorkSpace
                                Dim Rows As Integer = balWorkspace.Save(Me.Reportinfo, Me.ReportQuestionInfo, sql)

                                ' The success message appears only when rows were written, but the
                                ' form still closes with OK either way.
                                If Rows > 0 Then
                                    MessageBox.Show("Worspace guardado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)

                                End If
                            End If

                            ' Reached only after a save call that did not throw, so an OK result
                            ' means the save call completed.
                            Me.DialogResult = DialogResult.OK
                            Me.Close()

                        End With
                    End If
                Catch exp As Exception
                    MessageBox.Show(exp.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Try

            Catch ex As Exception
                MessageBox.Show(String.Format("SaveBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

#Region "Methods"

    Private Sub EnableContactEditingControl()
        ' The parent-filter choices are rebuilt before the panel opens, using the name in the
        ' panel editor at that moment.
        Me.LoadFiltroPadreComboBox()
        Me.ParameterEditionPanelControl.Enabled = True
        Me.ParameterEditionPanelControl.Visible = True
        ' Disabling the grid and toolstrip keeps the focused row fixed while its bindings are
        ' being edited.
        Me.ParameterGridControl.Enabled = False
        Me.ParameterPrincipalControlToolStrip.Enabled = False
        ParameterHelpTextEdit.Text = GetHelpDescription()
        Me.ParameterNameTextEdit.Focus()
    End Sub

    Private Sub LoadFiltroPadreComboBox()
        If Me.ReportQuestionInfo IsNot Nothing Then
            FiltroPadreComboBoxEdit.Properties.Items.Clear()
            For Each Pregunta As EntityObjects.CLS_ReportQuestionInfo In Me.ReportQuestionInfo
                ' Offers every non-empty FilterName except the one equal to the name being edited
                ' (compared ignoring case), with no duplicates. Example: names A, B, a and empty,
                ' while editing A, gives only B.
                If String.Compare(Pregunta.FilterName, ParameterNameTextEdit.Text, True) <> 0 AndAlso Not FiltroPadreComboBoxEdit.Properties.Items.Contains(Pregunta.FilterName) AndAlso Not String.IsNullOrEmpty(Pregunta.FilterName) Then
                    FiltroPadreComboBoxEdit.Properties.Items.Add(Pregunta.FilterName)
                End If
            Next
            ' Preselects the focused row's current parent filter, using the grid's display text
            ' for that column.
            FiltroPadreComboBoxEdit.EditValue = ParameterGridView.GetFocusedRowCellDisplayText(FiltroPadreGridColumn)
        End If
    End Sub

    Private Function ParameterConfigurationIsValid() As Boolean
        Try
            ' Checks run in a fixed order and stop at the first empty editor, which gets the
            ' focus. An exception shows its message and the function falls through to the default
            ' False.
            If String.IsNullOrEmpty(ParameterNameTextEdit.Text) Then
                MessageBox.Show("Debe indicar el nombre del parámetro.")
                ParameterNameTextEdit.Focus()
                Return False
            End If

            If String.IsNullOrEmpty(DescriptionTextEdit.Text) Then
                MessageBox.Show("Debe indicar la descripción del parámetro.")
                DescriptionTextEdit.Focus()
                Return False
            End If

            If String.IsNullOrEmpty(FieldTypeComboBoxEdit.Text) Then
                MessageBox.Show("Debe indicar el tipo de campo del parámetro.")
                FieldTypeComboBoxEdit.Focus()
                Return False
            End If

            If String.IsNullOrEmpty(CompareOperatorComboBoxEdit.Text) Then
                MessageBox.Show("Debe indicar el operador para comparar la respuesta del parámetro.")
                CompareOperatorComboBoxEdit.Focus()
                Return False
            End If

            If String.IsNullOrEmpty(ObligatorioComboBoxEdit.Text) Then
                ObligatorioComboBoxEdit.Focus()
                MessageBox.Show("Debe seleccionar una opcion, es una pregunta obligatoria?")
                Return False
            End If

            If String.IsNullOrEmpty(ReadOnlyComboBoxEdit.Text) Then
                ReadOnlyComboBoxEdit.Focus()
                MessageBox.Show("debe seleccionar una opcion, Es una pregunta de solo lectura?")
                Return False
            End If

            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("ParameterConfigurationIsValid: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Unbound controls are skipped. For a bound property, the control's value is written to the
    ''' current list item (as .NET's EndCurrentEdit does and Mono's does not), then its edit is ended.
    ''' </summary>
    Private Sub EndControlCurrentEdit(ByVal Sender As Control, ByVal PropertyName As String)
        Try
            If Sender.DataBindings.Count > 0 Then
                If Sender.DataBindings.Item(PropertyName).BindingManagerBase IsNot Nothing Then
                    Sender.DataBindings.Item(PropertyName).WriteValue()
                    Sender.DataBindings.Item(PropertyName).BindingManagerBase.EndCurrentEdit()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("EndControlCurrentEdit: {0}", ex.Message))
        End Try
    End Sub

    Private Sub DisableContactEditingControl()
        ' Mirror of EnableContactEditingControl: hides the panel and returns control to the grid.
        Me.ParameterEditionPanelControl.Enabled = False
        Me.ParameterEditionPanelControl.Visible = False
        Me.ParameterGridControl.Enabled = True
        Me.ParameterPrincipalControlToolStrip.Enabled = True
        Me.ParameterGridControl.RefreshDataSource()
    End Sub

#End Region

End Class
End Namespace
