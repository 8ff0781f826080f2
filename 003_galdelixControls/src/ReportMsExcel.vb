''' <summary>
''' Коды для excel - файлов
''' </summary>
''' <remarks></remarks>
Public Class ReportMsExcel

  ''' <summary>
  ''' AppExcel and xlWorkBook are late-bound COM objects that OpenReport sets and
  ''' fcExcelRangeFormulaR1C1 writes through, so that helper works only while OpenReport has Excel
  ''' open.
  ''' </summary>
  Dim AppExcel As Object
  Dim xlWorkBook As Object
  Dim xlWorkSheet As Object
  Dim xlMaximized As Long = -4137 'xlMaximized
  ''' <summary>
  ''' This callback is replaced on every OpenReport call. While it is set, Debug_Print sends its
  ''' caption and text pairs here instead of to the core log.
  ''' </summary>
  Dim funReturnResult As Func(Of String(), String)
  Dim funFormatExcel As Func(Of Object(), String)

  ''' <summary>
  ''' The helper selects the range and writes the text into the active cell. Any error is shown in a
  ''' message box and cleared, so the caller carries on with its next field.
  ''' </summary>
  Sub fcExcelRangeFormulaR1C1(ByVal strRange As String, ByVal strText As String)

    On Error GoTo 999

    AppExcel.range(strRange).Select()
    AppExcel.ActiveCell.FormulaR1C1 = strText
    Exit Sub
999:
    MsgBox(Err.Description)
    Err.Clear()

  End Sub

  ''' <summary>
  ''' OpenReport sets its result to "" at the start. It returns PathDoc only after a successful
  ''' save. It returns "" when the template is missing, when acView is not "acViewNormal", when the
  ''' recordset is Nothing, or after an exception.
  ''' </summary>
  Public Function OpenReport(ByVal rpt As ReportInit, Optional ByVal IsVisible As Boolean = True, Optional ByVal funReturnResult1 As Func(Of String(), String) = Nothing) As String
    funReturnResult = funReturnResult1
    Dim pStartRange As String = "A3"
    OpenReport = ""
    AppExcel = Nothing
    xlWorkBook = Nothing
    Dim rsExcel As Object = Nothing
    Try
      Debug_Print("ReportMsExcel. OpenReport.", "НАЧАЛО")


      Dim PathDot As String = rpt.PathDot
      Dim PathDoc As String = rpt.PathDoc

      ' When the template is missing, the function stops before Excel is started.
      If Not System.IO.File.Exists(PathDot) Then
        Dim caption As String = "Проверьте: " & vbCrLf & PathDot
        Debug_Print("ReportMsExcel. OpenReport.", caption)
        MsgBox(caption, MsgBoxStyle.Critical, "Нет файла")
        Exit Function
      End If

      If System.IO.File.Exists(PathDoc) Then System.IO.File.Delete(PathDoc)

      Debug_Print("ReportMsExcel. OpenReport.", "Создаем объект Excel")
      AppExcel = CreateObject("Excel.Application") ' создаем объект приложения Excel
      xlWorkBook = AppExcel.Workbooks.Open(PathDot) ' открываем файл шаблона
      AppExcel.WindowState = xlMaximized
      AppExcel.Visible = IsVisible ' делаем приложение видимым

      ' Any other view leaves Excel open with the unfilled template and saves nothing.
      If rpt.acView = "acViewNormal" Then

        Dim str_qry As String = rpt.qryList(0)

        Debug_Print("ReportMsExcel. OpenReport.", "Открываем ADO Recordset")
        rsExcel = ReportADODB.OpenRecordset(str_qry, rpt.ConnectionID)
        If rsExcel IsNot Nothing Then

          'проверяем нужно только заголовок или с полями
          Dim i As Integer = 0
          ' Field names that contain an underscore are counted. Three or more of them switch the
          ' sheet from table filling to header filling.
          For Each fld In rsExcel.Fields
            If InStr(1, fld.Name, "_") Then
              i += 1
            End If
          Next

          If i >= 3 Then
            'заполняем заголовок
            For Each fld In rsExcel.Fields
              If InStr(1, fld.Name, "_") Then
                ' The part before the first underscore is used as a cell address. For example,
                ' field "B2_Date" writes its value from the current record into B2. Prefixes of
                ' five or more characters are skipped.
                Dim arr() = Split(fld.Name, "_")
                Dim str_key As String = arr(0)
                If Len(str_key) < 5 Then
                  fcExcelRangeFormulaR1C1(str_key, galdelix.Core.INIT.nz(fld.Value, ""))
                End If
              End If
            Next
          Else

            AppExcel.Range("A1").Select()
            ' The template text in A1 acts as a format string, and rpt.Caption is put in place of
            ' its {0}.
            AppExcel.ActiveCell.FormulaR1C1 = String.Format(AppExcel.ActiveCell.FormulaR1C1, rpt.Caption)

            'рабочий лист "Лист1" активен по умолчанию
            Debug_Print("ReportMsExcel. OpenReport.", "Заполняем ячейки Excel")
            ' Rows are pasted from A3 down, leaving the rows above for the title.
            AppExcel.Range(pStartRange).CopyFromRecordset(rsExcel)

            Dim fieldsCount As Integer = rsExcel.Fields.Count
            Dim recordCount As Integer = rsExcel.RecordCount

            If rpt.funFormatReport IsNot Nothing Then
              rpt.funFormatReport.Invoke({AppExcel, fieldsCount, recordCount})
            End If

          End If
          'Выгружаем в эксель файл (для этой задачи)
          Debug_Print("ReportMsExcel. OpenReport.", "Закрываем recordset")
          ReportADODB.CloseRecordset(rsExcel)


          ' PathDoc is deleted again right before SaveAs, so the save never targets an existing
          ' file.
          If System.IO.File.Exists(PathDoc) Then System.IO.File.Delete(PathDoc)
          Debug_Print("ReportMsExcel. OpenReport", "Сохраняем файл: " & PathDoc)
          If rpt.Password <> "" Then
            xlWorkBook.SaveAs(FileName:=PathDoc, Password:=rpt.Password)
          Else
            xlWorkBook.SaveAs(FileName:=PathDoc)
          End If

          ' Without IsClose, Excel stays open with the saved workbook. With it, the COM references
          ' are released, and the GC.Collect calls on either side of WaitForPendingFinalizers
          ' clear any remaining wrappers.
          If rpt.IsClose Then

            Application.DoEvents()
            AppExcel.Application.Quit()
            System.Windows.Forms.Application.DoEvents()

            System.Runtime.InteropServices.Marshal.ReleaseComObject(AppExcel)
            System.Runtime.InteropServices.Marshal.ReleaseComObject(xlWorkBook)

            GC.Collect()
            GC.WaitForPendingFinalizers()
            GC.Collect()
            System.Threading.Thread.Sleep(5000)

          End If

          Return PathDoc

        End If

      End If


    Catch ex As Exception
      Debug_Print("ReportMsExcel. Ошибка", ex.Message)
      ' Each cleanup step runs through TryRelease, so one failing COM call does not stop the ones
      ' after it.
      If rsExcel IsNot Nothing Then TryRelease(Sub() ReportADODB.CloseRecordset(rsExcel))
      If xlWorkBook IsNot Nothing Then TryRelease(Sub() xlWorkBook.Close(False))
      If AppExcel IsNot Nothing Then TryRelease(Sub() AppExcel.Quit())
      If xlWorkBook IsNot Nothing Then TryRelease(Sub() System.Runtime.InteropServices.Marshal.ReleaseComObject(xlWorkBook))
      If AppExcel IsNot Nothing Then TryRelease(Sub() System.Runtime.InteropServices.Marshal.ReleaseComObject(AppExcel))
      xlWorkBook = Nothing
      AppExcel = Nothing
    End Try


  End Function


  ''' <summary>
  ''' This kills every running process named "excel", including ones started outside this class.
  ''' </summary>
  Private Sub CloseOpenExcel()
    Try
      Dim allCount As Long = 0
      For Each pro In {"excel"}
        Dim tt() = System.Diagnostics.Process.GetProcessesByName(pro)
        allCount += tt.Length
        Array.ForEach(tt, Sub(p) p.Kill())
      Next

    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

  Private Sub TryRelease(ByVal act As Action)
    Try
      act()
    Catch
    End Try
  End Sub

  ''' <summary>
  ''' Messages go to funReturnResult when it is set, or else to the core log with caption and text
  ''' joined by a space.
  ''' </summary>
  Sub Debug_Print(caption As String, text As String)
    If funReturnResult IsNot Nothing Then
      funReturnResult.Invoke({caption, text})
    Else
      galdelix.Core.Log.Debug(caption & " " & text, 1)
    End If

  End Sub

End Class
