
''' <summary>
''' Result tabs of snippets run against an SQLSERVER connection (a second database "Shop" on the
''' stand-in): grid and card view, cell edits written back, the log grid, the composer's check query,
''' the application manager.
''' </summary>
Public Class ResultGridTests
    Private Shared _main As MainForm
    ''' <summary>
    ''' Connection string of the Shop database, set by Main and read by Shop, so Shop cannot reach
    ''' that database before Main has run once.
    ''' </summary>
    Friend Shared ShopCs As String

    ''' <summary>The program with a valid licence and a connection "Shop" to a database with table Fruit.</summary>
    Friend Shared Function Main() As MainForm
        ' The cached form is reused only while it is undisposed and is still the project's default
        ' MainForm; otherwise a full restart follows, with a new database and a new saved
        ' connection.
        If _main IsNot Nothing AndAlso Not _main.IsDisposed AndAlso ReferenceEquals(_main, DataManagerOne.My.MyProject.Forms.MainForm) Then Return _main
        _main = TestProgram.Start(1)
        _main.LicenseValid = True
        ' Six hex characters of a new GUID make the name unique for each start, for example
        ' "Shop3f9a1c".
        Dim db = "Shop" & Guid.NewGuid.ToString("N").Substring(0, 6)
        ' The database is created through TestDatabase on the program's own server, because Shop
        ' needs ShopCs, which is built only on the next line.
        TestDatabase.Scalar("CREATE DATABASE " & db)
        ' Only the Initial Catalog value, up to the next semicolon, is swapped, so server and
        ' credentials stay as in the setting: "...;Initial Catalog=X;..." becomes "...;Initial
        ' Catalog=Shop3f9a1c;...". If the setting has no Initial Catalog, the string is unchanged.
        ShopCs = System.Text.RegularExpressions.Regex.Replace(DataManagerOne.My.MySettings.Default.TellanoConnectionString1, "Initial Catalog=[^;]*", "Initial Catalog=" & db)
        Shop("CREATE TABLE Fruit (Id INT PRIMARY KEY, Name NVARCHAR(20), Qty INT)")
        ' The later tests rely on these quantities: Qty > 4 yields Apple (5) and Pear (7), and Qty
        ' < 3 yields Plum (2) only.
        Shop("INSERT INTO Fruit VALUES (1, 'Apple', 5)") : Shop("INSERT INTO Fruit VALUES (2, 'Pear', 7)") : Shop("INSERT INTO Fruit VALUES (3, 'Plum', 2)")
        Using a As New DialogAnswerer
            ' Only the connection dialog is filled in; every other form that appears is answered
            ' True untouched.
            a.Answer = Function(f)
                           Dim r = TryCast(f, CreateConnectionStringRecord)
                           If r IsNot Nothing Then
                               r.txtConnectionName.Text = "Shop" : r.listConnectionEnvironment.SelectedIndex = 4
                               r.listConnectionProvider.SelectedIndex = 0 : r.boxConnectionString.Text = ShopCs
                               ' The connection is tested before it is saved, both from the fields
                               ' set just above.
                               r.btnTestConnection.PerformClick() : r.SaveConnection.PerformClick()
                           End If
                           Return True
                       End Function
            ' The dialog opens inside this click, so the answerer must still be active here.
            _main.NewConnection.PerformClick()
        End Using
        Return _main
    End Function

    ''' <summary>
    ''' Each call opens its own connection. It returns the first column of the first row, or Nothing
    ''' for statements such as UPDATE that return no rows.
    ''' </summary>
    Friend Shared Function Shop(sql As String) As Object
        Using cn As New SqlConnection(ShopCs), cmd As New SqlCommand(sql, cn)
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>New document on connection Shop with one snippet holding sql (written through the composer); returns the snippet name.</summary>
    Friend Shared Function NewScript(m As MainForm, sql As String, seen As List(Of String)) As String
        Using a As New DialogAnswerer
            ' These clicks depend on their order: new document, pick the connection, save under a
            ' title, add the snippet, then write its SQL.
            m.FileNewItem1.PerformClick()
            ' Every item captioned "Shop" on the ribbon's second page is clicked, which selects
            ' the connection for the new document.
            For Each g As DevExpress.XtraBars.Ribbon.RibbonPageGroup In m.RibbonControl1.Pages(1).Groups
                For i = 0 To g.ItemLinks.Count - 1
                    If g.ItemLinks(i).Item.Caption = "Shop" Then g.ItemLinks(i).Item.PerformClick()
                Next
            Next
            m.BarListItem1.ItemIndex = 2 : m.BarListItem1.PerformClick()
            ' The save dialog is taken as the last open QuickSaveForm; Last throws if the click
            ' opened none.
            Dim qs = Application.OpenForms.OfType(Of QuickSaveForm).Last()
            ' The random suffix keeps document titles distinct, because all tests share one main
            ' form.
            qs.Titel1.Text = "Fruit script " & Guid.NewGuid.ToString("N").Substring(0, 4)
            qs.SaveDocument.PerformClick()
            m.AddMark.PerformClick()
            ' The SQL reaches the snippet through the composer's default instance. The text is set
            ' and the form closed, and DoEvents lets pending messages run before the selected
            ' snippet is read.
            Dim composer = DataManagerOne.My.MyProject.Forms.SQLComposer
            composer.ComposerBox.Text = sql
            composer.Close()
            Application.DoEvents()
            ' The dialog texts are passed to the caller, whose asserts print them as failure
            ' messages.
            seen.AddRange(a.Seen)
        End Using
        Return CStr(m.ScriptsOnForm.SelectedValue)
    End Function

    ''' <summary>Runs the whole script (ExecuteSQL) and returns the newest result tab.</summary>
    Friend Shared Function Run(m As MainForm, seen As List(Of String), Optional answer As Func(Of Form, Boolean) = Nothing) As DataTabControl
        Using a As New DialogAnswerer
            ' A given answer function replaces the answerer's default one for this run only.
            If answer IsNot Nothing Then a.Answer = answer
            m.ExecuteSQL.PerformClick()
            Application.DoEvents()
            seen.AddRange(a.Seen)
        End Using
        ' The last value in TabControlPages is taken as the result tab; Nothing when there is
        ' none.
        Return m.TabControlPages.Values.LastOrDefault()
    End Function

    ''' <summary>
    ''' This is a depth-first search that yields each control before its descendants, so
    ''' FirstOrDefault returns the outermost match.
    ''' </summary>
    Friend Shared Iterator Function Find(Of T As Control)(root As Control) As IEnumerable(Of T)
        For Each c As Control In root.Controls
            If TypeOf c Is T Then Yield DirectCast(c, T)
            For Each x In Find(Of T)(c)
                Yield x
            Next
        Next
    End Function

    ''' <summary>Brings the result tab to the front with the given page (1 grid, 2 cards, 3 chart); returns the grid's table.</summary>
    Friend Shared Function Show(m As MainForm, tab As DataTabControl, page As Integer) As DataGridView
        ' CType throws unless the tab's parent is a tab page of the main tab control.
        m.XtraTabControl1.SelectedTabPage = CType(tab.Parent, DevExpress.XtraTab.XtraTabPage)
        tab.SelectedTab = page
        Application.DoEvents()
        ' Returns the first DataGridView anywhere under GridControl1, or Nothing if none has been
        ' built.
        Return Find(Of DataGridView)(tab.GridControl1).FirstOrDefault()
    End Function

    <Fact>
    Public Sub SelectShowsRowsInGridAndCardView()
        Dim m = Main(), seen As New List(Of String)
        Dim snippet = NewScript(m, "SELECT Id, Name, Qty FROM Fruit ORDER BY Id", seen)
        Dim tab = Run(m, seen)
        ' Joining the dialog texts into the message shows what the program reported if no table
        ' came back.
        Assert.True(tab IsNot Nothing AndAlso tab.DataTable IsNot Nothing, String.Join(" / ", seen))
        Assert.Equal(snippet, tab.SnippetName1.Text)
        Assert.True(tab.IsSuccessful, String.Join(" / ", tab.ErrorLog.ToArray()))
        Dim dgv = Show(m, tab, 1)
        Assert.Equal(3, dgv.Rows.Count)
        Assert.Equal("Pear", tab.GridView1.GetRowCellValue(1, "Name"))
        ' Cells(1) is Name because the SELECT lists Id, Name, Qty in that order, and ORDER BY Id
        ' fixes the row order.
        Assert.Equal({"Apple", "Pear", "Plum"}, dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)).ToArray())
        ' The SELECT's success row, in the repository and in the tab's log.
        Assert.Contains(CType(tab.GridControl3.DataSource, DataView).Cast(Of DataRowView), Function(r) CStr(r("LogText")).Trim() = "SELECT Id, Name, Qty FROM Fruit ORDER BY Id" AndAlso CInt(r("ExecutionResultSuccess")) = 1)
        Show(m, tab, 2)
        ' The card view is bound to the very same DataTable instance, so both views show the same
        ' rows.
        Assert.Same(tab.DataTable, tab.GridControl2.DataSource)
        Assert.Equal("Plum", tab.LayoutView1.GetRowCellValue(2, "Name"))
        ' The card view's text boxes are reached through Find, which confirms that the cards
        ' actually render values.
        Assert.Contains("Apple", Find(Of TextBox)(tab.GridControl2).Select(Function(b) b.Text))
    End Sub

    <Fact>
    Public Sub EditingACellWritesItBackToTheDatabaseAlsoAfterARerun()
        Dim m = Main(), seen As New List(Of String)
        Dim snippet = NewScript(m, "SELECT Id, Name, Qty FROM Fruit ORDER BY Id", seen)
        ' ConnectionJobTests.Yes answers the question raised by AddResult. That step creates the
        ' Table_ shape checked further down.
        Using a As New DialogAnswerer With {.Answer = AddressOf ConnectionJobTests.Yes}
            m.AddResult.PerformClick()
        End Using
        Dim tab = Run(m, seen)
        ' Re-run after a change: the current rows in the grid and in the Table_ area, a success in the log.
        Shop("UPDATE Fruit SET Name = 'Medlar' WHERE Id = 3")
        Show(m, tab, 0)
        Dim successes = Function() CType(tab.GridControl3.DataSource, DataView).Cast(Of DataRowView).Count(Function(r) CStr(r("LogText")).Trim() = "SELECT Id, Name, Qty FROM Fruit ORDER BY Id" AndAlso CInt(r("ExecutionResultSuccess")) = 1)
        ' Counting success rows before and after proves the rerun added exactly one log entry.
        Dim before = successes()
        tab.RunExecuteSql.PerformClick()
        Shop("UPDATE Fruit SET Name = 'Plum' WHERE Id = 3")
        Assert.True(tab.IsSuccessful, String.Join(" / ", tab.ErrorLog.ToArray()))
        Assert.Equal(before + 1, successes())
        Assert.Equal("Medlar", tab.GridView1.GetRowCellValue(2, "Name"))
        ' The shape is looked up by "Table_" plus the snippet name; the indexer fails if AddResult
        ' made no such shape.
        Dim box = m.SqlScript.Document.GetShapes(m.SqlScript.Document.Range)("Table_" & snippet)
        Assert.Contains("Medlar", box.TextBox.Document.GetText(box.TextBox.Document.Range))
        Dim dgv = Show(m, tab, 1)
        ' The column is found by its bound field rather than its position, so hidden or reordered
        ' columns do not matter.
        Dim qty = dgv.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.DataPropertyName = "Qty").Index
        Using a As New DialogAnswerer
            ' Row 1 is Id 2 (Pear) under ORDER BY Id. Only that row may change, so Id 1 must keep
            ' 5, and no dialog may appear.
            dgv(qty, 1).Value = 11
            Application.DoEvents()
            Assert.Equal(11, CInt(Shop("SELECT Qty FROM Fruit WHERE Id = 2")))
            Assert.Equal(5, CInt(Shop("SELECT Qty FROM Fruit WHERE Id = 1")))
            Assert.Empty(a.Seen)
        End Using
        ' Two statements without a relation run as one query, and an edit is written back as well.
        Show(m, tab, 0)
        tab.SqlScriptText.Text = "SELECT Id, Name, Qty FROM Fruit ORDER BY Id" & vbCrLf & vbCrLf & "SELECT Id FROM Fruit"
        tab.RunExecuteSql.PerformClick()
        dgv = Show(m, tab, 1)
        Using a As New DialogAnswerer
            dgv(qty, 1).Value = 12
            Application.DoEvents()
            Assert.Equal(12, CInt(Shop("SELECT Qty FROM Fruit WHERE Id = 2")))
            Assert.Empty(a.Seen)
        End Using
        ' Puts back Pear's starting quantity of 7, which later tests assume.
        Shop("UPDATE Fruit SET Qty = 7 WHERE Id = 2")
    End Sub

    <Fact>
    Public Sub LogGridShowsTheRunsRecordsWithDetailText()
        Dim m = Main(), seen As New List(Of String)
        ' Setting Qty to itself changes no data and returns no result set.
        Const Sql = "UPDATE Fruit SET Qty = Qty WHERE Id = 3"
        NewScript(m, Sql, seen)
        Using a As New DialogAnswerer With {.Answer = AddressOf ConnectionJobTests.Yes}
            m.AddResult.PerformClick()
        End Using
        Dim tab = Run(m, seen)
        ' A statement without result: the log records stand in the grids.
        Assert.Null(tab.DataTable)
        Dim log = CType(tab.GridControl3.DataSource, DataView)
        ' Both grids share one DataView of the log.
        Assert.Same(log, tab.GridControl1.DataSource)
        ' The newest log row is the last one, and it holds this statement verbatim.
        Assert.Equal(Sql, CStr(log(log.Count - 1)("LogText")))
        Assert.False(tab.GridView3.Columns(3).Visible)
        Show(m, tab, 0)
        Dim lg = Find(Of DataGridView)(tab.GridControl3).First()
        Dim textCol = lg.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.DataPropertyName = "LogText").Index
        ' Selecting a LogText cell fills DetailTextView, but only once pending messages have run.
        lg.CurrentCell = lg(textCol, log.Count - 1)
        Application.DoEvents()
        Assert.Equal(Sql, tab.DetailTextView.Text)
        ' Reruns with the log in the grid: a failing statement, then a good one that counts as a success again.
        For Each again In {"UPDATE Fruit SET Colour = 1", Sql}
            tab.SqlScriptText.Text = again
            Using New DialogAnswerer
                tab.RunExecuteSql.PerformClick()
            End Using
            Assert.Equal(again = Sql, tab.IsSuccessful)
        Next
        ' The error from the failing run is gone after the good run, so each run starts with an
        ' empty ErrorLog.
        Assert.Empty(tab.ErrorLog)
    End Sub

    <Fact>
    Public Sub ComposerCheckQueryOpensResultTabsAndShowsErrors()
        Dim m = Main(), seen As New List(Of String)
        NewScript(m, "SELECT Name FROM Fruit", seen)
        m.btnOpenComposer.PerformClick()
        Dim c = DataManagerOne.My.MyProject.Forms.SQLComposer
        c.ComposerBox.Text = "SELECT Name, Qty FROM Fruit WHERE Qty > 4 ORDER BY Id"
        c.CheckQuery.PerformClick()
        ' The result form is recognised only by its shape: the last open form whose single control
        ' is a TabControl.
        Dim qf = Application.OpenForms.Cast(Of Form).Last(Function(f) f.Controls.Count = 1 AndAlso TypeOf f.Controls(0) Is TabControl)
        Dim tc = CType(qf.Controls(0), TabControl)
        Dim pages = tc.TabPages.Count
        Dim grid = CType(tc.SelectedTab.Controls(0), DevExpress.XtraGrid.GridControl)
        ' The selected tab is captioned "Tab " plus the page count, so with three pages it reads
        ' "Tab 3".
        Assert.Equal("Tab " & pages, tc.SelectedTab.Text)
        Assert.Equal({"Apple", "Pear"}, CType(grid.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Name"))).ToArray())
        ' A selection (more than three characters) runs alone.
        c.ComposerBox.Text = "SELECT Name FROM Fruit WHERE Qty < 3 ORDER BY Id"
        ' Characters 0 to 22 cover exactly "SELECT Name FROM Fruit". The WHERE clause is dropped,
        ' so all three rows come back instead of just Plum.
        c.ComposerBox.Document.Selection = c.ComposerBox.Document.CreateRange(0, 22)
        c.CheckQuery.PerformClick()
        Assert.Equal(pages + 1, tc.TabPages.Count)
        Assert.Equal(3, CType(CType(tc.SelectedTab.Controls(0), DevExpress.XtraGrid.GridControl).DataSource, DataTable).Rows.Count)
        ' A failing query shows the server's message and adds no tab.
        c.ComposerBox.Text = "SELECT Colour FROM Fruit"
        Using a As New DialogAnswerer
            c.CheckQuery.PerformClick()
            ' Each recorded dialog starts with its caption followed by a bar, then the message,
            ' which here names the missing column.
            Assert.Contains(a.Seen, Function(s) s.StartsWith("SQL Server: Error|") AndAlso s.Contains("Colour"))
        End Using
        ' The count is still pages + 1, so the failed query left no tab.
        Assert.Equal(pages + 1, tc.TabPages.Count)
        qf.Close()
        Using New DialogAnswerer
            ' Closing the composer may raise a dialog, which the answerer handles.
            c.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ApplicationManagerShowsApplicationsAndSavesCardEdits()
        Dim m = Main()
        ' Finds the Id of the Applications row owned by the current Windows user, to read its
        ' Description back after the edit.
        Dim archive = CInt(TestDatabase.Scalar("SELECT Id FROM Applications WHERE Owner = @p0", Environment.UserName))
        m.btnAnwendung.PerformClick()
        Dim f = DataManagerOne.My.MyProject.Forms.formApplicationManager
        Application.DoEvents()
        Assert.Equal("SQL Data Manager User Archive", f.ListBoxControl1.GetItemText(0))
        Assert.Contains(Environment.UserName, f.RepositoryItemComboBox1.Items.Cast(Of Object).Select(Function(o) CStr(o)))
        ' Maps each data-bound control under the grid to the name of its bound field; ToDictionary
        ' throws if two controls bind the same field.
        Dim ed = Find(Of Control)(f.GridControl1).Where(Function(x) x.DataBindings.Count > 0).ToDictionary(Function(x) x.DataBindings(0).BindingMemberInfo.BindingField)
        Assert.IsType(Of ComboBox)(ed("Owner"))
        Assert.Equal(Environment.UserName, ed("Owner").Text)
        ed("Description").Text = "Fruit reports"
        ' WriteValue pushes the text into the data source. The database shows it once the form is
        ' closed.
        ed("Description").DataBindings(0).WriteValue()
        f.Close()
        Assert.Equal("Fruit reports", CStr(TestDatabase.Scalar("SELECT Description FROM Applications WHERE Id = @p0", archive)))
    End Sub

    <Fact>
    Public Sub WriteBackRefusedByTheServerIsShownAndLogged()
        Dim m = Main(), seen As New List(Of String)
        NewScript(m, "SELECT Id, Name, Qty FROM Fruit ORDER BY Id", seen)
        Dim tab = Run(m, seen)
        Dim dgv = Show(m, tab, 1)
        Using a As New DialogAnswerer
            ' Column 0 is Id, and row 2 is Plum (Id 3). Setting it to 1 duplicates Apple's key,
            ' and exactly one dialog must report the refusal.
            dgv(0, 2).Value = 1
            Application.DoEvents()
            Assert.Contains("Violation of PRIMARY KEY", Assert.Single(a.Seen))
        End Using
        ' The refused row keeps its stored name Plum.
        Assert.Equal("Plum", CStr(Shop("SELECT Name FROM Fruit WHERE Id = 3")))
        Assert.False(tab.IsSuccessful)
        Assert.Contains("Violation of PRIMARY KEY", CStr(Assert.Single(tab.ErrorLog)))
    End Sub

    <Fact>
    Public Sub InsertWithSelectRunsAsStatementAndFailingSelectShowsItsError()
        Dim m = Main(), seen As New List(Of String)
        Shop("CREATE TABLE Crate (Id INT PRIMARY KEY)")
        ' IsSelect: a script with INSERT is no query even though it holds SELECT.
        NewScript(m, "INSERT INTO Crate (Id) SELECT Id FROM Fruit", seen)
        Dim tab = Run(m, seen)
        ' The INSERT copied all three Fruit Ids, yet no table was returned.
        Assert.Equal(3, CInt(Shop("SELECT COUNT(*) FROM Crate")))
        Assert.Null(tab.DataTable)
        Assert.True(tab.IsSuccessful)
        ' A failing SELECT: its error is logged and shown, and the run asks whether to stop.
        NewScript(m, "SELECT Colour FROM Fruit", seen)
        Dim bad = Run(m, seen, Function(f)
                                   ' Only the dialog captioned "SQL Error" gets No; every dialog
                                   ' is reported as handled by returning True.
                                   If f.Text = "SQL Error" Then f.DialogResult = DialogResult.No
                                   Return True
                               End Function)
        Assert.False(bad.IsSuccessful)
        Assert.Contains(seen, Function(s) s.StartsWith("SQL Error|"))
        Assert.Contains(bad.ErrorLog.Cast(Of String), Function(s) s.Contains("Colour"))
        ' Without a result table, GridControl1 shows the log records.
        Dim log = CType(bad.GridControl1.DataSource, DataView)
        Assert.Contains(log.Cast(Of DataRowView), Function(r) CStr(r("LogText")).Contains("Colour") AndAlso CInt(r("ExecutionResultSuccess")) = 0)
        ' The failing statement is logged with 0 and never also with 1.
        Assert.DoesNotContain(log.Cast(Of DataRowView), Function(r) CStr(r("LogText")).Contains("Colour") AndAlso CInt(r("ExecutionResultSuccess")) = 1)
    End Sub

    <Fact>
    Public Sub RelationScriptShowsOrdersWithTheirLinesAndRunsAgain()
        Dim m = Main(), seen As New List(Of String)
        ' Each order has one line, linked through OrderId.
        Shop("CREATE TABLE Orders (Id INT PRIMARY KEY, Name NVARCHAR(20))") : Shop("INSERT INTO Orders VALUES (1, 'A')") : Shop("INSERT INTO Orders VALUES (2, 'B')")
        Shop("CREATE TABLE Lines (Id INT PRIMARY KEY, OrderId INT, Qty INT)") : Shop("INSERT INTO Lines VALUES (1, 1, 3)") : Shop("INSERT INTO Lines VALUES (2, 2, 4)")
        NewScript(m, "SELECT Qty FROM Lines", seen)
        Using a As New DialogAnswerer With {.Answer = AddressOf ConnectionJobTests.Yes}
            m.AddResult.PerformClick()
        End Using
        Dim tab = Run(m, seen)
        ' The definition page runs two statements and a relation between them, twice.
        Show(m, tab, 0)
        ' The relation line makes Orders.Id the parent key and Lines.OrderId the child key.
        tab.SqlScriptText.Text = "SELECT Id, Name FROM Orders" & vbCrLf & vbCrLf & "SELECT Id, OrderId, Qty FROM Lines" & vbCrLf & vbCrLf & "relation {Orders.Id} {Lines.OrderId}"
        ' Two runs check that a rerun rebuilds the data with exactly one relation instead of
        ' adding a second.
        For i = 1 To 2
            tab.RunExecuteSql.PerformClick()
            Assert.True(tab.IsSuccessful, String.Join(" / ", tab.ErrorLog.ToArray()))
            Dim orders = CType(tab.GridControl1.DataSource, DataTable)
            Assert.Equal("Orders", orders.TableName)
            Assert.Equal("Lines", Assert.Single(orders.ChildRelations.Cast(Of DataRelation)).ChildTable.TableName)
        Next
        ' An order's name edited in the grid is written back.
        Using a As New DialogAnswerer
            ' Row 1 must be order 2, and column 1 is its Name; the new name must reach the server
            ' without any dialog.
            Show(m, tab, 1)(1, 1).Value = "Bee"
            Application.DoEvents()
            Assert.Equal("Bee", CStr(Shop("SELECT Name FROM Orders WHERE Id = 2")))
            Assert.Empty(a.Seen)
        End Using
        ' Another query shows its own columns only.
        Show(m, tab, 0)
        tab.SqlScriptText.Text = "SELECT Qty FROM Lines"
        tab.RunExecuteSql.PerformClick()
        ' Only Qty remains, so the Orders columns from the previous run are not carried over.
        Assert.Equal({"Qty"}, CType(tab.GridControl1.DataSource, DataTable).Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray())
    End Sub
End Class
