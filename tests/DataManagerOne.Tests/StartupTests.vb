
''' <summary>The start-up chain of the main window (Form1_Load) on the SQL Server stand-in.</summary>
Public Class StartupTests

    ''' <summary>
    ''' The test passes its own answerer, so Start creates none and every dialog of this start lands
    ''' in answers.Seen; AnswerStart fills in only the password check, and the answerer then
    ''' confirms or closes each other dialog.
    ''' </summary>
    <Fact>
    Public Sub FirstStartRegistersUserCreatesArchiveAndBuildsTheWindow()
        ' Starts from a new database, so the rows counted below cannot be left over from an
        ' earlier test.
        TestDatabase.Fresh()
        ' Connections in CIT, UAT and PROD only (no DEV, no IIT).
        TestDatabase.Scalar("INSERT INTO ConnectionSet (ConnectionName, Environment, ConnectionString, Status, ConnectionProvider) VALUES ('Prod db', 1, 'Data Source=a', 1, 'ORACLE'), ('Cit db', 4, 'Data Source=b', 1, 'SQLSERVER'), ('Uat db', 2, 'Server=c', 1, 'MYSQL')")
        Dim answers As New DialogAnswerer With {.Answer = AddressOf TestProgram.AnswerStart}
        ' firstStart:=True stores FirstStart before the window is shown, which is what brings up
        ' the first-start message and the account form checked below.
        Dim main = TestProgram.Start(1, False, answers, firstStart:=True)
        ' Stopping the timer ends the answering; Seen keeps what the start recorded.
        answers.Dispose()
        Dim db As New ApplicationData
        ' The user and the user's archive exist, and the archive is selected.
        Assert.Equal(1, CInt(TestDatabase.Scalar("SELECT COUNT(*) FROM UserSet WHERE UserName = @p0", Environment.UserName)))
        ' The archive is looked up by its owner, the Windows user name under which the program
        ' registered the user.
        Dim archiveId = CInt(TestDatabase.Scalar("SELECT Id FROM Applications WHERE Owner = @p0", Environment.UserName))
        Assert.Equal(archiveId, main.ApplicationId)
        Assert.Equal("SQL Data Manager User Archive", main.ApplicationName)
        ' The archive id has to reach both the window and its AppDb.
        Assert.Equal(archiveId, main.AppDb.ApplicationId)
        ' English captions from the text table.
        Assert.Equal(db.GetText(1, 1), main.btnAnwendung.Caption)
        Assert.Equal(db.GetText(1, 6), main.ExecuteSQL.Caption)
        ' The first-start message, then the account form; the flag is stored.
        Assert.Contains(answers.Seen, Function(s) s.Contains(db.GetText(1, 5004)))
        ' Seen entries read "title|text"; a form without a msgbox_text field records its type name
        ' after the bar, so this matches the account form.
        Assert.Contains(answers.Seen, Function(s) s.EndsWith("|FormUserAccount"))
        Assert.False(DataManagerOne.My.MySettings.Default.FirstStart)
        ' The connections page: a group per environment with connections, and the database list.
        Dim groups = main.RibbonControl1.Pages(1).Groups
        Assert.Equal({"CIT", "UAT", "PROD"}, Enumerable.Range(0, 3).Select(Function(i) groups(i).Text).ToArray())
        Assert.Equal({"Cit db", "Uat db", "Prod db"}, Enumerable.Range(0, 3).Select(Function(i) groups(i).ItemLinks(0).Item.Caption).ToArray())
        ' The database list, unlike the groups, keeps the order of the INSERT.
        Assert.Equal({"Prod db", "Cit db", "Uat db"}, main.BarLinkDatabases.Strings.Cast(Of String).ToArray())
        ' A stored connection chosen by its button keeps its provider, and the document takes its id.
        groups(1).ItemLinks(0).Item.PerformClick()
        Assert.Equal(DataTabControl.DbMode.IsMySql, main._ConnectionType)
        Assert.Equal(CInt(TestDatabase.Scalar("SELECT Id FROM ConnectionSet WHERE ConnectionName = 'Uat db'")), main.CurrentDocument.ConnectionId)
        ' The PROD button is the row stored with ORACLE.
        groups(2).ItemLinks(0).Item.PerformClick()
        Assert.Equal(DataTabControl.DbMode.IsOracle, main._ConnectionType)
        ' The memory captions show the used share: 100 / Total * (Total - Available).
        main.GetType().GetMethod("TickTimer_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main, {Nothing, EventArgs.Empty})
        Dim info = My.Computer.Info
        ' Example: with 16 GB total and 4 GB available, used = 100 / 16 * 12 = 75, so the
        ' caption's last word must lie between 72 and 78; the margin lets memory change between
        ' the tick and this reading.
        Dim used = 100 / info.TotalPhysicalMemory * (info.TotalPhysicalMemory - info.AvailablePhysicalMemory)
        Assert.InRange(CInt(main.PhysicalMemory.Caption.Split(" "c).Last()), used - 3, used + 3)
        Assert.True(main.Visible)
        Assert.True(main.NotifyIcon1.Visible)
        ' Without this flag Close only sends the window to the tray, as the tray test shows.
        main.ExitApplicationNow = True
        main.Close()
    End Sub

    <Fact>
    Public Sub StoredGermanIsKeptAndASecondUserGetsAnArchive()
        ' Creates a new repository, in which this user gets the archive.
        Dim main = TestProgram.Start(1)
        main.ExitApplicationNow = True
        main.Close()
        ' The archive now belongs to someone else: this user gets one of their own.
        TestDatabase.Scalar("UPDATE Applications SET Owner = 'someone else'")
        ' fresh:=False keeps the database of the first start; language 0 is stored beforehand.
        main = TestProgram.Start(0, False)
        Assert.Equal(0, DataManagerOne.My.MySettings.Default.Language)
        Assert.Equal(0, main.MainLanguage)
        Assert.Equal(New ApplicationData().GetText(0, 6), main.ExecuteSQL.Caption)
        ' Two archives: the reassigned one and the new one created for this user.
        Assert.Equal(2, CInt(TestDatabase.Scalar("SELECT COUNT(*) FROM Applications")))
        Assert.Equal(CInt(TestDatabase.Scalar("SELECT Id FROM Applications WHERE Owner = @p0", Environment.UserName)), main.ApplicationId)
        main.SetEnglish.PerformClick()
        main.ExitApplicationNow = True
        main.Close()
    End Sub

    <Fact>
    Public Sub WrongPasswordEndsTheProgram()
        ' AnswerStart types this value into the password check.
        TestProgram.Password = "wrong"
        Try
            Dim main = TestProgram.Start(1)
            ' The program ended inside Form1_Load; Start catches the ObjectDisposedException and
            ' returns the disposed window.
            Assert.True(main.IsDisposed)
            Assert.Equal(0, CInt(TestDatabase.Scalar("SELECT COUNT(*) FROM UserSet WHERE Password = 'wrong'")))
        Finally
            ' Restored so that later tests pass the password check.
            TestProgram.Password = "password"
        End Try
    End Sub

    <Fact>
    Public Sub StopFileInTheStartFolderEndsTheProgramBeforeStartUp()
        Dim stopFile = IO.Path.Combine(Application.StartupPath, "stop.txt")
        IO.File.WriteAllText(stopFile, "")
        Try
            Dim main = TestProgram.Start(1)
            Assert.True(main.IsDisposed)
            ' No archive row shows that the start-up chain never ran.
            Assert.Equal(0, CInt(TestDatabase.Scalar("SELECT COUNT(*) FROM Applications")))
        Finally
            IO.File.Delete(stopFile)
        End Try
    End Sub

    <Fact>
    Public Sub StartMinimisedAndClosingGoToTheTrayAndTheTrayBringsTheWindowBack()
        Dim main = TestProgram.Start(1, minimized:=True)
        ' WaitFor pumps window messages for at most 5 s until the state changes.
        Assert.True(TestProgram.WaitFor(Function() main.WindowState = FormWindowState.Minimized))
        Assert.True(main.NotifyIcon1.Visible)
        main.GetType().GetMethod("NotifyIcon1_MouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main, {main.NotifyIcon1, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
        Assert.True(TestProgram.WaitFor(Function() main.WindowState <> FormWindowState.Minimized))
        Assert.True(main.Visible)
        Assert.False(main.NotifyIcon1.Visible)
        ' Close without ExitApplicationNow must leave the window alive, back in the tray.
        main.Close()
        Assert.False(main.IsDisposed)
        Assert.True(TestProgram.WaitFor(Function() main.WindowState = FormWindowState.Minimized))
        Assert.True(main.NotifyIcon1.Visible)
        ' The tray menu's last entry ends the program and removes the tray icon.
        Dim menu = main.QuickLaunchMenu
        ' The tray menu's last item is clicked.
        menu.Items(menu.Items.Count - 1).PerformClick()
        Assert.True(main.ExitApplicationNow)
        Assert.True(main.IsDisposed)
        Assert.False(main.NotifyIcon1.Visible)
    End Sub

    <Fact>
    Public Sub UnreachableRepositoryShowsItsMessage()
        TestDatabase.Fresh()
        Dim good = DataManagerOne.My.MySettings.Default.TellanoConnectionString1
        ' Reading the default instance creates the window if none exists.
        Dim main = DataManagerOne.My.MyProject.Forms.MainForm
        Assert.True(main.CheckDbConnection(good))
        Assert.False(main.CheckDbConnection(good.Replace("Initial Catalog=", "Initial Catalog=Missing")))
        ' Port 1 on the loopback address is used as an unreachable server, with a short timeout so
        ' the check fails quickly.
        Assert.False(main.CheckDbConnection("Data Source=127.0.0.1,1;Connect Timeout=2;Encrypt=False"))
        ' Clears the default instance so Start builds a new window.
        DataManagerOne.My.MyProject.Forms.MainForm = Nothing
        ' A start against it shows the message with the string and goes no further.
        Dim dead = "Data Source=127.0.0.1,1;Connect Timeout=1;Encrypt=False"
        DataManagerOne.My.MySettings.Default("TellanoConnectionString1") = dead
        Try
            Using a As New DialogAnswerer
                ' fresh:=False is needed, since Fresh would overwrite the setting with a working
                ' string.
                main = TestProgram.Start(1, fresh:=False, answers:=a)
                Assert.Contains(a.Seen, Function(s) s.Contains(dead))
                Assert.True(main.IsDisposed)
            End Using
        Finally
            ' Restored even when an assert fails, so later tests reach a working repository.
            DataManagerOne.My.MySettings.Default("TellanoConnectionString1") = good
        End Try
    End Sub

    <Fact>
    Public Sub SnippetAndFormFontsAreKeptAndTakenFromTheirEditorAndDialogs()
        ' The font is stored before the start, so the window must read it from the settings.
        DataManagerOne.My.MySettings.Default.SnippetFont = New Drawing.Font("DejaVu Serif", 10, Drawing.FontStyle.Bold)
        Dim main = TestProgram.Start(1)
        Dim stored = Function() DataManagerOne.My.MySettings.Default.SnippetFont
        Assert.Equal({"DejaVu Serif", "10"}, {stored().Name, CStr(stored().Size)})
        ' A family typed into the editor keeps the stored size and style.
        main.DefaultSnippetFont.EditValue = "DejaVu Sans"
        Assert.Equal({"DejaVu Sans", "10", "True"}, {stored().Name, CStr(stored().Size), CStr(stored().Bold)})
        ' A font confirmed in the dialog is stored whole, for snippets and for forms.
        Using a As New DialogAnswerer With {.Answer = Function(f)
                                                          f.DialogResult = DialogResult.OK
                                                          Return True
                                                      End Function}
            ' The dialog is preset with the font it will hand back on OK.
            main.DefaultSnippetFontDialog.Font = New Drawing.Font("DejaVu Sans Mono", 14)
            main.DefaultSnippetFont.PerformClick()
            Assert.Equal({"DejaVu Sans Mono", "14"}, {stored().Name, CStr(stored().Size)})
            Assert.Equal("DejaVu Sans Mono", main.DefaultSnippetFont.EditValue)
            main.DefaultFormFontDialog.Font = New Drawing.Font("DejaVu Sans", 16)
            main.DefaultFormFont.PerformClick()
            ' The form font is stored whole, size 16 included.
            Assert.Equal(16, DataManagerOne.My.MySettings.Default.FormFont.Size)
        End Using
        main.ExitApplicationNow = True
        main.Close()
    End Sub
End Class
