' Stand-in for SQL Server (see README): the TDS data types of result columns and RPC parameters, as
' SQL Server writes and reads them (MS-TDS 2.2.5.4): int, bigint, numeric/decimal, float, bit,
' nvarchar, ntext, datetime, smalldatetime, varbinary and image.
Imports System.Data.Common
Imports System.Data.SqlTypes
Imports System.Globalization
Imports System.IO
Imports System.Text

Friend Enum TdsKind
    Int
    Bit
    Float
    Numeric
    DateTime
    NVarChar
    NText
    VarBinary
    Image
End Enum

''' <summary>One column of a result set (or the type of an output parameter).</summary>
Friend Class TdsColumn
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    Private Shared ReadOnly BaseDate As New Date(1900, 1, 1)
    Friend Name As String = ""
    Friend Kind As TdsKind
    Friend Size As Integer
    Friend Precision As Integer
    Friend Scale As Integer
    Friend Nullable As Boolean = True
    Friend Identity As Boolean
    Friend IsKey As Boolean
    Friend BaseTable As String = ""
    Friend BaseColumn As String = ""

    ''' <summary>From MariaDB's description of the column; tsqlType is the type the column was created with
    ''' (kept in its comment), or Nothing.</summary>
    Shared Function FromMariaDb(c As DbColumn, tsqlType As String) As TdsColumn
        Dim col As New TdsColumn With {.Name = c.ColumnName, .Nullable = c.AllowDBNull <> False,
            .Identity = c.IsAutoIncrement = True, .IsKey = c.IsKey = True,
            .BaseTable = If(c.BaseTableName, ""), .BaseColumn = If(c.BaseColumnName, "")}
        Dim t = c.DataType
        Dim size = If(c.ColumnSize, 0)
        Select Case Type.GetTypeCode(t)
            Case TypeCode.Boolean : col.Kind = TdsKind.Bit : col.Size = 1
            Case TypeCode.Byte : col.Kind = TdsKind.Int : col.Size = 1
            Case TypeCode.SByte, TypeCode.Int16 : col.Kind = TdsKind.Int : col.Size = 2
            Case TypeCode.UInt16, TypeCode.Int32 : col.Kind = TdsKind.Int : col.Size = 4
            Case TypeCode.UInt32, TypeCode.Int64
                ' An expression (COUNT(*), an int variable ...) is int in SQL Server, where MariaDB makes it BIGINT.
                col.Kind = TdsKind.Int : col.Size = If(col.BaseColumn = "" AndAlso t Is GetType(Long), 4, 8)
            Case TypeCode.UInt64 : col.Kind = TdsKind.Numeric : col.Precision = 20
            Case TypeCode.Single : col.Kind = TdsKind.Float : col.Size = 4
            Case TypeCode.Double : col.Kind = TdsKind.Float : col.Size = 8
            Case TypeCode.Decimal
                col.Kind = TdsKind.Numeric
                col.Precision = Math.Min(38, Math.Max(1, If(c.NumericPrecision, 18)))
                col.Scale = Math.Min(col.Precision, If(c.NumericScale, 0))
            ' Every date and time column becomes datetime, because Refine handles no date type.
            ' SQL Server sends date, time, datetime2 and datetimeoffset as their own types.
            Case TypeCode.DateTime : col.Kind = TdsKind.DateTime : col.Size = 8
            Case Else
                If t Is GetType(Byte()) Then
                    col.Kind = If(size > 0 AndAlso size <= 8000, TdsKind.VarBinary, TdsKind.Image)
                    col.Size = size
                Else
                    col.Kind = If(size > 0 AndAlso size <= 4000, TdsKind.NVarChar, TdsKind.NText)
                    col.Size = Math.Max(1, size) * 2
                End If
        End Select
        If tsqlType IsNot Nothing Then col.Refine(tsqlType)
        Return col
    End Function

    ''' <summary>Gives back the T-SQL type a column was created with where MariaDB holds it otherwise.</summary>
    Private Sub Refine(tsqlType As String)
        Dim name = tsqlType.Split("("c)(0).Trim()
        Dim args = tsqlType.Substring(name.Length).Trim("("c, ")"c, " "c).Split(","c)
        Select Case name
            Case "numeric", "decimal"
                Kind = TdsKind.Numeric
                Precision = If(args(0) <> "", CInt(args(0)), 18)
                Scale = If(args.Length > 1, CInt(args(1)), 0)
            ' money goes out as numeric(19,4), not as SQL Server's own money type, so the client
            ' sees decimal metadata.
            Case "money" : Kind = TdsKind.Numeric : Precision = 19 : Scale = 4
            Case "ntext", "text" : Kind = TdsKind.NText
            Case "image" : Kind = TdsKind.Image
            Case "nvarchar", "varchar", "nchar", "char"
                ' A max length goes out as ntext. Over TDS 7.2 and later, SQL Server sends max
                ' types as the max form of nvarchar or varchar, in PLP chunks.
                If args(0) = "max" Then
                    Kind = TdsKind.NText
                ElseIf args(0) <> "" AndAlso CInt(args(0)) <= 4000 Then
                    Kind = TdsKind.NVarChar : Size = CInt(args(0)) * 2
                End If
        End Select
    End Sub

    ''' <summary>The type in which an output parameter goes back: the one the client sent.</summary>
    Shared Function ForParameter(p As RpcParameter) As TdsColumn
        Dim col As New TdsColumn With {.Name = p.Name}
        Select Case p.TdsType
            Case &H30 : col.Kind = TdsKind.Int : col.Size = 1
            Case &H34 : col.Kind = TdsKind.Int : col.Size = 2
            Case &H38 : col.Kind = TdsKind.Int : col.Size = 4
            Case &H7F : col.Kind = TdsKind.Int : col.Size = 8
            Case &H26 : col.Kind = TdsKind.Int : col.Size = p.Length
            Case &H32, &H68 : col.Kind = TdsKind.Bit : col.Size = 1
            Case &H3B : col.Kind = TdsKind.Float : col.Size = 4
            Case &H3E : col.Kind = TdsKind.Float : col.Size = 8
            Case &H6D : col.Kind = TdsKind.Float : col.Size = p.Length
            Case &H6A, &H6C : col.Kind = TdsKind.Numeric : col.Precision = p.Precision : col.Scale = p.Scale
            Case &H3C, &H7A, &H6E : col.Kind = TdsKind.Numeric : col.Precision = 19 : col.Scale = 4
            Case &H3A : col.Kind = TdsKind.DateTime : col.Size = 4
            Case &H3D, &H6F, &H28, &H2A, &H2B : col.Kind = TdsKind.DateTime : col.Size = If(p.TdsType = &H6F, p.Length, 8)
            Case &HA5, &HAD, &H22 : col.Kind = TdsKind.VarBinary : col.Size = 8000
            ' Every type not matched above, including the non-Unicode text types and the GUID,
            ' comes back as nvarchar. SQL Server returns an output parameter in its declared type.
            Case Else : col.Kind = TdsKind.NVarChar : col.Size = 8000
        End Select
        Return col
    End Function

    Sub WriteMetadata(s As Stream)
        Dim flags = If(Nullable, 1, 0) Or If(Identity, &H10, If(BaseTable <> "", &H8, 0)) Or If(IsKey, &H4000, 0)
        s.Write(New Byte() {0, 0, 0, 0, CByte(flags And 255), CByte(flags >> 8)}, 0, 6)
        WriteTypeInfo(s, True)
        Dim nameBytes = Encoding.Unicode.GetBytes(Name)
        s.WriteByte(CByte(Name.Length))
        s.Write(nameBytes, 0, nameBytes.Length)
    End Sub

    ''' <summary>A NOT NULL int, bit, float or datetime goes as the fixed-length type (the client reads by the nullable flag).</summary>
    Private ReadOnly Property Fixed As Boolean
        Get
            Return Not Nullable AndAlso (Kind = TdsKind.Int OrElse Kind = TdsKind.Bit OrElse Kind = TdsKind.Float OrElse Kind = TdsKind.DateTime)
        End Get
    End Property

    Sub WriteTypeInfo(s As Stream, withTable As Boolean)
        If Fixed Then
            Select Case Kind
                Case TdsKind.Int : s.WriteByte(CByte(If(Size = 1, &H30, If(Size = 2, &H34, If(Size = 4, &H38, &H7F)))))
                Case TdsKind.Bit : s.WriteByte(&H32)
                Case TdsKind.Float : s.WriteByte(CByte(If(Size = 4, &H3B, &H3E)))
                Case TdsKind.DateTime : s.WriteByte(CByte(If(Size = 4, &H3A, &H3D)))
            End Select
            Return
        End If
        Select Case Kind
            Case TdsKind.Int : s.WriteByte(&H26) : s.WriteByte(CByte(Size))
            Case TdsKind.Bit : s.WriteByte(&H68) : s.WriteByte(1)
            Case TdsKind.Float : s.WriteByte(&H6D) : s.WriteByte(CByte(Size))
            ' The numeric length is always 17 bytes. SQL Server picks 5, 9, 13 or 17 by precision,
            ' for example 5 for numeric(9,2).
            Case TdsKind.Numeric : s.Write(New Byte() {&H6C, 17, CByte(Precision), CByte(Scale)}, 0, 4)
            Case TdsKind.DateTime : s.WriteByte(&H6F) : s.WriteByte(CByte(Size))
            Case TdsKind.NVarChar
                s.WriteByte(&HE7) : WriteU16(s, Math.Min(8000, Size)) : s.Write(Collation, 0, 5)
            Case TdsKind.VarBinary
                s.WriteByte(&HA5) : WriteU16(s, Math.Min(8000, Math.Max(1, Size)))
            Case TdsKind.NText, TdsKind.Image
                s.WriteByte(CByte(If(Kind = TdsKind.NText, &H63, &H22)))
                s.Write(BitConverter.GetBytes(&H7FFFFFFF), 0, 4)
                If Kind = TdsKind.NText Then s.Write(Collation, 0, 5)
                If withTable Then
                    Dim table = If(BaseTable = "", "t", BaseTable)
                    s.WriteByte(1) : WriteU16(s, table.Length)
                    Dim b = Encoding.Unicode.GetBytes(table)
                    s.Write(b, 0, b.Length)
                End If
        End Select
    End Sub

    Sub WriteValue(s As Stream, value As Object)
        If Fixed Then
            Dim buffer As New MemoryStream
            Nullable = True
            WriteValue(buffer, If(value Is Nothing OrElse TypeOf value Is DBNull, If(Kind = TdsKind.DateTime, CObj(BaseDate), 0), value))
            Nullable = False
            s.Write(buffer.ToArray(), 1, CInt(buffer.Length) - 1)
            Return
        End If
        If value Is Nothing OrElse TypeOf value Is DBNull Then
            Select Case Kind
                Case TdsKind.NVarChar, TdsKind.VarBinary : WriteU16(s, &HFFFF)
                Case Else : s.WriteByte(0)
            End Select
            Return
        End If
        Dim inv = CultureInfo.InvariantCulture
        Select Case Kind
            Case TdsKind.Int
                Dim v = Convert.ToInt64(value, inv)
                If Size = 4 AndAlso (v > Integer.MaxValue OrElse v < Integer.MinValue) Then Throw New TSqlException(8115, "Arithmetic overflow error converting expression to data type int.")
                s.WriteByte(CByte(Size))
                s.Write(BitConverter.GetBytes(v), 0, Size)
            Case TdsKind.Bit
                s.WriteByte(1) : s.WriteByte(CByte(If(Convert.ToBoolean(value, inv), 1, 0)))
            Case TdsKind.Float
                s.WriteByte(CByte(Size))
                If Size = 4 Then s.Write(BitConverter.GetBytes(Convert.ToSingle(value, inv)), 0, 4) Else s.Write(BitConverter.GetBytes(Convert.ToDouble(value, inv)), 0, 8)
            Case TdsKind.Numeric
                ' Math.Round rounds half to even, so 2.5 at scale 0 gives 2. SQL Server rounds
                ' half away from zero and gives 3.
                Dim d = New SqlDecimal(Math.Round(Convert.ToDecimal(value, inv), Scale))
                d = SqlDecimal.AdjustScale(d, Scale - d.Scale, True)
                s.WriteByte(17) : s.WriteByte(CByte(If(d.IsPositive, 1, 0)))
                For Each part In d.Data
                    s.Write(BitConverter.GetBytes(part), 0, 4)
                Next
            Case TdsKind.DateTime
                Dim d = Convert.ToDateTime(value, inv)
                ' Dates before 1900-01-01 are raised to it, although SQL Server's datetime reaches
                ' back to 1753-01-01 with a negative day count.
                If d < BaseDate Then d = BaseDate
                s.WriteByte(CByte(Size))
                If Size = 4 Then
                    ' The rounded minutes can reach 1440 on the same day, for example 23:59:45
                    ' gives 1440. SQL Server's smalldatetime rolls over to midnight of the next
                    ' day.
                    Dim minutes = CInt(Math.Round((d - d.Date).TotalMinutes))
                    WriteU16(s, CInt((d.Date - BaseDate).TotalDays)) : WriteU16(s, minutes)
                Else
                    s.Write(BitConverter.GetBytes(CInt((d.Date - BaseDate).TotalDays)), 0, 4)
                    s.Write(BitConverter.GetBytes(CInt(Math.Round((d - d.Date).TotalMilliseconds * 0.3))), 0, 4)
                End If
            Case TdsKind.NVarChar
                Dim b = Encoding.Unicode.GetBytes(AsText(value))
                WriteU16(s, b.Length) : s.Write(b, 0, b.Length)
            Case TdsKind.VarBinary
                Dim b = AsBytes(value)
                WriteU16(s, b.Length) : s.Write(b, 0, b.Length)
            Case TdsKind.NText, TdsKind.Image
                Dim b = If(Kind = TdsKind.NText, Encoding.Unicode.GetBytes(AsText(value)), AsBytes(value))
                s.WriteByte(16) : s.Write(New Byte(23) {}, 0, 24)
                s.Write(BitConverter.GetBytes(b.Length), 0, 4) : s.Write(b, 0, b.Length)
        End Select
    End Sub

    Private Shared Function AsText(value As Object) As String
        If TypeOf value Is Byte() Then Return Encoding.UTF8.GetString(DirectCast(value, Byte()))
        If TypeOf value Is Date Then Return DirectCast(value, Date).ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture)
        Return Convert.ToString(value, CultureInfo.InvariantCulture)
    End Function

    Private Shared Function AsBytes(value As Object) As Byte()
        If TypeOf value Is Byte() Then Return DirectCast(value, Byte())
        Return Encoding.UTF8.GetBytes(Convert.ToString(value, CultureInfo.InvariantCulture))
    End Function

    Private Shared Sub WriteU16(s As Stream, v As Integer)
        s.WriteByte(CByte(v And 255)) : s.WriteByte(CByte((v >> 8) And 255))
    End Sub
