' Writes settings edited in the UI back to the database through MyAdapter data adapters.
' Properties saves Email_ and sms_ values from form controls into SET_Properties and then reloads
' the settings. ConnectionStrings encrypts connection strings marked with a (@@@) prefix in
' SET_ConnectionStrings. Both show a message box on failure instead of throwing.
Option Compare Text
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Common
Public Class Save
#Region "Procedure Property"
    ''' <summary>
    ''' Each control must be a CheckBox or a TextBox, and its Name is used as the PropertyName, both
    ''' to find an existing row and to create a new one.
    ''' </summary>
    Public Shared Sub Properties(ByVal controls() As Control)
        Dim dadapter As DbDataAdapter
        Try
            With New MyAdapter
                dadapter = .GetDbDataAdapter("SELECT PropertyID, MenuID, PropertyName, PropertyValue FROM [SET_Properties] WHERE ([PropertyName] Like 'Email_%') or ([PropertyName] Like 'sms_%')", CommandType.Text, 0, False)
            End With
            Dim ds = New DataSet
            dadapter.Fill(ds)
            Dim dt As DataTable = ds.Tables(0)
            Dim dv As DataView = dt.DefaultView
            Dim PropertyValue As String = ""
            For Each c As Control In controls
                If TypeOf (c) Is CheckBox Then
                    PropertyValue = TryCast(c, CheckBox).Checked
                Else
                    PropertyValue = TryCast(c, TextBox).Text
                End If
                ' With Option Compare Text this name test ignores case; the two password values
                ' are stored as @@@ followed by the EncryptString result.
                If c.Name = "sms_password" Or c.Name = "Email_ServerPassword" Then PropertyValue = "@@@" & CoreSecurity.EncryptString(PropertyValue)
                Dim row1() As DataRow = dt.Select("[PropertyName] = '" & c.Name & "'")
                If row1.Length = 0 Then
                    ' An unknown name gets a new row with PropertyID 0 and MenuID 1, which Update
                    ' then inserts.
                    dt.Rows.Add(0, 1, c.Name, PropertyValue)
                Else
                    row1(0)("PropertyValue") = PropertyValue
                End If
            Next
            dadapter.Update(ds)
            ds.AcceptChanges()
            ' Settings are reloaded after the write so that later reads see the saved values.
            INIT.LoadALL(0)
            MsgBox("Настройки сохранены", MsgBoxStyle.Information, "Администратор")
        Catch Exception1 As Exception
            MsgBox(Exception1.ToString, MsgBoxStyle.Critical, "Администратор")
        End Try
    End Sub

    Public Shared Sub ConnectionStrings()
        Dim dadapter As IDbDataAdapter
        Try
            Dim Property1 = False
            With New MyAdapter
                dadapter = .GetDbDataAdapter("SELECT [ConnectionID],[ConnectionString] FROM [SET_ConnectionStrings] WHERE [ConnectionString] LIKE '(@@@)%'", CommandType.Text, 0, False)
            End With
            If dadapter Is Nothing Then Exit Sub
            Dim ds = New DataSet
            dadapter.Fill(ds)
            Dim dt As DataTable = ds.Tables(0)

            For Each dr As DataRow In dt.Rows
                Dim Value As String = dr.Item("ConnectionString")
                ' For example, (@@@)Data Source=x becomes @@@ plus EncryptString("Data Source=x").
                ' Property1 records that some row changed.
                If Left(Value, 5) = "(@@@)" Then dr.Item("ConnectionString") = "@@@" & CoreSecurity.EncryptString(Mid(Value, 6)) : Property1 = True
            Next dr
            If Property1 Then dadapter.Update(ds) : ds.AcceptChanges()
        Catch Exception1 As Exception
            MsgBox(Exception1.ToString, MsgBoxStyle.Critical, "Администратор")
        End Try
    End Sub
#End Region
End Class
