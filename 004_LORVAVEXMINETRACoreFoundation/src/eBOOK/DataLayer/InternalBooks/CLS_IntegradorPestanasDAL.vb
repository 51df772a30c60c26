Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA

Namespace eBOOK.DataLayer.InternalBooks
    ''' <summary>
    ''' Esta clase contiene los métodos para el Book de Integrador de Tabs (Pestañas)
    ''' </summary>
    Public Class CLS_IntegradorPestanasDAL

        ''' <summary>
        ''' Nombre del Book que se encuentra en la base de datos
        ''' </summary>
        ''' <remarks>El valor que tenga esta variable, debe de ser el cve_bloq en el Admin del Sistema</remarks>
        Public Const BookName As String = "iIntegradorPestanas"

        ''' <summary>
        ''' Backing field for ConnectionString. Every query and lookup in this class uses it.
        ''' </summary>
        Dim m_ConnectionString As String
        ''' <summary>
        ''' Cadena de conexión a la base de datos
        ''' </summary>
        ''' <remarks>Este objeto llena este valor con la conexión que trae la variable global</remarks>
        Public Property ConnectionString As String
            Get
                Return m_ConnectionString
            End Get
            Set(value As String)
                m_ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' Constructor de la clase
        ''' </summary>
        ''' <remarks>Llenamos automáticamente la cadena de conexión de la aplicación</remarks>
        Public Sub New()
            'Obtenemos la conexión de la variable global
            If Not [GLOBAL].CONFIG Is Nothing Then
                ' When the global configuration is missing or its connection string is empty,
                ' ConnectionString stays unset. The caller must then assign it before any query.
                If Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                    ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
                End If
            End If
        End Sub

        ''' <summary>
        ''' Obtiene un registro del Modelo
        ''' </summary>
        ''' <param name="Id">Identificador del registro en la tabla</param>
        ''' <returns>Un objeto con la información encontrada</returns>
        ''' <remarks>Búsqueda directa</remarks>
        Public Function GetEntityObject(ByVal Id As Integer) As CLS_IntegradorPestanasInfo
            ' Stays Nothing when the lookup finds no row.
            Dim ResultObject As CLS_IntegradorPestanasInfo = Nothing

            Try
                Dim oMaestra = New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                ' The physical table name is looked up from BookName on every call. It is not kept
                ' between calls.
                Dim HeaderTableName As String = oMaestra.GetHeaderTableName(BookName)

                If Not String.IsNullOrEmpty(HeaderTableName) Then
                    ' Id is an Integer, so it is formatted straight into the statement.
                    Dim StrSQL As String = String.Format("select * from {0} where num_doc = {1}", HeaderTableName, Id)
                    Dim dt = SqlHelper.ExecuteDatatable(StrSQL, ConnectionString)
                    ' Returns Nothing when the id has no row. Only the first row is mapped.
                    If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                        'Asignamos lo que nos traiga el GET
                        ResultObject = GetEntityObject(dt.Rows(0))
                    End If
                Else
                    ' This is thrown inside the Try, so the caller receives
                    ' "CLS_IntegradorPestanasDAL.GetEntityObject: No encontré la tabla de
                    ' encabezado del book iIntegradorPestanas".
                    Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
                End If
            Catch ex As Exception
                Dim message As String = String.Format("CLS_IntegradorPestanasDAL.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(message)
                ' Every method rethrows as a plain Exception carrying only the prefixed message.
                ' Callers can't catch by the original exception type.
                Throw New Exception(message)
            End Try

            Return ResultObject
        End Function

        ''' <summary>
        ''' Obtiene el TabId de Integrador por el IntegradorId y el Nombre de Pestaña
        ''' </summary>
        ''' <param name="idIntegrador">Cve de la Configuración en la que se encuentra actualmente el Book Integrador (pivote)</param>
        ''' <param name="PageName">Nombre de Pestaña (PageName) a buscar</param>
        ''' <returns>Cve del Tab (Pestaña) del Book>4x que muestre los datos de a que Book Integrador se deben ligar sus hijos</returns>
        Public Function GetTabId_ByIntregadorIdAndTabName(ByVal idIntegrador As Integer, ByVal PageName As String) As Integer
            ' 0 is returned when no tab matches the configuration and page name.
            Dim ResultObject As Integer = 0

            Try
                Dim oMaestra = New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                Dim HeaderTableName As String = oMaestra.GetHeaderTableName(BookName)

                If Not String.IsNullOrEmpty(HeaderTableName) Then
                    Dim StrSQL As String = String.Format("SELECT * FROM {0} WHERE IdConfiguracion = {1} AND PageName ='{2}'", _
                                            HeaderTableName, idIntegrador, Funciones.sqlEscape(If(PageName, String.Empty)))
                    Dim dt = SqlHelper.ExecuteDatatable(StrSQL, ConnectionString)
                    If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                        ' ResultObject is an Integer, so the trimmed text of num_doc is converted
                        ' implicitly. A value that is not numeric throws here, and the caller sees
                        ' it as a GetTabId_ByIntregadorIdAndTabName error. Only the first matching
                        ' row is used.
                        ResultObject = dt.Rows(0)("num_doc").ToString.Trim
                        ResultObject = ResultObject
                    End If
                Else
                    Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
                End If
            Catch ex As Exception
                Dim message As String = String.Format("CLS_IntegradorPestanasDAL.GetTabId_ByIntregadorIdAndTabName: {0}", ex.Message)
                Console.WriteLine(message)
                Throw New Exception(message)
            End Try

            Return ResultObject
        End Function

        ''' <summary>
        ''' Obtiene un objeto con información del Modelo a partir de un DataRow
        ''' </summary>
        ''' <param name="Row">DataRow con la información</param>
        ''' <returns>CLS_IntegradorPestanasInfo con la información proveniente de un DataRow</returns>
        Public Function GetEntityObject(ByVal Row As DataRow) As CLS_IntegradorPestanasInfo
            ' Every column named below must exist in the row. A missing column throws, and the
            ' whole load fails.
            Try
                'Validamos si tenemos un objeto
                If Not Row Is Nothing Then
                    'Si tenemos información, creamos el ResultSet
                    Dim ResultObject As New CLS_IntegradorPestanasInfo

                    'Instanciamos el objeto de resultados y lo manipulamos
                    With ResultObject
                        'Verificamos si tenemos identificador del Book (opcional)
                        If Not IsDBNull(Row.Item("BookId")) Then .BookId = CInt(Row.Item("BookId"))

                        'Vemos si tenemos el identificador del registro en la base de datos
                        If Not IsDBNull(Row.Item("num_doc")) Then .Id = CInt(Row.Item("num_doc"))

                        'Llenamos los campos
                        .PageDescription = Row.Item("PageDescription").ToString.Trim
                        ' A DBNull text column becomes an empty string through ToString, so these
                        ' three properties are never DBNull after mapping.
                        .PageName = Row("PageName").ToString.Trim
                        .RelationFieldName = Row("RelationField").ToString.Trim

                        'Verificamos si tenemos tipo de relación (opcional)
                        If Not IsDBNull(Row.Item("RelationType")) Then .RelationType = CInt(Row.Item("RelationType"))

                        'Verificamos si tenemos clave de configuración (opcional)
                        If Not IsDBNull(Row.Item("IdConfiguracion")) Then .IdConfiguracion = CInt(Row.Item("IdConfiguracion"))

                        'Verificamos si tenemos clave del View (opcional)
                        If Not IsDBNull(Row.Item("ViewId")) Then .ViewId = CInt(Row.Item("ViewId"))

                        'Verificamos si tenemos el indice de visualización
                        If Not IsDBNull(Row.Item("OrderIndex")) Then .OrderIndex = CInt(Row.Item("OrderIndex"))

                        'Verificamos si tenemos Campo Padre de Relación
                        If Not IsDBNull(Row.Item("CampoPadreRelacional")) Then .CampoPadreRelacional = CStr(Row.Item("CampoPadreRelacional"))
                    End With

                    'Regresamos el objeto procesado
                    Return ResultObject
                Else
                    ' A Nothing row is rejected rather than returning an empty object.
                    Throw New Exception("No recibí el parámetro correctamente.")
                End If
            Catch ex As Exception
                Dim message As String = String.Format("CLS_IntegradorPestanasDAL.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(message)
                Throw New Exception(message)
            End Try
        End Function

        ''' <summary>
        ''' Inserta un registro en la Base de Datos
        ''' </summary>
        ''' <param name="Additional">Objeto a guardar</param>
        ''' <returns>Cve del Objeto</returns>
        Public Function Insert(ByVal Additional As CLS_IntegradorPestanasInfo) As Integer
            ' These column names must match the ones GetEntityObject reads. Otherwise a saved
            ' value is not read back. RelationType is stored as its numeric value.
            Try
                'Validamos si tenemos información que guardar
                If Not Additional Is Nothing Then
                    'Pedimos la inserción
                    Return Functions.InsertinBook(BookName, New List(Of CLS_FieldValues) From {
                        New CLS_FieldValues("BookId", Additional.BookId, FieldType.Numero),
                        New CLS_FieldValues("PageDescription", Additional.PageDescription, FieldType.Texto),
                        New CLS_FieldValues("PageName", Additional.PageName, FieldType.Texto),
                        New CLS_FieldValues("RelationField", Additional.RelationFieldName, FieldType.Texto),
                        New CLS_FieldValues("RelationType", CInt(Additional.RelationType), FieldType.Numero),
                        New CLS_FieldValues("IdConfiguracion", Additional.IdConfiguracion, FieldType.Numero),
                        New CLS_FieldValues("ViewId", Additional.ViewId, FieldType.Numero),
                        New CLS_FieldValues("OrderIndex", Additional.OrderIndex, FieldType.Numero),
                        New CLS_FieldValues("CampoPadreRelacional", Additional.CampoPadreRelacional, FieldType.Texto)
                    }, Nothing, ConnectionString)
                Else
                    ' A Nothing object is rejected before anything is written.
                    Throw New Exception("No recibí los parámetros para realizar esta operación.")
                End If
            Catch ex As Exception
                Dim message As String = String.Format("CLS_IntegradorPestanasDAL.Insert: {0}", ex.Message)
                Console.WriteLine(message)
                Throw New Exception(message)
            End Try
        End Function

        ''' <summary>
        ''' Actualiza un registro en la Base de Datos
        ''' </summary>
        ''' <param name="Additional">Objeto a actualizar</param>
        ''' <returns>Cve del Objeto</returns>
        Public Function Update(ByVal Additional As CLS_IntegradorPestanasInfo) As Integer
            ' Additional.Id is sent both as the num_doc field and as the key of the record to
            ' update. It must hold the id of an existing record.
            Try
                'Validamos si tenemos información que guardar
                If Not Additional Is Nothing Then
                    'Pedimos la actualización
                    Return Functions.UpdateinBook(BookName, New List(Of CLS_FieldValues) From {
                        New CLS_FieldValues("num_doc", Additional.Id, FieldType.Numero),
                        New CLS_FieldValues("BookId", Additional.BookId, FieldType.Numero),
                        New CLS_FieldValues("PageDescription", Additional.PageDescription, FieldType.Texto),
                        New CLS_FieldValues("PageName", Additional.PageName, FieldType.Texto),
                        New CLS_FieldValues("RelationField", Additional.RelationFieldName, FieldType.Texto),
                        New CLS_FieldValues("RelationType", CInt(Additional.RelationType), FieldType.Numero),
                        New CLS_FieldValues("IdConfiguracion", Additional.IdConfiguracion, FieldType.Numero),
                        New CLS_FieldValues("ViewId", Additional.ViewId, FieldType.Numero),
                        New CLS_FieldValues("OrderIndex", Additional.OrderIndex, FieldType.Numero),
                        New CLS_FieldValues("CampoPadreRelacional", Additional.CampoPadreRelacional, FieldType.Texto)
                    }, Nothing, Additional.Id, ConnectionString)
                Else
                    Throw New Exception("No recibí los parámetros para realizar esta operación.")
                End If
            Catch ex As Exception
                Dim message As String = String.Format("CLS_IntegradorPestanasDAL.Update: {0}", ex.Message)
                Console.WriteLine(message)
                Throw New Exception(message)
            End Try
        End Function

        ''' <summary>
        ''' Obtiene un conjunto de registros del modelo filtrados por un objeto del mismo modelo
        ''' </summary>
        ''' <param name="Additional">Información sobre la cual filtraremos</param>
        ''' <returns>Un conjunto de objetos con la información encontrada</returns>
        ''' <remarks>Filtrado automático para el objeto generado</remarks>
        Public Function FindBy(ByVal Additional As CLS_IntegradorPestanasInfo) As List(Of CLS_IntegradorPestanasInfo)
            ' Stays Nothing unless at least one row is found.
            Dim ResultObject As List(Of CLS_IntegradorPestanasInfo) = Nothing

            Try
                'Validamos si tenemos un objeto
                If Not Additional Is Nothing Then

                    Dim oMaestra = New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                    Dim HeaderTableName As String = oMaestra.GetHeaderTableName(BookName)

                    ' Unlike the other lookups, an empty header table name here raises no error.
                    ' FindBy then returns Nothing.
                    If Not String.IsNullOrEmpty(HeaderTableName) Then
                        ' A fresh instance supplies the "not set" value for every criterion. A
                        ' property equal to its default adds no filter, so a default value itself
                        ' can never be searched for.
                        Dim SoloValoresDefault = New CLS_IntegradorPestanasInfo
                        Dim WhereClause As New StringBuilder
                        With Additional
                            If Not .BookId = SoloValoresDefault.BookId Then
                                ' The builder is empty only before the first criterion, so only
                                ' later criteria get " and ".
                                If Not String.IsNullOrEmpty(WhereClause.ToString.Trim) Then WhereClause.Append(" and ")
                                WhereClause.Append(String.Format("{0} = {1}", "BookId", .BookId))
                            End If

                            'Pedimos el identificador único del registro
                            If Not .Id = SoloValoresDefault.Id Then
                                If Not String.IsNullOrEmpty(WhereClause.ToString.Trim) Then WhereClause.Append(" and ")
                                WhereClause.Append(String.Format("{0} = {1}", "num_doc", .Id))
                            End If

                            ' The comparison with the default ignores case and surrounding spaces,
                            ' but the filter below uses the value as given. A text property left
                            ' as Nothing throws on Trim and surfaces as a FindBy error.
                            If Not .PageDescription.Trim.ToUpper = SoloValoresDefault.PageDescription.Trim.ToUpper Then
                                If Not String.IsNullOrEmpty(WhereClause.ToString.Trim) Then WhereClause.Append(" and ")
                                WhereClause.Append(String.Format("{0} = '{1}'", "PageDescription", Funciones.sqlEscape(.PageDescription)))
                            End If

                            'Pedimos el Nombre de la Pestaña
                            If Not .PageName.Trim.ToUpper = SoloValoresDefault.PageName.Trim.ToUpper Then
                                If Not String.IsNullOrEmpty(WhereClause.ToString.Trim) Then WhereClause.Append(" and ")
                                WhereClause.Append(String.Format("{0} = '{1}'", "PageName", Funciones.sqlEscape(.PageName)))
                            End If

                            'Pedimos el Campo Relacional del Padre
                            If Not .RelationFieldName.Trim.ToUpper = SoloValoresDefault.RelationFieldName.Trim.ToUpper Then
                                If Not String.IsNullOrEmpty(WhereClause.ToString.Trim) Then WhereClause.Append(" and ")
                                WhereClause.Append(String.Format("{0} = '{1}'", "RelationField", Funciones.sqlEscape(.RelationFieldName)))
                            End If

                            'Pedimos el Tipo de Relación con su Padre
                            If Not .RelationType = SoloValoresDefault.RelationType Then
                                If Not String.IsNullOrEmpty(WhereClause.ToString.Trim) Then WhereClause.Append(" and ")
                                WhereClause.Append(String.Format("{0} = {1}", "RelationType", CInt(.RelationType)))
                            End If

                            'Pedimos la Clave de la Configuración
                            If Not .IdConfiguracion = SoloValoresDefault.IdConfiguracion Then
                                If Not String.IsNullOrEmpty(WhereClause.ToString.Trim) Then WhereClause.Append(" and ")
                                WhereClause.Append(String.Format("{0} = {1}", "IdConfiguracion", .IdConfiguracion))
                            End If

                            'Pedimos el Index de Orden
                            If Not .OrderIndex = SoloValoresDefault.OrderIndex Then
                                If Not String.IsNullOrEmpty(WhereClause.ToString.Trim) Then WhereClause.Append(" and ")
                                WhereClause.Append(String.Format("{0} = {1}", "OrderIndex", .OrderIndex))
                            End If

                        End With

                        ' num_doc > 0 is always appended, so the where clause is never empty. For
                        ' example, BookId 5 and PageName "Datos" give "BookId = 5 and PageName =
                        ' 'Datos' and num_doc > 0". ViewId and CampoPadreRelacional are never used
                        ' as filters.
                        If Not String.IsNullOrEmpty(WhereClause.ToString) Then WhereClause.Append(" and ")
                        WhereClause.Append("num_doc > 0") 'Esta seccion la agregamos automáticamente para filtrar registros válidos

                        ' Results come ordered by OrderIndex. Rows with equal OrderIndex have no
                        ' guaranteed order between them.
                        Dim StrSQL As String = String.Format("select * from {0} where {1} order by {2};", HeaderTableName, WhereClause.ToString, "OrderIndex")

                        Dim dt = SqlHelper.ExecuteDatatable(StrSQL, ConnectionString)
                        ' When no rows match, the method returns Nothing, not an empty list.
                        ' Callers must check for Nothing.
                        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                            'Creamos el objeto que contendrá los resultados correspondientes
                            Dim SearchResult = New List(Of CLS_IntegradorPestanasInfo)

                            'Iteramos el datatable para responder los objetos solicitados
                            For Each Row As DataRow In dt.Rows
                                ' One row that fails to map aborts the whole search. No partial
                                ' list is returned.
                                SearchResult.Add(GetEntityObject(Row))
                            Next

                            'Regresamos el objeto inicializado con los datos requeridos
                            Return SearchResult
                        End If
                    End If
                Else
                    Throw New Exception("No recibí una referencia del objeto Sales Office")
                End If
            Catch ex As Exception
                Dim message As String = String.Format("CLS_IntegradorPestanasDAL.FindBy: {0}", ex.Message)
                Console.WriteLine(message)
                Throw New Exception(message)
            End Try

            Return ResultObject
        End Function

        ''' <summary>
        ''' Obtiene todos los registros del modelo en un reporte simple
        ''' </summary>
        ''' <returns>Un DataTable con la información</returns>
        ''' <remarks>Proceso automático</remarks>
        Public Function GetSimpleReport() As DataTable
            Try
                Dim oMaestra = New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                Dim HeaderTableName As String = oMaestra.GetHeaderTableName(BookName)

                If Not String.IsNullOrEmpty(HeaderTableName) Then
                    Dim StrSQL As New StringBuilder

                    'Realizamos la consulta que recibe los datos
                    With StrSQL
                        ' The report returns display columns only, without BookId or ViewId. It
                        ' cannot be passed to GetEntityObject.
                        .AppendLine(String.Format("select Additional.{0}, ", "IdConfiguracion"))
                        .AppendLine(String.Format("Additional.{0}, Book.{1} as Book, ", "num_doc", "des_bloq"))
                        .AppendLine(String.Format("Additional.{0}, Additional.{1}, ", "PageName", "PageDescription"))
                        ' Only 0 is shown as 'Uno a Uno'. Any other value, including NULL (NULL =
                        ' 0 is not true), is shown as 'Uno a Muchos'. This RelationType column is
                        ' text and replaces the numeric value.
                        .AppendLine(String.Format("Additional.{0}, case when Additional.{1} = 0 then 'Uno a Uno' else 'Uno a Muchos' end as RelationType, ", "RelationField", "RelationType"))
                        .AppendLine(String.Format("Additional.{0} ", "OrderIndex"))
                        .AppendLine(String.Format("from {0} Additional ", HeaderTableName))
                        ' The left join keeps tabs whose BookId has no row in dbconf_bloq. Their
                        ' Book column is then NULL.
                        .AppendLine(String.Format("left outer join dbconf_bloq Book on (Additional.{0} = Book.cve_bloq) ", "BookId"))
                        .AppendLine(String.Format("where Additional.{0} > 0", "num_doc"))
                        .AppendLine(String.Format("order by Additional.{0};", "OrderIndex"))
                    End With


                    'Ejecutamos el Select y regresamos el resultado solicitado
                    Return SqlHelper.ExecuteDatatable(StrSQL.ToString, ConnectionString)
                Else
                    Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", BookName))
                End If
            Catch ex As Exception
                Dim message As String = String.Format("CLS_IntegradorPestanasDAL.GetSimpleReport: {0}", ex.Message)
                Console.WriteLine(message)
                Throw New Exception(message)
            End Try
        End Function

        ''' <summary>
        ''' Obtiene todos los registros por IdConfig del modelo en un reporte simple
        ''' </summary>
        ''' <returns>Un DataTable con la información</returns>
        ''' <remarks>Proceso automático</remarks>
        Public Function GetSimpleReportByIdConfig(ByVal idConfig As Integer) As DataTable
            Try
                Dim oMaestra = New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                Dim HeaderTableName As String = oMaestra.GetHeaderTableName(BookName)

                If Not String.IsNullOrEmpty(HeaderTableName) Then
                    Dim StrSQL As New StringBuilder

                    'Realizamos la consulta que recibe los datos
                    With StrSQL
                        .AppendLine(String.Format("SELECT Additional.{0}, ", "IdConfiguracion"))
                        .AppendLine(String.Format("Additional.{0}, Book.{1} as Book, ", "num_doc", "des_bloq"))
                        .AppendLine(String.Format("Additional.{0}, Additional.{1}, ", "PageName", "PageDescription"))
                        .AppendLine(String.Format("Additional.{0}, case when Additional.{1} = 0 then 'Uno a Uno' else 'Uno a Muchos' end as RelationType, ", "RelationField", "RelationType"))
                        .AppendLine(String.Format("Additional.{0} ", "OrderIndex"))
                        .AppendLine(String.Format("FROM {0} Additional ", HeaderTableName))
                        .AppendLine(String.Format("left outer join dbconf_bloq Book on (Additional.{0} = Book.cve_bloq) ", "BookId"))
                        .AppendLine(String.Format("WHERE Additional.{0} > 0", "num_doc"))
                        ' idConfig is an Integer, so it is formatted straight into the statement.
                        ' Rows with num_doc of 0 or less are still excluded.
                        .AppendLine(String.Format("AND  Additional.{0} = {1} ", "IdConfiguracion", idConfig))
                        .AppendLine(String.Format("ORDER BY Additional.{0};", "OrderIndex"))
                    End With


                    'Ejecutamos el Select y regresamos el resultado solicitado
                    Return SqlHelper.ExecuteDatatable(StrSQL.ToString, ConnectionString)
                Else
                    Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", BookName))
                End If
            Catch ex As Exception
                ' Failures here carry the GetSimpleReport prefix, the same as the unfiltered
                ' report.
                Dim message As String = String.Format("CLS_IntegradorPestanasDAL.GetSimpleReport: {0}", ex.Message)
                Console.WriteLine(message)
                Throw New Exception(message)
            End Try
        End Function

    End Class
End Namespace
