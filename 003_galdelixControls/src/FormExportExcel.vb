' Exports a DataTable to an Excel workbook through late-bound COM automation, driven from this
' form. The caller assigns DataTableExcel, and the OK button runs ExportToExcel synchronously on
' the UI thread. ExportToExcel writes a bold header row and then the data rows, updating a
' progress bar as it goes. CloseExcel always tears down the COM objects afterwards. The IsStop
' field is shared between the export loop and the second button: first it requests a stop, then it
' closes the form.
Imports System.Data
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports System.Reflection

Public Class FormExportExcel

    Dim xlObject As Object = Nothing                        'вся excel-приложенька
    Dim xlWB     As Object = Nothing                        'рабочие книги
    Dim xlSh     As Object = Nothing                        'всево один лист,
    Dim rg       As Object = Nothing

    ''' <summary>
    ''' Must be set by the code that opens the form; ButOK refuses to export while it is Nothing.
    ''' </summary>
    Public DataTableExcel As DataTable = Nothing
    ''' <summary>
    ''' False means an export is running or hasn't started, so ButExcel requests a stop; the loop
    ''' sets it True when it ends, after which ButExcel closes the form.
    ''' </summary>
    Public IsStop As Boolean = False 'Внятное Имя, значение по умолчанию

    ''' <summary>
    ''' Defaults the caption to a timestamp and the target to Export.xls in an Архив folder under
    ''' the application directory.
    ''' </summary>
    Private Sub FormExportExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CaptionName.Text = "Экспорт от " & Now.ToString
        FileName.Text = IO.Path.Combine(My.Application.Info.DirectoryPath, "Архив", "Export.xls")
    End Sub

    Private Sub ButOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButOK.Click
        If DataTableExcel Is Nothing Then
            Label_Status.ForeColor = Color.Red
            Label_Status.Text = "Определите DataTable для экспорта"
            Exit Sub
        End If

        ' Controls stay disabled because DoEvents inside the export loop would otherwise let OK
        ' start a second export.
        GroupBox1.Enabled = False
        ButOK.Enabled = False
        Label_Status.ForeColor = Color.Black
        Label_Status.Text = ExportToExcel(FileName.Text, DataTableExcel, CaptionName.Text)
        GroupBox1.Enabled = True
        ButOK.Enabled = True
        ' An empty result means ExportToExcel caught no exception. The saved file is then opened
        ' with its associated program (xdg-open: Mono's Process.Start doesn't hand a document to
        ' the desktop).
        If Label_Status.Text = "" Then
            Me.Close()
            Process.Start("xdg-open", """" & FileName.Text & """")
        Else
            Label_Status.ForeColor = Color.Red
            GroupBox_Status.Visible = 1
        End If
    End Sub

    ''' <summary>
    ''' Returns an empty string on success, or a user-facing error message; COM failures are matched
    ''' by ErrorCode and everything else uses ex.Message.
    ''' </summary>
    Function ExportToExcel(ByVal MyFilename As String, ByVal MyDataTable As DataTable, ByVal MySheetName As String) As String

        Dim strResult As String = String.Empty
        Try
            Try
                xlObject = CreateObject("Excel.Application")
                xlObject.AlertBeforeOverwriting = False
                xlObject.DisplayAlerts = False     'http://msdn.microsoft.com/en-us/library/office/ff841822.aspx
                xlWB = xlObject.Workbooks.Add(Type.Missing)   ’Открываем новую книгу
                ' An existing file is deleted and the new workbook is saved to the path at once,
                ' so the final Save writes there; DisplayAlerts off suppresses Excel's prompts.
                If IO.File.Exists(MyFilename) Then
                    IO.File.Delete(MyFilename)
                End If
                xlWB.SaveAs(MyFilename)
                xlSh = xlObject.ActiveWorkbook.ActiveSheet
                ’Начинаем заполнение
                ’Вставляем заголовки

                For c As Integer = 0 To MyDataTable.Columns.Count - 1
                    ' Write the field name in first location in the worksheet.
                    xlSh.Cells(1, c + 1) = MyDataTable.Columns(c).ToString
                    xlSh.Cells(1, c + 1).Font.Bold = True

                Next c

                ProgressBar1.Value = 1
                ProgressBar1.Minimum = 1
                ProgressBar1.Maximum = MyDataTable.Rows.Count
                ProgressBar1.Visible = True
                ProgressBar1.Step = 1
                IsStop = False
                For i As Integer = 1 To MyDataTable.Rows.Count ’цикл по строкам
                    ' Write the row data in the cells of the worksheet.
                    For ic As Integer = 0 To MyDataTable.Columns.Count - 1
                        ' Sheet row i+1 holds DataTable row i-1; e.g. the first data row (i=1)
                        ' lands in sheet row 2 because row 1 holds the headers.
                        xlSh.Cells(i + 1, ic + 1) = MyDataTable.Rows(i - 1)(ic).ToString
                    Next

                    ' Every tenth row the progress is shown and DoEvents lets a ButExcel click set
                    ' IsStop; a stop leaves a partial sheet that is still saved.
                    If (i Mod 10) = 0 Then ’Обновляем статусную строку по количеству обработанных товаров
                        ProgressBar1.Value = i
                        Label_Status.Text = "Экспортировано строк: " & i & "/" & MyDataTable.Rows.Count
                        Label_Status.Refresh()
                        Application.DoEvents()
                    End If
                    If IsStop = True Then Exit For
                Next i

                IsStop = True
                Label_Status.Text = ""
                ProgressBar1.Visible = False

                xlSh.Columns.AutoFit() ’Авторастягивание всех колонок

                ' The name only sets the Excel application's Caption; the worksheet keeps its
                ' default name.
                If String.IsNullOrEmpty(MySheetName) Then ' в параметр name передаем пустое или null
                    ' значение, будет выбрано стандартное имя 
                    xlObject.Caption = "untitled"
                Else
                    xlObject.Caption = MySheetName
                End If
                xlWB.Save()
            Catch ex As COMException
                ' Two specific codes get dedicated messages; any other COM error reports its
                ' message and code.
                If ex.ErrorCode = -2147221164 Then
                    strResult = "Ошибка экспорта. Пожалуйста, установите Microsoft Office (Excel) для использования функций экспорта"
                ElseIf ex.ErrorCode = -2146827284 Then
                    strResult = "Ошибка экспорта. Excel позволяет выгрузить максимально 65536 строк на страницу."
                Else
                    strResult = "Ошибка экспорта. " & ex.Message & Environment.NewLine & " Ошибка: " & ex.ErrorCode
                End If
            Catch ex As Exception
                strResult = "Ошибка экспорта. " & ex.Message
            Finally
                CloseExcel()
            End Try
        Catch ex As Exception
            strResult = "Ошибка экспорта. " & ex.Message
        End Try

        Return strResult
    End Function

    Private Sub ButExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButExcel.Click
        ' Before any export, the first click only sets IsStop, so a second click is needed to
        ' close.
        If IsStop Then
            Me.Close()
        Else
            IsStop = True
        End If
    End Sub

    ''' <summary>
    ''' Closes the workbook without passing save options, quits Excel and releases each COM
    ''' reference; any error along the way is swallowed, so teardown never throws.
    ''' </summary>
    Private Sub CloseExcel()
        Try
            If xlWB IsNot Nothing Then
                xlWB.Close(Nothing, Nothing, Nothing)
            End If
            xlObject.Workbooks.Close()
            xlObject.Quit()
            If rg IsNot Nothing Then ReleaseComObject(rg)
            If xlSh IsNot Nothing Then ReleaseComObject(xlSh)
            If xlWB IsNot Nothing Then ReleaseComObject(xlWB)
            If xlObject IsNot Nothing Then ReleaseComObject(xlObject)
        Catch
        End Try
        ' Runs even if the Try failed, so the next export starts with fresh objects; the GC calls
        ' finalize the released COM wrappers.
        xlSh = Nothing : xlWB = Nothing : xlObject = Nothing
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

End Class
