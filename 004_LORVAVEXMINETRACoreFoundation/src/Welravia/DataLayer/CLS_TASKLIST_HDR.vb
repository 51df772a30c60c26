' Provides create, read, update, delete and search operations for task list header rows stored in
' dbTaskList_HDR, using a connection string taken from the global configuration or set by the
' caller. Each method builds a SQL text, quotes and escapes text values with Funciones.sqlEscape,
' and runs it through SqlHelper. Read methods turn result rows into CLS_TaskListInfo objects
' through the DataRow overload of GetTaskList, or return a lighter four-column form. Every method
' catches failures, prints a prefixed message to the console (except GetTaskListId, which only
' rethrows) and throws a new plain Exception carrying only that message.
Imports System.Collections.Generic
Imports System.Data
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.EVRERA
Namespace Welravia.DataLayer
Public Class CLS_TASKLIST_HDR
    ''' <summary>
    ''' Stays Nothing when the configuration is absent or empty, so callers must set
    ''' ConnectionString before any query in that case.
    ''' </summary>
    Private m_ConnectionString As String

    Public Sub New()
        ' The configuration value is only copied when both the config object and its string are
        ' present; an empty string never replaces the field.
        If (Not [GLOBAL].CONFIG Is Nothing) AndAlso (Not String.IsNullOrEmpty([GLOBAL].CONFIG.WelraviaConnectionString)) Then
            Me.m_ConnectionString = [GLOBAL].CONFIG.WelraviaConnectionString
        End If
    End Sub

    Public Property ConnectionString() As String
        Get
            Return Me.m_ConnectionString
        End Get
        Set(ByVal value As String)
            Me.m_ConnectionString = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the identity generated for the new row, read back in the same batch so no second
    ''' round trip is needed.
    ''' </summary>
    Public Function Insert(ByVal TaskListInfo As CLS_TaskListInfo) As Integer
        Try
            If Not TaskListInfo Is Nothing Then
                With TaskListInfo
                    ' create_date comes from the server clock through getdate() rather than from
                    ' the object; booleans are written as 1 or 0 through IIf.
                    Dim sql As String = String.Format("insert into dbTaskList_HDR ([Code], tasklist_name, [Description], enabled_status, create_date, create_user, " + _
                                                      "current_step, silence_mode) values ('{0}', '{1}', '{2}', {3}, getdate(), '{4}', {5}, {6}); " + _
                                                      "select SCOPE_IDENTITY() as Id", _
                                                      Funciones.sqlEscape(.Code), Funciones.sqlEscape(.Name), Funciones.sqlEscape(.Description), IIf(.EnabledStatus, 1, 0), Funciones.sqlEscape(.CreationUser), _
                                                      .CurrentStep, IIf(.IsSilenceMode, 1, 0))
                    ' SCOPE_IDENTITY yields a numeric value, so CInt converts it to the integer id
                    ' returned to the caller.
                    Return CInt(SqlHelper.ExecuteScalar(sql, Me.ConnectionString))
                End With
            Else
                ' Raised inside the Try, so the caller receives it reworded with the method prefix
                ' by the Catch below.
                Throw New Exception("No recibí un objeto TaskListInfo")
            End If
        Catch ex As Exception
            ' Console output happens before rethrow, so failures show up in the console even when
            ' the caller swallows the exception.
            Dim msg As String = String.Format("CLS_TASKLIST_HDR.Insert: {0}", ex.Message)
            Console.WriteLine(msg)
            ' A new Exception is thrown with only the message text, so the caller cannot see the
            ' original exception type.
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Returns the number of rows changed, 0 when no row has the given Id; create_date is not
    ''' touched but create_user is overwritten.
    ''' </summary>
    Public Function Update(ByVal TaskListInfo As CLS_TaskListInfo) As Integer
        Try
            If Not TaskListInfo Is Nothing Then
                With TaskListInfo
                    ' The row is located only by .Id, so an object whose Id was never loaded from
                    ' the table updates nothing.
                    Dim sql As String = String.Format("update dbTaskList_HDR set [Code] = '{0}', tasklist_name = '{1}', [Description] = '{2}', enabled_status = {3}, create_user = '{4}', " + _
                                                      "current_step = {5}, silence_mode = {6} where tasklist_id = {7}; select @@rowcount as Modificados;", _
                                                      Funciones.sqlEscape(.Code), Funciones.sqlEscape(.Name), Funciones.sqlEscape(.Description), IIf(.EnabledStatus, 1, 0), Funciones.sqlEscape(.CreationUser), _
                                                      .CurrentStep, IIf(.IsSilenceMode, 1, 0), .Id)
                    Return CInt(SqlHelper.ExecuteScalar(sql, Me.ConnectionString))
                End With
            Else
                Throw New Exception("No recibí un objeto tasklistinfo.")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_TAB_EST.Update: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    Public Function Delete(ByVal TaskListId As Integer) As Integer
        Try
            Dim sql As String = String.Format("delete dbTaskList_HDR where tasklist_id = {0}; select @@rowcount as borrados;", TaskListId)
            Return CInt(SqlHelper.ExecuteScalar(sql, Me.ConnectionString))
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_TAB_EST.Delete: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Returns Nothing when no row matches; otherwise only the first row is mapped, through the
    ''' DataRow overload.
    ''' </summary>
    Public Function GetTaskList(ByVal TaskListId As Integer) As CLS_TaskListInfo
        Dim curTaskList As CLS_TaskListInfo = Nothing
        Try
            Dim sql As String = String.Format("select * from dbTaskList_HDR where tasklist_id = {0}", TaskListId)
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(sql, Me.ConnectionString)
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                curTaskList = GetTaskList(dt.Rows(0))
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_TAB_EST.GetTaskList: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return curTaskList
    End Function

    ''' <summary>
    ''' Maps one result row into a new CLS_TaskListInfo; nullable columns are checked with IsDBNull
    ''' so a null leaves the property at its default.
    ''' </summary>
    Public Function GetTaskList(ByVal Row As DataRow) As CLS_TaskListInfo
        Try
            If Not Row Is Nothing Then
                Dim curTaskList As New CLS_TaskListInfo
                With curTaskList
                    ' Column names here differ in case from the SQL text; DataRow lookup falls
                    ' back to a case-insensitive match, which makes them resolve.
                    If Not IsDBNull(Row("TaskList_Id")) Then .Id = CInt(Row("TaskList_Id"))
                    ' Calling ToString on a DBNull gives an empty string, so null text columns
                    ' become "" after Trim.
                    .Code = Row("Code").ToString.Trim
                    .Name = Row("TaskList_Name").ToString.Trim
                    .Description = Row("Description").ToString.Trim
                    ' EnabledStatus is only set to True for a stored value equal to 1; any other
                    ' value keeps the default.
                    If Not IsDBNull(Row("Enabled_Status")) AndAlso Row("Enabled_Status") = 1 Then .EnabledStatus = True
                    If Not IsDBNull(Row("Create_Date")) Then .CreationDate = CDate(Row("Create_Date"))
                    .CreationUser = Row("Create_User").ToString.Trim
                    If Not IsDBNull(Row("Current_Step")) Then .CurrentStep = CInt(Row("Current_Step"))
                    If Not IsDBNull(Row("Silence_Mode")) Then .IsSilenceMode = CBool(Row("Silence_Mode"))
                End With
                Return curTaskList
            Else
                ' A null row is reported through the same prefixed rethrow as database errors.
                Throw New Exception("No recibí el registro de datos para configurar la lista.")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_TAB_EST.GetTaskList: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Searches by example: each filter property that differs from a newly constructed
    ''' CLS_TaskListInfo becomes an equality condition joined with "and". Returns Nothing, not an
    ''' empty list, when no row matches.
    ''' </summary>
    Public Function FindBy(ByVal TaskList As CLS_TaskListInfo) As List(Of CLS_TaskListInfo)
        Dim taskLists As List(Of CLS_TaskListInfo) = Nothing
        Try
            If Not TaskList Is Nothing Then
                ' Default values from this instance mean "not set", so a property left at its
                ' default is never filtered on, and a default value itself cannot be searched for.
                Dim comparerTaskList As New CLS_TaskListInfo
                Dim where As String = ""
                ' The comparison ignores case, so a value differing from the default only by
                ' letter case also counts as unset.
                If String.Compare(TaskList.CreationUser, comparerTaskList.CreationUser, True) <> 0 Then
                    ' The empty check decides whether an " and " joiner is needed; the same
                    ' pattern repeats for every filter.
                    If where.Trim = String.Empty Then where += String.Format("create_user = '{0}'", Funciones.sqlEscape(TaskList.CreationUser)) Else where += String.Format(" and create_user = '{0}'", Funciones.sqlEscape(TaskList.CreationUser))
                End If
                If String.Compare(TaskList.Code, comparerTaskList.Code, True) <> 0 Then
                    If where.Trim = String.Empty Then where += String.Format("[Code] = '{0}'", Funciones.sqlEscape(TaskList.Code)) Else where += String.Format(" and [Code] = '{0}'", Funciones.sqlEscape(TaskList.Code))
                End If
                If String.Compare(TaskList.Description, comparerTaskList.Description, True) <> 0 Then
                    If where.Trim = String.Empty Then where += String.Format("[Description] = '{0}'", Funciones.sqlEscape(TaskList.Description)) Else where += String.Format(" and [Description] = '{0}'", Funciones.sqlEscape(TaskList.Description))
                End If
                ' EnabledStatus and IsSilenceMode have no filter, so they never restrict the
                ' search. Example: Code "A1" and CurrentStep 3 with all else default gives "[Code]
                ' = 'A1' and current_step = 3".
                If TaskList.CurrentStep <> comparerTaskList.CurrentStep Then
                    If where.Trim = String.Empty Then where += "current_step = " & TaskList.CurrentStep Else where += " and current_step = " & TaskList.CurrentStep
                End If
                If TaskList.Id <> comparerTaskList.Id Then
                    If where.Trim = String.Empty Then where += "tasklist_id = " & TaskList.Id Else where += " and tasklist_id = " & TaskList.Id
                End If
                If String.Compare(TaskList.Name, comparerTaskList.Name, True) <> 0 Then
                    If where.Trim = String.Empty Then where += String.Format("tasklist_name = '{0}'", Funciones.sqlEscape(TaskList.Name)) Else where += String.Format(" and tasklist_name = '{0}'", Funciones.sqlEscape(TaskList.Name))
                End If
                ' With no differing property the where stays empty and the query returns every row
                ' in the table.
                If where.Trim <> String.Empty Then where = " where " + where
                Dim sql As String = "select * from dbtasklist_HDR " + where
                Dim dt As DataTable = SqlHelper.ExecuteDatatable(sql, Me.ConnectionString)
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    Dim auxTaskLists As New List(Of CLS_TaskListInfo)
                    For Each curRow As DataRow In dt.Rows
                        ' Each row goes through the DataRow overload, so full mapping rules and
                        ' null handling apply.
                        auxTaskLists.Add(GetTaskList(curRow))
                    Next
                    taskLists = auxTaskLists
                End If
            Else
                Throw New Exception("El objeto que se recibió no contiene referencia a objeto TaskList")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_TAB_EST.FindBy: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return taskLists
    End Function

    ''' <summary>
    ''' Uses the same example-based filter as FindBy but fetches only id, code, name and description
    ''' for lookup lists.
    ''' </summary>
    Public Function SimpleHelp_FindBy(ByVal TaskList As CLS_TaskListInfo) As List(Of CLS_TaskListInfo)
        Dim taskLists As List(Of CLS_TaskListInfo) = Nothing
        Try
            If Not TaskList Is Nothing Then
                Dim comparerTaskList As New CLS_TaskListInfo
                Dim where As String = ""
                If String.Compare(TaskList.CreationUser, comparerTaskList.CreationUser, True) <> 0 Then
                    If where.Trim = String.Empty Then where += String.Format("create_user = '{0}'", Funciones.sqlEscape(TaskList.CreationUser)) Else where += String.Format(" and create_user = '{0}'", Funciones.sqlEscape(TaskList.CreationUser))
                End If
                If String.Compare(TaskList.Code, comparerTaskList.Code, True) <> 0 Then
                    If where.Trim = String.Empty Then where += String.Format("[Code] = '{0}'", Funciones.sqlEscape(TaskList.Code)) Else where += String.Format(" and [Code] = '{0}'", Funciones.sqlEscape(TaskList.Code))
                End If
                If String.Compare(TaskList.Description, comparerTaskList.Description, True) <> 0 Then
                    If where.Trim = String.Empty Then where += String.Format("[Description] = '{0}'", Funciones.sqlEscape(TaskList.Description)) Else where += String.Format(" and [Description] = '{0}'", Funciones.sqlEscape(TaskList.Description))
                End If
                If TaskList.CurrentStep <> comparerTaskList.CurrentStep Then
                    If where.Trim = String.Empty Then where += "current_step = " & TaskList.CurrentStep Else where += " and current_step = " & TaskList.CurrentStep
                End If
                If TaskList.Id <> comparerTaskList.Id Then
                    If where.Trim = String.Empty Then where += "tasklist_id = " & TaskList.Id Else where += " and tasklist_id = " & TaskList.Id
                End If
                If String.Compare(TaskList.Name, comparerTaskList.Name, True) <> 0 Then
                    If where.Trim = String.Empty Then where += String.Format("tasklist_name = '{0}'", Funciones.sqlEscape(TaskList.Name)) Else where += String.Format(" and tasklist_name = '{0}'", Funciones.sqlEscape(TaskList.Name))
                End If
                If where.Trim <> String.Empty Then where = " where " + where
                Dim sql As String = "select tasklist_id, [Code], tasklist_name, [Description] from dbtasklist_HDR " + where
                Dim dt As DataTable = SqlHelper.ExecuteDatatable(sql, Me.ConnectionString)
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    Dim auxTaskLists As New List(Of CLS_TaskListInfo)
                    For Each curRow As DataRow In dt.Rows
                        ' Unlike the DataRow overload, the id is converted with CInt without an
                        ' IsDBNull check; other properties keep their defaults.
                        auxTaskLists.Add(New CLS_TaskListInfo With {.Id = CInt(curRow("TaskList_Id")), .Code = curRow("Code").ToString.Trim, .Name = curRow("TaskList_Name").ToString.Trim, .Description = curRow("Description").ToString.Trim})
                    Next
                    ' Assigned only when rows exist, so no match returns Nothing as in FindBy.
                    taskLists = auxTaskLists
                End If
            Else
                Throw New Exception("El objeto que se recibió no contiene referencia a objeto TaskList")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_TAB_EST.SimpleHelp_FindBy: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return taskLists
    End Function

    ''' <summary>
    ''' Returns the four lookup columns for every row as a raw DataTable, with no filter and no
    ''' mapping to objects.
    ''' </summary>
    Public Function GetSimpleHelpTable() As DataTable
        Try
            Dim sql As String = String.Format("select {0}, {1}, {2}, {3} from dbTaskList_HDR;", "TaskList_Id", "Code", "TaskList_Name", "Description")
            Return SqlHelper.ExecuteDatatable(sql, Me.ConnectionString)
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_TAB_EST.GetSimpleHelpTable: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Reads the single name column for the given id and converts the scalar result with CStr.
    ''' </summary>
    Public Function GetTaskListName(ByVal TaskList_Id As Integer) As String
        Try
            Dim sql As String = "select tasklist_name from dbTaskList_HDR where tasklist_id = " & TaskList_Id
            Return CStr(SqlHelper.ExecuteScalar(sql, Me.ConnectionString))
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_TAB_EST.GetTaskListName: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Reverse of GetTaskListName: looks up an id by exact name, treating a Nothing name as an
    ''' empty string before escaping.
    ''' </summary>
    Public Function GetTaskListId(ByVal TaskList_Name As String) As Integer
        Try
            Dim sql As String = String.Format("select tasklist_id from dbTaskList_HDR where tasklist_name = '{0}'", Funciones.sqlEscape(If(TaskList_Name, String.Empty)))
            ' If the name matches several rows, the scalar comes from the first row returned.
            Return CInt(SqlHelper.ExecuteScalar(sql, Me.ConnectionString))
        Catch ex As Exception
            ' Unlike the other methods, this path rethrows without writing the message to the
            ' console.
            Throw New Exception(String.Format("CLS_TAB_EST.GetTaskListName: {0}", ex.Message))
        End Try
    End Function

End Class
End Namespace
