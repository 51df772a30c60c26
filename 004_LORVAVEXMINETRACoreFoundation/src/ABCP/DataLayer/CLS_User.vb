' Maps users between the dbtabpass table and CLS_UserInfo. It offers lookups by id, by login or by
' a filled-in search object, generated insert and update scripts, and a short user list. Every
' query runs through SqlHelper with the instance's ConnectionString, which must be set by one of
' the constructors before any call. Lookups and FindBy pass each row to the DataRow overload of
' GetEntityObject, which decodes the stored password; the scripts encode it again before writing.
' Insert and Update append a select reporting the new id or the affected row count, and each
' method logs failures to the console and rethrows them with its own prefix.
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects

Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess

Namespace ABCP.DataLayer
    Public Class CLS_User
        ''' <summary>
        ''' Used by every query. It stays Nothing when the parameterless constructor runs while
        ''' CONFIG is Nothing.
        ''' </summary>
        Property ConnectionString As String

        Sub New()
            ' Checking CONFIG first keeps construction from failing when it is Nothing; in that
            ' case the property must be assigned before any query.
            If Not CONFIG Is Nothing Then
                ConnectionString = CONFIG.PassConnectionString
            End If
        End Sub
        Sub New(ByVal ConnectionString As String)
            Me.ConnectionString = ConnectionString
        End Sub

        ''' <summary>
        ''' Returns Nothing when no row has this id; if several do, the first row is mapped.
        ''' </summary>
        Function GetEntityObject(ByVal Id As Integer) As CLS_UserInfo
            Dim Res As CLS_UserInfo = Nothing

            Try
                Dim SQL As String = String.Format("select * from dbtabpass where id = {0}", Id)
                Dim DT As DataTable = SqlHelper.ExecuteDatatable(SQL, ConnectionString)

                If Not DT Is Nothing Then
                    If DT.Rows.Count > 0 Then
                        Res = GetEntityObject(DT.Rows(0))
                    End If
                End If
            Catch ex As Exception
                Dim ErrMessage As String = String.Format("User.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(ErrMessage)
                Throw New Exception(ErrMessage)
            End Try

            Return Res
        End Function
        Function GetEntityObject(ByVal UserName As String) As CLS_UserInfo
            Dim Res As CLS_UserInfo = Nothing

            Try
                ' Single quotes in the login are doubled so it stays one literal; for example,
                ' ab'c becomes 'ab''c'.
                Dim SQL As String = String.Format("select * from dbtabpass where {0} = '{1}'", "LOGIN", Replace(UserName, "'", "''"))
                Dim DT As DataTable = SqlHelper.ExecuteDatatable(SQL, ConnectionString)

                If Not DT Is Nothing Then
                    If DT.Rows.Count > 0 Then
                        Res = GetEntityObject(DT.Rows(0))
                    End If
                End If
            Catch ex As Exception
                Dim ErrMessage As String = String.Format("User.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(ErrMessage)
                Throw New Exception(ErrMessage)
            End Try

            Return Res
        End Function
        ''' <summary>
        ''' Unlike the id and login lookups, a Nothing row is an error here. Each nullable column is
        ''' read only when it is not DBNull, so a null leaves the property at the value CLS_UserInfo
        ''' starts with. Text columns are taken as trimmed strings.
        ''' </summary>
        Function GetEntityObject(ByVal Row As DataRow) As CLS_UserInfo
            Try

                If Not Row Is Nothing Then
                    Dim Res As New CLS_UserInfo
                    With Res
                        If Not IsDBNull(Row("IDJEFE")) Then
                            .ChiefId = CInt(Row("IDJEFE"))
                        End If
                        .Code = Row("CODIGO").ToString.Trim
                        .Days = Row("DIAS").ToString.Trim
                        .Email = Row("EMAIL").ToString.Trim
                        If Not IsDBNull(Row("DIAFIN")) Then
                            .FinalDay = CShort(Row("DIAFIN"))
                        End If
                        ' HORAFIN is used only when it is not null and IsDate accepts it, so a
                        ' value that does not parse is skipped instead of failing in CDate.
                        If Not IsDBNull(Row("HORAFIN")) AndAlso
                            IsDate(Row("HORAFIN")) Then

                            .FinalHour = CDate(Row("HORAFIN"))
                        End If
                        If Not IsDBNull(Row("Id")) Then
                            .Id = CInt(Row("Id"))
                        End If
                        If Not IsDBNull(Row("DIAINI")) Then
                            .InitialDay = CShort(Row("DIAINI"))
                        End If
                        If Not IsDBNull(Row("HORAINI")) AndAlso
                            IsDate(Row("HORAINI")) Then

                            .InitialHour = CDate(Row("HORAINI"))
                        End If
                        .Initials = Row("INICPW").ToString.Trim
                        If Not IsDBNull(Row("NIVEL")) Then
                            .Level = CInt(Row("NIVEL"))
                        End If
                        .Login = Row("LOGIN").ToString.Trim
                        .Name = Row("NOMBREPW").ToString.Trim
                        ' PASET is passed through Funciones.Decodifica_, so Password holds the
                        ' decoded form. The scripts below apply Funciones.Codifica_ before writing
                        ' it back.
                        .Password = Funciones.Decodifica_(Row("PASET").ToString.Trim)
                        If Not IsDBNull(Row("PUESTO")) Then
                            .PositionId = CInt(Row("PUESTO"))
                        End If
                        ' Only a stored value of exactly 1 sets UseMail. A 0, any other number or
                        ' a null leaves it as initialized, and the scripts write it back as 1 or
                        ' 0.
                        If Not IsDBNull(Row("USAR_EMAIL")) AndAlso
                            Convert.ToInt32(Row("USAR_EMAIL")) = 1 Then

                            .UseMail = True
                        End If
                    End With

                    Return Res
                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If

            Catch ex As Exception
                Dim ErrMessage As String = String.Format("User.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(ErrMessage)
                Throw New Exception(ErrMessage)
            End Try
        End Function

        Function GetInsertScript(ByVal User As CLS_UserInfo) As String
            Try

                If Not User Is Nothing Then
                    Dim SQLInsert As New StringBuilder

                    'script to create a user
                    SQLInsert.Append(String.Format("insert into dbtabpass({0}, {1}, {2}, ", "IDJEFE", "CODIGO", "DIAS"))
                    SQLInsert.Append(String.Format("{0}, {1}, {2}, ", "EMAIL", "DIAFIN", "HORAFIN"))
                    SQLInsert.Append(String.Format("{0}, {1}, {2}, ", "DIAINI", "HORAINI", "INICPW"))
                    SQLInsert.Append(String.Format("{0}, {1}, {2}, ", "NIVEL", "LOGIN", "NOMBREPW"))
                    SQLInsert.Append(String.Format("{0}, {1}, {2}) ", "PASET", "PUESTO", "USAR_EMAIL"))
                    SQLInsert.Append(String.Format("values({0}, '{1}', '{2}', ", User.ChiefId, Funciones.sqlEscape(User.Code), Funciones.sqlEscape(User.Days)))
                    ' Times keep only hour, minute and second, so a FinalHour of 2:05:00 PM
                    ' becomes '14:05:00' and any date part is dropped.
                    SQLInsert.Append(String.Format("'{0}', {1}, '{2}', ", Funciones.sqlEscape(User.Email), User.FinalDay, Format(User.FinalHour, "HH:mm:ss")))
                    SQLInsert.Append(String.Format("{0}, '{1}', '{2}', ", User.InitialDay, Format(User.InitialHour, "HH:mm:ss"), Funciones.sqlEscape(User.Initials)))
                    SQLInsert.Append(String.Format("{0}, '{1}', '{2}', ", User.Level, Funciones.sqlEscape(User.Login), Funciones.sqlEscape(User.Name)))
                    ' The password is encoded first and escaped afterwards, so the escaping
                    ' applies to the encoded text that is stored.
                    SQLInsert.Append(String.Format("'{0}', {1}, {2}) ", Funciones.sqlEscape(Funciones.Codifica_(User.Password)), User.PositionId, IIf(User.UseMail, 1, 0)))

                    Return SQLInsert.ToString
                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If

            Catch ex As Exception
                Dim ErrMessage As String = String.Format("ABCP.GetInsertScript: {0}", ex.Message)
                Console.WriteLine(ErrMessage)
                Throw New Exception(ErrMessage)
            End Try
        End Function
        ''' <summary>
        ''' Overwrites every column except Id on the row whose Id equals User.Id, so properties left
        ''' at their defaults replace stored values. A Nothing user fails on the first property read
        ''' and is rethrown with this method's prefix. The text has no trailing semicolon because
        ''' Update adds one.
        ''' </summary>
        Function GetUpdateScript(ByVal User As CLS_UserInfo) As String
            Try

                Dim SQLUpdate As New StringBuilder

                'script to modify a user
                SQLUpdate.Append(String.Format("update dbtabpass set {0} = {1}, ", "IDJEFE", User.ChiefId))
                SQLUpdate.Append(String.Format("{0} = '{1}', ", "CODIGO", Funciones.sqlEscape(User.Code)))
                SQLUpdate.Append(String.Format("{0} = '{1}', ", "DIAS", Funciones.sqlEscape(User.Days)))
                SQLUpdate.Append(String.Format("{0} = '{1}', ", "EMAIL", Funciones.sqlEscape(User.Email)))
                SQLUpdate.Append(String.Format("{0} = {1}, ", "DIAFIN", User.FinalDay))
                SQLUpdate.Append(String.Format("{0} = '{1}', ", "HORAFIN", Format(User.FinalHour, "HH:mm:ss")))
                SQLUpdate.Append(String.Format("{0} = {1}, ", "DIAINI", User.InitialDay))
                SQLUpdate.Append(String.Format("{0} = '{1}', ", "HORAINI", Format(User.InitialHour, "HH:mm:ss")))
                SQLUpdate.Append(String.Format("{0} = '{1}', ", "INICPW", Funciones.sqlEscape(User.Initials)))
                SQLUpdate.Append(String.Format("{0} = {1}, ", "NIVEL", User.Level))
                SQLUpdate.Append(String.Format("{0} = '{1}', ", "LOGIN", Funciones.sqlEscape(User.Login)))
                SQLUpdate.Append(String.Format("{0} = '{1}', ", "NOMBREPW", Funciones.sqlEscape(User.Name)))
                SQLUpdate.Append(String.Format("{0} = '{1}', ", "PASET", Funciones.sqlEscape(Funciones.Codifica_(User.Password))))
                SQLUpdate.Append(String.Format("{0} = {1}, ", "PUESTO", User.PositionId))
                SQLUpdate.Append(String.Format("{0} = {1} ", "USAR_EMAIL", IIf(User.UseMail, 1, 0)))
                SQLUpdate.Append(String.Format("where {0} = {1}", "Id", User.Id))

                Return SQLUpdate.ToString
            Catch ex As Exception
                Dim ErrMessage As String = String.Format("User.GetUpdateScript: {0}", ex.Message)
                Console.WriteLine(ErrMessage)
                Throw New Exception(ErrMessage)
            End Try
        End Function
        Function Insert(ByVal User As CLS_UserInfo) As Integer
            Try

                If Not User Is Nothing Then
                    'execute the script to insert and then return the id for that row
                    Dim SQL As String = String.Format("{0}; select @@identity as id;", GetInsertScript(User))
                    Return CInt(SqlHelper.ExecuteScalar(SQL, ConnectionString))
                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If

            Catch ex As Exception
                Dim ErrMessage As String = String.Format("User.Insert: {0}", ex.Message)
                Console.WriteLine(ErrMessage)
                Throw New Exception(ErrMessage)
            End Try
        End Function
        Function Update(ByVal User As CLS_UserInfo) As Integer
            Try

                If Not User Is Nothing Then
                    'execute the script to update and then return the rowcount affected
                    Dim SQL As String = String.Format("{0}; select @@rowcount as modified;", GetUpdateScript(User))
                    Return CInt(SqlHelper.ExecuteScalar(SQL, ConnectionString))

                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If

            Catch ex As Exception
                Dim ErrMessage As String = String.Format("User.Update: {0}", ex.Message)
                Console.WriteLine(ErrMessage)
                Throw New Exception(ErrMessage)
            End Try
        End Function

        ''' <summary>
        ''' Builds a where clause only from the properties of User that differ from a freshly
        ''' created CLS_UserInfo, so the defaults mean "any value". Criteria are joined with and,
        ''' and none at all selects the whole table. Returns Nothing rather than an empty list when
        ''' no row matches. FinalHour, InitialHour and UseMail are never used as criteria.
        ''' </summary>
        Function FindBy(ByVal User As CLS_UserInfo) As List(Of CLS_UserInfo)
            Dim Res As List(Of CLS_UserInfo) = Nothing

            Try

                If Not User Is Nothing Then
                    ' Search only supplies default values to compare against; it is never queried.
                    Dim Search As New CLS_UserInfo
                    Dim FieldString As New StringBuilder
                    With User
                        'validate the chief id parameter
                        If Not .ChiefId = Search.ChiefId Then
                            ' The separator is added only once a criterion exists, so the first
                            ' criterion gets no leading and.
                            If FieldString.ToString.Trim <> "" Then
                                FieldString.Append(" and ")
                            End If
                            FieldString.Append(String.Format("{0} = {1}", "IDJEFE", .ChiefId))
                        End If
                        'validate the code parameter
                        If Not .Code.ToString.Trim.ToUpper = Search.Code.Trim.ToUpper Then
                            If FieldString.ToString.Trim <> "" Then
                                FieldString.Append(" and ")
                            End If
                            FieldString.Append(String.Format("{0} = '{1}'", "CODIGO", Funciones.sqlEscape(.Code)))
                        End If
                        'validate the days parameter
                        If Not .Days.ToString.Trim.ToUpper = Search.Days.Trim.ToUpper Then
                            If FieldString.ToString.Trim <> "" Then
                                FieldString.Append(" and ")
                            End If
                            FieldString.Append(String.Format("{0} = '{1}'", "DIAS", Funciones.sqlEscape(.Days)))
                        End If
                        'validate the email parameter
                        If Not .Email.ToString.Trim.ToUpper = Search.Email.Trim.ToUpper Then
                            If FieldString.ToString.Trim <> "" Then
                                FieldString.Append(" and ")
                            End If
                            FieldString.Append(String.Format("{0} = '{1}'", "EMAIL", Funciones.sqlEscape(.Email)))
                        End If
                        'validate the final day parameter
                        If Not .FinalDay = Search.FinalDay Then
                            If FieldString.ToString.Trim <> "" Then
                                FieldString.Append(" and ")
                            End If
                            FieldString.Append(String.Format("{0} = {1}", "DIAFIN", .FinalDay))
                        End If
                        'validate the id parameter
                        If Not .Id = Search.Id Then
                            If FieldString.ToString.Trim <> "" Then
                                FieldString.Append(" and ")
                            End If
                            FieldString.Append(String.Format("{0} = {1}", "Id", .Id))
                        End If
                        'validate the initial day parameter
                        If Not .InitialDay = Search.InitialDay Then
                            If FieldString.ToString.Trim <> "" Then
                                FieldString.Append(" and ")
                            End If
                            FieldString.Append(String.Format("{0} = {1}", "DIAINI", .InitialDay))
                        End If
                        'validate the initials parameter
                        If Not .Initials.Trim.ToUpper = Search.Initials.Trim.ToUpper Then
                            If FieldString.ToString.Trim <> "" Then
                                FieldString.Append(" and ")
                            End If
                            FieldString.Append(String.Format("{0} = '{1}'", "INICPW", Funciones.sqlEscape(.Initials)))
                        End If
                        'validate the level parameter
                        If Not .Level = Search.Level Then
                            If FieldString.ToString.Trim <> "" Then
                                FieldString.Append(" and ")
                            End If
                            FieldString.Append(String.Format("{0} = {1}", "NIVEL", .Level))
                        End If
                        'validate the login parameter
                        If Not .Login.Trim.ToUpper = Search.Login.Trim.ToUpper Then
                            If FieldString.ToString.Trim <> "" Then
                                FieldString.Append(" and ")
                            End If
                            FieldString.Append(String.Format("{0} = '{1}'", "LOGIN", Funciones.sqlEscape(.Login)))
                        End If
                        'validate the name parameter
                        If Not .Name.Trim.ToUpper = Search.Name.Trim.ToUpper Then
                            If FieldString.ToString.Trim <> "" Then
                                FieldString.Append(" and ")
                            End If
                            FieldString.Append(String.Format("{0} = '{1}'", "NOMBREPW", Funciones.sqlEscape(.Name)))
                        End If
                        'validate the password parameter
                        If Not .Password.Trim.ToUpper = Search.Password.Trim.ToUpper Then
                            If FieldString.ToString.Trim <> "" Then
                                FieldString.Append(" and ")
                            End If
                            ' PASET is compared with CLS_Encryption.Encrypt applied to the escaped
                            ' password.
                            FieldString.Append(String.Format("{0} = '{1}'", "PASET", CLS_Encryption.Encrypt(Funciones.sqlEscape(.Password))))
                        End If
                        'validate the position id parameter
                        If Not .PositionId = Search.PositionId Then
                            If FieldString.ToString.Trim <> "" Then
                                FieldString.Append(" and ")
                            End If
                            FieldString.Append(String.Format("{0} = {1}", "PUESTO", .PositionId))
                        End If
                    End With

                    Dim SQLSelect As String = "select * from dbtabpass"
                    ' Criteria follow the order of the checks above. For example, a search object
                    ' with defaults everywhere except Level 3 and Login abc gives "select * from
                    ' dbtabpass where NIVEL = 3 and LOGIN = 'abc'".
                    If FieldString.ToString.Trim <> "" Then
                        SQLSelect = String.Format("select * from dbtabpass where {0}", FieldString.ToString)
                    End If
                    Dim DT As DataTable = SqlHelper.ExecuteDatatable(SQLSelect, ConnectionString)
                    If Not DT Is Nothing AndAlso DT.Rows.Count > 0 Then
                        Dim List As New List(Of CLS_UserInfo)
                        For Each Row As DataRow In DT.Rows
                            List.Add(GetEntityObject(Row))
                        Next
                        Res = List
                    End If

                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If

            Catch ex As Exception
                Dim ErrMessage As String = String.Format("User.FindBy: {0}", ex.Message)
                Console.WriteLine(ErrMessage)
                Throw New Exception(ErrMessage)
            End Try

            Return Res
        End Function
        ''' <summary>
        ''' Returns id, initials, login, name and chief id of every user, ordered by name, as the
        ''' raw DataTable without mapping to CLS_UserInfo.
        ''' </summary>
        Function GetSimpleHelpTable() As DataTable
            Try
                Dim SQL As String = "select id, inicpw, login, nombrepw, idjefe from dbtabpass order by nombrepw;"
                Return SqlHelper.ExecuteDatatable(SQL, ConnectionString)
            Catch ex As Exception
                Dim ErrMessage As String = String.Format("User.GetSimpleHelpTable: {0}", ex.Message)
                Console.WriteLine(ErrMessage)
                Throw New Exception(ErrMessage)
            End Try
        End Function
    End Class
End Namespace
