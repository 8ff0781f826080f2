' A WinForms TextBox that adds input checking, display formatting, data binding, a lookup menu,
' autocomplete, a caption label and placeholder text. The chosen FormatType selects a default
' regex and format string: focus gain strips number grouping, focus loss puts it back, and
' Validating blocks leaving until the regex passes. Setting My_SQL attaches a context menu, and
' focusing an empty box then opens a selection dialog whose first returned row fills the form
' controls named in My_Fields. The caption label lives in the parent container and is moved with
' the box. Placeholder text is drawn by switching on UserPaint while Text is empty.
Imports System
Imports System.Collections
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data
Imports galdelix.Core
Public Class MyTextbox
    Inherits TextBox

    ''' <summary>
    ''' Selects the default regex (Regs) and display format (Formats) used by the property getters.
    ''' Every value except NoSet has a regex, and only Money, Int and Unsigned have a format string,
    ''' so NoSet falls back to My_RegularExpression and My_Format as set.
    ''' </summary>
    Enum FormatType
        NoSet
        Int
        Unsigned
        Money
        Email
        url
        ipaddress
        xmltag
    End Enum

    ''' <summary>
    ''' Set only by SetEditor: the form tag to open, the key field name, and the name of the form
    ''' control whose text gives the key value.
    ''' </summary>
    Private EditorForm As String
    Private EditorFieldID As String
    Private EditorValueID As String
    ' This is the ContextMenuStrip
    Private ContextMenuStrip1 As New ContextMenuStrip
    ' Declaration of the MenuItem  
    Private EditMenuItem As New ToolStripMenuItem
    Private CloseMenuItem As New ToolStripMenuItem
    Private CutMenuItem As New ToolStripMenuItem
    Private CardMenuItem As New ToolStripMenuItem
    ''' <summary>
    ''' Default regex patterns keyed by FormatType, filled by Init_Regs in the constructor and read
    ''' by the My_RegularExpression getter.
    ''' </summary>
    Private Regs As New Hashtable()
    ''' <summary>
    ''' Default format strings keyed by FormatType, filled by Init_Regs and read by My_Format for
    ''' binding and for LostFocus reformatting.
    ''' </summary>
    Private Formats As New Hashtable()
    ''' <summary>
    ''' Holds the ForeColor captured at construction, which OnValidating restores once invalid text
    ''' (shown in red) has been corrected.
    ''' </summary>
    Private DefaultColor As Color
    Dim _Name As String = ""

    Private _IsMultiselect As Boolean = False
    <Browsable(True)>
    Private _ConnectionID As Int32 = -1
    Private _SQL As String = ""
    Private _Fields() As String
    Private _Format As String
    Private _FormatType As FormatType = FormatType.NoSet
    Private _RegularExpression As String = ""

    Private IsMultiline As Boolean = False
    ''' <summary>
    ''' Zero means KeyDown has not yet run its first-key setup. The height it stores afterwards only
    ''' serves as that flag.
    ''' </summary>
    Private MyHeight As Int32 = 0
    Private IsEnter = False
    ''' <summary>
    ''' Result of the one SetAutoComplete call made on the first key press. It is True only when the
    ''' autocomplete query ran.
    ''' </summary>
    Private IsAuto As Boolean = False

    ''' <summary>
    ''' Init_Regs must run before any getter that reads Regs or Formats. JoinEvents hooks the
    ''' placeholder handlers for the life of the control.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.SuspendLayout()
        Call Init_Regs()
        JoinEvents(True)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub



    <CategoryAttribute("My properties")> _
    <DescriptionAttribute("Имя используется для привязки к данным")> _
   <BrowsableAttribute(True)> _
    Public Property My_Name() As String
        Get
            ' An empty stored value falls back to the control's Name, so by default the bound
            ' column and the autocomplete view name follow the control name.
            If _Name = "" Then
                Return Name
            End If
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property
    ''' <summary>
    ''' ByRef: when Nothing is passed, the BindingSource of the form's "PageNavigator1" control is
    ''' written back into the caller's variable. Text is bound to the column named My_Name with
    ''' formatting on, for example "#,0.00" for Money.
    ''' </summary>
    Public Sub LoadDataBindings(ByRef BindingSource1 As BindingSource)
        If BindingSource1 Is Nothing Then
            ' Assumes the form has a control found under that name. Otherwise MyPanelData is
            ' Nothing and the next line throws.
            Dim MyPanelData As PageNavigator = INIT.FindControl(FindForm.Controls, "PageNavigator1")
            BindingSource1 = MyPanelData.BindingSource1
        End If
        ' In an instance method a Static local is kept per control, so the binding is added once;
        ' it is added again only after the navigator has cleared the bindings for a new load.
        Static IsLoad As Boolean = False
        If Not IsLoad OrElse Me.DataBindings.Count = 0 Then
            Dim MyBinding As New Binding("Text", BindingSource1, My_Name, True)
            If My_Format <> "" Then
                ' An unusable format string is ignored, and the binding is added without it.
                Try
                    MyBinding.FormatString = My_Format
                    MyBinding.FormattingEnabled = True
                Catch ex As Exception

                End Try

            End If

            Me.DataBindings.Add(MyBinding)
            IsLoad = True
        End If
    End Sub


    ''' <summary>
    ''' Выбор нескольких данных или одного значения
    ''' </summary>
    <BrowsableAttribute(True)> _
    <DescriptionAttribute("Выбор нескольких данных или одного значения")> _
    <CategoryAttribute("My properties")> _
    Public Property My_IsMultiselect() As Boolean
        Get
            Return _IsMultiselect
        End Get
        Set(ByVal value As Boolean)
            _IsMultiselect = value
        End Set
    End Property
    ''' <summary>
    ''' Код соединения с базой данных
    ''' </summary>
    <CategoryAttribute("My properties")> _
    <DescriptionAttribute("Код соединения с базой данных")> _
        <BrowsableAttribute(True)> _
    Public Property My_ConnectionID() As Integer
        Get
            ' The fallback applies only once the control has a Parent, so the designer keeps
            ' showing the stored value. Both sides of And are always evaluated.
            If _ConnectionID = -1 And Not Parent Is Nothing And Not INIT.CurrentMenu Is Nothing Then
                Return INIT.CurrentMenu.ConnectionID
            End If
            Return _ConnectionID
        End Get
        Set(ByVal value As Integer)
            _ConnectionID = value
        End Set
    End Property

    ''' <summary>
    ''' Запрос для построения таблицы формы
    ''' </summary>
    <CategoryAttribute("My properties")> _
    <DescriptionAttribute("Запрос для построения таблицы формы")> _
        <BrowsableAttribute(True)> _
    Public Property My_SQL() As String
        Get
            Return _SQL
        End Get
        Set(ByVal value As String)
            _SQL = value
            ' A non-empty query is what attaches the menu, and GotFocus relies on its presence to
            ' offer the lookup. Clearing the query leaves any menu already attached.
            If _SQL <> "" Then
                ContextMenuStrip = Nothing
                ContextMenuStrip = GetContextMenu()
            End If

        End Set
    End Property
    ''' <summary>
    ''' Поля, которые заполняются на форме, после выбора данных
    ''' </summary>
    <CategoryAttribute("My properties")> _
    <DescriptionAttribute("Поля, которые заполняются на форме, после выбора данных")> _
        <BrowsableAttribute(True)> _
    Public Property My_Fields() As String()
        Get
            Return _Fields
        End Get
        Set(ByVal value As String())
            _Fields = value
        End Set
    End Property
    ''' <summary>
    ''' Строка для форматирования свойства содержания TextBox
    ''' </summary>
    <CategoryAttribute("My properties")> _
    <DescriptionAttribute("Строка для форматирования свойства содержания TextBox")> _
        <BrowsableAttribute(True)> _
    Public Property My_Format() As String
        Get
            ' With a Parent and a type that has a default format, the table entry wins over the
            ' stored value. For example, Int gives "#,0" whatever was assigned.
            If (Not Me.Parent Is Nothing) AndAlso (Formats.ContainsKey(My_FormatType)) Then
                Return CType(Formats(My_FormatType), String)
            End If
            Return _Format
        End Get
        Set(ByVal value As String)
            _Format = value
        End Set
    End Property
    ''' <summary>
    ''' Формат поля
    ''' </summary>
    <CategoryAttribute("My properties")> _
    <DescriptionAttribute("Формат поля")> _
    <BrowsableAttribute(True)> _
    Public Property My_FormatType() As FormatType
        Get
            Return _FormatType
        End Get
        Set(ByVal value As FormatType)
            _FormatType = value
            ' Email and url get dark blue text because OnDoubleClick opens them. Every other type
            ' resets the text to black.
            If My_FormatType = FormatType.Email Or My_FormatType = FormatType.url Then
                Me.ForeColor = Color.DarkBlue
            Else
                Me.ForeColor = Color.Black
            End If
        End Set
    End Property
    ''' <summary>
    ''' Makes the Card item visible, which the hidden item otherwise never is. Its click handler
    ''' needs all three values set here.
    ''' </summary>
    Public Sub SetEditor(ByVal EditorForm1 As String, ByVal EditorFieldID1 As String, ByVal EditorValueID1 As String)
        Me.EditorForm = EditorForm1
        Me.EditorFieldID = EditorFieldID1
        Me.EditorValueID = EditorValueID1
        CardMenuItem.Visible = True
    End Sub
    Public Event OnReturnDataTable(ByVal sender As Object, ByVal Rows() As System.Data.DataRow)
    ''' <summary>
    ''' Handler for the selection dialog. Only the first returned row is used: each name in
    ''' My_Fields that is both a column of that row and a control on the form gets the column value
    ''' as text. The event is then raised again for outside listeners.
    ''' </summary>
    Public Sub frmSelect_OnReturnDataTable(ByVal sender As Object, _
ByVal Rows() As System.Data.DataRow)

        For Each Item In Me.My_Fields
            Dim MyControl As Control = INIT.FindControl(Me.FindForm.Controls, Item)
            If Rows(0).Table.Columns.Contains(Item) AndAlso Not MyControl Is Nothing Then
                MyControl.Text = Convert.ToString(Rows(0)(Item))
            End If
        Next
        RaiseEvent OnReturnDataTable(sender, Rows)
    End Sub
    ''' <summary>
    ''' Adds the four items to the same strip and wires Click handlers on each call. Images load
    ''' only if the file exists under Images next to the executable. Cut and Card start hidden, and
    ''' Close has no handler, so clicking it just dismisses the menu.
    ''' </summary>
    Public Function GetContextMenu() As ContextMenuStrip
        ' Initialize ContextMenuStrip1    
        With ContextMenuStrip1
            .Items.AddRange(New ToolStripItem() {EditMenuItem, CardMenuItem, CutMenuItem, CloseMenuItem})
            .Name = "ContextMenuStrip1"
            .Size = New Size(153, 48)
        End With

        ' Initialize Edit MenuItem    
        With EditMenuItem
            .Name = "EditMenuItem"
            .Size = New Size(152, 22)
            .Text = "Изменить"
            ' Declare and instanciate a new Image.    
            Dim ImagePath As String = My.Application.Info.DirectoryPath & "\Images\edit_button.png"
            If System.IO.File.Exists(ImagePath) Then
                .Image = Image.FromFile(ImagePath)
            End If
            AddHandler .Click, AddressOf EditMenuItem_Click
        End With
        ' Initialize Card MenuItem    
        With CardMenuItem
            .Name = "Card"
            .Size = New Size(152, 22)
            .Text = "Карточка"
            .Visible = False
            AddHandler .Click, AddressOf CardMenuItem_Click

            ' Declare and instanciate a new Image.    
            Dim ImagePath As String = My.Application.Info.DirectoryPath & "\Images\Contact-Card-icon.png"
            If System.IO.File.Exists(ImagePath) Then
                .Image = Image.FromFile(ImagePath)
            End If
        End With
        ' Initialize Cat MenuItem    
        With CutMenuItem
            .Name = "Cat"
            .Size = New Size(152, 22)
            .Text = "Очистить поле"
            .Visible = False
            ' Declare and instanciate a new Image.    
            Dim ImagePath As String = My.Application.Info.DirectoryPath & "\Images\cut.png"
            If System.IO.File.Exists(ImagePath) Then
                .Image = Image.FromFile(ImagePath)
            End If
            AddHandler .Click, AddressOf CutMenuItem_Click
        End With
        ' Initialize MenuClose    
        With CloseMenuItem
            .Name = "MenuClose"
            .Size = New Size(152, 22)
            .Text = "Закрыть меню"
        End With

        Return ContextMenuStrip1
    End Function

    Private Sub CutMenuItem_Click(ByVal sender As Object, _
ByVal e As System.EventArgs)
        Me.Text = ""
    End Sub
    ''' <summary>
    ''' Opens the form tagged EditorForm in "edit" mode on a new navigator. Its current position is
    ''' keyed by EditorFieldID, with the text of the form control named EditorValueID as the value,
    ''' on this box's connection.
    ''' </summary>
    Private Sub CardMenuItem_Click(ByVal sender As Object, _
ByVal e As System.EventArgs)

        Dim NewControlNavigator As New PageNavigator
        ' FindControl is expected to locate EditorValueID. Otherwise the next line dereferences
        ' Nothing.
        Dim TextboxEditor As Control = INIT.FindControl(Me.FindForm.Controls, Me.EditorValueID)
        NewControlNavigator.Parameters.CurrentPosition.Add(Me.EditorFieldID, TextboxEditor.Text)
        NewControlNavigator.Parameters.ConnectionID = My_ConnectionID
        MyEvents.OpenFormByTag(EditorForm, New Object() {NewControlNavigator, "edit"})
    End Sub
    Private Sub EditMenuItem_Click(ByVal sender As Object, _
ByVal e As System.EventArgs)
        ' A modal dialog carries this box's multiselect flag, connection and query. The chosen
        ' rows come back through frmSelect_OnReturnDataTable before ShowDialog returns.
        Dim frmSelect As New FormMyCombobox_Select With {.MyIsMultiSelect = Me.My_IsMultiselect, .MyConnectionID = Me.My_ConnectionID, .MySQL = Me.My_SQL}
        AddHandler frmSelect.OnReturnDataTable, AddressOf frmSelect_OnReturnDataTable
        frmSelect.ShowDialog()
    End Sub
    ''' <summary>
    ''' Проверка содержания TextBox
    ''' </summary>
    <CategoryAttribute("My properties")> _
    <DescriptionAttribute("Проверка содержания TextBox")> _
    Public Property My_RegularExpression() As String
        Get
            ' Mirrors My_Format: with a Parent, the regex for the current FormatType replaces the
            ' stored pattern, so a custom pattern takes effect only with NoSet.
            If (Not Me.Parent Is Nothing) AndAlso (Regs.ContainsKey(My_FormatType)) Then
                Return CType(Regs(My_FormatType), String)
            End If
            Return _RegularExpression
        End Get
        Set(ByVal value As String)
            _RegularExpression = value
        End Set
    End Property
    Private Sub Init_Regs()
        DefaultColor = ForeColor
        With Regs
            .Clear()
            .Add(FormatType.Money, "^([0-9-\.\,]{0,16}|([0-9]{0,16}))$")
            .Add(FormatType.Int, "^[0-9\-]{0,16}$")
            .Add(FormatType.Unsigned, "^[0-9]{0,16}$")
            .Add(FormatType.Email, "^([a-z0-9_\.-]+)@([a-z0-9_\.-]+)\.([a-z\.]{2,6})$")
            .Add(FormatType.url, "^(https?:\/\/)?([\da-z\.-]+)\.([a-z\.]{2,6})([\/\w \.-]*)\/?$")
            .Add(FormatType.ipaddress, "^(?:(?:25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)\.){3}(?:25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)$")
            .Add(FormatType.xmltag, "^<([a-z]+)([^>]+)*(?:>(.*)<\/\1>|\s+\/>)$")
        End With
        With Formats
            .Clear()
            .Add(FormatType.Money, "#,0.00")
            .Add(FormatType.Int, "#,0")
            .Add(FormatType.Unsigned, "0")
        End With
    End Sub
    ''' <summary>
    ''' Returns True when there is no pattern or no text, and True when the pattern throws. A failed
    ''' match falls past the If and returns the Boolean default False. A match counts only if it
    ''' covers the whole (cleaned) text.
    ''' </summary>
    Private Function IsValid(ByVal Contents As String) As Boolean
        Try
            If My_RegularExpression Is Nothing Then Return True
            If My_RegularExpression = "" Then Return True
            If Contents Is Nothing Then Return True
            If Contents = "" Then Return True
            ' Spaces and the culture's group separator are removed before matching so that
            ' grouped numbers, as LostFocus writes them, still pass the digit-only patterns.
            If My_FormatType = FormatType.Int Or My_FormatType = FormatType.Unsigned Or My_FormatType = FormatType.Money Then Contents = Contents.Replace(" ", "").Replace(Globalization.NumberFormatInfo.CurrentInfo.NumberGroupSeparator, "")

            Dim RE As New System.Text.RegularExpressions.Regex(My_RegularExpression)
            Dim m As System.Text.RegularExpressions.Match
            m = RE.Match(Contents)
            If (m.Success) Then
                If (m.Index = 0) And (m.Length = Contents.Length) Then
                    Return True
                Else
                    Return False
                End If
            End If
        Catch
            Return True
        End Try

    End Function
    ''' <summary>
    ''' Hidden from the designer. It runs the same check as Validating on the current Text, so other
    ''' code can test the box without moving focus.
    ''' </summary>
    <BrowsableAttribute(False)> _
    Public ReadOnly Property Valid() As Boolean
        Get
            Return IsValid(Me.Text)
        End Get
    End Property

    ''' <summary>
    ''' With e.Cancel True, focus stays in the box until the text passes or is cleared. Red text
    ''' marks the error and is reset to DefaultColor once the text passes. The message is chosen by
    ''' FormatType, with a generic one for the rest.
    ''' </summary>
    Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
        If Not Me.Valid Then
            ' Cancel the event and select the text to be corrected by the user. 
            e.Cancel = True
            Me.ForeColor = Color.Red
            Dim TextMessage As String = "Ошибка в содержании текста. Исправьте или удалите его!"
            Select Case My_FormatType
                Case FormatType.Email
                    TextMessage = "Неправильный Email. Пример user@test.ru"
                Case FormatType.url
                    TextMessage = "Неправильный Url. Пример http://www.test.ru"
                Case FormatType.Int
                    TextMessage = "Неправильное целое число. Пример 125 или -20"
                Case FormatType.Unsigned
                    TextMessage = "Неправильное целое неотрицательное число. Пример 125 или 0"
                Case FormatType.Money
                    TextMessage = "Неправильное денежное выражение. Пример 821 или 125,23 или 0,25"
            End Select

            MsgBox(TextMessage, MsgBoxStyle.Exclamation, "Проверка выражения")
        Else
            ' Leave the text unmodified. 
            e.Cancel = False
            Me.ForeColor = DefaultColor
        End If
        MyBase.OnValidating(e) ' событие Validating: привязка данных пишет текст в источник
    End Sub
    ''' <summary>
    ''' The caption label belongs to the parent's Controls, so it is disposed here by hand and the
    ''' reference cleared.
    ''' </summary>
    Private Sub MyTextbox_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If My_CaptionLabel IsNot Nothing Then
            My_CaptionLabel.Dispose()
            My_CaptionLabel = Nothing
        End If
    End Sub
    Private Sub MyTextbox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        ' Numeric text loses its grouping spaces and separators while it is being edited.
        ' LostFocus adds them back.
        If My_FormatType = FormatType.Int Or My_FormatType = FormatType.Unsigned Or My_FormatType = FormatType.Money Then Me.Text = Me.Text.Replace(" ", "").Replace(Globalization.NumberFormatInfo.CurrentInfo.NumberGroupSeparator, "")
        ' The menu exists only after My_SQL was set. An empty box gets "?" and goes straight to
        ' the selection dialog. A filled box shows the menu 5 pixels below its bottom edge.
        If Not ContextMenuStrip Is Nothing Then
            If Me.Text = "" Then
                Text = "?"
                EditMenuItem.PerformClick()
            Else
                ContextMenuStrip.Show(Me, New Point(0, Me.Height + 5))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reformats with the current culture: Money "1234.5" becomes "1,234.50" under "#,0.00", and
    ''' Int "1234" becomes "1,234". Empty text is left alone so it stays valid.
    ''' </summary>
    Private Sub MyTextbox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        If Text = "" Then Exit Sub
        Try
            If My_FormatType = FormatType.Int Or My_FormatType = FormatType.Unsigned Then
                Text = Format(CInt(Text), My_Format)
            ElseIf My_FormatType = FormatType.Money Then
                Text = Format(CDbl(Text), My_Format)
            End If
        Catch ex As Exception
            ' Text that does not convert, such as letters or a number beyond the Integer range,
            ' stays as typed.
        End Try
    End Sub
    ''' <summary>
    ''' The first key press records the original Multiline and Height, and tries to load
    ''' autocomplete once.
    ''' </summary>
    Private Sub MyTextbox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If MyHeight = 0 Then
            IsMultiline = Multiline
            MyHeight = Height
            IsAuto = SetAutoComplete()
        End If
        ' Autocomplete suggestions do not work on a multiline TextBox, so a box that received
        ' suggestions is turned single-line. This happens only while Multiline is still True.
        If Multiline And IsAuto Then
            IsEnter = True
            Multiline = False
            IsEnter = False
        End If
    End Sub
    ''' <summary>
    ''' Looks for a view named "&lt;My_Name&gt;_AutoComplete", then "AutoComplete_&lt;My_Name&gt;".
    ''' Its query runs on the current menu's connection. The first column of each row feeds
    ''' SuggestAppend, and values that come back empty are skipped.
    ''' </summary>
    Public Function SetAutoComplete() As Boolean
        Dim IsStart As Boolean = False
        ' A Static in an instance method is kept per control, so the query runs at most once per
        ' box. True is returned only by the call that ran it, even when it returned no rows.
        Static IsLoad As Int32 = 0
        Dim FoundView As Views
        FoundView = INIT.AllViews.Find(Function(p) p.Name = Me.My_Name & "_AutoComplete")
        If FoundView Is Nothing Then
            FoundView = INIT.AllViews.Find(Function(p) p.Name = "AutoComplete_" & Me.My_Name)
        End If
        If (Not FoundView Is Nothing) And Not INIT.CurrentMenu Is Nothing And IsLoad = 0 Then
            IsStart = True
            IsLoad = 1
            Dim MyDataset As DataSet = INIT.GetDataset(FoundView.SQL, CommandType.Text, INIT.CurrentMenu.ConnectionID)
            If (Not MyDataset Is Nothing) AndAlso MyDataset.Tables(0).Rows.Count > 0 Then
                Dim Sugggest As New AutoCompleteStringCollection
                For Each Row As DataRow In MyDataset.Tables(0).Rows
                    Dim ItemText As String = INIT.nz(Row(0), "")
                    If ItemText <> "" Then Sugggest.Add(ItemText)
                Next
                Me.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                Me.AutoCompleteSource = AutoCompleteSource.CustomSource
                Me.AutoCompleteCustomSource = Sugggest
            End If
        End If
        Return IsStart

    End Function
