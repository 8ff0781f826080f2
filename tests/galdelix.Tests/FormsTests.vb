Imports galdelix.Core
Imports galdelix.Controls

''' <summary>
''' Формы записи (J11-J13) на поставляемых данных: меню 10-16 (galdelix_Interface_1_forms.sql, galdelix_Work_forms.sql).
''' </summary>
Public Class FormsTests

    ' Навигатор каталога меню на записи RowIndex, как его передает PageNavigator.Record_Edit.
    Private Function Catalog(ByVal MenuID As Integer, ByVal RowIndex As Integer) As PageNavigator
        Dim Menu As Menus = INIT.MenuInfo(MenuID)
        INIT.CurrentMenu = Menu
        Dim pn As New PageNavigator
        pn.LoadRecordSource(Menu.ConnectionID, Menu.SQL_Catalog, CommandType.Text, INIT.GetMenuReadOnly(MenuID), False)
        pn.WaitLoading()
        pn.BindingSource1.Position = RowIndex
        Return pn
    End Function

    ' Форма редактирования, открытая по имени, как PageNavigator.Record_Edit открывает FormNameEdit.
    Private Function OpenEdit(ByVal pn As PageNavigator) As MyForm_Edit
        MyEvents.OpenFormByTag(INIT.CurrentMenu.FormNameEdit, pn, "edit")
        Dim frm As MyForm_Edit = Application.OpenForms.OfType(Of MyForm_Edit).Last
        Nav(frm).WaitLoading()
        Application.DoEvents()
        Return frm
    End Function

    Private Function Nav(ByVal frm As Form) As PageNavigator
        Return frm.Controls.Find("PageNavigator1", True).OfType(Of PageNavigator).First
    End Function

    ' Данные сетки страницы: записи BindingSource её навигатора после загрузки.
    Private Function Data(ByVal c As Control) As List(Of DataRow)
        Dim pn As PageNavigator = c.Controls.Find("PageNavigator1", True).OfType(Of PageNavigator).First
        pn.WaitLoading()
        Application.DoEvents()
        Return pn.BindingSource1.List.Cast(Of DataRowView).Select(Function(v) v.Row).ToList
    End Function

    <Fact>
    Public Sub J13_GetUserControl_ChoosesPageByMenuTag()
        TestDb.Fresh()
        Dim frm As New MyForm_Edit
        Assert.IsType(Of PageBank)(frm.GetUserControl("PageBank"))
        Assert.IsType(Of PageAnalyse)(frm.GetUserControl("pageanalyse"))
        Assert.IsType(Of PageDocuments)(frm.GetUserControl("PageDocuments"))
        Assert.IsType(Of PageTables)(frm.GetUserControl("PageTables"))
        Assert.Null(frm.GetUserControl("Каталог_Контрагенты"))
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub J13_MyFormEdit_HostsPageBank_WithAccountsOfRecord()
        TestDb.Fresh()
        Dim frm As MyForm_Edit = OpenEdit(Catalog(11, 0))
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
        TestDb.Fresh()
        ' Анализ: проводки записи 1 меню 12
        Dim frm As MyForm_Edit = OpenEdit(Catalog(12, 0))
        Try
            Dim page As PageAnalyse = frm.Controls.Find("PageAnalyse", True).OfType(Of PageAnalyse).Single
            FormEvents.formDefault_Load(frm, EventArgs.Empty)
            Assert.Equal({"Оплата по счету 15"}, Data(page).Select(Function(x) x("Описание") & "").ToArray)
        Finally
            frm.Close()
        End Try
        ' Документы: сетка по настройке Каталог_Вкладка_Документы
        frm = OpenEdit(Catalog(13, 1))
        Try
            Dim page As PageDocuments = frm.Controls.Find("PageDocuments", True).OfType(Of PageDocuments).Single
            FormEvents.formDefault_Load(frm, EventArgs.Empty)
            Assert.Equal({"Договор поставки № 15", "Акт сверки"}, Data(page).Select(Function(x) x("Документ") & "").ToArray)
        Finally
            frm.Close()
        End Try
        ' Таблицы: список SET_Tables рабочей базы, первая таблица в сетке
        frm = OpenEdit(Catalog(14, 0))
        Try
            Dim page As PageTables = frm.Controls.Find("PageTables", True).OfType(Of PageTables).Single
            FormEvents.formDefault_Load(frm, EventArgs.Empty)
            Dim list As ComboBox = page.Controls.Find("ComboBoxList", True).OfType(Of ComboBox).Single
            ' Рядом могут стоять справочники других областей (settings: Товары).
            Assert.Equal({"Банки", "Документы"}, list.Items.Cast(Of String).Where(Function(n) n = "Банки" Or n = "Документы").ToArray)
            Assert.Equal(3, Data(page).Count)
            list.SelectedIndex = 1
            Assert.Equal(2, Data(page).Count)
        Finally
            frm.Close()
        End Try
        Assert.Empty(TestDb.Shown)
    End Sub

End Class
