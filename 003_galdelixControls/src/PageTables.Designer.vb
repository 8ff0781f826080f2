<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PageTables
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
        Me.Sections = New System.Windows.Forms.TableLayoutPanel()
        Me.Section1 = New System.Windows.Forms.Panel()
        Me.ComboBoxList = New System.Windows.Forms.ComboBox()
        Me.MenuName = New System.Windows.Forms.Label()
        Me.Section0 = New System.Windows.Forms.Panel()
        Me.PageDataGrid1 = New galdelix.Controls.PageDataGrid()
        Me.Sections.SuspendLayout
        Me.Section1.SuspendLayout
        Me.Section0.SuspendLayout
        Me.SuspendLayout
        '
        'Sections
        '
        Me.Sections.ColumnCount = 1
        Me.Sections.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.Sections.Controls.Add(Me.Section1, 0, 0)
        Me.Sections.Controls.Add(Me.Section0, 0, 1)
        Me.Sections.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Sections.Location = New System.Drawing.Point(0, 0)
        Me.Sections.Margin = New System.Windows.Forms.Padding(2)
        Me.Sections.Name = "Sections"
        Me.Sections.RowCount = 2
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36!))
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.Sections.Size = New System.Drawing.Size(460, 280)
        Me.Sections.TabIndex = 2
        '
        'Section1
        '
        Me.Section1.AutoScroll = true
        Me.Section1.Controls.Add(Me.ComboBoxList)
        Me.Section1.Controls.Add(Me.MenuName)
        Me.Section1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Section1.Location = New System.Drawing.Point(2, 2)
        Me.Section1.Margin = New System.Windows.Forms.Padding(2)
        Me.Section1.Name = "Section1"
        Me.Section1.Size = New System.Drawing.Size(456, 32)
        Me.Section1.TabIndex = 0
        '
        'ComboBoxList
        '
        Me.ComboBoxList.FormattingEnabled = true
        Me.ComboBoxList.Location = New System.Drawing.Point(252, 8)
        Me.ComboBoxList.Name = "ComboBoxList"
        Me.ComboBoxList.Size = New System.Drawing.Size(201, 21)
        Me.ComboBoxList.TabIndex = 6
        '
        'MenuName
        '
        Me.MenuName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MenuName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.MenuName.Location = New System.Drawing.Point(0, 0)
        Me.MenuName.Name = "MenuName"
        Me.MenuName.Size = New System.Drawing.Size(456, 32)
        Me.MenuName.TabIndex = 5
        Me.MenuName.Text = "Справочники для формы"
        Me.MenuName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Section0
        '
        Me.Section0.AutoScroll = true
        Me.Section0.AutoSize = true
        Me.Section0.Controls.Add(Me.PageDataGrid1)
        Me.Section0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Section0.Location = New System.Drawing.Point(2, 38)
        Me.Section0.Margin = New System.Windows.Forms.Padding(2)
        Me.Section0.Name = "Section0"
        Me.Section0.Size = New System.Drawing.Size(456, 240)
        Me.Section0.TabIndex = 3
        '
        'PageDataGrid1
        '
        Me.PageDataGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageDataGrid1.Location = New System.Drawing.Point(0, 0)
        Me.PageDataGrid1.Name = "PageDataGrid1"
        Me.PageDataGrid1.Size = New System.Drawing.Size(456, 240)
        Me.PageDataGrid1.TabIndex = 0
        '
        'PageTables
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Sections)
        Me.Name = "PageTables"
        Me.Size = New System.Drawing.Size(460, 280)
        Me.Sections.ResumeLayout(false)
        Me.Sections.PerformLayout
        Me.Section1.ResumeLayout(false)
        Me.Section0.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents Sections As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Section1 As System.Windows.Forms.Panel
    Friend WithEvents MenuName As System.Windows.Forms.Label
    Friend WithEvents Section0 As System.Windows.Forms.Panel
    Friend WithEvents PageDataGrid1 As PageDataGrid
    Friend WithEvents ComboBoxList As System.Windows.Forms.ComboBox

End Class
