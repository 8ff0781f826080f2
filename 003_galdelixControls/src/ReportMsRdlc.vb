''' <summary>
''' Opening an RDLC report means finding a form type named Form_OpenReports in the entry assembly,
''' creating it through Activator, passing rpt.Form to SetFormReport with 1, and showing it. The
''' function returns "" once the form is shown, and Nothing after a message box when no type matches
''' or an exception occurs.
''' </summary>
Public Class ReportMsRdlc

  Function OpenReport(ByVal rpt As ReportInit) As String


    Try
      Dim thisAss As System.Reflection.Assembly = System.Reflection.Assembly.GetEntryAssembly
      ' The entry assembly is searched, ignoring case, first for the "galdelix."-prefixed name,
      ' then the bare one.
      For Each ss In {"galdelix.", ""}
        Dim cls As String = ss & "Form_OpenReports"

        Dim t As Type = thisAss.GetType(cls, False, True)
        If t IsNot Nothing Then
          Dim frm As Object = CType(Activator.CreateInstance(t), Form)
          frm.SetFormReport(1, rpt.Form)
          frm.Show()
          Return ""
        End If
      Next
      MsgBox("В приложении не найдена форма: Form_OpenReports", vbExclamation, "ReportMsRdlc.OpenReport")
      Exit Function

    Catch ex As Exception
      MsgBox("OpenFormByTag: " & ex.Message.ToString, vbExclamation, "Админ")
    End Try
    Return Nothing
  End Function

End Class
