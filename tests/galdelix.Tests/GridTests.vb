Imports galdelix.Core
Imports galdelix.Controls

''' <summary>
''' J10: правка в сетке сохраняется при уходе со строки, копирование и вставка через буфер обмена.
''' </summary>
Public Class GridTests

    Public Sub New()
        TestDb.Fresh()
        INIT.CurrentMenu = New Menus With {.ConnectionID = 1}
        INIT.CurrentConnectionID = 1
        INIT.LoginConnectionID = 1
    End Sub

    ' FormEditorTables: правимая сетка справочника (PageDataGrid над MyEditorTable).
    Private Shared Function Goods(ByVal f As FormEditorTables) As PageDataGrid
        f.Show()
        Pump()
        Dim g As PageDataGrid = CType(f.Controls.Find("PageDataGrid_UserTable", True)(0), PageDataGrid)
        g.PageNavigator1.WaitLoading()
        Pump()
        g.DataGridView1.Focus()
        Return g
    End Function

    Private Shared Function Names() As String()
        Return INIT.GetDataset("SELECT [Наименование] FROM [Товары] ORDER BY [Код]", CommandType.Text, 1).Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray
    End Function

    Private updates As Integer

    Public Sub Updated(ByVal sender As Object, ByVal e As EventArgs)
        updates += 1
    End Sub

    <Fact>
    Public Sub J10_GridEditIsSavedOnceOnRowLeave()
        Using f As New FormEditorTables("Товары")
            Dim g As PageDataGrid = Goods(f)
            Dim dgv As DataGridView = g.DataGridView1
            Dim col As Integer = dgv.Columns("Наименование").Index
            dgv.CurrentCell = dgv(col, 1)
            Pump()
            TestDb.Shown.Clear()
            ' Каждое сохранение строки - один RowUpdated адаптера (заглушка OleDb, тип берём у самого адаптера).
            Dim a As Object = g.PageNavigator1.Parameters.MyAdapter.CurrentAdapter
            Dim ev As Reflection.EventInfo = a.GetType.GetEvent("RowUpdated")
            ev.AddEventHandler(a, [Delegate].CreateDelegate(ev.EventHandlerType, Me, GetType(GridTests).GetMethod("Updated")))
            dgv.BeginEdit(True)
            dgv.EditingControl.Text = "Тетрадь"
            dgv.CurrentCell = dgv(col, 0)
            Pump()
            Assert.Equal(1, updates)
            Assert.Empty(TestDb.Shown)
        End Using
        Assert.Equal("Тетрадь", Names(1))
    End Sub

    <Fact>
    Public Sub J10_PastedCellsGoIntoTheGridAsTheyWere()
        Using f As New FormEditorTables("Товары")
            Dim g As PageDataGrid = Goods(f)
            Dim dgv As DataGridView = g.DataGridView1
            Dim col As Integer = dgv.Columns("Наименование").Index
            TestDb.Shown.Clear()
            ' Две ячейки столбца, как их кладёт в буфер Excel (строки через CR LF), вставляются (Ctrl+V) со второй строки.
            Clipboard.SetText("Тетрадь" & vbCrLf & "Блокнот" & vbCrLf)
            dgv.CurrentCell = dgv(col, 1)
            dgv.ContextMenuStrip.Items("pasteCtrlVToolStripMenuItem").PerformClick()
            Assert.Equal("Тетрадь", dgv(col, 1).Value)
            Assert.Equal("Блокнот", dgv(col, 2).Value)
            ' Те же ячейки копируются (Ctrl+C) и вставляются на место: значения те же, сообщений нет.
            dgv.ClearSelection()
            dgv(col, 1).Selected = True
            dgv(col, 2).Selected = True
            dgv.ContextMenuStrip.Items("copyToolStripMenuItem").PerformClick()
            dgv.CurrentCell = dgv(col, 1)
            dgv.ContextMenuStrip.Items("pasteCtrlVToolStripMenuItem").PerformClick()
            Pump()
            Assert.Equal("Тетрадь", dgv(col, 1).Value)
            Assert.Equal("Блокнот", dgv(col, 2).Value)
            ' Вставка в строку новой записи (её ячейки пусты) записей не добавляет, ошибки нет.
            Dim count As Integer = dgv.RowCount
            Clipboard.SetText("Ручка")
            dgv.CurrentCell = dgv(col, dgv.NewRowIndex)
            dgv.ContextMenuStrip.Items("pasteCtrlVToolStripMenuItem").PerformClick()
            Pump()
            Assert.Equal(count, dgv.RowCount)
            Assert.Empty(TestDb.Shown)
        End Using
    End Sub

End Class
