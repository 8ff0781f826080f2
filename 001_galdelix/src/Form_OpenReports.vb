''' <summary>
''' Форма отчетов программы (ReportMsRdlc ищет ее по имени в сборке программы): форма
''' MyForm_ReportSupport из galdelixReports, чей конструктор уже называет ее Form_OpenReports.
''' </summary>
Public Class Form_OpenReports
    Inherits galdelix.Reports.MyForm_ReportSupport

    ''' <summary>
    ''' ReportMsRdlc: открыть отчет ReportID; frm - форма, с которой вызван отчет.
    ''' </summary>
    Public Sub SetFormReport(ByVal ReportID As Integer, ByVal frm As Form)
        OpenReport(ReportID)
    End Sub
End Class
