<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PageProperties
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
        Me.Sections = New System.Windows.Forms.TableLayoutPanel
        Me.Section1 = New System.Windows.Forms.Panel
        Me.MenuID = New System.Windows.Forms.TextBox
        Me.ParentID = New System.Windows.Forms.TextBox
        Me.MenuName = New System.Windows.Forms.Label
        Me.Section0 = New System.Windows.Forms.Panel
        Me.PageDataGrid1 = New galdelix.Controls.PageDataGrid
        Me.Sections.SuspendLayout()
        Me.Section1.SuspendLayout()
        Me.Section0.SuspendLayout()
        Me.SuspendLayout()
        '
        'Sections
        '
        Me.Sections.ColumnCount = 1
        Me.Sections.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Sections.Controls.Add(Me.Section1, 0, 0)
        Me.Sections.Controls.Add(Me.Section0, 0, 1)
        Me.Sections.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Sections.Location = New System.Drawing.Point(0, 0)
        Me.Sections.Margin = New System.Windows.Forms.Padding(2)
        Me.Sections.Name = "Sections"
        Me.Sections.RowCount = 2
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Sections.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Sections.Size = New System.Drawing.Size(460, 280)
        Me.Sections.TabIndex = 2
        '
        'Section1
        '
        Me.Section1.AutoScroll = True
        Me.Section1.Controls.Add(Me.MenuID)
        Me.Section1.Controls.Add(Me.ParentID)
        Me.Section1.Controls.Add(Me.MenuName)
        Me.Section1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Section1.Location = New System.Drawing.Point(2, 2)
        Me.Section1.Margin = New System.Windows.Forms.Padding(2)
        Me.Section1.Name = "Section1"
        Me.Section1.Size = New System.Drawing.Size(456, 22)
        Me.Section1.TabIndex = 0
        '
        'MenuID
        '
        Me.MenuID.Location = New System.Drawing.Point(353, 2)
        Me.MenuID.Name = "MenuID"
        Me.MenuID.Size = New System.Drawing.Size(100, 20)
        Me.MenuID.TabIndex = 6
        Me.MenuID.Text = "0"
        Me.MenuID.Visible = False
        '
        'ParentID
        '
        Me.ParentID.Location = New System.Drawing.Point(247, 2)
        Me.ParentID.Name = "ParentID"
        Me.ParentID.Size = New System.Drawing.Size(100, 20)
        Me.ParentID.TabIndex = 6
        Me.ParentID.Text = "0"
        Me.ParentID.Visible = False
        '
        'MenuName
        '
        Me.MenuName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MenuName.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.MenuName.Location = New System.Drawing.Point(0, 0)
        Me.MenuName.Name = "MenuName"
        Me.MenuName.Size = New System.Drawing.Size(456, 22)
        Me.MenuName.TabIndex = 5
        Me.MenuName.Text = "Дополнительные свойства"
        Me.MenuName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Section0
        '
        Me.Section0.AutoScroll = True
        Me.Section0.AutoSize = True
        Me.Section0.Controls.Add(Me.PageDataGrid1)
        Me.Section0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Section0.Location = New System.Drawing.Point(2, 28)
        Me.Section0.Margin = New System.Windows.Forms.Padding(2)
        Me.Section0.Name = "Section0"
        Me.Section0.Size = New System.Drawing.Size(456, 250)
        Me.Section0.TabIndex = 3
        '
        'PageDataGrid1
        '
        Me.PageDataGrid1.AutoSize = True
        Me.PageDataGrid1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PageDataGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageDataGrid1.Location = New System.Drawing.Point(0, 0)
        Me.PageDataGrid1.MinimumSize = New System.Drawing.Size(0, 81)
        Me.PageDataGrid1.Name = "PageDataGrid1"
        Me.PageDataGrid1.Size = New System.Drawing.Size(456, 250)
        Me.PageDataGrid1.TabIndex = 0
        '
        'PageProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Sections)
        Me.Name = "PageProperties"
        Me.Size = New System.Drawing.Size(460, 280)
        Me.Sections.ResumeLayout(False)
        Me.Sections.PerformLayout()
        Me.Section1.ResumeLayout(False)
        Me.Section1.PerformLayout()
        Me.Section0.ResumeLayout(False)
        Me.Section0.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Sections As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Section1 As System.Windows.Forms.Panel
    Friend WithEvents MenuName As System.Windows.Forms.Label
    Friend WithEvents Section0 As System.Windows.Forms.Panel
    Friend WithEvents PageDataGrid1 As galdelix.Controls.PageDataGrid
    Friend WithEvents MenuID As System.Windows.Forms.TextBox
    Friend WithEvents ParentID As System.Windows.Forms.TextBox

End Class
