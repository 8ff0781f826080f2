''' <summary>
''' Turns one property record into a toolbar button. Its file value names an image under Images,
''' shown as a 40x40 thumbnail above the property name. A click passes the parent form and the
''' image's lowercase base name to MyEvents.TopButtonClick.
''' </summary>
Public Class MenuItemTopButton

    Sub New(ByVal PropertyData As galdelix.Core.Properties)

        ' Этот вызов является обязательным для конструктора
        InitializeComponent()
        '1. Логотип
        '1.1. Загрузка изображения
        Me.DoubleBuffered = True 'чтобы не моргала
        Dim imageFileName As String = PropertyData.PropertyValue
        Dim xImageFileName As String = My.Application.Info.DirectoryPath & "\Images\" & imageFileName
        If System.IO.File.Exists(xImageFileName) Then
            ' Disposing the loaded image releases the file; the thumbnail is a separate image.
            Using fullImage As Image = Image.FromFile(xImageFileName)
                ButOK.Image = fullImage.GetThumbnailImage(40, 40, Nothing, System.IntPtr.Zero)
            End Using
        End If
        ButOK.Text = vbCrLf & PropertyData.PropertyName
        ButOK.Name = System.IO.Path.GetFileNameWithoutExtension(imageFileName)
        ButOK.Tag = PropertyData
    End Sub

    Private Sub ButOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButOK.Click
        ' For example, "Excel.png" becomes "excel".
        MyEvents.TopButtonClick(Me.ParentForm, ButOK.Name.ToLower)
    End Sub

End Class
