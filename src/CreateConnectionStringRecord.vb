' Form that builds, tests and stores one database connection record made of a name, an
' environment, a provider and a connection string. The caller sets ConnectionName,
' ConnectionString and EnvironmentId, and then sets IsEditMode, whose setter copies those values
' into the controls. The user edits the string, picks a provider and presses the test button. That
' opens a late-bound connection of that provider and, on success, records the opened string as the
' checked string and shows the Grün indicator. Saving requires an environment and the Grün
' indicator, and hands the checked string to MainForm as a new or changed connection. Closing
' passes a string back to MainForm.ConnectionString.
#Region "Imports"
Imports System.Windows.Forms

#End Region

Public Class CreateConnectionStringRecord

#Region "Declarations"
    Private daConn As TellanoDataSetTableAdapters.ConnectionSetTableAdapter
    Private dsConn As TellanoDataSet.ConnectionSetDataTable

#Region "Private Types"
    ''' <summary>
    ''' Working string. It follows every edit of boxConnectionString through its TextChanged
    ''' handler, and FormatConnectionString rewrites it during a test.
    ''' </summary>
    Private _ConnectionString As String
    Private _ConnectionName As String
    Private _ConnectionId As Integer
    ''' <summary>
    ''' Environment id 1 to 5, one above the list index; see
    ''' listConnectionEnvironment_SelectedIndexChanged.
    ''' </summary>
    Private _Environment As Integer
    Private _EnvironmentName As String
    ''' <summary>
    ''' Holds the provider list index as text after a selection change. Saving replaces it with a
    ''' token such as SQLSERVER, and only the token form is passed on.
    ''' </summary>
    Private _ConnectionProvider As String
    Private _ConnectionProviderName As String
    ''' <summary>
    ''' Last string that opened successfully, Nothing until a test passes. Saving and the
    ''' ConnectionString getter use this, not the working string.
    ''' </summary>
    Private _ConnectionProviderCheckedString As String
    ''' <summary>
    ''' Declared as Object so one late-bound variable can hold whichever provider's connection class
    ''' the test creates; ConnectionString and Open are resolved at run time.
    ''' </summary>
    Private _CheckConnection As Object
    ''' <summary>
    ''' On save, chooses between adding a new connection and changing the one identified by
    ''' _ConnectionId.
    ''' </summary>
    Private _EditMode As Boolean = False
#End Region

#Region "Enumerationen"
    ''' <summary>
    ''' Selects which indicator SetAmpel shows: Gelb while untested, Rot after a failed test, Grün
    ''' after a passed one.
    ''' </summary>
    Enum AmpelFarbe
        Rot
        Gelb
        Grün
    End Enum

    ''' <summary>
    ''' Values 0 to 3 are compared with listConnectionProvider.SelectedIndex, so the list's item
    ''' order must match this order.
    ''' </summary>
    Enum DatenbankProviderTyp
        MSSQL
        Oracle
        OleDb
        MySql
    End Enum

