' A user control that lists the rows of one table that match a value taken from a control on the
' parent form, and lets the user add and save rows in an embedded paged grid. LoadTable stores the
' table settings and checks the filter value, the table name and the query. It then sets up the
' grid's editor, buttons and event handlers and loads the query. The SQL property builds that
' query the first time it is read and caches it. GetValue reads a parent-form control's text by
' name and supplies both the filter value in the query and the defaults for new rows.
Option Compare Text
Imports galdelix.Core
Public Class formDefaultSub
    Dim MainTable As String = ""
    Dim MainTableKey As String = ""
    Dim FilterID As String = ""
    Dim FormNameEdit As String = ""
    Dim OrderBy As String = ""
    ''' <summary>
    ''' Maps a grid column name to the name of a parent-form control. Each new row gets that
    ''' control's current text in that column.
    ''' </summary>
    Public DefaultValues As New Collections.Hashtable
    Dim _SQL As String = ""
    Dim _ConnectionID As Integer = -1

    Public Property SQL() As String
        Get
            ' The query is built only while _SQL is empty, so later changes to MainTable, FilterID
            ' or the filter control's text are ignored. For example, table Orders, FilterID
            ' CustomerID, control text 42 and OrderBy Date give SELECT * FROM [Orders] WHERE
            ' CustomerID=42 ORDER BY Date.
            If _SQL = "" And MainTable <> "" Then
                _SQL = "SELECT * FROM [" & MainTable & "] WHERE " & FilterID & "=" & SqlLiteral(GetValue(FilterID)) _
                & IIf(OrderBy <> "", " ORDER BY " & OrderBy, "")
            End If
            Return _SQL
        End Get
        Set(ByVal value As String)
            _SQL = value
        End Set
    End Property

    ''' <summary>
    ''' The number has to print back exactly as given to stay unquoted: "42" stays 42, but "042" and
    ''' "1,000" print as 42 and 1000, so they are quoted.
    ''' </summary>
    Private Shared Function SqlLiteral(ByVal value As String) As String
        Dim number As Decimal
        ' Values already written as invariant-culture numbers go in with no quotes. Anything else
        ' is quoted, with single quotes doubled, so O'Brien becomes 'O''Brien'.
        If Decimal.TryParse(value, System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.InvariantCulture, number) _
            AndAlso number.ToString(System.Globalization.CultureInfo.InvariantCulture) = value Then
            Return number.ToString(System.Globalization.CultureInfo.InvariantCulture)
        End If
        Return "'" & Replace(value, "'", "''") & "'"
    End Function

    Public Property ConnectionID() As String
        Get
            ' -1 means no connection was set, so the current menu's connection is used when there
            ' is one. Otherwise the value goes out as a string, and the setter converts any value
            ' it gets to Integer.
            If Not CurrentMenu Is Nothing AndAlso _ConnectionID = -1 Then
                Return CurrentMenu.ConnectionID
            Else
                Return _ConnectionID
            End If
        End Get
        Set(ByVal value As String)
            _ConnectionID = value
        End Set
    End Property

    Public Overridable Sub LoadTable(ByVal MainTable1 As String, ByVal MainTableKey1 As String, ByVal FilterID1 As String, Optional ByVal OrderBy1 As String = "", Optional ByVal FormNameEdit1 As String = "-")
        MainTable = MainTable1
        MainTableKey = MainTableKey1
        FilterID = FilterID1
        FormNameEdit = FormNameEdit1
        OrderBy = OrderBy1
        Try
            ' A missing control also stops here, because GetValue then returns Nothing, which VB
            ' compares equal to "".
            Dim FilterValue As String = GetValue(FilterID)
            If FilterValue = "" Then
                MsgBox("В главной форме не определен параметр: " & FilterID, MsgBoxStyle.Critical)
                Exit Sub
            End If
            If MainTable = "" Then
                MsgBox("В форме не определен параметр главной таблицы: " & FilterID, MsgBoxStyle.Critical)
                Exit Sub
            End If
            ' Reading SQL here builds and caches the query from the settings just stored.
            If SQL = "" Then
                MsgBox("Не определен запрос к базе данных SQL", MsgBoxStyle.Critical)
                Exit Sub
            End If

            With PageDataGrid1.PageNavigator1.MyEditor
                .MainTable = MainTable
                .FieldID = MainTableKey
                .FormControlName = ""
                .FormNameEdit = FormNameEdit1
                .IsDataGridView = True
            End With
            PageDataGrid1.PageNavigator1.PageNavigatorPager1.Pager_Exists = False
            PageDataGrid1.PageNavigator1.SetDefaultButtons(True, True, False, True, True, False, False, True, False)
            ' These handlers are attached on every call.
            AddHandler PageDataGrid1.DataGridView1.DefaultValuesNeeded, AddressOf Me.DataGridView1_DefaultValuesNeeded
            AddHandler PageDataGrid1.DataGridView1.DataError, AddressOf Me.DataGridView1_DataError
            PageDataGrid1.PageNavigator1.SetButtonEvent("butOK", New System.EventHandler(AddressOf ButOK_Click))
            PageDataGrid1.PageNavigator1.SetButtonEvent("butAdd", New System.EventHandler(AddressOf ButAdd_Click))
            ' Columns are set up from the table before the rows are loaded into them.
            PageDataGrid1.DataGridView1_SetColumns(MainTable)
            PageDataGrid1.LoadRecordSource(ConnectionID, SQL, CommandType.Text, False, True)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)

        End Try
    End Sub

    Private Sub ButAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        With PageDataGrid1
            .DataGridView1.ClearSelection()
            ' Uses the last row, which is the new-row line when adding is allowed. With no rows or
            ' fewer than four columns nothing is selected.
            Dim row As Integer = .DataGridView1.Rows.Count - 1
            Dim col As Integer = 3
            ' Guard so that indexing a missing row or column cannot throw.
            If row < 0 OrElse col >= .DataGridView1.Columns.Count Then Exit Sub
            .DataGridView1.Rows(row).Cells(col).Selected = True
            .DataGridView1.FirstDisplayedScrollingRowIndex = row
        End With
    End Sub

    Private Sub ButOK_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        PageDataGrid1.PageNavigator1.Record_Save1()
        ' Shown whenever Record_Save1 returns without throwing.
        MsgBox("Данные сохранены!", MsgBoxStyle.Information)
    End Sub

    Public Overridable Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
        ' Row or column index -1 means a header cell, which has no value to flag.
        If e.ColumnIndex = -1 Or e.RowIndex = -1 Then Exit Sub
        ' Only combo-box columns are marked and cancelled. Errors in other columns are left as
        ' raised.
        If TypeOf sender.Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then
            sender.Rows(e.RowIndex).ErrorText = "Пожалуйста, выберите другое значение"
            e.Cancel = True
            e.ThrowException = False
        End If
    End Sub
    Public Overridable Sub DataGridView1_DefaultValuesNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs)
        Try
            If FilterID <> "" Then
                ' Stamps each new row with the filter value so it belongs to the current parent
                ' record.
                e.Row.Cells(FilterID).Value = GetValue(FilterID)
            End If
            If Not DefaultValues Is Nothing Then
                For Each key As String In DefaultValues.Keys
                    ' A key with no matching column throws, and the empty Catch then skips the
                    ' remaining keys without any notice.
                    e.Row.Cells(key).Value = GetValue(DefaultValues(key))
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Overloads Function GetValue(ByVal fld As String) As String
        Dim rez As String
        Try
            ' Returns Nothing when no control matches or the lookup throws, for example when there
            ' is no parent form.
            Dim ctrl As System.Windows.Forms.Control = INIT.FindControl(Me.ParentForm.Controls, fld)
            If Not ctrl Is Nothing Then
                rez = ctrl.Text
            End If
        Catch ex As Exception
        End Try
        Return rez
    End Function

End Class
