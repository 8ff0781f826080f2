' Fills WinForms combo boxes from three kinds of source: SQL query results fetched through
' GetDataset, caller-supplied item arrays, and file lists built by GetFilesList from a folder and
' wildcard patterns. File-based lists are wrapped in CboxArray objects and bound through their
' Display and Value properties. GetWord looks up a text in the shared AllWords list and falls back
' to a default. Option Compare Text makes the string "=" comparisons case-insensitive, including
' the key match in GetWord.
Option Compare Text
Option Explicit On
Imports System.Windows.Forms
Imports System.Data
Imports galdelix.Core.INIT
Imports System.IO

Public Class Fill
#Region "Comboboxes"

    ''' <summary>
    ''' cbox is an Object, so its members are late-bound. Any exception is shown in a message box
    ''' and not rethrown, so callers cannot tell that filling failed.
    ''' </summary>
    Public Overloads Shared Sub Combobox(ByVal cbox As Object, ByVal SelectSQL As String, ByVal ConnectionID As Int32, Optional ByVal IsAutoCompleteMode As Boolean = True, Optional ByVal IsAddBlankRow As Boolean = False)
        Try

            Dim myDataSet As DataSet = New DataSet
            CType(myDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
            myDataSet = GetDataset(SelectSQL, CommandType.Text, ConnectionID)

            If Not myDataSet Is Nothing Then

                If myDataSet.Tables.Count > 0 Then
                    cbox.DataSource = myDataSet.Tables(0)

                    'Автоматом проставялем что возьмется за значение, а что будет убражаться в комбо бокс
                    If cbox.DataSource.Columns.Count = 1 Then
                        cbox.ValueMember = cbox.DataSource.Columns(0).ColumnName
                        cbox.DisplayMember = cbox.DataSource.Columns(0).ColumnName
                    Else
                        Try
                            cbox.ValueMember = CStr(cbox.DataSource.Columns(0).ColumnName)
                            cbox.DisplayMember = CStr(cbox.DataSource.Columns(1).ColumnName)

                            ' The blank row gets "" only in the display column; its value column
                            ' stays unset. InsertAt(…, 0) puts it first, so FindStringExact("")
                            ' normally selects index 0.
                            If IsAddBlankRow Then
                                Dim newRow As DataRow = myDataSet.Tables(0).NewRow
                                newRow.Item(cbox.DataSource.Columns(1).ColumnName) = ""
                                myDataSet.Tables(0).Rows.InsertAt(newRow, 0)
                                cbox.SelectedIndex = cbox.FindStringExact("")
                            End If

                        Catch ex As Exception
                            ' If the members cannot be set, for example because the bound object
                            ' has no such properties, both are cleared instead.
                            cbox.ValueMember = Nothing
                            cbox.DisplayMember = Nothing
                        End Try
                    End If
                End If
            End If

            If Not myDataSet Is Nothing Then CType(myDataSet, System.ComponentModel.ISupportInitialize).EndInit()

            'Customize AC
            If IsAutoCompleteMode Then
                ' Autocomplete is applied only to a real ComboBox, and it forces DropDown style so
                ' the user can type.
                If TypeOf cbox Is ComboBox Then
                    With CType(cbox, ComboBox)
                        .AutoCompleteMode = AutoCompleteMode.SuggestAppend
                        .AutoCompleteSource = AutoCompleteSource.ListItems
                        .DropDownStyle = ComboBoxStyle.DropDown
                    End With
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message.ToString(), MsgBoxStyle.Critical, "Fill.Combobox")
        End Try
    End Sub

    Private Shared Sub Set1()
    End Sub

    ''' <summary>
    ''' Заполняет компонент item array 'ами, в автоматическом режиме не включается. 
    ''' В обратки ты сам добавляешь или изменеяешь значения (смотри примеры на 20083)
    ''' </summary>
    ''' <param name="cbox">Компонент для изменения</param>
    ''' <param name="Items">Items arrays</param>
    Public Overloads Shared Sub Combobox(ByVal cbox As ComboBox, ByVal Items As Object())
        Try
            ' AddRange appends to the current items without clearing them, so calling it twice
            ' duplicates entries.
            cbox.Items.AddRange(Items)

        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly)
        End Try
    End Sub

#End Region

    Shared Function GetWord(ByVal Key As String, ByVal DefaultValue As String) As String
        Dim AllMessages As Words = AllWords.Find(Function(p As Words) p.WordKey = Key)
        If AllMessages Is Nothing Then
            GetWord = DefaultValue
        Else
            ' Concatenating with "" turns Nothing into "", so a missing value and an empty value
            ' both fall back to DefaultValue.
            If String.Concat(AllMessages.WordValue, "") = "" Then
                GetWord = DefaultValue
            Else
                GetWord = AllMessages.WordValue
            End If
        End If
    End Function

    Public Overloads Shared Sub Files(ByRef cb As System.Windows.Forms.ComboBox, Optional ByVal Tag As String = "ConnectionString")
        Dim ar As New List(Of CboxArray)
        Dim fl As SortedList

        ' This path is passed to GetFilesList unchanged, unlike the other overloads, which rewrite
        ' ".\" to the application folder.
        Dim mydir As String = ".\Templates\SQL"
        fl = GetFilesList(mydir, New String() {"*.sql"})

        For Each entry As String In fl.Keys
            ar.Add(New CboxArray(entry, Path.GetFileName(entry)))
        Next

        ' DisplayMember and ValueMember are set before DataSource, so the binding picks up the
        ' CboxArray properties when the list is attached.
        cb.DisplayMember = "Display"
        cb.ValueMember = "Value"
        cb.DataSource = ar

    End Sub

    Public Overloads Shared Sub Files(ByRef cb As ComboBox, ByVal Folder As String, ByVal Ext As String())
        Dim ar As New List(Of CboxArray)
        Dim fl As SortedList

        If Folder = "" Then
            Folder = My.Application.Info.DirectoryPath & "\"
        Else
            ' Replace rewrites every ".\" in the string; for example ".\Img" becomes the
            ' application path followed by "\Img".
            Folder = Replace(Folder, ".\", My.Application.Info.DirectoryPath & "\")
        End If

        ' A Nothing pattern list defaults to "*.txt"; an empty array is passed through as is.
        If Ext Is Nothing Then Ext = New String() {"*.txt"}

        fl = GetFilesList(Folder, Ext)

        For Each entry As String In fl.Keys
            ar.Add(New CboxArray(entry, Path.GetFileName(entry)))
        Next

        cb.DisplayMember = "Display"
        cb.ValueMember = "Value"
        cb.DataSource = ar
    End Sub

    Public Overloads Shared Sub Images(ByRef cb As ComboBox, ByVal Folder As String)
        Dim ar As New List(Of CboxArray)
        Dim fl As SortedList

        If Folder = "" Then
            Folder = My.Application.Info.DirectoryPath & "\"
        Else
            Folder = Replace(Folder, ".\", My.Application.Info.DirectoryPath & "\")
        End If

        Dim ext() As String = New String() {"*.png", "*.bmp", "*.gif", "*.jpg"}
        fl = GetFilesList(Folder, ext)

        For Each entry As String In fl.Keys
            ' Unlike Files, each item is built from the SortedList value for the key, used for
            ' both arguments, not from the key itself.
            ar.Add(New CboxArray(CStr(fl(entry)), CStr(fl(entry))))
        Next

        cb.DisplayMember = "Display"
        cb.ValueMember = "Value"
        cb.DataSource = ar

    End Sub

End Class
