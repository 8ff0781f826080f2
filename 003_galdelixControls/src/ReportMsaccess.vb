Imports Microsoft.VisualBasic.MsgBoxResult
Imports System.Windows.Forms
Imports galdelix.Core
Imports System
Imports System.Runtime.InteropServices
Imports System.Reflection
Imports System.Diagnostics
''' <summary>
''' Функции при работе с приложением Access
''' </summary>
''' <remarks></remarks> 
''' 
Public Class ReportMsAccess


    ' Объекты Microsoft Access
    Public oAccess As Object = Nothing   ' Объект Access
    Public oForm As Object = Nothing      ' Объект Form
    Private oReport As Object = Nothing  ' Объект Report

    Private Const acDialog = 3

    ' Константы для получения вида отчета
    Private Const acViewDesign = 1         ' режим конструктора
    Private Const acViewNormal = 0         ' нормальный режим
    Private Const acViewPreview = 2        ' режим предварительного просмотра

    Private Const acSaveNo = 2

    ' Константы для печати
    Private Const acForm = 2
    Private Const acQuitSaveNone = 2

    ' Конcтанты для настроек окна
    Private Const acCmdAppMaximize = 10
    Private Const acWindowNormal = 0
    Private Const acCmdWindowHide = 2
    Private Const acCmdAppMinimize = 11

    Private moMissing As Object = Missing.Value    ' For missing parameters

    <DllImport("user32.dll")>
    Private Shared Function GetWindowThreadProcessId(ByVal hWnd As IntPtr, ByRef lpdwProcessId As Integer) As Integer
    End Function

    Enum View
        acNormal = 0     '  The object opens in Form view or Datasheet view, depending on the value of the ViewsAllowed property.
        acDesign = 1     '  The object opens in Design view.The object does not run.
        acPreview = 2    '  The report opens in Print Preview.
        acFormDS = 3
        acFormPivotTable = 4
        acFormPivotChart = 5
        acLayout = 6
    End Enum

    Enum DataMode
        acFormAdd = 0      '  Open in Add mode. Users can enter new records, but cannot edit existing records . The underlying recordset is an empty recordset based on the Recordsource argument (a table, query, or SQL statement) for the form.
        acFormEdit = 1     '  Open in Edit mode. Users can both enter new records and edit existing records . The underlying recordset includes existing records based on the data source specified by the Recordsource argument, and an empty record for you to add a new record.
        acFormReadOnly = 2 ' Open in Read-only mode. Users cannot edit records. The underlying recordset is a snapshot of the data and is based on the data source specified by the Recordsource argument (table, query, or SQL statement ).
        acFormPropertySettings = -1
    End Enum

    Enum WindowMode
        acWindowNormal = 0   'Opens a window of a form or report with dimensions that are specified by the Height (Height Property) and Width (Width Property) properties of the form.
        acHidden = 1         'Opens a window of a form with no dimensions, where it's hidden from view.
        acIcon = 2           'Opens a window of a form as a minimized window.
        acDialog = 3         'Opens a window of a form as a dialog box.
    End Enum

    ''' <summary>
    ''' Указатель базы данных 
    ''' </summary>
    ''' <remarks></remarks>
    ''' 
    Private _Database As String
    Public Property Database() As String
        Set(ByVal Database As String)
            _Database = Database
        End Set
        Get
            Return _Database
        End Get
    End Property
    ''' <summary>
    ''' Описание ошибки при обращении к базе данных
    ''' </summary>
    ''' <remarks></remarks>
    ''' 
    Public MsgError As String = ""


    Public Sub OpenDatabase(Optional ByVal Database1 As String = "", _
                            Optional ByVal Exclusive As Boolean = False, _
                            Optional ByVal strPassword As String = "", _
                            Optional ByVal MsAccessVisible As Boolean = True, _
                            Optional ByVal Start_NET As Boolean = True)
        Try

            ' The path comes from the argument first, then from the stored Database property, and
            ' only then from INIT.GetDatabase.
            If Database1 <> "" Then
                Database = Database1
            ElseIf Database = "" Then
                Database = INIT.GetDatabase(0, -1)
            End If


            ' oAccess is assigned before the database opens. If opening fails, oAccess is cleared,
            ' so later Open calls retry OpenDatabase.
            oAccess = CreateObject("Access.Application")


            ' Видимость приложения Access
            oAccess.Visible = MsAccessVisible

            'Разворачиваем приложение на весь экран
            oAccess.RunCommand(acCmdAppMaximize)

            'Открываем текущую базу данных
            oAccess.OpenCurrentDatabase(Database, Exclusive, strPassword)

            CloseOpenObjects()

        Catch e As Exception
            ' Failures are not rethrown. Callers learn of them only from this message box and
            ' MsgError.
            MsgBox(e.Message + vbNewLine + "Проверьте файл базы данных: " + Database, vbExclamation, "Открытие базы")
            MsgError = e.Message
            Try
                If oAccess IsNot Nothing Then oAccess.Quit(acQuitSaveNone)
            Catch
            End Try
            NAR(oAccess)
            oAccess = Nothing
        End Try
    End Sub
    Public Sub CloseOpenObjects()
        Try

            ' Closing a form removes it from the Forms collection, so index 0 always holds the
            ' next open form. Any failure ends the loop through the Catch, leaving the remaining
            ' forms open.
            While oAccess.Forms.Count > 0
                oForm = oAccess.Forms(0)
                ' The third argument is the save option, and 2 equals acSaveNo, so design changes
                ' to the form are discarded.
                oAccess.DoCmd.Close(acForm, oForm.Name, acQuitSaveNone)
                ' NAR only clears its own copy of the reference, so oForm is still cleared here.
                NAR(oForm)
                oForm = Nothing
            End While

        Catch e As Exception
            MsgError = e.Message
        End Try

    End Sub

    Public Sub CloseAccess()
        Try
            If Not oAccess.UserControl Then oAccess.UserControl = True
        Catch
        End Try

        Try
            Dim pid As Integer = 0
            Try
                GetWindowThreadProcessId(New IntPtr(CLng(oAccess.hWndAccessApp)), pid)
            Catch
            End Try

            oAccess.Quit(acQuitSaveNone)

            ' This kills only the msaccess process of this object's own instance. Any failure,
            ' including oAccess being Nothing, is swallowed.
            If pid <> 0 Then
                Try
                    System.Diagnostics.Process.GetProcessById(pid).Kill()
                Catch
                End Try
            End If

        Catch
        End Try

        ' This is reached even when Quit fails, so a later Open call creates a new Access
        ' instance.
        oAccess = Nothing
    End Sub

    Public Function OpenForm(ByVal FormName As String, _
                             Optional ByVal View As View = View.acNormal, _
                             Optional ByVal FilterName As String = "", _
                             Optional ByVal WhereCondition As String = "", _
                             Optional ByVal DataMode As DataMode = DataMode.acFormAdd, _
                             Optional ByVal WindowMode As WindowMode = WindowMode.acWindowNormal, _
                             Optional ByVal OpenArgs As String = "") As String
        If oAccess Is Nothing Then OpenDatabase()

        Try
            ' The enum values are passed as plain integers and must match Access's own constants.
            ' The default DataMode acFormAdd opens the form with an empty recordset.
            oAccess.DoCmd.OpenForm(FormName, View, FilterName, WhereCondition, DataMode, WindowMode, OpenArgs)
        Catch e As Exception
            MessageBox.Show(e.Message)
            MsgError = e.Message
            NAR(oReport)

        End Try

        ' This always returns an empty string, so callers read failures from MsgError.
        Return ""
    End Function

    Public Function OpenReport(ByVal rpt As ReportInit) As String
        If oAccess Is Nothing Then OpenDatabase()

        Try
            If rpt.acView = "acViewDesign" Then
                ' moMissing stands in for the skipped optional COM parameters, so Access applies
                ' its own defaults.
                oAccess.DoCmd.OpenReport(rpt.NameDot, acViewDesign, moMissing, rpt.ReportFilter, acWindowNormal, moMissing)
                Return ""
            End If
            ' The view is design only when acView is exactly "acViewDesign". Any other value opens
            ' Print Preview in a dialog window.
            oAccess.DoCmd.OpenReport(rpt.NameDot, acViewPreview, moMissing, rpt.ReportFilter, acDialog, moMissing)

        Catch e As Exception

            MessageBox.Show(e.Message)
            MsgError = e.Message
            NAR(oReport)
        End Try

        Return ""
    End Function

    Public Function OpenQuery(ByVal rpt As ReportInit) As String
        If oAccess Is Nothing Then OpenDatabase()
        Dim err As String
        Try
            If rpt.acView = "acViewDesign" Then
                oAccess.DoCmd.OpenQuery(rpt.NameDot, acViewDesign)
            Else
                oAccess.DoCmd.OpenQuery(rpt.NameDot, acViewNormal)
            End If
            err = ""
        Catch e As Exception
            MessageBox.Show(e.Message)
            MsgError = e.Message
            NAR(oReport)
            err = e.Message
        End Try
        Return err
    End Function


    Public Function OpenTable(ByVal TableName As String) As String
        If oAccess Is Nothing Then OpenDatabase()
        Dim err As String
        Try
            oAccess.DoCmd.OpenTable(TableName, acViewNormal)
            ' Success returns Nothing here, while the other Open functions return "".
            err = Nothing
        Catch e As Exception
            MessageBox.Show(e.Message)
            MsgError = e.Message
            NAR(oReport)
            err = e.Message
        End Try
        Return err
    End Function

    Public Function OpenTable(ByVal rpt As ReportInit) As String
        If oAccess Is Nothing Then OpenDatabase()
        Dim err As String
        Try
            If rpt.acView = "acViewDesign" Then
                oAccess.DoCmd.OpenTable(rpt.NameDot, acViewDesign)
            Else
                oAccess.DoCmd.OpenTable(rpt.NameDot, acViewNormal)
            End If
            err = ""
        Catch e As Exception
            MessageBox.Show(e.Message)
            MsgError = e.Message
            NAR(oReport)
            err = e.Message
        End Try
        Return err
    End Function
    ''' <summary>
    ''' This returns True only when a report with that exact name exists and is loaded. The dbs
    ''' argument is replaced by CurrentProject.
    ''' </summary>
    Private Function IsOpenReport(ByVal dbs As Object, ByVal ReportName As String) As Boolean
        Dim IsOpen As Boolean = False

        dbs = oAccess.CurrentProject
        For Each obj In dbs.AllReports
            If obj.Name = ReportName Then
                If obj.IsLoaded = True Then
                    IsOpen = True
                    Exit For
                End If
            End If
        Next obj

        Return IsOpen

    End Function
    Public Sub NAR(ByVal obj As Object)
        Try
            ' This decrements the COM wrapper count. Exceptions from a Nothing or non-COM argument
            ' are ignored.
            Marshal.ReleaseComObject(obj)
        Catch
        End Try


        ' This clears only the local ByVal copy, so the caller's variable still holds the
        ' reference.
        obj = Nothing
    End Sub
End Class
