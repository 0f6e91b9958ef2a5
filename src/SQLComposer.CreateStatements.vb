' Drives a three-level tree of database objects and turns node names into SQL text written into a
' rich edit control. Toolbar handlers expand, collapse, reload and search the tree. A check
' handler pushes a node's checked state down to its descendants. Double-clicking a node, and the
' two create commands, build text from node names shaped by the ConnectionMode string and hand it
' to ComposerBox through the clipboard. The SELECT and INSERT builders read only checked
' third-level nodes, so checking a parent selects everything beneath it.
Partial Public Class SQLComposer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Target editor for all generated text; text goes in at its caret or replaces its selection.
    ''' </summary>
    Friend WithEvents ComposerBox As DevExpress.XtraRichEdit.RichEditControl

    ''' <summary>
    ''' Only root nodes are iterated, and each has level 0, so every root is expanded;
    ''' TreeNode.Expand opens just that node and leaves deeper levels as they were.
    ''' </summary>
    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpandTree.Click
        For Each node As TreeNode In SQLObjectTree.Nodes
            If node.Level < 2 Then node.Expand()
        Next
    End Sub
    ''' <summary>
    ''' Unlike the expand button, this closes nodes at every depth.
    ''' </summary>
    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CollapsTree.Click
        SQLObjectTree.CollapseAll()
    End Sub
    ''' <summary>
    ''' TreeIsInitialized stays false while dboTree rebuilds the tree and becomes true only after it
    ''' returns, so anything reading the flag during the rebuild sees an unfinished tree.
    ''' </summary>
    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReloadTree.Click
        TreeIsInitialized = False
        dboTree()
        TreeIsInitialized = True
    End Sub
    ''' <summary>
    ''' Runs a case-insensitive substring search of strSearch.Text against the nodes on all three
    ''' levels. Matches are drawn red on yellow and kept open; other nodes get default colors and
    ''' are collapsed. Each node is expanded before its test and collapsed afterwards unless it
    ''' matched. A node is tested before its children, so a matching child reopens its
    ''' just-collapsed parent. On Error Resume Next skips a failing statement instead of stopping
    ''' the walk.
    ''' </summary>
    Private Sub SearchTree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchTree.Click
        Dim ChildNode As TreeNode
        Dim Childtext As String
        Dim ParentNode As TreeNode
        Dim ParentText As String
        ' ColorFound applies to one node only: it is reset after each collapse decision, so one
        ' match never keeps a sibling open.
        Dim ColorFound As Boolean = False
        On Error Resume Next
        Dim NodeText As String
        For Each ParentNode In SQLObjectTree.Nodes
            NodeText = ParentNode.Text
            If ParentNode.Level = 0 And Not ParentNode.IsExpanded Then
                ParentNode.Expand()
            End If

            'Kolla om det är rätt Database.
            If LCase(InStr(NodeText, LCase(strSearch.Text), CompareMethod.Text)) > 0 Then
                ParentNode.Expand()
                ParentNode.ForeColor = Color.Red
                ParentNode.BackColor = Color.Yellow
                ColorFound = True
            Else
                ParentNode.ForeColor = Color.Black
                ParentNode.BackColor = Color.Transparent
            End If
            ' A root whose own text misses is collapsed here, before its children are tested; a
            ' matching child then reopens it with ParentNode.Expand.
            If Not ColorFound Then ParentNode.Collapse()
            ColorFound = False

            ' Indexing back into SQLObjectTree.Nodes yields ParentNode's own child collection.
            For Each ChildNode In SQLObjectTree.Nodes(ParentNode.Index).Nodes
                Childtext = ChildNode.Text
                If ChildNode.Level = 1 And Not ChildNode.IsExpanded Then
                    ChildNode.Expand()
                End If

                'Kolla om det är rätt Catagory.
                If LCase(InStr(Childtext, LCase(strSearch.Text), CompareMethod.Text)) > 0 Then
                    ChildNode.ForeColor = Color.Red
                    ChildNode.BackColor = Color.Yellow
                    ColorFound = True
                    ParentNode.Expand()
                Else
                    ChildNode.ForeColor = Color.Black
                    ChildNode.BackColor = Color.Transparent
                End If
                ' The same collapse-then-reopen order applies one level down: a matching
                ' third-level node expands this node again.
                If Not ColorFound Then ChildNode.Collapse()
                ColorFound = False
                For Each SubModC1 As TreeNode In SQLObjectTree.Nodes(ParentNode.Index).Nodes(ChildNode.Index).Nodes
                    ParentText = SubModC1.Text
                    If SubModC1.Level = 2 And Not SubModC1.IsExpanded Then
                        SubModC1.Expand()
                    End If

                    'Kolla om det är rätt item.
                    If LCase(InStr(ParentText, LCase(strSearch.Text), CompareMethod.Text)) > 0 Then
                        SubModC1.ForeColor = Color.Red
                        SubModC1.BackColor = Color.Yellow
                        ColorFound = True
                        ChildNode.Expand()
                    Else
                        SubModC1.ForeColor = Color.Black
                        SubModC1.BackColor = Color.Transparent
                    End If
                    If Not ColorFound Then SubModC1.Collapse()
                    ColorFound = False
                Next
            Next
        Next
    End Sub
    ''' <summary>
    ''' Sets Checked on every descendant, depth first. Each assignment raises AfterCheck with Action
    ''' Unknown, which node_AfterCheck ignores, so this recursion alone walks the subtree.
    ''' </summary>
    Private Sub CheckAllChildNodes(ByVal treeNode As TreeNode, ByVal nodeChecked As Boolean)
        Dim node As TreeNode
        For Each node In treeNode.Nodes
            node.Checked = nodeChecked
            If node.Nodes.Count > 0 Then
                ' If the current node has child nodes, call the CheckAllChildsNodes method recursively.
                Me.CheckAllChildNodes(node, nodeChecked)
            End If
        Next node
    End Sub

    ''' <summary>
    ''' Reacts only to checks made by mouse or keyboard. Without the Action test, every assignment
    ''' made in CheckAllChildNodes would restart the propagation from that node and walk its subtree
    ''' again.
    ''' </summary>
    Private Sub node_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles SQLObjectTree.AfterCheck
        If e.Action <> TreeViewAction.Unknown Then
            If e.Node.Nodes.Count > 0 Then
                ' Calls the CheckAllChildNodes method, passing in the current 
                ' Checked value of the TreeNode whose checked state changed. 
                Me.CheckAllChildNodes(e.Node, e.Node.Checked)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds a name from the selected node and pastes it at the composer's selection. Level 0
    ''' gives the lowercased name with a leading space. At level 1, Native or OleDb mode gives
    ''' parent.dbo.node, so database Sales and table Orders give Sales.dbo.Orders, while MySql and
    ''' Oracle give the bare name. Level 2 joins the parent text to the lowercased name, so Orders
    ''' and Id give Orders.id. An unknown mode keeps the lowercased name plus a trailing space.
    ''' </summary>
    Private Sub SQLObjectTree_DoubleClick(sender As System.Object, e As System.EventArgs) Handles SQLObjectTree.DoubleClick
        Try

            Dim insertPosition As Integer
            Dim str As String = LCase(SQLObjectTree.SelectedNode.Text)
            str = str & " "

            If SQLObjectTree.SelectedNode.Level = 0 Then
                If ConnectionMode = "Native" Then
                    str = " " & Trim(str) & ""
                ElseIf ConnectionMode = "OleDb" Then
                    str = " " & Trim(str) & ""
                ElseIf ConnectionMode = "MySql" Then
                    str = " " & Trim(str) & ""
                ElseIf ConnectionMode = "Oracle" Then
                    str = " " & Trim(str) & ""
                End If
            ElseIf SQLObjectTree.SelectedNode.Level = 1 Then
                If ConnectionMode = "Native" Then
                    str = "" & Trim(SQLObjectTree.SelectedNode.Parent.Text) & ".dbo." & Trim(SQLObjectTree.SelectedNode.Text) & ""
                ElseIf ConnectionMode = "OleDb" Then
                    str = "" & Trim(SQLObjectTree.SelectedNode.Parent.Text) & ".dbo." & Trim(SQLObjectTree.SelectedNode.Text) & ""
                ElseIf ConnectionMode = "MySql" Then
                    str = "" & Trim(SQLObjectTree.SelectedNode.Text) & ""
                ElseIf ConnectionMode = "Oracle" Then
                    str = "" & Trim(SQLObjectTree.SelectedNode.Text) & ""
                End If
            ElseIf SQLObjectTree.SelectedNode.Level = 2 Then
                If ConnectionMode = "Native" Then
                    str = "" & Trim(SQLObjectTree.SelectedNode.Parent.Text) & "." & Trim(str) & ""
                ElseIf ConnectionMode = "OleDb" Then
                    str = "" & Trim(SQLObjectTree.SelectedNode.Parent.Text) & "." & Trim(str) & ""
                ElseIf ConnectionMode = "MySql" Then
                    str = "" & Trim(SQLObjectTree.SelectedNode.Parent.Text) & "." & Trim(str) & ""
                ElseIf ConnectionMode = "Oracle" Then
                    str = "" & Trim(SQLObjectTree.SelectedNode.Parent.Text) & "." & Trim(str) & ""
                End If
            End If

            insertPosition = Me.ComposerBox.Document.Selection.Start.ToInt
            ' The text travels through the clipboard: it is set, pasted over the selection, and
            ' then cleared, so the clipboard is empty afterward.
            Clipboard.Clear()
            Clipboard.SetText(str.ToString, TextDataFormat.Text)
            Me.ComposerBox.Paste()
            Clipboard.Clear()
            Me.ComposerBox.Focus()
        Catch ex As Exception
            ' Any failure, such as SelectedNode being Nothing when no node is selected, is passed
            ' to LogWriter.WriteRow with the failing method and the full exception text instead of
            ' reaching the user.
            Call LogWriter.WriteRow(ex.TargetSite.ToString(), ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Shows or hides the tree's checkboxes and switches the button image to ok when they are shown
    ''' and nok when hidden.
    ''' </summary>
    Private Sub ToggleCheckboxes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToggleCheckboxes.Click
        If Me.SQLObjectTree.CheckBoxes = False Then
            Me.SQLObjectTree.CheckBoxes = True : Me.ToggleCheckboxes.Image = My.Resources.ok
        Else
            Me.SQLObjectTree.CheckBoxes = False : Me.ToggleCheckboxes.Image = My.Resources.nok
        End If
    End Sub
    ''' <summary>
    ''' Builds one SELECT per table from the checked third-level nodes. It gathers their FullPath
    ''' strings in tree order, groups them by database and table, then writes one statement per
    ''' group. Only level-2 nodes with Checked set contribute; checking an upper node counts only
    ''' through CheckAllChildNodes marking its descendants.
    ''' </summary>
    Private Sub ItemCreateSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemCreateSelect.Click
        Dim NodeArray As New ArrayList
        On Error Resume Next
        Dim ChildNode As TreeNode
        Dim Childtext As String
        Dim ParentNode As TreeNode
        Dim ParentText As String
        For Each ParentNode In SQLObjectTree.Nodes
            ParentText = ParentNode.Text
            Dim ParentNodeChecked As Boolean = False
            If ParentNode.Level = 0 And ParentNode.Checked = True Then
                ParentNodeChecked = True
            End If
            For Each ChildNode In SQLObjectTree.Nodes(ParentNode.Index).Nodes
                Childtext = ChildNode.Text
                Dim ChildNodeChecked As Boolean = False
                If ChildNode.Level = 1 And ChildNode.Checked = True Then
                    ChildNodeChecked = True
                End If
                For Each SubModC1 As TreeNode In SQLObjectTree.Nodes(ParentNode.Index).Nodes(ChildNode.Index).Nodes
                    ParentText = SubModC1.Text
                    If SubModC1.Level = 2 And SubModC1.Checked = True Then
                        ' FullPath joins the node texts with the tree's PathSeparator. The later
                        ' Split on a backslash expects that default separator and gives database,
                        ' table and column at indexes 0, 1 and 2.
                        NodeArray.Add(SubModC1.FullPath)
                    End If
                Next
            Next
        Next
        Dim sortedList As New ArrayList
        Dim dboList As New ArrayList
        Dim catList As New ArrayList
        Dim Dbo As String = ""
        Dim prevCat As String = ""
        Dim currCat As String = ""
        Dim statement As String = ""
        ' Columns are gathered in tree order, so the columns of one table sit next to each other.
        ' A table name is added only when it or its database differs from the one before.
        ' sortedList keeps the database at the same index as its table in dboList.
        For Each s In NodeArray
            Dim NodeInfo As String = CType(s, String)
            Dim TempArr() As String = NodeInfo.Split("\"c)
            Dbo = TempArr(0).ToString
            If TempArr(0).ToString & "\" & TempArr(1).ToString <> prevCat Then
                sortedList.Add(TempArr(0).ToString)
                dboList.Add(TempArr(1).ToString)
            End If
            prevCat = TempArr(0).ToString & "\" & TempArr(1).ToString
        Next
        ' catIndex follows the position in dboList, so sortedList(catIndex) is the database of the
        ' current table; each matching path is collected as Table.Column.
        Dim catIndex As Integer = -1
        For Each cat In dboList
            catIndex += 1
            For Each s In NodeArray
                Dim NodeInfo As String = CType(s, String)
                Dim TempArr() As String = NodeInfo.Split("\"c)
                Dbo = TempArr(0).ToString
                currCat = TempArr(1).ToString
                ' Matching on both database and table keeps same-named tables in different
                ' databases apart. For paths Sales\Orders\Id, Sales\Orders\Date and
                ' Sales\Items\Sku, dboList is Orders, Items, and the first pass yields Orders.Id
                ' and Orders.Date.
                If currCat = cat AndAlso Dbo = sortedList(catIndex) Then
                    catList.Add("" & TempArr(1).ToString & "." & TempArr(2).ToString & "")
                End If
            Next
            statement = ""
            ' Only Native mode switches database, with a USE line ended by a carriage return.
            If ConnectionMode = "Native" Then
                statement = "USE " & sortedList(catIndex) & "" & vbCr
            End If

            statement = statement & "SELECT "
            For Each col In catList
                statement = statement & col & ","
            Next
            ' Drops the trailing comma. catList is never empty here, because every table in
            ' dboList came from at least one checked path. For the example above in Native mode
            ' the result is USE Sales, then SELECT Orders.Id,Orders.Date FROM Sales.dbo.Orders.
            statement = Mid(statement, 1, Len(statement) - 1)
            ' Table qualification follows the double-click rules: Native adds .dbo., OleDb uses
            ' database.table, and MySql and Oracle use the bare table name.
            If ConnectionMode = "Native" Then
                statement = statement & " FROM " & "" & sortedList(catIndex) & ".dbo." & cat & ""
            ElseIf ConnectionMode = "OleDb" Then
                statement = statement & " FROM " & "" & sortedList(catIndex) & "." & cat & ""
            ElseIf ConnectionMode = "MySql" Then
                statement = statement & " FROM " & "" & cat & ""
            ElseIf ConnectionMode = "Oracle" Then
                statement = statement & " FROM " & "" & cat & ""
            End If
            ' The carriage returns around each statement keep consecutive statements apart in the
            ' editor.
            statement = vbCr & statement & vbCr & vbCr
            Clipboard.Clear()
            Clipboard.SetText(statement, TextDataFormat.Text)
            ' With no selection the text is inserted directly at the caret; with a selection the
            ' clipboard copy is pasted over it. Either way the clipboard is left holding the last
            ' statement.
            If ComposerBox.Document.Selection.Length = 0 Then
                ComposerBox.Document.InsertText(ComposerBox.Document.CaretPosition, statement)
            Else
                Me.ComposerBox.Paste()
            End If
            ' Cleared so the next table starts with an empty column list.
            catList.Clear()
        Next

    End Sub
    ''' <summary>
    ''' Builds one parameterized INSERT per table from the checked third-level nodes, using the same
    ''' collection and grouping as the SELECT builder.
    ''' </summary>
    Private Sub ItemCreateInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemCreateInsert.Click
        Dim NodeArray As New ArrayList
        On Error Resume Next
        Dim ChildNode As TreeNode
        Dim Childtext As String
        Dim ParentNode As TreeNode
        Dim ParentText As String
        For Each ParentNode In SQLObjectTree.Nodes
            ParentText = ParentNode.Text
            Dim ParentNodeChecked As Boolean = False
            If ParentNode.Level = 0 And ParentNode.Checked = True Then
                ParentNodeChecked = True
            End If
            For Each ChildNode In SQLObjectTree.Nodes(ParentNode.Index).Nodes
                Childtext = ChildNode.Text
                Dim ChildNodeChecked As Boolean = False
                If ChildNode.Level = 1 And ChildNode.Checked = True Then
                    ChildNodeChecked = True
                End If
                For Each SubModC1 As TreeNode In SQLObjectTree.Nodes(ParentNode.Index).Nodes(ChildNode.Index).Nodes
                    ParentText = SubModC1.Text
                    If SubModC1.Level = 2 And SubModC1.Checked = True Then
                        NodeArray.Add(SubModC1.FullPath)
                    End If
                Next
            Next
        Next
        Dim sortedList As New ArrayList
        Dim dboList As New ArrayList
        Dim catList As New ArrayList
        Dim Dbo As String = ""
        Dim prevCat As String = ""
        Dim currCat As String = ""
        Dim statement As String = ""
        ' A new table entry starts whenever database\table changes from the previous path, and its
        ' database is stored at the same index in sortedList.
        For Each s In NodeArray
            Dim NodeInfo As String = CType(s, String)
            Dim TempArr() As String = NodeInfo.Split("\"c)
            Dbo = TempArr(0).ToString
            If TempArr(0).ToString & "\" & TempArr(1).ToString <> prevCat Then
                sortedList.Add(TempArr(0).ToString)
                dboList.Add(TempArr(1).ToString)
            End If
            prevCat = TempArr(0).ToString & "\" & TempArr(1).ToString
        Next
        Dim catIndex As Integer = -1
        For Each cat In dboList
            catIndex += 1
            For Each s In NodeArray
                Dim NodeInfo As String = CType(s, String)
                Dim TempArr() As String = NodeInfo.Split("\"c)
                Dbo = TempArr(0).ToString
                currCat = TempArr(1).ToString
                ' Columns are matched on both database and table, as in the SELECT builder.
                If currCat = cat AndAlso Dbo = sortedList(catIndex) Then
                    catList.Add("" & TempArr(1).ToString & "." & TempArr(2).ToString & "")
                End If
            Next
            statement = ""
            If ConnectionMode = "Native" Then
                statement = "USE " & sortedList(catIndex) & "" & vbCr
            End If

            ' The INTO target is qualified per mode exactly as the FROM clause is in the SELECT
            ' builder.
            statement = statement & "INSERT "
            If ConnectionMode = "Native" Then
                statement = statement & " INTO " & "" & sortedList(catIndex) & ".dbo." & cat & " ("
            ElseIf ConnectionMode = "OleDb" Then
                statement = statement & " INTO " & "" & sortedList(catIndex) & "." & cat & " ("
            ElseIf ConnectionMode = "MySql" Then
                statement = statement & " INTO " & "" & cat & " ("
            ElseIf ConnectionMode = "Oracle" Then
                statement = statement & " INTO " & "" & cat & " ("
            End If
            For Each col In catList
                statement = statement & col & ", "
            Next
            ' Removes the trailing comma and space left by the loop; the same trim follows the
            ' placeholder list. For Sales\Orders\Id and Sales\Orders\Date in Native mode the text
            ' reads INTO Sales.dbo.Orders (Orders.Id, Orders.Date) VALUES (@Orders_Id,
            ' @Orders_Date).
            statement = Mid(statement, 1, Len(statement) - 2)
            statement = statement & ") VALUES ("
            For Each col In catList
                ' Placeholders reuse the qualified column text with the dot replaced. For example,
                ' Orders.Id becomes @Orders_Id.
                statement = statement & "@" & Replace(col, ".", "_") & ", "
            Next
            statement = Mid(statement, 1, Len(statement) - 2)
            statement = statement & ")"
            ' Framing and insertion work as in the SELECT builder, and the clipboard again keeps
            ' the last statement.
            statement = vbCr & statement & vbCr & vbCr
            Clipboard.Clear()
            Clipboard.SetText(statement, TextDataFormat.Text)
            If ComposerBox.Document.Selection.Length = 0 Then
                ComposerBox.Document.InsertText(ComposerBox.Document.CaretPosition, statement)
            Else
                Me.ComposerBox.Paste()
            End If
            ' Reset so the next table's column list starts empty.
            catList.Clear()
        Next
    End Sub
End Class
