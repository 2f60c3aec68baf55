' Stand-in for an SMTP server (the mail server the program sends its statements of account through).
' A small local receiver for tries and tests: it listens on 127.0.0.1, speaks enough SMTP for
' System.Net.Mail.SmtpClient (EHLO/HELO, AUTH LOGIN/PLAIN accepting any user and password, MAIL FROM,
' RCPT TO, DATA, RSET, NOOP, QUIT; no STARTTLS, so the client must have EnableSsl = False) and stores
' each message it receives as a .eml file in the folder given on the command line.
'
' Usage: SmtpServer [--port N] [--dir FOLDER]   (also: SmtpServer N FOLDER)
'        defaults: port 2525, folder ./correo
' Each stored file begins with X-Envelope-From / X-Envelope-To lines, then the message exactly as sent
' (dot-stuffing removed). It is written as .tmp and renamed to .eml when complete.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module Program
    Private strDir As String = "correo"
    Private intMensajes As Integer = 0

    Function Main(args As String()) As Integer
        Dim intPuerto As Integer = 2525
        Dim lstPos As New List(Of String)
        Dim i As Integer = 0
        While i < args.Length
            Select Case args(i)
                Case "--port"
                    i += 1 : intPuerto = CInt(args(i))
                Case "--dir"
                    i += 1 : strDir = args(i)
                Case Else
                    lstPos.Add(args(i))
            End Select
            i += 1
        End While
        If lstPos.Count > 0 Then intPuerto = CInt(lstPos(0))
        If lstPos.Count > 1 Then strDir = lstPos(1)
        strDir = Path.GetFullPath(strDir)
        Directory.CreateDirectory(strDir)

        Dim lsn As New TcpListener(IPAddress.Loopback, intPuerto)
        lsn.Start()
        Console.WriteLine("SMTP stand-in on 127.0.0.1:" & intPuerto & ", storing in " & strDir)
        Do
            Dim cli As TcpClient = lsn.AcceptTcpClient()
            Dim hilo As New Thread(Sub() Atender(cli))
            hilo.IsBackground = True
            hilo.Start()
        Loop
    End Function

    ' Reads one line (up to LF) as bytes, without the CR LF. Returns Nothing at end of stream.
    Private Function LeerLinea(st As Stream) As Byte()
        Dim ms As New MemoryStream()
        Do
            Dim b As Integer = st.ReadByte()
            If b < 0 Then
                If ms.Length = 0 Then Return Nothing
                Exit Do
            End If
            If b = 10 Then Exit Do
            ms.WriteByte(CByte(b))
        Loop
        Dim arr = ms.ToArray()
        If arr.Length > 0 AndAlso arr(arr.Length - 1) = 13 Then ReDim Preserve arr(arr.Length - 2)
        Return arr
    End Function

    Private Sub Responder(st As Stream, strLinea As String)
        Dim arr = Encoding.ASCII.GetBytes(strLinea & vbCrLf)
        st.Write(arr, 0, arr.Length)
        st.Flush()
    End Sub

    Private Sub Atender(cli As TcpClient)
        Dim strDe As String = Nothing
        Dim lstPara As New List(Of String)
        Try
            Using cli
                Dim st As Stream = cli.GetStream()
                Responder(st, "220 localhost SMTP stand-in ready")
                ' Commands are taken in any order, and none needs EHLO, HELO or AUTH before it; a
                ' server that requires authentication would refuse MAIL from a client that has not
                ' logged in.
                Do
                    Dim arrLinea = LeerLinea(st)
                    If arrLinea Is Nothing Then Exit Do
                    Dim strLinea As String = Encoding.Latin1.GetString(arrLinea)
                    Dim strVerbo As String = strLinea.Split(" "c)(0).ToUpperInvariant()
                    Dim strArg As String = If(strLinea.Length > strVerbo.Length, strLinea.Substring(strVerbo.Length).Trim(), "")
                    Console.WriteLine("C: " & If(strVerbo = "AUTH", "AUTH " & strArg.Split(" "c)(0), strLinea))
                    Select Case strVerbo
                        Case "EHLO"
                            Responder(st, "250-localhost")
                            Responder(st, "250-AUTH LOGIN PLAIN")
                            Responder(st, "250-8BITMIME")
                            Responder(st, "250 OK")
                        Case "HELO"
                            Responder(st, "250 localhost")
                        Case "AUTH"
                            Dim vecAuth = strArg.Split(" "c)
                            Select Case vecAuth(0).ToUpperInvariant()
                                Case "LOGIN"
                                    If vecAuth.Length < 2 Then
                                        Responder(st, "334 VXNlcm5hbWU6")
                                        If LeerLinea(st) Is Nothing Then Exit Do
                                    End If
                                    Responder(st, "334 UGFzc3dvcmQ6")
                                    If LeerLinea(st) Is Nothing Then Exit Do
                                    Responder(st, "235 2.7.0 Authentication successful")
                                Case "PLAIN"
                                    If vecAuth.Length < 2 Then
                                        Responder(st, "334 ")
                                        If LeerLinea(st) Is Nothing Then Exit Do
                                    End If
                                    Responder(st, "235 2.7.0 Authentication successful")
                                Case Else
                                    Responder(st, "504 5.5.4 Unrecognized authentication type")
                            End Select
                        Case "MAIL"
                            strDe = Direccion(strArg)
                            lstPara.Clear()
                            Responder(st, "250 2.1.0 OK")
                        ' Every recipient is accepted, whatever its address or domain, and
                        ' duplicates are kept, where a real server can refuse a recipient with a
                        ' 550 reply.
                        Case "RCPT"
                            If strDe Is Nothing Then
                                Responder(st, "503 5.5.1 MAIL first")
                            Else
                                lstPara.Add(Direccion(strArg))
                                Responder(st, "250 2.1.5 OK")
                            End If
                        Case "DATA"
                            If lstPara.Count = 0 Then
                                Responder(st, "503 5.5.1 RCPT first")
                            Else
                                Responder(st, "354 End data with <CR><LF>.<CR><LF>")
                                Dim strArchivo = Guardar(st, strDe, lstPara)
                                If strArchivo Is Nothing Then Exit Do
                                Console.WriteLine("stored " & strArchivo)
                                Responder(st, "250 2.0.0 OK queued as " & Path.GetFileNameWithoutExtension(strArchivo))
                                strDe = Nothing
                                lstPara.Clear()
                            End If
                        Case "RSET"
                            strDe = Nothing
                            lstPara.Clear()
                            Responder(st, "250 2.0.0 OK")
                        Case "NOOP"
                            Responder(st, "250 2.0.0 OK")
                        Case "VRFY"
                            Responder(st, "252 2.0.0 Cannot VRFY user")
                        Case "STARTTLS"
                            Responder(st, "454 4.7.0 TLS not available")
                        Case "QUIT"
                            Responder(st, "221 2.0.0 Bye")
                            Exit Do
                        Case Else
                            Responder(st, "500 5.5.2 Command not recognized")
                    End Select
                Loop
            End Using
        Catch ex As Exception
            Console.WriteLine("connection error: " & ex.Message)
        End Try
    End Sub

    ' "FROM:<a@b> SIZE=1" -> "a@b"
    Private Function Direccion(strArg As String) As String
        Dim intIni = strArg.IndexOf("<"c)
        Dim intFin = strArg.IndexOf(">"c)
        If intIni >= 0 AndAlso intFin > intIni Then Return strArg.Substring(intIni + 1, intFin - intIni - 1)
        Dim intDos = strArg.IndexOf(":"c)
        Return If(intDos >= 0, strArg.Substring(intDos + 1), strArg).Trim()
    End Function

    ' Reads the message up to the lone "." line and stores it. Returns the file name, or Nothing if the
    ' connection ended first.
    Private Function Guardar(st As Stream, strDe As String, lstPara As List(Of String)) As String
        Dim ms As New MemoryStream()
        Dim arrCrLf As Byte() = {13, 10}
        Dim arrEnc = Encoding.ASCII.GetBytes("X-Envelope-From: <" & strDe & ">" & vbCrLf & _
            "X-Envelope-To: " & String.Join(", ", lstPara.Select(Function(x) "<" & x & ">")) & vbCrLf)
        ms.Write(arrEnc, 0, arrEnc.Length)
        ' The whole message is held in memory with no size limit, and EHLO offers no SIZE
        ' extension, unlike servers that cap and announce the size they accept.
        Do
            Dim arrLinea = LeerLinea(st)
            If arrLinea Is Nothing Then Return Nothing
            If arrLinea.Length = 1 AndAlso arrLinea(0) = AscW("."c) Then Exit Do
            Dim intDesde As Integer = If(arrLinea.Length > 0 AndAlso arrLinea(0) = AscW("."c), 1, 0)
            ms.Write(arrLinea, intDesde, arrLinea.Length - intDesde)
            ms.Write(arrCrLf, 0, 2)
        Loop
        Dim intNum = Interlocked.Increment(intMensajes)
        Dim strNombre = DateTime.Now.ToString("yyyyMMdd-HHmmss-fff") & "-" & intNum.ToString("0000")
        Dim strTmp = Path.Combine(strDir, strNombre & ".tmp")
        Dim strEml = Path.Combine(strDir, strNombre & ".eml")
        File.WriteAllBytes(strTmp, ms.ToArray())
        File.Move(strTmp, strEml)
        Return strEml
    End Function
End Module
