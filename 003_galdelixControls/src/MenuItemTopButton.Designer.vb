<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MenuItemTopButton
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
        Me.ButOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ButOK
        '
        Me.ButOK.AutoSize = True
        Me.ButOK.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButOK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButOK.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButOK.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.ButOK.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ButOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButOK.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButOK.Location = New System.Drawing.Point(2, 2)
        Me.ButOK.Margin = New System.Windows.Forms.Padding(0)
        Me.ButOK.Name = "ButOK"
        Me.ButOK.Padding = New System.Windows.Forms.Padding(3)
        Me.ButOK.Size = New System.Drawing.Size(26, 26)
        Me.ButOK.TabIndex = 2
        Me.ButOK.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButOK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButOK.UseVisualStyleBackColor = True
        '
        'MenuItemTopButton
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.ButOK)
        Me.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Name = "MenuItemTopButton"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.Size = New System.Drawing.Size(30, 30)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButOK As System.Windows.Forms.Button

End Class
