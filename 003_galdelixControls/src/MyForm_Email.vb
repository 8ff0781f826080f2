' Edits and sends one email record from the КЛИЕНТЫ_Сообщения_Email table. InitForm binds the form
' either to a parent navigator's record source, positioned on the parent's current row by EmailID,
' or to the whole table. It wires OK to SendEmail and Cancel to but_Cancel, parses the recipient
' text into EmailALL and fills defaults. EmailALL is the shared recipient list: InitForm and
' SetValues fill it, Load_EmailALL shows it in the grid, and SendEmail rebuilds the recipient text
' from it, sends, saves and refreshes the parent. Option Compare Text makes every string "=" and
' "<>" here case-insensitive, including the command checks.
Option Compare Text
Imports galdelix.Core

Public Class MyForm_Email
    ''' <summary>
    ''' Holds EmailList items built as (IsOn, address, note). It is only cleared in the "Edit"
    ''' branch of InitForm, and SetValues appends to it, so repeated calls accumulate entries.
    ''' </summary>
    Public EmailALL As New ArrayList
    Public Parent_Navigator As PageNavigator
    Public Parent_CurrentRow As DataRow
    Public Parent_DataViewGrid As DataGridView
    Public Parent_Parameters As AdapterParameters
    Public Parent_Command As String = ""
    ''' <summary>
    ''' Stays -1 until InitForm copies the connection of the current menu.
    ''' </summary>
    Public ConnectionID As Integer = -1
    ''' <summary>
    ''' When set, Debug_Print hands each [caption, text] pair to this callback instead of writing to
    ''' the log.
    ''' </summary>
    Public funReturnResult As Func(Of String(), String)


    ''' <summary>
    ''' The form's Tag is expected to hold the args array; it is passed late-bound, so a Tag of
    ''' another type fails at run time.
    ''' </summary>
    Public Overridable Sub formDefault_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        InitForm(sender.tag)
    End Sub
    ''' <summary>
    ''' args(0) is the parent navigator or Nothing, and args(1) is a command such as "AddNew",
    ''' "Edit" or "Copy". Returns True only when every setup step completes; a Nothing args array
    ''' returns False before anything is loaded.
    ''' </summary>
    Function InitForm(args() As Object, Optional funReturnResult1 As Func(Of String(), String) = Nothing) As Boolean
        Dim result As Boolean = False
        ' Overwritten on every call, so a call without the callback sends later messages back to
        ' the log.
        funReturnResult = funReturnResult1
        Debug_Print("MyForm_Email.InitForm", "Начало")
        If args Is Nothing Then Exit Function

        Me.ConnectionID = galdelix.Core.INIT.CurrentMenu.ConnectionID

        Me.ShowProgress()
        Try
            'Если запускаем форму из налигатора
            '-----------------------------------
            Parent_Navigator = args(0)
            Parent_Command = args(1)
            Dim result_Edit As Boolean = True
            If Parent_Navigator IsNot Nothing Then
                'Читаем данные
                '-------------
                Debug_Print("MyForm_Email.InitForm", "Читаем данные по таблице")
                ' The cast needs a current row in the parent; if there is none, the exception goes
                ' to the Catch and the form stays half set up.
                Parent_CurrentRow = DirectCast(Parent_Navigator.BindingSource1.Current, DataRowView).Row
                Parent_DataViewGrid = Parent_Navigator.DataGridView1
                Parent_Parameters = Parent_Navigator.Parameters
                Me.PageNavigator1.LoadRecordSource(Parent_Parameters)
                Me.PageNavigator1.WaitLoading()
                'Устанавливаем ReadOnly
                result_Edit = Parent_Parameters.IsReadOnly
            Else
                'Если форма запускаем сама по себе
                '---------------------------------
                Debug_Print("MyForm_Email.InitForm", "Загружаем все сообщения по Email")
                ' Standalone mode loads every row of the table.
                Me.PageNavigator1.LoadRecordSource(Me.ConnectionID, "SELECT * FROM [КЛИЕНТЫ_Сообщения_Email]")
                Me.PageNavigator1.WaitLoading()
                ' Only standalone mode adds the new row here. With a parent, the row is located by
                ' EmailID further down.
                If Parent_Command = "AddNew" Then
                    Me.PageNavigator1.Record_AddNew()
                    result_Edit = False
                End If
            End If

            Debug_Print("MyForm_Email.InitForm", "Настраиваем навигацию")
            ' The second argument is the negation of result_Edit: a read-only parent gives False,
            ' and a standalone "AddNew" gives True.
            PageNavigator1.SetDefaultButtons(False, Not result_Edit, True)
            ' OK sends the message; the record is saved only inside SendEmail after a successful
            ' send.
            PageNavigator1.SetButtonEvent("butOK", AddressOf SendEmail)
            PageNavigator1.SetButtonEvent("butCancel", AddressOf but_Cancel)

            Debug_Print("MyForm_Email.InitForm", "Настраиваем управляющие элементы")
            galdelix.Controls.MyForm.RowSource(Me.Controls, Me.ConnectionID)


            If Parent_Navigator IsNot Nothing Then
                ' Запись ищется по коду: каталог после добавления отфильтрован по новой записи, и её
                ' позиция в каталоге не та, что в полном списке формы.
                PageNavigator1.BindingSource1.Position = PageNavigator1.BindingSource1.Find("EmailID", Parent_CurrentRow("EmailID"))
            End If

            Debug_Print("MyForm_Email.InitForm", "Разбираем адреса")
            If Parent_Command = "Edit" Then
                EmailALL.Clear()
                Dim items As String() = Split(Кому.Text, ";")
                For Each item As String In items
                    Dim arr() As String = System.Text.RegularExpressions.Regex.Split(item, "<|>")
                    If arr.Length = 3 Then
                        EmailALL.Add(New EmailList(True, arr(1), arr(0)))
                    Else
                        EmailALL.Add(New EmailList(True, item, ""))
                    End If
                Next
                Load_EmailALL()
            End If

            Debug_Print("MyForm_Email.InitForm", "Настраиваем значения по умолчанию")
            ' SetValues runs for a record with no sender yet, such as the new row that the
            ' catalog's Add opens with "edit", and appends its default recipient to EmailALL. It
            ' also resets the date, sender, subject and text.
            If Parent_Command <> "Edit" OrElse ОтКого.Text = "" Then SetValues()

            Debug_Print("MyForm_Email.InitForm", "Заполняем список файлами")
            ' Offers only .xls files from the Архив folder, relative to the current working
            ' directory, as the attachment.
            galdelix.Core.Fill.Files(Файл, ".\Архив", New String() {"*.xls"})

            Me.ShowProgress(False)
            result = True
        Catch ex As Exception
            Me.ShowProgress(False)
            Debug_Print("MyForm_Email.InitForm", ex.Message, True)
        End Try
        Return result
    End Function

    Public Overridable Sub SetValues()
        Try

            Дата.Value = Now

            ОтКого.Text = "sender@mail.example"
            Заголовок.Text = "Введите заголовок ... "
            Сообщение.Text = "Введите сообщение ..."

            ' Adds to the list rather than replacing it, so after an Edit parse the default
            ' recipient follows the parsed ones.
            EmailALL.Add(New EmailList(True, "sender@mail.example", "Тестовый Получатель"))
            Load_EmailALL()

        Catch ex As Exception
            Debug_Print("SetValues", ex.Message, True)
        End Try
    End Sub

    Sub Load_EmailALL()
        Try
            If PageDataGrid1 IsNot Nothing Then
                With PageDataGrid1
                    ' Автоширина колонок из дизайнера выключена, как в PageDataGrid.Setting: под Mono привязка
                    ' списка к сетке с DisplayedCells падает на строке для новой записи. Сетка отвязывается
                    ' до новой загрузки: под Mono смена списка под привязанной сеткой падает ("list position").
                    .DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
                    .DataGridView1.DataSource = Nothing
                    .LoadRecordSource(EmailALL, False)
                    ' The column names must match the EmailList property names. If a column is
                    ' missing, the exception is only logged.
                    .DataGridView1.Columns("IsOn").HeaderText = "Включить"
                    .DataGridView1.Columns("Email").HeaderText = "Адрес почты"
                    .DataGridView1.Columns("Notes").HeaderText = "Комментарий"
                End With
            End If

        Catch ex As Exception
            Debug_Print("Load_EmailALL", ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the existing maximum EmailID, not the next one, so an empty table and a table whose
    ''' maximum is 1 both give 1. On error it shows a message box whatever INIT.AllArgs holds.
    ''' </summary>
    Shared Function GetMaxEmailID() As Integer
        Dim ID As Integer = 1
        Try
            Dim ds As System.Data.DataSet = galdelix.Core.INIT.GetDataset("SELECT Max([EmailID]) FROM [КЛИЕНТЫ_Сообщения_Email]", CommandType.Text, galdelix.Core.INIT.CurrentMenu.ConnectionID)
            ' MAX over an empty table returns one row holding NULL, which the DBNull test catches.
            If ds IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 AndAlso Not IsDBNull(ds.Tables(0).Rows(0).Item(0)) Then
                ID = ds.Tables(0).Rows(0).Item(0)
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return ID
    End Function
    '========================================================
    ' Отправка рассылки
    '========================================================
    Public Overridable Function SendEmail() As String
        Dim result As String = ""
        Try

            Debug_Print("SendEmail. ", "Начало")
            If Not IsEmail(ОтКого.Text) Then
                Debug_Print("SendEmail. ", "Укажите в поле 'От кого' правильный Email!", True)
                Return result
            End If
            Me.ShowProgress()

            With PageEmailSMS1
                ' Reloads the mail settings and pumps pending UI messages before IsSettingEmail is
                ' read. If that flag is False, nothing is sent and no message is shown.
                .ReLoad()
                System.Windows.Forms.Application.DoEvents()
                If .IsSettingEmail Then
                    Dim dr As DataRow = DirectCast(PageNavigator1.BindingSource1.Current, DataRowView).Row
                    dr.BeginEdit()

                    'Собираем список email адресов
                    '-----------------------------
                    Debug_Print("SendEmail. ", "Список получателей рассылки")
                    Кому.Text = ""
                    For Each item As EmailList In EmailALL
                        If item.IsOn And IsEmail(item.Email) Then
                            If Кому.Text <> "" Then Кому.Text &= ";"
                            If item.Notes = "" Then
                                Кому.Text &= item.Email
                            Else
                                Кому.Text &= item.Notes & "<" & item.Email & ">"
                            End If
                        End If
                    Next

                    'Отправка рассылки
                    '-----------------
                    If Кому.Text = "" Then
                        Me.Cursor = Cursors.Default
                        ShowProgress(False)
                        Dim s As String = "Укажите получателей письма и правильные Email адреса!"
                        Debug_Print("SendEmail. ", s, True)
                        Return result
                    End If

                    'Рассылка
                    '--------
                    Dim objClientSMS As Email
                    ' An unchecked SMTP box sends through the Exchange server setting; a checked
                    ' one uses the user name, password, port and host.
                    If Not .Email_Is_SMTP.Checked Then
                        objClientSMS = New Email(.Email_ExchangeServer.Text)
                    Else
                        objClientSMS = New Email(.Email_ServerUserName.Text, .Email_ServerPassword.Text, .Email_ServerPort.Text, .Email_ServerHost.Text)
                    End If
                    Dim s2 As String = objClientSMS.SendEmail(ОтКого.Text, Кому.Text, Заголовок.Text, Сообщение.Text, "Отправка сообщения " & EmailID.Text, Файл.SelectedValue)

                    result = s2
                    ' An empty string from Email.SendEmail is treated as success.
                    If s2 = "" Then
                        s2 = "OK. Письмо отправлено"
                        SetText(Статус, s2)
                        Debug_Print("SendEmail. ", s2, False)
                        'Сохраняем отправленное сообщение
                        If PageNavigator1.Record_Save(True) Then
                            If Parent_Navigator IsNot Nothing Then
                                Parent_Navigator.Record_Refresh(PageNavigator1.Parameters.MyAdapter.CurrentPosition)
                            End If
                            Me.Close()
                        End If
                    Else
                        Debug_Print("SendEmail. ", s2, True)
                        SetText(Статус, s2)
                        Me.ShowProgress(False)
                    End If
                End If
            End With
            Me.ShowProgress(False)
            Debug_Print("SendEmail", "Конец")
        Catch ex As Exception
            Me.ShowProgress(False)
            Debug_Print("SendEmail", ex.ToString, True)
        End Try
        Return result
    End Function


    Private Delegate Sub SetTextCallback(ByVal control As Control, ByVal Text As String)
    ''' <summary>
    ''' When called off the UI thread, it queues itself onto the form's thread with BeginInvoke and
    ''' returns without waiting. The queued call then sets the text directly.
    ''' </summary>
    Public Sub SetText(ByVal control As Control, ByVal Text As String)
        Try
            If control.InvokeRequired Then
                Dim d As New SetTextCallback(AddressOf SetText)
                Me.BeginInvoke(d, New Object() {control, Text})
            Else
                control.Text = Text
            End If
        Catch ex As Exception
            Debug_Print("SendEmail", ex.ToString, True)
        End Try
    End Sub
    Private Function IsEmail(ByVal Email As String) As Boolean
        ' An empty address is rejected before the regex runs. A "Name<addr>" string also fails
        ' because "<" is not allowed, so only bare addresses pass.
        If Email = "" Then Return False
        ' The domain must contain at least one dot, so "a@localhost" fails. "+" is allowed only
        ' before the "@".
        If Not System.Text.RegularExpressions.Regex.IsMatch(Email, "^([\w+-]+\.)*?[\w+-]+@[\w-]+\.([\w-]+\.)*?[\w]+$") Then
            Return False
        End If
        Return True
    End Function
    Private Sub GroupTabs_SelectedIndexChanged(sender As Object, e As EventArgs) Handles GroupTabs.SelectedIndexChanged
        ' The navigation panel is shown only on the first tab.
        PanelNavigation.Visible = (GroupTabs.SelectedIndex = 0)
    End Sub

    Overridable Sub but_Cancel()
        Try
            ' For a new or copied record, the unsaved row is cancelled and removed, and the parent
            ' is cancelled too, so it does not keep an empty record. For "Edit", the form just
            ' closes.
            If Parent_Command = "AddNew" Or Parent_Command = "Copy" Then
                'Отменяем сохранение
                PageNavigator1.Record_Cancel()
                'Удаляем страницу
                If PageNavigator1.BindingSource1.Current IsNot Nothing Then
                    PageNavigator1.BindingSource1.RemoveCurrent()
                    If Parent_Navigator IsNot Nothing Then Parent_Navigator.Record_Cancel()
                End If
            End If
        Catch ex As Exception
            Debug_Print("but_Cancel. ", ex.ToString, True)
        End Try
        Me.Close()

    End Sub

    Private Sub РассылкаID_SelectedIndexChanged(sender As Object, e As EventArgs) Handles РассылкаID.SelectedIndexChanged
        Try
            ' SelectedValue is converted implicitly to Integer. A failed conversion falls into the
            ' Catch and loads list 0.
            If РассылкаID.SelectedValue IsNot Nothing Then LoadEmailUsers(РассылкаID.SelectedValue)
        Catch ex As Exception
            LoadEmailUsers(0)
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing here; derived forms override it to fill recipients for the selected mailing.
    ''' </summary>
    Overridable Sub LoadEmailUsers(ListID As Integer)

    End Sub
    ''' <summary>
    ''' The callback and the log are used in turn, never both. A message box is added only for
    ''' errors, and only while INIT.AllArgs is empty.
    ''' </summary>
    Sub Debug_Print(caption As String, text As String, Optional IsError As Boolean = False)
        If funReturnResult IsNot Nothing Then
            'Если обращение к ф-ии чеоез InitForm
            funReturnResult.Invoke(New String() {caption, text})
        Else
            galdelix.Core.Log.Debug(caption + " " + text, 1)
        End If
        If IsError Then
            If INIT.AllArgs.Count = 0 Then
                MsgBox(text, MsgBoxStyle.Critical, caption)
            End If
        End If
    End Sub

    Sub ShowProgress(Optional IsVisible As Boolean = True)
        ' Shows the progress indicator under the same INIT.AllArgs condition as the error boxes.
        If INIT.AllArgs.Count = 0 Then MyForm.ShowProgress(Me, IsVisible)
    End Sub

    Private Sub MyForm_Email_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Clears the indicator on every close path, including Me.Close inside SendEmail and
        ' but_Cancel.
        Me.ShowProgress(False)
    End Sub

End Class
