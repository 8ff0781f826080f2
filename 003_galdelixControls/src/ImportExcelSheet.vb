' Imports Excel workbook sheets through OLE DB and merges their rows into the database tables of
' an expert catalogue. SyncData is the entry point. It reads the target table through MyAdapter
' and picks a row-matching filter from the sheet's name or from a "Setting" sheet in the last
' opened workbook. Save_DataTable then inserts or updates rows in memory, and the same adapter
' writes them back. A "Контакты" sheet is split into several projected tables that re-enter
' SyncData. The nested GetID class finds or creates reference rows (languages, topics, regions,
' countries, statuses and link rows) and returns their IDs. FileNameExcel and MyProgressBar are
' instance state shared by these calls, and the GetID caches are created on first use and kept for
' the life of the instance.
Imports System.IO
Imports System.Reflection
Imports galdelix.Core

Public Class ImportExcelSheet
    ''' <summary>
    ''' Set by every GetConnectionString call that finds the file, so Get_FilterBySheet reads its
    ''' "Setting" sheet from the workbook most recently opened through this instance.
    ''' </summary>
    Public FileNameExcel As String
    ''' <summary>
    ''' Replaced by each SyncData call that has rows, including nested calls that pass Nothing; the
    ''' Save_Expert_ helpers pass its current value on to their own SyncData calls.
    ''' </summary>
    Public MyProgressBar As ProgressBar = Nothing
    ''' <summary>
    ''' The member names are formatted straight into the HDR= part of the connection string, so the
    ''' texts NO and Yes are what the provider receives.
    ''' </summary>
    Enum HDR
        NO = 0
        Yes = 1
    End Enum
    ''' <summary>
    ''' Index 0 is the Jet provider for Excel 8.0 files and index 1 the ACE provider for .xlsx; {0}
    ''' takes the file path and {1} the HDR member name.
    ''' </summary>
    Private ConnectionStrings As String() = New String() {"Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};Extended Properties=""Excel 8.0;HDR={1};IMEX=1""", "Provider=Microsoft.ACE.OLEDB.12.0; Data Source={0}; Extended Properties=""Excel 12.0 Xml; HDR={1}"""}

    ''' <summary>
    ''' Returns an empty string when the file does not exist, and otherwise also records the path in
    ''' FileNameExcel. Example: "book.XLSX" with HDR.NO gives the ACE string with HDR=NO.
    ''' </summary>
    Function GetConnectionString(ByVal FilePath As String, Optional ByVal IsHeader As HDR = HDR.Yes) As String
        If Not File.Exists(FilePath) Then Return ""
        Dim ext As String = Path.GetExtension(FilePath)
        Dim Index As Integer = 0 '.xls
        ' Only ".xlsx", in any letter case, selects the ACE provider. Every other extension uses
        ' Jet with IMEX=1.
        If String.Equals(ext, ".xlsx", StringComparison.OrdinalIgnoreCase) Then Index = 1
        FileNameExcel = FilePath
        Return String.Format(ConnectionStrings(Index), FilePath, IsHeader.ToString())
    End Function

    ''' <summary>
    ''' Lists the sheet names the provider reports in its Tables schema, each stored as both key and
    ''' value. Only schema is read, so the header setting does not matter here. Any failure, such as
    ''' a duplicate name or a connection that cannot open, is shown in a message box and yields
    ''' Nothing.
    ''' </summary>
    Function LoadExcelSheets(ByVal FilePath As String) As Hashtable
        Try
            Dim ConnectionString As String = GetConnectionString(FilePath, HDR.Yes)
            Dim conn As New OleDb.OleDbConnection(ConnectionString)
            Dim cmd As New OleDb.OleDbCommand
            Dim adp As New OleDb.OleDbDataAdapter
            Dim dt As New DataTable
            cmd.Connection = conn
            Dim CatSheets As New Hashtable
            conn.Open()
            Dim dtTables As DataTable = conn.GetOleDbSchemaTable(System.Data.OleDb.OleDbSchemaGuid.Tables, Nothing)
            For i As Integer = 0 To dtTables.Rows.Count - 1
                Dim SheetName As String = dtTables.Rows(i).Item("TABLE_NAME").ToString()
                CatSheets.Add(SheetName, SheetName)
            Next
            conn.Close()
            Return CatSheets
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Opens one sheet as a DataTable. It returns Nothing when the sheet is not listed or an error
    ''' occurs. A given name is turned into the form the schema reports: "Setting" becomes
    ''' "Setting$", and a name with a space, such as "My Sheet", becomes "'My Sheet$'".
    ''' </summary>
    Function LoadExcelTable(ByVal FilePath As String, Optional ByVal IsHeader As HDR = HDR.Yes, Optional SheetName As String = "") As DataTable
        Try
            Dim CatSheets As Hashtable = LoadExcelSheets(FilePath)
            If SheetName = "" Then
                ' With no name given, the first key of the Hashtable is used. Hashtable order is
                ' unspecified, so this need not be the workbook's first sheet.
                SheetName = CatSheets(CatSheets.Keys(0))
            Else
                SheetName = SheetName & "$"
                If InStr(SheetName, " ") Then SheetName = "'" & SheetName & "'"
            End If
            ' A name not in the list falls through to Return Nothing without any message.
            If CatSheets.ContainsKey(SheetName) Then
                Dim ConnectionString As String = GetConnectionString(FilePath, IsHeader)
                Using conn As New OleDb.OleDbConnection(ConnectionString)
                    Dim cmd As New OleDb.OleDbCommand
                    Dim adp As New OleDb.OleDbDataAdapter
                    Dim dt As New DataTable
                    cmd.Connection = conn
                    conn.Open()
                    Dim StrQuery As String = "SELECT * From [" & SheetName & "]"
                    cmd.CommandText = StrQuery
                    adp.SelectCommand = cmd
                    adp.Fill(dt)
                    ' The table keeps the provider's sheet name, with the trailing $ and any
                    ' quotes; Get_FilterBySheet strips them again before lookup.
                    dt.TableName = SheetName
                    conn.Close()
                    Return dt
                End Using
            End If

        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' MyAdapter is passed in so the caller can later call Update on the same adapter that filled
    ''' the DataSet, as SyncData does. A non-empty CurrentError after Fill is shown and turns the
    ''' result into Nothing.
    ''' </summary>
    Function LoadTable(ByVal SQL As String, ByVal ConnectionID As Integer, ByRef MyAdapter As MyAdapter) As DataSet
        Dim ds As New DataSet
        MyAdapter.GetDbDataAdapter(SQL, CommandType.Text, ConnectionID, False)
        MyAdapter.Fill(ds)
        If MyAdapter.CurrentError <> "" Then
            MsgBox(MyAdapter.CurrentError)
        Else
            Return ds
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Turns a list of objects into a DataTable with one typed column per public instance property
    ''' and one row per item. Columns and row values both follow the order of Props, which keeps
    ''' them aligned. Callers rename the table afterwards, since the name given here comes from the
    ''' item type. A failure shows a message and returns Nothing.
    ''' </summary>
    Private Function ToDataTable(Of T)(ByVal items As List(Of T)) As DataTable
        Dim resultTable As New DataTable(GetType(T).Name)
        'Get all the properties
        Dim Props As PropertyInfo() = GetType(T).GetProperties(BindingFlags.Public Or BindingFlags.Instance)
        Try
            For Each prop As Object In Props
                'Defining type of data column gives proper data table 
                'Setting column names as Property names
                resultTable.Columns.Add(prop.Name, prop.PropertyType)
            Next
            For Each item As Object In items
                Dim values As Object() = New Object(Props.Length - 1) {}
                For i As Integer = 0 To Props.Length - 1
                    'inserting property values to datatable rows
                    values(i) = Props(i).GetValue(item, Nothing)
                Next
                resultTable.Rows.Add(values)
            Next
            Return resultTable
        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reads the filter template for a sheet from the "Setting" sheet of FileNameExcel. Rows whose
    ''' Sheet equals the name and whose Parameter is "key", in any case, supply Value, and the last
    ''' such row wins. MySheet is ByRef and comes back without quotes or $: "'Мои данные$'" becomes
    ''' "Мои данные", which SyncData then matches in its Select Case. A missing "Setting" sheet
    ''' makes LoadExcelTable return Nothing, so Select throws, and the catch shows the error and
    ''' returns an empty string.
    ''' </summary>
    Public Function Get_FilterBySheet(ByRef MySheet As String) As String
        Dim Res As String = String.Empty
        Try
            Dim strFilter As String = ""
            Dim strValue As String = ""
            MySheet = Replace(MySheet, "'", "")
            MySheet = Replace(MySheet, "$", "")
            Dim tableShablons As DataTable = LoadExcelTable(FileNameExcel, HDR.Yes, "Setting")
            Dim rowShablons As DataRow() = tableShablons.Select("Sheet='" & MySheet & "'")
            If rowShablons.Length > 0 Then
                For i As Integer = 0 To rowShablons.Length - 1
                    Select Case rowShablons(i).Item("Parameter").ToString.ToLower
                        Case "key"
                            Res = rowShablons(i).Item("Value")
                    End Select
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "Ошибка импорта. Get_FilterBySheet")
        End Try

        Return Res
    End Function


    ''' <summary>
    ''' Merges an Excel-shaped table into the database table read by SelectSQL. It returns the count
    ''' from MyAdapter.Update, or 0 for a missing or empty table, a failed load or an error. The
    ''' Select Case overrides the template from the Setting sheet for the fixed names this class
    ''' produces: "ExpertID" tables match on ExpertID and "Эксперты" tables on ИнициалыФИО. With an
    ''' empty template Save_DataTable changes nothing, yet Update is still called.
    ''' </summary>
    Public Function SyncData(ByVal ProgressBar1 As ProgressBar, ByVal SelectSQL As String, ByVal TableExcel As DataTable) As Integer
        SyncData = 0
        Try
            If TableExcel IsNot Nothing Then
                If TableExcel.Rows.Count > 0 Then
                    MyProgressBar = ProgressBar1
                    Dim MyAdapter As New MyAdapter
                    Dim ds As DataSet = LoadTable(SelectSQL, INIT.CurrentMenu.ConnectionID, MyAdapter)
                    If ds Is Nothing Then Return 0
                    Dim table As DataTable = ds.Tables(0)
                    Dim STRSheet As String = TableExcel.TableName
                    Dim strFilter As String = Get_FilterBySheet(STRSheet)
                    ' STRSheet holds the name as stripped by Get_FilterBySheet.
                    Select Case STRSheet
                        Case "ExpertID"
                            strFilter = "ExpertID={ExpertID}"
                        Case "Эксперты"
                            strFilter = "ИнициалыФИО='{ИнициалыФИО}'"
                        ' A contacts sheet is saved in stages. First the contact rows themselves
                        ' are saved, then КОНТАКТЫ is re-read so each detail helper can join the
                        ' sheet's ФИО to the stored ExpertID. Exit Function returns only the
                        ' contacts count, and the DataSet loaded above is never updated for this
                        ' sheet.
                        Case "Контакты"
                            SyncData = Save_Expert_Контакты(TableExcel)

                            Dim ds2 As DataSet = INIT.GetDataset("SELECT ExpertID, ИнициалыФИО as ФИО FROM [КОНТАКТЫ]", CommandType.Text, INIT.CurrentMenu.ConnectionID)
                            Dim ContactsTable As DataTable = ds2.Tables(0)
                            Save_Expert_Информация(ContactsTable, TableExcel)
                            Save_Expert_Работа(ContactsTable, TableExcel)
                            Save_Expert_Работа2(ContactsTable, TableExcel)
                            Save_Expert_Членство(ContactsTable, TableExcel)
                            Save_Expert_СфераДеятельности(ContactsTable, TableExcel)
                            Save_Expert_Проживание(ContactsTable, TableExcel)
                            Exit Function
                        ' Distinct Регион values are first merged into Регионы through a nested
                        ' call, whose filter must come from a Setting row for "Регионы". Регионы
                        ' is then re-read so each sheet row gets its region's РегионID. The
                        ' rebuilt table, with columns РегионID and Страна, replaces TableExcel and
                        ' goes on to the merge below with this sheet's filter. The nested call
                        ' also sets MyProgressBar to Nothing.
                        Case "Страны"

                            Dim TableRegion0 As New DataView(TableExcel)
                            Dim TableRegion As DataTable = TableRegion0.ToTable(True, "Регион")
                            TableRegion.TableName = "Регионы"
                            SyncData(Nothing, "SELECT * FROM [Регионы]", TableRegion)

                            Dim ds2 As DataSet = INIT.GetDataset("SELECT * FROM Регионы", CommandType.Text, INIT.CurrentMenu.ConnectionID)
                            Dim TableDB As DataTable = ds2.Tables(0)
                            Dim TableDB2 = From r In TableDB Select r
                            Dim TableExcel2 = From r In TableExcel
                            ' Inner join on Регион: sheet rows whose region is not found in the
                            ' database are dropped.
                            Dim TableExcel3 = From r In TableDB2 Join e In TableExcel2 On r.Field(Of String)("Регион") Equals e.Field(Of String)("Регион") Select РегионID = r.Field(Of Integer)("РегионID"), Страна = e.Field(Of String)("Страна")
                            TableExcel = ToDataTable(TableExcel3.ToList)
                    End Select
                    ' Save_DataTable only edits the in-memory table; nothing reaches the database
                    ' until Update.
                    Save_DataTable(ProgressBar1, table, TableExcel, strFilter)
                    SyncData = MyAdapter.Update(ds)
                End If
            Else
                MsgBox("Таблица не определана!")
            End If
        Catch ex As Exception
            ' Hides a bar that Save_DataTable may have left visible when an error interrupted it.
            If ProgressBar1 IsNot Nothing Then ProgressBar1.Visible = False
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "Ошибка импорта")
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Maps sheet columns to the КОНТАКТЫ column names, resolves the language text to a ЯзыкID
    ''' (creating it if new), and stamps the current user, machine and time. Naming the table
    ''' "Эксперты" makes SyncData match existing contacts by ИнициалыФИО. A sheet missing any of
    ''' these columns throws when ToList runs, and the calling SyncData's catch reports it.
    ''' </summary>
    Private Function Save_Expert_Контакты(ByVal TableExcel As DataTable) As Integer
        Dim TableExcel2 = From r In TableExcel Select ИнициалыФИО = r("ФИО"), Телефон = r("Телефон"), ТелефонРабочий = r("Телефон рабочий"), Телефон3 = r("Телефон3"), Mail = r("Mail"), Mail2 = r("Mail2"), факс = r("факс"), ГодРождения = r("Год рождения"), ДатаРождения = r("Дата рождения"), linkedin = r("linkedin"), facebook = r("facebook"), vkontakte = r("vkontakte"), ОфициальныйСайт = r("Официальный сайт"), ЯзыкID = GetЯзыкID(r("Eng/rus")), UserID = Environment.UserName, ComputerID = Environment.MachineName, DateUpdated = Now
        Dim table As DataTable = ToDataTable(TableExcel2.ToList)
        table.TableName = "Эксперты"
        Return SyncData(MyProgressBar, "SELECT * FROM [КОНТАКТЫ]", table)
    End Function

    ''' <summary>
    ''' Caches one reference table in memory. It turns text values, or ID combinations for the link
    ''' tables, into that table's ID and inserts a row when no match exists. Each instance is bound
    ''' to one TableKey for its lifetime.
    ''' </summary>
    Public Class GetID
        Public tbl As DataTable
        Private adp As New MyAdapter
        Private ds As New DataSet
        Private KeyID As String
        Private SQL As String
        Private ConnectionID As Integer
        Private Key As TableKey
        Enum TableKey
            ЯзыкID = 1
            ТемаID = 2
            РегионID = 3
            СтранаID = 4
            СтатусЭкспертаID = 5
            ТемаExpertID = 6
            РегионСтранаID = 7
        End Enum

        ''' <summary>
        ''' Leaves Key at 0 and loads nothing, so SaveInfo on such an instance shows a message and
        ''' returns 0.
        ''' </summary>
        Sub New()

        End Sub

        ''' <summary>
        ''' The connection comes from the Каталог_Эксперты menu entry, not from INIT.CurrentMenu as
        ''' in SyncData. Each key names the table to load and its ID column.
        ''' </summary>
        Sub New(ByVal Key As TableKey)
            Dim contactMenus = INIT.MenuTagInfo("Каталог_Эксперты")
            Me.Key = Key
            Select Case Key
                Case GetID.TableKey.ЯзыкID
                    Me.Create("SELECT * FROM [Язык]", "ЯзыкID", contactMenus.ConnectionID)
                Case GetID.TableKey.ТемаID
                    Me.Create("SELECT * FROM [Темы]", "ТемаID", contactMenus.ConnectionID)
                Case GetID.TableKey.РегионID
                    Me.Create("SELECT * FROM [Регионы]", "РегионID", contactMenus.ConnectionID)
                Case GetID.TableKey.СтранаID
                    Me.Create("SELECT * FROM [Страны]", "СтранаID", contactMenus.ConnectionID)
                Case GetID.TableKey.СтатусЭкспертаID
                    Me.Create("SELECT * FROM [Статус эксперта]", "СтатусЭкспертаID", contactMenus.ConnectionID)
                Case GetID.TableKey.ТемаExpertID
                    Me.Create("SELECT * FROM [КОНТАКТЫ Темы]", "ТемаExpertID", contactMenus.ConnectionID)
                Case GetID.TableKey.РегионСтранаID
                    Me.Create("SELECT * FROM [КОНТАКТЫ Регионы_Страны]", "РегионСтранаID", contactMenus.ConnectionID)

            End Select
        End Sub

        ''' <summary>
        ''' Reloads the whole table through adp. It keeps SQL, KeyID and ConnectionID so SaveInfo
        ''' can reload after an insert.
        ''' </summary>
        Sub Create(ByVal SQL As String, ByVal KeyID As String, ByVal ConnectionID As Integer)
            Me.KeyID = KeyID
            Me.SQL = SQL
            Me.ConnectionID = ConnectionID
            If Not Me.ds Is Nothing Then Me.ds.Dispose()
            If Not Me.tbl Is Nothing Then Me.tbl.Dispose()
            adp.GetDbDataAdapter(Me.SQL, CommandType.Text, Me.ConnectionID, False)
            adp.Fill(ds)
            Me.tbl = ds.Tables(0)
        End Sub

        ''' <summary>
        ''' Returns the KeyID of the row whose key columns equal Values, taken in the order of
        ''' StrKey. Text keys are quoted with apostrophes doubled: Тема "rock'n'roll" gives
        ''' Тема='rock''n''roll'. Link keys are numeric and unquoted: {"12","5"} for ТемаExpertID
        ''' gives ExpertID=12 AND ТемаID=5. Fewer Values than key columns, or any other error,
        ''' yields 0 after a message.
        ''' </summary>
        Function SaveInfo(ByVal Values As String()) As Integer
            Try
                Dim Filter As String = ""
                Dim StrKey As String = ""
                Dim StrQ As String = "'"
                Select Case Key
                    Case GetID.TableKey.ЯзыкID
                        StrKey = "Язык"
                    Case GetID.TableKey.ТемаID
                        StrKey = "Тема"
                    Case GetID.TableKey.РегионID
                        StrKey = "Регион"
                    Case GetID.TableKey.СтатусЭкспертаID
                        StrKey = "СтатусЭксперта"
                    Case GetID.TableKey.СтранаID
                        StrKey = "Страна"
                    Case GetID.TableKey.ТемаExpertID
                        StrKey = "ExpertID,ТемаID"
                        StrQ = ""
                    Case GetID.TableKey.РегионСтранаID
                        StrKey = "ExpertID,РегионID,СтранаID"
                        StrQ = ""
                    Case Else
                        MsgBox("Нет данных в SaveInfo")
                        Return 0
                End Select
                Dim Sp As String() = Split(StrKey, ",")
                Dim str As String = ""
                For i As Integer = 0 To Sp.Length - 1
                    Filter &= str & Sp(i) & "=" & StrQ & Replace(Values(i), "'", "''") & StrQ
                    str = " AND "
                Next
                Dim rows As DataRow() = tbl.Select(Filter)
                If rows.Length > 0 Then Return rows(0)(KeyID)
                Dim row As DataRow = tbl.NewRow
                For i As Integer = 0 To Sp.Length - 1
                    row(Sp(i)) = Values(i)
                Next
                ' The new row's ID is assigned by the database, so after Update the table is
                ' reloaded and searched again; if the row is still not found, 0 is returned.
                tbl.Rows.Add(row)
                adp.Update(ds)
                Create(SQL, KeyID, ConnectionID)
                rows = tbl.Select(Filter)
                If rows.Length > 0 Then Return rows(0)(KeyID)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "GetТемаID")
                Return 0
            End Try
            Return 0
        End Function

        Private Sub Update()
            adp.Update(ds)
        End Sub

    End Class

    ''' <summary>
    ''' Created on first use and reused for every row, so each language is looked up or inserted
    ''' against the cached Язык table.
    ''' </summary>
    Dim GetЯзык As GetID

    ''' <summary>
    ''' Returns the ЯзыкID for the text of a sheet's Eng/rus cell, creating the language row if it
    ''' is new.
    ''' </summary>
    Private Function GetЯзыкID(ByVal Язык As Object) As Integer
        If GetЯзык Is Nothing Then GetЯзык = New GetID(GetID.TableKey.ЯзыкID)
        Язык = INIT.nz(Язык, "")
        Return GetЯзык.SaveInfo(New String() {Язык})
    End Function

    ''' <summary>
    ''' Joins the stored contacts to the sheet on ФИО, so only sheet rows whose ФИО already exists
    ''' in КОНТАКТЫ are saved. The table name "ExpertID" makes SyncData match rows on ExpertID.
    ''' Статус эксперта text is turned into an ID through the cached status lookup.
    ''' </summary>
    Private Function Save_Expert_Информация(ByVal Contacts As DataTable, ByVal TableExcel1 As DataTable) As Integer
        Dim TableExcel2 = From r In Contacts Join e In TableExcel1 On r.Field(Of String)("ФИО") Equals e.Field(Of String)("ФИО") Select ExpertID = r.Field(Of Integer)("ExpertID"), СтатусЭкспертаID = GetСтатусЭкспертаID(e("Статус эксперта")), Ученая_степень = e("Ученая степень"), Год_получения_степени = e("Год получения степени"), Ученое_звание = e("Ученое звание"), Год_получения_звания = e("Год получения звания"), Образование_ВУЗ = e("Образование(ВУЗ)"), Год_окончания_ВУЗа = e("Год окончания ВУЗа"), Классный_чин_дип_ранг = e("Классный чин/дип ранг"), Воинское_звание = e("Воинское звание"), Знание_иностранных_языков = e("Знание иностранных языков")
        Dim table As DataTable = ToDataTable(TableExcel2.ToList)
        table.TableName = "ExpertID"
        Return SyncData(MyProgressBar, "SELECT * FROM [Информация об эксперте]", table)
    End Function

    ''' <summary>
    ''' Created on first use and reused for every row of the import.
    ''' </summary>
    Dim GetСтатусЭксперта As GetID

    Private Function GetСтатусЭкспертаID(ByVal СтатусЭксперта As Object) As Integer
        If GetСтатусЭксперта Is Nothing Then GetСтатусЭксперта = New GetID(GetID.TableKey.СтатусЭкспертаID)
        СтатусЭксперта = INIT.nz(СтатусЭксперта, "")
        Return GetСтатусЭксперта.SaveInfo(New String() {СтатусЭксперта})
    End Function

    ''' <summary>
    ''' Same join and ExpertID matching as Save_Expert_Информация, for the main workplace columns.
    ''' </summary>
    Private Function Save_Expert_Работа(ByVal Contacts As DataTable, ByVal TableExcel1 As DataTable) As Integer
        Dim TableExcel2 = From r In Contacts Join e In TableExcel1 On r.Field(Of String)("ФИО") Equals e.Field(Of String)("ФИО") Select ExpertID = r.Field(Of Integer)("ExpertID"), организация_университет = e("организация/университет"), департамент_институт_факультет = e("департамент/институт/факультет"), отделение_кафедра = e("отделение/кафедра"), должность = e("должность"), статус = e("статус"), город = e("город"), адрес_организации = e("адрес организации")
        Dim table As DataTable = ToDataTable(TableExcel2.ToList)
        table.TableName = "ExpertID"
        Return SyncData(MyProgressBar, "SELECT * FROM [Основное место работы]", table)
    End Function

    ''' <summary>
    ''' Same pattern for the second workplace, whose sheet columns carry a trailing 2.
    ''' </summary>
    Private Function Save_Expert_Работа2(ByVal Contacts As DataTable, ByVal TableExcel1 As DataTable) As Integer
        Dim TableExcel2 = From r In Contacts Join e In TableExcel1 On r.Field(Of String)("ФИО") Equals e.Field(Of String)("ФИО") Select ExpertID = r.Field(Of Integer)("ExpertID"), Организация_университет2 = e("организация/университет2"), Департамент_институт_факультет2 = e("департамент/институт/факультет2"), Отделение_кафедра2 = e("отделение/кафедра2"), Должность2 = e("Должность2"), Статус2 = e("Статус2"), Город2 = e("Город2"), Адрес_организации2 = e("адрес организации2")
        Dim table As DataTable = ToDataTable(TableExcel2.ToList)
        table.TableName = "ExpertID"
        Return SyncData(MyProgressBar, "SELECT * FROM [Дополнительное место работы]", table)
    End Function

    ''' <summary>
    ''' Same pattern for the membership columns; no progress bar is shown for this table.
    ''' </summary>
    Private Function Save_Expert_Членство(ByVal Contacts As DataTable, ByVal TableExcel1 As DataTable) As Integer
        Dim TableExcel2 = From r In Contacts Join e In TableExcel1 On r.Field(Of String)("ФИО") Equals e.Field(Of String)("ФИО") Select ExpertID = r.Field(Of Integer)("ExpertID"), членство_в_ассоциациях_сообществах = e("Членство в ассоциациях/сообществах"), членство_в_редакционных_советах = e("Членство в редакционных советах"), членство_в_РСМД = e("Членство в РСМД")
        Dim table As DataTable = ToDataTable(TableExcel2.ToList)
        table.TableName = "ExpertID"
        Return SyncData(Nothing, "SELECT * FROM [Членство]", table)
    End Function

    ''' <summary>
    ''' The Temp column carries GetТемаID's result, which is always 0; the call is made for its side
    ''' effects of storing topics, regions, countries and the expert's links to them. Temp is copied
    ''' only if the target table has a column of that name, since Save_DataTable copies shared
    ''' columns only.
    ''' </summary>
    Private Function Save_Expert_СфераДеятельности(ByVal Contacts As DataTable, ByVal TableExcel1 As DataTable) As Integer
        Dim TableExcel2 = From r In Contacts Join e In TableExcel1 On r.Field(Of String)("ФИО") Equals e.Field(Of String)("ФИО") Select ExpertID = r.Field(Of Integer)("ExpertID"), Temp = GetТемаID(r.Item("ExpertID"), e), Специализация = e("Специализация")
        Dim table As DataTable = ToDataTable(TableExcel2.ToList)
        table.TableName = "ExpertID"
        Return SyncData(Nothing, "SELECT * FROM [Сфера деятельности]", table)
    End Function
    ''' <summary>
    ''' Lookup caches created on first use and shared by all rows of imports on this instance.
    ''' </summary>
    Dim GetТема As GetID
    Dim GetТемаExpertID As GetID
    Dim GetРегионID As GetID
    Dim GetСтранаID As GetID
    Dim GetРегионСтранаID As GetID

    ''' <summary>
    ''' Cells may hold several values separated by ";;", and empty pieces are skipped. Each topic is
    ''' found or created and linked to the expert. Each region is linked with every country in the
    ''' same row, so regions "A;;B" and country "X" give the pairs (A,X) and (B,X). The result is 0
    ''' whether or not an error occurred.
    ''' </summary>
    Private Function GetТемаID(ByVal ExpertID As Integer, ByVal r As DataRow) As Integer
        Dim Answer As Integer
        Try
            If GetТема Is Nothing Then GetТема = New GetID(GetID.TableKey.ТемаID)
            If GetТемаExpertID Is Nothing Then GetТемаExpertID = New GetID(GetID.TableKey.ТемаExpertID)
            Dim ТемаID As Integer
            For Each Тема In Split(INIT.nz(r("Тема"), ""), ";;")
                If Тема <> "" Then
                    ТемаID = GetТема.SaveInfo(New String() {Тема})
                    GetТемаExpertID.SaveInfo(New String() {ExpertID, ТемаID})
                End If
            Next
            If GetРегионID Is Nothing Then GetРегионID = New GetID(GetID.TableKey.РегионID)
            If GetСтранаID Is Nothing Then GetСтранаID = New GetID(GetID.TableKey.СтранаID)
            If GetРегионСтранаID Is Nothing Then GetРегионСтранаID = New GetID(GetID.TableKey.РегионСтранаID)
            Dim РегионID, СтранаID As Integer
            For Each Регион In Split(INIT.nz(r("Регион"), ""), ";;")
                If Регион <> "" Then
                    РегионID = GetРегионID.SaveInfo(New String() {Регион})
                    For Each Страна In Split(INIT.nz(r("Страна"), ""), ";;")
                        If Страна <> "" Then
                            СтранаID = GetСтранаID.SaveInfo(New String() {Страна})
                            GetРегионСтранаID.SaveInfo(New String() {ExpertID, РегионID, СтранаID})
                        End If
                    Next
                End If
            Next
            Answer = 0
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "GetТемаID")
            Answer = 0
        End Try
        Return Answer
    End Function

    ''' <summary>
    ''' Same join and ExpertID matching, for the place of residence.
    ''' </summary>
    Private Function Save_Expert_Проживание(ByVal Contacts As DataTable, ByVal TableExcel1 As DataTable) As Integer
        Dim TableExcel2 = From r In Contacts Join e In TableExcel1 On r.Field(Of String)("ФИО") Equals e.Field(Of String)("ФИО") Select ExpertID = r.Field(Of Integer)("ExpertID"), АдресПроживания = e("Место проживания")
        Dim table As DataTable = ToDataTable(TableExcel2.ToList)
        table.TableName = "ExpertID"
        Return SyncData(Nothing, "SELECT * FROM [КОНТАКТЫ место проживания]", table)
    End Function

    ''' <summary>
    ''' Merges each sheet row into TableDb. A row is skipped when every column it shares with
    ''' TableDb is DBNull. Otherwise the filter built from the template and the row picks the first
    ''' matching database row, or a new row is added. Only columns present in both tables are
    ''' copied, and other database columns keep their values.
    ''' </summary>
    Private Sub Save_DataTable(ByVal ProgressBar1 As ProgressBar, ByVal TableDb As DataTable, ByVal TableExcel As DataTable, ByVal strFilterShablon As String)
        If strFilterShablon = "" Then Exit Sub
        If ProgressBar1 IsNot Nothing Then
            With ProgressBar1
                .Visible = True
                .Value = 1
                .Minimum = 1
                .Maximum = TableExcel.Rows.Count
            End With
        End If
        For Each rowExcel As DataRow In TableExcel.Rows
            If ProgressBar1 IsNot Nothing Then
                ProgressBar1.PerformStep()
            End If
            Dim Empty As Boolean = True
            For Each col As DataColumn In TableDb.Columns
                If TableExcel.Columns.Contains(col.ColumnName) Then
                    If Not DBNull.Value.Equals(rowExcel(col.ColumnName)) Then
                        Empty = False
                        Exit For
                    End If
                End If
            Next
            If Empty Then Continue For
            Dim strFilter As String = Parser.RowData(strFilterShablon, rowExcel)
            Dim rowsDb() As DataRow = TableDb.Select(strFilter)
            Dim rowDb As DataRow
            If rowsDb.Count = 0 Then
                rowDb = TableDb.NewRow
                TableDb.Rows.Add(rowDb)
            Else
                rowDb = rowsDb(0)
            End If
            For Each col As DataColumn In TableDb.Columns
                If TableExcel.Columns.Contains(col.ColumnName) Then
                    ' An empty cell clears a value already stored in the database row.
                    If DBNull.Value.Equals(rowExcel(col.ColumnName)) Then
                        If DBNull.Value.Equals(rowDb(col.ColumnName)) Then
                            Continue For
                        Else
                            rowDb(col.ColumnName) = rowExcel(col.ColumnName)
                        End If
                    Else
                        If DBNull.Value.Equals(rowDb(col.ColumnName)) Then
                            rowDb(col.ColumnName) = rowExcel(col.ColumnName)
                        Else
                            ' Assigning only when values differ keeps matching rows from being
                            ' marked as modified, so Update has less to write.
                            If rowDb(col.ColumnName) <> rowExcel(col.ColumnName) Then rowDb(col.ColumnName) = rowExcel(col.ColumnName)
                        End If
                    End If
                End If
            Next
        Next
        If ProgressBar1 IsNot Nothing Then
            ProgressBar1.Visible = False
        End If
    End Sub


End Class
