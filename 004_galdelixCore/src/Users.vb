''' <summary>
''' Holds one user entry: numeric ID, login and password.
''' </summary>
Public Class Users
    Public UserID As Integer
    Public Login As String
    Public Password As String
End Class
