' Opens an ADO recordset through late-bound COM objects and later closes it. OpenRecordset looks
' up a connection string by ID, opens a dedicated connection, runs either SQL text or a stored
' procedure, and returns a keyset, server-side recordset. It returns Nothing after reporting an
' error. CloseRecordset expects such a recordset: it closes the recordset, then the connection it
' reads back from it, and releases the COM object.
Imports System
Imports System.Data
Imports System.Runtime.InteropServices

Public Class ReportADODB
    Shared adStateOpen As Integer = 1
    Shared adUseServer As Integer = 2
    Shared adUseClient As Integer = 3
    Shared adOpenForwardOnly As Integer = 0
    Shared adOpenKeyset As Integer = 1
    Public Shared Function OpenRecordset(ByVal QuerySQL As String, ByVal ConnectionID As Integer) As Object
        On Error GoTo Err_
        Dim cn, cm, rst As Object
        Dim adoCmdText, adoCmdStoredProc As Integer
        adoCmdText = 1
        adoCmdStoredProc = 4
        'Создаём объекты классов
        cn = CreateObject("ADODB.Connection")
        cm = CreateObject("ADODB.Command")
        rst = CreateObject("ADODB.Recordset")
        'Задаём свойства объектов
        cn.ConnectionString = galdelix.Core.INIT.ConnectionString(ConnectionID).ConnectionString
        cn.Open
        cm.ActiveConnection = cn
        ' Any query containing "SELECT " anywhere, in any case, runs as SQL text, e.g. "select *
        ' from t". Anything else is treated as a stored procedure name, e.g. "usp_List".
        If InStr(QuerySQL, "SELECT ", CompareMethod.Text) > 0 Then
            cm.CommandText = QuerySQL
            cm.CommandType = adoCmdText
        Else
            cm.CommandText = QuerySQL
            cm.CommandType = adoCmdStoredProc
        End If
        rst.CursorType = adOpenKeyset       'переместление по набору записей
        rst.CursorLocation = adUseServer    'расположение курсора: на сервере
        rst.open(cm)                        'открываем курсор
        OpenRecordset = rst               'как результат получим набор записей
        Exit Function
' The error path shows the message, closes the connection only if it got opened, and returns
' Nothing, so callers must check for Nothing before use.
Err_:       MsgBox(Err.Description)
        If Not cn Is Nothing AndAlso cn.State = adStateOpen Then cn.Close()
        OpenRecordset = Nothing
    End Function
    Public Shared Sub CloseRecordset(ByVal rst As Object)
        Try
            'Если набор записей ещё открыт
            If Not rst Is Nothing Then
                If rst.State = adStateOpen Then
                    ' The connection is read before rst.Close so that the connection OpenRecordset
                    ' created for this recordset can be closed too.
                    Dim cn As Object = rst.ActiveConnection
                    rst.Close                       'закрываем его
                    If Not cn Is Nothing AndAlso cn.State = adStateOpen Then cn.Close()
                    Marshal.ReleaseComObject(rst)   'Освобождаем СОМ-объект
                End If
            End If
        Catch ex As Exception
        End Try
        rst = Nothing                           'Очищаем переменную
    End Sub
End Class
