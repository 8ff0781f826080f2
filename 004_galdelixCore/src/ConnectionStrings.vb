''' <summary>
''' Holds one connection entry: owning program, enabled flag, caption, provider and connection
''' strings.
''' </summary>
Public Class ConnectionStrings
    Public ConnectionID As String
    Public ProgramID As Integer
    Public IsOn As Boolean
    Public Caption As String
    Public ConnectionString As String
    Public ConnectionStringAccess As String
    Public Provider As String
    Public ProviderInvariantName As String
End Class
