' Models one row of dbTaskList_LOG, an event recorded against a task list item, and moves it to
' and from the Welravia database with SQL text built by string concatenation. Private fields hold
' the row, and the second constructor fills them by exact task list id and timestamp through
' getTaskList_Log. Insert writes the current field values and returns the affected row count.
' findBy is a query by example: it compares a probe instance with a freshly built default instance
' and filters only on the properties that differ, returning an array of loaded instances or
' Nothing.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.Funciones
Namespace Welravia.DataLayer


Public Class CLS_TASKLIST_LOG
    Private m_tasklist_id As Integer
    Private m_tasklist_name As String = ""
    Private m_item_id As Integer
    Private m_item_desc As String = ""
    Private m_item_order As Integer
    Private m_event_type As Integer
    ''' <summary>
    ''' Defaults to today's date at midnight; findBy treats this value as "not set", so it cannot
    ''' filter on exactly today at 00:00:00.
    ''' </summary>
    Private m_event_date As Date = Today
    Private m_event_desc As String = ""
    Private m_event_result As Integer
    ''' <summary>
    ''' Read from the global user once per instance at construction; findBy therefore never filters
    ''' on the current user's own initials.
    ''' </summary>
    Private m_event_user As String = [GLOBAL].gUsuario.Iniciales
    Public Sub New()

    End Sub
    ''' <summary>
    ''' When no row matches, or the query fails, the instance keeps its field defaults, and callers
    ''' get no signal of that.
    ''' </summary>
    Public Sub New(ByVal TaskList_Id As Integer, ByVal Event_Date As Date)
        getTaskList_Log(TaskList_Id, Event_Date)
    End Sub

    Public Property TaskList_id() As Integer
        Get
            Return m_tasklist_id
        End Get
        Set(ByVal value As Integer)
            m_tasklist_id = value
        End Set
    End Property
    Public Property TaskList_Name() As String
        Get
            Return m_tasklist_name
        End Get
        Set(ByVal value As String)
            m_tasklist_name = value
        End Set
    End Property
    Public Property Item_Id() As Integer
        Get
            Return m_item_id
        End Get
        Set(ByVal value As Integer)
            m_item_id = value
        End Set
    End Property
    Public Property Item_Desc() As String
        Get
            Return m_item_desc
        End Get
        Set(ByVal value As String)
            m_item_desc = value
        End Set
    End Property
    Public Property Item_Order() As Integer
        Get
            Return m_item_order
        End Get
        Set(ByVal value As Integer)
            m_item_order = value
        End Set
    End Property
    Public Property Event_Type() As Integer
        Get
            Return m_event_type
        End Get
        Set(ByVal value As Integer)
            m_event_type = value
        End Set
    End Property
    Public Property Event_Date() As Date
        Get
            Return m_event_date
        End Get
        Set(ByVal value As Date)
            m_event_date = value
        End Set
    End Property
    Public Property Event_Desc() As String
        Get
            Return m_event_desc
        End Get
        Set(ByVal value As String)
            m_event_desc = value
        End Set
    End Property
    Public Property Event_Result() As Integer
        Get
            Return m_event_result
        End Get
        Set(ByVal value As Integer)
            m_event_result = value
        End Set
    End Property
    Public Property Event_User() As String
        Get
            Return m_event_user
        End Get
        Set(ByVal value As String)
            m_event_user = value
        End Set
    End Property

    Public Function Insert() As Integer
        Try
            ' Text values go through sqlEscape, numbers are concatenated as they are, and the date
            ' uses the invariant "yyyyMMdd HH:mm:ss" format, so milliseconds are dropped and the
            ' text does not depend on the machine's culture.
            Dim strSQL As String = "insert into dbTaskList_LOG " & _
                                   "(tasklist_id, tasklist_name, item_id, item_desc, item_order, event_type, event_date, event_desc, event_result, event_user) " & _
                                   "values (" & m_tasklist_id & ", '" & sqlEscape(m_tasklist_name) & "', " & m_item_id & ", " & _
                                   "'" & sqlEscape(m_item_desc) & "', " & m_item_order & ", " & m_event_type & ", '" & m_event_date.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "', " & _
                                   "'" & sqlEscape(m_event_desc) & "', " & m_event_result & ", '" & sqlEscape(m_event_user) & "'); " & _
                                   "select @@rowcount as Insertados"
            ' ExecuteScalar's Object result is converted implicitly to the Integer return type.
            Return SqlHelper.ExecuteScalar(strSQL, [GLOBAL].CONFIG.WelraviaConnectionString)
        Catch ex As Exception
            System.Console.WriteLine("Error en la función CLS_TASKLIST_LOG.Insert(" & ex.TargetSite.Name & "): " & ex.Message)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Loads only the first row whose tasklist_id and event_date match to the second.
    ''' </summary>
    Private Sub getTaskList_Log(ByVal TaskList_id As Integer, ByVal Event_Date As Date)
        Try
            Dim strSQL As String = "select * from dbTaskList_LOG where tasklist_id = " & TaskList_id & " " & _
                                   "and event_date = '" & Event_Date.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'"
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(strSQL, [GLOBAL].CONFIG.WelraviaConnectionString)
            If Not (dt Is Nothing) AndAlso dt.Rows.Count > 0 Then
                If Not IsDBNull(dt.Rows(0).Item("tasklist_id")) Then m_tasklist_id = dt.Rows(0).Item("tasklist_id")
                ' Text columns are read with ToString.Trim, so a DBNull becomes an empty string;
                ' numeric and date columns are guarded instead, keeping their defaults on DBNull.
                m_tasklist_name = dt.Rows(0).Item("tasklist_name").ToString.Trim
                If Not IsDBNull(dt.Rows(0).Item("item_id")) Then m_item_id = dt.Rows(0).Item("item_id")
                m_item_desc = dt.Rows(0).Item("item_desc").ToString.Trim
                If Not IsDBNull(dt.Rows(0).Item("item_order")) Then m_item_order = dt.Rows(0).Item("item_order")
                If Not IsDBNull(dt.Rows(0).Item("event_type")) Then m_event_type = dt.Rows(0).Item("event_type")
                If Not IsDBNull(dt.Rows(0).Item("event_date")) Then m_event_date = dt.Rows(0).Item("event_date")
                m_event_desc = dt.Rows(0).Item("event_desc").ToString.Trim
                If Not IsDBNull(dt.Rows(0).Item("event_result")) Then m_event_result = dt.Rows(0).Item("event_result")
                m_event_user = dt.Rows(0).Item("event_user").ToString.Trim
            End If
        Catch ex As Exception
            ' Errors are only logged, so fields already assigned before the failure stay set.
            System.Console.WriteLine("Error en la función CLS_TASKLIST_LOG.getTaskList(" & ex.TargetSite.Name & "): " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns Nothing, never an empty array, when the probe is Nothing, no row matches or an
    ''' exception occurs.
    ''' </summary>
    Public Shared Function findBy(ByVal TaskListLog As CLS_TASKLIST_LOG) As CLS_TASKLIST_LOG()
        Dim strSQL As String = ""
        Dim aListaRegresar() As CLS_TASKLIST_LOG = Nothing
        Try
            If Not TaskListLog Is Nothing Then
                ' Holds the default values that mark a probe property as unused; it is built at
                ' call time, so its Event_Date and Event_User reflect the current day and user.
                Dim TemporalObj As New CLS_TASKLIST_LOG
                ' A probe created before midnight and searched after it has a date different from
                ' the new Today, and so adds a date filter.
                If TaskListLog.Event_Date <> TemporalObj.Event_Date Then
                    ' Each filter checks whether strSQL is still empty to decide whether " and "
                    ' goes before it; the same pattern repeats for every property below.
                    If strSQL.Trim = String.Empty Then
                        strSQL &= "event_date = '" & TaskListLog.Event_Date.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'"
                    Else
                        strSQL &= " and event_date = '" & TaskListLog.Event_Date.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'"
                    End If
                End If
                ' Whether a text property is set is judged trimmed and case-insensitively, but the
                ' filter uses the untrimmed probe value.
                If TaskListLog.Event_Desc.Trim.ToUpper <> TemporalObj.Event_Desc.Trim.ToUpper Then
                    If strSQL.Trim = String.Empty Then
                        strSQL &= "event_desc = '" & sqlEscape(TaskListLog.Event_Desc) & "'"
                    Else
                        strSQL &= " and event_desc = '" & sqlEscape(TaskListLog.Event_Desc) & "'"
                    End If
                End If
                If TaskListLog.Event_Result <> TemporalObj.Event_Result Then
                    If strSQL.Trim = String.Empty Then
                        strSQL &= "event_result = " & TaskListLog.Event_Result
                    Else
                        strSQL &= " and event_result = " & TaskListLog.Event_Result
                    End If
                End If
                If TaskListLog.Event_Type <> TemporalObj.Event_Type Then
                    If strSQL.Trim = String.Empty Then
                        strSQL &= "event_type = " & TaskListLog.Event_Type
                    Else
                        strSQL &= " and event_type = " & TaskListLog.Event_Type
                    End If
                End If
                If TaskListLog.Event_User.Trim.ToUpper <> TemporalObj.Event_User.Trim.ToUpper Then
                    If strSQL.Trim = String.Empty Then
                        strSQL &= "event_user = '" & sqlEscape(TaskListLog.Event_User) & "'"
                    Else
                        strSQL &= " and event_user = '" & sqlEscape(TaskListLog.Event_User) & "'"
                    End If
                End If
                If TaskListLog.Item_Desc.Trim.ToUpper <> TemporalObj.Item_Desc.Trim.ToUpper Then
                    If strSQL.Trim = String.Empty Then
                        strSQL &= "item_desc = '" & sqlEscape(TaskListLog.Item_Desc) & "'"
                    Else
                        strSQL &= " and item_desc = '" & sqlEscape(TaskListLog.Item_Desc) & "'"
                    End If
                End If
                ' Numeric properties equal to 0 count as unset, so a search for item_id = 0 or
                ' tasklist_id = 0 is not possible.
                If TaskListLog.Item_Id <> TemporalObj.Item_Id Then
                    If strSQL.Trim = String.Empty Then
                        strSQL &= "item_id = " & TaskListLog.Item_Id
                    Else
                        strSQL &= " and item_id = " & TaskListLog.Item_Id
                    End If
                End If
                If TaskListLog.Item_Order <> TemporalObj.Item_Order Then
                    If strSQL.Trim = String.Empty Then
                        strSQL &= "item_order = " & TaskListLog.Item_Order
                    Else
                        strSQL &= " and item_order = " & TaskListLog.Item_Order
                    End If
                End If
                If TaskListLog.TaskList_id <> TemporalObj.TaskList_id Then
                    If strSQL.Trim = String.Empty Then
                        strSQL &= "tasklist_id = " & TaskListLog.TaskList_id
                    Else
                        strSQL &= " and tasklist_id = " & TaskListLog.TaskList_id
                    End If
                End If
                If TaskListLog.TaskList_Name.Trim.ToUpper <> TemporalObj.TaskList_Name.Trim.ToUpper Then
                    If strSQL.Trim = String.Empty Then
                        strSQL &= "tasklist_name = '" & sqlEscape(TaskListLog.TaskList_Name) & "'"
                    Else
                        strSQL &= " and tasklist_name = '" & sqlEscape(TaskListLog.TaskList_Name) & "'"
                    End If
                End If
                ' With no differing property the where clause is left out and every row in the
                ' table is returned.
                If strSQL.Trim <> String.Empty Then strSQL = " where " & strSQL
                ' A probe with TaskList_id = 5 and Event_Result = 1 yields "select * from
                ' dbtasklist_LOG  where event_result = 1 and tasklist_id = 5 order by tasklist_id,
                ' event_date", since filters follow the order of the checks above.
                strSQL = "select * from dbtasklist_LOG " & strSQL & " order by tasklist_id, event_date"
                Dim dt As DataTable = SqlHelper.ExecuteDatatable(strSQL, [GLOBAL].CONFIG.WelraviaConnectionString)
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    ' Starts from an empty array, which ReDim Preserve then grows by one slot per
                    ' row.
                    ReDim aListaRegresar(-1)
                    For Each rowTaskList_Log As DataRow In dt.Rows
                        ReDim Preserve aListaRegresar(aListaRegresar.Length)
                        aListaRegresar(aListaRegresar.Length - 1) = New CLS_TASKLIST_LOG
                        With aListaRegresar(aListaRegresar.Length - 1)
                            If Not IsDBNull(rowTaskList_Log("tasklist_id")) Then .TaskList_id = rowTaskList_Log("tasklist_id")
                            .TaskList_Name = rowTaskList_Log("tasklist_name").ToString.Trim
                            If Not IsDBNull(rowTaskList_Log("item_id")) Then .Item_Id = rowTaskList_Log("item_id")
                            .Item_Desc = rowTaskList_Log("item_desc").ToString.Trim
                            If Not IsDBNull(rowTaskList_Log("item_order")) Then .Item_Order = rowTaskList_Log("item_order")
                            If Not IsDBNull(rowTaskList_Log("event_type")) Then .Event_Type = rowTaskList_Log("event_type")
                            ' The row mapping matches getTaskList_Log, with DBNull text read as
                            ' empty strings and DBNull numbers or dates left at the new instance's
                            ' defaults.
                            If Not IsDBNull(rowTaskList_Log("event_date")) Then .Event_Date = rowTaskList_Log("event_date")
                            .Event_Desc = rowTaskList_Log("event_desc").ToString.Trim
                            If Not IsDBNull(rowTaskList_Log("event_result")) Then .Event_Result = rowTaskList_Log("event_result")
                            .Event_User = rowTaskList_Log("event_user").ToString.Trim
                        End With
                    Next
                    Return aListaRegresar
                End If
            Else
                System.Console.WriteLine("El objeto que se recibió no contiene referencia a objeto TaskList")
            End If
        Catch ex As Exception
            System.Console.WriteLine("Error en la función CLS_TASKLIST_LOG.FindBy(" & ex.TargetSite.Name & "): " & ex.Message)
        End Try
        Return Nothing
    End Function
End Class
End Namespace
