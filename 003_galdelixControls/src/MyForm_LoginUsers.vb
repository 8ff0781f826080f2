Option Compare Text

Imports galdelix.Core
Imports System.Windows.Forms
Imports System.IO
Imports Microsoft.VisualBasic

''' <summary>
''' Manages login users. A list on the left is filled from the Adm_LoginUsers table, and
''' PageNavigator1 is bound to one row of that table for editing. Picking a list entry parses the
''' leading ID and calls LoadUser, which reloads the navigator for that ID, refreshes the photo and
''' locks fields for "Администратор". MyUserID is shared state: LoadUser sets it, and LoadUsersALL
''' overwrites it with the last row's ID, then selects that entry, which raises the selection event
''' and so calls LoadUser. The add, save and delete handlers write through INIT and then rebuild the
''' list.
''' </summary>
Public Class MyForm_LoginUsers
    Public ConnectionID As Integer = 0
    ''' <summary>
    ''' ID of the row the editor shows. It is concatenated straight into the SQL text of the load
    ''' and delete queries.
    ''' </summary>
    Public MyUserID As Integer = 0
    Public PCode As String = "YOUR_PCODE"

    Sub formDefault_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Заполняем список уже имеющимися пользователями
            LoadUsersALL()

            'Загружаем форму для редактирований пользователей
            With PageNavigator1
                ' LoadUsersALL has just set MyUserID to the last row's ID, so the editor opens on
                ' that user.
                .LoadRecordSource(ConnectionID, "SELECT * FROM [Adm_LoginUsers] WHERE UserID=" & MyUserID, CommandType.Text, False, False, Nothing)
                .SetDefaultButtons(False, True, True, True, True, False, False, False, False)
                ' These custom handlers replace the navigator's own add, OK and delete actions.
                .SetButtonEvent("butAdd", AddressOf ButAdd_Click)
                .SetButtonEvent("butOK", AddressOf ButOK_Click)
                .SetButtonEvent("butDelete", AddressOf ButDelete_Click)
                .ButCancel.Text = "Выход"
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    'Добавляем пользователя
    Private Sub ButAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Inserts a row with only UserName set, taken from the Windows login name. Single quotes
        ' are doubled so the name stays a valid SQL literal.
        INIT.ExecuteNonQuery(ConnectionID, "INSERT INTO Adm_LoginUsers ( UserName ) SELECT '" & Replace(Environment.UserName, "'", "''") & "' AS UserName;", CommandType.Text)
        ' Assumes the new row got the highest UserID. This local shadows the field, but LoadUser
        ' then stores it in the field.
        Dim MyUserID As Integer = INIT.DMax("UserID", "Adm_LoginUsers", ConnectionID)
        ' IsOn and DateCreated are set only in the editor as defaults. They reach the table only
        ' when OK saves the record.
        LoadUser(MyUserID) : IsOn.Checked = True : DateCreated.Text = Now 'Загружаем пользователя, разрешаем доступ, текущую дату (используется по умолчанию)

        LoadUsersALL() 'Обновляем весь список пользователей слева

    End Sub

    Private Sub ButOK_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        PageNavigator1.Record_Save(False) 'Сохраняем пользователя
        ' Captured before LoadUsersALL, which overwrites MyUserID with the last row's ID.
        Dim SavedUserID As Integer = MyUserID
        LoadUsersALL() 'Обновляем весь список пользователей слева
        ' Users maps each ID to the same "ID. Name" string used as the list item, so assigning
        ' that string reselects the saved user.
        If Users.ContainsKey(SavedUserID) Then ListUsers.SelectedItem = Users(SavedUserID) 'Возвращаемся к сохранённому пользователю
        MsgBox("Данные сохранены!", MsgBoxStyle.Information, "Редактирование пользователя")
    End Sub

    Private Sub ButDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' With Option Compare Text, this comparison ignores letter case.
        If UserName.Text = "Администратор" Then MsgBox("Администратора удалить нельзя!", MsgBoxStyle.Critical, "Удаление") : Exit Sub
        ' "DELETE *" is the Access form of the statement.
        Dim DeleteSQL As String = "DELETE * FROM Adm_LoginUsers WHERE UserID=" & MyUserID  'Не забываем, что у нас 2 разных sql-констракции для Access и SQL Server
        Dim Info As ConnectionStrings : Info = INIT.ConnectionInfo(ConnectionID)
        ' When the connection string contains "sqlole", the SQL Server form is used instead.
        ' ToLower plus text comparison makes the match case-insensitive.
        If Info.ConnectionString.ToLower Like "*sqlole*" Then DeleteSQL = "DELETE FROM Adm_LoginUsers WHERE UserID=" & MyUserID
        ' Button2 (Cancel) is the default, so pressing Enter does not delete.
        If MessageBox.Show("Вы желаете удалить пользователя: '" & UserName.Text & "' ?", "Удаление записи", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.OK Then
            INIT.ExecuteNonQuery(ConnectionID, DeleteSQL, CommandType.Text)
            LoadUsersALL()
            ' After the rebuild, MyUserID holds the last row's ID, so the editor moves to that
            ' user.
            LoadUser(MyUserID)
        End If
    End Sub

    'Отображаем фотографию пользователя
    Private Sub Photo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PhotoFile.TextChanged, Notes.TextChanged
        'Загрузка изображения
        Dim ImageFile As String = Replace(Replace(PhotoFile.Text, ".\", My.Application.Info.DirectoryPath & "\"), "\", "/") ' GDI+ под Mono не берёт путь с "\"
        ' ".\" becomes the application folder, and every backslash becomes "/". AsyncImage reports
        ' back through Download_ReturnResult.
        Dim AsyncImage1 As New AsyncImage(AddressOf Download_ReturnResult, ImageFile, "")
    End Sub
    Public Function Download_ReturnResult(ByVal par As AsyncImage.AsyncParameters) As String
        ' The old image is kept so it can be disposed only after Photo shows its replacement.
        Dim OldImage As Image = Photo.Image
        If par.CurrentError = "" And IO.File.Exists(par.ImageFile) Then
            Photo.Image = LoadImageCopy(par.ImageFile)
        Else
            GroupBox1.Text = ""
            Photo.Image = Nothing
            ' The fallback is the first of these logos found in the images folder. If neither
            ' exists, Photo stays empty.
            For Each FileNm As String In New String() {"Logo_300.png", "Logo_400.png"}
                Dim NewFile As String : NewFile = My.Application.Info.DirectoryPath & "/images/" & FileNm
                If IO.File.Exists(NewFile) Then Photo.Image = LoadImageCopy(NewFile) : Exit For
            Next
        End If
        If OldImage IsNot Nothing Then OldImage.Dispose()
        Return par.CurrentError
    End Function

    'Загружаем копию изображения, не удерживая файл
    Private Function LoadImageCopy(ByVal FileName As String) As Image
        ' The Using block releases the file-backed image. The Bitmap copy does not hold the file
        ' open.
        Using Img As Image = Image.FromFile(FileName)
            Return New Bitmap(Img)
        End Using
    End Function

    'Загружаем выбранного пользователя (clickEvent & AddUserButton)
    Public Sub LoadUser(ByVal UserID1 As Integer)
        With PageNavigator1
            MyUserID = UserID1 'Модульная переменная
            ' Clearing the DataSet makes the navigator reload instead of reusing the previous
            ' record.
            .Parameters.DataSet = Nothing
            ' WaitLoading makes sure UserName is filled before the administrator check below.
            .LoadRecordSource(ConnectionID, "SELECT * FROM [Adm_LoginUsers] WHERE UserID=" & MyUserID, CommandType.Text, False, False, Nothing) : .WaitLoading() 'Загружаем запись
            Photo_TextChanged(Nothing, Nothing) 'Загружаем фотографию
        End With

        If UserName.Text = "Администратор" Then
            'Администратора нельзя удалить и заменить его имя
            UserName.Enabled = False : PageNavigator1.ButDelete.Enabled = False : IsOn.Enabled = False
        Else
            UserName.Enabled = True : PageNavigator1.ButDelete.Enabled = True : IsOn.Enabled = True
        End If
    End Sub

    'Заполняем список уже имеющимися пользователями
    Private Users As New Hashtable
    Public Sub LoadUsersALL()
        ' If Dlookup returns Nothing, the list and Users are left as they were.
        Dim MyTable As DataTable = INIT.Dlookup("SELECT * FROM [Adm_LoginUsers]", ConnectionID)
        If MyTable IsNot Nothing Then
            ListUsers.Items.Clear() : Users.Clear()
            Dim NewRecord As String = ""
            For Each Row As DataRow In MyTable.Rows
                NewRecord = Row.Item("UserID") & ". " & Row.Item("UserName")
                Users.Add(Row.Item("UserID"), NewRecord)
                ListUsers.Items.Add(NewRecord)                               'Добавляем пользователей в список (по индексам)
                ' When the loop ends, MyUserID holds the ID of the last row.
                MyUserID = Row.Item("UserID")
            Next
            ' Selecting the last entry raises SelectedIndexChanged, which loads that user.
            ListUsers.SelectedItem = NewRecord
        End If
    End Sub

    'Выбор уже имеющихся пользователей
    Private Sub listUsers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListUsers.SelectedIndexChanged
        If ListUsers.SelectedItem Is Nothing Then Exit Sub
        ' Takes the text before the first dot. For example, "12. Ivan" gives "12", which becomes
        ' an Integer when passed to LoadUser.
        Dim ItemData As String = ListUsers.SelectedItem : Dim LoadRecords As String() : LoadRecords = Split(ItemData, ".") 'Извлекаем из строки (Индекс.Наименование) индекс
        ' Clears the password entries so text typed for one user is not hashed for another.
        Password1.Text = "" : Password2.Text = ""
        LoadUser(LoadRecords.GetValue(0))
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles groupTabs.SelectedIndexChanged
        Select Case groupTabs.SelectedIndex
            ' Tab 1 loads the "Свойства" page. It passes the current UserID as ParentID and the
            ' MenuID of the "Каталог_сотрудники" menu.
            Case 1 : Dim ht As New Hashtable : Dim CatMenu As Menus : CatMenu = INIT.MenuTagInfo("Каталог_сотрудники")
                ht.Add("ParentID", UserID.Text) : ht.Add("MenuID", CatMenu.MenuID) : MyForm.LoadTabPages(groupTabs, New String() {"Свойства"}, ht)
        End Select
    End Sub

    'Выполняется при нажатии Tab после подтверждения пароля
    Private Sub Password2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Password2.Validated
        ' If Password1 is empty, the stored Password value is left unchanged.
        If Password1.Text <> "" Then 'Вводим пароль
            If Password1.Text <> Password2.Text Then 'и проверяем его
                MsgBox("Пароли не совпадают!", MsgBoxStyle.Critical) : Password1.Text = "" : Password2.Text = ""
            Else 'Для скрипта шифруем пароль
                ' The hash input is the current user name and the password joined by "==". For
                ' example, user "ivan" with password "x" hashes "ivan==x".
                Password.Text = CoreSecurity.getMD5Hash(UserName.Text & "==" & Password1.Text)
            End If
        End If
    End Sub
End Class
