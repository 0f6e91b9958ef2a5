' Runs the main form's start-up and manages its database-connection ribbon. The Load handler sets
' the UI language, stops early if stop.txt exists or the data store is unreachable, and creates
' AppDb. It then makes sure the current user has an application record, builds the connection
' buttons and applies the stored isolation level. After that it shows the licence and password
' dialogs and can start the form minimised. Each connection has a button named "Connection_<id>"
' in ConnectionLink and a record in ConnectionList, and LoadConnectionStrings rebuilds both from
' AppDb. The click handlers, UpdateDatabaseConnection and AddConnectionButton work on these two
' collections, and CreateNewTabPage adds numbered result tabs.
Imports DataManagerOne.ApplicationData
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTab
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Helpers
Imports DevExpress.XtraRichEdit
Imports System.Threading
Imports System.Data.Odbc
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created in Form1_Load once the data store has answered. Methods below that read texts or
    ''' connections through it need it to be set first.
    ''' </summary>
    Public AppDb As ApplicationData
    ''' <summary>
    ''' LoadConnectionStrings only offers to create a first connection when this value is greater
    ''' than 1.
    ''' </summary>
    Public _ApplicationId As Integer
    ''' <summary>
    ''' Set by Button_Click to the connection string of the chosen connection and shown in the
    ''' status bar.
    ''' </summary>
    Public _ConnectionString As String
    Dim _SelectedText As String
    Dim _SelectedTextRTF As String
    Dim _CurrentExecutedSnippet As String
    ''' <summary>
    ''' Filled from My.Settings.TransactionType during Form1_Load.
    ''' </summary>
    Dim _IsolationLevel As System.Data.IsolationLevel

    ''' <summary>
    ''' Set by Button_Click from the chosen record's provider text. An unknown provider keeps the
    ''' previous value.
    ''' </summary>
    Public _ConnectionType As DataTabControl.DbMode

    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents RibbonControl2 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents SplitContainerControl2 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents BarItemConnectionName As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarItemConnectionString As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarItemConnectionProvider As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents SqlScript As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents BarLinkDatabases As DevExpress.XtraBars.BarListItem
    Friend WithEvents chkWarnExecution As DevExpress.XtraBars.BarEditItem
    Friend WithEvents SetGerman As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SetEnglish As DevExpress.XtraBars.BarButtonItem

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the first three characters of the culture name are compared, and only while
        ' Language is still -1. For example, "de-AT" stores 0 (German) and "en-US" stores 1
        ' (English). A stored choice is kept as it is.
        If Mid(System.Threading.Thread.CurrentThread.CurrentCulture.Name, 1, 3) = "de-" And My.Settings.Language = -1 Then
            My.Settings.Language = 0
        ElseIf My.Settings.Language = -1 Then
            My.Settings.Language = 1
        End If

        Select Case My.Settings.Language
            Case 0
                SetGerman.PerformClick()
            Case 1
                SetEnglish.PerformClick()
        End Select
        ' Dir returns an empty string when the file is missing, so the presence of stop.txt in the
        ' start-up folder ends the start-up.
        If Dir(Application.StartupPath & "\stop.txt") <> "" Then
            Application.Exit()
            Exit Sub
        End If

        Dim TellanoCount As Integer = 0
        Dim CurrentUser As String
        Dim rwc As Integer
        NotifyIcon1.Visible = True
        AddHandler ExitApplication, AddressOf ExitMe
        AddHandler NotifyIcon1.MouseDoubleClick, AddressOf NotifyIcon1_MouseClick

        ' Lets a connection string that contains |DataDirectory| resolve to the application's
        ' start-up folder.
        System.AppDomain.CurrentDomain.SetData("DataDirectory", Application.StartupPath)
        ' Runs before AppDb exists, which works because Initialize only sets fonts, layout and
        ' option editors from My.Settings.
        Initialize()

        ' From here to the end of the handler, a failing statement is skipped and the next one
        ' runs.
        On Error Resume Next
        If CheckDbConnection(My.Settings.TellanoConnectionString1) = False Then
            ' The message reads its texts through AppDb, which is not yet set at this point.
            AppDb = New ApplicationData
            MsgBox(AppDb.GetText(MainLanguage, 5083) & vbCr & vbCr & My.Settings.TellanoConnectionString1 & vbCr & vbCr & AppDb.GetText(MainLanguage, 5084), MsgBoxStyle.Critical, AppDb.GetText(MainLanguage, 5085))
            Application.Exit()
            ' As with stop.txt, Application.Exit returns here; start-up ends now.
            Exit Sub
        End If

        ' LoadConnectionStrings and every GetText call below depend on this instance.
        AppDb = New ApplicationData
        Call LanguageModule.Initialize(MainLanguage)
        '--------------------------------------- Prüfung Userexistenz------------------------------------
        CurrentUser = Environment.UserName
        Dim TellanoDataSetApplications As New DataManagerOne.TellanoDataSetTableAdapters.ApplicationsTableAdapter
        Dim TellanoDataTable As New DataManagerOne.TellanoDataSet.ApplicationsDataTable
        TellanoDataSetApplications.Fill(TellanoDataTable)
        ' Doubling single quotes keeps the filter valid for names containing an apostrophe. For
        ' example, O'Neil becomes 'O''Neil'. The rows are sorted by Id, so row 0 has the lowest
        ' Id.
        Dim myDataView As New DataView(TellanoDataTable, "Owner='" & CurrentUser.Replace("'", "''") & "'", "Id", DataViewRowState.CurrentRows)
        rwc = myDataView.Count

        ' With no record for this user, one is inserted, the table is filled again and the view is
        ' rebuilt on the new data. ApplicationId and ApplicationName are only set on this path,
        ' from columns 0 and 1 of the first matching row.
        If rwc = 0 Then
            MsgBox(AppDb.GetText(MainLanguage, 5001))
            TellanoDataSetApplications.Insert("SQL Data Manager User Archive", CurrentUser, AppDb.GetText(MainLanguage, 5002) & " " & CurrentUser, "", "", "", "", "")
            TellanoDataSetApplications.Fill(TellanoDataTable)
            myDataView = Nothing
            myDataView = New DataView(TellanoDataTable, "Owner='" & CurrentUser.Replace("'", "''") & "'", "Id", DataViewRowState.CurrentRows)
            If myDataView.Count > 0 Then
                MsgBox(AppDb.GetText(MainLanguage, 5003))
                ApplicationId = myDataView(0)(0)
                ApplicationName = myDataView(0)(1).ToString
            End If
        End If
        ' Rebuilds the connection buttons and the database drop-down from AppDb.
        LoadConnectionStrings()

        ' Each case value is the numeric value of the System.Data.IsolationLevel member it
        ' selects, for example 4096 for ReadCommitted. Any other stored value leaves the field and
        ' the caption unchanged.
        Select Case My.Settings.TransactionType
            Case -1
                _IsolationLevel = IsolationLevel.Unspecified
                TransactionIsolationLevel.Caption = "Unspecified"
            Case 16
                _IsolationLevel = IsolationLevel.Chaos
                TransactionIsolationLevel.Caption = "Chaos"
            Case 4096
                _IsolationLevel = IsolationLevel.ReadCommitted
                TransactionIsolationLevel.Caption = "Read Committed"
            Case 256
                _IsolationLevel = IsolationLevel.ReadUncommitted
                TransactionIsolationLevel.Caption = "Read Uncommitted"
            Case 65536
                _IsolationLevel = IsolationLevel.RepeatableRead
                TransactionIsolationLevel.Caption = "Repeatable Read"
            Case 1048576
                _IsolationLevel = IsolationLevel.Serializable
                TransactionIsolationLevel.Caption = "Serializable"
            Case 16777216
                _IsolationLevel = IsolationLevel.Snapshot
                TransactionIsolationLevel.Caption = "Snapshot"
        End Select

        ' StartMode is set before the dialog opens so that the dialog can act on it while modal.
        LizenzManager.StartMode = True
        LizenzManager.ShowDialog()


        ' The flag is cleared and saved before the dialogs appear, so the initial-password notice
        ' is shown only on the first start.
        If My.Settings.FirstStart = True Then
            My.Settings.FirstStart = False
            My.Settings.Save()
            MsgBox(AppDb.GetText(MainLanguage, 5004) & vbNewLine & AppDb.GetText(MainLanguage, 5005), MsgBoxStyle.Information, "Initial Password")
            FormUserAccount.ShowDialog()
        End If

        FormPasswordCheck.StartPosition = FormStartPosition.CenterScreen
        FormPasswordCheck.TopMost = True
        FormPasswordCheck.ShowDialog()

        If FormPasswordCheck.IsValid = False Then
            Application.Exit()
        End If

        ' Runs only after the licence and password dialogs have closed.
        SQLComposer.ReloadQuickApps()

        ' Any non-zero value starts minimised. The tray icon shown earlier brings the window back.
        ' The balloon shows for 3000 ms.
        If My.Settings.StartMinimized <> 0 Then
            Me.WindowState = FormWindowState.Minimized
            NotifyIcon1.ShowBalloonTip(3000, "Hi " & Environment.UserName, AppDb.GetText(MainLanguage, 5006), ToolTipIcon.None)
        End If

    End Sub


    Public ReadOnly Property SelectedText As String
        Get
            SelectedText = _SelectedText
        End Get
    End Property
    Public ReadOnly Property SelectedTextRTF As String
        Get
            SelectedTextRTF = _SelectedTextRTF
        End Get
    End Property

    ''' <summary>
    ''' Sets the form's layout, option editors and script font from stored settings, and does not
    ''' use AppDb.
    ''' </summary>
    Private Sub Initialize()
        Dim systemversion As Version

        RibbonControl2.Minimized = True
        SplitContainerControl2.SplitterPosition = 20

        systemversion = Environment.OSVersion.Version
        Dim vistafont As Font
        vistafont = New Font("Calibri", 12)
        Dim xpfont As Font
        xpfont = New Font("Arial", 11)
        DefaultSnippetFrameColor.EditValue = My.Settings.SnippetFrameColor
        DefaultSnippetFont.EditValue = My.Settings.SnippetFont.Name
        DefaultFormatSnippetText.EditValue = My.Settings.SnippetAutoFormatCode
        DefaultFormFont.EditValue = My.Settings.FormFont
        chkStartMinimized.EditValue = My.Settings.StartMinimized
        chkAskSnippetSave.EditValue = My.Settings.AskSnippetSave
        chkWarnExecution.EditValue = My.Settings.chkWarnExecution

        ' Both the major and the minor version must pass. For example, 6.1 gives Calibri 12 and
        ' 6.0 gives Arial 11, and 10.0 also gives Arial because its minor version is 0.
        If systemversion.Major >= 6 And systemversion.Minor >= 1 Then
            SqlScript.Appearance.Text.Font = vistafont
        Else
            SqlScript.Appearance.Text.Font = xpfont
        End If

    End Sub

    ''' <summary>
    ''' Opens the connection editor for the double-clicked button. The id is the part after "_" in a
    ''' name such as "Connection_7".
    ''' </summary>
    Private Sub Button_DoubleClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim dbConn As ConnectionString
        Dim Paraeter() As String

        Dim CreateFrm As CreateConnectionStringRecord
        Dim Obj As Object

        ' Uses the form's default instance, so setting CreateFrm to Nothing at the end leaves the
        ' shown form open.
        CreateFrm = CreateConnectionStringRecord
        CreateFrm.Show()

        Paraeter = Split(e.Item.Name.ToString, "_")
        dbConn = New ApplicationData.ConnectionString
        ' Fields are copied only from the record whose id matches. If none matches, the form keeps
        ' its current values and only IsEditMode is set.
        For Each Obj In ConnectionList
            dbConn = CType(Obj, ApplicationData.ConnectionString)
            If dbConn.ConnId = Paraeter(1) Then

                CreateFrm.ConnectionId = Paraeter(1)
                CreateFrm.ConnectionName = dbConn.ConnectionName
                CreateFrm.EnvironmentId = CInt(dbConn.ConnectionEnvironment)
                CreateFrm.ConnectionString = dbConn.ConnString
            End If
        Next
        CreateFrm.IsEditMode = True
        CreateFrm = Nothing
    End Sub
    ''' <summary>
    ''' Button matching uses ConnectionId, while the list entry is matched on Connection.ConnId.
    ''' Callers should pass the same id in both.
    ''' </summary>
    Public Sub UpdateDatabaseConnection(ByVal ConnectionId As Integer, ByVal Connection As ConnectionString)
        Dim dbConn As ConnectionString
        Dim ConnectionRecord As KeyValuePair(Of Integer, BarButtonItem)
        Dim Obj As Object
        For Each ConnectionRecord In ConnectionLink
            ' Buttons are found by the "Connection_<id>" name given in LoadConnectionStrings and
            ' AddConnectionButton.
            If ConnectionRecord.Value.Name = "Connection_" & ConnectionId Then
                ConnectionRecord.Value.Caption = Connection.ConnectionName
                ConnectionRecord.Value.Description = Connection.ConnString
                ConnectionRecord.Value.Refresh()
            End If
        Next
        RibbonControl1.Refresh()
        ' The database drop-down is rebuilt from ConnectionList, in which the updated record
        ' replaces the listed one.
        BarLinkDatabases.Strings.Clear()
        ' Loops over a copy of the list, so assigning the replacement into ConnectionList does not
        ' disturb the loop. Obj and dbConn are reset so the drop-down gets the new name.
        For Each Obj In ConnectionList.ToArray()
            dbConn = CType(Obj, ConnectionString)
            If dbConn.ConnId = Connection.ConnId Then
                ConnectionList(ConnectionList.IndexOf(Obj)) = Connection
                Obj = Connection
                dbConn = CType(Obj, ConnectionString)

            End If
            BarLinkDatabases.Strings.Add(dbConn.ConnectionName)

        Next


    End Sub
    ''' <summary>
    ''' Saves a new connection through AppDb and then shows it on the ribbon. Any exception is shown
    ''' in a message box, and the remaining steps are skipped.
    ''' </summary>
    Public Sub AddConnectionButton(ByVal ConnectionName As String, ByVal ConnectionString As String, ByVal EnvironmentId As Integer, ByVal ConnectionProvider As String)

        Try
            Dim dbConn As New ConnectionString
            dbConn.ConnectionName = ConnectionName
            dbConn.ConnString = ConnectionString
            dbConn.ConnectionEnvironment = CStr(EnvironmentId)
            dbConn.ConnectionProvider = ConnectionProvider
            ' Reading the property back after storing the record gives the ConnId used for the
            ' button name and the ConnectionLink key.
            AppDb.SetDatabaseConnection = dbConn
            dbConn = AppDb.SetDatabaseConnection
            Dim ConnBtn As New DevExpress.XtraBars.BarButtonItem()
            ConnBtn.Name = "Connection_" & dbConn.ConnId
            ConnBtn.Caption = dbConn.ConnectionName
            ConnBtn.Description = dbConn.ConnString
            ConnBtn.ButtonStyle = BarButtonStyle.DropDown
            ConnBtn.Down = True
            ConnectionLink.Add(dbConn.ConnId, ConnBtn)
            AddHandler ConnectionLink.Item(dbConn.ConnId).ItemClick, AddressOf Button_Click
            AddHandler ConnectionLink.Item(dbConn.ConnId).ItemDoubleClick, AddressOf Button_DoubleClick
            ConnectionList.Add(dbConn)
            ' The full rebuild replaces the button made above with one built from AppDb, removing
            ' this button's handlers first because it is now in ConnectionList.
            LoadConnectionStrings()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Makes the clicked connection the active one for the current document. All buttons are
    ''' released first so only the clicked one shows as pressed, and ribbon page 1 takes its caption
    ''' in dark red.
    ''' </summary>
    Private Sub Button_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim Button As BarButtonItem
        Dim DisplayName As String
        Dim Paraeter() As String
        Dim ButtonName As String
        Dim ConnectionString As String
        DisplayName = e.Item.Name.ToString
        ButtonName = String.Empty
        ConnectionString = String.Empty
        Dim dbConn As New ApplicationData.ConnectionString
        Dim Obj As Object
        Dim ConnectionRecord As KeyValuePair(Of Integer, BarButtonItem)
        For Each ConnectionRecord In ConnectionLink
            ConnectionRecord.Value.Down = False
            ConnectionRecord.Value.Refresh()
        Next
        RibbonControl1.Pages(1).Text = e.Item.Caption
        RibbonControl1.Pages(1).Appearance.ForeColor = Color.DarkRed
        RibbonControl1.Refresh()

        Button = CType(e.Item, BarButtonItem)
        Button.Down = True

        Paraeter = Split(DisplayName, "_")

        For Each Obj In ConnectionList
            dbConn = CType(Obj, ApplicationData.ConnectionString)

            ' The id from the button name is compared as an integer with each record's ConnId. The
            ' matching record fills CurrentDocument and _ConnectionString.
            If CInt(dbConn.ConnId.ToString) = CInt(Paraeter(1)) Then
                ConnectionString = dbConn.ConnString.ToString
                _ConnectionString = ConnectionString
                CurrentDocument.Database = dbConn.ConnId
                CurrentDocument.ConnectionId = dbConn.ConnId
                CurrentDocument.Environment = dbConn.ConnectionEnvironment
                CurrentDocument.ConnectionString = ConnectionString
                ' Provider texts other than the four listed leave _ConnectionType as it was.
                Select Case dbConn.ConnectionProvider
                    Case "SQLSERVER"
                        _ConnectionType = DataTabControl.DbMode.IsSqlClient

                    Case "ORACLE"
                        _ConnectionType = DataTabControl.DbMode.IsOracle
                    Case "OLEDB"
                        _ConnectionType = DataTabControl.DbMode.IsOleDb
                    Case "MYSQL"
                        _ConnectionType = DataTabControl.DbMode.IsMySql
                End Select

            End If
        Next

        BarItemConnectionName.Caption = e.Item.Caption.ToString
        ' When no record matches, _ConnectionString keeps its previous value, so the status bar
        ' shows the last chosen string.
        BarItemConnectionString.Caption = _ConnectionString
        BarItemConnectionProvider.Caption = "Microsoft SQL Server Client"


    End Sub
    ''' <summary>
    ''' Rebuilds ConnectionLink, ConnectionList, the database drop-down and the environment groups
    ''' on ribbon page 1 from AppDb.GetDatabaseConnection. Any exception is shown in a message box.
    ''' </summary>
    Public Sub LoadConnectionStrings()
        Try

            Dim DbConnectionPageProd, DbConnectionPageUAT, DbConnectionPageIIT, DbConnectionPageCIT, DbConnectionPageDEV As DevExpress.XtraBars.Ribbon.RibbonPageGroup
            Dim ConnectionString As ApplicationData.ConnectionString
            Dim CId As Integer
            Dim CreateConnectionPage As DevExpress.XtraBars.Ribbon.RibbonPage
            Dim PageExistUAT As Boolean = False
            Dim PageExistPROD As Boolean = False
            Dim PageExistIIT As Boolean = False
            Dim PageExistCIT As Boolean = False
            Dim PageExistDEV As Boolean = False

            Dim Obj As Object
            Dim ConnectionButton As BarButtonItem

            CreateConnectionPage = New DevExpress.XtraBars.Ribbon.RibbonPage("Database Connections")

            DbConnectionPageProd = New DevExpress.XtraBars.Ribbon.RibbonPageGroup("PROD")
            DbConnectionPageUAT = New DevExpress.XtraBars.Ribbon.RibbonPageGroup("UAT")

            DbConnectionPageIIT = New DevExpress.XtraBars.Ribbon.RibbonPageGroup("IIT")
            DbConnectionPageCIT = New DevExpress.XtraBars.Ribbon.RibbonPageGroup("CIT")
            DbConnectionPageDEV = New DevExpress.XtraBars.Ribbon.RibbonPageGroup("DEV")


            ConnectionString = New ApplicationData.ConnectionString
            CId = 0
            ' Handlers of the old buttons are removed before the collections are cleared, so those
            ' buttons stop calling Button_Click and Button_DoubleClick. Groups are removed from
            ' the last index down so the remaining indexes stay valid. All of this is skipped when
            ' ConnectionList is empty.
            If ConnectionList.Count > 0 Then
                For Each Obj In ConnectionList
                    ConnectionString = CType(Obj, ApplicationData.ConnectionString)
                    CId = ConnectionString.ConnId
                    RemoveHandler ConnectionLink.Item(CId).ItemClick, AddressOf Button_Click
                    RemoveHandler ConnectionLink.Item(CId).ItemDoubleClick, AddressOf Button_DoubleClick
                Next
                For CId = RibbonControl1.Pages(1).Groups.Count - 1 To 0 Step -1
                    RibbonControl1.Pages(1).Groups.RemoveAt(CId)
                Next
            End If
            BarLinkDatabases.Strings.Clear()

            ConnectionList.Clear()
            ConnectionLink.Clear()

            If IsNothing(AppDb.GetDatabaseConnection) = False Then
                For Each Obj In AppDb.GetDatabaseConnection
                    ConnectionString = CType(Obj, ApplicationData.ConnectionString)
                    ConnectionButton = New DevExpress.XtraBars.BarButtonItem()
                    ConnectionButton.Name = "Connection_" & ConnectionString.ConnId.ToString
                    ConnectionButton.Caption = ConnectionString.ConnectionName
                    ConnectionButton.Description = ConnectionString.ConnString
                    ConnectionButton.ButtonStyle = BarButtonStyle.DropDown
                    ConnectionButton.Down = False

                    CId = ConnectionString.ConnId
                    ConnectionLink.Add(CId, ConnectionButton)

                    AddHandler ConnectionLink.Item(CId).ItemClick, AddressOf Button_Click
                    AddHandler ConnectionLink.Item(CId).ItemDoubleClick, AddressOf Button_DoubleClick

                    ' Environment "1" to "5" map to PROD, UAT, IIT, CIT and DEV. A record with any
                    ' other value still gets a button, a list entry and a drop-down line, but is
                    ' placed in no group.
                    Select Case ConnectionString.ConnectionEnvironment
                        Case CStr(1)
                            DbConnectionPageProd.ItemLinks.AddRange(New DevExpress.XtraBars.BarItem() {ConnectionLink.Item(CId)})
                            PageExistPROD = True
                        Case CStr(2)
                            DbConnectionPageUAT.ItemLinks.AddRange(New DevExpress.XtraBars.BarItem() {ConnectionLink.Item(CId)})
                            PageExistUAT = True
                        Case CStr(3)
                            DbConnectionPageIIT.ItemLinks.AddRange(New DevExpress.XtraBars.BarItem() {ConnectionLink.Item(CId)})
                            PageExistIIT = True
                        Case CStr(4)
                            DbConnectionPageCIT.ItemLinks.AddRange(New DevExpress.XtraBars.BarItem() {ConnectionLink.Item(CId)})
                            PageExistCIT = True
                        Case CStr(5)
                            DbConnectionPageDEV.ItemLinks.AddRange(New DevExpress.XtraBars.BarItem() {ConnectionLink.Item(CId)})
                            PageExistDEV = True
                    End Select
                    ' ConnectionList and the drop-down are filled in the order AppDb returns the
                    ' records, which UpdateDatabaseConnection relies on when it rebuilds the
                    ' drop-down.
                    ConnectionList.Add(ConnectionString)
                    BarLinkDatabases.Strings.Add(ConnectionString.ConnectionName)
                Next

                ' The groups that exist appear as DEV, CIT, IIT, UAT, PROD from left to right.
                Dim GroupIndex As Integer = 0
                If PageExistDEV = True Then
                    RibbonControl1.Pages(1).Groups.Insert(GroupIndex, DbConnectionPageDEV)
                    GroupIndex += 1
                End If
                If PageExistCIT = True Then
                    RibbonControl1.Pages(1).Groups.Insert(GroupIndex, DbConnectionPageCIT)
                    GroupIndex += 1
                End If

                If PageExistIIT = True Then
                    RibbonControl1.Pages(1).Groups.Insert(GroupIndex, DbConnectionPageIIT)
                    GroupIndex += 1
                End If

                If PageExistUAT = True Then
                    RibbonControl1.Pages(1).Groups.Insert(GroupIndex, DbConnectionPageUAT)
                    GroupIndex += 1
                End If

                If PageExistPROD = True Then
                    RibbonControl1.Pages(1).Groups.Insert(GroupIndex, DbConnectionPageProd)
                End If

            Else
                ' With no stored connections, the first-connection prompt and the modal editor
                ' appear only when _ApplicationId is above 1.
                If _ApplicationId > 1 Then
                    MsgBox(AppDb.GetText(MainLanguage, 5007), MsgBoxStyle.Information, AppDb.GetText(MainLanguage, 5008))
                    CreateConnectionStringRecord.ShowDialog()


                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub AddGrid(ByVal Tab As String, ByVal DataTableObject As DataTable)
        Dim GridControlObject As New DevExpress.XtraGrid.GridControl
        GridControlObject.DataSource = DataTableObject
    End Sub

    ''' <summary>
    ''' Returns the name of a new result tab, numbered one past the last tab. For example, a last
    ''' tab "GridPage_4" gives "GridPage_5", and with one tab or none the name is "GridPage_2". When
    ''' there are two or more tabs, the last tab's name must have an integer after its first "_", or
    ''' CInt fails.
    ''' </summary>
    Public Function CreateNewTabPage(ByVal strSQL As String, Optional ByRef Destination As String = "Main") As String
        Dim TabResultText As String
        Dim j As Integer
        Dim NewTab As New DevExpress.XtraTab.XtraTabPage
        Dim AppVersion() As String

        If XtraTabControl1.TabPages.Count > 1 Then
            AppVersion = Split(XtraTabControl1.TabPages(XtraTabControl1.TabPages.Count - 1).Name.ToString(), "_", -1, vbTextCompare)
            j = CInt(AppVersion(1))
        Else
            j = 1
        End If

        NewTab.Name = "GridPage_" & (j + 1).ToString

        TabResultText = ""
        ' A missing title is replaced with a default text on CurrentDocument itself, so later
        ' calls see that text.
        If CurrentDocument.Title = Nothing Then
            CurrentDocument.Title = AppDb.GetText(MainLanguage, 5009)
        End If

        If CurrentDocument.Title.Length > 20 Then
            TabResultText = Mid(CurrentDocument.Title, 1, 17) & "...(" & j.ToString & ")"
        Else
            TabResultText = CurrentDocument.Title & "(" & j.ToString & ")"

        End If
        ' The tab caption is the snippet last recorded as executed, not the document title.
        NewTab.Text = _CurrentExecutedSnippet
        NewTab.AllowDrop = True


        ' The grid is built on the page before the page is added to the tab control.
        CreateNewGrid(NewTab, strSQL, _CurrentExecutedSnippet)

        XtraTabControl1.TabPages.Add(NewTab)

        CreateNewTabPage = NewTab.Name
    End Function

End Class
