''' <summary>
''' Configures the PageDataGrid1 grid for the "Каталог_Вкладка_Документы" setting with an empty
''' query and connection 0. LoadTable accepts arguments but does not use them.
''' </summary>
Public Class PageDocuments
    Dim DataGridView1 As DataGridView
    Private PageNavigator1 As PageNavigator
    Dim Status As String = ""
    Dim idФирма As Integer = 0

    ''' <summary>
    ''' Конструктор класса
    ''' </summary>
    Sub New()
        ' Этот вызов является обязательным для конструктора.
        InitializeComponent()
    End Sub

    Public Sub LoadTable(Optional ByVal args As Hashtable = Nothing)
        With PageDataGrid1
            .Setting("Каталог_Вкладка_Документы", "", 0, True, False)
        End With
    End Sub
End Class
