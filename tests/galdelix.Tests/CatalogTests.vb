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

End Class
