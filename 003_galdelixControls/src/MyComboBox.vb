' A ComboBox that fills its list from SQL, either set directly or taken from a named view, and
' binds SelectedValue to a BindingSource column. LoadDataBindings runs once per control and must
' come before Requery, which adds a filter built from another control's value and reloads the list
' each time the box gets focus. For the editor types, a context menu is rebuilt whenever the SQL
' or data source changes. It is shown on focus, and its items open editor forms and then requery.
' A caption label sits to the left of the box or is handed to a parent MyPanelTable; it follows
' the box's moves and visibility and is disposed with it.
Imports System.ComponentModel
Imports System.Globalization
Imports galdelix.Core

Public Class MyComboBox : Inherits ComboBox

    ''' <summary>
    ''' GetContextMenu builds a menu only for the three editor kinds. GotFocus never shows a menu
    ''' for Без_меню or Расширяемый, and only Расширяемый adds typed text as a new row on
    ''' validation.
    ''' </summary>
    Public Enum EnumTypeCombobox
        Без_меню
        Расширяемый
        Редактор_простой
        Редактор_справочник
        Редактор_карточка
    End Enum

    Private EditorForm As String 'Форма редактор
    Private EditorFieldID As String 'Поле вышестояшей таблицы
    Private EditorValueID As String ' Поле нижестояшей таблицы
    'Меню
    Private ContextMenuStrip1 As New ContextMenuStrip
    Private EditMenuItem As New ToolStripMenuItem
    Private CloseMenuItem As New ToolStripMenuItem
    Private CutMenuItem As New ToolStripMenuItem
    Private CardMenuItem As New ToolStripMenuItem

    Private Regs As New Hashtable
    Private DefaultColor As Color

    ''' <summary>
    ''' Set only when LoadDataBindings finds a view. The card menu item needs it to match a menu
    ''' entry by table name.
    ''' </summary>
    Public My_View As Views = Nothing
    ''' <summary>
    ''' Mirrors DataSource after the initial fill and after each Requery.
    ''' </summary>
    Public My_DataTable As DataTable = Nothing

    Public Sub SetEditor(ByVal EditorForm1 As String, ByVal EditorFieldID1 As String, ByVal EditorValueID1 As String)
        EditorForm = EditorForm1
        EditorFieldID = EditorFieldID1
        EditorValueID = EditorValueID1
    End Sub


    <Browsable(True)> Private _IsAddBlankRow As Boolean = False
    <Description("Режим добавления пустых строк"), Category("My properties"), Browsable(True)> Public Property My_IsAddBlankRow() As Boolean
        Get
            Return _IsAddBlankRow
        End Get
        Set(ByVal value As Boolean)
            _IsAddBlankRow = value
        End Set
    End Property

    <Browsable(True)> Private _IsAutoComplateMode As Boolean = True
    <Browsable(True), Category("My properties"), Description("Режим автозавершения")> Public Property My_IsAutoComplateMode() As Boolean
        Get
            Return _IsAutoComplateMode
        End Get
        Set(ByVal value As Boolean)
            _IsAutoComplateMode = value
        End Set
    End Property

    <Browsable(True)> Private _ConnectionID As Integer = -1
    <Description("Код соединения с базой данных"), Browsable(True), Category("My properties")> Public Property My_ConnectionID() As Integer
        Get
            ' When the control has a parent and CurrentMenu is set, that menu's connection wins
            ' and the stored value is ignored.
            If Me.Parent IsNot Nothing Then
                If CurrentMenu IsNot Nothing Then Return CurrentMenu.ConnectionID
            End If
            Return _ConnectionID
        End Get
        Set(ByVal value As Integer)
            _ConnectionID = value
        End Set
    End Property

    Private _TypeCombobox As EnumTypeCombobox = EnumTypeCombobox.Редактор_простой
    <Browsable(True), Category("My properties"), Description("Тип списка. 1 - с меню (2 поля), 2 - без меню (2 поля), 3 - расширяемый")> Public Property My_TypeCombobox() As EnumTypeCombobox
        Get
            Return _TypeCombobox
        End Get
        Set(ByVal value As EnumTypeCombobox)
            _TypeCombobox = value
        End Set
    End Property

    ''' <summary>
    ''' LoadDataBindings replaces "*" with My_Name, so a box named "City" looks for the view
    ''' "Combobox_ALL_City".
    ''' </summary>
    Private _DataSource As String = "Combobox_ALL_*"
    <Browsable(True), Category("My properties"), Description("Если SQL не определен, то берем запрос по префиксу из базы данных Access. ")> Public Property My_DataSource() As String
        Get
            Return _DataSource
        End Get
        Set(ByVal value As String)
            _DataSource = value
            ' The menu is built for the type current at this moment. LoadDataBindings rebuilds it
            ' again after filling.
            If _DataSource <> "" Then
                ContextMenuStrip = Nothing
                ContextMenuStrip = GetContextMenu()
            End If

        End Set
    End Property

    ''' <summary>
    ''' Names a control on the same form. The same name is used as the column in the WHERE clause
    ''' that Requery builds.
    ''' </summary>
    Private _Filter As String = ""
    <Browsable(True), Category("My properties"), Description("Вышестояший контрол к которому привязываются данные")> Public Property My_Filter() As String
        Get
            Return _Filter
        End Get
        Set(ByVal value As String)
            _Filter = value
        End Set
    End Property

    Private _SQL As String = ""
    <Browsable(False), Category("My properties"), Description("Запрос для построения таблицы формы")> Public Property My_SQL() As String
        Get
            Return _SQL
        End Get
        Set(ByVal value As String)
            _SQL = value
            If _SQL <> "" Then
                ContextMenuStrip = Nothing
                ContextMenuStrip = GetContextMenu()
            End If

        End Set
    End Property

    ''' <summary>
    ''' Each name must be both a control on the form and a column of the rows returned to
    ''' frmSelect_OnReturnDataTable.
    ''' </summary>
    Private _Fields() As String
    <Browsable(True), Category("My properties"), Description("Поля, которые заполняются на форме, после выбора данных")> Public Property My_Fields() As String()
        Get
            Return _Fields
        End Get
        Set(ByVal value As String())
            _Fields = value
        End Set
    End Property

 
    'Load
    Public Event OnReturnDataTable(sender As Object, Rows() As DataRow)
    Public Sub New()

        Me.SuspendLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Private _Name As String = ""
    <Browsable(True), Category("My properties"), Description("Имя используется для привязки к данным")> Public Property My_Name() As String
        Get
            ' Falls back to the control's Name. The value serves as the bound column and as the
            ' suffix of the view name.
            If _Name = "" Then Return Me.Name Else Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value

        End Set
    End Property

    ''' <summary>
    ''' A Static local in an instance method is kept per control. After one complete run, later
    ''' calls return at once, even with a different BindingSource.
    ''' </summary>
    Public Sub LoadDataBindings(ByRef BindingSource1 As BindingSource)
        Static Loaded As Boolean = False
        If Loaded = True Then Exit Sub

        ' Passing Nothing requires the box to be on a form that has a PageNavigator1. Because the
        ' parameter is ByRef, the navigator's BindingSource is written back to the caller.
        If BindingSource1 Is Nothing Then
            Dim PageNavigator1 As PageNavigator = INIT.FindControl(Me.FindForm.Controls, "PageNavigator1")
            BindingSource1 = PageNavigator1.BindingSource1
        End If

        ' Binds before the list exists, which is why the value is read again after Fill.
        Me.DataBindings.Add("SelectedValue", BindingSource1, Me.My_Name)

        If My_SQL = "" Then
            Dim sPref As String = Replace(My_DataSource, "*", My_Name)
            My_View = AllViews.Find(Function(p) p.Name = sPref)
            ' GetSQL receives the owning form.
            If My_View IsNot Nothing Then My_SQL = My_View.GetSQL(Me.FindForm)

        End If

        If My_SQL <> "" Then
            Fill.Combobox(Me, My_SQL, My_ConnectionID, My_IsAutoComplateMode, My_IsAddBlankRow)
            ' The assignment casts whatever Fill.Combobox left in DataSource to a DataTable.
            My_DataTable = Me.DataSource
            Me.ContextMenuStrip = GetContextMenu()
            ' Под Mono привязка не перечитывает значение, когда список приходит после неё: читаем снова.
            Me.DataBindings("SelectedValue").ReadValue()
        End If

        ' Set only at the end, so a call that threw part-way can be retried.
        Loaded = True
    End Sub

    ''' <summary>
    ''' Only a TextBox or a ComboBox named by My_Filter yields a filter. An empty value or any other
    ''' control type reloads the whole query.
    ''' </summary>
    Public Sub Requery()
        Dim sFilter As String = ""
        If My_Filter <> "" Then
            Dim Ctrl As Windows.Forms.Control = INIT.FindControl(Me.FindForm.Controls, My_Filter)
            If Ctrl IsNot Nothing Then
                If TypeOf (Ctrl) Is TextBox Then
                    If Ctrl.Text & "" <> "" Then
                        ' A filter named "RegionID" with text "5" gives " WHERE [RegionID]=5".
                        sFilter = String.Format(" WHERE [{0}]={1}", My_Filter, FormatFilterValue(Ctrl.Text))
                    End If

                ElseIf TypeOf (Ctrl) Is ComboBox Then
                    ' An unset SelectedValue becomes "" through the concatenation, so it means no
                    ' filter.
                    If CType((Ctrl), ComboBox).SelectedValue & "" <> "" Then
                        sFilter = String.Format(" WHERE [{0}]={1}", My_Filter, FormatFilterValue(CType((Ctrl), ComboBox).SelectedValue))
                    End If


                End If
            End If
        End If

        Dim s As String
        ' With no SQL, the current DataSource is left as it is.
        If My_SQL <> "" Then
            ' When the query already has WHERE, the filter goes in front of the existing
            ' conditions. "SELECT * FROM T WHERE A=1" with filter on P=5 becomes "SELECT * FROM T
            ' WHERE [P]=5 AND (A=1)". The check is case-sensitive, and the split needs "WHERE "
            ' followed by a space.
            If InStr(My_SQL, "WHERE") > 0 Then
                If sFilter <> "" Then
                    Dim StringArray() = Split(My_SQL, "WHERE ", 2)
                    ' Keeps GROUP BY, HAVING and ORDER BY outside the parentheses. For "SELECT *
                    ' FROM T WHERE A=1 ORDER BY B", the remainder "A=1 ORDER BY B" splits at index
                    ' 3, which gives "... WHERE [P]=5 AND (A=1) ORDER BY B".
                    Dim iTail As Integer = TailClauseIndex(StringArray(1))
                    s = (StringArray(0) & sFilter & " AND (" & StringArray(1).Substring(0, iTail) & ")" & StringArray(1).Substring(iTail))
                Else
                    ' With no filter, the query runs unchanged, semicolons included.
                    s = (My_SQL)
                End If
            Else
                ' Without WHERE, semicolons are stripped and the filter is placed before any
                ' GROUP BY, HAVING or ORDER BY. "SELECT * FROM T;" becomes "SELECT * FROM T WHERE [P]=5".
                Dim sBase As String = My_SQL.Replace(";", "")
                ' For "SELECT * FROM T ORDER BY N", iEnd is 15, the space before ORDER. The filter
                ' lands there: "SELECT * FROM T WHERE [P]=5 ORDER BY N".
                Dim iEnd As Integer = TailClauseIndex(sBase)
                s = (sBase.Substring(0, iEnd) & sFilter & sBase.Substring(iEnd))
            End If


            Dim ds As DataSet
            ds = GetDataset(s, CommandType.Text, My_ConnectionID)
            ' Only the first table of the result becomes the list.
            Me.DataSource = ds.Tables(0)
            Me.My_DataTable = Me.DataSource

        End If
    End Sub

    ''' <summary>
    ''' Numbers go unquoted in invariant form, and anything else is quoted with inner quotes
    ''' doubled. " -3.50 " gives -3.50, "1,5" gives '1,5', "007" gives '007' and "O'Neil" gives 'O''Neil'.
    ''' </summary>
    Private Shared Function FormatFilterValue(ByVal value As Object) As String
        Dim text As String = Convert.ToString(value, CultureInfo.InvariantCulture)
        Dim d As Decimal
        ' Thousands separators and exponents are not allowed, so "1,5" and "1e3" fail the parse.
        ' The round-trip check quotes anything whose canonical form differs: "+5" and "007" stay
        ' quoted. Decimal keeps trailing zeros, so "1.50" still matches.
        If Decimal.TryParse(text, NumberStyles.AllowLeadingWhite Or NumberStyles.AllowTrailingWhite Or NumberStyles.AllowLeadingSign Or NumberStyles.AllowDecimalPoint, CultureInfo.InvariantCulture, d) _
            AndAlso d.ToString(CultureInfo.InvariantCulture) = text.Trim Then
            Return d.ToString(CultureInfo.InvariantCulture)
        End If
        Return "'" & text.Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' Position of the first top-level GROUP BY, HAVING, ORDER BY or semicolon, or the length.
    ''' </summary>
    Private Shared Function TailClauseIndex(ByVal sql As String) As Integer
        ' A single quote toggles inQuote, so a doubled quote inside a literal toggles twice and
        ' leaves the state right. Parentheses are counted, so a clause inside a subquery such as
        ' "(SELECT ... ORDER BY x)" is skipped.
        Dim depth As Integer = 0
        Dim inQuote As Boolean = False
        For i As Integer = 0 To sql.Length - 1
            Dim ch As Char = sql(i)
            If ch = "'"c Then
                inQuote = Not inQuote
            ElseIf Not inQuote Then
                If ch = "("c Then
                    depth += 1
                ElseIf ch = ")"c Then
                    depth -= 1
                ElseIf depth = 0 Then
                    If ch = ";"c Then Return i
                    ' A keyword counts only when a whitespace character comes directly before it.
                    ' The index of that whitespace is returned, so the tail keeps its leading
                    ' space. Words must be separated by exactly one space, and only the keyword's
                    ' own letters are compared, so what follows them is not checked.
                    If Char.IsWhiteSpace(ch) Then
                        For Each k As String In {"GROUP BY", "HAVING", "ORDER BY"}
                            If String.Compare(sql, i + 1, k, 0, k.Length, StringComparison.OrdinalIgnoreCase) = 0 Then Return i
                        Next
                    End If
                End If
            End If
        Next
        ' With no tail clause, the filter is appended at the very end.
        Return sql.Length
    End Function

    ''' <summary>
    ''' Формирование контексного меню. 
    ''' </summary>
    Public Function GetContextMenu() As ContextMenuStrip
        ' Returns Nothing for Без_меню and Расширяемый, which clears the menu when assigned to
        ' ContextMenuStrip.
        If (My_TypeCombobox <> EnumTypeCombobox.Редактор_простой) And (My_TypeCombobox <> EnumTypeCombobox.Редактор_справочник) And (My_TypeCombobox <> EnumTypeCombobox.Редактор_карточка) Then Return Nothing


        Dim sPath As String
        With ContextMenuStrip1
            ' The same strip and items are reused on every call, so the control keeps a single
            ' menu object.
            .Items.AddRange(New System.Windows.Forms.ToolStripItem() {EditMenuItem, CardMenuItem, CutMenuItem, CloseMenuItem})

            .Name = "ContextMenuStrip1"
            .Size = New System.Drawing.Size(153, 110)
        End With

        ''''''''''''''''''''''''''''''''''''''
        '   Справочник
        ''''''''''''''''''''''''''''''''''''''
        With EditMenuItem
            If My_TypeCombobox = EnumTypeCombobox.Редактор_справочник Or My_TypeCombobox = EnumTypeCombobox.Редактор_простой Then .Visible = True Else .Visible = False

            .Name = "EditMenuItem"
            .Size = New System.Drawing.Size(152, 22)
            .Text = "Справочник"
            ' Images come from an Images folder beside the executable. A missing file leaves the
            ' item without an icon, and an image is loaded only once.
            sPath = My.Application.Info.DirectoryPath & "\Images\menu_edit.png"
            If .Image Is Nothing AndAlso System.IO.File.Exists(sPath) Then .Image = Image.FromFile(sPath)
            ' Removing before adding keeps exactly one Click handler, however many times the menu
            ' is rebuilt.
            RemoveHandler .Click, AddressOf EditMenuItem_Click
            AddHandler .Click, AddressOf EditMenuItem_Click

        End With

        ''''''''''''''''''''''''''''''''''''''
        '   Карточка
        ''''''''''''''''''''''''''''''''''''''
        With CardMenuItem
            If My_TypeCombobox = EnumTypeCombobox.Редактор_карточка Then .Visible = True Else .Visible = False

            .Name = "Card"
            .Size = New System.Drawing.Size(152, 22)
            .Text = "Карточка"
            RemoveHandler .Click, AddressOf CardMenuItem_Click
            AddHandler .Click, AddressOf CardMenuItem_Click
            sPath = My.Application.Info.DirectoryPath & "\Images\menu_card.png"
            If .Image Is Nothing AndAlso System.IO.File.Exists(sPath) Then .Image = Image.FromFile(sPath)
        End With

        ''''''''''''''''''''''''''''''''''''''
        '   Очистить
        ''''''''''''''''''''''''''''''''''''''
        With CutMenuItem
            ' Hidden for every type.
            .Visible = False
            .Name = "Cat"
            .Size = New System.Drawing.Size(152, 22)
            .Text = "Очистить поле"
            sPath = My.Application.Info.DirectoryPath & "\Images\menu_cut.png"
            If .Image Is Nothing AndAlso System.IO.File.Exists(sPath) Then .Image = Image.FromFile(sPath)
            RemoveHandler .Click, AddressOf CutMenuItem_Click
            AddHandler .Click, AddressOf CutMenuItem_Click
        End With


        ''''''''''''''''''''''''''''''''''''''
        '   Закрыть меню
        ''''''''''''''''''''''''''''''''''''''
        With CloseMenuItem
            ' No Click handler; picking it just closes the menu.
            .Name = "MenuClose"
            .Size = New System.Drawing.Size(152, 22)
            .Text = "Закрыть меню"

        End With


        Return Me.ContextMenuStrip1
    End Function


    Private Sub CutMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Text = ""
    End Sub

    Private Sub CardMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim PN As PageNavigator

        ' Opens only when the list came from a view, because My_View must be set, and the first
        ' menu entry whose MainTable equals the view's table wins. If nothing is selected, the
        ' loop continues, so each further matching entry shows the warning again.
        For Each Menu In AllMenu
            If My_View IsNot Nothing AndAlso Menu.MainTable = My_View.TableName Then
                PN = New PageNavigator
                If Me.SelectedValue IsNot Nothing Then

                    PN.Parameters.CurrentPosition.Add(Menu.FieldID, Me.SelectedValue)
                    PN.Parameters.ConnectionID = My_ConnectionID
                    ' Shifts the owning form 30 pixels right and down before the edit form opens.
                    Me.FindForm.Location = New System.Drawing.Point(Me.FindForm.Location.X + 30, Me.FindForm.Location.Y + 30)
                    MyEvents.OpenFormByTag(Menu.FormNameEdit, PN, "edit")
                    Exit Sub

                Else
                    MsgBox("Выберите объект из списка, а потом нажмите этот пункт меню!", MsgBoxStyle.Exclamation, "Администратор")
                End If
            End If
        Next
    End Sub

    Private Sub MyCombobox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus

        ' Requeries on every focus, so a filtered list follows the current value of its parent
        ' control.
        If My_Filter <> "" Then Requery()

        If ContextMenuStrip IsNot Nothing Then
            If (My_TypeCombobox = EnumTypeCombobox.Без_меню) Or (My_TypeCombobox = EnumTypeCombobox.Расширяемый) Then Exit Sub
            ' Drops the menu just below the box, with a 5-pixel gap, as soon as it gets focus.
            ContextMenuStrip.Show(Me, New Point(0, Me.Height + 5))

        End If
    End Sub

    Private Sub EditMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' 1. Показать таблицу
        If My_TypeCombobox = EnumTypeCombobox.Редактор_простой Then
            ' The simple editor needs SQL. Without it, the click does nothing.
            If My_SQL <> "" Then

                Me.ContextMenuStrip.Hide()
                Dim Form As New FormMyCombobox_Edit
                ' The editor receives the box, its SQL and its connection through Tag as a
                ' three-element array.
                Form.Tag = {Me, My_SQL, My_ConnectionID}
                Form.ShowDialog()
                Form.Dispose()
                ' Reloads after the modal editor closes, so edits made there appear in the list.
                Requery()

            End If

        ElseIf My_TypeCombobox = EnumTypeCombobox.Редактор_справочник Then
            Me.ContextMenuStrip.Hide()
            ' Opens whether or not My_SQL is set. The following Requery then reloads only when SQL
            ' exists.
            Dim ef As New FormEditorTables("", "TableUser", "SELECT * FROM [{0}]")
            ef.Tag = {Me, My_SQL, My_ConnectionID}
            ef.ShowDialog()
            ef.Dispose()
            Requery()

        End If
    End Sub
    Public Sub frmSelect_OnReturnDataTable(ByVal sender As Object, Rows() As DataRow)
        ' Copies the first row's columns into same-named controls. This requires My_Fields to be
        ' set, at least one row, and each listed name to exist as a column. Names with no matching
        ' control are skipped.
        For Each s In My_Fields
            Dim C As Windows.Forms.Control = INIT.FindControl(Me.FindForm.Controls, s)
            If C IsNot Nothing Then
                C.Text = Convert.ToString(Rows(0).Item(s))
            End If
        Next

        ' Re-raised to listeners after the form fields are filled.
        RaiseEvent OnReturnDataTable(sender, Rows)


    End Sub

