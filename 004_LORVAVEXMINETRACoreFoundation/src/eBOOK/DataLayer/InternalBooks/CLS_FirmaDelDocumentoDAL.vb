' Reads and writes signature records for documents in the "iFirmaDelDocumento" book, resolving its
' physical table name once in the constructor and building SQL text against it for every query.
' Rows come back either as raw DataTables or are mapped into CLS_FirmaDelDocumentoInfo by
' GetEntityObject(Row). Inserts and updates go through the shared book functions as field/value
' lists, while Delete marks a row by negating its NUM_DOC. Every query filters on NUM_DOC > 0, so
' negated rows drop out. The trigger helpers report whether the book's insert/update triggers
' exist and extract a trigger's body text.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Namespace eBook.DataLayer.InternalBooks
    Public Class CLS_FirmaDelDocumentoDAL
        ''' <summary>
        ''' Book key passed to CLS_MAESTRA and to the shared insert/update functions; the trigger
        ''' names used below are built from this same text.
        ''' </summary>
        Public Const BookName As String = "iFirmaDelDocumento"
        ''' <summary>
        ''' Physical table name behind the book; it stays empty unless the constructor finds a
        ''' usable global configuration.
        ''' </summary>
        Private HeaderTableName As String = ""

        Private m_connectionstring As String
        Public Property ConnectionString() As String
            Get
                Return m_connectionstring
            End Get
            Set(ByVal value As String)
                m_connectionstring = value
            End Set
        End Property

        ''' <summary>
        ''' Only when the global config exists and has a non-empty system connection string are the
        ''' connection and table name filled. Otherwise both stay unset. Setting ConnectionString
        ''' later does not recompute HeaderTableName.
        ''' </summary>
        Public Sub New()
            If [GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                m_connectionstring = [GLOBAL].CONFIG.SystemConnectionString
                Dim CLS_MAESTRA As New CLS_MAESTRA
                HeaderTableName = CLS_MAESTRA.GetHeaderTableName(BookName)
            End If
        End Sub

#Region "Consultar"
        ''' <summary>
        ''' Maps one row into an info object. A Nothing row yields an empty object rather than
        ''' Nothing. Each nullable column is copied only when not DBNull, so the property keeps its
        ''' default.
        ''' </summary>
        Public Function GetEntityObject(ByVal Row As DataRow) As CLS_FirmaDelDocumentoInfo
            Dim FirmaDelDocumentoInfo As New CLS_FirmaDelDocumentoInfo
            If Row IsNot Nothing Then
                With FirmaDelDocumentoInfo
                    If Not IsDBNull(Row("NUM_DOC")) Then .Id = CInt(Row("NUM_DOC"))
                    If Not IsDBNull(Row("FechaFirmado")) Then .FechaFirmado = CDate(Row("FechaFirmado"))
                    If Not IsDBNull(Row("GrupoFirmante")) Then .GrupoFirmante = CInt(Row("GrupoFirmante"))
                    ' ToString turns a DBNull into an empty string, so Iniciales and
                    ' FirmaEncriptada are never set to Nothing from a null column.
                    .Iniciales = Row("Iniciales").ToString().Trim()
                    If Not IsDBNull(Row("IdDocumento")) Then .DocId = CInt(Row("IdDocumento"))
                    If Not IsDBNull(Row("IdCiclo")) Then .Ciclo = CInt(Row("IdCiclo"))
                    .FirmaEncriptada = Row("FirmaEncriptada").ToString().Trim()
                    If Not IsDBNull(Row("Cancelada")) Then .Cancelada = CInt(Row("Cancelada"))
                    If Not IsDBNull(Row("FechaCancelacion")) Then .FechaCancelacion = CDate(Row("FechaCancelacion"))
                    If Not IsDBNull(Row("GrupoOrden")) Then .GrupoOrden = CInt(Row("GrupoOrden"))
                    If Not IsDBNull(Row("DocumentoBookId")) Then .DocumentoBookId = CInt(Row("DocumentoBookId"))
                    If Not IsDBNull(Row("Devuelto")) Then .Devuelto = CBool(Row("Devuelto"))
                    If Not IsDBNull(Row("FechaDevolucion")) Then .FechaDevolucion = CDate(Row("FechaDevolucion"))
                End With
            End If
            Return FirmaDelDocumentoInfo
        End Function

        ''' <summary>
        ''' Returns every row that Delete has not negated, since deleted rows carry NUM_DOC below
        ''' zero.
        ''' </summary>
        Public Function GetEntityObject() As DataTable
            Dim strSQL As String = String.Format("Select * from {0} where num_doc > 0", HeaderTableName)
            Return SqlHelper.ExecuteDatatable(strSQL, ConnectionString)
        End Function

        ''' <summary>
        ''' Expects the Id to exist. With no matching row, indexing Rows(0) raises an exception
        ''' instead of returning an empty object.
        ''' </summary>
        Public Function GetEntityObject(ByVal Id As Int32) As CLS_FirmaDelDocumentoInfo
            Dim strSQL As String = String.Format("Select * from {0} where Num_Doc = {1} ", HeaderTableName, Id)
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(strSQL, ConnectionString)
            Return GetEntityObject(dt.Rows(0))
        End Function

        Public Function GetEntityObjectByGrupo(ByVal GroupCode As Int32) As DataTable
            Dim strSQL As String = String.Format("Select * from {0} where num_doc > 0 and {1} = {2}", HeaderTableName, "GrupoFirmante", GroupCode)
            Return SqlHelper.ExecuteDatatable(strSQL, ConnectionString)
        End Function

        ''' <summary>
        ''' Obtiene los datos de los grupos firmantes de un ciclo, de un documento comunicado y que ya firmaron 
        ''' ordenados por el grupo firmante.
        ''' </summary>
        ''' <param name="CicloId"></param>
        ''' <param name="DocId"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function getEntityObjectByCicloDocumentoDataTable(ByVal CicloId As Integer, ByVal DocId As Integer) As DataTable
            ' The USUARIO IS NOT NULL filter is what limits the result to groups that already
            ' signed.
            Dim strSQL As String = String.Format("Select * from {0} where num_doc > 0 and {1} = {2} and {3} = {4} and USUARIO IS NOT NULL",
                                                HeaderTableName, _
                                                "IdCiclo", CicloId, _
                                                "IdDocumento", DocId)
            Return SqlHelper.ExecuteDatatable(strSQL, ConnectionString)
        End Function

        ''' <summary>
        ''' Finds the active signature of one group position in a cycle/document. Cancelled or
        ''' returned rows are skipped, with ISNULL treating a null flag as 0, and the row must have
        ''' a USUARIO. Returns Nothing unless exactly one row matches, so zero or several candidates
        ''' both give Nothing.
        ''' </summary>
        Public Function getEntityObjectByCicloDocumentoCancelar(ByVal CicloId As Integer, ByVal DocId As Integer, ByVal GrupoOrden As Integer) As CLS_FirmaDelDocumentoInfo
            Dim strSQL As String = String.Format("SELECT * FROM {0} " & _
                                                    "WHERE NUM_DOC > 0 AND {1} = {2} AND {3} = {4} AND {5}={6} AND ISNULL(Cancelada, 0) = 0 AND ISNULL(Devuelto, 0) = 0 AND USUARIO IS NOT NULL",
                                                HeaderTableName, _
                                                "IdCiclo", CicloId, _
                                                "IdDocumento", DocId, _
                                                "GrupoOrden", GrupoOrden)
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(strSQL, ConnectionString)
            If dt IsNot Nothing AndAlso dt.Rows.Count = 1 Then
                Return Me.GetEntityObject(dt.Rows(0))
            Else
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' Obtener los registros de la tabla de firmas para un ciclo y grupo en especifico
        ''' </summary>
        ''' <param name="CicloId"></param>
        ''' <param name="GrupoId"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function getEntityObjectsbyCicloGrupo(ByVal CicloId As Integer, ByVal GrupoId As Integer) As DataTable
            Dim strSQL As String = String.Format("Select * from {0} where num_doc > 0 and {1} = {2} and {3} = {4}",
                                                HeaderTableName, _
                                                "IdCiclo", CicloId, _
                                                "GrupoFirmante", GrupoId)
            Return SqlHelper.ExecuteDatatable(strSQL, ConnectionString)
        End Function

        ''' <summary>
        ''' Obtiene las firmas por el Ciclo y documento
        ''' </summary>
        ''' <param name="IdCiclo"></param>
        ''' <param name="IdDoc"></param>
        ''' <param name="Cancelado"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function getEntityObjectByIdDoc(ByVal IdCiclo As Integer, ByVal IdDoc As Integer, ByVal Cancelado As Integer) As DataTable
            ' The signer-group table name is resolved per call from the "iGruposFirmantes" book,
            ' unlike this class's own table, which is cached in the constructor.
            Dim IntBook As String = "iGruposFirmantes"
            Dim tableName As String = String.Empty
            Dim Maestra As New CLS_MAESTRA
            tableName = Maestra.GetHeaderTableName(IntBook)

            ' The left join keeps signatures whose group has no match in the group table; their
            ' Orden comes back null. Returned rows are always excluded. Results are ordered by
            ' GrupoOrden from highest to lowest.
            Dim strSQL As String = String.Format("Select FD.Iniciales, FD.FirmaEncriptada, FD.FechaFirmado, FD.Cancelada, FD.GrupoFirmante, FD.IdCiclo, FD.IdDocumento, GF.OrdenJerarquico As [Orden], FD.Devuelto" & vbCrLf &
                                                 "from {0} As FD Left Outer Join {1} As GF On FD.GrupoFirmante = GF.NUM_DOC" & vbCrLf &
                                                 "where FD.NUM_DOC > 0 and FD.IdCiclo = {2} and FD.IdDocumento = {3}{4} AND ISNULL(FD.Devuelto, 0) = 0" & vbCrLf &
                                                 "Order By FD.GrupoOrden DESC",
                                                 HeaderTableName,
                                                 tableName,
                                                 IdCiclo,
                                                 IdDoc,
                                                 If(Cancelado = 1, " AND FD.USUARIO IS NOT NULL", ""))
            Return SqlHelper.ExecuteDatatable(strSQL, ConnectionString)
        End Function
#End Region

#Region "Registrar/Actualizar"
        ''' <summary>
        ''' Builds the field list for a new row and hands it to InsertinBook under this book's name.
        ''' A Nothing argument skips all work and the function returns the Int32 default, 0.
        ''' </summary>
        Public Function Insert(ByVal FirmaDelDocumentoInfo As CLS_FirmaDelDocumentoInfo) As Int32
            If FirmaDelDocumentoInfo IsNot Nothing Then
                With FirmaDelDocumentoInfo
                    Dim ListFieldValues As New List(Of CLS_FieldValues)
                    ListFieldValues.Add(New CLS_FieldValues("FechaFirmado", .FechaFirmado, ModEnums.FieldType.Fecha))
                    ListFieldValues.Add(New CLS_FieldValues("GrupoFirmante", .GrupoFirmante, ModEnums.FieldType.Numero))
                    ListFieldValues.Add(New CLS_FieldValues("Iniciales", .Iniciales, ModEnums.FieldType.Texto))
                    ListFieldValues.Add(New CLS_FieldValues("IdDocumento", .DocId, ModEnums.FieldType.Numero))
                    ListFieldValues.Add(New CLS_FieldValues("IdCiclo", .Ciclo, ModEnums.FieldType.Numero))
                    ListFieldValues.Add(New CLS_FieldValues("FirmaEncriptada", .FirmaEncriptada, ModEnums.FieldType.Texto))
                    ListFieldValues.Add(New CLS_FieldValues("Cancelada", .Cancelada, ModEnums.FieldType.SiNo))
                    ' A Date compared with Nothing tests for the default value, so the
                    ' cancellation date is sent only when one was actually set. The return date
                    ' below follows the same rule.
                    If .FechaCancelacion <> Nothing Then ListFieldValues.Add(New CLS_FieldValues("FechaCancelacion", .FechaCancelacion, ModEnums.FieldType.Fecha))
                    ListFieldValues.Add(New CLS_FieldValues("GrupoOrden", .GrupoOrden, ModEnums.FieldType.Numero))
                    ListFieldValues.Add(New CLS_FieldValues("DocumentoBookId", .DocumentoBookId, ModEnums.FieldType.Numero))
                    ListFieldValues.Add(New CLS_FieldValues("Devuelto", .Devuelto, ModEnums.FieldType.SiNo))
                    If .FechaDevolucion <> Nothing Then ListFieldValues.Add(New CLS_FieldValues("FechaDevolucion", .FechaDevolucion, ModEnums.FieldType.Fecha))
                    Return Functions.InsertinBook(BookName, ListFieldValues, Nothing, ConnectionString)
                End With
            End If
        End Function

        ''' <summary>
        ''' Mirrors Insert but targets the row whose NUM_DOC equals .Id. FirmaEncriptada is not part
        ''' of this field list, unlike in Insert. A Nothing argument again yields 0.
        ''' </summary>
        Public Function Update(ByVal FirmaDelDocumentoInfo As CLS_FirmaDelDocumentoInfo) As Int32
            If FirmaDelDocumentoInfo IsNot Nothing Then
                With FirmaDelDocumentoInfo
                    Dim ListFieldValues As New List(Of CLS_FieldValues)
                    ListFieldValues.Add(New CLS_FieldValues("FechaFirmado", .FechaFirmado, ModEnums.FieldType.Fecha))
                    ListFieldValues.Add(New CLS_FieldValues("GrupoFirmante", .GrupoFirmante, ModEnums.FieldType.Numero))
                    ListFieldValues.Add(New CLS_FieldValues("Iniciales", .Iniciales, ModEnums.FieldType.Texto))
                    ListFieldValues.Add(New CLS_FieldValues("IdDocumento", .DocId, ModEnums.FieldType.Numero))
                    ListFieldValues.Add(New CLS_FieldValues("IdCiclo", .Ciclo, ModEnums.FieldType.Numero))
                    ListFieldValues.Add(New CLS_FieldValues("Cancelada", .Cancelada, ModEnums.FieldType.SiNo))
                    If .FechaCancelacion <> Nothing Then ListFieldValues.Add(New CLS_FieldValues("FechaCancelacion", .FechaCancelacion, ModEnums.FieldType.Fecha))
                    ListFieldValues.Add(New CLS_FieldValues("GrupoOrden", .GrupoOrden, ModEnums.FieldType.Numero))
                    ListFieldValues.Add(New CLS_FieldValues("DocumentoBookId", .DocumentoBookId, ModEnums.FieldType.Numero))
                    ListFieldValues.Add(New CLS_FieldValues("Devuelto", .Devuelto, ModEnums.FieldType.SiNo))
                    If .FechaDevolucion <> Nothing Then ListFieldValues.Add(New CLS_FieldValues("FechaDevolucion", .FechaDevolucion, ModEnums.FieldType.Fecha))
                    Return Functions.UpdateinBook(BookName, ListFieldValues, Nothing, CLng(.Id), ConnectionString)
                End With
            End If
        End Function

        Public Function Delete(ByVal Id As Int32) As Int32
            Dim sql As String = String.Format("Update {0} set num_doc = num_doc * -1 where num_doc = {1} select @@RowCount ", HeaderTableName, Id)
            Return CInt(SqlHelper.ExecuteScalar(sql, ConnectionString))
        End Function
#End Region

#Region "Triggers"
        ''' <summary>
        ''' Checks the iTriggersSQL registry table for a live entry, rather than the database
        ''' catalog. A trigger value of 0 looks for the after-insert name, and any other value looks
        ''' for the after-update name.
        ''' </summary>
        Public Function ExistsDefaultTrigger_Config(ByVal trigger As Integer) As Boolean
            Try
                Dim strSQL As String = String.Empty
                strSQL = String.Format("SELECT * FROM iTriggersSQL WHERE name = '{0}' And NUM_DOC > 0;", If(trigger = 0, "iFirmaDelDocumento_AI", "iFirmaDelDocumento_AU"))
                Dim dt As DataTable = SqlHelper.ExecuteDatatable(strSQL, Me.m_connectionstring)
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                ' Any query failure is reported as False, so callers cannot tell a missing entry
                ' from an error.
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Función que devuelve si existe en Sql Server un trigger de insercion o actualización de la tabla 
        ''' del libro. Recibe como argumento el trigger que se va a buscar y devuelve un True o False según 
        ''' sea el caso.
        ''' </summary>
        ''' <param name="trigger">Recibe un valor entero que sera el numero de opción para elegir el trigger a buscar</param>
        ''' <returns>Devuelve una variable de tipo Booleana con valor True o False</returns>
        ''' <remarks></remarks>
        Public Function ExistsBookTrigger(ByVal trigger As Integer) As Boolean
            Try
                Dim strSQL As String = String.Empty
                ' Same 0/other mapping as ExistsDefaultTrigger_Config, but checked against the
                ' server's sys.triggers catalog.
                strSQL = String.Format("SELECT *  FROM sys.triggers WHERE name = '{0}';", If(trigger = 0, "iFirmaDelDocumento_AI", "iFirmaDelDocumento_AU"))
                Dim dt As DataTable = SqlHelper.ExecuteDatatable(strSQL, Me.m_connectionstring)
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Ejecuta un procedimiento almacendado en Sql Server que trae los datos del trigger en 
        ''' un datatable.
        ''' </summary>
        ''' <param name="trigger">Parametro de tipo string que contendra el nombre del trigger</param>
        ''' <returns>Devuelve una cadena de caracteres que sera el trigger</returns>
        ''' <remarks></remarks>
        Public Function getTriggerData(ByVal trigger As String) As String
            ' Fallback text that is itself a harmless SQL statement. It is returned on an empty
            ' result, on any exception, or when no body lines were collected.
            Dim msgNothing As String = "Select 1 --No encontré el contenido del trigger."
            Dim condition As Boolean = True
            Try
                Dim dt As DataTable
                Dim strFinal As String = String.Empty
                Dim strDatos As String = String.Empty
                ' Single quotes in the name are doubled so the name stays inside the literal
                ' passed to sp_helptext. A Nothing name becomes an empty string.
                strDatos = String.Format("EXEC sp_helptext '{0}'", If(trigger, String.Empty).Replace("'", "''"))
                dt = SqlHelper.ExecuteDatatable(strDatos, Me.m_connectionstring)
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    Dim intCount As Integer = 0
                    ' sp_helptext returns the definition one line per row in its Text column.
                    ' intCount tracks the current row index throughout.
                    For Each _row As DataRow In dt.Rows
                        Dim rowResult As String = _row("Text").ToString.Trim
                        ' Rows are skipped until the first one whose trimmed text is exactly "SET
                        ' NOCOUNT ON;". From that row on, the flag stays False and every later row
                        ' is considered.
                        If condition AndAlso rowResult <> "SET NOCOUNT ON;" Then
                            intCount += 1
                            Continue For
                        Else
                            condition = False
                            ' Only indexes from 5 through Count - 2 are kept, so the last row is
                            ' always dropped. For example, with 10 rows and the marker at index 3,
                            ' rows 5 to 8 are appended, while 3, 4 and 9 are not. A marker at
                            ' index 5 or later is itself appended. Rows are added untrimmed.
                            If (intCount > 4) And intCount <= (dt.Rows.Count - 2) Then
                                strFinal += dt.Rows(intCount).Item("Text")
                            End If
                            intCount += 1
                        End If
                    Next
                    ' If the marker never appears, or the kept range is empty, strFinal stays
                    ' empty and the fallback text is returned.
                    Return If(Not String.IsNullOrEmpty(strFinal), strFinal, msgNothing)
                Else
                    Return msgNothing
                End If
            Catch ex As Exception
                Return msgNothing
            End Try
        End Function
#End Region

    End Class
End Namespace
