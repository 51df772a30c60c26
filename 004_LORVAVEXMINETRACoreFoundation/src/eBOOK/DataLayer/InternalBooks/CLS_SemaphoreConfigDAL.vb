' Reads and writes semaphore configuration records kept in the header table of the internal book
' named by BookName, and converts between table rows and CLS_SemaphoreConfigInfo objects. Each
' operation first resolves the physical table through CLS_MAESTRA.GetHeaderTableName, using the
' instance's ConnectionString, which the constructor seeds from the global system configuration.
' Lookups by id or code, FindBy and the simple report all pass rows through the DataRow overload
' of GetEntityObject, while Insert and Update hand a field list to the shared book functions.
' Deletion is logical: Delete negates num_doc, and the code-based lookups, GetId, FindBy and the
' report only select rows whose num_doc is above zero.
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer

Namespace eBOOK.DataLayer.InternalBooks
    ''' <summary>
    ''' Clase para realizar las operaciones de base de datos para el libro de configuracion de semaforo.
    ''' </summary>
    Public Class CLS_SemaphoreConfigDAL

        ''' <summary>
        ''' Book key passed to CLS_MAESTRA.GetHeaderTableName and to the shared insert and update
        ''' functions to locate this book's table.
        ''' </summary>
        Public Const BookName As String = "iSemaphoreConfig"

        ''' <summary>
        ''' Backing field for ConnectionString; it stays Nothing when the constructor finds no
        ''' usable global connection string.
        ''' </summary>
        Private m_ConnectionString As String

        ''' <summary>
        ''' Cadena de conexión a la bdd donde se almacenan los datos
        ''' de los libros internos..
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                Return m_ConnectionString
            End Get
            Set(ByVal value As String)
                m_ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' Copies the global system connection string only when the global config exists and the
        ''' string is non-empty; otherwise callers must assign ConnectionString before any query
        ''' runs.
        ''' </summary>
        Public Sub New()
            If PROCNASA.GLOBAL.CONFIG IsNot Nothing Then
                If Not String.IsNullOrEmpty(PROCNASA.GLOBAL.CONFIG.SystemConnectionString) Then
                    Me.ConnectionString = PROCNASA.GLOBAL.CONFIG.SystemConnectionString
                End If
            End If
        End Sub

        ''' <summary>
        ''' Función que retornará el objeto de configuración de semáforo actual.
        ''' Utiliza el NumDoc del registro para traerlo.
        ''' </summary>
        ''' <param name="Id">Número de documento del objeto</param>
        ''' <returns></returns>
        Public Function GetEntityObject(ByVal Id As Integer) As EntityObjects.InternalBooks.CLS_SemaphoreConfigInfo
            Dim Temp As EntityObjects.InternalBooks.CLS_SemaphoreConfigInfo = Nothing
            Try
                ' The header table name is looked up again on every call, through a CLS_MAESTRA
                ' that shares this object's connection string.
                Dim headertable As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
                Dim headerTableName As String = headertable.GetHeaderTableName(BookName)

                If Not String.IsNullOrEmpty(headerTableName) Then
                    ' The id is formatted as an integer literal and, unlike the code lookup, there
                    ' is no num_doc > 0 condition. After Delete(7) turns num_doc 7 into -7,
                    ' GetEntityObject(7) returns Nothing while GetEntityObject(-7) still returns
                    ' the row.
                    Dim Query As String = String.Format("select * from {0} where num_doc = {1}", headerTableName, Id)
                    Dim TablaTemp = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(Query, Me.ConnectionString)
                    If (TablaTemp IsNot Nothing) Then
                        If (TablaTemp.Rows.Count > 0) Then
                            ' Only the first row is converted; when the query returns no rows Temp
                            ' stays Nothing, and the caller receives Nothing rather than an
                            ' exception.
                            Temp = Me.GetEntityObject(TablaTemp.Rows(0))
                        End If
                    End If
                Else
                    Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
                End If
            Catch ex As Exception
                ' Every failure, including the missing-table exception thrown above, is rethrown
                ' as a plain Exception carrying only the message with this method's prefix. A
                ' failure inside the DataRow overload therefore arrives with two prefixes, one
                ' from each level.
                Dim msg As String = (String.Format("CLS_SemaphoreConfigDAL.GetEntityObject: {0}", ex.Message))
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return Temp
        End Function

        Public Function GetEntityObject(ByVal Code As String) As EntityObjects.InternalBooks.CLS_SemaphoreConfigInfo
            Dim Temp As EntityObjects.InternalBooks.CLS_SemaphoreConfigInfo = Nothing
            Try
                Dim headertable As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
                Dim headerTableName As String = headertable.GetHeaderTableName(BookName)

                If Not String.IsNullOrEmpty(headerTableName) Then
                    ' Single quotes in the code are doubled, so O'Brien becomes 'O''Brien'. The
                    ' num_doc > 0 condition skips logically deleted rows, and if several active
                    ' rows share the code, only the first returned is used.
                    Dim Query As String = String.Format("select * from {0} where {1} = '{2}' and num_doc > 0", headerTableName, "Codigo", Replace(Code, "'", "''"))
                    Dim TablaTemp = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(Query, Me.ConnectionString)
                    If (TablaTemp IsNot Nothing) Then
                        If (TablaTemp.Rows.Count > 0) Then
                            Temp = Me.GetEntityObject(TablaTemp.Rows(0))
                        End If
                    End If
                Else
                    Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
                End If
            Catch ex As Exception
                Dim msg As String = (String.Format("CLS_SemaphoreConfigDAL.GetEntityObject: {0}", ex.Message))
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return Temp
        End Function

        ''' <summary>
        ''' Función para cargar los datos de una configuración de semáforo apartir de
        ''' un datarow
        ''' </summary>
        ''' <param name="Row">Fila con los datos.</param>
        ''' <returns>Retorna el objeto cargado.</returns>
        Public Function GetEntityObject(ByVal Row As System.Data.DataRow) As EntityObjects.InternalBooks.CLS_SemaphoreConfigInfo
            ' Fills a new CLS_SemaphoreConfigInfo from one row of the header table. A column
            ' missing from the row, or a value that cannot be converted, raises an error that is
            ' rewrapped with this method's prefix.
            Try
                If Row IsNot Nothing Then
                    Dim Temp As New EntityObjects.InternalBooks.CLS_SemaphoreConfigInfo()
                    With Temp
                        ' A null NUM_DOC leaves Id at the value a new CLS_SemaphoreConfigInfo
                        ' starts with.
                        If Not IsDBNull(Row("NUM_DOC")) Then
                            .Id = CType(Row("NUM_DOC"), Integer)
                        End If

                        ' DBNull.ToString yields an empty string, so these three text columns
                        ' never fail on null and always come back trimmed, for example ' A1 '
                        ' becomes 'A1'.
                        .Code = Row("Codigo").ToString.Trim
                        .Name = Row("Nombre").ToString.Trim
                        .Description = Row("Descripcion").ToString.Trim

                        ' This and each following nullable column are assigned only when not null;
                        ' otherwise the property keeps the value the freshly constructed object
                        ' holds.
                        If Not IsDBNull(Row("ScheduleId")) Then
                            .ScheduleId = CType(Row("ScheduleId"), Integer)
                        End If

                        If Not IsDBNull(Row("WorkspaceId")) Then
                            .WorkspaceId = CType(Row("WorkspaceId"), Integer)
                        End If

                        If Not IsDBNull(Row("YellowFilterId")) Then
                            .YellowFilterId = CType(Row("YellowFilterId"), Integer)
                        End If

                        If Not IsDBNull(Row("GreenFilterId")) Then
                            .GreenFilterId = CType(Row("GreenFilterId"), Integer)
                        End If

                        If Not IsDBNull(Row("RedFilterId")) Then
                            .RedFilterId = CType(Row("RedFilterId"), Integer)
                        End If

                        If Not IsDBNull(Row("ReportGreenId")) Then
                            .ReportGreenId = CType(Row("ReportGreenId"), Integer)
                        End If

                        If Not IsDBNull(Row("ReportYellowId")) Then
                            .ReportYellowId = CType(Row("ReportYellowId"), Integer)
                        End If

                        If Not IsDBNull(Row("ReportRedId")) Then
                            .ReportRedId = CType(Row("ReportRedId"), Integer)
                        End If

                        If Not IsDBNull(Row("PrincipalReportId")) Then
                            .PrincipalReportId = CType(Row("PrincipalReportId"), Integer)
                        End If

                        ' The colour descriptions are taken as stored, without the trimming
                        ' applied to Codigo, Nombre and Descripcion.
                        If Not IsDBNull(Row("DescriptionGreen")) Then
                            .DescriptionGreen = CType(Row("DescriptionGreen"), String)
                        End If

                        If Not IsDBNull(Row("DescriptionRed")) Then
                            .DescriptionRed = CType(Row("DescriptionRed"), String)
                        End If

                        If Not IsDBNull(Row("DescriptionYellow")) Then
                            .DescriptionYellow = CType(Row("DescriptionYellow"), String)
                        End If

                        ' Insert and Update store this flag as 1 or 0; converting the stored value
                        ' to Boolean gives True for 1 and False for 0.
                        If Not IsDBNull(Row("UsarAgenda")) Then
                            .UsarAgenda = CType(Row("UsarAgenda"), Boolean)
                        End If
                    End With
                    Return Temp
                Else
                    ' A Nothing row is rejected here and surfaces through the catch below with the
                    ' method prefix added.
                    Throw New Exception("No recibí el parametro correcto..")
                End If
            Catch ex As Exception
                Dim msg = (String.Format("CLS_SemaphoreConfigDAl.GetEntityObject: {0}", ex.Message))
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Returns the num_doc of the active row with the given code, or 0 when none exists. This
        ''' method has no catch, so errors reach the caller unwrapped.
        ''' </summary>
        Public Function GetId(ByVal Code As String) As Integer
            Dim headertable As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
            Dim headerTableName As String = headertable.GetHeaderTableName(BookName)

            If Not String.IsNullOrEmpty(headerTableName) Then
                ' The IF EXISTS ... ELSE SELECT 0 batch always yields a scalar, so CInt receives a
                ' value even when no row matches. For example, code 'X' with no active row returns
                ' 0.
                Dim Query As String = String.Format("if exists(select num_doc from {0} where {1} = '{2}' and num_doc > 0) select num_doc from {0} where {1} = '{2}' and num_doc > 0; else select 0; ", _
                 headerTableName, "Codigo", Replace(Code, "'", "''"))
                Return CInt(PROCNASA.DataAccess.SqlHelper.ExecuteScalar(Query, Me.ConnectionString))
            Else
                Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
            End If
        End Function

        ''' <summary>
        ''' Permite insertar en base de datos una nueva configuración de semáforo
        ''' </summary>
        ''' <returns>Retorna el numdoc del libro insertado.</returns>
        Public Function Insert(ByVal Additional As EntityObjects.InternalBooks.CLS_SemaphoreConfigInfo) As Integer
            ' Maps every property to a column named as in the header table and hands the list to
            ' Functions.InsertinBook, whose result is returned as is.
            Try
                If (Additional IsNot Nothing) Then
                    With Additional
                        Dim fieldList As New List(Of CLS_FieldValues)
                        ' Codigo is the only field tagged Clave; every other field is sent as
                        ' Texto or Numero.
                        fieldList.Add(New CLS_FieldValues("Codigo", .Code, ModEnums.FieldType.Clave))
                        fieldList.Add(New CLS_FieldValues("Descripcion", .Description, ModEnums.FieldType.Texto))
                        fieldList.Add(New CLS_FieldValues("Nombre", .Name, ModEnums.FieldType.Texto))
                        ' Numeric ids are passed as text, for example ScheduleId 12 becomes '12'
                        ' tagged Numero.
                        fieldList.Add(New CLS_FieldValues("ScheduleId", CStr(.ScheduleId), ModEnums.FieldType.Numero))
                        fieldList.Add(New CLS_FieldValues("WorkspaceId", CStr(.WorkspaceId), ModEnums.FieldType.Numero))
                        fieldList.Add(New CLS_FieldValues("YellowFilterId", CStr(.YellowFilterId), ModEnums.FieldType.Numero))
                        fieldList.Add(New CLS_FieldValues("GreenFilterId", CStr(.GreenFilterId), ModEnums.FieldType.Numero))
                        fieldList.Add(New CLS_FieldValues("RedFilterId", CStr(.RedFilterId), ModEnums.FieldType.Numero))
                        fieldList.Add(New CLS_FieldValues("ReportGreenId", CStr(.ReportGreenId), ModEnums.FieldType.Numero))
                        fieldList.Add(New CLS_FieldValues("ReportYellowId", CStr(.ReportYellowId), ModEnums.FieldType.Numero))
                        fieldList.Add(New CLS_FieldValues("ReportRedId", CStr(.ReportRedId), ModEnums.FieldType.Numero))
                        fieldList.Add(New CLS_FieldValues("PrincipalReportId", CStr(.PrincipalReportId), ModEnums.FieldType.Numero))
                        fieldList.Add(New CLS_FieldValues("DescriptionGreen", .DescriptionGreen, ModEnums.FieldType.Texto))
                        fieldList.Add(New CLS_FieldValues("DescriptionRed", .DescriptionRed, ModEnums.FieldType.Texto))
                        fieldList.Add(New CLS_FieldValues("DescriptionYellow", .DescriptionYellow, ModEnums.FieldType.Texto))
                        ' The Boolean flag is stored numerically: True becomes '1' and False
                        ' becomes '0'.
                        fieldList.Add(New CLS_FieldValues("UsarAgenda", CStr(IIf(.UsarAgenda = True, 1, 0)), ModEnums.FieldType.Numero))

                        Return Functions.InsertinBook(BookName, fieldList, Nothing, Me.ConnectionString)
                    End With
                Else
                    Throw New Exception("No recibí los parámetros para realizar esta operación.")
                End If
            Catch ex As Exception
                ' Errors are rewrapped as plain Exceptions with this prefix and logged to the
                ' console.
                Dim msg = (String.Format("CLS_SemaphoreConfigInfo.Insert: {0}", ex.Message))
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Actualiza un libro existente en base de datos.
        ''' </summary>
        ''' <param name="Additional">Libro con la definición del semaforo</param>
        ''' <returns></returns>
        Public Function Update(ByVal Additional As EntityObjects.InternalBooks.CLS_SemaphoreConfigInfo) As Integer
            ' Sends the same column mapping as Insert, plus NUM_DOC, to Functions.UpdateinBook,
            ' and returns its result.
            Try
                If (Additional IsNot Nothing) Then
                    With Additional
                        Dim fieldList As New List(Of CLS_FieldValues)
                        fieldList.Add(New CLS_FieldValues("NUM_DOC", CStr(.Id), ModEnums.FieldType.Numero))
                        fieldList.Add(New CLS_FieldValues("Codigo", .Code, ModEnums.FieldType.Clave))
                        fieldList.Add(New CLS_FieldValues("Descripcion", .Description, ModEnums.FieldType.Texto))
                        fieldList.Add(New CLS_FieldValues("Nombre", .Name, ModEnums.FieldType.Texto))
                        fieldList.Add(New CLS_FieldValues("ScheduleId", CStr(.ScheduleId), ModEnums.FieldType.Numero))
                        fieldList.Add(New CLS_FieldValues("WorkspaceId", CStr(.WorkspaceId), ModEnums.FieldType.Numero))
                        fieldList.Add(New CLS_FieldValues("YellowFilterId", CStr(.YellowFilterId), ModEnums.FieldType.Numero))
                        fieldList.Add(New CLS_FieldValues("GreenFilterId", CStr(.GreenFilterId), ModEnums.FieldType.Numero))
                        fieldList.Add(New CLS_FieldValues("RedFilterId", CStr(.RedFilterId), ModEnums.FieldType.Numero))
                        fieldList.Add(New CLS_FieldValues("ReportGreenId", CStr(.ReportGreenId), ModEnums.FieldType.Numero))
                        fieldList.Add(New CLS_FieldValues("ReportYellowId", CStr(.ReportYellowId), ModEnums.FieldType.Numero))
                        fieldList.Add(New CLS_FieldValues("ReportRedId", CStr(.ReportRedId), ModEnums.FieldType.Numero))
                        fieldList.Add(New CLS_FieldValues("PrincipalReportId", CStr(.PrincipalReportId), ModEnums.FieldType.Numero))
                        fieldList.Add(New CLS_FieldValues("DescriptionGreen", .DescriptionGreen, ModEnums.FieldType.Texto))
                        fieldList.Add(New CLS_FieldValues("DescriptionRed", .DescriptionRed, ModEnums.FieldType.Texto))
                        fieldList.Add(New CLS_FieldValues("DescriptionYellow", .DescriptionYellow, ModEnums.FieldType.Texto))
                        fieldList.Add(New CLS_FieldValues("UsarAgenda", CStr(IIf(.UsarAgenda = True, 1, 0)), ModEnums.FieldType.Numero))

                        ' The row to update is identified by the .Id passed here; NUM_DOC is also
                        ' included in the field list.
                        Return Functions.UpdateinBook(BookName, fieldList, Nothing, .Id, Me.ConnectionString)
                    End With
                Else
                    Throw New Exception("No recibí los parámetros para realizar esta operación.")
                End If
            Catch ex As Exception
                Dim msg = (String.Format("CLS_SemaphoreConfigDAL.Update: {0}", ex.Message))
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        Public Function Delete(ByVal ConfigurationID As Integer) As Integer
            Dim headertable As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
            Dim headerTableName As String = headertable.GetHeaderTableName(BookName)

            If Not String.IsNullOrEmpty(headerTableName) Then
                ' Example: ConfigurationID 7 turns num_doc 7 into -7 and returns 1; an id with no
                ' row returns 0. Calling it again with 7 matches nothing, because the row now
                ' holds -7.
                Dim Query As String = String.Format("update {0} set num_doc = num_Doc * (-1) where {1} = {2}; select @@RowCount;", _
                    headerTableName, "NUM_DOC", ConfigurationID)
                ' This runs against Me.ConnectionString, like the other methods.
                Return CInt(PROCNASA.DataAccess.SqlHelper.ExecuteScalar(Query, Me.ConnectionString))
            End If
            ' When the header table cannot be resolved, this method returns 0 instead of throwing,
            ' so 0 means either no row updated or no table found.
            Return 0
        End Function

        ''' <summary>
        ''' Query by example: each property of the argument that differs from a newly constructed
        ''' CLS_SemaphoreConfigInfo adds an equality condition. A property left at its default adds
        ''' none, so a search cannot filter on the default value itself.
        ''' </summary>
        Public Function FindBy(ByVal SemaphoreConfig As EntityObjects.InternalBooks.CLS_SemaphoreConfigInfo) As List(Of EntityObjects.InternalBooks.CLS_SemaphoreConfigInfo)
            Dim Result As List(Of EntityObjects.InternalBooks.CLS_SemaphoreConfigInfo) = Nothing

            If (SemaphoreConfig Is Nothing) Then
                Throw New Exception("No recibí el objeto de configuracion de agenda que se utilizara para filtrar la informacion.")
            End If

            ' Every search starts by excluding logically deleted rows; each condition added below
            ' is appended with AND.
            Dim Where As String = " where (num_doc > 0)"

            'Crear un libro de configuracion en blanco para los valores por defecto.
            Dim BlankConfig As New EntityObjects.InternalBooks.CLS_SemaphoreConfigInfo

            ' Text properties are compared case-insensitively, so a value differing from the
            ' default only in letter case adds no condition.
            With SemaphoreConfig

                If (String.Compare(.Code, BlankConfig.Code, True) <> 0) Then
                    ' Text values go through PROCNASA.Funciones.sqlEscape before being placed
                    ' between quotes.
                    Where = Where & String.Format("and {0} = '{1}'", "Codigo", PROCNASA.Funciones.sqlEscape(.Code))
                End If

                If (String.Compare(.Description, BlankConfig.Description, True) <> 0) Then
                    Where = Where & String.Format("and {0} = '{1}'", "Descripcion", PROCNASA.Funciones.sqlEscape(.Description))
                End If

                If (.GreenFilterId <> BlankConfig.GreenFilterId) Then
                    Where = Where & String.Format("and {0} = {1}", "GreenFilterId", .GreenFilterId)
                End If

                If (.YellowFilterId <> BlankConfig.YellowFilterId) Then
                    Where = Where & String.Format("and {0} = {1}", "YellowFilterId", .YellowFilterId)
                End If

                If (.RedFilterId <> BlankConfig.RedFilterId) Then
                    Where = Where & String.Format("and {0} = {1}", "RedFilterId", .RedFilterId)
                End If

                ' An Id filter is combined with num_doc > 0, so a negative, deleted id never
                ' matches here.
                If (.Id <> BlankConfig.Id) Then
                    Where = Where & String.Format("and {0} = {1}", "NUM_DOC", .Id)
                End If

                If (String.Compare(.Name, BlankConfig.Name, True) <> 0) Then
                    Where = Where & String.Format("and {0} = '{1}'", "Nombre", PROCNASA.Funciones.sqlEscape(.Name))
                End If

                If (.WorkspaceId <> BlankConfig.WorkspaceId) Then
                    Where = Where & String.Format("and {0} = '{1}'", "WorkspaceId", .WorkspaceId)
                End If

                If (.ScheduleId <> BlankConfig.ScheduleId) Then
                    Where = Where & String.Format("and {0} = '{1}'", "ScheduleId", .ScheduleId)
                End If

                If (.ReportGreenId <> BlankConfig.ReportGreenId) Then
                    Where = Where & String.Format("and {0} = '{1}'", "ReportGreenId", .ReportGreenId)
                End If

                If (.ReportRedId <> BlankConfig.ReportRedId) Then
                    Where = Where & String.Format("and {0} = '{1}'", "ReportRedId", .ReportRedId)
                End If

                If (.ReportYellowId <> BlankConfig.ReportYellowId) Then
                    Where = Where & String.Format("and {0} = '{1}'", "ReportYellowId", .ReportYellowId)
                End If

                If (.PrincipalReportId <> BlankConfig.PrincipalReportId) Then
                    Where = Where & String.Format("and {0} = '{1}'", "PrincipalReportId", .PrincipalReportId)
                End If

                If (String.Compare(.DescriptionGreen, BlankConfig.DescriptionGreen, True) <> 0) Then
                    Where = Where & String.Format("and {0} = '{1}'", "DescriptionGreen", PROCNASA.Funciones.sqlEscape(.DescriptionGreen))
                End If

                If (String.Compare(.DescriptionRed, BlankConfig.DescriptionRed, True) <> 0) Then
                    Where = Where & String.Format("and {0} = '{1}'", "DescriptionRed", PROCNASA.Funciones.sqlEscape(.DescriptionRed))
                End If

                If (String.Compare(.DescriptionYellow, BlankConfig.DescriptionYellow, True) <> 0) Then
                    Where = Where & String.Format("and {0} = '{1}'", "DescriptionYellow", PROCNASA.Funciones.sqlEscape(.DescriptionYellow))
                End If

                If (.UsarAgenda <> BlankConfig.UsarAgenda) Then
                    Where = Where & String.Format("and {0} = '{1}'", "UsarAgenda", .UsarAgenda)
                End If

            End With

            Dim headertable As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
            Dim headerTableName As String = headertable.GetHeaderTableName(BookName)

            If String.IsNullOrEmpty(headerTableName) Then
                Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", BookName))
            End If

            ' Example: Code 'A1' and Name 'Main', with all else default, selects active rows where
            ' Codigo is 'A1' and Nombre is 'Main', ordered by Codigo.
            Dim Query As String = String.Format("select * from {0} {1} order by {2}", _
                headerTableName, Where, "Codigo")

            Dim TablaTemp = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(Query, Me.ConnectionString)

            ' The result is always a new list, empty when nothing matches, never Nothing. This
            ' method has no catch, so query errors propagate unwrapped.
            Result = New List(Of EntityObjects.InternalBooks.CLS_SemaphoreConfigInfo)
            If (TablaTemp IsNot Nothing) Then
                If (TablaTemp.Rows.Count > 0) Then
                    For Each x As DataRow In TablaTemp.Rows
                        Result.Add((Me.GetEntityObject(x)))
                    Next
                End If
            End If

            Return Result
        End Function

        ''' <summary>
        ''' Returns active rows only, projected to id, code, name, description, workspace, schedule
        ''' and the three filter ids under the aliases below; report ids, colour descriptions and
        ''' UsarAgenda are left out.
        ''' </summary>
        Public Function GetSimpleReport() As DataTable
            Try
                Dim headertable As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
                Dim headerTableName As String = headertable.GetHeaderTableName(BookName)

                If Not String.IsNullOrEmpty(headerTableName) Then
                    Dim SimpleReport As New StringBuilder

                    With SimpleReport
                        ' The header table is aliased Additional, and each column is renamed, for
                        ' example WorkspaceId becomes WorkSpace and GreenFilterId becomes
                        ' FiltroVerde.
                        .AppendLine(String.Format("SELECT Additional.{0} AS id, ", "NUM_DOC"))
                        .AppendLine(String.Format("Additional.{0} AS Codigo, Additional.{1} As Nombre, Additional.{2} AS Descripcion, ", "Codigo", "Nombre", "Descripcion"))
                        .AppendLine(String.Format("Additional.{0} AS WorkSpace, Additional.{1} AS Agenda, Additional.{2} AS FiltroVerde, ", "WorkspaceId", "ScheduleId", "GreenFilterId"))
                        .AppendLine(String.Format("Additional.{0} AS FiltroAmarillo, Additional.{1} AS FiltroRojo ", "YellowFilterId", "RedFilterId"))
                        .AppendLine(String.Format("FROM {0} Additional ", headerTableName))
                        .AppendLine(String.Format("WHERE Additional.{0} > 0;", "NUM_DOC"))
                    End With

                    Return PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(SimpleReport.ToString, Me.ConnectionString)
                Else
                    Throw New Exception(String.Format("No fue posible encontrar la tabla de encabezado del book {0}", BookName))
                End If
            Catch ex As Exception
                ' Failures, including a missing header table, are logged to the console and
                ' rethrown as a plain Exception with this method's prefix.
                Dim msg As String = (String.Format("CLS_SemaphoreConfigDAL.GetSimpleReport: {0}", ex.Message))
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

    End Class

End Namespace
