''' <summary>
''' A menu tile control that is built for one menu ID. It shows that menu's name, notes, image and
''' connection caption. When clicked, it makes the menu's connection current and passes the menu ID
''' to MyEvents.MenuOpen_Click. On load it picks a green or gray background depending on the data
''' folder path.
''' </summary>
Public Class MenuItemMain
    Public MenuData As galdelix.Core.Menus

    '/ <summary>
    '/ Prevents background from being erased during resizing. This
    '/ does not actually paint the background. Use this instead of
    '/ setting ControlStyles.Opaque.
    '/ </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get

            Dim cp As CreateParams = MyBase.CreateParams
            ' The style bit is OR-ed in, so the extended styles from the base class are kept.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property
    '___________________________________________________________________________________
    Sub New(ByVal MenuID As Integer)
        ' Этот вызов является обязательным для конструктора форм Windows Form.
        Me.DoubleBuffered = True
        ' Добавьте все инициализирующие процедуры после вызова процедуры InitializeComponent().

        InitializeComponent()

        ' Any failure here is shown in a message box and the control is still created, so MenuData
        ' can stay Nothing.
        Try
            MenuData = Core.Init.MenuInfo(MenuID)

            Me.MenuName.Text = MenuData.MenuName
            Me.MenuNotes.Text = MenuData.MenuNotes

            '-------------------------------------------------------------------------------
            Dim pictureFIles As String = My.Application.Info.DirectoryPath & "/images/" & MenuData.Image
            ' If the image file is missing, MenuImage keeps its designer image.
            If System.IO.File.Exists(pictureFIles) Then Me.MenuImage.Image = Image.FromFile(pictureFIles)

            Dim ConnInfo As galdelix.Core.ConnectionStrings = galdelix.Core.Init.ConnectionInfo(MenuData.ConnectionID)
            ' The tooltip is set only when a connection record exists for the menu's ConnectionID.
            If ConnInfo IsNot Nothing Then
                Me.ToolTip1.SetToolTip(Me.MenuOpen, ConnInfo.Caption)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Public Sub MenuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOpen.Click
        ' This guards the case where the constructor failed to load MenuData.
        If Me.MenuData Is Nothing Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        ' The current connection is set before the event is raised, so the handler runs against
        ' this menu's connection.
        Core.Init.CurrentConnectionID = Me.MenuData.ConnectionID
        MyEvents.MenuOpen_Click(Me.MenuData.MenuID)
        Me.Cursor = Cursors.Default
    End Sub


    Private Sub MenuItemMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim BkFiles As String
        Dim editing As Boolean = False
        BkFiles = ""

        '-------------------------------------------------------------------------------
        '----------------Back Grounf----------------
        If InStr(Core.App.Folder(Core.App.FolderType.Data), "Рабочие версии", CompareMethod.Text) > 0 Then
            BkFiles = Core.App.FileName(Core.App.FolderType.Images, "background_green.png", editing)
        Else
            BkFiles = Core.App.FileName(Core.App.FolderType.Images, "background_gray.png", editing)
        End If
        ' The image is loaded only if editing is True after the FileName call.
        If editing Then Me.GroupBox1.BackgroundImage = Image.FromFile(BkFiles)

    End Sub


End Class
