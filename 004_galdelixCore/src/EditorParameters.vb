''' <summary>
''' Как редактируются записи навигатора: тип редактора, ключ, таблица и форма редактирования.
''' </summary>
Public Class EditorParameters
    Public Enum TypeEditor
        Автоматический
        Records_Edit
        SearchValue
        DataGridView
        Form
        TableOnly
        Text
    End Enum

    Public Type As TypeEditor = TypeEditor.Автоматический
    Public FieldID As String = ""
    Public MainTable As String = ""
    Public FormName As String = ""
    Public FormNameEdit As String = ""
    Public FormControlName As String = ""
    Public Status As String = ""
    Public IsDataGridView As Boolean = False
    Public IsReadOnly As Boolean = True
End Class
