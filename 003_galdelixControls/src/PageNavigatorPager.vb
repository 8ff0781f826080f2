' Splits a DataTable into pages, binds one page at a time to a caller's BindingSource and draws
' clickable page-number labels. Setting must run first: it filters the data, works out Page_Total
' and either binds everything with the pager hidden or calls Setting_DataSource then
' Setting_Labels. Clicks on the labels change Page_CurrentIndex and repeat that same pair of
' calls, so all methods share the public page fields and DataTable1.
Imports System.Windows.Forms
Imports galdelix.Core

Partial Public Class PageNavigatorPager
    Public Page_Size_Max As Integer = 200
    Public Page_Size As Integer = 50
    ''' <summary>
    ''' One-based index of the shown page, kept within 1..Page_Total by the click and data-source
    ''' code.
    ''' </summary>
    Public Page_CurrentIndex As Integer = 1
    Public Page_Total As Integer = 0
    Public Pager_Exists As Boolean = True
    Public DataTable1 As DataTable = Nothing
    Public BindingSource1 As BindingSource = Nothing

    ''' <summary>
    ''' BindingSource1 is kept as the same object the caller passed, so each page bound later shows
    ''' up in whatever control uses it.
    ''' </summary>
    Public Sub Setting(ByVal DataTable2 As DataTable, ByRef BindingSource2 As BindingSource, Optional strFilter2 As String = "")
        Try
            Page_Size = INIT.GetPropertyByName("Page_Size", 50)

            ' When Reg.d is two or more days before today and the table has more rows than
            ' Page_Size, only its first 50 rows are kept for everything below.
            Dim intDays As Long = DateDiff(DateInterval.Day, Reg.d, Now.Date)
            If intDays >= 2 And DataTable2.Rows.Count > Page_Size Then
                Dim query = From ol In DataTable2 Take 50
                DataTable2 = query.CopyToDataTable
            End If

            If strFilter2 <> "" Then
                DataTable1 = DataTable2.Clone()
                DataTable2.Select(strFilter2).CopyToDataTable(DataTable1, LoadOption.Upsert)
            Else
                DataTable1 = DataTable2
            End If
            BindingSource1 = BindingSource2

            ' CInt rounds the quotient and the next line adds a page when rounding went down,
            ' giving the ceiling: 120 rows at 50 per page gives 2.4, then 2, then 3; 130 gives
            ' 2.6, then 3, which stays.
            Page_Total = CInt(DataTable1.Rows.Count / Page_Size)
            If (Page_Size * Page_Total) < DataTable1.Rows.Count Then Page_Total += 1

            ' Paging starts only at Page_Size_Max rows, not at Page_Size, so 150 rows at 50 per
            ' page are still bound whole with the pager hidden.
            If DataTable1.Rows.Count < Page_Size_Max Or Pager_Exists = False Then
                BindingSource1.DataSource = DataTable1
                Me.Visible = False
            Else
                Me.Visible = True
                Setting_DataSource()
                Setting_Labels()
            End If

        Catch ex As Exception
            MsgBox(ex.ToString(), MsgBoxStyle.Critical, "PageNavigatorPager.Setting")
        End Try
    End Sub

