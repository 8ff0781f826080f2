''' <summary>
''' Builds a search dialog from a DataGridView's visible columns, pairing a caption label with an
''' input control for each column, then turns those inputs into a filter string. CreateObject must
''' run before the form is shown, since it stores the grid and fills TableLayoutPanel2, which the
''' Find handler reads. Text inputs are checked on validation against their column's value type, and
''' Find is disabled while any error remains. Find stores the result in Filter and closes; Cancel
''' closes leaving Filter as CreateObject reset it, empty.
''' </summary>
Public Class FormCatalogFind

    Private _Filter As String

    Public Property Filter() As String
        Get
            Return _Filter
        End Get
        Set(ByVal value As String)
            _Filter = value
        End Set
    End Property

    Dim gv As DataGridView
    ''' <summary>
    ''' Resets Filter and counts the visible columns. It then lays them out in one label/input
    ''' column pair, or in two pairs once there are more than max_length of them, with kol rows per
    ''' pair.
    ''' </summary>
    Sub CreateObject(ByVal g As DataGridView)
        gv = g
        Me.Filter = ""

        Dim kol, i, max_length, j As Integer
        max_length = 20
        kol = 0
        j = 0
        For Each col As DataGridViewColumn In g.Columns
            If col.Visible Then
                j += 1
            End If
        Next
        If j > max_length Then
            ' Assigning j / 2 to an Integer rounds half to even, so 21 columns gives 10 and the
            ' check below raises it to 11. 23 columns gives 12 directly, leaving 12 rows on the
            ' left and 11 on the right.
            kol = j / 2
            If kol * 2 < j Then
                kol += 1
            End If
            Me.TableLayoutPanel2.ColumnCount = 4
            Me.TableLayoutPanel2.ColumnStyles.Add(New ColumnStyle(System.Windows.Forms.SizeType.Percent, 50))
            Me.TableLayoutPanel2.ColumnStyles.Add(New ColumnStyle())
            Me.TableLayoutPanel2.ColumnStyles.Add(New ColumnStyle(System.Windows.Forms.SizeType.Percent, 50))
            Me.TableLayoutPanel2.ColumnStyles.Add(New ColumnStyle())
        Else
            kol = j
            Me.TableLayoutPanel2.ColumnCount = 2
            Me.TableLayoutPanel2.ColumnStyles.Add(New ColumnStyle(System.Windows.Forms.SizeType.Percent, 100))
            Me.TableLayoutPanel2.ColumnStyles.Add(New ColumnStyle())
        End If
        Me.TableLayoutPanel2.RowCount = kol
        For i = 0 To kol - 1
            Me.TableLayoutPanel2.RowStyles.Add(New RowStyle())
        Next
        j = 0
        Dim dx As Integer = 0
        For Each col As DataGridViewColumn In g.Columns
            If col.Visible Then
                ' After kol inputs in the left pair, rows restart at 0 in table columns 2 and 3.
                If kol = j Then
                    j = 0
                    dx = 2
                End If
                Dim Label As New System.Windows.Forms.Label
                Label.Name = "lbl" & col.Name
                Label.Tag = col.HeaderText
                Label.Text = Core.Fill.GetWord(col.Name, col.HeaderText) & ":"
                Label.Dock = System.Windows.Forms.DockStyle.Fill
                Label.AutoSize = True
                Label.TextAlign = Drawing.ContentAlignment.MiddleRight
                Me.TableLayoutPanel2.Controls.Add(Label, dx, j)

                ' Every input keeps its grid column in Tag, which TextValidated reads to pick the
                ' type check.
                If col.ValueType Is GetType(Boolean) Then
                    Dim cBox As New System.Windows.Forms.CheckBox
                    cBox.Name = "cbox" & col.HeaderText
                    cBox.Tag = col
                    Me.TableLayoutPanel2.Controls.Add(cBox, dx + 1, j)
                ElseIf col.ValueType Is GetType(Date) Then
                    Dim dt As New DateTimePicker
                    ' The date picker starts unchecked, so no date is chosen until the user ticks
                    ' it.
                    dt.ShowCheckBox = True
                    dt.Checked = False
                    dt.Name = "cbox" & col.HeaderText
                    dt.Dock = DockStyle.Fill
                    dt.Tag = col
                    Me.TableLayoutPanel2.Controls.Add(dt, dx + 1, j)
                Else
                    Dim txt As New System.Windows.Forms.TextBox
                    txt.Name = "cbox" & col.HeaderText
                    txt.Tag = col
                    txt.Dock = System.Windows.Forms.DockStyle.Fill
                    txt.MinimumSize = New Size(250, 0)
                    ' Only text boxes get validation, because check boxes and date pickers cannot
                    ' hold text of the wrong type.
                    AddHandler txt.Validated, AddressOf TextValidated
                    Me.TableLayoutPanel2.Controls.Add(txt, dx + 1, j)
                End If

                j += 1
            End If
        Next
    End Sub

    Private Sub ButFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButFind.Click
        ' Validate raises validation on the focused input, so text edited just before clicking
        ' goes through TextValidated before the filter is built.
        Me.Validate()
        Me.Filter = FilterCode.GetFilterByForm(gv, Me.TableLayoutPanel2.Controls)
        Me.Close()
    End Sub

    Private Sub ButCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButCancel.Click
        Me.Close()
    End Sub

    Private Sub TextValidated(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dColumn As DataGridViewColumn
        ' sender is late-bound here; this handler is attached only to text boxes whose Tag holds a
        ' column.
        dColumn = TryCast(sender.Tag, DataGridViewColumn)
        Dim Text As String = sender.Text

        Dim strID As String = String.Empty

        If Text.Length > 0 Then
            ' Only Integer and Date columns are checked. Empty text, or text for any other type,
            ' leaves strID empty, which clears this input's error.
            If dColumn.ValueType Is GetType(Integer) Then
                If Not IsNumeric(Text) Then
                    strID = String.Format("Введите число вместо строки '{0}' в поле '{1}'", Text, sender.Tag.Name.ToString)
                End If
            ElseIf dColumn.ValueType Is GetType(Date) Then
                If Not IsDate(Text) Then
                    strID = String.Format("Введите дату вместо строки '{0}' в поле '{1}'", Text, sender.Tag.Name.ToString)
                End If
            ElseIf dColumn.ValueType Is GetType(String) Then
            End If
        End If

        Me.ErrorProvider1.SetError(sender, strID)
        ' Find stays disabled while any input still has a non-empty message.
        For Each c As Control In Me.TableLayoutPanel2.Controls
            ' Once strID is non-empty it is no longer overwritten. LabelError therefore shows the
            ' current input's message, or else the first other stored error found.
            If strID.Length <= 0 Then strID = Me.ErrorProvider1.GetError(c)
        Next
        Me.ButFind.Enabled = (strID.Length <= 0)
        Me.LabelError.Text = strID
        Me.LabelError.Visible = Not Me.ButFind.Enabled
    End Sub
End Class
