' Every public method builds one SQL text against dbMENSAJES and runs it through Query, which
' opens a connection for that call, binds name/value pairs and fills a DataTable. Scalar reads the
' first cell of that table, and ToList maps each row through GetEntityObject. Messages and flags
' live in the same table and are told apart only by mtipo__77 = '2'; the string constants are
' joined into the where clauses. Insert and Update take their values from the same Parameters
' array, but only Insert stamps the capture date and hour.
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.ABCP.EntityObjects

Namespace ABCP.DataLayer
    ''' <summary>
    ''' The messages, flags and notifications between users (table dbMENSAJES of the Pass
    ''' database). A flag shows between its initial and final date. FueEnviado keeps the status
    ''' (new, recorded, read).
    ''' </summary>
    Public Class CLS_Message

        ''' <summary>
        ''' Filled with the Pass connection string when CONFIG exists; otherwise it stays Nothing
        ''' until a caller sets it.
        ''' </summary>
        Public Property ConnectionString As String

        Public Sub New()
            If [GLOBAL].CONFIG IsNot Nothing Then ConnectionString = [GLOBAL].CONFIG.PassConnectionString
        End Sub

        ''' <summary>
        ''' Where-clause fragments: type '2' marks a flag, and any other type counts as a message.
        ''' </summary>
        Private Const NotFlag As String = "mtipo__77 <> '2'"
        Private Const IsFlag As String = "mtipo__77 = '2'"
        ''' <summary>
        ''' A NULL FueEnviado counts as 0, the same value SetNotReaded writes back.
        ''' </summary>
        Private Const IsNew As String = "ISNULL(FueEnviado, 0) = 0"
        ''' <summary>
        ''' Both bounds are inclusive. A NULL date keeps the flag out, because SQL treats a
        ''' comparison with NULL as unknown.
        ''' </summary>
        Private Const InWindow As String = "mfhaini77 <= getdate() and mfhafin77 >= getdate()"

        Private Function Query(ByVal Sql As String, ByVal ParamArray Parameters As Object()) As DataTable
            Using cn As New SqlConnection(ConnectionString)
                Dim da As New SqlDataAdapter(Sql, cn)
                For i As Integer = 0 To Parameters.Length - 2 Step 2
                    da.SelectCommand.Parameters.AddWithValue(CStr(Parameters(i)), If(Parameters(i + 1), DBNull.Value))
                Next
                Dim dt As New DataTable
                da.Fill(dt)
                Return dt
            End Using
        End Function

        ''' <summary>
        ''' Reads the first column of the first row. An empty result or a NULL cell throws. The
        ''' numeric value from SCOPE_IDENTITY, such as 42.0, becomes 42.
        ''' </summary>
        Private Function Scalar(ByVal Sql As String, ByVal ParamArray Parameters As Object()) As Integer
            Return CInt(Query(Sql, Parameters).Rows(0)(0))
        End Function

        Private Function ToList(ByVal dt As DataTable) As List(Of CLS_MessageInfo)
            Return dt.Rows.Cast(Of DataRow).Select(Function(r) GetEntityObject(r)).ToList
        End Function

        ''' <summary>
        ''' Every column read here must be in Row, which the select * queries supply. NULL dates
        ''' become Date.MinValue, the value Parameters turns back into NULL, and NULL numbers become
        ''' 0. Text columns go through ToString, so NULL becomes empty text. mtipo__77 is read with
        ''' Val, so '2' gives 2 and non-numeric text gives 0.
        ''' </summary>
        Public Function GetEntityObject(ByVal Row As DataRow) As CLS_MessageInfo
            Dim DateOf = Function(Column As String) If(IsDBNull(Row(Column)), Date.MinValue, CDate(Row(Column)))
            Dim NumberOf = Function(Column As String) If(IsDBNull(Row(Column)), 0, CInt(Row(Column)))
            Return New CLS_MessageInfo With {
                .Id = CInt(Row("ID")),
                .MessageType = CType(Val(Row("mtipo__77").ToString), CLS_MessageInfo.eMessageType),
                .DestinationId = NumberOf("mcvedes77"), .SenderId = NumberOf("msender77"),
                .SenderName = Row("mnomori77").ToString.Trim, .DestinoMails = Row("DestinoMails").ToString.Trim,
                .CreationDate = DateOf("mfhacap77"), .CreationHour = Row("mhracap77").ToString.Trim,
                .InitialDate = DateOf("mfhaini77"), .FinalDate = DateOf("mfhafin77"),
                .Message = Row("mlinea177").ToString, .HTMLField = Row("HTMLField").ToString,
                .Asunto = Row("mAsunto").ToString.Trim, .Ubicacion = Row("mUbicacion").ToString.Trim,
                .NeedReadConfirmation = Not IsDBNull(Row("mconfirm77")) AndAlso CBool(Row("mconfirm77")),
                .IdConfirmationMessage = NumberOf("MCIDCONFIRM77"),
                .ScheduleCode = Row("ScheduleCode").ToString.Trim, .ActivityId = NumberOf("ActivityId"),
                .Status = CType(NumberOf("FueEnviado"), CLS_MessageInfo.eStatus)}
        End Function

        ''' <summary>
        ''' Name/value pairs laid out as Query expects them, covering every placeholder of Insert,
        ''' Update and FindBy. A Date.MinValue date is sent as NULL and Nothing text as empty text.
        ''' The type is sent as its number in text form (type 2 becomes "2"), matching the quoted
        ''' comparison in IsFlag.
        ''' </summary>
        Private Function Parameters(ByVal Message As CLS_MessageInfo) As Object()
            With Message
                Return {"@ID", .Id, "@TYPE", CStr(CInt(.MessageType)), "@DEST", .DestinationId, "@SENDER", .SenderId, "@SENDERNAME", If(.SenderName, ""),
                        "@MAILS", If(.DestinoMails, ""), "@INI", If(.InitialDate = Date.MinValue, CObj(DBNull.Value), .InitialDate),
                        "@FIN", If(.FinalDate = Date.MinValue, CObj(DBNull.Value), .FinalDate), "@TEXT", If(.Message, ""), "@HTML", If(.HTMLField, ""),
                        "@SUBJECT", If(.Asunto, ""), "@PLACE", If(.Ubicacion, ""), "@CONFIRM", .NeedReadConfirmation, "@IDCONFIRM", .IdConfirmationMessage,
                        "@SCHEDULE", If(.ScheduleCode, ""), "@ACTIVITY", .ActivityId, "@STATUS", CInt(.Status)}
            End With
        End Function

        ''' <summary>
        ''' Stores a new message, stamped now; returns its Id.
        ''' </summary>
        Public Function Insert(ByVal Message As CLS_MessageInfo) As Integer
            ' Both statements run in one batch, so SCOPE_IDENTITY returns the ID this insert
            ' created. mfhacap77 comes from the server's clock, while @HOUR comes from this
            ' machine's clock.
            Return Scalar("insert into dbMENSAJES (mtipo__77, mcvedes77, msender77, mnomori77, DestinoMails, mfhacap77, mhracap77, mfhaini77, mfhafin77, mlinea177, HTMLField, " &
                          "mAsunto, mUbicacion, mconfirm77, MCIDCONFIRM77, ScheduleCode, ActivityId, FueEnviado) values (@TYPE, @DEST, @SENDER, @SENDERNAME, @MAILS, getdate(), " &
                          "@HOUR, @INI, @FIN, @TEXT, @HTML, @SUBJECT, @PLACE, @CONFIRM, @IDCONFIRM, @SCHEDULE, @ACTIVITY, @STATUS); select SCOPE_IDENTITY()",
                          Parameters(Message).Concat({"@HOUR", Now.ToString("HH:mm:ss")}).ToArray)
        End Function

        Public Function Update(ByVal Message As CLS_MessageInfo) As Integer
            ' Returns 1 when a row with @ID exists and 0 otherwise; the capture date and hour are
            ' not touched.
            Return Scalar("update dbMENSAJES set mtipo__77 = @TYPE, mcvedes77 = @DEST, msender77 = @SENDER, mnomori77 = @SENDERNAME, DestinoMails = @MAILS, mfhaini77 = @INI, " &
                          "mfhafin77 = @FIN, mlinea177 = @TEXT, HTMLField = @HTML, mAsunto = @SUBJECT, mUbicacion = @PLACE, mconfirm77 = @CONFIRM, MCIDCONFIRM77 = @IDCONFIRM, " &
                          "ScheduleCode = @SCHEDULE, ActivityId = @ACTIVITY, FueEnviado = @STATUS where ID = @ID; select @@ROWCOUNT", Parameters(Message).Concat({"@HOUR", Now.ToString("HH:mm:ss")}).ToArray)
        End Function

        Public Function Delete(ByVal Id As Integer) As Integer
            ' Returns the number of rows removed: 0 when no message has this Id.
            Return Scalar("delete from dbMENSAJES where ID = @ID; select @@ROWCOUNT", "@ID", Id)
        End Function

        Public Function DeleteSendedMail(ByVal Id As Integer) As Integer
            ' Sender and recipient share a single row, so deleting a sent message also removes it
            ' from the recipient's inbox.
            Return Delete(Id)
        End Function

        ''' <summary>
        ''' Empties the inbox of the user logged in.
        ''' </summary>
        Public Sub DeleteAllMessage()
            ' Flags addressed to the user are kept. The user comes from gUsuario, so a signed-in
            ' user is needed, and the row count the batch selects is discarded.
            Query("delete from dbMENSAJES where mcvedes77 = @USER and " & NotFlag & "; select @@ROWCOUNT", "@USER", [GLOBAL].gUsuario.ID)
        End Sub

        Public Function SetNotReaded(ByVal Id As Integer) As Integer
            ' Status 0 makes the message count again in GetNewMessageCount.
            Return Scalar("update dbMENSAJES set FueEnviado = 0 where ID = @ID; select @@ROWCOUNT", "@ID", Id)
        End Function

        Public Function GetMessage(ByVal Id As Integer) As CLS_MessageInfo
            ' Nothing when no row has this Id.
            Return ToList(Query("select * from dbMENSAJES where ID = @ID", "@ID", Id)).FirstOrDefault
        End Function

        Public Function GetNewMessageCount(ByVal UserId As Integer) As Integer
            Return Scalar("select count(*) from dbMENSAJES where mcvedes77 = @USER and " & NotFlag & " and " & IsNew, "@USER", UserId)
        End Function

        Public Function GetNewFlagsCount(ByVal UserId As Integer) As Integer
            ' Counts the same rows that GetNewFlags returns.
            Return Scalar("select count(*) from dbMENSAJES where mcvedes77 = @USER and " & IsFlag & " and " & IsNew & " and " & InWindow, "@USER", UserId)
        End Function

        ''' <summary>
        ''' The unread flags of the user that show now.
        ''' </summary>
        Public Function GetNewFlags(ByVal UserId As Integer) As List(Of CLS_MessageInfo)
            Return ToList(Query("select * from dbMENSAJES where mcvedes77 = @USER and " & IsFlag & " and " & IsNew & " and " & InWindow & " order by mfhaini77", "@USER", UserId))
        End Function

        Public Function GetFlagsByUser(ByVal UserId As Integer) As List(Of CLS_MessageInfo)
            ' Unlike GetNewFlags, this includes flags that were already read and flags outside
            ' their date window.
            Return ToList(GetAllFlagsByUser(UserId))
        End Function

        Public Function GetAllFlagsByUser(ByVal UserId As Integer) As DataTable
            Return Query("select * from dbMENSAJES where mcvedes77 = @USER and " & IsFlag & " order by mfhaini77", "@USER", UserId)
        End Function

        Public Function GetAllMessageByUser(ByVal UserId As Integer) As DataTable
            ' The inbox: messages addressed to the user, newest capture date first, with flags
            ' left out.
            Return Query("select * from dbMENSAJES where mcvedes77 = @USER and " & NotFlag & " order by mfhacap77 desc", "@USER", UserId)
        End Function

        Public Function GetAllSendedMessageByUser(ByVal SenderId As Integer) As DataTable
            ' Sent items, selected by sender instead of recipient.
            Return Query("select * from dbMENSAJES where msender77 = @USER and " & NotFlag & " order by mfhacap77 desc", "@USER", SenderId)
        End Function

        ''' <summary>
        ''' The messages that match the destination, sender, type, schedule and activity set in
        ''' Filter (unset ones do not filter).
        ''' </summary>
        Public Function FindBy(ByVal Filter As CLS_MessageInfo) As List(Of CLS_MessageInfo)
            ' "1 = 1" lets each condition be joined with " and " and keeps the text valid when no
            ' field is set, in which case the whole table comes back. For example, SenderId 7 with
            ' type All gives "where 1 = 1 and msender77 = @SENDER". Parameters(Filter) binds every
            ' placeholder, including the ones the text does not name.
            Dim Where As New List(Of String) From {"1 = 1"}
            If Filter.Id <> 0 Then Where.Add("ID = @ID")
            If Filter.DestinationId <> 0 Then Where.Add("mcvedes77 = @DEST")
            If Filter.SenderId <> 0 Then Where.Add("msender77 = @SENDER")
            If Filter.MessageType <> CLS_MessageInfo.eMessageType.All Then Where.Add("mtipo__77 = @TYPE")
            If Not String.IsNullOrEmpty(Filter.ScheduleCode) Then Where.Add("ScheduleCode = @SCHEDULE")
            If Filter.ActivityId <> 0 Then Where.Add("ActivityId = @ACTIVITY")
            Return ToList(Query("select * from dbMENSAJES where " & String.Join(" and ", Where), Parameters(Filter)))
        End Function

    End Class
End Namespace
