' Base form that, on load, finds its menu record, points the main navigator at that menu's table,
' fills the category combo and builds tabs from My_Tabs. Selecting a tab then either passes
' special tabs to MyForm.LoadTabPages or sets up that tab's PageDataGrid filtered by the current
' record's ID. MyMenu is set by Load and must exist before any tab is selected. FieldID_Value,
' re-read on each selection, is both the grid filter and the default for new child rows.
Imports System.ComponentModel
Imports galdelix.Core

Public Class FormDefault

    Private Grid_PageNavigator1 As PageNavigator

    <Description("Список дополнительных вкладок"), Category("My properties"), Browsable(True)> _
    Public Property My_Tabs() As String()
        Get
            Return _Tabs
        End Get
        Set(ByVal value As String())
            _Tabs = value
        End Set
    End Property

    Private ConnectionID As Integer
    Private PageDataGrid1 As PageDataGrid
    Private PageNavigator1 As PageNavigator
    Private groupTabs As TabControl
    Private FieldID_Value As Integer
    Private MyMenu As Core.Menus
    ''' <summary>
    ''' Default tab names. The first page is never loaded; "Свойства", "Архив" and "Отчеты" get
    ''' special handling on selection.
    ''' </summary>
    Private _Tabs As String() = {"Свойства", "Архив"}

    'Установить вкладки по умолчанию
    Public Sub SetDefaultTabs()
        For Each TabName In My_Tabs
            AddTab(TabName)
        Next
    End Sub

    Public Sub SetКатегория(ByVal c1 As Object, ByVal c2 As Object, Optional ByVal flag As String = "Text")
        ' Static local kept per form instance, so a category is added only once. If an exception
        ' occurs before it is set to 1, a later call tries again.
        Static Первый As Integer
        Try
            If Первый = 0 Then
                Dim Категория As Object = INIT.FindControl(Controls, "Категория")
                If Категория IsNot Nothing Then
                    Dim CategoryName As String = c1.Text & ""
                    Dim SubCategoryName As String = c2.Text & ""

                    If flag = "Substring" Then
                        ' Takes the first character of the category and the second of the
                        ' subcategory, so "AB" and "CD" give "A\D". Shorter text throws, and the
                        ' empty Catch swallows it.
                        CategoryName = CategoryName.Substring(0, 1) & "\" & SubCategoryName.Substring(1, 1)
                    Else
                        CategoryName = CategoryName & "\" & SubCategoryName
                    End If
                    Категория.Items.Add(CategoryName)
                End If
                Первый = 1
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Overridable Sub FormDefault_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            If sender Is Nothing Then Exit Sub

            'Настройка параметров из запроса, таблица CodeMenu
            MyMenu = INIT.MenuTagInfo(sender.name)
            ' If no menu matches the form name, it retries with "form" replaced by "Каталог_", so
            ' "formGoods" becomes "Каталог_Goods". If neither lookup succeeds, all further setup
            ' is skipped.
            If MyMenu Is Nothing Then
                Dim Tag As String
                Tag = Replace(sender.name, "form", "Каталог_")
                MyMenu = INIT.MenuTagInfo(Tag)
            End If
            If MyMenu Is Nothing Then Exit Sub

            'Главная форма с BindingSource
            PageNavigator1 = INIT.FindControl(sender.Controls, "PageNavigator1")

            'Настройка формы с категориями
            If PageNavigator1 IsNot Nothing Then
                PageNavigator1.SetDataSource("SELECT * FROM [" & MyMenu.MainTable & "] WHERE {0}={1}", MyMenu.ConnectionID, False)

                Dim c As Object = INIT.FindControl(sender.Controls, "Категория")
                If Not c Is Nothing And TypeOf c Is ComboBox Then
                    Dim cmb As ComboBox
                    cmb = c
                    Me.DataBindings.Clear()
                    cmb.DisplayMember = "Key"
                    cmb.ValueMember = "Value"

                    ' Binds the combo's Text to the Категория column of the navigator's current
                    ' row. The items are DictionaryEntry pairs shown through their Key.
                    cmb.DataBindings.Add("Text", PageNavigator1.BindingSource1, "Категория")
                    Dim txt As String = "Глава 1\Параграф 2"
                    cmb.Items.Add(New DictionaryEntry(txt, txt))
                    txt = "Россия\Москва"
                    cmb.Items.Add(New DictionaryEntry(txt, txt))
                End If
            End If

            '-------------------------------------------------
            'Вкладка с табами и формой
            '-------------------------------------------------

            groupTabs = INIT.FindControl(sender.Controls, "groupTabs")
            If groupTabs IsNot Nothing Then
                AddHandler groupTabs.SelectedIndexChanged, AddressOf groupTabs_SelectedIndexChanged
                SetDefaultTabs()
            End If

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Exclamation, "FormDefault.FormDefault_Load")
        End Try
    End Sub

    Public Sub AddTab(ByVal TabName As String)
        If groupTabs IsNot Nothing Then
            ' The duplicate check compares Text with case, while DeleteTab ignores case. Once a
            ' selection has replaced a tab's Text with its menu name, the tab no longer matches
            ' its original name here.
            If Not TabExists(TabName) Then
                Dim t As New TabPage(TabName)
                t.Name = TabName
                t.Text = TabName
                groupTabs.TabPages.Add(t)
            End If
        End If
    End Sub
    Public Function TabExists(ByVal TabName As String) As Boolean
        If groupTabs IsNot Nothing Then
            For Each tabpage As TabPage In groupTabs.TabPages
                If tabpage.Text = TabName Then Return True
            Next
        End If
        Return False
    End Function
    Public Sub DeleteTab(ByVal TabName As String)
