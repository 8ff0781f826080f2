Imports System.Windows.Forms

''' <summary>
''' Заполняет ComboBox списком соединений SET_ConnectionStrings: значение - ConnectionID, отображение - Caption.
''' </summary>
Public Class Cbox
    ''' <summary>
    ''' Tag is not used. Each call rebuilds the list from INIT.AllConnectionStrings and replaces any
    ''' earlier DataSource.
    ''' </summary>
    Public Sub FILL(ByVal cb As ComboBox, Optional ByVal Tag As String = "ConnectionString")
        Dim ar As New List(Of CboxArray)
        For Each cs As ConnectionStrings In INIT.AllConnectionStrings
            ' A connection whose ConnectionID is "0" is left out of the list.
            If cs.ConnectionID <> "0" Then ar.Add(New CboxArray(cs.ConnectionID, cs.Caption))
        Next
        cb.DisplayMember = "Display"
        cb.ValueMember = "Value"
        cb.DataSource = ar
    End Sub
End Class
