' Shows and sends one SMS record from the КЛИЕНТЫ_Сообщения_SMS table. On load the form either
' fetches an existing message by SmsID or opens an empty result set and starts a new record.
' AddNew then fills that record from a parent form's controls, using GetТелефон to look up the
' client's phone. The OK button runs SendSMS, which sends the text through SMSC, stores the
' returned status, saves the record and closes the form. Both loading and the shared lookups read
' the connection from CurrentMenu.
Imports galdelix.Core.INIT

Public Class MyForm_SMS
    Public ReadOnly Property ConnectionID As Integer
        Get
            ' Falls back to 0 when no menu is current.
            If galdelix.Core.INIT.CurrentMenu IsNot Nothing Then Return galdelix.Core.INIT.CurrentMenu.ConnectionID
            Return 0
        End Get
    End Property

    Private Sub formDefault_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Const Table As String = "КЛИЕНТЫ_Сообщения_SMS"

        ' Loading is skipped entirely when the form carries no tag.
        If sender.tag Is Nothing Then Exit Sub

        Dim ID As String = CStr(0)
        ' Tag(0) holds the filter used to pick out the SmsID.
        If Not Me.Tag(0) Is Nothing Then
            ID = PageNavigator1.GetFilterID(Me.Tag, "SmsID")
            PageNavigator1.LoadRecordSource(ConnectionID, "SELECT * FROM [" & Table & "] WHERE [SmsID]=" & ID, CommandType.Text, False, False, Nothing)
            PageNavigator1.WaitLoading()
        Else
            ' The condition 1=2 returns no rows, so only the table structure is loaded and a blank
            ' record can be added to it.
            PageNavigator1.LoadRecordSource(ConnectionID, "SELECT * FROM [" & Table & "] WHERE 1=2", CommandType.Text, False, False, Nothing)
            PageNavigator1.WaitLoading()
            PageNavigator1.Record_AddNew(Nothing)
        End If

        PageNavigator1.SetDefaultButtons(False, True, True, False, False, False, False, False, True)
        PageNavigator1.SetButtonEvent("butOK", AddressOf SendSMS)
    End Sub

    Public Overridable Sub AddNew(ByVal parent As Form)
        Try
            ' Runs only when Tag(1) is exactly "AddNew". Any other mode leaves the current record
            ' untouched.
            If Me.Tag(1) <> "AddNew" Then Exit Sub
            Dim row As DataRow = CType(PageNavigator1.BindingSource1.Current, DataRowView).Row
            row.BeginEdit()
            Dim код As Integer
            код = CInt(MyForm.GetControl(parent, "код").Text)
            КлиентID.Text = код
            Дата.Value = Now
            ФИО.Text = MyForm.GetControl(parent, "клиенты").Text
            Сообщение.Text = MyForm.GetControl(parent, "Событие").Text
            Телефоны.Text = GetТелефон(ФИО.Text)
            PageNavigator1.Record_Save(False)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Public Shared Function GetТелефон(ByVal клиент As String) As String
        Dim Сообщение As String = ""
        Try
            ' An empty client name returns an empty phone without querying.
            If клиент = "" Then Сообщение = "" : Return Сообщение
            Dim ds As DataSet
            ds = GetDataset("SELECT телефон FROM [Клиенты] WHERE [клиенты]='" & клиент.Replace("'", "''") & "'", CommandType.Text, galdelix.Core.INIT.CurrentMenu.ConnectionID)
            ' If no client matches, the empty string is returned. When several match, the first
            ' row's phone is used.
            If Not ds Is Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
                Сообщение = ds.Tables(0).Rows(0)(0) & ""
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Return Сообщение
    End Function

    Public Shared Function GetMaxSmsID() As Integer
        ' Remains 1 when the query returns no rows or throws.
        GetMaxSmsID = 1
        Try
            Dim ds As DataSet = GetDataset("SELECT Max([SmsID]) FROM [КЛИЕНТЫ_Сообщения_SMS]", CommandType.Text, galdelix.Core.INIT.CurrentMenu.ConnectionID)
            If Not ds Is Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
                GetMaxSmsID = ds.Tables(0).Rows(0)(0)
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Function


    Private Sub SendSMS()
        Try
            Cursor = Cursors.WaitCursor
            With Me.PageEmailSMS1
                .ReLoad()

                ' Lets pending UI messages run after the settings reload, before IsSettingSMS is
                ' read.
                Application.DoEvents()

                If .IsSettingSMS Then
                    Dim sms As New SMSC(.sms_login.Text, .sms_password.Text)

                    'send_sms(Phone, Message, translit, time, id, format, sender, query)
                    Dim ReturnValue As String
                    ReturnValue = sms.send_sms(CStr(Телефоны.Text), Сообщение.Text, 0, "", 0, 0, "", "")
                    Статус.Text = ReturnValue
                    ' Saves the status string that the SMS service returned.
                    PageNavigator1.Record_Save(True)

                End If
            End With
            Cursor = Cursors.Default
            ' The form closes only after a successful pass. On an exception the status becomes
            ' "Ошибка" and the form stays open.
            Me.Close()
        Catch ex As Exception
            Cursor = Cursors.Default
            Статус.Text = "Ошибка"
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub GroupTabs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupTabs.SelectedIndexChanged
        ' The navigation panel is visible only while the first tab is selected.
        PanelNavigation.Visible = GroupTabs.SelectedIndex = 0
    End Sub

End Class
