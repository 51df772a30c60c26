' Loads one task list header and its item rows through two data-access objects, then copies each
' item into parallel arrays indexed by its zero-based position in ListDetail and tallies pending,
' OK and error counts. Editing writes the header and then rebuilds the item rows, either from the
' parallel arrays (InsertTaskList, UpdateTaskList) or from ListDetail (SaveTaskList). Execution
' goes in order: InitTaskListExecution opens a session-variable store seeded with list and user
' values; Pre_ProcessTask_Item copies an item's input assignments into that store;
' Post_ProcessTask_Item records the item's outcome and writes log and bitacora entries;
' CloseSession releases the store. Shared helpers turn the event log and the session-variable
' catalogue into DataTables.
Option Strict Off
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.EVRERA
Imports System.Windows.Forms


Namespace Welravia.BusinessLayer

    Public Class CLS_TaskList

        ''' <summary>
        ''' Header data-access object; GetTaskList, ResetList, the save methods and DeleteTaskList
        ''' read or write the list header through it.
        ''' </summary>
        Private m_TaskListDAO As CLS_TASKLIST_HDR
        ''' <summary>
        ''' Item data-access object; every read, insert, update and delete of item rows goes through
        ''' it.
        ''' </summary>
        Private m_TaskItemDAO As CLS_TASKLIST_DET
        ''' <summary>
        ''' One entry per item. GetTaskList sizes it to the item count but assigns no entries, so
        ''' after a load every slot is Nothing. InsertTaskList skips Nothing slots, while
        ''' UpdateTaskList inserts them with ItemId left unset.
        ''' </summary>
        Private MenuItems_() As CLS_MenuOptionInfo
        ''' <summary>
        ''' Count taken from ListDetail.Count at load time.
        ''' </summary>
        Private nbrItems_ As Integer
        Private currentStep_ As Integer

        Private ItemOrder_() As Integer
        ''' <summary>
        ''' Successor values copied from each item row. This class loads them and writes them back
        ''' in UpdateTaskList, but no method here follows them to pick the next step.
        ''' </summary>
        Private NextItemSucc_() As Integer
        Private NextItemFail_() As Integer

        ''' <summary>
        ''' ItemDesc_, ItemRunStatus_, ItemLastRun_, ItemPreProc_ and ItemPostProc_ run in parallel
        ''' with ItemTypes and ItemParams: index i in each describes ListDetail(i).
        ''' </summary>
        Private ItemDesc_() As String
        ''' <summary>
        ''' Holds the status codes 0, 1 and 2 defined below. It is filled only by GetTaskList, so
        ''' later calls to UpdateRunItem or ResetList do not change it.
        ''' </summary>
        Private ItemRunStatus_() As Integer
        Private ItemLastRun_() As Date
        ''' <summary>
        ''' Semicolon-separated "name=value" assignments; Pre_ProcessTask_Item parses them into
        ''' session variables.
        ''' </summary>
        Private ItemPreProc_() As String
        Private ItemPostProc_() As String
        ''' <summary>
        ''' The three counters are added up only while GetTaskList loads the list. UpdateRunItem and
        ''' ResetList leave them unchanged.
        ''' </summary>
        Private nbrPending_ As Integer
        Private nbrRunOK_ As Integer
        Private nbrRunError_ As Integer
        ''' <summary>
        ''' The loaded header entity. It is Nothing after the parameterless constructor until
        ''' InsertTaskList or SaveTaskList creates one.
        ''' </summary>
        Private ListHeader As CLS_TaskListInfo
        ''' <summary>
        ''' Nothing until InitTaskListExecution runs, and set back to Nothing by CloseSession;
        ''' Pre_ProcessTask_Item uses this to decide whether to start a session.
        ''' </summary>
        Private objSession As eBook.BusinessLayer.CLS_SESS_VARS  'objeto que almacena las variables de una secion

        '=== Constants ===
        Public Const ItemRunStatusPending = 0
        ''' <summary>
        ''' Stored in an item's ExecutionStatus. UpdateRunItem writes OK or Error, and ResetList
        ''' writes Pending (0).
        ''' </summary>
        Public Const ItemRunStatusOK = 1
        Public Const ItemRunStatusError = 2
        ''' <summary>
        ''' Display texts returned by StringItemRunStatus for codes 0, 1 and 2.
        ''' </summary>
        Public Const StringItemRunStatusPending = "Pendiente"
        Public Const StringItemRunStatusOK = "Ejecutada OK"
        Public Const StringItemRunStatusError = "Ejecutada Error"
        ''' <summary>
        ''' Applied to the list start time that InitTaskListExecution stores: day/month/year
        ''' followed by a 24-hour time with seconds.
        ''' </summary>
        Public Const DateFormat = "dd/MM/yyyy HH:mm:ss"
        ''' <summary>
        ''' Event types passed to insertLogEntry. InitTaskListExecution logs 1, UpdateRunItem logs 3
        ''' or 4 depending on interactive mode, and ResetList logs 5.
        ''' </summary>
        Public Const LogBeginExecuteListSeq = 1
        Public Const LogEndExecuteListSeq = 2
        Public Const LogExecuteStepSeq = 3
        Public Const LogExecuteStep = 4
        Public Const LogResetList = 5
        Public Const LogCancelExecuteList = 6
        ''' <summary>
        ''' Prefix for list-scoped session variables, giving keys such as "LISTA.SESSION_ID" or
        ''' "LISTA.GLOBAL_VAR_0". Pre_ProcessTask_Item writes "LISTA.STEP_ID" as a literal with the
        ''' same prefix.
        ''' </summary>
        Const ModuleName = "LISTA."
        ''' <summary>
        ''' Prefix for the session variables that describe the current user, such as
        ''' "USER.LOGGED_USER".
        ''' </summary>
        Const UserVarsModule = "USER."


        ''' <summary>
        ''' Set from the loaded list. UpdateTaskList uses it as the TaskListId of re-inserted items,
        ''' and insertLogEntry and SavePrevProc use it as the list key. InsertTaskList and
        ''' SaveTaskList do not update it with the new header id.
        ''' </summary>
        Public Property Id As Integer
        Public Property Code As String = ""

        Public Property Name As String = ""

        Public Property Description As String = ""
        ''' <summary>
        ''' Copied from the header's CurrentStep when the list loads. UpdateNextStep persists its
        ''' own argument and does not touch this value. The getter returns its result by assigning
        ''' to the property name.
        ''' </summary>
        Public Property currentStep As Integer
            Get
                currentStep = currentStep_
            End Get
            Set(Value As Integer)
                currentStep_ = Value
            End Set
        End Property
        ''' <summary>
        ''' Copied into the header by every save path and read back from it by GetTaskList.
        ''' </summary>
        Public Property IsSilenceMode() As Boolean = False

        Public Property NbrItems As Integer
            Get
                Return nbrItems_
            End Get
            Set(value As Integer)
                nbrItems_ = value
            End Set
        End Property

        Public Property MenuItems As CLS_MenuOptionInfo()
            Get
                Return MenuItems_
            End Get
            Set(value As CLS_MenuOptionInfo())
                MenuItems_ = value
            End Set
        End Property

        ''' <summary>
        ''' The item entities for this list. GetTaskList fills it, SaveTaskList and
        ''' ConfigurationIsValid read it, and InsertTaskList and UpdateTaskList append to it. It
        ''' stays Nothing after the parameterless constructor unless a caller assigns it.
        ''' </summary>
        Public Property ListDetail As List(Of CLS_TaskItemInfo)
        ''' <summary>
        ''' Resized alongside the private arrays in GetTaskList. Index i holds the type id and
        ''' parameter of ListDetail(i).
        ''' </summary>
        Public Property ItemTypes As Integer()
        Public Property ItemParams As String()
        ''' <summary>
        ''' Property wrappers over the private parallel arrays. A caller that replaces one must keep
        ''' its length equal to the others, because UpdateTaskList reads every array at each index
        ''' of MenuItems_.
        ''' </summary>
        Public Property NextItemSucc As Integer()
            Get
                Return NextItemSucc_
            End Get
            Set(value As Integer())
                NextItemSucc_ = value
            End Set
        End Property
        Public Property NextItemFail As Integer()
            Get
                Return NextItemFail_
            End Get
            Set(value As Integer())
                NextItemFail_ = value
            End Set
        End Property
        Public Property ItemDesc As String()
            Get
                Return ItemDesc_
            End Get
            Set(value As String())
                ItemDesc_ = value
            End Set
        End Property
        Public Property ItemPreProc As String()
            Get
                Return ItemPreProc_
            End Get
            Set(value As String())
                ItemPreProc_ = value
            End Set
        End Property
        Public Property ItemPostProc As String()
            Get
                Return ItemPostProc_
            End Get
            Set(value As String())
                ItemPostProc_ = value
            End Set
        End Property
        Public Property ItemRunStatus As Integer()
            Get
                Return ItemRunStatus_
            End Get
            Set(value As Integer())
                ItemRunStatus_ = value
            End Set
        End Property
        Public Property ItemLastRun As Date()
            Get
                Return ItemLastRun_
            End Get
            Set(value As Date())
                ItemLastRun_ = value
            End Set
        End Property

        Public Property nbrPending As Integer
            Get
                Return nbrPending_
            End Get
            Set(value As Integer)
                nbrPending_ = value
            End Set
        End Property

        Public Property nbrRunOK As Integer
            Get
                Return nbrRunOK_
            End Get
            Set(value As Integer)
                nbrRunOK_ = value
            End Set
        End Property

        Public Property nbrRunError As Integer
            Get
                Return nbrRunError_
            End Get
            Set(value As Integer)
                nbrRunError_ = value
            End Set
        End Property

        ''' <summary>
        ''' Creates an empty instance for building a new list. ListHeader stays Nothing, so
        ''' SaveTaskList creates a header and inserts it.
        ''' </summary>
        Public Sub New()
            m_TaskListDAO = New CLS_TASKLIST_HDR()
            m_TaskItemDAO = New CLS_TASKLIST_DET()
        End Sub

        ''' <summary>
        ''' Loads the header and items for TaskId at once. A load failure surfaces as the wrapped
        ''' exception from GetTaskList, so construction fails.
        ''' </summary>
        Public Sub New(TaskId As Integer)
            m_TaskListDAO = New CLS_TASKLIST_HDR()
            m_TaskItemDAO = New CLS_TASKLIST_DET()
            GetTaskList(TaskId)
        End Sub

        ''' <summary>
        ''' Fills the header-derived properties, the parallel arrays and the status counters from
        ''' the database. The constructor is its only caller, so the counters start from zero.
        ''' </summary>
        Private Sub GetTaskList(TaskId As Integer)
            Try
                Me.ListHeader = Me.m_TaskListDAO.GetTaskList(TaskId)
                Dim TaskItem As New CLS_TaskItemInfo
                TaskItem.TaskListId = TaskId
                ' Passes a probe entity whose only assigned field is TaskListId to the item DAO's
                ' FindBy.
                Me.ListDetail = Me.m_TaskItemDAO.FindBy(TaskItem)

                Dim RunStatus As Integer
                ' Both the header and the item list must come back non-Nothing. Otherwise the
                ' thrown message is wrapped again by the Catch below.
                If (Not Me.ListHeader Is Nothing AndAlso Not Me.ListDetail Is Nothing) Then
                    nbrItems_ = Me.ListDetail.Count
                    ' With zero items the header fields are not copied, so Id stays 0 and every
                    ' parallel array stays Nothing.
                    If (nbrItems_ > 0) Then
                        Me.Name = Me.ListHeader.Name
                        Me.Id = TaskId
                        Me.Code = Me.ListHeader.Code
                        Me.Description = Me.ListHeader.Description
                        Me.currentStep = Me.ListHeader.CurrentStep
                        Me.IsSilenceMode = Me.ListHeader.IsSilenceMode
                        ' Each pass grows every array by one with ReDim Preserve and fills slot
                        ' x-1 from ListDetail(x-1). For 3 items the arrays become sizes 1, 2, then
                        ' 3, with index 0 holding the first item.
                        For x As Integer = 1 To nbrItems_
                            ReDim Preserve MenuItems_(x - 1)
                            ReDim Preserve NextItemSucc_(x - 1)
                            ReDim Preserve NextItemFail_(x - 1)
                            ReDim Preserve ItemDesc_(x - 1)
                            ReDim Preserve ItemTypes(x - 1)
                            ReDim Preserve ItemParams(x - 1)
                            ReDim Preserve ItemRunStatus_(x - 1)
                            ReDim Preserve ItemLastRun_(x - 1)
                            ReDim Preserve ItemPreProc_(x - 1)
                            ReDim Preserve ItemPostProc_(x - 1)

                            ItemDesc_(x - 1) = Me.ListDetail(x - 1).ItemDescription
                            ItemTypes(x - 1) = Me.ListDetail(x - 1).ItemTypeId
                            ItemParams(x - 1) = Me.ListDetail(x - 1).ItemParam
                            ItemPreProc_(x - 1) = Me.ListDetail(x - 1).InputVariables
                            ItemPostProc_(x - 1) = Me.ListDetail(x - 1).OutputVariables
                            NextItemSucc_(x - 1) = Me.ListDetail(x - 1).NextItemSucc
                            NextItemFail_(x - 1) = Me.ListDetail(x - 1).NextItemFail
                            RunStatus = Me.ListDetail(x - 1).ExecutionStatus
                            '-- Obtener la informacion detallada de la lista
                            ItemRunStatus_(x - 1) = RunStatus
                            ItemLastRun_(x - 1) = Me.ListDetail(x - 1).LastExecution

                            ' A status outside 0..2 increments no counter. For example, statuses
                            ' {0, 1, 7} give one pending and one OK, so the three counters sum to
                            ' 2 while nbrItems_ is 3.
                            If (RunStatus = ItemRunStatusPending) Then
                                nbrPending_ += 1
                            End If
                            If (RunStatus = ItemRunStatusOK) Then
                                nbrRunOK_ += 1
                            End If
                            If (RunStatus = ItemRunStatusError) Then
                                nbrRunError_ += 1
                            End If
                        Next
                    End If
                Else
                    Throw New Exception("No pudo obtener los datos de la lista.")
                End If
            Catch ex As Exception
                ' Re-thrown as a new Exception that carries only the prefixed message text, not
                ' the original exception object. Every wrapper of this shape in the class does the
                ' same.
                Dim msgError As String
                msgError = String.Format("CLS_TAB_EST.GetTaskList: {0}", ex.Message)
                Console.WriteLine(msgError)
                Throw New Exception(msgError)
            End Try
        End Sub

        ''' <summary>
        ''' Maps ItemRunStatus_(index) to its display text, and returns "???" for any other code. It
        ''' reflects statuses as loaded, not later updates. An index outside the array raises
        ''' IndexOutOfRangeException.
        ''' </summary>
        Public Function StringItemRunStatus(index As Integer) As String
            If (Me.ItemRunStatus_(index) = 0) Then
                Return StringItemRunStatusPending
            ElseIf (Me.ItemRunStatus_(index) = 1) Then
                Return StringItemRunStatusOK
            ElseIf (Me.ItemRunStatus_(index) = 2) Then
                Return StringItemRunStatusError
            Else
                Return "???"
            End If
        End Function

        ''' <summary>
        ''' Maps the caller's runStatus to a stored outcome: Pending (0) counts as success and
        ''' becomes OK (1), and any other value becomes Error (2). For example, runStatus 0 yields
        ''' "Ejecutada OK", and runStatus 3 yields "Ejecutada Error". itemOrder is a zero-based
        ''' index into ListDetail, not the stored ItemOrder. The new status text and timestamp go
        ''' back through the ByRef arguments.
        ''' </summary>
        Private Function UpdateRunItem(ItemId As Integer, runStatus As Integer, itemOrder As Integer, ByRef newStatus As String, ByRef newDate As Date, interactiveMode As Integer) As Integer
            Dim newStatus_ As Integer
            Dim msgError = ""
            ' newDate starts as the Date default and receives the stamped execution time only
            ' after the DAO update succeeds.
            newDate = Nothing
            Try
                If (runStatus = ItemRunStatusPending) Then
                    newStatus_ = ItemRunStatusOK
                    newStatus = StringItemRunStatusOK
                Else
                    newStatus_ = ItemRunStatusError
                    newStatus = StringItemRunStatusError
                End If
                ' Throws ArgumentOutOfRangeException if itemOrder is not a valid ListDetail index;
                ' the Catch wraps it.
                Dim ListElement As CLS_TaskItemInfo = Me.ListDetail.Item(itemOrder)
                ListElement.ExecutionStatus = newStatus_
                ListElement.LastExecution = Now
                Me.m_TaskItemDAO.Update(ListElement)
                newDate = ListElement.LastExecution
                msgError = ListElement.ItemDescription
                ' interactiveMode 1 logs event type 4, and any other value logs 3. The raw
                ' runStatus, not the stored code, becomes the event result. A logging failure
                ' returns -1 inside insertLogEntry and does not stop this method.
                insertLogEntry(IIf(interactiveMode = 1, LogExecuteStep, LogExecuteStepSeq), "Ejecucion paso: " + msgError, ItemId, msgError, itemOrder, runStatus)

            Catch ex As Exception
                Dim msgError_ As String
                msgError_ = String.Format("CLS_TaskList.UpdateRunItem: {0}", ex.Message)
                Console.WriteLine(msgError_)
                Throw New Exception(msgError_)
            End Try
        End Function

        ''' <summary>
        ''' Stores the given step in the header and returns whatever the header DAO's Update
        ''' returns. It needs a loaded ListHeader; if ListHeader is Nothing, the resulting
        ''' NullReferenceException is wrapped.
        ''' </summary>
        Public Function UpdateNextStep(currentStep As Integer) As Integer
            Try
                Me.ListHeader.CurrentStep = currentStep
                Return Me.m_TaskListDAO.Update(Me.ListHeader)
            Catch ex As Exception
                Dim msgError As String
                msgError = String.Format("CLS_TAB_EST.UpdateNextStep: {0}", ex.Message)
                Console.WriteLine(msgError)
                Throw New Exception(msgError)
            End Try
        End Function
        ''' <summary>
        ''' Sets every non-Nothing item back to Pending and stamps LastExecution with the reset
        ''' time, not a cleared date. It then resets the header step to 0 and logs event 5. Items
        ''' are persisted one by one before the header, so a failure partway leaves earlier items
        ''' already reset and the header unchanged. The parallel arrays and counters are not
        ''' refreshed.
        ''' </summary>
        Public Sub ResetList()
            Try
                For Each TaskItem As CLS_TaskItemInfo In Me.ListDetail
                    If Not TaskItem Is Nothing Then
                        TaskItem.ExecutionStatus = 0
                        TaskItem.LastExecution = Now
                        Me.m_TaskItemDAO.Update(TaskItem)
                    End If
                Next

                Me.ListHeader.CurrentStep = 0
                Me.m_TaskListDAO.Update(Me.ListHeader)
                insertLogEntry(LogResetList, "Restablecer lista: " + Me.Name, 0, "", 0, 0)
            Catch ex As Exception
                Dim msgError As String
                msgError = String.Format("CLS_TAB_EST.ResetList: {0}", ex.Message)
                Console.WriteLine(msgError)
                Throw New Exception(msgError)
            End Try
        End Sub

        ''' <summary>
        ''' Always builds a fresh header from the current properties and inserts it, discarding any
        ''' loaded header. Items are created only when the returned id is positive. ItemDesc,
        ''' ItemTypes, ItemParams and ItemPreProc_ must each be at least as long as MenuItems_.
        ''' ListDetail must already exist because each new item is added to it.
        ''' </summary>
        Public Function InsertTaskList() As Integer
            Try
                Me.ListHeader = New CLS_TaskListInfo With {.Code = Me.Code, .Name = Me.Name, .Description = Me.Description, .IsSilenceMode = Me.IsSilenceMode}
                Dim id As Integer = Me.m_TaskListDAO.Insert(Me.ListHeader)
                If id > 0 Then
                    For i As Integer = 0 To Me.MenuItems_.Length - 1
                        ' Nothing slots are skipped but still consume an index, so ItemOrder can
                        ' have gaps. For example, slots {A, Nothing, C} produce orders 1 and 3.
                        ' Successor values and OutputVariables are not copied on this path.
                        If Not Me.MenuItems_(i) Is Nothing Then
                            Dim taskItem As New CLS_TaskItemInfo()
                            With taskItem
                                .TaskListId = id
                                If Not MenuItems(i) Is Nothing Then
                                    .ItemId = Me.MenuItems(i).Id
                                End If
                                .ItemDescription = Me.ItemDesc(i)
                                .ItemTypeId = Me.ItemTypes(i)
                                .ItemParam = Me.ItemParams(i)
                                .ItemOrder = i + 1
                                If Not Me.ItemPreProc_(i) Is Nothing Then
                                    .InputVariables = Me.ItemPreProc_(i)
                                End If
                            End With
                            Me.m_TaskItemDAO.Insert(taskItem)
                            Me.ListDetail.Add(taskItem)
                        End If
                    Next
                End If
                Return id
            Catch ex As Exception
                Dim msgError As String
                msgError = String.Format("CLS_TAB_EST.InsertTaskList: {0}", ex.Message)
                Console.WriteLine(msgError)
                Throw New Exception(msgError)
            End Try
        End Function
        ''' <summary>
        ''' Rewrites the header when one is loaded, resetting its step to 0. The return value is set
        ''' only in that branch and is otherwise 0. It then deletes the rows for the items currently
        ''' in ListDetail, keyed by their stored TaskListId and ItemOrder, and inserts one row per
        ''' MenuItems_ slot with 1-based ItemOrder. Database rows that are not in ListDetail are not
        ''' deleted by this method.
        ''' </summary>
        Public Function UpdateTaskList() As Integer
            Try
                If Not Me.ListHeader Is Nothing Then
                    Me.ListHeader.Code = Me.Code
                    Me.ListHeader.Name = Me.Name
                    Me.ListHeader.Description = Me.Description
                    Me.ListHeader.CurrentStep = 0
                    Me.ListHeader.IsSilenceMode = Me.IsSilenceMode
                    UpdateTaskList = Me.m_TaskListDAO.Update(Me.ListHeader)
                End If
                'Deleting tasks of list header
                If Not Me.ListDetail Is Nothing Then
                    For Each ListItem As CLS_TaskItemInfo In Me.ListDetail
                        If Not ListItem Is Nothing Then
                            Me.m_TaskItemDAO.Delete(ListItem.TaskListId, ListItem.ItemOrder)
                        End If
                    Next
                    ' Cleared only after the delete loop, because the deletes read each entity's
                    ' keys from the list.
                    Me.ListDetail.Clear()
                End If
                'Inserting again the list of tasks
                For i As Integer = 0 To Me.MenuItems_.Length - 1
                    Dim taskItem As New CLS_TaskItemInfo()
                    With taskItem
                        .TaskListId = Me.Id
                        If Not Me.MenuItems_(i) Is Nothing Then
                            .ItemId = Me.MenuItems_(i).Id
                        End If
                        .ItemDescription = Me.ItemDesc(i)
                        .ItemTypeId = Me.ItemTypes(i)
                        .ItemParam = Me.ItemParams(i)
                        .ItemOrder = i + 1
                        .InputVariables = Me.ItemPreProc_(i)
                        .OutputVariables = Me.ItemPostProc_(i)
                        .NextItemSucc = Me.NextItemSucc_(i)
                        .NextItemFail = Me.NextItemFail_(i)
                    End With
                    Me.m_TaskItemDAO.Insert(taskItem)
                    Me.ListDetail.Add(taskItem)
                Next
            Catch ex As Exception
                Dim msgError As String
                msgError = String.Format("CLS_TAB_EST.UpdateTaskList: {0}", ex.Message)
                Console.WriteLine(msgError)
                Throw New Exception(msgError)
            End Try
        End Function

        ''' <summary>
        ''' Validates first; ConfigurationIsValid either returns True or throws, so the save body
        ''' runs whenever no exception occurs. It creates or reuses the header, stamps CreationUser,
        ''' inserts the header when its Id is 0 or updates it otherwise, then clears every stored
        ''' item of that list and re-inserts ListDetail in order. Returns the header id.
        ''' </summary>
        Public Function SaveTaskList() As Integer
            Try
                If Me.ConfigurationIsValid() Then
                    '-- Obtener la cabecera
                    If Me.ListHeader Is Nothing Then
                        Me.ListHeader = New CLS_TaskListInfo
                    End If
                    Me.ListHeader.Code = Me.Code
                    Me.ListHeader.Name = Me.Name
                    Me.ListHeader.Description = Me.Description
                    Me.ListHeader.CurrentStep = 0
                    Me.ListHeader.IsSilenceMode = Me.IsSilenceMode
                    Me.ListHeader.CreationUser = gUsuario.Iniciales

                    '-- Si el id es cero es porque es una lista nueva
                    If Me.ListHeader.Id = 0 Then
                        ' The new id is kept on ListHeader.Id, so a second save of the same
                        ' instance takes the update branch.
                        Me.ListHeader.Id = Me.m_TaskListDAO.Insert(Me.ListHeader)
                    Else
                        Me.m_TaskListDAO.Update(Me.ListHeader)
                    End If

                    '-- Borramos todos los tareas de la lista desde la abse de datos.
                    Me.m_TaskItemDAO.ClearItems(Me.ListHeader.Id)
                    For index As Integer = 0 To Me.ListDetail.Count - 1
                        Dim task As CLS_TaskItemInfo = Me.ListDetail(index)
                        ' Renumbers ItemOrder to the zero-based list position and mutates the
                        ' in-memory entities. InsertTaskList and UpdateTaskList store 1-based
                        ' orders instead, which matters to SavePrevProc, because it looks items up
                        ' by stored ItemOrder.
                        task.ItemOrder = index
                        task.TaskListId = Me.ListHeader.Id
                        Me.m_TaskItemDAO.Insert(task)
                    Next
                    Return Me.ListHeader.Id
                End If
            Catch ex As Exception
                Dim msgError As String
                msgError = String.Format("CLS_TaskList.SaveTaskList: {0}", ex.Message)
                Console.WriteLine(msgError)
                Throw New Exception(msgError)
            End Try

        End Function

        ''' <summary>
        ''' Reports failure by throwing with a user-facing message and never returns False. Code and
        ''' Name are required, and there must be at least one item. Each item needs a description.
        ''' An item with ItemId 0 (not tied to a menu option) also needs a non-empty ItemParam and
        ''' an ItemTypeId above 0. For example, ItemId 0 with ItemTypeId 0 fails the type check,
        ''' while ItemId 12 with neither passes.
        ''' </summary>
        Public Function ConfigurationIsValid() As Boolean
            If String.IsNullOrEmpty(Me.Code) Then
                Throw New Exception("Debe especificar la clave de la lista de tareas.")
            End If
            If String.IsNullOrEmpty(Me.Name) Then
                Throw New Exception("Debe especificar el nombre de la lista de tareas.")
            End If
            If Me.ListDetail Is Nothing OrElse Me.ListDetail.Count <= 0 Then
                Throw New Exception("Debe configurar al menos una tarea en la lista.")
            End If
            For Each task As CLS_TaskItemInfo In Me.ListDetail
                If String.IsNullOrEmpty(task.ItemDescription) Then
                    Throw New Exception("Existe una tarea mal configurada.")
                End If
                If task.ItemId = 0 AndAlso String.IsNullOrEmpty(task.ItemParam) Then
                    Throw New Exception(String.Format("La tarea:[{0}] está mal configurada.", task.ItemDescription))
                End If

                If task.ItemId = 0 AndAlso task.ItemTypeId <= 0 Then
                    Throw New Exception(String.Format("Debe especificar el tipo de la tarea: [{0}].", task.ItemDescription))
                End If

            Next
            Return True
        End Function

        ''' <summary>
        ''' Writes one log row stamped with the list's Id and Name, the current user's initials and
        ''' the current time, and returns the result of the log entity's Insert. A failure does not
        ''' throw: it shows a modal error box and returns -1. InitTaskListExecution passes that -1
        ''' up and Pre_ProcessTask_Item checks for it.
        ''' </summary>
        Public Function insertLogEntry(eventType As Integer, eventDesc As String, ItemId As Integer, ItemDesc As String, ItemOrder As Integer, eventResult As Integer) As Integer
            Try
                Dim LogEntry_ As New CLS_TASKLIST_LOG
                With LogEntry_
                    .TaskList_id = Me.Id
                    .TaskList_Name = Me.Name
                    .Item_Id = ItemId
                    .Item_Desc = ItemDesc
                    .Item_Order = ItemOrder
                    .Event_Type = eventType
                    .Event_Date = Now
                    .Event_User = gUsuario.Iniciales
                    .Event_Desc = eventDesc
                    .Event_Result = eventResult
                    insertLogEntry = .Insert
                End With
            Catch ex As Exception
                MessageBox.Show("Error en funcion insertLogEntry: " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                insertLogEntry = -1
            End Try
        End Function

        ''' <summary>
        ''' Reads the item fresh from the database by this list's Id and the given stored ItemOrder,
        ''' replaces its InputVariables with s, and returns the DAO update result. ItemPreProc_ and
        ''' ListDetail in memory keep the old text. A missing item raises an exception naming the
        ''' order and list.
        ''' </summary>
        Public Function SavePrevProc(s As String, itemId As Integer, itemOrder As Integer) As Integer
            Try
                Dim taskItem As CLS_TaskItemInfo = Me.m_TaskItemDAO.GetTaskListItem(Me.Id, itemOrder)
                If Not taskItem Is Nothing Then
                    taskItem.InputVariables = s
                    Return Me.m_TaskItemDAO.Update(taskItem)
                Else
                    Throw New Exception(String.Format("No existe el elemento {0} de la lista {1}", itemOrder, Me.Id))
                End If
            Catch ex As Exception
                Dim msgError As String
                msgError = String.Format("CLS_TAB_EST.Delete: {0}", ex.Message)
                Console.WriteLine(msgError)
                Throw New Exception(msgError)
            End Try
        End Function

        '============= Funciones para Ejecutar la Lista de TAREAS ============================================================================
        'Inicia la ejecucion de la lista
        Public Function InitTaskListExecution(GlobalVars As String()) As Integer
            ' Starts an execution by creating a new session store and seeding it with the session
            ' id, start time, caller globals and current-user values. An existing session is
            ' replaced without calling CloseSession. Returns the log insert result for the begin
            ' event, which is -1 if logging failed.
            Dim result = 0
            Try
                objSession = New eBook.BusinessLayer.CLS_SESS_VARS()
                objSession.putVar(ModuleName + "SESSION_ID", objSession.getSessionId())
                objSession.putVar(ModuleName + "LIST_START_DATE", Format(Now(), DateFormat))
                '-- Pasamos las variables globales que vienen del llamado directo.
                If Not GlobalVars Is Nothing AndAlso GlobalVars.Length > 0 Then
                    ' Global values are keyed by their zero-based array position, and Nothing
                    ' entries are skipped without renumbering. For example, {"a", Nothing, "c"}
                    ' stores GLOBAL_VAR_0 and GLOBAL_VAR_2.
                    For index = 0 To GlobalVars.Length - 1
                        If Not GlobalVars(index) Is Nothing Then
                            objSession.putVar(String.Format("{0}GLOBAL_VAR_{1}", ModuleName, index), GlobalVars(index))
                        End If
                    Next
                End If
                '-- Pasamos los datos del usuario alctual.
                objSession.putVar(UserVarsModule + "LOGGED_USER", gUsuario.Iniciales)
                ' The current user object is cast to CLS_ELEMENTO to read Nivel; an object of
                ' another type makes the cast throw InvalidCastException.
                objSession.putVar(UserVarsModule + "USER_LEVEL", CType(gUsuario, LORVAVEX.EVRERA.Classes.CLS_ELEMENTO).Nivel)
                objSession.putVar(UserVarsModule + "USER_POSITION", gUsuario.PositionCode)
                objSession.putVar(UserVarsModule + "USER_GROUP", gUsuario.GroupCode)
                ' A Nothing user code is stored as an empty string.
                objSession.putVar(UserVarsModule + "USER_CODE", IIf(IsNothing(gUsuario.Codigo), "", gUsuario.Codigo))
                objSession.putVar(UserVarsModule + "USER_SUPERVISOR", gUsuario.IdJefe)
                result = insertLogEntry(LogBeginExecuteListSeq, "Inicio Ejecucion Lista: " + Me.Name, 0, "", 0, 0)
                Return result
            Catch ex As Exception
                Dim msgError As String
                msgError = String.Format("CLS_TAB_EST.InitTaskListExecution: {0}", ex.Message)
                Console.WriteLine(msgError)
                Throw New Exception(msgError)
            End Try

        End Function

        ''' <summary>
        ''' Si la session id es mayor que 0
        ''' </summary>
        ''' <returns>Return  1 si todo salio bien 
        ''' 0 si no habia nada que procesar
        ''' es menmor de 0 si hubo errores </returns>
        Public Function Pre_ProcessTask_Item(step_ As Integer) As Integer
            ' Returns -1 when there are no menu slots, when step_ is not below their count, or
            ' when a session started here failed to log. Returns 0 when there is no session, when
            ' the session id is not positive, or when the step has no input text. Otherwise
            ' returns the loop counter described below. step_ is zero-based.
            Dim Result As Integer
            Dim SubSteps As String()
            Dim j As Integer
            Dim sessionid As Integer
            Dim bol As Boolean

            Try

                If Not Me.MenuItems_ Is Nothing AndAlso step_ < Me.MenuItems.Length Then
                    ' Starts a session lazily on the first call. When a session already exists,
                    ' Result stays 0 and passes the next check.
                    If objSession Is Nothing Then
                        Result = Me.InitTaskListExecution(Nothing)
                    End If
                    If Result < 0 Then
                        Return -1
                    End If
                    If objSession Is Nothing Then
                        Return 0
                    End If
                    sessionid = Me.objSession.getSessionId()
                    If (sessionid <= 0) Then
                        Return 0
                    End If ' si no hay session activa terminamos los pre procesos.
                    If (ItemPreProc_(step_) Is Nothing) Then
                        Return 0
                    End If 'No hay nada que procesar si no hay nada
                    If (ItemPreProc_(step_).Length = 0) Then
                        Return 0
                    End If
                    '-- Ejecutar el paso
                    objSession.putVar("LISTA.STEP_ID", (step_ + 1))
                    ' Only segments followed by a ';' are processed, because the loop stops one
                    ' short of the last piece. "A=\"x\";B=C;" splits into three pieces, handles
                    ' two, and returns 3. "A=\"x\"" without a terminator handles none and returns
                    ' 1.
                    SubSteps = ItemPreProc_(step_).Split(";")
                    For j = 1 To SubSteps.Length - 1
                        Dim info() As String
                        Dim VarName As String
                        Dim VarValue As String
                        Dim varMemoria As String = ""
                        ' Only the first two '=' in a segment count. "A=x=y" gives the value
                        ' "x=y", but in "A=x=y=z" the text "=z" is dropped.
                        info = SubSteps(j - 1).Split("=")
                        If info.Length > 2 Then
                            info(1) = info(1) + "=" + info(2)
                        End If
                        ' Segments with no '=' are skipped.
                        If info.Length < 2 Then
                            Continue For
                        End If
                        VarName = info(0)
                        ' A value starting with a double quote is a literal: the first and last
                        ' characters are stripped, so "\"abc\"" yields abc. A lone quote fails the
                        ' Substring and becomes "". An empty right side, as in "A=", makes
                        ' Substring(0, 1) throw, and the outer Catch turns that into an exception.
                        If info(1).Substring(0, 1) = """" Then
                            Try
                                VarValue = info(1).Substring(1, info(1).Length - 2)
                            Catch ex As Exception
                                VarValue = ""
                            End Try
                        Else
                            ' Any other right side is treated as the name of an existing session
                            ' variable, and that variable's value is copied. The Boolean flag
                            ' filled by getVar is not inspected.
                            varMemoria = info(1)
                            VarValue = objSession.getVar(varMemoria, bol)
                        End If
                        objSession.putVar(VarName, VarValue)
                    Next
                    Return j
                Else
                    'Vizualización en consola para el debug
                    Console.WriteLine("No va a ser posible ejecutar este paso debido a que se Order del rango de pasos posibles.")
                    ' Covers both a Nothing menu array and a step beyond the last slot.
                    Return -1
                End If

            Catch ex As Exception
                Dim msgError As String
                msgError = String.Format("CLS_TASK_LIST.pre_ProcessTask_Item: {0}", ex.Message)
                Console.WriteLine(msgError)
                Throw New Exception(msgError)
            End Try
        End Function

        ''' <summary>
        ''' step_ is a zero-based ListDetail index; the item's ItemId and description come from that
        ''' entry. Run_Status 0 records success, and any other value records an error, as explained
        ''' in UpdateRunItem. The bitacora entry is pushed after the database update, so if it fails
        ''' the status is already saved and the wrapped exception still propagates. Returns
        ''' UpdateRunItem's result; that function reaches no Return statement, so the value is 0.
        ''' </summary>
        Public Function Post_ProcessTask_Item(step_ As Integer, Run_Status As Integer, ByRef newStatus As String, ByRef newDate As Date, InteractiveMode As Integer) As Integer
            Dim result As Integer

            Try
                result = Me.UpdateRunItem(Me.ListDetail(step_).ItemId, Run_Status, step_, newStatus, newDate, InteractiveMode)
                Dim bitacora As New CLS_Bitacora
                bitacora.PushBitacora(gUsuario.ID, CLS_BitacoraInfo.eType.EjecutaListas, String.Format("{0}.{1}", Me.Name, Me.ListDetail(step_).ItemDescription))
                Return result
            Catch ex As Exception
                Dim msgError As String
                msgError = String.Format("Cls_TaskList.post_ProcessTask_Item: {0}", ex.Message)
                Console.WriteLine(msgError)
                Throw New Exception(msgError)
            End Try
        End Function

        ''' <summary>
        ''' Closes the store and drops it, so the next Pre_ProcessTask_Item call starts a fresh
        ''' session. Errors are only written to the console. If closeSession throws, objSession
        ''' keeps its old value.
        ''' </summary>
        Public Sub CloseSession()
            Try
                If Not Me.objSession Is Nothing Then
                    Me.objSession.closeSession()
                    Me.objSession = Nothing
                End If
            Catch ex As Exception
                System.Console.WriteLine("Error en la función CLS_TASKLIST.CloseSession(" + ex.TargetSite.Name + "): " + ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Returns the open session's id, or the Integer default 0 when no session is open.
        ''' </summary>
        Public Function SessionId() As Integer
            Try
                If Not Me.objSession Is Nothing Then
                    Return Me.objSession.getSessionId
                End If
            Catch ex As Exception
                Dim msgError As String = String.Format("CLS_TaskList.SessionId: {0}", ex.Message)
                Console.WriteLine(msgError)
                Throw New Exception(msgError)
            End Try
        End Function

        ''' <summary>
        ''' Deletes the stored row only when the item already belongs to a saved list (TaskListId
        ''' above 0), then removes the entity from ListDetail if present. Returns True for any
        ''' non-Nothing item and False for Nothing. Remaining items keep their ItemOrder until
        ''' SaveTaskList renumbers them.
        ''' </summary>
        Public Function DeleteTask(TaskItem As CLS_TaskItemInfo) As Boolean
            Try
                If Not TaskItem Is Nothing Then
                    If TaskItem.TaskListId > 0 Then
                        Me.m_TaskItemDAO.Delete(TaskItem.TaskListId, TaskItem.ItemOrder)
                    End If
                    If Me.ListDetail.Contains(TaskItem) Then
                        Me.ListDetail.Remove(TaskItem)
                    End If
                    Return True
                End If
            Catch ex As Exception
                Dim msgError As String
                msgError = String.Format("CLS_TaskList.DeleteTask: {0}", ex.Message)
                Console.WriteLine(msgError)
                Throw New Exception(msgError)
            End Try
        End Function

        ''' <summary>
        ''' Clears the item rows before deleting the header, so a failure in the header delete
        ''' leaves a header with no items. The in-memory state of this instance is not touched.
        ''' </summary>
        Public Function DeleteTaskList(TaskListId As Integer) As Boolean
            Try
                '-- Borramos en cascada todos los tareas de la lista desde la abse de datos.
                Me.m_TaskItemDAO.ClearItems(TaskListId)
                'Deleting task list header and its task list items
                Me.m_TaskListDAO.Delete(TaskListId)
                Return True
            Catch ex As Exception
                Dim msgError As String
                msgError = String.Format("CLS_TAB_EST.Delete: {0}", ex.Message)
                Console.WriteLine(msgError)
                Throw New Exception(msgError)
            End Try
        End Function

        Public Function GetTaskListId(TrasList_Name As String) As Integer
            Return Me.m_TaskListDAO.GetTaskListId(TrasList_Name)
        End Function

        ''' <summary>
        ''' Builds a "Logs" table of date, user and description for one list from log rows found
        ''' with a TaskList_id probe. When there are no entries it returns the empty table, not
        ''' Nothing.
        ''' </summary>
        Public Shared Function GetLogMain(TaskListId As Integer) As DataTable
            Try
                Dim entityLogs As New CLS_TASKLIST_LOG
                entityLogs.TaskList_id = TaskListId

                Dim listLogs As CLS_TASKLIST_LOG() = CLS_TASKLIST_LOG.findBy(entityLogs)

                Dim resultTable As New DataTable("Logs")
                resultTable.Columns.Add("EVENT_DATE", GetType(DateTime))
                resultTable.Columns.Add("EVENT_USER", GetType(String))
                resultTable.Columns.Add("EVENT_DESC", GetType(String))

                Dim row As DataRow
                If (Not listLogs Is Nothing AndAlso listLogs.Length > 0) Then
                    For Each Item As CLS_TASKLIST_LOG In listLogs
                        row = resultTable.NewRow()
                        row("EVENT_DESC") = Item.Event_Desc
                        row("EVENT_DATE") = Item.Event_Date
                        row("EVENT_USER") = Item.Event_User
                        resultTable.Rows.Add(row)
                    Next
                End If
                Return resultTable
            Catch ex As Exception
                Dim msgError As String
                msgError = String.Format("CLS_TaskList.getLogMain: {0}", ex.Message)
                Console.WriteLine(msgError)
                Throw New Exception(msgError)
            End Try
        End Function

        Public Function GetSimpleHelpTable() As System.Data.DataTable
            Return Me.m_TaskListDAO.GetSimpleHelpTable()
        End Function

        Public Function FindBy(TaskList As CLS_TaskListInfo) As List(Of CLS_TaskListInfo)
            Return Me.m_TaskListDAO.FindBy(TaskList)
        End Function

        '========== Metodos para manejar las variables  ==============================================
        Public Shared Function GetModuleVars(moduleName As String, varMode As String) As DataTable
            ' Lists catalogue variables that match a module name and mode. On any error it prints
            ' a generic console line and returns Nothing instead of throwing.
            Try

                Dim listVars As CLS_SESS_VARS_CAT()
                Dim entityVars As CLS_SESS_VARS_CAT

                '-- Estructura del resultado.
                Dim table As New DataTable()
                ' index1 is never assigned here, so it holds DBNull in every row; only
                ' GetPriorModuleVars fills it.
                table.Columns.Add("index1", GetType(Integer))
                table.Columns.Add("module_name", GetType(String))
                table.Columns.Add("var_name", GetType(String))
                table.Columns.Add("var_desc", GetType(String))
                table.Columns.Add("var_type", GetType(String))
                table.Columns.Add("create_date", GetType(Date))
                table.Columns.Add("var_mode", GetType(String))

                '-- Consulta de la informacion.
                entityVars = New CLS_SESS_VARS_CAT()
                entityVars.Module_Name = moduleName
                entityVars.Var_Mode = varMode
                listVars = CLS_SESS_VARS_CAT.findBy(entityVars)
                '-- Lenado.
                If Not listVars Is Nothing AndAlso listVars.Length > 0 Then
                    Dim row As DataRow
                    For Each vars As CLS_SESS_VARS_CAT In listVars
                        If Not vars Is Nothing Then
                            row = table.NewRow
                            row("module_name") = vars.Module_Name
                            row("var_name") = vars.Var_Name
                            row("var_desc") = vars.Var_Desc
                            row("var_type") = vars.Var_Type
                            row("create_date") = vars.Create_Date
                            row("var_mode") = vars.Var_Mode
                            table.Rows.Add(row)
                        End If
                    Next
                End If
                table.TableName = "ModuleVars"
                Return table
            Catch ex As Exception
                Console.WriteLine("Error en funcion CLS_TASK_LIST.getModuleVars")
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Collects catalogue variables for several modules into one table and tags each row with
        ''' its module's 1-based position in moduleNames. For example, {"LISTA", "USER"} gives LISTA
        ''' rows index1 1 and USER rows index1 2. An empty array returns Nothing rather than an
        ''' empty table, and errors also return Nothing.
        ''' </summary>
        Public Shared Function GetPriorModuleVars(moduleNames As String(), varMode As String) As DataTable
            Dim result As DataTable = Nothing
            Try
                Dim model As New DataTable()
                model.Columns.Add("index1", GetType(Integer))
                model.Columns.Add("module_name", GetType(String))
                model.Columns.Add("var_name", GetType(String))
                model.Columns.Add("var_desc", GetType(String))
                model.Columns.Add("var_type", GetType(String))
                model.Columns.Add("create_date", GetType(Date))
                model.Columns.Add("var_mode", GetType(String))
                If (moduleNames.Length > 0) Then
                    ' Clone copies only the column layout, without rows.
                    result = model.Clone()

                    Dim entityVars As CLS_SESS_VARS_CAT
                    Dim listVars As CLS_SESS_VARS_CAT()
                    Dim rowResult As DataRow
                    For index As Integer = 1 To moduleNames.Length
                        entityVars = New CLS_SESS_VARS_CAT()
                        entityVars.Module_Name = moduleNames(index - 1)
                        entityVars.Var_Mode = varMode
                        listVars = CLS_SESS_VARS_CAT.findBy(entityVars)
                        If Not listVars Is Nothing AndAlso listVars.Length > 0 Then
                            For Each vars As CLS_SESS_VARS_CAT In listVars
                                ' Rows whose Module_Name is blank after trimming are left out.
                                If Not vars Is Nothing AndAlso vars.Module_Name.Trim() <> String.Empty Then
                                    rowResult = result.NewRow()
                                    rowResult("index1") = index
                                    rowResult("module_name") = vars.Module_Name
                                    rowResult("var_name") = vars.Var_Name
                                    rowResult("var_desc") = vars.Var_Desc
                                    rowResult("var_type") = vars.Var_Type
                                    rowResult("create_date") = vars.Create_Date
                                    rowResult("var_mode") = vars.Var_Mode
                                    result.Rows.Add(rowResult)
                                End If
                            Next
                        End If
                    Next
                End If
                Return result
            Catch ex As Exception
                Console.WriteLine("Error en funcion CLS_TASK_LIST.getPriorModuleVars: " + ex.Message)
                Return Nothing
            End Try

        End Function

        ''' <summary>
        ''' Uses an empty probe to fetch the whole catalogue. The table is created only when at
        ''' least one variable comes back. With an empty catalogue the TableName assignment on
        ''' Nothing lands in the Catch, so both the empty case and errors return Nothing.
        ''' </summary>
        Public Shared Function GetAllModuleVars() As DataTable
            Dim resultTable As DataTable = Nothing
            Try
                Dim listVars As CLS_SESS_VARS_CAT() = CLS_SESS_VARS_CAT.findBy(New CLS_SESS_VARS_CAT())

                If Not listVars Is Nothing AndAlso listVars.Length > 0 Then
                    resultTable = New DataTable()
                    resultTable.Columns.Add("index1", GetType(Integer))
                    resultTable.Columns.Add("module_name", GetType(String))
                    resultTable.Columns.Add("var_name", GetType(String))
                    resultTable.Columns.Add("var_desc", GetType(String))
                    resultTable.Columns.Add("var_type", GetType(String))
                    resultTable.Columns.Add("create_date", GetType(Date))
                    resultTable.Columns.Add("var_mode", GetType(String))

                    Dim row As DataRow
                    For Each vars As CLS_SESS_VARS_CAT In listVars
                        If Not vars Is Nothing Then
                            row = resultTable.NewRow()
                            row("module_name") = vars.Module_Name
                            row("var_name") = vars.Var_Name
                            row("var_desc") = vars.Var_Desc
                            row("var_type") = vars.Var_Type
                            row("create_date") = vars.Create_Date
                            row("var_mode") = vars.Var_Mode
                            resultTable.Rows.Add(row)
                        End If
                    Next
                End If
                resultTable.TableName = "AllModuleVars"
                Return resultTable
            Catch ex As Exception
                Console.WriteLine("Error en funcion CLS_TASK_LIST.getAllModuleVars")
                Return Nothing
            End Try

        End Function

        'valida si la opcion del menú puede ser agregado como elemento de una lista
        Public Shared Function ValidateMenuElementForList(OptionId As Integer) As String
            ' Returns "" when the menu option can be used as a list item, and an error message
            ' otherwise; it never throws. An option that cannot be loaded or has Id 0 or less is
            ' rejected. So is an option whose ItemType equals the "LISTA" option type's Id, which
            ' keeps a task list from being nested inside another. Any exception, including a
            ' missing "LISTA" type, comes back as message text.
            Dim msgError = ""
            Try
                Dim option_ As CLS_MenuOptionInfo
                Dim menuFileDAO As New CLS_MENU_FILE
                option_ = menuFileDAO.GetEntityObject(OptionId, False)

                If Not option_ Is Nothing AndAlso option_.Id > 0 Then
                    Dim typeDAO As New CLS_OptionType
                    Dim typeInfo As CLS_OptionTypeInfo = typeDAO.GetEntityObject("LISTA")
                    If option_.ItemType = typeInfo.Id Then
                        Console.WriteLine("No puede seleccionar un elemento tipo lista de tareas.")
                        msgError = "No puede seleccionar un elemento tipo lista de tareas."
                        Return msgError
                    End If
                    Return ""
                End If
                Console.WriteLine("No fue posible crear el objeto probablemente es un carpeta.")
                msgError = "El elemento seleccionado no es un elemento válido"
                Return msgError
            Catch ex As Exception
                Console.WriteLine("Error en la función CLS_TASKLIST.ValidateMenuElementForList(" + ex.TargetSite.Name + "): " + ex.Message)
                msgError = "Ocurrio un error en la funcion CLS_TASKLIST.ValidateMenuElementForList: " + ex.Message
                Return msgError
            End Try
        End Function

        ''' <summary>
        ''' Delegates the name lookup for the given list id to the header DAO.
        ''' </summary>
        Public Function GetTaskListName(TaskList_Id As Integer) As String
            Return Me.m_TaskListDAO.GetTaskListName(TaskList_Id)
        End Function

    End Class
End Namespace
