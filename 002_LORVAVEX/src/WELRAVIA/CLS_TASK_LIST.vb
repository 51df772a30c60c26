' Loads and saves an ordered list of task items, stored as one header row and several detail rows,
' and writes an event log for that list. Loading fills parallel arrays indexed by item position
' and tallies the items per run status. The save methods rebuild SQL batches from those arrays and
' from the list's id and name. updateRunItem, updateNextStep and resetList change only the stored
' run state, not the loaded arrays or counters, and each logs through insertLogEntry. The shared
' methods read list headers and session-variable catalog rows without needing a loaded list.
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports System.Windows.Forms

Namespace WELRAVIA
Public Class CLS_TASK_LIST
    ''' <summary>
    ''' getTaskList grows MenuItems_, NextItemSucc_, NextItemFail_, ItemDesc_, ItemRunStatus_,
    ''' ItemLastRun_, ItemPreProc_ and ItemPostProc_ together. Index k of each array therefore
    ''' refers to the same detail row, the one at position k+1 in ITEM_ORDER.
    ''' </summary>
    Dim MenuItems_() As CLS_MENU_ITEM
    ''' <summary>
    ''' Holds the row count after loading, or -1 when the query returned no table or failed.
    ''' </summary>
    Dim nbrItems_ As Integer
    Dim currentStep_ As Integer

    Dim TaskListId_ As Integer
    Dim TaskListDesc_ As String
    Dim ItemOrder_() As Integer
    Dim NextItemSucc_() As Integer
    Dim NextItemFail_() As Integer
    Dim ItemDesc_() As String
    Dim ItemRunStatus_() As Integer
    Dim ItemLastRun_() As Date
    Dim ItemPreProc_() As String
    Dim ItemPostProc_() As String
    Dim nbrPending_ As Integer
    Dim nbrRunOK_ As Integer
    Dim nbrRunError_ As Integer
    ''' <summary>
    ''' These are the numeric run states stored in RUN_STATUS. The string constants below are their
    ''' display texts, paired up by StringItemRunStatus.
    ''' </summary>
    Public Const ItemRunStatusPending = 0
    Public Const ItemRunStatusOK = 1
    Public Const ItemRunStatusError = 2
    Public Const StringItemRunStatusPending = "Pendiente"
    Public Const StringItemRunStatusOK = "Ejecutada OK"
    Public Const StringItemRunStatusError = "Ejecutada Error"

    Public Const DateFormat = "dd/mm/yyyy hh:nn:ss"
    ''' <summary>
    ''' Event type codes written to EVENT_TYPE of the log. updateRunItem writes 4 for interactive
    ''' runs and 3 otherwise, and resetList writes 5.
    ''' </summary>
    Public Const LogBeginExecuteListSeq = 1
    Public Const LogEndExecuteListSeq = 2
    Public Const LogExecuteStepSeq = 3
    Public Const LogExecuteStep = 4
    Public Const LogResetList = 5
    Public Const LogCancelExecuteList = 6


    Public Property TaskListId As Integer
        Get
            Return TaskListId_
        End Get
        Set(ByVal value As Integer)
            TaskListId_ = value
        End Set
    End Property
    Public Property TaskListDesc As String
        Get
            Return TaskListDesc_
        End Get
        Set(ByVal value As String)
            TaskListDesc_ = value
        End Set
    End Property
    Public Property currentStep As Integer
        Get
            Return currentStep_
        End Get
        Set(ByVal value As Integer)
            currentStep_ = value
        End Set
    End Property
    Public Property NbrItems As Integer
        Get
            Return nbrItems_
        End Get
        Set(ByVal value As Integer)
            nbrItems_ = value
        End Set
    End Property
    Public Property MenuItems As CLS_MENU_ITEM()
        Get
            Return MenuItems_
        End Get
        Set(ByVal value As CLS_MENU_ITEM())
            MenuItems_ = value
        End Set
    End Property
    Public Property NextItemSucc As Integer()
        Get
            Return NextItemSucc_
        End Get
        Set(ByVal value As Integer())
            NextItemSucc_ = value
        End Set
    End Property
    Public Property NextItemFail As Integer()
        Get
            Return NextItemFail_
        End Get
        Set(ByVal value As Integer())
            NextItemFail_ = value
        End Set
    End Property
    Public Property ItemDesc As String()
        Get
            Return ItemDesc_
        End Get
        Set(ByVal value As String())
            ItemDesc_ = value
        End Set
    End Property

    Public Property ItemPreProc As String()
        Get
            Return ItemPreProc_
        End Get
        Set(ByVal value As String())
            ItemPreProc_ = value
        End Set
    End Property
    Public Property ItemPostProc As String()
        Get
            Return ItemPostProc_
        End Get
        Set(ByVal value As String())
            ItemPostProc_ = value
        End Set
    End Property

    Public Property ItemRunStatus As Integer()
        Get
            Return ItemRunStatus_
        End Get
        Set(ByVal value As Integer())
            ItemRunStatus_ = value
        End Set
    End Property
    Public Property ItemLastRun As Date()
        Get
            Return ItemLastRun_
        End Get
        Set(ByVal value As Date())
            ItemLastRun_ = value
        End Set
    End Property


    Public Property nbrPending As Integer
        Get
            Return nbrPending_
        End Get
        Set(ByVal value As Integer)
            nbrPending_ = value
        End Set
    End Property
    Public Property nbrRunOK As Integer
        Get
            Return nbrRunOK_
        End Get
        Set(ByVal value As Integer)
            nbrRunOK_ = value
        End Set
    End Property
    Public Property nbrRunError As Integer
        Get
            Return nbrRunError_
        End Get
        Set(ByVal value As Integer)
            nbrRunError_ = value
        End Set
    End Property


    Public Sub New()

    End Sub
    ''' <summary>
    ''' The string id is converted to Integer when it is passed to getTaskList, so a non-numeric id
    ''' raises before the loader's own error handling runs.
    ''' </summary>
    Public Sub New(ByVal taskId As String)
        getTaskList(taskId)
    End Sub

    ''' <summary>
    ''' Doubles single quotes so that text can sit inside a quoted SQL literal. Every text value
    ''' spliced into SQL in this class passes through this function.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Reads the header joined to its detail rows in one query, so the header columns repeat on
    ''' each row and are read from the first one. With no rows, the method returns after setting
    ''' nbrItems_ to 0. In that case the id, name and arrays stay unset, apart from the one empty
    ''' MenuItems slot created by the initial ReDim.
    ''' </summary>
    Private Sub getTaskList(ByVal taskId As Integer)
        Dim taskTable As DataTable
        Dim sqlStr As String

        ReDim MenuItems_(0)
        sqlStr = "select h.tasklist_name, h.enabled_status, h.create_date, h.create_user, h.current_step, h.silence_mode, " &
             "d.item_id, d.item_desc, d.pre_proc, d.post_proc, d.next_item_succ, d.next_item_fail, d.run_status, d.last_run  " &
             "from dbTASKLIST_HDR h, dbTASKLIST_DET d " &
             "where h.TASKLIST_ID=d.TASKLIST_ID  and h.TASKLIST_ID=" & taskId &
             " order by d.tasklist_id, d.item_order"
        Try
            taskTable = SqlHelper.ExecuteDatatable(sqlStr, CONFIG.CONN_STRING_SIST)
            If taskTable Is Nothing Then
                nbrItems_ = -1
                Return
            End If
            nbrItems_ = taskTable.Rows.Count
            If nbrItems_ = 0 Then
                Return
            End If
            TaskListDesc_ = taskTable.Rows(0).Item("TASKLIST_NAME")
            TaskListId_ = taskId
            ' A NULL CURRENT_STEP is treated as step 0. The same default applies to the next-step
            ' and run-status columns below, while a NULL LAST_RUN becomes the default Date.
            currentStep = IIf(IsDBNull(taskTable.Rows(0).Item("CURRENT_STEP")), 0, taskTable.Rows(0).Item("CURRENT_STEP"))
            Dim menuItem As CLS_MENU_ITEM
            Dim i As Integer
            Dim ItemRunStatus As Integer
            ' Three detail rows run i=1..3. Each pass grows every array by one, so the rows land
            ' at indexes 0, 1 and 2 in item order.
            For i = 1 To nbrItems_
                ReDim Preserve MenuItems_(i - 1)
                ReDim Preserve NextItemSucc_(i - 1)
                ReDim Preserve NextItemFail_(i - 1)
                ReDim Preserve ItemDesc_(i - 1)
                ReDim Preserve ItemRunStatus_(i - 1)
                ReDim Preserve ItemLastRun_(i - 1)
                ReDim Preserve ItemPreProc_(i - 1)
                ReDim Preserve ItemPostProc_(i - 1)
                ' Only the item id is placed on the menu item; its caption stays empty here.
                menuItem = New CLS_MENU_ITEM("")
                menuItem.ItemConfiguration.MenuId = taskTable.Rows(i - 1)("ITEM_ID")
                MenuItems_(i - 1) = menuItem
                ItemDesc_(i - 1) = taskTable.Rows(i - 1)("ITEM_DESC").ToString.Trim
                ItemPreProc_(i - 1) = taskTable.Rows(i - 1)("PRE_PROC").ToString.Trim
                ItemPostProc_(i - 1) = taskTable.Rows(i - 1)("POST_PROC").ToString.Trim
                NextItemSucc_(i - 1) = IIf(IsDBNull(taskTable.Rows(i - 1)("NEXT_ITEM_SUCC")), 0, taskTable.Rows(i - 1)("NEXT_ITEM_SUCC"))
                NextItemFail_(i - 1) = IIf(IsDBNull(taskTable.Rows(i - 1)("NEXT_ITEM_FAIL")), 0, taskTable.Rows(i - 1)("NEXT_ITEM_FAIL"))
                ItemRunStatus = IIf(IsDBNull(taskTable.Rows(i - 1)("RUN_STATUS")), 0, taskTable.Rows(i - 1)("RUN_STATUS"))
                ItemRunStatus_(i - 1) = ItemRunStatus
                ItemLastRun_(i - 1) = IIf(IsDBNull(taskTable.Rows(i - 1)("LAST_RUN")), Nothing, taskTable.Rows(i - 1)("LAST_RUN"))
                ' Counts add onto the fields' current values, which start at zero for a new
                ' instance. A status outside 0-2 is counted in none of them.
                If ItemRunStatus = ItemRunStatusPending Then nbrPending_ += 1
                If ItemRunStatus = ItemRunStatusOK Then nbrRunOK_ += 1
                If ItemRunStatus = ItemRunStatusError Then nbrRunError_ += 1
            Next
        Catch ex As Exception
            MessageBox.Show("Error en CLS_TASK_LIST.getTaskList: " & ex.Message)
            nbrItems_ = -1
        End Try
    End Sub

    ''' <summary>
    ''' Maps the run status at a zero-based index to its display text, or to ??? for any other
    ''' stored value. An index outside the loaded arrays raises.
    ''' </summary>
    Public Function StringItemRunStatus(ByVal index As Integer) As String
        If ItemRunStatus_(index) = ItemRunStatusPending Then
            Return StringItemRunStatusPending
        ElseIf ItemRunStatus_(index) = ItemRunStatusOK Then
            Return StringItemRunStatusOK
        ElseIf ItemRunStatus_(index) = ItemRunStatusError Then
            Return StringItemRunStatusError
        End If
        Return "???"
    End Function
    ''' <summary>
    ''' Marks one detail row as run: a runStatus of 0 is stored as OK (1) and any other value as
    ''' Error (2). The same batch reads back the server time written to LAST_RUN and the item
    ''' description. The time is returned through newDate, which stays Nothing if no row matches,
    ''' and the description goes into the log entry. The log receives the caller's runStatus
    ''' unchanged as its result. The method returns 0 unless an exception occurs; in that case the
    ''' message is shown and -1 is returned.
    ''' </summary>
    Public Function updateRunItem(ByVal ItemId As Integer, ByVal runStatus As Integer, ByVal itemOrder As Integer, ByRef newStatus As String, ByRef newDate As Date, ByVal interactiveMode As Integer) As Integer
        Dim resRunStatus As Integer
        Dim sqlStr As String
        Dim itemDescription As String = ""
        newDate = Nothing
        Dim DbOperationResult As Integer
        Try
            If runStatus = 0 Then
                resRunStatus = 1
                newStatus = StringItemRunStatusOK
            Else
                resRunStatus = 2
                newStatus = StringItemRunStatusError
            End If

            ' ITEM_ORDER is part of the match so that an ITEM_ID listed at two positions updates
            ' only the chosen one.
            sqlStr = "update dbTASKLIST_DET set RUN_STATUS=" & resRunStatus & ", LAST_RUN=getDate() where tasklist_id=" & TaskListId_ & " and item_id=" & ItemId & " and ITEM_ORDER=" & itemOrder & ";"
            sqlStr = sqlStr & "select last_run,item_desc from dbTASKLIST_DET where tasklist_id=" & TaskListId_ & " and item_id=" & ItemId & " and ITEM_ORDER=" & itemOrder & ";"
            Dim resultTable As DataTable = SqlHelper.ExecuteDatatable(sqlStr, CONFIG.CONN_STRING_SIST)
            If resultTable IsNot Nothing Then
                If resultTable.Rows.Count > 0 Then
                    newDate = resultTable.Rows(0)("LAST_RUN")
                    itemDescription = resultTable.Rows(0)("ITEM_DESC")
                End If
            End If
            insertLogEntry(IIf(interactiveMode = 1, LogExecuteStep, LogExecuteStepSeq), "Ejecucion paso: " & itemDescription, ItemId, itemDescription, itemOrder, runStatus)
            Return DbOperationResult
        Catch ex As Exception
            MessageBox.Show("Error en CLS_TASK_LIST.updateRunItem: " & ex.Message)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Stores in the header the step to resume from. A negative step writes nothing and returns 0.
    ''' Otherwise the value from ExecuteNonQuery is returned, or -1 after a shown error.
    ''' </summary>
    Public Function updateNextStep(ByVal currentStep As Integer) As Integer
        Try
            Dim sqlStr As String = ""
            Dim DbResult As Integer
            If currentStep >= 0 Then
                sqlStr = sqlStr & "update dbTASKLIST_HDR set CURRENT_STEP=" & currentStep & " where tasklist_id=" & TaskListId_ & ";"
                DbResult = SqlHelper.ExecuteNonQuery(sqlStr, CONFIG.CONN_STRING_SIST)
            End If
            Return DbResult
        Catch ex As Exception
            MessageBox.Show("Error en CLS_TASK_LIST.updateNextStep: " & ex.Message)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' In one batch, sets every detail row back to pending with LAST_RUN set to the server time,
    ''' and sets the header to step 0. It then logs the reset with the item fields as zero and
    ''' empty. The loaded arrays and counters keep their values, so a reload is needed to see the
    ''' new state.
    ''' </summary>
    Public Sub resetList()
        Try
            Dim sqlStr As String
            sqlStr = "update dbTASKLIST_DET set RUN_STATUS=" & ItemRunStatusPending & ", LAST_RUN=getDate() where tasklist_id=" & TaskListId_ & ";"
            sqlStr = sqlStr & "update dbTASKLIST_HDR set CURRENT_STEP=0 where tasklist_id=" & TaskListId_ & ";"
            Dim dbResult As Integer
            dbResult = SqlHelper.ExecuteNonQuery(sqlStr, CONFIG.CONN_STRING_SIST)
            insertLogEntry(LogResetList, "Restablecer lista: " & TaskListDesc_, 0, "", 0, 0)
        Catch ex As Exception
            MessageBox.Show("Error en CLS_TASK_LIST.resetList: " & ex.Message)

        End Try
    End Sub

    Public Function insertTaskList() As Integer
        Try
            Dim sqlStr As String
            sqlStr = "declare @id01 as int;" &
                "INSERT INTO dbTASKLIST_HDR (TASKLIST_NAME,CREATE_USER) values ('" & SqlText(TaskListDesc_) & "','" & SqlText(gUsuario.Iniciales) & "');set @id01=@@identity;"
            Dim i As Integer
            Dim dbResult As Integer
            For i = 1 To MenuItems_.Length
                sqlStr = sqlStr & "insert into dbTASKLIST_DET (TASKLIST_ID,ITEM_ID,ITEM_DESC,ITEM_ORDER,PRE_PROC) values (@id01," & MenuItems_(i - 1).ItemConfiguration.MenuId & ",'" & SqlText(MenuItems_(i - 1).ItemConfiguration.LongDescription) & "'," & i & ",'" & SqlText(ItemPreProc_(i - 1)) & "');"
            Next

            dbResult = SqlHelper.ExecuteNonQuery(sqlStr, CONFIG.CONN_STRING_SIST)
            Return dbResult
        Catch ex As Exception
            MessageBox.Show("Error en CLS_TASK_LIST.insertTaskList: " & ex.Message & vbCrLf & ex.StackTrace)
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Saves an edited list. ItemPreProc, ItemPostProc, NextItemSucc and NextItemFail must have at
    ''' least as many elements as MenuItems.
    ''' </summary>
    Public Function updateTaskList() As Integer
        Try
            Dim sqlStr As String
            ' Detail rows are deleted and inserted again with their procedures and next steps, so
            ' RUN_STATUS and LAST_RUN of earlier runs are not kept, and the header restarts at step 0.
            sqlStr = "update dbTASKLIST_HDR set TASKLIST_NAME='" & SqlText(TaskListDesc_) & "',current_step=0 where TASKLIST_ID=" & TaskListId & ";" &
                "delete dbTASKLIST_DET where TASKLIST_ID=" & TaskListId & ";"
            Dim i As Integer
            Dim dbResult As Integer
            ' ITEM_ORDER is the 1-based array position, which is also the order in which
            ' getTaskList reads the rows back.
            For i = 1 To MenuItems_.Length
                sqlStr = sqlStr & "insert into dbTASKLIST_DET (TASKLIST_ID,ITEM_ID,ITEM_DESC,ITEM_ORDER, PRE_PROC, POST_PROC, NEXT_ITEM_SUCC, NEXT_ITEM_FAIL) values (" & TaskListId & "," & MenuItems_(i - 1).ItemConfiguration.MenuId & ",'" & SqlText(MenuItems_(i - 1).ItemConfiguration.LongDescription) & "'," & i & ",'" & SqlText(ItemPreProc_(i - 1)) & "','" & SqlText(ItemPostProc_(i - 1)) & "'," & NextItemSucc_(i - 1) & "," & NextItemFail_(i - 1) & ");"
            Next
            dbResult = SqlHelper.ExecuteNonQuery(sqlStr, CONFIG.CONN_STRING_SIST)
            Return dbResult
        Catch ex As Exception
            MessageBox.Show("Error en CLS_TASK_LIST.updateTaskList: " & ex.Message & vbCrLf & ex.StackTrace)
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Appends one log row for the loaded list. The list id and name come from TaskListId and
    ''' TaskListDesc, the time from the database server, and the user from gUsuario.Iniciales.
    ''' List-level events pass 0 and an empty string for the item fields.
    ''' </summary>
    Public Function insertLogEntry(ByVal eventType As Integer, ByVal eventDesc As String, ByVal ItemId As Integer, ByVal ItemDesc As String, ByVal ItemOrder As Integer, ByVal eventResult As Integer) As Integer
        Try

            Dim dbResult As Integer
            Dim sqlStr As String

            sqlStr = "insert into dbTASKLIST_LOG (TASKLIST_ID,TASKLIST_NAME,ITEM_ID,ITEM_DESC,ITEM_ORDER, EVENT_TYPE,EVENT_DATE,EVENT_USER,EVENT_DESC,event_result) " &
                "values (" & TaskListId_ & ",'" & SqlText(TaskListDesc_) & "'," & ItemId & ",'" & SqlText(ItemDesc) & "'," & ItemOrder & "," & eventType & ",getdate(),'" & SqlText(gUsuario.Iniciales) & "','" & SqlText(eventDesc) & "'," & eventResult & ");"

            dbResult = SqlHelper.ExecuteNonQuery(sqlStr, CONFIG.CONN_STRING_SIST)
            Return dbResult
        Catch ex As Exception
            MessageBox.Show("Error en funcion insertLogEntry: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Returns the loaded list's log rows, newest first, or Nothing after a shown error.
    ''' </summary>
    Public Function getLogMain() As DataTable
        Try

            Dim dbResult As DataTable
            Dim sqlStr As String

            sqlStr = "select * from dbTASKLIST_LOG where TASKLIST_id=" & TaskListId_ & " order by event_date desc;"
            dbResult = SqlHelper.ExecuteDatatable(sqlStr, CONFIG.CONN_STRING_SIST)
            Return dbResult
        Catch ex As Exception
            MessageBox.Show("Error en funcion getLogMain: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Replaces PRE_PROC of the detail row matched by list id, item id and order. The loaded
    ''' ItemPreProc array is not updated.
    ''' </summary>
    Public Function savePrevProc(ByVal s As String, ByVal itemId As Integer, ByVal itemOrder As Integer) As Integer
        Try

            Dim dbResult As Integer
            Dim sqlStr As String

            sqlStr = "update dbTASKLIST_DET set PRE_PROC='" & SqlText(s) & "' where TASKLIST_ID=" & TaskListId_ & " and ITEM_ID=" & itemId & " and ITEM_ORDER=" & itemOrder & ";"
            dbResult = SqlHelper.ExecuteNonQuery(sqlStr, CONFIG.CONN_STRING_SIST)
            Return dbResult
        Catch ex As Exception
            MessageBox.Show("Error en funcion savePrevProc: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Lists every header row sorted by name; it needs no loaded list.
    ''' </summary>
    Public Shared Function getAllTaskLists() As DataTable
        Try
            Dim sqlStr As String
            sqlStr = "select * from dbTASKLIST_HDR order by TASKLIST_NAME;"
            Dim dbResult As DataTable
            dbResult = SqlHelper.ExecuteDatatable(sqlStr, CONFIG.CONN_STRING_SIST)

            Return dbResult
        Catch ex As Exception
            MessageBox.Show("Error en funcion CLS_TASK_LIST.getAllTaskList")
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Returns the catalog rows for one module and mode in a table named ModuleVars. Any failure
    ''' shows a message and returns Nothing.
    ''' </summary>
    Public Shared Function getModuleVars(ByVal moduleName As String, ByVal varMode As String) As DataTable

        Try
            Dim sqlStr As String
            sqlStr = "select * from dbSESS_VARS_CAT where module_name='" & SqlText(moduleName) & "' and var_mode='" & SqlText(varMode) & "' order by var_name"
            Dim dbResult As DataTable
            dbResult = SqlHelper.ExecuteDatatable(sqlStr, CONFIG.CONN_STRING_SIST)
            dbResult.TableName = "ModuleVars"

            Return dbResult
        Catch ex As Exception
            MessageBox.Show("Error en funcion CLS_TASK_LIST.getModuleVars")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Runs one query per module name and appends the rows into a single table in array order,
    ''' adding an index1 column that holds the module's 1-based position. For example, {A, B} yields
    ''' A's variables with index1 1, then B's with index1 2, each group sorted by var_name. The
    ''' schema is cloned from the first result, so an empty array returns Nothing.
    ''' </summary>
    Public Shared Function getPriorModuleVars(ByVal moduleNames As String(), ByVal varMode As String) As DataTable
        Dim priorDataTable As DataTable = Nothing
        Dim auxDataTable As DataTable
        Dim sqlStr As String
        Dim moduleCondition As String = ""
        Try
            For ii As Integer = 1 To moduleNames.Length
                moduleCondition = moduleCondition & "'" & SqlText(moduleNames(ii - 1)) & "'"
                If ii <> moduleNames.Length Then moduleCondition = moduleCondition & ","
                sqlStr = "select " & ii & " as index1,* from dbSESS_VARS_CAT where module_name='" & SqlText(moduleNames(ii - 1)) & "' and var_mode = '" & SqlText(varMode) & "' order by var_name"
                auxDataTable = SqlHelper.ExecuteDatatable(sqlStr, CONFIG.CONN_STRING_SIST)
                If ii = 1 Then priorDataTable = auxDataTable.Clone
                For jj As Integer = 1 To auxDataTable.Rows.Count
                    priorDataTable.ImportRow(auxDataTable.Rows(jj - 1))
                Next
            Next
            sqlStr = "select * from dbSESS_VARS_CAT where module_name in (" & moduleCondition & ") and var_mode = '" & SqlText(varMode) & "' order by module_name,var_name"
            Return priorDataTable
        Catch lEx As Exception
            MessageBox.Show("Error en funcion CLS_TASK_LIST.getPriorModuleVars")
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Returns the whole catalog sorted by module and variable name, in a table named
    ''' AllModuleVars. Any failure shows a message and returns Nothing.
    ''' </summary>
    Public Shared Function getAllModuleVars() As DataTable

        Try
            Dim sqlStr As String
            sqlStr = "select * from dbSESS_VARS_CAT order by module_name,var_name"
            Dim dbResult As DataTable
            dbResult = SqlHelper.ExecuteDatatable(sqlStr, CONFIG.CONN_STRING_SIST)
            dbResult.TableName = "AllModuleVars"

            Return dbResult
        Catch ex As Exception
            MessageBox.Show("Error en funcion CLS_TASK_LIST.getAllModuleVars")
            Return Nothing
        End Try

    End Function

End Class
End Namespace
