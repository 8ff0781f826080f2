''' <summary>
''' Обработчики программы, которые формы Controls вызывают по имени (MyEvents.RunMain).
''' </summary>
Public Module FormEvents

    ''' <summary>
    ''' MyForm_Edit загрузил запись. Страница, которую форма разместила по Tag меню (GetUserControl),
    ''' загружает свои данные для записи каталога: ParentID - код записи (FieldID меню), MenuID - меню.
    ''' PageBank берет код из поля idФирма формы, PageTables - таблицы SET_Tables соединения меню,
    ''' MyPanelTable - поля группы SET_Columns из свойства GroupID меню (SET_Properties, форма MyForm_Edit).
    ''' </summary>
    Public Sub formDefault_Load(ByVal sender As Object, ByVal e As EventArgs)
        Dim frm As MyForm_Edit = TryCast(sender, MyForm_Edit)
        Dim Menu As Menus = INIT.CurrentMenu
        If frm Is Nothing OrElse Menu Is Nothing OrElse frm.Parent_CurrentRow Is Nothing Then Exit Sub
        Dim page As Control = FindByType(frm, Menu.Tag)
        If page Is Nothing Then Exit Sub
        Dim ParentID As Object = frm.Parent_CurrentRow(Menu.FieldID)
        Select Case True
            Case TypeOf page Is PageTables
                Dim list As String() = INIT.AllTables.Where(Function(t) t.IsOn AndAlso t.ConnectionID = Menu.ConnectionID).Select(Function(t) t.TableName).ToArray
                DirectCast(page, PageTables).LoadTable(Menu.ConnectionID, list)
            Case TypeOf page Is PageBank, TypeOf page Is PageAnalyse, TypeOf page Is PageDocuments
                If TypeOf page Is PageBank Then frm.Controls.Add(New TextBox With {.Name = "idФирма", .Visible = False, .Text = ParentID & ""})
                CObj(page).LoadTable(New Hashtable From {{"ParentID", ParentID}, {"MenuID", Menu.MenuID}})
            Case TypeOf page Is MyPanelTable
                Dim panel As MyPanelTable = DirectCast(page, MyPanelTable)
                panel.My_AutoFormat = True
                panel.My_GroupID = INIT.GetPropertyByName("GroupID", Menu.Tag, "MyForm_Edit", Menu.MenuID)
                Dim bs As BindingSource = DirectCast(FindByType(frm, "PageNavigator"), PageNavigator).BindingSource1
                ' Навигатор формы держит весь набор каталога: панель стоит на записи каталога.
                bs.Position = bs.Find(Menu.FieldID, ParentID)
                For Each c As Control In panel.Controls
                    If TypeOf c Is MyComboBox Then DirectCast(c, MyComboBox).LoadDataBindings(bs)
                    If TypeOf c Is MyTextbox Then DirectCast(c, MyTextbox).LoadDataBindings(bs)
                Next
        End Select
    End Sub

    ' Первый элемент формы (в глубину) с типом этого имени.
    Private Function FindByType(ByVal parent As Control, ByVal TypeName As String) As Control
        For Each c As Control In parent.Controls
            If String.Equals(c.GetType.Name, TypeName, StringComparison.OrdinalIgnoreCase) Then Return c
            Dim inner As Control = FindByType(c, TypeName)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

End Module
