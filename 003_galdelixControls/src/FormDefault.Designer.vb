Partial Class FormDefault
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'FormDefault
        '
        Me.ClientSize = New System.Drawing.Size(282, 253)
        Me.Name = "FormDefault"
        Me.ResumeLayout(False)

    End Sub
End Class
