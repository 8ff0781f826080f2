<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSetting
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
        Me.Sections = New System.Windows.Forms.TableLayoutPanel()
        Me.Section0 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PageDataGrid_Talks = New galdelix.Controls.PageDataGrid()
        Me.Архив = New System.Windows.Forms.TabPage()
        Me.Отчеты = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel5 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PageDataGrid_ReportsList = New galdelix.Controls.PageDataGrid()
        Me.Слова = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PageDataGrid_Words = New galdelix.Controls.PageDataGrid()
        Me.Программы = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PageDataGrid_Programs = New galdelix.Controls.PageDataGrid()
        Me.Соединение = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PageDataGrid_Connections = New galdelix.Controls.PageDataGrid()
        Me.Меню = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.cbОтображаемое = New System.Windows.Forms.CheckBox()
        Me.cbГлавноеМеню = New System.Windows.Forms.CheckBox()
        Me.LabelCaption = New System.Windows.Forms.Label()
        Me.PageDataGrid_Menu = New galdelix.Controls.PageDataGrid()
        Me.groupTabs = New System.Windows.Forms.TabControl()
        Me.Sections.SuspendLayout()
        Me.Section0.SuspendLayout()
        Me.Отчеты.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.FlowLayoutPanel5.SuspendLayout()
        Me.Слова.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.FlowLayoutPanel4.SuspendLayout()
        Me.Программы.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.Соединение.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.Меню.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.groupTabs.SuspendLayout()
        Me.SuspendLayout()
        '
        'Sections
        '
        Me.Sections.ColumnCount = 1
        Me.Sections.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Sections.Controls.Add(Me.Section0, 0, 1)
        Me.Sections.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Sections.Location = New System.Drawing.Point(0, 0)
        Me.Sections.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Sections.Name = "Sections"
        Me.Sections.RowCount = 4
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Sections.Size = New System.Drawing.Size(698, 516)
        Me.Sections.TabIndex = 2
        '
        'Section0
        '
        Me.Section0.AutoScroll = True
        Me.Section0.AutoSize = True
        Me.Section0.Controls.Add(Me.groupTabs)
        Me.Section0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Section0.Location = New System.Drawing.Point(3, 2)
        Me.Section0.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Section0.Name = "Section0"
        Me.Section0.Size = New System.Drawing.Size(692, 512)
        Me.Section0.TabIndex = 3
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(695, 39)
        Me.Panel1.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label9.Location = New System.Drawing.Point(6, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(288, 24)
        Me.Label9.TabIndex = 0
        '
        'PageDataGrid_Talks
        '
        Me.PageDataGrid_Talks.AutoSize = True
        Me.PageDataGrid_Talks.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PageDataGrid_Talks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageDataGrid_Talks.Location = New System.Drawing.Point(3, 48)
        Me.PageDataGrid_Talks.Margin = New System.Windows.Forms.Padding(4)
        Me.PageDataGrid_Talks.MinimumSize = New System.Drawing.Size(0, 81)
        Me.PageDataGrid_Talks.Name = "PageDataGrid_Talks"
        Me.PageDataGrid_Talks.Size = New System.Drawing.Size(695, 345)
        Me.PageDataGrid_Talks.TabIndex = 1
        '
        'Архив
        '
        Me.Архив.Location = New System.Drawing.Point(4, 22)
        Me.Архив.Name = "Архив"
        Me.Архив.Padding = New System.Windows.Forms.Padding(3)
        Me.Архив.Size = New System.Drawing.Size(684, 486)
        Me.Архив.TabIndex = 1
        Me.Архив.Text = "Архив"
        Me.Архив.UseVisualStyleBackColor = True
        '
        'Отчеты
        '
        Me.Отчеты.Controls.Add(Me.TableLayoutPanel5)
        Me.Отчеты.Location = New System.Drawing.Point(4, 22)
        Me.Отчеты.Margin = New System.Windows.Forms.Padding(2)
        Me.Отчеты.Name = "Отчеты"
        Me.Отчеты.Padding = New System.Windows.Forms.Padding(2)
        Me.Отчеты.Size = New System.Drawing.Size(684, 486)
        Me.Отчеты.TabIndex = 5
        Me.Отчеты.Text = "Список отчетов"
        Me.Отчеты.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.AutoSize = True
        Me.TableLayoutPanel5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.PageDataGrid_ReportsList, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.FlowLayoutPanel5, 0, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(680, 482)
        Me.TableLayoutPanel5.TabIndex = 3
        '
        'FlowLayoutPanel5
        '
        Me.FlowLayoutPanel5.BackColor = System.Drawing.SystemColors.Control
        Me.FlowLayoutPanel5.Controls.Add(Me.Label4)
        Me.FlowLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel5.Location = New System.Drawing.Point(4, 2)
        Me.FlowLayoutPanel5.Margin = New System.Windows.Forms.Padding(2)
        Me.FlowLayoutPanel5.Name = "FlowLayoutPanel5"
        Me.FlowLayoutPanel5.Size = New System.Drawing.Size(674, 26)
        Me.FlowLayoutPanel5.TabIndex = 60
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.Location = New System.Drawing.Point(2, 0)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(221, 18)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Список отчетов во всей базе"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PageDataGrid_ReportsList
        '
        Me.PageDataGrid_ReportsList.AutoSize = True
        Me.PageDataGrid_ReportsList.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PageDataGrid_ReportsList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageDataGrid_ReportsList.Location = New System.Drawing.Point(6, 34)
        Me.PageDataGrid_ReportsList.Margin = New System.Windows.Forms.Padding(4)
        Me.PageDataGrid_ReportsList.MinimumSize = New System.Drawing.Size(0, 81)
        Me.PageDataGrid_ReportsList.Name = "PageDataGrid_ReportsList"
        Me.PageDataGrid_ReportsList.Size = New System.Drawing.Size(670, 444)
        Me.PageDataGrid_ReportsList.TabIndex = 1
        '
        'Слова
        '
        Me.Слова.Controls.Add(Me.TableLayoutPanel4)
        Me.Слова.Location = New System.Drawing.Point(4, 22)
        Me.Слова.Name = "Слова"
        Me.Слова.Padding = New System.Windows.Forms.Padding(3)
        Me.Слова.Size = New System.Drawing.Size(684, 486)
        Me.Слова.TabIndex = 4
        Me.Слова.Text = "Слова"
        Me.Слова.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.PageDataGrid_Words, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.FlowLayoutPanel4, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(678, 480)
        Me.TableLayoutPanel4.TabIndex = 3
        '
        'FlowLayoutPanel4
        '
        Me.FlowLayoutPanel4.BackColor = System.Drawing.SystemColors.Control
        Me.FlowLayoutPanel4.Controls.Add(Me.Label3)
        Me.FlowLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel4.Location = New System.Drawing.Point(4, 2)
        Me.FlowLayoutPanel4.Margin = New System.Windows.Forms.Padding(2)
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        Me.FlowLayoutPanel4.Size = New System.Drawing.Size(672, 26)
        Me.FlowLayoutPanel4.TabIndex = 60
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(2, 0)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(178, 18)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Настройка интерфейса"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PageDataGrid_Words
        '
        Me.PageDataGrid_Words.AutoSize = True
        Me.PageDataGrid_Words.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PageDataGrid_Words.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageDataGrid_Words.Location = New System.Drawing.Point(6, 34)
        Me.PageDataGrid_Words.Margin = New System.Windows.Forms.Padding(4)
        Me.PageDataGrid_Words.MinimumSize = New System.Drawing.Size(0, 81)
        Me.PageDataGrid_Words.Name = "PageDataGrid_Words"
        Me.PageDataGrid_Words.Size = New System.Drawing.Size(668, 442)
        Me.PageDataGrid_Words.TabIndex = 1
        '
        'Программы
        '
        Me.Программы.Controls.Add(Me.TableLayoutPanel3)
        Me.Программы.Location = New System.Drawing.Point(4, 22)
        Me.Программы.Name = "Программы"
        Me.Программы.Padding = New System.Windows.Forms.Padding(3)
        Me.Программы.Size = New System.Drawing.Size(684, 486)
        Me.Программы.TabIndex = 3
        Me.Программы.Text = "Программы"
        Me.Программы.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.PageDataGrid_Programs, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.FlowLayoutPanel3, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(678, 480)
        Me.TableLayoutPanel3.TabIndex = 3
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.BackColor = System.Drawing.SystemColors.Control
        Me.FlowLayoutPanel3.Controls.Add(Me.Label2)
        Me.FlowLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(4, 2)
        Me.FlowLayoutPanel3.Margin = New System.Windows.Forms.Padding(2)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(672, 26)
        Me.FlowLayoutPanel3.TabIndex = 60
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(2, 0)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(244, 18)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Программы для работы с базой"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PageDataGrid_Programs
        '
        Me.PageDataGrid_Programs.AutoSize = True
        Me.PageDataGrid_Programs.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PageDataGrid_Programs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageDataGrid_Programs.Location = New System.Drawing.Point(6, 34)
        Me.PageDataGrid_Programs.Margin = New System.Windows.Forms.Padding(4)
        Me.PageDataGrid_Programs.MinimumSize = New System.Drawing.Size(0, 81)
        Me.PageDataGrid_Programs.Name = "PageDataGrid_Programs"
        Me.PageDataGrid_Programs.Size = New System.Drawing.Size(668, 442)
        Me.PageDataGrid_Programs.TabIndex = 1
        '
        'Соединение
        '
        Me.Соединение.Controls.Add(Me.TableLayoutPanel2)
        Me.Соединение.Location = New System.Drawing.Point(4, 22)
        Me.Соединение.Name = "Соединение"
        Me.Соединение.Padding = New System.Windows.Forms.Padding(3)
        Me.Соединение.Size = New System.Drawing.Size(684, 486)
        Me.Соединение.TabIndex = 2
        Me.Соединение.Text = "Соединения"
        Me.Соединение.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.PageDataGrid_Connections, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.FlowLayoutPanel2, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(678, 480)
        Me.TableLayoutPanel2.TabIndex = 3
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.Label1)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(4, 2)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(2)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(672, 26)
        Me.FlowLayoutPanel2.TabIndex = 60
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(2, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(154, 18)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Строки соединения"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PageDataGrid_Connections
        '
        Me.PageDataGrid_Connections.AutoSize = True
        Me.PageDataGrid_Connections.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PageDataGrid_Connections.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageDataGrid_Connections.Location = New System.Drawing.Point(6, 34)
        Me.PageDataGrid_Connections.Margin = New System.Windows.Forms.Padding(4)
        Me.PageDataGrid_Connections.MinimumSize = New System.Drawing.Size(0, 81)
        Me.PageDataGrid_Connections.Name = "PageDataGrid_Connections"
        Me.PageDataGrid_Connections.Size = New System.Drawing.Size(668, 442)
        Me.PageDataGrid_Connections.TabIndex = 1
        '
        'Меню
        '
        Me.Меню.AutoScroll = True
        Me.Меню.Controls.Add(Me.TableLayoutPanel1)
        Me.Меню.ForeColor = System.Drawing.Color.Black
        Me.Меню.Location = New System.Drawing.Point(4, 22)
        Me.Меню.Margin = New System.Windows.Forms.Padding(4)
        Me.Меню.Name = "Меню"
        Me.Меню.Size = New System.Drawing.Size(684, 486)
        Me.Меню.TabIndex = 0
        Me.Меню.Text = "Меню"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PageDataGrid_Menu, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(684, 486)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.LabelCaption)
        Me.FlowLayoutPanel1.Controls.Add(Me.cbГлавноеМеню)
        Me.FlowLayoutPanel1.Controls.Add(Me.cbОтображаемое)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(4, 2)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(2)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(678, 26)
        Me.FlowLayoutPanel1.TabIndex = 60
        '
        'cbОтображаемое
        '
        Me.cbОтображаемое.AutoSize = True
        Me.cbОтображаемое.Checked = True
        Me.cbОтображаемое.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbОтображаемое.Location = New System.Drawing.Point(266, 3)
        Me.cbОтображаемое.Name = "cbОтображаемое"
        Me.cbОтображаемое.Size = New System.Drawing.Size(134, 17)
        Me.cbОтображаемое.TabIndex = 4
        Me.cbОтображаемое.Text = "Отображаемое меню"
        Me.cbОтображаемое.UseVisualStyleBackColor = True
        '
        'cbГлавноеМеню
        '
        Me.cbГлавноеМеню.AutoSize = True
        Me.cbГлавноеМеню.Checked = True
        Me.cbГлавноеМеню.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbГлавноеМеню.Location = New System.Drawing.Point(161, 3)
        Me.cbГлавноеМеню.Name = "cbГлавноеМеню"
        Me.cbГлавноеМеню.Size = New System.Drawing.Size(99, 17)
        Me.cbГлавноеМеню.TabIndex = 3
        Me.cbГлавноеМеню.Text = "Главное меню"
        Me.cbГлавноеМеню.UseVisualStyleBackColor = True
        '
        'LabelCaption
        '
        Me.LabelCaption.AutoSize = True
        Me.LabelCaption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelCaption.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LabelCaption.Location = New System.Drawing.Point(2, 0)
        Me.LabelCaption.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabelCaption.Name = "LabelCaption"
        Me.LabelCaption.Size = New System.Drawing.Size(154, 23)
        Me.LabelCaption.TabIndex = 2
        Me.LabelCaption.Text = "Меню базы данных"
        Me.LabelCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PageDataGrid_Menu
        '
        Me.PageDataGrid_Menu.AutoSize = True
        Me.PageDataGrid_Menu.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PageDataGrid_Menu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageDataGrid_Menu.Location = New System.Drawing.Point(6, 34)
        Me.PageDataGrid_Menu.Margin = New System.Windows.Forms.Padding(4)
        Me.PageDataGrid_Menu.MinimumSize = New System.Drawing.Size(0, 81)
        Me.PageDataGrid_Menu.Name = "PageDataGrid_Menu"
        Me.PageDataGrid_Menu.Size = New System.Drawing.Size(674, 448)
        Me.PageDataGrid_Menu.TabIndex = 1
        '
        'groupTabs
        '
        Me.groupTabs.Controls.Add(Me.Меню)
        Me.groupTabs.Controls.Add(Me.Соединение)
        Me.groupTabs.Controls.Add(Me.Программы)
        Me.groupTabs.Controls.Add(Me.Слова)
        Me.groupTabs.Controls.Add(Me.Отчеты)
        Me.groupTabs.Controls.Add(Me.Архив)
        Me.groupTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.groupTabs.ForeColor = System.Drawing.Color.Black
        Me.groupTabs.Location = New System.Drawing.Point(0, 0)
        Me.groupTabs.Margin = New System.Windows.Forms.Padding(4)
        Me.groupTabs.Name = "groupTabs"
        Me.groupTabs.SelectedIndex = 0
        Me.groupTabs.Size = New System.Drawing.Size(692, 512)
        Me.groupTabs.TabIndex = 0
        '
        'FormSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(698, 516)
        Me.Controls.Add(Me.Sections)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "FormSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Настройка программы"
        Me.Sections.ResumeLayout(False)
        Me.Sections.PerformLayout()
        Me.Section0.ResumeLayout(False)
        Me.Отчеты.ResumeLayout(False)
        Me.Отчеты.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.FlowLayoutPanel5.ResumeLayout(False)
        Me.FlowLayoutPanel5.PerformLayout()
        Me.Слова.ResumeLayout(False)
        Me.Слова.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.FlowLayoutPanel4.ResumeLayout(False)
        Me.FlowLayoutPanel4.PerformLayout()
        Me.Программы.ResumeLayout(False)
        Me.Программы.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel3.PerformLayout()
        Me.Соединение.ResumeLayout(False)
        Me.Соединение.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.Меню.ResumeLayout(False)
        Me.Меню.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.groupTabs.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Sections As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Section0 As System.Windows.Forms.Panel
    Friend WithEvents PageDataGrid_Talks As galdelix.Controls.PageDataGrid
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents groupTabs As System.Windows.Forms.TabControl
    Friend WithEvents Меню As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PageDataGrid_Menu As galdelix.Controls.PageDataGrid
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents LabelCaption As System.Windows.Forms.Label
    Friend WithEvents cbГлавноеМеню As System.Windows.Forms.CheckBox
    Friend WithEvents cbОтображаемое As System.Windows.Forms.CheckBox
    Friend WithEvents Соединение As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PageDataGrid_Connections As galdelix.Controls.PageDataGrid
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Программы As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PageDataGrid_Programs As galdelix.Controls.PageDataGrid
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Слова As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PageDataGrid_Words As galdelix.Controls.PageDataGrid
    Friend WithEvents FlowLayoutPanel4 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Отчеты As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PageDataGrid_ReportsList As galdelix.Controls.PageDataGrid
    Friend WithEvents FlowLayoutPanel5 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Архив As System.Windows.Forms.TabPage
End Class
