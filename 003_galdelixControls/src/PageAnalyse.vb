' Shows the accounting analysis postings for one parent record and menu in a paged grid, and lets
' the user add rows either directly in the grid or by picking template entries in a selection
' form. LoadTable must run first: it stores ParentID and MenuID, loads the filtered rows and wires
' the navigator and default-value handlers. Both kinds of new row reuse those two IDs. The debit
' and credit account columns use a dotted display format, which is removed while a cell is being
' edited. With Option Compare Text, column-name checks ignore case.
Option Compare Text

Public Class PageAnalyse
    Dim MyMenu As Core.Menus
    ''' <summary>
    ''' Set only by LoadTable from its arguments; used as the filter and copied into every new row.
    ''' </summary>
    Dim ParentID As Integer
    Dim MenuID As Integer
    ''' <summary>
    ''' Applied to the seven-digit account numbers; for example, 5000000 is shown as 50.0.0000.
    ''' </summary>
    Dim DefaultFormat As String = "##\.#\.####"
    Private Sub PageProperties_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' These handlers are attached once, on the embedded grid's events, before any data is
        ' loaded.
        AddHandler Me.PageDataGrid1.DataGridView1.EditingControlShowing, AddressOf DataGridView1_EditingControlShowing
        AddHandler Me.PageDataGrid1.DataGridView1.CellBeginEdit, AddressOf DataGridView1_CellBeginEdit
        AddHandler Me.PageDataGrid1.DataGridView1.CellEndEdit, AddressOf DataGridView1_CellEndEdit

    End Sub

    Public Sub LoadTable(Optional args As Hashtable = Nothing)
        With Me.PageDataGrid1
            MyMenu = Core.INIT.MenuTagInfo("Каталог_Анализ")
            ' Both keys must be present, because their values are placed directly into the SQL
            ' text.
            If Not (args Is Nothing) Then
                Me.ParentID = args("ParentID")
                Me.MenuID = args("MenuID")
                Dim sql As String = String.Format("SELECT * FROM [АНАЛИЗ проводки] WHERE [ParentID]={0} AND [MenuID]={1}", Me.ParentID, Me.MenuID)
                .Setting(MyMenu.Tag, sql, MyMenu.ConnectionID, True, False)
            Else
                MsgBox("Аргументы для вкладки Анализ не определены!", vbCritical, "PageProperties.LoadTable")
                ' Returning here also skips the column formats and navigator setup below, so the
                ' page stays unconfigured.
                Exit Sub
            End If


            ' The columns are looked up by name, so they must exist in the query result that
            ' Setting has just loaded.
            .DataGridView1.Columns("СчетДебет").DefaultCellStyle.Format = Me.DefaultFormat
            .DataGridView1.Columns("СчетКредит").DefaultCellStyle.Format = Me.DefaultFormat


            .PageNavigator1.PageDataGrid1 = Me.PageDataGrid1
            .PageNavigator1.SetDefaultButtons(galdelix.Controls.PageNavigator.TypeView.TableOnly)
            .PageNavigator1.SetButtonEvent("butAdd", AddressOf Me.ButAdd_Click)

            .PageNavigator1.MyEditor.Type = Core.EditorParameters.TypeEditor.SearchValue

            ' Removing the handler before adding it keeps a single subscription when LoadTable is
            ' called more than once.
            RemoveHandler .DataGridView1.DefaultValuesNeeded, AddressOf Me.DefaultValuesNeeded_Row
            AddHandler .DataGridView1.DefaultValuesNeeded, AddressOf Me.DefaultValuesNeeded_Row
        End With
    End Sub

    Public Sub DefaultValuesNeeded_Row(sender As System.Object, e As System.Windows.Forms.DataGridViewRowEventArgs)
        Dim DGV As Control = DirectCast(sender, Control)

        Try
            With e
                .Row.Cells("idТипДок").Value = 0
                .Row.Cells("ParentID").Value = Me.ParentID
                .Row.Cells("MenuID").Value = Me.MenuID
                ' The next document number is one more than the DCount of ФинансыID in the
                ' postings table.
                .Row.Cells("Nдок").Value = 1 + Core.INIT.DCount("ФинансыID", "Анализ проводки", MyMenu.ConnectionID)
                .Row.Cells("Дата").Value = Now()
                .Row.Cells("Вкл").Value = True
                ' These defaults appear as 50.0.0000 and 62.0.0000 under the account format.
                .Row.Cells("СчетДебет").Value = 5000000
                .Row.Cells("СчетКредит").Value = 6200000
                .Row.Cells("Сумма").Value = 500
                .Row.Cells("Описание").Value = "Оплата по счету ..."
            End With
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "PageDataGrid.DataGridView1_DefaultValuesNeeded(sender,e)")
            Exit Sub
        End Try

    End Sub

    Private Sub DataGridView1_CellBeginEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellCancelEventArgs)
        ' Clearing the format lets the user edit the raw integer; CellEndEdit restores it
        ' afterwards.
        Me.SetFormat("")
    End Sub

    Private Sub DataGridView1_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs)
        Me.SetFormat(Me.DefaultFormat)
    End Sub

    Private Sub SetFormat(MyFormat As String)
        ' X is the column index of the current cell; only the two account columns have their
        ' format changed.
        Dim гдеМыНаходимся = PageDataGrid1.DataGridView1.CurrentCellAddress
        Dim MyColName As String = PageDataGrid1.DataGridView1.Columns(гдеМыНаходимся.X).Name
        If MyColName = "СчетДебет" Or MyColName = "СчетКредит" Then
            PageDataGrid1.DataGridView1.Columns(гдеМыНаходимся.X).DefaultCellStyle.Format = MyFormat
        End If
    End Sub

    Private Sub DataGridView1_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs)
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            Dim DTB As DataGridViewTextBoxEditingControl = TryCast(e.Control, DataGridViewTextBoxEditingControl)
            If DTB IsNot Nothing Then
                Dim гдеМыНаходимся = PageDataGrid1.DataGridView1.CurrentCellAddress
                Dim MyColName As String = PageDataGrid1.DataGridView1.Columns(гдеМыНаходимся.X).Name

                ' The text-box editing control is reused between cells, so autocomplete must be
                ' switched off for every column except Сумма.
                Select Case MyColName
                    Case "Сумма"
                        DTB.AutoCompleteMode = AutoCompleteMode.Suggest
                        DTB.AutoCompleteSource = AutoCompleteSource.CustomSource

                        Dim frmActiv = Core.INIT.FindControl(Me.FindForm.Controls, "Сумма")

                        If Not (frmActiv Is Nothing) Then
                            If DTB.AutoCompleteCustomSource.Count > 0 Then
                                DTB.AutoCompleteCustomSource.Clear()
                            End If
                            ' The suggestions are 0 and the text of the form's Сумма control with
                            ' spaces removed; the list is cleared first so that values do not pile
                            ' up across edits.
                            DTB.AutoCompleteCustomSource.AddRange(New String() {0, frmActiv.Text.Replace(" ", "")})
                        End If
                    Case Else
                        DTB.AutoCompleteMode = AutoCompleteMode.None
                End Select
            End If
        End If
    End Sub

    Private Sub ButAdd_Click(sender As Object, e As System.EventArgs)
        ' The picker lists template postings with a quantity column; its chosen rows come back
        ' through OnReturnDataTable.
        Dim frmSelect As New FormMyCombobox_Select
        With frmSelect
            .MyIsВыбор = True
            .MyIsMultiSelect = True
            .MyConnectionID = Me.MyMenu.ConnectionID
            .MySQL = "SELECT DISTINCT 0 as Выбрать,0 as Кол_во,Группа,Описание, СчетДебет as Дебет, СчетКредит as Кредит FROM [АНАЛИЗ примеры]"
        End With
        AddHandler frmSelect.OnReturnDataTable, AddressOf Me.frmSelect_OnReturnDataTable
        frmSelect.Show()
    End Sub

    ''' <summary>
    ''' Selected rows with Кол_во above zero each become one new posting. The full table is filled
    ''' so that the adapter has a schema to add rows to, and Update writes all of them in one call
    ''' before the grid is refreshed.
    ''' </summary>
    Public Sub frmSelect_OnReturnDataTable(sender As Object, Rows() As DataRow)

        Try
            Dim MyAdapter = New Core.MyAdapter
            Dim SQL As String = "SELECT * FROM [АНАЛИЗ проводки]"
            Dim da As Common.DbDataAdapter = MyAdapter.GetDbDataAdapter(SQL, CommandType.Text, Me.MyMenu.ConnectionID, False)
            ' Checked before Fill, because a failed adapter cannot be used.
            If MyAdapter.CurrentError <> "" Then
                MsgBox(MyAdapter.CurrentError, vbCritical, "PageProperties.frmSelect_OnReturnDataTable")
                Exit Sub
            End If
            Dim ds As DataSet = New DataSet()
            da.Fill(ds)

            For Each s In Rows
                If s("Кол_во") > 0 Then
                    Dim myRow As DataRow = ds.Tables(0).NewRow
                    myRow("Вкл") = True
                    myRow("Nдок") = 0
                    myRow("Дата") = Now()
                    ' Template accounts are short codes and are widened to the seven-digit form.
                    myRow("СчетДебет") = Me.ConvertKorSchet(s("Дебет"))
                    myRow("СчетКредит") = Me.ConvertKorSchet(s("Кредит"))
                    myRow("Сумма") = 0
                    myRow("Описание") = s("Описание")

                    myRow("MenuID") = Me.MenuID
                    myRow("ParentID") = Me.ParentID
                    myRow("idТипДок") = 0
                    ds.Tables(0).Rows.Add(myRow)

                End If
            Next
            Dim myTable As Integer = da.Update(ds)
            da.Dispose()
            Me.PageDataGrid1.PageNavigator1.Record_Refresh()
        Catch ex As Exception
            MsgBox(ex.Message.ToString(), vbCritical, "PageProperties.frmSelect_OnReturnDataTable")
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Codes below 100 are multiplied by 100000 (50 gives 5000000), codes from 100 to 999 by 10000
    ''' (620 gives 6200000), and codes of 1000 or more return 0.
    ''' </summary>
    Function ConvertKorSchet(Value As Int32) As Int32
        Dim Result = 0
        If Value < 100 Then
            Result = Value * 100000
        ElseIf Value < 1000 Then
            Result = Value * 10000
        End If
        Return Result
    End Function

End Class
