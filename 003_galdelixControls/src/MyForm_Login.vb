Option Compare Text

Imports galdelix.Core

Public Class MyForm_Login
    ''' <summary>
    ''' Holds the result of the background connection check: VerifyConnection writes it on the
    ''' worker thread and Verify returns it once that thread ends, with an empty string meaning
    ''' success.
    ''' </summary>
    Dim ErrorText As String = ""
    ''' <summary>
    ''' Set only while Shown attempts the automatic login, so that IsVerifyUser skips its
    ''' wrong-password message box.
    ''' </summary>
    Dim IsAuto As Boolean = False

    Public Sub New()


        Me.InitializeComponent()
        Dim ccc As Core.Cbox

        Dim UID As String = System.Environment.UserDomainName & "\" & System.Environment.UserName

        ' The login name starts as "Пользователь", which keeps ButSetting disabled until the
        ' administrator entry is chosen.
        LoginName.Items.Add("Администратор")
        LoginName.Items.Add("Пользователь")
        LoginName.Text = "Пользователь"


        Me.PasswordName.Text = "1"
        ccc = New Cbox
        ' Fills the ConnectionID list using the key "ConnectionString"; Shown later decides from
        ' how many items this produced.
        ccc.FILL(Me.ConnectionID, "ConnectionString")
    End Sub

    Overridable Sub OK_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles OK.Click
        ' Both buttons stay disabled while Verify pumps messages with DoEvents, so a second click
        ' cannot start another check; they are re-enabled on every path.
        OK.Enabled = False : Cancel.Enabled = False

        Dim outErr As String
        outErr = Verify()

        If outErr <> "" Then
            MsgBox(outErr, MsgBoxStyle.Critical, "Соединение с сервером")
        ElseIf Me.IsVerifyUser(LoginName.Text, PasswordName.Text) Then
            INIT.CurrentUser = Me.LoginName.Text

            Dim myAInfo As Microsoft.VisualBasic.ApplicationServices.AssemblyInfo
            myAInfo = My.Application.Info
            ' For example, ProductName "X", version 1.2.3 and connection text "Main" give "X.
            ' Версия: 1.2.3. Текущее соединение: Main".
            galdelix.Core.App.Caption = myAInfo.ProductName & ". Версия: " & myAInfo.Version.Major & "." & myAInfo.Version.Minor & "." & myAInfo.Version.Build & ". " & "Текущее соединение: " & Me.ConnectionID.Text

            MyEvents.OpenFormByTag("FormMain", Nothing)
            Me.Close()
        End If
        OK.Enabled = True : Cancel.Enabled = True

    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles Cancel.Click
        ' Cancel ends the whole application, not just this form.
        Application.Exit()
    End Sub

    Private Sub frmAdminLogin_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Dim str As String
        ' Logo_300.png is tried before Logo_400.png in the images folder beside the application,
        ' and the first file found wins; if neither exists, the picture box keeps its existing
        ' image.
        Dim FileNames As String() = {"Logo_300.png", "Logo_400.png"}
        For Each s As String In FileNames
            str = My.Application.Info.DirectoryPath & "/images/" & s

            If System.IO.File.Exists(str) Then
                Me.LogoPictureBox.Image = Image.FromFile(str)
                Me.LogoPictureBox.Refresh()
                Exit For
            End If
        Next s

        Me.ConnectionID.SelectionLength = 0
        Me.LoginName.SelectionLength = 0
        Me.PasswordName.SelectionLength = 0

    End Sub

    ''' <summary>
    ''' Runs on the worker thread that Verify starts. It opens and closes a test connection, then
    ''' takes INIT.ErrorText, and only if that is empty runs VerifyTables; any exception's message
    ''' becomes ErrorText.
    ''' </summary>
    Overridable Sub VerifyConnection()
        ErrorText = ""
        Dim conn As System.Data.Common.DbConnection
        Try
            conn = Core.INIT.GetDbConnection(Core.INIT.CurrentConnectionID)
            conn.Open()
            conn.Close()

            ErrorText = INIT.ErrorText
            If ErrorText = "" Then
                ErrorText = VerifyTables()
            End If
        Catch ex As Exception
            ErrorText = ex.Message
        End Try


        If ErrorText = "" Then
            ' Only after a clean check are all definitions loaded; menus and tables recorded with
            ' ConnectionID 15 are then rebound to the current connection.
            INIT.LoadAll(0)

            For Each men As Menus In Core.INIT.AllMenu
                If men.ConnectionID = 15 Then
                    men.ConnectionID = Core.INIT.CurrentConnectionID
                End If
            Next
            For Each men As Tables In Core.INIT.AllTables


                If men.ConnectionID = 15 Then
                    men.ConnectionID = Core.INIT.CurrentConnectionID
                End If
            Next

        End If


    End Sub

    Sub Waiting(ByVal IsVisible As Boolean)
        If IsVisible Then
            Me.PictureProgress1.Visible = True
        Else
            Me.PictureProgress1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The connection IDs are set before the thread starts so that VerifyConnection uses the
    ''' selected connection. The loop keeps the UI responsive until the thread ends.
    ''' </summary>
    Function Verify() As String
        Waiting(True)
        Dim thread As New System.Threading.Thread(AddressOf VerifyConnection)

        core.INIT.CurrentConnectionID = Me.ConnectionID.SelectedValue
        core.INIT.LoginConnectionID = Me.ConnectionID.SelectedValue
        'Запускаем поток
        thread.Start()
        While thread.IsAlive
            Application.DoEvents()
        End While
        Waiting(False)
        Return ErrorText
    End Function

    Overridable Function VerifyTables() As String
        VerifyTables = ""
        Try

            Dim ConnectionInf As Core.ConnectionStrings = Core.INIT.ConnectionInfo(Core.INIT.CurrentConnectionID)
            ' Because of Option Compare Text, this Like match ignores case, so only connection
            ' strings containing SQLOLEDB in any case get the table check.
            If ConnectionInf.ConnectionString Like "*SQLOLEDB*" Then

                Dim dtb As DataTable

                dtb = Core.INIT.Dlookup("SELECT Count(*) as Tables_Count from INFORMATION_SCHEMA.TABLES", Core.INIT.CurrentConnectionID)
                ' A table count of zero marks the database as empty; a connect form linked to this
                ' login form is opened and asked to create the database, and a failure returns
                ' error text.
                If Not dtb Is Nothing AndAlso dtb.Rows.Count > 0 AndAlso dtb.Rows(0).Item(0) = 0 Then
                    Dim fr As New formConnectSqlServer
                    fr.FormLogin = Me
                    fr.Show()
                    If Not fr.CreateDatabaseByConnectionString(ConnectionInf.ConnectionString) Then VerifyTables = "Ошибка создании базы на сервере" : Exit Function
                End If
            End If

        Catch ex As Exception
            VerifyTables = ex.Message
        End Try
    End Function

    Private Sub MyForm_Login_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyCode = Keys.F3 Then
            Me.form_ConnectSQLServer()
        End If
    End Sub

    Private Sub ConnectionID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ConnectionID.Validating


        ' With no wildcards in the pattern, Like acts here as a case-insensitive equality test
        ' against that list entry.
        If Me.ConnectionID.Text Like "Новое соединение c SQL Server" Then
            form_ConnectSQLServer()
        End If
    End Sub

    Private Sub FormКаталог_Login_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' With no connections, the connection form opens; with exactly one, login is attempted
        ' automatically; with more than one, the user chooses.
        If Me.ConnectionID.Items.Count = 0 Then
            form_ConnectSQLServer()
        ElseIf Me.ConnectionID.Items.Count = 1 Then

            Me.IsAuto = True
            OK_Click(Nothing, Nothing)
            Me.IsAuto = False

        End If
    End Sub

    Private Sub form_ConnectSQLServer()
        Dim fr As New formConnectSqlServer
        fr.FormLogin = Me
        fr.Show()
    End Sub


    Private Sub ButSetting_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles ButSetting.Click
        Dim frm As MyForm_LoginUsers


        ' The name is forced to the administrator entry, so the typed password must match that
        ' account before the user list dialog opens.
        Me.LoginName.Text = "Администратор"

        If Me.IsVerifyUser(LoginName.Text, PasswordName.Text) Then
            frm = New MyForm_LoginUsers
            frm.ConnectionID = Me.ConnectionID.SelectedValue
            frm.ShowDialog()

        End If
    End Sub
    ''' <summary>
    ''' Scans every row of Adm_LoginUsers on the selected connection; a match needs an equal
    ''' UserName and an MD5 of "name==password", e.g. "Пользователь==1", equal to the stored
    ''' Password.
    ''' </summary>
    Function IsVerifyUser(ByVal UserName As String, ByVal UserPassword As String) As String
        IsVerifyUser = False
        Try
            Dim IDConnection As Integer = Me.ConnectionID.SelectedValue
            Dim dtb As DataTable = core.INIT.Dlookup("SELECT * FROM [Adm_LoginUsers]", IDConnection)
            If Not dtb Is Nothing Then

                For Each dtr As DataRow In dtb.Rows

                    If dtr.Item("UserName") = UserName AndAlso (CoreSecurity.getMD5Hash(UserName & "==" & UserPassword) = dtr.Item("Password")) Then
                        IsVerifyUser = True
                        Exit Function
                    End If
                Next
            End If
            ' Reached only when no row matched; exceptions are still shown in auto mode.
            If Not IsAuto Then MsgBox("Проверьте пароль для пользователя " & UserName & "!", MsgBoxStyle.Critical, "Проверка")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Ошибка")
        End Try
    End Function

    Private Sub LoginName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoginName.SelectedIndexChanged

        ' The settings button is enabled only while the administrator entry is selected.
        ButSetting.Enabled = LoginName.Text = "Администратор"
    End Sub

    Private Sub MyForm_Login_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Dim myAInfo As Microsoft.VisualBasic.ApplicationServices.AssemblyInfo
        myAInfo = My.Application.Info

        ' Rebuilds the same caption as OK_Click whenever the form loses focus, for example to the
        ' connection form.
        galdelix.Core.App.Caption = myAInfo.ProductName & ". Версия: " & myAInfo.Version.Major & "." & myAInfo.Version.Minor & "." & myAInfo.Version.Build & ". " & "Текущее соединение: " & Me.ConnectionID.Text
    End Sub

End Class
