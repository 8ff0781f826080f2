Imports System.IO
Imports galdelix.Core
Imports galdelix.Controls

''' <summary>
''' Настройки и источники данных (J14-J18) через классы программы на поставляемых базах.
''' </summary>
Public Class SettingsTests

    ''' <summary>
    ''' Work (1) is the data connection and Import (2) is the source for sync. Queries sent through
    ''' connection 0 read the SET_ settings tables.
    ''' </summary>
    Private Const Work As Integer = 1
    Private Const Import As Integer = 2

    ''' <summary>
    ''' The current menu, the current connection and the login connection all point at Work, so
    ''' forms that use the current connection read the Work data.
    ''' </summary>
    Public Sub New()
        TestDb.Fresh()
        INIT.CurrentMenu = New Menus With {.ConnectionID = Work}
        INIT.CurrentConnectionID = Work
        INIT.LoginConnectionID = Work
    End Sub

    ''' <summary>
    ''' Rows returns only the first table of the DataSet returned by INIT.GetDataset.
    ''' </summary>
    Private Shared Function Rows(ByVal connectionID As Integer, ByVal sql As String) As DataTable
        Return INIT.GetDataset(sql, CommandType.Text, connectionID).Tables(0)
    End Function

    ' Загрузка сетки асинхронная (AsyncDataset): ждём, пока строки дойдут до BindingSource.
    Private Shared Sub Loaded(ByVal nav As PageNavigator)
        ' After WaitLoading, the method polls every 20 ms, for up to 10 seconds, until the
        ' BindingSource has rows. An empty result only costs the full wait; it does not fail here.
        nav.WaitLoading()
        Dim until As Date = Now.AddSeconds(10)
        While nav.BindingSource1.Count = 0 AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Pump()
    End Sub

    ' Каталог SQL Server этого теста: своя пустая папка.
    Private Shared Function FreshSqlFolder() As String
        ' A unique folder named with a GUID is published through GALDELIX_SQLSERVER. Databases
        ' created in a test, such as Склад.mdf in J16, land in this folder and not in one left
        ' over from an earlier run.
        Dim dir As String = Path.Combine(Path.GetTempPath, "galdelix_sql_" & Guid.NewGuid.ToString("N"))
        Environment.SetEnvironmentVariable("GALDELIX_SQLSERVER", dir)
        Return dir
    End Function

    <Fact>
    Public Sub J14_FormSetting_LoadsTabsThroughSettingAndSavesAnEdit()
        Using f As New FormSetting
            f.Show()
            Pump()
            ' Вкладка "Свойства" (PageProperties, J12) читает представление ВСЕ_Свойства рабочей базы - не эта работа.
            Pump(1500)
            TestDb.Shown.Clear()
            ' After cbГлавноеМеню is unchecked, the menu grid must list the row whose Tag is
            ' FormSetting.
            Find(Of CheckBox)(f, "cbГлавноеМеню").Checked = False
            Pump()
            Dim menuGrid As PageDataGrid = Find(Of PageDataGrid)(f, "PageDataGrid_Menu")
            Loaded(menuGrid.PageNavigator1)
            ' The main table name is compared without regard to case.
            Assert.Equal("SET_Menu", menuGrid.edt_MainTable, StringComparer.OrdinalIgnoreCase)
            Assert.Contains(menuGrid.PageNavigator1.BindingSource1.List.Cast(Of DataRowView), Function(r) r("Tag") = "FormSetting")

            ' The connections grid is on the second tab and only loads once that tab is selected.
            Find(Of TabControl)(f, "groupTabs").SelectedIndex = 1
            Pump()
            Dim cnGrid As PageDataGrid = Find(Of PageDataGrid)(f, "PageDataGrid_Connections")
            Loaded(cnGrid.PageNavigator1)
            ' The edit is made directly on the DataRow in the navigator's DataSet. Record_Save
            ' must return True, and the query after Using confirms the caption reached
            ' SET_ConnectionStrings.
            Dim row As DataRow = cnGrid.PageNavigator1.Parameters.DataSet.Tables(0).Select("ConnectionID=2")(0)
            row("Caption") = "[ИМПОРТ] 2"
            Assert.True(cnGrid.PageNavigator1.Record_Save())
        End Using
        Assert.Equal("[ИМПОРТ] 2", Rows(0, "SELECT [Caption] FROM [SET_ConnectionStrings] WHERE [ConnectionID]=2").Rows(0)(0))
        Assert.Empty(TestDb.Shown)
    End Sub

    ' Из главного окна, до каталога (текущего меню нет: вкладка "Свойства" - в базе интерфейса).
    ' Правка в сетке настроек (PageDataGrid.Setting: записи правятся в сетке) пишется в базу при уходе со строки.
    <Fact>
    Public Sub J14_SettingGridEditIsSavedOnRowLeave()
        ' With no current menu the form behaves as when opened from the main window.
        INIT.CurrentMenu = Nothing
        Using f As New FormSetting
            f.Show()
            Pump()
            Pump(1500)
            Find(Of TabControl)(f, "groupTabs").SelectedIndex = 1
            Pump()
            Dim dgv As DataGridView = Find(Of PageDataGrid)(f, "PageDataGrid_Connections").DataGridView1
            Loaded(Find(Of PageDataGrid)(f, "PageDataGrid_Connections").PageNavigator1)
            ' The row is found by its ConnectionID value rather than by its index, so the test
            ' does not depend on the grid's sort order.
            Dim r As DataGridViewRow = dgv.Rows.Cast(Of DataGridViewRow).First(Function(x) x.Cells("ConnectionID").Value = 2)
            dgv.Focus()
            dgv.CurrentCell = r.Cells("Caption")
            Pump()
            ' The new text is typed into the editing control, and the current cell then moves to
            ' row 0. Leaving the row commits the edit and saves it; without the move the text
            ' would stay in the editor.
            dgv.BeginEdit(True)
            dgv.EditingControl.Text = "[ИМПОРТ] 2"
            dgv.CurrentCell = dgv.Rows(0).Cells("Caption")
            Pump()
            Assert.Equal("[ИМПОРТ] 2", Rows(0, "SELECT [Caption] FROM [SET_ConnectionStrings] WHERE [ConnectionID]=2").Rows(0)(0))
        End Using
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub J14_MenuRowOpensFormSettingMenuWithImageChooser()
        Using f As New FormSetting
            f.Show()
            Pump(1500)
            TestDb.Shown.Clear()
            Find(Of CheckBox)(f, "cbГлавноеМеню").Checked = False
            Pump()
            Dim nav As PageNavigator = Find(Of PageDataGrid)(f, "PageDataGrid_Menu").PageNavigator1
            Loaded(nav)
            ' BindingSource.Find gives the index of MenuID 20. Record_Edit on that position opens
            ' FormSettingMenu.
            nav.BindingSource1.Position = nav.BindingSource1.Find("MenuID", 20)
            nav.Record_Edit()
            Pump()
            ' Single fails unless exactly one FormSettingMenu was opened.
            Dim ed As FormSettingMenu = Application.OpenForms.OfType(Of FormSettingMenu).Single
            Loaded(Find(Of PageNavigator)(ed, "PageNavigator1"))
            Pump()
            ' The editor is a separate form outside the Using block, so Finally closes it even
            ' when an assertion fails.
            Try
                Assert.Equal("Глобальные настройки", Find(Of Control)(ed, "MenuName").Text)
                ' A non-null DataSource shows that the image chooser was bound to its list.
                Assert.NotNull(Find(Of ComboBox)(ed, "Image").DataSource)
            Finally
                ed.Close()
            End Try
        End Using
        Assert.Empty(TestDb.Shown)
    End Sub

    ' Из главного окна: OK в FormSettingMenu сохраняет строку, и сетка "Меню" показывает новое имя.
    <Fact>
    Public Sub J14_MenuRowOkRefreshesTheSettingGrid()
        INIT.CurrentMenu = Nothing
        Using f As New FormSetting
            f.Show()
            Pump(1500)
            TestDb.Shown.Clear()
            Dim nav As PageNavigator = Find(Of PageDataGrid)(f, "PageDataGrid_Menu").PageNavigator1
            Loaded(nav)
            nav.BindingSource1.Position = nav.BindingSource1.Find("MenuID", 2)
            ' Двойной щелчок: второй щелчок начинает правку ячейки, затем сетка открывает строку (PageDataGrid.DoubleClick).
            Dim dgv As DataGridView = nav.DataGridView1
            dgv.Focus()
            dgv.CurrentCell = dgv.CurrentRow.Cells("MenuName")
            dgv.BeginEdit(True)
            ' OnDoubleClick is protected, so it is invoked through reflection. Calling it while
            ' the cell is in edit mode reproduces the second click of a real double click.
            GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dgv, {EventArgs.Empty})
            Pump()
            Dim ed As FormSettingMenu = Application.OpenForms.OfType(Of FormSettingMenu).Single
            Dim edNav As PageNavigator = Find(Of PageNavigator)(ed, "PageNavigator1")
            Loaded(edNav)
            Find(Of Control)(ed, "MenuName").Text = "Клиенты 2"
            ' ButOK on the editor's navigator saves the row. Loaded(nav) then waits for the
            ' settings grid to reload before the new name is read back.
            Find(Of Button)(edNav, "ButOK").PerformClick()
            Pump()
            Loaded(nav)
            Assert.Equal("Клиенты 2", nav.BindingSource1.List.Cast(Of DataRowView).Single(Function(r) r("MenuID") = 2)("MenuName"))
        End Using
        Assert.Equal("Клиенты 2", Rows(0, "SELECT [MenuName] FROM [SET_Menu] WHERE [MenuID]=2").Rows(0)(0))
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub J15_FormConnectAccess_CopiesExampleAndSavesAnEncryptedConnectionToTheFile()
        ' Each run gets its own new folder for the copied database.
        Dim dir As String = Path.Combine(Path.GetTempPath, "galdelix_access_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dir)
        ' FormConnectAccess is given a caller form, and the Using block disposes both forms.
        Using caller As New Form, f As New FormConnectAccess(caller)
            f.Show()
            Pump()
            Find(Of TextBox)(f, "DatabaseFolder").Text = dir
            Find(Of ComboBox)(f, "DatabaseName").Text = "Новая"
            Find(Of TextBox)(f, "ConnectionName").Text = "Тест Access"
            ' IsProtection makes the saved connection string encrypted: the stored value starts
            ' with "@@@" and INIT.DeValue restores the plain string.
            Find(Of CheckBox)(f, "IsProtection").Checked = True
            Find(Of Button)(f, "ButOK").PerformClick()
            Pump()
        End Using
        ' Pressing OK leaves a MyForm_Login open, which is closed here. ToList takes a copy first
        ' because closing a form changes Application.OpenForms during the loop.
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
            If TypeOf frm Is MyForm_Login Then frm.Close()
        Next
        Assert.True(File.Exists(Path.Combine(dir, "Новая.mdb")))
        Dim cn As ConnectionStrings = INIT.AllConnectionStrings.Find(Function(c) c.Caption = "Тест Access")
        Assert.NotNull(cn)
        ' Save.ConnectionStrings зашифровал строку при перезагрузке; расшифрованная указывает на скопированный файл.
        Dim stored As String = Rows(0, "SELECT [ConnectionString] FROM [SET_ConnectionStrings] WHERE [Caption]='Тест Access'").Rows(0)(0)
        Assert.StartsWith("@@@", stored)
        Assert.EndsWith("Новая.mdb", INIT.DeValue(stored))
        ' The new database already contains two users in Adm_LoginUsers, carried over with the
        ' copied example file.
        Assert.Equal(2, Rows(cn.ConnectionID, "SELECT [UserName] FROM [Adm_LoginUsers]").Rows.Count)
        Assert.Contains("Администратор", TestDb.Shown)
    End Sub

    <Fact>
    Public Sub J16_FormConnectSqlServer_ChecksListsCreatesAndSavesAndTheLoginFillsTheEmptyDatabase()
        Dim dir As String = FreshSqlFolder()
        Using f As New formConnectSqlServer
            f.Show()
            Pump()
            ' Setting the server and turning on integrated security runs the connection check,
            ' which reports its result in LabelStatus.
            Find(Of ComboBox)(f, "SqlServerName").Text = "localhost\SQLEXPRESS"
            Find(Of CheckBox)(f, "cbxIntegratedSecurity").Checked = True
            Pump()
            Assert.Equal("Проверка прошла успешно. Выберите базу данных.", Find(Of Label)(f, "LabelStatus").Text)
            ' CREATE DATABASE runs against master, and the .mdf file must appear in the folder
            ' from FreshSqlFolder.
            Assert.True(f.ExecuteNonQuery("CREATE DATABASE [Склад]", "master"))
            Assert.True(File.Exists(Path.Combine(dir, "Склад.mdf")))
            ' database_id > 4 leaves out the SQL Server system databases, so Склад must be the
            ' only database listed.
            Assert.Equal(New Object() {"Склад"}, f.ExecuteQueryRows("SELECT name FROM sys.databases d WHERE d.database_id > 4").Values.Cast(Of Object).ToArray)
            Assert.Equal(0, CInt(f.ExecuteQueryRows("SELECT Count(*) as Tables_Count from INFORMATION_SCHEMA.TABLES", "List", "Склад")(0)))
            ' Соединение с пустой базой сохраняется тем же SaveConnection, что и по OK.
            Find(Of ComboBox)(f, "SqlDatabase").Text = "Склад"
            ' GetDbConnection fills sqlConnectionString as a side effect, and the connection it
            ' returns is disposed immediately.
            f.GetDbConnection("Склад").Dispose()
            Assert.StartsWith("Provider=SQLOLEDB;Data Source=localhost\SQLEXPRESS;Initial Catalog=Склад", Find(Of TextBox)(f, "sqlConnectionString").Text)
            ' SaveConnection is private, so it is called through reflection, and it returns a
            ' Boolean.
            Assert.True(CBool(GetType(formConnectSqlServer).GetMethod("SaveConnection", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, Nothing)))
        End Using
        ' LoadALL reloads the connection list, so the new entry can be found by its
        ' "server.database" caption.
        INIT.LoadALL()
        Dim cn As ConnectionStrings = INIT.AllConnectionStrings.Find(Function(c) c.Caption = "localhost\SQLEXPRESS.Склад")
        Assert.Equal("SQLOLEDB", cn.Provider)
        ' Проверка входа создаёт таблицы пустой базы скриптом Templates\SQL\CreateDatabase.sql.
        INIT.CurrentConnectionID = cn.ConnectionID
        Using login As New MyForm_Login
            ' VerifyTables returns an empty string on success. For an empty database it creates
            ' two tables, and the first user's password is stored as the MD5 hash of the user name
            ' and password joined by "==".
            Assert.Equal("", login.VerifyTables())
        End Using
        Dim users As DataTable = Rows(cn.ConnectionID, "SELECT [UserName], [Password] FROM [Adm_LoginUsers] ORDER BY [UserID]")
        Assert.Equal("Администратор", users.Rows(0)(0))
        Assert.Equal(CoreSecurity.getMD5Hash("Администратор==admin"), users.Rows(0)(1))
        Assert.Equal(2, CInt(Rows(cn.ConnectionID, "SELECT Count(*) FROM INFORMATION_SCHEMA.TABLES").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub J17_SyncButton_BringsImportRowsIntoTheLoginDatabase()
        Using m As New MyForm_Main
            m.Show()
            Pump()
            ' The sync button is visible for the login connection, and clicking it copies the
            ' Import rows into Work. Pump(1500) gives the sync time to finish.
            Dim sync As Button = Find(Of Button)(m, "But_Sync")
            Assert.True(sync.Visible)
            sync.PerformClick()
            Pump(1500)
        End Using
        Dim t As DataTable = Rows(Work, "SELECT [ТоварID], [Наименование], [Цена] FROM [Товары] ORDER BY [ТоварID]")
        ' After sync Work holds IDs 1, 2 and 4, the second row's price is 30, and the only
        ' recorded message is "Синхронизация".
        Assert.Equal(New Integer() {1, 2, 4}, t.Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray)
        Assert.Equal(30D, t.Rows(1)(2))
        Assert.Equal("Тетрадь", t.Rows(2)(1))
        Assert.Equal(New String() {"Синхронизация"}, TestDb.Shown.ToArray)
    End Sub

    <Fact>
    Public Sub J17_SyncRules_DeleteMissingRowsAndFilterByKey()
        ' The sync form is built without being shown, so its rule methods can be called directly
        ' on small tables.
        Dim s As New MyForm_Sync(Import, Work)
        Dim t1 As New DataTable, t2 As New DataTable
        For Each t As DataTable In {t1, t2}
            t.Columns.Add("ID", GetType(Integer)) : t.Columns.Add("Code", GetType(String))
        Next
        t1.Rows.Add(1, "a") : t1.Rows.Add(2, "O'Brien")
        t2.Rows.Add(1, "a") : t2.Rows.Add(3, "c")
        ' AcceptChanges makes the rows of t2 Unchanged, so Delete marks a row Deleted. A row still
        ' in the Added state would be removed outright instead.
        t2.AcceptChanges()
        ' DeleteRows marks the rows of t2 whose ID is missing from t1. ID 3 is missing, giving a
        ' count of 1, and ID 1 stays Unchanged.
        Assert.Equal(1, s.DeleteRows(t1, t2, "ID", Nothing))
        Assert.Equal(DataRowState.Deleted, t2.Rows(1).RowState)
        Assert.Equal(DataRowState.Unchanged, t2.Rows(0).RowState)
        ' GetFilter builds one condition per name in the comma-separated key list. Numbers are
        ' left bare and strings are quoted, with apostrophes doubled, so O'Brien becomes
        ' 'O''Brien'.
        Assert.Equal("[ID] = 2 AND [Code] = 'O''Brien'", s.GetFilter(t1.Rows(1), "ID,Code"))
        s.Dispose()
    End Sub

    <Fact>
    Public Sub J17_SyncOkPath_TablesSyncTemplateUpdatesAndDeletesOnSqlServer()
        FreshSqlFolder()
        ' The same connection string is reused with a different catalog for IDs 5, 6 and 7:
        ' master, A and B.
        Dim master As String = "Provider=SQLOLEDB;Data Source=localhost;Integrated Security=SSPI;Initial Catalog="
        ' INIT.ExecuteNonQuery returns an empty string on success and runs each part separated by
        ' GO as its own batch.
        Assert.Equal("", INIT.ExecuteNonQuery(0, "INSERT INTO [SET_ConnectionStrings] ([ConnectionID],[Caption],[ConnectionString],[Provider],[ProviderInvariantName]) VALUES (5,'m','" & master & "master','SQLOLEDB','System.Data.OleDB')" & vbCrLf & "GO" & vbCrLf &
                                            "INSERT INTO [SET_ConnectionStrings] ([ConnectionID],[Caption],[ConnectionString],[Provider],[ProviderInvariantName]) VALUES (6,'a','" & master & "A','SQLOLEDB','System.Data.OleDB')" & vbCrLf & "GO" & vbCrLf &
                                            "INSERT INTO [SET_ConnectionStrings] ([ConnectionID],[Caption],[ConnectionString],[Provider],[ProviderInvariantName]) VALUES (7,'b','" & master & "B','SQLOLEDB','System.Data.OleDB')"))
        ' LoadALL makes the three new connection IDs known before they are used.
        INIT.LoadALL()
        Assert.Equal("", INIT.ExecuteNonQuery(5, "CREATE DATABASE [A]" & vbCrLf & "GO" & vbCrLf & "CREATE DATABASE [B]"))
        For Each id As Integer In {6, 7}
            ' Databases A and B both get Товары with row 1. A also gets row 2 and B gets row 3.
            ' Row 1 is then renamed in A, so the sync from 6 to 7 has one row to update, one to
            ' delete and one to insert.
            Assert.Equal("", INIT.ExecuteNonQuery(id, "CREATE TABLE [Товары] ([ТоварID] INTEGER IDENTITY(1,1) PRIMARY KEY, [Наименование] NVARCHAR(255))" & vbCrLf & "GO" & vbCrLf &
                                                "INSERT INTO [Товары] ([ТоварID], [Наименование]) VALUES (1, N'Карандаш')" & vbCrLf & "GO" & vbCrLf &
                                                "INSERT INTO [Товары] ([ТоварID], [Наименование]) VALUES (" & If(id = 6, "2, N'Ручка'", "3, N'Ластик'") & ")"))
        Next
        Assert.Equal("", INIT.ExecuteNonQuery(6, "UPDATE [Товары] SET [Наименование] = N'Карандаш 2' WHERE [ТоварID] = 1"))
        Using s As New MyForm_Sync(6, 7)
            s.Show()
            Pump()
            Find(Of Button)(s, "OK").PerformClick()
            Pump(1500)
        End Using
        Dim t As DataTable = Rows(7, "SELECT [ТоварID], [Наименование] FROM [Товары] ORDER BY [ТоварID]")
        ' Строка 1 обновлена, 3 удалена; новая строка 2 уходит в SqlBulkCopy (Mono SqlClient), который
        ' строку с Provider= не принимает: строка не вставлена, ошибка показана.
        Assert.Equal(New Integer() {1}, t.Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray)
        Assert.Equal("Карандаш 2", t.Rows(0)(1))
        ' The error message names galdelixControls.
        Assert.Contains("galdelixControls", TestDb.Shown)
    End Sub

    <Fact>
    Public Sub J18_FormEditorTables_ImportsTheTablesWorkbook()
        Using f As New FormEditorTables("Товары")
            f.Show()
            Pump()
            Dim book As ComboBox = Find(Of ComboBox)(f, "FileNameExcel")
            ' The import workbook offered by default is Товары.xlsx.
            Assert.Equal("Товары.xlsx", book.Text)
            Find(Of Button)(f, "ButImport").PerformClick()
            Pump(1500)
        End Using
        Dim t As DataTable = Rows(Work, "SELECT [Код], [Наименование], [Цена] FROM [Товары] ORDER BY [Код]")
        ' After the import the codes are A-01, A-02, A-03 and A-05, the second row's price is 27,
        ' and the only recorded message is "Обновление".
        Assert.Equal(New String() {"A-01", "A-02", "A-03", "A-05"}, t.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray)
        Assert.Equal(27D, t.Rows(1)(2))
        Assert.Equal("Линейка", t.Rows(3)(1))
        Assert.Equal(New String() {"Обновление"}, TestDb.Shown.ToArray)
    End Sub

    <Fact>
    Public Sub J18_ImportRules_RowsMatchByTheSettingSheetsKey()
        Dim book As String = Path.Combine(TestDb.OutDir, "Templates", "Excel", "Товары.xlsx")
        Dim imp As New ImportExcelSheet
        ' LoadExcelSheets returns a Hashtable keyed by sheet names, which carry the "$" suffix.
        Dim sheets As Hashtable = imp.LoadExcelSheets(book)
        Assert.True(sheets.ContainsKey("Товары$") AndAlso sheets.ContainsKey("Setting$"))
        Dim sheet As String = "Товары$"
        ' The filter template for the sheet, with {Код} filled in for each row, comes from the
        ' Setting sheet. Get_FilterBySheet also rewrites the caller's variable, removing the "$"
        ' from "Товары$".
        Assert.Equal("Код='{Код}'", imp.Get_FilterBySheet(sheet))
        Assert.Equal("Товары", sheet)
        ' По ключу Код: A-03 обновлена (хотя стоит первой), A-09 добавлена, пустая строка пропущена.
        Dim x As New DataTable("Товары$")
        x.Columns.Add("Код") : x.Columns.Add("Наименование")
        x.Rows.Add("A-09", "Скрепка") : x.Rows.Add("A-03", "Ластик мягкий") : x.Rows.Add(DBNull.Value, DBNull.Value)
        ' SyncData returns 2: A-09 is inserted and A-03 is updated, and the row with both cells
        ' empty is skipped. The price of A-03 stays 5 because x has no Цена column.
        Assert.Equal(2, imp.SyncData(Nothing, "SELECT * FROM [Товары]", x))
        Dim t As DataTable = Rows(Work, "SELECT [Код], [Наименование], [Цена] FROM [Товары] ORDER BY [Код]")
        Assert.Equal(New String() {"A-01", "A-02", "A-03", "A-09"}, t.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray)
        Assert.Equal("Ластик мягкий", t.Rows(2)(1))
        Assert.Equal(5D, t.Rows(2)(2))
        Assert.Empty(TestDb.Shown)
    End Sub

End Class
