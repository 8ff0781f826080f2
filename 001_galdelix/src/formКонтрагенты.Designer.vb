<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formКонтрагенты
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
        Me.PageNavigator1 = New galdelix.Controls.PageNavigator()
        Me.groupTabs = New System.Windows.Forms.TabControl()
        Me.Главная = New System.Windows.Forms.TabPage()
        Me.MyPanelTable1 = New galdelix.Controls.MyPanelTable()
        Me.idКонтрагент = New galdelix.Controls.MyTextbox()
        Me.Название = New galdelix.Controls.MyTextbox()
        Me.idБанк = New galdelix.Controls.MyComboBox()
        Me.Email = New galdelix.Controls.MyTextbox()
        Me.Сумма = New galdelix.Controls.MyTextbox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ДатаДоговора = New galdelix.Controls.MyDateTimePicker()
        Me.Счета = New System.Windows.Forms.TabPage()
        Me.PageDataGrid1 = New galdelix.Controls.PageDataGrid()
        Me.Sections.SuspendLayout()
        Me.groupTabs.SuspendLayout()
        Me.Главная.SuspendLayout()
        Me.MyPanelTable1.SuspendLayout()
        Me.Счета.SuspendLayout()
        Me.SuspendLayout()
        '
        'Sections (навигатор записи - раньше сетки вкладки "Счета" в порядке элементов: его находит INIT.FindControl)
        '
        Me.Sections.ColumnCount = 1
        Me.Sections.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Sections.Controls.Add(Me.PageNavigator1, 0, 1)
        Me.Sections.Controls.Add(Me.groupTabs, 0, 0)
        Me.Sections.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Sections.Name = "Sections"
        Me.Sections.RowCount = 2
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Sections.TabIndex = 0
        '
        'PageNavigator1
        '
        Me.PageNavigator1.AutoSize = True
        Me.PageNavigator1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PageNavigator1.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PageNavigator1.DataGridView1 = Nothing
        Me.PageNavigator1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageNavigator1.Name = "PageNavigator1"
        Me.PageNavigator1.PageDataGrid1 = Nothing
        Me.PageNavigator1.Pager_Exists = True
        Me.PageNavigator1.TabIndex = 1
        '
        'groupTabs
        '
        Me.groupTabs.Controls.Add(Me.Главная)
        Me.groupTabs.Controls.Add(Me.Счета)
        Me.groupTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.groupTabs.Name = "groupTabs"
        Me.groupTabs.SelectedIndex = 0
        Me.groupTabs.TabIndex = 0
        '
        'Главная
        '
        Me.Главная.Controls.Add(Me.MyPanelTable1)
        Me.Главная.Name = "Главная"
        Me.Главная.TabIndex = 0
        Me.Главная.Text = "Контрагент"
        '
        'MyPanelTable1
        '
        Me.MyPanelTable1.AutoSize = True
        Me.MyPanelTable1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MyPanelTable1.ColumnCount = 2
        Me.MyPanelTable1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MyPanelTable1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MyPanelTable1.Controls.Add(Me.idКонтрагент, 1, 0)
        Me.MyPanelTable1.Controls.Add(Me.Название, 1, 1)
        Me.MyPanelTable1.Controls.Add(Me.idБанк, 1, 2)
        Me.MyPanelTable1.Controls.Add(Me.Email, 1, 3)
        Me.MyPanelTable1.Controls.Add(Me.Сумма, 1, 4)
        Me.MyPanelTable1.Controls.Add(Me.Label1, 0, 5)
        Me.MyPanelTable1.Controls.Add(Me.ДатаДоговора, 1, 5)
        Me.MyPanelTable1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanelTable1.My_AutoFormat = False
        Me.MyPanelTable1.My_Command = galdelix.Controls.MyPanelTable.ObjectCommand.Выполнить_форматирование
        Me.MyPanelTable1.My_GroupID = Nothing
        Me.MyPanelTable1.Name = "MyPanelTable1"
        Me.MyPanelTable1.RowCount = 7
        Me.MyPanelTable1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MyPanelTable1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MyPanelTable1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MyPanelTable1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MyPanelTable1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MyPanelTable1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MyPanelTable1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MyPanelTable1.TabIndex = 0
        '
        'idКонтрагент
        '
        Me.idКонтрагент.Dock = System.Windows.Forms.DockStyle.Fill
        Me.idКонтрагент.My_Caption = "Код:"
        Me.idКонтрагент.My_ConnectionID = -1
        Me.idКонтрагент.My_Fields = Nothing
        Me.idКонтрагент.My_Format = Nothing
        Me.idКонтрагент.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.idКонтрагент.My_IsMultiselect = False
        Me.idКонтрагент.My_Name = "idКонтрагент"
        Me.idКонтрагент.My_RegularExpression = ""
        Me.idКонтрагент.My_SQL = ""
        Me.idКонтрагент.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.idКонтрагент.My_WaterMarkText = ""
        Me.idКонтрагент.Name = "idКонтрагент"
        Me.idКонтрагент.ReadOnly = True
        Me.idКонтрагент.TabStop = False
        Me.idКонтрагент.Size = New System.Drawing.Size(400, 25)
        Me.idКонтрагент.TabIndex = 0
        '
        'Название
        '
        Me.Название.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Название.My_Caption = "Название:"
        Me.Название.My_ConnectionID = -1
        Me.Название.My_Fields = New String() {"Название"}
        Me.Название.My_Format = Nothing
        Me.Название.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.Название.My_IsMultiselect = False
        Me.Название.My_Name = "Название"
        Me.Название.My_RegularExpression = ""
        Me.Название.My_SQL = "SELECT 0 AS Выбрать, 0 AS Кол_во, [Фирма] AS [Название], [Город] FROM [Фирмы]"
        Me.Название.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.Название.My_WaterMarkText = ""
        Me.Название.Name = "Название"
        Me.Название.Size = New System.Drawing.Size(400, 25)
        Me.Название.TabIndex = 1
        '
        'idБанк
        '
        Me.idБанк.Dock = System.Windows.Forms.DockStyle.Fill
        Me.idБанк.FormattingEnabled = True
        Me.idБанк.My_Caption = "Банк:"
        Me.idБанк.My_ConnectionID = -1
        Me.idБанк.My_DataSource = "Combobox_ALL_*"
        Me.idБанк.My_Fields = Nothing
        Me.idБанк.My_Filter = ""
        Me.idБанк.My_Name = "idБанк"
        Me.idБанк.My_SQL = ""
        Me.idБанк.My_TypeCombobox = galdelix.Controls.MyComboBox.EnumTypeCombobox.Редактор_справочник
        Me.idБанк.Name = "idБанк"
        Me.idБанк.Size = New System.Drawing.Size(400, 25)
        Me.idБанк.TabIndex = 2
        '
        'Email
        '
        Me.Email.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Email.My_Caption = "Email:"
        Me.Email.My_ConnectionID = -1
        Me.Email.My_Fields = Nothing
        Me.Email.My_Format = Nothing
        Me.Email.My_FormatType = galdelix.Controls.MyTextbox.FormatType.Email
        Me.Email.My_IsMultiselect = False
        Me.Email.My_Name = "Email"
        Me.Email.My_RegularExpression = ""
        Me.Email.My_SQL = ""
        Me.Email.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.Email.My_WaterMarkText = ""
        Me.Email.Name = "Email"
        Me.Email.Size = New System.Drawing.Size(400, 25)
        Me.Email.TabIndex = 3
        '
        'Сумма
        '
        Me.Сумма.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Сумма.My_Caption = "Сумма:"
        Me.Сумма.My_ConnectionID = -1
        Me.Сумма.My_Fields = Nothing
        Me.Сумма.My_Format = Nothing
        Me.Сумма.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.Сумма.My_IsMultiselect = False
        Me.Сумма.My_Name = "Сумма"
        Me.Сумма.My_RegularExpression = ""
        Me.Сумма.My_SQL = ""
        Me.Сумма.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.Сумма.My_WaterMarkText = ""
        Me.Сумма.Name = "Сумма"
        Me.Сумма.Size = New System.Drawing.Size(400, 25)
        Me.Сумма.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label1.AutoSize = True
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Дата договора:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ДатаДоговора
        '
        Me.ДатаДоговора.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ДатаДоговора.Name = "ДатаДоговора"
        Me.ДатаДоговора.NullValue = " "
        Me.ДатаДоговора.Size = New System.Drawing.Size(232, 25)
        Me.ДатаДоговора.TabIndex = 5
        '
        'Счета (тег вкладки по имени - меню Каталог_Счета)
        '
        Me.Счета.Controls.Add(Me.PageDataGrid1)
        Me.Счета.Name = "Счета"
        Me.Счета.TabIndex = 1
        Me.Счета.Text = "Счета"
        '
        'PageDataGrid1
        '
        Me.PageDataGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageDataGrid1.Name = "PageDataGrid1"
        Me.PageDataGrid1.TabIndex = 0
        '
        'formКонтрагенты
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 420)
        Me.Controls.Add(Me.Sections)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Name = "formКонтрагенты"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Контрагент"
        Me.MyPanelTable1.ResumeLayout(False)
        Me.MyPanelTable1.PerformLayout()
        Me.Главная.ResumeLayout(False)
        Me.Главная.PerformLayout()
        Me.Счета.ResumeLayout(False)
        Me.groupTabs.ResumeLayout(False)
        Me.Sections.ResumeLayout(False)
        Me.Sections.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Sections As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PageNavigator1 As galdelix.Controls.PageNavigator
    Friend WithEvents groupTabs As System.Windows.Forms.TabControl
    Friend WithEvents Главная As System.Windows.Forms.TabPage
    Friend WithEvents MyPanelTable1 As galdelix.Controls.MyPanelTable
    Friend WithEvents idКонтрагент As galdelix.Controls.MyTextbox
    Friend WithEvents Название As galdelix.Controls.MyTextbox
    Friend WithEvents idБанк As galdelix.Controls.MyComboBox
    Friend WithEvents Email As galdelix.Controls.MyTextbox
    Friend WithEvents Сумма As galdelix.Controls.MyTextbox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ДатаДоговора As galdelix.Controls.MyDateTimePicker
    Friend WithEvents Счета As System.Windows.Forms.TabPage
    Friend WithEvents PageDataGrid1 As galdelix.Controls.PageDataGrid
End Class
