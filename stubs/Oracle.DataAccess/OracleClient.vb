' Stand-in for Oracle ODP.NET (Oracle.DataAccess.Client: OracleConnection, OracleCommand, OracleParameter,
' OracleDataAdapter, OracleCommandBuilder, OracleTransaction, OracleException) on the System.Data.Common
' base classes over SQLite files (Mono.Data.Sqlite). "Data Source" names the database: the file
' <name>.db in the folder given by the environment variable ORACLE_STANDIN_DATA or the appSettings key
' OracleStandInData (default: the current directory). :name parameters; the catalogue views v$database,
' user_tables, cols (user_tab_columns) and dual are computed from the SQLite catalogue.
Namespace Global.Oracle.DataAccess.Client

    Public NotInheritable Class OracleException
        Inherits DbException
        Public ReadOnly Property Number As Integer
        Friend Sub New(number As Integer, message As String, Optional inner As Exception = Nothing)
            MyBase.New("ORA-" & number.ToString("00000") & ": " & message, inner)
            Me.Number = number
            HResult = &H80004005
        End Sub
        Friend Shared Function From(ex As SqliteException) As OracleException
            Dim msg As String = ex.Message.Replace(vbCr, " ").Replace(vbLf, " ")
            Dim num As Integer = 900
            If msg.Contains("no such table") Then
                num = 942
            ElseIf msg.Contains("no such column") Then
                num = 904
            ElseIf msg.Contains("UNIQUE") Then
                num = 1
            ElseIf msg.Contains("constraint") Then
                num = 2290
            ElseIf msg.Contains("syntax error") Then
                num = 933
            End If
            Return New OracleException(num, msg, ex)
        End Function
    End Class

    Public NotInheritable Class OracleConnection
        Inherits DbConnection
        Friend Inner As SqliteConnection
        Private _cs As String = ""

        Public Sub New()
        End Sub
        Public Sub New(connectionString As String)
            _cs = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return _cs
            End Get
            Set(value As String)
                _cs = If(value, "")
            End Set
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Dim b As New DbConnectionStringBuilder With {.ConnectionString = _cs}
                Dim v As Object = Nothing
                If Not b.TryGetValue("Data Source", v) AndAlso Not b.TryGetValue("DataSource", v) Then Return ""
                Return CStr(v).Trim()
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Dim name As String = DataSource
                If name.Contains("/") Then name = name.Substring(name.LastIndexOf("/"c) + 1)
                Return IO.Path.GetFileNameWithoutExtension(name).ToUpperInvariant()
            End Get
        End Property

        ''' <summary>The SQLite file the Data Source names.</summary>
        Public ReadOnly Property DatabaseFile As String
            Get
                Dim name As String = DataSource
                If name.Contains("/") AndAlso Not IO.Path.IsPathRooted(name) Then name = name.Substring(name.LastIndexOf("/"c) + 1)
                If IO.Path.GetExtension(name) = "" Then name &= ".db"
                Dim dir As String = Environment.GetEnvironmentVariable("ORACLE_STANDIN_DATA")
                If String.IsNullOrEmpty(dir) Then dir = System.Configuration.ConfigurationManager.AppSettings("OracleStandInData")
                If String.IsNullOrEmpty(dir) Then dir = Environment.CurrentDirectory
                Return IO.Path.Combine(dir, name)
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                ' Reports the version string of the underlying SQLite library, unlike ODP.NET,
                ' which reports the version of the Oracle server it is connected to.
                Return If(Inner Is Nothing, "", Inner.ServerVersion)
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(Inner Is Nothing, ConnectionState.Closed, Inner.State)
            End Get
        End Property

        Public Overrides Sub Open()
            If State = ConnectionState.Open Then Throw New InvalidOperationException("Connection is already open")
            If DataSource = "" Then Throw New OracleException(12154, "TNS:could not resolve the connect identifier specified")
            Dim file As String = DatabaseFile
            If Not IO.File.Exists(file) Then Throw New OracleException(12154, "TNS:could not resolve the connect identifier specified (" & file & ")")
            Try
                Inner = New SqliteConnection("Data Source=" & file)
                Inner.Open()
                Using c As New SqliteCommand(
                    "CREATE TEMP VIEW IF NOT EXISTS ""v$database"" AS SELECT '" & Database.Replace("'", "''") & "' AS NAME, 'READ WRITE' AS OPEN_MODE, 'NOARCHIVELOG' AS LOG_MODE;" &
                    "CREATE TEMP VIEW IF NOT EXISTS dual AS SELECT 'X' AS DUMMY;" &
                    "CREATE TEMP VIEW IF NOT EXISTS user_tables AS SELECT name AS TABLE_NAME, 'USERS' AS TABLESPACE_NAME FROM main.sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite%';" &
                    "CREATE TEMP VIEW IF NOT EXISTS user_tab_columns AS SELECT m.name AS TABLE_NAME, p.name AS COLUMN_NAME, upper(p.type) AS DATA_TYPE, p.cid + 1 AS COLUMN_ID, " &
                    "CASE p.""notnull"" WHEN 0 THEN 'Y' ELSE 'N' END AS NULLABLE, p.dflt_value AS DATA_DEFAULT FROM main.sqlite_master AS m JOIN pragma_table_info(m.name) AS p " &
                    "WHERE m.type = 'table' AND m.name NOT LIKE 'sqlite%';" &
                    "CREATE TEMP VIEW IF NOT EXISTS cols AS SELECT * FROM user_tab_columns;", Inner)
                    c.ExecuteNonQuery()
                End Using
            Catch ex As SqliteException
                Close()
                Throw OracleException.From(ex)
            End Try
        End Sub

        Public Overrides Sub Close()
            If Inner IsNot Nothing Then Inner.Dispose()
            Inner = Nothing
        End Sub

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException()
        End Sub

        ' An empty DataSourceInformation makes the command builder name its parameters by position.
        Public Overrides Function GetSchema(collectionName As String) As DataTable
            ' Returns an empty table for any collection name, unlike ODP.NET, which fills the
            ' table with the named metadata collection.
            Return New DataTable(collectionName)
        End Function

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            If State <> ConnectionState.Open Then Throw New InvalidOperationException("Connection must be open")
            ' Like Oracle, only ReadCommitted and Serializable are accepted.
            If isolationLevel <> IsolationLevel.ReadCommitted AndAlso isolationLevel <> IsolationLevel.Serializable Then Throw New ArgumentException("The isolationLevel specified is invalid", NameOf(isolationLevel))
            Try
                Return New OracleTransaction(Me, Inner.BeginTransaction(isolationLevel))
            Catch ex As SqliteException
                Throw OracleException.From(ex)
            End Try
        End Function
        Public Shadows Function BeginTransaction(isolationLevel As IsolationLevel) As OracleTransaction
            Return CType(BeginDbTransaction(isolationLevel), OracleTransaction)
        End Function
        Public Shadows Function BeginTransaction() As OracleTransaction
            Return BeginTransaction(IsolationLevel.ReadCommitted)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OracleCommand("", Me)
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public NotInheritable Class OracleTransaction
        Inherits DbTransaction
        Friend Inner As SqliteTransaction
        Private ReadOnly _conn As OracleConnection

        Friend Sub New(conn As OracleConnection, inner As SqliteTransaction)
            _conn = conn : Me.Inner = inner
        End Sub

        Public Shadows ReadOnly Property Connection As OracleConnection
            Get
                Return _conn
            End Get
        End Property
        Protected Overrides ReadOnly Property DbConnection As DbConnection
            Get
                Return _conn
            End Get
        End Property
        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                Return Inner.IsolationLevel
            End Get
        End Property

        Public Overrides Sub Commit()
            Try
                Inner.Commit()
            Catch ex As SqliteException
                Throw OracleException.From(ex)
            End Try
        End Sub

        Public Overrides Sub Rollback()
            Try
                Inner.Rollback()
            Catch ex As SqliteException
                Throw OracleException.From(ex)
            End Try
        End Sub

        ''' <summary>Sets a savepoint with the given name inside this transaction.</summary>
        Public Sub Save(savepointName As String)
            Using c As New OracleCommand("SAVEPOINT """ & savepointName.Replace("""", """""") & """", _conn)
                c.Transaction = Me
                c.ExecuteNonQuery()
            End Using
        End Sub
    End Class

    Public NotInheritable Class OracleParameter
        Inherits DbParameter
        Private _name As String = "", _sourceColumn As String = ""
        Private _dbType As DbType = DbType.String

        Public Sub New()
        End Sub
        Public Sub New(parameterName As String, value As Object)
            Me.ParameterName = parameterName : Me.Value = value
        End Sub

        Public Overrides Property DbType As DbType
            Get
                Return _dbType
            End Get
            Set(value As DbType)
                _dbType = value
            End Set
        End Property
        Public Overrides Sub ResetDbType()
            _dbType = DbType.String
        End Sub
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String
            Get
                Return _name
            End Get
            Set(value As String)
                _name = If(value, "")
            End Set
        End Property
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String
            Get
                Return _sourceColumn
            End Get
            Set(value As String)
                _sourceColumn = If(value, "")
            End Set
        End Property
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object
    End Class

    Public NotInheritable Class OracleParameterCollection
        Inherits DbParameterCollection
        Private ReadOnly _list As New List(Of OracleParameter)

        Public Overloads Function Add(parameter As OracleParameter) As OracleParameter
            _list.Add(parameter) : Return parameter
        End Function
        Public Overrides Function Add(value As Object) As Integer
            _list.Add(CType(value, OracleParameter)) : Return _list.Count - 1
        End Function
        Public Overrides Sub AddRange(values As Array)
            For Each v In values : Add(v) : Next
        End Sub
        Public Overrides Sub Clear()
            _list.Clear()
        End Sub
        Public Overrides Function Contains(value As Object) As Boolean
            Return _list.Contains(TryCast(value, OracleParameter))
        End Function
        Public Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function
        Public Overrides Sub CopyTo(array As Array, index As Integer)
            CType(_list, ICollection).CopyTo(array, index)
        End Sub
        Public Overrides ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property
        Public Overrides Function GetEnumerator() As IEnumerator
            Return _list.GetEnumerator()
        End Function
        Protected Overrides Function GetParameter(index As Integer) As DbParameter
            Return _list(index)
        End Function
        Protected Overrides Function GetParameter(parameterName As String) As DbParameter
            Return _list(IndexOf(parameterName))
        End Function
        Public Overrides Function IndexOf(value As Object) As Integer
            Return _list.IndexOf(TryCast(value, OracleParameter))
        End Function
        Public Overrides Function IndexOf(parameterName As String) As Integer
            Return _list.FindIndex(Function(p) String.Equals(p.ParameterName.TrimStart(":"c), parameterName.TrimStart(":"c), StringComparison.OrdinalIgnoreCase))
        End Function
        Public Overrides Sub Insert(index As Integer, value As Object)
            _list.Insert(index, CType(value, OracleParameter))
        End Sub
        Public Overrides Sub Remove(value As Object)
            _list.Remove(CType(value, OracleParameter))
        End Sub
        Public Overrides Sub RemoveAt(index As Integer)
            _list.RemoveAt(index)
        End Sub
        Public Overrides Sub RemoveAt(parameterName As String)
            _list.RemoveAt(IndexOf(parameterName))
        End Sub
        Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
            _list(index) = CType(value, OracleParameter)
        End Sub
        Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            _list(IndexOf(parameterName)) = CType(value, OracleParameter)
        End Sub
        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return _list
            End Get
        End Property
    End Class

    Public NotInheritable Class OracleCommand
        Inherits DbCommand
        Private _conn As OracleConnection
        Private _trans As OracleTransaction
        Private ReadOnly _params As New OracleParameterCollection

        Public Sub New()
        End Sub
        Public Sub New(commandText As String)
            Me.CommandText = commandText
        End Sub
        Public Sub New(commandText As String, connection As OracleConnection)
            Me.CommandText = commandText : _conn = connection
        End Sub

        Public Overrides Property CommandText As String = ""
        ''' <summary>
        ''' A new command defaults to 30 seconds here, unlike ODP.NET, where the default of 0 means
        ''' no time limit.
        ''' </summary>
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.None

        Public Shadows Property Connection As OracleConnection
            Get
                Return _conn
            End Get
            Set(value As OracleConnection)
                _conn = value
            End Set
        End Property
        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _conn
            End Get
            Set(value As DbConnection)
                _conn = CType(value, OracleConnection)
            End Set
        End Property
        Public Shadows Property Transaction As OracleTransaction
            Get
                Return _trans
            End Get
            Set(value As OracleTransaction)
                _trans = value
            End Set
        End Property
        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return _trans
            End Get
            Set(value As DbTransaction)
                _trans = CType(value, OracleTransaction)
            End Set
        End Property
        Public Shadows ReadOnly Property Parameters As OracleParameterCollection
            Get
                Return _params
            End Get
        End Property
        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _params
            End Get
        End Property

        ''' <summary>
        ''' Does nothing here, unlike ODP.NET, which asks the server to stop the running command.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub
        Public Overrides Sub Prepare()
        End Sub
        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OracleParameter()
        End Function
        Public Shadows Function CreateParameter() As OracleParameter
            Return New OracleParameter()
        End Function

        ' Builds the SQLite command for one execution: same text, :name parameters, the transaction if it is still open.
        Private Function Build() As SqliteCommand
            If _conn Is Nothing OrElse _conn.State <> ConnectionState.Open Then Throw New InvalidOperationException("Connection must be open for this operation")
            ' Only plain SQL text runs here; ODP.NET also runs stored procedures through
            ' CommandType.StoredProcedure.
            If CommandType <> CommandType.Text Then Throw New NotSupportedException("CommandType " & CommandType.ToString())
            Dim c As New SqliteCommand(CommandText, _conn.Inner)
            If _trans IsNot Nothing AndAlso _trans.Inner.Connection IsNot Nothing Then c.Transaction = _trans.Inner
            c.CommandTimeout = CommandTimeout
            ' Parameters are always bound by name here, unlike ODP.NET, where BindByName is false
            ' by default and parameters bind by position. Direction, DbType and Size are ignored,
            ' so output and return-value parameters never receive a value as they do in ODP.NET.
            For Each p As OracleParameter In _params
                c.Parameters.Add(New SqliteParameter(":" & p.ParameterName.TrimStart(":"c), If(p.Value, DBNull.Value)))
            Next
            Return c
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Try
                Using c = Build()
                    Return c.ExecuteNonQuery()
                End Using
            Catch ex As SqliteException
                Throw OracleException.From(ex)
            End Try
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Try
                Using c = Build()
                    Return c.ExecuteScalar()
                End Using
            Catch ex As SqliteException
                Throw OracleException.From(ex)
            End Try
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Try
                Return Build().ExecuteReader(behavior)
            Catch ex As SqliteException
                Throw OracleException.From(ex)
            End Try
        End Function
        ''' <summary>
        ''' Returns a plain DbDataReader, unlike ODP.NET, whose ExecuteReader returns an
        ''' OracleDataReader; no OracleDataReader type exists in this stub.
        ''' </summary>
        Public Shadows Function ExecuteReader() As DbDataReader
            Return ExecuteDbDataReader(CommandBehavior.Default)
        End Function
    End Class

    Public NotInheritable Class OracleDataAdapter
        Inherits DbDataAdapter
        ''' <summary>
        ''' Only RowUpdating is exposed here; ODP.NET's adapter also raises a RowUpdated event after
        ''' each row is sent.
        ''' </summary>
        Public Event RowUpdating As EventHandler(Of RowUpdatingEventArgs)

        Public Sub New()
        End Sub
        Public Sub New(selectCommand As OracleCommand)
            Me.SelectCommand = selectCommand
        End Sub
        Public Sub New(selectCommandText As String, selectConnection As OracleConnection)
            SelectCommand = New OracleCommand(selectCommandText, selectConnection)
        End Sub
        Public Sub New(selectCommandText As String, selectConnectionString As String)
            Me.New(selectCommandText, New OracleConnection(selectConnectionString))
        End Sub

        Public Shadows Property SelectCommand As OracleCommand
            Get
                Return CType(MyBase.SelectCommand, OracleCommand)
            End Get
            Set(value As OracleCommand)
                MyBase.SelectCommand = value
            End Set
        End Property
        Public Shadows Property InsertCommand As OracleCommand
            Get
                Return CType(MyBase.InsertCommand, OracleCommand)
            End Get
            Set(value As OracleCommand)
                MyBase.InsertCommand = value
            End Set
        End Property
        Public Shadows Property UpdateCommand As OracleCommand
            Get
                Return CType(MyBase.UpdateCommand, OracleCommand)
            End Get
            Set(value As OracleCommand)
                MyBase.UpdateCommand = value
            End Set
        End Property
        Public Shadows Property DeleteCommand As OracleCommand
            Get
                Return CType(MyBase.DeleteCommand, OracleCommand)
            End Get
            Set(value As OracleCommand)
                MyBase.DeleteCommand = value
            End Set
        End Property

        Protected Overrides Sub OnRowUpdating(value As RowUpdatingEventArgs)
            RaiseEvent RowUpdating(Me, value)
        End Sub
    End Class

    Public NotInheritable Class OracleCommandBuilder
        Inherits DbCommandBuilder

        Public Sub New()
            QuotePrefix = """" : QuoteSuffix = """"
        End Sub
        Public Sub New(adapter As OracleDataAdapter)
            Me.New()
            DataAdapter = adapter
        End Sub

        Public Shadows Function GetUpdateCommand(useColumnsForParameterNames As Boolean) As OracleCommand
            Return CType(MyBase.GetUpdateCommand(useColumnsForParameterNames), OracleCommand)
        End Function
        Public Shadows Function GetUpdateCommand() As OracleCommand
            Return CType(MyBase.GetUpdateCommand(), OracleCommand)
        End Function

        ''' <summary>
        ''' Does nothing here, so generated parameters keep their default type, unlike ODP.NET,
        ''' which sets each parameter's type from the column's schema information.
        ''' </summary>
        Protected Overrides Sub ApplyParameterInfo(parameter As DbParameter, row As DataRow, statementType As StatementType, whereClause As Boolean)
        End Sub
        Protected Overrides Function GetParameterName(parameterOrdinal As Integer) As String
            Return "p" & parameterOrdinal.ToString()
        End Function
        Protected Overrides Function GetParameterName(parameterName As String) As String
            Return parameterName
        End Function
        Protected Overrides Function GetParameterPlaceholder(parameterOrdinal As Integer) As String
            Return ":p" & parameterOrdinal.ToString()
        End Function
        Protected Overrides Sub SetRowUpdatingHandler(adapter As DbDataAdapter)
            Dim a As OracleDataAdapter = CType(adapter, OracleDataAdapter)
            If adapter Is DataAdapter Then
                AddHandler a.RowUpdating, AddressOf OnRowUpdating
            Else
                RemoveHandler a.RowUpdating, AddressOf OnRowUpdating
            End If
        End Sub
        Private Sub OnRowUpdating(sender As Object, e As RowUpdatingEventArgs)
            RowUpdatingHandler(e)
        End Sub
    End Class
End Namespace
