<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyForm_ReportSupport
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBoxChooseReport = New System.Windows.Forms.ComboBox()
        Me.ButExcel = New System.Windows.Forms.Button()
        Me.ButWord = New System.Windows.Forms.Button()
        Me.ButEmail = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.Location = New System.Drawing.Point(431, 4)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(121, 44)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Экспорт в PDF"
        Me.ToolTip1.SetToolTip(Me.Button1, "Данный отчет экспортируется в Adobe Acrobat")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.Controls.Add(Me.FlowLayoutPanel1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(4, 4)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1035, 52)
        Me.Panel1.TabIndex = 2
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel1.Controls.Add(Me.Label1)
        Me.FlowLayoutPanel1.Controls.Add(Me.ComboBoxChooseReport)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button1)
        Me.FlowLayoutPanel1.Controls.Add(Me.ButExcel)
        Me.FlowLayoutPanel1.Controls.Add(Me.ButWord)
        Me.FlowLayoutPanel1.Controls.Add(Me.ButEmail)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(1035, 52)
        Me.FlowLayoutPanel1.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 17)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Выберите отчет:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBoxChooseReport
        '
        Me.ComboBoxChooseReport.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.ComboBoxChooseReport.FormattingEnabled = True
        Me.ComboBoxChooseReport.Items.AddRange(New Object() {"01. Долги компаний", "02. Долги собственников (ИТОГИ)"})
        Me.ComboBoxChooseReport.Location = New System.Drawing.Point(135, 13)
        Me.ComboBoxChooseReport.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBoxChooseReport.Name = "ComboBoxChooseReport"
        Me.ComboBoxChooseReport.Size = New System.Drawing.Size(288, 25)
        Me.ComboBoxChooseReport.TabIndex = 1
        '
        'ButExcel
        '
        Me.ButExcel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButExcel.Location = New System.Drawing.Point(560, 4)
        Me.ButExcel.Margin = New System.Windows.Forms.Padding(4)
        Me.ButExcel.Name = "ButExcel"
        Me.ButExcel.Size = New System.Drawing.Size(139, 44)
        Me.ButExcel.TabIndex = 0
        Me.ButExcel.Text = "Экспорт в Excel"
        Me.ToolTip1.SetToolTip(Me.ButExcel, "Данный отчет экспортируется в Microsoft Excel")
        Me.ButExcel.UseVisualStyleBackColor = True
        '
        'ButWord
        '
        Me.ButWord.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButWord.Location = New System.Drawing.Point(707, 4)
        Me.ButWord.Margin = New System.Windows.Forms.Padding(4)
        Me.ButWord.Name = "ButWord"
        Me.ButWord.Size = New System.Drawing.Size(127, 44)
        Me.ButWord.TabIndex = 0
        Me.ButWord.Text = "Экспорт в Word"
        Me.ToolTip1.SetToolTip(Me.ButWord, "Данный отчет экспортируется в Microsoft Word")
        Me.ButWord.UseVisualStyleBackColor = True
        '
        'ButEmail
        '
        Me.ButEmail.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButEmail.Location = New System.Drawing.Point(842, 4)
        Me.ButEmail.Margin = New System.Windows.Forms.Padding(4)
        Me.ButEmail.Name = "ButEmail"
        Me.ButEmail.Size = New System.Drawing.Size(127, 44)
        Me.ButEmail.TabIndex = 0
        Me.ButEmail.Text = "Отправить по Email"
        Me.ToolTip1.SetToolTip(Me.ButEmail, "При нажатии на кнопку письмо и техзадание будет отображено " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "в Microsoft" & _
                " Outlook. Если программа Outlook не установлена, то " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "в другой почтовой программ" & _
                "е без приложенного файла.")
        Me.ButEmail.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ReportViewer1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1043, 589)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'ReportViewer1
        '
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReportViewer1.Location = New System.Drawing.Point(3, 63)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.Size = New System.Drawing.Size(1037, 523)
        Me.ReportViewer1.TabIndex = 3
        '
        'Form_OpenReports
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1043, 589)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Form_OpenReports"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Отчеты по программе"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxChooseReport As System.Windows.Forms.ComboBox
    Friend WithEvents ButExcel As System.Windows.Forms.Button
    Friend WithEvents ButWord As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ButEmail As System.Windows.Forms.Button
    Private WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
