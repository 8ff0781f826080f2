<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MenuLeftTab1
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
		Me.components = New System.ComponentModel.Container()
		Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Ждите ...")
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MenuLeftTab1))
		Me.MenuOpen = New System.Windows.Forms.Button()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.TreeViewSetting = New System.Windows.Forms.TreeView()
		Me.PanelTreeView = New System.Windows.Forms.Panel()
		Me.PanelButton = New System.Windows.Forms.Panel()
		Me.ImageLoading = New System.Windows.Forms.PictureBox()
		Me.PanelTreeView.SuspendLayout()
		Me.PanelButton.SuspendLayout()
		CType(Me.ImageLoading, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'MenuOpen
		'
		Me.MenuOpen.Cursor = System.Windows.Forms.Cursors.Hand
		Me.MenuOpen.Dock = System.Windows.Forms.DockStyle.Top
		Me.MenuOpen.FlatAppearance.BorderColor = System.Drawing.Color.Gray
		Me.MenuOpen.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.MenuOpen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.MenuOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.MenuOpen.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
		Me.MenuOpen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.MenuOpen.Location = New System.Drawing.Point(0, 0)
		Me.MenuOpen.Name = "MenuOpen"
		Me.MenuOpen.Size = New System.Drawing.Size(206, 33)
		Me.MenuOpen.TabIndex = 3
		Me.MenuOpen.Text = "Открыть"
		Me.MenuOpen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.MenuOpen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.MenuOpen.UseVisualStyleBackColor = True
		'
		'TreeViewSetting
		'
		Me.TreeViewSetting.CheckBoxes = True
		Me.TreeViewSetting.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TreeViewSetting.FullRowSelect = True
		Me.TreeViewSetting.Location = New System.Drawing.Point(0, 0)
		Me.TreeViewSetting.Name = "TreeViewSetting"
		TreeNode1.Name = "Узел0"
		TreeNode1.Text = "Ждите ..."
		Me.TreeViewSetting.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1})
		Me.TreeViewSetting.Size = New System.Drawing.Size(206, 218)
		Me.TreeViewSetting.TabIndex = 4
		'
		'PanelTreeView
		'
		Me.PanelTreeView.AutoScroll = True
		Me.PanelTreeView.AutoSize = True
		Me.PanelTreeView.Controls.Add(Me.ImageLoading)
		Me.PanelTreeView.Controls.Add(Me.TreeViewSetting)
		Me.PanelTreeView.Dock = System.Windows.Forms.DockStyle.Fill
		Me.PanelTreeView.Location = New System.Drawing.Point(2, 35)
		Me.PanelTreeView.Name = "PanelTreeView"
		Me.PanelTreeView.Size = New System.Drawing.Size(206, 218)
		Me.PanelTreeView.TabIndex = 7
		'
		'PanelButton
		'
		Me.PanelButton.AutoSize = True
		Me.PanelButton.Controls.Add(Me.MenuOpen)
		Me.PanelButton.Dock = System.Windows.Forms.DockStyle.Top
		Me.PanelButton.Location = New System.Drawing.Point(2, 2)
		Me.PanelButton.Name = "PanelButton"
		Me.PanelButton.Size = New System.Drawing.Size(206, 33)
		Me.PanelButton.TabIndex = 8
		'
		'ImageLoading
		'
		Me.ImageLoading.BackColor = System.Drawing.Color.Transparent
		Me.ImageLoading.Image = CType(resources.GetObject("ImageLoading.Image"), System.Drawing.Image)
		Me.ImageLoading.Location = New System.Drawing.Point(87, 34)
		Me.ImageLoading.Name = "ImageLoading"
		Me.ImageLoading.Size = New System.Drawing.Size(32, 33)
		Me.ImageLoading.TabIndex = 7
		Me.ImageLoading.TabStop = False
		'
		'MenuLeftTab1
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.AutoSize = True
		Me.Controls.Add(Me.PanelTreeView)
		Me.Controls.Add(Me.PanelButton)
		Me.Margin = New System.Windows.Forms.Padding(2)
		Me.Name = "MenuLeftTab1"
		Me.Padding = New System.Windows.Forms.Padding(2)
		Me.Size = New System.Drawing.Size(210, 255)
		Me.PanelTreeView.ResumeLayout(False)
		Me.PanelButton.ResumeLayout(False)
		CType(Me.ImageLoading, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents MenuOpen As System.Windows.Forms.Button
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents TreeViewSetting As System.Windows.Forms.TreeView
	Friend WithEvents PanelTreeView As System.Windows.Forms.Panel
	Friend WithEvents PanelButton As System.Windows.Forms.Panel
	Friend WithEvents ImageLoading As System.Windows.Forms.PictureBox
End Class
