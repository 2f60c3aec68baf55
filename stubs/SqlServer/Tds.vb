' Stand-in for SQL Server: the TDS protocol side (TDS 7.4, as System.Data.SqlClient speaks it).
' PRELOGIN (no encryption), LOGIN7 (sa and the configured password; unknown database: error 4060),
' LOGINACK with ENVCHANGE (database, collation, language, packet size), SQL batches, RPC calls
' (sp_executesql with parameters, or a procedure by name), ATTENTION, and result sets written as
' COLMETADATA / ROW / DONE tokens with SQL Server column types.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Numerics
Imports System.Text
Imports System.Threading

''' <summary>
''' Serves each loopback TCP connection on its own background thread through a TdsSession, and each
''' session has its own Engine. The session reads TDS messages, passes SQL batches and RPC calls to
''' the Engine, and writes the Engine's results back as tokens through the IOutput methods. The
''' tokens for one request are collected in a buffer, and Flush then sends them as one reply in
''' which every DONE but the last is marked "more". The packet size agreed at login takes effect
''' only after the login reply has been sent.
''' </summary>
Public Class TdsServer
    Private ReadOnly Cfg As ServerConfig
    Private ReadOnly Port As Integer

    Public Sub New(cfg As ServerConfig, port As Integer)
        Me.Cfg = cfg : Me.Port = port
    End Sub

    Public Sub Run()
        Dim listener As New TcpListener(IPAddress.Loopback, Port)
        listener.Start(100)
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1," & Port)
        Do
            Dim client = listener.AcceptTcpClient()
            Dim th As New Thread(Sub() Call New TdsSession(client, Cfg).Run()) With {.IsBackground = True}
            th.Start()
        Loop
    End Sub
End Class

