
''' <summary>
''' Connections made in the program's own dialog for each provider here (SQL Server stand-in, Oracle
''' stand-in, MySQL on MariaDB), scripts run through the program, transactions and the query/non-query
''' decision; then the dialog's and the transactions' error paths.
''' </summary>
Public Class ConnectionJobTests
    ''' <summary>
    ''' Cached main window shared by every test in the class; Main decides when it must be replaced.
    ''' </summary>
    Private Shared _main As MainForm
    Friend Shared ReadOnly MySqlCs As String = "Server=127.0.0.1;Port=3306;Database=dmo_test;Uid=dmo;Pwd=dmo;SslMode=None"

    Private Shared Function Main() As MainForm
        ' A new program is started when nothing is cached or when My.Forms.MainForm no longer
        ' refers to the cached object. This keeps the tests from driving a window that the
        ' program's default-instance forms no longer point to.
        If _main Is Nothing OrElse Not Object.ReferenceEquals(_main, DataManagerOne.My.MyProject.Forms.MainForm) Then _main = StartProgram()
        Return _main
    End Function

    ' Starts the program on a fresh database with a table Fruit and a connection "Shop" to it.
    Friend Shared Function StartProgram() As MainForm
        Dim m = TestProgram.Start(1)
        ' The licence is switched on before any job, because runs and new documents are refused
        ' without it (the licence test in DocumentJobTests shows this).
        m.LicenseValid = True
        ' An 8-hex-digit random suffix gives each start its own database, so rows left by one
        ' start cannot leak into the next.
        Dim db = "Shop" & Guid.NewGuid.ToString("N").Substring(0, 8)
        TestDatabase.Scalar("CREATE DATABASE " & db)
        ' The application's configured string is reused with only the catalog swapped. ShopCs must
        ' be set here, before Shop is called, because Shop reads the shared field.
        ShopCs = New Data.SqlClient.SqlConnectionStringBuilder(DataManagerOne.My.MySettings.Default.TellanoConnectionString1) With {.InitialCatalog = db}.ConnectionString
        Shop("CREATE TABLE Fruit (Id INT PRIMARY KEY, Name NVARCHAR(20)); INSERT INTO Fruit VALUES (1, 'Apple'); INSERT INTO Fruit VALUES (2, 'Pear')")
        ' Environment index 4 is the default. The first test shows it stored as Environment 5 and
        ' shown under the ribbon group "DEV".
        NewConnection(m, "Shop", 0, ShopCs)
        Return m
    End Function

    ' The user's own SQL Server database behind the connection "Shop".
    Friend Shared ShopCs As String
    ''' <summary>
    ''' Each call opens its own connection and returns ExecuteScalar's result: the first column of
    ''' the first row, or Nothing when the batch returns no rows. A batch of several statements runs
    ''' all of them.
    ''' </summary>
    Friend Shared Function Shop(sql As String) As Object
        Using cn As New Data.SqlClient.SqlConnection(ShopCs), cmd As New Data.SqlClient.SqlCommand(sql, cn)
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Friend Shared Function Yes(f As Form) As Boolean
        ' Only message boxes, recognised by type name, get Yes. The True return is handed back to
        ' DialogAnswerer for every form.
        If f.GetType().Name = "MessageBoxForm" Then f.DialogResult = DialogResult.Yes
        Return True
    End Function

    ''' <summary>Opens the connection dialog from the ribbon and uses it as <paramref name="fill"/> says; returns the messages seen.</summary>
    Friend Shared Function InDialog(m As MainForm, fill As Action(Of CreateConnectionStringRecord), Optional other As Func(Of Form, Boolean) = Nothing) As List(Of String)
        Using a As New DialogAnswerer
            ' The connection dialog itself is excluded from the answerer so that only the queued
            ' fill acts on it. Every other form goes to the optional callback, or counts as
            ' answered when there is none.
            a.Answer = Function(f) Not TypeOf f Is CreateConnectionStringRecord AndAlso (other Is Nothing OrElse other(f))
            ' The fill works on My.Forms' default instance, so that must be the same instance the
            ' ribbon button opens.
            Dim r = DataManagerOne.My.MyProject.Forms.CreateConnectionStringRecord
            ' The fill is queued with BeginInvoke before the click, so it runs from the message
            ' loop once the dialog is up. Closing the dialog afterwards, if saving did not already
            ' close it, lets PerformClick return.
            m.BeginInvoke(Sub()
                              fill(r)
                              If r.Visible Then r.Close()
                          End Sub)
            m.NewConnection.PerformClick()
            ' Each seen entry has the form "text|caption". That is why the assertions match on a
            ' message followed by "|".
            Return a.Seen
        End Using
    End Function

    ''' <summary>Fills the connection dialog, tests the string and saves it.</summary>
    Friend Shared Function NewConnection(m As MainForm, name As String, provider As Integer, cs As String, Optional env As Integer = 4) As List(Of String)
        ' The connection string is tested before it is saved, because the dialog refuses untested
        ' strings. Provider indexes used in this file: 0 is stored as SQLSERVER, 1 as ORACLE and 3
        ' as MYSQL.
        Return InDialog(m, Sub(r)
                               r.txtConnectionName.Text = name
                               r.listConnectionEnvironment.SelectedIndex = env
                               r.listConnectionProvider.SelectedIndex = provider
                               r.boxConnectionString.Text = cs
                               r.btnTestConnection.PerformClick()
                               r.SaveConnection.PerformClick()
                           End Sub)
    End Function

    Friend Shared Function ConnectionButton(m As MainForm, name As String) As BarItem
        ' Only the groups of ribbon page 1 are searched. The first item whose caption equals the
        ' name wins, and Nothing means no such button; the refusal test relies on that.
        For Each g As DevExpress.XtraBars.Ribbon.RibbonPageGroup In m.RibbonControl1.Pages(1).Groups
            For i = 0 To g.ItemLinks.Count - 1
                If g.ItemLinks(i).Item.Caption = name Then Return g.ItemLinks(i).Item
            Next
        Next
        Return Nothing
    End Function

    ''' <summary>A new document on the connection, saved, with one snippet per statement written in the composer.</summary>
    Friend Shared Sub NewScript(m As MainForm, connection As String, ParamArray sql As String())
        Using a As New DialogAnswerer
            ' A new file, then the connection's button, then list item 2 opens the save form for a
            ' new document.
            m.FileNewItem1.PerformClick()
            ConnectionButton(m, connection).PerformClick()
            m.BarListItem1.ItemIndex = 2 : m.BarListItem1.PerformClick()
            ' Last() takes the most recently opened save form in case an earlier one is still
            ' open.
            Dim qs = Application.OpenForms.OfType(Of QuickSaveForm).Last()
            ' Each script is a new document: a title saved before would make it a new version that inherits the old snippets.
            qs.Titel1.Text = "Script on " & connection & " " & Guid.NewGuid.ToString("N").Substring(0, 4)
            qs.SaveDocument.PerformClick()
            For Each s In sql
                ' AddMark opens the composer for a new snippet. Closing the composer after setting
                ' its text stores the SQL, which the snippet tests check in ScriptDefinition.
                m.AddMark.PerformClick()
                Dim composer = DataManagerOne.My.MyProject.Forms.SQLComposer
                composer.ComposerBox.Text = s
                composer.Close()
            Next
        End Using
    End Sub

    Friend Shared Function Run(m As MainForm, Optional answer As Func(Of Form, Boolean) = Nothing) As List(Of String)
        Using a As New DialogAnswerer
            If answer IsNot Nothing Then a.Answer = answer
            m.ExecuteSQL.PerformClick()
            ' DoEvents lets work queued by the run finish before the seen messages are returned.
            Application.DoEvents()
            Return a.Seen
        End Using
    End Function

    ''' <summary>The result tab of the snippet that ran n-th from last (1 = last).</summary>
    Friend Shared Function Result(m As MainForm, Optional n As Integer = 1) As DataTabControl
        ' Tabs are counted from the end. With 5 tabs and n = 2, this is TabPages(3), the fourth
        ' tab. Its first control must be a DataTabControl, or CType throws.
        Return CType(m.XtraTabControl1.TabPages(m.XtraTabControl1.TabPages.Count - n).Controls(0), DataTabControl)
    End Function

    Friend Shared Function Column(t As DataTable, name As String) As String()
        ' CStr throws on a DBNull cell, so only columns without nulls can be read this way.
        Return t.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(name))).ToArray()
    End Function

    <Fact>
    Public Sub SqlServerConnectionIsStoredShownSelectedAndRunsAQuery()
        Dim m = Main()
        Assert.Equal("SQLSERVER", CStr(TestDatabase.Scalar("SELECT ConnectionProvider FROM ConnectionSet WHERE ConnectionName = @p0 AND Environment = 5", "Shop")))
        Dim btn = ConnectionButton(m, "Shop")
        ' The group that holds the Shop button must be titled "DEV", matching the stored
        ' Environment 5.
        Assert.Equal("DEV", m.RibbonControl1.Pages(1).Groups.Cast(Of DevExpress.XtraBars.Ribbon.RibbonPageGroup).Single(Function(g) g.ItemLinks.Cast(Of BarItemLink).Any(Function(l) l.Item Is btn)).Text)
        NewScript(m, "Shop", "SELECT Id, Name FROM Fruit ORDER BY Id")
        Assert.Equal("Shop", m.RibbonControl1.Pages(1).Text)
        ' The status caption shows the string exactly as stored in ConnectionSet.
        Assert.Equal(CStr(TestDatabase.Scalar("SELECT ConnectionString FROM ConnectionSet WHERE ConnectionName = @p0", "Shop")), m.BarItemConnectionString.Caption)
        Run(m)
        Assert.Equal({"Apple", "Pear"}, Column(Result(m).DataTable, "Name"))
    End Sub

    <Fact>
    Public Sub OracleConnectionRunsAScriptOnTheStandInDatabase()
        Dim m = Main()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "dmo-ora-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(dir)
        IO.File.WriteAllBytes(IO.Path.Combine(dir, "orashop.db"), {})
        Environment.SetEnvironmentVariable("ORACLE_STANDIN_DATA", dir)
        NewConnection(m, "OraShop", 1, "Data Source=orashop;User Id=scott;Password=tiger")
        Assert.Equal("ORACLE", CStr(TestDatabase.Scalar("SELECT ConnectionProvider FROM ConnectionSet WHERE ConnectionName = @p0", "OraShop")))
        NewScript(m, "OraShop", "CREATE TABLE fruit (id NUMBER PRIMARY KEY, name VARCHAR2(20))",
                  "INSERT INTO fruit (id, name) VALUES (1, 'Quince')", "SELECT id, name FROM fruit ORDER BY id")
        Run(m)
        Assert.Equal({"Quince"}, Column(Result(m).DataTable, "name"))
        ' Edited (double-click on the button): the button and the Databases list use the new name and string.
        GetType(BarItem).GetMethod("DoubleClickFromView", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ConnectionButton(m, "OraShop"), {Nothing})
        Using a As New DialogAnswerer
            Dim r = DataManagerOne.My.MyProject.Forms.CreateConnectionStringRecord
            r.txtConnectionName.Text = "OraShop2"
            r.listConnectionProvider.SelectedIndex = 1
            r.boxConnectionString.Text = "Data Source=orashop;User Id=adams"
            r.btnTestConnection.PerformClick()
            r.SaveConnection.PerformClick()
        End Using
        ' IndexOf returns -1 if the new name never reached the Databases list.
        m.BarLinkDatabases.ItemIndex = m.BarLinkDatabases.Strings.IndexOf("OraShop2") : m.BarLinkDatabases.PerformClick()
        ' Down marks the button of the currently selected connection.
        Assert.True(CType(ConnectionButton(m, "OraShop2"), BarButtonItem).Down)
        Assert.Equal("Data Source=orashop;User Id=adams", m.BarItemConnectionString.Caption)
    End Sub

    <Fact>
    Public Sub MySqlConnectionRunsAScriptOnMariaDb()
        Dim m = Main()
        Dim table = "fruit_" & Guid.NewGuid.ToString("N").Substring(0, 8)
        Dim seen = NewConnection(m, "MyShop", 3, MySqlCs)
        ' The dialog's messages are joined into the failure text, so a refused MySQL string shows
        ' why.
        Assert.True("MYSQL" = CStr(TestDatabase.Scalar("SELECT ConnectionProvider FROM ConnectionSet WHERE ConnectionName = @p0", "MyShop")), String.Join(" / ", seen))
        ' The tested string is stored with its password.
        Assert.Contains("Pwd=dmo", CStr(TestDatabase.Scalar("SELECT ConnectionString FROM ConnectionSet WHERE ConnectionName = @p0", "MyShop")))
        NewScript(m, "MyShop", "CREATE TABLE " & table & " (id INT PRIMARY KEY, name VARCHAR(20))",
                  "INSERT INTO " & table & " VALUES (1, 'Lime'), (2, 'Mango')", "SELECT id, name FROM " & table & " ORDER BY id")
        Try
            seen = Run(m)
            ' The failure message joins the messages seen with the document's and the window's
            ' connection strings.
            Assert.True(m.XtraTabControl1.TabPages.Count > 3, String.Join(" / ", seen) & " / " & m.CurrentDocument.ConnectionString & " / " & m.ConnectionString)
            Assert.Equal({"Lime", "Mango"}, Column(Result(m).DataTable, "name"))
            ' A cell edit in the result grid is written to the MySQL table.
            Dim dgv = ResultGridTests.Show(m, Result(m), 1)
            Using a As New DialogAnswerer
                ' The column is found by its bound name, not its position. Row 0 is id 1, 'Lime',
                ' which the edit changes to 'Lemon'.
                dgv(dgv.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.DataPropertyName = "name").Index, 0).Value = "Lemon"
                Application.DoEvents()
                Assert.Empty(a.Seen)
            End Using
            ' The change is read back over a separate MySQL connection, so the check does not go
            ' through the program.
            Using cn As New MySql.Data.MySqlClient.MySqlConnection(MySqlCs), cmd As New MySql.Data.MySqlClient.MySqlCommand("SELECT name FROM " & table & " WHERE id = 1", cn)
                cn.Open() : Assert.Equal("Lemon", CStr(cmd.ExecuteScalar()))
            End Using
            Finally
            ' The randomly named table is dropped in Finally, so a failed assertion leaves nothing
            ' behind on the shared MariaDB database.
            Using cn As New MySql.Data.MySqlClient.MySqlConnection(MySqlCs), cmd As New MySql.Data.MySqlClient.MySqlCommand("DROP TABLE IF EXISTS " & table, cn)
                cn.Open() : cmd.ExecuteNonQuery()
            End Using
        End Try
    End Sub

    <Fact>
    Public Sub QueryOrNonQueryIsDecidedByTheStatementsKeywords()
        Dim m = Main()
        ' A keyword inside a string or comment does not count; INSERT ... SELECT is a statement to execute.
        NewScript(m, "Shop", "SELECT Name FROM Fruit WHERE Name <> 'DELETE' ORDER BY Id",
                  "/* update */ SELECT COUNT(*) AS N FROM Fruit", "INSERT INTO Fruit SELECT 7, 'Fig'")
        Run(m)
        ' Three snippets ran, so n = 3 is the first one. The COUNT in the second sees 2 rows
        ' because the INSERT is the third statement.
        Assert.Equal({"Apple", "Pear"}, Column(Result(m, 3).DataTable, "Name"))
        Assert.Equal({"2"}, Column(Result(m, 2).DataTable, "N"))
        Assert.Equal("Fig", CStr(Shop("SELECT Name FROM Fruit WHERE Id = 7")))
        Assert.True(Result(m).IsSuccessful)
        ' Row 7 is removed because the Shop database is shared by the other tests of the class.
        Shop("DELETE FROM Fruit WHERE Id = 7")
    End Sub

    <Fact>
    Public Sub TransactionRollbackUndoesTheRunAndCommitKeepsIt()
        Dim m = Main()
        Assert.Equal("Read Committed", m.TransactionIsolationLevel.Caption)
        NewScript(m, "Shop", "INSERT INTO Fruit VALUES (3, 'Plum')")
        ' Tabs are cleared before transaction mode starts, so Result and the run count begin from
        ' an empty tab set.
        m.RemoveAllTabPages.PerformClick()
        Using a As New DialogAnswerer
            ' Clicking the button switches transaction mode on, which shows the commit button.
            m.btnTransaction.PerformClick()
        End Using
        Assert.True(m.btnCommit.Visibility = BarItemVisibility.Always)
        Try
            TransactionRunsAreUndoneAndKept(m)
        Finally
            ' Transaction mode is switched off in Finally, answering Yes to its questions, so a
            ' failed assertion does not leave later tests inside a transaction.
            Using a As New DialogAnswerer With {.Answer = AddressOf Yes}
                m.btnTransaction.PerformClick()
            End Using
        End Try
        Assert.True(m.btnCommit.Visibility = BarItemVisibility.Never)
        ' The committed row 3 is removed again for the other tests.
        Shop("DELETE FROM Fruit WHERE Id = 3")
    End Sub

    Private Shared Sub TransactionRunsAreUndoneAndKept(m As MainForm)
        ' The run's insert stays uncommitted until the rollback or commit below decides it: the
        ' count is 0 after the rollback and 1 after the commit.
        Run(m)
        Assert.True(m.btnRollback.Enabled)
        Assert.Single(m.OpenTransactionsList.Strings)
        m.btnRollback.PerformClick()
        Assert.Equal(0, CInt(Shop("SELECT COUNT(*) FROM Fruit WHERE Id = 3")))
        Run(m)
        m.btnCommit.PerformClick()
        Assert.False(m.btnCommit.Enabled)
        Assert.Equal(1, CInt(Shop("SELECT COUNT(*) FROM Fruit WHERE Id = 3")))
    End Sub

    <Fact>
    Public Sub FailedStatementInsideATransactionIsReportedAndRolledBackWithTheRest()
        Dim m = Main()
        ' The second insert reuses Id 1, which already holds Apple, so it fails on the primary key
        ' while the first insert succeeds.
        NewScript(m, "Shop", "INSERT INTO Fruit VALUES (5, 'Kiwi')", "INSERT INTO Fruit VALUES (1, 'Twice')")
        m.RemoveAllTabPages.PerformClick()
        Using a As New DialogAnswerer
            m.btnTransaction.PerformClick()
        End Using
        Try
            Dim seen = Run(m)
            Assert.False(Result(m).IsSuccessful)
            ' Result n = 2 is the Kiwi insert, whose tab must still report success.
            Assert.True(Result(m, 2).IsSuccessful)
            Assert.Contains(seen, Function(s) s.Contains("Violation of PRIMARY KEY"))
            m.btnRollback.PerformClick()
            Assert.Equal(0, CInt(Shop("SELECT COUNT(*) FROM Fruit WHERE Id = 5")))
            ' A commit that fails, here on a lost connection, is reported and leaves the transaction open.
            Run(m)
            ' Closing the last tab's SqlClient connection makes the coming commit fail. A commit
            ' button that is still enabled then shows the transaction is still open.
            Result(m)._SqlClientConnection.Close()
            Using a As New DialogAnswerer
                m.btnCommit.PerformClick()
                Assert.NotEmpty(a.Seen)
            End Using
            Assert.True(m.btnCommit.Enabled)
            m.btnRollback.PerformClick()
            ' Both tabs share the transaction: the first commits it, and the second tab's failure is no error.
            Run(m)
            Using a As New DialogAnswerer
                m.btnCommit.PerformClick()
                Assert.Empty(a.Seen)
            End Using
            ' The Kiwi row survives the commit even though the 'Twice' insert in the same
            ' transaction failed.
            Assert.Equal(1, CInt(Shop("SELECT COUNT(*) FROM Fruit WHERE Id = 5")))
        Finally
            Using a As New DialogAnswerer With {.Answer = AddressOf Yes}
                m.btnTransaction.PerformClick()
            End Using
            Shop("DELETE FROM Fruit WHERE Id = 5")
        End Try
    End Sub

    <Fact>
    Public Sub ConnectionDialogRefusesUntestedAndFailingStringsAndNeedsAnEnvironment()
        Dim m = Main()
        ' A string that does not open: red light, its message, and saving is refused.
        Dim seen = NewConnection(m, "Broken", 0, "Data Source=127.0.0.1,1;Initial Catalog=x;User ID=sa;Password=sa;Encrypt=False;Connect Timeout=2")
        Assert.Contains(seen, Function(s) s.StartsWith("String Error:Microsoft SQL Server"))
        Assert.Contains(seen, Function(s) s.StartsWith(m.AppDb.GetText(1, 5082) & "|"))
        Assert.Contains(seen, Function(s) s.StartsWith(m.AppDb.GetText(1, 5078) & "|"))
        ' An Oracle data source without a database file.
        seen = NewConnection(m, "NoOra", 1, "Data Source=nowhere")
        Assert.Contains(seen, Function(s) s.StartsWith("String Error:Oracle") AndAlso s.Contains("ORA-12154"))
        ' No environment chosen.
        seen = NewConnection(m, "NoEnv", 0, ShopCs, -1)
        Assert.Contains(seen, Function(s) s.StartsWith(m.AppDb.GetText(1, 5080) & "|"))
        ' An old OLE DB string while SQL Server is chosen: its error is shown.
        seen = NewConnection(m, "OldOle", 0, "Provider=SQLOLEDB.1;Data Source=nowhere;")
        Assert.Contains(seen, Function(s) s.StartsWith("String Error:"))
        ' A provider changed after a passed test needs a new test before saving.
        seen = InDialog(m, Sub(r)
                               r.txtConnectionName.Text = "Switched" : r.listConnectionEnvironment.SelectedIndex = 4
                               r.listConnectionProvider.SelectedIndex = 0 : r.boxConnectionString.Text = ShopCs
                               r.btnTestConnection.PerformClick()
                               ' The provider is switched to MySQL after a passed SQL Server test,
                               ' and save is pressed without testing again.
                               r.listConnectionProvider.SelectedIndex = 3
                               r.SaveConnection.PerformClick()
                           End Sub)
        Assert.Contains(seen, Function(s) s.StartsWith(m.AppDb.GetText(1, 5082) & "|"))
        ' None of the five names may have reached ConnectionSet.
        Assert.Equal(0, CInt(TestDatabase.Scalar("SELECT COUNT(*) FROM ConnectionSet WHERE ConnectionName IN ('Broken', 'NoOra', 'NoEnv', 'OldOle', 'Switched')")))
        Assert.Null(ConnectionButton(m, "Broken"))
    End Sub

    <Fact>
    Public Sub ConnectionStringWizardFillsTheDialogsProviderAndString()
        Dim m = Main()
        Dim boxText As String = Nothing, provider As Integer = -1
        Dim kept As String = Nothing
        InDialog(m, Sub(r)
                        ' The box is filled first; kept then shows whether opening the wizard left
                        ' the box text unchanged.
                        r.boxConnectionString.Text = MySqlCs
                        r.ShowOleDbWizard.PerformClick()
                        kept = r.boxConnectionString.Text
                        Dim w = DataManagerOne.My.MyProject.Forms.ConnectionStringBuilder
                        ' The wizard is set to "MySql" and builds the string. That must set the
                        ' dialog's provider to index 3 and write the string with each key on its
                        ' own line.
                        w.CnnTypeCombo.SelectedIndex = w.CnnTypeCombo.FindStringExact("MySql")
                        w.BuildButton.PerformClick()
                        boxText = r.boxConnectionString.Text : provider = r.listConnectionProvider.SelectedIndex
                        r.boxConnectionString.Text = ""
                    End Sub,
                 Function(f)
                     ' Whenever the editor form appears, the MySQL string is typed into its
                     ' multiline box and its accept button is pressed.
                     If f.Text = "Connection String Editor" Then
                         f.Controls.OfType(Of TextBox).First(Function(t) t.Multiline).Text = MySqlCs
                         f.AcceptButton.PerformClick()
                     End If
                     Return True
                 End Function)
        Assert.Equal(MySqlCs, kept)
        Assert.Equal(3, provider)
        Assert.Contains("Server=127.0.0.1;" & vbNewLine, boxText)
        Assert.Contains("Database=dmo_test;" & vbNewLine, boxText)
    End Sub
End Class
