' Handles testing SQL from the composer and managing quick-launch entries. Checking a query runs
' the composer text, or the selected part of it, against the current document's connection. The
' provider is chosen by ConnectionMode, and the rows appear as a new grid tab in a shared result
' window built by cmdQueryForm. Adding or deleting a quick-launch entry looks up the current
' snippet in the QuickApp table, asks the user, changes that table and then calls ReloadQuickApps,
' which rebuilds MainForm's QuickLaunchMenu from the stored rows. Each rebuilt menu item opens its
' snippet's SQL and stored form in a test-mode designer window, using the connection saved with
' the entry.
Imports Microsoft.Win32
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Management
Imports DevExpress
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Columns
Imports Oracle.DataAccess.Client
Imports MySql.Data.MySqlClient


Partial Public Class SQLComposer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Result window shared by all query checks. cmdQueryForm creates it with a single TabControl
    ''' as Controls(0), and CheckQuery_ItemClick creates a new one after the user has closed and so
    ''' disposed it, so tabs pile up only while the window stays open.
    ''' </summary>
    Dim _QuickForm As Windows.Forms.Form


    ''' <summary>
    ''' Any edit of the search text resets the background of the whole document to transparent,
    ''' removing highlighting left on the composer text; BeginUpdateCharacters and
    ''' EndUpdateCharacters are paired so the change is applied as one update.
    ''' </summary>
    Private Sub ToolStripSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripSearch.TextChanged
        Dim cp As DevExpress.XtraRichEdit.API.Native.CharacterProperties = ComposerBox.Document.BeginUpdateCharacters(ComposerBox.Document.Range)
        cp.BackColor = Color.Transparent
        ComposerBox.Document.EndUpdateCharacters(cp)
    End Sub

    Private Sub ComposerBox_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ComposerBox.MouseClick

        ' Only the right button opens the context menu; the click location is relative to
        ' ComposerBox, so it is converted to screen coordinates for Show.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            rtbContext.Show(ComposerBox.PointToScreen(e.Location))
        End If
    End Sub

    Private Sub CheckQuery_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles CheckQuery.ItemClick
        Dim MySqlString As String = ComposerBox.Text
        Dim NewDataTable As New DataTable

        ' The connection string is taken from the current document on every check, so switching
        ' documents changes the target without other steps.
        _ConnectionString = MainForm.CurrentDocument.ConnectionString

        ' A selection longer than three characters runs alone; selecting "SELECT 1" (8 characters)
        ' runs just that, while a selection of three or fewer characters, or none, runs the whole
        ' composer text.
        If ComposerBox.Document.Selection.Length > 3 Then
            MySqlString = ComposerBox.Document.GetText(ComposerBox.Document.Selection)
        End If

        ' Every branch opens a connection with its provider's classes, fills the table through a
        ' data adapter and closes. On an exception it shows localized text 5062 with the exception
        ' message after two carriage returns, disposes the connection and returns before any tab
        ' is added. A ConnectionMode outside the four names matches no branch, leaving the table
        ' empty, and an empty grid tab is still shown.
        Select Case ConnectionMode
            Case "Native"
                Dim SqlDbConnection As SqlConnection = Nothing
                Try
                    SqlDbConnection = New SqlConnection(_ConnectionString)
                    SqlDbConnection.Open()
                    Dim CmdPro As New SqlDataAdapter(MySqlString, SqlDbConnection)

                    CmdPro.Fill(NewDataTable)
                    SqlDbConnection.Close()
                Catch exp As Exception
                    Dim Message As String
                    Message = MainForm.AppDb.GetText(MainForm.MainLanguage, 5062) + ControlChars.Cr + ControlChars.Cr + exp.Message
                    MsgBox(Message, MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal, "SQL Server: Error")
                    If SqlDbConnection IsNot Nothing Then SqlDbConnection.Dispose()
                    Exit Sub
                End Try
            Case "Oracle"
                Dim SqlDbConnection As OracleConnection = Nothing
                Try
                    SqlDbConnection = New OracleConnection(_ConnectionString)
                    SqlDbConnection.Open()
                    Dim CmdPro As New OracleDataAdapter(MySqlString, SqlDbConnection)
                    CmdPro.Fill(NewDataTable)
                    SqlDbConnection.Close()
                Catch exp As Exception
                    Dim Message As String
                    Message = MainForm.AppDb.GetText(MainForm.MainLanguage, 5062) + ControlChars.Cr + ControlChars.Cr + exp.Message
                    MsgBox(Message, MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal, "Oracle Server: Error")
                    If SqlDbConnection IsNot Nothing Then SqlDbConnection.Dispose()
                    Exit Sub
                End Try
            Case "OleDb"
                Dim SqlDbConnection As OleDbConnection = Nothing
                Try
                    SqlDbConnection = New OleDbConnection(_ConnectionString)
                    SqlDbConnection.Open()
                    Dim CmdPro As New OleDbDataAdapter(MySqlString, SqlDbConnection)
                    CmdPro.Fill(NewDataTable)
                    SqlDbConnection.Close()
                Catch exp As Exception
                    Dim Message As String
                    Message = MainForm.AppDb.GetText(MainForm.MainLanguage, 5062) + ControlChars.Cr + ControlChars.Cr + exp.Message
                    MsgBox(Message, MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal, "OleDb: Error")
                    If SqlDbConnection IsNot Nothing Then SqlDbConnection.Dispose()
                    Exit Sub
                End Try
            Case "MySql"
                Dim SqlDbConnection As MySqlConnection = Nothing
                Try
                    SqlDbConnection = New MySqlConnection(_ConnectionString)
                    SqlDbConnection.Open()
                    Dim CmdPro As New MySqlDataAdapter(MySqlString, SqlDbConnection)
                    CmdPro.Fill(NewDataTable)
                    SqlDbConnection.Close()
                Catch exp As Exception
                    Dim Message As String
                    Message = MainForm.AppDb.GetText(MainForm.MainLanguage, 5062) + ControlChars.Cr + ControlChars.Cr + exp.Message
                    MsgBox(Message, MsgBoxStyle.Critical + MsgBoxStyle.ApplicationModal, "MySql Server: Error")
                    If SqlDbConnection IsNot Nothing Then SqlDbConnection.Dispose()
                    Exit Sub
                End Try
        End Select

        ' A closed result window is disposed, so a fresh one is built here to give the new grid a
        ' live TabControl; cmdQueryForm also empties _QuickGrids, so keys start again at 0.
        If _QuickForm.IsDisposed Then
            cmdQueryForm()
        End If

        Dim NewDataGrid As New GridControl
        NewDataGrid.DataSource = (NewDataTable)
        NewDataGrid.RefreshDataSource()


        ' Keys are the count before adding, so grids are numbered 0, 1, 2 in creation order, and
        ' Count - 1 below always refers to the grid just added.
        _QuickGrids.Add(_QuickGrids.Count, NewDataGrid)

        Dim MyTabControl As TabControl = _QuickForm.Controls(0)

        ' Tab captions count from 1: with two tabs already open the new one is "Tab 3", and it is
        ' then made the selected tab.
        MyTabControl.TabPages.Add("Tab " & MyTabControl.TabPages.Count + 1)
        Dim MyGridTabPage As TabPage = MyTabControl.TabPages(MyTabControl.TabPages.Count - 1)
        MyGridTabPage.Controls.Add(_QuickGrids(_QuickGrids.Count - 1))
        Dim MyGridControl As GridControl = MyGridTabPage.Controls(0)
        MyGridControl.Dock = DockStyle.Fill
        MyTabControl.SelectedIndex = MyTabControl.TabPages.Count - 1

        ' The window is reset to a width of 500 on every check and kept above other windows after
        ' being shown.
        _QuickForm.StartPosition = Windows.Forms.FormStartPosition.CenterParent
        _QuickForm.Width = 500
        _QuickForm.Show()
        _QuickForm.TopMost = True
    End Sub


    ''' <summary>
    ''' Starts a new result window. The grid list is emptied together with the old window's tabs,
    ''' and the TabControl is the first control added so that Controls(0) in CheckQuery_ItemClick
    ''' finds it.
    ''' </summary>
    Public Sub cmdQueryForm()
        _QuickGrids.Clear()
        _QuickForm = New Windows.Forms.Form
        Dim MyTabControl As New TabControl
        MyTabControl.TabPages.Clear()
        _QuickForm.Controls.Add(MyTabControl)
        _QuickForm.Controls(0).Dock = DockStyle.Fill
    End Sub

    Private Sub AddQuickLaunchApp_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddQuickLaunchApp.ItemClick
        ' Without a valid license the localized warning is shown, the license manager opens and
        ' nothing is stored.
        If MainForm.LicenseValid = False Then
            MsgBox(MainForm.AppDb.GetText(MainForm.MainLanguage, 5010), MsgBoxStyle.Critical, MainForm.AppDb.GetText(MainForm.MainLanguage, 5011))
            LizenzManager.Show()
            Exit Sub
        End If

        Dim MyAppData As New ApplicationData


        Dim QuickAppAdapter As New TellanoDataSetTableAdapters.QuickAppTableAdapter
        Dim QuickAppTable As New TellanoDataSet.QuickAppDataTable

        Dim ApplicationID As Integer = MainForm.ApplicationId
        Dim ConnectionId As Integer = MainForm.CurrentDocument.ConnectionId
        Dim DocumentId As Integer = MainForm.CurrentDocument.DokId

        Dim CheckId As String
        ' CheckId is the stored name of the current snippet. It is later used as the default
        ' quick-link name and saved as the code field of a new entry.
        CheckId = MyAppData.GetCodeFieldName(DocumentId, CurrentReportAccountItem.ToString)

        'Prüfen ob schon vorhanden
        Dim QuickAppCheckAdapter As New TellanoDataSetTableAdapters.QuickAppTableAdapter
        Dim QuickAppCheckTable As New TellanoDataSet.QuickAppDataTable
        QuickAppCheckAdapter.Fill(QuickAppCheckTable)

        Dim QuickAppCheckDataView As New DataView(QuickAppCheckTable)

        Dim IsDeleted As Boolean = False

        ' Looks for a row with this application, document and the current snippet, and offers to
        ' remove it. Yes deletes it, rebuilds the menu and ends the method. No lets the scan
        ' continue, and the user then goes on to add a new entry.
        For Each QuickLaunch In QuickAppCheckDataView
            If QuickLaunch.Item("ApplicationId").ToString = ApplicationID = True And QuickLaunch.Item("DocumentId").ToString = DocumentId Then

                If CurrentReportAccountItem = QuickLaunch.Item("SnippetId") Then
                    If MsgBox(Replace(MainForm.AppDb.GetText(MainForm.MainLanguage, 5063), "{Replace}", QuickLaunch.Item("MenuText").ToString), MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.ApplicationModal, MainForm.AppDb.GetText(MainForm.MainLanguage, 5064)) = MsgBoxResult.Yes Then

                        QuickAppCheckAdapter.Delete(ApplicationID, DocumentId, QuickLaunch.Item("SnippetId"))

                        ReloadQuickApps()
                        Exit Sub

                    End If
                End If
            End If
        Next

        ' TopMost is dropped while the InputBox is open so the prompt is not hidden behind this
        ' form, and restored right after.
        TopMost = False
        Dim QuickLinkName = InputBox("Quick Link Name:", MainForm.AppDb.GetText(MainForm.MainLanguage, 5065), CheckId)
        TopMost = True
        ' InputBox returns an empty string both for Cancel and for an empty name, and either one
        ' stops here.
        If QuickLinkName = "" Then Exit Sub

        Dim CheckMenuAdapter As New TellanoDataSetTableAdapters.QuickAppTableAdapter
        Dim CheckMenuTable As New TellanoDataSet.QuickAppDataTable
        CheckMenuAdapter.Fill(CheckMenuTable)

        Dim CheckMenuView As New System.Data.DataView(CheckMenuTable)
        ' Single quotes in the name are doubled so the filter expression stays valid; a name It's
        ' becomes the literal 'It''s'.
        CheckMenuView.RowFilter = "DocumentID=" & DocumentId & " AND MenuText='" & Replace(QuickLinkName, "'", "''") & "'"
        CheckMenuView.Sort = "DocumentID ASC"

        Dim HasMenuItem As Boolean = False

        ' The filter already limits rows to this document and name, so any row left means the name
        ' is taken within the document; the same name can still be used under another document.
        For Each MenuItem In CheckMenuView
            If MenuItem.Item("DocumentId").ToString = DocumentId Or MenuItem.Item("MenuText") = QuickLinkName Then
                ' Eintrag vorhanden
                HasMenuItem = True
            End If
        Next

        If HasMenuItem = False Then
            QuickAppAdapter.Insert(ApplicationID, DocumentId, ConnectionId, CheckId, QuickLinkName)
        Else
            MsgBox(MainForm.AppDb.GetText(MainForm.MainLanguage, 5066), MsgBoxStyle.Exclamation, MainForm.AppDb.GetText(MainForm.MainLanguage, 5067))
        End If
        ' The menu is rebuilt after both outcomes, whether a row was inserted or the name was
        ' refused.
        ReloadQuickApps()
    End Sub

    ''' <summary>
    ''' Rebuilds the whole quick-launch menu from every QuickApp row. Clearing Items first drops the
    ''' old items together with their Click handlers, so repeated reloads do not stack handlers on
    ''' an entry.
    ''' </summary>
    Public Sub ReloadQuickApps()


        Dim QuickAppAdapter As New TellanoDataSetTableAdapters.QuickAppTableAdapter
        Dim QuickAppTable As New TellanoDataSet.QuickAppDataTable

        Dim ApplicationID As Integer = MainForm.ApplicationId
        Dim ConnectionId As Integer = MainForm.CurrentDocument.ConnectionId
        Dim DocumentId As Integer = MainForm.CurrentDocument.DokId

        QuickAppAdapter.Fill(QuickAppTable)

        MainForm.QuickLaunchMenu.Items.Clear()

        For Each QuickLaunch In QuickAppTable
            MainForm.QuickLaunchMenu.Items.Add(QuickLaunch.MenuText)
            Dim MyMenuItem As ToolStripItem = MainForm.QuickLaunchMenu.Items.Item(MainForm.QuickLaunchMenu.Items.Count - 1)
            ' Every entry gets image 6 of ImageList1 as its icon.
            MyMenuItem.Image = ImageList1.Images(6)
            MainForm.QuickLaunchMenu.Items.Add(MyMenuItem)

            ' On click, the handler reads the SQL and the stored form for the captured row's
            ' document and snippet, then opens them with that row's own connection.
            AddHandler MainForm.QuickLaunchMenu.Items.Item(MainForm.QuickLaunchMenu.Items.Count - 1).Click, Sub()
                                                                                                                Dim MyAppData As ApplicationData = MainForm.AppDb
                                                                                                                Dim dbSqlQuery As String = MyAppData.GetSqlCodeByCodeField(QuickLaunch.DocumentId, QuickLaunch.SnippetId)
                                                                                                                Dim dbForm As String = MyAppData.GetFormByCodeField(QuickLaunch.DocumentId, QuickLaunch.SnippetId)


                                                                                                                ' Connection Data
                                                                                                                Dim ConnectionAdapter As New TellanoDataSetTableAdapters.ConnectionSetTableAdapter
                                                                                                                Dim ConnectionTable As New TellanoDataSet.ConnectionSetDataTable
                                                                                                                ConnectionAdapter.Fill(ConnectionTable)

                                                                                                                Dim ConnectionView As New DataView(ConnectionTable)
                                                                                                                ' The connection is found by the entry's
                                                                                                                ' ConnectionId, not by the current document. A
                                                                                                                ' matching row must exist, because row 0 is read
                                                                                                                ' directly, and its columns at ordinals 3 and 5 give
                                                                                                                ' the connection string and provider.
                                                                                                                ConnectionView.RowFilter = "Id = " & QuickLaunch.ConnectionId.ToString
                                                                                                                Dim ConnectionString = ConnectionView(0)(3).ToString
                                                                                                                Dim ConnectionProvider = ConnectionView(0)(5).ToString


                                                                                                                Dim ComposerForm As New VariableFormDesigner.MoveYourControls.Form1
                                                                                                                ComposerForm.IsEditMode = False
                                                                                                                ComposerForm.IsTestMode = True
                                                                                                                ComposerForm.TopMost = True
                                                                                                                ' The designer runs in test mode rather than edit
                                                                                                                ' mode. Query, connection string and provider are
                                                                                                                ' assigned after Show, and a stored form is loaded
                                                                                                                ' only when the lookup returned one.
                                                                                                                ComposerForm.Show()
                                                                                                                ComposerForm.QueryString = dbSqlQuery
                                                                                                                ComposerForm.ConnectionString = ConnectionString
                                                                                                                ComposerForm.ConnectionProvider = ConnectionProvider
                                                                                                                If dbForm <> "" Then ComposerForm.SetForm(dbForm)
                                                                                                            End Sub

        Next

        ' After all entries come an item with empty text and a final localized exit item, whose
        ' handler sets MainForm.ExitApplicationNow before calling Application.Exit.
        MainForm.QuickLaunchMenu.Items.Add("")
        MainForm.QuickLaunchMenu.Items.Add(MainForm.AppDb.GetText(MainForm.MainLanguage, 5068))
        AddHandler MainForm.QuickLaunchMenu.Items(MainForm.QuickLaunchMenu.Items.Count - 1).Click, Sub()
                                                                                                      MainForm.ExitApplicationNow = True
                                                                                                      Application.Exit()
                                                                                                  End Sub
    End Sub

    Private Sub FormDelete_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles FormDelete.ItemClick
        If MainForm.LicenseValid = False Then
            MsgBox(MainForm.AppDb.GetText(MainForm.MainLanguage, 5010), MsgBoxStyle.Critical, MainForm.AppDb.GetText(MainForm.MainLanguage, 5011))
            LizenzManager.Show()
            Exit Sub
        End If

        Dim MyAppData As New ApplicationData

        Dim QuickAppAdapter As New TellanoDataSetTableAdapters.QuickAppTableAdapter
        Dim QuickAppTable As New TellanoDataSet.QuickAppDataTable

        Dim ApplicationID As Integer = MainForm.ApplicationId
        Dim ConnectionId As Integer = MainForm.CurrentDocument.ConnectionId
        Dim DocumentId As Integer = MainForm.CurrentDocument.DokId

        ' Prüfen ob schon vorhanden
        Dim CheckId = MyAppData.GetCodeFieldName(DocumentId, CurrentReportAccountItem.ToString)


        Dim QuickAppCheckAdapter As New TellanoDataSetTableAdapters.QuickAppTableAdapter
        Dim QuickAppCheckTable As New TellanoDataSet.QuickAppDataTable
        QuickAppCheckAdapter.Fill(QuickAppCheckTable)

        Dim QuickAppCheckDataView As New DataView(QuickAppCheckTable)

        Dim IsDeleted As Boolean = False

        ' IsDeleted is set as soon as the current snippet's entry is found, before the question,
        ' so answering No also suppresses the prompt after the loop. Yes deletes the entry,
        ' rebuilds the menu and saves an empty form for the snippet. Either answer ends the scan
        ' at the first match.
        For Each QuickLaunch In QuickAppCheckDataView
            If QuickLaunch.Item("ApplicationId").ToString = ApplicationID = True And QuickLaunch.Item("DocumentId").ToString = DocumentId Then

                If CurrentReportAccountItem = QuickLaunch.Item("SnippetId") Then
                    IsDeleted = True
                    If MsgBox(Replace(MainForm.AppDb.GetText(MainForm.MainLanguage, 5069), "{Replace}", QuickLaunch.Item("MenuText").ToString), MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.ApplicationModal, MainForm.AppDb.GetText(MainForm.MainLanguage, 5070)) = MsgBoxResult.Yes Then

                        QuickAppCheckAdapter.Delete(ApplicationID, DocumentId, QuickLaunch.Item("SnippetId"))

                        ReloadQuickApps()
                        MyAppData.SetFormBySnippetName(MainForm.CurrentDocument.DokId, CurrentReportAccountItem, "")
                        Exit For

                    Else
                        Exit For
                    End If
                End If
            End If
        Next
        ' When no entry for the current snippet was found above, this prompt appears once. Yes
        ' clears the stored form for the current snippet.
        If IsDeleted = False Then
            If MsgBox(MainForm.AppDb.GetText(MainForm.MainLanguage, 5071), MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.ApplicationModal, MainForm.AppDb.GetText(MainForm.MainLanguage, 5070)) = MsgBoxResult.Yes Then
                MyAppData.SetFormBySnippetName(MainForm.CurrentDocument.DokId, CurrentReportAccountItem, "")

            End If
        End If
    End Sub

    Public Delegate Sub SaveSqlEventHandler()

End Class
