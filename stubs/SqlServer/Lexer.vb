' Stand-in for SQL Server: the T-SQL lexer and statement splitter.
' It cuts T-SQL text into tokens and the tokens into statements (T-SQL needs no semicolons),
' keeping IF/ELSE and BEGIN...END blocks, so Engine can run one statement at a time.
Imports System.Text

''' <summary>
''' Cuts T-SQL text into tokens, groups them into statements, and writes tokens back out as
''' PostgreSQL text, with names lower-cased and quoted where needed. SQL Server itself runs T-SQL
''' directly and does not rewrite it into another dialect.
''' </summary>
Public Enum TK
    Word      ' identifier or keyword, unquoted
    QIdent    ' [name] or "name" (Text holds the name)
    Str       ' 'text' or N'text' (Text holds the value)
    Num       ' 12, 12.50, 1e3
    Param     ' @name, @@name
    Op        ' punctuation and operators
    Raw       ' PostgreSQL text put in by the stand-in (parameter values)
End Enum

Public Class Tok
    Public Kind As TK
    Public Text As String
    Public Pos As Integer
    Public EndPos As Integer
    Public Value As Object          ' for Raw tokens made from parameter values

    Public Sub New(k As TK, t As String, Optional p As Integer = -1, Optional e As Integer = -1)
        Kind = k : Text = t : Pos = p : EndPos = e
    End Sub

    Public Function IsW(ParamArray words As String()) As Boolean
        If Kind <> TK.Word Then Return False
        For Each w In words
            If String.Equals(Text, w, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function

    Public Function IsOp(t As String) As Boolean
        Return Kind = TK.Op AndAlso Text = t
    End Function

    ''' <summary>True for a name: an unquoted word or a [quoted] one.</summary>
    Public Function IsName() As Boolean
        Return Kind = TK.Word OrElse Kind = TK.QIdent
    End Function

    Public Overrides Function ToString() As String
        Return Text
    End Function
End Class

''' <summary>A statement: a simple one (Toks), an IF (Toks = condition) or a BEGIN...END block.</summary>
Public Class Stmt
    Public Kind As String = "SIMPLE"
    Public Toks As New List(Of Tok)
    Public ThenS As Stmt
    Public ElseS As Stmt
    Public Body As New List(Of Stmt)

    ''' <summary>The statement's own text in the batch it came from.</summary>
    Public Function Source(batch As String) As String
        If Toks.Count = 0 Then Return ""
        Dim a = Toks(0).Pos, b = Toks(Toks.Count - 1).EndPos
        If a < 0 OrElse b < a Then Return Lexer.Join(Toks)
        Return batch.Substring(a, b - a)
    End Function
End Class

