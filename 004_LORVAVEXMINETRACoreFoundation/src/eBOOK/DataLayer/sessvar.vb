' Stores session variables in two tables: one header row per session in dbSessVars_HDR, and
' name/value detail rows in dbSessVars_DET keyed by session_id and var_name. Each class holds one
' row in private fields and loads it in its parameterized constructor. Insert, Update and Delete
' build a SQL string and run it through SqlHelper against the system connection string. The
' header's Insert returns the new identity value, which is the session_id that detail rows are
' filtered by. Failures are written to the console and reported as -1 or Nothing rather than
' thrown.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.ModFunciones

Namespace eBOOK.DataLayer
    ''' <summary>
    ''' One row of dbSessVars_DET, identified by the pair session_id and var_name. The three fields
    ''' start at 0 or an empty string, and findBy relies on those defaults to tell which properties
    ''' the caller has set.
    ''' </summary>
    Public Class CLS_SESSVARS_DET
        Private m_session_id As Integer
        Private m_var_name As String = ""
        Private m_var_value As String = ""

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Loads the stored row for this pair. If no row exists or the query fails, every field
        ''' keeps its default, so Session_Id stays 0 and Var_Name stays empty rather than taking the
        ''' arguments.
        ''' </summary>
        Public Sub New(ByVal Session_Id As Integer, ByVal Var_Name As String)
            getSessionVariables(Session_Id, Var_Name)
        End Sub

        Public Property Session_Id() As Integer
            Get
                Return m_session_id
            End Get
            Set(ByVal Value As Integer)
                m_session_id = Value
            End Set
        End Property

        Public Property Var_Name() As String
            Get
                Return m_var_name
            End Get
            Set(ByVal Value As String)
                m_var_name = Value
            End Set
        End Property

        Public Property Var_Value() As String
            Get
                Return m_var_value
            End Get
            Set(ByVal Value As String)
                m_var_value = Value
            End Set
        End Property

        Public Function Insert() As Integer
            Try
                Dim strQuery As String = "insert into dbSessVars_DET " & _
                    "(session_id, var_name, var_value) " & _
                    "values (" & m_session_id & ", '" & sqlEscape(m_var_name) & "', '" & sqlEscape(m_var_value) & "'); select @@identity as Id"

                Return SqlHelper.ExecuteScalar(strQuery, [GLOBAL].CONFIG.SystemConnectionString)
            Catch ex As Exception
                Console.WriteLine("Error en la función CLS_SESSVARS_DET.Insert(" & ex.TargetSite.Name & "): " & ex.Message)
                Return -1
            End Try
        End Function

        Public Function Update() As Integer
            Try
                Dim strQuery As String = "update dbSessVars_DET" & _
                " set var_value = '" & sqlEscape(m_var_value) & "'" & _
                " where session_id = " & m_session_id & _
                " and var_name = '" & sqlEscape(m_var_name) & "';" & _
                " select @@rowcount as Modificados;"

                Return SqlHelper.ExecuteScalar(strQuery, [GLOBAL].CONFIG.SystemConnectionString)
            Catch ex As Exception
                Console.WriteLine("Error en la función CLS_SESSVARS_DET.Update(" & ex.TargetSite.Name & "): " & ex.Message)
                Return -1
            End Try
        End Function

        ''' <summary>
        ''' Returns the number of rows deleted for the pair: 0 if none matched, -1 on an exception.
        ''' </summary>
        Public Function Delete() As Integer
            Try
                Dim strQuery As String = "delete dbSessVars_DET" & _
                " where session_id = " & m_session_id & _
                " and var_name = '" & sqlEscape(m_var_name) & "';" & _
                " select @@rowcount as borrados;"

                Return SqlHelper.ExecuteScalar(strQuery, [GLOBAL].CONFIG.SystemConnectionString)
            Catch ex As Exception
                Console.WriteLine("Error en la función CLS_SESSVARS_DET.Delete(" & ex.TargetSite.Name & "): " & ex.Message)
                Return -1
            End Try
        End Function

        ''' <summary>
        ''' Carga la variable de session
        ''' filtrando por SessionId y nombre de la variable
        ''' </summary>
        Private Sub getSessionVariables(ByVal Session_id As Integer, ByVal Var_Name As String)
            Dim _result As DataTable
            Try
                ' Only the first returned row is read, and its values are trimmed, so trailing
                ' spaces stored in var_value are lost on load.
                Dim strQuery As String = "select * from dbSessVars_DET" & _
                " where session_id = " & Session_id & _
                " and var_name = '" & sqlEscape(Var_Name) & "'"

                _result = SqlHelper.ExecuteDatatable(strQuery, [GLOBAL].CONFIG.SystemConnectionString)
                If Not _result Is Nothing Then
                    If _result.Rows.Count > 0 Then
                        If Not IsDBNull(_result.Rows(0)("session_id")) Then
                            m_session_id = _result.Rows(0)("session_id")
                        End If
                        ' A null var_name or var_value converts to an empty string through
                        ' ToString, so nulls load the same as empty text.
                        m_var_name = _result.Rows(0)("var_name").ToString.Trim
                        m_var_value = _result.Rows(0)("var_value").ToString.Trim
                    End If
                End If
            Catch ex As Exception
                Console.WriteLine("Error en la función CLS_SESSVARS_DET.getVariables(" & ex.TargetSite.Name & "): " & ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Query by example: each property of Variable that differs from a freshly built instance
        ''' becomes an AND filter. Returns Nothing for a null argument, for no matches or on an
        ''' error, and never an empty array.
        ''' </summary>
        Public Shared Function findBy(ByVal Variable As DataLayer.CLS_SESSVARS_DET) As DataLayer.CLS_SESSVARS_DET()
            Dim strWhere As String = ""
            Dim _result As DataTable
            Dim varArray As CLS_SESSVARS_DET()
            findBy = Nothing
            Try
                If Not Variable Is Nothing Then
                    Dim aVariable As New CLS_SESSVARS_DET
                    ' Session_Id 0 equals the default and so can never be used as a filter. For
                    ' example, Session_Id = 5 with an empty name and value gives " where
                    ' session_id = 5".
                    If Variable.Session_Id <> aVariable.Session_Id Then
                        If strWhere.Trim = String.Empty Then
                            strWhere = strWhere & "session_id = " & Variable.Session_Id
                        Else
                            strWhere = strWhere & " and session_id = " & Variable.Session_Id
                        End If
                    End If
                    ' The name is compared trimmed and upper-cased against the empty default, so a
                    ' blank or all-space name adds no filter. The filter itself uses the untrimmed
                    ' name.
                    If Variable.Var_Name.Trim.ToUpper <> aVariable.Var_Name.Trim.ToUpper Then
                        If strWhere.Trim = String.Empty Then
                            strWhere = strWhere & "var_name = '" & sqlEscape(Variable.Var_Name) & "'"
                        Else
                            strWhere = strWhere & " and var_name = '" & sqlEscape(Variable.Var_Name) & "'"
                        End If
                    End If
                    ' An empty Var_Value adds no filter, so rows cannot be searched for an empty
                    ' value.
                    If Variable.Var_Value <> aVariable.Var_Value Then
                        If strWhere.Trim = String.Empty Then
                            strWhere = strWhere & "var_value = '" & sqlEscape(Variable.Var_Value) & "'"
                        Else
                            strWhere = strWhere & " and var_value = '" & sqlEscape(Variable.Var_Value) & "'"
                        End If
                    End If
                    ' With no filters the query has no where clause and returns every row in the
                    ' table.
                    If strWhere.Trim <> String.Empty Then strWhere = " where " & strWhere
                    Dim strQuery As String = "select session_id, var_name from dbSessVars_DET " & strWhere
                    _result = SqlHelper.ExecuteDatatable(strQuery, [GLOBAL].CONFIG.SystemConnectionString)
                    If Not _result Is Nothing Then
                        If _result.Rows.Count > 0 Then
                            ' Starts with a zero-length array. Each row grows it by one with ReDim
                            ' Preserve and fills the new last slot.
                            ReDim varArray(-1)
                            For Each _row As DataRow In _result.Rows
                                ReDim Preserve varArray(varArray.Length)
                                ' Each match is rebuilt through the loading constructor, which
                                ' runs one more query per row, so var_value comes from that second
                                ' read.
                                varArray(varArray.Length - 1) = New CLS_SESSVARS_DET(_row("session_id"), _row("var_name").ToString.Trim)
                            Next
                            Return varArray
                        End If
                    End If
                Else
                    Console.WriteLine("El objeto que se recibió no contiene referencia a objeto SessVar_DET")
                End If
            Catch ex As Exception
                Console.WriteLine("Error en la función CLS_SESSVARS_HDR.FindBy(" & ex.TargetSite.Name & "): " & ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' Permite borrar todas las variables de una session
        ''' </summary>
        Public Shared Function ClearVariables(ByVal SessionId As Integer) As Integer
            Try
                ' Removes all detail rows of the session in one statement and returns how many
                ' were deleted: 0 for a session with no variables, -1 on an exception. The header
                ' row in dbSessVars_HDR is left in place.
                Dim strQuery As String = "delete dbSessVars_DET where session_id = " & SessionId & "; " & _
                "select @@rowcount as borrados; "

                Return SqlHelper.ExecuteScalar(strQuery, [GLOBAL].CONFIG.SystemConnectionString)
            Catch ex As Exception
                Console.WriteLine("Error en la función CLS_SESSVARS_DET.ClearVariables(" & ex.TargetSite.Name & "): " & ex.Message)
                Return -1
            End Try
        End Function

    End Class
    ''' <summary>
    ''' One row of dbSessVars_HDR. Its defaults are today's date at midnight, status 0, and the
    ''' initials from PROCNASA.GLOBAL.gUsuario read when the instance is created. findBy treats any
    ''' value equal to these defaults as unset.
    ''' </summary>
    Public Class CLS_SESSVARS_HDR
        Private m_session_id As Integer
        Private m_create_date As DateTime = Today
        Private m_session_status As Short
        Private m_create_user As String = PROCNASA.GLOBAL.gUsuario.Iniciales

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Loads the header. When no row matches, the fields keep their defaults and Session_Id
        ''' stays 0.
        ''' </summary>
        Public Sub New(ByVal Session_Id As Integer)
            getSession(Session_Id)
        End Sub

        Public Property Session_Id() As Integer
            Get
                Return m_session_id
            End Get
            Set(ByVal Value As Integer)
                m_session_id = Value
            End Set
        End Property

        Public Property Create_Date() As Date
            Get
                Return m_create_date
            End Get
            Set(ByVal Value As Date)
                m_create_date = Value
            End Set
        End Property

        Public Property Session_Status() As Short
            Get
                Return m_session_status
            End Get
            Set(ByVal Value As Short)
                m_session_status = Value
            End Set
        End Property

        Public Property Create_User() As String
            Get
                Return m_create_user
            End Get
            Set(ByVal Value As String)
                m_create_user = Value
            End Set
        End Property

        ''' <summary>
        ''' Neither m_create_date nor m_session_id is written: the server's getdate() sets the date,
        ''' and the identity value returned here is the new session id, or -1 on an exception. The
        ''' fields are not updated from the result.
        ''' </summary>
        Public Function Insert() As Integer
            Try
                Dim strQuery As String = "insert into dbSessVars_HDR" & _
                    " (create_date, session_status, create_user)" & _
                    " values (getdate(), " & m_session_status & ", '" & sqlEscape(m_create_user) & "'); select @@identity as Id"

                Return SqlHelper.ExecuteScalar(strQuery, [GLOBAL].CONFIG.SystemConnectionString)
            Catch ex As Exception
                Console.WriteLine("Error en la función CLS_SESSVARS_HDR.Insert(" & ex.TargetSite.Name & "): " & ex.Message)
                Return -1
            End Try
        End Function

        ''' <summary>
        ''' Rewrites date, status and user of the row matching m_session_id. Returns the affected
        ''' row count: 0 if the session does not exist, -1 on an exception.
        ''' </summary>
        Public Function Update() As Integer
            Try
                ' The date is turned into culture-independent ISO 8601 text before it is quoted.
                Dim strQuery As String = "update dbSessVars_HDR set" & _
                " create_date = '" & m_create_date.ToString("yyyy-MM-ddTHH:mm:ss.fff", System.Globalization.CultureInfo.InvariantCulture) & "'," & _
                " session_status = " & m_session_status & "," & _
                " create_user = '" & sqlEscape(m_create_user) & "'" & _
                " where session_id = " & m_session_id & ";" & _
                " select @@rowcount as Modificados;"

                Return SqlHelper.ExecuteScalar(strQuery, [GLOBAL].CONFIG.SystemConnectionString)
            Catch ex As Exception
                Console.WriteLine("Error en la función CLS_SESSVARS_HDR.Update(" & ex.TargetSite.Name & "): " & ex.Message)
                Return -1
            End Try
        End Function

        ''' <summary>
        ''' Deletes only the header row. Detail variables with the same session_id are removed
        ''' separately by CLS_SESSVARS_DET.ClearVariables.
        ''' </summary>
        Public Function Delete() As Integer
            Try
                Dim strQuery As String = "delete dbSessVars_HDR where session_id = " & m_session_id & "; select @@rowcount as borrados;"
                Return SqlHelper.ExecuteScalar(strQuery, [GLOBAL].CONFIG.SystemConnectionString)
            Catch ex As Exception
                Console.WriteLine("Error en la función CLS_SESSVARS_HDR.Delete(" & ex.TargetSite.Name & "): " & ex.Message)
                Return -1
            End Try
        End Function

        Private Sub getSession(ByVal Session_id As Integer)
            Dim _result As DataTable
            Try
                Dim strQuery As String = "select * from dbSessVars_HDR where session_id = " & Session_id

                _result = SqlHelper.ExecuteDatatable(strQuery, [GLOBAL].CONFIG.SystemConnectionString)
                If Not _result Is Nothing Then
                    If _result.Rows.Count > 0 Then
                        ' Nullable columns are checked with IsDBNull, and a null leaves the field
                        ' at its default.
                        If Not IsDBNull(_result.Rows(0)("session_id")) Then
                            m_session_id = _result.Rows(0)("session_id")
                        End If
                        If Not IsDBNull(_result.Rows(0)("create_date")) Then
                            m_create_date = _result.Rows(0)("create_date")
                        End If
                        If Not IsDBNull(_result.Rows(0)("session_status")) Then
                            m_session_status = _result.Rows(0)("session_status")
                        End If
                        ' create_user is read without a null check; a null becomes an empty
                        ' string, replacing the default initials.
                        m_create_user = _result.Rows(0)("create_user").ToString.Trim

                    End If
                End If
            Catch ex As Exception
                Console.WriteLine("Error en la función CLS_SESSVARS_HDR.getTaskList(" & ex.TargetSite.Name & "): " & ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Uses the same query-by-example scheme as the detail findBy, compared against a fresh
        ''' header instance. Returns Nothing on a null input, no match or an error.
        ''' </summary>
        Public Shared Function findBy(ByVal Session As DataLayer.CLS_SESSVARS_HDR) As DataLayer.CLS_SESSVARS_HDR()
            Dim strWhere As String = ""
            Dim _result As DataTable
            Dim varArray As CLS_SESSVARS_HDR()
            findBy = Nothing
            Try
                If Not Session Is Nothing Then
                    Dim aSession As New CLS_SESSVARS_HDR
                    ' A fresh instance holds Today, so a Create_Date equal to today's midnight
                    ' cannot be searched. Any other date must match the stored value exactly to
                    ' the millisecond.
                    If Session.Create_Date <> aSession.Create_Date Then
                        If strWhere.Trim = String.Empty Then
                            ' The date is turned into culture-independent ISO 8601 text
                            ' before it is quoted.
                            strWhere = strWhere & "create_date = '" & Session.Create_Date.ToString("yyyy-MM-ddTHH:mm:ss.fff", System.Globalization.CultureInfo.InvariantCulture) & "'"
                        Else
                            strWhere = strWhere & " and create_date = '" & Session.Create_Date.ToString("yyyy-MM-ddTHH:mm:ss.fff", System.Globalization.CultureInfo.InvariantCulture) & "'"
                        End If
                    End If
                    ' The default user is the current initials, so searching for the current
                    ' user's own initials adds no filter.
                    If Session.Create_User.Trim.ToUpper <> aSession.Create_User.Trim.ToUpper Then
                        If strWhere.Trim = String.Empty Then
                            strWhere = strWhere & "create_user = '" & sqlEscape(Session.Create_User) & "'"
                        Else
                            strWhere = strWhere & " and create_user = '" & sqlEscape(Session.Create_User) & "'"
                        End If
                    End If
                    If Session.Session_Id <> aSession.Session_Id Then
                        If strWhere.Trim = String.Empty Then
                            strWhere = strWhere & "session_id = " & Session.Session_Id
                        Else
                            strWhere = strWhere & " and session_id = " & Session.Session_Id
                        End If
                    End If
                    ' Status 0 is the default and so is never used as a filter.
                    If Session.Session_Status <> aSession.Session_Status Then
                        If strWhere.Trim = String.Empty Then
                            strWhere = strWhere & "session_status = " & Session.Session_Status
                        Else
                            strWhere = strWhere & " and session_status = " & Session.Session_Status
                        End If
                    End If
                    If strWhere.Trim <> String.Empty Then strWhere = " where " & strWhere
                    ' Only session_id is selected. Each hit is then reloaded in full by the
                    ' constructor below, one query per row.
                    Dim strQuery As String = "select session_id from dbSessVars_HDR " & strWhere
                    _result = SqlHelper.ExecuteDatatable(strQuery, [GLOBAL].CONFIG.SystemConnectionString)
                    If Not _result Is Nothing Then
                        If _result.Rows.Count > 0 Then
                            ' Starts with a zero-length array and grows it by one slot per row,
                            ' filling the last slot each time.
                            ReDim varArray(-1)
                            For Each _row As DataRow In _result.Rows
                                ReDim Preserve varArray(varArray.Length)
                                varArray(varArray.Length - 1) = New CLS_SESSVARS_HDR(_row("session_id"))
                            Next
                            Return varArray
                        End If
                    End If
                Else
                    Console.WriteLine("El objeto que se recibió no contiene referencia a objeto SessVar_HDR")
                End If
            Catch ex As Exception
                Console.WriteLine("Error en la función CLS_SESSVARS_HDR.FindBy(" & ex.TargetSite.Name & "): " & ex.Message)
            End Try
        End Function

    End Class
End Namespace
