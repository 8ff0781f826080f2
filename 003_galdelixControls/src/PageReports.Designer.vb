<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PageReports
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim ListViewItem75 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "", ""}, -1)
        Me.Sections = New System.Windows.Forms.TableLayoutPanel()
        Me.Section1 = New System.Windows.Forms.Panel()
        Me.MenuName = New System.Windows.Forms.Label()
        Me.Section0 = New System.Windows.Forms.Panel()
        Me.Result = New System.Windows.Forms.ListView()
        Me.NameReport = New System.Windows.Forms.ColumnHeader()
        Me.TypeReport = New System.Windows.Forms.ColumnHeader()
        Me.Код = New System.Windows.Forms.ColumnHeader()
        Me.Section2 = New System.Windows.Forms.Panel()
        Me.ButView = New System.Windows.Forms.Button()
        Me.ButFolderArc = New System.Windows.Forms.Button()
        Me.ButCloseALL = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.КонструкторToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditTemplate = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditQueries = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditTableReports = New System.Windows.Forms.ToolStripMenuItem()
        Me.GoSite = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sections.SuspendLayout()
        Me.Section1.SuspendLayout()
        Me.Section0.SuspendLayout()
        Me.Section2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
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
        Me.Sections.Margin = New System.Windows.Forms.Padding(2)
        Me.Sections.Name = "Sections"
        Me.Sections.RowCount = 3
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.Sections.Size = New System.Drawing.Size(451, 260)
        Me.Sections.TabIndex = 2
        '
        'Section1
        '
        Me.Section1.AutoScroll = True
        Me.Section1.Controls.Add(Me.MenuName)
        Me.Section1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Section1.Location = New System.Drawing.Point(2, 2)
        Me.Section1.Margin = New System.Windows.Forms.Padding(2)
        Me.Section1.Name = "Section1"
        Me.Section1.Size = New System.Drawing.Size(447, 32)
        Me.Section1.TabIndex = 0
        '
        'MenuName
        '
        Me.MenuName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MenuName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.MenuName.Location = New System.Drawing.Point(0, 0)
        Me.MenuName.Name = "MenuName"
        Me.MenuName.Size = New System.Drawing.Size(447, 32)
        Me.MenuName.TabIndex = 5
        Me.MenuName.Text = "Печать и просмотр отчетов"
        Me.MenuName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Section0
        '
        Me.Section0.AutoScroll = True
        Me.Section0.AutoSize = True
        Me.Section0.Controls.Add(Me.Result)
        Me.Section0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Section0.Location = New System.Drawing.Point(2, 38)
        Me.Section0.Margin = New System.Windows.Forms.Padding(2)
        Me.Section0.Name = "Section0"
        Me.Section0.Size = New System.Drawing.Size(447, 182)
        Me.Section0.TabIndex = 3
        '
        'Result
        '
        Me.Result.CheckBoxes = True
        Me.Result.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.NameReport, Me.TypeReport, Me.Код})
        Me.Result.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Result.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Result.GridLines = True
        Me.Result.HideSelection = False
        ListViewItem75.StateImageIndex = 0
        Me.Result.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem75})
        Me.Result.Location = New System.Drawing.Point(0, 0)
        Me.Result.Name = "Result"
        Me.Result.Size = New System.Drawing.Size(447, 182)
        Me.Result.TabIndex = 9
        Me.Result.UseCompatibleStateImageBehavior = False
        Me.Result.View = System.Windows.Forms.View.Details
        '
        'NameReport
        '
        Me.NameReport.Text = "Название отчета"
        Me.NameReport.Width = 296
        '
        'TypeReport
        '
        Me.TypeReport.Text = "Тип отчета"
        Me.TypeReport.Width = 94
        '
        'Код
        '
        Me.Код.Text = "Код"
        Me.Код.Width = 47
        '
        'Section2
        '
        Me.Section2.Controls.Add(Me.ButView)
        Me.Section2.Controls.Add(Me.ButFolderArc)
        Me.Section2.Controls.Add(Me.ButCloseALL)
        Me.Section2.Controls.Add(Me.MenuStrip1)
        Me.Section2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Section2.Location = New System.Drawing.Point(2, 224)
        Me.Section2.Margin = New System.Windows.Forms.Padding(2)
        Me.Section2.Name = "Section2"
        Me.Section2.Size = New System.Drawing.Size(447, 34)
        Me.Section2.TabIndex = 4
        '
        'ButView
        '
        Me.ButView.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.ButView.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButView.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButView.Location = New System.Drawing.Point(4, 4)
        Me.ButView.Name = "ButView"
        Me.ButView.Size = New System.Drawing.Size(115, 27)
        Me.ButView.TabIndex = 2
        Me.ButView.Text = "Просмотр и печать"
        Me.ButView.UseVisualStyleBackColor = True
        '
        'ButFolderArc
        '
        Me.ButFolderArc.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.ButFolderArc.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButFolderArc.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButFolderArc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButFolderArc.Location = New System.Drawing.Point(255, 4)
        Me.ButFolderArc.Name = "ButFolderArc"
        Me.ButFolderArc.Size = New System.Drawing.Size(68, 27)
        Me.ButFolderArc.TabIndex = 1
        Me.ButFolderArc.Text = "Папка"
        Me.ButFolderArc.UseVisualStyleBackColor = True
        '
        'ButCloseALL
        '
        Me.ButCloseALL.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.ButCloseALL.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButCloseALL.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButCloseALL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButCloseALL.Location = New System.Drawing.Point(125, 4)
        Me.ButCloseALL.Name = "ButCloseALL"
        Me.ButCloseALL.Size = New System.Drawing.Size(124, 27)
        Me.ButCloseALL.TabIndex = 1
        Me.ButCloseALL.Text = "Закрыть все отчеты"
        Me.ButCloseALL.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.КонструкторToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(326, 4)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(95, 27)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = False
        '
        'КонструкторToolStripMenuItem
        '
        Me.КонструкторToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditTemplate, Me.EditQueries, Me.EditTableReports, Me.GoSite})
        Me.КонструкторToolStripMenuItem.Name = "КонструкторToolStripMenuItem"
        Me.КонструкторToolStripMenuItem.Size = New System.Drawing.Size(85, 23)
        Me.КонструкторToolStripMenuItem.Text = "Конструктор"
        '
        'EditTemplate
        '
        Me.EditTemplate.Name = "EditTemplate"
        Me.EditTemplate.Size = New System.Drawing.Size(217, 22)
        Me.EditTemplate.Text = "Редактирование шаблона"
        '
        'EditQueries
        '
        Me.EditQueries.Name = "EditQueries"
        Me.EditQueries.Size = New System.Drawing.Size(217, 22)
        Me.EditQueries.Text = "Редактирование запроса"
        '
        'EditTableReports
        '
        Me.EditTableReports.Name = "EditTableReports"
        Me.EditTableReports.Size = New System.Drawing.Size(217, 22)
        Me.EditTableReports.Text = "Таблица отчетов"
        '
        'GoSite
        '
        Me.GoSite.Name = "GoSite"
        Me.GoSite.Size = New System.Drawing.Size(217, 22)
        Me.GoSite.Text = "Заказать доработку"
        '
        'PageReports
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Sections)
        Me.Name = "PageReports"
        Me.Size = New System.Drawing.Size(451, 260)
        Me.Sections.ResumeLayout(False)
        Me.Sections.PerformLayout()
        Me.Section1.ResumeLayout(False)
        Me.Section0.ResumeLayout(False)
        Me.Section2.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Sections As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Section1 As System.Windows.Forms.Panel
    Friend WithEvents MenuName As System.Windows.Forms.Label
    Friend WithEvents Section0 As System.Windows.Forms.Panel
    Friend WithEvents Result As System.Windows.Forms.ListView
    Friend WithEvents NameReport As System.Windows.Forms.ColumnHeader
    Friend WithEvents TypeReport As System.Windows.Forms.ColumnHeader
    Friend WithEvents Код As System.Windows.Forms.ColumnHeader
    Friend WithEvents Section2 As System.Windows.Forms.Panel
    Friend WithEvents ButView As System.Windows.Forms.Button
    Friend WithEvents ButCloseALL As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents КонструкторToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditTemplate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditQueries As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditTableReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButFolderArc As System.Windows.Forms.Button
    Friend WithEvents GoSite As System.Windows.Forms.ToolStripMenuItem

End Class
