Imports System.IO
Imports galdelix.Core

''' <summary>
''' Core на базах из поставляемых скриптов (App_Data), через заглушку Jet OLE DB.
''' </summary>
Public Class DatabaseTests

    ''' <summary>
    ''' Connection ID of the working database (Adm_LoginUsers, MyData_BUFFER); the SET_ tables are
    ''' written through connection 0.
    ''' </summary>
    Private Const Work As Integer = 1

    ''' <summary>
    ''' Every test starts on freshly created databases, with a current menu bound to the working
    ''' connection. Dlookup calls below that pass no connection ID still read working-database
    ''' tables.
    ''' </summary>
    Public Sub New()
        TestDb.Fresh()
        INIT.CurrentMenu = New Menus With {.ConnectionID = Work}
    End Sub

    ''' <summary>
    ''' ExecuteNonQuery returns an empty string on success and the error text otherwise. Asserting
    ''' "" makes any failed batch fail the test at once, with the error text shown in the assertion
    ''' message.
    ''' </summary>
    Private Shared Sub Exec(ByVal connectionID As Integer, ByVal sql As String)
        Assert.Equal("", INIT.ExecuteNonQuery(connectionID, sql))
    End Sub

    <Fact>
    Public Sub LoadALL_FillsListsSortsMenusAndExpandsConnections()
        ' The script is a chain of GO-separated inserts into the settings tables. The Pos 20 menu
        ' goes in before the Pos 10 one, so the order checked after loading can only come from
        ' sorting by Pos.
        Exec(0, "INSERT INTO [SET_Menu] ([Pos],[MenuName],[Tag]) VALUES (20,'Второе','m2')" & vbCrLf & "GO" & vbCrLf &
                "INSERT INTO [SET_Menu] ([Pos],[MenuName],[Tag]) VALUES (10,'Первое','m1')" & vbCrLf & "GO" & vbCrLf &
                "INSERT INTO [SET_Tables] ([TableName]) VALUES ('T')" & vbCrLf & "GO" & vbCrLf &
                "INSERT INTO [SET_Properties] ([MenuID],[PropertyName],[PropertyValue]) VALUES (1,'P','V')" & vbCrLf & "GO" & vbCrLf &
                "INSERT INTO [SET_Requirements] ([Pos],[Requirement]) VALUES (1,'R')" & vbCrLf & "GO" & vbCrLf &
                "INSERT INTO [SET_Reports] ([ReportName]) VALUES ('Отчёт')" & vbCrLf & "GO" & vbCrLf &
                "INSERT INTO [SET_Users] ([Login],[Password]) VALUES ('u','p')" & vbCrLf & "GO" & vbCrLf &
                "INSERT INTO [SET_UsersRoles] ([UserID],[ObjectName],[Mode]) VALUES ('1','o','r')" & vbCrLf & "GO" & vbCrLf &
                "INSERT INTO [SET_Words] ([WordKey],[WordValue]) VALUES ('k','v')")
        ' LoadALL reads every SET_ table into the INIT lists, so rows inserted above become
        ' visible only after this call; ErrorText stays empty when all reads succeed.
        INIT.LoadALL()
        Assert.Equal("", INIT.ErrorText)
        Assert.Equal("galdelix", INIT.ProgramInfo(1).ProgramName)
        ' Поставляемые строки областей (App_Data/*_<область>.sql) остаются рядом с добавленными здесь.
        Assert.Equal(New String() {"Первое", "Второе"}, INIT.AllMenu.Where(Function(m) m.Tag = "m1" Or m.Tag = "m2").Select(Function(m) m.MenuName).ToArray)
        Assert.True(INIT.MenuTagInfo("m1").IsOn)
        Assert.Single(INIT.AllTables, Function(t) t.TableName = "T") : Assert.Single(INIT.AllProperties, Function(p) p.PropertyName = "P")
        Assert.Single(INIT.AllReports, Function(r) r.ReportName = "Отчёт") : Assert.Single(INIT.AllUsers, Function(u) u.Login = "u")
        Assert.Single(INIT.AllUsersRoles, Function(r) r.ObjectName = "o") : Assert.Single(INIT.AllWords, Function(w) w.WordKey = "k")
        ' Pos is read back as a Long, so the expected value is written as 1L; Equal would not
        ' match an Integer 1 against a Long.
        Assert.Equal(1L, INIT.AllRequirements.Single(Function(r) r.Requirement = "R").Pos)
        ' Views arrive from LoadALL with TableName already filled from their SQL.
        Assert.Contains(INIT.AllViews, Function(v) v.Name = "SET_Columns_GroupID_Qry" AndAlso v.TableName = "SET_Columns")
        ' Строка соединения расшифрована, ".\App_Data\" заменён папкой программы.
        Assert.Equal("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & INIT.Folder_Application & "\App_Data\galdelix_Work.mdb",
                     INIT.ConnectionInfo(Work).ConnectionString)
        ' GetDatabase returns the database file path taken from the expanded connection string.
        Assert.EndsWith("galdelix_Work.mdb", INIT.GetDatabase(Work))
        ' TestDb.Shown collects the messages the program would show the user, so an empty list
        ' means no message box was raised during the test.
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub SaveConnectionStrings_EncryptsPlainMarkedStrings()
        ' The shipped string is stored encrypted under the "@@@" marker. DeValue gives the
        ' relative ".\App_Data\" form, unlike ConnectionInfo, which holds the expanded path.
        Dim stored As String = INIT.GetDataset("SELECT [ConnectionString] FROM [SET_ConnectionStrings] WHERE [ConnectionID]=1").Tables(0).Rows(0)(0)
        Assert.StartsWith("@@@", stored)
        Assert.Equal("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=.\App_Data\galdelix_Work.mdb", INIT.DeValue(stored))

        ' A row marked "(@@@)" holds plain text waiting to be encrypted. Save.ConnectionStrings
        ' rewrites it under "@@@", and decrypting yields the text without its marker.
        Exec(0, "INSERT INTO [SET_ConnectionStrings] ([ConnectionID],[Caption],[ConnectionString]) VALUES (9,'Вторая','(@@@)Data Source=x.mdb')")
        Save.ConnectionStrings()
        stored = INIT.GetDataset("SELECT [ConnectionString] FROM [SET_ConnectionStrings] WHERE [ConnectionID]=9").Tables(0).Rows(0)(0)
        Assert.StartsWith("@@@", stored)
        Assert.Equal("Data Source=x.mdb", INIT.DeValue(stored))
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub GetDatasetDlookupAndAggregates_ReadWorkingDatabase()
        ' The empty second argument keeps the default command type while the third selects the
        ' working connection. The checks pin the .NET types the columns come back as: Integer,
        ' Boolean and Date.
        Dim t As DataTable = INIT.GetDataset("SELECT * FROM [Adm_LoginUsers] ORDER BY [UserID]", , Work).Tables(0)
        Assert.Equal(GetType(Integer), t.Columns("UserID").DataType)
        Assert.Equal(GetType(Boolean), t.Columns("IsOn").DataType)
        Assert.Equal(GetType(Date), t.Columns("DateCreated").DataType)
        ' Passwords are stored as getMD5Hash of a "=="-joined string, never as plain text; rows
        ' are in UserID order, so row 0 is user 1.
        Assert.Equal(CoreSecurity.getMD5Hash("Администратор==admin"), t.Rows(0)("Password"))
        Assert.Equal(CoreSecurity.getMD5Hash("Пользователь==1"), t.Rows(1)("Password"))

        ' Dlookup has three shapes. Field, table and condition give a single value. A full SELECT
        ' gives a DataTable. Table and condition give the first matching DataRow, or Nothing when
        ' no row matches.
        Assert.Equal("Пользователь", INIT.Dlookup("UserName", "Adm_LoginUsers", "[UserID]=2"))
        Assert.Equal(2, INIT.Dlookup("SELECT * FROM [Adm_LoginUsers]").Rows.Count)
        Assert.Equal(1, INIT.Dlookup("Adm_LoginUsers", "[UserName] LIKE 'Адм*'")("UserID"))
        Assert.Null(INIT.Dlookup("Adm_LoginUsers", "[UserName]='нет'"))
        ' DMax and DMin return strings and DCount an Integer. On an emptied table DMax gives "0"
        ' rather than Nothing, as the check after the DELETE shows.
        Assert.Equal("2", INIT.DMax("UserID", "Adm_LoginUsers", Work))
        Assert.Equal("1", INIT.DMin("UserID", "Adm_LoginUsers", Work))
        Assert.Equal(2, INIT.DCount("UserID", "Adm_LoginUsers", Work))
        Exec(Work, "DELETE * FROM [MyData_BUFFER]")
        Assert.Equal("0", INIT.DMax("BufferID", "MyData_BUFFER", Work))
        Assert.Equal(1, INIT.GetDataset("SELECT TOP 1 * FROM [Adm_LoginUsers] ORDER BY [UserID] DESC", , Work).Tables(0).Rows.Count)
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub ExecuteNonQuery_RunsGoBatchesAndStopsAtFailingOne()
        ' The count is taken as a baseline, so the checks hold whatever rows the shipped script
        ' put in MyData_BUFFER.
        Dim n0 As Integer = INIT.DCount("BufferID", "MyData_BUFFER", Work)
        ' The first batch uses a double-quoted literal and the second an INSERT ... SELECT. The
        ' trailing GO leaves an empty last batch, which must not turn into an error.
        Exec(Work, "INSERT INTO [MyData_BUFFER] ([Buffer],[ControlName]) VALUES (""a"",'q')" & vbCrLf & "GO" & vbCrLf &
                   "INSERT INTO MyData_Buffer ( Buffer, ControlName ) SELECT 'b' AS Buffer, 'q' AS ControlName" & vbCrLf & "GO" & vbCrLf)
        Assert.Equal(n0 + 2, INIT.DCount("BufferID", "MyData_BUFFER", Work))

        ' Batches run in order and stop at the first failure. The DELETE of "a" commits, and the
        ' insert into a missing table fails. The final DELETE, which would empty the table, never
        ' runs, so "b" survives and the count drops by exactly one; the same error text is also
        ' kept in INIT.ErrorText.
        Dim err As String = INIT.ExecuteNonQuery(Work, "DELETE * FROM [MyData_BUFFER] WHERE [Buffer]='a'" & vbCrLf & "GO" & vbCrLf &
                                                       "INSERT INTO [НетТакой] ([x]) VALUES (1)" & vbCrLf & "GO" & vbCrLf &
                                                       "DELETE * FROM [MyData_BUFFER]")
        Assert.NotEqual("", err)
        Assert.Equal(err, INIT.ErrorText)
        Assert.Equal("b", INIT.Dlookup("Buffer", "MyData_BUFFER", "[ControlName]='q'"))
        Assert.Equal(n0 + 1, INIT.DCount("BufferID", "MyData_BUFFER", Work))
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub MyAdapter_FillInsertUpdateDelete()
        ' IsReadOnly False lets the adapter write. Creating it reads the table and finds BufferID
        ' as the primary key without setting CurrentError.
        Dim par As New AdapterParameters With {.SQL = "SELECT * FROM [MyData_BUFFER]", .ConnectionID = Work, .IsReadOnly = False}
        Dim n0 As Integer = INIT.DCount("BufferID", "MyData_BUFFER", Work)
        ' id0 is the largest key before the test, so the two inserts below get id0+1 and id0+2;
        ' for example, with id0 = 7 they get 8 and 9.
        Dim id0 As Integer = CInt(INIT.DMax("BufferID", "MyData_BUFFER", Work))
        Dim a As New MyAdapter(par)
        Assert.Equal("", a.CurrentError)
        Assert.Equal("BufferID", a.CurrentPrimaryKey)

        ' Insert takes column-to-value pairs from a Hashtable. Afterwards CurrentPosition holds
        ' the key of the last inserted row, id0+2.
        a.Insert(New Hashtable From {{"Buffer", "первый"}, {"ControlName", "txt"}})
        a.Insert(New Hashtable From {{"Buffer", "второй"}, {"ControlName", "txt"}})
        Assert.Equal("", a.CurrentError)
        Assert.Equal(id0 + 2, a.CurrentPosition("BufferID"))

        Dim ds As New DataSet
        ' Fill returns the number of rows loaded, which is the baseline plus the two inserts.
        Assert.Equal(n0 + 2, a.Fill(ds))
        ' The row is changed in the DataSet only, and Update writes the change back, as the
        ' Dlookup after it confirms.
        ds.Tables(0).Select("[BufferID]=" & (id0 + 1))(0)("Buffer") = "изменён"
        a.Update(ds)
        Assert.Equal("", a.CurrentError)
        Assert.Equal("изменён", INIT.Dlookup("Buffer", "MyData_BUFFER", "[BufferID]=" & (id0 + 1)))

        ' Delete takes the DataRow to remove and returns True on success.
        Assert.True(a.Delete(ds.Tables(0).Select("[BufferID]=" & (id0 + 2))(0)))
        Assert.Equal("", a.CurrentError)
        Assert.Equal(n0 + 1, INIT.DCount("BufferID", "MyData_BUFFER", Work))

        ' Вставка по SQL меню: новый счётчик берётся через SELECT @@IDENTITY на том же соединении.
        Assert.Equal(id0 + 3, a.Insert("INSERT INTO [MyData_BUFFER] ([Buffer]) VALUES ('[@P1]')"))
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub GetPropertyByNameAndGetMenuReadOnly()
        ' Two rows share the property name on menus 5 and 6 with different form names, and only
        ' menu 6 gets ReadOnly=False. LoadALL is called again because properties are served from
        ' the in-memory lists.
        Exec(0, "INSERT INTO [SET_Properties] ([MenuID],[FormName],[PropertyName],[PropertyValue]) VALUES (5,'F1','Цвет','красный')" & vbCrLf & "GO" & vbCrLf &
                "INSERT INTO [SET_Properties] ([MenuID],[FormName],[PropertyName],[PropertyValue]) VALUES (6,'F2','Цвет','синий')" & vbCrLf & "GO" & vbCrLf &
                "INSERT INTO [SET_Properties] ([MenuID],[PropertyName],[PropertyValue]) VALUES (6,'ReadOnly','False')")
        INIT.LoadALL()
        ' The name match ignores case, and with no filter the menu 5 row wins. Passing the form
        ' name "F2" or menu ID 6 narrows the match to menu 6, and an unknown name returns the
        ' default argument.
        Assert.Equal("красный", INIT.GetPropertyByName("цвет"))
        Assert.Equal("синий", INIT.GetPropertyByName("Цвет", , "F2"))
        Assert.Equal("синий", INIT.GetPropertyByName("Цвет", , , 6))
        Assert.Equal("нет", INIT.GetPropertyByName("Размер", "нет"))
        ' Menu 6 reads its ReadOnly=False property. Menu 5 has none and comes back read-only.
        Assert.False(INIT.GetMenuReadOnly(6))
        Assert.True(INIT.GetMenuReadOnly(5))
        Assert.Empty(TestDb.Shown)
    End Sub

    <Fact>
    Public Sub Schema_ReadsColumnsIndexesAndTables()
        ' Shipped SET_Columns has 13 columns. Each MyColumn carries its .NET type, primary-key
        ' flag, default as text and nullability.
        Dim cols As List(Of Schema.MyColumn) = Schema.GetColumns("SET_Columns")
        Assert.Equal(13, cols.Count)
        Dim id = cols.Find(Function(c) c.COLUMN_NAME = "ColumnID")
        Assert.True(id.PRIMARY_KEY)
        Assert.Equal(GetType(Integer), id.DATA_TYPE)
        Dim width = cols.Find(Function(c) c.COLUMN_NAME = "Width")
        Assert.Equal("100", width.COLUMN_DEFAULT)
        Assert.False(width.IS_NULLABLE)
        Assert.Equal(GetType(Boolean), cols.Find(Function(c) c.COLUMN_NAME = "IsReadOnly").DATA_TYPE)
        Assert.Equal(GetType(String), cols.Find(Function(c) c.COLUMN_NAME = "GroupID").DATA_TYPE)

        ' Index rows of SET_Words on connection 0 start with its primary key, WordKey.
        Dim idx As DataTable = Schema.GetIndexes(0, "SET_Words")
        Assert.Equal("WordKey", idx.Rows(0)("column_name"))
        Assert.True(idx.Rows(0)("PRIMARY_KEY"))
        ' GetSchemaObjects lists the working database's tables. Subset is used so that other
        ' shipped tables do not break the check.
        Dim tables As DataTable = Schema.GetSchemaObjects(Work)
        Assert.Subset(New HashSet(Of String)(tables.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("TABLE_NAME")))), New HashSet(Of String) From {"Adm_LoginUsers", "MyData_BUFFER"})
        Assert.Empty(TestDb.Shown)
    End Sub

End Class
