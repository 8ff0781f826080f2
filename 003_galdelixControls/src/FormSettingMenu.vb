Imports galdelix.Core


Public Class FormSettingMenu

    '--------------------------------------------------------------------------------
    Private Sub formDefault_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any setup failure is shown in a message box, and the form still opens.
        Try
            ' The images list is filled before the binding, which then selects the menu's own image
            ' (filled after, its first file was shown and saved over the menu's).
            Fill.Images(Image, ".\images\")
            ' The lists (MyComboBox) read the current menu's connection, and the SET_ tables are in the
            ' interface database: while they bind, the current menu is this form's own (connection 0)
            ' instead of the caller's (a catalog's).
            Dim CallerMenu As Menus = INIT.CurrentMenu
            INIT.CurrentMenu = INIT.MenuTagInfo("Setting_Main_Menu")
            PageNavigator1.SetDataSource("SELECT * FROM [SET_Menu] WHERE {0}={1}", 0, False)
            INIT.CurrentMenu = CallerMenu
            MyForm.LoadTabPages(groupTabs, New String() {"Архив"}, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '--------------------------------------------------------------------------------
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles groupTabs.SelectedIndexChanged
        With groupTabs
            Select Case .SelectedIndex
                ' The grid is set up again on every switch to this tab, not once at load.
                Case 1 'properties
                    With PageDataGrid_MenuProperties
                        .Setting("Setting_Main_MenuProperties", "", 0, True, False)
                        .PageNavigator1.SetDefaultButtons(True, False, False, True, False, False, False, True, True)
                    End With
                Case 2 'archive
                    MyForm.LoadTabPages(groupTabs, New String() {"Архив"}, Nothing)
            End Select
        End With
    End Sub

    '--------------------------------------------------------------------------------
    Private Sub Image_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Image.SelectedIndexChanged
        ' The preview uses the images folder beside the executable; a missing file or no selection
        ' gives a folder path that fails File.Exists, so the picture is cleared.
        Dim path As String = My.Application.Info.DirectoryPath & "/images/" & Image.SelectedValue
        If System.IO.File.Exists(path) Then
            Logo.Image = System.Drawing.Image.FromFile(path)
        Else
            Logo.Image = Nothing
        End If
    End Sub

End Class
