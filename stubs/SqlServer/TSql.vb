' Stand-in for SQL Server: a TDS front end to PostgreSQL. This file runs the statements: it rewrites the T-SQL forms that
' the program sends ([names], exec schema.proc args, SCOPE_IDENTITY(), SET FMTONLY / NO_BROWSETABLE, use [db],
' master.sys.databases, sp_spaceused, backup database, transactions, statements without ";", IF / BEGIN ... END,
' EXEC('...'), triggers) into PostgreSQL and runs them through Npgsql.
' Stored procedures are PostgreSQL functions of the same schema and name; one that returns refcursors gives several results.
Imports System.Text
Imports System.Text.RegularExpressions
Imports Npgsql
Imports NpgsqlTypes

''' <summary>An error to report with a SQL Server error number.</summary>
Public Class TdsException
    Inherits Exception
    Public Number As Integer
    Public Sub New(number As Integer, message As String)
        MyBase.New(message)
        Me.Number = number
    End Sub
End Class

''' <summary>A table column as the catalog of PostgreSQL describes it (for key information in browse mode).</summary>
Public Class PgColumn
    Public Num As Integer
    Public Name As String
    Public NotNull, IsKey, IsIdentity, IsComputed As Boolean
    Public Table As String()
End Class

Partial Public Class TdsSession

    Private Const Ic As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline
    Private Const ObjectName As String = "(?:\[[^\]]+\]|""[^""]+""|\w+)(?:\.(?:\[[^\]]+\]|""[^""]+""|\w+))?"
    Private m_conn As NpgsqlConnection
    Private m_tx As NpgsqlTransaction
    Private m_txId As Long
    Private m_loginDatabase As String
    Private m_login As String = ""
    Private m_fmtOnly, m_browse, m_inProc As Boolean
    Private m_identity As Object = DBNull.Value
    Private ReadOnly m_tables As New Dictionary(Of UInteger, List(Of PgColumn))

    Private ReadOnly Property DatabaseName As String
        Get
            Return m_conn.Database
        End Get
    End Property

    ''' <summary>Connects to the PostgreSQL database of that name (master, tempdb and none: the default database).</summary>
    Private Sub OpenDatabase(name As String)
        Dim b As New NpgsqlConnectionStringBuilder(PostgresConnectionString)
        ' master, tempdb, model and msdb all open the default PostgreSQL database. In SQL Server
        ' each is a database of its own.
        If name <> "" AndAlso Not {"master", "tempdb", "model", "msdb"}.Contains(name.ToLower()) Then b.Database = name.ToLower()
        Dim c As New NpgsqlConnection(b.ConnectionString)
        c.Open()
        ' the login of the session, for the functions of the database (SQL Server: SUSER_SNAME())
        Using cmd As New NpgsqlCommand("set datestyle = 'ISO, DMY'; select set_config('tds.login', @login, false)", c)
            cmd.Parameters.AddWithValue("login", m_login)
            cmd.ExecuteNonQuery()
        End Using
        ' Opening another database rolls back any open transaction, through CloseDatabase. SQL
        ' Server keeps a transaction open across USE.
        CloseDatabase()
        m_conn = c
        ' notices (RAISE NOTICE) go to the client as INFO messages
        AddHandler c.Notice, Sub(sender, e) WriteError(0, e.Notice.MessageText, 0, &HAB)
        If m_loginDatabase Is Nothing Then m_loginDatabase = c.Database
        m_tables.Clear()
    End Sub

    Private Sub CloseDatabase()
        If m_tx IsNot Nothing Then m_tx.Rollback() : m_tx = Nothing
        If m_conn IsNot Nothing Then m_conn.Close()
    End Sub

    ''' <summary>A pooled connection is used again: back to the state after login.</summary>
    Private Sub ResetSession()
        If m_tx IsNot Nothing Then m_tx.Rollback() : m_tx = Nothing
        m_fmtOnly = False : m_browse = False
        If m_conn IsNot Nothing AndAlso m_conn.Database <> m_loginDatabase Then OpenDatabase(m_loginDatabase)
    End Sub

    Private Sub BeginTransaction(Optional isolation As Byte = 0)
        ' The TDS isolation byte picks the level, and 0 gives read committed instead of the
        ' session's level. Snapshot (5) becomes RepeatableRead, which PostgreSQL runs as snapshot
        ' isolation. PostgreSQL runs read uncommitted as read committed, so dirty reads do not
        ' happen as they can in SQL Server.
        Dim levels = {IsolationLevel.ReadCommitted, IsolationLevel.ReadUncommitted, IsolationLevel.ReadCommitted, IsolationLevel.RepeatableRead, IsolationLevel.Serializable, IsolationLevel.RepeatableRead}
        ' A BEGIN inside an open transaction keeps the one PostgreSQL transaction and only raises
        ' the id. The first COMMIT then ends all of it. SQL Server counts nesting in @@TRANCOUNT
        ' and commits only at the outermost COMMIT.
        If m_tx Is Nothing Then m_tx = m_conn.BeginTransaction(levels(Math.Min(CInt(isolation), 5)))
        m_txId += 1
        WriteTransactionChange(8, m_txId)
    End Sub

    Private Sub EndTransaction(commit As Boolean)
        If m_tx Is Nothing Then Throw New TdsException(3902, "The " & If(commit, "COMMIT", "ROLLBACK") & " TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        If commit Then m_tx.Commit() Else m_tx.Rollback()
        m_tx = Nothing
        WriteTransactionChange(CByte(If(commit, 9, 10)), m_txId)
    End Sub

    Private Sub SaveTransaction(name As String)
        If m_tx Is Nothing Then Throw New TdsException(628, "Cannot issue SAVE TRANSACTION when there is no active transaction.")
        m_tx.Save(name)
    End Sub

    Private Sub RollbackTo(name As String)
        If m_tx Is Nothing Then Throw New TdsException(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        m_tx.Rollback(name)
    End Sub

    Private ReadOnly Property DoneToken As Byte
        Get
            Return CByte(If(m_inProc, &HFF, &HFD))
        End Get
    End Property

    Private Sub ExecuteBatch(text As String)
        m_inProc = False
        Dim ok = ExecuteText(text, New List(Of TdsParam))
        WriteDone(&HFD, CUShort(If(ok, 0, 2)), 0, 0)
    End Sub

    ''' <summary>An RPC: sp_executesql (statement, declarations, parameters) or a stored procedure with named parameters.</summary>
    Private Function ExecuteRpc(proc As String, pars As List(Of TdsParam)) As Boolean
        m_inProc = True
        If proc.ToLower().EndsWith("sp_executesql") Then
            Return ExecuteText(CStr(pars(0).Value), pars.Skip(1).Where(Function(p) p.Name <> "" AndAlso p.Name.ToLower() <> "@params").ToList())
        End If
        Return ExecuteStatement("exec " & proc & " " & String.Join(",", pars.Select(Function(p) p.Name & "=" & p.Name)), pars)
    End Function

    Private Function ExecuteText(text As String, pars As List(Of TdsParam)) As Boolean
        Dim statements = SplitStatements(text)
        ' control flow (IF, BEGIN ... END, DECLARE, RETURN) makes the batch one script
        If statements.Any(AddressOf IsControl) Then statements = New List(Of String) From {text}
        For Each s In statements
            If Not ExecuteStatement(s, pars) Then Return False
        Next
        Return True
    End Function

    ''' <summary>Runs one statement; an error goes to the client as ERROR token (in a transaction only the statement is undone).</summary>
    Private Function ExecuteStatement(s As String, pars As List(Of TdsParam)) As Boolean
        Dim savepoint = m_tx IsNot Nothing
        Dim mark = m_buffer.Length
        Try
            If savepoint Then m_tx.Save("tds_statement")
            RunStatement(s.Trim(), pars)
            Return True
        Catch ex As Exception
            If savepoint AndAlso m_tx IsNot Nothing AndAlso Not m_tx.IsCompleted Then m_tx.Rollback("tds_statement")
            m_buffer.SetLength(mark) : m_buffer.Position = mark
            Dim pe = TryCast(ex, PostgresException)
            If pe IsNot Nothing Then
                ' Any PostgreSQL state not in this table goes out as 50000, SQL Server's number
                ' for user-raised errors. It is not the number SQL Server would give for the same
                ' failure.
                Dim codes = New Dictionary(Of String, Integer) From {{"42P01", 208}, {"42703", 207}, {"42883", 2812}, {"23505", 2627}, {"23503", 547}, {"23502", 515}, {"42501", 229}, {"3D000", 911}, {"42601", 102}, {"22P02", 245}}
                WriteError(If(codes.ContainsKey(pe.SqlState), codes(pe.SqlState), 50000), pe.MessageText & If(pe.Detail <> "", " " & pe.Detail, ""))
            Else
                WriteError(If(TypeOf ex Is TdsException, DirectCast(ex, TdsException).Number, 50000), ex.Message)
            End If
            Return False
        End Try
    End Function

    Private Sub RunStatement(t As String, pars As List(Of TdsParam))
        Dim pieces = SplitStatements(t)
        If pieces.Count = 0 Then Return
        If pieces.Count > 1 OrElse IsControl(pieces(0)) Then RunScript(pieces, pars) : Return
        t = pieces(0)
        Dim m = Regex.Match(t, "^set\s+(fmtonly|no_browsetable)\s+(on|off)$", Ic)
        If m.Success Then
            If m.Groups(1).Value.ToLower() = "fmtonly" Then m_fmtOnly = m.Groups(2).Value.ToLower() = "on" Else m_browse = m.Groups(2).Value.ToLower() = "on"
            Return
        End If
        m = Regex.Match(t, "^set\s+@(\w+)\s*=\s*(.+)$", Ic)
        If m.Success Then
            Dim p = DeclaredParam(pars, m.Groups(1).Value)
            If m_fmtOnly Then Return
            ' @@IDENTITY gives the same value as SCOPE_IDENTITY() here. In SQL Server, @@IDENTITY
            ' also sees identity values inserted by triggers.
            If Regex.IsMatch(m.Groups(2).Value.Trim(), "^(scope_identity\s*\(\s*\)|@@identity)$", Ic) Then
                p.Value = m_identity
            Else
                Dim r = Query("select " & Translate(m.Groups(2).Value), pars, 0, False)
                p.Value = r.Item2(0)(0)
            End If
            Return
        End If
        ' Every other SET, such as NOCOUNT or TRANSACTION ISOLATION LEVEL, is accepted and has no
        ' effect here. For example, DONE tokens keep carrying row counts after SET NOCOUNT ON,
        ' unlike SQL Server.
        If Regex.IsMatch(t, "^set\s", Ic) Then Return
        m = Regex.Match(t, "^use\s+(.+)$", Ic)
        If m.Success Then
            Dim db = Unbracket(m.Groups(1).Value.Trim())
            Try
                ' USE master or USE tempdb stays on the current database and reports its name. SQL
                ' Server would switch to that database.
                If db.ToLower() <> DatabaseName AndAlso Not {"master", "tempdb"}.Contains(db.ToLower()) Then OpenDatabase(db)
            Catch ex As PostgresException
                Throw New TdsException(911, "Database '" & db & "' does not exist. Make sure that the name is entered correctly.")
            End Try
            WriteEnvChange(1, DatabaseName, DatabaseName)
            Return
        End If
        If Regex.IsMatch(t, "^begin\s+tran(saction)?\b", Ic) Then BeginTransaction() : Return
        m = Regex.Match(t, "^(commit|rollback)(\s+tran(saction)?)?\b", Ic)
        If m.Success Then EndTransaction(m.Groups(1).Value.ToLower() = "commit") : Return
        m = Regex.Match(t, "^backup\s+database\s+(\S+)\s+to\s+disk\s*=\s*(?:N?'((?:[^']|'')*)'|@(\w+))", Ic)
        If m.Success AndAlso m.Groups(3).Success Then
            Dim p = DeclaredParam(pars, m.Groups(3).Value)
            Backup(Unbracket(m.Groups(1).Value), CStr(p.Value), Regex.IsMatch(t, "\bstats\b", Ic)) : Return
        End If
        If m.Success Then Backup(Unbracket(m.Groups(1).Value), m.Groups(2).Value.Replace("''", "'"), Regex.IsMatch(t, "\bstats\b", Ic)) : Return
        ' EXEC('statements'): the string runs as a batch of its own
        m = Regex.Match(t, "^exec(?:ute)?\s*\(\s*N?'((?:[^']|'')*)'\s*\)$", Ic)
        If m.Success Then RunStatement(m.Groups(1).Value.Replace("''", "'"), pars) : Return
        m = Regex.Match(t, "^(create|alter)\s+trigger\s+(" & ObjectName & ")\s+on\s+(" & ObjectName & ")\s+(?:after|for)\s+(\w+(?:\s*,\s*\w+)*)(?:\s+not\s+for\s+replication)?\s+as\s+(.+)$", Ic)
        If m.Success Then
            Query(If(m.Groups(1).Value.ToLower() = "alter", DropTriggerSql(m.Groups(2).Value), "") & CreateTriggerSql(m.Groups(2).Value, m.Groups(3).Value, m.Groups(4).Value, m.Groups(5).Value), New List(Of TdsParam), 0, True)
            Return
        End If
        m = Regex.Match(t, "^drop\s+trigger\s+(" & ObjectName & ")$", Ic)
        If m.Success Then Query(DropTriggerSql(m.Groups(1).Value), New List(Of TdsParam), 0, True) : Return
        m = Regex.Match(t, "^exec(ute)?\s+(.+)$", Ic)
        If m.Success Then Exec(m.Groups(2).Value, pars) : Return
        If Not Regex.IsMatch(t, "^(select|insert|update|delete|with|create|alter|drop|truncate|grant|values|fetch|declare|if|merge)\b", Ic) AndAlso
           Regex.IsMatch(t, "^[\w\.\[\]""]+(\s|$)") Then Exec(t, pars) : Return
        Dim sql = Translate(t)
        ' ALTER TABLE t ADD c type NULL, c type NULL: PostgreSQL takes an ADD for each column, and its own type names
        m = Regex.Match(sql, "^(alter\s+table\s+(?:""[^""]+""|\w+)(?:\.(?:""[^""]+""|\w+))?\s+)add\s+(.+)$", Ic)
        If m.Success Then sql = m.Groups(1).Value & String.Join(", ", SplitTopLevel(m.Groups(2).Value, ","c).Select(Function(c) "add " & PgTypes(c.Trim())))
        ' INSERT into a table with an identity column: keep the new value for SCOPE_IDENTITY()
        m = Regex.Match(sql, "^insert\s+into\s+((?:""[^""]+""|[\w]+)(?:\.(?:""[^""]+""|[\w]+))?)", Ic)
        If m.Success AndAlso Not m_fmtOnly Then
            Dim ident = TableColumns(Query("select coalesce(to_regclass(@t)::oid, 0)", New List(Of TdsParam) From {New TdsParam With {.Name = "@t", .Value = m.Groups(1).Value, .Type = New TdsType(&HE7, &HFFFF)}}, 0, False).Item2(0)(0)).FirstOrDefault(Function(c) c.IsIdentity)
            If ident IsNot Nothing Then
                Dim r = Query(sql & " returning " & QuoteName(ident.Name), pars, 0, False)
                If r.Item2.Count > 0 Then m_identity = r.Item2.Last()(0)
                WriteDone(DoneToken, &H11, &HC3, r.Item2.Count)
                Return
            End If
            ' An INSERT into a table without an identity column clears the value. In SQL Server,
            ' SCOPE_IDENTITY() keeps the last identity inserted in the scope.
            m_identity = DBNull.Value
        End If
        Query(sql, pars, 0, True)
    End Sub

    ''' <summary>
    ''' A batch with control flow (as the licence check and the change tracking scripts send it): DECLARE @v type,
    ''' SELECT @v = ..., IF cond followed by a statement or by BEGIN ... END [ELSE ...], RETURN; the other statements run
    ''' with the variables as parameters.
    ''' </summary>
    Private Sub RunScript(pieces As List(Of String), pars As List(Of TdsParam))
        Dim vars As New List(Of TdsParam)(pars)
        Dim returned = False
        Dim i = 0
        While i < pieces.Count
            i = RunUnit(pieces, i, vars, True, returned)
        End While
    End Sub

    ''' <summary>Runs (when run is set) the statement at pieces(i), a BEGIN ... END block or IF ... [ELSE ...]; returns the index after it.</summary>
    Private Function RunUnit(pieces As List(Of String), i As Integer, vars As List(Of TdsParam), run As Boolean, ByRef returned As Boolean) As Integer
        Dim t = pieces(i)
        run = run AndAlso Not returned
        Dim m = Regex.Match(t, "^if\s+(.+)$", Ic)
        If m.Success Then
            Dim held = run AndAlso CInt(Query("select case when " & Translate(m.Groups(1).Value) & " then 1 else 0 end", vars, 0, False).Item2(0)(0)) = 1
            i = If(i + 1 < pieces.Count, RunUnit(pieces, i + 1, vars, held, returned), i + 1)
            If i < pieces.Count AndAlso Regex.IsMatch(pieces(i), "^else$", Ic) Then i = RunUnit(pieces, i + 1, vars, run AndAlso Not held, returned)
            Return i
        End If
        If Regex.IsMatch(t, "^begin$", Ic) Then
            i += 1
            While i < pieces.Count AndAlso Not Regex.IsMatch(pieces(i), "^end$", Ic)
                i = RunUnit(pieces, i, vars, run, returned)
            End While
            Return i + 1
        End If
        If Not run Then Return i + 1
        m = Regex.Match(t, "^declare\s+@(\w+)\s+(\w+)", Ic)
        Dim a = Regex.Match(t, "^select\s+@(\w+)\s*=\s*(.+)$", Ic)
        If Regex.IsMatch(t, "^return$", Ic) Then
            returned = True
        ElseIf m.Success Then
            ' The pattern reads only the name and the first type word. An initializer such as
            ' DECLARE @n int = 5 is ignored and the variable starts as NULL. Every type but int
            ' becomes a text parameter. SQL Server keeps the declared type and applies the
            ' initializer.
            vars.Add(New TdsParam With {.Name = "@" & m.Groups(1).Value, .Value = DBNull.Value,
                     .Type = If(m.Groups(2).Value.ToLower() = "int", New TdsType(&H26, 4), New TdsType(&HE7, &HFFFF))})
        ElseIf a.Success Then
            Dim r = Query("select " & Translate(a.Groups(2).Value), vars, 0, False).Item2
            DeclaredParam(vars, a.Groups(1).Value).Value = If(r.Count > 0, r(0)(0), DBNull.Value)
        Else
            RunStatement(t, vars)
        End If
        Return i + 1
    End Function

    ''' <summary>
    ''' CREATE TRIGGER [s].[n] ON [s].[t] AFTER events AS body: the body becomes the trigger function s.n, run once a
    ''' statement over its transition tables inserted and deleted. PostgreSQL takes these only on a trigger of one event:
    ''' the first event's trigger has the name, each other one the name and its event (n$update); in an event that has
    ''' only one of the two, the other is empty. NOT FOR REPLICATION is left out (nothing replicates here).
    ''' </summary>
    Private Shared Function CreateTriggerSql(name As String, table As String, events As String, body As String) As String
        Dim tbl = Translate(table), ts = Unbracket(table).ToLower().Split("."c)
        Dim n = Unbracket(name).ToLower().Split("."c).Last()
        Dim fn = QuoteName(If(ts.Length > 1, ts(0), "public")) & "." & QuoteName(n)
        ' SET statements in the trigger body, such as SET NOCOUNT ON, are left out of the function
        ' rather than run.
        Dim statements = SplitStatements(Regex.Replace(body.Trim(), "^begin\b(.*)\bend$", "$1", Ic)).Where(Function(x) Not Regex.IsMatch(x, "^set\s", Ic))
        Dim evs = events.ToLower().Split(","c).Select(Function(e) e.Trim()).ToList()
        Dim sql As New StringBuilder("create function " & fn & "() returns trigger language plpgsql as $tds$ begin" & vbLf)
        For Each e In evs
            Dim empty = If(e = "insert", "deleted", If(e = "delete", "inserted", ""))
            sql.Append("if tg_op = '" & e.ToUpper() & "' then" & vbLf)
            For Each x In statements
                sql.Append(If(empty = "", "", "with " & empty & " as (select * from " & tbl & " where false) ") & Translate(x) & ";" & vbLf)
            Next
            sql.Append("end if;" & vbLf)
        Next
        sql.Append("return null; end $tds$;" & vbLf)
        For k = 0 To evs.Count - 1
            sql.Append("create trigger " & QuoteName(n & If(k = 0, "", "$" & evs(k))) & " after " & evs(k) & " on " & tbl & " referencing " &
                       If(evs(k) = "insert", "", "old table as deleted ") & If(evs(k) = "delete", "", "new table as inserted ") & "for each statement execute function " & fn & "();" & vbLf)
        Next
        Return sql.ToString()
    End Function

    ''' <summary>DROP TRIGGER [s].[n]: the triggers of that name in the schema (n and n$event, see CreateTriggerSql) and their function.</summary>
    Private Function DropTriggerSql(name As String) As String
        Dim n = Unbracket(name).ToLower().Split("."c)
        Dim s = If(n.Length > 1, n(0), "public")
        Dim drops = Query("select format('drop trigger %I on %s;', t.tgname, t.tgrelid::regclass) from pg_trigger t join pg_class c on c.oid = t.tgrelid " &
            "join pg_namespace s on s.oid = c.relnamespace where not t.tgisinternal and lower(s.nspname) = @s and lower(split_part(t.tgname, '$', 1)) = @n",
            New List(Of TdsParam) From {New TdsParam With {.Name = "@s", .Value = s, .Type = New TdsType(&HE7, &HFFFF)}, New TdsParam With {.Name = "@n", .Value = n.Last(), .Type = New TdsType(&HE7, &HFFFF)}}, 0, False).Item2
        If drops.Count = 0 Then Throw New TdsException(3701, "Cannot drop the trigger '" & Unbracket(name) & "', because it does not exist or you do not have permission.")
        Return String.Concat(drops.Select(Function(r) CStr(r(0)) & vbLf)) & "drop function if exists " & QuoteName(s) & "." & QuoteName(n.Last()) & "();" & vbLf
    End Function

    ''' <summary>SQL Server's type names in a column definition: datetime (datetime2, smalldatetime), nvarchar, nchar, ntext, (max).</summary>
    Private Shared Function PgTypes(s As String) As String
        s = Regex.Replace(s, "\b(datetime2|smalldatetime|datetime)\b(\s*\(\s*\d+\s*\))?", "timestamp", RegexOptions.IgnoreCase)
        s = Regex.Replace(s, "\bn(varchar|char|text)\b", "$1", RegexOptions.IgnoreCase)
        Return Regex.Replace(s, "\(\s*max\s*\)", "", RegexOptions.IgnoreCase)
    End Function

    ''' <summary>The parameter @name of the batch; an undeclared name is SQL Server's error 137.</summary>
    Private Shared Function DeclaredParam(pars As List(Of TdsParam), name As String) As TdsParam
        Dim p = pars.FirstOrDefault(Function(x) x.Name.TrimStart("@"c).ToLower() = name.ToLower())
        If p Is Nothing Then Throw New TdsException(137, "Must declare the scalar variable ""@" & name & """.")
        Return p
    End Function

    ''' <summary>exec [schema].proc arg, @name = arg ... : calls the PostgreSQL function of that name.</summary>
    Private Sub Exec(text As String, pars As List(Of TdsParam))
        Dim m = Regex.Match(text.Trim(), "^((?:\[[^\]]+\]|""[^""]+""|[\w#]+)(?:\.(?:\[[^\]]+\]|""[^""]+""|[\w#]+)?)*)\s*(.*)$", RegexOptions.Singleline)
        Dim name = Unbracket(m.Groups(1).Value)
        Dim parts = name.ToLower().Split("."c)
        Dim fn = parts.Last(), schema = If(parts.Length > 1, parts(parts.Length - 2), "")
        ' A dbo name matches a function of that name in any schema, and the one with the most
        ' parameters wins. SQL Server looks only in dbo.
        If schema = "dbo" Then schema = ""
        If fn = "sp_spaceused" Then
            ' Unallocated space and unused are fixed at zero, and the table sizes are summed over
            ' all tables. SQL Server reports measured values.
            Query("select current_database()::text as database_name, round(pg_database_size(current_database()) / 1048576.0, 2)::text || ' MB' as database_size, '0.00 MB'::text as ""unallocated space""", pars, 0, True)
            Query("select (sum(pg_total_relation_size(c.oid)) / 1024)::bigint::text || ' KB' as reserved, (sum(pg_relation_size(c.oid)) / 1024)::bigint::text || ' KB' as data, (sum(pg_indexes_size(c.oid)) / 1024)::bigint::text || ' KB' as index_size, '0 KB'::text as unused from pg_class c where c.relkind = 'r'", pars, 0, True)
            If Not m_inProc Then WriteDone(&HFE, 1, &HE0, 0)
            Return
        End If
        Dim proc = Query("select n.nspname::text, p.proname::text, format_type(p.prorettype, null), t.typrelid::int8, " &
            "array(select format_type(x, null) from unnest(coalesce(p.proallargtypes, p.proargtypes::oid[])) with ordinality u(x, i) order by i), " &
            "coalesce(p.proargmodes::text[], '{}'), coalesce(p.proargnames, '{}') from pg_proc p join pg_namespace n on n.oid = p.pronamespace " &
            "join pg_type t on t.oid = p.prorettype where p.proname = @f and (@s = '' or n.nspname = @s) order by p.pronargs desc limit 1",
            New List(Of TdsParam) From {New TdsParam With {.Name = "@f", .Value = fn, .Type = New TdsType(&HE7, &HFFFF)}, New TdsParam With {.Name = "@s", .Value = schema, .Type = New TdsType(&HE7, &HFFFF)}}, 0, False).Item2
        If proc.Count = 0 Then Throw New TdsException(2812, "Could not find stored procedure '" & name & "'.")
        Dim p = proc(0)
        Dim types = DirectCast(p(4), String()), modes = DirectCast(p(5), String()), names = DirectCast(p(6), String())
        Dim inputs As New List(Of String()) ' name, type
        For k = 0 To types.Length - 1
            If modes.Length <= k OrElse "ibv".Contains(modes(k)) Then inputs.Add({If(names.Length > k, names(k), ""), types(k)})
        Next
        Dim args As New List(Of String)
        For Each a In SplitTopLevel(m.Groups(2).Value, ","c)
            a = Regex.Replace(a.Trim(), "\s+(output|out)$", "", Ic)
            If a = "" Then Continue For
            Dim nm = Regex.Match(a, "^@(\w+)\s*=\s*(.+)$", Ic)
            If nm.Success Then
                Dim input = inputs.FirstOrDefault(Function(x) x(0).ToLower() = nm.Groups(1).Value.ToLower())
                If input Is Nothing Then Throw New TdsException(8145, "@" & nm.Groups(1).Value & " is not a parameter for procedure " & fn & ".")
                args.Add(QuoteName(input(0)) & " => cast(" & Translate(nm.Groups(2).Value) & " as " & input(1) & ")")
            Else
                If args.Count >= inputs.Count Then Throw New TdsException(8144, "Procedure or function " & fn & " has too many arguments specified.")
                args.Add("cast(" & Translate(a) & " as " & inputs(args.Count)(1) & ")")
            End If
        Next
        Dim fcall = QuoteName(CStr(p(0))) & "." & QuoteName(CStr(p(1))) & "(" & String.Join(", ", args) & ")"
        Dim rettype = CStr(p(2))
        If rettype = "void" Then
            If Not m_fmtOnly Then Query("select " & fcall, pars, 0, False)
        ElseIf rettype = "refcursor" Then
            ' the cursors live in a transaction; with FMTONLY the function runs for the column metadata only and is undone
            Dim own = m_tx Is Nothing
            If own Then m_tx = m_conn.BeginTransaction() Else If m_fmtOnly Then m_tx.Save("tds_fmtonly")
            Try
                For Each c In Query("select * from " & fcall, pars, 0, False).Item2
                    Query(If(m_fmtOnly, "fetch 0 from ", "fetch all from ") & QuoteName(CStr(c(0))), pars, 0, True)
                Next
                If own AndAlso Not m_fmtOnly Then m_tx.Commit() Else If own Then m_tx.Rollback() Else If m_fmtOnly Then m_tx.Rollback("tds_fmtonly")
            Finally
                If own AndAlso Not m_tx.IsCompleted Then m_tx.Rollback()
                If own Then m_tx = Nothing
            End Try
        Else
            Dim r = Query("select * from " & fcall, pars, CUInt(CLng(p(3))), True)
            ' output parameters take the values of the result columns of the same name
            For Each op In pars.Where(Function(x) x.IsOutput)
                Dim i = r.Item1.FindIndex(Function(c) c.Name.ToLower() = op.Name.TrimStart("@"c).ToLower())
                If i >= 0 AndAlso r.Item2.Count > 0 Then op.Value = r.Item2(0)(i)
            Next
        End If
        If Not m_inProc Then WriteDone(&HFE, 1, &HE0, 0)
    End Sub

    ''' <summary>Runs a PostgreSQL statement; sends its rows (or its row count) when send is set. rowType: the table whose rows a function returns.</summary>
    Private Function Query(sql As String, pars As List(Of TdsParam), rowType As UInteger, send As Boolean) As Tuple(Of List(Of TdsColumn), List(Of Object()))
        Dim cols As New List(Of TdsColumn), rows As New List(Of Object())
        If m_fmtOnly AndAlso send AndAlso Not Regex.IsMatch(sql, "^\s*(select|with|values|fetch)\b", Ic) Then Return Tuple.Create(cols, rows)
        Dim tableOids As New List(Of UInteger), attNums As New List(Of Integer)
        Dim affected As Integer = -1
        Using cmd As New NpgsqlCommand(sql, m_conn, m_tx)
            For Each p In pars
                Dim n = p.Name.TrimStart("@"c)
                If n <> "" AndAlso Regex.IsMatch(sql, "@" & n & "\b", RegexOptions.IgnoreCase) Then cmd.Parameters.Add(ToNpgsql(n, p))
            Next
            If sql.Contains("@__identity") Then cmd.Parameters.Add(New NpgsqlParameter("__identity", NpgsqlDbType.Numeric) With {.Value = m_identity})
            Using rdr = cmd.ExecuteReader(If(m_fmtOnly AndAlso send, CommandBehavior.SchemaOnly, CommandBehavior.Default))
                If rdr.FieldCount = 0 Then
                    affected = rdr.RecordsAffected
                Else
                    For Each c In rdr.GetColumnSchema()
                        cols.Add(New TdsColumn With {.Name = If(c.ColumnName, ""), .BaseName = If(c.ColumnName, ""),
                                 .Type = TypeFor(c.DataType, c.DataTypeName, If(c.ColumnSize, -1), If(c.NumericPrecision, 0), If(c.NumericScale, 0))})
                        tableOids.Add(c.TableOID) : attNums.Add(If(c.ColumnAttributeNumber, 0))
                    Next
                    While rdr.Read()
                        Dim values(rdr.FieldCount - 1) As Object
                        For i = 0 To values.Length - 1
                            Try
                                values(i) = rdr.GetValue(i)
                            Catch ex As InvalidCastException
                                values(i) = rdr.GetProviderSpecificValue(i).ToString()
                            End Try
                        Next
                        rows.Add(values)
                    End While
                End If
            End Using
        End Using
        If Not send Then Return Tuple.Create(cols, rows)
        If cols.Count = 0 Then
            WriteDone(DoneToken, CUShort(If(affected >= 0, &H11, 1)), &HC3, Math.Max(affected, 0))
            Return Tuple.Create(cols, rows)
        End If
        Dim tables As List(Of String()) = Nothing
        If m_browse Then
            ' browse mode (key information): base table, base column, key and identity of each column
            tables = New List(Of String())
            For i = 0 To cols.Count - 1
                Dim c = cols(i)
                Dim pc As PgColumn = Nothing
                If tableOids(i) <> 0 Then
                    pc = TableColumns(tableOids(i)).FirstOrDefault(Function(x) x.Num = attNums(i))
                ElseIf rowType <> 0 Then
                    pc = TableColumns(rowType).FirstOrDefault(Function(x) x.Name = c.Name)
                End If
                If pc Is Nothing Then c.Flags = 1 : Continue For
                Dim k = tables.FindIndex(Function(x) x(0) = pc.Table(0) AndAlso x(1) = pc.Table(1))
                If k < 0 Then tables.Add(pc.Table) : k = tables.Count - 1
                c.TableNumber = CByte(k + 1) : c.BaseName = pc.Name : c.IsKey = pc.IsKey
                ' a generated column is computed and read-only (the command builder leaves it out)
                c.Flags = CUShort(If(pc.NotNull, 0, 1) Or If(pc.IsIdentity, &H10, If(pc.IsComputed, &H20, &H8)))
                If pc.NotNull Then c.Type = c.Type.NotNullType()
            Next
        End If
        WriteResult(cols, rows, tables, DoneToken)
        Return Tuple.Create(cols, rows)
    End Function

    ''' <summary>The columns of a table from the catalog of PostgreSQL (kept per connection).</summary>
    Private Function TableColumns(oid As Object) As List(Of PgColumn)
        Dim key = CUInt(Convert.ToInt64(oid))
        If Not m_tables.ContainsKey(key) Then
            Dim l As New List(Of PgColumn)
            Using cmd As New NpgsqlCommand("select a.attnum::int, a.attname::text, a.attnotnull, " &
                "coalesce((select a.attnum = any(i.indkey::int2[]) from pg_index i where i.indrelid = c.oid and i.indisprimary), false), " &
                "a.attidentity <> '' or coalesce(pg_get_expr(d.adbin, d.adrelid) like 'nextval(%', false), n.nspname::text, c.relname::text, a.attgenerated <> '' " &
                "from pg_attribute a join pg_class c on c.oid = a.attrelid join pg_namespace n on n.oid = c.relnamespace " &
                "left join pg_attrdef d on d.adrelid = a.attrelid and d.adnum = a.attnum where a.attrelid = @oid and a.attnum > 0 and not a.attisdropped", m_conn, m_tx)
                cmd.Parameters.Add(New NpgsqlParameter("oid", NpgsqlDbType.Oid) With {.Value = key})
                Using rdr = cmd.ExecuteReader()
                    While rdr.Read()
                        l.Add(New PgColumn With {.Num = rdr.GetInt32(0), .Name = rdr.GetString(1), .NotNull = rdr.GetBoolean(2), .IsKey = rdr.GetBoolean(3),
                              .IsIdentity = rdr.GetBoolean(4), .Table = {rdr.GetString(5), rdr.GetString(6)}, .IsComputed = rdr.GetBoolean(7)})
                    End While
                End Using
            End Using
            m_tables(key) = l
        End If
        Return m_tables(key)
    End Function

    ''' <summary>The TDS type in which a PostgreSQL column goes to the client.</summary>
    Private Shared Function TypeFor(clr As Type, pgType As String, size As Integer, prec As Integer, scale As Integer) As TdsType
        If clr Is GetType(Guid) Then Return New TdsType(&H24, 16)
        If clr Is GetType(Byte()) Then Return New TdsType(&HA5, &HFFFF)
        If clr Is GetType(TimeSpan) Then Return New TdsType(&H29, 0, 0, 7)
        Select Case Type.GetTypeCode(clr)
            Case TypeCode.Int16 : Return New TdsType(&H26, 2)
            Case TypeCode.Int32 : Return New TdsType(&H26, 4)
            Case TypeCode.Int64, TypeCode.UInt32 : Return New TdsType(&H26, 8)
            Case TypeCode.Boolean : Return New TdsType(&H68, 1)
            Case TypeCode.Double : Return New TdsType(&H6D, 8)
            Case TypeCode.Single : Return New TdsType(&H6D, 4)
            Case TypeCode.Decimal : Return If(prec > 0, New TdsType(&H6A, 17, CByte(Math.Min(prec, 38)), CByte(scale)), New TdsType(&H6A, 17, 38, 10))
            Case TypeCode.DateTime : Return If(pgType = "date", New TdsType(&H28), New TdsType(&H2A, 0, 0, 7))
            Case TypeCode.String : If size > 0 AndAlso size <= 4000 AndAlso pgType <> "text" Then Return New TdsType(&HE7, size * 2)
        End Select
        Return New TdsType(&HE7, &HFFFF)
    End Function

    Private Shared Function ToNpgsql(name As String, p As TdsParam) As NpgsqlParameter
        Dim t As NpgsqlDbType
        Select Case p.Type.Code
            Case &H26, &H30, &H34, &H38, &H7F : t = If(p.Type.MaxLen <= 2, NpgsqlDbType.Smallint, If(p.Type.MaxLen = 4, NpgsqlDbType.Integer, NpgsqlDbType.Bigint))
            Case &H68, &H32 : t = NpgsqlDbType.Boolean
            Case &H6D, &H3B, &H3E : t = NpgsqlDbType.Double
            Case &H6A, &H6C, &H6E : t = NpgsqlDbType.Numeric
            Case &H6F, &H3D, &H2A : t = NpgsqlDbType.Timestamp
            Case &H28 : t = NpgsqlDbType.Date
            Case &H29 : t = NpgsqlDbType.Interval
            Case &H2B : t = NpgsqlDbType.TimestampTz
            Case &H24 : t = NpgsqlDbType.Uuid
            Case &HA5, &HAD : t = NpgsqlDbType.Bytea
            Case Else : t = NpgsqlDbType.Text
        End Select
        Dim v = p.Value
        If TypeOf v Is Single Then v = CDbl(v)
        Return New NpgsqlParameter(name, t) With {.Value = If(v, DBNull.Value)}
    End Function

    ''' <summary>backup database [db] to disk = 'file': a custom-format pg_dump of the database into that file; reports as
    ''' SQL Server does, with WITH STATS the percent done (here only at the end) and then the size written.</summary>
    Private Sub Backup(db As String, file As String, stats As Boolean)
        Dim b As New NpgsqlConnectionStringBuilder(PostgresConnectionString)
        Dim dump = IO.Directory.GetDirectories("/usr/lib/postgresql").OrderByDescending(Function(d) d).Select(Function(d) d & "/bin/pg_dump").FirstOrDefault(AddressOf IO.File.Exists)
        Dim psi As New ProcessStartInfo(If(dump, "pg_dump"), String.Format("-h {0} -p {1} -U {2} -Fc -f ""{3}"" ""{4}""", b.Host, b.Port, b.Username, file.Replace("\"c, "/"c), If({"master", "tempdb"}.Contains(db.ToLower()), DatabaseName, db.ToLower()))) With {.UseShellExecute = False, .RedirectStandardError = True}
        If b.Password <> "" Then psi.EnvironmentVariables("PGPASSWORD") = b.Password
        Using p = Process.Start(psi)
            Dim err = p.StandardError.ReadToEnd()
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New TdsException(3201, "Cannot open backup device '" & file & "'. " & err.Trim())
        End Using
        If stats Then WriteError(3211, "100 percent processed.", 0, &HAB)
        ' SQL Server's message gives the pages processed and the seconds taken. Here it gives the
        ' size of the dump file in bytes.
        WriteError(3014, "BACKUP DATABASE successfully processed " & New IO.FileInfo(file.Replace("\"c, "/"c)).Length & " bytes.", 0, &HAB)
        WriteDone(DoneToken, 1, &HE0, 0)
    End Sub

    ' ---- T-SQL text ----

    Private Shared Function QuoteName(n As String) As String
        Return """" & n.Replace("""", """""") & """"
    End Function

    Private Shared Function Unbracket(n As String) As String
        Return n.Replace("[", "").Replace("]", "").Replace("""", "")
    End Function

    ''' <summary>End of the literal, [name] or "name" that starts at i (index of its closing character).</summary>
    Private Shared Function QuotedEnd(s As String, i As Integer) As Integer
        Dim close = If(s(i) = "["c, "]"c, s(i))
        Dim j = i + 1
        While j < s.Length
            If s(j) = close Then
                If j + 1 < s.Length AndAlso s(j + 1) = close Then j += 2 : Continue While
                Return j
            End If
            j += 1
        End While
        Return s.Length - 1
    End Function

    ''' <summary>Splits at the separator where it stands outside literals, names and parentheses.</summary>
    Private Shared Function SplitTopLevel(s As String, sep As Char) As List(Of String)
        Dim l As New List(Of String)
        Dim depth = 0, start = 0, i = 0
        While i < s.Length
            Dim c = s(i)
            If c = "'"c OrElse c = "["c OrElse c = """"c Then
                i = QuotedEnd(s, i)
            ElseIf c = "("c Then
                depth += 1
            ElseIf c = ")"c Then
                depth -= 1
            ElseIf c = sep AndAlso depth = 0 Then
                l.Add(s.Substring(start, i - start)) : start = i + 1
            End If
            i += 1
        End While
        l.Add(s.Substring(Math.Min(start, s.Length)))
        Return l
    End Function

    ''' <summary>
    ''' The statements of a batch, as SQL Server's parser finds them: at ";" and where a statement starts without one
    ''' (insert ... insert ..., one a line). IF with its condition, BEGIN, END and ELSE are pieces of their own; CREATE or
    ''' ALTER of a view, trigger, procedure or function runs to the end of the batch. Comments are left out.
    ''' SqlClient appends " SET FMTONLY OFF;" without a separator.
    ''' </summary>
    Private Shared ReadOnly WordAt As New Regex("\G[A-Za-z_]\w*"), NextWordAt As New Regex("\G\s*(\w*)")
    Private Shared Function SplitStatements(text As String) As List(Of String)
        Dim s = Regex.Replace(text, "\s+(SET\s+(FMTONLY|NO_BROWSETABLE)\s+(ON|OFF))", ";$1", RegexOptions.IgnoreCase)
        Dim starts = {"select", "insert", "update", "delete", "create", "alter", "drop", "truncate", "exec", "execute", "declare", "set", "use", "grant", "if", "begin", "end", "else", "return", "print", "backup", "commit", "rollback", "merge"}
        Dim objects = {"table", "view", "trigger", "proc", "procedure", "function", "schema", "index", "unique", "clustered", "nonclustered", "database", "login", "user", "role", "type", "sequence", "synonym"}
        Dim l As New List(Of String), cur As New StringBuilder()
        Dim depth = 0, caseDepth = 0, i = 0
        Dim kind = "", prev = "", toEnd = False, query = False
        Dim add = Sub()
                      If cur.ToString().Trim() <> "" Then l.Add(cur.ToString().Trim())
                      cur.Clear() : kind = "" : prev = "" : toEnd = False : query = False : caseDepth = 0
                  End Sub
        While i < s.Length
            Dim c = s(i)
            Dim w = If(depth = 0 AndAlso (i = 0 OrElse Not (Char.IsLetterOrDigit(s(i - 1)) OrElse "_@#$.".Contains(s(i - 1)))), WordAt.Match(s, i).Value, "")
            If c = "'"c OrElse c = "["c OrElse c = """"c Then
                Dim j = QuotedEnd(s, i)
                cur.Append(s, i, j - i + 1) : i = j + 1
            ElseIf String.CompareOrdinal(s, i, "--", 0, 2) = 0 OrElse String.CompareOrdinal(s, i, "/*", 0, 2) = 0 Then
                Dim j = If(c = "-"c, s.IndexOf(vbLf, i), s.IndexOf("*/", i + 2) + 1)
                cur.Append(" "c) : i = If(j <= 0, s.Length, j + 1)
            ElseIf c = ";"c AndAlso depth = 0 Then
                add() : i += 1
            ElseIf w <> "" Then
                Dim word = w.ToLower()
                Dim nextWord = NextWordAt.Match(s, i + w.Length).Groups(1).Value.ToLower()
                Dim split As Boolean
                If kind = "" OrElse toEnd Then
                    split = False
                ElseIf {"begin", "end", "else"}.Contains(kind) Then
                    split = Not (kind = "begin" AndAlso {"tran", "transaction"}.Contains(word))
                ElseIf Not starts.Contains(word) Then
                    split = False
                ElseIf {"grant", "revoke"}.Contains(kind) AndAlso {"select", "insert", "update", "delete", "exec", "execute", "create", "alter", "drop"}.Contains(word) Then
                    split = False
                Else
                    Select Case word
                        Case "end", "else" : split = caseDepth = 0
                        Case "select" : split = Not ({"union", "all", "except", "intersect"}.Contains(prev) OrElse kind = "with" OrElse (kind = "insert" AndAlso Not query))
                        Case "set" : split = Not {"update", "alter"}.Contains(kind)
                        Case "insert", "update", "delete" : split = Not ({"merge", "with"}.Contains(kind) OrElse ({"alter", "create", "declare"}.Contains(kind) AndAlso {"on", "for", "of"}.Contains(prev)))
                        Case "create", "alter", "drop" : split = objects.Contains(nextWord)
                        Case "if" : split = Not objects.Contains(prev)
                        Case "exec", "execute" : split = Not (kind = "insert" AndAlso Not query)
                        Case Else : split = True
                    End Select
                End If
                If split Then add()
                If kind = "" Then
                    kind = word
                    toEnd = {"create", "alter"}.Contains(word) AndAlso {"view", "trigger", "proc", "procedure", "function", "or"}.Contains(nextWord)
                End If
                If word = "case" Then caseDepth += 1 Else If word = "end" AndAlso caseDepth > 0 Then caseDepth -= 1
                If kind = "insert" AndAlso {"select", "values", "exec", "execute"}.Contains(word) Then query = True
                prev = word
                cur.Append(w) : i += w.Length
            Else
                If c = "("c Then depth += 1 Else If c = ")"c Then depth -= 1
                cur.Append(c) : i += 1
            End If
        End While
        add()
        Return l
    End Function

    ''' <summary>A piece of control flow: IF, BEGIN (not BEGIN TRAN), END, ELSE, DECLARE @v, RETURN.</summary>
    Private Shared Function IsControl(piece As String) As Boolean
        Return Regex.IsMatch(piece, "^(if\s|begin$|end$|else$|declare\s+@|return$)", Ic)
    End Function

    ''' <summary>T-SQL to PostgreSQL: [names], TOP n, SCOPE_IDENTITY(), GETDATE(), ISNULL(), DATEADD(unit, ...), master.sys.databases.</summary>
    Private Shared Function Translate(s As String) As String
        s = s.Trim()
        Dim top = Regex.Match(s, "^select\s+(distinct\s+)?top\s*\(?\s*(\d+)\s*\)?\s", Ic)
        If top.Success Then s = "select " & top.Groups(1).Value & s.Substring(top.Length) & " limit " & top.Groups(2).Value
        s = Regex.Replace(s, "^alter\s+view\b", "create or replace view", Ic)
        Dim sb As New StringBuilder(), plain As New StringBuilder()
        Dim i = 0
        While i <= s.Length
            If i = s.Length OrElse s(i) = "'"c OrElse s(i) = "["c OrElse s(i) = """"c Then
                Dim p = plain.ToString()
                p = Regex.Replace(p, "\bmaster\.sys\.databases\b", "(select datname::text as name from pg_database where not datistemplate) as databases", RegexOptions.IgnoreCase)
                p = Regex.Replace(p, "\bscope_identity\s*\(\s*\)|@@identity\b", "cast(@__identity as numeric(38, 0))", RegexOptions.IgnoreCase)
                ' localtimestamp is the start time of the PostgreSQL transaction. Within one
                ' transaction, each GETDATE() therefore returns the same value, while SQL Server
                ' returns the current time.
                p = Regex.Replace(p, "\bgetdate\s*\(\s*\)", "localtimestamp", RegexOptions.IgnoreCase)
                p = Regex.Replace(p, "\bisnull\s*\(", "coalesce(", RegexOptions.IgnoreCase)
                p = Regex.Replace(p, "\bdateadd\s*\(\s*(\w+)\s*,", "dateadd('$1',", RegexOptions.IgnoreCase)
                p = Regex.Replace(p, "\bdbo\.", "public.", RegexOptions.IgnoreCase)
                ' names with # inside (realsource#schema#table) are plain names in T-SQL
                p = Regex.Replace(p, "\b\w+#[\w#]*", Function(x) QuoteName(x.Value.ToLower()))
                sb.Append(p) : plain.Clear()
                If i = s.Length Then Exit While
                Dim j = QuotedEnd(s, i)
                If s(i) = "["c Then sb.Append(QuoteName(s.Substring(i + 1, j - i - 1).ToLower())) Else sb.Append(s, i, j - i + 1)
                i = j + 1
            Else
                plain.Append(s(i)) : i += 1
            End If
        End While
        Return sb.ToString()
    End Function

End Class
