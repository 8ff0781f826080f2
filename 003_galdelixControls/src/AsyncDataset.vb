Imports System.ComponentModel

''' <summary>
''' Загружает DataSet по AdapterParameters в фоновом потоке и вызывает обработчик в потоке
''' формы (через её SynchronizationContext). Ошибка загрузки - в Parameters.CurrentError.
''' </summary>
Public Class AsyncDataset

    ''' <summary>
    ''' Handler type for a finished load. It receives the same AdapterParameters object, now holding
    ''' DataSet, MyAdapter and CurrentError. RunWorkerCompleted ignores the string it returns.
    ''' </summary>
    Public Delegate Function ReturnResult(ByVal par As AdapterParameters) As String

    Public Parameters As AdapterParameters
    Private Callback As ReturnResult
    Private WithEvents Worker As New BackgroundWorker

    Public Sub New(ByVal Parameters1 As AdapterParameters)
        Parameters = Parameters1
    End Sub

    ''' <summary>
    ''' Each call replaces the callback and clears CurrentError, so an earlier error does not carry
    ''' into this load. Calling again while the worker is still busy makes BackgroundWorker throw.
    ''' </summary>
    Public Sub RunAsync(ByVal Callback1 As ReturnResult)
        Callback = Callback1
        Parameters.CurrentError = ""
        Worker.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Every exception becomes CurrentError text here, so the load never fails through e.Error and
    ''' the callback still runs. DataSet and MyAdapter are set only on success.
    ''' </summary>
    Private Sub Worker_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles Worker.DoWork
        Try
            Dim Adapter As New MyAdapter(Parameters)
            Dim Ds As New DataSet
            Adapter.Fill(Ds)
            Parameters.MyAdapter = Adapter
            Parameters.DataSet = Ds
            Parameters.CurrentError = Adapter.CurrentError
        Catch ex As Exception
            Parameters.CurrentError = ex.Message
        End Try
    End Sub

    Private Sub Worker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles Worker.RunWorkerCompleted
        If Callback IsNot Nothing Then Callback(Parameters)
    End Sub

End Class
