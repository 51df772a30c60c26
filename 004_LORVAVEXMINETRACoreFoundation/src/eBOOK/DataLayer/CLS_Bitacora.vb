' Maps rows of the dbbitacora table to CLS_Bitacora_Info objects and writes such objects back as
' SQL text. Reads go through GetEntityObject(Id), which queries by id and hands the first row to
' GetEntityObject(Row). Writes go through Insert and Update, which take their statement from
' GetInsertScript or GetUpdateScript and append a select reporting the new identity or the
' affected row count. Each method that touches the database uses the system connection string from
' the global config. Each method catches any failure, writes a prefixed message to the console,
' and throws a new exception that carries only that text.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Funciones

Namespace eBOOK.DataLayer
Public Class CLS_Bitacora

    ''' <summary>
    ''' Returns Nothing when the query yields no rows. When several rows share the id, only the
    ''' first is mapped. The id is an Integer, so it is formatted directly into the SQL text.
    ''' </summary>
    Public Shared Function GetEntityObject(ByVal Id As Integer) As CLS_Bitacora_Info
        Dim Ret As CLS_Bitacora_Info = Nothing

        Try
            Dim Consult As String = String.Format("select * from dbbitacora where id = {0}", Id)
            Dim dt = ExecuteDatatable(Consult, Global.LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                Ret = GetEntityObject(dt.Rows(0))
                Return Ret
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_Bitacora.GetEntityObject: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New System.Exception(msg)
        End Try

        Return Ret

    End Function

    ''' <summary>
    ''' A DBNull column leaves the matching property at its default, so a null tipobita gives
    ''' LogType 0. descbita has no DBNull check, and DBNull.ToString gives an empty string, so a
    ''' null message becomes "". A Nothing row returns Nothing. A missing column makes Item throw,
    ''' and that error is rethrown wrapped.
    ''' </summary>
    Public Shared Function GetEntityObject(ByVal Row As DataRow) As CLS_Bitacora_Info
        Dim Ret As CLS_Bitacora_Info = Nothing
        Try
            If Row IsNot Nothing Then
                Dim ObjEntity As New CLS_Bitacora_Info
                With ObjEntity
                    If Not IsDBNull(Row.Item("Id")) Then .Id = CInt(Row.Item("Id"))
                    If Not IsDBNull(Row.Item("fhabita")) Then .LogDate = CDate(Row.Item("fhabita"))
                    If Not IsDBNull(Row.Item("tipobita")) Then .LogType = CInt(Row.Item("tipobita"))
                    .Message = Row.Item("descbita").ToString.Trim
                    If Not IsDBNull(Row.Item("UserBita")) Then .UserId = CInt(Row.Item("UserBita"))
                End With
                Ret = ObjEntity
                Return Ret
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_Bitacora.GetEntityObject: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New System.Exception(msg)
        End Try
        Return Ret
    End Function

    ''' <summary>
    ''' Builds one insert statement ending in a semicolon and leaves id to the database. The date
    ''' goes in month first with 24-hour time. The message is passed through sqlEscape and placed in
    ''' single quotes. LogType and UserId go in as bare numbers.
    ''' </summary>
    Public Shared Function GetInsertScript(ByVal Bitacora As CLS_Bitacora_Info) As String
        Dim Ret As String = ""

        Try
            Dim strSentence As New System.Text.StringBuilder()

            strSentence.Append(String.Format("insert into dbbitacora({0}, {1}, {2}", "fhabita", "descbita", "tipobita"))
            strSentence.Append(String.Format(", {0}) ", "UserBita"))

            strSentence.Append(String.Format("values('{0}', '{1}', {2}", Format(Bitacora.LogDate, "MM/dd/yyyy HH:mm:ss"), sqlEscape(Bitacora.Message), Bitacora.LogType))
            strSentence.Append(String.Format(", {0}); ", Bitacora.UserId))

            Ret = strSentence.ToString
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_Bitacora.GetInsertScript: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New System.Exception(msg)
        End Try
        Return Ret
    End Function

    Public Shared Function Insert(ByVal Bitacora As CLS_Bitacora_Info) As Integer
        Try
            If Bitacora IsNot Nothing Then

                ' Putting select @@Identity in the same batch lets a single ExecuteScalar call
                ' return the id just created for the new row, which CInt turns into the result.
                Dim insertCommand As String = String.Format("{0} select @@Identity;", GetInsertScript(Bitacora))

                Insert = CInt(ExecuteScalar(insertCommand, Global.LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString))
                Exit Function
            Else
                ' The catch below also wraps this exception, so callers see this text behind a
                ' prefix.
                Throw New System.Exception("No recibí los parámetros completos para hacer esta operación.")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_Bitacora.Insert: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New System.Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Rewrites all four data columns of the row whose id equals Bitacora.Id; the id itself is
    ''' never changed.
    ''' </summary>
    Public Shared Function GetUpdateScript(ByVal Bitacora As CLS_Bitacora_Info) As String
        Dim Ret As String = ""
        Try
            Dim strSentence As New System.Text.StringBuilder()

            ' Here LogDate is written month first, then day, with the invariant culture, so the
            ' current culture does not change the text.
            strSentence.Append(String.Format(System.Globalization.CultureInfo.InvariantCulture, "update dbbitacora set {0} = '{1:MM/dd/yyyy HH:mm:ss}'", "fhabita", Bitacora.LogDate))
            strSentence.Append(String.Format(", {0} = '{1}'", "descbita", sqlEscape(Bitacora.Message)))
            strSentence.Append(String.Format(", {0} = '{1}'", "tipobita", Bitacora.LogType))
            strSentence.Append(String.Format(", {0} = '{1}'", "UserBita", Bitacora.UserId))

            strSentence.Append(String.Format(" where id = {0}; ", Bitacora.Id))

            Ret = strSentence.ToString
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_Bitacora.GetUpdateScript: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New System.Exception(msg)
        End Try
        Return Ret
    End Function

    Public Shared Function Update(ByVal Bitacora As CLS_Bitacora_Info) As Integer

        Try
            If Bitacora IsNot Nothing Then
                ' select @@rowcount returns how many rows the update touched, so the result is 0
                ' when no row has that id.
                Dim updateCommand As String = String.Format("{0} select @@rowcount;", GetUpdateScript(Bitacora))
                Update = CInt(ExecuteScalar(updateCommand, Global.LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString))
                Exit Function
            Else
                Throw New System.Exception("No recibí los parámetros completos para hacer esta operación.")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_Bitacora.Insert: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New System.Exception(msg)
        End Try
    End Function

End Class
End Namespace
