' Shows one support ticket's messages in a grid. LoadTable reads the ticket ID from a form control
' named SupportID, filters the query by it and keeps it in the field, which the default-values
' handler stamps onto each new row.
Imports galdelix.Core
Public Class PageTalks
    Private SupportID As Integer = 0
    Public Sub LoadTable(Optional ByVal args As Hashtable = Nothing)
        Try
            With Me.PageDataGrid_Talks
                ' Non-numeric text fails the Integer conversion and lands in the catch below.
                SupportID = FindControl(Me.FindForm.Controls, "SupportID").Text
                .Setting(Menus.Support.Message, _
                         String.Format("SELECT * FROM [SUPPORT_Tickets_Message] WHERE [SupportID]={0}", SupportID), _
                         CurrentMenu.ConnectionID, True, False)
                .PageNavigator1.SetDefaultButtons(PageNavigator.TypeView.TableOnly)
                .PageNavigator1.PageDataGrid1 = Me.PageDataGrid_Talks
                ' Removing first keeps a single subscription when LoadTable is called again.
                RemoveHandler .DataGridView1.DefaultValuesNeeded, AddressOf DataGridView1_DefaultValuesNeeded
                AddHandler .DataGridView1.DefaultValuesNeeded, AddressOf DataGridView1_DefaultValuesNeeded
            End With
        Catch ex As Exception
            MsgBox(ex.Message.ToString(), MsgBoxStyle.Critical, "PageTalks.LoadTable")
        End Try
    End Sub

    Private Sub DataGridView1_DefaultValuesNeeded(sender As Object, e As System.Windows.Forms.DataGridViewRowEventArgs)
        ' Дата создания
        e.Row.Cells("DateCreated").Value = DateTime.Now
        e.Row.Cells("SupportID").Value = SupportID
    End Sub
End Class
