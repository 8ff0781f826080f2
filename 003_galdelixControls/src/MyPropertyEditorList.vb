' Shows a drop-down list whose items come from the shared RowList array or, when RowList is
' Nothing, from a database query chosen by the shared TypeList. Because RowList, GroupID and
' TypeList are Shared, callers set them before the grid opens the editor, and every instance reads
' the same settings. Each instance creates its list box once and reuses it. A click on the list
' closes the drop-down, and the list's Text becomes the new property value.
Imports System.Data.SqlClient
Imports System.Windows.Forms.Design

Public Class MyPropertyEditorList
    Inherits MyPropertyEditor
    Public Enum TypeListEditor
        СписокГрупп
        СписокПолей
    End Enum
    ''' <summary>
    ''' When this is left as Nothing, the list is loaded from the database each time the editor
    ''' opens.
    ''' </summary>
    Public Shared RowList As String() = Nothing
    ''' <summary>
    ''' Read only in the СписокПолей mode, as the filter value for the query.
    ''' </summary>
    Public Shared GroupID As String
    Public Shared TypeList As TypeListEditor

    Private WithEvents myListBox As New ListBox

    Protected Overrides Function GetEditControl(ByVal PropertyName As String, _
        ByVal CurrentValue As Object) As Control
        '
        myListBox.BorderStyle = BorderStyle.None
        ' When RowList is set, no query runs and TypeList and GroupID are ignored.
        If RowList Is Nothing Then
            Load_myListBox()
        Else
            myListBox.Items.Clear()
            myListBox.Items.AddRange(RowList)
        End If

        ' FindStringExact matches the whole text; with no match nothing is selected.
        myListBox.SelectedIndex = myListBox.FindStringExact(CStr(CurrentValue))
        ' PreferredHeight fits the height to the items, so the drop-down shows the whole list.
        myListBox.Height = myListBox.PreferredHeight
        Return myListBox
    End Function

    ''' <summary>
    ''' Reads the list box field rather than the EditControl argument, which here is the same
    ''' object.
    ''' </summary>
    Protected Overrides Function GetEditedValue(ByVal EditControl As Control, _
        ByVal PropertyName As String, ByVal OldValue As Object) As Object
        '
        Return myListBox.Text
    End Function

    ''' <summary>
    ''' Closing the drop-down lets DropDownControl return in the base EditValue, which then reads
    ''' the clicked item.
    ''' </summary>
    Private Sub myTreeView_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles myListBox.Click
        'Когда пользователь щелкнул по элементу списка, закрываем окно.
        CloseDropDownWindow()
    End Sub

    Private Sub Load_myListBox()

        ' Cleared first, so an empty result or a failed query leaves an empty list and not the
        ' entries from the last load.
        myListBox.Items.Clear()
        Dim DS As DataSet
        If (TypeList = TypeListEditor.СписокГрупп) Then
            DS = galdelix.Core.INIT.GetDataset("SELECT * FROM [SET_Columns_GroupID_Qry] ORDER BY GroupID", CommandType.Text, galdelix.Core.INIT.ConnectionModeEnum.ИмяКлАБДДляЧтения)
            If DS Is Nothing Then Exit Sub
            If DS.Tables(0).Rows.Count = 0 Then
                Exit Sub
            End If
            '
            Try
                myListBox.Items.Clear()
                ' This fixed entry goes first, ahead of the group IDs, but only when the query
                ' returned rows.
                myListBox.Items.Add("<Нет данных>")
                For Each dr As DataRow In DS.Tables(0).Rows
                    ' Appending "" turns DBNull into an empty string, so null and blank group IDs
                    ' are both skipped.
                    If (dr("GroupID") & "") <> "" Then
                        myListBox.Items.Add(dr("GroupID") & "")
                    End If
                Next
            Catch ex As Exception
                MsgBox(ex.ToString, MsgBoxStyle.Critical, "MyPropertyEditor.Load_myListBox.GroupID")
            End Try
        ElseIf (TypeList = TypeListEditor.СписокПолей) Then
            ' Single quotes in GroupID are doubled so it stays one SQL string literal; for
            ' example, a'b becomes 'a''b'.
            Dim TableName As String = "[SET_Columns] WHERE [GroupID]='" & Replace(GroupID, "'", "''") & "'"
            myListBox.Items.Clear()
            ' Rows are ordered by Pos, so the list follows that column's order.
            DS = galdelix.Core.INIT.GetDataset("SELECT * FROM " & TableName & " ORDER BY Pos", CommandType.Text, galdelix.Core.INIT.ConnectionModeEnum.ИмяКлАБДДляЧтения)
            If DS Is Nothing Then Exit Sub
            If DS.Tables(0).Rows.Count = 0 Then
                Exit Sub
            End If
            Try
                For Each dr As DataRow In DS.Tables(0).Rows
                    ' Unlike the group list, these values are added as they are, with no check for
                    ' blank or null.
                    myListBox.Items.Add(dr("ColumnName"))
                Next
            Catch ex As Exception
                MsgBox(ex.ToString, MsgBoxStyle.Critical, "MyPropertyEditor.Load_myListBox.FieldsDatabase")
                Exit Sub
            End Try
        End If
    End Sub

End Class
