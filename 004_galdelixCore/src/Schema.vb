' Reads table metadata from OLE DB and other ADO.NET providers and turns it into column
' descriptions, index lists and schema tables. GetColumns points the shared OleDbConnection1 at a
' connection, then FillColumns adds one MyColumn per column and FillIndexes copies index flags
' onto those entries, so the two fill methods must run in that order on the same list. Fill_UNIQUE
' later derives defaults for required columns from rows already loaded into a DataSet. The
' remaining functions open their own connections and return the provider's schema DataTable, or
' Nothing after showing a message box.
Imports System.Data.Common

Public Class Schema

    Public Shared Function GetColumns(ByVal NameTable As String, Optional ByVal con1 As DbConnection = Nothing) As List(Of MyColumn)
        ' Without an explicit connection the interface OLE DB connection is used; the value stays
        ' in the shared field for the following fill calls.
        If con1 Is Nothing Then OleDbConnection1 = INIT.InterfaceOleDbConnection Else OleDbConnection1 = CType(con1, System.Data.OleDb.OleDbConnection)
        Dim lis As New List(Of MyColumn)
        ' Columns are filled first because FillIndexes only updates entries that already exist in
        ' the list.
        FillColumns(NameTable, lis)
        FillIndexes(NameTable, lis)
        Return lis
    End Function

    Private Shared OleDbConnection1 As System.Data.OleDb.OleDbConnection
    Private Shared IsClose As Boolean
    ''' <summary>
    ''' IsClose records whether this call opened the connection, so that CloseConnection leaves an
    ''' already open connection open for its owner.
    ''' </summary>
    Private Shared Sub OpenConnection()
        IsClose = False
        If OleDbConnection1.State = ConnectionState.Closed Then
            OleDbConnection1.Open()
            IsClose = True
        End If
    End Sub

    Private Shared Sub CloseConnection()
        If IsClose Then OleDbConnection1.Close()
    End Sub

    ''' <summary>
    ''' Holds one column's metadata. The defaults apply when no schema row sets a field, for example
    ''' a column that is in no index keeps INDEX_NAME empty and PRIMARY_KEY False.
    ''' </summary>
    Public Class MyColumn
        Public COLUMN_NAME As String
        Public COLUMN_HASDEFAULT As Boolean = False
        Public COLUMN_DEFAULT As String = ""
        Public IS_NULLABLE As Boolean = True
        Public INDEX_NAME As String = ""
        Public PRIMARY_KEY As Boolean = False
        Public DATA_TYPE As Type
        Public DATA_TYPE_INT As Integer
        Public UNIQUE As Boolean = False
        Public AUTO_UPDATE As Boolean = True
    End Class
    Public Shared Sub FillIndexes(ByVal NameTable As String, ByRef ColumnsALL As List(Of MyColumn))
        Dim Item1 As MyColumn
        Try
            OpenConnection()
            ' The fifth restriction value filters the OLE DB INDEXES collection by table name.
            Dim schemaTable As System.Data.DataTable = OleDbConnection1.GetSchema("INDEXES", New String() {Nothing, Nothing, Nothing, Nothing, NameTable})
            For Each dr As DataRow In schemaTable.Rows
                ' Index rows are matched to columns by name; a column that appears in several
                ' indexes keeps the values of the last matching row.
                Item1 = ColumnsALL.Find(Function(p) p.COLUMN_NAME = dr.Item("COLUMN_NAME").ToString)
                If Item1 IsNot Nothing Then
                    Item1.INDEX_NAME = dr.Item("INDEX_NAME").ToString
                    ' The schema values are converted to Boolean through their "True"/"False"
                    ' text.
                    Item1.PRIMARY_KEY = dr.Item("PRIMARY_KEY").ToString
                    Item1.UNIQUE = dr.Item("UNIQUE").ToString
                    Item1.AUTO_UPDATE = dr.Item("AUTO_UPDATE").ToString
                End If
            Next
            CloseConnection()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Schema.GetIndexes")
        End Try
    End Sub

    Public Shared Sub FillColumns(ByVal NameTable As String, ByRef ColumnsALL As List(Of MyColumn))
        Try
            OpenConnection()
            ' Restrictions are catalog, schema, table and column, so only the table name filters
            ' the result.
            Dim schema As System.Data.DataTable = OleDbConnection1.GetOleDbSchemaTable(System.Data.OleDb.OleDbSchemaGuid.Columns, New Object() {Nothing, Nothing, NameTable, Nothing})
            Dim Item1 As MyColumn
            For Each dr As DataRow In schema.Rows
                Item1 = New MyColumn
                Item1.COLUMN_NAME = dr.Item("COLUMN_NAME").ToString
                Item1.COLUMN_HASDEFAULT = dr.Item("COLUMN_HASDEFAULT").ToString
                Item1.IS_NULLABLE = dr.Item("IS_NULLABLE").ToString
                ' The provider's numeric type code is kept as is and is also mapped to a .NET type
                ' by Type.
                Item1.DATA_TYPE_INT = dr.Item("DATA_TYPE")
                Item1.DATA_TYPE = Type(dr.Item("DATA_TYPE"))
                Item1.COLUMN_DEFAULT = dr.Item("COLUMN_DEFAULt").ToString

                ' Strips the quote wrapping that text defaults carry. For example (N'abc') loses
                ' "(N'" and then "')" to become abc, and "x" in double quotes becomes x.
                If Item1.DATA_TYPE Is GetType(String) And Item1.COLUMN_DEFAULT <> "" Then
                    'OLEDB: Если текстовый, то уберим из значений кавычки
                    Dim s1 As String = Item1.COLUMN_DEFAULT
                    If Left(s1, 3) = "(N'" Then s1 = Mid(s1, 4)
                    If Left(s1, 2) = "('" Then s1 = Mid(s1, 3)
                    If Right(s1, 2) = "')" Then s1 = Mid(s1, 1, s1.Length - 2)
                    If Left(s1, 1) = """" Then s1 = Mid(s1, 2)
                    If Right(s1, 1) = """" Then s1 = Mid(s1, 1, s1.Length - 1)
                    Item1.COLUMN_DEFAULT = s1
                End If
                ColumnsALL.Add(Item1)
            Next

            CloseConnection()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Schema.GetColumns")
        End Try
    End Sub

    ''' <summary>
    ''' Works only on columns that also exist in the first table of the DataSet, and only on those
    ''' whose COLUMN_DEFAULT is still empty.
    ''' </summary>
    Public Shared Sub Fill_UNIQUE(ByRef ColumnsALL As List(Of MyColumn), ByVal DataSet As DataSet)
        'Наполняем columns. пробегами как в access по DataSet
        Try
            For Each m In ColumnsALL
                If DataSet.Tables(0).Columns.Contains(m.COLUMN_NAME) Then 'Some column added
                    ' A string column that is required or indexed and has no default gets a
                    ' generated one.
                    If m.DATA_TYPE Is GetType(String) AndAlso (m.IS_NULLABLE = False Or m.INDEX_NAME <> "") AndAlso m.COLUMN_DEFAULT = "" Then 'Неотображаемые поля автозаполняем
                        m.COLUMN_DEFAULT = "_" & m.COLUMN_NAME & "_" 'default value некорректное значение
                        ' Rows whose value starts with _Name_ are sorted descending, and the first
                        ' one plus "1" becomes the default. For example, with rows _Code_ and
                        ' _Code_1 the default becomes _Code_11. With no such rows it stays _Code_.
                        Dim rows() As DataRow = DataSet.Tables(0).Select("[" & m.COLUMN_NAME & "] LIKE '" & m.COLUMN_DEFAULT & "*'", "[" & m.COLUMN_NAME & "] DESC")
                        For i As Integer = 0 To rows.Count - 1
                            m.COLUMN_DEFAULT = rows(i).Item(m.COLUMN_NAME) & "1"
                            Exit For
                        Next
                    End If

                    If m.DATA_TYPE Is GetType(Int32) AndAlso m.IS_NULLABLE = False AndAlso m.COLUMN_DEFAULT = "" Then 'Неотображаемые числовые поля
                        m.COLUMN_DEFAULT = 1
                        ' The default becomes the current maximum plus one. For example, a maximum
                        ' of 7 gives 8, and an empty table keeps 1. Rows that share the maximum
                        ' all give the same value.
                        Dim rows() As DataRow = DataSet.Tables(0).Select("[" & m.COLUMN_NAME & "]=MAX([" & m.COLUMN_NAME & "])")
                        For i As Integer = 0 To rows.Count - 1
                            m.COLUMN_DEFAULT = rows(i).Item(m.COLUMN_NAME) + 1
                        Next
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Schema.Fill_UNIQUE")
        End Try
    End Sub

    ''' <summary>
    ''' Maps provider numeric type codes to .NET types: 135 and 7 map to DateTime, 6 and 5 to
    ''' Double, and any unlisted code to String.
    ''' </summary>
    Public Shared Function Type(ByVal value As Integer) As System.Type
        'Типы: http://msdn.microsoft.com/en-us/library/windows/desktop/ms714515%28v=VS.85%29.aspx
        'DBTYPE_TYPE http://msdn.microsoft.com/en-us/library/windows/desktop/ms720994%28v=VS.85%29.aspx
        Select Case value
            Case 135 : Return GetType(System.DateTime)
            Case 130, 30 : Return GetType(String)
            Case 128 : Return GetType(Object)
            Case 11 : Return GetType(Boolean)
            Case 4 : Return GetType(System.Single)
            Case 3 : Return GetType(Integer)
            Case 7 : Return GetType(System.DateTime)
            Case 6 : Return GetType(System.Double) 'Денежный
            Case 5 : Return GetType(System.Double)
            Case Else : Return GetType(String)
        End Select
    End Function

    Public Shared Function GetObjectsBySchema(ByVal SchemaName As String, Optional ByVal args() As String = Nothing) As DataTable
        ' The connection comes from INIT for ID 0 and is disposed by the Using block when the
        ' function ends.
        Dim DbConnection1 As System.Data.Common.DbConnection = INIT.GetDbConnection(0)
        Dim WasClose As Boolean = False
        Dim dtShema As DataTable = Nothing
        If DbConnection1 Is Nothing Then Return Nothing

        Using DbConnection1
            Try
                If DbConnection1.State = ConnectionState.Closed Then WasClose = True : DbConnection1.Open()
                ' An error reported by INIT after opening stops the call, and the function returns
                ' Nothing.
                If INIT.ErrorText <> "" Then MsgBox(INIT.ErrorText) : Exit Function
                Dim drow1 As DataTable = Nothing
                If args Is Nothing Then
                    dtShema = DbConnection1.GetSchema(SchemaName)
                Else
                    dtShema = DbConnection1.GetSchema(SchemaName, args)
                End If
                If INIT.ErrorText <> "" Then MsgBox(INIT.ErrorText)
            Catch ex As DbException
                MsgBox("INIT.ALL.GetObjectsBySchema ->" & ex.Message)
                Exit Function
            Catch ex As Exception
                MsgBox("INIT.ALL.GetObjectsBySchema ->" & ex.Message)
                Exit Function
            Finally
                ' The connection is closed only if this function opened it.
                If WasClose Then DbConnection1.Close()
            End Try
        End Using
        Return dtShema
    End Function
    ''' <param name="ConnectionID">Подключение к базе данных</param>
    ''' <param name="sTableName">Имя таблицы</param>
    ''' <returns>Datatable со списком индексов</returns>
    ''' <remarks>для postgreSQL</remarks>
    Public Shared Function GetIndexes(ByVal ConnectionID As Integer, ByVal sTableName As String) As DataTable
        'http://msdn.microsoft.com/en-us/library/cc716729.aspx
        Dim DbConnection1 As System.Data.Common.DbConnection = Nothing
        Try
            Dim ConnectionString1 As ConnectionStrings = INIT.ConnectionString(ConnectionID)
            If ConnectionString1 Is Nothing Then
                MsgBox("Schema.GetIndexes. Соединение не существует. Код = " & ConnectionID, MsgBoxStyle.Critical)
                Return Nothing
            End If
            Dim Factory As System.Data.Common.DbProviderFactory = DbProviderFactories.GetFactory(ConnectionString1.ProviderInvariantName)
            DbConnection1 = Factory.CreateConnection
            DbConnection1.ConnectionString = ConnectionString1.ConnectionString
            If DbConnection1.State = ConnectionState.Closed Then DbConnection1.Open()
            Dim dtShema As DataTable = Nothing
            ' The restriction array has five slots, and only the last, the table name, is set.
            Dim args(4) As String
            args(4) = sTableName
            dtShema = DbConnection1.GetSchema("Indexes", args)
            DbConnection1.Close()
            Return dtShema
        Catch ex As Exception
            If DbConnection1 IsNot Nothing Then DbConnection1.Dispose()
            MsgBox("Schema.GetIndexes ->" & ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Объекты с именами: tables, indexes
    ''' </summary>
    ''' <param name="strTypeObject">TABLE,VIEW</param>
    ''' <returns>Datatable со списком объектов базы данных</returns>
    ''' <remarks>Для доступа к PostgreSQL, но не работает при ConnectionPooling=True</remarks>
    Public Shared Function GetSchemaObjects(ByVal ConnectionID As Integer, Optional ByVal strTypeObject As String = "TABLE") As DataTable
        'http://msdn.microsoft.com/en-us/library/cc716729.aspx - Schema collections in SqlClient
        Dim DbConnection1 As System.Data.Common.DbConnection = Nothing
        Try
            Dim ConnectionString1 As ConnectionStrings = INIT.ConnectionString(ConnectionID)
            If ConnectionString1 Is Nothing Then
                MsgBox("Schema.GetDatabaseObjects. Соединение не существует. Код = " & ConnectionID, MsgBoxStyle.Critical)
                Return Nothing
            End If
            ' As in GetIndexes, a separate provider-specific connection is created and closed for
            ' this one call.
            Dim Factory As System.Data.Common.DbProviderFactory = DbProviderFactories.GetFactory(ConnectionString1.ProviderInvariantName)
            DbConnection1 = Factory.CreateConnection
            DbConnection1.ConnectionString = ConnectionString1.ConnectionString
            If DbConnection1.State = ConnectionState.Closed Then DbConnection1.Open()
            Dim dtShema As DataTable = Nothing
            ' The restrictions are catalog, schema, table and table type, and only the table type
            ' filter "Table" is set.
            Dim args(3) As String 'catalog, schema, table, tabletype.
            args(3) = "Table" 'Не работает фильтр PgAdmin на postgres: table, view
            dtShema = DbConnection1.GetSchema("Tables", args)
            DbConnection1.Close()
            Return dtShema
        Catch ex As Exception
            If DbConnection1 IsNot Nothing Then DbConnection1.Dispose()
            MsgBox("Schema.GetDatabaseObjects ->" & ex.Message, MsgBoxStyle.Critical)
            Return Nothing
        End Try
    End Function

    Public Shared Function GetShema(ByVal SQL As String, Optional ByVal CommandType1 As CommandType = CommandType.Text, Optional ByVal ConnectionID As Integer = 0) As DataTable
        Try
            Dim dsIndexes As New DataSet
            Dim MyA As New MyAdapter
            ' The last argument True is passed to MyAdapter.GetDbDataAdapter, which builds the
            ' adapter for the given connection ID.
            Dim adapter As DbDataAdapter = MyA.GetDbDataAdapter(SQL, CommandType1, ConnectionID, True)
            ' FillSchema runs before Fill, so the returned table carries the source's key and
            ' column constraints as well as the rows.
            adapter.FillSchema(dsIndexes, SchemaType.Source)
            adapter.Fill(dsIndexes)
            adapter.Dispose()
            Return dsIndexes.Tables(0)
        Catch ex As Exception
            ' The message includes the connection ID and the SQL text so the failing query can be
            ' identified; the caller receives Nothing.
            MsgBox("Schema.ALL.GetShema ->" & ex.Message & " Соединение: " & ConnectionID & ". Проверьте запрос: " & SQL, MsgBoxStyle.Critical)
            Return Nothing
        End Try
    End Function

End Class
