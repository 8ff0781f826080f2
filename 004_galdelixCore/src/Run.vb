Imports System.Reflection
Imports System.Data.OleDb
Imports System.IO
Imports System.Text

Public Class Run
#Region "INIT"
    ''' <summary>
    ''' Both values are quoted so that paths with spaces stay one argument each. An empty Database
    ''' means the one from INIT.GetDatabase(0, -1). Returns an empty string once Access is started,
    ''' otherwise the error text, and does not wait for Access to exit.
    ''' </summary>
    Public Shared Function MsAccess(Optional ByVal Database As String = "", Optional ByVal Parameters As String = "") As String
        Dim Error1 As String = ""
        Try
            If Database = "" Then Database = INIT.GetDatabase(0, -1)
            Dim cmd1 As String = String.Format("""{0}"" /cmd ""{1}""", Database, Parameters) 'Для принятия кавычек
            Process.Start("MsAccess.exe", cmd1)
        Catch ex As Exception
            Error1 = ex.Message.ToString
            MsgBox(Error1, MsgBoxStyle.Critical, "Admin")
        End Try
        Return Error1
    End Function

    ''' <summary>
    ''' Calls a public method of galdelix.DoCmd in the entry assembly by name. The type name is
    ''' matched case-insensitively and created through its parameterless constructor, and OpenArgs
    ''' must match the method's parameters. Returns False when the type or method is missing or the
    ''' call fails, otherwise the method's result as Boolean.
    ''' </summary>
    Public Shared Function Command(ByVal MethodName As String, ByVal OpenArgs() As Object) As Boolean
        Dim Executed As Boolean = False
        Try
            Dim Type1 As System.Type = Assembly.GetEntryAssembly.GetType("galdelix.DoCmd", False, True)
            If Type1 IsNot Nothing Then
                Dim TypeInstance1 As Object = Activator.CreateInstance(Type1)
                Try
                    Dim mi As MethodInfo = Type1.GetMethod(MethodName)
                    If mi IsNot Nothing Then
                        Executed = CBool(mi.Invoke(TypeInstance1, OpenArgs))
                        GoTo EndIt
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Run.Execute")
                End Try
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
EndIt:
        Return Executed
    End Function

#End Region

#Region "FileSQL"

    ''' <summary>
    ''' A relative FileName resolves against the current directory, and the file is read in the
    ''' system's default code page.
    ''' </summary>
    Public Shared Function RunFileSQL(ByVal ConnectionID As String, ByVal FileName As String, ByVal NameObject As String) As String
        'Command = CreateTable_Historical_PostgreSQL
        Try
            Dim TextSQL As String = ""
            Dim NameIndex As String = "id"
            FileName = Path.GetFullPath(FileName) 'Получим полный путь - Env.curDir()
            ' NameIndex stays "id" when the table has no index rows; otherwise the column of the
            ' last row is used.
            Dim dtIndexes As DataTable = Schema.GetIndexes(ConnectionID, NameObject)
            For Each dr As DataRow In dtIndexes.Rows
                NameIndex = dr.Item("column_name") 'PostgreSQLServer
            Next dr

            If File.Exists(FileName) Then
                TextSQL = File.ReadAllText(FileName, System.Text.Encoding.Default)
            Else
                Return "Файл не существует:" & FileName
            End If
            TextSQL = Replace(TextSQL, "_NAME_OBJECT_", NameObject)
            TextSQL = Replace(TextSQL, "_NAME_INDEX_", NameIndex)
            INIT.ExecuteNonQuery(ConnectionID, TextSQL, CommandType.Text)
            ' Returns INIT.ErrorText after execution, the missing-file message, or the exception
            ' text.
            Return INIT.ErrorText
        Catch ex As Exception
            Return ex.ToString & ex.Message
        End Try
    End Function

#End Region

End Class
