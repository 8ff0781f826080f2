' Lists the enabled reports that belong to the calling form and opens the checked ones in a chosen
' mode. LoadTable fills the Result list view with each report's name, application and ID.
' ViewReport reads that ID back to fetch the report's info and passes it to ReportInit with the
' current menu's connection. The buttons pick the mode: view, template, query or table. Another
' button kills every running Access, Word and Excel process.
Imports galdelix.Core
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Public Class PageReports
    Public Sub LoadTable(Optional ByVal args As System.Collections.Hashtable = Nothing)
        Try
            GoSite.Visible = False
            Dim ManagerID As String = ""
            Result.Items.Clear()
            Dim ListData(2) As String
            Dim SubForm As String = ""
            ' Without args, SubForm keeps its initial value, and only reports whose FormName
            ' equals it are listed.
            If args IsNot Nothing Then SubForm = args("FormName")

            For Each Item As Reports In INIT.AllReports
                ' `And` does not short-circuit, so both conditions are always evaluated.
                If Item.IsOn And SubForm = Item.FormName Then
                    ListData(0) = Item.ReportName
                    ListData(1) = Item.Application
                    ' ViewReport parses the ID from column index 2 to look up the report, so
                    ' reordering ListData would break that lookup.
                    ListData(2) = Item.ReportID
                    Dim Item2 As ListViewItem
                    Item2 = New ListViewItem(ListData, 0, Result.ForeColor, Color.White, Result.Font)
                    Item2.Checked = False
                    Result.Items.Add(Item2)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub ButCloseALL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButCloseALL.Click
        Try
            Dim MSWORD As Long = 0
            For Each ProcessName As String In {"msaccess", "winword", "excel"}
                Dim Pr() As Process = Process.GetProcessesByName(ProcessName)
                ' This counts the processes found before they are killed. If a Kill throws, the
                ' catch shows the error instead of the total.
                MSWORD += Pr.Length
                Array.ForEach(Of Process)(Pr, Sub(p As Process) p.Kill())
            Next
            MsgBox("Отчеты в Word,Excel,Access закрыты. Всего = " & MSWORD, MsgBoxStyle.Information, "Админ")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ViewReport(Optional ByVal Flag As String = "Items", Optional ByVal ModeOpen As String = "view_report")
        Try
            Dim ViewReportOK As Boolean = False
            ' The Flag "Items" walks every row, and any other value walks only the selected rows.
            ' In both cases only checked rows are opened, so a double-clicked row opens only if it
            ' is checked.
            For Each Item As ListViewItem In CType(IIf(Flag = "Items", Result.Items, Result.SelectedItems), IEnumerable)
                If Item.Checked Then
                    ' Non-numeric text throws here, and the catch below ends the whole loop.
                    Dim IDReport As Integer = CType(Item.SubItems(2).Text, Integer)
                    Dim Run_RDS As Reports = INIT.ReportInfo(IDReport)
                    ViewReportOK = True
                    Dim Run As New ReportInit(Run_RDS, INIT.CurrentMenu.ConnectionID, Me.FindForm)
                    Run.ModeOpen = ModeOpen
                    Run.OpenReport()
                End If
            Next
            ' This shows only when no checked row was found in the set that was walked.
            If Not ViewReportOK Then MsgBox("Выберите отчет и повторите команду!", MsgBoxStyle.Information, "Администратор")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub Result_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Result.MouseDoubleClick
        ViewReport("ItemsSelected")
    End Sub

    Private Sub ButView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButView.Click
        ViewReport()
    End Sub
    Private Sub EditTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditTemplate.Click
        ViewReport("Items", "view_template")
    End Sub

    Private Sub EditQueries_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditQueries.Click
        ViewReport("Items", "view_query")
    End Sub

    Private Sub EditTableReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditTableReports.Click
        ViewReport("Items", "view_table")
    End Sub

    Private Sub ButFolderArc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButFolderArc.Click
        ' Папка открывается программой рабочего стола (xdg-open; explorer.exe есть только в Windows).
        Process.Start("xdg-open", """" & IO.Path.Combine(My.Application.Info.DirectoryPath, "Архив") & """")
    End Sub

    Private Sub GoSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoSite.Click
        Process.Start("")
    End Sub
End Class
