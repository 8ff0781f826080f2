<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PageDataGrid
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PageDataGrid))
        Me.Sections = New System.Windows.Forms.TableLayoutPanel()
        Me.Section0 = New System.Windows.Forms.Panel()
        Me.contextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.copyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyClipboardMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pasteCtrlVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelNavigation = New System.Windows.Forms.Panel()
        Me.ЭкспортВExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.УдалитьЗаписьToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridView1 = New galdelix.Controls.MyEditorTable()
        Me.PageNavigator1 = New galdelix.Controls.PageNavigator()
        Me.Sections.SuspendLayout()
        Me.Section0.SuspendLayout()
        Me.contextMenuStrip1.SuspendLayout()
        Me.PanelNavigation.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Sections
        '
        Me.Sections.AutoSize = True
        Me.Sections.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Sections.ColumnCount = 1
        Me.Sections.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Sections.Controls.Add(Me.Section0, 0, 0)
        Me.Sections.Controls.Add(Me.PanelNavigation, 0, 1)
        Me.Sections.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Sections.Location = New System.Drawing.Point(0, 0)
        Me.Sections.Margin = New System.Windows.Forms.Padding(2)
        Me.Sections.Name = "Sections"
        Me.Sections.RowCount = 2
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.Sections.Size = New System.Drawing.Size(187, 81)
        Me.Sections.TabIndex = 2
        '
        'Section0
        '
        Me.Section0.AutoScroll = True
        Me.Section0.AutoSize = True
        Me.Section0.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Section0.Controls.Add(Me.DataGridView1)
        Me.Section0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Section0.Location = New System.Drawing.Point(2, 2)
        Me.Section0.Margin = New System.Windows.Forms.Padding(2)
        Me.Section0.Name = "Section0"
        Me.Section0.Size = New System.Drawing.Size(183, 52)
        Me.Section0.TabIndex = 3
        '
        'contextMenuStrip1
        '
        Me.contextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.copyToolStripMenuItem, Me.CopyClipboardMenuItem, Me.pasteCtrlVToolStripMenuItem, Me.ЭкспортВExcelToolStripMenuItem, Me.УдалитьЗаписьToolStripMenuItem})
        Me.contextMenuStrip1.Name = "contextMenuStrip1"
        Me.contextMenuStrip1.Size = New System.Drawing.Size(230, 136)
        '
        'copyToolStripMenuItem
        '
        Me.copyToolStripMenuItem.Name = "copyToolStripMenuItem"
        Me.copyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.copyToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.copyToolStripMenuItem.Text = "&Копировать область"
        '
        'CopyClipboardMenuItem
        '
        Me.CopyClipboardMenuItem.Name = "CopyClipboardMenuItem"
        Me.CopyClipboardMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.CopyClipboardMenuItem.Text = "Копировать всю таблицу"
        '
        'pasteCtrlVToolStripMenuItem
        '
        Me.pasteCtrlVToolStripMenuItem.Name = "pasteCtrlVToolStripMenuItem"
        Me.pasteCtrlVToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.pasteCtrlVToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.pasteCtrlVToolStripMenuItem.Text = "Поместить область"
        '
        'PanelNavigation
        '
        Me.PanelNavigation.AutoSize = True
        Me.PanelNavigation.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelNavigation.Controls.Add(Me.PageNavigator1)
        Me.PanelNavigation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelNavigation.Location = New System.Drawing.Point(0, 56)
        Me.PanelNavigation.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelNavigation.Name = "PanelNavigation"
        Me.PanelNavigation.Size = New System.Drawing.Size(187, 25)
        Me.PanelNavigation.TabIndex = 5
        '
        'ЭкспортВExcelToolStripMenuItem
        '
        Me.ЭкспортВExcelToolStripMenuItem.Image = CType(resources.GetObject("ЭкспортВExcelToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ЭкспортВExcelToolStripMenuItem.Name = "ЭкспортВExcelToolStripMenuItem"
        Me.ЭкспортВExcelToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ЭкспортВExcelToolStripMenuItem.Text = "Экспорт в Excel"
        '
        'УдалитьЗаписьToolStripMenuItem
        '
        Me.УдалитьЗаписьToolStripMenuItem.Image = CType(resources.GetObject("УдалитьЗаписьToolStripMenuItem.Image"), System.Drawing.Image)
        Me.УдалитьЗаписьToolStripMenuItem.Name = "УдалитьЗаписьToolStripMenuItem"
        Me.УдалитьЗаписьToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.УдалитьЗаписьToolStripMenuItem.Text = "Удалить запись"
        Me.УдалитьЗаписьToolStripMenuItem.Visible = False
        '
        'DataGridView1
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.ContextMenuStrip = Me.contextMenuStrip1
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(183, 52)
        Me.DataGridView1.TabIndex = 0
        '
        'PageNavigator1
        '
        Me.PageNavigator1.AutoSize = True
        Me.PageNavigator1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PageNavigator1.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PageNavigator1.DataGridView1 = Me.DataGridView1
        Me.PageNavigator1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageNavigator1.Location = New System.Drawing.Point(0, 0)
        Me.PageNavigator1.Margin = New System.Windows.Forms.Padding(0)
        Me.PageNavigator1.Name = "PageNavigator1"
        Me.PageNavigator1.PageDataGrid1 = Nothing
        Me.PageNavigator1.Pager_Exists = True
        Me.PageNavigator1.Size = New System.Drawing.Size(187, 25)
        Me.PageNavigator1.TabIndex = 0
        '
        'PageDataGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.Sections)
        Me.MinimumSize = New System.Drawing.Size(0, 81)
        Me.Name = "PageDataGrid"
        Me.Size = New System.Drawing.Size(187, 81)
        Me.Sections.ResumeLayout(False)
        Me.Sections.PerformLayout()
        Me.Section0.ResumeLayout(False)
        Me.contextMenuStrip1.ResumeLayout(False)
        Me.PanelNavigation.ResumeLayout(False)
        Me.PanelNavigation.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Sections As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Section0 As System.Windows.Forms.Panel
    Friend WithEvents PanelNavigation As System.Windows.Forms.Panel
    Public WithEvents DataGridView1 As galdelix.Controls.MyEditorTable
    Public WithEvents contextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents copyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents pasteCtrlVToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyClipboardMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents PageNavigator1 As galdelix.Controls.PageNavigator
    Friend WithEvents УдалитьЗаписьToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ЭкспортВExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
