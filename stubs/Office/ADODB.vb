' Stand-in for ADODB (Microsoft ActiveX Data Objects: CreateObject("ADODB.Connection"),
' "ADODB.Command", "ADODB.Recordset"). Only the members the report code calls. It does the real
' work through ADO.NET: the connection string (an OLE DB string, "Provider=...") goes to the
' System.Data.OleDb provider that the program uses (the OLE DB stand-in where the program has
' one), and the recordset holds the rows and fields the command returns.
Imports System.Data.Common
Imports System.Runtime.InteropServices

Namespace ADODB

    <ComVisible(True), ProgId("ADODB.Connection")>
    Public Class Connection
        Public Property ConnectionString As String = ""
        Friend Db As DbConnection

        ' adStateClosed = 0, adStateOpen = 1
        Public ReadOnly Property State As Integer
            Get
                Return If(Db IsNot Nothing AndAlso Db.State = ConnectionState.Open, 1, 0)
            End Get
        End Property

        ''' <summary>
        ''' UserID, Password and Options are ignored in this stub, while ADO passes the user and
        ''' password to the provider when it opens the connection.
        ''' </summary>
        Public Sub Open(Optional ConnectionString As String = "", Optional UserID As Object = Nothing, Optional Password As Object = Nothing, Optional Options As Object = Nothing)
            If ConnectionString <> "" Then Me.ConnectionString = ConnectionString
            Db = GetFactory().CreateConnection()
            Db.ConnectionString = Me.ConnectionString
            Db.Open()
        End Sub

        Public Sub Close()
            ' Closing a connection that is not open does nothing here, while ADO raises the
            ' "object is closed" error (3704).
            If Db IsNot Nothing Then Db.Close()
            Db = Nothing
        End Sub

        ' The program's own DbProviderFactories (the OLE DB stand-in declares one in the
        ' assemblies that link it) if one is loaded, else the framework's.
        Private Shared Function GetFactory() As DbProviderFactory
            Const name As String = "System.Data.OleDb"
            Dim own = GetType(DbProviderFactories)
            For Each a In AppDomain.CurrentDomain.GetAssemblies()
                If a Is own.Assembly OrElse a.IsDynamic Then Continue For
                Dim t = a.GetType(own.FullName, False)
                If t IsNot Nothing Then Return CType(t.GetMethod("GetFactory", {GetType(String)}).Invoke(Nothing, {name}), DbProviderFactory)
            Next
            Return DbProviderFactories.GetFactory(name)
        End Function
    End Class

    <ComVisible(True), ProgId("ADODB.Command")>
    Public Class Command
        Public Property ActiveConnection As Object
        Public Property CommandText As String = ""
        ' adCmdText = 1, adCmdTable = 2, adCmdStoredProc = 4, adCmdUnknown = 8
        Public Property CommandType As Integer = 8

        Friend Function CreateDbCommand() As DbCommand
            Dim cn = TryCast(ActiveConnection, Connection)
            If cn Is Nothing Then
                cn = New Connection()
                cn.Open(CStr(ActiveConnection))
            End If
            Dim cmd = cn.Db.CreateCommand()
            cmd.CommandText = CommandText
            Select Case CommandType
                Case 2 : cmd.CommandType = System.Data.CommandType.TableDirect
                Case 4 : cmd.CommandType = System.Data.CommandType.StoredProcedure
                Case Else : cmd.CommandType = System.Data.CommandType.Text
            End Select
            Return cmd
        End Function
    End Class

    <ComVisible(True), ProgId("ADODB.Recordset")>
    Public Class Recordset
        ' adOpenForwardOnly = 0, adOpenKeyset = 1; adUseServer = 2, adUseClient = 3
        Public Property CursorType As Integer = 0
        Public Property CursorLocation As Integer = 2
        Public Property LockType As Integer = 1
        Public Property ActiveConnection As Object
        Public ReadOnly Property Fields As New Fields(Me)
        Friend Rows As New List(Of Object())
        Friend Position As Integer
        Private _open As Boolean

        Public Sub Open(Optional Source As Object = Nothing, Optional ActiveConnection As Object = Nothing, Optional CursorType As Object = Nothing, Optional LockType As Object = Nothing, Optional Options As Object = Nothing)
            Dim cm = TryCast(Source, Command)
            If cm Is Nothing Then
                cm = New Command With {.ActiveConnection = ActiveConnection, .CommandText = CStr(Source)}
                If Options IsNot Nothing AndAlso Not TypeOf Options Is System.Reflection.Missing Then cm.CommandType = CInt(Options)
            End If
            Me.ActiveConnection = cm.ActiveConnection
            ' The LockType argument is never stored here, unlike ADO, which sets the recordset's
            ' LockType from it.
            If CursorType IsNot Nothing AndAlso Not TypeOf CursorType Is System.Reflection.Missing Then Me.CursorType = CInt(CursorType)
            Fields.Names.Clear() : Rows.Clear() : Position = 0
            Using cmd = cm.CreateDbCommand(), r = cmd.ExecuteReader()
                For i = 0 To r.FieldCount - 1
                    Fields.Names.Add(r.GetName(i))
                Next
                While r.Read()
                    Dim row(r.FieldCount - 1) As Object
                    r.GetValues(row)
                    Rows.Add(row)
                End While
            End Using
            _open = True
        End Sub

        ' adStateClosed = 0, adStateOpen = 1
        Public ReadOnly Property State As Integer
            Get
                Return If(_open, 1, 0)
            End Get
        End Property

        ' adRecOK = 0
        Public ReadOnly Property Status As Integer
            Get
                If Not _open Then Throw New COMException("Операция не допускается, если объект закрыт.", &H800A0E78)
                Return 0
            End Get
        End Property

        ' A forward-only server cursor can't count its rows: -1, as ADO gives.
        Public ReadOnly Property RecordCount As Integer
            Get
                If Not _open Then Throw New COMException("Операция не допускается, если объект закрыт.", &H800A0E78)
                Return If(CursorType = 0 AndAlso CursorLocation <> 3, -1, Rows.Count)
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                ' On a closed recordset EOF gives True here, because Close empties Rows, while ADO
                ' raises the "object is closed" error (3704).
                Return Position >= Rows.Count
            End Get
        End Property

        Public ReadOnly Property BOF As Boolean
            Get
                Return Position < 0 OrElse Rows.Count = 0
            End Get
        End Property

        Public Sub MoveNext()
            If EOF Then Throw New COMException("Текущая запись удалена или указывает на конец или начало файла.", &H800A0BCD)
            Position += 1
        End Sub

        Public Sub MoveFirst()
            Position = 0
        End Sub

        Public Sub Close()
            If Not _open Then Throw New COMException("Операция не допускается, если объект закрыт.", &H800A0E78)
            _open = False
            Rows.Clear()
        End Sub
    End Class

    Public Class Fields
        Implements IEnumerable
        Private ReadOnly _rs As Recordset
        Friend ReadOnly Names As New List(Of String)

        Friend Sub New(rs As Recordset)
            _rs = rs
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Names.Count
            End Get
        End Property

        ' By position or by name (any case), as ADO takes it.
        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                Dim i As Integer
                If TypeOf Index Is String Then
                    i = Names.FindIndex(Function(n) String.Equals(n, CStr(Index), StringComparison.OrdinalIgnoreCase))
                Else
                    i = CInt(Index)
                End If
                If i < 0 OrElse i >= Names.Count Then Throw New COMException("Не удается найти объект в семействе, соответствующем требуемому имени или порядковому номеру.", &H800A0CC1)
                Return New Field(_rs, i, Names(i))
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Enumerable.Range(0, Names.Count).Select(Function(i) New Field(_rs, i, Names(i))).GetEnumerator()
        End Function
    End Class

    Public Class Field
        Private ReadOnly _rs As Recordset
        Private ReadOnly _i As Integer
        Public ReadOnly Property Name As String

        Friend Sub New(rs As Recordset, i As Integer, name As String)
            _rs = rs : _i = i : Me.Name = name
        End Sub

        Public ReadOnly Property Value As Object
            Get
                If _rs.EOF OrElse _rs.BOF Then Throw New COMException("Текущая запись удалена или указывает на конец или начало файла.", &H800A0BCD)
                Return _rs.Rows(_rs.Position)(_i)
            End Get
        End Property
    End Class

End Namespace
