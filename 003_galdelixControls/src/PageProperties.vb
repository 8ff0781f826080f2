' Lets the user view and edit property names (Свойство) in ВСЕ_Свойства for one ParentID/MenuID
' pair. Load attaches the grid's editing, default-value and validation handlers. LoadTable must be
' called with ParentID and MenuID before editing or adding, because it copies them into the
' ParentID and MenuID text controls that every later query reads, and it sets MyMenu, whose
' ConnectionID those queries use. Editing the Свойство column offers autocomplete built from the
' properties already stored for the MenuID. The Add button opens a multi-select dialog, and the
' returned rows are inserted through a data adapter before the grid is refreshed.
Imports galdelix.Core

Public Class PageProperties
    Private MyMenu As galdelix.Core.Menus

    Private Sub PageProperties_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The grid sits inside the PageDataGrid1 control, so its events are wired here by
        ' AddHandler rather than through a Handles clause.
        AddHandler PageDataGrid1.DataGridView1.EditingControlShowing, AddressOf DataGridView1_EditingControlShowing
        AddHandler PageDataGrid1.DataGridView1.DefaultValuesNeeded, AddressOf DataGridView1_DefaultValuesNeeded
        AddHandler PageDataGrid1.DataGridView1.CellValidating, AddressOf dataGridView1_CellValidating
    End Sub

    ' Проверка на первом столбце
    Private Sub dataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
        ' Clears any error left from an earlier check before deciding whether to check at all, so
        ' the new row never keeps a stale error.
        PageDataGrid1.DataGridView1.Rows(e.RowIndex).ErrorText = ""
        ' не проверять последнюю строку. В ней пользователь только начинает вводить значения
        If PageDataGrid1.DataGridView1.Rows(e.RowIndex).IsNewRow Then
            Exit Sub
        End If
    End Sub


    ' Значения по умочанию
    Private Sub DataGridView1_DefaultValuesNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs)
        ' Gives each freshly started row a placeholder property name.
        e.Row.Cells("Свойство").Value = "[Новое]"
    End Sub

    Public Sub LoadTable(Optional ByVal args As Hashtable = Nothing)
        With PageDataGrid1
            ' If CurrentMenu is Nothing, a new Menus is used, and its ConnectionID serves every
            ' query on this page.
            MyMenu = CurrentMenu
            If IsNothing(MyMenu) = True Then
                MyMenu = New Menus
            End If
            Dim SQL As String
            ' Параметры, переданные в аргументах (MenuID и ParentID - идентификаторы открытой веддмости)
            If args Is Nothing Then

                ' Leaving here skips the query and the navigator setup below, so the grid stays
                ' unconfigured.
                MsgBox("Аргументы для вкладки Свойства не определены!", MsgBoxStyle.Critical, "PageProperties.LoadTable")
                Exit Sub
            Else
                ParentID.Text = args("ParentID")
                MenuID.Text = args("MenuID")
                ' With ParentID 5 and MenuID 12 this produces "... WHERE [ParentID]=5 AND
                ' [MenuID]=12".
                SQL = String.Format("SELECT * FROM [ВСЕ_Свойства] WHERE [ParentID]={0} AND [MenuID]={1}", ParentID.Text, MenuID.Text)
                .Setting("ВСЕ_Свойства", SQL, MyMenu.ConnectionID, True, False)
            End If
            .PageNavigator1.SetDefaultButtons(True, False, False, True, True, False, False, True, False)
            .PageNavigator1.PageDataGrid1 = PageDataGrid1
            ' Переопределим функцию кнопки Добавить
            .PageNavigator1.SetButtonEvent("butAdd", AddressOf ButAdd_Click)
            ' Массовое редактирование вкл.
            .PageNavigator1.MyEditor.Type = galdelix.Core.EditorParameters.TypeEditor.Text
        End With
    End Sub

    Private Sub DataGridView1_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs)
        ' Only text-box editors are handled; other editor types keep their settings.
        If TypeOf (e.Control) Is DataGridViewTextBoxEditingControl Then

            Dim col As String
            Dim pos As Point
            Dim tb = TryCast(e.Control, DataGridViewTextBoxEditingControl)
            If tb IsNot Nothing Then
                With PageDataGrid1.DataGridView1
                    'Зададим автозаполнение для колонки Свойство
                    pos = .CurrentCellAddress
                    ' The current cell's column name decides whether autocomplete is offered.
                    col = .Columns(pos.X).Name
                    Select Case col
                        Case "Свойство"
                            tb.AutoCompleteMode = AutoCompleteMode.Suggest

                            tb.AutoCompleteSource = AutoCompleteSource.CustomSource
                            Dim DS As DataSet
                            Dim SQL As String
                            ' Suggestions come from every ParentID under the same MenuID, and the
                            ' query runs each time an editor is shown.
                            SQL = "SELECT DISTINCT [Свойство] FROM [ВСЕ_Свойства] WHERE [MenuID]=" & MenuID.Text
                            DS = GetDataset(SQL, CommandType.Text, MyMenu.ConnectionID)
                            ' With no dataset or no rows, the mode stays at Suggest as set above
                            ' and the custom source is not replaced.
                            If Not IsNothing(DS) AndAlso DS.Tables(0).Rows.Count > 0 Then
                                tb.AutoCompleteSource = AutoCompleteSource.CustomSource
                                tb.AutoCompleteMode = AutoCompleteMode.SuggestAppend

                                Dim MyCollect = New AutoCompleteStringCollection()
                                Dim val As String
                                For Each dr As DataRow In DS.Tables(0).Rows
                                    val = nz(dr("Свойство"), "")
                                    ' Empty values are kept out of the suggestion list.
                                    If val <> "" Then
                                        MyCollect.Add(val)
                                    End If
                                Next
                                ' Применим набор к ячейке
                                tb.AutoCompleteCustomSource = MyCollect
                            End If
                        Case Else
                            ' The grid reuses its text-box editing control between cells, so
                            ' autocomplete must be turned off again for every other column.
                            tb.AutoCompleteMode = AutoCompleteMode.None

                    End Select
                End With
            End If
        End If
    End Sub

    Private Sub ButAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dt As DataTable
        ' This check counts distinct properties in the whole table, not only those of the current
        ' MenuID.
        dt = Dlookup("SELECT DISTINCT Свойство FROM ВСЕ_Свойства", MyMenu.ConnectionID)
        If dt.Rows.Count = 0 Then
            MsgBox("Сохраненных свойств нет. Добавьте его название прямо в таблицу. После этого можно будет воспользоваться этой кнопкой", MsgBoxStyle.Information, "Администратор")
        Else
            With New FormMyCombobox_Select

                .MyIsMultiSelect = True
                .MyConnectionID = MyMenu.ConnectionID
                ' Выбрать and Кол_во start as constant 0 so the dialog can fill them; Кол_во is
                ' hidden by the next line.
                .MySQL = "SELECT DISTINCT 0 as Выбрать,0 as Кол_во, Свойство FROM [ВСЕ_Свойства] WHERE [MenuID]=" & MenuID.Text
                .HideColumns = {"Кол_во"}
                AddHandler .OnReturnDataTable, AddressOf frmSelect_OnReturnDataTable
                .ShowDialog()
                ' The dialog is modal, so the returned rows reach frmSelect_OnReturnDataTable
                ' before the form is disposed.
                .Dispose()
            End With
        End If
    End Sub


    ' Прием результатов от диалога выбора в ComboBox
    Public Sub frmSelect_OnReturnDataTable(sender As Object, ByVal Rows() As DataRow)
        Try
            Dim SQL As String
            Dim MyAdapter As New Core.MyAdapter
            ' Filling with all rows of the MenuID gives the adapter the table schema, and Update
            ' then inserts only the rows added below, since filled rows are unchanged.
            SQL = "SELECT * FROM [ВСЕ_Свойства] WHERE [MenuID]=" & MenuID.Text
            Dim da As Common.DbDataAdapter = MyAdapter.GetDbDataAdapter(SQL, CommandType.Text, MyMenu.ConnectionID, False)
            If MyAdapter.CurrentError <> "" Then
                MsgBox(MyAdapter.CurrentError, MsgBoxStyle.Critical, "PageProperties.frmSelect_OnReturnDataTable")
                Exit Sub
            End If

            Dim ds As New DataSet()
            da.Fill(ds)
            Dim MaxLen As Integer = PageDataGrid1.DataGridView1.Rows.Count + 1
            Dim val As String
            Dim dr2 As DataRow
            For Each dr As DataRow In Rows
                val = CStr(dr("Свойство"))
                ' Если кол-во больше 0 и нет строки с таким значением поля, то добавим
                If dr("Кол_во") > 0 AndAlso DataGridView_VerifyProperty(val) = False Then
                    dr2 = ds.Tables(0).NewRow
                    dr2("MenuID") = MenuID.Text
                    dr2("ParentID") = ParentID.Text
                    dr2("Свойство") = val
                    ds.Tables(0).Rows.Add(dr2)
                    MaxLen = MaxLen + 1
                End If
            Next
            da.Update(ds)
            da.Dispose()
            ' Reloads the grid so the inserted rows appear.
            PageDataGrid1.PageNavigator1.Record_Refresh()
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Critical, "PageProperties.frmSelect_OnReturnDataTable")
        End Try
    End Sub
    ''' <summary>
    ''' Проверяет наличие в таблице записей свойства 
    ''' </summary>
    ''' <param name="PropertyName">Название проверяемого свойства</param>
    ''' <returns>Возвращает True если найдет, False если нет или ошибка</returns>
    Function DataGridView_VerifyProperty(ByVal PropertyName As String) As Boolean
        Dim Result As Boolean = False
        Try
            ' Every grid row is scanned, including the new-row placeholder, and the first match
            ' ends the loop.
            For Each r As DataGridViewRow In PageDataGrid1.DataGridView1.Rows
                If r.Cells("Свойство").Value = PropertyName Then
                    Result = True
                    Exit For
                End If
            Next
        Catch ex As Exception
            ' After an error the result stays False, so the caller treats the property as absent
            ' and adds it.
            MsgBox(ex.Message)
        End Try
        Return Result
    End Function
End Class