Public Class TdsSession
    Implements IOutput

    Private ReadOnly Client As TcpClient
    Private ReadOnly Net As NetworkStream
    Private ReadOnly Cfg As ServerConfig
    Private ReadOnly Eng As Engine
    Private PacketSize As Integer = 4096
    Private PacketId As Byte = 1
    Private Buf As New MemoryStream
    Private ReadOnly DoneAt As New List(Of Long)

    Private Shared ReadOnly Ansi As Encoding = GetAnsi()
    ' SQL_Latin1_General_CP1_CI_AS: LCID 0x0409, flags 0xD0, sort id 52 (code page 1252)
    Private Shared ReadOnly CollationBytes As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Private Shared Function GetAnsi() As Encoding
        Encoding.RegisterProvider(CodePagesEncodingProvider.Instance)
        Return Encoding.GetEncoding(1252)
    End Function

    Public Sub New(client As TcpClient, cfg As ServerConfig)
        Me.Client = client
        Me.Cfg = cfg
        Client.NoDelay = True
        Net = client.GetStream()
        Eng = New Engine(cfg)
    End Sub

    Public Sub Run()
        Try
            Dim loggedIn = False
            Do
                Dim type As Byte
                Dim msg = ReadMessage(type)
                If msg Is Nothing Then Exit Do
                Select Case type
                    Case &H12
                        SendPrelogin()
                    Case &H10
                        loggedIn = Login(msg)
                        If Not loggedIn Then Exit Do
                    Case &H1
                        If Not loggedIn Then Exit Do
                        Dim p = SkipHeaders(msg)
                        Dim text = Encoding.Unicode.GetString(msg, p, msg.Length - p)
                        If Cfg.Verbose Then Console.Error.WriteLine("batch: " & text)
                        Eng.RunBatch(text, Nothing, Me, 0)
                        Flush()
                    Case &H3
                        If Not loggedIn Then Exit Do
                        Rpc(msg)
                        Flush()
                    Case &H6
                        WriteDone(&HFD, &H20, 0, 0)
                        Flush()
                    Case &HE
                        ' Transaction manager requests get error 50000 and a DONE with the error
                        ' flag here, whereas SQL Server carries them out (begin, commit, rollback
                        ' and the like).
                        Message(True, 50000, 16, "Transactions are not supported by the SQL Server stand-in.")
                        Done(&HFD, 0, 0, False, True)
                        Flush()
                    Case Else
                        Exit Do
                End Select
            Loop
        Catch ex As IOException
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        Catch ex As Exception
            Console.Error.WriteLine("session error: " & ex.ToString())
        Finally
            Eng.Close()
            Client.Close()
        End Try
    End Sub

    ' ---------------------------------------------------------------- packets

    Private Function ReadExact(n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Dim got = 0
        While got < n
            Dim k = Net.Read(b, got, n - got)
            If k <= 0 Then Return Nothing
            got += k
        End While
        Return b
    End Function

    ''' <summary>Reads one message (one or more packets up to end-of-message).</summary>
    Private Function ReadMessage(ByRef type As Byte) As Byte()
        Dim ms As New MemoryStream
        Do
            Dim h = ReadExact(8)
            If h Is Nothing Then Return Nothing
            type = h(0)
            Dim len = (CInt(h(2)) << 8) Or h(3)
            If len < 8 Then Return Nothing
            Dim body = ReadExact(len - 8)
            If body Is Nothing Then Return Nothing
            ms.Write(body, 0, body.Length)
            If (h(1) And 1) = 1 Then Exit Do
        Loop
        Return ms.ToArray()
    End Function

    Private Sub SendMessage(type As Byte, data As Byte())
        Dim max = PacketSize - 8
        Dim off = 0
        Do
            Dim n = Math.Min(max, data.Length - off)
            Dim last = off + n >= data.Length
            Dim p(n + 7) As Byte
            p(0) = type
            p(1) = If(last, CByte(1), CByte(0))
            p(2) = CByte((n + 8) >> 8) : p(3) = CByte((n + 8) And &HFF)
            p(4) = 0 : p(5) = 0
            p(6) = PacketId : PacketId = CByte((PacketId + 1) Mod 256)
            p(7) = 0
            Buffer.BlockCopy(data, off, p, 8, n)
            Net.Write(p, 0, p.Length)
            off += n
            If last Then Exit Do
        Loop
    End Sub

    ''' <summary>Sends the tokens gathered for one request; every DONE but the last says "more".</summary>
    Private Sub Flush()
        If DoneAt.Count = 0 Then WriteDone(&HFD, 0, 0, 0)
        Dim data = Buf.ToArray()
        For i = 0 To DoneAt.Count - 2
            data(CInt(DoneAt(i))) = data(CInt(DoneAt(i))) Or CByte(1)
        Next
        Dim lastAt = CInt(DoneAt(DoneAt.Count - 1))
        data(lastAt) = data(lastAt) And CByte(&HFE)
        SendMessage(&H4, data)
        Buf = New MemoryStream
        DoneAt.Clear()
    End Sub

    ' ---------------------------------------------------------------- token writing

    Private Sub B(v As Integer)
        Buf.WriteByte(CByte(v And &HFF))
    End Sub
    Private Sub U16(v As Integer)
        B(v) : B(v >> 8)
    End Sub
    Private Sub I32(v As Integer)
        Buf.Write(BitConverter.GetBytes(v), 0, 4)
    End Sub
    Private Sub I64(v As Long)
        Buf.Write(BitConverter.GetBytes(v), 0, 8)
    End Sub
    Private Sub Bytes(b As Byte())
        Buf.Write(b, 0, b.Length)
    End Sub
    Private Sub BVarchar(s As String)
        B(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub
    Private Sub UsVarchar(s As String)
        U16(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub

    ''' <summary>Starts a token with a 2-byte length; returns where the length goes.</summary>
    Private Function StartLen() As Long
        Dim at = Buf.Position
        U16(0)
        Return at
    End Function
    Private Sub EndLen(at As Long)
        Dim len = CInt(Buf.Position - at - 2)
        Dim here = Buf.Position
        Buf.Position = at
        U16(len)
        Buf.Position = here
    End Sub

    Private Sub WriteDone(token As Byte, status As Integer, curCmd As Integer, count As Long)
        B(token)
        DoneAt.Add(Buf.Position)
        U16(status) : U16(curCmd) : I64(count)
    End Sub

    Private Sub EnvChange(type As Integer, newValue As String, oldValue As String)
        B(&HE3)
        Dim at = StartLen()
        B(type) : BVarchar(newValue) : BVarchar(oldValue)
        EndLen(at)
    End Sub

    Public Sub Done(token As Byte, curCmd As Integer, count As Long, hasCount As Boolean, isError As Boolean) Implements IOutput.Done
        Dim status = If(hasCount, &H10, 0) Or If(isError, &H2, 0)
        WriteDone(token, status, curCmd, count)
    End Sub

    Public Sub Message(isError As Boolean, number As Integer, cls As Byte, text As String) Implements IOutput.Message
        B(If(isError, &HAA, &HAB))
        Dim at = StartLen()
        I32(number) : B(1) : B(cls)
        ' The procedure name is always empty and the line number always 1 in this stub, whereas
        ' SQL Server reports the procedure and batch line that raised the message.
        UsVarchar(If(text, "")) : BVarchar(Environment.MachineName) : BVarchar("") : I32(1)
        EndLen(at)
    End Sub

    Public Sub ReturnStatus(value As Integer) Implements IOutput.ReturnStatus
        B(&H79) : I32(value)
    End Sub

    Public Sub DatabaseChanged(newDb As String, oldDb As String) Implements IOutput.DatabaseChanged
        EnvChange(1, newDb, oldDb)
    End Sub

    Private Shared Function DecimalLen(precision As Integer) As Integer
        If precision <= 9 Then Return 5
        If precision <= 19 Then Return 9
        If precision <= 28 Then Return 13
        Return 17
    End Function

    Public Sub Rows(cols As List(Of ColInfo), rows As List(Of Object())) Implements IOutput.Rows
        B(&H81) : U16(cols.Count)
        For Each c In cols
            I32(0)          ' user type
            ' Every column is flagged nullable here, whereas SQL Server sets this flag from each
            ' column's actual nullability.
            U16(&H9)        ' nullable, updatable unknown
            Select Case c.Kind
                Case "int" : B(&H26) : B(4)
                Case "smallint" : B(&H26) : B(2)
                Case "bigint" : B(&H26) : B(8)
                Case "bit" : B(&H68) : B(1)
                Case "real" : B(&H6D) : B(4)
                Case "float" : B(&H6D) : B(8)
                Case "decimal" : B(&H6A) : B(DecimalLen(c.Precision)) : B(c.Precision) : B(c.Scale)
                Case "datetime" : B(&H6F) : B(8)
                Case "char" : B(&HAF) : U16(c.Size) : Bytes(CollationBytes)
                Case "varchar" : B(&HA7) : U16(c.Size) : Bytes(CollationBytes)
                Case "text" : B(&H23) : I32(Integer.MaxValue) : Bytes(CollationBytes) : B(1) : UsVarchar("dbo")
                Case "varbinary" : B(&HA5) : U16(c.Size)
                Case "image" : B(&H22) : I32(Integer.MaxValue) : B(1) : UsVarchar("dbo")
                Case "uniqueidentifier" : B(&H24) : B(16)
            End Select
            BVarchar(c.Name)
        Next
        For Each r In rows
            B(&HD1)
            For i = 0 To cols.Count - 1
                Value(cols(i), r(i))
            Next
        Next
    End Sub

    Private Sub Value(c As ColInfo, v As Object)
        Select Case c.Kind
            Case "int", "smallint", "bigint"
                If v Is Nothing Then B(0) : Return
                Dim n = Convert.ToInt64(v)
                Select Case c.Kind
                    Case "int" : B(4) : I32(CInt(n))
                    Case "smallint" : B(2) : U16(CInt(n))
                    Case Else : B(8) : I64(n)
                End Select
            Case "bit"
                If v Is Nothing Then B(0) : Return
                B(1) : B(If(Convert.ToBoolean(v), 1, 0))
            Case "real"
                If v Is Nothing Then B(0) : Return
                B(4) : Bytes(BitConverter.GetBytes(Convert.ToSingle(v)))
            Case "float"
                If v Is Nothing Then B(0) : Return
                B(8) : Bytes(BitConverter.GetBytes(Convert.ToDouble(v)))
            Case "decimal"
                If v Is Nothing Then B(0) : Return
                Dim d = Math.Round(Convert.ToDecimal(v), c.Scale, MidpointRounding.AwayFromZero)
                Dim bits = Decimal.GetBits(d)
                Dim sc = (bits(3) >> 16) And &HFF
                Dim mag = New BigInteger(CUInt(bits(0))) + (New BigInteger(CUInt(bits(1))) << 32) + (New BigInteger(CUInt(bits(2))) << 64)
                mag *= BigInteger.Pow(10, c.Scale - sc)
                Dim len = DecimalLen(c.Precision)
                Dim mb = mag.ToByteArray()
                B(len)
                B(If(bits(3) < 0, 0, 1))
                For k = 0 To len - 2
                    B(If(k < mb.Length, mb(k), 0))
                Next
            Case "datetime"
                If v Is Nothing Then B(0) : Return
                Dim d = CDate(v)
                Dim days = CInt((d.Date - New DateTime(1900, 1, 1)).TotalDays)
                Dim ticks = CLng(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3))
                If ticks >= 25920000 Then days += 1 : ticks = 0
                B(8) : I32(days) : I32(CInt(ticks))
            Case "char", "varchar"
                If v Is Nothing Then U16(&HFFFF) : Return
                Dim s = If(TypeOf v Is Boolean, If(CBool(v), "1", "0"), Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))
                Dim bs = Ansi.GetBytes(s)
                If bs.Length > c.Size Then ReDim Preserve bs(c.Size - 1)
                U16(bs.Length) : Bytes(bs)
            Case "text", "image"
                If v Is Nothing Then B(0) : Return
                Dim bs = If(TypeOf v Is Byte(), CType(v, Byte()), Ansi.GetBytes(Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)))
                B(16) : Bytes(New Byte(15) {}) : Bytes(New Byte(7) {}) : I32(bs.Length) : Bytes(bs)
            Case "varbinary"
                If v Is Nothing Then U16(&HFFFF) : Return
                Dim bs = CType(v, Byte())
                U16(bs.Length) : Bytes(bs)
            Case "uniqueidentifier"
                If v Is Nothing Then B(0) : Return
                B(16) : Bytes(CType(v, Guid).ToByteArray())
        End Select
    End Sub

    ' ---------------------------------------------------------------- PRELOGIN and LOGIN7

    Private Sub SendPrelogin()
        ' options: VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS; then their data
        Dim opts = New Byte()() {
            New Byte() {15, 0, 7, 208, 0, 0},
            New Byte() {2},
            New Byte() {0},
            New Byte() {},
            New Byte() {0}}
        Dim ms As New MemoryStream
        Dim off = opts.Length * 5 + 1
        For i = 0 To opts.Length - 1
            ms.WriteByte(CByte(i))
            ms.WriteByte(CByte(off >> 8)) : ms.WriteByte(CByte(off And &HFF))
            ms.WriteByte(CByte(opts(i).Length >> 8)) : ms.WriteByte(CByte(opts(i).Length And &HFF))
            off += opts(i).Length
        Next
        ms.WriteByte(&HFF)
        For Each o In opts
            ms.Write(o, 0, o.Length)
        Next
        SendMessage(&H4, ms.ToArray())
    End Sub

    Private Shared Function LoginString(d As Byte(), at As Integer) As String
        Dim off = BitConverter.ToUInt16(d, at), len = BitConverter.ToUInt16(d, at + 2)
        If len = 0 OrElse off + len * 2 > d.Length Then Return ""
        Return Encoding.Unicode.GetString(d, off, len * 2)
    End Function

    Private Function Login(d As Byte()) As Boolean
        Dim tdsVersion = BitConverter.ToUInt32(d, 4)
        Dim wantSize = BitConverter.ToInt32(d, 8)
        Dim host = LoginString(d, 36)
        Dim user = LoginString(d, 40)
        Dim poff = BitConverter.ToUInt16(d, 44), plen = BitConverter.ToUInt16(d, 46)
        Dim pw(plen * 2 - 1) As Byte
        For i = 0 To plen * 2 - 1
            Dim x = d(poff + i) Xor &HA5
            pw(i) = CByte(((x And &HF) << 4) Or (x >> 4))
        Next
        Dim password = Encoding.Unicode.GetString(pw)
        Dim db = LoginString(d, 68)
        If db = "" Then db = "master"
        If Cfg.Verbose Then Console.Error.WriteLine("login " & user & " db " & db & " host " & host)
        ' Only the login sa (in any letter case) with the configured password is accepted, whereas
        ' SQL Server checks every login it has defined.
        If Not String.Equals(user, "sa", StringComparison.OrdinalIgnoreCase) OrElse password <> Cfg.Password Then
            Message(True, 18456, 14, "Login failed for user '" & user & "'.")
            Done(&HFD, 0, 0, False, True)
            Flush()
            Return False
        End If
        Eng.HostName = host
        Try
            Eng.Open(db)
        Catch ex As SqlError
            Message(True, ex.Number, ex.Cls, ex.Message)
            Message(True, 18456, 14, "Login failed for user '" & user & "'.")
            Done(&HFD, 0, 0, False, True)
            Flush()
            Return False
        End Try
        EnvChange(1, Eng.Db, "master")
        Message(False, 5701, 0, "Changed database context to '" & Eng.Db & "'.")
        B(&HE3)
        Dim at = StartLen()
        B(7) : B(5) : Bytes(CollationBytes) : B(0)
        EndLen(at)
        EnvChange(2, "us_english", "")
        Message(False, 5703, 0, "Changed language setting to us_english.")
        ' LOGINACK: interface, TDS version (big-endian), program name, program version
        Dim ver As UInteger = If(tdsVersion = &H72090002UI OrElse tdsVersion = &H730B0003UI, tdsVersion, &H74000004UI)
        B(&HAD)
        at = StartLen()
        B(1) : B(CInt(ver >> 24)) : B(CInt((ver >> 16) And &HFF)) : B(CInt((ver >> 8) And &HFF)) : B(CInt(ver And &HFF))
        ' The product version is fixed and matches the PRELOGIN VERSION option, whereas SQL Server
        ' reports its own build.
        BVarchar("Microsoft SQL Server") : B(15) : B(0) : B(7) : B(208)
        EndLen(at)
        Dim size = If(wantSize <= 0, 4096, Math.Max(512, Math.Min(32767, wantSize)))
        EnvChange(4, size.ToString(), "4096")
        Done(&HFD, 0, 0, False, False)
        Flush()
        PacketSize = size
        Return True
    End Function

    ' ---------------------------------------------------------------- RPC

    Private Shared Function SkipHeaders(d As Byte()) As Integer
        If d.Length < 4 Then Return 0
        Dim total = BitConverter.ToInt32(d, 0)
        If total < 4 OrElse total > d.Length Then Return 0
        Return total
    End Function

    Private Sub Rpc(d As Byte())
        Dim p = SkipHeaders(d)
        While p < d.Length
            Dim name As String
            Dim nlen = BitConverter.ToUInt16(d, p) : p += 2
            If nlen = &HFFFF Then
                Dim id = BitConverter.ToUInt16(d, p) : p += 2
                ' Of the well-known procedure ids, only 10 is mapped to a name, and any other id
                ' reaches the Engine as sp_procid followed by the number. SQL Server also runs the
                ' other procedures, such as the cursor and prepare ones.
                name = If(id = 10, "sp_executesql", "sp_procid" & id)
            Else
                name = Encoding.Unicode.GetString(d, p, nlen * 2) : p += nlen * 2
            End If
            p += 2 ' option flags
            Dim values As New List(Of KeyValuePair(Of String, Object))
            While p < d.Length AndAlso d(p) <> &H80 AndAlso d(p) <> &HFF AndAlso d(p) <> &HFE
                Dim pl = d(p) : p += 1
                Dim pname = Encoding.Unicode.GetString(d, p, pl * 2) : p += pl * 2
                p += 1 ' status flags
                values.Add(New KeyValuePair(Of String, Object)(pname, ReadParam(d, p)))
            End While
            If Cfg.Verbose Then
                Console.Error.WriteLine("rpc " & name & ": " & String.Join(" | ", values.Select(Function(kv) kv.Key & "=" & Convert.ToString(kv.Value))))
            End If
            Eng.RunRpc(name, values, Me)
            If p < d.Length Then p += 1
        End While
    End Sub

    ''' <summary>Reads a parameter's TYPE_INFO and value; returns the .NET value (Nothing for NULL).</summary>
    Private Function ReadParam(d As Byte(), ByRef p As Integer) As Object
        Dim t = d(p) : p += 1
        Dim maxLen As Integer = 0
        Dim collated = False
        Dim enc As Encoding = Ansi
        Select Case t
            Case &H30, &H32 : p += 1 : Return d(p - 1)                                     ' INT1, BIT
            Case &H34 : p += 2 : Return CLng(BitConverter.ToInt16(d, p - 2))               ' INT2
            Case &H38 : p += 4 : Return CLng(BitConverter.ToInt32(d, p - 4))               ' INT4
            Case &H7F : p += 8 : Return BitConverter.ToInt64(d, p - 8)                     ' INT8
            Case &H3B : p += 4 : Return CDbl(BitConverter.ToSingle(d, p - 4))              ' FLT4
            Case &H3E : p += 8 : Return BitConverter.ToDouble(d, p - 8)                    ' FLT8
            Case &H3D : p += 8 : Return DateTimeValue(d, p - 8, 8)                         ' DATETIME
            Case &H3A : p += 4 : Return DateTimeValue(d, p - 4, 4)                         ' DATETIME4
            Case &H3C : p += 8 : Return MoneyValue(d, p - 8, 8)
            Case &H7A : p += 4 : Return MoneyValue(d, p - 4, 4)
            Case &H1F : Return Nothing
            Case &H26, &H68, &H6D, &H6F, &H6E, &H24                                       ' INTN BITN FLTN DATETIMN MONEYN GUID
                p += 1
                Dim n = d(p) : p += 1
                If n = 0 Then Return Nothing
                p += n
                Dim a = p - n
                Select Case t
                    Case &H26
                        Select Case n
                            Case 1 : Return CLng(d(a))
                            Case 2 : Return CLng(BitConverter.ToInt16(d, a))
                            Case 4 : Return CLng(BitConverter.ToInt32(d, a))
                            Case Else : Return BitConverter.ToInt64(d, a)
                        End Select
                    Case &H68 : Return d(a) <> 0
                    Case &H6D : Return If(n = 4, CDbl(BitConverter.ToSingle(d, a)), BitConverter.ToDouble(d, a))
                    Case &H6F : Return DateTimeValue(d, a, n)
                    Case &H6E : Return MoneyValue(d, a, n)
                    Case Else
                        Dim g(15) As Byte
                        Buffer.BlockCopy(d, a, g, 0, 16)
                        Return New Guid(g)
                End Select
            Case &H6A, &H6C                                                                ' DECIMALN NUMERICN
                p += 1
                Dim scale = d(p + 1) : p += 2
                Dim n = d(p) : p += 1
                If n = 0 Then Return Nothing
                Dim positive = d(p) = 1
                Dim mag(n - 1) As Byte      ' one byte more than the magnitude: keeps it positive
                Buffer.BlockCopy(d, p + 1, mag, 0, n - 1)
                p += n
                Dim bi = New BigInteger(mag)
                Dim v = CType(bi, Decimal) / CType(BigInteger.Pow(10, scale), Decimal)
                v = Decimal.Round(v, scale)
                Return If(positive, v, -v)
            Case &H28                                                                      ' DATE
                Dim n = d(p) : p += 1
                If n = 0 Then Return Nothing
                p += 3
                Return New DateTime(1, 1, 1).AddDays(d(p - 3) Or (CInt(d(p - 2)) << 8) Or (CInt(d(p - 1)) << 16))
            Case &H29, &H2A, &H2B                                                          ' TIME DATETIME2 DATETIMEOFFSET
                Dim scale = d(p) : p += 1
                Dim n = d(p) : p += 1
                If n = 0 Then Return Nothing
                Dim a = p
                p += n
                Dim tlen = If(scale <= 2, 3, If(scale <= 4, 4, 5))
                Dim tt As Long = 0
                For k = tlen - 1 To 0 Step -1
                    tt = (tt << 8) Or d(a + k)
                Next
                Dim time = TimeSpan.FromTicks(tt * CLng(Math.Pow(10, 7 - scale)))
                If t = &H29 Then Return time.ToString()
                Dim days = d(a + tlen) Or (CInt(d(a + tlen + 1)) << 8) Or (CInt(d(a + tlen + 2)) << 16)
                ' For DATETIMEOFFSET, the offset bytes after the date are skipped, so the result
                ' is a plain DateTime holding the UTC value, whereas SQL Server keeps the offset.
                Return New DateTime(1, 1, 1).AddDays(days).Add(time)
            Case &HA5, &HAD, &HA7, &HAF, &HE7, &HEF                                       ' BIG(VAR)BINARY, BIG(VAR)CHAR, N(VAR)CHAR
                maxLen = BitConverter.ToUInt16(d, p) : p += 2
                If t = &HA7 OrElse t = &HAF OrElse t = &HE7 OrElse t = &HEF Then collated = True : p += 5
                If t = &HE7 OrElse t = &HEF Then enc = Encoding.Unicode
                Dim data As Byte()
                If maxLen = &HFFFF Then
                    data = ReadPlp(d, p)
                Else
                    Dim n = BitConverter.ToUInt16(d, p) : p += 2
                    If n = &HFFFF Then Return Nothing
                    ReDim data(n - 1)
                    Buffer.BlockCopy(d, p, data, 0, n)
                    p += n
                End If
                If data Is Nothing Then Return Nothing
                If Not collated Then Return data
                Return enc.GetString(data)
            Case &H22, &H23, &H63                                                          ' IMAGE TEXT NTEXT
                p += 4
                If t <> &H22 Then p += 5
                Dim n = BitConverter.ToInt32(d, p) : p += 4
                If n = -1 Then Return Nothing
                Dim data(n - 1) As Byte
                Buffer.BlockCopy(d, p, data, 0, n)
                p += n
                If t = &H22 Then Return data
                Return If(t = &H63, Encoding.Unicode, Ansi).GetString(data)
        End Select
        ' Parameter types not handled above, such as sql_variant, xml or table-valued parameters,
        ' end the session through the general catch in Run, whereas SQL Server accepts them.
        Throw New InvalidDataException("parameter type 0x" & t.ToString("X2") & " is not supported by the SQL Server stand-in")
    End Function

    Private Shared Function ReadPlp(d As Byte(), ByRef p As Integer) As Byte()
        Dim total = BitConverter.ToUInt64(d, p) : p += 8
        If total = &HFFFFFFFFFFFFFFFFUL Then Return Nothing
        Dim ms As New MemoryStream
        Do
            Dim n = BitConverter.ToInt32(d, p) : p += 4
            If n = 0 Then Exit Do
            ms.Write(d, p, n)
            p += n
        Loop
        Return ms.ToArray()
    End Function

    Private Shared Function DateTimeValue(d As Byte(), a As Integer, n As Integer) As DateTime
        If n = 4 Then
            Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(d, a)).AddMinutes(BitConverter.ToUInt16(d, a + 2))
        End If
        Dim days = BitConverter.ToInt32(d, a)
        Dim ticks = BitConverter.ToUInt32(d, a + 4)
        Return New DateTime(1900, 1, 1).AddDays(days).AddMilliseconds(Math.Round(ticks / 0.3))
    End Function

    Private Shared Function MoneyValue(d As Byte(), a As Integer, n As Integer) As Decimal
        If n = 4 Then Return BitConverter.ToInt32(d, a) / 10000D
        Dim hi = BitConverter.ToInt32(d, a), lo = BitConverter.ToUInt32(d, a + 4)
        Return ((CLng(hi) << 32) Or lo) / 10000D
    End Function
End Class
