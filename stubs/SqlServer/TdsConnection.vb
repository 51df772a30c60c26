' Stand-in for SQL Server (see README): one client connection, spoken in TDS 7.4 (MS-TDS) as Mono's
' System.Data.SqlClient speaks it: pre-login without encryption, login, SQL batches, RPC requests,
' transaction manager requests and attention; the answers are written as TDS tokens.
Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports MySqlConnector

Friend Class TdsConnection

    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34} ' SQL_Latin1_General_CP1_CI_AS
    Private ReadOnly client As TcpClient
    Private ReadOnly net As NetworkStream
    Private ReadOnly outBuf As New MemoryStream
    Private packetSize As Integer = 4096
    Private session As Session

    Sub New(client As TcpClient)
        Me.client = client
        ' A packet's header and body are two writes: sent at once, not held until the client acknowledges the header.
        client.NoDelay = True
        net = client.GetStream()
    End Sub

    Sub Run()
        Try
            Do
                Dim status As Byte, type As Byte
                Dim msg = ReadMessage(type, status)
                If msg Is Nothing Then Exit Do
                If (status And &H8) <> 0 AndAlso session IsNot Nothing Then
                    session.Reset()
                    EnvChangeBytes(18, New Byte() {}, New Byte() {})
                End If
                Select Case type
                    Case &H12 : PreLogin()
                    Case &H10 : Login(New TdsReader(msg))
                    Case &H1 : Batch(New TdsReader(msg))
                    Case &H3 : Rpc(New TdsReader(msg))
                    Case &HE : TransactionManager(New TdsReader(msg))
                    ' An attention is read only after the previous request has run to its end and
                    ' been answered, so it cancels nothing. SQL Server stops the running request
                    ' before it acknowledges the attention.
                    Case &H6 : Done(&HFD, &H20, 0, 0)
                    Case Else : Throw New InvalidDataException("TDS packet type " & type)
                End Select
                Flush()
            Loop
        Catch ex As IOException
        Catch ex As Exception
            Console.Error.WriteLine(ex.ToString())
        Finally
            If session IsNot Nothing Then session.Dispose()
            client.Close()
        End Try
    End Sub

    ' ---- packets ----

    Private Function ReadMessage(ByRef type As Byte, ByRef status As Byte) As Byte()
        Dim data As New MemoryStream
        Dim header(7) As Byte
        Dim first = True
        Do
            If Not ReadFull(header, 8) Then Return Nothing
            If first Then type = header(0) : status = header(1) : first = False
            Dim length = header(2) * 256 + header(3) - 8
            Dim body(length - 1) As Byte
            If length > 0 AndAlso Not ReadFull(body, length) Then Return Nothing
            data.Write(body, 0, length)
            If (header(1) And 1) <> 0 Then Return data.ToArray()
        Loop
    End Function

    Private Function ReadFull(buffer As Byte(), count As Integer) As Boolean
        Dim done = 0
        While done < count
            Dim n = net.Read(buffer, done, count - done)
            If n <= 0 Then Return False
            done += n
        End While
        Return True
    End Function

    Private Sub Flush()
        Dim data = outBuf.ToArray()
        outBuf.SetLength(0)
        Dim offset = 0, packetId = 1
        Do
            Dim size = Math.Min(packetSize - 8, data.Length - offset)
            Dim last = offset + size >= data.Length
            ' The SPID bytes of the header stay zero here, whereas SQL Server fills them with the
            ' session's process id.
            Dim header As Byte() = {4, CByte(If(last, 1, 0)), CByte((size + 8) >> 8), CByte((size + 8) And 255), 0, 0, CByte(packetId And 255), 0}
            net.Write(header, 0, 8)
            net.Write(data, offset, size)
            offset += size : packetId += 1
            If last Then Exit Do
        Loop
    End Sub

    ' ---- token writing ----

    Private Sub B(value As Integer)
        outBuf.WriteByte(CByte(value And 255))
    End Sub

    Private Sub Bytes(value As Byte())
        outBuf.Write(value, 0, value.Length)
    End Sub

    Private Sub U16(value As Integer)
        B(value) : B(value >> 8)
    End Sub

    Private Sub I32(value As Integer)
        Bytes(BitConverter.GetBytes(value))
    End Sub

    Private Sub I64(value As Long)
        Bytes(BitConverter.GetBytes(value))
    End Sub

    Private Sub BVarchar(value As String)
        B(value.Length) : Bytes(Encoding.Unicode.GetBytes(value))
    End Sub

    Private Sub UsVarchar(value As String)
        U16(value.Length) : Bytes(Encoding.Unicode.GetBytes(value))
    End Sub

    ''' <summary>Writes a token whose body starts with a USHORT length.</summary>
    Private Sub Token(token As Byte, body As Action)
        B(token)
        Dim at = outBuf.Position
        U16(0)
        body()
        Dim [end] = outBuf.Position
        outBuf.Position = at
        U16(CInt([end] - at - 2))
        outBuf.Position = [end]
    End Sub

    Private Sub EnvChange(type As Integer, newValue As String, oldValue As String)
        Token(&HE3, Sub()
                        B(type) : BVarchar(newValue) : BVarchar(oldValue)
                    End Sub)
    End Sub

    Private Sub EnvChangeBytes(type As Integer, newValue As Byte(), oldValue As Byte())
        Token(&HE3, Sub()
                        B(type) : B(newValue.Length) : Bytes(newValue) : B(oldValue.Length) : Bytes(oldValue)
                    End Sub)
    End Sub

    ''' <summary>DONE (&amp;HFD), DONEPROC (&amp;HFE) or DONEINPROC (&amp;HFF).</summary>
    Friend Sub Done(token As Byte, status As Integer, command As Integer, count As Long)
        B(token) : U16(status) : U16(command) : I64(count)
    End Sub

    Friend Sub SqlError(number As Integer, severity As Integer, message As String, Optional procName As String = "")
        Token(&HAA, Sub()
                        I32(number) : B(1) : B(severity) : UsVarchar(message) : BVarchar("SqlServerStandIn") : BVarchar(procName) : I32(1)
                    End Sub)
    End Sub

    Friend Sub Info(message As String)
        Token(&HAB, Sub()
                        I32(0) : B(1) : B(0) : UsVarchar(message) : BVarchar("SqlServerStandIn") : BVarchar("") : I32(1)
                    End Sub)
    End Sub

    Friend Sub DatabaseChanged(newName As String, oldName As String)
        EnvChange(1, newName, oldName)
    End Sub

    ''' <summary>ENVCHANGE 8 (begin), 9 (commit) or 10 (rollback) with the connection's transaction descriptor.</summary>
    Friend Sub TransactionChanged(type As Integer, descriptor As Long)
        Dim id = BitConverter.GetBytes(descriptor)
        If type = 8 Then EnvChangeBytes(8, id, New Byte() {}) Else EnvChangeBytes(type, New Byte() {}, id)
    End Sub

    Friend Sub ReturnStatus(value As Integer)
        B(&H79) : I32(value)
    End Sub

    ''' <summary>RETURNVALUE of an output parameter, typed as the client sent it.</summary>
    Friend Sub ReturnValue(ordinal As Integer, p As RpcParameter, value As Object)
        B(&HAC) : U16(ordinal) : BVarchar(p.Name) : B(1) : I32(0) : U16(1)
        Dim col = TdsColumn.ForParameter(p)
        col.WriteTypeInfo(outBuf, False)
        col.WriteValue(outBuf, value)
    End Sub

    ''' <summary>COLMETADATA, browse-mode TABNAME/COLINFO when asked for, and one ROW per record.</summary>
    Friend Function ResultSet(reader As MySqlDataReader, columns As List(Of TdsColumn), browse As Boolean, sendRows As Boolean) As Long
        B(&H81) : U16(columns.Count)
        For Each col In columns
            col.WriteMetadata(outBuf)
        Next
        If browse Then
            Dim tables = columns.Where(Function(c) c.BaseTable <> "").Select(Function(c) c.BaseTable).Distinct(StringComparer.OrdinalIgnoreCase).ToList()
            Token(&HA4, Sub()
                            For Each t In tables
                                B(1) : UsVarchar(t)
                            Next
                        End Sub)
            Token(&HA5, Sub()
                            For i = 0 To columns.Count - 1
                                Dim c = columns(i)
                                Dim tableNum = tables.FindIndex(Function(t) String.Equals(t, c.BaseTable, StringComparison.OrdinalIgnoreCase)) + 1
                                Dim different = tableNum > 0 AndAlso Not String.Equals(c.BaseColumn, c.Name, StringComparison.OrdinalIgnoreCase)
                                B(i + 1) : B(tableNum)
                                B(If(tableNum = 0, &H4, 0) Or If(c.IsKey, &H8, 0) Or If(different, &H20, 0))
                                If different Then BVarchar(c.BaseColumn)
                            Next
                        End Sub)
        End If
        Dim rows As Long = 0
        While reader.Read()
            rows += 1
            If Not sendRows Then Continue While
            Dim rowStart = outBuf.Position
            Try
                B(&HD1)
                For i = 0 To columns.Count - 1
                    columns(i).WriteValue(outBuf, If(reader.IsDBNull(i), Nothing, reader.GetValue(i)))
                Next
            Catch
                outBuf.SetLength(rowStart) ' the error then follows the whole rows, as SQL Server sends it
                Throw
            End Try
            If outBuf.Length > 1 << 20 Then FlushPart()
        End While
        Return rows
    End Function

    ''' <summary>Sends what is complete so far as full packets, keeping the rest for the end of the message.</summary>
    Private Sub FlushPart()
        Dim data = outBuf.ToArray()
        Dim whole = (data.Length \ (packetSize - 8)) * (packetSize - 8)
        If whole = data.Length Then whole -= packetSize - 8
        For offset = 0 To whole - 1 Step packetSize - 8
            Dim header As Byte() = {4, 0, CByte(packetSize >> 8), CByte(packetSize And 255), 0, 0, 1, 0}
            net.Write(header, 0, 8)
            net.Write(data, offset, packetSize - 8)
        Next
        outBuf.SetLength(0)
        outBuf.Write(data, whole, data.Length - whole)
    End Sub

    ' ---- requests ----

    Private Sub PreLogin()
        ' VERSION 12.0, ENCRYPTION 2 (not supported: nothing is encrypted), INSTOPT 0, THREADID empty, MARS 0.
        Dim options As Byte()() = {New Byte() {12, 0, 0, 0, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {}, New Byte() {0}}
        Dim offset = options.Length * 5 + 1
        For i = 0 To options.Length - 1
            B(i) : B(offset >> 8) : B(offset) : B(options(i).Length >> 8) : B(options(i).Length)
            offset += options(i).Length
        Next
        B(&HFF)
        For Each o In options
            Bytes(o)
        Next
    End Sub

    Private Sub Login(r As TdsReader)
        Dim requested = BitConverter.ToInt32(r.Data, 8)
        Dim user = r.StringAt(40)
        Dim catalog = r.StringAt(68)
        If catalog = "" Then catalog = "master"
        ' No password or other credential is checked, so the login fails only if the session
        ' cannot be opened. SQL Server rejects wrong credentials with error 18456.
        Try
            session = New Session(Me, catalog, r.StringAt(36))
        Catch ex As Exception
            SqlError(4060, 11, String.Format("Cannot open database ""{0}"" requested by the login. The login failed.", catalog))
            SqlError(18456, 14, String.Format("Login failed for user '{0}'.", user))
            Done(&HFD, 2, 0, 0)
            Return
        End Try
        ' Unlike SQL Server, this answer has no language change and no informational messages
        ' about the changed database context and language setting.
        EnvChange(1, catalog, "master")
        EnvChangeBytes(7, Collation, New Byte() {})
        If requested >= 512 AndAlso requested <= 32767 Then
            EnvChange(4, requested.ToString(), packetSize.ToString())
        End If
        Token(&HAD, Sub()
                        B(1) : Bytes(New Byte() {&H74, 0, 0, 4}) : BVarchar("SqlServerStandIn") : Bytes(New Byte() {12, 0, 0, 0})
                    End Sub)
        Done(&HFD, 0, 0, 0)
        If requested >= 512 AndAlso requested <= 32767 Then packetSize = requested
    End Sub

    Private Sub Batch(r As TdsReader)
        r.SkipAllHeaders()
        session.RunBatch(r.Rest())
        Done(&HFD, If(session.Failed, 2, 0), 0, 0)
    End Sub

    Private Sub Rpc(r As TdsReader)
        r.SkipAllHeaders()
        Do While r.Remaining > 0
            Dim name As String
            Dim nameLength = r.U16()
            If nameLength = &HFFFF Then
                Dim id = r.U16()
                ' Only id 10 gets a procedure name. SQL Server maps each id from 1 to 15 to a
                ' system procedure, such as the cursor and prepare procedures.
                name = If(id = 10, "sp_executesql", "#" & id)
            Else
                name = r.Ucs2(nameLength)
            End If
            r.U16() ' option flags
            Dim params As New List(Of RpcParameter)
            Try
                While r.Remaining > 0 AndAlso r.Peek() <> &H80 AndAlso r.Peek() <> &HFF AndAlso r.Peek() <> &HFE
                    params.Add(RpcParameter.Read(r))
                End While
            Catch ex As InvalidDataException
                SqlError(40000, 16, ex.Message)
                Done(&HFE, 2, &HE0, 0)
                Return
            End Try
            session.RunRpc(name, params)
            If r.Remaining > 0 Then r.Byte()
            Dim last = r.Remaining = 0
            Done(&HFE, If(last, 0, 1) Or If(session.Failed, 2, 0), &HE0, 0)
        Loop
    End Sub

    Private Sub TransactionManager(r As TdsReader)
        r.SkipAllHeaders()
        Dim request = r.U16()
        session.Failed = False
        Select Case request
            Case 5 : session.BeginTransaction(r.Byte())
            Case 7 : session.CommitTransaction()
            Case 8 : session.RollbackTransaction()
            ' Request types other than begin, commit and rollback are refused here, while SQL
            ' Server serves further transaction manager requests.
            Case Else
                SqlError(40000, 16, "Transaction manager request " & request & " is not supported by the SQL Server stand-in.")
                Done(&HFD, 2, 0, 0)
                Return
        End Select
        Done(&HFD, If(session.Failed, 2, 0), 0, 0)
    End Sub

End Class

''' <summary>Reads the little-endian fields of one TDS message.</summary>
Friend Class TdsReader
    Friend ReadOnly Data As Byte()
    Friend Position As Integer

    Sub New(data As Byte())
        Me.Data = data
    End Sub

    Function Remaining() As Integer
        Return Data.Length - Position
    End Function

    Function Peek() As Byte
        Return Data(Position)
    End Function

    Function [Byte]() As Byte
        Position += 1
        Return Data(Position - 1)
    End Function

    Function U16() As Integer
        Position += 2
        Return BitConverter.ToUInt16(Data, Position - 2)
    End Function

    Function I32() As Integer
        Position += 4
        Return BitConverter.ToInt32(Data, Position - 4)
    End Function

    Function Bytes(count As Integer) As Byte()
        Dim result(count - 1) As Byte
        Array.Copy(Data, Position, result, 0, count)
        Position += count
        Return result
    End Function

    Function Ucs2(chars As Integer) As String
        Return Encoding.Unicode.GetString(Bytes(chars * 2))
    End Function

    Function Rest() As String
        Return Ucs2(Remaining() \ 2)
    End Function

    ''' <summary>A LOGIN7 string: offset and length (in characters) at the given place of the fixed part.</summary>
    Function StringAt(at As Integer) As String
        Dim offset = BitConverter.ToUInt16(Data, at), length = BitConverter.ToUInt16(Data, at + 2)
        Return Encoding.Unicode.GetString(Data, offset, length * 2)
    End Function

    Sub SkipAllHeaders()
        If Remaining() >= 4 Then
            Dim total = BitConverter.ToInt32(Data, Position)
            If total >= 4 AndAlso total <= Remaining() Then Position += total
        End If
    End Sub
End Class
