' Reads and writes rows of the dbTaskList_DET table, where each row is one item of a task list
' located by tasklist_id and item_order, and maps those rows to and from CLS_TaskItemInfo objects.
' Insert, Update and FindBy send their free-text fields as @p0, @p1… parameters through
' AddTextParameters and write numeric fields straight into the SQL text. Delete, the key lookup
' and ClearItems run through SqlHelper instead. Each public method writes any failure to the
' console and rethrows it as a new Exception prefixed with the class and method name. Every query
' uses ConnectionString, so it must hold a value before the first call.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Data.SqlClient

Namespace Welravia.DataLayer
Public Class CLS_TASKLIST_DET



    ''' <summary>
    ''' Backing store for ConnectionString. It is read again on each query, so changing it affects
    ''' only later calls.
    ''' </summary>
    Private m_ConnectionString As String

    ''' <summary>
    ''' Leaves ConnectionString as Nothing when the global config is missing or its Welravia
    ''' connection string is empty, so callers must set the property before any query runs.
    ''' </summary>
    Sub New()

        If [GLOBAL].CONFIG IsNot Nothing Then

            If Not String.IsNullOrEmpty([GLOBAL].CONFIG.WelraviaConnectionString) Then
                ConnectionString = [GLOBAL].CONFIG.WelraviaConnectionString
            End If

        End If

    End Sub

    Public Property ConnectionString As String
        Get
            Return m_ConnectionString
        End Get
        Set(value As String)
            m_ConnectionString = value
        End Set
    End Property

    Private Sub AddTextParameters(ByVal cmd As SqlCommand, ByVal values As IList(Of String))
        ' Parameter names follow list position, so the SQL must use @p0 for the first value, @p1
        ' for the second, and so on. A Nothing value is sent as an empty string, so it never
        ' reaches the database as NULL.
        For i As Integer = 0 To values.Count - 1
            cmd.Parameters.AddWithValue("@p" & i, If(values(i), String.Empty))
        Next
    End Sub

    Private Function ExecuteScalarWith(ByVal sQuery As String, ByVal ParamArray values() As String) As Object
        Using cn As New SqlConnection(Me.ConnectionString)
            Using cmd As New SqlCommand(sQuery, cn)
                AddTextParameters(cmd, values)
                cn.Open()
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    Private Function ExecuteDatatableWith(ByVal sQuery As String, ByVal values As IList(Of String)) As DataTable
        ' No explicit Open is needed here, because SqlDataAdapter.Fill opens a closed connection
        ' itself and closes it again afterwards.
        Using cn As New SqlConnection(Me.ConnectionString)
            Using cmd As New SqlCommand(sQuery, cn)
                AddTextParameters(cmd, values)
                Dim dt As New DataTable
                Using da As New SqlDataAdapter(cmd)
                    da.Fill(dt)
                End Using
                Return dt
            End Using
        End Using
    End Function



    Public Function Insert(ByVal TaskItemInfo As EntityObjects.CLS_TaskItemInfo) As Integer

        Try

            If TaskItemInfo IsNot Nothing Then

                With TaskItemInfo

                    ' Numeric fields are concatenated into the statement, and the four text fields
                    ' are bound positionally. The argument order on the call below decides the
                    ' mapping: ItemDescription→@p0 item_desc, ItemParam→@p1, InputVariables→@p2
                    ' pre_proc, OutputVariables→@p3 post_proc. last_run always takes the server
                    ' clock, whatever LastExecution holds.
                    Dim sQuery As String = "insert into dbTaskList_DET (tasklist_id, item_id, item_desc, ItemTypeId, ItemParam, item_order, next_item_succ, next_item_fail, enabled_status, run_status, last_run, pre_proc, post_proc) values (" & _
                    .TaskListId & ", " & _
                    .ItemId & ", " & _
                    "@p0, " & _
                    .ItemTypeId & ", " & _
                    "@p1, " & _
                    .ItemOrder & ", " & _
                    .NextItemSucc & ", " & _
                    .NextItemFail & ", " & _
                    .EnabledStatus & ", " & _
                    .ExecutionStatus & ", " & _
                   "getdate(), " & _
                   "@p2, " & _
                   "@p3); " & _
                   "select @@rowcount as Insertados;"

                    ' The scalar is the trailing @@rowcount, normally 1 for a single-row insert.
                    ' It is converted implicitly from Object to Integer.
                    Dim ret As Integer = ExecuteScalarWith(sQuery, .ItemDescription, .ItemParam, .InputVariables, .OutputVariables)

                    Return ret
                End With

            Else
                ' Thrown inside the Try, so the caller sees it with the "CLS_TASKLIST_DET.Insert:
                ' " prefix added by the Catch below.
                Throw New Exception("No recibí una instancia de un objet TaskItemInfo")
            End If


        Catch ex As Exception
            ' Callers get a plain Exception carrying only the prefixed message. The original
            ' exception is not attached as InnerException, so only the message text tells failures
            ' apart.
            Dim msg As String = String.Format("CLS_TASKLIST_DET.Insert: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function

    Public Function Update(ByVal TaskItem As EntityObjects.CLS_TaskItemInfo) As Integer

        Try

            If TaskItem IsNot Nothing Then

                With TaskItem

                    ' The numbered placeholders refer to positions in the argument list, so {0} is
                    ' .TaskListId and {5} is .ItemOrder. The row is found by (tasklist_id,
                    ' item_order), and those two columns are written back with the same values.
                    ' This means an item cannot be moved to another list or order through this
                    ' method. Text fields go through @p0..@p3 in the same order as in Insert.
                    Dim sQuery As String = String.Format("update dbTaskList_DET set " & _
                                                         "tasklist_id = {0}, " & _
                                                         "item_id = {1}, " & _
                                                         "item_desc = @p0, " & _
                                                         "ItemTypeId = {3}, " & _
                                                         "ItemParam = @p1, " & _
                                                         "item_order = {5}, " & _
                                                         "next_item_succ = {6}, " & _
                                                         "next_item_fail = {7}, " & _
                                                         "enabled_status = {8}, " & _
                                                         "run_status = {9}, " & _
                                                         "last_run = getdate(), " & _
                                                         "pre_proc = @p2, " & _
                                                         "post_proc = @p3 " & _
                                                         "where tasklist_id = {0} and item_order = {5}; " & _
                                                         "select @@rowcount as Modifcados;", _
                                                         .TaskListId, _
                                                         .ItemId, _
                                                         String.Empty, _
                                                         .ItemTypeId, _
                                                         String.Empty, _
                                                         .ItemOrder, _
                                                         .NextItemSucc, _
                                                         .NextItemFail, _
                                                         .EnabledStatus, _
                                                         .ExecutionStatus, _
                                                         String.Empty, _
                                                         String.Empty)

                    ' Returns the number of rows matched by the where clause. It is 0 when no item
                    ' exists at that list and order, and no error is raised in that case.
                    Dim ret As Integer = ExecuteScalarWith(sQuery, .ItemDescription, .ItemParam, .InputVariables, .OutputVariables)

                    Return ret

                End With

            Else
                Throw New Exception("No recibí una instancia de un objeto TaskItemInfo")
            End If


        Catch ex As Exception
            Dim msg As String = String.Format("CLS_TASKLIST_DET.Update: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function

    Public Function Delete(ByVal TaskListId As Integer, ByVal ItemOrder As Integer) As Integer

        Try

            ' Removes the single item addressed by list and order. The trailing select makes the
            ' returned value the deleted-row count, for example 0 when nothing matched.
            Dim sQuery As String = String.Format("delete dbTaskList_DET where tasklist_id = {0} and item_order = {1}; " & _
                                                 "select @@rowcount as Borrados;", _
                                                 TaskListId, ItemOrder)

            Dim ret As Integer = SqlHelper.ExecuteScalar(sQuery, Me.ConnectionString)

            Return ret


        Catch ex As Exception
            Dim msg As String = String.Format("CLS_TASKLIST_DET.Delete: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function


    Public Function GetTaskListItem(ByVal TaskList_id As Integer, ByVal Item_Order As Integer) As EntityObjects.CLS_TaskItemInfo

        ' Stays Nothing when no row matches, so callers must test for Nothing rather than expect
        ' an exception.
        Dim _retval As EntityObjects.CLS_TaskItemInfo = Nothing

        Try

            Dim sQuery As String = String.Format("select * from dbTaskList_DET where tasklist_id = {0} and item_order = {1}", _
                                                 TaskList_id, Item_Order)

            Dim dt As DataTable = SqlHelper.ExecuteDatatable(sQuery, Me.ConnectionString)

            ' Only the first row is used. The where clause is meant to hit one item, so any
            ' further rows are ignored.
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                _retval = GetTaskListItem(dt.Rows(0))
            End If


        Catch ex As Exception
            Dim msg As String = String.Format("CLS_TASKLIST_DET.GetTaskListItem: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

        Return _retval

    End Function

    ''' <summary>
    ''' Column names are looked up by name, so a missing column throws and comes back wrapped with
    ''' this method's prefix.
    ''' </summary>
    Public Function GetTaskListItem(ByVal Row As DataRow) As EntityObjects.CLS_TaskItemInfo

        Try

            If Row IsNot Nothing Then

                Dim oTaskItem As New EntityObjects.CLS_TaskItemInfo

                With oTaskItem

                    ' Nullable numeric and date columns are assigned only when not DBNull.
                    ' Otherwise the property keeps the value a new CLS_TaskItemInfo starts with.
                    If Not IsDBNull(Row("tasklist_id")) Then .TaskListId = Row("tasklist_id")
                    If Not IsDBNull(Row("item_id")) Then .ItemId = Row("item_id")
                    ' Text columns skip the DBNull test, because DBNull.ToString yields an empty
                    ' string. A NULL item_desc therefore becomes "". Trim also strips any padding
                    ' the column stores.
                    .ItemDescription = Row("item_desc").ToString.Trim
                    If Not IsDBNull(Row("ItemTypeId")) Then .ItemTypeId = Row("ItemTypeId")
                    .ItemParam = Row("ItemParam").ToString.Trim
                    If Not IsDBNull(Row("item_order")) Then .ItemOrder = Row("item_order")
                    If Not IsDBNull(Row("next_item_succ")) Then .NextItemSucc = Row("next_item_succ")
                    If Not IsDBNull(Row("next_item_fail")) Then .NextItemFail = Row("next_item_fail")
                    If Not IsDBNull(Row("enabled_status")) Then .EnabledStatus = Row("enabled_status")
                    If Not IsDBNull(Row("run_status")) Then .ExecutionStatus = Row("run_status")
                    If Not IsDBNull(Row("last_run")) Then .LastExecution = Row("last_run")
                    .InputVariables = Row("pre_proc").ToString.Trim
                    .OutputVariables = Row("post_proc").ToString.Trim

                End With

                Return oTaskItem

            Else
                Throw New Exception("No recibí el objeto de datos para poder regresar el elemento.")
            End If

        Catch ex As Exception
            Dim msg As String = String.Format("CLS_TASKLIST_DET.GetTaskListItem: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try


    End Function

    ''' <summary>
    ''' Query-by-example: every property of TaskItem that differs from a fresh CLS_TaskItemInfo
    ''' becomes an AND condition. A value equal to that default cannot be searched for, and last_run
    ''' is never a filter. An all-default probe returns every row.
    ''' </summary>
    Public Function FindBy(ByVal TaskItem As EntityObjects.CLS_TaskItemInfo) As List(Of EntityObjects.CLS_TaskItemInfo)

        Dim _retval As List(Of EntityObjects.CLS_TaskItemInfo) = Nothing

        Try

            If TaskItem IsNot Nothing Then

                ' Source of the default values. Each property is compared against this untouched
                ' instance to decide whether the caller set it.
                Dim otmp As New EntityObjects.CLS_TaskItemInfo

                With TaskItem

                    Dim swhere As String = ""
                    Dim values As New List(Of String)

                    If .EnabledStatus <> otmp.EnabledStatus Then
                        If swhere.Trim = String.Empty Then
                            ' enabled_status is compared as a quoted literal, unlike the other
                            ' numeric columns, which are written unquoted.
                            swhere &= String.Format("enabled_status = '{0}'", .EnabledStatus)
                        Else
                            swhere &= String.Format(" and enabled_status = '{0}'", .EnabledStatus)
                        End If
                    End If

                    ' Text comparisons ignore case, so changing only the case of a default string
                    ' does not add a filter. String.Compare accepts Nothing on either side.
                    If String.Compare(.ItemDescription, otmp.ItemDescription, True) <> 0 Then
                        ' The value is added before its placeholder is built, so values.Count - 1
                        ' is its own index. If ItemDescription and ItemParam are both set, they
                        ' become @p0 and @p1. If only ItemParam is set, it becomes @p0.
                        values.Add(.ItemDescription)
                        If swhere.Trim = String.Empty Then
                            swhere &= String.Format("item_desc = @p{0}", values.Count - 1)
                        Else
                            swhere &= String.Format(" and item_desc = @p{0}", values.Count - 1)
                        End If
                    End If

                    If .ItemId <> otmp.ItemId Then
                        If swhere.Trim = String.Empty Then
                            swhere = swhere & "item_id = " & .ItemId
                        Else
                            swhere = swhere & " and item_id = " & .ItemId
                        End If
                    End If

                    If .ItemOrder <> otmp.ItemOrder Then
                        If swhere.Trim = String.Empty Then
                            swhere = swhere & "item_order = " & .ItemOrder
                        Else
                            swhere = swhere & " and item_order = " & .ItemOrder
                        End If
                    End If

                    If .NextItemFail <> otmp.NextItemFail Then
                        If swhere.Trim = String.Empty Then
                            swhere = swhere & "next_item_fail = " & .NextItemFail
                        Else
                            swhere = swhere & " and next_item_fail = " & .NextItemFail
                        End If
                    End If

                    If .NextItemSucc <> otmp.NextItemSucc Then
                        If swhere.Trim = String.Empty Then
                            swhere = swhere & "next_item_succ = " & .NextItemSucc
                        Else
                            swhere = swhere & " and next_item_succ = " & .NextItemSucc
                        End If
                    End If

                    If .ItemTypeId <> otmp.ItemTypeId Then
                        If swhere.Trim = String.Empty Then
                            swhere = swhere & "ItemTypeId = " & .ItemTypeId
                        Else
                            swhere = swhere & " and ItemTypeId = " & .ItemTypeId
                        End If
                    End If

                    If String.Compare(.OutputVariables, otmp.OutputVariables, True) <> 0 Then
                        values.Add(.OutputVariables)
                        If swhere.Trim = String.Empty Then
                            swhere = swhere & String.Format("post_proc = @p{0}", values.Count - 1)
                        Else
                            swhere = swhere & String.Format(" and post_proc = @p{0}", values.Count - 1)
                        End If
                    End If

                    If String.Compare(.InputVariables, otmp.InputVariables, True) <> 0 Then
                        values.Add(.InputVariables)
                        If swhere.Trim = String.Empty Then
                            swhere = swhere & String.Format("pre_proc = @p{0}", values.Count - 1)
                        Else
                            swhere = swhere & String.Format(" and pre_proc = @p{0}", values.Count - 1)
                        End If
                    End If

                    If String.Compare(.ItemParam, otmp.ItemParam, True) <> 0 Then
                        values.Add(.ItemParam)
                        If swhere.Trim = String.Empty Then
                            swhere = swhere & String.Format("ItemParam = @p{0}", values.Count - 1)
                        Else
                            swhere = swhere & String.Format(" and ItemParam = @p{0}", values.Count - 1)
                        End If
                    End If


                    If .ExecutionStatus <> otmp.ExecutionStatus Then
                        If swhere.Trim = String.Empty Then
                            swhere = swhere & "run_status = " & .ExecutionStatus
                        Else
                            swhere = swhere & " and run_status = " & .ExecutionStatus
                        End If
                    End If


                    If .TaskListId <> otmp.TaskListId Then
                        If swhere.Trim = String.Empty Then
                            swhere = swhere & "tasklist_id = " & .TaskListId
                        Else
                            swhere = swhere & " and tasklist_id = " & .TaskListId
                        End If
                    End If


                    ' " where " is prefixed only when at least one condition was built. Without it
                    ' the query selects the whole table.
                    If swhere.Trim <> String.Empty Then swhere = " where " & swhere

                    ' Results come sorted by list and then by position within the list, so the
                    ' items of one list appear in execution order.
                    Dim sQuery As String = String.Format("select * from dbtasklist_DET {0} order by tasklist_id, item_order", swhere)

                    Dim dt As DataTable = ExecuteDatatableWith(sQuery, values)

                    ' Returns Nothing, not an empty list, when no row matches.
                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then

                        Dim aList As New List(Of EntityObjects.CLS_TaskItemInfo)

                        For Each oRow As DataRow In dt.Rows
                            ' Each row goes through the DataRow overload, which applies the same
                            ' DBNull and trimming rules as the key lookup.
                            aList.Add(GetTaskListItem(oRow))
                        Next

                        _retval = aList

                    End If

                End With

            Else
                Throw New Exception("El objeto que se recibió no contiene referencia a objeto TaskList")
            End If

        Catch ex As Exception
            Dim msg As String = String.Format("CLS_TASKLIST_DET.FindBy: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

        Return _retval

    End Function

    Public Function ClearItems(ByVal TaskListId As Integer) As Boolean

        Try

            ' Deletes every item of the given list in one statement, whatever its item_order.
            Dim sQuery As String = String.Format("delete dbTaskList_DET where {0} = {1};", "TaskList_Id", TaskListId)

            SqlHelper.ExecuteNonQuery(sQuery, Me.ConnectionString)

            ' Always True once the statement runs, even when no rows were deleted. Failures
            ' surface only as exceptions, never as False.
            Return True

        Catch ex As Exception
            Dim msg As String = String.Format("CLS_TaskList_Det.ClearItems: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function



End Class
End Namespace
