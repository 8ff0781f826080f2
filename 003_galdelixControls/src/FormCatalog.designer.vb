<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCatalog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCatalog))
        Me.TableLayoutPanel_Main = New System.Windows.Forms.TableLayoutPanel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TabGroup = New System.Windows.Forms.TabControl()
        Me.Меню = New System.Windows.Forms.TabPage()
        Me.PanelMenu1 = New System.Windows.Forms.Panel()
        Me.PanelMenu2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox_Find = New System.Windows.Forms.GroupBox()
        Me.lblCaption = New System.Windows.Forms.Label()
        Me.ButFindALL = New System.Windows.Forms.Button()
        Me.ButALL = New System.Windows.Forms.Button()
        Me.ButFind = New System.Windows.Forms.Button()
        Me.txtFind = New System.Windows.Forms.TextBox()
        Me.PanelGrid = New System.Windows.Forms.Panel()
        Me.TabControl_GridView = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.PageDataGrid1 = New galdelix.Controls.PageDataGrid()
        Me.PanelTop = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel_Main.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TabGroup.SuspendLayout()
        Me.Меню.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox_Find.SuspendLayout()
        Me.PanelGrid.SuspendLayout()
        Me.TabControl_GridView.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel_Main
        '
        Me.TableLayoutPanel_Main.AutoSize = True
        Me.TableLayoutPanel_Main.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel_Main.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TableLayoutPanel_Main.ColumnCount = 1
        Me.TableLayoutPanel_Main.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Main.Controls.Add(Me.SplitContainer1, 0, 1)
        Me.TableLayoutPanel_Main.Controls.Add(Me.PanelTop, 0, 0)
        Me.TableLayoutPanel_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_Main.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel_Main.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel_Main.Name = "TableLayoutPanel_Main"
        Me.TableLayoutPanel_Main.RowCount = 2
        Me.TableLayoutPanel_Main.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_Main.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Main.Size = New System.Drawing.Size(1088, 554)
        Me.TableLayoutPanel_Main.TabIndex = 3
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(4, 74)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.AutoScroll = True
        Me.SplitContainer1.Panel1.Controls.Add(Me.TabGroup)
        Me.SplitContainer1.Panel1MinSize = 150
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1080, 476)
        Me.SplitContainer1.SplitterDistance = 318
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 2
        '
        'TabGroup
        '
        Me.TabGroup.Controls.Add(Me.Меню)
        Me.TabGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabGroup.Location = New System.Drawing.Point(0, 0)
        Me.TabGroup.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabGroup.Name = "TabGroup"
        Me.TabGroup.SelectedIndex = 0
        Me.TabGroup.Size = New System.Drawing.Size(318, 476)
        Me.TabGroup.TabIndex = 0
        '
        'Меню
        '
        Me.Меню.AutoScroll = True
        Me.Меню.Controls.Add(Me.PanelMenu1)
        Me.Меню.Controls.Add(Me.PanelMenu2)
        Me.Меню.Location = New System.Drawing.Point(4, 25)
        Me.Меню.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Меню.Name = "Меню"
        Me.Меню.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Меню.Size = New System.Drawing.Size(310, 447)
        Me.Меню.TabIndex = 0
        Me.Меню.Text = "Меню"
        Me.Меню.UseVisualStyleBackColor = True
        '
        'PanelMenu1
        '
        Me.PanelMenu1.AutoScroll = True
        Me.PanelMenu1.AutoSize = True
        Me.PanelMenu1.BackColor = System.Drawing.Color.Transparent
        Me.PanelMenu1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMenu1.Location = New System.Drawing.Point(3, 2)
        Me.PanelMenu1.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelMenu1.Name = "PanelMenu1"
        Me.PanelMenu1.Size = New System.Drawing.Size(304, 443)
        Me.PanelMenu1.TabIndex = 1
        '
        'PanelMenu2
        '
        Me.PanelMenu2.AutoSize = True
        Me.PanelMenu2.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.PanelMenu2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelMenu2.Location = New System.Drawing.Point(3, 445)
        Me.PanelMenu2.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelMenu2.Name = "PanelMenu2"
        Me.PanelMenu2.Size = New System.Drawing.Size(304, 0)
        Me.PanelMenu2.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox_Find, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelGrid, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(757, 476)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'GroupBox_Find
        '
        Me.GroupBox_Find.Controls.Add(Me.lblCaption)
        Me.GroupBox_Find.Controls.Add(Me.ButFindALL)
        Me.GroupBox_Find.Controls.Add(Me.ButALL)
        Me.GroupBox_Find.Controls.Add(Me.ButFind)
        Me.GroupBox_Find.Controls.Add(Me.txtFind)
        Me.GroupBox_Find.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_Find.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox_Find.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox_Find.Name = "GroupBox_Find"
        Me.GroupBox_Find.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox_Find.Size = New System.Drawing.Size(749, 87)
        Me.GroupBox_Find.TabIndex = 2
        Me.GroupBox_Find.TabStop = False
        Me.GroupBox_Find.Text = "Поиск"
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = True
        Me.lblCaption.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblCaption.ForeColor = System.Drawing.Color.DimGray
        Me.lblCaption.Location = New System.Drawing.Point(12, 20)
        Me.lblCaption.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(237, 24)
        Me.lblCaption.TabIndex = 3
        Me.lblCaption.Text = "Расходные документы"
        '
        'ButFindALL
        '
        Me.ButFindALL.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButFindALL.Image = CType(resources.GetObject("ButFindALL.Image"), System.Drawing.Image)
        Me.ButFindALL.Location = New System.Drawing.Point(471, 26)
        Me.ButFindALL.Margin = New System.Windows.Forms.Padding(4)
        Me.ButFindALL.Name = "ButFindALL"
        Me.ButFindALL.Size = New System.Drawing.Size(168, 54)
        Me.ButFindALL.TabIndex = 2
        Me.ButFindALL.Text = "Расширенный " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "поиск"
        Me.ButFindALL.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ButFindALL.UseVisualStyleBackColor = True
        '
        'ButALL
        '
        Me.ButALL.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButALL.Image = CType(resources.GetObject("ButALL.Image"), System.Drawing.Image)
        Me.ButALL.Location = New System.Drawing.Point(643, 26)
        Me.ButALL.Margin = New System.Windows.Forms.Padding(4)
        Me.ButALL.Name = "ButALL"
        Me.ButALL.Size = New System.Drawing.Size(173, 54)
        Me.ButALL.TabIndex = 2
        Me.ButALL.Text = "Отобразить " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "все записи"
        Me.ButALL.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ButALL.UseVisualStyleBackColor = True
        Me.ButALL.Visible = False
        '
        'ButFind
        '
        Me.ButFind.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButFind.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ButFind.Image = CType(resources.GetObject("ButFind.Image"), System.Drawing.Image)
        Me.ButFind.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButFind.Location = New System.Drawing.Point(335, 26)
        Me.ButFind.Margin = New System.Windows.Forms.Padding(4)
        Me.ButFind.Name = "ButFind"
        Me.ButFind.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
        Me.ButFind.Size = New System.Drawing.Size(128, 54)
        Me.ButFind.TabIndex = 2
        Me.ButFind.Text = " НАЙТИ"
        Me.ButFind.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ButFind.UseVisualStyleBackColor = True
        '
        'txtFind
        '
        Me.txtFind.Location = New System.Drawing.Point(17, 47)
        Me.txtFind.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFind.Name = "txtFind"
        Me.txtFind.Size = New System.Drawing.Size(308, 22)
        Me.txtFind.TabIndex = 1
        '
        'PanelGrid
        '
        Me.PanelGrid.Controls.Add(Me.TabControl_GridView)
        Me.PanelGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelGrid.Location = New System.Drawing.Point(4, 99)
        Me.PanelGrid.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelGrid.Name = "PanelGrid"
        Me.PanelGrid.Size = New System.Drawing.Size(749, 373)
        Me.PanelGrid.TabIndex = 4
        '
        'TabControl_GridView
        '
        Me.TabControl_GridView.Controls.Add(Me.TabPage1)
        Me.TabControl_GridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl_GridView.Location = New System.Drawing.Point(0, 0)
        Me.TabControl_GridView.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl_GridView.Name = "TabControl_GridView"
        Me.TabControl_GridView.SelectedIndex = 0
        Me.TabControl_GridView.Size = New System.Drawing.Size(749, 373)
        Me.TabControl_GridView.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.PageDataGrid1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Size = New System.Drawing.Size(741, 344)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Таблица"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'PageDataGrid1
        '
        Me.PageDataGrid1.AutoSize = True
        Me.PageDataGrid1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PageDataGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageDataGrid1.Location = New System.Drawing.Point(4, 4)
        Me.PageDataGrid1.Margin = New System.Windows.Forms.Padding(5)
        Me.PageDataGrid1.MinimumSize = New System.Drawing.Size(0, 100)
        Me.PageDataGrid1.Name = "PageDataGrid1"
        Me.PageDataGrid1.Size = New System.Drawing.Size(733, 336)
        Me.PageDataGrid1.TabIndex = 0
        '
        'PanelTop
        '
        Me.PanelTop.AutoSize = True
        Me.PanelTop.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelTop.BackColor = System.Drawing.Color.Transparent
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelTop.Location = New System.Drawing.Point(4, 4)
        Me.PanelTop.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelTop.MinimumSize = New System.Drawing.Size(133, 62)
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Size = New System.Drawing.Size(1080, 62)
        Me.PanelTop.TabIndex = 3
        '
        'FormCatalog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1088, 554)
        Me.Controls.Add(Me.TableLayoutPanel_Main)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FormCatalog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Форма поиска данных"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TableLayoutPanel_Main.ResumeLayout(False)
        Me.TableLayoutPanel_Main.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TabGroup.ResumeLayout(False)
        Me.Меню.ResumeLayout(False)
        Me.Меню.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox_Find.ResumeLayout(False)
        Me.GroupBox_Find.PerformLayout()
        Me.PanelGrid.ResumeLayout(False)
        Me.TabControl_GridView.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButFind As System.Windows.Forms.Button
    Friend WithEvents txtFind As System.Windows.Forms.TextBox
    Friend WithEvents ButALL As System.Windows.Forms.Button
    Friend WithEvents ButFindALL As System.Windows.Forms.Button
    Friend WithEvents lblCaption As System.Windows.Forms.Label
    Friend WithEvents PanelGrid As System.Windows.Forms.Panel
    Public WithEvents PageDataGrid1 As galdelix.Controls.PageDataGrid
    Friend WithEvents TabGroup As System.Windows.Forms.TabControl
    Friend WithEvents Меню As System.Windows.Forms.TabPage
    Friend WithEvents PanelMenu2 As System.Windows.Forms.Panel
    Public WithEvents PanelMenu1 As System.Windows.Forms.Panel
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents TabControl_GridView As System.Windows.Forms.TabControl
    Public WithEvents PanelTop As System.Windows.Forms.Panel
    Public WithEvents GroupBox_Find As System.Windows.Forms.GroupBox
    Public WithEvents TableLayoutPanel_Main As System.Windows.Forms.TableLayoutPanel


End Class
