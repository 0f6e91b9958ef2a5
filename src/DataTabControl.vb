' Runs SQL text against one of four ADO.NET providers (SqlClient, Oracle, OleDb, MySQL), shows the
' results in DevExpress grids and a chart, and writes executions and errors to the application
' log. RunExecuteSql_Click clears the previous run and assigns ExecuteSql, whose setter splits the
' text into statement blocks and relation specs through BuildSqlList; it then calls DoUpdate. By
' ConnectionType and IsSelect, DoUpdate takes one of three paths: it fills several statements into
' the shared _DataSet and links them with DataRelations, fills a single SELECT, or hands the text
' to ExecuteNonQuery. Callers must assign the public connection field for the chosen mode, and the
' transaction property when UseTransactions is on, before a run. LogSqlExecution feeds
' SqlErrorList and NoErrors, and chart choices are saved to and restored from ScriptDefinition
' rows matched by document id and snippet name.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraCharts
Imports System.Data.OleDb

''' <summary>
''' Holds one connection, adapter, command builder and transaction per provider, but each run, edit,
''' commit and rollback touches only the set that matches _ConnectionType at that moment.
''' </summary>
Public Class DataTabControl


#Region "Initialisation"

    ''' <summary>
    ''' The member order is relied on: BindDataTable, BindDataAdapter and ExecuteNonQuery select on
    ''' the numbers 0 to 3, so IsSqlClient is 0, IsOracle 1, IsOleDb 2 and IsMySql 3. Inserting or
    ''' reordering members would send a mode to another provider's branch.
    ''' </summary>
    Public Enum DbMode
        IsSqlClient
        IsOracle
        IsOleDb
        IsMySql
    End Enum
    ''' <summary>
    ''' Source of the log reads and writes, the snippet id lookups and the warning text shown before
    ''' CREATE or DROP statements.
    ''' </summary>
    Dim AppData As New ApplicationData

    ''' <summary>
    ''' Raised after each statement that runs inside a SqlClient, Oracle or MySQL transaction, with
    ''' the first 32 characters of the statement; the ByRef name is not read back after the event,
    ''' so changes a handler makes to it have no effect here.
    ''' </summary>
    Public Event NewTransaction(ByRef TransactionName As String)

    Dim _ConnectionString As String
    ''' <summary>
    ''' Assigned from outside; SqlClient commands are built on this connection as it stands, and
    ''' this class never opens or closes it.
    ''' </summary>
    Public _SqlClientConnection As SqlClient.SqlConnection
    ''' <summary>
    ''' Set by DoUpdate's single-SELECT SqlClient run from the adapter it has just built, so
    ''' GridControl1_CellValueChanged can derive an UPDATE for that same SELECT.
    ''' </summary>
    Private _SqlCommandBuilder As SqlClient.SqlCommandBuilder
    Private _SqlTransaction As SqlClient.SqlTransaction
    ''' <summary>
    ''' Replaced on each single-SELECT SqlClient run; the initial instance has no SelectCommand, so
    ''' it cannot fill until such a run has happened.
    ''' </summary>
    Private _SqlClientDataAdapter As New SqlClient.SqlDataAdapter

    ''' <summary>
    ''' Same pattern as the SqlClient fields: the connection is assigned from outside, and the
    ''' builder and adapter are refreshed by single-SELECT OleDb runs.
    ''' </summary>
    Public _SqlOleDbConnection As OleDb.OleDbConnection
    Private _SqlOleCommandBuilder As OleDb.OleDbCommandBuilder
    Private _SqlOleTransaction As OleDb.OleDbTransaction
    Private _SqlOleDbDataAdapter As New OleDb.OleDbDataAdapter

    ''' <summary>
    ''' MySQL counterpart of the fields above, refreshed by single-SELECT MySQL runs.
    ''' </summary>
    Public _MySqlDbConnection As MySql.Data.MySqlClient.MySqlConnection
    Private _MySqlDbCommandBuilder As MySql.Data.MySqlClient.MySqlCommandBuilder
    Private _MySqlTransaction As MySql.Data.MySqlClient.MySqlTransaction
    Private _MySqlDataAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter

    ''' <summary>
    ''' Oracle counterpart of the fields above, refreshed by single-SELECT Oracle runs.
    ''' </summary>
    Public _OracleConnection As Oracle.DataAccess.Client.OracleConnection
    Private _OracleCommandBuilder As Oracle.DataAccess.Client.OracleCommandBuilder
    Private _OracleTransaction As Oracle.DataAccess.Client.OracleTransaction
    Private _OracleDataAdapter As New Oracle.DataAccess.Client.OracleDataAdapter

    ''' <summary>
    ''' Relation-mode adapters keyed by statement position; the values are typed Object, so the edit
    ''' handler calls Fill, Update and UpdateCommand on them late-bound.
    ''' </summary>
    Private _DataAdapterDictionary As New Dictionary(Of Integer, Object)
    ''' <summary>
    ''' Command builders for the adapters under the same keys, created right after each fill so
    ''' GetUpdateCommand(True) can later derive updates from the select text.
    ''' </summary>
    Private _CommandBuilderDictionary As New Dictionary(Of Integer, Object)
    ''' <summary>
    ''' Detail views made for the second and later relations, keyed by child column name, "_" and
    ''' this control's TabIndex; two relations with the same child column make Add throw.
    ''' </summary>
    Private _GridViewDictionary As New Dictionary(Of String, DevExpress.XtraGrid.Views.Grid.GridView)

    ''' <summary>
    ''' True only after CommitTransaction; ExecuteNonQuery resets it to False at the start of each
    ''' non-query run, and RollbackTransaction also leaves it False.
    ''' </summary>
    Private _TransactionDone As Boolean
    ''' <summary>
    ''' Set to False by commit and rollback; no code in this class sets it to True.
    ''' </summary>
    Private _OpenTransaction As Boolean
    ''' <summary>
    ''' When True, BindDataAdapter and ExecuteNonQuery attach the current mode's transaction to
    ''' their commands, unless the script text contains CREATE or DROP.
    ''' </summary>
    Private _UseTransactions As Boolean

    Private _ConnectionOpen As Boolean
    ''' <summary>
    ''' Shared result store: DoUpdate fills it, BindChart lists its columns, UpdateSeries binds
    ''' series to its tables, and RunExecuteSql_Click resets it before each run.
    ''' </summary>
    Dim _DataSet As New DataSet
    ''' <summary>
    ''' Table behind GridControl1 after the last DoUpdate, exposed through DataTable and passed to
    ''' MainForm.FillTextBoxTable.
    ''' </summary>
    Private _ResultTable As DataTable
    ''' <summary>
    ''' Whole script text as last assigned; single-statement runs execute this full text, not the
    ''' split list.
    ''' </summary>
    Dim _ExecuteSql As String
    ''' <summary>
    ''' Non-blank, non-relation blocks from BuildSqlList in script order; it grows on each
    ''' ExecuteSql assignment until RunExecuteSql_Click clears it.
    ''' </summary>
    Dim _ExecuteSqlList As New ArrayList
    ''' <summary>
    ''' Relation specs from BuildSqlList in the form parent table|child table|parent column|child
    ''' column.
    ''' </summary>
    Dim _CommandSqlList As New ArrayList
    ''' <summary>
    ''' Seconds applied as CommandTimeout to the commands from BindDataAdapter and ExecuteNonQuery;
    ''' BindDataTable's commands keep the provider default.
    ''' </summary>
    Dim _CommandTimeout As Integer = 120
    Private _Name As String
    ''' <summary>
    ''' Last exception stored by BindDataTable, BindDataAdapter, ExecuteNonQuery or
    ''' BindDataSetGridToChart; Nothing until one of them catches an error.
    ''' </summary>
    Private _ex As Exception
    ''' <summary>
    ''' Chart view applied to each series that UpdateSeries builds; until ChartType_Click sets it,
    ''' it holds the enum's default value.
    ''' </summary>
    Private _SelectedViewType As ViewType
    ''' <summary>
    ''' Runs use OleDb unless ConnectionType is changed first.
    ''' </summary>
    Private _ConnectionType As DbMode = DbMode.IsOleDb
    Private _SelectedRow As New DataGridViewRow
    Private Event CellValueChanged As DevExpress.XtraGrid.Views.Base.CellValueChangedEventHandler
    Private WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' Document whose DokId and Title fill the labels and which is passed to the log reads and
    ''' writes.
    ''' </summary>
    Private _Document As New ApplicationData.SQLDocument
    Dim _SnippetName As String
    ''' <summary>
    ''' Log rows shown in GridControl3; DoUpdate replaces it in its Finally block on each run.
    ''' </summary>
    Private LogDataView As New DataView
    ''' <summary>
    ''' Reset to True at the start of each DoUpdate; any non-success log entry or caught provider
    ''' error sets it to False.
    ''' </summary>
    Private NoErrors As Boolean = True
    ''' <summary>
    ''' Text of each failed log entry in the current run; DoUpdate clears it and ErrorLog returns
    ''' it.
    ''' </summary>
    Private SqlErrorList As New ArrayList

    Public ReadOnly Property DataGrid() As DevExpress.XtraGrid.GridControl
        Get
            Return GridControl1
        End Get
    End Property

    ''' <summary>
    ''' Transaction for SqlClient commands when UseTransactions is True; ExecuteNonQuery also sets
    ''' savepoints on it, and CommitTransaction or RollbackTransaction ends it.
    ''' </summary>
    Public Property SqlTransaction() As SqlClient.SqlTransaction
        Get
            Return _SqlTransaction
        End Get
        Set(ByVal value As SqlClient.SqlTransaction)
            _SqlTransaction = value
        End Set
    End Property

    ''' <summary>
    ''' Transaction for Oracle commands in transaction mode; ExecuteNonQuery sets a savepoint on it
    ''' after each statement, as for SqlClient.
    ''' </summary>
    Public Property OracleTransaction() As Oracle.DataAccess.Client.OracleTransaction
        Get
            Return _OracleTransaction
        End Get
        Set(ByVal value As Oracle.DataAccess.Client.OracleTransaction)
            _OracleTransaction = value
        End Set
    End Property

    ''' <summary>
    ''' Transaction for OleDb commands in transaction mode; no savepoints are set and no
    ''' NewTransaction event is raised for OleDb statements.
    ''' </summary>
    Public Property OleTransaction() As OleDb.OleDbTransaction
        Get
            Return _SqlOleTransaction
        End Get
        Set(ByVal value As OleDb.OleDbTransaction)
            _SqlOleTransaction = value
        End Set
    End Property

    ''' <summary>
    ''' Transaction for MySQL commands in transaction mode; statements join it without a savepoint,
    ''' but NewTransaction is still raised.
    ''' </summary>
    Public Property MySqlTransaction() As MySql.Data.MySqlClient.MySqlTransaction
        Get
            Return _MySqlTransaction
        End Get
        Set(ByVal value As MySql.Data.MySqlClient.MySqlTransaction)
            _MySqlTransaction = value
        End Set
    End Property

    Public ReadOnly Property TransactionDone() As Boolean
        Get
            Return _TransactionDone
        End Get
    End Property

    Public ReadOnly Property OpenTransaction() As Boolean
        Get
            Return _OpenTransaction
        End Get
    End Property

    Public Property UseTransactions() As Boolean
        Get
            Return _UseTransactions
        End Get
        Set(ByVal value As Boolean)
            _UseTransactions = value
        End Set
    End Property

    ''' <summary>
    ''' DoUpdate, the edit handler, commit and rollback all branch on the current value, so
    ''' switching it between a run and an edit or commit sends the call to another provider's
    ''' objects.
    ''' </summary>
    Public Property ConnectionType() As DbMode
        Get
            Return _ConnectionType
        End Get
        Set(ByVal value As DbMode)
            _ConnectionType = value
        End Set
    End Property

    ''' <summary>
    ''' Same value as IsSuccessful; read it after DoUpdate to learn whether the run logged any
    ''' failure.
    ''' </summary>
    Public ReadOnly Property ExecutionSuccessfull() As Boolean
        Get
            Return NoErrors
        End Get
    End Property

    ''' <summary>
    ''' Entries are formatted by LogSqlExecution as source, " (Error Code:n)", a line break and the
    ''' message.
    ''' </summary>
    Public ReadOnly Property ErrorLog() As ArrayList
        Get
            Return SqlErrorList
        End Get
    End Property

    ''' <summary>
    ''' The mode is OleDb until ConnectionType is set; Load (the tab's first showing) keeps it.
    ''' </summary>
    Private Sub DataTabControl_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
    End Sub
    ''' <summary>
    ''' Sets the bookmark name as  a Label for the Tab Control on Definition TabPage
    ''' </summary>
    ''' <value>Text for the BookmarkName Label</value>
    ''' <remarks></remarks>
    Public WriteOnly Property SetBookmarkName() As String
        Set(ByVal value As String)
            BookmarkName.Text = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the DataTable for the given Sql to run it Dynamically with Chart Manipulations in the ChartDesigner()
    ''' </summary>
    ''' <value>DataTable compatible object for Databinding to be used via external Chart Designer Tab Page.</value>
    ''' <remarks>based on a Dataset which is filled with the Tables</remarks>
    Public ReadOnly Property DataTable() As DataTable
        Get
            Return _ResultTable
        End Get
    End Property

    Private _ChartImage As Image

    ''' <summary>
    ''' Set only by ChartSnapshot; it stays Nothing until a snapshot succeeds.
    ''' </summary>
    Public ReadOnly Property ChartImage() As Image
        Get
            Return _ChartImage
        End Get
    End Property

    ''' <summary>
    ''' Sets the Name of the document as a Label for the Tab Control on Definition TabPage
    ''' </summary>
    ''' <value>Text for the SnippetName Label</value>
    ''' <remarks>
    ''' Setting this from a given Object will persist the GridName which in turn is committed to the Log file
    ''' Useful to identify the Sql code stored into ScriptExecution it case 
    ''' </remarks>
    Public WriteOnly Property SetSnippetName() As String
        Set(ByVal value As String)
            ' LogSqlExecution, LoadChartTemplate and StoreChartTemplate_Click read the label text,
            ' not the field, to find the snippet.
            SnippetName1.Text = value
            _SnippetName = SnippetName1.Text
        End Set
    End Property
    ''' <summary>
    ''' Sets the id of the current loaded document
    ''' </summary>
    ''' <value>Application Id</value>
    ''' <remarks>
    ''' As we do allow to provide different projects in the Application, we need to prove that the Log Table
    ''' Is addressed to the right Project and the most current version of the Application
    ''' </remarks>
    Public WriteOnly Property ApplicationId() As Integer
        Set(ByVal value As Integer)
            ' DoUpdate's Finally block reads this label back with CInt, so a non-numeric id makes
            ' that block throw; in LogSqlExecution the same CInt falls under On Error Resume Next.
            AppID.Text = value
        End Set
    End Property
    Public WriteOnly Property Document() As ApplicationData.SQLDocument
        Set(ByVal value As ApplicationData.SQLDocument)
            ' The value's members are read at once, so assigning Nothing throws.
            _Document = value
            DokID.Text = _Document.DokId
            DokName.Text = _Document.Title
            ' The script box gets the current _ExecuteSql, so assign ExecuteSql before Document if
            ' the box should show that script.
            SqlScriptText.Text = _ExecuteSql
        End Set
    End Property


    Public ReadOnly Property ex() As String
        Get
            ' _ex is Nothing until one of the error handlers stores an exception, so reading this
            ' before any error throws.
            Return _ex.Message.ToString
        End Get
    End Property

    ''' <summary>
    ''' Sql Statement that should be executed
    ''' </summary>
    ''' <value>Require a valid Sql statement for execution over given ConnectionType in Property ConnectionType()</value>
    ''' <remarks>
    ''' In ScriptExecution we also store the Sql Statement to detect changes
    ''' </remarks>
    Public Property ExecuteSql() As String
        Get
            Return _ExecuteSql
        End Get
        Set(ByVal value As String)
            _ExecuteSql = value
            ' Every assignment appends the split blocks to the existing lists; RunExecuteSql_Click
            ' clears them first, and other callers must do the same or old statements will mix
            ' into the next run.
            BuildSqlList(_ExecuteSql)
        End Set
    End Property

    ''' <summary>
    ''' Property Set/Get Grid Name (DataGridView Captiones)
    ''' </summary>
    ''' <remarks>
    ''' GridName represents the Snippet Name of the Sql Statement Panel.
    ''' The Snippet Name is stored into ApplicationDefinition.ScriptDefinition.SnippetName
    ''' </remarks>
    Public Property GridName() As String
        Get
            Return _Name
        End Get
        Set(ByVal Value As String)
            _Name = Value
        End Set
    End Property
    ''' <summary>
    ''' Connection String to establish a valid connection
    ''' </summary>
    Public Property ConnectionString() As String
        Get
            Return _ConnectionString
        End Get
        Set(ByVal value As String)
            _ConnectionString = value
        End Set
    End Property
    ''' <summary>
    ''' Default Connection Timeout for all established Connection via this Sql Execution Panel
    ''' </summary>
    ''' <value>Default (120)</value>
    ''' <remarks></remarks>
    Public Property ConnectionTimeout() As Integer
        Get
            Return _CommandTimeout
        End Get
        Set(ByVal Value As Integer)
            _CommandTimeout = Value
        End Set
    End Property

    ''' <summary>
    ''' Connected Status. If True we are connected and we can do Database Activities
    ''' </summary>
    ''' <value>Readable as Boolean</value>
    ''' <remarks></remarks>
    Public ReadOnly Property Connected() As Boolean
        Get
            Return _ConnectionOpen
        End Get
    End Property

    ''' <summary>
    ''' Sets or Gets the Tab Index in the TabControl to show like on LoggFile
    ''' </summary>
    ''' <value>Integer values as defined in the TabControl</value>
    ''' <remarks></remarks>
    Public Property SelectedTab() As Integer
        Get
            ' The index also decides what ShowPrintPreviewDialog previews.
            Return cTabControl.SelectedTabPageIndex
        End Get
        Set(ByVal Value As Integer)
            cTabControl.SelectedTabPageIndex = Value
        End Set
    End Property
    ''' <summary>
    ''' Sets the result of the LogFile and returns GridContol3 for Output show
    ''' </summary>
    ''' <param name="LogFileDataView">DataBind able source from objectType DataView</param>
    ''' <value>Returns the set Value so far</value>
    ''' <remarks>
    ''' If a Non Compatible DataType is given, you get an Error
    ''' </remarks>
    Public WriteOnly Property SetLogFileResults(ByVal LogFileDataView As DataView) As Object
        Set(ByVal value As Object)
            ' The LogFileDataView argument is ignored and only the assigned value is used;
            ' DoUpdate overwrites this field on every run, so a value set here lasts only until
            ' the next run.
            LogDataView = CType(value, DataView)
        End Set
    End Property
    Public ReadOnly Property IsSuccessful() As Boolean
        Get
            Return NoErrors
        End Get
    End Property

    Private Sub Initialize()
        _ConnectionType = DbMode.IsOleDb
    End Sub
#End Region
    ''' <summary>
    ''' Used to commit a Transaction for the given ConnectionType
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CommitTransaction()
        ' Calls Commit on the current mode's transaction field; if that field is Nothing the call
        ' throws and the flags below stay unchanged.
        Select Case _ConnectionType
            Case DbMode.IsSqlClient
                _SqlTransaction.Commit()
            Case DbMode.IsOracle
                _OracleTransaction.Commit()
            Case DbMode.IsOleDb
                _SqlOleTransaction.Commit()
            Case DbMode.IsMySql
                _MySqlTransaction.Commit()
        End Select
        ' The flags change only after the provider call returns without error.
        _OpenTransaction = False
        _TransactionDone = True
    End Sub

    ''' <summary>
    ''' Used to Rollback a Transaction for the given ConnectionType
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RollbackTransaction()
        ' Same dispatch as CommitTransaction; a Nothing transaction for the current mode throws
        ' before the flags are touched.
        Select Case _ConnectionType
            Case DbMode.IsSqlClient
                _SqlTransaction.Rollback()
            Case DbMode.IsOracle
                _OracleTransaction.Rollback()
            Case DbMode.IsOleDb
                _SqlOleTransaction.Rollback()
            Case DbMode.IsMySql
                _MySqlTransaction.Rollback()
        End Select
        _OpenTransaction = False
        ' TransactionDone stays False after a rollback, so callers can tell the two outcomes
        ' apart.
        _TransactionDone = False
    End Sub

    ''' <summary>
    ''' Builds the Command List to be executed if more than one command is included
    ''' </summary>
    ''' <param name="_ExecuteSql">Sql Statement that should be converted to a Command List</param>
    ''' <remarks>
    ''' ExecuteSql and CommandSql List will differ and also the actions to perform from the grid view
    ''' </remarks>
    Private Sub BuildSqlList(ByVal _ExecuteSql As String)

        Dim x As Integer = 0
        Dim y As String = vbCrLf & vbCrLf
        Dim SqlCommand() As String = Nothing
        Try
            ' The text is split on a blank line (CRLF CRLF): "SELECT a" + CRLF CRLF + "SELECT b"
            ' gives two blocks, while text separated by single line breaks, or by a blank line
            ' that holds spaces, stays one block.
            SqlCommand = Split(_ExecuteSql, y, -1, CompareMethod.Text)
            For Each sql As String In SqlCommand
                Dim So As System.String = sql.ToString

                ' A block containing "relation" in any letter case is treated as a relation spec,
                ' not a statement, whatever else it contains.
                If InStr(LCase(So), "relation") > 0 Then
                    Dim Relation() As String
                    Dim Pk1() As String
                    Dim Pk1_s As Integer = 0
                    Dim Pk2_s As Integer = 0
                    Dim Pk1_e As Integer = 0
                    Dim Pk2_e As Integer = 0
                    Dim p As Integer = 0

                    ' The scan records, in order, the position after the first "{", the first "}"
                    ' after it, the position after the next "{" and the next "}"; later braces are
                    ' ignored. For "relation {Orders.Id} {Items.OrderId}" this gives 11, 20, 23
                    ' and 36.
                    For p = 1 To Len(So)
                        If Mid(So, p, 1) = "{" And Pk1_s = 0 And Pk2_s = 0 And Pk1_e = 0 And Pk2_e = 0 Then
                            Pk1_s = p + 1
                        ElseIf Mid(So, p, 1) = "}" And Pk1_s <> 0 And Pk2_s = 0 And Pk1_e = 0 And Pk2_e = 0 Then
                            Pk2_s = p
                        ElseIf Mid(So, p, 1) = "{" And Pk1_s <> 0 And Pk2_s <> 0 And Pk1_e = 0 And Pk2_e = 0 Then
                            Pk1_e = p + 1
                        ElseIf Mid(So, p, 1) = "}" And Pk1_s <> 0 And Pk2_s <> 0 And Pk1_e <> 0 And Pk2_e = 0 Then
                            Pk2_e = p
                        End If
                    Next

                    ' Mid(So, 11, 9) is "Orders.Id" and Mid(So, 23, 13) is "Items.OrderId", so
                    ' Relation is Orders,Id and Pk1 is Items,OrderId.
                    Relation = Split(Mid(So, Pk1_s, Pk2_s - Pk1_s), ".")
                    Pk1 = Split(Mid(So, Pk1_e, Pk2_e - Pk1_e), ".")
                    ' Stored as "Orders|Items|Id|OrderId": parent table, child table, parent
                    ' column, child column, the order DoUpdate reads as Pkn(0) to Pkn(3). A block
                    ' with fewer than two brace pairs gives Mid a zero start, and a pair without
                    ' "." has no index 1; either way it throws, the catch logs it, and the
                    ' remaining blocks are not processed.
                    _CommandSqlList.Add(Relation(0) & "|" & Pk1(0) & "|" & Relation(1) & "|" & Pk1(1))
                Else
                    ' VB Trim removes spaces only, so only blocks that are empty or all spaces are
                    ' dropped; a block holding just line breaks is kept.
                    If Trim(So) <> "" Then
                        _ExecuteSqlList.Add(So)
                    End If
                End If
                x = x + 1
            Next
        Catch ex As Exception
            ' When called from RunExecuteSql_Click, DoUpdate then clears SqlErrorList and resets
            ' NoErrors, so this parse error remains only in the persistent log.
            LogSqlExecution(_ConnectionType.ToString, ex.Message, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Display the Print Preview Dialog to the given Data 
    ''' </summary>
    ''' <remarks>
    ''' Printing is allowed for the follwing format types:
    ''' 
    ''' XLS; PDF; CSV; RTF; XML; SVG 
    ''' </remarks>
    Public Sub ShowPrintPreviewDialog()
        ' Tab 1 previews the first result grid, 2 the second and 3 the chart; tab 0 and any other
        ' index show nothing.
        Select Case SelectedTab
            Case 1
                GridControl1.ShowRibbonPrintPreview()
            Case 2
                GridControl2.ShowRibbonPrintPreview()
            Case 3
                ChartControl1.ShowRibbonPrintPreview()
        End Select
    End Sub


    Private Sub GridControl1_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView1.CellValueChanged

        ' RowHandle is used as the row position in the refetched table and AbsoluteIndex as the
        ' column position, so the write hits the intended cell only while the grid shows rows and
        ' columns in the order the query returns them.
        Dim RowIndex As Integer = e.RowHandle
        Dim ColIndex As Integer = e.Column.AbsoluteIndex
        ' Each edit refetches the full result into a new DataSet and writes back one cell.
        Dim DS As New DataSet
        ' Each branch uses the adapter and builder that the last DoUpdate left for that mode.
        Select Case _ConnectionType
            Case DbMode.IsSqlClient
                Try
                    ' This is the same test DoUpdate uses for relation mode. In that mode the edit
                    ' goes through adapter 0 and table 0, even when it comes from a detail view,
                    ' because those views are wired to this handler.
                    If Not (_ExecuteSqlList.Count > 1 And _CommandSqlList.Count > 0) Then
                        _SqlClientDataAdapter.Fill(DS)
                        ' GetUpdateCommand(True) names parameters after the columns; the select
                        ' must return key or unique column information, otherwise the builder
                        ' throws InvalidOperationException, which this Catch does not handle.
                        _SqlClientDataAdapter.UpdateCommand = _SqlCommandBuilder.GetUpdateCommand(True)
                        DS.Tables(0).Rows(RowIndex)(ColIndex) = e.Value
                        ' Update sends just the one modified row, because every other row of the
                        ' fresh fill is unchanged.
                        _SqlClientDataAdapter.Update(DS.Tables(0))
                    Else
                        _DataAdapterDictionary(0).Fill(DS)
                        _DataAdapterDictionary(0).UpdateCommand = _CommandBuilderDictionary(0).GetUpdateCommand(True)
                        DS.Tables(0).Rows(RowIndex)(ColIndex) = e.Value
                        _DataAdapterDictionary(0).Update(DS.Tables(0))
                    End If
                Catch oe As SqlClient.SqlException
                    ' Only provider exceptions are caught here; others, such as filling an adapter
                    ' that has no SelectCommand because no SELECT ran in this mode, leave the
                    ' handler.
                    LogSqlExecution(_ConnectionType.ToString, oe.Message, 0)
                    MsgBox(oe.Message)
                End Try
            ' Same steps with Oracle types.
            Case DbMode.IsOracle
                Try
                    If Not (_ExecuteSqlList.Count > 1 And _CommandSqlList.Count > 0) Then
                        _OracleDataAdapter.Fill(DS)
                        _OracleDataAdapter.UpdateCommand = _OracleCommandBuilder.GetUpdateCommand(True)
                        DS.Tables(0).Rows(RowIndex)(ColIndex) = e.Value
                        _OracleDataAdapter.Update(DS.Tables(0))
                    Else
                        _DataAdapterDictionary(0).Fill(DS)
                        _DataAdapterDictionary(0).UpdateCommand = _CommandBuilderDictionary(0).GetUpdateCommand(True)
                        DS.Tables(0).Rows(RowIndex)(ColIndex) = e.Value
                        _DataAdapterDictionary(0).Update(DS.Tables(0))
                    End If
                Catch oe As Oracle.DataAccess.Client.OracleException
                    LogSqlExecution(_ConnectionType.ToString, oe.Message, 0)
                    MsgBox(oe.Message)
                End Try
            ' Same steps with OleDb types.
            Case DbMode.IsOleDb
                Try
                    If Not (_ExecuteSqlList.Count > 1 And _CommandSqlList.Count > 0) Then
                        _SqlOleDbDataAdapter.Fill(DS)
                        _SqlOleDbDataAdapter.UpdateCommand = _SqlOleCommandBuilder.GetUpdateCommand(True)
                        DS.Tables(0).Rows(RowIndex)(ColIndex) = e.Value
                        _SqlOleDbDataAdapter.Update(DS.Tables(0))
                    Else
                        _DataAdapterDictionary(0).Fill(DS)
                        _DataAdapterDictionary(0).UpdateCommand = _CommandBuilderDictionary(0).GetUpdateCommand(True)
                        DS.Tables(0).Rows(RowIndex)(ColIndex) = e.Value
                        _DataAdapterDictionary(0).Update(DS.Tables(0))
                    End If
                Catch oe As OleDbException
                    LogSqlExecution(_ConnectionType.ToString, oe.Message, 0)
                    MsgBox(oe.Message)
                End Try
            ' Same steps with MySQL types.
            Case DbMode.IsMySql
                Try
                    If Not (_ExecuteSqlList.Count > 1 And _CommandSqlList.Count > 0) Then
                        _MySqlDataAdapter.Fill(DS)
                        _MySqlDataAdapter.UpdateCommand = _MySqlDbCommandBuilder.GetUpdateCommand(True)
                        DS.Tables(0).Rows(RowIndex)(ColIndex) = e.Value
                        _MySqlDataAdapter.Update(DS.Tables(0))
                    Else
                        _DataAdapterDictionary(0).Fill(DS)
                        _DataAdapterDictionary(0).UpdateCommand = _CommandBuilderDictionary(0).GetUpdateCommand(True)
                        DS.Tables(0).Rows(RowIndex)(ColIndex) = e.Value
                        _DataAdapterDictionary(0).Update(DS.Tables(0))
                    End If
                Catch oe As MySql.Data.MySqlClient.MySqlException
                    LogSqlExecution(_ConnectionType.ToString, oe.Message, 0)
                    MsgBox(oe.Message)
                End Try
        End Select
    End Sub
    ''' <summary>
    ''' Filling Grid Method determining which given SQL Statement is to use to fill the GridView()
    ''' </summary>
    ''' <remarks>
    ''' The given SQL Statement will be Evaluated and prepared to comply with the formal Datastructure
    ''' </remarks>
    Public Sub DoUpdate()
        Dim pf As New PoorMansTSqlFormatterLib.SqlFormattingManager
        Try
            ' Errors are collected per run, and NoErrors starts each run as True.
            SqlErrorList.Clear()
            NoErrors = True
            ' OleDb run; the Oracle, SqlClient and MySQL branches below repeat the same three
            ' paths with their own provider types.
            If _ConnectionType = DataTabControl.DbMode.IsOleDb Then
                Dim ObjectId As Integer = 0
                ' Relation mode needs at least two blocks and one relation spec. With "SELECT *
                ' FROM Orders", "SELECT * FROM Items" and "relation {Orders.Id} {Items.OrderId}",
                ' statement 0 fills table Orders and statement 1 fills Items.
                If _ExecuteSqlList.Count > 1 And _CommandSqlList.Count > 0 Then
                    For Each SqlStatement In _ExecuteSqlList


                        Dim _SqlOleAdapter As New OleDb.OleDbDataAdapter
                        Dim _SqlOleBuilder As OleDb.OleDbCommandBuilder
                        Dim SelectStr() As String
                        ' Statement 0 takes its table name from the parent of relation 0, and
                        ' statement k from the child of relation k-1. The script must list the
                        ' parent query first and then one child query per relation, in relation
                        ' order; extra queries index past the list and the outer Catch ends the
                        ' run.
                        If ObjectId = 0 Then
                            SelectStr = Split(_CommandSqlList(ObjectId), "|")
                        Else
                            SelectStr = Split(_CommandSqlList(ObjectId - 1), "|")
                        End If

                        ' BindDataAdapter returns Nothing after a provider error, and the Fill
                        ' below then fails into the outer Catch.
                        _SqlOleAdapter = CType(BindDataAdapter(SqlStatement), OleDb.OleDbDataAdapter)
                        ' Keys are statement positions starting at 0. Add throws on an existing
                        ' key, so the dictionary must be empty when this loop starts; a rerun
                        ' through RunExecuteSql_Click clears it first.
                        _DataAdapterDictionary.Add(ObjectId, _SqlOleAdapter)

                        If ObjectId = 0 Then
                            ' Fill with a table name creates or appends to the table of that name
                            ' in _DataSet; the relation loop looks tables up by these names.
                            _SqlOleAdapter.Fill(_DataSet, SelectStr(0))
                        Else
                            _SqlOleAdapter.Fill(_DataSet, SelectStr(1))
                        End If
                        ' Status 1 is what LogSqlExecution treats as success.
                        LogSqlExecution(_ConnectionType.ToString & "->" & "Query", SqlStatement, 1)
                        ' The builder is created from the stored adapter, so the edit handler
                        ' later derives its UPDATE from this statement.
                        _SqlOleBuilder = New OleDb.OleDbCommandBuilder(CType(_DataAdapterDictionary(ObjectId), OleDb.OleDbDataAdapter))
                        _CommandBuilderDictionary.Add(ObjectId, _SqlOleBuilder)

                        ObjectId = ObjectId + 1
                    Next
                    Dim InitialGrid As Boolean = True
                    ' Relations are added in spec order after all tables exist, so a relation may
                    ' refer to any statement's table.
                    For Each Conditions In _CommandSqlList

                        Dim Pkn() As String = Split(Conditions, "|")

                        ' Tables(name) gives Nothing for a name no statement filled, and the
                        ' column lookup then throws into the outer Catch; an unknown column name
                        ' gives a Nothing column, and Relations.Add throws.
                        Dim pk1 As DataColumn = _DataSet.Tables(Pkn(0)).Columns(Pkn(2))
                        Dim fk1 As DataColumn = _DataSet.Tables(Pkn(1)).Columns(Pkn(3))
                        ' The relation name is parent plus child with dots removed: Orders and
                        ' Items give OrdersItems, so two specs for the same table pair make Add
                        ' throw.
                        Dim newrelname As String = Replace(Pkn(0) & Pkn(1), ".", "")
                        ' False adds the relation without unique or foreign-key constraints, so
                        ' orphan child rows or duplicate parent keys do not fail the run.
                        _DataSet.Relations.Add(newrelname, pk1, fk1, False)

                        ' Both result grids show the parent table of the first relation; only the
                        ' later relations get a detail view of their own.
                        If InitialGrid = True Then
                            'create a relation
                            GridControl1.DataSource = _DataSet.Tables(Pkn(0))
                            GridControl2.DataSource = _DataSet.Tables(Pkn(0))

                        Else
                            ' A new view is made for each relation after the first and registered
                            ' in GridControl1's LevelTree under the caption text; GridView2 ends
                            ' up holding the last one.
                            GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView(GridControl1)
                            GridControl1.LevelTree.Nodes.Add("Relationship:{" & Pkn(2) & "}={" & Pkn(3) & "}", GridView2)

                            GridView2.ViewCaption = "Relationship:{" & Pkn(2) & "}={" & Pkn(3) & "}"
                            GridView2.Name = Pkn(3)
                            _GridViewDictionary.Add(Pkn(3) & "_" & TabIndex, GridView2)
                            ' Edits in these detail views run the same handler as GridView1.
                            AddHandler _GridViewDictionary(Pkn(3) & "_" & TabIndex).CellValueChanged, AddressOf GridControl1_CellValueChanged

                        End If
                        InitialGrid = False
                    Next

                    ' Fills the X and series pickers from every table now in _DataSet.
                    BindChart()
                Else

                    ' Outside relation mode, the whole _ExecuteSql text goes to IsSelect and then
                    ' to one Fill or to ExecuteNonQuery, not the split list.
                    Dim SqlSelect As Boolean = IsSelect(_ExecuteSql)
                    If SqlSelect = True Then

                        _SqlOleDbDataAdapter = CType(BindDataAdapter(_ExecuteSql), OleDb.OleDbDataAdapter)
                        ' The builder is kept in the field so GridControl1_CellValueChanged can
                        ' derive an UPDATE for this select.
                        _SqlOleCommandBuilder = New OleDb.OleDbCommandBuilder(_SqlOleDbDataAdapter)
                        ' Without a table name, Fill names the new table Table, which BindChart
                        ' lists as "Table - column".
                        _SqlOleDbDataAdapter.Fill(_DataSet)
                        LogSqlExecution(_ConnectionType.ToString & "->" & "Query", _ExecuteSql, 1)

                        GridControl1.DataSource = _DataSet.Tables(0)
                        GridControl2.DataSource = _DataSet.Tables(0)
                        BindChart()

                    Else
                        ' ExecuteNonQuery splits the text on blank lines again by itself.
                        Me.ExecuteNonQuery(_ExecuteSql)
                    End If
                End If


            ElseIf _ConnectionType = DataTabControl.DbMode.IsOracle Then
                ' Same relation run as the OleDb branch, with Oracle adapters and builders.
                Dim ObjectId As Integer = 0
                If _ExecuteSqlList.Count > 1 And _CommandSqlList.Count > 0 Then
                    For Each SqlStatement In _ExecuteSqlList

                        Dim _OracleAdapter As New Oracle.DataAccess.Client.OracleDataAdapter
                        Dim _OracleBuilder As Oracle.DataAccess.Client.OracleCommandBuilder


                        Dim SelectStr() As String
                        If ObjectId = 0 Then
                            SelectStr = Split(_CommandSqlList(ObjectId), "|")
                        Else
                            SelectStr = Split(_CommandSqlList(ObjectId - 1), "|")
                        End If
                        _OracleAdapter = CType(BindDataAdapter(SqlStatement), Oracle.DataAccess.Client.OracleDataAdapter)
                        _DataAdapterDictionary.Add(ObjectId, _OracleAdapter)

                        If ObjectId = 0 Then
                            _OracleAdapter.Fill(_DataSet, SelectStr(0))
                        Else
                            _OracleAdapter.Fill(_DataSet, SelectStr(1))
                        End If
                        LogSqlExecution(_ConnectionType.ToString & "->" & "Query", SqlStatement, 1)
                        _OracleBuilder = New Oracle.DataAccess.Client.OracleCommandBuilder(CType(_DataAdapterDictionary(ObjectId), Oracle.DataAccess.Client.OracleDataAdapter))
                        _CommandBuilderDictionary.Add(ObjectId, _OracleBuilder)
                        ObjectId = ObjectId + 1
                    Next
                    Dim InitialGrid As Boolean = True
                    For Each Conditions In _CommandSqlList

                        Dim Pkn() As String = Split(Conditions, "|")

                        Dim pk1 As DataColumn = _DataSet.Tables(Pkn(0)).Columns(Pkn(2))
                        Dim fk1 As DataColumn = _DataSet.Tables(Pkn(1)).Columns(Pkn(3))
                        Dim newrelname As String = Replace(Pkn(0) & Pkn(1), ".", "")

                        _DataSet.Relations.Add(newrelname, pk1, fk1, False)

                        If InitialGrid = True Then
                            'create a relation
                            GridControl1.DataSource = _DataSet.Tables(Pkn(0))
                            GridControl2.DataSource = _DataSet.Tables(Pkn(0))

                        Else
                            GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView(GridControl1)
                            GridControl1.LevelTree.Nodes.Add("Relationship:{" & Pkn(2) & "}={" & Pkn(3) & "}", GridView2)

                            GridView2.ViewCaption = "Relationship:{" & Pkn(2) & "}={" & Pkn(3) & "}"
                            GridView2.Name = Pkn(3)
                            _GridViewDictionary.Add(Pkn(3) & "_" & TabIndex, GridView2)
                            AddHandler _GridViewDictionary(Pkn(3) & "_" & TabIndex).CellValueChanged, AddressOf GridControl1_CellValueChanged

                        End If
                        InitialGrid = False
                    Next
                    BindChart()
                Else
                    ' Same single-statement path as the OleDb branch, with Oracle types.
                    Dim SqlSelect As Boolean = IsSelect(_ExecuteSql)
                    If SqlSelect = True Then
                        _OracleDataAdapter = CType(BindDataAdapter(_ExecuteSql), Oracle.DataAccess.Client.OracleDataAdapter)
                        _OracleCommandBuilder = New Oracle.DataAccess.Client.OracleCommandBuilder(_OracleDataAdapter)
                        _OracleDataAdapter.Fill(_DataSet)
                        LogSqlExecution(_ConnectionType.ToString & "->" & "Query", _ExecuteSql, 1)
                        GridControl1.DataSource = _DataSet.Tables(0)
                        GridControl2.DataSource = _DataSet.Tables(0)
                        BindChart()
                    Else
                        Me.ExecuteNonQuery(_ExecuteSql)
                    End If

                End If
            ElseIf _ConnectionType = DataTabControl.DbMode.IsSqlClient Then
                ' Same relation run as the OleDb branch, with SqlClient adapters and builders.
                Dim ObjectId As Integer = 0
                If _ExecuteSqlList.Count > 1 And _CommandSqlList.Count > 0 Then
                    For Each SqlStatement In _ExecuteSqlList
                        Dim _SqlClientAdapter As New SqlClient.SqlDataAdapter
                        Dim _SqlClientBuilder As SqlClient.SqlCommandBuilder
                        Dim SelectStr() As String
                        If ObjectId = 0 Then
                            SelectStr = Split(_CommandSqlList(ObjectId), "|")
                        Else
                            SelectStr = Split(_CommandSqlList(ObjectId - 1), "|")
                        End If
                        _SqlClientAdapter = CType(BindDataAdapter(SqlStatement), SqlClient.SqlDataAdapter)
                        _DataAdapterDictionary.Add(ObjectId, _SqlClientAdapter)

                        If ObjectId = 0 Then
                            _SqlClientAdapter.Fill(_DataSet, SelectStr(0))
                        Else
                            _SqlClientAdapter.Fill(_DataSet, SelectStr(1))
                        End If
                        LogSqlExecution(_ConnectionType.ToString & "->" & "Query", SqlStatement, 1)
                        _SqlClientBuilder = New SqlClient.SqlCommandBuilder(CType(_DataAdapterDictionary(ObjectId), SqlClient.SqlDataAdapter))
                        _CommandBuilderDictionary.Add(ObjectId, _SqlClientBuilder)
                        ObjectId = ObjectId + 1
                    Next
                    Dim InitialGrid As Boolean = True
                    For Each Conditions In _CommandSqlList

                        Dim Pkn() As String = Split(Conditions, "|")

                        Dim pk1 As DataColumn = _DataSet.Tables(Pkn(0)).Columns(Pkn(2))
                        Dim fk1 As DataColumn = _DataSet.Tables(Pkn(1)).Columns(Pkn(3))
                        Dim newrelname As String = Replace(Pkn(0) & Pkn(1), ".", "")

                        _DataSet.Relations.Add(newrelname, pk1, fk1, False)

                        If InitialGrid = True Then
                            'create a relation
                            GridControl1.DataSource = _DataSet.Tables(Pkn(0))
                            GridControl2.DataSource = _DataSet.Tables(Pkn(0))

                        Else
                            GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView(GridControl1)
                            GridControl1.LevelTree.Nodes.Add("Relationship:{" & Pkn(2) & "}={" & Pkn(3) & "}", GridView2)

                            GridView2.ViewCaption = "Relationship:{" & Pkn(2) & "}={" & Pkn(3) & "}"
                            GridView2.Name = Pkn(3)
                            _GridViewDictionary.Add(Pkn(3) & "_" & TabIndex, GridView2)
                            AddHandler _GridViewDictionary(Pkn(3) & "_" & TabIndex).CellValueChanged, AddressOf GridControl1_CellValueChanged

                        End If
                        InitialGrid = False
                    Next

                    BindChart()

                Else
                    ' Same single-statement path as the OleDb branch, with SqlClient types.
                    Dim SqlSelect As Boolean = IsSelect(_ExecuteSql)
                    If SqlSelect = True Then
                        _SqlClientDataAdapter = CType(BindDataAdapter(_ExecuteSql), SqlClient.SqlDataAdapter)
                        _SqlCommandBuilder = New SqlClient.SqlCommandBuilder(_SqlClientDataAdapter)
                        _SqlClientDataAdapter.Fill(_DataSet)
                        LogSqlExecution(_ConnectionType.ToString & "->" & "Query", _ExecuteSql, 1)
                        GridControl1.DataSource = _DataSet.Tables(0)
                        GridControl2.DataSource = _DataSet.Tables(0)
                        BindChart()
                    Else
                        Me.ExecuteNonQuery(_ExecuteSql)
                    End If

                End If
            ElseIf _ConnectionType = DataTabControl.DbMode.IsMySql Then
                ' Same relation run as the OleDb branch, with MySQL adapters and builders.
                Dim ObjectId As Integer = 0
                If _ExecuteSqlList.Count > 1 And _CommandSqlList.Count > 0 Then
                    For Each SqlStatement In _ExecuteSqlList

                        Dim _MySqlAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
                        Dim _MySqlBuilder As MySql.Data.MySqlClient.MySqlCommandBuilder


                        Dim SelectStr() As String
                        If ObjectId = 0 Then
                            SelectStr = Split(_CommandSqlList(ObjectId), "|")
                        Else
                            SelectStr = Split(_CommandSqlList(ObjectId - 1), "|")
                        End If
                        _MySqlAdapter = CType(BindDataAdapter(SqlStatement), MySql.Data.MySqlClient.MySqlDataAdapter)
                        _DataAdapterDictionary.Add(ObjectId, _MySqlAdapter)

                        If ObjectId = 0 Then
                            _MySqlAdapter.Fill(_DataSet, SelectStr(0))
                        Else
                            _MySqlAdapter.Fill(_DataSet, SelectStr(1))
                        End If
                        LogSqlExecution(_ConnectionType.ToString & "->" & "Query", SqlStatement, 1)
                        _MySqlBuilder = New MySql.Data.MySqlClient.MySqlCommandBuilder(CType(_DataAdapterDictionary(ObjectId), MySql.Data.MySqlClient.MySqlDataAdapter))
                        _CommandBuilderDictionary.Add(ObjectId, _MySqlBuilder)
                        ObjectId = ObjectId + 1
                    Next
                    Dim InitialGrid As Boolean = True
                    For Each Conditions In _CommandSqlList

                        Dim Pkn() As String = Split(Conditions, "|")

                        Dim pk1 As DataColumn = _DataSet.Tables(Pkn(0)).Columns(Pkn(2))
                        Dim fk1 As DataColumn = _DataSet.Tables(Pkn(1)).Columns(Pkn(3))
                        Dim newrelname As String = Replace(Pkn(0) & Pkn(1), ".", "")
                        _DataSet.Relations.Add(newrelname, pk1, fk1, False)

                        If InitialGrid = True Then
                            'create a relation
                            GridControl1.DataSource = _DataSet.Tables(Pkn(0))
                            GridControl2.DataSource = _DataSet.Tables(Pkn(0))

                        Else
                            GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView(GridControl1)
                            GridControl1.LevelTree.Nodes.Add("Relationship:{" & Pkn(2) & "}={" & Pkn(3) & "}", GridView2)

                            GridView2.ViewCaption = "Relationship:{" & Pkn(2) & "}={" & Pkn(3) & "}"
                            GridView2.Name = Pkn(3)
                            _GridViewDictionary.Add(Pkn(3) & "_" & TabIndex, GridView2)
                            AddHandler _GridViewDictionary(Pkn(3) & "_" & TabIndex).CellValueChanged, AddressOf GridControl1_CellValueChanged
                        End If
                        InitialGrid = False
                    Next

                    BindChart()
                Else

                    ' Same single-statement path as the OleDb branch, with MySQL types.
                    Dim SqlSelect As Boolean = IsSelect(_ExecuteSql)
                    If SqlSelect = True Then

                        _MySqlDataAdapter = CType(BindDataAdapter(_ExecuteSql), MySql.Data.MySqlClient.MySqlDataAdapter)
                        _MySqlDbCommandBuilder = New MySql.Data.MySqlClient.MySqlCommandBuilder(_MySqlDataAdapter)
                        _MySqlDataAdapter.Fill(_DataSet)
                        LogSqlExecution(_ConnectionType.ToString & "->" & "Query", _ExecuteSql, 1)
                        GridControl1.DataSource = _DataSet.Tables(0)
                        GridControl2.DataSource = _DataSet.Tables(0)

                        BindChart()
                    Else
                        Me.ExecuteNonQuery(_ExecuteSql)
                    End If
                End If

            End If
            ' For a non-query script, the grid source is whatever was bound before, possibly
            ' Nothing or the log's DataView, which gives Nothing.
            _ResultTable = TryCast(GridControl1.DataSource, System.Data.DataTable)
        Catch ex As Exception
            ' An exception from any branch ends the run here; statements after the failing one are
            ' not filled or executed.
            LogSqlExecution(_ConnectionType.ToString, ex.Message, 0)
            ' LogSqlExecution has just added this error with status 0, so by the time this test
            ' runs the list holds at least that entry.
            If SqlErrorList.Count = 0 Then
                NoErrors = True
            Else
                NoErrors = False
            End If
        Finally
            ' Runs whether or not the branches failed: the snippet id comes from the document id
            ' and the snippet label, and the log grid is reloaded with records for this
            ' application, document and snippet.
            Dim SnippetId As Integer = AppData.GetSnippetID(_Document.DokId, AppData.GetCodeFieldName(_Document.DokId, SnippetName1.Text))
            LogDataView = AppData.GetLogFileRecords(CInt(AppID.Text), _Document, SnippetId, 200)
            GridControl3.DataSource = LogDataView
            ' Hides the first four columns of the log view.
            GridView3.Columns(0).Visible = False
            GridView3.Columns(1).Visible = False
            GridView3.Columns(2).Visible = False
            GridView3.Columns(3).Visible = False
            ' Handlers are added on every call, so after n runs a focus change runs each handler n
            ' times; both only copy the focused value into DetailTextView.
            AddHandler GridView3.FocusedColumnChanged, AddressOf GridView3_FocusedColumnChanged
            AddHandler GridView3.FocusedRowChanged, AddressOf GridView3_FocusedRowChanged
        End Try

        ' With result data bound, this rebuilds the chart-type list, applies the stored template
        ' for this snippet and rebuilds the series.
        If Not IsNothing(GridControl1.DataSource) Then
            Me.ChartControl1.RuntimeSelection = False
            AddChartTypeItems()
            LoadChartTemplate()
            ChartControl1.Update()
            UpdateSeries()
            Me.ChartControl1.RefreshData()
        ElseIf Not IsNothing(GridControl3.DataSource) Then
            GridControl1.DataSource = GridControl3.DataSource
            GridControl2.DataSource = GridControl3.DataSource
        End If

    End Sub

    ''' <summary>
    ''' Lists every column of every table in _DataSet as "table - column" in both SelectSeries and
    ''' SelectX, e.g. "Orders - Total"; UpdateSeries later splits these back on " - ". Clearing
    ''' first drops the previous checks and selection, which LoadChartTemplate restores.
    ''' </summary>
    Private Sub BindChart()

        'Initialize the Checklistbox Control
        Dim DS As New DataSet
        Dim dt As New DataTable
        Dim IsInitialized As Boolean = False

        SelectSeries.Items.Clear()
        SelectX.Items.Clear()

        For x = 0 To _DataSet.Tables.Count - 1
            For Each Col As DataColumn In _DataSet.Tables(x).Columns
                Dim Param As String = _DataSet.Tables(x).TableName.ToString & " - " & Col.ToString
                SelectSeries.Items.Add(Param)
                SelectX.Items.Add(Param)
            Next
        Next

    End Sub

#Region "SearchSeries"
    ''' <summary>
    ''' Search SqlSeries was not working... but works... 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ManageSeries(sender As Object, e As System.EventArgs) Handles SelectSeries.ItemCheck
        UpdateSeries()
    End Sub
    Private Sub SelectX_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles SelectX.SelectedIndexChanged
        UpdateSeries()
    End Sub

    ''' <summary>
    ''' Rebuilds the chart series from scratch on each call, so the chart reflects the current
    ''' checks, X selection, view type and label option.
    ''' </summary>
    Private Sub UpdateSeries(Optional ByRef ChartType As DevExpress.XtraCharts.ViewType = Nothing)
        Dim i As Integer = 0
        Try
            ChartControl1.Series.Clear()
            Dim ChartSeries As DevExpress.XtraCharts.Series

            For Each x In SelectSeries.Items
                i = SelectSeries.Items.IndexOf(x)
                If SelectSeries.Items(i).CheckState = CheckState.Checked Then
                    ' One series per pair of a checked value column and a selected argument column
                    ' of the same table: "Orders - Total" checked with "Orders - Date" selected
                    ' gives series Orders.Total with argument Date and value Total on table
                    ' Orders; pairs from different tables are skipped.
                    For Each s In SelectX.SelectedItems
                        ChartSeries = New DevExpress.XtraCharts.Series
                        Dim y() As String = Split(x.ToString, " - ")
                        Dim sx() As String = Split(s, " - ")

                        If sx(0) = y(0) Then
                            ChartSeries.Name = y(0) & "." & y(1)
                            ' The view type chosen in ChartType_Click applies to every series
                            ' built here.
                            ChartSeries.ChangeView(_SelectedViewType)
                            If CheckShowLabels.CheckState = CheckState.Checked Then
                                ChartSeries.LabelsVisibility = DevExpress.Utils.DefaultBoolean.True
                                ChartSeries.CrosshairEnabled = DevExpress.Utils.DefaultBoolean.True
                            Else
                                ChartSeries.LabelsVisibility = DevExpress.Utils.DefaultBoolean.False
                                ChartSeries.CrosshairEnabled = DevExpress.Utils.DefaultBoolean.False
                            End If
                        End If

                        If sx(0) = y(0) Then
                            ChartSeries.ArgumentDataMember = sx(1)
                            ChartSeries.ValueDataMembers(0) = y(1)
                            ' The data source is the table looked up by name, so the default table
                            ' named Table from a plain SELECT works the same way.
                            ChartSeries.DataSource = _DataSet.Tables(sx(0))
                            ChartControl1.Series.Add(ChartSeries)
                        End If
                    Next
                End If

            Next
            ' The crosshair shows one label per series rather than one combined label.
            ChartControl1.CrosshairOptions.CrosshairLabelMode = CrosshairLabelMode.ShowForEachSeries
        Catch ex As Exception
            ' Binding errors are shown and logged as failures, which also clears NoErrors.
            MsgBox(ex.Message)
            LogSqlExecution("Chart Data Binding Error", ex.Message, 0)
        End Try
    End Sub

#End Region
#Region "Chart Config"
    ''' <summary>
    ''' Builds a blue title docked at the top and a red, wrapping title of up to two lines at the
    ''' bottom, and adds both to the titles the chart already has.
    ''' </summary>
    Private Sub AddTitles()
        Dim Title1 As New ChartTitle
        Dim Title2 As New ChartTitle
        Title1.Text = "Click the Chart to start the Wizard! It's easy as write a note..."
        Title2.Text = "This is a demo of the Chart Wizard. This Text will disapear when you buy a license!"
        Title2.WordWrap = True
        Title2.MaxLineCount = 2

        Title1.Alignment = StringAlignment.Center
        Title2.Alignment = StringAlignment.Center

        Title1.Dock = ChartTitleDockStyle.Top
        Title2.Dock = ChartTitleDockStyle.Bottom

        Title1.Antialiasing = True
        Title1.Font = New Font("Calibri", 12, FontStyle.Bold)
        Title1.TextColor = Color.Blue
        Title1.Indent = 10

        Title2.Font = New Font("Calibri", 12, FontStyle.Bold)
        Title2.TextColor = Color.Red

        ChartControl1.Titles.AddRange(New ChartTitle() {Title1, Title2})

    End Sub
#End Region
#Region "Bind DataTable"

    ''' <summary>
    ''' Fills a new DataTable from one query on the current mode's connection; on an error it stores
    ''' the exception, logs it, clears NoErrors and returns the table empty.
    ''' </summary>
    Private Function BindDataTable(ByVal sqlCommand As String) As DataTable
        Dim sql As String = sqlCommand
        Dim dt As New DataTable
        Dim _Command As Object
        Dim _Connection As New Object
        Try
            Select Case (_ConnectionType)

                ' The Case numbers are the DbMode values: 0 SqlClient, 1 Oracle, 2 OleDb, 3 MySQL.
                Case (0)
                    'Bind SqlClient
                    _Connection = _SqlClientConnection
                    _Command = New SqlClient.SqlCommand(sql, CType(_Connection, SqlClient.SqlConnection))
                    Dim _Adapter As New SqlClient.SqlDataAdapter(CType(_Command, SqlClient.SqlCommand))
                    _Adapter.Fill(dt)
                Case (1)
                    'Bind Oracle
                    _Connection = _OracleConnection
                    _Command = New Oracle.DataAccess.Client.OracleCommand(sql, CType(_Connection, Oracle.DataAccess.Client.OracleConnection))
                    Dim _Adapter As New Oracle.DataAccess.Client.OracleDataAdapter(CType(_Command, Oracle.DataAccess.Client.OracleCommand))
                    _Adapter.Fill(dt)

                Case (2)
                    'Bind OleDb - Database
                    _Connection = _SqlOleDbConnection
                    _Command = New OleDb.OleDbCommand(sql, CType(_Connection, OleDb.OleDbConnection))
                    Dim _Adapter As New OleDb.OleDbDataAdapter(CType(_Command, OleDb.OleDbCommand))
                    _Adapter.Fill(dt)

                Case (3)
                    'Bind MySQL-Database
                    _Connection = _MySqlDbConnection
                    _Command = New MySql.Data.MySqlClient.MySqlCommand(sql, CType(_Connection, MySql.Data.MySqlClient.MySqlConnection))
                    Dim _Adapter As New MySql.Data.MySqlClient.MySqlDataAdapter(CType(_Command, MySql.Data.MySqlClient.MySqlCommand))
                    _Adapter.Fill(dt)
            End Select

        Catch ex As Exception
            _ex = ex
            MsgBox(ex.Message)
            LogSqlExecution(_ConnectionType.ToString, ex.Message, 0)
            NoErrors = False
        End Try
        Return dt
    End Function

#End Region
#Region "Bind DataAdapter"
    ''' <summary>
    ''' Classifies a script by its tokens, not by its first word: it is True when any SELECT keyword
    ''' token appears and none of INSERT, CREATE, DELETE, DROP, ALTER, UPDATE, EXEC, EXECUTE or USE
    ''' does. "SELECT * FROM t" gives True, "INSERT INTO t SELECT * FROM s" gives False, and an
    ''' empty string gives False.
    ''' </summary>
    Private Function IsSelect(ByVal Sql As String) As Boolean
        Dim pf As New PoorMansTSqlFormatterLib.SqlFormattingManager
        Dim MySql As String = Sql
        IsSelect = False
        Dim myL As New PoorMansTSqlFormatterLib.TokenList
        ' Only tokens of type OtherNode count, so words inside string literals or comments, which
        ' the tokenizer types differently, do not affect the result.
        myL = pf.Tokenizer.TokenizeSQL(MySql)
        For Each x As PoorMansTSqlFormatterLib.Interfaces.IToken In myL
            If UCase(x.Value) = "SELECT" And x.Type = PoorMansTSqlFormatterLib.Interfaces.SqlTokenType.OtherNode Then
                IsSelect = True
            End If

        Next
        ' The second pass runs after the first, so any listed statement keyword overrides a SELECT
        ' found anywhere in the script.
        For Each x As PoorMansTSqlFormatterLib.Interfaces.IToken In myL
            If UCase(x.Value) = "INSERT" And x.Type = PoorMansTSqlFormatterLib.Interfaces.SqlTokenType.OtherNode Then
                IsSelect = False
            End If
            If UCase(x.Value) = "CREATE" And x.Type = PoorMansTSqlFormatterLib.Interfaces.SqlTokenType.OtherNode Then
                IsSelect = False
            End If
            If UCase(x.Value) = "DELETE" And x.Type = PoorMansTSqlFormatterLib.Interfaces.SqlTokenType.OtherNode Then
                IsSelect = False
            End If
            If UCase(x.Value) = "DROP" And x.Type = PoorMansTSqlFormatterLib.Interfaces.SqlTokenType.OtherNode Then
                IsSelect = False
            End If
            If UCase(x.Value) = "ALTER" And x.Type = PoorMansTSqlFormatterLib.Interfaces.SqlTokenType.OtherNode Then
                IsSelect = False
            End If
            If UCase(x.Value) = "UPDATE" And x.Type = PoorMansTSqlFormatterLib.Interfaces.SqlTokenType.OtherNode Then
                IsSelect = False
            End If
            If UCase(x.Value) = "EXEC" And x.Type = PoorMansTSqlFormatterLib.Interfaces.SqlTokenType.OtherNode Then
                IsSelect = False
            End If
            If UCase(x.Value) = "EXECUTE" And x.Type = PoorMansTSqlFormatterLib.Interfaces.SqlTokenType.OtherNode Then
                IsSelect = False
            End If
            If UCase(x.Value) = "USE" And x.Type = PoorMansTSqlFormatterLib.Interfaces.SqlTokenType.OtherNode Then
                IsSelect = False
            End If
        Next

    End Function

    ''' <summary>
    ''' Binds the SqlClientAdapter to the given SqlCommand()
    ''' </summary>
    ''' <param name="sqlCommand"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function BindDataAdapter(ByVal sqlCommand As String) As Object
        Dim Connection As Boolean
        Dim pf As New PoorMansTSqlFormatterLib.SqlFormattingManager
        Dim sql As String = sqlCommand
        Dim Trenner As String = vbCrLf & vbCrLf
        Dim StrSql() As String = Split(sql, Trenner)
        Dim SideList As New ArrayList

        ' Holds whether this command joins a transaction, starting from UseTransactions.
        Connection = _UseTransactions
        ' Any "CREATE " or "DROP " substring, in any case, turns the transaction off for this
        ' command: the user sees AppData's message 220, MainForm's transaction button is clicked,
        ' and the command is built without a transaction.
        If (InStr(UCase(sqlCommand), "CREATE ") > 0 Or InStr(UCase(sqlCommand), "DROP ") > 0) And Connection = True Then
            MsgBox(AppData.GetText(MainForm.MainLanguage, 220))
            MainForm.btnTransaction.PerformClick()

            Connection = False
        End If

        ' The Case numbers are the DbMode values, as in BindDataTable.
        Select Case (_ConnectionType)

            Case (0)
                Try
                    Dim _SqlClientCommand As SqlClient.SqlCommand
                    Dim _SqlClientAdapter As SqlClient.SqlDataAdapter

                    If Connection = True Then

                        ' Building the command does not run it; problems with the connection or
                        ' transaction appear only when DoUpdate fills the adapter.
                        _SqlClientCommand = New SqlClient.SqlCommand(sql, _SqlClientConnection, _SqlTransaction)
                        _SqlClientCommand.CommandTimeout = _CommandTimeout
                        _SqlClientAdapter = New SqlClient.SqlDataAdapter(_SqlClientCommand)
                        Return _SqlClientAdapter
                    Else
                        _SqlClientCommand = New SqlClient.SqlCommand(sql, _SqlClientConnection)
                        _SqlClientCommand.CommandTimeout = _CommandTimeout
                        _SqlClientAdapter = New SqlClient.SqlDataAdapter(_SqlClientCommand)
                        Return _SqlClientAdapter
                    End If


                Catch exp As SqlClient.SqlException
                    _ex = exp
                    MsgBox(exp.Message)
                    LogSqlExecution(_ConnectionType.ToString, exp.Message, 0)
                    NoErrors = False
                End Try
            Case (1)
                Try
                    Dim _SqlOleCommand As Oracle.DataAccess.Client.OracleCommand
                    Dim _SqlOleDataAdapter As Oracle.DataAccess.Client.OracleDataAdapter
                    If Connection = True Then
                        ' The Oracle command gets its transaction through the Transaction property
                        ' after construction rather than through the constructor.
                        _SqlOleCommand = New Oracle.DataAccess.Client.OracleCommand(sql, _OracleConnection)
                        _SqlOleCommand.Transaction = CType(_OracleTransaction, Oracle.DataAccess.Client.OracleTransaction)
                        _SqlOleCommand.CommandTimeout = _CommandTimeout
                        _SqlOleDataAdapter = New Oracle.DataAccess.Client.OracleDataAdapter(CType(_SqlOleCommand, Oracle.DataAccess.Client.OracleCommand))
                        Return CType(_SqlOleDataAdapter, Oracle.DataAccess.Client.OracleDataAdapter)

                    Else
                        _SqlOleCommand = New Oracle.DataAccess.Client.OracleCommand(sql, _OracleConnection)
                        _SqlOleCommand.CommandTimeout = _CommandTimeout
                        _SqlOleDataAdapter = New Oracle.DataAccess.Client.OracleDataAdapter(CType(_SqlOleCommand, Oracle.DataAccess.Client.OracleCommand))
                        Return CType(_SqlOleDataAdapter, Oracle.DataAccess.Client.OracleDataAdapter)
                    End If

                Catch exp As Oracle.DataAccess.Client.OracleException
                    _ex = exp
                    MsgBox(exp.Message)
                    LogSqlExecution(_ConnectionType.ToString, exp.Message, 0)
                    NoErrors = False
                End Try

            Case (2)
                Try
                    Dim _SqlOleCommand As OleDb.OleDbCommand
                    Dim _SqlOleDataAdapter As OleDb.OleDbDataAdapter
                    If Connection = True Then

                        ' OleDb counterpart of the SqlClient construction above.
                        _SqlOleCommand = New OleDb.OleDbCommand(sql, _SqlOleDbConnection, _SqlOleTransaction)
                        _SqlOleCommand.CommandTimeout = _CommandTimeout
                        _SqlOleDataAdapter = New OleDb.OleDbDataAdapter(CType(_SqlOleCommand, OleDb.OleDbCommand))
                        Return _SqlOleDataAdapter
                    Else
                        _SqlOleCommand = New OleDb.OleDbCommand(sql, _SqlOleDbConnection)
                        _SqlOleCommand.CommandTimeout = _CommandTimeout
                        _SqlOleDataAdapter = New OleDb.OleDbDataAdapter(CType(_SqlOleCommand, OleDb.OleDbCommand))
                        Return _SqlOleDataAdapter
                    End If

                Catch exp As OleDb.OleDbException
                    _ex = exp
                    MsgBox(exp.Message)
                    LogSqlExecution(_ConnectionType.ToString, exp.Message, 0)
                    NoErrors = False
                End Try
            Case (3)
                Try
                    Dim _MySqlCommand As MySql.Data.MySqlClient.MySqlCommand
                    Dim _MySqlDataAdapter As MySql.Data.MySqlClient.MySqlDataAdapter

                    If Connection = True Then

                        ' MySQL counterpart of the SqlClient construction above.
                        _MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(sql, _MySqlDbConnection, _MySqlTransaction)
                        _MySqlCommand.CommandTimeout = _CommandTimeout
                        _MySqlDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter(_MySqlCommand)
                        Return _MySqlDataAdapter
                    Else

                        _MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(sql, _MySqlDbConnection)
                        _MySqlCommand.CommandTimeout = _CommandTimeout
                        _MySqlDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter(_MySqlCommand)

                        Return _MySqlDataAdapter
                    End If
                Catch exp As MySql.Data.MySqlClient.MySqlException
                    _ex = exp
                    MsgBox(exp.Message)
                    LogSqlExecution(_ConnectionType.ToString, exp.Message, 0)
                    NoErrors = False
                End Try
        End Select
    End Function


#End Region
#Region "Bind Associated Dataset"

    ''' <summary>
    '''  Bind all relevant Statements inside a given List mode. If only single selection is given it also
    '''  handles with an update Method over the same Table and also resets the command list which we handle
    '''  in array list method
    ''' </summary>
    ''' <param name="sqlCommand"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ExecuteNonQuery(ByVal sqlCommand As String) As Object
        Dim pf As New PoorMansTSqlFormatterLib.SqlFormattingManager
        Dim sql As String = sqlCommand
        Dim Trenner As String = vbCrLf & vbCrLf
        ' Splits on blank lines again; the lists built by BuildSqlList are not used here.
        Dim StrSql() As String = Split(sql, Trenner)

        Dim SideList As New ArrayList
        Dim SingleSql As String
        Dim TransMode As Boolean = _UseTransactions
        ' Cleared before any statement runs, so TransactionDone stays False during and after a
        ' non-query run until CommitTransaction is called.
        _TransactionDone = False

        ' Same CREATE/DROP rule as BindDataAdapter, checked once for the whole script: a single
        ' CREATE or DROP anywhere runs all its statements without a transaction.
        If (InStr(UCase(sqlCommand), "CREATE ") > 0 Or InStr(UCase(sqlCommand), "DROP ") > 0) And TransMode = True Then
            MsgBox(AppData.GetText(MainForm.MainLanguage, 220))
            MainForm.btnTransaction.PerformClick()
            TransMode = False


        End If

        For Each sqlcommand1 As String In StrSql
            SingleSql = sqlcommand1
            SingleSql = Replace(SingleSql, "  ", " ")
            ' Double spaces are collapsed only for the length test: blocks of four characters or
            ' fewer after collapsing, such as "GO", are skipped, and the original text is what
            ' runs.
            If Len(SingleSql) > 4 AndAlso sqlcommand1 <> "" Then
                SideList.Add(sqlcommand1)
            End If
        Next

        Select Case (_ConnectionType)

            Case (0)
                Try
                    Dim _SqlClientCommand As SqlClient.SqlCommand
                    For Each sqlcommand_t In SideList
                        ' With transactions requested and a transaction set, each statement joins
                        ' it and then a savepoint named after its first 32 characters is saved and
                        ' announced through NewTransaction. With transactions requested but no
                        ' transaction set, neither branch matches and the statement is skipped
                        ' without running or being logged.
                        If TransMode = True And Not IsNothing(_SqlTransaction) Then
                            _SqlClientCommand = New SqlClient.SqlCommand(sqlcommand_t, _SqlClientConnection, _SqlTransaction)
                            _SqlClientCommand.CommandTimeout = _CommandTimeout
                            _SqlClientCommand.ExecuteNonQuery()
                            Dim transactionName As String = Mid(sqlcommand_t, 1, 32)
                            _SqlTransaction.Save(transactionName)
                            RaiseEvent NewTransaction(transactionName)
                            ' CommandType is Text for these commands, so the log source reads like
                            ' "IsSqlClient->Text".
                            LogSqlExecution(_ConnectionType.ToString & "->" & _SqlClientCommand.CommandType.ToString, _SqlClientCommand.CommandText, 1)
                        ElseIf TransMode = False Then
                            _SqlClientCommand = New SqlClient.SqlCommand(sqlcommand_t, _SqlClientConnection)
                            _SqlClientCommand.CommandTimeout = _CommandTimeout
                            _SqlClientCommand.ExecuteNonQuery()
                            LogSqlExecution(_ConnectionType.ToString & "->" & _SqlClientCommand.CommandType.ToString, _SqlClientCommand.CommandText, 1)
                        End If
                    Next
                Catch exp As SqlClient.SqlException
                    _ex = exp
                    MsgBox(exp.Message)
                    LogSqlExecution(_ConnectionType.ToString, exp.Message, exp.ErrorCode)
                    NoErrors = False
                End Try
            ' Same loop for Oracle, including a savepoint and a NewTransaction event per statement
            ' in transaction mode.
            Case (1)
                Try
                    Dim _SqlOleCommand As Oracle.DataAccess.Client.OracleCommand
                    For Each sqlcommand_t In SideList
                        If TransMode = True And Not IsNothing(_OracleTransaction) Then
                            _SqlOleCommand = New Oracle.DataAccess.Client.OracleCommand(sqlcommand_t, _OracleConnection)
                            _SqlOleCommand.Transaction = CType(_OracleTransaction, Oracle.DataAccess.Client.OracleTransaction)
                            _SqlOleCommand.CommandTimeout = _CommandTimeout
                            _SqlOleCommand.ExecuteNonQuery()
                            Dim transactionName As String = Mid(sqlcommand_t, 1, 32)
                            _OracleTransaction.Save(transactionName)
                            RaiseEvent NewTransaction(transactionName)
                            LogSqlExecution(_ConnectionType.ToString & "->" & _SqlOleCommand.CommandType.ToString, _SqlOleCommand.CommandText, 1)
                        ElseIf TransMode = False Then
                            _SqlOleCommand = New Oracle.DataAccess.Client.OracleCommand(sqlcommand_t, _OracleConnection)
                            _SqlOleCommand.CommandTimeout = _CommandTimeout
                            _SqlOleCommand.ExecuteNonQuery()
                            LogSqlExecution(_ConnectionType.ToString & "->" & _SqlOleCommand.CommandType.ToString, _SqlOleCommand.CommandText, 1)
                        End If
                    Next
                Catch exp As Oracle.DataAccess.Client.OracleException
                    _ex = exp
                    MsgBox(exp.Message)
                    LogSqlExecution(_ConnectionType.ToString, exp.Message, exp.ErrorCode)
                    NoErrors = False
                End Try
            ' OleDb statements in transaction mode join the transaction, but no savepoint is set
            ' and no NewTransaction event is raised.
            Case (2)
                Try
                    Dim _SqlOleCommand As OleDb.OleDbCommand
                    For Each sqlcommand_t In SideList
                        If TransMode = True And Not IsNothing(_SqlOleTransaction) Then

                            _SqlOleCommand = New OleDb.OleDbCommand(sqlcommand_t, _SqlOleDbConnection, _SqlOleTransaction)
                            _SqlOleCommand.CommandTimeout = _CommandTimeout
                            _SqlOleCommand.ExecuteNonQuery()
                            LogSqlExecution(_ConnectionType.ToString & "->" & _SqlOleCommand.CommandType.ToString, _SqlOleCommand.CommandText, 1)
                        ElseIf TransMode = False Then
                            _SqlOleCommand = New OleDb.OleDbCommand(sqlcommand_t, _SqlOleDbConnection)
                            _SqlOleCommand.CommandTimeout = _CommandTimeout
                            _SqlOleCommand.ExecuteNonQuery()
                            LogSqlExecution(_ConnectionType.ToString & "->" & _SqlOleCommand.CommandType.ToString, _SqlOleCommand.CommandText, 1)
                        End If
                    Next

                Catch exp As OleDb.OleDbException
                    _ex = exp
                    MsgBox(exp.Message)
                    LogSqlExecution(_ConnectionType.ToString, exp.Message, exp.ErrorCode)
                    NoErrors = False
                End Try
            ' MySQL statements raise NewTransaction without setting a savepoint, and each command
            ' is disposed after it runs.
            Case (3)
                Try
                    Dim _MySqlDbCommand As MySql.Data.MySqlClient.MySqlCommand
                    For Each sqlcommand_t In SideList
                        If TransMode = True And Not IsNothing(_MySqlTransaction) Then

                            _MySqlDbCommand = New MySql.Data.MySqlClient.MySqlCommand(sqlcommand_t, _MySqlDbConnection, _MySqlTransaction)
                            _MySqlDbCommand.CommandTimeout = _CommandTimeout
                            _MySqlDbCommand.ExecuteNonQuery()
                            Dim transactionName As String = Mid(sqlcommand_t, 1, 32)
                            RaiseEvent NewTransaction(transactionName)
                            LogSqlExecution(_ConnectionType.ToString & "->" & _MySqlDbCommand.CommandType.ToString, _MySqlDbCommand.CommandText, 1)
                            _MySqlDbCommand.Dispose()
                        ElseIf TransMode = False Then
                            _MySqlDbCommand = New MySql.Data.MySqlClient.MySqlCommand(sqlcommand_t, _MySqlDbConnection)
                            _MySqlDbCommand.CommandTimeout = _CommandTimeout
                            _MySqlDbCommand.ExecuteNonQuery()
                            LogSqlExecution(_ConnectionType.ToString & "->" & _MySqlDbCommand.CommandType.ToString, _MySqlDbCommand.CommandText, 1)
                            _MySqlDbCommand.Dispose()
                        End If
                    Next
                Catch exp As MySql.Data.MySqlClient.MySqlException
                    _ex = exp
                    MsgBox(exp.Message)
                    LogSqlExecution(_ConnectionType.ToString, exp.Message, exp.ErrorCode)
                    NoErrors = False
                End Try
        End Select
        ' Results are reported through the log, SqlErrorList and NoErrors, not through the return
        ' value.
        Return Nothing
    End Function
    ''' <summary>
    ''' Bind the DataSet to the Chart 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function BindDataSetGridToChart() As DataSet
        Dim ds1 As New DataSet
        Try
            ' Returns the shared _DataSet itself, so changes the caller makes show in the grids
            ' and chart bound to its tables.
            ds1 = _DataSet
            Return ds1
        Catch ex As Exception
            _ex = ex
            MsgBox(ex.Message)
            LogSqlExecution("Error binding Data to Chart", ex.Message, 0)
            NoErrors = False
        End Try
    End Function
#End Region
#Region "Chart Control1"
    Private Sub AddChartTypeItems()

        Try
            ' Each run fills the list afresh, so positions stay those that ChartType_Click maps.
            ChartType.Items.Clear()
            'Adding Chart Generator Select Items
            ChartType.Items.Add(ViewType.Area.ToString)
            ' Index 1 is added as the enum value rather than its text; SetChartType compares
            ' GetItemValue(i).ToString, which gives the name text for both kinds of item. The list
            ' has 57 entries, indexes 0 to 56.
            ChartType.Items.Add(ViewType.Area3D)
            ChartType.Items.Add(ViewType.Bar.ToString.ToString)
            ChartType.Items.Add(ViewType.Bar3D.ToString.ToString)
            ChartType.Items.Add(ViewType.Bubble.ToString.ToString)
            ChartType.Items.Add(ViewType.CandleStick.ToString.ToString)
            ChartType.Items.Add(ViewType.Doughnut.ToString)
            ChartType.Items.Add(ViewType.Doughnut3D.ToString)
            ChartType.Items.Add(ViewType.FullStackedArea.ToString)
            ChartType.Items.Add(ViewType.FullStackedArea3D.ToString)
            ChartType.Items.Add(ViewType.FullStackedBar.ToString)
            ChartType.Items.Add(ViewType.FullStackedBar3D.ToString)
            ChartType.Items.Add(ViewType.FullStackedLine.ToString)
            ChartType.Items.Add(ViewType.FullStackedLine3D.ToString)
            ChartType.Items.Add(ViewType.Funnel.ToString)
            ChartType.Items.Add(ViewType.Funnel3D.ToString)
            ChartType.Items.Add(ViewType.Gantt.ToString)
            ChartType.Items.Add(ViewType.Line.ToString)
            ChartType.Items.Add(ViewType.Line3D.ToString)
            ChartType.Items.Add(ViewType.ManhattanBar.ToString)
            ChartType.Items.Add(ViewType.Pie.ToString)
            ChartType.Items.Add(ViewType.Pie3D.ToString)
            ChartType.Items.Add(ViewType.Point.ToString)
            ChartType.Items.Add(ViewType.PolarArea.ToString)
            ChartType.Items.Add(ViewType.PolarLine.ToString)
            ChartType.Items.Add(ViewType.PolarPoint.ToString)
            ChartType.Items.Add(ViewType.RadarArea.ToString)
            ChartType.Items.Add(ViewType.RadarLine.ToString)
            ChartType.Items.Add(ViewType.RadarPoint.ToString)
            ChartType.Items.Add(ViewType.RangeArea.ToString)
            ChartType.Items.Add(ViewType.RangeArea3D.ToString)
            ChartType.Items.Add(ViewType.RangeBar.ToString)
            ChartType.Items.Add(ViewType.ScatterLine.ToString)
            ChartType.Items.Add(ViewType.SideBySideFullStackedBar.ToString)
            ChartType.Items.Add(ViewType.SideBySideFullStackedBar3D.ToString)
            ChartType.Items.Add(ViewType.SideBySideGantt.ToString)
            ChartType.Items.Add(ViewType.SideBySideRangeBar.ToString)
            ChartType.Items.Add(ViewType.SideBySideStackedBar.ToString)
            ChartType.Items.Add(ViewType.SideBySideStackedBar3D.ToString)
            ChartType.Items.Add(ViewType.Spline.ToString)
            ChartType.Items.Add(ViewType.Spline3D.ToString)
            ChartType.Items.Add(ViewType.SplineArea.ToString)
            ChartType.Items.Add(ViewType.SplineArea3D.ToString)
            ChartType.Items.Add(ViewType.StackedArea.ToString)
            ChartType.Items.Add(ViewType.StackedArea3D.ToString)
            ChartType.Items.Add(ViewType.StackedBar.ToString)
            ChartType.Items.Add(ViewType.StackedBar3D.ToString)
            ChartType.Items.Add(ViewType.StackedLine.ToString)
            ChartType.Items.Add(ViewType.StackedLine3D.ToString)
            ChartType.Items.Add(ViewType.StackedSplineArea.ToString)
            ChartType.Items.Add(ViewType.StackedSplineArea3D.ToString)
            ChartType.Items.Add(ViewType.StepArea.ToString)
            ChartType.Items.Add(ViewType.StepArea3D.ToString)
            ChartType.Items.Add(ViewType.StepLine.ToString)
            ChartType.Items.Add(ViewType.StepLine3D.ToString)
            ChartType.Items.Add(ViewType.Stock.ToString)
            ChartType.Items.Add(ViewType.SwiftPlot.ToString)

        Catch ex As Exception
            MsgBox(ex.Message)
            LogSqlExecution(_ConnectionType.ToString, ex.Message, 0)
        Finally
            ChartType.Refresh()
        End Try

    End Sub

    Private Sub ChartType_Click(sender As System.Object, e As System.EventArgs) Handles ChartType.Click
        Dim x As Integer = -1
        Dim i As Integer = -1
        Try
            ' The chart's small caption text is set to this control's Name on every click.
            ChartControl1.SmallChartText.Text = Me.Name

            ' Maps the list position to a view type in the order AddChartTypeItems uses;
            ' SelectedIndex -1 (nothing selected) matches no Case and keeps the previous type.
            Select Case (ChartType.SelectedIndex)

                Case (0)
                    _SelectedViewType = ViewType.Area
                Case (1)
                    _SelectedViewType = ViewType.Area3D
                Case (2)
                    _SelectedViewType = ViewType.Bar
                Case (3)
                    _SelectedViewType = ViewType.Bar3D
                Case (4)
                    _SelectedViewType = ViewType.Bubble
                Case (5)
                    _SelectedViewType = ViewType.CandleStick
                Case (6)
                    _SelectedViewType = ViewType.Doughnut
                Case (7)
                    _SelectedViewType = ViewType.Doughnut3D
                Case (8)
                    _SelectedViewType = ViewType.FullStackedArea
                Case (9)
                    _SelectedViewType = ViewType.FullStackedArea3D
                Case (10)
                    _SelectedViewType = ViewType.FullStackedBar
                Case (11)
                    _SelectedViewType = ViewType.FullStackedBar3D
                Case (12)
                    _SelectedViewType = ViewType.FullStackedLine
                Case (13)
                    _SelectedViewType = ViewType.FullStackedLine3D
                Case (14)
                    _SelectedViewType = ViewType.Funnel
                Case (15)
                    _SelectedViewType = ViewType.Funnel3D
                Case (16)
                    _SelectedViewType = ViewType.Gantt
                Case (17)
                    _SelectedViewType = ViewType.Line
                Case (18)
                    _SelectedViewType = ViewType.Line3D
                Case (19)
                    _SelectedViewType = ViewType.ManhattanBar
                Case (20)
                    _SelectedViewType = ViewType.Pie
                Case (21)
                    _SelectedViewType = ViewType.Pie3D
                Case (22)
                    _SelectedViewType = ViewType.Point
                Case (23)
                    _SelectedViewType = ViewType.PolarArea
                Case (24)
                    _SelectedViewType = ViewType.PolarLine
                Case (25)
                    _SelectedViewType = ViewType.PolarPoint
                Case (26)
                    _SelectedViewType = ViewType.RadarArea
                Case (27)
                    _SelectedViewType = ViewType.RadarLine
                Case (28)
                    _SelectedViewType = ViewType.RadarPoint
                Case (29)
                    _SelectedViewType = ViewType.RangeArea
                Case (30)
                    _SelectedViewType = ViewType.RangeArea3D
                Case (31)
                    _SelectedViewType = ViewType.RangeBar
                Case (32)
                    _SelectedViewType = ViewType.ScatterLine
                Case (33)
                    _SelectedViewType = ViewType.SideBySideFullStackedBar
                Case (34)
                    _SelectedViewType = ViewType.SideBySideFullStackedBar3D
                Case (35)
                    _SelectedViewType = ViewType.SideBySideGantt
                Case (36)
                    _SelectedViewType = ViewType.SideBySideRangeBar
                Case (37)
                    _SelectedViewType = ViewType.SideBySideStackedBar
                Case (38)
                    _SelectedViewType = ViewType.SideBySideStackedBar3D
                Case (39)
                    _SelectedViewType = ViewType.Spline
                Case (40)
                    _SelectedViewType = ViewType.Spline3D
                Case (41)
                    _SelectedViewType = ViewType.SplineArea
                Case (42)
                    _SelectedViewType = ViewType.SplineArea3D
                Case (43)
                    _SelectedViewType = ViewType.StackedArea
                Case (44)
                    _SelectedViewType = ViewType.StackedArea3D
                Case (45)
                    _SelectedViewType = ViewType.StackedBar
                Case (46)
                    _SelectedViewType = ViewType.StackedBar3D
                Case (47)
                    _SelectedViewType = ViewType.StackedLine
                Case (48)
                    _SelectedViewType = ViewType.StackedLine3D
                Case (49)
                    _SelectedViewType = ViewType.StackedSplineArea
                Case (50)
                    _SelectedViewType = ViewType.StackedSplineArea3D
                Case (51)
                    _SelectedViewType = ViewType.StepArea
                Case (52)
                    _SelectedViewType = ViewType.StepArea3D
                Case (53)
                    _SelectedViewType = ViewType.StepLine
                Case (54)
                    _SelectedViewType = ViewType.StepLine3D
                Case (55)
                    _SelectedViewType = ViewType.Stock
                Case (56)
                    _SelectedViewType = ViewType.SwiftPlot

            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
            LogSqlExecution(_ConnectionType.ToString, ex.Message, 0)
        Finally
            ' Runs even after an error, so the series are rebuilt with whatever view type is now
            ' held.
            ChartControl1.Update()
            UpdateSeries()
        End Try


    End Sub
    Private Sub CheckShowLabels_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckShowLabels.CheckedChanged

        ' UpdateSeries reads the label option for each series, so a rebuild is needed for the
        ' change to show.
        UpdateSeries()

    End Sub
    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs)
        ' Previews only the chart, whatever tab is selected.
        ChartControl1.ShowRibbonPrintPreview()
    End Sub
    Private Sub ChartControl1_Click(sender As System.Object, e As System.EventArgs) Handles ChartControl1.Click
        ' Each click on the chart opens a modal chart wizard on ChartControl1; series changes made
        ' there last only until the next UpdateSeries clears and rebuilds the series.
        Dim ChartWizard As New DevExpress.XtraCharts.Wizard.ChartWizard(ChartControl1)
        ChartWizard.Caption = "Data Manager One - Chart Wizard"
        ChartWizard.ShowDialog()


    End Sub

    ''' <summary>
    ''' Exports the chart in the given format, decodes it and places it on the clipboard; errors are
    ''' shown, logged and clear NoErrors.
    ''' </summary>
    Private Function GetChartImage(ByVal Chart As ChartControl, ByVal Format As System.Drawing.Imaging.ImageFormat) As Object
        Dim cImage As Image = Nothing
        Dim ImageStream As New System.IO.MemoryStream

        Try
            ' Export the image to a memory stream.
            Chart.ExportToImage(ImageStream, Format)
            cImage = System.Drawing.Bitmap.FromStream(ImageStream)

            ' Clearing first leaves only the chart image on the clipboard.
            Clipboard.Clear()
            Clipboard.SetImage(cImage)
        Catch ex As Exception
            MsgBox(ex.Message)
            LogSqlExecution("Chart Image Capturing Error", ex.Message, 0)
            NoErrors = False
        Finally
            ImageStream.Close()
            ImageStream.Dispose()

        End Try
    End Function
    Private Sub CaptureChart_Click(sender As System.Object, e As System.EventArgs) Handles CaptureChart.Click

        GetChartImage(ChartControl1, Drawing.Imaging.ImageFormat.Bmp)


    End Sub
    ''' <summary>
    ''' Status 1 means success. Any other value, including the default 0 and provider error codes,
    ''' appends the source, " (Error Code:n)", a line break and the text to SqlErrorList and clears
    ''' NoErrors: ("IsOleDb", "Syntax error", 0) adds "IsOleDb (Error Code:0)" and then "Syntax
    ''' error".
    ''' </summary>
    Private Sub LogSqlExecution(ByVal RecordSource As String, ByVal LogRecordText As String, Optional ByVal IsSuccess As Integer = 0)
        ' This runs before On Error Resume Next, so a failing snippet lookup throws to the caller;
        ' when that caller is a Catch block, the new exception leaves that block.
        Dim SnippetId As Integer = AppData.GetSnippetID(DokID.Text, AppData.GetCodeFieldName(DokID.Text, SnippetName1.Text))
        On Error Resume Next
        ' Failures writing the record, including a non-numeric AppID, are passed over, and the
        ' error list is still updated below.
        AppData.AddLogFileRecords(CInt(AppID.Text), _Document, SnippetId, RecordSource, LogRecordText, IsSuccess)
        If IsSuccess <> 1 Then
            SqlErrorList.Add(RecordSource & " (Error Code:" & IsSuccess & ")" & vbCrLf & LogRecordText)
            NoErrors = False
        End If
    End Sub

    Private Sub RunExecuteSql_Click(sender As System.Object, e As System.EventArgs) Handles RunExecuteSql.Click
        Try
            ' Reset drops the earlier run's tables and relations, so the new result gets its own
            ' columns; the relation run's lists and dictionaries start empty again as well.
            _DataSet.Reset()
            ' Clears the statement list before ExecuteSql appends to it.
            _ExecuteSqlList.Clear()
            _CommandSqlList.Clear() : _DataAdapterDictionary.Clear() : _CommandBuilderDictionary.Clear() : _GridViewDictionary.Clear()
            ' Setting the property splits the box text into the freshly cleared lists.
            ExecuteSql = SqlScriptText.Text
            DoUpdate()
            ' The label is copied after the run, and the copy names the document shape below.
            _SnippetName = SnippetName1.Text.ToString
            ' Passes the result table and GridControl1 to MainForm for the script-document shape
            ' named "Table_" plus the snippet name, e.g. "Table_Sales"; any exception here is
            ' caught below and logged.
            MainForm.FillTextBoxTable(_ResultTable, MainForm.SqlScript.Document.GetShapes(MainForm.SqlScript.Document.Range)("Table_" & _SnippetName), GridControl1)
        Catch exp As Exception
            ' No status is passed, so the default 0 records this as a failure.
            LogSqlExecution(_ConnectionType.ToString, exp.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Grab and save a snapshot for uses with the Data Property and write it to HDD
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ChartSnapshot()
        Dim cImage As Image = Nothing
        Dim ImageStream As New System.IO.MemoryStream

        Try
            ' Export the image to a memory stream.
            ChartControl1.ExportToImage(ImageStream, System.Drawing.Imaging.ImageFormat.Bmp)
            ' A copy of the decoded image, so it no longer needs the stream that is closed below.
            Using streamImage As Image = System.Drawing.Bitmap.FromStream(ImageStream)
                cImage = New System.Drawing.Bitmap(streamImage)
            End Using
            ' ChartImage returns this copy; an earlier image is replaced, not disposed.
            _ChartImage = cImage

        Catch ex As Exception
            MsgBox(ex.Message)
            LogSqlExecution(_ConnectionType.ToString, ex.Message)
        Finally
            ImageStream.Close()
            ImageStream.Dispose()
        End Try
    End Sub
    Private Sub LoadChartTemplate()
        'Bind the Grid to the SqlScript field as a template
        'Create a new structured ActiveTable to query

        Dim MyTableAdapter As New DataManagerOne.TellanoDataSetTableAdapters.ScriptDefinitionTableAdapter
        Dim MyScript As New TellanoDataSet.ScriptDefinitionDataTable
        ' Reads all ScriptDefinition rows and applies only those whose item 1 equals the document
        ' id label and item 5 the snippet label. The indexes match what StoreChartTemplate_Click
        ' writes: 6 chart type, 7 X column, 8 series list, 9 chart layout, 11 label check state.
        MyTableAdapter.Fill(MyScript)
        For Each MyRow As TellanoDataSet.ScriptDefinitionRow In MyScript
            'Read Chart Data and apply it to the active chart if it belongs to the current snippet
            Dim r As DataRow = MyRow
            If r.Item(1) = DokID.Text And r.Item(5) = SnippetName1.Text Then

                If Len(r.Item(11).ToString) > 0 Then
                    CheckShowLabels.CheckState = CType(r.Item(11), Integer)
                End If

                ' The layout is loaded before X and the series are set, and the chart type comes
                ' last, because SetChartType calls ChartType_Click, whose UpdateSeries rebuilds
                ' the series from the restored selections and replaces those in the layout.
                If Len(r.Item(9)) > 0 Then
                    LoadChartSettings(CType(r.Item(9), String))
                End If
                If Len(r.Item(7)) > 0 Then
                    SetChartX(CType(r.Item(7), String))
                End If
                If Len(r.Item(8)) > 0 Then
                    SetChartY(CType(r.Item(8), String))
                End If
                If Len(r.Item(6)) > 0 Then
                    'Find the index of the current chart type in the control
                    SetChartType(CType(r.Item(6), String))
                End If

            End If
        Next
        MyScript.Dispose()
        MyTableAdapter.Dispose()
    End Sub

    ''' <summary>
    ''' Writes the current chart choices into every ScriptDefinition row that matches the document
    ''' id and snippet labels, in the columns LoadChartTemplate reads.
    ''' </summary>
    Private Sub StoreChartTemplate_Click(sender As System.Object, e As System.EventArgs) Handles StoreChartTemplate.Click
        'Bind the Grid to the SqlScript field as a template
        'Create a new structured ActiveTable to query

        Dim MyTableAdapter As New DataManagerOne.TellanoDataSetTableAdapters.ScriptDefinitionTableAdapter
        Dim MyScript As New TellanoDataSet.ScriptDefinitionDataTable
        MyTableAdapter.Fill(MyScript)
        For Each MyRow As TellanoDataSet.ScriptDefinitionRow In MyScript
            Dim r As DataRow = MyRow
            If r.Item(1) = DokID.Text And r.Item(5) = SnippetName1.Text Then
                r.Item(6) = GetChartType()
                r.Item(7) = GetChartX()
                r.Item(8) = GetChartY()
                ' Stores the full layout text from StoreChartSettings, or its "Could not read the
                ' file" text if reading the temp file failed.
                r.Item(9) = StoreChartSettings()
                r.Item(11) = CheckShowLabels.CheckState
            End If
        Next
        ' Writes the changed rows back through the table adapter; with no matching row nothing is
        ' changed.
        MyTableAdapter.Update(MyScript)
    End Sub
    Private Function GetChartType() As String
        'Find the index of the current chart type in the control
        Dim SelectedChartNum As String = CType(ChartType.SelectedValue, String)
        Return SelectedChartNum
    End Function
    ''' <summary>
    ''' Selects the item whose value text equals the stored name, deselects the rest and calls
    ''' ChartType_Click directly with Nothing arguments, so the view type and series update without
    ''' a user click. An unknown name deselects everything and leaves the view type unchanged.
    ''' </summary>
    Private Sub SetChartType(ByVal strChartType As String)
        For i = 0 To ChartType.Items.Count - 1
            If ChartType.GetItemValue(i).ToString = strChartType Then
                ChartType.SetSelected(i, True)
                ChartType.SelectedIndex = i

                Dim myEvent As EventArgs
                Dim myObject As Object
                ChartType_Click(myObject, myEvent)

            Else
                ChartType.SetSelected(i, False)
            End If
        Next
    End Sub
    Private Function GetChartX() As String
        ' One X column is stored, SelectX's SelectedValue, even though UpdateSeries pairs with
        ' every selected X item.
        Dim SelectedChartX As String = CType(SelectX.SelectedValue, String)
        Return SelectedChartX
    End Function
    ''' <summary>
    ''' Selects only the item whose text matches; an unknown value leaves nothing selected, so
    ''' UpdateSeries then adds no series.
    ''' </summary>
    Private Sub SetChartX(ByVal strChartX As String)
        For i = 0 To Me.SelectX.Items.Count - 1
            If SelectX.GetItemValue(i).ToString = strChartX Then
                SelectX.SetSelected(i, True)
            Else
                SelectX.SetSelected(i, False)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Checks every item named in the "|"-separated list, such as "Orders - Total|Orders - Qty";
    ''' items already checked stay checked, and unknown names are ignored.
    ''' </summary>
    Private Sub SetChartY(ByVal strChartY As String)
        Dim Sett As String = strChartY
        Dim SettArray() As String = Sett.Split("|"c)
        For line = LBound(SettArray) To UBound(SettArray)
            For i = 0 To SelectSeries.Items.Count - 1
                If SelectSeries.GetItemValue(i).ToString = SettArray(line) Then
                    SelectSeries.Items(i).CheckState = CheckState.Checked
                End If
            Next i
        Next line
    End Sub
    ''' <summary>
    ''' Joins the values of items in any state other than Unchecked (0) with "|" and drops the
    ''' trailing bar: two checked items give "A|B", and none gives an empty string.
    ''' </summary>
    Private Function GetChartY() As String
        Dim Sett As String = ""
        For Each o In SelectSeries.Items
            If o.checkstate <> 0 Then
                Sett = Sett & o.value
                Sett = Sett + "|"
            End If
        Next o
        If Len(Sett) > 0 Then
            Sett = Mid(Sett, 1, Len(Sett) - 1)
        End If
        Return Sett
    End Function


    ''' <summary>
    ''' Saves the chart layout to a new temp file and returns its text; on a read failure it returns
    ''' "Could not read the file", which StoreChartTemplate_Click then stores.
    ''' </summary>
    Private Function StoreChartSettings() As String
        Dim strRetVal As String
        Dim strTempFile As String = System.IO.Path.GetTempFileName
        Me.ChartControl1.SaveToFile(strTempFile)

        Try
            Dim sr As New IO.StreamReader(strTempFile)
            Dim o As String = sr.ReadToEnd
            strRetVal = o.ToString
            sr.Close()
            sr.DiscardBufferedData()
            sr.Dispose()
        Catch
            strRetVal = "Could not read the file"
        End Try
        Return strRetVal
    End Function

    ''' <summary>
    ''' Writes the stored layout text to a new temp file, loads the chart from it and deletes the
    ''' file. LoadFromFile sits outside both Try blocks, so its exceptions reach the caller; if the
    ''' write failed, it reads the empty file that GetTempFileName created.
    ''' </summary>
    Private Sub LoadChartSettings(ByVal strSettings As String)


        Dim strTempFile As String = System.IO.Path.GetTempFileName
        Dim tmpFile As String = strSettings
        Try
            Using sw As New IO.StreamWriter(strTempFile)
                sw.Write(tmpFile)
                sw.Close()
                sw.Dispose()
            End Using
        Catch ex As Exception
            LogSqlExecution(_ConnectionType.ToString, ex.Message, 0)

        End Try

        Me.ChartControl1.LoadFromFile(strTempFile)
        Try
            Kill(strTempFile)
        Catch ex As Exception
            LogSqlExecution(_ConnectionType.ToString, ex.Message, 0)
        End Try

    End Sub

    Private Sub GridView3_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs)
        ' Shows the focused log cell's full value in DetailTextView when the column focus moves;
        ' the row handler below does the same on row moves.
        DetailTextView.Text = CStr(GridView3.GetFocusedValue())
    End Sub

    Private Sub GridView3_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        DetailTextView.Text = CStr(GridView3.GetFocusedValue())
    End Sub
#End Region
End Class
