<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyNavigatorForm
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MyNavigatorForm))
        Me.ButEdit = New System.Windows.Forms.Button
        Me.ButAdd = New System.Windows.Forms.Button
        Me.ButDelete = New System.Windows.Forms.Button
        Me.ButCopy = New System.Windows.Forms.Button
        Me.ButReport = New System.Windows.Forms.Button
        Me.ButRefresh = New System.Windows.Forms.Button
        Me.ButOK = New System.Windows.Forms.Button
        Me.ButCancel = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.miniToolStrip = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigator1 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.miniToolStrip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButEdit
        '
        Me.ButEdit.AutoSize = True
        Me.ButEdit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButEdit.Dock = System.Windows.Forms.DockStyle.Right
        Me.ButEdit.Image = CType(resources.GetObject("ButEdit.Image"), System.Drawing.Image)
        Me.ButEdit.Location = New System.Drawing.Point(0, 0)
        Me.ButEdit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ButEdit.Name = "ButEdit"
        Me.ButEdit.Padding = New System.Windows.Forms.Padding(5)
        Me.ButEdit.Size = New System.Drawing.Size(32, 35)
        Me.ButEdit.TabIndex = 7
        Me.ButEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.ButEdit, "Включить редактирование записи")
        Me.ButEdit.UseVisualStyleBackColor = True
        Me.ButEdit.Visible = False
        '
        'ButAdd
        '
        Me.ButAdd.AutoSize = True
        Me.ButAdd.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButAdd.Dock = System.Windows.Forms.DockStyle.Right
        Me.ButAdd.Image = CType(resources.GetObject("ButAdd.Image"), System.Drawing.Image)
        Me.ButAdd.Location = New System.Drawing.Point(160, 0)
        Me.ButAdd.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ButAdd.Name = "ButAdd"
        Me.ButAdd.Padding = New System.Windows.Forms.Padding(5)
        Me.ButAdd.Size = New System.Drawing.Size(32, 35)
        Me.ButAdd.TabIndex = 7
        Me.ButAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.ButAdd, "Добавить новую запись")
        Me.ButAdd.UseVisualStyleBackColor = True
        Me.ButAdd.Visible = False
        '
        'ButDelete
        '
        Me.ButDelete.AutoSize = True
        Me.ButDelete.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButDelete.Dock = System.Windows.Forms.DockStyle.Right
        Me.ButDelete.Image = CType(resources.GetObject("ButDelete.Image"), System.Drawing.Image)
        Me.ButDelete.Location = New System.Drawing.Point(96, 0)
        Me.ButDelete.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ButDelete.Name = "ButDelete"
        Me.ButDelete.Padding = New System.Windows.Forms.Padding(5)
        Me.ButDelete.Size = New System.Drawing.Size(32, 35)
        Me.ButDelete.TabIndex = 7
        Me.ButDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.ButDelete, "Удалить запись из базы")
        Me.ButDelete.UseVisualStyleBackColor = True
        Me.ButDelete.Visible = False
        '
        'ButCopy
        '
        Me.ButCopy.AutoSize = True
        Me.ButCopy.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButCopy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButCopy.Dock = System.Windows.Forms.DockStyle.Right
        Me.ButCopy.Image = CType(resources.GetObject("ButCopy.Image"), System.Drawing.Image)
        Me.ButCopy.Location = New System.Drawing.Point(128, 0)
        Me.ButCopy.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ButCopy.Name = "ButCopy"
        Me.ButCopy.Padding = New System.Windows.Forms.Padding(5)
        Me.ButCopy.Size = New System.Drawing.Size(32, 35)
        Me.ButCopy.TabIndex = 7
        Me.ButCopy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.ButCopy, "Создать копию записи")
        Me.ButCopy.UseVisualStyleBackColor = True
        Me.ButCopy.Visible = False
        '
        'ButReport
        '
        Me.ButReport.AutoSize = True
        Me.ButReport.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButReport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButReport.Dock = System.Windows.Forms.DockStyle.Right
        Me.ButReport.Image = CType(resources.GetObject("ButReport.Image"), System.Drawing.Image)
        Me.ButReport.Location = New System.Drawing.Point(64, 0)
        Me.ButReport.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ButReport.Name = "ButReport"
        Me.ButReport.Padding = New System.Windows.Forms.Padding(5)
        Me.ButReport.Size = New System.Drawing.Size(32, 35)
        Me.ButReport.TabIndex = 7
        Me.ButReport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.ButReport, "Открыть отчеты")
        Me.ButReport.UseVisualStyleBackColor = True
        Me.ButReport.Visible = False
        '
        'ButRefresh
        '
        Me.ButRefresh.AutoSize = True
        Me.ButRefresh.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButRefresh.Dock = System.Windows.Forms.DockStyle.Right
        Me.ButRefresh.Image = CType(resources.GetObject("ButRefresh.Image"), System.Drawing.Image)
        Me.ButRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButRefresh.Location = New System.Drawing.Point(32, 0)
        Me.ButRefresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ButRefresh.Name = "ButRefresh"
        Me.ButRefresh.Padding = New System.Windows.Forms.Padding(5)
        Me.ButRefresh.Size = New System.Drawing.Size(32, 35)
        Me.ButRefresh.TabIndex = 7
        Me.ButRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.ButRefresh, "Обновить данные из базы")
        Me.ButRefresh.UseVisualStyleBackColor = True
        Me.ButRefresh.Visible = False
        '
        'ButOK
        '
        Me.ButOK.AutoSize = True
        Me.ButOK.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButOK.Dock = System.Windows.Forms.DockStyle.Right
        Me.ButOK.Image = CType(resources.GetObject("ButOK.Image"), System.Drawing.Image)
        Me.ButOK.Location = New System.Drawing.Point(192, 0)
        Me.ButOK.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ButOK.Name = "ButOK"
        Me.ButOK.Padding = New System.Windows.Forms.Padding(5)
        Me.ButOK.Size = New System.Drawing.Size(113, 35)
        Me.ButOK.TabIndex = 7
        Me.ButOK.Text = "Сохранить"
        Me.ButOK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.ButOK, "Соранить запись в базе данных")
        Me.ButOK.UseVisualStyleBackColor = True
        '
        'ButCancel
        '
        Me.ButCancel.AutoSize = True
        Me.ButCancel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.ButCancel.Location = New System.Drawing.Point(305, 0)
        Me.ButCancel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ButCancel.Name = "ButCancel"
        Me.ButCancel.Padding = New System.Windows.Forms.Padding(5)
        Me.ButCancel.Size = New System.Drawing.Size(84, 35)
        Me.ButCancel.TabIndex = 7
        Me.ButCancel.Text = "Закрыть"
        Me.ToolTip1.SetToolTip(Me.ButCancel, "Закрыть окно формы")
        Me.ButCancel.UseVisualStyleBackColor = True
        '
        'miniToolStrip
        '
        Me.miniToolStrip.AddNewItem = Nothing
        Me.miniToolStrip.AutoSize = False
        Me.miniToolStrip.BackColor = System.Drawing.SystemColors.Control
        Me.miniToolStrip.CanOverflow = False
        Me.miniToolStrip.CountItem = Nothing
        Me.miniToolStrip.DeleteItem = Nothing
        Me.miniToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.miniToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.miniToolStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.miniToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.miniToolStrip.Location = New System.Drawing.Point(1, 79)
        Me.miniToolStrip.MinimumSize = New System.Drawing.Size(150, 0)
        Me.miniToolStrip.MoveFirstItem = Nothing
        Me.miniToolStrip.MoveLastItem = Nothing
        Me.miniToolStrip.MoveNextItem = Nothing
        Me.miniToolStrip.MovePreviousItem = Nothing
        Me.miniToolStrip.Name = "miniToolStrip"
        Me.miniToolStrip.Padding = New System.Windows.Forms.Padding(0)
        Me.miniToolStrip.PositionItem = Nothing
        Me.miniToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.miniToolStrip.Size = New System.Drawing.Size(150, 41)
        Me.miniToolStrip.TabIndex = 6
        Me.miniToolStrip.Visible = False
        '
        'BindingNavigator1
        '
        Me.BindingNavigator1.AddNewItem = Nothing
        Me.BindingNavigator1.BackColor = System.Drawing.SystemColors.Control
        Me.BindingNavigator1.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigator1.DeleteItem = Nothing
        Me.BindingNavigator1.Dock = System.Windows.Forms.DockStyle.Right
        Me.BindingNavigator1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigator1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.BindingNavigator1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2})
        Me.BindingNavigator1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.BindingNavigator1.Location = New System.Drawing.Point(0, 0)
        Me.BindingNavigator1.MinimumSize = New System.Drawing.Size(150, 0)
        Me.BindingNavigator1.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BindingNavigator1.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BindingNavigator1.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BindingNavigator1.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BindingNavigator1.Name = "BindingNavigator1"
        Me.BindingNavigator1.Padding = New System.Windows.Forms.Padding(0)
        Me.BindingNavigator1.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigator1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.BindingNavigator1.Size = New System.Drawing.Size(150, 40)
        Me.BindingNavigator1.TabIndex = 6
        Me.BindingNavigator1.Text = "BindingNavigator1"
        Me.BindingNavigator1.Visible = False
        '
        'BindingNavigatorMoveFirstItem
        '
        Me.BindingNavigatorMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        Me.BindingNavigatorMoveFirstItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem.Size = New System.Drawing.Size(24, 37)
        Me.BindingNavigatorMoveFirstItem.Text = "Переместить в начало"
        '
        'BindingNavigatorMovePreviousItem
        '
        Me.BindingNavigatorMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        Me.BindingNavigatorMovePreviousItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem.Size = New System.Drawing.Size(24, 37)
        Me.BindingNavigatorMovePreviousItem.Text = "Переместить назад"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 40)
        '
        'BindingNavigatorPositionItem
        '
        Me.BindingNavigatorPositionItem.AccessibleName = "Положение"
        Me.BindingNavigatorPositionItem.AutoSize = False
        Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(49, 27)
        Me.BindingNavigatorPositionItem.Text = "0"
        Me.BindingNavigatorPositionItem.ToolTipText = "Текущее положение"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(55, 20)
        Me.BindingNavigatorCountItem.Text = "для {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Общее число элементов"
        '
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 27)
        '
        'BindingNavigatorMoveNextItem
        '
        Me.BindingNavigatorMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        Me.BindingNavigatorMoveNextItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem.Size = New System.Drawing.Size(24, 24)
        Me.BindingNavigatorMoveNextItem.Text = "Переместить вперед"
        '
        'BindingNavigatorMoveLastItem
        '
        Me.BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        Me.BindingNavigatorMoveLastItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem.Size = New System.Drawing.Size(24, 24)
        Me.BindingNavigatorMoveLastItem.Text = "Переместить в конец"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 27)
        '
        'MyNavigatorForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.BindingNavigator1)
        Me.Controls.Add(Me.ButEdit)
        Me.Controls.Add(Me.ButRefresh)
        Me.Controls.Add(Me.ButReport)
        Me.Controls.Add(Me.ButDelete)
        Me.Controls.Add(Me.ButCopy)
        Me.Controls.Add(Me.ButAdd)
        Me.Controls.Add(Me.ButOK)
        Me.Controls.Add(Me.ButCancel)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.MinimumSize = New System.Drawing.Size(0, 35)
        Me.Name = "MyNavigatorForm"
        Me.Size = New System.Drawing.Size(389, 35)
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.miniToolStrip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator1.ResumeLayout(False)
        Me.BindingNavigator1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ButOK As System.Windows.Forms.Button
    Public WithEvents ButAdd As System.Windows.Forms.Button
    Public WithEvents ButDelete As System.Windows.Forms.Button
    Public WithEvents ButCopy As System.Windows.Forms.Button
    Public WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Public WithEvents ButEdit As System.Windows.Forms.Button
    Friend WithEvents ButCancel As System.Windows.Forms.Button
    Friend WithEvents ButReport As System.Windows.Forms.Button
    Friend WithEvents ButRefresh As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents miniToolStrip As System.Windows.Forms.BindingNavigator
    Public WithEvents BindingNavigator1 As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorCountItem As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorMoveFirstItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator

End Class
