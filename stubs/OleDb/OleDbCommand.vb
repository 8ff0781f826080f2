' Заглушка (stand-in) поставщика Jet OLE DB (System.Data.OleDb): команда, параметры и чтение строк поверх SQLite
' (Mono.Data.Sqlite). SQL в диалекте Jet переводится для SQLite, значения возвращаются в типах Jet.
Imports System.Collections.Generic
Imports System.Data.Common
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbCommand
        Inherits DbCommand

        Private _connection As OleDbConnection
        Private ReadOnly _parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub
        Public Sub New(ByVal cmdText As String)
            CommandText = cmdText
        End Sub
        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            _connection = connection
        End Sub

        Public Overrides Property CommandText As String = ""
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.Both
        ''' <summary>
        ''' Kept but never handed to the SQLite command in this stub, while the real OleDbCommand
        ''' runs in this transaction and checks it against the connection's.
        ''' </summary>
        Protected Overrides Property DbTransaction As DbTransaction

        Public Shadows Property Connection As OleDbConnection
            Get
                Return _connection
            End Get
            Set(ByVal value As OleDbConnection)
                _connection = value
            End Set
        End Property
        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _connection
            End Get
            Set(ByVal value As DbConnection)
                _connection = CType(value, OleDbConnection)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return _parameters
            End Get
        End Property
        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        ''' <summary>
        ''' Does nothing in this stub, while the real OleDbCommand tries to cancel the running
        ''' command.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub
        ''' <summary>
        ''' Does nothing in this stub, while the real OleDbCommand prepares the statement on the
        ''' data source and throws if the connection is not open.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub
        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OleDbParameter
        End Function

        ' Команда SQLite на том же соединении: SQL Jet переведён, "?" связаны по порядку, именованные - по имени.
        Private Function MakeCommand() As SqliteCommand
            If _connection Is Nothing OrElse _connection.State <> ConnectionState.Open Then Throw New InvalidOperationException("Соединение не открыто.")
            Dim count As Integer = 0
            If CommandType = CommandType.Text AndAlso SavedQueries.CreateRx.IsMatch(CommandText) Then Return SavedQueries.Save(CommandText, _connection.Inner)
            Dim sql As String = If(CommandType = CommandType.StoredProcedure, SavedQueries.Find(CommandText, _connection.Inner, count), Nothing)
            If sql Is Nothing Then sql = JetSql.Translate(CommandText, CommandType, count)
            If _connection.IsSqlServer Then sql = SqlServerFiles.Translate(sql, _connection)
            Dim names As List(Of String) = Nothing
            sql = Regex.Replace(sql, "\[([^\]]*[^\x00-\x7F][^\]]*)\]", Function(x) "[" & _connection.TableName(x.Groups(1).Value, names) & "]")
            Dim cmd As New SqliteCommand(sql, _connection.Inner)
            For i As Integer = 0 To _parameters.Count - 1
                Dim p As OleDbParameter = _parameters(i)
                Dim name As String
                ' When the SQL has no "?" marks, named parameters are bound by name in this stub,
                ' while the real OLE DB provider ignores names and binds every parameter by its
                ' position.
                If count > 0 Then
                    If i >= count Then Exit For
                    name = "@p" & (i + 1)
                Else
                    name = p.ParameterName
                    ' In the by-name case, a parameter with no name is skipped here and never
                    ' reaches SQLite.
                    If name = "" Then Continue For
                    If "@:$".IndexOf(name(0)) < 0 Then name = "@" & name
                End If
                ' Nothing is sent as NULL in this stub, while the real OleDbCommand treats a
                ' Nothing value as no value given and fails.
                cmd.Parameters.Add(New SqliteParameter(name, If(p.Value Is Nothing, DBNull.Value, p.Value)))
            Next
            Return cmd
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Using cmd = MakeCommand()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using rd = ExecuteReader()
                If rd.FieldCount > 0 AndAlso rd.Read() Then Return rd.GetValue(0)
                Return Nothing
            End Using
        End Function

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function
        Public Shadows Function ExecuteReader(ByVal behavior As CommandBehavior) As OleDbDataReader
            Dim cmd = MakeCommand()
            Return New OleDbDataReader(cmd.ExecuteReader(behavior And Not CommandBehavior.CloseConnection), cmd, If((behavior And CommandBehavior.CloseConnection) <> 0, _connection, Nothing))
        End Function
        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            Return ExecuteReader(behavior)
        End Function
    End Class

    Public NotInheritable Class OleDbParameter
        Inherits DbParameter
        Public Sub New()
        End Sub
        Public Sub New(ByVal name As String, ByVal value As Object)
            ParameterName = name
            Me.Value = value
        End Sub
        Public Overrides Property DbType As DbType = DbType.Object
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object
        Public Overrides Sub ResetDbType()
            DbType = DbType.Object
        End Sub
    End Class

    Public NotInheritable Class OleDbParameterCollection
        Inherits DbParameterCollection
        Private ReadOnly _list As New List(Of OleDbParameter)

        Default Public Shadows Property Item(ByVal index As Integer) As OleDbParameter
            Get
                Return _list(index)
            End Get
            Set(ByVal value As OleDbParameter)
                _list(index) = value
            End Set
        End Property
        Public Overloads Function Add(ByVal value As OleDbParameter) As OleDbParameter
            ' Nothing is stored as is in this stub, while the real collection throws
            ' ArgumentNullException.
            _list.Add(value)
            Return value
        End Function
        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, value))
        End Function
        Public Overloads Overrides Function Add(ByVal value As Object) As Integer
            _list.Add(CType(value, OleDbParameter))
            Return _list.Count - 1
        End Function
        Public Overrides Sub AddRange(ByVal values As Array)
            For Each v As Object In values
                Add(v)
            Next
        End Sub
        Public Overrides Sub Clear()
            _list.Clear()
        End Sub
        Public Overrides Function Contains(ByVal value As Object) As Boolean
            Return _list.Contains(TryCast(value, OleDbParameter))
        End Function
        Public Overrides Function Contains(ByVal value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function
        Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
            CType(_list, ICollection).CopyTo(array, index)
        End Sub
        Public Overrides ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property
        Public Overrides Function GetEnumerator() As IEnumerator
            Return _list.GetEnumerator()
        End Function
        Protected Overrides Function GetParameter(ByVal index As Integer) As DbParameter
            Return _list(index)
        End Function
        Protected Overrides Function GetParameter(ByVal parameterName As String) As DbParameter
            ' For an unknown name, IndexOf gives -1 and _list(-1) throws
            ' ArgumentOutOfRangeException. The same happens in RemoveAt and SetParameter by name.
            ' The real collection throws IndexOutOfRangeException.
            Return _list(IndexOf(parameterName))
        End Function
        Public Overrides Function IndexOf(ByVal value As Object) As Integer
            Return _list.IndexOf(TryCast(value, OleDbParameter))
        End Function
        Public Overrides Function IndexOf(ByVal parameterName As String) As Integer
            Return _list.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function
        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
            _list.Insert(index, CType(value, OleDbParameter))
        End Sub
        Public Overrides Sub Remove(ByVal value As Object)
            _list.Remove(CType(value, OleDbParameter))
        End Sub
        Public Overrides Sub RemoveAt(ByVal index As Integer)
            _list.RemoveAt(index)
        End Sub
        Public Overrides Sub RemoveAt(ByVal parameterName As String)
            _list.RemoveAt(IndexOf(parameterName))
        End Sub
        Protected Overrides Sub SetParameter(ByVal index As Integer, ByVal value As DbParameter)
            _list(index) = CType(value, OleDbParameter)
        End Sub
        Protected Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As DbParameter)
            _list(IndexOf(parameterName)) = CType(value, OleDbParameter)
        End Sub
        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return CType(_list, ICollection).SyncRoot
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Строки результата SQLite с типами Jet: тип колонки - по объявленному типу (JetTypes), значения приводятся к нему.
    ''' </summary>
    Public NotInheritable Class OleDbDataReader
        Inherits DbDataReader
        Private ReadOnly _inner As SqliteDataReader
        Private ReadOnly _cmd As SqliteCommand
        Private ReadOnly _closeConnection As OleDbConnection
        Private _types() As Type

        Friend Sub New(ByVal inner As SqliteDataReader, ByVal cmd As SqliteCommand, ByVal closeConnection As OleDbConnection)
            _inner = inner
            _cmd = cmd
            _closeConnection = closeConnection
        End Sub

        Public Overrides Function GetFieldType(ByVal ordinal As Integer) As Type
            If _types Is Nothing OrElse _types.Length <> _inner.FieldCount Then
                ReDim _types(_inner.FieldCount - 1)
                For i As Integer = 0 To _types.Length - 1
                    _types(i) = JetTypes.FromDeclared(_inner.GetDataTypeName(i))
                    If _types(i) Is Nothing Then
                        _types(i) = _inner.GetFieldType(i)
                        If _types(i) Is GetType(Long) Then _types(i) = GetType(Integer)
                    End If
                Next
            End If
            Return _types(ordinal)
        End Function

        Public Overrides Function GetValue(ByVal ordinal As Integer) As Object
            Return JetTypes.Convert(_inner.GetValue(ordinal), GetFieldType(ordinal))
        End Function
        Public Overrides Function GetValues(ByVal values() As Object) As Integer
            Dim n As Integer = Math.Min(values.Length, FieldCount)
            For i As Integer = 0 To n - 1
                values(i) = GetValue(i)
            Next
            Return n
        End Function

        Public Overrides Function GetSchemaTable() As DataTable
            Dim t As DataTable = _inner.GetSchemaTable()
            If t Is Nothing Then Return Nothing
            For Each c As DataColumn In t.Columns
                c.ReadOnly = False
            Next
            For Each r As DataRow In t.Rows
                r("DataType") = GetFieldType(CInt(r("ColumnOrdinal")))
            Next
            Return t
        End Function

        Public Overrides Sub Close()
            _inner.Close()
            _cmd.Dispose()
            If _closeConnection IsNot Nothing Then _closeConnection.Close()
        End Sub

        Default Public Overrides ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property
        Default Public Overrides ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property
        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return 0
            End Get
        End Property
        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return _inner.FieldCount
            End Get
        End Property
        Public Overrides ReadOnly Property VisibleFieldCount As Integer
            Get
                Return _inner.VisibleFieldCount
            End Get
        End Property
        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return _inner.HasRows
            End Get
        End Property
        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return _inner.IsClosed
            End Get
        End Property
        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return _inner.RecordsAffected
            End Get
        End Property
        Public Overrides Function Read() As Boolean
            Return _inner.Read()
        End Function
        Public Overrides Function NextResult() As Boolean
            _types = Nothing
            Return _inner.NextResult()
        End Function
        Public Overrides Function GetName(ByVal ordinal As Integer) As String
            Return _inner.GetName(ordinal)
        End Function
        Public Overrides Function GetOrdinal(ByVal name As String) As Integer
            Return _inner.GetOrdinal(name)
        End Function
        Public Overrides Function GetDataTypeName(ByVal ordinal As Integer) As String
            Return _inner.GetDataTypeName(ordinal)
        End Function
        Public Overrides Function IsDBNull(ByVal ordinal As Integer) As Boolean
            Return _inner.IsDBNull(ordinal)
        End Function
        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function
        Public Overrides Function GetBoolean(ByVal ordinal As Integer) As Boolean
            Return CBool(GetValue(ordinal))
        End Function
        Public Overrides Function GetByte(ByVal ordinal As Integer) As Byte
            Return CByte(GetValue(ordinal))
        End Function
        Public Overrides Function GetBytes(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Byte, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return _inner.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function
        Public Overrides Function GetChar(ByVal ordinal As Integer) As Char
            Return CChar(GetValue(ordinal))
        End Function
        Public Overrides Function GetChars(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Char, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return _inner.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function
        Public Overrides Function GetDateTime(ByVal ordinal As Integer) As Date
            Return CDate(GetValue(ordinal))
        End Function
        Public Overrides Function GetDecimal(ByVal ordinal As Integer) As Decimal
            Return CDec(GetValue(ordinal))
        End Function
        Public Overrides Function GetDouble(ByVal ordinal As Integer) As Double
            Return CDbl(GetValue(ordinal))
        End Function
        Public Overrides Function GetFloat(ByVal ordinal As Integer) As Single
            Return CSng(GetValue(ordinal))
        End Function
        Public Overrides Function GetGuid(ByVal ordinal As Integer) As Guid
            Return CType(GetValue(ordinal), Guid)
        End Function
        Public Overrides Function GetInt16(ByVal ordinal As Integer) As Short
            Return CShort(GetValue(ordinal))
        End Function
        Public Overrides Function GetInt32(ByVal ordinal As Integer) As Integer
            Return CInt(GetValue(ordinal))
        End Function
        Public Overrides Function GetInt64(ByVal ordinal As Integer) As Long
            Return CLng(GetValue(ordinal))
        End Function
        Public Overrides Function GetString(ByVal ordinal As Integer) As String
            Return CStr(GetValue(ordinal))
        End Function
    End Class

    ''' <summary>
    ''' Типы Jet по объявленному типу колонки SQLite: Long/AutoNumber - Int32, Yes/No - Boolean, Date/Time - Date,
    ''' Currency - Decimal, Double - Double, текст и Memo - String. Пустой тип (выражение) - Nothing.
    ''' </summary>
    Friend NotInheritable Class JetTypes
        Public Shared Function FromDeclared(ByVal declared As String) As Type
            Dim d As String = (declared & "").ToUpperInvariant
            If d = "" Then Return Nothing
            If d.Contains("BIT") OrElse d.Contains("BOOL") OrElse d.Contains("YESNO") OrElse d.Contains("LOGICAL") Then Return GetType(Boolean)
            If d.Contains("DATE") OrElse d.Contains("TIME") Then Return GetType(Date)
            ' Any declared type containing INT, SMALLINT included, gives Int32 in this stub, while
            ' Jet gives Int16 for a SMALLINT column.
            If d.Contains("INT") OrElse d.Contains("LONG") OrElse d.Contains("COUNTER") OrElse d.Contains("AUTOINCREMENT") OrElse d.Contains("IDENTITY") Then Return GetType(Integer)
            If d.Contains("CURRENCY") OrElse d.Contains("MONEY") OrElse d.Contains("DECIMAL") OrElse d.Contains("NUMERIC") Then Return GetType(Decimal)
            ' SINGLE and REAL columns come back as Double in this stub, while Jet gives Single for
            ' them.
            If d.Contains("DOUBLE") OrElse d.Contains("FLOAT") OrElse d.Contains("REAL") OrElse d.Contains("SINGLE") Then Return GetType(Double)
            If d.Contains("BLOB") OrElse d.Contains("BINARY") OrElse d.Contains("OLEOBJECT") OrElse d.Contains("IMAGE") Then Return GetType(Byte())
            If d.Contains("GUID") OrElse d.Contains("UNIQUEIDENTIFIER") Then Return GetType(Guid)
            Return GetType(String)
        End Function

        ' Код типа OLE DB (DBTYPE_*), который отдаёт схема колонок Jet.
        Public Shared Function OleDbCode(ByVal t As Type) As Integer
            If t Is GetType(Integer) Then Return 3
            If t Is GetType(Boolean) Then Return 11
            If t Is GetType(Date) Then Return 7
            If t Is GetType(Decimal) Then Return 6
            If t Is GetType(Double) Then Return 5
            If t Is GetType(Byte()) Then Return 128
            If t Is GetType(Guid) Then Return 72
            Return 130
        End Function

        Public Shared Function Convert(ByVal v As Object, ByVal t As Type) As Object
            If v Is Nothing OrElse v Is DBNull.Value OrElse t Is Nothing OrElse t Is GetType(Object) OrElse v.GetType Is t Then Return If(v, DBNull.Value)
            If t Is GetType(Boolean) Then
                If TypeOf v Is String Then
                    Dim n As Double
                    If Double.TryParse(CStr(v), NumberStyles.Float, CultureInfo.InvariantCulture, n) Then Return n <> 0
                    Return Boolean.Parse(CStr(v))
                End If
                Return System.Convert.ToDouble(v, CultureInfo.InvariantCulture) <> 0
            End If
            If t Is GetType(Date) AndAlso TypeOf v Is String Then Return Date.Parse(CStr(v), CultureInfo.InvariantCulture)
            If t Is GetType(String) AndAlso TypeOf v Is Byte() Then Return Encoding.UTF8.GetString(CType(v, Byte()))
            If t Is GetType(Guid) Then Return New Guid(v.ToString)
            Return System.Convert.ChangeType(v, t, CultureInfo.InvariantCulture)
        End Function
    End Class

    ''' <summary>
    ''' Перевод SQL Jet на SQLite. Вне строк и [имён]: SELECT [DISTINCT] TOP n - LIMIT n в конце, @@IDENTITY -
    ''' last_insert_rowid(), DELETE * FROM - DELETE FROM, &amp; - ||, #дата# - 'гггг-ММ-дд', "?" - @p1, @p2...
    ''' В строке после LIKE "*" и "?" Jet становятся "%" и "_".
    ''' </summary>
    Friend NotInheritable Class JetSql
        Private Shared ReadOnly TopRx As New Regex("^(\s*SELECT\s+(DISTINCT\s+|DISTINCTROW\s+)?)TOP\s+(\d+)\s+", RegexOptions.IgnoreCase)
        Private Shared ReadOnly DateRx As New Regex("#([0-9/\-.: ]+(AM|PM)?)#", RegexOptions.IgnoreCase)

        Public Shared Function Translate(ByVal sql As String, ByVal type As CommandType, ByRef positional As Integer) As String
            positional = 0
            If type <> CommandType.Text Then
                Dim name As String = sql.Trim
                If Not name.StartsWith("[") Then name = "[" & name & "]"
                Return "SELECT * FROM " & name
            End If
            Dim limit As String = Nothing
            Dim m As Match = TopRx.Match(sql)
            If m.Success Then
                limit = m.Groups(3).Value
                sql = m.Groups(1).Value & sql.Substring(m.Length)
            End If
            Dim sb As New StringBuilder
            Dim i As Integer = 0
            Dim afterLike As Boolean = False
            While i < sql.Length
                Dim c As Char = sql(i)
                If c = "'"c OrElse c = """"c OrElse c = "["c Then
                    Dim close As Char = If(c = "["c, "]"c, c)
                    Dim j As Integer = i + 1
                    While j < sql.Length
                        If sql(j) = close Then
                            If close <> "]"c AndAlso j + 1 < sql.Length AndAlso sql(j + 1) = close Then
                                j += 2
                                Continue While
                            End If
                            Exit While
                        End If
                        j += 1
                    End While
                    Dim body As String = sql.Substring(i + 1, Math.Min(j, sql.Length) - i - 1)
                    If c = """"c Then body = body.Replace("""""", """").Replace("'", "''")
                    If c <> "["c AndAlso afterLike Then body = body.Replace("*"c, "%"c).Replace("?"c, "_"c)
                    If c = "["c Then sb.Append("[").Append(body).Append("]") Else sb.Append("'").Append(body).Append("'")
                    i = j + 1
                    afterLike = False
                Else
                    Dim j As Integer = i
                    While j < sql.Length AndAlso sql(j) <> "'"c AndAlso sql(j) <> """"c AndAlso sql(j) <> "["c
                        j += 1
                    End While
                    Dim code As String = sql.Substring(i, j - i)
                    afterLike = Regex.IsMatch(code, "\bLIKE\s*$", RegexOptions.IgnoreCase)
                    code = Regex.Replace(code, "@@IDENTITY", "last_insert_rowid()", RegexOptions.IgnoreCase)
                    code = Regex.Replace(code, "\bDELETE\s+\*\s+FROM\b", "DELETE FROM", RegexOptions.IgnoreCase)
                    ' SQLite's || yields NULL when either side is NULL, so "a" & Null gives Null
                    ' in this stub, while Jet's & treats Null as an empty string and gives "a".
                    code = code.Replace("&", "||")
                    code = DateRx.Replace(code, Function(d) "'" & Date.Parse(d.Groups(1).Value, CultureInfo.InvariantCulture).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "'")
                    Dim q As New StringBuilder
                    For Each ch As Char In code
                        If ch = "?"c Then
                            positional += 1
                            q.Append("@p").Append(positional)
                        Else
                            q.Append(ch)
                        End If
                    Next
                    sb.Append(q.ToString)
                    i = j
                End If
            End While
            Dim result As String = sb.ToString
            ' LIMIT keeps exactly n rows, while Jet's TOP n also returns rows that tie with the
            ' last one under the ORDER BY.
            If limit IsNot Nothing Then result = result.TrimEnd().TrimEnd(";"c) & " LIMIT " & limit
            Return result
        End Function
    End Class

    ''' <summary>
    ''' Сохранённые запросы Jet: CREATE PROCEDURE имя [(параметр тип, ...)] AS SQL записывает запрос в таблицу MSysProcedures
    ''' файла с определением, как его отдаёт Jet ("PARAMETERS параметр тип, ...;" и SQL). Вызов по имени
    ''' (CommandType.StoredProcedure) выполняет SQL, параметры связываются по порядку объявления.
    ''' </summary>
    Friend NotInheritable Class SavedQueries
        Public Shared ReadOnly CreateRx As New Regex("^\s*CREATE\s+PROC(EDURE)?\s+(\[[^\]]+\]|[^\s(]+)\s*(\(((?:[^()]|\([^()]*\))*)\))?\s*AS\s+", RegexOptions.IgnoreCase)
        Private Shared ReadOnly ParametersRx As New Regex("^\s*PARAMETERS\s+([^;]*);\s*", RegexOptions.IgnoreCase)

        Public Shared Function Save(ByVal sql As String, ByVal conn As SqliteConnection) As SqliteCommand
            Dim m As Match = CreateRx.Match(sql)
            Dim definition As String = sql.Substring(m.Length)
            If m.Groups(4).Value.Trim <> "" Then definition = "PARAMETERS " & m.Groups(4).Value.Trim & ";" & vbCrLf & definition
            Using create As New SqliteCommand("CREATE TABLE IF NOT EXISTS [MSysProcedures] ([Name] TEXT COLLATE NOCASE PRIMARY KEY, [Definition] MEMO)", conn)
                create.ExecuteNonQuery()
            End Using
            Dim cmd As New SqliteCommand("INSERT INTO [MSysProcedures] ([Name], [Definition]) VALUES (@name, @definition)", conn)
            cmd.Parameters.Add(New SqliteParameter("@name", m.Groups(2).Value.Trim("["c, "]"c)))
            cmd.Parameters.Add(New SqliteParameter("@definition", definition))
            Return cmd
        End Function

        ' SQL сохранённого запроса для SQLite, его параметры - @p1, @p2... по порядку объявления; нет такого - Nothing.
        Public Shared Function Find(ByVal name As String, ByVal conn As SqliteConnection, ByRef count As Integer) As String
            Dim definition As Object
            Using cmd As New SqliteCommand("SELECT count(*) FROM sqlite_master WHERE name='MSysProcedures'", conn)
                If CLng(cmd.ExecuteScalar()) = 0 Then Return Nothing
                cmd.CommandText = "SELECT [Definition] FROM [MSysProcedures] WHERE [Name]=@name"
                cmd.Parameters.Add(New SqliteParameter("@name", name.Trim.Trim("["c, "]"c)))
                definition = cmd.ExecuteScalar()
            End Using
            If definition Is Nothing Then Return Nothing
            Dim sql As String = CStr(definition)
            Dim m As Match = ParametersRx.Match(sql)
            If m.Success Then
                sql = sql.Substring(m.Length)
                For Each declared As String In m.Groups(1).Value.Split(","c)
                    count += 1
                    Dim p As String = Regex.Match(declared.Trim, "^(\[[^\]]+\]|\S+)").Value.Trim("["c, "]"c)
                    Dim marker As String = "@p" & count
                    ' Вне строк: [параметр] или параметр отдельным словом.
                    sql = Regex.Replace(sql, "'(?:[^']|'')*'|""(?:[^""]|"""")*""|\[" & Regex.Escape(p) & "\]|(?<![\w\[.])" & Regex.Escape(p) & "(?!\w)",
                                        Function(x) If(x.Value.StartsWith("'") OrElse x.Value.StartsWith(""""), x.Value, marker), RegexOptions.IgnoreCase)
                Next
            End If
            Dim positional As Integer
            Return JetSql.Translate(sql, CommandType.Text, positional)
        End Function
    End Class

    ''' <summary>
    ''' Функции Jet, которых нет в SQLite: Now(), IIf(условие, да, нет), Nz(значение[, замена]).
    ''' </summary>
    Friend NotInheritable Class JetFunctions
        Private Shared _done As Boolean
        Public Shared Sub Register()
            If _done Then Return
            _done = True
            SqliteFunction.RegisterFunction(GetType(NowFunction))
            SqliteFunction.RegisterFunction(GetType(IIfFunction))
            SqliteFunction.RegisterFunction(GetType(NzFunction))
            SqliteFunction.RegisterFunction(GetType(Nz1Function))
        End Sub

        <SqliteFunction(Name:="NOW", Arguments:=0, FuncType:=FunctionType.Scalar)>
        Public Class NowFunction
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args() As Object) As Object
                ' Returns text in this stub. An expression column has no declared type, so
                ' OleDbDataReader types it from SQLite's value, and the caller gets a String where
                ' Jet gives a Date.
                Return Date.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
            End Function
        End Class

        <SqliteFunction(Name:="IIF", Arguments:=3, FuncType:=FunctionType.Scalar)>
        Public Class IIfFunction
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args() As Object) As Object
                Dim c As Object = args(0)
                Dim yes As Boolean = c IsNot Nothing AndAlso c IsNot DBNull.Value AndAlso System.Convert.ToDouble(c, CultureInfo.InvariantCulture) <> 0
                Return If(yes, args(1), args(2))
            End Function
        End Class

        <SqliteFunction(Name:="NZ", Arguments:=2, FuncType:=FunctionType.Scalar)>
        Public Class NzFunction
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args() As Object) As Object
                Return If(args(0) Is Nothing OrElse args(0) Is DBNull.Value, args(1), args(0))
            End Function
        End Class

        <SqliteFunction(Name:="NZ", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Public Class Nz1Function
            Inherits SqliteFunction
            Public Overrides Function Invoke(ByVal args() As Object) As Object
                Return If(args(0) Is Nothing OrElse args(0) Is DBNull.Value, CObj(""), args(0))
            End Function
        End Class
    End Class

End Namespace
