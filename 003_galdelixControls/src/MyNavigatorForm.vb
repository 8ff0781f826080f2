' Binds a single-record editing form to the first table of a data set loaded through an adapter,
' and saves or cancels the edits. LoadRecordSource checks the connection number, fills Parameters
' and starts the load. Its callback Return_LoadDataset binds the table to BindingSource1 and the
' navigator, then LoadDataBindings attaches each parent-form control whose name matches a column,
' using Controls_Find for the lookup. Saving and cancelling use the adapter and data set that the
' load left in Parameters, so a load must finish before either runs. Two optional callbacks let
' the hosting form react after loading and after OK or Cancel.
Imports galdelix.Core
Public Class MyNavigatorForm
    ''' <summary>
    ''' Holds the adapter settings for the current load; the load callback replaces it with the
    ''' instance it receives, so later save and cancel calls see the loaded data set and adapter.
    ''' </summary>
    Public Parameters As AdapterParameters
    ''' <summary>
    ''' Given to a MyComboBox during binding when that combo box still has a connection number of
    ''' -1.
    ''' </summary>
    Public MyConnectionID As Int32
    ''' <summary>
    ''' Called with the name of the pressed button (ButOK or ButCancel), so one handler can tell
    ''' save from cancel.
    ''' </summary>
    Public ParentFunctionButtonClick As Func(Of String, String) = Nothing
    Public ParentFunctionAfterLoad As Func(Of String, String) = Nothing
    ''' <summary>
    ''' Set by Record_Save to the number the adapter's Update returns.
    ''' </summary>
    Public CountUpdatedRecords As Int32 = 0

    ' инициализация формы записи. Определение таблицы, с которой будет работать форма
    Public Function LoadRecordSource(ConnectionID1 As Integer, SQL1 As String, Optional CommandType1 As CommandType = CommandType.Text, Optional IsReadOnly1 As Boolean = False) As Boolean
        Try
            ' Основные параметры, влияющие на загрузку и обработку данных

            Parameters = New AdapterParameters
            With INIT.AllConnectionStrings
                ' The lookup fails when no configured connection has the requested number.
                ' Connection 0 is then fetched only to show its connection string in the message,
                ' and the method returns False without touching Parameters.
                Dim TmpCon As ConnectionStrings = INIT.AllConnectionStrings.Find(Function(p) p.ConnectionID = ConnectionID1)
                If TmpCon Is Nothing Then
                    TmpCon = INIT.AllConnectionStrings.Find(Function(p) p.ConnectionID = 0)
                    MsgBox("Соединение под номером " & ConnectionID1 & vbNewLine &
                           "в файле конфигурации " & TmpCon.ConnectionString & " не найдено!", MsgBoxStyle.Critical)
                    Return False
                End If
            End With
            MyConnectionID = ConnectionID1
            Parameters.IsReadOnly = IsReadOnly1
            Parameters.ConnectionID = ConnectionID1
            Parameters.SQL = SQL1
            Parameters.CommandType = CommandType1
            ' The position is cleared so that a new load does not reuse the position from an
            ' earlier record source.
            Parameters.CurrentPosition.Clear()

            ' пробуем загрузить DataSet из базы
            Dim Ds As New AsyncDataset(Parameters)
            ' Return_LoadDataset is passed as the completion callback; binding of the form happens
            ' there, not here.
            Ds.RunAsync(AddressOf Return_LoadDataset)
            If Ds.Parameters.CurrentError <> "" Then
                MsgBox(Ds.Parameters.CurrentError, MsgBoxStyle.Critical, "FormNavigator.LoadRecordSource")
            End If
            ' True only means the connection was found and the load was started; load errors are
            ' reported through the callback.
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "FormNavigator.LoadRecordSource")
            Return False
        End Try

    End Function
    ' обработка данных после выполнения загрузки
    Public Function Return_LoadDataset(par As AdapterParameters) As String
        Try
            ' When the load reports an error, Parameters and the bindings are left as they were.
            If par.CurrentError <> "" Then
                MsgBox("FormNavigator.Return_Result. Ошибка. " & par.CurrentError)
                Return ""
            End If
            If par.DataSet IsNot Nothing Then
                Parameters = par
                ' Only table 0 is bound; any other tables in the data set are ignored by this
                ' form.
                BindingSource1.DataSource = par.DataSet.Tables(0)
                BindingNavigator1.BindingSource = BindingSource1
                ' Controls are bound only after BindingSource1 has a data source, because every
                ' binding below refers to it by column name.
                LoadDataBindings(Me.ParentForm.Controls)
                If ParentFunctionAfterLoad IsNot Nothing Then
                    ' The hosting form is notified only when a data set arrived and binding was
                    ' attempted.
                    Me.ParentFunctionAfterLoad.Invoke("")
                End If
            End If
        Catch ex As Exception
            MsgBox("FormNavigator. Return_LoadDataset " & ex.Message.ToString)
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Привязка данных по столбцам таблицы к элементам контролов на форме. Привязка по имени элемента. 
    ''' </summary>
    ''' <param name="MyControls">коллекция элементов на форме, которые надо привязать</param>
    ''' <remarks></remarks>
    Public Sub LoadDataBindings(Optional MyControls As Control.ControlCollection = Nothing)
        ' Static in an instance method keeps one flag per navigator. It is set while a pass runs
        ' and cleared when the pass ends, so only a call made during a pass returns at once.
        Static LoadDataBindings_InProcess As Boolean = False

        If LoadDataBindings_InProcess Then
            Exit Sub
        End If
        LoadDataBindings_InProcess = True

        Try
            If MyControls Is Nothing Then
                Dim TForm As Form = Me.ParentForm
                If TForm Is Nothing Then
                    ' With no parent form there is nothing to search, so the method returns; the
                    ' Finally block still clears the in-process flag.
                    Exit Sub
                End If
                MyControls = TForm.Controls
            End If


            If Parameters.DataSet IsNot Nothing Then
                ' The column named by the adapter's "Identity" row key gets its control disabled,
                ' so the key cannot be edited by hand.
                Dim tmpRowKey As String = Parameters.MyAdapter.GetRowKey("Identity")
                For Each column As DataColumn In Parameters.DataSet.Tables(0).Columns
                    ' Columns with no matching control are skipped, so a form may show only some
                    ' columns.
                    Dim tmpControl As Control = Controls_Find(MyControls, column.ColumnName)
                    ' проверяем, что контрол найден
                    If tmpControl IsNot Nothing Then
                        If tmpRowKey = column.ColumnName Then
                            tmpControl.Enabled = False
                        End If
                        tmpControl.DataBindings.Clear()
                        ' узнаем с чем связан контрол datainding.membername=
                        Dim tmpMemberName As String = ""
                        For Each Bnd As Binding In tmpControl.DataBindings
                            tmpMemberName = Bnd.BindingMemberInfo.BindingMember
                        Next
                        Dim ControlName As String = tmpControl.Name
                        If tmpMemberName <> ControlName Then
                            If TypeOf tmpControl Is CheckBox Then
                                ' привязка для чекбоксов делается чуть иначе
                                Dim tmpBnd As New Binding("Checked", BindingSource1, ControlName)
                                AddHandler tmpBnd.Format, AddressOf FormatBool
                                tmpControl.DataBindings.Add(tmpBnd)
                            Else
                                If TypeOf tmpControl Is ComboBox Then
                                    If TypeOf tmpControl Is MyComboBox Then
                                        Dim TmpCmb As MyComboBox = tmpControl
                                        If TmpCmb.My_ConnectionID = -1 Then
                                            TmpCmb.My_ConnectionID = MyConnectionID
                                        End If
                                        ' The custom combo box binds itself from BindingSource1
                                        ' and can load its list using the navigator's connection
                                        ' when it has none of its own.
                                        TmpCmb.LoadDataBindings(BindingSource1)
                                    Else
                                        Try
                                            ' A failed SelectedValue binding on a plain ComboBox
                                            ' is ignored, so that one control stays unbound and
                                            ' the loop goes on.
                                            tmpControl.DataBindings.Add("SelectedValue", BindingSource1, ControlName)
                                        Catch ex As Exception
                                        End Try
                                    End If
                                Else
                                    If TypeOf tmpControl Is ListBox Then
                                        tmpControl.DataBindings.Add("SelectedValue", BindingSource1, ControlName)
                                    Else
                                        If TypeOf tmpControl Is TextBox Then
                                            If TypeOf tmpControl Is MyTextbox Then
                                                Dim utb As MyTextbox = tmpControl
                                                utb.LoadDataBindings(BindingSource1)
                                            Else
                                                ' Formatting is turned on for plain text boxes, so
                                                ' non-string column values such as numbers and dates
                                                ' are shown as text.
                                                Dim BB As New Binding("Text", BindingSource1, ControlName, True)
                                                tmpControl.DataBindings.Add(BB)
                                            End If
                                        Else
                                            If TypeOf tmpControl Is DateTimePicker Then
                                                Dim BB As New Binding("Value", BindingSource1, ControlName)
                                                tmpControl.DataBindings.Add(BB)
                                            Else
                                                ' Only reached when the control is not a
                                                ' DateTimePicker.
                                                If TypeOf tmpControl Is MyDateTimePicker Then
                                                    tmpControl.DataBindings.Add("Value", BindingSource1, ControlName)
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                        Dim mpi As System.Reflection.PropertyInfo
                        ' Any matched control with a ReadOnly property, whatever its type, gets
                        ' the form-wide read-only flag, including the key control disabled above.
                        mpi = tmpControl.GetType().GetProperty("ReadOnly")
                        If mpi IsNot Nothing Then
                            mpi.SetValue(tmpControl, Parameters.IsReadOnly, Nothing)
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Critical, "FormNavigator.LoadDataBindings")
        Finally
            LoadDataBindings_InProcess = False
        End Try
    End Sub
    ''' <summary>
    ''' функция для правильного отображения чекбоксов в режиме "только чтение"
    ''' </summary>
    Private Sub FormatBool(sender As Object, e As ConvertEventArgs)
        Dim ss As Boolean
        ' Only DBNull is replaced; other values pass through unchanged.
        If e.Value.Equals(DBNull.Value) Then
            ss = False
            e.Value = ss
        End If
    End Sub
    ''' <summary>
    ''' Поиск контрола на форме по имени из коллекции контролов
    ''' </summary>
    ''' <param name="FormControls">имя коллекции контролов на форме</param>
    ''' <param name="ColumnName">имя столбца</param>
    ''' <returns>найденный контрол</returns>
    ''' <remarks>ищет только один контрол.Рекурсивно по всем контейнерам и подчиненным контейнерам</remarks>
    Public Function Controls_Find(FormControls As Control.ControlCollection, ColumnName As String) As Control
        Dim Control As Control = Nothing
        Try
            ' The search goes through all nested containers, and only the first match is examined.
            Dim FoundControls() As Control = FormControls.Find(ColumnName, True)
            If FoundControls.Count >= 1 Then
                Control = FoundControls(0)
                If TypeOf Control Is MyTextbox Then
                    ' проверяем, что это mytextbox, а не правая надпись
                    If CType(Control, MyTextbox).My_Name <> ColumnName Then
                        ' A MyTextbox whose My_Name differs from the column is still accepted when
                        ' its own Name equals the column name.
                        GoTo A1
                    End If
                    Return Control
                End If
                If TypeOf Control Is MyComboBox Then
                    ' проверяем, что это combobox, а не правая надпись
                    If CType(Control, MyComboBox).My_Name = ColumnName Then
                        ' A MyComboBox whose My_Name differs falls through to the same Name check
                        ' below.
                        Return Control
                    End If
                End If
