Imports galdelix.Core
Imports galdelix.Controls

''' <summary>
''' Формы записи (J11-J13) на поставляемых данных: меню 10-16 (galdelix_Interface_1_forms.sql, galdelix_Work_forms.sql).
''' </summary>
Public Class FormsTests
    Implements IDisposable

    ' Загрузка сетки (AsyncDataset) возвращается в поток окон, как в программе.
    Public Sub New()
        ' Each test starts on fresh databases.
        TestDb.Fresh()
        TestDb.UseFormsContext()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closes the forms a test opened, so later tests find only their own forms in
        ' Application.OpenForms.
        TestDb.CloseForms()
    End Sub

    ' Форма редактирования записи каталога: PageNavigator.Record_Edit открывает FormNameEdit меню по имени.
    Private Function OpenEdit(ByVal pn As PageNavigator) As MyForm_Edit
        ' The edit form opens without blocking, and the newest MyForm_Edit in OpenForms is the one
        ' just opened. Waiting for its navigator and running DoEvents lets the form's data load
        ' before fields are read.
        pn.Record_Edit()
        Dim frm As MyForm_Edit = Application.OpenForms.OfType(Of MyForm_Edit).Last
        Nav(frm).WaitLoading()
        Application.DoEvents()
        Return frm
    End Function

    Private Function Nav(ByVal frm As Form) As PageNavigator
        ' The search includes nested controls, so the navigator is found however deep the form's
        ' layout places it.
        Return frm.Controls.Find("PageNavigator1", True).OfType(Of PageNavigator).First
    End Function

    ' Данные сетки страницы: записи BindingSource её навигатора после загрузки.
    Private Function Data(ByVal c As Control) As List(Of DataRow)
        ' The navigator's loading is awaited and pending messages processed. The result is the
        ' DataRows behind BindingSource1's DataRowViews, in the order the binding presents them.
        Dim pn As PageNavigator = c.Controls.Find("PageNavigator1", True).OfType(Of PageNavigator).First
        pn.WaitLoading()
        Application.DoEvents()
        Return pn.BindingSource1.List.Cast(Of DataRowView).Select(Function(v) v.Row).ToList
    End Function

    <Fact>
    Public Sub J13_GetUserControl_ChoosesPageByMenuTag()
        ' GetUserControl maps a page name to a new page control, ignoring case as "pageanalyse"
        ' shows. A catalog tag that names no page gives Nothing. The form is disposed because it
        ' is never shown.
        Dim frm As New MyForm_Edit
        Assert.IsType(Of PageBank)(frm.GetUserControl("PageBank"))
        Assert.IsType(Of PageAnalyse)(frm.GetUserControl("pageanalyse"))
        Assert.IsType(Of PageDocuments)(frm.GetUserControl("PageDocuments"))
        Assert.IsType(Of PageTables)(frm.GetUserControl("PageTables"))
        Assert.Null(frm.GetUserControl("Каталог_Контрагенты"))
        frm.Dispose()
    End Sub

    ' Поля, построенные по колонкам каталога, не раздувают форму за пределы экрана (Mono: панель с Dock=Fill в GroupBox с AutoSize).
    <Theory>
    <InlineData(3)>
    <InlineData(10)>
    Public Sub J8_MyFormEdit_FitsWorkingArea(ByVal MenuID As Integer)
        ' The theory runs for menus 3 and 10. The form height must be at least 1 and no taller
        ' than the working area of the screen it is on.
        Dim frm As MyForm_Edit = OpenEdit(CatalogGrid(MenuID, 0).PageNavigator1)
        Pump()
        Assert.InRange(frm.Height, 1, Screen.FromControl(frm).WorkingArea.Height)
    End Sub

    <Fact>
    Public Sub J13_MyFormEdit_HostsPageBank_WithAccountsOfRecord()
        ' The PageBank page is looked up inside the edit form for record 0 of catalog 11, and
        ' formDefault_Load is called directly to run the form's load handling. Accounts are
        ' compared in descending order because Data's order is not what is being tested.
        Dim frm As MyForm_Edit = OpenEdit(CatalogGrid(11, 0).PageNavigator1)
        Try
            Dim page As PageBank = frm.Controls.Find("PageBank", True).OfType(Of PageBank).Single
            FormEvents.formDefault_Load(frm, EventArgs.Empty)
            Dim r = Data(page)
            Assert.Equal({"40702810900000000001", "40702810500000000002"}, r.Select(Function(x) x("Счет") & "").OrderByDescending(Function(x) x).ToArray)
            Assert.Empty(TestDb.Shown)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub J13_MyFormEdit_HostsPageAnalyse_PageDocuments_PageTables()
        ' Анализ: проводки записи 1 меню 12
        Dim frm As MyForm_Edit = OpenEdit(CatalogGrid(12, 0).PageNavigator1)
        Try
            ' The analysis page must show only the postings of the edited record: one row for
            ' record 1 of menu 12.
            Dim page As PageAnalyse = frm.Controls.Find("PageAnalyse", True).OfType(Of PageAnalyse).Single
            FormEvents.formDefault_Load(frm, EventArgs.Empty)
            Assert.Equal({"Оплата по счету 15"}, Data(page).Select(Function(x) x("Описание") & "").ToArray)
        Finally
            frm.Close()
        End Try
        ' Документы: сетка по настройке Каталог_Вкладка_Документы
        frm = OpenEdit(CatalogGrid(13, 1).PageNavigator1)
        Try
            ' Record 1 of catalog 13 is used here, and its documents grid is expected to list two
            ' documents in load order.
            Dim page As PageDocuments = frm.Controls.Find("PageDocuments", True).OfType(Of PageDocuments).Single
            FormEvents.formDefault_Load(frm, EventArgs.Empty)
            Assert.Equal({"Договор поставки № 15", "Акт сверки"}, Data(page).Select(Function(x) x("Документ") & "").ToArray)
        Finally
            frm.Close()
        End Try
        ' Таблицы: список SET_Tables рабочей базы, первая таблица в сетке
        frm = OpenEdit(CatalogGrid(14, 0).PageNavigator1)
        Try
            Dim page As PageTables = frm.Controls.Find("PageTables", True).OfType(Of PageTables).Single
            FormEvents.formDefault_Load(frm, EventArgs.Empty)
            ' ComboBoxList lists the working database's SET_Tables. Each selection reloads the
            ' grid, so Data waits again before counting: 3 rows for one table and 2 for the other.
            Dim list As ComboBox = page.Controls.Find("ComboBoxList", True).OfType(Of ComboBox).Single
            Assert.Subset(New HashSet(Of String)(list.Items.Cast(Of String)), New HashSet(Of String) From {"Банки", "Документы"})
            list.SelectedItem = "Банки"
            Assert.Equal(3, Data(page).Count)
            list.SelectedItem = "Документы"
            Assert.Equal(2, Data(page).Count)
        Finally
            frm.Close()
        End Try
        Assert.Empty(TestDb.Shown)
    End Sub

    ' Каталог меню в окне, как его строит MyEvents.MenuOpen_Click: сетка по настройке меню, запись RowIndex.
    Private Function CatalogGrid(ByVal MenuID As Integer, ByVal RowIndex As Integer) As PageDataGrid
        ' The menu becomes INIT.CurrentMenu before its grid is built. A plain host window is shown
        ' first so the grid loads inside a visible form.
        Dim Menu As Menus = INIT.MenuInfo(MenuID)
        INIT.CurrentMenu = Menu
        Dim host As New Form With {.Width = 800, .Height = 500}
        Dim g As New PageDataGrid With {.Dock = DockStyle.Fill}
        host.Controls.Add(g)
        host.Show()
        ' Setting receives the menu tag, the catalog SQL, the connection, a True flag and the
        ' read-only state from GetMenuReadOnly.
        g.Setting(Menu.Tag, Menu.SQL_Catalog, Menu.ConnectionID, True, INIT.GetMenuReadOnly(MenuID))
        g.PageNavigator1.WaitLoading()
        Pump()
        Pick(g, RowIndex)
        Return g
    End Function

    ' Пользователь выбирает строку сетки каталога.
    Private Sub Pick(ByVal g As PageDataGrid, ByVal RowIndex As Integer)
        ' CurrentCell must be a visible cell, so hidden columns are skipped by taking the first
        ' visible one. DoEvents lets the selection handlers run before Record_Edit reads the
        ' current record.
        g.DataGridView1.CurrentCell = g.DataGridView1.Rows(RowIndex).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub J11_EditForm_ComboFromView_DateAndEmptyDate()
        ' Контрагент 1: банк 2 (Сбербанк) из списка Combobox_ALL_idБанк, дата договора 15.03.2024
        Dim g As PageDataGrid = CatalogGrid(10, 0)
        Dim frm As MyForm_Edit = OpenEdit(g.PageNavigator1)
        ' The list items come from a view. SelectedValue holds the bank key, 2, while Text shows
        ' its name.
        Dim bank As ComboBox = frm.Controls.Find("idБанк", True).OfType(Of ComboBox).Single
        Assert.Equal({"Альфа-Банк", "ВТБ", "Сбербанк"}, bank.Items.Cast(Of Object).Select(Function(x) bank.GetItemText(x)).ToArray)
        Assert.Equal(2, CInt(bank.SelectedValue))
        Assert.Equal("Сбербанк", bank.Text)
        Dim d As MyDateTimePicker = frm.Controls.Find("ДатаДоговора", True).OfType(Of MyDateTimePicker).Single
        Assert.Equal(#3/15/2024#, d.Value)
        ' Подпись - в колонке 0 таблицы формы, поле - рядом, в колонке 1.
        Dim table As TableLayoutPanel = d.Parent
        Assert.Equal({0, 1}, {table.GetColumn(frm.Controls.Find("lblДатаДоговора", True).Single), table.GetColumn(d)})
        frm.Close()
        ' Контрагент 2: дата договора пустая
        Pick(g, 1)
        frm = OpenEdit(g.PageNavigator1)
        d = frm.Controls.Find("ДатаДоговора", True).OfType(Of MyDateTimePicker).Single
        Assert.Equal(DBNull.Value, d.Value)
        Assert.Equal(" ", d.Text)
        Assert.Equal(1, CInt(frm.Controls.Find("idБанк", True).OfType(Of ComboBox).Single.SelectedValue))
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub J11_ComboEditor_SavesAndFillsListAgain()
        ' "Изменить" в меню списка idБанк (MyForm.GetContextMenu) открывает FormMyCombobox_Edit по имени
        Dim frm As MyForm_Edit = OpenEdit(CatalogGrid(10, 0).PageNavigator1)
        Dim bank As ComboBox = frm.Controls.Find("idБанк", True).OfType(Of ComboBox).Single
        ' The context menu item is found by name. The editor opens without blocking, so it can be
        ' taken from OpenForms.
        bank.ContextMenuStrip.Items("ИзменитьToolStripMenuItem").PerformClick()
        Dim ed As FormMyCombobox_Edit = Application.OpenForms.OfType(Of FormMyCombobox_Edit).Single
        Dim rows = Data(ed)
        Assert.Equal({"Альфа-Банк", "ВТБ", "Сбербанк"}, rows.Select(Function(r) r("Название банка") & "").ToArray)
        ' The DataRow is changed directly, as an edit in the grid would change it. OK saves,
        ' closes the editor and refills the form's list with the new name.
        rows(1)("Название банка") = "Банк ВТБ"
        ed.Controls.Find("butOK", True).OfType(Of Button).Single.PerformClick()
        Application.DoEvents()
        Assert.Empty(Application.OpenForms.OfType(Of FormMyCombobox_Edit))
        Assert.Equal("Банк ВТБ", INIT.Dlookup("Название банка", "Банки", "[idБанк]=3"))
        Assert.Contains("Банк ВТБ", bank.Items.Cast(Of Object).Select(Function(x) bank.GetItemText(x)))
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub J10_ComboEditor_PasteIntoCellInEditModeIsSaved()
        Dim frm As MyForm_Edit = OpenEdit(CatalogGrid(10, 0).PageNavigator1)
        frm.Controls.Find("idБанк", True).OfType(Of ComboBox).Single.ContextMenuStrip.Items("ИзменитьToolStripMenuItem").PerformClick()
        Dim ed As FormMyCombobox_Edit = Application.OpenForms.OfType(Of FormMyCombobox_Edit).Single
        ' Waits until the editor's grid has loaded before the grid is used.
        Data(ed)
        Dim dgv As DataGridView = Find(Of PageDataGrid)(ed, "PageDataGrid1").DataGridView1
        Clipboard.SetText("Банк ВТБ")
        ' Текст в числовой столбец: сообщение о формате, программа работает дальше.
        dgv.CurrentCell = dgv("idБанк", 1)
        dgv.ContextMenuStrip.Items("pasteCtrlVToolStripMenuItem").PerformClick()
        StartTests.Pump(Function() TestDb.Shown.Count > 0)
        Assert.Single(TestDb.Shown)
        ' Ячейка в режиме правки (Ctrl+V в открытой ячейке): вставленное остаётся после ухода со строки и сохраняется по OK.
        dgv.CurrentCell = dgv("Название банка", 1)
        dgv.BeginEdit(True)
        dgv.ContextMenuStrip.Items("pasteCtrlVToolStripMenuItem").PerformClick()
        dgv.CurrentCell = dgv("Название банка", 0)
        ed.Controls.Find("butOK", True).OfType(Of Button).Single.PerformClick()
        Application.DoEvents()
        Assert.Equal("Банк ВТБ", INIT.Dlookup("Название банка", "Банки", "[idБанк]=3"))
    End Sub

    ' Поле на форме: правила MyTextbox действуют, когда у поля есть родитель.
    Private Function Box(ByVal Name As String, ByVal Format As MyTextbox.FormatType) As MyTextbox
        ' The form is never shown; it only gives the box a parent so the format rules apply.
        Dim f As New Form
        Dim tb As New MyTextbox With {.Name = Name, .My_FormatType = Format}
        f.Controls.Add(tb)
        Return tb
    End Function

    Private Function Valid(ByVal tb As MyTextbox, ByVal Text As String) As Boolean
        tb.Text = Text
        Return tb.Valid
    End Function

    <Fact>
    Public Sub J11_MyTextbox_FormatRules()
        ' Int accepts a minus sign and space-grouped digits but not letters. Unsigned rejects a
        ' minus. Money accepts a comma or dot decimal and carries the "#,0.00" display format.
        ' Email checks for a domain and turns the text dark blue. NoSet accepts any text.
        Dim Int As MyTextbox = Box("Кол", MyTextbox.FormatType.Int)
        Assert.True(Valid(Int, "-20")) : Assert.True(Valid(Int, "1 250")) : Assert.False(Valid(Int, "12a"))
        Dim Uns As MyTextbox = Box("Кол2", MyTextbox.FormatType.Unsigned)
        Assert.True(Valid(Uns, "125")) : Assert.False(Valid(Uns, "-1"))
        Dim Money As MyTextbox = Box("Сумма", MyTextbox.FormatType.Money)
        Assert.True(Valid(Money, "125,23")) : Assert.True(Valid(Money, "1 500.50")) : Assert.False(Valid(Money, "abc"))
        Assert.Equal("#,0.00", Money.My_Format)
        Dim Mail As MyTextbox = Box("Email", MyTextbox.FormatType.Email)
        Assert.True(Valid(Mail, "user@test.ru")) : Assert.False(Valid(Mail, "user@")) : Assert.Equal(Drawing.Color.DarkBlue, Mail.ForeColor)
        Dim Plain As MyTextbox = Box("Название", MyTextbox.FormatType.NoSet)
        Assert.True(Valid(Plain, "что угодно"))
        ' Уход из поля (LostFocus) группирует число разделителем культуры, и оно проходит проверку; буквы остаются как есть.
        Dim Leave As Reflection.MethodInfo = GetType(Control).GetMethod("OnLostFocus", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Int.Text = "1234" : Leave.Invoke(Int, {EventArgs.Empty})
        Assert.Equal(1234.ToString("#,0"), Int.Text) : Assert.True(Int.Valid)
        Int.Text = "abc" : Leave.Invoke(Int, {EventArgs.Empty})
        Assert.Equal("abc", Int.Text) : Assert.False(Int.Valid)
        ' Длинный путь адреса с недопустимым знаком в конце проверяется сразу.
        Dim Site As MyTextbox = Box("Сайт", MyTextbox.FormatType.url)
        ' The path is 30 letters long and ends in "!", which must be rejected.
        Site.Text = "http://www.test.ru/" & New String("a"c, 30) & "!"
        ' Valid runs on a worker task with a 5-second wait, so a check that never returns fails
        ' the test instead of hanging it.
        Dim Check As Threading.Tasks.Task(Of Boolean) = Threading.Tasks.Task.Run(Function() Site.Valid)
        Assert.True(Check.Wait(5000)) : Assert.False(Check.Result)
    End Sub

    <Fact>
    Public Sub J11_MyTextbox_AutoCompleteFromView()
        ' With menu 10 current, SetAutoComplete returns True and switches the box to a custom
        ' source. Sorting the names makes the check independent of their order.
        INIT.CurrentMenu = INIT.MenuInfo(10)
        Dim tb As MyTextbox = Box("Название", MyTextbox.FormatType.NoSet)
        Assert.True(tb.SetAutoComplete())
        Assert.Equal(AutoCompleteSource.CustomSource, tb.AutoCompleteSource)
        Assert.Equal({"ИП Иванов", "ООО Ромашка"}, tb.AutoCompleteCustomSource.Cast(Of String).OrderBy(Function(x) x).ToArray)
    End Sub

    <Fact>
    Public Sub J11_MyTextbox_LookupPicker_FillsFields()
        ' Поле "Название" формы контрагента (меню 19) выбирает название из фирм-клиентов
        Dim f As FormDefault = OpenCard(1)
        ' The field starts with the name of record row 1 of menu 19.
        Dim tb As MyTextbox = Find(Of MyTextbox)(f, "Название")
        Assert.Equal("ИП Иванов", tb.Text)
        ' Пользователь отмечает АО Василёк в окне выбора и нажимает OK
        Assert.Equal("ООО Ромашка,АО Василёк,ИП Лютиков", Pick(tb, Function(r) r("Название") & "" = "АО Василёк"))
        Assert.Equal("АО Василёк", tb.Text)
        ' Фирма без названия (NULL): поле становится пустым
        INIT.ExecuteNonQuery(1, "UPDATE [Фирмы] SET [Фирма]=NULL WHERE [Фирма]='ИП Лютиков'")
        Pick(tb, Function(r) r("Название") Is DBNull.Value)
        Assert.Equal("", tb.Text)
        Assert.Empty(TestDb.Shown)
    End Sub

    ' Окно выбора поля tb (когда оно показано): отмечается первая строка, для которой choose верно, и нажимается OK. Возвращает названия списка.
    Private Function Pick(ByVal tb As MyTextbox, ByVal choose As Func(Of DataRow, Boolean)) As String
        ' Set inside the timer handler and returned after the modal picker closes.
        Dim listed As String = ""
        ' Ticks every 200 ms. The handler stops the timer before working, because Data pumps
        ' messages and could otherwise re-enter it.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim sel As FormMyCombobox_Select = Application.OpenForms.OfType(Of FormMyCombobox_Select).FirstOrDefault(Function(s) s.Visible)
                               ' Пока окно грузит список (его Load ждёт загрузку, прокачивая сообщения), OK не нажимается.
                               If sel Is Nothing OrElse New Diagnostics.StackTrace().GetFrames.Any(Function(f) f.GetMethod.Name = "OnLoad") Then Exit Sub
                               t.Stop()
                               ' Setting Кол_во to 1 marks the chosen row. If choose matches
                               ' nothing, First throws, but the Finally still presses OK or closes
                               ' the window, so the test does not hang.
                               Dim goods As Control = sel.Controls.Find("PageDataGrid1_Goods", True).Single
                               Try
                                   Dim rows = Data(goods)
                                   listed = String.Join(",", rows.Select(Function(r) r("Название") & ""))
                                   rows.First(choose)("Кол_во") = 1
                               Finally
                                   Try
                                       ' The window holds more than one PageNavigator; the one
                                       ' outside the goods grid owns the OK button.
                                       sel.Controls.Find("PageNavigator1", True).OfType(Of PageNavigator).Single(Function(n) Not goods.Contains(n)).ButOK.PerformClick()
                                   Catch ex As Exception
                                       ' Ошибка заполнения полей видна тесту, окно закрывается.
                                       TestDb.Shown.Add(ex.Message)
                                       sel.Close()
                                   End Try
                               End Try
                           End Sub
        t.Start()
        ' The click opens the picker modally and returns only after it closes. The timer is
        ' stopped afterwards in case it never found the window.
        tb.ContextMenuStrip.Items("EditMenuItem").PerformClick()
        t.Stop()
        Return listed
    End Function

    <Fact>
    Public Sub J18_BankList_ReferenceEditor_ImportsBanksWorkbook()
        ' Record 0 of menu 19 shows bank 2; its combo box is bound to the view
        ' Combobox_ALL_idБанк.
        Dim cb As MyComboBox = Find(Of MyComboBox)(OpenCard(0), "idБанк")
        Assert.Equal("Combobox_ALL_idБанк", cb.My_View.Name)
        Assert.Equal("Сбербанк", cb.Text)
        ' "Справочник" открывает FormEditorTables на таблице списка; импорт книги Templates\Excel\Банки.xlsx
        Dim shown As String = ""
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               ' Finds the reference editor, records its list before import,
                               ' clicks import, and pumps for 1.5 s so the import can finish. The
                               ' editor is closed in Finally, which ends the blocking menu click.
                               Dim ed As FormEditorTables = Application.OpenForms.OfType(Of FormEditorTables).FirstOrDefault
                               If ed Is Nothing Then Exit Sub
                               t.Stop()
                               Try
                                   shown = String.Join(",", Data(ed).Select(Function(r) r("Название банка") & ""))
                                   Find(Of Button)(ed, "ButImport").PerformClick()
                                   Pump(1500)
                               Finally
                                   ed.Close()
                               End Try
                           End Sub
        t.Start()
        cb.ContextMenuStrip.Items("EditMenuItem").PerformClick()
        t.Stop()
        ' Before the import the editor lists the three shipped banks. After it, the second bank's
        ' name is updated in place and a fourth bank is appended. The combo box list is refilled,
        ' and the single message shown is the import's update notice.
        Assert.Equal("Альфа-Банк,Сбербанк,ВТБ", shown)
        Dim banks = INIT.GetDataset("SELECT [Название банка] FROM [Банки] ORDER BY [idБанк]", CommandType.Text, 1).Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r(0) & "")
        Assert.Equal({"Альфа-Банк", "ПАО Сбербанк", "ВТБ", "Т-Банк"}, banks.ToArray)
        Assert.Contains("Т-Банк", cb.Items.Cast(Of Object).Select(Function(x) cb.GetItemText(x)))
        Assert.Equal({"Обновление"}, TestDb.Shown.ToArray)
    End Sub

    ' Запись RowIndex каталога меню 19 в его форме правки formКонтрагенты (форма программы на FormDefault).
    Private Function OpenCard(ByVal RowIndex As Integer) As FormDefault
        ' Opens record RowIndex of menu 19 in its edit form. Single requires exactly one
        ' formКонтрагенты to be open.
        CatalogGrid(19, RowIndex).PageNavigator1.Record_Edit()
        Dim f As FormDefault = Application.OpenForms.OfType(Of galdelix.formКонтрагенты).Single
        Pump()
        Return f
    End Function

    <Fact>
    Public Sub J12_EditFormTabs_PropertiesArchiveAndChildGrid()
        Dim f As FormDefault = OpenCard(0)
        Dim tabs As TabControl = f.Controls.Find("groupTabs", True).OfType(Of TabControl).Single
        Assert.Equal("1", Find(Of MyTextbox)(f, "idКонтрагент").Text)
        ' The tab pages must exist by name and in this order.
        Assert.Equal({"Главная", "Счета", "Свойства", "Архив"}, tabs.TabPages.Cast(Of TabPage).Select(Function(t) t.Name).ToArray)
        ' Свойства записи 1 меню 10
        tabs.SelectedTab = tabs.TabPages("Свойства")
        Pump()
        Dim props As PageProperties = tabs.TabPages("Свойства").Controls.OfType(Of PageProperties).Single
        Assert.Equal({"ИНН=7701234567", "КПП=770101001"}, Data(props).Select(Function(r) r("Свойство") & "=" & r("Значение")).ToArray)
        ' Архив: разделы - пункты меню, файлы раздела текущего меню
        tabs.SelectedTab = tabs.TabPages("Архив")
        Pump()
        Dim arc As PageArchive = tabs.TabPages("Архив").Controls.OfType(Of PageArchive).Single
        Dim files As PageArcFiles = arc.Controls.Find("PageArcFiles1", True).OfType(Of PageArcFiles).Single
        ' The archive shows the files of the current menu's section: one note for this record.
        Assert.Equal({"Выписка по счетам"}, Data(files).Select(Function(r) r("Notes") & "").ToArray)
        ' Дочерняя сетка вкладки из Каталог_Счета_SELECT по ключу записи
        tabs.SelectedTab = tabs.TabPages("Счета")
        Pump()
        Assert.Equal("Счета", tabs.TabPages("Счета").Text)
        ' The Счета tab hosts a child grid filtered by the record key, listing its two accounts in
        ' load order.
        Dim g As PageDataGrid = tabs.TabPages("Счета").Controls.OfType(Of PageDataGrid).Single
        Assert.Equal({"40702810900000000001", "40702810500000000002"}, Data(g).Select(Function(r) r("Счет") & "").ToArray)
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub J13_MyFormEdit_HostsMyPanelTable_WithDatabaseFields()
        ' Record 0 of menu 18 opens with a MyPanelTable built from database fields. The panel is
        ' reached as the parent of the Название field. Its My_DatabaseFields lists columns in form
        ' order, and a "Банк:" label is created beside the combo box.
        Dim frm As MyForm_Edit = OpenEdit(CatalogGrid(18, 0).PageNavigator1)
        FormEvents.formDefault_Load(frm, EventArgs.Empty)
        Pump()
        Dim panel As MyPanelTable = frm.Controls.Find("Название", True).Single.Parent
        Assert.Equal({"Название", "idБанк", "Email", "Сумма"}, panel.My_DatabaseFields.Items.Cast(Of MyDatabaseFields.FieldDatabase).Select(Function(x) x.ColumnName).ToArray)
        Assert.Equal("ООО Ромашка", frm.Controls.Find("Название", True).Single.Text)
        Dim bank As MyComboBox = frm.Controls.Find("idБанк", True).OfType(Of MyComboBox).Single
        Assert.Equal(2, CInt(bank.SelectedValue))
        Assert.Equal("Сбербанк", bank.Text)
        Assert.Contains(panel.Controls.OfType(Of Label), Function(l) l.Text = "Банк:")
        Assert.Empty(TestDb.Shown)
    End Sub

End Class
