<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formConnectSqlServer
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formConnectSqlServer))
        Me.gbxSqlServer = New System.Windows.Forms.GroupBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.ButLoadSqlServer = New System.Windows.Forms.Button()
        Me.ButAddServers = New System.Windows.Forms.Button()
        Me.SqlServerName = New System.Windows.Forms.ComboBox()
        Me.lblSqlServerName = New System.Windows.Forms.Label()
        Me.lblSqlServerInitialCat = New System.Windows.Forms.Label()
        Me.SqlDatabase = New System.Windows.Forms.ComboBox()
        Me.gbxUser = New System.Windows.Forms.GroupBox()
        Me.LabelStatus = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.btnSqlServerTest = New System.Windows.Forms.Button()
        Me.cbxIntegratedSecurity = New System.Windows.Forms.CheckBox()
        Me.SqlServerPassword = New System.Windows.Forms.TextBox()
        Me.SqlServerUserID = New System.Windows.Forms.TextBox()
        Me.lblSqlServerPassword = New System.Windows.Forms.Label()
        Me.lblSqlServerUserID = New System.Windows.Forms.Label()
        Me.gbxSqlServer5 = New System.Windows.Forms.GroupBox()
        Me.sqlConnectionString = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.sqlCaption = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.IsHideForm = New System.Windows.Forms.CheckBox()
        Me.ButCancel = New System.Windows.Forms.Button()
        Me.ButOK = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.gbxDatabase = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ButAddDatabases = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbxSqlServer.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxUser.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbxSqlServer5.SuspendLayout()
        Me.gbxDatabase.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbxSqlServer
        '
        Me.gbxSqlServer.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.gbxSqlServer.Controls.Add(Me.PictureBox2)
        Me.gbxSqlServer.Controls.Add(Me.ButLoadSqlServer)
        Me.gbxSqlServer.Controls.Add(Me.ButAddServers)
        Me.gbxSqlServer.Controls.Add(Me.SqlServerName)
        Me.gbxSqlServer.Controls.Add(Me.lblSqlServerName)
        Me.gbxSqlServer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxSqlServer.Location = New System.Drawing.Point(4, 4)
        Me.gbxSqlServer.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbxSqlServer.Name = "gbxSqlServer"
        Me.gbxSqlServer.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbxSqlServer.Size = New System.Drawing.Size(565, 142)
        Me.gbxSqlServer.TabIndex = 16
        Me.gbxSqlServer.TabStop = False
        Me.gbxSqlServer.Text = "Microsoft SQL Server"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(8, 26)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(91, 92)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 28
        Me.PictureBox2.TabStop = False
        '
        'ButLoadSqlServer
        '
        Me.ButLoadSqlServer.Image = Global.galdelix.Controls.My.Resources.Resources.download
        Me.ButLoadSqlServer.Location = New System.Drawing.Point(515, 100)
        Me.ButLoadSqlServer.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButLoadSqlServer.Name = "ButLoadSqlServer"
        Me.ButLoadSqlServer.Size = New System.Drawing.Size(41, 34)
        Me.ButLoadSqlServer.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.ButLoadSqlServer, "Загрузить Microsoft SQL сервер из интернета.")
        Me.ButLoadSqlServer.UseVisualStyleBackColor = True
        '
        'ButAddServers
        '
        Me.ButAddServers.Image = Global.galdelix.Controls.My.Resources.Resources.database_refresh1
        Me.ButAddServers.Location = New System.Drawing.Point(515, 41)
        Me.ButAddServers.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButAddServers.Name = "ButAddServers"
        Me.ButAddServers.Size = New System.Drawing.Size(40, 37)
        Me.ButAddServers.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.ButAddServers, "Перегрузить список серверов")
        Me.ButAddServers.UseVisualStyleBackColor = True
        Me.ButAddServers.Visible = False
        '
        'SqlServerName
        '
        Me.SqlServerName.FormattingEnabled = True
        Me.SqlServerName.Location = New System.Drawing.Point(123, 108)
        Me.SqlServerName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SqlServerName.Name = "SqlServerName"
        Me.SqlServerName.Size = New System.Drawing.Size(380, 24)
        Me.SqlServerName.TabIndex = 7
        '
        'lblSqlServerName
        '
        Me.lblSqlServerName.Location = New System.Drawing.Point(107, 20)
        Me.lblSqlServerName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSqlServerName.Name = "lblSqlServerName"
        Me.lblSqlServerName.Size = New System.Drawing.Size(399, 85)
        Me.lblSqlServerName.TabIndex = 0
        Me.lblSqlServerName.Text = "• Выберите из списка найденный SQL Server. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "• Если нужного сервера в списке нет, то введ" & _
    "ите его " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   название в список" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "• Для у" & _
    "становки нового сервера из Интернета нажмите " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   кнопку справа."
        '
        'lblSqlServerInitialCat
        '
        Me.lblSqlServerInitialCat.Location = New System.Drawing.Point(107, 23)
        Me.lblSqlServerInitialCat.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSqlServerInitialCat.Name = "lblSqlServerInitialCat"
        Me.lblSqlServerInitialCat.Size = New System.Drawing.Size(448, 59)
        Me.lblSqlServerInitialCat.TabIndex = 0
        Me.lblSqlServerInitialCat.Text = "• Выберите для подключения базу данных из списка. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "• Для создания новой базы на сервере, введи" & _
    "те имя в список " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   и нажмите OK."
        '
        'SqlDatabase
        '
        Me.SqlDatabase.FormattingEnabled = True
        Me.SqlDatabase.Location = New System.Drawing.Point(123, 86)
        Me.SqlDatabase.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SqlDatabase.Name = "SqlDatabase"
        Me.SqlDatabase.Size = New System.Drawing.Size(381, 24)
        Me.SqlDatabase.TabIndex = 8
        '
        'gbxUser
        '
        Me.gbxUser.Controls.Add(Me.LabelStatus)
        Me.gbxUser.Controls.Add(Me.PictureBox3)
        Me.gbxUser.Controls.Add(Me.btnSqlServerTest)
        Me.gbxUser.Controls.Add(Me.cbxIntegratedSecurity)
        Me.gbxUser.Controls.Add(Me.SqlServerPassword)
        Me.gbxUser.Controls.Add(Me.SqlServerUserID)
        Me.gbxUser.Controls.Add(Me.lblSqlServerPassword)
        Me.gbxUser.Controls.Add(Me.lblSqlServerUserID)
        Me.gbxUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxUser.Enabled = False
        Me.gbxUser.Location = New System.Drawing.Point(4, 154)
        Me.gbxUser.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbxUser.Name = "gbxUser"
        Me.gbxUser.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbxUser.Size = New System.Drawing.Size(565, 159)
        Me.gbxUser.TabIndex = 16
        Me.gbxUser.TabStop = False
        Me.gbxUser.Text = "Учетные данные пользователя"
        '
        'LabelStatus
        '
        Me.LabelStatus.AutoEllipsis = True
        Me.LabelStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelStatus.Location = New System.Drawing.Point(4, 124)
        Me.LabelStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelStatus.Name = "LabelStatus"
        Me.LabelStatus.Size = New System.Drawing.Size(557, 31)
        Me.LabelStatus.TabIndex = 29
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = Global.galdelix.Controls.My.Resources.Resources.administrator_icon
        Me.PictureBox3.Location = New System.Drawing.Point(12, 23)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(91, 89)
        Me.PictureBox3.TabIndex = 28
        Me.PictureBox3.TabStop = False
        '
        'btnSqlServerTest
        '
        Me.btnSqlServerTest.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSqlServerTest.Location = New System.Drawing.Point(435, 85)
        Me.btnSqlServerTest.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnSqlServerTest.Name = "btnSqlServerTest"
        Me.btnSqlServerTest.Size = New System.Drawing.Size(120, 36)
        Me.btnSqlServerTest.TabIndex = 1
        Me.btnSqlServerTest.Text = "Проверка"
        '
        'cbxIntegratedSecurity
        '
        Me.cbxIntegratedSecurity.AutoSize = True
        Me.cbxIntegratedSecurity.Location = New System.Drawing.Point(196, 91)
        Me.cbxIntegratedSecurity.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbxIntegratedSecurity.Name = "cbxIntegratedSecurity"
        Me.cbxIntegratedSecurity.Size = New System.Drawing.Size(176, 21)
        Me.cbxIntegratedSecurity.TabIndex = 4
        Me.cbxIntegratedSecurity.Text = "Авторизация Windows"
        Me.cbxIntegratedSecurity.UseVisualStyleBackColor = True
        '
        'SqlServerPassword
        '
        Me.SqlServerPassword.Location = New System.Drawing.Point(208, 55)
        Me.SqlServerPassword.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SqlServerPassword.Name = "SqlServerPassword"
        Me.SqlServerPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.SqlServerPassword.Size = New System.Drawing.Size(345, 22)
        Me.SqlServerPassword.TabIndex = 3
        '
        'SqlServerUserID
        '
        Me.SqlServerUserID.Location = New System.Drawing.Point(208, 23)
        Me.SqlServerUserID.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SqlServerUserID.Name = "SqlServerUserID"
        Me.SqlServerUserID.Size = New System.Drawing.Size(345, 22)
        Me.SqlServerUserID.TabIndex = 2
        '
        'lblSqlServerPassword
        '
        Me.lblSqlServerPassword.AutoSize = True
        Me.lblSqlServerPassword.Location = New System.Drawing.Point(136, 59)
        Me.lblSqlServerPassword.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSqlServerPassword.Name = "lblSqlServerPassword"
        Me.lblSqlServerPassword.Size = New System.Drawing.Size(61, 17)
        Me.lblSqlServerPassword.TabIndex = 1
        Me.lblSqlServerPassword.Text = "Пароль:"
        Me.lblSqlServerPassword.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSqlServerUserID
        '
        Me.lblSqlServerUserID.AutoSize = True
        Me.lblSqlServerUserID.Location = New System.Drawing.Point(145, 27)
        Me.lblSqlServerUserID.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSqlServerUserID.Name = "lblSqlServerUserID"
        Me.lblSqlServerUserID.Size = New System.Drawing.Size(51, 17)
        Me.lblSqlServerUserID.TabIndex = 0
        Me.lblSqlServerUserID.Text = "Логин:"
        Me.lblSqlServerUserID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbxSqlServer5
        '
        Me.gbxSqlServer5.Controls.Add(Me.sqlConnectionString)
        Me.gbxSqlServer5.Controls.Add(Me.Label2)
        Me.gbxSqlServer5.Controls.Add(Me.sqlCaption)
        Me.gbxSqlServer5.Controls.Add(Me.Label1)
        Me.gbxSqlServer5.Controls.Add(Me.IsHideForm)
        Me.gbxSqlServer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxSqlServer5.Location = New System.Drawing.Point(4, 4)
        Me.gbxSqlServer5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbxSqlServer5.Name = "gbxSqlServer5"
        Me.gbxSqlServer5.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbxSqlServer5.Size = New System.Drawing.Size(573, 450)
        Me.gbxSqlServer5.TabIndex = 15
        Me.gbxSqlServer5.TabStop = False
        Me.gbxSqlServer5.Text = "Дополнительные настройки"
        '
        'sqlConnectionString
        '
        Me.sqlConnectionString.Enabled = False
        Me.sqlConnectionString.Location = New System.Drawing.Point(12, 151)
        Me.sqlConnectionString.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.sqlConnectionString.Multiline = True
        Me.sqlConnectionString.Name = "sqlConnectionString"
        Me.sqlConnectionString.Size = New System.Drawing.Size(549, 269)
        Me.sqlConnectionString.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 20)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(163, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Заголовок соединения:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'sqlCaption
        '
        Me.sqlCaption.Location = New System.Drawing.Point(12, 39)
        Me.sqlCaption.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.sqlCaption.Name = "sqlCaption"
        Me.sqlCaption.Size = New System.Drawing.Size(549, 22)
        Me.sqlCaption.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 123)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(142, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Строка соединения:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'IsHideForm
        '
        Me.IsHideForm.AutoSize = True
        Me.IsHideForm.ForeColor = System.Drawing.Color.Black
        Me.IsHideForm.Location = New System.Drawing.Point(12, 71)
        Me.IsHideForm.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.IsHideForm.Name = "IsHideForm"
        Me.IsHideForm.Size = New System.Drawing.Size(275, 38)
        Me.IsHideForm.TabIndex = 17
        Me.IsHideForm.Text = "Не показывать ссылку на эту форму " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "в меню соединений при загрузке"
        Me.IsHideForm.UseVisualStyleBackColor = True
        '
        'ButCancel
        '
        Me.ButCancel.Location = New System.Drawing.Point(500, 494)
        Me.ButCancel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButCancel.Name = "ButCancel"
        Me.ButCancel.Size = New System.Drawing.Size(84, 36)
        Me.ButCancel.TabIndex = 2
        Me.ButCancel.Text = "Отмена"
        '
        'ButOK
        '
        Me.ButOK.Enabled = False
        Me.ButOK.Location = New System.Drawing.Point(439, 494)
        Me.ButOK.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButOK.Name = "ButOK"
        Me.ButOK.Size = New System.Drawing.Size(59, 36)
        Me.ButOK.TabIndex = 0
        Me.ButOK.Text = "OK"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(4, 502)
        Me.ProgressBar1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(427, 27)
        Me.ProgressBar1.TabIndex = 19
        Me.ProgressBar1.Visible = False
        '
        'gbxDatabase
        '
        Me.gbxDatabase.Controls.Add(Me.PictureBox1)
        Me.gbxDatabase.Controls.Add(Me.ButAddDatabases)
        Me.gbxDatabase.Controls.Add(Me.SqlDatabase)
        Me.gbxDatabase.Controls.Add(Me.lblSqlServerInitialCat)
        Me.gbxDatabase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbxDatabase.Enabled = False
        Me.gbxDatabase.Location = New System.Drawing.Point(4, 321)
        Me.gbxDatabase.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbxDatabase.Name = "gbxDatabase"
        Me.gbxDatabase.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbxDatabase.Size = New System.Drawing.Size(565, 119)
        Me.gbxDatabase.TabIndex = 16
        Me.gbxDatabase.TabStop = False
        Me.gbxDatabase.Text = "База данных"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.galdelix.Controls.My.Resources.Resources.data_add_icon
        Me.PictureBox1.Location = New System.Drawing.Point(8, 23)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(91, 89)
        Me.PictureBox1.TabIndex = 28
        Me.PictureBox1.TabStop = False
        '
        'ButAddDatabases
        '
        Me.ButAddDatabases.Image = Global.galdelix.Controls.My.Resources.Resources.database_refresh1
        Me.ButAddDatabases.Location = New System.Drawing.Point(513, 80)
        Me.ButAddDatabases.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButAddDatabases.Name = "ButAddDatabases"
        Me.ButAddDatabases.Size = New System.Drawing.Size(40, 34)
        Me.ButAddDatabases.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.ButAddDatabases, "Перегрузить список баз данных")
        Me.ButAddDatabases.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.gbxSqlServer, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gbxDatabase, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.gbxUser, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(4, 4)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(573, 450)
        Me.TableLayoutPanel1.TabIndex = 9
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(3, 4)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(589, 487)
        Me.TabControl1.TabIndex = 10
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage1.Size = New System.Drawing.Size(581, 458)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Настройки"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.gbxSqlServer5)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage2.Size = New System.Drawing.Size(581, 458)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Дополнение"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'formConnectSqlServer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(595, 540)
        Me.Controls.Add(Me.ButCancel)
        Me.Controls.Add(Me.ButOK)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "formConnectSqlServer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Подключение к SQL Server"
        Me.gbxSqlServer.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxUser.ResumeLayout(False)
        Me.gbxUser.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbxSqlServer5.ResumeLayout(False)
        Me.gbxSqlServer5.PerformLayout()
        Me.gbxDatabase.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbxSqlServer5 As System.Windows.Forms.GroupBox
    Friend WithEvents ButCancel As System.Windows.Forms.Button
    Friend WithEvents btnSqlServerTest As System.Windows.Forms.Button
    Friend WithEvents ButOK As System.Windows.Forms.Button
    Friend WithEvents gbxDatabase As System.Windows.Forms.GroupBox
    Friend WithEvents ButAddDatabases As System.Windows.Forms.Button
    Friend WithEvents SqlDatabase As System.Windows.Forms.ComboBox
    Friend WithEvents lblSqlServerInitialCat As System.Windows.Forms.Label
    Friend WithEvents gbxUser As System.Windows.Forms.GroupBox
    Private WithEvents cbxIntegratedSecurity As System.Windows.Forms.CheckBox
    Friend WithEvents SqlServerPassword As System.Windows.Forms.TextBox
    Friend WithEvents SqlServerUserID As System.Windows.Forms.TextBox
    Friend WithEvents lblSqlServerPassword As System.Windows.Forms.Label
    Friend WithEvents lblSqlServerUserID As System.Windows.Forms.Label
    Friend WithEvents gbxSqlServer As System.Windows.Forms.GroupBox
    Friend WithEvents ButAddServers As System.Windows.Forms.Button
    Friend WithEvents SqlServerName As System.Windows.Forms.ComboBox
    Friend WithEvents lblSqlServerName As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents LabelStatus As System.Windows.Forms.Label
    Friend WithEvents sqlCaption As System.Windows.Forms.TextBox
    Friend WithEvents IsHideForm As System.Windows.Forms.CheckBox
    Friend WithEvents sqlConnectionString As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ButLoadSqlServer As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
