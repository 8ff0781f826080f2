''' <summary>
''' Holds one table entry: name, control, connection ID, SQL, type, parent, notes and tag.
''' </summary>
Public Class Tables
    Public TableID As Integer
    Public IsOn As Boolean
    Public TableName As String
    Public Control As String
    Public ConnectionID As Integer
    Public SQL As String
    Public Type As String
    Public Parent As String
    Public Notes As String
    Public Tag As String
End Class
