' Заглушка внешних серверов, которых на этой машине нет (stand-in for the outside servers):
'   smtp PORT DIR                    - почтовый SMTP-сервер: принимает письма и кладёт каждое в DIR как .eml;
'   sms PORT DIR [LOGIN PASSWORD]    - SMS-шлюз: вызов отправки /sys/send.php, сообщение кладётся в DIR,
'                                      ответ как у API шлюза (id и число SMS или код ошибки);
'   licence PORT                     - сервер лицензий: всегда отказывает (HTML-страница без ключа).
' Слушает только 127.0.0.1; останавливается по Ctrl+C.
Module Program

    Function Main(ByVal args() As String) As Integer
        If args.Length >= 3 AndAlso args(0) = "smtp" Then
            RunSmtp(CInt(args(1)), args(2))
        ElseIf args.Length >= 3 AndAlso args(0) = "sms" Then
            Dim login As String = Configuration.ConfigurationManager.AppSettings("sms_login")
            Dim password As String = Configuration.ConfigurationManager.AppSettings("sms_password")
            If args.Length >= 5 Then login = args(3) : password = args(4)
            RunSms(CInt(args(1)), args(2), login, password)
        ElseIf args.Length >= 2 AndAlso args(0) = "licence" Then
            RunLicence(CInt(args(1)))
        Else
            Console.Error.WriteLine("usage: StubServers.exe smtp PORT DIR | sms PORT DIR [LOGIN PASSWORD] | licence PORT")
            Return 2
        End If
        Return 0
    End Function

#Region "SMTP"

    Private MailCount As Integer = 0

    Sub RunSmtp(ByVal port As Integer, ByVal dir As String)
        Directory.CreateDirectory(dir)
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SMTP sink on 127.0.0.1:{0}, mail kept in {1}", port, dir)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim t As New Threading.Thread(Sub() SmtpSession(client, dir))
            t.IsBackground = True
            t.Start()
        Loop
    End Sub

    Sub SmtpSession(ByVal client As TcpClient, ByVal dir As String)
        Try
            Using client
                client.ReceiveTimeout = 60000
                Dim output As NetworkStream = client.GetStream()
                Dim input As New BufferedStream(output)
                Dim mailFrom As String = ""
                Dim rcpt As New List(Of String)
                Dim authStep As Integer = 0 ' сколько строк AUTH ещё ждём
                Reply(output, "220 127.0.0.1 ESMTP sink ready")
                Do
                    Dim bytes() As Byte = ReadLine(input)
                    If bytes Is Nothing Then Exit Do
                    Dim line As String = Encoding.ASCII.GetString(bytes)
                    Dim cmd As String = line.ToUpperInvariant()
                    If authStep > 0 Then
                        authStep -= 1
                        Reply(output, If(authStep > 0, "334 UGFzc3dvcmQ6", "235 2.7.0 Authentication successful"))
                    ElseIf cmd.StartsWith("EHLO") Then
                        Reply(output, "250-127.0.0.1" & vbCrLf & "250-AUTH LOGIN PLAIN" & vbCrLf & "250-8BITMIME" & vbCrLf & "250 OK")
                    ElseIf cmd.StartsWith("HELO") Then
                        Reply(output, "250 127.0.0.1")
                    ElseIf cmd.StartsWith("AUTH LOGIN") Then
                        ' Логин и пароль принимаются любые
                        If line.Trim().Split(" "c).Length > 2 Then authStep = 1 : Reply(output, "334 UGFzc3dvcmQ6") Else authStep = 2 : Reply(output, "334 VXNlcm5hbWU6")
                    ElseIf cmd.StartsWith("AUTH PLAIN") Then
                        If line.Trim().Split(" "c).Length > 2 Then Reply(output, "235 2.7.0 Authentication successful") Else authStep = 1 : Reply(output, "334 ")
                    ElseIf cmd.StartsWith("MAIL FROM:") Then
                        mailFrom = line.Substring(10).Trim()
                        rcpt.Clear()
                        Reply(output, "250 2.1.0 OK")
                    ElseIf cmd.StartsWith("RCPT TO:") Then
                        rcpt.Add(line.Substring(8).Trim())
                        Reply(output, "250 2.1.5 OK")
                    ElseIf cmd = "DATA" Then
                        If rcpt.Count = 0 Then Reply(output, "503 5.5.1 RCPT first") : Continue Do
                        Reply(output, "354 End data with <CR><LF>.<CR><LF>")
                        Dim name As String = SaveMail(input, dir, mailFrom, rcpt)
                        If name Is Nothing Then Exit Do
                        Console.WriteLine("mail from {0} to {1} kept as {2}", mailFrom, String.Join(", ", rcpt), name)
                        Reply(output, "250 2.0.0 OK queued as " & Path.GetFileNameWithoutExtension(name))
                        mailFrom = "" : rcpt.Clear()
                    ElseIf cmd = "RSET" Then
                        mailFrom = "" : rcpt.Clear()
                        Reply(output, "250 2.0.0 OK")
                    ElseIf cmd = "NOOP" Then
                        Reply(output, "250 2.0.0 OK")
                    ElseIf cmd = "QUIT" Then
                        Reply(output, "221 2.0.0 Bye")
                        Exit Do
                    Else
                        Reply(output, "502 5.5.2 Command not implemented")
                    End If
                Loop
            End Using
        Catch ex As Exception
            Console.WriteLine("SMTP session: " & ex.Message)
        End Try
    End Sub

    ' Читает письмо до строки "." и кладёт его в файл; Nothing, если соединение оборвалось
    Function SaveMail(ByVal input As Stream, ByVal dir As String, ByVal mailFrom As String, ByVal rcpt As List(Of String)) As String
        Using ms As New MemoryStream
            Dim head() As Byte = Encoding.ASCII.GetBytes("Return-Path: " & mailFrom & vbCrLf & "X-Envelope-To: " & String.Join(", ", rcpt) & vbCrLf)
            ms.Write(head, 0, head.Length)
            Do
                Dim bytes() As Byte = ReadLine(input)
                If bytes Is Nothing Then Return Nothing
                If bytes.Length = 1 AndAlso bytes(0) = AscW("."c) Then Exit Do
                Dim start As Integer = If(bytes.Length > 0 AndAlso bytes(0) = AscW("."c), 1, 0)
                ms.Write(bytes, start, bytes.Length - start)
                ms.WriteByte(13) : ms.WriteByte(10)
            Loop
            Dim name As String = Path.Combine(dir, String.Format("{0:yyyyMMdd-HHmmss-fff}-{1}.eml", Now, Threading.Interlocked.Increment(MailCount)))
            File.WriteAllBytes(name, ms.ToArray())
            Return name
        End Using
    End Function

    ' Строка без CR LF; Nothing в конце потока
    Function ReadLine(ByVal input As Stream) As Byte()
        Dim buf As New List(Of Byte)
        Do
            Dim b As Integer = input.ReadByte()
            If b < 0 Then Return If(buf.Count > 0, buf.ToArray(), Nothing)
            If b = 10 Then Exit Do
            buf.Add(CByte(b))
        Loop
        If buf.Count > 0 AndAlso buf(buf.Count - 1) = 13 Then buf.RemoveAt(buf.Count - 1)
        Return buf.ToArray()
    End Function

    Sub Reply(ByVal output As Stream, ByVal text As String)
        Dim bytes() As Byte = Encoding.ASCII.GetBytes(text & vbCrLf)
        output.Write(bytes, 0, bytes.Length)
    End Sub

