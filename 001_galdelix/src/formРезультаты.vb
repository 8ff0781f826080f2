''' <summary>
''' Copies the РезультатКонтакта text into Caption on every change, so Caption always matches; the
''' Категория Enter handler is empty.
''' </summary>
Public Class formРезультаты

    Private Sub Категория_Enter(sender As Object, e As EventArgs) Handles Категория.Enter
    End Sub

    Private Sub РезультатКонтакта_TextChanged(sender As Object, e As EventArgs) Handles РезультатКонтакта.TextChanged
        Caption.Text = Me.РезультатКонтакта.Text
    End Sub
End Class
