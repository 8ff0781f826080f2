Imports System.Data

''' <summary>
''' Параметры источника данных: запрос, соединение и заполненные по нему DataSet и MyAdapter.
''' </summary>
Public Class AdapterParameters
    Public SQL As String = ""
    Public ConnectionID As Integer = 0
    Public CommandType As CommandType = System.Data.CommandType.Text
    Public IsReadOnly As Boolean = True
    Public MainTable As String = ""
    Public MyMenu As Menus
    Public CurrentPosition As New Hashtable
    Public CurrentError As String = ""
    Public DataSet As DataSet
    Public MyAdapter As MyAdapter
End Class
