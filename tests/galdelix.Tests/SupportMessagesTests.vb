Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports galdelix.Core
Imports galdelix.Controls

''' <summary>
''' Техподдержка (MyForm_Support), почта (MyForm_Email, Email, PageEmailSMS) и SMS (MyForm_SMS, SMSC)
''' на поставляемых базах; почтовый сервер и SMS-шлюз - слушатели, которые запускает сам тест.
''' </summary>
Public Class SupportMessagesTests

    ''' <summary>
    ''' Connection number of the work database, passed to every query and navigator in these tests.
    ''' </summary>
    Private Const Work As Integer = 1

    Public Sub New()
        TestDb.Fresh()
    End Sub

    ''' <summary>
    ''' Returns the first column of the first row; Rows(0) throws when the query returns nothing, so
    ''' it is used only where a row must exist.
    ''' </summary>
    Private Shared Function Value(ByVal sql As String) As Object
        Return INIT.GetDataset(sql, CommandType.Text, Work).Tables(0).Rows(0)(0)
    End Function

    ''' <summary>
    ''' Changes only the object already loaded in INIT.AllProperties, and nothing here writes it to
    ''' the database; an unknown name makes Find yield Nothing and the assignment fail.
    ''' </summary>
    Private Shared Sub SetProperty(ByVal name As String, ByVal v As String)
        INIT.AllProperties.Find(Function(p) p.PropertyName = name).PropertyValue = v
    End Sub

    ' Навигатор каталога меню, стоящий на строке с кодом id: как FormCatalog после добавления, он
    ' отфильтрован по этой строке
    Private Shared Function CatalogNavigator(ByVal tag As String, ByVal id As Integer) As PageNavigator
        ' CurrentMenu is set first because MainTable and FieldID are read from it, for this method
        ' and the forms.
        INIT.CurrentMenu = INIT.MenuTagInfo(tag)
        Dim nav As New PageNavigator
        nav.LoadRecordSource(Work, "SELECT * FROM [" & INIT.CurrentMenu.MainTable & "]")
        nav.WaitLoading()
        ' The filter is applied after loading, so the navigator holds only the one record; with id
        ' 5 it reads "[<key field>]=5".
        nav.BindingSource1.Filter = "[" & INIT.CurrentMenu.FieldID & "]=" & id
        Return nav
    End Function

    ''' <summary>
    ''' Binding to port 0 lets the system pick a free loopback port, which is read and released so
    ''' the test server can bind it; another process could take it in between.
    ''' </summary>
    Private Shared Function FreePort() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return port
    End Function

    <Fact>
    Public Sub Support_StatusClosesAndReopensTicket()
        INIT.CurrentMenu = INIT.MenuTagInfo(Menus.Support.Каталог)
        Dim nav As New PageNavigator
        ' The ticket to open is handed over through the navigator's current position, here
        ' SupportID 1, and the navigator goes to the form in its Tag array.
        nav.Parameters.CurrentPosition.Add("SupportID", 1)
        Using f As New MyForm_Support With {.Tag = New Object() {nav}}
            f.Show()
            Application.DoEvents()
            Dim status As MyComboBox = Find(Of MyComboBox)(f, "StatusID")
            Dim closed As MyDateTimePicker = Find(Of MyDateTimePicker)(f, "DateClosed")
            Dim pn As PageNavigator = Find(Of PageNavigator)(f, "PageNavigator1")
            Assert.Equal(1, CInt(Find(Of Control)(f, "SupportID").Text))
            Assert.Equal(1, Find(Of MyComboBox)(f, "RatingID").SelectedValue)
            Assert.Equal(2, Find(Of MyComboBox)(f, "UserID").SelectedValue)
            ' Переписка обращения 1 - из SUPPORT_Tickets_Message по тегу Menus.Support.Message
            Dim talks As PageDataGrid = Find(Of PageDataGrid)(f, "PageDataGrid_Talks")
            ' The grid's new-row placeholder is skipped, so 2 means two stored messages for ticket
            ' 1.
            Assert.Equal(2, talks.DataGridView1.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))

            ' Правило срабатывает только от пользователя: поле статуса в фокусе
            For i As Integer = 1 To 20 : Application.DoEvents() : Thread.Sleep(20) : Next
            Assert.True(status.Focus())
            ' Setting status 1 fills DateClosed with today; status 0 further down clears it, and
            ' each change is saved and checked in the database.
            status.SelectedValue = 1
            Assert.Equal(Today, CDate(closed.Value))
            ' On failure the assertion message lists every message the form showed.
            Assert.True(pn.Record_Save(True), String.Join("; ", TestDb.Shown))
            Assert.Equal(Today, CDate(Value("SELECT [DateClosed] FROM [SUPPORT_Tickets] WHERE [SupportID]=1")))

            status.SelectedValue = 0
            ' A cleared picker may report DBNull or Nothing, so both are accepted.
            Assert.True(IsDBNull(closed.Value) OrElse closed.Value Is Nothing)
            Assert.True(pn.Record_Save(True), String.Join("; ", TestDb.Shown))
            Assert.True(IsDBNull(Value("SELECT [DateClosed] FROM [SUPPORT_Tickets] WHERE [SupportID]=1")))
            Assert.Empty(TestDb.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub EmailForm_ParsesNameAndAddressOfStoredRecipients()
        Dim nav As PageNavigator = CatalogNavigator("КЛИЕНТЫ_Сообщения_Email", 1)
        Using f As New MyForm_Email With {.Tag = New Object() {nav, "edit"}}
            f.Show()
            Application.DoEvents()
            ' EmailALL holds the recipients parsed from the stored record; the first splits a
            ' stored name and address into Email and Notes and comes ticked.
            Dim first As EmailList = f.EmailALL(0)
            Assert.Equal("client@mail.example", first.Email)
            Assert.Equal("Тестовый Получатель", first.Notes)
            Assert.True(first.IsOn)
            ' Сохранённое письмо открывается со своим заголовком, а не с заготовкой SetValues.
            Assert.Equal("Счёт", Find(Of TextBox)(f, "Заголовок").Text)
        End Using
    End Sub

    <Fact>
    Public Sub EmailForm_SendsToTickedRecipientsWithAttachmentAndSavesRecord()
        Dim port As Integer = FreePort()
        SetProperty("Email_ServerPort", port.ToString)
        Dim transcript As String = ""
        ' The server thread starts before anything is sent; it is a background thread so a server
        ' still waiting cannot keep the test process alive, and transcript is read only after
        ' Join.
        Dim server As New Thread(Sub() transcript = SmtpOnce(port)) With {.IsBackground = True}
        server.Start()

        Directory.CreateDirectory(Path.Combine(TestDb.OutDir, "Архив"))
        ' The test later expects this file's name in the message data, so it must exist in the
        ' Архив folder before sending.
        File.WriteAllText(Path.Combine(TestDb.OutDir, "Архив", "invoice.xls"), "Счёт;100")
        INIT.ExecuteNonQuery(Work, "INSERT INTO [КЛИЕНТЫ_Сообщения_Email] ([РассылкаID]) VALUES (0)")
        ' The new blank record is identified as the highest EmailID.
        Dim id As Integer = Value("SELECT Max([EmailID]) FROM [КЛИЕНТЫ_Сообщения_Email]")
        Dim nav As PageNavigator = CatalogNavigator("КЛИЕНТЫ_Сообщения_Email", id)
        Dim f As New MyForm_Email With {.Tag = New Object() {nav, "edit"}}
        f.Show()
        Application.DoEvents()
        ' Recipients are replaced with three, the middle one unticked; only ticked ones must
        ' appear as RCPT TO.
        f.EmailALL.Clear()
        f.EmailALL.Add(New EmailList(True, "client@mail.example", "Клиент"))
        f.EmailALL.Add(New EmailList(False, "skip@mail.example", ""))
        f.EmailALL.Add(New EmailList(True, "boss@mail.example", ""))
        Find(Of TextBox)(f, "Заголовок").Text = "Счёт"

        ' An empty string from SendEmail means the send succeeded.
        Assert.Equal("", f.SendEmail())
        ' Join waits up to 10 seconds, after which the transcript is complete.
        Assert.True(server.Join(10000))
        Assert.Contains("RCPT TO:<client@mail.example>", transcript)
        Assert.Contains("RCPT TO:<boss@mail.example>", transcript)
        Assert.DoesNotContain("skip@mail.example", transcript)
        Assert.Contains("invoice.xls", transcript)
        Assert.Equal("OK. Письмо отправлено", Value("SELECT [Статус] FROM [КЛИЕНТЫ_Сообщения_Email] WHERE [EmailID]=" & id))
        ' Ticked recipients are saved joined by ";", with Notes written before an address in angle
        ' brackets and an address alone when Notes is empty.
        Assert.Equal("Клиент<client@mail.example>;boss@mail.example", Value("SELECT [Кому] FROM [КЛИЕНТЫ_Сообщения_Email] WHERE [EmailID]=" & id))
    End Sub

    <Fact>
    Public Sub Email_KeepsTheErrorOfABadAddress()
        Dim port As Integer = FreePort()
        ' The transcript is not needed here; the server only has to accept the connection.
        Dim server As New Thread(Sub() SmtpOnce(port)) With {.IsBackground = True}
        server.Start()
        Dim mail As New Email("u", "p", port, "127.0.0.1")
        ' One malformed entry makes SendEmail return an error even though the other address is
        ' valid.
        Assert.NotEqual("", mail.SendEmail("sender@mail.example", "not an address;client@mail.example", "s", "b", ""))
    End Sub

    <Fact>
    Public Sub SmsForm_SendsThroughGatewayAndSavesItsAnswer()
        Dim port As Integer = FreePort()
        SetProperty("sms_server", "http://127.0.0.1:" & port)
        Dim body As String = ""
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        ' The listener answers one request: it records the path and body and replies "7,1".
        Dim server As New Thread(Sub()
                                     Dim c As HttpListenerContext = listener.GetContext()
                                     body = c.Request.Url.AbsolutePath & "?" & New StreamReader(c.Request.InputStream).ReadToEnd()
                                     Dim answer() As Byte = Text.Encoding.UTF8.GetBytes("7,1")
                                     c.Response.OutputStream.Write(answer, 0, answer.Length)
                                     c.Response.Close()
                                 End Sub) With {.IsBackground = True}
        server.Start()
        Try
            ' The record holds an empty client code, as the comment in the form step explains.
            INIT.ExecuteNonQuery(Work, "INSERT INTO [КЛИЕНТЫ_Сообщения_SMS] ([Телефоны], [Сообщение]) VALUES ('79005554433', 'Заказ готов')")
            Dim id As Integer = Value("SELECT Max([SmsID]) FROM [КЛИЕНТЫ_Сообщения_SMS]")
            Dim nav As PageNavigator = CatalogNavigator("КЛИЕНТЫ_Сообщения_SMS", id)
            Dim f As New MyForm_SMS With {.Tag = New Object() {nav, "edit"}}
            f.Show()
            Application.DoEvents()
            Assert.Equal("79005554433", Find(Of TextBox)(f, "Телефоны").Text)
            ' Код клиента пуст: его поле не разбирается в число, запись всё равно сохраняется
            Find(Of TextBox)(f, "КлиентID").Text = ""
            Find(Of Button)(f, "butOK").PerformClick()
            Assert.True(server.Join(10000))
            ' body has the form path?request body, so the path and the form fields are checked in
            ' one string.
            Assert.StartsWith("/sys/send.php?", body)
            Assert.Contains("login=galdelix", body)
            Assert.Contains("phones=79005554433", body)
            ' The message text is sent percent-encoded, as Uri.EscapeDataString produces it.
            Assert.Contains("mes=" & Uri.EscapeDataString("Заказ готов"), body)
            ' The reply "7,1" becomes "OK - 1 SMS, ID - 7": the first number is saved as the
            ' message ID and the second as the count.
            Assert.Equal("OK - 1 SMS, ID - 7", Value("SELECT [Статус] FROM [КЛИЕНТЫ_Сообщения_SMS] WHERE [SmsID]=" & id))
            Application.DoEvents()
            ' After a successful send the form hides itself.
            Assert.False(f.Visible)
            Assert.Empty(TestDb.Shown)
        Finally
            ' The listener is closed even when an assertion fails, freeing the port.
            listener.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Settings_StorePasswordsEncryptedAndReadThemBack()
        Using host As New Form
            Dim page As New PageEmailSMS
            host.Controls.Add(page)
            host.Show()
            Application.DoEvents()
            Find(Of TextBox)(page, "Email_ServerPassword").Text = "Пароль-почты"
            Find(Of TextBox)(page, "sms_password").Text = "sms-secret"
            Find(Of Button)(page, "ButSaveSetting").PerformClick()
        End Using
        ' The value is read through the default connection, straight from SET_Properties.
        Dim stored As String = INIT.GetDataset("SELECT [PropertyValue] FROM [SET_Properties] WHERE [PropertyName]='Email_ServerPassword'").Tables(0).Rows(0)(0)
        Assert.StartsWith("@@@", stored)
        Assert.DoesNotContain("Пароль-почты", stored)
        ' The first three characters are a marker; Mid from position 4 passes only the rest to
        ' DecryptString.
        Assert.Equal("Пароль-почты", CoreSecurity.DecryptString(Mid(stored, 4)))
        ' A second, new page must show the decrypted values read back from storage.
        Using host As New Form
            Dim page As New PageEmailSMS
            host.Controls.Add(page)
            host.Show()
            Application.DoEvents()
            Assert.Equal("Пароль-почты", Find(Of TextBox)(page, "Email_ServerPassword").Text)
            Assert.Equal("sms-secret", Find(Of TextBox)(page, "sms_password").Text)
            Assert.Equal("127.0.0.1", Find(Of TextBox)(page, "Email_ServerHost").Text)
        End Using
    End Sub

    <Fact>
    Public Sub SettingsPage_TestButtonsSendMailAndSms()
        Dim mailPort As Integer = FreePort(), smsPort As Integer = FreePort()
        SetProperty("Email_ServerPort", mailPort.ToString)
        SetProperty("sms_server", "http://127.0.0.1:" & smsPort)
        Dim transcript As String = "", body As String = ""
        Dim mail As New Thread(Sub() transcript = SmtpOnce(mailPort)) With {.IsBackground = True}
        mail.Start()
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & smsPort & "/")
        listener.Start()
        Dim sms As New Thread(Sub()
                                  Dim c As HttpListenerContext = listener.GetContext()
                                  body = New StreamReader(c.Request.InputStream).ReadToEnd()
                                  Dim answer() As Byte = Text.Encoding.UTF8.GetBytes("3,1")
                                  c.Response.OutputStream.Write(answer, 0, answer.Length)
                                  c.Response.Close()
                              End Sub) With {.IsBackground = True}
        sms.Start()
        Try
            Using host As New Form
                Dim page As New PageEmailSMS
                host.Controls.Add(page)
                host.Show()
                Application.DoEvents()
                ' The test email is addressed to the configured sender, so that address appears as
                ' the recipient.
                Find(Of Button)(page, "ButTestEmail").PerformClick()
                Assert.True(mail.Join(10000))
                Assert.Contains("RCPT TO:<sender@mail.example>", transcript)
                Find(Of MaskedTextBox)(page, "sms_phone").Text = "89001234567"
                Find(Of Button)(page, "ButTestSMS").PerformClick()
                Assert.True(sms.Join(10000))
                Assert.Contains("login=galdelix", body)
                ' The password sent is the one from the test settings.
                Assert.Contains("psw=sms-stub", body)
                Assert.Contains("phones=89001234567", body)
            End Using
        Finally
            listener.Close()
        End Try
    End Sub

    ' Почтовый сервер на один сеанс: отвечает по SMTP и возвращает всё, что получил
    Private Shared Function SmtpOnce(ByVal port As Integer) As String
        ' Binds the exact port given, so the test's client must connect to that same port.
        Dim l As New TcpListener(IPAddress.Loopback, port)
        l.Start()
        Dim log As New Text.StringBuilder
        Try
            Using c As TcpClient = l.AcceptTcpClient(), s As NetworkStream = c.GetStream()
                ' AutoFlush sends each reply at once and CRLF endings are what SMTP clients
                ' expect.
                Dim r As New StreamReader(s), w As New StreamWriter(s) With {.AutoFlush = True, .NewLine = vbCrLf}
                w.WriteLine("220 test")
                Do
                    Dim line As String = r.ReadLine()
                    ' Nothing means the client closed the connection.
                    If line Is Nothing Then Exit Do
                    log.AppendLine(line)
                    Dim cmd As String = line.ToUpperInvariant()
                    If cmd.StartsWith("EHLO") Then
                        ' "250-" marks a continued reply line and "250 " the last; the last
                        ' advertises LOGIN and PLAIN authentication.
                        w.WriteLine("250-test") : w.WriteLine("250 AUTH LOGIN PLAIN")
                    ElseIf cmd.StartsWith("AUTH") Then
                        ' The number of 334 prompts is the credentials still missing: "AUTH LOGIN"
                        ' gives 2, "AUTH LOGIN <name>" gives 1, "AUTH PLAIN <data>" gives 0 and a
                        ' bare "AUTH PLAIN" gives 1.
                        For i As Integer = 1 To If(cmd.StartsWith("AUTH LOGIN"), 2 - (line.Split(" "c).Length - 2), If(line.Split(" "c).Length > 2, 0, 1))
                            w.WriteLine("334 ") : log.AppendLine(r.ReadLine())
                        Next
                        w.WriteLine("235 ok")
                    ElseIf cmd = "DATA" Then
                        w.WriteLine("354 go")
                        Do
                            line = r.ReadLine()
                            ' Message data is logged until the lone "." line, which is not logged.
                            If line Is Nothing OrElse line = "." Then Exit Do
                            log.AppendLine(line)
                        Loop
                        w.WriteLine("250 kept")
                    ElseIf cmd = "QUIT" Then
                        ' QUIT ends the session; leaving Using closes the connection.
                        w.WriteLine("221 bye") : Exit Do
                    Else
                        ' Every other command, such as MAIL FROM and RCPT TO, is accepted with
                        ' 250.
                        w.WriteLine("250 ok")
                    End If
                Loop
            End Using
        Finally
            ' The listener is stopped even when the session fails.
            l.Stop()
        End Try
        ' The log holds every command and data line, which the tests search for recipients and
        ' attachment names.
        Return log.ToString
    End Function
End Class
