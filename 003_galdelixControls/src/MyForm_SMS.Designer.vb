<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyForm_SMS
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MyForm_SMS))
        Me.PanelNavigation = New System.Windows.Forms.Panel()
        Me.PageNavigator1 = New PageNavigator()
        Me.Section0 = New System.Windows.Forms.Panel()
        Me.GroupTabs = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.КлиентID = New System.Windows.Forms.TextBox()
        Me.Код_Надпись = New System.Windows.Forms.Label()
        Me.Дата = New MyDateTimePicker()
        Me.SmsID = New System.Windows.Forms.TextBox()
        Me.Надпись19 = New System.Windows.Forms.Label()
        Me.Надпись18 = New System.Windows.Forms.Label()
        Me.Надпись14 = New System.Windows.Forms.Label()
        Me.Телефоны = New System.Windows.Forms.TextBox()
        Me.Дата_Надпись = New System.Windows.Forms.Label()
        Me.Статус = New System.Windows.Forms.TextBox()
        Me.ФИО = New System.Windows.Forms.TextBox()
        Me.Телефон_Надпись = New System.Windows.Forms.Label()
        Me.Сообщение = New System.Windows.Forms.TextBox()
        Me.Надпись16 = New System.Windows.Forms.Label()
        Me.lblДлинаСообщения = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.PageEmailSMS1 = New PageEmailSMS()
        Me.Sections = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PanelNavigation.SuspendLayout()
        Me.Section0.SuspendLayout()
        Me.GroupTabs.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.Sections.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelNavigation
        '
        Me.PanelNavigation.AutoSize = True
        Me.PanelNavigation.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelNavigation.Controls.Add(Me.PageNavigator1)
        Me.PanelNavigation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelNavigation.Location = New System.Drawing.Point(4, 435)
        Me.PanelNavigation.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelNavigation.Name = "PanelNavigation"
        Me.PanelNavigation.Size = New System.Drawing.Size(639, 25)
        Me.PanelNavigation.TabIndex = 5
        '
        'PageNavigator1
        '
        Me.PageNavigator1.AutoSize = True
        Me.PageNavigator1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PageNavigator1.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PageNavigator1.DataGridView1 = Nothing
        Me.PageNavigator1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageNavigator1.Location = New System.Drawing.Point(0, 0)
        Me.PageNavigator1.Margin = New System.Windows.Forms.Padding(4)
        Me.PageNavigator1.Name = "PageNavigator1"
        Me.PageNavigator1.PageDataGrid1 = Nothing
        Me.PageNavigator1.Size = New System.Drawing.Size(639, 25)
        Me.PageNavigator1.TabIndex = 0
        '
        'Section0
        '
        Me.Section0.AutoScroll = True
        Me.Section0.AutoSize = True
        Me.Section0.Controls.Add(Me.GroupTabs)
        Me.Section0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Section0.Location = New System.Drawing.Point(3, 2)
        Me.Section0.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Section0.Name = "Section0"
        Me.Section0.Size = New System.Drawing.Size(641, 427)
        Me.Section0.TabIndex = 3
        '
        'GroupTabs
        '
        Me.GroupTabs.Controls.Add(Me.TabPage1)
        Me.GroupTabs.Controls.Add(Me.TabPage3)
        Me.GroupTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupTabs.Location = New System.Drawing.Point(0, 0)
        Me.GroupTabs.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupTabs.Name = "GroupTabs"
        Me.GroupTabs.SelectedIndex = 0
        Me.GroupTabs.Size = New System.Drawing.Size(641, 427)
        Me.GroupTabs.TabIndex = 7
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage1.Size = New System.Drawing.Size(633, 399)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "SMS"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.lblДлинаСообщения)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 4)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(627, 391)
        Me.Panel1.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSize = True
        Me.GroupBox1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.PictureBox2)
        Me.GroupBox1.Controls.Add(Me.КлиентID)
        Me.GroupBox1.Controls.Add(Me.Код_Надпись)
        Me.GroupBox1.Controls.Add(Me.Дата)
        Me.GroupBox1.Controls.Add(Me.SmsID)
        Me.GroupBox1.Controls.Add(Me.Надпись19)
        Me.GroupBox1.Controls.Add(Me.Надпись18)
        Me.GroupBox1.Controls.Add(Me.Надпись14)
        Me.GroupBox1.Controls.Add(Me.Телефоны)
        Me.GroupBox1.Controls.Add(Me.Дата_Надпись)
        Me.GroupBox1.Controls.Add(Me.Статус)
        Me.GroupBox1.Controls.Add(Me.ФИО)
        Me.GroupBox1.Controls.Add(Me.Телефон_Надпись)
        Me.GroupBox1.Controls.Add(Me.Сообщение)
        Me.GroupBox1.Controls.Add(Me.Надпись16)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(627, 391)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Отправка SMS сообщения"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(45, 182)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(53, 50)
        Me.PictureBox2.TabIndex = 12
        Me.PictureBox2.TabStop = False
        '
        'КлиентID
        '
        Me.КлиентID.BackColor = System.Drawing.Color.White
        Me.КлиентID.ForeColor = System.Drawing.Color.Black
        Me.КлиентID.Location = New System.Drawing.Point(116, 28)
        Me.КлиентID.Margin = New System.Windows.Forms.Padding(4)
        Me.КлиентID.Name = "КлиентID"
        Me.КлиентID.Size = New System.Drawing.Size(211, 21)
        Me.КлиентID.TabIndex = 1
        '
        'Код_Надпись
        '
        Me.Код_Надпись.AutoSize = True
        Me.Код_Надпись.ForeColor = System.Drawing.Color.Black
        Me.Код_Надпись.Location = New System.Drawing.Point(338, 31)
        Me.Код_Надпись.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Код_Надпись.Name = "Код_Надпись"
        Me.Код_Надпись.Size = New System.Drawing.Size(48, 15)
        Me.Код_Надпись.TabIndex = 0
        Me.Код_Надпись.Text = "SmsID:"
        Me.Код_Надпись.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Дата
        '
        Me.Дата.CustomFormat = "dd.MM.yyyy HH:mm:ss"
        Me.Дата.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Дата.Location = New System.Drawing.Point(116, 57)
        Me.Дата.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Дата.Name = "Дата"
        Me.Дата.Size = New System.Drawing.Size(211, 21)
        Me.Дата.TabIndex = 7
        Me.Дата.Value = New Date(2013, 6, 10, 20, 7, 24, 219)
        '
        'SmsID
        '
        Me.SmsID.BackColor = System.Drawing.Color.White
        Me.SmsID.Enabled = False
        Me.SmsID.ForeColor = System.Drawing.Color.Black
        Me.SmsID.Location = New System.Drawing.Point(403, 28)
        Me.SmsID.Margin = New System.Windows.Forms.Padding(4)
        Me.SmsID.Name = "SmsID"
        Me.SmsID.Size = New System.Drawing.Size(192, 21)
        Me.SmsID.TabIndex = 0
        '
        'Надпись19
        '
        Me.Надпись19.AutoSize = True
        Me.Надпись19.ForeColor = System.Drawing.Color.Black
        Me.Надпись19.Location = New System.Drawing.Point(21, 154)
        Me.Надпись19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Надпись19.Name = "Надпись19"
        Me.Надпись19.Size = New System.Drawing.Size(77, 15)
        Me.Надпись19.TabIndex = 0
        Me.Надпись19.Text = "Сообщение:"
        Me.Надпись19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Надпись18
        '
        Me.Надпись18.AutoSize = True
        Me.Надпись18.ForeColor = System.Drawing.Color.Black
        Me.Надпись18.Location = New System.Drawing.Point(48, 115)
        Me.Надпись18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Надпись18.Name = "Надпись18"
        Me.Надпись18.Size = New System.Drawing.Size(50, 15)
        Me.Надпись18.TabIndex = 0
        Me.Надпись18.Text = "Клиент:"
        Me.Надпись18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Надпись14
        '
        Me.Надпись14.AutoSize = True
        Me.Надпись14.ForeColor = System.Drawing.Color.Black
        Me.Надпись14.Location = New System.Drawing.Point(35, 31)
        Me.Надпись14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Надпись14.Name = "Надпись14"
        Me.Надпись14.Size = New System.Drawing.Size(65, 15)
        Me.Надпись14.TabIndex = 0
        Me.Надпись14.Text = "Клиент ID:"
        Me.Надпись14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Телефоны
        '
        Me.Телефоны.BackColor = System.Drawing.Color.White
        Me.Телефоны.ForeColor = System.Drawing.Color.Black
        Me.Телефоны.Location = New System.Drawing.Point(116, 88)
        Me.Телефоны.Margin = New System.Windows.Forms.Padding(4)
        Me.Телефоны.Name = "Телефоны"
        Me.Телефоны.Size = New System.Drawing.Size(479, 21)
        Me.Телефоны.TabIndex = 2
        '
        'Дата_Надпись
        '
        Me.Дата_Надпись.AutoSize = True
        Me.Дата_Надпись.ForeColor = System.Drawing.Color.Black
        Me.Дата_Надпись.Location = New System.Drawing.Point(65, 61)
        Me.Дата_Надпись.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Дата_Надпись.Name = "Дата_Надпись"
        Me.Дата_Надпись.Size = New System.Drawing.Size(37, 15)
        Me.Дата_Надпись.TabIndex = 0
        Me.Дата_Надпись.Text = "Дата:"
        Me.Дата_Надпись.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Статус
        '
        Me.Статус.BackColor = System.Drawing.Color.White
        Me.Статус.ForeColor = System.Drawing.Color.Black
        Me.Статус.Location = New System.Drawing.Point(116, 326)
        Me.Статус.Margin = New System.Windows.Forms.Padding(4)
        Me.Статус.Name = "Статус"
        Me.Статус.Size = New System.Drawing.Size(479, 21)
        Me.Статус.TabIndex = 1
        '
        'ФИО
        '
        Me.ФИО.BackColor = System.Drawing.Color.White
        Me.ФИО.ForeColor = System.Drawing.Color.Black
        Me.ФИО.Location = New System.Drawing.Point(116, 118)
        Me.ФИО.Margin = New System.Windows.Forms.Padding(4)
        Me.ФИО.Name = "ФИО"
        Me.ФИО.Size = New System.Drawing.Size(479, 21)
        Me.ФИО.TabIndex = 3
        '
        'Телефон_Надпись
        '
        Me.Телефон_Надпись.AutoSize = True
        Me.Телефон_Надпись.ForeColor = System.Drawing.Color.Black
        Me.Телефон_Надпись.Location = New System.Drawing.Point(39, 91)
        Me.Телефон_Надпись.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Телефон_Надпись.Name = "Телефон_Надпись"
        Me.Телефон_Надпись.Size = New System.Drawing.Size(61, 15)
        Me.Телефон_Надпись.TabIndex = 0
        Me.Телефон_Надпись.Text = "Телефон:"
        Me.Телефон_Надпись.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Сообщение
        '
        Me.Сообщение.BackColor = System.Drawing.Color.White
        Me.Сообщение.ForeColor = System.Drawing.Color.Black
        Me.Сообщение.Location = New System.Drawing.Point(116, 151)
        Me.Сообщение.Margin = New System.Windows.Forms.Padding(4)
        Me.Сообщение.Multiline = True
        Me.Сообщение.Name = "Сообщение"
        Me.Сообщение.Size = New System.Drawing.Size(479, 171)
        Me.Сообщение.TabIndex = 4
        '
        'Надпись16
        '
        Me.Надпись16.AutoSize = True
        Me.Надпись16.ForeColor = System.Drawing.Color.Black
        Me.Надпись16.Location = New System.Drawing.Point(57, 329)
        Me.Надпись16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Надпись16.Name = "Надпись16"
        Me.Надпись16.Size = New System.Drawing.Size(47, 15)
        Me.Надпись16.TabIndex = 0
        Me.Надпись16.Text = "Статус:"
        Me.Надпись16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblДлинаСообщения
        '
        Me.lblДлинаСообщения.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.lblДлинаСообщения.ForeColor = System.Drawing.Color.Green
        Me.lblДлинаСообщения.Location = New System.Drawing.Point(19, 367)
        Me.lblДлинаСообщения.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblДлинаСообщения.Name = "lblДлинаСообщения"
        Me.lblДлинаСообщения.Size = New System.Drawing.Size(308, 24)
        Me.lblДлинаСообщения.TabIndex = 6
        Me.lblДлинаСообщения.Text = "Длина текста = 38 символов"
        Me.lblДлинаСообщения.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblДлинаСообщения.Visible = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.PageEmailSMS1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(633, 397)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Настройки"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'PageEmailSMS1
        '
        Me.PageEmailSMS1.AutoSize = True
        Me.PageEmailSMS1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PageEmailSMS1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageEmailSMS1.Location = New System.Drawing.Point(3, 3)
        Me.PageEmailSMS1.Margin = New System.Windows.Forms.Padding(2)
        Me.PageEmailSMS1.Name = "PageEmailSMS1"
        Me.PageEmailSMS1.Size = New System.Drawing.Size(627, 389)
        Me.PageEmailSMS1.TabIndex = 0
        '
        'Sections
        '
        Me.Sections.ColumnCount = 1
        Me.Sections.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Sections.Controls.Add(Me.Section0, 0, 1)
        Me.Sections.Controls.Add(Me.PanelNavigation, 0, 2)
        Me.Sections.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Sections.Location = New System.Drawing.Point(0, 0)
        Me.Sections.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Sections.Name = "Sections"
        Me.Sections.RowCount = 3
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Sections.Size = New System.Drawing.Size(647, 464)
        Me.Sections.TabIndex = 1
        '
        'MyForm_SMS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(647, 464)
        Me.Controls.Add(Me.Sections)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "MyForm_SMS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SMS cообщение клиентам"
        Me.PanelNavigation.ResumeLayout(False)
        Me.PanelNavigation.PerformLayout()
        Me.Section0.ResumeLayout(False)
        Me.GroupTabs.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.Sections.ResumeLayout(False)
        Me.Sections.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents PanelNavigation As System.Windows.Forms.Panel
    Public WithEvents Section0 As System.Windows.Forms.Panel
    Public WithEvents Sections As System.Windows.Forms.TableLayoutPanel
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents GroupTabs As System.Windows.Forms.TabControl
    Public WithEvents TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Public WithEvents КлиентID As System.Windows.Forms.TextBox
    Public WithEvents Код_Надпись As System.Windows.Forms.Label
    Public WithEvents Дата As MyDateTimePicker
    Public WithEvents SmsID As System.Windows.Forms.TextBox
    Public WithEvents Надпись19 As System.Windows.Forms.Label
    Public WithEvents Надпись18 As System.Windows.Forms.Label
    Public WithEvents Надпись14 As System.Windows.Forms.Label
    Public WithEvents Телефоны As System.Windows.Forms.TextBox
    Public WithEvents Дата_Надпись As System.Windows.Forms.Label
    Public WithEvents Статус As System.Windows.Forms.TextBox
    Public WithEvents ФИО As System.Windows.Forms.TextBox
    Public WithEvents Телефон_Надпись As System.Windows.Forms.Label
    Public WithEvents Сообщение As System.Windows.Forms.TextBox
    Public WithEvents Надпись16 As System.Windows.Forms.Label
    Public WithEvents lblДлинаСообщения As System.Windows.Forms.Label
    Public WithEvents TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents PageEmailSMS1 As PageEmailSMS
    Public WithEvents PageNavigator1 As PageNavigator


End Class
