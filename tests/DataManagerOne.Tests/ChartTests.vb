
''' <summary>
''' The chart page of a result tab (column lists, chart types, value labels), its template in
''' ScriptDefinition, copying the chart, its snapshot in the document's Chart_ box, print preview.
''' </summary>
Public Class ChartTests
    ''' <summary>
    ''' Two columns give the chart lists exactly "Table - Name" and "Table - Qty", so index 0 is
    ''' Name and index 1 is Qty.
    ''' </summary>
    Const Sql = "SELECT Name, Qty FROM Fruit ORDER BY Id"

    ''' <summary>As the user does on the chart page: X = Name, series = Qty, chart type Line, value labels on.</summary>
    Private Shared Sub Configure(tab As DataTabControl)
        tab.SelectX.SetSelected(0, True)
        tab.SelectSeries.Items(1).CheckState = CheckState.Checked
        ' Index 17 is the entry that AssertConfigured expects to read back as "Line".
        tab.ChartType.SelectedIndex = 17
        ' OnClick is protected on Control, so it is called through reflection to raise the Click a
        ' user's click on the list would raise after the index has been set.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(tab.ChartType, {EventArgs.Empty})
        tab.CheckShowLabels.Checked = True
    End Sub

    Private Shared Sub AssertConfigured(tab As DataTabControl)
        ' There is exactly one series. Its DataSource must be the tab's own DataTable instance.
        Dim s = Assert.Single(tab.ChartControl1.Series)
        Assert.Equal("Table.Qty", s.Name)
        Assert.Equal("Name", s.ArgumentDataMember)
        Assert.Equal("Qty", s.ValueDataMembers(0))
        Assert.Same(tab.DataTable, s.DataSource)
        Assert.Equal(DefaultBoolean.True, s.LabelsVisibility)
        Assert.Equal("Line", tab.ChartType.GetItemText(tab.ChartType.SelectedIndex))
    End Sub

    ''' <summary>
    ''' The optional hook runs after the script is created but before it runs, so a test can act on
    ''' the form before the result tab exists.
    ''' </summary>
    Private Shared Function NewRun(m As MainForm, Optional beforeRun As Action = Nothing, Optional seen As List(Of String) = Nothing) As DataTabControl
        If seen Is Nothing Then seen = New List(Of String)
        ResultGridTests.NewScript(m, Sql, seen)
        beforeRun?.Invoke()
        Dim tab = ResultGridTests.Run(m, seen)
        ' Page 3 of the result tab is the chart page, as the preview titles in the print test
        ' confirm.
        ResultGridTests.Show(m, tab, 3)
        Return tab
    End Function

    <Fact>
    Public Sub ChartPageListsColumnsAndDrawsTheCheckedSeries()
        Dim m = ResultGridTests.Main()
        Dim tab = NewRun(m)
        Assert.Equal({"Table - Name", "Table - Qty"}, tab.SelectX.Items.Cast(Of Object).Select(Function(o) CStr(o)).ToArray())
        Assert.Equal({"Table - Name", "Table - Qty"}, Enumerable.Range(0, tab.SelectSeries.ItemCount).Select(Function(i) tab.SelectSeries.GetItemText(i)).ToArray())
        ' The count is checked again after the rerun below, showing that the chart types are not
        ' added a second time.
        Assert.Equal(57, tab.ChartType.ItemCount)
        Assert.Empty(tab.ChartControl1.Series)
        Configure(tab)
        AssertConfigured(tab)
        tab.CheckShowLabels.Checked = False
        Assert.Equal(DefaultBoolean.False, Assert.Single(tab.ChartControl1.Series).LabelsVisibility)
        ' A rerun from the definition page lists each chart type once.
        ResultGridTests.Show(m, tab, 0)
        tab.RunExecuteSql.PerformClick()
        Assert.Equal(57, tab.ChartType.ItemCount)
    End Sub

    <Fact>
    Public Sub ChartTemplateIsStoredAndRestoredOnTheNextRun()
        Dim m = ResultGridTests.Main()
        Dim tab = NewRun(m)
        ' The snippet name is read first because it keys the ScriptDefinition row queried below.
        Dim snippet = tab.SnippetName1.Text
        Configure(tab)
        tab.StoreChartTemplate.PerformClick()
        ' The column name is concatenated into the SQL, so only the fixed names below are passed.
        Dim stored = Function(col As String) CStr(TestDatabase.Scalar("SELECT " & col & " FROM ScriptDefinition WHERE SnippetName = @p0", snippet))
        Assert.Equal("Line", stored("ChartType"))
        Assert.Equal("Table - Name", stored("ChartX"))
        Assert.Equal("Table - Qty", stored("ChartY"))
        ' The label setting is stored as the string "1".
        Assert.Equal("1", stored("ChartWithValueLabels"))
        Assert.Contains("ViewType=""Line""", stored("ChartSettings"))
        ' Running the script again replaces the tab; the new chart page comes back as stored.
        Dim page = tab.Parent.Name
        ' The run replaces the tab. Looking up the same page name returns the new tab, which must
        ' come back configured as stored.
        ResultGridTests.Run(m, New List(Of String))
        Dim again = m.TabControlPages(page)
        Assert.NotSame(tab, again)
        Assert.Equal(0, again.SelectX.SelectedIndex)
        Assert.Equal(CheckState.Checked, again.SelectSeries.Items(1).CheckState)
        Assert.True(again.CheckShowLabels.Checked)
        AssertConfigured(again)
    End Sub

    <Fact>
    Public Sub CopyChartPutsItsImageOnTheClipboard()
        Dim m = ResultGridTests.Main()
        Dim tab = NewRun(m)
        Configure(tab)
        ' Clearing first means ContainsImage can only be true because of the copy.
        Clipboard.Clear()
        Using a As New DialogAnswerer
            tab.CaptureChart.PerformClick()
            Assert.Empty(a.Seen)
        End Using
        ' (Mono's clipboard reports the image but cannot hand it back.)
        Assert.True(Clipboard.ContainsImage())
    End Sub

    <Fact>
    Public Sub RunWritesTheChartSnapshotIntoTheChartBox()
        Dim m = ResultGridTests.Main()
        Dim snippet = "", seen As New List(Of String)
        ' The hook adds the chart box before the run, answers its question with Yes, and merges
        ' the dialogs it saw into the list that NewRun passes on.
        Dim tab = NewRun(m, seen:=seen, beforeRun:=Sub()
                                ' The selected snippet's name is captured because the box is named
                                ' "Chart_" followed by it.
                                snippet = CStr(m.ScriptsOnForm.SelectedValue)
                                Using a As New DialogAnswerer
                                    a.Answer = Function(f)
                                                   f.DialogResult = DialogResult.Yes
                                                   Return True
                                               End Function
                                    m.AddChart.PerformClick()
                                    seen.AddRange(a.Seen)
                                End Using
                            End Sub)
        Dim box = m.SqlScript.Document.GetShapes(m.SqlScript.Document.Range)("Chart_" & snippet)
        Assert.NotNull(box)
        ' The box's placeholder text gave way to the picture of the chart (kept with the document).
        Assert.Equal("", box.TextBox.Document.GetText(box.TextBox.Document.Range).Trim())
        ' Takes the text after the \dmodoc control word from the RTF. The payload is base64, and
        ' its decoded form must contain the picture's own encoded data, showing the snapshot is
        ' kept in the document.
        Dim stored = System.Text.RegularExpressions.Regex.Match(m.SqlScript.RtfText, "\\dmodoc ([^}]*)\}").Groups(1).Value
        Assert.Contains("iVBORw0KGgo", System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(stored)))
        Assert.NotNull(tab.ChartImage)
    End Sub

    <Fact>
    Public Sub PrintPreviewShowsTheSelectedPageOfTheResultTab()
        Dim m = ResultGridTests.Main()
        Dim tab = NewRun(m)
        Configure(tab)
        ' Pages 1 to 3 each open exactly one preview, titled after the control on that page.
        For Each page In {1, 2, 3}
            ResultGridTests.Show(m, tab, page)
            Dim pages = 0
            Using a As New DialogAnswerer
                a.Answer = Function(f)
                               pages = ResultGridTests.Find(Of PictureBox)(f).Count()
                               Return True
                           End Function
                m.btnPrintSelectedGrid.PerformClick()
                ' The expected title depends on the page: 3 gives Chart, 1 gives GridControl1 and
                ' 2 gives GridControl2. For example, page 2 expects "Print Preview -
                ' GridControl2|Form".
                Assert.Equal({If(page = 3, "Print Preview - Chart|Form", If(page = 1, "Print Preview - GridControl1|Form", "Print Preview - GridControl2|Form"))}, a.Seen)
            End Using
            ' The preview must hold at least one PictureBox.
            Assert.True(pages >= 1)
        Next
        ' The Definition / Log page has no preview; the script's own tab is no result tab.
        Using a As New DialogAnswerer
            ResultGridTests.Show(m, tab, 0)
            m.btnPrintSelectedGrid.PerformClick()
            Assert.Empty(a.Seen)
            ' Tab 0 of the main tab control is the script's own tab. There the button shows one
            ' message whose title and text come from two text ids.
            m.XtraTabControl1.SelectedTabPageIndex = 0
            m.btnPrintSelectedGrid.PerformClick()
            Assert.Equal({m.AppDb.GetText(1, 5060) & "|" & m.AppDb.GetText(1, 5059)}, a.Seen)
        End Using
    End Sub
End Class
