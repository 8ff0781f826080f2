' Shows the rows of the SUPPORT_Files table for one group in a paged grid and lets the user attach
' a file to that group or open it. On the first load the control takes its grid and navigator from
' PageDataGrid_Files and registers SetDataGrid, which wires the grid events and the navigator's
' add button once. LoadTable runs on every load and on every group change, re-querying by GroupID.
' Adding goes from But_AddClick through the navigator's add action, which raises
' OnDefaultValuesNeeded; KeysValuesNeeded then copies the picked file's values into the new row.
' Option Compare Text makes every string comparison and Select Case in this file case-insensitive.
Option Compare Text

Imports System.Windows.Forms
Imports System.Data
Imports galdelix.Core
Imports System.Environment
Imports System.IO

Public Class PageArcFiles

    Dim DataGridView1 As DataGridView
    Dim PageNavigator1 As PageNavigator
    Private Status As String = ""
    Private SupportID As Integer = 0
    ''' <summary>
    ''' Group whose files are listed; an empty string drops the WHERE clause so every group is
    ''' shown.
    ''' </summary>
    Private _GroupID As String
    ''' <summary>
    ''' Column name to value for the next added row, filled by But_AddClick and read by
    ''' KeysValuesNeeded. Its entries stay until the next file is picked and are empty before the
    ''' first pick.
    ''' </summary>
    Dim KeysValues As New Hashtable

    Public Property GroupID() As String
        Get
            Return _GroupID
        End Get
        Set(ByVal value As String)
            _GroupID = value
        End Set
    End Property

    ''' <summary>
    ''' Handles both the control's Load and the inner grid's Load, so it can run more than once. The
    ''' Static flag, kept per instance, limits the setup to the first call, while LoadTable runs on
    ''' every call.
    ''' </summary>
    Private Sub PageArcFiles_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load, PageDataGrid_Files.Load
        Static IsLoad As Integer = 0
        If IsLoad = 0 Then
            IsLoad = 1
            DataGridView1 = PageDataGrid_Files.DataGridView1
            PageNavigator1 = PageDataGrid_Files.PageNavigator1
            If Not INIT.CurrentMenu Is Nothing Then
                GroupID = INIT.CurrentMenu.MenuName
            Else
                GroupID = "Мои документы"
            End If
            PageDataGrid_Files.SetDataGrid = AddressOf SetDataGrid
        End If
        LoadTable()

    End Sub
    ''' <summary>
    ''' Builds the query for the current GroupID and reloads the grid. Any error is shown in a
    ''' message box instead of being thrown. Single quotes in the group are doubled, so a group
    ''' named O'Neil is matched as 'O''Neil'.
    ''' </summary>
    Sub LoadTable()
        Try
            Dim par As New AdapterParameters
            If GroupID <> "" Then
                par.SQL = String.Format("SELECT FileName,Notes,GroupID,FileID" & vbTab & "FROM [SUPPORT_Files] WHERE GroupID='{0}'", GroupID.Replace("'", "''"))
            Else
                par.SQL = String.Format("SELECT FileName,Notes,GroupID,FileID" & vbTab & "FROM [SUPPORT_Files]")
            End If
            If Not CurrentMenu Is Nothing Then
                par.ConnectionID = CurrentMenu.ConnectionID
            Else
                par.ConnectionID = 15
            End If
            par.CommandType = CommandType.Text
            par.IsReadOnly = False

            PageDataGrid_Files.LoadRecordSource(par.ConnectionID, par.SQL, par.CommandType, par.IsReadOnly, True)
            ' The editor needs the key field and table name to write grid edits back to
            ' SUPPORT_Files by FileID. Files are edited in the grid itself: there is no edit form ("-").
            With PageDataGrid_Files.PageNavigator1.MyEditor
                .FieldID = "FileID"
                .MainTable = "SUPPORT_Files"
                .FormNameEdit = "-"
                .IsReadOnly = False
            End With

            PageNavigator1.SetDefaultButtons(PageNavigator.TypeView.TableOnly)
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Callback that PageDataGrid_Files invokes with itself. The Static flag keeps the event
    ''' handlers from being attached again when the grid is reloaded.
    ''' </summary>
    Private Sub SetDataGrid(ByVal PageDataGrid1 As PageDataGrid)
        Try
            Static IsLoad As Integer = 0
            If IsLoad = 0 Then
                IsLoad = 1
                AddHandler Me.DataGridView1.ColumnAdded, AddressOf DataGridView1_ColumnAdded
                AddHandler Me.DataGridView1.EditingControlShowing, AddressOf DataGridView1_EditingControlShowing
                AddHandler Me.DataGridView1.DoubleClick, AddressOf Me.DataGridView1_DoubleClick
                AddHandler Me.DataGridView1.DefaultValuesNeeded, AddressOf Me.DataGridView1_DefaultValuesNeeded
                Me.DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
                PageNavigator1.PageDataGrid1 = PageDataGrid_Files
                PageNavigator1.SetButtonEvent("butAdd", AddressOf But_AddClick)

                ' Removing the handler before adding it keeps KeysValuesNeeded from being attached
                ' twice.
                RemoveHandler PageDataGrid_Files.PageNavigator1.OnDefaultValuesNeeded, AddressOf KeysValuesNeeded
                AddHandler PageDataGrid_Files.PageNavigator1.OnDefaultValuesNeeded, AddressOf KeysValuesNeeded

                If Me.DataGridView1.Columns.Contains("FileName") Then
                    Me.DataGridView1.Columns("FileName").DefaultCellStyle.ForeColor = Color.Blue
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick a file, stores its full path, the current group and the bare file name as
    ''' the note, then runs the navigator's add action, which creates the new row.
    ''' </summary>
    Private Sub But_AddClick()
        Dim openFileDialog1 As New OpenFileDialog()

        openFileDialog1.InitialDirectory = GetFolderPath(SpecialFolder.CommonDocuments)
        openFileDialog1.Filter = "Все файлы (*.*)|*.*"
        openFileDialog1.FilterIndex = 2
        openFileDialog1.RestoreDirectory = True

        If openFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                KeysValues.Clear()
                KeysValues.Add("FileName", openFileDialog1.FileName)
                KeysValues.Add("GroupID", GroupID)
                KeysValues.Add("Notes", Path.GetFileName(openFileDialog1.FileName))
                PageNavigator1.Button_OnClick("butadd")
            Catch Ex As Exception
                MessageBox.Show(Ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Copies every stored column value into the row being added. If a key names a column the row
    ''' does not have, the error is shown and any keys left in the loop are skipped.
    ''' </summary>
    Public Overridable Sub KeysValuesNeeded(ByVal sender As System.Object, ByRef row As System.Data.DataRow)
        Dim Ctrl As Control = CType(sender, Control)
        Try
            Dim Key As String
            For Each Key In KeysValues.Keys
                row(Key) = KeysValues(Key)
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, MyBase.Name & "KeysValuesNeeded(sender,e)")
        End Try
    End Sub

    ''' <summary>
    ''' For a text cell whose editor is named "Правка", offers the current date and time as the only
    ''' autocomplete suggestion. The old list is cleared first so suggestions do not pile up.
    ''' </summary>
    Private Sub DataGridView1_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs)
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            Dim dgvTextBox As DataGridViewTextBoxEditingControl = TryCast(e.Control, DataGridViewTextBoxEditingControl)
            If dgvTextBox IsNot Nothing Then
                Select Case DirectCast(e.Control, DataGridViewTextBoxEditingControl).AccessibleName
                    Case "Правка"
                        dgvTextBox.AutoCompleteMode = AutoCompleteMode.Suggest
                        dgvTextBox.AutoCompleteSource = AutoCompleteSource.CustomSource
                        If dgvTextBox.AutoCompleteCustomSource.Count > 0 Then
                            dgvTextBox.AutoCompleteCustomSource.Clear()
                        End If
                        dgvTextBox.AutoCompleteCustomSource.AddRange(New String() {CStr(Now())})
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets each column's look as the grid creates it. FileID is hidden but stays in the data as
    ''' the edit key. Notes is moved to the first display position.
    ''' </summary>
    Private Sub DataGridView1_ColumnAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs)
        With e.Column
            Select Case .Name
                Case "FileID"
                    .Visible = False
                Case "DateCreated"
                    .HeaderText = "Дата изменения"
                    .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                Case "GroupID"
                    .Width = 100
                    .HeaderText = "Код группы"
                Case "FileName"
                    .HeaderText = "Ссылка на файл"
                    .Width = 350
                Case "Notes"
                    .Width = 250
                    .DisplayIndex = 0
                    .HeaderText = "Сообщение"
                    .DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.True
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Fills placeholder values when the user starts a new row in the grid itself. For the group
    ''' "Мои документы", Notes becomes "Файл Мои документы" and FileName becomes "\\Архив\Мои
    ''' документы\?.docx".
    ''' </summary>
    Private Sub DataGridView1_DefaultValuesNeeded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs)
        With e.Row
            .Cells("Notes").Value = "Файл " & GroupID
            .Cells("FileName").Value = "\\Архив\" & GroupID & "\?.docx"
            .Cells("GroupID").Value = GroupID
        End With
    End Sub
    ''' <summary>
    ''' Opens the current row's file through the shell with Process.Start. Concatenating with ""
    ''' turns an empty cell into "", so no process is started for it. A missing row or file is
    ''' reported in a message box.
    ''' </summary>
    Private Sub DataGridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageDataGrid_Files.DoubleClick
        Try
            Dim File As String
            File = DataGridView1.CurrentRow.Cells("FileName").Value & ""
            If File <> "" Then
                Process.Start(DataGridView1.CurrentRow.Cells("FileName").Value)
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Exclamation, "Администратор")
        End Try
    End Sub
    ''' <summary>
    ''' Called by a group selector. "[ВСЕ разделы программы]" clears the filter. Without a current
    ''' menu, any other name falls back to "Мои документы" instead of the chosen group.
    ''' </summary>
    Public Sub GroupName_SelectedIndexChanged(ByVal GroupName As String)
        If GroupName = "[ВСЕ разделы программы]" Then
            GroupID = ""
            LoadTable()
        Else
            If CurrentMenu Is Nothing Then
                GroupID = "Мои документы"
            Else
                GroupID = GroupName
            End If
            LoadTable()
        End If
    End Sub
End Class
