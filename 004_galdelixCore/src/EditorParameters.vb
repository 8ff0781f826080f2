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
    Private _IsDataGridView As Boolean = False
    ''' <summary>Записи правятся в сетке: редактор - DataGridView (PageDataGrid сохраняет строку при уходе с неё).</summary>
    Public Property IsDataGridView As Boolean
        Get
            Return _IsDataGridView
        End Get
        Set(ByVal value As Boolean)
            _IsDataGridView = value
            If value Then Type = TypeEditor.DataGridView
        End Set
    End Property
    Public IsReadOnly As Boolean = True
End Class
