' Lets the user edit, in a paged grid, the rows of the SQL query behind a combobox, with a text
' search and an optional group filter. Load reads the combobox, SQL and connection id from the
' form's Tag, loads the grid, and may bind GroupID to a control on the combobox's own form.
' MyDefaultValue and FilterControl, both set in Load, feed new-row defaults and every later
' SetFilter call. OK saves, refills the combobox, keeps its selection and closes the form.
Option Compare Text

Imports galdelix.Core

Public Class FormMyCombobox_Edit


    ''' <summary>
    ''' Holds the whole Tag array so that But_OKClick can rerun the same SQL on the same connection.
    ''' </summary>
    Private MyArgs As Object
    Private PageNavigator1 As PageNavigator
    ''' <summary>
    ''' Maps the filter control's name to its current value; every new grid row is filled from this
    ''' map.
    ''' </summary>
    Private MyDefaultValue As New Hashtable
    Private Cbox As MyComboBox
    Private FilterControl As Control = Nothing


#Region "Обработчики формы"

    Private Sub MyForm_EditCombobox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' 0-cb
            ' 1-SQL
            ' 2-connectid

            Dim Pars As New AdapterParameters


            ' Считываем элементы и выполняем запросы
            MyArgs = CType(sender, Form).Tag
            ' TryCast yields Nothing when the caller passed a plain ComboBox, so the filter setup
            ' below is skipped.
            Me.Cbox = TryCast(CType(sender, Form).Tag(0), MyComboBox)

            Pars.SQL = sender.Tag(1)
            Pars.ConnectionID = sender.Tag(2)
            Pars.CommandType = System.Data.CommandType.Text
            Pars.IsReadOnly = False

            Me.PageNavigator1 = Me.PageDataGrid1.PageNavigator1
            Me.PageDataGrid1.LoadRecordSource(Pars.ConnectionID, Pars.SQL, Pars.CommandType, Pars.IsReadOnly, True)
            Me.PageNavigator1.WaitLoading()

            'отображаем вторую кнопку
            Me.PageNavigator1.SetDefaultButtons(False, True, True, True, False, False, False, True, True)
            ' OK saves and fills the calling list again.
            Me.PageNavigator1.SetButtonEvent("butOK", AddressOf But_OKClick)
            Me.PageNavigator1.MyEditor.FieldID = Me.PageNavigator1.Parameters.MyAdapter.GetRowKey()
            Me.PageNavigator1.MyEditor.MainTable = Me.PageNavigator1.Parameters.MyAdapter.CurrentMainTable

            ' Removing the handler first means Load never leaves two subscriptions, so each new
            ' row is filled only once.
            RemoveHandler Me.PageDataGrid1.DataGridView1.DefaultValuesNeeded, AddressOf DataGridView1_DefaultValuesNeeded
            AddHandler Me.PageDataGrid1.DataGridView1.DefaultValuesNeeded, AddressOf DataGridView1_DefaultValuesNeeded
            AddHandler Me.PageDataGrid1.DataGridView1.RowsRemoved, AddressOf DataGridView1_RowsRemoved


            'Предварительная загрузке поиска
            Dim S As String
            ' A plain ComboBox (MyForm.GetContextMenu) has no filter control.
            If Me.Cbox IsNot Nothing Then S = Me.Cbox.My_Filter
            ' When Cbox is Nothing, S stays Nothing, which VB treats as equal to "", so GroupID is
            ' hidden.
            If S <> "" Then
                Dim Frm As Form = Me.Cbox.FindForm
                Me.FilterControl = INIT.FindControl(Frm.Controls, S)

                If Not Me.FilterControl Is Nothing Then
                    If TypeOf Me.FilterControl Is TextBox Then
                        ' The filtered value becomes the default for new rows, so added rows stay
                        ' inside the current group.
                        Me.MyDefaultValue.Add(S, Me.FilterControl.Text)

                        Dim BS As New ArrayList
                        ' Text that is not a number makes CInt throw, and the Catch block below
                        ' shows the message.
                        BS.Add(New FilterList(CInt(Me.FilterControl.Text), S))
                        ' Предварительная  загрузка поиска
                        Me.GroupID.DataSource = BS
                        Me.GroupID.DisplayMember = "Name"
                        Me.GroupID.ValueMember = "id"
                        Me.GroupID.SelectedItem = BS(0)
                    ElseIf TypeOf Me.FilterControl Is ComboBox Then
                        Dim tmp As ComboBox = Me.FilterControl
                        ' For a combobox the selected value is used, not the shown text.
                        Me.MyDefaultValue.Add(S, CType(Me.FilterControl, ComboBox).SelectedValue)

                        ' GroupID reuses the caller's list and selection, so both show the same
                        ' groups.
                        Me.GroupID.DataSource = tmp.DataSource
                        Me.GroupID.DisplayMember = tmp.DisplayMember
                        Me.GroupID.ValueMember = tmp.ValueMember
                        Me.GroupID.SelectedValue = tmp.SelectedValue
                    End If
                Else
                    Me.GroupID.Visible = False

                End If
            Else
                Me.GroupID.Visible = False
            End If


        Catch ex As System.Exception
            MsgBox(ex.Message.ToString())

        End Try
    End Sub


    ''' <summary>
    ''' Single-item list source for GroupID when the filter control is a TextBox, so only that one
    ''' group can be chosen.
    ''' </summary>
    Public Class FilterList

        Public Sub New(ByVal KeyID As Integer, ByVal DisplayValue As String)
            Me.ID = KeyID
            Me.Name = DisplayValue
        End Sub


        Private _id As Integer
        Public Property ID() As Integer
            Get
                Return Me._id
            End Get
            Set(ByVal Value As Integer)
                Me._id = Value
            End Set
        End Property

        Private _Name As String
        Public Property Name() As String
            Get
                Return Me._Name
            End Get
            Set(ByVal Value As String)
                Me._Name = Value
            End Set
        End Property

    End Class


    ''' <summary>
    ''' Runs when the user starts a new row; fills in each column found in MyDefaultValue.
    ''' </summary>
    Private Sub DataGridView1_DefaultValuesNeeded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs)
        Dim dataGridView1 As DataGridView = CType(sender, DataGridView)
        Dim FieldName As String

        For Each FieldName In Me.MyDefaultValue.Keys
            If dataGridView1.Columns.Contains(FieldName) Then
                e.Row.Cells(FieldName).Value = Me.MyDefaultValue(FieldName)
                ' Locks the column so the default value cannot be changed in the grid.
                dataGridView1.Columns(FieldName).ReadOnly = True
            End If
        Next
    End Sub


    Private Sub But_OKClick()
        ' Saves before refilling, so the combobox query sees the edited rows.
        Me.PageNavigator1.Record_Save1()

        Dim Grid As ComboBox = Me.MyArgs(0)
        ' The new list stands on its first row: the value chosen in the list is set again.
        Dim Value As Object = Grid.SelectedValue
        Fill.Combobox(Grid, Me.MyArgs(1), Me.MyArgs(2), True, False)
        Grid.SelectedValue = Value
        Me.PageNavigator1.CloseParentForm()
    End Sub

    Private Sub But_CancelClick()
        Me.PageNavigator1.CloseParentForm()
    End Sub

