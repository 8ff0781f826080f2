<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PageEmailSMS
    Inherits System.Windows.Forms.UserControl

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.sms_phone = New System.Windows.Forms.MaskedTextBox
        Me.ButTestSMS = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.sms_password = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.sms_login = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Email_Is_SMTP = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.ButTestEmail = New System.Windows.Forms.Button
        Me.Email_To = New System.Windows.Forms.TextBox
        Me.Email_From = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Email_ExchangeServer = New System.Windows.Forms.TextBox
        Me.Email_ServerPort = New System.Windows.Forms.TextBox
        Me.Email_ServerHost = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Email_ServerPassword = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Email_ServerUserName = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButSaveSetting = New System.Windows.Forms.Button
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.GroupBox4.Controls.Add(Me.GroupBox6)
        Me.GroupBox4.Controls.Add(Me.sms_password)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.sms_login)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Location = New System.Drawing.Point(4, 179)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(2, 0, 2, 2)
        Me.GroupBox4.Size = New System.Drawing.Size(460, 79)
        Me.GroupBox4.TabIndex = 89
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Настройка SMS"
        '
        'GroupBox6
        '
        Me.GroupBox6.AutoSize = True
        Me.GroupBox6.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox6.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.GroupBox6.Controls.Add(Me.sms_phone)
        Me.GroupBox6.Controls.Add(Me.ButTestSMS)
        Me.GroupBox6.Controls.Add(Me.Label1)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox6.Location = New System.Drawing.Point(270, 13)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox6.Size = New System.Drawing.Size(188, 64)
        Me.GroupBox6.TabIndex = 90
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Проверка SMS"
        '
        'sms_phone
        '
        Me.sms_phone.Location = New System.Drawing.Point(9, 34)
        Me.sms_phone.Margin = New System.Windows.Forms.Padding(2)
        Me.sms_phone.Mask = "0(999) 000-0000"
        Me.sms_phone.Name = "sms_phone"
        Me.sms_phone.Size = New System.Drawing.Size(94, 20)
        Me.sms_phone.TabIndex = 91
        Me.sms_phone.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.ToolTip1.SetToolTip(Me.sms_phone, "Пример: 8(555)234-5678")
        '
        'ButTestSMS
        '
        Me.ButTestSMS.AutoSize = True
        Me.ButTestSMS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButTestSMS.Location = New System.Drawing.Point(117, 21)
        Me.ButTestSMS.Margin = New System.Windows.Forms.Padding(2)
        Me.ButTestSMS.Name = "ButTestSMS"
        Me.ButTestSMS.Size = New System.Drawing.Size(67, 30)
        Me.ButTestSMS.TabIndex = 90
        Me.ButTestSMS.Text = "Проверка"
        Me.ButTestSMS.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(5, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Введите телефон:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'sms_password
        '
        Me.sms_password.BackColor = System.Drawing.Color.White
        Me.sms_password.Location = New System.Drawing.Point(95, 44)
        Me.sms_password.Name = "sms_password"
        Me.sms_password.Size = New System.Drawing.Size(161, 20)
        Me.sms_password.TabIndex = 0
        Me.sms_password.UseSystemPasswordChar = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(44, 47)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(48, 13)
        Me.Label13.TabIndex = 44
        Me.Label13.Text = "Пароль:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'sms_login
        '
        Me.sms_login.BackColor = System.Drawing.Color.White
        Me.sms_login.Location = New System.Drawing.Point(95, 18)
        Me.sms_login.Name = "sms_login"
        Me.sms_login.Size = New System.Drawing.Size(161, 20)
        Me.sms_login.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(51, 21)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 13)
        Me.Label14.TabIndex = 44
        Me.Label14.Text = "Логин:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.Email_Is_SMTP)
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Email_ExchangeServer)
        Me.GroupBox1.Controls.Add(Me.Email_ServerPort)
        Me.GroupBox1.Controls.Add(Me.Email_ServerHost)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Email_ServerPassword)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Email_ServerUserName)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 2)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(460, 173)
        Me.GroupBox1.TabIndex = 87
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Настройка почты"
        '
        'Email_Is_SMTP
        '
        Me.Email_Is_SMTP.AutoSize = True
        Me.Email_Is_SMTP.Checked = True
        Me.Email_Is_SMTP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Email_Is_SMTP.Location = New System.Drawing.Point(14, 50)
        Me.Email_Is_SMTP.Margin = New System.Windows.Forms.Padding(2)
        Me.Email_Is_SMTP.Name = "Email_Is_SMTP"
        Me.Email_Is_SMTP.Size = New System.Drawing.Size(242, 17)
        Me.Email_Is_SMTP.TabIndex = 91
        Me.Email_Is_SMTP.Text = "Использовать SMTP сервер для отправки"
        Me.Email_Is_SMTP.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.AutoSize = True
        Me.GroupBox5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.GroupBox5.Controls.Add(Me.ButTestEmail)
        Me.GroupBox5.Controls.Add(Me.Email_To)
        Me.GroupBox5.Controls.Add(Me.Email_From)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupBox5.ForeColor = System.Drawing.Color.Black
        Me.GroupBox5.Location = New System.Drawing.Point(268, 15)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(2, 0, 2, 2)
        Me.GroupBox5.Size = New System.Drawing.Size(190, 156)
        Me.GroupBox5.TabIndex = 90
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Проверка Email"
        '
        'ButTestEmail
        '
        Me.ButTestEmail.AutoSize = True
        Me.ButTestEmail.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButTestEmail.Location = New System.Drawing.Point(119, 15)
        Me.ButTestEmail.Margin = New System.Windows.Forms.Padding(2)
        Me.ButTestEmail.Name = "ButTestEmail"
        Me.ButTestEmail.Size = New System.Drawing.Size(67, 30)
        Me.ButTestEmail.TabIndex = 90
        Me.ButTestEmail.Text = "Проверка"
        Me.ButTestEmail.UseVisualStyleBackColor = True
        '
        'Email_To
        '
        Me.Email_To.BackColor = System.Drawing.Color.White
        Me.Email_To.ForeColor = System.Drawing.Color.Black
        Me.Email_To.Location = New System.Drawing.Point(6, 96)
        Me.Email_To.Name = "Email_To"
        Me.Email_To.Size = New System.Drawing.Size(177, 20)
        Me.Email_To.TabIndex = 3
        '
        'Email_From
        '
        Me.Email_From.BackColor = System.Drawing.Color.White
        Me.Email_From.ForeColor = System.Drawing.Color.Black
        Me.Email_From.Location = New System.Drawing.Point(6, 55)
        Me.Email_From.Name = "Email_From"
        Me.Email_From.Size = New System.Drawing.Size(177, 20)
        Me.Email_From.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(6, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Email получателя:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(6, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(102, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Email отправителя:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(37, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 26)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Exchange" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "cервер:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Email_ExchangeServer
        '
        Me.Email_ExchangeServer.BackColor = System.Drawing.Color.White
        Me.Email_ExchangeServer.ForeColor = System.Drawing.Color.Black
        Me.Email_ExchangeServer.Location = New System.Drawing.Point(95, 18)
        Me.Email_ExchangeServer.Name = "Email_ExchangeServer"
        Me.Email_ExchangeServer.Size = New System.Drawing.Size(159, 20)
        Me.Email_ExchangeServer.TabIndex = 3
        '
        'Email_ServerPort
        '
        Me.Email_ServerPort.BackColor = System.Drawing.Color.White
        Me.Email_ServerPort.ForeColor = System.Drawing.Color.Black
        Me.Email_ServerPort.Location = New System.Drawing.Point(95, 120)
        Me.Email_ServerPort.Name = "Email_ServerPort"
        Me.Email_ServerPort.Size = New System.Drawing.Size(63, 20)
        Me.Email_ServerPort.TabIndex = 3
        '
        'Email_ServerHost
        '
        Me.Email_ServerHost.BackColor = System.Drawing.Color.White
        Me.Email_ServerHost.ForeColor = System.Drawing.Color.Black
        Me.Email_ServerHost.Location = New System.Drawing.Point(95, 144)
        Me.Email_ServerHost.Name = "Email_ServerHost"
        Me.Email_ServerHost.Size = New System.Drawing.Size(159, 20)
        Me.Email_ServerHost.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.Email_ServerHost, "pop.master.ru")
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(57, 123)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(35, 13)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "Порт:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(58, 146)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(34, 13)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Хост:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Email_ServerPassword
        '
        Me.Email_ServerPassword.BackColor = System.Drawing.Color.White
        Me.Email_ServerPassword.ForeColor = System.Drawing.Color.Black
        Me.Email_ServerPassword.Location = New System.Drawing.Point(95, 97)
        Me.Email_ServerPassword.Name = "Email_ServerPassword"
        Me.Email_ServerPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Email_ServerPassword.Size = New System.Drawing.Size(159, 20)
        Me.Email_ServerPassword.TabIndex = 3
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(45, 99)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(48, 13)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Пароль:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Email_ServerUserName
        '
        Me.Email_ServerUserName.BackColor = System.Drawing.Color.White
        Me.Email_ServerUserName.ForeColor = System.Drawing.Color.Black
        Me.Email_ServerUserName.Location = New System.Drawing.Point(95, 73)
        Me.Email_ServerUserName.Name = "Email_ServerUserName"
        Me.Email_ServerUserName.Size = New System.Drawing.Size(159, 20)
        Me.Email_ServerUserName.TabIndex = 3
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(12, 76)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(83, 13)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "Пользователь:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ButSaveSetting
        '
        Me.ButSaveSetting.AutoSize = True
        Me.ButSaveSetting.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButSaveSetting.Location = New System.Drawing.Point(338, 262)
        Me.ButSaveSetting.Margin = New System.Windows.Forms.Padding(2)
        Me.ButSaveSetting.Name = "ButSaveSetting"
        Me.ButSaveSetting.Size = New System.Drawing.Size(126, 30)
        Me.ButSaveSetting.TabIndex = 90
        Me.ButSaveSetting.Text = "Сохранить настройки"
        Me.ButSaveSetting.UseVisualStyleBackColor = True
        '
        'PageEmailSMS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.ButSaveSetting)
        Me.Controls.Add(Me.GroupBox1)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "PageEmailSMS"
        Me.Size = New System.Drawing.Size(469, 298)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Public WithEvents sms_password As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents sms_login As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents Email_ServerPort As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Email_ServerHost As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Email_ServerPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Email_ServerUserName As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Email_ExchangeServer As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents ButTestSMS As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents ButTestEmail As System.Windows.Forms.Button
    Public WithEvents Email_From As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Email_Is_SMTP As System.Windows.Forms.CheckBox
    Friend WithEvents sms_phone As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Email_To As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ButSaveSetting As System.Windows.Forms.Button

End Class
