' Spells decimal amounts in Russian words, either as roubles and copecks or as a count of a chosen
' noun. Both entry points take the absolute value, cap it at 2 147 483 647.99 and split it into
' whole and fractional parts. They then call funTextMoney four times, for billions, millions,
' thousands and units in that order. funTextMoney spells one three-digit group through the word
' helpers and appends the scale word. Every plural form is picked by the last digit, or by the
' whole number for 11–19. The label functions add VAT and sales-tax clauses after the amount.
' Option Compare Text makes the string matches in Select Case and If case-insensitive.
Option Compare Text
Imports System.Runtime.InteropServices

Public Class ReportMoney
        Const SPACE As String = " "
        ''' <summary>
        ''' Returns the absolute value as text; fSumText converts it back to a number before Format (Format of a String gives "0.00" under Mono).
        ''' </summary>
        Public Shared ReadOnly Property Abs(ByVal v As Decimal) As String
            Get
                Return Math.Abs(v)
            End Get
        End Property
        Public Shared Function fRusMoney(ByVal curMoney As Decimal, ByVal flagBank As Boolean) As String
            'форматирует число прописью с двумя нулями после десятичной точки
            On Error GoTo 999
            Dim myRoubles As Long
            Dim myCopecks As Long
            Dim curMoney1 As Decimal
            Dim myString As String
            Dim iGroup As Long
            ' The sign is dropped, so a negative amount is spelled as its absolute value.
            If curMoney < 0 Then
                curMoney1 = Format(-1 * curMoney, "0.00")
            Else
                curMoney1 = Format(curMoney, "0.00")
            End If
            ' Above the cap, a message box is shown and the raw amount is returned in place of
            ' words.
            If curMoney1 > 2147483647.99 Then
                MsgBox("Очень большое число: " & Format(curMoney, "Standard") & vbCr & vbLf & "Максимальное число: 2 147 483 647,99", MsgBoxStyle.Exclamation, "Сумма прописью")
                fRusMoney = "Слишком большое число: " & curMoney
                Exit Function
            End If
            ' E.g. 1234.56 gives myRoubles = 1234 and myCopecks = 56.
            myRoubles = Fix(curMoney1)
            myCopecks = CLng((curMoney1 - Fix(curMoney1)) * 100)

            'Сформируем строку суммы прописью
            If myRoubles <> 0 Then
                ' The thousands group uses the feminine form "Ж". For 1234, the billion and
                ' million groups give "", the thousand group gives "одна тысяча " and the unit
                ' group gives "двести тридцать четыре ".
                myString = funTextMoney(myRoubles, myCopecks, 1000000000, "М", 0)
                myString = myString & funTextMoney(myRoubles, myCopecks, 1000000, "М", 0)
                myString = myString & funTextMoney(myRoubles, myCopecks, 1000, "Ж", 0)
                myString = myString & funTextMoney(myRoubles, myCopecks, 1, "М", 0)
                ' The rouble word agrees with the last two digits, and teens keep their value:
                ' 1234 → 34 → 4 gives "рубля", while 1211 → 11 gives "рублей".
                iGroup = myRoubles Mod 100
                If iGroup > 19 Then iGroup = iGroup Mod 10
                myString = myString & strRoubles(iGroup)
            Else
                ' A zero whole part is written as the digit 0, not as a word.
                myString = "0 рублей "
            End If

            'Сформируем строку копеек
            If flagBank = True And myCopecks = 0 Then
            Else
                ' Copecks are always written as two digits plus a word, e.g. "00 копеек", unless
                ' flagBank is set and there are no copecks.
                myString = myString & strCopecks(myCopecks)
            End If
            ' Only the first letter is upper-cased, and Trim removes the trailing space each
            ' helper leaves.
            fRusMoney = Trim(UCase(Mid$(myString, 1, 1)) & Mid$(myString, 2))
            Exit Function
999:
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Сумма прописью")
            fRusMoney = "Ошибка в прописи суммы: " & curMoney

            Err.Clear()
        End Function
    ''' <summary>
    ''' Works like fRusMoney but counts a caller-chosen noun. sSex sets the gender of the unit group
    ''' ("М", "Ж" or "С"), and flagEnd picks the noun via strEndText. The fractional part is not
    ''' spelled out, and the result keeps its trailing space.
    ''' </summary>
    Public Shared Function fSumText(ByVal curMoney As Decimal, ByVal sSex As String, ByVal flagEnd As String) As String
        'форматирует число прописью с двумя нулями после десятичной точки
        'sSex - род множественного числа
        On Error GoTo 999
        Dim myRoubles As Long
        Dim myCopecks As Long
        Dim curMoney1 As Decimal
        Dim myString As String
        Dim iGroup As Long
        curMoney1 = Format(CDec(Abs(curMoney)), "0.00")
        If curMoney1 > 2147483647.99 Then
            MsgBox("Очень большое число: " & Format(curMoney, "Standard") & vbCr & vbLf & "Максимальное число: 2 147 483 647,99", MsgBoxStyle.Exclamation, "Сумма прописью")
            fSumText = "Слишком большое число: " & curMoney
            Exit Function
        End If

        myRoubles = Fix(curMoney1)
        myCopecks = CLng((curMoney1 - Fix(curMoney1)) * 100)
        'Сформируем строку суммы прописью
        If myRoubles <> 0 Then
            myString = funTextMoney(myRoubles, myCopecks, 1000000000, "М", 0)
            myString = myString & funTextMoney(myRoubles, myCopecks, 1000000, "М", 0)
            myString = myString & funTextMoney(myRoubles, myCopecks, 1000, "Ж", 0)
            ' E.g. 21 with "Ж" and "Позиция" gives "двадцать одна позиция ".
            myString = myString & funTextMoney(myRoubles, myCopecks, 1, sSex, 0)
            iGroup = myRoubles Mod 100
            If iGroup > 19 Then iGroup = iGroup Mod 10
            ' If flagEnd matches none of strEndText's phrases, no noun is appended.
            myString = myString & strEndText(iGroup, flagEnd)
        Else
            ' For zero, flagEnd is inserted verbatim and is not inflected.
            myString = "0 " & flagEnd & " "
        End If

        fSumText = UCase(Mid$(myString, 1, 1)) & Mid$(myString, 2)
        Exit Function
999:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Сумма прописью")
        fSumText = "Ошибка в прописи суммы: " & curMoney

        Err.Clear()
    End Function

    ''' <summary>
    ''' Spells one group, found as (myRoubles \ iSize) Mod 1000. It writes the hundreds, then the
    ''' tens only when the rest is above 19, then units or a teen, then the scale word. For 1234
    ''' with iSize 1000 the group is 1 and gives "одна тысяча ". With iSize 1 the group is 234 and
    ''' gives "двести тридцать четыре ". The incoming iGroup is overwritten, and a zero group
    ''' returns "".
    ''' </summary>
    Public Shared Function funTextMoney(ByVal myRoubles As Long, ByVal myCopecks As Long, _
                           ByVal iSize As Long, ByVal sSex As String, ByVal iGroup As Long) As String
            Dim iCurrent As Long
            Dim strResult As String = ""
            iGroup = (myRoubles \ iSize) Mod 1000
            If iGroup <> 0 Then
                iCurrent = (iGroup \ 100)             'сотни
                strResult = strResult & strHundreds(iCurrent)
                myRoubles = myRoubles - iCurrent * 100 * iSize
                iGroup = iGroup - iCurrent * 100
                ' Values 10–19 are left whole so strOne can spell them as one word.
                If iGroup > 19 Then
                    iCurrent = (iGroup \ 10)          'десятки
                    strResult = strResult & strTens(iCurrent)
                    myRoubles = myRoubles - iCurrent * 10 * iSize
                    iGroup = iGroup - iCurrent * 10
                End If
            ' единицы
                strResult = strResult & strOne(iGroup, sSex)
                ' myRoubles is a ByVal copy, so these subtractions do not affect the caller.
                myRoubles = myRoubles - iGroup * iSize
            ' название блока
                Select Case iSize
                    Case 1000000000 'миллиарды
                        strResult = strResult & strBillions(iGroup)
                    Case 1000000    'миллионы
                        strResult = strResult & strMillions(iGroup)
                    Case 1000       'тысячи
                        strResult = strResult & strThousand(iGroup)
                End Select
            End If
        funTextMoney = strResult

    End Function
        ''' <summary>
        ''' Like strMillions and strThousand, this picks the form by 1, 2–4 or anything else, and
        ''' adds a trailing space.
        ''' </summary>
        Public Shared Function strBillions(ByVal iBlock As Long) As String

            Dim strResult As String = ""
            Select Case iBlock
                Case 1
                    strResult = "миллиард"
                Case 2 To 4
                    strResult = "миллиарда"
                Case Else
                    strResult = "миллиардов"
            End Select
            strBillions = strResult & " "

        End Function
        Public Shared Function strMillions(ByVal iBlock As Long) As String

            Dim strResult As String = ""
            Select Case iBlock
                Case 1
                    strResult = "миллион"
                Case 2 To 4
                    strResult = "миллиона"
                Case Else
                    strResult = "миллионов"
            End Select
            strMillions = strResult & " "

        End Function
        Public Shared Function strThousand(ByVal iBlock As Long) As String

            Dim strResult As String = ""
            Select Case iBlock
                Case 1
                    strResult = "тысяча"
                Case 2 To 4
                    strResult = "тысячи"
                Case Else
                    strResult = "тысяч"
            End Select
            strThousand = strResult & " "

        End Function
    ''' <summary>
    ''' A zero digit returns "" with no space, so a missing hundreds place adds nothing to the text.
    ''' </summary>
    Public Shared Function strHundreds(ByVal iBlock As Long) As String

        Dim strResult As String = ""
        Select Case iBlock
            Case 1
                strResult = "сто"
            Case 2
                strResult = "двести"
            Case 3
                strResult = "триста"
            Case 4
                strResult = "четыреста"
            Case 5
                strResult = "пятьсот"
            Case 6
                strResult = "шестьсот"
            Case 7
                strResult = "семьсот"
            Case 8
                strResult = "восемьсот"
            Case 9
                strResult = "девятьсот"
        End Select
        If iBlock > 0 Then
            strHundreds = strResult & " "
        Else
            strHundreds = strResult
        End If

    End Function
    Public Shared Function strTens(ByVal iBlock As Long) As String

        Dim strResult As String = ""
        Select Case iBlock
            Case 2
                strResult = "двадцать"
            Case 3
                strResult = "тридцать"
            Case 4
                strResult = "сорок"
            Case 5
                strResult = "пятьдесят"
            Case 6
                strResult = "шестьдесят"
            Case 7
                strResult = "семьдесят"
            Case 8
                strResult = "восемьдесят"
            Case 9
                strResult = "девяносто"
        End Select
        If iBlock > 0 Then
            strTens = strResult & " "
        Else
            strTens = strResult
        End If

    End Function
    ''' <summary>
    ''' Only 1 and 2 depend on gender. With a gender code other than М, Ж or С they yield just a
    ''' space. Zero yields "".
    ''' </summary>
    Public Shared Function strOne(ByVal iBlock As Long, ByVal sSex As String) As String

        Dim strResult As String = ""
        Select Case iBlock
            Case 1, 2
                Select Case iBlock & sSex
                    Case "1М" : strResult = "один"
                    Case "2М" : strResult = "два"
                    Case "1Ж" : strResult = "одна"
                    Case "2Ж" : strResult = "две"
                    Case "1С" : strResult = "одно"
                    Case "2С" : strResult = "два"
                End Select
            Case 3
                strResult = "три"
            Case 4
                strResult = "четыре"
            Case 5
                strResult = "пять"
            Case 6
                strResult = "шесть"
            Case 7
                strResult = "семь"
            Case 8
                strResult = "восемь"
            Case 9
                strResult = "девять"
            Case 10
                strResult = "десять"
            Case 11
                strResult = "одиннадцать"
            Case 12
                strResult = "двенадцать"
            Case 13
                strResult = "тринадцать"
            Case 14
                strResult = "четырнадцать"
            Case 15
                strResult = "пятнадцать"
            Case 16
                strResult = "шестнадцать"
            Case 17
                strResult = "семнадцать"
            Case 18
                strResult = "восемнадцать"
            Case 19
                strResult = "девятнадцать"
        End Select

        If iBlock > 0 Then
            strOne = strResult & " "
        Else
            strOne = strResult
        End If

    End Function
    ''' <summary>
    ''' Above 20, only the last digit picks the word, e.g. 21 → "21 копейка" and 56 → "56 копеек".
    ''' Values 11–20 stay whole, so they give "копеек". Small values are padded, e.g. 3 → "03
    ''' копейки".
    ''' </summary>
    Public Shared Function strCopecks(ByVal myCopecks As Long) As String
        Dim strResult As String
        Dim iTemp As Integer
        strResult = Format(myCopecks, "00") & " "
        iTemp = myCopecks
        If myCopecks > 20 Then
            iTemp = iTemp - Fix(iTemp / 10) * 10
        End If
        Select Case iTemp
            Case 1
                strResult = strResult & "копейка"
            Case 2 To 4
                strResult = strResult & "копейки"
            Case Else
                strResult = strResult & "копеек"
        End Select
        strCopecks = strResult
    End Function
    ''' <summary>
    ''' flagText must equal one of six fixed phrases, ignoring case. Any other value returns "".
    ''' Each phrase is inflected for 1, 2–4 or anything else.
    ''' </summary>
    Public Shared Function strEndText(ByVal iBlock As Long, ByVal flagText As String) As String

        Dim strResult As String = ""
        strEndText = ""
        If flagText = "порядковых номеров записей" Then
            Select Case iBlock
                Case 1
                    strResult = "порядковый номер записей"
                Case 2 To 4
                    strResult = "порядковых номера записей"
                Case Else
                    strResult = "порядковых номеров записей"
            End Select
            strEndText = strResult & " "
        End If
        If flagText = "Позиция" Then
            Select Case iBlock
                Case 1
                    strResult = "позиция"
                Case 2 To 4
                    strResult = "позиции"
                Case Else
                    strResult = "позиций"
            End Select
            strEndText = strResult & " "
        End If
        If flagText = "Условная единица" Then
            Select Case iBlock
                Case 1
                    strResult = "условная единица"
                Case 2 To 4
                    strResult = "условные единицы"
                Case Else
                    strResult = "условных единиц"
            End Select
            strEndText = strResult & " "
        End If
        If flagText = "Мест" Then
            Select Case iBlock
                Case 1
                    strResult = "место"
                Case 2 To 4
                    strResult = "места"
                Case Else
                    strResult = "мест"
            End Select
            strEndText = strResult & " "
        End If
        If flagText = "Лист" Then
            Select Case iBlock
                Case 1
                    strResult = "лист"
                Case 2 To 4
                    strResult = "листа"
                Case Else
                    strResult = "листов"
            End Select
            strEndText = strResult & " "
        End If
        If flagText = "Килограмм" Then
            Select Case iBlock
                Case 1
                    strResult = "килограмм"
                Case 2 To 4
                    strResult = "килограмма"
                Case Else
                    strResult = "килограммов"
            End Select
            strEndText = strResult & " "
        End If
    End Function
    Public Shared Function strRoubles(ByVal iBlock As Long) As String

        Dim strResult As String
        Select Case iBlock
            Case 1
                strResult = "рубль"
            Case 2 To 4
                strResult = "рубля"
            Case Else
                strResult = "рублей"
        End Select
        strRoubles = strResult & " "

    End Function
    ''' <summary>
    ''' Bank notation: 100 gives "100=" and 100.5 gives "100-50".
    ''' </summary>
    Public Shared Function strConvBank(ByVal curMoney As Decimal) As String
        'форматирует число с целой частью и 2мя нулями после десятичной точки
        Dim myCopecks As Long
        Dim myString As String
        myString = Format(Fix(curMoney), "0")
        myCopecks = CLng((curMoney - Fix(curMoney)) * 100)
        If myCopecks = 0 Then
            myString = myString & "="
        Else
            myString = myString & "-" & Format(myCopecks, "00")
        End If
        strConvBank = myString

    End Function

    ''' <summary>
    ''' E.g. 16.67 with "-" gives "16-67".
    ''' </summary>
    Public Shared Function fLabelCopecks(ByVal curСумма As Decimal, ByVal strРазделитель As String) As String
        fLabelCopecks = CStr(CLng(Fix(curСумма))) & strРазделитель & Format(100 * (curСумма - Fix(curСумма)), "00")
    End Function
    Public Shared Function fLabelNDS(ByVal размерНДС As Double, ByVal рубНДС As Decimal, ByVal strРазделитель As String) As String
        'форматирует целое число и два нуля рублей / копеек после знака ввода
        Dim myString As String
        ' A zero rate gives ", без НДС ". Trim in fLabelRusMoney removes only spaces, so the
        ' leading comma joins directly onto the amount text.
        If размерНДС = 0 Then
            myString = ", без НДС "
        Else
            myString = ", в том числе НДС " & размерНДС & "%:  " & fLabelCopecks(рубНДС, strРазделитель)
        End If
        fLabelNDS = myString
    End Function
    Public Shared Function fLabelNP(ByVal размерНП As Double, ByVal рубНП As Decimal, ByVal strРазделитель As String) As String
        'форматирует целое число и два нуля рублей / копеек после знака ввода
        Dim myString As String
        ' A zero rate adds nothing, so the sales-tax clause is left out entirely.
        If размерНП = 0 Then
            myString = ""
        Else
            myString = ", в том числе налог с продаж " & размерНП & "%:  " & fLabelCopecks(рубНП, strРазделитель)
        End If
        fLabelNP = myString
    End Function
    ''' <summary>
    ''' The amount in words, the НДС label and the sales tax label are each trimmed and joined directly, e.g. 100 at 20%
    ''' with 16.67 gives "Сто рублей 00 копеек, в том числе НДС 20%:  16-67".
    ''' </summary>
    Public Shared Function fLabelRusMoney(ByVal рубСумма As Decimal, ByVal размерНДС As Double, ByVal рубНДС As Decimal, ByVal размерНП As Double, ByVal рубНП As Decimal, ByVal strРазделитель As String) As String
        Dim myString As String
        myString = Trim(fRusMoney(рубСумма, False)) & Trim(fLabelNDS(размерНДС, рубНДС, strРазделитель)) & Trim(fLabelNP(размерНП, рубНП, strРазделитель))
        fLabelRusMoney = myString
    End Function
    ''' <summary>
    ''' This overload leaves out the sales-tax clause, and the copeck separator defaults to "-".
    ''' </summary>
    Public Shared Function fLabelRusMoney(ByVal рубСумма As Decimal, ByVal размерНДС As Double, ByVal рубНДС As Decimal, Optional ByVal strРазделитель As String = "-") As String
        Dim myString As String
        myString = Trim(fRusMoney(рубСумма, False)) & Trim(fLabelNDS(размерНДС, рубНДС, strРазделитель))
        fLabelRusMoney = myString
    End Function
    End Class
