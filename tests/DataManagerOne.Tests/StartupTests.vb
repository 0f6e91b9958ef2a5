Imports DataManagerOne

''' <summary>The start-up chain of the main window (Form1_Load) on the SQL Server stand-in.</summary>
Public Class StartupTests

    <Fact>
    Public Sub FirstStartRegistersUserCreatesArchiveAndBuildsTheWindow()
        Dim main = TestProgram.Start(1)
        Dim db As New ApplicationData
        ' The user and the user's archive exist, and the archive is selected.
        Assert.Equal(1, CInt(TestDatabase.Scalar("SELECT COUNT(*) FROM UserSet WHERE UserName = @p0", Environment.UserName)))
        Dim archiveId = CInt(TestDatabase.Scalar("SELECT Id FROM Applications WHERE Owner = @p0", Environment.UserName))
        Assert.Equal(archiveId, main.ApplicationId)
        Assert.Equal("SQL Data Manager User Archive", main.ApplicationName)
        Assert.Equal(archiveId, main.AppDb.ApplicationId)
        ' English captions from the text table.
        Assert.Equal(db.GetText(1, 1), main.btnAnwendung.Caption)
        Assert.Equal(db.GetText(1, 6), main.ExecuteSQL.Caption)
        Assert.True(main.Visible)
        main.Close()
    End Sub
End Class
