' Reads, writes and soft-deletes records of the book named by BookName. Its header and detail
' table names are looked up once in the constructor through CLS_MAESTRA, and every SQL string the
' class builds reuses them. Reads query the header table with a NUM_DOC > 0 filter, and
' GetEntityObject(Id) passes its first row to the DataRow overload, which maps the columns onto a
' CLS_CicloDocDevueltoInfo. Insert and Update turn an entity and its Detalle collection into
' CLS_FieldValues lists and hand them to InsertinBook or UpdateinBook. Delete negates NUM_DOC so
' that the positive-only read filters hide the row. The remaining members check or change schema
' and trigger objects in the same database.
#Region "Imports"
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
#End Region

Namespace eBOOK.DataLayer.InternalBooks
    Public Class CLS_CicloDocDevueltoDAL

#Region "Declaraciones"
        ''' <summary>
        ''' Key used both for the CLS_MAESTRA table-name lookup and as the book argument to
        ''' InsertinBook and UpdateinBook.
        ''' </summary>
        Public Const BookName As String = "iCicloDocDevuelto"
        ''' <summary>
        ''' Stays empty unless the constructor found a configured connection string. Every query
        ''' formats this name into its FROM, UPDATE or ALTER clause, so an empty value leaves the
        ''' SQL with no table name. Both table names are public fields and can be assigned
        ''' afterwards.
        ''' </summary>
        Public HeaderTableName As String = ""
        Public DetailTableName As String = ""
        ''' <summary>
        ''' Backing field for ConnectionString. The trigger methods read it directly, which gives
        ''' the same value because the property getter returns it unchanged.
        ''' </summary>
        Private m_ConnectionString As String
#End Region

#Region "Constructor"
        Public Sub New()
            ' When CONFIG is Nothing or its connection string is empty, nothing is assigned. The
            ' connection string stays Nothing and both table names stay empty until a caller sets
            ' them.
            If PROCNASA.GLOBAL.CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty(PROCNASA.GLOBAL.CONFIG.SystemConnectionString) Then
                ConnectionString = PROCNASA.GLOBAL.CONFIG.SystemConnectionString
                Dim bk As New CLS_MAESTRA
                HeaderTableName = bk.GetHeaderTableName(BookName)
                DetailTableName = bk.GetDetailTableName(BookName)
            End If
        End Sub

#End Region

