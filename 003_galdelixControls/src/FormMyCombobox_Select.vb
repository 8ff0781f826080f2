' Shows rows loaded by running MySQL on MyConnectionID, lets the user mark them one at a time or
' several at once, and hands the marked rows to the caller through OnReturnDataTable. The public
' fields must be set before the form loads, because Load builds the grid from them. SetDataGrid
' adds a "Выбрать" checkbox column and a "Кол_во" count column, then loads the data, so the
' ColumnAdded handler styles every column as it arrives. Clicks and Enter mark rows. The OK button
' collects rows with a positive count or a ticked box and then closes the form. Option Compare
' Text makes every string comparison here case-insensitive, including button and column names.
Option Compare Text

Imports galdelix.Core
Imports galdelix.CommonForms
Imports galdelix.Tools

Public Class FormMyCombobox_Select

    ''' <summary>
    ''' Passed with MySQL to LoadRecordSource when the form loads. Changing either afterwards has no
    ''' effect.
    ''' </summary>
    Public MyConnectionID As Integer = 0
    Public MySQL As String
    ''' <summary>
    ''' When True, clicks toggle marks and the IsSelected box is shown. When False, the first mark
    ''' returns at once through the OK button.
    ''' </summary>
    Public MyIsMultiSelect As Boolean = False
    ''' <summary>
    ''' When True, ColumnAdded always shows "Выбор" and always hides "Кол_во", whatever the
    ''' multi-select setting.
    ''' </summary>
    Public MyIsВыбор As Boolean = False
    ''' <summary>
    ''' Checked in ColumnAdded after the per-column rules, so a name listed here hides that column
    ''' even where those rules would show it.
    ''' </summary>
    Public HideColumns() As String = {}

#Region "Возращение результата"
    ''' <summary>
    ''' Raised only from OK, and only when at least one row matches. DataTable.Select ignores the
    ''' view's RowFilter, so marked rows hidden by the search are still returned.
    ''' </summary>
    Public Event OnReturnDataTable(ByVal sender As Object, ByVal Rows() As DataRow)

