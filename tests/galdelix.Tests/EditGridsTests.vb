Imports galdelix.Core
Imports galdelix.Controls

''' <summary>
''' Сетки форм записи (J10, J12, J13, J21): правка строки сохраняется один раз, вход в новую строку ничего не пишет,
''' набранная новая строка сохраняется с ключами своей записи.
''' </summary>
Public Class EditGridsTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets fresh databases and a forms context in which grid loading returns to the
    ''' window thread, so forms can be opened and driven from the test.
    ''' </summary>
    Public Sub New()
        TestDb.Fresh()
        TestDb.UseFormsContext()
    End Sub

    ''' <summary>
    ''' Forms opened by a test are closed so that the next test starts with none open.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        TestDb.CloseForms()
    End Sub

    ''' <summary>
    ''' Reads connection 1 and turns each row into comma-joined values, for example "1,12,Paid", so
    ''' whole table contents compare as one string array.
    ''' </summary>
    Private Shared Function Rows(ByVal sql As String) As String()
        Return INIT.GetDataset(sql, CommandType.Text, 1).Tables(0).Rows.Cast(Of DataRow).Select(Function(r) String.Join(",", r.ItemArray)).ToArray
    End Function

    ' Пользователь переходит на ячейку (в сетке с фокусом) и, если задан текст, набирает его.
    Private Shared Sub Type(ByVal dgv As DataGridView, ByVal col As String, ByVal row As Integer, Optional ByVal text As String = Nothing)
        ' The grid gets focus first so that cell changes are handled as user input. Pump lets the
        ' handlers for leaving the previous row run, and they do the saving before the next step.
        dgv.Focus()
        dgv.CurrentCell = dgv(dgv.Columns(col).Index, row)
        Pump()
        ' Without text the call only moves the current cell, which is how the tests leave a row to
        ' make it save.
        If text Is Nothing Then Return
        ' BeginEdit(True) selects the cell text, and setting the editing control's text replaces
        ' it as typing would. The value is committed only when the cell is later left.
        dgv.BeginEdit(True)
        dgv.EditingControl.Text = text
    End Sub

    ' Вкладка формы formРезультаты первой записи каталога "Результаты контактов", как её открывает "Изменить".
    Private Shared Function ResultsTab(ByVal name As String) As TabPage
        OpenCatalog(1).PageDataGrid1.PageNavigator1.Record_Edit()
        ' The tab control is looked up among the controls of the single open formРезультаты. Pump
        ' after switching tabs lets the page build and load before it is returned.
        Dim tabs As TabControl = INIT.FindControl(Application.OpenForms.OfType(Of galdelix.formРезультаты).Single.Controls, "groupTabs")
        tabs.SelectedTab = tabs.TabPages(name)
        Pump()
        Return tabs.SelectedTab
    End Function

    <Fact>
    Public Sub J13_PageAnalyse_KeepsEditAndTypedRowOnly()
        ' The grid shows only the rows of the edited record, so grid row 1 is the new row. The
        ' second table row, "2,12,...", belongs to another record.
        Dim dgv As DataGridView = Find(Of PageDataGrid)(EditRecord(OpenCatalog(12), 0), "PageDataGrid1").DataGridView1
        Const Sql As String = "SELECT [ParentID],[MenuID],[Описание] FROM [АНАЛИЗ проводки] ORDER BY [ФинансыID]"
        ' The edit of row 0 is saved once on moving to row 1. Entering the new row adds nothing,
        ' so the table still holds two rows.
        Type(dgv, "Описание", 0, "Paid")
        Type(dgv, "Описание", 1)
        Assert.Equal({"1,12,Paid", "2,12,Оплата наличными"}, Rows(Sql))
        Type(dgv, "Описание", 0)
        ' Returning to row 0 writes nothing more. Text typed into the new row is inserted on
        ' leaving it, with ParentID 1 and MenuID 12 of the edited record.
        Type(dgv, "Описание", 1, "New")
        Type(dgv, "Описание", 0)
        Assert.Equal({"1,12,Paid", "2,12,Оплата наличными", "1,12,New"}, Rows(Sql))
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub J13_PageBank_SavesTypedAccountOfItsCompany()
        ' Record 2 has one account, so grid row 1 is the new row. Going in and out of it leaves a
        ' single row for idФирма 2.
        Dim dgv As DataGridView = Find(Of PageDataGrid)(EditRecord(OpenCatalog(11), 1), "PageDataGrid1").DataGridView1
        Const Sql As String = "SELECT [idФирма],[Счет] FROM [Каталог_Вкладка_Банки] WHERE [idФирма]=2 ORDER BY [idСчет]"
        Type(dgv, "Счет", 1)
        Type(dgv, "Счет", 0)
        Assert.Equal({"2,40802810100000000003"}, Rows(Sql))
        ' The new row is inserted on moving to row 0, and row 0's edit is saved on leaving it.
        ' Ordering by idСчет therefore shows the updated account first and the inserted one
        ' second.
        Type(dgv, "Счет", 1, "40802810200000000004")
        Type(dgv, "Счет", 0, "40802810100000000005")
        Type(dgv, "Счет", 1)
        Assert.Equal({"2,40802810100000000005", "2,40802810200000000004"}, Rows(Sql))
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub J13_PageBank_ClickFromUpperRowIntoNewRowAddsAnAccount()
        ' Record 1 has two accounts, so the new row is grid row 2.
        Dim dgv As DataGridView = Find(Of PageDataGrid)(EditRecord(OpenCatalog(11), 0), "PageDataGrid1").DataGridView1
        Type(dgv, "Счет", 0)
        ' Щелчок мышью по ячейке новой строки, как его получает сетка, затем набор.
        Dim r As Drawing.Rectangle = dgv.GetCellDisplayRectangle(dgv.Columns("Счет").Index, 2, False)
        For Each m As String In {"OnMouseDown", "OnMouseUp"}
            dgv.GetType.GetMethod(m, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dgv, {New MouseEventArgs(MouseButtons.Left, 1, r.X + 5, r.Y + 5, 0)})
        Next
        Pump()
        dgv.BeginEdit(True)
        dgv.EditingControl.Text = "40702810000000000009"
        ' Moving back to row 0 commits the typed account and inserts it with idФирма 1, after the
        ' two existing ones.
        Type(dgv, "Счет", 0)
        Assert.Equal({"1,40702810900000000001", "1,40702810500000000002", "1,40702810000000000009"}, Rows("SELECT [idФирма],[Счет] FROM [Каталог_Вкладка_Банки] WHERE [idФирма]=1 ORDER BY [idСчет]"))
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub J12_PageProperties_SavesTypedPropertyOfTheRecord()
        Dim page As TabPage = ResultsTab("Свойства")
        Dim dgv As DataGridView = Find(Of PageDataGrid)(page, "PageDataGrid1").DataGridView1
        Const Sql As String = "SELECT [ParentID],[MenuID],[Свойство],[Значение] FROM [ВСЕ_Свойства] WHERE [MenuID]=1 ORDER BY [СвойствоID]"
        ' Grid row 1 is the new row, and entering it writes nothing. Then row 0's value is edited,
        ' and both cells of the new row are typed before leaving. The result is one update and one
        ' insert, with ParentID 1 and MenuID 1 of the record; "2,1,Email" belongs to a different
        ' record.
        Type(dgv, "Значение", 1)
        Type(dgv, "Значение", 0, "+7 495 100-00-02")
        Type(dgv, "Значение", 1, "Cherry St 1")
        Type(dgv, "Свойство", 1, "Address")
        Type(dgv, "Значение", 0)
        Assert.Equal({"1,1,Телефон,+7 495 100-00-02", "2,1,Email,price@firm.example", "1,1,Address,Cherry St 1"}, Rows(Sql))
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub J21_PageTalks_SavesMessagesOfTheTicket()
        Dim cat As FormCatalog = OpenCatalog(40)
        cat.PageDataGrid1.PageNavigator1.Record_Edit()
        ' Record_Edit on catalog menu 40 opens the single support form, whose message grid is
        ' found by name.
        Dim g As PageDataGrid = Find(Of PageDataGrid)(Application.OpenForms.OfType(Of MyForm_Support).Single, "PageDataGrid_Talks")
        Const Sql As String = "SELECT [SupportID],[Message],[DateCreated] IS NOT NULL FROM [SUPPORT_Tickets_Message] WHERE [SupportID]=1 ORDER BY [MessageID]"
        ' The message grid loads asynchronously, so the test waits for loading and pumps messages
        ' before typing.
        g.PageNavigator1.WaitLoading()
        Pump()
        ' Row 0 is edited, and row 2 is the new row. Entering it saves row 0 and writes nothing
        ' else. Typing "Fixed" inserts a message on the move to row 1, and the last column checks
        ' that every message got a creation date.
        Type(g.DataGridView1, "Message", 0, "Blank page")
        Type(g.DataGridView1, "Message", 2)
        Type(g.DataGridView1, "Message", 2, "Fixed")
        Type(g.DataGridView1, "Message", 1)
        Assert.Equal({"1,Blank page,1", "1,Проверьте шаблон в папке Templates,1", "1,Fixed,1"}, Rows(Sql))
        ' The navigator's Add button inserts an empty message for the ticket at once: SupportID 1,
        ' no text, and a creation date.
        g.PageNavigator1.ButAdd.PerformClick()
        Pump()
        Assert.Equal("1,,1", Rows(Sql).Last)
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub J12_PageArchive_AddsChosenFileWithoutAnEditForm()
        ' The file is written under the test output folder, so the full path the dialog returns is
        ' known in advance.
        Dim file As String = IO.Path.Combine(TestDb.OutDir, "Архив", "note.txt")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(file))
        IO.File.WriteAllText(file, "note")
        Dim page As TabPage = ResultsTab("Архив")
        Dim files As PageDataGrid = Find(Of PageDataGrid)(page, "PageDataGrid_Files")
        ' Пользователь в окне открытия файла переходит в папку файла (Mono помнит последнюю папку окна в ~/.mono, и она
        ' может быть любой), затем выбирает файл; окно, не закрытое за 5 с, закрывает Cancel (тест падает, а не висит).
        Dim t As New Timer With {.Interval = 200}
        ' Counts the ticks that found the dialog. Odd tries type the folder and even tries the
        ' file name, each followed by Open, so a wrong starting folder is corrected first and the
        ' file picked next.
        Dim tries As Integer = 0
        AddHandler t.Tick, Sub()
                               Dim dlg As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType.Name = "DialogForm")
                               If dlg Is Nothing Then Exit Sub
                               tries += 1
                               dlg.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = If(tries Mod 2 = 1, IO.Path.GetDirectoryName(file), IO.Path.GetFileName(file))
                               dlg.Controls.OfType(Of Button).First(Function(b) b.Text = If(tries < 25, "Open", "Cancel")).PerformClick()
                           End Sub
        t.Start()
        ' PerformClick blocks while the modal open-file dialog runs. The timer ticks inside the
        ' dialog's message loop, and t.Stop runs only after it closes.
        files.PageNavigator1.ButAdd.PerformClick()
        t.Stop()
        Pump()
        ' The stored row holds the full path, the bare file name as Notes, and the group name of
        ' the menu.
        Assert.Equal({file & ",note.txt,Результаты контактов"}, Rows("SELECT [FileName],[Notes],[GroupID] FROM [SUPPORT_Files] WHERE [Notes]='note.txt'"))
        Assert.Empty(TestDb.Shown)
    End Sub
End Class