#Region "Metodos de acceso a datos"
        Public Property ConnectionString() As String
            Get
                Return m_ConnectionString
            End Get
            Set(ByVal Value As String)
                m_ConnectionString = Value
            End Set
        End Property


        Public Overloads Function GetEntityObjects(ByVal Id As Integer) As DataTable
            Try
                ' The Id is formatted straight into the SQL as an integer literal. The NUM_DOC > 0
                ' clause excludes rows soft-deleted by Delete. For example, after Delete(15) the
                ' row holds -15, and GetEntityObjects(-15) still finds nothing.
                Dim Sql As String = String.Format("SELECT * FROM {0} WHERE NUM_DOC = {1} AND NUM_DOC > 0", HeaderTableName, Id)
                Dim Result As DataTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(Sql, ConnectionString)
                ' Returns Nothing rather than an empty table when no row matches, so callers must
                ' check for Nothing.
                If Result IsNot Nothing AndAlso Result.Rows.Count > 0 Then
                    Return Result
                Else
                    Return Nothing
                End If
            Catch ex As Exception
                ' Any failure is written to the console and rethrown as a new Exception that
                ' carries only the prefixed message text. Insert, Update and both GetEntityObject
                ' overloads follow the same pattern.
                Dim descripcionError As String = String.Format("CLS_CicloDocDevueltoDAL.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(descripcionError)
                Throw New Exception(descripcionError)
            End Try
        End Function


        ''' <summary>
        ''' Obtiene el objeto de entidad llenado correctamente. 
        ''' </summary>
        Public Overloads Function GetEntityObject(ByVal Row As DataRow) As EntityObjects.InternalBooks.CLS_CicloDocDevueltoInfo
            Try
                ' The entity is created before the Row check, so a Nothing row gives back a
                ' default-filled entity, never Nothing.
                Dim Result As New EntityObjects.InternalBooks.CLS_CicloDocDevueltoInfo
                If Row IsNot Nothing Then
                    With Result
                        ' Each column is checked for DBNull before conversion, so null columns
                        ' leave the property at its default. A column missing from the row raises
                        ' an exception, which goes to the Catch.
                        If Not IsDBNull(Row("Num_Doc")) Then
                            .Id = CInt(Row("Num_Doc"))
                        End If
                        If Not IsDBNull(Row("CicloId")) Then
                            ' CicloId and GrupoFirmanteId are converted with CDbl, while Num_Doc,
                            ' the step orders and FolioSerie use CInt.
                            .CicloId = CDbl(Row("CicloId"))
                        End If
                        If Not IsDBNull(Row("GrupoFirmanteId")) Then
                            .GrupoFirmanteId = CDbl(Row("GrupoFirmanteId"))
                        End If
                        If Not IsDBNull(Row("FechaDevolucion")) Then
                            .FechaDevolucion = CDate(Row("FechaDevolucion"))
                        End If
                        If Not IsDBNull(Row("Iniciales")) Then
                            .Iniciales = CStr(Row("Iniciales"))
                        End If
                        If Not IsDBNull(Row("MotivoDevolucion")) Then
                            .MotivoDevolucion = CStr(Row("MotivoDevolucion"))
                        End If
                        If Not IsDBNull(Row("OrdenPasoDestino")) Then
                            .OrdenPasoDestino = CInt(Row("OrdenPasoDestino"))
                        End If
                        If Not IsDBNull(Row("OrdenPasoOrigen")) Then
                            .OrdenPasoOrigen = CInt(Row("OrdenPasoOrigen"))
                        End If
                        If Not IsDBNull(Row("ClaveSerie")) Then
                            .ClaveSerie = CStr(Row("ClaveSerie"))
                        End If
                        If Not IsDBNull(Row("FolioSerie")) Then
                            .FolioSerie = CInt(Row("FolioSerie"))
                        End If
                        If Not IsDBNull(Row("DescripcionDevolucion")) Then
                            ' Column DescripcionDevolucion maps to the property
                            ' DescripcionDevuelto. Insert and Update write the property back under
                            ' the same column name.
                            .DescripcionDevuelto = CStr(Row("DescripcionDevolucion"))
                        End If
                    End With
                End If
                Return Result
            Catch ex As Exception
                Dim descripcionError As String = String.Format("CLS_CicloDocDevueltoDAL.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(descripcionError)
                Throw New Exception(descripcionError)
            End Try
        End Function


        ''' <summary>
        ''' Obtiene el objeto de entidad llenado correctamente.
        ''' </summary>
        Public Overloads Function GetEntityObject(ByVal Id As Integer) As EntityObjects.InternalBooks.CLS_CicloDocDevueltoInfo
            Try
                Dim Sql As String = String.Format("SELECT * FROM {0} WHERE NUM_DOC = {1} AND NUM_DOC > 0", HeaderTableName, Id)
                Dim Result As DataTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(Sql, ConnectionString)
                Dim oEntityObject As New EntityObjects.InternalBooks.CLS_CicloDocDevueltoInfo
                ' Only the first matching row is mapped. When nothing matches, the new empty
                ' entity is returned, not Nothing, which differs from GetEntityObjects.
                If Result IsNot Nothing AndAlso Result.Rows.Count > 0 Then
                    oEntityObject = GetEntityObject(Result.Rows(0))
                End If
                Return oEntityObject
            Catch ex As Exception
                Dim descripcionError As String = String.Format("CLS_CicloDocDevueltoDAL.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(descripcionError)
                Throw New Exception(descripcionError)
            End Try
        End Function


        ''' <summary>
        ''' Inserta los datos del objeto de entidad en la base de datos, en las tablas correspondientes al libro
        ''' iCicloDocDevuelto. 
        ''' </summary>
        Public Function Insert(ByVal EntityObject As EntityObjects.Internalbooks.CLS_CicloDocDevueltoInfo) As Integer
            Try
                If EntityObject IsNot Nothing Then
                    With EntityObject
                        ' NUM_DOC is not among the header values. The column names here must stay
                        ' in step with those read in GetEntityObject(Row) and written in Update.
                        Dim ColValuesHeader As New List(Of CLS_FieldValues)
                        With EntityObject
                            ' Values are converted to text with CStr and tagged with a FieldType
                            ' that tells InsertinBook how each one is typed.
                            ColValuesHeader.Add(New CLS_FieldValues("CicloId", CStr(.CicloId), FieldType.Numero))
                            ColValuesHeader.Add(New CLS_FieldValues("GrupoFirmanteId", CStr(.GrupoFirmanteId), FieldType.Numero))
                            ColValuesHeader.Add(New CLS_FieldValues("FechaDevolucion", CStr(.FechaDevolucion), FieldType.Fecha))
                            ColValuesHeader.Add(New CLS_FieldValues("Iniciales", .Iniciales, FieldType.Texto))
                            ColValuesHeader.Add(New CLS_FieldValues("MotivoDevolucion", .MotivoDevolucion, FieldType.Texto))
                            ColValuesHeader.Add(New CLS_FieldValues("OrdenPasoDestino", CStr(.OrdenPasoDestino), FieldType.Numero))
                            ColValuesHeader.Add(New CLS_FieldValues("OrdenPasoOrigen", CStr(.OrdenPasoOrigen), FieldType.Numero))
                            ColValuesHeader.Add(New CLS_FieldValues("ClaveSerie", .ClaveSerie, FieldType.Texto))
                            ColValuesHeader.Add(New CLS_FieldValues("FolioSerie", CStr(.FolioSerie), FieldType.Numero))
                            ColValuesHeader.Add(New CLS_FieldValues("DescripcionDevolucion", .DescripcionDevuelto, FieldType.Texto))
                        End With
                        Dim ColValuesDet As New List(Of List(Of CLS_FieldValues))
                        Dim ColValuesRow As List(Of CLS_FieldValues)
                        ' Each detail item becomes one inner list of four values. An empty Detalle
                        ' gives an empty outer list. A Nothing Detalle makes For Each throw, and
                        ' that error surfaces with the Insert prefix.
                        For Each Dev As EntityObjects.InternalBooks.CLS_CicloDocDevueltoDETInfo In EntityObject.Detalle
                            ColValuesRow = New List(Of CLS_FieldValues)
                            With Dev
                                ColValuesRow.Add(New CLS_FieldValues("IdDocto", CStr(.IdDocto), FieldType.Numero))
                                ColValuesRow.Add(New CLS_FieldValues("BookNumId", CStr(.BookNumId), FieldType.Numero))
                                ' Cancelado is tagged SiNo, unlike the other three detail values,
                                ' which are tagged Numero.
                                ColValuesRow.Add(New CLS_FieldValues("Cancelado", CStr(.Cancelado), FieldType.SiNo))
                                ColValuesRow.Add(New CLS_FieldValues("FolioSerieDevuelto", CStr(.FolioSerieDevuelto), FieldType.Numero))
                            End With
                            ColValuesDet.Add(ColValuesRow)
                        Next
                        ' The Integer returned here is whatever InsertinBook returns for this
                        ' book.
                        Return InsertinBook(BookName, ColValuesHeader, ColValuesDet, ConnectionString)
                    End With
                Else
                    ' Thrown inside the Try, so the caller receives this message prefixed with
                    ' "CLS_CicloDocDevueltoDAL.Insert:".
                    Throw New Exception("No recibí el parámetro correcto.")
                End If
            Catch ex As Exception
                Dim descripcionError As String = String.Format("CLS_CicloDocDevueltoDAL.Insert: {0}", ex.Message)
                Console.WriteLine(descripcionError)
                Throw New Exception(descripcionError)
            End Try
        End Function


        ''' <summary>
        ''' Actualiza los datos el objeto de entidad en la base de datos en las tablas correspondientes al libro
        ''' iCicloDocDevuelto.
        ''' </summary>
        Public Function Update(ByVal EntityObject As EntityObjects.InternalBooks.CLS_CicloDocDevueltoInfo) As Integer
            Try
                If Not EntityObject Is Nothing Then
                    Dim ColValuesHeader As New List(Of CLS_FieldValues)
                    With EntityObject
                        ' Same header column list as Insert. A column added or renamed in one
                        ' method must be mirrored in the other and in GetEntityObject(Row).
                        ColValuesHeader.Add(New CLS_FieldValues("CicloId", CStr(.CicloId), FieldType.Numero))
                        ColValuesHeader.Add(New CLS_FieldValues("GrupoFirmanteId", CStr(.GrupoFirmanteId), FieldType.Numero))
                        ColValuesHeader.Add(New CLS_FieldValues("FechaDevolucion", CStr(.FechaDevolucion), FieldType.Fecha))
                        ColValuesHeader.Add(New CLS_FieldValues("Iniciales", .Iniciales, FieldType.Texto))
                        ColValuesHeader.Add(New CLS_FieldValues("MotivoDevolucion", .MotivoDevolucion, FieldType.Texto))
                        ColValuesHeader.Add(New CLS_FieldValues("OrdenPasoDestino", CStr(.OrdenPasoDestino), FieldType.Numero))
                        ColValuesHeader.Add(New CLS_FieldValues("OrdenPasoOrigen", CStr(.OrdenPasoOrigen), FieldType.Numero))
                        ColValuesHeader.Add(New CLS_FieldValues("ClaveSerie", .ClaveSerie, FieldType.Texto))
                        ColValuesHeader.Add(New CLS_FieldValues("FolioSerie", CStr(.FolioSerie), FieldType.Numero))
                        ColValuesHeader.Add(New CLS_FieldValues("DescripcionDevolucion", .DescripcionDevuelto, FieldType.Texto))
                    End With

                    Dim ColValuesDet As New List(Of List(Of CLS_FieldValues))
                    Dim ColValuesRow As List(Of CLS_FieldValues)
                    For Each Dev As EntityObjects.InternalBooks.CLS_CicloDocDevueltoDETInfo In EntityObject.Detalle
                        ColValuesRow = New List(Of CLS_FieldValues)
                        With Dev
                            ColValuesRow.Add(New CLS_FieldValues("IdDocto", CStr(.IdDocto), FieldType.Numero))
                            ColValuesRow.Add(New CLS_FieldValues("BookNumId", CStr(.BookNumId), FieldType.Numero))
                            ColValuesRow.Add(New CLS_FieldValues("Cancelado", CStr(.Cancelado), FieldType.SiNo))
                            ColValuesRow.Add(New CLS_FieldValues("FolioSerieDevuelto", CStr(.FolioSerieDevuelto), FieldType.Numero))
                        End With
                        ColValuesDet.Add(ColValuesRow)
                    Next
                    ' EntityObject.Id picks the record to update. When the entity came from
                    ' GetEntityObject, Id holds the row's Num_Doc.
                    Return UpdateinBook(BookName, ColValuesHeader, ColValuesDet, EntityObject.Id, ConnectionString)
                Else
                    Throw New Exception("No recibí el parámetro correcto.")
                End If
            Catch ex As Exception
                Dim descripcionError As String = String.Format("CLS_CicloDocDevueltoDAL.Update: {0}", ex.Message)
                Console.WriteLine(descripcionError)
                Throw New Exception(descripcionError)
            End Try
        End Function


        ''' <summary>
        ''' Borra la realción del objeto de entidad de la base de datos.
        ''' </summary>
        Public Function Delete(ByVal Id As Integer) As Integer
            ' Soft delete: NUM_DOC is multiplied by -1, so 15 becomes -15 and every NUM_DOC > 0
            ' filter stops returning it. SELECT @@RowCount yields the number of updated rows, 0
            ' when nothing matched. Delete(-15) would turn -15 back into 15. An Id of 0 stays 0.
            Dim Sql As String = String.Format("UPDATE {0} SET NUM_DOC = (NUM_DOC * -1) WHERE NUM_DOC = {1}; SELECT @@RowCount", HeaderTableName, Id)
            ' This method has no Try, so database errors reach the caller unchanged rather than
            ' wrapped with a prefix.
            Return CInt(PROCNASA.DataAccess.SqlHelper.ExecuteScalar(Sql, ConnectionString))
        End Function
#End Region

        ''' <summary>
        ''' Elimina la columna adicional agregada en las tablas del libro que por error se generó
        ''' </summary>
        Public Sub DeleteFieldIfExists()
            Try
                Dim qry As New Text.StringBuilder
                With qry
                    .AppendLine("--ELIMINA CAMPOS IdDocumento,BookId DEL ENCABEZADO EN CASO QUE EXISTAN.")
                    ' Each DROP is guarded by an information_schema lookup on the header table
                    ' name, so the batch can run repeatedly and only drops the columns that are
                    ' present.
                    .AppendLine(String.Format("IF EXISTS( SELECT column_name FROM information_schema.columns WHERE table_name='{0}' and column_name='IdDocumento') BEGIN", HeaderTableName))
                    .AppendLine(String.Format("   ALTER TABLE {0} DROP COLUMN IdDocumento;", HeaderTableName))
                    .AppendLine("END")
                    .AppendLine(String.Format("IF EXISTS( SELECT column_name FROM information_schema.columns WHERE table_name='{0}' and column_name='BookId') BEGIN", HeaderTableName))
                    .AppendLine(String.Format("   ALTER TABLE {0} DROP COLUMN BookId;", HeaderTableName))
                    .AppendLine("END")
                End With

                ' Both checks and drops are sent as one batch in a single call.
                PROCNASA.DataAccess.SqlHelper.ExecuteNonQuery(qry.ToString, ConnectionString)

            Catch ex As Exception
                ' Errors are shown in a message box and not rethrown, so callers cannot tell
                ' whether the columns were dropped.
                MessageBox.Show(String.Format("CLS_CicloDocDevueltoDAL.DeleteFieldIfExists: {0}", ex.Message))
            End Try

        End Sub

        ''' <summary>
        ''' Actualiza el tipo de campo de la tabla iTriggersSQL
        ''' </summary>
        Public Sub ActualizaCampoTriggerScript()
            Try
                ' Widens iTriggersSQL.TriggerScript to NVARCHAR(max). Every failure is swallowed,
                ' including a missing table, so callers get no signal either way.
                Dim Qry As String = "ALTER TABLE iTriggersSQL ALTER COLUMN TriggerScript NVARCHAR(max);"
                PROCNASA.DataAccess.SqlHelper.ExecuteNonQuery(Qry, ConnectionString)
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Comprueba si system config ya esta creado
        '''</summary>
        Public Function ExistsDefaultTrigger_Config() As Boolean
            Try
                Dim dtTriggers As DataTable
                Dim sql As String = String.Empty
                ' Checks whether iTriggersSQL holds an entry named iCicloDocDevueltoDet_AI with a
                ' positive NUM_DOC. Entries with a negative NUM_DOC, the sign Delete gives, are
                ' not counted. An empty result or any error gives False.
                sql = "SELECT * FROM iTriggersSQL WHERE name = 'iCicloDocDevueltoDet_AI' And NUM_DOC > 0;"
                dtTriggers = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sql, m_ConnectionString)
                If dtTriggers IsNot Nothing AndAlso dtTriggers.Rows.Count > 0 Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                ' Si hay algún error, no hay tabla iTriggersSql, porque está migrando
                Return False
            End Try
        End Function

        Public Function ExistsBookTrigger() As Boolean
            Try
                Dim dtTriggers As DataTable
                Dim sql As String = String.Empty
                ' Checks sys.triggers, that is, whether the trigger itself exists in the database,
                ' as opposed to the iTriggersSQL entry checked by ExistsDefaultTrigger_Config.
                sql = "SELECT" & ChrW(160) & "* " & ChrW(160) & "FROM sys.triggers" & ChrW(160) & "WHERE name" & ChrW(160) & "=" & ChrW(160) & "'iCicloDocDevueltoDet_AI';"
                dtTriggers = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sql, m_ConnectionString)
                If dtTriggers IsNot Nothing AndAlso dtTriggers.Rows.Count > 0 Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                ' Any error, including a failed connection, reads as "no trigger".
                Return False
            End Try
        End Function

        Public Function getTriggerData(trigger As String) As String
            ' Fallback returned whenever the trigger text cannot be built. It is a statement that
            ' selects the constant 1, followed by a SQL comment.
            Dim triggerData As String = "Select 1 --No encontré el contenido del trigger."
            Try
                Dim dtTriggers As DataTable
                Dim triggerString As String = String.Empty
                Dim sql As String = String.Empty
                ' A Nothing name is treated as empty, and single quotes are doubled so the name
                ' stays inside the sp_helptext string literal.
                sql = String.Format("EXEC sp_helptext '{0}'", If(trigger, String.Empty).Replace("'", "''"))
                dtTriggers = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sql, m_ConnectionString)

                If dtTriggers IsNot Nothing AndAlso dtTriggers.Rows.Count > 0 Then
                    Dim cont = 0
                    ' Rows with index 0 to 4 and the last row are skipped. With 10 rows, indices 5
                    ' to 8 are appended and index 9 is left out. With 6 rows or fewer, nothing is
                    ' appended and the fallback is kept.
                    For Each dr As DataRow In dtTriggers.Rows
                        ' Inicio en el registro 5 para dejar de considerar el encabezado
                        If cont > 4 And cont <= dtTriggers.Rows.Count - 2 Then
                            ' Rows(cont) is the same row as dr. The pieces are joined with no
                            ' separator, so any line breaks come only from the Text values
                            ' themselves.
                            triggerString += dtTriggers.Rows(cont).Item("Text")
                        End If
                        cont += 1
                    Next
                    ' A result that is still empty after the loop leaves the fallback statement in
                    ' place, so callers always receive a non-empty string.
                    If Not String.IsNullOrEmpty(triggerString) Then
                        triggerData = triggerString
                    End If
                Else
                    Return triggerData
                End If
            Catch ex As Exception
                Return triggerData
            End Try
            Return triggerData
        End Function

    End Class

End Namespace
