' Fills the SQLObjectTree control with the databases reachable through MainForm.ConnectionString.
' Under each database it adds that database's tables and views, then their columns, then for SQL
' Server and MySQL one child node per column property. dboTree opens one connection chosen by
' ConnectionMode and queries that provider's catalog level by level. It reuses a few DataTables
' and clears them between queries, because Fill appends to whatever a table already holds. Nodes
' are reached again through the Index of each parent in turn, so a node must be added before its
' children are looked up.
Imports DevExpress
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Native
Imports DevExpress.XtraEditors
Imports ConnectionStringDialog
Imports System.Data
Imports System.Data.Common
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Web
Imports System.Windows.Forms
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.Data
Imports System.Text.Encoding
Imports System.Runtime.InteropServices
Imports PoorMansTSqlFormatterLib35
Imports MySql.Data.MySqlClient
Imports Oracle.DataAccess.Client
Imports System.ComponentModel.Design

Partial Public Class SQLComposer

    ''' <summary>
    ''' Rebuilds the whole tree on each call. Existing nodes are removed, then nodes are added
    ''' depth-first, so one database is finished before the next database row is read. Image indexes
    ''' follow a fixed scheme: 0 database, 1 table, 2 column, 3 column property, 4 view.
    ''' </summary>
    Public Sub dboTree()

        Try

            Dim user As String

            Dim svr As String
            ' ConnectionMode selects the provider. The opening block compares it in lower case,
            ' while the Select Case blocks further down test it against the spellings Native,
            ' OleDb, MySql and Oracle.
            svr = ConnectionMode

            ' All four connection objects are created, but only the one matching svr is opened and
            ' queried. OleConn is Nothing unless the mode is oledb. That is why the OleDb test
            ' below uses AndAlso: with And, OleConn.State would also be read for the other modes
            ' and fail on Nothing.
            Dim SQLConn As New SqlClient.SqlConnection, OleConn As OleDb.OleDbConnection = If(LCase(svr) = "oledb", New OleDb.OleDbConnection, Nothing), Myconn As New MySqlConnection, OracleConn As New OracleConnection()
            Dim connstring As String = ""
            Dim schemadt As New DataTable
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            ' An empty connection string stops the method before any connection is opened and
            ' before the existing tree is touched.
            If Not MainForm.ConnectionString = "" Then
                connstring = MainForm.ConnectionString
            Else
                MsgBox("Sie haben keine Datenbank ausgewählt!", MsgBoxStyle.Critical, "Datenbank Verbindung")
                Exit Sub
            End If
            ' Each provider branch opens its connection only when it is not already open. Freshly
            ' created connections start in the Closed state, so the Closed path is the one taken.
            ' It assigns the connection string first, because Open needs it.
            If LCase(svr) = "oledb" AndAlso (Not OleConn.State = ConnectionState.Open) Then
                If OleConn.State = ConnectionState.Closed Then
                    OleConn.ConnectionString = connstring
                    OleConn.Open()
                ElseIf OleConn.State = ConnectionState.Broken Then
                    OleConn.ConnectionString = connstring
                    OleConn.Open()
                End If
            ElseIf LCase(svr) = "native" And (Not SQLConn.State = ConnectionState.Open) Then
                If SQLConn.State = ConnectionState.Closed Then
                    SQLConn.ConnectionString = connstring
                    SQLConn.Open()
                ElseIf OleConnection.State = ConnectionState.Broken Then
                    SQLConn.ConnectionString = connstring
                    SQLConn.Open()

                End If
            ElseIf LCase(svr) = "mysql" And (Not Myconn.State = ConnectionState.Open) Then
                If Myconn.State = ConnectionState.Closed Then
                    Myconn.ConnectionString = connstring
                    Myconn.Open()
                ElseIf OleConnection.State = ConnectionState.Broken Then
                    Myconn.ConnectionString = connstring
                    Myconn.Open()

                End If
            ElseIf LCase(svr) = "oracle" And (Not OracleConn.State = ConnectionState.Open) Then
                If OracleConn.State = ConnectionState.Closed Then
                    OracleConn.ConnectionString = connstring
                    OracleConn.Open()
                ElseIf OleConnection.State = ConnectionState.Broken Then
                    OracleConn.ConnectionString = connstring
                    OracleConn.Open()
                End If

            End If

            TreeIsInitialized = False
            SQLObjectTree.Nodes.Clear()
            ' ImageList1 supplies the pictures for the indexes 0 to 4 assigned below; without an
            ' ImageList the ImageIndex values show nothing.
            SQLObjectTree.ImageList = ImageList1
            user = My.User.Name

            Dim databaselist As New DataTable
            Dim tableList As New DataTable
            Dim viewlist As New DataTable
            Dim columnList As New DataTable
            ' Lists the databases for the chosen provider. Only column 0 of each row is read
            ' below, so what the provider calls that column does not matter. For Oracle the rows
            ' come from v$database.
            Select Case svr
                Case "Native"

                    ' DISTINCT with ORDER BY 1 yields each database name once, sorted by that
                    ' first and only column.
                    Dim shopList As String = "SELECT DISTINCT name as Databases From sys.databases ORDER BY 1"
                    Dim SQLCommand As SqlCommand = New SqlCommand(shopList, SQLConn)
                    Dim SQLAdapter As SqlDataAdapter = New SqlDataAdapter(SQLCommand)
                    SQLAdapter.Fill(databaselist)

                Case "OleDb"
                    Dim shopList As String = "SELECT DISTINCT name as Databases From sys.databases ORDER BY 1"
                    Dim SQLCommand As OleDbCommand = New OleDbCommand(shopList, OleConn)
                    Dim SQLAdapter As OleDbDataAdapter = New OleDbDataAdapter(SQLCommand)
                    SQLAdapter.Fill(databaselist)

                Case "MySql"
                    Dim shopList As String = "SHOW Databases;"
                    Dim SQLCommand As MySqlCommand = New MySqlCommand(shopList, Myconn)
                    Dim SQLAdapter As MySqlDataAdapter = New MySqlDataAdapter(SQLCommand)
                    SQLAdapter.Fill(databaselist)

                Case "Oracle"
                    Dim shopList As String = "select * from v$database;"
                    Dim SQLCommand As OracleCommand = New OracleCommand(shopList, OracleConn)
                    Dim SQLAdapter As OracleDataAdapter = New OracleDataAdapter(SQLCommand)
                    SQLAdapter.Fill(databaselist)

            End Select
            ' Each database row becomes one top-level node. Its tables are added first and its
            ' views after them, all inside the inner Try, so a failing database keeps the nodes
            ' already added to it.
            For Each databaserow As DataRow In databaselist.Rows
                Dim DB As New TreeNode
                DB.Text = databaserow(0).ToString
                ' Brackets quote the name for SQL Server, with any closing bracket doubled so it
                ' cannot end the identifier early. For example, a]b becomes [a]]b]. The result is
                ' spliced into three-part names such as [shop].SYS.OBJECTS, because a database
                ' name cannot be passed as a query parameter.
                Dim sqlDbName As String = "[" & Replace(DB.Text, "]", "]]") & "]"
                ' Backticks quote the name for MySQL, with any backtick doubled. For example,
                ' my`db becomes `my``db`.
                Dim myDbName As String = "`" & Replace(DB.Text, "`", "``") & "`"
                SQLObjectTree.Nodes.Add(DB)
                ' DB.Index is only meaningful once Add has run, so the node is looked up through
                ' the tree after it is added; Nodes(DB.Index) is the same object as DB.
                SQLObjectTree.Nodes(DB.Index).ImageIndex = 0
                SQLObjectTree.Nodes(DB.Index).Checked = False
                'Adding the databases to the Treeview Ends Here
                ' A database that can't be read (offline, no access) keeps its node with what was read
                ' of it, and the Catch below goes on with the next database.
                Try

                'Adding Tables below the Databases in the Trees ecclipse Starts Here
                tableList.Clear()

                ' tableList was cleared just above, so tables of the previous database do not
                ' repeat here. Each provider fills it with one row per table.
                Select Case svr
                    Case "Native"
                        ' The three-part name lets the one open connection read the catalog of any
                        ' database without switching the current database. TYPE_DESC USER_TABLE
                        ' leaves out system objects and views; views are read later with TYPE_DESC
                        ' VIEW.
                        Dim tbllist As String = "SELECT  T.NAME AS [TABLE] FROM " & sqlDbName & ".SYS.OBJECTS AS T WHERE T.TYPE_DESC='USER_TABLE'"
                        Dim SQLCommand As SqlCommand = New SqlCommand(tbllist, SQLConn)
                        Dim SQLAdapter As SqlDataAdapter = New SqlDataAdapter(SQLCommand)
                        SQLAdapter.Fill(tableList)

                    Case "OleDb"
                        Dim tbllist As String = "SELECT  T.NAME AS [TABLE] FROM " & sqlDbName & ".SYS.OBJECTS AS T WHERE T.TYPE_DESC='USER_TABLE'"
                        Dim SQLCommand As OleDbCommand = New OleDbCommand(tbllist, OleConn)
                        Dim SQLAdapter As OleDbDataAdapter = New OleDbDataAdapter(SQLCommand)
                        SQLAdapter.Fill(tableList)

                    Case "MySql"
                        ' SHOW FULL TABLES returns the name and a Table_type column holding BASE
                        ' TABLE or VIEW. The LIKE '%TABLE%' filter keeps the base tables; views
                        ' are read separately further down.
                        Dim tbllist As String = "SHOW FULL TABLES FROM " & myDbName & " WHERE Table_type LIKE '%TABLE%';"
                        Dim SQLCommand As MySqlCommand = New MySqlCommand(tbllist, Myconn)
                        Dim SQLAdapter As MySqlDataAdapter = New MySqlDataAdapter(SQLCommand)
                        SQLAdapter.Fill(tableList)
                    Case "Oracle"
                        ' user_tables lists the tables owned by the connected user and does not
                        ' use DB.Text. The same list is therefore added under every database node.
                        Dim tblist As String = "SELECT DISTINCT table_name FROM user_tables"
                        Dim SQLCommand As OracleCommand = New OracleCommand(tblist, OracleConn)
                        Dim SQLAdapter As OracleDataAdapter = New OracleDataAdapter(SQLCommand)
                        SQLAdapter.Fill(tableList)

                End Select
                For Each TableRow As DataRow In tableList.Rows
                    Dim tbl As New TreeNode
                    Dim tableName1 As String = ""
                    ' MySQL names the result column after the database, so for database shop the
                    ' column is Tables_in_shop and it is read by that name. The other providers
                    ' are read by position 0.
                    If svr = "MySql" Then
                        tableName1 = "Tables_in_" & DB.Text
                        tbl.Text = TableRow(tableName1).ToString
                    Else

                        tbl.Text = TableRow(0).ToString
                    End If
                    SQLObjectTree.Nodes(DB.Index).Nodes.Add(tbl)
                    ' Index 1 marks a table; views use 4, so the two kinds of node can be told
                    ' apart under the same database.
                    SQLObjectTree.Nodes(DB.Index).Nodes(tbl.Index).ImageIndex = 1

                    ' Each provider fills the shared columnList with the columns of this one
                    ' table. The table must be empty at this point; it is cleared after each table
                    ' and in the Catch.
                    Select Case svr

                        Case "Native"
                            ' Joins sys.objects, sys.columns and sys.types of the same database.
                            ' Types are matched on SYSTEM_TYPE_ID, which sysname shares with
                            ' nvarchar; without the sysname filter each nvarchar column would
                            ' appear twice, once per type name. MAX_LENGTH counts bytes, so
                            ' nvarchar(50) shows 100 and a max type shows -1. PRECISION/SCALE
                            ' joins two numbers with a slash, so decimal(10,2) reads 10/2.
                            Dim tablecolumn As String() = {"SELECT DISTINCT C.NAME as [COLUMN NAME], P.NAME as [DATA TYPE], C.MAX_LENGTH as [SIZE], CAST(C.PRECISION AS VARCHAR) +'/'+ CAST(C.SCALE AS VARCHAR) AS [PRECISION/SCALE] FROM ",
                                                           sqlDbName,
                                                           ".SYS.OBJECTS AS T JOIN ", sqlDbName,
                                                           ".SYS.COLUMNS AS C ON T.OBJECT_ID=C.OBJECT_ID JOIN ", sqlDbName,
                                                           ".SYS.TYPES AS P ON C.SYSTEM_TYPE_ID=P.SYSTEM_TYPE_ID WHERE T.TYPE_DESC='USER_TABLE' AND T.name = @ObjectName",
                                                           " AND P.name <> 'sysname'"}
                            Dim usertbllist As String = String.Concat(tablecolumn)
                            Dim SQLCommand As SqlCommand = New SqlCommand(usertbllist, SQLConn)
                            ' The table name is compared as a value in WHERE, so it can go in as a
                            ' parameter. The database name is part of an object name and has to be
                            ' spliced in quoted.
                            SQLCommand.Parameters.AddWithValue("@ObjectName", tbl.Text)
                            Dim SQLAdapter As SqlDataAdapter = New SqlDataAdapter(SQLCommand)
                            SQLAdapter.Fill(columnList)

                        Case "OleDb"
                            Dim tablecolumn As String() = {"SELECT DISTINCT C.NAME as [COLUMN NAME], P.NAME as [DATA TYPE], C.MAX_LENGTH as [SIZE], CAST(C.PRECISION AS VARCHAR) +'/'+ CAST(C.SCALE AS VARCHAR) AS [PRECISION/SCALE] FROM ",
                                                           sqlDbName,
                                                           ".SYS.OBJECTS AS T JOIN ", sqlDbName,
                                                           ".SYS.COLUMNS AS C ON T.OBJECT_ID=C.OBJECT_ID JOIN ", sqlDbName,
                                                           ".SYS.TYPES AS P ON C.SYSTEM_TYPE_ID=P.SYSTEM_TYPE_ID WHERE T.TYPE_DESC='USER_TABLE' AND T.name = ?",
                                                           " AND P.name <> 'sysname'"}
                            Dim usertbllist As String = String.Concat(tablecolumn)
                            Dim SQLCommand As OleDbCommand = New OleDbCommand(usertbllist, OleConn)
                            ' OleDb binds ? markers by position, not by name, so the name given
                            ' here is not matched. With exactly one marker, the single parameter
                            ' fills it.
                            SQLCommand.Parameters.AddWithValue("?", tbl.Text)
                            Dim SQLAdapter As OleDbDataAdapter = New OleDbDataAdapter(SQLCommand)
                            SQLAdapter.Fill(columnList)

                        Case "MySql"
                            ' SHOW FULL COLUMNS takes no parameters, so the table name is quoted
                            ' with backticks like the database name. For database shop and table
                            ' order the text becomes SHOW FULL COLUMNS FROM `shop`.`order`; and
                            ' the quoting keeps the reserved word order usable as a name.
                            Dim tablecolumn As String() = {"SHOW FULL COLUMNS FROM ",
                       myDbName, ".", "`" & Replace(tbl.Text, "`", "``") & "`", ";"}
                            Dim usertbllist As String = String.Concat(tablecolumn)
                            Dim SQLCommand As MySqlCommand = New MySqlCommand(usertbllist, Myconn)
                            Dim SQLAdapter As MySqlDataAdapter = New MySqlDataAdapter(SQLCommand)
                            SQLAdapter.Fill(columnList)
                        Case "Oracle"
                            ' cols describes the columns of the connected user's tables, and
                            ' :tableName is bound by name. The table name comes unchanged from
                            ' user_tables, so it matches the stored spelling. Only column_name is
                            ' selected, so Oracle columns get no property nodes below.
                            Dim tblist1 As String = "SELECT column_name FROM cols WHERE table_name = :tableName"
                            Dim SQLCommand1 As OracleCommand = New OracleCommand(tblist1, OracleConn)
                            SQLCommand1.Parameters.Add(New OracleParameter("tableName", tbl.Text))
                            Dim SQLAdapter1 As OracleDataAdapter = New OracleDataAdapter(SQLCommand1)
                            SQLAdapter1.Fill(columnList)

                    End Select

                    ' Turns the rows of columnList into column nodes under the table node. The
                    ' field names differ by provider: the COLUMN NAME aliases for SQL Server, the
                    ' Field set of SHOW FULL COLUMNS for MySQL, and column_name for Oracle.
                    Select Case svr
                        Case "Native", "OleDb"
                            ' Native and OleDb share this loop because both ran the same catalog
                            ' query with the same column aliases.
                            For Each ColumnRow As DataRow In columnList.Rows
                                Dim column As New TreeNode
                                column.Text = ColumnRow("COLUMN NAME").ToString
                                SQLObjectTree.Nodes(DB.Index).Nodes(tbl.Index).Nodes.Add(column)
                                SQLObjectTree.Nodes(DB.Index).Nodes(tbl.Index).Nodes(column.Index).ImageIndex = 2

                                ''Adding the Source tables Columns to the COlumns Name Endz Here

                                'Adding the data type as a child of the source tables comumns Starts Here 
                                Dim dtype As New TreeNode
                                ' Column properties are leaf nodes of the form Name=value with
                                ' image 3, added directly under their column. SQL Server columns
                                ' get three of them: DataType, SIZE and PRECISION/SCALE.
                                dtype.Text = "DataType=" + ColumnRow("DATA TYPE").ToString
                                SQLObjectTree.Nodes(DB.Index).Nodes(tbl.Index).Nodes(column.Index).Nodes.Add(dtype)
                                SQLObjectTree.Nodes(DB.Index).Nodes(tbl.Index).Nodes(column.Index).Nodes(dtype.Index).ImageIndex = 3

                                Dim tblsize As New TreeNode
                                ' SIZE carries MAX_LENGTH in bytes, so an nvarchar(50) column
                                ' reads SIZE=100.
                                tblsize.Text = "SIZE=" + ColumnRow("SIZE").ToString
                                SQLObjectTree.Nodes(DB.Index).Nodes(tbl.Index).Nodes(column.Index).Nodes.Add(tblsize)
                                SQLObjectTree.Nodes(DB.Index).Nodes(tbl.Index).Nodes(column.Index).Nodes(tblsize.Index).ImageIndex = 3

                                Dim Tblprec As New TreeNode
                                Tblprec.Text = "PRECISION/SCALE=" + ColumnRow("PRECISION/SCALE").ToString
                                SQLObjectTree.Nodes(DB.Index).Nodes(tbl.Index).Nodes(column.Index).Nodes.Add(Tblprec)
                                SQLObjectTree.Nodes(DB.Index).Nodes(tbl.Index).Nodes(column.Index).Nodes(Tblprec.Index).ImageIndex = 3

                            Next
                        Case "MySql"
                            ' Each MySQL column gets eight property nodes, in the order the SHOW
                            ' FULL COLUMNS fields are read here.
                            For Each ColumnRo As DataRow In columnList.Rows
                                Dim column As New TreeNode
                                column.Text = ColumnRo("Field").ToString
                                SQLObjectTree.Nodes(DB.Index).Nodes(tbl.Index).Nodes.Add(column)
                                SQLObjectTree.Nodes(DB.Index).Nodes(tbl.Index).Nodes(column.Index).ImageIndex = 2

                                ''Adding the Source tables Columns to the COlumns Name Endz Here

                                'Adding the data type as a child of the source tables comumns Starts Here 
                                Dim dtype As New TreeNode
                                dtype.Text = "DataType=" + ColumnRo("Type").ToString
                                SQLObjectTree.Nodes(DB.Index).Nodes(tbl.Index).Nodes(column.Index).Nodes.Add(dtype)
                                SQLObjectTree.Nodes(DB.Index).Nodes(tbl.Index).Nodes(column.Index).Nodes(dtype.Index).ImageIndex = 3

                                Dim tblCol As New TreeNode
                                ' Collation is NULL for non-text columns, and ToString of a DBNull
                                ' value gives an empty string, so such a column shows Collation=
                                ' with nothing after it.
                                tblCol.Text = "Collation=" + ColumnRo("Collation").ToString
                                SQLObjectTree.Nodes(DB.Index).Nodes(tbl.Index).Nodes(column.Index).Nodes.Add(tblCol)
                                SQLObjectTree.Nodes(DB.Index).Nodes(tbl.Index).Nodes(column.Index).Nodes(tblCol.Index).ImageIndex = 3

                                Dim Tblnul As New TreeNode
                                Tblnul.Text = "Null=" + ColumnRo("Null").ToString
                                SQLObjectTree.Nodes(DB.Index).Nodes(tbl.Index).Nodes(column.Index).Nodes.Add(Tblnul)
                                SQLObjectTree.Nodes(DB.Index).Nodes(tbl.Index).Nodes(column.Index).Nodes(Tblnul.Index).ImageIndex = 3

                                Dim _key As New TreeNode
                                _key.Text = "Key=" + ColumnRo("Key").ToString
                                SQLObjectTree.Nodes(DB.Index).Nodes(tbl.Index).Nodes(column.Index).Nodes.Add(_key)
                                SQLObjectTree.Nodes(DB.Index).Nodes(tbl.Index).Nodes(column.Index).Nodes(_key.Index).ImageIndex = 3

                                Dim Tbldef As New TreeNode
                                ' A column without a default shows Default= with nothing after it,
                                ' the same text as a column whose default is the empty string.
                                Tbldef.Text = "Default=" + ColumnRo("Default").ToString
                                SQLObjectTree.Nodes(DB.Index).Nodes(tbl.Index).Nodes(column.Index).Nodes.Add(Tbldef)
                                SQLObjectTree.Nodes(DB.Index).Nodes(tbl.Index).Nodes(column.Index).Nodes(Tbldef.Index).ImageIndex = 3

                                Dim Tblext As New TreeNode
                                Tblext.Text = "Extra=" + ColumnRo("Extra").ToString
                                SQLObjectTree.Nodes(DB.Index).Nodes(tbl.Index).Nodes(column.Index).Nodes.Add(Tblext)
                                SQLObjectTree.Nodes(DB.Index).Nodes(tbl.Index).Nodes(column.Index).Nodes(Tblext.Index).ImageIndex = 3

                                Dim Tblprivil As New TreeNode
                                Tblprivil.Text = "Privilege=" + ColumnRo("Privileges").ToString
                                SQLObjectTree.Nodes(DB.Index).Nodes(tbl.Index).Nodes(column.Index).Nodes.Add(Tblprivil)
                                SQLObjectTree.Nodes(DB.Index).Nodes(tbl.Index).Nodes(column.Index).Nodes(Tblprivil.Index).ImageIndex = 3

                                Dim Tblcomm As New TreeNode
                                Tblcomm.Text = "Comment=" + ColumnRo("Comment").ToString
                                SQLObjectTree.Nodes(DB.Index).Nodes(tbl.Index).Nodes(column.Index).Nodes.Add(Tblcomm)
                                SQLObjectTree.Nodes(DB.Index).Nodes(tbl.Index).Nodes(column.Index).Nodes(Tblcomm.Index).ImageIndex = 3

                            Next
                        ' Oracle columns are added as bare names with image 2 and have no
                        ' children.
                        Case "Oracle"
                            For Each ColumnRow As DataRow In columnList.Rows
                                Dim column As New TreeNode
                                column.Text = ColumnRow("column_name").ToString
                                SQLObjectTree.Nodes(DB.Index).Nodes(tbl.Index).Nodes.Add(column)
                                SQLObjectTree.Nodes(DB.Index).Nodes(tbl.Index).Nodes(column.Index).ImageIndex = 2
                            Next

                    End Select

                    ' Fill appends rows, so without this clear the columns of this table would
                    ' also appear under the next table.
                    columnList.Clear()
                Next


                ' Views are listed only after all tables of this database, so view nodes follow
                ' the table nodes. Oracle has no branch here, so viewlist stays empty and no view
                ' nodes are added for Oracle.
                viewlist.Clear()
                Select Case svr
                    Case "Native"
                        Dim viewL As String = "SELECT  T.NAME AS [Views] FROM " & sqlDbName & ".SYS.OBJECTS AS T WHERE T.TYPE_DESC='VIEW'"
                        Dim SQLCommand As SqlCommand = New SqlCommand(viewL, SQLConn)
                        Dim SQLAdapter As SqlDataAdapter = New SqlDataAdapter(SQLCommand)
                        SQLAdapter.Fill(viewlist)

                    Case "OleDb"
                        Dim viewL As String = "SELECT  T.NAME AS [Views] FROM " & sqlDbName & ".SYS.OBJECTS AS T WHERE T.TYPE_DESC='VIEW'"
                        Dim SQLCommand As OleDbCommand = New OleDbCommand(viewL, OleConn)
                        Dim SQLAdapter As OleDbDataAdapter = New OleDbDataAdapter(SQLCommand)
                        SQLAdapter.Fill(viewlist)

                    Case "MySql"
                        ' Uses the same SHOW FULL TABLES listing as the tables, keeping only rows
                        ' whose Table_type contains VIEW.
                        Dim viewL As String = "SHOW FULL Tables FROM " & myDbName & " WHERE Table_type LIKE '%VIEW%'"
                        Dim SQLCommand As MySqlCommand = New MySqlCommand(viewL, Myconn)
                        Dim SQLAdapter As MySqlDataAdapter = New MySqlDataAdapter(SQLCommand)
                        SQLAdapter.Fill(viewlist)
                End Select
                ' View rows are named the same way as table rows: Tables_in_<database> for MySQL,
                ' position 0 otherwise.
                For Each viewrow As DataRow In viewlist.Rows
                    Dim viewnode As New TreeNode
                    If svr = "MySql" Then
                        Dim tableView As String = "Tables_in_" & DB.Text
                        viewnode.Text = viewrow(tableView).ToString
                    Else
                        viewnode.Text = viewrow(0).ToString
                    End If

                    SQLObjectTree.Nodes(DB.Index).Nodes.Add(viewnode)
                    SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).ImageIndex = 4


                    ' Unlike tables, views query and build their column nodes inside one Select
                    ' Case. The Oracle case is absent here, as it is in the view listing.
                    Select Case svr

                        Case "Native"
                            ' Same catalog query as for tables, except that TYPE_DESC is VIEW. It
                            ' has the same sysname filter, byte-based SIZE and slash-joined
                            ' precision and scale.
                            Dim tablecolumn As String() = {"SELECT DISTINCT C.NAME as [COLUMN NAME], P.NAME as [DATA TYPE], C.MAX_LENGTH as [SIZE], CAST(C.PRECISION AS VARCHAR) +'/'+ CAST(C.SCALE AS VARCHAR) AS [PRECISION/SCALE]  FROM ",
                                                           sqlDbName,
                                                           ".SYS.OBJECTS AS T JOIN ", sqlDbName,
                                                           ".SYS.COLUMNS AS C ON T.OBJECT_ID=C.OBJECT_ID JOIN ", sqlDbName,
                                                           ".SYS.TYPES AS P ON C.SYSTEM_TYPE_ID=P.SYSTEM_TYPE_ID WHERE T.TYPE_DESC='VIEW' AND T.name = @ObjectName",
                                                           " AND P.name <> 'sysname'"}
                            Dim usertbllist As String = String.Concat(tablecolumn)
                            Dim SQLCommand As SqlCommand = New SqlCommand(usertbllist, SQLConn)
                            ' The view name goes in as a parameter, while the database name stays
                            ' spliced in brackets.
                            SQLCommand.Parameters.AddWithValue("@ObjectName", viewnode.Text)
                            Dim SQLAdapter As SqlDataAdapter = New SqlDataAdapter(SQLCommand)
                            SQLAdapter.Fill(columnList)

                            ' Builds the same three property nodes per column as for SQL Server
                            ' tables.
                            For Each ColumnRow As DataRow In columnList.Rows
                                Dim column As New TreeNode
                                column.Text = ColumnRow("COLUMN NAME").ToString
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes.Add(column)
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes(column.Index).ImageIndex = 2

                                ''Adding the Source tables Columns to the COlumns Name Endz Here

                                'Adding the data type as a child of the source tables comumns Starts Here 
                                Dim dtype As New TreeNode
                                dtype.Text = "DataType=" + ColumnRow("DATA TYPE").ToString
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes(column.Index).Nodes.Add(dtype)
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes(column.Index).Nodes(dtype.Index).ImageIndex = 3

                                Dim tblsize As New TreeNode
                                tblsize.Text = "SIZE=" + ColumnRow("SIZE").ToString
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes(column.Index).Nodes.Add(tblsize)
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes(column.Index).Nodes(tblsize.Index).ImageIndex = 3

                                Dim Tblprec As New TreeNode
                                Tblprec.Text = "PRECISION/SCALE=" + ColumnRow("PRECISION/SCALE").ToString
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes(column.Index).Nodes.Add(Tblprec)
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes(column.Index).Nodes(Tblprec.Index).ImageIndex = 3
                            Next

                        Case "OleDb"
                            Dim tablecolumn As String() = {"SELECT DISTINCT C.NAME as [COLUMN NAME], P.NAME as [DATA TYPE], C.MAX_LENGTH as [SIZE], CAST(C.PRECISION AS VARCHAR) +'/'+ CAST(C.SCALE AS VARCHAR) AS [PRECISION/SCALE] FROM ",
                                                           sqlDbName,
                                                           ".SYS.OBJECTS AS T JOIN ", sqlDbName,
                                                           ".SYS.COLUMNS AS C ON T.OBJECT_ID=C.OBJECT_ID JOIN ", sqlDbName,
                                                           ".SYS.TYPES AS P ON C.SYSTEM_TYPE_ID=P.SYSTEM_TYPE_ID WHERE T.TYPE_DESC='VIEW' AND T.name = ?",
                                                           " AND P.name <> 'sysname'"}
                            Dim usertbllist As String = String.Concat(tablecolumn)
                            Dim SQLCommand As OleDbCommand = New OleDbCommand(usertbllist, OleConn)
                            ' Positional ? binding again: one marker, one parameter, and the name
                            ' given is ignored.
                            SQLCommand.Parameters.AddWithValue("?", viewnode.Text)
                            Dim SQLAdapter As OleDbDataAdapter = New OleDbDataAdapter(SQLCommand)
                            SQLAdapter.Fill(columnList)

                            For Each ColumnRow As DataRow In columnList.Rows
                                Dim column As New TreeNode
                                column.Text = ColumnRow("COLUMN NAME").ToString
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes.Add(column)
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes(column.Index).ImageIndex = 2

                                ''Adding the Source tables Columns to the COlumns Name Endz Here

                                'Adding the data type as a child of the source tables comumns Starts Here 
                                Dim dtype As New TreeNode
                                dtype.Text = "DataType=" + ColumnRow("DATA TYPE").ToString
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes(column.Index).Nodes.Add(dtype)
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes(column.Index).Nodes(dtype.Index).ImageIndex = 3

                                Dim tblsize As New TreeNode
                                tblsize.Text = "SIZE=" + ColumnRow("SIZE").ToString
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes(column.Index).Nodes.Add(tblsize)
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes(column.Index).Nodes(tblsize.Index).ImageIndex = 3

                                Dim Tblprec As New TreeNode
                                Tblprec.Text = "PRECISION/SCALE=" + ColumnRow("PRECISION/SCALE").ToString
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes(column.Index).Nodes.Add(Tblprec)
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes(column.Index).Nodes(Tblprec.Index).ImageIndex = 3
                            Next

                        Case "MySql"

                            ' Views are read with SHOW FULL COLUMNS just like tables, with the
                            ' same backtick quoting of the database and object names.
                            Dim tablecolumn As String() = {"SHOW FULL COLUMNS FROM ",
                       myDbName, ".", "`" & Replace(viewnode.Text, "`", "``") & "`", ";"}
                            Dim usertbllist As String = String.Concat(tablecolumn)
                            Dim SQLCommand As MySqlCommand = New MySqlCommand(usertbllist, Myconn)
                            Dim SQLAdapter As MySqlDataAdapter = New MySqlDataAdapter(SQLCommand)
                            SQLAdapter.Fill(columnList)

                            ' Builds the same eight property nodes per column as for MySQL tables.
                            For Each ColumnRow As DataRow In columnList.Rows
                                Dim column As New TreeNode
                                column.Text = ColumnRow("Field").ToString
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes.Add(column)
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes(column.Index).ImageIndex = 2

                                ''Adding the Source tables Columns to the COlumns Name Endz Here

                                'Adding the data type as a child of the source tables comumns Starts Here 
                                Dim dtype As New TreeNode
                                dtype.Text = "DataType=" + ColumnRow("Type").ToString
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes(column.Index).Nodes.Add(dtype)
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes(column.Index).Nodes(dtype.Index).ImageIndex = 3

                                Dim tblCol As New TreeNode
                                tblCol.Text = "Collation=" + ColumnRow("Collation").ToString
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes(column.Index).Nodes.Add(tblCol)
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes(column.Index).Nodes(tblCol.Index).ImageIndex = 3

                                Dim Tblnul As New TreeNode
                                Tblnul.Text = "Null=" + ColumnRow("Null").ToString
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes(column.Index).Nodes.Add(Tblnul)
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes(column.Index).Nodes(Tblnul.Index).ImageIndex = 3

                                Dim _key As New TreeNode
                                _key.Text = "Key=" + ColumnRow("Key").ToString
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes(column.Index).Nodes.Add(_key)
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes(column.Index).Nodes(_key.Index).ImageIndex = 3

                                Dim Tbldef As New TreeNode
                                Tbldef.Text = "Default=" + ColumnRow("Default").ToString
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes(column.Index).Nodes.Add(Tbldef)
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes(column.Index).Nodes(Tbldef.Index).ImageIndex = 3

                                Dim Tblext As New TreeNode
                                Tblext.Text = "Extra=" + ColumnRow("Extra").ToString
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes(column.Index).Nodes.Add(Tblext)
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes(column.Index).Nodes(Tblext.Index).ImageIndex = 3

                                Dim Tblprivil As New TreeNode
                                Tblprivil.Text = "Privilege=" + ColumnRow("Privileges").ToString
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes(column.Index).Nodes.Add(Tblprivil)
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes(column.Index).Nodes(Tblprivil.Index).ImageIndex = 3

                                Dim Tblcomm As New TreeNode
                                Tblcomm.Text = "Comment=" + ColumnRow("Comment").ToString
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes(column.Index).Nodes.Add(Tblcomm)
                                SQLObjectTree.Nodes(DB.Index).Nodes(viewnode.Index).Nodes(column.Index).Nodes(Tblcomm.Index).ImageIndex = 3

                            Next

                    End Select


                    ' Clears the columns before the next view and, after the last view, before the
                    ' first table of the next database.
                    columnList.Clear()
                Next
                Catch dbEx As Exception
                    ' Rows of a query that failed part-way would otherwise go to the next database.
                    columnList.Clear()
                End Try
            Next
            ' The loop has finished reading databaselist, so clearing it only releases its rows.
            databaselist.Clear()

            ' The connection is closed only after the whole tree is built, because every query
            ' above runs on the one connection opened at the start.
            Select Case svr
                Case "Native"
                    SQLConn.Close()

                Case "OleDb"
                    OleConn.Close()

                Case "MySql"
                    Myconn.Close()

            End Select

        Catch ex As Exception
            ' A failure opening the connection or listing the databases ends the build here.
            ' Nodes added before the failure stay in the tree.
            MsgBox(ex.Message.ToString)
        End Try

    End Sub

End Class
