' Заглушка (stand-in) двух источников OLE DB, которых здесь нет:
' - SQL Server (Provider=SQLOLEDB): сервер заменён папкой, каждая база (Initial Catalog) - файл SQLite <имя>.mdf в ней.
'   Папка - переменная окружения GALDELIX_SQLSERVER, по умолчанию App_Data\SqlServer рядом с программой.
'   Каталожные запросы кода (sys.databases, INFORMATION_SCHEMA, CREATE DATABASE, USE [база]) отвечаются по файлам.
' - Книги Excel (Extended Properties=Excel ...): читаются пакетом ExcelDataReader в базу SQLite в памяти,
'   лист - таблица с именем, как его даёт поставщик Jet ("Лист1$", "'Мой лист$'").
Imports System.Collections.Generic
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend NotInheritable Class SqlServerFiles
        Public Shared ReadOnly Property Folder As String
            Get
                Dim f As String = Environment.GetEnvironmentVariable("GALDELIX_SQLSERVER")
                If String.IsNullOrEmpty(f) Then f = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "App_Data", "SqlServer")
                Directory.CreateDirectory(f)
                Return f
            End Get
        End Property

        ' Файл базы; master (или пустой каталог) создаётся сам, другой базы без CREATE DATABASE нет.
        Public Shared Function FileOf(ByVal catalog As String) As String
            If catalog = "" Then catalog = "master"
            Dim f As String = Path.Combine(Folder, catalog & ".mdf")
            If String.Equals(catalog, "master", StringComparison.OrdinalIgnoreCase) AndAlso Not File.Exists(f) Then SqliteConnection.CreateFile(f)
            If Not File.Exists(f) Then Throw New OleDbException("Cannot open database """ & catalog & """ requested by the login. The login failed.", Nothing)
            Return f
        End Function

        Private Shared ReadOnly UseRx As New Regex("^\s*USE\s+\[((?:[^\]]|\]\])*)\]\s*;?\s*$", RegexOptions.IgnoreCase)
        Private Shared ReadOnly CreateRx As New Regex("^\s*CREATE\s+DATABASE\s+\[((?:[^\]]|\]\])*)\]\s*;?\s*$", RegexOptions.IgnoreCase)

        ' SQL уже переведён с Jet на SQLite; здесь - то, чем T-SQL отличается.
        Public Shared Function Translate(ByVal sql As String, ByVal cn As OleDbConnection) As String
            Dim m As Match = UseRx.Match(sql)
            If m.Success Then
                cn.SqlFile = FileOf(m.Groups(1).Value.Replace("]]", "]"))
                cn.UseFile(cn.SqlFile)
                Return "SELECT 0"
            End If
            m = CreateRx.Match(sql)
            If m.Success Then
                Dim f As String = Path.Combine(Folder, m.Groups(1).Value.Replace("]]", "]") & ".mdf")
                If File.Exists(f) Then Throw New OleDbException("Database '" & m.Groups(1).Value & "' already exists.", Nothing)
                SqliteConnection.CreateFile(f)
                Return "SELECT 0"
            End If
            sql = Regex.Replace(sql, "\bIDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)", "", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "(?<![\w\]'])N'", "'")
            sql = Regex.Replace(sql, "\[?dbo\]?\.(?=\[|\w)", "", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "\bsys\.databases\b", AddressOf Databases, RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "\bINFORMATION_SCHEMA\.(TABLES|TABLE_CONSTRAINTS|KEY_COLUMN_USAGE)\b", Function(x) Schema(x.Groups(1).Value.ToUpperInvariant, cn.Inner), RegexOptions.IgnoreCase)
            Return sql
        End Function

        ' master - 1, базы пользователя - с 5, как у SQL Server.
        Private Shared Function Databases(ByVal m As Match) As String
            Dim rows As New List(Of String) From {"SELECT 'master' AS name, 1 AS database_id"}
            Dim id As Integer = 5
            For Each f As String In Directory.GetFiles(Folder, "*.mdf").OrderBy(Function(x) x, StringComparer.OrdinalIgnoreCase)
                Dim n As String = Path.GetFileNameWithoutExtension(f)
                If String.Equals(n, "master", StringComparison.OrdinalIgnoreCase) Then Continue For
                rows.Add("SELECT '" & n.Replace("'", "''") & "', " & id)
                id += 1
            Next
            Return "(" & String.Join(" UNION ALL ", rows) & ")"
        End Function

        ' Представления INFORMATION_SCHEMA - списком значений по таблицам базы (без табличных функций SQLite:
        ' Mono.Data.Sqlite не находит их колонок, когда адаптер читает схему запроса).
        Private Shared Function Schema(ByVal view As String, ByVal cn As SqliteConnection) As String
            Dim rows As New List(Of String)
            Dim tables As New List(Of String)
            Using cmd As New SqliteCommand("SELECT name FROM sqlite_master WHERE type='table' AND name NOT LIKE 'sqlite\_%' ESCAPE '\' ORDER BY name", cn)
                Using rd = cmd.ExecuteReader()
                    While rd.Read()
                        tables.Add(rd.GetString(0))
                    End While
                End Using
            End Using
            For Each t As String In tables
                Dim q As String = "'" & t.Replace("'", "''") & "'"
                Select Case view
                    Case "TABLES" : rows.Add("SELECT 'dbo', " & q & ", 'BASE TABLE'")
                    Case "TABLE_CONSTRAINTS" : rows.Add("SELECT 'dbo', " & q & ", 'PK_' || " & q & ", 'PRIMARY KEY'")
                    Case Else
                        Using cmd As New SqliteCommand("PRAGMA table_info(" & q & ")", cn)
                            Using rd = cmd.ExecuteReader()
                                While rd.Read()
                                    Dim pk As Long = Convert.ToInt64(rd("pk"))
                                    If pk > 0 Then rows.Add("SELECT 'dbo', " & q & ", '" & CStr(rd("name")).Replace("'", "''") & "', 'PK_' || " & q & ", " & pk)
                                End While
                            End Using
                        End Using
                End Select
            Next
            Dim names As String
            Select Case view
                Case "TABLES" : names = "TABLE_SCHEMA, TABLE_NAME, TABLE_TYPE"
                Case "TABLE_CONSTRAINTS" : names = "TABLE_SCHEMA, TABLE_NAME, CONSTRAINT_NAME, CONSTRAINT_TYPE"
                Case Else : names = "TABLE_SCHEMA, TABLE_NAME, COLUMN_NAME, CONSTRAINT_NAME, ORDINAL_POSITION"
            End Select
            ' Первая (пустая) выборка даёт имена колонок.
            rows.Insert(0, "SELECT " & String.Join(", ", names.Split(","c).Select(Function(n) "NULL AS " & n.Trim)) & " WHERE 0")
            Return "(" & String.Join(" UNION ALL ", rows) & ")"
        End Function
    End Class

    Friend NotInheritable Class ExcelWorkbook
        ' Книга в базу SQLite в памяти: лист - таблица, колонки - по первой строке (HDR=Yes) или F1, F2...
        ' Тип колонки как у Jet: все числа - DOUBLE, даты - DATETIME, логические - BIT, иначе TEXT.
        Public Shared Function Load(ByVal file As String, ByVal header As Boolean) As SqliteConnection
            Dim ds As New DataSet
            Using st As New FileStream(file, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                Using rd = ExcelDataReader.ExcelReaderFactory.CreateReader(st)
                    Do
                        Dim t As New DataTable(rd.Name)
                        While rd.Read()
                            Dim vals(rd.FieldCount - 1) As Object
                            For i As Integer = 0 To rd.FieldCount - 1
                                vals(i) = If(rd.GetValue(i), DBNull.Value)
                            Next
                            If header AndAlso t.Columns.Count = 0 Then
                                For i As Integer = 0 To vals.Length - 1
                                    t.Columns.Add(If(vals(i) Is DBNull.Value, "F" & (i + 1), CStr(vals(i))), GetType(Object))
                                Next
                                Continue While
                            End If
                            While t.Columns.Count < vals.Length
                                t.Columns.Add("F" & (t.Columns.Count + 1), GetType(Object))
                            End While
                            t.Rows.Add(vals.Take(t.Columns.Count).ToArray)
                        End While
                        ds.Tables.Add(t)
                    Loop While rd.NextResult()
                End Using
            End Using
            Dim cn As New SqliteConnection("Data Source=:memory:")
            cn.Open()
            For Each t As DataTable In ds.Tables
                Dim name As String = t.TableName & "$"
                If name.Contains(" ") Then name = "'" & name & "'"
                Dim cols As New List(Of String)
                For i As Integer = 0 To t.Columns.Count - 1
                    Dim c As String = t.Columns(i).ColumnName
                    If Not header Then c = "F" & (i + 1)
                    cols.Add("[" & c.Replace("]", "]]") & "] " & ColumnType(t, i))
                Next
                If cols.Count = 0 Then Continue For
                Using cmd As New SqliteCommand("CREATE TABLE [" & name.Replace("]", "]]") & "] (" & String.Join(", ", cols) & ")", cn)
                    cmd.ExecuteNonQuery()
                End Using
                Dim marks As String = String.Join(", ", Enumerable.Range(1, t.Columns.Count).Select(Function(i) "@p" & i))
                For Each r As DataRow In t.Rows
                    Using cmd As New SqliteCommand("INSERT INTO [" & name.Replace("]", "]]") & "] VALUES (" & marks & ")", cn)
                        For i As Integer = 0 To t.Columns.Count - 1
                            cmd.Parameters.Add(New SqliteParameter("@p" & (i + 1), r(i)))
                        Next
                        cmd.ExecuteNonQuery()
                    End Using
                Next
            Next
            Return cn
        End Function

        Private Shared Function ColumnType(ByVal t As DataTable, ByVal i As Integer) As String
            Dim kind As String = Nothing
            For Each r As DataRow In t.Rows
                Dim v As Object = r(i)
                If v Is DBNull.Value Then Continue For
                Dim k As String = If(TypeOf v Is Double OrElse TypeOf v Is Integer OrElse TypeOf v Is Long OrElse TypeOf v Is Decimal, "DOUBLE",
                                  If(TypeOf v Is Date, "DATETIME", If(TypeOf v Is Boolean, "BIT", "TEXT")))
                If kind IsNot Nothing AndAlso kind <> k Then Return "TEXT"
                kind = k
            Next
            Return If(kind, "TEXT")
        End Function
    End Class

End Namespace
