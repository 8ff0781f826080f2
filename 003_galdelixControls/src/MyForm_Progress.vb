' Progress window for a background job that the user can send to a tray icon while it runs. Run
' makes either the window or the tray icon visible, then starts BackgroundWorker1 with a two-item
' argument array that DoWork unpacks. The form closes itself once the worker reports completion,
' and StopProcess only requests cancellation. AddMessage appends timestamped rows to the Result
' list, and the tray and window handlers keep the icon and the window in opposite visibility.
Imports galdelix.Core.Config
Imports galdelix.Core.Utils

Public Class MyForm_Progress

    ''' <summary>
    ''' Win32 window class style that disables the title-bar close button, so the user cannot close
    ''' the form while work runs.
    ''' </summary>
    Private Const CP_NOCLOSE_BUTTON = &H200

    Protected Overloads Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim myCp As CreateParams = MyBase.CreateParams
            ' OR keeps the base class styles and adds only the no-close bit.
            myCp.ClassStyle = myCp.ClassStyle Or CP_NOCLOSE_BUTTON
            Return myCp
        End Get
    End Property


    Private Sub MyForm_Progress_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Result.Items.Clear()
    End Sub

    Private Sub ButHide_Click(sender As System.Object, e As System.EventArgs) Handles ButHide.Click
        Try
            Me.Hide()
            Me.NotifyIcon1.Visible = True
            ' The tray tooltip tells the user archiving is still running while the window is
            ' hidden.
            Me.NotifyIcon1.Text = "Идет архивация ..."
        Catch ex As Exception
            ArcWriteError(ex.Message)
        End Try
    End Sub

    Public Sub AddMessage(Caption As String, Text As String)
        Try
            ' The three strings fill the ListView columns in order (time, caption, text), so this
            ' order must match the columns of Result; Now() is turned into text with the current
            ' culture.
            Dim Msg() As String = New String() {Now(), Caption, Text}
            Result.Items.Add(New ListViewItem(Msg, 0, Result.ForeColor, Color.White, Result.Font))
        Catch ex As Exception
            ArcWriteError(ex.Message)
        End Try
    End Sub

    Public Sub Run(Optional ByVal IsVisible As Boolean = False)
        Try
            If IsVisible Then
                Me.NotifyIcon1.Visible = False
                Me.Show()
            Else
                Me.NotifyIcon1.Visible = True
                Me.Hide()
            End If

            Dim param(1) As Object
            param(0) = IsVisible
            param(1) = "Run ..."
            ' RunWorkerAsync throws if the worker is already busy, so a second Run call ends up in
            ' the Catch below.
            BackgroundWorker1.RunWorkerAsync(param)

        Catch ex As Exception
            ArcWriteError(ex.Message)
        End Try
    End Sub

    Public Sub StopProcess()
        ' останавливаем процесс
        If (BackgroundWorker1.IsBusy) AndAlso (BackgroundWorker1.WorkerSupportsCancellation) Then
            BackgroundWorker1.CancelAsync()
        End If
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        ' Обработка работы в BackgroundWorker
        Dim MyParam() As Object = e.Argument
        ' Index 0 is the visibility flag that Run stored.
        Dim IsVisible = CBool(MyParam(0))

        Try

            ' Whatever is put in e.Result reaches RunWorkerCompleted as its Result.
            e.Result = "OK"

        Catch ex As Exception
            ArcWriteError(ex.Message)

            If (BackgroundWorker1.IsBusy) AndAlso (BackgroundWorker1.WorkerSupportsCancellation) Then
                BackgroundWorker1.CancelAsync()
            End If
            e.Result = ex.Message
        End Try

        NotifyIcon1.Visible = False
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        ' Обработка изменения состояния BackgroundWorker()

        Try


        Catch ex As Exception
            ArcWriteError(ex.Message)
        End Try

    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        Try

        Catch ex As Exception
            ArcWriteError(ex.Message)
        End Try

        ' The form closes after every completion, whether the job succeeded, failed or was
        ' cancelled.
        Me.Close()
    End Sub

    Private Sub ArcWriteLog(ByVal Status As String, ByVal Zip As String)
        Try

        Catch ex As Exception
            ArcWriteError(ex.Message)
        End Try
    End Sub

    Private Sub ArcWriteError(ByVal ErrorText As String)
        Try

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Double-clicking the tray icon brings the window back and hides the icon.
    ''' </summary>
    Private Sub NotifyIcon1_DoubleClick(sender As Object, e As System.EventArgs) Handles NotifyIcon1.DoubleClick
        Me.NotifyIcon1.Visible = False
        Me.Show()
    End Sub


    Private Sub ОткрытьToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ОткрытьToolStripMenuItem.Click
        Me.NotifyIcon1.Visible = False
        Me.Show()
    End Sub
End Class
