' Reads and writes rows of the tree-structure configuration book, and reads and rewrites the
' parent links of the book that a configuration points to. Before each query the physical table is
' found through CLS_MAESTRA.GetHeaderTableName, either from the BookName constant or from a
' numeric book id. GetEntityObject(Row) maps a row to CLS_BookTreeStructCfgInfo and is reused by
' GetEntityObject(Id) and FindBy; each mapped row triggers a further lookup for its field list.
' Delete hides a row by negating num_doc, and FindBy, GetSimpleTreeView and both report queries
' keep only num_doc > 0. Rows shaped like GetSimpleTreeView's id/parentid output are what
' UpdateTreeHierarchy expects back.
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBOOK.DataLayer.InternalBooks

    ''' <summary>
    ''' Clase de acceso a datos para el libro (tabla) de Clases.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CLS_BookTreeStructCfg

        ''' <summary>
        ''' Logical book name, not a table name; every method that works on the configuration book
        ''' passes it to GetHeaderTableName to obtain the physical header table.
        ''' </summary>
        Public Const BookName As String = "TreeStructCfg_Sist"

        ''' <summary>
        ''' Shared by every query in this class and passed on to each CLS_MAESTRA instance created
        ''' here, so it must be set before any method is called.
        ''' </summary>
        Public Property ConnectionString As String

        Public Sub New()
            ' When the global configuration is missing or its connection string is empty, the
            ' property stays Nothing and the caller has to assign it after construction.
            If [GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
            End If
        End Sub

        ''' <summary>
        ''' Obtiene el elemento con ID indicado.
        ''' </summary>
        ''' <param name="Id"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetEntityObject(ByVal Id As Long) As CLS_BookTreeStructCfgInfo
            ' Stays Nothing when the header table cannot be resolved or no row matches, so callers
            ' must test for Nothing rather than expect an exception.
            Dim BookRow As CLS_BookTreeStructCfgInfo = Nothing

            Try
                Dim MaestraDAL As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                Dim HeaderBookName As String = MaestraDAL.GetHeaderTableName(BookName)
                If Not String.IsNullOrEmpty(HeaderBookName) Then

                    ' The query matches num_doc exactly and does not filter on num_doc > 0. After
                    ' Delete turns 42 into -42, GetEntityObject(42) finds nothing, while
                    ' GetEntityObject(-42) would still return the hidden row.
                    Dim sql As String = String.Format("select * from {0} where {1} = {2};", HeaderBookName, _
                                                      "num_doc", Id)
                    Dim RT As DataTable = SQLDisconectedSchema.ExecuteDatatable(sql, ConnectionString)
                    ' Only the first row is mapped; num_doc is used as the unique key.
                    If RT IsNot Nothing AndAlso RT.Rows.Count > 0 Then
                        Dim RW As DataRow = RT.Rows(0)
                        BookRow = GetEntityObject(RW)
                    End If
                End If
            Catch ex As Exception
                ' Failures are written to the console and then rethrown, so the caller still sees
                ' the exception.
                Console.WriteLine(String.Format("CLS_BookTreeStructCfg.GetEntityObject: {0}", ex.Message))
                Throw ex
            End Try
            Return BookRow
        End Function

        ''' <summary>
        ''' Crea una instancia del elemento de Tabla indicado.
        ''' </summary>
        ''' <param name="Row"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetEntityObject(ByVal Row As DataRow) As CLS_BookTreeStructCfgInfo
            Try
                Dim TreeStructCfg As New CLS_BookTreeStructCfgInfo
                ' A Nothing row is rejected by the exception thrown in the Else branch below,
                ' which the Catch logs and rethrows.
                If Row IsNot Nothing Then
                    With TreeStructCfg
                        If Not IsDBNull(Row.Item("num_doc")) Then .Id = Row.Item("num_doc")
                        ' The Allow flags are only ever cleared here. A stored 0 sets the flag to
                        ' False; a NULL or any non-zero value leaves it at the value a new
                        ' CLS_BookTreeStructCfgInfo starts with, and that default is what the
                        ' caller gets.
                        If Not IsDBNull(Row.Item("AllowAddNew")) AndAlso Row.Item("AllowAddNew") = 0 Then .AllowAddNew = False
                        If Not IsDBNull(Row.Item("AllowEdit")) AndAlso Row.Item("AllowEdit") = 0 Then .AllowEdit = False
                        If Not IsDBNull(Row.Item("AllowExportExcel")) AndAlso Row.Item("AllowExportExcel") = 0 Then .AllowExportExcel = False
                        If Not IsDBNull(Row.Item("AllowMoveTree")) AndAlso Row.Item("AllowMoveTree") = 0 Then .AllowMoveTree = False
                        If Not IsDBNull(Row.Item("AllowPrintPreview")) AndAlso Row.Item("AllowPrintPreview") = 0 Then .AllowPrintPreview = False
                        If Not IsDBNull(Row.Item("AllowDelete")) AndAlso Row.Item("AllowDelete") = 0 Then .AllowDelete = False
                        If Not IsDBNull(Row.Item("BookId")) Then .BookId = Row.Item("BookId")
                        ' These three text columns are read without a DBNull check;
                        ' DBNull.ToString gives an empty string, so a NULL becomes "" rather than
                        ' Nothing.
                        .Code = Row.Item("Code").ToString.Trim()
                        .Title = Row.Item("Title").ToString.Trim()
                        .ParentFieldName = Row.Item("ParentFieldName").ToString.Trim()
                        If Not IsDBNull(Row.Item("BookCategoryId")) Then .BookCategoryId = Row.Item("BookCategoryId")
                        If Not IsDBNull(Row.Item("IsAccountingCatalog")) Then .IsAccountingCatalog = Row.Item("IsAccountingCatalog")
                        If Not IsDBNull(Row.Item("CaracteresCuenta")) Then .AccountCaracterNumber = Row.Item("CaracteresCuenta")
                        ' The field list is loaded by a separate FindBy on
                        ' CLS_BookTreeStructFields, keyed on the Id read above. Mapping N rows
                        ' therefore costs N extra lookups. A row whose num_doc is NULL searches
                        ' with the default Id.
                        Dim FieldInfo As New CLS_BookTreeStructFieldInfo With {.TreeCfgId = TreeStructCfg.Id}
                        .FieldCfg = CLS_BookTreeStructFields.FindBy(FieldInfo)
                    End With
                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
                Return TreeStructCfg
            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_BookTreeStructCfg.GetEntityObject: {0}", ex.Message))
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Agrega un nuevo elemento al Libro
        ''' </summary>
        ''' <param name="TreeCfgInfo">Instancia del elemento a agregar</param>
        ''' <returns>Identificador del elemento agregado o 0 en caso de error.</returns>
        ''' <remarks></remarks>
        Public Function Insert(ByVal TreeCfgInfo As CLS_BookTreeStructCfgInfo) As Integer
            ' Uses the same column list as Update apart from num_doc, which is not sent here; the
            ' returned identifier is whatever Functions.InsertinBook yields.
            Try
                Dim RT As Integer = Nothing
                Dim listValues As New List(Of CLS_FieldValues)

                With TreeCfgInfo
                    listValues.Add(New CLS_FieldValues("BookId", .BookId, FieldType.Numero))
                    listValues.Add(New CLS_FieldValues("Code", .Code, FieldType.Clave))
                    listValues.Add(New CLS_FieldValues("Title", .Title, FieldType.Texto))
                    ' Booleans are stored as 1/0 integers. GetEntityObject(Row) reads them back by
                    ' testing for 0, so a round trip keeps True and False.
                    listValues.Add(New CLS_FieldValues("AllowAddNew", CType(IIf(.AllowAddNew, 1, 0), Integer), FieldType.Numero))
                    listValues.Add(New CLS_FieldValues("AllowEdit", CType(IIf(.AllowEdit, 1, 0), Integer), FieldType.Numero))
                    listValues.Add(New CLS_FieldValues("AllowExportExcel", CType(IIf(.AllowExportExcel, 1, 0), Integer), FieldType.Numero))
                    listValues.Add(New CLS_FieldValues("AllowMoveTree", CType(IIf(.AllowMoveTree, 1, 0), Integer), FieldType.Numero))
                    listValues.Add(New CLS_FieldValues("AllowPrintPreview", CType(IIf(.AllowPrintPreview, 1, 0), Integer), FieldType.Numero))
                    listValues.Add(New CLS_FieldValues("AllowDelete", CType(IIf(.AllowDelete, 1, 0), Integer), FieldType.Numero))
                    listValues.Add(New CLS_FieldValues("ParentFieldName", .ParentFieldName, FieldType.Texto))
                    listValues.Add(New CLS_FieldValues("BookCategoryId", .BookCategoryId, FieldType.Numero))
                    listValues.Add(New CLS_FieldValues("IsAccountingCatalog", CType(IIf(.IsAccountingCatalog, 1, 0), Integer), FieldType.Numero))
                    listValues.Add(New CLS_FieldValues("CaracteresCuenta", .AccountCaracterNumber, FieldType.Numero))

                End With

                ' Passes the logical BookName, not a resolved table name, and leaves table-name
                ' resolution to Functions.InsertinBook. Errors are logged and rethrown.
                RT = Functions.InsertinBook(BookName, listValues, Nothing, ConnectionString)
                Return RT
            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_BookTreeStructCfg.Insert: {0}", ex.Message))
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Actualiza los datos de la fila del libro.
        ''' </summary>
        ''' <param name="TreeCfgInfo">Instancia con los datos actualizados.</param>
        ''' <returns>Identificador del elemento</returns>
        ''' <remarks></remarks>
        Public Function Update(ByVal TreeCfgInfo As CLS_BookTreeStructCfgInfo) As Long
            ' Unlike the other methods, this one swallows every exception and returns -1, so
            ' callers must check the result instead of relying on a throw.
            Try
                Dim newId As Long = Nothing
                Dim listValues As New List(Of CLS_FieldValues)


                With TreeCfgInfo
                    ' The key travels both as a field value and as the Id argument of UpdateinBook
                    ' below.
                    listValues.Add(New CLS_FieldValues("num_doc", .Id, FieldType.Numero))
                    listValues.Add(New CLS_FieldValues("BookId", .BookId, FieldType.Numero))
                    listValues.Add(New CLS_FieldValues("Code", .Code, FieldType.Clave))
                    listValues.Add(New CLS_FieldValues("Title", .Title, FieldType.Texto))
                    listValues.Add(New CLS_FieldValues("AllowAddNew", CType(IIf(.AllowAddNew, 1, 0), Integer), FieldType.Numero))
                    listValues.Add(New CLS_FieldValues("AllowEdit", CType(IIf(.AllowEdit, 1, 0), Integer), FieldType.Numero))
                    listValues.Add(New CLS_FieldValues("AllowExportExcel", CType(IIf(.AllowExportExcel, 1, 0), Integer), FieldType.Numero))
                    listValues.Add(New CLS_FieldValues("AllowMoveTree", CType(IIf(.AllowMoveTree, 1, 0), Integer), FieldType.Numero))
                    listValues.Add(New CLS_FieldValues("AllowPrintPreview", CType(IIf(.AllowPrintPreview, 1, 0), Integer), FieldType.Numero))
                    listValues.Add(New CLS_FieldValues("AllowDelete", CType(IIf(.AllowDelete, 1, 0), Integer), FieldType.Numero))
                    listValues.Add(New CLS_FieldValues("ParentFieldName", .ParentFieldName, FieldType.Texto))
                    listValues.Add(New CLS_FieldValues("BookCategoryId", .BookCategoryId, FieldType.Numero))
                    listValues.Add(New CLS_FieldValues("IsAccountingCatalog", CType(IIf(.IsAccountingCatalog, 1, 0), Integer), FieldType.Numero))
                    listValues.Add(New CLS_FieldValues("CaracteresCuenta", .AccountCaracterNumber, FieldType.Numero))

                    ' The Long returned by UpdateinBook is passed straight through to the caller.
                    newId = Functions.UpdateinBook(BookName, listValues, Nothing, .Id, ConnectionString)
                End With

                Return newId
            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_BookTreeStructCfg.Update: {0}", ex.Message))
                Return -1
            End Try
        End Function

        ''' <summary>
        ''' Eliminación de un elemento de Clases, esta eliminación solocambia el identificador a negativo para ocultarlo de la vista.
        ''' </summary>
        ''' <param name="Id"></param>
        ''' <returns></returns>
        ''' <remarks>Enviar identificador a eliminar</remarks>
        Public Function Delete(ByVal Id As Integer) As Boolean
            ' This method has no Try/Catch, so exceptions from the table lookup or the update
            ' reach the caller unlogged.
            Dim MaestraDAL As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
            Dim HeaderBookName As String = MaestraDAL.GetHeaderTableName(BookName)
            If Not String.IsNullOrEmpty(HeaderBookName) Then

                ' Soft delete: multiplying by -1 turns num_doc 42 into -42, which every num_doc >
                ' 0 filter then hides. A second call with 42 matches no row and changes nothing. A
                ' call with -42 flips the row back to 42.
                Dim sql As String = String.Format("update {0} set num_doc = num_doc * (-1) where num_doc = {1};", _
                                                      HeaderBookName, _
                                                      Id)
                SqlHelper.ExecuteNonQuery(sql, ConnectionString)
                ' True only means the statement ran; it does not mean a row was affected.
                Return True
            End If

            ' Reached only when the header table name is empty.
            Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))

        End Function


        ''' <summary>
        ''' Realiza una búsqueda de las definiciones de campos que coinciden con los criterios establecidos en la 
        ''' instancia enviada en el párametro BookInfo
        ''' </summary>
        ''' <param name="TreeCfgInfo">Instancia que contiene los campos (propiedades) con los valores para aplicar el criterio de búsqueda</param>
        ''' <returns></returns>
        ''' <remarks>Los valores de los campos en la instancia enviada BookInfo como criterio de búsqueda deben de ser literales
        ''' es decir, no se tolera el uso de comodines.
        ''' </remarks>
        Public Function FindBy(ByVal TreeCfgInfo As CLS_BookTreeStructCfgInfo) As List(Of CLS_BookTreeStructCfgInfo)
            Try
                Dim RT As List(Of CLS_BookTreeStructCfgInfo) = Nothing
                If TreeCfgInfo IsNot Nothing Then
                    Dim MaestraDAL As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                    Dim HeaderBookName As String = MaestraDAL.GetHeaderTableName(BookName)
                    If Not String.IsNullOrEmpty(HeaderBookName) Then
                        ' A fresh instance supplies the "not set" value for each property. A
                        ' property equal to its default adds no criterion, so a search for the
                        ' default value itself (for example BookId equal to the default) cannot be
                        ' expressed.
                        Dim DefaultEntity As New CLS_BookTreeStructCfgInfo
                        Dim Where As New StringBuilder

                        With TreeCfgInfo
                            If .BookId <> DefaultEntity.BookId Then
                                ' Each criterion is prefixed with " and " once the clause is
                                ' non-empty. BookId = 5 and Code = "ABC" yield "BookId = 5 and
                                ' Code = 'ABC' and num_doc > 0".
                                If Where.ToString.Trim <> "" Then Where.Append(" and ")
                                Where.Append(String.Format("{0} = {1}", "BookId", .BookId))
                            End If

                            If .Id <> DefaultEntity.Id Then
                                If Where.ToString.Trim <> "" Then Where.Append(" and ")
                                Where.Append(String.Format("{0} = {1}", "num_doc", .Id))
                            End If

                            ' Title is compared trimmed and case-insensitively to decide whether
                            ' to filter, but the SQL compares the untrimmed value.
                            If .Title.Trim.ToUpper <> DefaultEntity.Title.Trim.ToUpper Then
                                If Where.ToString.Trim <> "" Then Where.Append(" and ")
                                Where.Append(String.Format("{0} = '{1}'", "Title", Funciones.sqlEscape(.Title)))
                            End If

                            ' Code and ParentFieldName skip the filter when they match the default
                            ' ignoring case. The Allow flags and IsAccountingCatalog never become
                            ' criteria.
                            If String.Compare(.Code, DefaultEntity.Code, True) <> 0 Then
                                If Where.ToString.Trim <> "" Then Where.Append(" and ")
                                Where.Append(String.Format("{0} = '{1}'", "Code", Funciones.sqlEscape(.Code)))
                            End If

                            If String.Compare(.ParentFieldName, DefaultEntity.ParentFieldName, True) <> 0 Then
                                If Where.ToString.Trim <> "" Then Where.Append(" and ")
                                Where.Append(String.Format("{0} = '{1}'", "ParentFieldName", Funciones.sqlEscape(.ParentFieldName)))
                            End If

                            If .BookCategoryId <> DefaultEntity.BookCategoryId Then
                                If Where.ToString.Trim <> "" Then Where.Append(" and ")
                                Where.Append(String.Format("{0} = {1}", "BookCategoryId", .BookCategoryId))
                            End If

                            If .AccountCaracterNumber <> DefaultEntity.AccountCaracterNumber Then
                                If Where.ToString.Trim <> "" Then Where.Append(" and ")
                                Where.Append(String.Format("{0} = {1}", "CaracteresCuenta", .AccountCaracterNumber))
                            End If

                        End With

                        ' Excluir los borrados.
                        If Where.ToString.Trim <> "" Then Where.Append(" and ")
                        ' This clause is always appended, so an instance with every property at
                        ' its default returns all non-deleted rows.
                        Where.Append(String.Format("{0} > 0", "num_doc"))

                        Dim sql As String = String.Format("select * from {0} where {1}", HeaderBookName, Where.ToString)
                        Dim dtTree As DataTable = SqlHelper.ExecuteDatatable(sql, ConnectionString)
                        ' When nothing matches, RT is still Nothing and the method returns Nothing
                        ' rather than an empty list.
                        If dtTree IsNot Nothing AndAlso dtTree.Rows.Count > 0 Then
                            Dim listEntity As New List(Of CLS_BookTreeStructCfgInfo)
                            For Each row As DataRow In dtTree.Rows
                                ' Each result row goes through GetEntityObject(Row), so each one
                                ' also loads its field configuration.
                                listEntity.Add(GetEntityObject(row))
                            Next
                            Return listEntity
                        End If
                    Else
                        Throw New Exception(String.Format("No pude encontrar la tabla de encabezado del book {0}", BookName))
                    End If
                Else
                    ' Reached only when TreeCfgInfo is Nothing. The Catch below logs this message
                    ' and rethrows it wrapped in a new exception with the method name prefixed.
                    Throw New Exception("No recibí una instacia de campos para organigrama.")
                End If
                Return RT
            Catch ex As Exception
                Dim StrEx As String = String.Format("CLS_BookTreeStructCfg.FindBy: {0}", ex.Message)
                Console.WriteLine(StrEx)
                Throw New Exception(StrEx)
            End Try
        End Function


        ''' <summary>
        ''' Devuelve una tabla (estructura Árbol) con id ( )
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetSimpleTreeView(ByVal BookId As Integer, ByVal ParentFieldName As String, ByVal FieldCfg As List(Of CLS_BookTreeStructFieldInfo)) As DataTable
            Try
                Dim RT As DataTable = Nothing
                ' FieldCfg must hold at least one entry, because its first entry sets the sort
                ' order below.
                If FieldCfg IsNot Nothing AndAlso FieldCfg.Count > 0 Then

                    Dim listFieldsSql As New StringBuilder
                    For Each field As CLS_BookTreeStructFieldInfo In FieldCfg
                        ' Each configured field becomes an extra bracket-quoted column after id
                        ' and parentid.
                        listFieldsSql.Append(String.Format(", {0}", QuoteIdentifier(field.FieldName), field.FieldDescription))
                    Next

                    Dim MaestraDAL As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                    ' Resolves the table through the numeric BookId overload, so this reads the
                    ' book being displayed as a tree, not the configuration book.
                    Dim HeaderBookName As String = MaestraDAL.GetHeaderTableName(BookId)
                    If Not String.IsNullOrEmpty(HeaderBookName) Then
                        Dim SqlFields As New StringBuilder

                        ' id and parentid are converted to bigint so that UpdateTreeHierarchy can
                        ' read them back with Convert.ToInt64. With FieldCfg [Name, Dept] and
                        ' parent field ParentId the query is "select convert(bigint, num_doc) as
                        ' id, convert(bigint, [ParentId]) as parentid, [Name], [Dept] from T where
                        ' num_doc > 0 order by [Name]".
                        SqlFields.Append(String.Format("select convert(bigint, {0}) as id, convert(bigint, {1}) as parentid", "num_doc", QuoteIdentifier(ParentFieldName)))
                        SqlFields.Append(listFieldsSql.ToString)
                        SqlFields.Append(String.Format(" from {0} ", HeaderBookName))

                        SqlFields.Append("where num_doc > 0 ")
                        SqlFields.Append(String.Format("order by {0} ", QuoteIdentifier(FieldCfg(0).FieldName)))
                        ' If the table name is empty, RT stays Nothing and the method returns
                        ' Nothing without throwing.
                        RT = SqlHelper.ExecuteDatatable(SqlFields.ToString(), ConnectionString)
                    End If
                Else
                    Throw New Exception("No recibí la lista de campos para generar el organigrama.")
                End If

                Return RT
            Catch ex As Exception
                Dim StrEx As String = String.Format("CLS_BookTreeStructCfg.GetSimpleTreeView: {0}", ex.Message)
                Console.WriteLine(StrEx)
                Throw New Exception(StrEx)
            End Try
        End Function

        ''' <summary>
        ''' Rewrites parent links of the book identified by BookId. Each row must carry the "id" and
        ''' "parentid" columns produced by GetSimpleTreeView.
        ''' </summary>
        Public Function UpdateTreeHierarchy(ByVal BookId As Integer, ByVal ParentFieldName As String, _
                                            ByVal Rows() As DataRow) As Boolean
            Try
                ' A Nothing array throws; an empty array returns True without touching the
                ' database.
                If Rows IsNot Nothing Then
                    If Rows.Length > 0 Then
                        Dim SQL As New StringBuilder()
                        Dim BookDAL As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                        Dim TableName As String = BookDAL.GetHeaderTableName(BookId)
                        For Each TreeRowID As DataRow In Rows
                            ' One update per row is appended to a single batch. Row {id 7,
                            ' parentid 3} adds "update T set [ParentId] = 3 where num_doc = 7;". A
                            ' DBNull in either column makes Convert.ToInt64 throw before anything
                            ' is sent.
                            SQL.Append(String.Format("update {0} set {1} = {2} ", TableName, QuoteIdentifier(ParentFieldName), Convert.ToInt64(TreeRowID("parentid"))))
                            SQL.Append(String.Format("where num_doc = {0};", Convert.ToInt64(TreeRowID("id"))))
                        Next

                        ' The whole batch goes to the server in one call, after every row has been
                        ' converted.
                        SqlHelper.ExecuteNonQuery(SQL.ToString(), ConnectionString)
                    End If

                    Return True
                Else
                    Throw New Exception("No recibí los parámetros necesarios para actualizar las jerarquías.")
                End If
            Catch ex As Exception
                Dim StrEx As String = String.Format("CLS_BookTreeStructCfg.UpdateTreeHierarchy: {0}", ex.Message)
                Console.WriteLine(StrEx)
                Throw New Exception(StrEx)
            End Try
        End Function

        ''' <summary>
        ''' Wraps a column name in square brackets and doubles any closing bracket, so "a]b" becomes
        ''' "[a]]b]". A Nothing name throws.
        ''' </summary>
        Private Shared Function QuoteIdentifier(ByVal Name As String) As String
            Return "[" & Name.Replace("]", "]]") & "]"
        End Function

        ''' <summary>
        ''' Reporte general del libro relacionado con la clase
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetSimpleReport() As DataTable
            Try
                Dim MaestraDAL As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                ' Returns every column of the configuration book's header table, excluding
                ' soft-deleted rows.
                Dim TreeTableName As String = MaestraDAL.GetHeaderTableName(CLS_BookTreeStructCfg.BookName)
                If Not String.IsNullOrEmpty(TreeTableName) Then
                    Dim SQL As New StringBuilder
                    With SQL
                        .AppendLine("SELECT * ")
                        .AppendLine(String.Format("FROM {0} ", TreeTableName))
                        .AppendLine("WHERE Num_Doc > 0;")
                    End With

                    Return SqlHelper.ExecuteDatatable(SQL.ToString(), ConnectionString)
                Else
                    ' Raised when the header table name is empty; the Catch below rewraps it with
                    ' a prefixed message.
                    Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", CLS_BookTreeStructCfg.BookName))
                End If
            Catch ex As Exception
                Dim StrEx As String = String.Format("CLS_IntegradorConfigDAL.GetSimpleReport: {0}", ex.Message)
                Console.WriteLine(StrEx)
                Throw New Exception(StrEx)
            End Try
        End Function

        ''' <summary>
        ''' Tabla simple (Id, Title) para mostrar en un DropDownList
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetSimpleHelpTable() As DataTable
            Try
                Dim MaestraDAL As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                ' Returns only num_doc and Title of non-deleted configuration rows, for list-style
                ' lookups.
                Dim TreeTableName As String = MaestraDAL.GetHeaderTableName(CLS_BookTreeStructCfg.BookName)
                If Not String.IsNullOrEmpty(TreeTableName) Then
                    Dim SQL As New StringBuilder
                    With SQL
                        .AppendLine(String.Format("SELECT {0}, {1}",
                                                  "num_doc",
                                                  "Title"))
                        .AppendLine(String.Format("FROM {0} ", TreeTableName))
                        .AppendLine("WHERE Num_Doc > 0;")
                    End With

                    ' The result is handed back unchanged; with no rows it is whatever
                    ' SqlHelper.ExecuteDatatable returns for an empty result.
                    Return SqlHelper.ExecuteDatatable(SQL.ToString(), ConnectionString)
                Else
                    Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", CLS_BookTreeStructCfg.BookName))
                End If
            Catch ex As Exception
                ' Errors are logged and rethrown with the same prefixed message used by
                ' GetSimpleReport.
                Dim StrEx As String = String.Format("CLS_IntegradorConfigDAL.GetSimpleReport: {0}", ex.Message)
                Console.WriteLine(StrEx)
                Throw New Exception(StrEx)
            End Try
        End Function


    End Class

End Namespace
