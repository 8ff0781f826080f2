''' <summary>
''' Settings page for sending email and SMS. On load it fills its fields from Core.INIT properties,
''' decrypting any password stored with a "@@@" prefix. The test buttons check the fields the chosen
''' mode needs, build an Email or SMSC sender from the current field values, and send a fixed test
''' message. The Email_Is_SMTP checkbox picks the email mode: unchecked uses only the Exchange
''' server text, while checked uses the user name, password, port and host. Saving passes eight
''' controls to Core.Save.Properties.
''' </summary>
Public Class PageEmailSMS

    Private Sub SetEmailSMS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ReLoad()
    End Sub

    Sub ReLoad()
        sms_login.Text = Core.INIT.GetPropertyByName("sms_login")
        sms_password.Text = Core.INIT.GetPropertyByName("sms_password")
        Email_Is_SMTP.Checked = Core.INIT.GetPropertyByName("Email_Is_SMTP", True)
        Email_ExchangeServer.Text = Core.INIT.GetPropertyByName("Email_ExchangeServer")
        Email_ServerHost.Text = Core.INIT.GetPropertyByName("Email_ServerHost")
        Email_ServerUserName.Text = Core.INIT.GetPropertyByName("Email_ServerUserName")
        Email_ServerPassword.Text = Core.INIT.GetPropertyByName("Email_ServerPassword")
        Email_ServerPort.Text = Core.INIT.GetPropertyByName("Email_ServerPort")
        ' From and To both start as the server user name, so by default a test email goes to the
        ' sending account itself.
        Email_From.Text = Core.INIT.GetPropertyByName("Email_ServerUserName")
        Email_To.Text = Core.INIT.GetPropertyByName("Email_ServerUserName")

        ' A "@@@" prefix marks an encrypted value. Mid(..., 4) drops the three marker characters,
        ' so "@@@abc" becomes DecryptString("abc"). Values without the prefix are shown as they
        ' are.
        If Microsoft.VisualBasic.Left(Me.Email_ServerPassword.Text, 3) = "@@@" Then Me.Email_ServerPassword.Text = Core.CoreSecurity.DecryptString(Mid(Me.Email_ServerPassword.Text, 4))
        If Microsoft.VisualBasic.Left(Me.sms_password.Text, 3) = "@@@" Then Me.sms_password.Text = Core.CoreSecurity.DecryptString(Mid(Me.sms_password.Text, 4))
    End Sub

    ''' <summary>
    ''' Returns False after showing a message when a field the selected mode needs is empty. From
    ''' and To are checked by the caller instead.
    ''' </summary>
    Function IsSettingEmail() As Boolean
        IsSettingEmail = False
        If Email_Is_SMTP.Checked = False Then
            If Me.Email_ExchangeServer.Text = "" Then
                MsgBox("Введите параметры для доступа к Exchange серверу", MsgBoxStyle.Critical, "Администратор")
                Exit Function
            End If
        Else
            ' Uses Or rather than OrElse, so every comparison runs, and any single empty field
            ' fails the check.
            If Me.Email_ServerUserName.Text = "" Or Me.Email_ServerPassword.Text = "" Or Me.Email_ServerPort.Text = "" Or Me.Email_ServerHost.Text = "" Then
                MsgBox("Введите параметры для доступа к smtp серверу", MsgBoxStyle.Critical, "Администратор")
                Exit Function
            End If
        End If
        IsSettingEmail = True
    End Function

    Private Sub ButTestEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButTestEmail.Click
        Dim result As String

        If IsSettingEmail() = False Then Exit Sub

        If Email_From.Text = "" Or Me.Email_To.Text = "" Then
            MsgBox("Введите Email для проверки", MsgBoxStyle.Critical, "Администратор")
            Exit Sub
        End If

        ' The wait cursor is reset both on the port-parse failure path and after the send.
        Me.Cursor = Cursors.WaitCursor
        If Email_Is_SMTP.Checked = False Then
            Dim sendMail As New Email(Email_ExchangeServer.Text)
            result = sendMail.SendEmail(Email_From.Text, Me.Email_To.Text, "Проверка", "Тестовое сообщение", "Отправка сообщения ", "", "")
        Else
            ' IsSettingEmail only checks that the port is not empty, so the port is parsed here.
            Dim port As Integer
            If Not Integer.TryParse(Email_ServerPort.Text, port) Then
                Me.Cursor = Cursors.Default
                MsgBox("Введите параметры для доступа к smtp серверу", MsgBoxStyle.Critical, "Администратор")
                Exit Sub
            End If
            Dim sendMail As New Email(Email_ServerUserName.Text, Email_ServerPassword.Text, port, Email_ServerHost.Text)
            result = sendMail.SendEmail(Email_From.Text, Me.Email_To.Text, "Проверка", "Тестовое сообщение", "Отправка сообщения ", "", "")
        End If
        ' Only an empty result string is reported as success.
        Me.Cursor = Cursors.Default
    
        'write status result
        If result = "" Then MsgBox("Сообщение отправлено успешно", MsgBoxStyle.Information, "Администратор")
    End Sub


    Private Sub Email_From_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Email_From.TextChanged
        ' Copies From into To, so each edit of From overwrites any To typed earlier. To can still
        ' be changed afterwards.
        Me.Email_To.Text = Email_From.Text
    End Sub

    Function IsSettingSMS() As Boolean
        IsSettingSMS = False
        ' Only checks that login and password are non-empty.
        If Me.sms_login.Text = "" Or Me.sms_password.Text = "" Then
            MsgBox("Введите логин и пароль для доступа к сервису: smsc.ru", MsgBoxStyle.Critical, "Администратор")
            Exit Function
        End If
        IsSettingSMS = True
    End Function

    Private Sub ButTestSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButTestSMS.Click
        Dim result As String
        If IsSettingSMS() = False Then Exit Sub

        If Me.sms_phone.Text = "" Then
            MsgBox("Введите телефон для проверки", MsgBoxStyle.Critical, "Администратор")
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Dim s As New SMSC(sms_login.Text, sms_password.Text)
        ' The phone text is passed without further checks. The result string is shown as it is
        ' returned, whatever it holds.
        result = s.send_sms(Me.sms_phone.Text, "Тестовое сообщение", 0, "", 0, 0, "", "")
        Me.Cursor = Cursors.Default
        MsgBox(result, MsgBoxStyle.Information, "Администратор")
    End Sub

    Private Sub ButSaveSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButSaveSetting.Click
        ' mas(7) gives eight slots, indices 0 to 7. Email_From, Email_To and sms_phone are not in
        ' the array, so Save.Properties is not given them.
        Dim mas(7) As Control
        mas(0) = Me.sms_login
        mas(1) = Me.sms_password

        mas(2) = Me.Email_Is_SMTP
        mas(3) = Me.Email_ExchangeServer
        mas(4) = Me.Email_ServerHost
        mas(5) = Me.Email_ServerUserName
        mas(6) = Me.Email_ServerPassword
        mas(7) = Me.Email_ServerPort

        galdelix.Core.Save.Properties(mas) 'Сохраняем настройки в атрибуты в Ini-файл

    End Sub

End Class
