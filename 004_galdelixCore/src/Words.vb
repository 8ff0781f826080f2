''' <summary>
''' Holds one word entry as a key string paired with a value string.
''' </summary>
Public Class Words
    Public WordKey As String
    Public WordValue As String
End Class
