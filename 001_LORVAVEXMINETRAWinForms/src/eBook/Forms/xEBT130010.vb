' Edits one SQL trigger definition and a list of program parameters in a ribbon form. On load, the
' trigger passed through TriggersSQLInfo fills the name, description, book, script and the three
' event check boxes; when no trigger was passed, a fresh entity is created and isNew is set. The
' parameter list is bound as the grid's data source. Parameters are edited in a side panel: add or
' edit opens the panel and locks the grid, accept commits the bound controls, and cancel rolls
' them back and removes a row that was just added. Save copies the controls into the trigger
' entity, stores it, reloads it by the returned id and applies the trigger to the database before
' closing, while the inherited flags bStart and bEnableEvents are cleared during handler work and
' restored in Finally.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
Partial Public Class xEBT130010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    Friend WithEvents ObligatorioGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ReadOnlyGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents ParameterTypeComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ParameterTypeGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    ''' <summary>
    ''' The three check boxes map to IsTriggerInserted, IsTriggerUpdated and IsTriggerDeleted, which
    ''' the entity stores as the numbers 1 or 0 rather than as Boolean values.
    ''' </summary>
    Friend WithEvents TriggerDeletedCheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents TriggerUpdatedCheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents TriggerInsertedCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents BookTriggerButtonEdit1 As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem

