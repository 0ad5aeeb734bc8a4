' Stands in for Microsoft SQL Server, which cannot be had here: a small TDS server for Mono's
' System.Data.SqlClient that runs the T-SQL this project sends on PostgreSQL (Tsql.vb rewrites it).
' One Npgsql connection per client connection; SQL Server databases are PostgreSQL schemas.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports Npgsql
Imports NpgsqlTypes

Module Program
    Public PgConnString As String
    ' bit is boolean in PostgreSQL: 0/1 literals are assigned to it, compared with it and used as its ISNULL default.
    ' Made in each PostgreSQL database on first login (a test may drop and make its database anew).
    Public Const InitSql = "BEGIN; SELECT pg_advisory_xact_lock(1433); UPDATE pg_cast SET castcontext='a' WHERE (castsource,casttarget) IN (('int4'::regtype,'bool'::regtype),('bool'::regtype,'int4'::regtype)) AND castcontext='e';
CREATE OR REPLACE FUNCTION sqlisnull(anycompatible,anycompatible) RETURNS anycompatible LANGUAGE sql IMMUTABLE AS 'SELECT COALESCE($1,$2)';
CREATE OR REPLACE FUNCTION sqlisnull(boolean,integer) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT COALESCE($1,$2<>0)';
CREATE OR REPLACE FUNCTION sqlbiteq(boolean,integer) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT $1=($2<>0)';
CREATE OR REPLACE FUNCTION sqlbitne(boolean,integer) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT $1<>($2<>0)';
DO $$BEGIN CREATE OPERATOR = (LEFTARG=boolean,RIGHTARG=integer,FUNCTION=sqlbiteq,NEGATOR= <>);
CREATE OPERATOR <> (LEFTARG=boolean,RIGHTARG=integer,FUNCTION=sqlbitne,NEGATOR= =); EXCEPTION WHEN duplicate_function THEN NULL; END$$; COMMIT;"

    Sub Main(args As String())
        Dim port = If(args.Length > 0, CInt(args(0)), 14330)
        PgConnString = $"Host=/var/run/postgresql;Database={If(Environment.GetEnvironmentVariable("SQLSTUB_PGDB"), "selvidor")};Username={Environment.UserName};Pooling=false;Include Error Detail=true"
        Dim listener As New TcpListener(IPAddress.Loopback, port) : listener.Start()
        Console.WriteLine($"SQL Server stand-in listening on 127.0.0.1:{port}")
        Do
            Dim client = listener.AcceptTcpClient()
            Dim t As New Threading.Thread(Sub()
                                              Try
                                                  Using s As New Session(client) : s.Run() : End Using
                                              Catch ex As Exception
                                                  Console.WriteLine("session ended: " & ex.Message)
                                              End Try
                                          End Sub) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub
End Module

' An error that reaches the client as a TDS ERROR token with SQL Server's number.
Class SqlError : Inherits Exception
    Public ReadOnly Number As Integer, State As Byte
    Sub New(number As Integer, message As String, Optional state As Byte = 1)
        MyBase.New(message) : Me.Number = number : Me.State = state
    End Sub
End Class

