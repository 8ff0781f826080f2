Imports System.IO
Imports System.Threading
Imports galdelix.Core

' Тесты делят общее состояние INIT: параллельный запуск выключен.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Свежие базы из поставляемых скриптов в App_Data вывода тестов и перезагрузка INIT.
''' Окна сообщений (MsgBox) закрываются сами и запоминаются в Shown, чтобы тест не висел под Xvfb.
''' </summary>
Public Module TestDb
    Public ReadOnly Shown As New List(Of String)
    Private _closer As Timer

    Public ReadOnly Property OutDir As String
        Get
            Return AppDomain.CurrentDomain.BaseDirectory
        End Get
    End Property

    Public Sub Fresh()
        StartCloser()
        ' Журнал My.Application.Log - один файл на пользователя, его держат и другие процессы testhost.
        Log.IsLog = False
        Make("galdelix_Interface_1.sql", "galdelix_Interface_1.mdb")
        Make("galdelix_Work.sql", "galdelix_Work.mdb")
        Make("galdelix_Import.sql", "galdelix_Import.mdb")
        INIT.LoadALL()
        If INIT.ErrorText <> "" Then Throw New InvalidOperationException(INIT.ErrorText)
        Shown.Clear()
    End Sub

    Private Sub Make(ByVal script As String, ByVal target As String)
        Dim db As String = Path.Combine(OutDir, "App_Data", target)
        File.Delete(db)
        Dim psi As New ProcessStartInfo("sqlite3", """" & db & """") With {.UseShellExecute = False, .RedirectStandardInput = True}
        Using p As Process = Process.Start(psi)
            ' Скрипт базы и следующие за ним <имя>_*.sql, как в App_Data.targets
            Dim name As String = Path.GetFileNameWithoutExtension(script)
            p.StandardInput.Write(File.ReadAllText(Path.Combine(OutDir, "Scripts", script)))
            For Each part As String In Directory.GetFiles(Path.Combine(OutDir, "Scripts"), name & "_*.sql").OrderBy(Function(f) f, StringComparer.Ordinal)
                p.StandardInput.Write(File.ReadAllText(part))
            Next
            p.StandardInput.Close()
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New InvalidOperationException("sqlite3 " & script)
        End Using
    End Sub

    Private Sub StartCloser()
        If _closer IsNot Nothing Then Return
        _closer = New Timer(AddressOf CloseBoxes, Nothing, 300, 300)
    End Sub

    ''' <summary>Пока True, окна сообщений закрывает не TestDb, а сам тест (отвечает на вопрос).</summary>
    Public Answering As Boolean

    Private Sub CloseBoxes(ByVal state As Object)
        If Answering Then Return
        Try
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                If f.GetType.Name.Contains("MessageBox") Then
                    SyncLock Shown
                        Shown.Add(f.Text)
                    End SyncLock
                    f.BeginInvoke(New MethodInvoker(AddressOf f.Close))
                End If
            Next
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Загрузки в фоне (AsyncDataset) возвращаются в поток окон, как в программе.
    ''' </summary>
    Public Sub UseFormsContext()
        If Not TypeOf SynchronizationContext.Current Is WindowsFormsSynchronizationContext Then
            SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        End If
    End Sub

    Public Sub Pump(Optional ByVal ms As Integer = 300)
        Dim t As Date = Now.AddMilliseconds(ms)
        Do While Now < t
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Элемент формы по имени, на любой глубине.</summary>
    Public Function Find(Of T As Control)(ByVal f As Control, ByVal name As String) As T
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>Каталог меню, как его открывает плитка (MyEvents.MenuOpen_Click), с загруженной сеткой.</summary>
    Public Function OpenCatalog(ByVal MenuID As Integer) As galdelix.Controls.FormCatalog
        galdelix.Controls.MyEvents.MenuOpen_Click(MenuID)
        Dim frm As galdelix.Controls.FormCatalog = Application.OpenForms.OfType(Of galdelix.Controls.FormCatalog).Last
        frm.PageDataGrid1.PageNavigator1.WaitLoading()
        Pump()
        Return frm
    End Function

    ''' <summary>Запись row каталога в MyForm_Edit, как её открывает кнопка "Изменить" верхней панели; страницу грузит обработчик программы (его зовёт MyEvents.RunMain), её сетка загружена.</summary>
    Public Function EditRecord(ByVal frm As galdelix.Controls.FormCatalog, ByVal row As Integer) As galdelix.Controls.MyForm_Edit
        Dim g As DataGridView = frm.PageDataGrid1.DataGridView1
        g.CurrentCell = g.Rows(row).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
        galdelix.Controls.MyEvents.TopButtonClick(frm, "edit")
        Dim ed As galdelix.Controls.MyForm_Edit = Application.OpenForms.OfType(Of galdelix.Controls.MyForm_Edit).Last
        FormEvents.formDefault_Load(ed, EventArgs.Empty)
        ed.Controls.Find("PageNavigator1", True).OfType(Of galdelix.Controls.PageNavigator).Last.WaitLoading()
        Pump()
        Return ed
    End Function

    Public Sub CloseForms()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            f.Close()
        Next
    End Sub
End Module
