' Reads and writes the additional-information records of one eBOOK book, whose name is held in
' BookName. Loading, searching and the report each first ask GetHeaderTableName for the book's
' header table, then build SQL text and run it through SQLDisconectedSchema against
' CONFIG.SystemConnectionString. Inserts and updates instead hand lists of CLS_FieldValues to the
' eBOOK InsertinBook and UpdateinBook routines. Every result row is turned into an entity by the
' DataRow overload of GetEntityObject. Each method catches any exception, writes a message
' prefixed with its own name to the console and throws a new exception carrying only that message.
Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess


Namespace CRM.DataLayer

Public Class CLS_CustomerAdditionalDAL
    ''' <summary>
    ''' Book name shared by all methods: it is resolved to the header table for reads and passed by
    ''' name to InsertinBook and UpdateinBook for writes.
    ''' </summary>
    Public Const BookName As String = "iCRM_AdditionalInfo"

    ''' <summary>
    ''' Procedimiento para cargar los datos de un libro a una entidad relacionada de la base de datos
    ''' </summary>
    ''' <param name="Id">Parametro de tipo entero que indica el Identificador del registro que quiero recuperar</param>
    ''' <returns>La entidad con los datos de la consulta</returns>
    Public Shared Function GetEntityObject(ByVal Id As Integer) As CLS_CustomerAdditionalInfo
        Dim result As CLS_CustomerAdditionalInfo = Nothing

        Try

            ' An empty or Nothing table name is treated as a missing book and raises the exception
            ' in the Else branch.
            Dim tableName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
            If Not String.IsNullOrEmpty(tableName) Then
                ' Id is an Integer, so it is formatted straight into the SQL as a number. For
                ' example, Id 42 gives "where num_doc = 42".
                Dim query As String = String.Format("select * from {0} where num_doc = {1}", tableName, Id)
                Dim table As DataTable = SQL.SQLDisconectedSchema.ExecuteDatatable(query, CONFIG.SystemConnectionString)
                ' Only the first matching row is mapped. When nothing matches, result stays
                ' Nothing and is returned without error.
                If table IsNot Nothing AndAlso table.Rows.Count > 0 Then
                    ' Errors from the DataRow overload are already prefixed, so after this method
                    ' wraps them the message begins "CLS_CustomerAdditionalDAL.GetEntityObject:
                    ' CLS_CustomerAdditionalDAL.GetEntityObject: ...".
                    result = GetEntityObject(table.Rows(0))
                End If
            Else
                Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
            End If

        Catch ex As Exception
            Dim msg As String = String.Format("CLS_CustomerAdditionalDAL.GetEntityObject: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Procedimiento que carga los datos de un registro del libro especificado en una entidad relacionada
    ''' </summary>
    ''' <param name="Row">Parametro de tipo DataRow que contiene los datos del registro que estamos convirtiendo</param>
    ''' <returns>Un objeto de tipo CLS_CustomerAdditionalInfo, entidad de datos</returns>
    Public Shared Function GetEntityObject(ByVal Row As DataRow) As CLS_CustomerAdditionalInfo
        Try
            If Row IsNot Nothing Then
                Dim additional As New CLS_CustomerAdditionalInfo
                With additional
                    ' Numeric columns are copied only when not DBNull, so a null leaves the
                    ' property at whatever the new instance holds. A missing column makes the
                    ' DataRow indexer throw, and that error is rewrapped below.
                    If Not IsDBNull(Row("BookId")) Then .BookId = CInt(Row("BookId"))
                    If Not IsDBNull(Row("num_doc")) Then .Id = CInt(Row("num_doc"))
                    ' DBNull.ToString() yields an empty string, so null text columns become ""
                    ' rather than Nothing.
                    .PageDescription = Row("PageDescription").ToString().Trim()
                    .PageName = Row("PageName").ToString().Trim()
                    .RelationFieldName = Row("RelationField").ToString().Trim()
                    ' The stored integer is cast to eRelationType without range checking, so any
                    ' integer in the column is accepted.
                    If Not IsDBNull(Row("RelationType")) Then .RelationType = CType(CInt(Row("RelationType")), CLS_CustomerAdditionalInfo.eRelationType)
                    If Not IsDBNull(Row("ViewId")) Then .ViewId = CInt(Row("ViewId"))
                End With
                Return additional
            Else
                Throw New Exception("No recibí el parámetro correctamente.")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_CustomerAdditionalDAL.GetEntityObject: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Procedimiento para insertar un elemento en el libro de informacion adicional
    ''' </summary>
    ''' <returns>Un numero entero con el resultado de la insercion en el libro</returns>
    Public Shared Function Insert(Additional As CLS_CustomerAdditionalInfo) As Integer
        Try
            If Additional IsNot Nothing Then
                With Additional
                    Dim list As New List(Of CLS_FieldValues)
                    ' num_doc is not sent, and the value InsertinBook returns is handed back to
                    ' the caller unchanged. Numbers travel as strings and are tagged Numero, while
                    ' text is tagged Texto.
                    list.Add(New CLS_FieldValues("BookId", CStr(.BookId), ModEnums.FieldType.Numero))
                    list.Add(New CLS_FieldValues("PageDescription", .PageDescription, ModEnums.FieldType.Texto))
                    list.Add(New CLS_FieldValues("PageName", .PageName, ModEnums.FieldType.Texto))
                    list.Add(New CLS_FieldValues("RelationField", .RelationFieldName, ModEnums.FieldType.Texto))
                    list.Add(New CLS_FieldValues("RelationType", CStr(CInt(.RelationType)), ModEnums.FieldType.Numero))
                    list.Add(New CLS_FieldValues("ViewId", CStr(.ViewId), ModEnums.FieldType.Numero))
                    Return eBOOK.DataLayer.Functions.InsertinBook(BookName, list, Nothing)
                End With
            Else
                Throw New Exception("No recibí los parámetros para realizar esta operación.")
            End If
        Catch ex As Exception
            Dim msg = String.Format("CLS_CustomerAdditionalDAL.Insert: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Procedimiento que actualiza la informacion adicional en la base de datos
    ''' </summary>
    ''' <returns>Un numero entero que representa las filas afectadas por este proceso</returns>
    Public Shared Function Update(Additional As CLS_CustomerAdditionalInfo) As Integer
        Try
            If Additional IsNot Nothing Then
                With Additional
                    Dim list As New List(Of CLS_FieldValues)
                    ' num_doc appears both in the field list and as the Long key passed to
                    ' UpdateinBook, so .Id must hold the existing record number.
                    list.Add(New CLS_FieldValues("num_doc", CStr(.Id), ModEnums.FieldType.Numero))
                    list.Add(New CLS_FieldValues("BookId", CStr(.BookId), ModEnums.FieldType.Numero))
                    list.Add(New CLS_FieldValues("PageDescription", .PageDescription, ModEnums.FieldType.Texto))
                    list.Add(New CLS_FieldValues("PageName", .PageName, ModEnums.FieldType.Texto))
                    list.Add(New CLS_FieldValues("RelationField", .RelationFieldName, ModEnums.FieldType.Texto))
                    list.Add(New CLS_FieldValues("RelationType", CStr(CInt(.RelationType)), ModEnums.FieldType.Numero))
                    list.Add(New CLS_FieldValues("ViewId", CStr(.ViewId), ModEnums.FieldType.Numero))
                    ' The integer returned by UpdateinBook is passed back unchanged.
                    Return eBOOK.DataLayer.Functions.UpdateinBook(BookName, list, Nothing, CLng(.Id))
                End With
            Else
                Throw New Exception("No recibí los parámetros para realizar esta operación.")
            End If

        Catch ex As Exception
            Dim msg = String.Format("CLS_CustomerAdditionalDAL.Update: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Procedimiento para buscar informacion de la base de datos que cumpla con ciertos parametros
    ''' </summary>
    ''' <returns>Una coleccion con las entidades que se han encontrado en la Base de Datos</returns>
    Public Shared Function FindBy(Additional As CLS_CustomerAdditionalInfo) As List(Of CLS_CustomerAdditionalInfo)
        Dim result As List(Of CLS_CustomerAdditionalInfo) = Nothing
        Try
            If Additional IsNot Nothing Then
                Dim tableName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
                If Not String.IsNullOrEmpty(tableName) Then
                    ' A freshly constructed entity supplies the default values. Only properties of
                    ' Additional that differ from these defaults become filter conditions.
                    Dim find As CLS_CustomerAdditionalInfo = New CLS_CustomerAdditionalInfo()
                    Dim where As New Text.StringBuilder
                    Dim query As String
                    Dim table As DataTable

                    With Additional
                        If .BookId <> find.BookId Then
                            ' " and " is inserted only when a previous condition already exists,
                            ' so the first condition has no leading connector.
                            If Not String.IsNullOrEmpty(where.ToString.Trim) Then where.Append(" and ")
                            where.Append(String.Format("{0} = {1}", "BookId", .BookId))
                        End If

                        If .Id <> find.Id Then
                            If Not String.IsNullOrEmpty(where.ToString.Trim) Then where.Append(" and ")
                            where.Append(String.Format("{0} = {1}", "num_doc", .Id))
                        End If

                        ' Text properties are compared with the defaults after Trim and ToUpper,
                        ' so a value differing only in case or surrounding spaces adds no filter.
                        ' When a condition is added, the untrimmed value goes through sqlEscape
                        ' into a quoted literal.
                        If .PageDescription.Trim.ToUpper <> find.PageDescription.Trim.ToUpper Then
                            If Not String.IsNullOrEmpty(where.ToString.Trim) Then where.Append(" and ")
                            where.Append(String.Format("{0} = '{1}'", "PageDescription", sqlEscape(.PageDescription)))
                        End If

                        If .PageName.Trim.ToUpper <> find.PageName.Trim.ToUpper Then
                            If Not String.IsNullOrEmpty(where.ToString.Trim) Then where.Append(" and ")
                            where.Append(String.Format("{0} = '{1}'", "PageName", sqlEscape(.PageName)))
                        End If

                        If .RelationFieldName.Trim.ToUpper <> find.RelationFieldName.Trim.ToUpper Then
                            If Not String.IsNullOrEmpty(where.ToString.Trim) Then where.Append(" and ")
                            where.Append(String.Format("{0} = '{1}'", "RelationField", sqlEscape(.RelationFieldName)))
                        End If

                        ' ViewId is never used as a filter. The conditions come only from BookId,
                        ' Id, PageDescription, PageName, RelationField and RelationType.
                        If .RelationType <> find.RelationType Then
                            If Not String.IsNullOrEmpty(where.ToString.Trim) Then where.Append(" and ")
                            where.Append(String.Format("{0} = {1}", "RelationType", CInt(.RelationType)))
                        End If
                    End With

                    ' Joins the optional filters to the fixed condition. For example, BookId 5 and
                    ' RelationType 1 (assuming both differ from the defaults) give "BookId = 5 and
                    ' RelationType = 1 and num_doc > 0", and with no filters the clause is just
                    ' "num_doc > 0".
                    If Not String.IsNullOrEmpty(where.ToString()) Then
                        where.Append(" and ")
                    End If

                    ' Every search is limited to num_doc greater than zero, so rows with a zero or
                    ' negative document number are never returned.
                    where.Append("num_doc > 0")

                    query = String.Format("select * from {0} where {1} order by {2};", tableName, where.ToString(), "PageDescription")

                    table = SQL.SQLDisconectedSchema.ExecuteDatatable(query, CONFIG.SystemConnectionString)
                    ' An empty result leaves result as Nothing, not an empty list, so callers must
                    ' check for Nothing. Nothing is also returned when the table name cannot be
                    ' resolved, because that branch has no Else.
                    If table IsNot Nothing AndAlso table.Rows.Count > 0 Then
                        Dim list As New List(Of CLS_CustomerAdditionalInfo)

                        For Each row As DataRow In table.Rows
                            ' Each row is mapped by the DataRow overload, so one row that fails to
                            ' map aborts the whole search.
                            list.Add(GetEntityObject(row))
                        Next

                        result = list
                    End If
                End If
            Else
                Throw New Exception("No recibí una referencia del objeto Sales Office")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_CustomerAdditionalDAL.FindBy: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Procedimiento que ejecuta el querie para recuperar los datos de un reporte simple
    ''' </summary>
    ''' <returns>Un datatable con los datos del reporte</returns>
    Public Shared Function GetSimpleReport() As DataTable
        Try
            Dim tableName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
            If Not String.IsNullOrEmpty(tableName) Then
                Dim query As New Text.StringBuilder
                With query
                    .AppendLine("SELECT ")
                    ' Column names are passed as format arguments, so the resulting SQL selects
                    ' Additional.num_doc, and Book.des_bloq under the alias Book.
                    .AppendLine(String.Format("Additional.{0}, Book.{1} as Book, ", "num_doc", "des_bloq"))
                    .AppendLine(String.Format("Additional.{0}, Additional.{1}, ", "PageName", "PageDescription"))
                    ' RelationType is rendered as text: 0 becomes 'Uno a Uno' and any other value
                    ' becomes 'Uno a Muchos'.
                    .AppendLine(String.Format("Additional.{0}, case when Additional.{1} = 0 then 'Uno a Uno' else 'Uno a Muchos' end as RelationType ", "RelationField", "RelationType"))
                    .AppendLine(String.Format("from {0} Additional ", tableName))
                    ' A left outer join keeps additional rows whose BookId has no match in
                    ' dbconf_bloq. For those rows the Book column comes back null.
                    .AppendLine(String.Format("left outer join dbconf_bloq Book on (Additional.{0} = Book.cve_bloq) ", "BookId"))
                    ' As in FindBy, only rows with num_doc greater than zero are reported.
                    .AppendLine(String.Format("where Additional.{0} > 0;", "num_doc"))
                End With
                ' The DataTable from ExecuteDatatable is returned as is, with no check for Nothing
                ' or for empty results.
                Return SQL.SQLDisconectedSchema.ExecuteDatatable(query.ToString(), CONFIG.SystemConnectionString)

            Else
                Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", BookName))
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_CustomerAdditionalDAL.GetSimpleReport: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

End Class
End Namespace