#Region "Caption"

    <Browsable(True), Category("My properties"), Description("Префикс объекта ввиде текстовой строки")> _
    Public Overloads Property My_Caption() As String
        Get
            Return _Caption
        End Get
        Set(ByVal value As String)
            _Caption = value
            Me.Invalidate()
            ' An empty caption disposes the label. Any other text creates the label or updates it.
            If value = "" Then
                If My_CaptionLabel IsNot Nothing Then
                    My_CaptionLabel.Dispose()
                    My_CaptionLabel = Nothing
                End If
            Else
                CreateCaption()
            End If
        End Set
    End Property

    <Browsable(True), Category("My properties"), Description("Метка для заголовка")> _
    Public Property My_CaptionLabel() As Label
        Get
            Return _CaptionLabel
        End Get
        Set(ByVal value As Label)
            _CaptionLabel = value
        End Set
    End Property


    Protected Sub CreateCaption()
        Try
            ' Without a parent there is nowhere to put the label. OnVisibleChanged retries later.
            If Me.Parent Is Nothing Then Exit Sub

            If TypeOf (Me.Parent) Is MyPanelTable Then
                If My_CaptionLabel IsNot Nothing Then
                    My_CaptionLabel.Text = My_Caption
                Else
                    With CType((Me.Parent), MyPanelTable)
                        ' Inside a MyPanelTable, the panel places the label, and SetLocation is
                        ' not called here.
                        .AddLabel(Me)
                    End With
                End If
            Else

                If My_CaptionLabel IsNot Nothing Then
                    My_CaptionLabel.Text = My_Caption
                Else

                    ' Also reached from OnVisibleChanged with an empty caption, so an empty label
                    ' can still be created outside a panel.
                    My_CaptionLabel = New Label
                    Me.Parent.Controls.Add(My_CaptionLabel)

                    With My_CaptionLabel
                        .Text = My_Caption
                        .AutoSize = True
                        .BackColor = System.Drawing.Color.Transparent
                        .TextAlign = System.Drawing.ContentAlignment.BottomRight
                        .Visible = Me.Visible
                    End With
                End If

                SetLocation()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "CreateCaption")
        End Try

    End Sub


    Private Sub SetLocation()
        Try
            If My_CaptionLabel Is Nothing Then Exit Sub

            If TypeOf (Me.Parent) Is MyPanelTable Then
                With CType((Me.Parent), MyPanelTable)
                    .MoveLabel(Me)
                End With
            Else
                Dim i As Integer = 0
                Dim w As Single = My_CaptionLabel.Width

                ' The label's right edge meets the box's left edge at the same top. With the box
                ' at (100,20) and a label 60 wide, the label goes to (40,20).
                My_CaptionLabel.Location = New Point(Me.Location.X - w, Me.Location.Y + i)
                My_CaptionLabel.Visible = Me.Visible
                Me.Invalidate()
            End If

        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Critical, "SetLocation")
        End Try


    End Sub

    Protected Overrides Sub OnMove(ByVal e As System.EventArgs)
        Try
            MyBase.OnMove(e)
            If Me.Parent Is Nothing Then Exit Sub
            If My_CaptionLabel Is Nothing Then Exit Sub
            ' Keeps the label attached to the box as it moves.
            SetLocation()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "OnMove")
        End Try
    End Sub

    Protected Overrides Sub OnVisibleChanged(ByVal e As System.EventArgs)

        Try
            If My_CaptionLabel Is Nothing Then
                ' Covers a caption set before the control had a parent, when CreateCaption exited
                ' early.
                CreateCaption()
            End If
            MyBase.OnVisibleChanged(e)
            ' Mirrors visibility after the base handler has updated Visible.
            If My_CaptionLabel IsNot Nothing Then My_CaptionLabel.Visible = Me.Visible
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "OnVisibleChanged")
        End Try

    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If My_CaptionLabel IsNot Nothing Then
                ' The label lives in the parent's Controls, not in this control's, so it is
                ' disposed here. Finally makes sure the base Dispose still runs if this throws.
                My_CaptionLabel.Dispose()
                My_CaptionLabel = Nothing
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try

    End Sub
#End Region


    Private _Caption As String = ""
    Private _CaptionLabel As Label

    Public Enum FormatType
        NoSet
        Combobox_ALL
    End Enum

    Private Sub MyComboBox_Validated(sender As Object, e As EventArgs) Handles Me.Validated
        Dim i As Integer = 4
    End Sub

    Private Sub MyComboBox_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Validating
        ' Only Расширяемый lists grow, and only when the typed, non-empty text matches no item.
        If SelectedItem IsNot Nothing Then Exit Sub
        If My_TypeCombobox <> EnumTypeCombobox.Расширяемый Then Exit Sub

        Dim s As String = Text
        If s = "" Then Exit Sub

        If DataSource IsNot Nothing Then
            Dim dt As DataTable
            dt = DataSource
            ' DataSource must be a DataTable. The text fills the first column only. For example,
            ' typing "Kazan" into a list holding only "Moscow" appends a row "Kazan".
            dt.Rows.Add({s})
            RefreshItems()
            ' Restores the typed text after RefreshItems rebuilds the list.
            Text = s
        End If

    End Sub


End Class
