''' <summary>
''' Пара значение - отображение для привязки ComboBox (ValueMember = "Value", DisplayMember = "Display").
''' </summary>
Public Class CboxArray
    Public Property Value As String
    Public Property Display As String

    Public Sub New(ByVal Value As String, ByVal Display As String)
        Me.Value = Value
        Me.Display = Display
    End Sub
End Class
