''' <summary>
''' Holds one recipient entry: its address, notes, whether it is switched on and whether it goes as
''' blind copy; the parameterless constructor gives an off, empty, non-Bcc entry.
''' </summary>
Public Class EmailList

#Region "Properties"

    Property IsOn As Boolean
    Property IsBcc As Boolean
    Property Email As String
    Property Notes As String

#End Region

    Sub New(ByVal IsOn1 As Boolean, ByVal Email1 As String, ByVal Notes1 As String, Optional ByVal IsBcc1 As Boolean = False)
        Me.IsOn = IsOn1
        Me.Email = Email1
        Me.Notes = Notes1
        Me.IsBcc = IsBcc1
    End Sub

    Sub New()
        Me.IsOn = False
        Me.Email = ""
        Me.Notes = ""
        Me.IsBcc = False
    End Sub

End Class
