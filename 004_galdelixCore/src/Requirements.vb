''' <summary>
''' Holds one requirement entry with its position, enabled flag, owning program and status text.
''' </summary>
Public Class Requirements
    Public RequirementID As Integer
    Public Pos As Long
    Public IsOn As Boolean
    Public ProgramID As Integer
    Public Requirement As String
    Public Programs As String
    Public Status As String
End Class
