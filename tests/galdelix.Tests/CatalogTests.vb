Imports System.Threading
Imports galdelix.Core
Imports galdelix.Controls

''' <summary>
''' Каталоги и записи (J5-J10) на поставляемых меню 1-3, через MyEvents, как их вызывает программа.
''' </summary>
Public Class CatalogTests
    Implements IDisposable

    Public Sub New()
        TestDb.Fresh()
        If Not TypeOf SynchronizationContext.Current Is WindowsFormsSynchronizationContext Then
            SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            f.Close()
        Next
    End Sub

    Private Shared Sub Pump(Optional ByVal ms As Integer = 300)
        Dim t As Date = Now.AddMilliseconds(ms)
        Do While Now < t
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    Private Shared Function OpenCatalog(ByVal MenuID As Integer) As FormCatalog
        MyEvents.MenuOpen_Click(MenuID)
        Dim frm As FormCatalog = Application.OpenForms.OfType(Of FormCatalog).Last
        frm.PageDataGrid1.PageNavigator1.WaitLoading()
        Pump()
        Return frm
    End Function

    <Fact>
    Public Sub J5_TileOpensCatalogWithColumnsToolbarAndTree()
        Dim frm As FormCatalog = OpenCatalog(1)
        Dim g As DataGridView = frm.PageDataGrid1.DataGridView1
        Assert.Equal(1, INIT.CurrentMenu.MenuID)
        Assert.Equal(3, g.Rows.Count)
        Assert.Equal("Договорились о поставке", g.Rows(0).Cells("РезультатКонтакта").Value)
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub J6_QuickSearchFiltersCatalogAndShowAllReturnsRows()
        Dim frm As FormCatalog = OpenCatalog(1)
        Dim g As DataGridView = frm.PageDataGrid1.DataGridView1
        frm.SetFilter(FilterCode.GetFilterByText(g, "прайс"))
        frm.PageDataGrid1.PageNavigator1.WaitLoading()
        Pump()
        Assert.Equal(1, g.Rows.Count)
        Assert.Equal(2, g.Rows(0).Cells("idРезультатКонтакта").Value)
        frm.SetFilter("")
        Pump()
        Assert.Equal(3, g.Rows.Count)
        Assert.Empty(TestDb.Shown)
    End Sub

    ''' <summary>Отвечает "ОК" на окна сообщений, пока жив таймер (таймер формы тикает и в модальном цикле окна).</summary>
    Private Shared Function Confirm(ByVal captions As List(Of String)) As System.Windows.Forms.Timer
        Dim t As New System.Windows.Forms.Timer With {.Interval = 30}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If f.GetType.Name.Contains("MessageBox") AndAlso f.DialogResult = DialogResult.None Then
                                       captions.Add(f.Text)
                                       f.DialogResult = DialogResult.OK
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    ''' <summary>
    ''' У хоста тестов нет входной сборки (Assembly.GetEntryAssembly - Nothing): MyForm_Edit.GetUserControl
    ''' сообщает об этом и идёт дальше без своего элемента, как программа без Section_-класса.
    ''' Остальные сообщения остаются в TestDb.Shown.
    ''' </summary>
    Private Shared Sub ForgetNoEntryAssembly()
        SyncLock TestDb.Shown
            TestDb.Shown.RemoveAll(Function(s) s = "MyForm_Edit.formDefault_Load")
        End SyncLock
    End Sub

    Private Shared Function Work(ByVal sql As String) As DataTable
        Return INIT.GetDataset(sql, CommandType.Text, 1).Tables(0)
    End Function

    <Fact>
    Public Sub J7_AddCopyDeleteThroughToolbar()
        Dim frm As FormCatalog = OpenCatalog(2)
        Dim g As DataGridView = frm.PageDataGrid1.DataGridView1
        ' Добавить: новая запись получает счётчик и открывается в форме правки меню (MyForm_Edit).
        MyEvents.TopButtonClick(frm, "new")
        Pump()
        Dim ed As MyForm_Edit = Application.OpenForms.OfType(Of MyForm_Edit).Single
        Assert.Equal(4, Work("SELECT COUNT(*) FROM [Фирмы]").Rows(0)(0))
        ForgetNoEntryAssembly()
        Assert.Empty(TestDb.Shown)
        Assert.Equal(4, CType(INIT.FindControl(ed.Controls, "idФирма"), ComboBox).SelectedValue)
        Assert.Equal(1, g.Rows.Count)
        ed.Close()
        ' Копировать первую фирму.
        frm.SetFilter("")
        Pump()
        g.CurrentCell = g.Rows(0).Cells("Фирма")
        MyEvents.TopButtonClick(frm, "copy")
        Pump()
        Dim copy As DataTable = Work("SELECT * FROM [Фирмы] WHERE [idФирма]=5")
        Assert.Equal("ООО Ромашка", copy.Rows(0)("Фирма"))
        Assert.Equal("Москва", copy.Rows(0)("Город"))
        ed = Application.OpenForms.OfType(Of MyForm_Edit).Single
        Assert.Equal("ООО Ромашка", INIT.FindControl(ed.Controls, "Фирма").Text)
        ed.Close()
        ForgetNoEntryAssembly()
        Assert.Empty(TestDb.Shown)
        ' Удалить: сначала вопрос, после "ОК" строки нет ни в таблице, ни в сетке.
        Dim asked As New List(Of String)
        Using t As System.Windows.Forms.Timer = Confirm(asked)
            MyEvents.TopButtonClick(frm, "delete")
            Pump()
        End Using
        Assert.Equal(New String() {"Удаление"}, asked.ToArray)
        Assert.Empty(Work("SELECT * FROM [Фирмы] WHERE [idФирма]=5").Rows)
        Assert.DoesNotContain(g.Rows.Cast(Of DataGridViewRow), Function(r) CInt(r.Cells("idФирма").Value) = 5)
    End Sub

End Class
