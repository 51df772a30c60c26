' Reads and writes end-user contact records of the "eSupplierUser" book, turning rows of its
' header table into CLS_EmployeeUserInfo objects and back into field lists. Each query method
' first asks a CLS_MAESTRA, given the same connection string, for the book's header table name,
' builds a SELECT as text, runs it through SqlHelper.ExecuteDatatable and maps rows with the
' DataRow overload of GetContactInfo. Inserts and updates go through Functions.InsertinBook and
' UpdateinBook rather than SQL text. The ConnectionString property is the only state the methods
' share, so it must be set before any call. Every method writes its failure to the console and
' rethrows a new Exception that carries only a prefixed message.
Imports Minetra.Core.Framework.dbORACLE
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.ModFunciones

Namespace eBOOK.DataLayer.DefaultBooks
    ''' <summary>
    ''' Lookups by id, user name, credentials or supplier key return the first matching row. FindBy
    ''' and GetReport can return many rows.
    ''' </summary>
    Public Class CLS_EndUserSupplierDAL
        ''' <summary>
        ''' Book name passed to GetHeaderTableName, InsertinBook and UpdateinBook. It is also used
        ''' in error messages, including the BookId overload of GetSimpleHelpTable.
        ''' </summary>
        Public Const BookName As String = "eSupplierUser"
        ''' <summary>
        ''' Left as Nothing unless the constructor finds a global value. Callers must then assign it
        ''' before calling any data method, because every query and write passes it on.
        ''' </summary>
        Public Property ConnectionString As String

        ''' <summary>
        ''' Copies the connection string only when the global CONFIG object exists and its
        ''' SystemConnectionString is neither Nothing nor empty. Otherwise the property keeps its
        ''' prior value.
        ''' </summary>
        Public Sub New()
            If (LORVAVEX.EVRERA.[GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)) Then
                ConnectionString = LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString
            End If
        End Sub

        ''' <summary>
        ''' Maps one header-table row to a new CLS_EmployeeUserInfo. Text columns are read with
        ''' ToString.Trim, so a DBNull becomes an empty string. Numeric and flag columns are only
        ''' assigned when not DBNull, which leaves the new object's own values in place. Every other
        ''' lookup in this class funnels its rows through here.
        ''' </summary>
        Public Function GetContactInfo(Row As DataRow) As CLS_EmployeeUserInfo
            Try
                ' A Nothing row is rejected with an exception, which the Catch below wraps with
                ' the method prefix.
                If Row IsNot Nothing Then
                    Dim NewUserInfo As CLS_EmployeeUserInfo = New CLS_EmployeeUserInfo
                    With NewUserInfo
                        .City = Row("City").ToString.Trim
                        ' CType here throws if the column holds something not convertible to
                        ' Integer. That exception is caught and rewrapped below.
                        If Not IsDBNull(Row("ClientId")) Then .ClientId = CType(Row("ClientId"), Integer)
                        .District = Row("District").ToString.Trim
                        .Email = Row("Email").ToString.Trim
                        ' An empty Extension string is mapped to 0 before conversion, so "" gives
                        ' 0 and "123" gives 123. The Extension column is written back as text by
                        ' Insert and Update.
                        If Not IsDBNull(Row("Extension")) Then .Extension = CType(IIf(Row("Extension") = "", 0, Row("Extension")), Integer)
                        .Fax = Row("Fax").ToString.Trim
                        .FaxExtension = Row("FaxExtension").ToString.Trim
                        ' The record id comes from the num_doc column. Other queries in this class
                        ' exclude rows whose num_doc is not above zero.
                        If Not IsDBNull(Row("num_doc")) Then .Id = CType(Row("num_doc"), Integer)
                        ' A flag is set True only when the column equals 1. A 0, any other number
                        ' or DBNull leaves the property at the value the new object starts with.
                        If Not IsDBNull(Row("IsActive")) AndAlso Row("IsActive") = 1 Then .IsActive = True
                        If Not IsDBNull(Row("IsWhoDecides")) AndAlso Row("IsWhoDecides") = 1 Then .IsWhoDecides = True
                        .Name = Row("Name").ToString.Trim
                        .Password = Row("Password").ToString.Trim
                        .Position = Row("Position").ToString.Trim
                        .PostCode = Row("PostCode").ToString.Trim
                        If Not IsDBNull(Row("StateId")) Then .StateId = CType(Row("StateId"), Integer)
                        .Street = Row("Street").ToString.Trim
                        .Telephone = Row("Telephone").ToString.Trim
                        .Telephone2 = Row("Telephone2").ToString.Trim
                        .UserName = Row("UserName").ToString.Trim
                        .DirectoryCode = Row("DirectoryCode").ToString.Trim()
                        .Empresa = Row("Empresa").ToString.Trim()
                        .Notas = Row("Notas").ToString.Trim()

                        ' AdminUser is read here but is not among the fields that Insert and
                        ' Update write, so it is only ever loaded.
                        If Not IsDBNull(Row("AdminUser")) Then .AdminUser = CType(Row("AdminUser"), Integer)
                    End With
                    Return NewUserInfo
                Else
                    ' Message says the required parameters were not received. It is caught by the
                    ' block below and prefixed again.
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                ' Only the message text is carried on. When one of the overloads below calls this
                ' method and it fails, the final message therefore carries two prefixes.
                Dim Text As String = String.Format("EndUser.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(Text)
                Throw (New Exception(Text))
            End Try
        End Function

        ''' <summary>
        ''' Looks up one contact by its num_doc in the eSupplierUser header table. Unlike the
        ''' name-based lookups, it does not add num_doc &gt; 0, so an id of 0 or below is still
        ''' queried. It returns Nothing when no row matches.
        ''' </summary>
        Public Function GetContactInfo(Id As Integer) As CLS_EmployeeUserInfo
            Dim Contact As CLS_EmployeeUserInfo = Nothing
            Try
                Dim maestra As CLS_MAESTRA = New CLS_MAESTRA() With {
                    .ConnectionString = ConnectionString
                }

                ' Resolves the book name to its physical header table. The table name is then
                ' inserted verbatim into the SQL text.
                Dim TableName As String = maestra.GetHeaderTableName(BookName)
                ' Id is an Integer, so the formatted text is a plain number: Id 42 gives "select *
                ' from <table> where num_doc = 42".
                Dim Sql As String = String.Format("select * from {0} where {1} = {2}",
                                                  TableName, "num_doc", Id)
                Dim DT As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(Sql, ConnectionString)

                ' A null table or zero rows leaves Contact as Nothing. This is the not-found
                ' result rather than an exception.
                If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
                    Contact = GetContactInfo(DT.Rows(0))
                End If
            Catch ex As Exception
                Dim Text As String = String.Format("EndUer.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(Text)
                Throw (New Exception(Text))
            End Try

            ' Either the mapped contact or Nothing when no row was found. Errors never reach this
            ' line because the Catch rethrows.
            Return Contact
        End Function

        ''' <summary>
        ''' Same lookup as the single-id overload, but the header table is resolved from a numeric
        ''' BookId, so it can read the table of a book other than eSupplierUser.
        ''' </summary>
        Public Function GetContactInfo(ContactId As Integer, BookId As Integer) As CLS_EmployeeUserInfo
            Dim Contact As CLS_EmployeeUserInfo = Nothing
            Try
                Dim maestra As CLS_MAESTRA = New CLS_MAESTRA() With {
                    .ConnectionString = ConnectionString
                }

                ' This uses the Integer overload of GetHeaderTableName. The contact is then mapped
                ' with the same column names, so the table of the given book must have the columns
                ' the DataRow overload reads.
                Dim TableName As String = maestra.GetHeaderTableName(BookId)
                Dim Sql As String = String.Format("select * from {0} where {1} = {2}",
                                                  TableName, "num_doc", ContactId)
                Dim DT As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(Sql, ConnectionString)

                If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
                    Contact = GetContactInfo(DT.Rows(0))
                End If
            Catch ex As Exception
                Dim Text As String = String.Format("EndUer.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(Text)
                Throw (New Exception(Text))
            End Try

            Return Contact
        End Function

        ''' <summary>
        ''' Finds a contact whose UserName and Password both equal the given strings exactly as the
        ''' database compares them. If several rows match, only the first returned is used. It
        ''' returns Nothing when none match.
        ''' </summary>
        Public Function GetContactInfo(UserName As String, Password As String) As CLS_EmployeeUserInfo
            Dim Contact As CLS_EmployeeUserInfo = Nothing

            Try
                Dim maestra As CLS_MAESTRA = New CLS_MAESTRA() With {
                    .ConnectionString = ConnectionString
                }

                Dim TableName As String = maestra.GetHeaderTableName(BookName)
                ' Single quotes in both inputs are doubled before being placed inside the quoted
                ' literals. For example, O'Brien becomes 'O''Brien'. Rows with num_doc of zero or
                ' less are excluded.
                Dim Sql As String = String.Format("select * from {0} where {1} = '{2}' and {3} = '{4}' and num_doc > 0",
                                                  TableName, "UserName", Replace(UserName, "'", "''"), "Password", Replace(Password, "'", "''"))
                Dim DT As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(Sql, ConnectionString)

                ' Only the first row is mapped, so the result for duplicate user names depends on
                ' the row order the database returns.
                If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
                    Contact = GetContactInfo(DT.Rows(0))
                End If
            Catch ex As Exception
                Dim Text As String = String.Format("EndUer.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(Text)
                Throw (New Exception(Text))
            End Try

            Return Contact
        End Function

        ''' <summary>
        ''' Looks up a contact by user name alone, with the same quoting and num_doc &gt; 0 filter
        ''' as the credential lookup. It returns Nothing when no row matches.
        ''' </summary>
        Public Function GetContactInfo(UserName As String) As CLS_EmployeeUserInfo
            Dim Contact As CLS_EmployeeUserInfo = Nothing

            Try
                Dim maestra As CLS_MAESTRA = New CLS_MAESTRA() With {
                    .ConnectionString = ConnectionString
                }

                Dim TableName As String = maestra.GetHeaderTableName(BookName)
                ' The comparison is a plain equality on the text column. Whether case matters
                ' depends on the database collation, not on this code.
                Dim Sql As String = String.Format("select * from {0} where {1} = '{2}' and num_doc > 0",
                                                  TableName, "UserName", Replace(UserName, "'", "''"))
                Dim DT As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(Sql, ConnectionString)

                If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
                    Contact = GetContactInfo(DT.Rows(0))
                End If
            Catch ex As Exception
                Dim Text As String = String.Format("EndUer.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(Text)
                Throw (New Exception(Text))
            End Try

            Return Contact
        End Function

        ''' <summary>
        ''' Finds the contact linked to a supplier through the ClientId column. There is no num_doc
        ''' &gt; 0 filter, and only the first row is returned if several contacts share a ClientId.
        ''' </summary>
        Public Function GetContactInfoByClaveSupplier(ClaveSupplier As Integer) As CLS_EmployeeUserInfo
            Dim Contact As CLS_EmployeeUserInfo = Nothing
            Try
                Dim maestra As CLS_MAESTRA = New CLS_MAESTRA() With {
                    .ConnectionString = ConnectionString
                }

                Dim TableName As String = maestra.GetHeaderTableName(BookName)
                ' ClaveSupplier is an Integer, so it is formatted without quotes: 15 gives "where
                ' ClientId = 15".
                Dim Sql As String = String.Format("select * from {0} where {1} = {2}",
                                                   TableName, "ClientId", ClaveSupplier)
                Dim DT As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(Sql, ConnectionString)

                If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
                    Contact = GetContactInfo(DT.Rows(0))
                End If
            Catch ex As Exception
                Dim Text As String = String.Format("EndUer.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(Text)
                Throw (New Exception(Text))
            End Try

            Return Contact
        End Function

        ''' <summary>
        ''' Returns every contact with num_doc above zero, or Nothing when there are none. It gets
        ''' this by handing FindBy a fresh default object, so no property differs from the defaults
        ''' and the only condition left is num_doc &gt; 0.
        ''' </summary>
        Public Function GetContactsList() As List(Of CLS_EmployeeUserInfo)
            Dim ContactsList As List(Of CLS_EmployeeUserInfo) = FindBy(New CLS_EmployeeUserInfo)
            Return ContactsList
        End Function

        ''' <summary>
        ''' Builds a column/value/type list from the contact and lets Functions.InsertinBook write
        ''' it into the eSupplierUser book. The Integer it returns is passed through unchanged.
        ''' num_doc and AdminUser are not in the list.
        ''' </summary>
        Public Function Insert(Contact As CLS_EmployeeUserInfo) As Integer
            Try
                If Contact IsNot Nothing Then
                    Dim FieldValues As List(Of CLS_FieldValues) = New List(Of CLS_FieldValues)
                    With Contact
                        FieldValues.Add(New CLS_FieldValues("City", .City, FieldType.Texto))
                        ' Numeric columns are tagged FieldType.Numero and text columns
                        ' FieldType.Texto. The tag decides how InsertinBook treats each value.
                        FieldValues.Add(New CLS_FieldValues("ClientId", .ClientId, FieldType.Numero))
                        FieldValues.Add(New CLS_FieldValues("District", .District, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues("Email", .Email, FieldType.Texto))
                        ' Extension is an Integer on the object but is sent tagged as text,
                        ' matching how the DataRow mapper reads it back as a string.
                        FieldValues.Add(New CLS_FieldValues("Extension", .Extension, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues("Fax", .Fax, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues("FaxExtension", .FaxExtension, FieldType.Texto))
                        ' Booleans are stored as 1 or 0. This matches GetContactInfo(Row), which
                        ' treats only 1 as True.
                        FieldValues.Add(New CLS_FieldValues("IsActive", IIf(.IsActive = True, 1, 0), FieldType.Numero))
                        FieldValues.Add(New CLS_FieldValues("IsWhoDecides", IIf(.IsWhoDecides = True, 1, 0), FieldType.Numero))
                        FieldValues.Add(New CLS_FieldValues("Name", .Name, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues("Password", .Password, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues("Position", .Position, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues("PostCode", .PostCode, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues("StateId", .StateId, FieldType.Numero))
                        FieldValues.Add(New CLS_FieldValues("Street", .Street, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues("Telephone", .Telephone, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues("Telephone2", .Telephone2, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues("UserName", .UserName, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues("DirectoryCode", .DirectoryCode, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues("Empresa", .Empresa, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues("Notas", .Notas, FieldType.Texto))
                    End With
                    ' The third argument is Nothing here and in Update. The meaning of that
                    ' argument is decided by Functions.
                    Return Functions.InsertinBook(BookName, FieldValues, Nothing, ConnectionString)
                Else
                    ' A Nothing contact is rejected. The message is then prefixed
                    ' "EndUser.Insert:" by the Catch.
                    Throw New Exception("No recibí los parámetros completos para ejecutar esta función.")
                End If
            Catch ex As Exception
                Dim Text As String = String.Format("EndUser.Insert: {0}", ex.Message)
                Console.WriteLine(Text)
                Throw (New Exception(Text))
            End Try
        End Function

        ''' <summary>
        ''' Writes every mapped field of the contact back to the row identified by its Id through
        ''' Functions.UpdateinBook, and returns that call's Integer. There is no Nothing check, so a
        ''' Nothing contact fails inside the With block and is rethrown with the "EndUser.Update:"
        ''' prefix.
        ''' </summary>
        Public Function Update(Contact As CLS_EmployeeUserInfo) As Integer
            Try
                Dim FieldVALUES As List(Of CLS_FieldValues) = New List(Of CLS_FieldValues)
                With Contact
                    ' Unlike Insert, the field list starts with num_doc set to the contact's Id.
                    ' The same Id is also passed to UpdateinBook separately as the record key.
                    FieldVALUES.Add(New CLS_FieldValues("num_doc", .Id, FieldType.Numero))
                    FieldVALUES.Add(New CLS_FieldValues("City", .City, FieldType.Texto))
                    FieldVALUES.Add(New CLS_FieldValues("ClientId", .ClientId, FieldType.Numero))
                    FieldVALUES.Add(New CLS_FieldValues("District", .District, FieldType.Texto))
                    FieldVALUES.Add(New CLS_FieldValues("Email", .Email, FieldType.Texto))
                    FieldVALUES.Add(New CLS_FieldValues("Extension", .Extension, FieldType.Texto))
                    FieldVALUES.Add(New CLS_FieldValues("Fax", .Fax, FieldType.Texto))
                    FieldVALUES.Add(New CLS_FieldValues("FaxExtension", .FaxExtension, FieldType.Texto))
                    FieldVALUES.Add(New CLS_FieldValues("IsActive", IIf(.IsActive = True, 1, 0), FieldType.Numero))
                    FieldVALUES.Add(New CLS_FieldValues("IsWhoDecides", IIf(.IsWhoDecides = True, 1, 0), FieldType.Numero))
                    FieldVALUES.Add(New CLS_FieldValues("Name", .Name, FieldType.Texto))
                    FieldVALUES.Add(New CLS_FieldValues("Password", .Password, FieldType.Texto))
                    FieldVALUES.Add(New CLS_FieldValues("Position", .Position, FieldType.Texto))
                    FieldVALUES.Add(New CLS_FieldValues("PostCode", .PostCode, FieldType.Texto))
                    FieldVALUES.Add(New CLS_FieldValues("StateId", .StateId, FieldType.Numero))
                    FieldVALUES.Add(New CLS_FieldValues("Street", .Street, FieldType.Texto))
                    FieldVALUES.Add(New CLS_FieldValues("Telephone", .Telephone, FieldType.Texto))
                    FieldVALUES.Add(New CLS_FieldValues("Telephone2", .Telephone2, FieldType.Texto))
                    FieldVALUES.Add(New CLS_FieldValues("UserName", .UserName, FieldType.Texto))
                    FieldVALUES.Add(New CLS_FieldValues("DirectoryCode", .DirectoryCode, FieldType.Texto))
                    FieldVALUES.Add(New CLS_FieldValues("Empresa", .Empresa, FieldType.Texto))
                    FieldVALUES.Add(New CLS_FieldValues("Notas", .Notas, FieldType.Texto))
                    ' The Return sits inside the With block. Nothing after UpdateinBook runs,
                    ' apart from the Catch on failure.
                    Return Functions.UpdateinBook(BookName, FieldVALUES, Nothing, .Id, ConnectionString)
                End With
            Catch ex As Exception
                ' Same wrapping as the other methods, built with concatenation instead of
                ' String.Format.
                Dim Text As String = "EndUser.Update: " & ex.Message
                Console.WriteLine(Text)
                Throw (New Exception(Text))
            End Try
        End Function

        ''' <summary>
        ''' Query-by-example: every property of User that differs from a fresh CLS_EmployeeUserInfo
        ''' becomes an equality condition joined with "and", and num_doc &gt; 0 is always appended.
        ''' Each matching row with a non-null num_doc is mapped. The result is Nothing, not an empty
        ''' list, when nothing matches.
        ''' </summary>
        Public Function FindBy(User As CLS_EmployeeUserInfo) As List(Of CLS_EmployeeUserInfo)
            ' Stays Nothing unless at least one row is found.
            Dim UsersList As List(Of CLS_EmployeeUserInfo) = Nothing
            Try
                ' A Nothing example object raises the exception at the end of this If, which is
                ' rewrapped with the "EndUser.FindBy:" prefix.
                If User IsNot Nothing Then
                    Dim maestra As CLS_MAESTRA = New CLS_MAESTRA() With {
                        .ConnectionString = ConnectionString
                    }

                    ' An empty or Nothing table name stops the search with an exception instead of
                    ' running a query.
                    Dim TableName As String = maestra.GetHeaderTableName(BookName)
                    If Not String.IsNullOrEmpty(TableName) Then
                        Dim Condition As StringBuilder = New StringBuilder
                        ' A fresh object serves as the baseline of "unset" values. Any property
                        ' still equal to its default adds no condition, so an example can only
                        ' filter on values that differ from the defaults.
                        Dim DefaultUser As CLS_EmployeeUserInfo = New CLS_EmployeeUserInfo

                        With User
                            ' Text properties are compared after ToString.Trim, so a value made
                            ' only of spaces counts as unset when the default is empty. The
                            ' literal itself is built through sqlEscape.
                            If .City.ToString.Trim <> DefaultUser.City.ToString.Trim Then
                                If Not Condition.ToString.Trim = "" Then Condition.Append(" and ")
                                Condition.AppendFormat("{0} = '{1}'", "City", sqlEscape(.City))
                            End If

                            ' Each block first adds " and " when earlier conditions exist, so no
                            ' separator is placed before the first one. Example: an example with
                            ' ClientId 7 and Name "Ana" (and a default ClientId other than 7)
                            ' yields "ClientId = 7 and Name = 'Ana' and num_doc > 0". Numeric
                            ' values are written unquoted here.
                            If Not .ClientId = DefaultUser.ClientId Then
                                If Not Condition.ToString.Trim = "" Then Condition.Append(" and ")
                                Condition.AppendFormat("{0} = {1}", "ClientId", .ClientId)
                            End If

                            If .District.ToString.Trim <> DefaultUser.District.ToString.Trim Then
                                If Not Condition.ToString.Trim = "" Then Condition.Append(" and ")
                                Condition.AppendFormat("{0} = '{1}'", "District", sqlEscape(.District))
                            End If

                            If .Email.ToString.Trim <> DefaultUser.Email.ToString.Trim Then
                                If Not Condition.ToString.Trim = "" Then Condition.Append(" and ")
                                Condition.AppendFormat("{0} = '{1}'", "Email", sqlEscape(.Email))
                            End If

                            ' Extension is compared through its string form and written as a
                            ' quoted literal, matching its text storage.
                            If .Extension.ToString.Trim <> DefaultUser.Extension.ToString.Trim Then
                                If Not Condition.ToString.Trim = "" Then Condition.Append(" and ")
                                Condition.AppendFormat("{0} = '{1}'", "Extension", sqlEscape(.Extension))
                            End If

                            If .Fax.ToString.Trim <> DefaultUser.Fax.ToString.Trim Then
                                If Not Condition.ToString.Trim = "" Then Condition.Append(" and ")
                                Condition.AppendFormat("{0} = '{1}'", "Fax", sqlEscape(.Fax))
                            End If

                            ' The Id property maps to the num_doc column, so setting Id narrows
                            ' the search to that one record.
                            If Not .Id = DefaultUser.Id Then
                                If Not Condition.ToString.Trim = "" Then Condition.Append(" and ")
                                Condition.AppendFormat("{0} = {1}", "num_doc", .Id)
                            End If

                            If .Name.ToString.Trim <> DefaultUser.Name.ToString.Trim Then
                                If Not Condition.ToString.Trim = "" Then Condition.Append(" and ")
                                Condition.AppendFormat("{0} = '{1}'", "Name", sqlEscape(.Name))
                            End If

                            If .Password.ToString.Trim <> DefaultUser.Password.ToString.Trim Then
                                If Not Condition.ToString.Trim = "" Then Condition.Append(" and ")
                                Condition.AppendFormat("{0} = '{1}'", "Password", sqlEscape(.Password))
                            End If

                            If .Position.ToString.Trim <> DefaultUser.Position.ToString.Trim Then
                                If Not Condition.ToString.Trim = "" Then Condition.Append(" and ")
                                Condition.AppendFormat("{0} = '{1}'", "Position", sqlEscape(.Position))
                            End If

                            If .PostCode.ToString.Trim <> DefaultUser.PostCode.ToString.Trim Then
                                If Not Condition.ToString.Trim = "" Then Condition.Append(" and ")
                                Condition.AppendFormat("{0} = '{1}'", "PostCode", sqlEscape(.PostCode))
                            End If

                            If Not .StateId = DefaultUser.StateId Then
                                If Not Condition.ToString.Trim = "" Then Condition.Append(" and ")
                                Condition.AppendFormat("{0} = '{1}'", "StateId", .StateId)
                            End If

                            If .Street.ToString.Trim <> DefaultUser.Street.ToString.Trim.Trim Then
                                If Not Condition.ToString.Trim = "" Then Condition.Append(" and ")
                                Condition.AppendFormat("{0} = '{1}'", "Street", sqlEscape(.Street))
                            End If

                            If .Telephone.ToString.Trim <> DefaultUser.Telephone.ToString.Trim.Trim Then
                                If Not Condition.ToString.Trim = "" Then Condition.Append(" and ")
                                Condition.AppendFormat("{0} = '{1}'", "Telephone", sqlEscape(.Telephone))
                            End If

                            If .Telephone2.ToString.Trim <> DefaultUser.Telephone2.ToString.Trim.Trim Then
                                If Not Condition.ToString.Trim = "" Then Condition.Append(" and ")
                                Condition.AppendFormat("{0} = '{1}'", "Telephone2", sqlEscape(.Telephone2))
                            End If

                            ' UserName is compared case-insensitively after trimming, so changing
                            ' only its case from the default adds no condition. Calling Trim on a
                            ' Nothing UserName throws, and that is rewrapped below.
                            If .UserName.Trim.ToLower <> DefaultUser.UserName.Trim.ToLower Then
                                If Not Condition.ToString.Trim = "" Then Condition.Append(" and ")
                                Condition.AppendFormat("{0} = '{1}'", "UserName", sqlEscape(.UserName))
                            End If

                            ' String.Compare with ignoreCase True accepts Nothing on either side,
                            ' so these last three fields need no Nothing guard. They are not
                            ' trimmed before comparison.
                            If String.Compare(.DirectoryCode, DefaultUser.DirectoryCode, True) <> 0 Then
                                If Not Condition.ToString.Trim = "" Then Condition.Append(" and ")
                                Condition.AppendFormat("{0} = '{1}'", "DirectoryCode", sqlEscape(.DirectoryCode))
                            End If

                            If String.Compare(.Empresa, DefaultUser.Empresa, True) <> 0 Then
                                If Not Condition.ToString.Trim = "" Then Condition.Append(" and ")
                                Condition.AppendFormat("{0} = '{1}'", "Empresa", sqlEscape(.Empresa))
                            End If

                            If String.Compare(.Notas, DefaultUser.Notas, True) <> 0 Then
                                If Not Condition.ToString.Trim = "" Then Condition.Append(" and ")
                                Condition.AppendFormat("{0} = '{1}'", "Notas", sqlEscape(.Notas))
                            End If
                        End With

                        ' num_doc > 0 is always the last condition, so the WHERE clause is never
                        ' empty. With no differing properties it is the only one.
                        If Not Condition.ToString.Trim = "" Then Condition.Append(" and ")
                        Condition.Append("num_doc > 0")

                        ' The trailing semicolon is part of the text sent to ExecuteDatatable.
                        Dim Sql As String = String.Format("select * from {0} where {1};",
                                                          TableName, Condition.ToString)
                        Dim DT As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(Sql, ConnectionString)

                        ' A null table or zero rows leaves UsersList as Nothing. Callers such as
                        ' GetContactsList pass that Nothing on.
                        If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
                            Dim NewList As New List(Of CLS_EmployeeUserInfo)
                            For Each Row As DataRow In DT.Rows
                                ' Rows with a DBNull num_doc are skipped.
                                If Not IsDBNull(Row("num_doc")) Then
                                    NewList.Add(GetContactInfo(Row))
                                End If
                            Next

                            ' The list is only assigned once it is fully built, so a mapping
                            ' failure in the loop leaves nothing partial behind before the
                            ' exception is rethrown.
                            UsersList = NewList
                        End If
                    Else
                        Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
                    End If
                Else
                    Throw New Exception("No recibí una referencia de la clase EndUser.")
                End If
            Catch ex As Exception
                Dim Text As String = String.Format("EndUser.FindBy: {0}", ex.Message)
                Console.WriteLine(Text)
                Throw (New Exception(Text))
            End Try

            Return UsersList
        End Function

        ''' <summary>
        ''' Returns a lookup table of contacts with num_doc above zero, aliased as Id, UserName and
        ''' Name. A missing header table name raises an exception instead of returning Nothing.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable
            Dim ResultTable As DataTable = Nothing
            Try
                Dim maestra As CLS_MAESTRA = New CLS_MAESTRA() With {
                    .ConnectionString = ConnectionString
                }

                Dim TableName As String = maestra.GetHeaderTableName(BookName)
                If Not String.IsNullOrEmpty(TableName) Then
                    ' The column names are inserted as literals, so the result columns are always
                    ' Id, UserName and Name regardless of the header table used.
                    Dim Sql As String = String.Format("select num_doc as Id, {0} as UserName, {1} as Name from {2} where num_doc > 0;",
                                                      "UserName", "Name", TableName)
                    ' The table from SqlHelper is returned as is, which can be an empty table when
                    ' no contacts exist.
                    ResultTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(Sql, ConnectionString)

                Else
                    Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
                End If
            Catch ex As Exception
                Dim Text As String = String.Format("EndUser.GetSimpleHelpTable: {0}", ex.Message)
                Console.WriteLine(Text)
                Throw (New Exception(Text))
            End Try

            Return ResultTable
        End Function

        ''' <summary>
        ''' Returns Id and Nombre for every row of the BookId's header table whose DirectoryCode
        ''' equals the given text and whose num_doc is above zero.
        ''' </summary>
        Public Function GetSimpleHelpTable(DirectoryCode As String, BookId As Integer) As DataTable
            Dim ResultTable As DataTable = Nothing
            Try
                Dim maestra As CLS_MAESTRA = New CLS_MAESTRA() With {
                    .ConnectionString = ConnectionString
                }

                Dim TableName As String = maestra.GetHeaderTableName(BookId)
                If Not String.IsNullOrEmpty(TableName) Then
                    ' Single quotes in DirectoryCode are doubled, the same way as in the user name
                    ' lookups. Example: "A'1" becomes 'A''1'.
                    Dim Sql As String = String.Format("SELECT num_doc as Id, Name as Nombre FROM {0} WHERE DirectoryCode = '{1}' and num_doc >0;",
                                                      TableName, Replace(DirectoryCode, "'", "''"))
                    ResultTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(Sql, ConnectionString)
                Else
                    ' The table was resolved by BookId, yet the message cites the BookName
                    ' constant.
                    Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
                End If
            Catch ex As Exception
                Dim Text As String = String.Format("EndUser.GetSimpleHelpTable: {0}", ex.Message)
                Console.WriteLine(Text)
                Throw (New Exception(Text))
            End Try

            Return ResultTable
        End Function

        ''' <summary>
        ''' Builds a report table of contacts with their client's trade name, state and country
        ''' names, filtered by optional partial matches on user name, name and company, and sorted
        ''' by name. Empty filters are skipped.
        ''' </summary>
        Public Function GetReport(User As String, Name As String, Company As String) As DataTable
            Dim DT As DataTable = Nothing
            Try
                Dim maestra As CLS_MAESTRA = New CLS_MAESTRA() With {
                    .ConnectionString = ConnectionString
                }

                Dim TableName As String = maestra.GetHeaderTableName(BookName)
                ' Three more header tables are resolved for the joins. Only the contacts' own
                ' table is checked for Nothing or blank below.
                Dim ClientTableName As String = maestra.GetHeaderTableName("eClient")
                Dim StateTable As String = maestra.GetHeaderTableName("eEstate")
                Dim CountryTable As String = maestra.GetHeaderTableName("eCountry")

                Dim Condition As StringBuilder = New StringBuilder
                ' Each filter is a substring LIKE with quotes doubled and a leading "and", because
                ' it is appended after "A.num_doc > 0". A Nothing argument equals "" under Visual
                ' Basic string comparison, so it is skipped too. Example: User "ana" and Company
                ' "O'Neil" give "and A.UserName like '%ana%' and B.NombreComercial like
                ' '%O''Neil%' ".
                If Not User = "" Then Condition.AppendFormat("and A.{0} like '%{1}%' ", "UserName", Replace(User, "'", "''"))
                If Not Name = "" Then Condition.AppendFormat("and A.{0} like '%{1}%' ", "Name", Replace(Name, "'", "''"))
                If Not Company = "" Then Condition.AppendFormat("and B.{0} like '%{1}%' ", "NombreComercial", Replace(Company, "'", "''"))
                ' Report SQL is only built when the contacts table name is present and not blank.
                ' Otherwise the exception below is thrown.
                If Not TableName Is Nothing AndAlso Not TableName.Trim = "" Then
                    ' The state and country name columns come from State.NameField and
                    ' Country.NameField. IsActive is returned as a bit column named Activo. The
                    ' other aliases are the Spanish report column headers.
                    Dim sql As String = String.Format("select A.num_doc as Id, A.{0} as Usuario, A.{1} as Nombre, A.Position as Puesto, B.{2} as Empresa, A.Street as Calle, A.District as Colonia, A.PostCode as CodigoPostal, A.City as Ciudad, C." & State.NameField & " as Estado, D." & Country.NameField & " as Pais,  A.Email as Correo, A.Telephone as Telefono, A.Telephone2 as Telefono2, A.Fax as Fax, convert(bit, A.IsActive) as Activo ", "UserName", "Name", "NombreComercial")
                    ' LEFT OUTER JOINs keep contacts without a matching client, state or country,
                    ' with NULL in the joined columns. The country is reached through the state
                    ' row via State.CountryIdField, so a contact with no state also gets no
                    ' country.
                    sql += String.Format("from {0} as A LEFT OUTER JOIN {1} as B on B.num_doc = A.{2} LEFT OUTER JOIN " & StateTable & " as C on C.num_doc = A.StateId LEFT OUTER JOIN " & CountryTable & " as D on D.num_doc = C." & State.CountryIdField & " ", TableName, ClientTableName, "ClientId")
                    ' The StringBuilder is formatted into the WHERE clause through its ToString.
                    ' An empty builder leaves only "A.num_doc > 0".
                    sql += String.Format("where A.num_doc > 0 {0} Order By A.{1}", Condition, "Name")
                    DT = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(sql, ConnectionString)
                Else
                    Console.WriteLine("EndUser.GetReport: No encontré la tabla de encabezado")
                    Throw New Exception("EndUser.GetReport: No encontré la tabla de encabezado")
                End If
            Catch ex As Exception
                ' The caught exception is logged and then rethrown itself, not wrapped, unlike the
                ' other methods in this class.
                Console.WriteLine(String.Format("EndUser.FindBy: {0}", ex.Message))
                Throw ex
            End Try

            Return DT
        End Function
    End Class

End Namespace
