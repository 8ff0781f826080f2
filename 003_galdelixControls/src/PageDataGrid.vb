' Hosts a data grid and a page navigator and builds the grid's columns from the SET_Columns rows
' of a menu tag. The navigator runs the SQL, and its BindingSource1 becomes the grid's data
' source. Setting, or DataGridView1_SetColumns, must fill MyColumns and create the columns before
' a LoadRecordSource overload binds the data, because ColumnAdded and the default-value routines
' read MyColumns. The control also fills default values for new rows, copies and pastes
' tab-separated text, exports to Excel and saves an edited row through the navigator's adapter
' when the row is left. Option Compare Text makes every = and <> string comparison in this file
' case-insensitive, so a name like "*" or "Now()" matches in any letter case.
Option Compare Text
Imports System.Windows.Forms
Imports System.Data
Imports System.ComponentModel
Imports galdelix.Core
Imports galdelix.Core.INIT

Partial Public Class PageDataGrid
    ''' <summary>
    ''' Type of the SetDataGrid callback, which receives this control once the grid is bound.
    ''' </summary>
    Public Delegate Sub MyEventLoadRecordSource(ByVal sender As PageDataGrid)
    Public Event OnDataGridViewClick(ByVal sender As Object, ByVal EventName As String)
    ''' <summary>
    ''' Called by the SQL and AdapterParameters overloads of LoadRecordSource after the grid is
    ''' bound to the navigator, so a caller can adjust the finished grid. The ArrayList overload
    ''' does not call it.
    ''' </summary>
    Public SetDataGrid As MyEventLoadRecordSource = Nothing
    ''' <summary>
    ''' Copied from the menu in Setting; ParserDefaultValue reads it as the table for Max()
    ''' defaults.
    ''' </summary>
    Public edt_MainTable As String = ""
    Public edt_FieldID As String = ""
    Public edt_SelectSQL As String = ""
    Public edt_FormControlName As String
    Public edt_FormNameEdit As String = ""
    ''' <summary>
    ''' Connection used for combobox lists in DataGridView1_CreateColumns and for Max() defaults, so
    ''' it must be set before columns are created.
    ''' </summary>
    Public edt_ConnectionID As Integer = 0

    ''' <summary>
    ''' Keyed by the Pos field of SET_Columns. The SortedList keeps entries in ascending Pos order,
    ''' so grid columns are created in that order, and Add throws ArgumentException on a repeated
    ''' Pos.
    ''' </summary>
    Public MyColumns As New SortedList(Of Integer, Columns)
    Public MyMenu As Menus = Nothing
    ''' <summary>
    ''' Names listed here are forced to the Hide style when columns are created, matched without
    ''' regard to case.
    ''' </summary>
    Public HideColumns() As String
    Public Sub New()
        InitializeComponent()
        ' Gives the navigator the grid it works with.
        PageNavigator1.DataGridView1 = DataGridView1

        ' Alternating rows are shaded light grey only when the application's product name matches
        ' this literal.
        If My.Application.Info.ProductName = "Program_JOBIT" Then
            Dim style As New DataGridViewCellStyle()
            style.BackColor = Color.FromArgb(240, 240, 240)
            DataGridView1.AlternatingRowsDefaultCellStyle = style
        End If
    End Sub
    ''' <summary>
    ''' Resolves the menu for MenuTag, reads its column layout, creates the grid columns, configures
    ''' the navigator's adapter and editor parameters, wires the grid and navigator handlers and,
    ''' unless IsLoadData is False, runs the query. Any failure ends in a message box, not an
    ''' exception.
    ''' </summary>
    Public Overloads Sub Setting(ByVal MenuTag As String, Optional ByVal SQL As String = "", Optional ConnectionID1 As Integer = 0, Optional ByVal IsLoadData As Boolean = True, Optional ByVal IsReadOnly1 As Boolean = False)
        Try
            Dim labelColumn As String

            'Chek Query information
            Dim Myquery As Menus = Core.INIT.MenuTagInfo(MenuTag)
            ' With no registered menu, one is built from the arguments. MainTable and FieldID come
            ' from an adapter opened on SQL unless the call is read-only with SQL given. For
            ' example, IsReadOnly1=True with SQL="SELECT ..." leaves both unset, while
            ' IsReadOnly1=True with SQL="" still opens an adapter, on the empty SQL.
            If Myquery Is Nothing Then
                Myquery = New Menus
                Myquery.Tag = MenuTag
                Myquery.ConnectionID = ConnectionID1
                If IsReadOnly1 = False Or SQL = "" Then
                    Dim Parameters1 As New AdapterParameters
                    Parameters1.ConnectionID = ConnectionID1
                    Parameters1.SQL = SQL
                    Parameters1.IsReadOnly = IsReadOnly1
                    Parameters1.CommandType = CommandType.Text
                    Dim MyAdapter1 As New MyAdapter(Parameters1)
                    Myquery.MainTable = MyAdapter1.CurrentMainTable
                    Myquery.FieldID = MyAdapter1.CurrentPrimaryKey
                End If
            End If

            ' MyColumns is cleared so the layout of an earlier tag does not mix into this one.
            MyColumns.Clear()
            ' Automatic sizing is turned off so the widths set per column are kept.
            DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            edt_MainTable = Myquery.MainTable
            edt_FieldID = Myquery.FieldID
            edt_FormNameEdit = Myquery.FormNameEdit
            edt_FormControlName = Myquery.Tag
            edt_ConnectionID = Myquery.ConnectionID

            ' An explicit SQL takes precedence. Otherwise the menu builds its SQL against the form
            ' that hosts this control.
            If SQL = "" Then edt_SelectSQL = Myquery.SQL_Form(Me.FindForm) Else edt_SelectSQL = SQL

            ' Doubling single quotes keeps the tag inside the SQL literal. Layout rows always come
            ' from connection 0, ordered by Pos.
            Dim ds As DataSet = Core.INIT.GetDataset("SELECT * FROM [SET_Columns] WHERE [GroupID]='" & Replace(Myquery.Tag, "'", "''") & "' ORDER BY Pos", CommandType.Text, 0)
            If ds Is Nothing Then
                MsgBox("Проверь запрос SELECT * FROM [SET_Columns] WHERE [GroupID]= ...", MsgBoxStyle.Critical, "PageDataGrid.Setting")
                Return
            End If
            If ds.Tables(0).Rows.Count <> 0 Then
                ' labelColumn records the group and column of the row being read, so the error
                ' message names the row that failed, such as a second row with the same Pos.
                labelColumn = ""
                Try
                    For Each row As DataRow In ds.Tables(0).Rows
                        Dim Pos As Integer = row("Pos")
                        labelColumn = "Группа= " & Myquery.Tag & ", ColumnName=" & row("ColumnName") & vbNewLine & vbNewLine
                        ' Rows with a negative Pos are not loaded, so Pos = -1 hides a column from
                        ' this layout entirely.
                        If row("Pos") >= 0 Then
                            ' Appending "" turns DBNull text fields into empty strings.
                            ' IsReadOnly, Width, Align and ColumnStyle are converted directly, so
                            ' a NULL in any of them throws and ends the loop.
                            MyColumns.Add(Pos, New Columns(row("ColumnName") & "", row("DisplayName") & "", row("DefaultValue") & "", CType(row("ColumnStyle"), Columns.MyStyle), row("IsReadOnly"), row("DataSource") & "", row("Width"), row("Align"), row("Format") & ""))
                        End If
                    Next
                Catch ex As Exception
                    ' After this message, the entries read before the failing row stay in
                    ' MyColumns and the setup goes on with them.
                    MsgBox("Проверь позицию колонки в файле SET_Columns для группы. Они должны отличаться. " & labelColumn & vbNewLine & ex.ToString, MsgBoxStyle.Critical, "PageDataGrid.Setting")
                End Try
            End If


            ' Columns are created before any data is bound, so the grid's automatically generated
            ' columns are judged against MyColumns in ColumnAdded.
            DataGridView1_CreateColumns()

            Dim EditorParameters1 As EditorParameters = PageNavigator1.MyEditor
            Dim parameters As AdapterParameters = PageNavigator1.Parameters
            ' These adapter settings are what LoadRecordSource passes to the navigator below.
            With parameters
                .MainTable = edt_MainTable
                .SQL = edt_SelectSQL
                .ConnectionID = edt_ConnectionID
                .CommandType = CommandType.Text
                .IsReadOnly = IsReadOnly1
                .MyMenu = Myquery
                ' Набор прошлого запроса сброшен: LoadRecordSource выполняет новый SQL, а не привязывает старые строки.
                .DataSet = Nothing
            End With
            ' Tells the navigator's editor which table, key field and edit form to use when a
            ' record is opened from the grid.
            With EditorParameters1
                .MainTable = edt_MainTable
                .FieldID = edt_FieldID
                .FormControlName = edt_FormControlName
                .FormNameEdit = edt_FormNameEdit
                .IsDataGridView = True
            End With

            AddHandler PageNavigator1.OnLoadData, AddressOf DataGridView1_LoadData
            AddHandler PageNavigator1.OnSetDefaultValue, AddressOf DataGridView1_SetDefaultValue
            AddHandler DataGridView1.ColumnAdded, AddressOf DataGridView1_ColumnAdded
            AddHandler DataGridView1.DefaultValuesNeeded, AddressOf DataGridView1_DefaultValuesNeeded
            AddHandler DataGridView1.EditingControlShowing, AddressOf DataGridView1_EditingControlShowing
            AddHandler DataGridView1.DataError, AddressOf DataGridView1_DataError
            AddHandler DataGridView1.CellClick, AddressOf DataGridView1_CellClick

            ' With IsLoadData False the grid keeps its columns but stays unbound until a caller
            ' runs a LoadRecordSource overload.
            If IsLoadData Then LoadRecordSource(parameters)
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "PageDataGrid.Setting")
        End Try
    End Sub

    Private Sub DataGridView1_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridView1.DoubleClick
        Try
            ' Правка ячейки, начатая двойным щелчком, заканчивается до формы: иначе обновление сетки по OK формы пишет её поверх сохранённой строки.
            DataGridView1.EndEdit()
            ' Opens the current record through the navigator's editor.
            PageNavigator1.Record_Edit()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Admin")
        End Try
    End Sub

    Private Sub DataGridView1_KeyDown_1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        Select Case e.KeyCode
            Case Keys.F10
                ' F10 in the grid calls the navigator's Record_SaveWords.
                PageNavigator1.Record_SaveWords()
        End Select
    End Sub
    ''' <summary>
    ''' Makes a combobox cell drop its list on the first click instead of needing a second click.
    ''' Clicks on row or column headers (index -1) are ignored.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        If (e.ColumnIndex = -1) Or (e.RowIndex = -1) Then Return
        If TypeOf DataGridView1.Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then
            DataGridView1.BeginEdit(True)
            ' A read-only cell does not enter edit mode, so it has no list to drop.
            If (DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True) AndAlso DataGridView1.EditingControl IsNot Nothing Then
                CType(DataGridView1.EditingControl, DataGridViewComboBoxEditingControl).DroppedDown = True
            End If
        End If
    End Sub

    ' Под Mono щелчок по заголовку строки только выделяет её; как в .NET, строка становится и текущей (её берёт "Удалить").
    Private Sub DataGridView1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles DataGridView1.MouseDown
        Dim hit As DataGridView.HitTestInfo = DataGridView1.HitTest(e.X, e.Y)
        ' CurrentCell must be a visible cell, so the first visible column of the clicked row is
        ' used. With no visible column, First throws InvalidOperationException.
        If hit.Type = DataGridViewHitTestType.RowHeader Then DataGridView1.CurrentCell = DataGridView1.Rows(hit.RowIndex).Cells(DataGridView1.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index)
    End Sub

    ' Под Mono ячейка столбца-списка показывает код, а не текст списка: текст берётся из строк списка столбца.
    Private Sub DataGridView1_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        ' Looks up the raw value among the rows of the column's DataTable and shows the
        ' DisplayMember text. For example, a value of 3 and a list row with ValueMember 3 and
        ' DisplayMember "North" shows "North". Values are compared as strings, and with no match
        ' the raw value stays.
        Dim combo As DataGridViewComboBoxColumn = TryCast(DataGridView1.Columns(e.ColumnIndex), DataGridViewComboBoxColumn)
        If combo Is Nothing OrElse Not TypeOf combo.DataSource Is DataTable OrElse e.Value Is Nothing OrElse combo.DisplayMember = "" Then Return
        For Each r As DataRow In CType(combo.DataSource, DataTable).Rows
            If r(combo.ValueMember).ToString = e.Value.ToString Then
                e.Value = r(combo.DisplayMember).ToString
                e.FormattingApplied = True
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' A combobox cell whose value is not in its list puts an error mark on the row and suppresses
    ''' the exception. Errors in other column types get the grid's default handling.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
        If (e.ColumnIndex = -1) Or (e.RowIndex = -1) Then Return
        If TypeOf DataGridView1.Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then
            DataGridView1.Rows(e.RowIndex).ErrorText = "Пожалуйста, выберите другое значение"
            e.Cancel = True
            e.ThrowException = False
        End If
    End Sub

    ''' <summary>
    ''' Reloads MyColumns for another group tag and rebuilds the grid columns, removing the existing
    ''' ones first. The connection comes from Core.INIT.CurrentMenu, not from the tag's own menu.
    ''' </summary>
    Public Sub DataGridView1_SetColumns(ByVal TagName As String)
        Try
            Dim ds As DataSet = Core.INIT.GetDataset("SELECT * FROM [SET_Columns] WHERE [GroupID]='" & Replace(TagName, "'", "''") & "' ORDER BY Pos", CommandType.Text, 0)
            If ds Is Nothing Then
                MsgBox("Проверь запрос SELECT * FROM [SET_Columns] WHERE [GroupID]= ...", MsgBoxStyle.Critical, "DataGridView1_SetColumns")
                Return
            End If
            MyColumns.Clear()
            If ds.Tables(0).Rows.Count <> 0 Then
                Try
                    For Each row As DataRow In ds.Tables(0).Rows
                        Dim Pos As Integer = row("Pos")
                        If row("Pos") >= 0 Then
                            MyColumns.Add(Pos, New Columns(row("ColumnName") & "", row("DisplayName") & "", row("DefaultValue") & "", CType(row("ColumnStyle"), Columns.MyStyle), row("IsReadOnly"), row("DataSource") & "", row("Width"), row("Align"), row("Format") & ""))
                        End If
                    Next
                Catch ex As Exception
                    ' If a layout row fails, for example on a repeated Pos, the rows read before
                    ' it remain and the columns are still rebuilt.
                    MsgBox(ex.ToString, MsgBoxStyle.Critical, "Setting_GridView.Setting")
                End Try
            End If

            ' Set before DataGridView1_CreateColumns because combobox lists are filled on
            ' edt_ConnectionID.
            edt_ConnectionID = Core.INIT.CurrentMenu.ConnectionID
            DataGridView1.Columns.Clear()
            DataGridView1_CreateColumns()

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "PageDataGrid.DataGridView1_CreateColumns")
        End Try
    End Sub
    ''' <summary>
    ''' Appends one grid column for each MyColumns entry in Pos order, without clearing columns
    ''' already in the grid. Each column's type and formatting come from its style and are then
    ''' refined by the entry's header, read-only flag, Align, Width and Format.
    ''' </summary>
    Public Sub DataGridView1_CreateColumns()
        Try
            Dim MyColumn As Columns
            Dim Column As DataGridViewColumn
            For I As Integer = 0 To MyColumns.Count - 1
                Column = Nothing
                ' Keys(I) is the I-th Pos in ascending order.
                MyColumn = MyColumns(MyColumns.Keys(I))
                ' "*" is a marker entry. It creates no column, but ColumnAdded uses it to hide
                ' data columns that have no entry of their own.
                If MyColumn.Name = "*" Then
                    Continue For
                End If

                If HideColumns IsNot Nothing Then
                    For Each item As String In HideColumns
                        If item = MyColumn.Name Then
                            ' This changes the entry stored in MyColumns, so the column stays
                            ' hidden in later rebuilds even after HideColumns changes.
                            MyColumn.Style = Columns.MyStyle.Hide
                        End If
                    Next
                End If

                Select Case MyColumn.Style
                    Case Columns.MyStyle.Hide
                        Column = New DataGridViewTextBoxColumn
                        Column.Visible = False
                    Case Columns.MyStyle.Password
                        Column = New DataGridViewTextBoxColumn
                    Case Columns.MyStyle.Money
                        Column = New DataGridViewTextBoxColumn
                        Column.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        ' "#,0.00" shows 1234.5 as 1,234.50, with the separators of the current
                        ' culture.
                        Column.DefaultCellStyle.Format = "#,0.00"
                        Column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Case Columns.MyStyle.Notes
                        Column = New DataGridViewTextBoxColumn
                        Column.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                        Column.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                        Column.Width = 300
                    Case Columns.MyStyle.Number
                        Column = New DataGridViewTextBoxColumn
                        Column.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        Column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        Column.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                        Column.Width = 50
                    Case Columns.MyStyle.Date
                        Column = New DataGridViewTextBoxColumn
                        Column.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        Column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        ' "d" is the short date pattern. With NullValue set to Nothing, a DBNull
                        ' date shows as an empty cell.
                        Column.DefaultCellStyle.Format = "d"
                        Column.DefaultCellStyle.NullValue = Nothing
                        Column.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                        Column.Width = 80
                    Case Columns.MyStyle.Checkbox
                        Column = New DataGridViewCheckBoxColumn
                        Column.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Case Columns.MyStyle.Combobox
                        ' A DataSource without "SELECT" in any letter case is treated as a view
                        ' name, with "*" replaced by the column name. For column CityID, "List_*"
                        ' becomes "List_CityID", and an empty source becomes
                        ' "Combobox_ALL_CityID". When ViewInfo finds the view, its SQL is used;
                        ' otherwise the name itself goes to Fill.Combobox.
                        Dim SqlSource As String = MyColumn.DataSource
                        If InStr(SqlSource, "SELECT", CompareMethod.Text) < 1 Then
                            SqlSource = Replace(SqlSource, "*", MyColumn.Name, , , CompareMethod.Text)
                            If SqlSource = "" Then SqlSource = "Combobox_ALL_" & MyColumn.Name
                            Dim ViewParameters As Views = ViewInfo(SqlSource)
                            If ViewParameters IsNot Nothing Then
                                SqlSource = ViewParameters.SQL
                            End If
                        End If
                        If SqlSource <> "" Then
                            Column = New DataGridViewComboBoxColumn
                            Dim combo As New DataGridViewComboBoxColumn
                            ' Fill.Combobox loads the list on the connection set for this grid.
                            ' DisplayStyle Nothing hides the drop-down button until the cell is
                            ' edited.
                            Fill.Combobox(combo, SqlSource, edt_ConnectionID, True, False)
                            combo.AutoComplete = True
                            combo.DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
                            Column.ValueType = GetType(Integer)
                            ' The filled combo becomes the column that is added to the grid.
                            Column = combo
                        Else
                            Column = New DataGridViewTextBoxColumn
                        End If
                    Case Columns.MyStyle.Link
                        Column = New DataGridViewLinkColumn
                    Case Columns.MyStyle.Image
                        Column = New DataGridViewImageColumn
                        Dim im As DataGridViewImageColumn = Column

                    Case Else
                        Column = New DataGridViewTextBoxColumn
                End Select

                ' Name and DataPropertyName are the same, so a data column of that name binds here
                ' and ColumnAdded can match the column by name.
                Column.Name = MyColumn.Name
                Column.DataPropertyName = MyColumn.Name
                ' A hidden column keeps its defaults. Header, read-only flag, alignment, width and
                ' format are applied only to visible columns.
                If Column.Visible Then
                    If Not (MyColumn.HeaderText Is Nothing) And Not (MyColumn.HeaderText = "") Then
                        Column.HeaderText = MyColumn.HeaderText
                    Else
                        Column.HeaderText = MyColumn.Name
                    End If
                    Column.ReadOnly = MyColumn.IsReadOnly
                    ' Align 1 centres the cells and Align 2 right-aligns them. Any other value
                    ' keeps the alignment from the style, such as right alignment for Money.
                    Select Case MyColumn.Align
                        Case 1
                            Column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        Case 2
                            Column.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End Select

                    ' A positive Width overrides the widths set by the style (Notes 300, Number
                    ' 50, Date 80). A Width of 0 keeps them.
                    If MyColumn.Width > 0 Then
                        Column.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                        Column.Width = MyColumn.Width
                    End If

                    ' A non-empty Format replaces the style's format, such as "#,0.00" for Money.
                    If MyColumn.Format <> "" Then Column.DefaultCellStyle.Format = MyColumn.Format
                End If
                DataGridView1.Columns.Add(Column)
            Next

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "PageDataGrid.DataGridView1_CreateColumns")
        End Try
    End Sub

    Private Sub DataGridView1_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs)
        ' A combobox editor becomes a drop-down list that suggests items as the user types, so
        ' only existing list entries can be chosen.
        Dim CB As ComboBox = TryCast(e.Control, ComboBox)
        If CB IsNot Nothing Then
            CB.AutoCompleteMode = AutoCompleteMode.Suggest
            CB.AutoCompleteSource = AutoCompleteSource.ListItems
            CB.DropDownStyle = ComboBoxStyle.DropDownList
        End If

    End Sub
    ''' <summary>
    ''' Runs for every column the grid adds, including the columns generated when data is bound. A
    ''' column whose name is in MyColumns keeps its visibility. Any other column is hidden only if
    ''' MyColumns holds a "*" entry. For example, with entries ID, Name and "*", a data column Phone
    ''' is hidden; without "*", it is shown.
    ''' </summary>
    Public Sub DataGridView1_ColumnAdded(ByVal sender As Object, ByVal e As DataGridViewColumnEventArgs)
        Try
            Dim add As Columns
            Dim Column As DataGridViewColumn = e.Column
            Dim Status As Boolean = False
            'Выбираем только те колонки которые нужно отобразить
            For I = 0 To MyColumns.Count - 1
                add = MyColumns(MyColumns.Keys(I))
                If add.Name = Column.Name Then
                    Status = True
                    Exit For
                End If
            Next

            If Not Status Then
                For I = 0 To MyColumns.Count - 1
                    add = MyColumns(MyColumns.Keys(I))
                    If add.Name = "*" Then
                        Column.Visible = False
                        Return
                    End If
                Next

            End If
            Column = Nothing
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Called through PageNavigator1.OnSetDefaultValue. As in the grid's DefaultValuesNeeded, an
    ''' empty default is skipped, so a numeric or date column is not given "". Every other listed
    ''' column that exists in the table is overwritten.
    ''' </summary>
    Public Overloads Sub DataGridView1_SetDefaultValue(ByRef Row As DataRow)
        ' Fills a DataRow's columns from the default values in MyColumns. Names that are not
        ' columns of the row's table are skipped, and errors are reported in a message box.
        Dim Column As Columns
        For I As Integer = 0 To MyColumns.Count - 1
            Dim Name As String = MyColumns(MyColumns.Keys(I)).Name
            If Row.Table.Columns.Contains(Name) Then
                Column = MyColumns(MyColumns.Keys(I))
                If Column.DefaultValue <> "" Then
                    Row.Item(Name) = ParserDefaultValue(Column.DefaultValue)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills a DataRow from the defaults in MyColumns. Entries with no default, or whose name is
    ''' not a column of the row's table, are skipped, and an exception ends in a message box.
    ''' </summary>
    Public Overloads Sub DataGridView1_DefaultValuesNeeded(ByRef row As DataRow)
        Dim Column As Columns
        Try
            For I As Integer = 0 To MyColumns.Count - 1
                Column = MyColumns(MyColumns.Keys(I))
                If Column.DefaultValue IsNot Nothing And Column.DefaultValue <> "" Then
                    If row.Table.Columns.Contains(Column.Name) Then row.Item(Column.Name) = ParserDefaultValue(Column.DefaultValue)
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "PageDataGrid.DataGridView1_DefaultValuesNeeded(row)")
        End Try
    End Sub

    ''' <summary>
    ''' Fills the grid's new row by column name. An entry that has a default but no grid column of
    ''' that name makes Cells(name) throw, so the message box appears and the remaining defaults are
    ''' not set.
    ''' </summary>
    Private Overloads Sub DataGridView1_DefaultValuesNeeded(ByVal sender As Object, ByVal e As DataGridViewRowEventArgs)
        Dim Column As Columns
        Try
            For I As Integer = 0 To MyColumns.Count - 1
                Column = MyColumns(MyColumns.Keys(I))
                If Column.DefaultValue IsNot Nothing And Column.DefaultValue <> "" Then
                    e.Row.Cells(Column.Name).Value = ParserDefaultValue(Column.DefaultValue)
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "PageDataGrid.DataGridView1_DefaultValuesNeeded(sender,e)")
        End Try
    End Sub

    ''' <summary>
    ''' Turns a stored default into text. "Now()" becomes the current date and time. "Max(Field)"
    ''' becomes one more than DMax of that field in edt_MainTable, so "Max(Num)" with a current
    ''' maximum of 41 gives "42". Every result then passes through Parser.FormData with the host
    ''' form.
    ''' </summary>
    Private Function ParserDefaultValue(ByVal DefaultValue As String) As String
        If DefaultValue = "Now()" Then Return (Now()).ToString
        Dim temp As String
        If InStr(DefaultValue, "Max(", CompareMethod.Text) > 0 Then
            ' FieldName is the text with "Max(" and every ")" removed.
            Dim FieldName As String = Replace(DefaultValue, "Max(", "", , , CompareMethod.Text).Replace(")", "")
            Dim MaxValue As Integer = 1 + CDbl(Core.INIT.DMax(FieldName, edt_MainTable, edt_ConnectionID))
            temp = Replace(DefaultValue, "Max(" & FieldName & ")", CStr(MaxValue), , , CompareMethod.Text)
        Else
            temp = DefaultValue
        End If
        ' Literal defaults and computed values both go through Parser.FormData before use.
        Return Parser.FormData(temp, DataGridView1.FindForm)
    End Function

    Private Sub DataGridView1_LoadData(ByVal pg As PageNavigator, ByVal StatusID As Integer)
        Try
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Sub PageDataGrid_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

    End Sub


    ''' <summary>
    ''' Has the navigator run the query, binds the grid to the navigator's BindingSource1, then
    ''' calls SetDataGrid. Errors are shown as a message.
    ''' </summary>
    Public Overloads Sub LoadRecordSource(ByVal Parameters As AdapterParameters)
        Try
            PageNavigator1.LoadRecordSource(Parameters)
            DataGridView1.DataSource = PageNavigator1.BindingSource1
            If SetDataGrid IsNot Nothing Then SetDataGrid.Invoke(Me)
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Same sequence for an explicit SQL, but with no Try block, so errors reach the caller.
    ''' </summary>
    Public Overloads Sub LoadRecordSource(ByVal ConnectionID As Integer, ByVal SelectSQL As String, ByVal CommandType1 As CommandType, ByVal IsReadOnly As Boolean, Optional ByVal IsDataGridView As Boolean = False)
        PageNavigator1.LoadRecordSource(ConnectionID, SelectSQL, CommandType1, IsReadOnly, IsDataGridView, Nothing)
        DataGridView1.DataSource = PageNavigator1.BindingSource1
        If SetDataGrid IsNot Nothing Then SetDataGrid.Invoke(Me)
    End Sub

    ''' <summary>
    ''' Binds the grid to in-memory records held by the navigator and sets the navigator's buttons
    ''' with the flags passed here. Returns False, after a message, if loading fails.
    ''' </summary>
    Public Overloads Function LoadRecordSource(ByVal RecordsArray As ArrayList, ByVal IsReadOnly As Boolean) As Boolean
        Try
            PageNavigator1.LoadRecordSource(RecordsArray)
            PageNavigator1.SetDefaultButtons(True, False, False, False, False, False, False, False, True)

            DataGridView1.DataSource = PageNavigator1.BindingSource1
            DataGridView1.Refresh()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Page Navigator")
            Return False
        End Try
    End Function
#Region "Ctrl+C Copy Pasete"
    Private Sub copyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles copyToolStripMenuItem.Click
        CopyClipboard()
    End Sub
    Private Sub CopyClipboard()
        ' GetClipboardContent covers the selected cells and returns Nothing when none are
        ' selected, in which case the clipboard is left unchanged.
        Dim dataObj As DataObject = DataGridView1.GetClipboardContent()
        If dataObj IsNot Nothing Then
            Clipboard.SetDataObject(dataObj)
        End If
    End Sub

    Private Sub pasteCtrlVToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pasteCtrlVToolStripMenuItem.Click
        PasteClipboard()
    End Sub

    ''' <summary>
    ''' Pastes tab-separated lines from the clipboard starting at the current cell. Carriage returns
    ''' are removed first, so Windows and Unix line ends both split on LF. For example,
    ''' "1\t2\r\n3\t4" pasted at column 1, row 0 fills (1,0)=1, (2,0)=2, (1,1)=3 and (2,1)=4. A
    ''' trailing line break leaves an empty last line, which stops the paste.
    ''' </summary>
    Private Sub PasteClipboard()
        Try
            Dim s As String = Clipboard.GetText()
            Dim lines As String() = s.Replace(ControlChars.Cr, "").Split(ControlChars.Lf)

            Dim failedSet As New List(Of DataGridViewCell)()
            Dim rowCount As Integer = 0
            Dim row As Integer = DataGridView1.CurrentCell.RowIndex
            Dim col As Integer = DataGridView1.CurrentCell.ColumnIndex
            For Each line As String In lines
                ' Pasting stops at the last grid row, at the new-row line or at the first empty
                ' line; no rows are added.
                If row >= DataGridView1.RowCount OrElse DataGridView1.Rows(row).IsNewRow OrElse line.Length <= 0 Then
                    Exit For
                End If

                Dim cells As String() = line.Split(ControlChars.Tab)
                For i As Integer = 0 To cells.GetLength(0) - 1
                    ' Values beyond the last grid column are dropped.
                    If col + i >= DataGridView1.ColumnCount Then
                        Exit For
                    End If

                    Dim cell As DataGridViewCell = Me.DataGridView1(col + i, row)
                    If cell.ReadOnly = False Then
                        ' Only cells whose text actually changes get a new value and the yellow
                        ' mark.
                        If Convert.ToString(cell.Value) <> cells(i) Then
                            ' Values are converted to the cell's ValueType. A FormatException (under
                            ' Mono an ArgumentException from the bound column) ends the paste, and
                            ' cells already set keep their new values.
                            cell.Value = Convert.ChangeType(cells(i), cell.ValueType)
                            ' Под Mono поле правки открытой ячейки не берёт новое значение само и при уходе вернуло бы старое.
                            If cell.IsInEditMode Then DataGridView1.RefreshEdit()
                            cell.Style.BackColor = Color.Yellow
                        End If
                    Else
                        ' Counts skipped read-only cells, not rows. The total is reported after
                        ' the paste.
                        rowCount += 1
                    End If
                Next
                row += 1
            Next
            If rowCount > 0 Then
                MessageBox.Show(String.Format("{0} обновление не удалось из-за настройки колонки таблицы только для чтения", rowCount))
            End If
        Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is ArgumentException
            MessageBox.Show("Данные, которые Вы вставили имеют неправильный формат для ячейки")
            Return
        End Try
    End Sub
#End Region
#Region "Buffer"

    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If (e.Control AndAlso e.KeyCode = Keys.Delete) OrElse (e.Shift AndAlso e.KeyCode = Keys.Delete) Then
            ' Copy currently selected cells onto the clipboard. 
            CopyClipboard()
        End If
        If (e.Control AndAlso e.KeyCode = Keys.Insert) OrElse (e.Shift AndAlso e.KeyCode = Keys.Insert) Then
            ' Paste the content of the clipboard to the current location. 
            PasteClipboard()
        End If

    End Sub

    Private Sub CopyClipboardMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CopyClipboardMenuItem.Click
        CopyClipboardALL(DataGridView1)
    End Sub

    ''' <summary>
    ''' Copies every row of the visible columns, with a header line of column titles, as
    ''' tab-separated text. When the grid shows its new-row line, that line is part of dgv.Rows and
    ''' gives a line of empty fields.
    ''' </summary>
    Private Sub CopyClipboardALL(ByRef dgv As DataGridView)
        Dim s As String = ""
        Dim StartColumn As DataGridViewColumn
        'Create and send the header of the DataGridView into the variable s.
        StartColumn = dgv.Columns.GetFirstColumn(DataGridViewElementStates.Visible)
        Do
            s &= StartColumn.HeaderText + vbTab 'Add a Tab to split all of the colum sell cells text.
            StartColumn = dgv.Columns.GetNextColumn(StartColumn, DataGridViewElementStates.Visible, DataGridViewElementStates.None)
        Loop Until StartColumn Is Nothing
        ' Removes the tab after the last header.
        s = s.Substring(0, s.Length - 1) 'Delete the last tab at the end of the header
        s += System.Environment.NewLine 'Next line for the table data.

        'Create and send the DataGridView data of the Grid into the variable s.
        For Each driver As DataGridViewRow In dgv.Rows
            StartColumn = dgv.Columns.GetFirstColumn(DataGridViewElementStates.Visible)
            Do
                'Only add text to the variable s whenever the value isn't nothing. 
                'This way the tabs will be correct if there is an empty cell.
                If driver.Cells(StartColumn.Index).Value IsNot Nothing Then s &= driver.Cells(StartColumn.Index).Value.ToString()
                s += vbTab 'Add a Tab to split all of the colum sell cells text.
                StartColumn = dgv.Columns.GetNextColumn(StartColumn, DataGridViewElementStates.Visible, DataGridViewElementStates.None)
            Loop Until StartColumn Is Nothing
            s = s.Substring(0, s.Length - 1) 'Delete the last tab at the end of the line
            s += System.Environment.NewLine 'Next line for the table data.
        Next

        'Put s into a new dataobject.
        Dim o As New DataObject
        o.SetText(s)
        'Finally, put the dataobject into the clipboard.
        Clipboard.SetDataObject(o, True)
    End Sub

    Private Sub ЭкспортВExcelToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ЭкспортВExcelToolStripMenuItem.Click
        ' Exports table 0 of the navigator's DataSet, narrowed by the navigator's current filter.
        ' If the filter matches no rows, the whole unfiltered table is exported.
        Dim tb As DataTable = PageNavigator1.Parameters.DataSet.Tables(0)

        Dim filter As String = PageNavigator1.MyDataGridViewFilter
        If filter <> "" Then
            Dim rows() As DataRow = tb.Select(filter)
            If rows.Count <> 0 Then
                tb = rows.CopyToDataTable
            End If
        End If

        Dim form As New FormExportExcel
        form.DataTableExcel = tb
        form.ShowDialog()
    End Sub
