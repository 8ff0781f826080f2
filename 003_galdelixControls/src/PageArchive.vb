' Shows one of three views of archived material in a shared list and a row layout: the files in an
' archive folder beside the application, the lines of a favorites text file kept in that folder,
' or an embedded PageArcFiles control for a menu group. Loading fills GroupName with menu names,
' places PageArcFiles1, then selects the current category. That selection ticks one of three radio
' buttons, and each radio change runs SetInterface, which refills Result or shows the embedded
' control. FolderName, set by LoadTable, is the folder that the Explorer and Delete buttons use.
Imports System.Runtime.InteropServices
Imports galdelix.Core
Imports System.Data.OleDb
Imports System.IO
Imports galdelix.Classes
Imports galdelix.Core.INIT
Imports Microsoft.VisualBasic.FileIO

Public Class PageArchive
    Dim FolderName As String = ""

    ''' <summary>
    ''' Creates the folder on each read if it is missing. The result ends in a backslash, so callers
    ''' append a bare file name to it.
    ''' </summary>
    ReadOnly Property CurrentFolder() As String
        Get
            Dim StrFolder As String = My.Application.Info.DirectoryPath & "\Архив\"
            If IO.Directory.Exists(StrFolder) = False Then
                IO.Directory.CreateDirectory(StrFolder)
            End If
            Return StrFolder
        End Get
    End Property

    Private Sub PageArchive_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim tCurrentCategoryName As String
            Dim SelectCaptionGroupName As String = ""

            ' "Мои документы" is added only when there is no current menu. Otherwise the current
            ' menu's name reaches the list only through the loop below, when its IsOn is True.
            If CurrentMenu IsNot Nothing Then
                tCurrentCategoryName = CurrentMenu.MenuName
            Else
                tCurrentCategoryName = "Мои документы"
                GroupName.Items.Add(tCurrentCategoryName)
            End If

            For Each item In AllMenu
                If item.IsOn = True Then
                    GroupName.Items.Add(item.MenuName)
                End If
            Next
            ' AddPageArcFiles places PageArcFiles1 in the layout before setting SelectedItem
            ' raises SelectedIndexChanged.
            AddPageArcFiles()

            GroupName.SelectedItem = tCurrentCategoryName
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "PageArchive_Load")
        End Try
    End Sub

    ''' <summary>
    ''' An empty Folder means the archive folder. FolderName keeps the folder actually listed, for
    ''' the Explorer and Delete buttons.
    ''' </summary>
    Public Sub LoadTable(Optional ByVal Folder As String = "")
        Try
            If Folder = "" Then
                Folder = CurrentFolder()
            End If
            FolderName = Folder
            Result.Items.Clear()
            Dim Line(2) As String
            Dim size As String
            size = ""
            Dim di As IO.DirectoryInfo = New IO.DirectoryInfo(Folder)
            For Each file As FileInfo In di.GetFiles("*.*")
                ' The size is in whole kilobytes, and Math.Round rounds halves to even: 1536 bytes
                ' gives 1.5, which becomes 2, while 2560 bytes gives 2.5, which also becomes 2.
                size = Math.Round(file.Length / 1024).ToString

                Line(0) = file.Name
                Line(1) = size
                ' The Date is converted implicitly to its string form for the column.
                Line(2) = file.LastAccessTime
                Dim newItem As ListViewItem = New ListViewItem(Line, 0, Result.ForeColor, Color.White, Result.Font)
                newItem.Checked = False
                Result.Items.Add(newItem)

            Next
            Refresh()
            Application.DoEvents()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "PageArhive.LoadTable")
        End Try

    End Sub

    Private Sub ButView_Click(sender As System.Object, e As System.EventArgs) Handles ButView.Click
        ViewFiles("Checked")
    End Sub

    ''' <summary>
    ''' Flag "Checked" opens ticked rows (the View button), and "Selected" opens highlighted rows
    ''' (double-click). Any other value opens nothing.
    ''' </summary>
    Private Sub ViewFiles(ByVal Flag As String)
        Try
            For Each Item As ListViewItem In Result.Items
                If (Item.Checked And (Flag = "Checked")) Or (Item.Selected And (Flag = "Selected")) Then
                    ' In folder mode the first column holds a file name, so it is joined to the
                    ' archive folder. In favorites mode the whole line is passed to Process.Start
                    ' as it stands.
                    If RadioButton_Folder.Checked Then
                        Process.Start(CurrentFolder() & Item.SubItems(0).Text)
                    Else
                        Process.Start(Item.SubItems(0).Text)
                    End If

                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ButExplorer_Click(sender As System.Object, e As System.EventArgs) Handles ButExplorer.Click
        Process.Start("Explorer.exe", FolderName)
    End Sub

    Private Sub ButDelete_Click(sender As System.Object, e As System.EventArgs) Handles ButDelete.Click
        Try
            If MsgBox("Удалить выбранные файлы?", MsgBoxStyle.OkCancel + MsgBoxStyle.Question) = MsgBoxResult.Ok Then
                For Each Item As ListViewItem In Result.Items
                    If Item.Checked Then
                        ' Folder mode deletes from FolderName, the folder last listed. Favorites
                        ' mode treats the line text as the path.
                        If RadioButton_Folder.Checked Then
                            IO.File.Delete(FolderName & "\" & Item.SubItems(0).Text)
                        Else
                            IO.File.Delete(Item.SubItems(0).Text)
                        End If
                        Item.Remove()
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ButRefresh_Click(sender As System.Object, e As System.EventArgs) Handles ButRefresh.Click
        SetInterface()
    End Sub

    ''' <summary>
    ''' Radio CheckedChanged fires both for the button losing the check and for the one gaining it,
    ''' so a switch may run this twice. Each run reads only the current radio states, so the second
    ''' run repeats the first.
    ''' </summary>
    Private Sub SetInterface()
        Dim Line(2) As String

        If RadioButton_Folder.Checked Then
            LoadTable()
        ElseIf RadioButton_Favorit.Checked Then
            Dim NameFile As String = CurrentFolder() & "Избранное.txt"
            ' A missing favorites file is created empty, so ReadAllLines below finds a file and
            ' yields no rows.
            If IO.File.Exists(NameFile) = False Then
                'Создаём новый файл               
                IO.File.CreateText(NameFile).Close()
            End If

            Dim AllText As String() = System.IO.File.ReadAllLines(NameFile)

            Result.Items.Clear()

            For Each str As String In AllText
                ' Lines starting with an apostrophe or Rem are skipped; every other line, including an
                ' empty one, becomes an entry with "-" in the size and date columns.
                If Not (str Like "Rem*") And (str Like "'*" = False) Then
                    Line(0) = str
                    Line(1) = "-"
                    Line(2) = "-"

                    Dim newItem As ListViewItem = New ListViewItem(Line, 0, Result.ForeColor, Color.White, Result.Font)
                    newItem.Checked = False
                    Result.Items.Add(newItem)
                End If
            Next
            Refresh()
            Application.DoEvents()
        End If

        ' The Links mode hides the file list sections and shows the embedded control. The row
        ' sizes below give all the height to whichever is visible.
        Section0.Visible = Not RadioButton_Links.Checked
        Section2.Visible = Not RadioButton_Links.Checked
        PageArcFiles1.Visible = RadioButton_Links.Checked

        If Not Section0.Visible Then
            ' Row 3 is the cell that AddPageArcFiles places PageArcFiles1 in, and row 1 holds the
            ' list.
            Sections.RowStyles(1) = New RowStyle(SizeType.Percent, 0)
            Sections.RowStyles(3) = New RowStyle(SizeType.Percent, 100)
        Else
            Sections.RowStyles(1) = New RowStyle(SizeType.Percent, 100)
            Sections.RowStyles(3) = New RowStyle(SizeType.Percent, 0)
        End If

    End Sub

    Private Sub Result_DoubleClick(sender As Object, e As System.EventArgs) Handles Result.DoubleClick
        ViewFiles("Selected")
    End Sub


    Private Sub RadioButton_Links_CheckedChanged(sender As Object, e As System.EventArgs) Handles RadioButton_Links.CheckedChanged
        SetInterface()
    End Sub


    Private Sub RadioButton_Favorit_CheckedChanged(sender As Object, e As System.EventArgs) Handles RadioButton_Favorit.CheckedChanged
        SetInterface()
    End Sub

    Private Sub RadioButton_Folder_CheckedChanged(sender As Object, e As System.EventArgs) Handles RadioButton_Folder.CheckedChanged
        SetInterface()
    End Sub

    ''' <summary>
    ''' Created along with this control, but not in the layout until AddPageArcFiles runs during
    ''' Load.
    ''' </summary>
    Public PageArcFiles1 As New PageArcFiles
    Private Sub AddPageArcFiles()
        Sections.Controls.Add(PageArcFiles1, 0, 3)

        PageArcFiles1.AutoSize = True
        PageArcFiles1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        PageArcFiles1.Dock = System.Windows.Forms.DockStyle.Fill
        PageArcFiles1.Location = New System.Drawing.Point(3, 177)
        PageArcFiles1.MinimumSize = New System.Drawing.Size(0, 81)
        PageArcFiles1.Name = "PageArcFiles1"
        PageArcFiles1.Size = New System.Drawing.Size(445, 92)
        PageArcFiles1.TabIndex = 5

    End Sub
    Private Sub GroupName_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles GroupName.SelectedIndexChanged
        ' These two bracketed entries switch to folder or favorites mode. Any other item is
        ' treated as a menu group.
        If GroupName.SelectedItem = "[Файлы архива .\Архив\*.*]" Then
            RadioButton_Folder.Checked = True
        ElseIf GroupName.SelectedItem = "[Ссылки в файле Избранное.txt]" Then
            RadioButton_Favorit.Checked = True
        Else
            ' The embedded control is looked up through the parent form's controls by a name
            ' pattern. When the lookup returns Nothing, the mode and the view stay unchanged.
            Dim PageArcFiles As PageArcFiles = CType(FindControl(Me.ParentForm.Controls, "PageArcFiles*"), PageArcFiles)
            If PageArcFiles IsNot Nothing Then
                RadioButton_Links.Checked = True
                ' Sets GroupID before asking the control to react to the new group, with both
                ' taking the selected item.
                PageArcFiles.GroupID = GroupName.SelectedItem
                PageArcFiles.GroupName_SelectedIndexChanged(GroupName.SelectedItem)

            End If
        End If
    End Sub

End Class
