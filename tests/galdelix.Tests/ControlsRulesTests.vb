Imports galdelix.Controls

''' <summary>
''' Правила Controls, которым не нужны база данных и экран: фильтры поиска, проверка
''' форматов MyTextbox, суммы прописью.
''' </summary>
Public Class ControlsRulesTests

    ''' <summary>
    ''' The third name holds a quote, brackets and an asterisk, which a DataView row filter treats
    ''' as syntax. The Hidden column carries "ив" only in the first row.
    ''' </summary>
    Private Shared Function MakeTable() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("Name", GetType(String))
        dt.Columns.Add("Qty", GetType(Integer))
        dt.Columns.Add("IsOn", GetType(Boolean))
        dt.Columns.Add("Hidden", GetType(String))
        dt.Rows.Add("Иванов", 5, True, "ив")
        dt.Rows.Add("Петров", 12, False, "")
        dt.Rows.Add("O'Брайен [*]", 125, True, "")
        Return dt
    End Function

    ''' <summary>
    ''' The grid mirrors the table's columns by name and DataPropertyName, with Hidden made
    ''' invisible, so filters built from the grid refer to the table's column names.
    ''' </summary>
    Private Shared Function MakeGrid() As DataGridView
        Dim gv As New DataGridView
        For Each c In New Object() {New Object() {"Name", GetType(String)}, New Object() {"Qty", GetType(Integer)},
                                    New Object() {"IsOn", GetType(Boolean)}, New Object() {"Hidden", GetType(String)}}
            Dim col As New DataGridViewTextBoxColumn With {.Name = c(0), .DataPropertyName = c(0), .ValueType = c(1)}
            gv.Columns.Add(col)
        Next
        gv.Columns("Hidden").Visible = False
        Return gv
    End Function

    ''' <summary>
    ''' Found applies the filter to a DataView of a new table and returns the names in table order.
    ''' An empty filter keeps every row.
    ''' </summary>
    Private Shared Function Found(ByVal Filter As String) As String()
        Dim dv As New DataView(MakeTable())
        dv.RowFilter = Filter
        Return dv.Cast(Of DataRowView).Select(Function(r) CStr(r("Name"))).ToArray()
    End Function

    <Fact>
    Public Sub GetFilterByText_SearchesVisibleColumnsAsText()
        Dim gv As DataGridView = MakeGrid()
        ' Input made only of spaces yields an empty filter.
        Assert.Equal("", FilterCode.GetFilterByText(gv, "  "))
        ' Matching ignores case, so "ИВ" finds the row whose name starts with "Ив".
        Assert.Equal({"Иванов"}, Found(FilterCode.GetFilterByText(gv, "ИВ")))
        ' Numbers are searched as text, so "12" matches Qty 12 and also 125.
        Assert.Equal({"Петров", "O'Брайен [*]"}, Found(FilterCode.GetFilterByText(gv, "12")))
        ' The quote, brackets and asterisk are matched literally, so the filter neither breaks nor
        ' acts as a pattern. "%" likewise matches nothing.
        Assert.Equal({"O'Брайен [*]"}, Found(FilterCode.GetFilterByText(gv, "O'Брайен [*]")))
        Assert.Empty(Found(FilterCode.GetFilterByText(gv, "%")))
    End Sub

    <Fact>
    Public Sub GetFilterByForm_JoinsFilledFieldsWithAnd()
        Dim gv As DataGridView = MakeGrid()
        Dim p As New Panel
        p.Controls.Add(New TextBox With {.Tag = gv.Columns("Name"), .Text = "ов"})
        p.Controls.Add(New TextBox With {.Tag = gv.Columns("Qty"), .Text = ""})
        Dim cb As New CheckBox With {.Tag = gv.Columns("IsOn")}
        p.Controls.Add(cb)
        ' Controls are tied to grid columns through Tag. The empty Qty box and the unchecked box
        ' add no condition, so "ов" alone keeps the first two rows.
        Assert.Equal({"Иванов", "Петров"}, Found(FilterCode.GetFilterByForm(gv, p.Controls)))
        cb.Checked = True
        ' Checking the box adds an IsOn condition with AND, which drops the row whose IsOn is
        ' False.
        Assert.Equal({"Иванов"}, Found(FilterCode.GetFilterByForm(gv, p.Controls)))
        cb.Checked = False
        p.Controls(1).Text = "12"
        ' With "12" in Qty and "ов" still in Name, only the row with Qty 12 passes. The row with
        ' 125 already fails the name condition.
        Assert.Equal({"Петров"}, Found(FilterCode.GetFilterByForm(gv, p.Controls)))
    End Sub

    Private Shared Function IsValidText(ByVal Format As MyTextbox.FormatType, ByVal Text As String) As Boolean
        Dim p As New Panel
        Dim t As New MyTextbox
        p.Controls.Add(t)
        ' Valid is read after both the format and the text are set on a box that sits in a panel.
        t.My_FormatType = Format
        t.Text = Text
        Return t.Valid
    End Function

    <Fact>
    Public Sub MyTextbox_ChecksTextByFormat()
        Assert.True(IsValidText(MyTextbox.FormatType.Int, "-20"))
        ' Integers accept a space between digit groups.
        Assert.True(IsValidText(MyTextbox.FormatType.Int, "1 250"))
        Assert.False(IsValidText(MyTextbox.FormatType.Int, "12a"))
        Assert.True(IsValidText(MyTextbox.FormatType.Unsigned, "125"))
        Assert.False(IsValidText(MyTextbox.FormatType.Unsigned, "-5"))
        Assert.True(IsValidText(MyTextbox.FormatType.Money, "125,23"))
        Assert.True(IsValidText(MyTextbox.FormatType.Email, "user@test.ru"))
        Assert.False(IsValidText(MyTextbox.FormatType.Email, "user@test"))
        Assert.True(IsValidText(MyTextbox.FormatType.url, "http://www.test.ru"))
        Assert.True(IsValidText(MyTextbox.FormatType.ipaddress, "192.168.0.1"))
        ' 256 exceeds 255, the largest value an octet can take.
        Assert.False(IsValidText(MyTextbox.FormatType.ipaddress, "192.168.0.256"))
        ' Empty text counts as valid.
        Assert.True(IsValidText(MyTextbox.FormatType.Int, ""))
    End Sub

    <Fact>
    Public Sub ReportMoney_WritesAmountsInWords()
        ' The word form follows the last digits: 1234 takes "рубля", 121 takes "рубль", and 112
        ' takes "рублей", as do 5 and two million. With False, the kopecks follow as digits.
        Assert.Equal("Одна тысяча двести тридцать четыре рубля 56 копеек", ReportMoney.fRusMoney(1234.56D, False))
        Assert.Equal("Пять рублей", ReportMoney.fRusMoney(5D, True))
        Assert.Equal("Сто двадцать один рубль", ReportMoney.fRusMoney(121D, True))
        Assert.Equal("Сто двенадцать рублей", ReportMoney.fRusMoney(112D, True))
        Assert.Equal("Два миллиона рублей", ReportMoney.fRusMoney(2000000D, True))
        ' The expected text keeps a trailing space.
        Assert.Equal("Три позиции ", ReportMoney.fSumText(3D, "Ж", "Позиция"))
    End Sub

End Class
