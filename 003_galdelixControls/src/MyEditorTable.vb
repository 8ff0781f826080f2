' A DataGridView that edits the rows of a DataView through a BindingSource and hands all database
' work to a caller-supplied function, called with a command name ("ConnectionString", "Fill",
' "Update", "NewValues") and an argument. LoadRecordSource must run after DataSource is set: it
' captures the BindingSource, passes the connection string and fills the data. Moving off a
' changed record saves it through "Update", and added or deleted records are reloaded with the
' cursor cell kept in posx/posy. The overrides at the end make the grid add one record only when
' typing starts in the new row.
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class MyEditorTable
    Inherits System.Windows.Forms.DataGridView

#Region " Property "
    Enum TableStyle
        None
        TableEditor
    End Enum
    Private _MyStyle As TableStyle
    Property MyStyle() As TableStyle
        Get
            Return _MyStyle
        End Get
        Set(ByVal Value As TableStyle)
            _MyStyle = Value
            ' Choosing TableEditor applies the row header width, auto-sizing, header style and
            ' grey background once. The stored value is then set back to None, so the getter reads
            ' None afterwards.
            If Value = TableStyle.TableEditor Then
                With Me
                    .RowHeadersWidth = 25
                    .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
                    .EnableHeadersVisualStyles = False
                    .BackgroundColor = Color.FromArgb(224, 224, 224)
                    _MyStyle = MyEditorTable.TableStyle.None
                End With
            End If
        End Set
    End Property
    Dim _MyMessage As Control
    Property MyMessage() As Control
        Get
            Return _MyMessage
        End Get
        Set(ByVal Value As Control)
            _MyMessage = Value
        End Set
    End Property

    Dim _ConnectionID As Integer
    Public Property MyConnectionID() As Integer
        Get
            Return _ConnectionID
        End Get
        Set(ByVal value As Integer)
            _ConnectionID = value
        End Set
    End Property
    ''' <summary>
    ''' Receives a command name and a string argument, and returns a Hashtable that only the
    ''' "NewValues" call reads.
    ''' </summary>
    Public FunctionAdapter As Func(Of String, String, Hashtable)
    Public Sub LoadRecordSource(ByVal ConnectionID1 As Integer, ByVal FunctionAdapter1 As Func(Of String, String, Hashtable), Optional ByVal MyMessage1 As Control = Nothing)
        ' With no DataSource, a message is shown and none of the properties below are assigned.
        If Not Me.DataSource Is Nothing Then
            ' The DataSource is converted to the BindingSource type on assignment, so the grid
            ' must be bound through a BindingSource.
            MyBindingSource = Me.DataSource
            MyConnectionID = ConnectionID1
            FunctionAdapter = FunctionAdapter1
            Me.ContextMenuStrip = MyContextMenuStrip
            MyMessage = MyMessage1
        Else
            MsgBox("Источник данных для сетки не найден!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Takes the first configured connection whose ConnectionID matches. If there is none, no
        ' adapter call is made, but the properties above stay assigned.
        Dim ct As Core.ConnectionStrings = Core.INIT.AllConnectionStrings.Find(Function(p As Core.ConnectionStrings) p.ConnectionID = MyConnectionID)
        If ct Is Nothing Then MsgBox("Соединение под номером " & MyConnectionID & vbCrLf & "в файле конфигурации не найдено!", MsgBoxStyle.Critical) : Exit Sub
        ' The connection string is sent before the first "Fill", so the adapter can connect when
        ' it loads.
        FunctionAdapter.Invoke("ConnectionString", ct.ConnectionString)
        FunctionAdapter.Invoke("Fill", "")
    End Sub
#End Region

#Region " Table "
    'При ошибке отображения значка еще не загруженной строки
    Private Sub MyDataGridView_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles Me.DataError
        Try
            ' The dialog is suppressed and input is kept only when an exception is present. Errors
            ' whose message matches the pattern get empty error text, and all others show their
            ' message in the cell.
            If Not e.Exception Is Nothing Then
                If e.Exception.Message Like "*внутренний индекс*" Then
                    Me.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = ""
                Else
                    Me.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = e.Exception.Message
                End If

                e.ThrowException = False ' Prevent error dialog box.
                e.Cancel = True ' Prevent losing the user's input.
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BindingSource1_AddingNew(ByVal sender As Object, ByVal e As System.ComponentModel.AddingNewEventArgs) Handles MyBindingSource.AddingNew
        Try
            ' If the list is not a DataView, AddNew fails and the message box reports it.
            Dim CustomerDataView As DataView = TryCast(MyBindingSource.List, DataView)
            Dim drv As DataRowView = CustomerDataView.AddNew
            Dim nV As Hashtable = FunctionAdapter.Invoke("NewValues", "")
            If Not nV Is Nothing Then
                ' Each key must be a column name of the view, and its value becomes that column's
                ' initial value in the new row.
                For Each key As String In nV.Keys
                    drv(key) = nV(key)
                Next
            End If
            e.NewObject = drv
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MyEditorTable.BindingSource1_AddingNew")
        End Try
    End Sub
    Private Sub BindingSource1_CurrentItemChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBindingSource.CurrentItemChanged
        'Обработка события при смене записи
        If Not MyBindingSource Is Nothing Then
            Try
                If Not MyBindingSource.Current Is Nothing Then
                    Dim drv As DataRowView = TryCast(MyBindingSource.Current, DataRowView)
                    If Not drv Is Nothing Then
                        Dim dr As DataRow = drv.Row
                        If Not dr Is Nothing Then
                            ' Modified records are only saved. Added and deleted records are also
                            ' reloaded, so the grid shows the stored state while the cursor cell
                            ' is kept.
                            If dr.RowState = DataRowState.Modified Then
                                Record_Save()
                            ElseIf dr.RowState = DataRowState.Added Then
                                Record_Save()
                                Record_Refresh()
                            ElseIf dr.RowState = DataRowState.Deleted Then
                                Record_Save()
                                Record_Refresh()
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "MyEditorTable.BindingSource1_CurrentItemChanged")
            End Try
        End If
    End Sub
    Private Sub ContextMenuStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MyContextMenuStrip.ItemClicked
        'Выпадающее меню
        Try
            Dim RowIndex As Integer = Me.CurrentRow.Index
            ' On the grid's blank new row, neither menu item does anything.
            If Not Rows(RowIndex).IsNewRow Then
                If e.ClickedItem.Name = "MenuDelete" Then
                    MyBindingSource.RemoveCurrent()
                    MyBindingSource.EndEdit()  ' UPDATE
                    ' The position is saved after the removal, so it records the row index as it
                    ' stands once the deleted row is gone.
                    Record_SavePosition()
                    Record_Save()
                    FunctionAdapter.Invoke("Fill", "")

                    Record_SetPosition()
                ElseIf e.ClickedItem.Name = "MenuRefresh" Then
                    Record_Refresh()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MyEditorTable.ContextMenuStrip1_ItemClicked")
        End Try
    End Sub

    ''' <summary>
    ''' Column (posx) and row (posy) of the current cell, kept across a reload. For example, a
    ''' cursor at column 2, row 5 before "Fill" is put back at Item(2, 5).
    ''' </summary>
    Dim posx As Integer = 0, posy As Integer = 0
    Private Sub Record_SavePosition()
        If Not CurrentRow Is Nothing Then
            posy = CurrentRow.Index
            posx = CurrentCell.ColumnIndex
        End If
    End Sub
    Private Sub Record_SetPosition()
        ' An empty grid keeps no current cell.
        If RowCount > 0 Then
            CurrentCell = Item(posx, posy)
        End If
    End Sub
    Private Sub Record_Refresh()
        Record_SavePosition()
        FunctionAdapter.Invoke("Fill", "")
        Record_SetPosition()
    End Sub
    Private Sub Record_Save()
        Dim StrText As String = ""
        Dim Color As Color = Drawing.Color.Black
        ' The message control's current text and colour are remembered so they can be restored
        ' after the save status is shown.
        If Not MyMessage Is Nothing Then StrText = MyMessage.Text : Color = MyMessage.ForeColor : SetMessage("Сохраняю ...", Drawing.Color.DarkGreen)
        Try
            ' Grid edits are committed first, then the binding source, so the DataView holds the
            ' final values before the adapter's "Update" runs.
            EndEdit()
            MyBindingSource.EndEdit() ' UPDATE

            FunctionAdapter.Invoke("Update", "")
            ' The 100 ms pause keeps the save status visible. Refresh in SetMessage repaints it,
            ' because the UI thread stays busy until the save ends.
            If Not MyMessage Is Nothing Then System.Threading.Thread.Sleep(100)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' The earlier text and colour come back even when the update failed and its error was
        ' shown.
        If Not MyMessage Is Nothing Then MyClass.SetMessage(StrText, Color)
    End Sub
    Public Sub SetMessage(ByVal StrText As String, ByVal Color1 As Color)
        'Выводит сообщение в область в Control Status
        If Not MyMessage Is Nothing Then
            MyMessage.Text = StrText
            MyMessage.ForeColor = Color1
            MyMessage.Refresh()
        End If
    End Sub
    Private Sub MyDataGridView_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles Me.CellEndEdit
        ' Clears error text that DataError left on the current cell once its edit ends.
        If Not Rows(Me.CurrentRow.Index).Cells(Me.CurrentCell.ColumnIndex).ErrorText = "" Then
            Rows(Me.CurrentRow.Index).Cells(Me.CurrentCell.ColumnIndex).ErrorText = ""
        End If
    End Sub