Public Module Lexer

    Public Function Tokenize(s As String) As List(Of Tok)
        Dim r As New List(Of Tok)
        Dim i = 0, n = s.Length
        While i < n
            Dim c = s(i)
            If Char.IsWhiteSpace(c) Then i += 1 : Continue While
            If c = "-"c AndAlso i + 1 < n AndAlso s(i + 1) = "-"c Then
                While i < n AndAlso s(i) <> ControlChars.Lf : i += 1 : End While
                Continue While
            End If
            If c = "/"c AndAlso i + 1 < n AndAlso s(i + 1) = "*"c Then
                Dim depth = 0
                Do
                    If i + 1 < n AndAlso s(i) = "/"c AndAlso s(i + 1) = "*"c Then depth += 1 : i += 2 : Continue Do
                    If i + 1 < n AndAlso s(i) = "*"c AndAlso s(i + 1) = "/"c Then depth -= 1 : i += 2 : If depth = 0 Then Exit Do Else Continue Do
                    i += 1
                Loop While i < n
                ' An unclosed block comment silently swallows the rest of the text here, while SQL
                ' Server stops with a missing end comment mark error.
                Continue While
            End If
            Dim st = i
            If c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso s(i + 1) = "'"c) Then
                If c <> "'"c Then i += 1
                i += 1
                Dim sb As New StringBuilder
                While i < n
                    If s(i) = "'"c Then
                        If i + 1 < n AndAlso s(i + 1) = "'"c Then sb.Append("'"c) : i += 2 : Continue While
                        Exit While
                    End If
                    sb.Append(s(i)) : i += 1
                End While
                ' An unclosed string literal takes the rest of the text as its value here, while
                ' SQL Server rejects the batch with an unclosed quotation mark error.
                i += 1
                r.Add(New Tok(TK.Str, sb.ToString(), st, Math.Min(i, n)))
                Continue While
            End If
            ' Double-quoted text is always read as a name here, while SQL Server reads it as a
            ' string literal when QUOTED_IDENTIFIER is OFF.
            If c = "["c OrElse c = """"c Then
                Dim close = If(c = "["c, "]"c, """"c)
                i += 1
                Dim sb As New StringBuilder
                While i < n
                    If s(i) = close Then
                        If i + 1 < n AndAlso s(i + 1) = close Then sb.Append(close) : i += 2 : Continue While
                        Exit While
                    End If
                    sb.Append(s(i)) : i += 1
                End While
                ' An unclosed [name] or "name" takes the rest of the text as the name here, while
                ' SQL Server reports an error.
                i += 1
                r.Add(New Tok(TK.QIdent, sb.ToString(), st, Math.Min(i, n)))
                Continue While
            End If
            If c = "0"c AndAlso i + 1 < n AndAlso (s(i + 1) = "x"c OrElse s(i + 1) = "X"c) Then
                i += 2
                While i < n AndAlso Uri.IsHexDigit(s(i)) : i += 1 : End While
                ' A 0x constant becomes a ready-made PostgreSQL bytea literal here, not a T-SQL
                ' binary constant.
                r.Add(New Tok(TK.Raw, "'\x" & s.Substring(st + 2, i - st - 2) & "'::bytea", st, i))
                Continue While
            End If
            If Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(s(i + 1))) Then
                While i < n AndAlso (Char.IsDigit(s(i)) OrElse s(i) = "."c) : i += 1 : End While
                If i < n AndAlso (s(i) = "e"c OrElse s(i) = "E"c) AndAlso i + 1 < n AndAlso (Char.IsDigit(s(i + 1)) OrElse ((s(i + 1) = "+"c OrElse s(i + 1) = "-"c) AndAlso i + 2 < n AndAlso Char.IsDigit(s(i + 2)))) Then
                    i += 2
                    While i < n AndAlso Char.IsDigit(s(i)) : i += 1 : End While
                End If
                r.Add(New Tok(TK.Num, s.Substring(st, i - st), st, i))
                Continue While
            End If
            If c = "@"c Then
                i += 1
                If i < n AndAlso s(i) = "@"c Then i += 1
                While i < n AndAlso IsWordChar(s(i)) : i += 1 : End While
                r.Add(New Tok(TK.Param, s.Substring(st, i - st), st, i))
                Continue While
            End If
            If Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c Then
                While i < n AndAlso IsWordChar(s(i)) : i += 1 : End While
                r.Add(New Tok(TK.Word, s.Substring(st, i - st), st, i))
                Continue While
            End If
            If i + 1 < n Then
                Dim two = s.Substring(i, 2)
                If two = ">=" OrElse two = "<=" OrElse two = "<>" OrElse two = "!=" OrElse two = "!<" OrElse two = "!>" OrElse two = "||" OrElse two = "::" Then
                    r.Add(New Tok(TK.Op, two, i, i + 2)) : i += 2 : Continue While
                End If
            End If
            r.Add(New Tok(TK.Op, c.ToString(), i, i + 1)) : i += 1
        End While
        Return r
    End Function

    Private Function IsWordChar(c As Char) As Boolean
        Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "#"c OrElse c = "$"c
    End Function

    ' ---------------------------------------------------------------- statements

    Private ReadOnly StartWords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "SELECT", "INSERT", "UPDATE", "DELETE", "CREATE", "ALTER", "DROP", "EXEC", "EXECUTE", "TRUNCATE",
        "DBCC", "IF", "ELSE", "BEGIN", "END", "SET", "DECLARE", "PRINT", "USE", "GRANT", "DENY", "REVOKE",
        "RETURN", "COMMIT", "ROLLBACK", "WHILE", "RAISERROR"}

    Public Function Parse(toks As List(Of Tok)) As List(Of Stmt)
        Dim i = 0
        Return ParseList(toks, i, False)
    End Function

    Private Function ParseList(toks As List(Of Tok), ByRef i As Integer, untilEnd As Boolean) As List(Of Stmt)
        Dim list As New List(Of Stmt)
        While i < toks.Count
            If toks(i).IsOp(";") Then i += 1 : Continue While
            If untilEnd AndAlso toks(i).IsW("END") Then i += 1 : Return list
            list.Add(ParseOne(toks, i))
        End While
        Return list
    End Function

    Private Function ParseOne(toks As List(Of Tok), ByRef i As Integer) As Stmt
        Dim t = toks(i)
        Dim nx = If(i + 1 < toks.Count, toks(i + 1), Nothing)
        If t.IsW("IF") Then
            Dim s As New Stmt With {.Kind = "IF"}
            i += 1
            Dim depth = 0
            While i < toks.Count
                Dim u = toks(i)
                If u.IsOp("(") Then depth += 1
                If u.IsOp(")") Then depth -= 1
                If depth = 0 AndAlso u.Kind = TK.Word AndAlso StartWords.Contains(u.Text) AndAlso s.Toks.Count > 0 Then Exit While
                s.Toks.Add(u) : i += 1
            End While
            If i < toks.Count Then s.ThenS = ParseOne(toks, i)
            While i < toks.Count AndAlso toks(i).IsOp(";") : i += 1 : End While
            If i < toks.Count AndAlso toks(i).IsW("ELSE") Then
                i += 1
                If i < toks.Count Then s.ElseS = ParseOne(toks, i)
            End If
            Return s
        End If
        If t.IsW("BEGIN") AndAlso Not (nx IsNot Nothing AndAlso nx.IsW("TRAN", "TRANSACTION", "DISTRIBUTED", "TRY", "CATCH")) Then
            i += 1
            Return New Stmt With {.Kind = "BLOCK", .Body = ParseList(toks, i, True)}
        End If
        Dim st As New Stmt
        If t.IsW("CREATE", "ALTER") AndAlso nx IsNot Nothing AndAlso nx.IsW("PROC", "PROCEDURE", "FUNCTION", "TRIGGER") Then
            While i < toks.Count : st.Toks.Add(toks(i)) : i += 1 : End While
            Return st
        End If
        ReadSimple(toks, i, st.Toks)
        Return st
    End Function

    Private Sub ReadSimple(toks As List(Of Tok), ByRef i As Integer, into As List(Of Tok))
        Dim k0 = toks(i).Text.ToUpperInvariant()
        into.Add(toks(i)) : i += 1
        Dim depth = 0, caseDepth = 0
        Dim setSeen = False, insertBody = False, cteMain = False
        While i < toks.Count
            Dim t = toks(i)
            If t.IsOp("(") Then depth += 1
            If t.IsOp(")") Then
                If depth = 0 Then Exit While
                depth -= 1
            End If
            If depth = 0 Then
                If t.IsOp(";") Then Exit While
                If t.IsW("CASE") Then caseDepth += 1
                If t.IsW("END") Then
                    If caseDepth = 0 Then Exit While
                    caseDepth -= 1
                ElseIf t.IsW("ELSE") Then
                    If caseDepth = 0 Then Exit While
                ElseIf t.IsW("VALUES") Then
                    insertBody = True
                ElseIf t.Kind = TK.Word AndAlso StartWords.Contains(t.Text) Then
                    Dim prev = toks(i - 1)
                    Dim nx = If(i + 1 < toks.Count, toks(i + 1), Nothing)
                    Dim goOn = False
                    Select Case t.Text.ToUpperInvariant()
                        Case "SELECT"
                            If prev.IsW("UNION", "ALL", "EXCEPT", "INTERSECT", "AS", "FOR") OrElse prev.IsOp("(") Then
                                goOn = True
                            ElseIf k0 = "INSERT" AndAlso Not insertBody Then
                                goOn = True : insertBody = True
                            ElseIf k0 = "WITH" AndAlso Not cteMain Then
                                goOn = True : cteMain = True
                            End If
                        Case "INSERT", "UPDATE", "DELETE"
                            If prev.IsW("ON", "FOR", "INSTEAD", "AFTER") OrElse prev.IsOp(",") Then
                                goOn = True
                            ElseIf k0 = "WITH" AndAlso Not cteMain Then
                                goOn = True : cteMain = True
                            End If
                        Case "SET"
                            If k0 = "UPDATE" AndAlso Not setSeen Then
                                goOn = True : setSeen = True
                            ElseIf k0 = "ALTER" OrElse prev.IsW("DELETE", "UPDATE") Then
                                goOn = True
                            End If
                        Case "ALTER", "DROP"
                            If k0 = "ALTER" AndAlso nx IsNot Nothing AndAlso nx.IsW("COLUMN", "CONSTRAINT") Then goOn = True
                        Case "EXEC", "EXECUTE"
                            If k0 = "INSERT" Then goOn = True : insertBody = True
                        Case "GRANT"
                            If prev.IsW("WITH") Then goOn = True
                    End Select
                    If Not goOn Then Exit While
                End If
            End If
            into.Add(t) : i += 1
        End While
    End Sub

    ' ---------------------------------------------------------------- output

    ''' <summary>PostgreSQL words that T-SQL lets a name be: they are quoted on the way out.</summary>
    Private ReadOnly PgOnlyReserved As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "limit", "offset", "returning", "window", "do", "only", "array", "analyse", "analyze", "lateral",
        "variadic", "placing", "symmetric", "asymmetric", "both", "leading", "trailing", "localtime",
        "localtimestamp", "initially", "deferrable", "verbose", "freeze", "ilike", "isnull", "notnull",
        "similar", "overlaps", "concurrently", "tablesample", "current_catalog", "current_role", "session_user"}

    ''' <summary>A name as PostgreSQL must see it: lower case, quoted where needed.</summary>
    Public Function PgName(name As String) As String
        Dim l = name.ToLowerInvariant()
        Dim simple = l.Length > 0 AndAlso (Char.IsLetter(l(0)) OrElse l(0) = "_"c)
        For Each ch In l
            If Not (Char.IsLetterOrDigit(ch) OrElse ch = "_"c) OrElse AscW(ch) > 127 Then simple = False
        Next
        If simple AndAlso Not PgOnlyReserved.Contains(l) Then Return l
        Return """" & l.Replace("""", """""") & """"
    End Function

    Public Function Literal(s As String) As String
        Return "'" & s.Replace(ChrW(0), "").Replace("'", "''") & "'"
    End Function

    Public Function Render(t As Tok) As String
        Select Case t.Kind
            Case TK.Word
                If PgOnlyReserved.Contains(t.Text) Then Return PgName(t.Text)
                Return t.Text
            Case TK.QIdent : Return PgName(t.Text)
            Case TK.Str : Return Literal(t.Text)
            Case TK.Op
                If t.Text = "!<" Then Return ">="
                If t.Text = "!>" Then Return "<="
                Return t.Text
            Case Else : Return t.Text
        End Select
    End Function

    Public Function Join(toks As IEnumerable(Of Tok)) As String
        Dim sb As New StringBuilder
        Dim prev As Tok = Nothing
        For Each t In toks
            If prev IsNot Nothing Then
                Dim glue = prev.IsOp(".") OrElse t.IsOp(".") OrElse t.IsOp(",") OrElse prev.IsOp("(") OrElse t.IsOp(")") OrElse
                           (t.IsOp("(") AndAlso prev.Kind = TK.Word) OrElse t.IsOp("::") OrElse prev.IsOp("::")
                If Not glue Then sb.Append(" "c)
            End If
            sb.Append(Render(t))
            prev = t
        Next
        Return sb.ToString()
    End Function

    ''' <summary>Index of the ")" matching the "(" at i.</summary>
    Public Function Matching(toks As List(Of Tok), i As Integer) As Integer
        Dim depth = 0
        For j = i To toks.Count - 1
            If toks(j).IsOp("(") Then depth += 1
            If toks(j).IsOp(")") Then
                depth -= 1
                If depth = 0 Then Return j
            End If
        Next
        Return toks.Count - 1
    End Function

    ''' <summary>Splits toks(a..b) on top-level commas.</summary>
    Public Function SplitCommas(toks As List(Of Tok), a As Integer, b As Integer) As List(Of List(Of Tok))
        Dim r As New List(Of List(Of Tok))
        Dim cur As New List(Of Tok)
        Dim depth = 0
        For j = a To b
            Dim t = toks(j)
            If t.IsOp("(") Then depth += 1
            If t.IsOp(")") Then depth -= 1
            If depth = 0 AndAlso t.IsOp(",") Then r.Add(cur) : cur = New List(Of Tok) : Continue For
            cur.Add(t)
        Next
        If cur.Count > 0 OrElse r.Count > 0 Then r.Add(cur)
        Return r
    End Function
End Module
