' Stand-in for SQL Server that hands on to MariaDB: TDS packets, tokens and data types as SqlClient sends and reads them.
Imports System.Globalization
Imports System.Numerics

Module Tds
    Public ReadOnly Ansi As Encoding = GetAnsi()
    ''' <summary>
    ''' Every character column and the server itself are reported with this single collation,
    ''' whatever collation MariaDB's column uses; SQL Server reports each column's own collation.
    ''' </summary>
    Public ReadOnly ServerCollation As Byte() = {&H9, &H4, &HD0, &H0, &H34} ' SQL_Latin1_General_CP1_CI_AS (code page 1252)
    Public Const DONE As Byte = &HFD, DONEPROC As Byte = &HFE, DONEINPROC As Byte = &HFF
    Public Const MORE As Integer = 1, ERR As Integer = 2, COUNT As Integer = &H10, ATTN As Integer = &H20

    Private Function GetAnsi() As Encoding
        Encoding.RegisterProvider(CodePagesEncodingProvider.Instance)
        Return Encoding.GetEncoding(1252)
    End Function

    ' One client message (all packets up to end-of-message); Nothing when the client has gone.
    Function ReadMessage(s As Stream, ByRef type As Byte, ByRef status As Byte) As TdsIn
        Dim m As New MemoryStream, hdr(7) As Byte
        Do
            If Not Fill(s, hdr, 8) Then Return Nothing
            type = hdr(0) : status = hdr(1)
            Dim body((hdr(2) * 256 + hdr(3)) - 9) As Byte
            If Not Fill(s, body, body.Length) Then Return Nothing
            m.Write(body, 0, body.Length)
        Loop Until (hdr(1) And 1) <> 0
        Return New TdsIn(m.ToArray())
    End Function

    Private Function Fill(s As Stream, b As Byte(), n As Integer) As Boolean
        Dim got = 0
        While got < n
            Dim k = s.Read(b, got, n - got)
            If k <= 0 Then Return False
            got += k
        End While
        Return True
    End Function

    Sub DoneToken(w As TdsOut, token As Byte, status As Integer, curCmd As Integer, rows As Long)
        w.U8(token) : w.U16(status) : w.U16(curCmd) : w.I64(rows)
    End Sub

    Sub ErrorToken(w As TdsOut, number As Integer, cls As Integer, msg As String, proc As String)
        Dim b As New BufOut
        ' The server name is always "SqlServer", and the state and line number are always 1; SQL
        ' Server reports its real server name and the line that failed.
        b.I32(number) : b.U8(1) : b.U8(cls) : b.UsVarChar(msg) : b.BVarChar("SqlServer") : b.BVarChar(If(proc, "")) : b.I32(1)
        w.Token(&HAA, b)
    End Sub

    Sub EnvString(w As TdsOut, type As Integer, newValue As String, oldValue As String)
        Dim b As New BufOut
        b.U8(type) : b.BVarChar(newValue) : b.BVarChar(oldValue)
        w.Token(&HE3, b)
    End Sub

    Sub EnvBytes(w As TdsOut, type As Integer, newValue As Byte(), oldValue As Byte())
        Dim b As New BufOut
        b.U8(type) : b.U8(newValue.Length) : b.Bytes(newValue) : b.U8(oldValue.Length) : b.Bytes(oldValue)
        w.Token(&HE3, b)
    End Sub
End Module