A1:
                If Control.Name = ColumnName Then
                    Return Control
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Reached both when nothing matched and when the first match failed the name checks.
        Return Nothing
    End Function
    Public Sub ButOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButOK.Click
        Record_Save()
    End Sub
    Public Sub ButCancel_Click(sender As System.Object, e As System.EventArgs) Handles ButCancel.Click
        Record_Cancel()
    End Sub

    Public Sub Record_Cancel()
        ' With no adapter, the edits are not rejected, but the parent is still notified and the
        ' form closes.
        If Me.Parameters.MyAdapter IsNot Nothing Then
            ' сбрасываем ошибку в адаптере, если она была
            Me.Parameters.MyAdapter.CurrentError = ""
            ' отмена изменений в таблице
            Me.Parameters.DataSet.RejectChanges()
        End If

        If ParentFunctionButtonClick IsNot Nothing Then
            ParentFunctionButtonClick.Invoke(ButCancel.Name)
        End If
        ' Closing the parent form assumes the navigator sits on a form.
        Me.ParentForm.Close()
    End Sub
    Public Sub Record_Save(Optional IsMessage As Boolean = True)
        Dim TmpText As String = ButOK.Text
        Dim TmpText1 As Color = ButOK.ForeColor

        ButOK.Text = "Сохраняю, подождите..."
        ButOK.ForeColor = Color.Red
        ' Refresh repaints the button at once, because the save below runs before control returns
        ' to the message loop.
        ButOK.Refresh()
        Try
            ' найдем проставляем реальные даты и время: 
            Dim timeedit() As Control = Me.ParentForm.Controls.Find("TimeEdit", True)
            If timeedit.Count > 0 Then
                If TypeOf timeedit(0) Is MyDateTimePicker Then
                    Dim T As MyDateTimePicker = timeedit(0)
                    T.Value = Now
                Else
                    timeedit(0).Text = Now
                End If
            End If

            Me.Validate() ' беда в том, что если форма закрывается, то все контролы не валидны по умолчанию, поэтому после сохранение форма не закрывается
            ' Validate and EndEdit push pending control edits into the DataTable first; without
            ' them the last typed value would not reach Update.
            Me.BindingSource1.EndEdit()
            If Me.Parameters.MyAdapter Is Nothing Then
                MsgBox("Адаптер для сохранения записей не определен!", MsgBoxStyle.Critical)
                ' Leaving here still runs the Finally block, so the button text and colour are
                ' restored.
                Exit Sub
            End If

            ' The DataSource is the DataTable bound in Return_LoadDataset, so Update writes all
            ' its pending rows, not only the current one.
            Me.CountUpdatedRecords = CInt(Me.Parameters.MyAdapter.CurrentAdapter.Update(Me.BindingSource1.DataSource))
            ' даем таймаут в 0,3 сек. т.к. через таймер проверяется прогресс обновления адаптера
            System.Threading.Thread.Sleep(300)
            If ParentFunctionButtonClick IsNot Nothing Then
                ' The parent is notified only after a save that threw no exception.
                ParentFunctionButtonClick.Invoke(ButOK.Name)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ButOK.Text = TmpText
            ' The button is re-enabled here even though this method never disables it.
            ButOK.Enabled = True
            ButOK.ForeColor = TmpText1
        End Try
    End Sub

End Class
