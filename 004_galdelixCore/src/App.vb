Imports System.IO

''' <summary>
''' Общие сведения о запущенной программе: заголовок, папки и файл-образец рабочей базы.
''' </summary>
Public Class App
    Public Shared Caption As String = ""

    Public Enum FolderType
        Application
        Data
        Images
        Templates
    End Enum

    ''' <summary>
    ''' Файл-образец рабочей базы данных, который копирует FormConnectAccess.
    ''' </summary>
    Public Shared ReadOnly Property FileExample As String
        Get
            Return Path.Combine(Folder(FolderType.Data), "galdelix_Example.mdb")
        End Get
    End Property

    Public Shared Function Folder(ByVal Type As FolderType) As String
        Select Case Type
            Case FolderType.Data : Return Path.Combine(INIT.Folder_Application, "App_Data")
            Case FolderType.Images : Return Path.Combine(INIT.Folder_Application, "images")
            Case FolderType.Templates : Return Path.Combine(INIT.Folder_Application, "Templates")
        End Select
        Return INIT.Folder_Application
    End Function

    ''' <summary>
    ''' Полное имя файла в папке; IsExists = True, если файл есть на диске.
    ''' </summary>
    Public Shared Function FileName(ByVal Type As FolderType, ByVal Name As String, ByRef IsExists As Boolean) As String
        Dim r As String = Path.Combine(Folder(Type), Name)
        IsExists = File.Exists(r)
        Return r
    End Function
End Class
