<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormConnectAccess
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormConnectAccess))
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DatabaseFolder = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButFolder = New System.Windows.Forms.Button()
        Me.ConnectionName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DatabaseName = New System.Windows.Forms.ComboBox()
        Me.IsProtection = New System.Windows.Forms.CheckBox()
        Me.ButFile = New System.Windows.Forms.Button()
        Me.ButOK = New System.Windows.Forms.Button()
        Me.ButCancel = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ButHelp = New System.Windows.Forms.Button()
        Me.ButtonLogin = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(8, 106)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(104, 25)
        Me.ProgressBar1.TabIndex = 2
        Me.ProgressBar1.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label1.Location = New System.Drawing.Point(31, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 33)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Общая папка:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DatabaseFolder
        '
        Me.DatabaseFolder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DatabaseFolder.Location = New System.Drawing.Point(140, 9)
        Me.DatabaseFolder.Name = "DatabaseFolder"
        Me.DatabaseFolder.Size = New System.Drawing.Size(477, 25)
        Me.DatabaseFolder.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label2.Location = New System.Drawing.Point(34, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 33)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "База данных:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Gainsboro
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.DatabaseFolder, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButFolder, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ConnectionName, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.DatabaseName, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ProgressBar1, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.IsProtection, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ButFile, 2, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(10, 10)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(665, 170)
        Me.TableLayoutPanel1.TabIndex = 7
        '
        'ButFolder
        '
        Me.ButFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButFolder.AutoSize = True
        Me.ButFolder.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButFolder.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButFolder.Location = New System.Drawing.Point(623, 9)
        Me.ButFolder.Name = "ButFolder"
        Me.ButFolder.Size = New System.Drawing.Size(30, 27)
        Me.ButFolder.TabIndex = 32
        Me.ButFolder.Text = "..."
        Me.ButFolder.UseVisualStyleBackColor = True
        '
        'ConnectionName
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.ConnectionName, 2)
        Me.ConnectionName.Dock = System.Windows.Forms.DockStyle.Top
        Me.ConnectionName.Location = New System.Drawing.Point(140, 75)
        Me.ConnectionName.Name = "ConnectionName"
        Me.ConnectionName.Size = New System.Drawing.Size(517, 25)
        Me.ConnectionName.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label4.Location = New System.Drawing.Point(8, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(126, 31)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Имя соединения:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DatabaseName
        '
        Me.DatabaseName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DatabaseName.FormattingEnabled = True
        Me.DatabaseName.Location = New System.Drawing.Point(140, 42)
        Me.DatabaseName.Name = "DatabaseName"
        Me.DatabaseName.Size = New System.Drawing.Size(477, 25)
        Me.DatabaseName.TabIndex = 6
        '
        'IsProtection
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.IsProtection, 2)
        Me.IsProtection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IsProtection.Location = New System.Drawing.Point(140, 106)
        Me.IsProtection.Name = "IsProtection"
        Me.IsProtection.Size = New System.Drawing.Size(517, 55)
        Me.IsProtection.TabIndex = 7
        Me.IsProtection.Text = "Зашифровать соединение, чтобы его не было видно рядовым пользователям"
        Me.IsProtection.UseVisualStyleBackColor = True
        '
        'ButFile
        '
        Me.ButFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButFile.AutoSize = True
        Me.ButFile.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButFile.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButFile.Location = New System.Drawing.Point(623, 42)
        Me.ButFile.Name = "ButFile"
        Me.ButFile.Size = New System.Drawing.Size(30, 27)
        Me.ButFile.TabIndex = 32
        Me.ButFile.Text = "..."
        Me.ButFile.UseVisualStyleBackColor = True
        '
        'ButOK
        '
        Me.ButOK.AutoSize = True
        Me.ButOK.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButOK.Image = CType(resources.GetObject("ButOK.Image"), System.Drawing.Image)
        Me.ButOK.Location = New System.Drawing.Point(513, 197)
        Me.ButOK.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ButOK.Name = "ButOK"
        Me.ButOK.Padding = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.ButOK.Size = New System.Drawing.Size(74, 39)
        Me.ButOK.TabIndex = 30
        Me.ButOK.Text = "  OK"
        Me.ButOK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ButOK.UseVisualStyleBackColor = True
        '
        'ButCancel
        '
        Me.ButCancel.AutoSize = True
        Me.ButCancel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButCancel.Location = New System.Drawing.Point(591, 197)
        Me.ButCancel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ButCancel.Name = "ButCancel"
        Me.ButCancel.Padding = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.ButCancel.Size = New System.Drawing.Size(81, 39)
        Me.ButCancel.TabIndex = 31
        Me.ButCancel.Text = "Отмена"
        Me.ButCancel.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ButHelp
        '
        Me.ButHelp.AutoSize = True
        Me.ButHelp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButHelp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButHelp.Location = New System.Drawing.Point(10, 197)
        Me.ButHelp.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ButHelp.Name = "ButHelp"
        Me.ButHelp.Padding = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.ButHelp.Size = New System.Drawing.Size(86, 39)
        Me.ButHelp.TabIndex = 30
        Me.ButHelp.Text = "Справка"
        Me.ButHelp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ButHelp.UseVisualStyleBackColor = True
        '
        'ButtonLogin
        '
        Me.ButtonLogin.AutoSize = True
        Me.ButtonLogin.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonLogin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonLogin.Location = New System.Drawing.Point(348, 197)
        Me.ButtonLogin.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ButtonLogin.Name = "ButtonLogin"
        Me.ButtonLogin.Padding = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.ButtonLogin.Size = New System.Drawing.Size(159, 39)
        Me.ButtonLogin.TabIndex = 30
        Me.ButtonLogin.Text = "Выбрать из списка"
        Me.ButtonLogin.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ButtonLogin.UseVisualStyleBackColor = True
        '
        'FormConnectAccess
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(685, 248)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.ButtonLogin)
        Me.Controls.Add(Me.ButHelp)
        Me.Controls.Add(Me.ButOK)
        Me.Controls.Add(Me.ButCancel)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Name = "FormConnectAccess"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Создание подключения к базе данных"
        Me.TopMost = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DatabaseFolder As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Public WithEvents ButOK As System.Windows.Forms.Button
    Friend WithEvents ButCancel As System.Windows.Forms.Button
    Friend WithEvents ButFolder As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ConnectionName As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DatabaseName As System.Windows.Forms.ComboBox
    Friend WithEvents IsProtection As System.Windows.Forms.CheckBox
    Friend WithEvents ButFile As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Public WithEvents ButHelp As System.Windows.Forms.Button
    Public WithEvents ButtonLogin As System.Windows.Forms.Button
End Class
