<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMyCombobox_Select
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
        Me.idGoodStanding = New System.Windows.Forms.TextBox
        Me.TimeEdit = New System.Windows.Forms.TextBox
        Me.TimeCreate = New System.Windows.Forms.TextBox
        Me.Mode = New System.Windows.Forms.TextBox
        Me.idОператор = New System.Windows.Forms.ComboBox
        Me.LabelCode = New System.Windows.Forms.Label
        Me.LabelEdit = New System.Windows.Forms.Label
        Me.LabelCreate = New System.Windows.Forms.Label
        Me.LabelMode = New System.Windows.Forms.Label
        Me.LabelOperator = New System.Windows.Forms.Label
        Me.Label1234 = New System.Windows.Forms.Label
        Me.Group1233 = New System.Windows.Forms.GroupBox
        Me.Sections = New System.Windows.Forms.TableLayoutPanel
        Me.PageNavigator1 = New galdelix.Controls.PageNavigator
        Me.PageDataGrid1_Goods = New galdelix.Controls.PageDataGrid
        Me.Section0 = New System.Windows.Forms.Panel
        Me.IsSelected = New System.Windows.Forms.CheckBox
        Me.FindText = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Sections.SuspendLayout()
        Me.Section0.SuspendLayout()
        Me.SuspendLayout()
        '
        'idGoodStanding
        '
        Me.idGoodStanding.BackColor = System.Drawing.Color.Silver
        Me.idGoodStanding.ForeColor = System.Drawing.Color.Black
        Me.idGoodStanding.Location = New System.Drawing.Point(103, 31)
        Me.idGoodStanding.Name = "idGoodStanding"
        Me.idGoodStanding.Size = New System.Drawing.Size(83, 20)
        Me.idGoodStanding.TabIndex = 4
        '
        'TimeEdit
        '
        Me.TimeEdit.BackColor = System.Drawing.Color.Silver
        Me.TimeEdit.ForeColor = System.Drawing.Color.Black
        Me.TimeEdit.Location = New System.Drawing.Point(274, 49)
        Me.TimeEdit.Name = "TimeEdit"
        Me.TimeEdit.Size = New System.Drawing.Size(76, 20)
        Me.TimeEdit.TabIndex = 1
        '
        'TimeCreate
        '
        Me.TimeCreate.BackColor = System.Drawing.Color.Silver
        Me.TimeCreate.ForeColor = System.Drawing.Color.Black
        Me.TimeCreate.Location = New System.Drawing.Point(102, 49)
        Me.TimeCreate.Name = "TimeCreate"
        Me.TimeCreate.Size = New System.Drawing.Size(83, 20)
        Me.TimeCreate.TabIndex = 3
        '
        'Mode
        '
        Me.Mode.BackColor = System.Drawing.Color.Silver
        Me.Mode.ForeColor = System.Drawing.Color.Black
        Me.Mode.Location = New System.Drawing.Point(274, 31)
        Me.Mode.Name = "Mode"
        Me.Mode.Size = New System.Drawing.Size(76, 20)
        Me.Mode.TabIndex = 5
        '
        'idОператор
        '
        Me.idОператор.BackColor = System.Drawing.Color.Silver
        Me.idОператор.ForeColor = System.Drawing.Color.Blue
        Me.idОператор.Location = New System.Drawing.Point(102, 67)
        Me.idОператор.Name = "idОператор"
        Me.idОператор.Size = New System.Drawing.Size(247, 21)
        Me.idОператор.TabIndex = 2
        '
        'LabelCode
        '
        Me.LabelCode.ForeColor = System.Drawing.Color.Black
        Me.LabelCode.Location = New System.Drawing.Point(45, 31)
        Me.LabelCode.Name = "LabelCode"
        Me.LabelCode.Size = New System.Drawing.Size(37, 17)
        Me.LabelCode.TabIndex = 6
        Me.LabelCode.Text = "Код:"
        Me.LabelCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelEdit
        '
        Me.LabelEdit.ForeColor = System.Drawing.Color.Black
        Me.LabelEdit.Location = New System.Drawing.Point(189, 49)
        Me.LabelEdit.Name = "LabelEdit"
        Me.LabelEdit.Size = New System.Drawing.Size(78, 17)
        Me.LabelEdit.TabIndex = 7
        Me.LabelEdit.Text = "Изменена:"
        Me.LabelEdit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelCreate
        '
        Me.LabelCreate.ForeColor = System.Drawing.Color.Black
        Me.LabelCreate.Location = New System.Drawing.Point(48, 49)
        Me.LabelCreate.Name = "LabelCreate"
        Me.LabelCreate.Size = New System.Drawing.Size(68, 17)
        Me.LabelCreate.TabIndex = 8
        Me.LabelCreate.Text = "Создана:"
        Me.LabelCreate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelMode
        '
        Me.LabelMode.ForeColor = System.Drawing.Color.Black
        Me.LabelMode.Location = New System.Drawing.Point(189, 31)
        Me.LabelMode.Name = "LabelMode"
        Me.LabelMode.Size = New System.Drawing.Size(55, 17)
        Me.LabelMode.TabIndex = 9
        Me.LabelMode.Text = "Режим:"
        Me.LabelMode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelOperator
        '
        Me.LabelOperator.ForeColor = System.Drawing.Color.Black
        Me.LabelOperator.Location = New System.Drawing.Point(43, 67)
        Me.LabelOperator.Name = "LabelOperator"
        Me.LabelOperator.Size = New System.Drawing.Size(78, 17)
        Me.LabelOperator.TabIndex = 10
        Me.LabelOperator.Text = "Оператор:"
        Me.LabelOperator.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1234
        '
        Me.Label1234.ForeColor = System.Drawing.Color.Gray
        Me.Label1234.Location = New System.Drawing.Point(50, 10)
        Me.Label1234.Name = "Label1234"
        Me.Label1234.Size = New System.Drawing.Size(61, 17)
        Me.Label1234.TabIndex = 11
        Me.Label1234.Text = "Запись"
        Me.Label1234.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Group1233
        '
        Me.Group1233.ForeColor = System.Drawing.Color.Black
        Me.Group1233.Location = New System.Drawing.Point(43, 19)
        Me.Group1233.Name = "Group1233"
        Me.Group1233.Size = New System.Drawing.Size(312, 68)
        Me.Group1233.TabIndex = 0
        Me.Group1233.TabStop = False
        '
        'Sections
        '
        Me.Sections.AutoSize = True
        Me.Sections.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Sections.ColumnCount = 1
        Me.Sections.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Sections.Controls.Add(Me.PageNavigator1, 0, 2)
        Me.Sections.Controls.Add(Me.PageDataGrid1_Goods, 0, 1)
        Me.Sections.Controls.Add(Me.Section0, 0, 0)
        Me.Sections.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Sections.Location = New System.Drawing.Point(0, 0)
        Me.Sections.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Sections.Name = "Sections"
        Me.Sections.RowCount = 3
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.Sections.Size = New System.Drawing.Size(428, 546)
        Me.Sections.TabIndex = 2
        '
        'PageNavigator1
        '
        Me.PageNavigator1.AutoSize = True
        Me.PageNavigator1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PageNavigator1.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PageNavigator1.DataGridView1 = Nothing
        Me.PageNavigator1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageNavigator1.Location = New System.Drawing.Point(4, 517)
        Me.PageNavigator1.Margin = New System.Windows.Forms.Padding(4)
        Me.PageNavigator1.Name = "PageNavigator1"
        Me.PageNavigator1.PageDataGrid1 = Nothing
        Me.PageNavigator1.Pager_Exists = True
        Me.PageNavigator1.Size = New System.Drawing.Size(420, 25)
        Me.PageNavigator1.TabIndex = 4
        '
        'PageDataGrid1_Goods
        '
        Me.PageDataGrid1_Goods.AutoSize = True
        Me.PageDataGrid1_Goods.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PageDataGrid1_Goods.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageDataGrid1_Goods.Location = New System.Drawing.Point(4, 40)
        Me.PageDataGrid1_Goods.Margin = New System.Windows.Forms.Padding(4)
        Me.PageDataGrid1_Goods.MinimumSize = New System.Drawing.Size(0, 112)
        Me.PageDataGrid1_Goods.Name = "PageDataGrid1_Goods"
        Me.PageDataGrid1_Goods.Size = New System.Drawing.Size(420, 469)
        Me.PageDataGrid1_Goods.TabIndex = 2
        '
        'Section0
        '
        Me.Section0.AutoScroll = True
        Me.Section0.AutoSize = True
        Me.Section0.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Section0.Controls.Add(Me.IsSelected)
        Me.Section0.Controls.Add(Me.FindText)
        Me.Section0.Controls.Add(Me.Label11)
        Me.Section0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Section0.Location = New System.Drawing.Point(3, 2)
        Me.Section0.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Section0.Name = "Section0"
        Me.Section0.Padding = New System.Windows.Forms.Padding(3)
        Me.Section0.Size = New System.Drawing.Size(422, 32)
        Me.Section0.TabIndex = 3
        '
        'IsSelected
        '
        Me.IsSelected.AutoSize = True
        Me.IsSelected.Location = New System.Drawing.Point(293, 7)
        Me.IsSelected.Name = "IsSelected"
        Me.IsSelected.Size = New System.Drawing.Size(92, 19)
        Me.IsSelected.TabIndex = 1
        Me.IsSelected.Text = "Выбранное"
        Me.IsSelected.UseVisualStyleBackColor = True
        Me.IsSelected.Visible = False
        '
        'FindText
        '
        Me.FindText.Location = New System.Drawing.Point(59, 5)
        Me.FindText.Name = "FindText"
        Me.FindText.Size = New System.Drawing.Size(228, 21)
        Me.FindText.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 6)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(47, 15)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "Найти:"
        '
        'FormMyCombobox_Select
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(428, 546)
        Me.Controls.Add(Me.Sections)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MinimumSize = New System.Drawing.Size(400, 47)
        Me.Name = "FormMyCombobox_Select"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Выбор данных"
        Me.Sections.ResumeLayout(False)
        Me.Sections.PerformLayout()
        Me.Section0.ResumeLayout(False)
        Me.Section0.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents [Operator] As System.Windows.Forms.TabPage
    Friend WithEvents idGoodStanding As System.Windows.Forms.TextBox
    Friend WithEvents TimeEdit As System.Windows.Forms.TextBox
    Friend WithEvents TimeCreate As System.Windows.Forms.TextBox
    Friend WithEvents Mode As System.Windows.Forms.TextBox
    Friend WithEvents idОператор As System.Windows.Forms.ComboBox
    Friend WithEvents LabelCode As System.Windows.Forms.Label
    Friend WithEvents LabelEdit As System.Windows.Forms.Label
    Friend WithEvents LabelCreate As System.Windows.Forms.Label
    Friend WithEvents LabelMode As System.Windows.Forms.Label
    Friend WithEvents LabelOperator As System.Windows.Forms.Label
    Friend WithEvents Label1234 As System.Windows.Forms.Label
    Friend WithEvents Group1233 As System.Windows.Forms.GroupBox
    Friend WithEvents Sections As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Section0 As System.Windows.Forms.Panel
    Friend WithEvents PageDataGrid1_Goods As galdelix.Controls.PageDataGrid
    Public WithEvents PageNavigator1 As galdelix.Controls.PageNavigator
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents FindText As System.Windows.Forms.TextBox
    Friend WithEvents IsSelected As System.Windows.Forms.CheckBox

End Class
