<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MenuItemMain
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
        Me.PanelTemplate = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.MenuImage = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.MenuName = New System.Windows.Forms.Label()
        Me.MenuOpen = New System.Windows.Forms.Button()
        Me.MenuNotes = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PanelTemplate.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.MenuImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelTemplate
        '
        Me.PanelTemplate.AutoSize = True
        Me.PanelTemplate.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelTemplate.Controls.Add(Me.TableLayoutPanel1)
        Me.PanelTemplate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelTemplate.Location = New System.Drawing.Point(0, 2)
        Me.PanelTemplate.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelTemplate.Name = "PanelTemplate"
        Me.PanelTemplate.Size = New System.Drawing.Size(505, 110)
        Me.PanelTemplate.TabIndex = 3
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.64706!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 82.35294!))
        Me.TableLayoutPanel1.Controls.Add(Me.MenuImage, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(505, 110)
        Me.TableLayoutPanel1.TabIndex = 5
        '
        'MenuImage
        '
        Me.MenuImage.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.MenuImage.Location = New System.Drawing.Point(4, 15)
        Me.MenuImage.Margin = New System.Windows.Forms.Padding(4)
        Me.MenuImage.Name = "MenuImage"
        Me.MenuImage.Size = New System.Drawing.Size(80, 79)
        Me.MenuImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.MenuImage.TabIndex = 2
        Me.MenuImage.TabStop = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.MenuName, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.MenuOpen, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.MenuNotes, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(92, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(410, 104)
        Me.TableLayoutPanel2.TabIndex = 4
        '
        'MenuName
        '
        Me.MenuName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MenuName.Font = New System.Drawing.Font("Arial Narrow", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.MenuName.Location = New System.Drawing.Point(4, 4)
        Me.MenuName.Margin = New System.Windows.Forms.Padding(4)
        Me.MenuName.Name = "MenuName"
        Me.MenuName.Size = New System.Drawing.Size(294, 37)
        Me.MenuName.TabIndex = 0
        Me.MenuName.Text = "Открыть программу"
        '
        'MenuOpen
        '
        Me.MenuOpen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MenuOpen.Dock = System.Windows.Forms.DockStyle.Right
        Me.MenuOpen.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.MenuOpen.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MenuOpen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MenuOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MenuOpen.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.MenuOpen.Location = New System.Drawing.Point(306, 4)
        Me.MenuOpen.Margin = New System.Windows.Forms.Padding(4)
        Me.MenuOpen.Name = "MenuOpen"
        Me.MenuOpen.Size = New System.Drawing.Size(100, 37)
        Me.MenuOpen.TabIndex = 3
        Me.MenuOpen.Text = "Открыть"
        Me.MenuOpen.UseVisualStyleBackColor = True
        '
        'MenuNotes
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.MenuNotes, 2)
        Me.MenuNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MenuNotes.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.MenuNotes.Location = New System.Drawing.Point(4, 45)
        Me.MenuNotes.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.MenuNotes.Name = "MenuNotes"
        Me.MenuNotes.Size = New System.Drawing.Size(402, 59)
        Me.MenuNotes.TabIndex = 4
        Me.MenuNotes.Text = "Этот пример показывает как открыть базу данных в Microsoft SQL Server асинхронно." & _
    ""
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSize = False
        Me.GroupBox1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox1.BackgroundImage = My.Resources.Resources.background
        Me.GroupBox1.Controls.Add(Me.PanelTemplate)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 1.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.Size = New System.Drawing.Size(505, 112)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'MenuItemMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.GroupBox1)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "MenuItemMain"
        Me.Size = New System.Drawing.Size(509, 116)
        Me.PanelTemplate.ResumeLayout(False)
        Me.PanelTemplate.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.MenuImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanelTemplate As System.Windows.Forms.Panel
    Friend WithEvents MenuNotes As System.Windows.Forms.Label
    Friend WithEvents MenuImage As System.Windows.Forms.PictureBox
    Friend WithEvents MenuName As System.Windows.Forms.Label
    Friend WithEvents MenuOpen As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
End Class
