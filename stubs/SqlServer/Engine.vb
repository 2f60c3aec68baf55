' Stand-in for SQL Server: the bridge to PostgreSQL (Npgsql).
' One Engine per client connection, holding one Npgsql connection to the PostgreSQL database of the
' same name. It runs T-SQL batches statement by statement through the Rewriter, answers in SQL Server
' terms through an IOutput (result sets with SQL Server column types, DONE counts, error numbers),
' and does itself what PostgreSQL has no statement for: stored procedures kept as T-SQL text,
' EXEC, the system procedures sp_attach_db / sp_detach_db / sp_password, DBCC, TRUNCATE with identity
' reset, view re-creation after ALTER COLUMN, and the positional INSERT that skips an IDENTITY column.
Imports System.IO
Imports Npgsql

''' <summary>A result column in SQL Server terms.</summary>
Public Class ColInfo
    Public Name As String
    Public Kind As String          ' int smallint bigint bit real float decimal datetime char varchar text varbinary image uniqueidentifier
    Public Size As Integer
    Public Precision As Integer
    Public Scale As Integer
    Public Untyped As Boolean      ' size or scale to be taken from the values
    Public FromExpression As Boolean
End Class

Public Interface IOutput
    Sub Rows(cols As List(Of ColInfo), rows As List(Of Object()))
    ''' <summary>token: &HFD DONE, &HFF DONEINPROC, &HFE DONEPROC.</summary>
    Sub Done(token As Byte, curCmd As Integer, count As Long, hasCount As Boolean, isError As Boolean)
    Sub Message(isError As Boolean, number As Integer, cls As Byte, text As String)
    Sub ReturnStatus(value As Integer)
    Sub DatabaseChanged(newDb As String, oldDb As String)
End Interface

''' <summary>An error to report as a SQL Server error token.</summary>
Public Class SqlError
    Inherits Exception
    Public Number As Integer
    Public Cls As Byte
    Public AbortsBatch As Boolean
    Public Sub New(number As Integer, text As String, Optional cls As Byte = 16, Optional aborts As Boolean = False)
        MyBase.New(text)
        Me.Number = number : Me.Cls = cls : Me.AbortsBatch = aborts
    End Sub
End Class

Public Class BatchAbort
    Inherits Exception
End Class

''' <summary>What every connection shares: where PostgreSQL is, the sa password, the data folder.</summary>
Public Class ServerConfig
    Public PgBase As String = If(Environment.GetEnvironmentVariable("CXC_PG"), "Host=/var/run/postgresql")
    Public Password As String = ""
    Public DataDir As String = ""
    Public Verbose As Boolean

    Private Shared ReadOnly Reserved As String() = {"postgres", "template0", "template1"}

    Public Function ConnString(db As String, Optional appName As String = Nothing) As String
        Dim b As New NpgsqlConnectionStringBuilder(PgBase)
        b.Database = db
        b.Pooling = False
        b.CommandTimeout = 0
        b.IncludeErrorDetail = True
        If Not String.IsNullOrEmpty(appName) Then b.ApplicationName = Left(appName, 60)
        Return b.ToString()
    End Function

    Public Function Maintenance() As NpgsqlConnection
        Dim c As New NpgsqlConnection(ConnString("postgres"))
        c.Open()
        Return c
    End Function

    ''' <summary>The PostgreSQL name of a SQL Server database (names compare without case), or Nothing.</summary>
    Public Function ResolveDb(name As String, ByRef attached As Boolean) As String
        attached = False
        If Array.IndexOf(Reserved, name.ToLowerInvariant()) >= 0 Then Return Nothing
        Using c = Maintenance()
            Using cmd As New NpgsqlCommand("SELECT datname, datallowconn FROM pg_database WHERE lower(datname) = lower(@n) ORDER BY (datname = @n) DESC LIMIT 1", c)
                cmd.Parameters.AddWithValue("n", name)
                Using r = cmd.ExecuteReader()
                    If Not r.Read() Then Return Nothing
                    attached = r.GetBoolean(1)
                    Return r.GetString(0)
                End Using
            End Using
        End Using
    End Function

    Public Sub Exec(c As NpgsqlConnection, sql As String)
        Using cmd As New NpgsqlCommand(sql, c)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Creates the database (spelled as given) with the stand-in's functions, unless it exists.</summary>
    Public Function EnsureDatabase(name As String, Optional template As String = Nothing) As String
        Dim attached As Boolean
        Dim found = ResolveDb(name, attached)
        If found IsNot Nothing Then Return found
        Using c = Maintenance()
            Exec(c, "CREATE DATABASE " & Quote(name) & If(template Is Nothing, "", " TEMPLATE " & Quote(template)))
        End Using
        Using c As New NpgsqlConnection(ConnString(name))
            c.Open()
            Exec(c, SetupSql)
        End Using
        Return name
    End Function

    Public Shared Function Quote(name As String) As String
        Return """" & name.Replace("""", """""") & """"
    End Function

    ''' <summary>Functions, views and tables the stand-in keeps in every database (safe to run again).</summary>
    Public Shared ReadOnly SetupSql As String = "
