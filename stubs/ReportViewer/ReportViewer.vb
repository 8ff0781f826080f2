' Stand-in for Microsoft.Reporting.WinForms (the ReportViewer control, Microsoft Report Viewer
' runtime), a renderer that can't be had here. Only the members the report form calls. The
' report definition (.rdlc) is read for its name, data sets and parameters; Render gives the
' report's data in a plain form: ";"-separated cells for Excel, text for PDF, Word and the rest.
' The control shows the same text.
Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Text
Imports System.Xml.Linq

Namespace Microsoft.Reporting.WinForms

    Public Enum ProcessingMode
        Local = 0
        Remote = 1
    End Enum

    Public Class ReportViewer
        Inherits UserControl

        Private ReadOnly _text As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False, .Dock = DockStyle.Fill}
        Public Property ProcessingMode As ProcessingMode = ProcessingMode.Local
        Private _report As New LocalReport()

        Public ReadOnly Property LocalReport As LocalReport
            Get
                Return _report
            End Get
        End Property

        Public Sub New()
            Controls.Add(_text)
        End Sub

        Public Sub Reset()
            _report = New LocalReport()
            ProcessingMode = ProcessingMode.Local
            _text.Text = ""
        End Sub

        ' As the viewer does, a processing error is shown in the control, not thrown.
        Public Sub RefreshReport()
            Try
                _text.Text = Encoding.UTF8.GetString(LocalReport.Render("PDF")).TrimStart(ChrW(&HFEFF))
            Catch ex As Exception
                _text.Text = ex.Message
            End Try
        End Sub
    End Class

    Public Class LocalReport
        Public Property EnableHyperlinks As Boolean
        Public Property EnableExternalImages As Boolean
        Public ReadOnly Property DataSources As New ReportDataSourceCollection()
        Private ReadOnly _parameters As New List(Of ReportParameter)
        Private _resource As String
        Private _definition As XDocument

        ' The definition is the manifest resource of that name in a loaded assembly.
        Public Property ReportEmbeddedResource As String
            Get
                Return _resource
            End Get
            Set(value As String)
                _resource = value
                _definition = Nothing
                For Each a In AppDomain.CurrentDomain.GetAssemblies()
                    If a.IsDynamic OrElse Not a.GetManifestResourceNames().Contains(value) Then Continue For
                    Using s = a.GetManifestResourceStream(value)
                        _definition = XDocument.Load(s)
                    End Using
                    Exit For
                Next
            End Set
        End Property

        Private Function Definition() As XDocument
            If _definition Is Nothing Then Throw New InvalidOperationException("Не задано определение отчета '" & _resource & "'.")
            Return _definition
        End Function

        Private Function Declared(kind As String) As IEnumerable(Of String)
            Return Definition().Descendants().Where(Function(e) e.Name.LocalName = kind).Select(Function(e) CStr(e.Attribute("Name")))
        End Function

        Public Sub SetParameters(parameters As IEnumerable(Of ReportParameter))
            For Each p In parameters
                If Not Declared("ReportParameter").Contains(p.Name) Then
                    Throw New ArgumentException("Попытка задать параметр отчета '" & p.Name & "', который не определен в этом отчете.")
                End If
                _parameters.RemoveAll(Function(x) x.Name = p.Name)
                _parameters.Add(p)
            Next
        End Sub

        Friend Function Render(format As String) As Byte()
            Return Render(format, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
        End Function

        Public Function Render(format As String, deviceInfo As String, ByRef mimeType As String, ByRef encoding As String, ByRef fileNameExtension As String, ByRef streams As String(), ByRef warnings As Warning()) As Byte()
            Dim excel = String.Equals(format, "Excel", StringComparison.OrdinalIgnoreCase)
            Dim sep = If(excel, ";", vbTab)
            Dim sb As New StringBuilder
            Dim title = Path.GetFileNameWithoutExtension(_resource)
            sb.AppendLine(title.Substring(title.LastIndexOf("."c) + 1))
            For Each p In _parameters
                sb.AppendLine(p.Name & sep & String.Join(", ", p.Values))
            Next
            For Each name In Declared("DataSet")
                Dim ds = DataSources.FirstOrDefault(Function(d) d.Name = name)
                If ds Is Nothing Then Throw New InvalidOperationException("Не предоставлен экземпляр источника данных для '" & name & "'.")
                Dim t = TryCast(ds.Value, DataTable)
                If t Is Nothing Then Continue For
                sb.AppendLine()
                sb.AppendLine(String.Join(sep, t.Columns.Cast(Of DataColumn).Select(Function(c) Cell(c.ColumnName, excel))))
                For Each r As DataRow In t.Rows
                    sb.AppendLine(String.Join(sep, r.ItemArray.Select(Function(v) Cell(If(IsDBNull(v), "", v.ToString), excel))))
                Next
            Next
            Select Case format.ToUpperInvariant
                Case "EXCEL" : mimeType = "application/vnd.ms-excel" : fileNameExtension = "xls"
                Case "WORD" : mimeType = "application/msword" : fileNameExtension = "doc"
                Case "PDF" : mimeType = "application/pdf" : fileNameExtension = "pdf"
                Case Else : mimeType = "text/plain" : fileNameExtension = "txt"
            End Select
            encoding = "utf-8"
            streams = New String() {}
            warnings = New Warning() {}
            Return New UTF8Encoding(True).GetPreamble().Concat(System.Text.Encoding.UTF8.GetBytes(sb.ToString)).ToArray()
        End Function

        Private Shared Function Cell(s As String, excel As Boolean) As String
            s = s.Replace(vbCrLf, vbLf)
            If excel AndAlso s.IndexOfAny({";"c, """"c, ControlChars.Lf}) >= 0 Then Return """" & s.Replace("""", """""") & """"
            Return If(excel, s, s.Replace(vbTab, " ").Replace(vbLf, " "))
        End Function
    End Class

    Public Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object

        Public Sub New(name As String, dataSourceValue As Object)
            Me.Name = name
            Value = dataSourceValue
        End Sub
    End Class

    Public NotInheritable Class ReportDataSourceCollection
        Inherits Collection(Of ReportDataSource)
    End Class

    Public Class ReportParameter
        Public Property Name As String
        Public ReadOnly Property Values As New List(Of String)

        Public Sub New(name As String, value As String)
            Me.Name = name
            Values.Add(value)
        End Sub
    End Class

    Public NotInheritable Class Warning
    End Class

    Public Class SubreportProcessingEventArgs
        Inherits EventArgs
        Public ReadOnly Property DataSources As New ReportDataSourceCollection()
        Public ReadOnly Property DataSourceNames As IList(Of String)

        Public Sub New(dataSourceNames As IList(Of String))
            Me.DataSourceNames = dataSourceNames
        End Sub
    End Class

End Namespace
