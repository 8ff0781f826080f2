''' <summary>
''' Запуск программы: заставка со статусом загрузки интерфейса, затем окно входа.
''' Программа живет, пока главное окно не вызовет Application.Exit.
''' </summary>
Public Module Program

    <STAThread>
    Public Sub Main(ByVal args() As String)
        Application.EnableVisualStyles()
        Dim Splash As New MyForm_SplashScreen
        Splash.Show()
        Application.DoEvents()
        ' Первое обращение к INIT загружает базу интерфейса из App_Data
        INIT.FillArgs(args)
        Splash.PrintStatusInfo(If(INIT.ErrorText = "", "OK", INIT.ErrorText))
        Application.DoEvents()
        MyEvents.OpenFormByTag("Login", Nothing)
        Splash.Close()
        Application.Run()
    End Sub

End Module
