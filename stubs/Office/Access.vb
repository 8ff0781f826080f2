' Stand-in for Microsoft Access (the host program reached as CreateObject("Access.Application")).
' Only the members the report code calls. It opens nothing: every call to open or close an
' object is noted as a line in "<database name>.access.log" (galdelix_Interface_1.mdb gives
' galdelix_Interface_1.access.log: the program takes any *_Interface_*.md* as its interface database)
' next to the database it was asked to open.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Namespace Access

    <ComVisible(True), ProgId("Access.Application")>
    Public Class Application
        Public Property Visible As Boolean
        Public Property UserControl As Boolean
        Public ReadOnly Property Forms As New Forms()
        Public ReadOnly Property DoCmd As DoCmd
        Public ReadOnly Property CurrentProject As New CurrentProject()
        Friend Database As String

        Public Sub New()
            DoCmd = New DoCmd(Me)
        End Sub

        ''' <summary>
        ''' RunCommand has an empty body here, while Access carries out the given built-in command.
        ''' </summary>
        Public Sub RunCommand(Command As Integer)
        End Sub

        Public Sub OpenCurrentDatabase(filepath As String, Optional Exclusive As Boolean = False, Optional bstrPassword As String = "")
            If Not File.Exists(filepath) Then Throw New COMException("Не удается найти файл '" & filepath & "'.", &H800A0A9F)
            Database = filepath
            Note("OpenCurrentDatabase", filepath, "Exclusive=" & Exclusive)
        End Sub

        Public Sub Quit(Optional [Option] As Object = Nothing)
            If Database <> "" Then Note("Quit", "", "")
            Database = Nothing
        End Sub

        Friend Sub Note(action As String, name As String, args As String)
            If Database = "" Then Throw New COMException("Данное действие не может быть выполнено, пока нет открытой базы данных.", &H800A07FE)
            File.AppendAllText(IO.Path.ChangeExtension(Database, ".access.log"), Now.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & action & vbTab & name & vbTab & args & vbLf, New UTF8Encoding(False))
        End Sub
    End Class

    Public Class DoCmd
        Private ReadOnly _app As Application

        Friend Sub New(app As Application)
            _app = app
        End Sub

        Private Shared Function S(v As Object) As String
            Return If(v Is Nothing OrElse TypeOf v Is System.Reflection.Missing, "", v.ToString)
        End Function

        Public Sub OpenReport(ReportName As String, Optional View As Object = Nothing, Optional FilterName As Object = Nothing, Optional WhereCondition As Object = Nothing, Optional WindowMode As Object = Nothing, Optional OpenArgs As Object = Nothing)
            _app.Note("OpenReport", ReportName, "View=" & S(View) & vbTab & "Where=" & S(WhereCondition) & vbTab & "WindowMode=" & S(WindowMode))
        End Sub

        Public Sub OpenForm(FormName As String, Optional View As Object = Nothing, Optional FilterName As Object = Nothing, Optional WhereCondition As Object = Nothing, Optional DataMode As Object = Nothing, Optional WindowMode As Object = Nothing, Optional OpenArgs As Object = Nothing)
            _app.Note("OpenForm", FormName, "View=" & S(View) & vbTab & "Where=" & S(WhereCondition) & vbTab & "DataMode=" & S(DataMode))
            _app.Forms.List.Add(New Form With {.Name = FormName})
        End Sub

        Public Sub OpenQuery(QueryName As String, Optional View As Object = Nothing, Optional DataMode As Object = Nothing)
            _app.Note("OpenQuery", QueryName, "View=" & S(View))
        End Sub

        Public Sub OpenTable(TableName As String, Optional View As Object = Nothing, Optional DataMode As Object = Nothing)
            _app.Note("OpenTable", TableName, "View=" & S(View))
        End Sub

        Public Sub Close(Optional ObjectType As Object = Nothing, Optional ObjectName As Object = Nothing, Optional Save As Object = Nothing)
            _app.Note("Close", S(ObjectName), "ObjectType=" & S(ObjectType))
            _app.Forms.List.RemoveAll(Function(f) f.Name = S(ObjectName))
        End Sub
    End Class

    Public Class Forms
        Friend ReadOnly List As New List(Of Form)

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As Form
            Get
                ' A form name that is not in the list makes List.First throw an
                ' InvalidOperationException here, while Access raises a COM error saying that it
                ' can't find the form.
                If TypeOf Index Is String Then Return List.First(Function(f) f.Name = CStr(Index))
                Return List(CInt(Index))
            End Get
        End Property
    End Class

    Public Class Form
        Public Property Name As String
    End Class

    Public Class CurrentProject
        ' Reports are not kept, so none is loaded.
        Public ReadOnly Property AllReports As New List(Of AccessObject)
    End Class

    Public Class AccessObject
        Public Property Name As String
        Public Property IsLoaded As Boolean
    End Class

End Namespace
