' Reads and writes appointment records kept in a book's header table. The table comes from the
' ScheduleConfigInfo set on the instance, by its BookId and Code, or from the fixed BookName when
' that is Nothing. Reads ask CLS_MAESTRA.GetHeaderTableName for the table, build SQL text, run it,
' and map each row to a CLS_ScheduleAppointmentInfo through GetEntityObject(DataRow). Writes turn
' an info object into a CLS_FieldValues list, which Functions.InsertinBook or UpdateinBook
' applies. FindBy, GetSimpleReport, GetExpiredActivitiesNumber and GetAppointments keep to rows
' with num_doc above zero, which is how DeleteAppointment hides a record.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.Common
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Namespace eBOOK.DataLayer.InternalBooks
''' <summary>
''' Holds no open connection or cached data. Each call builds its own CLS_MAESTRA, SQL text or field
''' list from ConnectionString and ScheduleConfigInfo, so changing either property affects only the
''' calls made after the change.
''' </summary>
Public Class CLS_ScheduleAppointment
    ''' <summary>
    ''' Fallback book used when ScheduleConfigInfo is Nothing. In that case it is passed to
    ''' GetHeaderTableName, InsertinBook and UpdateinBook, and it is also the value matched against
    ''' the ScheduleConfigCode column.
    ''' </summary>
    Public Const BookName As String = "Agenda_Sistema"
    ''' <summary>
    ''' Passed to CLS_MAESTRA and to every SQL helper call. If the global configuration has no
    ''' system connection string, this stays Nothing until the caller assigns the property.
    ''' </summary>
    Dim m_ConnectionString As String
    ''' <summary>
    ''' When set, its BookId selects the table and its Code becomes the default ScheduleConfigCode
    ''' for writes and the required ScheduleConfigCode for searches. When Nothing, each method falls
    ''' back to BookName for both.
    ''' </summary>
    Dim m_ScheduleConfigInfo As CLS_ScheduleConfigInfo
#Region " Properties "
    Public Property ConnectionString() As String
        Get
            Return m_ConnectionString
        End Get
        Set(ByVal Value As String)
            m_ConnectionString = Value
        End Set
    End Property
    Public Property ScheduleConfigInfo() As CLS_ScheduleConfigInfo
        Get
            Return m_ScheduleConfigInfo
        End Get
        Set(ByVal Value As CLS_ScheduleConfigInfo)
            m_ScheduleConfigInfo = Value
        End Set
    End Property
#End Region
#Region " Constructor "
    ''' <summary>
    ''' Takes the connection string from the global configuration only when that configuration
    ''' exists and its string is non-empty. Otherwise the property is left unset for the caller to
    ''' fill in.
    ''' </summary>
    Public Sub New()
        If [GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
            Me.ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
        End If
    End Sub
#End Region
#Region " Functions "
    ''' <summary>
    ''' Looks up one appointment by num_doc. It returns Nothing when the header table name comes
    ''' back empty or no row matches. No num_doc &gt; 0 or ScheduleConfigCode condition is applied
    ''' here, so a record that DeleteAppointment has negated is not found under its original
    ''' positive Id.
    ''' </summary>
    Public Function GetEntityObject(ByVal [Id] As Long) As CLS_ScheduleAppointmentInfo
        Dim ScheduleAppointmentInfo As CLS_ScheduleAppointmentInfo = Nothing

        Try
            Dim Maestra As New CLS_MAESTRA
            Maestra.ConnectionString = Me.ConnectionString
            Dim tableName As String
            Dim bookCode As String = ""
            ' A configured schedule resolves its table through BookId. Without one, the table is
            ' looked up by the BookName text.
            If Me.ScheduleConfigInfo IsNot Nothing Then
                tableName = Maestra.GetHeaderTableName(Me.ScheduleConfigInfo.BookId)
                bookCode = Me.ScheduleConfigInfo.Code
            Else
                tableName = Maestra.GetHeaderTableName(BookName)
                bookCode = BookName
            End If
            ' An empty table name skips the query, and the method returns Nothing rather than
            ' throwing. GetSimpleReport throws in the same situation.
            If Not String.IsNullOrEmpty(tableName) Then
                'Claves de negocio
                Dim sqlQuery As String
                ' Id is a Long and is written unquoted. For Id 42 and a table T, the text is
                ' "select * from T where num_doc = 42;".
                sqlQuery = String.Format("select * from {0} where {1} = {2};",
                                              tableName, _
                                              "num_doc", _
                                              [Id])
                Dim dataTable As DataTable = SqlDisconectedSchema.ExecuteDatatable(sqlQuery, Me.ConnectionString)
                ' Only the first row is mapped. Any further rows with the same num_doc are
                ' ignored.
                If dataTable IsNot Nothing AndAlso dataTable.Rows.Count > 0 Then
                    Dim dataRow As DataRow = dataTable.Rows(0)
                    ScheduleAppointmentInfo = GetEntityObject(dataRow)
                End If
            End If
        Catch ex As Exception
            ' Writes the message to the console and then rethrows, so callers still see the
            ' failure. Update and UpdateAppointment instead turn failures into a return value of
            ' -1.
            Console.WriteLine(String.Format("CLS_ScheduleAppointment.GetEntityObject: {0}", ex.Message))
            Throw ex
        End Try
        Return ScheduleAppointmentInfo
    End Function
    ''' <summary>
    ''' Maps one DataRow onto a new info object. The row must contain every column named below. A
    ''' DataRow indexer throws ArgumentException for a missing column, so rows from GetSimpleReport
    ''' or GetAppointments, which select fewer columns such as no Notify or fha_alta, cannot be
    ''' passed here.
    ''' </summary>
    Public Function GetEntityObject(ByVal Row As DataRow) As CLS_ScheduleAppointmentInfo
        Dim scheduleAppoinment As CLS_ScheduleAppointmentInfo
        Try
            scheduleAppoinment = New CLS_ScheduleAppointmentInfo
            ' A Nothing row raises an exception instead of returning an empty object. The catch
            ' below logs it and rethrows it.
            If Row IsNot Nothing Then
                With scheduleAppoinment
                    'Datos generales
                    If Not IsDBNull(Row("num_doc")) Then .Id = CLng(Row("num_doc"))
                    If Not IsDBNull(Row("fha_alta")) Then .CreationDate = CDate(Row("fha_alta"))
                    ' Text columns need no null check. DBNull.ToString returns an empty string, so
                    ' a null column becomes "" after Trim.
                    .ActivityTypeName = Row("TipoActividad").ToString.Trim
                    .AssignedUser = Row("UsuarioAsignado").ToString.Trim
                    If Not IsDBNull(Row("FechaCancelacion")) Then .CancelationDate = CDate(Row("FechaCancelacion"))
                    .Comment = Row("Comentario").ToString.Trim
                    If Not IsDBNull(Row("FechaTerminacion")) Then .EndDate = CDate(Row("FechaTerminacion"))
                    If Not IsDBNull(Row("FechaEstimada")) Then .EstimatedDate = CDate(Row("FechaEstimada"))
                    .Help1 = Row("Ayuda1").ToString.Trim
                    If Not IsDBNull(Row("IdHelp1")) Then .HelpId1 = CInt(Row("IdHelp1"))
                    .Help2 = Row("Ayuda2").ToString.Trim
                    If Not IsDBNull(Row("IdHelp2")) Then .HelpId2 = CInt(Row("IdHelp2"))
                    .Help3 = Row("Ayuda3").ToString.Trim
                    If Not IsDBNull(Row("IdHelp3")) Then .HelpId3 = CInt(Row("IdHelp3"))
                    .HighPriority = Row("AltaPrioridad").ToString.Trim
                    If Not IsDBNull(Row("FechaCambio")) Then .ModificationDate = CDate(Row("FechaCambio"))
                    If Not IsDBNull(Row("FechaOriginal")) Then .OriginalDate = CDate(Row("FechaOriginal"))
                    If Not IsDBNull(Row("FechaReprog")) Then .ReprogDate = CDate(Row("FechaReprog"))
                    If Not IsDBNull(Row("FechaInicio")) Then .StartDate = CDate(Row("FechaInicio"))
                    If Not IsDBNull(Row("HoraInicio")) Then .StartHour = CInt(Row("HoraInicio"))
                    If Not IsDBNull(Row("MinutosInicio")) Then .StartMinute = CInt(Row("MinutosInicio"))
                    ' The stored integer is cast straight to the eStatus enum. GetSimpleReport
                    ' labels 1 to 4 as Programado, En Proceso, Terminado and Cancelado. A value
                    ' outside the enum is still accepted as an unnamed enum value.
                    If Not IsDBNull(Row("Estatus")) Then .StatusId = CType(CInt(Row("Estatus")), CLS_ScheduleAppointmentInfo.eStatus)
                    .SubActivityTypeName = Row("SubTipoAct").ToString.Trim
                    .Supervisor = Row("Supervisor").ToString.Trim
                    .ScheduleConfigCode = Row("ScheduleConfigCode").ToString.Trim
                    ' Notify is set True only when the column equals 1. A null, 0 or any other
                    ' number leaves the default value untouched. AllDay below follows the same
                    ' rule.
                    If Not IsDBNull(Row("Notify")) AndAlso Row("Notify") = 1 Then
                        .Notify = True
                    End If
                    ' The NoUsado1 column carries the Resultado text. Insert and every update
                    ' write Resultado back into NoUsado1, so the two stay paired.
                    .Resultado = Row("NoUsado1").ToString.Trim
                    .Meta = Row("Meta").ToString.Trim
                    .Supervisor2 = Row("Supervisor2").ToString.Trim
                    .AsignadoPor = Row("AsignadoPor").ToString.Trim
                    .Enterado = Row("Enterado").ToString.Trim
                    If Not IsDBNull(Row("AllDay")) AndAlso Row("AllDay") = 1 Then
                        .AllDay = True
                    End If
                    .Location = Row("Location").ToString.Trim
                    ' The value is converted through its trimmed text. A non-null column that is
                    ' not a valid integer string makes CInt throw, and the catch rethrows that.
                    If Not IsDBNull(Row("PercentComplete")) Then .PercentComplete = CInt(Row("PercentComplete").ToString.Trim)
                    .ReminderInfo = Row("ReminderInfo").ToString.Trim
                    If Not IsDBNull(Row("Type")) Then .Type = CInt(Row("Type").ToString.Trim)
                End With
            Else
                ' Raised for a Nothing row. The catch below rethrows it, so callers receive it
                ' rather than an empty object.
                Throw New Exception("No recibí el registro para crear el objeto BookEvent")
            End If
            Return scheduleAppoinment
        Catch ex As Exception
            Console.WriteLine(String.Format("CLS_ScheduleAppointment.GetEntityObject: {0}", ex.Message))
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Builds the field list for a new record and passes it to InsertinBook, returning that call's
    ''' Integer result. Unlike InsertAppointment, it writes no cancellation, end or reprogramming
    ''' date and none of AllDay, Location, PercentComplete, ReminderInfo or Type.
    ''' </summary>
    Public Function Insert(ByVal SchedulaAppointmentInfo As CLS_ScheduleAppointmentInfo) As Integer
        Try
            Dim FieldValuesList As New List(Of CLS_FieldValues)
            With SchedulaAppointmentInfo
                ' Changes the caller's object: an empty ScheduleConfigCode is filled with the
                ' configured Code before being written. A code the caller already set is kept,
                ' even when it differs from the configured book.
                If Me.ScheduleConfigInfo IsNot Nothing AndAlso _
                    String.IsNullOrEmpty(.ScheduleConfigCode) Then
                    .ScheduleConfigCode = Me.ScheduleConfigInfo.Code
                End If
                FieldValuesList.Add(New CLS_FieldValues("TipoActividad", .ActivityTypeName, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("UsuarioAsignado", .AssignedUser, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("Comentario", .Comment, ModEnums.FieldType.Texto))
                ' Dates on or before 1/1/1901 are treated as not set and left out of the list. An
                ' unset Date (1/1/0001) is therefore never sent, while 2/1/1901 is sent.
                If .EstimatedDate > #1/1/1901# Then
                    FieldValuesList.Add(New CLS_FieldValues("FechaEstimada", CStr(.EstimatedDate), ModEnums.FieldType.Fecha))
                End If
                FieldValuesList.Add(New CLS_FieldValues("Ayuda1", .Help1, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("IdHelp1", CStr(.HelpId1), ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("Ayuda2", .Help2, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("IdHelp2", CStr(.HelpId2), ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("Ayuda3", .Help3, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("IdHelp3", CStr(.HelpId3), ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("AltaPrioridad", .HighPriority, ModEnums.FieldType.Texto))
                If .ModificationDate > #1/1/1901# Then
                    FieldValuesList.Add(New CLS_FieldValues("FechaCambio", CStr(.ModificationDate), ModEnums.FieldType.Fecha))
                End If
                If .OriginalDate > #1/1/1901# Then
                    FieldValuesList.Add(New CLS_FieldValues("FechaOriginal", CStr(.OriginalDate), ModEnums.FieldType.Fecha))
                End If
                If .StartDate > #1/1/1901# Then
                    FieldValuesList.Add(New CLS_FieldValues("FechaInicio", CStr(.StartDate), ModEnums.FieldType.Fecha))
                End If
                ' Hour and minute are sent as Texto fields although they are integers on the
                ' object. GetEntityObject reads them back with CInt.
                FieldValuesList.Add(New CLS_FieldValues("HoraInicio", CStr(.StartHour), ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("MinutosInicio", CStr(.StartMinute), ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("Estatus", CStr(CInt(.StatusId)), ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("SubTipoAct", .SubActivityTypeName, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("Supervisor", .Supervisor, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("ScheduleConfigCode", .ScheduleConfigCode, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("NoUsado1", .Resultado, ModEnums.FieldType.Texto))
                ' NoUsado2 through NoUsado8 are always written as "0". NoUsado2 is sent as Texto
                ' and the others as Numero, whatever the record held before.
                FieldValuesList.Add(New CLS_FieldValues("NoUsado2", "0", ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("NoUsado3", "0", ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("NoUsado4", "0", ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("NoUsado5", "0", ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("NoUsado6", "0", ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("NoUsado7", "0", ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("NoUsado8", "0", ModEnums.FieldType.Numero))
                ' The Boolean is stored as 1 or 0, which matches the "= 1" test in
                ' GetEntityObject.
                FieldValuesList.Add(New CLS_FieldValues("Notify", CStr(IIf(.Notify, 1, 0)), ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("Meta", .Meta, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("Supervisor2", .Supervisor2, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("AsignadoPor", .AsignadoPor, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("Enterado", .Enterado, ModEnums.FieldType.Texto))
                ' The book is chosen the same way as for reads: BookName when no configuration is
                ' set, otherwise the configured BookId.
                If Me.ScheduleConfigInfo Is Nothing Then
                    Return Functions.InsertinBook(BookName, FieldValuesList, Nothing, Me.ConnectionString)
                Else
                    Return Functions.InsertinBook(Me.ScheduleConfigInfo.BookId, FieldValuesList, Nothing, Me.ConnectionString)
                End If
            End With
        Catch ex As Exception
            ' Logs the failure and rethrows it, so a failed insert reaches the caller as an
            ' exception rather than as a return value.
            Console.WriteLine(String.Format("CLS_ScheduleAppointment.Insert: {0}", ex.Message))
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Rewrites an existing record identified by .Id and returns UpdateinBook's Long result, or -1
    ''' when anything throws. It writes neither FechaOriginal nor the AllDay, Location,
    ''' PercentComplete, ReminderInfo and Type columns.
    ''' </summary>
    Public Function Update(ByVal ScheduleAppointmentInfo As CLS_ScheduleAppointmentInfo) As Long
        Try
            Dim FieldValuesList As New List(Of CLS_FieldValues)
            With ScheduleAppointmentInfo
                If Me.ScheduleConfigInfo IsNot Nothing AndAlso _
                String.IsNullOrEmpty(.ScheduleConfigCode) Then
                    .ScheduleConfigCode = Me.ScheduleConfigInfo.Code
                End If
                ' num_doc is included among the written fields as well as being passed as the key
                ' below. Any value other than the record's own Id would move the record to that
                ' number.
                FieldValuesList.Add(New CLS_FieldValues("num_doc", CStr(.Id), ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("TipoActividad", .ActivityTypeName, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("UsuarioAsignado", .AssignedUser, ModEnums.FieldType.Texto))
                ' Cancellation and end dates use the same 1/1/1901 cutoff as Insert. An unset date
                ' is simply not sent, so it does not overwrite what is stored.
                If .CancelationDate > #1/1/1901# Then
                    FieldValuesList.Add(New CLS_FieldValues("FechaCancelacion", CStr(.CancelationDate), ModEnums.FieldType.Fecha))
                End If
                FieldValuesList.Add(New CLS_FieldValues("Comentario", .Comment, ModEnums.FieldType.Texto))
                If .EndDate > #1/1/1901# Then
                    FieldValuesList.Add(New CLS_FieldValues("FechaTerminacion", CStr(.EndDate), ModEnums.FieldType.Fecha))
                End If
                If .EstimatedDate > #1/1/1901# Then
                    FieldValuesList.Add(New CLS_FieldValues("FechaEstimada", CStr(.EstimatedDate), ModEnums.FieldType.Fecha))
                End If
                FieldValuesList.Add(New CLS_FieldValues("Ayuda1", .Help1, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("IdHelp1", CStr(.HelpId1), ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("Ayuda2", .Help2, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("IdHelp2", CStr(.HelpId2), ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("Ayuda3", .Help3, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("IdHelp3", CStr(.HelpId3), ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("AltaPrioridad", .HighPriority, ModEnums.FieldType.Texto))
                If .ModificationDate > #1/1/1901# Then
                    FieldValuesList.Add(New CLS_FieldValues("FechaCambio", CStr(.ModificationDate), ModEnums.FieldType.Fecha))
                End If
                If .ReprogDate > #1/1/1901# Then
                    FieldValuesList.Add(New CLS_FieldValues("FechaReprog", CStr(.ReprogDate), ModEnums.FieldType.Fecha))
                End If
                ' Unlike Insert, the start date is sent without the 1/1/1901 check. An object
                ' whose StartDate was never set still writes a value for FechaInicio.
                FieldValuesList.Add(New CLS_FieldValues("FechaInicio", CStr(.StartDate), ModEnums.FieldType.Fecha))
                FieldValuesList.Add(New CLS_FieldValues("HoraInicio", CStr(.StartHour), ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("MinutosInicio", CStr(.StartMinute), ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("Estatus", CStr(CInt(.StatusId)), ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("SubTipoAct", .SubActivityTypeName, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("Supervisor", .Supervisor, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("ScheduleConfigCode", .ScheduleConfigCode, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("NoUsado1", .Resultado, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("NoUsado2", "0", ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("NoUsado3", "0", ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("NoUsado4", "0", ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("NoUsado5", "0", ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("NoUsado6", "0", ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("NoUsado7", "0", ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("NoUsado8", "0", ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("Notify", CStr(IIf(.Notify, 1, 0)), ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("Meta", .Meta, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("Supervisor2", .Supervisor2, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("AsignadoPor", .AsignadoPor, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("Enterado", .Enterado, ModEnums.FieldType.Texto))
                If Me.ScheduleConfigInfo Is Nothing Then
                    ' .Id identifies the record to rewrite in the chosen book.
                    Return Functions.UpdateinBook(BookName, FieldValuesList, Nothing, .Id, Me.ConnectionString)
                Else
                    Return Functions.UpdateinBook(Me.ScheduleConfigInfo.BookId, FieldValuesList, Nothing, .Id, Me.ConnectionString)
                End If
            End With
        Catch ex As Exception
            Console.WriteLine(String.Format("CLS_ScheduleAppointment.Update: {0}", ex.Message))
            ' Failures are logged and turned into -1 instead of being rethrown. Callers must check
            ' the result to notice an update that did not happen.
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Query by example. Each property of the argument that differs from a freshly constructed
    ''' instance becomes an equality condition, and all conditions are joined with "and". It returns
    ''' Nothing when no row matches, not an empty list.
    ''' </summary>
    Public Function FindBy(ByVal ScheduleAppointment As CLS_ScheduleAppointmentInfo) As List(Of CLS_ScheduleAppointmentInfo)
        Dim ScheduleAppointmentInfoList As List(Of CLS_ScheduleAppointmentInfo) = Nothing
        Try
            ' A Nothing argument throws. The catch below rewraps that exception like any other
            ' failure.
            If ScheduleAppointment IsNot Nothing Then
                Dim maestra As New CLS_MAESTRA
                maestra.ConnectionString = Me.ConnectionString
                Dim tableName As String
                Dim bookCode As String = ""
                If Me.ScheduleConfigInfo IsNot Nothing Then
                    tableName = maestra.GetHeaderTableName(Me.ScheduleConfigInfo.BookId)
                    bookCode = Me.ScheduleConfigInfo.Code
                Else
                    tableName = maestra.GetHeaderTableName(BookName)
                    bookCode = BookName
                End If
                If Not String.IsNullOrEmpty(tableName) Then
                    ' The reference instance defines what counts as "not set". Only properties
                    ' whose values differ from a brand-new CLS_ScheduleAppointmentInfo contribute
                    ' a filter.
                    Dim emptyScheduleAppoinment As New CLS_ScheduleAppointmentInfo
                    Dim filter As New StringBuilder
                    With ScheduleAppointment
                        ' Text properties are compared to the defaults after Trim and ToUpper, so
                        ' a value that differs only in case or surrounding spaces from the default
                        ' adds no filter. The value itself goes through Funciones.sqlEscape before
                        ' being quoted.
                        If Not .ActivityTypeName.Trim.ToUpper = emptyScheduleAppoinment.ActivityTypeName.Trim.ToUpper Then
                            ' " and " is appended only once the builder already holds a condition,
                            ' so the first condition has no leading connector.
                            If filter.ToString.Trim <> "" Then filter.Append(" and ")
                            filter.Append(String.Format("{0} = '{1}'", "TipoActividad", Funciones.sqlEscape(.ActivityTypeName)))
                        End If
                        If Not .AssignedUser.Trim.ToUpper = emptyScheduleAppoinment.AssignedUser.Trim.ToUpper Then
                            If filter.ToString.Trim <> "" Then filter.Append(" and ")
                            filter.Append(String.Format("{0} = '{1}'", "UsuarioAsignado", Funciones.sqlEscape(.AssignedUser)))
                        End If
                        If Not (.CancelationDate = emptyScheduleAppoinment.CancelationDate) Then
                            If filter.ToString.Trim <> "" Then filter.Append(" and ")
                            ' Date filters insert the Date through String.Format's default
                            ' conversion and quote it. The resulting text follows the current
                            ' culture's date format.
                            filter.Append(String.Format("{0} = '{1}'", "FechaCancelacion", .CancelationDate))
                        End If
                        If Not .Comment.Trim.ToUpper = emptyScheduleAppoinment.Comment.Trim.ToUpper Then
                            If filter.ToString.Trim <> "" Then filter.Append(" and ")
                            filter.Append(String.Format("{0} = '{1}'", "Comentario", Funciones.sqlEscape(.Comment)))
                        End If
                        If Not (.EndDate = emptyScheduleAppoinment.EndDate) Then
                            If filter.ToString.Trim <> "" Then filter.Append(" and ")
                            filter.Append(String.Format("{0} = '{1}'", "FechaTerminacion", .EndDate))
                        End If
                        If Not (.EstimatedDate = emptyScheduleAppoinment.EstimatedDate) Then
                            If filter.ToString.Trim <> "" Then filter.Append(" and ")
                            filter.Append(String.Format("{0} = '{1}'", "FechaEstimada", .EstimatedDate))
                        End If
                        If Not .Help1.Trim.ToUpper = emptyScheduleAppoinment.Help1.Trim.ToUpper Then
                            If filter.ToString.Trim <> "" Then filter.Append(" and ")
                            filter.Append(String.Format("{0} = '{1}'", "Ayuda1", Funciones.sqlEscape(.Help1)))
                        End If
                        If Not (.HelpId1 = emptyScheduleAppoinment.HelpId1) Then
                            If filter.ToString.Trim <> "" Then filter.Append(" and ")
                            ' Numeric help ids are written as quoted text, for example IdHelp1 =
                            ' '7'. This differs from num_doc below, which is left unquoted.
                            filter.Append(String.Format("{0} = '{1}'", "IdHelp1", CStr(.HelpId1)))
                        End If
                        If Not .Help2.Trim.ToUpper = emptyScheduleAppoinment.Help2.Trim.ToUpper Then
                            If filter.ToString.Trim <> "" Then filter.Append(" and ")
                            filter.Append(String.Format("{0} = '{1}'", "Ayuda2", Funciones.sqlEscape(.Help2)))
                        End If
                        If Not (.HelpId2 = emptyScheduleAppoinment.HelpId2) Then
                            If filter.ToString.Trim <> "" Then filter.Append(" and ")
                            filter.Append(String.Format("{0} = '{1}'", "IdHelp2", CStr(.HelpId2)))
                        End If
                        If Not .Help3.Trim.ToUpper = emptyScheduleAppoinment.Help3.Trim.ToUpper Then
                            If filter.ToString.Trim <> "" Then filter.Append(" and ")
                            filter.Append(String.Format("{0} = '{1}'", "Ayuda3", Funciones.sqlEscape(.Help3)))
                        End If
                        If Not (.HelpId3 = emptyScheduleAppoinment.HelpId3) Then
                            If filter.ToString.Trim <> "" Then filter.Append(" and ")
                            filter.Append(String.Format("{0} = '{1}'", "IdHelp3", CStr(.HelpId3)))
                        End If
                        If Not .HighPriority.Trim.ToUpper = emptyScheduleAppoinment.HighPriority.Trim.ToUpper Then
                            If filter.ToString.Trim <> "" Then filter.Append(" and ")
                            filter.Append(String.Format("{0} = '{1}'", "AltaPrioridad", Funciones.sqlEscape(.HighPriority)))
                        End If
                        If Not (.Id = emptyScheduleAppoinment.Id) Then
                            If filter.ToString.Trim <> "" Then filter.Append(" and ")
                            ' num_doc is compared as a bare number. A caller who sets only Id gets
                            ' "num_doc = 42 and num_doc > 0 and ScheduleConfigCode = '...'".
                            filter.Append(String.Format("{0} = {1}", "num_doc", CStr(.Id)))
                        End If
                        If Not (.ModificationDate = emptyScheduleAppoinment.ModificationDate) Then
                            If filter.ToString.Trim <> "" Then filter.Append(" and ")
                            filter.Append(String.Format("{0} = '{1}'", "FechaCambio", .ModificationDate))
                        End If
                        If Not (.OriginalDate = emptyScheduleAppoinment.OriginalDate) Then
                            If filter.ToString.Trim <> "" Then filter.Append(" and ")
                            filter.Append(String.Format("{0} = '{1}'", "FechaOriginal", .OriginalDate))
                        End If
                        If Not (.ReprogDate = emptyScheduleAppoinment.ReprogDate) Then
                            If filter.ToString.Trim <> "" Then filter.Append(" and ")
                            filter.Append(String.Format("{0} = '{1}'", "FechaReprog", .ReprogDate))
                        End If
                        If Not (.StartDate = emptyScheduleAppoinment.StartDate) Then
                            If filter.ToString.Trim <> "" Then filter.Append(" and ")
                            filter.Append(String.Format("{0} = '{1}'", "FechaInicio", .StartDate))
                        End If
                        If Not (.StartHour = emptyScheduleAppoinment.StartHour) Then
                            If filter.ToString.Trim <> "" Then filter.Append(" and ")
                            filter.Append(String.Format("{0} = '{1}'", "HoraInicio", CStr(.StartHour)))
                        End If
                        If Not (.StartMinute = emptyScheduleAppoinment.StartMinute) Then
                            If filter.ToString.Trim <> "" Then filter.Append(" and ")
                            filter.Append(String.Format("{0} = '{1}'", "MinutosInicio", CStr(.StartMinute)))
                        End If
                        If Not (.StatusId = emptyScheduleAppoinment.StatusId) Then
                            If filter.ToString.Trim <> "" Then filter.Append(" and ")
                            filter.Append(String.Format("{0} = '{1}'", "Estatus", CStr(CInt(.StatusId))))
                        End If
                        If Not .SubActivityTypeName.Trim.ToUpper = emptyScheduleAppoinment.SubActivityTypeName.Trim.ToUpper Then
                            If filter.ToString.Trim <> "" Then filter.Append(" and ")
                            filter.Append(String.Format("{0} = '{1}'", "SubTipoAct", Funciones.sqlEscape(.SubActivityTypeName)))
                        End If
                        If Not .Supervisor.Trim.ToUpper = emptyScheduleAppoinment.Supervisor.Trim.ToUpper Then
                            If filter.ToString.Trim <> "" Then filter.Append(" and ")
                            filter.Append(String.Format("{0} = '{1}'", "Supervisor", Funciones.sqlEscape(.Supervisor)))
                        End If
                        ' Compared case-insensitively with String.Compare. A caller's code that
                        ' differs from bookCode produces two conflicting ScheduleConfigCode
                        ' conditions, so no rows are returned.
                        If Not String.Compare(.ScheduleConfigCode, emptyScheduleAppoinment.ScheduleConfigCode, True) = 0 Then
                            If filter.ToString.Trim <> "" Then filter.Append(" and ")
                            filter.Append(String.Format("{0} = '{1}'", "ScheduleConfigCode", Funciones.sqlEscape(.ScheduleConfigCode)))
                        End If
                    End With
                    ' Two conditions are always appended: a positive num_doc and the active book
                    ' code. With ActivityTypeName "Llamada" and no configuration, the filter
                    ' becomes "TipoActividad = 'Llamada' and num_doc > 0 and ScheduleConfigCode =
                    ' 'Agenda_Sistema'".
                    If filter.ToString.Trim <> "" Then filter.Append(" and ")
                    filter.Append(String.Format("{0} > 0 and {1} = '{2}'", _
                                                 "num_doc", _
                                                 "ScheduleConfigCode", Funciones.sqlEscape(bookCode)))
                    Dim sqlQuery As String = String.Format("select * from {0} where {1}", tableName, filter.ToString)
                    Dim dataTable As DataTable = SqlDisconectedSchema.ExecuteDatatable(sqlQuery, Me.ConnectionString)
                    ' The list is created only when at least one row came back. An empty result
                    ' leaves ScheduleAppointmentInfoList as Nothing.
                    If dataTable IsNot Nothing AndAlso dataTable.Rows.Count > 0 Then
                        ScheduleAppointmentInfoList = New List(Of CLS_ScheduleAppointmentInfo)
                        For Each dataRow As DataRow In dataTable.Rows
                            ScheduleAppointmentInfoList.Add(Me.GetEntityObject(dataRow))
                        Next
                    End If
                Else
                    ' The message always names BookName, even when the table was looked up through
                    ' a configured BookId.
                    Throw New Exception(String.Format("No pude encontrar la tabla de encabezado del book {0}", BookName))
                End If
            Else
                Throw New Exception("No recibí una instacia de citas de agenda.")
            End If
        Catch ex As Exception
            ' Every failure, including the two raised above, is logged and rethrown as a new plain
            ' Exception. That exception carries the method prefix in its message and none of the
            ' original exception's type.
            Dim message As String = String.Format("CLS_ScheduleAppointment.FindBy: {0}", ex.Message)
            Console.WriteLine(message)
            Throw New Exception(message)
        End Try
        Return ScheduleAppointmentInfoList
    End Function
    ''' <summary>
    ''' Returns up to 50 rows for display, newest start date first, with formatted time and
    ''' status-label columns added. The caller's condition is combined with the mandatory num_doc
    ''' and book-code conditions.
    ''' </summary>
    Public Function GetSimpleReport(ByVal PredefinedFilter As String) As DataTable
        Dim DataTable As DataTable = Nothing
        Dim Query As String
        Dim TableName As String
        Dim BookCode As String
        Dim m_Maestra As New CLS_MAESTRA
        m_Maestra.ConnectionString = Me.ConnectionString
        If Me.ScheduleConfigInfo IsNot Nothing Then
            TableName = m_Maestra.GetHeaderTableName(Me.ScheduleConfigInfo.BookId)
            BookCode = Me.ScheduleConfigInfo.Code
        Else
            TableName = m_Maestra.GetHeaderTableName(BookName)
            BookCode = BookName
        End If
        If Not String.IsNullOrEmpty(TableName) Then
            Dim Filter As New StringBuilder
            ' PredefinedFilter is inserted as raw SQL. It must be a valid condition that refers to
            ' columns through the Agenda alias used below.
            If Not String.IsNullOrEmpty(PredefinedFilter) Then
                Filter.Append(PredefinedFilter)
            End If
            ' " and " is added only when a predefined filter was given, so an empty
            ' PredefinedFilter leaves only the mandatory conditions.
            If Not String.IsNullOrEmpty(Filter.ToString.Trim) Then Filter.Append(" and ")
            Filter.Append(String.Format("Agenda.num_doc > 0 and Agenda.{0} = '{1}'", _
                                         "ScheduleConfigCode", _
                                         Funciones.sqlEscape(BookCode)))
            Dim Columns As New StringBuilder
            ' tiempoinicio pads hour and minute to two digits with replicate. Hour 9 and minute 5
            ' give '0'+'9'+':'+'0'+'5' = "09:05". The CASE turns Estatus 1 to 4 into labels and
            ' yields NULL for any other value. StatusId keeps the raw number.
            Columns.Append(String.Format("select top 50 Agenda.num_doc, Agenda.fha_alta, Agenda.fha_cambio, Agenda.usuario, Agenda.ultimousr, Agenda.tipoactividad, Agenda.comentario, Agenda.usuarioasignado, Agenda.supervisor, Agenda.ayuda1, Agenda.ayuda2, Agenda.subtipoact, Agenda.fechacambio, Agenda.fechainicio, Agenda.fechareprog, Agenda.fechaestimada, Agenda.fechaoriginal, Agenda.fechaterminacion, Agenda.fechacancelacion, Agenda.horainicio, Agenda.minutosinicio, (replicate('0', 2 - len(convert(nvarchar, Agenda.horainicio))) + convert(nvarchar, Agenda.horainicio) + ':' + replicate('0', 2 - len(convert(nvarchar, Agenda.minutosinicio))) + convert(nvarchar, Agenda.minutosinicio)) as tiempoinicio, case Agenda.estatus when 1 then 'Programado' when 2 then 'En Proceso' when 3 then 'Terminado' when 4 then 'Cancelado' end as estatus, Agenda.Estatus as StatusId, Agenda.AltaPrioridad from {0} Agenda ", TableName))
            Query = Columns.ToString & String.Format("where {0} order by Agenda.fechainicio desc;", Filter.ToString)
            DataTable = SqlDisconectedSchema.ExecuteDatatable(Query, Me.ConnectionString)
        Else
            ' Unlike GetEntityObject(Id), a missing header table is reported as an exception here.
            ' There is no catch, so it reaches the caller directly.
            Throw New Exception("No fue posible obtener el nombre de la tabla de encabezado del book.")
        End If
        Return DataTable
    End Function

    ''' <summary>
    ''' Counts appointments whose start is before ReferenceDate and whose Estatus is below 3,
    ''' meaning Programado or En Proceso by the labels in GetSimpleReport. It uses the
    ''' ScheduleConfigInfo parameter, which shadows the instance property, so the instance's
    ''' configuration plays no part here.
    ''' </summary>
    Public Function GetExpiredActivitiesNumber(ByVal ScheduleConfigInfo As CLS_ScheduleConfigInfo, ByVal UserLogin As String, ByVal ReferenceDate As Date) As Integer
        Dim Maestra As New CLS_MAESTRA
        Maestra.ConnectionString = Me.ConnectionString
        Dim tableName As String
        Dim bookCode As String = ""
        If ScheduleConfigInfo IsNot Nothing Then
            tableName = Maestra.GetHeaderTableName(ScheduleConfigInfo.BookId)
            bookCode = ScheduleConfigInfo.Code
        Else
            tableName = Maestra.GetHeaderTableName(BookName)
            bookCode = BookName
        End If
        ' A count query always returns one row, so the result is 0 rather than empty when nothing
        ' matches.
        Dim Query As String = String.Format("select isnull(count(num_doc), 0) from {0} ", tableName)
        ' A public schedule counts every user's overdue items. A private schedule, or a Nothing
        ' configuration, restricts the count to UserLogin's own assignments.
        If ScheduleConfigInfo IsNot Nothing AndAlso ScheduleConfigInfo.IsPublic Then
            ' ReferenceDate is formatted explicitly as MM/dd/yyyy HH:mm:ss, so the text does not
            ' depend on the current culture, unlike the date filters in FindBy.
            Query &= String.Format("where fechainicio < '{0}' and estatus < 3 and num_Doc > 0 and {1} = '{2}'", Format(ReferenceDate, "MM/dd/yyyy HH:mm:ss"), "ScheduleConfigCode", Funciones.sqlEscape(bookCode))
        Else
            Query &= String.Format("where UsuarioAsignado = '{0}' and fechainicio < '{1}' and estatus < 3 and num_Doc > 0 and {2} = '{3}'", Funciones.sqlEscape(UserLogin), Format(ReferenceDate, "MM/dd/yyyy HH:mm:ss"), "ScheduleConfigCode", Funciones.sqlEscape(bookCode))
        End If
        Dim Cuenta As Object = SqlHelper.ExecuteScalar(Query, Me.ConnectionString)
        ' ExecuteScalar's object is converted with CInt. A Nothing result is reported as zero.
        If Cuenta IsNot Nothing Then
            Return CInt(Cuenta)
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Full insert variant. It adds the AllDay, Location, PercentComplete, ReminderInfo and Type
    ''' columns that Insert leaves out, and it can write cancellation, end and reprogramming dates.
    ''' </summary>
    Public Function InsertAppointment(ByVal SchedulaAppointmentInfo As CLS_ScheduleAppointmentInfo) As Integer
        Try
            Dim FieldValuesList As New List(Of CLS_FieldValues)
            With SchedulaAppointmentInfo
                If Me.ScheduleConfigInfo IsNot Nothing AndAlso _
                    String.IsNullOrEmpty(.ScheduleConfigCode) Then
                    .ScheduleConfigCode = Me.ScheduleConfigInfo.Code
                End If
                FieldValuesList.Add(New CLS_FieldValues("TipoActividad", .ActivityTypeName, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("UsuarioAsignado", .AssignedUser, ModEnums.FieldType.Texto))
                'Se puede dejar vacío cuando es una cita recurrente que está cancelada.
                If .CancelationDate > Nothing Then
                    FieldValuesList.Add(New CLS_FieldValues("FechaCancelacion", CStr(.CancelationDate), ModEnums.FieldType.Fecha))
                End If
                FieldValuesList.Add(New CLS_FieldValues("Comentario", .Comment, ModEnums.FieldType.Texto))
                'Se puede dejar vacía cuando es una cita recurrente que está terminada.
                If .EndDate > Nothing Then
                    FieldValuesList.Add(New CLS_FieldValues("FechaTerminacion", CStr(.EndDate), ModEnums.FieldType.Fecha))
                End If
                If .EstimatedDate > #1/1/1901# Then
                    FieldValuesList.Add(New CLS_FieldValues("FechaEstimada", CStr(.EstimatedDate), ModEnums.FieldType.Fecha))
                End If
                FieldValuesList.Add(New CLS_FieldValues("Ayuda1", .Help1, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("IdHelp1", CStr(.HelpId1), ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("Ayuda2", .Help2, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("IdHelp2", CStr(.HelpId2), ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("Ayuda3", .Help3, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("IdHelp3", CStr(.HelpId3), ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("AltaPrioridad", .HighPriority, ModEnums.FieldType.Texto))
                If .ModificationDate > #1/1/1901# Then
                    FieldValuesList.Add(New CLS_FieldValues("FechaCambio", CStr(.ModificationDate), ModEnums.FieldType.Fecha))
                End If
                If .OriginalDate > #1/1/1901# Then
                    FieldValuesList.Add(New CLS_FieldValues("FechaOriginal", CStr(.OriginalDate), ModEnums.FieldType.Fecha))
                End If
                'Usualmente no hay fecha de recalendarización (ni siquiera se muestra).
                If .ReprogDate > Nothing Then
                    FieldValuesList.Add(New CLS_FieldValues("FechaReprog", CStr(.ReprogDate), ModEnums.FieldType.Fecha))
                End If
                If .StartDate > #1/1/1901# Then
                    FieldValuesList.Add(New CLS_FieldValues("FechaInicio", CStr(.StartDate), ModEnums.FieldType.Fecha))
                End If
                FieldValuesList.Add(New CLS_FieldValues("HoraInicio", CStr(.StartHour), ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("MinutosInicio", CStr(.StartMinute), ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("Estatus", CStr(CInt(.StatusId)), ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("SubTipoAct", .SubActivityTypeName, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("Supervisor", .Supervisor, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("ScheduleConfigCode", .ScheduleConfigCode, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("NoUsado1", .Resultado, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("NoUsado2", "0", ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("NoUsado3", "0", ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("NoUsado4", "0", ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("NoUsado5", "0", ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("NoUsado6", "0", ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("NoUsado7", "0", ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("NoUsado8", "0", ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("Notify", CStr(IIf(.Notify, 1, 0)), ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("Meta", .Meta, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("Supervisor2", .Supervisor2, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("AsignadoPor", .AsignadoPor, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("Enterado", .Enterado, ModEnums.FieldType.Texto))
                ' These five columns are written only by InsertAppointment and UpdateAppointment.
                ' GetEntityObject reads them back, with AllDay stored as 1 or 0 just like Notify.
                FieldValuesList.Add(New CLS_FieldValues("AllDay", CStr(IIf(.AllDay, 1, 0)), ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("Location", .Location, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("PercentComplete", CStr(.PercentComplete), ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("ReminderInfo", .ReminderInfo, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("Type", CStr(.Type), ModEnums.FieldType.Numero))
                If Me.ScheduleConfigInfo Is Nothing Then
                    Return Functions.InsertinBook(BookName, FieldValuesList, Nothing, Me.ConnectionString)
                Else
                    Return Functions.InsertinBook(Me.ScheduleConfigInfo.BookId, FieldValuesList, Nothing, Me.ConnectionString)
                End If
            End With
        Catch ex As Exception
            ' The logged text says Insert rather than InsertAppointment. The exception is rethrown
            ' unchanged, as in Insert.
            Console.WriteLine(String.Format("CLS_ScheduleAppointment.Insert: {0}", ex.Message))
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Full update variant that also writes AllDay, Location, PercentComplete, ReminderInfo and
    ''' Type. As in Update, FechaInicio is always sent, FechaOriginal is never sent, and failures
    ''' return -1.
    ''' </summary>
    Public Function UpdateAppointment(ByVal ScheduleAppointmentInfo As CLS_ScheduleAppointmentInfo) As Long
        Try
            Dim FieldValuesList As New List(Of CLS_FieldValues)
            With ScheduleAppointmentInfo
                If Me.ScheduleConfigInfo IsNot Nothing AndAlso _
                    String.IsNullOrEmpty(.ScheduleConfigCode) Then
                    .ScheduleConfigCode = Me.ScheduleConfigInfo.Code
                End If
                ' Writing num_doc with the record's own Id keeps the key unchanged.
                ' DeleteAppointment relies on this same field to change the key.
                FieldValuesList.Add(New CLS_FieldValues("num_doc", CStr(.Id), ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("TipoActividad", .ActivityTypeName, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("UsuarioAsignado", .AssignedUser, ModEnums.FieldType.Texto))
                If .CancelationDate > #1/1/1901# Then
                    FieldValuesList.Add(New CLS_FieldValues("FechaCancelacion", CStr(.CancelationDate), ModEnums.FieldType.Fecha))
                End If
                FieldValuesList.Add(New CLS_FieldValues("Comentario", .Comment, ModEnums.FieldType.Texto))
                If .EndDate > #1/1/1901# Then
                    FieldValuesList.Add(New CLS_FieldValues("FechaTerminacion", CStr(.EndDate), ModEnums.FieldType.Fecha))
                End If
                If .EstimatedDate > #1/1/1901# Then
                    FieldValuesList.Add(New CLS_FieldValues("FechaEstimada", CStr(.EstimatedDate), ModEnums.FieldType.Fecha))
                End If
                FieldValuesList.Add(New CLS_FieldValues("Ayuda1", .Help1, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("IdHelp1", CStr(.HelpId1), ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("Ayuda2", .Help2, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("IdHelp2", CStr(.HelpId2), ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("Ayuda3", .Help3, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("IdHelp3", CStr(.HelpId3), ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("AltaPrioridad", .HighPriority, ModEnums.FieldType.Texto))
                If .ModificationDate > #1/1/1901# Then
                    FieldValuesList.Add(New CLS_FieldValues("FechaCambio", CStr(.ModificationDate), ModEnums.FieldType.Fecha))
                End If
                If .ReprogDate > #1/1/1901# Then
                    FieldValuesList.Add(New CLS_FieldValues("FechaReprog", CStr(.ReprogDate), ModEnums.FieldType.Fecha))
                End If
                ' Sent without a date check, as in Update. An unset StartDate overwrites the
                ' stored start date.
                FieldValuesList.Add(New CLS_FieldValues("FechaInicio", CStr(.StartDate), ModEnums.FieldType.Fecha))
                FieldValuesList.Add(New CLS_FieldValues("HoraInicio", CStr(.StartHour), ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("MinutosInicio", CStr(.StartMinute), ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("Estatus", CStr(CInt(.StatusId)), ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("SubTipoAct", .SubActivityTypeName, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("Supervisor", .Supervisor, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("ScheduleConfigCode", .ScheduleConfigCode, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("NoUsado1", .Resultado, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("NoUsado2", "0", ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("NoUsado3", "0", ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("NoUsado4", "0", ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("NoUsado5", "0", ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("NoUsado6", "0", ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("NoUsado7", "0", ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("NoUsado8", "0", ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("Notify", CStr(IIf(.Notify, 1, 0)), ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("Meta", .Meta, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("Supervisor2", .Supervisor2, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("AsignadoPor", .AsignadoPor, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("Enterado", .Enterado, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("AllDay", CStr(IIf(.AllDay, 1, 0)), ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("Location", .Location, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("PercentComplete", CStr(.PercentComplete), ModEnums.FieldType.Numero))
                FieldValuesList.Add(New CLS_FieldValues("ReminderInfo", .ReminderInfo, ModEnums.FieldType.Texto))
                FieldValuesList.Add(New CLS_FieldValues("Type", CStr(.Type), ModEnums.FieldType.Numero))
                If Me.ScheduleConfigInfo Is Nothing Then
                    Return Functions.UpdateinBook(BookName, FieldValuesList, Nothing, .Id, Me.ConnectionString)
                Else
                    Return Functions.UpdateinBook(Me.ScheduleConfigInfo.BookId, FieldValuesList, Nothing, .Id, Me.ConnectionString)
                End If
            End With
        Catch ex As Exception
            ' The logged text says Update. Failures are swallowed and turned into -1, so callers
            ' must test the result.
            Console.WriteLine(String.Format("CLS_ScheduleAppointment.Update: {0}", ex.Message))
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Deletes logically rather than physically: the record stays in its table, but its num_doc is
    ''' rewritten to the negative of Id. It returns UpdateinBook's result, or -1 on any exception.
    ''' </summary>
    Public Function DeleteAppointment(ByVal Id As Integer) As Long
        Try
            Dim FieldValuesList As New List(Of CLS_FieldValues)
            ' Only num_doc is written, so every other column keeps its value. Id 42 becomes
            ' num_doc -42. FindBy, GetSimpleReport, GetExpiredActivitiesNumber and GetAppointments
            ' all require num_doc > 0, so the record drops out of them.
            FieldValuesList.Add(New CLS_FieldValues("num_doc", CStr(-Id), ModEnums.FieldType.Numero))
            If Me.ScheduleConfigInfo Is Nothing Then
                ' The record is still located by its current positive Id. The field list then
                ' moves it to the negated value.
                Return Functions.UpdateinBook(BookName, FieldValuesList, Nothing, Id, Me.ConnectionString)
            Else
                Return Functions.UpdateinBook(Me.ScheduleConfigInfo.BookId, FieldValuesList, Nothing, Id, Me.ConnectionString)
            End If
        Catch ex As Exception
            Console.WriteLine(String.Format("CLS_ScheduleAppointment.DeleteAppointment: {0}", ex.Message))
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Returns, as one DataTable, the appointments assigned to UserLogin across several schedules.
    ''' It returns Nothing when the schedule list is Nothing or empty, or when UserLogin is Nothing
    ''' or empty. Failures are rethrown with a "GetAppointments:" prefix on the message.
    ''' </summary>
    Public Function GetAppointments(ByVal UserLogin As String, ByVal SchedulesConfig As List(Of CLS_ScheduleConfigInfo)) As DataTable
        Dim dt As DataTable = Nothing
        Try
            If Not SchedulesConfig Is Nothing AndAlso SchedulesConfig.Count > 0 Then
                If Not UserLogin Is Nothing AndAlso Not String.IsNullOrEmpty(UserLogin) Then
                    ' This CLS_MAESTRA is given no connection string, unlike those in the other
                    ' methods, so its table-name lookups depend on whatever default it has.
                    Dim Maestra As New CLS_MAESTRA
                    ' The header table of the iScheduleConfig book is joined to each schedule's
                    ' table to supply a ResourceId.
                    Dim tableScheduleAppointmentList As String = Maestra.GetHeaderTableName("iScheduleConfig")
                    Dim sql As String = String.Empty
                    For Each scheduleConfigInfo As CLS_ScheduleConfigInfo In SchedulesConfig
                        Dim tableBook As Object = Maestra.GetHeaderTableName(scheduleConfigInfo.BookId)
                        ' Every schedule contributes one select with the same column list, and the
                        ' selects are chained with UNION ALL on separate lines. UNION ALL requires
                        ' matching columns, so any column change must be made in all three select
                        ' lines together.
                        If Not String.IsNullOrEmpty(sql) Then
                            sql &= String.Format("{0}Union all{0}", vbCrLf)
                        End If
                        ' B.NUM_DOC, the matching iScheduleConfig record, is returned as
                        ' ResourceId. Estatus is cast to integer.
                        sql &= String.Format("select A.NUM_DOC,A.USUARIO,A.UsuarioAsignado,A.AllDay,A.Comentario,A.FechaEstimada,A.TipoActividad,A.[Location],A.PercentComplete,B.NUM_DOC as ResourceId,A.FechaInicio,cast(A.Estatus as integer) as Estatus,A.SubTipoAct,A.[Type],ReminderInfo, {0}", vbCrLf)
                        ' Null help ids, help texts, Notify and AltaPrioridad are replaced with 0
                        ' or '' so consumers do not receive DBNull in these columns.
                        sql &= String.Format("isnull(A.IdHelp1,0)as[IdHelp1],isnull(A.Ayuda1,'')as[Ayuda1],isnull(A.IdHelp2,0)as[IdHelp2],isnull(A.Ayuda2,'')as[Ayuda2],isnull(A.IdHelp3,0)as[IdHelp3],isnull(A.Ayuda3,'')as[Ayuda3],isnull(A.Notify,0)as[Notify],isnull(A.AltaPrioridad,0)as[AltaPrioridad] {0}", vbCrLf)
                        ' The left outer join keeps appointments whose code has no iScheduleConfig
                        ' row. Their ResourceId comes back NULL.
                        sql &= String.Format("from {0} as A left outer join {1} as B on A.ScheduleConfigCode=B.Code {2}", tableBook, tableScheduleAppointmentList, vbCrLf)
                        ' Each branch filters on its own schedule code and on the user. With two
                        ' schedules the text is "select ... where ... ScheduleConfigCode='X' ...
                        ' Union all select ... ScheduleConfigCode='Y' ...".
                        sql &= String.Format("where A.NUM_DOC>0 and A.ScheduleConfigCode='{0}' and A.UsuarioAsignado = '{1}'", Funciones.sqlEscape(scheduleConfigInfo.Code), Funciones.sqlEscape(UserLogin))
                    Next
                    ' Runs through SqlHelper.ExecuteDatatable rather than SqlDisconectedSchema,
                    ' which the other read methods use.
                    dt = SqlHelper.ExecuteDatatable(sql, Me.ConnectionString)
                Else
                    dt = Nothing
                End If
            Else
                dt = Nothing
            End If
        Catch ex As Exception
            ' The new exception carries only the prefixed message, so the original exception type
            ' is not passed on to the caller.
            Throw New Exception(String.Format("GetAppointments: {0}", ex.Message))
        End Try
        Return dt
    End Function
#End Region

End Class
End Namespace