#End Region
#Region "Column Class"
    ''' <summary>
    ''' One column layout entry, built from one SET_Columns row in Setting or
    ''' DataGridView1_SetColumns.
    ''' </summary>
    Public Class Columns
        Public HeaderText As String = Nothing
        Public DefaultValue As String = Nothing
        Public Name As String = Nothing
        Public Style As MyStyle = MyStyle.NoSet
        Public DataSource As String = ""
        Public IsReadOnly As Boolean = False
        Public Width As Integer = 0
        Public Align As Integer = 0
        Public Format As String = ""
        ''' <summary>
        ''' The ColumnStyle field of SET_Columns holds these numbers, and CType maps them directly.
        ''' For example, 6 is Combobox and 11 is Date.
        ''' </summary>
        Enum MyStyle
            NoSet = 1
            Hide = 2
            Number = 3
            Money = 4
            Notes = 5
            Combobox = 6
            Checkbox = 7
            Link = 8
            Image = 9
            Password = 10
            [Date] = 11
        End Enum

        Sub New(ByVal Name1 As String, Optional ByVal HeaderText1 As String = Nothing, Optional ByVal DefaultValue1 As String = Nothing, Optional ByVal Style1 As MyStyle = MyStyle.NoSet, Optional ByVal IsReadOnly1 As Boolean = False, Optional ByVal DataSource1 As String = "", _
                       Optional ByVal Width1 As Integer = 0, Optional ByVal Align1 As Integer = 0, Optional ByVal Format1 As String = "")
            Name = Name1
            HeaderText = HeaderText1
            DefaultValue = DefaultValue1
            Style = Style1
            IsReadOnly = IsReadOnly1
            DataSource = DataSource1
            Width = Width1
            Align = Align1
            Format = Format1
        End Sub
    End Class

    Private Sub DataGridView1_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DataGridView1.CellBeginEdit
        ' When the navigator edits in the grid itself, starting or ending a cell edit marks the
        ' row for saving in RowLeave.
        If PageNavigator1.MyEditor.Type = EditorParameters.TypeEditor.DataGridView Then
            PageNavigator1.MyEditor.Status = "EndEdit"
        End If
    End Sub

    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        If PageNavigator1.MyEditor.Type = EditorParameters.TypeEditor.DataGridView Then
            PageNavigator1.MyEditor.Status = "EndEdit"
        End If
    End Sub

    ''' <summary>
    ''' If a cell of the row was edited, commits the grid edit and the BindingSource edit, in that
    ''' order, so the cell's value reaches the DataRow. The adapter's Update then sends the pending
    ''' changes of the bound data source.
    ''' </summary>
    Private Sub DataGridView1_RowLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.RowLeave
        If PageNavigator1.MyEditor.Type = EditorParameters.TypeEditor.DataGridView Then
            If PageNavigator1.MyEditor.Status = "EndEdit" Then
                ' The flag is cleared before saving, so a second RowLeave without new edits does
                ' not call Update again. Exceptions other than DBConcurrencyException are not
                ' caught here.
                PageNavigator1.MyEditor.Status = ""


                DataGridView1.EndEdit()
                PageNavigator1.BindingSource1.EndEdit()

                Try
                    PageNavigator1.Parameters.MyAdapter.CurrentAdapter.Update(PageNavigator1.BindingSource1.DataSource)
                Catch ex As System.Data.DBConcurrencyException
                    ' On a conflict the user is told that the edit was not saved. The local row is
                    ' then marked unchanged: it keeps the values shown in the grid and will not be
                    ' sent again.
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation, "PageDataGrid.DataGridView1_RowLeave")
                    ex.Row.AcceptChanges()
                End Try


            End If
        End If
    End Sub
#End Region
End Class