#End Region

#Region "HTTP"

    ' Обслуживает запросы по одному: handler получает запрос и возвращает (код, тип, текст ответа)
    Sub RunHttp(ByVal port As Integer, ByVal title As String, ByVal handler As Func(Of HttpListenerRequest, Tuple(Of Integer, String, String)))
        Dim listener As New HttpListener()
        listener.Prefixes.Add(String.Format("http://127.0.0.1:{0}/", port))
        listener.Start()
        Console.WriteLine("{0} on http://127.0.0.1:{1}/", title, port)
        Do
            Dim ctx As HttpListenerContext = listener.GetContext()
            Dim answer As Tuple(Of Integer, String, String)
            Try
                answer = handler(ctx.Request)
            Catch ex As Exception
                Console.WriteLine(ex.Message)
                answer = Tuple.Create(500, "text/plain", ex.Message)
            End Try
            Try
                Dim bytes() As Byte = Encoding.UTF8.GetBytes(answer.Item3)
                ctx.Response.StatusCode = answer.Item1
                ctx.Response.ContentType = answer.Item2 & "; charset=utf-8"
                ctx.Response.ContentLength64 = bytes.Length
                ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
                ctx.Response.Close()
            Catch ex As Exception
                Console.WriteLine(ex.Message)
            End Try
        Loop
    End Sub

    ' Строка параметров запроса: из адреса и из тела POST
    Function RawParameters(ByVal request As HttpListenerRequest) As String
        Dim raw As String = request.Url.Query.TrimStart("?"c)
        If request.HasEntityBody Then
            Using reader As New StreamReader(request.InputStream, Encoding.ASCII)
                raw &= "&" & reader.ReadToEnd()
            End Using
        End If
        Return raw
    End Function

