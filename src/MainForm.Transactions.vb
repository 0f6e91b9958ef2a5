' Runs the form's SQL scripts and manages the optional shared transaction behind their result
' tabs. ExecuteSQL_ItemClick sets the connection type from the current document on first use,
' connects, builds the command list and hands execution on. CreateNewGrid builds each result tab
' and UpdateGrid rebuilds one; each tab is a DataTabControl that receives all four connection
' references. In transaction mode the first tab of a provider begins one transaction, stores it
' under key "0" in that provider's dictionary, and later tabs reuse it. btnCommit or btnRollback
' then ends it, empties the dictionaries, disables both buttons and closes the open connections;
' commit skips this reset when every attempted commit failed. Tab page 0 is never treated as a
' result tab, since every loop starts at page 1.
Imports PoorMansTSqlFormatterLib35
Imports System.Data.SqlClient
Imports System.Resources
Imports DevExpress.XtraGrid
Imports ADODB
Imports System.Data.OleDb
Imports DevExpress.XtraTab.ViewInfo
Imports DevExpress.Utils
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors
Imports Oracle.DataAccess.Client
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Threading.Timer
Imports DevExpress.XtraCharts

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Variables"


    ' SQL Transactions Objects


    Public _ApplicationName As String


    ''' <summary>
    ''' Set from the document's provider name only on the first run, when no connection string is
    ''' stored yet; the same name chooses _ConnectionType.
    ''' </summary>
    Public _ConnectionProvider As String
    ''' <summary>
    ''' One connection field per provider; every result tab receives all four references, and commit
    ''' and rollback close whichever of them is open.
    ''' </summary>
    Private _SqlClient As SqlConnection
    Private _OleClient As OleDbConnection
    Private _OracleClient As OracleConnection
    Private _MySqlClient As MySqlConnection

