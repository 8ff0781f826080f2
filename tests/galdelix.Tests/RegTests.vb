Imports System.Net
Imports System.Web
Imports galdelix.Core
Imports galdelix.Controls

''' <summary>
''' Регистрация (J24): окно Reg со сведениями об оборудовании, запрос ключа через RegContactServer
''' на сервер лицензий (здесь - слушатель теста, который отказывает), отказ показан в окне.
''' </summary>
Public Class RegTests

    ''' <summary>
    ''' Each test starts from a freshly rebuilt database through TestDb.Fresh, so the trial date and
    ''' settings that Reg reads begin from the same state every time.
    ''' </summary>
    Public Sub New()
        TestDb.Fresh()
    End Sub

    <Fact>
    Public Sub J24_RegSendsDetailsAndShowsTheRefusal()
        ' A TcpListener bound to port 0 lets the OS choose a free local port. It is stopped at
        ' once so that HttpListener can register the same port in its prefix.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start() : Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port : probe.Stop()
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Dim body As String = Nothing
        ' Exactly one request is served on a background task. GetContext blocks until Reg posts,
        ' the raw request body is kept in body for checks after the form closes, and a small UTF-8
        ' HTML page is sent back as the answer.
        Dim server As Task = Task.Run(
            Sub()
                Dim ctx As HttpListenerContext = listener.GetContext()
                body = New IO.StreamReader(ctx.Request.InputStream).ReadToEnd()
                Dim page As Byte() = Text.Encoding.UTF8.GetBytes("<html><body>Регистрация отклонена: ключ не выдан.</body></html>")
                ctx.Response.ContentType = "text/html; charset=utf-8"
                ctx.Response.OutputStream.Write(page, 0, page.Length)
                ctx.Response.Close()
            End Sub)
        Try
            Using frm As New Reg
                ' The configured default is checked first, then WebSite is pointed at the local
                ' listener so the request reaches this test.
                Assert.Equal("http://127.0.0.1:8026/", frm.WebSite) ' настройка Reg.WebSite
                frm.WebSite = "http://127.0.0.1:" & port & "/"
                frm.Show()
                ' Messages are pumped until RegCPU has text, because the hardware details are not
                ' yet filled when Show returns.
                StartTests.Pump(Function() frm.RegCPU.Text <> "")
                Assert.NotEqual("", frm.RegCPU.Text)
                frm.RegUser.Text = "Иванов" : frm.RegEmail.Text = "user@test.ru" : frm.RegPhone.Text = "+7 123"
                frm.ButRegister.PerformClick()
                ' ButRegister becomes enabled again once the exchange has finished, so waiting on
                ' Enabled waits until Answer shows the result.
                StartTests.Pump(Function() frm.ButRegister.Enabled)
                Assert.Equal("Error: Ошибка определения ключа программы", frm.Answer.Text)
            End Using
            ' Wait returning True within 5000 ms proves the listener received and answered the
            ' request. The Finally block closes the listener even when an assertion fails.
            Assert.True(server.Wait(5000))
        Finally
            listener.Close()
        End Try

        ' The body is URL-encoded form data, and ParseQueryString splits it into the named fields
        ' checked below.
        Dim p As Specialized.NameValueCollection = HttpUtility.ParseQueryString(body)
        Assert.Equal("user@test.ru", p("email"))
        Assert.Equal("+7 123", p("phone"))
        Assert.Equal("Иванов", p("reguser"))
        Assert.Equal("0", p("progid"))
        Assert.NotEqual("", p("q"))
        ' Decrypting prefix must give the MD5 hash of q, which ties the two fields together.
        Assert.Equal(CoreSecurity.getMD5Hash(p("q")), CoreSecurity.DecryptMd5(p("prefix")))
        Assert.Equal("текст", CoreSecurity.Decrypt(CoreSecurity.Encrypt("текст", "ключ"), "ключ"))
        ' Пробный период не продлён
        Assert.True(DateDiff(DateInterval.Day, Reg.d, Now.Date) >= 2)
    End Sub

End Class
