' Reads and writes activity-type records kept in the eBook book named by BookName, each with a
' numeric num_doc key and a descrtipo text. Writes pass lists of CLS_FieldValues to the shared
' Functions.InsertinBook and UpdateinBook helpers. Reads first ask CLS_MAESTRA for the book's
' header table name, then run SQL against it through SqlHelper and turn each row into an entity
' with the DataRow overload of GetActivityType. The connection string comes from the global
' configuration at construction and can be replaced through ConnectionString before any call.
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.EVRERA
Namespace eBook.DataLayer.InternalBooks
    Public Class CLS_ScheduleActivityTypeDAL
        ''' <summary>
        ''' Book identifier passed both to the book insert and update helpers and to
        ''' CLS_MAESTRA.GetHeaderTableName to find the table holding this book's rows.
        ''' </summary>
        Public Const BookName As String = "TiposAct_Sistema"
        Private m_ConnectionString As String
        Public Property ConnectionString() As String
            Get
                Return m_ConnectionString
            End Get
            Set(value As String)
                m_ConnectionString = value
            End Set
        End Property

#Region "Functions"
        ''' <summary>
        ''' When no global configuration or system connection string exists, the connection string
        ''' stays Nothing, so callers must set ConnectionString before using any other method.
        ''' </summary>
        Public Sub New()
            If [GLOBAL].CONFIG IsNot Nothing Then
                If Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                    ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
                End If
            End If
        End Sub

        ''' <summary>
        ''' Only the description is sent; no num_doc is supplied, so the new record's key is left to
        ''' InsertinBook, whose Integer result is returned unchanged.
        ''' </summary>
        Public Function Insert(ByVal ActivityTypeInfo As eBook.EntityObjects.InternalBooks.CLS_ScheduleActivityTypeInfo) As Integer
            Dim fields As New List(Of CLS_FieldValues)
            With ActivityTypeInfo
                fields.Add(New CLS_FieldValues("DescrTipo", .Name, ModEnums.FieldType.Texto))
            End With
            Return Functions.InsertinBook(BookName, fields, Nothing, Me.ConnectionString)
        End Function

        Public Function Update(ByVal ActivityTypeInfo As eBook.EntityObjects.InternalBooks.CLS_ScheduleActivityTypeInfo) As Integer
            Dim fields As New List(Of CLS_FieldValues)
            With ActivityTypeInfo
                ' num_doc is sent both as a field and as the key argument below, so the entity's
                ' Id must already identify an existing record.
                fields.Add(New CLS_FieldValues("NUM_DOC", .Id, ModEnums.FieldType.Numero))
                fields.Add(New CLS_FieldValues("DescrTipo", .Name, ModEnums.FieldType.Texto))
                Return Functions.UpdateinBook(BookName, fields, Nothing, .Id, Me.ConnectionString)
            End With
        End Function

        Public Function GetActivityType(ByVal Id As Integer) As eBook.EntityObjects.InternalBooks.CLS_ScheduleActivityTypeInfo
            Dim resp As eBook.EntityObjects.InternalBooks.CLS_ScheduleActivityTypeInfo = Nothing
            Dim _maestra As CLS_MAESTRA
            Dim _tableName As String
            Dim sqlstr As String
            Dim dt As DataTable
            Try
                _maestra = New CLS_MAESTRA
                _maestra.ConnectionString = Me.ConnectionString
                _tableName = _maestra.GetHeaderTableName(BookName)
                If Not String.IsNullOrEmpty(_tableName) Then
                    ' The Id is formatted straight into the statement; when no row matches, the
                    ' method returns Nothing rather than throwing.
                    sqlstr = String.Format("select * from {0} where num_doc = {1};", _tableName, Id)
                    dt = SqlHelper.ExecuteDatatable(sqlstr, Me.ConnectionString)
                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                        resp = Me.GetActivityType(dt.Rows(0))
                    End If
                Else
                    Throw New Exception("GetConfig: No pude obtener la tabla de encabezado del book TiposAct_Sistema")
                End If
            Catch ex As Exception
                ' Every failure, including the missing-table case above, is written to the console
                ' and then rethrown to the caller.
                Console.WriteLine("CLS_ScheduleActivityTypes.GetConfig: " & ex.Message)
                Throw ex
            End Try
            Return resp
        End Function

        Public Function GetActivityType(ByVal Row As DataRow) As eBook.EntityObjects.InternalBooks.CLS_ScheduleActivityTypeInfo
            Dim resp As New eBook.EntityObjects.InternalBooks.CLS_ScheduleActivityTypeInfo
            With resp
                ' A null num_doc leaves Id at the entity default, and a null descrtipo becomes an
                ' empty string through DBNull.ToString; both columns must exist in the row or the
                ' indexer throws.
                If Not IsDBNull(Row("num_doc")) Then .Id = Row("num_doc")
                .Name = Row("descrtipo").ToString.Trim
            End With
            Return resp
        End Function

        Public Function FindBy(ByVal ActivityType As eBook.EntityObjects.InternalBooks.CLS_ScheduleActivityTypeInfo) As List(Of eBook.EntityObjects.InternalBooks.CLS_ScheduleActivityTypeInfo)
            Dim resp As List(Of eBook.EntityObjects.InternalBooks.CLS_ScheduleActivityTypeInfo) = Nothing
            Dim sqlstr As String
            Dim dt As DataTable
            Dim _mastertableName As String
            Dim _maestra As CLS_MAESTRA
            Try
                _maestra = New CLS_MAESTRA
                _maestra.ConnectionString = Me.ConnectionString
                _mastertableName = _maestra.GetHeaderTableName(BookName)
                If Not String.IsNullOrEmpty(_mastertableName) Then
                    If ActivityType IsNot Nothing Then
                        Dim _defActivityType As New eBook.EntityObjects.InternalBooks.CLS_ScheduleActivityTypeInfo
                        ' Every query starts from num_doc > 0, so records numbered zero or below
                        ' never come back; further filters are appended with and.
                        Dim conditions As String = "(num_doc > 0)"
                        With ActivityType
                            ' A property becomes a filter only when it differs case-insensitively
                            ' from a freshly built default entity; for example a Name of Visita
                            ' with an untouched Id gives select * from T where (num_doc > 0) and
                            ' descrtipo = 'Visita'.
                            If String.Compare(.Name, _defActivityType.Name, True) <> 0 Then
                                conditions &= String.Format(" and descrtipo = '{0}'", Funciones.sqlEscape(.Name))
                            End If
                            If .Id <> _defActivityType.Id Then
                                conditions &= " and num_doc = " & .Id
                            End If
                        End With
                        conditions = " where " & conditions
                        sqlstr = String.Format("select * from {0}{1}", _mastertableName, conditions)
                        dt = SqlHelper.ExecuteDatatable(sqlstr, Me.ConnectionString)
                        ' The list is created before the rows are checked, so a search with no
                        ' matches returns an empty list rather than Nothing.
                        Dim ActivityTypes As New List(Of eBook.EntityObjects.InternalBooks.CLS_ScheduleActivityTypeInfo)
                        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                            For Each r As DataRow In dt.Rows
                                ActivityTypes.Add(Me.GetActivityType(r))
                            Next
                        End If
                        resp = ActivityTypes
                    Else
                        ' A Nothing argument is rejected only after the table lookup and takes the
                        ' same log-and-rethrow path.
                        Throw New Exception("El objeto que se recibió no contiene referencia a objeto TiposAct_Sistema")
                    End If
                Else
                    Throw New Exception("FindBy: No encontré la tabla de encabezado del book TiposAct_Sistema")
                End If
            Catch ex As Exception
                Console.WriteLine(String.Format("Error en la función CLS_ScheduleActivityTypes.FindBy({0}): {1}", ex.TargetSite.Name, ex.Message))
                Throw ex
            End Try
            Return resp
        End Function

        Public Function GetSimpleHelpTable() As DataTable
            Try
                Dim _maestra = New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
                Dim _tableName = _maestra.GetHeaderTableName(BookName)
                If Not String.IsNullOrEmpty(_tableName) Then
                    ' Returns just the key and description of each record with num_doc above zero,
                    ' sorted by description.
                    Dim sql = String.Format("select num_doc, descrtipo from {0} where num_doc > 0 order by descrtipo", _tableName)
                    Return SqlHelper.ExecuteDatatable(sql, ConnectionString)
                Else
                    Throw New Exception(String.Format("No pude encontrar el nombre de la tabla de encabezado del book {0}", BookName))
                End If
            Catch ex As Exception
                Dim msg = String.Format("CLS_ScheduleActivityTypes.GetSimpleHelpTable: {0}", ex.Message)
                Console.WriteLine(msg)
                ' The caught exception is replaced by a new one that carries only the
                ' class-prefixed message text.
                Throw New Exception(msg)
            End Try
        End Function

#End Region

    End Class
End Namespace
