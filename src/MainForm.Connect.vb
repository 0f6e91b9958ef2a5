Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Raised to end the program. ExitMe is attached to it when the form loads.
    ''' </summary>
    Public Event ExitApplication As ExitApplicationEventHandler

    ''' <summary>
    ''' Full path of the log file LogWriter wrote last.
    ''' </summary>
    Public LogFilePath As String = ""

    ''' <summary>
    ''' The connection string ConnectDatabase opened last, so a second call with the same string
    ''' keeps the open connection and any transaction begun on it.
    ''' </summary>
    Private _OpenedConnectionString As String = ""

    ''' <summary>
    ''' The application (archive) the user works in. The document list of AppDb follows it.
    ''' </summary>
    Public Property ApplicationId As Integer
        Get
            Return _ApplicationId
        End Get
        Set(ByVal value As Integer)
            _ApplicationId = value
            If AppDb IsNot Nothing Then AppDb.ApplicationId = value
        End Set
    End Property

    Public Property ApplicationName As String
        Get
            Return _ApplicationName
        End Get
        Set(ByVal value As String)
            _ApplicationName = value
        End Set
    End Property

    ''' <summary>
    ''' The active connection string.
    ''' </summary>
    Public Property ConnectionString As String
        Get
            Return _ConnectionString
        End Get
        Set(ByVal value As String)
            _ConnectionString = value
        End Set
    End Property

    ''' <summary>
    ''' Opens the connection of the current _ConnectionType with the given string ("" means the
    ''' current _ConnectionString). The connection stays open for the grids and transactions; the
    ''' commit, rollback and transaction buttons close it again.
    ''' </summary>
    Public Sub ConnectDatabase(ByVal connectionString As String)
        If connectionString = "" Then connectionString = _ConnectionString
        If connectionString = "" Then Exit Sub
        Select Case _ConnectionType
            Case DataTabControl.DbMode.IsSqlClient
                If _SqlClient IsNot Nothing AndAlso _SqlClient.State = ConnectionState.Open AndAlso _OpenedConnectionString = connectionString Then Exit Sub
                If _SqlClient IsNot Nothing AndAlso _SqlClient.State = ConnectionState.Open Then _SqlClient.Close()
                _SqlClient = New SqlClient.SqlConnection(connectionString)
                _SqlClient.Open()
            Case DataTabControl.DbMode.IsOracle
                If _OracleClient IsNot Nothing AndAlso _OracleClient.State = ConnectionState.Open AndAlso _OpenedConnectionString = connectionString Then Exit Sub
                If _OracleClient IsNot Nothing AndAlso _OracleClient.State = ConnectionState.Open Then _OracleClient.Close()
                _OracleClient = New Oracle.DataAccess.Client.OracleConnection(connectionString)
                _OracleClient.Open()
            Case DataTabControl.DbMode.IsOleDb
                If _OleClient IsNot Nothing AndAlso _OleClient.State = ConnectionState.Open AndAlso _OpenedConnectionString = connectionString Then Exit Sub
                If _OleClient IsNot Nothing AndAlso _OleClient.State = ConnectionState.Open Then _OleClient.Close()
                _OleClient = New OleDb.OleDbConnection(connectionString)
                _OleClient.Open()
            Case DataTabControl.DbMode.IsMySql
                If _MySqlClient IsNot Nothing AndAlso _MySqlClient.State = ConnectionState.Open AndAlso _OpenedConnectionString = connectionString Then Exit Sub
                If _MySqlClient IsNot Nothing AndAlso _MySqlClient.State = ConnectionState.Open Then _MySqlClient.Close()
                _MySqlClient = New MySql.Data.MySqlClient.MySqlConnection(connectionString)
                _MySqlClient.Open()
        End Select
        _OpenedConnectionString = connectionString
    End Sub

    ''' <summary>
    ''' True when a connection to the repository database (SQL Server) can be opened with the
    ''' given string.
    ''' </summary>
    Public Function CheckDbConnection(ByVal connectionString As String) As Boolean
        Try
            Using conn As New SqlClient.SqlConnection(connectionString)
                conn.Open()
                Return conn.State = ConnectionState.Open
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The variable form of the snippet ExecuteSequential stopped at was confirmed with Enter. Its
    ''' variables are filled in with the values entered (as quoted literals, quotes doubled; an empty
    ''' value gives NULL) and the sequential run goes on from that snippet.
    ''' </summary>
    Private Sub CustomFormEnterPressed(ByVal sender As Object, ByVal e As VariableFormDesigner.MoveYourControls.VariableValuesEventArgs)
        Dim i As Integer = ScriptsOnForm.FindStringExact(_CurrentExecutedSnippet)
        If i < 0 Or i >= SqlCommandList.Count Then Exit Sub
        Dim Sql As String = SqlCommandList(i).ToString
        For Each Value As KeyValuePair(Of String, String) In e.Values
            Dim Literal As String = If(Value.Value = "", "NULL", "'" & Value.Value.Replace("'", "''") & "'")
            Sql = System.Text.RegularExpressions.Regex.Replace(Sql, "(?<![\w@:$#])" & System.Text.RegularExpressions.Regex.Escape(Value.Key) & "(?!\w)", Literal.Replace("$", "$$"), System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        Next
        ' With its form answered, the snippet runs like one without a form.
        SqlCommandList(i) = Sql
        SqlForm(i) = ""
        ExecuteSequential()
    End Sub

    ''' <summary>
    ''' The variable form's Query button: goes on like Enter.
    ''' </summary>
    Private Sub CustomFormQueryPressed(ByVal sender As Object, ByVal e As VariableFormDesigner.MoveYourControls.VariableValuesEventArgs)
        CustomFormEnterPressed(sender, e)
    End Sub

    Private Sub ExitMe()
        ExitApplicationNow = True
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Closing the window only minimises it to the tray, without hiding it: the tray icon brings
    ''' it back from the minimised state (NotifyIcon1_MouseClick). Only the tray
    ''' menu's Exit (which sets ExitApplicationNow first) ends the program. Application.Exit and
    ''' Windows shutting down are not held up; the tray icon is removed before the program ends.
    ''' </summary>
    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If ExitApplicationNow Or e.CloseReason <> CloseReason.UserClosing Then
            NotifyIcon1.Visible = False
            Exit Sub
        End If
        e.Cancel = True
        Me.WindowState = FormWindowState.Minimized
        NotifyIcon1.Visible = True
    End Sub

End Class
