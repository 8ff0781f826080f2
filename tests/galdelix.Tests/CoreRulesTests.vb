Imports galdelix.Core

''' <summary>
''' Правила Core, которым не нужна база данных.
''' </summary>
Public Class CoreRulesTests

    ''' <summary>
    ''' DeValue treats the prefixes as markers. "(@@@)" marks a plain value and is only stripped.
    ''' "@@@" marks text produced by EncryptString, which is decrypted. Text with neither marker
    ''' comes back unchanged. The NotEqual check shows the value really was encrypted, so the round
    ''' trip proves decryption rather than pass-through.
    ''' </summary>
    <Fact>
    Public Sub DeValue_StripsPlainMarkerAndDecryptsEncryptedValue()
        Assert.Equal("Provider=x", INIT.DeValue("(@@@)Provider=x"))
        Dim secret As String = CoreSecurity.EncryptString("пароль 123")
        Assert.NotEqual("пароль 123", secret)
        Assert.Equal("пароль 123", INIT.DeValue("@@@" & secret))
        Assert.Equal("plain", INIT.DeValue("plain"))
    End Sub

    <Fact>
    Public Sub ParserView_TakesTableAfterFrom()
        ' The table name is the word after FROM. Square brackets, a following alias such as "AS o"
        ' and a trailing semicolon are not part of it.
        Dim vw As New Views With {.SQL = "SELECT *" & vbLf & "FROM [Orders] AS o" & vbLf & "WHERE 1=1"}
        INIT.ParserView(vw)
        Assert.Equal("Orders", vw.TableName)
        Dim vw2 As New Views With {.SQL = "SELECT *" & vbLf & "FROM Clients;"}
        INIT.ParserView(vw2)
        Assert.Equal("Clients", vw2.TableName)
    End Sub

    <Fact>
    Public Sub ParsingParameters_ReadsClauseAndPlaceholders()
        ' The PARAMETERS clause maps "DateTime" to DateTime and "Long" to Integer, and the clause
        ' up to its ";" is cut from SQL.
        Dim vw As New Views With {.SQL = "PARAMETERS [Start] DateTime, Id Long;" & vbCrLf & "SELECT * FROM T WHERE d>[Start]"}
        INIT.ParsingParameters(vw)
        Assert.Equal(GetType(DateTime), vw.Parameters("Start"))
        Assert.Equal(GetType(Integer), vw.Parameters("Id"))
        Assert.Equal(vbCrLf & "SELECT * FROM T WHERE d>[Start]", vw.SQL) ' Trim снимает только пробелы: перевод строки после ";" остаётся.

        ' Without a PARAMETERS clause, each [@Name] placeholder becomes a parameter keyed without
        ' the "@", so Id and X give a count of two.
        Dim vw2 As New Views With {.SQL = "SELECT * FROM T WHERE Id=[@Id] AND x=[@X]"}
        INIT.ParsingParameters(vw2)
        Assert.Equal(2, vw2.Parameters.Count)
        Assert.True(vw2.Parameters.ContainsKey("X"))
    End Sub

    <Fact>
    Public Sub ParseScriptToCommands_SplitsOnGoLines()
        ' A line holding only "go", in lower case too, separates commands, and the command before
        ' it keeps its trailing line break.
        Dim parts = INIT.ParseScriptToCommands("A" & vbCrLf & "go" & vbCrLf & "B")
        Assert.Equal(New String() {"A" & vbCrLf, "B"}, parts)
    End Sub

    <Fact>
    Public Sub Nz_TreatsNothingDbNullAndEmptyAsMissing()
        ' DBNull and the empty string both give the default, while zero is a real value and is
        ' returned as is.
        Assert.Equal(5, INIT.nz(DBNull.Value, 5))
        Assert.Equal(5, INIT.nz("", 5))
        Assert.Equal(0, INIT.nz(0, 5))
    End Sub

    <Fact>
    Public Sub Parser_RowData_FillsColumnsInBraces()
        Dim t As New DataTable
        t.Columns.Add("Name")
        Dim r = t.Rows.Add("Иван")
        Assert.Equal("Клиент: Иван!", Parser.RowData("Клиент: {Name}!", r))
        Assert.Equal("без полей", Parser.RowData("без полей", r))
    End Sub
End Class