#End Region

#Region "SMS"

    Sub RunSms(ByVal port As Integer, ByVal dir As String, ByVal login As String, ByVal password As String)
        Directory.CreateDirectory(dir)
        Dim lastId As Integer = Directory.GetFiles(dir, "sms-*.txt").Length
        RunHttp(port, "SMS gateway (messages kept in " & dir & ")",
            Function(request As HttpListenerRequest)
                If request.Url.AbsolutePath <> "/sys/send.php" Then Return Tuple.Create(404, "text/plain", "Not found")
                Dim raw As String = RawParameters(request)
                ' Текст закодирован в кодировке charset (по умолчанию у шлюза windows-1251)
                Dim charset As String = Web.HttpUtility.ParseQueryString(raw)("charset")
                If String.IsNullOrEmpty(charset) Then charset = "windows-1251"
                Dim p As Collections.Specialized.NameValueCollection = Web.HttpUtility.ParseQueryString(raw, Encoding.GetEncoding(charset))
                Dim fmt As Integer = CInt(Val(p("fmt")))
                Dim id As Integer = CInt(Val(p("id")))
                Dim phones() As String = (p("phones") & "").Split(New Char() {","c, ";"c}, StringSplitOptions.RemoveEmptyEntries)
                Dim mes As String = p("mes")

                Dim code As Integer = 0
                If p("login") <> login Or p("psw") <> password Then
                    code = 2
                ElseIf phones.Length = 0 Or mes Is Nothing Then
                    code = 1
                ElseIf phones.Any(Function(ph) Not Text.RegularExpressions.Regex.IsMatch(ph.Trim(), "^\+?[0-9]{7,15}$")) Then
                    code = 7
                End If
                If code <> 0 Then
                    Dim errText As String = Choose(code, "parameters error", "authorise error", "", "", "", "", "invalid phone number format")
                    Console.WriteLine("SMS refused: error {0} ({1}), login {2}", code, errText, p("login"))
                    If fmt = 1 Then Return Tuple.Create(200, "text/plain", String.Format("{0},-{1}", id, code))
                    Return Tuple.Create(200, "text/plain", String.Format("ERROR = {0} ({1}), ID - {2}", code, errText, id))
                End If

                ' Число SMS: 160/153 латинских или 70/67 прочих знаков на часть (транслит даёт латиницу)
                Dim latin As Boolean = Val(p("translit")) <> 0 OrElse mes.All(Function(c) AscW(c) < 128)
                Dim parts As Integer = If(mes.Length <= If(latin, 160, 70), 1, CInt(Math.Ceiling(mes.Length / If(latin, 153, 67))))
                Dim cnt As Integer = parts * phones.Length
                lastId += 1
                If id = 0 Then id = lastId
                File.WriteAllText(Path.Combine(dir, String.Format("sms-{0}-{1}.txt", lastId, id)),
                    String.Format("Date: {0:yyyy-MM-dd HH:mm:ss}{1}Login: {2}{1}Phones: {3}{1}Sender: {4}{1}Time: {5}{1}Translit: {6}{1}SMS: {7}{1}{1}{8}{1}",
                                  Now, vbCrLf, p("login"), String.Join(",", phones), p("sender"), p("time"), p("translit"), cnt, mes), Encoding.UTF8)
                Console.WriteLine("SMS {0} to {1}: {2} part(s)", id, String.Join(",", phones), cnt)
                If fmt = 1 Then Return Tuple.Create(200, "text/plain", String.Format("{0},{1}", id, cnt))
                Return Tuple.Create(200, "text/plain", String.Format("OK - {0} SMS, ID - {1}", cnt, id))
            End Function)
    End Sub

#End Region

#Region "Licence"

    Sub RunLicence(ByVal port As Integer)
        RunHttp(port, "Licence server (always refuses)",
            Function(request As HttpListenerRequest)
                Dim p As Collections.Specialized.NameValueCollection = Web.HttpUtility.ParseQueryString(RawParameters(request), Encoding.UTF8)
                Console.WriteLine("licence request {0} {1}: progid={2} email={3} phone={4} reguser={5}: refused",
                                  request.HttpMethod, request.Url.AbsolutePath, p("progid"), p("email"), p("phone"), p("reguser"))
                ' Страница без поля KeyUser: ключ не выдан
                Return Tuple.Create(200, "text/html",
                    "<!DOCTYPE html><html><head><meta charset=""utf-8""><title>Регистрация</title></head>" &
                    "<body><p>Регистрация отклонена: ключ не выдан.</p></body></html>")
            End Function)
    End Sub

#End Region

End Module
