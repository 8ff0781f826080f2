Imports System.Text.RegularExpressions
Imports System.Windows.Forms

Public Class Parser

    ''' <summary>
    ''' Splits the text on the pattern and rebuilds it. Even-numbered pieces are copied as they are,
    ''' and odd-numbered pieces are treated as control names on frm and replaced by that control's
    ''' value: SelectedValue for a ComboBox, Text for a TextBox. A split that yields a single piece
    ''' returns the input unchanged; with pieces but no form, the result is empty.
    ''' </summary>
    Public Shared Function FormData(ByVal DefaultValue As String, ByVal frm As Form) As String
        'Подстановка значений

        Dim values() As String
        Try
            ' Any exception from the split returns the input unchanged.
            values = Regex.Split(DefaultValue, "{|}(.w){|}", RegexOptions.IgnoreCase Or RegexOptions.Multiline Or RegexOptions.Singleline)
        Catch ex As Exception
            Return DefaultValue
        End Try
        If values.Length > 1 Then
            Dim p As String = ""
            If frm IsNot Nothing Then
                For i = 0 To values.Length - 1
                    If i Mod 2 = 0 Then
                        p += values(i)
                    Else
                        Dim q As String = ""
                        ' A piece that names no control, or names another kind of control, adds
                        ' nothing. For example, the pieces ID=, txtId and an empty string, with
                        ' TextBox txtId holding 7, give ID=7.
                        Dim ctrl As Control = INIT.FindControl(frm.Controls, values(i))
                        If ctrl IsNot Nothing Then
                            If TypeOf ctrl Is ComboBox Then q = DirectCast(ctrl, ComboBox).SelectedValue
                            If TypeOf ctrl Is TextBox Then q = ctrl.Text
                            p = p & q
                        End If
                    End If
                Next
            End If
            Return p
        Else
            Return DefaultValue
        End If
    End Function

    ''' <summary>
    ''' Rebuilds the text like FormData, but odd-numbered pieces are column names of Row and are
    ''' replaced by that column's value. A name that is not a column is dropped, a null Row gives an
    ''' empty string, and any other error shows a message and returns an empty string.
    ''' </summary>
    Public Shared Function RowData(ByVal FormatData As String, ByVal Row As DataRow) As String
        'Подстановка значений

        Dim values() As String
        Try
            Try
                values = Regex.Split(FormatData, "{|}(.w){|}", RegexOptions.IgnoreCase Or RegexOptions.Multiline Or RegexOptions.Singleline)
            Catch ex As Exception
                Return FormatData
            End Try
            If values.Length > 1 Then
                Dim p As String = ""
                If Row IsNot Nothing Then
                    For i = 0 To values.Length - 1
                        If i Mod 2 = 0 Then
                            p += values(i)
                        Else
                            If Row.Table.Columns.Contains(values(i)) Then
                                p = p & Row(values(i))
                            End If
                        End If
                    Next
                End If
                Return p
            Else
                Return FormatData
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, "Parser.RowData")
            Return ""
        End Try
    End Function

End Class
