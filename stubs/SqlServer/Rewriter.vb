' Stand-in for SQL Server: the T-SQL to PostgreSQL rewriter.
' It rewrites only the T-SQL forms the program and its schema scripts send: dbo. and db..
' prefixes, [names], N'..', TOP n / TOP (100) PERCENT, ISNULL, CONVERT, CAST types, COUNT as int,
' DATEDIFF/DATEADD/DATEPART(unit, ...), IIF, CHARINDEX, string +, AS 'alias', table hints,
' DELETE without FROM, INSERT without INTO, and the DDL forms (CREATE TABLE with T-SQL types and
' IDENTITY, ALTER TABLE ADD / ALTER COLUMN, CREATE VIEW, CREATE INDEX).
' LEN, GETDATE, YEAR, MONTH, DAY, LEFT, RIGHT, DB_NAME and OBJECT_ID stay calls: Engine.Setup
' creates them as PostgreSQL functions in every database.

Public Class Rewriter
    ''' <summary>Aliases seen (lower case to spelling), to give result columns their case back.</summary>
    Public Aliases As New Dictionary(Of String, String)
    ''' <summary>Every name used in the statement (lower case to spelling).</summary>
    Public Names As New Dictionary(Of String, String)

    Public Const Collation As String = "ci"

    ' ---------------------------------------------------------------- names

    ''' <summary>Drops dbo. and database prefixes: dbo.t, master..t, db.dbo.t become t.</summary>
    Public Shared Function StripPrefixes(toks As List(Of Tok)) As List(Of Tok)
        Dim r As New List(Of Tok)
        Dim i = 0
        While i < toks.Count
            Dim t = toks(i)
            If t.IsName() AndAlso i + 2 < toks.Count AndAlso toks(i + 1).IsOp(".") AndAlso toks(i + 2).IsOp(".") Then
                i += 3 : Continue While
            End If
            If t.IsName() AndAlso String.Equals(t.Text, "dbo", StringComparison.OrdinalIgnoreCase) AndAlso
               i + 1 < toks.Count AndAlso toks(i + 1).IsOp(".") AndAlso i + 2 < toks.Count AndAlso toks(i + 2).IsName() Then
                If r.Count >= 2 AndAlso r(r.Count - 1).IsOp(".") AndAlso r(r.Count - 2).IsName() Then r.RemoveRange(r.Count - 2, 2)
                i += 2 : Continue While
            End If
            r.Add(t) : i += 1
        End While
        Return r
    End Function

    ' ---------------------------------------------------------------- types

    ''' <summary>Reads a T-SQL type at toks(i) and returns the PostgreSQL type. isText tells a string type.</summary>
    Public Shared Function MapType(toks As List(Of Tok), ByRef i As Integer, ByRef isText As Boolean) As String
        Dim name = toks(i).Text.ToLowerInvariant()
        i += 1
        If name = "double" AndAlso i < toks.Count AndAlso toks(i).IsW("precision") Then i += 1
        Dim args As New List(Of String)
        If i < toks.Count AndAlso toks(i).IsOp("(") Then
            Dim k = Lexer.Matching(toks, i)
            For j = i + 1 To k - 1
                If Not toks(j).IsOp(",") Then args.Add(toks(j).Text.ToLowerInvariant())
            Next
            i = k + 1
        End If
        Dim a0 = If(args.Count > 0, args(0), "")
        isText = False
        Select Case name
            Case "char", "nchar", "character"
                isText = True
                ' A char or varchar with no length becomes length 1 here in every context. SQL
                ' Server uses 30 inside CAST and CONVERT, so CAST(123 AS varchar) gives '123'
                ' there but only its first character here.
                Return "char(" & If(a0 = "", "1", a0) & ")"
            Case "varchar", "nvarchar", "sysname"
                isText = True
                If name = "sysname" Then Return "varchar(128)"
                If a0 = "" Then Return "varchar(1)"
                If a0 = "max" Then Return "text"
                Return "varchar(" & a0 & ")"
            Case "text", "ntext"
                isText = True
                Return "text"
            Case "int", "integer" : Return "integer"
            ' tinyint becomes smallint, so values below 0 or above 255 are stored here without
            ' error, while SQL Server rejects them for tinyint.
            Case "smallint", "tinyint" : Return "smallint"
            Case "bigint" : Return "bigint"
            Case "bit" : Return "boolean"
            Case "decimal", "numeric", "dec"
                If args.Count = 0 Then Return "numeric(18,0)"
                Return "numeric(" & a0 & "," & If(args.Count > 1, args(1), "0") & ")"
            Case "money" : Return "numeric(19,4)"
            Case "smallmoney" : Return "numeric(10,4)"
            Case "float"
                If a0 <> "" AndAlso Val(a0) <= 24 Then Return "real"
                Return "double precision"
            Case "double" : Return "double precision"
            Case "real" : Return "real"
            Case "datetime" : Return "timestamp(3)"
            Case "smalldatetime" : Return "timestamp(0)"
            Case "datetime2" : Return "timestamp"
            Case "date" : Return "date"
            Case "time" : Return "time"
            Case "uniqueidentifier" : Return "uuid"
            ' timestamp and rowversion become a plain bytea column that holds whatever is written
            ' to it, or null. SQL Server fills such a column itself and changes it on every insert
            ' and update.
            Case "binary", "varbinary", "image", "timestamp", "rowversion" : Return "bytea"
            Case Else
                Return name & If(args.Count > 0, "(" & String.Join(",", args) & ")", "")
        End Select
    End Function

    ' ---------------------------------------------------------------- expressions and queries

    ''' <summary>Rewrites a whole DML statement (SELECT, INSERT, UPDATE, DELETE, WITH).</summary>
    Public Function Dml(toks As List(Of Tok)) As String
        Dim t = New List(Of Tok)(toks)
        If t.Count > 1 AndAlso t(0).IsW("DELETE") AndAlso Not t(1).IsW("FROM") AndAlso Not t(1).IsW("TOP") Then
            t.Insert(1, New Tok(TK.Word, "FROM"))
        End If
        If t.Count > 1 AndAlso t(0).IsW("INSERT") AndAlso Not t(1).IsW("INTO") Then
            t.Insert(1, New Tok(TK.Word, "INTO"))
        End If
        Return Lexer.Join(Rw(t, 0, t.Count - 1))
    End Function

    Public Function Expr(toks As List(Of Tok)) As String
        Return Lexer.Join(Rw(toks, 0, toks.Count - 1))
    End Function

    Private Shared ReadOnly Hints As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "NOLOCK", "READUNCOMMITTED", "ROWLOCK", "UPDLOCK", "HOLDLOCK", "TABLOCK", "TABLOCKX", "NOEXPAND", "INDEX", "READPAST", "XLOCK", "PAGLOCK"}

    Private Shared ReadOnly Units As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"year", "year"}, {"yy", "year"}, {"yyyy", "year"}, {"quarter", "quarter"}, {"qq", "quarter"}, {"q", "quarter"},
        {"month", "month"}, {"mm", "month"}, {"m", "month"}, {"dayofyear", "dayofyear"}, {"dy", "dayofyear"}, {"y", "dayofyear"},
        {"day", "day"}, {"dd", "day"}, {"d", "day"}, {"week", "week"}, {"wk", "week"}, {"ww", "week"},
        {"weekday", "weekday"}, {"dw", "weekday"}, {"hour", "hour"}, {"hh", "hour"}, {"minute", "minute"}, {"mi", "minute"},
        {"n", "minute"}, {"second", "second"}, {"ss", "second"}, {"s", "second"}, {"millisecond", "millisecond"}, {"ms", "millisecond"}}

    ''' <summary>Rewrites toks(a..b); a "TOP n" found at this level becomes a LIMIT at its end.</summary>
    Public Function Rw(toks As List(Of Tok), a As Integer, b As Integer) As List(Of Tok)
        Dim r As New List(Of Tok)
        Dim limit As List(Of Tok) = Nothing
        Dim j = a
        While j <= b
            Dim t = toks(j)
            Dim nx = If(j + 1 <= b, toks(j + 1), Nothing)
            If t.IsName() Then
                Dim key = t.Text.ToLowerInvariant()
                If Not Names.ContainsKey(key) AndAlso Not (nx IsNot Nothing AndAlso nx.IsOp("(")) Then Names(key) = t.Text
            End If
            ' TOP n [PERCENT] [WITH TIES]
            If t.IsW("TOP") AndAlso r.Count > 0 AndAlso r(r.Count - 1).IsW("SELECT", "DISTINCT", "ALL") AndAlso nx IsNot Nothing Then
                Dim e As List(Of Tok)
                Dim k As Integer
                If nx.IsOp("(") Then
                    k = Lexer.Matching(toks, j + 1)
                    e = Rw(toks, j + 2, k - 1)
                Else
                    k = j + 1
                    e = New List(Of Tok) From {nx}
                End If
                j = k + 1
                Dim percent = False
                ' A PERCENT top drops the limit entirely, so TOP 10 PERCENT returns every row here
                ' rather than a tenth as in SQL Server. WITH TIES is skipped, so rows tied with
                ' the last row are not added.
                If j <= b AndAlso toks(j).IsW("PERCENT") Then percent = True : j += 1
                If j + 1 <= b AndAlso toks(j).IsW("WITH") AndAlso toks(j + 1).IsW("TIES") Then j += 2
                If Not percent Then limit = e
                Continue While
            End If
            ' table hints: WITH (NOLOCK)
            If t.IsW("WITH") AndAlso nx IsNot Nothing AndAlso nx.IsOp("(") AndAlso j + 2 <= b AndAlso Hints.Contains(toks(j + 2).Text) Then
                ' Table hints are removed, so the locking behaviour SQL Server gives NOLOCK,
                ' UPDLOCK, HOLDLOCK and the like does not apply here.
                j = Lexer.Matching(toks, j + 1) + 1
                Continue While
            End If
            ' AS 'alias' and alias spelling
            If t.IsW("AS") AndAlso nx IsNot Nothing AndAlso (nx.IsName() OrElse nx.Kind = TK.Str) Then
                Aliases(nx.Text.ToLowerInvariant()) = nx.Text
                r.Add(t)
                r.Add(If(nx.Kind = TK.Str, New Tok(TK.QIdent, nx.Text), nx))
                j += 2 : Continue While
            End If
            ' The + becomes || only when a string literal stands next to it. Two string columns
            ' joined with + are passed on as + rather than rewritten, while SQL Server
            ' concatenates them.
            If t.IsOp("+") AndAlso ((nx IsNot Nothing AndAlso nx.Kind = TK.Str) OrElse (r.Count > 0 AndAlso r(r.Count - 1).Kind = TK.Str)) Then
                r.Add(New Tok(TK.Op, "||")) : j += 1 : Continue While
            End If
            If t.Kind = TK.Param AndAlso t.Text.Equals("@@IDENTITY", StringComparison.OrdinalIgnoreCase) Then
                r.Add(New Tok(TK.Raw, "lastval()")) : j += 1 : Continue While
            End If
            If t.IsOp("(") Then
                Dim k = Math.Min(Lexer.Matching(toks, j), b)
                r.Add(t)
                r.AddRange(Rw(toks, j + 1, k - 1))
                If toks(k).IsOp(")") Then r.Add(toks(k))
                j = k + 1 : Continue While
            End If
            If t.Kind = TK.Word AndAlso nx IsNot Nothing AndAlso nx.IsOp("(") Then
                Dim k = Math.Min(Lexer.Matching(toks, j + 1), b)
                r.AddRange(Func(t, toks, j + 2, k - 1))
                j = k + 1 : Continue While
            End If
            r.Add(t) : j += 1
        End While
        If limit IsNot Nothing Then
            r.Add(New Tok(TK.Raw, "LIMIT"))
            r.AddRange(limit)
        End If
        Return r
    End Function

    Private Function Args(toks As List(Of Tok), a As Integer, b As Integer) As List(Of List(Of Tok))
        Dim r As New List(Of List(Of Tok))
        If b < a Then Return r
        For Each part In Lexer.SplitCommas(toks, a, b)
            r.Add(Rw(part, 0, part.Count - 1))
        Next
        Return r
    End Function

    Private Shared Function W(s As String) As Tok
        Return New Tok(TK.Word, s)
    End Function
    Private Shared Function O(s As String) As Tok
        Return New Tok(TK.Op, s)
    End Function

    Private Shared Function Call1(name As String, parts As List(Of List(Of Tok))) As List(Of Tok)
        Dim r As New List(Of Tok) From {W(name), O("(")}
        For p = 0 To parts.Count - 1
            If p > 0 Then r.Add(O(","))
            r.AddRange(parts(p))
        Next
        r.Add(O(")"))
        Return r
    End Function

    ''' <summary>A function call name(toks(a..b)).</summary>
    Private Function Func(name As Tok, toks As List(Of Tok), a As Integer, b As Integer) As List(Of Tok)
        Dim n = name.Text.ToUpperInvariant()
        Select Case n
            Case "ISNULL"
                Return Call1("COALESCE", Args(toks, a, b))
            Case "DATEDIFF", "DATEADD", "DATEPART", "DATENAME"
                Dim ps = Args(toks, a, b)
                If ps.Count > 0 AndAlso ps(0).Count = 1 AndAlso Units.ContainsKey(ps(0)(0).Text) Then
                    ps(0) = New List(Of Tok) From {New Tok(TK.Str, Units(ps(0)(0).Text))}
                End If
                Return Call1(n.ToLowerInvariant(), ps)
            Case "COUNT"
                Dim r As New List(Of Tok) From {W("CAST"), O("(")}
                r.AddRange(Call1("COUNT", New List(Of List(Of Tok)) From {Rw(toks, a, b)}))
                r.Add(W("AS")) : r.Add(W("integer")) : r.Add(O(")"))
                Return r
            Case "CAST"
                Dim asAt = -1, depth = 0
                For j = a To b
                    If toks(j).IsOp("(") Then depth += 1
                    If toks(j).IsOp(")") Then depth -= 1
                    If depth = 0 AndAlso toks(j).IsW("AS") Then asAt = j
                Next
                If asAt < 0 Then Exit Select
                Dim k = asAt + 1, isText = False
                Dim ty = MapType(toks, k, isText)
                Dim r As New List(Of Tok) From {W("CAST"), O("(")}
                r.AddRange(Rw(toks, a, asAt - 1))
                r.Add(W("AS")) : r.Add(New Tok(TK.Raw, ty)) : r.Add(O(")"))
                Return r
            Case "CONVERT"
                Dim parts = Lexer.SplitCommas(toks, a, b)
                If parts.Count < 2 Then Exit Select
                Dim k = 0, isText = False
                Dim ty = MapType(parts(0), k, isText)
                Dim e = Rw(parts(1), 0, parts(1).Count - 1)
                Dim r As New List(Of Tok)
                If isText AndAlso parts.Count > 2 Then
                    Dim fmt As String = Nothing
                    Select Case parts(2)(0).Text
                        Case "112" : fmt = "YYYYMMDD"
                        Case "103" : fmt = "DD/MM/YYYY"
                        Case "101" : fmt = "MM/DD/YYYY"
                        Case "120", "20" : fmt = "YYYY-MM-DD HH24:MI:SS"
                        Case "108", "8" : fmt = "HH24:MI:SS"
                        Case "23" : fmt = "YYYY-MM-DD"
                    End Select
                    If fmt IsNot Nothing Then
                        Dim p2 As New List(Of Tok) From {New Tok(TK.Str, fmt)}
                        r.Add(W("CAST")) : r.Add(O("("))
                        r.AddRange(Call1("to_char", New List(Of List(Of Tok)) From {e, p2}))
                        r.Add(W("AS")) : r.Add(New Tok(TK.Raw, ty)) : r.Add(O(")"))
                        Return r
                    End If
                End If
                ' A CONVERT style outside the six listed above, or a style on a non-text target,
                ' is dropped here and the value gets a plain cast. SQL Server formats the value by
                ' the style.
                r.Add(W("CAST")) : r.Add(O("("))
                r.AddRange(e)
                r.Add(W("AS")) : r.Add(New Tok(TK.Raw, ty)) : r.Add(O(")"))
                Return r
            Case "IIF"
                Dim ps = Args(toks, a, b)
                If ps.Count <> 3 Then Exit Select
                Dim r As New List(Of Tok) From {W("CASE"), W("WHEN")}
                r.AddRange(ps(0)) : r.Add(W("THEN")) : r.AddRange(ps(1)) : r.Add(W("ELSE")) : r.AddRange(ps(2)) : r.Add(W("END"))
                Return r
            Case "CHARINDEX"
                Dim ps = Args(toks, a, b)
                If ps.Count < 2 Then Exit Select
                ' CHARINDEX's third argument is dropped here, so CHARINDEX('a', s, 5) searches
                ' from the first character. SQL Server starts the search at position 5.
                Return Call1("strpos", New List(Of List(Of Tok)) From {ps(1), ps(0)})
            Case "SPACE"
                Dim ps = Args(toks, a, b)
                ps.Insert(0, New List(Of Tok) From {New Tok(TK.Str, " ")})
                Return Call1("repeat", ps)
            Case "REPLICATE" : Return Call1("repeat", Args(toks, a, b))
            Case "DATALENGTH" : Return Call1("octet_length", Args(toks, a, b))
            Case "NEWID" : Return Call1("gen_random_uuid", Args(toks, a, b))
            ' IDENT_CURRENT's table argument is ignored. Both names become lastval(), the last
            ' sequence value of the session on any table. In SQL Server, SCOPE_IDENTITY stays
            ' within the current scope and IDENT_CURRENT reports the named table.
            Case "SCOPE_IDENTITY", "IDENT_CURRENT" : Return Call1("lastval", New List(Of List(Of Tok)))
        End Select
        Dim res As New List(Of Tok) From {name, O("(")}
        If b >= a Then res.AddRange(Rw(toks, a, b))
        res.Add(O(")"))
        Return res
    End Function

    ' ---------------------------------------------------------------- DDL

    Private Shared Sub SkipIndexOptions(toks As List(Of Tok), ByRef j As Integer, b As Integer)
        Do
            If j <= b AndAlso toks(j).IsW("WITH") AndAlso j + 1 <= b AndAlso toks(j + 1).IsOp("(") Then
                j = Lexer.Matching(toks, j + 1) + 1
            ElseIf j + 1 <= b AndAlso toks(j).IsW("ON") AndAlso toks(j + 1).IsName() AndAlso
                   Not (j + 2 <= b AndAlso toks(j + 2).IsOp("(")) Then
                j += 2
            ElseIf j + 1 <= b AndAlso toks(j).IsW("TEXTIMAGE_ON") Then
                j += 2
            Else
                Exit Do
            End If
        Loop
    End Sub

    ''' <summary>One column definition or table constraint of CREATE TABLE / ALTER TABLE ADD.</summary>
    Public Function Element(e As List(Of Tok), ByRef colName As String) As String
        colName = Nothing
        If e.Count = 0 Then Return ""
        Dim out As New List(Of Tok)
        Dim j = 0
        Dim first = e(0)
        If first.IsW("CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK", "INDEX") Then
            While j < e.Count
                Dim t = e(j)
                If t.IsW("CLUSTERED", "NONCLUSTERED") Then j += 1 : Continue While
                If t.IsW("ASC", "DESC") Then j += 1 : Continue While
                If t.IsW("WITH", "ON", "TEXTIMAGE_ON") AndAlso Not (t.IsW("ON") AndAlso j + 1 < e.Count AndAlso e(j + 1).IsW("DELETE", "UPDATE")) Then
                    Dim k = j
                    SkipIndexOptions(e, k, e.Count - 1)
                    If k > j Then j = k : Continue While
                End If
                If t.IsW("CHECK") AndAlso j + 1 < e.Count AndAlso e(j + 1).IsOp("(") Then
                    Dim k = Lexer.Matching(e, j + 1)
                    out.Add(RawT("CHECK (" & Lexer.Join(Rw(e, j + 2, k - 1)) & ")"))
                    j = k + 1 : Continue While
                End If
                out.Add(t) : j += 1
            End While
            Return Lexer.Join(out)
        End If
        ' a column
        colName = first.Text
        Names(colName.ToLowerInvariant()) = colName
        out.Add(RawT(Lexer.PgName(colName)))
        j = 1
        Dim isText = False
        If j < e.Count AndAlso e(j).IsName() AndAlso Not e(j).IsW("AS") Then out.Add(RawT(MapType(e, j, isText)))
        Dim collated = False
        While j < e.Count
            Dim t = e(j)
            If t.IsW("IDENTITY") Then
                Dim seed = "1", inc = "1"
                If j + 1 < e.Count AndAlso e(j + 1).IsOp("(") Then
                    Dim k = Lexer.Matching(e, j + 1)
                    Dim ps = Lexer.SplitCommas(e, j + 2, k - 1)
                    If ps.Count > 0 Then seed = Lexer.Join(ps(0))
                    If ps.Count > 1 Then inc = Lexer.Join(ps(1))
                    j = k + 1
                Else
                    j += 1
                End If
                ' GENERATED BY DEFAULT lets an INSERT supply its own value for the identity column
                ' at any time. SQL Server rejects such a value unless IDENTITY_INSERT is ON for
                ' the table.
                out.Add(RawT("GENERATED BY DEFAULT AS IDENTITY (START WITH " & seed & " INCREMENT BY " & inc & ")"))
                Continue While
            End If
            If t.IsW("COLLATE") AndAlso j + 1 < e.Count Then
                ' Any collation the script names is replaced by ci. A collation SQL Server would
                ' apply, such as a case-sensitive one, is not kept.
                out.Add(RawT("COLLATE " & Collation)) : collated = True : j += 2 : Continue While
            End If
            If t.IsW("CLUSTERED", "NONCLUSTERED", "ROWGUIDCOL", "SPARSE") Then j += 1 : Continue While
            If t.IsW("NOT") AndAlso j + 2 < e.Count AndAlso e(j + 1).IsW("FOR") AndAlso e(j + 2).IsW("REPLICATION") Then j += 3 : Continue While
            If t.IsW("DEFAULT") Then
                ' DEFAULT takes one term: a literal, a (parenthesised) expression or a call
                Dim k = j + 1
                Dim startK = k
                If k < e.Count AndAlso e(k).IsOp("-") Then k += 1
                If k < e.Count AndAlso e(k).IsOp("(") Then
                    k = Lexer.Matching(e, k) + 1
                ElseIf k + 1 < e.Count AndAlso e(k + 1).IsOp("(") Then
                    k = Lexer.Matching(e, k + 1) + 1
                Else
                    k += 1
                End If
                out.Add(RawT("DEFAULT " & Lexer.Join(Rw(e, startK, k - 1))))
                j = k : Continue While
            End If
            If t.IsW("CHECK") AndAlso j + 1 < e.Count AndAlso e(j + 1).IsOp("(") Then
                Dim k = Lexer.Matching(e, j + 1)
                out.Add(RawT("CHECK (" & Lexer.Join(Rw(e, j + 2, k - 1)) & ")"))
                j = k + 1 : Continue While
            End If
            out.Add(t) : j += 1
        End While
        If isText AndAlso Not collated Then out.Insert(2, RawT("COLLATE " & Collation))
        Return Lexer.Join(out)
    End Function

    Private Shared Function RawT(s As String) As Tok
        Return New Tok(TK.Raw, s)
    End Function

    ''' <summary>CREATE TABLE name (...). Returns the PostgreSQL statement; TableName gets the name.</summary>
    Public Function CreateTable(toks As List(Of Tok), ByRef tableName As String) As String
        ' CREATE TABLE name ( ... ) [ON ...]
        Dim j = 2
        tableName = toks(j).Text
        Names(tableName.ToLowerInvariant()) = tableName
        j += 1
        If j >= toks.Count OrElse Not toks(j).IsOp("(") Then Return Nothing
        Dim k = Lexer.Matching(toks, j)
        Dim parts As New List(Of String)
        For Each e In Lexer.SplitCommas(toks, j + 1, k - 1)
            Dim c As String = Nothing
            parts.Add(Element(e, c))
        Next
        Return "CREATE TABLE " & Lexer.PgName(tableName) & " (" & String.Join(", ", parts) & ")"
    End Function

    ''' <summary>ALTER TABLE name ADD/ALTER COLUMN/DROP ... Returns the PostgreSQL statement.</summary>
    Public Function AlterTable(toks As List(Of Tok), ByRef tableName As String, ByRef alteredColumn As Boolean) As String
        Dim j = 2
        tableName = toks(j).Text
        Dim tname = Lexer.PgName(tableName)
        j += 1
        If j + 1 < toks.Count AndAlso toks(j).IsW("WITH") AndAlso toks(j + 1).IsW("CHECK", "NOCHECK") Then j += 2
        If j >= toks.Count Then Return Nothing
        Dim verb = toks(j)
        If verb.IsW("ADD") Then
            j += 1
            Dim acts As New List(Of String)
            For Each e In Lexer.SplitCommas(toks, j, toks.Count - 1)
                ' ADD CONSTRAINT df DEFAULT x FOR col
                Dim forAt = e.FindIndex(Function(x) x.IsW("FOR"))
                If e.Count > 3 AndAlso e(0).IsW("CONSTRAINT") AndAlso e(2).IsW("DEFAULT") AndAlso forAt > 3 Then
                    acts.Add("ALTER COLUMN " & Lexer.PgName(e(forAt + 1).Text) & " SET DEFAULT " & Lexer.Join(Rw(e, 3, forAt - 1)))
                    Continue For
                End If
                Dim c As String = Nothing
                Dim el = Element(e, c)
                acts.Add(If(c Is Nothing, "ADD " & el, "ADD COLUMN " & el))
            Next
            Return "ALTER TABLE " & tname & " " & String.Join(", ", acts)
        End If
        If verb.IsW("ALTER") AndAlso j + 2 < toks.Count AndAlso toks(j + 1).IsW("COLUMN") Then
            alteredColumn = True
            Dim col = Lexer.PgName(toks(j + 2).Text)
            Dim k = j + 3, isText = False
            Dim ty = MapType(toks, k, isText)
            Dim s = "ALTER TABLE " & tname & " ALTER COLUMN " & col & " TYPE " & ty & If(isText, " COLLATE " & Collation, "") &
                    " USING CAST(CAST(" & col & " AS text) AS " & ty & ")"
            While k < toks.Count
                If toks(k).IsW("NOT") AndAlso k + 1 < toks.Count AndAlso toks(k + 1).IsW("NULL") Then
                    s &= ", ALTER COLUMN " & col & " SET NOT NULL" : k += 2 : Continue While
                End If
                If toks(k).IsW("NULL") Then s &= ", ALTER COLUMN " & col & " DROP NOT NULL"
                k += 1
            End While
            Return s
        End If
        If verb.IsW("DROP") Then
            j += 1
            Dim acts As New List(Of String)
            Dim what = "COLUMN"
            For Each e In Lexer.SplitCommas(toks, j, toks.Count - 1)
                Dim p = 0
                If e.Count > 0 AndAlso e(0).IsW("COLUMN", "CONSTRAINT") Then what = e(0).Text.ToUpperInvariant() : p = 1
                If p < e.Count Then acts.Add("DROP " & what & " " & Lexer.PgName(e(p).Text))
            Next
            Return "ALTER TABLE " & tname & " " & String.Join(", ", acts)
        End If
        ' Enabling or disabling constraint checks does nothing here. This covers the WITH CHECK or
        ' WITH NOCHECK skipped earlier and the CHECK or NOCHECK CONSTRAINT forms, which return an
        ' empty statement. PostgreSQL constraints keep checking as defined, where SQL Server would
        ' switch them.
        If verb.IsW("CHECK", "NOCHECK") Then Return ""
        Return "ALTER TABLE " & tname & " " & Lexer.Join(Rw(toks, j, toks.Count - 1))
    End Function

    ''' <summary>CREATE/ALTER VIEW name [(cols)] [WITH ...] AS select.</summary>
    Public Function CreateView(toks As List(Of Tok), ByRef viewName As String) As String
        Dim j = 2
        viewName = toks(j).Text
        Names(viewName.ToLowerInvariant()) = viewName
        j += 1
        Dim cols = ""
        If j < toks.Count AndAlso toks(j).IsOp("(") Then
            Dim k = Lexer.Matching(toks, j)
            Dim cl As New List(Of String)
            For m = j + 1 To k - 1
                If toks(m).IsName() Then
                    Aliases(toks(m).Text.ToLowerInvariant()) = toks(m).Text
                    cl.Add(Lexer.PgName(toks(m).Text))
                End If
            Next
            cols = " (" & String.Join(", ", cl) & ")"
            j = k + 1
        End If
        While j < toks.Count AndAlso Not toks(j).IsW("AS") : j += 1 : End While
        If j >= toks.Count Then Return Nothing
        Dim body = toks.GetRange(j + 1, toks.Count - j - 1)
        Return "CREATE VIEW " & Lexer.PgName(viewName) & cols & " AS " & Dml(body)
    End Function

    ''' <summary>CREATE [UNIQUE] [CLUSTERED] INDEX name ON table (cols) [INCLUDE (...)] [WITH ...] [ON ...].</summary>
    Public Function CreateIndex(toks As List(Of Tok)) As String
        Dim j = 1
        Dim uniq = False
        While j < toks.Count AndAlso Not toks(j).IsW("INDEX")
            If toks(j).IsW("UNIQUE") Then uniq = True
            j += 1
        End While
        If j + 3 >= toks.Count Then Return Nothing
        Dim ixName = toks(j + 1).Text
        Dim table = toks(j + 3).Text
        j += 4
        If j >= toks.Count OrElse Not toks(j).IsOp("(") Then Return Nothing
        Dim k = Lexer.Matching(toks, j)
        Dim cols As New List(Of Tok)
        For m = j + 1 To k - 1
            cols.Add(toks(m))
        Next
        Dim s = "CREATE " & If(uniq, "UNIQUE ", "") & "INDEX " & Lexer.PgName(table & "_" & ixName) & " ON " & Lexer.PgName(table) & " (" & Lexer.Join(cols) & ")"
        j = k + 1
        If j + 1 < toks.Count AndAlso toks(j).IsW("INCLUDE") Then
            Dim k2 = Lexer.Matching(toks, j + 1)
            s &= " INCLUDE (" & Lexer.Join(toks.GetRange(j + 2, k2 - j - 2)) & ")"
        End If
        ' Anything after the column list or INCLUDE, such as a WHERE filter, is not carried over.
        ' A filtered UNIQUE index therefore enforces uniqueness over all rows here.
        Return s
    End Function
End Class
