' Loads a query's rows in the background and presents the first table through BindingSource1,
' either in a grid taken from a surrounding PageDataGrid or in same-named controls on the parent
' form. A load starts in LoadRecordSource or Refresh_RecordSource, which hand Parameters to
' AsyncDataset.RunAsync. The result comes back in Return_LoadDataset, which replaces Parameters,
' sets up the pager, rebinds controls and returns to a remembered row. IsLoading is False while a
' load is outstanding, and WaitLoading pumps messages until it turns True, so callers that need
' the new data call it before reading. Saves go through Record_Save; copy, add and delete run
' their own SQL on MyEditor.MainTable and then reload filtered to the affected key, passed along
' in a one-entry CurrentPosition Hashtable. Option Compare Text makes every string comparison with
' = in this file case-insensitive.
Option Compare Text
Imports galdelix.Core
Imports System.Reflection
Public Class PageNavigator
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Holds the connection, SQL, command type, dataset, adapter and CurrentPosition.
    ''' Return_LoadDataset replaces it with the object the background load hands back, so a
    ''' reference taken before a load still points at the old one.
    ''' </summary>
    Public Parameters As New AdapterParameters()
    ''' <summary>
    ''' Supplies the key column (FieldID), the table the buttons write to (MainTable), the edit form
    ''' name and the editor type used by the save and button logic.
    ''' </summary>
    Public MyEditor As New EditorParameters
    ''' <summary>
    ''' Both grid fields are filled by LoadDataBindings when the parent's container control is a
    ''' PageDataGrid. While DataGridView1 is Nothing the control works in form mode: the pager is
    ''' switched off, the buttons are not re-enabled after a load, and Record_Refresh refills the
    ''' dataset in place.
    ''' </summary>
    Public WithEvents PageDataGrid1 As PageDataGrid = Nothing
    Public WithEvents DataGridView1 As DataGridView = Nothing
    ''' <summary>
    ''' When True, LoadDataBindings returns at once, so no form controls are bound.
    ''' </summary>
    Public IsDataGridView As Boolean = False
    ''' <summary>
    ''' Passed to the pager on each completed load as the grid's filter.
    ''' </summary>
    Public MyDataGridViewFilter As String = ""
    Public ButtonClick As ButtonClickType = Nothing
    Public Delegate Function ButtonClickType(ByVal sender As Object, ByVal e As System.EventArgs) As Boolean
    Public Event OnLoadDataset(ByRef dataset As Object)
    ''' <summary>
    ''' StatusID is 0 when a load is about to start and 1 once Return_LoadDataset has applied a
    ''' returned dataset.
    ''' </summary>
    Public Event OnLoadData(ByVal PageNavigator1 As PageNavigator, ByVal StatusID As Integer)
    Public Event OnDefaultValuesNeeded(ByVal sender As Object, ByRef row As DataRow)
    Public Event OnAfterDeleteRecord()
    ''' <summary>
    ''' True when idle. It turns False when a load starts and back to True as soon as
    ''' Return_LoadDataset runs. Its initial True lets WaitLoading return at once before any load
    ''' has been started.
    ''' </summary>
    Public IsLoading As Boolean = True

    Public Property Pager_Exists As Boolean
        Get
            ' Forwarded to the pager control; Return_LoadDataset also forces it to False when
            ' there is no grid.
            Return PageNavigatorPager1.Pager_Exists
        End Get
        Set(ByVal value As Boolean)
            PageNavigatorPager1.Pager_Exists = value
        End Set
    End Property

    'ПЕРЕЧИСЛЕНИЯ
    Public Enum TypeView
        ''' <summary>
        ''' Read by SetDefaultButtons(TypeView). Form and FormAndReport change only the buttons,
        ''' while the other values also set the grid's ReadOnly, AllowUserToAddRows and column
        ''' sizing.
        ''' </summary>
        Catalog
        Form
        FormAndReport
        TableOnly
        TableOnlyNoAdd
        TableAndForm
        TableNoNewRow
    End Enum

    'КОНСТРУКТОР
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The control fills its parent, so a form or PageDataGrid that hosts it needs no layout
        ' code.
        Me.Dock = Windows.Forms.DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Reloads with Parameters exactly as they are, so the SQL, connection and any CurrentPosition
    ''' set before the call stay in force. Return_LoadDataset then moves to that row. The result
    ''' only reports whether the load was started, not whether it finished.
    ''' </summary>
    Public Function Refresh_RecordSource() As Boolean
        Dim MyDataSet As AsyncDataset
        Try
            IsLoading = False
            RaiseEvent OnLoadData(Me, 0)
            MyDataSet = New AsyncDataset(Parameters)
            MyDataSet.RunAsync(AddressOf Return_LoadDataset)
            ' Only an error set while starting the load shows up here; an error from the load
            ' itself arrives later in the par that Return_LoadDataset receives.
            If MyDataSet.Parameters.CurrentError <> "" Then
                MsgBox(MyDataSet.Parameters.CurrentError, MsgBoxStyle.Critical, "Page Navigator.LoadRecordSource")
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Page Navigator.LoadRecordSource")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Starts a new query. Clearing CurrentPosition means the reload keeps the grid's first row
    ''' instead of looking for a remembered key.
    ''' </summary>
    Public Function LoadRecordSource(ByVal ConnectionID1 As Integer, ByVal SQL1 As String, _
                                      Optional ByVal CommandType1 As CommandType = CommandType.Text, _
                                      Optional ByVal IsReadOnly1 As Boolean = False, _
                                      Optional ByVal IsDataGridView1 As Boolean = False, _
                                      Optional ByVal MyMenu1 As Menus = Nothing) As Boolean
        Dim MyDataSet As AsyncDataset
        Try
            IsDataGridView = IsDataGridView1
            ' Set before OnLoadData is raised, so a handler that calls WaitLoading blocks until
            ' this load completes.
            IsLoading = False
            Parameters.IsReadOnly = IsReadOnly1
            Parameters.ConnectionID = ConnectionID1
            Parameters.SQL = SQL1
            Parameters.CommandType = CommandType1
            Parameters.CurrentPosition.Clear()
            Parameters.MyMenu = MyMenu1
            RaiseEvent OnLoadData(Me, 0)
            MyDataSet = New AsyncDataset(Parameters)
            MyDataSet.RunAsync(AddressOf Return_LoadDataset)
            If MyDataSet.Parameters.CurrentError <> "" Then
                MsgBox(MyDataSet.Parameters.CurrentError, MsgBoxStyle.Critical, "Page Navigator.LoadRecordSource")
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Page Navigator.LoadRecordSource")
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Completion callback for AsyncDataset. It first sets IsLoading back to True, so WaitLoading
    ''' callers resume even when the load failed and the rest is skipped. The returned "" is the
    ''' String the callback signature expects.
    ''' </summary>
    Function Return_LoadDataset(ByVal par As AdapterParameters) As String
        Try
            IsLoading = True
            Dim pt As Point
            ' On a load error the old Parameters, bindings and pager are left as they were, and
            ' OnLoadData(1) is not raised.
            If par.CurrentError <> "" Then
                MsgBox("Page Navigator.Return_Result. Ошибка. " & par.CurrentError)
                Exit Try
            End If

            If par.DataSet IsNot Nothing Then
                ' From here on every method works on the returned parameters object and its
                ' dataset.
                Parameters = par
                RaiseEvent OnLoadDataset(par.DataSet)
                ' pt keeps the current cell's column, so the restored row is selected in the same
                ' column. For example, a user on column 3 of row 10 before a reload lands on
                ' column 3 of whichever row holds the saved key.
                pt = New Point(0, 0)
                If DataGridView1 IsNot Nothing Then
                    If DataGridView1.CurrentCell IsNot Nothing Then
                        pt = DataGridView1.CurrentCellAddress
                    End If
                End If

                ' Reattached on each load so the navigator strip follows BindingSource1 after the
                ' pager has changed its list.
                BindingNavigator1.BindingSource = BindingSource1
                If DataGridView1 Is Nothing Then PageNavigatorPager1.Pager_Exists = False

                ' The pager receives the first table and sets BindingSource1's list; that change
                ' raises DataSourceChanged, which rebinds the grid.
                PageNavigatorPager1.Setting(par.DataSet.Tables(0), BindingSource1, MyDataGridViewFilter)

                ' Rebinds form controls to the new dataset; it returns at once in grid mode.
                LoadDataBindings()

                If DataGridView1 IsNot Nothing Then
                    Dim key, Value As String
                    Dim i As Integer
                    Dim hasRows As Boolean
                    ' Only the first entry of CurrentPosition is used. Every row whose key cell
                    ' equals the stored value is selected in turn, so with duplicates the last
                    ' match stays current.
                    If Parameters.CurrentPosition.Count > 0 Then
                        key = Parameters.CurrentPosition.Keys(0)
                        Value = Parameters.CurrentPosition.Values(0)
                        For i = 0 To DataGridView1.Rows.Count - 1
                            ' The stored value is read into a String, so a numeric key such as 42
                            ' is compared as a number against the cell, while text keys are
                            ' compared ignoring case.
                            If DataGridView1.Rows(i).Cells(key).Value = Value Then
                                Try
                                    ' The inner Try ignores a selection that fails, for example
                                    ' when pt.X is past the new column count or the target cell is
                                    ' hidden.
                                    DataGridView1.CurrentCell = DataGridView1.Item(pt.X, i)
                                Catch ex As Exception
                                End Try
                            End If
                        Next i
                        ' Cleared once used, so a later reload of the same Parameters doesn't jump
                        ' back to this row.
                        Parameters.CurrentPosition.Clear()
                    End If

                    ' The row count is turned into a Boolean: 0 gives False and disables the five
                    ' buttons below, and any other count enables them. The grid's blank new-row
                    ' line counts as a row.
                    hasRows = DataGridView1.Rows.Count
                    ButOK.Enabled = hasRows
                    ButCopy.Enabled = hasRows
                    ButRefresh.Enabled = hasRows
                    ButDelete.Enabled = hasRows
                    ButEdit.Enabled = hasRows
                End If
                ' Raised only when a dataset arrived, after the pager and bindings are in place.
                RaiseEvent OnLoadData(Me, 1)
            End If
        Catch ex As Exception
            MsgBox("PageNavigator. Return_LoadDataset " & ex.Message.ToString)
        End Try
        Return ""
    End Function


    ''' <summary>
    ''' Accepts an ArrayList, which is bound directly with no adapter, or an AdapterParameters. If
    ''' the parameters already carry a DataSet, it is applied at once through Return_LoadDataset
    ''' with no query; otherwise their query is run through the other overload, always as
    ''' CommandType.Text. Any other argument is ignored and True is returned.
    ''' </summary>
    Public Function LoadRecordSource(ByVal RecordsArray As Object) As Boolean

        Try
            If TypeOf (RecordsArray) Is Collections.ArrayList Then
                ' IsLoading is False only while the list is swapped in, so a WaitLoading reached
                ' through the binding events waits for it to finish.
                IsLoading = False
                BindingNavigator1.BindingSource = BindingSource1
                ' Clearing first makes DataSourceChanged fire even when the same list is passed
                ' again, so the grid is rebound in either case.
                BindingSource1.DataSource = Nothing
                BindingSource1.DataSource = TryCast(RecordsArray, Collections.ArrayList)
                IsLoading = True
            ElseIf TypeOf (RecordsArray) Is AdapterParameters Then
                ' RecordsArray is typed Object, so the DataSet member is read by late binding.
                If RecordsArray.DataSet IsNot Nothing Then
                    RaiseEvent OnLoadData(Me, 0)
                    Return_LoadDataset(RecordsArray)
                Else
                    With CType(RecordsArray, AdapterParameters)
                        ' Grid mode comes from MyEditor here, not from the caller.
                        LoadRecordSource(.ConnectionID, .SQL, CommandType.Text, .IsReadOnly, MyEditor.IsDataGridView, .MyMenu)
                    End With

                End If
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Page Navigator")
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Used by an edit form to load one record of the menu's main table. The key name and value
    ''' come from the CurrentPosition of the PageNavigator stored in element 0 of the form's Tag, so
    ''' that Tag must be indexable and its first element must be a PageNavigator. Otherwise the cast
    ''' throws and the error is shown.
    ''' </summary>
    Public Sub SetDataSource(ByVal MenuTag As String, ByVal IsReadOnly1 As Boolean)
        Dim MyMenu As Menus
        Try
            Dim SQL As String
            MyMenu = INIT.MenuTagInfo(MenuTag)
            If MyMenu Is Nothing Then
                MsgBox("Отсутствует меню с тегом: " & MenuTag, MsgBoxStyle.Critical, "PageNavigator.SetDataSource")
                Exit Try
            End If
            ' For example, with MainTable Orders and a position of OrderID = 42, the query becomes
            ' SELECT * FROM [Orders] WHERE OrderID=42; a text value such as O'Neil becomes
            ' 'O''Neil'.
            SQL = "SELECT * FROM [" & MyMenu.MainTable & "] WHERE {0}={1}"
            With CType(Me.FindForm.Tag(0), PageNavigator)
                Dim dic As Hashtable
                dic = .Parameters.CurrentPosition
                If dic.Count > 0 Then
                    SQL = String.Format(SQL, dic.Keys(0), SqlLiteral(dic.Values(0)))
                End If
                dic = Nothing
            End With
            LoadRecordSource(MyMenu.ConnectionID, SQL, CommandType.Text, IsReadOnly1)
            ' Read-only shows the navigator strip and Edit; editable shows OK and Cancel, plus
            ' Edit. Delete, Add, Copy, Report and Refresh are hidden either way.
            If IsReadOnly1 Then
                SetDefaultButtons(True, False, False, False, False, False, False, False, True)
            Else
                SetDefaultButtons(False, True, True, False, False, False, False, False, True)
            End If
            ' LoadDataBindings waits in WaitLoading for the load started just above before it
            ' binds.
            LoadDataBindings()
            ' MyForm is called with the host form so that form is centred once it is filled.
            MyForm.CenterScreen(Me.FindForm)
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "PageNavigator.SetDataSource")
        End Try
    End Sub
    ''' <summary>
    ''' The caller's SQL must contain {0} and {1}, which receive the parent navigator's key name and
    ''' value as plain text, with no quoting. A text key therefore needs its quotes in the template,
    ''' for example WHERE {0}='{1}'.
    ''' </summary>
    Public Sub SetDataSource(ByVal SQL As String, ByVal ConnectionID As Integer, Optional ByVal IsReadOnly As Boolean = False)
        Try
            Dim dic As Hashtable
            With CType(Me.FindForm.Tag(0), PageNavigator)
                dic = .Parameters.CurrentPosition
                If dic.Count > 0 Then
                    SQL = String.Format(SQL, dic.Keys(0), dic.Values(0))
                End If
            End With
            dic = Nothing
            LoadRecordSource(ConnectionID, SQL, CommandType.Text, IsReadOnly)
            ' Same button sets as the menu-tag overload, except that Edit stays hidden.
            If IsReadOnly Then
                SetDefaultButtons(True, False, False, False, False, False, False, False, False)
            Else
                SetDefaultButtons(False, True, True, False, False, False, False, False, False)
            End If
            LoadDataBindings()
            MyForm.CenterScreen(Me.FindForm)
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "PageNavigator.SetDataSource")
        End Try
    End Sub

    'ПРИВЯЗКА ДАННЫХ И ПЕРЕМЕЩЕНИЕ КУРСОРА
    Public Sub LoadDataBindings(Optional ByVal MyControls As Control.ControlCollection = Nothing)
        ' Binds each column of the first table to the control found for it by name on the parent
        ' form. The identity column's control is disabled, and every matched control that exposes
        ' a ReadOnly property gets the dataset's read-only flag.
        If IsDataGridView Then Exit Sub
        ' The flag is kept per instance across calls. It blocks re-entry while WaitLoading pumps
        ' messages, because another event could call this method again before the first pass has
        ' finished.
        Static frmLoadingDataBinding As Boolean = False
        If frmLoadingDataBinding Then Exit Sub
        frmLoadingDataBinding = True
        WaitLoading()
        Try
            If MyControls Is Nothing Then
                Dim frm As Form = Me.ParentForm
                ' Without a parent form there is nothing to bind; Exit Try still reaches the guard
                ' reset at the end.
                If frm Is Nothing Then Exit Try
                MyControls = frm.Controls
            End If

            If TypeOf (Me.Parent.GetContainerControl) Is PageDataGrid Then
                PageDataGrid1 = CType((Me.Parent.GetContainerControl), PageDataGrid)
                DataGridView1 = PageDataGrid1.DataGridView1
            End If
            If Parameters.DataSet Is Nothing Then Exit Try
            Dim ColumnName, ColumnNameKey As String
            Dim controlBind As Control
            Dim tableColumn As DataColumn
            Dim bindingMember As String
            ' The identity column's control is disabled, so the key can't be typed into.
            ColumnNameKey = Parameters.MyAdapter.GetRowKey("Identity")
            For Each tableColumn In Parameters.DataSet.Tables(0).Columns
                controlBind = frm_Controls_Find(MyControls, tableColumn.ColumnName)
                If controlBind IsNot Nothing Then
                    If ColumnNameKey = tableColumn.ColumnName Then controlBind.Enabled = False
                    ' Clearing first prevents the error WinForms raises when a second binding is
                    ' added to the same property.
                    controlBind.DataBindings.Clear()
                    bindingMember = ""
                    For Each MyBinding As Binding In controlBind.DataBindings
                        Dim bindingMemberInfo As BindingMemberInfo = MyBinding.BindingMemberInfo
                        bindingMember = bindingMemberInfo.BindingMember
                    Next
                    ' The binding uses the control's own Name, so a plain control whose Name
                    ' matches the column binds to that column. MyTextbox and MyComboBox bind
                    ' themselves through their own LoadDataBindings.
                    ColumnName = controlBind.Name
                    If bindingMember <> ColumnName Then
                        ' The order of these checks matters. MyComboBox is tested inside the
                        ' ComboBox branch and MyTextbox inside the TextBox branch, and the
                        ' MyDateTimePicker branch is reached only for pickers that don't derive
                        ' from DateTimePicker.
                        If TypeOf (controlBind) Is CheckBox Then
                            Dim b As Binding
                            b = New Binding("Checked", BindingSource1, ColumnName)
                            ' FormatBool shows a DBNull bit as unchecked instead of failing the
                            ' Checked binding.
                            AddHandler b.Format, AddressOf FormatBool
                            controlBind.DataBindings.Add(b)
                        ElseIf TypeOf (controlBind) Is ComboBox Then
                            If TypeOf (controlBind) Is MyComboBox Then
                                CType(controlBind, MyComboBox).LoadDataBindings(BindingSource1)
                            Else
                                Try
                                    ' A failed SelectedValue binding, for example before the combo
                                    ' has its list, is ignored so the rest of the columns still
                                    ' bind.
                                    controlBind.DataBindings.Add("SelectedValue", BindingSource1, ColumnName)
                                Catch ex As Exception
                                End Try
                            End If

                        ElseIf TypeOf (controlBind) Is ListBox Then
                            controlBind.DataBindings.Add("SelectedValue", BindingSource1, ColumnName)
                        ElseIf TypeOf (controlBind) Is TextBox Then
                            If TypeOf (controlBind) Is MyTextbox Then
                                Dim myt As MyTextbox = CType(controlBind, MyTextbox)
                                myt.LoadDataBindings(BindingSource1)
                            Else
                                ' With formatting enabled and ParseEmpty attached, clearing a
                                ' numeric field stores DBNull instead of raising a parse error.
                                Dim b As Binding = New Binding("Text", BindingSource1, ColumnName, True)
                                AddHandler b.Parse, AddressOf ParseEmpty
                                controlBind.DataBindings.Add(b)
                            End If
                        ElseIf TypeOf (controlBind) Is DateTimePicker Then
                            Dim b As Binding = New Binding("Value", BindingSource1, ColumnName)
                            AddHandler b.Format, AddressOf FormatDate
                            controlBind.DataBindings.Add(b)
                        ElseIf TypeOf (controlBind) Is MyDateTimePicker Then
                            controlBind.DataBindings.Add("Value", BindingSource1, ColumnName)
                        End If
                    End If

                    Dim propertyInfo As PropertyInfo
                    ' Looked up by reflection, so any control type with a ReadOnly property, such
                    ' as TextBox, follows Parameters.IsReadOnly, while a control without one, such
                    ' as CheckBox, stays editable.
                    propertyInfo = controlBind.GetType().GetProperty("ReadOnly")
                    If propertyInfo IsNot Nothing Then
                        propertyInfo.SetValue(controlBind, Parameters.IsReadOnly, Nothing)
                    End If
                End If
            Next tableColumn
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Critical, "PageNavigator.LoadDataBindings")
        End Try
        ' Reset outside the Try, so an error or Exit Try doesn't leave binding blocked for good.
        frmLoadingDataBinding = False
    End Sub

    ''' <summary>
    ''' Depth-first search that returns the first control whose Name equals ColumnName. MyTextbox
    ''' and MyComboBox also match on My_Name, and that check comes before the Name check.
    ''' Comparisons ignore case, so a column CustomerName finds a text box named customername.
    ''' Nothing is returned when no control matches.
    ''' </summary>
    Public Function frm_Controls_Find(ByVal controls As Control.ControlCollection, ByVal ColumnName As String) As Control
        Dim ctrl1 As Control = Nothing
        For Each ctrl As Control In controls
            If TypeOf (ctrl) Is MyTextbox Then
                Dim myt As MyTextbox
                myt = CType(ctrl, MyTextbox)
                If myt.My_Name = ColumnName Then
                    ctrl1 = ctrl
                    Return ctrl1
                End If
            ElseIf TypeOf (ctrl) Is MyComboBox Then
                Dim myt As MyComboBox
                myt = CType(ctrl, MyComboBox)
                If myt.My_Name = ColumnName Then
                    ctrl1 = ctrl
                    Return ctrl1
                End If
            End If
            If ctrl.Name = ColumnName Then
                ctrl1 = ctrl
                Return ctrl1
            End If
            ' Child containers such as panels and group boxes are searched before moving on to the
            ' next sibling.
            If ctrl.Controls.Count > 0 Then ctrl1 = frm_Controls_Find(ctrl.Controls, ColumnName)
            If ctrl1 IsNot Nothing Then Return ctrl1
        Next ctrl
        Return ctrl1
    End Function

    ''' <summary>
    ''' Пустое поле нестроковой колонки - пустое значение (DBNull), как в .NET при форматировании;
    ''' Mono разбирает "" как число, с ошибкой, и форма после этого не закрывается.
    ''' </summary>
    Private Sub ParseEmpty(ByVal sender As Object, ByVal e As System.Windows.Forms.ConvertEventArgs)
        ' For example, "" entered for an Int32 column is stored as DBNull, while "" for a String
        ' column stays "".
        If TypeOf e.Value Is String AndAlso e.Value = "" AndAlso e.DesiredType IsNot GetType(String) Then e.Value = DBNull.Value
    End Sub

    Private Sub FormatBool(ByVal sender As Object, ByVal e As System.Windows.Forms.ConvertEventArgs)
        ' Only DBNull is replaced; any other value is passed to the binding unchanged.
        If e.Value.Equals(DBNull.Value) Then
            e.Value = False
        End If
    End Sub
    Private Sub FormatDate(ByVal sender As Object, ByVal e As System.Windows.Forms.ConvertEventArgs)
    End Sub

    Private Sub Commands_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
        Try
            Dim mt As Object
            ' Late-bound call, so the host form must have a public Commands_DropDownItemClicked;
            ' if it doesn't, the missing-member error is shown in the message box.
            mt = ParentForm
            mt.Commands_DropDownItemClicked(sender, e)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "PageNavigator.Commands_DropDownItemClicked")
        End Try
    End Sub

    ''' <summary>
    ''' The grid is bound again when the binding source gets a new list (a load, a filter, a
    ''' page): otherwise Mono's DataGridView leaves its columns unmapped to the new list's fields,
    ''' and every cell shows empty. Mono also leaves a bound column's ValueType unset, so it gets
    ''' its field's type here, as the .NET grid gives it.
    ''' </summary>
    Private Sub BindingSource1_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BindingSource1.DataSourceChanged
        ' Only a grid bound straight to BindingSource1 is rebound; a grid with another data source
        ' is left alone.
        If DataGridView1 IsNot Nothing AndAlso DataGridView1.DataSource Is BindingSource1 Then
            ' Автоширина колонок на время привязки выключена: Mono меряет ячейки ещё не созданной колонки (ArgumentOutOfRange).
            Dim sizeMode As DataGridViewAutoSizeColumnsMode = DataGridView1.AutoSizeColumnsMode
            DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            DataGridView1.DataSource = Nothing
            DataGridView1.DataSource = BindingSource1
            DataGridView1.AutoSizeColumnsMode = sizeMode
            For Each col As DataGridViewColumn In DataGridView1.Columns
                ' The field is matched to the column's DataPropertyName ignoring case. Columns
                ' with no matching field, or with a type already set, keep what they have.
                Dim field As System.ComponentModel.PropertyDescriptor = BindingSource1.GetItemProperties(Nothing).Find(col.DataPropertyName, True)
                If field IsNot Nothing AndAlso col.ValueType Is Nothing Then col.ValueType = field.PropertyType
            Next
        End If
    End Sub

    ''' <summary>
    ''' True from the moment a save is queued until it has run, so the list events raised by the
    ''' save itself don't queue another.
    ''' </summary>
    Private Saving As Boolean
    ''' <summary>
    ''' Changes are saved automatically only when all of these hold: the navigator is in a
    ''' PageDataGrid whose MyEditorTable holds the focus, the editor is not of Form type, no
    ''' adapter error is pending, and the current menu's EditorDataGrid property is true.
    ''' </summary>
    Public Sub BindingSource1_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles BindingSource1.ListChanged
        Try
            ' Nothing is saved until the dataset has pending changes and the adapter has no error
            ' pending.
            If Parameters.DataSet Is Nothing Then Exit Sub
            If Parameters.DataSet.HasChanges Then
                If Parameters.MyAdapter.CurrentError <> "" Then Exit Sub
                If TypeOf (Me.Parent.GetContainerControl) Is PageDataGrid Then
                    ' PageDataGrid1 is set only by LoadDataBindings, so a navigator that has never
                    ' bound skips auto-saving.
                    If PageDataGrid1 Is Nothing Then Exit Sub
                    If PageDataGrid1.DataGridView1.ContainsFocus Then
                        ' Form-type editors save only through OK.
                        If Me.MyEditor.Type = EditorParameters.TypeEditor.Form Then Exit Sub
                        ' When the current menu doesn't define EditorDataGrid, the default True is
                        ' passed, so auto-saving is on.
                        If CBool(INIT.GetPropertyCurrentMenu("EditorDataGrid", True)) AndAlso Not Saving Then
                            ' Under Mono the row changes while the grid is still leaving the cell, and
                            ' the save's own EndEdit raises this event again: the save waits for the
                            ' grid to finish and runs once.
                            Saving = True
                            ' Mono's grid then builds its rows anew on the first column: the cell stays where the user is.
                            BeginInvoke(New MethodInvoker(Sub()
                                                              ' The current cell is read when the queued save
                                                              ' runs, after the grid has finished leaving the
                                                              ' edited cell.
                                                              Dim at As Point = DataGridView1.CurrentCellAddress
                                                              Record_Save()
                                                              ' The row index is checked against RowCount before
                                                              ' reselecting, because the save can leave the grid
                                                              ' with fewer rows than before.
                                                              If at.Y >= 0 AndAlso at.Y < DataGridView1.RowCount Then DataGridView1.CurrentCell = DataGridView1(at.X, at.Y)
                                                              Saving = False
                                                          End Sub))
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "PageNavigator: BindingSource1_ListChanged")
        End Try
    End Sub

    Public Sub Record_Copy()
        Try
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the controls of frm with the values of the record whose key is the single entry of the
    ''' Hashtable in tag(2), so a new record starts as a copy of it. The key column is skipped, so
    ''' the copy doesn't take the source's identity. The method does nothing when tag(2) is empty or
    ''' isn't a Hashtable.
    ''' </summary>
    Public Sub RecordCopy(ByVal frm As Form, ByVal tag As Object)
        If tag(2) Is Nothing Then Exit Sub
        Dim dic As Collections.Hashtable = TryCast(tag(2), Collections.Hashtable)
        If dic Is Nothing Then
            Exit Sub
        End If
        Dim key, Value As String
        Dim Where As String
        key = dic.Keys(0)
        Value = dic.Values(0)
        ' For example, a key ID with value 42 gives [ID]=42, and a text value A'B gives
        ' [Code]='A''B'.
        Where = "[" & key & "]" & "=" & SqlLiteral(dic.Values(0))
        Dim SQL As String = "SELECT * FROM [" & INIT.CurrentMenu.MainTable & "] WHERE " & Where
        Dim MyDataSet As DataSet
        ' Read synchronously from the current menu's main table and connection, not from
        ' Parameters.
        MyDataSet = INIT.GetDataset(SQL, CommandType.Text, INIT.CurrentMenu.ConnectionID)
        If MyDataSet IsNot Nothing Then
            If MyDataSet.Tables.Count > 0 AndAlso MyDataSet.Tables(0).Rows.Count > 0 Then
                Dim MyRow As DataRow = MyDataSet.Tables(0).Rows(0)
                For Each column As DataColumn In MyDataSet.Tables(0).Columns
                    If key = column.ColumnName Then Continue For
                    Dim ctrl As Control
                    ' Each control is filled in its own Try, so a value that can't be assigned,
                    ' such as DBNull into Text, skips only that field.
                    Try
                        ctrl = INIT.FindControl(frm.Controls, column.ColumnName)
                        If ctrl IsNot Nothing Then
                            If TypeOf (ctrl) Is CheckBox Then
                                CType(ctrl, CheckBox).Checked = MyRow(column.ColumnName)
                            ElseIf TypeOf (ctrl) Is ComboBox Then
                                CType(ctrl, ComboBox).SelectedItem = MyRow(column.ColumnName)
                            ElseIf TypeOf (ctrl) Is ListBox Then
                                CType(ctrl, ListBox).SelectedItem = MyRow(column.ColumnName)
                            ElseIf TypeOf (ctrl) Is TextBox Then
                                CType(ctrl, TextBox).Text = MyRow(column.ColumnName)
                            ElseIf TypeOf (ctrl) Is DateTimePicker Then
                                CType(ctrl, DateTimePicker).Value = MyRow(column.ColumnName)
                            ElseIf TypeOf (ctrl) Is MyDateTimePicker Then
                                CType(ctrl, MyDateTimePicker).Value = MyRow(column.ColumnName)
                            End If
                        End If

                    Catch ex As Exception
                    End Try
                Next column
            End If
            ' Disposed only when the query returned a dataset.
            MyDataSet.Dispose()
        End If
    End Sub

    Public Sub Record_AddNew(Optional ByVal CopyRow As Hashtable = Nothing)
    End Sub
    Public Sub Record_Edit()
        Try
            ' "-" as the edit form name means the editor has no form, and Edit does nothing.
            If MyEditor.FormNameEdit <> "-" Then
                ' The current row's key is stored only when no position is set yet, so a position
                ' left by a copy or add keeps its row.
                If Parameters.CurrentPosition.Count = 0 Then Record_SavePosition()
                MyEvents.OpenFormByTag(MyEditor.FormNameEdit, Me, "edit")
                ' Cleared after the form call returns, so the next reload stays on the grid's
                ' current row.
                Parameters.CurrentPosition.Clear()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Saves, then reloads. When the adapter reports a CurrentPosition, for example the key of a
    ''' row just inserted, the reload goes to that row; otherwise it returns to the current row.
    ''' Nothing is reloaded when the save fails or leaves an adapter error.
    ''' </summary>
    Public Sub Record_Save(ByRef row As DataRow)
        INIT.ErrorText = ""
        Dim b As Boolean = False
        b = Record_Save()
        If b And Parameters.MyAdapter.CurrentError = "" Then
            If Parameters.MyAdapter.CurrentPosition.Count > 0 Then
                Record_Refresh(Parameters.MyAdapter.CurrentPosition)
            Else
                Record_Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Columns whose DataPropertyName is listed get IsVisibleSelect and all others get
    ''' IsVisibleALL; the defaults hide the listed ones and show the rest. The column is then looked
    ''' up in Columns by that property name, so its Name must equal its DataPropertyName, as it does
    ''' for generated columns; otherwise the error is shown.
    ''' </summary>
    Public Sub HideColumns(ByVal ColumnsSelect() As String, Optional ByVal IsVisibleSelect As Boolean = False, Optional ByVal IsVisibleALL As Boolean = True)
        Try
            If PageDataGrid1 Is Nothing Then
                Exit Sub
            End If
            Dim b As Boolean
            For Each col As DataGridViewColumn In PageDataGrid1.DataGridView1.Columns
                b = False
                For Each s As String In ColumnsSelect
                    If col.DataPropertyName = s Then b = True
                Next
                If b Then
                    PageDataGrid1.DataGridView1.Columns.Item(col.DataPropertyName).Visible = IsVisibleSelect
                Else
                    PageDataGrid1.DataGridView1.Columns.Item(col.DataPropertyName).Visible = IsVisibleALL
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "PageNavigator.HideColumns")
        End Try
    End Sub

    ''' <summary>
    ''' Returns at once when no load is running. Otherwise it processes window messages until
    ''' Return_LoadDataset sets IsLoading, which lets the load complete but also lets other UI
    ''' events run in the meantime.
    ''' </summary>
    Public Sub WaitLoading()
        Do While Not IsLoading
            Application.DoEvents()
        Loop
    End Sub

    ''' <summary>
    ''' Sets the default for Key in the loaded table, so rows added afterwards, including through
    ''' the grid's new-row line, start with Value in that column. This suits a foreign key that ties
    ''' a child grid to its parent. It fails with a message when nothing has been loaded yet.
    ''' </summary>
    Public Sub SetLinkFields(ByVal Key As String, ByVal Value As String)
        Try
            With Parameters.DataSet.Tables(0)
                .Columns(Key).DefaultValue = Value
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "PageNavigator.SetLinkFields")
        End Try
    End Sub

    ''' <summary>
    ''' Remembers the current row as FieldID → key value in CurrentPosition. With no current row,
    ''' the previous position is left as it was. An unknown FieldID column is reported with its
    ''' name.
    ''' </summary>
    Public Sub Record_SavePosition()
        Dim row As DataRow
        Dim dic As New Hashtable
        Try
            If BindingSource1.Current IsNot Nothing Then
                row = CType(BindingSource1.Current, DataRowView).Row
                Parameters.CurrentPosition.Clear()
                Parameters.CurrentPosition.Add(MyEditor.FieldID, row(MyEditor.FieldID))
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " Проверьте параметр: MyEditor.FieldID = " & MyEditor.FieldID, MsgBoxStyle.Exclamation, "PageNavigator.Record_SavePosition")
        End Try
    End Sub

    ''' <summary>
    ''' Moves BindingSource1 to the row whose column holds the value, once per key, so with several
    ''' keys the last one wins. Errors from Find, for example an unknown column, are swallowed by
    ''' the inner Try. Only grid mode is handled.
    ''' </summary>
    Public Sub Record_SetPosition(ByVal Position As Hashtable)
        Try
            If DataGridView1 IsNot Nothing Then
                Dim col, Value As String
                Dim p As Integer
                Try
                    For Each s As String In Position.Keys
                        col = s
                        Value = Position(s)
                        p = BindingSource1.Find(col, Value)
                        BindingSource1.Position = p
                    Next s
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "")
        End Try
    End Sub

    ''' <summary>
    ''' The row argument isn't read. This navigator's own current row is saved as the position, and
    ''' the data reloads to it.
    ''' </summary>
    Public Sub Record_Refresh(ByVal RowForm As DataRow)
        Try
            If DataGridView1 IsNot Nothing Then
                Record_SavePosition()
                If Parameters.CurrentPosition.Count = 0 Then Exit Try
                Record_Refresh(Parameters.CurrentPosition)
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, "")
        End Try
    End Sub
    ''' <summary>
    ''' Without a grid, the dataset is cleared and refilled synchronously by the adapter, with no
    ''' load events and no position. With a grid, the position is either the given Hashtable or the
    ''' current row, and the reload runs in the background through Refresh_RecordSource.
    ''' </summary>
    Public Sub Record_Refresh(Optional ByVal Position1 As Hashtable = Nothing)
        If DataGridView1 Is Nothing Then
            Parameters.DataSet.Clear()
            Parameters.MyAdapter.Fill(Parameters.DataSet)
            Exit Sub
        Else
            Try
                If Position1 Is Nothing Then
                    Record_SavePosition()
                Else
                    Parameters.CurrentPosition = Position1
                End If
                Refresh_RecordSource()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "")
            End Try
        End If
        ' Reached only in grid mode; the form-mode branch leaves by Exit Sub first.
        Cursor = Cursors.Default
    End Sub

    Public Function Record_Delete(Optional ByVal IsMessage As Boolean = True) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Writes Value into the current row's column named after the control, then sets the control
    ''' itself, so the display changes without waiting for the binding to refresh. A DateTimePicker
    ''' takes it as Value, a CheckBox as Checked, and anything else as text.
    ''' </summary>
    Public Sub Record_SetValue(ByVal c As Control, ByVal Value As Object)
        Try
            Dim myrow As DataRow = CType(BindingSource1.Current, DataRowView).Row
            myrow(c.Name) = Value
            If TypeOf (c) Is DateTimePicker Then
                CType(c, DateTimePicker).Value = Value
            ElseIf TypeOf (c) Is CheckBox Then
                CType(c, CheckBox).Checked = Value
            Else
                c.Text = Value.ToString
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' On a concurrency conflict, the user is told that the edit was not saved, and the failing
    ''' row is accepted as it stands so it is no longer pending.
    ''' </summary>
    Public Sub Record_Save1()
        ' Any exception other than a concurrency conflict goes to the caller.
        Try
            Parameters.MyAdapter.CurrentAdapter.Update(BindingSource1.DataSource)
        Catch dbEx As DBConcurrencyException
            MsgBox(dbEx.Message, MsgBoxStyle.Exclamation, "PageNavigator.Record_Save1")
            dbEx.Row.AcceptChanges()
        End Try
    End Sub


    ''' <summary>
    ''' Returns True only when the adapter's Update ran and left no error. Read-only data, a missing
    ''' update command, an adapter error or any exception give False. On an adapter error during
    ''' EndEdit, a concurrency conflict or any other exception, every pending change in the dataset
    ''' is rejected, not just the current row's.
    ''' </summary>
    Public Function Record_Save(Optional ByVal IsClearError As Boolean = False) As Boolean
        If IsClearError Then Parameters.MyAdapter.CurrentError = ""
        If Parameters.MyAdapter Is Nothing Then
            Return False
        End If
        Cursor = Cursors.WaitCursor
        Record_Save = False
        Try
            Dim b As Integer
            ' Runs validation on the focused control first, so a value still being typed is
            ' handled before the bindings are written.
            Validate()
            ' Mono's EndEdit does not write the controls' values into the row as .NET's does; while
            ' they are written, the list events wait, or each write reloads the others from the row.
            ' A value that doesn't parse (an empty number field) stays as it was, as in .NET.
            BindingSource1.RaiseListChangedEvents = False
            For Each Bnd As Binding In BindingSource1.CurrencyManager.Bindings
                Try : Bnd.WriteValue() : Catch : End Try
            Next
            BindingSource1.RaiseListChangedEvents = True
            BindingSource1.EndEdit()
            ' An error set on the adapter while the edit was ended rejects every change and clears
            ' the error, with no message.
            If Parameters.MyAdapter.CurrentError <> "" Then
                Cursor = Cursors.Default
                Parameters.DataSet.RejectChanges()
                Parameters.MyAdapter.CurrentError = ""
                Exit Function
            End If
            ' With read-only data nothing is written and the function returns False.
            If Not Parameters.IsReadOnly Then
                If Parameters.MyAdapter.CurrentAdapter.UpdateCommand Is Nothing Then
                    MsgBox("Команда update для адаптера DbDataAdapter1 не определена. Проверьте названия таблиц в запросах с учетом высоты символов. Обновление не возможно!", MsgBoxStyle.Critical, "PageNavigator. Админ")
                    Exit Function
                End If

                Try
                    Select Case MyEditor.Type
                        Case Else
                            b = Parameters.MyAdapter.CurrentAdapter.Update(BindingSource1.DataSource)
                            If Parameters.MyAdapter.CurrentError = "" Then
                                ' AcceptChanges clears the RowState flags, so HasChanges turns
                                ' False and the ListChanged auto-save doesn't fire again for the
                                ' same rows.
                                Parameters.DataSet.AcceptChanges()
                                Record_Save = True
                            Else
                                MsgBox(Parameters.MyAdapter.CurrentError, MsgBoxStyle.Critical, "Ошибка")
                                Parameters.MyAdapter.CurrentError = ""
                            End If
                    End Select

                Catch dbEx As DBConcurrencyException
                    Parameters.DataSet.RejectChanges()
                End Try
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
            Parameters.DataSet.RejectChanges()
        End Try
        Cursor = Cursors.Default
    End Function

    ''' <summary>
    ''' Throws away every unsaved change in the dataset and clears the adapter's error, so the next
    ''' save starts fresh.
    ''' </summary>
    Public Sub Record_Cancel()
        If Parameters.MyAdapter Is Nothing Then Exit Sub
        Parameters.MyAdapter.CurrentError = ""
        Parameters.DataSet.RejectChanges()
    End Sub

    ''' <summary>
    ''' After the user confirms, adds a row to the SET_Words table for each column name of the
    ''' current row's table that isn't there yet. WordKey is the key, and the new row's second field
    ''' is empty. Existing rows are left as they are.
    ''' </summary>
    Public Sub Record_SaveWords()
        If MsgBox("Сохранить поля в базе данных!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then Exit Sub
        Dim WordsAdapter As New MyAdapter
        Dim da As System.Data.Common.DbDataAdapter = WordsAdapter.GetDbDataAdapter("SET_Words", CommandType.TableDirect, 0, False)
        Dim ds As New DataSet
        Try
            da.Fill(ds)

            ' A primary key is set by hand so Rows.Find can look up by column name; the adapter's
            ' fill doesn't set one here.
            Dim pk As DataColumn() = New DataColumn(0) {}
            pk(0) = ds.Tables(0).Columns("WordKey")
            ds.Tables(0).PrimaryKey = pk

            Dim row As DataRow = CType(BindingSource1.Current, DataRowView).Row
            For Each c As DataColumn In row.Table.Columns
                Dim foundRows As DataRow = ds.Tables(0).Rows.Find(c.ColumnName)
                If foundRows Is Nothing Then
                    ' Values are given in column order, so WordKey must be the first column of
                    ' SET_Words, followed by one more.
                    ds.Tables(0).Rows.Add(c.ColumnName, "")
                End If
            Next
            Try
                da.Update(ds)
            Catch ex As Exception
                ' A failed update is shown; a failed fill or lookup goes to the caller after the
                ' adapter is disposed.
                MsgBox(ex.Message)
            End Try
        Finally
            da.Dispose()
        End Try

    End Sub


    Public Sub SetDefaultButtons(ByVal ViewID As TypeView)
        Try
            ' The grid views use DataGridView1. Any exception, for example when it is still
            ' Nothing, ends the call silently, possibly with only the buttons changed.
            Select Case ViewID
                Case TypeView.Catalog
                    SetDefaultButtons(True, False, False, False, False, False, False, False, False)
                    DataGridView1.ReadOnly = True
                    DataGridView1.AllowUserToAddRows = False
                    DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
                Case TypeView.Form
                    SetDefaultButtons(False, True, True, False, False, False, False, False, False)
                Case TypeView.FormAndReport
                    SetDefaultButtons(False, True, True, False, False, False, True, False, False)
                Case TypeView.TableAndForm
                    SetDefaultButtons(True, False, False, True, True, False, False, True, True)
                    DataGridView1.ReadOnly = True
                    DataGridView1.AllowUserToAddRows = False
                    DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
                Case TypeView.TableOnly
                    SetDefaultButtons(True, False, False, True, True, False, False, True, False)
                    DataGridView1.ReadOnly = False
                    DataGridView1.AllowUserToAddRows = True
                    DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
                    MyEditor.Type = EditorParameters.TypeEditor.TableOnly
                ' Differs from TableOnly only in hiding ButAdd; the grid's own new-row line is
                ' still allowed.
                Case TypeView.TableOnlyNoAdd
                    SetDefaultButtons(True, False, False, True, False, False, False, True, False)
                    DataGridView1.ReadOnly = False
                    DataGridView1.AllowUserToAddRows = True
                    DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
                    MyEditor.Type = EditorParameters.TypeEditor.TableOnly
                Case TypeView.TableNoNewRow
                    SetDefaultButtons(True, False, False, True, True, False, False, True, False)
                    DataGridView1.ReadOnly = False
                    DataGridView1.AllowUserToAddRows = False
                    DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
                    MyEditor.Type = EditorParameters.TypeEditor.TableOnly
            End Select
        Catch ex As Exception
            Return
        End Try
    End Sub
    Public Sub SetDefaultButtons(Optional ByVal IsNavigator As Boolean = False, _
                                      Optional ByVal IsOk As Boolean = True, _
                                      Optional ByVal IsCancel As Boolean = True, _
                                      Optional ByVal IsDelete As Boolean = True, _
                                      Optional ByVal IsAdd As Boolean = True, _
                                      Optional ByVal IsCopy As Boolean = True, _
                                      Optional ByVal IsReport As Boolean = False, _
                                      Optional ByVal IsRefresh As Boolean = False, _
                                      Optional ByVal IsEdit As Boolean = True)
        ' Each flag sets one button's visibility, and IsNavigator sets the navigator strip's.
        ' Positional calls elsewhere in the file follow the parameter order: navigator, OK,
        ' Cancel, Delete, Add, Copy, Report, Refresh, Edit.
        ButOK.Visible = IsOk
        ButCancel.Visible = IsCancel
        ButDelete.Visible = IsDelete
        ButAdd.Visible = IsAdd
        ButEdit.Visible = IsEdit
        ButCopy.Visible = IsCopy
        ButReport.Visible = IsReport
        ButRefresh.Visible = IsRefresh
        BindingNavigator1.Visible = IsNavigator
    End Sub

    Private Sub ButCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButCancel.Click
        ' Changes are rejected before the form closes, so nothing unsaved stays in the shared
        ' dataset.
        Record_Cancel()
        CloseParentForm()
    End Sub


    ''' <summary>
    ''' Overridable, and SetButtonEvent can detach it, so a host can take over OK. The form stays
    ''' open when the save fails.
    ''' </summary>
    Public Overridable Sub ButOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButOK.Click
        Parameters.MyAdapter.CurrentError = ""
        If Record_Save() Then
            If Me.ParentForm.Tag IsNot Nothing Then
                Dim pg As Object
                ' The form's Tag is read by late binding; element 0 is the navigator that opened
                ' this form.
                pg = Me.ParentForm.Tag(0)
                If TypeOf (pg) Is PageNavigator Then
                    Dim ParentNavigator As PageNavigator
                    ParentNavigator = CType(pg, PageNavigator)
                    If ParentNavigator.DataGridView1 IsNot Nothing Then
                        Dim row As DataRow = CType(BindingSource1.Current, DataRowView).Row
                        ' The parent navigator reloads and returns to its own current row; the row
                        ' passed here isn't read by that overload.
                        ParentNavigator.Record_Refresh(row)
                    End If
                End If

            End If
            CloseParentForm()
        End If
    End Sub

    Public Sub CloseParentForm()
        ' The form is kept before Close and disposed afterwards, so its controls and this control
        ' are released even when Close doesn't dispose it, as with a dialog shown modally.
        Dim frm As Form = Me.FindForm
        If frm IsNot Nothing Then
            frm.Close()
        End If
        If frm IsNot Nothing Then
            frm.Dispose()
        End If
    End Sub

    Private Sub ButCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButCopy.Click
        ' The button's Name, read by late binding, chooses the branch in Button_OnClick; Edit and
        ' Refresh call their methods directly.
        Button_OnClick(sender.name)
    End Sub

    Private Sub ButDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButDelete.Click
        Button_OnClick(sender.name)
    End Sub

    Private Sub ButAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButAdd.Click
        Button_OnClick(sender.name)
    End Sub

    Private Sub ButEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButEdit.Click
        Record_Edit()
    End Sub

    Private Sub ButRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButRefresh.Click
        Record_Refresh()
    End Sub

    ''' <summary>
    ''' Replaces the built-in Click handler of butok, butadd, butdelete, butcopy or butrefresh with
    ''' ButtonEvent; the name is compared in lower case. Any other name, ButEdit included, keeps its
    ''' handler and gets ButtonEvent as well. Only the first control found by that name, searching
    ''' all children, is used, and a name that isn't found does nothing.
    ''' </summary>
    Public Sub SetButtonEvent(ByVal buttonName As String, ByVal ButtonEvent As System.EventHandler)
        Dim coll() As Control = Me.Controls.Find(buttonName, True)
        Dim but As System.Windows.Forms.Button, b As String
        If coll.Length > 0 Then
            but = coll(0)
            b = buttonName.ToLower
            If b = "butok" Then
                RemoveHandler coll(0).Click, AddressOf Me.ButOK_Click
            ElseIf b = "butadd" Then
                RemoveHandler coll(0).Click, AddressOf Me.ButAdd_Click
            ElseIf b = "butdelete" Then
                RemoveHandler coll(0).Click, AddressOf Me.ButDelete_Click
            ElseIf b = "butcopy" Then
                RemoveHandler coll(0).Click, AddressOf Me.ButCopy_Click
            ElseIf b = "butrefresh" Then
                RemoveHandler coll(0).Click, AddressOf Me.ButRefresh_Click
            End If
            AddHandler but.Click, ButtonEvent

        End If
    End Sub
    Public Sub SetButtonGotFocus(ByVal buttonName As String, ByVal ButtonEvent As System.EventHandler)
        Dim coll() As Control = Me.Controls.Find(buttonName, True)
        Dim but As System.Windows.Forms.Button
        If coll.Length > 0 Then
            but = coll(0)
            ' Handlers are only added, so calling this twice runs ButtonEvent twice.
            AddHandler but.GotFocus, ButtonEvent
        End If
    End Sub
    Public Event OnSetDefaultValue(ByRef row As DataRow)
    ''' <summary>
    ''' Runs the copy, delete and add actions straight against the database, using
    ''' MyEditor.MainTable and FieldID, then reloads. Copy and add also wait for the reload and open
    ''' the edit form on the new record. Brackets are removed from the table name, because each
    ''' query wraps it in brackets again.
    ''' </summary>
    Public Sub Button_OnClick(ByVal sender_Name As String)
        Dim key As String = MyEditor.FieldID, _
            MainTable As String = Replace(Replace(MyEditor.MainTable, "[", ""), "]", ""), _
            ID As String = CStr(0)
        Select Case sender_Name.ToLower
            Case "butcopy"
                ' The key value of the grid's current row is used; a text key is quoted, so O'Neil
                ' becomes 'O''Neil', while 42 stays 42.
                ID = DataGridView1.CurrentRow.Cells(key).Value
                If DataGridView1.Columns(key).ValueType Is GetType(String) Then ID = "'" & Replace(ID, "'", "''") & "'"
                Dim ap As New AdapterParameters
                ' The TOP 1 query both fetches the source row and gives the adapter a schema to
                ' build its insert command from.
                ap.SQL = String.Format("SELECT TOP 1 * FROM [{0}] WHERE [{1}]={2}", MainTable, key, ID)
                ap.ConnectionID = Parameters.ConnectionID
                ap.CommandType = CommandType.Text
                ap.IsReadOnly = False
                Dim CopyAdapter As New MyAdapter(ap)
                If CopyAdapter.CurrentAdapter Is Nothing Then
                    MsgBox(CopyAdapter.CurrentError)
                    Exit Sub
                End If
                Dim da As System.Data.Common.DbDataAdapter = TryCast(CopyAdapter.CurrentAdapter, System.Data.Common.DbDataAdapter)
                Try
                    Dim dt As New DataTable
                    da.Fill(dt)
                    Dim drCopy As DataRow
                    Dim dr As DataRow
                    drCopy = dt.Rows(0)
                    dr = dt.Rows.Add()
                    ' The new row takes every field of the source, key column included, and is
                    ' inserted by Update.
                    dr.ItemArray = drCopy.ItemArray
                    Dim b As Integer
                    b = da.Update(dt)
                Catch ex As System.Data.Common.DbException
                    MessageBox.Show(ex.Message)
                Finally
                    ' This relies on the adapter having an insert command.
                    ' The connection is closed here even when the insert failed.
                    If da.InsertCommand.Connection.State <> ConnectionState.Closed Then
                        da.InsertCommand.Connection.Close()
                    End If
                End Try
                ' The new record is found through the copy adapter's CurrentPosition, filtered
                ' into the catalog and, once the catalog has reloaded, opened in the edit form.
                Record_RefreshByFilter(CopyAdapter.CurrentPosition)
                ' WaitLoading makes Record_Edit run against the reloaded rows, so the new record's
                ' key is the one saved for the edit form.
                WaitLoading()
                Record_Edit()
            Case "butdelete"
                ' Nothing is deleted without a current row and the user's OK.
                If DataGridView1.CurrentRow Is Nothing Then
                    MsgBox("Выберите строку для удаления!", MsgBoxStyle.Information, "Удаление")
                    Exit Sub
                End If
                If MsgBox("Удалить запись?", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "Удаление") <> MsgBoxResult.Ok Then Exit Sub
                ' An empty key would produce a DELETE without a usable column.
                If key = "" Then
                    MsgBox("MainTable и FieldID для таблицы не определены!", MsgBoxStyle.Critical, "PageNavigator.Button_OnClick")
                    Exit Sub
                End If

                Try
                    ID = DataGridView1.CurrentRow.Cells(key).Value
                    If DataGridView1.Columns(key).ValueType Is GetType(String) Then ID = "'" & Replace(ID, "'", "''") & "'"
                    If ID IsNot Nothing Then
                        ' The row is removed only after ExecuteNonQuery returns. An exception
                        ' from it leaves the row in place. It is removed from the bound list: Mono's
                        ' grid, told Rows.Remove, drops its own row but leaves the list and moves
                        ' the list position past the rows that the reload brings.
                        Dim SQL As String = String.Format("DELETE FROM [{0}] WHERE [{1}]={2}", MainTable, key, ID)
                        INIT.ExecuteNonQuery(Parameters.ConnectionID, SQL, CommandType.Text)
                        If DataGridView1.CurrentRow IsNot Nothing Then BindingSource1.RemoveCurrent()
                    End If
                    ' The grid reloads after the delete, so rows removed by other users also
                    ' disappear.
                    Record_Refresh()
                    RaiseEvent OnAfterDeleteRecord()
                Catch ex As Exception
                    MsgBox(ex.ToString, MsgBoxStyle.Critical, "PageNavigator. Удаление записи")
                End Try
            Case "butadd"
                Dim ap As New AdapterParameters
                ' The single row fetched only supplies the table's schema and the adapter's insert
                ' command; the added row starts empty.
                ap.SQL = String.Format("SELECT TOP 1 * FROM [{0}]", MainTable)
                ap.ConnectionID = Parameters.ConnectionID
                ap.CommandType = CommandType.Text
                ap.IsReadOnly = False
                Dim AddAdapter As New MyAdapter(ap)
                If AddAdapter.CurrentAdapter Is Nothing Then
                    MsgBox(AddAdapter.CurrentError)
                    Exit Sub
                End If
                Dim da As System.Data.Common.DbDataAdapter = TryCast(AddAdapter.CurrentAdapter, System.Data.Common.DbDataAdapter)
                Try
                    Dim dt As New DataTable
                    da.Fill(dt)
                    Dim dr As DataRow
                    dr = dt.Rows.Add()
                    ' The PageDataGrid's defaults go in first, so OnDefaultValuesNeeded handlers
                    ' can override them before the insert.
                    If PageDataGrid1 IsNot Nothing Then PageDataGrid1.DataGridView1_DefaultValuesNeeded(dr)
                    RaiseEvent OnDefaultValuesNeeded(Me, dr)
                    da.Update(dt)
                Catch ex As System.Data.Common.DbException
                    MessageBox.Show(ex.Message)
                Finally
                    If da.InsertCommand.Connection.State <> ConnectionState.Closed Then
                        da.InsertCommand.Connection.Close()
                    End If
                End Try
                Record_RefreshByFilter(AddAdapter.CurrentPosition)
                WaitLoading()
                Record_Edit()
        End Select

    End Sub

    ''' <summary>
    ''' Does nothing for an empty Hashtable. Otherwise, inside a FormCatalog, the catalog is
    ''' filtered to that one key, for example [ID]=42, and the grid reloads positioned on it.
    ''' </summary>
    Public Sub Record_RefreshByFilter(ByVal pos As Hashtable)
        If pos.Count > 0 Then
            Dim key As String, Value As String, Where As String
            key = pos.Keys(0)
            Value = pos.Values(0)
            Where = String.Format("[{0}]={1}", key, SqlLiteral(pos.Values(0)))
            If TypeOf FindForm() Is FormCatalog Then
                Dim FormCatalog1 As FormCatalog
                FormCatalog1 = FindForm()
                FormCatalog1.SetFilter(Where, Nothing)
            End If
            Record_Refresh(pos)
        End If
    End Sub


    ''' <summary>
    ''' Text is wrapped in single quotes with inner quotes doubled. Any other value goes through
    ''' Convert.ToString, so Nothing and DBNull give "", and numbers and dates follow the current
    ''' culture.
    ''' </summary>
    Private Function SqlLiteral(ByVal Value As Object) As String
        If TypeOf Value Is String Then Return "'" & Replace(CStr(Value), "'", "''") & "'"
        Return Convert.ToString(Value)
    End Function

    ''' <summary>
    ''' Returns "0" in form mode or on any error, such as no current row or an unknown column; on an
    ''' error the message is shown first.
    ''' </summary>
    Public Function GetCurrentID(Optional ByVal ID As String = "id") As String
        GetCurrentID = CStr(0)
        Try
            If DataGridView1 IsNot Nothing Then
                Dim row As DataGridViewRow = DataGridView1.CurrentRow
                GetCurrentID = row.Cells(ID).Value
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' FormTag must be an Object array whose first element is a PageDataGrid or a PageNavigator; otherwise "0" is
    ''' returned. Appending "" turns a DBNull cell into an empty string.
    ''' </summary>
    Public Function GetFilterID(ByVal FormTag As Object, Optional ByVal ID As String = "id") As String
        GetFilterID = CStr(0)
        Try
            If FormTag Is Nothing Then
                Exit Try
            End If
            ' A Tag that isn't an Object array fails the cast here, so the message is shown and
            ' "0" is returned.
            Dim t As Object() = CType(FormTag, Object())
            'если дата грид
            If TypeOf (t(0)) Is PageDataGrid Then
                Dim dtg As DataGridView = CType(t(0), PageDataGrid).DataGridView1
                Dim row As DataGridViewRow = dtg.CurrentRow
                GetFilterID = row.Cells(ID).Value & ""
            ElseIf TypeOf (t(0)) Is PageNavigator Then
                ' Так форму открывает каталог (Record_Edit): берём код из текущей строки навигатора.
                GetFilterID = CType(t(0), PageNavigator).BindingSource1.Current(ID) & ""
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
End Class
