''' <summary>
''' Holds one program entry: its ID, name, notes, folder and logo.
''' </summary>
Public Class Programs
    Public ProgramID As Integer
    Public ProgramName As String
    Public ProgramNotes As String
    Public FolderProg As String
    Public Logo As String
End Class
