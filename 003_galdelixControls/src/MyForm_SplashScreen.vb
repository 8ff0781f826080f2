Imports System
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' Окно заставки
''' </summary>
''' <remarks></remarks>
Public Class MyForm_SplashScreen

    Private xx As Long = -1
    Private yy As Long = -1

    Public Sub New()
        ' Этот вызов является обязательным для конструктора форм Windows.
        InitializeComponent()

        ' Добавьте все утверждения инициализации после 
        ' вызова InitializeComponent().
        CreateLogo()

    End Sub

    Private Delegate Sub StDelegate(ByVal Info As Label, ByVal Text As String)

    ''' <summary>Установка текста для вывода сообщения в консоль</summary>
    ''' <param name="Info">Label, в который нужно вывести сообщение</param>
    ''' <param name="Text">Сообщение для вывода</param>
    ''' <remarks></remarks>
    Private Sub SetText(ByVal Info As Label, ByVal Text As String)
        ' InvokeRequired требуется сравнить идентификатор потока создавшего
        ' элемент управления с идентификатором текущего потока.
        ' Если они отличаются, то необходимо использовать Invoke.
        If Info.InvokeRequired Then
            Dim setTextDelegate As StDelegate = AddressOf SetText
            ' Invoke runs SetText again on the label's UI thread and blocks this caller until it
            ' returns.
            Info.Invoke(setTextDelegate, New Object() {Info, Text})
        Else

            ' Status text of two characters or fewer, including empty, shows in green; anything
            ' longer shows in dark red.
            If Text.Length > 2 Then
                Info.ForeColor = Color.DarkRed
            Else
                Info.ForeColor = Color.LimeGreen
            End If

            Info.Text = Text
        End If
    End Sub

    ''' <summary>Вывод статуса выполнения после инициализации приложения</summary>
    ''' <param name="Status">Текст состояния</param>
    ''' <remarks></remarks>
    Public Sub PrintStatusInfo(ByVal Status As String)
        SetText(LabelStatus, Status)
    End Sub

    Private Sub SplashScreen1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If My.Application.Info.Title <> "" Then
        End If
        ' Version.Text still holds the designer's format string here, so "Версия {0}.{1}.{2}" with
        ' version 2.5.103 becomes "Product. Версия 2.5.103".
        Version.Text = My.Application.Info.ProductName & ". " & String.Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build)
        Copyright.Text = "Copyright © Sample Labs, Ltd 2002-" & Year(Now)


    End Sub

    Private Sub CreateLogo()
        ' This overrides the designer's FixedDialog border so the window has no frame.
        FormBorderStyle = Windows.Forms.FormBorderStyle.None
        ShowInTaskbar = False
        TopMost = True
        StartPosition = FormStartPosition.CenterScreen

        'поиск растрового изображения
        Dim SplashImage As String = ""
        ' The first file found in this order wins. If none exists, SplashImage keeps the last
        ' candidate's path, so the check below fails and the name label is shown instead.
        For Each im As String In New String() {"Logo_600.png", "Logo_700.png", "Logo_900.png", "Logo.png", "Logo_400.png"}
            SplashImage = My.Application.Info.DirectoryPath & "/images/" & im
            If File.Exists(SplashImage) Then
                Exit For
            End If
        Next
        If File.Exists(SplashImage) Then
            Dim Myimage As New Bitmap(SplashImage)
            ' The top-left pixel is taken as the background colour and made transparent throughout
            ' the image.
            Dim transparentColor As Color = Myimage.GetPixel(0, 0)
            Myimage.MakeTransparent(transparentColor)
            PictureLogo.Image = Myimage
            Version.BackColor = Color.Transparent
            Copyright.BackColor = Color.Transparent
            LabelStatus.BackColor = Color.Transparent
            LabelLogo.Visible = False
        Else
            'если картинки не оказалось, то выведем на форме
            'имя приложения
            LabelLogo.Text = My.Application.Info.ProductName
            LabelLogo.Visible = True
        End If

    End Sub

    Private Sub SplashScreen1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        Me.Close()
    End Sub

    Private Sub SplashScreen1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If e.Button = MouseButtons.Left Then
            ' Shifting the form by the cursor's movement since the press keeps the same point of
            ' the form under the cursor.
            Me.Location = New Point(Me.Location.X + (e.X - xx), Me.Location.Y + (e.Y - yy))
        End If
    End Sub

    Private Sub SplashScreen1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If e.Button = MouseButtons.Left Then
            xx = e.X
            yy = e.Y

        End If
    End Sub
End Class