#End Region

    ''' <summary>
    ''' Starts untested, then fills the captions and the five environment entries from the localized
    ''' text table. The entry order gives the index mapping used in
    ''' listConnectionEnvironment_SelectedIndexChanged.
    ''' </summary>
    Private Sub CreateConnectionStringRecord_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetAmpel(AmpelFarbe.Gelb)
        Me.Text = MainForm.AppDb.GetText(MainForm.MainLanguage, 23)
        Label1.Text = MainForm.AppDb.GetText(MainForm.MainLanguage, 24)
        Label2.Text = MainForm.AppDb.GetText(MainForm.MainLanguage, 25)
        Label3.Text = MainForm.AppDb.GetText(MainForm.MainLanguage, 26)
        ShowOleDbWizard.Text = MainForm.AppDb.GetText(MainForm.MainLanguage, 27)
        btnTestConnection.Text = MainForm.AppDb.GetText(MainForm.MainLanguage, 28)
        SaveConnection.Text = MainForm.AppDb.GetText(MainForm.MainLanguage, 29)
        chkStatus.Text = MainForm.AppDb.GetText(MainForm.MainLanguage, 30)
        listConnectionEnvironment.Items.Clear()
        listConnectionEnvironment.Items.Add(MainForm.AppDb.GetText(MainForm.MainLanguage, 31))
        listConnectionEnvironment.Items.Add(MainForm.AppDb.GetText(MainForm.MainLanguage, 32))
        listConnectionEnvironment.Items.Add(MainForm.AppDb.GetText(MainForm.MainLanguage, 33))
        listConnectionEnvironment.Items.Add(MainForm.AppDb.GetText(MainForm.MainLanguage, 34))
        listConnectionEnvironment.Items.Add(MainForm.AppDb.GetText(MainForm.MainLanguage, 35))
    End Sub
    ''' <summary>
    ''' Runs on every close, including the one after saving. If no test passed, or the text changed
    ''' since the last passing test, the user is asked whether MainForm should still get the
    ''' untested string; otherwise MainForm gets the checked string. An unset checked string
    ''' compares equal to the empty string in VB, so it counts as untested.
    ''' </summary>
    Private Sub CreateConnectionStringRecord_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If _ConnectionProviderCheckedString <> _ConnectionString Or _ConnectionProviderCheckedString = "" Then
            If MsgBox(MainForm.AppDb.GetText(MainForm.MainLanguage, 5077), vbYesNo, MainForm.AppDb.GetText(MainForm.MainLanguage, 5078)) = vbYes Then
                MainForm.ConnectionString = _ConnectionString
            End If
        Else
            MainForm.ConnectionString = _ConnectionProviderCheckedString
        End If
    End Sub

#End Region

#Region "Readonly Properties"
    ''' <summary>
    ''' Must be set after ConnectionName, ConnectionString and EnvironmentId, because the setter
    ''' immediately copies those fields into the controls.
    ''' </summary>
    Public WriteOnly Property IsEditMode() As Boolean
        Set(ByVal value As Boolean)
            _EditMode = value
            UpdateFields()
        End Set
    End Property
    Public WriteOnly Property ConnectionId() As Integer
        Set(ByVal value As Integer)
            _ConnectionId = value
        End Set
    End Property
#End Region

#Region "Get & Set"
    ''' <summary>
    ''' Asymmetric: the setter feeds the working string, while the getter returns only the last
    ''' tested string, so reading it before a passing test yields Nothing.
    ''' </summary>
    Public Property ConnectionString() As String
        Get
            Return _ConnectionProviderCheckedString
        End Get
        Set(ByVal value As String)
            _ConnectionString = value
        End Set
    End Property
    Public Property ConnectionName() As String
        Get
            Return _ConnectionName
        End Get
        Set(ByVal value As String)
            _ConnectionName = value
        End Set
    End Property
    Public Property EnvironmentName() As String
        Get
            Return _EnvironmentName
        End Get
        Set(ByVal value As String)
            _EnvironmentName = value
        End Set
    End Property
    Public Property EnvironmentId() As Integer
        Get
            Return _Environment
        End Get
        Set(ByVal value As Integer)
            _Environment = value
        End Set
    End Property
    Public ReadOnly Property ConnectionProvider() As String
        Get
            Return _ConnectionProviderName
        End Get
    End Property
    Public ReadOnly Property ConnectionProviderCheckedString() As String
        Get
            Return _ConnectionProviderCheckedString
        End Get
    End Property
    ''' <summary>
    ''' Read from the checkbox at call time; nothing in this form stores it.
    ''' </summary>
    Public ReadOnly Property ConnectionActive() As Boolean
        Get
            Return chkStatus.Checked
        End Get
    End Property
#End Region

