''' <summary>
''' Holds one report entry: enabled flag, template, description, form, query list, category, caption
''' and password.
''' </summary>
Public Class Reports
    Public ReportID As Integer
    Public IsOn As Boolean
    Public Application As String
    Public ReportName As String
    Public ReportTemplate As String
    Public ReportDescription As String
    Public FormName As String
    Public ListQueries As String
    Public ReportCategory As String
    Public Property Caption As String
    Public Password As String
End Class
