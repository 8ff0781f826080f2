' Loads the field descriptions of one group from the SET_Columns table and keeps them in a
' collection that the designer serializes. Setting GroupID, or setting Command to
' Загрузить_группу, calls LoadFieldsByGroupID. That method clears Items and refills it in Pos
' order with one FieldDatabase per row whose Pos is not negative. Reading GroupID or
' FieldDatabase.Name also writes shared TypeList state on MyPropertyEditorList, the editor named
' on those properties. FieldsDatabaseCollection admits only FieldDatabase objects, and each
' FieldDatabase fills whichever of Name, ColumnName and DisplayName are empty from the one being
' set.
Imports System.ComponentModel
Imports System.Design
Imports System.Drawing.Design
Imports System.ComponentModel.Design
Imports System.Diagnostics.CodeAnalysis
Public Class MyDatabaseFields
    Inherits System.ComponentModel.Component

    ''' <summary>
    ''' Acts as a one-shot trigger: the setter reloads the group on Загрузить_группу and then falls
    ''' back to NoSet.
    ''' </summary>
    Enum MyCommand
        NoSet
        Загрузить_группу
    End Enum

    ''' <summary>
    ''' ColumnStyle integers from the database are cast straight into this enum, so an integer with
    ''' no named member, such as 0, is kept as it is and is not rejected.
    ''' </summary>
    Enum MyStyle
        NoSet = 1
        Hide = 2
        Number = 3
        Money = 4
        Notes = 5
        Combobox = 6
        Checkbox = 7
        Link = 8
        Image = 9
        Password = 10
        [Date] = 11
    End Enum

    Private _GroupID As String

    Private _Command As MyCommand
    Private _FieldsDatabaseCollection As New FieldsDatabaseCollection


    <Editor(GetType(MyPropertyEditorList), GetType(Drawing.Design.UITypeEditor))>
    Public Property GroupID As String
        Get
            ' Before returning, the getter records the list kind and the current group in
            ' MyPropertyEditorList's shared members, where the editor named in the attribute can
            ' find them.
            MyPropertyEditorList.TypeList = MyPropertyEditorList.TypeListEditor.СписокГрупп
            MyPropertyEditorList.GroupID = _GroupID
            Return _GroupID
        End Get
        Set(value As String)
            ' Every assignment reloads, even when the value is unchanged. An empty value makes
            ' LoadFieldsByGroupID return before clearing, so Items keeps the previous group's
            ' fields.
            _GroupID = value
            LoadFieldsByGroupID(_GroupID)
        End Set
    End Property


    Public Sub New()
        MyBase.New
    End Sub

    Public Property Command As MyCommand
        Get
            Return _Command
        End Get
        Set(value As MyCommand)
            ' The value is reset to NoSet after loading, so reading the property afterwards gives
            ' NoSet and setting Загрузить_группу again triggers another reload.
            _Command = value
            If value = MyCommand.Загрузить_группу Then
                LoadFieldsByGroupID(_GroupID)
                _command = MyCommand.NoSet
            End If
        End Set
    End Property

    ''' <summary>
    ''' Content visibility makes the designer write the collection's items into generated code, not
    ''' a new collection object.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public Property Items As FieldsDatabaseCollection
        Get
            Return _FieldsDatabaseCollection
        End Get
        Set(value As FieldsDatabaseCollection)
            _FieldsDatabaseCollection = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the number of fields loaded. It returns 0 for an empty or Nothing id, for a query
    ''' that gives Nothing, for a group with no rows, and when a row throws during conversion.
    ''' </summary>
    Public Function LoadFieldsByGroupID(GroupID1 As String) As Integer
        Dim ds As DataSet
        Dim result As Integer = 0
        If GroupID1 = "" Then Return 0

        ' Single quotes are doubled so the id stays inside the SQL literal; for example a'b
        ' becomes 'a''b'. ORDER BY Pos fixes the order of Items and therefore the order of the
        ' built controls.
        ds = galdelix.Core.INIT.GetDataset("SELECT * FROM [SET_Columns] WHERE [GroupID]='" & GroupID1.Replace("'", "''") & "' ORDER BY Pos", CommandType.Text, 0)
        ' A Nothing dataset is treated as a failed query: the old fields are dropped and the query
        ' text is shown.
        If ds Is Nothing Then
            Items.Clear()
            MsgBox("Проверь запрос SELECT * FROM [SET_Columns] WHERE [GroupID]= '" & GroupID1 & "'", MsgBoxStyle.Critical, "PageDataGrid.Setting")
            Return 0
        End If
        If ds.Tables(0).Rows.Count = 0 Then
            Items.Clear()
            Return 0
        End If

        Try
            ' Clearing happens inside the Try. If a row throws, Items keeps the fields added
            ' before that row, while the returned result stays 0.
            Items.Clear()
            For Each row As DataRow In ds.Tables(0).Rows
                Dim pos As Integer = CInt(row("Pos"))
                ' Rows with a negative Pos are skipped; for example, Pos -1 leaves that column out
                ' of Items entirely.
                If row("Pos") >= 0 Then
                    Dim [field] As New FieldDatabase
                    ' Concatenating with an empty string turns a DBNull cell into an empty string.
                    ' Order matters here: the ColumnName setter first copies the column name into
                    ' the still-empty Name and DisplayName, and the DisplayName assignment on the
                    ' next line then overwrites it, even with an empty string.
                    [field].ColumnName = row("ColumnName") & ""
                    [field].DisplayName = row("DisplayName") & ""
                    [field].DefaultValue = row("DefaultValue") & ""
                    ' MarkText is filled from the DefaultValue column, so both properties carry
                    ' the same text.
                    [field].MarkText = row("DefaultValue") & ""
                    ' ColumnStyle, Width and Align go through CInt without a DBNull check, so a
                    ' null in those columns throws and lands in the Catch.
                    [field].ColumnStyle = CType(CInt(row("ColumnStyle")), MyStyle)
                    [field].DataSource = row("DataSource") & ""
                    [field].Width = CInt(row("Width"))
                    [field].Align = CInt(row("Align"))
                    ' Name ends up equal to ColumnName whatever the DisplayName was, because both
                    ' ColumnName and DisplayName are already non-empty by this point and the Name
                    ' setter's fallbacks do nothing.
                    [field].Name = [field].ColumnName
                    Items.Add([field])
                End If
            Next
            result = Items.Count
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "MyDatabaseFields.LoadFieldsByGroupID")
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Typed wrapper over CollectionBase. Each public member forwards to List, and that path runs
    ''' the On* overrides below before and after each change.
    ''' </summary>
    Public Class FieldsDatabaseCollection
        Inherits CollectionBase

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Default Public Property Item(ByVal index As Integer) As FieldDatabase
            Get
                Return CType(List(index), FieldDatabase)
            End Get
            Set(ByVal value As FieldDatabase)
                List(index) = value
            End Set
        End Property

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Sub Add(ByVal [field] As FieldDatabase)
            List.Add([field])
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Function IndexOf(ByVal [field] As FieldDatabase) As Integer
            Return List.IndexOf([field])
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Sub Insert(ByVal index As Integer, ByVal [field] As FieldDatabase)
            List.Insert(index, [field])
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Sub Remove(ByVal [field] As FieldDatabase)
            List.Remove([field])
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public Function Contains(ByVal [field] As FieldDatabase) As Boolean
            Return List.Contains([field])
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Protected Overrides Sub OnInsert(index As Integer, value As Object)
            ' The check compares exact types, so an instance of a subclass of FieldDatabase is
            ' rejected as well.
            If value.GetType IsNot GetType(FieldDatabase) Then
                Throw New ArgumentException("Value должно быть field.", "value")
            End If
        End Sub


        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Protected Overrides Sub OnRemove(index As Integer, value As Object)
            If value.GetType IsNot GetType(FieldDatabase) Then
                Throw New ArgumentException("Value должно быть field.", "value")
            End If
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Protected Overrides Sub OnSet(index As Integer, oldValue As Object, newValue As Object)
            If newValue.GetType IsNot GetType(FieldDatabase) Then
                Throw New ArgumentException("newValue Value должно быть field.", "newValue")
            End If
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Protected Overrides Sub OnSetComplete(index As Integer, oldValue As Object, newValue As Object)
            If newValue.GetType IsNot GetType(FieldDatabase) Then
                Throw New ArgumentException("newValue Value должно быть field.", "newValue")
            End If
        End Sub

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Protected Overrides Sub OnValidate(value As Object)
            ' Runs for every add, insert, set and remove made through List, so Add and Insert
            ' refuse anything that is not exactly a FieldDatabase.
            If value.GetType IsNot GetType(FieldDatabase) Then
                Throw New ArgumentException("Value должно быть field.", "value")
            End If
        End Sub

        ''' <summary>
        ''' Joins the items' ToString results with semicolons and then drops the leading separator;
        ''' for example, two items give ";A;B" and then "A;B". An empty collection returns an empty
        ''' string.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim f1 As String = ""
            For Each val As FieldDatabase In List
                f1 = f1 & ";" & val.ToString
            Next
            If f1.Length > 0 Then f1 = f1.Substring(1)
            Return f1
        End Function

    End Class

    ''' <summary>
    ''' Describes one column and the control built for it. MyPanelTable.AddControls stores that
    ''' input control in the Control property.
    ''' </summary>
    <ToolboxItem(False)>
    <DesignTimeVisible(False)>
    Public Class FieldDatabase
        Inherits System.ComponentModel.Component


        Private _Control As System.Windows.Forms.Control = Nothing
        Private _Name As String
        Private _DataSource As String
        Private _ColumnName As String
        Private _DisplayName As String
        Private _Width As Integer = 0
        Private _Align As Integer = 0
        Private _IsReadOnly As Boolean = False
        Private _DefaultValue As String = ""
        Private _MarkText As String = ""
        Private _Style As MyStyle = MyStyle.NoSet


        Public Sub New()
        End Sub

        ''' <summary>
        ''' Assignments go through the properties, so their fallbacks run in this order. An empty
        ''' argument given later overwrites a fallback; for example, Name "a" with ColumnName ""
        ''' leaves ColumnName empty.
        ''' </summary>
        Public Sub New(Name1 As String, Datasource1 As String, ColumnName1 As String, DisplayName1 As String, Width1 As Integer, Align1 As Integer, IsReadOnly1 As Boolean, DefaultValue1 As String, MarkText1 As String, Style1 As MyStyle)
            Name = Name1
            DataSource = Datasource1
            ColumnName = ColumnName1
            DisplayName = DisplayName1
            Width = Width1
            Align = Align1
            IsReadOnly = IsReadOnly1
            DefaultValue = DefaultValue1
            MarkText = MarkText1
            ColumnStyle = Style1
        End Sub

        <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)>
        <Browsable(True)>
        <Category("My properties")>
        <Description("Источник строк для списка")>
        Public Property Control As System.Windows.Forms.Control
            Get
                Return _Control
            End Get
            Set(value As System.Windows.Forms.Control)
                _Control = value
            End Set
        End Property


        <Browsable(True)>
        <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)>
        <Editor(GetType(MyPropertyEditorList), GetType(Drawing.Design.UITypeEditor))>
        <Description("Источник строк для списка")>
        <Category("My properties")>
        Public Property Name As String
            Get
                ' Reading Name switches the shared editor state to the field list.
                MyPropertyEditorList.TypeList = MyPropertyEditorList.TypeListEditor.СписокПолей
                Return _Name
            End Get
            Set(value As String)
                ' Under VB string comparison, Nothing equals an empty string, so unset fields
                ' count as empty and pick up this value.
                _Name = value
                If _DisplayName = "" Then _DisplayName = value
                If _ColumnName = "" Then _ColumnName = value
            End Set
        End Property


        <Description("Источник строк для списка")>
        <Category("My properties")>
        <Browsable(True)>
        <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)>
        Public Property DataSource As String
            Get
                Return _DataSource
            End Get
            Set(value As String)
                _DataSource = value
            End Set
        End Property

        <Category("My properties")>
        <Browsable(True)>
        <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)>
        <Description("Заголовок поля")>
        Public Property ColumnName As String
            Get
                Return _ColumnName
            End Get
            Set(value As String)
                _ColumnName = value

                If _DisplayName = "" Then _DisplayName = value
                If _Name = "" Then _Name = value
            End Set
        End Property

        <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)>
        <Description("Заголовок поля")>
        <Category("My properties")>
        <Browsable(True)>
        Public Property DisplayName As String
            Get
                Return _DisplayName
            End Get
            Set(value As String)
                _DisplayName = value

                If _Name = "" Then _Name = value
                If _ColumnName = "" Then _ColumnName = value
            End Set
        End Property


        <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)>
        <Browsable(True)>
        <Description("Ширина поля")>
        <Category("My properties")>
        Public Property Width As Integer
            Get
                Return _Width
            End Get
            Set(value As Integer)
                _Width = value
            End Set
        End Property

        <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)>
        <Description("Расположение поля")>
        <Browsable(True)>
        <Category("My properties")>
        Public Property Align As Integer
            Get
                Return _Align
            End Get
            Set(value As Integer)
                _Align = value
            End Set
        End Property

        <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)>
        <Description("Указатель чтения поля")>
        <Category("My properties")>
        <Browsable(True)>
        Public Property IsReadOnly As Boolean
            Get
                Return _IsReadOnly
            End Get
            Set(value As Boolean)
                _IsReadOnly = value
            End Set
        End Property

        <Browsable(True)>
        <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)>
        <Description("Заголовок поля")>
        <Category("My properties")>
        Public Property DefaultValue As String
            Get
                Return _DefaultValue
            End Get
            Set(value As String)
                _DefaultValue = value
            End Set
        End Property

        <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)>
        <Description("Прозрачный текст в поле")>
        <Browsable(True)>
        <Category("My properties")>
        Public Property MarkText As String
            Get
                Return _MarkText
            End Get
            Set(value As String)
                _MarkText = value
            End Set
        End Property

        <Description("Стиль отображения поля")>
        <Category("My properties")>
        <Browsable(True)>
        <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)>
        Public Property ColumnStyle() As MyStyle
            Get
                Return _Style
            End Get
            Set(ByVal value As MyStyle)
                _Style = value
            End Set
        End Property



    End Class


End Class
