<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PageOperator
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
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "", ""}, -1)
        Me.Sections = New System.Windows.Forms.TableLayoutPanel()
        Me.Section1 = New System.Windows.Forms.Panel()
        Me.MenuName = New System.Windows.Forms.Label()
        Me.Section0 = New System.Windows.Forms.Panel()
        Me.Result = New System.Windows.Forms.ListView()
        Me.UserID = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.DateEdit = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Operation = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Section2 = New System.Windows.Forms.Panel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.КонструкторToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditTableProperties = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearLOG = New System.Windows.Forms.Button()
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
        Me.Sections.Size = New System.Drawing.Size(451, 338)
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
        Me.MenuName.Text = "Журнал изменений"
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
        Me.Section0.Size = New System.Drawing.Size(447, 260)
        Me.Section0.TabIndex = 3
        '
        'Result
        '
        Me.Result.CheckBoxes = True
        Me.Result.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.UserID, Me.DateEdit, Me.Operation})
        Me.Result.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Result.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Result.GridLines = True
        Me.Result.HideSelection = False
        ListViewItem2.StateImageIndex = 0
        Me.Result.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem2})
        Me.Result.Location = New System.Drawing.Point(0, 0)
        Me.Result.Name = "Result"
        Me.Result.Size = New System.Drawing.Size(447, 260)
        Me.Result.TabIndex = 9
        Me.Result.UseCompatibleStateImageBehavior = False
        Me.Result.View = System.Windows.Forms.View.Details
        '
        'UserID
        '
        Me.UserID.Text = "Пользователь"
        Me.UserID.Width = 196
        '
        'DateEdit
        '
        Me.DateEdit.Text = "Время изменения"
        Me.DateEdit.Width = 128
        '
        'Operation
        '
        Me.Operation.Text = "Операция"
        Me.Operation.Width = 110
        '
        'Section2
        '
        Me.Section2.Controls.Add(Me.MenuStrip1)
        Me.Section2.Controls.Add(Me.ClearLOG)
        Me.Section2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Section2.Location = New System.Drawing.Point(2, 302)
        Me.Section2.Margin = New System.Windows.Forms.Padding(2)
        Me.Section2.Name = "Section2"
        Me.Section2.Size = New System.Drawing.Size(447, 34)
        Me.Section2.TabIndex = 4
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AllowMerge = False
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.КонструкторToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(130, 4)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(94, 27)
        Me.MenuStrip1.TabIndex = 10
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = False
        '
        'КонструкторToolStripMenuItem
        '
        Me.КонструкторToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditTableProperties})
        Me.КонструкторToolStripMenuItem.Name = "КонструкторToolStripMenuItem"
        Me.КонструкторToolStripMenuItem.Size = New System.Drawing.Size(85, 23)
        Me.КонструкторToolStripMenuItem.Text = "Конструктор"
        '
        'EditTableProperties
        '
        Me.EditTableProperties.Name = "EditTableProperties"
        Me.EditTableProperties.Size = New System.Drawing.Size(189, 22)
        Me.EditTableProperties.Text = "Изменение настроек"
        '
        'ClearLOG
        '
        Me.ClearLOG.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.ClearLOG.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClearLOG.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClearLOG.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ClearLOG.Location = New System.Drawing.Point(4, 4)
        Me.ClearLOG.Name = "ClearLOG"
        Me.ClearLOG.Size = New System.Drawing.Size(123, 27)
        Me.ClearLOG.TabIndex = 9
        Me.ClearLOG.Text = "Очистить журнал"
        Me.ClearLOG.UseVisualStyleBackColor = True
        '
        'PageOperator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Sections)
        Me.Name = "PageOperator"
        Me.Size = New System.Drawing.Size(451, 338)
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
    Friend WithEvents UserID As System.Windows.Forms.ColumnHeader
    Friend WithEvents DateEdit As System.Windows.Forms.ColumnHeader
    Friend WithEvents Operation As System.Windows.Forms.ColumnHeader
    Friend WithEvents Section2 As System.Windows.Forms.Panel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents КонструкторToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditTableProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearLOG As System.Windows.Forms.Button

End Class
