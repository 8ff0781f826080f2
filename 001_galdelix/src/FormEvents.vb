''' <summary>
''' Обработчики программы, которые формы Controls вызывают по имени (MyEvents.RunMain).
''' </summary>
Public Module FormEvents

    ''' <summary>
    ''' MyForm_Edit загрузил запись. Страница, которую форма разместила по Tag меню (GetUserControl),
    ''' загружает свои данные для записи каталога: ParentID - код записи (FieldID меню), MenuID - меню.
    ''' PageBank берет код из поля idФирма формы, PageTables - таблицы SET_Tables соединения меню.
    ''' </summary>
    Public Sub formDefault_Load(ByVal sender As Object, ByVal e As EventArgs)
        Dim frm As MyForm_Edit = TryCast(sender, MyForm_Edit)
        Dim Menu As Menus = INIT.CurrentMenu
        If frm Is Nothing OrElse Menu Is Nothing OrElse frm.Parent_CurrentRow Is Nothing Then Exit Sub
        Dim found() As Control = frm.Controls.Find(Menu.Tag, True)
        If found.Length = 0 Then Exit Sub
        Dim ParentID As Object = frm.Parent_CurrentRow(Menu.FieldID)
        Select Case True
            Case TypeOf found(0) Is PageTables
                Dim list As String() = INIT.AllTables.Where(Function(t) t.IsOn AndAlso t.ConnectionID = Menu.ConnectionID).Select(Function(t) t.TableName).ToArray
                DirectCast(found(0), PageTables).LoadTable(Menu.ConnectionID, list)
            Case TypeOf found(0) Is PageBank, TypeOf found(0) Is PageAnalyse, TypeOf found(0) Is PageDocuments
                If TypeOf found(0) Is PageBank Then frm.Controls.Add(New TextBox With {.Name = "idФирма", .Visible = False, .Text = ParentID & ""})
                CObj(found(0)).LoadTable(New Hashtable From {{"ParentID", ParentID}, {"MenuID", Menu.MenuID}})
        End Select
    End Sub

End Module
