' Runs SQL Server reads and writes against a LogFiles table and builds word lists for
' autocompletion, plus small file, path and date helpers. The log-file functions share one
' module-level SqlConnection. CreateLogFileRecord inserts a row, ListLogFiles returns up to 500
' summary strings, and OpenLogFile returns the content of one chosen or latest row. Each database
' method opens that connection if needed and closes it in Finally, so two calls running at once
' would share the same connection. Exceptions go to LogWriter.WriteRow and are swallowed, so
' callers receive Nothing, an empty string or a partial list instead of an error.
Imports System.Data.SqlClient


Module DatabaseModule

#Region "Variables"

    Private SQLStatement As String
    Private CurrentSQLStatement As String
    Private ErrorMessage As String

    ''' <summary>
    ''' Read once at module initialization; OleConnection and NativeDBConn are both built from this
    ''' same string.
    ''' </summary>
    Public DatabaseConnectionString As String = My.Settings.TellanoConnectionString1.ToString()
    Public OleConnection As SqlConnection = New SqlConnection(DatabaseConnectionString)

    ''' <summary>
    ''' Shared by the log-file functions and the command branch of QueryIntelliSenseWords, which
    ''' open it on demand and close it in their Finally blocks.
    ''' </summary>
    Private NativeDBConn As New SqlConnection(DatabaseConnectionString)
    Private OleDbConn As OleDb.OleDbConnection
    Private MySqlNativeConn As New MySql.Data.MySqlClient.MySqlConnection
    Private OracleConn As New Oracle.DataAccess.Client.OracleConnection

    Enum dbSchema
        ODS_BSG
    End Enum

    Enum DbClientMode
        SqlClient
        Oracle
        OleDb
        MySql
    End Enum

    ''' <summary>
    ''' Values start at 1 rather than the enum default of 0.
    ''' </summary>
    Enum UserInfo
        IsActive = 1
        IsAdmin = 2
        UserName = 3
        HostName = 4
    End Enum

    Enum CheckFeedTimeMode
        Strict
        Late
    End Enum

#End Region

    ''' <summary>
    ''' Returns the LogFileContent of the newest row for UserId, or of the row whose ID equals LogId
    ''' when LogId is non-empty. A Nothing UserId is sent as an empty string.
    ''' </summary>
    Public Function OpenLogFile(ByVal UserId As String, Optional ByRef LogId As String = "") As String
        Dim LogFileCmd As New SqlCommand() ' Creating new SQL Command Object
        Dim LogFileName As String = ""
        Try
            ' APERTURA DELLA CONNESSIONE
            If NativeDBConn.State <> ConnectionState.Open Then NativeDBConn.Open()
            If NativeDBConn.State = ConnectionState.Open Then LogFileCmd.Connection = NativeDBConn

            LogFileCmd.Parameters.AddWithValue("@UserId", If(UserId, ""))
            ' CONTROLLO SE IL PARAMETRO LOGID è VUOTO, SE LO è SIGNIFICA CHE SI VUOLE LEGGERE L'ULTIMO INSERIMENTO
            If LogId = "" Then
                LogFileCmd.CommandText = "SELECT TOP 1 LogFileContent FROM LogFiles WHERE UserId = @UserId order by TimeStamped desc"
            Else
                LogFileCmd.CommandText = "SELECT TOP 1 LogFileContent FROM LogFiles WHERE UserId = @UserId AND ID = @LogId order by TimeStamped desc"
                LogFileCmd.Parameters.AddWithValue("@LogId", LogId)
            End If

            ' Closing NativeDBConn in Finally also ends this reader.
            Dim LogFileRecord = LogFileCmd.ExecuteReader()

            ' TOP 1 allows at most one row; when none matches, the function result stays Nothing.
            While LogFileRecord.Read()
                OpenLogFile = LogFileRecord(0).ToString()
            End While

        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString(), ex.ToString())
            ' NO ACTION REQUIRED EXCEPTION HANDLER
        Finally
            If NativeDBConn.State = ConnectionState.Open Then NativeDBConn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Restituisce tutte le date dei logfile per un determinato utente
    ''' questa funzione restituisce anche gli id di tutti i log File, questo consente di recuperare un log file 
    ''' da visualizzare a piacere.
    ''' </summary>
    ''' <param name="UserId"></param>
    ''' <returns>un ArrayList con tutti i log file dove ogni elemento è una stringa formattata in [TimeStamp]     ||   [UserId]    ||   [LogId]
    ''' per separare TimeStamp, UserId e LogId alcune funzioni chiamanti useranno Split per spezzare l'elemento stringa.</returns>
    ''' <remarks></remarks>
    Public Function ListLogFiles(ByVal UserId As String) As ArrayList
        ' recupero la lista dei log files per l'utente corrente
        Dim cmnd As New SqlCommand() ' Creating new SQL Command Object
        Dim LogFiles As New ArrayList
        Dim SQLStatement As String = ""
        Dim count As Integer

        Try
            ' APERTURA DELLA CONNESSIONE
            If NativeDBConn.State <> ConnectionState.Open Then NativeDBConn.Open()
            If NativeDBConn.State = ConnectionState.Open Then cmnd.Connection = NativeDBConn

            ' Rows come newest first and are capped at 500, so older logs for a busy user are not
            ' listed.
            cmnd.CommandText = "SELECT TOP 500 TimeStamped, UserId, ID FROM LogFiles WHERE UserId = @UserId order by TimeStamped desc"
            cmnd.Parameters.AddWithValue("@UserId", If(UserId, ""))
            Dim blogFile = cmnd.ExecuteReader()
            count = 0
            While blogFile.Read()
                ' A row with UserId "u1" and ID 42 becomes "<timestamp text>   ||   u1   ||   42".
                LogFiles.Add(blogFile(0).ToString() + "   ||   " + blogFile(1).ToString() + "   ||   " + blogFile(2).ToString())
            End While
            ' Reached only on success; after a caught exception the function falls through and
            ' returns Nothing.
            Return LogFiles
        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString(), ex.ToString())
            ' NO ACTION REQUIRED EXCEPTION HANDLER
        Finally
            If NativeDBConn.State = ConnectionState.Open Then NativeDBConn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Inserts one LogFiles row and returns the affected row count converted to a String, normally
    ''' "1", or Nothing when the insert fails.
    ''' </summary>
    Public Function CreateLogFileRecord(ByVal UserId As String, ByVal InstallationPath As String, ByVal TimeStamp As String, ByVal LogFileContent As String, Optional ByVal Environment As String = "UNKNOWN") As String
        Dim cmnd As New SqlCommand() ' Creating new SQL Command Object
        Dim SQLStatement As String = ""
        Dim Environ As String
        Dim ContentFormatted As String
        ContentFormatted = ""
        ' The Environment column receives the caller's value, or this literal when Nothing is passed.
        Environ = If(Environment, "UNDEFINED")
        Try
            ' APERTURA DELLA CONNESSIONE
            If NativeDBConn.State <> ConnectionState.Open Then NativeDBConn.Open()
            If NativeDBConn.State = ConnectionState.Open Then cmnd.Connection = NativeDBConn

            ' EFFETTUO LA CONVERSIONE DELLE QUOTE SINGOLE IN APICI (LA query non lo consente)
            ContentFormatted = Strings.Replace(LogFileContent, "'", "´", Start:=1, Compare:=CompareMethod.Binary)

            cmnd.CommandText = "INSERT INTO LogFiles (UserId, InstallationPath, TimeStamped, LogFileContent, Environment) VALUES (@UserId, @InstallationPath, @TimeStamped, @LogFileContent, @Environment)"

            ' Added first so that Parameters(0) on the next line refers to it; reordering the Add
            ' calls would put the content into a different parameter. Its size is the formatted
            ' content's length.
            cmnd.Parameters.Add("@LogFileContent", Data.SqlDbType.NText, Len(ContentFormatted))
            cmnd.Parameters(0).Value = ContentFormatted.ToString()
            cmnd.Parameters.AddWithValue("@UserId", If(UserId, ""))
            cmnd.Parameters.AddWithValue("@InstallationPath", If(InstallationPath, ""))
            cmnd.Parameters.AddWithValue("@TimeStamped", If(TimeStamp, ""))
            cmnd.Parameters.AddWithValue("@Environment", Environ)
            ' Allows up to 600 seconds for inserting large log contents.
            cmnd.CommandTimeout = 600

            Dim rowsAffected = cmnd.ExecuteNonQuery()
            cmnd.Dispose()
            Return rowsAffected
        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString(), ex.ToString())
            ' NO ACTION REQUIRED EXCEPTION HANDLER
        Finally
            ' CHIUSURA DELLA CONNESSIONE
            If NativeDBConn.State = ConnectionState.Open Then NativeDBConn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Builds a word list chosen by Where: "command" reads dictionary words flagged as commands,
    ''' "table" lists table names and then table.column pairs, and "column" lists bare column names.
    ''' The schema queries run on a separate local connection, which Finally closes too.
    ''' </summary>
    Public Function QueryIntelliSenseWords(ByVal Where As String) As ArrayList
        Dim cmnd As New SqlCommand() ' Creating new SQL Command Object
        Dim DbConnectionString As String = My.Settings.TellanoConnectionString1.ToString()
        Dim Connection As New SqlConnection(DbConnectionString)
        Connection.Open()
        Dim WordsList As New ArrayList

        Dim TablesCommand As SqlCommand
        Dim TablesReader As SqlDataReader
        Dim ColumnsCommand As SqlCommand
        Dim ColumnsReader As SqlDataReader


        Try
            ' APERTURA DELLA CONNESSIONE
            If NativeDBConn.State <> ConnectionState.Open Then NativeDBConn.Open()
            If NativeDBConn.State = ConnectionState.Open Then cmnd.Connection = NativeDBConn
            Select Case LTrim(Where)
                Case "command"
                    cmnd.CommandText = "SELECT IntelliWord FROM IntelliSenseDictionary WHERE IsCommand <> 0 Order By 1 ASC"
                Case "table"
                    ' Only base tables are listed, so views are excluded; DISTINCT collapses a
                    ' table name that exists in several schemas into one entry.
                    TablesCommand = New SqlCommand("SELECT DISTINCT t.table_name as IntelliWord FROM information_schema.columns c INNER JOIN information_schema.tables t ON c.table_name = t.table_name AND c.table_schema = t.table_schema AND t.table_type = 'BASE TABLE' ORDER BY 1", Connection)

                    TablesReader = TablesCommand.ExecuteReader()
                    ' The marker strings sit in the list before each section, so consumers receive
                    ' them as ordinary entries.
                    WordsList.Add("--- TABLES ---")
                    While TablesReader.Read()
                        WordsList.Add(TablesReader("IntelliWord"))
                    End While
                    TablesReader.Close()

                    ' A column Id in table Orders yields "Orders.Id".
                    ColumnsCommand = New SqlCommand("SELECT DISTINCT t.table_name + '.' + c.column_name as IntelliWord FROM information_schema.columns c INNER JOIN information_schema.tables t ON c.table_name = t.table_name AND c.table_schema = t.table_schema AND t.table_type = 'BASE TABLE' ORDER BY 1", Connection)

                    ColumnsReader = ColumnsCommand.ExecuteReader()
                    WordsList.Add("--- COLUMNS ---")
                    While ColumnsReader.Read()
                        WordsList.Add(ColumnsReader("IntelliWord"))
                    End While
                    ColumnsReader.Close()
                    Connection.Close()
                Case "column"
                    ColumnsCommand = New SqlCommand("SELECT DISTINCT c.column_name as IntelliWord FROM information_schema.columns c INNER JOIN information_schema.tables t ON c.table_name = t.table_name AND c.table_schema = t.table_schema AND t.table_type = 'BASE TABLE' ORDER BY 1", Connection)

                    ColumnsReader = ColumnsCommand.ExecuteReader()
                    While ColumnsReader.Read()
                        WordsList.Add(ColumnsReader("IntelliWord"))
                    End While
                    ColumnsReader.Close()
                    Connection.Close()
                Case Else
                    cmnd.CommandText = "SELECT IntelliWord FROM IntelliSenseDictionary Order By 1 ASC"
            End Select
            ' The table and column branches already filled WordsList through Connection inside the
            ' Select, so only the command branch executes cmnd here.
            If Where = "command" Then
                Dim IntelliSenseReader = cmnd.ExecuteReader()
                While IntelliSenseReader.Read()
                    WordsList.Add(IntelliSenseReader("IntelliWord"))
                End While
                IntelliSenseReader.Close()
            End If

        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString(), ex.ToString())
            ' NO ACTION REQUIRED EXCEPTION HANDLER
        Finally
            If NativeDBConn.State = ConnectionState.Open Then NativeDBConn.Close()
            Connection.Close()
        End Try
        ' Returns whatever was collected, including a partial list when an exception stopped the
        ' reads.
        Return WordsList
    End Function

    ''' <summary>
    ''' Returns the whole file as one string, or an empty string if opening or reading fails.
    ''' </summary>
    Public Function GetFileContents(ByVal FullPath As String, Optional ByRef ErrInfo As String = "") As String
        Dim strContents As String
        Dim objReader As System.IO.StreamReader
        Try

            objReader = New System.IO.StreamReader(FullPath)

            strContents = objReader.ReadToEnd()
            objReader.Close()
            Return strContents
        Catch Ex As Exception
            LogWriter.WriteRow(Ex.TargetSite.ToString(), Ex.ToString())
            ' NO ACTION REQUIRED EXCEPTION HANDLER
        End Try
        Return ""
    End Function

    Public Function GetFileByLine(ByVal FullPath As String, Optional ByRef ErrInfo As String = "") As String
        Dim strContents As String
        Dim objReader As System.IO.StreamReader
        Dim line As String
        Try

            objReader = New System.IO.StreamReader(FullPath)
            strContents = ""
            ' The final ReadLine returns Nothing and still appends vbNewLine, so a file holding
            ' lines "a" and "b" yields "a", newline, "b", newline, newline; original line endings
            ' are replaced by vbNewLine.
            Do
                line = objReader.ReadLine()
                strContents = strContents + line & vbNewLine
            Loop Until line Is Nothing
            objReader.Close()
            Return strContents
        Catch Ex As Exception
            LogWriter.WriteRow(Ex.TargetSite.ToString(), Ex.ToString())
            ' NO ACTION REQUIRED EXCEPTION HANDLER
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Overwrites any existing file at FullPath rather than appending; the result becomes True only
    ''' after the writer closes without error.
    ''' </summary>
    Public Function SaveTextToFile(ByVal strData As String, ByVal FullPath As String, Optional ByVal ErrInfo As String = "") As Boolean
        Dim bAns As Boolean = False

        Try
            Dim objReader As New System.IO.StreamWriter(FullPath)
            objReader.Write(strData)
            objReader.Close()
            bAns = True

        Catch Ex As Exception
            LogWriter.WriteRow(Ex.TargetSite.ToString(), Ex.ToString())
            ' NO ACTION REQUIRED EXCEPTION HANDLER
        End Try

        Return bAns
    End Function

    Public Function ApplicationPath() As String
        Try
            ' Returns the base directory of the running application domain; on an exception the
            ' result is Nothing.
            Return AppDomain.CurrentDomain.BaseDirectory
        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString(), ex.ToString())
            ' NO ACTION REQUIRED EXCEPTION HANDLER
        End Try
    End Function

    Public Function LocalNow() As String
        Try
            ' Formats the current local time with the current culture's default pattern.
            Return Now.ToString
        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString(), ex.ToString())
            ' NO ACTION REQUIRED EXCEPTION HANDLER
        End Try
    End Function

    Public Function GetLongDateSQLFormat(ByVal data As Date) As String
        Try
            ' Produces a 24-hour timestamp with milliseconds in year-month-day order, so its text
            ' sorts in time order.
            Return Format(data, "yyyy-MM-dd HH:mm:ss.fff")
        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString(), ex.ToString())
            MessageBox.Show(ex.ToString, "getLongDateSQLFormat Exception", MessageBoxButtons.OK)
            Err.Clear()
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Closes each connection that is not already closed, in the order shown; the first exception
    ''' skips the remaining closes.
    ''' </summary>
    Public Sub CLoseConnections()
        Try
            If NativeDBConn.State <> ConnectionState.Closed Then NativeDBConn.Close()
            If OleDbConn.State <> ConnectionState.Closed Then OleDbConn.Close()
            If MySqlNativeConn.State <> ConnectionState.Closed Then MySqlNativeConn.Close()
            If OracleConn.State <> ConnectionState.Closed Then OracleConn.Close()
        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString(), ex.ToString())
            ' NO ACTION REQUIRED EXCEPTION HANDLER
        End Try
    End Sub

End Module
