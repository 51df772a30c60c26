' Tracks user sessions in the dbCAT_SEC table. At login a row is inserted with the user's
' initials, the day as yyyyMMdd, an open flag "0" and a yyyyMMddHHmmss timestamp; at exit that
' row's flag is set to "1". UserEnters calls getCurrentInst to count today's open rows before
' calling RegisterUser, so the count it returns leaves out the new session. UserExits calls
' RemoveUser, which finds the row by initials, open flag and timestamp. For that match,
' user.IniSesion has to hold the timestamp that UserEnters handed back through fullDateRet.
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Data.SqlClient
Imports System.Globalization

Public Class CLS_VAL_LOGIN


    ''Registrar usuario cuando inicia la sesión
    ''Si el usuario es autorizado para iniciar sesión la funcion retorna le número de veces que
    ''el usuario ha iniciado sesion, en caso de error retorna menos 1 (-1)
    Public Shared Function UserEnters(ByVal user As CLS_USUARIO, ByVal connString As String, ByRef fullDateRet As String, ByVal isLibrary As String) As Integer
        Dim today As Date = Now()
        Dim todayDate As String = convertDateToString(today)
        ' Cleared first so that a login that writes no row leaves the caller with an empty
        ' timestamp.
        fullDateRet = ""

        ''Si es autodidacta (verdadero), registrar el usuario y retornar
        Dim fullDate As String
        ' When isLibrary is "1" the daily count is skipped: the row is written and 0 is returned
        ' whatever RegisterUser reports.
        If isLibrary = "1" Then
            fullDate = convertDateToStringFull(Now())
            fullDateRet = fullDate
            RegisterUser(user.Iniciales, todayDate, fullDate, connString)
            Return (0)
        Else
            ''Determinar si el usuario ya inició sesion más de la cantidad de veces permitidas al dia(20)
            ''Si ya rebasó el limite de sesiones al dia, no se registra
            Dim currentInst As Integer = getCurrentInst(user.Iniciales, todayDate, connString)

            ''En caso de que ya haya iniciado más de 20 veces, no permitir mas inicios de sesión
            If currentInst >= 0 AndAlso currentInst <= 20 Then
                ' The count is taken before this insert. With 20 open rows today the check passes
                ' and a 21st row is written. From 21 rows on, no row is written, fullDateRet stays
                ' empty and the count itself is returned.
                fullDate = convertDateToStringFull(Now())
                fullDateRet = fullDate
                RegisterUser(user.Iniciales, todayDate, fullDate, connString)
            End If

            ' -1 comes only from the empty-result branch of getCurrentInst; an exception there
            ' yields 0, so the session is registered as if none existed.
            If (currentInst < 0) Then Return (-1)
            Return (currentInst)
        End If
    End Function

    ''Desactiva la sesión actual del usuario cuando termina al cerrar la aplicación
    Public Shared Function UserExits(ByVal user As CLS_USUARIO, ByVal connString As String) As Integer
        Dim today As Date = Now()
        Dim todayDate As String = convertDateToString(today)
        ' IniSesion is matched against FIELD04. The result of RemoveUser is not checked, so 0 is
        ' returned even when the update did not happen.
        RemoveUser(user.Iniciales, user.IniSesion, connString)
        Return (0)
    End Function

    Private Shared Function convertDateToString(ByVal d As Date) As String
        ' Eight-digit day key stored in FIELD02 and used to group a user's logins by day.
        Dim s As String = Format(d, "yyyyMMdd")
        Return (s)
    End Function

    Private Shared Function convertDateToStringFull(ByVal d As Date) As String
        ' Fourteen-digit stamp with one-second resolution, stored in FIELD04; two logins by the
        ' same user in the same second get the same stamp.
        Dim s As String = Format(d, "yyyyMMddHHmmss")
        Return (s)
    End Function

    Private Shared Function convertStringToDate(ByVal s As String) As Date
        ' ParseExact throws if the text is not exactly an eight-digit yyyyMMdd value.
        Dim d As Date = Date.ParseExact(s, "yyyyMMdd", CultureInfo.CurrentCulture)
        Return (d)
    End Function

    '' Se verifica que no se haya rebasado la cantidad de 20 veces de inicio de sesión por día
    Private Shared Function getCurrentInst(ByVal initials As String, ByVal todayDate As String, ByVal connString As String) As Integer
        Dim q As String
        Dim initialsSearch As String = initials
        Dim todayDateSearch As String = todayDate
        ' Only rows still flagged "0" are counted, so sessions already closed by RemoveUser do not
        ' count toward the daily limit.
        Dim isStartSession As String = "0"
        Dim checkResult As Integer
        Dim conn As SqlConnection = Nothing
        Dim cmd As SqlCommand = Nothing
        Dim da As SqlDataAdapter
        Dim dt As New DataTable

        Try
            q = "select count(*) as howmany " _
            & "from " _
            & "dbCAT_SEC " _
            & "where FIELD01=@initials" _
            & " and FIELD02=@todayDate" _
            & " and FIELD03=@isStartSession"

            conn = New SqlClient.SqlConnection(connString)
            conn.Open()
            cmd = New SqlClient.SqlCommand
            cmd.Connection = conn
            cmd.CommandTimeout = 999
            cmd.CommandText = q
            ' A Nothing value is replaced with an empty string so the parameter always carries a
            ' value.
            cmd.Parameters.AddWithValue("@initials", If(initialsSearch, ""))
            cmd.Parameters.AddWithValue("@todayDate", If(todayDateSearch, ""))
            cmd.Parameters.AddWithValue("@isStartSession", isStartSession)
            da = New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dt)

            ' count(*) without GROUP BY yields one row, so the -1 branch is reached only if the
            ' fill returns no rows at all.
            If (dt.Rows.Count > 0) Then
                checkResult = dt.Rows(0).Item("howmany")
                getCurrentInst = checkResult
            Else
                getCurrentInst = -1
            End If
        Catch ex As Exception
            ''Se presenta un error al validar la sesion
            MessageBox.Show("Error en la función CLS_VAL_LOGIN.getCurrentInst: " & ex.Message(),
                                "Error",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
            ' After the message box the error is reported to UserEnters as 0, not -1.
            getCurrentInst = 0
        Finally
            ' Runs on success and on error, so the connection opened above is closed either way.
            If conn IsNot Nothing Then conn.Close()
        End Try
    End Function

    Private Shared Function RegisterUser(ByVal initials As String, ByVal todayDate As String, ByVal fullDate As String, ByVal connString As String) As Integer
        Dim q As String
        Dim finalResult As Integer
        ' Single quotes are doubled because these values are placed inside quoted SQL literals
        ' instead of being passed as parameters.
        Dim initialsIn As String = Replace(initials, "'", "''")
        Dim todayDateIn As String = Replace(todayDate, "'", "''")
        Dim isStartSession As String = "0"
        Dim fullDateIn As String = Replace(fullDate, "'", "''")

        Try
            q = "insert into dbCAT_SEC " _
            & "(" _
            & "FIELD01," _
            & "FIELD02," _
            & "FIELD03," _
            & "FIELD04" _
            & ") values (" _
            & "'" & initialsIn & "'," _
            & "'" & todayDateIn & "'," _
            & "'" & isStartSession & "'," _
            & "'" & fullDateIn & "'" _
            & ")"
            finalResult = SqlHelper.ExecuteNonQuery(q, connString)
            RegisterUser = 0
        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_VAL_LOGIN.RegisterUser: " & ex.Message(),
                                "Error",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
            ' The message box has already been shown; -1 is returned, but UserEnters ignores it.
            RegisterUser = -1
        Finally
        End Try
    End Function

    Private Shared Function RemoveUser(ByVal initials As String, ByVal fullDate As String, ByVal connString As String) As Integer
        Dim q As String
        Dim finalResult As Integer
        Dim initialsIn As String = Replace(initials, "'", "''")
        Dim isStartSesionIn As String = "0"
        Dim fullDateIn As String = Replace(fullDate, "'", "''")
        Dim isEndSesionIn As String = "1"

        Try
            ' If the connection check fails, no update runs and nothing is assigned, so the
            ' function returns the Integer default 0, the same as success.
            If SqlHelper.VerifyDatabaseConnection(connString) Then
                q = "update dbCAT_SEC " _
                & "set " _
                & "FIELD03='" & isEndSesionIn & "' " _
                & "where FIELD01='" & initialsIn _
                & "' and FIELD03='" & isStartSesionIn _
                & "' and FIELD04='" & fullDateIn & "'"

                finalResult = SqlHelper.ExecuteNonQuery(q, connString)
                RemoveUser = 0
            End If
        Catch ex As Exception
            ' Unlike RegisterUser, no message is shown here; the error only turns into -1.
            RemoveUser = -1
        Finally
        End Try
    End Function
End Class
