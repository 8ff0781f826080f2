' Заглушка клиента SMS-сервиса (stand-in for the SMS service's client class SMSC), написанная по её вызовам
' в MyForm_SMS и PageEmailSMS: New(логин, пароль) и send_sms(...) -> строка состояния.
' Делает настоящий HTTP-запрос отправки шлюза (POST <адрес>/sys/send.php). Адрес шлюза - настройка
' SET_Properties "sms_server", читается при каждой отправке; без неё http://127.0.0.1:8025
' (там слушает stubs/Servers: StubServers.exe sms 8025 DIR).
Public Class SMSC

    Private Const DefaultServer As String = "http://127.0.0.1:8025"

    Private login As String
    Private password As String

    Sub New(ByVal login As String, ByVal password As String)
        Me.login = login
        Me.password = password
    End Sub

    ''' <summary>
    ''' Отправка SMS. phones - номера через запятую или точку с запятой; translit 0/1/2; time - время
    ''' доставки (пусто - сразу); id - номер сообщения (0 - даёт шлюз); format 0 - обычное SMS,
    ''' 1 flash, 2 wap-push, 3 hlr, 4 bin, 5 bin-hex, 6 ping; sender - имя отправителя; query - доп.
    ''' параметры запроса. Возвращает "OK - n SMS, ID - id" или "ERROR = код (описание), ID - id".
    ''' </summary>
    Public Function send_sms(ByVal phones As String, ByVal message As String, ByVal translit As Integer, ByVal time As String,
                             ByVal id As Integer, ByVal format As Integer, ByVal sender As String, ByVal query As String) As String
        Dim formats() As String = {"", "flash=1", "push=1", "hlr=1", "bin=1", "bin=2", "ping=1"}
        Dim data As New System.Text.StringBuilder
        data.Append("login=" & Uri.EscapeDataString(login))
        data.Append("&psw=" & Uri.EscapeDataString(password))
        data.Append("&phones=" & Uri.EscapeDataString(phones))
        data.Append("&mes=" & Uri.EscapeDataString(message))
        data.Append("&translit=" & translit)
        data.Append("&id=" & id)
        If format > 0 AndAlso format < formats.Length Then data.Append("&" & formats(format))
        If sender <> "" Then data.Append("&sender=" & Uri.EscapeDataString(sender))
        If time <> "" Then data.Append("&time=" & Uri.EscapeDataString(time))
        data.Append("&charset=utf-8&fmt=1")
        If query <> "" Then data.Append("&" & query)

        Dim answer As String
        Try
            Using client As New System.Net.WebClient
                client.Encoding = System.Text.Encoding.UTF8
                client.Headers(System.Net.HttpRequestHeader.ContentType) = "application/x-www-form-urlencoded"
                answer = client.UploadString(Server() & "/sys/send.php", data.ToString())
            End Using
        Catch ex As System.Net.WebException
            Return "ERROR = " & ex.Message
        End Try

        ' Ответ шлюза (fmt=1): "id,число SMS[,стоимость,баланс]" или "id,-код ошибки"
        Dim m() As String = answer.Trim().Split(","c)
        If m.Length < 2 Then Return "ERROR = " & answer.Trim()
        If Val(m(1)) > 0 Then Return String.Format("OK - {0} SMS, ID - {1}", m(1), m(0))
        Dim code As Integer = -CInt(Val(m(1)))
        Return String.Format("ERROR = {0} ({1}), ID - {2}", code, ErrorText(code), m(0))
    End Function

    ' Адрес шлюза из настроек, без завершающей "/"
    Private Shared Function Server() As String
        Return galdelix.Core.INIT.GetPropertyByName("sms_server", DefaultServer).TrimEnd("/"c)
    End Function

    Private Shared Function ErrorText(ByVal code As Integer) As String
        Select Case code
            Case 1 : Return "ошибка в параметрах"
            Case 2 : Return "неверный логин или пароль"
            Case 3 : Return "недостаточно средств"
            Case 4 : Return "IP-адрес временно заблокирован"
            Case 5 : Return "неверный формат даты"
            Case 6 : Return "сообщение запрещено"
            Case 7 : Return "неверный формат номера телефона"
            Case 8 : Return "сообщение не может быть доставлено"
            Case 9 : Return "слишком много запросов"
            Case Else : Return "ошибка шлюза"
        End Select
    End Function

End Class
