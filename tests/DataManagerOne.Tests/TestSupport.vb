
''' <summary>
''' Hosts the SQL Server stand-in in-process on a free port of this machine and points the
''' program's repository setting at a fresh "Tellano" database created from src/Tellano.sql.
''' </summary>
Public Module TestDatabase
    Private _server As SqlServerStandIn.TdsServer
    Friend _folder As String

    Public ReadOnly Property Schema As String
        Get
            Dim dir = Path.GetDirectoryName(GetType(TestDatabase).Assembly.Location)
            While Not File.Exists(Path.Combine(dir, "src", "Tellano.sql"))
                dir = Path.GetDirectoryName(dir)
            End While
            Return Path.Combine(dir, "src", "Tellano.sql")
        End Get
    End Property

    ''' <summary>Creates a new database from the schema and makes it the program's repository.</summary>
    Public Function Fresh() As String
        If _server Is Nothing Then
            _folder = Path.Combine(Path.GetTempPath(), "dmo-tests-" & Guid.NewGuid.ToString("N"))
            Directory.CreateDirectory(_folder)
            _server = New SqlServerStandIn.TdsServer(0, _folder)
            _server.Start()
        End If
        Dim db = "Tellano" & Guid.NewGuid.ToString("N").Substring(0, 8)
        _server.Init(db, Schema)
        Dim cs = "Data Source=127.0.0.1," & _server.Port & ";Initial Catalog=" & db & ";User ID=sa;Password=sa;Encrypt=False"
        DataManagerOne.My.MySettings.Default("TellanoConnectionString1") = cs
        Return cs
    End Function

    Public Function Scalar(sql As String, ParamArray values() As Object) As Object
        Using cn As New SqlConnection(DataManagerOne.My.MySettings.Default.TellanoConnectionString1), cmd As New SqlCommand(sql, cn)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function
End Module

''' <summary>
''' Answers the program's modal dialogs and message boxes while a test runs: each open modal form
''' is handed to Answer, which may fill it in or set its DialogResult (left alone, a message box
''' gets OK and a form is closed); each one's title and text are recorded in Seen.
''' </summary>
Public Class DialogAnswerer
    Implements IDisposable
    Public ReadOnly Seen As New List(Of String)
    Public Answer As Func(Of Form, Boolean) = Function(f) True
    Private WithEvents _timer As New Timer With {.Interval = 150}
    Private ReadOnly _answered As New HashSet(Of Form)

    Public Sub New()
        _timer.Start()
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs) Handles _timer.Tick
        _answered.RemoveWhere(Function(f) Not f.Visible)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse Not f.Visible OrElse Not _answered.Add(f) Then Continue For
            Dim field = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Seen.Add(f.Text & "|" & If(field Is Nothing, f.GetType().Name, CStr(field.GetValue(f))))
            ' Answered after this tick, so that dialogs the answer opens get their own ticks.
            f.BeginInvoke(Sub() Handle(f))
        Next
    End Sub

    Private Sub Handle(f As Form)
        ' A dialog shown again keeps the result of its last showing.
        Dim before = f.DialogResult
        If Not Answer(f) Then
            _answered.Remove(f)
        ElseIf f.Visible AndAlso f.DialogResult = before Then
            If f.GetType().Name = "MessageBoxForm" Then f.DialogResult = DialogResult.OK Else f.Close()
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Stop()
    End Sub
End Class

''' <summary>
''' Starts the program's main window (the default instance, as My.Application does) on a fresh
''' repository: Form1_Load runs, the licence manager is closed (it refuses) and the password check
''' is answered with the user's password.
''' </summary>
Public Module TestProgram
    Public Property Password As String = "password"

    Public Function Start(Optional language As Integer = 1, Optional fresh As Boolean = True, Optional answers As DialogAnswerer = Nothing, Optional firstStart As Boolean = False, Optional minimized As Boolean = False) As MainForm
        If fresh Then TestDatabase.Fresh()
        With DataManagerOne.My.MySettings.Default
            .Language = language : .FirstStart = firstStart : .StartMinimized = minimized
        End With
        ' A new start begins without the forms that earlier tests left open.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        DataManagerOne.My.MyProject.Forms.MainForm = Nothing
        ' A test's own answerer is the only one: a second one could close its dialogs before it sees them.
        Using own As DialogAnswerer = If(answers Is Nothing, New DialogAnswerer With {.Answer = AddressOf AnswerStart}, Nothing)
            Dim main = DataManagerOne.My.MyProject.Forms.MainForm
            Try
                main.Show()
            Catch ex As ObjectDisposedException When main.IsDisposed
                ' The program ended during Form1_Load (Application.Exit).
            End Try
            Application.DoEvents()
            Return main
        End Using
    End Function

    ''' <summary>Lets the window system catch up until the condition holds (at most 5 s).</summary>
    Public Function WaitFor(condition As Func(Of Boolean)) As Boolean
        Dim limit = Date.Now.AddSeconds(5)
        While Not condition() AndAlso Date.Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
        Return condition()
    End Function

    Public Function AnswerStart(f As Form) As Boolean
        Dim check = TryCast(f, FormPasswordCheck)
        If check IsNot Nothing Then
            check.Password.Text = Password
            check.CheckPassword.PerformClick()
        End If
        Return True
    End Function
End Module
