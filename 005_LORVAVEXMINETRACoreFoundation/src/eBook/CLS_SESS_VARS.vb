' Keeps named string values per session in dbSessVars_HDR and dbSessVars_DET, using the header
' row's identity as the session key. The parameterless constructor creates a new header row, while
' the string constructor attaches to an existing session ID. getVar and putVar then read and write
' detail rows under that key, and closeSession removes them. Variable names are trimmed and
' upper-cased on every read and write, so lookups ignore case, and values are trimmed before they
' are stored.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.GLOBAL
Imports System.Data
Imports System.Data.SqlClient

Namespace eBook
Public Class CLS_SESS_VARS
    Private m_sessionId As String
    Private m_ConnectionString As String
    ''' <summary>
    ''' Set by getVar when its query throws, so putVar can tell a failed read from a missing
    ''' variable.
    ''' </summary>
    Private m_readFailed As Boolean

    Public Property ConnectionString() As String
        Get
            Return m_ConnectionString
        End Get
        Set
            m_ConnectionString = Value
        End Set
    End Property

    Public Sub New()
        If Not [GLOBAL].CONFIG Is Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
            ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
        End If
        createSession()
    End Sub

    ''' <summary>
    ''' Attaches to an existing session without checking that it exists. The ID goes through CInt,
    ''' so '42' stays 42, while text that cannot be converted falls back to '0'.
    ''' </summary>
    Public Sub New(sessionid As String)
        If Not [GLOBAL].CONFIG Is Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
            ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
        End If

        If sessionid Is Nothing Then
            m_sessionId = CStr(0)
        End If

        Try
            Dim sesid As Integer
            sesid = CInt(sessionid)

            m_sessionId = CStr(sesid)

        Catch ex As Exception
            m_sessionId = CStr(0)
        End Try

    End Sub

    Private Sub createSession()
        Try
            ' The creating user's initials are stored with quotes doubled; the batch ends with
            ' select @@identity, so the scalar is the new session ID.
            Dim strSql As String = "Insert into dbSessVars_HDR (CREATE_DATE,SESSION_STATUS,CREATE_USER) values (getDate(),1,'" & Replace([GLOBAL].gUsuario.Iniciales, "'", "''") & "');select @@identity as sessionId;"
            Dim rsp As String

            rsp = CStr(DataAccess.SqlHelper.ExecuteScalar(strSql, ConnectionString))
            ' A non-numeric result leaves the ID as Nothing, which makes getSessionId return an
            ' empty string and closeSession do nothing.
            If IsNumeric(rsp) Then
                m_sessionId = rsp
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Error en sub createSession: " & ex.Message)
        End Try
    End Sub

    Public Sub closeSession()

        If m_sessionId Is Nothing Then Return
        If Not IsNumeric(m_sessionId) Then Return

        ' Detail rows are deleted before their header row, in one batch.
        Dim strSql As String = "delete dbSessVars_DET where Session_id=" & m_sessionId & ";" & _
                                "delete dbSessVars_HDR where session_id=" & m_sessionId & ";"

        Try
            Dim rsp As Integer

            rsp = DataAccess.SqlHelper.ExecuteNonQuery(strSql, ConnectionString)
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Error en sub closeSession: " & ex.Message)
        End Try

    End Sub

    Public Function getVar(varName As String, ByRef found As Boolean) As String
        found = False
        m_readFailed = False

        Dim strsql As String = "select * from dbSessVars_DET where session_id=" & m_sessionId & _
                               " and var_name='" & Replace(varName.Trim.ToUpper, "'", "''") & "';"
        Try
            Dim rsp As DataTable

            rsp = DataAccess.SqlHelper.ExecuteDatatable(strsql, ConnectionString)
            If rsp.Rows.Count > 0 Then
                found = True
                getVar = CStr(rsp.Rows(0)("VAR_VALUE"))
            Else
                found = False
                getVar = ""
            End If
        Catch ex As Exception
            m_readFailed = True
            System.Windows.Forms.MessageBox.Show("Error en funcion getVar: " + ex.Message)
            getVar = ""
        End Try

    End Function

    ''' <summary>
    ''' Reads first to choose UPDATE for an existing name or INSERT for a new one. Returns False
    ''' when that read failed or the write throws, and True once the statement runs.
    ''' </summary>
    Public Function putVar(varName As String, varValue As String) As Boolean
        Dim found As Boolean
        Dim oldVar As String = getVar(varName, found)
        If m_readFailed Then Return False
        Dim strSql As String

        If found Then
            strSql = "update dbSessVars_DET set var_value='" & Replace(varValue.Trim, "'", "''") & _
                     "' where session_id=" & m_sessionId & _
                     " and var_name='" & Replace(varName.Trim.ToUpper, "'", "''") & "';"
        Else
            strSql = "insert into dbSessVars_det (session_id,var_name,var_value) " & _
                      "values (" & m_sessionId & ",'" & Replace(varName.Trim.ToUpper, "'", "''") & "','" & Replace(varValue.Trim, "'", "''") & "');"

        End If

        Try
            Dim rsp As Integer

            rsp = DataAccess.SqlHelper.ExecuteNonQuery(strSql, ConnectionString)
            putVar = True
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Error en funcion putVar: " + ex.Message)
        End Try


    End Function

    ''' <summary>
    ''' Returns an empty string when no session ID was obtained.
    ''' </summary>
    Public Function getSessionId() As String
        If m_sessionId Is Nothing Then Return ""
        Return m_sessionId.Trim
    End Function

End Class
End Namespace