#Region "изображение внутри Textbox"

    ''' <summary>
    ''' Значение префикса TextBox
    ''' </summary>
    <CategoryAttribute("My properties")> _
     <DescriptionAttribute("Префикс объекта ввиде текстовой строки")> _
    <BrowsableAttribute(True)> _
    Public Property My_Caption() As String
        Get
            ' Setting the caption repaints. An empty value disposes and drops the label, and any
            ' other value creates or updates it through CreateCaption.
            Return _Caption
        End Get
        Set(ByVal value As String)
            _Caption = value
            Me.Invalidate()
            If value = "" Then
                If Not My_CaptionLabel Is Nothing Then
                    My_CaptionLabel.Dispose()
                    My_CaptionLabel = Nothing
                End If
            Else
                CreateCaption()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Метка для заголовка
    ''' </summary>
    <DescriptionAttribute("Метка для заголовка")> _
        <BrowsableAttribute(True)> _
    <CategoryAttribute("My properties")> _
    Public Property My_CaptionLabel As System.Windows.Forms.Label
        Get
            Return _CaptionLabel
        End Get
        Set(value As System.Windows.Forms.Label)
            _CaptionLabel = value
        End Set
    End Property
    ''' <summary>
    ''' Позиционирование метки относительно TextBox
    ''' </summary>
    Protected Sub CreateCaption()
        Try
            If Me.Parent Is Nothing Then Exit Sub
            If TypeOf (Parent) Is MyPanelTable Then
                If Not My_CaptionLabel Is Nothing Then
                    My_CaptionLabel.Text = My_Caption
                    Exit Sub
                End If
                Dim tabl As MyPanelTable = Me.Parent
                tabl.AddLabel(Me)
                Exit Sub
            Else
                If Not My_CaptionLabel Is Nothing Then
                    My_CaptionLabel.Text = My_Caption

                Else


                    My_CaptionLabel = New Label
                    Parent.Controls.Add(My_CaptionLabel)
                    With My_CaptionLabel
                        .Text = My_Caption
                        .AutoSize = True
                        .BackColor = Color.Transparent
                        .TextAlign = ContentAlignment.BottomRight
                        .Visible = Me.Visible
                    End With
                End If
            End If
            SetLocation()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "CreateCaption")
        End Try

    End Sub
    ''' <summary>
    ''' Puts the label's right edge at the box's left edge. A single-line box also centres it
    ''' vertically. Example: box at (120, 30) height 20, label 60×13 gives offset CInt(3.5) = 4, so
    ''' the label sits at (60, 34).
    ''' </summary>
    Private Sub SetLocation()
        Try
            If My_CaptionLabel IsNot Nothing Then
                If TypeOf (Parent) Is MyPanelTable Then
                    Dim tabl As MyPanelTable = Parent
                    tabl.MoveLabel(Me)
                Else
                    Dim MyLabelHeight As Integer = 0
                    If Not Multiline Then
                        MyLabelHeight = CInt(Math.Abs(My_CaptionLabel.Height - Me.Height) / 2)
                    End If
                    Dim StringLength As Single = My_CaptionLabel.Width
                    My_CaptionLabel.Location = New Point(CInt(Me.Location.X - StringLength), Me.Location.Y + MyLabelHeight)
                    My_CaptionLabel.Visible = Me.Visible
                    Me.Invalidate()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Critical, "SetLocation")
        End Try

    End Sub

    ''' <summary>
    ''' Each move of the box moves the label with it, once both a parent and a label exist.
    ''' </summary>
    Protected Overrides Sub OnMove(ByVal e As System.EventArgs)
        Try
            MyBase.OnMove(e)
            If Not Me.Parent Is Nothing And Not My_CaptionLabel Is Nothing Then
                SetLocation()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "OnMove")
        End Try
    End Sub

    ''' <summary>
    ''' Becoming visible after being parented is the first time CreateCaption can succeed. The label
    ''' then copies the box's visibility.
    ''' </summary>
    Protected Overrides Sub OnVisibleChanged(ByVal e As System.EventArgs)
        Try
            MyBase.OnVisibleChanged(e)
            If My_CaptionLabel Is Nothing Then
                CreateCaption()
            End If


            If My_CaptionLabel IsNot Nothing Then
                My_CaptionLabel.Visible = Me.Visible
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "OnVisibleChanged")
        End Try
    End Sub
    ''' <summary>
    ''' Measures the caption plus one trailing space in the label's font on a 1×1 bitmap.
    ''' MeasureTrailingSpaces makes the space count. The label must already exist, since its Font is
    ''' read.
    ''' </summary>
    Public Function Label_SizeF() As System.Drawing.SizeF
        Dim bmp As New Bitmap(1, 1)
        Dim MyGraphics As Graphics = Graphics.FromImage(bmp)
        Dim CaptionText As String = Me.My_Caption & " "

        Dim CaptionFont As Font = My_CaptionLabel.Font
        Dim stringSize As SizeF = MyGraphics.MeasureString(CaptionText, CaptionFont, New PointF(0, 0), New StringFormat(StringFormatFlags.MeasureTrailingSpaces))
        Return stringSize
    End Function


    ''' <summary>
    ''' Finally makes the base Dispose run even if disposing the label throws.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If My_CaptionLabel IsNot Nothing Then
                My_CaptionLabel.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Protected Overrides Sub OnDoubleClick(ByVal e As System.EventArgs)
        Try
            MyBase.OnDoubleClick(e)
            If Me.Text <> "" Then
                If My_FormatType = FormatType.Email Then
                    System.Diagnostics.Process.Start("mailto:" + Me.Text)
                ElseIf My_FormatType = FormatType.url Then
                    Dim UrlText As String = Me.Text
                    If Not UrlText.StartsWith("http://", StringComparison.OrdinalIgnoreCase) AndAlso Not UrlText.StartsWith("https://", StringComparison.OrdinalIgnoreCase) Then
                        UrlText = "http://" & UrlText
                    End If
                    System.Diagnostics.Process.Start(UrlText)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Mytextbox.OnDoubleClick")
        End Try
    End Sub

