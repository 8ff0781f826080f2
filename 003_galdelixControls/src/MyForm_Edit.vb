' Shows one record from a parent grid in an edit form. When the form's Tag holds a PageNavigator
' and a command string, the Load handler copies the parent's row, grid, parameters and table
' settings. It then either instantiates a user control found by reflection from the form control
' name, or builds one label and editor per parent grid column in CreateObject. After that it loads
' the record, fills the combo boxes, binds the data, runs the named load hook and then SetValues.
' OK saves the record and refreshes the parent; Cancel undoes a new or copied row. Option Compare
' Text makes every string comparison here case-insensitive.
Option Compare Text

Imports System.Windows.Forms
Imports System.Collections.Generic
Imports System.Linq
Imports System.Xml.Linq
Imports System.Data
Imports galdelix.Core

Public Class MyForm_Edit
    ''' <summary>
    ''' Connection for the record query and combo lookups; it comes from the parent parameters, or
    ''' from INIT.CurrentMenu when the parent editor has no main table.
    ''' </summary>
    Public ConnectionID As Integer = 0

    Public Parent_Navigator As PageNavigator
    Public Parent_CurrentRow As DataRow
    Public Parent_DataViewGrid1 As DataGridView
    Public Parent_Parameters As AdapterParameters
    ''' <summary>
    ''' Second Tag element; "AddNew" or "Copy" makes but_Cancel discard the row instead of only
    ''' closing.
    ''' </summary>
    Public Parent_Command As String = ""
    Public MainTable As String = ""
    Public FormControlName As String = ""

    Private Sub formDefault_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The form itself raises Load, so its own Tag must already hold {navigator, command};
        ' without a Tag nothing is loaded and no progress is shown.
        If sender.tag Is Nothing Then Exit Sub
        MyForm.ShowProgress(Me, True)
        Try
            ' устанавливаем передаваемые параметры перед загрузкой
            ' режим редактирования
            PageNavigator1.MyEditor.Type = EditorParameters.TypeEditor.Records_Edit
            If TypeOf sender.tag(0) Is PageNavigator Then
                Parent_Navigator = sender.tag(0)
                Parent_Command = sender.tag(1)
                Parent_CurrentRow = DirectCast(Parent_Navigator.BindingSource1.Current, DataRowView).Row
                Parent_DataViewGrid1 = Parent_Navigator.DataGridView1
                Parent_Parameters = Parent_Navigator.Parameters
                MainTable = Parent_Navigator.MyEditor.MainTable
                FormControlName = Parent_Navigator.MyEditor.FormControlName
                ConnectionID = Parent_Parameters.ConnectionID
                ' An empty editor table means the parent was opened from a menu, so the table,
                ' control name and connection all come from the current menu.
                If Parent_Navigator.MyEditor.MainTable = "" Then
                    MainTable = INIT.CurrentMenu.MainTable
                    FormControlName = INIT.CurrentMenu.Tag
                    ConnectionID = INIT.CurrentMenu.ConnectionID
                End If
                PageNavigator1.SetDefaultButtons(PageNavigator.TypeView.Form)
                PageNavigator1.SetButtonEvent("butOK", AddressOf but_OK)
                PageNavigator1.SetButtonEvent("butCancel", AddressOf but_Cancel)
                ' A class named after FormControlName takes the place of the generated column
                ' layout.
                Dim c1 As Control = GetUserControl(FormControlName)
                If c1 Is Nothing Then
                    CreateObject(Parent_DataViewGrid1)
                    Dim cp As New Hashtable
                    cp = Parent_Parameters.CurrentPosition
                    ' Only the first key/value pair of CurrentPosition is used to select the
                    ' record.
                    If cp.Count > 0 Then
                        Dim str As String = "'", sqlstr As String = ""
                        ' Numeric keys go unquoted: key ID with value 15 gives "WHERE ID = 15",
                        ' while O'Brien gives "'O''Brien'" because single quotes are doubled.
                        If IsNumeric(cp.Values(0)) Then str = ""
                        Dim keyValue As String = Replace(cp.Values(0) & "", "'", "''")
                        ' A table name already in brackets is used as is; otherwise it is wrapped,
                        ' e.g. Orders becomes [Orders].
                        If MainTable.Substring(0, 1) = "[" Then
                            sqlstr = "SELECT * FROM " & MainTable & " WHERE " & cp.Keys(0) & " = " & str & keyValue & str
                        Else
                            sqlstr = "SELECT * FROM [" & MainTable & "] WHERE " & cp.Keys(0) & " = " & str & keyValue & str
                        End If
                        PageNavigator1.LoadRecordSource(ConnectionID, sqlstr, CommandType.Text, Parent_Parameters.IsReadOnly, False, Nothing)
                    Else
                        ' With no current position, the parent's own adapter parameters are
                        ' reused.
                        PageNavigator1.LoadRecordSource(Parent_Parameters)
                    End If
                Else
                    ' The custom control takes cell 0,0 in place of GroupBox1 and fills it.
                    TableLayoutPanel1.Controls.Remove(GroupBox1)
                    TableLayoutPanel1.Controls.Add(c1, 0, 0)
                    c1.Dock = DockStyle.Fill
                    If Not c1.Tag Is Nothing Then
                        ' The control's first Tag element is run as the SQL text, on the parent's
                        ' connection rather than ConnectionID.
                        PageNavigator1.LoadRecordSource(Parent_Parameters.ConnectionID, c1.Tag(0), CommandType.Text, Parent_Parameters.IsReadOnly, False, Nothing)
                    Else
                        PageNavigator1.LoadRecordSource(Parent_Parameters)
                    End If
                End If
                ' загружаем комбобоксы
                RowSource(Me.Controls, ConnectionID, {"Combobox_ALL_"})
                PageNavigator1.LoadDataBindings(Nothing)

                ' Lets pending layout and binding messages run before the named load hook sees the
                ' controls.
                System.Windows.Forms.Application.DoEvents()

                ' Hands the event to RunMain under the name "formDefault_Load", and only then
                ' calls SetValues.
                RunMain("formDefault_Load", sender, e)

                SetValues()
                CenterScreen(Me)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MyForm_Edit.formDefault_Load")
        End Try
        ' Runs after the Catch as well, so the progress indicator is hidden even when loading
        ' fails.
        MyForm.ShowProgress(Me, False)
    End Sub

    ''' <summary>
    ''' Looks the name up case-insensitively, first in the entry assembly under four prefixes
    ''' ("Orders" gives galdelix.Section_Orders, Section_Orders, galdelix.Controls.Orders,
    ''' galdelix.Orders), then in this assembly under galdelix.Controls. The first type found is
    ''' created with its parameterless constructor. When nothing matches, or an error is shown, the
    ''' result is Nothing.
    ''' </summary>
    Public Function GetUserControl(ByVal MyTag As String) As Control
        Try
            ' Without an entry assembly (a host that is not a .NET program) the search starts in this assembly.
            Dim assemble As System.Reflection.Assembly = If(System.Reflection.Assembly.GetEntryAssembly(), System.Reflection.Assembly.GetExecutingAssembly())
            Dim TypeForm As Type, TypeFrom2 As Type, namespaceName As String
            For Each namespaceName In {"galdelix.Section_", "Section_", "galdelix.Controls.", "galdelix."}
                Dim TypeName = namespaceName & MyTag
                TypeForm = assemble.GetType(TypeName, False, True)
                If TypeForm IsNot Nothing Then Return Activator.CreateInstance(TypeForm)
            Next
            assemble = System.Reflection.Assembly.GetExecutingAssembly()
            For Each namespaceName In {"galdelix.Controls."}
                Dim TypeName = namespaceName & MyTag
                TypeFrom2 = assemble.GetType(TypeName, False, True)
                If TypeFrom2 IsNot Nothing Then Return Activator.CreateInstance(TypeFrom2)
            Next
            Return Nothing
        Catch ex As Exception : MsgBox(ex.Message, MsgBoxStyle.Critical, "MyForm_Edit.formDefault_Load") : End Try
        Return Nothing
    End Function


    ''' <summary>
    ''' Grows a multiline text box to fit its wrapped text. A measured height of 45 plus a border of
    ''' 4 plus padding of 3 gives 52. That is then limited so the box stays 10 pixels above the
    ''' form's bottom edge and capped at 120. Empty text returns at once and leaves the height
    ''' unchanged.
    ''' </summary>
    Private Sub textBox1_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim txtbox As System.Windows.Forms.TextBox
        Dim newsize, lineheight, paddingbottom As Integer
        Dim mysize As Size
        txtbox = sender
        If txtbox.Text.Length < 1 Then Exit Sub
        mysize = New Size(txtbox.ClientSize.Width, Integer.MaxValue)
        Dim flags As TextFormatFlags = TextFormatFlags.WordBreak
        paddingbottom = 3
        lineheight = txtbox.Height - txtbox.ClientSize.Height
        mysize = TextRenderer.MeasureText(txtbox.Text, txtbox.Font, mysize, flags)
        newsize = mysize.Height + lineheight + paddingbottom
        If txtbox.Top + newsize > ClientSize.Height - 10 Then newsize = ClientSize.Height - 10 - txtbox.Top
        txtbox.Height = Math.Min(120, newsize)
        ' A box near the cap gets a vertical scrollbar for the text that no longer fits.
        If txtbox.Height >= 110 AndAlso txtbox.ScrollBars <> ScrollBars.Vertical Then
            txtbox.ScrollBars = ScrollBars.Vertical
        End If
    End Sub
    Private Sub frmCatalogEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F10 Then PageNavigator1.Record_SaveWords()
    End Sub

    ''' <summary>
    ''' An empty hook that the load calls last, for derived forms to set initial values.
    ''' </summary>
    Public Overridable Sub SetValues()
        Try

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub


    Public Overridable Sub but_OK()
        ' A failed save keeps the form open.
        If PageNavigator1.Record_Save(True) = False Then Exit Sub
        ' обновляем parent
        If Not PageNavigator1.Parameters.MyAdapter.CurrentPosition.Count = 0 Then
            ' The parent reloads at the saved record's position, so it shows the new values.
            Parent_Navigator.Record_Refresh(PageNavigator1.Parameters.MyAdapter.CurrentPosition)
        End If
        PageNavigator1.CloseParentForm()
    End Sub
    Public Overridable Sub but_Cancel()
        Try
            ' A new or copied row exists only in memory, so it is cancelled in both navigators and
            ' removed here. Errors are ignored so that the form still closes.
            If Parent_Command = "AddNew" Or Parent_Command = "Copy" Then
                PageNavigator1.Record_Cancel()
                PageNavigator1.BindingSource1.RemoveCurrent()
                Parent_Navigator.Record_Cancel()
            End If
        Catch ex As Exception
        End Try
        Me.Close()
    End Sub


    ''' <summary>
    ''' Builds one table row per grid column, with the label in column 0 and the editor in column 1.
    ''' Rows start at index 1. Each editor's Tag holds its column and each label's Tag holds the
    ''' header text. A missing grid shows a message and builds nothing.
    ''' </summary>
    Sub CreateObject(ByVal g As DataGridView)
        If g Is Nothing Then MsgBox("Нет данных по таблице", MsgBoxStyle.Critical, "MyForm_Edit.CreateObject") : Exit Sub
        Dim NumerRow As Integer = 0
        Try

            For Each col As DataGridViewColumn In g.Columns
                Dim MyLabel1 As New Label
                MyLabel1.Name = "lbl" & col.Name
                MyLabel1.Tag = col.HeaderText
                MyLabel1.Text = GetWord(col.Name, col.HeaderText) & ":"
                MyLabel1.Visible = True
                MyLabel1.AutoSize = True
                MyLabel1.Anchor = AnchorStyles.Right
                MyLabel1.TextAlign = ContentAlignment.MiddleRight

                Dim myrowstyle As New RowStyle(SizeType.AutoSize)
                Me.TableALL.RowStyles.Add(myrowstyle)
                ' Booleans get a check box and dates get an unchecked picker showing a blank.
                ' Everything else gets a control from MyForm.GetControl, sized like Value0.
                If col.ValueType Is GetType(Boolean) Then
                    Dim MyControl As New CheckBox
                    MyControl.Name = col.Name
                    MyControl.Tag = col
                    TableALL.Controls.Add(MyControl, 1, NumerRow + 1)
                Else
                    If col.ValueType Is GetType(DateTime) Then
                        Dim lookup As New MyDateTimePicker
                        lookup.Checked = False
                        lookup.Name = col.Name
                        lookup.NullValue = " "
                        lookup.Tag = col
                        lookup.CustomFormat = "dd.MM.yyyy HH:mm:ss"
                        lookup.Format = DateTimePickerFormat.Custom
                        TableALL.Controls.Add(lookup, 1, NumerRow + 1)
                    Else
                        Dim c As Control = MyForm.GetControl(col.Name, ConnectionID, {"Combobox_ALL_"})
                        c.Name = col.Name
                        c.Width = Value0.Width
                        c.Tag = col
                        If TypeOf c Is TextBox Then
                            DirectCast(c, TextBox).Multiline = True
                            ' Hooked to BindingContextChanged as well, so the height is also set
                            ' when bound text arrives.
                            AddHandler c.TextChanged, AddressOf textBox1_TextChanged
                            AddHandler c.BindingContextChanged, AddressOf textBox1_TextChanged
                        End If
                        TableALL.Controls.Add(c, 1, NumerRow + 1)
                    End If
                End If
                TableALL.Controls.Add(MyLabel1, 0, NumerRow + 1)
                NumerRow += 1
            Next
            CenterScreen(Me)
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Critical, "Админ")
        End Try
    End Sub
#Region "Events Load and Click"
    ''' <summary>
    ''' Menu clicks are forwarded to RunMain under the event's name.
    ''' </summary>
    Private Sub MenuUp_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuUp.ItemClicked
        RunMain("MenuUp_ItemClicked", sender, e)
    End Sub

#End Region

End Class
