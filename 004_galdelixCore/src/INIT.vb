' Loads the application's configuration from an OLE DB interface database into shared in-memory
' lists, offers lookups over those lists, and provides helpers that run SQL through provider
' factories. The shared constructor calls LoadALL before any shared member is first used. LoadALL
' clears the lists, has LoadInterface register the last App_Data interface file as ConnectionID 0,
' and loads views and procedures. It then reads each SET_ table from that connection into typed
' objects by reflection, sorts the menus and rewrites relative or wildcard connection paths. The
' lookups are linear searches that return Nothing when nothing matches, and because of Option
' Compare Text their string equality tests ignore case. Data helpers report failure through the
' shared ErrorText, the log or a message box instead of throwing, and the Dlookup and DCount
' overloads without a connection argument read CurrentMenu, which must be set first.
Option Compare Text

Imports System
Imports System.Collections.Generic
Imports System.IO
Imports System.Reflection
Imports System.Data
Imports System.Data.Common
Imports System.Data.OleDb
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports System.ComponentModel


Public Class INIT

    ''' <summary>
    ''' Соединения по назначению: ИмяКлАБДДляЧтения - база интерфейса (ConnectionID = 0).
    ''' </summary>
    Public Enum ConnectionModeEnum
        ИмяКлАБДДляЧтения = 0
    End Enum

    ''' <summary>
    ''' LoadALL fills these lists from the matching SET_ tables and clears each one before
    ''' reloading. LoadALLViews rebuilds AllViews, and FillArgs rebuilds AllArgs.
    ''' </summary>
    Public Shared AllTables As New List(Of Tables)
    Public Shared AllPrograms As New List(Of Programs)
    Public Shared AllMenu As New List(Of Menus)
    Public Shared AllConnectionStrings As New List(Of ConnectionStrings)
    Public Shared AllProperties As New List(Of Properties)
    Public Shared AllRequirements As New List(Of Requirements)
    Public Shared AllReports As New List(Of Reports)
    Public Shared AllUsers As New List(Of Users)
    Public Shared AllUsersRoles As New List(Of UsersRoles)
    Public Shared AllWords As New List(Of Words)
    Public Shared AllViews As New List(Of Views)
    Public Shared AllArgs As New List(Of String)

    ''' <summary>
    ''' Holds the full path of the interface file that LoadInterface picked. It stays empty when no
    ''' file matched.
    ''' </summary>
    Public Shared Interface_Database As String = ""
    ''' <summary>
    ''' Starts at 1, but LoadInterface overwrites it with its own argument, which defaults to 2 when
    ''' LoadALL calls it. UpgradeConnectionString expands wildcard paths only while this value is
    ''' non-zero.
    ''' </summary>
    Public Shared ProgramID As Integer = 1
    ''' <summary>
    ''' Holds the last error message and is shared by all helpers here. Several helpers clear it at
    ''' the start or on success, so it only describes the most recent call that touched it.
    ''' </summary>
    Public Shared ErrorText As String = ""
    ''' <summary>
    ''' LoadInterface creates this connection closed for the chosen interface file, and it stays
    ''' Nothing when no file matched. IsExists opens it on demand.
    ''' </summary>
    Public Shared InterfaceOleDbConnection As OleDbConnection
    Public Shared CurrentUser As String = ""
    Public Shared CurrentConnectionID As Integer = 0
    Public Shared LoginConnectionID As Integer
    ''' <summary>
    ''' Supplies the connection for Dlookup, DCount(SQL) and GetPropertyCurrentMenu, and those calls
    ''' fail while it is Nothing.
    ''' </summary>
    Public Shared CurrentMenu As Menus = Nothing
    Public Shared CurrentSchema As DataTable = Nothing
    Public Shared CurrentFactory As DbProviderFactory = Nothing
    Public Shared CurrentPosition As New Hashtable

    ''' <summary>
    ''' Nothing or an empty string means the application's own directory; see Folder_Application.
    ''' </summary>
    Private Shared _FolderApplication As String = Nothing

    ''' <summary>
    ''' Runs once, before the first access to any shared member, so merely reading a lookup property
    ''' triggers the whole configuration load.
    ''' </summary>
    Shared Sub New()
        Try
            ' Like is case-insensitive here under Option Compare Text. When the program runs from
            ' a path containing a ProjectAssemblies folder, the application folder is pinned to a
            ' fixed path, so App_Data is searched there instead.
            If Folder_Application Like "*\ProjectAssemblies\*" Then
                Folder_Application = "D:\2015\БИЗНЕС\0059 Управление холдингом\DATABASE.NET"
            End If
            LoadALL()
        Catch ex As Exception
            ' Exceptions are shown rather than rethrown so that the type still initializes,
            ' possibly with empty or partial lists.
            MsgBox(ex.ToString, , "INIT.NEW")
        End Try
    End Sub

    ''' <summary>
    ''' AllControls is late-bound and must be a control collection. A name containing * is matched
    ''' with Like, depth first, and the first control in collection order is returned; for example
    ''' txt* matches txtName before the search descends into its children. Without *,
    ''' ControlCollection.Find with searchAllChildren True does an exact name match over all
    ''' descendants, and the first hit is returned.
    ''' </summary>
    Public Shared ReadOnly Property FindControl(ByVal AllControls As Object, ByVal NameControl As String) As Control
        Get
            If NameControl Is Nothing Then
                Return Nothing
            End If

            If InStr(NameControl, "*") > 0 Then
                For Each ctInfo As Control In AllControls
                    If ctInfo.Name Like NameControl Then
                        Return ctInfo
                    End If

                    If ctInfo.Controls.Count > 0 Then
                        Dim Result As Control = FindControl(ctInfo.Controls, NameControl)
                        If Not (Result Is Nothing) Then
                            Return Result
                        End If
                    End If
                Next
            Else
                Dim AResult() As Control = AllControls.Find(NameControl, True)
                If AResult.Length > 0 Then
                    Return AResult(0)
                End If
            End If

            Return Nothing

        End Get
    End Property

    ''' <summary>
    ''' Performs the same search as ConnectionInfo. LoadInterface adds its ID 0 entry before the
    ''' SET_ConnectionStrings rows are appended, and Find returns the first match, so ID 0 resolves
    ''' to the interface file even if that table also holds an ID 0 row.
    ''' </summary>
    Public Shared ReadOnly Property ConnectionString(Optional ByVal ConnectionID As Integer = 0) As ConnectionStrings
        Get
            Return INIT.AllConnectionStrings.Find(Function(p As ConnectionStrings) p.ConnectionID = ConnectionID)
        End Get
    End Property

    Public Shared Property Folder_Application() As String
        Get
            ' In Visual Basic, Nothing equals the empty string, so both an unset override and an
            ' empty one fall back to the directory of the application assembly.
            If _FolderApplication = "" Then
                Return My.Application.Info.DirectoryPath
            End If
            Return _FolderApplication
        End Get
        Set(ByVal value As String)
            _FolderApplication = value
        End Set
    End Property

    ''' <summary>
    ''' Builds the path from the executable's startup folder, so the override applied to
    ''' Folder_Application does not affect it.
    ''' </summary>
    Public Shared ReadOnly Property GetFullPath(ByVal LocalPath As String) As String
        Get
            Return Application.StartupPath & "\" & LocalPath
        End Get
    End Property

    ''' <summary>
    ''' The default ID 0 is a literal and does not read the shared ProgramID field.
    ''' </summary>
    Public Shared ReadOnly Property ProgramInfo(Optional ByVal ProgramID As Integer = 0) As Programs
        Get
            Return INIT.AllPrograms.Find(Function(p As Programs) p.ProgramID = ProgramID)
        End Get
    End Property

    Public Shared ReadOnly Property MenuInfo(Optional ByVal MenuID As Integer = 0) As Menus
        Get
            Return INIT.AllMenu.Find(Function(p As Menus) p.MenuID = MenuID)
        End Get
    End Property

    ''' <summary>
    ''' The match ignores case because of Option Compare Text. With duplicate names, the first menu
    ''' in Pos order wins once LoadALL has sorted the list.
    ''' </summary>
    Public Shared ReadOnly Property MenuNameInfo(ByVal MenuName As String) As Menus
        Get
            Return INIT.AllMenu.Find(Function(p As Menus) p.MenuName = MenuName)
        End Get
    End Property

    Public Shared ReadOnly Property MenuTagInfo(ByVal MenuTag As String) As Menus
        Get
            ' The tag comparison ignores case like the other string lookups here, and Nothing is
            ' returned when no menu carries the tag.
            Return INIT.AllMenu.Find(Function(p As Menus) p.Tag = MenuTag)
        End Get
    End Property

    Public Shared ReadOnly Property ConnectionInfo(ByVal Optional ConnectionID As Integer = 0) As ConnectionStrings
        Get
            Return INIT.AllConnectionStrings.Find(Function(p As ConnectionStrings) p.ConnectionID = ConnectionID)
        End Get
    End Property

    Public Shared ReadOnly Property UserInfo(ByVal Optional Login As String = "") As Users
        Get
            ' Login is matched without regard to case, and the empty default login only finds a
            ' user whose Login is empty.
            Return INIT.AllUsers.Find(Function(p As Users) p.Login = Login)
        End Get
    End Property

    Public Shared ReadOnly Property ViewInfo(ByVal Optional ViewName As String = "") As Views
        Get
            ' Both sides are lowered before comparing, so ViewName must not be Nothing, and a
            ' stored view whose Name is Nothing makes ToLower throw during the scan.
            Return INIT.AllViews.Find(Function(p As Views) p.Name.ToLower = ViewName.ToLower)
        End Get
    End Property

    Public Shared ReadOnly Property ReportInfo(Optional ByVal ReportID As Integer = 0) As Reports
        Get
            Return INIT.AllReports.Find(Function(p As Reports) p.ReportID = ReportID)
        End Get
    End Property

    ''' <summary>
    ''' An empty FormName or a MenuID of 0 drops that criterion rather than requiring an empty or
    ''' zero value. For example, GetPropertyByName("Width", "100", "", 5) returns the first Width
    ''' property for menu 5 on any form, and returns "100" when none exists. Property names compare
    ''' without case.
    ''' </summary>
    Public Shared ReadOnly Property GetPropertyByName(ByVal PropertyName As String, Optional ByVal DefaultValue As String = "", Optional ByVal FormName As String = "", Optional ByVal MenuID As Integer = 0) As String
        Get

            Dim pp As Properties
            If MenuID = 0 Then
                If FormName <> "" Then
                    pp = INIT.AllProperties.Find(Function(p As Properties) p.PropertyName = PropertyName And p.FormName = FormName)
                Else
                    pp = INIT.AllProperties.Find(Function(p As Properties) p.PropertyName = PropertyName)
                End If
            Else
                If FormName <> "" Then
                    pp = INIT.AllProperties.Find(Function(p As Properties) p.PropertyName = PropertyName And p.FormName = FormName And p.MenuID = MenuID)
                Else
                    pp = INIT.AllProperties.Find(Function(p As Properties) p.PropertyName = PropertyName And p.MenuID = MenuID)
                End If
            End If

            If Not (pp Is Nothing) Then
                Return pp.PropertyValue
            Else
                Return DefaultValue
            End If

        End Get
    End Property

    Public Shared ReadOnly Property GetPropertyCurrentMenu(ByVal PropertyName As String, Optional ByVal DefaultValue As String = "") As String
        Get
            Try
                ' When CurrentMenu is Nothing, the lookup throws and the caller receives
                ' DefaultValue.
                Dim pp As Properties = INIT.AllProperties.Find(Function(p As Properties) p.PropertyName = PropertyName And p.MenuID = INIT.CurrentMenu.MenuID)
                ' Apart from an unset CurrentMenu, any other exception during the search also
                ' yields DefaultValue.
                If pp IsNot Nothing Then Return pp.PropertyValue Else Return DefaultValue
            Catch ex As Exception
                Return DefaultValue
            End Try

        End Get
    End Property

    ''' <summary>
    ''' When NumberMenu is set, only menus whose IsOn is true are counted, in list order, which
    ''' LoadALL sorts by Pos. Example: with IsOn flags True, False, True, NumberMenu 1 selects the
    ''' third menu and returns the Data Source of its connection. A NumberMenu past the last enabled
    ''' menu falls through to ConnectionID. An unknown connection raises NullReferenceException to
    ''' the caller, since nothing here catches it.
    ''' </summary>
    Public Shared ReadOnly Property GetDatabase(Optional ByVal ConnectionID As Integer = 0,
                                                Optional ByVal NumberMenu As Integer = -1) As String
        Get
            If NumberMenu <> -1 Then
                Dim MenuNumber As Integer = 0
                For Each mInfo In AllMenu
                    If mInfo.IsOn Then
                        If MenuNumber = NumberMenu Then
                            Dim ConnectionInfo = INIT.ConnectionInfo(mInfo.ConnectionID)
                            Dim csb As New OleDbConnectionStringBuilder(INIT.ConnectionString(mInfo.ConnectionID).ConnectionString)
                            Return csb.DataSource
                        End If
                        MenuNumber += 1
                    End If
                Next
            End If
            Dim Csb1 As New OleDbConnectionStringBuilder(INIT.ConnectionString(ConnectionID).ConnectionString)
            Return Csb1.DataSource
        End Get
    End Property

    ''' <summary>
    ''' Returns a new, unopened connection created by the provider factory named in
    ''' ProviderInvariantName, and the caller must open and dispose it. An unknown ID or a factory
    ''' failure yields Nothing, with ErrorText set and logged.
    ''' </summary>
    Public Shared Function GetDbConnection(Optional ByVal ConnectionID As Integer = 0) As DbConnection
        Dim connInfo As ConnectionStrings = INIT.ConnectionString(ConnectionID)
        Try
            If connInfo Is Nothing Then
                ErrorText = "INIT.ALL.GetDbConnection. Соединение не существует. Код = " & ConnectionID
                Log.WriteError(ErrorText, "INIT.GetDbConnection", False)
                Return Nothing
            End If
            Dim r As DbConnection
            Dim Factory As DbProviderFactory = DbProviderFactories.GetFactory(connInfo.ProviderInvariantName)
            r = Factory.CreateConnection
            r.ConnectionString = connInfo.ConnectionString
            Return r
        Catch ex As Exception
            ErrorText = "INIT.ALL.GetDbConnection ->" & ex.ToString
            Log.WriteError(ErrorText, "INIT.GetDbConnection", False)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns a filled DataSet, or an empty DataSet with no tables when MyAdapter yields no
    ''' adapter (ErrorText is then left as it was), or Nothing after an exception. A caller must
    ''' therefore check for Nothing and also check Tables.Count before reading Tables(0).
    ''' </summary>
    Public Shared Function GetDataset(
        ByVal SQL As String,
        Optional ByVal CommandType1 As CommandType = System.Data.CommandType.Text,
        Optional ByVal ConnectionID As Integer = 0
        ) As DataSet
        Try
            Dim ds As New DataSet
            Dim da1 As New MyAdapter
            Dim da As DbDataAdapter = da1.GetDbDataAdapter(SQL, CommandType1, ConnectionID, True)
            If Not da Is Nothing Then
                ' Fill opens and closes the adapter's connection itself when that connection is
                ' closed.
                da.Fill(ds)
                da.Dispose()
                ErrorText = ""
            End If

            Return ds
        Catch ex As Exception
            ErrorText = "INIT.ALL.GetDataset ->" & ex.Message & " Соединение: " & ConnectionID & ". Проверьте запрос: " & SQL
            Log.WriteError(ErrorText, "INIT.ALL.GetDataset", False)
            Return Nothing
        End Try
    End Function

    ' Возвращает true если форма закрыта на редактирование
    Public Shared Function GetMenuReadOnly(ByVal MenuID As Integer) As Boolean
        ' A menu without a ReadOnly property is treated as read-only. PropertyValue is converted
        ' to Boolean implicitly: text such as True or False converts, and a value that cannot
        ' convert throws InvalidCastException to the caller.
        Dim ReadOnly_ As Boolean = True
        Dim pp As Properties = INIT.AllProperties.Find(Function(p As Properties) p.MenuID = MenuID And p.PropertyName = "ReadOnly")
        If pp IsNot Nothing Then ReadOnly_ = pp.PropertyValue
        Return ReadOnly_
    End Function

    Public Shared Function ParseScriptToCommands(
        ByVal script As String
        ) As String()
        ' Splits on a line holding GO followed by CRLF, in any case. Example: "A\r\nGO\r\nB" gives "A\r\n"
        ' and "B". A final GO with no line break, or LF-only line endings, leave GO inside the
        ' text.
        Dim arr As String() = Regex.Split(script, "^[ \t]*GO\r\n", RegexOptions.IgnoreCase Or RegexOptions.Multiline)
        ' A script that starts with a GO line yields an empty first element, and ExecuteNonQuery
        ' skips zero-length pieces.
        Return arr
    End Function

    ''' <summary>
    ''' args can be any enumerable, such as the command-line array. Each item is cast to String, and
    ''' the previous contents are discarded. Passing Nothing for args throws.
    ''' </summary>
    Public Shared Sub FillArgs(ByVal args As Object)
        INIT.AllArgs.Clear()
        For Each itm In args
            Dim obj As String = CType(itm, String)
            INIT.AllArgs.Add(obj)
        Next
    End Sub

    ''' <summary>
    ''' Returns the first row's value of strField as text, or an empty string when no row matches or
    ''' the query fails. The filter is inserted verbatim as the WHERE clause, so it must be valid
    ''' SQL for the current menu's connection. With CurrentMenu unset, the call shows a message and
    ''' returns an empty string.
    ''' </summary>
    Public Shared Function Dlookup(ByVal strField As String, ByVal strTable As String, ByVal strFilter As String) As String
        Dlookup = ""
        Try
            Dim strSQL As String = String.Format("SELECT [{0}] FROM [{1}] WHERE {2}", strField, strTable, strFilter)
            Dim ds As DataSet = GetDataset(strSQL, , CurrentMenu.ConnectionID)
            If Not (ds Is Nothing) Then
                If ds.Tables.Count > 0 Then
                    If ds.Tables(0).Rows.Count > 0 Then
                        Return ds.Tables(0).Rows(0).Item(strField)
                    End If
                End If
            End If
        Catch Ex As Exception
            MsgBox(Ex.Message.ToString)
        End Try
    End Function

    ''' <summary>
    ''' A MyConnectionID of -1 selects CurrentMenu's connection. The query passes through
    ''' String.Format with no arguments, so {{ collapses to { and a placeholder such as {0} raises
    ''' FormatException. That exception, or a DataSet without tables, is shown in a message box and
    ''' Nothing is returned.
    ''' </summary>
    Public Shared Function Dlookup(
        ByVal strSQL As String,
        Optional MyConnectionID As Integer = -1
        ) As DataTable
        Dlookup = Nothing
        Try
            If MyConnectionID = -1 Then
                MyConnectionID = CurrentMenu.ConnectionID
            End If


            Dim mySQL As String = String.Format(strSQL)
            Dim ds As DataSet = GetDataset(mySQL, , MyConnectionID)
            If Not (ds Is Nothing) Then
                Return ds.Tables(0)
            End If
        Catch Ex As Exception
            MsgBox(Ex.Message.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Returns the first matching row with all its columns, or Nothing when no row matches, the
    ''' query fails or CurrentMenu is unset.
    ''' </summary>
    Public Shared Function Dlookup(ByVal strTable As String, ByVal strFilter As String) As DataRow
        Dlookup = Nothing
        Try
            Dim strSQL As String = String.Format("SELECT TOP 1 * FROM [{0}] WHERE {1}", strTable, strFilter)
            Dim ds As DataSet = GetDataset(strSQL, , CurrentMenu.ConnectionID)
            If Not (ds Is Nothing) Then
                If ds.Tables.Count > 0 Then
                    If ds.Tables(0).Rows.Count > 0 Then
                        Return ds.Tables(0).Rows(0)
                    End If
                End If
            End If
        Catch Ex As Exception
            MsgBox(Ex.Message.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Returns the maximum as text. An empty table yields a NULL aggregate, which nz turns into 0,
    ''' so the result is "0"; Nothing means the query failed.
    ''' </summary>
    Public Shared Function DMax(ByVal strField As String, ByVal strTable As String, ByVal ConnectionID As Integer) As String
        DMax = Nothing
        Try
            Dim strSQL As String = String.Format("SELECT Max([{0}]) FROM [{1}]", strField, strTable)
            Dim ds As DataSet = GetDataset(strSQL, , ConnectionID)
            If Not (ds Is Nothing) Then
                If ds.Tables.Count > 0 Then
                    If ds.Tables(0).Rows.Count > 0 Then
                        Return CStr(nz(ds.Tables(0).Rows(0).Item(0), CInt(0)))
                    End If
                End If
            End If
        Catch Ex As Exception
            MsgBox(Ex.Message.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Mirrors DMax: a NULL from an empty table becomes "0", and Nothing signals a failed query.
    ''' </summary>
    Public Shared Function DMin(ByVal strField As String, ByVal strTable As String, ByVal ConnectionID As Integer) As String
        DMin = Nothing
        Try
            Dim strSQL As String = String.Format("SELECT Min([{0}]) FROM [{1}]", strField, strTable)
            Dim ds As DataSet = GetDataset(strSQL, , ConnectionID)
            If Not (ds Is Nothing) Then
                If ds.Tables.Count > 0 Then
                    If ds.Tables(0).Rows.Count > 0 Then
                        Return CStr(nz(ds.Tables(0).Rows(0).Item(0), CInt(0)))
                    End If
                End If
            End If
        Catch Ex As Exception
            MsgBox(Ex.Message.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Count over a named column counts only its non-NULL values, so the result can be smaller than
    ''' the row count. 0 is returned on failure as well as for an empty table.
    ''' </summary>
    Public Shared Function DCount(ByVal strField As String, ByVal strTable As String, ByVal ConnectionID As Integer) As Integer
        DCount = 0
        Try
            Dim strSQL As String = String.Format("SELECT Count([{0}]) FROM [{1}]", strField, strTable)
            Dim ds As DataSet = GetDataset(strSQL, , ConnectionID)
            If Not (ds Is Nothing) Then
                If ds.Tables.Count > 0 Then
                    If ds.Tables(0).Rows.Count > 0 Then
                        Return CInt(ds.Tables(0).Rows(0).Item(0))
                    End If
                End If
            End If
        Catch Ex As Exception
            MsgBox(Ex.Message.ToString)
        End Try
    End Function

    ''' <summary>
    ''' The SQL must return the count in the first column of the first row. It runs on CurrentMenu's
    ''' connection and returns 0 when CurrentMenu is unset or the query fails.
    ''' </summary>
    Public Shared Function DCount(ByVal SQL As String) As Integer
        DCount = 0
        Try
            Dim ds As DataSet = GetDataset(SQL, , CurrentMenu.ConnectionID)
            If Not (ds Is Nothing) Then
                If ds.Tables.Count > 0 Then
                    If ds.Tables(0).Rows.Count > 0 Then
                        Return CInt(ds.Tables(0).Rows(0).Item(0))
                    End If
                End If
            End If
        Catch Ex As Exception
            MsgBox(Ex.Message.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Nothing, DBNull.Value and the empty string all map to DefValue; anything else, including
    ''' whitespace or 0, is returned unchanged. Example: nz(DBNull.Value, 0) gives 0, while nz(" ",
    ''' 0) gives " ". The string test uses Object.Equals, which Option Compare Text does not affect.
    ''' </summary>
    Public Shared Function nz(ByVal o As Object, ByVal DefValue As Object) As Object
        Try
            If o Is Nothing Then Return DefValue
            If o.Equals(DBNull.Value) Then Return DefValue
            If o.Equals("") Then Return DefValue
            Return o
        Catch Ex As Exception
            MsgBox(Ex.Message.ToString, "INIT.nz")
            Return o
        End Try
    End Function

    ''' <summary>
    ''' Runs a script as GO-separated batches on one freshly created connection and returns an empty
    ''' string on success, or the error text on failure. Batches run in order and the first failure
    ''' ends the loop, so earlier batches stay applied. When GetDbConnection returns Nothing,
    ''' reading State throws inside the Try, and the caller receives error text rather than an
    ''' exception.
    ''' </summary>
    Public Shared Function ExecuteNonQuery(
        ByVal ConnectionID As Integer,
        ByVal SQL As String,
        Optional ByVal CommandType1 As CommandType = System.Data.CommandType.Text
        ) As String
        ErrorText = ""
        Dim dbConnection As DbConnection = GetDbConnection(ConnectionID)
        Dim nc As Boolean = False

        Using Conn As DbConnection = dbConnection
            Try
                If dbConnection.State = ConnectionState.Closed Then
                    nc = True
                    dbConnection.Open()
                End If

                Dim arrScript As String() = Nothing
                arrScript = ParseScriptToCommands(SQL)
                Dim myCommand As DbCommand = dbConnection.CreateCommand()
                myCommand.CommandType = CommandType1

                For Each commandText As String In arrScript
                    If commandText.Length > 0 Then
                        ' Each pair of adjacent double quotes becomes two single quotes, so WHERE
                        ' Name = "" is sent as WHERE Name = ''.
                        myCommand.CommandText = Replace(commandText, """""", "''")
                        myCommand.ExecuteNonQuery()
                    End If
                Next
            Catch ex As DbException
                ErrorText = "INIT.ALL.ExecuteNonQuery -> " & ex.ToString
                Log.WriteError(ErrorText, "INIT.ALL.ExecuteNonQuery", False)
            Catch ex1 As Exception
                ErrorText = "INIT.ALL.ExecuteNonQuery -> " & ex1.ToString & " Соединение: " & ConnectionID & ". Проверьте запрос: " & SQL
                Log.WriteError(ErrorText, "INIT.ALL.ExecuteNonQuery", False)
            Finally
                ' GetDbConnection always returns a new closed connection, so nc is set whenever
                ' the open step was reached, and the Using block disposes the connection
                ' afterwards in any case.
                If nc Then
                    dbConnection.Close()
                End If
            End Try
        End Using
        Return ErrorText
    End Function

    ''' <summary>
    ''' Runs a stored procedure with the caller's parameters on a new connection and returns an
    ''' empty string on success, or the error text on failure. Failures are also shown in a message
    ''' box. If Parameters is Nothing, reading its Count throws, and that is reported like any other
    ''' error.
    ''' </summary>
    Public Shared Function ExecuteNonQueryParams(
        ByVal ConnectionID As Integer,
        ByVal ProcedureName As String,
        ByVal Parameters() As OleDbParameter
        ) As String
        ErrorText = ""
        Dim dbConnection As DbConnection = GetDbConnection(ConnectionID)
        Dim nc As Boolean = False
        Try
            Using Conn As DbConnection = dbConnection
                Try
                    If dbConnection.State = ConnectionState.Closed Then
                        nc = True
                        dbConnection.Open()
                    End If

                    Dim myCommand As DbCommand = dbConnection.CreateCommand()
                    myCommand.CommandType = CommandType.StoredProcedure
                    myCommand.CommandText = ProcedureName

                    For i As Integer = 0 To Parameters.Count - 1
                        myCommand.Parameters.Add(Parameters(i))
                    Next
                    myCommand.ExecuteNonQuery()
                Catch ex As DbException
                    ErrorText = "INIT.ExecuteNonQueryParams -> " & ex.ToString
                    MsgBox(ErrorText, MsgBoxStyle.Critical, "INIT.ExecuteNonQueryParams")
                    Log.WriteError(ErrorText, "INIT.ExecuteNonQueryParams", False)
                Catch ex1 As Exception
                    ErrorText = "INIT.ExecuteNonQueryParams -> " & ex1.ToString & " Соединение: " & ConnectionID & ". Проверьте процедуру: " & ProcedureName
                    MsgBox(ErrorText, MsgBoxStyle.Critical, "INIT.ExecuteNonQueryParams")
                    Log.WriteError(ErrorText, "INIT.ExecuteNonQueryParams", False)
                Finally
                    If nc Then dbConnection.Close()
                End Try

            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "ExecuteNonQueryParams")
        End Try

        Return ErrorText
    End Function

    ''' <summary>
    ''' Reads a public property by name through reflection, with no index arguments. If the type has
    ''' no such property, GetProperty returns Nothing and the next call throws
    ''' NullReferenceException.
    ''' </summary>
    Function GetPropertyValue(ByVal obj As Object, ByVal PropName As String) As Object
        Dim myType As Type = obj.GetType()
        Dim myPropInfo As System.Reflection.PropertyInfo = myType.GetProperty(PropName)
        Dim myPropValue As Object = myPropInfo.GetValue(obj, System.Reflection.BindingFlags.GetProperty, Nothing, Nothing, Nothing)
        Return myPropValue
    End Function

    ''' <summary>
    ''' Returns full paths as keys and file names as values, sorted by full path. Every .\ in Folder
    ''' is expanded to the application folder, not only a leading one. A file matched by two
    ''' patterns is stored once because the indexer overwrites, and a missing folder gives an empty
    ''' list.
    ''' </summary>
    Public Shared Function GetFilesList(ByVal Folder As String, ByVal Extensions As String()) As SortedList
        Dim retList = New SortedList

        Folder = Replace(Folder, ".\", Folder_Application & "\")
        If IO.Directory.Exists(Folder) Then
            For Each Extension As String In Extensions
                For Each FileName As String In IO.Directory.GetFiles(Folder, Extension)
                    Dim ShortFileName As String = IO.Path.GetFileName(FileName)
                    retList(FileName) = ShortFileName
                Next
            Next
        End If

        Return retList
    End Function

    ''' <summary>
    ''' Expands .\ the same way as GetFilesList and returns an empty string when the file does not
    ''' exist. ReadAllText picks the encoding from a byte order mark and otherwise reads UTF-8.
    ''' </summary>
    Public Shared Function GetFileText(ByVal FileName As String) As String
        Dim ContentText As String = ""
        FileName = Replace(FileName, ".\", Folder_Application & "\")
        If IO.File.Exists(FileName) Then
            ContentText = IO.File.ReadAllText(FileName)
        End If
        Return ContentText
    End Function

    ''' <summary>
    ''' Searches only the interface database, through InterfaceOleDbConnection, which
    ''' LoadInterface creates closed; it is opened for the lookup and closed again.
    ''' strTypeObject is the OLE DB table type, such as TABLE or VIEW.
    ''' </summary>
    Public Shared Function IsExists(
        ByVal NameObject As String,
        Optional ByVal strTypeObject As String = "TABLE"
    ) As Boolean
        ' When no interface file was found, InterfaceOleDbConnection is Nothing, so reading State
        ' throws and the catch returns False with ErrorText set.
        Try
            Dim dbConnection As OleDbConnection = INIT.InterfaceOleDbConnection
            Dim WasClosed As Boolean = dbConnection.State = ConnectionState.Closed
            If WasClosed Then dbConnection.Open()
            ' The restrictions are catalog, schema, table name and table type, in that order. The
            ' loop then checks the TABLE_NAME column, at index 2, again without regard to case.
            Dim rsSchema As DataTable = dbConnection.GetOleDbSchemaTable(OleDbSchemaGuid.Tables,
                                                                         New Object() {Nothing, Nothing, NameObject, strTypeObject})
            If WasClosed Then dbConnection.Close()
            For i As Integer = 0 To rsSchema.Rows.Count - 1
                If StrComp(rsSchema.Rows(i).ItemArray(2).ToString(), NameObject, CompareMethod.Text) = 0 Then _
                    Return True
            Next
            Return False
        Catch Ex As Exception
            INIT.ErrorText = "INIT.ALL.IsExists ->" & Ex.Message
            Log.WriteError(INIT.ErrorText, "INIT.ALL.IsExists", False)
            Return False
        End Try

    End Function

    ' Возвращает список всех представлений в БД
    Public Shared Function GetListViews() As DataTable
        ' Reads the Views schema collection of connection 0, the interface database. Returns
        ' Nothing with ErrorText set when the connection cannot be created or the schema call
        ' fails.
        ErrorText = ""
        Dim dbConnection As DbConnection = GetDbConnection()
        Dim nc As Boolean = False
        Dim schema As DataTable = Nothing

        Using Conn As DbConnection = dbConnection
            Try
                If dbConnection.State = ConnectionState.Closed Then
                    nc = True
                    dbConnection.Open()
                End If

                If ErrorText <> "" Then
                    MsgBox(ErrorText)
                    Exit Try
                End If
                Dim restrictions As DataTable = Nothing
                schema = dbConnection.GetSchema("Views")
                If ErrorText <> "" Then MsgBox(ErrorText)

            Catch ex As DbException
                ErrorText = "INIT.ALL.GetListViews ->" & ex.Message
                Log.WriteError(ErrorText, "INIT.ALL.GetListViews", False)

            Catch ex As Exception
                ErrorText = "INIT.ALL.GetListViews ->" & ex.Message
                Log.WriteError(ErrorText, "INIT.ALL.GetListViews", False)
            Finally
                If nc Then
                    dbConnection.Close()
                End If
            End Try
        End Using
        Return schema
    End Function

    ''' <summary>
    ''' Picks the interface database from App_Data by Pattern and registers it as connection 0. The
    ''' SortedList orders full paths as strings and the last one wins, so A_Interface_2.mdb beats
    ''' A_Interface_1.mdb, but A_Interface_9.mdb beats A_Interface_10.mdb. The *.md* pattern accepts
    ''' any extension beginning with md.
    ''' </summary>
    Public Shared Sub LoadInterface(
        Optional ByVal ProgramID1 As Integer = 2,
        Optional ByVal Pattern As String = "*_Interface_*.md*"
        )
        Try
            ProgramID = ProgramID1

            Dim MyAllInterfaces As New SortedList
            ' A missing App_Data folder makes GetFiles throw; the handler logs it and shows a
            ' message, and no connection 0 is added.
            Dim folder As String = Folder_Application & "\App_Data"
            For Each FileName As String In IO.Directory.GetFiles(folder, Pattern)
                MyAllInterfaces.Add(FileName, FileName)
            Next

            ' With no matching file, nothing is added, ConnectionString(0) finds nothing, and
            ' InterfaceOleDbConnection keeps its previous value.
            If MyAllInterfaces.Count <> 0 Then
                Dim csNew = New ConnectionStrings
                Dim MyText As String = CType(MyAllInterfaces.Values(MyAllInterfaces.Count - 1), String)
                csNew.Caption = "Интерфейс " & IO.Path.GetFileName(MyText)
                csNew.ConnectionID = "0"
                csNew.ProgramID = ProgramID
                csNew.IsOn = True
                csNew.Provider = "Microsoft.Jet.OLEDB.4.0"
                csNew.ProviderInvariantName = "System.Data.OleDB"
                Interface_Database = IO.Path.GetFullPath(MyText)
                csNew.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Interface_Database & ";Persist Security Info=True"
                ' Created but not opened; IsExists opens and closes it as needed.
                INIT.InterfaceOleDbConnection = New OleDbConnection(csNew.ConnectionString)
                INIT.AllConnectionStrings.Add(csNew)
            End If

            ErrorText = ""

        Catch ex As Exception
            ErrorText = "INIT.ALL.LoadInterface ->" & ex.Message
            Log.WriteError(ErrorText, "INIT.ALL.LoadInterface", False)
            MsgBox(ex.Message, MsgBoxStyle.Critical, "INIT.LoadInterface")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds AllViews from two sources: the views of the interface database, whose source table
    ''' ParserView parses, and the procedures, whose parameters ParsingParameters extracts.
    ''' Procedure names starting with ~ are skipped. Any failing row, for instance date text that
    ''' will not convert to Date, ends the whole load through the catch and leaves AllViews partly
    ''' filled.
    ''' </summary>
    Public Shared Sub LoadALLViews()
        Try
            Dim dtViews As DataTable
            Dim dtProcedures As DataTable
            INIT.AllViews.Clear()

            dtViews = GetListViews()
            If dtViews IsNot Nothing Then
                Dim i As Integer
                For i = 0 To dtViews.Rows.Count - 1
                    Dim vw As New Views
                    vw.Name = dtViews.Rows(i)("TABLE_NAME").ToString
                    vw.SQL = dtViews.Rows(i)("VIEW_DEFINITION").ToString
                    ' DataRow column lookup ignores case when the name is unique, so Date_Created
                    ' finds a DATE_CREATED column.
                    vw.Date_Created = CType(dtViews.Rows(i)("Date_Created").ToString, Date)
                    vw.Date_Modified = CType(dtViews.Rows(i)("Date_Modified").ToString, Date)
                    ParserView(vw)
                    INIT.AllViews.Add(vw)
                Next
            End If

            dtProcedures = Schema.GetObjectsBySchema("Procedures", Nothing)

            If dtProcedures IsNot Nothing Then
                For i As Integer = 0 To dtProcedures.Rows.Count - 1
                    Dim NameObject As String = dtProcedures.Rows(i)("PROCEDURE_NAME").ToString
                    If Left(NameObject, 1) = "~" Then Continue For
                    Dim vw As New Views
                    vw.Name = NameObject
                    vw.SQL = dtProcedures.Rows(i)("PROCEDURE_DEFINITION").ToString
                    vw.Description = dtProcedures.Rows(i)("DESCRIPTION").ToString
                    vw.Date_Created = CType(dtProcedures.Rows(i)("Date_Created").ToString, Date)
                    vw.Date_Modified = CType(dtProcedures.Rows(i)("Date_Modified").ToString, Date)
                    ParsingParameters(vw)
                    INIT.AllViews.Add(vw)
                Next
            End If


        Catch ex As Exception
            ErrorText = "INIT.ALL.LoadALLViews ->" & ex.Message
            Log.WriteError(ErrorText, "INIT.ALL.LoadALLViews", False)
        End Try
    End Sub

    ''' <summary>
    ''' Sets TableName from the first line that starts with FROM in upper case, because StartsWith
    ''' is case-sensitive. Lines are split on LF only, so a trailing CR stays in each line. FROM
    ''' [Orders] AS o gives Orders, FROM Orders INNER JOIN x gives Orders, and FROM Orders; gives
    ''' Orders. A line such as FROM Orders followed only by a CR has neither a space nor a semicolon
    ''' after the name, so TableName is left unchanged, yet the scan still stops at that line.
    ''' </summary>
    Public Shared Sub ParserView(ByRef vw As Views)

        Dim lines As String = vw.SQL
        Dim F_POS As Integer
        For Each item As String In lines.Split(New Char() {vbLf})
            If item.StartsWith("FROM ") Then
                item = item.Substring(5)
                If item.StartsWith("[") Then
                    ' A bracket with no closing ] makes Substring throw, and LoadALLViews catches
                    ' the exception.
                    vw.TableName = item.Substring(1, item.IndexOf("]") - 1)
                    Exit For
                End If
                F_POS = item.IndexOf(" ")
                If F_POS = -1 Then F_POS = item.IndexOf(";")
                If F_POS >= 0 Then
                    vw.TableName = item.Substring(0, F_POS)
                End If
                Exit For
            End If
        Next
    End Sub

    Public Shared Sub ParsingParameters(ByRef vw As Views)
        Dim arr1() As String
        Dim i As Integer

        If Regex.IsMatch(vw.SQL, "^\s*PARAMETERS\s", RegexOptions.IgnoreCase) Then
            ' arr1(0) is the PARAMETERS clause up to its semicolon, and arr1(1) is the statement
            ' text up to the next semicolon.
            arr1 = Regex.Split(vw.SQL, ";")

            Try
                ' Splitting on PARAMETERS, commas and semicolons leaves the text before PARAMETERS
                ' in element 0, so the loop starts at 1. Example: PARAMETERS [Start Date]
                ' DateTime, Qty Long gives [Start Date] DateTime and Qty Long.
                Dim arrParams As String() = Regex.Split(arr1(0), "^PARAMETERS|,|;", RegexOptions.IgnoreCase Or RegexOptions.Multiline)
                For i = 1 To arrParams.Length - 1
                    If arrParams(i) = "" Then Continue For
                    Dim param As String
                    Dim typeParam As String
                    arrParams(i) = Trim(arrParams(i))
                    If InStr(1, arrParams(i), "[", CompareMethod.Text) > 0 Then
                        ' The character class [\[|\]] splits on [, | or ], so [Start Date]
                        ' DateTime becomes an empty string, Start Date and DateTime. The name
                        ' keeps its spaces, and the first word after the bracket is the type.
                        Dim arrParams1 As String() = Regex.Split(arrParams(i), "[\[|\]]", RegexOptions.IgnoreCase Or RegexOptions.Multiline)
                        Dim arrParams2() As String = Split(Trim(arrParams1(2)), " ")
                        param = arrParams1(1)
                        typeParam = arrParams2(0)
                    Else
                        ' Unbracketed entries split on single spaces, so Qty Long gives Qty and
                        ' Long. Two spaces between them would leave the type empty, and it would
                        ' then fall to Integer.
                        Dim arrParams1 As String() = Regex.Split(arrParams(i), "[ ]", RegexOptions.IgnoreCase Or RegexOptions.Multiline)
                        param = arrParams1(0)
                        typeParam = arrParams1(1)
                    End If
                    ' Matching is case-insensitive under Option Compare Text. Long, Short and any
                    ' unlisted type map to Integer.
                    Select Case typeParam
                        Case "DateTime"
                            vw.Parameters.Add(param, GetType(DateTime))
                        Case "Long", "Short"
                            vw.Parameters.Add(param, GetType(Integer))
                        Case "Decimal"
                            vw.Parameters.Add(param, GetType(Decimal))
                        Case "Bit"
                            vw.Parameters.Add(param, GetType(Boolean))
                        Case "Text"
                            vw.Parameters.Add(param, GetType(String))
                        Case Else
                            vw.Parameters.Add(param, GetType(Integer))
                    End Select
                Next
                vw.SQL = Trim(arr1(1))
                Return
            Catch ex As Exception
                MsgBox(ex.Message)
                Log.WriteError(ex.Message, "INIT.ParsingParameters", True)
            End Try
        End If
        ' Each [@ starts a name that runs to the next ]; for example, WHERE Id = [@Id] AND N =
        ' [@Name] adds Id and Name, both typed String. A repeated marker is passed to Add once per
        ' occurrence.
        If InStr(1, vw.SQL, "[@", CompareMethod.Text) > 0 Then
            arr1 = Regex.Split(vw.SQL, "\[@")
            Try
                For i = 0 To arr1.Length - 2
                    Dim arrParams() As String = Split(arr1(i + 1), "]")
                    vw.Parameters.Add(arrParams(0), GetType(String))
                Next
            Catch ex As Exception
                MsgBox(ex.Message)
                Log.WriteError(ex.Message, "INIT.ParsingParameters", True)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The order of steps matters: the lists are cleared, LoadInterface must register connection 0
    ''' before any GetDataset call, and views load before the SET_ tables. AllArgs and AllViews are
    ''' not cleared here; LoadALLViews clears AllViews itself.
    ''' </summary>
    Public Shared Sub LoadALL(
        Optional ByVal ConnectionID As Integer = 0
        )
        Try
            AllPrograms.Clear()
            AllTables.Clear()
            AllMenu.Clear()
            AllConnectionStrings.Clear()
            AllProperties.Clear()
            AllRequirements.Clear()
            AllReports.Clear()
            AllUsers.Clear()
            AllUsersRoles.Clear()
            AllWords.Clear()

            LoadInterface()         ' Подтянули имя файла интерфейса

            Save.ConnectionStrings()
            LoadALLViews()

            ' Each table's position in this array selects its list in the Select Case below, so
            ' the two must stay in the same order.
            Dim strSQL() As String = {"SET_Programs",
                                      "SET_Tables",
                                      "SET_Menu",
                                      "SET_ConnectionStrings",
                                      "SET_Properties",
                                      "SET_Requirements",
                                      "SET_Reports",
                                      "SET_Users",
                                      "SET_UsersRoles",
                                      "SET_Words"}

            For i As Integer = 0 To strSQL.Length - 1
                Dim mySql As String = String.Format("SELECT * FROM [{0}]", strSQL(i))
                ' Reads from connection 0. If GetDataset returns Nothing or a DataSet without
                ' tables, the next line throws, and the outer catch ends the whole load with the
                ' remaining tables unread.
                Dim ds As DataSet = GetDataset(mySql)
                For Each dtr As DataRow In ds.Tables(0).Rows
                    Dim op As Object = Nothing
                    Select Case i
                        Case 0
                            op = New Programs
                            INIT.AllPrograms.Add(op)
                        Case 1
                            op = New Tables
                            INIT.AllTables.Add(op)
                        Case 2
                            op = New Menus
                            INIT.AllMenu.Add(op)
                        Case 3
                            op = New ConnectionStrings
                            INIT.AllConnectionStrings.Add(op)
                        Case 4
                            op = New Properties
                            INIT.AllProperties.Add(op)
                        Case 5
                            op = New Requirements
                            INIT.AllRequirements.Add(op)
                        Case 6
                            op = New Reports
                            INIT.AllReports.Add(op)
                        Case 7
                            op = New Users
                            INIT.AllUsers.Add(op)
                        Case 8
                            op = New UsersRoles
                            INIT.AllUsersRoles.Add(op)
                        Case 9
                            op = New Words
                            INIT.AllWords.Add(op)
                    End Select

                    Dim typeInfo As Type = op.GetType
                    ' Every public field needs a column of the same name. At the first missing
                    ' one, a message is shown and the rest of that object's fields are skipped,
                    ' though its properties are still read below. Reflection does not guarantee
                    ' field order, so which fields were set before the stop is not fixed.
                    For Each itm As FieldInfo In typeInfo.GetFields
                        If Not ds.Tables(0).Columns.Contains(itm.Name) Then
                            ErrorText = "Запрос: " & mySql & " не содержит поле с именем " & itm.Name
                            MsgBox(ErrorText, MsgBoxStyle.Critical, "INIT.ALL.LoadALL")
                            Exit For
                        End If
                        Dim val As Object = dtr.Item(itm.Name)
                        If itm.FieldType Is GetType(String) Then
                            ' Concatenating with an empty string turns DBNull into "", and DeValue
                            ' then unwraps prefixed values. Non-string fields get the raw value,
                            ' so a NULL there makes SetValue throw and aborts the load.
                            val = DeValue(val & "")
                            itm.SetValue(op, val)
                        Else
                            itm.SetValue(op, val)
                        End If

                    Next
                    ' Свойства с колонкой того же имени (Menus.SQL_Catalog, SQL_Form, Reports.Caption) читаются так же.
                    For Each pr As PropertyInfo In typeInfo.GetProperties
                        ' Indexed properties receive a single Nothing index argument, and each
                        ' column value passes through DeValue as text before it is assigned.
                        If pr.CanWrite AndAlso ds.Tables(0).Columns.Contains(pr.Name) Then pr.SetValue(op, DeValue(dtr.Item(pr.Name) & ""), If(pr.GetIndexParameters.Length = 0, Nothing, New Object() {Nothing}))
                    Next
                Next ' по row

            Next

            ErrorText = ""
            ' Menus are ordered by Pos. List.Sort is not stable, so menus with equal Pos may end
            ' up in any order.
            Dim Compare As Comparison(Of Menus) = New Comparison(Of Menus)(AddressOf SortMenu)
            INIT.AllMenu.Sort(Compare)
            ' Runs last so that the connection strings read from SET_ConnectionStrings get their
            ' paths rewritten.
            UpgradeConnectionString()

        Catch ex As Exception
            ErrorText = "INIT.ALL.LoadALL ->" & ex.ToString
            Log.WriteError(ErrorText, "INIT.ALL.LoadALL", False)
        End Try
    End Sub

    ''' <summary>
    ''' For a value starting with (@@@), only the first five characters are dropped and the rest is
    ''' returned unchanged, so (@@@)abc gives abc. For a value starting with @@@, the rest is passed
    ''' to CoreSecurity.DecryptString. Anything else is returned as is.
    ''' </summary>
    Public Shared Function DeValue(ByVal Value As String) As String
        If Left(Value, 5) = "(@@@)" Then
            Return Mid(Value, 6)
        ElseIf Left(Value, 3) = "@@@" Then
            Return CoreSecurity.DecryptString(Mid(Value, 4))
        Else
            Return Value
        End If
    End Function

    ' Меняем строки подключения на реальные 
    Public Shared Sub UpgradeConnectionString()

        ' Rewrites each connection string in place in three steps. A failure, such as a missing
        ' search folder, is logged and stops processing of the remaining connection strings.
        Try
            For Each cs As ConnectionStrings In INIT.AllConnectionStrings
                '  Если в пути подключения имеется обратный слэш, то меняем на Folder_Application
                If InStr(cs.ConnectionString, "=.\", CompareMethod.Text) > 0 Then
                    ' Turns =.\ into an absolute path: Data Source=.\db.mdb becomes Data Source=
                    ' followed by Folder_Application and \db.mdb.
                    cs.ConnectionString = Replace(cs.ConnectionString, "=.\", "=" & INIT.Folder_Application & "\")
                End If
                If InStr(cs.ConnectionString, ".\App_Data\", CompareMethod.Text) > 0 Then
                    ' Catches .\App_Data\ in positions the first replacement missed, since any
                    ' =.\App_Data\ is already absolute after that step.
                    cs.ConnectionString = Replace(cs.ConnectionString, ".\App_Data\", INIT.Folder_Application & "\App_Data\")
                End If
                '  Если в строке подключения путь заполнен как * и ProgramID отличен от нуля, то до ближайшего последнего имени в папке App_Data
                If InStr(cs.ConnectionString, "*", CompareMethod.Text) > 0 And INIT.ProgramID <> 0 Then
                    ' A * anywhere in the string, while ProgramID is non-zero, triggers a file
                    ' search. The Data source key is found without regard to case, its directory
                    ' is combined with App_Data, and that folder and its subfolders are searched
                    ' for its file name pattern. For example, Data source=Data\*_Main_*.mdb
                    ' searches App_Data\Data and its subfolders. If the value is already absolute,
                    ' Path.Combine returns its directory unchanged.
                    Dim MyString As New System.Data.Common.DbConnectionStringBuilder
                    MyString.ConnectionString = cs.ConnectionString
                    Dim OldValue As String = ""
                    MyString.TryGetValue("Data source", OldValue)
                    Dim AllFiles As New SortedList
                    Dim SearchFolder As String = IO.Path.Combine(INIT.Folder_Application & "\App_Data", IO.Path.GetDirectoryName(OldValue))
                    For Each fHijo As String In IO.Directory.GetFiles(SearchFolder, IO.Path.GetFileName(OldValue), SearchOption.AllDirectories)
                        AllFiles.Add(fHijo, IO.Path.GetFullPath(fHijo))
                    Next
                    If AllFiles.Count > 0 Then
                        ' As in LoadInterface, the greatest full path in string order wins. With
                        ' no match, the connection string is left as it was.
                        MyString("Data source") = AllFiles.Values(AllFiles.Count - 1)
                        cs.ConnectionString = MyString.ConnectionString.ToString
                    End If
                End If
            Next
        Catch ex As Exception
            Log.WriteError(ex.Message, "INIT.UpgradeConnectionString", True)
        End Try

    End Sub

    ''' <summary>
    ''' Orders menus by ascending Pos, and equal positions compare as 0.
    ''' </summary>
    Private Shared Function SortMenu(MenuA As Menus, MenuB As Menus) As Integer
        If MenuA.Pos < MenuB.Pos Then Return -1
        If MenuA.Pos > MenuB.Pos Then Return 1
        Return 0
    End Function

End Class
