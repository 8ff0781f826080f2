''' <summary>
''' Holds one stored property value, keyed by menu, form, control, property name and role.
''' </summary>
Public Class Properties
    Public MenuID As Integer
    Public FormName As String
    Public ControlName As String
    Public PropertyName As String
    Public PropertyValue As String
    Public RoleID As Integer

End Class
