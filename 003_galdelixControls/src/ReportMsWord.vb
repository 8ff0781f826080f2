' Fills a new Word document made from a template with rows from database queries, then saves it to
' the report's output path, driving Word through late-bound COM calls. OpenReport runs each query
' in the report's list and reads each field name as a target name plus an optional format tag. It
' turns the value into text through NZ, CCur and the ReportMoney helpers, then writes it into
' bookmarks or, for table queries, cell by cell starting at bookmark N1. With Option Compare Text,
' the checks on view name, suffixes, prefixes and format tags ignore letter case.
Option Compare Text
Public Class ReportMsWord
    ''' <summary>
    ''' Recordset of the query being processed, opened and closed inside the query loop.
    ''' </summary>
    Dim rst As Object
    ''' <summary>
    ''' The Word instance is made visible, is never quit here, and is public so callers can keep
    ''' working with the saved document.
    ''' </summary>
    Public appWord As Object

    ''' <summary>
    ''' Word enumeration values written as numbers, because Word is reached only through Object
    ''' variables.
    ''' </summary>
    Private Const wdWindowStateMinimize = 2&
    Private Const wdWindowStateMaximize = 1&
    Private Const wdGoToBookmark = -1&
    Private Const wdSortByName = &H0&               '  Вид сортировки, на котором основана отсортированная проекция: по имени.
    Private Const wdAllowOnlyFormFields = &H2&       '  Можно перемещаться только по полям форм и вводить данные в поля форм. Не позволяет изменять форматирование.
    Private Const wdColumnBreak = &H8&
    ''' <summary>
    ''' Table-cell unit for MoveRight, so each typed value advances one cell.
    ''' </summary>
    Private Const wdCell = &HC&
    Private Const wdCollapseEnd = &H0&       ' Переместиться в конец диапазона или выделенного фрагмента.
    Dim rpt As ReportInit
    ''' <summary>
    ''' Returns PathDoc on success. It also returns PathDoc when acView is not "acViewNormal", in
    ''' which case the document is created but neither filled nor saved. It returns "" when the
    ''' template is missing or any step throws.
    ''' </summary>
    Public Function OpenReport(ByVal rpt As ReportInit) As String
        Dim oSaveAs As Object
        Dim oBookMarks As Object
        Dim oFields As Object
        Dim oText As Object
        Dim oField As Object
        Dim oWs As Object
        Dim oRng As Object
        Dim mItem As Object

        Dim i As Long
        Dim iR As Long
        Dim iC As Long
        Dim [iN] As Long
        Dim iK As Long
        Dim ick As Long
        Dim ikk As Long

        Dim mNNN As String
        Dim sBM As String
        Dim sValue As String
        Dim ss As String
        Dim sss As String
        Dim Sss2 As String
        Dim r As String
        Dim k As Long
        Dim sPole As String
        Dim sql As String
        Dim pm As Boolean
        Dim w As Boolean
        Dim q As String

        Try
            OpenReport = ""

            appWord = CreateObject("Word.Application")
            If rpt.Maximize Then
                appWord.WindowState = wdWindowStateMaximize
            Else
                appWord.WindowState = wdWindowStateMinimize
            End If

            appWord.Visible = True
            ' Перегоняем шаблон в DOC
            If Not System.IO.File.Exists(rpt.PathDot) Then
                MsgBox("Проверьте шаблон: " & rpt.PathDot, vbExclamation, "Admin")
                ' Skips the final assignment, so the result stays the "" set above.
                GoTo help
            End If

            appWord.Documents.Add(rpt.PathDot)
            If rpt.acView = "acViewNormal" Then
                oFields = appWord.ActiveDocument 'fields
                For k = 0 To UBound(rpt.qryList)
                    q = rpt.qryList(k)
                    ' Table mode example: "Goods_T" or "[Goods_T]" both set pm.
                    pm = (Right(q, 2) = "_T") Or InStr(q, "_T]") <> 0

                    If rpt.sqlWhere <> "" Then
                        sql = "SELECT " & q & ".* FROM " & q & " WHERE " & rpt.sqlWhere
                    Else
                        ' Without a filter, the bare query name is passed as the source.
                        sql = q
                    End If

                    rst = ReportADODB.OpenRecordset(sql, rpt.ConnectionID)
                    If rst Is Nothing Then
                        MsgBox("Проверьте запрос: " & q, vbExclamation, "Admin")
                    Else
                        'sub layout pm
                        If pm Then
                            ' Adding RecordCount-1 rows at N1 gives one table row per record
                            ' before the values are typed in.
                            With oFields.Bookmarks.Item("N1")
                                .Select()
                                If rst.RecordCount > 0 Then
                                    appWord.Selection.InsertRows(rst.RecordCount - 1)
                                End If
                            End With
                        End If

                        For [iN] = 1 To rst.RecordCount
                            For Each mItem In rst.Fields
                                ' "Total~~fRusMoney" gives target "Total" and tag "fRusMoney".
                                ' "Name" becomes "Name~~" and splits to target "Name" with an
                                ' empty tag, so oWs(1) always exists.
                                mNNN = mItem.Name & "~~"
                                mNNN = Replace(mNNN, "[", "")
                                mNNN = Replace(mNNN, "]", "")
                                oWs = Split(mNNN, "~~")
                                sPole = oWs(0)
                                sBM = oWs(1)

                                w = True
                                ' Repeating targets: "W_Name" on record 3 goes to "W3_Name". All
                                ' other fields are written only from the first record.
                                If Left(sPole, 2) = "W_" Then
                                    sPole = "W" & [iN] & "_" & Mid(sPole, 3)
                                Else
                                    If [iN] <> 1 Then
                                        w = False
                                    End If
                                End If

                                Select Case sBM
                                    Case ""
                                        sss = NZ(mItem.Value, "")
                                    Case "fRusMoney"
                                        sss = ReportMoney.fRusMoney(mItem.Value, False)
                                    Case "fRusNDS"
                                        sss = NZ(mItem.Value, "")
                                        ' "1000.5;20" becomes "1000,5;20;0", so the amount is
                                        ' "1000,5" and the second part is "20". The appended ";0"
                                        ' supplies "0" when the value holds no second part.
                                        oWs = Replace(sss, ".", ",") + ";" + "0"
                                        oWs = Split(oWs, ";")
                                        sss = ReportMoney.fLabelNDS(oWs(1), CCur(oWs(0)), "-")
                                    Case "fRusData"
                                        sss = NZ(mItem.Value, "")
                                        ' The three extra separators guarantee that elements 1 and
                                        ' 2 exist. A blank or zero amount yields empty text.
                                        oWs = Replace(sss, ".", ",") + ";;;"
                                        oWs = Split(oWs, ";")
                                        If (oWs(0) <> "") And (CCur(oWs(0)) <> 0) Then
                                            sss = ReportMoney.fSumText(CCur(oWs(0)), oWs(1), oWs(2))
                                        Else
                                            sss = ""
                                        End If
                                    Case Else
                                        ' The tag names another field of the same row whose value
                                        ' is a format pattern. A pattern ending "0-00" has "-"
                                        ' swapped for "." before formatting, and commas in the
                                        ' result are then turned into "-".
                                        sValue = NZ(rst.Fields(sBM).Value, "")
                                        sss = Right(sValue, 4)
                                        Select Case sss
                                            Case "0-00", "0=00"
                                                Sss2 = Mid(sss, 2, 1)
                                                sss = Format(NZ(mItem.Value, 0), Replace(sValue, Sss2, "."))
                                                sss = Replace(sss, ",", Sss2)
                                            Case Else
                                                sss = Format(NZ(mItem.Value, 0), (sValue))
                                        End Select
                                End Select
                                If pm Then
                                    ' In table mode only "T_" fields are output, and their field
                                    ' order sets the column order.
                                    If Left(sPole, 2) = "T_" Then
                                        appWord.Selection.TypeText(text:=sss)
                                        appWord.Selection.MoveRight(Unit:=wdCell)
                                    End If
                                ElseIf w Then
                                    ' One value can fill bookmark sPole and sPole_1 through
                                    ' sPole_10. The search stops at the first missing name, so
                                    ' sPole_2 is skipped when sPole_1 is absent.
                                    For ick = 0 To 10
                                        If ick = 0 Then
                                            sBM = sPole
                                        Else
                                            sBM = sPole & "_" & ick
                                        End If
                                        If oFields.Bookmarks.Exists(sBM) Then
                                            oFields.Bookmarks.Item(sBM).Range.text = sss
                                        Else
                                            Exit For
                                        End If
                                    Next
                                End If
                            Next
                            rst.MoveNext()
                        Next
                        ReportADODB.CloseRecordset(rst)
                    End If
                Next

                ' Refreshes Word fields that depend on the inserted text, before protection and
                ' saving.
                oFields.Fields.Update()
                oFields = Nothing
                ' Сохраняем
                If rpt.Password <> "" Then
                    ' Protection limits later editing to form fields.
                    appWord.ActiveDocument.Protect(Password:=rpt.Password, NoReset:=False, Type:=wdAllowOnlyFormFields)
                End If
                appWord.ActiveDocument.SaveAs(rpt.PathDoc)
            End If

            OpenReport = rpt.PathDoc
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, "ReportMsWord.OpenReport")
            OpenReport = ""
        End Try

help:
    End Function
    ''' <summary>
    ''' Returns Value2 in place of a database null, and also when the check throws.
    ''' </summary>
    Function NZ(ByVal Value1, ByVal Value2) As Object
        Try
            If IsDBNull(Value1) Then
                NZ = Value2
            Else
                NZ = Value1
            End If
        Catch ex As Exception
            NZ = Value2
        End Try

    End Function
    ''' <summary>
    ''' Despite its name, returns a Double, falling back to zero on any failed conversion. With
    ''' zero, fRusData gives empty text and fRusNDS receives 0.
    ''' </summary>
    Function CCur(ByVal Value1 As Object) As Double
        Try
            CCur = CDbl(Value1)
        Catch ex As Exception
            CCur = 0
        End Try
    End Function
End Class
