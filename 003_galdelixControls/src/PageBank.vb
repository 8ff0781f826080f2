' Shows one company's banks in an editable, paged grid hosted on a parent form. LoadTable reads
' the company id from the parent form's "idФирма" control, queries the bank catalogue for that id,
' and registers SetDataGrid as the grid setup callback. The event handlers then hide the key
' columns, size the text columns, stamp new rows with the company id and ask before deleting.
' LoadTable reads ParentForm, so it works only once the control sits on a form.
Option Compare Text
Imports galdelix.Core

Public Class PageBank
    Private DataGridView1 As DataGridView
    Private PageNavigator1 As PageNavigator
    Private Status As String = ""
    ''' <summary>
    ''' Stays 0 until LoadTable finds the company control; every new row receives this value.
    ''' </summary>
    Private idФирма As Integer = 0
    Public Sub New()

        ' Этот вызов является обязательным для конструктора форм Windows Forms
        InitializeComponent()

    End Sub
    Public Sub LoadTable(Optional ByVal args As Hashtable = Nothing)
        Try
            DataGridView1 = PageDataGrid1.DataGridView1
            PageNavigator1 = PageDataGrid1.PageNavigator1

            ' If the form has no such control, nothing loads and no message appears.
            Dim controlidФирма As Control = INIT.FindControl(Me.ParentForm.Controls, "idФирма")
            If IsNothing(controlidФирма) = False Then
                ' Non-numeric text makes CType throw, and the Catch below shows the error text.
                idФирма = CType(controlidФирма.Text, Integer)
                Dim AdapterPar As New AdapterParameters
                AdapterPar.SQL = "SELECT * FROM [Каталог_Вкладка_Банки] WHERE idФирма=" & idФирма

                AdapterPar.ConnectionID = INIT.CurrentMenu.ConnectionID
                AdapterPar.CommandType = Data.CommandType.Text
                AdapterPar.IsReadOnly = False

                PageDataGrid1.SetDataGrid = New PageDataGrid.MyEventLoadRecordSource(AddressOf SetDataGrid)

                PageDataGrid1.LoadRecordSource(AdapterPar.ConnectionID, AdapterPar.SQL, AdapterPar.CommandType, AdapterPar.IsReadOnly, True)

                PageNavigator1.SetDefaultButtons(True, False, False, False, False, False, False, True, True)
                PageNavigator1.PageDataGrid1 = PageDataGrid1
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
        End Try
    End Sub
    Private Sub SetDataGrid(ByVal PageDataGrid1 As PageDataGrid)
        Try
            ' Wired here rather than in the constructor because DataGridView1 is only assigned
            ' inside LoadTable.
            AddHandler DataGridView1.ColumnAdded, AddressOf DataGridView1_ColumnAdded
            AddHandler DataGridView1.UserDeletingRow, AddressOf DataGridView1_UserDeletingRow
            AddHandler DataGridView1.DefaultValuesNeeded, AddressOf DataGridView1_DefaultValuesNeeded

            DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
        End Try
    End Sub
    Private Sub DataGridView1_ColumnAdded(sender As Object, e As System.Windows.Forms.DataGridViewColumnEventArgs)
        Dim column As DataGridViewColumn = e.Column
        ' Option Compare Text makes these name matches case-insensitive.
        Select Case column.Name
            Case "idФирма", "idБанк"
                column.Visible = False
            Case "Название банка"
                column.Width = 150
                column.DefaultCellStyle.WrapMode = DataGridViewTriState.True
            Case "Комментарий"
                column.Width = 300
                column.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        End Select
        column = Nothing
    End Sub

    Private Sub DataGridView1_DefaultValuesNeeded(sender As Object, e As System.Windows.Forms.DataGridViewRowEventArgs)
        e.Row.Cells("idФирма").Value = idФирма
    End Sub
    Private Sub DataGridView1_UserDeletingRow(sender As Object, e As System.Windows.Forms.DataGridViewRowCancelEventArgs)
        If MsgBox("Удалить строку?", MsgBoxStyle.Question Or MsgBoxStyle.OkCancel, "Удаление") = MsgBoxResult.Ok Then
            ' On confirmation the row deletion proceeds and the navigator's editor status becomes
            ' "EndEdit"; Cancel keeps the row.
            PageNavigator1.MyEditor.Status = "EndEdit"
        Else
            e.Cancel = True
        End If
    End Sub
End Class
