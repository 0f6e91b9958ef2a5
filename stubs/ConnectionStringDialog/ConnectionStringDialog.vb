' Stand-in for System.Data.Common.ConnectionStringDialog (DBConnectionStringDialog, ConnectionEditorBase,
' ConnectionType and the custom editors FireBirdCnnStrEditor, MySQLCnnStrEditor): a WinForms dialog that
' builds a connection string of the chosen type from its fields and can test it by opening a connection.
Namespace Global.System.Data.Common.ConnectionStringDialog

    ''' <summary>The kinds of connection string the dialog builds; -1 uses CustomEditorControl.</summary>
    Public Enum ConnectionType
        Custom = -1
        SqlServer = 0
        SqlServer2000 = 1
        Oracle = 2
        OleDb = 3
        OracleMsdaora = 4
        MySql = 6
    End Enum

    ''' <summary>Edits a connection string as one text box per key; keys it does not show are kept.</summary>
    Public Class ConnectionEditorBase
        Inherits UserControl
        Private ReadOnly _boxes As New Dictionary(Of String, TextBox)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly _grid As New TableLayoutPanel With {.ColumnCount = 2, .Dock = DockStyle.Fill}
        Private _extra As New DbConnectionStringBuilder
        ''' <summary>Assembly-qualified name of the connection class used to test the string.</summary>
        Public Property ConnectionClass As String = ""
        Public Event ConnectionStringChanged As EventHandler

        Public Sub New()
            Me.New("", "Data Source", "User ID", "Password")
        End Sub
        Public Sub New(connectionClass As String, ParamArray keys As String())
            Me.ConnectionClass = connectionClass
            _grid.ColumnStyles.Add(New ColumnStyle(SizeType.AutoSize))
            _grid.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
            For Each k In keys
                _grid.RowStyles.Add(New RowStyle(SizeType.Absolute, 28))
                Dim tb As New TextBox With {.Width = 260, .Dock = DockStyle.Fill}
                If k.IndexOf("Password", StringComparison.OrdinalIgnoreCase) >= 0 OrElse k.Equals("Pwd", StringComparison.OrdinalIgnoreCase) Then tb.UseSystemPasswordChar = True
                AddHandler tb.TextChanged, Sub() RaiseEvent ConnectionStringChanged(Me, EventArgs.Empty)
                _grid.Controls.Add(New Label With {.Text = k & ":", .AutoSize = True, .Anchor = AnchorStyles.Left})
                _grid.Controls.Add(tb)
                _boxes(k) = tb
            Next
            Controls.Add(_grid)
            Size = New Size(380, 28 * keys.Length + 6)
        End Sub

        Public Overridable Property ConnectionString As String
            Get
                Dim b As New DbConnectionStringBuilder
                For Each k As String In _extra.Keys
                    If Not _boxes.ContainsKey(k) Then b(k) = _extra(k)
                Next
                For Each kv In _boxes
                    If kv.Value.Text.Trim() <> "" Then b(kv.Key) = kv.Value.Text.Trim()
                Next
                Return b.ConnectionString
            End Get
            Set(value As String)
                _extra = New DbConnectionStringBuilder
                Try
                    _extra.ConnectionString = If(value, "").Replace(vbCr, "").Replace(vbLf, "")
                Catch ex As ArgumentException
                    _extra = New DbConnectionStringBuilder
                End Try
                For Each kv In _boxes
                    Dim v As Object = Nothing
                    kv.Value.Text = If(_extra.TryGetValue(kv.Key, v), CStr(v), "")
                Next
            End Set
        End Property

        ''' <summary>Sets a field that is still empty (used for defaults such as the OLE DB provider).</summary>
        Public Sub SetDefault(key As String, value As String)
            If _boxes.ContainsKey(key) AndAlso _boxes(key).Text = "" Then _boxes(key).Text = value
        End Sub

        Friend Shared Function ForType(type As ConnectionType) As ConnectionEditorBase
            Select Case type
                Case ConnectionType.SqlServer, ConnectionType.SqlServer2000
                    Return New ConnectionEditorBase("System.Data.SqlClient.SqlConnection, System.Data", "Data Source", "Initial Catalog", "Integrated Security", "User ID", "Password", "Encrypt")
                Case ConnectionType.Oracle
                    Return New ConnectionEditorBase("Oracle.DataAccess.Client.OracleConnection, Oracle.DataAccess", "Data Source", "User Id", "Password")
                Case ConnectionType.OleDb, ConnectionType.OracleMsdaora
                    Dim e As New ConnectionEditorBase("System.Data.OleDb.OleDbConnection, System.Data", "Provider", "Data Source", "User ID", "Password")
                    If type = ConnectionType.OracleMsdaora Then e.SetDefault("Provider", "MSDAORA")
                    Return e
                Case ConnectionType.MySql
                    Return New ConnectionEditorBase("MySql.Data.MySqlClient.MySqlConnection, MySql.Data", "Server", "Port", "Database", "Uid", "Pwd", "SslMode")
                Case Else
                    Return New ConnectionEditorBase("")
            End Select
        End Function
    End Class

    ''' <summary>Shows a dialog that builds (and optionally tests) a connection string of ConnectionType.</summary>
    Public Class DBConnectionStringDialog
        Inherits ComponentModel.Component

        Public Property Caption As String = "Connection String"
        Public Property Title As String = ""
        Public Property ConnectionString As String = ""
        Public Property ConnectionType As ConnectionType = ConnectionType.SqlServer
        Public Property AllowAdvancedProperties As Boolean = True
        Public Property AllowTestConnection As Boolean = True
        Public Property UsePreferedSize As Boolean = True
        Public Property DialogStartPosition As FormStartPosition = FormStartPosition.CenterParent
        Public Property CustomEditorControl As ConnectionEditorBase

        Public Function ShowDialog() As DialogResult
            Return ShowDialog(Nothing)
        End Function

        Public Function ShowDialog(owner As IWin32Window) As DialogResult
            Dim editor As ConnectionEditorBase = If(ConnectionType = ConnectionType.Custom AndAlso CustomEditorControl IsNot Nothing, CustomEditorControl, ConnectionEditorBase.ForType(ConnectionType))
            editor.ConnectionString = ConnectionString
            editor.Dock = DockStyle.Top
            Using f As New Form With {.Text = Caption, .StartPosition = DialogStartPosition, .MinimizeBox = False, .MaximizeBox = False, .ShowInTaskbar = False, .Padding = New Padding(8)}
                Dim advanced As New TextBox With {.Multiline = True, .Height = 60, .Dock = DockStyle.Top, .ScrollBars = ScrollBars.Vertical, .Text = editor.ConnectionString, .Visible = AllowAdvancedProperties}
                Dim syncing As Boolean = False
                AddHandler editor.ConnectionStringChanged, Sub()
                                                               If syncing Then Return
                                                               syncing = True : advanced.Text = editor.ConnectionString : syncing = False
                                                           End Sub
                AddHandler advanced.TextChanged, Sub()
                                                     If syncing Then Return
                                                     syncing = True : editor.ConnectionString = advanced.Text : syncing = False
                                                 End Sub
                Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .AutoSize = True}
                Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
                Dim cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
                Dim test As New Button With {.Text = "Test", .Visible = AllowTestConnection}
                AddHandler test.Click, Sub() TestConnection(f, editor.ConnectionClass, editor.ConnectionString)
                buttons.Controls.AddRange(New Control() {cancel, ok, test})
                f.AcceptButton = ok : f.CancelButton = cancel
                f.Controls.Add(advanced)
                f.Controls.Add(editor)
                If Title <> "" Then f.Controls.Add(New Label With {.Text = Title, .Dock = DockStyle.Top, .Height = 28, .Font = New Font(f.Font, FontStyle.Bold)})
                f.Controls.Add(buttons)
                If UsePreferedSize Then
                    ' Just big enough for the editor, the optional parts and the buttons.
                    f.ClientSize = New Size(Math.Max(420, editor.Width + 16), 16 + editor.Height + If(AllowAdvancedProperties, advanced.Height, 0) + If(Title <> "", 28, 0) + buttons.PreferredSize.Height)
                Else
                    f.Size = New Size(520, 380) : advanced.Dock = DockStyle.Fill
                End If
                Try
                    Dim result As DialogResult = f.ShowDialog(owner)
                    If result = DialogResult.OK Then ConnectionString = editor.ConnectionString
                    Return result
                Finally
                    ' The caller's custom editor is reused and must not be disposed with the form.
                    f.Controls.Remove(editor)
                End Try
            End Using
        End Function

        Private Shared Sub TestConnection(owner As Form, connectionClass As String, connectionString As String)
            Try
                Dim t As Type = Type.GetType(connectionClass, True)
                Using cn As IDbConnection = CType(Activator.CreateInstance(t), IDbConnection)
                    cn.ConnectionString = connectionString
                    cn.Open()
                End Using
                MessageBox.Show(owner, "Test connection succeeded.", owner.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                MessageBox.Show(owner, "Test connection failed: " & ex.Message, owner.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub
    End Class
End Namespace
