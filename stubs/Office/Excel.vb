' Stand-in for Microsoft Excel (the host program reached as CreateObject("Excel.Application")).
' Only the members the report and export code calls. A workbook is one sheet of cells kept in
' memory; Workbooks.Open reads and SaveAs/Save write it as plain text: one line a row, cells
' separated by ";" (quoted with "" when needed), UTF-8.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Namespace Excel

    <ComVisible(True), ProgId("Excel.Application")>
    Public Class Application
        Public Property Visible As Boolean
        Public Property WindowState As Object
        Public Property DisplayAlerts As Boolean = True
        Public Property AlertBeforeOverwriting As Boolean = True
        Public Property Caption As String = "Microsoft Excel"
        Public ReadOnly Property Workbooks As New Workbooks(Me)

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property ActiveWorkbook As Workbook
            Get
                Return Workbooks.Active
            End Get
        End Property

        Public ReadOnly Property ActiveSheet As Worksheet
            Get
                Return ActiveWorkbook.ActiveSheet
            End Get
        End Property

        Public ReadOnly Property ActiveCell As Range
            Get
                Return ActiveSheet.Selection
            End Get
        End Property

        Public Function Range(Cell1 As Object) As Range
            Return ActiveSheet.Range(Cell1)
        End Function

        Public Sub Quit()
            Workbooks.Close()
        End Sub
    End Class

    Public Class Workbooks
        Implements IEnumerable
        Private ReadOnly _app As Application
        Private ReadOnly _list As New List(Of Workbook)
        Friend Active As Workbook

        Friend Sub New(app As Application)
            _app = app
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property

        Public Function Add(Optional Template As Object = Nothing) As Workbook
            Dim wb As New Workbook(Me)
            If TypeOf Template Is String AndAlso File.Exists(CStr(Template)) Then wb.Load(CStr(Template))
            Return Attach(wb)
        End Function

        Public Function Open(Filename As String) As Workbook
            Dim wb As New Workbook(Me)
            wb.Load(Filename)
            wb.FullName = Filename
            Return Attach(wb)
        End Function

        Public Sub Close()
            _list.Clear()
            Active = Nothing
        End Sub

        Friend Sub Remove(wb As Workbook)
            _list.Remove(wb)
            If Active Is wb Then Active = If(_list.Count > 0, _list(_list.Count - 1), Nothing)
        End Sub

        Private Function Attach(wb As Workbook) As Workbook
            _list.Add(wb)
            Active = wb
            Return wb
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly _owner As Workbooks
        Public ReadOnly Property ActiveSheet As New Worksheet()
        Public Property FullName As String = ""
        Public Property Password As String = ""

        Friend Sub New(owner As Workbooks)
            _owner = owner
        End Sub

        Friend Sub Load(path As String)
            Dim r As Integer = 1
            For Each line In File.ReadAllLines(path, Encoding.UTF8)
                Dim c As Integer = 1
                For Each v In SplitLine(line)
                    If v <> "" Then ActiveSheet.SetValue(r, c, v)
                    c += 1
                Next
                r += 1
            Next
        End Sub

        ''' <summary>
        ''' FileFormat is ignored here, so every format gives the same text file, while Excel writes
        ''' the workbook in the requested format.
        ''' </summary>
        Public Sub SaveAs(Optional FileName As Object = Nothing, Optional FileFormat As Object = Nothing, Optional Password As Object = Nothing)
            If FileName IsNot Nothing Then Me.FullName = CStr(FileName)
            If Password IsNot Nothing Then Me.Password = CStr(Password)
            Save()
        End Sub

        Public Sub Save()
            Dim sb As New StringBuilder
            For Each row In ActiveSheet.Rows
                sb.AppendLine(String.Join(";", row.Select(Function(v) Quote(v))))
            Next
            File.WriteAllText(FullName, sb.ToString, New UTF8Encoding(True))
        End Sub

        Public Sub Close(Optional SaveChanges As Object = Nothing, Optional Filename As Object = Nothing, Optional RouteWorkbook As Object = Nothing)
            If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then SaveAs(Filename)
            _owner.Remove(Me)
        End Sub

        Private Shared Function Quote(v As Object) As String
            Dim s As String = If(v Is Nothing OrElse IsDBNull(v), "", v.ToString)
            If s.IndexOfAny({";"c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then s = """" & s.Replace("""", """""") & """"
            Return s
        End Function

        Private Shared Function SplitLine(line As String) As List(Of String)
            Dim res As New List(Of String), sb As New StringBuilder, q As Boolean = False
            Dim i As Integer = 0
            While i < line.Length
                Dim ch = line(i)
                If q Then
                    If ch = """"c AndAlso i + 1 < line.Length AndAlso line(i + 1) = """"c Then
                        sb.Append(ch) : i += 1
                    ElseIf ch = """"c Then
                        q = False
                    Else
                        sb.Append(ch)
                    End If
                ElseIf ch = """"c Then
                    q = True
                ElseIf ch = ";"c Then
                    res.Add(sb.ToString) : sb.Clear()
                Else
                    sb.Append(ch)
                End If
                i += 1
            End While
            res.Add(sb.ToString)
            Return res
        End Function
    End Class

    Public Class Worksheet
        ' Rows and cells from 1; a missing cell is empty.
        Friend ReadOnly Rows As New List(Of List(Of Object))
        Friend Selection As Range

        Friend Sub New()
            Selection = New Range(Me, 1, 1)
        End Sub

        Friend Function GetValue(r As Integer, c As Integer) As Object
            If r > Rows.Count OrElse c > Rows(r - 1).Count Then Return Nothing
            Return Rows(r - 1)(c - 1)
        End Function

        Friend Sub SetValue(r As Integer, c As Integer, v As Object)
            While Rows.Count < r : Rows.Add(New List(Of Object)) : End While
            Dim row = Rows(r - 1)
            While row.Count < c : row.Add(Nothing) : End While
            row(c - 1) = v
        End Sub

        Public Property Cells(RowIndex As Integer, ColumnIndex As Integer) As Object
            Get
                Return New Range(Me, RowIndex, ColumnIndex)
            End Get
            Set(value As Object)
                SetValue(RowIndex, ColumnIndex, value)
            End Set
        End Property

        ''' <summary>
        ''' Columns gives only cell A1 here, while in Excel it is the range of all columns of the
        ''' sheet.
        ''' </summary>
        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Me, 1, 1)
            End Get
        End Property

        ' "B12", "$B$12" or "B12:D20" (the range is taken from its first cell).
        Public Function Range(Cell1 As Object) As Range
            Dim a As String = CStr(Cell1).Split(":"c)(0).Replace("$", "").ToUpperInvariant
            Dim c As Integer = 0, i As Integer = 0
            While i < a.Length AndAlso a(i) >= "A"c AndAlso a(i) <= "Z"c
                c = c * 26 + (AscW(a(i)) - AscW("A"c) + 1)
                i += 1
            End While
            If c = 0 OrElse i = a.Length Then Throw New COMException("Exception from HRESULT: 0x800A03EC", &H800A03EC)
            Return New Range(Me, CInt(a.Substring(i)), c)
        End Function
    End Class

    Public Class Range
        Private ReadOnly _sheet As Worksheet
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        ''' <summary>
        ''' Each Range object gets its own new Font and nothing stores it with the cell, so a Bold
        ''' set through it is lost, while in Excel it formats the cell.
        ''' </summary>
        Public ReadOnly Property Font As New Font

        Friend Sub New(sheet As Worksheet, r As Integer, c As Integer)
            _sheet = sheet : Row = r : Column = c
        End Sub

        Public Property Value As Object
            Get
                Return _sheet.GetValue(Row, Column)
            End Get
            Set(v As Object)
                _sheet.SetValue(Row, Column, v)
            End Set
        End Property

        Public Property FormulaR1C1 As Object
            Get
                Dim v = Value
                Return If(v Is Nothing, "", v.ToString)
            End Get
            Set(v As Object)
                ' A formula string is stored as plain text here and never evaluated, while Excel
                ' enters it as a formula and shows its result.
                Value = v
            End Set
        End Property

        Public Sub [Select]()
            _sheet.Selection = Me
        End Sub

        ''' <summary>
        ''' AutoFit has an empty body here, while Excel resizes the columns or rows to fit their
        ''' contents.
        ''' </summary>
        Public Sub AutoFit()
        End Sub

        ' Copies the recordset's rows from its current position to its end, as Excel does.
        Public Function CopyFromRecordset(Data As Object, Optional MaxRows As Object = Nothing, Optional MaxColumns As Object = Nothing) As Integer
            Dim n As Integer = 0
            While Not Data.EOF AndAlso (MaxRows Is Nothing OrElse n < CInt(MaxRows))
                For i As Integer = 0 To Data.Fields.Count - 1
                    If MaxColumns IsNot Nothing AndAlso i >= CInt(MaxColumns) Then Exit For
                    _sheet.SetValue(Row + n, Column + i, Data.Fields(i).Value)
                Next
                n += 1
                Data.MoveNext()
            End While
            Return n
        End Function
    End Class

    Public Class Font
        Public Property Bold As Boolean
    End Class

End Namespace
