''' <summary>
''' Shows loading progress for a run of records and is meant to be called with Value counting up
''' from 0; the call with 0 shows the form and sets up the bar. Under 500 records the bar steps once
''' per call, otherwise it tracks whole percents.
''' </summary>
Public Class FormLoading
    Sub Loading(ByVal TextLoading As String, ByVal MaxRecords As Long, ByVal Value As Long)
        Dim vr1, vr2 As Long
        If MaxRecords < 500 Then
            'Если количество небольшое
            If Value = 0 Then
                Me.Show()
                Me.ProgressBar1.Value = 1
                Me.ProgressBar1.Maximum = MaxRecords
                Me.ProgressBar1.Minimum = 1
                Me.ProgressBar1.Step = 1
            End If
            Me.Label1.Text = TextLoading & " Загружено: " & Value & " из " & MaxRecords
            Me.ProgressBar1.PerformStep()
            Me.Refresh()
        Else
            If Value = 0 Then
                Me.Show()
                Me.ProgressBar1.Value = 1
                Me.ProgressBar1.Maximum = 100
                Me.ProgressBar1.Minimum = 1
                Me.ProgressBar1.Step = 1
            End If
            ' vr1 is records per percent. With 1000 records it is 10, so Value 25 gives vr2 = 2
            ' and the bar steps from 1 to 2, at most one step per call.
            vr1 = MaxRecords \ 100
            If vr1 > 0 Then
                vr2 = Value \ vr1
                If vr2 >= Me.ProgressBar1.Value Then
                    Me.Label1.Text = TextLoading & " Загружено: " & Me.ProgressBar1.Value & "% (" & Value & "/" & MaxRecords & ")"
                    Me.ProgressBar1.PerformStep()
                    Me.Refresh()
                End If
            End If
        End If
    End Sub
End Class
