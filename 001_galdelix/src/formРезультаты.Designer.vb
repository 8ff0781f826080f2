<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formРезультаты
    Inherits galdelix.Controls.FormDefault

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
    'Не изменяйте ее с помощью редактора исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Sections = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel5 = New System.Windows.Forms.FlowLayoutPanel()
        Me.idРезультатКонтакта = New galdelix.Controls.MyTextbox()
        Me.Caption = New galdelix.Controls.MyTextbox()
        Me.PageNavigator1 = New galdelix.Controls.PageNavigator()
        Me.groupTabs = New System.Windows.Forms.TabControl()
        Me.Характеристики = New System.Windows.Forms.TabPage()
        Me.MyPanelTable2 = New galdelix.Controls.MyPanelTable()
        Me.Категория = New galdelix.Controls.MyComboBox()
        Me.idРезультатСтатус = New galdelix.Controls.MyComboBox()
        Me.ОписаниеСледКонтакта = New galdelix.Controls.MyTextbox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.idМенеджер = New galdelix.Controls.MyComboBox()
        Me.idСпособКонтакта = New galdelix.Controls.MyComboBox()
        Me.idСпособСледКонтакта = New galdelix.Controls.MyComboBox()
        Me.idВидКонтакта = New galdelix.Controls.MyComboBox()
        Me.idКонтЛицо = New galdelix.Controls.MyComboBox()
        Me.РезультатКонтакта = New galdelix.Controls.MyTextbox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.ДатаКонтакта = New galdelix.Controls.MyDateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ДатаСледКонтакта = New galdelix.Controls.MyDateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.idФирма = New galdelix.Controls.MyComboBox()
        Me.idФирма1 = New galdelix.Controls.MyComboBox()
        Me.Section0 = New System.Windows.Forms.Panel()
        Me.Sections.SuspendLayout()
        Me.FlowLayoutPanel5.SuspendLayout()
        Me.groupTabs.SuspendLayout()
        Me.Характеристики.SuspendLayout()
        Me.MyPanelTable2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Sections
        '
        Me.Sections.ColumnCount = 1
        Me.Sections.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Sections.Controls.Add(Me.FlowLayoutPanel5, 0, 0)
        Me.Sections.Controls.Add(Me.PageNavigator1, 0, 3)
        Me.Sections.Controls.Add(Me.groupTabs, 0, 2)
        Me.Sections.Controls.Add(Me.Section0, 0, 1)
        Me.Sections.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Sections.Location = New System.Drawing.Point(0, 0)
        Me.Sections.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Sections.Name = "Sections"
        Me.Sections.RowCount = 4
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Sections.Size = New System.Drawing.Size(903, 615)
        Me.Sections.TabIndex = 1
        '
        'FlowLayoutPanel5
        '
        Me.FlowLayoutPanel5.AutoSize = True
        Me.FlowLayoutPanel5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FlowLayoutPanel5.Controls.Add(Me.idРезультатКонтакта)
        Me.FlowLayoutPanel5.Controls.Add(Me.Caption)
        Me.FlowLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel5.Name = "FlowLayoutPanel5"
        Me.FlowLayoutPanel5.Size = New System.Drawing.Size(897, 43)
        Me.FlowLayoutPanel5.TabIndex = 15
        '
        'idРезультатКонтакта
        '
        Me.idРезультатКонтакта.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.idРезультатКонтакта.Font = New System.Drawing.Font("Arial", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.idРезультатКонтакта.ForeColor = System.Drawing.Color.Black
        Me.idРезультатКонтакта.Location = New System.Drawing.Point(2, 2)
        Me.idРезультатКонтакта.Margin = New System.Windows.Forms.Padding(2)
        Me.idРезультатКонтакта.My_Caption = ""
        Me.idРезультатКонтакта.My_ConnectionID = -1
        Me.idРезультатКонтакта.My_Fields = Nothing
        Me.idРезультатКонтакта.My_Format = Nothing
        Me.idРезультатКонтакта.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.idРезультатКонтакта.My_IsMultiselect = False
        Me.idРезультатКонтакта.My_Name = "idРезультатКонтакта"
        Me.idРезультатКонтакта.My_RegularExpression = ""
        Me.idРезультатКонтакта.My_SQL = ""
        Me.idРезультатКонтакта.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.idРезультатКонтакта.My_WaterMarkText = ""
        Me.idРезультатКонтакта.Name = "idРезультатКонтакта"
        Me.idРезультатКонтакта.ReadOnly = True
        Me.idРезультатКонтакта.Size = New System.Drawing.Size(120, 39)
        Me.idРезультатКонтакта.TabIndex = 4
        Me.idРезультатКонтакта.TabStop = False
        Me.idРезультатКонтакта.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Caption
        '
        Me.Caption.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Caption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Caption.Font = New System.Drawing.Font("Arial Narrow", 16.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Caption.ForeColor = System.Drawing.Color.Black
        Me.Caption.Location = New System.Drawing.Point(126, 2)
        Me.Caption.Margin = New System.Windows.Forms.Padding(2)
        Me.Caption.My_Caption = ""
        Me.Caption.My_ConnectionID = -1
        Me.Caption.My_Fields = Nothing
        Me.Caption.My_Format = Nothing
        Me.Caption.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.Caption.My_IsMultiselect = False
        Me.Caption.My_Name = "ФИО"
        Me.Caption.My_RegularExpression = ""
        Me.Caption.My_SQL = ""
        Me.Caption.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.Caption.My_WaterMarkText = ""
        Me.Caption.Name = "Caption"
        Me.Caption.Size = New System.Drawing.Size(684, 38)
        Me.Caption.TabIndex = 5
        '
        'PageNavigator1
        '
        Me.PageNavigator1.AutoSize = True
        Me.PageNavigator1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PageNavigator1.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PageNavigator1.DataGridView1 = Nothing
        Me.PageNavigator1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageNavigator1.Location = New System.Drawing.Point(4, 582)
        Me.PageNavigator1.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.PageNavigator1.Name = "PageNavigator1"
        Me.PageNavigator1.PageDataGrid1 = Nothing
        Me.PageNavigator1.Pager_Exists = True
        Me.PageNavigator1.Size = New System.Drawing.Size(895, 27)
        Me.PageNavigator1.TabIndex = 5
        '
        'groupTabs
        '
        Me.groupTabs.Controls.Add(Me.Характеристики)
        Me.groupTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.groupTabs.ForeColor = System.Drawing.Color.Black
        Me.groupTabs.Location = New System.Drawing.Point(4, 59)
        Me.groupTabs.Margin = New System.Windows.Forms.Padding(4)
        Me.groupTabs.Name = "groupTabs"
        Me.groupTabs.SelectedIndex = 0
        Me.groupTabs.Size = New System.Drawing.Size(895, 513)
        Me.groupTabs.TabIndex = 11
        '
        'Характеристики
        '
        Me.Характеристики.AutoScroll = True
        Me.Характеристики.Controls.Add(Me.MyPanelTable2)
        Me.Характеристики.ForeColor = System.Drawing.Color.Black
        Me.Характеристики.Location = New System.Drawing.Point(4, 26)
        Me.Характеристики.Margin = New System.Windows.Forms.Padding(4)
        Me.Характеристики.Name = "Характеристики"
        Me.Характеристики.Size = New System.Drawing.Size(887, 483)
        Me.Характеристики.TabIndex = 1
        Me.Характеристики.Text = "Результат"
        Me.Характеристики.Visible = False
        '
        'MyPanelTable2
        '
        Me.MyPanelTable2.AutoSize = True
        Me.MyPanelTable2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MyPanelTable2.ColumnCount = 2
        Me.MyPanelTable2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MyPanelTable2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MyPanelTable2.Controls.Add(Me.Категория, 1, 9)
        Me.MyPanelTable2.Controls.Add(Me.idРезультатСтатус, 1, 10)
        Me.MyPanelTable2.Controls.Add(Me.ОписаниеСледКонтакта, 1, 3)
        Me.MyPanelTable2.Controls.Add(Me.Label3, 0, 3)
        Me.MyPanelTable2.Controls.Add(Me.idМенеджер, 1, 4)
        Me.MyPanelTable2.Controls.Add(Me.idСпособКонтакта, 1, 5)
        Me.MyPanelTable2.Controls.Add(Me.idСпособСледКонтакта, 1, 6)
        Me.MyPanelTable2.Controls.Add(Me.idВидКонтакта, 1, 7)
        Me.MyPanelTable2.Controls.Add(Me.idКонтЛицо, 1, 8)
        Me.MyPanelTable2.Controls.Add(Me.РезультатКонтакта, 1, 1)
        Me.MyPanelTable2.Controls.Add(Me.FlowLayoutPanel1, 1, 2)
        Me.MyPanelTable2.Controls.Add(Me.Label1, 0, 2)
        Me.MyPanelTable2.Controls.Add(Me.Label4, 1, 13)
        Me.MyPanelTable2.Controls.Add(Me.idФирма, 1, 0)
        Me.MyPanelTable2.Controls.Add(Me.idФирма1, 1, 11)
        Me.MyPanelTable2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanelTable2.Location = New System.Drawing.Point(0, 0)
        Me.MyPanelTable2.My_AutoFormat = False
        Me.MyPanelTable2.My_Command = galdelix.Controls.MyPanelTable.ObjectCommand.Выполнить_форматирование
        Me.MyPanelTable2.My_GroupID = Nothing
        Me.MyPanelTable2.Name = "MyPanelTable2"
        Me.MyPanelTable2.RowCount = 14
        Me.MyPanelTable2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MyPanelTable2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MyPanelTable2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MyPanelTable2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MyPanelTable2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MyPanelTable2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MyPanelTable2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MyPanelTable2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MyPanelTable2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MyPanelTable2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MyPanelTable2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MyPanelTable2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MyPanelTable2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MyPanelTable2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MyPanelTable2.Size = New System.Drawing.Size(887, 483)
        Me.MyPanelTable2.TabIndex = 13
        '
        'Категория
        '
        Me.Категория.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Категория.FormattingEnabled = True
        Me.Категория.Location = New System.Drawing.Point(213, 363)
        Me.Категория.My_Caption = "Категория:"
        Me.Категория.My_ConnectionID = -1
        Me.Категория.My_DataSource = "Combobox_ALL_*"
        Me.Категория.My_Fields = Nothing
        Me.Категория.My_Filter = ""
        Me.Категория.My_Name = "Категория"
        Me.Категория.My_SQL = ""
        Me.Категория.My_TypeCombobox = galdelix.Controls.MyComboBox.EnumTypeCombobox.Без_меню
        Me.Категория.Name = "Категория"
        Me.Категория.Size = New System.Drawing.Size(671, 25)
        Me.Категория.TabIndex = 13
        '
        'idРезультатСтатус
        '
        Me.idРезультатСтатус.BackColor = System.Drawing.Color.White
        Me.idРезультатСтатус.Dock = System.Windows.Forms.DockStyle.Fill
        Me.idРезультатСтатус.ForeColor = System.Drawing.Color.Black
        Me.idРезультатСтатус.Location = New System.Drawing.Point(213, 394)
        Me.idРезультатСтатус.My_Caption = "Статус:"
        Me.idРезультатСтатус.My_ConnectionID = -1
        Me.idРезультатСтатус.My_DataSource = "Combobox_ALL_*"
        Me.idРезультатСтатус.My_Fields = Nothing
        Me.idРезультатСтатус.My_Filter = ""
        Me.idРезультатСтатус.My_Name = "idРезультатСтатус"
        Me.idРезультатСтатус.My_SQL = ""
        Me.idРезультатСтатус.My_TypeCombobox = galdelix.Controls.MyComboBox.EnumTypeCombobox.Расширяемый
        Me.idРезультатСтатус.Name = "idРезультатСтатус"
        Me.idРезультатСтатус.Size = New System.Drawing.Size(671, 25)
        Me.idРезультатСтатус.TabIndex = 14
        Me.idРезультатСтатус.Visible = False
        '
        'ОписаниеСледКонтакта
        '
        Me.ОписаниеСледКонтакта.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ОписаниеСледКонтакта.ForeColor = System.Drawing.Color.Black
        Me.ОписаниеСледКонтакта.Location = New System.Drawing.Point(213, 138)
        Me.ОписаниеСледКонтакта.Multiline = True
        Me.ОписаниеСледКонтакта.My_Caption = ""
        Me.ОписаниеСледКонтакта.My_CaptionLabel = Nothing
        Me.ОписаниеСледКонтакта.My_ConnectionID = -1
        Me.ОписаниеСледКонтакта.My_Fields = Nothing
        Me.ОписаниеСледКонтакта.My_Format = Nothing
        Me.ОписаниеСледКонтакта.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.ОписаниеСледКонтакта.My_IsMultiselect = False
        Me.ОписаниеСледКонтакта.My_Name = "ОписаниеСледКонтакта"
        Me.ОписаниеСледКонтакта.My_RegularExpression = ""
        Me.ОписаниеСледКонтакта.My_SQL = ""
        Me.ОписаниеСледКонтакта.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.ОписаниеСледКонтакта.My_WaterMarkText = ""
        Me.ОписаниеСледКонтакта.Name = "ОписаниеСледКонтакта"
        Me.ОписаниеСледКонтакта.Size = New System.Drawing.Size(671, 64)
        Me.ОписаниеСледКонтакта.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(3, 135)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(204, 70)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Описание следующего " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "контакта:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'idМенеджер
        '
        Me.idМенеджер.Dock = System.Windows.Forms.DockStyle.Fill
        Me.idМенеджер.FormattingEnabled = True
        Me.idМенеджер.Location = New System.Drawing.Point(213, 208)
        Me.idМенеджер.My_Caption = "Менеджер:"
        Me.idМенеджер.My_ConnectionID = -1
        Me.idМенеджер.My_DataSource = "Combobox_ALL_*"
        Me.idМенеджер.My_Fields = Nothing
        Me.idМенеджер.My_Filter = ""
        Me.idМенеджер.My_Name = "idМенеджер"
        Me.idМенеджер.My_SQL = ""
        Me.idМенеджер.My_TypeCombobox = galdelix.Controls.MyComboBox.EnumTypeCombobox.Без_меню
        Me.idМенеджер.Name = "idМенеджер"
        Me.idМенеджер.Size = New System.Drawing.Size(671, 25)
        Me.idМенеджер.TabIndex = 6
        '
        'idСпособКонтакта
        '
        Me.idСпособКонтакта.Dock = System.Windows.Forms.DockStyle.Fill
        Me.idСпособКонтакта.FormattingEnabled = True
        Me.idСпособКонтакта.Location = New System.Drawing.Point(213, 239)
        Me.idСпособКонтакта.My_Caption = "Способ контакта:"
        Me.idСпособКонтакта.My_ConnectionID = -1
        Me.idСпособКонтакта.My_DataSource = "Combobox_ALL_*"
        Me.idСпособКонтакта.My_Fields = Nothing
        Me.idСпособКонтакта.My_Filter = ""
        Me.idСпособКонтакта.My_Name = "idСпособКонтакта"
        Me.idСпособКонтакта.My_SQL = ""
        Me.idСпособКонтакта.My_TypeCombobox = galdelix.Controls.MyComboBox.EnumTypeCombobox.Расширяемый
        Me.idСпособКонтакта.Name = "idСпособКонтакта"
        Me.idСпособКонтакта.Size = New System.Drawing.Size(671, 25)
        Me.idСпособКонтакта.TabIndex = 8
        '
        'idСпособСледКонтакта
        '
        Me.idСпособСледКонтакта.Dock = System.Windows.Forms.DockStyle.Fill
        Me.idСпособСледКонтакта.FormattingEnabled = True
        Me.idСпособСледКонтакта.Location = New System.Drawing.Point(213, 270)
        Me.idСпособСледКонтакта.My_Caption = "Способ следущего контакта:"
        Me.idСпособСледКонтакта.My_ConnectionID = -1
        Me.idСпособСледКонтакта.My_DataSource = "Combobox_ALL_*"
        Me.idСпособСледКонтакта.My_Fields = Nothing
        Me.idСпособСледКонтакта.My_Filter = ""
        Me.idСпособСледКонтакта.My_Name = "idСпособСледКонтакта"
        Me.idСпособСледКонтакта.My_SQL = ""
        Me.idСпособСледКонтакта.My_TypeCombobox = galdelix.Controls.MyComboBox.EnumTypeCombobox.Расширяемый
        Me.idСпособСледКонтакта.Name = "idСпособСледКонтакта"
        Me.idСпособСледКонтакта.Size = New System.Drawing.Size(671, 25)
        Me.idСпособСледКонтакта.TabIndex = 9
        '
        'idВидКонтакта
        '
        Me.idВидКонтакта.Dock = System.Windows.Forms.DockStyle.Fill
        Me.idВидКонтакта.FormattingEnabled = True
        Me.idВидКонтакта.Location = New System.Drawing.Point(213, 301)
        Me.idВидКонтакта.My_Caption = "Вид контакта:"
        Me.idВидКонтакта.My_ConnectionID = -1
        Me.idВидКонтакта.My_DataSource = "Combobox_ALL_*"
        Me.idВидКонтакта.My_Fields = Nothing
        Me.idВидКонтакта.My_Filter = ""
        Me.idВидКонтакта.My_Name = "idВидКонтакта"
        Me.idВидКонтакта.My_SQL = ""
        Me.idВидКонтакта.My_TypeCombobox = galdelix.Controls.MyComboBox.EnumTypeCombobox.Расширяемый
        Me.idВидКонтакта.Name = "idВидКонтакта"
        Me.idВидКонтакта.Size = New System.Drawing.Size(671, 25)
        Me.idВидКонтакта.TabIndex = 10
        '
        'idКонтЛицо
        '
        Me.idКонтЛицо.Dock = System.Windows.Forms.DockStyle.Fill
        Me.idКонтЛицо.FormattingEnabled = True
        Me.idКонтЛицо.Location = New System.Drawing.Point(213, 332)
        Me.idКонтЛицо.My_Caption = "Контактное лицо:"
        Me.idКонтЛицо.My_ConnectionID = -1
        Me.idКонтЛицо.My_DataSource = "Combobox_ALL_*"
        Me.idКонтЛицо.My_Fields = Nothing
        Me.idКонтЛицо.My_Filter = "idФирма"
        Me.idКонтЛицо.My_Name = "idКонтЛицо"
        Me.idКонтЛицо.My_SQL = ""
        Me.idКонтЛицо.My_TypeCombobox = galdelix.Controls.MyComboBox.EnumTypeCombobox.Без_меню
        Me.idКонтЛицо.Name = "idКонтЛицо"
        Me.idКонтЛицо.Size = New System.Drawing.Size(671, 25)
        Me.idКонтЛицо.TabIndex = 11
        '
        'РезультатКонтакта
        '
        Me.РезультатКонтакта.Dock = System.Windows.Forms.DockStyle.Fill
        Me.РезультатКонтакта.ForeColor = System.Drawing.Color.Black
        Me.РезультатКонтакта.Location = New System.Drawing.Point(213, 34)
        Me.РезультатКонтакта.Multiline = True
        Me.РезультатКонтакта.My_Caption = "Результат контакта:"
        Me.РезультатКонтакта.My_ConnectionID = -1
        Me.РезультатКонтакта.My_Fields = Nothing
        Me.РезультатКонтакта.My_Format = Nothing
        Me.РезультатКонтакта.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.РезультатКонтакта.My_IsMultiselect = False
        Me.РезультатКонтакта.My_Name = "РезультатКонтакта"
        Me.РезультатКонтакта.My_RegularExpression = ""
        Me.РезультатКонтакта.My_SQL = ""
        Me.РезультатКонтакта.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.РезультатКонтакта.My_WaterMarkText = ""
        Me.РезультатКонтакта.Name = "РезультатКонтакта"
        Me.РезультатКонтакта.Size = New System.Drawing.Size(671, 53)
        Me.РезультатКонтакта.TabIndex = 2
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel1.Controls.Add(Me.ДатаКонтакта)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label2)
        Me.FlowLayoutPanel1.Controls.Add(Me.ДатаСледКонтакта)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(213, 93)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(671, 39)
        Me.FlowLayoutPanel1.TabIndex = 42
        '
        'ДатаКонтакта
        '
        Me.ДатаКонтакта.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ДатаКонтакта.Location = New System.Drawing.Point(3, 7)
        Me.ДатаКонтакта.Name = "ДатаКонтакта"
        Me.ДатаКонтакта.Size = New System.Drawing.Size(232, 25)
        Me.ДатаКонтакта.TabIndex = 3
        Me.ДатаКонтакта.Value = New Date(2015, 2, 13, 16, 10, 25, 523)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(241, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(131, 39)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Дата следующего контакта:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ДатаСледКонтакта
        '
        Me.ДатаСледКонтакта.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ДатаСледКонтакта.Location = New System.Drawing.Point(378, 7)
        Me.ДатаСледКонтакта.Name = "ДатаСледКонтакта"
        Me.ДатаСледКонтакта.Size = New System.Drawing.Size(193, 25)
        Me.ДатаСледКонтакта.TabIndex = 4
        Me.ДатаСледКонтакта.Value = New Date(2015, 2, 13, 16, 10, 25, 523)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(3, 90)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(204, 45)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Дата контакта:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(213, 453)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(671, 30)
        Me.Label4.TabIndex = 52
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'idФирма
        '
        Me.idФирма.Dock = System.Windows.Forms.DockStyle.Fill
        Me.idФирма.FormattingEnabled = True
        Me.idФирма.Location = New System.Drawing.Point(213, 3)
        Me.idФирма.My_Caption = "Компания клиента:"
        Me.idФирма.My_ConnectionID = -1
        Me.idФирма.My_DataSource = "Combobox_ALL_*"
        Me.idФирма.My_Fields = Nothing
        Me.idФирма.My_Filter = ""
        Me.idФирма.My_Name = "idФирма"
        Me.idФирма.My_SQL = ""
        Me.idФирма.My_TypeCombobox = galdelix.Controls.MyComboBox.EnumTypeCombobox.Редактор_карточка
        Me.idФирма.Name = "idФирма"
        Me.idФирма.Size = New System.Drawing.Size(671, 25)
        Me.idФирма.TabIndex = 1
        '
        'idФирма1
        '
        Me.idФирма1.BackColor = System.Drawing.Color.White
        Me.idФирма1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.idФирма1.ForeColor = System.Drawing.Color.Black
        Me.idФирма1.Location = New System.Drawing.Point(213, 425)
        Me.idФирма1.My_Caption = "Наша компания:"
        Me.idФирма1.My_ConnectionID = -1
        Me.idФирма1.My_DataSource = "Combobox_ALL_*"
        Me.idФирма1.My_Fields = Nothing
        Me.idФирма1.My_Filter = ""
        Me.idФирма1.My_Name = "idФирма"
        Me.idФирма1.My_SQL = ""
        Me.idФирма1.My_TypeCombobox = galdelix.Controls.MyComboBox.EnumTypeCombobox.Редактор_карточка
        Me.idФирма1.Name = "idФирма1"
        Me.idФирма1.Size = New System.Drawing.Size(671, 25)
        Me.idФирма1.TabIndex = 15
        Me.idФирма1.Visible = False
        '
        'Section0
        '
        Me.Section0.AutoScroll = True
        Me.Section0.AutoSize = True
        Me.Section0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Section0.Location = New System.Drawing.Point(4, 52)
        Me.Section0.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Section0.Name = "Section0"
        Me.Section0.Size = New System.Drawing.Size(895, 1)
        Me.Section0.TabIndex = 3
        '
        'formРезультаты
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(903, 615)
        Me.Controls.Add(Me.Sections)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MinimumSize = New System.Drawing.Size(891, 542)
        Me.My_Tabs = New String() {"Свойства", "Архив", "Отчеты"}
        Me.Name = "formРезультаты"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Результаты контакта"
        Me.Sections.ResumeLayout(False)
        Me.Sections.PerformLayout()
        Me.FlowLayoutPanel5.ResumeLayout(False)
        Me.FlowLayoutPanel5.PerformLayout()
        Me.groupTabs.ResumeLayout(False)
        Me.Характеристики.ResumeLayout(False)
        Me.Характеристики.PerformLayout()
        Me.MyPanelTable2.ResumeLayout(False)
        Me.MyPanelTable2.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Sections As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Section0 As System.Windows.Forms.Panel
    Friend WithEvents idФирма1 As galdelix.Controls.MyComboBox
    Friend WithEvents idРезультатСтатус As galdelix.Controls.MyComboBox
    Friend WithEvents PageNavigator1 As galdelix.Controls.PageNavigator
    Friend WithEvents groupTabs As System.Windows.Forms.TabControl
    Friend WithEvents Характеристики As System.Windows.Forms.TabPage
    Friend WithEvents idРезультатКонтакта As galdelix.Controls.MyTextbox
    Friend WithEvents FlowLayoutPanel5 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Caption As galdelix.Controls.MyTextbox
    Friend WithEvents Категория As galdelix.Controls.MyComboBox
    Friend WithEvents MyPanelTable2 As galdelix.Controls.MyPanelTable
    Friend WithEvents РезультатКонтакта As galdelix.Controls.MyTextbox
    Friend WithEvents ДатаКонтакта As galdelix.Controls.MyDateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ДатаСледКонтакта As galdelix.Controls.MyDateTimePicker
    Friend WithEvents ОписаниеСледКонтакта As galdelix.Controls.MyTextbox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents idМенеджер As galdelix.Controls.MyComboBox
    Friend WithEvents idСпособКонтакта As galdelix.Controls.MyComboBox
    Friend WithEvents idСпособСледКонтакта As galdelix.Controls.MyComboBox
    Friend WithEvents idВидКонтакта As galdelix.Controls.MyComboBox
    Friend WithEvents idКонтЛицо As galdelix.Controls.MyComboBox
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents idФирма As galdelix.Controls.MyComboBox
End Class
