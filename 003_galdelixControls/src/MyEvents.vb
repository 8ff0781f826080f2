Option Compare Text
Imports System.Reflection

''' <summary>
''' Общие события программы: открытие форм по имени, пунктов меню и кнопок верхней панели.
''' </summary>
Public Module MyEvents

    ''' <summary>
    ''' Открывает форму по имени: сначала из программы (galdelix.имя), затем из Controls
    ''' (galdelix.Controls.имя). В Tag формы кладутся переданные аргументы (Tag(0), Tag(1), ...).
    ''' </summary>
    Public Sub OpenFormByTag(ByVal FormName As String, ByVal ParamArray Args() As Object)
        Try
            Select Case FormName
                Case "Login" : FormName = "MyForm_Login"
                Case "FormMain" : FormName = "MyForm_Main"
            End Select
            ' Формы программы (galdelix.*) ищутся во всех загруженных сборках, сначала - в запущенной.
            Dim T As Type = Nothing
            For Each Main As Assembly In {Assembly.GetEntryAssembly()}.Concat(AppDomain.CurrentDomain.GetAssemblies())
                If Main IsNot Nothing Then T = Main.GetType("galdelix." & FormName, False, True)
                If T IsNot Nothing Then Exit For
            Next
            If T Is Nothing Then T = GetType(MyEvents).Assembly.GetType("galdelix.Controls." & FormName, False, True)
            If T Is Nothing OrElse Not GetType(Form).IsAssignableFrom(T) Then
                MsgBox("Форма '" & FormName & "' не найдена!", MsgBoxStyle.Critical, "OpenFormByTag")
                Exit Sub
            End If
            Dim frm As Form = CType(Activator.CreateInstance(T), Form)
            frm.Tag = Args
            frm.Show()
        Catch ex As Exception
            MsgBox("OpenFormByTag: " & ex.Message, MsgBoxStyle.Critical, "Админ")
        End Try
    End Sub

    ''' <summary>
    ''' Пункт меню: открывает каталог (FormCatalog) с Tag = {MenuID, AdapterParameters}.
    ''' Сетка каталога настраивается по меню (колонки SET_Columns по тегу меню, главная таблица,
    ''' ключ и форма правки), а в Tag идут параметры её навигатора: запрос SQL_Catalog,
    ''' соединение и признак "только чтение" меню.
    ''' </summary>
    Public Sub MenuOpen_Click(ByVal MenuID As Integer)
        Try
            Dim Menu As Menus = INIT.MenuInfo(MenuID)
            If Menu Is Nothing Then
                MsgBox("Меню с кодом " & MenuID & " не найдено!", MsgBoxStyle.Critical, "Админ")
                Exit Sub
            End If
            INIT.CurrentMenu = Menu
            Dim frm As New FormCatalog
            frm.PageDataGrid1.Setting(Menu.Tag, Menu.SQL_Catalog, Menu.ConnectionID, False, INIT.GetMenuReadOnly(MenuID))
            frm.Tag = New Object() {MenuID, frm.PageDataGrid1.PageNavigator1.Parameters}
            frm.Show()
        Catch ex As Exception
            MsgBox("MenuOpen_Click: " & ex.Message, MsgBoxStyle.Critical, "Админ")
        End Try
    End Sub

    ''' <summary>
    ''' Кнопка верхней панели каталога; ButtonName - имя файла картинки кнопки в нижнем регистре
    ''' (SET_Properties: FormName frmCatalog, ControlName TopButton). Кнопки работают с
    ''' навигатором сетки этого каталога: new, copy, delete, edit, refresh; excel - выгрузка
    ''' сетки (FormExportExcel); admin - настройка меню каталога (FormSettingMenu).
    ''' </summary>
    Public Sub TopButtonClick(ByVal frm As Form, ByVal ButtonName As String)
        Try
            Dim Catalog As FormCatalog = TryCast(frm, FormCatalog)
            If Catalog Is Nothing Then Exit Sub
            Dim Navigator As PageNavigator = Catalog.PageDataGrid1.PageNavigator1
            INIT.CurrentMenu = INIT.MenuInfo(Catalog.MenuID_Tab1)
            Select Case ButtonName
                Case "new" : Navigator.Button_OnClick("butadd")
                Case "copy" : Navigator.Button_OnClick("butcopy")
                Case "delete" : Navigator.Button_OnClick("butdelete")
                Case "edit" : Navigator.Record_Edit()
                Case "refresh" : Navigator.Record_Refresh()
                Case "excel" : Catalog.PageDataGrid1.ЭкспортВExcelToolStripMenuItem.PerformClick()
                Case "admin"
                    ' FormSettingMenu берёт строку SET_Menu по позиции навигатора из Tag(0).
                    Dim MenuNavigator As New PageNavigator
                    MenuNavigator.Parameters.CurrentPosition.Add("MenuID", Catalog.MenuID_Tab1)
                    OpenFormByTag("FormSettingMenu", MenuNavigator, "edit")
            End Select
        Catch ex As Exception
            MsgBox("TopButtonClick: " & ex.Message, MsgBoxStyle.Critical, "Админ")
        End Try
    End Sub

    ''' <summary>
    ''' Вызывает обработчик программы с именем ProcName (Public Shared Sub ProcName(sender, e)
    ''' в любом модуле программы), если он есть.
    ''' </summary>
    Public Sub RunMain(ByVal ProcName As String, ByVal sender As Object, ByVal e As EventArgs)
        Dim Main As Assembly = Assembly.GetEntryAssembly()
        If Main Is Nothing Then Exit Sub
        For Each T As Type In Main.GetTypes()
            Dim M As MethodInfo = T.GetMethod(ProcName, BindingFlags.Public Or BindingFlags.Static)
            If M IsNot Nothing AndAlso M.GetParameters().Length = 2 Then
                M.Invoke(Nothing, New Object() {sender, e})
                Exit Sub
            End If
        Next
    End Sub

End Module
