' Builds a catalog toolbar from the global property list. Each frmCatalog "TopButton" record
' becomes a MenuItemTopButton, laid out left to right in PanelButtons. In read-only mode, buttons
' whose base name is in array1 are left out. The control hides itself when no button was added.
' IsReadOnly comes from the constructor and is read in Load. AddControl appends further controls
' after the existing ones, and HideControl disables a control by name. Option Compare Text makes
' the "=" string tests case-insensitive.
Option Compare Text
Public Class MenuItemTop
    Inherits UserControl

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams

            ' Or keeps the base extended styles and adds one flag.
            cp.ExStyle = cp.ExStyle Or &H2000000

            Return cp ' выполняем двойную буферизацию
        End Get
    End Property

    Public Count As Integer = 0
    Public IsReadOnly As Boolean
    Sub New(ByVal IsReadOnly1 As Boolean)

        ' Этот вызов является обязательным для конструктора
        InitializeComponent()

        ' Добавьте все инициализирующие действия после вызова InitializeComponent().
        Me.IsReadOnly = IsReadOnly1
    End Sub

    Private Sub MenuItemTop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            '2. ЛОГОТИП
            Me.Dock = DockStyle.Fill
            '3. ПАНЕЛЬ С КНОПКАМИ
            Count = 0
            Dim array1() As String = {"New", "Delete", "Copy", "Excel", "Admin"}
            Dim ButtonName As String = ""
            Dim n As Integer = 0
            'Находим кнопки
            For Each P As galdelix.Core.Properties In galdelix.Core.INIT.AllProperties
                ' With Option Compare Text, "FRMCATALOG" also matches here.
                If P.FormName = "frmCatalog" And P.ControlName = "TopButton" Then
                    'Формируем переменные
                    ButtonName = System.IO.Path.GetFileNameWithoutExtension(P.PropertyValue)
                    'Берем только то, что не является ReadOnly
                    If Not array1.Contains(ButtonName) And IsReadOnly = True Or IsReadOnly = False Then
                        ' And binds tighter than Or, so the test is (not in array1 And IsReadOnly)
                        ' Or Not IsReadOnly. For example, "Delete.png" is skipped only when
                        ' IsReadOnly is True. Contains itself is case-sensitive.
                        Dim But As New MenuItemTopButton(P)
                        But.Name = ButtonName
                        But.Tag = P
                        But.Left = n
                        Me.PanelButtons.Controls.Add(But)
                        Count += 1
                        ' n adds up the button widths, so with widths 80 and 80 the third button
                        ' gets Left 160.
                        n += But.Width
                    End If

                End If
            Next
            Dim ImageTextFileName As String = My.Application.Info.DirectoryPath & "\Images\LogoText.png"
            If System.IO.File.Exists(ImageTextFileName) Then
                LogoProgramText.Image = Image.FromFile(ImageTextFileName)
            End If

            ' Count is reset at the start of Load, so this reflects only this pass.
            If Count = 0 Then
                Me.Visible = False
            Else
                Me.Visible = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly + MsgBoxStyle.Critical, "Админ")
        End Try
    End Sub

    ''' <summary>
    ''' Places c after the summed widths of every panel child, which assumes the children sit edge
    ''' to edge from zero.
    ''' </summary>
    Sub AddControl(ByVal c As Control)
        Dim n As Integer = 0
        For i As Integer = 0 To Me.PanelButtons.Controls.Count - 1
            n += Me.PanelButtons.Controls(i).Width
        Next
        c.Left = n
        Me.PanelButtons.Controls.Add(c)
    End Sub

    Sub HideControl(ByVal ControlName As String)
        Dim cc As Control() = Me.PanelButtons.Controls.Find(ControlName, False)
        ' A missing name or duplicate names leave everything unchanged.
        If cc.Length = 1 Then
            cc(0).Enabled = False
        End If
    End Sub

End Class
