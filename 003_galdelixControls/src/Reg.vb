''' <summary>
''' Окно регистрации программы (кнопка "Регистрация программы" главного окна): данные пользователя
''' и сведения об оборудовании (RegHardwareInfo) уходят на сервер лицензий (RegContactServer,
''' адрес - настройка Reg.WebSite), ответ сервера показывается в окне (ServerNotification).
''' </summary>
Public Class Reg
    Inherits Form

    ''' <summary>
    ''' Дата начала пробного периода (PageNavigatorPager, MyForm_Main). Её ведёт сама программа:
    ''' ключа нет - пробный период не продлевается, ограничения пробной версии действуют.
    ''' </summary>
    Public Shared ReadOnly d As Date

    ''' <summary>Адрес сервера регистрации (RegContactServer шлёт сюда запрос ключа).</summary>
    Public WebSite As String = INIT.GetPropertyByName("Reg.WebSite", "http://127.0.0.1:8026/", "Reg")

    ''' <summary>Ответ сервера регистрации: сообщение, статус, ключ.</summary>
    Public ServerNotification As NotifyServer = AddressOf ShowServerAnswer

    ' Ключ шифрования запроса и ответа сервера
    Private GuidId As String = Guid.NewGuid.ToString("N")

    Public RegUser As New TextBox, RegEmail As New TextBox, RegPhone As New TextBox
    Public RegCPU As New TextBox With {.ReadOnly = True}, RegMAC As New TextBox With {.ReadOnly = True}
    Public Answer As New Label With {.AutoSize = False, .Dock = DockStyle.Fill, .ForeColor = Color.DarkRed}
    Public WithEvents ButRegister As New Button With {.Text = "Получить ключ", .AutoSize = True}
    Public WithEvents ButClose As New Button With {.Text = "Закрыть", .AutoSize = True, .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Регистрация программы"
        StartPosition = FormStartPosition.CenterParent
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False : MinimizeBox = False
        ClientSize = New Size(460, 280)
        CancelButton = ButClose

        Dim T As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .Padding = New Padding(8)}
        T.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 150))
        T.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
        For Each Pair As Object() In {New Object() {"Пользователь:", RegUser}, New Object() {"Email:", RegEmail},
                                      New Object() {"Телефон:", RegPhone}, New Object() {"Процессор:", RegCPU},
                                      New Object() {"Сетевой адаптер:", RegMAC}}
            Dim Box As TextBox = Pair(1) : Box.Dock = DockStyle.Fill
            T.Controls.Add(New Label With {.Text = Pair(0), .AutoSize = True, .Anchor = AnchorStyles.Left})
            T.Controls.Add(Box)
        Next
        T.Controls.Add(Answer) : T.SetColumnSpan(Answer, 2)
        Answer.Height = 60
        T.Controls.Add(ButRegister) : T.Controls.Add(ButClose)
        Controls.Add(T)
        RegUser.Text = Environment.UserName
    End Sub

    ' Сведения об оборудовании собираются в отдельном потоке и возвращаются через Invoke
    Private Sub Reg_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Dim Info As New RegHardwareInfo(Me, AddressOf ShowHardware)
        Dim Th As New Threading.Thread(Sub() Run(AddressOf Info.getHardWareSignature)) With {.IsBackground = True}
        Th.Start()
    End Sub

    Private Sub ShowHardware(ByVal s As Hashtable)
        RegCPU.Text = s("RegCPU") : RegMAC.Text = s("RegMAC")
    End Sub

    ' Запрос ключа на сервере лицензий
    Private Sub ButRegister_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButRegister.Click
        Dim Info As New Hashtable
        Info("GuidId") = GuidId
        Info("RegKey") = ""
        Info("RegCPU") = RegCPU.Text : Info("RegMAC") = RegMAC.Text
        Info("RegUser") = RegUser.Text : Info("RegEmail") = RegEmail.Text : Info("RegPhone") = RegPhone.Text
        Info("RegProgId") = INIT.GetPropertyByName("ProgId", 0, "MyForm_Main", 0)
        Info("RegDomenAndUser") = Environment.UserDomainName & "\" & Environment.UserName
        ButRegister.Enabled = False
        Answer.Text = "Запрос ключа на сервере " & WebSite & "..."
        Dim Server As New RegContactServer(Info, Me)
        Dim Th As New Threading.Thread(Sub() Run(AddressOf Server.GetRegistrationKeyByPost)) With {.IsBackground = True}
        Th.Start()
    End Sub

    ' Окно могут закрыть раньше ответа: тогда Invoke в закрытое окно не выполняется
    Private Sub Run(ByVal Work As Action)
        Try
            Work()
        Catch ex As InvalidOperationException
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    ' Ответ сервера: ключ не сохраняется, окно показывает сообщение и статус
    Private Sub ShowServerAnswer(ByVal Message As String, ByVal Status As String, ByVal RegistrationKey As String)
        Answer.Text = Status & ": " & Message
        ButRegister.Enabled = True
    End Sub

End Class