' Removing a page inside For Each would invalidate the enumerator, so the scan restarts from the
' label after each removal. This removes every page whose Text matches.
delete_tabs:
        If groupTabs IsNot Nothing Then
            For Each tabpage As TabPage In groupTabs.TabPages
                If tabpage.Text.ToLower = TabName.ToLower Then
                    groupTabs.TabPages.Remove(tabpage)
                    GoTo delete_tabs
                End If
            Next
        End If
    End Sub


    Public Overridable Sub groupTabs_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim foundControl As Control
            Dim TabControlMain As TabControl = INIT.FindControl(Me.Controls, "groupTabs")
            If TabControlMain Is Nothing Then Exit Sub

            Dim tab As TabPage = TabControlMain.SelectedTab

            If tab.Name = TabControlMain.TabPages(0).Name Then Exit Sub


            ' Reads the current record ID before the tab-specific branches, so special tabs and
            ' child grids both get the current value.
            foundControl = INIT.FindControl(Me.Controls, MyMenu.FieldID)
            If foundControl IsNot Nothing Then
                FieldID_Value = foundControl.Text
            End If

            ' The special tabs return before the grid setup below.
            Select Case tab.Name
                Case "Свойства"
                    Dim ht As New Hashtable
                    ht.Add("MenuID", MyMenu.MenuID)
                    ht.Add("ParentID", FieldID_Value)
                    MyForm.LoadTabPages(TabControlMain, New String() {tab.Name}, ht)
                    Return
                Case "Архив"
                    MyForm.LoadTabPages(TabControlMain, New String() {"Архив"}, Nothing)
                    Return
                Case "Отчеты"
                    ' PageReports показывает отчеты SET_Reports этой формы (FormName).
                    Dim ht As New Hashtable
                    ht.Add("FormName", Me.Name)
                    MyForm.LoadTabPages(TabControlMain, New String() {tab.Name}, ht)
                    Return
            End Select

            PageDataGrid1 = INIT.FindControl(tab.Controls, "PageDataGrid*")
            If PageDataGrid1 Is Nothing Then Exit Sub

            Dim TemplateCreateName = MyMenu.Tag

            ' An untagged tab is tied to the catalog menu of its own name, so tab "Goods" maps to
            ' "Каталог_Goods". The tag is stored for later selections.
            If tab.Tag Is Nothing Then
                tab.Tag = "Каталог_" & tab.Name
            End If
            Dim tagMenu = INIT.MenuTagInfo(tab.Tag)
            If tagMenu Is Nothing Then Exit Sub

            tab.Text = tagMenu.MenuName
            Dim TableName = tagMenu.Tag & "_SELECT"
            ' The doubled braces keep a literal placeholder. With Tag "Goods" and FieldID
            ' "ParentID", the result is "SELECT * FROM [Goods_SELECT] WHERE
            ' [ParentID]={ParentID}", which is passed with this form to Parser.FormData.
            Dim SQL As String = Parser.FormData(String.Format("SELECT * FROM [{0}] WHERE [{1}]={{{1}}}", TableName, MyMenu.FieldID, FieldID_Value), Me)

            ' Removing before adding keeps a single subscription however often the tab is
            ' selected, so each new row is filled only once.
            RemoveHandler PageDataGrid1.PageNavigator1.OnDefaultValuesNeeded, AddressOf DefaultValuesNeeded_ParentID
            AddHandler PageDataGrid1.PageNavigator1.OnDefaultValuesNeeded, AddressOf DefaultValuesNeeded_ParentID

            If SQL <> "" Then
                ' The grid is configured only while it has no columns, that is, on the first
                ' visit. Later visits build the SQL but do not call Setting again.
                If PageDataGrid1.DataGridView1.ColumnCount = 0 Then
                    Dim HideColumns = INIT.GetPropertyByName("HideColumns", "", "frmDefault", MyMenu.MenuID)
                    If HideColumns <> "" Then
                        PageDataGrid1.HideColumns = Split(HideColumns, ",")
                    End If
                    PageDataGrid1.Setting(tagMenu.Tag, SQL, 0, True, False)
                    PageDataGrid1.PageNavigator1.PageDataGrid1 = PageDataGrid1
                    PageDataGrid1.PageNavigator1.SetDefaultButtons(PageNavigator.TypeView.TableAndForm)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Public Sub CreateDataGridView(ByVal PageDataGrid1 As PageDataGrid, ByVal SQL As String)
        If PageDataGrid1 Is Nothing Then Exit Sub
    End Sub


    ''' <summary>
    ''' Runs for each new child row and writes the ID captured at the last tab selection into the
    ''' MyMenu.FieldID column. Any failure is shown in a message box rather than thrown.
    ''' </summary>
    Public Overridable Sub DefaultValuesNeeded_ParentID(ByVal sender As Object, ByRef row As System.Data.DataRow)
        Dim c As System.Windows.Forms.Control
        c = sender

        Try
            row(MyMenu.FieldID) = FieldID_Value
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "PageDataGrid.DataGridView1_DefaultValuesNeeded(sender,e)")
        End Try
    End Sub

End Class
