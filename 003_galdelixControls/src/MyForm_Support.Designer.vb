<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyForm_Support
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
        Me.ProjectID = New galdelix.Controls.MyComboBox()
        Me.SupportID = New galdelix.Controls.MyTextbox()
        Me.Sections = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PageNavigator1 = New galdelix.Controls.PageNavigator()
        Me.Section0 = New System.Windows.Forms.Panel()
        Me.groupTabs = New System.Windows.Forms.TabControl()
        Me.Карточка = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.MyPanelTable1 = New galdelix.Controls.MyPanelTable()
        Me.DateModified = New galdelix.Controls.MyDateTimePicker()
        Me.DateCreated = New galdelix.Controls.MyDateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.DateClosed = New galdelix.Controls.MyDateTimePicker()
        Me.RatingID = New galdelix.Controls.MyComboBox()
        Me.StatusID = New galdelix.Controls.MyComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.UserID = New galdelix.Controls.MyComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Category = New galdelix.Controls.MyComboBox()
        Me.Panel_Message = New System.Windows.Forms.Panel()
        Me.Notes = New galdelix.Controls.MyTextbox()
        Me.Архив = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PageDataGrid_Talks = New galdelix.Controls.PageDataGrid()
        Me.Sections.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.Section0.SuspendLayout()
        Me.groupTabs.SuspendLayout()
        Me.Карточка.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.MyPanelTable1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ProjectID
        '
        Me.ProjectID.Font = New System.Drawing.Font("Arial", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ProjectID.FormattingEnabled = True
        Me.ProjectID.Location = New System.Drawing.Point(69, 3)
        Me.ProjectID.My_Caption = ""
        Me.ProjectID.My_ConnectionID = -1
        Me.ProjectID.My_DataSource = "Combobox_ALL_*"
        Me.ProjectID.My_Fields = Nothing
        Me.ProjectID.My_Filter = ""
        Me.ProjectID.My_Name = "ProjectID"
        Me.ProjectID.My_SQL = ""
        Me.ProjectID.My_TypeCombobox = galdelix.Controls.MyComboBox.EnumTypeCombobox.Без_меню
        Me.ProjectID.Name = "ProjectID"
        Me.ProjectID.Size = New System.Drawing.Size(420, 29)
        Me.ProjectID.TabIndex = 4
        '
        'SupportID
        '
        Me.SupportID.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.SupportID.BackColor = System.Drawing.Color.White
        Me.SupportID.ForeColor = System.Drawing.Color.Black
        Me.SupportID.Location = New System.Drawing.Point(619, 5)
        Me.SupportID.My_Caption = ""
        Me.SupportID.My_ConnectionID = -1
        Me.SupportID.My_Fields = Nothing
        Me.SupportID.My_Format = Nothing
        Me.SupportID.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.SupportID.My_IsMultiselect = False
        Me.SupportID.My_Name = "SupportID"
        Me.SupportID.My_RegularExpression = ""
        Me.SupportID.My_SQL = ""
        Me.SupportID.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.SupportID.My_WaterMarkText = ""
        Me.SupportID.Name = "SupportID"
        Me.SupportID.Size = New System.Drawing.Size(92, 25)
        Me.SupportID.TabIndex = 0
        '
        'Sections
        '
        Me.Sections.ColumnCount = 1
        Me.Sections.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Sections.Controls.Add(Me.FlowLayoutPanel1, 0, 0)
        Me.Sections.Controls.Add(Me.PageNavigator1, 0, 2)
        Me.Sections.Controls.Add(Me.Section0, 0, 1)
        Me.Sections.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Sections.Location = New System.Drawing.Point(0, 0)
        Me.Sections.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Sections.Name = "Sections"
        Me.Sections.RowCount = 4
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Sections.Size = New System.Drawing.Size(873, 615)
        Me.Sections.TabIndex = 2
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel1.Controls.Add(Me.Label4)
        Me.FlowLayoutPanel1.Controls.Add(Me.ProjectID)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label3)
        Me.FlowLayoutPanel1.Controls.Add(Me.SupportID)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(867, 35)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 9)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 17)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Проект:"
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(495, 9)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(118, 17)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Код обращения:"
        '
        'PageNavigator1
        '
        Me.PageNavigator1.AutoSize = True
        Me.PageNavigator1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PageNavigator1.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PageNavigator1.DataGridView1 = Nothing
        Me.PageNavigator1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageNavigator1.Location = New System.Drawing.Point(5, 583)
        Me.PageNavigator1.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.PageNavigator1.Name = "PageNavigator1"
        Me.PageNavigator1.PageDataGrid1 = Nothing
        Me.PageNavigator1.Pager_Exists = True
        Me.PageNavigator1.Size = New System.Drawing.Size(863, 27)
        Me.PageNavigator1.TabIndex = 4
        '
        'Section0
        '
        Me.Section0.AutoScroll = True
        Me.Section0.AutoSize = True
        Me.Section0.Controls.Add(Me.groupTabs)
        Me.Section0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Section0.Location = New System.Drawing.Point(4, 44)
        Me.Section0.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Section0.Name = "Section0"
        Me.Section0.Size = New System.Drawing.Size(865, 531)
        Me.Section0.TabIndex = 3
        '
        'groupTabs
        '
        Me.groupTabs.Controls.Add(Me.Карточка)
        Me.groupTabs.Controls.Add(Me.Архив)
        Me.groupTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.groupTabs.ForeColor = System.Drawing.Color.Black
        Me.groupTabs.Location = New System.Drawing.Point(0, 0)
        Me.groupTabs.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.groupTabs.Name = "groupTabs"
        Me.groupTabs.SelectedIndex = 0
        Me.groupTabs.Size = New System.Drawing.Size(865, 531)
        Me.groupTabs.TabIndex = 0
        '
        'Карточка
        '
        Me.Карточка.AutoScroll = True
        Me.Карточка.Controls.Add(Me.TableLayoutPanel1)
        Me.Карточка.ForeColor = System.Drawing.Color.Black
        Me.Карточка.Location = New System.Drawing.Point(4, 26)
        Me.Карточка.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.Карточка.Name = "Карточка"
        Me.Карточка.Size = New System.Drawing.Size(857, 501)
        Me.Карточка.TabIndex = 0
        Me.Карточка.Text = "Обращение"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.MyPanelTable1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel_Message, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Notes, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(857, 501)
        Me.TableLayoutPanel1.TabIndex = 18
        '
        'MyPanelTable1
        '
        Me.MyPanelTable1.AutoSize = True
        Me.MyPanelTable1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MyPanelTable1.ColumnCount = 4
        Me.MyPanelTable1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MyPanelTable1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MyPanelTable1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MyPanelTable1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 240.0!))
        Me.MyPanelTable1.Controls.Add(Me.DateModified, 3, 2)
        Me.MyPanelTable1.Controls.Add(Me.DateCreated, 3, 0)
        Me.MyPanelTable1.Controls.Add(Me.Label7, 2, 2)
        Me.MyPanelTable1.Controls.Add(Me.DateClosed, 3, 1)
        Me.MyPanelTable1.Controls.Add(Me.RatingID, 1, 0)
        Me.MyPanelTable1.Controls.Add(Me.StatusID, 1, 1)
        Me.MyPanelTable1.Controls.Add(Me.Label5, 2, 1)
        Me.MyPanelTable1.Controls.Add(Me.UserID, 1, 2)
        Me.MyPanelTable1.Controls.Add(Me.Label1, 2, 0)
        Me.MyPanelTable1.Controls.Add(Me.Category, 1, 3)
        Me.MyPanelTable1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyPanelTable1.Location = New System.Drawing.Point(3, 3)
        Me.MyPanelTable1.My_AutoFormat = False
        Me.MyPanelTable1.My_Command = galdelix.Controls.MyPanelTable.ObjectCommand.NoSet
        Me.MyPanelTable1.My_GroupID = Nothing
        Me.MyPanelTable1.Name = "MyPanelTable1"
        Me.MyPanelTable1.RowCount = 5
        Me.MyPanelTable1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MyPanelTable1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MyPanelTable1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MyPanelTable1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.MyPanelTable1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MyPanelTable1.Size = New System.Drawing.Size(851, 124)
        Me.MyPanelTable1.TabIndex = 0
        '
        'DateModified
        '
        Me.DateModified.CustomFormat = "dd MMMM yyyy HH:mm:ss"
        Me.DateModified.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DateModified.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateModified.Location = New System.Drawing.Point(614, 65)
        Me.DateModified.Name = "DateModified"
        Me.DateModified.Size = New System.Drawing.Size(234, 25)
        Me.DateModified.TabIndex = 3
        Me.DateModified.Value = New Date(2013, 12, 20, 16, 56, 13, 596)
        '
        'DateCreated
        '
        Me.DateCreated.CustomFormat = "dd MMMM yyyy HH:mm:ss"
        Me.DateCreated.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DateCreated.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateCreated.Location = New System.Drawing.Point(614, 3)
        Me.DateCreated.Name = "DateCreated"
        Me.DateCreated.Size = New System.Drawing.Size(234, 25)
        Me.DateCreated.TabIndex = 1
        Me.DateCreated.Value = New Date(2013, 12, 20, 16, 56, 13, 596)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Location = New System.Drawing.Point(474, 62)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(133, 31)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Дата изменения:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DateClosed
        '
        Me.DateClosed.CustomFormat = "dd MMMM yyyy HH:mm:ss"
        Me.DateClosed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DateClosed.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateClosed.Location = New System.Drawing.Point(614, 34)
        Me.DateClosed.Name = "DateClosed"
        Me.DateClosed.Size = New System.Drawing.Size(234, 25)
        Me.DateClosed.TabIndex = 3
        Me.DateClosed.Value = New Date(2013, 12, 20, 16, 56, 13, 596)
        '
        'RatingID
        '
        Me.RatingID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RatingID.FormattingEnabled = True
        Me.RatingID.Location = New System.Drawing.Point(95, 3)
        Me.RatingID.My_Caption = "Рейтинг:"
        Me.RatingID.My_ConnectionID = -1
        Me.RatingID.My_DataSource = "Combobox_ALL_*"
        Me.RatingID.My_Fields = Nothing
        Me.RatingID.My_Filter = ""
        Me.RatingID.My_Name = "RatingID"
        Me.RatingID.My_SQL = ""
        Me.RatingID.My_TypeCombobox = galdelix.Controls.MyComboBox.EnumTypeCombobox.Редактор_простой
        Me.RatingID.Name = "RatingID"
        Me.RatingID.Size = New System.Drawing.Size(372, 25)
        Me.RatingID.TabIndex = 2
        '
        'StatusID
        '
        Me.StatusID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StatusID.FormattingEnabled = True
        Me.StatusID.Location = New System.Drawing.Point(95, 34)
        Me.StatusID.My_Caption = "Статус:"
        Me.StatusID.My_ConnectionID = -1
        Me.StatusID.My_DataSource = "Combobox_ALL_*"
        Me.StatusID.My_Fields = Nothing
        Me.StatusID.My_Filter = ""
        Me.StatusID.My_Name = "StatusID"
        Me.StatusID.My_SQL = ""
        Me.StatusID.My_TypeCombobox = galdelix.Controls.MyComboBox.EnumTypeCombobox.Редактор_простой
        Me.StatusID.Name = "StatusID"
        Me.StatusID.Size = New System.Drawing.Size(372, 25)
        Me.StatusID.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(474, 31)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(133, 31)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Дата закрытия:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UserID
        '
        Me.UserID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserID.FormattingEnabled = True
        Me.UserID.Location = New System.Drawing.Point(95, 65)
        Me.UserID.My_Caption = "Разместил:"
        Me.UserID.My_ConnectionID = -1
        Me.UserID.My_DataSource = "Combobox_ALL_*"
        Me.UserID.My_Fields = Nothing
        Me.UserID.My_Filter = ""
        Me.UserID.My_Name = "UserID"
        Me.UserID.My_SQL = ""
        Me.UserID.My_TypeCombobox = galdelix.Controls.MyComboBox.EnumTypeCombobox.Редактор_простой
        Me.UserID.Name = "UserID"
        Me.UserID.Size = New System.Drawing.Size(372, 25)
        Me.UserID.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(474, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(133, 31)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Дата размещения:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Category
        '
        Me.MyPanelTable1.SetColumnSpan(Me.Category, 3)
        Me.Category.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Category.FormattingEnabled = True
        Me.Category.Location = New System.Drawing.Point(95, 96)
        Me.Category.My_Caption = "Категория:"
        Me.Category.My_ConnectionID = -1
        Me.Category.My_DataSource = "Combobox_ALL_*"
        Me.Category.My_Fields = Nothing
        Me.Category.My_Filter = ""
        Me.Category.My_Name = "Category"
        Me.Category.My_SQL = ""
        Me.Category.My_TypeCombobox = galdelix.Controls.MyComboBox.EnumTypeCombobox.Редактор_простой
        Me.Category.Name = "Category"
        Me.Category.Size = New System.Drawing.Size(753, 25)
        Me.Category.TabIndex = 18
        '
        'Panel_Message
        '
        Me.Panel_Message.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Message.Location = New System.Drawing.Point(3, 230)
        Me.Panel_Message.Name = "Panel_Message"
        Me.Panel_Message.Size = New System.Drawing.Size(851, 268)
        Me.Panel_Message.TabIndex = 13
        '
        'Notes
        '
        Me.Notes.BackColor = System.Drawing.Color.White
        Me.Notes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Notes.ForeColor = System.Drawing.Color.Black
        Me.Notes.Location = New System.Drawing.Point(3, 133)
        Me.Notes.Multiline = True
        Me.Notes.My_Caption = ""
        Me.Notes.My_ConnectionID = -1
        Me.Notes.My_Fields = Nothing
        Me.Notes.My_Format = Nothing
        Me.Notes.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.Notes.My_IsMultiselect = False
        Me.Notes.My_Name = "Notes"
        Me.Notes.My_RegularExpression = ""
        Me.Notes.My_SQL = ""
        Me.Notes.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.Notes.My_WaterMarkText = "Введите текст обращения"
        Me.Notes.Name = "Notes"
        Me.Notes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Notes.Size = New System.Drawing.Size(851, 91)
        Me.Notes.TabIndex = 5
        '
        'Архив
        '
        Me.Архив.Location = New System.Drawing.Point(4, 28)
        Me.Архив.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Архив.Name = "Архив"
        Me.Архив.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Архив.Size = New System.Drawing.Size(858, 506)
        Me.Архив.TabIndex = 1
        Me.Архив.Text = "Архив"
        Me.Архив.UseVisualStyleBackColor = True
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
        Me.PageDataGrid_Talks.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PageDataGrid_Talks.MinimumSize = New System.Drawing.Size(0, 81)
        Me.PageDataGrid_Talks.Name = "PageDataGrid_Talks"
        Me.PageDataGrid_Talks.Size = New System.Drawing.Size(695, 345)
        Me.PageDataGrid_Talks.TabIndex = 1
        '
        'MyForm_Support
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(873, 615)
        Me.Controls.Add(Me.Sections)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.MinimumSize = New System.Drawing.Size(891, 542)
        Me.Name = "MyForm_Support"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Техническая поддержка проекта"
        Me.Sections.ResumeLayout(False)
        Me.Sections.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.Section0.ResumeLayout(False)
        Me.groupTabs.ResumeLayout(False)
        Me.Карточка.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.MyPanelTable1.ResumeLayout(False)
        Me.MyPanelTable1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Sections As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Section0 As System.Windows.Forms.Panel
    Friend WithEvents PageDataGrid_Talks As PageDataGrid
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PageNavigator1 As PageNavigator
    Friend WithEvents groupTabs As System.Windows.Forms.TabControl
    Friend WithEvents Карточка As System.Windows.Forms.TabPage
    Friend WithEvents Panel_Message As System.Windows.Forms.Panel
    Friend WithEvents DateCreated As MyDateTimePicker
    Friend WithEvents DateModified As MyDateTimePicker
    Friend WithEvents DateClosed As MyDateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Архив As System.Windows.Forms.TabPage
    Friend WithEvents SupportID As MyTextbox
    Friend WithEvents ProjectID As MyComboBox
    Friend WithEvents UserID As MyComboBox
    Friend WithEvents RatingID As MyComboBox
    Friend WithEvents StatusID As MyComboBox
    Friend WithEvents Notes As MyTextbox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents MyPanelTable1 As MyPanelTable
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Category As MyComboBox
End Class
