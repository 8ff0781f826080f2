<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyForm_LoginUsers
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
        Me.groupTabs = New System.Windows.Forms.TabControl()
        Me.Пользователь = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PageNavigator1 = New galdelix.Controls.PageNavigator()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelCode = New System.Windows.Forms.Panel()
        Me.IsOn = New System.Windows.Forms.CheckBox()
        Me.UserID = New galdelix.Controls.MyTextbox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Photo = New System.Windows.Forms.PictureBox()
        Me.UserName = New galdelix.Controls.MyTextbox()
        Me.Notes = New galdelix.Controls.MyTextbox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PhotoFile = New galdelix.Controls.MyTextbox()
        Me.Category = New galdelix.Controls.MyTextbox()
        Me.Email = New galdelix.Controls.MyTextbox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Phone = New galdelix.Controls.MyTextbox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.MyPanelTable2 = New galdelix.Controls.MyPanelTable()
        Me.Password2 = New galdelix.Controls.MyTextbox()
        Me.Password1 = New galdelix.Controls.MyTextbox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.MyPanelTable1 = New galdelix.Controls.MyPanelTable()
        Me.DateEntry = New galdelix.Controls.MyTextbox()
        Me.DateExit = New galdelix.Controls.MyTextbox()
        Me.DateCreated = New galdelix.Controls.MyTextbox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ListUsers = New System.Windows.Forms.ListBox()
        Me.Password = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.UserName1 = New galdelix.Controls.MyTextbox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Фамилия = New galdelix.Controls.MyTextbox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Имя = New galdelix.Controls.MyTextbox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MyTextbox1 = New galdelix.Controls.MyTextbox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Категория = New galdelix.Controls.MyComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.groupTabs.SuspendLayout()
        Me.Пользователь.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.PanelCode.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Photo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.MyPanelTable2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.MyPanelTable1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'groupTabs
        '
        Me.groupTabs.Controls.Add(Me.Пользователь)
        Me.groupTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.groupTabs.Location = New System.Drawing.Point(0, 0)
        Me.groupTabs.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.groupTabs.Name = "groupTabs"
        Me.groupTabs.SelectedIndex = 0
        Me.groupTabs.Size = New System.Drawing.Size(919, 673)
        Me.groupTabs.TabIndex = 18
        '
        'Пользователь
        '
        Me.Пользователь.BackgroundImage = My.Resources.Resources.background
        Me.Пользователь.Controls.Add(Me.TableLayoutPanel1)
        Me.Пользователь.Location = New System.Drawing.Point(4, 26)
        Me.Пользователь.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Пользователь.Name = "Пользователь"
        Me.Пользователь.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Пользователь.Size = New System.Drawing.Size(911, 643)
        Me.Пользователь.TabIndex = 0
        Me.Пользователь.Text = "Пользователь"
        Me.Пользователь.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 267.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PageNavigator1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox5, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox4, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 2)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 239.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(905, 639)
        Me.TableLayoutPanel1.TabIndex = 66
        '
        'PageNavigator1
        '
        Me.PageNavigator1.AutoSize = True
        Me.PageNavigator1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PageNavigator1.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.TableLayoutPanel1.SetColumnSpan(Me.PageNavigator1, 2)
        Me.PageNavigator1.DataGridView1 = Nothing
        Me.PageNavigator1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageNavigator1.Location = New System.Drawing.Point(5, 607)
        Me.PageNavigator1.Margin = New System.Windows.Forms.Padding(5)
        Me.PageNavigator1.Name = "PageNavigator1"
        Me.PageNavigator1.PageDataGrid1 = Nothing
        Me.PageNavigator1.Pager_Exists = True
        Me.PageNavigator1.Size = New System.Drawing.Size(895, 27)
        Me.PageNavigator1.TabIndex = 19
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox5.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.SetRowSpan(Me.GroupBox5, 2)
        Me.GroupBox5.Size = New System.Drawing.Size(630, 594)
        Me.GroupBox5.TabIndex = 53
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Данные пользователя"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.PanelCode, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox1, 0, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.UserName, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Notes, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.PhotoFile, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Category, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Email, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Phone, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label12, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label13, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox2, 1, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox3, 1, 8)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(4, 22)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(622, 568)
        Me.TableLayoutPanel2.TabIndex = 53
        '
        'PanelCode
        '
        Me.PanelCode.Controls.Add(Me.IsOn)
        Me.PanelCode.Controls.Add(Me.UserID)
        Me.PanelCode.Controls.Add(Me.Label15)
        Me.PanelCode.Location = New System.Drawing.Point(196, 4)
        Me.PanelCode.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelCode.Name = "PanelCode"
        Me.PanelCode.Size = New System.Drawing.Size(390, 40)
        Me.PanelCode.TabIndex = 0
        '
        'IsOn
        '
        Me.IsOn.AutoSize = True
        Me.IsOn.Location = New System.Drawing.Point(220, 11)
        Me.IsOn.Margin = New System.Windows.Forms.Padding(4)
        Me.IsOn.Name = "IsOn"
        Me.IsOn.Size = New System.Drawing.Size(156, 21)
        Me.IsOn.TabIndex = 3
        Me.IsOn.Text = "Разрешить доступ"
        Me.IsOn.UseVisualStyleBackColor = True
        '
        'UserID
        '
        Me.UserID.BackColor = System.Drawing.Color.White
        Me.UserID.Enabled = False
        Me.UserID.ForeColor = System.Drawing.Color.Black
        Me.UserID.Location = New System.Drawing.Point(64, 7)
        Me.UserID.Margin = New System.Windows.Forms.Padding(5)
        Me.UserID.My_Caption = ""
        Me.UserID.My_ConnectionID = 0
        Me.UserID.My_Fields = Nothing
        Me.UserID.My_Format = Nothing
        Me.UserID.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.UserID.My_IsMultiselect = False
        Me.UserID.My_Name = "UserID"
        Me.UserID.My_RegularExpression = ""
        Me.UserID.My_SQL = ""
        Me.UserID.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.UserID.My_WaterMarkText = ""
        Me.UserID.Name = "UserID"
        Me.UserID.Size = New System.Drawing.Size(133, 25)
        Me.UserID.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(16, 12)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(38, 17)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Код:"
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSize = True
        Me.GroupBox1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox1.BackgroundImage = My.Resources.Resources.background
        Me.GroupBox1.Controls.Add(Me.Photo)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 299)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel2.SetRowSpan(Me.GroupBox1, 2)
        Me.GroupBox1.Size = New System.Drawing.Size(186, 239)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Фото пользователя"
        '
        'Photo
        '
        Me.Photo.BackgroundImage = My.Resources.Resources.background
        Me.Photo.Dock = System.Windows.Forms.DockStyle.None
        Me.Photo.Location = New System.Drawing.Point(3, 20)
        Me.Photo.Margin = New System.Windows.Forms.Padding(4)
        Me.Photo.Name = "Photo"
        Me.Photo.Size = New System.Drawing.Size(180, 217)
        Me.Photo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Photo.TabIndex = 15
        Me.Photo.TabStop = False
        '
        'UserName
        '
        Me.UserName.BackColor = System.Drawing.Color.White
        Me.UserName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserName.ForeColor = System.Drawing.Color.Black
        Me.UserName.Location = New System.Drawing.Point(197, 53)
        Me.UserName.Margin = New System.Windows.Forms.Padding(5)
        Me.UserName.My_Caption = ""
        Me.UserName.My_ConnectionID = 0
        Me.UserName.My_Fields = Nothing
        Me.UserName.My_Format = Nothing
        Me.UserName.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.UserName.My_IsMultiselect = False
        Me.UserName.My_Name = "UserName"
        Me.UserName.My_RegularExpression = ""
        Me.UserName.My_SQL = ""
        Me.UserName.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.UserName.My_WaterMarkText = "Иванов Иван Иванович"
        Me.UserName.Name = "UserName"
        Me.UserName.Size = New System.Drawing.Size(420, 25)
        Me.UserName.TabIndex = 0
        '
        'Notes
        '
        Me.Notes.BackColor = System.Drawing.Color.White
        Me.Notes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Notes.ForeColor = System.Drawing.Color.Black
        Me.Notes.Location = New System.Drawing.Point(197, 228)
        Me.Notes.Margin = New System.Windows.Forms.Padding(5)
        Me.Notes.Multiline = True
        Me.Notes.My_Caption = ""
        Me.Notes.My_ConnectionID = 0
        Me.Notes.My_Fields = Nothing
        Me.Notes.My_Format = Nothing
        Me.Notes.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.Notes.My_IsMultiselect = False
        Me.Notes.My_Name = "Notes"
        Me.Notes.My_RegularExpression = ""
        Me.Notes.My_SQL = ""
        Me.Notes.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.Notes.My_WaterMarkText = ""
        Me.Notes.Name = "Notes"
        Me.Notes.Size = New System.Drawing.Size(420, 64)
        Me.Notes.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label6.Location = New System.Drawing.Point(4, 48)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(184, 35)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Фамилия, Имя, Отчество:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PhotoFile
        '
        Me.PhotoFile.BackColor = System.Drawing.Color.White
        Me.PhotoFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PhotoFile.ForeColor = System.Drawing.Color.Black
        Me.PhotoFile.Location = New System.Drawing.Point(197, 158)
        Me.PhotoFile.Margin = New System.Windows.Forms.Padding(5)
        Me.PhotoFile.My_Caption = ""
        Me.PhotoFile.My_ConnectionID = 0
        Me.PhotoFile.My_Fields = Nothing
        Me.PhotoFile.My_Format = Nothing
        Me.PhotoFile.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.PhotoFile.My_IsMultiselect = False
        Me.PhotoFile.My_Name = "PhotoFile"
        Me.PhotoFile.My_RegularExpression = ""
        Me.PhotoFile.My_SQL = ""
        Me.PhotoFile.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.PhotoFile.My_WaterMarkText = ".\images\photo1.gif"
        Me.PhotoFile.Name = "PhotoFile"
        Me.PhotoFile.Size = New System.Drawing.Size(420, 25)
        Me.PhotoFile.TabIndex = 5
        '
        'Category
        '
        Me.Category.BackColor = System.Drawing.Color.White
        Me.Category.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Category.ForeColor = System.Drawing.Color.Black
        Me.Category.Location = New System.Drawing.Point(197, 193)
        Me.Category.Margin = New System.Windows.Forms.Padding(5)
        Me.Category.My_Caption = ""
        Me.Category.My_ConnectionID = 0
        Me.Category.My_Fields = Nothing
        Me.Category.My_Format = Nothing
        Me.Category.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.Category.My_IsMultiselect = False
        Me.Category.My_Name = "Category"
        Me.Category.My_RegularExpression = ""
        Me.Category.My_SQL = ""
        Me.Category.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.Category.My_WaterMarkText = ""
        Me.Category.Name = "Category"
        Me.Category.Size = New System.Drawing.Size(420, 25)
        Me.Category.TabIndex = 6
        '
        'Email
        '
        Me.Email.BackColor = System.Drawing.Color.White
        Me.Email.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Email.ForeColor = System.Drawing.Color.Black
        Me.Email.Location = New System.Drawing.Point(197, 88)
        Me.Email.Margin = New System.Windows.Forms.Padding(5)
        Me.Email.My_Caption = ""
        Me.Email.My_ConnectionID = 0
        Me.Email.My_Fields = Nothing
        Me.Email.My_Format = Nothing
        Me.Email.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.Email.My_IsMultiselect = False
        Me.Email.My_Name = "Email"
        Me.Email.My_RegularExpression = ""
        Me.Email.My_SQL = ""
        Me.Email.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.Email.My_WaterMarkText = "test@mail.ru"
        Me.Email.Name = "Email"
        Me.Email.Size = New System.Drawing.Size(420, 25)
        Me.Email.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label9.Location = New System.Drawing.Point(139, 83)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(49, 35)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Email:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Phone
        '
        Me.Phone.BackColor = System.Drawing.Color.White
        Me.Phone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Phone.ForeColor = System.Drawing.Color.Black
        Me.Phone.Location = New System.Drawing.Point(197, 123)
        Me.Phone.Margin = New System.Windows.Forms.Padding(5)
        Me.Phone.My_Caption = ""
        Me.Phone.My_ConnectionID = 0
        Me.Phone.My_Fields = Nothing
        Me.Phone.My_Format = Nothing
        Me.Phone.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.Phone.My_IsMultiselect = False
        Me.Phone.My_Name = "Phone"
        Me.Phone.My_RegularExpression = ""
        Me.Phone.My_SQL = ""
        Me.Phone.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.Phone.My_WaterMarkText = "(095) 234-1234"
        Me.Phone.Name = "Phone"
        Me.Phone.Size = New System.Drawing.Size(420, 25)
        Me.Phone.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label10.Location = New System.Drawing.Point(117, 118)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 35)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "Телефон:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label11.Location = New System.Drawing.Point(55, 153)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(133, 35)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Файл фотографии:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label12.Location = New System.Drawing.Point(107, 188)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(81, 35)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Категория:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label13.Location = New System.Drawing.Point(92, 223)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(96, 74)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Примечание:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox2
        '
        Me.GroupBox2.AutoSize = True
        Me.GroupBox2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.GroupBox2.Controls.Add(Me.MyPanelTable2)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.ForeColor = System.Drawing.Color.Red
        Me.GroupBox2.Location = New System.Drawing.Point(196, 301)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(422, 96)
        Me.GroupBox2.TabIndex = 32
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Измените пароль"
        '
        'MyPanelTable2
        '
        Me.MyPanelTable2.AutoSize = True
        Me.MyPanelTable2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MyPanelTable2.ColumnCount = 2
        Me.MyPanelTable2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MyPanelTable2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MyPanelTable2.Controls.Add(Me.Password2, 1, 1)
        Me.MyPanelTable2.Controls.Add(Me.Password1, 1, 0)
        Me.MyPanelTable2.Dock = System.Windows.Forms.DockStyle.Top
        Me.MyPanelTable2.ForeColor = System.Drawing.Color.Black
        Me.MyPanelTable2.Location = New System.Drawing.Point(4, 22)
        Me.MyPanelTable2.My_AutoFormat = False
        Me.MyPanelTable2.My_Command = galdelix.Controls.MyPanelTable.ObjectCommand.NoSet
        Me.MyPanelTable2.My_GroupID = Nothing
        Me.MyPanelTable2.Name = "MyPanelTable2"
        Me.MyPanelTable2.RowCount = 2
        Me.MyPanelTable2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MyPanelTable2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MyPanelTable2.Size = New System.Drawing.Size(414, 70)
        Me.MyPanelTable2.TabIndex = 5
        '
        'Password2
        '
        Me.Password2.BackColor = System.Drawing.Color.White
        Me.Password2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Password2.ForeColor = System.Drawing.Color.Black
        Me.Password2.Location = New System.Drawing.Point(124, 40)
        Me.Password2.Margin = New System.Windows.Forms.Padding(5)
        Me.Password2.My_Caption = "Повтор пароля:"
        Me.Password2.My_ConnectionID = 0
        Me.Password2.My_Fields = Nothing
        Me.Password2.My_Format = Nothing
        Me.Password2.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.Password2.My_IsMultiselect = False
        Me.Password2.My_Name = "Password2"
        Me.Password2.My_RegularExpression = ""
        Me.Password2.My_SQL = ""
        Me.Password2.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.Password2.My_WaterMarkText = ""
        Me.Password2.Name = "Password2"
        Me.Password2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Password2.Size = New System.Drawing.Size(285, 25)
        Me.Password2.TabIndex = 2
        '
        'Password1
        '
        Me.Password1.BackColor = System.Drawing.Color.White
        Me.Password1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Password1.ForeColor = System.Drawing.Color.Black
        Me.Password1.Location = New System.Drawing.Point(124, 5)
        Me.Password1.Margin = New System.Windows.Forms.Padding(5)
        Me.Password1.My_Caption = "Новый пароль:"
        Me.Password1.My_ConnectionID = 0
        Me.Password1.My_Fields = Nothing
        Me.Password1.My_Format = Nothing
        Me.Password1.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.Password1.My_IsMultiselect = False
        Me.Password1.My_Name = "Password1"
        Me.Password1.My_RegularExpression = ""
        Me.Password1.My_SQL = ""
        Me.Password1.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.Password1.My_WaterMarkText = ""
        Me.Password1.Name = "Password1"
        Me.Password1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Password1.Size = New System.Drawing.Size(285, 25)
        Me.Password1.TabIndex = 1
        '
        'GroupBox3
        '
        Me.GroupBox3.AutoSize = True
        Me.GroupBox3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.BackgroundImage = My.Resources.Resources.background
        Me.GroupBox3.Controls.Add(Me.MyPanelTable1)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(196, 405)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(422, 131)
        Me.GroupBox3.TabIndex = 43
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Даты операций"
        '
        'MyPanelTable1
        '
        Me.MyPanelTable1.AutoSize = True
        Me.MyPanelTable1.ColumnCount = 2
        Me.MyPanelTable1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MyPanelTable1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MyPanelTable1.Controls.Add(Me.DateEntry, 1, 1)
        Me.MyPanelTable1.Controls.Add(Me.DateExit, 1, 2)
        Me.MyPanelTable1.Controls.Add(Me.DateCreated, 1, 0)
        Me.MyPanelTable1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MyPanelTable1.Location = New System.Drawing.Point(4, 22)
        Me.MyPanelTable1.My_AutoFormat = False
        Me.MyPanelTable1.My_Command = galdelix.Controls.MyPanelTable.ObjectCommand.NoSet
        Me.MyPanelTable1.My_GroupID = Nothing
        Me.MyPanelTable1.Name = "MyPanelTable1"
        Me.MyPanelTable1.RowCount = 3
        Me.MyPanelTable1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MyPanelTable1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MyPanelTable1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MyPanelTable1.Size = New System.Drawing.Size(414, 105)
        Me.MyPanelTable1.TabIndex = 60
        '
        'DateEntry
        '
        Me.DateEntry.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.DateEntry.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DateEntry.Enabled = False
        Me.DateEntry.ForeColor = System.Drawing.Color.Black
        Me.DateEntry.Location = New System.Drawing.Point(167, 40)
        Me.DateEntry.Margin = New System.Windows.Forms.Padding(5)
        Me.DateEntry.My_Caption = "Вход в программу:"
        Me.DateEntry.My_ConnectionID = 0
        Me.DateEntry.My_Fields = Nothing
        Me.DateEntry.My_Format = Nothing
        Me.DateEntry.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.DateEntry.My_IsMultiselect = False
        Me.DateEntry.My_Name = "DateEntry"
        Me.DateEntry.My_RegularExpression = ""
        Me.DateEntry.My_SQL = ""
        Me.DateEntry.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.DateEntry.My_WaterMarkText = ""
        Me.DateEntry.Name = "DateEntry"
        Me.DateEntry.ReadOnly = True
        Me.DateEntry.Size = New System.Drawing.Size(242, 25)
        Me.DateEntry.TabIndex = 9
        '
        'DateExit
        '
        Me.DateExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.DateExit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DateExit.Enabled = False
        Me.DateExit.ForeColor = System.Drawing.Color.Black
        Me.DateExit.Location = New System.Drawing.Point(167, 75)
        Me.DateExit.Margin = New System.Windows.Forms.Padding(5)
        Me.DateExit.My_Caption = "Выход из программы:"
        Me.DateExit.My_ConnectionID = 0
        Me.DateExit.My_Fields = Nothing
        Me.DateExit.My_Format = Nothing
        Me.DateExit.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.DateExit.My_IsMultiselect = False
        Me.DateExit.My_Name = "DateExit"
        Me.DateExit.My_RegularExpression = ""
        Me.DateExit.My_SQL = ""
        Me.DateExit.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.DateExit.My_WaterMarkText = ""
        Me.DateExit.Name = "DateExit"
        Me.DateExit.ReadOnly = True
        Me.DateExit.Size = New System.Drawing.Size(242, 25)
        Me.DateExit.TabIndex = 10
        '
        'DateCreated
        '
        Me.DateCreated.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.DateCreated.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DateCreated.Enabled = False
        Me.DateCreated.ForeColor = System.Drawing.Color.Black
        Me.DateCreated.Location = New System.Drawing.Point(167, 5)
        Me.DateCreated.Margin = New System.Windows.Forms.Padding(5)
        Me.DateCreated.My_Caption = "Создание записи:"
        Me.DateCreated.My_ConnectionID = 0
        Me.DateCreated.My_Fields = Nothing
        Me.DateCreated.My_Format = Nothing
        Me.DateCreated.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.DateCreated.My_IsMultiselect = False
        Me.DateCreated.My_Name = "DateCreated"
        Me.DateCreated.My_RegularExpression = ""
        Me.DateCreated.My_SQL = ""
        Me.DateCreated.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.DateCreated.My_WaterMarkText = ""
        Me.DateCreated.Name = "DateCreated"
        Me.DateCreated.ReadOnly = True
        Me.DateCreated.Size = New System.Drawing.Size(242, 25)
        Me.DateCreated.TabIndex = 8
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ListUsers)
        Me.GroupBox4.Controls.Add(Me.Password)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox4.Location = New System.Drawing.Point(642, 4)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.SetRowSpan(Me.GroupBox4, 2)
        Me.GroupBox4.Size = New System.Drawing.Size(259, 594)
        Me.GroupBox4.TabIndex = 52
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Все пользователи"
        '
        'ListUsers
        '
        Me.ListUsers.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.ListUsers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListUsers.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ListUsers.ForeColor = System.Drawing.Color.Black
        Me.ListUsers.FormattingEnabled = True
        Me.ListUsers.ItemHeight = 18
        Me.ListUsers.Location = New System.Drawing.Point(4, 22)
        Me.ListUsers.Margin = New System.Windows.Forms.Padding(4)
        Me.ListUsers.Name = "ListUsers"
        Me.ListUsers.Size = New System.Drawing.Size(251, 568)
        Me.ListUsers.TabIndex = 20
        '
        'Password
        '
        Me.Password.Location = New System.Drawing.Point(125, 262)
        Me.Password.Margin = New System.Windows.Forms.Padding(4)
        Me.Password.Name = "Password"
        Me.Password.Size = New System.Drawing.Size(91, 25)
        Me.Password.TabIndex = 59
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.UserName1, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Фамилия, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Имя, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label4, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.MyTextbox1, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label5, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Label7, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Категория, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Label8, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel1, 1, 3)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 7
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(180, 49)
        Me.TableLayoutPanel3.TabIndex = 49
        '
        'UserName1
        '
        Me.UserName1.BackColor = System.Drawing.Color.White
        Me.UserName1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserName1.ForeColor = System.Drawing.Color.Black
        Me.UserName1.Location = New System.Drawing.Point(103, 3)
        Me.UserName1.My_Caption = ""
        Me.UserName1.My_CaptionLabel = Nothing
        Me.UserName1.My_ConnectionID = 0
        Me.UserName1.My_Fields = Nothing
        Me.UserName1.My_Format = Nothing
        Me.UserName1.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.UserName1.My_IsMultiselect = False
        Me.UserName1.My_Name = "Фирма"
        Me.UserName1.My_RegularExpression = ""
        Me.UserName1.My_SQL = ""
        Me.UserName1.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.UserName1.My_WaterMarkText = "ООО Менеджмент"
        Me.UserName1.Name = "UserName1"
        Me.UserName1.Size = New System.Drawing.Size(194, 22)
        Me.UserName1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 28)
        Me.Label1.TabIndex = 1
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Фамилия
        '
        Me.Фамилия.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Фамилия.ForeColor = System.Drawing.Color.Black
        Me.Фамилия.Location = New System.Drawing.Point(103, 31)
        Me.Фамилия.Multiline = True
        Me.Фамилия.My_Caption = ""
        Me.Фамилия.My_CaptionLabel = Nothing
        Me.Фамилия.My_ConnectionID = 0
        Me.Фамилия.My_Fields = Nothing
        Me.Фамилия.My_Format = Nothing
        Me.Фамилия.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.Фамилия.My_IsMultiselect = False
        Me.Фамилия.My_Name = "Фамилия"
        Me.Фамилия.My_RegularExpression = ""
        Me.Фамилия.My_SQL = ""
        Me.Фамилия.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.Фамилия.My_WaterMarkText = "Иванов"
        Me.Фамилия.Name = "Фамилия"
        Me.Фамилия.Size = New System.Drawing.Size(194, 22)
        Me.Фамилия.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(3, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 28)
        Me.Label2.TabIndex = 2
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Имя
        '
        Me.Имя.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Имя.ForeColor = System.Drawing.Color.Black
        Me.Имя.Location = New System.Drawing.Point(309, 31)
        Me.Имя.My_Caption = ""
        Me.Имя.My_CaptionLabel = Nothing
        Me.Имя.My_ConnectionID = 0
        Me.Имя.My_Fields = Nothing
        Me.Имя.My_Format = Nothing
        Me.Имя.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.Имя.My_IsMultiselect = False
        Me.Имя.My_Name = "Имя"
        Me.Имя.My_RegularExpression = ""
        Me.Имя.My_SQL = ""
        Me.Имя.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.Имя.My_WaterMarkText = "Иван"
        Me.Имя.Name = "Имя"
        Me.Имя.Size = New System.Drawing.Size(399, 22)
        Me.Имя.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(303, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(1, 28)
        Me.Label4.TabIndex = 1
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MyTextbox1
        '
        Me.MyTextbox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyTextbox1.ForeColor = System.Drawing.Color.DarkBlue
        Me.MyTextbox1.Location = New System.Drawing.Point(103, 59)
        Me.MyTextbox1.My_Caption = ""
        Me.MyTextbox1.My_CaptionLabel = Nothing
        Me.MyTextbox1.My_ConnectionID = 0
        Me.MyTextbox1.My_Fields = Nothing
        Me.MyTextbox1.My_Format = Nothing
        Me.MyTextbox1.My_FormatType = galdelix.Controls.MyTextbox.FormatType.url
        Me.MyTextbox1.My_IsMultiselect = False
        Me.MyTextbox1.My_Name = "PhotoFile"
        Me.MyTextbox1.My_RegularExpression = "^(https?:\/\/)?([\da-z\.-]+)\.([a-z\.]{2,6})([\/\w \.-]*)*\/?$"
        Me.MyTextbox1.My_SQL = ""
        Me.MyTextbox1.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.MyTextbox1.My_WaterMarkText = "http://www.photos.example/photo.jpg"
        Me.MyTextbox1.Name = "MyTextbox1"
        Me.MyTextbox1.Size = New System.Drawing.Size(194, 22)
        Me.MyTextbox1.TabIndex = 40
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(3, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(94, 28)
        Me.Label5.TabIndex = 2
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(3, 131)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(94, 17)
        Me.Label3.TabIndex = 38
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Location = New System.Drawing.Point(3, 84)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(94, 17)
        Me.Label7.TabIndex = 2
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Категория
        '
        Me.Категория.BackColor = System.Drawing.Color.White
        Me.Категория.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Категория.Location = New System.Drawing.Point(103, 104)
        Me.Категория.My_Caption = ""
        Me.Категория.My_CaptionLabel = Nothing
        Me.Категория.My_ConnectionID = 0
        Me.Категория.My_DataSource = "Combobox_Категория"
        Me.Категория.My_Fields = Nothing
        Me.Категория.My_Filter = ""
        Me.Категория.My_Name = "Категория"
        Me.Категория.My_SQL = ""
        Me.Категория.My_TypeCombobox = galdelix.Controls.MyComboBox.EnumTypeCombobox.Расширяемый
        Me.Категория.Name = "Категория"
        Me.Категория.Size = New System.Drawing.Size(194, 24)
        Me.Категория.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Location = New System.Drawing.Point(3, 101)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(94, 30)
        Me.Label8.TabIndex = 2
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(100, 84)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 17)
        Me.Panel1.TabIndex = 42
        '
        'MyForm_LoginUsers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(919, 673)
        Me.Controls.Add(Me.groupTabs)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(18, 92)
        Me.Name = "MyForm_LoginUsers"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Редактирование пользователей"
        Me.groupTabs.ResumeLayout(False)
        Me.Пользователь.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.PanelCode.ResumeLayout(False)
        Me.PanelCode.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.Photo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.MyPanelTable2.ResumeLayout(False)
        Me.MyPanelTable2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.MyPanelTable1.ResumeLayout(False)
        Me.MyPanelTable1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PageDataGrid1 As galdelix.Controls.PageDataGrid
    Friend WithEvents PageNavigator_Form As galdelix.Controls.PageNavigator
    Friend WithEvents groupTabs As System.Windows.Forms.TabControl
    Friend WithEvents Пользователь As System.Windows.Forms.TabPage
    Friend WithEvents Photo As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Phone As galdelix.Controls.MyTextbox
    Friend WithEvents Email As galdelix.Controls.MyTextbox
    Friend WithEvents UserName As galdelix.Controls.MyTextbox
    Friend WithEvents PageNavigator1 As galdelix.Controls.PageNavigator
    Friend WithEvents Password2 As galdelix.Controls.MyTextbox
    Friend WithEvents Password1 As galdelix.Controls.MyTextbox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents DateCreated As galdelix.Controls.MyTextbox
    Friend WithEvents DateEntry As galdelix.Controls.MyTextbox
    Friend WithEvents DateExit As galdelix.Controls.MyTextbox
    Friend WithEvents Category As galdelix.Controls.MyTextbox
    Friend WithEvents PhotoFile As galdelix.Controls.MyTextbox
    Friend WithEvents ListUsers As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Notes As galdelix.Controls.MyTextbox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents UserName1 As galdelix.Controls.MyTextbox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Фамилия As galdelix.Controls.MyTextbox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Имя As galdelix.Controls.MyTextbox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MyTextbox1 As galdelix.Controls.MyTextbox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Категория As galdelix.Controls.MyComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Password As System.Windows.Forms.TextBox
    Friend WithEvents PanelCode As System.Windows.Forms.Panel
    Friend WithEvents UserID As galdelix.Controls.MyTextbox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents IsOn As System.Windows.Forms.CheckBox
    Friend WithEvents MyPanelTable2 As galdelix.Controls.MyPanelTable
    Friend WithEvents MyPanelTable1 As galdelix.Controls.MyPanelTable
End Class