#End Region

    ''' <summary>
    ''' Grid setup happens before IsSelected visibility is set. Any failure is shown in a message
    ''' box and leaves the form open.
    ''' </summary>
    Private Sub formDefault_Load(ByVal sender As System.Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            PageNavigator1.SetDefaultButtons(PageNavigator.TypeView.Form)
            PageNavigator1.SetButtonEvent("butOK", AddressOf Me.OnButtonClick)
            PageNavigator1.SetButtonEvent("butCancel", AddressOf Me.OnButtonClick)

            SetDataGrid()
            Me.IsSelected.Visible = MyIsMultiSelect

            CenterScreen(Me)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True for OK or Cancel and False otherwise. The parent form is closed in every case,
    ''' and Cancel closes it before any rows are collected.
    ''' </summary>
    Public Function OnButtonClick(ByVal sender As Object, ByVal e As EventArgs) As Boolean
        Dim rc As Boolean = False
        If sender.name = "butCancel" Then
            PageNavigator1.CloseParentForm()
            Return True
        End If
        If sender.name = "butOK" Then
            Dim MyDataSet As DataSet = Me.PageDataGrid1_Goods.PageNavigator1.Parameters.DataSet
            If Not MyDataSet Is Nothing Then
                ' A row counts as chosen when either field is set. For example, a row with Кол_во
                ' 0 and a ticked box is returned. Select throws if the table lacks either column.
                Dim MyRows As DataRow() = MyDataSet.Tables(0).Select("[Кол_во]>0 OR [Выбрать]<>0")
                If MyRows.Count > 0 Then
                    RaiseEvent OnReturnDataTable(Me, MyRows)
                End If
            End If

            rc = True
        End If

        PageNavigator1.CloseParentForm()
        Return rc
    End Function

    ''' <summary>
    ''' Handlers are attached before any column is added, so ColumnAdded also runs for the two
    ''' columns added here and for the columns that arrive with the data.
    ''' </summary>
    Private Sub SetDataGrid()
        Dim MyDataGrid As PageDataGrid = Nothing
        MyDataGrid = Me.PageDataGrid1_Goods

        With MyDataGrid
            .PageNavigator1.Pager_Exists = False

            AddHandler .DataGridView1.ColumnAdded, AddressOf DataGridView1_ColumnAdded
            AddHandler .DataGridView1.CellClick, AddressOf DataGridView1_CellClick
            AddHandler .DataGridView1.KeyDown, AddressOf DataGridView1_KeyDown
            AddHandler .DataGridView1.EditingControlShowing, AddressOf DataGridView1_EditingControlShowing

            .DataGridView1.AllowUserToAddRows = False

            Dim MyCheckColumn As DataGridViewCheckBoxColumn
            Dim MyCountColumn As DataGridViewTextBoxColumn

            With .PageNavigator1
                .PageDataGrid1 = MyDataGrid

                MyCheckColumn = New DataGridViewCheckBoxColumn(False)
                With MyCheckColumn
                    .DisplayIndex = 0
                    .Name = "Выбрать"
                    .HeaderText = "Выбрать"
                    .DataPropertyName = "Выбрать"
                    MyDataGrid.DataGridView1.Columns.Add(MyCheckColumn)
                End With

                MyCountColumn = New DataGridViewTextBoxColumn
                With MyCountColumn
                    .Name = "Кол_во"
                    .DataPropertyName = "Кол_во"
                    MyDataGrid.DataGridView1.Columns.Insert(1, MyCountColumn)
                End With

                ' The caller waits for loading to finish before setting the navigator buttons.
                .MyEditor.Type = Core.EditorParameters.TypeEditor.Автоматический
                .MyEditor.FormName = "-"

                MyDataGrid.LoadRecordSource(MyConnectionID, MySQL, CommandType.Text, True, True)

                MyDataGrid.PageNavigator1.WaitLoading()
                .SetDefaultButtons(True, False, False, False, False, False, False, False, False)

                ' Grid AutoSize is switched on and back off around the GrowAndShrink setting, and
                ' then the form height is fixed at 580.
                MyDataGrid.DataGridView1.AutoSize = True
                MyDataGrid.AutoSizeMode = AutoSizeMode.GrowAndShrink
                MyDataGrid.DataGridView1.AutoSize = False
                Me.Height = 580
            End With

        End With

    End Sub

    ''' <summary>
    ''' Only text editors whose AccessibleName is "Правка" get a fixed suggestion list. The list is
    ''' cleared first, so repeated edits don't pile up duplicate entries.
    ''' </summary>
    Private Sub DataGridView1_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs)

        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then

            Dim textBox As DataGridViewTextBoxEditingControl = TryCast(e.Control, DataGridViewTextBoxEditingControl)

            If Not (textBox Is Nothing) Then
                Select Case DirectCast(e.Control, DataGridViewTextBoxEditingControl).AccessibleName
                    Case "Правка"

                        textBox.AutoCompleteMode = AutoCompleteMode.Suggest
                        textBox.AutoCompleteSource = AutoCompleteSource.CustomSource

                        If textBox.AutoCompleteCustomSource.Count > 0 Then
                            textBox.AutoCompleteCustomSource.Clear()
                        End If
                        textBox.AutoCompleteCustomSource.AddRange( _
                            {0, 1, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19})
                End Select
            End If
        End If

    End Sub

    ''' <summary>
    ''' In multi-select mode a click on "Выбрать" flips both fields together. Count 0 becomes count
    ''' 1 and ticked, while count 3 becomes 0 and unticked. A click on any other cell whose value is
    ''' 0 sets it to 1. Errors, such as having no current row, are ignored.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Try
            Dim Grid As DataGridView = Me.PageDataGrid1_Goods.DataGridView1
            Dim Column As Integer = Grid.CurrentCell.ColumnIndex
            If MyIsMultiSelect = False Then
                If Grid.Columns(Column).Name = "Выбрать" Then
                    Grid.CurrentRow.Cells("Кол_во").Value = 1
                    PageNavigator1.ButOK.PerformClick()
                    Exit Sub
                End If
            Else
                If Grid.Columns(Column).Name = "Выбрать" Then

                    If Grid.CurrentRow.Cells("Кол_во").Value = 0 Then
                        Grid.CurrentRow.Cells("Кол_во").Value = 1
                        Grid.CurrentRow.Cells("Выбрать").Value = 1
                    Else
                        Grid.CurrentRow.Cells("Кол_во").Value = 0
                        Grid.CurrentRow.Cells("Выбрать").Value = 0
                    End If
                Else
                    If Grid.CurrentCell.Value = 0 Then
                        Grid.CurrentCell.Value = 1
                    End If

                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Enter works like a click on "Выбрать" in single-select mode: the count becomes 1 and OK is
    ''' pressed. In multi-select mode the key is left to the grid.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)

        Try
            If MyIsMultiSelect = False Then
                If e.KeyCode = Keys.Enter Then
                    Dim Grid As DataGridView = Me.PageDataGrid1_Goods.DataGridView1

                    Grid.CurrentRow.Cells("Кол_во").Value = 1
                    PageNavigator1.ButOK.PerformClick()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' With multi-select on and MyIsВыбор off, "Выбор" is hidden and "Кол_во" is shown.
    ''' </summary>
    Private Sub DataGridView1_ColumnAdded(ByVal sender As Object, ByVal e As DataGridViewColumnEventArgs)

        Dim Col As DataGridViewColumn = e.Column
        Select Case Col.Name
            Case "Выбор"
                If Me.MyIsВыбор = True Then
                    Col.Visible = True
                Else
                    Col.Visible = (MyIsMultiSelect = False)
                End If
            Case "Кол_во"
                ' The third section shows zero as an empty cell, so unmarked rows look blank.
                Col.DefaultCellStyle.Format = "0;-0;'';''"
                Col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                If Me.MyIsВыбор = True Then
                    Col.Visible = False
                Else
                    Col.Visible = MyIsMultiSelect
                End If

            Case "Цена"
                Col.DefaultCellStyle.Format = "##0.00"
                Col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            Case "Поставщик", "Заказчик", "Фирма", "Плательщик", "Получатель"
                Col.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                Col.Width = 250
            Case "idПоставщик", "idЗаказчик", "idФирма", "idПлательщик", "idПолучатель"
                Col.Visible = False
            ' "Выбрать" is not listed, so it falls here and becomes read-only. Its value changes
            ' only through CellClick.
            Case Else
                Col.ReadOnly = True
        End Select

        For Each e0 As String In Me.HideColumns
            If e0 = Col.Name Then
                Col.Visible = False
            End If
        Next

        Col = Nothing
    End Sub

    Private Sub FindText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindText.TextChanged
        SetFilter()
    End Sub

    ''' <summary>
    ''' Clearing the text raises TextChanged, which filters once, and the call below filters again
    ''' with the new checkbox state.
    ''' </summary>
    Private Sub IsSelected_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IsSelected.CheckedChanged
        Me.FindText.Text = ""
        SetFilter()
    End Sub

    ''' <summary>
    ''' Joins the text filter from FilterCode with the count condition. For example, a search filter
    ''' F with IsSelected checked gives "F AND ([Кол_во]&gt;0)". An empty search gives just
    ''' "([Кол_во]&gt;0)".
    ''' </summary>
    Private Sub SetFilter()
        Dim Filter As String = ""
        Dim MyDataSet As System.Data.DataSet

        MyDataSet = Me.PageDataGrid1_Goods.PageNavigator1.Parameters.DataSet
        Filter = FilterCode.GetFilterByText(Me.PageDataGrid1_Goods.DataGridView1, FindText.Text)

        If Me.IsSelected.Checked = True Then
            If Me.PageDataGrid1_Goods.DataGridView1.Columns.Contains("Кол_во") Then

                If Filter <> "" Then Filter = Filter & " AND "

                Filter = Filter & "([Кол_во]>0)"
            End If

        End If

        ' Only the default view is filtered, which changes what the grid shows. The rows OK
        ' collects are not affected.
        MyDataSet.Tables(0).DefaultView.RowFilter = Filter
    End Sub

End Class