' A received message, read front to back.
Class TdsIn
    Public ReadOnly Data As Byte()
    Public Pos As Integer

    Sub New(d As Byte())
        Data = d
    End Sub

    ReadOnly Property Remaining As Integer
        Get
            Return Data.Length - Pos
        End Get
    End Property

    Function Peek() As Byte
        Return Data(Pos)
    End Function

    Function U8() As Byte
        Pos += 1
        Return Data(Pos - 1)
    End Function

    Function U16() As Integer
        Pos += 2
        Return BitConverter.ToUInt16(Data, Pos - 2)
    End Function

    Function I32() As Integer
        Pos += 4
        Return BitConverter.ToInt32(Data, Pos - 4)
    End Function

    Function I64() As Long
        Pos += 8
        Return BitConverter.ToInt64(Data, Pos - 8)
    End Function

    Function Bytes(n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Array.Copy(Data, Pos, b, 0, n)
        Pos += n
        Return b
    End Function

    Function Ucs2(chars As Integer) As String
        Return Encoding.Unicode.GetString(Bytes(chars * 2))
    End Function

    Function BVarChar() As String
        Return Ucs2(U8())
    End Function

    Sub SkipAllHeaders()
        Dim total = I32()
        Pos += total - 4
    End Sub
End Class

' Writing side: tokens are built with the same helpers whether they go to a buffer or to the network.
MustInherit Class TdsOut
    MustOverride Sub Put(b As Byte(), off As Integer, n As Integer)

    Sub Bytes(b As Byte())
        Put(b, 0, b.Length)
    End Sub

    Sub U8(v As Integer)
        Put({CByte(v And &HFF)}, 0, 1)
    End Sub

    Sub U16(v As Integer)
        Bytes(BitConverter.GetBytes(CUShort(v And &HFFFF)))
    End Sub

    Sub I32(v As Integer)
        Bytes(BitConverter.GetBytes(v))
    End Sub

    Sub I64(v As Long)
        Bytes(BitConverter.GetBytes(v))
    End Sub

    Sub BVarChar(s As String)
        U8(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub

    Sub UsVarChar(s As String)
        U16(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub

    ' A token with a 2-byte length before its body.
    Sub Token(code As Byte, body As BufOut)
        U8(code) : U16(CInt(body.M.Length)) : Bytes(body.M.ToArray())
    End Sub
End Class

Class BufOut
    Inherits TdsOut
    Public ReadOnly M As New MemoryStream

    Overrides Sub Put(b As Byte(), off As Integer, n As Integer)
        M.Write(b, off, n)
    End Sub
End Class

' Packets of 4096 bytes (SqlClient's smallest packet size) to the client.
Class PacketOut
    Inherits TdsOut
    Private ReadOnly s As Stream
    ''' <summary>
    ''' This buffer is always 4096 bytes, even when the login has reported a larger packet size; SQL
    ''' Server sends packets of the negotiated size.
    ''' </summary>
    Private ReadOnly buf(4095) As Byte
    Private n As Integer = 8, id As Integer = 1

    Sub New(stream As Stream)
        s = stream
    End Sub

    Overrides Sub Put(b As Byte(), off As Integer, count As Integer)
        While count > 0
            If n = buf.Length Then Send(False)
            Dim k = Math.Min(count, buf.Length - n)
            Array.Copy(b, off, buf, n, k)
            n += k : off += k : count -= k
        End While
    End Sub

    Private Sub Send(last As Boolean)
        buf(0) = 4 : buf(1) = If(last, 1, 0) : buf(2) = CByte(n >> 8) : buf(3) = CByte(n And &HFF)
        ' The SPID bytes (4–5) and the window byte are always 0, whereas SQL Server puts the
        ' connection's session id in the SPID bytes.
        buf(4) = 0 : buf(5) = 0 : buf(6) = CByte(id And &HFF) : buf(7) = 0
        s.Write(buf, 0, n)
        n = 8 : id += 1
    End Sub

    Sub EndMessage()
        Send(True)
        s.Flush()
    End Sub
End Class

' A TDS TYPE_INFO and the values of that type.
Class TdsType
    Public Code As Byte, Len As Integer, Prec As Byte, Scale As Byte, Coll As Byte()
    Private Shared ReadOnly Day0 As New DateTime(1900, 1, 1)

    Shared Function Make(code As Byte, len As Integer, Optional prec As Integer = 0, Optional scale As Integer = 0) As TdsType
        Dim t As New TdsType With {.Code = code, .Len = len, .Prec = CByte(prec), .Scale = CByte(scale)}
        If t.IsChar Then t.Coll = ServerCollation
        Return t
    End Function

    ReadOnly Property IsChar As Boolean
        Get
            Return Code = &HA7 OrElse Code = &HAF OrElse Code = &HE7 OrElse Code = &HEF OrElse Code = &H23 OrElse Code = &H63
        End Get
    End Property

    ReadOnly Property IsUShortLen As Boolean
        Get
            Return Code = &HA5 OrElse Code = &HAD OrElse Code = &HA7 OrElse Code = &HAF OrElse Code = &HE7 OrElse Code = &HEF
        End Get
    End Property

    ReadOnly Property IsPlp As Boolean
        Get
            Return IsUShortLen AndAlso Len = &HFFFF
        End Get
    End Property

    Shared Function Read(r As TdsIn) As TdsType
        Dim t As New TdsType With {.Code = r.U8()}
        Select Case t.Code
            ' Parameters of any type not listed here, such as datetimeoffset, xml or table-valued
            ' ones, are refused, though SqlClient can send them and SQL Server accepts them.
            Case &H24, &H26, &H68, &H6D, &H6E, &H6F : t.Len = r.U8()
            Case &H6A, &H6C : t.Len = r.U8() : t.Prec = r.U8() : t.Scale = r.U8()
            Case &H28
            Case &H29, &H2A : t.Scale = r.U8()
            Case &HA5, &HAD : t.Len = r.U16()
            Case &HA7, &HAF, &HE7, &HEF : t.Len = r.U16() : t.Coll = r.Bytes(5)
            Case &H22 : t.Len = r.I32()
            Case &H23, &H63 : t.Len = r.I32() : t.Coll = r.Bytes(5)
            Case Else : Throw New NotSupportedException("TDS type 0x" & Hex(t.Code) & " is not supported")
        End Select
        Return t
    End Function

    Sub WriteInfo(w As TdsOut)
        w.U8(Code)
        Select Case Code
            Case &H24, &H26, &H68, &H6D, &H6E, &H6F : w.U8(Len)
            Case &H6A, &H6C : w.U8(Len) : w.U8(Prec) : w.U8(Scale)
            Case &H29, &H2A : w.U8(Scale)
            Case &HA5, &HAD : w.U16(Len)
            Case &HA7, &HAF, &HE7, &HEF : w.U16(Len) : w.Bytes(Coll)
            Case &H28
            ' text, ntext and image can be received as parameters but cannot be sent back; SQL
            ' Server returns them as column or output types.
            Case Else : Throw New NotSupportedException("TDS type 0x" & Hex(Code) & " cannot be sent back")
        End Select
    End Sub

    Function ReadValue(r As TdsIn) As Object
        If Code = &H22 OrElse Code = &H23 OrElse Code = &H63 Then
            Dim k = r.I32()
            If k = -1 Then Return DBNull.Value
            Return Decode(r.Bytes(k))
        End If
        If IsPlp Then
            Dim total = r.I64()
            If total = -1 Then Return DBNull.Value
            Dim m As New MemoryStream
            Dim chunk = r.I32()
            While chunk > 0
                m.Write(r.Bytes(chunk), 0, chunk)
                chunk = r.I32()
            End While
            Return Decode(m.ToArray())
        End If
        If IsUShortLen Then
            Dim k = r.U16()
            If k = &HFFFF Then Return DBNull.Value
            Return Decode(r.Bytes(k))
        End If
        Dim n = r.U8()
        If n = 0 Then Return DBNull.Value
        Dim b = r.Bytes(n)
        Select Case Code
            Case &H26
                Select Case n
                    Case 1 : Return b(0)
                    Case 2 : Return BitConverter.ToInt16(b, 0)
                    Case 4 : Return BitConverter.ToInt32(b, 0)
                    Case Else : Return BitConverter.ToInt64(b, 0)
                End Select
            Case &H68 : Return b(0) <> 0
            Case &H6D : Return If(n = 4, CDbl(BitConverter.ToSingle(b, 0)), BitConverter.ToDouble(b, 0))
            Case &H6E
                If n = 4 Then Return BitConverter.ToInt32(b, 0) / 10000D
                Return ((CLng(BitConverter.ToInt32(b, 0)) << 32) Or BitConverter.ToUInt32(b, 4)) / 10000D
            Case &H6F
                If n = 4 Then Return Day0.AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2))
                Return Day0.AddDays(BitConverter.ToInt32(b, 0)).AddMilliseconds(Math.Floor(BitConverter.ToUInt32(b, 4) / 0.3 + 0.5))
            Case &H6A, &H6C
                Dim m(12) As Byte
                Array.Copy(b, 1, m, 0, Math.Min(n - 1, 12))
                Dim bits = Decimal.GetBits(CType(New BigInteger(m), Decimal))
                Return New Decimal(bits(0), bits(1), bits(2), b(0) = 0, Scale)
            Case &H24 : Return New Guid(b)
            Case &H28 : Return DateTime.MinValue.AddDays(b(0) Or (CInt(b(1)) << 8) Or (CInt(b(2)) << 16))
            Case &H29 : Return New TimeSpan(UnsignedLE(b, 0, n) * CLng(10 ^ (7 - Scale)))
            Case &H2A
                Dim days = b(n - 3) Or (CInt(b(n - 2)) << 8) Or (CInt(b(n - 1)) << 16)
                Return DateTime.MinValue.AddDays(days).AddTicks(UnsignedLE(b, 0, n - 3) * CLng(10 ^ (7 - Scale)))
        End Select
        Throw New NotSupportedException("TDS type 0x" & Hex(Code))
    End Function

    Private Shared Function UnsignedLE(b As Byte(), off As Integer, n As Integer) As Long
        Dim v As Long = 0
        For i = n - 1 To 0 Step -1
            v = (v << 8) Or b(off + i)
        Next
        Return v
    End Function

    Private Function Decode(b As Byte()) As Object
        If Not IsChar Then Return b
        If Code = &HE7 OrElse Code = &HEF OrElse Code = &H63 Then Return Encoding.Unicode.GetString(b)
        Return Ansi.GetString(b)
    End Function

    Private Function Encode(v As Object) As Byte()
        If Not IsChar Then
            If TypeOf v Is Byte() Then Return CType(v, Byte())
            If TypeOf v Is Guid Then Return CType(v, Guid).ToByteArray()
            Return Encoding.UTF8.GetBytes(Convert.ToString(v, CultureInfo.InvariantCulture))
        End If
        Dim s = If(TypeOf v Is Byte(), Encoding.UTF8.GetString(CType(v, Byte())), Convert.ToString(v, CultureInfo.InvariantCulture))
        If Code = &HE7 OrElse Code = &HEF Then Return Encoding.Unicode.GetBytes(s)
        Return Ansi.GetBytes(s)
    End Function

    Sub WriteValue(w As TdsOut, v As Object)
        If TypeOf v Is DateTime AndAlso CDate(v) < #1/1/1753# Then v = DBNull.Value ' MariaDB zero dates: SQL Server has none
        Dim isNull = v Is Nothing OrElse TypeOf v Is DBNull
        If IsUShortLen Then
            If IsPlp Then
                If isNull Then w.I64(-1) : Return
                Dim p = Encode(v)
                w.I64(p.Length)
                If p.Length > 0 Then w.I32(p.Length) : w.Bytes(p)
                w.I32(0)
            ElseIf isNull Then
                w.U16(&HFFFF)
            Else
                Dim p = Encode(v)
                w.U16(p.Length) : w.Bytes(p)
            End If
            Return
        End If
        If isNull Then w.U8(0) : Return
        Select Case Code
            Case &H26
                w.U8(Len)
                Select Case Len
                    Case 1 : w.U8(CInt(Convert.ToInt64(v) And &HFF))
                    Case 2 : w.Bytes(BitConverter.GetBytes(Convert.ToInt16(v)))
                    Case 4 : w.I32(Convert.ToInt32(v))
                    Case Else : w.I64(Convert.ToInt64(v))
                End Select
            Case &H68 : w.U8(1) : w.U8(If(CBool(v), 1, 0))
            Case &H6D
                w.U8(Len)
                If Len = 4 Then w.Bytes(BitConverter.GetBytes(Convert.ToSingle(v))) Else w.Bytes(BitConverter.GetBytes(Convert.ToDouble(v)))
            Case &H6E
                Dim m = CLng(Math.Round(Convert.ToDecimal(v) * 10000D))
                w.U8(Len)
                If Len = 4 Then w.I32(CInt(m)) Else w.I32(CInt(m >> 32)) : w.Bytes(BitConverter.GetBytes(CUInt(m And &HFFFFFFFFL)))
            Case &H6F
                Dim d = CDate(v), days = (d.Date - Day0).Days
                w.U8(Len)
                If Len = 4 Then
                    Dim mins = CInt(Math.Round(d.TimeOfDay.TotalMinutes))
                    If mins = 1440 Then days += 1 : mins = 0
                    w.U16(days) : w.U16(mins)
                Else
                    Dim t = CLng(Math.Round(d.TimeOfDay.Ticks * 3 / 100000.0))
                    If t >= 25920000 Then days += 1 : t = 0
                    w.I32(days) : w.I32(CInt(t))
                End If
            Case &H6A, &H6C
                Dim d = Convert.ToDecimal(v, CultureInfo.InvariantCulture)
                Dim a = Math.Round(Math.Abs(d), Math.Min(CInt(Scale), 28), MidpointRounding.AwayFromZero)
                Dim bits = Decimal.GetBits(a), m(12) As Byte
                Buffer.BlockCopy(bits, 0, m, 0, 12)
                Dim mag = New BigInteger(m) * BigInteger.Pow(10, Scale - ((bits(3) >> 16) And &HFF))
                Dim raw = mag.ToByteArray(), o(15) As Byte
                Array.Copy(raw, o, Math.Min(raw.Length, 16))
                w.U8(17) : w.U8(If(d < 0, 0, 1)) : w.Bytes(o)
            Case &H24
                w.U8(16) : w.Bytes(If(TypeOf v Is Guid, CType(v, Guid), New Guid(CStr(v))).ToByteArray())
            Case &H28
                Dim days = (CDate(v).Date - DateTime.MinValue).Days
                w.U8(3) : w.U8(days) : w.U8(days >> 8) : w.U8(days >> 16)
            Case &H29, &H2A
                Dim ticks = If(TypeOf v Is TimeSpan, CType(v, TimeSpan).Ticks, CDate(v).TimeOfDay.Ticks) \ CLng(10 ^ (7 - Scale))
                Dim k = If(Scale <= 2, 3, If(Scale <= 4, 4, 5))
                w.U8(If(Code = &H2A, k + 3, k))
                For i = 0 To k - 1
                    w.U8(CInt((ticks >> (8 * i)) And &HFF))
                Next
                If Code = &H2A Then
                    Dim days = (CDate(v).Date - DateTime.MinValue).Days
                    w.U8(days) : w.U8(days >> 8) : w.U8(days >> 16)
                End If
            Case Else
                Throw New NotSupportedException("TDS type 0x" & Hex(Code) & " cannot be sent back")
        End Select
    End Sub
End Class
