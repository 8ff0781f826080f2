''' <summary>
''' Keeps a settings form whose tab control shows one data grid per settings table, filled with a
''' fixed SELECT when its tab is chosen. Load sets the IsLoad flag, fills the grid of the currently
''' selected tab, then adds "Свойства" tab pages keyed by this form's menu ID. The menu tab's query
''' is rebuilt from two filter checkboxes. Handlers do nothing until Load has set IsLoad.
''' </summary>
Public Class FormSetting
    ''' <summary>
    ''' While False, tab and checkbox events raised during form construction exit before any query
    ''' runs.
    ''' </summary>
    Dim IsLoad As Boolean = False
    Dim MyMenu As galdelix.Core.Menus
    Private Sub Setting_Main_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        IsLoad = True
        ' Passing Nothing runs the handler for the tab selected at load time, so its grid is
        ' filled before the extra tab pages are added.
        Call groupTabs_SelectedIndexChanged(Nothing, Nothing)

        Dim sqlParam As New Hashtable
        MyMenu = galdelix.Core.INIT.MenuTagInfo("FormSetting")
        ' Both keys receive the same MenuID value.
        sqlParam.Add("ParentID", MyMenu.MenuID)
        sqlParam.Add("MenuID", MyMenu.MenuID)
        LoadTabPages(groupTabs, New String() {"Свойства"}, sqlParam)
    End Sub

    Private Sub groupTabs_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles groupTabs.SelectedIndexChanged
        'Меняем строку SQL запроса в гриде в зависимости от выбранной вкладки
        If Not IsLoad Then Exit Sub
        ' Index 6, or any index not listed, leaves every grid unchanged.
        Select Case groupTabs.SelectedIndex
            Case 0 'Меню
                OnFilterMenu_CheckedChanged(Nothing, Nothing)

            Case 1 'СтрокиСоединений
                Dim sqlText As String = String.Format("SELECT * FROM [SET_ConnectionStrings]")
                PageDataGrid_Connections.Setting("Setting_Main_ConnectionStrings", sqlText, 0, True)

            Case 2 'Программы
                Dim sqlText As String = String.Format("SELECT * FROM [SET_Programs]")
                PageDataGrid_Programs.Setting("Setting_Main_Programs", sqlText, 0, True)

            Case 3 'Слова
                Dim sqlText As String = String.Format("SELECT * FROM [SET_Words]")
                PageDataGrid_Words.Setting("Setting_Main_Words", sqlText, 0, True)

            Case 4 'Отчеты
                Dim sqlText As String = String.Format("SELECT * FROM [SET_Reports]")
                PageDataGrid_ReportsList.Setting("Setting_Main_Reports", sqlText, 0, True)

            Case 5 'Архив
                ' Unlike the call in Load, no parameter table is passed here.
                LoadTabPages(groupTabs, New String() {"Архив"}, Nothing)
            Case 6
        End Select
    End Sub

    Private Sub OnFilterMenu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbГлавноеМеню.CheckedChanged, cbОтображаемое.CheckedChanged
        If Not IsLoad Then Exit Sub

        With PageDataGrid_Menu
            ' The fixed MenuID>0 condition lets each checked box just append " And (...)". With
            ' both boxes checked, the query ends in "(MenuID>0) And (ProgramID=1) And (IsOn<>0)".
            Dim sqlText As String = String.Format("SELECT * FROM [SET_MENU] WHERE (MenuID>0)")
            If cbГлавноеМеню.Checked = True Then
                sqlText = sqlText & " And (ProgramID=1)"
            End If
            If cbОтображаемое.Checked = True Then
                sqlText = sqlText & " And (IsOn<>0)"
            End If

            .Setting("Setting_Main_Menu", sqlText)
        End With
    End Sub


End Class
