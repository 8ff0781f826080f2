' Grid that treats Enter like Tab, so pressing Enter moves to the next cell instead of the row
' below.
Imports System.Windows.Forms
''' <summary>
''' DataGridView override
''' </summary>
Public Class MyDataGridView
    Inherits System.Windows.Forms.DataGridView

    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Both the dialog-key and grid-key paths are overridden because either one may receive
        ' Enter. Returning True marks the key handled.
        If keyData = Keys.Return Then
            ProcessTabKey(Keys.Tab)
            Return True
        End If
        Return MyBase.ProcessDialogKey(keyData)
    End Function

    Protected Overrides Function ProcessDataGridViewKey(ByVal e As System.Windows.Forms.KeyEventArgs) As Boolean
        If e.KeyCode = Keys.Return Then
            ProcessTabKey(Keys.Tab)
            Return True
        End If
        Return MyBase.ProcessDataGridViewKey(e)
    End Function

End Class
