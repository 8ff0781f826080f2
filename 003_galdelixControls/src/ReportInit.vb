Imports System.Windows.Forms
Imports Microsoft.VisualBasic

''' <summary>
''' Settings for one report run, taken from a galdelix.Core.Reports record and passed to the
''' per-application openers.
''' </summary>
Public Class ReportInit
    Public idReport As Long
    Public idApplication As Long  'Офисное приложение на основе которого создаём Отчет
    Public Application As String       'Офисное приложение на основе которого создаём Отчет
    Public idView As Long          'Вид( таблица , графики )
    Public NameList As String      'Наименование отчета
    Public NameDot As String       'Наименование шаблона отчета
    Public PathDoc As String       'Путь к созданному документу
    Public PathDot As String       'Путь к шаблону отчета
    Public qryList As String()     'Масиф запросов на выборку полей
    Public strSQL As String        'Строка SQL запросов
    Public Copies As Long          'Количество копий
    Public Password As String      'Пароль отчета
    Public Parameters As String    'Параметры отчета
    Public Caption As String       'Название окна
    Public ReportFilter As String = ""    'Ограничения отчета только по параметрам указаным в Applications.Report.Filter

    ''' <summary>
    ''' An Integer set to Nothing is 0, and OpenReport treats 0 as no connection.
    ''' </summary>
    Public ConnectionID As Integer = Nothing

    Public ModeOpen As String = "view" ' view, querry, tabl  Режим открытия отчета
    Public acView As String = ""       'ac Constants Открывает объект базы данных в указанном режиме.
    Public Form As Form = Nothing
    Public IsClose As Boolean = Nothing
    Public Maximize As Boolean
    Public NewNameFile As Boolean

    'Параметры для Таблиц
    Public sqlHead As String 'Строка SQL запросов для Шапки таблицы
    Public sqlTable As String 'Строка SQL запросов для тела таблицы
    Public sqlWhere As String
    Public DataSource As String
    Public InsertRowTable As Long

    Public funFormatReport As Func(Of Object(), String) = Nothing

    ''' <summary>
    ''' Any failure is shown in a message box and swallowed, so fields after the failing step
    ''' keep their defaults. idApplication and ModeOpen are not set here.
    ''' </summary>
    Sub New(ByVal Report As galdelix.Core.Reports, ByVal ConnectionID1 As Integer, Optional ByVal frm As Form = Nothing)
        Dim strNewDirectory As String
        Dim NewDot As String
        Try
            idReport = Report.ReportID
            Application = Report.Application
            NameList = Report.ReportName
            NameDot = Report.ReportTemplate
            Caption = Report.Caption
            ConnectionID = ConnectionID1

            'Заполняем массив значениями SQL запросов на выборку полей
            qryList = Split(Report.ListQueries, ";")
            ' Without a form the queries stay as written. With a form, each query is rewritten
            ' by Parser.FormData against it.
            If Not IsNothing(frm) Then
                For i = 0 To qryList.Length - 1
                    qryList(i) = galdelix.Core.Parser.FormData(qryList(i), frm)
                Next
            End If

            'Определяем форму 
            Form = frm
             
            '--- Проверка вызова шаблона отчета -----------------------------
            NewDot = ""
            ' The archive copy gets the document extension of its template, e.g. "Report.dot"
            ' becomes "Report.doc". The match is case-sensitive, so ".DOT" keeps the template
            ' name.
            Select Case IO.Path.GetExtension(NameDot)
                Case ".xlt" : NewDot = Replace(NameDot, ".xlt", ".xls")
                Case ".dot" : NewDot = Replace(NameDot, ".dot", ".doc")
                Case Else
                    NewDot = NameDot
            End Select

            'Путь где создаются отчеты
            strNewDirectory = My.Application.Info.DirectoryPath & "\Архив\"

            'Создаем папку
            If Not IO.Directory.Exists(strNewDirectory) Then IO.Directory.CreateDirectory(strNewDirectory)

            ' Templates are read from Templates and documents are written to Архив, both
            ' beside the executable.
            PathDot = My.Application.Info.DirectoryPath & "\Templates\" & NameDot
            PathDoc = My.Application.Info.DirectoryPath & "\Архив\" & NewDot
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Админ")
        End Try
    End Sub

    ''' <summary>
    ''' ModeOpen must be one of the four cases below. Any other value, including the initial
    ''' "view", opens nothing.
    ''' </summary>
    Public Sub OpenReport()
        Dim ReportWord As ReportMsWord
        Dim ReportExcel As ReportMsExcel
        Dim ReportAccess As ReportMsAccess
        Dim ReportRdlc As ReportMsRdlc

        Try
            Select Case ModeOpen
                Case "view_report", "view_template"
                    If ModeOpen = "view_report" Then
                        acView = "acViewNormal"
                    Else
                        acView = "acViewDesign"
                    End If
                    ' 0 picks the opener by the Application name, while 20, 21 and 22 pick
                    ' Word, Excel and Access directly. Any other value opens nothing.
                    Select Case idApplication
                        Case 0 '    Отчеты из  Custom
                            Select Case Application
                                Case "Ms Word"
                                    ReportWord = New ReportMsWord
                                    ReportWord.OpenReport(Me)
                                Case "Ms Excel"
                                    ReportExcel = New ReportMsExcel
                                    ' True only when ConnectionID is not 0.
                                    ReportExcel.OpenReport(Me, ConnectionID <> Nothing, Nothing)
                                Case "Ms Access" '   На вход передаём SQL проос с НазваниямПолей
                                    ReportAccess = New ReportMsAccess
                                    ReportAccess.OpenReport(Me)
                                    Exit Sub
                                Case "Ms Rdlc"
                                    ReportRdlc = New ReportMsRdlc
                                    ReportRdlc.OpenReport(Me)
                            End Select
                        Case 20 '    ReportWord
                            ReportWord = New ReportMsWord
                            ReportWord.OpenReport(Me)
                        Case 21 '    ReportExcel
                            ReportExcel = New ReportMsExcel
                            ReportExcel.OpenReport(Me, False, Nothing)
                        Case 22
                            ReportAccess = New ReportMsAccess
                            ReportAccess.OpenReport(Me)
                    End Select
                Case "view_query" '  Отчет представляющий запрос отображаеться в таблице
                    Dim rptAccess As New ReportMsAccess
                    ' The first query becomes the object name and replaces the template name
                    ' for this call and for later ones.
                    NameDot = qryList(0)
                    acView = "acViewDesign"
                    rptAccess.OpenQuery(Me)
                Case "view_table" '  Отчет представляющий таблицу отображаетсяв таблице
                    Dim report As New ReportMsAccess
                    acView = "acViewNormal"
                    ' A fixed table name replaces the template name.
                    NameDot = "APP_СписокОтчетов"
                    report.OpenTable(Me)
            End Select
        Catch ex As Exception
            ' Errors from any opener end here as a message box and are not rethrown.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Админ")
        End Try
    End Sub

End Class
