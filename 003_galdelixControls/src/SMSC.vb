''' <summary>
''' Клиент SMS-шлюза. Здесь - только то, что нужно сборке; отправка - задача SMS.
''' </summary>
Public Class SMSC

    Private Login As String
    Private Password As String

    Public Sub New(ByVal Login1 As String, ByVal Password1 As String)
        Login = Login1
        Password = Password1
    End Sub

    ''' <summary>
    ''' send_sms(Phone, Message, translit, time, id, format, sender, query): возвращает ответ шлюза.
    ''' </summary>
    Public Function send_sms(ByVal Phones As String, ByVal Message As String, Optional ByVal Translit As Integer = 0,
                             Optional ByVal Time As String = "", Optional ByVal ID As Integer = 0, Optional ByVal Format As Integer = 0,
                             Optional ByVal Sender As String = "", Optional ByVal Query As String = "") As String
        Return "Отправка SMS не подключена"
    End Function

End Class
