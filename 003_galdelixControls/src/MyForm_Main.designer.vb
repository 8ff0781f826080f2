<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyForm_Main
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MyForm_Main))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelMenu = New System.Windows.Forms.Panel()
        Me.PanelLogo = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.But_CreateDB = New System.Windows.Forms.Button()
        Me.But_Reg = New System.Windows.Forms.Button()
        Me.But_Login = New System.Windows.Forms.Button()
        Me.But_Support = New System.Windows.Forms.Button()
        Me.But_Buy = New System.Windows.Forms.Button()
        Me.But_Sync = New System.Windows.Forms.Button()
        Me.ButCancel = New System.Windows.Forms.Button()
        Me.GroupBoxProgram = New System.Windows.Forms.GroupBox()
        Me.ButLogo = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel_Files = New System.Windows.Forms.FlowLayoutPanel()
        Me.LabelAccess = New System.Windows.Forms.Label()
        Me.ComboBoxRunAccess = New System.Windows.Forms.ComboBox()
        Me.LabelDrivers = New System.Windows.Forms.Label()
        Me.ComboBoxDrivers = New System.Windows.Forms.ComboBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.АдминистрированиеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ГлобальныеНастройкиToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ОтчетыToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.PanelLogo.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GroupBoxProgram.SuspendLayout()
        Me.FlowLayoutPanel_Files.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoScroll = True
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.PanelMenu, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelLogo, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.MenuStrip1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(838, 653)
        Me.TableLayoutPanel1.TabIndex = 5
        '
        'PanelMenu
        '
        Me.PanelMenu.AutoScroll = True
        Me.PanelMenu.AutoSize = True
        Me.PanelMenu.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelMenu.BackColor = System.Drawing.Color.Transparent
        Me.PanelMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMenu.Location = New System.Drawing.Point(4, 4)
        Me.PanelMenu.Margin = New System.Windows.Forms.Padding(4, 4, 0, 4)
        Me.PanelMenu.MaximumSize = New System.Drawing.Size(0, 700)
        Me.PanelMenu.Name = "PanelMenu"
        Me.PanelMenu.Size = New System.Drawing.Size(514, 645)
        Me.PanelMenu.TabIndex = 5
        '
        'PanelLogo
        '
        Me.PanelLogo.AutoSize = True
        Me.PanelLogo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelLogo.Controls.Add(Me.TableLayoutPanel2)
        Me.PanelLogo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelLogo.Location = New System.Drawing.Point(518, 4)
        Me.PanelLogo.Margin = New System.Windows.Forms.Padding(0, 4, 4, 4)
        Me.PanelLogo.Name = "PanelLogo"
        Me.PanelLogo.Size = New System.Drawing.Size(316, 645)
        Me.PanelLogo.TabIndex = 6
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.BackgroundImage = My.Resources.Resources.background
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButCancel, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBoxProgram, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.FlowLayoutPanel_Files, 0, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(316, 645)
        Me.TableLayoutPanel2.TabIndex = 14
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.But_CreateDB, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.But_Reg, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.But_Login, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.But_Support, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.But_Buy, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.But_Sync, 0, 5)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 85)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.Padding = New System.Windows.Forms.Padding(5)
        Me.TableLayoutPanel3.RowCount = 7
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(310, 336)
        Me.TableLayoutPanel3.TabIndex = 14
        '
        'But_CreateDB
        '
        Me.But_CreateDB.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.But_CreateDB.Cursor = System.Windows.Forms.Cursors.Hand
        Me.But_CreateDB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.But_CreateDB.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.But_CreateDB.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.But_CreateDB.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.But_CreateDB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_CreateDB.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.But_CreateDB.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_CreateDB.Location = New System.Drawing.Point(5, 217)
        Me.But_CreateDB.Margin = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.But_CreateDB.Name = "But_CreateDB"
        Me.But_CreateDB.Size = New System.Drawing.Size(300, 50)
        Me.But_CreateDB.TabIndex = 15
        Me.But_CreateDB.Text = "Создать подключение"
        Me.But_CreateDB.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.But_CreateDB, "Создается новая база данных или устанавливается подключение к существующему файлу " &
        "базы данных")
        Me.But_CreateDB.UseVisualStyleBackColor = True
        Me.But_CreateDB.Visible = False
        '
        'But_Reg
        '
        Me.But_Reg.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.But_Reg.Cursor = System.Windows.Forms.Cursors.Hand
        Me.But_Reg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.But_Reg.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.But_Reg.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.But_Reg.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.But_Reg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Reg.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.But_Reg.Image = CType(resources.GetObject("But_Reg.Image"), System.Drawing.Image)
        Me.But_Reg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_Reg.Location = New System.Drawing.Point(5, 164)
        Me.But_Reg.Margin = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.But_Reg.Name = "But_Reg"
        Me.But_Reg.Size = New System.Drawing.Size(300, 50)
        Me.But_Reg.TabIndex = 14
        Me.But_Reg.Text = "Регистрация программы"
        Me.But_Reg.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.But_Reg, "Регистрация программы и перевод ее из деморежима в рабочую версию")
        Me.But_Reg.UseVisualStyleBackColor = True
        Me.But_Reg.Visible = False
        '
        'But_Login
        '
        Me.But_Login.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.But_Login.Cursor = System.Windows.Forms.Cursors.Hand
        Me.But_Login.Dock = System.Windows.Forms.DockStyle.Fill
        Me.But_Login.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.But_Login.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.But_Login.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.But_Login.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Login.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.But_Login.Image = CType(resources.GetObject("But_Login.Image"), System.Drawing.Image)
        Me.But_Login.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_Login.Location = New System.Drawing.Point(5, 111)
        Me.But_Login.Margin = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.But_Login.Name = "But_Login"
        Me.But_Login.Size = New System.Drawing.Size(300, 50)
        Me.But_Login.TabIndex = 13
        Me.But_Login.Text = "Изменить подключение"
        Me.But_Login.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.But_Login, "Открытие формы регистрации и изменение подключения к базе данных")
        Me.But_Login.UseVisualStyleBackColor = True
        '
        'But_Support
        '
        Me.But_Support.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.But_Support.Cursor = System.Windows.Forms.Cursors.Hand
        Me.But_Support.Dock = System.Windows.Forms.DockStyle.Fill
        Me.But_Support.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.But_Support.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.But_Support.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.But_Support.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Support.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.But_Support.Image = CType(resources.GetObject("But_Support.Image"), System.Drawing.Image)
        Me.But_Support.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_Support.Location = New System.Drawing.Point(5, 5)
        Me.But_Support.Margin = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.But_Support.Name = "But_Support"
        Me.But_Support.Size = New System.Drawing.Size(300, 50)
        Me.But_Support.TabIndex = 13
        Me.But_Support.Text = "Техническая поддержка"
        Me.But_Support.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_Support.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.But_Support, "Открывает раздел программы, где вы можете составить изменение базы данных и отправ" &
        "ить его разработчику")
        Me.But_Support.UseVisualStyleBackColor = True
        Me.But_Support.Visible = False
        '
        'But_Buy
        '
        Me.But_Buy.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.But_Buy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.But_Buy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.But_Buy.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.But_Buy.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.But_Buy.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.But_Buy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Buy.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.But_Buy.Image = CType(resources.GetObject("But_Buy.Image"), System.Drawing.Image)
        Me.But_Buy.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_Buy.Location = New System.Drawing.Point(5, 58)
        Me.But_Buy.Margin = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.But_Buy.Name = "But_Buy"
        Me.But_Buy.Size = New System.Drawing.Size(300, 50)
        Me.But_Buy.TabIndex = 13
        Me.But_Buy.Text = "Купить программу"
        Me.But_Buy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.But_Buy, "Переход на сайт разработчика для оформления покупки программы")
        Me.But_Buy.UseVisualStyleBackColor = True
        Me.But_Buy.Visible = False
        '
        'But_Sync
        '
        Me.But_Sync.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.But_Sync.Cursor = System.Windows.Forms.Cursors.Hand
        Me.But_Sync.Dock = System.Windows.Forms.DockStyle.Fill
        Me.But_Sync.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.But_Sync.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.But_Sync.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.But_Sync.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.But_Sync.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.But_Sync.Image = CType(resources.GetObject("But_Sync.Image"), System.Drawing.Image)
        Me.But_Sync.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.But_Sync.Location = New System.Drawing.Point(5, 270)
        Me.But_Sync.Margin = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.But_Sync.Name = "But_Sync"
        Me.But_Sync.Size = New System.Drawing.Size(300, 58)
        Me.But_Sync.TabIndex = 13
        Me.But_Sync.Text = "Синхронизация"
        Me.But_Sync.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.But_Sync, "Сиинхронизация с несколькими базами данных")
        Me.But_Sync.UseVisualStyleBackColor = True
        '
        'ButCancel
        '
        Me.ButCancel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButCancel.Location = New System.Drawing.Point(4, 604)
        Me.ButCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.ButCancel.Name = "ButCancel"
        Me.ButCancel.Size = New System.Drawing.Size(308, 37)
        Me.ButCancel.TabIndex = 3
        Me.ButCancel.Text = "ВЫХОД ИЗ ПРОГРАММЫ"
        Me.ButCancel.UseVisualStyleBackColor = True
        '
        'GroupBoxProgram
        '
        Me.GroupBoxProgram.AutoSize = True
        Me.GroupBoxProgram.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBoxProgram.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxProgram.Controls.Add(Me.ButLogo)
        Me.GroupBoxProgram.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxProgram.Font = New System.Drawing.Font("Microsoft Sans Serif", 1.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBoxProgram.Location = New System.Drawing.Point(4, 4)
        Me.GroupBoxProgram.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBoxProgram.Name = "GroupBoxProgram"
        Me.GroupBoxProgram.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBoxProgram.Size = New System.Drawing.Size(308, 74)
        Me.GroupBoxProgram.TabIndex = 10
        Me.GroupBoxProgram.TabStop = False
        '
        'ButLogo
        '
        Me.ButLogo.AutoSize = True
        Me.ButLogo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButLogo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButLogo.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.ButLogo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButLogo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButLogo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButLogo.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.ButLogo.Image = My.Resources.Resources.administrator_icon
        Me.ButLogo.Location = New System.Drawing.Point(0, 2)
        Me.ButLogo.Margin = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.ButLogo.Name = "ButLogo"
        Me.ButLogo.Size = New System.Drawing.Size(308, 72)
        Me.ButLogo.TabIndex = 13
        Me.ButLogo.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel_Files
        '
        Me.FlowLayoutPanel_Files.AutoSize = True
        Me.FlowLayoutPanel_Files.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel_Files.Controls.Add(Me.LabelAccess)
        Me.FlowLayoutPanel_Files.Controls.Add(Me.ComboBoxRunAccess)
        Me.FlowLayoutPanel_Files.Controls.Add(Me.LabelDrivers)
        Me.FlowLayoutPanel_Files.Controls.Add(Me.ComboBoxDrivers)
        Me.FlowLayoutPanel_Files.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel_Files.Location = New System.Drawing.Point(4, 486)
        Me.FlowLayoutPanel_Files.Margin = New System.Windows.Forms.Padding(4)
        Me.FlowLayoutPanel_Files.Name = "FlowLayoutPanel_Files"
        Me.FlowLayoutPanel_Files.Size = New System.Drawing.Size(308, 110)
        Me.FlowLayoutPanel_Files.TabIndex = 14
        Me.FlowLayoutPanel_Files.Visible = False
        '
        'LabelAccess
        '
        Me.LabelAccess.AutoSize = True
        Me.LabelAccess.Dock = System.Windows.Forms.DockStyle.Top
        Me.FlowLayoutPanel_Files.SetFlowBreak(Me.LabelAccess, True)
        Me.LabelAccess.Location = New System.Drawing.Point(3, 0)
        Me.LabelAccess.Name = "LabelAccess"
        Me.LabelAccess.Padding = New System.Windows.Forms.Padding(5)
        Me.LabelAccess.Size = New System.Drawing.Size(175, 27)
        Me.LabelAccess.TabIndex = 12
        Me.LabelAccess.Text = "Файлы Microsoft Access"
        Me.LabelAccess.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxRunAccess
        '
        Me.ComboBoxRunAccess.Dock = System.Windows.Forms.DockStyle.Top
        Me.FlowLayoutPanel_Files.SetFlowBreak(Me.ComboBoxRunAccess, True)
        Me.ComboBoxRunAccess.FormattingEnabled = True
        Me.ComboBoxRunAccess.Location = New System.Drawing.Point(3, 29)
        Me.ComboBoxRunAccess.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ComboBoxRunAccess.Name = "ComboBoxRunAccess"
        Me.ComboBoxRunAccess.Size = New System.Drawing.Size(267, 24)
        Me.ComboBoxRunAccess.TabIndex = 11
        Me.ComboBoxRunAccess.Text = "[Выберите программу]"
        '
        'LabelDrivers
        '
        Me.LabelDrivers.AutoSize = True
        Me.FlowLayoutPanel_Files.SetFlowBreak(Me.LabelDrivers, True)
        Me.LabelDrivers.Location = New System.Drawing.Point(3, 55)
        Me.LabelDrivers.Name = "LabelDrivers"
        Me.LabelDrivers.Padding = New System.Windows.Forms.Padding(5)
        Me.LabelDrivers.Size = New System.Drawing.Size(165, 27)
        Me.LabelDrivers.TabIndex = 12
        Me.LabelDrivers.Text = "Установка драйверов:"
        '
        'ComboBoxDrivers
        '
        Me.ComboBoxDrivers.Dock = System.Windows.Forms.DockStyle.Top
        Me.FlowLayoutPanel_Files.SetFlowBreak(Me.ComboBoxDrivers, True)
        Me.ComboBoxDrivers.FormattingEnabled = True
        Me.ComboBoxDrivers.Location = New System.Drawing.Point(3, 84)
        Me.ComboBoxDrivers.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ComboBoxDrivers.Name = "ComboBoxDrivers"
        Me.ComboBoxDrivers.Size = New System.Drawing.Size(267, 24)
        Me.ComboBoxDrivers.TabIndex = 11
        Me.ComboBoxDrivers.Text = "[Выберите драйвер]"
        '
        'MenuStrip1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.MenuStrip1, 2)
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.АдминистрированиеToolStripMenuItem, Me.ОтчетыToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1041, 30)
        Me.MenuStrip1.TabIndex = 7
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = True
        '
        'АдминистрированиеToolStripMenuItem
        '
        Me.АдминистрированиеToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ГлобальныеНастройкиToolStripMenuItem})
        Me.АдминистрированиеToolStripMenuItem.Name = "АдминистрированиеToolStripMenuItem"
        Me.АдминистрированиеToolStripMenuItem.Size = New System.Drawing.Size(168, 26)
        Me.АдминистрированиеToolStripMenuItem.Text = "Администрирование"
        '
        'ГлобальныеНастройкиToolStripMenuItem
        '
        Me.ГлобальныеНастройкиToolStripMenuItem.Name = "ГлобальныеНастройкиToolStripMenuItem"
        Me.ГлобальныеНастройкиToolStripMenuItem.Size = New System.Drawing.Size(240, 24)
        Me.ГлобальныеНастройкиToolStripMenuItem.Text = "Глобальные настройки"
        '
        'ОтчетыToolStripMenuItem
        '
        Me.ОтчетыToolStripMenuItem.Name = "ОтчетыToolStripMenuItem"
        Me.ОтчетыToolStripMenuItem.Size = New System.Drawing.Size(71, 26)
        Me.ОтчетыToolStripMenuItem.Text = "Отчеты"
        Me.ОтчетыToolStripMenuItem.Visible = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'MyForm_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(838, 653)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(500, 700)
        Me.Name = "MyForm_Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Главное меню"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.PanelLogo.ResumeLayout(False)
        Me.PanelLogo.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.GroupBoxProgram.ResumeLayout(False)
        Me.GroupBoxProgram.PerformLayout()
        Me.FlowLayoutPanel_Files.ResumeLayout(False)
        Me.FlowLayoutPanel_Files.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ГлобальныеНастройкиToolStripMenuItem As ToolStripMenuItem
    Public WithEvents ОтчетыToolStripMenuItem As ToolStripMenuItem
    Public WithEvents АдминистрированиеToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PanelMenu As Panel
    Friend WithEvents PanelLogo As Panel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents ButCancel As Button
    Friend WithEvents GroupBoxProgram As GroupBox
    Friend WithEvents FlowLayoutPanel_Files As FlowLayoutPanel
    Friend WithEvents LabelAccess As Label
    Friend WithEvents ComboBoxRunAccess As ComboBox
    Friend WithEvents LabelDrivers As Label
    Friend WithEvents ComboBoxDrivers As ComboBox
    Public WithEvents But_Support As Button
    Public WithEvents But_Sync As Button
    Public WithEvents But_Buy As Button
    Friend WithEvents But_Login As Button
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents But_Reg As Button
    Friend WithEvents But_CreateDB As Button
    Friend WithEvents ToolTip1 As ToolTip
    Public WithEvents ButLogo As Button
End Class
