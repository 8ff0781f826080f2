Imports System.IO
Imports galdelix.Core
Imports galdelix.Controls

''' <summary>
''' Запуск (J1-J4): заставка и загрузка интерфейса, вход, пользователи, главное окно.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' TestDb.Fresh runs before every test, so each test begins from the database and files it sets
    ''' up, not from what an earlier test changed.
    ''' </summary>
    Public Sub New()
        TestDb.Fresh()
    End Sub

    ''' <summary>
    ''' Runs the message loop until done returns True or 20 seconds pass, so work that reaches the
    ''' form only through queued messages can finish; on timeout it returns quietly and the
    ''' assertion that follows reports the failure.
    ''' </summary>
    Friend Shared Sub Pump(ByVal done As Func(Of Boolean))
        Dim stopAt As Date = Now.AddSeconds(20)
        ' done is checked before the first DoEvents, so a condition that is already true returns
        ' at once.
        Do Until done() OrElse Now > stopAt
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    <Fact>
    Public Sub J1_SplashShowsInterfaceLoadStatus()
        Using Splash As New MyForm_SplashScreen
            ' "/x" is passed as a command-line argument so the test can check below that it ends
            ' up in INIT.AllArgs.
            Global.galdelix.Program.LoadInterface(Splash, New String() {"/x"})
            Assert.Equal("OK", Find(Of Label)(Splash, "LabelStatus").Text)
            Assert.Equal("galdelix", INIT.ProgramInfo(1).ProgramName)
            ' AllArgs is enumerated as untyped objects, so each item is converted to a string
            ' before the membership check.
            Assert.Contains("/x", INIT.AllArgs.Cast(Of Object).Select(Function(a) CStr(a)))

            ' Без базы интерфейса заставка показывает ошибку загрузки
            File.Delete(Path.Combine(TestDb.OutDir, "App_Data", "galdelix_Interface_1.mdb"))
            ' INIT is reloaded after the interface database file is removed, before LoadInterface
            ' runs again with no arguments.
            INIT.LoadALL()
            Global.galdelix.Program.LoadInterface(Splash, New String() {})
            Assert.NotEqual("OK", Find(Of Label)(Splash, "LabelStatus").Text)
            ' The label must show exactly INIT.ErrorText, which ties the splash text to the error
            ' recorded during loading.
            Assert.Equal(INIT.ErrorText, Find(Of Label)(Splash, "LabelStatus").Text)
        End Using
        ' Fresh runs again because this test deleted the interface database file that later tests
        ' need.
        TestDb.Fresh()
    End Sub

    <Fact>
    Public Sub J2_LoginChecksPasswordAgainstAdmLoginUsers()
        Using frm As New MyForm_Login
            ' The form is never shown, so a BindingContext is assigned explicitly before the combo
            ' box's bound SelectedValue is read.
            frm.BindingContext = New BindingContext
            Assert.Equal(1, CInt(Find(Of ComboBox)(frm, "ConnectionID").SelectedValue))
            Assert.True(CBool(frm.IsVerifyUser("Администратор", "admin")))
            Assert.Empty(TestDb.Shown)
            ' A wrong password returns False and leads to a message that may appear only after the
            ' message loop runs, so Pump waits for it and exactly one entry is expected.
            Assert.False(CBool(frm.IsVerifyUser("Администратор", "1")))
            Pump(Function() TestDb.Shown.Count > 0)
            Assert.Equal({"Проверка"}, TestDb.Shown.ToArray)
        End Using
    End Sub

    <Fact>
    Public Sub J3_UsersFormAddsUserAndSetsPassword()
        Using frm As New MyForm_LoginUsers With {.ConnectionID = 1}
            frm.Show()
            Dim nav As PageNavigator = Find(Of PageNavigator)(frm, "PageNavigator1")
            ' The user list is read only after WaitLoading, once the navigator has loaded its
            ' records; the test data holds two users.
            nav.WaitLoading()
            Assert.Equal(2, Find(Of ListBox)(frm, "ListUsers").Items.Count)

            ' Adding a record grows the list from 2 to 3 at once, with no pumping.
            Find(Of Button)(nav, "ButAdd").PerformClick()
            Assert.Equal(3, Find(Of ListBox)(frm, "ListUsers").Items.Count)
            ' Фото через AsyncImage: без файла фотографии - логотип из images\
            Pump(Function() Find(Of PictureBox)(frm, "Photo").Image IsNot Nothing)
            Assert.NotNull(Find(Of PictureBox)(frm, "Photo").Image)
            Find(Of MyTextbox)(frm, "UserName").Text = "Тестовый"
            Find(Of MyTextbox)(frm, "PhotoFile").Text = ".\images\Logo_400.png"
            ' The 400-pixel width tells the chosen logo apart from the default image shown before
            ' PhotoFile was set.
            Pump(Function() Find(Of PictureBox)(frm, "Photo").Image.Width = 400)
            Assert.Equal(400, Find(Of PictureBox)(frm, "Photo").Image.Width)
            Find(Of MyTextbox)(frm, "Password1").Text = "пароль"
            Dim p2 As MyTextbox = Find(Of MyTextbox)(frm, "Password2")
            p2.Text = "пароль"
            ' Уход из поля подтверждения пароля: Password2.Validated пишет MD5 пароля в поле Password
            GetType(Control).GetMethod("OnValidated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(p2, {EventArgs.Empty})
            Find(Of Button)(nav, "ButOK").PerformClick()
            ' Pump waits for the message the save shows, and it must be the only one.
            Pump(Function() TestDb.Shown.Count > 0)
            Assert.Equal({"Редактирование пользователя"}, TestDb.Shown.ToArray)
            ' ОК у пользователя не последнего в списке оставляет его выбранным.
            Dim users As ListBox = Find(Of ListBox)(frm, "ListUsers")
            users.SelectedIndex = 0
            Find(Of Button)(nav, "ButOK").PerformClick()
            Assert.Equal(0, users.SelectedIndex)
        End Using

        ' The row is read back after the form is disposed, proving the save reached the database;
        ' Rows(0) throws if nothing was saved.
        Dim row As DataRow = INIT.Dlookup("SELECT * FROM [Adm_LoginUsers] WHERE [UserName]='Тестовый'", 1).Rows(0)
        ' The stored hash covers the user name, "==" and the password together, so the same
        ' password under another name gives a different value.
        Assert.Equal(CoreSecurity.getMD5Hash("Тестовый==пароль"), row("Password"))
        Using login As New MyForm_Login
            login.BindingContext = New BindingContext
            ' A new login form accepting the new credentials checks the whole path from the users
            ' form to login.
            Assert.True(CBool(login.IsVerifyUser("Тестовый", "пароль")))
        End Using
    End Sub

    ' Фото пользователя и "Даты операций" видны на форме (Mono: GroupBox с AutoSize в ячейке с Dock Fill).
    <Fact>
    Public Sub J3_UsersFormShowsThePhotoInsideTheForm()
        Using frm As New MyForm_LoginUsers With {.ConnectionID = 1}
            frm.Show()
            Find(Of PageNavigator)(frm, "PageNavigator1").WaitLoading()
            Find(Of MyTextbox)(frm, "PhotoFile").Text = ".\images\Logo_400.png"
            Dim photo As PictureBox = Find(Of PictureBox)(frm, "Photo")
            Pump(Function() photo.Image IsNot Nothing AndAlso photo.Image.Width = 400)
            For Each c As Control In {photo, Find(Of GroupBox)(frm, "GroupBox3")}
                ' Each control's client area is mapped to screen coordinates and back into the
                ' form's, so controls nested in panels and group boxes are compared in one frame.
                Dim r As Drawing.Rectangle = frm.RectangleToClient(c.RectangleToScreen(c.ClientRectangle))
                ' Only the centre point must lie inside the form: a partly clipped control passes,
                ' one laid out wholly outside fails, and the message names the control and its
                ' rectangle.
                Assert.True(frm.ClientRectangle.Contains(r.X + r.Width \ 2, r.Y + r.Height \ 2), c.Name & " " & r.ToString)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub J4_MainWindowShowsATilePerEnabledMenuInPosOrder()
        ' n is the number of enabled menus of program 1 before the inserts, taken from the already
        ' loaded INIT.AllMenu.
        Dim n As Integer = INIT.AllMenu.Where(Function(m) m.ProgramID = 1 AndAlso m.IsOn).Count
        ' Three rows go as one script split by GO lines, and an empty return means success; the
        ' first two have Pos in the reverse order of their MenuID, and the third has IsOn = 0.
        Assert.Equal("", INIT.ExecuteNonQuery(0, "INSERT INTO [SET_Menu] ([MenuID],[Pos],[MenuName],[ProgramID],[IsOn],[Image]) VALUES (901,9002,'Плитка Б',1,1,'Logo_300.png')" & vbCrLf & "GO" & vbCrLf &
                                                 "INSERT INTO [SET_Menu] ([MenuID],[Pos],[MenuName],[ProgramID],[IsOn]) VALUES (902,9001,'Плитка А',1,1)" & vbCrLf & "GO" & vbCrLf &
                                                 "INSERT INTO [SET_Menu] ([MenuID],[Pos],[MenuName],[ProgramID],[IsOn]) VALUES (903,9003,'Выключено',1,0)"))
        ' Menus are reloaded so the new rows are in INIT.AllMenu before the main form builds its
        ' tiles.
        INIT.LoadALL()
        Using frm As New MyForm_Main
            frm.Show()
            ' Tiles are sorted by screen position, top then left, so the list follows what the
            ' user sees rather than the order of the Controls collection.
            Dim tiles As List(Of MenuItemMain) = Find(Of Panel)(frm, "PanelMenu").Controls.OfType(Of MenuItemMain).OrderBy(Function(t) t.Top).ThenBy(Function(t) t.Left).ToList
            ' Only the two enabled new rows add tiles; with n = 5 the panel must hold seven.
            Assert.Equal(n + 2, tiles.Count)
            ' The new tiles must read "Плитка А" then "Плитка Б", following Pos 9001 before 9002
            ' even though their MenuIDs run the other way.
            Assert.Equal({"Плитка А", "Плитка Б"}, tiles.Skip(n).Select(Function(t) Find(Of Label)(t, "MenuName").Text).ToArray)
            ' The last tile comes from the only inserted row that names an image file, so its
            ' picture must be loaded.
            Assert.NotNull(Find(Of PictureBox)(tiles.Last, "MenuImage").Image)
            Assert.NotNull(Find(Of Button)(frm, "ButLogo").Image)
            For Each b As String In {"But_Buy", "But_Support", "But_Sync", "But_Reg"}
                Assert.True(Find(Of Button)(frm, b).Visible, b)
            Next
            Assert.Equal(App.Caption, frm.Text)
        End Using
        Assert.Empty(TestDb.Shown)
    End Sub

End Class
