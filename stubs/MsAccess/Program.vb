' Stand-in for the Access program, started as "MsAccess.exe" "<database>" /cmd "<text>" (Run.MsAccess).
' It opens nothing: like the Access stand-in of the reports (stubs/Office/Access.vb) it notes the call
' as a line in "<database name>.access.log" next to the database (galdelix_Interface_1.mdb gives
' galdelix_Interface_1.access.log): time, "MsAccess.exe", the database and the /cmd text.
Module Program
    Function Main(args As String()) As Integer
        Dim database As String = ""
        Dim cmd As String = ""
        For i As Integer = 0 To args.Length - 1
            If String.Equals(args(i), "/cmd", StringComparison.OrdinalIgnoreCase) Then
                If i + 1 < args.Length Then cmd = args(i + 1)
                Exit For
            End If
            If database = "" Then database = args(i)
        Next
        ' A Windows path (.\App_Data\x.mdb) is read with this system's separator.
        Dim file1 As String = database.Replace("\"c, Path.DirectorySeparatorChar)
        If Not File.Exists(file1) Then Return 1
        File.AppendAllText(Path.ChangeExtension(file1, ".access.log"), Now.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & "MsAccess.exe" & vbTab & database & vbTab & "/cmd " & cmd & vbLf, New UTF8Encoding(False))
        Return 0
    End Function
End Module
