' Reads and writes rows of the dbCONSIS99 table, mapping each one to a CLS_SystemInfo with code,
' description, working path and id. The lookups by id and by code build a select and run it
' through SQLDisconectedSchema with CONFIG.PassConnectionString. They hand the first row to the
' DataRow overload for mapping. Insert and Update take their text from GetInsertScript or
' GetUpdateScript and append a select that reports the new id or the affected row count. Each
' method logs a failure to the console and rethrows it with its class and method name as a prefix.
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports LORVAVEX.EVRERA.GLOBAL

Namespace ABCP.DataLayer
    Public Class CLS_System
        ''' <summary>
        ''' Maps one dbCONSIS99 row; a Nothing row yields Nothing rather than an error. Text columns
        ''' are trimmed, and ID goes through CInt, so a DBNull ID fails here.
        ''' </summary>
        Function GetEntityObject(ByVal Row As DataRow) As CLS_SystemInfo
            Dim Res As CLS_SystemInfo = Nothing

            Try

                If Not Row Is Nothing Then
                    Res = New CLS_SystemInfo
                    With Res
                        .Code = Row("CVESIS99").ToString.Trim
                        .Description = Row("DESSIS99").ToString.Trim
                        .WorkingPath = Row("DIRTRA99").ToString.Trim
                        .Id = CInt(Row("ID"))
                    End With
                End If

            Catch ex As Exception
                ' Only the message goes into the new exception, and each wrapping caller adds its
                ' own prefix. A mapping failure reached through a lookup therefore reads
                ' "CLS_System.GetEntityObject: CLS_System.GetEntityObject: ...".
                Dim ErrMessage As String = String.Format("CLS_System.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(ErrMessage)
                Throw New Exception(ErrMessage)
            End Try

            Return Res
        End Function
        Function GetEntityObject(ByVal Id As Integer) As CLS_SystemInfo
            Dim Res As CLS_SystemInfo = Nothing

            Try
                ' The integer id is formatted straight into the text; for example, Id 7 gives
                ' "select * from dbCONSIS99 where ID = 7".
                Dim SQL As String = String.Format("select * from dbCONSIS99 where {0} = {1}", "ID", Id)
                Dim DT As DataTable = SQLDisconectedSchema.ExecuteDatatable(SQL, CONFIG.PassConnectionString)

                If Not DT Is Nothing Then
                    ' When no row matches, or the table comes back Nothing, Res stays Nothing. If
                    ' several rows match, only the first is mapped.
                    If DT.Rows.Count > 0 Then
                        Res = GetEntityObject(DT.Rows(0))
                    End If
                End If
            Catch ex As Exception
                Dim ErrMessage As String = String.Format("CLS_System.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(ErrMessage)
                Throw New Exception(ErrMessage)
            End Try

            Return Res
        End Function
        Function GetEntityObject(ByVal Code As String) As CLS_SystemInfo
            Dim Res As CLS_SystemInfo = Nothing

            Try
                ' Single quotes in the code are doubled so the value stays one string literal; for
                ' example, AB'C becomes 'AB''C'.
                Dim SQL As String = String.Format("select * from dbCONSIS99 where {0} = '{1}'", "CVESIS99", Replace(Code, "'", "''"))
                Dim DT As DataTable = SQLDisconectedSchema.ExecuteDatatable(SQL, CONFIG.PassConnectionString)

                If Not DT Is Nothing Then
                    If DT.Rows.Count > 0 Then
                        Res = GetEntityObject(DT.Rows(0))
                    End If
                End If
            Catch ex As Exception
                Dim ErrMessage As String = String.Format("CLS_System.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(ErrMessage)
                Throw New Exception(ErrMessage)
            End Try

            Return Res
        End Function

        ''' <summary>
        ''' Returns one batch: an if not exists guard on CVESIS99 followed by the insert, so a
        ''' repeated code inserts nothing. The text ends in "; " so a caller can append another
        ''' statement.
        ''' </summary>
        Function GetInsertScript(ByVal SystemInfo As CLS_SystemInfo) As String
            Try

                If Not SystemInfo Is Nothing Then
                    Dim SQLInsert As New StringBuilder

                    'script to create a system
                    SQLInsert.AppendLine(String.Format("if not exists(select id from dbCONSIS99 where {0} = '{1}')", "CVESIS99", Replace(SystemInfo.Code, "'", "''")))
                    ' ID is not written; Insert reads the new value back afterwards.
                    SQLInsert.AppendLine(String.Format("insert into dbCONSIS99 ({0}, {1}, {2}) ", "CVESIS99", "DESSIS99", "DIRTRA99"))
                    SQLInsert.Append(String.Format("values ('{0}', '{1}', '{2}'); ", Replace(SystemInfo.Code, "'", "''"), Replace(SystemInfo.Description, "'", "''"), Replace(SystemInfo.WorkingPath, "'", "''")))

                    Return SQLInsert.ToString
                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If

            Catch ex As Exception
                Dim ErrMessage As String = String.Format("CLS_System.GetInsertScript: {0}", ex.Message)
                Console.WriteLine(ErrMessage)
                Throw New Exception(ErrMessage)
            End Try
        End Function
        ''' <summary>
        ''' Rewrites code, description and working path of the row whose ID equals SystemInfo.Id, so
        ''' the code itself can be changed this way. An Id that matches no row changes nothing.
        ''' </summary>
        Function GetUpdateScript(ByVal SystemInfo As CLS_SystemInfo) As String
            Try

                If Not SystemInfo Is Nothing Then
                    Dim SQLUpdate As New StringBuilder

                    'script to modify a system
                    SQLUpdate.Append(String.Format("update dbCONSIS99 set {0} = '{1}', ", "CVESIS99", Replace(SystemInfo.Code, "'", "''")))
                    SQLUpdate.Append(String.Format("{0} = '{1}', ", "DESSIS99", Replace(SystemInfo.Description, "'", "''")))
                    SQLUpdate.Append(String.Format("{0} = '{1}' ", "DIRTRA99", Replace(SystemInfo.WorkingPath, "'", "''")))
                    SQLUpdate.Append(String.Format("where {0} = {1}; ", "ID", SystemInfo.Id))

                    Return SQLUpdate.ToString
                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If

            Catch ex As Exception
                Dim ErrMessage As String = String.Format("CLS_System.GetUpdateScript: {0}", ex.Message)
                Console.WriteLine(ErrMessage)
                Throw New Exception(ErrMessage)
            End Try
        End Function
        ''' <summary>
        ''' Returns the id of the row holding SystemInfo.Code: the new identity when the insert ran,
        ''' otherwise the id of the existing row.
        ''' </summary>
        Function Insert(ByVal SystemInfo As CLS_SystemInfo) As Integer
            Try

                If Not SystemInfo Is Nothing Then

                    'execute the script to insert and then return the id for that row
                    Dim SQL As String = String.Format("{0} {1}", GetInsertScript(SystemInfo), "select @@Identity;")
                    Dim Res As Object = SQLDisconectedSchema.ExecuteScalar(SQL, CONFIG.PassConnectionString)
                    ' When the guard skipped the insert because the code already exists, the
                    ' scalar can come back empty or DBNull. In that case the id is looked up by
                    ' code instead.
                    If Res Is Nothing OrElse IsDBNull(Res) Then Return GetEntityObject(SystemInfo.Code).Id
                    Return CInt(Res)

                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If

            Catch ex As Exception
                Dim ErrMessage As String = String.Format("CLS_System.Insert: {0}", ex.Message)
                Console.WriteLine(ErrMessage)
                Throw New Exception(ErrMessage)
            End Try
        End Function
        Function Update(ByVal SystemInfo As CLS_SystemInfo) As Integer
            Try
                'execute the script to update and then return the rowcount affected
                Dim SQL As String = String.Format("{0} {1}", GetUpdateScript(SystemInfo), "select @@rowcount;")
                Return CInt(SQLDisconectedSchema.ExecuteScalar(SQL, CONFIG.PassConnectionString))

            Catch ex As Exception
                Dim ErrMessage As String = String.Format("CLS_System.Update: {0}", ex.Message)
                Console.WriteLine(ErrMessage)
                Throw New Exception(ErrMessage)
            End Try
        End Function
    End Class
End Namespace
