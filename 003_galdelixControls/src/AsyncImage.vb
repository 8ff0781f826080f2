Imports System.ComponentModel

''' <summary>
''' Проверяет (а при заданном Url сначала скачивает) файл изображения в фоновом потоке и
''' вызывает обработчик в потоке формы с AsyncParameters.
''' </summary>
Public Class AsyncImage

    Public Class AsyncParameters
        Public ImageFile As String = ""
        Public Url As String = ""
        Public CurrentError As String = ""
    End Class

    ''' <summary>
    ''' The returned string is ignored. The handler reads CurrentError to tell success from failure.
    ''' </summary>
    Public Delegate Function ReturnResult(ByVal par As AsyncParameters) As String

    Public Parameters As New AsyncParameters
    Private Callback As ReturnResult
    Private WithEvents Worker As New BackgroundWorker

    ''' <summary>
    ''' Work starts inside the constructor, so creating the object is enough to start the check.
    ''' Parameters are filled before RunWorkerAsync so DoWork already sees them.
    ''' </summary>
    Public Sub New(ByVal Callback1 As ReturnResult, ByVal ImageFile As String, ByVal Url As String)
        Callback = Callback1
        Parameters.ImageFile = ImageFile
        Parameters.Url = Url
        Worker.RunWorkerAsync()
    End Sub

    Private Sub Worker_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles Worker.DoWork
        Try
            ' With a Url, the file is first downloaded to the ImageFile path, replacing any file
            ' there. With an empty Url, only the existing local file is checked.
            If Parameters.Url <> "" Then
                Using Client As New Net.WebClient
                    Client.DownloadFile(Parameters.Url, Parameters.ImageFile)
                End Using
            End If
            ' This also catches a download that produced no file. CurrentError stays empty only
            ' when nothing threw and the file exists afterwards.
            If Not IO.File.Exists(Parameters.ImageFile) Then
                Parameters.CurrentError = "Файл не найден: " & Parameters.ImageFile
            End If
        Catch ex As Exception
            Parameters.CurrentError = ex.Message
        End Try
    End Sub

    Private Sub Worker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles Worker.RunWorkerCompleted
        If Callback IsNot Nothing Then Callback(Parameters)
    End Sub

End Class