#Region "Procedures & Functions"
    ''' <summary>
    ''' Sets the ConnectionString Check Feedback 
    ''' </summary>
    Private Sub SetAmpel(ByVal Farbe As AmpelFarbe)
        ' Exactly one of the three indicator controls is visible after each call.
        ' SaveConnection_Click later reads Ampel_Gruen.Visible as the test-passed flag.
        Select Case Farbe
            Case AmpelFarbe.Rot
                Ampel_Rot.Visible = True
                Ampel_Gelb.Visible = False
                Ampel_Gruen.Visible = False
            Case AmpelFarbe.Gelb
                Ampel_Rot.Visible = False
                Ampel_Gelb.Visible = True
                Ampel_Gruen.Visible = False
            Case AmpelFarbe.Grün
                Ampel_Rot.Visible = False
                Ampel_Gelb.Visible = False
                Ampel_Gruen.Visible = True
        End Select
    End Sub
    ''' <summary>
    ''' The string returned by OleDbConnString.EditConnectionString replaces the working string and
    ''' is shown in the box, which also fires TextChanged with the same value.
    ''' </summary>
    Private Sub boxConnectionString_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles boxConnectionString.DoubleClick
        _ConnectionString = OleDbConnString.EditConnectionString(Me, _ConnectionString)
        boxConnectionString.Text = _ConnectionString
    End Sub
    Private Sub boxConnectionString_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles boxConnectionString.TextChanged
        _ConnectionString = boxConnectionString.Text
    End Sub
    ''' <summary>
    ''' Setting SelectedIndex fires listConnectionEnvironment_SelectedIndexChanged, which recomputes
    ''' the id and name. EnvironmentId 3 selects index 2, and an id of 0 gives index -1 and clears
    ''' the selection.
    ''' </summary>
    Private Sub UpdateFields()
        listConnectionEnvironment.SelectedIndex = _Environment - 1
        txtConnectionName.Text = _ConnectionName
        boxConnectionString.Text = _ConnectionString
    End Sub
    ''' <summary>
    ''' Maps index 0 to 4 onto id 1 to 5 and a fixed name; index 2, for example, gives IIT and 3.
    ''' With no selection (-1) no case matches, so the id stays -1 and the name keeps its old value.
    ''' </summary>
    Private Sub listConnectionEnvironment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listConnectionEnvironment.SelectedIndexChanged
        _Environment = listConnectionEnvironment.SelectedIndex
        Select Case listConnectionEnvironment.SelectedIndex
            Case 0
                _EnvironmentName = "PROD"
                _Environment = 1
            Case 1
                _EnvironmentName = "UAT"
                _Environment = 2
            Case 2
                _EnvironmentName = "IIT"
                _Environment = 3
            Case 3
                _EnvironmentName = "CIT"
                _Environment = 4
            Case 4
                _EnvironmentName = "DEV"
                _Environment = 5
        End Select
    End Sub

    Private Sub listConnectionProvider_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listConnectionProvider.SelectedIndexChanged
        ' SelectedIndex is an Integer stored into a String field, so the field holds text such as
        ' 2 until saving replaces it.
        _ConnectionProvider = listConnectionProvider.SelectedIndex
        ' A test passed for another provider does not count for this one.
        SetAmpel(AmpelFarbe.Gelb)
        Select Case listConnectionProvider.SelectedIndex
            Case DatenbankProviderTyp.MSSQL
                _ConnectionProviderName = "Microsoft SQL Server Datenbank (TCP/IP)"
            Case DatenbankProviderTyp.Oracle
                _ConnectionProviderName = "Oracle Datenbank Server (TCP/IP)"
            Case DatenbankProviderTyp.OleDb
                _ConnectionProviderName = "Object Linking and Embedding Database (OleDb)"
            Case DatenbankProviderTyp.MySql
                _ConnectionProviderName = "MySQL Datenbank Server (TCP/IP)"
        End Select
    End Sub

    ''' <summary>
    ''' Setzt um auf die entsprechende SqlClient Connection Objekte
    ''' </summary>
    Public Function FormatConnectionString(ByVal ConnectionString As String, ByVal SelectedTyp As Integer) As String
        ' Only SQL Server (type 0) is changed. Types 1 to 3 leave the working field untouched and
        ' return it, which in the test path equals the argument, and any other type copies the
        ' argument. The result is also stored in _ConnectionString.
        Dim DbType As Integer = SelectedTyp
        Select Case DbType
            Case 0 'CreateSqlclinetObjects
                ' A SQLOLEDB provider string is moved to the OleDb provider instead of being
                ' stripped. Changing the list selection resets the indicator to Gelb and renames
                ' the provider.
                If InStr(ConnectionString, "Provider=SQLOLEDB.1;") > 0 Then
                    listConnectionProvider.SelectedIndex = DatenbankProviderTyp.OleDb
                    _ConnectionString = ConnectionString
                    Return _ConnectionString
                End If
                ' Removes only the exact texts, so Provider=SQLNCLI11.1;Data Source=x; becomes
                ' Data Source=x;.
                _ConnectionString = Replace(ConnectionString, "Provider=SQLNCLI11.1;", "")
                _ConnectionString = Replace(_ConnectionString, "Server SPN=", "")
            Case 1 'CreateOracleClinetObjects
            Case 2 'CreateOleDbClinetObjects
            Case 3 'CreateMysqlClinetObjects
            Case Else
                _ConnectionString = ConnectionString
        End Select
        Return _ConnectionString
    End Function

    Private Sub ShowOleDbWizard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowOleDbWizard.Click
        ConnectionStringBuilder.Show()
    End Sub

    Private Sub txtConnectionName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtConnectionName.TextChanged
        _ConnectionName = txtConnectionName.Text
    End Sub

    ''' <summary>
    ''' Builds a connection for the selected provider, formats the working string for it and opens
    ''' it. A failure shows the message and sets Rot; a success records the string and sets Grün.
    ''' </summary>
    Private Sub btnTestConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestConnection.Click
        Try
            Select Case listConnectionProvider.SelectedIndex
                Case DatenbankProviderTyp.MSSQL
                    _CheckConnection = New System.Data.SqlClient.SqlConnection
                Case DatenbankProviderTyp.Oracle
                    _CheckConnection = New Oracle.DataAccess.Client.OracleConnection
                Case DatenbankProviderTyp.OleDb
                    _CheckConnection = New System.Data.OleDb.OleDbConnection
                Case DatenbankProviderTyp.MySql
                    _CheckConnection = New MySql.Data.MySqlClient.MySqlConnection
                ' No provider selected: nothing is tested and the indicator stays as it is.
                Case Else
                    Exit Sub
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Provider Error:" & _ConnectionProviderName)
        End Try
        ' A Nothing working string compares equal to the empty string, so the trimmed box text is
        ' used if the box has any.
        If _ConnectionString = "" And boxConnectionString.Text <> "" Then
            _ConnectionString = boxConnectionString.Text.Trim
        End If
        ' Still Nothing here only when the box was empty too.
        If IsNothing(_ConnectionString) Then
            Exit Sub
        End If
        Select Case listConnectionProvider.SelectedIndex
            Case DatenbankProviderTyp.MSSQL
                Try
                    ' Each branch follows the same order: format, assign to the late-bound
                    ' connection, open. The first exception ends the test with Rot.
                    _ConnectionString = FormatConnectionString(_ConnectionString, 0).ToString
                    _CheckConnection.ConnectionString = _ConnectionString
                    _CheckConnection.Open()
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "String Error:" & _ConnectionProviderName)
                    SetAmpel(AmpelFarbe.Rot)
                    Exit Sub
                End Try
            Case DatenbankProviderTyp.Oracle
                Try
                    _ConnectionString = FormatConnectionString(_ConnectionString, 1).ToString
                    _CheckConnection.ConnectionString = _ConnectionString
                    _CheckConnection.Open()
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "String Error:" & _ConnectionProviderName)
                    SetAmpel(AmpelFarbe.Rot)
                    Exit Sub
                End Try
            Case DatenbankProviderTyp.OleDb
                Try
                    _ConnectionString = FormatConnectionString(_ConnectionString, 2).ToString
                    _CheckConnection.ConnectionString = _ConnectionString
                    _CheckConnection.Open()
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "String Error:" & _ConnectionProviderName)
                    SetAmpel(AmpelFarbe.Rot)
                    Exit Sub
                End Try
            Case DatenbankProviderTyp.MySql
                Try
                    _ConnectionString = FormatConnectionString(_ConnectionString, 3).ToString
                    _CheckConnection.ConnectionString = _ConnectionString
                    _CheckConnection.Open()
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "String Error:" & _ConnectionProviderName)
                    SetAmpel(AmpelFarbe.Rot)
                    Exit Sub
                End Try
            Case Else
        End Select

        ' The string recorded as tested is the one that was opened, as entered and formatted. The
        ' box is updated to show it.
        _ConnectionProviderCheckedString = _ConnectionString
        ' Setting the box fires TextChanged with the same text, so the working and checked strings
        ' match and closing will not ask.
        boxConnectionString.Text = _ConnectionString
        SetAmpel(AmpelFarbe.Grün)
    End Sub

    ''' <summary>
    ''' Saves only when an environment is selected and the indicator is Grün. Selecting a provider
    ''' resets it to Gelb, so Grün means a test finished after the latest provider change.
    ''' </summary>
    Private Sub SaveConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveConnection.Click
        ' The provider token and MainForm._ConnectionType are set before the checks below, so they
        ' change even when the save is refused.
        Select Case listConnectionProvider.SelectedIndex
            Case DatenbankProviderTyp.MSSQL
                _ConnectionProvider = "SQLSERVER"
                MainForm._ConnectionType = DataTabControl.DbMode.IsSqlClient
            Case DatenbankProviderTyp.Oracle
                _ConnectionProvider = "ORACLE"
                MainForm._ConnectionType = DataTabControl.DbMode.IsOracle
            Case DatenbankProviderTyp.OleDb
                _ConnectionProvider = "OLEDB"
                MainForm._ConnectionType = DataTabControl.DbMode.IsOleDb
            Case DatenbankProviderTyp.MySql
                _ConnectionProvider = "MYSQL"
                MainForm._ConnectionType = DataTabControl.DbMode.IsMySql
            Case Else
        End Select
        If listConnectionEnvironment.SelectedItem = Nothing Then
            MsgBox(MainForm.AppDb.GetText(MainForm.MainLanguage, 5079), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, MainForm.AppDb.GetText(MainForm.MainLanguage, 5080))
            Return
        End If
        If Ampel_Gruen.Visible = False Then
            MsgBox(MainForm.AppDb.GetText(MainForm.MainLanguage, 5081), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MainForm.AppDb.GetText(MainForm.MainLanguage, 5082))
        Else
            ' Both branches store the checked string, not the box text, so text edited after the
            ' last passing test is not saved.
            If _EditMode = False Then
                'Add New Connection
                MainForm.AddConnectionButton(_ConnectionName, _ConnectionProviderCheckedString, _Environment, _ConnectionProvider)
            Else
                'Change Connection
                Dim appdata As New ApplicationData
                Dim ConnArg As ApplicationData.ConnectionString
                With ConnArg
                    .ConnId = _ConnectionId
                    .ConnectionName = _ConnectionName
                    .ConnectionEnvironment = _Environment
                    .ConnString = _ConnectionProviderCheckedString
                    .ConnectionProvider = _ConnectionProvider
                End With
                ' The changed record goes both to ApplicationData.ChangeDatabaseConnection and to
                ' MainForm.UpdateDatabaseConnection under its id.
                appdata.ChangeDatabaseConnection = ConnArg
                MainForm.UpdateDatabaseConnection(ConnArg.ConnId, ConnArg)
            End If
            ' Closing fires the FormClosing handler, which passes the checked string to
            ' MainForm.ConnectionString when the box still holds it.
            Me.Close()


        End If


    End Sub

#End Region
End Class
