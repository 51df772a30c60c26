' Reads, writes, searches and seeds currency records in the header table of the eCurrency book,
' and maps rows to CLS_CurrencyInfo objects through the columns num_doc, Currency05, Name05 and
' ExchangeRate05. Each method that builds its own SQL first gets the physical table name from
' BookName through Functions.GetHeaderTableName. GetEntityObject(DataRow) is the single
' row-to-object conversion, used by both the single-record read and FindBy. Insert and Update pass
' a list of CLS_FieldValues to the book layer, while VerifyData writes raw SQL to seed default
' currencies while the book has no assigned document number. GetOrCreateHelp and GetBindingId link
' the book to the lookup-help configuration.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports System.Data
Imports System.Text
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.GLOBAL

Namespace eBOOK.DataLayer.DefaultBooks

    ''' <summary>
    ''' Stateless data-access class: every member is Shared, so callers never create an instance and
    ''' all work goes through BookName.
    ''' </summary>
    Public Class CLS_Currency

        ''' <summary>
        ''' Book key passed to every table-name, book-id, help and insert/update lookup, so changing
        ''' it points the whole class at a different book.
        ''' </summary>
        Public Const BookName As String = "eCurrency"

#Region "Get Entity Object"
        ''' <summary>
        ''' Loads one currency by its num_doc value and returns Nothing when no row matches. A
        ''' missing header table name or any database error comes back as a plain Exception whose
        ''' message carries the method prefix.
        ''' </summary>
        Public Shared Function GetEntityObject(ByVal Id As Integer) As eBook.EntityObjects.DefaultBooks.CLS_CurrencyInfo
            Try
                Dim TableName As String = Functions.GetHeaderTableName(BookName)
                If String.IsNullOrEmpty(TableName) = False Then
                    Dim Query As String = String.Format("select * from {0} where {1} = {2};", TableName, "num_doc", Id)
                    Dim Table As DataTable = SQLDisconectedSchema.ExecuteDatatable(Query, CONFIG.SystemConnectionString)
                    If Table Is Nothing = False AndAlso Table.Rows.Count > 0 Then
                        ' Only the first row is used even if several share the same num_doc.
                        Return GetEntityObject(Table.Rows(0))
                    End If
                Else
                    Throw New Exception(String.Format("No pude obtener el nombre de la tabla de encabezado del book {0}", BookName))
                End If
            Catch ex As Exception
                Dim sMsg As String = String.Format("CLS_Currency.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try
            Return Nothing
        End Function
        ''' <summary>
        ''' Fills a CLS_CurrencyInfo from a row that must contain all four columns. Null
        ''' ExchangeRate05 or num_doc leave the object's defaults untouched, while text columns
        ''' become trimmed strings, and a null becomes "" via ToString. When called from the Id
        ''' overload, an error message is prefixed twice, once by each catch.
        ''' </summary>
        Public Shared Function GetEntityObject(ByVal Row As DataRow) As eBook.EntityObjects.DefaultBooks.CLS_CurrencyInfo
            Try
                If Row Is Nothing = False Then
                    Dim Currency As New eBook.EntityObjects.DefaultBooks.CLS_CurrencyInfo
                    With Currency
                        .Currency = Row("Currency05").ToString.Trim
                        If IsDBNull(Row("ExchangeRate05")) = False Then .ExchangeRate = CDbl(Row("ExchangeRate05"))
                        If IsDBNull(Row("num_doc")) = False Then .Id = CInt(Row("num_doc"))
                        .Name = Row("Name05").ToString.Trim
                    End With
                    Return Currency
                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                Dim sMsg As String = String.Format("CLS_Currency.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try
        End Function
#End Region

#Region "Insert Data"
        ''' <summary>
        ''' Sends the three data columns, but not num_doc, to Functions.InsertinBook and returns
        ''' whatever that call returns. A Nothing argument raises an exception, which is logged and
        ''' rethrown.
        ''' </summary>
        Public Shared Function Insert(ByVal Currency As eBook.EntityObjects.DefaultBooks.CLS_CurrencyInfo) As Integer
            Try
                If Currency Is Nothing = False Then
                    Dim Fields As New List(Of CLS_FieldValues)
                    With Currency
                        Fields.Add(New CLS_FieldValues("Currency05", .Currency, ModEnums.FieldType.Clave))
                        ' The rate is passed as text produced by CStr and tagged Numero so the
                        ' book layer treats it as a number.
                        Fields.Add(New CLS_FieldValues("ExchangeRate05", CStr(.ExchangeRate), ModEnums.FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("Name05", .Name, ModEnums.FieldType.Texto))
                    End With
                    Return Functions.InsertinBook(BookName, Fields, Nothing)
                Else
                    Throw New Exception("No recibí los parámetros necesario para ejecutar esta funcion.")
                End If
            Catch ex As Exception
                Console.WriteLine("Currency.insert(" & ex.TargetSite.Name & "): " & ex.Message)
                Throw ex
            End Try
        End Function
#End Region

#Region "Update Data"
        ''' <summary>
        ''' Same field list as Insert plus num_doc, and the Id is also passed separately so
        ''' UpdateinBook can locate the record.
        ''' </summary>
        Public Shared Function Update(ByVal Currency As eBook.EntityObjects.DefaultBooks.CLS_CurrencyInfo) As Integer
            Try
                If Currency Is Nothing = False Then
                    Dim Fields As New List(Of CLS_FieldValues)
                    With Currency
                        Fields.Add(New CLS_FieldValues("num_doc", CStr(.Id), ModEnums.FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("Currency05", .Currency, ModEnums.FieldType.Clave))
                        Fields.Add(New CLS_FieldValues("ExchangeRate05", CStr(.ExchangeRate), ModEnums.FieldType.Numero))
                        Fields.Add(New CLS_FieldValues("Name05", .Name, ModEnums.FieldType.Texto))
                    End With
                    Return Functions.UpdateinBook(BookName, Fields, Nothing, Currency.Id)
                Else
                    Throw New Exception("No recibí los parámetros necesario para ejecutar esta funcion.")
                End If
            Catch ex As Exception
                Console.WriteLine("Currency.insert(" & ex.TargetSite.Name & "): " & ex.Message)
                Throw ex
            End Try
        End Function
#End Region

#Region "Find Data"
        ''' <summary>
        ''' Query by example: each property that differs from a freshly constructed CLS_CurrencyInfo
        ''' adds an equality condition, joined with "and". Returns Nothing, not an empty list, when
        ''' the argument is Nothing or no row matches.
        ''' </summary>
        Public Shared Function FindBy(ByVal Currency As eBook.EntityObjects.DefaultBooks.CLS_CurrencyInfo) As List(Of eBook.EntityObjects.DefaultBooks.CLS_CurrencyInfo)
            Try
                If Currency Is Nothing = False Then
                    Dim TableName As String = Functions.GetHeaderTableName(BookName)
                    If String.IsNullOrEmpty(TableName) = False Then
                        ' A fresh instance supplies the default values; a property still at its
                        ' default is treated as "not a criterion".
                        Dim CurrencyToCompare As New eBook.EntityObjects.DefaultBooks.CLS_CurrencyInfo
                        Dim ConditionBuilder As New StringBuilder
                        With Currency
                            If .Id <> CurrencyToCompare.Id Then
                                If ConditionBuilder.ToString.Trim <> "" Then ConditionBuilder.Append(" and ")
                                ConditionBuilder.AppendFormat("{0} = {1}", "num_doc", .Id)
                            End If
                            ' Text criteria are detected by a trimmed, case-insensitive comparison
                            ' with the default, but the value written into SQL is the original
                            ' text passed through Funciones.sqlEscape.
                            If .Currency.Trim.ToUpper <> CurrencyToCompare.Currency.Trim.ToUpper Then
                                If ConditionBuilder.ToString.Trim <> "" Then ConditionBuilder.Append(" and ")
                                ConditionBuilder.AppendFormat("{0} = '{1}'", "Currency05", Funciones.sqlEscape(.Currency))
                            End If
                            If .ExchangeRate <> CurrencyToCompare.ExchangeRate Then
                                If ConditionBuilder.ToString.Trim <> "" Then ConditionBuilder.Append(" and ")
                                ConditionBuilder.AppendFormat("{0} = {1}", "ExchangeRate05", .ExchangeRate)
                            End If
                            If .Name.Trim.ToUpper <> CurrencyToCompare.Name.Trim.ToUpper Then
                                If ConditionBuilder.ToString.Trim <> "" Then ConditionBuilder.Append(" and ")
                                ConditionBuilder.AppendFormat("{0} = '{1}'", "Name05", Funciones.sqlEscape(.Name))
                            End If
                        End With
                        ' The num_doc filter is always appended, so the WHERE clause is never
                        ' empty. Example: only Currency = "usd" set gives "Currency05 = 'usd' and
                        ' num_doc > '0'".
                        If ConditionBuilder.ToString.Trim <> "" Then ConditionBuilder.Append(" and ")
                        ConditionBuilder.Append("num_doc > '0'")
                        Dim Query As String = String.Format("select * from {0} where {1}", TableName, ConditionBuilder.ToString, "Name05")
                        Dim Table As DataTable = SQLDisconectedSchema.ExecuteDatatable(Query, CONFIG.SystemConnectionString)
                        If Table Is Nothing = False AndAlso Table.Rows.Count > 0 Then
                            Dim Currencys As New List(Of eBook.EntityObjects.DefaultBooks.CLS_CurrencyInfo)
                            For Each row As DataRow In Table.Rows
                                Currencys.Add(GetEntityObject(row))
                            Next
                            Return Currencys
                        End If
                    Else
                        Throw New Exception("Currency.FindBy: No encontré la tabla de encabezado")
                    End If
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("Currency.FindBy: {0}", ex.Message))
                Throw ex
            End Try
            Return Nothing
        End Function
#End Region

#Region "HelpBook"
        ''' <summary>
        ''' Returns the three columns used by the lookup help (num_doc, Name05, ExchangeRate05) for
        ''' rows with num_doc above zero.
        ''' </summary>
        Public Shared Function GetSimpleHelpTable() As DataTable
            Dim dt As DataTable = Nothing
            Try
                Dim TableName As String = Functions.GetHeaderTableName(BookName)
                If String.IsNullOrEmpty(TableName) = False Then
                    Dim Query As New StringBuilder
                    Query.AppendLine(String.Format("select {0}, {1}, {2} ", "num_doc", "Name05", "ExchangeRate05"))
                    Query.AppendLine(String.Format("from {0} where {1} > 0;", TableName, "num_doc"))
                    dt = SQLDisconectedSchema.ExecuteDatatable(Query.ToString, CONFIG.SystemConnectionString)
                Else
                    Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
                End If
            Catch ex As Exception
                Dim sMsg As String = String.Format("Currency.GetSimpleHelpTable: {0}", ex.Message)
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try
            Return dt
        End Function
#End Region

#Region "Verificar Datos"
        ''' <summary>
        ''' Seeds the book with three currencies, but only when CLS_Book reports no document number
        ''' assigned yet; otherwise returns 0. If the header table name is empty, nothing runs and 0
        ''' is returned.
        ''' </summary>
        Public Shared Function VerifyData() As Integer
            Dim iReturn As Integer = 0
            Try
                Dim LastAssignedValue As Integer = CLS_Book.GetLastAssignedDocumentNumber(BookName)
                If LastAssignedValue = 0 Then
                    Dim CmdCommand As New Text.StringBuilder
                    Dim sTable As String = Functions.GetHeaderTableName(BookName)
                    Dim Book As Integer = (New CLS_Conf_Bloq).GetBookId(BookName)
                    If sTable Is Nothing = False AndAlso sTable.Trim <> "" Then
                        Dim ColumnNames As Text.StringBuilder = New Text.StringBuilder
                        ' Column order is the book's standard columns, then Name05, Currency05,
                        ' ExchangeRate05, so each value block below must follow the same order:
                        ' name, code, rate.
                        ColumnNames.Append(CLS_Book.MinetraVariables)
                        ColumnNames.Append(String.Format(", {0}", "Name05"))
                        ColumnNames.Append(String.Format(", {0}", "Currency05"))
                        ColumnNames.Append(String.Format(", {0}", "ExchangeRate05"))
                        Dim Values As New Text.StringBuilder
                        Values.Append(CLS_Book.MinetraWrite(CStr(Book)))
                        ' First row: Name05 'PESOS', Currency05 'MXN', ExchangeRate05 '1', all
                        ' sent as string literals for SQL Server to convert.
                        Values.AppendLine(", 'PESOS'")
                        Values.AppendLine(", 'MXN'")
                        Values.AppendLine(", '1'")
                        CmdCommand.AppendLine(String.Format("insert into {0} ({1}) values ({2});", sTable, ColumnNames.ToString, Values.ToString))
                        ' A new builder is needed per row so the previous row's values are not
                        ' carried into the next insert.
                        Values = New StringBuilder
                        Values.Append(CLS_Book.MinetraWrite(CStr(Book)))
                        Values.AppendLine(", 'DOLARES'")
                        Values.AppendLine(", 'USD'")
                        Values.AppendLine(", '12.50'")
                        CmdCommand.AppendLine(String.Format("insert into {0} ({1}) values ({2});", sTable, ColumnNames.ToString, Values.ToString))
                        Values = New StringBuilder
                        Values.Append(CLS_Book.MinetraWrite(CStr(Book)))
                        Values.AppendLine(", 'EUROS'")
                        Values.AppendLine(", 'EUR'")
                        Values.AppendLine(", '17.50'")
                        CmdCommand.AppendLine(String.Format("insert into {0} ({1}) values ({2});", sTable, ColumnNames.ToString, Values.ToString))
                        ' Copies the generated cve_enc into num_doc for all rows so that the
                        ' num_doc > 0 filters used elsewhere see the seeded rows.
                        CmdCommand.AppendLine(String.Format("update {0} set num_doc = cve_enc;", sTable))
                        ' Moves the book's folio counter past the seeded rows. Example: if the
                        ' three inserts get cve_enc 1, 2 and 3, fol_act becomes 4.
                        CmdCommand.AppendLine(String.Format("update dbconf_bloq set fol_act = (select max(cve_enc)+1 from {0} where num_doc > 0) where cve_bloq = {1};", sTable, (New CLS_Conf_Bloq).GetBookId(BookName)))
                        Dim strQuery As New Text.StringBuilder
                        ' When CHKConnections is not Nothing, the batch runs without the
                        ' begin/commit wrapper. Otherwise it is wrapped in one transaction,
                        ' which a failed statement rolls back.
                        If LORVAVEX.EVRERA.DataAccess.SqlHelper.CHKConnections Is Nothing = False Then
                            strQuery.Append(CmdCommand.ToString)
                            Return LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(strQuery.ToString, CONFIG.SystemConnectionString)
                        Else
                            strQuery.AppendLine("set xact_abort on;")
                            strQuery.AppendLine("begin tran;")
                            strQuery.Append(CmdCommand.ToString)
                            strQuery.AppendLine("if @@error = 0")
                            strQuery.AppendLine("commit tran;")
                            strQuery.AppendLine("else")
                            strQuery.AppendLine("rollback tran;")
                            Return LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteNonQuery(strQuery.ToString, CONFIG.SystemConnectionString)
                        End If
                    End If
                Else
                    Return 0
                End If
            Catch ex As Exception
                Dim sMsg As String = String.Format("Country.VerifyCountryData: {0}", ex.Message)
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try
            Return iReturn
        End Function
#End Region

#Region "Crear o Actualizar autoayuda"
        ''' <summary>
        ''' Finds the lookup-help entry described as "AYUDA-Divisas" and returns its Id, or creates
        ''' it and returns the result of TE_DAO.Insert. The book id and header table name are read
        ''' up front because both branches use the table name.
        ''' </summary>
        Public Shared Function GetOrCreateHelp() As Integer
            Try
                Dim sDescription As String = "AYUDA-Divisas"
                Dim TE_DAO As New eBook.DataLayer.CLS_HELP
                Dim TE_Info As New eBook.EntityObjects.CLS_TabEstInfo
                TE_Info.Description = sDescription
                Dim lst As List(Of eBook.EntityObjects.CLS_TabEstInfo) = TE_DAO.FindBy(TE_Info)
                Dim iBook As Integer = (New CLS_Conf_Bloq).GetBookId(BookName)
                Dim TableName As String = Functions.GetHeaderTableName(BookName)

                If lst IsNot Nothing AndAlso lst.Count > 0 Then
                    TE_Info = lst(0)
                    ' An existing entry is rewritten only when its Field1 already equals
                    ' "Currency05" ignoring case; then the table name and first two fields are
                    ' refreshed. Any other existing entry is returned unchanged.
                    If String.Compare(TE_Info.Field1, "Currency05", True) = 0 Then
                        TE_Info.TableName = TableName
                        TE_Info.Field1 = "Currency05"
                        TE_Info.Field2 = "Name05"
                        TE_DAO.Update(TE_Info)
                    End If
                    Return TE_Info.Id
                Else
                    ' The new entry keeps the description set above and shows code, name and rate
                    ' columns. Example: book id 7 gives Code "AF4-7".
                    With TE_Info
                        .Field1 = "Currency05"
                        .Field2 = "Name05"
                        .Field3 = "ExchangeRate05"
                        .Code = String.Format("AF4-{0}", iBook)
                        .Header1 = "Moneda"
                        .Header2 = "Nombre"
                        .Header3 = "Tipo Cambio"
                        .TableName = TableName
                    End With
                    Return TE_DAO.Insert(TE_Info)
                End If
            Catch ex As Exception
                Dim sMsg As String = String.Format("CLS_Currency.GetOrCreateHelp: {0}", ex.Message)
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try
        End Function
#End Region

#Region "Obtener ID de Autoayuda"
        ''' <summary>
        ''' Delegates to CLS_TAB_EST.GetBindingId with this book's name, so callers pass only the
        ''' field name and description.
        ''' </summary>
        Public Shared Function GetBindingId(ByVal FieldName As String, ByVal FieldDescription As String) As Int32
            Dim TE As New CLS_TAB_EST()
            Return TE.GetBindingId(BookName, FieldName, FieldDescription)
        End Function
#End Region

    End Class

End Namespace