#End Region

    ' Под Mono сетка добавляет запись, едва в её новую строку вошли, отменяя правку оставленной строки, а перемещение
    ' на эту запись добавляет вторую, принимая первую пустой. Как в .NET: уход со строки принимает её, а запись
    ' добавляется одна, когда в новой строке начинают ввод, и получает значения по умолчанию (DefaultValuesNeeded).
    ' Входя в новую строку, сетка ставит позицию источника на её номер; без записи позиция встаёт на последнюю, и
    ' сетка уходит за ней на строку выше: текущей остаётся новая строка.
    Private Adding As Boolean
    Protected Overrides Sub OnUserAddedRow(ByVal e As DataGridViewRowEventArgs)
        Dim bs As BindingSource = TryCast(DataSource, BindingSource)
        ' Entering the new row without an add in progress moves the cursor back onto that row,
        ' because the source position falls on the last record. The method then returns without
        ' adding.
        If bs IsNot Nothing AndAlso Not Adding Then CurrentCell = Me(CurrentCellAddress.X, e.Row.Index)
        ' During a requested add, the base is skipped if the current item is already a new
        ' DataRowView, so only one record is created.
        If bs IsNot Nothing AndAlso (Not Adding OrElse (TypeOf bs.Current Is DataRowView AndAlso CType(bs.Current, DataRowView).IsNew)) Then Return
        MyBase.OnUserAddedRow(e)
        ' After the base adds the record, the grid raises DefaultValuesNeeded for the row, as it
        ' does in .NET.
        If bs IsNot Nothing Then OnDefaultValuesNeeded(New DataGridViewRowEventArgs(CurrentRow))
    End Sub
    Protected Overrides Sub OnCellBeginEdit(ByVal e As DataGridViewCellCancelEventArgs)
        Dim bs As BindingSource = TryCast(DataSource, BindingSource)
        ' The first edit in the new row is cancelled. The add is then run with Adding set, and the
        ' edit restarts with its text selected. The second pass finds the current item new and
        ' falls through to the base.
        If bs IsNot Nothing AndAlso Not Adding AndAlso Rows(e.RowIndex).IsNewRow AndAlso Not (TypeOf bs.Current Is DataRowView AndAlso CType(bs.Current, DataRowView).IsNew) Then
            e.Cancel = True
            Adding = True
            OnUserAddedRow(New DataGridViewRowEventArgs(Rows(e.RowIndex)))
            Adding = False
            BeginEdit(True)
            Return
        End If
        MyBase.OnCellBeginEdit(e)
    End Sub
    ' Принятая новая запись приходит в сетку второй строкой (Mono): когда сетка закончит переход, она строится заново
    ' и остаётся на той же ячейке.
    Protected Overrides Sub OnRowLeave(ByVal e As DataGridViewCellEventArgs)
        Dim bs As BindingSource = TryCast(DataSource, BindingSource)
        ' Only an index inside the source's count gives a DataRowView; any other row leaves row as
        ' Nothing.
        Dim row As DataRowView = If(bs IsNot Nothing AndAlso e.RowIndex >= 0 AndAlso e.RowIndex < bs.Count, TryCast(bs(e.RowIndex), DataRowView), Nothing)
        ' For an uncommitted new record, the rebuild is posted to run after the grid finishes its
        ' move. It restores the same cell when that cell is still within RowCount.
        If row IsNot Nothing AndAlso row.IsNew Then BeginInvoke(New MethodInvoker(Sub()
                                                                              Dim at As Point = CurrentCellAddress
                                                                              bs.ResetBindings(False)
                                                                              If at.X >= 0 AndAlso at.Y >= 0 AndAlso at.Y < RowCount Then CurrentCell = Me(at.X, at.Y)
                                                                          End Sub))
        ' Leaving a row commits its pending edit to the DataView, whether the record is new or
        ' existing.
        If row IsNot Nothing Then row.EndEdit()
        MyBase.OnRowLeave(e)
    End Sub
End Class