#End Region


    Private Sub FindText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FindText.TextChanged
        Me.SetFilter()
    End Sub


    ''' <summary>
    ''' Rebuilds the grid's row filter from the search text plus the chosen group.
    ''' </summary>
    Private Sub SetFilter()
        Dim sRowFilter As String = ""
        Dim ds As DataSet = Me.PageDataGrid1.PageNavigator1.Parameters.DataSet

        ' Gives the text part of the filter; it may be empty.
        sRowFilter = FilterCode.GetFilterByText(Me.PageDataGrid1.DataGridView1, Me.FindText.Text)

        'ключевое поле должно быть типа integer
        If Not Me.FilterControl Is Nothing And Not Me.GroupID.SelectedValue Is Nothing Then

            'вставляем фильтрацию  (AND) по выбранному полю  - CategoryID
            'не делаем фильтрацию по выбранной строке  "Всё"
            If sRowFilter <> "" Then
                sRowFilter &= " AND "
            End If

            ' A FilterList item always adds its ID as a condition, since it is the only item in
            ' the list.
            If TypeOf Me.GroupID.SelectedItem Is FilterList Then
                Dim tmp As FilterList = Me.GroupID.SelectedItem
                sRowFilter &= "([" & Me.FilterControl.Name & "]=" & tmp.ID & ")"
            Else
                If Me.GroupID.SelectedIndex <> 0 Then
                    ' Example: text filter F, a filter control named CategoryID and selected value
                    ' 3 give "F AND ([CategoryID]=3)".
                    sRowFilter &= "([" & Me.FilterControl.Name & "]=" & Me.GroupID.SelectedValue & ")"
                End If
            End If
        End If
        ' The filter goes on the default view of the first table, which the grid shows.
        ds.Tables(0).DefaultView.RowFilter = sRowFilter
    End Sub

    Private Sub DataGridView1_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs)
        ' Applies the filter again after rows are deleted, so the view stays limited to the same
        ' rows.
        SetFilter()
    End Sub

    Private Sub GroupID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupID.SelectedIndexChanged
        Me.SetFilter()
    End Sub


End Class
