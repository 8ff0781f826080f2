''' <summary>
''' Shows a paged catalog grid with a left menu panel, a top icon menu, a quick text search and an
''' advanced find dialog. On load the form reads a menu ID and adapter parameters from Tag. SetMenu
''' stores them for a tab and makes that menu the global current menu, then the tab-change handler
''' reloads the grid, caption, read-only flag and menus. Both searches go through SetFilter, which
''' keeps one filter string per tab in MyFilter, hands it to the page navigator and raises
''' OnSetFilter. Search text is appended to the MyData_BUFFER table and read back as auto-complete
''' suggestions for the same box.
''' </summary>
Public Class FormCatalog
    Public MenuItemTop As MenuItemTop
    ''' <summary>
    ''' Two slots, indexed by TabGroup.SelectedIndex, so every filter access assumes the selected
    ''' tab is 0 or 1; an index of -1 or 2 throws.
    ''' </summary>
    Public MyFilter(1) As String
    Public DataGridView1 As DataGridView
    Public PageNavigator1 As PageNavigator
    Public MenuItemCatalog1 As MenuLeftTab1
    Public Parameters As galdelix.Core.AdapterParameters
    ''' <summary>
    ''' These hold what SetMenu received for each tab, so TabGroup_SelectedIndexChanged can restore
    ''' them; only the tab 0 pair is restored there.
    ''' </summary>
    Public MenuID_Tab1 As Integer = 0
    Public MenuID_Tab2 As Integer = 0
    Public Parameters_Tab1 As galdelix.Core.AdapterParameters
    Public Parameters_Tab2 As galdelix.Core.AdapterParameters
    ''' <summary>
    ''' Raised at the end of SetFilter with the hashtable passed to it, which is Nothing for both
    ''' search buttons.
    ''' </summary>
    Event OnSetFilter(ByVal MyFilterSQL As Hashtable)
    Dim frmLoading As New FormLoading
    Private WithEvents frmProgress2 As New FormLoading
    '-----------------------------------------------------
    '     LoadMenu
    '-----------------------------------------------------
    Public Sub SetMenu(ByVal MenuID As Long, ByVal AdapterParameters1 As core.AdapterParameters, Optional ByVal TabNumber As Integer = 0)
        Try
            Parameters = AdapterParameters1
            Parameters.IsReadOnly = Core.INIT.GetMenuReadOnly(CInt(MenuID)) '---настройка Защищенных полей
            ' TabNumber 0 fills the tab 1 slots; any other value fills the tab 2 slots.
            If TabNumber = 0 Then
                MenuID_Tab1 = CInt(MenuID)
                Parameters_Tab1 = AdapterParameters1
            Else
                MenuID_Tab2 = CInt(MenuID)
                Parameters_Tab2 = AdapterParameters1
            End If
            galdelix.Core.INIT.CurrentMenu = galdelix.Core.INIT.MenuInfo(CInt(MenuID))
            '==============================================
            DataGridView1 = PageDataGrid1.DataGridView1
            ' Reapplies the selected tab's stored filter. On first load that slot is still
            ' Nothing, which VB compares equal to "", so the empty branch runs and loads the
            ' record source if the grid has no navigator yet.
            SetFilter(MyFilter(TabGroup.SelectedIndex), Nothing)
            PageNavigator1 = PageDataGrid1.PageNavigator1
            PageNavigator1.PageDataGrid1 = PageDataGrid1
            PageNavigator1.SetDefaultButtons(PageNavigator.TypeView.Catalog)
            Me.Text = core.App.Caption
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "MyForm_Catalog.SetMenu")
        End Try
    End Sub
    '-----------------------------------------------------
    '     frmMain_Load
    '-----------------------------------------------------
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Tag must be indexable, with the menu ID at 0 and the AdapterParameters at 1; without
            ' a Tag the form loads nothing.
            If Not Me.Tag Is Nothing Then
                Dim ID As Integer = Me.Tag(0)
                Dim AdapterParameters1 As core.AdapterParameters = Me.Tag(1)
                SetMenu(ID, AdapterParameters1)
                '================================
                TabGroup_SelectedIndexChanged(sender, e)
                SetAutoCompleteMode(txtFind)
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "MyForm_Catalog.frmMain_Load")
        End Try
    End Sub
    '-----------------------------------------------------
    '     Обработка перерисовки формы
    '-----------------------------------------------------
    Private Sub FormКаталог_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Без оконного менеджера Mono не разворачивает форму (WindowState = Maximized): она сама занимает рабочую область экрана.
        If WindowState = FormWindowState.Maximized AndAlso Not Bounds.Contains(Screen.FromControl(Me).WorkingArea) Then
            ' Turning off AutoSize stops the content from resizing the form away from the
            ' working-area bounds assigned next.
            AutoSize = False
            Bounds = Screen.FromControl(Me).WorkingArea
        End If
    End Sub
    ''' <summary>
    ''' Создаем панель верхнего меню-иконки
    ''' </summary>
    ''' <param name="IsReadOnly1"></param>
    ''' <remarks></remarks>
    Public Sub CreateTopMenu(ByVal IsReadOnly1 As Boolean)
        Try
            ' Walks backwards because each Remove shifts the later indices; every child except
            ' LogoProgramText is dropped before the new menu is added.
            For idx As Integer = PanelTop.Controls.Count - 1 To 0 Step -1
                Dim ctrl As Control = PanelTop.Controls(idx)
                If Not ctrl.Name = "LogoProgramText" Then
                    PanelTop.Controls.Remove(ctrl)
                End If
            Next
            MenuItemTop = New MenuItemTop(IsReadOnly1)
            PanelTop.Controls.Add(MenuItemTop)
            ' With no top menu items, the first row of the main layout is collapsed to zero
            ' height.
            If MenuItemTop.Count = 0 Then TableLayoutPanel_Main.RowStyles.Item(0).Height = 0
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "MyForm_Catalog.CreateTopMenu")
        End Try
    End Sub
    Private Sub txtFind_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFind.KeyDown
        If e.KeyCode = Keys.Enter Then ButFind_Click(sender, e)
    End Sub
    Private Sub ButFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButFind.Click
        ' The filter string is built from the grid's columns and the typed text. The text is saved
        ' to the buffer only after the filter has been applied.
        Dim str As String = FilterCode.GetFilterByText(PageDataGrid1.DataGridView1, txtFind.Text)
        SetFilter(str)
        txtFind_Save(txtFind)
    End Sub
    Private Sub ButFindALL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButFindALL.Click
        Dim frmFind As New FormCatalogFind
        ' The dialog is modal, so Filter is read after it closes. An empty result goes through
        ' SetFilter's empty branch and shows all records.
        frmFind.CreateObject(DataGridView1)
        frmFind.ShowDialog()
        Dim str As String = frmFind.Filter
        frmFind.Dispose()
        SetFilter(str)
    End Sub
    '-----------------------------------------------------
    '     Применение фильтров
    '-----------------------------------------------------
    Public Sub SetFilter(ByVal strFilter As String, Optional ByVal MyFilterSQL As Hashtable = Nothing)
        Try
            Dim Index As Integer = TabGroup.SelectedIndex
            ' Stored before any check, so the filter is remembered for the tab even when no
            ' DataSet is loaded yet.
            MyFilter(Index) = strFilter
            If Not Parameters.DataSet Is Nothing Then
                Dim ds As DataSet = Parameters.DataSet
                ' With no tables the method exits early and OnSetFilter is not raised.
                If ds.Tables.Count = 0 Then Exit Sub
                '-------------------------------------------
                If strFilter = "" Then
                    If PageDataGrid1.PageNavigator1 Is Nothing Then
                        PageDataGrid1.LoadRecordSource(Parameters)
                    End If
                    With PageDataGrid1
                        .PageNavigator1.MyDataGridViewFilter = ""
                        .PageNavigator1.Return_LoadDataset(Parameters)
                    End With
                    MyFilter(Index) = ""
                    ButALL.Visible = False
                Else
                    With PageDataGrid1
                        .DataGridView1.CancelEdit()
                        .PageNavigator1.MyDataGridViewFilter = strFilter
                        .PageNavigator1.Return_LoadDataset(Parameters)
                    End With
                    ButALL.Visible = True
                    MyFilter(Index) = strFilter
                End If
                ds = Nothing
            End If
            ' Also raised when Parameters.DataSet is Nothing, after only the stored filter
            ' changed.
            RaiseEvent OnSetFilter(MyFilterSQL)
        Catch ex As Data.Common.DbException
            MsgBox(ex.Message, MsgBoxStyle.Information, "Администратор")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Администратор")
        End Try
    End Sub
    '-----------------------------------------------------
    '     Отобразить все записи
    '----------------------------------------------------- 
    Private Sub ButALL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButALL.Click
        txtFind.Text = ""
        MyFilter(TabGroup.SelectedIndex) = ""
        SetFilter("")
        ' Also clears the check mark in the current menu's tree so it matches the unfiltered grid.
        If MenuItemCatalog1 IsNot Nothing Then MenuItemCatalog1.UncheckTreeNode()
    End Sub
    '-----------------------------------------------------
    '     Загрузка меню
    '-----------------------------------------------------
    Private Sub TabGroup_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabGroup.SelectedIndexChanged
        Try
            ' Layout is suspended so the grid, caption and menu changes are laid out once, at
            ' PerformLayout.
            Me.SuspendLayout()
            ' Only tab 0 is reloaded here. For tab 1 nothing is loaded, and CreateLeftMenu returns
            ' at once.
            If TabGroup.SelectedIndex = 0 Then
                '----------------Меню--------------------
                galdelix.Core.INIT.CurrentMenu = galdelix.Core.INIT.MenuInfo(MenuID_Tab1)
                Parameters = Parameters_Tab1
                PageDataGrid1.LoadRecordSource(Parameters_Tab1)
                lblCaption.Text = galdelix.Core.INIT.CurrentMenu.MenuName
                Parameters.IsReadOnly = galdelix.Core.INIT.GetMenuReadOnly(MenuID_Tab1) '---настройка Защищенных полей
                DataGridView1 = PageDataGrid1.DataGridView1
                PageNavigator1 = PageDataGrid1.PageNavigator1
                PageNavigator1.PageDataGrid1 = PageDataGrid1
                ' An empty PanelMenu1 marks the first run, because CreateLeftMenu fills it just
                ' after. So the top menu is built once, editable when EditorID is 1 or more and
                ' read-only when it is 0.
                If PanelMenu1.Controls.Count = 0 Then
                    If galdelix.Core.INIT.CurrentMenu.EditorID >= 1 Then
                        CreateTopMenu(False)
                    Else
                        CreateTopMenu(True)
                    End If
                End If
            End If
            CreateLeftMenu()
            Me.ResumeLayout(False)
            Me.PerformLayout()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "MyForm_Catalog.TabGroup_SelectedIndexChanged")
        End Try
    End Sub
    Public Sub CreateLeftMenu()
        Try
            If TabGroup.SelectedIndex = 1 Then Exit Sub
            If Not Core.INIT.AllMenu Is Nothing Then
                ' Once the left menu exists it is not rebuilt; only the grid is reloaded with the
                ' tab 1 parameters.
                If PanelMenu1.Controls.Count <> 0 Then
                    PageDataGrid1.LoadRecordSource(Parameters_Tab1)
                Else
                    PanelMenu1.Controls.Clear()
                    PanelMenu2.Controls.Clear()
                    ' Keeps enabled menus with ProgramID 1.
                    Dim ListLeftMenu As List(Of Core.Menus) = galdelix.Core.INIT.AllMenu.FindAll(Function(p) p.ProgramID = 1 And p.IsOn)
                    ' Sorts by Pos in descending order, so a menu with Pos 5 is listed before one
                    ' with Pos 2.
                    ListLeftMenu.Sort(Function(p1, p2) If(p1.Pos > p2.Pos, -1, If(p1.Pos < p2.Pos, 1, 0)))
                    Dim i As Integer = 0
                    Dim Menu As Core.Menus
                    For Each Menu In ListLeftMenu
                        Dim MenuLeftTab1 As New MenuLeftTab1(Menu.MenuID)
                        MenuLeftTab1.Name = "MenuItemCatalog_" & i
                        ' The current menu goes alone into PanelMenu1 and becomes
                        ' MenuItemCatalog1. The others stack in PanelMenu2, whose height grows as
                        ' count × item height: for example, three items of 30 px give 90.
                        If MenuLeftTab1.MenuData.MenuID = galdelix.Core.INIT.CurrentMenu.MenuID Then
                            MenuItemCatalog1 = MenuLeftTab1
                            PanelMenu1.Controls.Add(MenuLeftTab1)
                        Else
                            PanelMenu2.Controls.Add(MenuLeftTab1)
                            i = i + 1
                            PanelMenu2.Height = i * MenuLeftTab1.Height
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "MyForm_Catalog.TabGroup_SelectedIndexChanged")
        End Try
    End Sub
    Private Sub SetAutoCompleteMode(ByVal txt As TextBox)
        Try
            ' Fetches up to 2048 distinct buffered entries for this control, newest BufferID
            ' first, from the current menu's connection.
            Dim ds As DataSet = Core.INIT.GetDataset("SELECT DISTINCT TOP 2048 * FROM [MyData_BUFFER] WHERE ControlName = '" & txt.Name & "' ORDER BY BufferID DESC", CommandType.Text, Core.INIT.CurrentMenu.ConnectionID)
            If Not ds Is Nothing Then
                ' When no rows come back, the box keeps whatever auto-complete settings it had.
                If ds.Tables(0).Rows.Count > 0 Then
                    txt.AutoCompleteSource = AutoCompleteSource.CustomSource
                    txt.AutoCompleteMode = AutoCompleteMode.SuggestAppend 'Для строкового поля автоподстановка
                    Dim strCollection As New AutoCompleteStringCollection
                    For Each Row As DataRow In ds.Tables(0).Rows
                        strCollection.Add(Row("Buffer"))
                    Next
                    txt.AutoCompleteCustomSource = strCollection
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "MyForm_Catalog.SetAutoCompleteMode")
        End Try
    End Sub

    Private Sub txtFind_Save(ByVal txt As TextBox)
        Try
            ' Blank or null text is not saved.
            If Core.INIT.nz(txt.Text, "") <> "" Then
                Dim MyAdapter As New Core.MyAdapter
                Dim DataAdapter1 As System.Data.Common.DbDataAdapter = MyAdapter.GetDbDataAdapter("MyData_BUFFER", CommandType.TableDirect, Core.INIT.CurrentMenu.ConnectionID, False)
                ' Single quotes are doubled so the text and control name fit inside the SQL string
                ' literals.
                Dim ValueField As String = String.Format("INSERT INTO MyData_Buffer ( Buffer, ControlName ) SELECT '{0}' AS Buffer, '{1}' AS ControlName", txt.Text.Replace("'", "''"), txt.Name.Replace("'", "''"))
                Dim id As Integer = MyAdapter.Insert(ValueField)
                MyAdapter.Dispose()
                ' Reloads the suggestions so the entry just saved is offered at once.
                SetAutoCompleteMode(txt)
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "MyForm_Catalog.txtFind_Save")
        End Try
    End Sub
End Class
