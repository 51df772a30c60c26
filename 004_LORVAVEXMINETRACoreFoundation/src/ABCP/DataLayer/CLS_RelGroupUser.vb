' Reads and writes rows of the dbrel_group_user table, which pair a user with a group along with a
' status and creation fields, and maps them to and from CLS_RelGroupUserInfo objects. The SQL is
' built by formatting values straight into text. GetInsertScript and GetUpdateScript only build
' that text, while Insert and Update add a trailing select and run the batch to get back a single
' number. Reads map each row through the DataRow overload of GetEntityObject, which FindBy also
' uses. Each method catches any exception, writes a prefixed message to the console and throws a
' new Exception with that message, so nested calls stack their prefixes.
Namespace ABCP.DataLayer
    Public Class CLS_RelGroupUser
        ''' <summary>
        ''' This connection string is used by every query; it keeps its initializer unless a
        ''' constructor or the property sets it.
        ''' </summary>
        Private m_ConnectionString As String = ""

        Public Property ConnectionString As String
            Get
                Return m_ConnectionString
            End Get
            Set(value As String)
                m_ConnectionString = value
            End Set
        End Property

        Public Sub New()
            ' When the global config object exists, its PassConnectionString is copied once here,
            ' so later changes to that config do not reach this instance.
            If LORVAVEX.EVRERA.GLOBAL.CONFIG IsNot Nothing Then
                m_ConnectionString = LORVAVEX.EVRERA.GLOBAL.CONFIG.PassConnectionString
            End If
        End Sub

        Public Sub New(ConnectionString As String)
            m_ConnectionString = ConnectionString
        End Sub

        ''' <summary>
        ''' Looks up one row by key and maps it through the DataRow overload. When no row matches,
        ''' or the helper returns Nothing, the function ends without a Return and yields Nothing
        ''' instead of throwing.
        ''' </summary>
        Public Function GetEntityObject(Id As Integer) As EntityObjects.CLS_RelGroupUserInfo
            Try
                ' Id is an Integer, so only digits reach the text; for Id 42 the query is select *
                ' from dbrel_group_user where id = 42.
                Dim query As String = String.Format("select * from dbrel_group_user where id = {0}", Id)
                Dim data As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(query, Me.m_ConnectionString)
                If data IsNot Nothing AndAlso data.Rows.Count > 0 Then
                    ' Only the first row is used. A mapping error arrives here already prefixed,
                    ' so the message thrown reads CLS_RelGroupUser.GetEntityObject:
                    ' CLS_RelGroupUser.GetEntityObject: followed by the cause.
                    Return GetEntityObject(data.Rows(0))
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_RelGroupUser.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Copies six columns into a new entity. Each column is tested with IsDBNull first, so a
        ''' null column leaves that property at the value a new CLS_RelGroupUserInfo holds. A column
        ''' that is absent from the row makes Row.Item throw, and that exception is wrapped below.
        ''' </summary>
        Public Function GetEntityObject(Row As DataRow) As EntityObjects.CLS_RelGroupUserInfo
            Try
                If Row IsNot Nothing Then
                    Dim info As New EntityObjects.CLS_RelGroupUserInfo
                    With info
                        If Not IsDBNull(Row.Item("Create_Date")) Then
                            .CreateDate = CDate(Row.Item("Create_Date"))
                        End If
                        If Not IsDBNull(Row.Item("Create_User")) Then
                            .CreateUser = CInt(Row.Item("Create_User"))
                        End If
                        If Not IsDBNull(Row.Item("Group_Id")) Then
                            .GroupId = CInt(Row.Item("Group_Id"))
                        End If
                        If Not IsDBNull(Row.Item("Id")) Then
                            ' Id is converted with CLng, while the other numeric columns use CInt
                            ' and so must fit in Integer range.
                            .Id = CLng(Row.Item("Id"))
                        End If
                        If Not IsDBNull(Row.Item("Status")) Then
                            .Status = CInt(Row.Item("Status"))
                        End If
                        If Not IsDBNull(Row.Item("User_Id")) Then
                            .UserId = CInt(Row.Item("User_Id"))
                        End If
                    End With
                    Return info
                Else
                    ' A Nothing row is rejected with an exception, unlike the Id overload, which
                    ' returns Nothing when no row matches.
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_RelGroupUser.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Builds the insert text without running it. Id is left out of the column list so the
        ''' database supplies it, and Insert reads it back. With CreateUser 7, GroupId 3, Status 1
        ''' and UserId 12, the values part reads values('&lt;date&gt;', 7, 3, 1, 12) followed by a
        ''' space.
        ''' </summary>
        Public Function GetInsertScript(RelGroupUser As EntityObjects.CLS_RelGroupUserInfo) As String
            Try
                If RelGroupUser IsNot Nothing Then
                    Dim query As New System.Text.StringBuilder
                    query.Append(String.Format("insert into dbrel_group_user({0}, {1}, {2}, ", "Create_Date", "Create_User", "Group_Id"))
                    query.Append(String.Format("{0}, {1}) ", "Status", "User_Id"))
                    ' The date is quoted and written month first with a 24-hour clock, so the
                    ' server must read that order as month/day for the stored date to match.
                    query.Append(String.Format("values('{0}', {1}, {2}, ", Format(RelGroupUser.CreateDate, "MM/dd/yyyy HH:mm:ss"), RelGroupUser.CreateUser, RelGroupUser.GroupId))
                    query.Append(String.Format("{0}, {1}) ", CInt(RelGroupUser.Status), RelGroupUser.UserId))
                    Return query.ToString
                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_RelGroupUser.GetInsertScript: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Builds an update of every column except Id, keyed by Id. It has no Nothing check of its
        ''' own; Update performs that check before calling it.
        ''' </summary>
        Public Function GetUpdateScript(RelGroupUser As EntityObjects.CLS_RelGroupUserInfo) As String
            Try
                Dim query As New System.Text.StringBuilder
                query.Append(String.Format("update dbrel_group_user set {0} = '{1}', ", "Create_Date", Format(RelGroupUser.CreateDate, "MM/dd/yyyy HH:mm:ss")))
                query.Append(String.Format("{0} = {1}, ", "Create_User", RelGroupUser.CreateUser))
                query.Append(String.Format("{0} = {1}, ", "Group_Id", RelGroupUser.GroupId))
                query.Append(String.Format("{0} = {1}, ", "Status", CInt(RelGroupUser.Status)))
                query.Append(String.Format("{0} = {1} ", "User_Id", RelGroupUser.UserId))
                ' The row is matched on Id alone, so the entity's Id must hold the key of the row
                ' to change.
                query.Append(String.Format("where {0} = {1}", "Id", RelGroupUser.Id))
                Return query.ToString
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_RelGroupUser.GetUpdateScript: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        Public Function Insert(RelGroupUser As EntityObjects.CLS_RelGroupUserInfo) As Integer
            Try
                If RelGroupUser IsNot Nothing Then
                    Dim query As String = String.Format("{0}; select @@identity as id;", GetInsertScript(RelGroupUser))
                    Return LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(query, Me.ConnectionString)
                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_RelGroupUser.Insert: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Works the same as the one-argument Insert, but also stores License in the LICENSE column
        ''' through the two-argument script.
        ''' </summary>
        Public Function Insert(RelGroupUser As EntityObjects.CLS_RelGroupUserInfo, License As String) As Integer
            Try
                If RelGroupUser IsNot Nothing Then
                    Dim query As String = String.Format("{0}; select @@identity as id;", GetInsertScript(RelGroupUser, License))
                    Return LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(query, Me.ConnectionString)
                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_RelGroupUser.Insert: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        Public Function GetInsertScript(RelGroupUser As EntityObjects.CLS_RelGroupUserInfo, License As String) As String
            Try
                If RelGroupUser IsNot Nothing Then
                    Dim query As New System.Text.StringBuilder
                    query.Append(String.Format("insert into dbrel_group_user({0}, {1}, {2}, ", "Create_Date", "Create_User", "Group_Id"))
                    query.Append(String.Format("{0}, {1}, LICENSE) ", "Status", "User_Id"))
                    query.Append(String.Format("values('{0}', {1}, {2}, ", Format(RelGroupUser.CreateDate, "MM/dd/yyyy HH:mm:ss"), RelGroupUser.CreateUser, RelGroupUser.GroupId))
                    ' Replace doubles each single quote so the text stays inside its quoted
                    ' literal; a License of a'b is written as 'a''b'.
                    query.Append(String.Format("{0}, {1}, '{2}') ", CInt(RelGroupUser.Status), RelGroupUser.UserId, Replace(License, "'", "''")))
                    Return query.ToString
                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_RelGroupUser.GetInsertScript: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        Public Function Update(RelGroupUser As EntityObjects.CLS_RelGroupUserInfo) As Integer
            Try
                If RelGroupUser IsNot Nothing Then
                    Dim query As String = String.Format("{0}; select @@rowcount as modified;", GetUpdateScript(RelGroupUser))
                    Return LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(query, Me.ConnectionString)
                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_RelGroupUser.Update: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Searches by example. Each property that differs from a fresh CLS_RelGroupUserInfo
        ''' becomes an equality test, and the tests are joined with and. CreateDate is never a
        ''' criterion, and a property set to its default value is indistinguishable from an unset
        ''' one, so it cannot be searched for. When no row matches, the method returns Nothing, not
        ''' an empty list.
        ''' </summary>
        Public Function FindBy(RelGroupUser As EntityObjects.CLS_RelGroupUserInfo) As List(Of EntityObjects.CLS_RelGroupUserInfo)
            Try
                If RelGroupUser IsNot Nothing Then
                    Dim default_ As New EntityObjects.CLS_RelGroupUserInfo
                    Dim where As New Text.StringBuilder
                    With RelGroupUser
                        If .CreateUser <> default_.CreateUser Then
                            ' The separator is added only after an earlier criterion exists; with
                            ' GroupId 3 and Status 1 set, the clause becomes Group_Id = 3 and
                            ' Status = 1.
                            If where.ToString.Trim <> "" Then where.Append(" and ")
                            where.Append(String.Format("{0} = {1}", "Create_User", .CreateUser))
                        End If
                        If .GroupId <> default_.GroupId Then
                            If where.ToString.Trim <> "" Then where.Append(" and ")
                            where.Append(String.Format("{0} = {1}", "Group_Id", .GroupId))
                        End If
                        If .Id <> default_.Id Then
                            If where.ToString.Trim <> "" Then where.Append(" and ")
                            where.Append(String.Format("{0} = {1}", "Id", .Id))
                        End If
                        If .Status <> default_.Status Then
                            If where.ToString.Trim <> "" Then where.Append(" and ")
                            where.Append(String.Format("{0} = {1}", "Status", CInt(.Status)))
                        End If
                        If .UserId <> default_.UserId Then
                            If where.ToString.Trim <> "" Then where.Append(" and ")
                            where.Append(String.Format("{0} = {1}", "User_Id", .UserId))
                        End If
                    End With
                    ' With no property set, the query returns the whole table.
                    Dim query As String = If(where.Length > 0, String.Format("select * from dbrel_group_user where {0}", where.ToString), "select * from dbrel_group_user")
                    ' This read goes through a different data access helper than
                    ' GetEntityObject(Id), but with the same connection string.
                    Dim data As DataTable = CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(query, Me.ConnectionString)
                    If data IsNot Nothing AndAlso data.Rows.Count > 0 Then
                        Dim listEO As New List(Of EntityObjects.CLS_RelGroupUserInfo)
                        For Each row As DataRow In data.Rows
                            ' Each row is mapped through the DataRow overload, so one row that
                            ' fails to map aborts the whole search with a stacked message.
                            listEO.Add(GetEntityObject(row))
                        Next
                        Return listEO
                    End If
                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                ' Log lines from this method start with CLS_RelGroupUsers.FindBy, which differs
                ' from the CLS_RelGroupUser prefix the other methods use.
                Dim msg As String = String.Format("CLS_RelGroupUsers.FindBy: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

    End Class
End Namespace
