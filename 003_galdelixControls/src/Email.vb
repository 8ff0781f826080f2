' Sends mail through a System.Net.Mail SmtpClient, which one of two constructors sets up: either
' with explicit credentials, port and host, or with an Exchange server name and the current
' Windows credentials. SendEmail builds one MailMessage from semicolon-separated recipient lists,
' an HTML body and an optional file attachment. It sends that message synchronously and reports
' the outcome as a string instead of throwing. IsValidEmailFormat is a separate regular-expression
' check on a single address.
Imports Microsoft.VisualBasic
Imports System
Imports System.Net.Mail
Imports System.ComponentModel
Imports System.IO

Public Class Email
    Public SmtpClient1 As SmtpClient
    Public StatusEmail As String = ""
    Public funReturnResult As Func(Of String, String, Boolean)

    ''' <summary>
    ''' SSL stays at the SmtpClient default here, unlike the Exchange constructor below.
    ''' </summary>
    Sub New(ByVal ServerUserName As String, ByVal ServerPassword As String, ByVal ServerPort As Integer, ByVal ServerHost As String)
        SmtpClient1 = New SmtpClient()
        SmtpClient1.Credentials = New System.Net.NetworkCredential(ServerUserName, ServerPassword)
        SmtpClient1.Port = ServerPort
        SmtpClient1.Host = ServerHost
    End Sub

    ''' <summary>
    ''' The port comes from SmtpClient defaults, the process's Windows credentials authenticate, and
    ''' SSL is switched on.
    ''' </summary>
    Sub New(ByVal ExchangeServer As String)
        SmtpClient1 = New SmtpClient(ExchangeServer)
        SmtpClient1.UseDefaultCredentials = True
        SmtpClient1.EnableSsl = True
    End Sub

    ' The userState can be any object that allows your callback 
    ' method to identify this send operation.
    Private Sub SendCompletedCallback(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        Dim token As String = CType(e.UserState, String),
        ResultError As Boolean = False
        If e.Cancelled Then
            StatusEmail = String.Format("{0}. Сообщение отменено", token)
            ResultError = True
        ElseIf (e.Error IsNot Nothing) Then
            StatusEmail = String.Format("{0}. {1}", token, e.Error.ToString())
            ResultError = True
        Else
            StatusEmail = ""
        End If
        funReturnResult.Invoke(StatusEmail, ResultError)
    End Sub

    ''' <summary>
    ''' Returns an empty string on success, otherwise the message of the exception that stopped it.
    ''' </summary>
    Public Function SendEmail(ByVal MailFrom As String, ByVal MailTo As String, ByVal MailSubject As String, _
                              ByVal MailBody As String, ByVal userState As String, Optional ByVal FileName As String = "",
                              Optional ByVal MailBcc As String = "") As String
        Dim message As MailMessage = New MailMessage()
        Try
            message.From = New MailAddress(MailFrom)

            For Each item As String In Split(MailTo, ";")
                If item.Length > 0 Then
                    Try
                        message.[To].Add(item)
                    Catch ex As Exception
                        SendEmail = ex.Message
                    End Try
                End If

            Next
            If MailBcc <> "" Then
                For Each item As String In Split(MailBcc, ";")
                    If item.Length > 0 Then
                        Try
                            message.[Bcc].Add(item)
                        Catch ex As Exception
                            SendEmail = ex.Message
                        End Try
                    End If

                Next
            End If
            message.Subject = MailSubject
            message.Body = MailBody
            message.IsBodyHtml = True
            message.SubjectEncoding = System.Text.Encoding.Default

            If FileName <> "" Then
                Dim fs As FileStream = File.OpenRead(FileName)
                Dim attachmentDataView As New Attachment(fs, Path.GetFileName(FileName))
                attachmentDataView.NameEncoding = System.Text.Encoding.UTF8
                message.Attachments.Add(attachmentDataView)
            End If

            SmtpClient1.Send(message)
            If SendEmail Is Nothing Then SendEmail = ""

        Catch ex As SmtpException
            SendEmail = ex.Message
        Catch ex As Exception
            SendEmail = ex.Message
        Finally
            ' Disposing in Finally releases the message and its attachments whether or not sending
            ' succeeded.
            message.Dispose()
        End Try
    End Function

    Public Function IsValidEmailFormat(ByVal s As String) As Boolean
        Return Text.RegularExpressions.Regex.IsMatch(s, "^([0-9a-zA-Z]([-\.\w]*[0-9a-zA-Z])*@([0-9a-zA-Z][-\w]*[0-9a-zA-Z]\.)+[a-zA-Z]{2,9})$")
    End Function

End Class
