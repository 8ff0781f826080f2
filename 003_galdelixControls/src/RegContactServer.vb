Imports System.Web
Imports System.Net
Imports System.Text
Imports System.IO

Friend NotInheritable Class RegContactServer

    ''' <summary>
    ''' Must contain the keys RegProgId, RegEmail, RegPhone, RegUser and GuidId, because each is
    ''' read with ToString inside a Try. A missing key throws, and the Catch then reports it instead
    ''' of a result.
    ''' </summary>
    Private hardwareInfo As Hashtable
    Private caller As Reg

    Sub New(ByVal hardwareInfo As Hashtable, ByVal caller As Reg)
        Me.hardwareInfo = hardwareInfo
        Me.caller = caller
    End Sub

    ''' <summary>
    ''' Sends the encrypted hardware table as q, the contact fields as plain form values, and a
    ''' prefix built from the MD5 of that encrypted body, posting them to caller.WebSite. The
    ''' response text goes to ParserBody, and any exception raised along the way is reported through
    ''' ServerNotification with "Error" and "No".
    ''' </summary>
    Public Sub GetRegistrationKeyByPost()
        Dim l_html As String
        Try


            Dim l_body As String = CoreSecurity.EncryptBody(Me.hardwareInfo)
            ' The hash is taken over the encrypted body, so prefix is tied to the exact q value
            ' sent.
            Dim l_md5hash As String = CoreSecurity.getMD5Hash(l_body)


            ' Create the new request
            Dim l_strPostData As StringBuilder = New StringBuilder
            l_strPostData.Append("q=" + HttpUtility.UrlEncode(l_body) + "&")
            l_strPostData.Append("progid=" + HttpUtility.UrlEncode(hardwareInfo("RegProgId").ToString) + "&")
            l_strPostData.Append("email=" + HttpUtility.UrlEncode(hardwareInfo("RegEmail").ToString) + "&")
            l_strPostData.Append("phone=" + HttpUtility.UrlEncode(hardwareInfo("RegPhone").ToString) + "&")
            l_strPostData.Append("reguser=" + HttpUtility.UrlEncode(hardwareInfo("RegUser").ToString) + "&")
            l_strPostData.Append("prefix=" + HttpUtility.UrlEncode(CoreSecurity.EncryptMd5(l_md5hash)))
            Dim l_strPostDataFinal As String = l_strPostData.ToString
            Dim l_reguest As HttpWebRequest = CType(HttpWebRequest.Create(Me.caller.WebSite), HttpWebRequest)
            l_reguest.ContentType = "application/x-www-form-urlencoded"
            ' The character count equals the byte count written below, because UrlEncode output is
            ' ASCII and ASCII encoding uses one byte per character.
            l_reguest.ContentLength = l_strPostDataFinal.Length
            l_reguest.Method = "POST"
            ' Redirects are not followed, so the body of a 3xx response is what ParserBody
            ' receives.
            l_reguest.AllowAutoRedirect = False

            Dim l_requestStream As IO.Stream = l_reguest.GetRequestStream()
            Dim l_postBuffer() As Byte = System.Text.Encoding.ASCII.GetBytes(l_strPostDataFinal)
            l_requestStream.Write(l_postBuffer, 0, l_postBuffer.Length)
            ' The request stream must be closed before GetResponse so the body is complete when
            ' the request is sent.
            l_requestStream.Close()
            Dim l_response As HttpWebResponse = CType(l_reguest.GetResponse(), HttpWebResponse)


            Dim l_streamReader As New StreamReader(l_response.GetResponseStream())
            l_html = l_streamReader.ReadToEnd()
            Me.ParserBody(l_html)
        Catch ex As Exception
            Me.caller.Invoke(Me.caller.ServerNotification, "Ошибка подключения к серверу. " + ex.Message, "Error", "No") ' Вывод ошибки
        End Try
    End Sub

    ''' <summary>
    ''' Finds the text between the marker id="KeyUser" value=" and the next quote followed by a
    ''' space and /&gt;. For example, ...id="KeyUser" value="ABC" /&gt; yields ABC.
    ''' </summary>
    Sub ParserBody(ByVal html As String)
        Try
            Dim l_array() As String = Split(html, "id=""KeyUser"" value=""")
            If l_array.Length > 1 Then
                Dim l_array2() As String = Split(l_array(1), """ />")
                If l_array2.Length > 1 Then
                    Dim l_strcript As String = l_array2(0)
                    Dim lk As Integer
                    ' The extracted value is decrypted twice in a row with the GuidId entry as the
                    ' key.
                    For lk = 0 To 1
                        l_strcript = CoreSecurity.Decrypt(l_strcript, Me.hardwareInfo("GuidId").ToString)
                    Next
                    ' Expects at least three tab-separated fields, which are passed in order to
                    ' ServerNotification. With fewer fields the index throws, and the Catch below
                    ' shows the message in a message box.
                    Dim l_array3() As String = Split(l_strcript, vbTab)
                    Me.caller.Invoke(Me.caller.ServerNotification, l_array3(0), l_array3(1), l_array3(2))
                    Return
                End If
            End If
            ' Reached when either the marker or the closing text is absent from the response.
            Me.caller.Invoke(Me.caller.ServerNotification, "Ошибка определения ключа программы", "Error", "No")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
