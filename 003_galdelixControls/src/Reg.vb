''' <summary>
''' Окно регистрации программы. Здесь - только то, что нужно сборке; поведение окна
''' (сведения об оборудовании, запрос ключа на сервере лицензий) - задача регистрации.
''' </summary>
Public Class Reg
    Inherits Form

    ''' <summary>
    ''' Дата начала пробного периода. Пока её никто не задаёт, пробный период считается
    ''' истёкшим (ограничения пробной версии действуют).
    ''' </summary>
    Public Shared d As Date

    ''' <summary>Адрес сервера регистрации (RegContactServer шлёт сюда запрос ключа).</summary>
    Public WebSite As String = ""

    ''' <summary>Ответ сервера регистрации: сообщение, статус, ключ.</summary>
    Public ServerNotification As NotifyServer

End Class
