
''' <summary>The script document jobs: snippets and their areas, save and open, run into the boxes, PDF.</summary>
Public Class DocumentJobTests
    Implements IDisposable
    ''' <summary>
    ''' Main window shared by all tests of the class and rebuilt only once it has been disposed.
    ''' </summary>
    Private Shared _main As MainForm
    ''' <summary>
    ''' xUnit creates a new instance for each test, so these captured values are restored in Dispose
    ''' after every test. The constructor turns off the snippet-save question and the execution
    ''' warning.
    ''' </summary>
    Private ReadOnly _ask As Boolean = DataManagerOne.My.MySettings.Default.AskSnippetSave
    Private ReadOnly _warn As Boolean = DataManagerOne.My.MySettings.Default.chkWarnExecution

    Public Sub New()
        DataManagerOne.My.MySettings.Default.AskSnippetSave = False
        DataManagerOne.My.MySettings.Default.chkWarnExecution = False
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        DataManagerOne.My.MySettings.Default.AskSnippetSave = _ask
        DataManagerOne.My.MySettings.Default.chkWarnExecution = _warn
        ' The licence is reset after every test, because the licence test turns it off and a
        ' failure there would otherwise leave it off.
        If _main IsNot Nothing Then _main.LicenseValid = True
    End Sub
    Private Shared _dbCs As String

    ''' <summary>The main window, started once for the class, with a licence set by the test.</summary>
    Private Shared Function Main() As MainForm
        If _main Is Nothing OrElse _main.IsDisposed Then
            _main = TestProgram.Start(1)
            _main.LicenseValid = True
            ' The user's own database on the same stand-in server, with a table to query.
            Dim b As New SqlConnectionStringBuilder(DataManagerOne.My.MySettings.Default.TellanoConnectionString1)
            ' A random 6-hex-digit suffix gives the window's lifetime its own Work database.
            Dim name = "Work" & Guid.NewGuid.ToString("N").Substring(0, 6)
            Using cn As New SqlConnection(b.ConnectionString), cmd As New SqlCommand("CREATE DATABASE " & name, cn)
                cn.Open() : cmd.ExecuteNonQuery()
            End Using
            b.InitialCatalog = name
            _dbCs = b.ConnectionString
            Using cn As New SqlConnection(_dbCs), cmd As New SqlCommand("CREATE TABLE Fruit (Name NVARCHAR(50), Qty INT); INSERT INTO Fruit VALUES ('Apple', 3); INSERT INTO Fruit VALUES ('Pear', 5)", cn)
                cn.Open() : cmd.ExecuteNonQuery()
            End Using
            Using New DialogAnswerer
                ' The connection button is added inside an answerer, so any dialog it raises is
                ' answered without blocking.
                _main.AddConnectionButton("WorkDb", _dbCs, 5, "SQLSERVER")
            End Using
        End If
        Return _main
    End Function

    ''' <summary>Answers Yes to every question box.</summary>
    Private Shared Function Yes(f As Form) As Boolean
        If f.GetType().Name = "MessageBoxForm" Then f.DialogResult = DialogResult.Yes
        Return True
    End Function

    ''' <summary>Picks the work connection and saves the editor's content as a new document (Document menu).</summary>
    Private Shared Function NewDocument(m As MainForm, title As String, text As String) As Integer
        m.FileNewItem1.PerformClick()
        ' The editor gets the text before the save, so the stored document starts with it.
        m.SqlScript.RtfText = text
        ' WorkDb is picked by its position in the Databases list; the save form comes from list
        ' item 2.
        m.BarLinkDatabases.ItemIndex = m.BarLinkDatabases.Strings.IndexOf("WorkDb")
        m.BarLinkDatabases.PerformClick()
        m.BarListItem1.ItemIndex = 2
        m.BarListItem1.PerformClick()
        ' Single() throws if a save form from an earlier step is still open.
        Dim qs = Application.OpenForms.OfType(Of QuickSaveForm).Single()
        qs.Titel1.Text = title
        qs.SaveDocument.PerformClick()
        Application.DoEvents()
        ' DokId is positive once the document is stored. The refusal test shows it stays 0 when
        ' saving fails.
        Return m.CurrentDocument.DokId
    End Function

    ''' <summary>Marks a new snippet at the caret, writes its SQL in the composer and closes it.</summary>
    Private Shared Function AddSnippet(m As MainForm, sql As String) As String
        ' The caret is moved to the end of the document, so each new snippet is marked after the
        ' existing text and snippets.
        m.SqlScript.Document.CaretPosition = m.SqlScript.Document.Range.End
        m.AddMark.PerformClick()
        ' AddMark selects the new snippet in the list, so its name, such as "SqlSnippet_3", can be
        ' read back before the composer closes.
        Dim name = CStr(m.ScriptsOnForm.SelectedValue)
        DataManagerOne.My.MyProject.Forms.SQLComposer.ComposerBox.Text = sql
        DataManagerOne.My.MyProject.Forms.SQLComposer.Close()
        Application.DoEvents()
        Return name
    End Function

    Private Shared Function ShapeText(m As MainForm, name As String) As String
        ' A shape is found by name in the main document. Nothing comes back when there is no such
        ' shape, which the tests use to prove removal.
        Dim s = m.SqlScript.Document.GetShapes(m.SqlScript.Document.Range).Cast(Of DevExpress.XtraRichEdit.API.Native.Shape).FirstOrDefault(Function(x) x.Name = name)
        Return If(s Is Nothing, Nothing, s.TextBox.Document.GetText(s.TextBox.Document.Range))
    End Function

    Private Shared Function Msg(id As Integer) As String
        ' A new ApplicationData is made for each call, and the first argument 1 matches the
        ' window's own AppDb.GetText calls.
        Return New ApplicationData().GetText(1, id)
    End Function

    ''' <summary>Types a name into the snippet-name box of the snippet context menu and presses Enter.</summary>
    Private Shared Sub TypeSnippetName(m As MainForm, name As String)
        m.SnippetName.Text = name
        ' No real key is pressed, so the protected OnKeyUp of the inner TextBox is invoked through
        ' reflection with Enter.
        GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(m.SnippetName.TextBox, {New KeyEventArgs(Keys.Enter)})
        Application.DoEvents()
    End Sub

    Private Shared Function Names(items As IEnumerable) As String()
        Return items.Cast(Of Object).Select(Function(x) CStr(x)).ToArray()
    End Function

    <Fact>
    Public Sub MarkSnippetWithResultLogAndChartAreas()
        Dim m = Main()
        Using answers As New DialogAnswerer With {.Answer = AddressOf Yes}
            ' Yes answers every question here, including one for each added area.
            Dim dokId = NewDocument(m, "Marks", "Fruit report" & vbLf)
            Assert.True(dokId > 0)
            Dim name = AddSnippet(m, "SELECT Name, Qty FROM Fruit")
            Assert.Matches("^SqlSnippet_\d+$", name)
            Assert.Equal(name, m.ScriptCollection.Strings.Last())
            Assert.Equal(name, m.SqlScript.Document.Bookmarks(name).Name)
            Assert.Equal("SELECT Name, Qty FROM Fruit", ShapeText(m, name).Trim())
            Assert.Equal(1, CInt(TestDatabase.Scalar("SELECT COUNT(*) FROM ScriptDefinition WHERE DokId = @p0 AND SnippetName = @p1 AND SqlCode = @p2", dokId, name, "SELECT Name, Qty FROM Fruit")))
            m.AddResult.PerformClick()
            m.AddLog.PerformClick()
            m.AddChart.PerformClick()
            ' Each area's shape is named by a prefix plus the snippet name, and holds the message
            ' text, a space, and the name.
            Assert.Equal(Msg(5036) & " " & name, ShapeText(m, "Table_" & name).Trim())
            Assert.Equal(Msg(5037) & " " & name, ShapeText(m, "DbLog_" & name).Trim())
            Assert.Equal(Msg(5061) & " " & name, ShapeText(m, "Chart_" & name).Trim())
            ' One question for each of the three areas quotes the snippet name.
            Assert.Equal(3, answers.Seen.Where(Function(x) x.Contains("'" & name & "'")).Count())
        End Using
    End Sub

    <Fact>
    Public Sub RenameSelectAndDeleteSnippets()
        Dim m = Main()
        Using answers As New DialogAnswerer With {.Answer = AddressOf Yes}
            Dim dokId = NewDocument(m, "Names", "Two snippets" & vbLf)
            Dim first = AddSnippet(m, "SELECT 1")
            m.AddResult.PerformClick()
            Dim second = AddSnippet(m, "SELECT 2")
            ' Rename the second snippet: bookmark, shape, list and stored definition follow.
            TypeSnippetName(m, "Second Part")
            Assert.Equal({first, "Second_Part"}, Names(m.ScriptsOnForm.Items))
            Assert.Equal("SELECT 2", ShapeText(m, "Second_Part").Trim())
            Assert.Null(ShapeText(m, second))
            Assert.Equal("Second_Part", m.SqlScript.Document.Bookmarks("Second_Part").Name)
            Assert.Equal(1, CInt(TestDatabase.Scalar("SELECT COUNT(*) FROM ScriptDefinition WHERE DokId = @p0 AND SnippetName = 'Second_Part'", dokId)))
            ' Select the first one from the ribbon's snippet list: its bookmark is selected.
            m.ScriptCollection.ItemIndex = 0
            m.ScriptCollection.PerformClick()
            Assert.Equal(first, CStr(m.ScriptsOnForm.SelectedValue))
            ' Picking from the ribbon moves the selection to the start of the snippet's bookmark.
            Assert.Equal(m.SqlScript.Document.Bookmarks(first).Range.Start.ToInt, m.SqlScript.Document.Selection.Start.ToInt)
            ' Delete it: its text box and result area, bookmark, list entry and definition go; the document is stored.
            m.ToolStripMenuItem1.PerformClick()
            ' After the delete only Second_Part's shape remains, so the first snippet's result
            ' area went with it.
            Assert.Equal({"Second_Part"}, m.SqlScript.Document.GetShapes(m.SqlScript.Document.Range).Cast(Of DevExpress.XtraRichEdit.API.Native.Shape).Select(Function(s) s.Name).ToArray())
            Assert.Equal(m.SqlScript.RtfText, CStr(TestDatabase.Scalar("SELECT ScriptRTF FROM DocumentSet WHERE Id = @p0", m.CurrentDocument.DokId)))
            Assert.Null(m.SqlScript.Document.Bookmarks(first))
            Assert.Equal({"Second_Part"}, Names(m.ScriptsOnForm.Items))
            Assert.Equal(1, m.ScriptCollection.Strings.Count)
            Assert.Equal(0, CInt(TestDatabase.Scalar("SELECT COUNT(*) FROM ScriptDefinition WHERE DokId = @p0 AND SnippetName = @p1", dokId, first)))
            ' A snippet whose bookmark is gone is renamed without removing another snippet's bookmark.
            Dim third = AddSnippet(m, "SELECT 3")
            m.SqlScript.Document.RemoveBookmark(m.SqlScript.Document.Bookmarks(third))
            ' The rename runs on the selected third snippet, whose bookmark was removed just
            ' before.
            TypeSnippetName(m, "Third Part")
            Assert.NotNull(m.SqlScript.Document.Bookmarks("Second_Part"))
        End Using
    End Sub

    <Fact>
    Public Sub SavedDocumentOpensAgainWithItsSnippets()
        Dim m = Main()
        Using answers As New DialogAnswerer With {.Answer = AddressOf Yes}
            Dim title = "Stored " & Guid.NewGuid.ToString("N").Substring(0, 4)
            Dim dokId = NewDocument(m, title, "Stored text" & vbLf)
            Dim name = AddSnippet(m, "SELECT Qty FROM Fruit")
            m.AddLog.PerformClick()
            ' Save the version (Document menu), start an empty document, then open the list and pick it.
            m.BarListItem1.ItemIndex = 1
            m.BarListItem1.PerformClick()
            Application.OpenForms.OfType(Of QuickSaveForm).Single().SaveDocument.PerformClick()
            ' The current RTF is written to a temporary file, which File > Open reads back below.
            Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "docjobs-" & Guid.NewGuid.ToString("N") & ".rtf")
            IO.File.WriteAllText(file, m.SqlScript.RtfText)
            m.FileNewItem1.PerformClick()
            Assert.Equal("", m.SqlScript.Text)
            Assert.Empty(m.ScriptsOnForm.Items)
            ' File > Open loads the document written to a file, with its snippet box.
            answers.Answer = Function(f) TypeFileName(f, file)
            m.FileOpenItem1.PerformClick()
            answers.Answer = AddressOf Yes
            Assert.StartsWith("Stored text", m.SqlScript.Text)
            Assert.Equal("SELECT Qty FROM Fruit", ShapeText(m, name).Trim())
            ' List item 0 opens the document list. The title's random suffix makes the entry found
            ' by Contains unique, and selecting it loads the document once DoEvents runs.
            m.BarListItem1.ItemIndex = 0
            m.BarListItem1.PerformClick()
            Dim list = Application.OpenForms.OfType(Of QuickListForm).Single()
            list.QuickListBox.SelectedIndex = list.QuickListBox.Items.Cast(Of String).ToList().FindIndex(Function(x) x.Contains(title))
            Application.DoEvents()
            Assert.Equal(dokId, m.CurrentDocument.DokId)
            Assert.StartsWith("Stored text", m.SqlScript.Text)
            Assert.Equal({name}, Names(m.ScriptsOnForm.Items))
            Assert.Equal("SELECT Qty FROM Fruit", ShapeText(m, name).Trim())
            Assert.NotNull(ShapeText(m, "DbLog_" & name))
            Assert.Equal(name, m.SqlScript.Document.Bookmarks(name).Name)
        End Using
    End Sub

    <Fact>
    Public Sub RunWritesResultsIntoTheTableAndLogBoxes()
        Dim m = Main()
        Using answers As New DialogAnswerer With {.Answer = AddressOf Yes}
            NewDocument(m, "Run", "Run report" & vbLf)
            Dim name = AddSnippet(m, "SELECT Name, Qty FROM Fruit ORDER BY Name")
            m.AddResult.PerformClick()
            m.AddLog.PerformClick()
            m.ExecuteSQL.PerformClick()
            Application.DoEvents()
            Dim table = ShapeText(m, "Table_" & name)
            Assert.Contains("Apple", table)
            Assert.Contains("Pear", table)
            ' A successful run appends "--> OK" at the end of the log box.
            Assert.EndsWith("--> OK", ShapeText(m, "DbLog_" & name).Trim())
            ' The single step of the selected snippet after a change in the database.
            Using cn As New SqlConnection(_dbCs), cmd As New SqlCommand("UPDATE Fruit SET Name = 'Quince' WHERE Name = 'Pear'", cn)
                cn.Open() : cmd.ExecuteNonQuery()
            End Using
            ' A snippet already run is not run again by the single step until its status is reset.
            m.ExecuteSingleSQL.PerformClick()
            Assert.DoesNotContain("Quince", ShapeText(m, "Table_" & name))
            m.ResetStatusToolStripMenuItem.PerformClick()
            m.ExecuteSingleSQL.PerformClick()
            Application.DoEvents()
            Assert.Contains("Quince", ShapeText(m, "Table_" & name))
            ' Running a snippet leaves its SQL text unchanged.
            Assert.Equal("SELECT Name, Qty FROM Fruit ORDER BY Name", ShapeText(m, name).Trim())
            Assert.False(answers.Seen.Any(Function(x) x.Contains("Exception")), String.Join(vbLf, answers.Seen))
            ' A snippet whose text box is gone: the single step runs no other snippet in its place.
            m.ResetStatusToolStripMenuItem.PerformClick()
            Dim gone = AddSnippet(m, "SELECT 2")
            ' Only the snippet's text box is deleted; its list entry stays selected.
            m.SqlScript.Document.Delete(m.SqlScript.Document.GetShapes(m.SqlScript.Document.Range).Cast(Of DevExpress.XtraRichEdit.API.Native.Shape).Single(Function(x) x.Name = gone).Range)
            Dim tabs = m.XtraTabControl1.TabPages.Count
            answers.Seen.Clear()
            m.ExecuteSingleSQL.PerformClick()
            Application.DoEvents()
            ' An unchanged tab count and no messages show that nothing ran in its place.
            Assert.Equal(tabs, m.XtraTabControl1.TabPages.Count)
            Assert.Empty(answers.Seen)
            ' With no snippet selected, No to resetting all asks nothing more.
            m.ScriptsOnForm.SelectedIndex = -1
            answers.Answer = Function(f)
                                 ' Only the first box gets No. This works because a box is already
                                 ' in Seen while it is being answered, so the count is 1 for the
                                 ' first box; Single then shows no second question came.
                                 If f.GetType().Name = "MessageBoxForm" Then f.DialogResult = If(answers.Seen.Count = 1, DialogResult.No, DialogResult.Yes)
                                 Return True
                             End Function
            m.ResetRunStatus.PerformClick()
            Assert.Single(answers.Seen)
        End Using
    End Sub

    ''' <summary>The PDF's streams, inflated, as text.</summary>
    Private Shared Function PdfText(pdf As Byte()) As String
        ' Code page 28591 maps each byte to one character, so string positions equal byte offsets.
        Dim raw = System.Text.Encoding.GetEncoding(28591).GetString(pdf), all As New System.Text.StringBuilder, i = raw.IndexOf("stream" & vbLf)
        While i > 0
            Dim e = raw.IndexOf("endstream", i)
            Try
                ' Data starts 9 bytes after "stream": 7 for "stream" plus the line feed, and 2
                ' that DeflateStream cannot read. For a keyword at offset 100, inflating starts at
                ' 109 and stops before "endstream".
                Using z As New IO.Compression.DeflateStream(New IO.MemoryStream(pdf, i + 9, e - i - 9), IO.Compression.CompressionMode.Decompress), r As New IO.StreamReader(z, System.Text.Encoding.GetEncoding(28591))
                    all.Append(r.ReadToEnd())
                End Using
            Catch ex As Exception
            End Try
            ' The next search starts after "endstream", which is 9 characters long.
            i = raw.IndexOf("stream" & vbLf, e + 9)
        End While
        Return all.ToString()
    End Function

    ''' <summary>
    ''' Forms whose work is already queued. A form answered again before its work runs is not queued
    ''' twice.
    ''' </summary>
    Private Shared ReadOnly _later As New HashSet(Of Form)
    ''' <summary>Does a form's work after the answering tick has returned (so its own message boxes get answered); the form closes itself.</summary>
    Private Shared Function Later(f As Form, work As Action) As Boolean
        ' BeginInvoke defers the work until the answering tick has returned, and the form is
        ' removed from the set once the work has run.
        If _later.Add(f) Then f.BeginInvoke(Sub()
                                                work()
                                                _later.Remove(f)
                                            End Sub)
        ' False is handed back to the answerer for a form whose work is posted here.
        Return False
    End Function

    Private Shared Iterator Function Descendants(c As Control) As IEnumerable(Of Control)
        ' Depth first, each control before its children.
        For Each x As Control In c.Controls
            Yield x
            For Each y In Descendants(x)
                Yield y
            Next
        Next
    End Function

    ''' <summary>Answers a file dialog: types the file name and presses its Open button.</summary>
    Friend Shared Function TypeFileName(f As Form, file As String) As Boolean
        Return Later(f, Sub()
                            Dim all = Descendants(f).ToList()
                            ' The file name box is taken as the first combo box with the editable
                            ' DropDown style, and the button as the first one whose text contains
                            ' "Open".
                            all.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                            all.OfType(Of Button)().First(Function(b) b.Text.Contains("Open")).PerformClick()
                        End Sub)
    End Function

    <Fact>
    Public Sub ExportPdfAndPrintPreview()
        Dim m = Main()
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "docjobs-" & Guid.NewGuid.ToString("N") & ".pdf")
        Using answers As New DialogAnswerer
            ' The preview form is accepted as it is; every other form, here the PDF file dialog,
            ' is answered with the file path.
            answers.Answer = Function(f) f.Text = "Print Preview" OrElse TypeFileName(f, file)
            NewDocument(m, "Pdf", "Quarterly fruit figures" & vbLf)
            m.ExportPDF.PerformClick()
            Dim bytes = IO.File.ReadAllBytes(file)
            Assert.Equal("%PDF", System.Text.Encoding.ASCII.GetString(bytes, 0, 4))
            ' The document's text must appear as a PDF string literal inside one of the inflated
            ' streams.
            Assert.Contains("(Quarterly fruit figures)", PdfText(bytes))
            m.PrintPreview.PerformClick()
            Assert.Contains("Print Preview|Form", answers.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub SupportRequestIsMailedWithItsPdf()
        Dim m = Main()
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        ' Port 0 lets the system pick a free port. The listener is stopped at once so the mail
        ' server can bind that port.
        l.Start() : Dim port = CType(l.LocalEndpoint, Net.IPEndPoint).Port : l.Stop()
        Dim output As New System.Text.StringBuilder
        ' aiosmtpd is started without setuid (-n) on the chosen port. -u keeps Python's output
        ' unbuffered, so each line arrives as it is printed.
        Dim p = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo(If(IO.File.Exists("/usr/bin/python3"), "/usr/bin/python3", "python3"), "-u -m aiosmtpd -n -l 127.0.0.1:" & port) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        AddHandler p.OutputDataReceived, Sub(s, e)
                                             ' OutputDataReceived is raised on another thread, so
                                             ' the builder is written and read under a lock.
                                             SyncLock output
                                                 output.AppendLine(e.Data)
                                             End SyncLock
                                         End Sub
        p.BeginOutputReadLine()
        Try
            ' The pause gives the server time to start listening before the program connects.
            Threading.Thread.Sleep(1500)
            DataManagerOne.My.MySettings.Default.SMTPServer = "127.0.0.1:" & port
            DataManagerOne.My.MySettings.Default.UserEmail = "user@example.org"
            Using answers As New DialogAnswerer
                answers.Answer = Function(f) TypeOf f IsNot SupportRequestForm OrElse Later(f, Sub()
                                                                                              Dim req = CType(f, SupportRequestForm)
                                                                                              req.SupportRequestText.Text = "The report does not open"
                                                                                              req.SendRequest.PerformClick()
                                                                                          End Sub)
                m.SendSupportRequest.PerformClick()
                Dim until = Now.AddSeconds(10)
                ' The loop polls for up to 10 seconds until the server prints the end of a
                ' received message.
                While Now < until AndAlso Not output.ToString().Contains("END MESSAGE")
                    Threading.Thread.Sleep(100)
                End While
                Dim mail = output.ToString()
                Assert.Contains("Support Request - user@example.org", mail)
                Assert.Contains("The report does not open", mail)
                Assert.Matches("application/pdf|\.pdf", mail)
                Assert.Contains("JVBERi", mail)
                ' The only form the answerer saw was the request form; the caption field of each
                ' entry is compared.
                Assert.Equal({"SupportRequestForm"}, answers.Seen.Select(Function(x) x.Split("|"c)(1)).Distinct().ToArray())
            End Using
        Finally
            DataManagerOne.My.MySettings.Default.SMTPServer = ""
            ' In Finally the server setting is cleared and the process is killed, even when the
            ' mail never arrived.
            p.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub UnsentSupportRequestShowsTheMailError()
        Dim m = Main()
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start() : Dim port = CType(l.LocalEndpoint, Net.IPEndPoint).Port : l.Stop()
        ' The port is free with nothing listening on it, so sending fails.
        DataManagerOne.My.MySettings.Default.SMTPServer = "127.0.0.1:" & port
        Try
            Using answers As New DialogAnswerer
                Dim kept = False
                answers.Answer = Function(f) TypeOf f IsNot SupportRequestForm OrElse Later(f, Sub()
                                                                                              Dim req = CType(f, SupportRequestForm)
                                                                                              req.SupportRequestText.Text = "Not sent"
                                                                                              req.SendRequest.PerformClick()
                                                                                              ' kept is true only if the form stays open with its
                                                                                              ' text after the failed send.
                                                                                              kept = req.Visible AndAlso req.SupportRequestText.Text = "Not sent"
                                                                                              req.Close()
                                                                                          End Sub)
                m.SendSupportRequest.PerformClick()
                Assert.True(kept)
                ' For the form's entry the caption field is taken, for other entries the message
                ' text. The result has to be the form and one mail error.
                Assert.Equal({"SupportRequestForm", "Ticket Mail System Communication Failed"}, answers.Seen.Select(Function(x) x.Split("|"c)(If(x.EndsWith("|SupportRequestForm"), 1, 0))).Distinct().ToArray())
            End Using
        Finally
            DataManagerOne.My.MySettings.Default.SMTPServer = ""
        End Try
    End Sub

    <Fact>
    Public Sub RunsAndNewDocumentNeedALicence()
        Dim m = Main()
        Using answers As New DialogAnswerer With {.Answer = AddressOf Yes}
            NewDocument(m, "Licence", "x" & vbLf)
            Dim name = AddSnippet(m, "SELECT 1 AS One")
            m.AddResult.PerformClick()
            m.LicenseValid = False
            answers.Seen.Clear()
            ' With the licence off, each of these two runs and the new document show one message;
            ' Seen has 3 entries of the same pair.
            m.ExecuteSQL.PerformClick()
            m.ExecuteSingleSQL.PerformClick()
            ' The table box still shows its placeholder text, so no run took place.
            Assert.Equal(Msg(5036) & " " & name, ShapeText(m, "Table_" & name).Trim())
            m.FileNewItem1.PerformClick()
            Assert.Equal(Enumerable.Repeat(Msg(5011) & "|" & Msg(5010), 3), answers.Seen)
            ' The refused new document keeps the current snippet list.
            Assert.Equal({name}, Names(m.ScriptsOnForm.Items))
            ' Any licence manager forms left open are closed, so they do not carry into later
            ' tests.
            For Each f In Application.OpenForms.OfType(Of LizenzManager).ToList()
                f.Close()
            Next
        End Using
    End Sub

    <Fact>
    Public Sub MarksNeedAStoredDocument()
        Dim m = Main()
        Using answers As New DialogAnswerer
            m.SqlScript.RtfText = "No document yet"
            ' The new document has no stored id, so every marking button is refused below.
            m.FileNewItem1.PerformClick()
            For Each item In {m.AddMark, m.AddResult, m.AddLog, m.AddChart}
                item.PerformClick()
            Next
            Assert.Equal(Enumerable.Repeat(Msg(5029) & "|" & Msg(5028), 4), answers.Seen)
            Assert.Empty(m.SqlScript.Document.GetShapes(m.SqlScript.Document.Range).Cast(Of DevExpress.XtraRichEdit.API.Native.Shape))
            Assert.Empty(m.ScriptsOnForm.Items)
        End Using
    End Sub

    <Fact>
    Public Sub AreaQuestionAnsweredNoAddsNothing()
        Dim m = Main()
        Using answers As New DialogAnswerer With {.Answer = AddressOf Yes}
            NewDocument(m, "No area", "x" & vbLf)
            Dim name = AddSnippet(m, "SELECT 1")
            ' Every form, question boxes included, is answered No.
            answers.Answer = Function(f)
                                 f.DialogResult = DialogResult.No
                                 Return True
                             End Function
            m.AddResult.PerformClick()
            m.AddLog.PerformClick()
            m.AddChart.PerformClick()
            Assert.Equal({name}, m.SqlScript.Document.GetShapes(m.SqlScript.Document.Range).Cast(Of DevExpress.XtraRichEdit.API.Native.Shape).Select(Function(s) s.Name).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub SnippetNamesMustBeValidAndUnique()
        Dim m = Main()
        Using answers As New DialogAnswerer With {.Answer = AddressOf Yes}
            NewDocument(m, "Rules", "x" & vbLf)
            Dim first = AddSnippet(m, "SELECT 1")
            Dim second = AddSnippet(m, "SELECT 2")
            answers.Seen.Clear()
            ' The first name is refused with the "Bookmark Name" box and the second, a duplicate,
            ' with "Snippet Name". The list, shown below, is unchanged.
            TypeSnippetName(m, "bad-name!")
            TypeSnippetName(m, first)
            Assert.Equal({"Bookmark Name|" & Msg(5040), "Snippet Name|" & Msg(5041)}, answers.Seen.ToArray())
            Assert.Equal({first, second}, Names(m.ScriptsOnForm.Items))
            Assert.NotNull(ShapeText(m, second))
        End Using
    End Sub

    <Fact>
    Public Sub SavingWithoutAConnectionIsRefused()
        Dim m = Main()
        Using answers As New DialogAnswerer
            m.SqlScript.RtfText = "Nothing chosen"
            ' The new document clears the connection choice, so the save below has no database.
            m.FileNewItem1.PerformClick()
            Dim before = CInt(TestDatabase.Scalar("SELECT COUNT(*) FROM DocumentSet"))
            m.BarListItem1.ItemIndex = 2
            m.BarListItem1.PerformClick()
            Dim qs = Application.OpenForms.OfType(Of QuickSaveForm).Single()
            qs.Titel1.Text = "Lost"
            qs.SaveDocument.PerformClick()
            Assert.Contains(answers.Seen, Function(x) x.StartsWith("Speichern Fehlgeschlagen|Sie haben keine Datenbank"))
            Assert.Equal(before, CInt(TestDatabase.Scalar("SELECT COUNT(*) FROM DocumentSet")))
            ' The refused save leaves DokId at 0 and DocumentSet unchanged.
            Assert.Equal(0, m.CurrentDocument.DokId)
            ' The save form is closed here because the refused save leaves it open.
            qs.Close()
        End Using
    End Sub

End Class
