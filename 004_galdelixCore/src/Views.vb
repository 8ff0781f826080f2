Option Compare Text
Imports System.Windows.Forms

Public Class Views
    Public Name As String
    Public SQL As String
    Public Description As String
    Public Date_Created As Date
    Public Date_Modified As Date
    Public TableName As String
    ''' <summary>
    ''' GetSQL reads only the keys; each key is a placeholder name without the [@ ] wrapping.
    ''' </summary>
    Public Parameters As New Hashtable

    Public Function GetSQL(ByVal frm As Form) As String
        Dim e As String = SQL
        For Each pk In Parameters.Keys
            Dim p As String = CType(pk, String)
            Dim ctrl As Control = INIT.FindControl(frm.Controls, p)
            If ctrl IsNot Nothing Then
                If TypeOf ctrl Is TextBox Then
                    e = Replace(e, "[@" + p + "]", Replace(ctrl.Text, "'", "''"), , , CompareMethod.Text)
                ElseIf TypeOf ctrl Is ComboBox Then
                    e = Replace(e, "[@" + p + "]", Replace(CStr(CType(ctrl, ComboBox).SelectedValue), "'", "''"), , , CompareMethod.Text)
                End If
            Else
                'Сохраняем SQL только до слова WHERE
                Dim blocks() = Split(e, "WHERE", , CompareMethod.Text)
                e = blocks(0)
            End If
        Next
        Return e
    End Function
End Class
