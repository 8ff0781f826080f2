Imports System.Threading
Imports galdelix.Core
Imports galdelix.Controls

''' <summary>
''' Каталоги и записи (J5-J10) на поставляемых меню 1-3, через MyEvents, как их вызывает программа.
''' </summary>
Public Class CatalogTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates a new instance of the class for every test. So TestDb.Fresh and
    ''' UseFormsContext run before each test, and Dispose runs after it. The tests later find their
    ''' cards with Application.OpenForms ... Single, which throws when a second matching form is
    ''' still open.
    ''' </summary>
    Public Sub New()
        TestDb.Fresh()
        TestDb.UseFormsContext()
    End Sub

    ''' <summary>
    ''' xUnit calls Dispose after each test whatever its outcome, so CloseForms also runs after a
    ''' failed test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        TestDb.CloseForms()
    End Sub

    <Fact>
    Public Sub J5_TileOpensCatalogWithColumnsToolbarAndTree()
        ' Menu 1 lists the [Результаты] rows, and the row counts below rely on its three seeded
        ' records.
        Dim frm As FormCatalog = OpenCatalog(1)
        Dim g As DataGridView = frm.PageDataGrid1.DataGridView1
        Assert.Equal(1, INIT.CurrentMenu.MenuID)
        ' Верхняя панель: кнопки SET_Properties frmCatalog/TopButton (меню правится - есть и New, Delete).
        For Each b As String In {"New", "Copy", "Delete", "Edit", "Refresh", "Excel", "Admin"}
            ' Controls.Find with True also searches nested containers, so a button counts wherever
            ' the toolbar places it. NotEmpty needs only one match per name.
            Assert.NotEmpty(frm.MenuItemTop.Controls.Find(b, True))
        Next
        Assert.Equal(3, g.Rows.Count)
        ' Row 0 is record 1, the first of the three seeded rows.
        Assert.Equal("Договорились о поставке", g.Rows(0).Cells("РезультатКонтакта").Value)
        ' Столбец-список (ColumnStyle 6) показывает текст из своего списка, а хранит код.
        Assert.IsType(Of DataGridViewComboBoxColumn)(g.Columns("idФирма"))
        ' The cell's Value is the stored firm code. FormattedValue is the text the combo column
        ' finds for that code in its list, so this line proves the lookup and not just the stored
        ' number.
        Assert.Equal("ООО Ромашка", g.Rows(0).Cells("idФирма").FormattedValue)
        ' TestDb.Shown must be empty at the end of every scenario here, so a test fails even when
        ' all its other assertions pass.
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub J6_QuickSearchFiltersCatalogAndShowAllReturnsRows()
        Dim frm As FormCatalog = OpenCatalog(1)
        Dim g As DataGridView = frm.PageDataGrid1.DataGridView1
        ' GetFilterByText turns the search text into a row filter over the grid's visible columns.
        ' Of the three rows, only record 2 passes it, as the asserts below require.
        frm.SetFilter(FilterCode.GetFilterByText(g, "прайс"))
        ' Rows are counted only after WaitLoading returns and the pending window messages have
        ' been processed.
        frm.PageDataGrid1.PageNavigator1.WaitLoading()
        Pump()
        Assert.Equal(1, g.Rows.Count)
        Assert.Equal(2, g.Rows(0).Cells("idРезультатКонтакта").Value)
        ' An empty filter string brings back all three rows.
        frm.SetFilter("")
        Pump()
        Assert.Equal(3, g.Rows.Count)
        ' Дерево слева: колонки IsTreeView, "Категория" с путями через "\"; отметка узла даёт его фильтр.
        Dim tree As TreeView = frm.MenuItemCatalog1.Controls.Find("TreeViewSetting", True)(0)
        ' Single throws unless exactly one root carries this text, so the line also checks that
        ' the category column forms a single root.
        Dim root As TreeNode = tree.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Категория")
        Dim russia As TreeNode = root.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Россия")
        ' Splitting the paths on "\" gives the Россия node two children. The following assertion
        ' maps the node's bounds from tree coordinates to screen coordinates and then to
        ' PanelMenu1 coordinates, and it requires the panel's client area to contain them, so a
        ' node pushed off the Menu tab fails.
        Assert.Equal(2, russia.Nodes.Count)
        ' Узел виден на вкладке "Меню" (левая колонка других меню не вытесняет дерево), отметка фильтрует.
        Assert.True(frm.PanelMenu1.ClientRectangle.Contains(frm.PanelMenu1.RectangleToClient(tree.RectangleToScreen(russia.Bounds))))
        ' The tree gets focus before the node is checked, as a user's click would give it.
        tree.Focus()
        russia.Checked = True
        Pump()
        ' Checking the node leaves only the two rows that fall under that category.
        Assert.Equal(2, g.Rows.Count)
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub J6_TreeOfAMenuWithoutColumnSettings_NamesEachRootByItsColumnAndFilters()
        ' У меню 10 нет строк SET_Columns: дерево группирует по всем колонкам, корень - имя колонки.
        Dim frm As FormCatalog = OpenCatalog(10)
        Dim g As DataGridView = frm.PageDataGrid1.DataGridView1
        Dim tree As TreeView = frm.MenuItemCatalog1.Controls.Find("TreeViewSetting", True)(0)
        ' Roots are compared with the columns' data names, not their header captions.
        Dim names As List(Of String) = g.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.DataPropertyName).ToList
        Assert.NotEmpty(tree.Nodes)
        ' Assert.All fails on the first root whose text is not one of those column names.
        Assert.All(tree.Nodes.Cast(Of TreeNode), Sub(n) Assert.Contains(n.Text, names))
        ' The firm node is reached through two chained Single calls, first the root "Название" and
        ' then its child, so both levels must be unique.
        Dim firm As TreeNode = tree.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Название").Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "ИП Иванов")
        tree.Focus()
        firm.Checked = True
        Pump()
        ' Only record 2 passes the filter of that node.
        Assert.Equal(1, g.Rows.Count)
        Assert.Equal(2, g.Rows(0).Cells("idКонтрагент").Value)
        ' Узел денежной колонки "Сумма" фильтрует так же.
        firm.Checked = False
        ' Unchecking the firm node first leaves only this money node checked. The node is matched
        ' by prefix, so any decimals or separators the tree prints after 1500 do not break the
        ' lookup. Record 1 is the only row that remains.
        tree.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Сумма").Nodes.Cast(Of TreeNode).Single(Function(n) n.Text.StartsWith("1500")).Checked = True
        Pump()
        Assert.Equal(1, g.Rows.Count)
        Assert.Equal(1, g.Rows(0).Cells("idКонтрагент").Value)
        Assert.Empty(TestDb.Shown)
    End Sub

    ''' <summary>Отвечает "ОК" на окна сообщений, пока жив таймер (таймер формы тикает и в модальном цикле окна).</summary>
    Private Shared Function Confirm(ByVal captions As List(Of String)) As System.Windows.Forms.Timer
        Dim t As New System.Windows.Forms.Timer With {.Interval = 30}
        AddHandler t.Tick, Sub()
                               ' ToList takes a snapshot, because answering closes forms, and that
                               ' would change Application.OpenForms while the loop is still
                               ' running.
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                   ' Only forms still at DialogResult.None are answered, so each
                                   ' window's caption is recorded once even if the window lasts
                                   ' into another tick. Setting DialogResult on a modal form
                                   ' closes it.
                                   If f.GetType.Name.Contains("MessageBox") AndAlso f.DialogResult = DialogResult.None Then
                                       captions.Add(f.Text)
                                       f.DialogResult = DialogResult.OK
                                   End If
                               Next
                           End Sub
        ' The timer is already running when it is returned, so it covers the action the caller
        ' starts next. The caller must dispose it.
        t.Start()
        Return t
    End Function

    ''' <summary>
    ''' Index 1 is the connection used here for data tables such as [Фирмы] and [Результаты], while
    ''' the SET_ tables are read and changed through index 0. Work reads stored rows directly,
    ''' independent of any grid.
    ''' </summary>
    Private Shared Function Work(ByVal sql As String) As DataTable
        Return INIT.GetDataset(sql, CommandType.Text, 1).Tables(0)
    End Function

    <Fact>
    Public Sub J7_AddCopyDeleteThroughToolbar()
        ' Menu 2 lists the three seeded firms of [Фирмы].
        Dim frm As FormCatalog = OpenCatalog(2)
        Dim g As DataGridView = frm.PageDataGrid1.DataGridView1
        ' Добавить: новая запись получает счётчик и открывается в форме правки меню (formФирмы).
        MyEvents.TopButtonClick(frm, "new")
        Pump()
        ' Single requires exactly one open formФирмы, which is why each editor is closed before
        ' the next one is looked up.
        Dim ed As Form = Application.OpenForms.OfType(Of galdelix.formФирмы).Single
        ' The three seeded firms plus the new one give a count of 4, and the editor shows the same
        ' key, 4.
        Assert.Equal(4, Work("SELECT COUNT(*) FROM [Фирмы]").Rows(0)(0))
        Assert.Empty(TestDb.Shown)
        Assert.Equal("4", INIT.FindControl(ed.Controls, "idФирма").Text)
        ' After the add, the catalog holds only the new row, which is why the filter is cleared
        ' before the copy.
        Assert.Equal(1, g.Rows.Count)
        ed.Close()
        ' Копировать первую фирму.
        frm.SetFilter("")
        Pump()
        ' The current cell picks the record the copy starts from: row 0, the first firm.
        g.CurrentCell = g.Rows(0).Cells("Фирма")
        MyEvents.TopButtonClick(frm, "copy")
        Pump()
        ' The copy gets key 5 because 4 went to the record added above. It carries the first
        ' firm's name and city.
        Dim copy As DataTable = Work("SELECT * FROM [Фирмы] WHERE [idФирма]=5")
        Assert.Equal("ООО Ромашка", copy.Rows(0)("Фирма"))
        Assert.Equal("Москва", copy.Rows(0)("Город"))
        ed = Application.OpenForms.OfType(Of galdelix.formФирмы).Single
        Assert.Equal("ООО Ромашка", INIT.FindControl(ed.Controls, "Фирма").Text)
        ed.Close()
        Assert.Empty(TestDb.Shown)
        ' Удалить: сначала вопрос, после "ОК" строки нет ни в таблице, ни в сетке.
        Assert.Equal(New String() {"Удаление"}, Delete(frm))
        ' Delete acts on the current record, which after the copy is record 5. The key must be
        ' gone from the table, and no grid row may still hold it.
        Assert.Empty(Work("SELECT * FROM [Фирмы] WHERE [idФирма]=5").Rows)
        Assert.DoesNotContain(g.Rows.Cast(Of DataGridViewRow), Function(r) CInt(r.Cells("idФирма").Value) = 5)
    End Sub

    ''' <summary>"Удалить" верхней панели с ответом "ОК"; возвращает заголовки показанных окон.</summary>
    Private Shared Function Delete(ByVal frm As FormCatalog) As String()
        ' Answering is True only while the click runs, and Finally resets it even when the click
        ' throws. The Using block disposes the timer, so message windows stop being answered once
        ' the delete is done. Captions come back in the order the windows appeared, so a single
        ' caption means exactly one window.
        Dim asked As New List(Of String)
        TestDb.Answering = True
        Try
            Using t As System.Windows.Forms.Timer = Confirm(asked)
                MyEvents.TopButtonClick(frm, "delete")
                frm.PageDataGrid1.PageNavigator1.WaitLoading()
                Pump()
            End Using
        Finally
            TestDb.Answering = False
        End Try
        Return asked.ToArray
    End Function

    <Fact>
    Public Sub J7_DeleteOfALaterRowShowsTheRowsLeft()
        Dim frm As FormCatalog = OpenCatalog(2)
        Dim g As DataGridView = frm.PageDataGrid1.DataGridView1
        ' Row 1 is the second firm. After its deletion, the first and third firms keep their
        ' order.
        g.CurrentCell = g.Rows(1).Cells("Фирма")
        Assert.Equal(New String() {"Удаление"}, Delete(frm))
        Assert.Equal({"ООО Ромашка", "ИП Лютиков"}, g.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Фирма").Value)).ToArray)
        ' Щелчок по сетке после удаления.
        g.CurrentCell = g.Rows(0).Cells("Фирма")
        ' Choosing row 0 after the delete must move BindingSource1.Current to the same record, so
        ' grid and binding source stay in step once a row has been removed.
        Assert.Equal("ООО Ромашка", CType(frm.PageDataGrid1.PageNavigator1.BindingSource1.Current, DataRowView)("Фирма"))
    End Sub

    <Fact>
    Public Sub J7_DeleteOfARowChosenByItsRowHeader()
        Dim frm As FormCatalog = OpenCatalog(2)
        Dim g As DataGridView = frm.PageDataGrid1.DataGridView1
        ' Щелчок мышью по заголовку третьей строки: его разбирает OnMouseDown сетки.
        Dim r As Drawing.Rectangle = g.GetRowDisplayRectangle(2, False)
        ' OnMouseDown is protected, so reflection invokes it. GetRowDisplayRectangle(2, False)
        ' gives the third row's full displayed bounds. The click point is at the middle of that
        ' row's header cell: x is half of RowHeadersWidth and y is the middle of the row
        ' rectangle, both by integer division.
        GetType(DataGridView).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g, {New MouseEventArgs(MouseButtons.Left, 1, g.RowHeadersWidth \ 2, r.Y + r.Height \ 2, 0)})
        ' The header click must select the row, and Delete then removes it, leaving the first two
        ' firms.
        Assert.True(g.Rows(2).Selected)
        Assert.Equal(New String() {"Удаление"}, Delete(frm))
        Assert.Equal({"ООО Ромашка", "АО Василёк"}, g.Rows.Cast(Of DataGridViewRow).Select(Function(x) CStr(x.Cells("Фирма").Value)).ToArray)
    End Sub

    ''' <summary>Карточка меню 1, как её открывает PageNavigator.Record_Edit через MyEvents.OpenFormByTag.</summary>
    Private Shared Function OpenResult(ByVal frm As FormCatalog, ByVal row As Integer) As Form
        ' The grid row index must also equal BindingSource1.Position, so grid rows and bound
        ' records must be in the same order. The position is saved before the card is built.
        Dim g As DataGridView = frm.PageDataGrid1.DataGridView1
        g.CurrentCell = g.Rows(row).Cells("РезультатКонтакта")
        Dim nav As PageNavigator = frm.PageDataGrid1.PageNavigator1
        Assert.Equal("formРезультаты", nav.MyEditor.FormNameEdit)
        Assert.Equal(row, nav.BindingSource1.Position)
        nav.Record_SavePosition()
        Dim card As New galdelix.formРезультаты
        ' The card receives its navigator and the mode "edit" through Tag, as a two-element object
        ' array, before Show.
        card.Tag = New Object() {nav, "edit"}
        card.Show()
        ' CurrentPosition is cleared after the card is shown, so the next call starts from an
        ' empty list.
        nav.Parameters.CurrentPosition.Clear()
        Pump()
        Return card
    End Function

    Private Shared Function Field(ByVal card As Form, ByVal name As String) As Control
        Return INIT.FindControl(card.Controls, name)
    End Function

    ''' <summary>
    ''' Find(...)(0) throws when no control has that name, and the cast throws when the control is
    ''' not a Button. Pump lets the messages that follow the click run before the caller checks
    ''' results.
    ''' </summary>
    Private Shared Sub Click(ByVal card As Form, ByVal button As String)
        CType(card.Controls.Find(button, True)(0), Button).PerformClick()
        Pump()
    End Sub

    <Fact>
    Public Sub J8_ResultCardOpensBoundSavesOnOkAndDropsOnCancel()
        Dim frm As FormCatalog = OpenCatalog(1)
        Dim g As DataGridView = frm.PageDataGrid1.DataGridView1
        ' Row 1 of menu 1 is record 2.
        Dim card As Form = OpenResult(frm, 1)
        ' Поля привязаны к записи 2: ключ - в своём поле, списки - из представлений Combobox_ALL_*.
        Assert.Equal("2", Field(card, "idРезультатКонтакта").Text)
        Assert.Equal("Запросили прайс", Field(card, "РезультатКонтакта").Text)
        ' The person list has three entries and selects code 2. The text shown is the name the
        ' list holds for that code.
        Dim person As ComboBox = Field(card, "idКонтЛицо")
        Assert.Equal(3, person.Items.Count)
        Assert.Equal(2, person.SelectedValue)
        Assert.Equal("Петрова Анна", person.Text)
        Assert.Equal("АО Василёк", Field(card, "idФирма").Text)
        ' ОК сохраняет в таблицу и обновляет каталог.
        Field(card, "РезультатКонтакта").Text = "Прайс выслан"
        ' Code 3, set here, is the value the save must write to idКонтЛицо.
        person.SelectedValue = 3
        Click(card, "ButOK")
        frm.PageDataGrid1.PageNavigator1.WaitLoading()
        Pump()
        Dim saved As DataRow = Work("SELECT * FROM [Результаты] WHERE [idРезультатКонтакта]=2").Rows(0)
        Assert.Equal("Прайс выслан", saved("РезультатКонтакта"))
        Assert.Equal(3, saved("idКонтЛицо"))
        Assert.Equal("Прайс выслан", g.Rows(1).Cells("РезультатКонтакта").Value)
        ' After OK the catalog reloads, yet the current row stays on record 2.
        Assert.Equal(2, g.CurrentRow.Cells("idРезультатКонтакта").Value)
        ' After OK the card is no longer visible.
        Assert.False(card.Visible)
        ' Отмена ничего не пишет.
        card = OpenResult(frm, 0)
        ' A second card opens on row 0 (record 1), and its text change is cancelled, so record 1's
        ' stored text must be unchanged.
        Field(card, "РезультатКонтакта").Text = "не сохранять"
        Click(card, "ButCancel")
        Assert.Equal("Договорились о поставке", Work("SELECT * FROM [Результаты] WHERE [idРезультатКонтакта]=1").Rows(0)("РезультатКонтакта"))
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub J11_FirmCardFromResultCard_OpensFirmAndSaves()
        ' "Карточка" в меню поля idФирма открывает форму правки меню с таблицей списка (formФирмы) по выбранному коду.
        Dim card As Form = OpenResult(OpenCatalog(1), 1)
        ' The context menu is checked through Available rather than Visible. Available reflects
        ' the item's own setting, while Visible also depends on the menu being shown.
        Dim firm As MyComboBox = Field(card, "idФирма")
        Dim item As ToolStripItem = firm.ContextMenuStrip.Items("Card")
        Assert.True(item.Available)
        Assert.False(firm.ContextMenuStrip.Items("EditMenuItem").Available)
        item.PerformClick()
        Pump()
        Dim firmCard As Form = Application.OpenForms.OfType(Of galdelix.formФирмы).Single
        ' The firm card opens on the code selected in the combo, compared as text.
        Assert.Equal(CStr(firm.SelectedValue), Field(firmCard, "idФирма").Text)
        Assert.Equal("АО Василёк", Field(firmCard, "Фирма").Text)
        Field(firmCard, "Город").Text = "Тверь"
        Click(firmCard, "ButOK")
        ' The saved city is looked up by firm name, because the key is compared only as text
        ' above.
        Assert.Equal("Тверь", Work("SELECT [Город] FROM [Фирмы] WHERE [Фирма]='АО Василёк'").Rows(0)(0))
        Assert.False(firmCard.Visible)
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub J13_PanelCardOfSecondRecord_ShowsAndSavesIt()
        ' EditRecord opens the card for row 1 of menu 18, the second counterparty.
        Dim ed As MyForm_Edit = EditRecord(OpenCatalog(18), 1)
        Assert.Equal("ИП Иванов", Field(ed, "Название").Text)
        Field(ed, "Email").Text = "new@ivanov.ru"
        Click(ed, "ButOK")
        ' Only record 2 gets the new address, and record 1 keeps its own. This shows the card
        ' wrote to the chosen record rather than to the first.
        Assert.Equal("new@ivanov.ru", Work("SELECT [Email] FROM [Контрагенты] WHERE [idКонтрагент]=2").Rows(0)(0))
        Assert.Equal("info@romashka.ru", Work("SELECT [Email] FROM [Контрагенты] WHERE [idКонтрагент]=1").Rows(0)(0))
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub J13_PanelCardAfterCancel_ShowsNewChoice()
        Dim frm As FormCatalog = OpenCatalog(18)
        ' The first card is cancelled, and a card opened afterwards on row 1 must show the second
        ' record, not the cancelled one.
        Click(EditRecord(frm, 0), "ButCancel")
        Assert.Equal("ИП Иванов", Field(EditRecord(frm, 1), "Название").Text)
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub J11_ChosenListValueSurvivesListEditorOK()
        Dim ed As MyForm_Edit = EditRecord(OpenCatalog(10), 0)
        Dim bank As ComboBox = Field(ed, "idБанк")
        ' Code 3 is chosen first. The list editor then renames bank 3 directly in its DataSet row,
        ' found through Select.
        bank.SelectedValue = 3
        bank.ContextMenuStrip.Items("ИзменитьToolStripMenuItem").PerformClick()
        Dim list As FormMyCombobox_Edit = Application.OpenForms.OfType(Of FormMyCombobox_Edit).Single
        Find(Of PageNavigator)(list, "PageNavigator1").Parameters.DataSet.Tables(0).Select("[idБанк]=3")(0)("Название банка") = "Банк ВТБ"
        Click(list, "butOK")
        ' After the list editor's OK, the combo still holds code 3 and shows the new name. Saving
        ' the card then stores 3.
        Assert.Equal("Банк ВТБ", bank.Text)
        Click(ed, "ButOK")
        Assert.Equal(3, Work("SELECT [idБанк] FROM [Контрагенты] WHERE [idКонтрагент]=1").Rows(0)(0))
        Assert.Empty(TestDb.Shown)
    End Sub

    ' "Настройка" каталога: строка меню в FormSettingMenu со списками соединений, программ и ролей; ОК пишет имя, форму и ключ.
    <Fact>
    Public Sub J14_CatalogSettingButton_SavesMenuNameFormAndKey()
        ' The "admin" button of menu 3 opens FormSettingMenu for that menu.
        MyEvents.TopButtonClick(OpenCatalog(3), "admin")
        Pump()
        Dim ed As FormSettingMenu = Application.OpenForms.OfType(Of FormSettingMenu).Single
        For Each list As String In {"ConnectionID", "ProgramID", "RoleID"}
            ' Each of the three combo lists must be filled.
            Assert.NotEmpty(CType(Field(ed, list), ComboBox).Items)
        Next
        Assert.NotNull(CType(Field(ed, "Logo"), PictureBox).Image)
        ' The fields open with menu 3's stored settings.
        Assert.Equal("Журнал звонков", Field(ed, "MenuName").Text)
        Assert.Equal("MyForm_Edit", Field(ed, "FormNameEdit").Text)
        Assert.Equal("SELECT * FROM [Звонки]", Field(ed, "SQL").Text)
        Field(ed, "SQL").Text = "SELECT * FROM [Звонки] WHERE [idЗвонок]=1"
        Field(ed, "MenuName").Text = "Звонки"
        Field(ed, "FormNameEdit").Text = "formФирмы"
        Field(ed, "FieldID").Text = "idФирма"
        Click(ed, "ButOK")
        ' After OK, the row is read back from SET_Menu through index 0.
        Dim row As DataRow = INIT.Dlookup("SELECT * FROM [SET_Menu] WHERE [MenuID]=3", 0).Rows(0)
        ' Seven values are compared in one array: the four typed fields, plus MainTable,
        ' ConnectionID and Image, which the test never typed into. ConnectionID goes through CStr
        ' so that it compares with the string "1" whatever its stored type.
        Assert.Equal({"Звонки", "formФирмы", "idФирма", "Звонки", "1", "menu_calls.png", "SELECT * FROM [Звонки] WHERE [idЗвонок]=1"}, {row("MenuName"), row("FormNameEdit"), row("FieldID"), row("MainTable"), CStr(row("ConnectionID")), row("Image"), row("SQL_Catalog")})
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub J9_PagingWithPageSizeAndTrialCut()
        ' Пробный период не задан (Reg.d не выставляется): из 60 звонков при Page_Size 20 видны первые 50.
        Assert.Equal(Date.MinValue, Reg.d)
        Dim frm As FormCatalog = OpenCatalog(3)
        Dim pager As PageNavigatorPager = frm.PageDataGrid1.PageNavigator1.Controls.Find("PageNavigatorPager1", True)(0)
        Assert.Equal(20, pager.Page_Size)
        Assert.Equal(50, frm.PageDataGrid1.DataGridView1.Rows.Count)
        Assert.Equal(3, pager.Page_Total)
        ' Страница 2 - строки 21-40 (так её выбирает щелчок по номеру страницы).
        pager.Page_CurrentIndex = 2
        ' The new index is applied through Setting_DataSource, and the grid is checked after the
        ' message pump.
        pager.Setting_DataSource()
        Pump()
        Dim g As DataGridView = frm.PageDataGrid1.DataGridView1
        Assert.Equal(20, g.Rows.Count)
        ' Pages are numbered from 1, so page 2 starts at (2 - 1) × 20 + 1 = 21 and holds 20 rows.
        Assert.Equal(21, g.Rows(0).Cells("idЗвонок").Value)
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub J10_ColumnStylesExportAndRowLeaveSave()
        ' Колонка "Результат" в стиле пароля (10), список "Компания" только для чтения.
        INIT.ExecuteNonQuery(0, "UPDATE [SET_Columns] SET [ColumnStyle]=10 WHERE [GroupID]='Каталог_Результаты' AND [ColumnName]='РезультатКонтакта'")
        ' Both SET_Columns updates run on index 0 before the catalog opens, so the catalog is
        ' built from the changed settings.
        INIT.ExecuteNonQuery(0, "UPDATE [SET_Columns] SET [IsReadOnly]=1 WHERE [GroupID]='Каталог_Результаты' AND [ColumnName]='idФирма'")
        Dim frm As FormCatalog = OpenCatalog(1)
        Dim g As DataGridView = frm.PageDataGrid1.DataGridView1
        ' The column in password style keeps its header caption.
        Assert.Equal("Результат", g.Columns("РезультатКонтакта").HeaderText)
        ' Щелчок по ячейке списка только для чтения: список не раскрывается, ошибки нет.
        g.CurrentCell = g("idФирма", 0)
        ' OnCellClick is protected, so reflection invokes it on the read-only combo cell of row 0.
        ' EditingControl staying Nothing shows that no editing began.
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g, {New DataGridViewCellEventArgs(g.Columns("idФирма").Index, 0)})
        Assert.Null(g.EditingControl)
        ' Стили колонок из SET_Columns: дата, число, список по представлению, "*" прячет прочие.
        Assert.Equal("d", g.Columns("ДатаКонтакта").DefaultCellStyle.Format)
        ' The date column takes its format "d" and its caption from the settings.
        Assert.Equal("Дата контакта", g.Columns("ДатаКонтакта").HeaderText)
        Assert.Equal(DataGridViewContentAlignment.MiddleRight, g.Columns("idРезультатКонтакта").DefaultCellStyle.Alignment)
        Assert.IsType(Of DataGridViewComboBoxColumn)(g.Columns("idФирма"))
        ' The combo column's DataSource is a DataTable of three rows, one per firm.
        Assert.Equal(3, CType(CType(g.Columns("idФирма"), DataGridViewComboBoxColumn).DataSource, DataTable).Rows.Count)
        Assert.False(g.Columns("ОписаниеСледКонтакта").Visible)
        ' Выгрузка в Excel (через заместитель Excel): строка заголовков и строки каталога.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath, "galdelix_export_test.xls")
        ' Using disposes the export form after the call, and an empty string from ExportToExcel
        ' means the export succeeded.
        Using ex As New FormExportExcel
            Assert.Equal("", ex.ExportToExcel(file, frm.PageDataGrid1.PageNavigator1.Parameters.DataSet.Tables(0), "Результаты"))
        End Using
        Dim lines As String() = IO.File.ReadAllLines(file)
        ' The file has four lines: one header line and the three catalog rows. So lines(2) is the
        ' second row, record 2.
        Assert.Equal(4, lines.Length)
        Assert.Contains("РезультатКонтакта", lines(0))
        Assert.Contains("Запросили прайс", lines(2))
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub J10_ToolbarExcelWritesTheFileOpensItAndGoesOn()
        Dim frm As FormCatalog = OpenCatalog(2)
        Dim file As String = IO.Path.Combine(TestDb.OutDir, "Архив", "Export.xls")
        ' The file is deleted first, so the read below can only see what this export writes.
        ' File.Delete does nothing when the file is absent.
        IO.File.Delete(file)
        ' "ОК" окна выгрузки, когда оно откроется (ShowDialog).
        Using t As New System.Windows.Forms.Timer With {.Interval = 30}
            ' TopButtonClick blocks while the dialog is shown, and the timer ticks inside that
            ' modal loop. On the first tick that finds the export form, the timer stops itself and
            ' presses the form's OK button.
            AddHandler t.Tick, Sub()
                                   For Each ex As FormExportExcel In Application.OpenForms.OfType(Of FormExportExcel).ToList
                                       t.Stop()
                                       Find(Of Button)(ex, "ButOK").PerformClick()
                                   Next
                               End Sub
            t.Start()
            ' The Using block ends only after TopButtonClick returns, so the timer is disposed
            ' after the dialog has closed.
            MyEvents.TopButtonClick(frm, "excel")
        End Using
        ' Файл убирается: окно письма (MyForm_Email) берёт первый *.xls из Архив.
        Dim lines As String() = IO.File.ReadAllLines(file)
        IO.File.Delete(file)
        ' The header plus the three firms of menu 2 make four lines.
        Assert.Equal(4, lines.Length)
        Assert.Empty(Application.OpenForms.OfType(Of FormExportExcel))
        ' Pump runs after the dialog is gone, so messages that follow the export are processed
        ' before Shown is checked.
        Pump()
        Assert.Empty(TestDb.Shown)
    End Sub

End Class
