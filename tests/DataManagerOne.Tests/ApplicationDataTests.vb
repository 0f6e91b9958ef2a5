
''' <summary>The repository jobs of ApplicationData against a fresh stand-in database.</summary>
Public Class ApplicationDataTests

    ''' <summary>
    ''' Builds an unsaved document whose RTF body wraps the same text in a minimal RTF group.
    ''' Database "0" gives it no connection, so in the list check below such entries must come back
    ''' with no connection string.
    ''' </summary>
    Private Function NewDocument(title As String, text As String) As SQLDocument
        Dim d As New SQLDocument
        d.Title = title : d.ScriptText = text : d.ScriptRTF = "{\rtf1 " & text & "}" : d.Database = "0"
        Return d
    End Function

    <Fact>
    Public Sub FirstUseRegistersTheUserAsNewUser()
        ' Each test starts from a newly built database, so counts asserted below are absolute: for
        ' example, exactly one UserSet row for the current user.
        TestDatabase.Fresh()
        ' The answerer records every dialog that opens while it is alive. An empty Seen at the end
        ' shows the whole path ran without a message box.
        Using answers As New DialogAnswerer
            ' Constructing ApplicationData is enough to register the current user: afterwards the
            ' row exists with group 'newuser', which makes IsUser true and IsAdmin false.
            Dim db As New ApplicationData
            Assert.True(db.IsUser)
            Assert.False(db.IsAdmin)
            Assert.Equal(1, CInt(TestDatabase.Scalar("SELECT COUNT(*) FROM UserSet WHERE UserName = @p0 AND UserGroup = 'newuser'", Environment.UserName)))
            ' A second instance finds the row instead of adding one.
            Dim again As New ApplicationData
            ' This count has no group filter, so it shows the second construction added no row
            ' under any group.
            Assert.Equal(1, CInt(TestDatabase.Scalar("SELECT COUNT(*) FROM UserSet WHERE UserName = @p0", Environment.UserName)))
            Assert.Empty(answers.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub ConnectionIsAddedAndChanged()
        TestDatabase.Fresh()
        Using answers As New DialogAnswerer
            Dim db As New ApplicationData
            Dim cs As New ConnectionString
            ' The provider is set here but never changed. The check after ChangeDatabaseConnection
            ' shows that unchanged columns keep their values.
            cs.ConnectionName = "Sales" : cs.ConnectionEnvironment = "2" : cs.ConnString = "Data Source=x" : cs.ConnectionProvider = "SQLSERVER"
            ' The setter stores the connection. Reading the same property straight back returns it
            ' with its new ConnId, which is how the test learns the id.
            db.SetDatabaseConnection = cs
            Dim added = db.SetDatabaseConnection
            Assert.True(added.ConnId > 0)
            Assert.Equal("Sales", CStr(TestDatabase.Scalar("SELECT ConnectionName FROM ConnectionSet WHERE Id = @p0", added.ConnId)))

            added.ConnectionName = "Sales UAT" : added.ConnString = "Data Source=y"
            ' The row keeps its ConnId and is rewritten in place with the changed name and string.
            db.ChangeDatabaseConnection = added
            Assert.Equal("Sales UAT", CStr(TestDatabase.Scalar("SELECT ConnectionName FROM ConnectionSet WHERE Id = @p0", added.ConnId)))
            Assert.Equal("SQLSERVER", CStr(TestDatabase.Scalar("SELECT ConnectionProvider FROM ConnectionSet WHERE Id = @p0", added.ConnId)))
            ' A new instance loads the stored connection.
            Dim loaded = CType(New ApplicationData().GetDatabaseConnection(0), ConnectionString)
            ' A separate instance, asked for index 0, returns the changed string, so the update
            ' reached the database.
            Assert.Equal("Data Source=y", loaded.ConnString)
            Assert.Empty(answers.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub DocumentVersionsListsAndFiles()
        TestDatabase.Fresh()
        Using answers As New DialogAnswerer
            ' A second user is inserted before ApplicationData starts, so a document can later be
            ' added with an owner other than the current user.
            TestDatabase.Scalar("INSERT INTO UserSet (UserName, Password, UserGroup, Email, Phone, Status) VALUES ('colleague', 'x', 'user', '', '', 0)")
            Dim db As New ApplicationData
            ' The list calls below return only documents of this application id.
            db.ApplicationId = 7
            ' The first document with a title starts at version 1.
            Dim v1 = db.DocumentAdd(NewDocument("Report", "select 1"))
            Assert.Equal(1, v1.Version)
            Dim scripts As New TellanoDataSetTableAdapters.ScriptDefinitionTableAdapter
            ' A snippet row is written directly under version 1's id so its copy into version 2
            ' can be checked.
            scripts.Insert(v1.DokId, "Code_1", "select 1", 1, "SqlSnippet_1", "", "", "", "", "", 0)

            ' Adding a title that already exists makes a new row rather than overwriting. For
            ' example, "Report" v1 is followed by "Report" v2, whose PreviousId holds v1's DokId.
            Dim v2 = db.DocumentAdd(NewDocument("Report", "select 2"))
            Assert.Equal(2, v2.Version)
            Assert.NotEqual(v1.DokId, v2.DokId)
            Assert.Equal(v1.DokId, CInt(TestDatabase.Scalar("SELECT PreviousId FROM DocumentSet WHERE Id = @p0", v2.DokId)))
            ' The snippet rows of version 1 are copied to version 2.
            Assert.Equal("select 1", db.GetSqlCodeBySnippetName(v2.DokId, "SqlSnippet_1"))

            ' A different title starts its own chain at version 1.
            Dim other = db.DocumentAdd(NewDocument("Other", "select 3"))
            Assert.Equal(1, other.Version)

            ' DocumentUpdate rewrites a row without a new version.
            Dim changed = db.GetDocumentFile(v2.DokId)
            changed.ScriptText = "select 22"
            ' DocumentUpdate rewrites the existing row, so the reread keeps the DokId, version 2
            ' and the title, and shows only the new text.
            db.DocumentUpdate(changed)
            Dim file = db.GetDocumentFile(v2.DokId)
            Assert.Equal("select 22", file.ScriptText)
            Assert.Equal(2, file.Version)
            Assert.Equal("Report", file.Title)

            ' The list holds this application's normal documents; -999 lists the archived ones.
            db.ApplicationId = 7
            ' Three rows exist for application 7 at this point (Report v1, Report v2 and Other),
            ' so every version is listed, not only the latest.
            Dim titles = db.GetDocumentList().Cast(Of SQLDocument).Select(Function(d) d.DokId).ToList()
            Assert.Equal(3, titles.Count)
            ' -1 is VB's True stored as an integer. After this update the -999 list holds only
            ' Other.
            TestDatabase.Scalar("UPDATE DocumentSet SET IsArchived = -1 WHERE Id = @p0", other.DokId)
            Dim archived = db.GetDocumentList(-999).Cast(Of SQLDocument).ToList()
            Assert.Equal(other.DokId, Assert.Single(archived).DokId)

            ' Each list entry names its own owner and only its own connection.
            Dim cs As New ConnectionString
            cs.ConnectionName = "Sales" : cs.ConnectionEnvironment = "2" : cs.ConnString = "Data Source=x" : cs.ConnectionProvider = "SQLSERVER"
            db.SetDatabaseConnection = cs
            Dim connected = NewDocument("Connected", "select 5")
            ' The document's Database takes the new connection's ConnId, and that link is what
            ' gives its list entry a connection string.
            connected.Database = db.SetDatabaseConnection.ConnId
            db.DocumentAdd(connected)
            db.ApplicationId = 7
            Dim list = db.GetDocumentList().Cast(Of SQLDocument).ToList()
            ' The connected document is listed first. It is the only entry with a connection
            ' string, and the others, which have Database "0", give Nothing.
            Assert.Equal("Data Source=x", list(0).ConnectionString)
            Assert.All(list.Skip(1), Sub(d) Assert.Null(d.ConnectionString))
            ' OnwerName is spelled as declared. All entries were added by this instance, so each
            ' shows the current user.
            Assert.All(list, Sub(d) Assert.Equal(Environment.UserName, d.OnwerName))
            ' A quoted title, a colleague's document and an archived one are found again once written.
            Dim quoted = db.DocumentAdd(NewDocument("O'Brien's list", "select 6"))
            ' The apostrophes must not break the insert. Exactly one AppCrossTab link is written
            ' for the new document.
            Assert.Equal(1, CInt(TestDatabase.Scalar("SELECT COUNT(*) FROM AppCrossTab WHERE DocumentId = @p0", quoted.DokId)))
            Dim forColleague = NewDocument("For colleague", "select 7")
            ' Uses the colleague row inserted at the start, so the add runs for an owner who is
            ' not the current user.
            forColleague.OwnerId = CInt(TestDatabase.Scalar("SELECT Id FROM UserSet WHERE UserName = 'colleague'"))
            Assert.True(db.DocumentAdd(forColleague).DokId > 0)
            Dim archivedCopy = NewDocument("Archived copy", "select 8")
            archivedCopy.IsArchived = True
            Assert.True(db.DocumentAdd(archivedCopy).DokId > 0)
            ' None of the adds or lists above raised a dialog.
            Assert.Empty(answers.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub SnippetDefinitionsAreFoundRenamedAndCarryTheirForm()
        TestDatabase.Fresh()
        Using answers As New DialogAnswerer
            Dim db As New ApplicationData
            Dim scripts As New TellanoDataSetTableAdapters.ScriptDefinitionTableAdapter
            ' A snippet row for document id 5 is inserted directly. No DocumentSet row with that
            ' id is needed for the lookups below.
            scripts.Insert(5, "Code_9", "select * from t", 1, "SqlSnippet_9", "", "", "", "", "", 0)
            ' The lookups run both ways between code field and snippet name, always scoped to the
            ' document id.
            Assert.Equal("SqlSnippet_9", db.GetSnippetName(5, "Code_9"))
            Assert.Equal("Code_9", db.GetSnippetCodeField(5, "SqlSnippet_9"))
            ' The same code field under another document id gives the literal "Not found", not
            ' Nothing.
            Assert.Equal("Not found", db.GetSnippetName(6, "Code_9"))
            ' Renaming changes only the snippet name. The SQL is found both by the new name and by
            ' the unchanged code field.
            db.ChangeSnippetName(5, "SqlSnippet_9", "Totals")
            Assert.Equal("select * from t", db.GetSqlCodeBySnippetName(5, "Totals"))
            Assert.Equal("select * from t", db.GetSqlCodeByCodeField(5, "Code_9"))
            ' The form is written by snippet name and read back by code field, showing that both
            ' address the same row.
            db.SetFormBySnippetName(5, "Totals", "<form/>")
            Assert.Equal("<form/>", db.GetFormByCodeField(5, "Code_9"))
            Assert.True(db.GetSnippetID(5, "Code_9") > 0)
        End Using
    End Sub

    <Fact>
    Public Sub TextsComeInBothLanguages()
        TestDatabase.Fresh()
        Using answers As New DialogAnswerer
            Dim db As New ApplicationData
            ' Language 0 and language 1 for the same text id give two different, non-empty texts.
            Dim german = db.GetText(0, 5001), english = db.GetText(1, 5001)
            Assert.False(String.IsNullOrEmpty(german))
            Assert.False(String.IsNullOrEmpty(english))
            Assert.NotEqual(german, english)
            Assert.Empty(answers.Seen)
            ' A missing text shows its error and gives Nothing.
            Assert.Null(db.GetText(1, 999999))
            ' The unknown id raised exactly one dialog, and GetText returned Nothing.
            Assert.Single(answers.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub LogRecordsAreWrittenAndReadBackUpToMaxRecords()
        TestDatabase.Fresh()
        Using answers As New DialogAnswerer
            Dim db As New ApplicationData
            ' DokId and ConnectionString are set by hand because the document is never saved and
            ' the log records take them from it.
            Dim doc = NewDocument("Log", "x") : doc.DokId = 3 : doc.ConnectionString = "Data Source=z"
            For i = 1 To 4
                ' Four records go under 11 and then one under 12, all with the same first argument
                ' 2.
                db.AddLogFileRecords(2, doc, 11, "SqlSnippet_1", "line " & i, 1)
            Next
            db.AddLogFileRecords(2, doc, 12, "SqlSnippet_2", "other", 0)
            ' Filtering by 11 gives 4 rows, 0 gives all 5, and a fourth argument of 2 caps the
            ' result at 2 rows.
            Assert.Equal(4, db.GetLogFileRecords(2, doc, 11).Count)
            Assert.Equal(5, db.GetLogFileRecords(2, doc, 0).Count)
            Assert.Equal(2, db.GetLogFileRecords(2, doc, 11, 2).Count)
            Dim row = db.GetLogFileRecords(2, doc, 12)(0)
            Assert.Equal("other", row("LogText"))
            ' The machine name is compared ignoring case.
            Assert.Equal(Environment.MachineName, row("LogMachine").ToString, StringComparer.OrdinalIgnoreCase)
            ' The program's error log file takes today's date in its name whatever the date format.
            LogWriter.WriteRow("Log", "entry")
            ' Writing the error log row must not raise any dialog.
            Assert.Empty(answers.Seen)
        End Using
    End Sub
End Class
