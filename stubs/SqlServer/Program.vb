' Stand-in for SQL Server: the program's entry point.
'
' Server:  SqlServer [--port 1433] [--password P] [--pg "Host=/var/run/postgresql"]
'                    [--data DIR] [--verbose]
'   Listens for TDS on 127.0.0.1 (port 1433 unless --port), accepts the login sa with the password
'   given by --password (default: env CXC_SQLPASSWORD, else Cxc.Prueba1), and serves every SQL Server database from the PostgreSQL database of the same
'   name (spelled as created; logins find it whatever the case). --pg is the Npgsql connection string
'   without a database (default: env CXC_PG, else the unix socket as the user running it). --data is the folder that stands for
'   the server's data folder (made at start if missing): sp_detach_db writes <db>_Data.MDF and <db>_Log.LDF there (one line naming
'   the database), and sp_attach_db of a new name makes a copy of the database its file names.
'   --verbose logs every statement and its PostgreSQL form to stderr.
'
' Script:  SqlServer apply <database> <file.sql> [--pg ...] [--verbose]
'   Creates the PostgreSQL database if missing, splits the file on GO lines and runs each batch through
'   the same rewriter as the server. Errors go to stderr; the exit code is 1 when any batch failed.
'
'          SqlServer drop <database> [--pg ...]
'   Drops the database (for making a set again from scratch).
Imports System.IO
Imports System.Text.RegularExpressions

Module Program

    Function Main(args As String()) As Integer
        Dim cfg As New ServerConfig With {.Password = If(Environment.GetEnvironmentVariable("CXC_SQLPASSWORD"), "Cxc.Prueba1")}
        Dim port = 1433
        Dim rest As New List(Of String)
        Dim i = 0
        While i < args.Length
            Select Case args(i)
                Case "--port" : i += 1 : port = CInt(args(i))
                Case "--password" : i += 1 : cfg.Password = args(i)
                Case "--pg" : i += 1 : cfg.PgBase = args(i)
                Case "--data" : i += 1 : cfg.DataDir = args(i)
                Case "--verbose" : cfg.Verbose = True
                Case Else : rest.Add(args(i))
            End Select
            i += 1
        End While
        Try
            If rest.Count = 3 AndAlso rest(0) = "apply" Then Return Apply(cfg, rest(1), rest(2))
            If rest.Count = 2 AndAlso rest(0) = "drop" Then Return Drop(cfg, rest(1))
            If rest.Count > 0 Then
                Console.Error.WriteLine("usage: SqlServer [--port N] [--password P] [--pg CONNSTR] [--data DIR] [--verbose]")
                Console.Error.WriteLine("       SqlServer apply <database> <file.sql> [--pg CONNSTR]")
                Console.Error.WriteLine("       SqlServer drop <database> [--pg CONNSTR]")
                Return 2
            End If
            cfg.EnsureDatabase("master")
            ' A server's data folder exists while it runs (the program changes into it before detaching).
            If cfg.DataDir <> "" Then Directory.CreateDirectory(cfg.DataDir)
            Call New TdsServer(cfg, port).Run()
            Return 0
        Catch ex As Exception
            Console.Error.WriteLine("SqlServer: " & ex.Message)
            Return 1
        End Try
    End Function

    Private Function Apply(cfg As ServerConfig, db As String, file As String) As Integer
        Dim text = IO.File.ReadAllText(file)
        Dim name = cfg.EnsureDatabase(db)
        Using c As New Npgsql.NpgsqlConnection(cfg.ConnString(name))
            c.Open()
            cfg.Exec(c, ServerConfig.SetupSql)
        End Using
        Dim eng As New Engine(cfg)
        eng.Open(name)
        Dim output As New ConsoleOutput
        Dim lines = text.Replace(vbCr, "").Split(ControlChars.Lf)
        Dim batch As New List(Of String)
        Dim startLine = 1
        For n = 0 To lines.Length
            If n = lines.Length OrElse Regex.IsMatch(lines(n), "^\s*GO\s*(--.*)?$", RegexOptions.IgnoreCase) Then
                Dim sql = String.Join(vbLf, batch)
                If sql.Trim() <> "" Then
                    output.Line = startLine
                    eng.RunBatch(sql, Nothing, output, 0)
                End If
                batch.Clear()
                startLine = n + 2
            Else
                batch.Add(lines(n))
            End If
        Next
        eng.Close()
        Console.WriteLine(file & " -> " & name & ": " & output.Errors & " error(s)")
        Return If(output.Errors > 0, 1, 0)
    End Function

    Private Function Drop(cfg As ServerConfig, db As String) As Integer
        Dim attached As Boolean
        Dim name = cfg.ResolveDb(db, attached)
        If name Is Nothing Then Return 0
        Using c = cfg.Maintenance()
            cfg.Exec(c, "DROP DATABASE " & ServerConfig.Quote(name) & " WITH (FORCE)")
        End Using
        Return 0
    End Function

    ''' <summary>Script mode output: errors and messages to the console.</summary>
    Private Class ConsoleOutput
        Implements IOutput
        Public Errors As Integer
        Public Line As Integer

        Public Sub Rows(cols As List(Of ColInfo), rows As List(Of Object())) Implements IOutput.Rows
            Console.WriteLine("(" & rows.Count & " row(s))")
        End Sub
        Public Sub Done(token As Byte, curCmd As Integer, count As Long, hasCount As Boolean, isError As Boolean) Implements IOutput.Done
        End Sub
        Public Sub Message(isError As Boolean, number As Integer, cls As Byte, text As String) Implements IOutput.Message
            If isError Then
                Errors += 1
                Console.Error.WriteLine("Msg " & number & ", Level " & cls & ", batch at line " & Line & ": " & text)
            ElseIf number <> 5701 AndAlso number <> 2528 Then
                Console.WriteLine(text)
            End If
        End Sub
        Public Sub ReturnStatus(value As Integer) Implements IOutput.ReturnStatus
        End Sub
        Public Sub DatabaseChanged(newDb As String, oldDb As String) Implements IOutput.DatabaseChanged
        End Sub
    End Class
End Module
