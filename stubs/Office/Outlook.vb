' Stand-in for Microsoft Outlook (the host program reached as CreateObject("Outlook.Application")).
' Only the members the report form calls. It sends nothing and shows nothing: a message it is
' asked to display is noted (recipient, subject, body, attachments) in "Outlook.log" in the
' program's folder.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Namespace Outlook

    <ComVisible(True), ProgId("Outlook.Application")>
    Public Class Application
        ' 0 = olMailItem, the only kind the code asks for.
        Public Function CreateItem(ItemType As Integer) As MailItem
            If ItemType <> 0 Then Throw New COMException("Недопустимый тип элемента.", &H80070057)
            Return New MailItem()
        End Function
    End Class

    Public Class MailItem
        Public Property [To] As String = ""
        Public Property Subject As String = ""
        Public Property Body As String = ""
        Public ReadOnly Property Attachments As New Attachments()

        Public Sub Display(Optional Modal As Object = Nothing)
            Dim sb As New StringBuilder
            sb.AppendLine("Date: " & Now.ToString("yyyy-MM-dd HH:mm:ss"))
            sb.AppendLine("To: " & [To])
            sb.AppendLine("Subject: " & Subject)
            For Each a In Attachments.List
                sb.AppendLine("Attachment: " & a)
            Next
            sb.AppendLine()
            sb.AppendLine(Body)
            sb.AppendLine("----")
            File.AppendAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Outlook.log"), sb.ToString, New UTF8Encoding(False))
        End Sub
    End Class

    Public Class Attachments
        Friend ReadOnly List As New List(Of String)

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Public Function Add(Source As Object) As Object
            If Not File.Exists(CStr(Source)) Then Throw New COMException("Не удается найти файл.", &H80070002)
            List.Add(CStr(Source))
            Return Source
        End Function
    End Class

End Namespace
