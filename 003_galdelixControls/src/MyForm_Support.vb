' Sets up a support-record form: on load it binds the form to its data, fills the category list
' from every menu, wires the report button and loads the correspondence tab. Edit handlers stamp
' DateModified with the current time. The status and rating handlers act only while their control
' has focus, so refills during binding leave the record alone.
Imports galdelix.Core

Public Class MyForm_Support

    Private Sub formDefault_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Try
            Try
                ' Each later step runs only if every earlier one succeeds; the first exception
                ' skips the rest and shows a critical message box.
                MyForm.SetFormDataSource(Me)

                '1. Заполняем список категорий
                SetComboboxCategory()

                '2. Назначаем обработчик кнопки отчётов
                Me.PageNavigator1.SetButtonEvent("butReport", AddressOf but_Report)

                '3. Настраиваем кнопки навигатора
                ProjectID_SelectedIndexChanged(Nothing, Nothing)

                '4. Подгружаем вкладку переписки
                MyForm.LoadTabPages(Me.Panel_Message, New String() {"Переписка"}, Nothing)
            Catch ex As Exception
                MsgBox(ex.Message.ToString, MsgBoxStyle.Critical, "MyForm_Support.formDefault_Load")
            Finally
            End Try
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, Nothing)
        End Try

    End Sub

    Private Sub SetComboboxCategory()
        Dim T As Object = FindControl(Me.Controls, "Category")
        ' And does not short-circuit, so both tests run; TypeOf on Nothing gives False, so a
        ' missing control skips the setup.
        If T IsNot Nothing And TypeOf (T) Is ComboBox Then
            Dim c As ComboBox = T
            Me.DataBindings.Clear()
            c.DisplayMember = "Key"
            c.ValueMember = "Value"
            ' Selecting an item writes its text into the Category column of the navigator's
            ' binding source.
            c.DataBindings.Add("Text", Me.PageNavigator1.BindingSource1, "Category")
            For Each v As Menus In AllMenu
                ' Key and value are the same string, e.g. a menu named Sales gives
                ' "Sales\Интерфейс" for both.
                Dim p As String = v.MenuName & "\Интерфейс"
                c.Items.Add(New DictionaryEntry(p, p))
            Next
        End If
    End Sub

    Private Sub but_Report(sender As Object, e As System.EventArgs)
        ' Tag is expected to hold an object array, which is passed on unchanged.
        Dim arr As Object() = Me.Tag
        Call MyEvents.OpenFormByTag("Form_OpenReports", arr)
    End Sub

    Private Sub ButAccess_Click(sender As Object, e As System.EventArgs)
    End Sub

    Private Sub StatusID_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles StatusID.SelectedIndexChanged
        If Me.StatusID.Focused Then 'Это обязательно, чтобы срабатывало при изменении пользователем, а не при программном перезаполнении через события!
            Call SetDateModified()
            ' Value 1 sets DateClosed to today's date with no time part, and 0 sets it to DBNull.
            ' Any other value leaves DateClosed as it was.
            If (Me.StatusID.SelectedValue = 1) Then
                Me.DateClosed.Value = Now.Date
            ElseIf (Me.StatusID.SelectedValue = 0) Then
                Me.DateClosed.Value = DBNull.Value
            End If
        End If
    End Sub

    Private Sub SetDateModified()
        ' Now() keeps the time of day, unlike the date-only DateClosed.
        Me.DateModified.Value = Now()
    End Sub

    Private Sub Category_ModifiedChanged(sender As Object, e As System.EventArgs)
        Call SetDateModified()
    End Sub

    Private Sub Notes_ModifiedChanged(sender As Object, e As System.EventArgs) Handles Notes.ModifiedChanged
        Call SetDateModified()
    End Sub

    Private Sub TicketID_ModifiedChanged(sender As Object, e As System.EventArgs)
        Call SetDateModified()
    End Sub

    Private Sub RatingID_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles RatingID.SelectedIndexChanged
        ' Same focus guard as StatusID, so binding refills do not count as edits.
        If Me.RatingID.Focused Then
            Call SetDateModified()
        End If
    End Sub

    Private Sub ProjectID_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ProjectID.SelectedIndexChanged
        ' Sender is not used, which is why the load handler can call this with Nothing.
        Me.PageNavigator1.SetDefaultButtons(False, True, True, False, False, False, True, False, True)

    End Sub

    Private Sub SetComboboxAutoCompleteMode(sender As Object, e As EventArgs)
        Dim _this As ComboBox = CType(sender, ComboBox)
        If _this.Items.Count > 0 Then
            ' Set up the values to be added from the combo box items.
            Dim comboSource As New AutoCompleteStringCollection()
            Dim items As DataRowView
            For Each items In _this.Items
                ' Each item must be a DataRowView; the text comes from the row's second column
                ' (index 1).
                comboSource.Add(items.Row.Item(1))
            Next
            _this.MaxDropDownItems = 20
            ' Set the AutoCompleteMode to SuggestAppend and the
            ' AutoCompleteSource property to CustomSource.
            _this.AutoCompleteMode = AutoCompleteMode.SuggestAppend
            _this.AutoCompleteSource = AutoCompleteSource.CustomSource
            ' Set the AutoCompleteCustomSource to the
            ' AutoCompleteStringCollection created earlier.
            _this.AutoCompleteCustomSource = comboSource
        Else
            'Ничего не делаем, т.к. уже привязаны готовые значения
        End If
    End Sub


End Class
