' Keeps name/value variables for one session, stored as a header record and per-variable detail
' records. The parameterless constructor inserts a new header and keeps its returned id. The
' string constructor reattaches to an existing id. getVar and putVar read and write detail rows
' under that id. closeSession clears the detail rows before it deletes the header.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA.[GLOBAL]
Namespace eBook.BusinessLayer
Public Class CLS_SESS_VARS
    ''' <summary>
    ''' Numeric id held as text; "0" or Nothing means no usable session.
    ''' </summary>
    Private sessionId As String
    Public Sub New()
        createSession()
    End Sub

    Public Sub New(sessionIdValue As String)
        If sessionIdValue Is Nothing Then sessionId = 0
        Try
            ' "42" gives "42". Null or non-numeric input ends as "0", which closeSession skips.
            Dim auxSessionId = CInt(sessionIdValue)
            sessionId = auxSessionId
        Catch
            sessionId = 0
        End Try
    End Sub

    Private Sub createSession()
        Try
            Dim objSess As New CLS_SESSVARS_HDR()
            objSess.Create_Date = Date.Today
            objSess.Create_User = gUsuario.Iniciales
            objSess.Session_Status = 1
            Dim ret = objSess.Insert()
            ' If Insert returns 0 or less, sessionId stays Nothing and getSessionId returns "".
            If ret > 0 Then sessionId = ret
        Catch ex As Exception
            Console.WriteLine("Error en sub createSession: " + ex.Message)
            ' Unlike the other members, creation failures are rethrown after logging.
            Throw
        End Try
    End Sub

    Public Sub closeSession()
        Try
            ' IsNumeric is checked before CInt, so a non-numeric id does nothing instead of
            ' throwing.
            If sessionId Is Nothing = False AndAlso IsNumeric(sessionId) AndAlso CInt(sessionId) > 0 Then
                Dim ret = CLS_SESSVARS_DET.ClearVariables(CInt(sessionId))
                Dim objSess As New CLS_SESSVARS_HDR(CInt(sessionId))
                ret = objSess.Delete()
            End If
        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_SESS_VARS.closeSession(" + ex.TargetSite.Name + "): " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' found separates a missing variable from one whose value is ""; a Session_Id above zero marks
    ''' an existing row.
    ''' </summary>
    Public Function getVar(ByVal varName As String, ByRef found As Boolean) As String
        Try
            Dim objVars As New CLS_SESSVARS_DET(CInt(sessionId), varName)
            If objVars.Session_Id > 0 Then
                found = True
                getVar = objVars.Var_Value
            Else
                found = False
                getVar = ""
            End If
        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_SESS_VARS.getVar(" + ex.TargetSite.Name + "): " + ex.Message)
            getVar = ""
        End Try
    End Function

    ''' <summary>
    ''' Works as an upsert: an existing row is updated, otherwise the session id is set and a row is
    ''' inserted. The method returns False only when an exception is caught.
    ''' </summary>
    Public Function putVar(varName As String, varValue As String) As Boolean
        Try
            Dim objVars As New CLS_SESSVARS_DET(CInt(sessionId), varName)
            With (objVars)
                .Var_Name = varName
                .Var_Value = varValue
                If .Session_Id > 0 Then
                    .Update()
                Else
                    .Session_Id = CInt(sessionId)
                    .Insert()
                End If
            End With
            putVar = True
        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_SESS_VARS.putVar(" + ex.TargetSite.Name + "): " + ex.Message)
            putVar = False
        End Try
    End Function

    ''' <summary>
    ''' Returns "" when no session was ever created.
    ''' </summary>
    Public Function getSessionId() As String
        If sessionId Is Nothing Then Return ""
        Return sessionId.Trim()
    End Function
End Class
End Namespace
