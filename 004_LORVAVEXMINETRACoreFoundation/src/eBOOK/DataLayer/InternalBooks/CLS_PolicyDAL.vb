' Reads and writes the records of a configuration book, each row describing one grouping setup
' with its folio counter, target book, code, name, status, template and accounting system. Every
' read first resolves the book's header table through GetHeaderTableName, builds a SQL string
' against it, runs it with the instance ConnectionString and maps rows into CLS_PolicyConfigInfo
' through the private row overload of GetPolicyInfo. Inserts and updates instead pass lists of
' field/value pairs to InsertinBook and UpdateinBook by book name. GetGroupHelpDocuments combines
' a configuration with its field list to query the book that configuration points to.
' GetNextGroupFolio hands out group folios from a counter column.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports System.Text

Namespace eBook.DataLayer.InternalBooks

    ''' <summary>
    ''' The instance holds only its connection string, so it can be reused for many calls once
    ''' ConnectionString is set.
    ''' </summary>
    Public Class CLS_PolicyDAL
        ''' <summary>
        ''' Name of the configuration book; all methods except GetGroupHelpDocuments resolve their
        ''' header table from this name on every call.
        ''' </summary>
        Public Const BookName As String = "dbCONF_CAPTURAS"

        ''' <summary>
        ''' Es la propiedad que controla la cadena de conexion.
        ''' </summary>
        ''' <remarks></remarks>
        Public Property ConnectionString As String

        ''' <summary>
        ''' Es el constructor de default. Se hara cargo de obtener la cadena de conexion al sistema Contable por de default. Si esta se sobre escribiera, se respetara esta. La propiedad ConnectionString esta ahi justamente para cambiarla si es necesario.
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' When the global configuration is missing or its system connection string is empty,
            ' ConnectionString stays Nothing and the caller must assign it before calling any
            ' query method.
            If Not PROCNASA.[GLOBAL].CONFIG Is Nothing AndAlso Not String.IsNullOrEmpty(PROCNASA.[GLOBAL].CONFIG.SystemConnectionString) Then
                ConnectionString = PROCNASA.[GLOBAL].CONFIG.SystemConnectionString
            End If
        End Sub

        ''' <summary>
        ''' Obtiene la lista de todas las configuraciones que hay en la captura.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetAllConfigurations() As List(Of CLS_PolicyConfigInfo)
            ' Remains Nothing only if an exception escapes, and in that case the method throws
            ' instead of returning it.
            Dim result As List(Of CLS_PolicyConfigInfo) = Nothing
            Try
                Dim tableName As String = CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName(BookName, ConnectionString)

                ' An empty table name means the book could not be resolved; the exception thrown
                ' here is caught below and rethrown with the method prefix, e.g.
                ' "CLS_PolicyDAL.GetAllConfigurations: No fue posible encontrar...".
                If Not String.IsNullOrEmpty(tableName) Then
                    ' The num_doc > 0 filter keeps only rows with a positive document number; the
                    ' same filter is used by GetSimpleHelpTable so both views list the same
                    ' records.
                    Dim sqlstr As String = String.Format("select * from {0} where num_doc > 0;", tableName)
                    Dim dt As DataTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sqlstr, ConnectionString)
                    ' Created before the row check so that a table with no matching rows yields an
                    ' empty list rather than Nothing.
                    Dim policyList As New List(Of CLS_PolicyConfigInfo)

                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                        For Each dr As DataRow In dt.Rows
                            ' Errors inside the row mapper arrive here already prefixed, so the
                            ' final message carries both names, as in
                            ' "CLS_PolicyDAL.GetAllConfigurations: CLS_PolicyDAL.GetPolicyInfo:
                            ' ...".
                            policyList.Add(GetPolicyInfo(dr))
                        Next
                    End If
                    result = policyList
                Else
                    Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", BookName))
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_PolicyDAL.GetAllConfigurations: {0}", ex.Message)

                ' Each catch block in the class follows this pattern: write the prefixed message
                ' to the console, then throw a new Exception that carries only that text.
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Obtiene el objeto de negocio de una configuracion.
        ''' </summary>
        ''' <param name="ConfigId">Es llave primaria de la configuracion en el book.</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetPolicyInfo(ConfigId As Integer) As CLS_PolicyConfigInfo
            Dim result As CLS_PolicyConfigInfo = Nothing
            Try
                Dim tableName As String = CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName(BookName, ConnectionString)
                ' Unlike GetAllConfigurations, there is no check for an empty table name here; the
                ' id is formatted directly into the where clause.
                Dim sqlstr As String = String.Format("select * from {0} where num_doc = {1};", tableName, ConfigId)
                Dim dt As DataTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sqlstr, ConnectionString)

                ' Only the first row is mapped; if no row matches the id, the method returns
                ' Nothing rather than throwing.
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    result = GetPolicyInfo(dt.Rows(0))
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_PolicyDAL.GetPolicyInfo: {0}", ex.Message)

                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Obtiene el objeto de negocio de una configuracion.
        ''' </summary>
        ''' <param name="Code">Es la clave de la configuracion en el book.</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetPolicyInfo(Code As String) As CLS_PolicyConfigInfo
            Dim result As CLS_PolicyConfigInfo = Nothing
            Try
                Dim tableName As String = CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName(BookName, ConnectionString)
                ' Code is matched on the Code column; a null Code is searched as an empty string,
                ' and single quotes are doubled, so O'Neil becomes 'O''Neil' inside the literal.
                Dim sqlstr As String = String.Format("select * from {0} where {1} = '{2}';", tableName, "Code", If(Code, "").Replace("'", "''"))
                Dim dt As DataTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sqlstr, ConnectionString)

                ' When several rows share the same Code, only the first one returned by the query
                ' is used.
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    result = GetPolicyInfo(dt.Rows(0))
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_PolicyDAL.GetPolicyInfo: {0}", ex.Message)

                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Convierte el renglon leido en la base de datos en nuestro objeto de negocio para el generador de polizas.
        ''' </summary>
        ''' <param name="Row"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetPolicyInfo(ByVal Row As DataRow) As CLS_PolicyConfigInfo
            ' Shared by both public GetPolicyInfo overloads and by GetAllConfigurations; it is the
            ' only place where column names are mapped to properties when reading.
            Try
                If Row IsNot Nothing Then
                    Dim Obj As New CLS_PolicyConfigInfo

                    ' Numeric columns are copied only when not DBNull, so a null column leaves the
                    ' property at whatever default CLS_PolicyConfigInfo gives it.
                    If Not IsDBNull(Row("FolioAct_Grupo")) Then
                        Obj.ActualFolio = CLng(Row("FolioAct_Grupo"))
                    End If
                    If Not IsDBNull(Row("Book")) Then
                        Obj.BookId = CInt(Row("Book"))
                    End If
                    If Not IsDBNull(Row("Num_doc")) Then
                        Obj.Id = CInt(Row("Num_doc"))
                    End If
                    ' Code and Nombre are read without a DBNull check; DBNull.ToString yields an
                    ' empty string, so null values become "".
                    Obj.Code = Row("Code").ToString
                    Obj.Name = Row("Nombre").ToString

                    ' Status is set only when Estatus equals "1", compared case-insensitively; any
                    ' other value leaves Status at its default.
                    If String.Compare(CType(Row("Estatus"), String), "1", True) = 0 Then
                        Obj.Status = CLS_PolicyConfigInfo.eStatus.Active
                    End If

                    If Not IsDBNull(Row("Plantilla")) Then
                        Obj.TemplateId = CInt(Row("Plantilla"))
                    End If
                    If Not IsDBNull(Row("AccountingSystemId")) Then
                        Obj.AccountingSystemId = CInt(Row("AccountingSystemId"))
                    End If

                    Return Obj
                Else
                    ' Reached only if a caller passes Nothing; the message is then wrapped by the
                    ' catch below like every other error.
                    Throw New Exception("No recibí el renglon para poder leer la información.")
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_PolicyDAL.GetPolicyInfo: {0}", ex.Message)

                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Se encarga de crear los campos de una nueva configuracion en la captura.
        ''' </summary>
        ''' <param name="PolicyConfigInfo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Insert(PolicyConfigInfo As CLS_PolicyConfigInfo) As Integer
            ' Builds the column/value list for a new record; every value is turned into a string,
            ' and the FieldType tag given to InsertinBook differs per column (Clave for Code,
            ' Numero for AccountingSystemId, Texto for the rest).
            Dim FieldsList As New List(Of CoreFoundation.Common.DataLayer.CLS_FieldValues)

            With PolicyConfigInfo
                FieldsList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("FolioAct_Grupo", CStr(.ActualFolio), CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
                FieldsList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Book", CStr(.BookId), CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
                FieldsList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Code", .Code, CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Clave))
                FieldsList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Nombre", .Name, CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
                ' Status is written as its enum's integer value in text form, while reading treats
                ' only the string "1" as Active.
                FieldsList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Estatus", CStr(CInt(.Status)), CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
                FieldsList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Plantilla", CStr(.TemplateId), CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
                FieldsList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("AccountingSystemId", CStr(.AccountingSystemId), CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Numero))
            End With

            ' No Num_doc is sent, unlike in Update; the return value is whatever InsertinBook
            ' returns. This call is not wrapped in the try/catch pattern used by the read methods.
            Return CoreFoundation.eBOOK.DataLayer.Functions.InsertinBook(BookName, FieldsList, Nothing)
        End Function

        ''' <summary>
        ''' Se encarga de actualizar los datos de una configuracion en la captura.
        ''' </summary>
        ''' <param name="PolicyConfigInfo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Update(PolicyConfigInfo As CLS_PolicyConfigInfo) As Long
            ' Sends the same columns as Insert plus Num_doc, so both lists must be kept in step
            ' when a column is added.
            Dim FieldsList As New List(Of CoreFoundation.Common.DataLayer.CLS_FieldValues)

            With PolicyConfigInfo
                FieldsList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("FolioAct_Grupo", CStr(.ActualFolio), CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
                FieldsList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Book", CStr(.BookId), CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
                FieldsList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Code", .Code, CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Clave))
                FieldsList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Nombre", .Name, CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
                FieldsList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Estatus", CStr(CInt(.Status)), CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
                FieldsList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Plantilla", CStr(.TemplateId), CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Texto))
                FieldsList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("Num_doc", CStr(.Id), CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Numero))
                FieldsList.Add(New CoreFoundation.Common.DataLayer.CLS_FieldValues("AccountingSystemId", CStr(.AccountingSystemId), CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType.Numero))
            End With

            ' The record key passed to UpdateinBook is the absolute value of Id, so an Id of -7
            ' updates record 7.
            Return CoreFoundation.eBOOK.DataLayer.Functions.UpdateinBook(BookName, FieldsList, Nothing, Math.Abs(PolicyConfigInfo.Id))
        End Function

        ''' <summary>
        ''' Obtiene la tabla de datos para los grupos del book de polizas
        ''' </summary>
        ''' <param name="PolicyConfigInfo">Configuracion del book del generador de polizas.</param>
        ''' <param name="PolicyFieldList">Lista de campos de la configuracion, solo se usa para obtener el id del campo id captura y el campo por el cual se quiere agrupar</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetGroupHelpDocuments(PolicyConfigInfo As CLS_PolicyConfigInfo, PolicyFieldList As List(Of CLS_PolicyFieldConfigInfo)) As DataTable
            ' Returns one row per distinct combination of the group column and up to three summary
            ' columns for the records that belong to the given configuration.
            Dim result As DataTable = Nothing

            Try
                ' Both lookups take the first matching field in the list; a missing id-capture or
                ' group field is turned into an exception before any SQL is built.
                Dim idcapturaField As CLS_PolicyFieldConfigInfo = GetIdCapturaField(PolicyFieldList)
                If idcapturaField Is Nothing Then
                    Throw New Exception("No encontré el campo con el id de la captura contable.")
                End If
                Dim idcapturaColumnName As String = idcapturaField.FieldName

                Dim groupField As CLS_PolicyFieldConfigInfo = GetGroupField(PolicyFieldList)
                If groupField Is Nothing Then
                    Throw New Exception("No encontré el campo que configuró para agrupar los registros.")
                End If
                Dim groupColumnName As String = groupField.FieldName

                Dim resumman1 As String = "" '<- Es un campo de resumen de totales
                Dim resumman2 As String = "" '<- Es un campo de resumen de totales
                Dim resumman3 As String = "" '<- Es un campo de resumen de totales
                Dim resummancount As Integer = 0
                ' Collects summary columns from header fields (SectionType "E", any case) that are
                ' neither the id-capture nor the group field. Only the first three are kept: with
                ' header fields A, B, C, D in that order, resumman1..3 become A, B, C and D is
                ' ignored.
                If PolicyFieldList IsNot Nothing AndAlso PolicyFieldList.Count > 0 Then
                    For Each fcp As CLS_PolicyFieldConfigInfo In PolicyFieldList
                        If String.Compare(fcp.SectionType, "E", True) = 0 AndAlso
                           Not fcp.IsIdCaptura AndAlso Not fcp.IsGroup Then
                            If resummancount = 0 Then
                                resumman1 = fcp.FieldName
                            End If
                            If resummancount = 1 Then
                                resumman2 = fcp.FieldName
                            End If
                            If resummancount = 2 Then
                                resumman3 = fcp.FieldName
                            End If
                            resummancount += 1
                        End If
                    Next
                End If

                ' The table is resolved from the configuration's BookId, not from BookName, so the
                ' query reads the book the configuration points to rather than the configuration
                ' book.
                Dim tableName As String = CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName(PolicyConfigInfo.BookId, ConnectionString)
                Dim sql As New StringBuilder
                ' The select list and the group-by list are built from the same columns in the
                ' same order; a column added to one must also be added to the other or the
                ' statement becomes invalid SQL.
                sql.Append(String.Format("select {0}", groupColumnName))
                sql.Append(IIf(Not String.IsNullOrEmpty(resumman1), String.Format(", {0}", resumman1), ""))
                sql.Append(IIf(Not String.IsNullOrEmpty(resumman2), String.Format(", {0}", resumman2), ""))
                sql.Append(IIf(Not String.IsNullOrEmpty(resumman3), String.Format(", {0}", resumman3), ""))
                ' Rows are restricted to those whose id-capture column equals the configuration's
                ' Id. Example: group column Branch, one summary column Total, Id 4 gives "select
                ' Branch, Total from T where num_doc > 0 and IdCap = 4 group by Branch, Total".
                sql.Append(String.Format(" from {0} where num_doc > 0 and {1} = {2} ", tableName, idcapturaColumnName, PolicyConfigInfo.Id))
                sql.Append(String.Format("group by {0}", groupColumnName))
                sql.Append(IIf(Not String.IsNullOrEmpty(resumman1), String.Format(", {0}", resumman1), ""))
                sql.Append(IIf(Not String.IsNullOrEmpty(resumman2), String.Format(", {0}", resumman2), ""))
                sql.Append(IIf(Not String.IsNullOrEmpty(resumman3), String.Format(", {0}", resumman3), ""))

                result = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sql.ToString(), ConnectionString)
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_PolicyDAL.GetGroupHelpDocuments: {0}", ex.Message)

                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

            Return result
        End Function

        ''' <summary>
        ''' Se encarga de obtener el campo de id captura
        ''' </summary>
        ''' <param name="PolicyFieldList"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetIdCapturaField(PolicyFieldList As List(Of CLS_PolicyFieldConfigInfo)) As CLS_PolicyFieldConfigInfo
            ' Returns the first field flagged IsIdCaptura, or Nothing for a null list, an empty
            ' list or a list with no flagged field.
            Dim result As CLS_PolicyFieldConfigInfo = Nothing
            If PolicyFieldList IsNot Nothing AndAlso PolicyFieldList.Count > 0 Then
                For Each fcp As CLS_PolicyFieldConfigInfo In PolicyFieldList
                    If fcp.IsIdCaptura Then
                        result = fcp
                        Exit For
                    End If
                Next
            End If
            Return result
        End Function

        ''' <summary>
        ''' Se encarga de obtener el campo por el cual se genera el agrupamiento en la configuracion.
        ''' </summary>
        ''' <param name="PolicyFieldList"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetGroupField(PolicyFieldList As List(Of CLS_PolicyFieldConfigInfo)) As CLS_PolicyFieldConfigInfo
            ' Same search as GetIdCapturaField but on IsGroup; when several fields are flagged,
            ' the earlier one in the list wins.
            Dim result As CLS_PolicyFieldConfigInfo = Nothing
            If PolicyFieldList IsNot Nothing AndAlso PolicyFieldList.Count > 0 Then
                For Each fcp As CLS_PolicyFieldConfigInfo In PolicyFieldList
                    If fcp.IsGroup Then
                        result = fcp
                        Exit For
                    End If
                Next
            End If
            Return result
        End Function

        ''' <summary>
        ''' Se encarga de obtener la tabla de datos con el id y el nombre de la configuracion.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetSimpleHelpTable() As DataTable
            ' Returns only the Num_doc and Nombre columns, using the same positive num_doc filter
            ' as GetAllConfigurations, for id/name lists.
            Try
                Dim tableName As String = CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName(BookName, ConnectionString)
                Dim sqlstr As String = String.Format("select {0}, {1} from {2} where num_doc > 0;", "Num_doc", "Nombre", tableName)
                Return PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sqlstr, ConnectionString)
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_PolicyDAL.GetSimpleHelpTable: {0}", ex.Message)

                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Obtiene el siguiente folio de grupo.
        ''' </summary>
        ''' <param name="ConfigurationId">Papemetro de Id de la configuracion.</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetNextGroupFolio(ConfigurationId As Integer) As Integer
            ' Reads the current counter and advances it in one batch: a stored value of 5 returns
            ' 5 and leaves 6; a NULL counter returns 1 and leaves 2.
            Try
                Dim tableName As String = CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName(BookName, ConnectionString)
                Dim sqlstr As New StringBuilder

                sqlstr.AppendLine("declare @NextFolio int;")
                ' Runs before the update so the caller receives the value as it was before the
                ' increment.
                sqlstr.AppendLine(String.Format("select @NextFolio = isnull({0}, 1) from {1} where num_doc = {2};", "FolioAct_Grupo", tableName, ConfigurationId))
                ' The increment uses the same isnull default of 1 as the read, so a NULL counter
                ' ends up at 2, never at 1.
                sqlstr.AppendLine(String.Format("update {0} set {1} = isnull({1}, 1) + 1 where num_doc = {2};", tableName, "FolioAct_Grupo", ConfigurationId))
                sqlstr.AppendLine("select @NextFolio as NextFolio;")

                ' When no row has this num_doc, @NextFolio stays NULL, the scalar comes back as
                ' DBNull and CInt throws. That error is wrapped by the catch below.
                Return CInt(PROCNASA.DataAccess.SqlHelper.ExecuteScalar(sqlstr.ToString, ConnectionString))
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_PolicyDAL.GetAllConfigurations: {0}", ex.Message)

                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

    End Class
End Namespace
