' Stand-in for Microsoft SQL Server as System.Data.SqlClient reaches it (TDS 7.4, no TLS): a small TDS server on
' 127.0.0.1 that keeps each database in an SQLite file <data>/<db>.sqlite (Mono.Data.Sqlite) and runs the T-SQL
' this program sends through a plain translation to SQLite (see SqlText.vb). Catalogue views (sys.*,
' information_schema.*) are computed from the SQLite catalogue on demand.
' Start: mono SqlServerStandIn.exe --port <n> --data <folder> [--init <db>=<T-SQL schema script>]
Namespace Global.SqlServerStandIn

    Public Module Program
        Public Sub Main(args As String())
            Dim port = 1433, data = "data", inits As New List(Of String())
            For i = 0 To args.Length - 2
                If args(i) = "--port" Then port = CInt(args(i + 1))
                If args(i) = "--data" Then data = args(i + 1)
                If args(i) = "--init" Then inits.Add(args(i + 1).Split(New Char() {"="c}, 2))
            Next
            Dim srv As New TdsServer(port, data)
            For Each kv In inits : srv.Init(kv(0), kv(1)) : Next
            srv.Start()
            Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & srv.Port & ", data in " & srv.DataFolder)
            Thread.Sleep(Timeout.Infinite)
        End Sub
    End Module

    ''' <summary>The listener; tests may host it in-process (port 0 picks a free port).</summary>
    Public Class TdsServer
        Private _listener As TcpListener, _port As Integer, _stopped As Boolean
        Private ReadOnly _clients As New List(Of TcpClient)
        Private Shared _registered As Boolean
        Public ReadOnly Property DataFolder As String

        Public Sub New(port As Integer, dataFolder As String)
            _port = port : Me.DataFolder = Path.GetFullPath(dataFolder)
            Directory.CreateDirectory(Me.DataFolder)
            SyncLock GetType(TdsServer)
                If Not _registered Then SqliteFunction.RegisterFunction(GetType(DateCollation)) : _registered = True
            End SyncLock
        End Sub

        Public ReadOnly Property Port As Integer
            Get
                If _listener IsNot Nothing Then Return CType(_listener.LocalEndpoint, IPEndPoint).Port
                Return _port
            End Get
        End Property

        Friend Function DbFile(db As String) As String
            For Each f In Directory.GetFiles(DataFolder, "*.sqlite")
                If String.Equals(Path.GetFileNameWithoutExtension(f), db, StringComparison.OrdinalIgnoreCase) Then Return f
            Next
            Return Path.Combine(DataFolder, db & ".sqlite")
        End Function

        ''' <summary>Creates database db from a T-SQL script (GO separates batches) when its file does not exist yet.</summary>
        Public Sub Init(db As String, scriptPath As String)
            Dim f = DbFile(db)
            If File.Exists(f) Then Return
            Dim e As New Engine(Me)
            Try
                e.CreateDb(db) : e.Open(db) : e.Run("BEGIN")
                For Each b In Regex.Split(File.ReadAllText(scriptPath), "^\s*GO\s*;?\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                    e.Batch(b, Nothing, False) : e.W.Take()
                    If e.LastError IsNot Nothing Then Throw New InvalidOperationException("Init " & db & ": " & e.LastError)
                Next
                e.Run("COMMIT") : e.Close()
            Catch
                e.Close() : Engine.DeleteDb(f) : Throw
            End Try
        End Sub

        Public Sub Start()
            ' The listener binds only to the loopback address, so other machines cannot connect.
            ' SQL Server, by contrast, can accept TCP connections on the machine's other network
            ' interfaces.
            _listener = New TcpListener(IPAddress.Loopback, _port)
            _listener.Start()
            Dim t As New Thread(AddressOf AcceptLoop) With {.IsBackground = True}
            t.Start()
        End Sub

        Private Sub AcceptLoop()
            Do While Not _stopped
                Dim c As TcpClient
                Try
                    c = _listener.AcceptTcpClient()
                Catch
                    Return
                End Try
                SyncLock _clients : _clients.Add(c) : End SyncLock
                Dim s As New Session(Me, c)
                Dim t As New Thread(AddressOf s.Run) With {.IsBackground = True}
                t.Start()
            Loop
        End Sub

        Public Sub [Stop]()
            _stopped = True
            If _listener IsNot Nothing Then _listener.Stop()
            SyncLock _clients
                For Each c In _clients
                    Try : c.Close() : Catch : End Try
                Next
                _clients.Clear()
            End SyncLock
        End Sub
    End Class

    ''' <summary>SQL Server-like compare of date/time text (column collation TSDT).</summary>
    <SqliteFunction(Name:="TSDT", FuncType:=FunctionType.Collation)>
    Public Class DateCollation
        Inherits SqliteFunction
        Public Overrides Function Compare(x As String, y As String) As Integer
            Dim a, b As DateTimeOffset
            If DateTimeOffset.TryParse(x, CultureInfo.InvariantCulture, DateTimeStyles.AssumeUniversal, a) AndAlso
               DateTimeOffset.TryParse(y, CultureInfo.InvariantCulture, DateTimeStyles.AssumeUniversal, b) Then Return a.CompareTo(b)
            Return String.CompareOrdinal(x, y)
        End Function
    End Class

    ''' <summary>An error with SQL Server's number, sent as an ERROR token.</summary>
    Friend Class SqlErr
        Inherits Exception
        Public Number As Integer
        Public Sub New(n As Integer, msg As String)
            MyBase.New(msg) : Number = n
        End Sub
    End Class

    ''' <summary>Builds TDS tokens into a buffer.</summary>
    Friend Class Tw
        Public Ms As New MemoryStream
        Public B As New BinaryWriter(Ms)
        Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
        Public Sub U8(v As Integer)
            B.Write(CByte(v And 255))
        End Sub
        Public Sub U16(v As Integer)
            B.Write(CUShort(v And &HFFFF))
        End Sub
        Public Sub I32(v As Integer)
            B.Write(v)
        End Sub
        Public Sub I64(v As Long)
            B.Write(v)
        End Sub
        Public Sub Raw(x() As Byte)
            B.Write(x)
        End Sub
        Public Sub BStr(s As String)
            U8(s.Length) : B.Write(Encoding.Unicode.GetBytes(s))
        End Sub
        Public Sub UsStr(s As String)
            U16(s.Length) : B.Write(Encoding.Unicode.GetBytes(s))
        End Sub
        Public Function Take() As Byte()
            B.Flush() : Dim r = Ms.ToArray() : Ms.SetLength(0) : Return r
        End Function
        ''' <summary>Token with a 2-byte length before its body.</summary>
        Public Sub Tok(type As Integer, body As Tw)
            Dim x = body.Take() : U8(type) : U16(x.Length) : Raw(x)
        End Sub
        Public Sub Done(tok As Integer, status As Integer, cmd As Integer, count As Long)
            U8(tok) : U16(status) : U16(cmd) : I64(count)
        End Sub
        Public Sub ErrTok(num As Integer, msg As String, cls As Integer)
            Dim t As New Tw : t.I32(num) : t.U8(1) : t.U8(cls) : t.UsStr(msg) : t.BStr("STANDIN") : t.BStr("") : t.I32(1)
            Tok(If(cls < 11, &HAB, &HAA), t)
        End Sub
        Public Sub EnvStr(type As Integer, nv As String, ov As String)
            Dim t As New Tw : t.U8(type) : t.BStr(nv) : t.BStr(ov) : Tok(&HE3, t)
        End Sub
        Public Sub EnvBin(type As Integer, nv() As Byte, ov() As Byte)
            Dim t As New Tw : t.U8(type) : t.U8(nv.Length) : t.Raw(nv) : t.U8(ov.Length) : t.Raw(ov) : Tok(&HE3, t)
        End Sub
    End Class

    ''' <summary>Reads little-endian values from a request.</summary>
    Friend Class Rd
        Public D() As Byte, P As Integer
        Public Sub New(d() As Byte, p As Integer)
            Me.D = d : Me.P = p
        End Sub
        Public Function U8() As Integer
            P += 1 : Return D(P - 1)
        End Function
        Public Function U16() As Integer
            P += 2 : Return BitConverter.ToUInt16(D, P - 2)
        End Function
        Public Function I32() As Integer
            P += 4 : Return BitConverter.ToInt32(D, P - 4)
        End Function
        Public Function I64() As Long
            P += 8 : Return BitConverter.ToInt64(D, P - 8)
        End Function
        Public Function Bytes(n As Integer) As Byte()
            Dim r(n - 1) As Byte : Array.Copy(D, P, r, 0, n) : P += n : Return r
        End Function
        Public Function UStr(chars As Integer) As String
            P += chars * 2 : Return Encoding.Unicode.GetString(D, P - chars * 2, chars * 2)
        End Function
        Public Function LE(n As Integer) As Long
            Dim v As Long = 0
            For i = n - 1 To 0 Step -1 : v = (v << 8) Or D(P + i) : Next
            P += n : Return v
        End Function
        ''' <summary>Partially length-prefixed (MAX) value; Nothing for NULL.</summary>
        Public Function Plp() As Byte()
            If I64() = -1 Then Return Nothing
            Dim ms As New MemoryStream
            Do
                Dim n = I32()
                If n = 0 Then Exit Do
                ms.Write(D, P, n) : P += n
            Loop
            Return ms.ToArray()
        End Function

        ''' <summary>One RPC parameter value (TYPE_INFO + data) as a value SQLite binds.</summary>
        Public Function Value() As Object
            Dim t = U8()
            Select Case t
                Case &H30, &H32 : Return CLng(U8())
                Case &H34 : Return CLng(CShort(U16()))
                Case &H38 : Return CLng(I32())
                Case &H7F : Return I64()
                Case &H3E : P += 8 : Return BitConverter.ToDouble(D, P - 8)
                Case &H3B : P += 4 : Return CDbl(BitConverter.ToSingle(D, P - 4))
                Case &H3D : Return DateTime8()
                Case &H3C : Return Money(8)
                Case &H26, &H68, &H6D, &H6E, &H6F, &H24
                    U8()
                    Dim n = U8()
                    If n = 0 Then Return DBNull.Value
                    Select Case t
                        Case &H26 : Return If(n = 1, CLng(U8()), LE(n) << (64 - 8 * n) >> (64 - 8 * n))
                        Case &H68 : Return CLng(If(U8() <> 0, 1, 0))
                        Case &H6D
                            P += n : Return If(n = 8, BitConverter.ToDouble(D, P - 8), CDbl(BitConverter.ToSingle(D, P - 4)))
                        Case &H6E : Return Money(n)
                        Case &H6F
                            If n = 8 Then Return DateTime8()
                            Dim days = U16(), mins = U16()
                            Return Fmt(New DateTime(1900, 1, 1).AddDays(days).AddMinutes(mins))
                        Case Else : Return New Guid(Bytes(16)).ToString()
                    End Select
                Case &H6A, &H6C
                    U8() : U8()
                    Dim sc = U8(), n = U8()
                    If n = 0 Then Return DBNull.Value
                    Dim pos = U8() = 1, v(3) As Integer
                    For i = 0 To (n - 1) \ 4 - 1 : v(i) = I32() : Next
                    ' Decimal and numeric parameters are converted to Double here, so any digits
                    ' beyond double precision are lost. SQL Server keeps the exact decimal value.
                    Return New SqlTypes.SqlDecimal(38, CByte(sc), pos, v).ToDouble()
                Case &H28, &H29, &H2A, &H2B
                    Dim sc = If(t = &H28, 0, U8()), n = U8()
                    If n = 0 Then Return DBNull.Value
                    Dim ticks As Long = 0
                    If t <> &H28 Then ticks = LE(If(sc <= 2, 3, If(sc <= 4, 4, 5))) * CLng(10 ^ (7 - sc))
                    If t = &H29 Then Return New TimeSpan(ticks).ToString()
                    Dim dt = New DateTime(LE(3) * TimeSpan.TicksPerDay + ticks)
                    If t <> &H2B Then Return Fmt(dt)
                    Dim off = CShort(U16())
                    Return New DateTimeOffset(dt, TimeSpan.Zero).ToOffset(TimeSpan.FromMinutes(off)).ToString("yyyy-MM-dd HH:mm:ss.fffffff zzz", CultureInfo.InvariantCulture)
                Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD
                    Dim ml = U16()
                    If t <> &HA5 AndAlso t <> &HAD Then P += 5
                    Dim b() As Byte
                    If ml = &HFFFF Then
                        b = Plp()
                    Else
                        Dim n = U16() : b = If(n = &HFFFF, Nothing, Bytes(n))
                    End If
                    Return Text(t, b)
                Case &H63, &H23, &H22
                    I32()
                    If t <> &H22 Then P += 5
                    Dim n = I32()
                    Return Text(t, If(n = -1, Nothing, Bytes(n)))
                Case &HF1
                    ' This stub rejects xml parameters that are bound to a schema collection,
                    ' while SQL Server accepts typed xml parameters.
                    If U8() <> 0 Then Throw New SqlErr(8016, "Typed xml parameters are not supported.")
                    Return Text(&HE7, Plp())
            End Select
            Throw New SqlErr(8016, "The incoming RPC request has a parameter of unsupported type 0x" & Hex(t) & ".")
        End Function

        Private Function Text(t As Integer, b() As Byte) As Object
            If b Is Nothing Then Return DBNull.Value
            Select Case t
                Case &HE7, &HEF, &H63, &HF1 : Return Encoding.Unicode.GetString(b)
                Case &HA7, &HAF, &H23 : Return Encoding.GetEncoding(28591).GetString(b)
            End Select
            Return b
        End Function
        Private Function DateTime8() As String
            Dim days = I32(), ticks = CUInt(I32() And &HFFFFFFFFL)
            Return Fmt(New DateTime(1900, 1, 1).AddDays(days).AddMilliseconds(Math.Round(ticks / 0.3)))
        End Function
        Private Function Money(n As Integer) As Object
            If n = 4 Then Return I32() / 10000.0
            Dim hi As Long = I32(), lo As Long = I32() And &HFFFFFFFFL
            Return ((hi << 32) Or lo) / 10000.0
        End Function
        Public Shared Function Fmt(d As DateTime) As String
            Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture)
        End Function
    End Class

    ''' <summary>One client connection: reads TDS messages and answers them.</summary>
    Friend Class Session
        Private ReadOnly _srv As TdsServer, _c As TcpClient, _s As NetworkStream
        Private _pkt As Integer = 4096, _pid As Integer, _e As Engine

        Public Sub New(srv As TdsServer, c As TcpClient)
            _srv = srv : _c = c : _s = c.GetStream() : _e = New Engine(srv)
        End Sub

        Private Function ReadFull(n As Integer) As Byte()
            Dim b(n - 1) As Byte, p = 0
            Do While p < n
                Dim k = _s.Read(b, p, n - p)
                If k <= 0 Then Return Nothing
                p += k
            Loop
            Return b
        End Function

        Public Sub Run()
            Try
                Do
                    Dim ms As New MemoryStream, type = 0, status = 0, first = -1
                    Do
                        Dim h = ReadFull(8)
                        If h Is Nothing Then Return
                        type = h(0) : status = h(1)
                        If first < 0 Then first = status
                        Dim body = ReadFull((h(2) * 256 + h(3)) - 8)
                        If body Is Nothing Then Return
                        ms.Write(body, 0, body.Length)
                    Loop Until (status And 1) = 1
                    If Trace Then Console.Error.WriteLine("stand-in: request type " & type & ", " & ms.Length & " bytes: " & BitConverter.ToString(ms.ToArray(), 0, CInt(Math.Min(ms.Length, 200))))
                    Handle(type, first, ms.ToArray())
                Loop
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is ObjectDisposedException OrElse TypeOf ex Is SocketException OrElse TypeOf ex Is ThreadAbortException
            Catch ex As Exception
                Console.Error.WriteLine("stand-in session ended: " & ex.ToString())
            Finally
                _e.Close()
                Try : _c.Close() : Catch : End Try
            End Try
        End Sub

        Private Sub Handle(type As Integer, status As Integer, d() As Byte)
            Dim w = _e.W
            If (status And &H8) <> 0 AndAlso type <> 6 Then _e.Reset()
            Select Case type
                Case 18 : Prelogin()
                Case 16 : Login(d)
                ' An attention message gets an immediate DONE with the attention bit set. Each
                ' session handles one complete message at a time, so an attention that arrives
                ' while a batch is running is read only after that batch has finished and replied.
                ' This stub therefore never cancels a running batch, whereas SQL Server stops the
                ' current request.
                Case 6 : w.Done(&HFD, &H20, 0, 0)
                Case 1
                    Dim r As New Rd(d, 0) : r.P = r.I32()
                    _e.Batch(Encoding.Unicode.GetString(d, r.P, d.Length - r.P), Nothing, False)
                Case 3 : Rpc(d)
                Case 14 : _e.Tm(d)
                Case Else
                    w.ErrTok(4002, "The incoming tabular data stream (TDS) protocol stream is incorrect.", 16) : w.Done(&HFD, 2, 0, 0)
            End Select
            Send(w.Take())
        End Sub

        Private Shared ReadOnly Trace As Boolean = Environment.GetEnvironmentVariable("STANDIN_TRACE") = "1"

        Private Sub Send(b() As Byte)
            If Trace Then Console.Error.WriteLine("stand-in: reply " & b.Length & " bytes: " & BitConverter.ToString(b, 0, Math.Min(b.Length, 400)))
            Dim p = 0, max = _pkt - 8
            Do
                Dim n = Math.Min(max, b.Length - p), last = p + n >= b.Length
                Dim pk(n + 7) As Byte
                pk(0) = 4 : pk(1) = CByte(If(last, 1, 0)) : pk(2) = CByte((n + 8) >> 8) : pk(3) = CByte((n + 8) And 255)
                pk(5) = 51 : _pid = (_pid + 1) And 255 : pk(6) = CByte(_pid)
                Array.Copy(b, p, pk, 8, n)
                _s.Write(pk, 0, pk.Length) : p += n
                If last Then Exit Do
            Loop
        End Sub

        Private Sub Prelogin()
            ' Options VERSION, ENCRYPTION (2 = not supported: no TLS), INSTOPT, MARS; then their data.
            Dim w = _e.W, data() As Byte = {15, 0, 7, &HD0, 0, 0, 2, 0, 0}, lens() As Integer = {6, 1, 1, 1}, off = 4 * 5 + 1
            For i = 0 To 3
                w.U8(If(i = 3, 4, i)) : w.U8(off >> 8) : w.U8(off And 255) : w.U8(0) : w.U8(lens(i)) : off += lens(i)
            Next
            w.U8(&HFF) : w.Raw(data)
        End Sub

        ''' <summary>
        ''' Only the packet size and the database name are read from the LOGIN7 message. The user
        ''' name and password are never checked, so any login succeeds here, while SQL Server
        ''' rejects bad credentials with error 18456.
        ''' </summary>
        Private Sub Login(d() As Byte)
            Dim r As New Rd(d, 8), w = _e.W
            Dim size = r.I32()
            r.P = 68
            Dim dbOff = r.U16(), dbLen = r.U16()
            Dim db = Encoding.Unicode.GetString(d, dbOff, dbLen * 2)
            If db = "" Then db = "master"
            If db.Equals("master", StringComparison.OrdinalIgnoreCase) AndAlso Not File.Exists(_srv.DbFile(db)) Then _e.CreateDb(db)
            Try
                _e.Open(db) : _e.LoginDb = db
            Catch ex As Exception
                w.ErrTok(4060, "Cannot open database """ & db & """ requested by the login. The login failed.", 11)
                w.Done(&HFD, 2, 0, 0) : Return
            End Try
            If size >= 512 AndAlso size <= 32767 Then _pkt = size
            w.EnvStr(1, _e.Db, "master")
            w.EnvBin(7, Tw.Collation, New Byte() {})
            Dim la As New Tw
            la.U8(1) : la.Raw(New Byte() {&H74, 0, 0, 4}) : la.BStr("Microsoft SQL Server") : la.Raw(New Byte() {15, 0, 7, &HD0})
            w.Tok(&HAD, la)
            w.EnvStr(4, CStr(_pkt), "4096")
            w.Done(&HFD, 0, 0, 0)
        End Sub

        Private Sub Rpc(d() As Byte)
            Dim r As New Rd(d, 0) : r.P = r.I32()
            Dim w = _e.W
            Try
                Do While r.P < d.Length
                    Dim nl = r.U16(), name As String
                    If nl = &HFFFF Then
                        Dim id = r.U16() : name = If(id = 10, "sp_executesql", "proc#" & id)
                    Else
                        name = r.UStr(nl)
                    End If
                    r.U16()
                    Dim prm As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase), stmt As String = Nothing, idx = 0
                    Do While r.P < d.Length AndAlso d(r.P) <> &HFF AndAlso d(r.P) <> &H80 AndAlso d(r.P) <> &HFE
                        Dim pn = r.UStr(r.U8()) : r.U8()
                        Dim v = r.Value()
                        If idx = 0 Then
                            stmt = If(TypeOf v Is String, CStr(v), "")
                        ElseIf idx > 1 Then
                            prm(If(pn.StartsWith("@"), pn, "@" & pn)) = v
                        End If
                        idx += 1
                    Loop
                    If r.P < d.Length Then r.P += 1
                    ' Only sp_executesql runs, called either by name or by procedure ID 10. Any
                    ' other stored procedure, including sp_prepare or sp_execute called by ID,
                    ' gets error 2812 here, whereas SQL Server would run it.
                    If Not name.TrimStart("["c).StartsWith("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
                        Throw New SqlErr(2812, "Could not find stored procedure '" & name & "'.")
                    End If
                    _e.Batch(stmt, prm, True)
                Loop
            Catch ex As SqlErr
                w.ErrTok(ex.Number, ex.Message, 16) : w.Done(&HFE, 2, 0, 0)
            End Try
        End Sub
    End Class
End Namespace
