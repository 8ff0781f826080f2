''' <summary>
''' Запуск программы: заставка со статусом загрузки интерфейса, затем окно входа.
''' Программа живет, пока главное окно не вызовет Application.Exit.
''' </summary>
Public Module Program

    <STAThread>
    Public Sub Main(ByVal args() As String)
        Application.EnableVisualStyles()
        ' CreateObject находит классы по ProgId в загруженных сборках: заместители Office.
        System.Reflection.Assembly.Load("galdelixOffice")
        Dim Splash As New MyForm_SplashScreen
        Splash.Show()
        Application.DoEvents()
        LoadInterface(Splash, args)
        Application.DoEvents()
        MyEvents.OpenFormByTag("Login", Nothing)
        Splash.Close()
        Application.Run()
    End Sub

    ''' <summary>
    ''' Первое обращение к INIT загружает базу интерфейса из App_Data; заставка показывает
    ''' статус загрузки: OK или текст ошибки INIT.ErrorText.
    ''' </summary>
    Public Sub LoadInterface(ByVal Splash As MyForm_SplashScreen, ByVal args() As String)
        INIT.FillArgs(args)
        Splash.PrintStatusInfo(If(INIT.ErrorText = "", "OK", INIT.ErrorText))
    End Sub

End Module
