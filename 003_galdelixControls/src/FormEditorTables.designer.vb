<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEditorTables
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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormEditorTables))
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PageDataGrid_UserTable = New galdelix.Controls.PageDataGrid()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ButClear = New System.Windows.Forms.Button()
        Me.txtFind = New galdelix.Controls.MyTextbox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.Menu1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBoxExcel = New System.Windows.Forms.GroupBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.FileNameExcel = New System.Windows.Forms.ComboBox()
        Me.ButOpenExcel = New System.Windows.Forms.Button()
        Me.ButImport = New System.Windows.Forms.Button()
        Me.miniToolStrip = New System.Windows.Forms.MenuStrip()
        Me.groupTabs = New System.Windows.Forms.TabControl()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBoxExcel.SuspendLayout()
        Me.groupTabs.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPage1.Size = New System.Drawing.Size(879, 631)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Справочники"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Gainsboro
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PageDataGrid_UserTable, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 2)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 49.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(873, 627)
        Me.TableLayoutPanel1.TabIndex = 28
        '
        'PageDataGrid_UserTable
        '
        Me.PageDataGrid_UserTable.AutoSize = True
        Me.PageDataGrid_UserTable.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PageDataGrid_UserTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageDataGrid_UserTable.Location = New System.Drawing.Point(322, 54)
        Me.PageDataGrid_UserTable.Margin = New System.Windows.Forms.Padding(5)
        Me.PageDataGrid_UserTable.MinimumSize = New System.Drawing.Size(0, 100)
        Me.PageDataGrid_UserTable.Name = "PageDataGrid_UserTable"
        Me.PageDataGrid_UserTable.Size = New System.Drawing.Size(546, 568)
        Me.PageDataGrid_UserTable.TabIndex = 28
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.Controls.Add(Me.ButClear)
        Me.Panel1.Controls.Add(Me.txtFind)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(321, 4)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(548, 41)
        Me.Panel1.TabIndex = 29
        '
        'ButClear
        '
        Me.ButClear.Location = New System.Drawing.Point(335, 0)
        Me.ButClear.Margin = New System.Windows.Forms.Padding(4)
        Me.ButClear.Name = "ButClear"
        Me.ButClear.Size = New System.Drawing.Size(139, 37)
        Me.ButClear.TabIndex = 3
        Me.ButClear.Text = "Отобразить ВСЕ"
        Me.ButClear.UseVisualStyleBackColor = True
        Me.ButClear.Visible = False
        '
        'txtFind
        '
        Me.txtFind.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtFind.ForeColor = System.Drawing.Color.Black
        Me.txtFind.Location = New System.Drawing.Point(73, 7)
        Me.txtFind.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFind.My_Caption = "Поиск: "
        Me.txtFind.My_ConnectionID = -1
        Me.txtFind.My_Fields = Nothing
        Me.txtFind.My_Format = Nothing
        Me.txtFind.My_FormatType = galdelix.Controls.MyTextbox.FormatType.NoSet
        Me.txtFind.My_IsMultiselect = False
        Me.txtFind.My_Name = "MyTextbox1"
        Me.txtFind.My_RegularExpression = ""
        Me.txtFind.My_SQL = ""
        Me.txtFind.My_WaterMarkColor = System.Drawing.Color.Gray
        Me.txtFind.My_WaterMarkText = ""
        Me.txtFind.Name = "txtFind"
        Me.txtFind.Size = New System.Drawing.Size(252, 23)
        Me.txtFind.TabIndex = 1
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBoxExcel, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(4, 4)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel1.SetRowSpan(Me.TableLayoutPanel2, 2)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(309, 619)
        Me.TableLayoutPanel2.TabIndex = 30
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSize = True
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.MenuStrip1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.GroupBox1.Size = New System.Drawing.Size(301, 409)
        Me.GroupBox1.TabIndex = 30
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Выберите"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Transparent
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MenuStrip1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu1ToolStripMenuItem})
        Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.MenuStrip1.Location = New System.Drawing.Point(7, 21)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(0)
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuStrip1.Size = New System.Drawing.Size(287, 382)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.ToolTip1.SetToolTip(Me.MenuStrip1, "Выберите справочник для редактирования")
        '
        'Menu1ToolStripMenuItem
        '
        Me.Menu1ToolStripMenuItem.BackColor = System.Drawing.Color.Transparent
        Me.Menu1ToolStripMenuItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Menu1ToolStripMenuItem.Checked = True
        Me.Menu1ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Menu1ToolStripMenuItem.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Menu1ToolStripMenuItem.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Menu1ToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Menu1ToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.Menu1ToolStripMenuItem.Name = "Menu1ToolStripMenuItem"
        Me.Menu1ToolStripMenuItem.Padding = New System.Windows.Forms.Padding(5, 7, 5, 7)
        Me.Menu1ToolStripMenuItem.Size = New System.Drawing.Size(286, 37)
        Me.Menu1ToolStripMenuItem.Text = "Список данных"
        Me.Menu1ToolStripMenuItem.ToolTipText = "Справочник"
        '
        'GroupBoxExcel
        '
        Me.GroupBoxExcel.Controls.Add(Me.ProgressBar1)
        Me.GroupBoxExcel.Controls.Add(Me.FileNameExcel)
        Me.GroupBoxExcel.Controls.Add(Me.ButOpenExcel)
        Me.GroupBoxExcel.Controls.Add(Me.ButImport)
        Me.GroupBoxExcel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBoxExcel.Location = New System.Drawing.Point(4, 421)
        Me.GroupBoxExcel.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBoxExcel.Name = "GroupBoxExcel"
        Me.GroupBoxExcel.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBoxExcel.Size = New System.Drawing.Size(301, 194)
        Me.GroupBoxExcel.TabIndex = 31
        Me.GroupBoxExcel.TabStop = False
        Me.GroupBoxExcel.Text = "Импорт из Excel"
        Me.GroupBoxExcel.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(10, 159)
        Me.ProgressBar1.Margin = New System.Windows.Forms.Padding(4)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(284, 25)
        Me.ProgressBar1.TabIndex = 5
        Me.ProgressBar1.Visible = False
        '
        'FileNameExcel
        '
        Me.FileNameExcel.FormattingEnabled = True
        Me.FileNameExcel.Location = New System.Drawing.Point(8, 23)
        Me.FileNameExcel.Margin = New System.Windows.Forms.Padding(4)
        Me.FileNameExcel.Name = "FileNameExcel"
        Me.FileNameExcel.Size = New System.Drawing.Size(284, 24)
        Me.FileNameExcel.TabIndex = 6
        '
        'ButOpenExcel
        '
        Me.ButOpenExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButOpenExcel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButOpenExcel.Location = New System.Drawing.Point(8, 57)
        Me.ButOpenExcel.Margin = New System.Windows.Forms.Padding(4)
        Me.ButOpenExcel.Name = "ButOpenExcel"
        Me.ButOpenExcel.Size = New System.Drawing.Size(285, 37)
        Me.ButOpenExcel.TabIndex = 3
        Me.ButOpenExcel.Text = "Открыть файл"
        Me.ButOpenExcel.UseVisualStyleBackColor = True
        '
        'ButImport
        '
        Me.ButImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButImport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButImport.Image = CType(resources.GetObject("ButImport.Image"), System.Drawing.Image)
        Me.ButImport.Location = New System.Drawing.Point(10, 101)
        Me.ButImport.Margin = New System.Windows.Forms.Padding(4)
        Me.ButImport.Name = "ButImport"
        Me.ButImport.Size = New System.Drawing.Size(282, 50)
        Me.ButImport.TabIndex = 3
        Me.ButImport.Text = "Выполнить импорт"
        Me.ButImport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ButImport.UseVisualStyleBackColor = True
        '
        'miniToolStrip
        '
        Me.miniToolStrip.AutoSize = False
        Me.miniToolStrip.BackColor = System.Drawing.Color.Transparent
        Me.miniToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.miniToolStrip.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.miniToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.miniToolStrip.Location = New System.Drawing.Point(42, 40)
        Me.miniToolStrip.Name = "miniToolStrip"
        Me.miniToolStrip.Padding = New System.Windows.Forms.Padding(0)
        Me.miniToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.miniToolStrip.Size = New System.Drawing.Size(177, 409)
        Me.miniToolStrip.TabIndex = 0
        '
        'groupTabs
        '
        Me.groupTabs.Controls.Add(Me.TabPage1)
        Me.groupTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.groupTabs.Location = New System.Drawing.Point(0, 0)
        Me.groupTabs.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.groupTabs.Name = "groupTabs"
        Me.groupTabs.SelectedIndex = 0
        Me.groupTabs.Size = New System.Drawing.Size(887, 660)
        Me.groupTabs.TabIndex = 18
        '
        'FormEditorTables
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(887, 660)
        Me.Controls.Add(Me.groupTabs)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(18, 86)
        Me.Name = "FormСправочники"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Редактирование справочников"
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBoxExcel.ResumeLayout(False)
        Me.groupTabs.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PageNavigator_Form As galdelix.Controls.PageNavigator
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents Menu1ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PageDataGrid_UserTable As galdelix.Controls.PageDataGrid
    Friend WithEvents Panel1 As Panel
    Friend WithEvents txtFind As galdelix.Controls.MyTextbox
    Friend WithEvents miniToolStrip As MenuStrip
    Friend WithEvents groupTabs As TabControl
    Friend WithEvents ButClear As Button
    Friend WithEvents ButImport As Button
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents GroupBoxExcel As GroupBox
    Friend WithEvents ButOpenExcel As Button
    Friend WithEvents FileNameExcel As ComboBox
    Friend WithEvents ToolTip1 As ToolTip
End Class
