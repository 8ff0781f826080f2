Imports System.IO
Imports galdelix.Core

''' <summary>
''' Публичные вызовы Core, которых нет в файлах программы (J25), на поставляемых базах.
''' </summary>
Public Class CoreCallsTests

    ''' <summary>
    ''' Index of the connection these tests run against, through which Adm_LoginUsers is reached.
    ''' </summary>
    Private Const Work As Integer = 1

    Public Sub New()
        ' xUnit builds a new instance per test, so TestDb.Fresh runs before each one.
        TestDb.Fresh()
    End Sub

    <Fact>
    Public Sub RunCommand_WithoutDoCmdGivesFalse()
        ' An unknown command name with no arguments gives False rather than an exception.
        Assert.False(Run.Command("Нет", New Object() {}))
    End Sub

    <Fact>
    Public Sub RunMsAccess_StartsAccessWithTheDatabaseAndTheCommand()
        Dim Database As String = INIT.GetDatabase(0, -1)
        ' ChangeExtension replaces only the last extension, so a database file "base.mdb" gives
        ' "base.access.log" in the same folder.
        Dim AccessLog As String = Path.ChangeExtension(Database, ".access.log")
        ' The log is deleted first, so its appearance signals that the call ran, and Pump waits
        ' until the file exists.
        File.Delete(AccessLog)
        ' An empty string from Run.MsAccess means success.
        Assert.Equal("", Run.MsAccess("", "Отчет Результат"))
        StartTests.Pump(Function() File.Exists(AccessLog))
        ' The log line holds the program, the database and "/cmd" with the command text, separated
        ' by tabs and ended by a line feed.
        Assert.Contains(vbTab & "MsAccess.exe" & vbTab & Database & vbTab & "/cmd Отчет Результат" & vbLf, File.ReadAllText(AccessLog))
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub RunFileSQL_RunsTheFileOnTheObjectAndItsKey()
        Dim file1 As String = Path.Combine(TestDb.OutDir, "RunFileSQL.sql")
        ' The script holds placeholders, not the table name. RunFileSQL puts the table for
        ' _NAME_OBJECT_ and its key column for _NAME_INDEX_, which is why Notes becomes "UserID".
        File.WriteAllText(file1, "UPDATE [_NAME_OBJECT_] SET [Notes]='_NAME_INDEX_' WHERE [UserName]='Пользователь'")
        Assert.Equal("", Run.RunFileSQL(Work, file1, "Adm_LoginUsers"))
        Assert.Equal("UserID", INIT.Dlookup("SELECT [Notes] FROM [Adm_LoginUsers] WHERE [UserName]='Пользователь'", Work).Rows(0)(0))
        ' A missing file is reported through the returned message rather than thrown.
        Assert.StartsWith("Файл не существует:", Run.RunFileSQL(Work, file1 & ".нет", "Adm_LoginUsers"))
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub LogDebug_WritesTheLogOnlyInDebugMode()
        Dim file1 As String = Path.Combine(My.Application.Info.DirectoryPath, "Архив", "Log.txt")
        Try
            ' IsDebug is shared, so the Finally block resets it for the tests that follow.
            Log.IsDebug = False
            Log.Debug("не пишется", 0)
            ' With IsDebug False nothing is written. The check also passes when the file does not
            ' exist.
            Assert.False(File.Exists(file1) AndAlso File.ReadAllText(file1).Contains("не пишется"))
            Log.IsDebug = True
            Log.Debug("первая", 0)
            Log.Debug("вторая")
            ' 2 - запись и открытие файла программой рабочего стола.
            Log.Debug("третья", 2)
            Dim lines As String() = File.ReadAllLines(file1)
            ' Three calls in debug mode give three lines, each ending with a dot and its message.
            ' The second call passes no level, and the third passes 2.
            Assert.Equal(3, lines.Length)
            Assert.EndsWith(".первая", lines(0)) : Assert.EndsWith(".вторая", lines(1)) : Assert.EndsWith(".третья", lines(2))
        Finally
            Log.IsDebug = False
        End Try
    End Sub

    <Fact>
    Public Sub INITIsExists_FindsTablesAndViewsOfTheInterfaceDatabase()
        Assert.True(INIT.IsExists("SET_Menu"))
        ' Table names are found regardless of case.
        Assert.True(INIT.IsExists("set_menu"))
        Assert.True(INIT.IsExists("SET_Columns_GroupID_Qry", "VIEW"))
        ' The view is found only when "VIEW" is passed; the default lookup does not see it.
        Assert.False(INIT.IsExists("SET_Columns_GroupID_Qry"))
        Assert.False(INIT.IsExists("Нет_такой"))
    End Sub

    <Fact>
    Public Sub INITExecuteNonQueryParams_RunsASavedActionQueryWithItsParameter()
        ' The saved procedure takes one TEXT parameter and writes it to Notes. An empty string
        ' means success.
        Assert.Equal("", INIT.ExecuteNonQuery(Work, "CREATE PROCEDURE [Заметка] (Текст TEXT) AS UPDATE [Adm_LoginUsers] SET [Notes]=Текст WHERE [UserName]='Пользователь'"))
        Dim ParameterType As Type = GetType(INIT).Assembly.GetType("System.Data.OleDb.OleDbParameter")
        ' The array is built with Array.CreateInstance from the type looked up in INIT's assembly,
        ' so its element type is that parameter class rather than Object. The constructor takes
        ' the name and the value.
        Dim Parameters As Array = Array.CreateInstance(ParameterType, 1)
        Parameters.SetValue(Activator.CreateInstance(ParameterType, "Текст", "Оплачено"), 0)
        ' The procedure is called by name with the parameter array, and afterwards Notes holds the
        ' value passed.
        Assert.Equal("", INIT.ExecuteNonQueryParams(Work, "Заметка", Parameters))
        Assert.Equal("Оплачено", INIT.Dlookup("SELECT [Notes] FROM [Adm_LoginUsers] WHERE [UserName]='Пользователь'", Work).Rows(0)(0))
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub Schema_ColumnsIndexesObjectsAndTypes()
        Dim cols As List(Of Schema.MyColumn) = Schema.GetColumns("Adm_LoginUsers", INIT.GetDbConnection(Work))
        Assert.Contains(cols, Function(c) c.COLUMN_NAME = "UserID" AndAlso c.PRIMARY_KEY)
        Assert.Contains(cols, Function(c) c.COLUMN_NAME = "IsOn" AndAlso c.DATA_TYPE Is GetType(Boolean))
        ' Schema.Type maps code 7 to Date and falls back to String for a code it does not know,
        ' such as 999.
        Assert.Same(GetType(Date), Schema.Type(7))
        Assert.Same(GetType(String), Schema.Type(999))

        Assert.Contains(Schema.GetObjectsBySchema("Tables").Rows.Cast(Of DataRow), Function(r) CStr(r("TABLE_NAME")) = "SET_Menu")
        Assert.Contains(Schema.GetIndexes(Work, "Adm_LoginUsers").Rows.Cast(Of DataRow), Function(r) CStr(r("COLUMN_NAME")) = "UserID")
        Assert.Contains(Schema.GetSchemaObjects(Work).Rows.Cast(Of DataRow), Function(r) CStr(r("TABLE_NAME")) = "Adm_LoginUsers")
        ' GetShema returns the query's rows with the primary key set: two users, keyed by UserID
        ' alone.
        Dim t As DataTable = Schema.GetShema("SELECT * FROM [Adm_LoginUsers]", CommandType.Text, Work)
        Assert.Equal(2, t.Rows.Count)
        Assert.Equal("UserID", t.PrimaryKey.Single.ColumnName)
        Assert.Empty(TestDb.Shown)
    End Sub

End Class
