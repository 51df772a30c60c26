' Reads and writes employee-user records of the "eEmployeeUser" book, plus a few lookups and
' reports that read other book tables. Each read gets the header table name from CLS_MAESTRA,
' builds a SELECT string and runs it through SqlHelper.ExecuteDatatable. Each returned row goes
' through the DataRow overload of GetContactInfo, the one place that maps columns onto
' CLS_EmployeeUserInfo. Insert and Update go the other way: they flatten an entity into
' CLS_FieldValues pairs for Functions.InsertinBook or UpdateinBook. The only shared state is
' ConnectionString, which must be set before any call; most methods log failures to the console
' and rethrow them as a new Exception.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA
Imports LORVAVEX.MINETRA.CoreFoundation.Common
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Namespace eBOOK.DataLayer.DefaultBooks
    Public Class CLS_EndUserEmployeeDAL
        ''' <summary>
        ''' Book key passed to CLS_MAESTRA.GetHeaderTableName and to the Functions insert/update
        ''' helpers. Every member except the BookId overloads resolves its table through this
        ''' constant.
        ''' </summary>
        Public Const BookName As String = "eEmployeeUser"
        ''' <summary>
        ''' Backing store for ConnectionString. It stays Nothing unless the constructor finds a
        ''' global config value or a caller assigns one.
        ''' </summary>
        Private m_ConnectionString As String
        Public Property ConnectionString() As String
            Get
                Return m_ConnectionString
            End Get
            Set(ByVal value As String)
                m_ConnectionString = value
            End Set
        End Property
        ''' <summary>
        ''' Seeds ConnectionString from the global system connection string only when the config
        ''' object exists and the string is non-empty. Otherwise the property stays Nothing, and the
        ''' caller must assign it before any query, because every method builds its CLS_MAESTRA and
        ''' SqlHelper calls from it.
        ''' </summary>
        Public Sub New()
            If [GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
            End If
        End Sub
        ''' <summary>
        ''' Maps one result row to a new entity, and every other read funnels its rows through here.
        ''' Text columns use ToString.Trim, so a DBNull text column becomes an empty string. Numeric
        ''' and flag columns are only assigned when not DBNull, so nulls leave the entity's own
        ''' defaults in place. Every column read here must exist in the row, or the indexer throws
        ''' and the error is rewrapped.
        ''' </summary>
        Public Function GetContactInfo(ByVal Row As DataRow) As CLS_EmployeeUserInfo
            Try
                If Row IsNot Nothing Then
                    Dim _EndUser As New CLS_EmployeeUserInfo()
                    With _EndUser
                        .City = Row("City").ToString.Trim
                        .RFC = Row("RFC").ToString.Trim
                        .NumEmpleado = Row("NumEmpleado").ToString.Trim

                        ' DBNull check comes first because CInt on DBNull throws; skipping it
                        ' leaves ClientId at its default.
                        If Not IsDBNull(Row("ClientId")) Then
                            .ClientId = CInt(Row("ClientId"))
                        End If

                        .District = Row("District").ToString.Trim
                        .Email = Row("Email").ToString.Trim

                        ' IIf evaluates both branches before choosing, and the result is then
                        ' converted. An empty string gives 0, "25" gives 25, and a non-numeric
                        ' text such as "ext" makes CInt throw, which surfaces through the catch
                        ' below.
                        If Not IsDBNull(Row("Extension")) Then
                            .Extension = CInt(IIf(Row("Extension") = "", 0, Row("Extension")))
                        End If
                        .Fax = Row("Fax").ToString.Trim
                        .FaxExtension = Row("FaxExtension").ToString.Trim

                        If Not IsDBNull(Row("num_doc")) Then
                            .Id = CInt(Row("num_doc"))
                        End If
                        ' IsActive is only ever set to True here, never to False. A 0, any value
                        ' other than 1, or a null leaves whatever default the entity was
                        ' constructed with.
                        If Not IsDBNull(Row("IsActive")) Then
                            If Row("IsActive") = 1 Then
                                .IsActive = True
                            End If
                        End If
                        ' Same one-way rule as IsActive: only a stored 1 turns IsWhoDecides on.
                        If Not IsDBNull(Row("IsWhoDecides")) Then
                            If Row("IsWhoDecides") = 1 Then
                                .IsWhoDecides = True
                            End If
                        End If
                        .Name = Row("Name").ToString.Trim
                        .Password = Row("Password").ToString.Trim
                        .Position = Row("Position").ToString.Trim
                        .PostCode = Row("PostCode").ToString.Trim
                        If Not IsDBNull(Row("StateId")) Then
                            .StateId = CInt(Row("StateId"))
                        End If
                        .Street = Row("Street").ToString.Trim
                        .Telephone = Row("Telephone").ToString.Trim
                        .Telephone2 = Row("Telephone2").ToString.Trim
                        .UserName = Row("UserName").ToString.Trim
                        .DirectoryCode = Row("DirectoryCode").ToString.Trim
                        .Empresa = Row("Empresa").ToString.Trim
                        .Notas = Row("Notas").ToString.Trim
                        ' AdminUser is read here but appears in neither Insert nor Update, so
                        ' those methods never write it back.
                        If Not IsDBNull(Row("AdminUser")) Then .AdminUser = CInt(Row("AdminUser"))
                    End With

                    Return _EndUser
                Else
                    ' Thrown inside the Try, so the catch below prefixes it once more. The caller
                    ' sees "CLS_EndUserEmployeeDAL.GetContactInfo: No recibí…".
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                ' Every failure is rethrown as a plain Exception carrying only the prefixed
                ' message. The original exception type and inner exception are not kept, so
                ' callers can only tell failures apart by text.
                Dim Message As String = String.Format("CLS_EndUserEmployeeDAL.GetContactInfo: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function
        ''' <summary>
        ''' Looks up one record by its num_doc key in the eEmployeeUser header table. It returns
        ''' Nothing when no row matches; when several rows match, only the first is mapped. Unlike
        ''' the user-name lookups, no num_doc &gt; 0 filter is applied, so a non-positive Id can
        ''' still match a row.
        ''' </summary>
        Public Function GetContactInfo(ByVal Id As Integer) As CLS_EmployeeUserInfo
            Dim _Contact As CLS_EmployeeUserInfo = Nothing
            Try
                Dim headerTable As String
                Dim _MAESTRA As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                headerTable = _MAESTRA.GetHeaderTableName(BookName)

                ' The integer Id is formatted straight into the statement. For Id = 42 the text
                ' becomes "select * from <table> where num_doc = 42".
                Dim SQL As String = String.Format("select * from {0} where {1} = {2}", headerTable, "num_doc", Id)
                Dim dt As DataTable = Nothing

                dt = SqlHelper.ExecuteDatatable(SQL, ConnectionString)

                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    ' A mapping failure is wrapped by the DataRow overload and then wrapped again
                    ' here, so the message carries the prefix twice.
                    _Contact = GetContactInfo(dt.Rows(0))
                End If

            Catch ex As Exception
                Dim Message As String = String.Format("CLS_EndUserEmployeeDAL.GetContactInfo: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

            Return _Contact
        End Function
        ''' <summary>
        ''' Same lookup as the Id overload, but the table comes from a numeric book id rather than
        ''' BookName. Any book whose header table has the columns read by the DataRow mapper can be
        ''' read into a CLS_EmployeeUserInfo this way.
        ''' </summary>
        Public Function GetContactInfo(ByVal ContactId As Integer, ByVal BookId As Integer) As CLS_EmployeeUserInfo
            Dim EndUser As CLS_EmployeeUserInfo = Nothing
            Try
                Dim headerTable As String
                Dim _MAESTRA As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                headerTable = _MAESTRA.GetHeaderTableName(BookId)
                Dim SQL As String = String.Format("select * from {0} where {1} = {2}", headerTable, "num_doc", ContactId)
                Dim dt As DataTable = Nothing
                dt = SqlHelper.ExecuteDatatable(SQL, ConnectionString)
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    EndUser = GetContactInfo(dt.Rows(0))
                End If
            Catch ex As Exception
                Dim Message As String = String.Format("EndUer.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

            Return EndUser
        End Function
        ''' <summary>
        ''' Finds the record whose UserName and Password both equal the given strings. The num_doc
        ''' &gt; 0 clause excludes rows with a zero or negative key. It returns Nothing when nothing
        ''' matches, which a caller can treat as a failed credential match.
        ''' </summary>
        Public Function GetContactInfo(ByVal UserName As String, ByVal Password As String) As CLS_EmployeeUserInfo
            Dim EndUser As CLS_EmployeeUserInfo = Nothing
            Try
                Dim headerTable As String
                Dim _MAESTRA As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                headerTable = _MAESTRA.GetHeaderTableName(BookName)
                ' Each single quote in the inputs is doubled so the value stays inside its quoted
                ' literal. For example, the user name O'Neil becomes 'O''Neil'. Matching is
                ' whatever the database's comparison rules make of the equality.
                Dim SQL As String = String.Format("select * from {0} where {1} = '{2}' and {3} = '{4}' and num_doc > 0", headerTable, "UserName", Replace(UserName, "'", "''"), "Password", Replace(Password, "'", "''"))
                Dim dt As DataTable = Nothing
                dt = SqlHelper.ExecuteDatatable(SQL, ConnectionString)
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    EndUser = GetContactInfo(dt.Rows(0))
                End If
            Catch ex As Exception
                Dim Message As String = String.Format("EndUer.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

            Return EndUser
        End Function
        ''' <summary>
        ''' Looks up by employee number, compared as text. There is no num_doc &gt; 0 filter here,
        ''' and only the first matching row is returned.
        ''' </summary>
        Public Function GetContactInfoByNumEmpleado(ByVal NumEmpleado As String) As CLS_EmployeeUserInfo
            Dim EndUser As CLS_EmployeeUserInfo = Nothing
            Try
                Dim headerTable As String
                Dim _MAESTRA As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                headerTable = _MAESTRA.GetHeaderTableName(BookName)
                Dim SQL As String = String.Format("select * from {0} where {1} = '{2}'", headerTable, "NumEmpleado", Replace(NumEmpleado, "'", "''"))
                Dim dt As DataTable = Nothing
                dt = SqlHelper.ExecuteDatatable(SQL, ConnectionString)
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    EndUser = GetContactInfo(dt.Rows(0))
                End If
            Catch ex As Exception
                Dim Message As String = String.Format("EndUer.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

            Return EndUser
        End Function
        ''' <summary>
        ''' Looks up by UserName alone, again limited to rows with num_doc &gt; 0. With duplicate
        ''' user names, the first row the database returns wins, since the query has no ORDER BY.
        ''' </summary>
        Public Function GetContactInfo(ByVal UserName As String) As CLS_EmployeeUserInfo
            Dim EndUser As CLS_EmployeeUserInfo = Nothing
            Try
                Dim headerTable As String
                Dim _MAESTRA As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                headerTable = _MAESTRA.GetHeaderTableName(BookName)
                Dim SQL As String = String.Format("select * from {0} where {1} = '{2}' and num_doc > 0", headerTable, "UserName", Replace(UserName, "'", "''"))
                Dim dt As DataTable = Nothing
                dt = SqlHelper.ExecuteDatatable(SQL, ConnectionString)
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    EndUser = GetContactInfo(dt.Rows(0))
                End If
            Catch ex As Exception
                Dim Message As String = String.Format("EndUer.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

            Return EndUser
        End Function
        ''' <summary>
        ''' The supplier key is matched against the ClientId column, and the first matching row is
        ''' returned.
        ''' </summary>
        Public Function GetContactInfoByClaveSupplier(ByVal ClaveSupplier As Integer) As CLS_EmployeeUserInfo
            Dim EndUser As CLS_EmployeeUserInfo = Nothing
            Try
                Dim headerTable As String
                Dim _MAESTRA As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                headerTable = _MAESTRA.GetHeaderTableName(BookName)
                Dim SQL As String = String.Format("select * from {0} where {1} = {2}", headerTable, "ClientId", ClaveSupplier)
                Dim dt As DataTable = Nothing
                dt = SqlHelper.ExecuteDatatable(SQL, ConnectionString)
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    EndUser = GetContactInfo(dt.Rows(0))
                End If
            Catch ex As Exception
                Dim Message As String = String.Format("EndUer.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

            Return EndUser
        End Function
        ''' <summary>
        ''' Passes a freshly constructed entity to FindBy. No property differs from a new instance,
        ''' so the only condition is num_doc &gt; 0 and every positive-key row comes back. When the
        ''' table has no such rows, the result is Nothing, not an empty list.
        ''' </summary>
        Public Function GetContactsList() As List(Of CLS_EmployeeUserInfo)
            Dim ContactsList As List(Of CLS_EmployeeUserInfo) = FindBy(New CLS_EmployeeUserInfo)

            Return ContactsList
        End Function
        ''' <summary>
        ''' Writes a new record with one field/value pair per column, tagged Texto or Numero. Id is
        ''' not included, so the key is left to Functions.InsertinBook. The method returns that
        ''' helper's integer result unchanged.
        ''' </summary>
        Public Function Insert(ByVal Contact As CLS_EmployeeUserInfo) As Integer
            Try
                If Contact IsNot Nothing Then
                    Dim newRow As List(Of CLS_FieldValues) = New List(Of CLS_FieldValues)
                    With Contact
                        newRow.Add(New CLS_FieldValues("RFC", .RFC, ModEnums.FieldType.Texto))
                        newRow.Add(New CLS_FieldValues("NumEmpleado", .NumEmpleado, ModEnums.FieldType.Texto))
                        newRow.Add(New CLS_FieldValues("City", .City, ModEnums.FieldType.Texto))
                        newRow.Add(New CLS_FieldValues("ClientId", .ClientId, ModEnums.FieldType.Numero))
                        newRow.Add(New CLS_FieldValues("District", .District, ModEnums.FieldType.Texto))
                        newRow.Add(New CLS_FieldValues("Email", .Email, ModEnums.FieldType.Texto))
                        ' Extension is an integer on the entity but is sent as Texto. The DataRow
                        ' mapper reads it back through the empty-string check above.
                        newRow.Add(New CLS_FieldValues("Extension", .Extension, ModEnums.FieldType.Texto))
                        newRow.Add(New CLS_FieldValues("Fax", .Fax, ModEnums.FieldType.Texto))
                        newRow.Add(New CLS_FieldValues("FaxExtension", .FaxExtension, ModEnums.FieldType.Texto))
                        ' Booleans are stored as 1/0, which matches the "= 1" test GetContactInfo
                        ' uses when reading them back.
                        newRow.Add(New CLS_FieldValues("IsActive", IIf(.IsActive, 1, 0), ModEnums.FieldType.Numero))
                        newRow.Add(New CLS_FieldValues("IsWhoDecides", IIf(.IsWhoDecides, 1, 0), ModEnums.FieldType.Numero))
                        newRow.Add(New CLS_FieldValues("Name", .Name, ModEnums.FieldType.Texto))
                        newRow.Add(New CLS_FieldValues("Password", .Password, ModEnums.FieldType.Texto))
                        newRow.Add(New CLS_FieldValues("Position", .Position, ModEnums.FieldType.Texto))
                        newRow.Add(New CLS_FieldValues("PostCode", .PostCode, ModEnums.FieldType.Texto))
                        newRow.Add(New CLS_FieldValues("StateId", .StateId, ModEnums.FieldType.Numero))
                        newRow.Add(New CLS_FieldValues("Street", .Street, ModEnums.FieldType.Texto))
                        newRow.Add(New CLS_FieldValues("Telephone", .Telephone, ModEnums.FieldType.Texto))
                        newRow.Add(New CLS_FieldValues("Telephone2", .Telephone2, ModEnums.FieldType.Texto))
                        newRow.Add(New CLS_FieldValues("UserName", .UserName, ModEnums.FieldType.Texto))
                        newRow.Add(New CLS_FieldValues("DirectoryCode", .DirectoryCode, ModEnums.FieldType.Texto))
                        newRow.Add(New CLS_FieldValues("Empresa", .Empresa, ModEnums.FieldType.Texto))
                        newRow.Add(New CLS_FieldValues("Notas", .Notas, ModEnums.FieldType.Texto))
                    End With
                    Return Functions.InsertinBook(BookName, newRow, Nothing, ConnectionString)
                Else
                    ' Thrown inside the Try, so the catch wraps it with the "EndUser.Insert: "
                    ' prefix.
                    Throw New Exception("No recibí los parámetros completos para ejecutar esta función.")
                End If

            Catch ex As Exception
                Dim Message As String = String.Format("EndUser.Insert: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function
        ''' <summary>
        ''' Rewrites every listed column of an existing record identified by Contact.Id. There is no
        ''' Nothing check: a Nothing Contact fails in the With block and surfaces as a wrapped
        ''' NullReferenceException. Columns missing from the list, such as AdminUser, are not part
        ''' of this update.
        ''' </summary>
        Public Function Update(ByVal Contact As CLS_EmployeeUserInfo) As Integer
            Try
                Dim newRow As List(Of CLS_FieldValues) = New List(Of CLS_FieldValues)
                With Contact
                    ' num_doc is sent both as a field value and as the separate record-id argument
                    ' below, so both carry the same Id.
                    newRow.Add(New CLS_FieldValues("num_doc", .Id, ModEnums.FieldType.Numero))
                    newRow.Add(New CLS_FieldValues("RFC", .RFC, ModEnums.FieldType.Texto))
                    newRow.Add(New CLS_FieldValues("NumEmpleado", .NumEmpleado, ModEnums.FieldType.Texto))
                    newRow.Add(New CLS_FieldValues("City", .City, ModEnums.FieldType.Texto))
                    newRow.Add(New CLS_FieldValues("ClientId", .ClientId, ModEnums.FieldType.Numero))
                    newRow.Add(New CLS_FieldValues("District", .District, ModEnums.FieldType.Texto))
                    newRow.Add(New CLS_FieldValues("Email", .Email, ModEnums.FieldType.Texto))
                    newRow.Add(New CLS_FieldValues("Extension", .Extension, ModEnums.FieldType.Texto))
                    newRow.Add(New CLS_FieldValues("Fax", .Fax, ModEnums.FieldType.Texto))
                    newRow.Add(New CLS_FieldValues("FaxExtension", .FaxExtension, ModEnums.FieldType.Texto))
                    newRow.Add(New CLS_FieldValues("IsActive", IIf(.IsActive, 1, 0), ModEnums.FieldType.Numero))
                    newRow.Add(New CLS_FieldValues("IsWhoDecides", IIf(.IsWhoDecides, 1, 0), ModEnums.FieldType.Numero))
                    newRow.Add(New CLS_FieldValues("Name", .Name, ModEnums.FieldType.Texto))
                    newRow.Add(New CLS_FieldValues("Password", .Password, ModEnums.FieldType.Texto))
                    newRow.Add(New CLS_FieldValues("Position", .Position, ModEnums.FieldType.Texto))
                    newRow.Add(New CLS_FieldValues("PostCode", .PostCode, ModEnums.FieldType.Texto))
                    newRow.Add(New CLS_FieldValues("StateId", .StateId, ModEnums.FieldType.Numero))
                    newRow.Add(New CLS_FieldValues("Street", .Street, ModEnums.FieldType.Texto))
                    newRow.Add(New CLS_FieldValues("Telephone", .Telephone, ModEnums.FieldType.Texto))
                    newRow.Add(New CLS_FieldValues("Telephone2", .Telephone2, ModEnums.FieldType.Texto))
                    newRow.Add(New CLS_FieldValues("UserName", .UserName, ModEnums.FieldType.Texto))
                    newRow.Add(New CLS_FieldValues("DirectoryCode", .DirectoryCode, ModEnums.FieldType.Texto))
                    newRow.Add(New CLS_FieldValues("Empresa", .Empresa, ModEnums.FieldType.Texto))
                    newRow.Add(New CLS_FieldValues("Notas", .Notas, ModEnums.FieldType.Texto))
                End With

                ' Returns the integer result of Functions.UpdateinBook unchanged.
                Return Functions.UpdateinBook(BookName, newRow, Nothing, Contact.Id, ConnectionString)
            Catch ex As Exception
                Dim Message As String = "EndUser.Update: " & ex.Message
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function
        ''' <summary>
        ''' Query-by-example search. Each property of User is compared with the same property of a
        ''' newly constructed entity, and only properties that differ from that default become
        ''' equality conditions, joined with " and ". For example, if only Name was set to "Ana",
        ''' the statement ends "where Name = 'Ana' and num_doc &gt; 0;". A value equal to the
        ''' default cannot be searched for, and FaxExtension, IsActive, IsWhoDecides and AdminUser
        ''' are never used as filters.
        ''' </summary>
        Public Function FindBy(ByVal User As CLS_EmployeeUserInfo) As List(Of CLS_EmployeeUserInfo)
            Dim UserList As List(Of CLS_EmployeeUserInfo) = Nothing
            Try
                If User IsNot Nothing Then

                    Dim headerTable As String

                    Dim _MAESTRA As New CLS_MAESTRA With {.ConnectionString = ConnectionString}

                    headerTable = _MAESTRA.GetHeaderTableName(BookName)
                    ' An empty table name would produce invalid SQL, so it is turned into an
                    ' explicit exception naming the book.
                    If Not String.IsNullOrEmpty(headerTable) Then

                        Dim StrConditions As New System.Text.StringBuilder
                        ' Supplies the default values that mark a property as unset. The string
                        ' properties of both instances must be non-Nothing, since ToString and
                        ' Trim are called on them.
                        Dim ComparableEndUser As New CLS_EmployeeUserInfo
                        With User
                            ' The comparison uses trimmed values, but the condition uses the
                            ' untrimmed value. " X " therefore counts as set and is searched as '
                            ' X ' with the spaces kept.
                            If .RFC.ToString.Trim <> ComparableEndUser.RFC.ToString.Trim Then
                                ' The separator is only added once the builder already has a
                                ' condition, so the first condition has no leading " and ".
                                If StrConditions.ToString.Trim <> "" Then
                                    StrConditions.Append(" and ")
                                End If
                                StrConditions.AppendFormat("{0} = '{1}'", "RFC", ModFunciones.sqlEscape(.RFC))
                            End If
                            If .NumEmpleado.ToString.Trim <> ComparableEndUser.NumEmpleado.ToString.Trim Then
                                If StrConditions.ToString.Trim <> "" Then
                                    StrConditions.Append(" and ")
                                End If
                                StrConditions.AppendFormat("{0} = '{1}'", "NumEmpleado", ModFunciones.sqlEscape(.NumEmpleado))
                            End If
                            If .City.ToString.Trim <> ComparableEndUser.City.ToString.Trim Then
                                If StrConditions.ToString.Trim <> "" Then
                                    StrConditions.Append(" and ")
                                End If
                                StrConditions.AppendFormat("{0} = '{1}'", "City", ModFunciones.sqlEscape(.City))
                            End If
                            ' Numeric fields are compared directly and formatted without quotes.
                            ' ClientId = 7 becomes "ClientId = 7".
                            If .ClientId <> ComparableEndUser.ClientId Then
                                If StrConditions.ToString.Trim <> "" Then
                                    StrConditions.Append(" and ")
                                End If
                                StrConditions.AppendFormat("{0} = {1}", "ClientId", .ClientId)
                            End If
                            If .District.ToString.Trim <> ComparableEndUser.District.ToString.Trim Then
                                If StrConditions.ToString.Trim <> "" Then
                                    StrConditions.Append(" and ")
                                End If
                                StrConditions.AppendFormat("{0} = '{1}'", "District", ModFunciones.sqlEscape(.District))
                            End If
                            If .Email.ToString.Trim <> ComparableEndUser.Email.ToString.Trim Then
                                If StrConditions.ToString.Trim <> "" Then
                                    StrConditions.Append(" and ")
                                End If
                                StrConditions.AppendFormat("{0} = '{1}'", "Email", ModFunciones.sqlEscape(.Email))
                            End If
                            If .Extension.ToString.Trim <> ComparableEndUser.Extension.ToString.Trim Then
                                If StrConditions.ToString.Trim <> "" Then
                                    StrConditions.Append(" and ")
                                End If
                                StrConditions.AppendFormat("{0} = '{1}'", "Extension", ModFunciones.sqlEscape(.Extension))
                            End If
                            If .Fax.ToString.Trim <> ComparableEndUser.Fax.ToString.Trim Then
                                If StrConditions.ToString.Trim <> "" Then
                                    StrConditions.Append(" and ")
                                End If
                                StrConditions.AppendFormat("{0} = '{1}'", "Fax", ModFunciones.sqlEscape(.Fax))
                            End If
                            ' Setting Id restricts the search to that num_doc. It is combined with
                            ' the trailing num_doc > 0, so a non-positive Id matches nothing.
                            If .Id <> ComparableEndUser.Id Then
                                If StrConditions.ToString.Trim <> "" Then
                                    StrConditions.Append(" and ")
                                End If
                                StrConditions.AppendFormat("{0} = {1}", "num_doc", .Id)
                            End If

                            If .Name.ToString.Trim <> ComparableEndUser.Name.ToString.Trim Then
                                If StrConditions.ToString.Trim <> "" Then
                                    StrConditions.Append(" and ")
                                End If
                                StrConditions.AppendFormat("{0} = '{1}'", "Name", ModFunciones.sqlEscape(.Name))
                            End If
                            If .Password.ToString.Trim <> ComparableEndUser.Password.ToString.Trim Then
                                If StrConditions.ToString.Trim <> "" Then
                                    StrConditions.Append(" and ")
                                End If
                                StrConditions.AppendFormat("{0} = '{1}'", "Password", ModFunciones.sqlEscape(.Password))
                            End If
                            If .Position.ToString.Trim <> ComparableEndUser.Position.ToString.Trim Then
                                If StrConditions.ToString.Trim <> "" Then
                                    StrConditions.Append(" and ")
                                End If
                                StrConditions.AppendFormat("{0} = '{1}'", "Position", ModFunciones.sqlEscape(.Position))
                            End If
                            If .PostCode.ToString.Trim <> ComparableEndUser.PostCode.ToString.Trim Then
                                If StrConditions.ToString.Trim <> "" Then
                                    StrConditions.Append(" and ")
                                End If
                                StrConditions.AppendFormat("{0} = '{1}'", "PostCode", ModFunciones.sqlEscape(.PostCode))
                            End If

                            If .StateId <> ComparableEndUser.StateId Then
                                If StrConditions.ToString.Trim <> "" Then
                                    StrConditions.Append(" and ")
                                End If
                                StrConditions.AppendFormat("{0} = '{1}'", "StateId", .StateId)
                            End If
                            If .Street.ToString.Trim <> ComparableEndUser.Street.ToString.Trim.Trim Then
                                If StrConditions.ToString.Trim <> "" Then
                                    StrConditions.Append(" and ")
                                End If
                                StrConditions.AppendFormat("{0} = '{1}'", "Street", ModFunciones.sqlEscape(.Street))
                            End If
                            If .Telephone.ToString.Trim <> ComparableEndUser.Telephone.ToString.Trim.Trim Then
                                If StrConditions.ToString.Trim <> "" Then
                                    StrConditions.Append(" and ")
                                End If
                                StrConditions.AppendFormat("{0} = '{1}'", "Telephone", ModFunciones.sqlEscape(.Telephone))
                            End If
                            If .Telephone2.ToString.Trim <> ComparableEndUser.Telephone2.ToString.Trim.Trim Then
                                If StrConditions.ToString.Trim <> "" Then
                                    StrConditions.Append(" and ")
                                End If
                                StrConditions.AppendFormat("{0} = '{1}'", "Telephone2", ModFunciones.sqlEscape(.Telephone2))
                            End If
                            ' UserName is compared case-insensitively against the default, so a
                            ' value differing only in letter case from the default is treated as
                            ' unset.
                            If .UserName.Trim.ToLower <> ComparableEndUser.UserName.Trim.ToLower Then
                                If StrConditions.ToString.Trim <> "" Then
                                    StrConditions.Append(" and ")
                                End If
                                StrConditions.AppendFormat("{0} = '{1}'", "UserName", ModFunciones.sqlEscape(.UserName))
                            End If

                            ' DirectoryCode, Empresa and Notas use a case-insensitive
                            ' String.Compare with no trimming, unlike the trimmed comparisons
                            ' above.
                            If String.Compare(.DirectoryCode, ComparableEndUser.DirectoryCode, True) <> 0 Then
                                If StrConditions.ToString.Trim <> "" Then
                                    StrConditions.Append(" and ")
                                End If
                                StrConditions.AppendFormat("{0} = '{1}'", "DirectoryCode", ModFunciones.sqlEscape(.DirectoryCode))
                            End If

                            If String.Compare(.Empresa, ComparableEndUser.Empresa, True) <> 0 Then
                                If StrConditions.ToString.Trim <> "" Then
                                    StrConditions.Append(" and ")
                                End If
                                StrConditions.AppendFormat("{0} = '{1}'", "Empresa", ModFunciones.sqlEscape(.Empresa))
                            End If

                            If String.Compare(.Notas, ComparableEndUser.Notas, True) <> 0 Then
                                If StrConditions.ToString.Trim <> "" Then
                                    StrConditions.Append(" and ")
                                End If
                                StrConditions.AppendFormat("{0} = '{1}'", "Notas", ModFunciones.sqlEscape(.Notas))
                            End If
                        End With
                        ' num_doc > 0 is always appended, so the WHERE clause is never empty, even
                        ' when no property differs.
                        If StrConditions.ToString.Trim <> "" Then
                            StrConditions.Append(" and ")
                        End If

                        StrConditions.Append("num_doc > 0")

                        Dim SQL As String = String.Format("select * from {0} where {1};", headerTable, StrConditions.ToString)
                        Dim dt As DataTable = Nothing

                        dt = SqlHelper.ExecuteDatatable(SQL, ConnectionString)

                        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                            Dim lista As List(Of CLS_EmployeeUserInfo) = New List(Of CLS_EmployeeUserInfo)
                            For Each _row As DataRow In dt.Rows
                                ' Rows whose num_doc is DBNull are skipped rather than mapped.
                                If Not IsDBNull(_row("num_doc")) Then
                                    lista.Add(GetContactInfo(_row))
                                End If
                            Next
                            ' UserList is only assigned when at least one row came back, so an
                            ' empty result is returned as Nothing.
                            UserList = lista
                        End If
                    Else
                        Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
                    End If
                Else
                    Throw New Exception("No recibí una referencia de la clase EndUser.")
                End If

            Catch ex As Exception
                Dim Message As String = String.Format("EndUser.FindBy: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

            Return UserList
        End Function
        ''' <summary>
        ''' Returns a three-column lookup table (Id, UserName, Name) of every record with num_doc
        ''' &gt; 0. It is meant for pick lists and does not map rows into entities.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable
            Dim dt As DataTable = Nothing
            Try
                Dim headerTable As String
                Dim _MAESTRA As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                headerTable = _MAESTRA.GetHeaderTableName(BookName)
                If Not String.IsNullOrEmpty(headerTable) Then

                    Dim SQL As String = String.Format("select num_doc as Id, {0} as UserName, {1} as Name from {2} where num_doc > 0;", "UserName", "Name", headerTable)
                    dt = SqlHelper.ExecuteDatatable(SQL, ConnectionString)

                Else
                    Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
                End If

            Catch ex As Exception
                Dim Message As String = String.Format("EndUser.GetSimpleHelpTable: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

            Return dt
        End Function

        ''' <summary>
        ''' Same kind of lookup, but against the header table of any book id. It is filtered to one
        ''' DirectoryCode and returns only Id and Nombre columns.
        ''' </summary>
        Public Function GetSimpleHelpTable(ByVal DirectoryCode As String, ByVal BookId As Integer) As DataTable
            Dim dt As DataTable = Nothing
            Try
                Dim headerTable As String
                Dim _MAESTRA As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                headerTable = _MAESTRA.GetHeaderTableName(BookId)
                If Not String.IsNullOrEmpty(headerTable) Then

                    ' The directory code has its single quotes doubled before it is placed inside
                    ' the quoted literal.
                    Dim SQL As String = String.Format("SELECT num_doc as Id, Name as Nombre FROM {0} WHERE DirectoryCode = '{1}' and num_doc >0;", headerTable, Replace(DirectoryCode, "'", "''"))
                    dt = SqlHelper.ExecuteDatatable(SQL, ConnectionString)

                Else
                    Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
                End If

            Catch ex As Exception
                Dim Message As String = String.Format("EndUser.GetSimpleHelpTable: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

            Return dt
        End Function
        ''' <summary>
        ''' Builds a flat report joining each user (alias A) to its client (B), state (C) and that
        ''' state's country (D). An empty or Nothing filter argument adds no condition, because VB
        ''' treats Nothing as equal to "" in string comparison. The rows come back ordered by user
        ''' name.
        ''' </summary>
        Public Function GetReport(ByVal User As String, ByVal Name As String, ByVal Company As String) As DataTable
            Dim dt As DataTable = Nothing
            Try
                Dim headerTable As String, clientHT As String, stateHT As String, CountryHT As String
                Dim _MAESTRA As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                headerTable = _MAESTRA.GetHeaderTableName(BookName)
                ' The three related table names are resolved from their own book keys. Only the
                ' user header table is checked for emptiness further down.
                clientHT = _MAESTRA.GetHeaderTableName("eClient")
                stateHT = _MAESTRA.GetHeaderTableName("eEstate")
                CountryHT = _MAESTRA.GetHeaderTableName("eCountry")

                Dim Cuerpo As New System.Text.StringBuilder
                ' Each filter is a contains match and starts with "and" so it can follow
                ' "A.num_doc > 0" directly. User = "ana" alone gives "where A.num_doc > 0 and
                ' A.UserName like '%ana%'  Order By A.Name".
                If User <> "" Then
                    Cuerpo.AppendFormat("and A.{0} like '%{1}%' ", "UserName", Replace(User, "'", "''"))
                End If
                If Name <> "" Then
                    Cuerpo.AppendFormat("and A.{0} like '%{1}%' ", "Name", Replace(Name, "'", "''"))
                End If
                If Company <> "" Then
                    ' The company filter applies to the joined client's NombreComercial column,
                    ' not to the user's own Empresa field.
                    Cuerpo.AppendFormat("and B.{0} like '%{1}%' ", "NombreComercial", Replace(Company, "'", "''"))
                End If

                If Not headerTable Is Nothing AndAlso headerTable.Trim <> "" Then
                    ' The state name, country name and state-to-country key columns come from
                    ' State.NameField, Country.NameField and State.CountryIdField rather than
                    ' fixed text. convert(bit, …) makes the Activo column come back as a boolean.
                    Dim SQL As String = String.Format("select A.num_doc as Id, A.{0} as Usuario, A.{1} as Nombre, A.Position as Puesto, B.{2} as Empresa, A.Street as Calle, A.District as Colonia, A.PostCode as CodigoPostal, A.City as Ciudad, C." + State.NameField + " as Estado, D." + Country.NameField + " as Pais,  A.Email as Correo, A.Telephone as Telefono, A.Telephone2 as Telefono2, A.Fax as Fax, convert(bit, A.IsActive) as Activo ", "UserName", "Name", "NombreComercial")
                    ' Left outer joins keep users whose ClientId, StateId or country link has no
                    ' match. Those users appear with null Empresa, Estado or Pais values.
                    SQL = SQL & String.Format("from {0} as A LEFT OUTER JOIN {1} as B on B.num_doc = A.{2} LEFT OUTER JOIN " + stateHT + " as C on C.num_doc = A.StateId LEFT OUTER JOIN " + CountryHT + " as D on D.num_doc = C." + State.CountryIdField + " ", headerTable, clientHT, "ClientId")
                    SQL = SQL & String.Format("where A.num_doc > 0 {0} Order By A.{1}", Cuerpo, "Name")
                    dt = SqlHelper.ExecuteDatatable(SQL, ConnectionString)
                Else
                    Console.WriteLine("EndUser.GetReport: No encontré la tabla de encabezado")
                    Throw New Exception("EndUser.GetReport: No encontré la tabla de encabezado")
                End If

            Catch ex As Exception
                Console.WriteLine(String.Format("EndUser.FindBy: {0}", ex.Message))
                ' Unlike the other methods, this one rethrows the caught exception object itself
                ' instead of wrapping it in a new one.
                Throw ex
            End Try

            Return dt
        End Function

    End Class
End Namespace
