' Main launcher window. On load it reads button visibility from stored properties, loads a logo
' and builds one or two columns of menu tiles from INIT.AllMenu. frmLoadInterface stores the
' shared ProgramID field before it calls ViewMenus, which filters tiles by that field, so calling
' it again with another code rebuilds the panel. The buttons open dialogs, sync the views named
' with the ИМПОРТ_ prefix through MyForm_Sync, or launch files and web pages. Closing the form
' kills windowless Office processes and then exits the whole application.
Imports galdelix.Core
Imports galdelix.Core.INIT
Imports galdelix.Core.Actualizer
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports galdelix.Core.Utils
Imports System.Data.Odbc
Imports System.Data.Common
Imports System.ComponentModel

Public Class MyForm_Main
    Dim TabsAdmin(1) As TabPage
    Dim CurrentUser1 As String = System.Environment.UserDomainName & "\" & Environment.UserName
    Dim ProgramID As Integer = 1
    ''' <summary>
    ''' Passed to MyForm_Sync together with the import connection's id.
    ''' </summary>
    Dim CurrentConnectionID As Integer = 0

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            ' Starts from the base parameters and ORs in one extended-style bit, so the styles
            ' already set are kept.
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Private Sub MyForm_Main_Load(sender As Object, e As EventArgs) Handles Me.Load
        frmLoadInterface()

        ' Each button's visibility is read by the button's own name under the form name
        ' "MyForm_Main" and cast to Boolean.
        But_Buy.Visible = CType(GetPropertyByName("But_Buy", False, "MyForm_Main", 0), Boolean)
        But_Support.Visible = CType(GetPropertyByName("But_Support", False, "MyForm_Main", 0), Boolean)
        But_Sync.Visible = CType(GetPropertyByName("But_Sync", False, "MyForm_Main", 0), Boolean)
        But_Reg.Visible = CType(GetPropertyByName("But_Reg", False, "MyForm_Main", 0), Boolean)

        Dim Day As Long = DateDiff(DateInterval.Day, Reg.d, Now.Date)
        Me.Text = App.Caption
    End Sub

    ''' <summary>
    ''' The optional code defaults to 1, the same as the field's initial value. It is stored before
    ''' the lookup, so ViewMenus filters by it. For an unknown code the method shows a message and
    ''' returns, leaving the logo and tiles as they were.
    ''' </summary>
    Public Sub frmLoadInterface(Optional ProgramID1 As Integer = 1)
        Try
            ProgramID = ProgramID1

            Dim P As Programs = INIT.ProgramInfo(ProgramID)

            If P Is Nothing Then
                MsgBox("Программа с кодом " & ProgramID & " не найдена!", MsgBoxStyle.Critical, "Админ")
                Exit Sub
            End If

            Dim Path As String = ""

            ' The first file that exists in this order wins. For example, if only Logo.png and
            ' Logo_400.png are present, Logo.png is used. If none exists, the button keeps its
            ' current image.
            For Each item As String In {"Logo_600.png",
                                        "Logo_700.png",
                                        "Logo_900.png",
                                        "Logo.png",
                                        "Logo_400.png"}
                Path = My.Application.Info.DirectoryPath & "/images/" & item
                If IO.File.Exists(Path) Then
                    ' The file image is copied into a new Bitmap inside Using, so the file itself
                    ' is released. The old image is disposed only after the new one is assigned,
                    ' so the button never holds a disposed image.
                    Dim OldImage As Image = ButLogo.Image
                    Using Img As Image = Image.FromFile(Path)
                        ButLogo.Image = New Bitmap(Img)
                    End Using
                    If OldImage IsNot Nothing Then OldImage.Dispose()
                    Exit For
                End If
            Next

            ViewMenus()

            ' Centering runs after ViewMenus, so it uses the layout once the tiles are added.
            CenterToScreen()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Works in two passes over INIT.AllMenu. The first counts the enabled menus of ProgramID. The
    ''' second creates a MenuItemMain for each one, and k counts the tiles placed. The first tile (k
    ''' = 0) fixes the panel's height limit and j, the number of tiles per column. Programs 11 and
    ''' 12 keep their own row counters, i11 and i12.
    ''' </summary>
    Private Sub ViewMenus()
        If INIT.AllMenu IsNot Nothing Then

            PanelMenu.Controls.Clear()
            Dim i As Integer = 0 'Индекс меню
            Dim j As Integer = 5 'Количество отображаемых меню
            Dim IsReWidthForm As Boolean = False
            Dim CntMenu As Integer = 0
            Dim k As Integer
            Dim i11 As Integer
            Dim i12 As Integer

            For Each M In INIT.AllMenu
                If M.ProgramID = ProgramID And M.IsOn Then
                    CntMenu = CntMenu + 1
                End If
            Next
            For Each M In INIT.AllMenu
                If M.ProgramID = ProgramID And M.IsOn Then
                    Dim MIM As New MenuItemMain(M.MenuID)
                    If k = 0 Then
                        Dim v, w As Integer
                        ' v is the height of the window frame and title bar, the part of Size that
                        ' lies outside ClientSize.
                        v = Me.Size.Height - Me.ClientSize.Height
                        w = Me.Size.Width - Me.ClientSize.Width

                        ' A width of 0 in MaximumSize leaves the width unlimited. Only the height
                        ' is capped.
                        PanelMenu.MaximumSize = New Size(0, Screen.PrimaryScreen.WorkingArea.Height - (2 * v))
                        ' Counts how many tiles fit in one column. For example, with a 1040 px
                        ' work area, v = 39 and 100 px tiles: (1040 - 78) \ 100 = 9, since integer
                        ' division drops the fraction.
                        j = PanelMenu.MaximumSize.Height \ MIM.Height
                        ' CntMenu counts only enabled menus of ProgramID, so two columns are
                        ' chosen only when this program's tiles do not fit in one.
                        If j < CntMenu Then
                            IsReWidthForm = True
                        End If
                    End If

                    MIM.Top = i * MIM.Height

                    ' In two-column mode, even k stays at Left 0 and odd k moves one tile width
                    ' right and then advances the row. So k = 0 and 1 share row 0, and k = 2 and 3
                    ' share row 1. Otherwise every tile takes a new row.
                    If INIT.AllMenu.Count >= j And IsReWidthForm Then
                        If k Mod 2 >= 1 Then
                            MIM.Left = MIM.Width
                            i = i + 1
                        End If
                    Else
                        i = i + 1
                    End If
                    k = k + 1
                    Me.Dock = DockStyle.Top
                    PanelMenu.Controls.Add(MIM)
                ElseIf M.ProgramID = 11 And M.IsOn Then
                    Dim MIM As New MenuItemMain(M.MenuID)
                    MIM.Top = i11 * MIM.Height
                    me.Dock = DockStyle.Top
                    i11 = i11 + 1
               
                ElseIf M.ProgramID = 12 And M.IsOn Then
                    Dim MIM As New MenuItemMain(M.MenuID)
                    MIM.Top = i12 * MIM.Height
                    me.Dock = DockStyle.Top
                    i12 = i12 + 1
                End If
            Next
        End If
    End Sub

    Private Sub ViewRequeriments()

    End Sub

    Private Sub frmMainMenu_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Refresh repaints the form now, before the process loop that follows.
        Me.Refresh()
        CloseOpenApplication()
    End Sub


    ''' <summary>
    ''' Kills the msaccess, word and excel processes that have no window: instances that automation
    ''' left running. A program the user works in has its window and stays open. A Kill that
    ''' throws is reported, and the loop goes on with the next process.
    ''' </summary>
    Private Sub CloseOpenApplication()
        Try
            Dim CntApp As Long = 0
            For Each ApplicationName In {"msaccess", "word", "excel"}
                ' Ищем процессы с именами
                Dim ArrProcess() As Process = Process.GetProcessesByName(ApplicationName)
                CntApp += ArrProcess.Length
                Array.ForEach(ArrProcess, Sub(p)
                                              Try
                                                  If p.MainWindowHandle = IntPtr.Zero Then p.Kill()
                                              Catch ex As Exception
                                                  MsgBox(ex.Message)
                                              End Try
                                          End Sub)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ComboBoxDrivers_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxDrivers.SelectedIndexChanged
        ' The Visible check keeps the handler from launching a file when the combo's index is set
        ' before the form is shown.
        If Visible Then
            ' The path is the Drivers folder plus the selected item's text. Only a file that
            ' exists is started, through its shell association.
            Dim Path As String = INIT.GetFullPath("Drivers\") & sender.Text
            If IO.File.Exists(Path) Then
                Try
                    System.Diagnostics.Process.Start(Path)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Админ")
                End Try
            End If
        End If
    End Sub

    Private Sub ComboBoxRunAccess_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxRunAccess.SelectedIndexChanged
        If Visible Then
            ' Same as the drivers combo, but the file comes from the App_Data folder.
            Dim Path As String = INIT.GetFullPath("App_Data\") & sender.Text
            If IO.File.Exists(Path) Then
                Try
                    System.Diagnostics.Process.Start(Path)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Админ")
                End Try
            End If
        End If
    End Sub

    Private Sub ButCancel_Click_1(sender As Object, e As EventArgs) Handles ButCancel.Click
        Close()
    End Sub

    Private Sub frmMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Ending the application here means that closing this form, including through ButCancel,
        ' closes the whole program.
        Application.Exit()
    End Sub

    Private Sub But_Login_Click(sender As Object, e As EventArgs) Handles But_Login.Click
        Dim Logon As New FormConnectAccess(Me)
        Logon.ShowDialog()
    End Sub


    Private Sub But_Support_Click(sender As Object, e As EventArgs) Handles But_Support.Click
        ' The support menu is looked up by its caption and then opened by its MenuID.
        Dim Menu As Menus = MenuNameInfo("Техподдержка проекта")
        MenuOpen_Click(Menu.MenuID)
    End Sub

    Private Sub But_Sync_Click(sender As Object, e As EventArgs) Handles But_Sync.Click
        ' The import connection is found by its caption "[ИМПОРТ]". Without it, only an
        ' information message is shown.
        Dim Cn As ConnectionStrings = AllConnectionStrings.Find(Function(p) p.Caption = "[ИМПОРТ]")


        If Not Cn Is Nothing Then
            ' The connection is opened once as a test. Any non-empty text stops the sync before
            ' MyForm_Sync runs.
            Dim ErrInfo As String = VerifyConnection(CInt(Cn.ConnectionID))
            If ErrInfo <> "" Then
                MsgBox(ErrInfo, MsgBoxStyle.Critical, "Синхронизация баз данных")
                Exit Sub
            End If

            Dim S As New MyForm_Sync(CInt(Cn.ConnectionID), CurrentConnectionID)

            ' The import connection comes first, followed by LoginConnectionID.
            Dim ConnectionID() As Integer = {CInt(Cn.ConnectionID), LoginConnectionID}
            Dim Q As New Hashtable

            For Each V In AllViews
                ' Like matches names that begin with the prefix. Replace strips every occurrence
                ' of it, so "ИМПОРТ_Clients" gives the key "Clients" with the value {"Clients",
                ' "Clients"}. Hashtable.Add throws ArgumentException if two views reduce to the
                ' same name.
                If V.Name Like "ИМПОРТ_*" Then
                    Dim NameImport As String = Replace(V.Name, "ИМПОРТ_", "")
                    Dim ArrName() As String = {NameImport, NameImport}
                    Q.Add(NameImport, ArrName)
                End If
            Next

            If Not Q.Count = 0 Then
                Dim Result As String = S.START(ConnectionID, Q)
                MsgBox(Result, MsgBoxStyle.Information, "Синхронизация")
            Else
                MsgBox("НЕ найдены запросы с префиксом 'ИМПОРТ_' в настройках программы", MsgBoxStyle.Information)
            End If
        Else
            MsgBox("НЕ найдено соединение с названием [ИМПОРТ] в таблице соединений", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Opens and closes the connection from GetDbConnection. On success it returns ErrorText from
    ''' the imported modules. If an exception occurs, it returns the exception's message.
    ''' </summary>
    Function VerifyConnection(ConnectionID As Integer) As String
        Dim ErrInfo As String = ""
        Try
            Using DbConnect As DbConnection = GetDbConnection(ConnectionID)
                DbConnect.Open()
                DbConnect.Close()
            End Using
            ErrInfo = ErrorText
        Catch ex As Exception
            ErrInfo = ex.Message
        End Try
        Return ErrInfo
    End Function

    Private Sub But_Site_Click(sender As Object, e As EventArgs)
        Dim Menu As Menus = MenuNameInfo("Форма: Синхронизация")
        MenuOpen_Click(Menu.MenuID)
    End Sub

    Private Sub ГлобальныеНастройкиToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ГлобальныеНастройкиToolStripMenuItem.Click
        Dim O As New FormSetting()
        O.ShowDialog()
    End Sub

    Private Sub MyForm_Main_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' Alt+F10 works only for one fixed domain and user name. It copies the database file
            ' from GetDatabase(0, 0) to the same path with "\bin\Debug" or "\bin\Release" removed.
            ' For example, C:\Proj\bin\Debug\data.mdb goes to C:\Proj\data.mdb and overwrites it.
            ' If neither segment is in the path, the copy targets the source itself and the error
            ' message is shown.
            If Environment.UserDomainName = "DEVDOMAIN" And Environment.UserName = "DevUser" Then
                If e.KeyCode = Keys.F10 And e.Alt Then
                    Dim Path1 As String = GetDatabase(0, 0)
                    Dim Path2 As String = Replace(Path1, "\bin\Debug", "")
                    Path2 = Replace(Path2, "\bin\Release", "")
                    If MsgBox("Скопировать файл данных " & vbNewLine & Path1 & vbNewLine &
                                   " в файл " & vbNewLine & Path2, Microsoft.VisualBasic.MsgBoxStyle.OkCancel Or MsgBoxStyle.Information, "Администратор") = MsgBoxResult.Ok Then
                        System.IO.File.Copy(Path1, Path2, True)
                        MsgBox("Данные скопированы успешно!", MsgBoxStyle.Information)
                    End If
                End If
            End If



        Catch ex As Exception
            MsgBox("Ошибка копирования данных!")
        End Try
    End Sub


    Private Sub But_Reg_Click(sender As Object, e As EventArgs) Handles But_Reg.Click
        Dim Register As New Reg()
        Register.ShowDialog()
    End Sub

    Private Sub But_Buy_Click(sender As Object, e As EventArgs) Handles But_Buy.Click
        ' The product id is a stored property cast to Integer, with 0 given as the second
        ' argument. It fills the {0} slot of the template.
        Dim ProgId As Integer = CType(GetPropertyByName("ProgId", 0, "MyForm_Main", 0), Integer)
        Dim Template As String = "http://www.zalrovel.example/Rus/Market/Db/Default.aspx?go=product&pid={0}&t2=prices"
        ' Mono's Process.Start no longer hands a URL to the desktop: xdg-open opens it
        System.Diagnostics.Process.Start("xdg-open", String.Format(Template, ProgId))
    End Sub

    Private Sub But_CreateDB_Click(sender As Object, e As EventArgs) Handles But_CreateDB.Click

    End Sub

    Private Sub ButLogo_Click(sender As Object, e As EventArgs) Handles ButLogo.Click
        ' Opens the site through xdg-open, the same way as But_Buy_Click.
        System.Diagnostics.Process.Start("xdg-open", "http://www.zalrovel.example")
    End Sub

    Private Sub MyForm_Main_Shown(sender As Object, e As EventArgs) Handles Me.Shown

    End Sub
End Class
