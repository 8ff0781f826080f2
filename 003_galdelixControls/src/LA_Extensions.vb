''' <summary>
''' Returns the remainder of the first semicolon-separated item starting with Parameter, compared
''' case-insensitively, or an empty string when none matches.
''' </summary>
Friend Module LA_Extensions
    Public Function LA_GetParameter(ByVal InputString As String, Parameter As String) As String

        Dim StringArray() = Split(InputString, ";")
        For Each item In StringArray
            If item.ToLower Like Parameter.ToLower & "*" Then
                Return item.Substring(Parameter.Length)
            End If
        Next

        Return ""
    End Function


End Module
