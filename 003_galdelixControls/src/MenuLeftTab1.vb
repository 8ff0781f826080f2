' A left-side menu entry: a button shows the menu's name, picture and connection caption, and the
' current menu's entry also shows a tree of grouping values for the parent FormCatalog's data.
' Load takes the form's DataSet and, for the current menu, starts a worker thread that builds the
' tree. The worker hands each node and each begin/end update to the UI thread through BeginInvoke.
' Each node's Tag is a pair of a filter expression (a DataColumn on top-level nodes) and a filter
' ID. Checking nodes gathers these expressions per filter ID and passes them to the form's
' SetFilter. Option Compare Text makes the string comparisons and Like tests below
' case-insensitive, but Hashtable keys stay case-sensitive.
Option Compare Text
Imports System.Threading
Imports galdelix.Core
Public Class MenuLeftTab1
	''' <summary>
	''' Переопределение класса для использования буферизации прорисовки. Только если используется .DoubleBuffer = true
	''' </summary>
	Protected Overrides ReadOnly Property CreateParams() As CreateParams
		Get
			' &H2000000 is WS_EX_COMPOSITED, so Windows double-buffers this control together with
			' all its child controls, not only its own surface.
			Dim cp As CreateParams = MyBase.CreateParams
			cp.ExStyle = cp.ExStyle Or &H2000000
			Return cp
		End Get
	End Property
	''' <summary>
	''' Filled once in the constructor from MenuInfo; its MenuID is compared with CurrentMenu to
	''' decide whether this entry is expanded.
	''' </summary>
	Public MenuData As Menus
	Private frmCatalog1 As FormCatalog
	Private Dataset1 As DataSet
	''' <summary>
	''' Maps a filter ID to the AND-joined expression built from checked nodes; it is cleared and
	''' rebuilt on every check change.
	''' </summary>
	Private MyFilterSQL As New Hashtable
	Sub New(ByVal MenuID As Integer)
		' This call is required by the designer.
		InitializeComponent()
		' Add any initialization after the InitializeComponent() call.
		Me.DoubleBuffered = True
		' MenuData must be set before anything else, because the name, image, connection tooltip
		' and later the tree thread all read it.
		MenuData = MenuInfo(MenuID)
		Me.MenuOpen.Text = " " & MenuData.MenuName
		' The picture is looked up in the images folder under the application directory; if it is
		' missing, the button simply has no image.
		Dim FileImage As String = My.Application.Info.DirectoryPath & "/images/" & MenuData.Image
		If IO.File.Exists(FileImage) Then
			Me.MenuOpen.Image = Image.FromFile(FileImage).GetThumbnailImage(24, 24, Nothing, IntPtr.Zero)
		End If
		' The tooltip is only set when the menu's ConnectionID resolves to a known connection.
		Dim Connect As ConnectionStrings = ConnectionInfo(MenuData.ConnectionID)
		If Not Connect Is Nothing Then
			ToolTip1.SetToolTip(Me.MenuOpen, Connect.Caption)
		End If
	End Sub
	''' <summary>
	''' Reloads the grid's record source from the form's parameters first, then reruns the load
	''' handler so Dataset1 is re-read and the tree is rebuilt from the new data.
	''' </summary>
	Public Sub RefreshTreeView()
		frmCatalog1 = Me.ParentForm
		frmCatalog1.PageDataGrid1.PageNavigator1.LoadRecordSource(frmCatalog1.Parameters)
		MenuItemCatalog_Load(Nothing, Nothing)
	End Sub
	Public Sub MenuItemCatalog_Load(sender As Object, e As System.EventArgs) Handles MyClass.Load
		' ParentForm is converted implicitly to FormCatalog, so this control must sit on a
		' FormCatalog when it loads.
		frmCatalog1 = Me.ParentForm
        Dataset1 = frmCatalog1.Parameters.DataSet
		' On a load error the message is shown and both the layout and the tree are left as they
		' were.
		If frmCatalog1.Parameters.CurrentError <> "" Then
			MsgBox(frmCatalog1.Parameters.CurrentError)
			Return
		End If

		' Only the entry for the current menu expands to fill the panel and builds its tree; the
		' others shrink to a button docked at the bottom.
		If MenuData.MenuID = CurrentMenu.MenuID Then
			Me.MenuOpen.BackColor = Color.LightBlue
			Me.AutoSize = True
			Me.Dock = DockStyle.Fill
			Me.PanelTreeView.Visible = True
			Dim MyThreadPool As New Thread(AddressOf GetTreeViewNodes)
			' Filter ID 0 in the third slot tells GetTreeViewNodes to use Dataset1, which was just
			' assigned above, and to clear the tree first.
			MyThreadPool.Start(New Integer() {MenuData.MenuID, 0, 0})
		Else
			Me.PanelTreeView.Visible = False
			Me.AutoSize = True
			Me.Dock = DockStyle.Bottom
		End If

	End Sub
	''' <summary>
	''' Adds groups from an extra DataSet under its own filter ID (1 by default), so checks on them
	''' are gathered separately from the main filter 0. Existing nodes are kept because only ID 0
	''' clears the tree.
	''' </summary>
	Public Sub AddNodesFromDataset(MyDataSet As DataSet, Optional FilterID As Integer = 1)
		If MyDataSet Is Nothing Then Exit Sub
		Dim MyThreadPool As New Thread(AddressOf GetTreeViewNodes)
		MyThreadPool.Start(New Object() {MenuData.MenuID, MyDataSet, FilterID})
	End Sub
	Sub MenuOpen_Click(sender As Object, e As EventArgs) Handles MenuOpen.Click
		MyEvents.MenuOpen_Click(MenuData.MenuID)
	End Sub
	Private Delegate Sub SetMessageCallback(ByVal Nodes As TreeNodeCollection, ByVal nd As TreeNode)
	''' <summary>
	''' Called from the worker thread. It posts itself to the UI thread asynchronously, and the
	''' posts run in order, so a parent node is always attached before its children are added.
	''' Errors are swallowed.
	''' </summary>
	Private Sub AddTreeViewNode(ByVal Nodes As TreeNodeCollection, ByVal nd As TreeNode)
		If TreeViewSetting Is Nothing Then Exit Sub
		Try
			If Me.TreeViewSetting.InvokeRequired Then
				Dim d As New SetMessageCallback(AddressOf AddTreeViewNode)
				Me.BeginInvoke(d, New Object() {Nodes, nd})
			Else
				Nodes.Add(nd)
			End If
		Catch ex As Exception

		End Try
	End Sub
	Private Delegate Sub SetMessageUpdate(ByVal IsUpdate As Boolean)
	''' <summary>
	''' True clears the tree and turns on BeginUpdate and the loading image before a full rebuild;
	''' False ends the update and hides the image. Like AddTreeViewNode, it runs on the UI thread.
	''' </summary>
	Private Sub SetTreeView(ByVal IsUpdate As Boolean)
		If TreeViewSetting Is Nothing Then Exit Sub
		Try
			If Me.TreeViewSetting.InvokeRequired Then
				Dim d As New SetMessageUpdate(AddressOf SetTreeView)
				Me.BeginInvoke(d, New Object() {IsUpdate})
			Else
				If IsUpdate Then
					TreeViewSetting.Nodes.Clear()
					TreeViewSetting.Sort()
					TreeViewSetting.BeginUpdate()
					ImageLoading.Visible = True
				Else
					If TreeViewSetting Is Nothing Then Exit Sub
					TreeViewSetting.EndUpdate()
					ImageLoading.Visible = False
				End If
			End If
		Catch ex As Exception

		End Try
	End Sub
	''' <summary>
	''' Params holds the menu ID, the extra DataSet (for filter IDs other than 0) and the filter ID.
	''' For each column in the groupable set it adds one top-level node and, under it, one node per
	''' distinct non-empty value.
	''' </summary>
	Private Sub GetTreeViewNodes(Params As Object)
		Dim MenuID As Integer = Params(0)
		Dim ColumnNames As Hashtable = GetTreeViewColumns(MenuID)
		' GetTreeViewColumns has already reported a failed settings query.
		If ColumnNames Is Nothing Then Exit Sub
        ' Lookup of nodes already created for the current column, keyed by value or by path. It is
        ' cleared per column, so the same value in two columns gives two separate nodes.
        Dim CNames As New Hashtable
		Dim MyFilterID As Integer = Params(2)
		Dim dt1 As DataTable
		If MyFilterID = 0 Then 'Первая строка - из запроса (0)
			If Dataset1 Is Nothing Then Exit Sub
			SetTreeView(True)
			dt1 = Dataset1.Tables(0)
		Else 'Остальные строки - категории из других таблиц (2) и т.д.
			dt1 = Params(1).Tables(0)
			For Each col As DataColumn In dt1.Columns
				' For extra tables, every column is grouped under its own name, also one that the
				' menu's settings already group.
				ColumnNames(col.ColumnName) = col.ColumnName
			Next
		End If
		For Each col As DataColumn In dt1.Columns
			' An empty settings map means every column of the table is grouped.
			If ColumnNames.Contains(col.ColumnName) = True Or ColumnNames.Count = 0 Then
				' ToTable with distinct = True yields each value of the column once.
				Dim DtGroup As DataTable = dt1.DefaultView.ToTable(True, col.ColumnName)
				DtGroup.DefaultView.Sort = col.ColumnName
				 
                CNames.Clear()
                If DtGroup.Rows.Count > 0 Then
                    Dim NodeParent As TreeNode = Nothing
                    For Each row As DataRow In DtGroup.Rows
                        Dim MyValue As String = row.Item(0).ToString & ""
                        If MyValue <> "" Then
                            ' The top-level node is created lazily, so a column whose values are
                            ' all empty or null gets no node. Its text is the display name from
                            ' settings, or the column name itself.
                            If NodeParent Is Nothing Then
                                NodeParent = New TreeNode(If(ColumnNames(col.ColumnName), col.ColumnName))
                                NodeParent.Tag = col
                                NodeParent.Tag = New Object() {NodeParent.Tag, MyFilterID}
                                Call AddTreeViewNode(TreeViewSetting.Nodes, NodeParent)
                                CNames.Clear()
                            End If
                            ' Date columns are recognised by type or by a name starting with
                            ' "дата" or "date". Each value must convert with CDate and becomes a
                            ' year, month and day chain of nodes.
                            If col.DataType Is GetType(Date) Or col.ColumnName.ToLower Like "дата*" Or col.ColumnName.ToLower Like "date*" Then
                                Dim MyDate As Date = CDate(MyValue)
                                Dim dt As Date = MyDate.Date
                                Dim NodeParentDate As TreeNode = NodeParent
                                Dim sFull As String = NodeParent.Text
                                ' sFull is a path such as Root\2021\03 March\05. It lets later
                                ' values reuse the existing year and month nodes and add only the
                                ' missing day.
                                For Each sDate As String In New String() {"yyyy", "MM MMMM", "dd"}
                                    Dim sDatePart As String = dt.ToString(sDate)
                                    sFull &= "\" & sDatePart
                                    If Not CNames.ContainsKey(sFull) Then
                                        Dim nd As New TreeNode(sDatePart)
                                        ' When the value's text has a dash, filters match its text
                                        ' prefix. For "2021-03-05" the prefixes are Left 5
                                        ' "2021-", Left 8 "2021-03-" and Left 10 "2021-03-05",
                                        ' giving [col] LIKE '2021-%' and so on.
                                        If InStr(MyValue, "-") > 0 Then
                                            Select Case sDate
                                                Case "yyyy"
                                                    nd.Tag = String.Format("(([{0}] LIKE '{1}%'))", col.ColumnName, QuoteFilterValue(Microsoft.VisualBasic.Left(MyValue, 5)))
                                                Case "MM MMMM"
                                                    nd.Tag = String.Format("(([{0}] LIKE '{1}%'))", col.ColumnName, QuoteFilterValue(Microsoft.VisualBasic.Left(MyValue, 8)))
                                                Case Else
                                                    nd.Tag = String.Format("(([{0}] LIKE '{1}%'))", col.ColumnName, QuoteFilterValue(Microsoft.VisualBasic.Left(MyValue, 10)))
                                            End Select
                                        Else
                                            ' Otherwise each node filters a half-open range. For 5
                                            ' March 2021 the year node covers 1 Jan 2021 to 1 Jan
                                            ' 2022, the month node 1 Mar to 1 Apr, and the day
                                            ' node one day. The dates are written in the current
                                            ' culture's format.
                                            Dim NewDateY As Date = DateSerial(dt.Year, 1, 1)
                                            Dim NewDateM As Date = DateSerial(dt.Year, dt.Month, 1)
                                            Select Case sDate
                                                Case "yyyy"
                                                    nd.Tag = String.Format("(([{0}] >= '{1}') AND ([{0}] < '{2}'))", col.ColumnName, NewDateY, NewDateY.AddYears(1))
                                                Case "MM MMMM"
                                                    nd.Tag = String.Format("(([{0}] >= '{1}') AND ([{0}] < '{2}'))", col.ColumnName, NewDateM, NewDateM.AddMonths(1))
                                                Case Else
                                                    nd.Tag = String.Format("(([{0}] >= '{1}') AND ([{0}] < '{2}'))", col.ColumnName, dt, dt.AddDays(1))
                                            End Select
                                        End If
                                        nd.Tag = New Object() {nd.Tag, MyFilterID}
                                        Call AddTreeViewNode(NodeParentDate.Nodes, nd)
                                        ' Moving down the chain makes the next part (month, then
                                        ' day) a child of the node just created or found.
                                        NodeParentDate = nd
                                        CNames.Add(sFull, nd)
                                    Else
                                        NodeParentDate = CNames(sFull)
                                    End If
                                Next
                                Continue For
                            End If
                            If Not CNames.ContainsKey(MyValue) Then
                                Dim nd As New TreeNode(MyValue)
                                ' Only these number and boolean types get an equality filter. A
                                ' column of any other non-string, non-date type gets a node with
                                ' no Tag.
                                If col.DataType Is GetType(Integer) Or col.DataType Is GetType(Short) Or col.DataType Is GetType(Long) Or col.DataType Is GetType(Decimal) Or col.DataType Is GetType(Double) Or col.DataType Is GetType(Boolean) Then
                                    ' Number and boolean values go into the filter unquoted, written as the filter
                                    ' reads them (1.5, True).
                                    nd.Tag = String.Format(Globalization.CultureInfo.InvariantCulture, "([{0}] = {1})", col.ColumnName, row.Item(0))
                                    nd.Tag = New Object() {nd.Tag, MyFilterID}
                                ElseIf col.DataType Is GetType(String) Then
                                    ' Category-style values are split into a path when the column
                                    ' name marks a catalog or category, or when the value contains
                                    ' "\", "/", "\\" or "||".
                                    If col.ColumnName.ToLower = "каталог" Or col.ColumnName.ToLower = "category" Or _
                                        MyValue Like "*\*" Or _
                                        MyValue Like "*/*" Or _
                                        MyValue Like "*\\*" Or _
                                        MyValue Like "*||*" Or _
                                        col.ColumnName.ToLower Like "категория*" Or _
                                        col.ColumnName.ToLower = "категория" Then
                                        ' The separator checks run in order and the last match
                                        ' wins, so a value with both "\" and "/" splits on "/".
                                        ' Only "||" switches to Flag 2, where each part is a
                                        ' separate sibling instead of a nested level.
                                        Dim Flag As Int32 = 1
                                        Dim SplitText As String = "\"
                                        If MyValue Like "*\\*" Then SplitText = "\\"
                                        If MyValue Like "*/*" Then SplitText = "/"
                                        If MyValue Like "*||*" Then
                                            SplitText = "||"
                                            Flag = 2 'Раздельно
                                        End If
                                        Dim SplitParam As String = "##"
                                        If SplitText = "||" Then SplitParam = "||"
                                        ' "##" separates several independent paths in one value.
                                        ' In "||" mode the outer split already gives single parts,
                                        ' so the inner split has nothing left to split.
                                        For Each sCat As String In Split(MyValue, SplitParam)
                                            Dim MyValueCat As String = ""
                                            Dim Parent1 As String = NodeParent.Text & "_"
                                            Dim NodePrev As TreeNode = NodeParent
                                            ' With Flag 1 the accumulated path drives both the key
                                            ' and the filter. "Books\Fiction" gives a node Books
                                            ' with Like '%Books%' and, under it, Fiction with Like
                                            ' '%Books\Fiction%'.
                                            For Each TreePart As String In Split(sCat, SplitText)
                                                If Flag = 2 Then
                                                    MyValueCat = TreePart
                                                Else
                                                    MyValueCat &= TreePart
                                                End If
                                                If Not CNames.ContainsKey(Parent1 & MyValueCat) Then
                                                    nd = New TreeNode(TreePart)
                                                    nd.Tag = String.Format("([{0}] Like '%{1}%')", col.ColumnName, QuoteFilterValue(MyValueCat))
                                                    nd.Tag = New Object() {nd.Tag, MyFilterID}
                                                    Call AddTreeViewNode(NodePrev.Nodes, nd)
                                                    If Flag = 1 Then
                                                        NodePrev = nd
                                                    End If
                                                    CNames.Add(Parent1 & MyValueCat, nd)
                                                Else
                                                    NodePrev = CNames(Parent1 & MyValueCat)
                                                End If
                                                ' The separator is appended while the path is
                                                ' shorter than the whole value. For "Books\Fiction"
                                                ' (13 characters), "Books" (5) becomes "Books\", and
                                                ' the full path gets nothing added.
                                                If MyValueCat.Length < MyValue.Length Then MyValueCat &= SplitText
                                            Next
                                        Next
                                        Continue For
                                    Else
                                        ' Plain strings become flat children filtered by
                                        ' substring, so checking "Smith" also matches "Smithson".
                                        ' Keys carry the top-level node's text as a prefix.
                                        Dim Parent1 As String = NodeParent.Text & "_"
                                        Dim MyValueCat As String = MyValue
                                        If Not CNames.ContainsKey(Parent1 & MyValueCat) Then
                                            nd.Tag = String.Format("([{0}] Like '%{1}%')", col.ColumnName, QuoteFilterValue(MyValue))
                                            nd.Tag = New Object() {nd.Tag, MyFilterID}
                                            CNames.Add(Parent1 & MyValueCat, nd)
                                            Call AddTreeViewNode(NodeParent.Nodes, nd)
                                        End If
                                        Continue For
                                    End If
                                End If
                                ' Number and boolean nodes are keyed by the plain value text.
                                Call AddTreeViewNode(NodeParent.Nodes, nd)
                                CNames.Add(MyValue, nd)
                            End If
                        End If
                    Next
                End If
			End If
		Next
		' Ends the update started by SetTreeView(True); it runs for every filter ID, not only 0.
		Call SetTreeView(False)
    End Sub
	''' <summary>
	''' Reads the SET_Columns rows whose GroupID equals the menu's Tag, ordered by Pos. Each row
	''' with IsTreeView set maps ColumnName to DisplayName, falling back to the column name. Returns
	''' Nothing if the query fails, and an empty map if no row qualifies.
	''' </summary>
	Function GetTreeViewColumns(MyMenuID As Integer) As Hashtable
		Dim CNames As New Hashtable
		Dim MyInfo As Menus = MenuInfo(MyMenuID)
		Dim sSQL As String = "SELECT * FROM [SET_Columns] WHERE [GroupID]='" & Replace(MyInfo.Tag, "'", "''") & "' ORDER BY Pos"
		Dim DataSet As DataSet = GetDataset(sSQL, CommandType.Text, 0)
		If DataSet Is Nothing Then
			MsgBox("Проверьте запрос: " & sSQL, MsgBoxStyle.Critical, "MenuLeftTab1.GetTreeViewColumns")
			Return Nothing
		End If
		If DataSet.Tables(0).Rows.Count <> 0 Then
			Try
				' A repeated ColumnName makes Hashtable.Add throw. The error is shown and the
				' columns gathered up to that row are returned.
				For Each r As DataRow In DataSet.Tables(0).Rows
                    If r("IsTreeView") <> 0 Then
                        Dim DisplayName As String = r("DisplayName") & ""
                        If DisplayName = "" Then DisplayName = r("ColumnName")
                        CNames.Add(r("ColumnName"), DisplayName)
                    End If
                Next
			Catch ex As Exception
				MsgBox(ex.ToString, MsgBoxStyle.Critical, "Setting_GridView.Setting")
			End Try
		End If
		Return CNames
	End Function
	''' <summary>
	''' Each Checked change raises AfterCheck, so unchecking the tree rebuilds the form's filter
	''' once per node.
	''' </summary>
	Sub UncheckTreeNode()
		CheckUncheckTreeNode(Me.TreeViewSetting.Nodes, False)
	End Sub
	Sub CheckUncheckTreeNode(trNodeCollection As TreeNodeCollection, isCheck As Boolean)
		For Each trNode As TreeNode In trNodeCollection
			trNode.Checked = isCheck
			If trNode.Nodes.Count > 0 Then
				CheckUncheckTreeNode(trNode.Nodes, isCheck)
			End If
		Next
	End Sub
	''' <summary>
	''' Joins the texts of checked top-level nodes with semicolons, so checking A and C gives "A;C".
	''' </summary>
	Private Sub TreeViewSetting_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim Splitter As String = ""
		Dim SFilter As String = ""
		For Each nd As TreeNode In TreeViewSetting.Nodes
			If nd.Checked Then
				SFilter &= Splitter & nd.Text
				Splitter = ";"
			End If

		Next
	End Sub
	''' <summary>
	''' Rebuilds all filters from scratch on every check. Expressions under one top-level node are
	''' ORed, and the groups of different top-level nodes that share a filter ID are ANDed.
	''' </summary>
	Private Sub TreeView1_AfterCheck(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewSetting.AfterCheck
		Me.Cursor = Cursors.WaitCursor
		If Me.ActiveControl Is Nothing Then
			Me.Cursor = Cursors.Default
			Return
		End If
		' The handler does nothing while the active control is named TreeView1.
		If StrComp(Me.ActiveControl.Name, "TreeView1", CompareMethod.Text) = 0 Then
			Me.Cursor = Cursors.Default
			Return
		End If
		Dim frm As FormCatalog
		Dim sFilterMain As String = Nothing
		Dim slike As String = ""
		MyFilterSQL.Clear()
		For Each nd As TreeNode In Me.TreeViewSetting.Nodes
			' The filter ID comes from the top-level node's Tag. The top-level node's own check is
			' never used, because only its children are passed on.
			Dim FilterID As Integer = nd.Tag(1)
			If Not MyFilterSQL.ContainsKey(FilterID) Then
				MyFilterSQL.Add(FilterID, "")
				slike = ""
			End If
			Dim sFilter As String = GetFilterTreeView(nd.Nodes, FilterID)
			If sFilter <> "" Then
				' slike is reset when a new filter ID first appears. This line restores " AND "
				' when a later node adds to an ID that already has text, for example roots with
				' IDs 0, 1, 0.
				If slike = "" And MyFilterSQL(FilterID) <> "" And sFilter <> "" Then slike = " AND "
				MyFilterSQL(FilterID) &= slike & sFilter
				slike = " AND "
			End If
		Next
		frm = Me.ParentForm
        ' Filter 0 is passed as the main filter, or Nothing when no top-level node has that ID;
        ' the whole map goes along too.
        If MyFilterSQL.ContainsKey(0) Then
            sFilterMain = MyFilterSQL(0)
        Else
            sFilterMain = Nothing
        End If
        frm.SetFilter(sFilterMain, MyFilterSQL)
		Me.Cursor = Cursors.Default
	End Sub
	''' <summary>
	''' Walks the nodes recursively, ORing the Tag expressions of checked nodes whose filter ID
	''' matches with the results of their children, and wraps the total in parentheses. Checking a
	''' year and also a day under it gives both terms, and the year term already covers the day.
	''' </summary>
	Private Function GetFilterTreeView(ByVal Nodes As TreeNodeCollection, MyFilterID As Integer) As String
		GetFilterTreeView = ""
		Try
			Dim sFilter As String = Nothing
			Dim splitter As String = ""
			For Each nd As TreeNode In Nodes
				If nd.Checked Then
					Dim Combine As String = nd.Tag(0)
					Dim FilterID As String = nd.Tag(1)
					If Combine <> "" AndAlso FilterID = MyFilterID Then
						If splitter = "" And sFilter <> "" And Combine <> "" Then splitter = " OR "
						sFilter = sFilter & splitter & Combine
						splitter = " OR "
					End If
				End If
				If nd.Nodes.Count > 0 Then
					Dim sFilterChild As String = GetFilterTreeView(nd.Nodes, MyFilterID)
					If sFilterChild <> "" Then
						If splitter = "" And sFilter <> "" And sFilterChild <> "" Then splitter = " OR "
						sFilter = sFilter & splitter & sFilterChild
					End If
				End If
			Next
			If sFilter <> "" Then
                GetFilterTreeView = "(" & sFilter & ")"
            Else
                GetFilterTreeView = ""
            End If
		Catch ex As Exception
			' After an error the message is shown and the function returns the empty string set at
			' its start.
			MsgBox(ex.Message, MsgBoxStyle.Critical, "MenuLeftTab1.GetFilterTreeView")

		End Try
	End Function
	''' <summary>
	''' Doubles single quotes so a value stays one literal inside a filter string: O'Brien becomes
	''' O''Brien. Nothing yields an empty string.
	''' </summary>
	Private Shared Function QuoteFilterValue(ByVal Value As String) As String
		If Value Is Nothing Then Return ""
		Return Value.Replace("'", "''")
	End Function
	''' <summary>
	''' Follows Parent links up to the top-level node that holds the column and filter ID.
	''' </summary>
	Private Function GetRootTreeView(Node As TreeNode) As TreeNode
		While Node.Parent IsNot Nothing
			Node = Node.Parent
		End While
		GetRootTreeView = Node
	End Function
End Class
