Imports System.Runtime.InteropServices
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PageArchive
    Inherits System.Windows.Forms.UserControl

    'UserControl переопределяет метод Dispose для очистки списка компонентов.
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
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "", ""}, -1)
        Me.Sections = New System.Windows.Forms.TableLayoutPanel()
        Me.Section1 = New System.Windows.Forms.Panel()
        Me.GroupName = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.RadioButton_Favorit = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Links = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Folder = New System.Windows.Forms.RadioButton()
        Me.Section0 = New System.Windows.Forms.Panel()
        Me.Result = New System.Windows.Forms.ListView()
        Me.NameReport = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TypeReport = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Дата = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Section2 = New System.Windows.Forms.Panel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.КонструкторToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditTableLinks = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButView = New System.Windows.Forms.Button()
        Me.ButRefresh = New System.Windows.Forms.Button()
        Me.ButExplorer = New System.Windows.Forms.Button()
        Me.ButDelete = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Sections.SuspendLayout()
        Me.Section1.SuspendLayout()
        Me.Section0.SuspendLayout()
        Me.Section2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Sections
        '
        Me.Sections.ColumnCount = 1
        Me.Sections.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Sections.Controls.Add(Me.Section1, 0, 0)
        Me.Sections.Controls.Add(Me.Section0, 0, 1)
        Me.Sections.Controls.Add(Me.Section2, 0, 2)
        Me.Sections.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Sections.Location = New System.Drawing.Point(0, 0)
        Me.Sections.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Sections.Name = "Sections"
        Me.Sections.RowCount = 4
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.Sections.Size = New System.Drawing.Size(601, 335)
        Me.Sections.TabIndex = 2
        '
        'Section1
        '
        Me.Section1.AutoScroll = True
        Me.Section1.AutoSize = True
        Me.Section1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Section1.Controls.Add(Me.FlowLayoutPanel1)
        Me.Section1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Section1.Location = New System.Drawing.Point(3, 2)
        Me.Section1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Section1.Name = "Section1"
        Me.Section1.Padding = New System.Windows.Forms.Padding(1)
        Me.Section1.Size = New System.Drawing.Size(595, 30)
        Me.Section1.TabIndex = 0
        '
        'GroupName
        '
        Me.GroupName.FormattingEnabled = True
        Me.GroupName.Items.AddRange(New Object() {"[ВСЕ разделы программы]", "[Файлы архива .\Архив\*.*]", "[Ссылки в файле Избранное.txt]"})
        Me.GroupName.Location = New System.Drawing.Point(294, 3)
        Me.GroupName.Name = "GroupName"
        Me.GroupName.Size = New System.Drawing.Size(269, 24)
        Me.GroupName.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label9.Location = New System.Drawing.Point(4, 3)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(218, 24)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Архив ссылок на файлы."
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RadioButton_Favorit
        '
        Me.RadioButton_Favorit.AutoSize = True
        Me.RadioButton_Favorit.Location = New System.Drawing.Point(471, 10)
        Me.RadioButton_Favorit.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton_Favorit.Name = "RadioButton_Favorit"
        Me.RadioButton_Favorit.Size = New System.Drawing.Size(120, 21)
        Me.RadioButton_Favorit.TabIndex = 9
        Me.RadioButton_Favorit.Text = "Избранное.txt"
        Me.RadioButton_Favorit.UseVisualStyleBackColor = True
        Me.RadioButton_Favorit.Visible = False
        '
        'RadioButton_Links
        '
        Me.RadioButton_Links.AutoSize = True
        Me.RadioButton_Links.Checked = True
        Me.RadioButton_Links.Location = New System.Drawing.Point(469, 16)
        Me.RadioButton_Links.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton_Links.Name = "RadioButton_Links"
        Me.RadioButton_Links.Size = New System.Drawing.Size(126, 21)
        Me.RadioButton_Links.TabIndex = 9
        Me.RadioButton_Links.TabStop = True
        Me.RadioButton_Links.Text = "Общие ссылки"
        Me.RadioButton_Links.UseVisualStyleBackColor = True
        Me.RadioButton_Links.Visible = False
        '
        'RadioButton_Folder
        '
        Me.RadioButton_Folder.AutoSize = True
        Me.RadioButton_Folder.Location = New System.Drawing.Point(466, 10)
        Me.RadioButton_Folder.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton_Folder.Name = "RadioButton_Folder"
        Me.RadioButton_Folder.Size = New System.Drawing.Size(125, 21)
        Me.RadioButton_Folder.TabIndex = 9
        Me.RadioButton_Folder.Text = "Файлы архива"
        Me.RadioButton_Folder.UseVisualStyleBackColor = True
        Me.RadioButton_Folder.Visible = False
        '
        'Section0
        '
        Me.Section0.AutoScroll = True
        Me.Section0.AutoSize = True
        Me.Section0.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Section0.Controls.Add(Me.Result)
        Me.Section0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Section0.Location = New System.Drawing.Point(3, 36)
        Me.Section0.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Section0.Name = "Section0"
        Me.Section0.Size = New System.Drawing.Size(595, 124)
        Me.Section0.TabIndex = 3
        '
        'Result
        '
        Me.Result.CheckBoxes = True
        Me.Result.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.NameReport, Me.TypeReport, Me.Дата})
        Me.Result.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Result.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Result.GridLines = True
        Me.Result.HideSelection = False
        ListViewItem1.StateImageIndex = 0
        Me.Result.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1})
        Me.Result.Location = New System.Drawing.Point(0, 0)
        Me.Result.Margin = New System.Windows.Forms.Padding(4)
        Me.Result.Name = "Result"
        Me.Result.Size = New System.Drawing.Size(595, 124)
        Me.Result.TabIndex = 9
        Me.Result.UseCompatibleStateImageBehavior = False
        Me.Result.View = System.Windows.Forms.View.Details
        '
        'NameReport
        '
        Me.NameReport.Text = "Название файла"
        Me.NameReport.Width = 342
        '
        'TypeReport
        '
        Me.TypeReport.Text = "Размер (КБ)"
        Me.TypeReport.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TypeReport.Width = 93
        '
        'Дата
        '
        Me.Дата.Text = "Дата изменения"
        Me.Дата.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Дата.Width = 138
        '
        'Section2
        '
        Me.Section2.AutoSize = True
        Me.Section2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Section2.Controls.Add(Me.MenuStrip1)
        Me.Section2.Controls.Add(Me.ButView)
        Me.Section2.Controls.Add(Me.RadioButton_Links)
        Me.Section2.Controls.Add(Me.RadioButton_Favorit)
        Me.Section2.Controls.Add(Me.RadioButton_Folder)
        Me.Section2.Controls.Add(Me.ButRefresh)
        Me.Section2.Controls.Add(Me.ButExplorer)
        Me.Section2.Controls.Add(Me.ButDelete)
        Me.Section2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Section2.Location = New System.Drawing.Point(3, 164)
        Me.Section2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Section2.Name = "Section2"
        Me.Section2.Size = New System.Drawing.Size(595, 41)
        Me.Section2.TabIndex = 4
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AllowMerge = False
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.КонструкторToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(433, 4)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(5, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(125, 33)
        Me.MenuStrip1.TabIndex = 9
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = False
        '
        'КонструкторToolStripMenuItem
        '
        Me.КонструкторToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditTableLinks})
        Me.КонструкторToolStripMenuItem.Name = "КонструкторToolStripMenuItem"
        Me.КонструкторToolStripMenuItem.Size = New System.Drawing.Size(108, 29)
        Me.КонструкторToolStripMenuItem.Text = "Конструктор"
        '
        'EditTableLinks
        '
        Me.EditTableLinks.Name = "EditTableLinks"
        Me.EditTableLinks.Size = New System.Drawing.Size(198, 24)
        Me.EditTableLinks.Text = "Добавить ссылки"
        '
        'ButView
        '
        Me.ButView.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.ButView.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButView.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButView.Location = New System.Drawing.Point(5, 4)
        Me.ButView.Margin = New System.Windows.Forms.Padding(4)
        Me.ButView.Name = "ButView"
        Me.ButView.Size = New System.Drawing.Size(100, 33)
        Me.ButView.TabIndex = 0
        Me.ButView.Text = "Просмотр"
        Me.ButView.UseVisualStyleBackColor = True
        '
        'ButRefresh
        '
        Me.ButRefresh.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.ButRefresh.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButRefresh.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButRefresh.Location = New System.Drawing.Point(329, 4)
        Me.ButRefresh.Margin = New System.Windows.Forms.Padding(4)
        Me.ButRefresh.Name = "ButRefresh"
        Me.ButRefresh.Size = New System.Drawing.Size(100, 33)
        Me.ButRefresh.TabIndex = 0
        Me.ButRefresh.Text = "Обновить"
        Me.ButRefresh.UseVisualStyleBackColor = True
        '
        'ButExplorer
        '
        Me.ButExplorer.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.ButExplorer.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButExplorer.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButExplorer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButExplorer.Location = New System.Drawing.Point(221, 4)
        Me.ButExplorer.Margin = New System.Windows.Forms.Padding(4)
        Me.ButExplorer.Name = "ButExplorer"
        Me.ButExplorer.Size = New System.Drawing.Size(100, 33)
        Me.ButExplorer.TabIndex = 0
        Me.ButExplorer.Text = "Проводник"
        Me.ButExplorer.UseVisualStyleBackColor = True
        '
        'ButDelete
        '
        Me.ButDelete.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.ButDelete.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButDelete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButDelete.Location = New System.Drawing.Point(113, 4)
        Me.ButDelete.Margin = New System.Windows.Forms.Padding(4)
        Me.ButDelete.Name = "ButDelete"
        Me.ButDelete.Size = New System.Drawing.Size(100, 33)
        Me.ButDelete.TabIndex = 0
        Me.ButDelete.Text = "Удалить"
        Me.ButDelete.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(229, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 17)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Группа:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.Label9)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label1)
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupName)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(1, 1)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(593, 28)
        Me.FlowLayoutPanel1.TabIndex = 13
        '
        'PageArchive
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Sections)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "PageArchive"
        Me.Size = New System.Drawing.Size(601, 335)
        Me.Sections.ResumeLayout(False)
        Me.Sections.PerformLayout()
        Me.Section1.ResumeLayout(False)
        Me.Section0.ResumeLayout(False)
        Me.Section2.ResumeLayout(False)
        Me.Section2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Sections As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Section1 As System.Windows.Forms.Panel
    Friend WithEvents Section0 As System.Windows.Forms.Panel
    Friend WithEvents Result As System.Windows.Forms.ListView
    Friend WithEvents NameReport As System.Windows.Forms.ColumnHeader
    Friend WithEvents TypeReport As System.Windows.Forms.ColumnHeader
    Friend WithEvents Дата As System.Windows.Forms.ColumnHeader
    Friend WithEvents Section2 As System.Windows.Forms.Panel
    Friend WithEvents ButView As System.Windows.Forms.Button
    Friend WithEvents ButDelete As System.Windows.Forms.Button
    Friend WithEvents ButExplorer As System.Windows.Forms.Button
    Friend WithEvents ButRefresh As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents КонструкторToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditTableLinks As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents RadioButton_Links As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton_Folder As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton_Favorit As System.Windows.Forms.RadioButton
    Friend WithEvents GroupName As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel

End Class
