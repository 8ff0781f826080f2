<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMyCombobox_Edit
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.PageDataGrid1 = New PageDataGrid
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupID = New System.Windows.Forms.ComboBox
        Me.FindText = New System.Windows.Forms.TextBox
        Me.Группа = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PageDataGrid1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(423, 474)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'PageDataGrid1
        '
        Me.PageDataGrid1.AutoSize = True
        Me.PageDataGrid1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PageDataGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PageDataGrid1.Location = New System.Drawing.Point(4, 53)
        Me.PageDataGrid1.Margin = New System.Windows.Forms.Padding(4)
        Me.PageDataGrid1.MinimumSize = New System.Drawing.Size(0, 81)
        Me.PageDataGrid1.Name = "PageDataGrid1"
        Me.PageDataGrid1.Size = New System.Drawing.Size(415, 417)
        Me.PageDataGrid1.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Cornsilk
        Me.Panel1.Controls.Add(Me.GroupID)
        Me.Panel1.Controls.Add(Me.FindText)
        Me.Panel1.Controls.Add(Me.Группа)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(417, 43)
        Me.Panel1.TabIndex = 0
        '
        'GroupID
        '
        Me.GroupID.FormattingEnabled = True
        Me.GroupID.Location = New System.Drawing.Point(190, 20)
        Me.GroupID.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupID.Name = "GroupID"
        Me.GroupID.Size = New System.Drawing.Size(222, 21)
        Me.GroupID.TabIndex = 8
        '
        'FindText
        '
        Me.FindText.Location = New System.Drawing.Point(7, 21)
        Me.FindText.Name = "FindText"
        Me.FindText.Size = New System.Drawing.Size(180, 20)
        Me.FindText.TabIndex = 5
        '
        'Группа
        '
        Me.Группа.AutoSize = True
        Me.Группа.Location = New System.Drawing.Point(188, 4)
        Me.Группа.Name = "Группа"
        Me.Группа.Size = New System.Drawing.Size(45, 13)
        Me.Группа.TabIndex = 7
        Me.Группа.Text = "Группа:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(7, 4)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 13)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Найти:"
        '
        'MyForm_EditCombobox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(423, 474)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MinimumSize = New System.Drawing.Size(15, 78)
        Me.Name = "MyForm_Combobox_Edit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Справочник"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PageDataGrid1 As galdelix.Controls.PageDataGrid
    Friend WithEvents FindText As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupID As System.Windows.Forms.ComboBox
    Friend WithEvents Группа As System.Windows.Forms.Label
End Class