Partial Class Session : Implements IDisposable
    ReadOnly client As TcpClient, net As NetworkStream, o As New MemoryStream
    Private pg As NpgsqlConnection, tx As NpgsqlTransaction, txFailed As Boolean, txId As Long
    Private packetSize As Integer = 4096, outId As Byte
    Shared ReadOnly Base As New DateTime(1900, 1, 1)

    Sub New(c As TcpClient)
        client = c : net = c.GetStream()
    End Sub
    Sub Dispose() Implements IDisposable.Dispose
        tx?.Dispose() : pg?.Dispose() : client.Close()
    End Sub

    Sub Run()
        Do
            Dim typ As Byte, m = ReadMessage(typ)
            If m Is Nothing Then Return
            Select Case typ
                Case &H12 : B(0, 0, 26, 0, 6, 1, 0, 32, 0, 1, 2, 0, 33, 0, 1, 3, 0, 34, 0, 0, 4, 0, 34, 0, 1, 255, 15, 0, 7, 208, 0, 0, 2, 0, 0) ' pre-login: no encryption
                Case &H10 : Login(m)
                Case 1 : Dim p = BitConverter.ToInt32(m, 0) : Batch(Encoding.Unicode.GetString(m, p, m.Length - p), New Dictionary(Of String, NpgsqlParameter)(StringComparer.OrdinalIgnoreCase), False)
                Case 3 : Rpc(m)
                Case 14 : Tm(m)
                ' Only acknowledges the attention with the DONE_ATTN status. Each request here
                ' runs to its end before the next packet is read, so nothing is cancelled, whereas
                ' SQL Server stops the running request.
                Case 6 : Done(&HFD, &H20, 0, 0) ' attention
                Case Else : Fail(New SqlError(4002, "The incoming tabular data stream (TDS) protocol stream is incorrect.")) : Done(&HFD, 2, 0, 0)
            End Select
            Flush()
        Loop
    End Sub

    Function ReadMessage(ByRef typ As Byte) As Byte()
        Dim ms As New MemoryStream, h(7) As Byte
        Do
            If Not ReadFull(h) Then Return Nothing
            typ = h(0)
            Dim b(h(2) * 256 + h(3) - 9) As Byte
            If Not ReadFull(b) Then Return Nothing
            ms.Write(b)
            If (h(1) And 1) = 1 Then Return ms.ToArray()
        Loop
    End Function
    Function ReadFull(b As Byte()) As Boolean
        Dim n = 0
        While n < b.Length
            Dim r = net.Read(b, n, b.Length - n) : If r <= 0 Then Return False
            n += r
        End While
        Return True
    End Function
    Sub Flush()
        Dim data = o.ToArray(), pos = 0 : o.SetLength(0)
        Do
            Dim n = Math.Min(packetSize - 8, data.Length - pos), last = pos + n >= data.Length
            net.Write({4, If(last, 1, 0), CByte((n + 8) >> 8), CByte((n + 8) And 255), 0, 0, outId, 0}) : net.Write(data, pos, n)
            outId = CByte((outId + 1) And 255) : pos += n
            If last Then Exit Do
        Loop
    End Sub

    ' Token writers (little-endian).
    Sub B(ParamArray v() As Byte)
        o.Write(v, 0, v.Length)
    End Sub
    Sub U16(v As Integer)
        B(CByte(v And 255), CByte((v >> 8) And 255))
    End Sub
    Sub I32(v As Integer)
        o.Write(BitConverter.GetBytes(v))
    End Sub
    Sub I64(v As Long)
        o.Write(BitConverter.GetBytes(v))
    End Sub
    Sub BStr(s As String)
        B(CByte(s.Length)) : o.Write(Encoding.Unicode.GetBytes(s))
    End Sub
    Sub Token(t As Byte, body As Action)
        B(t) : Dim at = o.Position : U16(0) : body()
        Dim n = CInt(o.Position - at - 2) : o.Position = at : U16(n) : o.Position = o.Length
    End Sub
    Sub Env(type As Byte, nv As Byte(), ov As Byte(), Optional chars As Boolean = False)
        Token(&HE3, Sub()
                        B(type, CByte(If(chars, nv.Length \ 2, nv.Length))) : o.Write(nv)
                        B(CByte(If(chars, ov.Length \ 2, ov.Length))) : o.Write(ov)
                    End Sub)
    End Sub
    Sub Done(tok As Byte, status As Integer, cmd As Integer, count As Long)
        B(tok) : U16(status) : U16(cmd) : I64(count)
    End Sub

    ''' <summary>
    ''' Accepts any login. The user name and password in the packet are never read, and the
    ''' PostgreSQL connection always uses PgConnString, whereas SQL Server checks the credentials.
    ''' </summary>
    Sub Login(m As Byte())
        Dim ver = BitConverter.ToUInt32(m, 4), dbOff = BitConverter.ToUInt16(m, 68), dbLen = BitConverter.ToUInt16(m, 70)
        Dim db = If(dbLen > 0, Encoding.Unicode.GetString(m, dbOff, dbLen * 2), "master")
        Try
            pg = New NpgsqlConnection(PgConnString) : pg.Open()
            If CBool(Scalar("SELECT to_regprocedure('sqlbitne(boolean,integer)') IS NULL OR EXISTS(SELECT 1 FROM pg_cast WHERE castsource='int4'::regtype AND casttarget='bool'::regtype AND castcontext='e')", New List(Of NpgsqlParameter))) Then Exec(InitSql)
            Dim tz = TimeZoneInfo.Local.Id ' GETDATE() is the stand-in's local time, as DateTime.Now is the client's
            ' Any database name is accepted, because Schema makes its schema on demand. SQL Server
            ' instead fails the login with error 4060 for a database that does not exist.
            Exec($"SET search_path TO {Schema(db)}, public" & If(tz.Contains("/") OrElse tz = "UTC", $"; SET TimeZone TO '{tz}'", ""))
        Catch ex As Exception
            Fail(New SqlError(4060, $"Cannot open database ""{db}"" requested by the login. The login failed. ({ex.Message})")) : Done(&HFD, 2, 0, 0) : Return
        End Try
        packetSize = Math.Max(512, Math.Min(32767, BitConverter.ToInt32(m, 8)))
        Env(1, Encoding.Unicode.GetBytes(db), Encoding.Unicode.GetBytes("master"), True)
        Env(7, {9, 4, 208, 0, 52}, {}) ' SQL_Latin1_General_CP1_CI_AS
        Token(&HAD, Sub()
                        B(1, CByte(ver >> 24), CByte((ver >> 16) And 255), CByte((ver >> 8) And 255), CByte(ver And 255))
                        BStr("Microsoft SQL Server") : B(15, 0, 7, 208)
                    End Sub)
        Env(4, Encoding.Unicode.GetBytes(packetSize.ToString()), Encoding.Unicode.GetBytes(packetSize.ToString()), True)
        Done(&HFD, 0, 0, 0)
    End Sub

    ' Transaction manager request: 5 begin, 7 commit, 8 rollback.
    Sub Tm(m As Byte())
        ' The isolation level carried in a begin request is not read, so each transaction runs at
        ' the connection's default level, unlike SQL Server, which applies the requested one.
        Dim req = BitConverter.ToUInt16(m, BitConverter.ToInt32(m, 0))
        Try
            If req = 5 AndAlso tx Is Nothing Then
                tx = pg.BeginTransaction() : txFailed = False : txId += 1 : Env(8, BitConverter.GetBytes(txId), {})
            ElseIf (req = 7 OrElse req = 8) AndAlso tx IsNot Nothing Then
                Dim failed = txFailed
                If req = 7 AndAlso Not failed Then tx.Commit() Else tx.Rollback() : schemas.Clear()
                tx.Dispose() : tx = Nothing
                If req = 7 AndAlso failed Then Fail(New SqlError(3930, "The current transaction cannot be committed and cannot support operations that write to the log file. Roll back the transaction.")) : Env(10, {}, BitConverter.GetBytes(txId)) : Done(&HFD, 2, 0, 0) : Return
                Env(If(req = 7, 9, 10), {}, BitConverter.GetBytes(txId))
            End If
            Done(&HFD, 0, 0, 0)
        Catch ex As Exception
            Fail(ex) : Done(&HFD, 2, 0, 0)
        End Try
    End Sub

    ' RPC: sp_executesql with the statement, the declaration and the typed parameters.
    Sub Rpc(m As Byte())
        Dim p = BitConverter.ToInt32(m, 0), nl = BitConverter.ToUInt16(m, p), proc As String : p += 2
        If nl = &HFFFF Then proc = "#" & BitConverter.ToUInt16(m, p) : p += 2 Else proc = Encoding.Unicode.GetString(m, p, nl * 2) : p += nl * 2
        p += 2
        Dim prm As New Dictionary(Of String, NpgsqlParameter)(StringComparer.OrdinalIgnoreCase), sql As String = Nothing, n = 0
        Try
            While p < m.Length AndAlso m(p) <> &H80 AndAlso m(p) <> &HFF
                Dim name = Encoding.Unicode.GetString(m, p + 1, m(p) * 2) : p += 2 + m(p) * 2
                Dim v = ReadValue(m, p) : n += 1
                ' Each parameter's status byte is skipped along with its name, so output
                ' parameters never get a value sent back, unlike SQL Server.
                If n = 1 Then sql = CStr(v.Value) Else If n > 2 Then prm(name) = v
            End While
            ' Only sp_executesql, by name or by procedure id 10, is run. Any other procedure gives
            ' error 2812, even where SQL Server would run it.
            If proc <> "#10" AndAlso Not proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then Throw New SqlError(2812, $"Could not find stored procedure '{proc}'.", 62)
        Catch ex As Exception
            Fail(ex) : Done(&HFE, 2, 0, 0) : Return
        End Try
        Batch(sql, prm, True)
    End Sub

    Function ReadValue(m As Byte(), ByRef p As Integer) As NpgsqlParameter
        Dim t = m(p), v As Object = DBNull.Value, k = NpgsqlDbType.Unknown, n As Integer : p += 1
        Select Case t
            Case &H26, &H68, &H6D, &H6F, &H24 ' INTN BITN FLTN DATETIMN GUID
                Dim ml = m(p) : n = m(p + 1) : p += 2
                Select Case t
                    Case &H26 : k = If(ml = 8, NpgsqlDbType.Bigint, If(ml < 4, NpgsqlDbType.Smallint, NpgsqlDbType.Integer))
                        If n = 8 Then v = BitConverter.ToInt64(m, p) Else If n = 4 Then v = BitConverter.ToInt32(m, p) Else If n = 2 Then v = BitConverter.ToInt16(m, p) Else If n = 1 Then v = CShort(m(p))
                    Case &H68 : k = NpgsqlDbType.Boolean : If n > 0 Then v = m(p) <> 0
                    Case &H6D : k = If(ml = 4, NpgsqlDbType.Real, NpgsqlDbType.Double)
                        If n = 4 Then v = BitConverter.ToSingle(m, p) Else If n = 8 Then v = BitConverter.ToDouble(m, p)
                    Case &H6F : k = NpgsqlDbType.Timestamp
                        If n = 8 Then v = Base.AddDays(BitConverter.ToInt32(m, p)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(m, p + 4) * 10 / 3.0))
                        If n = 4 Then v = Base.AddDays(BitConverter.ToUInt16(m, p)).AddMinutes(BitConverter.ToUInt16(m, p + 2))
                    Case Else : k = NpgsqlDbType.Uuid : If n = 16 Then v = New Guid(m.AsSpan(p, 16))
                End Select
                p += n
            Case &H6A, &H6C ' DECIMALN NUMERICN
                Dim sc = m(p + 2) : n = m(p + 3) : p += 4 : k = NpgsqlDbType.Numeric
                If n > 0 Then
                    Dim mag(15) As Byte : Array.Copy(m, p + 1, mag, 0, n - 1)
                    v = New Decimal(BitConverter.ToInt32(mag, 0), BitConverter.ToInt32(mag, 4), BitConverter.ToInt32(mag, 8), m(p) = 0, sc)
                End If
                p += n
            Case &H28, &H2A ' DATEN DATETIME2N
                Dim sc = If(t = &H2A, m(p), 0) : p += If(t = &H2A, 1, 0) : n = m(p) : p += 1 : k = NpgsqlDbType.Timestamp
                If n > 0 Then
                    Dim raw(7) As Byte, days(3) As Byte : Array.Copy(m, p, raw, 0, n - 3) : Array.Copy(m, p + n - 3, days, 0, 3)
                    v = New DateTime(0).AddDays(BitConverter.ToInt32(days, 0)).AddTicks(BitConverter.ToInt64(raw, 0) * CLng(Math.Pow(10, 7 - sc)))
                End If
                p += n
            Case &HE7, &HA7, &HEF, &HAF, &HA5, &HAD, &H63, &H23, &H22 ' (n)(var)char, (var)binary, (n)text, image
                Dim bin = t = &HA5 OrElse t = &HAD OrElse t = &H22, lng = t = &H63 OrElse t = &H23 OrElse t = &H22, bytes As Byte() = Nothing
                Dim ml = If(lng, BitConverter.ToInt32(m, p), BitConverter.ToUInt16(m, p)) : p += If(lng, 4, 2) + If(bin, 0, 5)
                If ml = &HFFFF AndAlso Not lng Then
                    If BitConverter.ToUInt64(m, p) <> ULong.MaxValue Then
                        Dim ms As New MemoryStream : p += 8
                        Do
                            n = BitConverter.ToInt32(m, p) : p += 4 : If n = 0 Then Exit Do
                            ms.Write(m, p, n) : p += n
                        Loop
                        bytes = ms.ToArray()
                    Else
                        p += 8
                    End If
                Else
                    n = If(lng, BitConverter.ToInt32(m, p), BitConverter.ToUInt16(m, p)) : p += If(lng, 4, 2)
                    If n >= 0 AndAlso (lng OrElse n <> &HFFFF) Then bytes = m.AsSpan(p, n).ToArray() : p += n
                End If
                k = If(bin, NpgsqlDbType.Bytea, NpgsqlDbType.Unknown)
                If bytes IsNot Nothing Then v = If(bin, bytes, If(t = &HE7 OrElse t = &HEF OrElse t = &H63, Encoding.Unicode, Encoding.Latin1).GetString(bytes))
            Case Else
                ' Only the listed parameter types are decoded. Any other type that SQL Server
                ' accepts, such as money or time, fails here with error 8016.
                Throw New SqlError(8016, $"The incoming tabular data stream (TDS) remote procedure call (RPC) protocol stream is incorrect. Unsupported type 0x{t:X2}.")
        End Select
        Return New NpgsqlParameter With {.NpgsqlDbType = k, .Value = v}
    End Function

    Sub Fail(ex As Exception)
        Dim num = 50000, st As Byte = 1, msg = ex.Message, pe = TryCast(ex, PostgresException), se = TryCast(ex, SqlError)
        If se IsNot Nothing Then
            num = se.Number : st = se.State
        ElseIf pe IsNot Nothing Then
            msg = pe.MessageText
            Dim map As New Dictionary(Of String, Integer) From {{"22P02", 245}, {"23505", 2627}, {"23502", 515}, {"23503", 547}, {"23514", 547}, {"42P01", 208}, {"42703", 207},
                {"22003", 8115}, {"22012", 8134}, {"22001", 8152}, {"40P01", 1205}, {"55P03", 1222}, {"25P02", 3930}, {"42601", 102}, {"42883", 195}}
            map.TryGetValue(pe.SqlState, num)
            Dim cv = RegularExpressions.Regex.Match(msg, "type (\w+): ""(.*)""$")
            If num = 245 AndAlso cv.Success Then msg = $"Conversion failed when converting the nvarchar value '{cv.Groups(2).Value}' to data type {If(cv.Groups(1).Value = "integer", "int", cv.Groups(1).Value)}."
            If num = 2627 Then msg = $"Violation of {If(pe.ConstraintName?.EndsWith("_pkey"), "PRIMARY KEY", "UNIQUE KEY")} constraint '{pe.ConstraintName}'. Cannot insert duplicate key in object 'dbo.{pe.TableName?.ToUpperInvariant()}'. The duplicate key value is {RegularExpressions.Regex.Match(If(pe.Detail, ""), "=(\(.*\))").Groups(1).Value}."
            If num = 515 Then msg = $"Cannot insert the value NULL into column '{pe.ColumnName?.ToUpperInvariant()}', table '{pe.SchemaName}.dbo.{pe.TableName?.ToUpperInvariant()}'; column does not allow nulls. INSERT fails."
            If num = 208 Then msg = msg.Replace("relation ", "Invalid object name ")
            If num = 0 Then num = 50000
        End If
        If tx IsNot Nothing AndAlso TypeOf ex Is NpgsqlException Then txFailed = True
        Console.Error.WriteLine($"error {num}: {msg}")
        Token(&HAA, Sub()
                        ' Severity is always 16, the server name is fixed and the line number is
                        ' always 1. SQL Server sends each error's own severity, such as 14 for a
                        ' duplicate key or 13 for a deadlock victim, and the failing line.
                        I32(num) : B(st, 16) : U16(msg.Length) : o.Write(Encoding.Unicode.GetBytes(msg))
                        BStr("SELVIDOR") : BStr("") : I32(1)
                    End Sub)
    End Sub

    ' Sends one result set: COLMETADATA, ROWs. Returns the row count.
    Function SendRows(r As NpgsqlDataReader) As Integer
        ' Column types come from the .NET types of the values, so every column not in kindOf,
        ' GUIDs and strings alike, goes out as nvarchar. SQL Server reports the declared column
        ' types instead.
        Dim n = r.FieldCount, kinds(n - 1) As Integer, rows As New List(Of Object()), big(n - 1) As Boolean, scale(n - 1) As Byte
        Dim kindOf As New Dictionary(Of Type, Integer) From {{GetType(Boolean), 1}, {GetType(Short), 2}, {GetType(Integer), 3}, {GetType(Long), 4}, {GetType(Double), 5}, {GetType(Single), 6}, {GetType(Decimal), 7}, {GetType(DateTime), 8}, {GetType(Byte()), 9}}
        For c = 0 To n - 1 : kindOf.TryGetValue(r.GetFieldType(c), kinds(c)) : Next
        While r.Read()
            Dim v(n - 1) As Object : r.GetValues(v) : rows.Add(v)
            For c = 0 To n - 1
                If IsDBNull(v(c)) Then Continue For
                If kinds(c) = 0 Then v(c) = Encoding.Unicode.GetBytes(Convert.ToString(v(c), Globalization.CultureInfo.InvariantCulture))
                If kinds(c) = 0 OrElse kinds(c) = 9 Then big(c) = big(c) OrElse CType(v(c), Byte()).Length > 8000
                If kinds(c) = 7 Then scale(c) = Math.Max(scale(c), CByte((Decimal.GetBits(CDec(v(c)))(3) >> 16) And 255))
            Next
        End While
        B(&H81) : U16(n)
        For c = 0 To n - 1
            I32(0) : U16(1)
            Select Case kinds(c)
                Case 0 : B(&HE7) : U16(If(big(c), &HFFFF, 8000)) : B(9, 4, 208, 0, 52)
                Case 1 : B(&H68, 1)
                Case 2, 3, 4 : B(&H26, CByte(1 << (kinds(c) - 1)))
                Case 5, 6 : B(&H6D, CByte(If(kinds(c) = 5, 8, 4)))
                ' Decimals always report precision 38 and the largest scale seen in the rows, not
                ' the column's declared precision and scale as SQL Server does.
                Case 7 : B(&H6C, 17, 38, scale(c))
                Case 8 : B(&H6F, 8)
                Case 9 : B(&HA5) : U16(If(big(c), &HFFFF, 8000))
            End Select
            ' Names are upper-cased and unnamed expressions come back nameless, whereas SQL Server
            ' returns names as the query wrote them.
            Dim name = r.GetName(c) : BStr(If(name = "?column?", "", name.ToUpperInvariant()))
        Next
        For Each v In rows
            B(&HD1)
            For c = 0 To n - 1
                Dim x = v(c), k = kinds(c), null = IsDBNull(x)
                If k = 0 OrElse k = 9 Then
                    If big(c) Then
                        If null Then I64(-1) Else I64(CType(x, Byte()).Length) : If CType(x, Byte()).Length > 0 Then I32(CType(x, Byte()).Length) : o.Write(CType(x, Byte()))
                        If Not null Then I32(0)
                    Else
                        If null Then U16(&HFFFF) Else U16(CType(x, Byte()).Length) : o.Write(CType(x, Byte()))
                    End If
                ElseIf null Then
                    B(0)
                Else
                    Select Case k
                        Case 1 : B(1, If(CBool(x), 1, 0))
                        Case 2 : B(2) : o.Write(BitConverter.GetBytes(CShort(x)))
                        Case 3 : B(4) : I32(CInt(x))
                        Case 4 : B(8) : I64(CLng(x))
                        Case 5 : B(8) : o.Write(BitConverter.GetBytes(CDbl(x)))
                        Case 6 : B(4) : o.Write(BitConverter.GetBytes(CSng(x)))
                        Case 7
                            Dim d = CDec(x), mag = Numerics.BigInteger.Parse(Math.Abs(d).ToString("F" & scale(c), Globalization.CultureInfo.InvariantCulture).Replace(".", "")).ToByteArray()
                            B(17, If(d < 0, 0, 1)) : Dim m16(15) As Byte : Array.Copy(mag, m16, Math.Min(16, mag.Length)) : o.Write(m16)
                        Case 8
                            Dim d = CDate(x) : If d.Kind = DateTimeKind.Utc Then d = d.ToLocalTime()
                            Dim days = (d.Date - Base).Days, ticks = CLng(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3))
                            If ticks >= 25920000 Then days += 1 : ticks = 0
                            B(8) : I32(days) : I32(CInt(ticks))
                    End Select
                End If
            Next
        Next
        Return rows.Count
    End Function
End Class
