' Shared WinForms helpers track "loading" windows by name, build tab pages lazily inside a
' TabControl or plain container, and bind a record form to its table through PageNavigator1 and
' its tabs. They also fill combo and list boxes from named views in Core.INIT.AllViews, with a
' context menu for editing, and locate controls and forms. With Option Compare Text, every "=",
' "Like" and Select Case string comparison in this file ignores case.
Option Compare Text
Imports System.Windows.Forms
Imports galdelix.Core

Public Class MyForm

    Public Shared PageNavigator1 As PageNavigator

    ''' <summary>
    ''' Open loading windows; each is found again only by its Name, which equals the owner form's
    ''' name or the caller's key.
    ''' </summary>
    Public Shared ProgressForms As New System.Collections.Generic.List(Of Form)

    ''' <summary>
    ''' Showing a window for a name twice adds two entries; each hide then closes only the first
    ''' match, so shows and hides must pair up.
    ''' </summary>
    Public Shared Sub ShowProgress(frmMain As Form, ByVal IsVisible As Boolean)

        Dim frmProgress1 As FormLoading
        Dim Key As String = frmMain.Name
        Try
            If IsVisible = True Then
                frmProgress1 = New FormLoading()
                frmProgress1.Name = frmMain.Name
                frmProgress1.Show()
                frmMain.Cursor = Cursors.WaitCursor
                ' DoEvents lets the loading window paint before the caller's long work blocks the
                ' UI thread.
                Application.DoEvents()
                ProgressForms.Add(frmProgress1)
            Else
                frmProgress1 = ProgressForms.Find(Function(p As Form) p.Name = frmMain.Name)
                If Not frmProgress1 Is Nothing Then
                    frmProgress1.Close()
                    ProgressForms.Remove(frmProgress1)
                    frmMain.Cursor = Cursors.Default
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MyForm.ShowProgress")
        End Try
    End Sub

    ''' <summary>
    ''' Same as above but keyed by any string and without touching a cursor.
    ''' </summary>
    Public Shared Sub ShowProgress(ByVal Key As String, ByVal IsVisible As Boolean)

        Dim frmProgress1 As FormLoading
        Try
            If IsVisible = True Then
                frmProgress1 = New FormLoading()
                frmProgress1.Name = Key
                frmProgress1.Show()
                Application.DoEvents()
                ProgressForms.Add(frmProgress1)
            Else
                frmProgress1 = ProgressForms.Find(Function(p As Form) p.Name = Key)
                If Not frmProgress1 Is Nothing Then
                    frmProgress1.Close()
                    ProgressForms.Remove(frmProgress1)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MyForm.ShowProgress")
        End Try

    End Sub

    ''' <summary>
    ''' groupTabs is late-bound; for a TabControl each name gets a tab whose key and text are that
    ''' name. For any other container, all names share its Controls. A page is built only into an
    ''' empty container, so repeated calls never duplicate it. With a plain panel, {"Архив",
    ''' "Банки"} adds only the archive page, because the container is no longer empty for the second
    ''' name.
    ''' </summary>
    Shared Sub LoadTabPages(groupTabs As Object, PagesName As String(),
                            Optional args As System.Collections.Hashtable = Nothing)
        Dim ControlsAll As Control.ControlCollection
        For Each TabName As String In PagesName

            If TypeOf (groupTabs) Is TabControl Then
                'Создадим вкладки
                If groupTabs.TabPages.ContainsKey(TabName) = False Then
                    groupTabs.TabPages.Add(TabName, TabName)
                End If
                Dim tabObj As TabPage = groupTabs.TabPages(TabName)
                ControlsAll = tabObj.Controls
            Else
                ControlsAll = groupTabs.Controls
            End If

            If ControlsAll.Count = 0 Then

                ' Names not listed here leave the tab empty; only some pages receive args through
                ' LoadTable.
                Select Case TabName

                    Case "Отчеты"
                        'вкладка отчеты
                        Dim t = New PageReports()
                        t.Dock = DockStyle.Fill
                        t.LoadTable(args)
                        ControlsAll.Add(t)
                    Case "Архив"
                        'вкладка архив
                        Dim t = New PageArchive()
                        t.Dock = DockStyle.Fill
                        ControlsAll.Add(t)
                    Case "Банки"
                        'вкладка Банки
                        Dim t = New PageBank()
                        t.Dock = DockStyle.Fill
                        ControlsAll.Add(t)
                        t.LoadTable(args)
                    Case "Документы"
                        'вкладка документы
                        Dim t = New PageDocuments()
                        t.Dock = DockStyle.Fill
                        ControlsAll.Add(t)
                        t.LoadTable(args)
                    ' Both names produce the same PageTalks page.
                    Case "Переписка", "Переговоры"
                        'вкладка переговоры
                        Dim t = New PageTalks()
                        t.Dock = DockStyle.Fill
                        ControlsAll.Add(t)
                        t.LoadTable(args)
                    Case "Свойства"
                        'Загрузка дополнительной вкладки
                        Dim t = New PageProperties()
                        t.Dock = DockStyle.Fill
                        t.LoadTable(args)
                        ControlsAll.Add(t)
                    Case "Анализ"
                        'Загрузка дополнительной вкладки
                        Dim t = New PageAnalyse()
                        t.Dock = DockStyle.Fill
                        t.LoadTable(args)
                        ControlsAll.Add(t)
                    Case "Журнал"
                        'Загрузка дополнительной вкладки
                        Dim t = New PageOperator()
                        t.Dock = DockStyle.Fill
                        ControlsAll.Add(t)

                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' The menu tag is the form name without its first four characters, e.g. "frm_Банки" gives
    ''' "Банки". Names shorter than four characters throw and end in the catch below.
    ''' </summary>
    Shared Function SetFormDataSource(ByRef frm As Object) As Boolean
        Try
            Dim MenuTagName As String = ""

            'Если это каталог Support
            If frm.name = "Каталог_SUPPORT" Or frm.name = "MyForm_SUPPORT" Then
                MenuTagName = "Каталог_SUPPORT"
            Else
                MenuTagName = frm.Name.Substring(4)
            End If

            Dim MyMenu = Core.INIT.MenuTagInfo(MenuTagName)

            'Обновим источник элемента PageNavigator (перейдем на последнюю запись)
            Dim PageNavigator1 = DirectCast(Core.INIT.FindControl(frm.controls, "PageNavigator1"), PageNavigator)
            ' The {0}={1} placeholders stay in the SQL for PageNavigator to fill; the table name
            ' is bracketed so spaces or Cyrillic names work.
            PageNavigator1.SetDataSource(String.Concat("SELECT * FROM [", MyMenu.MainTable, "] WHERE {0}={1}"),
                                         MyMenu.ConnectionID, False)

            'ЗАгрузим все вкладки
            Dim args As New System.Collections.Hashtable
            ' The control named after the menu's ID field holds the current record's key, passed
            ' as ParentID to the Свойства page only; Архив gets no args.
            Dim ctrlId = Core.INIT.FindControl(frm.controls, MyMenu.FieldID)
            args.Add("ParentID", ctrlId.Text)
            args.Add("MenuID", MyMenu.MenuID)

            Dim groupTabs = Core.INIT.FindControl(frm.controls, "groupTabs")
            LoadTabPages(groupTabs, {"Свойства"}, args)
            LoadTabPages(groupTabs, {"Архив"})

            Return True
        Catch ex As Exception
            ' Any failure, including a control not found (a Nothing dereference), shows the trace
            ' and returns False.
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "DoCmd.SetDatasource")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prefixes are tried in order and the first view whose name matches case-insensitively yields
    ''' a filled ComboBox, otherwise a TextBox. The default list ends with "", so a view named
    ''' exactly ControlName is tried last.
    ''' </summary>
    Shared Function GetControl(ControlName As String, ConnectionID As Integer, Optional ByVal Prefix() As String = Nothing) As Control
        Dim sView = ""
        If Prefix Is Nothing Then Prefix = {"Combobox_", "Список_", ""}

        For Each ctrlPrefix In Prefix
            sView = ctrlPrefix & ControlName
            Dim View1 = Core.INIT.AllViews.Find(Function(p As Core.Views) p.Name.ToLower = sView.ToLower)

            If Not View1 Is Nothing Then
                Dim ctrl As New ComboBox
                Core.Fill.Combobox(ctrl, View1.SQL, ConnectionID, True, False)
                Return ctrl
            End If
        Next
        Return New TextBox
    End Function

    ''' <summary>
    ''' Recursively walks the control tree and disables text and date inputs named "Log_*". It fills
    ''' every combo or list box whose name, with a prefix, matches a view. The default order differs
    ''' from GetControl: "Список_" first, no bare name. If both prefixed views exist, both are
    ''' applied in turn and the Combobox_ one's context menu is the one kept. The result is Nothing
    ''' as Integer, i.e. 0.
    ''' </summary>
    Shared Function RowSource(ByRef Controls As Control.ControlCollection, ConnectionID As Integer, Optional ByVal Prefix() As String = Nothing) As Integer
        For Each ctrl As Control In Controls
            If TypeOf ctrl Is TextBox Or TypeOf ctrl Is MyDateTimePicker Then
                If ctrl.Name Like "Log_*" Then ctrl.Enabled = False
            End If
            If ctrl.Controls.Count > 0 Then
                RowSource(ctrl.Controls, ConnectionID, Prefix)
            End If

            If Prefix Is Nothing Then Prefix = {"Список_", "Combobox_"}

            If TypeOf ctrl Is ComboBox Or TypeOf ctrl Is ListBox Then
                For Each ctrlPrefix In Prefix
                    Dim sView As String = ctrlPrefix & ctrl.Name
                    Dim View1 = Core.INIT.AllViews.Find(Function(p As Core.Views) p.Name = sView)
                    If Not View1 Is Nothing Then
                        Core.Fill.Combobox(ctrl, View1.SQL, ConnectionID, True, False)
                        ctrl.ContextMenuStrip = GetContextMenu(New Object() {ctrl, View1.SQL, ConnectionID})
                    End If
                Next

            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Cached once and shared by every menu this class builds.
    ''' </summary>
    Private Shared EditButtonImage As System.Drawing.Image

    ''' <summary>
    ''' args is {control, SQL, connection ID}, stored in the edit item's Tag so the click handler
    ''' can reopen that list for editing; the close item has no handler and only dismisses the menu.
    ''' </summary>
    Shared Function GetContextMenu(ByVal args As Object) As ContextMenuStrip
        Dim ContextMenuStrip1 = New ContextMenuStrip

        Dim ИзменитьToolStripMenuItem As New ToolStripMenuItem
        Dim ToolStripMenuItem2 As New ToolStripMenuItem
        ContextMenuStrip1.Items.AddRange(New ToolStripItem() {ИзменитьToolStripMenuItem, ToolStripMenuItem2})
        ContextMenuStrip1.Name = "ContextMenuStrip1"
        ContextMenuStrip1.Size = New System.Drawing.Size(153, 48)
        'ИзменитьToolStripMenuItem
        With ИзменитьToolStripMenuItem
            .Name = "ИзменитьToolStripMenuItem"
            .Size = New System.Drawing.Size(152, 22)
            .Text = "Изменить"
            .Tag = args
            Dim imgs As String = My.Application.Info.DirectoryPath & "\Images\edit_button.png"
            If EditButtonImage Is Nothing AndAlso System.IO.File.Exists(imgs) Then
                ' Copying into a new Bitmap and disposing the original releases the file lock
                ' Image.FromFile holds.
                Using img = System.Drawing.Image.FromFile(imgs)
                    EditButtonImage = New System.Drawing.Bitmap(img)
                End Using
            End If
            If EditButtonImage IsNot Nothing Then .Image = EditButtonImage
        End With

        With ToolStripMenuItem2
            .Name = "MenuClose"
            .Size = New System.Drawing.Size(152, 22)
            .Text = "Закрыть"
        End With
        AddHandler ИзменитьToolStripMenuItem.Click, AddressOf ИзменитьToolStripMenuItem_Click
        Return ContextMenuStrip1
    End Function


    Private Shared Sub ИзменитьToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Hands the Tag array to the form named "FormMyCombobox_Edit".
        MyEvents.OpenFormByTag("FormMyCombobox_Edit", DirectCast(sender.tag, Object()))
    End Sub

    ''' <summary>
    ''' Searches all nested children and returns the first control with that name. If obj isn't a
    ''' Form, TryCast gives Nothing and the Controls call throws.
    ''' </summary>
    Public Shared Function GetControl(ByVal obj As Object, ByVal ControlName As String) As Control
        Dim ctrl = (TryCast(obj, System.Windows.Forms.Form)).Controls.Find(ControlName, True)
        If ctrl.Length > 0 Then Return ctrl(0)
        Return Nothing
    End Function

    ''' <summary>
    ''' Climbs Parent links until one is a Form; when a Parent is Nothing, the next late-bound
    ''' access throws and the catch returns Nothing. A form passed in yields its parent form, not
    ''' itself.
    ''' </summary>
    Public Shared Function GetForm(ByVal obj As Object) As Form
        Do
            Try
                If TypeOf (obj.parent) Is System.Windows.Forms.Form Then Return obj.parent
                obj = obj.parent
            Catch ex As Exception
                Return Nothing
            End Try
        Loop
    End Function

    ''' <summary>
    ''' Uses the primary screen's full Bounds, taskbar included. "/" yields a Double rounded to
    ''' even, e.g. (1920 - 801) / 2 = 559.5 becomes 560; a form larger than the screen gets a
    ''' negative position.
    ''' </summary>
    Public Shared Sub CenterScreen(ByVal frm As Form)

        Dim FormWidth As Integer, FormHeight As Integer,
        ScreenWidth As Integer, ScreenHeight As Integer

        'Need to find the height and width of the form
        FormHeight = frm.Height
        FormWidth = frm.Width

        'Need to find height and width of screen
        Dim Src As Screen
        Src = Screen.PrimaryScreen
        ScreenHeight = Src.Bounds.Height
        ScreenWidth = Src.Bounds.Width

        'Position the form
        frm.Left = (ScreenWidth - FormWidth) / 2
        frm.Top = (ScreenHeight - FormHeight) / 2
    End Sub


End Class
