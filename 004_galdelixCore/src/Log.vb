Imports System.IO

Public Class Log

    Public Shared logStrings As New List(Of String)

    ''' <summary>
    ''' Программа записывает все ошибки в журнал приложения
    ''' </summary>
    Public Shared IsLog As Boolean = True

    Public Shared IsMsgBox As Boolean = True

    Public Shared IsDebug As Boolean = False

    Public Shared Sub WriteError(ByVal Message As String, ByVal Title As String, Optional ByVal IsVisible As Boolean = True)

        If IsLog Then
            My.Application.Log.WriteEntry(Message)
        End If
        If IsMsgBox And IsVisible Then
            MsgBox(Message, MsgBoxStyle.Critical, Title)

        End If
    End Sub
    ''' <summary>
    ''' Записывает информацию в Log и выводит на экран в зависимости от значения  IsDebug
    ''' </summary>
    ''' <param name="FlagExecute">если 0 то очищает файл / если 1 только пиши / 2- выполни файл</param>
    Public Shared Sub Debug(ByVal Text As String, Optional ByVal FlagExecute As Integer = 1)
        If IsDebug Then
            Dim FileName As String = Path.Combine(My.Application.Info.DirectoryPath, "Архив", "Log.txt")

            If FlagExecute = 0 Then File.Delete(FileName)

            Dim sr As New StreamWriter(FileName, True)
            sr.WriteLine(Now.ToString("yyyy-MM-dd HH:mm:ss") + "." + Text)
            sr.Close()

            ' Открывает файл программой рабочего стола (xdg-open: Process.Start в Mono не отдаёт ей документ).
            If FlagExecute = 2 Then System.Diagnostics.Process.Start("xdg-open", """" & FileName & """")
        End If
    End Sub
End Class
