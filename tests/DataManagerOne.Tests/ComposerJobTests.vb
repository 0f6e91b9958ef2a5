
''' <summary>
''' The SQL composer (object tree from the catalogue, writing a statement, format and colours), variable
''' forms asked for during a run, and quick-launch entries in the tray menu.
''' </summary>
Public Class ComposerJobTests
    ''' <summary>
    ''' Caches the main form across tests. It is started again whenever the program's default
    ''' MainForm instance is no longer this one.
    ''' </summary>
    Private Shared _main As MainForm

    Private Shared Function Main() As MainForm
        If _main Is Nothing OrElse Not Object.ReferenceEquals(_main, DataManagerOne.My.MyProject.Forms.MainForm) Then _main = ConnectionJobTests.StartProgram()
        Return _main
    End Function

    Private Shared ReadOnly Property Composer As SQLComposer
        Get
            ' Returns the default instance, so the tests drive the same composer the main form's
            ' button opens.
            Return DataManagerOne.My.MyProject.Forms.SQLComposer
        End Get
    End Property

    ''' <summary>Opens the composer on the selected snippet as the ribbon button does and reloads its tree.</summary>
    Private Shared Sub OpenComposer(m As MainForm)
        m.btnOpenComposer.PerformClick()
        Composer.ReloadTree.PerformClick()
    End Sub

    Private Shared Function Controls(Of T As Control)(c As Control) As IEnumerable(Of T)
        ' Recursive search: first the direct children of type T, then those of every descendant at
        ' any depth.
        Return c.Controls.OfType(Of T).Concat(c.Controls.Cast(Of Control).SelectMany(Function(x) Controls(Of T)(x)))
    End Function

    Private Shared Function Catalogue() As String
        ' The database name from the shop connection string. Tree nodes and generated statements
        ' are compared against it.
        Return New Data.SqlClient.SqlConnectionStringBuilder(ConnectionJobTests.ShopCs).InitialCatalog
    End Function

    <Fact>
    Public Sub ObjectTreeShowsTheSqlServerCatalogueAndCheckedColumnsBecomeASelect()
        Dim m = Main()
        ConnectionJobTests.NewScript(m, "Shop", "SELECT 1")
        ' More databases than SQLite attaches to one connection at once: the tree reads them all over one.
        For i = CInt(TestDatabase.Scalar("SELECT COUNT(*) FROM sys.databases")) To 11
            TestDatabase.Scalar("CREATE DATABASE Extra" & Guid.NewGuid.ToString("N").Substring(0, 8))
        Next
        ' A database listed first that can't be read is shown without tables; the others follow.
        Dim unreadable = IO.Path.Combine(TestDatabase._folder, "A0Unreadable" & Guid.NewGuid.ToString("N").Substring(0, 8) & ".sqlite")
        IO.File.WriteAllText(unreadable, New String("x"c, 4096))
        Using a As New DialogAnswerer
            Try
                OpenComposer(m)
            Finally
                ' Deleted in Finally, so the bad file is gone even if opening the composer throws.
                IO.File.Delete(unreadable)
            End Try
            Assert.Empty(a.Seen)
            ' There is one node per database plus one for the unreadable file. That node comes
            ' first and has no children.
            Assert.Equal(CInt(TestDatabase.Scalar("SELECT COUNT(*) FROM sys.databases")) + 1, Composer.SQLObjectTree.Nodes.Count)
            Assert.Empty(Composer.SQLObjectTree.Nodes(0).Nodes)
            Dim db = Composer.SQLObjectTree.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = Catalogue())
            Dim fruit = db.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Fruit")
            Assert.Equal({"Id", "Name"}, fruit.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).OrderBy(Function(s) s).ToArray())
            ' Each column node holds property nodes, and one of the two columns must carry
            ' "DataType=int".
            Assert.Contains("DataType=int", fruit.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).Concat(fruit.Nodes(1).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text)))
            Composer.ComposerBox.Text = ""
            Composer.ToggleCheckboxes.PerformClick()
            For Each c As TreeNode In fruit.Nodes : c.Checked = True : Next
            Composer.ItemCreateSelect.PerformClick()
            ' Column order is not fixed, so Replace brings "Name,Id" into "Id,Name" before
            ' comparing. The statement starts with USE for the catalogue.
            Assert.Equal("USE " & Catalogue() & vbLf & "SELECT Fruit.Id,Fruit.Name FROM " & Catalogue() & ".dbo.Fruit", Composer.ComposerBox.Text.Trim().Replace("Fruit.Name,Fruit.Id", "Fruit.Id,Fruit.Name"))
            ' The INSERT is written once, with placeholders that are valid parameter names.
            Composer.ComposerBox.Text = ""
            Composer.ItemCreateInsert.PerformClick()
            ' The same normalisation is applied to the column list and the placeholder list. Each
            ' placeholder joins table and column with an underscore, for example Fruit.Name
            ' becomes @Fruit_Name.
            Assert.Equal("USE " & Catalogue() & vbLf & "INSERT  INTO " & Catalogue() & ".dbo.Fruit (Fruit.Id, Fruit.Name) VALUES (@Fruit_Id, @Fruit_Name)", Composer.ComposerBox.Text.Trim().Replace("Name, Fruit.Id", "Id, Fruit.Name").Replace("Name, @Fruit_Id", "Id, @Fruit_Name"))
            Composer.Close()
        End Using
    End Sub

    <Fact>
    Public Sub DeleteAndDropStatementsNameEachTablesOwnDatabase()
        Dim m = Main()
        ConnectionJobTests.NewScript(m, "Shop", "SELECT 1")
        ' A second database with a table of the same name, and a view over Fruit.
        Dim other = "Other" & Guid.NewGuid.ToString("N").Substring(0, 8)
        TestDatabase.Scalar("CREATE DATABASE " & other)
        ' Reuses the shop connection settings with only the catalogue changed, so the table is
        ' created inside the new database.
        Using cn As New Data.SqlClient.SqlConnection(New Data.SqlClient.SqlConnectionStringBuilder(ConnectionJobTests.ShopCs) With {.InitialCatalog = other}.ConnectionString),
              cmd As New Data.SqlClient.SqlCommand("CREATE TABLE Fruit (Id INT PRIMARY KEY, Name NVARCHAR(20))", cn)
            cn.Open() : cmd.ExecuteNonQuery()
        End Using
        ConnectionJobTests.Shop("CREATE VIEW FruitNames AS SELECT Id, Name FROM Fruit")
        Using a As New DialogAnswerer
            OpenComposer(m)
            ' Finds a database node by its text, then its child by name. Single fails if either
            ' name is missing or repeated.
            Dim node = Function(db As String, name As String) Composer.SQLObjectTree.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = db).Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = name)
            Dim texts = Function(n As TreeNode) n.Nodes.Cast(Of TreeNode).Select(Function(x) x.Text).OrderBy(Function(x) x).ToArray()
            Dim shopFruit = node(Catalogue(), "Fruit"), otherFruit = node(other, "Fruit")
            ' The column's own size: NVARCHAR(20) holds 40 bytes. A view lists each column once.
            Assert.Contains("SIZE=40", texts(shopFruit.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Name")))
            Assert.Equal({"Id", "Name"}, texts(node(Catalogue(), "FruitNames")))
            Composer.ToggleCheckboxes.PerformClick()
            For Each c As TreeNode In shopFruit.Nodes.Cast(Of TreeNode).Concat(otherFruit.Nodes.Cast(Of TreeNode)) : c.Checked = True : Next
            Composer.ComposerBox.Text = ""
            ' Checked columns in both tables give one DELETE per table, each qualified with its
            ' own database.
            Composer.ItemCreateDelete.PerformClick()
            Assert.Contains("DELETE FROM " & Catalogue() & ".dbo.Fruit", Composer.ComposerBox.Text)
            Assert.Contains("DELETE FROM " & other & ".dbo.Fruit", Composer.ComposerBox.Text)
            Composer.ComposerBox.Text = ""
            Composer.ItemDropColumn.PerformClick()
            For Each db In {Catalogue(), other}
                ' Two checked columns per table give two DROP COLUMN lines for each table.
                Assert.Equal(2, System.Text.RegularExpressions.Regex.Matches(Composer.ComposerBox.Text, "ALTER TABLE " & db & "\.dbo\.Fruit DROP COLUMN").Count)
            Next
            ' With text selected, the statements take its place.
            Composer.ComposerBox.Text = "old text"
            ' With all text selected, the generated statements replace it instead of being added
            ' to it.
            Composer.ComposerBox.SelectAll()
            Composer.ItemDropTable.PerformClick()
            Assert.DoesNotContain("old text", Composer.ComposerBox.Text)
            Assert.Contains("DROP TABLE " & other & ".dbo.Fruit;", Composer.ComposerBox.Text)
            ' A database is dropped from master, not from itself.
            For Each c As TreeNode In shopFruit.Nodes.Cast(Of TreeNode).Concat(otherFruit.Nodes.Cast(Of TreeNode)) : c.Checked = False : Next
            ' Checking the table's parent node selects the database itself.
            otherFruit.Parent.Checked = True
            Composer.ComposerBox.Text = ""
            Composer.ItemDropDatabase.PerformClick()
            ' The statement moves to master first, because a database cannot be dropped while the
            ' connection is using it.
            Assert.Equal("USE master" & vbLf & "DROP DATABASE " & other & ";", Composer.ComposerBox.Text.Trim())
            ' A plain-text script file opens as it is.
            Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "composer-" & Guid.NewGuid.ToString("N") & ".sql")
            IO.File.WriteAllText(file, "SELECT Name FROM Fruit")
            ' The file dialog is answered by typing the path of the file written above.
            a.Answer = Function(f) DocumentJobTests.TypeFileName(f, file)
            Composer.ToolStripButton1.PerformClick()
            Assert.Equal("SELECT Name FROM Fruit", Composer.ComposerBox.Text.Trim())
            Composer.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ObjectTreeShowsTheOracleCatalogue()
        Dim m = Main()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "dmo-ora-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(dir)
        ' An empty oratree.db is created in a fresh folder, and the folder's path goes into the
        ' environment variable before the connection is added.
        IO.File.WriteAllBytes(IO.Path.Combine(dir, "oratree.db"), {})
        Environment.SetEnvironmentVariable("ORACLE_STANDIN_DATA", dir)
        ConnectionJobTests.NewConnection(m, "OraTree", 1, "Data Source=oratree")
        ConnectionJobTests.NewScript(m, "OraTree", "CREATE TABLE berry (id NUMBER, name VARCHAR2(20))")
        ' Running the CREATE TABLE gives the tree a table to show.
        ConnectionJobTests.Run(m)
        Using a As New DialogAnswerer
            OpenComposer(m)
            Dim db = Composer.SQLObjectTree.Nodes.Cast(Of TreeNode).Single()
            ' The database node shows the data source upper-cased, while table and column names
            ' keep their case.
            Assert.Equal("ORATREE", db.Text)
            Dim berry = db.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "berry")
            ' The columns are compared unsorted, in the order they were declared.
            Assert.Equal({"id", "name"}, berry.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray())
            Composer.Close()
        End Using
    End Sub

    <Fact>
    Public Sub FormatLaysOutTheStatementAndColoursItsKeywords()
        Dim m = Main()
        ConnectionJobTests.NewScript(m, "Shop", "SELECT 1")
        Using a As New DialogAnswerer
            m.btnOpenComposer.PerformClick()
            Composer.ComposerBox.Text = "select id, name from fruit where id = 1"
            Composer.FormatSqlText.PerformClick()
            Dim text = Composer.ComposerBox.Text
            ' Carriage returns are dropped so the check does not depend on line endings. Each
            ' clause starts its own line with an upper-cased keyword.
            Assert.Equal("SELECT id, name" & vbLf & "FROM fruit" & vbLf & "WHERE id = 1", text.Replace(vbCr, "").Trim())
            For Each word In {"SELECT", "FROM", "WHERE"}
                ' Selecting each keyword reads its colour: the keywords must be blue, while the
                ' table name below must not be.
                Composer.ComposerBox.Select(text.IndexOf(word), word.Length)
                Assert.Equal(Drawing.Color.Blue.ToArgb(), Composer.ComposerBox.SelectionColor.ToArgb())
            Next
            Composer.ComposerBox.Select(text.IndexOf("fruit"), 5)
            Assert.NotEqual(Drawing.Color.Blue.ToArgb(), Composer.ComposerBox.SelectionColor.ToArgb())
            Composer.Close()
        End Using
    End Sub

    <Fact>
    Public Sub VariableFormAsksForValuesDuringARunAndTheRunGoesOnWithThem()
        Dim m = Main()
        ConnectionJobTests.NewScript(m, "Shop", "SELECT Name FROM Fruit WHERE Id = @id")
        m.AddVariableForm.PerformClick()
        Dim designer = Application.OpenForms.OfType(Of Form1).Single()
        ' The variable's text box is the one whose parent carries a string Tag, and that Tag holds
        ' the parameter name from the SQL.
        Assert.Equal("@id", CStr(Controls(Of TextBox)(designer).Single(Function(t) TypeOf t.Parent.Tag Is String).Parent.Tag))
        designer.Close()
        ' Closing the designer stored a form containing @id under the selected snippet.
        Assert.Contains("@id", m.AppDb.GetFormBySnippetName(m.CurrentDocument.DokId, m.ScriptsOnForm.SelectedValue.ToString))
        Dim tabs = m.XtraTabControl1.TabPages.Count
        Dim seen = ConnectionJobTests.Run(m)
        ' The run must not open a result tab while it waits for the value. On failure, the message
        ' lists the dialogs seen.
        Assert.True(tabs = m.XtraTabControl1.TabPages.Count, String.Join(" / ", seen))
        Dim ask = Application.OpenForms.OfType(Of Form1).Single()
        ' Entering 2 and pressing Query continues the run with @id = 2, which returns only Pear.
        Controls(Of TextBox)(ask).Single(Function(t) TypeOf t.Parent.Tag Is String).Text = "2"
        Using a As New DialogAnswerer
            Controls(Of Button)(ask).Single(Function(b) b.Text = "Query").PerformClick()
        End Using
        Assert.Equal({"Pear"}, ConnectionJobTests.Column(ConnectionJobTests.Result(m).DataTable, "Name"))
        ' The ask form has closed itself once the run went on.
        Assert.Empty(Application.OpenForms.OfType(Of Form1))
        ' A designer keeps to its snippet while another one is selected.
        Dim first = CStr(m.ScriptsOnForm.SelectedValue)
        Using New DialogAnswerer
            ' Adds a second snippet through the composer, and it becomes the selected one.
            m.AddMark.PerformClick()
            Composer.ComposerBox.Text = "SELECT Name FROM Fruit WHERE Qty = @qty"
            Composer.Close()
        End Using
        Dim second = CStr(m.ScriptsOnForm.SelectedValue)
        m.AddVariableForm.PerformClick()
        ' Switching the selection back to the first snippet while the second one's designer is
        ' open must not redirect where that designer saves.
        m.ScriptsOnForm.SelectedIndex = 0
        Application.OpenForms.OfType(Of Form1).Single().Close()
        Assert.Contains("@id", m.AppDb.GetFormBySnippetName(m.CurrentDocument.DokId, first))
        Assert.Contains("@qty", m.AppDb.GetFormBySnippetName(m.CurrentDocument.DokId, second))
    End Sub

    <Fact>
    Public Sub QuickLaunchEntryInTheTrayMenuRunsTheSnippetAndIsRemovedAgain()
        Dim m = Main()
        ConnectionJobTests.NewScript(m, "Shop", "SELECT Name FROM Fruit WHERE Id = @id")
        ' Quick launch acts on the selected snippet.
        m.ScriptsOnForm.SelectedIndex = 0
        ' Types "Pears" into the first text box of any form that is not a message box, then
        ' confirms with OK.
        QuickLaunchButton(m, Function(f)
                                 Dim box = Controls(Of TextBox)(f).FirstOrDefault()
                                 If box IsNot Nothing AndAlso f.GetType().Name <> "MessageBoxForm" Then
                                     box.Text = "Pears"
                                     Controls(Of Button)(f).First(Function(b) b.Text = "OK").PerformClick()
                                 End If
                                 Return True
                             End Function)
        Assert.Equal("Pears", CStr(TestDatabase.Scalar("SELECT MenuText FROM QuickApp WHERE DocumentId = @p0", m.CurrentDocument.DokId)))
        ' The entry stores the document's connection id.
        Assert.Equal(m.CurrentDocument.Database, CInt(TestDatabase.Scalar("SELECT ConnectionId FROM QuickApp WHERE DocumentId = @p0", m.CurrentDocument.DokId)))
        Dim entry = m.QuickLaunchMenu.Items.Cast(Of ToolStripItem).First(Function(i) i.Text = "Pears")
        ' The tray entry opens a form for the snippet. Entering 1 and pressing Query shows Apple
        ' in its grid.
        entry.PerformClick()
        Dim app = Application.OpenForms.OfType(Of Form1).Single()
        Controls(Of TextBox)(app).Single(Function(t) TypeOf t.Parent.Tag Is String).Text = "1"
        Using a As New DialogAnswerer
            Controls(Of Button)(app).Single(Function(b) b.Text = "Query").PerformClick()
        End Using
        Dim grid = Controls(Of DataGridView)(app).Single()
        Assert.Equal("Apple", CStr(CType(grid.DataSource, DataTable).Rows(0)("Name")))
        app.Close()
        ' The same button on the same snippet offers to remove the entry; Yes removes it.
        QuickLaunchButton(m, Function(f)
                                 ' Only the question whose title is this text is answered Yes.
                                 ' Every other dialog is closed as it stands.
                                 If f.Text = m.AppDb.GetText(1, 5064) Then f.DialogResult = DialogResult.Yes
                                 Return True
                             End Function)
        Assert.Equal(0, CInt(TestDatabase.Scalar("SELECT COUNT(*) FROM QuickApp WHERE DocumentId = @p0", m.CurrentDocument.DokId)))
        Assert.DoesNotContain("Pears", m.QuickLaunchMenu.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text))
    End Sub

    ''' <summary>The composer's quick-launch button on the selected snippet, its dialogs answered by <paramref name="answer"/>.</summary>
    Private Shared Sub QuickLaunchButton(m As MainForm, answer As Func(Of Form, Boolean))
        ' Every dialog opened while the composer is opened, the button pressed and the composer
        ' closed goes to the given answer.
        Using a As New DialogAnswerer With {.Answer = answer}
            m.btnOpenComposer.PerformClick()
            Composer.AddQuickLaunchApp.PerformClick()
            Composer.Close()
        End Using
    End Sub
End Class