#End Region

#Region "Цвет пароля-приглашения"
    ''' <summary>
    ''' True while Text is empty and OnPaint draws the placeholder. oldFont holds a copy of the font
    ''' to restore when the placeholder is turned off.
    ''' </summary>
    Private waterMarkTextEnabled As Boolean = False
    Private oldFont As Font = Nothing

    <CategoryAttribute("My properties")> _
    <DescriptionAttribute("Цвет текста для ввода текста-подсказки")> _
        <BrowsableAttribute(True)>
    Public Property My_WaterMarkColor As System.Drawing.Color
        Get
            Return _waterMarkColor
        End Get
        Set(value As System.Drawing.Color)
            _waterMarkColor = value
            Me.Invalidate()
        End Set
    End Property
    <CategoryAttribute("My properties")> _
    <DescriptionAttribute("Значение по умолчанию для прозрачного текста")> _
    <BrowsableAttribute(True)>
    Public Property My_WaterMarkText() As String
        Get
            Return _waterMarkText
        End Get
        Set(value As String)
            _waterMarkText = value
            Me.Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' Sets the placeholder state once the handle exists, because Text may already be empty before
    ''' any TextChanged.
    ''' </summary>
    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()
        Call WaterMark_Toggel(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Called only while UserPaint is on, which EnableWaterMark turns on for empty text. It draws
    ''' the placeholder, or Text, at the top left in the placeholder colour with a copy of the
    ''' current font.
    ''' </summary>
    Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
        Dim f As New Font(Me.Font.FontFamily, Me.Font.Size, Me.Font.Style, Me.Font.Unit)
        Dim b As Brush = New SolidBrush(My_WaterMarkColor)
        e.Graphics.DrawString(If(waterMarkTextEnabled, My_WaterMarkText, Text), f, b, New PointF(0.0F, 0.0F))
        MyBase.OnPaint(e)
    End Sub

    ''' <summary>
    ''' Only True hooks anything. LostFocus is included so the placeholder returns when the box is
    ''' left empty.
    ''' </summary>
    Private Sub JoinEvents(ByVal join As Boolean)
        If join Then
            AddHandler Me.TextChanged, AddressOf WaterMark_Toggel
            AddHandler Me.LostFocus, AddressOf WaterMark_Toggel
            AddHandler Me.FontChanged, AddressOf WaterMark_FontChanged
        End If
    End Sub

    Private Sub WaterMark_Toggel(ByVal sender As Object, ByVal args As EventArgs)
        If Me.Text.Length <= 0 Then
            Call EnableWaterMark()
        Else
            Call DisableWaterMark()
        End If
    End Sub

    ''' <summary>
    ''' Turning on UserPaint routes drawing to OnPaint, and Refresh repaints at once to show the
    ''' placeholder.
    ''' </summary>
    Private Sub EnableWaterMark()
        oldFont = New Font(Me.Font.FontFamily, Me.Font.Size, Me.Font.Style, Me.Font.Unit)
        Me.SetStyle(ControlStyles.UserPaint, True)
        waterMarkTextEnabled = True
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Turning off UserPaint returns drawing to the native control. The font is reset from the copy
    ''' saved when the placeholder was shown.
    ''' </summary>
    Private Sub DisableWaterMark()
        waterMarkTextEnabled = False
        Me.SetStyle(ControlStyles.UserPaint, False)
        If oldFont IsNot Nothing Then
            Me.Font = New Font(oldFont.FontFamily, oldFont.Size, oldFont.Style, oldFont.Unit)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the saved font current when the font changes while the placeholder shows, so
    ''' DisableWaterMark restores the new font.
    ''' </summary>
    Private Sub WaterMark_FontChanged(ByVal sender As Object, ByVal args As EventArgs)
        If waterMarkTextEnabled Then
            oldFont = New Font(Me.Font.FontFamily, Me.Font.Size, Me.Font.Style, Me.Font.Unit)
            Me.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Repaints on resize so placeholder text drawn by OnPaint is redrawn at the new size.
    ''' </summary>
    Private Sub MyTextbox_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        Me.Refresh()
    End Sub

    Private _Caption As String = ""
    Private _CaptionLabel As Label = Nothing
    ''' <summary>
    ''' Gray until set. OnPaint uses this colour for whatever it draws.
    ''' </summary>
    Private _waterMarkColor As System.Drawing.Color = System.Drawing.Color.Gray
    Private _waterMarkText As String = ""
#End Region

End Class
