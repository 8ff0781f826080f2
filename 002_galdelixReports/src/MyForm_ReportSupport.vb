' Builds a report form. The constructor fills ReportsList and binds its captions to the chooser
' combo box. Choosing an entry calls OpenReport, which loads the embedded RDLC definition and
' feeds it one table from LoadReportData through GetDataset. The export buttons render the loaded
' local report into the user's documents folder and open the file. The e-mail button exports a PDF
' and attaches it through COM automation, or opens a mailto link instead. ReportsList is the
' shared state: combo values, OpenReport and LoadReportData all use its integer keys, so
' AddListReports must run before the combo box is bound.
Imports System.Data.Common
Imports Microsoft.reporting.WinForms
Imports galdelix.Core
Public Class MyForm_ReportSupport
#Region "Core"
    ''' <summary>
    ''' Report ID to ReportData. Keys are Integers, and the combo box carries them as strings that
    ''' CInt turns back into IDs.
    ''' </summary>
    Public ReportsList As New Hashtable
    Private _ReportName As String
    ''' <summary>
    ''' Default indexed property giving the export file name. For example, with product name "App",
    ''' combo text "Notes" and ext ".pdf", it returns "App_notes.pdf".
    ''' </summary>
    Default Public ReadOnly Property ReportName(ext As String) As String
        Get
            Return Application.ProductName & "_" & ComboBoxChooseReport.Text.ToLower & ext
        End Get
    End Property
    ''' <summary>
    ''' Derived forms can override this to register more reports. Key 1 is special-cased in
    ''' LoadReportData and OpenReport, so its empty ReportSQL is never read. Hashtable.Add throws on
    ''' a duplicate key, and the constructor's Catch then leaves the combo box unbound.
    ''' </summary>
    Public Overridable Sub AddListReports()
        ReportsList.Add(1, New ReportData("Техническое задание", "Notes", "galdelix.Reports.Техническое задание.rdlc"))
    End Sub
    Sub New()
        Try
            InitializeComponent()
            AddListReports()
            ComboBoxChooseReport.Items.Clear()
            Dim iCbBox As Integer
            Dim dtCbBox1 As New List(Of CboxArray)
            ' Hashtable enumeration order is not insertion order, so the combo box may list
            ' reports in a different order than they were added.
            For Each iCbBox In ReportsList.Keys
                Dim Data As ReportData = CType(ReportsList.Item(iCbBox), ReportData)
                dtCbBox1.Add(New CboxArray(CStr(iCbBox), Data.ParamCaption))
            Next
            With ComboBoxChooseReport
                .DisplayMember = "Display"
                .ValueMember = "Value"
                ' DataSource is set after DisplayMember and ValueMember, so the first bind already
                ' reads each CboxArray's Display and Value members.
                .DataSource = dtCbBox1
            End With
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try
    End Sub

    Private Sub Form_OpenReports_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AddHandler ComboBoxChooseReport.SelectedIndexChanged, AddressOf ComboBoxChooseReport_SelectedIndexChanged
        ' Под Mono список при показе формы не меняет выбор: отчет, выбранный в списке, строится здесь.
        ComboBoxChooseReport_SelectedIndexChanged(Nothing, Nothing)
    End Sub
    Private Sub ComboBox_Records_SelectedIndexChanged(sender As Object, e As EventArgs)
        If Me.Visible Then ComboBoxChooseReport_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Any SQL, command type and connection ID are passed to MyAdapter. If it yields no adapter, an
    ''' empty DataSet with zero tables comes back, which LoadReportData reports as "no data". Any
    ''' exception shows a message box and returns Nothing.
    ''' </summary>
    Function GetDataset(ByVal SQL As String, Optional ByVal CommandType1 As CommandType = CommandType.Text, Optional ByVal ConnectionID As Integer = 0) As DataSet
        Try
            Dim DataSetViews As New DataSet
            Dim Adapter As New MyAdapter
            Dim da As DbDataAdapter = Adapter.GetDbDataAdapter(SQL, CommandType1, ConnectionID, True)
            If Not da Is Nothing Then
                da.Fill(DataSetViews)
                da.Dispose()
            End If
            Return DataSetViews
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Gets the single table a report is bound to. ID 1 uses a fixed query. Other IDs use their
    ''' ReportData.ReportSQL, and an unknown ID or empty SQL returns Nothing without querying. Every
    ''' failure path also returns Nothing.
    ''' </summary>
    Private Function LoadReportData(SubReportID As Integer) As DataTable
        Dim DS1 As DataSet = Nothing
        Dim SQL As String = ""
        Try
            If SubReportID = 1 Then
                SQL = String.Format("SELECT * FROM [Отчет_Техническое_задание_qry]")
            Else
                If ReportsList.ContainsKey(SubReportID) Then
                    Dim data As ReportData = CType(ReportsList.Item(SubReportID), ReportData)
                    SQL = data.ReportSQL
                    If SQL = "" Then
                        Return Nothing
                    End If
                Else
                    Return Nothing
                End If
            End If
            ' The query runs against whatever connection INIT.CurrentMenu holds when the report
            ' opens.
            Dim ConnectionID As Integer = INIT.CurrentMenu.ConnectionID
            DS1 = GetDataset(SQL, CommandType.Text, ConnectionID)
            If DS1 Is Nothing Then
                MsgBox("Данные не определены!" & INIT.ErrorText, MsgBoxStyle.Critical)
                Return Nothing
            End If
            If DS1.Tables.Count = 0 Then
                MsgBox("Нет данных. Проверьте соединение и запрос: " & SQL & "." & INIT.ErrorText, MsgBoxStyle.Critical, "Form_OpenReports.LoadForumData")
                Return Nothing
            End If
            Return DS1.Tables(0)
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "MyForm_ReportSupport.LoadForumData")
        Finally
            If Not DS1 Is Nothing Then DS1.Dispose()
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' The Visible check skips the SelectedIndexChanged raised while the constructor binds the
    ''' combo box, before the form is shown. When nothing is selected, SelectedValue is Nothing,
    ''' CInt gives 0, and the 0 is mapped to report 1.
    ''' </summary>
    Private Sub ComboBoxChooseReport_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxChooseReport.SelectedIndexChanged
        If Me.Visible Then
            Dim ReportID As Integer = CInt(ComboBoxChooseReport.SelectedValue)
            If ReportID = 0 Then ReportID = 1
            OpenReport(ReportID)
        End If
    End Sub
    Private Sub ComboBox_month_SelectedIndexChanged(sender As Object, e As EventArgs)
        If Me.Visible Then ComboBoxChooseReport_SelectedIndexChanged(Nothing, Nothing)
    End Sub


    Public Sub OpenReport(ReportID As Integer)
        ' Keeps the combo box in step when OpenReport is called directly. It only assigns when the
        ' value differs, because the assignment can raise SelectedIndexChanged and reopen the
        ' report.
        If ComboBoxChooseReport.SelectedValue <> ReportID Then
            ComboBoxChooseReport.SelectedValue = ReportID
        End If
        ' Reset clears the previous report's definition and parameters, so switching reports does
        ' not keep the old parameter values or data sources.
        ReportViewer1.Reset()
        ReportViewer1.LocalReport.DataSources.Clear()
        ReportViewer1.ProcessingMode = ProcessingMode.Local
        ReportViewer1.LocalReport.EnableHyperlinks = True
        If ReportID > 0 Then
            Dim Data As ReportData = CType(ReportsList.Item(ReportID), ReportData)
            ReportViewer1.LocalReport.ReportEmbeddedResource = Data.ReportFile
            ReportViewer1.LocalReport.EnableExternalImages = True
            If ReportID = 1 Then
                Dim ImagePath As String
                ' The first logo file that exists wins, so Logo_300.png is preferred over
                ' Logo_400.png. If neither exists, the parameter is not set.
                For Each FileName As String In {"Logo_300.png", "Logo_400.png"}
                    ImagePath = My.Application.Info.DirectoryPath.ToString & "\images\" & FileName
                    If System.IO.File.Exists(ImagePath) Then
                        Dim imageParam As New ReportParameter("Param_ImageLogo", "file://" & ImagePath)
                        ReportViewer1.LocalReport.SetParameters(New ReportParameter() {imageParam})
                        Exit For
                    End If
                Next
            End If
            ' "DataSet1" must match the dataset name inside the RDLC. A Nothing from
            ' LoadReportData is still added, so the report then renders without rows.
            ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("DataSet1", LoadReportData(ReportID)))
        Else
            MsgBox("Выберите отчет")
            Exit Sub
        End If
        ReportViewer1.RefreshReport()
    End Sub


    Private Sub LocalReport_SubreportProcessingForum(sender As Object, e As SubreportProcessingEventArgs)

        Dim SubReportID As String = CStr(0)
        If IsNumeric(SubReportID) Then
            e.DataSources.Add(New ReportDataSource(e.DataSourceNames(0), LoadReportData(CInt(SubReportID))))
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ExportReport("pdf", ReportName(".pdf"))
    End Sub

    Private Sub ButWord_Click(sender As Object, e As EventArgs) Handles ButWord.Click
        ExportReport("Word", ReportName(".doc"))
    End Sub
    Private Sub ButExcel_Click(sender As Object, e As EventArgs) Handles ButExcel.Click
        ExportReport("Excel", ReportName(".xls"))
    End Sub

    ''' <summary>
    ''' TypeDoc is the LocalReport.Render format name ("pdf", "Word", "Excel"). Returns the full
    ''' path of the written file, or "" after showing the error. SendEmailByOutlook passes IsOpen
    ''' False to get the file without opening it.
    ''' </summary>
    Private Function ExportReport(Optional TypeDoc As String = "pdf", Optional ReportName As String = "Report.pdf", Optional IsOpen As Boolean = True) As String
        Try
            Dim Warnings As Warning()
            Dim streamids As String()
            Dim typestr As String
            Dim encodingstr As String
            Dim extensionstr As String

            Dim FilePath As String

            Warnings = New Warning(-1) {}
            streamids = New String(-1) {}
            typestr = Nothing
            encodingstr = Nothing
            extensionstr = Nothing
            Dim deviceInfo As String = Nothing
            Dim bytes As Byte()


            If (deviceInfo Is Nothing) Then
                bytes = ReportViewer1.LocalReport.Render(
                    TypeDoc, Nothing, typestr, encodingstr, extensionstr, streamids, Warnings)
            Else
                Dim sb = New System.Text.StringBuilder(1024)
                Dim writer As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(sb)
                writer.WriteStartElement("DeviceInfo")
                writer.WriteElementString("DpiX", "300")
                writer.WriteElementString("DpiY", "300")
                writer.Close()
                bytes = ReportViewer1.LocalReport.Render(
                    TypeDoc, deviceInfo, typestr, encodingstr, extensionstr, streamids, Warnings)
            End If
            ' The user's documents: Mono has no common documents folder (an empty path, the current one).
            Dim path As String = Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments)
            ' For example, "App_notes.pdf" lands in the documents folder as
            ' <documents>/App_notes.pdf. FileMode.Create overwrites an earlier export of the same
            ' report.
            FilePath = System.IO.Path.Combine(path, ReportName)
            Using fs As IO.FileStream = New IO.FileStream(FilePath, IO.FileMode.Create)
                fs.Write(bytes, 0, bytes.Length)
            End Using
            If IsOpen Then
                ' Opens the file in the program registered for its extension (xdg-open: Mono's
                ' Process.Start doesn't hand a document to the desktop).
                Process.Start("xdg-open", """" & FilePath & """")
            End If
            Return FilePath
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Форма отчета")
            Return ""
        End Try
    End Function

    Private Sub ButEmail_Click(sender As Object, e As EventArgs) Handles ButEmail.Click
        SendEmailByOutlook()
    End Sub
    Private Sub SendEmailByOutlook()
        ' Reuses the PDF export without opening it. A "" result, meaning rendering or writing
        ' failed, skips automation and goes straight to the mailto link.
        Dim FilePath As String = ExportReport("pdf", ReportName(".pdf"), False)
        If FilePath <> "" Then
            Try
                Dim objOutlook As Object, objOutlookMsg As Object
                ' CreateObject throws when no such COM class is registered. The empty Catch below
                ' turns that, or any later automation error, into the mailto fallback.
                objOutlook = CreateObject("Outlook.Application")
                If objOutlook Is Nothing Then Exit Sub
                Const olMailItem As Integer = 0
                objOutlookMsg = objOutlook.CreateItem(olMailItem)
                With objOutlookMsg
                    .To = "help5@zalrovel.ru"
                    .Subject = "Заказ на доработку программы"
                    .Body = "Прошу изменить интерфейс программы согласно приложенному техзаданию" & vbCrLf &
                        "Бюджет проекта:" & vbCrLf &
                        "Срок разработки:" & vbCrLf &
                        "Контактная информация:"
                    .Attachments.Add(FilePath)
                    .Display(True)
                End With
                objOutlook = Nothing
                objOutlookMsg = Nothing
                ' Leaving here only after the message is displayed keeps the mailto link from
                ' opening as well.
                Exit Sub
            Catch ex As Exception
            End Try
        End If
        ' A mailto link cannot carry an attachment, so the body tells the user the exported file
        ' path to attach by hand; %0A is a URL-encoded line break. On the path where the export
        ' failed, that path is empty.
        System.Diagnostics.Process.Start("xdg-open", """mailto:help5@zalrovel.ru?" &
                                         "Subject=Заказ на доработку программы" &
                                         "&body=Прошу изменить интерфейс программы согласно приложенному техзаданию." &
                                         "%0A P.S. Вложите в письмо следующий файл: " & FilePath & "%0A" &
                                         " и укажите бюджет срок разработки """)
    End Sub
#End Region

    ''' <summary>
    ''' One chooser entry. ParamCaption is shown in the combo box, ReportFile is the manifest
    ''' resource name given to ReportEmbeddedResource, and ReportSQL is the query LoadReportData
    ''' runs for IDs other than 1.
    ''' </summary>
    Public Class ReportData
        Public ParamCaption As String
        Public ParamColumn As String
        Public ReportFile As String
        Public ReportSQL As String
        Public Sub New(ParamCaption1 As String, ParamColumn1 As String, ReportFile1 As String, Optional ReportSQL1 As String = "")
            ParamCaption = ParamCaption1
            ParamColumn = ParamColumn1
            ReportFile = ReportFile1
            ReportSQL = ReportSQL1
        End Sub
    End Class
End Class
