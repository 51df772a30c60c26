' Reads and writes end-user contact records kept in a book's header table, converting each row to
' a CLS_EmployeeUserInfo and back again. Each lookup asks CLS_MAESTRA for the physical header
' table name and builds a SQL string. It runs that string through
' DataAccess.SqlHelper.ExecuteDatatable with this instance's ConnectionString and passes the first
' row, or every row, to the DataRow overload of GetContactInfo. Insert and Update work in the
' other direction: they flatten an object into a list of CLS_FieldValues and hand it to
' Functions.InsertinBook or Functions.UpdateinBook. ConnectionString is the only state the members
' share. Most methods write a failure to the console and rethrow it wrapped in a new Exception
' whose message starts with a method label.
Imports System.String
Imports System.Text
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook


Namespace eBOOK.DataLayer.DefaultBooks
    ''' <summary>
    ''' The only instance state is ConnectionString, so one instance can serve any number of calls.
    ''' Each method creates its own CLS_MAESTRA with that same connection string to resolve table
    ''' names.
    ''' </summary>
    Public Class CLS_EndUserDAL
        ''' <summary>
        ''' This name selects the header table through GetHeaderTableName in every lookup except the
        ''' two that take a BookId. It is also the book passed to InsertinBook and UpdateinBook.
        ''' </summary>
        Public Const BookName As String = "eEndUser"
        Public Property ConnectionString As String

        Sub New()
            ' AndAlso reads SystemConnectionString only when CONFIG exists. If the configuration
            ' is missing or its string is empty, the property is left as it is (Nothing on a new
            ' instance) until a caller assigns it.
            If [GLOBAL].CONFIG IsNot Nothing AndAlso _
                Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
            End If
        End Sub

        ''' <summary>
        ''' Builds one object from one header-table row, and every other lookup in the class ends
        ''' here. Text columns go through ToString.Trim, so a DBNull text column becomes an empty
        ''' string. Numeric and flag columns are guarded by IsDBNull and keep the object's default
        ''' values when null. A missing column makes the DataRow indexer throw, and the Catch below
        ''' rewraps that error.
        ''' </summary>
        Function GetContactInfo(Row As DataRow) As CLS_EmployeeUserInfo
            Try
                ' A Nothing row throws instead of returning Nothing. The Catch turns that into the
                ' labelled message, so callers of this overload never receive a null result.
                If Row IsNot Nothing Then
                    Dim Contact As New CLS_EmployeeUserInfo
                    With Contact
                        .City = Row("City").ToString.Trim
                        If Not IsDBNull(Row("ClientId")) Then
                            .ClientId = CInt(Row("ClientId"))
                        End If
                        .District = Row("District").ToString.Trim
                        .Email = Row("Email").ToString.Trim
                        If Not IsDBNull(Row("Extension")) Then
                            ' IIf evaluates both branches, and the late-bound comparison turns an
                            ' empty string into 0. For example, "" gives 0 and "12" gives 12. Text
                            ' that CInt cannot convert, such as "12a", throws and is rewrapped by
                            ' the Catch.
                            .Extension = CInt(IIf(Row("Extension") = "", 0, Row("Extension")))
                        End If
                        .Fax = Row("Fax").ToString.Trim
                        .FaxExtension = Row("FaxExtension").ToString.Trim
                        If Not IsDBNull(Row("num_doc")) Then
                            .Id = CInt(Row("num_doc"))
                        End If
                        ' Only a value that compares equal to 1 sets the flag. A value of 0, any
                        ' other value, or DBNull leaves IsActive at its default; IsWhoDecides
                        ' below follows the same rule.
                        If Not IsDBNull(Row("IsActive")) AndAlso Row("IsActive") = 1 Then
                            .IsActive = True
                        End If
                        If Not IsDBNull(Row("IsWhoDecides")) AndAlso Row("IsWhoDecides") = 1 Then
                            .IsWhoDecides = True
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
                        If Not IsDBNull(Row("AdminUser")) Then
                            .AdminUser = CInt(Row("AdminUser"))
                        End If
                        If Not IsDBNull(Row("ClaveCliente")) Then
                            ' ClaveCliente is read as text with CStr, while ClientId above is read
                            ' as an integer. The two columns are separate.
                            .ClaveCliente = CStr(Row("ClaveCliente"))
                        End If
                        If Not IsDBNull(Row("EnvioAutomatico")) Then
                            ' CBool accepts numbers (nonzero means True) and the strings
                            ' "True"/"False"; any other text throws here.
                            .EnvioAutomatico = CBool(Row("EnvioAutomatico"))
                        End If
                    End With
                    Return Contact
                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                ' The message carries a fixed label rather than the overload's own name, so the
                ' message text alone does not show which GetContactInfo overload failed.
                Dim Msg As String = String.Format("EndUser.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(Msg)
                ' The new Exception carries only the message text. The original exception is not
                ' attached as InnerException, so callers cannot inspect its type.
                Throw New Exception(Msg)
            End Try
        End Function


        ''' <summary>
        ''' Looks up one user by num_doc, the record number. The integer is formatted straight into
        ''' the statement: Id 42 gives "select * from &lt;table&gt; where num_doc = 42". Unlike the
        ''' UserName overloads, there is no num_doc &gt; 0 condition. Only the first row is mapped,
        ''' and Nothing is returned when no row matches.
        ''' </summary>
        Function GetContactInfo(Id As Integer) As CLS_EmployeeUserInfo
            Try
                Dim c As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                ' The table name is resolved again on every call rather than cached, so it always
                ' follows what CLS_MAESTRA currently reports for BookName.
                Dim HeaderTable As String = c.GetHeaderTableName(BookName)
                Dim Sql = String.Format("select * from {0} where {1} = {2}", HeaderTable, "num_doc", Id)
                Dim dt As DataTable = DataAccess.SqlHelper.ExecuteDatatable(Sql, ConnectionString)
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    Return GetContactInfo(dt.Rows(0))
                End If
            Catch ex As Exception
                Dim Msg As String = String.Format("EndUer.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
            ' Reached when the query returns Nothing or zero rows. Failures never get here,
            ' because they are rethrown by the Catch.
            Return Nothing
        End Function

        ' Get the Contact information related to the Company of the current Book
        Function GetContactInfo(ContactId As Integer, BookId As Integer) As CLS_EmployeeUserInfo
            ' The table comes from BookId instead of BookName, so this reads contacts from another
            ' book's header table. That table needs every column the DataRow overload reads, or
            ' mapping throws.
            Try
                Dim c As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                Dim HeaderTable As String = c.GetHeaderTableName(BookId)
                Dim Sql As String = String.Format("select * from {0} where {1} = {2}", HeaderTable, "num_doc", ContactId)
                Dim dt As DataTable = DataAccess.SqlHelper.ExecuteDatatable(Sql, ConnectionString)
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    Return GetContactInfo(dt.Rows(0))
                End If
            Catch ex As Exception
                Dim Msg As String = String.Format("EndUer.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' Login-style lookup: both UserName and Password must equal the stored values after
        ''' sqlEscape. The num_doc &gt; 0 condition skips rows with a zero or negative record
        ''' number. If several rows match, only the first one returned is mapped.
        ''' </summary>
        Function GetContactInfo(UserName As String, Password As String) As CLS_EmployeeUserInfo
            Try
                Dim c As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                Dim HeaderTable As String = c.GetHeaderTableName(BookName)
                ' For example, UserName "ana" and Password "x" produce "select * from <table>
                ' where UserName = 'ana' and Password = 'x' and num_doc > 0".
                Dim Sql = String.Format("select * from {0} where {1} = '{2}' and {3} = '{4}' and num_doc > 0", _
                                        HeaderTable, _
                                        "UserName", ModFunciones.sqlEscape(UserName), _
                                        "Password", ModFunciones.sqlEscape(Password))
                Dim dt As DataTable = DataAccess.SqlHelper.ExecuteDatatable(Sql, ConnectionString)
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    Return GetContactInfo(dt.Rows(0))
                End If
            Catch ex As Exception
                Dim Msg As String = String.Format("EndUer.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' Same as the overload above but matches UserName alone, still excluding rows whose
        ''' num_doc is not positive.
        ''' </summary>
        Function GetContactInfo(UserName As String) As CLS_EmployeeUserInfo
            Try
                Dim c As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                Dim HeaderTable As String = c.GetHeaderTableName(BookName)
                Dim Sql = String.Format("select * from {0} where {1} = '{2}' and num_doc > 0", HeaderTable, "UserName", ModFunciones.sqlEscape(UserName))
                Dim dt As DataTable = DataAccess.SqlHelper.ExecuteDatatable(Sql, ConnectionString)
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    Return GetContactInfo(dt.Rows(0))
                End If
            Catch ex As Exception
                Dim Msg As String = String.Format("EndUer.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
            Return Nothing
        End Function


        ''' <summary>
        ''' A freshly constructed object equals FindBy's own baseline in every field, so no field
        ''' condition is added. The query becomes "num_doc &gt; 0", which returns all users, or
        ''' Nothing when there are none.
        ''' </summary>
        Function GetContactsList() As List(Of CLS_EmployeeUserInfo)
            Return FindBy(New CLS_EmployeeUserInfo)
        End Function


        ''' <summary>
        ''' The integer parameter is matched against the ClientId column, not the ClaveCliente
        ''' column, and without a num_doc &gt; 0 condition. Only the first matching row is returned.
        ''' </summary>
        Function GetContactInfoByClaveCliente(ClaveCliente As Integer) As CLS_EmployeeUserInfo
            ' Sql is declared outside the Try so that the Catch can append the failed statement to
            ' its message.
            Dim Sql As String = ""
            Try
                Dim c As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                Dim HeaderTable As String = c.GetHeaderTableName(BookName)
                Sql = String.Format("select * from {0} where {1} = {2}",
                                        HeaderTable,
                                        "ClientId", ClaveCliente)
                Dim dt As DataTable = DataAccess.SqlHelper.ExecuteDatatable(Sql, ConnectionString)
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    Return GetContactInfo(dt.Rows(0))
                End If
            Catch ex As Exception
                Dim Msg As String = String.Format("EndUer.GetEntityObject: {0}-{1}", ex.Message, Sql)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' Flattens the object into one CLS_FieldValues per column, each tagged with a
        ''' ModEnums.FieldType. The result of InsertinBook is returned as is. No num_doc entry is
        ''' included here, unlike Update. A Nothing contact throws and is rewrapped with the Insert
        ''' label.
        ''' </summary>
        Function Insert(Contact As CLS_EmployeeUserInfo) As Integer
            Try
                If Contact IsNot Nothing Then
                    'Pasamos el objeto del Perfil a los campos uno a uno
                    Dim Values As New List(Of CLS_FieldValues)
                    With Contact
                        Values.Add(New CLS_FieldValues("City", .City, ModEnums.FieldType.Texto))
                        ' Numeric properties are sent as strings through CStr; the FieldType tag,
                        ' not the .NET type, marks the value as a number.
                        Values.Add(New CLS_FieldValues("ClientId", CStr(.ClientId), ModEnums.FieldType.Numero))
                        Values.Add(New CLS_FieldValues("District", .District, ModEnums.FieldType.Texto))
                        Values.Add(New CLS_FieldValues("Email", .Email, ModEnums.FieldType.Texto))
                        ' Extension is an integer on the object but is tagged Texto, so 0 is sent
                        ' as the text "0". GetContactInfo reads an empty column back as 0.
                        Values.Add(New CLS_FieldValues("Extension", CStr(.Extension), ModEnums.FieldType.Texto))
                        Values.Add(New CLS_FieldValues("Fax", .Fax, ModEnums.FieldType.Texto))
                        Values.Add(New CLS_FieldValues("FaxExtension", .FaxExtension, ModEnums.FieldType.Texto))
                        ' Flags are sent as 1 or 0 under Numero, which matches GetContactInfo's
                        ' rule that only 1 reads back as True.
                        Values.Add(New CLS_FieldValues("IsActive", CStr(IIf(.IsActive, 1, 0)), ModEnums.FieldType.Numero))
                        Values.Add(New CLS_FieldValues("IsWhoDecides", CStr(IIf(.IsWhoDecides, 1, 0)), ModEnums.FieldType.Numero))
                        Values.Add(New CLS_FieldValues("Name", .Name, ModEnums.FieldType.Texto))
                        Values.Add(New CLS_FieldValues("Password", .Password, ModEnums.FieldType.Texto))
                        Values.Add(New CLS_FieldValues("Position", .Position, ModEnums.FieldType.Texto))
                        Values.Add(New CLS_FieldValues("PostCode", .PostCode, ModEnums.FieldType.Texto))
                        Values.Add(New CLS_FieldValues("StateId", CStr(.StateId), ModEnums.FieldType.Numero))
                        Values.Add(New CLS_FieldValues("Street", .Street, ModEnums.FieldType.Texto))
                        Values.Add(New CLS_FieldValues("Telephone", .Telephone, ModEnums.FieldType.Texto))
                        Values.Add(New CLS_FieldValues("Telephone2", .Telephone2, ModEnums.FieldType.Texto))
                        Values.Add(New CLS_FieldValues("UserName", .UserName, ModEnums.FieldType.Texto))
                        Values.Add(New CLS_FieldValues("DirectoryCode", .DirectoryCode, ModEnums.FieldType.Texto))
                        Values.Add(New CLS_FieldValues("Empresa", .Empresa, ModEnums.FieldType.Texto))
                        Values.Add(New CLS_FieldValues("Notas", .Notas, ModEnums.FieldType.Texto))
                        Values.Add(New CLS_FieldValues("AdminUser", CStr(.AdminUser), ModEnums.FieldType.Numero))
                        ' ClaveCliente is the only column tagged Clave; every other text column
                        ' uses Texto.
                        Values.Add(New CLS_FieldValues("ClaveCliente", .ClaveCliente, ModEnums.FieldType.Clave))
                        ' Unlike the 1/0 flags above, EnvioAutomatico is sent as CStr of a Boolean
                        ' ("True" or "False") and tagged SiNo.
                        Values.Add(New CLS_FieldValues("EnvioAutomatico", CStr(.EnvioAutomatico), ModEnums.FieldType.SiNo))
                    End With
                    Return Functions.InsertinBook(BookName, Values, Nothing, ConnectionString)
                Else
                    Throw New Exception("No recibí los parámetros completos para ejecutar esta función.")
                End If
            Catch ex As Exception
                Dim Msg As String = String.Format("EndUser.Insert: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

        ''' <summary>
        ''' Builds the same column list as Insert with num_doc added first, then updates the record
        ''' whose number is Contact.Id, widened to Long. There is no Nothing check. A Nothing
        ''' contact fails with a NullReferenceException at the first member read, and the Catch
        ''' rewraps it.
        ''' </summary>
        Function Update(Contact As CLS_EmployeeUserInfo) As Integer
            Try
                'Pasamos el objeto del Contacto a los campos uno a uno
                Dim Values As New List(Of CLS_FieldValues)
                With Contact
                    ' The record number is both part of the value list and passed separately as
                    ' the key argument to UpdateinBook.
                    Values.Add(New CLS_FieldValues("num_doc", CStr(.Id), ModEnums.FieldType.Numero))
                    Values.Add(New CLS_FieldValues("City", .City, ModEnums.FieldType.Texto))
                    Values.Add(New CLS_FieldValues("ClientId", CStr(.ClientId), ModEnums.FieldType.Numero))
                    Values.Add(New CLS_FieldValues("District", .District, ModEnums.FieldType.Texto))
                    Values.Add(New CLS_FieldValues("Email", .Email, ModEnums.FieldType.Texto))
                    Values.Add(New CLS_FieldValues("Extension", CStr(.Extension), ModEnums.FieldType.Texto))
                    Values.Add(New CLS_FieldValues("Fax", .Fax, ModEnums.FieldType.Texto))
                    Values.Add(New CLS_FieldValues("FaxExtension", .FaxExtension, ModEnums.FieldType.Texto))
                    Values.Add(New CLS_FieldValues("IsActive", CStr(IIf(.IsActive, 1, 0)), ModEnums.FieldType.Numero))
                    Values.Add(New CLS_FieldValues("IsWhoDecides", CStr(IIf(.IsWhoDecides, 1, 0)), ModEnums.FieldType.Numero))
                    Values.Add(New CLS_FieldValues("Name", .Name, ModEnums.FieldType.Texto))
                    Values.Add(New CLS_FieldValues("Password", .Password, ModEnums.FieldType.Texto))
                    Values.Add(New CLS_FieldValues("Position", .Position, ModEnums.FieldType.Texto))
                    Values.Add(New CLS_FieldValues("PostCode", .PostCode, ModEnums.FieldType.Texto))
                    Values.Add(New CLS_FieldValues("StateId", CStr(.StateId), ModEnums.FieldType.Numero))
                    Values.Add(New CLS_FieldValues("Street", .Street, ModEnums.FieldType.Texto))
                    Values.Add(New CLS_FieldValues("Telephone", .Telephone, ModEnums.FieldType.Texto))
                    Values.Add(New CLS_FieldValues("Telephone2", .Telephone2, ModEnums.FieldType.Texto))
                    Values.Add(New CLS_FieldValues("UserName", .UserName, ModEnums.FieldType.Texto))
                    Values.Add(New CLS_FieldValues("DirectoryCode", .DirectoryCode, ModEnums.FieldType.Texto))
                    Values.Add(New CLS_FieldValues("Empresa", .Empresa, ModEnums.FieldType.Texto))
                    Values.Add(New CLS_FieldValues("Notas", .Notas, ModEnums.FieldType.Texto))
                    Values.Add(New CLS_FieldValues("AdminUser", CStr(.AdminUser), ModEnums.FieldType.Numero))
                    Values.Add(New CLS_FieldValues("ClaveCliente", .ClaveCliente, ModEnums.FieldType.Clave))
                    Values.Add(New CLS_FieldValues("EnvioAutomatico", CStr(.EnvioAutomatico), ModEnums.FieldType.SiNo))
                    Return Functions.UpdateinBook(BookName, Values, Nothing, CLng(.Id), ConnectionString)
                End With
            Catch ex As Exception
                Dim Msg As String = "EndUser.Update: " & ex.Message
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

        ''' <summary>
        ''' Query by example: each field of User is compared with a new, default
        ''' CLS_EmployeeUserInfo. An equality condition is added only for fields that differ, and
        ''' the conditions are joined with "and". A field set to its default value therefore cannot
        ''' be searched for. For example, Active = False or ClientId = 0 adds nothing. Changing the
        ''' defaults of CLS_EmployeeUserInfo changes which fields count as set.
        ''' </summary>
        Function FindBy(User As CLS_EmployeeUserInfo) As List(Of CLS_EmployeeUserInfo)
            Try
                If User IsNot Nothing Then
                    Dim c As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                    Dim HeaderTable As String = c.GetHeaderTableName(BookName)
                    ' An empty table name throws the not-found message, which the Catch wraps with
                    ' the FindBy label.
                    If Not IsNullOrEmpty(HeaderTable) Then
                        Dim filter As New StringBuilder()
                        Dim EmptyContact As New CLS_EmployeeUserInfo
                        Dim Sql As String
                        Dim dt As DataTable
                        With User
                            ' Text fields are compared after trimming, so a value made only of
                            ' spaces counts as unset. When a field is set, the condition uses the
                            ' untrimmed value.
                            If .City.ToString.Trim <> EmptyContact.City.ToString.Trim Then  ' Comparamos el contenido de las cadenas de texto eliminando espacios al inicio y al final.
                                ' This separator pattern repeats for every field. " and " is added
                                ' only when the filter already has text, so the first condition
                                ' has no leading "and".
                                If filter.ToString.Trim <> "" Then
                                    filter.Append(" and ")
                                End If
                                filter.AppendFormat("{0} = '{1}'", "City", ModFunciones.sqlEscape(.City))
                            End If
                            If .ClientId <> EmptyContact.ClientId Then
                                If filter.ToString.Trim <> "" Then
                                    filter.Append(" and ")
                                End If
                                filter.AppendFormat("{0} = {1}", "ClientId", .ClientId)
                            End If
                            If .District.ToString.Trim <> EmptyContact.District.ToString.Trim Then
                                If filter.ToString.Trim <> "" Then
                                    filter.Append(" and ")
                                End If
                                filter.AppendFormat("{0} = '{1}'", "District", ModFunciones.sqlEscape(.District))
                            End If
                            If .Email.ToString.Trim <> EmptyContact.Email.ToString.Trim Then
                                If filter.ToString.Trim <> "" Then
                                    filter.Append(" and ")
                                End If
                                filter.AppendFormat("{0} = '{1}'", "Email", ModFunciones.sqlEscape(.Email))
                            End If
                            ' Extension is compared in its string form and written as quoted text:
                            ' 12 becomes "Extension = '12'".
                            If .Extension.ToString.Trim <> EmptyContact.Extension.ToString.Trim Then
                                If filter.ToString.Trim <> "" Then
                                    filter.Append(" and ")
                                End If
                                filter.AppendFormat("{0} = '{1}'", "Extension", ModFunciones.sqlEscape(CStr(.Extension)))
                            End If
                            If .Fax.ToString.Trim <> EmptyContact.Fax.ToString.Trim Then
                                If filter.ToString.Trim <> "" Then
                                    filter.Append(" and ")
                                End If
                                filter.AppendFormat("{0} = '{1}'", "Fax", ModFunciones.sqlEscape(.Fax))
                            End If
                            ' The Id property maps to the num_doc column; ClientId above and
                            ' AdminUser below are written unquoted in the same way.
                            If .Id <> EmptyContact.Id Then
                                If filter.ToString.Trim <> "" Then
                                    filter.Append(" and ")
                                End If
                                filter.AppendFormat("{0} = {1}", "num_doc", .Id)
                            End If
                            If .Name.ToString.Trim <> EmptyContact.Name.ToString.Trim Then
                                If filter.ToString.Trim <> "" Then
                                    filter.Append(" and ")
                                End If
                                filter.AppendFormat("{0} = '{1}'", "Name", ModFunciones.sqlEscape(.Name))
                            End If
                            If .Password.ToString.Trim <> EmptyContact.Password.ToString.Trim Then
                                If filter.ToString.Trim <> "" Then
                                    filter.Append(" and ")
                                End If
                                filter.AppendFormat("{0} = '{1}'", "Password", ModFunciones.sqlEscape(.Password))
                            End If
                            If .Position.ToString.Trim <> EmptyContact.Position.ToString.Trim Then
                                If filter.ToString.Trim <> "" Then
                                    filter.Append(" and ")
                                End If
                                filter.AppendFormat("{0} = '{1}'", "Position", ModFunciones.sqlEscape(.Position))
                            End If
                            If .PostCode.ToString.Trim <> EmptyContact.PostCode.ToString.Trim Then
                                If filter.ToString.Trim <> "" Then
                                    filter.Append(" and ")
                                End If
                                filter.AppendFormat("{0} = '{1}'", "PostCode", ModFunciones.sqlEscape(.PostCode))
                            End If
                            If .StateId <> EmptyContact.StateId Then
                                If filter.ToString.Trim <> "" Then
                                    filter.Append(" and ")
                                End If
                                ' StateId is written quoted ("StateId = '5'"), while ClientId and
                                ' num_doc are written unquoted.
                                filter.AppendFormat("{0} = '{1}'", "StateId", .StateId)
                            End If
                            If .Street.ToString.Trim <> EmptyContact.Street.ToString.Trim.Trim Then
                                If filter.ToString.Trim <> "" Then
                                    filter.Append(" and ")
                                End If
                                filter.AppendFormat("{0} = '{1}'", "Street", ModFunciones.sqlEscape(.Street))
                            End If
                            If .Telephone.ToString.Trim <> EmptyContact.Telephone.ToString.Trim.Trim Then
                                If filter.ToString.Trim <> "" Then
                                    filter.Append(" and ")
                                End If
                                filter.AppendFormat("{0} = '{1}'", "Telephone", ModFunciones.sqlEscape(.Telephone))
                            End If
                            If .Telephone2.ToString.Trim <> EmptyContact.Telephone2.ToString.Trim.Trim Then
                                If filter.ToString.Trim <> "" Then
                                    filter.Append(" and ")
                                End If
                                filter.AppendFormat("{0} = '{1}'", "Telephone2", ModFunciones.sqlEscape(.Telephone2))
                            End If
                            ' UserName is trimmed and lowercased only for the comparison with the
                            ' default; the condition keeps the caller's original text.
                            If .UserName.Trim.ToLower <> EmptyContact.UserName.Trim.ToLower Then
                                If filter.ToString.Trim <> "" Then
                                    filter.Append(" and ")
                                End If
                                filter.AppendFormat("{0} = '{1}'", "UserName", ModFunciones.sqlEscape(.UserName))
                            End If
                            ' Compare with ignoreCase True ignores letter case but does not trim,
                            ' so leading or trailing spaces alone make these fields count as set.
                            If Compare(.DirectoryCode, EmptyContact.DirectoryCode, True) <> 0 Then
                                If filter.ToString.Trim <> "" Then
                                    filter.Append(" and ")
                                End If
                                filter.AppendFormat("{0} = '{1}'", "DirectoryCode", ModFunciones.sqlEscape(.DirectoryCode))
                            End If
                            If Compare(.Empresa, EmptyContact.Empresa, True) <> 0 Then
                                If filter.ToString.Trim <> "" Then
                                    filter.Append(" and ")
                                End If
                                filter.AppendFormat("{0} = '{1}'", "Empresa", ModFunciones.sqlEscape(.Empresa))
                            End If
                            If Compare(.Notas, EmptyContact.Notas, True) <> 0 Then
                                If filter.ToString.Trim <> "" Then
                                    filter.Append(" and ")
                                End If
                                filter.AppendFormat("{0} = '{1}'", "Notas", ModFunciones.sqlEscape(.Notas))
                            End If
                            If .AdminUser <> EmptyContact.AdminUser Then
                                If filter.ToString.Trim <> "" Then
                                    filter.Append(" and ")
                                End If
                                filter.AppendFormat("{0} = {1}", "AdminUser", .AdminUser)
                            End If
                            If Compare(.ClaveCliente, EmptyContact.ClaveCliente, True) <> 0 Then
                                If filter.ToString.Trim <> "" Then
                                    filter.Append(" and ")
                                End If
                                filter.AppendFormat("{0} = '{1}'", "ClaveCliente", ModFunciones.sqlEscape(.ClaveCliente))
                            End If
                            ' The Boolean is written unquoted as 1 or 0: "EnvioAutomatico = 1".
                            If .EnvioAutomatico <> EmptyContact.EnvioAutomatico Then
                                If filter.ToString.Trim <> "" Then
                                    filter.Append(" and ")
                                End If
                                filter.AppendFormat("{0} = {1}", "EnvioAutomatico", IIf(.EnvioAutomatico, 1, 0))
                            End If
                        End With
                        ' num_doc > 0 is always the last condition. With no field conditions, the
                        ' WHERE clause holds only that test.
                        If filter.ToString.Trim <> "" Then
                            filter.Append(" and ")
                        End If
                        filter.Append("num_doc > 0")
                        ' For example, City "Tepic" and ClientId 7 give "select * from <table>
                        ' where City = 'Tepic' and ClientId = 7 and num_doc > 0;".
                        Sql = String.Format("select * from {0} where {1};", HeaderTable, filter.ToString)
                        dt = DataAccess.SqlHelper.ExecuteDatatable(Sql, ConnectionString)
                        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                            Dim List As New List(Of CLS_EmployeeUserInfo)
                            For Each r As DataRow In dt.Rows
                                ' Rows with a null num_doc are skipped. Each remaining row goes
                                ' through the DataRow overload, so one unmappable row makes the
                                ' whole search throw.
                                If Not IsDBNull(r("num_doc")) Then
                                    List.Add(GetContactInfo(r))
                                End If
                            Next
                            Return List
                        End If
                    Else
                        Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
                    End If
                Else
                    Throw New Exception("No recibí una referencia de la clase EndUser.")
                End If
            Catch ex As Exception
                Dim Msg As String = String.Format("EndUser.FindBy: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
            ' Reached when the query returns no rows, so an empty search gives Nothing rather than
            ' an empty list.
            Return Nothing
        End Function

        ''' <summary>
        ''' Returns a lookup table of every user with num_doc &gt; 0, with columns aliased as Id,
        ''' UserName and Name, and does no mapping to objects.
        ''' </summary>
        Function GetSimpleHelpTable() As DataTable
            Try
                Dim c As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                Dim HeaderTable As String = c.GetHeaderTableName(BookName)
                If Not String.IsNullOrEmpty(HeaderTable) Then
                    Dim Sql = String.Format("select num_doc as Id, {0} as UserName, {1} as Name from {2} where num_doc > 0;", "UserName", "Name", HeaderTable)
                    Return DataAccess.SqlHelper.ExecuteDatatable(Sql, ConnectionString)
                Else
                    Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
                End If
            Catch ex As Exception
                Dim Msg As String = String.Format("EndUser.GetSimpleHelpTable: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
            Return Nothing
        End Function
        ''' <summary>
        ''' Obtiene los contactos de la empresa especificada en formato para ser pasados a un control DropDownList
        ''' </summary>
        ''' <param name="DirectoryCode">Código del Directorio Principal de la Empresa</param>
        ''' <param name="BookId">Identificador eBook que se está ejecutando</param>
        ''' <remarks>24 de junio de 2015</remarks>
        Function GetSimpleHelpTable(DirectoryCode As String, BookId As Integer) As DataTable
            ' The table comes from BookId and the rows are filtered by exact DirectoryCode, with
            ' columns aliased Id and Nombre. The not-found message still names BookName, even
            ' though the name was resolved from BookId.
            Try
                Dim c As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                Dim HeaderTable As String = c.GetHeaderTableName(BookId)
                If Not String.IsNullOrEmpty(HeaderTable) Then
                    Dim Sql = String.Format("SELECT num_doc as Id, Name as Nombre FROM {0} WHERE DirectoryCode = '{1}' and num_doc >0;", HeaderTable, ModFunciones.sqlEscape(DirectoryCode))
                    Return DataAccess.SqlHelper.ExecuteDatatable(Sql, ConnectionString)
                Else
                    Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
                End If
            Catch ex As Exception
                Dim Msg As String = String.Format("EndUser.GetSimpleHelpTable: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' Builds a listing that joins users (A) to clients (B, on ClientId), states (C, on
        ''' StateId) and countries (D, through the state's country field). All joins are LEFT OUTER,
        ''' so users with no client or state still appear, with nulls in those columns. Each
        ''' non-empty argument adds a substring LIKE filter, and rows are ordered by user name.
        ''' </summary>
        Function GetReport(User As String, Name As String, Company As String) As DataTable
            Try
                Dim c As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                Dim HeaderTable As String = c.GetHeaderTableName(BookName)
                ' The client, state and country table names are resolved but not checked; only the
                ' user header table is tested before the query is built.
                Dim ClientTable As String = c.GetHeaderTableName("eClient")
                Dim StateTable As String = c.GetHeaderTableName("eEstate")
                Dim CountryTable As String = c.GetHeaderTableName("eCountry")
                Dim conditions As New StringBuilder
                ' In Visual Basic, Nothing compares equal to "", so a Nothing argument is skipped
                ' just like an empty one.
                If User <> "" Then
                    ' Each condition starts with "and " because it is appended after the fixed
                    ' A.num_doc > 0 test. User "ana" adds "and A.UserName like '%ana%' ".
                    conditions.AppendFormat("and A.{0} like '%{1}%' ", "UserName", ModFunciones.sqlEscape(User))
                End If
                If Name <> "" Then
                    conditions.AppendFormat("and A.{0} like '%{1}%' ", "Name", ModFunciones.sqlEscape(Name))
                End If
                If Company <> "" Then
                    conditions.AppendFormat("and B.{0} like '%{1}%' ", "NombreComercial", ModFunciones.sqlEscape(Company))
                End If
                If HeaderTable IsNot Nothing AndAlso HeaderTable.Trim <> "" Then
                    ' Column names for the state and country text and the state-to-country link
                    ' come from State.NameField, Country.NameField and State.CountryIdField.
                    ' convert(bit, A.IsActive) returns Activo as a bit column.
                    Dim Sql As String = String.Format("select A.num_doc as Id, A.{0} as Usuario, A.{1} as Nombre, A.Position as Puesto, B.{2} as Empresa, A.Street as Calle, " &
                                                      "A.District as Colonia, A.PostCode as CodigoPostal, A.City as Ciudad, C." & State.NameField & " as Estado, " &
                                                      "D." & Country.NameField & " as Pais, " &
                                                      " A.Email as Correo, A.Telephone as Telefono, A.Telephone2 as Telefono2, A.Fax as Fax, convert(bit, A.IsActive) as Activo ",
                                                      "UserName", "Name", "NombreComercial")
                    Sql &= String.Format("from {0} as A LEFT OUTER JOIN {1} as B on B.num_doc = A.{2} LEFT OUTER JOIN " & StateTable & _
                                         " as C on C.num_doc = A.StateId LEFT OUTER JOIN " & CountryTable & _
                                         " as D on D.num_doc = C." & State.CountryIdField & " ",
                                         HeaderTable, ClientTable, "ClientId")
                    ' String.Format calls ToString on the StringBuilder. With only User "ana", the
                    ' clause reads "where A.num_doc > 0 and A.UserName like '%ana%'  Order By
                    ' A.Name".
                    Sql &= String.Format("where A.num_doc > 0 {0} Order By A.{1}", conditions, "Name")
                    Return DataAccess.SqlHelper.ExecuteDatatable(Sql, ConnectionString)
                Else
                    Console.WriteLine("EndUser.GetReport: No encontré la tabla de encabezado")
                    Throw New Exception("EndUser.GetReport: No encontré la tabla de encabezado")
                End If
            Catch ex As Exception
                ' The logged label reads FindBy, even though this is GetReport. Throw ex rethrows
                ' the same exception object, so callers receive its original type, but its stack
                ' trace restarts at this line.
                Console.WriteLine(String.Format("EndUser.FindBy: {0}", ex.Message))
                Throw ex
            End Try
            Return Nothing
        End Function
    End Class
End Namespace