#Region "Propiedades"

    ''' <summary>
    ''' The trigger being edited. When it is Nothing at load, the form starts a new trigger with an
    ''' empty entity, which Save then fills from the controls.
    ''' </summary>
    Private m_TriggersSQLInfo As CLS_TriggersSQL_Info
    ''' <summary>
    ''' Backs the parameter grid, whose DataSource is this same list. The add button casts
    ''' DataSource back to List(Of CLS_ProgramParametersInfo), so binding any other type would make
    ''' that cast throw.
    ''' </summary>
    Private m_ProgramParametersInfo As List(Of CLS_ProgramParametersInfo)

    ''' <summary>
    ''' Set by the caller before the form loads to edit an existing trigger; after a successful save
    ''' it holds the entity reloaded from storage.
    ''' </summary>
    Public Property TriggersSQLInfo() As CLS_TriggersSQL_Info
        Get
            Return m_TriggersSQLInfo
        End Get
        Set(ByVal value As CLS_TriggersSQL_Info)
            m_TriggersSQLInfo = value
        End Set
    End Property

    Public Property ProgramParametersInfo() As List(Of CLS_ProgramParametersInfo)
        Get
            Return m_ProgramParametersInfo
        End Get
        Set(ByVal value As List(Of CLS_ProgramParametersInfo))
            m_ProgramParametersInfo = value
        End Set
    End Property

#End Region

#Region "Programador"

    Private Sub xEBT130010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Both flags must be set for the load to run. They are cleared during the load so handlers
        ' guarded by bEnableEvents ignore the control changes made here, and the Finally block
        ' sets both back to True even if loading throws.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                FormNameBarStaticItem.Caption = "xEBT130010trigg"
                Me.Cursor = Cursors.WaitCursor
                Try
                    DisableContactEditingControl()

                    If Not m_TriggersSQLInfo Is Nothing Then
                        TriggerNameTextEdit.EditValue = m_TriggersSQLInfo.Name
                        TriggerDescriptionTextEdit.EditValue = m_TriggersSQLInfo.Description
                        BookTriggerButtonEdit1.Text = m_TriggersSQLInfo.BookNameTrigger
                        SqlStatementMemoEdit.Text = m_TriggersSQLInfo.TriggerScript

                        ' Only the value 1 checks a box; any other value leaves the box as it is,
                        ' so 0 and unexpected values are treated alike.
                        If m_TriggersSQLInfo.IsTriggerInserted = 1 Then
                            TriggerInsertedCheckBox1.Checked = True
                        End If

                        If m_TriggersSQLInfo.IsTriggerUpdated = 1 Then
                            TriggerUpdatedCheckBox2.Checked = True
                        End If

                        If m_TriggersSQLInfo.IsTriggerDeleted = 1 Then
                            TriggerDeletedCheckBox3.Checked = True
                        End If
                    Else
                        ' Without an incoming trigger the parameter list is replaced too, so a
                        ' list assigned through ProgramParametersInfo is dropped for new triggers.
                        ' isNew later keeps parameter deletes from reaching the database.
                        m_TriggersSQLInfo = New CLS_TriggersSQL_Info()
                        m_ProgramParametersInfo = New List(Of CLS_ProgramParametersInfo)
                        isNew = True
                    End If

                    ' An existing trigger can arrive without a parameter list; an empty list keeps
                    ' the grid bound to a List, so adding parameters still works.
                    If m_ProgramParametersInfo Is Nothing Then
                        m_ProgramParametersInfo = New List(Of CLS_ProgramParametersInfo)
                    End If

                    ParameterGridControl.DataSource = m_ProgramParametersInfo
                    LoadParameters()
                    LoadEnvionmentVariables()

                Catch ex As Exception
                    ' A load failure is shown to the user, and the form stays open with whatever
                    ' was filled before the error.
                    MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    bStart = True
                    bEnableEvents = True
                    SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' The book of the trigger is picked from the book help, with the button, a double-click or F4.
    ''' </summary>
    Private Sub BookTriggerButtonEdit1_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles BookTriggerButtonEdit1.ButtonClick
        CLS_BasicHelps.BookHelp(sender)
    End Sub

    Private Sub BookTriggerButtonEdit1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BookTriggerButtonEdit1.DoubleClick
        CLS_BasicHelps.BookHelp(sender)
    End Sub

    Private Sub BookTriggerButtonEdit1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles BookTriggerButtonEdit1.Enter
        SetProgramMessage("<F4> Ayuda de books")
    End Sub

    Private Sub BookTriggerButtonEdit1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BookTriggerButtonEdit1.KeyDown
        If e.KeyCode = Keys.F4 Then CLS_BasicHelps.BookHelp(sender)
    End Sub

    Private Sub BookTriggerButtonEdit1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BookTriggerButtonEdit1.Leave
        SetProgramMessage("")
    End Sub

    Private Sub SaveBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        ' The flag blocks a second save from a repeated click while this one runs. Validation
        ' comes first, so an invalid form leaves m_TriggersSQLInfo unchanged.
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                SetProgramMessage("Guardando la configuración del procedimiento...")
                If ProcedureConfigurationIsValid() Then
                    Dim objTriggers As CLS_TriggersSQL_BAL = New CLS_TriggersSQL_BAL()
                    Dim objParameter As CLS_ProgramParametersBAL = New CLS_ProgramParametersBAL()

                    With m_TriggersSQLInfo
                        ' Code is derived from the cleaned name: if StringClean returns Audit,
                        ' Name is Audit and Code becomes Trigger_Audit. Description, script and
                        ' book are taken as typed.
                        .Name = String.Format("{0}", StringClean(TriggerNameTextEdit.Text))
                        .Description = TriggerDescriptionTextEdit.Text
                        .Code = String.Format("Trigger_{0}", .Name)
                        .TriggerScript = SqlStatementMemoEdit.Text
                        .BookNameTrigger = BookTriggerButtonEdit1.Text
                        ' Each check box becomes 1 when checked and 0 otherwise, the same encoding
                        ' the load reads back.
                        .IsTriggerInserted = IIf(TriggerInsertedCheckBox1.Checked = True, 1, 0)
                        .IsTriggerUpdated = IIf(TriggerUpdatedCheckBox2.Checked = True, 1, 0)
                        .IsTriggerDeleted = IIf(TriggerDeletedCheckBox3.Checked = True, 1, 0)
                    End With

                    ' A positive result is used as the stored record's id. Zero or less shows no
                    ' message and leaves the form open.
                    Dim intResult As Integer = objTriggers.Save(m_TriggersSQLInfo)

                    If intResult > 0 Then
                        ' The entity is reloaded by that id before UpdateSQLBDD_Trigger, so the
                        ' database trigger is built from the reloaded entity rather than from the
                        ' in-memory copy.
                        m_TriggersSQLInfo = objTriggers.GetEntityObjects(intResult)
                        objTriggers.UpdateSQLBDD_Trigger(m_TriggersSQLInfo)

                        If intResult > 0 Then
                            MessageBox.Show("Configuración guardada correctamente", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ' The form closes only here, after both the save and the trigger
                            ' update return without throwing. An exception from either lands in
                            ' the Catch below and keeps the form open.
                            Me.Close()
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

#End Region

#Region "Eventos de control de eventos de control"

    Private Sub tsbAddParameter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAddParameter.Click
        Try
            ' The new parameter starts empty and is appended to the very list bound to the grid;
            ' the grid is then refreshed to show it.
            Dim ParameterInfo As CLS_ProgramParametersInfo = New CLS_ProgramParametersInfo()

            CType(ParameterGridControl.DataSource, List(Of CLS_ProgramParametersInfo)).Add(ParameterInfo)
            ParameterGridControl.RefreshDataSource()
            ' The appended item is the last row, so moving there focuses it before the editing
            ' panel opens. bParameterNewRow tells cancel to remove this row again.
            ParameterGridView.MoveLast()
            EnableContactEditingControl()

            bParameterNewRow = True
        Catch ex As Exception
            MessageBox.Show(String.Format("tsbAddParameter_Click: {0}", ex.Message))
        End Try
    End Sub

    Private Sub tsbAcceptParameter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAcceptParameter.Click
        Try
            ' Nothing is committed unless every required field is filled. Edits are then ended
            ' through EndControlCurrentEdit, by Text for the text fields and most combo boxes and
            ' by SelectedIndex for the environment variable, mandatory and read-only combo boxes.
            If ParameterConfigurationIsValid() Then
                EndControlCurrentEdit(ParameterNameTextEdit, "Text")
                EndControlCurrentEdit(DescriptionTextEdit, "Text")
                EndControlCurrentEdit(FieldTypeComboBoxEdit, "Text")
                EndControlCurrentEdit(CompareOperatorComboBoxEdit, "Text")
                EndControlCurrentEdit(DefaultValueTextEdit, "Text")
                EndControlCurrentEdit(ParameterTypeComboBoxEdit, "Text")
                EndControlCurrentEdit(EnvironmentVariableComboBoxEdit, "SelectedIndex")
                EndControlCurrentEdit(ObligatorioComboBoxEdit, "SelectedIndex")
                EndControlCurrentEdit(ReadOnlyComboBoxEdit, "SelectedIndex")

                Dim objHelp As CLS_HELP = New CLS_HELP()
                ' The help table is fetched again after each accept and rebound to the grid's
                ' lookup, with column 0 as the value and column 1 as the shown text, so it needs
                ' at least two columns. The help field's Validating handler searches this same
                ' table.
                HelpTable = objHelp.GetSimpleHelpTable()

                With Me.HelpRepositoryItemLookUpEdit
                    .DataSource = HelpTable
                    .DisplayMember = HelpTable.Columns(1).ColumnName
                    .ValueMember = HelpTable.Columns(0).ColumnName
                End With

                DisableContactEditingControl()
                ' Clearing the flag means a later cancel no longer deletes the accepted row.
                bParameterNewRow = False
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("tsbAcceptParameter_Click: {0}", ex.Message))
        End Try
    End Sub

    Private Sub ParameterHelpTextEdit_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ParameterHelpTextEdit.ButtonClick
        GetHelp(sender)
    End Sub

    ' HelpTextEdit_DoubleClick handles the double click (guarded by bEnableEvents); joining this one too
    ' opened the help twice.
    Private Sub ParameterHelpTextEdit_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        GetHelp(sender)
    End Sub

    Private Sub tsbDeleteParameter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDeleteParameter.Click
        ' The guard keeps this from running during load or inside another guarded handler, and
        ' Finally restores the flag.
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor

                If Not ParameterGridControl.DataSource Is Nothing AndAlso ParameterGridView.RowCount > 0 Then
                    If MessageBox.Show("¿Confirma que desea eliminar el parámetro?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Dim obj As CLS_ReportBAL = New CLS_ReportBAL()
                        ' The focused row's Id identifies the stored parameter. For a new trigger
                        ' the rows exist only in memory, so the database call is skipped. The grid
                        ' row is removed only after the database delete succeeds; if it throws,
                        ' the inner Catch reports it and the row stays.
                        Dim QuestionId As Integer = CInt(ParameterGridView.GetFocusedRowCellValue("Id"))
                        Try
                            If Not isNew Then obj.DeleteQuestions(QuestionId)
                            ParameterGridView.DeleteRow(ParameterGridView.FocusedRowHandle)
                            ParameterGridControl.RefreshDataSource()
                        Catch ex As Exception
                            MessageBox.Show(String.Format("No fue posible borrar la variable debido al siguiente problema: {0}", ex.Message))
                        End Try
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("tsbDeleteParameter_Click: {0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
    Private Sub tsbCancelParameter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelParameter.Click
        Try
            CancelControlCurrentEdit(ParameterNameTextEdit, "Text")
            CancelControlCurrentEdit(DescriptionTextEdit, "Text")
            CancelControlCurrentEdit(FieldTypeComboBoxEdit, "Text")
            CancelControlCurrentEdit(CompareOperatorComboBoxEdit, "Text")
            CancelControlCurrentEdit(DefaultValueTextEdit, "Text")
            CancelControlCurrentEdit(EnvironmentVariableComboBoxEdit, "SelectedIndex")

            ' Only a row added by the add button is deleted. The grid is disabled while the panel
            ' is open, so the focused row is still the added one, and cancelling an edit of an
            ' existing row keeps it.
            If bParameterNewRow AndAlso Not ParameterGridView.DataSource Is Nothing AndAlso ParameterGridView.DataRowCount > 0 Then
                ParameterGridView.DeleteRow(ParameterGridView.FocusedRowHandle)
            End If

            bParameterNewRow = False
            DisableContactEditingControl()
        Catch ex As Exception
            MessageBox.Show(String.Format("ServiceIsProcesed: {0}", ex.Message))
        End Try
    End Sub
    Private Sub tsbEditParameter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEditParameter.Click
        Try
            ' Editing needs at least one data row; with an empty grid the button does nothing.
            If Not ParameterGridControl.DataSource Is Nothing AndAlso ParameterGridView.DataRowCount > 0 Then
                EnableContactEditingControl()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("tsbEditParameter_Click: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Runs GetHelp with the wait cursor shown and bEnableEvents cleared, so other guarded handlers
    ''' stay idle while GetHelp runs.
    ''' </summary>
    Private Sub HelpTextEdit_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ParameterHelpTextEdit.DoubleClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                GetHelp(sender)
            Catch ex As Exception
                MessageBox.Show(String.Format("HelpTextEdit_DoubleClick: {0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub HelpTextEdit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ParameterHelpTextEdit.Enter
        SetProgramMessage("<F4> para obtener ayuda")
    End Sub

    Private Sub HelpTextEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ParameterHelpTextEdit.KeyDown
        ' The guard and wait cursor apply to every key pressed in the field, but only F4 opens the
        ' help.
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                If e.KeyCode = Keys.F4 Then
                    GetHelp(sender)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("HelpTextEdit_KeyDown: {0}", ex.Message))
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Validated runs after Validating: an empty text resets Tag to 0, while a non-empty text keeps
    ''' any id that Validating stored.
    ''' </summary>
    Private Sub HelpTextEdit_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ParameterHelpTextEdit.Validated
        SetProgramMessage("")
        If String.IsNullOrEmpty(ParameterHelpTextEdit.Text) Then
            ParameterHelpTextEdit.Tag = 0
        End If
    End Sub

    Private Sub HelpTextEdit_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ParameterHelpTextEdit.Validating
        Try
            If Not String.IsNullOrEmpty(ParameterHelpTextEdit.Text) Then
                ' The typed text is looked up by description in HelpTable, with single quotes
                ' doubled for the filter syntax, so O'Neil becomes description = 'O''Neil'. On a
                ' match, the first row's id goes into Tag. With no match or a DBNull id, the
                ' previous Tag is kept.
                Dim Rows As DataRow() = HelpTable.Select(String.Format("description = '{0}'", ParameterHelpTextEdit.Text.Replace("'", "''")), "", DataViewRowState.CurrentRows)
                If Rows.Length > 0 Then
                    If Not IsDBNull(Rows(0)("id")) Then
                        ParameterHelpTextEdit.Tag = Rows(0)("id")
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("HelpTextEdit_Validating: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Opens the panel for one parameter and disables the grid and the parameter toolbar, so the
    ''' focused row cannot change until accept or cancel. The help field is refilled from
    ''' GetHelpDescription before focus moves to the name field.
    ''' </summary>
    Private Sub EnableContactEditingControl()
        ParameterEditionPanelControl.Enabled = True
        ParameterEditionPanelControl.Visible = True
        ParameterGridControl.Enabled = False
        ParameterPrincipalControlToolStrip.Enabled = False
        ParameterHelpTextEdit.Text = GetHelpDescription()
        ParameterNameTextEdit.Focus()
    End Sub

    ''' <summary>
    ''' Checks the required fields in a fixed order and stops at the first empty one, showing its
    ''' message and focusing it, except for parameter type, which gets no focus. If anything throws,
    ''' the message is shown and the function ends without a Return, which yields False.
    ''' </summary>
    Private Function ParameterConfigurationIsValid() As Boolean
        Try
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

            If String.IsNullOrEmpty(ParameterTypeComboBoxEdit.Text) Then
                MessageBox.Show("Debe indicar el tipo de parametro.")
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

#End Region

End Class
End Namespace
