' Builds an input form from a MyDatabaseFields list: each field gets a MyComboBox or a MyTextbox,
' with a caption label in the cell to its left, in one or two label/control column pairs. Setting
' My_GroupID reloads the fields through MyDatabaseFields.GroupID. When My_AutoFormat is on, that
' setter rebuilds the controls with AddControls and then applies FormatTable. Setting
' My_AutoFormat to True does the same for the fields already loaded. My_Command passes a single
' layout command to FormatTable, and AddLabel and MoveLabel place caption labels next to their
' input controls.
Imports System.ComponentModel
Partial Public Class MyPanelTable
    Inherits TableLayoutPanel

    Enum ObjectCommand
        NoSet
        Убрать_форматирование
        Выполнить_форматирование
    End Enum


    ''' <summary>
    ''' The panel starts with its own empty field list; the property can replace it or set it to
    ''' Nothing, and the getters check for that.
    ''' </summary>
    Private _DatabaseFields As New MyDatabaseFields

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Mono's TableLayoutPanel knows the cells only after its first layout and throws before it;
    ''' then the cell given when the control was added is taken.
    ''' </summary>
    Shadows Function GetPositionFromControl(ByVal c As Control) As TableLayoutPanelCellPosition
        ' Shadows, not Overrides: only calls made through a MyPanelTable reference reach this
        ' version, and the AddLabel and MoveLabel calls inside this class do.
        Try
            Return MyBase.GetPositionFromControl(c)
        Catch ex As NullReferenceException
            Return GetCellPosition(c)
        End Try
    End Function

    <Category("My properties")>
    <Browsable(True)>
    <Description("Поля для данной панели. Загружаются из базы данных по GroupID")>
    Public Property My_DatabaseFields As MyDatabaseFields
        Get
            return _DatabaseFields
        End Get
        Set(value As MyDatabaseFields)
            _DatabaseFields = value
        End Set
    End Property


    <Editor(GetType(MyPropertyEditorList), GetType(Drawing.Design.UITypeEditor))>
    <Browsable(True)>
    <Description("Загрузка полей идет автоматически, если установлен флаг автозагрузки")>
    <Category("My properties")>
    Public Property My_GroupID As String
        Get
            ' With no field list, the getter returns an empty string and leaves the editor's
            ' shared state untouched.
            If My_DatabaseFields IsNot Nothing Then
                MyPropertyEditorList.TypeList = MyPropertyEditorList.TypeListEditor.СписокГрупп
                MyPropertyEditorList.GroupID = My_DatabaseFields.GroupID
                Return My_DatabaseFields.GroupID
            End If
            Return ""
        End Get
        Set(ByVal value As String)
            ' The load must finish before AddControls, which reads the freshly filled Items.
            If My_DatabaseFields IsNot Nothing Then My_DatabaseFields.GroupID = Value 
            If My_AutoFormat Then
                AddControls()
                FormatTable(ObjectCommand.Выполнить_форматирование)
            End If
        End Set
    End Property


    Dim _AutoFormat As Boolean = False

    <Category("My properties")>
    <Browsable(True)>
    <Description("Тип отображения панели. Автозагрузка означает загрузку полей из GroupID")>
    Property My_AutoFormat As Boolean
        Get
            return _AutoFormat
        End Get
        Set(value As Boolean)
            ' Setting False only stores the flag; controls and styles already built stay as they
            ' are.
            _AutoFormat = Value
            If My_AutoFormat Then
                AddControls()
                FormatTable(ObjectCommand.Выполнить_форматирование)
            End If
        End Set
    End Property

    Private _Command As ObjectCommand = ObjectCommand.NoSet

    <Description("Набор команд для выполнения операций над видом панели")>
    <Category("My properties")>
    <Browsable(True)>
    Public Property My_Command As ObjectCommand
        Get
            return _Command
        End Get
        Set(value As ObjectCommand)
            ' The value is handed to FormatTable and not stored, so the getter keeps returning
            ' NoSet and the same command can be set again.
            FormatTable(value)
        End Set
    End Property


    ''' <summary>
    ''' The label is added without a cell, so the panel places it in its next free cell. The label
    ''' is returned even if adding it failed.
    ''' </summary>
    Function AddLabel(Caption As String) As Label
        Dim lbl As Label = New Label
        Try
            lbl.Text = Caption
            lbl.AutoSize = True
            lbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            lbl.Anchor = AnchorStyles.Right
            lbl.Dock = DockStyle.Fill
            Controls.Add(lbl)
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "AddLabel.FormatTable")
        End Try
        Return lbl
    End Function

    ''' <summary>
    ''' Gives an input control a caption label in the cell directly to its left; for example, a
    ''' control at column 3, row 2 gets its label at column 2, row 2. Controls in column 0 get none.
    ''' If a Label already fills that cell, it is only refreshed.
    ''' </summary>
    Sub AddLabel(c As Control)
        Try
            Dim pos As TableLayoutPanelCellPosition = GetPositionFromControl(c)
            If pos.Column >= 1 And pos.Row >= 0 Then
                Dim ctr As Object = GetControlFromPosition(pos.Column - 1, pos.Row)

                If ctr Is Nothing Then
                    Dim l As Label = Nothing
                    If TypeOf c Is MyComboBox Then
                        Dim cb As MyComboBox = CType(c, MyComboBox)
                        cb.My_CaptionLabel = New Label
                        l = cb.My_CaptionLabel
                        l.Text = cb.My_Caption

                    ElseIf TypeOf c Is MyTextbox Then
                        Dim tb As MyTextbox = CType(c, MyTextbox)
                        tb.My_CaptionLabel = New Label
                        l = tb.My_CaptionLabel
                        l.Text = tb.My_Caption
                    Else
                        ' Only MyComboBox and MyTextbox carry a caption, so other controls are
                        ' left without a label.
                        Exit Sub
                    End If
                    If l.Text IsNot Nothing Then
                        ' The label takes the control's visibility as it is at this moment.
                        l.Visible = c.Visible
                        l.AutoSize = True
                        l.TextAlign = System.Drawing.ContentAlignment.MiddleRight
                        l.Anchor = AnchorStyles.Right
                        l.Dock = DockStyle.Fill
                        Controls.Add(l, pos.Column - 1, pos.Row)
                    End If
                ElseIf TypeOf ctr Is Label Then
                    Dim l As Label = CType(ctr, Label)
                    l.Refresh()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "AddLabel.FormatTable")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the caption label when it no longer sits directly left of its control: it disposes
    ''' the old label and lets AddLabel create a new one in the freed cell.
    ''' </summary>
    Sub MoveLabel(c As Control)
        Try
            Dim l As Label
            If TypeOf c Is MyComboBox Then
                Dim cb As MyComboBox = CType(c, MyComboBox)
                l = cb.My_CaptionLabel
            ElseIf TypeOf c Is MyTextbox Then
                Dim cb As MyTextbox = CType(c, MyTextbox)
                l = cb.My_CaptionLabel
            Else
                Exit Sub
            End If


            Dim posl As TableLayoutPanelCellPosition = GetPositionFromControl(l)
            Dim posc As TableLayoutPanelCellPosition = GetPositionFromControl(c)
            ' When the label is already in the same row, one column to the left, nothing is done.
            If (posc.Column - 1) = posl.Column And posc.Row = posl.Row Then Exit Sub


            If l IsNot Nothing Then
                Dim pos As TableLayoutPanelCellPosition = GetPositionFromControl(c)
                If pos.Column >= 1 And pos.Row >= 0 Then
                    ' Disposing the label takes it out of Controls, which empties the left cell so
                    ' that AddLabel creates the new label there.
                    l.Dispose()
                    l = Nothing
                    AddLabel(c)
                End If

            End If


        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "MoveLabel.FormatTable")
        End Try
    End Sub


    Sub AddControls()
        Try
            Dim _CountItems As Integer = 0

            If My_DatabaseFields IsNot Nothing Then _CountItems = My_DatabaseFields.Items.Count
            If _CountItems = 0 Then Exit Sub

            ' The old controls are copied out first, because Clear does not dispose them and
            ' disposing while iterating Controls would change the collection.
            Dim oldControls(Controls.Count - 1) As Control
            Controls.CopyTo(oldControls, 0)
            Controls.Clear()
            For Each oc As Control In oldControls
                oc.Dispose()
            Next
            ' Up to 15 fields use 2 columns with one row per field. More than 15 use 4 columns and
            ' 15 rows. For example, 20 fields put fields 1–15 in column 1 and fields 16–20 in
            ' column 3, rows 0–4.
            Dim maxrows As Integer = 15
            RowCount = _CountItems + 1

            If _CountItems > maxrows Then
                ColumnCount = 4
                RowCount = maxrows
            Else
                ColumnCount = 2
                RowCount = _CountItems
            End If

            Dim indexrow As Integer = 0
            Dim indexcolumn As Integer = 1


            For Each f As MyDatabaseFields.FieldDatabase In My_DatabaseFields.Items
                ' A ColumnName of "*" produces no control and no label, and takes no row.
                If f.ColumnName <> "*" Then
                    ' Only the Combobox style gets a MyComboBox; every other style, Number and
                    ' Date included, gets a MyTextbox, with DefaultValue as its watermark text.
                    If f.ColumnStyle = MyDatabaseFields.MyStyle.Combobox Then
                        Dim combobox As New MyComboBox
                        combobox.My_Caption = f.DisplayName
                        combobox.My_Name = f.ColumnName
                        combobox.Name = f.ColumnName
                        ' The field keeps a reference to its control, so callers can reach the
                        ' input through the field list.
                        f.Control = combobox
                        combobox.My_CaptionLabel = AddLabel(f.DisplayName)
                    Else
                        Dim tx As New MyTextbox
                        tx.My_Caption = f.DisplayName
                        tx.My_Name = f.ColumnName 
                        tx.Name = f.ColumnName 
                        tx.My_WaterMarkText = f.DefaultValue
                        f.Control = tx
                        tx.My_CaptionLabel = AddLabel(f.DisplayName)

                    End If

                    ' Hidden fields still occupy their cell and row; only their control is made
                    ' invisible.
                    If f.ColumnStyle = MyDatabaseFields.MyStyle.Hide Then
                        f.Control.Visible = False
                    Else
                        f.Control.Visible = True
                    End If
                    Controls.Add(f.Control, indexcolumn, indexrow)
                    indexrow = indexrow + 1
                    ' Once column 1 has 15 controls, placement moves to the top of column 3. This
                    ' happens only once, so later fields continue down column 3.
                    If indexrow = maxrows And indexcolumn = 1 Then
                        indexcolumn = 3
                        indexrow = 0
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "FormatByFields.FormatTable")
            End Try

    End Sub

    Sub FormatTable(Optional MyFormat As ObjectCommand = ObjectCommand.NoSet)
        Try
            ' NoSet only repaints.
            If MyFormat = ObjectCommand.NoSet Then
                Invalidate()
                Exit Sub
            End If


            If MyFormat = ObjectCommand.Выполнить_форматирование Then
                ' Only existing RowStyles entries are replaced. The style at index RowCount-1
                ' takes 100 percent, and the rest become default row styles; for example, with 3
                ' rows, rows 0 and 1 keep their default style and row 2 gets the 100 percent
                ' style.
                If RowCount > 0 Then
                    For i = 0 To RowStyles.Count - 1 Step 1
                        If i = RowCount -1 Then
                            RowStyles(i) = New RowStyle(SizeType.Percent, 100)
                        Else
                            RowStyles(i) = New RowStyle()
                        End If
                    Next
                End If
                If ColumnCount > 0 Then
                    For i = 0 To ColumnStyles.Count - 1 Step 1
                        ' The last column (1 of 2, or 3 of 4) takes the full percentage and
                        ' becomes the one that stretches.
                        If i = ColumnCount -1 Then
                            ColumnStyles(i) = New ColumnStyle(SizeType.Percent, 100)
                        Else
                            ColumnStyles(i) = New ColumnStyle()
                        End If
                    Next
                End If

                For Each ctr As Control In Controls
                    If TypeOf ctr Is Label Then
                        Dim lbl = CType(ctr, Label)
                        lbl.AutoSize = True
                        lbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
                        lbl.Anchor = AnchorStyles.Right
                        lbl.Dock = DockStyle.Fill
                    Else
                        ctr.Anchor = AnchorStyles.Left
                        ctr.Dock = DockStyle.Fill
                        ' Each input control gets a label if the cell to its left is empty; an
                        ' existing label there is only refreshed.
                        If TypeOf ctr Is MyComboBox Or TypeOf ctr Is MyTextbox Then
                            AddLabel(ctr)
                        End If
                    End If
                Next
            End If

            If MyFormat = ObjectCommand.Убрать_форматирование Then
                If RowCount > 0 Then
                    For i = 0 To RowStyles.Count - 1 Step 1
                        ' Every row becomes a fixed 30 units high, and every column gets the same
                        ' 200 percent weight, so the columns share the width equally.
                        RowStyles(i) = New RowStyle(SizeType.Absolute, 30)
                    Next
                End If
                If ColumnCount > 0 Then
                    For i = 0 To ColumnStyles.Count - 1 Step 1
                        ColumnStyles(i) = New ColumnStyle(SizeType.Percent, 200)
                    Next
                End If

                For Each ctr As Control In Controls
                    If TypeOf ctr Is Label Then
                        Dim lbl = CType(ctr, Label)
                        ' AutoSize is turned off and docking removed, so labels and controls keep
                        ' their own sizes rather than filling their cells.
                        lbl.AutoSize = False
                        lbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
                        lbl.Anchor = AnchorStyles.Right
                        lbl.Dock = DockStyle.None
                    Else
                        ctr.Anchor = AnchorStyles.Left
                        ctr.Dock = DockStyle.None
                    End If
                Next

            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "MyPanelTable.FormatTable")
            End Try

    End Sub


End Class
