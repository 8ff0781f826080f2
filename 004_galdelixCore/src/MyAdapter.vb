Option Compare Text
Imports System.Data.OleDb
Imports System.Data
Imports System.Data.Common

''' <summary>
''' Wraps a provider-neutral DbDataAdapter built from a connection entry and keeps its schema, main
''' table, key column, last error and the key of the last saved row. Most methods catch exceptions,
''' store the text in CurrentError and return 0, False or Nothing instead of throwing.
''' </summary>
Public Class MyAdapter
    Inherits DataAdapter
    Public CurrentFactory As DbProviderFactory
    ''' <summary>
    ''' Cleared at the start of GetDbDataAdapter, Delete and the RowUpdated handler. Fill, Update
    ''' and both Insert overloads only write it on failure and do not clear it first.
    ''' </summary>
    Public CurrentError As String = ""
    ''' <summary>
    ''' Filled by FillSchema in GetDbDataAdapter. GetRowKey and Delete read its columns and primary
    ''' key, so it stays empty until that call succeeds.
    ''' </summary>
    Public CurrentSchema As New DataTable
    ''' <summary>
    ''' After an OLE DB insert or update succeeds, holds a single entry that maps the key column
    ''' name to the saved row's key value.
    ''' </summary>
    Public CurrentPosition As New Hashtable
    Public CurrentMainTable As String = ""
    Public CurrentPrimaryKey As String = ""
    Public CurrentParameters As New AdapterParameters
    Public CurrentConnection As DbConnection

    Public WithEvents CurrentAdapter As DbDataAdapter

    Public Sub New()
        'Конструктор наследуемого класса
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Builds the adapter at once from the parameters. If that fails, CurrentAdapter is Nothing, so
    ''' Fill returns 0 and CurrentError holds the reason.
    ''' </summary>
    Public Sub New(ByVal Par As AdapterParameters)
        'Конструктор наследуемого класса
        MyBase.New()
        CurrentParameters = Par
        CurrentAdapter = GetDbDataAdapter(Par.SQL, Par.CommandType, Par.ConnectionID, Par.IsReadOnly)
    End Sub

    Public Overloads Overrides Function Fill(ByVal Dataset1 As DataSet) As Integer
        Try
            ' A missing dataset or adapter yields 0 rows without touching CurrentError.
            If Dataset1 IsNot Nothing And CurrentAdapter IsNot Nothing Then
                Return CurrentAdapter.Fill(Dataset1)
            Else
                Return 0
            End If
        Catch ex As Exception
            CurrentError = "MyAdapter.Fill. " + ex.ToString
            Return 0
        End Try
    End Function

    Public Overloads Overrides Function Update(ByVal Dataset1 As DataSet) As Integer
        Try
            ' Sends added, changed and deleted rows through the commands generated by the command
            ' builder. If a row needs a command that was never set, as on a read-only adapter, the
            ' exception text is stored and 0 is returned.
            Return CurrentAdapter.Update(Dataset1)
        Catch ex As Exception
            CurrentError = ex.ToString
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Loads the select query's result to get a table with matching columns, adds one row from the
    ''' key/value pairs and saves it through Update. A key that is not a column, or a Fill that
    ''' loaded no table so that Tables(0) throws, ends with the error stored in CurrentError.
    ''' </summary>
    Public Sub Insert(ByVal RowData As Hashtable)
        Try
            Dim Dataset1 As New DataSet

            Me.Fill(Dataset1)


            Dim Table As DataTable = Dataset1.Tables(0)


            Dim row As DataRow = Table.NewRow()
            For Each Key As String In RowData.Keys
                row(Key) = RowData(Key)
            Next

            Table.Rows.Add(row)
            Me.Update(Dataset1)
        Catch ex As Exception
            CurrentError = ex.ToString
        End Try

    End Sub


    ''' <summary>
    ''' Deletes the row from the main table with a one-parameter command. The command is keyed on
    ''' the identity column, or on the first primary-key column when there is no identity column.
    ''' The connection is opened only if it was closed, and each return closes it again in that
    ''' case.
    ''' </summary>
    Public Function Delete(ByVal row As DataRow) As Boolean
        Dim IsClose = False
        Try
            CurrentError = ""
            Dim Sql_delete As String
            If CurrentConnection.State = ConnectionState.Closed Then
                IsClose = True
                CurrentConnection.Open()
            End If

            Dim PrimaryKey As String = GetRowKey("Identity")
            Sql_delete = ""
            Dim TableName As String = CurrentMainTable
            ' Brackets are stripped so the name is quoted exactly once below; for example,
            ' [Orders] becomes Orders and then [Orders] in the statement.
            TableName = Replace(TableName, "[", "")
            TableName = Replace(TableName, "]", "")
            If PrimaryKey = "" Then
                'Пробуем взять это поле
                PrimaryKey = GetRowKey("PrimaryKey")
                If PrimaryKey <> "" AndAlso CurrentSchema.Columns(PrimaryKey).DataType Is Type.GetType("System.String") Then
                    Sql_delete = "DELETE FROM [" + TableName + "] WHERE [" + PrimaryKey + "]=?"
                End If
            End If

            If Sql_delete = "" Then
                Sql_delete = "DELETE FROM [" + TableName + "] WHERE [" + PrimaryKey + "]=?"
            End If

            If PrimaryKey = "" Then
                MsgBox("Не могу определить PrimaryKey для таблицы")
                If IsClose Then CurrentConnection.Close()
                Return False
            End If

            Dim Id = row.Item(PrimaryKey)
            Dim cmd As OleDbCommand
            ' This path needs the connection to be an OleDbConnection; a connection from another
            ' provider fails here and the method returns False. OLE DB binds parameters by
            ' position, so the @Id name is ignored and the value fills the single ? placeholder.
            cmd = New OleDbCommand(Sql_delete, CurrentConnection)
            cmd.Parameters.AddWithValue("@Id", Id)
            cmd.ExecuteScalar()

            If IsClose Then CurrentConnection.Close()
            Return True
        Catch ex As Exception
            CurrentError = ex.ToString
            If IsClose Then CurrentConnection.Close()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs an insert statement directly and returns the new identity value. It returns 0 when no
    ''' view is found, the identity is NULL or an error occurs. Without an argument, the statement
    ''' comes from the view named by the current menu's Tag plus _INSERT.
    ''' </summary>
    Public Function Insert(Optional ByVal SQL_Insert As String = "") As Integer
        Dim errorValue As Integer = 0
        Dim IsClose = False
        Try
            Dim View As New Views
            If SQL_Insert <> "" Then
                View.SQL = SQL_Insert
            Else
                View = INIT.ViewInfo(INIT.CurrentMenu.Tag + "_INSERT")
                If View Is Nothing Then Return 0
            End If

            If CurrentConnection.State = ConnectionState.Closed Then
                IsClose = True
                CurrentConnection.Open()
            End If
            Dim cmd As OleDbCommand
            Dim SQL As String = View.SQL
            ' Each [@P1] placeholder becomes the literal 0; for example, VALUES([@P1],'x') becomes
            ' VALUES(0,'x').
            SQL = Replace(SQL, "[@P1]", "0")
            cmd = New OleDbCommand(SQL, CurrentConnection)
            cmd.ExecuteScalar()
            ' The two commands share the same open connection because @@IDENTITY reports the last
            ' identity generated on that connection.
            Dim cmd2 = New OleDbCommand("SELECT @@IDENTITY;", CurrentConnection)
            Dim idobj As Object = cmd2.ExecuteScalar
            If IsClose Then CurrentConnection.Close()
            ' A NULL identity falls through the Try, and errorValue (0) is returned.
            If idobj.GetType IsNot GetType(DBNull) Then Return CType(idobj, Integer)
        Catch ex As Exception
            CurrentError = ex.ToString
            If IsClose Then CurrentConnection.Close()
        End Try
        Return errorValue
    End Function

    ''' <summary>
    ''' Creates the connection, select command and adapter from the factory named by the connection
    ''' entry's provider. It then loads the result schema and records the main table and key. For a
    ''' writable adapter whose schema has a primary key, a command builder also generates the
    ''' insert, update and delete commands, and OLE DB adapters get the handler that records saved
    ''' keys.
    ''' </summary>
    Public Function GetDbDataAdapter(ByVal SQL As String, Optional ByVal CommandType1 As CommandType = CommandType.Text, Optional ByVal ConnectionID As Integer = 0, Optional ByVal IsReadOnly As Boolean = True) As DbDataAdapter
        CurrentError = ""
        Dim ConnString = INIT.ConnectionString(ConnectionID)
        ' An unknown ConnectionID returns Nothing, with the reason in CurrentError and no message
        ' box, unlike the failures caught below.
        If ConnString Is Nothing Then
            CurrentError = "Adapters.GetDbDataAdapter. Соединение не существует. Код = " & ConnectionID
            Return Nothing
        End If

        Try
            CurrentFactory = DbProviderFactories.GetFactory(ConnString.ProviderInvariantName)

            CurrentConnection = CurrentFactory.CreateConnection
            CurrentConnection.ConnectionString = ConnString.ConnectionString
            CurrentAdapter = CurrentFactory.CreateDataAdapter
            Dim cmd = CurrentConnection.CreateCommand
            cmd.CommandType = CommandType1
            cmd.CommandText = SQL

            cmd.Connection = CurrentConnection
            CurrentAdapter.SelectCommand = cmd

            ' FillSchema opens and closes the connection itself when needed. It supplies the table
            ' name, column types, AutoIncrement flags and PrimaryKey that GetRowKey depends on.
            CurrentAdapter.FillSchema(CurrentSchema, SchemaType.Mapped)
            CurrentMainTable = CurrentSchema.TableName
            ' Empty when the schema has no primary key; a writable adapter then falls back to the
            ' identity column.
            CurrentPrimaryKey = GetRowKey()
            If IsReadOnly = False Then
                'Определяем PrimaryKey и AddNew-поле
                If CurrentPrimaryKey = "" Then CurrentPrimaryKey = GetRowKey("Identity")
                ' The column count is converted to Boolean, so any non-zero count is true. Without
                ' a key, no write commands are generated even when IsReadOnly is False.
                If CurrentSchema.PrimaryKey.Length Then
                    Dim TableName = CurrentMainTable
                    Dim oleConnection As OleDbConnection = TryCast(CurrentConnection, OleDbConnection)
                    If (oleConnection IsNot Nothing) AndAlso (oleConnection.Provider Like "SQLOLEDB*") AndAlso Not TableName.StartsWith("[") Then
                        TableName = "[" + TableName + "]"
                    End If
                    Dim cb As DbCommandBuilder = CurrentFactory.CreateCommandBuilder()
                    cb.DataAdapter = CurrentAdapter
                    ' Bracket quoting lets the generated SQL handle column names that contain
                    ' spaces or match reserved words.
                    cb.QuotePrefix = "["
                    cb.QuoteSuffix = "]"
                    ' Clears any cached commands so the Get calls below build commands from the
                    ' current SelectCommand.
                    cb.RefreshSchema()


                    CurrentAdapter.InsertCommand = cb.GetInsertCommand()

                    CurrentAdapter.DeleteCommand = cb.GetDeleteCommand()

                    CurrentAdapter.UpdateCommand = cb.GetUpdateCommand()

                    If TypeOf CurrentAdapter Is OleDbDataAdapter Then
                        Dim OleDbAdapter1 As OleDbDataAdapter = TryCast(CurrentAdapter, OleDbDataAdapter)
                        ' Only OLE DB adapters get the RowUpdated handler, so CurrentPosition is
                        ' filled only for them.
                        AddHandler OleDbAdapter1.RowUpdated, AddressOf Me.OnRowUpdatedOLEDB
                        AddHandler OleDbAdapter1.RowUpdating, AddressOf Me.OnRowUpdatingOLEDB
                    ElseIf TypeOf CurrentAdapter Is SqlClient.SqlDataAdapter Then
                        Dim sqlAdapter As SqlClient.SqlDataAdapter = TryCast(CurrentAdapter, SqlClient.SqlDataAdapter)

                    End If
                End If
            End If
            GetDbDataAdapter = CurrentAdapter
        Catch ex As Exception
            ' ConnString is known to be set here, so the message can show its Caption together
            ' with the failing query.
            CurrentError = "MyAdapter.GetDbDataAdapter ->" + ex.Message + " Соединение: " + ConnString.Caption + ". Проверьте запрос: " + SQL
            MsgBox(CurrentError, MsgBoxStyle.Exclamation, "MyAdapter.GetDbDataAdapter")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Runs after Update sends each row to the database. A failed row gets its error text and is
    ''' skipped, so Update moves on to the next row. After an insert into a table with an identity
    ''' column, the generated value is copied into the row and into CurrentPosition. Other inserts
    ''' and updates record the first primary-key value instead.
    ''' </summary>
    Public Sub OnRowUpdatedOLEDB(ByVal sender As Object, ByVal e As System.Data.OleDb.OleDbRowUpdatedEventArgs)
        CurrentError = ""
        Try
            If e.Status = UpdateStatus.ErrorsOccurred Then
                ' Mark the row as being in error and skip it.
                e.Status = UpdateStatus.SkipCurrentRow
                e.Row.RowError = e.Errors.Message
                CurrentError = e.Errors.Message
            Else
                Dim IdColumn As String = ""
                'Добавляется новая строка в БД
                If e.StatementType = StatementType.Insert Then
                    IdColumn = GetRowKey("Identity")
                    If IdColumn <> "" Then
                        Dim cmd As OleDbCommand
                        Dim IdValue As Integer = 0
                        If Not (e.Command.Connection.Provider Like "SQLOLE*") Then
                            cmd = New OleDbCommand("SELECT @@IDENTITY", e.Command.Connection)
                        Else
                            cmd = New OleDbCommand("SELECT @@IDENTITY", e.Command.Connection)
                        End If
                        ' The query runs on the adapter's own connection, which is open during
                        ' Update, so it returns the identity created by this insert.
                        Dim idobj As Object = cmd.ExecuteScalar
                        If idobj.GetType IsNot GetType(DBNull) Then
                            IdValue = idobj
                            ' Copying the value into the row keeps its key in line with the
                            ' database record, so later updates or deletes of the same DataRow
                            ' target that record.
                            e.Row(IdColumn) = IdValue
                            CurrentPosition.Clear()
                            CurrentPosition.Add(IdColumn, IdValue)
                        End If
                        ' Exiting here skips the primary-key branch, so for identity tables
                        ' CurrentPosition names the identity column.
                        Exit Sub
                    End If
                End If
                ' The current values of a deleted row cannot be read, so deletes record no
                ' position.
                If e.StatementType <> StatementType.Delete Then
                    If CurrentSchema.PrimaryKey.Length > 0 Then
                        IdColumn = GetRowKey("PrimaryKey")
                        CurrentPosition.Clear()
                        CurrentPosition.Add(IdColumn, e.Row(IdColumn))
                    End If
                End If
            End If
        Catch ex As Exception
            CurrentError = ex.ToString
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Public Sub OnRowUpdatingOLEDB(ByVal sender As Object, ByVal e As System.Data.OleDb.OleDbRowUpdatingEventArgs)

    End Sub

    ''' <summary>
    ''' With Identity, returns the first AutoIncrement column; with any other keyword, including the
    ''' default, returns the first primary-key column. Returns an empty string when neither exists.
    ''' For example, a key of (OrderID, LineNo) yields OrderID.
    ''' </summary>
    Public Function GetRowKey(Optional ByVal KeyWord As String = "") As String
        If KeyWord = "Identity" Then
            'Поиск AddNew-поля
            For Each row1 As DataColumn In CurrentSchema.Columns
                If row1.AutoIncrement Then
                    Return row1.ColumnName
                End If
            Next
        Else
            'Поиск PrimaryKey-поля
            If CurrentSchema.PrimaryKey.Length > 0 Then
                Return CurrentSchema.PrimaryKey(0).ColumnName
            End If
        End If

        Return ""
    End Function

End Class