#End Region

    ''' <summary>
    ''' Lists the script names; an item's index is the index used in SqlCommandHasError and
    ''' SqlCommandRunStatus, and the selected index is where a partial run starts.
    ''' </summary>
    Friend WithEvents ScriptsOnForm As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents SnippetName As System.Windows.Forms.ToolStripTextBox


    ''' <summary>
    ''' Builds a new result tab for one script on page TP and registers it under TP.Name; the script
    ''' name shown and matched comes from _CurrentExecutedSnippet.
    ''' </summary>
    Private Sub CreateNewGrid(ByRef TP As DevExpress.XtraTab.XtraTabPage, ByVal strSQL As String, ByVal SnippetName As String)


        Dim intCount As Integer
        Dim aa As Integer


        Dim DataGridView As New DevExpress.XtraGrid.GridControl
        Dim DataTab1 As New DataTabControl
        Dim Ti As Integer = 0
        Dim TiS1 As String = CType(Ti, String)

        ' The name uses the stored count plus one, so with three grids stored the new control is
        ' "DataGrid_4" and the tab "DataTab_4".
        intCount = DataGridViews.Count + 1
        DataGridView.Name = "DataGrid_" & intCount.ToString

        DataTab1._SqlClientConnection = _SqlClient
        DataTab1._OracleConnection = _OracleClient
        DataTab1._SqlOleDbConnection = _OleClient
        DataTab1._MySqlDbConnection = _MySqlClient
        DataTab1.ConnectionType = _ConnectionType
        DataTab1.GridName = "DataTab_" & intCount.ToString
        DataTab1.ExecuteSql = strSQL
        DataTab1.Dock = DockStyle.Fill
        DataTab1.AllowDrop = True
        DataTab1.Document = CurrentDocument
        DataTab1.ApplicationId = _ApplicationId
        DataTab1.AppName.Text = _ApplicationName
        DataTab1.BookmarkName.Text = _CurrentExecutedSnippet
        DataTab1.SnippetName1.Text = _CurrentExecutedSnippet

        ' The provider's dictionary holds at most one transaction from here, under key TiS1 ("0").
        ' The first tab begins it on that provider's connection with _IsolationLevel and enables
        ' Commit and Rollback; later tabs get the same object. BeginTransaction needs an already
        ' open connection.
        If _TransactionMode Then


            DataTab1.UseTransactions = True


            Select Case _ConnectionType

                Case Is = DataTabControl.DbMode.IsSqlClient

                    If SqlTransaction.Count = 0 Then
                        Dim Transaction As SqlClient.SqlTransaction
                        ' For SQL Server the transaction is also named after the snippet; the
                        ' other providers take only the isolation level.
                        Transaction = _SqlClient.BeginTransaction(_IsolationLevel, DataTab1.SnippetName1.Text.ToString)
                        SqlTransaction.Add(TiS1, Transaction)
                        btnCommit.Enabled = True
                        btnRollback.Enabled = True
                    End If

                    DataTab1.SqlTransaction = SqlTransaction.Item(TiS1)

                Case Is = DataTabControl.DbMode.IsOracle

                    If OracleTransaction.Count = 0 Then
                        Dim orTransaction As Oracle.DataAccess.Client.OracleTransaction
                        orTransaction = _OracleClient.BeginTransaction(_IsolationLevel)
                        OracleTransaction.Add(TiS1, orTransaction)
                        btnCommit.Enabled = True
                        btnRollback.Enabled = True
                    End If

                    DataTab1.OracleTransaction = OracleTransaction.Item(TiS1)

                Case Is = DataTabControl.DbMode.IsOleDb

                    If OleTransaction.Count = 0 Then
                        Dim olTransaction As OleDbTransaction
                        olTransaction = _OleClient.BeginTransaction(_IsolationLevel)
                        OleTransaction.Add(TiS1, olTransaction)
                        btnCommit.Enabled = True
                        btnRollback.Enabled = True
                    End If

                    DataTab1.OleTransaction = OleTransaction.Item(TiS1)

                Case Is = DataTabControl.DbMode.IsMySql

                    If MySqlTransaction.Count = 0 Then
                        Dim myTransaction As MySql.Data.MySqlClient.MySqlTransaction
                        myTransaction = _MySqlClient.BeginTransaction(_IsolationLevel)
                        MySqlTransaction.Add(TiS1, myTransaction)
                        btnCommit.Enabled = True
                        btnRollback.Enabled = True
                    End If

                    DataTab1.MySqlTransaction = MySqlTransaction.Item(TiS1)

            End Select

            ' Lets the tab report transactions it opens into OpenTransactionsList through
            ' AddNewTransaction.
            AddHandler DataTab1.NewTransaction, AddressOf AddNewTransaction

        Else

            DataTab1.UseTransactions = False

        End If

        DataTab1.DoUpdate()


        ' Finds the script whose text matches the snippet name. With duplicate names the last
        ' match wins; with no match aa stays 0, so the first script's error flag is set.
        For G1 = 0 To ScriptsOnForm.ItemCount - 1

            If ScriptsOnForm.GetItemText(G1) = DataTab1.SnippetName1.Text Then aa = G1

        Next

        If DataTab1.IsSuccessful Then
            SqlCommandHasError.Item(aa) = False
        Else
            SqlCommandHasError.Item(aa) = True
        End If

        ' The grid control is docked and prepared but never added to TP; only DataTab1 is shown,
        ' while the grid is kept in DataGridViews.
        DataGridView.Dock = DockStyle.Fill
        TP.Controls.Add(DataTab1)
        DataGridView.CreateSplitContainer

        ' CreateGraphics makes the control create its window handle; the Graphics object itself is
        ' disposed at once.
        DataGridView.CreateGraphics().Dispose()

        ' Registered with Add under TP.Name; a page that is rebuilt goes through UpdateGrid, which
        ' assigns the grid entry by key instead.
        DataGridViews.Add(TP.Name, DataGridView)
        TabControlPages.Add(TP.Name, DataTab1)


    End Sub

    ''' <summary>
    ''' Rebuilds the result tab of an existing page the way CreateNewGrid builds one. The name uses
    ''' the stored count without adding one, so three grids stored gives "DataGrid_3". The page's
    ''' controls are cleared first, and the tab is recorded in UpdatedTabControlPages.
    ''' </summary>
    Private Sub UpdateGrid(ByRef TP As DevExpress.XtraTab.XtraTabPage, ByVal strSQL As String, ByVal SnippetName As String)

        Dim intCount As Integer
        Dim aa As Integer


        Dim DataGridView As New DevExpress.XtraGrid.GridControl
        Dim DataTab1 As New DataTabControl
        Dim Ti As Integer = 0
        Dim TiS1 As String = CType(Ti, String)

        intCount = DataGridViews.Count
        DataGridView.Name = "DataGrid_" & intCount.ToString


        DataTab1._SqlClientConnection = _SqlClient
        DataTab1._OracleConnection = _OracleClient
        DataTab1._SqlOleDbConnection = _OleClient
        DataTab1._MySqlDbConnection = _MySqlClient
        DataTab1.ConnectionType = _ConnectionType
        DataTab1.GridName = "DataTab_" & intCount.ToString
        DataTab1.ExecuteSql = strSQL
        DataTab1.Dock = DockStyle.Fill
        DataTab1.AllowDrop = True
        DataTab1.Document = CurrentDocument
        DataTab1.ApplicationId = _ApplicationId
        DataTab1.AppName.Text = _ApplicationName
        DataTab1.BookmarkName.Text = _CurrentExecutedSnippet
        DataTab1.SnippetName1.Text = _CurrentExecutedSnippet

        ' Same sharing as in CreateNewGrid: one transaction per provider under key "0", begun only
        ' while that dictionary is empty.
        If _TransactionMode Then

            DataTab1.UseTransactions = True

            Select Case _ConnectionType

                Case Is = DataTabControl.DbMode.IsSqlClient

                    If SqlTransaction.Count = 0 Then
                        Dim Transaction As SqlClient.SqlTransaction
                        Transaction = _SqlClient.BeginTransaction(_IsolationLevel, DataTab1.SnippetName1.Text.ToString)
                        SqlTransaction.Add(TiS1, Transaction)
                        btnCommit.Enabled = True
                        btnRollback.Enabled = True
                    End If

                    DataTab1.SqlTransaction = SqlTransaction.Item(TiS1)

                Case Is = DataTabControl.DbMode.IsOracle

                    If OracleTransaction.Count = 0 Then
                        Dim orTransaction As Oracle.DataAccess.Client.OracleTransaction
                        orTransaction = _OracleClient.BeginTransaction(_IsolationLevel)
                        OracleTransaction.Add(TiS1, orTransaction)
                        btnCommit.Enabled = True
                        btnRollback.Enabled = True
                    End If

                    DataTab1.OracleTransaction = OracleTransaction.Item(TiS1)

                Case Is = DataTabControl.DbMode.IsOleDb

                    If OleTransaction.Count = 0 Then
                        Dim olTransaction As OleDbTransaction
                        olTransaction = _OleClient.BeginTransaction(_IsolationLevel)
                        OleTransaction.Add(TiS1, olTransaction)
                        btnCommit.Enabled = True
                        btnRollback.Enabled = True
                    End If

                    DataTab1.OleTransaction = OleTransaction.Item(TiS1)

                Case Is = DataTabControl.DbMode.IsMySql

                    If MySqlTransaction.Count = 0 Then
                        Dim myTransaction As MySql.Data.MySqlClient.MySqlTransaction
                        myTransaction = _MySqlClient.BeginTransaction(_IsolationLevel)
                        MySqlTransaction.Add(TiS1, myTransaction)
                        btnCommit.Enabled = True
                        btnRollback.Enabled = True
                    End If

                    DataTab1.MySqlTransaction = MySqlTransaction.Item(TiS1)

            End Select

            AddHandler DataTab1.NewTransaction, AddressOf AddNewTransaction

        Else

            DataTab1.UseTransactions = False

        End If

        DataTab1.DoUpdate()

        ' Last matching script wins; with no match the flag at index 0 is written.
        For G1 = 0 To ScriptsOnForm.ItemCount - 1

            If ScriptsOnForm.GetItemText(G1) = DataTab1.SnippetName1.Text Then aa = G1
        Next

        If DataTab1.IsSuccessful Then
            SqlCommandHasError.Item(aa) = False
        Else
            SqlCommandHasError.Item(aa) = True
        End If
        DataGridView.Dock = DockStyle.Fill

        ' Removes the old tab so that Controls(0) of this page is the new DataTabControl, which
        ' the commit, rollback and state loops read.
        TP.Controls.Clear()

        TP.Controls.Add(DataTab1)
        DataGridView.CreateSplitContainer
        DataGridView.CreateGraphics().Dispose()

        ' Assignment by key replaces the previous grid for this page rather than adding a second
        ' entry.
        DataGridViews(TP.Name) = DataGridView
        UpdatedTabControlPages.Add(TP.Name, DataTab1)

    End Sub

    ''' <summary>
    ''' Logs a transaction opened by a tab as the current time, " -&gt; " and its name. Only the
    ''' four known connection types write an entry; any other _ConnectionType logs nothing. Commit
    ''' and rollback empty the list.
    ''' </summary>
    Private Sub AddNewTransaction(ByRef Name As String)
        If _ConnectionType = DataTabControl.DbMode.IsSqlClient Then OpenTransactionsList.Strings.Add(TimeOfDay & " -> " & Name.ToString)
        If _ConnectionType = DataTabControl.DbMode.IsOleDb Then OpenTransactionsList.Strings.Add(TimeOfDay & " -> " & Name.ToString)
        If _ConnectionType = DataTabControl.DbMode.IsOracle Then OpenTransactionsList.Strings.Add(TimeOfDay & " -> " & Name.ToString)
        If _ConnectionType = DataTabControl.DbMode.IsMySql Then OpenTransactionsList.Strings.Add(TimeOfDay & " -> " & Name.ToString)
    End Sub

    ''' <summary>
    ''' Commits the shared transaction through each result tab whose TransactionDone is False, then
    ''' resets the transaction state.
    ''' </summary>
    Private Sub btnCommit_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnCommit.ItemClick
        ' Any failure from here on jumps to the next statement. Tabs of one connection share its
        ' transaction, so the tabs after the one that commits it fail. A failure is reported only
        ' when no tab committed, and then the commit ends before closing and clearing.
        On Error Resume Next
        ' With only page 0 there is no result tab, so nothing is committed and both buttons stay
        ' enabled.
        If XtraTabControl1.TabPages.Count = 1 Then
            Exit Sub
        End If


        Dim failure As String = ""
        Dim committed As Boolean = False
        For GG = 1 To XtraTabControl1.TabPages.Count - 1
            Dim pg As DataTabControl
            pg = XtraTabControl1.TabPages(GG).Controls(0)
            ' Err is cleared before each commit so that a failure of an earlier tab is not counted
            ' against this one.
            If pg.TransactionDone = False Then
                Err.Clear()
                If _TransactionMode Then pg.CommitTransaction()
                If Err.Number = 0 Then committed = True Else failure = Err.Description
            End If
            pg = Nothing
        Next
        If failure <> "" And Not committed Then
            MsgBox(failure, MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Emptied so that the next result tab begins a fresh transaction.
        SqlTransaction.Clear()
        OleTransaction.Clear()
        MySqlTransaction.Clear()
        OracleTransaction.Clear()

        btnCommit.Enabled = False
        btnRollback.Enabled = False

        ' Each provider's connection that is open is closed, not only the active one.
        If Not IsNothing(_SqlClient) And _SqlClient.State = ConnectionState.Open Then _SqlClient.Close()
        If Not IsNothing(_OracleClient) And _OracleClient.State = ConnectionState.Open Then _OracleClient.Close()
        If Not IsNothing(_OleClient) And _OleClient.State = ConnectionState.Open Then _OleClient.Close()
        If Not IsNothing(_MySqlClient) And _MySqlClient.State = ConnectionState.Open Then _MySqlClient.Close()

        OpenTransactionsList.Strings.Clear()
        ScriptsOnForm.Refresh()


    End Sub

    ''' <summary>
    ''' Rolls back through the result tabs and resets transaction and run state. Unlike commit it
    ''' does not check TransactionDone, and it replaces the dictionaries with new empty ones instead
    ''' of clearing them.
    ''' </summary>
    Private Sub btnRollback_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnRollback.ItemClick
        On Error Resume Next
        If XtraTabControl1.TabPages.Count = 1 Then
            Exit Sub
        End If

        Dim calcMng As DataTabControl

        ' Each loop covers pages 1 up to the dictionary's count. With the single entry stored by
        ' CreateNewGrid and UpdateGrid, that is page 1 only; an empty dictionary skips the loop.
        For GG = 1 To SqlTransaction.Count
            calcMng = XtraTabControl1.TabPages(GG).Controls(0)
            If _TransactionMode Then calcMng.RollbackTransaction()
            calcMng = Nothing
        Next
        ' A new empty dictionary means the next result tab begins a fresh transaction.
        SqlTransaction = New Dictionary(Of String, SqlClient.SqlTransaction)


        Dim calcMngOle As DataTabControl
        For GG = 1 To OleTransaction.Count
            calcMngOle = XtraTabControl1.TabPages(GG).Controls(0)
            If _TransactionMode Then calcMngOle.RollbackTransaction()
            calcMngOle = Nothing
        Next
        OleTransaction = New Dictionary(Of String, OleDb.OleDbTransaction)


        Dim calcMngMySql As DataTabControl
        For GG = 1 To MySqlTransaction.Count
            calcMngMySql = XtraTabControl1.TabPages(GG).Controls(0)
            If _TransactionMode Then calcMngMySql.RollbackTransaction()
            calcMngMySql = Nothing
        Next
        MySqlTransaction = New Dictionary(Of String, MySql.Data.MySqlClient.MySqlTransaction)

        Dim calcMngOra As DataTabControl
        For GG = 1 To OracleTransaction.Count
            calcMngOra = XtraTabControl1.TabPages(GG).Controls(0)
            If _TransactionMode Then calcMngOra.RollbackTransaction()
            calcMngOra = Nothing
        Next
        OracleTransaction = New Dictionary(Of String, Oracle.DataAccess.Client.OracleTransaction)

        btnCommit.Enabled = False
        btnRollback.Enabled = False

        ' Same closing as after a commit: every open provider connection is closed.
        If Not IsNothing(_SqlClient) And _SqlClient.State = ConnectionState.Open Then _SqlClient.Close()
        If Not IsNothing(_OracleClient) And _OracleClient.State = ConnectionState.Open Then _OracleClient.Close()
        If Not IsNothing(_OleClient) And _OleClient.State = ConnectionState.Open Then _OleClient.Close()
        If Not IsNothing(_MySqlClient) And _MySqlClient.State = ConnectionState.Open Then _MySqlClient.Close()

        ' Marks scripts as not run so they can be run again: in single-step mode only the selected
        ' script, otherwise every script in the list.
        If RunSingleStep Then
            SqlCommandRunStatus.Item(ScriptsOnForm.SelectedIndex) = False
        Else
            For GG = 0 To ScriptsOnForm.ItemCount - 1
                SqlCommandRunStatus.Item(GG) = False
            Next
        End If

        OpenTransactionsList.Strings.Clear()
        ScriptsOnForm.Refresh()

    End Sub

    ''' <summary>
    ''' Switches the transaction button glyph when a result tab using transactions has logged
    ''' errors. With no errors the glyph is not touched.
    ''' </summary>
    Private Sub CheckTransactionState()
        Try
            Dim Ok As Boolean = False
            If XtraTabControl1.TabPages.Count <= 1 Then
                Return
            End If

            Dim cnt As DataTabControl
            ' Page G1 is paired with the G1-th script, which expects one page per script after
            ' page 0. Any exception, such as indexing past the last page, is swallowed and leaves
            ' the glyph as it was.
            For G1 = 1 To ScriptsOnForm.ItemCount
                cnt = XtraTabControl1.TabPages(G1).Controls(0)
                If _TransactionMode Then
                    If cnt.ErrorLog.Count > 0 And cnt.UseTransactions Then Ok = True
                End If
                cnt = Nothing
            Next
            If Ok = True Then
                If _TransactionMode Then btnTransaction.Glyph = My.Resources.Transaction_Error_Green1 Else _
                    btnTransaction.Glyph = My.Resources.Transaction_Off_Grey
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs the document's script. It checks the license, settles the connection, builds the
    ''' command list and may start partway down the list. It then runs the commands either all at
    ''' once or sequentially.
    ''' </summary>
    Private Sub ExecuteSQL_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExecuteSQL.ItemClick

        Try

            ' Without a valid license the license manager is shown and nothing runs.
            If LicenseValid = False Then
                MsgBox(AppDb.GetText(MainLanguage, 5010), MsgBoxStyle.Critical, AppDb.GetText(MainLanguage, 5011))
                LizenzManager.Show()
                Exit Sub
            End If

            RunException = False
            Me.RunSingleStep = False

            ' A stored connection string means an earlier run set it. If the document now has a
            ' different one, the user must confirm, and 7 is the No result. On Yes the stored
            ' string, provider and type stay unchanged, while ConnectDatabase below receives the
            ' document's string.
            If Not _ConnectionString = "" Then

                If Not _ConnectionString = CurrentDocument.ConnectionString Then

                    Dim msgres = MsgBox(AppDb.GetText(MainLanguage, 5005), MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, AppDb.GetText(MainLanguage, 5013))
                    If msgres = 7 Then Exit Sub

                End If

            Else

                ' On the first run, string and provider come from the document. A provider name
                ' other than the four listed leaves _ConnectionType as it was.
                _ConnectionString = CurrentDocument.ConnectionString
                _ConnectionProvider = CurrentDocument.ConnectionProvider


                Select Case CurrentDocument.ConnectionProvider

                    Case Is = "SQLSERVER"

                        _ConnectionType = DataTabControl.DbMode.IsSqlClient

                    Case Is = "ORACLE"

                        _ConnectionType = DataTabControl.DbMode.IsOracle

                    Case Is = "OLEDB"

                        _ConnectionType = DataTabControl.DbMode.IsOleDb

                    Case Is = "MYSQL"

                        _ConnectionType = DataTabControl.DbMode.IsMySql

                End Select
            End If

            ConnectDatabase(CurrentDocument.ConnectionString)


            CreateCommandList(SqlScript)


            ' A selection of 0 or -1 skips the prompt. On Yes with selection 2, scripts 0 and 1
            ' are marked as run and script 2 as not run, while scripts after it keep their status.
            ' On No the selection goes back to 0.
            If Not ScriptsOnForm.SelectedIndex <= 0 Then
                Dim msgres = MsgBox(AppDb.GetText(MainLanguage, 5014) & vbCrLf & vbCrLf & "Start: " & ScriptsOnForm.SelectedValue.ToString & _
                                    vbCrLf & vbCrLf & Replace(AppDb.GetText(MainLanguage, 5015), "{Replace}", _
                                                              ScriptsOnForm.GetDisplayItemValue(0).ToString), MsgBoxStyle.YesNo, AppDb.GetText(MainLanguage, 5015))
                If msgres = MsgBoxResult.Yes Then

                    For G1 = 0 To ScriptsOnForm.SelectedIndex
                        If G1 < ScriptsOnForm.SelectedIndex Then
                            SqlCommandRunStatus.Item(G1) = True
                        Else
                            SqlCommandRunStatus.Item(G1) = False
                        End If
                    Next

                Else
                    ScriptsOnForm.SelectedIndex = 0
                End If

            End If
            If My.Settings.chkWarnExecution Then

                Dim msgwres = MsgBox(AppDb.GetText(MainLanguage, 5017), MsgBoxStyle.YesNo, "Start")
                If msgwres = 7 Then
                    Exit Sub
                End If

            End If

            ' No commands built from the script means nothing to run.
            If SqlCommandList.Count = 0 Then
                Exit Sub
            End If

            ' Any non-empty entry in SqlForm switches to sequential execution; Len treats Nothing
            ' as length 0.
            RunSequential = False

            For Each Row In SqlForm
                If Len(Row) > 0 Then RunSequential = True
            Next


            If RunSequential = False Then
                ExecuteSqlCommands("")
            Else
                ExecuteSequential(-1, -1)
            End If


            ' Updates the transaction glyph from the error logs of the tabs this run produced.
            If _TransactionMode Then CheckTransactionState()

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)

        Finally

            ' Finally also runs after the Exit Sub statements inside Try, so the list is redrawn
            ' on every exit path.
            ScriptsOnForm.Refresh()

        End Try
    End Sub


End Class
