' Lists table names in a combo box and shows the chosen table's rows in a grid. LoadTable must run
' first, so the stored connection ID is set before any selection loads data.
Imports System.Data.OleDb
Imports System.Windows.forms
Imports System.Data

Public Class PageTables
    Public ConnectionID As Integer
    Public Sub LoadTable(ConnectionID1 As Integer, MyList As String())
        Try
            ConnectionID = ConnectionID1
            If MyList.Length > 0 Then
                Me.ComboBoxList.Items.Clear()
                For Each MyLine As String In MyList
                    Me.ComboBoxList.Items.Add(MyLine)
                Next
                Me.ComboBoxList.Text = MyList(0)
            End If
        Catch ex4 As Exception
            MessageBox.Show(ex4.Message)
        End Try
    End Sub

    Private Sub ComboBoxList_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBoxList.SelectedIndexChanged
        ' Doubling each ] keeps a name such as a]b inside the bracketed identifier: [a]]b].
        Me.PageDataGrid1.LoadRecordSource(ConnectionID, "SELECT * FROM [" & Replace(Me.ComboBoxList.Text, "]", "]]") & "]", CommandType.Text, False, False)
    End Sub
End Class