End Class

''' <summary>One parameter of an RPC request, with its value as a .NET object (Nothing for NULL).</summary>
Friend Class RpcParameter
    Private Shared ReadOnly BaseDate As New Date(1900, 1, 1)
    Friend Name As String
    Friend IsOutput As Boolean
    Friend TdsType As Byte
    Friend Length As Integer
    Friend Precision As Integer
    Friend Scale As Integer
    Friend Value As Object

    Shared Function Read(r As TdsReader) As RpcParameter
        Dim p As New RpcParameter
        p.Name = r.Ucs2(r.Byte())
        p.IsOutput = (r.Byte() And 1) <> 0
        p.TdsType = r.Byte()
        Select Case p.TdsType
            Case &H1F : p.Value = Nothing
            Case &H30 : p.Value = r.Byte()
            Case &H32 : p.Value = r.Byte() <> 0
            Case &H34 : p.Value = BitConverter.ToInt16(r.Bytes(2), 0)
            Case &H38 : p.Value = r.I32()
            Case &H7F : p.Value = BitConverter.ToInt64(r.Bytes(8), 0)
            Case &H3B : p.Value = BitConverter.ToSingle(r.Bytes(4), 0)
            Case &H3E : p.Value = BitConverter.ToDouble(r.Bytes(8), 0)
            Case &H3A, &H3D, &H3C, &H7A : p.Value = FixedValue(p.TdsType, r.Bytes(If(p.TdsType = &H3A OrElse p.TdsType = &H7A, 4, 8)))
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24
                p.Length = r.Byte()
                Dim n = r.Byte()
                If n > 0 Then p.Value = VariableValue(p.TdsType, r.Bytes(n))
            Case &H6A, &H6C
                p.Length = r.Byte() : p.Precision = r.Byte() : p.Scale = r.Byte()
                Dim n = r.Byte()
                If n > 0 Then
                    Dim positive = r.Byte() = 1
                    Dim parts(3) As Integer
                    For i = 0 To (n - 1) \ 4 - 1
                        parts(i) = r.I32()
                    Next
                    p.Value = New SqlDecimal(CByte(p.Precision), CByte(p.Scale), positive, parts).Value
                End If
            Case &H28
                Dim n = r.Byte()
                If n > 0 Then p.Value = New Date(1, 1, 1).AddDays(Days3(r.Bytes(3), 0))
            Case &H29, &H2A, &H2B
                p.Scale = r.Byte()
                Dim n = r.Byte()
                If n > 0 Then p.Value = Time(p.TdsType, p.Scale, r.Bytes(n))
            Case &HA5, &HAD, &HA7, &HAF, &HE7, &HEF
                p.Length = r.U16()
                Dim text = p.TdsType <> &HA5 AndAlso p.TdsType <> &HAD
                If text Then r.Bytes(5)
                Dim data As Byte()
                If p.Length = &HFFFF Then
                    data = ReadPlp(r)
                Else
                    Dim n = r.U16()
                    data = If(n = &HFFFF, Nothing, r.Bytes(n))
                End If
                If data IsNot Nothing Then
                    If Not text Then
                        p.Value = data
                    ElseIf p.TdsType = &HE7 OrElse p.TdsType = &HEF Then
                        p.Value = Encoding.Unicode.GetString(data)
                    Else
                        ' The five collation bytes were skipped above, so non-Unicode text is
                        ' always read as Latin-1. SQL Server decodes it by the collation's code
                        ' page, and under code page 1252, for example, bytes 128 to 159 differ.
                        p.Value = Encoding.GetEncoding(28591).GetString(data)
                    End If
                End If
            Case &H22, &H23, &H63
                p.Length = r.I32()
                If p.TdsType <> &H22 Then r.Bytes(5)
                Dim n = r.I32()
                If n >= 0 Then
                    Dim data = r.Bytes(n)
                    p.Value = If(p.TdsType = &H22, CObj(data), If(p.TdsType = &H63, Encoding.Unicode.GetString(data), Encoding.GetEncoding(28591).GetString(data)))
                End If
            Case Else
                Throw New InvalidDataException("RPC parameter type " & p.TdsType & " is not supported by the SQL Server stand-in.")
        End Select
        Return p
    End Function

    Private Shared Function ReadPlp(r As TdsReader) As Byte()
        Dim total = BitConverter.ToUInt64(r.Bytes(8), 0)
        If total = ULong.MaxValue Then Return Nothing
        Dim data As New MemoryStream
        Do
            Dim n = r.I32()
            If n = 0 Then Exit Do
            data.Write(r.Bytes(n), 0, n)
        Loop
        Return data.ToArray()
    End Function

    Private Shared Function FixedValue(type As Byte, b As Byte()) As Object
        Select Case type
            Case &H3A : Return BaseDate.AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2))
            Case &H3D : Return BaseDate.AddDays(BitConverter.ToInt32(b, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(b, 4) / 0.3))
            Case &H7A : Return BitConverter.ToInt32(b, 0) / 10000D
            Case Else : Return ((CLng(BitConverter.ToInt32(b, 0)) << 32) Or BitConverter.ToUInt32(b, 4)) / 10000D
        End Select
    End Function

    Private Shared Function VariableValue(type As Byte, b As Byte()) As Object
        Select Case type
            Case &H26
                Select Case b.Length
                    Case 1 : Return b(0)
                    Case 2 : Return BitConverter.ToInt16(b, 0)
                    Case 4 : Return BitConverter.ToInt32(b, 0)
                    Case Else : Return BitConverter.ToInt64(b, 0)
                End Select
            Case &H68 : Return b(0) <> 0
            Case &H6D : Return If(b.Length = 4, CDbl(BitConverter.ToSingle(b, 0)), BitConverter.ToDouble(b, 0))
            Case &H6E : Return FixedValue(CByte(If(b.Length = 4, &H7A, &H3C)), b)
            Case &H6F : Return FixedValue(CByte(If(b.Length = 4, &H3A, &H3D)), b)
            Case Else : Return New Guid(b).ToString()
        End Select
    End Function

    Private Shared Function Days3(b As Byte(), at As Integer) As Integer
        Return b(at) Or (CInt(b(at + 1)) << 8) Or (CInt(b(at + 2)) << 16)
    End Function

    Private Shared Function Time(type As Byte, scale As Integer, b As Byte()) As Object
        Dim timeLength = If(scale <= 2, 3, If(scale <= 4, 4, 5))
        Dim units As Long = 0
        For i = timeLength - 1 To 0 Step -1
            units = (units << 8) Or b(i)
        Next
        Dim t = TimeSpan.FromTicks(units * CLng(Math.Pow(10, 7 - scale)))
        If type = &H29 Then Return t
        Dim d = New Date(1, 1, 1).AddDays(Days3(b, timeLength)).Add(t)
        ' The offset is added to the UTC time and then dropped, so a datetimeoffset arrives as a
        ' plain local Date. SQL Server keeps the offset with the value.
        If type = &H2B Then d = d.AddMinutes(BitConverter.ToInt16(b, timeLength + 3))
        Return d
    End Function
End Class
