' Runs the SQL snippets of the current script and writes their results back into named shapes
' inside the rich-text script, with one result tab page per snippet. ExecuteSequential picks the
' next command whose SqlCommandRunStatus entry is False, selects it in ScriptsOnForm and hands it
' to ExecuteSqlCommands. It then calls itself again unless RunSingleStep is set;
' ExecuteSqlCommands with no argument instead walks every stored snippet of the document.
' SqlCommandList, SqlCommandRunStatus, SqlCommandHasError and SqlForm are indexed in parallel by
' command position, and TabControlPages maps tab page names to their result controls. FillResults
' pushes each page's grid, error log and chart into shapes through the FillTextBox methods, while
' the remaining handlers adjust tab headers and ribbon layout.
Imports System.ComponentModel
Imports System.Runtime.InteropServices.Marshal
Imports ADODB
Imports System.Data.OleDb
Imports System.IO
Imports System.Runtime.InteropServices
Imports ConnectionStringDialog
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Its SplitterPosition follows the first ribbon: 20 while RibbonControl1 is minimized, 120
    ''' while it is shown.
    ''' </summary>
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl

    ''' <summary>
    ''' With an empty argument, runs every stored snippet of CurrentDocument from the one selected
    ''' in ScriptsOnForm onward and refreshes every result shape. With a non-empty argument, runs
    ''' only the command at ScriptsOnForm's selected index, and only if it has not run yet. In that
    ''' case the text executed is SqlCommandList(check), so the argument only chooses the branch.
    ''' </summary>
    Private Sub ExecuteSqlCommands(Optional strSql As String = "")

        ' i is the position of the current row in the sorted view and the index into
        ' SqlCommandList, SqlCommandRunStatus and SqlCommandHasError, so the rows are expected in
        ' the same order as those lists.
        Dim i As Integer = 0
        Dim BookMark As Bookmark
        Dim j As Integer
        Dim document As Document = SqlScript.Document
        Dim check As Integer
        Dim FoundGridPage As Boolean = False
        Dim cnt As Integer
        Dim TabPage As String
        Dim startPoint As Integer = 0
        Dim indx As Integer = 0
        Dim IntCount As Integer = 0
        ' Cleared on each call so that only page replacements made during this run are copied back
        ' into TabControlPages.
        UpdatedTabControlPages.Clear()
        If strSql = "" Then
            Try

                Dim AdapterSD As New DataManagerOne.TellanoDataSetTableAdapters.ScriptDefinitionTableAdapter
                Dim ScriptDefinitionDataTable As New TellanoDataSet.ScriptDefinitionDataTable
                AdapterSD.Fill(ScriptDefinitionDataTable)
                Dim dv As DataView
                dv = New DataView(ScriptDefinitionDataTable)
                ' Only rows of the current document, ordered by Id; this order is what i counts
                ' through.
                dv.RowFilter = "DokId=" & CurrentDocument.DokId
                dv.Sort = "Id ASC"

                For Each drv As DataRowView In dv

                    ' Rows whose SnippetName has no bookmark in the script are passed over but
                    ' still advance i at the end of the loop.
                    If document.Bookmarks(drv("SnippetName").ToString) IsNot Nothing AndAlso drv("SnippetName") = document.Bookmarks(drv("SnippetName").ToString).Name Then
                        BookMark = document.Bookmarks(drv("SnippetName").ToString)
                        _CurrentExecutedSnippet = BookMark.Name

                        ' Snippets listed before the selected entry are skipped, and i is advanced
                        ' here because Continue For bypasses the increment at the loop end. A name
                        ' not found in the list returns -1, which is also skipped whenever an item
                        ' is selected.
                        If ScriptsOnForm.FindStringExact(_CurrentExecutedSnippet) < ScriptsOnForm.SelectedIndex Then
                            i = i + 1
                            Continue For
                        End If

                        For Each item As KeyValuePair(Of String, DataManagerOne.DataTabControl) In TabControlPages
                            ' IntCount is raised before use, so the pages read are TabPages(1)
                            ' through TabPages(n) for n entries in TabControlPages. Page 0 is
                            ' never compared, and TabPages needs at least n+1 pages. IntCount is
                            ' reset to 0 after each row.
                            IntCount = IntCount + 1
                            Dim tp As DevExpress.XtraTab.XtraTabPage = XtraTabControl1.TabPages(IntCount)
                            Dim ctr As DataTabControl = TabControlPages(tp.Name)
                            ' A page belongs to the snippet when its control's SnippetName1 text
                            ' equals the bookmark name; every matching page is updated, not only
                            ' the first.
                            If ctr.SnippetName1.Text = _CurrentExecutedSnippet Then
                                FoundGridPage = True
                                UpdateGrid(tp, SqlCommandList(i).ToString, _CurrentExecutedSnippet)
                            End If
                        Next

                        ' Replacements gathered in UpdatedTabControlPages are written back only
                        ' after the loop over TabControlPages has finished, so that dictionary is
                        ' not changed while being enumerated.
                        For Each item As KeyValuePair(Of String, DataManagerOne.DataTabControl) In UpdatedTabControlPages
                            TabControlPages(item.Key) = UpdatedTabControlPages(item.Key)
                        Next

                        ' If no page showed this snippet, a new page is created for its results;
                        ' otherwise the flag is reset for the next row.
                        If FoundGridPage = False Then
                            CreateNewTabPage(SqlCommandList(i).ToString, "Main")
                        Else
                            FoundGridPage = False
                        End If

                        IntCount = 0
                        ' Marked as run before the error check, so answering No leaves it marked
                        ' and the loop goes on to the next snippet.
                        SqlCommandRunStatus(i) = True
                        'Check If command has ERROR
                        If SqlCommandHasError(i) = True Then
                            Dim result As MsgBoxResult = MsgBox(AppDb.GetText(MainLanguage, 5018), MsgBoxStyle.YesNo, "SQL Error")
                            If result = MsgBoxResult.Yes Then
                                SqlCommandRunStatus(i) = False
                                RunException = True
                                ' Leaving here still runs the Finally block, so the results
                                ' gathered so far are written into the document.
                                Exit Sub
                            End If
                        End If

                    End If
                    i = i + 1

                Next

            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                ' Runs on normal completion, early exit and exception alike, refreshing the shapes
                ' of every tab page.
                FillResults()
            End Try
        Else
            ' Looks for the index of the command selected in ScriptsOnForm whose bookmark name
            ' matches and that has not run yet. If no index qualifies, check keeps its initial 0.
            For i = 0 To SqlCommandList.Count - 1
                Dim Value As String = ScriptsOnForm.SelectedValue.ToString

                BookMark = document.Bookmarks(Value)
                If BookMark.Name = Value And SqlCommandRunStatus(i) = False And ScriptsOnForm.SelectedIndex = i Then
                    check = i
                    _CurrentExecutedSnippet = BookMark.Name
                    Exit For

                End If
            Next
            Try
                ' Tested again because check may still be its default 0 rather than a match.
                If SqlCommandRunStatus(check) = False Then
                    TabPage = ""

                    For Each item As KeyValuePair(Of String, DataManagerOne.DataTabControl) In TabControlPages
                        IntCount = IntCount + 1
                        Dim tp As DevExpress.XtraTab.XtraTabPage = XtraTabControl1.TabPages(IntCount)
                        Dim ctr As DataTabControl = TabControlPages(tp.Name)
                        If ctr.SnippetName1.Text = _CurrentExecutedSnippet Then
                            FoundGridPage = True
                            UpdateGrid(tp, SqlCommandList(check).ToString, _CurrentExecutedSnippet)
                            ' The name of the last matching page is kept so that FillResults below
                            ' refreshes only that page's shapes.
                            TabPage = tp.Name
                        End If
                    Next

                    For Each item As KeyValuePair(Of String, DataManagerOne.DataTabControl) In UpdatedTabControlPages
                        TabControlPages(item.Key) = UpdatedTabControlPages(item.Key)
                    Next

                    If FoundGridPage = False Then
                        ' CreateNewTabPage returns the new page's name, which is used the same
                        ' way.
                        TabPage = CreateNewTabPage(SqlCommandList(check).ToString, "Main")
                    Else
                        FoundGridPage = False
                    End If
                    IntCount = 0

                    FillResults(TabPage)

                End If

                'Don't turn SingleStep off again, if you push the Stepbutton again it will continue 
                'with the program execution until the program is finished.

                If RunSingleStep = False Then SqlCommandRunStatus(check) = True
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' With RunSelection at 0 or above, runs the command at that list position. With RunSelection
    ''' at -1, takes the first command not yet run. Example: statuses True, False, False give
    ''' CurrentSelectedSQL = 1 through the Exit For at index 1. Once the last status is True, the
    ''' first pass leaves the Sub whatever the earlier statuses are, which ends the sequence.
    ''' </summary>
    Private Sub ExecuteSequential(Optional ByVal RunSelection As Integer = -1, Optional ByVal RunSingleSql As Integer = -1)

        Dim check As Integer
        Dim BookMark As Bookmark
        Dim Document As Document = SqlScript.Document
        Dim [Single] As Boolean = False
        Dim j As Integer = 0

        Dim CurrentSelectedSQL As Integer = 0

        Dim Value As String
        Dim frm As VariableFormDesigner.MoveYourControls.Form1
        Try

            'For RunSelected Event
            If RunSelection >= 0 Then
                For j = 0 To SqlCommandList.Count - 1
                    ' With RunSingleSql at -1, every command is marked as run. After the selected
                    ' one, the recursive call at the end then finds the last command done and
                    ' stops.
                    If RunSingleSql = -1 Then SqlCommandRunStatus(j) = True
                    'This reads out the RunSelected sql from the ListBox(Which is the pressed listitem), keep the rest
                    If j = RunSelection Then
                        CurrentSelectedSQL = j
                        ' An already-run command runs again only if the user answers Yes. On No it
                        ' stays marked, and ExecuteSqlCommands will not execute it.
                        If SqlCommandRunStatus(j) = True Then
                            Dim result As MsgBoxResult = MsgBox(Replace(AppDb.GetText(MainLanguage, 5020), "{Replace}", ScriptsOnForm.GetItemValue(RunSelection).ToString), MsgBoxStyle.YesNo, AppDb.GetText(MainLanguage, 5019))
                            If result = MsgBoxResult.Yes Then
                                SqlCommandRunStatus(j) = False
                            End If
                        End If
                    End If
                Next
            Else
                For j = 0 To SqlCommandList.Count - 1
                    'RunStatus is false
                    If SqlCommandRunStatus(j) = False Then
                        'Remember the first SqlCommand that haven't been executed in this run
                        CurrentSelectedSQL = j
                        'As long as status of the sql is False, and the Status of the last sql is False too, 
                        'then continue searching
                        If Not SqlCommandRunStatus(SqlCommandList.Count - 1) = True Then
                            Exit For
                        End If
                    End If
                    'will end this sub 
                    'is look through the rest of the run list to see if there is more sql's to run
                    If SqlCommandRunStatus(SqlCommandList.Count - 1) = True Then
                        Exit Sub
                    End If
                Next

            End If


            ' The item value is used as the bookmark name of the snippet in the script.
            Value = ScriptsOnForm.GetItemValue(CurrentSelectedSQL).ToString
            BookMark = Document.Bookmarks(Value)

            _CurrentExecutedSnippet = BookMark.Name
            'This Event will be reset when ExecuteSql is called from the button events at the bottom of this call.
            If RunException = True Then Exit Sub
            ' A command with a stored form definition opens that form in run mode with the
            ' document's connection settings instead. This call then returns without executing the
            ' command or changing its run status.
            If Not SqlForm(CurrentSelectedSQL) = "" Then

                frm = New VariableFormDesigner.MoveYourControls.Form1

                frm.IsEditMode = False
                frm.ConnectionProvider = CurrentDocument.ConnectionProvider
                frm.ConnectionString = CurrentDocument.ConnectionString
                frm.Show()
                frm.SetForm(SqlForm(CurrentSelectedSQL))
                ' Handlers are attached after SetForm, so events raised during SetForm itself
                ' reach neither handler.
                AddHandler frm.EnterPressed, AddressOf CustomFormEnterPressed
                AddHandler frm.QueryPressed, AddressOf CustomFormQueryPressed

                Return

            Else

                ' Selecting the entry first is required, because the single-command branch of
                ' ExecuteSqlCommands matches on ScriptsOnForm's SelectedIndex and SelectedValue.
                ' The non-empty text sends the call to that branch.
                ScriptsOnForm.SelectedIndex = CurrentSelectedSQL
                ExecuteSqlCommands(SqlCommandList(CurrentSelectedSQL))

                ' Set here as well, because ExecuteSqlCommands leaves the status False in
                ' single-step mode.
                SqlCommandRunStatus(CurrentSelectedSQL) = True
                If SqlCommandHasError(CurrentSelectedSQL) = True Then
                    Dim result As MsgBoxResult = MsgBox(AppDb.GetText(MainLanguage, 5021), MsgBoxStyle.YesNo, "SQL Error")
                    If result = MsgBoxResult.Yes Then
                        SqlCommandRunStatus(CurrentSelectedSQL) = False
                        RunException = True
                        Exit Sub
                    End If
                End If
                'Run sql if RunSingleStep = false by the
                If RunSingleStep = False Then
                    ' Each recursive call runs one command, so call depth grows with the number of
                    ' commands run in one go.
                    ExecuteSequential()
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the results of the page named TabPage, or of every page when it is empty, into shapes
    ''' named by a prefix plus the page caption. Example: a page captioned Orders feeds
    ''' Table_Orders, DbLog_Orders and Chart_Orders. Each is filled only if that shape exists and
    ''' the page name contains GridPage_.
    ''' </summary>
    Public Sub FillResults(Optional TabPage As String = "")
        Dim document As Document = SqlScript.Document
        Dim gridstate As Boolean
        For Each itm In XtraTabControl1.TabPages
            Dim textTab As DevExpress.XtraTab.XtraTabPage = CType(itm, DevExpress.XtraTab.XtraTabPage)
            If textTab.Name = TabPage Or TabPage = "" Then
                gridstate = False
                ' The shape collection is read once per page and reused for all three name
                ' searches.
                Dim shapes As DevExpress.XtraRichEdit.API.Native.ShapeCollection = DirectCast(document, SubDocument).GetShapes(DirectCast(document, SubDocument).Range)
                For Each sh As Shape In shapes
                    If sh.Name = "Table_" + textTab.Text Then
                        gridstate = True
                    End If
                Next

                ' InStr gives 1-based positions, so > 0 means GridPage_ appears anywhere in the
                ' name. TabControlPages is keyed by page Name, while shapes are matched on page
                ' Text.
                If InStr(textTab.Name, "GridPage_") > 0 And gridstate = True Then
                    Dim dx As DataTabControl = TabControlPages(textTab.Name)
                    Dim CurrentText As String = textTab.Text
                    Dim shapeName As String = "Table_" + CurrentText
                    FillTextBoxTable(DirectCast(dx.DataTable, DataTable), (DirectCast(SqlScript.Document, SubDocument)).GetShapes(DirectCast(SqlScript.Document, SubDocument).Range)(shapeName), dx.GridControl1)
                End If


                gridstate = False
                For Each sh As Shape In shapes
                    If sh.Name = "DbLog_" + textTab.Text Then
                        gridstate = True
                    End If
                Next

                If InStr(textTab.Name, "GridPage_") > 0 And gridstate = True Then
                    Dim dx As DataTabControl = TabControlPages(textTab.Name)
                    Dim CurrentText As String = textTab.Text
                    Dim shapeName As String = "DbLog_" + CurrentText
                    FillTextBoxDbLog(DirectCast(dx.ErrorLog, ArrayList), (DirectCast(SqlScript.Document, SubDocument).GetShapes(DirectCast(SqlScript.Document, SubDocument).Range)(shapeName)))
                End If

                gridstate = False
                For Each sh As Shape In shapes
                    If sh.Name = "Chart_" + textTab.Text Then
                        gridstate = True
                    End If
                Next

                If InStr(textTab.Name, "GridPage_") > 0 And gridstate = True Then
                    Dim dx As DataTabControl = TabControlPages(textTab.Name)
                    Dim CurrentText As String = textTab.Text
                    Dim shapeName As String = "Chart_" + CurrentText
                    Dim ImgChart As System.Drawing.Image = Nothing
                    ' The snapshot is taken before ChartImage is read. If the image is Nothing,
                    ' FillTextBoxImage returns early and the shape keeps its old content.
                    dx.ChartSnapshot()
                    ImgChart = dx.ChartImage
                    FillTextBoxImage(ImgChart, (DirectCast(SqlScript.Document, SubDocument).GetShapes(DirectCast(SqlScript.Document, SubDocument).Range)(shapeName)))
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Replaces the shape's content with a timestamped status. An empty log gets a green outline
    ''' and " --&gt; OK". Otherwise the shape gets a red outline, " --&gt; ERR" at the start and a
    ''' one-column table with one more row than there are entries.
    ''' </summary>
    Public Sub FillTextBoxDbLog(ByVal DataSource As ArrayList, ByVal TextBox As Shape)

        Dim ErrorLogs As ArrayList = DataSource
        Dim sh As Shape = TextBox
        sh.TextBox.Document.Delete(sh.TextBox.Document.Range)

        If ErrorLogs.Count = 0 Then
            sh.Line.Color = Color.Green
            sh.TextBox.Document.InsertText(sh.TextBox.Document.Range.Start, Now + " --> OK")
            Exit Sub
        End If

        sh.Line.Color = Color.Red

        Dim Point As DevExpress.XtraRichEdit.API.Native.DocumentPosition = sh.TextBox.Document.CreatePosition(1)
        ' The loop fills rows 1 to Count with each entry's ToString, leaving row 0 unwritten.
        ' Example: three entries give a four-row table with the entries in rows 1, 2 and 3.
        sh.TextBox.Document.InsertTable(Point, ErrorLogs.Count + 1, 1)
        sh.TextBox.Document.Tables.Item(sh.TextBox.Document.Tables.Count - 1).Style.FontName = "Arial"
        Dim j As Integer = 0
        Dim step2 As Integer = 0
        Dim Cell As TableCell = sh.TextBox.Document.Tables.Item(0).Cell(step2, 0)
        ' The timestamp is inserted at the start of the text box document, ahead of the table
        ' content.
        sh.TextBox.Document.InsertText(sh.TextBox.Document.Range.Start, Now + " --> ERR")

        For Each itm In ErrorLogs
            step2 = step2 + 1
            Cell = sh.TextBox.Document.Tables.Item(0).Cell(step2, 0)
            sh.TextBox.Document.InsertText(Cell.Range.Start, itm.ToString)
        Next
    End Sub

    ''' <summary>
    ''' Replaces the shape's content with an HTML export of Grid, not of DataSource, which is only
    ''' tested for Nothing. FillResults passes the page's GridControl1 here, and Grid is
    ''' dereferenced without a check.
    ''' </summary>
    Public Sub FillTextBoxTable(ByVal DataSource As DataTable, ByVal TextBox As Shape, Optional Grid As DevExpress.XtraGrid.GridControl = Nothing)

        Dim d1 As DataTable = DataSource
        Dim s As Shape = TextBox

        Dim ms As MemoryStream = New MemoryStream
        Dim point As DevExpress.XtraRichEdit.API.Native.DocumentPosition = s.TextBox.Document.CreatePosition(1)

        If IsNothing(d1) Then Exit Sub

        s.TextBox.Document.Delete(s.TextBox.Document.Range)
        Dim text As String

        Try
            ' The caption is the shape name from character 6 onward with underscores turned to
            ' spaces. Since "Table_" has six characters, "Table_My_Orders" gives " My Orders" with
            ' a leading space.
            Grid.MainView.ViewCaption = Replace(Mid(s.Name, 6, Len(s.Name)), "_", " ")

            Grid.ExportToHtml(ms)
            ' Rewound so the reader starts at the first byte written by the export.
            ms.Seek(0L, SeekOrigin.Begin)

            Dim sr As New StreamReader(ms)
            text = sr.ReadToEnd()

        Finally
            ' Closing in Finally also covers a failed export; text is used only after the Try
            ' completes.
            ms.Close()
        End Try

        s.TextBox.Document.InsertHtmlText(point, text)

    End Sub

    ''' <summary>
    ''' Replaces the shape's content with the image scaled to a fixed fraction of the shape size,
    ''' ignoring the image's own proportions. Example: a shape 680 high and 650 wide gives a 200 by
    ''' 200 image (680/3.4, 650/3.25). A Nothing image leaves the shape as it was.
    ''' </summary>
    Public Sub FillTextBoxImage(ByVal ChartImage As System.Drawing.Image, ByVal Textbox As Shape)

        Dim image As System.Drawing.Image = ChartImage
        Dim sh As Shape = Textbox
        If IsNothing(ChartImage) Then Exit Sub
        sh.TextBox.Document.Delete(sh.TextBox.Document.Range)

        Dim point As DevExpress.XtraRichEdit.API.Native.DocumentPosition = sh.TextBox.Document.CreatePosition(1)
        Dim size As New System.Drawing.Size
        ' Both dimensions are overwritten next, so the copied image size has no effect on the
        ' result.
        size = image.Size
        size.Height = CInt(sh.Size.Height / 3.4)
        size.Width = CInt(sh.Size.Width / 3.25)
        image = ResizeImage(image, size, False)

        sh.TextBox.Document.InsertImage(point, image)

    End Sub

    ''' <summary>
    ''' Draws the image into a new bitmap of the target size with bicubic interpolation; the input
    ''' is not changed and the caller owns the result. With preserveAspectRatio, the smaller of the
    ''' two ratios is used so the result fits inside size. Example: 400 by 200 into 100 by 100 gives
    ''' ratios 0.25 and 0.5, so 100 by 50. A width or height that computes to 0 makes the Bitmap
    ''' constructor throw.
    ''' </summary>
    Public Shared Function ResizeImage(ByVal image As Image, ByVal size As Size, Optional ByVal preserveAspectRatio As Boolean = True) As Image
        Dim newWidth As Integer
        Dim newHeight As Integer
        If preserveAspectRatio Then
            Dim originalWidth As Integer = image.Width
            Dim originalHeight As Integer = image.Height
            Dim percentWidth As Single = CType(size.Width, Single) / CType(originalWidth, Single)
            Dim percentHeight As Single = CType(size.Height, Single) / CType(originalHeight, Single)
            Dim percent As Single = If(percentHeight < percentWidth, percentHeight, percentWidth)
            newWidth = CType((originalWidth * percent), Integer)
            newHeight = CType((originalHeight * percent), Integer)
        Else
            newWidth = size.Width
            newHeight = size.Height
        End If
        Dim newImage As Image = New Bitmap(newWidth, newHeight)
        Using graphicsHandle As Graphics = Graphics.FromImage(newImage)
            graphicsHandle.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            graphicsHandle.DrawImage(image, 0, 0, newWidth, newHeight)
        End Using
        Return newImage
    End Function

    ''' <summary>
    ''' Removes one result page and its entries in DataGridViews and TabControlPages, which are
    ''' keyed by page Name. A TabPageItem above 0 picks the page, and -1 (the default) picks the
    ''' last one. Nothing happens when only one page exists, or for index 0 or below -1, so page 0
    ''' is never removed.
    ''' </summary>
    Private Sub RemoveTab(Optional ByRef TabPageItem As Integer = -1)
        Dim TabPageCount As Integer = XtraTabControl1.TabPages.Count
        Dim TabPageCreated As Integer = Me.DataGridViews.Count

        If TabPageCount > 1 Then

            If TabPageItem > 0 Then
                ' The dictionary entries are removed first because their keys are read from the
                ' page before it is removed.
                Me.DataGridViews.Remove(XtraTabControl1.TabPages.Item(TabPageItem).Name)
                Me.TabControlPages.Remove(XtraTabControl1.TabPages.Item(TabPageItem).Name)
                XtraTabControl1.TabPages.Remove(XtraTabControl1.TabPages.Item(TabPageItem))
            ElseIf TabPageItem = -1 Then
                Me.DataGridViews.Remove(XtraTabControl1.TabPages.Item(TabPageCount - 1).Name)
                Me.TabControlPages.Remove(XtraTabControl1.TabPages.Item(TabPageCount - 1).Name)
                XtraTabControl1.TabPages.Remove(XtraTabControl1.TabPages.Item(TabPageCount - 1))
            End If

        End If
    End Sub

    Private Sub SetTabTop_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SetTabTop.ItemClick
        ' Errors from changing the header location are ignored, here and in the three handlers
        ' below.
        Try
            XtraTabControl1.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Top
        Catch ex As Exception

        End Try
    End Sub
    Private Sub SetTabLeft_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SetTabLeft.ItemClick
        Try
            XtraTabControl1.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Left
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SetTabRight_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SetTabRight.ItemClick
        Try
            XtraTabControl1.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Right
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SetTabBottom_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SetTabBottom.ItemClick
        Try
            XtraTabControl1.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Bottom
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Double-click toggles the ribbon. The splitter values must match those in
    ''' RibbonControl1_MinimizedChanged, which sets the same values whenever Minimized changes, so
    ''' both places must be edited together.
    ''' </summary>
    Private Sub RibbonControl1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RibbonControl1.DoubleClick
        Try
            If Not RibbonControl1.Minimized Then
                RibbonControl1.Minimized = True
                SplitContainerControl1.SplitterPosition = 20
            ElseIf RibbonControl1.Minimized = True Then
                RibbonControl1.Minimized = False
                SplitContainerControl1.SplitterPosition = 120
            End If

        Catch ex As Exception

        End Try
    End Sub
    Private Sub RibbonControl2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RibbonControl2.DoubleClick
        Try
            If Not RibbonControl2.Minimized Then
                RibbonControl2.Minimized = True
            ElseIf RibbonControl2.Minimized = True Then
                RibbonControl2.Minimized = False
            End If

        Catch ex As Exception

        End Try
    End Sub
    Private Sub RibbonControl1_MinimizedChanged(sender As Object, e As EventArgs) Handles RibbonControl1.MinimizedChanged

        If RibbonControl1.Minimized Then
            SplitContainerControl1.SplitterPosition = 20
        Else
            SplitContainerControl1.SplitterPosition = 120
        End If

    End Sub

    ''' <summary>
    ''' Same rule for the second ribbon and SplitContainerControl2, with 110 instead of 120 when the
    ''' ribbon is shown.
    ''' </summary>
    Private Sub RibbonControl2_MinimizedChanged(sender As Object, e As EventArgs) Handles RibbonControl2.MinimizedChanged

        If RibbonControl2.Minimized Then
            SplitContainerControl2.SplitterPosition = 20
        Else
            SplitContainerControl2.SplitterPosition = 110
        End If

    End Sub

    Private Sub BarLinkDatabases_ItemDoubleClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

        ' Shown modally; the call returns only when the dialog closes.
        CreateConnectionStringRecord.ShowDialog()

    End Sub

    Private Sub conString_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

        ' The clicked bar item's Description is taken as the connection string.
        _ConnectionString = e.Item.Description

    End Sub

End Class
