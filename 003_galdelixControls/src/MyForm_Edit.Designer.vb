<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyForm_Edit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MyForm_Edit))
        Me.Caption0 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PanelMain = New System.Windows.Forms.Panel()
        Me.TableALL = New System.Windows.Forms.TableLayoutPanel()
        Me.Value0 = New System.Windows.Forms.TextBox()
        Me.PanelNavigation = New System.Windows.Forms.Panel()
        Me.PageNavigator1 = New galdelix.Controls.PageNavigator()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.MenuUp = New System.Windows.Forms.MenuStrip()
        Me.ГлавныйВидToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ОтправитьEMAILToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.GroupBox1.SuspendLayout()
        Me.PanelMain.SuspendLayout()
        Me.TableALL.SuspendLayout()
        Me.PanelNavigation.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.MenuUp.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Caption0
        '
        Me.Caption0.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Caption0.AutoSize = True
        Me.Caption0.Location = New System.Drawing.Point(3, 6)
        Me.Caption0.Name = "Caption0"
        Me.Caption0.Size = New System.Drawing.Size(39, 13)
        Me.Caption0.TabIndex = 0
        Me.Caption0.Text = "Label1"
        Me.Caption0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Caption0.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSize = True
        Me.GroupBox1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox1.Controls.Add(Me.PanelMain)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(434, 55)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Введите данные"
        '
        'PanelMain
        '
        Me.PanelMain.AutoScroll = True
        Me.PanelMain.AutoSize = True
        Me.PanelMain.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelMain.Controls.Add(Me.TableALL)
        Me.PanelMain.Dock = System.Windows.Forms.DockStyle.None
        Me.PanelMain.Location = New System.Drawing.Point(3, 16)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Padding = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.PanelMain.Size = New System.Drawing.Size(428, 36)
        Me.PanelMain.TabIndex = 2
        '
        'TableALL
        '
        Me.TableALL.AutoSize = True
        Me.TableALL.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableALL.ColumnCount = 2
        Me.TableALL.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableALL.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableALL.Controls.Add(Me.Value0, 1, 0)
        Me.TableALL.Controls.Add(Me.Caption0, 0, 0)
        Me.TableALL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableALL.Location = New System.Drawing.Point(5, 5)
        Me.TableALL.Name = "TableALL"
        Me.TableALL.RowCount = 1
        Me.TableALL.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableALL.Size = New System.Drawing.Size(418, 26)
        Me.TableALL.TabIndex = 9
        '
        'Value0
        '
        Me.Value0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Value0.Location = New System.Drawing.Point(48, 3)
        Me.Value0.Name = "Value0"
        Me.Value0.Size = New System.Drawing.Size(367, 20)
        Me.Value0.TabIndex = 1
        Me.Value0.Visible = False
        '
        'PanelNavigation
        '
        Me.PanelNavigation.AutoSize = True
        Me.PanelNavigation.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelNavigation.Controls.Add(Me.PageNavigator1)
        Me.PanelNavigation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelNavigation.Location = New System.Drawing.Point(3, 64)
        Me.PanelNavigation.Name = "PanelNavigation"
        Me.PanelNavigation.Size = New System.Drawing.Size(434, 25)
        Me.PanelNavigation.TabIndex = 4
        '
        'PageNavigator1
        '
        Me.PageNavigator1.AutoSize = True
        Me.PageNavigator1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PageNavigator1.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.PageNavigator1.DataGridView1 = Nothing
        Me.PageNavigator1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageNavigator1.Location = New System.Drawing.Point(0, 0)
        Me.PageNavigator1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.PageNavigator1.Name = "PageNavigator1"
        Me.PageNavigator1.PageDataGrid1 = Nothing
        Me.PageNavigator1.Pager_Exists = True
        Me.PageNavigator1.Size = New System.Drawing.Size(434, 25)
        Me.PageNavigator1.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelNavigation, 0, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(440, 92)
        Me.TableLayoutPanel1.TabIndex = 5
        '
        'MenuUp
        '
        Me.MenuUp.BackgroundImage = My.Resources.Resources.BackgroundImage
        Me.MenuUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MenuUp.Font = New System.Drawing.Font("Segoe UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.MenuUp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ГлавныйВидToolStripMenuItem, Me.ОтправитьEMAILToolStripMenuItem})
        Me.MenuUp.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.MenuUp.Location = New System.Drawing.Point(0, 0)
        Me.MenuUp.Name = "MenuUp"
        Me.MenuUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MenuUp.Size = New System.Drawing.Size(418, 27)
        Me.MenuUp.TabIndex = 3
        Me.MenuUp.Text = "MenuStrip1"
        Me.MenuUp.Visible = False
        '
        'ГлавныйВидToolStripMenuItem
        '
        Me.ГлавныйВидToolStripMenuItem.Image = CType(resources.GetObject("ГлавныйВидToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ГлавныйВидToolStripMenuItem.Name = "ГлавныйВидToolStripMenuItem"
        Me.ГлавныйВидToolStripMenuItem.Size = New System.Drawing.Size(144, 29)
        Me.ГлавныйВидToolStripMenuItem.Text = "Отправить SMS"
        '
        'ОтправитьEMAILToolStripMenuItem
        '
        Me.ОтправитьEMAILToolStripMenuItem.Image = CType(resources.GetObject("ОтправитьEMAILToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ОтправитьEMAILToolStripMenuItem.Name = "ОтправитьEMAILToolStripMenuItem"
        Me.ОтправитьEMAILToolStripMenuItem.Size = New System.Drawing.Size(157, 29)
        Me.ОтправитьEMAILToolStripMenuItem.Text = "Отправить EMAIL"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel1.Controls.Add(Me.MenuUp)
        Me.FlowLayoutPanel1.Controls.Add(Me.TableLayoutPanel1)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(436, 97)
        Me.FlowLayoutPanel1.TabIndex = 6
        '
        'MyForm_Edit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(436, 97)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuUp
        Me.Name = "MyForm_Edit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Форма редактирования"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.PanelMain.ResumeLayout(False)
        Me.PanelMain.PerformLayout()
        Me.TableALL.ResumeLayout(False)
        Me.TableALL.PerformLayout()
        Me.PanelNavigation.ResumeLayout(False)
        Me.PanelNavigation.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.MenuUp.ResumeLayout(False)
        Me.MenuUp.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Caption0 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Value0 As System.Windows.Forms.TextBox
    Friend WithEvents PanelNavigation As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PanelMain As System.Windows.Forms.Panel
    Friend WithEvents PageNavigator1 As galdelix.Controls.PageNavigator
    Friend WithEvents TableALL As System.Windows.Forms.TableLayoutPanel
    Public WithEvents MenuUp As System.Windows.Forms.MenuStrip
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ГлавныйВидToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ОтправитьEMAILToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
