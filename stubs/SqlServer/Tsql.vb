' Stands in for Microsoft SQL Server: runs a T-SQL batch of this project on PostgreSQL. The control
' flow (IF/ELSE, THROW, DECLARE, @@ROWCOUNT, sp_getapplock) runs here; each other statement is
' rewritten into PostgreSQL's dialect, only as far as this project's SQL needs.
Imports System.Text.RegularExpressions
Imports Npgsql
Imports NpgsqlTypes

Partial Class Session
    Shared ReadOnly Lex As New Regex("N?'(?:[^']|'')*'|\[(?:[^\]]|\]\])*\]|""(?:[^""]|"""")*""|--[^\n]*|/\*[\s\S]*?\*/|@@?[\w#$]+|\d+(?:\.\d+)?|[\p{L}_#][\w$#]*|<>|<=|>=|!=|\S")
    Shared ReadOnly StmtStart As String() = {"SELECT", "INSERT", "UPDATE", "DELETE", "THROW", "CREATE", "DECLARE", "EXEC", "EXECUTE", "SET", "WITH", "DROP", "ALTER", "RETURN", "PRINT", "TRUNCATE"}
    Shared ReadOnly Hints As String() = {"NOLOCK", "UPDLOCK", "HOLDLOCK", "ROWLOCK", "XLOCK", "TABLOCK", "TABLOCKX", "READPAST", "READCOMMITTED", "SERIALIZABLE", "PAGLOCK"}
    Shared ReadOnly Types As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"nvarchar", "varchar"}, {"nchar", "char"}, {"ntext", "text"}, {"datetime", "timestamp(3)"}, {"datetime2", "timestamp"}, {"smalldatetime", "timestamp(0)"},
        {"bit", "boolean"}, {"tinyint", "smallint"}, {"uniqueidentifier", "uuid"}, {"varbinary", "bytea"}, {"image", "bytea"}, {"float", "float8"}}
    Shared ReadOnly Units As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"day", "day"}, {"dd", "day"}, {"d", "day"}, {"month", "month"}, {"mm", "month"}, {"m", "month"}, {"year", "year"}, {"yy", "year"}, {"yyyy", "year"},
        {"week", "week"}, {"wk", "week"}, {"hour", "hour"}, {"hh", "hour"}, {"minute", "minute"}, {"mi", "minute"}, {"n", "minute"}, {"second", "second"}, {"ss", "second"}, {"s", "second"}}
    ReadOnly schemas As New HashSet(Of String)
    Private vars As Dictionary(Of String, NpgsqlParameter), rowCount As Long, doneTok As Byte

    Shared Function Kw(x As String, ParamArray k() As String) As Boolean
        Return k.Any(Function(y) String.Equals(x, y, StringComparison.OrdinalIgnoreCase))
    End Function
    Shared Function Unq(x As String) As String
        If x.StartsWith("N'") Then x = x.Substring(1)
        Dim c = x(0), e = If(c = "["c, "]", c.ToString())
        Return If(c = "["c OrElse c = """"c OrElse c = "'"c, x.Substring(1, x.Length - 2).Replace(e & e, e), x)
    End Function
    Shared Function Lit(x As String) As String
        Return "'" & x.Replace("'", "''") & "'"
    End Function
    Shared Function IsName(x As String) As Boolean
        Return x.Length > 0 AndAlso (Char.IsLetter(x(0)) OrElse x(0) = "_"c OrElse x(0) = "["c OrElse x(0) = """"c)
    End Function
    Shared Function Tokens(sql As String) As List(Of String)
        Return Lex.Matches(sql).Select(Function(m) m.Value).Where(Function(x) Not x.StartsWith("--") AndAlso Not x.StartsWith("/*")).ToList()
    End Function
    ' Index of the ")" that closes the "(" at k.
    Shared Function Close(t As List(Of String), k As Integer) As Integer
        Dim d = 0
        For j = k To t.Count - 1
            If t(j) = "(" Then d += 1
            If t(j) = ")" Then d -= 1 : If d = 0 Then Return j
        Next
        Throw New SqlError(102, "Incorrect syntax near '('.")
    End Function
    ' The comma-separated arguments in t(from .. till-1), each joined back to text.
    Shared Function Args(t As List(Of String), from As Integer, till As Integer) As List(Of String)
        Dim r As New List(Of String), cur As New List(Of String), d = 0
        For j = from To till - 1
            If t(j) = "(" Then d += 1 Else If t(j) = ")" Then d -= 1
            If t(j) = "," AndAlso d = 0 Then r.Add(String.Join(" ", cur)) : cur.Clear() Else cur.Add(t(j))
        Next
        r.Add(String.Join(" ", cur)) : Return r
    End Function
    Shared Function Top0(t As List(Of String), word As String, from As Integer) As Integer
        Dim d = 0
        For j = from To t.Count - 1
            If t(j) = "(" Then d += 1 Else If t(j) = ")" Then d -= 1
            If d = 0 AndAlso Kw(t(j), word) Then Return j
        Next
        Return -1
    End Function

    ' The statements of a batch, split at ";" and before IF/ELSE outside parentheses and CASE.
    Shared Function Statements(t As List(Of String)) As List(Of List(Of String))
        Dim r As New List(Of List(Of String)), cur As New List(Of String), d = 0, c = 0
        For Each x In t
            If d = 0 AndAlso c = 0 AndAlso (x = ";" OrElse (Kw(x, "IF", "ELSE") AndAlso cur.Count > 0)) Then
                If cur.Count > 0 Then r.Add(cur)
                cur = New List(Of String) : If x = ";" Then Continue For
            End If
            If x = "(" Then d += 1 Else If x = ")" Then d -= 1
            If Kw(x, "CASE") Then c += 1 Else If Kw(x, "END") AndAlso c > 0 Then c -= 1
            cur.Add(x)
        Next
        If cur.Count > 0 Then r.Add(cur)
        Return r
    End Function

    Sub Batch(sql As String, prm As Dictionary(Of String, NpgsqlParameter), rpc As Boolean)
        vars = prm : rowCount = 0 : doneTok = If(rpc, &HFF, &HFD)
        Try
            Dim st = Statements(Tokens(sql)), i = 0
            While i < st.Count
                i += 1 : Run(st(i - 1), st, i)
            End While
            If rpc Then B(&H79) : I32(0) : Done(&HFE, 0, 0, 0) Else Done(&HFD, 0, 0, 0)
        Catch ex As Exception
            Fail(ex) : Done(If(rpc, &HFE, &HFD), 2, 0, 0)
        End Try
    End Sub

    Sub Run(s As List(Of String), st As List(Of List(Of String)), ByRef i As Integer)
        If Kw(s(0), "IF") Then
            Dim j = 1, d = 0
            While j < s.Count AndAlso Not (d = 0 AndAlso Kw(s(j), StmtStart))
                If s(j) = "(" Then d += 1 Else If s(j) = ")" Then d -= 1
                j += 1
            End While
            Dim p As New List(Of NpgsqlParameter), cond = ToPg(s.GetRange(1, j - 1), p)
            Dim els As List(Of String) = Nothing
            If i < st.Count AndAlso Kw(st(i)(0), "ELSE") Then els = st(i).Skip(1).ToList() : i += 1
            If CInt(Scalar("SELECT CASE WHEN " & cond & " THEN 1 ELSE 0 END", p)) = 1 Then
                If j < s.Count Then Run(s.GetRange(j, s.Count - j), st, i)
            ElseIf els IsNot Nothing AndAlso els.Count > 0 Then
                Run(els, st, i)
            End If
        ElseIf Kw(s(0), "ELSE") Then
            Throw New SqlError(156, "Incorrect syntax near the keyword 'ELSE'.", 1)
        ElseIf Kw(s(0), "THROW") Then
            ' The error number is used as given, without SQL Server's check that it is at least
            ' 50000.
            Dim a = Args(s, 1, s.Count), msg = a(1)
            If msg.StartsWith("@") Then msg = CStr(vars(msg).Value) Else msg = Unq(msg)
            Throw New SqlError(CInt(a(0)), msg, CByte(a(2)))
        ElseIf Kw(s(0), "DECLARE") Then
            ' Only the first variable's type is read, and its value starts as NULL. An
            ' initializer, as in DECLARE @x int = 5, and any further variables in the same
            ' statement are ignored, unlike SQL Server.
            vars(s(1)) = New NpgsqlParameter With {.NpgsqlDbType = If(Kw(s(2), "int"), NpgsqlDbType.Integer, NpgsqlDbType.Unknown), .Value = DBNull.Value}
        ElseIf Kw(s(0), "EXEC", "EXECUTE") AndAlso s.Any(Function(x) Kw(x, "sp_getapplock")) Then
            ' An application lock owned by the transaction: a PostgreSQL advisory lock on a hash of the name.
            Dim r = s.FindIndex(Function(x) Kw(x, "@Resource")) + 2, name = If(s(r).StartsWith("@"), CStr(vars(s(r)).Value), Unq(s(r)))
            Scalar("SELECT 1 FROM pg_advisory_xact_lock(hashtext($1))", New List(Of NpgsqlParameter) From {New NpgsqlParameter With {.Value = name}})
            ' The lock is always exclusive and held to the end of the transaction. @LockMode,
            ' @LockOwner and @LockTimeout are not read, and the result is always 0, whereas SQL
            ' Server also returns 1 after a wait and negative codes on timeout or deadlock.
            If s(1).StartsWith("@") Then vars(s(1)) = New NpgsqlParameter With {.NpgsqlDbType = NpgsqlDbType.Integer, .Value = 0}
        ElseIf Kw(s(0), "SET") Then
            ' SET NOCOUNT / NO_BROWSETABLE and the like change nothing here.
        Else
            Dim p As New List(Of NpgsqlParameter), locks As New List(Of String), sql = ToPg(s, p, locks)
            If tx IsNot Nothing Then
                ' UPDLOCK, HOLDLOCK and XLOCK become a whole-table SHARE ROW EXCLUSIVE lock,
                ' coarser than SQL Server's row or range locks, and only inside an explicit
                ' transaction. Other hints, such as NOLOCK, are dropped.
                For Each l In locks : Exec($"LOCK TABLE {l} IN SHARE ROW EXCLUSIVE MODE") : Next
            End If
            Using c As New NpgsqlCommand(sql, pg)
                c.Parameters.AddRange(p.ToArray())
                Try
                    Using r = c.ExecuteReader()
                        If r.FieldCount > 0 Then
                            rowCount = SendRows(r) : Done(doneTok, &H11, &HC1, rowCount)
                        Else
                            rowCount = Math.Max(0, r.RecordsAffected) : Done(doneTok, If(r.RecordsAffected < 0, 1, &H11), &HC3, rowCount)
                        End If
                    End Using
                Catch ex As PostgresException
                    Console.Error.WriteLine("failed: " & sql) : Throw
                End Try
            End Using
        End If
    End Sub

    Function Scalar(sql As String, p As List(Of NpgsqlParameter)) As Object
        Using c As New NpgsqlCommand(sql, pg)
            c.Parameters.AddRange(p.ToArray()) : Return c.ExecuteScalar()
        End Using
    End Function
    Sub Exec(sql As String)
        Using c As New NpgsqlCommand(sql, pg) : c.ExecuteNonQuery() : End Using
    End Sub
    ' The PostgreSQL schema that holds a SQL Server database's tables; made when first named.
    Function Schema(db As String) As String
        Dim q = """" & db.ToLowerInvariant().Replace("""", """""") & """"
        If schemas.Add(q) Then Exec("CREATE SCHEMA IF NOT EXISTS " & q)
        Return q
    End Function

    ' Names, hints, literals and parameters: the first pass over a statement's tokens.
    Function Names(src As List(Of String), pgp As List(Of NpgsqlParameter), locks As List(Of String)) As List(Of String)
        Dim t As New List(Of String), map As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase), i = 0
        While i < src.Count
            Dim x = src(i), nx = If(i + 1 < src.Count, src(i + 1), ""), pv = If(i > 0, src(i - 1), "")
            If IsName(x) AndAlso nx = "." AndAlso pv <> "." AndAlso i + 3 < src.Count AndAlso (src(i + 2) = "." OrElse (Kw(src(i + 2), "dbo") AndAlso src(i + 3) = ".")) Then
                t.Add(Schema(Unq(x))) : t.Add(".") : i += If(src(i + 2) = ".", 3, 4) : Continue While
            ElseIf Kw(x, "dbo") AndAlso nx = "." AndAlso pv <> "." Then
                i += 2 : Continue While
            ElseIf Kw(x, "WITH") AndAlso nx = "(" AndAlso i + 2 < src.Count AndAlso Kw(src(i + 2), Hints) Then
                Dim e = src.IndexOf(")", i)
                If locks IsNot Nothing AndAlso src.Skip(i).Take(e - i).Any(Function(h) Kw(h, "UPDLOCK", "HOLDLOCK", "XLOCK", "TABLOCKX")) Then
                    Dim k = t.Count - 1
                    If k > 0 AndAlso t(k - 1) <> "." AndAlso Not Kw(t(k - 1), "FROM", "JOIN", ",") Then k -= 1
                    Dim s = k
                    While s >= 2 AndAlso t(s - 1) = "." : s -= 2 : End While
                    locks.Add(String.Join("", t.GetRange(s, k - s + 1)))
                End If
                i = e + 1 : Continue While
            ElseIf x(0) = "["c OrElse x(0) = """"c Then
                x = """" & Unq(x).ToLowerInvariant().Replace("""", """""") & """"
            ElseIf x.StartsWith("N'") Then
                x = x.Substring(1)
            ElseIf Kw(x, "@@ROWCOUNT") Then
                x = rowCount.ToString()
            ElseIf Kw(x, "@@IDENTITY") Then
                x = "lastval()"
            ElseIf x(0) = "@"c Then
                If Not map.ContainsKey(x) Then
                    Dim p As NpgsqlParameter = Nothing
                    If Not vars.TryGetValue(x, p) Then Throw New SqlError(137, $"Must declare the scalar variable ""{x}"".", 2)
                    pgp.Add(New NpgsqlParameter With {.NpgsqlDbType = p.NpgsqlDbType, .Value = p.Value}) : map(x) = "$" & pgp.Count
                End If
                x = map(x)
            End If
            t.Add(x) : i += 1
        End While
        Return t
    End Function

    ' UPDATE alias SET … FROM T alias … and DELETE alias FROM T alias JOIN …: the target is joined to its alias by ctid.
    Shared Sub TargetAlias(t As List(Of String))
        Dim upd = t.Count > 3 AndAlso Kw(t(0), "UPDATE") AndAlso Kw(t(2), "SET"), del = t.Count > 3 AndAlso Kw(t(0), "DELETE") AndAlso Kw(t(2), "FROM")
        Dim f = If(upd OrElse del, Top0(t, "FROM", 2), -1), al = t(1), tbl As String = Nothing
        If f < 0 Then Return
        For j = f + 2 To t.Count - 1
            Dim n = j - 1 : If Kw(t(n), "AS") Then n -= 1
            If Kw(t(j), al) AndAlso (j + 1 = t.Count OrElse t(j + 1) <> ".") AndAlso n > f AndAlso IsName(t(n)) AndAlso (t(n - 1) = "." OrElse Kw(t(n - 1), "FROM", "JOIN", ",")) Then
                Dim s = n
                While t(s - 1) = "." : s -= 2 : End While
                tbl = String.Join(" ", t.GetRange(s, n - s + 1)) : Exit For
            End If
        Next
        If tbl Is Nothing Then Return
        Dim w = Top0(t, "WHERE", f), r As New List(Of String)
        If upd Then r.AddRange({"UPDATE", tbl, "AS", "u__"}) : r.AddRange(t.GetRange(2, f - 2)) : r.Add("FROM") Else r.AddRange({"DELETE", "FROM", tbl, "AS", "u__", "USING"})
        r.AddRange(t.GetRange(f + 1, If(w < 0, t.Count, w) - f - 1)) : r.AddRange({"WHERE", "u__.ctid", "=", al & ".ctid"})
        If w >= 0 Then r.AddRange({"AND", "("}) : r.AddRange(t.GetRange(w + 1, t.Count - w - 1)) : r.Add(")")
        t.Clear() : t.AddRange(r)
    End Sub

    ' One statement in PostgreSQL's dialect. Rewrites run right to left, so inner calls are done first.
    Function ToPg(src As List(Of String), pgp As List(Of NpgsqlParameter), Optional locks As List(Of String) = Nothing) As String
        Dim t = Names(src, pgp, locks) : TargetAlias(t)
        Dim i = t.Count - 1
        While i >= 0
            Dim x = t(i), nx = If(i + 1 < t.Count, t(i + 1), ""), pv = If(i > 0, t(i - 1), "")
            If nx = "(" AndAlso Kw(x, "COUNT") AndAlso pv <> "." Then
                Dim e = Close(t, i + 1) : t(i) = "CAST(COUNT(" & String.Join(" ", t.GetRange(i + 2, e - i - 2)) & ") AS int)" : t.RemoveRange(i + 1, e - i)
            ElseIf nx = "(" AndAlso Kw(x, "ISNULL", "LEN") Then
                t(i) = If(Kw(x, "LEN"), "length", "sqlisnull")
            ElseIf nx = "(" AndAlso Kw(x, "GETDATE", "SYSDATETIME", "SCOPE_IDENTITY") AndAlso t(i + 2) = ")" Then
                ' SCOPE_IDENTITY becomes lastval(), the last value taken from any sequence in the
                ' session. Unlike SQL Server, it is therefore not limited to identity columns or
                ' to the current scope.
                t(i) = If(Kw(x, "SCOPE_IDENTITY"), "lastval()", "CAST(clock_timestamp() AS timestamp(3))") : t.RemoveRange(i + 1, 2)
            ElseIf nx = "(" AndAlso Kw(x, "DATEADD") Then
                Dim e = Close(t, i + 1), a = Args(t, i + 2, e)
                t(i) = $"(({a(2)}) + ({a(1)}) * INTERVAL '1 {Units(a(0))}')" : t.RemoveRange(i + 1, e - i)
            ElseIf nx = "(" AndAlso Kw(x, "OBJECT_ID") Then
                Dim e = Close(t, i + 1)
                t(i) = "to_regclass(" & Lit(String.Join("", Names(Tokens(Unq(t(i + 2))), pgp, Nothing))) & ")" : t.RemoveRange(i + 1, e - i)
            ElseIf nx = "(" AndAlso Kw(x, "IDENTITY") Then
                Dim e = Close(t, i + 1) : t(i) = "GENERATED BY DEFAULT AS IDENTITY" : t.RemoveRange(i + 1, e - i)
            ElseIf nx = "(" AndAlso pv = "." AndAlso Kw(x, "nodes", "value") Then
                ' XML: x.nodes('/a/b') N(ID) → unnest(xpath(…)); N.ID.value('.', 'int') → the node's text as int.
                Dim s = i - 2
                While s >= 2 AndAlso t(s - 1) = "." : s -= 2 : End While
                Dim obj = String.Join(" ", t.GetRange(s, i - 1 - s)), e = Close(t, i + 1), a = Args(t, i + 2, e)
                t(s) = If(Kw(x, "nodes"), $"unnest(xpath({a(0)}, {obj}))", $"CAST(CAST((xpath({Lit("string(" & Unq(a(0)) & ")")}, {obj}))[1] AS text) AS {Regex.Replace(Unq(a(1)), "^n", "")})")
                t.RemoveRange(s + 1, e - s) : i = s
            ElseIf Kw(x, "TOP") AndAlso Kw(pv, "SELECT", "DISTINCT") Then
                Dim n = If(nx = "(", t(i + 2), nx), e = i, d = 0
                t.RemoveRange(i, If(nx = "(", 4, 2))
                While e < t.Count
                    If t(e) = "(" Then d += 1
                    If t(e) = ")" Then d -= 1 : If d < 0 Then Exit While
                    e += 1
                End While
                t.InsertRange(e, {"LIMIT", n})
            ElseIf Kw(x, "APPLY") AndAlso Kw(pv, "OUTER", "CROSS") Then
                t(i - 1) = If(Kw(pv, "OUTER"), "LEFT JOIN LATERAL", "CROSS JOIN LATERAL") : t.RemoveAt(i)
                If Kw(pv, "OUTER") AndAlso i < t.Count AndAlso t(i) = "(" Then
                    Dim e = Close(t, i) + 1
                    If Kw(t(e), "AS") Then e += 1
                    e += 1 : If e < t.Count AndAlso t(e) = "(" Then e = Close(t, e) + 1
                    t.Insert(e, "ON TRUE")
                End If
            ElseIf x = "+" AndAlso (pv.EndsWith("'") OrElse nx.StartsWith("'")) Then
                ' Only a + next to a string literal becomes concatenation. SQL Server also
                ' concatenates two string columns or variables with +, which stays numeric
                ' addition here.
                t(i) = "||"
            ElseIf Kw(x, "MAX") AndAlso pv = "(" AndAlso nx = ")" AndAlso i > 1 AndAlso Kw(t(i - 2), "varchar", "nvarchar", "varbinary") Then
                t(i - 2) = If(Kw(t(i - 2), "varbinary"), "bytea", "text") : t.RemoveRange(i - 1, 3) : i -= 1
            ElseIf pv <> "." AndAlso Types.ContainsKey(x) Then
                t(i) = Types(x)
            End If
            i -= 1
        End While
        Return String.Join(" ", t)
    End Function
End Class
