' Заглушка (stand-in) поставщика Jet OLE DB (System.Data.OleDb, Microsoft.Jet.OLEDB.4.0) поверх SQLite.
' Под Mono System.Data.OleDb не работает, поэтому файл .mdb здесь - база SQLite, а работу
' выполняет Mono.Data.Sqlite. Объявлены только типы и члены, которые вызывает код галделикса.
Imports System.Data.Common
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
        Public Shared ReadOnly Columns As New Guid("c8b52214-5cf3-11ce-ade5-00aa0044773d")
        Public Shared ReadOnly Indexes As New Guid("c8b5221e-5cf3-11ce-ade5-00aa0044773d")
        Public Shared ReadOnly Views As New Guid("c8b5222c-5cf3-11ce-ade5-00aa0044773d")
        Public Shared ReadOnly Procedures As New Guid("c8b52224-5cf3-11ce-ade5-00aa0044773d")
    End Class

    Public NotInheritable Class OleDbConnectionStringBuilder
        Inherits DbConnectionStringBuilder
        Public Sub New()
        End Sub
        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub
        Public Property Provider As String
            Get
                Return Value("Provider")
            End Get
            Set(ByVal v As String)
                Me("Provider") = v
            End Set
        End Property
        Public Property DataSource As String
            Get
                Return Value("Data Source")
            End Get
            Set(ByVal v As String)
                Me("Data Source") = v
            End Set
        End Property
        Private Function Value(ByVal key As String) As String
            Dim o As Object = Nothing
            If TryGetValue(key, o) Then Return CStr(o)
            Return ""
        End Function
    End Class

    Public Class OleDbException
        Inherits DbException
        Public Sub New(ByVal message As String, ByVal inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

    Public NotInheritable Class OleDbFactory
        Inherits DbProviderFactory
        Public Shared ReadOnly Instance As New OleDbFactory
        Public Overrides Function CreateConnection() As DbConnection
            Return New OleDbConnection
        End Function
        Public Overrides Function CreateCommand() As DbCommand
            Return New OleDbCommand
        End Function
        Public Overrides Function CreateDataAdapter() As DbDataAdapter
            Return New OleDbDataAdapter
        End Function
        Public Overrides Function CreateCommandBuilder() As DbCommandBuilder
            Return New OleDbCommandBuilder
        End Function
        Public Overrides Function CreateParameter() As DbParameter
            Return New OleDbParameter
        End Function
        Public Overrides Function CreateConnectionStringBuilder() As DbConnectionStringBuilder
            Return New OleDbConnectionStringBuilder
        End Function
    End Class

    Public NotInheritable Class OleDbConnection
        Inherits DbConnection

        Private _cs As String = ""
        Friend Inner As SqliteConnection

        Public Sub New()
        End Sub
        Public Sub New(ByVal connectionString As String)
            _cs = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return _cs
            End Get
            Set(ByVal value As String)
                _cs = value
            End Set
        End Property
        Public ReadOnly Property Provider As String
            Get
                Return New OleDbConnectionStringBuilder(_cs).Provider
            End Get
        End Property
        Public Overrides ReadOnly Property DataSource As String
            Get
                Return New OleDbConnectionStringBuilder(_cs).DataSource
            End Get
        End Property
        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property
        ''' <summary>
        ''' The same fixed version string is returned whether the connection is open or closed,
        ''' unlike OleDbConnection, which reports the provider's version and throws
        ''' InvalidOperationException while closed.
        ''' </summary>
        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return "04.00.0000"
            End Get
        End Property
        Public Overrides ReadOnly Property State As ConnectionState
            Get
                If Inner Is Nothing Then Return ConnectionState.Closed
                Return Inner.State
            End Get
        End Property

        ' Путь файла: обратные слэши Windows переводятся в разделитель этой системы; файла нет - ошибка, как у Jet.
        ' У SQL Server (SQLOLEDB) файл - база текущего каталога в папке SqlServerFiles.
        Friend SqlFile As String
        Private ReadOnly Property FilePath As String
            Get
                If SqlFile IsNot Nothing Then Return SqlFile
                Return DataSource.Replace("\"c, Path.DirectorySeparatorChar)
            End Get
        End Property

        ' Provider=SQLOLEDB: сервер SQL Server, базы (Initial Catalog) - файлы SQLite в папке SqlServerFiles.Folder.
        Friend ReadOnly Property IsSqlServer As Boolean
            Get
                Return Provider.ToUpperInvariant.StartsWith("SQLOLEDB")
            End Get
        End Property

        Public Overrides Sub Open()
            If State = ConnectionState.Open Then Throw New InvalidOperationException("Соединение уже открыто.")
            JetFunctions.Register()
            Dim cs As New OleDbConnectionStringBuilder(_cs)
            Dim ext As Object = Nothing
            If cs.TryGetValue("Extended Properties", ext) AndAlso CStr(ext).IndexOf("Excel", StringComparison.OrdinalIgnoreCase) >= 0 Then
                Inner = ExcelWorkbook.Load(FilePath, Not CStr(ext).ToUpperInvariant.Replace(" ", "").Contains("HDR=NO"))
                Return
            End If
            If IsSqlServer Then
                Dim cat As Object = Nothing
                If Not cs.TryGetValue("Initial Catalog", cat) Then cs.TryGetValue("Database", cat)
                SqlFile = SqlServerFiles.FileOf(CStr(If(cat, "")))
            End If
            UseFile(FilePath)
        End Sub

        Friend Sub UseFile(ByVal file As String)
            Dim b As New SqliteConnectionStringBuilder
            b.DataSource = file
            b.FailIfMissing = True
            Dim c As New SqliteConnection(b.ConnectionString)
            c.Open()
            If Inner IsNot Nothing Then Inner.Dispose()
            Inner = c
        End Sub

        Public Overrides Sub Close()
            If Inner IsNot Nothing Then Inner.Dispose()
            Inner = Nothing
        End Sub

        ''' <summary>
        ''' Empty body, so the name is ignored and nothing changes, unlike OleDbConnection, which
        ''' switches the database and throws when the connection is closed or the name is invalid.
        ''' </summary>
        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
        End Sub

        ''' <summary>
        ''' The isolation level is ignored and the transaction is begun without it, unlike
        ''' OleDbConnection, which passes the level on to the provider.
        ''' </summary>
        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            Return Inner.BeginTransaction()
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OleDbCommand("", Me)
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

#Region "Схема"
        ''' <summary>
        ''' Only these five schema GUIDs are answered and any other throws ArgumentException, while
        ''' restriction values for catalog and schema are ignored; OleDbConnection serves every
        ''' schema its provider supports and filters on all restrictions.
        ''' </summary>
        Public Function GetOleDbSchemaTable(ByVal schema As Guid, ByVal restrictions() As Object) As DataTable
            If schema = OleDbSchemaGuid.Tables Then Return SchemaTables(restrictions)
            If schema = OleDbSchemaGuid.Columns Then Return SchemaColumns(restrictions)
            If schema = OleDbSchemaGuid.Indexes Then Return SchemaIndexes(restrictions)
            If schema = OleDbSchemaGuid.Views Then Return SchemaViews(restrictions)
            If schema = OleDbSchemaGuid.Procedures Then Return SchemaProcedures()
            Throw New ArgumentException("Схема не поддерживается: " & schema.ToString)
        End Function

        Public Overrides Function GetSchema() As DataTable
            Return GetSchema("MetaDataCollections", Nothing)
        End Function
        Public Overrides Function GetSchema(ByVal collectionName As String) As DataTable
            Return GetSchema(collectionName, Nothing)
        End Function
        ''' <summary>
        ''' A collection name outside the cases below returns the MetaDataCollections list instead
        ''' of failing, unlike GetSchema in the .NET providers, which throws ArgumentException for a
        ''' collection that is not defined.
        ''' </summary>
        Public Overrides Function GetSchema(ByVal collectionName As String, ByVal restrictionValues() As String) As DataTable
            Dim r() As Object = If(restrictionValues Is Nothing, Nothing, CType(restrictionValues, Object()))
            Select Case collectionName.ToUpperInvariant
                Case "TABLES" : Return SchemaTables(r)
                Case "COLUMNS" : Return SchemaColumns(r)
                Case "INDEXES" : Return SchemaIndexes(r)
                Case "VIEWS" : Return SchemaViews(r)
                ' No restrictions reach SchemaProcedures, so every saved query is listed, unlike
                ' OLE DB, which filters the Procedures rowset by catalog, schema, name and type.
                Case "PROCEDURES" : Return SchemaProcedures()
                Case "DATASOURCEINFORMATION"
                    Dim t As New DataTable("DataSourceInformation")
                    t.Columns.Add("ParameterMarkerFormat", GetType(String))
                    t.Columns.Add("ParameterNameMaxLength", GetType(Integer))
                    t.Columns.Add("ParameterNamePattern", GetType(String))
                    t.Rows.Add("?", 0, Nothing)
                    Return t
                Case Else
                    Dim t As New DataTable("MetaDataCollections")
                    t.Columns.Add("CollectionName", GetType(String))
                    For Each s As String In {"Tables", "Columns", "Indexes", "Views", "Procedures", "DataSourceInformation"}
                        t.Rows.Add(s)
                    Next
                    Return t
            End Select
        End Function

        Private Shared Function Restriction(ByVal r() As Object, ByVal i As Integer) As String
            If r Is Nothing OrElse r.Length <= i OrElse r(i) Is Nothing OrElse r(i) Is DBNull.Value Then Return Nothing
            Return CStr(r(i))
        End Function

        Private Shared Function Fits(ByVal value As String, ByVal restrictionValue As String) As Boolean
            Return restrictionValue Is Nothing OrElse String.Equals(value, restrictionValue, StringComparison.OrdinalIgnoreCase)
        End Function

        Private Function Query(ByVal sql As String) As DataTable
            Dim t As New DataTable
            Using cmd As New SqliteCommand(sql, Inner)
                Using rd = cmd.ExecuteReader()
                    t.Load(rd)
                End Using
            End Using
            Return t
        End Function

        ' Jet находит таблицу по имени без учёта регистра любых букв, SQLite - только латинских: берётся имя, как его пишет база.
        ' Имена базы читаются один раз на команду (names).
        Friend Function TableName(ByVal name As String, ByRef names As List(Of String)) As String
            If names Is Nothing Then names = Query("SELECT name FROM sqlite_master WHERE type IN ('table','view')").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToList
            If names.Contains(name) Then Return name
            Return If(names.FirstOrDefault(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase)), name)
        End Function

        Private Shared Function Quote(ByVal name As String) As String
            Return "'" & name.Replace("'", "''") & "'"
        End Function

        Private ReadOnly Property FileDate(ByVal created As Boolean) As Date
            Get
                If created Then Return File.GetCreationTime(FilePath)
                Return File.GetLastWriteTime(FilePath)
            End Get
        End Property

        ' Таблицы и представления: TABLE_NAME - третья колонка, как у OLE DB. Ограничения: каталог, схема, имя, тип.
        Private Function SchemaTables(ByVal r() As Object) As DataTable
            Dim t As New DataTable("Tables")
            For Each c As String In {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "TABLE_TYPE", "TABLE_GUID", "DESCRIPTION", "TABLE_PROPID"}
                t.Columns.Add(c, If(c = "TABLE_GUID", GetType(Guid), If(c = "TABLE_PROPID", GetType(Long), GetType(String))))
            Next
            t.Columns.Add("DATE_CREATED", GetType(Date))
            t.Columns.Add("DATE_MODIFIED", GetType(Date))
            For Each row As DataRow In Query("SELECT name, type FROM sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite\_%' ESCAPE '\' ORDER BY name").Rows
                Dim type As String = If(CStr(row("type")) = "view", "VIEW", If(CStr(row("name")).StartsWith("MSys"), "SYSTEM TABLE", "TABLE"))
                If Fits(row("name"), Restriction(r, 2)) AndAlso Fits(type, Restriction(r, 3)) Then
                    ' DATE_CREATED and DATE_MODIFIED are the database file's own times, the same
                    ' on every row, unlike Jet, which keeps these dates per table.
                    t.Rows.Add(Nothing, Nothing, row("name"), type, Nothing, Nothing, Nothing, FileDate(True), FileDate(False))
                End If
            Next
            Return t
        End Function

        ' Колонки: DATA_TYPE - код типа OLE DB по объявленному типу SQLite. Ограничения: каталог, схема, таблица, колонка.
        Private Function SchemaColumns(ByVal r() As Object) As DataTable
            Dim t As New DataTable("Columns")
            t.Columns.Add("TABLE_CATALOG", GetType(String))
            t.Columns.Add("TABLE_SCHEMA", GetType(String))
            t.Columns.Add("TABLE_NAME", GetType(String))
            t.Columns.Add("COLUMN_NAME", GetType(String))
            t.Columns.Add("ORDINAL_POSITION", GetType(Long))
            t.Columns.Add("COLUMN_HASDEFAULT", GetType(Boolean))
            t.Columns.Add("COLUMN_DEFAULT", GetType(String))
            t.Columns.Add("IS_NULLABLE", GetType(Boolean))
            t.Columns.Add("DATA_TYPE", GetType(Integer))
            t.Columns.Add("CHARACTER_MAXIMUM_LENGTH", GetType(Long))
            For Each tr As DataRow In SchemaTables(New Object() {Nothing, Nothing, Restriction(r, 2), Nothing}).Rows
                Dim tname As String = tr("TABLE_NAME")
                For Each cr As DataRow In Query("PRAGMA table_info(" & Quote(tname) & ")").Rows
                    If Not Fits(cr("name"), Restriction(r, 3)) Then Continue For
                    Dim def As Object = cr("dflt_value")
                    Dim sdef As String = If(def Is DBNull.Value, "", CStr(def))
                    ' Jet отдаёт текстовое значение по умолчанию в двойных кавычках.
                    If sdef.Length >= 2 AndAlso sdef.StartsWith("'") AndAlso sdef.EndsWith("'") Then sdef = """" & sdef.Substring(1, sdef.Length - 2).Replace("''", "'") & """"
                    Dim ty As Type = JetTypes.FromDeclared(cr("type") & "")
                    ' Every text column reports a length of 255 whatever its declared size, and
                    ' this table has fewer columns than the OLE DB Columns rowset, which also
                    ' carries NUMERIC_PRECISION, COLUMN_FLAGS and others.
                    t.Rows.Add(Nothing, Nothing, tname, cr("name"), CLng(cr("cid")) + 1, sdef <> "", If(sdef = "", DBNull.Value, CObj(sdef)),
                               CLng(cr("notnull")) = 0, JetTypes.OleDbCode(ty), If(ty Is GetType(String), CObj(255L), DBNull.Value))
                Next
            Next
            Return t
        End Function

        ' Индексы: ограничения - каталог, схема, имя индекса, тип, таблица. Ключ INTEGER PRIMARY KEY индекса в SQLite не имеет и даётся как PrimaryKey.
        Private Function SchemaIndexes(ByVal r() As Object) As DataTable
            ' Fewer columns than the OLE DB Indexes rowset, which also has CLUSTERED, TYPE, NULLS,
            ' COLLATION, CARDINALITY and others.
            Dim t As New DataTable("Indexes")
            t.Columns.Add("TABLE_CATALOG", GetType(String))
            t.Columns.Add("TABLE_SCHEMA", GetType(String))
            t.Columns.Add("TABLE_NAME", GetType(String))
            t.Columns.Add("INDEX_NAME", GetType(String))
            t.Columns.Add("PRIMARY_KEY", GetType(Boolean))
            t.Columns.Add("UNIQUE", GetType(Boolean))
            t.Columns.Add("AUTO_UPDATE", GetType(Boolean))
            t.Columns.Add("ORDINAL_POSITION", GetType(Long))
            t.Columns.Add("COLUMN_NAME", GetType(String))
            For Each tr As DataRow In SchemaTables(New Object() {Nothing, Nothing, Restriction(r, 4), "TABLE"}).Rows
                Dim tname As String = tr("TABLE_NAME")
                Dim hasPk As Boolean = False
                For Each ir As DataRow In Query("PRAGMA index_list(" & Quote(tname) & ")").Rows
                    Dim isPk As Boolean = (ir("origin") & "") = "pk"
                    hasPk = hasPk OrElse isPk
                    Dim iname As String = If(isPk, "PrimaryKey", CStr(ir("name")))
                    If Not Fits(iname, Restriction(r, 2)) Then Continue For
                    For Each cr As DataRow In Query("PRAGMA index_info(" & Quote(ir("name")) & ")").Rows
                        t.Rows.Add(Nothing, Nothing, tname, iname, isPk, CLng(ir("unique")) <> 0, True, CLng(cr("seqno")) + 1, cr("name"))
                    Next
                Next
                If hasPk OrElse Not Fits("PrimaryKey", Restriction(r, 2)) Then Continue For
                For Each cr As DataRow In Query("PRAGMA table_info(" & Quote(tname) & ")").Rows
                    If CLng(cr("pk")) > 0 Then t.Rows.Add(Nothing, Nothing, tname, "PrimaryKey", True, True, True, CLng(cr("pk")), cr("name"))
                Next
            Next
            Return t
        End Function

        ' Представления: VIEW_DEFINITION - текст SELECT после "CREATE VIEW имя AS".
        Private Function SchemaViews(ByVal r() As Object) As DataTable
            Dim t As New DataTable("Views")
            t.Columns.Add("TABLE_CATALOG", GetType(String))
            t.Columns.Add("TABLE_SCHEMA", GetType(String))
            t.Columns.Add("TABLE_NAME", GetType(String))
            t.Columns.Add("VIEW_DEFINITION", GetType(String))
            t.Columns.Add("CHECK_OPTION", GetType(Boolean))
            t.Columns.Add("IS_UPDATABLE", GetType(Boolean))
            t.Columns.Add("DESCRIPTION", GetType(String))
            t.Columns.Add("DATE_CREATED", GetType(Date))
            t.Columns.Add("DATE_MODIFIED", GetType(Date))
            Dim head As New Text.RegularExpressions.Regex("^\s*CREATE\s+(TEMP\s+|TEMPORARY\s+)?VIEW\s+(IF\s+NOT\s+EXISTS\s+)?(\[[^\]]*\]|""[^""]*""|`[^`]*`|\S+)\s+AS\s+", Text.RegularExpressions.RegexOptions.IgnoreCase)
            For Each vr As DataRow In Query("SELECT name, sql FROM sqlite_master WHERE type='view' ORDER BY name").Rows
                If Not Fits(vr("name"), Restriction(r, 2)) Then Continue For
                Dim sql As String = head.Replace(CStr(vr("sql")), "", 1)
                t.Rows.Add(Nothing, Nothing, vr("name"), sql, False, False, Nothing, FileDate(True), FileDate(False))
            Next
            Return t
        End Function

        ' Сохранённые запросы (CREATE PROCEDURE) - строки таблицы MSysProcedures файла (SavedQueries).
        Private Function SchemaProcedures() As DataTable
            Dim t As New DataTable("Procedures")
            t.Columns.Add("PROCEDURE_CATALOG", GetType(String))
            t.Columns.Add("PROCEDURE_SCHEMA", GetType(String))
            t.Columns.Add("PROCEDURE_NAME", GetType(String))
            t.Columns.Add("PROCEDURE_TYPE", GetType(Short))
            t.Columns.Add("PROCEDURE_DEFINITION", GetType(String))
            t.Columns.Add("DESCRIPTION", GetType(String))
            t.Columns.Add("DATE_CREATED", GetType(Date))
            t.Columns.Add("DATE_MODIFIED", GetType(Date))
            If Query("SELECT name FROM sqlite_master WHERE name='MSysProcedures'").Rows.Count = 0 Then Return t
            For Each pr As DataRow In Query("SELECT [Name], [Definition] FROM [MSysProcedures] ORDER BY [Name]").Rows
                t.Rows.Add(Nothing, Nothing, pr("Name"), 2, pr("Definition"), Nothing, FileDate(True), FileDate(False))
            Next
            Return t
        End Function
#End Region

    End Class

End Namespace

Namespace Global.System.Data.Common
    ''' <summary>
    ''' Имя System.Data.OleDb (в любом регистре) даёт заглушку OleDbFactory.Instance; другие имена - обычный поиск .NET.
    ''' </summary>
    Public NotInheritable Class DbProviderFactories
        ''' <summary>
        ''' Only GetFactory(String) is declared, so other members of the .NET DbProviderFactories
        ''' class, such as GetFactoryClasses and GetFactory(DataRow), cannot be reached through this
        ''' name.
        ''' </summary>
        Public Shared Function GetFactory(ByVal providerInvariantName As String) As DbProviderFactory
            If String.Equals(providerInvariantName, "System.Data.OleDb", StringComparison.OrdinalIgnoreCase) Then Return Global.System.Data.OleDb.OleDbFactory.Instance
            Dim fw As Type = GetType(DbProviderFactory).Assembly.GetType("System.Data.Common.DbProviderFactories")
            Try
                Return CType(fw.GetMethod("GetFactory", New Type() {GetType(String)}).Invoke(Nothing, New Object() {providerInvariantName}), DbProviderFactory)
            Catch ex As Reflection.TargetInvocationException
                Throw ex.InnerException
            End Try
        End Function
    End Class
End Namespace
