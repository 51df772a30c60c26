' Reads and writes the records of the "iProcess" book as CLS_ButtonInfo objects. Each call looks
' up the book's header table name at that moment. The reads build SQL text, run it through
' DataAccess.SqlHelper on the system connection string, and turn each returned row into an object
' through GetEntityObject(Row). Insert and Update describe an object as a list of column, value
' and field-type entries and pass it to the book's InsertinBook and UpdateinBook helpers. Delete
' turns num_doc negative, so the lookups that require num_doc > 0 no longer see that record. The
' class holds no state besides the BookName constant, so the calls can be made in any order.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.EVRERA

Namespace eBOOK.DataLayer.InternalBooks
    Public Class CLS_Button

        ''' <summary>
        ''' Book key passed to GetHeaderTableName in every method, so it decides which physical
        ''' table all the queries here read and write.
        ''' </summary>
        Public Const BookName As String = "iProcess"
        ''' <summary>
        ''' Loads one record by its num_doc. The Id is written straight into the SQL as a number,
        ''' with no num_doc &gt; 0 filter, so a negated Id of a deleted record still matches. It
        ''' returns Nothing when the table name comes back blank or no row matches. Errors are
        ''' written to the console and thrown again.
        ''' </summary>
        Public Shared Function GetEntityObject(Id As Long) As CLS_ButtonInfo
            Try
                Dim HeaderTableName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
                ' A Nothing, empty or all-blank table name skips the query and the method ends
                ' without a Return, which yields Nothing.
                If HeaderTableName IsNot Nothing AndAlso HeaderTableName.Trim <> "" Then
                    Dim Query As String = String.Format("select * from {0} where {1} = {2};", HeaderTableName, "num_doc", Id)
                    Dim Dt As DataTable = DataAccess.SqlHelper.ExecuteDatatable(Query, [GLOBAL].CONFIG.SystemConnectionString)
                    If Dt IsNot Nothing AndAlso Dt.Rows.Count > 0 Then
                        Dim Row As DataRow = Dt.Rows(0)
                        ' Only the first row is used. Mapping is left to the DataRow overload so
                        ' that every loading path fills the object the same way.
                        Return GetEntityObject(Row)
                    End If
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_Process.GetEntityObject: {0}", ex.Message))
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Loads the first live record whose program name, section name and prompt all equal the
        ''' arguments. All three are compared as exact SQL string matches, and num_doc &gt; 0 leaves
        ''' out records removed by Delete. It returns Nothing when nothing matches.
        ''' </summary>
        Public Shared Function GetEntityObject(ProgramName As String, SectionName As String, Prompt As String) As CLS_ButtonInfo
            Try
                Dim HeaderTableName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
                If HeaderTableName IsNot Nothing AndAlso HeaderTableName.Trim <> "" Then
                    Dim Query As New Text.StringBuilder
                    Query.AppendLine(String.Format("select * from {0} ", HeaderTableName))
                    ' A single quote is doubled inside each literal, so a prompt of O'Brien is
                    ' sent as 'O''Brien' and stays one string value.
                    Query.AppendLine(String.Format("where {0} = '{1}' ", "eProgramName", Replace(ProgramName, "'", "''")))
                    Query.AppendLine(String.Format("and {0} = '{1}' ", "eProgramSectionName", Replace(SectionName, "'", "''")))
                    Query.AppendLine(String.Format("and {0} = '{1}' ", "ePrompt", Replace(Prompt, "'", "''")))
                    ' Negative num_doc marks a record removed by Delete, so this line keeps such
                    ' records out of the result.
                    Query.AppendLine(String.Format("and {0} > 0 ", "num_doc"))
                    Dim Dt As DataTable = DataAccess.SqlHelper.ExecuteDatatable(Query.ToString, [GLOBAL].CONFIG.SystemConnectionString)
                    If Dt IsNot Nothing AndAlso Dt.Rows.Count > 0 Then
                        Dim Row As DataRow = Dt.Rows(0)
                        Return GetEntityObject(Row)
                    End If
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_Process.GetEntityObject: {0}", ex.Message))
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Builds a CLS_ButtonInfo from one row. Text columns go through ToString and Trim, and
        ''' DBNull.ToString gives an empty string, so a null text column becomes "". Numeric columns
        ''' are assigned only when they are not DBNull, so a null keeps the value the new object
        ''' already has. Every column named here except GroupKey and Code must exist in the row's
        ''' table, or the row lookup throws.
        ''' </summary>
        Public Shared Function GetEntityObject(Row As DataRow) As CLS_ButtonInfo
            Try
                Dim ProcessInfo As New CLS_ButtonInfo
                ' A Nothing row is not mapped. The Else branch raises an exception, and the Catch
                ' logs it and throws it again to the caller.
                If Row IsNot Nothing Then
                    With ProcessInfo
                        If Not IsDBNull(Row.Item("num_doc")) Then .Id = Row.Item("num_doc")
                        .Description = Row.Item("eDescription").ToString.Trim
                        .ExeFullPath = Row.Item("ExeFullPath").ToString.Trim
                        If Not IsDBNull(Row.Item("eOrder")) Then .Order = Row.Item("eOrder")
                        If Not IsDBNull(Row.Item("eProcessType")) Then .ProcessType = Row.Item("eProcessType")
                        .ProgramName = Row.Item("eProgramName").ToString.Trim
                        .ProgramSectionName = Row.Item("eProgramSectionName").ToString.Trim
                        .Prompt = Row.Item("ePrompt").ToString.Trim
                        .StoredProcedure = Row.Item("StoredProcedure").ToString.Trim
                        .IconPath = Row.Item("eIconPath").ToString.Trim
                        .ExeParameters = Row.Item("ExeParameters").ToString.Trim
                        If Not IsDBNull(Row.Item("OptionType")) Then .MinetraOptionType = Row.Item("OptionType")
                        .OptionTypeId = Row.Item("IdOptionType").ToString.Trim
                        If Not IsDBNull(Row.Item("IdConfiguracion")) Then .IdConfiguracion = Row.Item("IdConfiguracion")
                        .MinetraParameters = Row.Item("MinetraParameters").ToString.Trim
                        ' UpdateAfterExecution becomes True when the column holds 1 or is null.
                        ' For any other value, such as 0, the property keeps whatever a new
                        ' CLS_ButtonInfo starts with.
                        If Not IsDBNull(Row.Item("UpdateAfterExecution")) AndAlso Row.Item("UpdateAfterExecution") = 1 Then .UpdateAfterExecution = True
                        If IsDBNull(Row.Item("UpdateAfterExecution")) Then .UpdateAfterExecution = True
                        ' Enabled follows the same rule: 1 or null sets True, and any other value
                        ' leaves the object's initial value.
                        If Not IsDBNull(Row.Item("Enabled")) AndAlso Row.Item("Enabled") = 1 Then .Enabled = True
                        If IsDBNull(Row.Item("Enabled")) Then .Enabled = True
                        ' GroupKey and Code are read only when the table has those columns. That
                        ' lets the mapper work on tables or result sets that lack them, where the
                        ' other columns would throw.
                        If Row.Table.Columns.Contains("GroupKey") AndAlso Not IsDBNull(Row.Item("GroupKey")) Then .GroupKey = Row.Item("GroupKey").ToString
                        If Row.Table.Columns.Contains("Code") AndAlso Not IsDBNull(Row.Item("Code")) Then .Code = Row.Item("Code").ToString.Trim
                    End With
                Else
                    Throw New Exception("No recibí el registro para crear el objeto BookEvent")
                End If
                Return ProcessInfo
            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_Process.GetEntityObject: {0}", ex.Message))
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Removes a record without deleting the row by multiplying its num_doc by -1, so Id 15
        ''' becomes -15. This is an instance method and resolves the table name through a
        ''' CLS_MAESTRA instance rather than the shared Functions helper. It returns True whenever
        ''' the statement runs without throwing, even if no row had that num_doc.
        ''' </summary>
        Public Function Delete(Id As Integer) As Boolean
            Dim cls As New CLS_MAESTRA
            Dim HeaderTableName As String = cls.GetHeaderTableName(BookName)
            ' Running this twice on the same Id finds nothing the second time, because the row now
            ' holds the negative value.
            Dim Query As String = String.Format("update {0} set num_doc = num_doc * (-1) where num_doc = {1}", HeaderTableName, Id)
            DataAccess.SqlHelper.ExecuteDatatable(Query, [GLOBAL].CONFIG.SystemConnectionString)
            Return True
        End Function

        ''' <summary>
        ''' Describes each persisted property as a column name, value and field type, then hands the
        ''' list to InsertinBook for the iProcess book. It returns whatever InsertinBook returns.
        ''' num_doc is not in the list, so it is not set from ProcessInfo.Id here.
        ''' </summary>
        Public Shared Function Insert(ProcessInfo As CLS_ButtonInfo) As Integer
            Dim FieldValues As New List(Of CLS_FieldValues)
            With ProcessInfo
                FieldValues.Add(New CLS_FieldValues("eDescription", .Description, eBOOK.DataLayer.ModEnums.FieldType.Texto))
                FieldValues.Add(New CLS_FieldValues("ExeFullPath", .ExeFullPath, eBOOK.DataLayer.ModEnums.FieldType.Texto))
                FieldValues.Add(New CLS_FieldValues("eOrder", .Order, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                FieldValues.Add(New CLS_FieldValues("eProcessType", .ProcessType, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                FieldValues.Add(New CLS_FieldValues("eProgramName", .ProgramName, eBOOK.DataLayer.ModEnums.FieldType.Texto))
                FieldValues.Add(New CLS_FieldValues("eProgramSectionName", .ProgramSectionName, eBOOK.DataLayer.ModEnums.FieldType.Texto))
                FieldValues.Add(New CLS_FieldValues("ePrompt", .Prompt, eBOOK.DataLayer.ModEnums.FieldType.Texto))
                FieldValues.Add(New CLS_FieldValues("StoredProcedure", .StoredProcedure, eBOOK.DataLayer.ModEnums.FieldType.Texto))
                FieldValues.Add(New CLS_FieldValues("eIconPath", .IconPath, eBOOK.DataLayer.ModEnums.FieldType.Texto))
                FieldValues.Add(New CLS_FieldValues("ExeParameters", .ExeParameters, eBOOK.DataLayer.ModEnums.FieldType.Texto))
                FieldValues.Add(New CLS_FieldValues("OptionType", .MinetraOptionType, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                FieldValues.Add(New CLS_FieldValues("IdOptionType", .OptionTypeId, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                FieldValues.Add(New CLS_FieldValues("IdConfiguracion", .IdConfiguracion, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                FieldValues.Add(New CLS_FieldValues("MinetraParameters", .MinetraParameters, eBOOK.DataLayer.ModEnums.FieldType.Texto))
                ' The booleans are stored as 1 or 0, which matches the check for 1 in
                ' GetEntityObject(Row). A stored 0 then reads back as the new object's default,
                ' not as an explicit False.
                FieldValues.Add(New CLS_FieldValues("UpdateAfterExecution", If(.UpdateAfterExecution, 1, 0), eBOOK.DataLayer.ModEnums.FieldType.Numero))
                FieldValues.Add(New CLS_FieldValues("Enabled", If(.Enabled, 1, 0), eBOOK.DataLayer.ModEnums.FieldType.Numero))
                FieldValues.Add(New CLS_FieldValues("GroupKey", .GroupKey, eBOOK.DataLayer.ModEnums.FieldType.Texto))
                ' Code is the only field marked with the Clave field type. Every other column uses
                ' Texto or Numero.
                FieldValues.Add(New CLS_FieldValues("Code", .Code, eBOOK.DataLayer.ModEnums.FieldType.Clave))
            End With
            Return eBOOK.DataLayer.Functions.InsertinBook(BookName, FieldValues, Nothing)
        End Function

        ''' <summary>
        ''' Sends the same column list as Insert plus num_doc, and passes ProcessInfo.Id to
        ''' UpdateinBook to pick the record. Every listed column is written from the object, so a
        ''' property left at its default overwrites the stored value.
        ''' </summary>
        Public Shared Function Update(ProcessInfo As CLS_ButtonInfo) As Long
            Dim FieldValues As New List(Of CLS_FieldValues)
            With ProcessInfo
                FieldValues.Add(New CLS_FieldValues("num_doc", .Id, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                FieldValues.Add(New CLS_FieldValues("eDescription", .Description, eBOOK.DataLayer.ModEnums.FieldType.Texto))
                FieldValues.Add(New CLS_FieldValues("ExeFullPath", .ExeFullPath, eBOOK.DataLayer.ModEnums.FieldType.Texto))
                FieldValues.Add(New CLS_FieldValues("eOrder", .Order, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                FieldValues.Add(New CLS_FieldValues("eProcessType", .ProcessType, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                FieldValues.Add(New CLS_FieldValues("eProgramName", .ProgramName, eBOOK.DataLayer.ModEnums.FieldType.Texto))
                FieldValues.Add(New CLS_FieldValues("eProgramSectionName", .ProgramSectionName, eBOOK.DataLayer.ModEnums.FieldType.Texto))
                FieldValues.Add(New CLS_FieldValues("ePrompt", .Prompt, eBOOK.DataLayer.ModEnums.FieldType.Texto))
                FieldValues.Add(New CLS_FieldValues("StoredProcedure", .StoredProcedure, eBOOK.DataLayer.ModEnums.FieldType.Texto))
                FieldValues.Add(New CLS_FieldValues("eIconPath", .IconPath, eBOOK.DataLayer.ModEnums.FieldType.Texto))
                FieldValues.Add(New CLS_FieldValues("ExeParameters", .ExeParameters, eBOOK.DataLayer.ModEnums.FieldType.Texto))
                FieldValues.Add(New CLS_FieldValues("OptionType", .MinetraOptionType, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                FieldValues.Add(New CLS_FieldValues("IdOptionType", .OptionTypeId, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                FieldValues.Add(New CLS_FieldValues("IdConfiguracion", .IdConfiguracion, eBOOK.DataLayer.ModEnums.FieldType.Numero))
                FieldValues.Add(New CLS_FieldValues("MinetraParameters", .MinetraParameters, eBOOK.DataLayer.ModEnums.FieldType.Texto))
                FieldValues.Add(New CLS_FieldValues("UpdateAfterExecution", If(.UpdateAfterExecution, 1, 0), eBOOK.DataLayer.ModEnums.FieldType.Numero))
                FieldValues.Add(New CLS_FieldValues("Enabled", If(.Enabled, 1, 0), eBOOK.DataLayer.ModEnums.FieldType.Numero))
                FieldValues.Add(New CLS_FieldValues("GroupKey", .GroupKey, eBOOK.DataLayer.ModEnums.FieldType.Texto))
                FieldValues.Add(New CLS_FieldValues("Code", .Code, eBOOK.DataLayer.ModEnums.FieldType.Clave))
            End With
            Return eBOOK.DataLayer.Functions.UpdateinBook(BookName, FieldValues, Nothing, ProcessInfo.Id)
        End Function

        ''' <summary>
        ''' Query by example: each property that differs from a new CLS_ButtonInfo becomes an
        ''' equality filter, and the filters are joined with "and". Text is compared to the defaults
        ''' without regard to case, so a value equal to the default in any casing adds no filter.
        ''' ProcessType, Enabled, UpdateAfterExecution and MinetraParameters are never used as
        ''' filters. Returns Nothing, not an empty list, when no rows match.
        ''' </summary>
        Public Shared Function FindBy(ProcessInfo As CLS_ButtonInfo) As List(Of CLS_ButtonInfo)
            Try
                If ProcessInfo IsNot Nothing Then
                    Dim HeaderTableName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
                    If Not String.IsNullOrEmpty(HeaderTableName) Then
                        ' A freshly built object is the baseline. Any property still equal to its
                        ' initial value counts as "not specified" and adds no filter.
                        Dim NewProcessInfo As New CLS_ButtonInfo
                        Dim Filter As New Text.StringBuilder

                        With ProcessInfo
                            If String.Compare(.Description, NewProcessInfo.Description, True) <> 0 Then
                                ' Adds " and " only after an earlier condition, so the first
                                ' condition has no leading connector.
                                If Filter.ToString.Trim <> "" Then Filter.Append(" and ")
                                Filter.Append(String.Format("{0} = '{1}'", "eDescription", Funciones.sqlEscape(.Description)))
                            End If
                            If String.Compare(.ExeFullPath, NewProcessInfo.ExeFullPath, True) <> 0 Then
                                If Filter.ToString.Trim <> "" Then Filter.Append(" and ")
                                Filter.Append(String.Format("{0} = '{1}'", "ExeFullPath", Funciones.sqlEscape(.ExeFullPath)))
                            End If
                            ' Numeric properties are compared exactly and written unquoted, so an
                            ' Id of 42 adds "num_doc = 42".
                            If .Id <> NewProcessInfo.Id Then
                                If Filter.ToString.Trim <> "" Then Filter.Append(" and ")
                                Filter.Append(String.Format("{0} = {1}", "num_doc", .Id))
                            End If
                            If .Order <> NewProcessInfo.Order Then
                                If Filter.ToString.Trim <> "" Then Filter.Append(" and ")
                                Filter.Append(String.Format("{0} = {1}", "eOrder", .Order))
                            End If
                            If String.Compare(.ProgramName, NewProcessInfo.ProgramName, True) <> 0 Then
                                If Filter.ToString.Trim <> "" Then Filter.Append(" and ")
                                Filter.Append(String.Format("{0} = '{1}'", "eProgramName", Funciones.sqlEscape(.ProgramName)))
                            End If
                            If String.Compare(.ProgramSectionName, NewProcessInfo.ProgramSectionName, True) <> 0 Then
                                If Filter.ToString.Trim <> "" Then Filter.Append(" and ")
                                Filter.Append(String.Format("{0} = '{1}'", "eProgramSectionName", Funciones.sqlEscape(.ProgramSectionName)))
                            End If
                            If String.Compare(.Prompt, NewProcessInfo.Prompt, True) <> 0 Then
                                If Filter.ToString.Trim <> "" Then Filter.Append(" and ")
                                Filter.Append(String.Format("{0} = '{1}'", "ePrompt", Funciones.sqlEscape(.Prompt)))
                            End If
                            If String.Compare(.StoredProcedure, NewProcessInfo.StoredProcedure, True) <> 0 Then
                                If Filter.ToString.Trim <> "" Then Filter.Append(" and ")
                                Filter.Append(String.Format("{0} = '{1}'", "StoredProcedure", Funciones.sqlEscape(.StoredProcedure)))
                            End If
                            If String.Compare(.IconPath, NewProcessInfo.IconPath, True) <> 0 Then
                                If Filter.ToString.Trim <> "" Then Filter.Append(" and ")
                                Filter.Append(String.Format("{0} = '{1}'", "eIconPath", Funciones.sqlEscape(.IconPath)))
                            End If
                            If String.Compare(.ExeParameters, NewProcessInfo.ExeParameters, True) <> 0 Then
                                If Filter.ToString.Trim <> "" Then Filter.Append(" and ")
                                Filter.Append(String.Format("{0} = '{1}'", "ExeParameters", Funciones.sqlEscape(.ExeParameters)))
                            End If
                            If String.Compare(.OptionTypeId, NewProcessInfo.OptionTypeId, True) <> 0 Then
                                If Filter.ToString.Trim <> "" Then Filter.Append(" and ")
                                Filter.Append(String.Format("{0} = '{1}'", "IdOptionType", Funciones.sqlEscape(.OptionTypeId)))
                            End If
                            ' OptionType and IdConfiguracion are numeric comparisons here but are
                            ' written as quoted, escaped literals, for example "OptionType = '3'".
                            If .MinetraOptionType <> NewProcessInfo.MinetraOptionType Then
                                If Filter.ToString.Trim <> "" Then Filter.Append(" and ")
                                Filter.Append(String.Format("{0} = '{1}'", "OptionType", Funciones.sqlEscape(.MinetraOptionType)))
                            End If
                            If .IdConfiguracion <> NewProcessInfo.IdConfiguracion Then
                                If Filter.ToString.Trim <> "" Then Filter.Append(" and ")
                                Filter.Append(String.Format("{0} = '{1}'", "IdConfiguracion", Funciones.sqlEscape(.IdConfiguracion)))
                            End If
                            If String.Compare(.GroupKey, NewProcessInfo.GroupKey, True) <> 0 Then
                                If Filter.ToString.Trim <> "" Then Filter.Append(" and ")
                                Filter.Append(String.Format("{0} = '{1}'", "GroupKey", Funciones.sqlEscape(.GroupKey)))
                            End If
                            If String.Compare(.Code, NewProcessInfo.Code, True) <> 0 Then
                                If Filter.ToString.Trim <> "" Then Filter.Append(" and ")
                                Filter.Append(String.Format("{0} = '{1}'", "Code", Funciones.sqlEscape(.Code)))
                            End If
                        End With
                        ' num_doc > 0 is always appended, so the WHERE clause is never empty and
                        ' removed records are always excluded. With only ProgramName set to
                        ' Ventas, the clause becomes "eProgramName = 'Ventas' and num_doc > 0".
                        ' With no properties set, it is just "num_doc > 0".
                        If Filter.ToString.Trim <> "" Then Filter.Append(" and ")
                        Filter.Append(String.Format("{0} > 0", "num_doc"))

                        ' Results are ordered by program, configuration, section and then eOrder,
                        ' so buttons of one section come back in their display order.
                        Dim Query As String = String.Format("SELECT * FROM {0} WHERE {1} ORDER BY eProgramName,IdConfiguracion,eProgramSectionName,{2}", HeaderTableName, Filter.ToString, "eOrder")
                        Dim Dt As DataTable = DataAccess.SqlHelper.ExecuteDatatable(Query, [GLOBAL].CONFIG.SystemConnectionString)
                        ' When no row matches, this block is skipped and the function ends without
                        ' a Return, which yields Nothing.
                        If Dt IsNot Nothing AndAlso Dt.Rows.Count > 0 Then
                            Dim List As New List(Of CLS_ButtonInfo)
                            For Each Row As DataRow In Dt.Rows
                                List.Add(GetEntityObject(Row))
                            Next
                            Return List
                        End If
                    Else
                        ' This is raised inside the Try, so the Catch adds the FindBy prefix to
                        ' the message before throwing again.
                        Throw New Exception(String.Format("No pude encontrar la tabla de encabezado del book {0}", BookName))
                    End If
                Else
                    Throw New Exception("No recibí una instacia de connections.")
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_Process.FindBy: {0}", ex.Message)
                Console.WriteLine(msg)
                ' Every failure reaches the caller as a plain Exception that carries only the
                ' prefixed message text.
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Returns the num_doc of one live record whose Code equals the argument, with quotes
        ''' doubled. TOP 1 picks a single row if several share the code. When the table name is
        ''' blank, or the scalar is Nothing or DBNull, the function ends without a Return, so the
        ''' caller gets 0.
        ''' </summary>
        Public Overloads Shared Function GetId(Code As String) As Integer
            Try
                Dim HeaderTableName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
                If Not String.IsNullOrWhiteSpace(HeaderTableName) Then
                    Dim Query As String = String.Format("SELECT TOP 1 NUM_DOC FROM {0} WHERE NUM_DOC>0 AND CODE = '{1}';", HeaderTableName, Replace(Code, "'", "''"))
                    Dim oId As Object = DataAccess.SqlHelper.ExecuteScalar(Query, [GLOBAL].CONFIG.SystemConnectionString)
                    If oId IsNot Nothing AndAlso Not IsDBNull(oId) Then
                        ' The scalar is an Object and is converted to Integer on return.
                        Return oId
                    End If
                End If
            Catch ex As Exception
                Throw New Exception(String.Format("GetId: {0}", ex.Message))
            End Try
        End Function

        ''' <summary>
        ''' Looks for a different live record that has the same IdConfiguracion, section name and
        ''' prompt as ProcessInfo. The condition NUM_DOC &lt;&gt; Id leaves out the record itself,
        ''' so an existing record does not match itself. A new object whose Id is not a positive
        ''' num_doc excludes nothing. The first matching num_doc is returned.
        ''' </summary>
        Public Shared Function FindId(ProcessInfo As CLS_ButtonInfo) As Integer
            Try
                Dim Query As New Text.StringBuilder
                Dim HeaderTableName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
                ' The placeholders are not in argument order. {0} is the table, {1}
                ' IdConfiguracion, {2} the section, {3} the record's own Id and {4} the prompt.
                ' Reordering the arguments changes which value lands in each condition.
                Query.AppendFormat("SELECT TOP 1 NUM_DOC FROM {0} WHERE NUM_DOC > 0 " & _
                                   " AND NUM_DOC <> {3} AND IdConfiguracion = {1} AND eProgramSectionName = '{2}'" & _
                                   "  AND ePrompt = '{4}'", _
                                    HeaderTableName, _
                                    ProcessInfo.IdConfiguracion, _
                                    Replace(ProcessInfo.ProgramSectionName, "'", "''"), _
                                    ProcessInfo.Id, _
                                    Replace(ProcessInfo.Prompt, "'", "''"))

                ' The scalar is assigned to a Decimal before conversion. If the helper yields
                ' Nothing when there is no row, that becomes 0, which Convert.ToInt32 then
                ' returns.
                Dim oId As Decimal = DataAccess.SqlHelper.ExecuteScalar(Query.ToString, [GLOBAL].CONFIG.SystemConnectionString)
                Return Convert.ToInt32(oId)
            Catch ex As Exception
                ' Any failure, including a failed conversion, is logged with the FindId prefix and
                ' thrown again as a new Exception carrying that message.
                Dim msg As String = String.Format("CLS_Process.FindId: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

    End Class
End Namespace
