' Shows the steps of one task list in a ListView and lets the user reset the list, run its steps
' in order from a chosen step, or open its log. initialLoad builds a CLS_TaskList for the stored
' id and fills the view with each step's description, status and last run date. A run opens a
' session with InitTaskListExecution, then for each step calls Pre_ProcessTask_Item, runs the
' resolved menu option with the session id, calls Post_ProcessTask_Item and UpdateNextStep, and
' finally calls CloseSession. The bContinua flag keeps the button handlers from overlapping.
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects

Imports LORVAVEX.EVRERA

Namespace Welravia
Public Class SC240020

	''' <summary>
	''' Built anew by every initialLoad call, which runs on Load, so the handlers always use the
	''' object for the current id.
	''' </summary>
	Private TaskListObject As CLS_TaskList
	''' <summary>
	''' Index of the next step to run, copied from the task list object and moved forward after each
	''' executed step.
	''' </summary>
	Private currentStep As Integer

	''' <summary>
	''' Used for the execution date column, both on load and after each step runs.
	''' </summary>
	Private Const formatDate As String = "dd/MM/yyyy HH:mm:ss"
	Private Const ModuleName As String = "LISTA."
	Private Const UserVarsModule As String = "USER."

	''' <summary>
	''' Guard against overlapping actions: each handler clears it on entry, returns at once if it is
	''' already false, and sets it back in Finally. Escape closes the form only while it is true.
	''' </summary>
	Private bContinua As Boolean = True
	Private m_TaskList_id As Int32
	''' <summary>
	''' Passed to InitTaskListExecution, so it must be set before a run starts.
	''' </summary>
	Private m_GlobalVars As String()

	''' <summary>
	''' Only stores the id; the list is loaded later by the Load handler.
	''' </summary>
	Sub New(ByVal TaskList_Id As Integer)
		' Esta llamada es exigida por el diseñador.
		InitializeComponent()
		' Agregue cualquier inicialización después de la llamada a InitializeComponent().
		m_TaskList_id = TaskList_Id
	End Sub

	' id de la tarea a mostrar
	Public Property TaskList_Id() As Int32
		Get
			Return m_TaskList_id
		End Get
		Set(ByVal Value As Int32)
			m_TaskList_id = Value
		End Set
	End Property

	' varables globales para el proceso
	Public WriteOnly Property Global_Variables() As String()
		Set(ByVal value As String())
			m_GlobalVars = value
		End Set
	End Property

	Private Sub SC240010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Me.initialLoad()
	End Sub

	''' <summary>
	''' Resets the list, then reloads everything so that statuses and the current step come back
	''' from the data.
	''' </summary>
	Private Sub btnResetList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetList.Click
		If bContinua Then
			bContinua = False
		Else
			Exit Sub
		End If

		Try
			Me.Cursor = Cursors.WaitCursor
			Me.TaskListObject.ResetList()
			Me.initialLoad()
		Catch ex As Exception
			MessageBox.Show(String.Format("BtnResetList_Click({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
		Finally
			Me.Cursor = Cursors.Default
			bContinua = True
		End Try
	End Sub

	''' <summary>
	''' Runs the steps in order from the selected index to the end of the list, updating each row's
	''' status and date as it goes.
	''' </summary>
	Private Sub btnExecuteSeq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExecuteSeq.Click
		Dim selectedItems As ListView.SelectedIndexCollection
		Dim itr, position As Integer
		Dim response As DialogResult
		Dim i As Integer
		Dim strResponse As String = ""
		Dim datResponse As Date
		Dim errorStep As Integer
		Dim currStep As Integer = 0
		Dim bSessionOpen As Boolean = False

		If bContinua Then
			bContinua = False
		Else
			Exit Sub
		End If

		Try
			Me.Cursor = Cursors.WaitCursor

			selectedItems = Me.lsvTaskList.SelectedIndices
			' The selected-index collection follows the ListView's selection, so after this
			' Item(0) reads 0.
			If selectedItems.Count = 0 Then
				lsvTaskList.Items(0).Selected = True
			End If

			itr = selectedItems.Item(0)

			' Example: with index 3 selected the prompt offers step (4); answering No restarts
			' from index 0.
			If itr <> 0 Then
				response = MessageBox.Show("Presione 'Si/Yes' para iniciar ejecucion desde el paso actual (" & CStr(itr + 1) & ")." & vbCrLf & "Presione 'No' para iniciar ejecucion desde el principio de la lista", "Confirme", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
				If response = DialogResult.No Then
					itr = 0
					lsvTaskList.Items(0).Selected = True
				End If
			End If

			If Me.TaskListObject.IsSilenceMode Then
				Me.Panel1.Visible = True
				' Each step takes 10 units plus one extra slot. With 5 steps the maximum is 60,
				' the value is 50 after the last step, and it is set to 60 once the run ends.
				Me.ProgressBar1.Maximum = (Me.TaskListObject.NbrItems() + 1) * 10
				Me.ProgressBar1.Value = 0
			End If

			Dim qBit As New CLS_Bitacora()
			qBit.PushBitacora([GLOBAL].gUsuario.ID, CLS_BitacoraInfo.eType.Inicia_ejecucion_de_tarea, String.Format("Ejecución de la lista de tareas [{0}].", Me.TaskListObject.Name))

			Me.TaskListObject.InitTaskListExecution(m_GlobalVars)
			' Set only once the session exists, so the Catch block closes a session only when one
			' was opened.
			bSessionOpen = True

			For i = itr To Me.TaskListObject.NbrItems - 1
				If Me.TaskListObject.IsSilenceMode Then
					Me.ProgressBar1.Value = (i + 1) * 10
					Me.Refresh()
				End If

				' Obtener el Id de la tarea o actividad que se ejecuta
				Me.TaskListObject.Pre_ProcessTask_Item(i)

				' Id y Tipo y parametros del paso a ejecutar
				Dim stepInfo As CLS_TaskItemInfo = Me.TaskListObject.ListDetail.Item(i)
				Dim mnuInfo As CLS_MenuOptionInfo = Nothing
				Dim qmnuFile As New CLS_MENU_FILE()
				' A positive ItemId loads a stored menu option; otherwise an option is built from
				' the step's own type, parameter and description.
				If stepInfo.ItemId > 0 Then
					mnuInfo = qmnuFile.GetMenuOption(stepInfo.ItemId)
				Else
					mnuInfo = New CLS_MenuOptionInfo() With {.ItemType = stepInfo.ItemTypeId, _
																	 .LongDescription = stepInfo.ItemParam, _
																	 .ShortDescription = stepInfo.ItemDescription}
				End If

				Dim qEjec As New CLS_EXEC_MENU_OPTIONS()
				' execute selected item
				errorStep = qEjec.ExecuteOptionMenu(mnuInfo, 0, Me.TaskListObject.SessionId)


				' Actualiza el resultado del paso
				Me.TaskListObject.Post_ProcessTask_Item(i, errorStep, strResponse, datResponse, 0)

				Me.lsvTaskList.Items(i).SubItems(1).Text = strResponse
				Me.lsvTaskList.Items(i).SubItems(2).Text = Format(datResponse, formatDate)

				' Repaints the form during a long run; clicks handled here return at once because
				' bContinua is false.
				Application.DoEvents()
				' The next step wraps around: with 4 steps, finishing index 3 stores 0, so the
				' next run starts at the top.
				If i = Me.TaskListObject.NbrItems - 1 Then
					currStep = 0
				Else
					currStep = i + 1
				End If
				Me.TaskListObject.UpdateNextStep(currStep)

				Me.currentStep = currStep
				Me.lsvTaskList.Items(currentStep).Selected = True
				lsvTaskList.Focus()

				' A nonzero result counts as a failed step. Answering No logs the cancellation,
				' closes the session and exits, and Finally still restores the cursor and the
				' flag.
				If errorStep <> 0 Then
					Dim selection As DialogResult = MessageBox.Show("Ocurrio un error en este paso de la lista de tareas. Desea continuar la ejecucion?", "Confirme", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
					Dim bContinueExec As Boolean = True
					If selection = DialogResult.No Then
						Me.TaskListObject.insertLogEntry(6, "Se cancela la ejecucion de la lista: " & Me.TaskListObject.Name, 0, "", 0, 0)
						bSessionOpen = False
						Me.TaskListObject.CloseSession()
						MessageBox.Show("Ejecucion de la lista de tareas cancelada", "Aviso")
						Exit Sub
					End If
				End If
			Next

			' A normal end writes its own log entry before the session is closed.
			Me.TaskListObject.insertLogEntry(2, "Fin Ejecucion Lista: " & Me.TaskListObject.Name, 0, "", 0, 0)
			bSessionOpen = False
			Me.TaskListObject.CloseSession()
			If Me.TaskListObject.IsSilenceMode Then
				Me.ProgressBar1.Value = Me.ProgressBar1.Maximum
				Me.Refresh()
			End If

			If Me.TaskListObject.IsSilenceMode = False Then
				MessageBox.Show("Ejecucion de la lista de tareas terminada", "Aviso")
			End If

		Catch ex As Exception
			MessageBox.Show(String.Format("btnExecuteSeq_Click({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
			' Closes the session only if it is still open when an exception is caught.
			If bSessionOpen Then
				bSessionOpen = False
				Me.TaskListObject.CloseSession()
			End If
		Finally
			Me.Cursor = Cursors.Default
			bContinua = True
		End Try
	End Sub

	''' <summary>
	''' Opens the log form modally for this list id and disposes it once the dialog closes.
	''' </summary>
	Private Sub btnViewLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewLog.Click
		If bContinua Then
			bContinua = False
		Else
			Exit Sub
		End If

		Try
			Me.Cursor = Cursors.WaitCursor

			Dim sc As New SC280020()
			sc.TaskList_Id = m_TaskList_id
			sc.ShowDialog()
			sc.Dispose()
		Catch ex As Exception
			MessageBox.Show(String.Format("Error en la función btnViewLog_Click({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
		Finally
			Me.Cursor = Cursors.Default
			bContinua = True
		End Try
	End Sub

	''' <summary>
	''' Escape closes the form only when no action is running.
	''' </summary>
	Private Sub SC240010_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		If e.KeyCode = Keys.Escape AndAlso bContinua Then
			Me.Dispose()
		End If
	End Sub

	'INICIALIZACION DE LA LISTA
	Private Sub initialLoad()
		' Recreates the task list object and rebuilds the ListView from it. Nothing is loaded when
		' the id is not positive.
		Dim itr As Integer
		Dim itmDesc As String
		Dim itmStatus As String
		Dim itmLastExec As String = ""
		Dim datLastExec As Date
		Dim itmRow(2) As String

		If Me.m_TaskList_id > 0 Then

			Me.TaskListObject = New CLS_TaskList(Me.m_TaskList_id)
			' Clear also removes the columns, which is why they are added again on every load.
			Me.lsvTaskList.Clear()
			Me.lsvTaskList.View = View.Details
			Me.lsvTaskList.Columns.Add("Paso", 400, HorizontalAlignment.Left)
			Me.lsvTaskList.Columns.Add("Estatus", 100, HorizontalAlignment.Left)
			Me.lsvTaskList.Columns.Add("Fecha Ejecucion", 150, HorizontalAlignment.Left)

			With Me.TaskListObject
				Dim lvItem As ListViewItem
				For itr = 1 To .NbrItems
					' Nombre del paso
					itmDesc = .ItemDesc(itr - 1)
					'Estado del paso
					itmStatus = .StringItemRunStatus(itr - 1)
					' fecha de ejecución
					If .ItemRunStatus(itr - 1) > 0 Then
						' A date is shown only for steps whose run status is above zero; other
						' steps get an empty cell.
						itmLastExec = Format(.ItemLastRun(itr - 1), formatDate)
					Else
						itmLastExec = ""
					End If

					'Agregar al listView
					itmRow(0) = itmDesc
					itmRow(1) = itmStatus
					itmRow(2) = itmLastExec
					lvItem = New ListViewItem(itmRow)
					Me.lsvTaskList.Items.Add(lvItem)

				Next

				' Obtener el siguiente paso a ejecutar
				Me.currentStep = .currentStep
				' The saved next step is selected only when the list has items.
				If .NbrItems > 0 Then
					Me.lsvTaskList.Items(currentStep).Selected = True
					Me.lsvTaskList.Focus()
				End If

				' Nombre de la lista de tareas
				Me.lblTaskListName.Text = .Name
				Me.btnExecuteSeq.Focus()


				' Ejecuta la lista de tareas automáticamente si IsSilenceMode es verdadero
				If .IsSilenceMode = True Then
					' In silent mode the list runs at once during load, and the form is then
					' disposed without waiting for the user.
					Me.btnExecuteSeq_Click(Me.btnExecuteSeq, New EventArgs())
					Me.Dispose()
				End If

			End With
		Else
			' Without a positive id the form stays empty and the handlers have no task list to act
			' on.
			MessageBox.Show("No recibí el id de la lista deseada.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
			Exit Sub
		End If

	End Sub

	Private Sub btnNextStep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextStep.Click
	End Sub
End Class
End Namespace
