Imports System.IO
Imports galdelix.Core
Imports galdelix.Controls

''' <summary>
''' Запуск (J1-J4): заставка и загрузка интерфейса, вход, пользователи, главное окно.
''' </summary>
Public Class StartTests

    Public Sub New()
        TestDb.Fresh()
    End Sub

    Friend Shared Function Ctl(Of T As Control)(ByVal frm As Control, ByVal name As String) As T
        Return CType(frm.Controls.Find(name, True)(0), T)
    End Function

    Friend Shared Sub Pump(ByVal done As Func(Of Boolean))
        Dim stopAt As Date = Now.AddSeconds(20)
        Do Until done() OrElse Now > stopAt
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    <Fact>
    Public Sub J1_SplashShowsInterfaceLoadStatus()
        Using Splash As New MyForm_SplashScreen
            Global.galdelix.Program.LoadInterface(Splash, New String() {"/x"})
            Assert.Equal("OK", Ctl(Of Label)(Splash, "LabelStatus").Text)
            Assert.Equal("galdelix", INIT.ProgramInfo(1).ProgramName)
            Assert.Contains("/x", INIT.AllArgs.Cast(Of Object).Select(Function(a) CStr(a)))

            ' Без базы интерфейса заставка показывает ошибку загрузки
            File.Delete(Path.Combine(TestDb.OutDir, "App_Data", "galdelix_Interface_1.mdb"))
            INIT.LoadALL()
            Global.galdelix.Program.LoadInterface(Splash, New String() {})
            Assert.NotEqual("OK", Ctl(Of Label)(Splash, "LabelStatus").Text)
            Assert.Equal(INIT.ErrorText, Ctl(Of Label)(Splash, "LabelStatus").Text)
        End Using
        TestDb.Fresh()
    End Sub

    <Fact>
    Public Sub J2_LoginChecksPasswordAgainstAdmLoginUsers()
        Using frm As New MyForm_Login
            frm.BindingContext = New BindingContext
            Assert.Equal(1, CInt(Ctl(Of ComboBox)(frm, "ConnectionID").SelectedValue))
            Assert.True(CBool(frm.IsVerifyUser("Администратор", "admin")))
            Assert.Empty(TestDb.Shown)
            Assert.False(CBool(frm.IsVerifyUser("Администратор", "1")))
            Pump(Function() TestDb.Shown.Count > 0)
            Assert.Equal({"Проверка"}, TestDb.Shown.ToArray)
        End Using
    End Sub

    <Fact>
    Public Sub J3_UsersFormAddsUserAndSetsPassword()
        Using frm As New MyForm_LoginUsers With {.ConnectionID = 1}
            frm.Show()
            Dim nav As PageNavigator = Ctl(Of PageNavigator)(frm, "PageNavigator1")
            nav.WaitLoading()
            Assert.Equal(2, Ctl(Of ListBox)(frm, "ListUsers").Items.Count)

            Ctl(Of Button)(nav, "ButAdd").PerformClick()
            Assert.Equal(3, Ctl(Of ListBox)(frm, "ListUsers").Items.Count)
            ' Фото через AsyncImage: без файла фотографии - логотип из images\
            Pump(Function() Ctl(Of PictureBox)(frm, "Photo").Image IsNot Nothing)
            Assert.NotNull(Ctl(Of PictureBox)(frm, "Photo").Image)
            Ctl(Of MyTextbox)(frm, "UserName").Text = "Тестовый"
            Ctl(Of MyTextbox)(frm, "PhotoFile").Text = ".\images\Logo_400.png"
            Pump(Function() Ctl(Of PictureBox)(frm, "Photo").Image.Width = 400)
            Assert.Equal(400, Ctl(Of PictureBox)(frm, "Photo").Image.Width)
            Ctl(Of MyTextbox)(frm, "Password1").Text = "пароль"
            Dim p2 As MyTextbox = Ctl(Of MyTextbox)(frm, "Password2")
            p2.Text = "пароль"
            ' Уход из поля подтверждения пароля: Password2.Validated пишет MD5 пароля в поле Password
            GetType(Control).GetMethod("OnValidated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(p2, {EventArgs.Empty})
            Ctl(Of Button)(nav, "ButOK").PerformClick()
            Pump(Function() TestDb.Shown.Count > 0)
            Assert.Equal({"Редактирование пользователя"}, TestDb.Shown.ToArray)
        End Using

        Dim row As DataRow = INIT.Dlookup("SELECT * FROM [Adm_LoginUsers] WHERE [UserName]='Тестовый'", 1).Rows(0)
        Assert.Equal(CoreSecurity.getMD5Hash("Тестовый==пароль"), row("Password"))
        Using login As New MyForm_Login
            login.BindingContext = New BindingContext
            Assert.True(CBool(login.IsVerifyUser("Тестовый", "пароль")))
        End Using
    End Sub

    ' Фото пользователя и "Даты операций" видны на форме (Mono: GroupBox с AutoSize в ячейке с Dock Fill).
    <Fact>
    Public Sub J3_UsersFormShowsThePhotoInsideTheForm()
        Using frm As New MyForm_LoginUsers With {.ConnectionID = 1}
            frm.Show()
            Ctl(Of PageNavigator)(frm, "PageNavigator1").WaitLoading()
            Ctl(Of MyTextbox)(frm, "PhotoFile").Text = ".\images\Logo_400.png"
            Dim photo As PictureBox = Ctl(Of PictureBox)(frm, "Photo")
            Pump(Function() photo.Image IsNot Nothing AndAlso photo.Image.Width = 400)
            For Each c As Control In {photo, Ctl(Of GroupBox)(frm, "GroupBox3")}
                Dim r As Drawing.Rectangle = frm.RectangleToClient(c.RectangleToScreen(c.ClientRectangle))
                Assert.True(frm.ClientRectangle.Contains(r.X + r.Width \ 2, r.Y + r.Height \ 2), c.Name & " " & r.ToString)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub J4_MainWindowShowsATilePerEnabledMenuInPosOrder()
        Dim n As Integer = INIT.AllMenu.Where(Function(m) m.ProgramID = 1 AndAlso m.IsOn).Count
        Assert.Equal("", INIT.ExecuteNonQuery(0, "INSERT INTO [SET_Menu] ([MenuID],[Pos],[MenuName],[ProgramID],[IsOn],[Image]) VALUES (901,9002,'Плитка Б',1,1,'Logo_300.png')" & vbCrLf & "GO" & vbCrLf &
                                                 "INSERT INTO [SET_Menu] ([MenuID],[Pos],[MenuName],[ProgramID],[IsOn]) VALUES (902,9001,'Плитка А',1,1)" & vbCrLf & "GO" & vbCrLf &
                                                 "INSERT INTO [SET_Menu] ([MenuID],[Pos],[MenuName],[ProgramID],[IsOn]) VALUES (903,9003,'Выключено',1,0)"))
        INIT.LoadALL()
        Using frm As New MyForm_Main
            frm.Show()
            Dim tiles As List(Of MenuItemMain) = Ctl(Of Panel)(frm, "PanelMenu").Controls.OfType(Of MenuItemMain).OrderBy(Function(t) t.Top).ThenBy(Function(t) t.Left).ToList
            Assert.Equal(n + 2, tiles.Count)
            Assert.Equal({"Плитка А", "Плитка Б"}, tiles.Skip(n).Select(Function(t) Ctl(Of Label)(t, "MenuName").Text).ToArray)
            Assert.NotNull(Ctl(Of PictureBox)(tiles.Last, "MenuImage").Image)
            Assert.NotNull(Ctl(Of Button)(frm, "ButLogo").Image)
            For Each b As String In {"But_Buy", "But_Support", "But_Sync", "But_Reg"}
                Assert.True(Ctl(Of Button)(frm, b).Visible, b)
            Next
            Assert.Equal(App.Caption, frm.Text)
        End Using
        Assert.Empty(TestDb.Shown)
    End Sub

End Class
