''' <summary>
''' Links a user ID, kept as a string, to an object name and a mode.
''' </summary>
Public Class UsersRoles
    Public UserID As String
    Public ObjectName As String
    Public Mode As String
End Class
