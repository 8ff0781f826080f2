<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PageNavigator
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                ' Mono's BindingSource still hears its list after Dispose (.NET's stops): a closed form's
                ' navigator on a list it shares (MyForm_Edit on the catalog's data set) must hear no more.
                BindingSource1.RaiseListChangedEvents = False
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PageNavigator))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButEdit = New System.Windows.Forms.Button()
        Me.ButAdd = New System.Windows.Forms.Button()
        Me.ButDelete = New System.Windows.Forms.Button()
        Me.ButCopy = New System.Windows.Forms.Button()
        Me.ButReport = New System.Windows.Forms.Button()
        Me.BindingNavigator1 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PageNavigatorPager1 = New galdelix.Controls.PageNavigatorPager()
        Me.ButRefresh = New System.Windows.Forms.Button()
        Me.ButOK = New System.Windows.Forms.Button()
        Me.ButCancel = New System.Windows.Forms.Button()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator1.SuspendLayout()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel1.ColumnCount = 11
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.ButEdit, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButAdd, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButDelete, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButCopy, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButReport, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BindingNavigator1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PageNavigatorPager1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButRefresh, 8, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButOK, 9, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButCancel, 10, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1425, 41)
        Me.TableLayoutPanel1.TabIndex = 8
        '
        'ButEdit
        '
        Me.ButEdit.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ButEdit.AutoSize = True
        Me.ButEdit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButEdit.Image = CType(resources.GetObject("ButEdit.Image"), System.Drawing.Image)
        Me.ButEdit.Location = New System.Drawing.Point(1037, 2)
        Me.ButEdit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ButEdit.Name = "ButEdit"
        Me.ButEdit.Padding = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.ButEdit.Size = New System.Drawing.Size(108, 37)
        Me.ButEdit.TabIndex = 7
        Me.ButEdit.Text = "Изменить"
        Me.ButEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ButEdit.UseVisualStyleBackColor = True
        Me.ButEdit.Visible = False
        '
        'ButAdd
        '
        Me.ButAdd.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ButAdd.AutoSize = True
        Me.ButAdd.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButAdd.Image = CType(resources.GetObject("ButAdd.Image"), System.Drawing.Image)
        Me.ButAdd.Location = New System.Drawing.Point(919, 2)
        Me.ButAdd.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ButAdd.Name = "ButAdd"
        Me.ButAdd.Padding = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.ButAdd.Size = New System.Drawing.Size(112, 37)
        Me.ButAdd.TabIndex = 7
        Me.ButAdd.Text = " Добавить"
        Me.ButAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ButAdd.UseVisualStyleBackColor = True
        Me.ButAdd.Visible = False
        '
        'ButDelete
        '
        Me.ButDelete.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ButDelete.AutoSize = True
        Me.ButDelete.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButDelete.Image = CType(resources.GetObject("ButDelete.Image"), System.Drawing.Image)
        Me.ButDelete.Location = New System.Drawing.Point(810, 2)
        Me.ButDelete.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ButDelete.Name = "ButDelete"
        Me.ButDelete.Padding = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.ButDelete.Size = New System.Drawing.Size(103, 37)
        Me.ButDelete.TabIndex = 7
        Me.ButDelete.Text = " Удалить"
        Me.ButDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ButDelete.UseVisualStyleBackColor = True
        Me.ButDelete.Visible = False
        '
        'ButCopy
        '
        Me.ButCopy.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ButCopy.AutoSize = True
        Me.ButCopy.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButCopy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButCopy.Image = CType(resources.GetObject("ButCopy.Image"), System.Drawing.Image)
        Me.ButCopy.Location = New System.Drawing.Point(715, 2)
        Me.ButCopy.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ButCopy.Name = "ButCopy"
        Me.ButCopy.Padding = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.ButCopy.Size = New System.Drawing.Size(89, 37)
        Me.ButCopy.TabIndex = 7
        Me.ButCopy.Text = " Копия"
        Me.ButCopy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ButCopy.UseVisualStyleBackColor = True
        Me.ButCopy.Visible = False
        '
        'ButReport
        '
        Me.ButReport.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ButReport.AutoSize = True
        Me.ButReport.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButReport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButReport.Image = CType(resources.GetObject("ButReport.Image"), System.Drawing.Image)
        Me.ButReport.Location = New System.Drawing.Point(614, 2)
        Me.ButReport.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ButReport.Name = "ButReport"
        Me.ButReport.Padding = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.ButReport.Size = New System.Drawing.Size(95, 37)
        Me.ButReport.TabIndex = 7
        Me.ButReport.Text = "Отчеты"
        Me.ButReport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ButReport.UseVisualStyleBackColor = True
        Me.ButReport.Visible = False
        '
        'BindingNavigator1
        '
        Me.BindingNavigator1.AddNewItem = Nothing
        Me.BindingNavigator1.BackColor = System.Drawing.SystemColors.Control
        Me.BindingNavigator1.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigator1.DeleteItem = Nothing
        Me.BindingNavigator1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BindingNavigator1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigator1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2})
        Me.BindingNavigator1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.BindingNavigator1.Location = New System.Drawing.Point(0, 0)
        Me.BindingNavigator1.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BindingNavigator1.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BindingNavigator1.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BindingNavigator1.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BindingNavigator1.Name = "BindingNavigator1"
        Me.BindingNavigator1.Padding = New System.Windows.Forms.Padding(0)
        Me.BindingNavigator1.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigator1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.BindingNavigator1.Size = New System.Drawing.Size(218, 41)
        Me.BindingNavigator1.TabIndex = 6
        Me.BindingNavigator1.Text = "BindingNavigator1"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(55, 38)
        Me.BindingNavigatorCountItem.Text = "для {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Общее число элементов"
        '
        'BindingNavigatorMoveFirstItem
        '
        Me.BindingNavigatorMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        Me.BindingNavigatorMoveFirstItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem.Size = New System.Drawing.Size(23, 38)
        Me.BindingNavigatorMoveFirstItem.Text = "Переместить в начало"
        '
        'BindingNavigatorMovePreviousItem
        '
        Me.BindingNavigatorMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        Me.BindingNavigatorMovePreviousItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem.Size = New System.Drawing.Size(23, 38)
        Me.BindingNavigatorMovePreviousItem.Text = "Переместить назад"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 41)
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
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 41)
        '
        'BindingNavigatorMoveNextItem
        '
        Me.BindingNavigatorMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        Me.BindingNavigatorMoveNextItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem.Size = New System.Drawing.Size(23, 38)
        Me.BindingNavigatorMoveNextItem.Text = "Переместить вперед"
        '
        'BindingNavigatorMoveLastItem
        '
        Me.BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        Me.BindingNavigatorMoveLastItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem.Size = New System.Drawing.Size(23, 38)
        Me.BindingNavigatorMoveLastItem.Text = "Переместить в конец"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 41)
        '
        'PageNavigatorPager1
        '
        Me.PageNavigatorPager1.AutoSize = True
        Me.PageNavigatorPager1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PageNavigatorPager1.BackColor = System.Drawing.Color.Transparent
        Me.PageNavigatorPager1.Location = New System.Drawing.Point(221, 2)
        Me.PageNavigatorPager1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PageNavigatorPager1.MinimumSize = New System.Drawing.Size(387, 25)
        Me.PageNavigatorPager1.Name = "PageNavigatorPager1"
        Me.PageNavigatorPager1.Size = New System.Drawing.Size(387, 26)
        Me.PageNavigatorPager1.TabIndex = 8
        Me.PageNavigatorPager1.Visible = False
        '
        'ButRefresh
        '
        Me.ButRefresh.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ButRefresh.AutoSize = True
        Me.ButRefresh.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButRefresh.Image = CType(resources.GetObject("ButRefresh.Image"), System.Drawing.Image)
        Me.ButRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButRefresh.Location = New System.Drawing.Point(1151, 2)
        Me.ButRefresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ButRefresh.Name = "ButRefresh"
        Me.ButRefresh.Padding = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.ButRefresh.Size = New System.Drawing.Size(108, 37)
        Me.ButRefresh.TabIndex = 7
        Me.ButRefresh.Text = "Обновить"
        Me.ButRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ButRefresh.UseVisualStyleBackColor = True
        Me.ButRefresh.Visible = False
        '
        'ButOK
        '
        Me.ButOK.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ButOK.AutoSize = True
        Me.ButOK.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButOK.Image = CType(resources.GetObject("ButOK.Image"), System.Drawing.Image)
        Me.ButOK.Location = New System.Drawing.Point(1265, 2)
        Me.ButOK.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ButOK.Name = "ButOK"
        Me.ButOK.Padding = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.ButOK.Size = New System.Drawing.Size(72, 37)
        Me.ButOK.TabIndex = 7
        Me.ButOK.Text = "  OK"
        Me.ButOK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ButOK.UseVisualStyleBackColor = True
        Me.ButOK.Visible = False
        '
        'ButCancel
        '
        Me.ButCancel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ButCancel.AutoSize = True
        Me.ButCancel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButCancel.Location = New System.Drawing.Point(1343, 2)
        Me.ButCancel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ButCancel.Name = "ButCancel"
        Me.ButCancel.Padding = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.ButCancel.Size = New System.Drawing.Size(79, 37)
        Me.ButCancel.TabIndex = 7
        Me.ButCancel.Text = "Отмена"
        Me.ButCancel.UseVisualStyleBackColor = True
        Me.ButCancel.Visible = False
        '
        'BindingSource1
        '
        '
        'PageNavigator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "PageNavigator"
        Me.Size = New System.Drawing.Size(1425, 41)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator1.ResumeLayout(False)
        Me.BindingNavigator1.PerformLayout()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ButOK As System.Windows.Forms.Button
    Public WithEvents ButAdd As System.Windows.Forms.Button
    Public WithEvents ButDelete As System.Windows.Forms.Button
    Public WithEvents ButCopy As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Public WithEvents ButEdit As System.Windows.Forms.Button
    Friend WithEvents ButCancel As System.Windows.Forms.Button
    Friend WithEvents BindingNavigator1 As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorCountItem As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorMoveFirstItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ButReport As System.Windows.Forms.Button
    Friend WithEvents PageNavigatorPager1 As PageNavigatorPager
    Friend WithEvents ButRefresh As System.Windows.Forms.Button

End Class
