' Lets the user choose a folder, file name and connection caption for a Microsoft Access database.
' The chosen file is created from a template if it does not exist yet, and a Jet OLE DB connection
' row is stored or updated in SET_ConnectionStrings. On load the form fills in defaults, creates
' the folder if needed and lists matching files. OK copies the template, calls SaveConnection,
' reloads settings through Core.INIT.LoadALL, hides the calling form and opens the login form.
Imports galdelix.Core
Imports System.IO
Imports System.Data.Common

Public Class FormConnectAccess
    Public FileName As String = ""
    ''' <summary>
    ''' The form that opened this dialog; it is hidden once the user moves on to login, so it must
    ''' not be Nothing.
    ''' </summary>
    Private Caller As Form

    Public Sub New(ByVal Caller1 As Form)
        ' Этот вызов является обязательным для конструктора форм Windows.
        InitializeComponent()
        Caller = Caller1
    End Sub

    Private Sub FormConnectAccess_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DatabaseFolder.Text = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "zalrovel_ru\Databases\")
        DatabaseName.Text = Application.ProductName & "_Рабочая база.mdb"
        ConnectionName.Text = "01. Рабочая база"
        If Not Directory.Exists(DatabaseFolder.Text) Then Directory.CreateDirectory(DatabaseFolder.Text)
        ' Searches subfolders as well, but the list below keeps only bare file names, without
        ' their subfolder.
        Dim Files As String() = Directory.GetFiles(DatabaseFolder.Text, Application.ProductName & "*.*", SearchOption.AllDirectories)

        DatabaseName.Items.Clear()
        For Each File As String In Files
            DatabaseName.Items.Add(Path.GetFileName(File))
        Next

        Dim dt As DataTable
        dt = Core.INIT.Dlookup("SELECT * FROM SET_ConnectionStrings WHERE [IsOn]<>0", 0)
        If dt IsNot Nothing Then
            ' The login button is shown unless exactly one active connection exists; if the lookup
            ' returns Nothing, the designer's visibility is kept.
            ButtonLogin.Visible = dt.Rows.Count <> 1
        End If
    End Sub

    Private Sub ButCancel_Click(sender As Object, e As EventArgs) Handles ButCancel.Click
        ' Closes and frees the form without creating a file or saving a connection.
        Dispose()
    End Sub

    Private Sub ButOK_Click(sender As Object, e As EventArgs) Handles ButOK.Click
        Try
            ButOK.Enabled = False
            ButCancel.Enabled = False
            ButHelp.Enabled = False

            ' An empty string means there is no template, so nothing is created or saved.
            Dim fileExample As String = App.FileExample

            If fileExample <> "" Then

                Dim databaseNew As String = Path.Combine(DatabaseFolder.Text, DatabaseName.Text)
                ' Adds an extension only when there is none: "Base" becomes "Base.mdb", while
                ' "Base.accdb" stays as typed.
                If Path.GetExtension(databaseNew) = "" Then databaseNew += ".mdb"
                Dim Msg As String = ""
                ' An existing file is never overwritten; in that case only the connection row is
                ' updated.
                If Not File.Exists(databaseNew) Then
                    File.Copy(fileExample, databaseNew)
                    Msg = "Соединение и файл база данных созданы успешно."
                Else
                    Msg = "Обновлено соединение. Теперь вы можете подключиться к базе данных"
                End If

                ' The Boolean result is not checked, so settings are reloaded and login opens even
                ' when saving failed and showed its own message.
                SaveConnection()

                Core.INIT.LoadALL(0)
                Close()

                MsgBox(Msg, MsgBoxStyle.Information, "Администратор")
                Caller.Hide()
                OpenFormByTag("Login", Nothing)
            Else
                MsgBox("Файл c примером Microsoft Access не найден!", MsgBoxStyle.Critical, "Администратор")
            End If
        Catch ex As Exception
            MsgBox(ex.Message())
        End Try
        ' Reached after both success and caught errors, so the buttons are always re-enabled.
        ButOK.Enabled = True
        ButCancel.Enabled = True
        ButHelp.Enabled = True
    End Sub

    Private Function SaveConnection() As Boolean
        SaveConnection = False
        Try
            Dim ConnectionStringAccess As String = Path.Combine(DatabaseFolder.Text, DatabaseName.Text)
            ' Uses the same path rule as ButOK_Click, so the stored path matches the file that was
            ' copied.
            If Path.GetExtension(ConnectionStringAccess) = "" Then ConnectionStringAccess += ".mdb"
            Dim connectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;" & _
                                             "Data Source=" & ConnectionStringAccess

            Dim CMsAccess As New MyAdapter()
            Dim dbAdapter As DbDataAdapter = CMsAccess.GetDbDataAdapter("SET_ConnectionStrings", CommandType.TableDirect, 0, False)
            Dim ds As New DataSet()
            dbAdapter.Fill(ds)
            If ds IsNot Nothing Then
                ' Single quotes are doubled for the DataTable.Select expression: O'Neil is matched
                ' as 'O''Neil'.
                Dim rowUpdate = ds.Tables(0).Select("Caption='" & ConnectionName.Text.Replace("'", "''") & "'")
                Dim row As DataRow
                Dim i As Integer
                ' For a new caption the ID is the current maximum plus one; for example, a maximum
                ' of 3 gives 4.
                If rowUpdate.Count = 0 Then
                    row = ds.Tables(0).NewRow()
                    ds.Tables(0).Rows.Add(row)

                    row("ConnectionID") = INIT.DMax("ConnectionID", "SET_ConnectionStrings", 0) + 1
                    row("ProgramID") = 1
                Else
                    row = rowUpdate(0)
                End If

                row("Caption") = ConnectionName.Text
                row("IsOn") = True
                ' When the protection box is checked, the "(@@@)" marker is prefixed to the
                ' connection string.
                row("ConnectionString") = IIf(IsProtection.Checked, "(@@@)", "") & connectionString
                row("ConnectionStringAccess") = "-"

                row("Provider") = "Microsoft.Jet.OLEDB.4.0"
                row("ProviderInvariantName") = "System.Data.OleDB"
                row("DateCreated") = Now

                i = CMsAccess.Update(ds)
                ' MyAdapter reports failures through CurrentError rather than by throwing, so a
                ' non-empty value means the update failed.
                If CMsAccess.CurrentError <> "" Then
                    MsgBox(CMsAccess.CurrentError, MsgBoxStyle.Critical, "Ошибка")
                    Return False
                End If
                SaveConnection = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message(), MsgBoxStyle.Exclamation, "Администратор")
        End Try
    End Function

    Private Sub ButFile_Click(sender As Object, e As EventArgs) Handles ButFile.Click
        OpenFileDialog1.InitialDirectory = DatabaseFolder.Text
        ' The pattern *.md? matches both .mdb and .mde files.
        OpenFileDialog1.Filter = "Файлы MsAccess (*.mdb, *.mde)|*.md?|Все файлы (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True
        Dim res As DialogResult = OpenFileDialog1.ShowDialog
        If res = DialogResult.OK Then
            DatabaseFolder.Text = Path.GetDirectoryName(OpenFileDialog1.FileName)
            ' SafeFileName holds only the name, so the folder and name fields stay split the same
            ' way the OK handler joins them.
            DatabaseName.Text = OpenFileDialog1.SafeFileName
        End If
    End Sub

    Private Sub ButFolder_Click(sender As Object, e As EventArgs) Handles ButFolder.Click
        FolderBrowserDialog1.Description = "Выберите папку, где будут находится базы данных"
        FolderBrowserDialog1.ShowNewFolderButton = True
        FolderBrowserDialog1.SelectedPath = DatabaseFolder.Text
        Dim res As DialogResult = FolderBrowserDialog1.ShowDialog
        If res = DialogResult.OK Then
            DatabaseFolder.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub ButHelp_Click(sender As Object, e As EventArgs) Handles ButHelp.Click
        MsgBox("СПРАВКА" & vbCrLf & _
               "1. Общая папка - это каталог, где находятся файлы баз данных Microsoft Access." & vbCrLf & _
               "2. База данных - это файл Microsoft Access, к которому устанавливается соединение" & vbCrLf & _
               "3. Имя соединения - это название, которое появляется каждый раз на форме регистрации при подключении к базе данных." & vbCrLf, MsgBoxStyle.Information, "Администратор")
    End Sub

    Private Sub ButtonLogin_Click(sender As Object, e As EventArgs) Handles ButtonLogin.Click
        ' Skips creating anything and goes straight to login using the connections already stored.
        Close()
        Caller.Hide()
        OpenFormByTag("Login", Nothing)
    End Sub
End Class
