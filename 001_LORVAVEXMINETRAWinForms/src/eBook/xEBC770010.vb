Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraLayout.Utils
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.WinForms.eBook

Namespace eBook
''' <summary>
''' Settings form for one task list. It loads an existing list when TaskListId is greater than zero
''' and starts an empty list otherwise. Tasks are kept in TaskList.ListDetail, and their order in
''' that list is their order in the grid.
''' </summary>
Public Class xEBC770010

#Region "Public properties"

    ''' <summary>
    ''' Must be set before the form loads. Values of zero or less mean a new, unsaved list, and the
    ''' input variables dialog then receives 0.
    ''' </summary>
    Public Property TaskListId As Integer

#End Region

#Region "Local variables"

    ''' <summary>
    ''' Sized to one slot on load, then resized to the number of items when an existing list is
    ''' read.
    ''' </summary>
    Private PreProc() As String         'preproceso  
    Private TaskList As CLS_TaskList
    Private EditingTask As CLS_TaskItemInfo

#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' Event handler on start program
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub xEBC770010_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Runs once: bStart is cleared before any loading.
        If (bStart) Then
            bStart = False
            If (bEnableEvents) Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                FormNameBarStaticItem.Caption = Me.Name
                Try
                    ReDim PreProc(0)
                    ' Hidden until Add or Edit opens it.
                    NewRowPanelControl.Visible = False
                    ' Must run before LoadExistingTaskList. The grid's type column and
                    ' GetOptionName both read the type table bound here.
                    LoadTypeCombos()
                    LoadExistingTaskList()
                Catch ex As Exception
                    MessageBox.Show($"xEBC770010_Load: {ex.Message}")
                Finally
                    SetProgramMessage("")
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds a new task to the task list
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub AddTaskSimpleButton_Click(sender As Object, e As EventArgs) Handles AddTaskSimpleButton.Click
        If (bEnableEvents) Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' Not added to TaskList until Accept passes validation.
                EditingTask = New CLS_TaskItemInfo
                EnableEditingControl(True)
            Catch ex As Exception
                MessageBox.Show($"AddTaskSimpleButton_Click: {ex.Message}")
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Cancel adding/editing a task from the list
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub CancelSimpleButton_Click(sender As Object, e As EventArgs) Handles CancelSimpleButton.Click
        bEnableEvents = False
        EnableEditingControl(False)
        bEnableEvents = True
    End Sub

    ''' <summary>
    ''' Accepts adding/editing a task from the list
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub AcceptSimpleButton_Click(sender As Object, e As EventArgs) Handles AcceptSimpleButton.Click
        If (bEnableEvents) Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                If (EditingTaskIsValid()) Then
                    ' The button edit text becomes the description. For an EXE task this is the
                    ' chosen path, while ItemParam holds the parameters text.
                    EditingTask.ItemDescription = CStr(ItemParamButtonEdit.EditValue)
                    EditingTask.ItemTypeId = CInt(ItemTypeLookUpEdit.EditValue)

                    'declares a new type objet to get name
                    Dim typeoObj As CLS_OptionType = New CLS_OptionType()

                    'retrieve table of types
                    Dim optionTypeTable As DataTable = typeoObj.GetOptionTypeTable
                    Dim selectedTypeId As Integer = CInt(ItemTypeLookUpEdit.EditValue)

                    'gets the selected data row from selectedId
                    Dim types As DataRow() = optionTypeTable.Select($"ID = {selectedTypeId}")
                    ' Column 1 of the type table holds the type name tested against "EXE". If no
                    ' row matches the id, types(0) throws, the catch shows the message, and the
                    ' task is not accepted.
                    Dim selectedType As String = types(0)(1).ToString  'gets the name

                    'if type is 'EXE' then stores parameters, otherwise stores item id
                    If selectedType <> "EXE" Then
                        EditingTask.ItemParam = CStr(ItemParamButtonEdit.Tag)
                    Else
                        EditingTask.ItemParam = ExeParametersTextEdit.Text
                    End If

                    ' A task being edited is the object already in the list, so only tasks created
                    ' by Add are appended, at the end.
                    If Not TaskList.ListDetail.Contains(EditingTask) Then
                        TaskList.ListDetail.Add(EditingTask)
                    End If
                    LoadTasksGridDatasource()

                    EnableEditingControl(False)
                End If
            Catch ex As Exception
                MessageBox.Show($"AcceptSimpleButton_Click: {ex.Message}")
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Handles defining the input variables already selected to be passed to the task.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub InputVariablesSimpleButton_Click(sender As Object, e As EventArgs) Handles InputVariablesSimpleButton.Click
        If (bEnableEvents) Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Dim selectedTask As CLS_TaskItemInfo = TasksGridView.GetFocusedRow()
                If TasksGridView.GetFocusedRow Is Nothing Then Exit Try
                Dim optionName As String = GetOptionName(CStr(TasksGridView.GetFocusedRowCellValue(ItemTypeGridColumn)), CStr(TasksGridView.GetFocusedRowCellValue(ItemIdGridColumn)))
                If Not String.IsNullOrEmpty(optionName) Then
                    Using frmTDT As xEBC780010 = New xEBC780010
                        'existing prior tasks
                        Dim existing As String = TasksGridView.GetFocusedDataSourceRowIndex()
                        If optionName = "VISTA" Then optionName = "BOOK" 'any existing VISTA task is BOOK

                        'task's description
                        Dim myStepName As String = CStr(TasksGridView.GetFocusedRowCellValue(ItemDescriptionGridColumn))

                        'retrieves the existing prior tasks
                        Dim priorModuleNames(0) As String
                        Dim priorModuleDescriptions(0) As String
                        ' With the first row focused the loop does not run, and both prior arrays
                        ' keep one empty slot.
                        For i As Integer = 1 To existing
                            ReDim Preserve priorModuleNames(i - 1)
                            ' Row handles i - 1 are read as list positions, which holds while the
                            ' grid is neither sorted nor filtered.
                            priorModuleNames(i - 1) = GetOptionName(CStr(TasksGridView.GetRowCellValue(i - 1, ItemTypeGridColumn)), CStr(TasksGridView.GetRowCellValue(i - 1, ItemIdGridColumn)))

                            ReDim Preserve priorModuleDescriptions(i - 1)
                            priorModuleDescriptions(i - 1) = CStr(TasksGridView.GetRowCellValue(i - 1, ItemDescriptionGridColumn))
                        Next
                        frmTDT.StepName = myStepName
                        frmTDT.ResultString = selectedTask.InputVariables
                        frmTDT.PriorModuleDescriptions = priorModuleDescriptions
                        frmTDT.CurrentModuleName = optionName
                        frmTDT.PriorModuleNames = priorModuleNames

                        If Me.TaskListId > 0 Then
                            frmTDT.TaskListId = TaskListId 'task list id
                        Else
                            frmTDT.TaskListId = 0
                        End If

                        frmTDT.ItemId = CStr(TasksGridView.GetFocusedRowCellValue(ItemIdGridColumn))     ' task's Id  
                        frmTDT.ItemOrder = CStr(existing + 1)        '  task's Order
                        frmTDT.ShowDialog()
                        ' Written back to the task however the dialog was closed.
                        selectedTask.InputVariables = frmTDT.ResultString
                    End Using
                Else
                    ' Reached when neither the menu item id nor the type id resolves to a name.
                    MessageBox.Show("Tarea mal configurada, favor de verificar.")
                End If
            Catch ex As Exception
                MessageBox.Show($"LoadDataBarButtonItem_ItemClick: {ex.Message}")
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Helps to edit the selected tasked in the task list
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub EditTaskSimpleButton_Click(sender As Object, e As EventArgs) Handles EditTaskSimpleButton.Click
        If (bEnableEvents) Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                EditingTask = TasksGridView.GetFocusedRow
                ' Exit Sub inside Try still runs Finally, so the cursor and bEnableEvents are
                ' restored.
                If EditingTask Is Nothing Then Exit Sub
                EnableEditingControl(True)
                ' bEnableEvents is False at this point, so ItemTypeLookUpEdit_EditValueChanged
                ' skips its body: the parameters row is shown here, with the parameters, for an EXE task only.
                ItemTypeLookUpEdit.EditValue = EditingTask.ItemTypeId
                Dim isExe As Boolean = GetOptionName(EditingTask.ItemTypeId) = "EXE"
                ExeParametersLayoutControlItem.Visibility = If(isExe, LayoutVisibility.Always, LayoutVisibility.Never)
                If isExe Then ExeParametersTextEdit.Text = EditingTask.ItemParam

                'gets the item param
                ItemParamButtonEdit.Tag = EditingTask.ItemParam
                ItemParamButtonEdit.EditValue = EditingTask.ItemDescription
            Catch ex As Exception
                MessageBox.Show($"EditTaskSimpleButton_Click: {ex.Message}")
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Helps to get the required parameters for adding/editing an specific item type
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ItemParamButtonEdit_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles ItemParamButtonEdit.ButtonClick
        ' EditingTaskIsValid requires both the Tag and the EditValue of this editor, so whichever
        ' branch runs must leave both set.
        If (bEnableEvents) Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                'declares a new option type object
                Dim typeoObj As CLS_OptionType = New CLS_OptionType()

                'retrieve the row corresponding to the selected item type
                Dim optionTypeTable As DataTable = typeoObj.GetOptionTypeTable
                ' With no type chosen, EditValue is Nothing and CInt gives 0. If no row has ID 0,
                ' types(0) throws and the catch reports it.
                Dim selectedTypeId As Integer = CInt(ItemTypeLookUpEdit.EditValue)
                Dim types As DataRow() = optionTypeTable.Select($"ID = {selectedTypeId}")
                Dim selectedType As String = types(0)(1).ToString  'gets the name

                'if selected item is EXE, tries to get the parameter using a file location dialog
                If selectedType = "EXE" Then
                    Dim path As String = CLS_FileAccess.PerformOpenFileDialog("Seleccion un ejecutable", "Ejecutables(*.exe)|*.exe", ".exe")
                    sender.Tag = path
                    sender.Text = path
                Else  'if nor, helps to retrieve the parameter data
                    CLS_BasicHelps.GetHelp(sender, types(0)(1).ToString)
                End If

            Catch ex As Exception
                MessageBox.Show($"LoadDataBarButtonItem_ItemClick: {ex.Message}")
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected item from the task list
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub DeleteTaskSimpleButton_Click(sender As Object, e As EventArgs) Handles DeleteTaskSimpleButton.Click
        If (bEnableEvents) Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Dim selectedTask As CLS_TaskItemInfo = TasksGridView.GetFocusedRow()
                If selectedTask IsNot Nothing Then
                    If MessageBox.Show("¿Confirma que desea eliminar la tarea de la lista?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' The grid is rebound afterwards because the bound list gives no change
                        ' notification.
                        TaskList.DeleteTask(selectedTask)
                        LoadTasksGridDatasource()
                        MessageBox.Show("Lista eliminada correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show($"DeleteTaskSimpleButton_Click: {ex.Message}")
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Moves down the position of the selected item
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub MoveDownSimpleButton_Click(sender As Object, e As EventArgs) Handles MoveDownSimpleButton.Click
        If (bEnableEvents) Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' The grid's data source is TaskList.ListDetail itself, so Remove and Insert below
                ' reorder the task list directly.
                Dim taskList As List(Of CLS_TaskItemInfo) = TasksGridControl.DataSource
                Dim selectedTask As CLS_TaskItemInfo = TasksGridView.GetFocusedRow

                'if there's any item selected
                If taskList IsNot Nothing AndAlso selectedTask IsNot Nothing Then
                    ' Example with 4 tasks and the second one focused: currentIndex 1 and
                    ' lastIndex 3, so the task is removed and inserted again at index 2.
                    Dim currentIndex As Integer = taskList.IndexOf(selectedTask)
                    Dim lastIndex As Integer = taskList.Count - 1
                    Dim nextIndex As Integer = currentIndex + 1

                    'if the moving is possible
                    If currentIndex < lastIndex Then
                        taskList.Remove(selectedTask)
                        taskList.Insert(nextIndex, selectedTask)
                        LoadTasksGridDatasource()
                        ' MoveBy is relative to the focused row. It lands on nextIndex only when
                        ' rebinding has left the focus on the first row.
                        TasksGridView.MoveBy(nextIndex)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show($"MoveDownSimpleButton_Click: {ex.Message}")
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Moves up the position of the selected item
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub MoveUpSimpleButton_Click(sender As Object, e As EventArgs) Handles MoveUpSimpleButton.Click
        If (bEnableEvents) Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Dim taskList As List(Of CLS_TaskItemInfo) = TasksGridControl.DataSource
                Dim selectedTask As CLS_TaskItemInfo = TasksGridView.GetFocusedRow

                'if there's any item selected
                If taskList IsNot Nothing AndAlso selectedTask IsNot Nothing Then
                    Dim currentIndex As Integer = taskList.IndexOf(selectedTask)
                    Dim nextIndex As Integer = currentIndex - 1

                    'if the moving is possible
                    If currentIndex > 0 Then
                        taskList.Remove(selectedTask)
                        taskList.Insert(nextIndex, selectedTask)
                        LoadTasksGridDatasource()
                        TasksGridView.MoveBy(nextIndex)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show($"MoveUpSimpleButton_Click: {ex.Message}")
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub SaveBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        If (bEnableEvents) Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' ValidateForm also returns False when it catches an exception, so nothing is
                ' saved in that case.
                If ValidateForm() Then
                    With TaskList
                        ' Code and name are trimmed, and the description is stored as typed.
                        .Code = CodeTextEdit.Text.Trim()
                        .Name = NameTextEdit.Text.Trim()
                        .Description = DescriptionMemoEdit.Text
                        .IsSilenceMode = IsSilenceModeCheckEdit.Checked
                        .SaveTaskList()
                        MessageBox.Show("Lista guardada correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        DialogResult = Windows.Forms.DialogResult.OK  'indica que deberá recargarse la BD
                        ' Set before Close so the caller reads OK from the dialog.
                        Close()
                    End With
                End If
            Catch ex As Exception
                MessageBox.Show($"SaveBarButtonItem_ItemClick: {ex.Message}")
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Handles the logic for choosing a type of item.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ItemTypeLookUpEdit_EditValueChanged(sender As Object, e As EventArgs) Handles ItemTypeLookUpEdit.EditValueChanged
        ' Changes made while another handler holds bEnableEvents do not toggle the parameters row.
        If (bEnableEvents) Then
            bEnableEvents = False
            Try
                Me.Cursor = Cursors.WaitCursor
                'declares a new  option type object
                Dim typeoObj As CLS_OptionType = New CLS_OptionType
                'retrieves the option type table
                Dim optionTypeTable As DataTable = typeoObj.GetOptionTypeTable
                Dim selectedTypeId As Integer = CInt(ItemTypeLookUpEdit.EditValue)
                Dim types As DataRow() = optionTypeTable.Select($"ID = {selectedTypeId}")  'gets the data row of the selected type
                Dim selectedType As String = types(0)(1).ToString  'gets the name of the type

                'if the selected type is an exe, display the extra parameter text box
                If selectedType = "EXE" Then
                    ' The parameters field is shown only for EXE tasks. Its text is stored as
                    ' ItemParam on Accept.
                    ExeParametersLayoutControlItem.Visibility = LayoutVisibility.Always
                Else
                    ExeParametersLayoutControlItem.Visibility = LayoutVisibility.Never
                End If
            Catch ex As Exception
                MessageBox.Show($"{NameOf(ItemTypeLookUpEdit_EditValueChanged)}: {ex.Message}")
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub


#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Loads the information for the current task list, if it already exists
    ''' </summary>
    Private Sub LoadExistingTaskList()
        Try
            'si la lista de tareas ya existe, carga los datos
            If Me.TaskListId > 0 Then
                TaskList = New CLS_TaskList(TaskListId)
                CodeTextEdit.EditValue = TaskList.Code
                NameTextEdit.EditValue = TaskList.Name
                DescriptionMemoEdit.EditValue = TaskList.Description
                IsSilenceModeCheckEdit.Checked = TaskList.IsSilenceMode
                ' With NbrItems 0 this is ReDim PreProc(-1), which gives an empty array.
                ReDim PreProc(TaskList.NbrItems - 1)
                For i = 1 To TaskList.NbrItems
                    PreProc(i - 1) = TaskList.ItemPreProc(i - 1)
                Next
            Else
                TaskList = New CLS_TaskList()
                ' A new list gets an empty detail list so that binding the grid and adding tasks
                ' never meet Nothing.
                If TaskList.ListDetail Is Nothing Then TaskList.ListDetail = New List(Of CLS_TaskItemInfo)
            End If

            LoadTasksGridDatasource()   'carga el grid
        Catch ex As Exception
            'displays the user message
            MessageBox.Show($"LoadExistingTaskList({ex.TargetSite.Name}): {ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the datasource of the task grid control
    ''' </summary>
    Private Sub LoadTasksGridDatasource()
        Try
            ' The list is set to Nothing before being bound again. A List(Of T) raises no change
            ' notifications, so binding the same reference a second time would not make the grid
            ' re-read rows added, removed or moved.
            TasksGridControl.DataSource = Nothing
            TasksGridControl.RefreshDataSource()
            TasksGridControl.DataSource = TaskList.ListDetail
            TasksGridControl.RefreshDataSource()
            ' Lets the grid repaint before the handler continues. Guarded handlers cannot re-enter
            ' meanwhile, because bEnableEvents is False.
            Application.DoEvents()

        Catch ex As Exception
            MessageBox.Show($"LoadTypeCombos: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the types of items in the combo box
    ''' </summary>
    Private Sub LoadTypeCombos()
        Try
            'declara un objeto del tipo de CLS_OptionType
            Dim typeObj As CLS_OptionType = New CLS_OptionType
            'obtiene los datos de la tabla de tipos de opciones
            Dim TypeOptionTable As DataTable = typeObj.GetOptionTypeTable

            'asigna el valor y el dato del enlace con la tabla de tipos 
            ItemTypeLookUpEdit.Properties.ValueMember = TypeOptionTable.Columns(0).ColumnName
            ItemTypeLookUpEdit.Properties.DisplayMember = TypeOptionTable.Columns(2).ColumnName
            ItemTypeLookUpEdit.Properties.DataSource = TypeOptionTable

            'asigna el valor y el dato del enlace con la tabla de tipos 
            ItemTypeRepositoryItemLookUpEdit.ValueMember = TypeOptionTable.Columns(0).ColumnName
            ItemTypeRepositoryItemLookUpEdit.DisplayMember = TypeOptionTable.Columns(2).ColumnName
            ItemTypeRepositoryItemLookUpEdit.DataSource = TypeOptionTable
        Catch ex As Exception
            MessageBox.Show($"LoadTypeCombos: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Gets the option name given the option type Id
    ''' </summary>
    ''' <param name="ItemTypeId"></param>
    ''' <returns></returns>
    Private Function GetOptionName(ItemTypeId As Integer) As String
        Dim result As String = ""
        Try
            Dim dt As DataTable = ItemTypeLookUpEdit.Properties.DataSource
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                Dim rows As DataRow() = dt.Select($"Id = {ItemTypeId}", "", DataViewRowState.CurrentRows)
                If rows IsNot Nothing AndAlso rows.Length > 0 Then
                    ' The name is trimmed. The result stays empty when the type table is not
                    ' loaded or no row matches the id.
                    result = (rows(0)(dt.Columns(1).ColumnName)).ToString.Trim
                    Exit Try
                End If
            End If
        Catch ex As Exception
            MessageBox.Show($"GetOptionName: {ex.Message}")
        End Try
        Return result
    End Function

    Private Function GetOptionName(sOptionTypeId As String, sItemId As String) As String
        Dim result As String = ""
        Try
            ' AndAlso short-circuits, so CInt only runs on numeric text. A positive item id takes
            ' the type from the menu option. Otherwise the type id column is used.
            If Not String.IsNullOrEmpty(sItemId) AndAlso IsNumeric(sItemId) AndAlso CInt(sItemId) > 0 Then
                Dim menuFileObj As CLS_MENU_FILE = New CLS_MENU_FILE
                Dim menuOption As CLS_MenuOptionInfo = menuFileObj.GetMenuOption(CInt(sItemId))
                Dim typesObj As CLS_OptionType = New CLS_OptionType
                Dim menuType As CLS_OptionTypeInfo = typesObj.GetEntityObject(menuOption.ItemType)
                result = menuType.OptionType
            Else
                result = GetOptionName(CInt(sOptionTypeId))
            End If
        Catch ex As Exception
            MessageBox.Show($"GetOptionName: {ex.Message}")
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Handles the enabling and disabling of the new row panel control in the grid
    ''' </summary>
    ''' <param name="Enable"></param>
    Private Sub EnableEditingControl(Enable As Boolean)
        ' Disabling the grid panel blocks the grid buttons while a task is open for editing, and
        ' ValidateForm refuses to save while this panel is visible.
        NewRowPanelControl.Visible = Enable
        TasksGridPanelControl.Enabled = Not Enable

        If (Not Enable) Then
            EditingTask = Nothing
        End If

        'clears the form
        ItemTypeLookUpEdit.EditValue = Nothing
        ItemParamButtonEdit.Text = ""
        ItemParamButtonEdit.Tag = Nothing
    End Sub

    ''' <summary>
    ''' Validates if the EditingTask is ready to be accepted
    ''' </summary>
    ''' <returns></returns>
    Private Function EditingTaskIsValid() As Boolean
        ' If an exception is caught the function falls through and returns False, the Boolean
        ' default.
        Try
            'if there's no type selected
            If ItemTypeLookUpEdit.EditValue Is Nothing OrElse ItemTypeLookUpEdit.EditValue <= 0 Then
                MessageBox.Show("Debe especificar el tipo de tarea.")
                ItemTypeLookUpEdit.Focus()
                Return False
            End If 

            'if there's no parameter set
            If ItemParamButtonEdit.EditValue Is Nothing OrElse ItemParamButtonEdit.Tag Is Nothing OrElse String.IsNullOrEmpty(CStr(ItemParamButtonEdit.EditValue)) Then
                MessageBox.Show("Debe especificar cual tarea desea ejecutar.")
                ItemParamButtonEdit.Focus()
                Return False
            End If

            Return True
        Catch ex As Exception
            MessageBox.Show($"TaskIsValid: {ex.Message}")
        End Try
    End Function

    Private Function ValidateForm() As Boolean
        Try
            'No hay valores pendientes de guardar en fila
            If NewRowPanelControl.Visible Then
                MessageBox.Show("Debe terminar de editar el elemento de la lista.")
                Return False
            End If

            'la lista de tareas debe tener un código
            If CodeTextEdit.Text.Trim = String.Empty Then
                MessageBox.Show("Debe especificar la clave de la lista de tareas.")
                CodeTextEdit.Focus()
                Return False
            End If

            'la lista de tareas debe tener un nombre
            If NameTextEdit.Text.Trim = String.Empty Then
                MessageBox.Show("Debe especificar el nombre de la lista de tareas.")
                NameTextEdit.Focus()
                Return False
            End If

            'la lista debe tener al menos un elemento
            If TasksGridView.RowCount <= 0 Then
                MessageBox.Show("La lista debe tener al menos un elemento.")
                Return False
            End If

            Return True
        Catch ex As Exception
            MessageBox.Show($"LoadTypeCombos: {ex.Message}")
        End Try
    End Function

#End Region

End Class
End Namespace
