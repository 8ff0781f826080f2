Partial Class MyPanelTable
    Inherits System.Windows.Forms.TableLayoutPanel

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.ResumeLayout(False)
    End Sub

End Class
