<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSettingMenu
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
        Me.groupTabs = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ConnectionID = New galdelix.Controls.MyComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Logo = New System.Windows.Forms.PictureBox()
        Me.IsOn = New System.Windows.Forms.CheckBox()
        Me.SQL = New galdelix.Controls.MyTextbox()
        Me.MenuNotes = New galdelix.Controls.MyTextbox()
        Me.MenuID = New galdelix.Controls.MyTextbox()
        Me.FormNameEdit = New galdelix.Controls.MyTextbox()
        Me.FieldID = New galdelix.Controls.MyTextbox()
        Me.MainTable = New galdelix.Controls.MyTextbox()
        Me.Pos = New galdelix.Controls.MyTextbox()
        Me.ProgramID = New galdelix.Controls.MyComboBox()
        Me.Tag1 = New galdelix.Controls.MyTextbox()
        Me.Image = New galdelix.Controls.MyComboBox()
        Me.RoleID = New galdelix.Controls.MyComboBox()
        Me.MenuName = New galdelix.Controls.MyTextbox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.PageDataGrid_MenuProperties = New galdelix.Controls.PageDataGrid()
        Me.PageNavigator1 = New galdelix.Controls.PageNavigator()
        Me.groupTabs.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'groupTabs
        '
        Me.groupTabs.Controls.Add(Me.TabPage1)
        Me.groupTabs.Controls.Add(Me.TabPage2)
        Me.groupTabs.Location = New System.Drawing.Point(0, 0)
        Me.groupTabs.Margin = New System.Windows.Forms.Padding(2)
        Me.groupTabs.Name = "groupTabs"
        Me.groupTabs.SelectedIndex = 0
        Me.groupTabs.Size = New System.Drawing.Size(590, 438)
        Me.groupTabs.TabIndex = 18
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ConnectionID)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.IsOn)
        Me.TabPage1.Controls.Add(Me.SQL)
        Me.TabPage1.Controls.Add(Me.MenuNotes)
        Me.TabPage1.Controls.Add(Me.MenuID)
        Me.TabPage1.Controls.Add(Me.FormNameEdit)
        Me.TabPage1.Controls.Add(Me.FieldID)
        Me.TabPage1.Controls.Add(Me.MainTable)
        Me.TabPage1.Controls.Add(Me.Pos)
        Me.TabPage1.Controls.Add(Me.ProgramID)
        Me.TabPage1.Controls.Add(Me.Tag1)
        Me.TabPage1.Controls.Add(Me.Image)
        Me.TabPage1.Controls.Add(Me.RoleID)
        Me.TabPage1.Controls.Add(Me.MenuName)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage1.Size = New System.Drawing.Size(582, 412)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Меню"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'ConnectionID
        '
        Me.ConnectionID.FormattingEnabled = True
        Me.ConnectionID.Location = New System.Drawing.Point(80, 104)
        Me.ConnectionID.My_Caption = "Соединение:"
        Me.ConnectionID.My_ConnectionID = CType(0, Long)
        Me.ConnectionID.My_DataSource = "Combobox_ConnectionID"
        Me.ConnectionID.My_Fields = Nothing
        Me.ConnectionID.My_Filter = ""
        Me.ConnectionID.My_Name = "ConnectionID"
        Me.ConnectionID.My_SQL = ""
        Me.ConnectionID.Name = "ConnectionID"
        Me.ConnectionID.Size = New System.Drawing.Size(336, 21)
        Me.ConnectionID.TabIndex = 18
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Logo)
        Me.GroupBox1.Location = New System.Drawing.Point(422, 22)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(150, 131)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Изображение"
        '
        'Logo
        '
        Me.Logo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Logo.Location = New System.Drawing.Point(2, 15)
        Me.Logo.Name = "Logo"
        Me.Logo.Size = New System.Drawing.Size(146, 114)
        Me.Logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Logo.TabIndex = 15
        Me.Logo.TabStop = False
        '
        'IsOn
        '
        Me.IsOn.AutoSize = True
        Me.IsOn.Location = New System.Drawing.Point(153, 24)
        Me.IsOn.Name = "IsOn"
        Me.IsOn.Size = New System.Drawing.Size(75, 17)
        Me.IsOn.TabIndex = 16
        Me.IsOn.Text = "Включить"
        Me.IsOn.UseVisualStyleBackColor = True
        '
        'SQL
        '
        Me.SQL.BackColor = System.Drawing.Color.White
        Me.SQL.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.SQL.ForeColor = System.Drawing.Color.Black
        Me.SQL.Location = New System.Drawing.Point(80, 235)
        Me.SQL.Margin = New System.Windows.Forms.Padding(4)
        Me.SQL.Multiline = True
        Me.SQL.My_Caption = "Описание:"
        Me.SQL.My_ConnectionID = CType(0, Long)
        Me.SQL.My_Fields = Nothing
        Me.SQL.My_Format = Nothing
        Me.SQL.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.SQL.My_IsMultiselect = False
        Me.SQL.My_Name = "SQL_Catalog"
        Me.SQL.My_RegularExpression = ""
        Me.SQL.My_SQL = ""
        Me.SQL.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.SQL.My_WaterMarkText = "SELECT * FROM [Table1]"
        Me.SQL.Name = "SQL"
        Me.SQL.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.SQL.Size = New System.Drawing.Size(490, 88)
        Me.SQL.TabIndex = 5
        '
        'MenuNotes
        '
        Me.MenuNotes.BackColor = System.Drawing.Color.White
        Me.MenuNotes.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.MenuNotes.ForeColor = System.Drawing.Color.Black
        Me.MenuNotes.Location = New System.Drawing.Point(80, 328)
        Me.MenuNotes.Margin = New System.Windows.Forms.Padding(4)
        Me.MenuNotes.Multiline = True
        Me.MenuNotes.My_Caption = "Описание:"
        Me.MenuNotes.My_ConnectionID = CType(0, Long)
        Me.MenuNotes.My_Fields = Nothing
        Me.MenuNotes.My_Format = Nothing
        Me.MenuNotes.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.MenuNotes.My_IsMultiselect = False
        Me.MenuNotes.My_Name = "MenuNotes"
        Me.MenuNotes.My_RegularExpression = ""
        Me.MenuNotes.My_SQL = ""
        Me.MenuNotes.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.MenuNotes.My_WaterMarkText = ""
        Me.MenuNotes.Name = "MenuNotes"
        Me.MenuNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.MenuNotes.Size = New System.Drawing.Size(490, 78)
        Me.MenuNotes.TabIndex = 5
        '
        'MenuID
        '
        Me.MenuID.BackColor = System.Drawing.Color.White
        Me.MenuID.Enabled = False
        Me.MenuID.ForeColor = System.Drawing.Color.Black
        Me.MenuID.Location = New System.Drawing.Point(80, 22)
        Me.MenuID.Margin = New System.Windows.Forms.Padding(4)
        Me.MenuID.My_Caption = "Меню ID:"
        Me.MenuID.My_ConnectionID = CType(0, Long)
        Me.MenuID.My_Fields = Nothing
        Me.MenuID.My_Format = Nothing
        Me.MenuID.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.MenuID.My_IsMultiselect = False
        Me.MenuID.My_Name = "MenuID"
        Me.MenuID.My_RegularExpression = ""
        Me.MenuID.My_SQL = ""
        Me.MenuID.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.MenuID.My_WaterMarkText = ""
        Me.MenuID.Name = "MenuID"
        Me.MenuID.Size = New System.Drawing.Size(62, 20)
        Me.MenuID.TabIndex = 0
        '
        'FormNameEdit
        '
        Me.FormNameEdit.BackColor = System.Drawing.Color.White
        Me.FormNameEdit.ForeColor = System.Drawing.Color.Black
        Me.FormNameEdit.Location = New System.Drawing.Point(374, 209)
        Me.FormNameEdit.Margin = New System.Windows.Forms.Padding(4)
        Me.FormNameEdit.My_Caption = "Форма:"
        Me.FormNameEdit.My_ConnectionID = CType(0, Long)
        Me.FormNameEdit.My_Fields = Nothing
        Me.FormNameEdit.My_Format = Nothing
        Me.FormNameEdit.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.FormNameEdit.My_IsMultiselect = False
        Me.FormNameEdit.My_Name = "FormNameEdit"
        Me.FormNameEdit.My_RegularExpression = ""
        Me.FormNameEdit.My_SQL = ""
        Me.FormNameEdit.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.FormNameEdit.My_WaterMarkText = "formCategories"
        Me.FormNameEdit.Name = "FormNameEdit"
        Me.FormNameEdit.Size = New System.Drawing.Size(196, 20)
        Me.FormNameEdit.TabIndex = 0
        '
        'FieldID
        '
        Me.FieldID.BackColor = System.Drawing.Color.White
        Me.FieldID.ForeColor = System.Drawing.Color.Black
        Me.FieldID.Location = New System.Drawing.Point(374, 184)
        Me.FieldID.Margin = New System.Windows.Forms.Padding(4)
        Me.FieldID.My_Caption = "Счетчик:"
        Me.FieldID.My_ConnectionID = CType(0, Long)
        Me.FieldID.My_Fields = Nothing
        Me.FieldID.My_Format = Nothing
        Me.FieldID.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.FieldID.My_IsMultiselect = False
        Me.FieldID.My_Name = "FieldID"
        Me.FieldID.My_RegularExpression = ""
        Me.FieldID.My_SQL = ""
        Me.FieldID.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.FieldID.My_WaterMarkText = "idСчетчик"
        Me.FieldID.Name = "FieldID"
        Me.FieldID.Size = New System.Drawing.Size(196, 20)
        Me.FieldID.TabIndex = 0
        '
        'MainTable
        '
        Me.MainTable.BackColor = System.Drawing.Color.White
        Me.MainTable.ForeColor = System.Drawing.Color.Black
        Me.MainTable.Location = New System.Drawing.Point(374, 159)
        Me.MainTable.Margin = New System.Windows.Forms.Padding(4)
        Me.MainTable.My_Caption = "Таблица:"
        Me.MainTable.My_ConnectionID = CType(0, Long)
        Me.MainTable.My_Fields = Nothing
        Me.MainTable.My_Format = Nothing
        Me.MainTable.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.MainTable.My_IsMultiselect = False
        Me.MainTable.My_Name = "MainTable"
        Me.MainTable.My_RegularExpression = ""
        Me.MainTable.My_SQL = ""
        Me.MainTable.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.MainTable.My_WaterMarkText = "ФИРМЫ список"
        Me.MainTable.Name = "MainTable"
        Me.MainTable.Size = New System.Drawing.Size(196, 20)
        Me.MainTable.TabIndex = 0
        '
        'Pos
        '
        Me.Pos.BackColor = System.Drawing.Color.White
        Me.Pos.ForeColor = System.Drawing.Color.Black
        Me.Pos.Location = New System.Drawing.Point(294, 22)
        Me.Pos.Margin = New System.Windows.Forms.Padding(4)
        Me.Pos.My_Caption = "Позиция:"
        Me.Pos.My_ConnectionID = CType(0, Long)
        Me.Pos.My_Fields = Nothing
        Me.Pos.My_Format = Nothing
        Me.Pos.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.Pos.My_IsMultiselect = False
        Me.Pos.My_Name = "Pos"
        Me.Pos.My_RegularExpression = ""
        Me.Pos.My_SQL = ""
        Me.Pos.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.Pos.My_WaterMarkText = "12345"
        Me.Pos.Name = "Pos"
        Me.Pos.Size = New System.Drawing.Size(52, 20)
        Me.Pos.TabIndex = 0
        '
        'ProgramID
        '
        Me.ProgramID.FormattingEnabled = True
        Me.ProgramID.Location = New System.Drawing.Point(80, 159)
        Me.ProgramID.My_Caption = "Программа:"
        Me.ProgramID.My_ConnectionID = CType(0, Long)
        Me.ProgramID.My_DataSource = "Combobox_ALL_*"
        Me.ProgramID.My_Fields = Nothing
        Me.ProgramID.My_Filter = ""
        Me.ProgramID.My_Name = "ProgramID"
        Me.ProgramID.My_SQL = ""
        Me.ProgramID.Name = "ProgramID"
        Me.ProgramID.Size = New System.Drawing.Size(226, 21)
        Me.ProgramID.TabIndex = 2
        '
        'Tag1
        '
        Me.Tag1.BackColor = System.Drawing.Color.White
        Me.Tag1.ForeColor = System.Drawing.Color.Black
        Me.Tag1.Location = New System.Drawing.Point(80, 79)
        Me.Tag1.Margin = New System.Windows.Forms.Padding(4)
        Me.Tag1.My_Caption = "Тег:"
        Me.Tag1.My_ConnectionID = CType(0, Long)
        Me.Tag1.My_Fields = Nothing
        Me.Tag1.My_Format = Nothing
        Me.Tag1.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.Tag1.My_IsMultiselect = False
        Me.Tag1.My_Name = "Tag"
        Me.Tag1.My_RegularExpression = ""
        Me.Tag1.My_SQL = ""
        Me.Tag1.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.Tag1.My_WaterMarkText = "КАТАЛОГ_Клиенты"
        Me.Tag1.Name = "Tag1"
        Me.Tag1.Size = New System.Drawing.Size(336, 20)
        Me.Tag1.TabIndex = 0
        '
        'Image
        '
        Me.Image.FormattingEnabled = True
        Me.Image.Location = New System.Drawing.Point(80, 131)
        Me.Image.My_Caption = "Картинка:"
        Me.Image.My_ConnectionID = CType(0, Long)
        Me.Image.My_DataSource = "Combobox_ALL_*"
        Me.Image.My_Fields = Nothing
        Me.Image.My_Filter = ""
        Me.Image.My_Name = "Image"
        Me.Image.My_SQL = ""
        Me.Image.Name = "Image"
        Me.Image.Size = New System.Drawing.Size(336, 21)
        Me.Image.TabIndex = 4
        '
        'RoleID
        '
        Me.RoleID.FormattingEnabled = True
        Me.RoleID.Location = New System.Drawing.Point(80, 184)
        Me.RoleID.My_Caption = "Роль:"
        Me.RoleID.My_ConnectionID = CType(0, Long)
        Me.RoleID.My_DataSource = "Combobox_ALL_*"
        Me.RoleID.My_Fields = Nothing
        Me.RoleID.My_Filter = ""
        Me.RoleID.My_Name = "RoleID"
        Me.RoleID.My_SQL = ""
        Me.RoleID.Name = "RoleID"
        Me.RoleID.Size = New System.Drawing.Size(226, 21)
        Me.RoleID.TabIndex = 4
        '
        'MenuName
        '
        Me.MenuName.BackColor = System.Drawing.Color.White
        Me.MenuName.ForeColor = System.Drawing.Color.Black
        Me.MenuName.Location = New System.Drawing.Point(80, 51)
        Me.MenuName.Margin = New System.Windows.Forms.Padding(4)
        Me.MenuName.My_Caption = "Название:"
        Me.MenuName.My_ConnectionID = CType(0, Long)
        Me.MenuName.My_Fields = Nothing
        Me.MenuName.My_Format = Nothing
        Me.MenuName.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.MenuName.My_IsMultiselect = False
        Me.MenuName.My_Name = "MenuName"
        Me.MenuName.My_RegularExpression = ""
        Me.MenuName.My_SQL = ""
        Me.MenuName.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.MenuName.My_WaterMarkText = "Учет клиентов"
        Me.MenuName.Name = "MenuName"
        Me.MenuName.Size = New System.Drawing.Size(336, 20)
        Me.MenuName.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.PageDataGrid_MenuProperties)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage2.Size = New System.Drawing.Size(582, 412)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Свойства"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'PageDataGrid_MenuProperties
        '
        Me.PageDataGrid_MenuProperties.AutoSize = True
        Me.PageDataGrid_MenuProperties.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PageDataGrid_MenuProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageDataGrid_MenuProperties.Location = New System.Drawing.Point(2, 2)
        Me.PageDataGrid_MenuProperties.MinimumSize = New System.Drawing.Size(0, 81)
        Me.PageDataGrid_MenuProperties.Name = "PageDataGrid_MenuProperties"
        Me.PageDataGrid_MenuProperties.Size = New System.Drawing.Size(578, 408)
        Me.PageDataGrid_MenuProperties.TabIndex = 0
        '
        'PageNavigator1
        '
        Me.PageNavigator1.AutoSize = True
        Me.PageNavigator1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PageNavigator1.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PageNavigator1.DataGridView1 = Nothing
        Me.PageNavigator1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PageNavigator1.Location = New System.Drawing.Point(0, 443)
        Me.PageNavigator1.Name = "PageNavigator1"
        Me.PageNavigator1.PageDataGrid1 = Nothing
        Me.PageNavigator1.Pager_Exists = True
        Me.PageNavigator1.Size = New System.Drawing.Size(597, 25)
        Me.PageNavigator1.TabIndex = 19
        '
        'FormSettingMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(597, 468)
        Me.Controls.Add(Me.PageNavigator1)
        Me.Controls.Add(Me.groupTabs)
        Me.MinimumSize = New System.Drawing.Size(8, 81)
        Me.Name = "FormSettingMenu"
        Me.Text = "Редактирование меню"
        Me.groupTabs.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PageDataGrid1 As PageDataGrid
    Friend WithEvents PageNavigator_Form As PageNavigator
    Friend WithEvents groupTabs As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents IsOn As System.Windows.Forms.CheckBox
    Friend WithEvents Logo As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ConnectionID As MyComboBox
    Friend WithEvents MenuNotes As MyTextbox
    Friend WithEvents MenuID As MyTextbox
    Friend WithEvents MainTable As MyTextbox
    Friend WithEvents Pos As MyTextbox
    Friend WithEvents ProgramID As MyComboBox
    Friend WithEvents Tag1 As MyTextbox
    Friend WithEvents RoleID As MyComboBox
    Friend WithEvents MenuName As MyTextbox
    Friend WithEvents Image As MyComboBox
    Friend WithEvents PageNavigator1 As PageNavigator
    Friend WithEvents PageDataGrid_MenuProperties As PageDataGrid
    Friend WithEvents SQL As MyTextbox
    Friend WithEvents FormNameEdit As MyTextbox
    Friend WithEvents FieldID As MyTextbox
End Class
