' Stand-in for SQL Server that hands on to MariaDB: one TDS connection served on its own MariaDB connection.
Imports System.Data.Common
Imports System.Net.Sockets
Imports MySqlConnector

Class RpcParam
    Public Name As String, Status As Integer, Type As TdsType, Value As Object
End Class

Class Session
    Private Shared lastId As Integer
    Private Shared ReadOnly SetOption As New Regex("\bSET\s+(FMTONLY|NO_BROWSETABLE)\s+(ON|OFF)\b\s*;?", RegexOptions.IgnoreCase)
    Private ReadOnly client As TcpClient, id As Integer
    Private ns As NetworkStream, db As MySqlConnection
    Private fmtOnly, browse, inTx As Boolean
    Private txId As Long

    Sub New(c As TcpClient)
        client = c
        id = Threading.Interlocked.Increment(lastId)
    End Sub

    Sub Run()
        Try
            ns = client.GetStream()
            Do
                Dim type, status As Byte
                Dim r = ReadMessage(ns, type, status)
                If r Is Nothing Then Exit Do
                Dim w As New PacketOut(ns)
                If (status And 8) <> 0 Then ResetSession()
                Select Case type
                    Case &H12 : PreLogin(w)
                    Case &H10 : If Not Login(r, w) Then Exit Do
                    Case &H1 : Batch(r, w)
                    Case &H3 : Rpc(r, w)
                    Case &HE : TransactionRequest(r, w)
                    ' Nothing is cancelled here because each message has been answered in full
                    ' before the next one is read; SQL Server stops the running batch.
                    Case &H6 : DoneToken(w, DONE, ATTN, 0, 0)
                    ' Any other packet type, such as bulk load, ends the connection here, where
                    ' SQL Server would serve it.
                    Case Else : Throw New NotSupportedException("TDS packet type 0x" & Hex(type))
                End Select
                w.EndMessage()
            Loop
        Catch ex As Exception
            Console.WriteLine($"[{id}] connection ends: {ex.Message}")
        Finally
            db?.Dispose()
            client.Close()
        End Try
    End Sub

    ' A pooled connection handed to the next user: what the last one left open is undone.
    Private Sub ResetSession()
        ' Only the open transaction and the two SET options are undone here; SQL Server's
        ' connection reset also clears temporary tables and session settings, which stay on the
        ' MariaDB connection.
        If inTx Then ExecNonQuery("ROLLBACK") : inTx = False
        fmtOnly = False : browse = False
    End Sub

    ''' <summary>
    ''' SQL Server can negotiate TLS and MARS, but this stub always answers that it supports
    ''' neither, so a client that requires encryption cannot connect.
    ''' </summary>
    Private Sub PreLogin(w As PacketOut)
        ' VERSION 11.0.2100, ENCRYPTION 2 (not supported), INSTOPT 0, THREADID empty, MARS 0
        w.Bytes({0, 0, 26, 0, 6, 1, 0, 32, 0, 1, 2, 0, 33, 0, 1, 3, 0, 34, 0, 0, 4, 0, 34, 0, 1, &HFF,
                 11, 0, 8, 52, 0, 0, 2, 0, 0})
    End Sub

    Private Function Login(r As TdsIn, w As PacketOut) As Boolean
        Dim field = Function(off As Integer)
                        r.Pos = off
                        Dim ib = r.U16(), cch = r.U16()
                        r.Pos = ib
                        Return r.Bytes(cch * 2)
                    End Function
        ' Only the packet size, user, password and database are read from the login; MariaDB, not
        ' a SQL Server login, decides whether the user may connect.
        r.Pos = 8
        Dim packetSize = r.I32()
        Dim user = Encoding.Unicode.GetString(field(40))
        Dim pw = field(44)
        For i = 0 To pw.Length - 1
            Dim x = pw(i) Xor &HA5
            pw(i) = CByte(((x << 4) Or (x >> 4)) And &HFF)
        Next
        Dim database = Encoding.Unicode.GetString(field(68))
        Dim cs As New MySqlConnectionStringBuilder(Setting("MariaDB", "Server=127.0.0.1;Port=3306")) With {
            .UserID = user, .Password = Encoding.Unicode.GetString(pw), .Database = database,
            .AllowUserVariables = True, .ConvertZeroDateTime = True, .GuidFormat = MySqlGuidFormat.None, .Pooling = False,
            .CharacterSet = "utf8mb4", .UseAffectedRows = False, .DefaultCommandTimeout = 0}
        Try
            db = New MySqlConnection(cs.ConnectionString)
            db.Open()
            ' MSSQL mode takes [brackets] and "quoted" names; strict as SQL Server is
            ExecNonQuery("SET SESSION sql_mode = 'MSSQL,STRICT_TRANS_TABLES,NO_ENGINE_SUBSTITUTION'")
        Catch ex As MySqlException
            Console.WriteLine($"[{id}] login of {user} refused by MariaDB: {ex.Message}")
            ErrorToken(w, 18456, 14, $"Login failed for user '{user}'. ({ex.Message})", "")
            DoneToken(w, DONE, ERR, 0, 0)
            w.EndMessage()
            Return False
        End Try
        Log($"login {user} database {database}")
        EnvString(w, 1, database, "master")
        EnvBytes(w, 7, ServerCollation, {})
        Dim ack As New BufOut
        ack.U8(1) : ack.Bytes({&H74, 0, 0, 4}) : ack.BVarChar("Microsoft SQL Server") : ack.Bytes({11, 0, 8, 52})
        w.Token(&HAD, ack)
        ' The size the client asked for is echoed back, but PacketOut still sends 4096-byte
        ' packets, unlike SQL Server, which uses the negotiated size.
        Dim size = If(packetSize >= 512, packetSize, 4096).ToString()
        EnvString(w, 4, size, size)
        DoneToken(w, DONE, 0, 0, 0)
        Return True
    End Function

    Private Sub Batch(r As TdsIn, w As PacketOut)
        r.SkipAllHeaders()
        Dim ok = RunText(w, r.Ucs2(r.Remaining \ 2), Nothing, DONE)
        DoneToken(w, DONE, If(ok, 0, ERR), 0, 0)
    End Sub

    Private Sub Rpc(r As TdsIn, w As PacketOut)
        r.SkipAllHeaders()
        Do
            Dim n = r.U16(), name = "", procId = 0
            If n = &HFFFF Then procId = r.U16() Else name = r.Ucs2(n)
            r.U16()
            Dim ps As New List(Of RpcParam)
            While r.Remaining > 0 AndAlso r.Peek() <> &H80 AndAlso r.Peek() < &HFE
                Dim p As New RpcParam With {.Name = r.BVarChar(), .Status = r.U8(), .Type = TdsType.Read(r)}
                p.Value = p.Type.ReadValue(r)
                ps.Add(p)
            End While
            Dim more = r.Remaining > 0
            If more Then r.U8()
            Dim ok As Boolean
            name = name.Split("."c).Last().Trim("["c, "]"c, """"c)
            ' Of the system procedures sent by id, only sp_executesql (10) is run; others such as
            ' sp_prepare get error 2812 here, while SQL Server runs them.
            If procId = 10 OrElse name.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
                ' SET options inside sp_executesql last only for that call, as on SQL Server
                Dim keepFmt = fmtOnly, keepBrowse = browse
                ok = RunText(w, CStr(ps(0).Value), ps.Skip(2).ToList(), DONEINPROC)
                fmtOnly = keepFmt : browse = keepBrowse
            ElseIf procId <> 0 Then
                ErrorToken(w, 2812, 16, $"System procedure {procId} is not supported here.", "")
                ok = False
            Else
                ok = CallProcedure(w, name, ps)
            End If
            ' The return status is always 0, whereas SQL Server sends the value the procedure
            ' returned.
            If ok Then w.U8(&H79) : w.I32(0)
            DoneToken(w, DONEPROC, If(ok, 0, ERR) Or If(more, MORE, 0), 0, 0)
        Loop While r.Remaining > 0
    End Sub

    ' CALL with the client's parameters put in the order MariaDB declares them; OUT/INOUT go through session variables.
    Private Function CallProcedure(w As PacketOut, name As String, ps As List(Of RpcParam)) As Boolean
        Dim declared As New List(Of String()), sql As New StringBuilder, args As New List(Of String)
        Dim values As New List(Of MySqlParameter), outs As New List(Of (p As RpcParam, var As String))
        Using cmd As New MySqlCommand("SELECT PARAMETER_NAME, PARAMETER_MODE FROM information_schema.PARAMETERS WHERE SPECIFIC_SCHEMA = DATABASE() AND SPECIFIC_NAME = @n AND ROUTINE_TYPE = 'PROCEDURE' AND ORDINAL_POSITION > 0 ORDER BY ORDINAL_POSITION", db)
            cmd.Parameters.AddWithValue("@n", name)
            Using rd = cmd.ExecuteReader()
                While rd.Read()
                    declared.Add({rd.GetString(0), rd.GetString(1)})
                End While
            End Using
        End Using
        For Each p In ps
            If Not declared.Any(Function(d) d(0).Equals(p.Name.TrimStart("@"c), StringComparison.OrdinalIgnoreCase)) Then
                ErrorToken(w, 8145, 16, $"{p.Name} is not a parameter for procedure {name}.", name)
                Return False
            End If
        Next
        For i = 0 To declared.Count - 1
            Dim d = declared(i)
            Dim p = ps.FirstOrDefault(Function(x) x.Name.TrimStart("@"c).Equals(d(0), StringComparison.OrdinalIgnoreCase))
            Dim value = If(p Is Nothing, DBNull.Value, p.Value)
            If d(1) = "IN" Then
                args.Add("@a" & i) : values.Add(New MySqlParameter("@a" & i, value))
            Else
                args.Add("@_o" & i)
                If d(1) = "INOUT" Then sql.Append($"SET @_o{i} = @a{i}; ") : values.Add(New MySqlParameter("@a" & i, value))
                If p IsNot Nothing AndAlso (p.Status And 1) <> 0 Then outs.Add((p, "@_o" & i))
            End If
        Next
        sql.Append("CALL `" & name.Replace("`", "``") & "`(" & String.Join(", ", args) & ")")
        If Not Exec(w, sql.ToString(), values, DONEINPROC) Then Return False
        If outs.Count = 0 Then Return True
        Try
            Using cmd As New MySqlCommand("SELECT " & String.Join(", ", outs.Select(Function(o) o.var)), db)
                Using rd = cmd.ExecuteReader()
                    rd.Read()
                    For k = 0 To outs.Count - 1
                        Dim p = outs(k).p, b As New BufOut
                        b.U8(&HAC) : b.U16(ps.IndexOf(p)) : b.BVarChar(p.Name) : b.U8(1) : b.I32(0) : b.U16(1)
                        p.Type.WriteInfo(b)
                        p.Type.WriteValue(b, rd.GetValue(k))
                        w.Bytes(b.M.ToArray())
                    Next
                End Using
            End Using
        Catch ex As Exception
            ErrorToken(w, 50000, 16, ex.Message, name)
            Return False
        End Try
        Return True
    End Function

    ' Text as SqlClient sends it: the SET FMTONLY / NO_BROWSETABLE options are kept here, the rest goes to MariaDB.
    Private Function RunText(w As PacketOut, text As String, ps As List(Of RpcParam), token As Byte) As Boolean
        Dim at = 0
        For Each m As Match In SetOption.Matches(text)
            If Not RunPart(w, text.Substring(at, m.Index - at), ps, token) Then Return False
            Dim isOn = m.Groups(2).Value.Equals("ON", StringComparison.OrdinalIgnoreCase)
            If m.Groups(1).Value.Equals("FMTONLY", StringComparison.OrdinalIgnoreCase) Then fmtOnly = isOn Else browse = isOn
            at = m.Index + m.Length
        Next
        Return RunPart(w, text.Substring(at), ps, token)
    End Function

    Private Function RunPart(w As PacketOut, sql As String, ps As List(Of RpcParam), token As Byte) As Boolean
        sql = sql.Trim(" "c, ";"c, vbCr(0), vbLf(0), vbTab(0))
        If sql = "" Then Return True
        ' Under FMTONLY, SQL Server runs no statement and only describes the results; here a
        ' SELECT is still executed on MariaDB, with its rows withheld, and other statements are
        ' skipped.
        If fmtOnly AndAlso Not sql.StartsWith("select", StringComparison.OrdinalIgnoreCase) Then Return True
        Dim values = If(ps, New List(Of RpcParam)).Select(Function(p) New MySqlParameter(p.Name, p.Value)).ToList()
        Return Exec(w, Rewrite.TSql(sql), values, token)
    End Function

    ' Runs one command on MariaDB and sends its result sets and true row counts, or its error.
    Private Function Exec(w As PacketOut, sql As String, values As List(Of MySqlParameter), token As Byte) As Boolean
        Log(sql)
        Try
            Using cmd As New MySqlCommand(sql, db)
                cmd.Parameters.AddRange(values.ToArray())
                Using rd = cmd.ExecuteReader()
                    Dim counted = -1
                    Do
                        counted = SendCount(w, token, rd.RecordsAffected, counted, False)
                        If rd.FieldCount > 0 Then SendRows(w, rd, token)
                    Loop While rd.NextResult()
                    SendCount(w, token, rd.RecordsAffected, counted, True)
                End Using
            End Using
            Return True
        Catch ex As Exception
            If Not LogSql Then Console.WriteLine($"[{id}] {sql}")
            Console.WriteLine($"[{id}] error: {ex.Message}")
            ' The error number is MariaDB's own, and the severity is always 16, so code that
            ' checks SQL Server error numbers sees different values.
            ErrorToken(w, If(TypeOf ex Is MySqlException, CType(ex, MySqlException).Number, 50000), 16, ex.Message, "")
            Return False
        End Try
    End Function

    ' Rows changed since the last count (MySqlConnector adds them up; -1 while only result sets came); a statement
    ' that changed nothing still reports its 0, so DataAdapter.Update sees a concurrency violation as on SQL Server.
    Private Function SendCount(w As PacketOut, token As Byte, affected As Integer, counted As Integer, last As Boolean) As Integer
        If affected < 0 OrElse (affected <= Math.Max(counted, 0) AndAlso Not (last AndAlso counted < 0)) Then Return counted
        DoneToken(w, token, MORE Or COUNT, &HC5, affected - Math.Max(counted, 0))
        Return affected
    End Function

    Private Sub SendRows(w As PacketOut, rd As MySqlDataReader, token As Byte)
        Dim cols = rd.GetColumnSchema()
        Dim types = cols.Select(AddressOf ColumnType).ToArray()
        w.U8(&H81) : w.U16(cols.Count)
        For i = 0 To cols.Count - 1
            ' every column is sent as nullable: Mono's SqlClient misreads INTN values of a column flagged NOT NULL
            Dim c = cols(i), flags = 1
            If c.IsAutoIncrement = True Then
                flags = flags Or &H10
            ElseIf c.BaseTableName <> "" Then
                flags = flags Or 8 ' updatable "unknown", as SQL Server marks table columns
            End If
            w.I32(0) : w.U16(flags) : types(i).WriteInfo(w) : w.BVarChar(c.ColumnName)
        Next
        If browse Then SendBrowseInfo(w, cols)
        Dim rows = 0L
        If Not fmtOnly Then
            Dim vals(cols.Count - 1) As Object
            While rd.Read()
                rd.GetValues(vals)
                Dim b As New BufOut
                b.U8(&HD1)
                For i = 0 To vals.Length - 1
                    types(i).WriteValue(b, vals(i))
                Next
                w.Bytes(b.M.ToArray())
                rows += 1
            End While
        End If
        DoneToken(w, token, MORE Or COUNT, &HC1, rows)
    End Sub

    ' Browse mode (SqlCommandBuilder): the base tables (TABNAME) and per column its table, key flag and base name (COLINFO).
    Private Sub SendBrowseInfo(w As PacketOut, cols As IReadOnlyList(Of DbColumn))
        Dim tables = cols.Select(Function(c) c.BaseTableName).Where(Function(t) t <> "").Distinct().ToList()
        Dim tn As New BufOut
        For Each t In tables
            tn.U8(1) : tn.UsVarChar(t)
        Next
        w.Token(&HA4, tn)
        Dim ci As New BufOut
        For i = 0 To cols.Count - 1
            Dim c = cols(i), status = 0
            Dim baseName = If(c.BaseColumnName, "")
            If c.BaseTableName = "" Then status = 4
            If c.IsKey = True Then status = status Or 8
            If baseName <> "" AndAlso baseName <> c.ColumnName Then status = status Or &H20
            ci.U8(i + 1) : ci.U8(tables.IndexOf(c.BaseTableName) + 1) : ci.U8(status)
            If (status And &H20) <> 0 Then ci.BVarChar(baseName)
        Next
        w.Token(&HA5, ci)
    End Sub

    ' The SQL Server type SqlClient turns into the .NET type MariaDB's column has.
    Private Shared Function ColumnType(c As DbColumn) As TdsType
        Dim t = c.DataType, size = If(c.ColumnSize, 0), pt = CType(c, MySqlDbColumn).ProviderType
        If t Is GetType(Boolean) OrElse (pt = MySqlDbType.Bit AndAlso size = 1) Then Return TdsType.Make(&H68, 1)
        If pt = MySqlDbType.Null Then Return TdsType.Make(&H26, 4)
        If t Is GetType(SByte) OrElse t Is GetType(Byte) Then Return TdsType.Make(&H26, 1)
        If t Is GetType(Short) Then Return TdsType.Make(&H26, 2)
        If t Is GetType(Integer) OrElse t Is GetType(UShort) Then Return TdsType.Make(&H26, 4)
        If t Is GetType(Long) OrElse t Is GetType(UInteger) OrElse t Is GetType(ULong) Then Return TdsType.Make(&H26, 8)
        If t Is GetType(Single) Then Return TdsType.Make(&H6D, 4)
        If t Is GetType(Double) Then Return TdsType.Make(&H6D, 8)
        If t Is GetType(Decimal) Then
            Dim p = Math.Min(Math.Max(If(c.NumericPrecision, 38), 1), 38)
            Return TdsType.Make(&H6A, 17, p, Math.Min(If(c.NumericScale, 0), p))
        End If
        ' DATETIME(3) as datetime2(3): SQL Server's datetime keeps 1/300 s, so a value with other milliseconds would not
        ' come back equal where the program compares a row's original values (SqlCommandBuilder)
        If t Is GetType(DateTime) Then Return If(pt = MySqlDbType.Date, TdsType.Make(&H28, 0), TdsType.Make(&H2A, 0, 0, 3))
        If t Is GetType(TimeSpan) Then Return TdsType.Make(&H29, 0, 0, 7)
        If t Is GetType(Guid) Then Return TdsType.Make(&H24, 16)
        If t Is GetType(Byte()) Then Return TdsType.Make(&HA5, If(size >= 1 AndAlso size <= 8000, size, &HFFFF))
        Return TdsType.Make(&HE7, If(size >= 1 AndAlso size <= 4000, size * 2, &HFFFF))
    End Function

    ' TM requests (SqlConnection.BeginTransaction, SqlTransaction.Commit/Rollback/Save).
    Private Sub TransactionRequest(r As TdsIn, w As PacketOut)
        r.SkipAllHeaders()
        Dim kind = r.U16(), ok = True
        Try
            Select Case kind
                Case 5
                    ' The isolation level byte and the transaction name are read past and ignored;
                    ' SQL Server applies the level.
                    r.U8()
                    ExecNonQuery("START TRANSACTION")
                    inTx = True : txId += 1
                    EnvBytes(w, 8, BitConverter.GetBytes(txId), {})
                Case 7
                    ExecNonQuery("COMMIT")
                    inTx = False
                    EnvBytes(w, 9, {}, BitConverter.GetBytes(txId))
                Case 8
                    Dim name = If(r.Remaining > 0, r.BVarChar(), "")
                    If name = "" Then
                        ExecNonQuery("ROLLBACK")
                        inTx = False
                        EnvBytes(w, 10, {}, BitConverter.GetBytes(txId))
                    Else
                        ExecNonQuery("ROLLBACK TO SAVEPOINT `" & name.Replace("`", "``") & "`")
                    End If
                Case 9
                    ExecNonQuery("SAVEPOINT `" & r.BVarChar().Replace("`", "``") & "`")
                Case Else
                    ' Other transaction manager requests, such as distributed or promoted
                    ' transactions, are refused here.
                    Throw New NotSupportedException("Transaction request " & kind & " is not supported here.")
            End Select
        Catch ex As Exception
            ErrorToken(w, If(TypeOf ex Is MySqlException, CType(ex, MySqlException).Number, 50000), 16, ex.Message, "")
            ok = False
        End Try
        DoneToken(w, DONE, If(ok, 0, ERR), 0, 0)
    End Sub

    Private Sub ExecNonQuery(sql As String)
        Log(sql)
        Using cmd As New MySqlCommand(sql, db)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Sub Log(text As String)
        If LogSql Then Console.WriteLine($"[{id}] {text}")
    End Sub
End Class
