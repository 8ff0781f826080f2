' Copies table data from a source database connection to a target connection, adding, updating and
' optionally deleting target rows so they match the source by key columns. OK_Click runs a
' template query on both connections, pairs tables found on both by name and builds a map of table
' name to queries and key list, then hands it to START. START hides the form to the tray icon and
' calls RunSyncALL, which runs RunSyncTable for one table at a time on a BackgroundWorker;
' WorkFinished collects each result in UpdatedMessage. Problems from all tables accumulate in the
' ErrorText field, and START decides success by whether it is still empty. When the target is an
' OLE DB SQL Server connection, new rows go through SqlBulkCopy while the adapter's insert
' statements are skipped. Option Compare Text makes the = and Like string comparisons below
' case-insensitive.
Option Compare Text
Imports System.Data.OleDb
Imports System.IO
Imports System.Threading
Imports System.Threading.Thread
Imports System.ComponentModel
Imports System.Data.Common
Imports galdelix.Core
Public Class MyForm_Sync

    ''' <summary>
    ''' Index 0 is the source connection and index 1 the target; set by the constructor and
    ''' overwritten by START.
    ''' </summary>
    Private ConnectionID_ALL(1) As Integer
    ''' <summary>
    ''' Accumulates errors with a leading newline each; START and RunSyncTable declare a local of
    ''' the same name, so they reach this field through Me.ErrorText.
    ''' </summary>
    Private ErrorText As String = ""
    ''' <summary>
    ''' Key is the table name; the value is a string array of source query, target query and
    ''' comma-separated key columns, optionally followed by a source DataTable that DoWork passes
    ''' on.
    ''' </summary>
    Public ListTables As New Hashtable


    Public StartTime As DateTime
    ''' <summary>
    ''' Reset by RunSyncALL and appended by WorkFinished, one line per table.
    ''' </summary>
    Public UpdatedMessage As String = ""
    Public StatusID As Integer = 0
    ''' <summary>
    ''' When True, target rows whose key has no match in the source are deleted.
    ''' </summary>
    Public IsDeleteRows As Boolean = True
    Private _IsSQLServer As Boolean
    ''' <summary>
    ''' The index selects an entry of ConnectionID_ALL; True when its connection string contains
    ''' "sqlole" anywhere, e.g. "Provider=SQLOLEDB.1;..." gives True.
    ''' </summary>
    Default Public ReadOnly Property IsSQLServer(ByVal ArrayID As Integer) As Boolean
        Get
            Dim Info As ConnectionStrings = INIT.ConnectionInfo(ConnectionID_ALL(ArrayID))
            If Info.ConnectionString.ToLower Like "*sqlole*" Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property
    ''' <summary>
    ''' Replaced on every CreateUpdateAdapter call; the returned adapter's commands keep using the
    ''' connection set at that time.
    ''' </summary>
    Private CurrentConnection As DbConnection
    Private SQL_Insert As String = ""


    ''' <summary>
    ''' Fills both combo boxes with the known connections, preselects the given IDs and stores them
    ''' as source and target.
    ''' </summary>
    Sub New(ConnectionID_01 As Integer, ConnectionID_02 As Integer)
        MyBase.New()

        InitializeComponent()


        Dim CB As New Cbox
        CB.FILL(ConnectionID_1, "ConnectionString")
        CB.FILL(ConnectionID_2, "ConnectionString")

        ConnectionID_1.SelectedValue = ConnectionID_01.ToString
        ConnectionID_2.SelectedValue = ConnectionID_02.ToString


        ConnectionID_ALL(0) = ConnectionID_01
        ConnectionID_ALL(1) = ConnectionID_02
    End Sub

    Public Overridable Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click

        Try
            ' The target must be an OLE DB SQL Server connection; otherwise nothing is
            ' synchronized.
            If Not IsSQLServer(1) Then
                MsgBox("Не определен SQL сервер для соединения 2!", MsgBoxStyle.Critical, "Ошибка соединения")
                Exit Sub
            End If


            Dim TableTemp As New Hashtable
            ' The query must return table_name and primary_key columns, one row per key column;
            ' empty template text ends the click quietly.
            Dim SQL As String = INIT.GetFileText(".\templates\SQL\TablesSync.sql")
            If SQL = "" Then Exit Sub

            Dim DataSet1 = INIT.GetDataset(SQL, , ConnectionID_ALL(0))
            Dim DataSet2 = INIT.GetDataset(SQL, , ConnectionID_ALL(1))

            If Not DataSet1 Is Nothing And Not DataSet2 Is Nothing Then
                If DataSet1.Tables(0).Rows.Count > 0 Then
                    ' Only tables present on both connections are kept; Exit For stops at the
                    ' first name match. Repeated rows for one table join its keys, e.g. (Orders,
                    ' Id) and (Orders, Line) give "Id,Line".
                    For Each Row1 As DataRow In DataSet1.Tables(0).Rows

                        For Each Row2 As DataRow In DataSet2.Tables(0).Rows
                            Dim TableName As String = CStr(Row1("table_name"))
                            If TableName = Row2("table_name").ToString Then

                                ' Both texts contain " FROM ", so RunSyncTable runs them as SQL
                                ' text rather than as table names.
                                Dim SQL1 = "SELECT * FROM [" & TableName & "]"
                                Dim SQL2 = "SELECT * FROM [" & TableName & "]"
                                Dim PrimaryKey As String = CStr(Row1("primary_key"))
                                If TableTemp.Contains(Row1("table_name")) Then
                                    TableTemp(TableName)(2) = TableTemp(TableName)(2) & "," & PrimaryKey

                                Else
                                    TableTemp.Add(Row1("table_name"), New String() {SQL1, SQL2, PrimaryKey})
                                End If

                                Exit For
                            End If
                        Next
                    Next

                End If
            End If
            ' An empty map still reaches START, which then reports success with no table lines.
            Me.START(ConnectionID_ALL, TableTemp)

        Catch ex As Exception
            MsgBox(ex.Message.ToString, , "MyForm_sync.Ошибка")
        End Try
    End Sub

    ''' <summary>
    ''' Returns a success summary, or the accumulated error text when any table failed; the form is
    ''' closed in both cases.
    ''' </summary>
    Public Function START(ConnectionsID() As Integer, Tables As Hashtable) As String
        Dim ErrorText As String = ""
        ' Hides the form and shows the tray icon, where progress appears as balloon tips.
        ShowNotifyIcon(True)
        Waiting(True)

        AddMessage("Синхронизация", "Идет синхронизация баз данных ...")

        If Not Tables Is Nothing Then
            ListTables.Clear()
            ListTables = Tables
        Else
            MsgBox("Таблицы не определены!", MsgBoxStyle.Critical, "MyForm_Sync.START")
            Return ErrorText
        End If

        ConnectionID_ALL(0) = ConnectionsID(0)
        ConnectionID_ALL(1) = ConnectionsID(1)

        '// Start timer
        StartTime = Now()
        ' RunSyncALL pumps messages with DoEvents, so disabling the form keeps clicks such as OK
        ' from starting a second run meanwhile.
        Me.Enabled = False
        RunSyncALL()

        Waiting(False)
        ErrorText = Me.ErrorText
        If Me.ErrorText = "" Then


            Dim sp As TimeSpan = Now.Subtract(StartTime)
            ' 75.5 s gives "1 минут 15.500 секунд". Whole minutes of the TimeSpan are shown, hours
            ' included.
            Dim timeTaken As String = String.Format("{0} минут {1}.{2:D3} секунд", CLng(Math.Floor(sp.TotalMinutes)), sp.Seconds, sp.Milliseconds)


            AddMessage("Синхронизация выполнена успешно!", "Время выполнения: " & timeTaken & vbNewLine & UpdatedMessage)

            ErrorText = vbNewLine & " --- Синхронизация выполнена успешно! --- " & vbNewLine & "Время выполнения: " & timeTaken & vbNewLine & UpdatedMessage

        Else
            MsgBox(Me.ErrorText, MsgBoxStyle.Exclamation, "Возникли проблемы при обновлении")

        End If
        Me.Enabled = True
        Me.Close()
        Return ErrorText
    End Function


    ''' <summary>
    ''' Only moves the form to the tray icon; it does not stop a running synchronization.
    ''' </summary>
    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        ShowNotifyIcon(True)
    End Sub

    Private Sub frmAdminLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sFile As String = My.Application.Info.DirectoryPath & "\images\" & "Internet.png"
        ' The logo is optional; a missing file leaves the designer image.
        If System.IO.File.Exists(sFile) Then LogoPictureBox.BackgroundImage = Image.FromFile(sFile)

    End Sub

    ''' <summary>
    ''' Tables are processed strictly one after another. Each worker gets {key, value array}, and
    ''' the loop spins on IsBusy with DoEvents; the completion callback, which clears IsBusy and
    ''' calls WorkFinished, is dispatched through those DoEvents calls, so each table's result is
    ''' recorded before the next table starts.
    ''' </summary>
    Public Overridable Sub RunSyncALL()
        Try
            Me.UpdatedMessage = ""
            For Each Key As String In Me.ListTables.Keys
                Dim bw1 As BackgroundWorker

                Me.StatusID += 1

                bw1 = New BackgroundWorker
                AddHandler bw1.DoWork, AddressOf DoWork
                AddHandler bw1.RunWorkerCompleted, AddressOf WorkFinished

                Dim tbl() As Object = Me.ListTables(Key)
                bw1.RunWorkerAsync(New Object() {Key, tbl})
                While bw1.IsBusy
                    Application.DoEvents()
                End While
            Next

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Runs on a pool thread. An empty third element leaves the key list empty so RunSyncTable
    ''' reads it from the target schema; a fourth element supplies source rows and skips the source
    ''' query.
    ''' </summary>
    Private Sub DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)
        Dim Key As String = CStr(e.Argument(0))
        Dim tbl() As Object = e.Argument(1)
        Dim tn1 As String = CStr(tbl(0))
        Dim tn2 As String = CStr(tbl(1))
        Dim PrimaryKey As String = ""
        Dim MyTable As DataTable = Nothing

        If tbl.Length >= 3 Then
            If tbl(2) <> "" Then PrimaryKey = CStr(tbl(2))
        End If
        If tbl.Length = 4 Then MyTable = CType(tbl(3), DataTable)

        e.Result = Me.RunSyncTable(Key, tn1, tn2, PrimaryKey, MyTable)
    End Sub

    ''' <summary>
    ''' Returns a summary line only when the target adapter changed rows, otherwise usually "". Key
    ''' and column problems go to Me.ErrorText and skip the table, while a source read error is
    ''' returned as the table's result line instead.
    ''' </summary>
    Public Function RunSyncTable(ByVal Key As String, ByVal TableName1 As String, ByVal TableName2 As String, ByVal PrimaryKey As String, Optional ByVal TableIn As DataTable = Nothing) As String
        Dim ErrorText As String = ""

        Try
            ' '// Start timer

            Dim ts As TimeSpan
            Dim startT As DateTime = Now()

            If TableIn Is Nothing Then
                Dim AP1 As New AdapterParameters
                AP1.ConnectionID = Me.ConnectionID_ALL(0)

                AP1.IsReadOnly = True

                ' A name containing " FROM " is run as SQL, e.g. "SELECT * FROM [Orders]"; a bare
                ' name like "Orders" is read as TableDirect.
                If InStr(TableName1, " FROM ", CompareMethod.Text) > 0 Then
                    AP1.SQL = TableName1
                    AP1.CommandType = CommandType.Text
                Else
                    AP1.SQL = TableName1
                    AP1.CommandType = CommandType.TableDirect
                End If

                Dim adp1 As New MyAdapter(AP1)
                Dim DataSet1_1 As New DataSet
                adp1.Fill(DataSet1_1)
                TableIn = DataSet1_1.Tables(0)

                DataSet1_1.Dispose()
                adp1.Dispose()

                If adp1.CurrentError <> "" Then
                    ErrorText = adp1.CurrentError
                    Return ErrorText
                End If
            End If


            If ErrorText = "" Then
                Dim AP2 As New AdapterParameters
                AP2.ConnectionID = Me.ConnectionID_ALL(1)
                AP2.IsReadOnly = False


                If InStr(TableName2, " FROM ", CompareMethod.Text) > 0 Then
                    AP2.SQL = TableName2
                    AP2.CommandType = CommandType.Text
                Else
                    AP2.SQL = TableName2
                    AP2.CommandType = CommandType.TableDirect
                End If
                ' The adapter carries generated insert, update and delete commands; Nothing means
                ' the connection is unknown or the commands could not be built.
                Dim adp2 = Me.CreateUpdateAdapter(AP2.SQL, AP2.CommandType, AP2.ConnectionID, False)

                If adp2 Is Nothing Then
                    Me.ErrorText &= vbNewLine & "Проверьте запрос на 2 сервере: " & AP2.SQL
                    Return ""
                End If


                ' The key from the target schema may be "", or Nothing if reading the schema
                ' failed.
                If PrimaryKey = "" Then
                    PrimaryKey = GetPrimaryKey(adp2)
                End If


                Dim DataSet2_1 = New DataSet
                adp2.Fill(DataSet2_1)

                Dim Table1 As DataTable = TableIn


                Dim Table2 As DataTable = DataSet2_1.Tables(0)
                ' Shared column names. DataColumnCollection.Contains ignores case but
                ' List.Contains does not, so the second pass adds target spellings that differ
                ' from a source name only in case.
                Dim Columns As New List(Of String)

                For Each col1 As DataColumn In Table1.Columns
                    If Table2.Columns.Contains(col1.ColumnName) Then
                        Columns.Add(col1.ColumnName)
                    End If
                Next
                For Each col2 As DataColumn In Table2.Columns
                    If Table1.Columns.Contains(col2.ColumnName) AndAlso Not Columns.Contains(col2.ColumnName) Then
                        Columns.Add(col2.ColumnName)
                    End If
                Next


                ' An empty key splits into one empty name that is never a column, so a keyless
                ' table is reported and skipped here; "Id, Line" with a space fails too, because "
                ' Line" is not a column name.
                For Each Value As String In Split(PrimaryKey, ",", , CompareMethod.Text)
                    If Not Columns.Contains(Value) Then
                        Me.ErrorText &= vbNewLine & "Нет ключевых полей в запросе: " & AP2.SQL
                        Return ""
                    End If
                Next


                ' '// Удаление данных из 2-ого сервера если таковые были удалены на 1-ом
                If Me.IsDeleteRows Then
                    ' Runs before the update loop; rows it marks Deleted are left out of the later
                    ' Table2.Select calls, which by default search only current rows.
                    DeleteRows(Table1, Table2, PrimaryKey, Columns)
                End If


                ' '// Обновление данных из 1 таблицы в 2-ую
                Dim CountAll As Integer = Table1.Rows.Count
                Dim CountUpdate As Integer = 0
                Dim newRow As DataRow = Nothing
                ' An empty copy of the target schema that collects new rows for the bulk copy.
                Dim tableTemp = Table2.Clone
                ' -1 marks a SQL Server target, whose new rows go to tableTemp; 0 adds them to
                ' Table2 so the adapter inserts them.
                Dim cout1 As Integer = If(Me.IsSQLServer(1), -1, 0)
                For Each row1 As DataRow In Table1.Rows
                    If PrimaryKey <> "" Then
                        Dim Filter As String = GetFilter(row1, PrimaryKey)
                        ' Only the first target row matching the key is updated.
                        Dim row2s() As DataRow = Table2.Select(Filter)
                        If row2s.Count = 0 Then

                            If cout1 = -1 Then
                                newRow = tableTemp.NewRow
                            Else
                                newRow = Table2.NewRow
                            End If

                            For Each Column As String In Columns
                                newRow(Column) = row1(Column)
                            Next

                            If cout1 = -1 Then
                                tableTemp.Rows.Add(newRow)
                            Else
                                Table2.Rows.Add(newRow)
                            End If

                        Else

                            For Each Column As String In Columns
                                ' Assigning marks a row Modified even when the value is unchanged,
                                ' so comparing first keeps unchanged rows out of the UPDATE
                                ' statements; DBNull equals DBNull here.
                                If row2s(0)(Column).Equals(row1(Column)) = False Then
                                    row2s(0)(Column) = row1(Column)
                                End If
                            Next
                        End If
                        ' Progress appears at rows 0, 25, 50 and so on; ts.Minutes leaves out
                        ' whole hours.
                        If (CountUpdate Mod 25 = 0) Then
                            Dim Nw As DateTime = Now
                            ts = Nw.Subtract(startT)
                            Me.AddMessage("Таблица: " & Key, "Проверка строк: " & CStr(CountUpdate) & "/" & CStr(CountAll) & String.Format(" Время: {0:D2}:{1:D2}:{2:D3}", ts.Minutes, ts.Seconds, ts.Milliseconds) & "")

                        End If

                        CountUpdate += 1
                    End If
                Next
                ' '// Save data for second DB
                Dim Nw2 As DateTime = Now
                ts = Nw2.Subtract(startT)
                Me.AddMessage("Таблица: " & Key, "Идет сохранение данных" & String.Format(". Время: {0:D2}:{1:D2}:{2:D3}", ts.Minutes, ts.Seconds, ts.Milliseconds) & "")


                ' A failing row gets a RowError and the remaining rows are still sent; every such
                ' error is then copied into Me.ErrorText.
                adp2.ContinueUpdateOnError = True
                ' The count covers deleted and modified rows, plus added ones when the target is
                ' not SQL Server; bulk-copied rows are not included.
                Dim UpdateResult As Integer = adp2.Update(DataSet2_1)
                For Each errRow As DataRow In DataSet2_1.Tables(0).GetErrors
                    Me.ErrorText &= vbNewLine & "Таблица " & Key & ". " & errRow.RowError
                Next

                '' End of the process 
                If cout1 = -1 AndAlso tableTemp.Rows.Count > 0 Then
                    sql_InsertRows(tableTemp, Key)
                End If


                ' A table whose only changes were bulk-inserted rows therefore returns "" here.
                If UpdateResult > 0 Then
                    Nw2 = Now
                    ts = Nw2.Subtract(startT)
                    ErrorText = "Таблица " & Key & ". Всего изменено записей " & CStr(UpdateResult) & String.Format(". Время: {0:D2}:{1:D2}:{2:D3}", ts.Minutes, ts.Seconds, ts.Milliseconds) & ""

                End If

                Table1.Dispose()
                Table2.Dispose()
                DataSet2_1.Dispose()
                adp2.Dispose()
            End If
        Catch ex As Exception
            Me.ErrorText &= vbNewLine & "Таблица " & Key & ". " & ex.Message
            MsgBox(ex.ToString)
        End Try
        Return ErrorText
    End Function

    Private Sub WorkFinished(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        If e.Error Is Nothing Then
            If e.Cancelled Then
                Me.UpdatedMessage &= vbNewLine & "Отменен"
            Else
                Me.UpdatedMessage &= vbNewLine & e.Result.ToString
            End If
        Else
            Me.UpdatedMessage &= vbNewLine & e.Error.Message
        End If
    End Sub

    ''' <summary>
    ''' Target rows freshly filled are Unchanged, so Delete only marks them and the For Each over
    ''' Rows is not disturbed; the adapter later sends them as DELETE. An exception stops the scan
    ''' and the count so far is returned.
    ''' </summary>
    Public Function DeleteRows(ByRef Table1 As DataTable, ByRef Table2 As DataTable, ByVal PrimaryKey As String, ByVal MyColumns As List(Of String)) As Integer
        Dim CountDelet As Integer = 0
        If PrimaryKey = "" Then

        Else
            Dim Filter As String = ""
            Try
                For Each row2 As DataRow In Table2.Rows
                    Filter = GetFilter(row2, PrimaryKey)
                    Dim row1s() As DataRow = Table1.Select(Filter)
                    If row1s.Count = 0 Then
                        row2.Delete()
                        CountDelet += 1
                    End If
                Next

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "MyForm_Sync.DeleteRows")
            End Try
        End If

        Return CountDelet
    End Function

    ''' <summary>
    ''' Builds a DataTable.Select expression ANDed over the key columns, using the column types of
    ''' the row's own table. Key "Id,Name" with Id 5 and Name O'Hara gives [Id] = 5 AND [Name] =
    ''' 'O''Hara'; dates become #MM/dd/yyyy HH:mm:ss.fff# in the invariant culture.
    ''' </summary>
    Public Function GetFilter(ByVal row As DataRow, ByVal PrimaryKey As String) As String
        Dim Filter As String = ""
        Dim Sep As String = ""

        For Each Value As String In Split(PrimaryKey, ",", , CompareMethod.Text)
            If row.Table.Columns(Value).DataType Is GetType(String) OrElse row.Table.Columns(Value).DataType Is GetType(Guid) Then
                Filter &= Sep & "[" & Value & "] = '" & row(Value).ToString.Replace("'", "''") & "'"
            ElseIf row.Table.Columns(Value).DataType Is GetType(DateTime) Then
                Filter &= Sep & "[" & Value & "] = #" & CDate(row(Value)).ToString("MM/dd/yyyy HH:mm:ss.fff", System.Globalization.CultureInfo.InvariantCulture) & "#"
            Else
                Filter &= Sep & "[" & Value & "] = " & Convert.ToString(row(Value), System.Globalization.CultureInfo.InvariantCulture)
            End If
            Sep = " AND "
        Next

        Return Filter
    End Function

    ''' <summary>
    ''' Reads the key columns through FillSchema and joins them with commas, e.g. "Id,Line"; returns
    ''' "" when the schema has no key and Nothing when the schema read fails.
    ''' </summary>
    Public Function GetPrimaryKey(ByVal adp As DbDataAdapter) As String
        Dim PrimaryKey As String = ""
        Dim dt2 As New DataTable
        Try

            adp.FillSchema(dt2, SchemaType.Mapped)
            Dim Separate As String = ""
            For Each pc As DataColumn In dt2.PrimaryKey
                PrimaryKey &= Separate & pc.ColumnName
                Separate = ","
            Next
        Catch ex As Exception
            PrimaryKey = Nothing
        End Try


        Return PrimaryKey
    End Function

    ''' <summary>
    ''' Removes the OLE DB provider token so SqlClient accepts the connection string; KeepIdentity
    ''' writes the source's identity values instead of letting the server generate them. With no
    ''' column mappings, columns are matched by position, and NewTable follows the target query's
    ''' column order.
    ''' </summary>
    Sub sql_InsertRows(ByVal NewTable As DataTable, ByVal TableName As String)
        Dim Info As ConnectionStrings = INIT.ConnectionInfo(Me.ConnectionID_ALL(1))
        Try

            Dim ConnectionString As String = Replace(Info.ConnectionString, "Provider=SQLOLEDB.1;", "", , , CompareMethod.Text)

            Using bulkCopy As New SqlClient.SqlBulkCopy(ConnectionString, SqlClient.SqlBulkCopyOptions.KeepIdentity)

                bulkCopy.DestinationTableName = "dbo.[" & TableName & "]"

                Try
                    bulkCopy.WriteToServer(NewTable)

                Catch ex As Exception
                    ErrorText &= vbNewLine & ex.Message
                    MsgBox("InsertRows. " & ErrorText)

                Finally
                End Try
            End Using


        Catch ex As Exception
            MsgBox("InsertRows. " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Two uppercase hex digits per byte after "0x", e.g. {1, 171} gives "0x01AB".
    ''' </summary>
    Public Function ToHexString(ByVal bytes() As Byte) As String
        Dim s As String = "0x"
        For i As Integer = 0 To bytes.Length - 1
            s &= Microsoft.VisualBasic.Right("0" & Hex(bytes(i)), 2)
        Next
        Return s
    End Function

    ''' <summary>
    ''' Builds an adapter for the connection's provider and lets a command builder generate insert,
    ''' delete and update commands from the select, quoting names in brackets; building them needs
    ''' key columns in the select's result. Failures either return Nothing with a message box or add
    ''' to ErrorText.
    ''' </summary>
    Public Function CreateUpdateAdapter(ByVal SQL As String, Optional ByVal CommandType1 As CommandType = CommandType.Text, Optional ByVal ConnectionID As Integer = 0, Optional ByVal IsReadOnly As Boolean = True) As DbDataAdapter
        Dim Info As ConnectionStrings = INIT.ConnectionString(ConnectionID)

        Try

            If Info Is Nothing Then
                MsgBox("CreateUpdateAdapter. Соединение не существует. Код = " & CStr(ConnectionID))
                Return Nothing
            End If

            Dim Factory As DbProviderFactory = DbProviderFactories.GetFactory(Info.ProviderInvariantName)
            CurrentConnection = Factory.CreateConnection
            CurrentConnection.ConnectionString = Info.ConnectionString

            Dim adp_Temp As DbDataAdapter = Factory.CreateDataAdapter

            Dim _cmd As DbCommand = Me.CurrentConnection.CreateCommand
            _cmd.CommandType = CommandType1
            _cmd.CommandText = SQL
            _cmd.Connection = Me.CurrentConnection
            adp_Temp.SelectCommand = _cmd

            Dim cmdBuilder As DbCommandBuilder = Factory.CreateCommandBuilder

            Try
                cmdBuilder.DataAdapter = adp_Temp
                cmdBuilder.QuotePrefix = "["
                cmdBuilder.QuoteSuffix = "]"
                cmdBuilder.RefreshSchema()

                adp_Temp.InsertCommand = cmdBuilder.GetInsertCommand
                adp_Temp.DeleteCommand = cmdBuilder.GetDeleteCommand
                adp_Temp.UpdateCommand = cmdBuilder.GetUpdateCommand

            Catch ex As Exception
                ErrorText &= vbNewLine & "Ошибка. Создание команд Insert, Delete, Update. " & ex.Message
                Return Nothing
            End Try


            ' For OLE DB SQL Server targets, insert statements are skipped here because new rows
            ' are written by bulk copy instead.
            If TypeOf adp_Temp Is OleDb.OleDbDataAdapter AndAlso Info.ConnectionString.ToLower Like "*sqlole*" Then
                Dim ada As OleDb.OleDbDataAdapter = CType(adp_Temp, OleDb.OleDbDataAdapter)
                AddHandler ada.RowUpdating, AddressOf OnRowUpdatingOLEDB
            End If

            Return adp_Temp

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "MyAdapter.GetDbDataAdapter")
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Setting SkipCurrentRow keeps the adapter from sending an INSERT for that row.
    ''' </summary>
    Public Sub OnRowUpdatingOLEDB(ByVal sender As Object, ByVal e As OleDbRowUpdatingEventArgs)


        Try
            Dim changes As DataSet = e.Row.Table.DataSet.GetChanges(DataRowState.Added)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Try
            If (e.StatementType = StatementType.Insert) Then
                e.Status = UpdateStatus.SkipCurrentRow
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Swaps the logo for the busy picture while work runs and sets the wait cursor.
    ''' </summary>
    Public Sub Waiting(ByVal IsVisible As Boolean)
        If IsVisible Then
            Me.Cursor = Cursors.WaitCursor
            Me.LogoPictureBox.Visible = False
            Me.PictureBox1.Visible = True
        Else
            Me.Cursor = Cursors.Default
            Me.LogoPictureBox.Visible = True
            Me.PictureBox1.Visible = False
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sp As TimeSpan = Now.Subtract(StartTime)
    End Sub


    Private Delegate Sub AddMessageCallback(ByVal Caption As String, ByVal Text As String, ByVal IsError As Boolean)
    ' '// Update the Label control with the given value.
    Private Delegate Sub StDelegate(ByVal Info As System.Windows.Forms.Label, ByVal Text As String)
    ''' <summary>
    ''' When called from another thread, the update is marshalled to the label's thread through
    ''' Invoke and SetText runs again there.
    ''' </summary>
    Private Sub SetText(ByVal Info As Label, ByVal Text As String)
        ' '// InvokeRequired required compares the thread ID of the
        ' '// calling thread to the thread ID of the creating thread.
        ' '// If these threads are different, it returns true.
        If Info.InvokeRequired Then
            Dim d As New StDelegate(AddressOf SetText)
            Info.Invoke(d, New Object() {Info, Text})

        Else
            Info.Text = Text
        End If
        Me.AddMessage("Синхронизация", "Идет синхронизация " & Text)
    End Sub

    ''' <summary>
    ''' With IsError a modal box appears before the balloon; any failure is shown rather than passed
    ''' on.
    ''' </summary>
    Public Sub AddMessage(ByVal Caption As String, ByVal Text As String, Optional ByVal IsError As Boolean = False)
        Try
            If IsError Then
                MsgBox(Text, MsgBoxStyle.Critical, Caption)
            End If
            Me.NotifyIcon1.ShowBalloonTip(1, Caption, Text, ToolTipIcon.Info)

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' False restores the form and removes the tray icon; True shows the icon with a balloon whose
    ''' text is the form's caption, then hides the form.
    ''' </summary>
    Public Sub ShowNotifyIcon(ByVal IsVisible As Boolean)
        If IsVisible = False Then
            Me.NotifyIcon1.Visible = False
            Me.Show()
        Else
            Me.NotifyIcon1.Visible = True
            Me.NotifyIcon1.Text = "Синхронизация"
            Me.NotifyIcon1.ShowBalloonTip(1, Me.NotifyIcon1.Text, Text, ToolTipIcon.Info)
            Me.Hide()
        End If
    End Sub

    Private Sub NotifyIcon1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.DoubleClick
        ShowNotifyIcon(False)
    End Sub

    Private Sub ОткрытьToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ОткрытьToolStripMenuItem.Click
        ShowNotifyIcon(False)
    End Sub
End Class
