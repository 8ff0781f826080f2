Imports System.IO
Imports galdelix.Core
Imports galdelix.Controls

''' <summary>
''' Настройки и источники данных (J14-J18) через классы программы на поставляемых базах.
''' </summary>
Public Class SettingsTests

    Private Const Work As Integer = 1
    Private Const Import As Integer = 2

    Public Sub New()
        TestDb.Fresh()
        INIT.CurrentMenu = New Menus With {.ConnectionID = Work}
        INIT.CurrentConnectionID = Work
        INIT.LoginConnectionID = Work
    End Sub

    Private Shared Function Find(Of T As Control)(ByVal f As Control, ByVal name As String) As T
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    Private Shared Function Rows(ByVal connectionID As Integer, ByVal sql As String) As DataTable
        Return INIT.GetDataset(sql, CommandType.Text, connectionID).Tables(0)
    End Function

    Private Shared Sub Pump()
        For i As Integer = 1 To 20
            Application.DoEvents()
        Next
    End Sub

    ' Дать фоновым загрузкам и окнам сообщений закончиться.
    Private Shared Sub Settle()
        Dim until As Date = Now.AddSeconds(1.5)
        While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ' Загрузка сетки асинхронная (AsyncDataset): ждём, пока строки дойдут до BindingSource.
    Private Shared Sub Loaded(ByVal nav As PageNavigator)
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
            Settle()
            TestDb.Shown.Clear()
            Find(Of CheckBox)(f, "cbГлавноеМеню").Checked = False
            Pump()
            Dim menuGrid As PageDataGrid = Find(Of PageDataGrid)(f, "PageDataGrid_Menu")
            Loaded(menuGrid.PageNavigator1)
            Assert.Equal("SET_Menu", menuGrid.edt_MainTable, StringComparer.OrdinalIgnoreCase)
            Assert.Contains(menuGrid.PageNavigator1.BindingSource1.List.Cast(Of DataRowView), Function(r) r("Tag") = "FormSetting")

            Find(Of TabControl)(f, "groupTabs").SelectedIndex = 1
            Pump()
            Dim cnGrid As PageDataGrid = Find(Of PageDataGrid)(f, "PageDataGrid_Connections")
            Loaded(cnGrid.PageNavigator1)
            Dim row As DataRow = cnGrid.PageNavigator1.Parameters.DataSet.Tables(0).Select("ConnectionID=2")(0)
            row("Caption") = "[ИМПОРТ] 2"
            Assert.True(cnGrid.PageNavigator1.Record_Save())
        End Using
        Assert.Equal("[ИМПОРТ] 2", Rows(0, "SELECT [Caption] FROM [SET_ConnectionStrings] WHERE [ConnectionID]=2").Rows(0)(0))
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub J14_MenuRowOpensFormSettingMenuWithImageChooser()
        Using f As New FormSetting
            f.Show()
            Settle()
            TestDb.Shown.Clear()
            Find(Of CheckBox)(f, "cbГлавноеМеню").Checked = False
            Pump()
            Dim nav As PageNavigator = Find(Of PageDataGrid)(f, "PageDataGrid_Menu").PageNavigator1
            Loaded(nav)
            nav.BindingSource1.Position = nav.BindingSource1.Find("MenuID", 20)
            nav.Record_Edit()
            Pump()
            Dim ed As FormSettingMenu = Application.OpenForms.OfType(Of FormSettingMenu).Single
            Loaded(Find(Of PageNavigator)(ed, "PageNavigator1"))
            Pump()
            Try
                Assert.Equal("Глобальные настройки", Find(Of Control)(ed, "MenuName").Text)
                Assert.NotNull(Find(Of ComboBox)(ed, "Image").DataSource)
            Finally
                ed.Close()
            End Try
        End Using
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub J15_FormConnectAccess_CopiesExampleAndSavesAnEncryptedConnectionToTheFile()
        Dim dir As String = Path.Combine(Path.GetTempPath, "galdelix_access_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dir)
        Using caller As New Form, f As New FormConnectAccess(caller)
            f.Show()
            Pump()
            Find(Of TextBox)(f, "DatabaseFolder").Text = dir
            Find(Of ComboBox)(f, "DatabaseName").Text = "Новая"
            Find(Of TextBox)(f, "ConnectionName").Text = "Тест Access"
            Find(Of CheckBox)(f, "IsProtection").Checked = True
            Find(Of Button)(f, "ButOK").PerformClick()
            Pump()
        End Using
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
        Assert.Equal(2, Rows(cn.ConnectionID, "SELECT [UserName] FROM [Adm_LoginUsers]").Rows.Count)
        Assert.Contains("Администратор", TestDb.Shown)
    End Sub

End Class