CREATE SCHEMA IF NOT EXISTS standin;
CREATE TABLE IF NOT EXISTS standin.names (lname text PRIMARY KEY, name text NOT NULL);
CREATE TABLE IF NOT EXISTS standin.objects (lname text PRIMARY KEY, name text NOT NULL, kind char(1) NOT NULL, params text, body text NOT NULL, seq bigserial);
CREATE COLLATION IF NOT EXISTS ci (provider = icu, locale = 'und-u-ks-level2', deterministic = false);
CREATE OR REPLACE FUNCTION len(text) RETURNS integer LANGUAGE sql IMMUTABLE AS $$ SELECT length(rtrim($1)) $$;
CREATE OR REPLACE FUNCTION getdate() RETURNS timestamp(3) LANGUAGE sql STABLE AS $$ SELECT localtimestamp(3) $$;
CREATE OR REPLACE FUNCTION sysdatetime() RETURNS timestamp LANGUAGE sql STABLE AS $$ SELECT localtimestamp $$;
CREATE OR REPLACE FUNCTION getutcdate() RETURNS timestamp(3) LANGUAGE sql STABLE AS $$ SELECT (now() AT TIME ZONE 'utc')::timestamp(3) $$;
CREATE OR REPLACE FUNCTION year(timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS $$ SELECT extract(year FROM $1)::integer $$;
CREATE OR REPLACE FUNCTION month(timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS $$ SELECT extract(month FROM $1)::integer $$;
CREATE OR REPLACE FUNCTION day(timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS $$ SELECT extract(day FROM $1)::integer $$;
CREATE OR REPLACE FUNCTION datediff(text, timestamp, timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE $1
    WHEN 'year' THEN extract(year FROM $3)::integer - extract(year FROM $2)::integer
    WHEN 'quarter' THEN (extract(year FROM $3)::integer * 4 + extract(quarter FROM $3)::integer) - (extract(year FROM $2)::integer * 4 + extract(quarter FROM $2)::integer)
    WHEN 'month' THEN (extract(year FROM $3)::integer * 12 + extract(month FROM $3)::integer) - (extract(year FROM $2)::integer * 12 + extract(month FROM $2)::integer)
    WHEN 'week' THEN (date_trunc('week', $3 + interval '1 day')::date - date_trunc('week', $2 + interval '1 day')::date) / 7
    WHEN 'hour' THEN ((extract(epoch FROM date_trunc('hour', $3)) - extract(epoch FROM date_trunc('hour', $2))) / 3600)::integer
    WHEN 'minute' THEN ((extract(epoch FROM date_trunc('minute', $3)) - extract(epoch FROM date_trunc('minute', $2))) / 60)::integer
    WHEN 'second' THEN (extract(epoch FROM date_trunc('second', $3)) - extract(epoch FROM date_trunc('second', $2)))::integer
    ELSE $3::date - $2::date END $$;
CREATE OR REPLACE FUNCTION dateadd(text, integer, timestamp) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $$
  SELECT $3 + CASE $1 WHEN 'year' THEN make_interval(years => $2) WHEN 'quarter' THEN make_interval(months => 3 * $2)
    WHEN 'month' THEN make_interval(months => $2) WHEN 'week' THEN make_interval(weeks => $2)
    WHEN 'hour' THEN make_interval(hours => $2) WHEN 'minute' THEN make_interval(mins => $2)
    WHEN 'second' THEN make_interval(secs => $2) ELSE make_interval(days => $2) END $$;
CREATE OR REPLACE FUNCTION datepart(text, timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE $1 WHEN 'weekday' THEN extract(dow FROM $2)::integer + 1 WHEN 'dayofyear' THEN extract(doy FROM $2)::integer
    WHEN 'millisecond' THEN (extract(milliseconds FROM $2)::integer % 1000) ELSE date_part($1, $2)::integer END $$;
CREATE OR REPLACE FUNCTION db_name() RETURNS varchar LANGUAGE sql STABLE AS $$ SELECT current_database()::varchar $$;
CREATE OR REPLACE FUNCTION db_name(integer) RETURNS varchar LANGUAGE sql STABLE AS $$ SELECT datname::varchar FROM pg_database WHERE oid = $1 $$;
CREATE OR REPLACE FUNCTION db_id() RETURNS integer LANGUAGE sql STABLE AS $$ SELECT oid::integer FROM pg_database WHERE datname = current_database() $$;
CREATE OR REPLACE FUNCTION db_id(text) RETURNS integer LANGUAGE sql STABLE AS $$ SELECT oid::integer FROM pg_database WHERE lower(datname) = lower($1) $$;
CREATE OR REPLACE FUNCTION object_id(text) RETURNS integer LANGUAGE sql STABLE AS $$
  SELECT COALESCE((SELECT c.oid::integer FROM pg_class c WHERE c.relnamespace = 'public'::regnamespace AND c.relname = lower(regexp_replace($1, '^.*[.]', ''))),
                  (SELECT -o.seq::integer FROM standin.objects o WHERE o.kind = 'P' AND o.lname = lower(regexp_replace($1, '^.*[.]', '')))) $$;
CREATE OR REPLACE FUNCTION object_id(text, text) RETURNS integer LANGUAGE sql STABLE AS $$ SELECT object_id($1) $$;
CREATE OR REPLACE VIEW sysobjects AS
  SELECT (COALESCE(n.name, c.relname))::varchar(128) COLLATE ci AS name, c.oid::integer AS id,
         (CASE c.relkind WHEN 'v' THEN 'V' ELSE 'U' END)::char(2) COLLATE ci AS xtype, (CASE c.relkind WHEN 'v' THEN 'V' ELSE 'U' END)::char(2) COLLATE ci AS type
  FROM pg_class c LEFT JOIN standin.names n ON n.lname = c.relname
  WHERE c.relnamespace = 'public'::regnamespace AND c.relkind IN ('r', 'v')
  UNION ALL SELECT o.name::varchar(128) COLLATE ci, -o.seq::integer, 'P'::char(2) COLLATE ci, 'P'::char(2) COLLATE ci FROM standin.objects o WHERE o.kind = 'P';
CREATE OR REPLACE VIEW sysprocesses AS
  SELECT pid AS spid, 'sa'::varchar(128) AS loginame, application_name::varchar(128) AS hostname,
         upper(COALESCE(state, ''))::varchar(16) AS cmd, datid::integer AS dbid
  FROM pg_stat_activity WHERE datid IS NOT NULL AND backend_type = 'client backend';
CREATE SCHEMA IF NOT EXISTS sys;
CREATE OR REPLACE VIEW sys.objects AS SELECT name, id AS object_id, type FROM public.sysobjects;
CREATE OR REPLACE VIEW sys.tables AS SELECT name, id AS object_id, type FROM public.sysobjects WHERE type = 'U';
CREATE OR REPLACE VIEW sys.views AS SELECT name, id AS object_id, type FROM public.sysobjects WHERE type = 'V';
CREATE OR REPLACE VIEW sys.procedures AS SELECT name, id AS object_id, type FROM public.sysobjects WHERE type = 'P';
CREATE OR REPLACE VIEW sys.columns AS
  SELECT (COALESCE(n.name, a.attname))::varchar(128) COLLATE ci AS name, a.attrelid::integer AS object_id, a.attnum::integer AS column_id
  FROM pg_attribute a JOIN pg_class c ON c.oid = a.attrelid LEFT JOIN standin.names n ON n.lname = a.attname
  WHERE c.relnamespace = 'public'::regnamespace AND a.attnum > 0 AND NOT a.attisdropped;
UPDATE pg_cast SET castcontext = 'a' WHERE castsource = 'integer'::regtype AND casttarget = 'boolean'::regtype;
DO $$
DECLARE l text; r text; op text; fn text; i integer := 0;
BEGIN
  IF NOT EXISTS (SELECT 1 FROM pg_operator WHERE oprname = '+' AND oprleft = 'text'::regtype AND oprright = 'text'::regtype) THEN
    CREATE OPERATOR + (LEFTARG = text, RIGHTARG = text, FUNCTION = textcat);
  END IF;
  FOREACH op IN ARRAY ARRAY['=', '<>'] LOOP
    i := i + 1;
    IF NOT EXISTS (SELECT 1 FROM pg_operator WHERE oprname = op AND oprleft = 'boolean'::regtype AND oprright = 'integer'::regtype) THEN
      EXECUTE format('CREATE FUNCTION standin.bi%s(boolean, integer) RETURNS boolean LANGUAGE sql IMMUTABLE AS $f$ SELECT $1::integer %s $2 $f$', i, op);
      EXECUTE format('CREATE OPERATOR %s (LEFTARG = boolean, RIGHTARG = integer, FUNCTION = standin.bi%s)', op, i);
      EXECUTE format('CREATE FUNCTION standin.ib%s(integer, boolean) RETURNS boolean LANGUAGE sql IMMUTABLE AS $f$ SELECT $1 %s $2::integer $f$', i, op);
      EXECUTE format('CREATE OPERATOR %s (LEFTARG = integer, RIGHTARG = boolean, FUNCTION = standin.ib%s)', op, i);
    END IF;
  END LOOP;
  i := 0;
  FOREACH op IN ARRAY ARRAY['=', '<>', '<', '>', '<=', '>='] LOOP
    i := i + 1;
    FOREACH l IN ARRAY ARRAY['bpchar', 'text'] LOOP
      FOREACH r IN ARRAY ARRAY['int4', 'int8', 'numeric'] LOOP
        IF NOT EXISTS (SELECT 1 FROM pg_operator WHERE oprname = op AND oprleft = l::regtype AND oprright = r::regtype) THEN
          fn := 'c' || l || r || i;
          EXECUTE format('CREATE FUNCTION standin.%s(%s, %s) RETURNS boolean LANGUAGE sql IMMUTABLE AS $f$ SELECT trim($1::text)::numeric %s $2::numeric $f$', fn, l, r, op);
          EXECUTE format('CREATE OPERATOR %s (LEFTARG = %s, RIGHTARG = %s, FUNCTION = standin.%s)', op, l, r, fn);
          fn := 'c' || r || l || i;
          EXECUTE format('CREATE FUNCTION standin.%s(%s, %s) RETURNS boolean LANGUAGE sql IMMUTABLE AS $f$ SELECT $1::numeric %s trim($2::text)::numeric $f$', fn, r, l, op);
          EXECUTE format('CREATE OPERATOR %s (LEFTARG = %s, RIGHTARG = %s, FUNCTION = standin.%s)', op, r, l, fn);
        END IF;
      END LOOP;
    END LOOP;
  END LOOP;
END $$;
"
End Class

Public Class Engine
    Public Cfg As ServerConfig
    Public Db As String
    Public Conn As NpgsqlConnection
    Public HostName As String = ""
    Public NoCount As Boolean
    Private Out As IOutput
    Private ReadOnly CatalogNames As New Dictionary(Of String, String)

    Private Const CmdSelect = &HC1, CmdInsert = &HC3, CmdDelete = &HC4, CmdUpdate = &HC5

    Public Sub New(cfg As ServerConfig)
        Me.Cfg = cfg
    End Sub

    ''' <summary>Opens the named database; raises error 4060 when it does not exist or is detached.</summary>
    Public Sub Open(name As String)
        If String.IsNullOrEmpty(name) Then name = "master"
        Dim attached As Boolean
        Dim real = Cfg.ResolveDb(name, attached)
        If real Is Nothing OrElse Not attached Then
            Throw New SqlError(4060, "Cannot open database """ & name & """ requested by the login. The login failed.", 11)
        End If
        Dim c As New NpgsqlConnection(Cfg.ConnString(real, HostName))
        c.Open()
        If Conn IsNot Nothing Then Conn.Dispose()
        Conn = c
        Db = real
        CatalogNames.Clear()
    End Sub

    Public Sub Close()
        If Conn IsNot Nothing Then Conn.Dispose()
        Conn = Nothing
    End Sub

    ' ================================================================ batches

    ''' <summary>Runs a T-SQL batch. params maps "@name" (lower case) to its value as a PostgreSQL literal.</summary>
    Public Sub RunBatch(text As String, params As Dictionary(Of String, Tok), output As IOutput, level As Integer)
        Out = output
        Dim toks = Lexer.Tokenize(text)
        If params IsNot Nothing Then
            For i = 0 To toks.Count - 1
                Dim p As Tok = Nothing
                If toks(i).Kind = TK.Param AndAlso params.TryGetValue(toks(i).Text.ToLowerInvariant(), p) Then
                    toks(i) = New Tok(TK.Raw, p.Text, toks(i).Pos, toks(i).EndPos) With {.Value = p.Value}
                End If
            Next
        End If
        Dim stmts As List(Of Stmt)
        Try
            stmts = Lexer.Parse(toks)
        Catch ex As Exception
            ' A parse failure quotes the first 30 characters of the whole batch, not the token
            ' where parsing stopped as SQL Server does.
            Report(New SqlError(102, "Incorrect syntax near '" & Left(text, 30) & "'."), level)
            Return
        End Try
        Try
            For Each s In stmts
                If Not ExecStmt(s, text, level) Then Exit For
            Next
        Catch ex As BatchAbort
        End Try
    End Sub

    Private Function DoneToken(level As Integer) As Byte
        Return If(level = 0, CByte(&HFD), CByte(&HFF))
    End Function

    ''' <summary>Sends an error; raises BatchAbort when the error ends the batch.</summary>
    Private Sub Report(e As SqlError, level As Integer)
        Out.Message(True, e.Number, e.Cls, e.Message)
        Out.Done(DoneToken(level), 0, 0, False, True)
        If Cfg.Verbose Then Console.Error.WriteLine("error " & e.Number & ": " & e.Message)
        If e.AbortsBatch Then Throw New BatchAbort()
    End Sub

    Private Function ExecStmt(s As Stmt, batch As String, level As Integer) As Boolean
        Select Case s.Kind
            Case "BLOCK"
                For Each c In s.Body
                    If Not ExecStmt(c, batch, level) Then Return False
                Next
                Return True
            Case "IF"
                Dim truth As Boolean
                Try
                    Dim rw As New Rewriter
                    Dim cond = Rewriter.StripPrefixes(s.Toks)
                    CheckParams(cond)
                    Using cmd As New NpgsqlCommand("SELECT CASE WHEN " & rw.Expr(cond) & " THEN 1 ELSE 0 END", Conn)
                        truth = CInt(cmd.ExecuteScalar()) = 1
                    End Using
                Catch ex As Exception
                    Report(Translate(ex, s.Toks), level)
                    Return True
                End Try
                If truth AndAlso s.ThenS IsNot Nothing Then Return ExecStmt(s.ThenS, batch, level)
                If Not truth AndAlso s.ElseS IsNot Nothing Then Return ExecStmt(s.ElseS, batch, level)
                Return True
        End Select
        If s.Toks.Count = 0 Then Return True
        Try
            Return ExecSimple(Rewriter.StripPrefixes(s.Toks), s.Source(batch), level)
        Catch ex As BatchAbort
            Throw
        Catch ex As Exception
            Report(Translate(ex, s.Toks), level)
            Return True
        End Try
    End Function

    Private Sub CheckParams(toks As List(Of Tok))
        For Each t In toks
            If t.Kind = TK.Param Then Throw New SqlError(137, "Must declare the scalar variable """ & t.Text & """.", 15, True)
        Next
    End Sub

    ''' <summary>Runs one simple statement. Returns False for RETURN.</summary>
    Private Function ExecSimple(toks As List(Of Tok), source As String, level As Integer) As Boolean
        Dim w0 = toks(0).Text.ToUpperInvariant()
        Dim w1 = If(toks.Count > 1, toks(1).Text.ToUpperInvariant(), "")
        If toks(0).Kind <> TK.Word Then w0 = ""
        Select Case w0
            Case "SET"
                ' Only NOCOUNT has an effect here; every other SET option (ANSI_NULLS, DATEFORMAT,
                ' XACT_ABORT and so on) is accepted and ignored, where SQL Server would apply it,
                ' and SET of a variable raises error 50000.
                If w1 = "NOCOUNT" AndAlso toks.Count > 2 Then NoCount = toks(2).IsW("ON")
                If toks.Count > 1 AndAlso toks(1).Kind = TK.Param Then Throw New SqlError(50000, "Variables are not supported by the SQL Server stand-in.")
                Return True
            Case "USE"
                Dim old = Db
                Open(toks(1).Text)
                Out.DatabaseChanged(Db, old)
                Out.Message(False, 5701, 0, "Changed database context to '" & Db & "'.")
                Return True
            Case "PRINT"
                ' An argument that is not a single string literal is printed as its joined token
                ' text, not evaluated, so a variable or expression shows as written where SQL
                ' Server prints its value.
                Dim msg = If(toks.Count > 1, If(toks(1).Kind = TK.Str, toks(1).Text, Lexer.Join(toks.Skip(1))), "")
                Out.Message(False, 0, 0, msg)
                Return True
            Case "RETURN"
                ' The value after RETURN is dropped: the caller always gets return status 0 from
                ' EndProc, where SQL Server passes the procedure's RETURN value back.
                Return False
            ' Permissions are acknowledged with a DONE and nothing changes, where SQL Server would
            ' record the grant or denial.
            Case "GRANT", "DENY", "REVOKE"
                Done(level, 0, 0)
                Return True
            Case "BEGIN", "COMMIT", "ROLLBACK"
                ' Any words after BEGIN, COMMIT or ROLLBACK (TRAN, a transaction or savepoint
                ' name) are dropped. PostgreSQL transactions do not nest: a second BEGIN only
                ' warns and the first COMMIT ends everything, unlike SQL Server's @@TRANCOUNT.
                ' After an error inside a transaction, later statements fail until ROLLBACK, where
                ' SQL Server goes on.
                Pg(If(w0 = "BEGIN", "BEGIN", w0))
                Done(level, 0, 0)
                Return True
            Case "DECLARE", "WHILE", "RAISERROR"
                ' Variables, loops and RAISERROR are refused with an error that ends the batch;
                ' SQL Server runs them.
                Throw New SqlError(50000, w0 & " is not supported by the SQL Server stand-in.", 16, True)
            Case "CREATE"
                Select Case w1
                    Case "TABLE" : CreateTable(toks)
                    Case "VIEW" : CreateView(toks, source, False)
                    Case "PROC", "PROCEDURE" : StoreProc(toks, source, False)
                    Case "DATABASE" : CreateDatabase(toks(2).Text)
                    Case "INDEX", "UNIQUE", "CLUSTERED", "NONCLUSTERED"
                        Dim sql = New Rewriter().CreateIndex(toks)
                        If sql Is Nothing Then Throw New SqlError(102, "Incorrect syntax near 'INDEX'.", 15, True)
                        Pg(sql)
                    Case Else
                        ' Other object kinds, such as functions and triggers, are refused here,
                        ' though SQL Server can create them.
                        Throw New SqlError(50000, "CREATE " & w1 & " is not supported by the SQL Server stand-in.")
                End Select
                Done(level, 0, 0)
                Return True
            Case "ALTER"
                Select Case w1
                    Case "TABLE" : AlterTable(toks)
                    Case "VIEW" : CreateView(toks, source, True)
                    Case "PROC", "PROCEDURE" : StoreProc(toks, source, True)
                    ' ALTER DATABASE is acknowledged and has no effect, where SQL Server would
                    ' change the database's options.
                    Case "DATABASE"
                    Case Else
                        Throw New SqlError(50000, "ALTER " & w1 & " is not supported by the SQL Server stand-in.")
                End Select
                Done(level, 0, 0)
                Return True
            Case "DROP"
                DropObjects(toks)
                Done(level, 0, 0)
                Return True
            Case "TRUNCATE"
                Pg("TRUNCATE TABLE " & Lexer.Render(toks(2)) & " RESTART IDENTITY")
                Done(level, 0, 0)
                Return True
            Case "DBCC"
                Dbcc(toks)
                Out.Message(False, 2528, 10, "DBCC execution completed. If DBCC printed error messages, contact your system administrator.")
                Done(level, 0, 0)
                Return True
            Case "EXEC", "EXECUTE"
                Exec(toks, level)
                Return True
        End Select
        ' SELECT, INSERT, UPDATE, DELETE, WITH and anything else goes through as a query
        Dim rw As New Rewriter
        Dim curCmd = 0
        Select Case w0
            Case "SELECT", "WITH" : curCmd = CmdSelect
            Case "INSERT" : curCmd = CmdInsert : toks = PositionalInsert(toks)
            Case "UPDATE" : curCmd = CmdUpdate
            Case "DELETE" : curCmd = CmdDelete
        End Select
        CheckParams(toks)
        Query(rw.Dml(toks), rw, curCmd, level)
        Return True
    End Function

    Private Sub Done(level As Integer, curCmd As Integer, count As Long, Optional hasCount As Boolean = False)
        Out.Done(DoneToken(level), curCmd, count, hasCount AndAlso Not NoCount, False)
    End Sub

    Private Sub Pg(sql As String)
        If Cfg.Verbose Then Console.Error.WriteLine("pg: " & sql)
        Using cmd As New NpgsqlCommand(sql, Conn)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Function PgScalar(sql As String, ParamArray ps As Object()) As Object
        Using cmd As New NpgsqlCommand(sql, Conn)
            For i = 0 To ps.Length - 1
                cmd.Parameters.AddWithValue("p" & i, ps(i))
            Next
            Dim v = cmd.ExecuteScalar()
            Return If(TypeOf v Is DBNull, Nothing, v)
        End Using
    End Function

    ' ================================================================ queries and result sets

    Private Sub Query(sql As String, rw As Rewriter, curCmd As Integer, level As Integer)
        If Cfg.Verbose Then Console.Error.WriteLine("pg: " & sql)
        Using cmd As New NpgsqlCommand(sql, Conn)
            Using rd = cmd.ExecuteReader()
                If rd.FieldCount > 0 Then
                    Dim cols = Describe(rd)
                    Dim rows As New List(Of Object())
                    While rd.Read()
                        Dim row(cols.Count - 1) As Object
                        For i = 0 To cols.Count - 1
                            row(i) = ReadValue(rd, i)
                        Next
                        rows.Add(row)
                    End While
                    rd.Close()
                    NameColumns(cols, rw)
                    FinishColumns(cols, rows)
                    Out.Rows(cols, rows)
                    Done(level, CmdSelect, rows.Count, True)
                    Return
                End If
                rd.Close()
                Done(level, curCmd, Math.Max(rd.RecordsAffected, 0), curCmd <> 0 AndAlso curCmd <> CmdSelect)
            End Using
        End Using
    End Sub

    Private Function ReadValue(rd As NpgsqlDataReader, i As Integer) As Object
        If rd.IsDBNull(i) Then Return Nothing
        Dim v = rd.GetValue(i)
        If TypeOf v Is DateOnly Then Return CType(v, DateOnly).ToDateTime(TimeOnly.MinValue)
        If TypeOf v Is DateTimeOffset Then Return CType(v, DateTimeOffset).LocalDateTime
        If TypeOf v Is TimeSpan OrElse TypeOf v Is TimeOnly Then Return v.ToString()
        Return v
    End Function

    ''' <summary>Result column names in the case the statement or CREATE wrote them; "" for unnamed expressions.</summary>
    Private Sub NameColumns(cols As List(Of ColInfo), rw As Rewriter)
        Dim unknown = cols.Where(Function(c) Not rw.Aliases.ContainsKey(c.Name) AndAlso Not CatalogNames.ContainsKey(c.Name)).Select(Function(c) c.Name).ToList()
        If unknown.Count > 0 Then LoadNames(unknown)
        For Each c In cols
            Dim spelled As String = Nothing
            If rw.Aliases.TryGetValue(c.Name, spelled) OrElse CatalogNames.TryGetValue(c.Name, spelled) OrElse rw.Names.TryGetValue(c.Name, spelled) Then
                c.Name = spelled
            ElseIf c.FromExpression Then
                c.Name = ""
            End If
        Next
    End Sub

    Private Function Describe(rd As NpgsqlDataReader) As List(Of ColInfo)
        Dim schema = rd.GetColumnSchema()
        Dim cols As New List(Of ColInfo)
        For i = 0 To rd.FieldCount - 1
            Dim s = schema(i)
            Dim c As New ColInfo With {.Name = rd.GetName(i), .FromExpression = s.TableOID = 0}
            Select Case s.TypeOID
                Case 16 : c.Kind = "bit"
                Case 20 : c.Kind = "bigint"
                Case 21 : c.Kind = "smallint"
                Case 23, 26 : c.Kind = "int"
                Case 700 : c.Kind = "real"
                Case 701 : c.Kind = "float"
                Case 1700, 790
                    c.Kind = "decimal"
                    If s.NumericPrecision.HasValue AndAlso s.NumericPrecision.Value > 0 Then
                        c.Precision = Math.Min(38, s.NumericPrecision.Value) : c.Scale = Math.Min(28, If(s.NumericScale, 0))
                    ElseIf s.TypeOID = 790 Then
                        c.Precision = 19 : c.Scale = 4
                    Else
                        c.Untyped = True
                    End If
                Case 1114, 1184, 1082 : c.Kind = "datetime"
                Case 1042
                    c.Kind = "char"
                    If s.ColumnSize.HasValue AndAlso s.ColumnSize.Value > 0 Then c.Size = s.ColumnSize.Value Else c.Untyped = True
                Case 1043
                    c.Kind = "varchar"
                    If s.ColumnSize.HasValue AndAlso s.ColumnSize.Value > 0 Then c.Size = s.ColumnSize.Value Else c.Untyped = True
                Case 25
                    If s.TableOID <> 0 Then c.Kind = "text" Else c.Kind = "varchar" : c.Untyped = True
                Case 19 : c.Kind = "varchar" : c.Size = 128
                Case 17 : c.Kind = "varbinary" : c.Untyped = True
                Case 2950 : c.Kind = "uniqueidentifier"
                Case Else : c.Kind = "varchar" : c.Untyped = True
            End Select
            cols.Add(c)
        Next
        Return cols
    End Function

    Private Sub LoadNames(lnames As List(Of String))
        Try
            Using cmd As New NpgsqlCommand("SELECT lname, name FROM standin.names WHERE lname = ANY(@p)", Conn)
                cmd.Parameters.AddWithValue("p", lnames.ToArray())
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        CatalogNames(r.GetString(0)) = r.GetString(1)
                    End While
                End Using
            End Using
        Catch ex As PostgresException
            ' a database made without the stand-in has no name map
        End Try
    End Sub

    ''' <summary>Sizes and scales that only the values tell (SUM of decimals, text expressions).</summary>
    Private Shared Sub FinishColumns(cols As List(Of ColInfo), rows As List(Of Object()))
        For i = 0 To cols.Count - 1
            Dim c = cols(i)
            If Not c.Untyped Then
                If (c.Kind = "varchar" OrElse c.Kind = "char") AndAlso c.Size > 8000 Then c.Kind = "text"
                Continue For
            End If
            Select Case c.Kind
                Case "decimal"
                    Dim sc = 0
                    For Each r In rows
                        If r(i) IsNot Nothing Then
                            Dim v = Convert.ToDecimal(r(i))
                            sc = Math.Max(sc, (Decimal.GetBits(v)(3) >> 16) And &HFF)
                        End If
                    Next
                    ' An untyped decimal is sent as precision 38 with the largest scale among the
                    ' returned values (0 with no rows or only NULLs); SQL Server derives both from
                    ' the expression's types. Values 1.5 and 2.25 come out here as decimal(38,2).
                    c.Precision = 38 : c.Scale = Math.Min(sc, 28)
                ' Untyped character and binary columns get length 8000, or text or image when a
                ' value is longer, and char takes the longest value's length; SQL Server computes
                ' the length from the expression, so a result it types as varchar(3) is reported
                ' here as varchar(8000).
                Case "char", "varchar", "varbinary"
                    Dim mx = 1
                    For Each r In rows
                        If r(i) Is Nothing Then Continue For
                        Dim ln = If(TypeOf r(i) Is Byte(), CType(r(i), Byte()).Length, r(i).ToString().Length)
                        mx = Math.Max(mx, ln)
                    Next
                    If c.Kind = "char" Then
                        c.Size = Math.Min(mx, 8000)
                    ElseIf mx > 8000 Then
                        c.Kind = If(c.Kind = "varchar", "text", "image")
                    Else
                        c.Size = 8000
                    End If
            End Select
        Next
    End Sub

    ' ================================================================ INSERT without a column list

    ''' <summary>
    ''' A positional INSERT must give every column but the IDENTITY one (error 213 otherwise, as SQL Server
    ''' says); the IDENTITY column is left out by naming the other columns.
    ''' </summary>
    Private Function PositionalInsert(toks As List(Of Tok)) As List(Of Tok)
        Dim p = If(toks.Count > 1 AndAlso toks(1).IsW("INTO"), 2, 1)
        If p + 1 >= toks.Count OrElse Not toks(p).IsName() Then Return toks
        Dim nx = toks(p + 1)
        If nx.IsOp("(") AndAlso Not (p + 2 < toks.Count AndAlso toks(p + 2).IsW("SELECT")) Then Return toks
        Dim cols As New List(Of String)
        Dim hasIdentity = False
        Using cmd As New NpgsqlCommand("SELECT a.attname, a.attidentity <> '' FROM pg_attribute a JOIN pg_class c ON c.oid = a.attrelid " &
                                       "WHERE c.relnamespace = 'public'::regnamespace AND c.relname = @t AND a.attnum > 0 AND NOT a.attisdropped ORDER BY a.attnum", Conn)
            cmd.Parameters.AddWithValue("t", toks(p).Text.ToLowerInvariant())
            Using r = cmd.ExecuteReader()
                While r.Read()
                    If r.GetBoolean(1) Then hasIdentity = True Else cols.Add(r.GetString(0))
                End While
            End Using
        End Using
        If cols.Count = 0 Then Return toks
        If nx.IsW("VALUES") Then
            Dim j = p + 2
            While j < toks.Count AndAlso toks(j).IsOp("(")
                Dim k = Lexer.Matching(toks, j)
                If Lexer.SplitCommas(toks, j + 1, k - 1).Count <> cols.Count Then
                    Throw New SqlError(213, "Column name or number of supplied values does not match table definition.")
                End If
                j = k + 1
                If j < toks.Count AndAlso toks(j).IsOp(",") Then j += 1
            End While
        End If
        If Not hasIdentity Then Return toks
        Dim r2 As New List(Of Tok)(toks)
        Dim ins As New List(Of Tok) From {New Tok(TK.Op, "(")}
        For c = 0 To cols.Count - 1
            If c > 0 Then ins.Add(New Tok(TK.Op, ","))
            ins.Add(New Tok(TK.Raw, Lexer.PgName(cols(c))))
        Next
        ins.Add(New Tok(TK.Op, ")"))
        r2.InsertRange(p + 1, ins)
        Return r2
    End Function

    ' ================================================================ DDL

    Private Sub RecordNames(names As IEnumerable(Of KeyValuePair(Of String, String)))
        Dim l As New List(Of String), n As New List(Of String)
        For Each kv In names
            l.Add(kv.Key) : n.Add(kv.Value)
        Next
        If l.Count = 0 Then Return
        Using cmd As New NpgsqlCommand("INSERT INTO standin.names (lname, name) SELECT * FROM unnest(@l, @n) " &
                                       "ON CONFLICT (lname) DO UPDATE SET name = EXCLUDED.name", Conn)
            cmd.Parameters.AddWithValue("l", l.ToArray())
            cmd.Parameters.AddWithValue("n", n.ToArray())
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Function Exists(name As String) As Boolean
        Return PgScalar("SELECT to_regclass(@p0) IS NOT NULL", Lexer.PgName(name)).Equals(True)
    End Function

    Private Sub CreateTable(toks As List(Of Tok))
        Dim rw As New Rewriter
        Dim tname As String = Nothing
        Dim sql = rw.CreateTable(toks, tname)
        If sql Is Nothing Then Throw New SqlError(102, "Incorrect syntax near '" & tname & "'.", 15, True)
        If Exists(tname) Then Throw New SqlError(2714, "There is already an object named '" & tname & "' in the database.")
        Pg(sql)
        RecordNames(rw.Names)
        RestoreViews()
    End Sub

    Private Sub AlterTable(toks As List(Of Tok))
        Dim rw As New Rewriter
        Dim tname As String = Nothing
        Dim altered = False
        Dim sql = rw.AlterTable(toks, tname, altered)
        If sql Is Nothing Then Throw New SqlError(102, "Incorrect syntax near '" & tname & "'.", 15, True)
        If sql = "" Then Return
        Try
            Pg(sql)
        Catch ex As PostgresException When ex.SqlState = "0A000" AndAlso altered
            ' SQL Server lets ALTER COLUMN change a column a view reads: the views are made again
            DropAllViews()
            Pg(sql)
        End Try
        RecordNames(rw.Names)
        RestoreViews()
    End Sub

    Private Sub CreateView(toks As List(Of Tok), source As String, replace As Boolean)
        Dim rw As New Rewriter
        Dim vname As String = Nothing
        Dim sql = rw.CreateView(toks, vname)
        If sql Is Nothing Then Throw New SqlError(156, "Incorrect syntax near the keyword 'VIEW'.", 15, True)
        CheckParams(toks)
        If replace Then
            ' ALTER VIEW drops the view with CASCADE, taking any views built on it with it, and
            ' RestoreViews remakes them from their stored text; SQL Server alters the view in
            ' place and leaves its dependents alone.
            Pg("DROP VIEW IF EXISTS " & Lexer.PgName(vname) & " CASCADE")
        ElseIf Exists(vname) Then
            Throw New SqlError(2714, "There is already an object named '" & vname & "' in the database.")
        End If
        Pg(sql)
        Dim def = "CREATE " & source.Substring(toks(1).Pos - toks(0).Pos)
        Using cmd As New NpgsqlCommand("INSERT INTO standin.objects (lname, name, kind, body) VALUES (@l, @n, 'V', @b) " &
                                       "ON CONFLICT (lname) DO UPDATE SET name = EXCLUDED.name, body = EXCLUDED.body, kind = 'V'", Conn)
            cmd.Parameters.AddWithValue("l", vname.ToLowerInvariant())
            cmd.Parameters.AddWithValue("n", vname)
            cmd.Parameters.AddWithValue("b", def)
            cmd.ExecuteNonQuery()
        End Using
        Dim names As New Dictionary(Of String, String)(rw.Aliases)
        names(vname.ToLowerInvariant()) = vname
        RecordNames(names)
        RestoreViews()
    End Sub

    Private Function StoredViews() As List(Of KeyValuePair(Of String, String))
        Dim r As New List(Of KeyValuePair(Of String, String))
        Using cmd As New NpgsqlCommand("SELECT name, body FROM standin.objects WHERE kind = 'V' ORDER BY seq", Conn)
            Using rd = cmd.ExecuteReader()
                While rd.Read()
                    r.Add(New KeyValuePair(Of String, String)(rd.GetString(0), rd.GetString(1)))
                End While
            End Using
        End Using
        Return r
    End Function

    Private Sub DropAllViews()
        For Each v In StoredViews()
            Pg("DROP VIEW IF EXISTS " & Lexer.PgName(v.Key) & " CASCADE")
        Next
    End Sub

    ''' <summary>
    ''' Views whose tables were dropped or changed are kept as T-SQL text and made again as soon as they
    ''' can be, as SQL Server keeps a view whose table went away.
    ''' </summary>
    Private Sub RestoreViews()
        Dim missing = StoredViews().Where(Function(v) Not Exists(v.Key)).ToList()
        Dim progress = True
        While missing.Count > 0 AndAlso progress
            progress = False
            For Each v In missing.ToList()
                Try
                    Dim rw As New Rewriter
                    Dim vn As String = Nothing
                    Dim t = Rewriter.StripPrefixes(Lexer.Tokenize(v.Value))
                    Pg(rw.CreateView(t, vn))
                    missing.Remove(v) : progress = True
                Catch ex As PostgresException
                End Try
            Next
        End While
    End Sub

    Private Sub DropObjects(toks As List(Of Tok))
        Dim kind = toks(1).Text.ToUpperInvariant()
        Dim j = 2
        Dim ifExists = False
        If j + 1 < toks.Count AndAlso toks(j).IsW("IF") AndAlso toks(j + 1).IsW("EXISTS") Then ifExists = True : j += 2
        If kind = "DATABASE" Then
            DropDatabase(toks(j).Text)
            Return
        End If
        For Each part In Lexer.SplitCommas(toks, j, toks.Count - 1)
            If part.Count = 0 Then Continue For
            Dim name = part(0).Text
            Select Case kind
                Case "TABLE", "VIEW"
                    Dim what = If(kind = "TABLE", "table", "view")
                    If Not Exists(name) Then
                        If ifExists Then Continue For
                        Throw New SqlError(3701, "Cannot drop the " & what & " '" & name & "', because it does not exist or you do not have permission.")
                    End If
                    ' CASCADE also drops foreign keys that point at the table and any views that
                    ' read it, with the views coming back through RestoreViews when they can; SQL
                    ' Server refuses to drop a table that a foreign key references, with error
                    ' 3726.
                    Pg("DROP " & kind & " " & Lexer.PgName(name) & " CASCADE")
                    If kind = "VIEW" Then PgScalar("DELETE FROM standin.objects WHERE lname = @p0", name.ToLowerInvariant())
                Case "PROC", "PROCEDURE"
                    Dim n = PgScalar("WITH d AS (DELETE FROM standin.objects WHERE lname = @p0 AND kind = 'P' RETURNING 1) SELECT count(*) FROM d", name.ToLowerInvariant())
                    If CLng(n) = 0 AndAlso Not ifExists Then
                        Throw New SqlError(3701, "Cannot drop the procedure '" & name & "', because it does not exist or you do not have permission.")
                    End If
                Case "INDEX"
                    ' DROP INDEX table.index or DROP INDEX index ON table
                    Dim ix As String
                    If part.Count >= 3 AndAlso part(1).IsOp(".") Then
                        ix = part(0).Text & "_" & part(2).Text
                    ElseIf part.Count >= 3 AndAlso part(1).IsW("ON") Then
                        ix = part(2).Text & "_" & part(0).Text
                    Else
                        ix = name
                    End If
                    Pg("DROP INDEX " & If(ifExists, "IF EXISTS ", "") & Lexer.PgName(ix))
                Case Else
                    Throw New SqlError(50000, "DROP " & kind & " is not supported by the SQL Server stand-in.")
            End Select
        Next
        RestoreViews()
    End Sub

    Private Sub Dbcc(toks As List(Of Tok))
        ' Only DBCC CHECKIDENT with RESEED does anything. Any other DBCC command, and CHECKIDENT
        ' without RESEED, does nothing here, yet ExecSimple still sends completion message 2528 as
        ' though it had run.
        If toks.Count < 2 OrElse Not toks(1).IsW("CHECKIDENT") Then Return
        ' DBCC CHECKIDENT(table, RESEED, n)
        Dim k = Lexer.Matching(toks, 2)
        Dim ps = Lexer.SplitCommas(toks, 3, k - 1)
        If ps.Count < 3 OrElse Not ps(1)(0).IsW("RESEED") Then Return
        Dim table = ps(0)(0).Text.ToLowerInvariant()
        Dim seed = CLng(Val(Lexer.Join(ps(2)).Replace(" ", "")))
        Dim col As String = Nothing, seq As String = Nothing
        Using cmd As New NpgsqlCommand("SELECT a.attname, pg_get_serial_sequence(c.relname, a.attname) FROM pg_attribute a JOIN pg_class c ON c.oid = a.attrelid " &
                                       "WHERE c.relnamespace = 'public'::regnamespace AND c.relname = @t AND a.attidentity <> ''", Conn)
            cmd.Parameters.AddWithValue("t", table)
            Using r = cmd.ExecuteReader()
                If r.Read() Then col = r.GetString(0) : seq = r.GetString(1)
            End Using
        End Using
        If col Is Nothing Then
            Throw New SqlError(7997, "'" & ps(0)(0).Text & "' does not contain an identity column.")
        End If
        ' As SQL Server: after TRUNCATE (or before any insert) the next value is the new seed itself,
        ' otherwise the seed plus the increment.
        Dim last = PgScalar("SELECT pg_sequence_last_value(@p0::regclass)", seq)
        Dim inc = CLng(PgScalar("SELECT increment_by FROM pg_sequences WHERE (schemaname || '.' || sequencename) = @p0", seq))
        Dim nextValue = If(last Is Nothing, seed, seed + inc)
        Pg("ALTER TABLE " & Lexer.PgName(table) & " ALTER COLUMN " & Lexer.PgName(col) & " SET MINVALUE " & Math.Min(nextValue, 1) & " RESTART WITH " & nextValue)
    End Sub

    ' ================================================================ databases

    Private Sub CreateDatabase(name As String)
        Dim attached As Boolean
        If Cfg.ResolveDb(name, attached) IsNot Nothing Then
            Throw New SqlError(1801, "Database '" & name & "' already exists. Choose a different database name.")
        End If
        Cfg.EnsureDatabase(name)
    End Sub

    Private Sub DropDatabase(name As String)
        Dim attached As Boolean
        Dim real = Cfg.ResolveDb(name, attached)
        If real Is Nothing Then
            Throw New SqlError(3701, "Cannot drop the database '" & name & "', because it does not exist or you do not have permission.")
        End If
        If String.Equals(real, Db, StringComparison.OrdinalIgnoreCase) Then
            Throw New SqlError(3702, "Cannot drop database """ & name & """ because it is currently in use.")
        End If
        Using c = Cfg.Maintenance()
            Try
                Cfg.Exec(c, "DROP DATABASE " & ServerConfig.Quote(real))
            Catch ex As PostgresException When ex.SqlState = "55006"
                Throw New SqlError(3702, "Cannot drop database """ & name & """ because it is currently in use.")
            End Try
        End Using
    End Sub

    ''' <summary>A data file of a detached database: one line naming the database it holds.</summary>
    Private Const FileMark As String = "SQL Server stand-in data file of database "

    Private Sub WriteDataFiles(dbName As String)
        If String.IsNullOrEmpty(Cfg.DataDir) Then Return
        Directory.CreateDirectory(Cfg.DataDir)
        ' The files hold only a one-line mark naming the database, and its data stays in
        ' PostgreSQL, unlike SQL Server, whose .MDF and .LDF files hold the database itself.
        File.WriteAllText(Path.Combine(Cfg.DataDir, dbName & "_Data.MDF"), FileMark & dbName & vbLf)
        File.WriteAllText(Path.Combine(Cfg.DataDir, dbName & "_Log.LDF"), FileMark & dbName & vbLf)
    End Sub

    ''' <summary>Finds a file the client names with a Windows path: as given, or by its name in the data folder.</summary>
    Private Function FindFile(winPath As String) As String
        Dim p = winPath.Replace("\"c, "/"c)
        If File.Exists(p) Then Return p
        Dim name = p.Substring(p.LastIndexOf("/"c) + 1)
        ' A file missing at the given path is also sought by name, without case, in its folder and
        ' the data folder; SQL Server needs the path to be right and otherwise fails with error
        ' 5120.
        For Each d In {Path.GetDirectoryName(p), Cfg.DataDir}
            If String.IsNullOrEmpty(d) OrElse Not Directory.Exists(d) Then Continue For
            For Each f In Directory.GetFiles(d)
                If String.Equals(Path.GetFileName(f), name, StringComparison.OrdinalIgnoreCase) Then Return f
            Next
        Next
        Return Nothing
    End Function

    Private Sub DetachDb(name As String)
        Dim attached As Boolean
        Dim real = Cfg.ResolveDb(name, attached)
        If real Is Nothing OrElse Not attached Then
            Throw New SqlError(15010, "The database '" & name & "' does not exist. Supply a valid database name. To see available databases, use sys.databases.")
        End If
        If String.Equals(real, Db, StringComparison.OrdinalIgnoreCase) Then
            Throw New SqlError(3703, "Cannot detach the database '" & name & "' because it is currently in use.")
        End If
        Using c = Cfg.Maintenance()
            ' a client that has just closed its connection may still have its PostgreSQL session ending
            Dim tries = 0
            ' SQL Server fails sp_detach_db at once when the database is in use; here other
            ' sessions get up to about two seconds (20 checks, 100 ms apart) to end before error
            ' 3703.
            Using cmd As New NpgsqlCommand("SELECT count(*) FROM pg_stat_activity WHERE datname = @d", c)
                cmd.Parameters.AddWithValue("d", real)
                While CLng(cmd.ExecuteScalar()) > 0
                    tries += 1
                    If tries > 20 Then Throw New SqlError(3703, "Cannot detach the database '" & name & "' because it is currently in use.")
                    Threading.Thread.Sleep(100)
                End While
            End Using
            Cfg.Exec(c, "ALTER DATABASE " & ServerConfig.Quote(real) & " ALLOW_CONNECTIONS false")
        End Using
        WriteDataFiles(real)
    End Sub

    ''' <summary>
    ''' sp_attach_db: a detached database of that name comes back; otherwise the data file names the
    ''' database it was copied from, and the new database is made as a copy of that one.
    ''' </summary>
    Private Sub AttachDb(name As String, files As List(Of String))
        Dim attached As Boolean
        Dim real = Cfg.ResolveDb(name, attached)
        If real IsNot Nothing Then
            If attached Then Throw New SqlError(1801, "Database '" & name & "' already exists. Choose a different database name.")
            Using c = Cfg.Maintenance()
                Cfg.Exec(c, "ALTER DATABASE " & ServerConfig.Quote(real) & " ALLOW_CONNECTIONS true")
            End Using
            Return
        End If
        If files.Count = 0 Then Throw New SqlError(1828, "The logical file name must be given to attach database '" & name & "'.")
        Dim f = FindFile(files(0))
        If f Is Nothing Then
            Throw New SqlError(5120, "Unable to open the physical file """ & files(0) & """. Operating system error 2: ""2(The system cannot find the file specified.)"".")
        End If
        Dim line = File.ReadAllText(f).Trim()
        If Not line.StartsWith(FileMark) Then
            Throw New SqlError(5172, "The header for file '" & files(0) & "' is not a valid database file header.")
        End If
        Dim source = line.Substring(FileMark.Length).Trim()
        Dim srcAttached As Boolean
        Dim src = Cfg.ResolveDb(source, srcAttached)
        If src Is Nothing Then
            Throw New SqlError(5120, "Unable to open the physical file """ & files(0) & """. Operating system error 2: ""2(The system cannot find the file specified.)"".")
        End If
        Using c = Cfg.Maintenance()
            Try
                ' SQL Server attaches the data held in the files themselves; here the new database
                ' is a copy of the one the file's mark names, so later changes to either do not
                ' reach the other.
                Cfg.Exec(c, "CREATE DATABASE " & ServerConfig.Quote(name) & " TEMPLATE " & ServerConfig.Quote(src))
            Catch ex As PostgresException When ex.SqlState = "55006"
                Throw New SqlError(5120, "Unable to open the physical file """ & files(0) & """. Operating system error 32: ""32(The process cannot access the file because it is being used by another process.)"".")
            End Try
        End Using
        ' the files now belong to the new database (where the stand-in may write them)
        For Each one In files
            Dim g = FindFile(one)
            Try
                If g IsNot Nothing Then File.WriteAllText(g, FileMark & name & vbLf)
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
            End Try
        Next
    End Sub

    ' ================================================================ EXEC and stored procedures

    ''' <summary>An EXEC argument: its name (or Nothing) and its value as a PostgreSQL literal token.</summary>
    Public Class Arg
        Public Name As String
        Public Value As Tok
        Public Function Text() As String
            If Value Is Nothing Then Return Nothing
            If Value.Value IsNot Nothing Then Return Convert.ToString(Value.Value, Globalization.CultureInfo.InvariantCulture)
            If Value.Kind = TK.Str OrElse Value.Kind = TK.Word OrElse Value.Kind = TK.QIdent OrElse Value.Kind = TK.Num Then Return Value.Text
            Return Value.Text.Trim("'"c)
        End Function
    End Class

    Private Function ParseArgs(toks As List(Of Tok), a As Integer) As List(Of Arg)
        Dim r As New List(Of Arg)
        If a >= toks.Count Then Return r
        For Each part In Lexer.SplitCommas(toks, a, toks.Count - 1)
            If part.Count = 0 Then Continue For
            Dim g As New Arg
            Dim j = 0
            If part.Count > 2 AndAlso part(0).Kind = TK.Param AndAlso part(1).IsOp("=") Then g.Name = part(0).Text.ToLowerInvariant() : j = 2
            Dim rest = part.Skip(j).Where(Function(t) Not t.IsW("OUTPUT", "OUT")).ToList()
            If rest.Count = 1 Then
                Dim t = rest(0)
                If t.IsW("NULL") Then
                    g.Value = New Tok(TK.Raw, "NULL")
                ElseIf t.IsW("DEFAULT") Then
                    g.Value = Nothing
                ElseIf t.Kind = TK.Word OrElse t.Kind = TK.QIdent Then
                    g.Value = New Tok(TK.Str, t.Text)
                ElseIf t.Kind = TK.Param Then
                    Throw New SqlError(137, "Must declare the scalar variable """ & t.Text & """.", 15, True)
                Else
                    g.Value = t
                End If
            Else
                g.Value = New Tok(TK.Raw, "(" & Lexer.Join(rest) & ")")
            End If
            r.Add(g)
        Next
        Return r
    End Function

    Private Sub Exec(toks As List(Of Tok), level As Integer)
        Dim j = 1
        If j + 1 < toks.Count AndAlso toks(j).Kind = TK.Param AndAlso toks(j + 1).IsOp("=") Then j += 2
        If j >= toks.Count Then Throw New SqlError(102, "Incorrect syntax near 'EXEC'.", 15, True)
        Dim name = toks(j).Text
        Dim args = ParseArgs(toks, j + 1)
        CallProc(name, args, level)
    End Sub

    ''' <summary>Runs a procedure by name: a system procedure, or one kept by CREATE PROCEDURE.</summary>
    Public Sub CallProc(name As String, args As List(Of Arg), level As Integer)
        Select Case name.ToLowerInvariant()
            Case "sp_executesql"
                If args.Count = 0 Then Throw New SqlError(201, "Procedure or function 'sp_executesql' expects parameter '@statement', which was not supplied.")
                Dim ps As New Dictionary(Of String, Tok)
                For Each g In args.Skip(2)
                    If g.Name IsNot Nothing AndAlso g.Value IsNot Nothing Then ps(g.Name) = New Tok(TK.Raw, Lexer.Render(g.Value)) With {.Value = g.Value.Value}
                Next
                Dim saved = NoCount
                RunBatch(args(0).Text(), ps, Out, level + 1)
                NoCount = saved
                EndProc(level)
            Case "sp_attach_db"
                AttachDb(args(0).Text(), args.Skip(1).Select(Function(g) g.Text()).ToList())
                EndProc(level)
            Case "sp_detach_db"
                DetachDb(args(0).Text())
                EndProc(level)
            Case "sp_password"
                ' This always fails with 15151, whatever the arguments, and no password changes,
                ' where SQL Server changes the login's password.
                Throw New SqlError(15151, "Cannot alter the login 'sa', because it does not exist or you do not have permission.")
            ' Any other name, system procedures such as sp_who or sp_helpdb included, is looked up
            ' only among stored procedures, so those give error 2812 here.
            Case Else
                Dim pr As String = Nothing, body As String = Nothing, pname As String = Nothing
                Using cmd As New NpgsqlCommand("SELECT name, params, body FROM standin.objects WHERE lname = @l AND kind = 'P'", Conn)
                    cmd.Parameters.AddWithValue("l", name.ToLowerInvariant())
                    Using r = cmd.ExecuteReader()
                        If r.Read() Then pname = r.GetString(0) : pr = If(r.IsDBNull(1), "", r.GetString(1)) : body = r.GetString(2)
                    End Using
                End Using
                If body Is Nothing Then Throw New SqlError(2812, "Could not find stored procedure '" & name & "'.")
                Dim ps = BindParams(pname, pr, args)
                Dim saved = NoCount
                RunBatch(body, ps, Out, level + 1)
                NoCount = saved
                EndProc(level)
        End Select
    End Sub

    ''' <summary>An RPC request: sp_executesql with its parameters, or a procedure called by name.</summary>
    Public Sub RunRpc(name As String, values As List(Of KeyValuePair(Of String, Object)), output As IOutput)
        Out = output
        Try
            If name.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
                Dim ps As New Dictionary(Of String, Tok)
                For Each kv In values.Skip(2)
                    If kv.Key IsNot Nothing Then ps(kv.Key.ToLowerInvariant()) = LiteralTok(kv.Value)
                Next
                Dim saved = NoCount
                RunBatch(Convert.ToString(values(0).Value), ps, output, 1)
                NoCount = saved
                EndProc(0)
            Else
                Dim args As New List(Of Arg)
                For Each kv In values
                    args.Add(New Arg With {.Name = If(String.IsNullOrEmpty(kv.Key), Nothing, kv.Key.ToLowerInvariant()), .Value = LiteralTok(kv.Value)})
                Next
                CallProc(name, args, 0)
            End If
        Catch ex As BatchAbort
        Catch ex As Exception
            Dim e = Translate(ex, New List(Of Tok))
            Out.Message(True, e.Number, e.Cls, e.Message)
            Out.Done(&HFE, 0, 0, False, True)
        End Try
    End Sub

    ''' <summary>A parameter value as a PostgreSQL literal (strings stay untyped, as T-SQL converts them).</summary>
    Public Shared Function LiteralTok(v As Object) As Tok
        Dim inv = Globalization.CultureInfo.InvariantCulture
        Dim s As String
        If v Is Nothing OrElse TypeOf v Is DBNull Then
            s = "NULL"
        ElseIf TypeOf v Is String Then
            s = Lexer.Literal(CStr(v))
        ElseIf TypeOf v Is Boolean Then
            s = If(CBool(v), "1", "0")
        ElseIf TypeOf v Is DateTime Then
            s = "'" & CDate(v).ToString("yyyy-MM-dd HH:mm:ss.fff", inv) & "'"
        ElseIf TypeOf v Is Byte() Then
            s = "'\x" & Convert.ToHexString(CType(v, Byte())) & "'"
        ElseIf TypeOf v Is Guid Then
            s = "'" & v.ToString() & "'"
        ElseIf TypeOf v Is Double OrElse TypeOf v Is Single Then
            s = Convert.ToDouble(v).ToString("R", inv)
        Else
            s = Convert.ToString(v, inv)
        End If
        If s.StartsWith("-") Then s = "(" & s & ")"
        Return New Tok(TK.Raw, s) With {.Value = If(TypeOf v Is DBNull, Nothing, v)}
    End Function

    Private Sub EndProc(level As Integer)
        ' The return status is always 0, even after RETURN with a value, and no OUTPUT parameter
        ' values are sent back, where SQL Server returns both.
        Out.ReturnStatus(0)
        Out.Done(&HFE, 0, 0, False, False)
    End Sub

    ''' <summary>Matches EXEC arguments to the declared parameters: each becomes CAST(value AS type).</summary>
    Private Function BindParams(procName As String, decl As String, args As List(Of Arg)) As Dictionary(Of String, Tok)
        Dim ps As New Dictionary(Of String, Tok)
        Dim t = Lexer.Tokenize(decl)
        If t.Count > 0 AndAlso t(0).IsOp("(") AndAlso Lexer.Matching(t, 0) = t.Count - 1 Then t = t.GetRange(1, t.Count - 2)
        Dim i = 0
        ' Arguments beyond the declared parameters, and named ones that match no parameter, are
        ' ignored; SQL Server rejects such a call with an error about too many arguments or an
        ' unknown parameter.
        For Each d In Lexer.SplitCommas(t, 0, t.Count - 1)
            If d.Count < 2 OrElse d(0).Kind <> TK.Param Then Continue For
            Dim pn = d(0).Text.ToLowerInvariant()
            Dim k = 1
            If d(k).IsW("AS") Then k += 1
            Dim isText = False
            Dim ty = Rewriter.MapType(d, k, isText)
            Dim dflt As String = Nothing
            If k < d.Count AndAlso d(k).IsOp("=") Then dflt = Lexer.Join(d.Skip(k + 1).Where(Function(x) Not x.IsW("OUTPUT", "OUT", "READONLY")))
            Dim g = args.FirstOrDefault(Function(x) x.Name = pn)
            If g Is Nothing AndAlso i < args.Count AndAlso args(i).Name Is Nothing Then g = args(i)
            i += 1
            Dim v As String
            If g IsNot Nothing AndAlso g.Value IsNot Nothing Then
                v = Lexer.Render(g.Value)
            ElseIf dflt IsNot Nothing Then
                v = dflt
            Else
                Throw New SqlError(201, "Procedure or function '" & procName & "' expects parameter '" & d(0).Text & "', which was not supplied.")
            End If
            ps(pn) = New Tok(TK.Raw, "CAST(" & v & " AS " & ty & ")")
        Next
        Return ps
    End Function

    Private Sub StoreProc(toks As List(Of Tok), source As String, replace As Boolean)
        ' CREATE PROC[EDURE] name [params] [WITH ...] AS body
        Dim name = toks(2).Text
        Dim asAt = -1, depth = 0
        For j = 3 To toks.Count - 1
            If toks(j).IsOp("(") Then depth += 1
            If toks(j).IsOp(")") Then depth -= 1
            If depth = 0 AndAlso toks(j).IsW("AS") Then asAt = j : Exit For
        Next
        If asAt < 0 OrElse asAt + 1 >= toks.Count Then Throw New SqlError(102, "Incorrect syntax near '" & name & "'.", 15, True)
        Dim baseAt = toks(0).Pos
        Dim params = ""
        If asAt > 3 Then
            Dim endAt = asAt
            For j = 3 To asAt - 1
                If toks(j).IsW("WITH") Then endAt = j : Exit For
            Next
            If endAt > 3 Then params = source.Substring(toks(3).Pos - baseAt, toks(endAt - 1).EndPos - toks(3).Pos)
        End If
        ' The body is stored as text and not parsed until EXEC runs it, so syntax errors and
        ' unsupported statements appear only at call time; SQL Server checks the syntax at CREATE
        ' PROCEDURE.
        Dim body = source.Substring(toks(asAt + 1).Pos - baseAt)
        Dim exists = PgScalar("SELECT count(*) FROM standin.objects WHERE lname = @p0", name.ToLowerInvariant())
        If CLng(exists) > 0 AndAlso Not replace Then
            Throw New SqlError(2714, "There is already an object named '" & name & "' in the database.")
        End If
        Using cmd As New NpgsqlCommand("INSERT INTO standin.objects (lname, name, kind, params, body) VALUES (@l, @n, 'P', @p, @b) " &
                                       "ON CONFLICT (lname) DO UPDATE SET name = EXCLUDED.name, params = EXCLUDED.params, body = EXCLUDED.body, kind = 'P'", Conn)
            cmd.Parameters.AddWithValue("l", name.ToLowerInvariant())
            cmd.Parameters.AddWithValue("n", name)
            cmd.Parameters.AddWithValue("p", params)
            cmd.Parameters.AddWithValue("b", body)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ' ================================================================ errors

    ''' <summary>A PostgreSQL error in SQL Server's words and numbers.</summary>
    Private Function Translate(ex As Exception, toks As List(Of Tok)) As SqlError
        If TypeOf ex Is SqlError Then Return CType(ex, SqlError)
        Dim pe = TryCast(ex, PostgresException)
        If pe Is Nothing Then
            If Cfg.Verbose Then Console.Error.WriteLine(ex.ToString())
            Return New SqlError(50000, ex.Message)
        End If
        If Cfg.Verbose Then Console.Error.WriteLine("pg error " & pe.SqlState & ": " & pe.MessageText)
        Dim q = Quoted(pe.MessageText)
        Dim spelled = Spell(q, toks)
        Select Case pe.SqlState
            Case "42P01" : Return New SqlError(208, "Invalid object name '" & spelled & "'.", 16, True)
            Case "42703" : Return New SqlError(207, "Invalid column name '" & Spell(LastWord(q), toks) & "'.", 16, True)
            Case "42601" : Return New SqlError(102, "Incorrect syntax near '" & spelled & "'.", 15, True)
            Case "23505"
                Dim tbl = Spell(If(pe.TableName, ""), toks)
                ' Every unique violation is reported as error 2627 naming a PRIMARY KEY
                ' constraint; SQL Server says UNIQUE KEY for a unique constraint and uses error
                ' 2601 for a unique index.
                Return New SqlError(2627, "Violation of PRIMARY KEY constraint '" & pe.ConstraintName & "'. Cannot insert duplicate key in object 'dbo." & tbl & "'. The duplicate key value is " & KeyValue(pe.Detail) & ".", 14)
            Case "23502"
                Return New SqlError(515, "Cannot insert the value NULL into column '" & Spell(If(pe.ColumnName, ""), toks) & "', table '" & Db & ".dbo." & Spell(If(pe.TableName, ""), toks) & "'; column does not allow nulls. INSERT fails.")
            Case "23503" : Return New SqlError(547, "The statement conflicted with the FOREIGN KEY constraint """ & pe.ConstraintName & """.")
            Case "23514" : Return New SqlError(547, "The statement conflicted with the CHECK constraint """ & pe.ConstraintName & """.")
            Case "22001" : Return New SqlError(8152, "String or binary data would be truncated.")
            ' The message always names int as the target type, with the text quoted in
            ' PostgreSQL's message, whatever type the conversion aimed at.
            Case "22P02" : Return New SqlError(245, "Conversion failed when converting the varchar value '" & q & "' to data type int.", 16, True)
            ' The message always names numeric, whatever type overflowed.
            Case "22003" : Return New SqlError(8115, "Arithmetic overflow error converting expression to data type numeric.", 16, True)
            Case "22012" : Return New SqlError(8134, "Divide by zero error encountered.", 16, True)
            Case "22007", "22008" : Return New SqlError(241, "Conversion failed when converting date and/or time from character string.", 16, True)
            Case "42P07" : Return New SqlError(2714, "There is already an object named '" & spelled & "' in the database.")
            Case "42701" : Return New SqlError(2705, "Column names in each table must be unique. Column name '" & spelled & "' is specified more than once.")
            Case "42883"
                If pe.MessageText.StartsWith("operator") Then Return New SqlError(402, "The data types in the operator are incompatible: " & pe.MessageText & ".", 16, True)
                Return New SqlError(195, "'" & Spell(q.Split("("c)(0), toks) & "' is not a recognized built-in function name.", 15, True)
            Case "42804", "42846" : Return New SqlError(257, "Implicit conversion is not allowed: " & pe.MessageText & ".", 16, True)
            Case "3D000" : Return New SqlError(911, "Database '" & q & "' does not exist. Make sure that the name is entered correctly.", 16, True)
            Case "55006" : Return New SqlError(3702, "Cannot drop database """ & q & """ because it is currently in use.")
            Case "2BP01" : Return New SqlError(3729, "Cannot drop or alter '" & spelled & "' because it is referenced by another object.")
            Case "0A000" : Return New SqlError(5074, "The object depends on the column: " & pe.MessageText & ".")
        End Select
        ' Unmapped PostgreSQL errors pass on as error 50000 with PostgreSQL's own text, and end
        ' the batch only for class 42 states.
        Return New SqlError(50000, pe.MessageText, 16, pe.SqlState.StartsWith("42"))
    End Function

    Private Shared Function Quoted(msg As String) As String
        Dim a = msg.IndexOf(""""c)
        If a < 0 Then Return ""
        Dim b = msg.IndexOf(""""c, a + 1)
        If b < 0 Then Return msg.Substring(a + 1)
        Return msg.Substring(a + 1, b - a - 1)
    End Function

    Private Shared Function LastWord(s As String) As String
        Return s.Substring(s.LastIndexOf("."c) + 1)
    End Function

    ''' <summary>The spelling the statement used for a name PostgreSQL reports in lower case.</summary>
    Private Function Spell(lname As String, toks As List(Of Tok)) As String
        For Each t In toks
            If t.IsName() AndAlso String.Equals(t.Text, lname, StringComparison.OrdinalIgnoreCase) Then Return t.Text
        Next
        Dim s As String = Nothing
        If CatalogNames.TryGetValue(lname, s) Then Return s
        Return lname
    End Function

    Private Shared Function KeyValue(detail As String) As String
        ' Key (a)=(x) already exists.
        If detail Is Nothing Then Return "()"
        Dim a = detail.IndexOf(")=(")
        If a < 0 Then Return "()"
        Dim b = detail.LastIndexOf(")")
        Return "(" & detail.Substring(a + 3, Math.Max(0, b - a - 3)) & ")"
    End Function
End Class
