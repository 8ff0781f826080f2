<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formDefaultSub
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
        Me.components = New System.ComponentModel.Container
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.PageDataGrid1 = New galdelix.Controls.PageDataGrid
        Me.PanelCaption = New System.Windows.Forms.Panel
        Me.LabelCaption = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.PanelCaption.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PageDataGrid1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelCaption, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(461, 265)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'PageDataGrid1
        '
        Me.PageDataGrid1.AutoSize = True
        Me.PageDataGrid1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PageDataGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageDataGrid1.Location = New System.Drawing.Point(5, 47)
        Me.PageDataGrid1.Margin = New System.Windows.Forms.Padding(5)
        Me.PageDataGrid1.MinimumSize = New System.Drawing.Size(0, 100)
        Me.PageDataGrid1.Name = "PageDataGrid1"
        Me.PageDataGrid1.Size = New System.Drawing.Size(451, 213)
        Me.PageDataGrid1.TabIndex = 1
        '
        'PanelCaption
        '
        Me.PanelCaption.AutoSize = True
        Me.PanelCaption.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelCaption.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PanelCaption.Controls.Add(Me.LabelCaption)
        Me.PanelCaption.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelCaption.Location = New System.Drawing.Point(4, 4)
        Me.PanelCaption.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelCaption.Name = "PanelCaption"
        Me.PanelCaption.Size = New System.Drawing.Size(453, 34)
        Me.PanelCaption.TabIndex = 0
        '
        'LabelCaption
        '
        Me.LabelCaption.AutoSize = True
        Me.LabelCaption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.LabelCaption.Location = New System.Drawing.Point(0, 0)
        Me.LabelCaption.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelCaption.Name = "LabelCaption"
        Me.LabelCaption.Padding = New System.Windows.Forms.Padding(5)
        Me.LabelCaption.Size = New System.Drawing.Size(115, 34)
        Me.LabelCaption.TabIndex = 0
        Me.LabelCaption.Text = "Заголовок"
        Me.LabelCaption.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelCaption.Visible = False
        '
        'formDefaultSub
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.MinimumSize = New System.Drawing.Size(0, 100)
        Me.Name = "formDefaultSub"
        Me.Size = New System.Drawing.Size(461, 265)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.PanelCaption.ResumeLayout(False)
        Me.PanelCaption.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PanelCaption As System.Windows.Forms.Panel
    Friend WithEvents PageDataGrid1 As galdelix.Controls.PageDataGrid
    Public WithEvents LabelCaption As System.Windows.Forms.Label

End Class
