' Stand-in for Microsoft Word (the host program reached as CreateObject("Word.Application")).
' Only the members the report code calls. A document is plain text kept as lines: a bookmark is
' written [[Name]] in the template, a table row is a line whose cells are separated by tabs.
' SaveAs writes the text (bookmarks left unfilled are dropped), UTF-8.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Word

    <ComVisible(True), ProgId("Word.Application")>
    Public Class Application
        Public Property Visible As Boolean
        Public Property WindowState As Object
        Public ReadOnly Property Documents As Documents
        Public ReadOnly Property Selection As Selection

        Public Sub New()
            Documents = New Documents(Me)
            Selection = New Selection(Me)
        End Sub

        Public ReadOnly Property ActiveDocument As Document
            Get
                Return Documents.Active
            End Get
        End Property

        ''' <summary>
        ''' SaveChanges is ignored in this stub and only the active document is dropped, while Word
        ''' itself quits and saves or discards changes as SaveChanges says.
        ''' </summary>
        Public Sub Quit(Optional SaveChanges As Object = Nothing)
            Documents.Active = Nothing
        End Sub
    End Class

    Public Class Documents
        Private ReadOnly _app As Application
        Friend Active As Document

        Friend Sub New(app As Application)
            _app = app
        End Sub

        Public Function Add(Optional Template As Object = Nothing) As Document
            Active = New Document(_app)
            If Template IsNot Nothing Then Active.Lines.AddRange(File.ReadAllLines(CStr(Template), Encoding.UTF8))
            Return Active
        End Function
    End Class

    Public Class Document
        Friend ReadOnly App As Application
        Friend ReadOnly Lines As New List(Of String)
        Public ReadOnly Property Bookmarks As New Bookmarks(Me)
        Public ReadOnly Property Fields As New Fields()
        Public Property FullName As String = ""
        Public Property ProtectionType As Integer = -1
        Friend ProtectPassword As String

        Friend Sub New(app As Application)
            Me.App = app
        End Sub

        ''' <summary>
        ''' FileFormat is ignored in this stub and plain text is always written, while Word picks
        ''' the file format from it.
        ''' </summary>
        Public Sub SaveAs(Optional FileName As Object = Nothing, Optional FileFormat As Object = Nothing)
            FullName = CStr(FileName)
            Dim text = String.Join(vbCrLf, Lines.Select(Function(l) Regex.Replace(l, "\[\[[^\]]*\]\]", "")))
            File.WriteAllText(FullName, text & vbCrLf, New UTF8Encoding(True))
        End Sub

        ''' <summary>
        ''' Protection is only recorded in this stub: nothing is locked afterwards and NoReset is
        ''' ignored, unlike Word, which enforces the protection.
        ''' </summary>
        Public Sub Protect(Type As Object, Optional NoReset As Object = Nothing, Optional Password As Object = Nothing)
            ProtectionType = CInt(Type)
            ProtectPassword = CStr(Password)
        End Sub

        ' Line and cell of a bookmark, or line -1.
        Friend Function Find(name As String, ByRef cell As Integer) As Integer
            Dim mark = "[[" & name & "]]"
            For i = 0 To Lines.Count - 1
                If Lines(i).IndexOf(mark, StringComparison.OrdinalIgnoreCase) >= 0 Then
                    Dim cells = Lines(i).Split(ControlChars.Tab)
                    cell = Array.FindIndex(cells, Function(c) c.IndexOf(mark, StringComparison.OrdinalIgnoreCase) >= 0)
                    Return i
                End If
            Next
            Return -1
        End Function
    End Class

    Public Class Bookmarks
        Private ReadOnly _doc As Document

        Friend Sub New(doc As Document)
            _doc = doc
        End Sub

        Public Function Exists(Name As String) As Boolean
            Return _doc.Find(Name, 0) >= 0
        End Function

        ''' <summary>
        ''' Index is always read as a name in this stub, so a number looks for a bookmark with that
        ''' name, while Word also accepts a position.
        ''' </summary>
        Default Public ReadOnly Property Item(Index As Object) As Bookmark
            Get
                If Not Exists(CStr(Index)) Then Throw New COMException("Запрашиваемый номер семейства не существует.", &H800A1735)
                Return New Bookmark(_doc, CStr(Index))
            End Get
        End Property
    End Class

    Public Class Bookmark
        Private ReadOnly _doc As Document
        Public ReadOnly Property Name As String
        Public ReadOnly Property Range As Range

        Friend Sub New(doc As Document, name As String)
            _doc = doc : Me.Name = name
            Range = New Range(doc, name)
        End Sub

        Public Sub [Select]()
            Dim cell As Integer
            Dim line = _doc.Find(Name, cell)
            _doc.App.Selection.Line = line
            _doc.App.Selection.Cell = cell
        End Sub
    End Class

    ' Setting Text replaces the bookmark (Word drops a bookmark whose text is replaced).
    Public Class Range
        Private ReadOnly _doc As Document
        Private ReadOnly _name As String

        Friend Sub New(doc As Document, name As String)
            _doc = doc : _name = name
        End Sub

        Public Property Text As String
            Get
                ' Always empty in this stub, while Word returns the text of the range.
                Return ""
            End Get
            Set(value As String)
                Dim i = _doc.Find(_name, 0)
                If i < 0 Then Return
                Dim mark = "[[" & _name & "]]"
                Dim p = _doc.Lines(i).IndexOf(mark, StringComparison.OrdinalIgnoreCase)
                _doc.Lines(i) = _doc.Lines(i).Remove(p, mark.Length).Insert(p, value)
            End Set
        End Property
    End Class

    Public Class Fields
        ''' <summary>
        ''' Updates nothing in this stub and returns 0, while Word recalculates the fields.
        ''' </summary>
        Public Function Update() As Integer
            Return 0
        End Function
    End Class

    ' Word's selection: the table row (line) and cell it stands in.
    Public Class Selection
        Private ReadOnly _app As Application
        Friend Line As Integer
        Friend Cell As Integer

        Friend Sub New(app As Application)
            _app = app
        End Sub

        Friend ReadOnly Property Doc As Document
            Get
                Return _app.ActiveDocument
            End Get
        End Property

        ' Inserts rows above the selected row, as many cells as it has; the first new row is selected.
        Public Sub InsertRows(Optional NumRows As Object = 1)
            Dim cells = Doc.Lines(Line).Split(ControlChars.Tab).Length
            For i = 1 To CInt(NumRows)
                Doc.Lines.Insert(Line, New String(ControlChars.Tab, cells - 1))
            Next
            If CInt(NumRows) > 0 Then Cell = 0
        End Sub

        ''' <summary>
        ''' Replaces the whole text of the current cell in this stub, while Word inserts the text at
        ''' the insertion point.
        ''' </summary>
        Public Sub TypeText(Text As String)
            If Line < 0 OrElse Line >= Doc.Lines.Count Then Return
            Dim cells = Doc.Lines(Line).Split(ControlChars.Tab)
            If Cell < cells.Length Then cells(Cell) = Text
            Doc.Lines(Line) = String.Join(vbTab, cells)
        End Sub

        ' Unit 12 (wdCell): to the next cell, on to the next row after the last one.
        Public Function MoveRight(Optional Unit As Object = 1, Optional Count As Object = 1, Optional Extend As Object = Nothing) As Integer
            If CInt(Unit) <> 12 Then Return 0
            For i = 1 To CInt(Count)
                Cell += 1
                If Line < Doc.Lines.Count AndAlso Cell >= Doc.Lines(Line).Split(ControlChars.Tab).Length Then
                    Line += 1 : Cell = 0
                End If
            Next
            Return CInt(Count)
        End Function
    End Class

End Namespace
