<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formФирмы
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
        Me.MyPanelTable1 = New galdelix.Controls.MyPanelTable()
        Me.idФирма = New galdelix.Controls.MyTextbox()
        Me.Фирма = New galdelix.Controls.MyTextbox()
        Me.Город = New galdelix.Controls.MyTextbox()
        Me.Телефон = New galdelix.Controls.MyTextbox()
        Me.Категория = New galdelix.Controls.MyTextbox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ДатаСоздания = New galdelix.Controls.MyDateTimePicker()
        Me.PageNavigator1 = New galdelix.Controls.PageNavigator()
        Me.MyPanelTable1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MyPanelTable1
        '
        Me.MyPanelTable1.AutoSize = True
        Me.MyPanelTable1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MyPanelTable1.ColumnCount = 2
        Me.MyPanelTable1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.MyPanelTable1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.MyPanelTable1.Controls.Add(Me.idФирма, 1, 0)
        Me.MyPanelTable1.Controls.Add(Me.Фирма, 1, 1)
        Me.MyPanelTable1.Controls.Add(Me.Город, 1, 2)
        Me.MyPanelTable1.Controls.Add(Me.Телефон, 1, 3)
        Me.MyPanelTable1.Controls.Add(Me.Категория, 1, 4)
        Me.MyPanelTable1.Controls.Add(Me.Label1, 0, 5)
        Me.MyPanelTable1.Controls.Add(Me.ДатаСоздания, 1, 5)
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
        'idФирма
        '
        Me.idФирма.Dock = System.Windows.Forms.DockStyle.Fill
        Me.idФирма.My_Caption = "Код:"
        Me.idФирма.My_ConnectionID = -1
        Me.idФирма.My_Fields = Nothing
        Me.idФирма.My_Format = Nothing
        Me.idФирма.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.idФирма.My_IsMultiselect = False
        Me.idФирма.My_Name = "idФирма"
        Me.idФирма.My_RegularExpression = ""
        Me.idФирма.My_SQL = ""
        Me.idФирма.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.idФирма.My_WaterMarkText = ""
        Me.idФирма.Name = "idФирма"
        Me.idФирма.ReadOnly = True
        Me.idФирма.TabStop = False
        Me.idФирма.Size = New System.Drawing.Size(400, 25)
        Me.idФирма.TabIndex = 0
        '
        'Фирма
        '
        Me.Фирма.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Фирма.My_Caption = "Компания:"
        Me.Фирма.My_ConnectionID = -1
        Me.Фирма.My_Fields = Nothing
        Me.Фирма.My_Format = Nothing
        Me.Фирма.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.Фирма.My_IsMultiselect = False
        Me.Фирма.My_Name = "Фирма"
        Me.Фирма.My_RegularExpression = ""
        Me.Фирма.My_SQL = ""
        Me.Фирма.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.Фирма.My_WaterMarkText = ""
        Me.Фирма.Name = "Фирма"
        Me.Фирма.Size = New System.Drawing.Size(400, 25)
        Me.Фирма.TabIndex = 1
        '
        'Город
        '
        Me.Город.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Город.My_Caption = "Город:"
        Me.Город.My_ConnectionID = -1
        Me.Город.My_Fields = Nothing
        Me.Город.My_Format = Nothing
        Me.Город.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.Город.My_IsMultiselect = False
        Me.Город.My_Name = "Город"
        Me.Город.My_RegularExpression = ""
        Me.Город.My_SQL = ""
        Me.Город.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.Город.My_WaterMarkText = ""
        Me.Город.Name = "Город"
        Me.Город.Size = New System.Drawing.Size(400, 25)
        Me.Город.TabIndex = 2
        '
        'Телефон
        '
        Me.Телефон.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Телефон.My_Caption = "Телефон:"
        Me.Телефон.My_ConnectionID = -1
        Me.Телефон.My_Fields = Nothing
        Me.Телефон.My_Format = Nothing
        Me.Телефон.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.Телефон.My_IsMultiselect = False
        Me.Телефон.My_Name = "Телефон"
        Me.Телефон.My_RegularExpression = ""
        Me.Телефон.My_SQL = ""
        Me.Телефон.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.Телефон.My_WaterMarkText = ""
        Me.Телефон.Name = "Телефон"
        Me.Телефон.Size = New System.Drawing.Size(400, 25)
        Me.Телефон.TabIndex = 3
        '
        'Категория
        '
        Me.Категория.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Категория.My_Caption = "Категория:"
        Me.Категория.My_ConnectionID = -1
        Me.Категория.My_Fields = Nothing
        Me.Категория.My_Format = Nothing
        Me.Категория.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.Категория.My_IsMultiselect = False
        Me.Категория.My_Name = "Категория"
        Me.Категория.My_RegularExpression = ""
        Me.Категория.My_SQL = ""
        Me.Категория.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.Категория.My_WaterMarkText = ""
        Me.Категория.Name = "Категория"
        Me.Категория.Size = New System.Drawing.Size(400, 25)
        Me.Категория.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label1.AutoSize = True
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Дата создания:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ДатаСоздания
        '
        Me.ДатаСоздания.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ДатаСоздания.Name = "ДатаСоздания"
        Me.ДатаСоздания.Size = New System.Drawing.Size(232, 25)
        Me.ДатаСоздания.TabIndex = 5
        '
        'PageNavigator1
        '
        Me.PageNavigator1.AutoSize = True
        Me.PageNavigator1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PageNavigator1.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PageNavigator1.DataGridView1 = Nothing
        Me.PageNavigator1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PageNavigator1.Name = "PageNavigator1"
        Me.PageNavigator1.PageDataGrid1 = Nothing
        Me.PageNavigator1.Pager_Exists = True
        Me.PageNavigator1.TabIndex = 6
        '
        'formФирмы
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 280)
        Me.Controls.Add(Me.MyPanelTable1)
        Me.Controls.Add(Me.PageNavigator1)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Name = "formФирмы"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Компания клиента"
        Me.MyPanelTable1.ResumeLayout(False)
        Me.MyPanelTable1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MyPanelTable1 As galdelix.Controls.MyPanelTable
    Friend WithEvents idФирма As galdelix.Controls.MyTextbox
    Friend WithEvents Фирма As galdelix.Controls.MyTextbox
    Friend WithEvents Город As galdelix.Controls.MyTextbox
    Friend WithEvents Телефон As galdelix.Controls.MyTextbox
    Friend WithEvents Категория As galdelix.Controls.MyTextbox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ДатаСоздания As galdelix.Controls.MyDateTimePicker
    Friend WithEvents PageNavigator1 As galdelix.Controls.PageNavigator
End Class
