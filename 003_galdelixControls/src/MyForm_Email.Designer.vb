<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyForm_Email
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MyForm_Email))
        Me.PanelNavigation = New System.Windows.Forms.Panel()
        Me.PageNavigator1 = New galdelix.Controls.PageNavigator()
        Me.Section0 = New System.Windows.Forms.Panel()
        Me.GroupTabs = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.РассылкаID = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PageDataGrid1 = New galdelix.Controls.PageDataGrid()
        Me.Файл = New System.Windows.Forms.ComboBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Статус = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Дата = New galdelix.Controls.MyDateTimePicker()
        Me.Кому = New System.Windows.Forms.TextBox()
        Me.EmailID = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Заголовок = New System.Windows.Forms.TextBox()
        Me.ОтКого = New System.Windows.Forms.TextBox()
        Me.Сообщение = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.PageEmailSMS1 = New galdelix.Controls.PageEmailSMS()
        Me.Sections = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PanelNavigation.SuspendLayout()
        Me.Section0.SuspendLayout()
        Me.GroupTabs.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.PanelNavigation.Location = New System.Drawing.Point(4, 541)
        Me.PanelNavigation.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelNavigation.Name = "PanelNavigation"
        Me.PanelNavigation.Size = New System.Drawing.Size(713, 25)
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
        Me.PageNavigator1.Size = New System.Drawing.Size(713, 25)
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
        Me.Section0.Size = New System.Drawing.Size(715, 533)
        Me.Section0.TabIndex = 3
        '
        'GroupTabs
        '
        Me.GroupTabs.Controls.Add(Me.TabPage2)
        Me.GroupTabs.Controls.Add(Me.TabPage3)
        Me.GroupTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupTabs.Location = New System.Drawing.Point(0, 0)
        Me.GroupTabs.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupTabs.Name = "GroupTabs"
        Me.GroupTabs.SelectedIndex = 0
        Me.GroupTabs.Size = New System.Drawing.Size(715, 533)
        Me.GroupTabs.TabIndex = 7
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TabPage2.Size = New System.Drawing.Size(707, 505)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "EMAIL"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.РассылкаID)
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Controls.Add(Me.Файл)
        Me.GroupBox2.Controls.Add(Me.PictureBox1)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Статус)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Дата)
        Me.GroupBox2.Controls.Add(Me.Кому)
        Me.GroupBox2.Controls.Add(Me.EmailID)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Заголовок)
        Me.GroupBox2.Controls.Add(Me.ОтКого)
        Me.GroupBox2.Controls.Add(Me.Сообщение)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(3, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(701, 497)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Отправка Email сообщения"
        '
        'РассылкаID
        '
        Me.РассылкаID.FormattingEnabled = True
        Me.РассылкаID.Location = New System.Drawing.Point(261, 21)
        Me.РассылкаID.Name = "РассылкаID"
        Me.РассылкаID.Size = New System.Drawing.Size(434, 23)
        Me.РассылкаID.TabIndex = 15
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PageDataGrid1)
        Me.Panel1.Location = New System.Drawing.Point(101, 251)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(595, 146)
        Me.Panel1.TabIndex = 14
        '
        'PageDataGrid1
        '
        Me.PageDataGrid1.AutoSize = True
        Me.PageDataGrid1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PageDataGrid1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PageDataGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageDataGrid1.Location = New System.Drawing.Point(0, 0)
        Me.PageDataGrid1.Margin = New System.Windows.Forms.Padding(4)
        Me.PageDataGrid1.MinimumSize = New System.Drawing.Size(2, 100)
        Me.PageDataGrid1.Name = "PageDataGrid1"
        Me.PageDataGrid1.Size = New System.Drawing.Size(595, 146)
        Me.PageDataGrid1.TabIndex = 12
        '
        'Файл
        '
        Me.Файл.FormattingEnabled = True
        Me.Файл.Location = New System.Drawing.Point(100, 222)
        Me.Файл.Name = "Файл"
        Me.Файл.Size = New System.Drawing.Size(287, 23)
        Me.Файл.TabIndex = 13
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(29, 274)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(66, 50)
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(55, 224)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 15)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "Файл:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Статус
        '
        Me.Статус.BackColor = System.Drawing.SystemColors.Control
        Me.Статус.ForeColor = System.Drawing.Color.Black
        Me.Статус.Location = New System.Drawing.Point(100, 430)
        Me.Статус.Margin = New System.Windows.Forms.Padding(4)
        Me.Статус.Name = "Статус"
        Me.Статус.ReadOnly = True
        Me.Статус.Size = New System.Drawing.Size(595, 21)
        Me.Статус.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(57, 253)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 15)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Кому:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(35, 433)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(47, 15)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "Статус:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(174, 24)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 15)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Рассылка:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(51, 21)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Код:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Дата
        '
        Me.Дата.CustomFormat = "dd.MM.yyyy HH:mm:ss"
        Me.Дата.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Дата.Location = New System.Drawing.Point(438, 224)
        Me.Дата.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Дата.Name = "Дата"
        Me.Дата.Size = New System.Drawing.Size(258, 21)
        Me.Дата.TabIndex = 7
        Me.Дата.Value = New Date(2013, 6, 10, 20, 7, 51, 842)
        '
        'Кому
        '
        Me.Кому.BackColor = System.Drawing.SystemColors.Control
        Me.Кому.Enabled = False
        Me.Кому.ForeColor = System.Drawing.Color.Black
        Me.Кому.Location = New System.Drawing.Point(101, 403)
        Me.Кому.Margin = New System.Windows.Forms.Padding(4)
        Me.Кому.Name = "Кому"
        Me.Кому.Size = New System.Drawing.Size(594, 21)
        Me.Кому.TabIndex = 0
        '
        'EmailID
        '
        Me.EmailID.BackColor = System.Drawing.SystemColors.Control
        Me.EmailID.Enabled = False
        Me.EmailID.ForeColor = System.Drawing.Color.Black
        Me.EmailID.Location = New System.Drawing.Point(100, 21)
        Me.EmailID.Margin = New System.Windows.Forms.Padding(4)
        Me.EmailID.Name = "EmailID"
        Me.EmailID.ReadOnly = True
        Me.EmailID.Size = New System.Drawing.Size(66, 21)
        Me.EmailID.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(39, 106)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Текст:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(26, 52)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 15)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "От кого:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(11, 79)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 15)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Заголовок:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(394, 227)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 15)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Дата:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Заголовок
        '
        Me.Заголовок.BackColor = System.Drawing.Color.White
        Me.Заголовок.ForeColor = System.Drawing.Color.Black
        Me.Заголовок.Location = New System.Drawing.Point(100, 76)
        Me.Заголовок.Margin = New System.Windows.Forms.Padding(4)
        Me.Заголовок.Name = "Заголовок"
        Me.Заголовок.Size = New System.Drawing.Size(595, 21)
        Me.Заголовок.TabIndex = 5
        '
        'ОтКого
        '
        Me.ОтКого.BackColor = System.Drawing.Color.White
        Me.ОтКого.ForeColor = System.Drawing.Color.Black
        Me.ОтКого.Location = New System.Drawing.Point(100, 49)
        Me.ОтКого.Margin = New System.Windows.Forms.Padding(4)
        Me.ОтКого.Name = "ОтКого"
        Me.ОтКого.Size = New System.Drawing.Size(595, 21)
        Me.ОтКого.TabIndex = 3
        '
        'Сообщение
        '
        Me.Сообщение.BackColor = System.Drawing.Color.White
        Me.Сообщение.ForeColor = System.Drawing.Color.Black
        Me.Сообщение.Location = New System.Drawing.Point(100, 103)
        Me.Сообщение.Margin = New System.Windows.Forms.Padding(4)
        Me.Сообщение.Multiline = True
        Me.Сообщение.Name = "Сообщение"
        Me.Сообщение.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Сообщение.Size = New System.Drawing.Size(595, 113)
        Me.Сообщение.TabIndex = 4
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.PageEmailSMS1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(707, 503)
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
        Me.PageEmailSMS1.Size = New System.Drawing.Size(623, 478)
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
        Me.Sections.Size = New System.Drawing.Size(721, 570)
        Me.Sections.TabIndex = 1
        '
        'MyForm_Email
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(721, 570)
        Me.Controls.Add(Me.Sections)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "MyForm_Email"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Email cообщение клиентам"
        Me.PanelNavigation.ResumeLayout(False)
        Me.PanelNavigation.PerformLayout()
        Me.Section0.ResumeLayout(False)
        Me.GroupTabs.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.Sections.ResumeLayout(False)
        Me.Sections.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents PanelNavigation As System.Windows.Forms.Panel
    Public WithEvents Section0 As System.Windows.Forms.Panel
    Public WithEvents GroupTabs As System.Windows.Forms.TabControl
    Public WithEvents TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents Sections As System.Windows.Forms.TableLayoutPanel
    Public WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Дата As galdelix.Controls.MyDateTimePicker
    Public WithEvents EmailID As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Заголовок As System.Windows.Forms.TextBox
    Public WithEvents ОтКого As System.Windows.Forms.TextBox
    Public WithEvents Сообщение As System.Windows.Forms.TextBox
    Public WithEvents TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Статус As System.Windows.Forms.TextBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents PageDataGrid1 As PageDataGrid
    Public WithEvents Файл As System.Windows.Forms.ComboBox
    Public WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents PageEmailSMS1 As PageEmailSMS
    Public WithEvents PageNavigator1 As PageNavigator
    Public WithEvents Кому As System.Windows.Forms.TextBox
    Public WithEvents РассылкаID As System.Windows.Forms.ComboBox
    Public WithEvents Label4 As System.Windows.Forms.Label
End Class
