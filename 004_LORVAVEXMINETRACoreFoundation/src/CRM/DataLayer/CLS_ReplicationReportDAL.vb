' Reads and writes replication report records kept in an eBOOK book, whose header table name is
' looked up at runtime, and maps their rows to CLS_ReplicationReportInfo. Reads build SQL text
' against that table and run it through SQLDisconectedSchema.ExecuteDatatable, while Insert and
' Update hand a field list to the book's InsertinBook and UpdateinBook. The report functions
' return a raw DataTable that pairs each report with a hotel name, or with the configured client
' name when no hotel book resolves. Every method catches any exception, writes a message prefixed
' with its method name to the console, and throws a new Exception carrying that message.
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.EVRERA.GLOBAL

Namespace CRM.DataLayer
Public Class CLS_ReplicationReportDAL

    ''' <summary>
    ''' Book name that every method resolves to a header table through GetHeaderTableName, or passes
    ''' straight to InsertinBook and UpdateinBook.
    ''' </summary>
    Public Const BookName As String = "iFront_ReplicationReport"

#Region "CRUD Operations"

    ''' <summary>
    ''' Returns Nothing when the header table name resolves empty, a default-constructed object when
    ''' no row has this num_doc, and otherwise the first matching row mapped by the DataRow
    ''' overload. Id is an Integer, so it goes into the SQL unquoted.
    ''' </summary>
    Public Shared Function GetEntityObject(Id As Integer) As CLS_ReplicationReportInfo
        Dim Result As CLS_ReplicationReportInfo = Nothing
        Try

            Dim tableName As String = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
            If Not String.IsNullOrEmpty(tableName) Then

                Dim SQL As String = [String].Format("select * from {0} where num_doc = {1} order by num_doc desc;", tableName, Id)

                Dim datatable As DataTable = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(SQL, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                If datatable IsNot Nothing AndAlso datatable.Rows.Count > 0 Then
                    Result = CLS_ReplicationReportDAL.GetEntityObject(datatable.Rows(0))
                Else
                    ' Callers get an object rather than Nothing when the record is absent, so a
                    ' missing record must be detected from its field values.
                    Result = New CLS_ReplicationReportInfo
                End If

            End If
        Catch ex As Exception
            Dim msg As String = [String].Format("CLS_ReplicationReport_DAO.GetEntityObject: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' Maps one row to an entity. A Nothing row yields a default object, and any null column leaves
    ''' that property at its constructor default.
    ''' </summary>
    Public Shared Function GetEntityObject(Row As DataRow) As CLS_ReplicationReportInfo
        Try

            Dim Result As New CLS_ReplicationReportInfo
            If Not Row Is Nothing Then
                With Result
                    ' DBNull.Value.ToString() gives an empty string, so a null Comment column maps
                    ' to "" without needing an IsDBNull check.
                    .Comment = Row("Comment").ToString().Trim
                    ' AndAlso skips the late-bound comparison on null. Only a stored 1 sets
                    ' HasError, matching the 1/0 encoding written by Insert and Update.
                    If Not IsDBNull(Row("HasError")) AndAlso Row("HasError") = 1 Then
                        .HasError = True
                    End If
                    If Not IsDBNull(Row("HotelId")) Then
                        .HotelId = CInt(Row("HotelId"))
                    End If
                    If Not IsDBNull(Row("num_doc")) Then
                        .Id = CInt(Row("num_doc"))
                    End If
                    If Not IsDBNull(Row("ProcessDate")) Then
                        .ProcessDate = CDate(Row("ProcessDate"))
                    End If
                End With
            End If
            Return Result
        Catch ex As Exception
            Dim msg As String = [String].Format("CLS_ReplicationReport_DAO.GetEntityObject: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function
    ''' <summary>
    ''' Writes to the system connection string from the global CONFIG.
    ''' </summary>
    Public Shared Function Insert(ReplicationReport As CLS_ReplicationReportInfo) As Integer
        Return Insert(ReplicationReport, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
    End Function
    ''' <summary>
    ''' Sends the four data fields without num_doc and returns whatever InsertinBook returns. A
    ''' Nothing argument raises the Spanish message, which is then wrapped with the Insert prefix.
    ''' </summary>
    Public Shared Function Insert(ReplicationReport As CLS_ReplicationReportInfo, ConnString As String) As Integer
        Try
            If Not ReplicationReport Is Nothing Then
                With ReplicationReport
                    Dim Headers As New List(Of CLS_FieldValues)
                    Headers.Add(New CLS_FieldValues("Comment", .Comment, FieldType.Texto))
                    ' IIf returns Object, so CStr turns it into "1" or "0" for the numeric field.
                    Headers.Add(New CLS_FieldValues("HasError", CStr(IIf(.HasError, 1, 0)), FieldType.Numero))
                    Headers.Add(New CLS_FieldValues("HotelId", CStr(.HotelId), FieldType.Numero))
                    ' CStr on a Date formats it with the current culture's date and time pattern.
                    Headers.Add(New CLS_FieldValues("ProcessDate", CStr(.ProcessDate), FieldType.Fecha))
                    Return eBOOK.DataLayer.Functions.InsertinBook(BookName, Headers, Nothing, ConnString)
                End With
            Else
                Throw New Exception("No recibí el parámetro.")
            End If
        Catch ex As Exception
            Dim msg As String = [String].Format("CLS_ReplicationReport_DAO.Insert: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    Public Shared Function Update(ReplicateReport As CLS_ReplicationReportInfo) As Integer
        Return Update(ReplicateReport, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
    End Function
    ''' <summary>
    ''' Unlike Insert, num_doc goes in the field list and .Id is also passed to UpdateinBook as the
    ''' key of the record to change.
    ''' </summary>
    Public Shared Function Update(ReplicateReport As CLS_ReplicationReportInfo, ConnString As String) As Integer
        Try
            If Not ReplicateReport Is Nothing Then
                With ReplicateReport
                    Dim Headers As New List(Of CLS_FieldValues)
                    Headers.Add(New CLS_FieldValues("num_doc", CStr(.Id), FieldType.Numero))
                    Headers.Add(New CLS_FieldValues("Comment", .Comment, FieldType.Texto))
                    Headers.Add(New CLS_FieldValues("HasError", CStr(IIf(.HasError, 1, 0)), FieldType.Numero))
                    Headers.Add(New CLS_FieldValues("HotelId", CStr(.HotelId), FieldType.Numero))
                    Headers.Add(New CLS_FieldValues("ProcessDate", CStr(.ProcessDate), FieldType.Fecha))
                    Return eBOOK.DataLayer.Functions.UpdateinBook(BookName, Headers, Nothing, .Id, ConnString)
                End With
            Else
                Throw New Exception("No recibí el parámetro.")
            End If
        Catch ex As Exception
            Dim msg As String = [String].Format("CLS_ReplicationReport_DAO.Update: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Query by example: each property is compared with a freshly constructed object, and only
    ''' values that differ from the defaults become filters, so a property's default value can never
    ''' be searched for. For example, HotelId 5 with everything else at defaults gives "where
    ''' HotelId = 5 and num_doc &gt; 0 ORDER BY num_doc". No matching rows returns Nothing, not an
    ''' empty list.
    ''' </summary>
    Public Shared Function FindBy(ReplicationReport As CLS_ReplicationReportInfo) As List(Of CLS_ReplicationReportInfo)
        Dim Result As List(Of CLS_ReplicationReportInfo) = Nothing
        Try
            If Not ReplicationReport Is Nothing Then
                Dim tableName As String = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
                If Not String.IsNullOrEmpty(tableName) Then
                    Dim sb As New StringBuilder
                    Dim item As CLS_ReplicationReportInfo = New CLS_ReplicationReportInfo
                    With ReplicationReport
                        ' The comparison with the default is trimmed and case-insensitive, but the
                        ' filter uses the untrimmed comment, escaped by sqlEscape and wrapped in
                        ' quotes.
                        If .Comment.Trim.ToUpper <> item.Comment.Trim.ToUpper Then
                            ' Adds the separator only once an earlier filter has been written, so
                            ' the clause never starts with "and".
                            If sb.ToString.Trim <> "" Then sb.Append(" and ")
                            sb.AppendFormat("{0} = '{1}'", "Comment", LORVAVEX.EVRERA.Funciones.sqlEscape(.Comment))
                        End If
                        If .HotelId <> item.HotelId Then
                            If sb.ToString.Trim <> "" Then sb.Append(" and ")
                            sb.AppendFormat("{0} = {1}", "HotelId", .HotelId)
                        End If
                        If .Id <> item.Id Then
                            If sb.ToString.Trim <> "" Then sb.Append(" and ")
                            sb.AppendFormat("{0} = {1}", "num_doc", .Id)
                        End If
                        If .ProcessDate <> item.ProcessDate Then
                            If sb.ToString.Trim <> "" Then sb.Append(" and ")
                            ' dateadd(dd, datediff(dd, 0, col), 0) truncates the stored value to
                            ' midnight, so any time on the requested day matches. The parameter is
                            ' formatted month first, as MM/dd/yyyy, with no time part.
                            sb.AppendFormat("dateadd(dd, datediff(dd, 0, {0}), 0) = '{1}'", "ProcessDate", Format(.ProcessDate, "MM/dd/yyyy"))
                        End If
                    End With
                    If sb.ToString.Trim <> "" Then sb.Append(" and ")
                    ' Always appended, so the WHERE clause is never empty even when no property
                    ' differs from its default, and rows with num_doc of zero or less are
                    ' excluded.
                    sb.Append("num_doc > 0")

                    Dim SQL As String = [String].Format("select * from {0} where {1} ORDER BY {2}", tableName, sb.ToString, "num_doc")

                    Dim datatable As DataTable = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(SQL, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    If datatable IsNot Nothing AndAlso datatable.Rows.Count > 0 Then
                        Dim Items As New List(Of CLS_ReplicationReportInfo)
                        For Each Row As DataRow In datatable.Rows
                            ' Rows whose num_doc is null are skipped, not mapped to default
                            ' objects.
                            If Not IsDBNull(Row("num_doc")) Then Items.Add(GetEntityObject(Row))
                        Next

                        Result = Items
                    End If
                Else
                    Throw New Exception([String].Format("No encontré la tabla de encabezado del book {0}", BookName))
                End If
            Else
                Throw New Exception("No recibí una referencia de la clase ReplicationReport.")
            End If
        Catch ex As Exception
            Dim msg As String = [String].Format("CLS_ReplicationReport_DAO.FindBy: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
        Return Result
    End Function

#End Region

#Region "Custom Functions"

    ''' <summary>
    ''' When the CRM_Hotels book resolves, delegates with HotelId 0 to get every hotel. Otherwise it
    ''' needs a configuration from CLS_CONFIG99 with Id above 0, and it throws if that configuration
    ''' or the replication table is missing.
    ''' </summary>
    Public Shared Function GetHotelReplicationReport(InitialDate As Object, FinalDate As Object) As DataTable
        Try
            Dim replicationBook As String = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
            Dim hotelBook As String = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName("CRM_Hotels")

            If Not String.IsNullOrEmpty(hotelBook) Then
                ' A HotelId of 0 fails the positive check in the three-argument overload, so no
                ' hotel filter is added.
                Return GetHotelReplicationReport(0, InitialDate, FinalDate)
            Else
                Dim clsConfig As New CLS_CONFIG99
                Dim config As CLS_WelraviaConfigurationInfo = clsConfig.GetConfig("")
                If Not config Is Nothing AndAlso config.Id > 0 Then
                    If Not String.IsNullOrEmpty(replicationBook) Then
                        Dim sb As New StringBuilder
                        ' The escaped ClientName is selected as a literal column, so every row
                        ' carries the same name in place of a hotel name.
                        sb.Append([String].Format("select r.num_doc, '{1}' as name, r.processdate, r.comment, r.haserror from {0} r ", replicationBook, LORVAVEX.EVRERA.Funciones.sqlEscape(config.ClientName)))
                        ' Both sides are truncated to midnight before BETWEEN, so the range is
                        ' inclusive by whole day. A report processed late on the final date still
                        ' matches, and an initial date later than the final one matches nothing.
                        sb.Append([String].Format(" where dateadd(dd, datediff(dd, 0, r.{0}), 0) between dateadd(dd, datediff(dd, 0, '{1}'), 0) and dateadd(dd, datediff(dd, 0, '{2}'), 0) and r.num_doc > 0 ", "ProcessDate", LORVAVEX.EVRERA.Funciones.sqlEscape(Format(InitialDate, "MM/dd/yyyy")), LORVAVEX.EVRERA.Funciones.sqlEscape(Format(FinalDate, "MM/dd/yyyy"))))
                        sb.Append([String].Format("order by {0} desc;", "ProcessDate"))

                        Return LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(sb.ToString, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    Else
                        Throw New Exception([String].Format("No encontré la tabla de encabezado del book {0}", BookName))
                    End If
                Else
                    Throw New Exception("Es necesario que primero complete la configuración general.")
                End If

            End If
        Catch ex As Exception
            Dim msg As String = [String].Format("CLS_ReplicationReportDAL.GetHotelReplicationReport: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function
    ''' <summary>
    ''' Left outer join on r.HotelId = h.num_doc, so reports without a matching hotel still appear,
    ''' with a null name. Both tables must resolve, and the error message names only BookName even
    ''' when it is the hotel table that is missing.
    ''' </summary>
    Public Shared Function GetHotelReplicationReport(HotelId As Object, InitialDate As Object, FinalDate As Object) As DataTable
        Try
            Dim replicationBook As String = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)
            Dim hotelBook As String = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName("CRM_Hotels")

            If Not String.IsNullOrEmpty(replicationBook) AndAlso Not String.IsNullOrEmpty(hotelBook) Then
                Dim sb As New StringBuilder
                sb.Append([String].Format("select r.num_doc, h.name, r.processdate, r.comment, r.haserror from {0} r ", replicationBook))
                sb.Append([String].Format("left outer join {0} h on r.{1} = h.{2} where ", hotelBook, "HotelId", "num_doc"))
                ' The filter is added only for a numeric value above 0. CInt rounds to the nearest
                ' even integer on halves, so "2.5" filters on hotel 2.
                If HotelId IsNot Nothing AndAlso IsNumeric(HotelId) AndAlso CInt(HotelId) > 0 Then
                    sb.Append([String].Format("r.{0} = {1} and ", "HotelId", CInt(HotelId)))
                End If
                ' The Object dates are formatted as MM/dd/yyyy, escaped and quoted, and then
                ' compared by day exactly as in the two-argument overload.
                sb.Append([String].Format("dateadd(dd, datediff(dd, 0, r.{0}), 0) between dateadd(dd, datediff(dd, 0, '{1}'), 0) and dateadd(dd, datediff(dd, 0, '{2}'), 0) and r.num_doc > 0 ", "ProcessDate", LORVAVEX.EVRERA.Funciones.sqlEscape(Format(InitialDate, "MM/dd/yyyy")), LORVAVEX.EVRERA.Funciones.sqlEscape(Format(FinalDate, "MM/dd/yyyy"))))
                sb.Append([String].Format("order by {0} desc;", "ProcessDate"))

                ' Columns come back as num_doc, name, processdate, comment and haserror, newest
                ' ProcessDate first.
                Return LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(sb.ToString, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
            Else
                Throw New Exception([String].Format("No encontré la tabla de encabezado del book {0}", BookName))
            End If
        Catch ex As Exception
            Dim msg As String = [String].Format("CLS_ReplicationReportDAL.GetHotelReplicationReport: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

#End Region

End Class
End Namespace
