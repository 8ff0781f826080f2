''' <summary>
''' Строит фильтры строк (DataView.RowFilter) по столбцам таблицы DataGridView.
''' </summary>
Public Module FilterCode

    ''' <summary>
    ''' Быстрый поиск: строки, в которых хоть один видимый столбец содержит текст.
    ''' Пустой текст даёт пустой фильтр.
    ''' </summary>
    Public Function GetFilterByText(ByVal gv As DataGridView, ByVal Text As String) As String
        ' Example: text " ab%" gives the pattern '%ab[%]%'. With a visible string column Name and
        ' an integer column Qty, the result is ([Name] LIKE '%ab[%]%' OR CONVERT([Qty],
        ' 'System.String') LIKE '%ab[%]%').
        If Text Is Nothing OrElse Text.Trim = "" Then Return ""
        Dim Pattern As String = "'%" & EscapeLike(Text.Trim) & "%'"
        Dim Parts As New List(Of String)
        For Each col As DataGridViewColumn In gv.Columns
            ' Hidden and unbound columns (empty DataPropertyName) are skipped, because the filter
            ' can only name columns of the bound table.
            If col.Visible AndAlso col.DataPropertyName <> "" Then
                Dim T As Type = col.ValueType
                If T Is GetType(String) Then
                    Parts.Add(ColumnName(col) & " LIKE " & Pattern)
                ElseIf T IsNot Nothing AndAlso T IsNot GetType(Boolean) AndAlso T IsNot GetType(Byte()) Then
                    Parts.Add("CONVERT(" & ColumnName(col) & ", 'System.String') LIKE " & Pattern)
                End If
            End If
        Next
        ' When no column qualifies, the result is an empty filter instead of "()".
        If Parts.Count = 0 Then Return ""
        Return "(" & String.Join(" OR ", Parts) & ")"
    End Function

    ''' <summary>
    ''' Поиск по форме: условия всех заполненных полей (Tag поля - столбец таблицы), через AND.
    ''' Текст ищется как часть строки, число и дата - на равенство, флажок - только отмеченный,
    ''' дата в DateTimePicker - только отмеченная, за весь день.
    ''' </summary>
    Public Function GetFilterByForm(ByVal gv As DataGridView, ByVal Controls As Control.ControlCollection) As String
        Dim Parts As New List(Of String)
        For Each ctrl As Control In Controls
            Dim col As DataGridViewColumn = TryCast(ctrl.Tag, DataGridViewColumn)
            ' Only controls whose Tag holds a bound grid column take part. Only this collection is
            ' scanned; child containers are not searched.
            If col Is Nothing OrElse col.DataPropertyName = "" Then Continue For
            Dim Name As String = ColumnName(col)
            If TypeOf ctrl Is CheckBox Then
                If CType(ctrl, CheckBox).Checked Then Parts.Add(Name & " = True")
            ElseIf TypeOf ctrl Is DateTimePicker Then
                Dim dt As DateTimePicker = CType(ctrl, DateTimePicker)
                If dt.Checked Then
                    ' The time part is dropped and the next midnight is the exclusive upper bound,
                    ' so any time on the chosen day matches.
                    Parts.Add("(" & Name & " >= " & DateLiteral(dt.Value.Date) & " AND " & Name & " < " & DateLiteral(dt.Value.Date.AddDays(1)) & ")")
                End If
            ElseIf ctrl.Text.Trim <> "" Then
                Dim Text As String = ctrl.Text.Trim
                Dim T As Type = col.ValueType
                If T Is GetType(String) OrElse T Is Nothing Then
                    Parts.Add(Name & " LIKE '%" & EscapeLike(Text) & "%'")
                ElseIf T Is GetType(Date) Then
                    ' A date typed into a text box must match exactly, time part included. Text
                    ' that IsDate rejects adds no condition.
                    If IsDate(Text) Then Parts.Add(Name & " = " & DateLiteral(CDate(Text)))
                ElseIf IsNumeric(Text) Then
                    ' IsNumeric and CDec read the text in the current culture, but the number is
                    ' written in invariant form. So "12,5" typed under a comma-decimal culture
                    ' becomes "= 12.5".
                    Parts.Add(Name & " = " & CDec(Text).ToString(Globalization.CultureInfo.InvariantCulture))
                Else
                    Parts.Add("CONVERT(" & Name & ", 'System.String') LIKE '%" & EscapeLike(Text) & "%'")
                End If
            End If
        Next
        ' No filled fields gives an empty string, meaning no filter.
        Return String.Join(" AND ", Parts)
    End Function

    Private Function ColumnName(ByVal col As DataGridViewColumn) As String
        ' Brackets allow names with spaces or symbols. A backslash and a closing bracket are
        ' escaped with a backslash, so a]b becomes [a\]b].
        Return "[" & col.DataPropertyName.Replace("\", "\\").Replace("]", "\]") & "]"
    End Function

    Private Function EscapeLike(ByVal Text As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In Text
            Select Case c
                ' The wildcards * and %, and the brackets, are wrapped in brackets so they match
                ' literally. A quote is doubled so it stays inside the string literal. Example:
                ' 50% becomes 50[%].
                Case "*"c, "%"c, "["c, "]"c : sb.Append("[").Append(c).Append("]")
                Case "'"c : sb.Append("''")
                Case Else : sb.Append(c)
            End Select
        Next
        Return sb.ToString
    End Function

    Private Function DateLiteral(ByVal d As Date) As String
        ' #...# date literals are read as month/day/year, so a fixed invariant format is used. The
        ' slashes are escaped so they stay literal.
        Return "#" & d.ToString("MM\/dd\/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "#"
    End Function

End Module
