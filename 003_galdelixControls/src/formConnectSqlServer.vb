' Lets a user pick an SQL Server instance and a database, test an OLE DB connection to them,
' create the database from a script file, and store the finished connection string as a row of
' SET_ConnectionStrings. Server and database names are fetched on worker threads and handed back
' to the UI thread one by one through BeginInvoke. ConnectionString builds the string from the
' form's fields and also copies it into sqlConnectionString, whose text ButOK_Click later checks
' before doing anything. GetDbConnection, ExecuteNonQuery, ExecuteQueryRows and ExecuteQueryGO
' each create and open their own connection, and they report failures in message boxes through
' ViewError instead of throwing. The usual flow ends in RefreshMainForm, which refills the login
' form's connection list and disposes this form.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System
Imports System.ComponentModel
Imports galdelix.Core

Public Class formConnectSqlServer
    Public TABLE_NAME As String = ""
    ''' <summary>
    ''' When this stays Nothing, RefreshMainForm returns at once and the form is not disposed there.
    ''' </summary>
    Public FormLogin As MyForm_Login
    ''' <summary>
    ''' A non-empty value makes GetDbConnection use this string and ignore the form's fields;
    ''' CreateDatabaseByConnectionString sets it only for the length of one script run.
    ''' </summary>
    Public MyConnectionString As String = ""

    Private Sub formConnectSqlServer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Server discovery starts as soon as the form opens; the handler ignores its arguments, so
        ' Nothing is enough.
        ButAddServers_Click(Nothing, Nothing)
    End Sub

    Private Sub cbxIntegratedSecurity_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxIntegratedSecurity.CheckedChanged
        ' Any change of login mode invalidates the last test, so the database group stays locked
        ' until a new test succeeds.
        gbxDatabase.Enabled = False
        If cbxIntegratedSecurity.Checked Then
            SqlServerUserID.Text = String.Empty
            SqlServerPassword.Text = String.Empty
            SqlServerUserID.Enabled = False
            SqlServerPassword.Enabled = False
            ' Windows login needs no user or password, so the connection is tested at once.
            btnSqlServerTest_Click(Nothing, Nothing)
        Else
            SqlServerUserID.Enabled = True
            SqlServerPassword.Enabled = True
            ' The old status no longer applies once credentials have to be typed.
            LabelStatus.Text = ""

        End If
    End Sub

    Private Sub ButCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButCancel.Click
        ' Closes the form without saving anything.
        Me.Dispose()
    End Sub

    Delegate Function ControlInvoker(ByVal value As Control) As String
    ''' <summary>
    ''' Reads a control's text from any thread: on a worker thread it calls itself again through a
    ''' synchronous Invoke on the control's own thread and returns that result. Any error is shown
    ''' in a message box and an empty string is returned.
    ''' </summary>
    Function GetControlText(ByVal c As Control) As String
        Dim _text = ""
        Try
            If c.InvokeRequired Then
                Dim d As New ControlInvoker(AddressOf GetControlText)
                Dim _value = c.Invoke(d, New Object() {c})
                _text = _value.ToString()
            Else
                _text = c.Text.ToString()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical + vbOKOnly, "Ошибка")
        End Try
        Return _text
    End Function

    ''' <summary>
    ''' Joins the server name, catalog and login part. For example server SRV\SQLEXPRESS, catalog
    ''' Shop and Windows login give "Provider=SQLOLEDB;Data Source=SRV\SQLEXPRESS;Initial
    ''' Catalog=Shop;Integrated Security=SSPI;". An empty catalog leaves "Initial Catalog=" with
    ''' nothing after it.
    ''' </summary>
    Private Function ConnectionString(ByVal InitialCatalog1 As String) As String
        Dim _connectionString As String = ""
        Try
            _connectionString = "Provider=SQLOLEDB;Data Source=" + GetControlText(SqlServerName) + ";Initial Catalog=" + InitialCatalog1
            'Или без названия сервера (".\SQLEXPRESS" или просто ".")
            If cbxIntegratedSecurity.Checked Then ' integrated security
                _connectionString += ";Integrated Security=SSPI;"
            Else
                _connectionString += ";User ID=" + GetControlText(SqlServerUserID) + ";Password=" + GetControlText(SqlServerPassword)
                ' user 'sa' with password
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical + vbOKOnly, "Ошибка сохранения")
        End Try
        ' The string is mirrored into the text box even if building it failed part way, because
        ' ButOK_Click only checks that this text box is non-empty.
        SetConnectionStringText(_connectionString)
        Return _connectionString
    End Function

    ''' <summary>
    ''' Off the UI thread the update is only posted with BeginInvoke, so the text box can change
    ''' after this method has returned.
    ''' </summary>
    Private Sub SetConnectionStringText(ByVal text As String)
        If sqlConnectionString.InvokeRequired Then
            Me.BeginInvoke(New SetMessageCallback(AddressOf SetConnectionStringText), text)
        Else
            sqlConnectionString.Text = text
        End If
    End Sub

    Private Sub btnSqlServerTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSqlServerTest.Click
        LabelStatus.Text = "Соединение с сервером. Ждите 15-20 секунд ..."
        LabelStatus.ForeColor = Color.DarkBlue
        ' Open below blocks the UI thread, so the label is repainted now or the waiting message
        ' would never appear.
        LabelStatus.Refresh()
        gbxDatabase.Enabled = False
        btnSqlServerTest.Enabled = False
        ' Uses whatever database text is present; with an empty one the server's default catalog
        ' for the login is used.
        Dim _connectionString = ConnectionString(SqlDatabase.Text)
        ' The string is empty only when building it threw before anything was assigned.
        If _connectionString <> String.Empty Then
            Using myconnection As New OleDbConnection(_connectionString)
                Try
                    myconnection.Open()
                    myconnection.Close()
                    ' A successful Open and Close is the only path that unlocks database
                    ' selection.
                    gbxDatabase.Enabled = True
                    LabelStatus.Text = "Проверка прошла успешно. Выберите базу данных."
                    LabelStatus.ForeColor = Color.DarkGreen
                Catch ex As Exception
                    LabelStatus.Text = "Ошибка. Проверьте сервер, логин и пароль пользователя."
                    LabelStatus.ForeColor = Color.Red
                End Try
            End Using
        End If
        ' Re-enabled whether the test passed or failed.
        btnSqlServerTest.Enabled = True
    End Sub

    Private Sub ButAddServers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButAddServers.Click
        SqlServerName.Items.Clear()
        ' The enumeration can take a long time, so it runs off the UI thread. A new Thread is a
        ' foreground thread by default, so the process keeps running until GetNetworkInstances
        ' returns.
        Dim thread As New Threading.Thread(AddressOf GetNetworkInstances)
        thread.Start()
    End Sub

    Private Delegate Sub SetMessageCallback(ByVal text As String)
    ''' <summary>
    ''' Called from the enumeration thread; each name is posted to the UI thread and added to the
    ''' list in the order the rows arrive.
    ''' </summary>
    Private Sub AddNetworkInstance(ByVal text As String)
        If SqlServerName.InvokeRequired Then
            Dim d As New SetMessageCallback(AddressOf AddNetworkInstance)
            Me.BeginInvoke(d, text)
        Else
            SqlServerName.Items.Add(text)
        End If

    End Sub
    ''' <summary>
    ''' Turns each row of the network enumeration into a name for the server list. ServerName SRV
    ''' with InstanceName SQLEXPRESS gives SRV\SQLEXPRESS, and an empty InstanceName gives just SRV.
    ''' </summary>
    Private Sub GetNetworkInstances()
        Dim instance As String = String.Empty
        Dim enumerator As System.Data.Sql.SqlDataSourceEnumerator = _
        System.Data.Sql.SqlDataSourceEnumerator.Instance
        Dim table As DataTable
        ' Поток без обработки ошибки завершает процесс: под Mono GetDataSources не реализован (NotImplementedException),
        ' тогда список серверов пуст и имя сервера вводится вручную.
        Try
            table = enumerator.GetDataSources()
        Catch ex As NotImplementedException
            ' Only this exception is handled; the list then stays empty and the server name has to
            ' be typed.
            Exit Sub
        End Try
        For Each _row As DataRow In table.Rows
            instance = String.Empty
            instance = CStr(_row("ServerName"))
            ' ToString on a DBNull value gives an empty string, so a row without an instance name
            ' is treated as a default instance.
            If _row("InstanceName").ToString().Length > 0 Then
                instance = instance & "\" & _row("InstanceName")
            End If
            AddNetworkInstance(instance)
        Next
    End Sub
    ''' <summary>
    ''' Возвращаем подключение к SQL Server
    ''' </summary>
    ''' <param name="Database">Имя базы данных (Initial Catalog)</param>
    ''' <returns>DbConnection</returns>
    ''' <remarks></remarks>
    Public Function GetDbConnection(ByVal Database As String) As System.Data.Common.DbConnection
        ' Builds an unopened connection through the OLE DB provider factory; the caller opens it
        ' and owns it. Returns Nothing after showing an error if anything fails.
        Try
            Dim AccessFactory As System.Data.Common.DbProviderFactory
            Dim AccessObject As System.Data.Common.DbConnection
            AccessFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.OleDB")
            AccessObject = AccessFactory.CreateConnection()
            ' A non-empty MyConnectionString takes priority, and the Database argument is then
            ' ignored.
            If MyConnectionString <> "" Then
                AccessObject.ConnectionString = MyConnectionString
            Else
                AccessObject.ConnectionString = ConnectionString(Database)
            End If
            Return AccessObject
        Catch ex As Exception
            ViewError("GetDbConnection;;" & ex.Message)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Expects "Method;;message": "GetDbConnection;;Timeout" shows "Timeout" with the title
    ''' "Ошибка. GetDbConnection". Text without ";;" is shown whole under the plain title, and
    ''' anything after a second ";;" is dropped.
    ''' </summary>
    Private Sub ViewError(ByVal text As String)
        Dim _err As String() = Split(text, ";;")
        If _err.Length > 1 Then
            MsgBox(_err(1), vbCritical + vbOKOnly, "Ошибка. " & _err(0))
        Else
            MsgBox(text, vbCritical + vbOKOnly, "Ошибка")
        End If
    End Sub

    ''' <summary>
    ''' Выполнение Insert, Update, Create Table и др. без возврата результатов
    ''' </summary>
    ''' <param name="SQL">набор строк SQL-команд</param>
    ''' <returns>Boolean - True, если операция выполнена без ошибок</returns>
    ''' <remarks></remarks>
    Public Function ExecuteNonQuery(ByVal SQL As String, ByVal Database As String) As Boolean
        ' Stays False unless the command finishes without an exception.
        Dim _result As Boolean = False
        Dim _AccessObject As System.Data.Common.DbConnection = GetDbConnection(Database)
        Dim _close As Boolean = False
        Dim _End As String = ""
        ' The Using disposes the connection when the block ends, so each connection from
        ' GetDbConnection serves one call only. If GetDbConnection returned Nothing, reading State
        ' throws inside the Try and the general Catch reports it.
        Using AccessObject As System.Data.Common.DbConnection = _AccessObject
            Try
                ' The connection is closed in Finally only if this method opened it; _close
                ' records that.
                If _AccessObject.State = ConnectionState.Closed Then
                    _close = True
                    _AccessObject.Open()
                End If
                Dim AccessCommand As System.Data.Common.DbCommand
                AccessCommand = _AccessObject.CreateCommand
                AccessCommand.CommandType = CommandType.Text
                'Выполнение нескольких Update, Insert, Create Table (любых 
                'выполняющих действия) запросов без возвращения результатов: separate multiple statements with semicolons.
                AccessCommand.CommandText = SQL
                AccessCommand.ExecuteNonQuery()
                _result = True
            Catch ae As System.Data.Common.DbException
                ' Provider errors are shown without the SQL text; any other exception also appends
                ' the query so it can be checked.
                ViewError("ExecuteNonQuery;;" & ae.ToString)
            Catch ex As Exception
                ViewError("ExecuteNonQuery;;" & ex.ToString & ". Проверьте запрос: " & SQL)
            Finally
                If _close Then
                    _AccessObject.Close()
                End If
            End Try
        End Using
        Return _result
    End Function

    ''' <summary>
    ''' Возвращаем строки запроса в HashTable
    ''' </summary>
    ''' <param name="SQL">SQL-Select запросы</param>
    ''' <param name="CommandName">List - возвращаем значения первой колонки</param>
    ''' <param name="Database">Имя базы данных (Initial Catalog)</param>
    ''' <returns>Hashtable</returns>
    ''' <remarks></remarks>
    Public Function ExecuteQueryRows(ByVal SQL As String, _
                Optional ByVal CommandName As String = "List", _
                Optional ByVal Database As String = "") As Hashtable
        ' Rows are keyed 0, 1, 2 … in reader order, each holding the value of the first column.
        ' For any CommandName other than "List" the rows are read but nothing is stored, so the
        ' table comes back empty.
        Try
            Dim _AccessObject As System.Data.Common.DbConnection = GetDbConnection(Database)
            Dim _close As Boolean = False
            Dim _End As String = ""
            Dim _rows As New Hashtable
            Using AccessObject As System.Data.Common.DbConnection = _AccessObject
                Try
                    If _AccessObject.State = ConnectionState.Closed Then
                        _close = True
                        _AccessObject.Open()
                    End If
                    Dim AccessCommand As System.Data.Common.DbCommand
                    AccessCommand = _AccessObject.CreateCommand
                    AccessCommand.CommandType = CommandType.Text
                    'Выполняем запрос
                    AccessCommand.CommandText = SQL
                    Dim AccessDataReader As OleDbDataReader = AccessCommand.ExecuteReader()
                    Dim i As Integer = 0
                    While AccessDataReader.Read()
                        Select Case CommandName
                            Case "List" : _rows.Add(i, AccessDataReader(0))
                        End Select
                        ' The counter advances on every row, whether or not it was stored, so keys
                        ' always match row positions.
                        i += 1
                    End While
                    AccessDataReader.Close()
                Catch ae As System.Data.Common.DbException
                    ViewError("ExecuteQueryRows;;" & ae.ToString)
                Catch ex As Exception
                    ViewError("ExecuteQueryRows;;" & ex.ToString & ". Проверьте запрос: " & SQL)
                Finally
                    If _close Then
                        _AccessObject.Close()
                    End If
                End Try
            End Using
            If _End <> "" Then ViewError(_End)
            ' After a query error caught inside, the method still returns the rows gathered so
            ' far, often none. It returns Nothing only when the outer Try fails.
            Return _rows
        Catch ex As Exception
            ViewError("ExecuteQueryRows;;" & ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Запросы с оператором GO с результатами только в ошибках
    ''' </summary>
    ''' <param name="SQL">Строка с обычными SQL-операторами и блоками, разделенными GO: 
    ''' CREATE TABLE  ... GO
    ''' INSERT  ... GO
    ''' </param>
    ''' <param name="Database"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ExecuteQueryGO(ByVal SQL As String, ByVal Database As String) As Boolean
        ' Runs a script in batches, one after another on one connection. The first failing batch
        ' stops the rest, and the batches already run stay applied because no transaction is used.
        Dim _result As Boolean = False
        Dim _AccessObject As System.Data.Common.DbConnection = GetDbConnection(Database)
        Dim _close As Boolean = False
        Dim _End As String = ""
        Using AccessObject As System.Data.Common.DbConnection = _AccessObject
            Try
                If _AccessObject.State = ConnectionState.Closed Then
                    _close = True
                    _AccessObject.Open()
                End If
                'Выполнение нескольких Update, Insert, Create Table (любых 
                'выполняющих действия) запросов без возвращения результатов: 
                Dim _commands As String() = System.Text.RegularExpressions.Regex.Split(SQL, "^[ \t]*GO\r\n", System.Text.RegularExpressions.RegexOptions.IgnoreCase Or System.Text.RegularExpressions.RegexOptions.Multiline)

                Dim AccessCommand As System.Data.Common.DbCommand
                AccessCommand = _AccessObject.CreateCommand
                AccessCommand.CommandType = CommandType.Text
                'Операция длинная, поэтому показываем и выводим сообщение о статусе в ProgressBar1
                ProgressBar1.Visible = True
                ProgressBar1.Value = 1
                ' Maximum counts every piece, empty ones included; PerformStep advances by the
                ' bar's Step on each loop pass, including the skipped empty ones.
                ProgressBar1.Maximum = _commands.Length
                For Each command As String In _commands
                    If command <> "" Then
                        ' Each pair of double quotes becomes a pair of single quotes before the
                        ' batch runs.
                        AccessCommand.CommandText = Replace(command, """""", "''") 'для создаваемых UPDATE или INSERT и т.п.
                        AccessCommand.ExecuteNonQuery()
                    End If
                    ProgressBar1.PerformStep()
                Next
                ProgressBar1.Visible = False
                _result = True
            Catch ae As System.Data.Common.DbException
                ViewError("ExecuteNonQuery;;" & ae.ToString)
            Catch ex As Exception
                ViewError("ExecuteNonQuery;;" & ex.ToString & ". Проверьте запрос: " & SQL)
            Finally
                If _close Then
                    _AccessObject.Close()
                End If
            End Try
        End Using
        ' Hidden again here too, because an exception skips the hide inside the Try.
        ProgressBar1.Visible = False
        Return _result
    End Function

    Private Sub ButAddDatabases_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButAddDatabases.Click
        Try
            SqlDatabase.Items.Clear()
            Dim thread As New Threading.Thread(AddressOf GetDatabases)
            thread.Start()
        Catch ex As Exception
            ViewError("ButAddDatabases_Click;;" & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Lists user databases: database_id above 4 leaves out master, tempdb, model and msdb. No
    ''' catalog is passed, so the login's default database is used for the query.
    ''' </summary>
    Private Sub GetDatabases()
        Dim _result As Hashtable = ExecuteQueryRows("SELECT name FROM sys.databases d WHERE d.database_id > 4")
        ' Keys run from 0 to Count - 1 in row order, so Item(i) returns the names in the order the
        ' query gave them.
        For i As Integer = 0 To _result.Keys.Count - 1
            AddDatabases(_result.Item(i))
        Next
    End Sub

    ''' <summary>
    ''' Like AddNetworkInstance, this posts each name from the worker thread to the UI thread before
    ''' touching the list.
    ''' </summary>
    Private Sub AddDatabases(ByVal text As String)
        If SqlDatabase.InvokeRequired Then
            Dim d As New SetMessageCallback(AddressOf AddDatabases)
            Me.BeginInvoke(d, text)
        Else
            SqlDatabase.Items.Add(text)
        End If
    End Sub

    Private Sub txtSqlServerInitialCat_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SqlDatabase.Enter
        ' Loads only an empty list. The Validating handler below clears it whenever the server or
        ' login group is left, so the next focus reloads it with the new settings.
        If SqlDatabase.Items.Count = 0 Then
            ButAddDatabases_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub gbxSqlServer4_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gbxUser.Validating, gbxSqlServer.Validating
        ' Empties the database list so it will be loaded again with the current server and login.
        SqlDatabase.Items.Clear()
    End Sub

    Private Sub txtSqlServerDBName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SqlServerName.TextChanged
        ' The login group is usable only once a server name is present.
        gbxUser.Enabled = SqlServerName.Text <> ""
        LabelStatus.Text = ""
        If SqlServerName.Text = "" Then
            gbxDatabase.Enabled = False
            ButOK.Enabled = False
        End If
        If SqlServerName.SelectedIndex <> -1 Then
            ' Choosing a listed server switches to Windows login and starts a test, through
            ' CheckedChanged when the mode changes. It also proposes a database name with every "Program_" removed from
            ' the product name, for example Program_Shop becomes Shop.
            If cbxIntegratedSecurity.Checked Then
                btnSqlServerTest_Click(Nothing, Nothing)
            Else
                cbxIntegratedSecurity.Checked = True
            End If
            SqlDatabase.Text = Replace(Application.ProductName, "Program_", "")
        End If
    End Sub

    ''' <summary>
    ''' Only "CreateDatabase" does anything; any other command name returns False. A missing script
    ''' file shows a message and returns False.
    ''' </summary>
    Private Function CreateDatabaseScript(ByVal DatabaseName As String, ByVal CommandName As String) As Boolean
        Dim _result As Boolean = False
        If CommandName = "CreateDatabase" Then
            Dim _path = My.Application.Info.DirectoryPath & "\Templates\SQL\CreateDatabase.sql"
            If System.IO.File.Exists((_path)) Then
                Dim SqlString As String = IO.File.ReadAllText(_path)
                Select Case CommandName
                    Case "CreateDatabase"
                        ' Puts "USE [name]" and a GO batch ahead of the script so every later
                        ' batch runs in that database; "]" is doubled, so A]B becomes USE [A]]B].
                        SqlString = "USE [" & Replace(DatabaseName, "]", "]]") & "]" & vbCrLf & "GO" & vbCrLf & SqlString
                        ' The connection is built with the catalog from the database field.
                        _result = ExecuteQueryGO(SqlString, SqlDatabase.Text)
                        If _result Then MsgBox("База данных создана успешно!", vbInformation + vbOKOnly, "Создание базы")
                End Select
            Else
                MsgBox("Файл не существует: " & _path, vbExclamation + vbOKOnly, "Создание базы")
                Return False
            End If
        End If
        Return _result
    End Function

    ''' <summary>
    ''' The form is disabled and shows a wait cursor while the database work runs, then both are
    ''' restored at the end.
    ''' </summary>
    Private Sub ButOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButOK.Click
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False
        Try
            Dim _ok As Boolean = False
            ' Click_OK runs only if a connection string has already been built into the text box.
            If sqlConnectionString.Text <> "" Then
                _ok = Click_OK()
            End If
            If IsHideForm.Checked Then HideForm()
            ' Hiding alone is enough to refresh the login form, even when Click_OK declined or
            ' failed.
            If _ok Or IsHideForm.Checked Then RefreshMainForm()
        Catch ex As Exception
            ViewError(ex.Message)
        End Try
        Me.Cursor = Cursors.Default
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns True only when a connection row was saved. A listed database that already has tables
    ''' can be saved after a confirmation. A listed empty database first gets the objects from the
    ''' script. A typed, unlisted name is first created from master and then gets the script.
    ''' </summary>
    Private Function Click_OK() As Boolean
        Dim _result As Boolean = False
        Dim _newconnection As Boolean = False
        If SqlDatabase.SelectedIndex <> -1 Then
            Dim _tbl As Hashtable = ExecuteQueryRows("SELECT Count(*) as Tables_Count from INFORMATION_SCHEMA.TABLES", "List", SqlDatabase.Text)
            Dim _tbl_count As Integer = 0
            ' An empty table means the count query failed, and the error has already been shown.
            If _tbl.Count = 0 Then Return _result
            ' Key 0 holds the first column of the only row, which is the number of tables.
            _tbl_count = _tbl.Item(0)
            If _tbl_count = 0 Then
                _newconnection = True
            Else
                If MsgBox("База данных содержит таблицы. Сохранить соединение с ней.", vbInformation + vbOKCancel, "Присоединение базы") <> MsgBoxResult.Ok Then
                    Return _result
                Else
                    SaveConnection()
                    _result = True
                End If
                Return _result
            End If
        End If

        Dim _mes As String
        If SqlDatabase.SelectedIndex = -1 Then
            _mes = "Создать НОВУЮ базу данных "
        Else
            _mes = "Создать объекты в базе данных "
        End If
        If MsgBox(_mes & "'" & SqlDatabase.Text & "' на сервере: " & SqlServerName.Text & "?", vbInformation + vbOKCancel, "Новая база данных") <> MsgBoxResult.Ok Then
            Return _result
        Else
            If SqlDatabase.SelectedIndex = -1 Then
                ' Created from the master catalog, because the new database cannot be the
                ' connection's catalog yet; "]" is doubled inside the brackets.
                _newconnection = ExecuteNonQuery("CREATE DATABASE [" & Replace(SqlDatabase.Text, "]", "]]") & "]", "master")
                ' Adding the name to the list lets it be picked later without creating it again.
                If _newconnection Then SqlDatabase.Items.Add(SqlDatabase.Text)
            End If
            ' AndAlso runs the script only for a new or empty database, and the connection is
            ' saved only when the script succeeds.
            If _newconnection AndAlso CreateDatabaseScript(SqlDatabase.Text, "CreateDatabase") Then
                SaveConnection()
                _result = True
            End If
        End If
        Return _result
    End Function
    ''' <summary>
    ''' Создаем данные по строке подключения
    ''' </summary>
    ''' <param name="ConnectionString">Строка подключения к SQL Server</param>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Function CreateDatabaseByConnectionString(ByVal ConnectionString As String) As Boolean
        ' Runs the creation script with the given connection string and without any USE prefix, so
        ' it acts on whatever catalog that string names. The form is disposed on every path, even
        ' when the file is missing.
        Dim _result As Boolean = False
        Dim _path = My.Application.Info.DirectoryPath & "\Templates\SQL\CreateDatabase.sql"
        If System.IO.File.Exists((_path)) Then
            Dim SqlString As String = IO.File.ReadAllText(_path)
            ' GetDbConnection reads this field, so it has to be set before the script runs and
            ' cleared afterwards.
            MyConnectionString = ConnectionString
            _result = ExecuteQueryGO(SqlString, "")
            MyConnectionString = ""
        End If
        Me.Dispose()
        Return _result
    End Function

    ''' <summary>
    ''' Updates the row whose Caption equals the caption field, or adds a new one when none matches.
    ''' It returns True only when the update leaves no CurrentError message.
    ''' </summary>
    Private Function SaveConnection() As Boolean
        Dim _result As Boolean = False
        Try

            Dim DbDA As System.Data.Common.DbDataAdapter
            Dim DbDS As System.Data.DataSet
            Dim da As New MyAdapter

            DbDA = da.GetDbDataAdapter("SET_ConnectionStrings", CommandType.TableDirect, 0, False)       ' по таблице
            DbDS = New DataSet
            DbDA.Fill(DbDS)     ' Заполняем DataSet 
            Dim i As Integer

            If Not DbDS Is Nothing Then
                Dim dr As DataRow
                ' Single quotes are doubled for the filter expression, so O'Brien becomes
                ' Caption='O''Brien'.
                Dim _row As DataRow() = DbDS.Tables(0).Select("Caption='" & Replace(sqlCaption.Text, "'", "''") & "'")
                If _row.Count = 0 Then
                    dr = DbDS.Tables(0).NewRow()
                    DbDS.Tables(0).Rows.Add(dr)
                Else
                    dr = _row(0)
                End If
                ' ConnectionID is assigned again whether the row is new or already existed.
                dr("ConnectionID") = CDbl(INIT.DMax("ConnectionID", "SET_ConnectionStrings", 0)) + 1
                dr("ProgramID") = 1
                dr("Caption") = sqlCaption.Text
                dr("IsOn") = True
                dr("ConnectionString") = "(@@@)" & sqlConnectionString.Text
                dr("ConnectionStringAccess") = "-"
                dr("Provider") = "SQLOLEDB"
                dr("ProviderInvariantName") = "System.Data.OleDB"
                dr("DateCreated") = Now
                i = da.Update(DbDS)   ' Обновляем таблицу данных

                If da.CurrentError <> "" Then
                    MsgBox(da.CurrentError, vbCritical + vbOKOnly, "Ошибка")
                    Return False
                End If
                Return True
            End If

        Catch ex As Exception
            ViewError("SaveConnection;;" & ex.Message)
        End Try
        Return _result
    End Function

    ''' <summary>
    ''' Sets IsOn, to False by default, on the first row with the fixed caption shown in the query;
    ''' when there is no such row nothing changes.
    ''' </summary>
    Private Sub HideForm(Optional ByVal IsVisible = False)
        Try
            Dim DbDA As System.Data.Common.DbDataAdapter
            Dim DbDS As System.Data.DataSet
            Dim da As New MyAdapter

            DbDA = da.GetDbDataAdapter("SELECT * FROM SET_ConnectionStrings WHERE Caption = 'Новое соединение c SQL Server'", CommandType.Text, 0, False)       ' по таблице
            DbDS = New DataSet
            DbDA.Fill(DbDS)     ' Заполняем DataSet 
            Dim i As Integer
            If Not DbDS Is Nothing AndAlso DbDS.Tables(0).Rows.Count > 0 Then
                Dim dr As DataRow
                dr = DbDS.Tables(0).Rows(0)
                dr("IsOn") = IsVisible
                i = da.Update(DbDS)   ' Обновляем таблицу данных
            End If
        Catch ex As Exception
            ViewError("HideForm;;" & ex.Message)
            Return
        End Try


    End Sub

    ''' <summary>
    ''' Обновляем список соединений в форме авторизации входа
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshMainForm()
        ' Reloads the shared settings, refills the login form's connection list and selects the
        ' caption just saved.
        If FormLogin Is Nothing Then Exit Sub
        galdelix.Core.INIT.LoadALL(0)
        Dim _cbox As New galdelix.Core.Cbox
        _cbox.FILL(FormLogin.ConnectionID, "ConnectionString")
        If sqlCaption.Text <> "" Then
            FormLogin.ConnectionID.Text = sqlCaption.Text
        End If
        ' Disposing must come last, because the caption field above is read before the form goes
        ' away.
        Me.Dispose()
    End Sub

    Private Sub SqlDatabase_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles SqlDatabase.KeyPress
        ' e.Handled сообщает Microsoft Windows, обрабатывать ли эвент. Если true - эвент не обрабатывается
        ' Проверяем что нажата клавиша "Enter".
        If e.KeyChar = Chr(13) Then
            ' ButOK_Click ignores its arguments, so Enter in the database field starts the same
            ' path as the OK button.
            ButOK_Click(sender, e)
            ' Предотвращаем дальнейшие действия.
            e.Handled = True
        End If
    End Sub

    Private Sub SqlDatabase_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SqlDatabase.TextChanged
        ' The caption is server and database joined by a dot, for example SRV\SQLEXPRESS.Shop.
        sqlCaption.Text = SqlServerName.Text & "." & SqlDatabase.Text
        ButOK.Enabled = SqlDatabase.Text <> ""
    End Sub

    Private Sub IsHideForm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IsHideForm.CheckedChanged
        If IsHideForm.Checked Then 'скрываем меню SQL Server
            ' Hiding can be saved without choosing a database, so OK is allowed here.
            ButOK.Enabled = True
        Else
            ButOK.Enabled = SqlDatabase.Text <> "" 'Надо для кнопки ОК
        End If
    End Sub

    Private Sub ButLoadSqlServer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButLoadSqlServer.Click
        If MsgBox("1. Если в списке соединений нет SQL серверов, то Вам необходимо" & vbCrLf & _
               "   а) Ввести его имя вручную. Например, 203.0.113.28/SQLExpress" & vbCrLf & _
               "   б) Нажать ОК и загрузить его из интернета от Microsoft", vbInformation + vbOKCancel, "SQL Server") = MsgBoxResult.Ok Then
            ' Opens the download page with the system's default handler for web addresses.
            System.Diagnostics.Process.Start("http://www.microsoft.com/ru-ru/download/details.aspx?id=29062")
        End If
    End Sub

    Private Sub SqlServerName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SqlServerName.Validating

    End Sub

End Class
