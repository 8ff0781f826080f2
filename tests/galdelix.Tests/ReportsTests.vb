Imports System.IO
Imports System.Threading
Imports galdelix.Core
Imports galdelix.Controls

''' <summary>
''' Отчеты (J19-J20): вкладка "Отчеты" формы formРезультаты (PageReports → ReportInit → Word, Excel,
''' Access), форма отчетов Form_OpenReports и правила, на которых они стоят. Хосты - заместители stubs/Office.
''' </summary>
Public Class ReportsTests
    Implements IDisposable

    Public Sub New()
        TestDb.Fresh()
        ' Как старт программы: CreateObject находит заместителей по ProgId в загруженных сборках.
        System.Reflection.Assembly.Load("galdelixOffice")
        ' xUnit creates a new instance of the class for every test and disposes it afterwards. The
        ' forms context set up here is therefore paired with TestDb.CloseForms in Dispose, once
        ' per test.
        TestDb.UseFormsContext()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        TestDb.CloseForms()
    End Sub

    ''' <summary>
    ''' Arc builds a path in the Архив folder under TestDb.OutDir, where the reports write their
    ''' finished documents.
    ''' </summary>
    Private Shared Function Arc(ByVal name As String) As String
        Return Path.Combine(TestDb.OutDir, "Архив", name)
    End Function

    ''' <summary>
    ''' Report returns a Reports record with the fixed ID 99 and the caption "Заголовок".
    ''' ListQueries is a list of queries separated by semicolons: "Q1;Q2" becomes two entries in
    ''' ReportInit.qryList.
    ''' </summary>
    Private Shared Function Report(ByVal App As String, ByVal Template As String, ByVal Queries As String) As galdelix.Core.Reports
        Return New galdelix.Core.Reports With {.ReportID = 99, .Application = App, .ReportName = "Тест", .ReportTemplate = Template, .ListQueries = Queries, .Caption = "Заголовок"}
    End Function

    <Fact>
    Public Sub J19_ReportsTabRunsWordExcelAccessOnTheRecord()
        ' The Access log has the database path with its extension changed to .access.log. The
        ' outputs are deleted first so that the assertions can only see files written by this run.
        Dim AccessLog As String = Path.ChangeExtension(INIT.GetDatabase(0, -1), ".access.log")
        For Each f In {Arc("Результат.doc"), Arc("Результат.xls"), AccessLog}
            File.Delete(f)
        Next
        ' Каталог меню 1 и его форма правки formРезультаты на первой записи, как MyEvents.OpenFormByTag.
        Dim cat As FormCatalog = OpenCatalog(1)
        ' The navigator position is saved before the edit form opens. The Tag passes that
        ' navigator together with the "edit" mode, so formРезультаты opens on the saved record.
        cat.PageDataGrid1.PageNavigator1.Record_SavePosition()
        Dim frm As New galdelix.formРезультаты
        frm.Tag = New Object() {cat.PageDataGrid1.PageNavigator1, "edit"}
        frm.Show()
        Pump()
        ' An idРезультатКонтакта of "1" confirms that the form is showing the first record.
        Assert.Equal("1", INIT.FindControl(frm.Controls, "idРезультатКонтакта").Text)
        Dim tabs As TabControl = INIT.FindControl(frm.Controls, "groupTabs")
        tabs.SelectedTab = tabs.TabPages("Отчеты")
        Pump()
        Dim page As PageReports = tabs.TabPages("Отчеты").Controls.OfType(Of PageReports).Single
        Dim list As ListView = page.Controls.Find("Result", True)(0)
        ' The list has four report types. Every type except Rdlc is checked, so ButView produces
        ' the Word, Excel and Access outputs in a single click.
        Assert.Equal({"Ms Word", "Ms Excel", "Ms Access", "Ms Rdlc"}, list.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray)
        For Each Item As ListViewItem In list.Items
            Item.Checked = Item.SubItems(1).Text <> "Ms Rdlc"
        Next
        CType(page.Controls.Find("ButView", True)(0), Button).PerformClick()
        Pump()
        ' An empty TestDb.Shown means no messages were recorded while the three reports ran.
        Assert.Empty(TestDb.Shown)
        ' Word: закладки из записи, сумма прописью через ReportMoney.
        Dim doc As String = File.ReadAllText(Arc("Результат.doc"))
        Assert.Contains("Фирма: ООО Ромашка", doc)
        Assert.Contains("Результат: Договорились о поставке", doc)
        ' The expected amount in words comes from ReportMoney.fRusMoney(125000.5, False), so the
        ' check follows the same conversion the report uses instead of hard-coding the text.
        Assert.Contains("(" & ReportMoney.fRusMoney(125000.5D, False) & ")", doc)
        ' No remaining "[[" means every bookmark placeholder in the template was replaced.
        Assert.DoesNotContain("[[", doc)
        ' Excel: A1 - заголовок отчета, с A3 - строки запроса.
        Dim xls As String() = File.ReadAllLines(Arc("Результат.xls"))
        ' The first line of the Excel output is the report title and the third line is the first
        ' query row, with its fields separated by ';'.
        Assert.Equal("Результат контакта", xls(0))
        Assert.StartsWith("Договорились о поставке;", xls(2))
        Assert.Contains(";ООО Ромашка;125000", xls(2))
        ' Access: открыт отчет шаблона в режиме просмотра.
        Assert.Contains(vbTab & "OpenReport" & vbTab & "Отчет_Результаты" & vbTab & "View=2", File.ReadAllText(AccessLog))
    End Sub

    <Fact>
    Public Sub J20_ReportFormRendersExportsAndMails()
        Dim Outlook As String = Path.Combine(TestDb.OutDir, "Outlook.log")
        File.Delete(Outlook)
        ' The report form reads INIT.CurrentMenu, so menu 1 is made current before the form is
        ' built.
        INIT.CurrentMenu = INIT.MenuInfo(1)
        ' Как ReportMsRdlc: форма программы Form_OpenReports и ее SetFormReport.
        Dim frm As New galdelix.Form_OpenReports
        ' SetFormReport(1, Nothing) selects report 1 in the same way ReportMsRdlc does.
        frm.SetFormReport(1, Nothing)
        frm.Show()
        Pump()
        Dim viewer As Control = frm.Controls.Find("ReportViewer1", True)(0)
        ' The first child control of the viewer holds the rendered text, which includes the
        ' Param_ImageLogo parameter name as well as the report body.
        Dim shown As String = viewer.Controls(0).Text
        Assert.Contains("Param_ImageLogo", shown)
        Assert.Contains("Техническое задание на доработку", shown)
        Dim dir As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        ' Button1, ButWord and ButExcel export the report to .pdf, .doc and .xls files in
        ' MyDocuments, each named by frm.ReportName.
        For Each b In {"Button1", "ButWord", "ButExcel"}
            CType(frm.Controls.Find(b, True)(0), Button).PerformClick()
        Next
        ' ReportName(".pdf") gives the export file name. Its base name is reused below to find all
        ' three exported files.
        Dim name As String = IO.Path.GetFileNameWithoutExtension(frm.ReportName(".pdf"))
        Assert.EndsWith("_техническое задание", name)
        Assert.Contains("Техническое задание на доработку", File.ReadAllText(Path.Combine(dir, name & ".pdf")))
        Assert.Contains("Техническое задание на доработку", File.ReadAllText(Path.Combine(dir, name & ".doc")))
        Assert.Contains("Notes", File.ReadAllLines(Path.Combine(dir, name & ".xls")))
        ' ButEmail runs after the PDF export because the mail log must name that exact PDF path as
        ' its attachment.
        CType(frm.Controls.Find("ButEmail", True)(0), Button).PerformClick()
        Pump()
        Dim mail As String = File.ReadAllText(Outlook)
        Assert.Contains("Attachment: " & Path.Combine(dir, name & ".pdf"), mail)
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub J21_SupportReportButtonShowsTheReport()
        ' Обращение 1 в MyForm_Support, кнопка "Отчеты" (MyEvents.OpenFormByTag("Form_OpenReports"), без SetFormReport).
        INIT.CurrentMenu = INIT.MenuTagInfo(Menus.Support.Каталог)
        ' The navigator holds only SupportID = 1 in CurrentPosition, which is the record key
        ' MyForm_Support opens on.
        Dim nav As New PageNavigator
        nav.Parameters.CurrentPosition.Add("SupportID", 1)
        Dim f As New MyForm_Support With {.Tag = New Object() {nav}}
        f.Show()
        Pump()
        Find(Of Button)(f, "ButReport").PerformClick()
        ' Single fails unless exactly one Form_OpenReports was opened by ButReport.
        Dim frm As galdelix.Form_OpenReports = Application.OpenForms.OfType(Of galdelix.Form_OpenReports).Single
        Pump()
        Assert.Contains("Техническое задание на доработку", Find(Of Control)(frm, "ReportViewer1").Controls(0).Text)
        ' Button1 is clicked on a form that was opened without SetFormReport, and it still raises
        ' no message.
        Find(Of Button)(frm, "Button1").PerformClick()
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub ReportInit_PathsByTemplateAndDispatchByMode()
        ' PathDot is taken from the Templates folder and PathDoc from the Архив folder, with .dot
        ' changed to .doc and .xlt to .xls. For example, Книга.xlt becomes Книга.xls, while
        ' Отчет.DOT keeps its upper-case name unchanged.
        Dim r As New ReportInit(Report("Ms Word", "Справка.dot", "Q1;Q2"), 1)
        Assert.EndsWith("\Templates\Справка.dot", r.PathDot)
        Assert.EndsWith("\Архив\Справка.doc", r.PathDoc)
        Assert.Equal({"Q1", "Q2"}, r.qryList)
        Assert.Equal("Заголовок", r.Caption)
        Assert.EndsWith("\Архив\Книга.xls", New ReportInit(Report("Ms Excel", "Книга.xlt", ""), 1).PathDoc)
        Assert.EndsWith("\Архив\Отчет.DOT", New ReportInit(Report("Ms Word", "Отчет.DOT", ""), 1).PathDoc)
        ' Режим "view" (по умолчанию) не открывает ничего; view_template открывает Word без заполнения.
        File.Delete(Arc("Результат.doc"))
        Dim w As New ReportInit(Report("Ms Word", "Результат.dot", "SELECT 1 AS [Фирма]"), 1)
        ' In the default "view" mode and in "view_template", OpenReport writes no filled document.
        ' Only "view_report" fills the template, producing "Фирма: 1" from SELECT 1 AS [Фирма].
        w.OpenReport()
        w.ModeOpen = "view_template" : w.OpenReport()
        Assert.False(File.Exists(Arc("Результат.doc")))
        w.ModeOpen = "view_report" : w.OpenReport()
        Assert.Contains("Фирма: 1", File.ReadAllText(Arc("Результат.doc")))
        ' Таблица в Access открывается в режиме, заданном acView.
        Dim AccessLog As String = Path.ChangeExtension(INIT.GetDatabase(0, -1), ".access.log")
        File.Delete(AccessLog)
        ' With ModeOpen "view_table" and acView "acViewDesign", OpenTable logs View=1. The report
        ' opened in J19 logs View=2 instead.
        Dim t As New ReportInit(Report("Ms Access", "Таблица", ""), 1) With {.ModeOpen = "view_table", .acView = "acViewDesign"}
        Dim acc As New ReportMsAccess
        acc.OpenTable(t)
        Assert.Contains(vbTab & "OpenTable" & vbTab & "Таблица" & vbTab & "View=1", File.ReadAllText(AccessLog))
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub ReportMsWord_FieldRules()
        ' The template has four kinds of field: the bookmark Имя with numbered copies _1, _2 and
        ' _4 (there is no _3), a Сумма field, and the fields W1 to W3 for Фирма.
        File.WriteAllLines(Path.Combine(TestDb.OutDir, "Templates", "Правила.dot"),
            {"[[Имя]] / [[Имя_1]] / [[Имя_2]] / [[Имя_4]]", "[[Сумма]]", "[[W1_Фирма]]", "[[W2_Фирма]]", "[[W3_Фирма]]"})
        ' The first query supplies Имя and a Сумма field whose ~~fRusMoney suffix asks for the
        ' amount in words. The second query supplies the W_ column once per firm and another Имя
        ' column.
        Dim r As New ReportInit(Report("Ms Word", "Правила.dot",
            "SELECT 'Ромашка' AS [Имя], 121 AS [Сумма~~fRusMoney];SELECT [Фирма] AS [W_Фирма], [Фирма] AS [Имя] FROM [Фирмы] ORDER BY [idФирма]"), 1)
        r.acView = "acViewNormal"
        ' OpenReport returns the path of the document it wrote, and that path must equal PathDoc.
        Assert.Equal(r.PathDoc, New ReportMsWord().OpenReport(r))
        Dim lines As String() = File.ReadAllLines(r.PathDoc)
        ' Копии закладки - до первого пропуска; поля W_ - по записи; прочие - из первой записи.
        Assert.Equal("Ромашка / Ромашка / Ромашка / ", lines(0))
        ' Because of the ~~fRusMoney suffix, the value 121 is written in words, matching
        ' fRusMoney(121, False).
        Assert.Equal(ReportMoney.fRusMoney(121D, False), lines(1))
        Assert.Equal({"ООО Ромашка", "АО Василёк", "ИП Лютиков"}, lines.Skip(2).Take(3).ToArray)
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub ReportMsExcel_HeaderModeFillsCellsByFieldName()
        ' The template has "{0}" in A1 and "x" in A2, so the test can show which cells are
        ' overwritten and which are kept.
        File.WriteAllLines(Path.Combine(TestDb.OutDir, "Templates", "Шапка.xlt"), {"{0}", "x"})
        Dim r As New ReportInit(Report("Ms Excel", "Шапка.xlt",
            "SELECT 'Ромашка' AS [B2_Фирма], 'Москва' AS [C3_Город], '1' AS [A4_Код], 'нет' AS [ABCDE_Лишнее]"), 1)
        r.acView = "acViewNormal"
        Assert.Equal(r.PathDoc, New ReportMsExcel().OpenReport(r, False))
        Dim lines As String() = File.ReadAllLines(r.PathDoc)
        ' Три поля и больше с "_" - только шапка: ячейка - текст до "_"; A1 не трогается.
        Assert.Equal("{0}", lines(0))
        ' B2_Фирма writes into row 2, column B, after the "x" already there. C3 gives ";;Москва"
        ' and A4 gives "1". The ABCDE_ field writes nothing anywhere.
        Assert.Equal("x;Ромашка", lines(1))
        Assert.Equal(";;Москва", lines(2))
        Assert.Equal("1", lines(3))
        Assert.DoesNotContain(lines, Function(l) l.Contains("нет"))
    End Sub
End Class
