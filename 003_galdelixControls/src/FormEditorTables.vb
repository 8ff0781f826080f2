' Lists the enabled tables of one type as menu items, shows the chosen table in a paged grid,
' filters it by search text and imports rows from a matching Excel workbook. On load, an optional
' combo box passed in Tag can pick the first table, then LoadMenu builds one item per table. Every
' selection goes through LoadItemMenu, which sets MyTable, ConnectionID1 and SelectSQL. The import
' button relies on those values and on PrevItemMenu. Option Compare Text makes string comparisons
' in this file, such as the table-name matches, case-insensitive.
Option Compare Text

Imports galdelix.Core
Imports System.IO
Imports galdelix.Controls.FilterCode
Imports galdelix.Core.Tables

Public Class FormEditorTables
    ''' <summary>
    ''' Returns the selected workbook path only when the file exists. Otherwise it warns the user
    ''' and returns an empty string, which each caller checks before using the path.
    ''' </summary>
    Public ReadOnly Property GetFileNameExcel As String
        Get
            If IO.File.Exists(FileNameExcel.SelectedValue) Then
                Return FileNameExcel.SelectedValue
            Else
                MsgBox("Файл не существует: " & FileNameExcel.SelectedValue, MsgBoxStyle.Exclamation, "Импорт")
                Return ""
            End If
        End Get
    End Property

    Private PrevItemMenu As ToolStripMenuItem
    Private MyTable As String
    Private MyTableType As String
    Private TagMenu As String = "DoCmd.Run.Tables,1"
    ''' <summary>
    ''' The {0} placeholder takes the selected table name in LoadItemMenu, so table Units gives
    ''' SELECT * FROM [Units].
    ''' </summary>
    Private MySQL As String = "SELECT * FROM [{0}]"
    Private SelectSQL As String = ""
    ''' <summary>
    ''' Connection of the selected table. It keeps its previous value when the table is not found in
    ''' UserTables.
    ''' </summary>
    Private ConnectionID1 As Integer = 0
    Private UserTables As List(Of Tables)
    ''' <summary>
    ''' Index 0 is the normal menu background and index 1 the selected one. Either stays Nothing if
    ''' its PNG is missing.
    ''' </summary>
    Private BackgroundSelect(1) As Image
    Public Sub New(Optional ByVal TableName As String = "", Optional ByVal TableType As String = "TableUser", Optional ByVal SQL As String = "SELECT * FROM [{0}]")
        InitializeComponent()
        MyTable = TableName
        MyTableType = TableType
        MySQL = SQL
    End Sub

    'запускаем процедуру при загрузке формы при старте программы
    Private Sub formDefault_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try

            ' Tag, when set, holds an object array whose first element is a MyComboBox. Replacing
            ' each "*" in its data source with its name gives a query whose view names the table
            ' to open first.
            If Not Me.Tag Is Nothing Then
                Dim MyVar As Object()
                MyVar = CType(Me.Tag, Object())
                Dim obj As MyComboBox = MyVar(0)
                Dim query As String = Replace(obj.My_DataSource, "*", obj.My_Name)
                Dim view = INIT.ViewInfo(query)
                If Not view Is Nothing Then
                    Me.MyTable = view.TableName
                End If
            End If

            ' Runs after MyTable is settled, so that the matching menu item can be selected.
            LoadMenu()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FormEditorTables_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Releases the images loaded by Image.FromFile, which keeps the PNG files locked until the
        ' image is disposed.
        For Each img As Image In BackgroundSelect
            If img IsNot Nothing Then img.Dispose()
        Next
    End Sub

    Private Sub LoadMenu()
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim filename As String
            For i As Integer = 0 To 1 'Шаблоны фонов меню
                filename = Application.StartupPath & "\Images\MenuItem" & i & ".png"
                If File.Exists(filename) Then BackgroundSelect(i) = Image.FromFile(filename)
            Next
            'Главное меню
            Dim Menu1 As ToolStripItem = MenuStrip1.Items(0) 'Взять первый элемент как шаблон
            ' The first designer item is only a style template: it is hidden and its look is
            ' copied to each generated item.
            Menu1.BackgroundImage = BackgroundSelect(0)
            Menu1.Visible = False

            'Пользовательские справочники
            UserTables = INIT.AllTables.FindAll(Function(p) p.Type = MyTableType And p.IsOn)
            ' Each generated item shows the table's Tag as its text and keeps the table name in
            ' its own Tag, which LoadItemMenu reads back.
            For Each MenuUserTable In UserTables
                Dim m As ToolStripItem = MenuStrip1.Items.Add(MenuUserTable.Parent)
                m.Text = MenuUserTable.Tag
                m.Size = New Size(Menu1.Size.Width, 40)
                m.AutoSize = Menu1.AutoSize
                m.Padding = Menu1.Padding
                m.Margin = Menu1.Margin

                m.BackgroundImage = Menu1.BackgroundImage
                m.BackgroundImageLayout = Menu1.BackgroundImageLayout
                m.Tag = MenuUserTable.TableName
                m.Font = Menu1.Font
                m.BackColor = Menu1.BackColor
                m.TextAlign = Menu1.TextAlign
                AddHandler m.Click, AddressOf Menu1ToolStripMenuItem_Click

                ' If several tables match, the last one stays selected.
                If MyTable = MenuUserTable.TableName Then
                    LoadItemMenu(m)
                End If
            Next
            ' If no table matched, Items(1) is the first generated item, because index 0 is the
            ' hidden template. With no tables, this line throws and the catch reports the error.
            If PrevItemMenu Is Nothing Then
                LoadItemMenu(MenuStrip1.Items(1))
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "LoadMenu")
        End Try
    End Sub

    ''' <summary>
    ''' Выбирает справочник пункта меню (Tag - имя таблицы): отмечает пункт фоном и загружает
    ''' таблицу в сетку.
    ''' </summary>
    Public Sub LoadItemMenu(ByVal item As ToolStripItem)
        ' Restores the previous item's normal background before the new item is marked.
        If PrevItemMenu IsNot Nothing Then PrevItemMenu.BackgroundImage = BackgroundSelect(0)
        PrevItemMenu = CType(item, ToolStripMenuItem)
        PrevItemMenu.BackgroundImage = BackgroundSelect(1)
        MyTable = CStr(item.Tag)
        Dim T As Tables = UserTables.Find(Function(p) p.TableName = MyTable)
        If T IsNot Nothing Then ConnectionID1 = T.ConnectionID
        ' Also reused by the import as the query to synchronize against.
        SelectSQL = String.Format(MySQL, MyTable)
        ' Книга справочника для импорта: Templates\Excel\<таблица>.xls(x); группа импорта видна, если книга есть.
        Fill.Files(FileNameExcel, ".\Templates\Excel", New String() {MyTable & ".xls*"})
        ' The import group is shown only when a workbook named after the table was found.
        GroupBoxExcel.Visible = FileNameExcel.Items.Count > 0
        PageDataGrid_UserTable.LoadRecordSource(ConnectionID1, SelectSQL, CommandType.Text, False)
    End Sub

    ''' <summary>
    ''' Serves both the designer template and every generated item, which are attached with
    ''' AddHandler.
    ''' </summary>
    Private Sub Menu1ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu1ToolStripMenuItem.Click
        Dim m As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        LoadItemMenu(m)
    End Sub

    Private Sub DataGridView1_DataError(sender As Object, e As DataGridViewDataErrorEventArgs)
        e.Cancel = True
    End Sub

    Private Sub ButFind_Click(sender As Object, e As EventArgs)
        ' The filter built from the grid's columns is assigned late-bound, so the grid's data
        ' source must expose a Filter property. The clear button appears only for non-empty text.
        Dim filter As String = GetFilterByText(PageDataGrid_UserTable.DataGridView1, txtFind.Text)
        PageDataGrid_UserTable.DataGridView1.DataSource.Filter = filter
        ButClear.Visible = (txtFind.Text <> "")
    End Sub

    Private Sub txtFind_TextChanged(sender As Object, e As EventArgs) Handles txtFind.TextChanged
        ' Each keystroke reapplies the filter at once.
        ButFind_Click(Nothing, Nothing)
    End Sub

    Private Sub ButClear_Click(sender As Object, e As EventArgs) Handles ButClear.Click
        PageDataGrid_UserTable.DataGridView1.DataSource.Filter = ""
        txtFind.Text = ""
        ButClear.Visible = False
    End Sub

    Private Sub ButImport_Click(sender As Object, e As EventArgs) Handles ButImport.Click
        Dim FileName As String = GetFileNameExcel
        ' Requires an existing file and a selected item, because the sheet to read is named after
        ' that item's text.
        If FileName <> "" AndAlso PrevItemMenu IsNot Nothing Then
            Dim Import As New ImportExcelSheet 'Объявляем новый экземпляр класса импорта
            Dim ExcelData As DataTable = Import.LoadExcelTable(FileName, ImportExcelSheet.HDR.Yes, PrevItemMenu.Text)
            If Not ExcelData Is Nothing Then
                Dim CountNewRow As Integer = Import.SyncData(ProgressBar1, SelectSQL, ExcelData)
                ' The count is converted to Boolean, so any non-zero number counts as success.
                If CountNewRow Then
                    MsgBox("Импортировано " & CountNewRow & " записей. Данные будут обновлены автоматически.", MsgBoxStyle.Information, "Обновление")
                    ' Сетка справочника загружена без ключа (MyEditor.FieldID пуст), позицию запомнить нельзя: только перечитать.
                    PageDataGrid_UserTable.PageNavigator1.Refresh_RecordSource()
                Else
                    MsgBox("Нет новых данных для импорта!", MsgBoxStyle.Information, "Обновление")
                End If
            Else
                ' Nothing from LoadExcelTable is reported as a missing sheet.
                MsgBox("Страница с именем '" & PrevItemMenu.Text & "' в файле '" & FileName & "' не найдена!", MsgBoxStyle.Exclamation, "Импорт из Excel")
            End If
        End If
    End Sub

    Private Sub ButOpenExcel_Click(sender As Object, e As EventArgs) Handles ButOpenExcel.Click
        Dim FileName As String = GetFileNameExcel
        If FileName <> "" Then
            ' Opens the workbook with the application the system associates with it.
            Diagnostics.Process.Start(FileName)
        End If
    End Sub
    Dim Sheets As Hashtable
    Private Sub FileNameExcel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles FileNameExcel.SelectedIndexChanged
        Dim FileName As String = GetFileNameExcel
        If FileName <> "" Then
            Dim Import As New ImportExcelSheet
            ' Reads the workbook's sheets and shows the full path as the tooltip of the combo and
            ' both buttons.
            Sheets = Import.LoadExcelSheets(FileName)
            ToolTip1.SetToolTip(FileNameExcel, FileName)
            ToolTip1.SetToolTip(ButImport, FileName)
            ToolTip1.SetToolTip(ButOpenExcel, FileName)
        End If
    End Sub
End Class