#Region "Setting"
    Public Sub Setting_DataSource()
        Try
            Dim query = From ol In DataTable1 Skip (Page_CurrentIndex - 1) * Page_Size Take Page_Size
            ' If the current page lies past the end, step back to the last page.
            If query.Count = 0 Then
                Page_CurrentIndex = Math.Max(1, Page_Total)
                query = From ol In DataTable1 Skip (Page_CurrentIndex - 1) * Page_Size Take (Page_Size * 2)
            End If

            ' Empty only when DataTable1 has no rows at all; CopyToDataTable throws on an empty
            ' sequence, so the whole table is bound instead.
            If query.Count = 0 Then
                BindingSource1.DataSource = DataTable1
            Else
                Dim DataTable2 As DataTable
                DataTable2 = query.CopyToDataTable
                BindingSource1.DataSource = DataTable2
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "PageNavigatorPager.Setting_DataSource")
        End Try
    End Sub

    Public Sub Setting_Labels()

        Me.SuspendLayout()

        Dim i As Integer
        Dim dif As Integer

        Try
            ' Old labels are copied out before Clear so their handlers and the fonts NewLabel
            ' created for them can be released.
            Dim oldLabels(PanelPager.Controls.Count - 1) As Control
            PanelPager.Controls.CopyTo(oldLabels, 0)
            PanelPager.Controls.Clear()
            For Each oldLabel As Control In oldLabels
                RemoveHandler oldLabel.Click, AddressOf Label_Click
                RemoveHandler oldLabel.Paint, AddressOf Label_Paint
                Dim oldFont As System.Drawing.Font = If(oldLabel.Name.StartsWith("Label_"), oldLabel.Font, Nothing)
                oldLabel.Dispose()
                If oldFont IsNot Nothing Then oldFont.Dispose()
            Next

            ' With more than seven pages the strip is "<", 1, "...", a three-page window, "...",
            ' last, ">", each end piece shown only when not redundant: of 10 pages, page 5 gives <
            ' 1 ... 4 5 6 ... 10 >, and page 3 drops the first "..." because the window starts at
            ' 2.
            If Page_Total <= 7 Then
                For i = 1 To Page_Total Step 1
                    PanelPager.Controls.Add(NewLabel(i, i))
                Next
            Else
                If Me.Page_CurrentIndex > 1 Then PanelPager.Controls.Add(NewLabel("first", "<"))
                If Me.Page_CurrentIndex >= 3 Then PanelPager.Controls.Add(NewLabel(1, 1))
                If Me.Page_CurrentIndex >= 4 Then PanelPager.Controls.Add(NewLabel("p1", "..."))

                ' Shifts the window inward at the edges: page 1 of 10 shows 1 2 3 rather than 0 1
                ' 2, and page 10 shows 8 9 10.
                Dim temp As Integer = 0
                If Me.Page_CurrentIndex - 1 < 1 Then temp = 1
                If Me.Page_CurrentIndex + 1 > Me.Page_Total Then temp = -1
                For i = Page_CurrentIndex - 1 To Page_CurrentIndex + 1 Step 1
                    PanelPager.Controls.Add(NewLabel(i + temp, i + temp))
                Next
                If Page_CurrentIndex <= (Page_Total - 3) Then PanelPager.Controls.Add(NewLabel("p2", "..."))
                If Page_CurrentIndex <= (Page_Total - 2) Then PanelPager.Controls.Add(NewLabel(Page_Total, Page_Total))
                If Page_CurrentIndex < Page_Total Then PanelPager.Controls.Add(NewLabel("last", ">"))
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "PageNavigatorPager.Setting_Labels")
        End Try

        Me.ResumeLayout(False)
    End Sub

    Private Function NewLabel(name As String, txt As String) As Label
        Try
            Dim myLabel As Label
            myLabel = New Label()
            With myLabel
                .AutoSize = True
                .BackColor = System.Drawing.Color.White
                .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                .Cursor = System.Windows.Forms.Cursors.Hand
                .Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
                .Location = New System.Drawing.Point(25, 3)
                .Margin = New System.Windows.Forms.Padding(1)
                .Name = "Label_" & txt
                .Padding = New System.Windows.Forms.Padding(2)
                .Size = New System.Drawing.Size(18, 19)
                .TabIndex = 0
                .Text = txt
            End With

            AddHandler myLabel.Click, AddressOf Label_Click
            AddHandler myLabel.Paint, AddressOf Label_Paint

            ' The current page is found by numeric value, so only number labels can be
            ' highlighted.
            If IsNumeric(txt) AndAlso Me.Page_CurrentIndex = CDbl(txt) Then
                With myLabel
                    .BackColor = System.Drawing.Color.LightGreen
                End With
            End If

            If txt = "..." Then
                With myLabel
                    .BackColor = System.Drawing.Color.Transparent
                End With
            End If

            Return myLabel
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "PageNavigatorPager.NewLabel")
        End Try
        Return Nothing
    End Function
#End Region

#Region "Event"
    Private Sub Label_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs)
        ' Option Strict is off here, so sender is used late-bound; the fixed border set in
        ' NewLabel is swapped for a gray one drawn on each paint.
        sender.BorderStyle = BorderStyle.None
        If sender.text <> "..." Then ControlPaint.DrawBorder(e.Graphics, sender.DisplayRectangle, Color.Gray, ButtonBorderStyle.Solid)
    End Sub
    Private Sub Label_Click(sender As Object, e As System.EventArgs)
        Try
            Dim control As Object = sender
            Dim txt As Object = control.text

            If txt = "<" Then
                Page_CurrentIndex -= 1
                If Page_CurrentIndex < 1 Then Page_CurrentIndex = 1
            ElseIf txt = ">" Then
                Page_CurrentIndex += 1
                If Page_CurrentIndex > Page_Total Then Page_CurrentIndex = Page_Total
            ElseIf txt = "..." Then
                ' Returns before refreshing, so clicking "..." changes nothing.
                Return
            ElseIf IsNumeric(sender.Text) Then
                Page_CurrentIndex = sender.Text
            End If
            ' Setting_Labels disposes every label, the clicked one included, so nothing after
            ' these calls may use sender.
            Setting_DataSource()
            Setting_Labels()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "PageNavigatorPager.Label_Click")
        End Try
    End Sub
#End Region

End Class
