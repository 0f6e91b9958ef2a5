' Stand-in for Microsoft SQL Server's query engine (part of the SQL Server stand-in): runs translated T-SQL
' on an SQLite connection per session and writes the answers as TDS tokens (COLMETADATA, TABNAME, COLINFO,
' ROW, DONE, ERROR, ENVCHANGE), including transactions, savepoints, USE, CREATE/DROP DATABASE and the
' catalogue views sys.databases, <db>.sys.objects/columns/types and information_schema.tables/columns.
Namespace Global.SqlServerStandIn

    ''' <summary>A result column as sent in COLMETADATA.</summary>
    Friend Class Col
        Public Name, TypeName, BaseTable, BaseCol As String
        Public Kind As Char ' i int, b bit, f float, d decimal, t datetime, o datetimeoffset, s nvarchar, x varbinary
        Public Size, Prec, Scale As Integer ' Size: bytes for ints/floats, characters for strings (-1 MAX)
        Public Nullable As Boolean = True, Identity, Key As Boolean
    End Class

    Friend Class Engine
        Public W As New Tw, Db As String, LoginDb As String, LastError As String
        Private ReadOnly _srv As TdsServer
        Private _con As SqliteConnection, _fmtOnly, _browse, _noCount As Boolean, _tx As Integer, _txId As Long
        Private ReadOnly _attached As New List(Of String) ' least recently used first
        Private ReadOnly _named As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) ' attached for the statement in hand

        ' SQL Server system types: name, system_type_id, max_length, precision, scale.
        Friend Shared ReadOnly Types As New Dictionary(Of String, Integer())(StringComparer.OrdinalIgnoreCase)
        Shared Sub New()
            For Each t In ("bigint 127 8 19 0|binary 173 8000 0 0|bit 104 1 1 0|char 175 8000 0 0|date 40 3 10 0|datetime 61 8 23 3|" &
                    "datetime2 42 8 27 7|datetimeoffset 43 10 34 7|decimal 106 17 38 38|float 62 8 53 0|image 34 16 0 0|int 56 4 10 0|" &
                    "money 60 8 19 4|nchar 239 8000 0 0|ntext 99 16 0 0|numeric 108 17 38 38|nvarchar 231 8000 0 0|real 59 4 24 0|" &
                    "smalldatetime 58 4 16 0|smallint 52 2 5 0|smallmoney 122 4 10 4|text 35 16 0 0|time 41 5 16 7|tinyint 48 1 3 0|" &
                    "uniqueidentifier 36 16 0 0|varbinary 165 8000 0 0|varchar 167 8000 0 0|xml 241 -1 0 0").Split("|"c)
                Dim p = t.Split(" "c)
                Types(p(0)) = {CInt(p(1)), CInt(p(2)), CInt(p(3)), CInt(p(4))}
            Next
        End Sub

        Public Sub New(srv As TdsServer)
            _srv = srv
        End Sub

        Public Sub Open(name As String)
            Dim f = _srv.DbFile(name)
            If Not File.Exists(f) Then Throw New SqlErr(911, "Database '" & name & "' does not exist. Make sure that the name is entered correctly.")
            If _tx > 0 Then Throw New SqlErr(226, "USE statement not allowed within multi-statement transaction.")
            Close()
            _con = New SqliteConnection("Data Source=" & f & ";Version=3")
            _con.Open()
            Run("PRAGMA busy_timeout=10000")
            Db = Path.GetFileNameWithoutExtension(f)
        End Sub

        Public Sub Close()
            If _con IsNot Nothing Then _con.Dispose() : _con = Nothing
            _attached.Clear() : _tx = 0
        End Sub

        ''' <summary>sp_reset_connection: back to the login database, no open transaction.</summary>
        Public Sub Reset()
            If _tx > 0 Then Run("ROLLBACK") : _tx = 0
            _fmtOnly = False : _browse = False : _noCount = False
            If LoginDb IsNot Nothing AndAlso Not String.Equals(Db, LoginDb, StringComparison.OrdinalIgnoreCase) Then Open(LoginDb)
        End Sub

        Public Sub CreateDb(name As String)
            If File.Exists(_srv.DbFile(name)) Then Throw New SqlErr(1801, "Database '" & name & "' already exists. Choose a different database name.")
            Using c As New SqliteConnection("Data Source=" & _srv.DbFile(name) & ";Version=3")
                c.Open()
                Using cmd = c.CreateCommand() : cmd.CommandText = "PRAGMA journal_mode=WAL" : cmd.ExecuteNonQuery() : End Using
            End Using
        End Sub

        Public Shared Sub DeleteDb(f As String)
            SqliteConnection.ClearAllPools()
            For Each x In {f, f & "-wal", f & "-shm"}
                If File.Exists(x) Then File.Delete(x)
            Next
        End Sub

        Friend Sub Run(sql As String)
            Using cmd As New SqliteCommand(sql, _con) : cmd.ExecuteNonQuery() : End Using
        End Sub

        ''' <summary>Attaches another database file so 3-part names reach it; its alias is the database name.</summary>
        Friend Function Attach(name As String) As Boolean
            If String.Equals(name, Db, StringComparison.OrdinalIgnoreCase) Then Return True
            Dim f = _srv.DbFile(name), had = _attached.RemoveAll(Function(x) String.Equals(x, name, StringComparison.OrdinalIgnoreCase)) > 0
            If Not had Then
                If Not File.Exists(f) Then Return False
                ' SQLite attaches at most ten databases: detach the least recently used one that this statement
                ' does not name; one that an open transaction holds can't be detached and stays.
                If _attached.Count >= 10 Then
                    For Each old In _attached.Where(Function(x) Not _named.Contains(x)).ToArray()
                        Try
                            Run("DETACH DATABASE [" & old & "]") : _attached.Remove(old) : Exit For
                        Catch ex As SqliteException
                        End Try
                    Next
                End If
                Run("ATTACH DATABASE '" & f.Replace("'", "''") & "' AS [" & name & "]")
            End If
            _attached.Add(name) : _named.Add(name) : Return True
        End Function

        ' ---------------------------------------------------------------- batches
        Public Sub Batch(sql As String, prm As Dictionary(Of String, Object), rpc As Boolean)
            LastError = Nothing
            Dim failed = False
            For Each st In SqlText.Split(SqlText.Lex(sql))
                W.B.Flush() : _named.Clear()
                Dim mark = W.Ms.Length
                Try
                    Exec(st, prm, rpc)
                Catch ex As Exception
                    W.B.Flush() : W.Ms.SetLength(mark) : W.Ms.Position = mark
                    Dim e = ToSqlErr(ex)
                    If e.Number = 50000 Then Console.Error.WriteLine("stand-in: " & ex.ToString())
                    LastError = e.Message
                    ' Every error is sent with severity 16. SQL Server gives some errors other
                    ' levels, for example level 14 for the duplicate-key error 2627.
                    W.ErrTok(e.Number, e.Message, 16)
                    W.Done(If(rpc, &HFF, &HFD), 3, 0, 0)
                    ' The first failing statement ends the whole batch here, and the later
                    ' statements are skipped. SQL Server goes on with the rest of the batch after
                    ' most statement-level errors, such as a duplicate key or a NULL in a NOT NULL
                    ' column, unless XACT_ABORT is on.
                    failed = True : Exit For
                End Try
            Next
            If rpc Then W.U8(&H79) : W.I32(If(failed, -6, 0)) : W.Done(&HFE, If(failed, 2, 0), 0, 0) Else W.Done(&HFD, If(failed, 2, 0), 0, 0)
        End Sub

        Private Shared Function ToSqlErr(ex As Exception) As SqlErr
            If TypeOf ex Is SqlErr Then Return CType(ex, SqlErr)
            Dim m = ex.Message.Trim(), x As Match
            Dim nl = m.LastIndexOfAny({ChrW(10), ChrW(13)})
            If nl >= 0 Then m = m.Substring(nl + 1).Trim()
            x = Regex.Match(m, "no such table: (?:\w+\.)?(.+)")
            If x.Success Then Return New SqlErr(208, "Invalid object name '" & x.Groups(1).Value & "'.")
            x = Regex.Match(m, "no such column: (.+)")
            If x.Success Then Return New SqlErr(207, "Invalid column name '" & x.Groups(1).Value & "'.")
            x = Regex.Match(m, "table (\S+) has no column named (.+)")
            If x.Success Then Return New SqlErr(207, "Invalid column name '" & x.Groups(2).Value & "'.")
            x = Regex.Match(m, "near ""(.*)"": syntax error")
            If x.Success Then Return New SqlErr(102, "Incorrect syntax near '" & x.Groups(1).Value & "'.")
            If m.Contains("incomplete input") Then Return New SqlErr(102, "Incorrect syntax near the end of the statement.")
            x = Regex.Match(m, "UNIQUE constraint failed: (\w+)\.")
            If x.Success Then Return New SqlErr(2627, "Violation of PRIMARY KEY or UNIQUE KEY constraint. Cannot insert duplicate key in object 'dbo." & x.Groups(1).Value & "'.")
            x = Regex.Match(m, "NOT NULL constraint failed: (\w+)\.(\w+)")
            If x.Success Then Return New SqlErr(515, "Cannot insert the value NULL into column '" & x.Groups(2).Value & "', table 'dbo." & x.Groups(1).Value & "'; column does not allow nulls. INSERT fails.")
            x = Regex.Match(m, "(?:table|view) (\S+) already exists")
            If x.Success Then Return New SqlErr(2714, "There is already an object named '" & x.Groups(1).Value.Trim("""[]".ToCharArray()) & "' in the database.")
            x = Regex.Match(m, "no such function: (\w+)")
            If x.Success Then Return New SqlErr(195, "'" & x.Groups(1).Value & "' is not a recognized built-in function name.")
            If m.Contains("FOREIGN KEY") Then Return New SqlErr(547, "The statement conflicted with a FOREIGN KEY constraint.")
            If m.Contains("locked") OrElse m.Contains("busy") Then Return New SqlErr(1222, "Lock request time out period exceeded.")
            If m.Contains("no such savepoint") Then Return New SqlErr(6401, "Cannot roll back. No transaction or savepoint of that name was found.")
            If m.Contains("Insufficient parameters") OrElse m.Contains("parameter") Then Return New SqlErr(137, "Must declare the scalar variable. (" & m & ")")
            Return New SqlErr(50000, m)
        End Function

        Private Sub DoneMore(Optional count As Long = -1, Optional cmd As Integer = 0)
            If count >= 0 AndAlso Not _noCount Then W.Done(&HFD, &H11, cmd, count) Else W.Done(&HFD, 1, cmd, 0)
        End Sub

        Private Sub Exec(st As List(Of Tok), prm As Dictionary(Of String, Object), rpc As Boolean)
            Dim k = st(0).U, k2 = If(st.Count > 1, st(1).U, ""), k3 = If(st.Count > 2, st(2).U, "")
            Select Case k
                ' Here DECLARE fails, and PRINT and GO each yield only a DONE token. SQL Server
                ' declares the variable and sends the PRINT text as an informational message. It
                ' does not accept GO at all, since only client tools treat GO as a batch
                ' separator.
                Case "GO", "PRINT", "DECLARE" : If k = "DECLARE" Then Throw New SqlErr(50000, "DECLARE is not supported by the stand-in.")
                Case "SET"
                    Dim onv = k3 = "ON"
                    If k2 = "FMTONLY" Then _fmtOnly = onv
                    If k2 = "NO_BROWSETABLE" Then _browse = onv
                    If k2 = "NOCOUNT" Then _noCount = onv
                    ' Assigning a variable with SET is refused here, while SQL Server supports it.
                    If k2.StartsWith("@") Then Throw New SqlErr(50000, "Variables are not supported by the stand-in.")
                Case "USE"
                    If _tx > 0 Then Throw New SqlErr(226, "USE statement not allowed within multi-statement transaction.")
                    Dim was = Db
                    Open(st(1).Name) : W.EnvStr(1, Db, was)
                    W.ErrTok(5701, "Changed database context to '" & Db & "'.", 0)
                Case "BEGIN"
                    If k2 <> "TRAN" AndAlso k2 <> "TRANSACTION" Then Throw New SqlErr(156, "Incorrect syntax near the keyword 'BEGIN'.")
                    BeginTx()
                Case "COMMIT" : CommitTx()
                Case "ROLLBACK"
                    ' Any name after ROLLBACK TRAN is taken as a savepoint name, and the name
                    ' given to BEGIN TRAN is never kept. In SQL Server, naming the outermost
                    ' transaction rolls the whole transaction back; here that ends in error 6401
                    ' instead.
                    If (k2 = "TRAN" OrElse k2 = "TRANSACTION") AndAlso st.Count > 2 Then RollbackTo(st(2).Name) Else RollbackTx()
                Case "SAVE" : SaveTx(If(st.Count > 2, st(2).Name, ""))
                Case Else
                    ' CREATE and DROP DATABASE run here even inside an open transaction. SQL
                    ' Server refuses both there with error 226.
                    If (k = "CREATE" OrElse k = "DROP") AndAlso k2 = "DATABASE" Then
                        For i = 2 To st.Count - 1
                            If st(i).T = "," OrElse st(i).T = ";" Then Continue For
                            If k = "CREATE" Then CreateDb(st(i).Name) : Exit For
                            If String.Equals(st(i).Name, Db, StringComparison.OrdinalIgnoreCase) Then Throw New SqlErr(3702, "Cannot drop database """ & Db & """ because it is currently in use.")
                            If Not File.Exists(_srv.DbFile(st(i).Name)) Then Throw New SqlErr(3701, "Cannot drop the database '" & st(i).Name & "', because it does not exist or you do not have permission.")
                            If _attached.RemoveAll(Function(x) String.Equals(x, st(i).Name, StringComparison.OrdinalIgnoreCase)) > 0 Then Run("DETACH DATABASE [" & st(i).Name & "]")
                            DeleteDb(_srv.DbFile(st(i).Name))
                        Next
                    Else
                        Query(st, prm)
                        Return
                    End If
            End Select
            DoneMore()
        End Sub

        ' ---------------------------------------------------------------- transactions
        Private Sub TxEnv(type As Integer)
            Dim id = BitConverter.GetBytes(_txId), none As Byte() = {}
            W.EnvBin(type, If(type = 8, id, none), If(type = 8, none, id))
        End Sub
        Private Sub BeginTx()
            If _tx = 0 Then Run("BEGIN") : _txId += 1 : TxEnv(8)
            _tx += 1
        End Sub
        Private Sub CommitTx()
            If _tx = 0 Then Throw New SqlErr(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
            _tx -= 1
            If _tx = 0 Then Run("COMMIT") : TxEnv(9)
        End Sub
        Private Sub RollbackTx()
            If _tx = 0 Then Throw New SqlErr(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.")
            Run("ROLLBACK") : _tx = 0 : TxEnv(10)
        End Sub
        Private Sub SaveTx(name As String)
            If _tx = 0 Then Throw New SqlErr(628, "Cannot issue SAVE TRANSACTION when there is no active transaction.")
            Run("SAVEPOINT " & SqlText.Q(name))
        End Sub
        Private Sub RollbackTo(name As String)
            If _tx = 0 Then Throw New SqlErr(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.")
            Try
                Run("ROLLBACK TO " & SqlText.Q(name))
            Catch ex As SqliteException
                Throw New SqlErr(6401, "Cannot roll back " & name & ". No transaction or savepoint of that name was found.")
            End Try
        End Sub

        ''' <summary>Transaction manager request (BeginTransaction, Commit, Rollback, Save of SqlTransaction).</summary>
        Public Sub Tm(d() As Byte)
            Dim r As New Rd(d, 0) : r.P = r.I32()
            Try
                Select Case r.U16()
                    Case 5 : BeginTx()
                    Case 7 : If _tx > 1 Then _tx = 1
                        CommitTx()
                    Case 8
                        Dim n = TmName(r)
                        If n <> "" Then RollbackTo(n) Else RollbackTx()
                    Case 9 : SaveTx(TmName(r))
                    Case Else : Throw New SqlErr(50000, "Unsupported transaction manager request.")
                End Select
                W.Done(&HFD, 0, 0, 0)
            Catch ex As Exception
                Dim e = ToSqlErr(ex)
                If e.Number = 50000 Then Console.Error.WriteLine("stand-in: " & ex.ToString())
                W.ErrTok(e.Number, e.Message, 16) : W.Done(&HFD, 2, 0, 0)
            End Try
        End Sub

        ''' <summary>Savepoint name of a TM request; Mono's SqlClient gives its length in bytes, the spec in characters.</summary>
        Private Shared Function TmName(r As Rd) As String
            Dim n = r.U8()
            If n * 2 > r.D.Length - r.P Then n \= 2
            Return r.UStr(n)
        End Function

        ' ---------------------------------------------------------------- statements
        Private Sub Query(st As List(Of Tok), prm As Dictionary(Of String, Object))
            Dim cats As New List(Of String())
            Dim sql = SqlText.Translate(st, Me, cats)
            If sql Is Nothing Then DoneMore() : Return
            Dim k = st(0).U
            Dim isSelect = k = "SELECT" OrElse k = "WITH" OrElse k = "("
            If _fmtOnly AndAlso Not isSelect Then DoneMore() : Return
            For Each c In cats : FillCatalog(c(0), c(1)) : Next
            Using cmd = MakeCmd(sql, prm)
                Using r = cmd.ExecuteReader(If(_fmtOnly, CommandBehavior.SchemaOnly, CommandBehavior.Default))
                    If r.FieldCount > 0 Then
                        Dim cols = Describe(r), rows As New List(Of Object())
                        If Not _fmtOnly Then
                            Do While r.Read()
                                Dim v(r.FieldCount - 1) As Object
                                For i = 0 To v.Length - 1
                                    Try
                                        v(i) = r.GetValue(i)
                                    Catch
                                        v(i) = If(r.IsDBNull(i), DBNull.Value, CObj(r.GetString(i)))
                                    End Try
                                Next
                                rows.Add(v)
                            Loop
                        End If
                        If _fmtOnly AndAlso cols.Any(Function(c) c.Kind = "?"c) Then
                            ' schema-only read of expressions: type them from a first row, as SQL Server would know them
                            Using c2 = MakeCmd(sql, prm), r2 = c2.ExecuteReader()
                                If r2.Read() Then
                                    Dim v(r2.FieldCount - 1) As Object
                                    For i = 0 To v.Length - 1 : v(i) = r2.GetValue(i) : Next
                                    Infer(cols, New List(Of Object()) From {v})
                                End If
                            End Using
                        End If
                        Infer(cols, rows)
                        WriteRows(cols, rows)
                        DoneMore(rows.Count, &HC1)
                    Else
                        Dim n = r.RecordsAffected
                        Dim code = If(k = "INSERT", &HC3, If(k = "UPDATE", &HC5, If(k = "DELETE", &HC4, 0)))
                        If code = 0 Then DoneMore() Else DoneMore(Math.Max(n, 0), code)
                    End If
                End Using
            End Using
        End Sub

        Private Function MakeCmd(sql As String, prm As Dictionary(Of String, Object)) As SqliteCommand
            Dim cmd As New SqliteCommand(sql, _con)
            If prm IsNot Nothing Then
                For Each p In prm
                    If sql.IndexOf(p.Key, StringComparison.OrdinalIgnoreCase) >= 0 Then cmd.Parameters.Add(New SqliteParameter(p.Key, p.Value))
                Next
            End If
            Return cmd
        End Function

        Private Function Describe(r As SqliteDataReader) As List(Of Col)
            Dim cols As New List(Of Col), sch As DataTable = Nothing
            _decl.Clear()
            Try : sch = r.GetSchemaTable() : Catch : End Try
            For i = 0 To r.FieldCount - 1
                Dim c As New Col With {.Name = r.GetName(i)}
                Dim decl = ""
                If sch IsNot Nothing AndAlso i < sch.Rows.Count Then
                    Dim row = sch.Rows(i)
                    c.BaseTable = TryCast(Cell(row, "BaseTableName"), String)
                    c.BaseCol = TryCast(Cell(row, "BaseColumnName"), String)
                    If String.IsNullOrEmpty(c.BaseTable) Then c.BaseTable = Nothing
                    If c.BaseTable IsNot Nothing Then
                        c.Key = True.Equals(Cell(row, "IsKey"))
                        c.Nullable = Not False.Equals(Cell(row, "AllowDBNull"))
                        c.Identity = True.Equals(Cell(row, "IsAutoIncrement"))
                        decl = DeclType(If(TryCast(Cell(row, "BaseCatalogName"), String), "main"), c.BaseTable, c.BaseCol)
                    End If
                End If
                If decl = "" AndAlso c.BaseTable IsNot Nothing Then
                    Try : decl = r.GetDataTypeName(i) : Catch : End Try
                End If
                SetType(c, decl)
                cols.Add(c)
            Next
            Return cols
        End Function

        Private ReadOnly _decl As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        ''' <summary>Declared type (with length, precision, scale) of a table column.</summary>
        Private Function DeclType(schema As String, table As String, col As String) As String
            Dim key = schema & "." & table & "." & col, r As String = Nothing
            If _decl.TryGetValue(key, r) Then Return r
            Using cmd As New SqliteCommand("SELECT name, type FROM pragma_table_info(@t, @s)", _con)
                cmd.Parameters.Add(New SqliteParameter("@t", table)) : cmd.Parameters.Add(New SqliteParameter("@s", schema))
                Using rd = cmd.ExecuteReader()
                    Do While rd.Read() : _decl(schema & "." & table & "." & rd.GetString(0)) = If(rd.IsDBNull(1), "", rd.GetString(1)) : Loop
                End Using
            End Using
            Return If(_decl.TryGetValue(key, r), r, "")
        End Function

        Private Shared Function Cell(row As DataRow, name As String) As Object
            Return If(row.Table.Columns.Contains(name), row(name), Nothing)
        End Function

        ''' <summary>Maps a declared column type (T-SQL or SQLite) to the TDS type sent for it.</summary>
        Friend Shared Sub SetType(c As Col, decl As String)
            Dim d = decl.ToLowerInvariant().Replace("[", "").Replace("]", "").Trim(), args As New List(Of Integer)
            Dim p = d.IndexOf("("c)
            If p >= 0 Then
                For Each a In d.Substring(p + 1).TrimEnd(")"c).Split(","c)
                    Dim n As Integer
                    args.Add(If(a.Trim() = "max", -1, If(Integer.TryParse(a.Trim(), n), n, -1)))
                Next
                d = d.Substring(0, p).Trim()
            End If
            If d.Contains(" ") Then d = d.Split(" "c)(0)
            c.TypeName = d : c.Kind = "s"c : c.Size = If(args.Count > 0, args(0), -1)
            Select Case d
                Case "int", "integer", "mediumint" : c.Kind = "i"c : c.Size = 4 : c.TypeName = "int"
                Case "bigint" : c.Kind = "i"c : c.Size = 8
                Case "smallint" : c.Kind = "i"c : c.Size = 2
                Case "tinyint" : c.Kind = "i"c : c.Size = 1
                Case "bit", "boolean", "bool" : c.Kind = "b"c : c.Size = 1 : c.TypeName = "bit"
                Case "float", "double", "real" : c.Kind = "f"c : c.Size = If(d = "real", 4, 8)
                Case "decimal", "numeric", "money", "smallmoney"
                    c.Kind = "d"c : c.Size = 17
                    c.Prec = If(d.EndsWith("money"), If(d = "money", 19, 10), If(args.Count > 0 AndAlso args(0) > 0, args(0), 18))
                    c.Scale = If(d.EndsWith("money"), 4, If(args.Count > 1, args(1), 0))
                Case "datetime", "smalldatetime", "datetime2", "date" : c.Kind = "t"c : c.Size = 8
                Case "datetimeoffset" : c.Kind = "o"c : c.Size = 10
                Case "binary", "varbinary", "image", "blob" : c.Kind = "x"c : If d = "image" OrElse d = "blob" Then c.Size = -1
                Case "ntext", "text", "xml" : c.Size = -1
                Case "uniqueidentifier" : c.Size = 36
                Case "" : c.Kind = "?"c
            End Select
            If c.Kind = "s"c AndAlso (c.Size > 4000 OrElse c.Size = 0) Then c.Size = -1
            If c.Kind = "x"c AndAlso (c.Size > 8000 OrElse c.Size = 0) Then c.Size = -1
        End Sub

        ''' <summary>Columns without a declared type (expressions) take their type from the values.</summary>
        Private Shared Sub Infer(cols As List(Of Col), rows As List(Of Object()))
            For i = 0 To cols.Count - 1
                If cols(i).Kind <> "?"c Then Continue For
                Dim t = "", bigger = False
                For Each r In rows
                    Dim v = r(i)
                    If TypeOf v Is Long OrElse TypeOf v Is Integer Then
                        If Math.Abs(CDbl(v)) > Integer.MaxValue Then bigger = True
                        t = If(bigger, "bigint", "int")
                    ElseIf TypeOf v Is Double OrElse TypeOf v Is Single Then : t = "float"
                    ElseIf TypeOf v Is Decimal Then : t = "decimal(38,10)"
                    ElseIf TypeOf v Is Byte() Then : t = "varbinary(max)"
                    ElseIf TypeOf v Is DateTime Then : t = "datetime"
                    ElseIf TypeOf v Is Boolean Then : t = "bit"
                    ElseIf TypeOf v Is String AndAlso t <> "nvarchar(4000)" AndAlso Regex.IsMatch(CStr(v), "^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d\.\d{3}$") Then
                        t = "datetime"
                    ElseIf TypeOf v Is String Then
                        t = If(CStr(v).Length > 4000, "nvarchar(max)", "nvarchar(4000)") : If t.EndsWith("(max)") Then Exit For
                    Else : Continue For
                    End If
                    If t.StartsWith("nvarchar") = False AndAlso t <> "int" Then Exit For
                Next
                SetType(cols(i), If(t = "", "nvarchar(4000)", t))
            Next
        End Sub

        ' ---------------------------------------------------------------- TDS result sets
        Private Sub WriteRows(cols As List(Of Col), rows As List(Of Object()))
            For i = 0 To cols.Count - 1
                If Not cols(i).Nullable AndAlso rows.Any(Function(r) r(i) Is Nothing OrElse IsDBNull(r(i))) Then cols(i).Nullable = True
            Next
            W.U8(&H81) : W.U16(cols.Count)
            For Each c In cols
                W.I32(0)
                Dim fl = If(c.Nullable, 1, 0) Or If(c.Identity, &H10, 0) Or If(c.BaseTable IsNot Nothing AndAlso Not c.Identity, &HC, 0)
                W.U16(fl)
                ' NOT NULL int, bit, float and datetime go as SQL Server sends them: fixed-length types
                Select Case If(c.Nullable, " "c, c.Kind)
                    Case "i"c : W.U8(If(c.Size = 1, &H30, If(c.Size = 2, &H34, If(c.Size = 4, &H38, &H7F))))
                    Case "b"c : W.U8(&H32)
                    Case "f"c : W.U8(If(c.Size = 4, &H3B, &H3E))
                    Case "t"c : W.U8(&H3D)
                End Select
                If c.Nullable OrElse "ibft".IndexOf(c.Kind) < 0 Then
                ' Every string kind is sent as NVARCHAR, including varchar, char, text, ntext, xml
                ' and uniqueidentifier. Date and datetime2 are sent as DATETIME, and money as
                ' DECIMAL. SQL Server sends each of these with its own TDS type, such as
                ' BIGVARCHAR, NTEXT, XML, GUID, DATEN, DATETIME2N or MONEYN.
                Select Case c.Kind
                    Case "i"c : W.U8(&H26) : W.U8(c.Size)
                    Case "b"c : W.U8(&H68) : W.U8(1)
                    Case "f"c : W.U8(&H6D) : W.U8(c.Size)
                    ' DECIMAL is always declared and sent as 17 bytes, with the value rescaled to
                    ' precision 38. SQL Server sizes it from the precision: 5, 9, 13 or 17 bytes
                    ' for precisions up to 9, 19, 28 and 38.
                    Case "d"c : W.U8(&H6A) : W.U8(17) : W.U8(c.Prec) : W.U8(c.Scale)
                    Case "t"c : W.U8(&H6F) : W.U8(8)
                    Case "o"c : W.U8(&H2B) : W.U8(7)
                    Case "x"c : W.U8(&HA5) : W.U16(If(c.Size < 0, &HFFFF, c.Size))
                    Case Else : W.U8(&HE7) : W.U16(If(c.Size < 0, &HFFFF, c.Size * 2)) : W.Raw(Tw.Collation)
                End Select
                End If
                W.BStr(c.Name)
            Next
            If _browse Then
                Dim tabs As New List(Of String), tn As New Tw, ci As New Tw
                For Each c In cols
                    If c.BaseTable IsNot Nothing AndAlso Not tabs.Contains(c.BaseTable) Then tabs.Add(c.BaseTable)
                Next
                For Each t In tabs : tn.U8(1) : tn.UsStr(t) : Next
                W.Tok(&HA4, tn)
                For i = 0 To cols.Count - 1
                    Dim c = cols(i), diff = c.BaseCol IsNot Nothing AndAlso c.BaseCol <> c.Name
                    ci.U8(i + 1) : ci.U8(If(c.BaseTable Is Nothing, 0, tabs.IndexOf(c.BaseTable) + 1))
                    ci.U8(If(c.BaseTable Is Nothing, 4, 0) Or If(c.Key, 8, 0) Or If(diff, &H20, 0))
                    If diff Then ci.BStr(c.BaseCol)
                Next
                W.Tok(&HA5, ci)
            End If
            For Each r In rows
                W.U8(&HD1)
                For i = 0 To cols.Count - 1 : Value(cols(i), r(i)) : Next
            Next
        End Sub

        Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

        Private Shared Function ToDate(v As Object) As DateTime
            If TypeOf v Is DateTime Then Return CDate(v)
            If TypeOf v Is DateTimeOffset Then Return CType(v, DateTimeOffset).DateTime
            Return DateTime.Parse(CStr(v), Inv)
        End Function

        Private Sub Value(c As Col, v As Object)
            If v Is Nothing OrElse IsDBNull(v) Then
                Select Case c.Kind
                    Case "s"c, "x"c : If c.Size < 0 Then W.I64(-1) Else W.U16(&HFFFF)
                    Case Else : W.U8(0)
                End Select
                Return
            End If
            Dim fixedLen = Not c.Nullable AndAlso "ibft".IndexOf(c.Kind) >= 0
            Select Case c.Kind
                Case "i"c
                    Dim n = Convert.ToInt64(v, Inv)
                    If Not fixedLen Then W.U8(c.Size)
                    Select Case c.Size
                        Case 1 : W.U8(CInt(n))
                        Case 2 : W.U16(CInt(n))
                        Case 4 : W.I32(CInt(n))
                        Case Else : W.I64(n)
                    End Select
                Case "b"c
                    Dim s = v.ToString()
                    If Not fixedLen Then W.U8(1)
                    W.U8(If(s = "0" OrElse s.Equals("false", StringComparison.OrdinalIgnoreCase) OrElse s = "", 0, 1))
                Case "f"c
                    Dim f = Convert.ToDouble(v, Inv)
                    If Not fixedLen Then W.U8(c.Size)
                    If c.Size = 4 Then W.B.Write(CSng(f)) Else W.B.Write(f)
                Case "d"c
                    Dim sd = SqlTypes.SqlDecimal.ConvertToPrecScale(New SqlTypes.SqlDecimal(Convert.ToDecimal(v, Inv)), 38, c.Scale)
                    W.U8(17) : W.U8(If(sd.IsPositive, 1, 0))
                    For Each x In sd.Data : W.I32(x) : Next
                Case "t"c
                    Dim d = ToDate(v), days = (d.Date - New DateTime(1900, 1, 1)).Days
                    Dim t = CLng(Math.Round(d.TimeOfDay.Ticks / TimeSpan.TicksPerMillisecond * 0.3))
                    If t >= 25920000 Then days += 1 : t = 0
                    If Not fixedLen Then W.U8(8)
                    W.I32(days) : W.I32(CInt(t))
                Case "o"c
                    Dim o = If(TypeOf v Is DateTimeOffset, CType(v, DateTimeOffset), If(TypeOf v Is DateTime, New DateTimeOffset(CDate(v)), DateTimeOffset.Parse(CStr(v), Inv)))
                    Dim u = o.UtcDateTime, tt = u.TimeOfDay.Ticks, dd = CLng((u.Date - DateTime.MinValue).Days)
                    W.U8(10)
                    For i = 0 To 4 : W.U8(CInt((tt >> (8 * i)) And 255)) : Next
                    For i = 0 To 2 : W.U8(CInt((dd >> (8 * i)) And 255)) : Next
                    W.U16(CInt(o.Offset.TotalMinutes))
                Case "x"c
                    Dim b = If(TypeOf v Is Byte(), CType(v, Byte()), Encoding.UTF8.GetBytes(v.ToString()))
                    Bytes(b, c.Size < 0)
                Case Else
                    Dim s As String
                    If TypeOf v Is DateTime Then
                        s = Rd.Fmt(CDate(v))
                    ElseIf TypeOf v Is Byte() Then
                        s = "0x" & BitConverter.ToString(CType(v, Byte())).Replace("-", "")
                    Else
                        s = Convert.ToString(v, Inv)
                    End If
                    If c.Size > 0 AndAlso s.Length > c.Size Then s = s.Substring(0, c.Size)
                    Bytes(Encoding.Unicode.GetBytes(s), c.Size < 0)
            End Select
        End Sub

        Private Sub Bytes(b() As Byte, plp As Boolean)
            If plp Then
                W.I64(b.Length)
                If b.Length > 0 Then W.I32(b.Length) : W.Raw(b)
                W.I32(0)
            Else
                W.U16(b.Length) : W.Raw(b)
            End If
        End Sub

        ' ---------------------------------------------------------------- catalogue views
        ''' <summary>Fills temp table cat_<kind>$<db> from the SQLite catalogue of database db.</summary>
        Private Sub FillCatalog(kind As String, db As String)
            Dim tn = "temp.[cat_" & kind & "$" & db & "]", s = If(String.Equals(db, Me.Db, StringComparison.OrdinalIgnoreCase), "main", db)
            If kind <> "databases" AndAlso Not Attach(db) Then Throw New SqlErr(208, "Invalid object name '" & db & ".sys." & kind & "'.")
            Run("DROP TABLE IF EXISTS " & tn)
            Select Case kind
                Case "databases"
                    ' This sys.databases has only four columns. It numbers database_id by each
                    ' file's place in a name-sorted listing, so the ids shift when databases are
                    ' added or dropped. SQL Server's view has many more columns and keeps the id a
                    ' database was given when created.
                    Run("CREATE TEMP TABLE [cat_databases$] (name nvarchar(128), database_id int, create_date datetime, state_desc nvarchar(60))")
                    Dim n = 0
                    For Each f In Directory.GetFiles(_srv.DataFolder, "*.sqlite").OrderBy(Function(x) x, StringComparer.OrdinalIgnoreCase)
                        n += 1
                        Ins(tn, Path.GetFileNameWithoutExtension(f), n, Rd.Fmt(File.GetCreationTime(f)), "ONLINE")
                    Next
                    Return
                Case "objects", "tables", "views"
                    Run("CREATE TEMP TABLE [cat_" & kind & "$" & db & "] (name nvarchar(128), object_id int, schema_id int, type nchar(2), type_desc nvarchar(60))")
                    ' Only user tables and views are listed, with the SQLite rowid as object_id.
                    ' SQL Server's sys.objects also holds constraints, procedures, functions,
                    ' triggers and system objects.
                    Run("INSERT INTO " & tn & " SELECT name, rowid, 1, CASE type WHEN 'table' THEN 'U' ELSE 'V' END, CASE type WHEN 'table' THEN 'USER_TABLE' ELSE 'VIEW' END FROM [" & s &
                        "].sqlite_master WHERE type IN (" & If(kind = "objects", "'table','view'", If(kind = "tables", "'table'", "'view'")) & ") AND name NOT LIKE 'sqlite%'")
                    Return
                Case "tables_is"
                    Run("CREATE TEMP TABLE [cat_tables_is$" & db & "] (TABLE_CATALOG nvarchar(128), TABLE_SCHEMA nvarchar(128), TABLE_NAME nvarchar(128), TABLE_TYPE varchar(10))")
                    Run("INSERT INTO " & tn & " SELECT '" & db.Replace("'", "''") & "', 'dbo', name, CASE type WHEN 'table' THEN 'BASE TABLE' ELSE 'VIEW' END FROM [" & s &
                        "].sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite%'")
                    Return
                Case "columns"
                    Run("CREATE TEMP TABLE [cat_columns$" & db & "] (object_id int, name nvarchar(128), column_id int, system_type_id tinyint, user_type_id int, max_length smallint, precision tinyint, scale tinyint, is_nullable bit, is_identity bit)")
                Case "types"
                    Run("CREATE TEMP TABLE [cat_types$" & db & "] (name nvarchar(128), system_type_id tinyint, user_type_id int, schema_id int, max_length smallint, precision tinyint, scale tinyint, is_nullable bit, is_user_defined bit)")
                Case "columns_is"
                    Run("CREATE TEMP TABLE [cat_columns_is$" & db & "] (TABLE_CATALOG nvarchar(128), TABLE_SCHEMA nvarchar(128), TABLE_NAME nvarchar(128), COLUMN_NAME nvarchar(128), ORDINAL_POSITION int, COLUMN_DEFAULT nvarchar(4000), IS_NULLABLE varchar(3), DATA_TYPE nvarchar(128), CHARACTER_MAXIMUM_LENGTH int, NUMERIC_PRECISION tinyint, NUMERIC_SCALE int)")
            End Select
            Dim rows As New List(Of Object())
            Using cmd As New SqliteCommand("SELECT m.rowid, m.name, p.cid, p.name, p.type, p.""notnull"", p.pk, m.sql, p.dflt_value FROM [" & s & "].sqlite_master m JOIN pragma_table_info(m.name, '" & s &
                                           "') p WHERE m.type IN ('table','view') AND m.name NOT LIKE 'sqlite%' ORDER BY m.rowid, p.cid", _con)
                Using r = cmd.ExecuteReader()
                    Do While r.Read()
                        rows.Add({r.GetValue(0), r.GetString(1), r.GetValue(2), r.GetString(3), If(r.IsDBNull(4), "", r.GetString(4)), r.GetValue(5), r.GetValue(6), If(r.IsDBNull(7), "", r.GetString(7)), r.GetValue(8)})
                    Loop
                End Using
            End Using
            Dim seen As New HashSet(Of String)
            For Each x In rows
                Dim c As New Col : SetType(c, CStr(x(4)))
                Dim tname = If(c.TypeName = "" OrElse Not Types.ContainsKey(c.TypeName), If(c.Kind = "i"c, "int", If(c.Kind = "f"c, "float", If(c.Kind = "x"c, "varbinary", "nvarchar"))), c.TypeName)
                Dim ti = Types(tname), ident = tname = "int" AndAlso CLng(x(6)) > 0 AndAlso CStr(x(7)).ToUpperInvariant().Contains("AUTOINCREMENT")
                Dim isChar = c.Kind = "s"c OrElse c.Kind = "x"c, ml = ti(1)
                If isChar AndAlso tname <> "ntext" AndAlso tname <> "text" AndAlso tname <> "xml" AndAlso tname <> "image" Then ml = If(c.Size < 0, -1, c.Size * If(tname.StartsWith("n"), 2, 1))
                Dim prec = If(c.Kind = "d"c, c.Prec, ti(2)), sc = If(c.Kind = "d"c, c.Scale, ti(3)), nul = If(CLng(x(5)) = 0 AndAlso CLng(x(6)) = 0, 1, 0)
                Select Case kind
                    Case "columns" : Ins(tn, x(0), x(3), CLng(x(2)) + 1, ti(0), ti(0), ml, prec, sc, nul, If(ident, 1, 0))
                    ' Only the types that some column uses, plus sysname, appear here. SQL
                    ' Server's sys.types lists every system type whether or not any column uses
                    ' it.
                    Case "types" : If seen.Add(tname) Then Ins(tn, tname, ti(0), ti(0), 4, ti(1), ti(2), ti(3), 1, 0)
                        ' sysname is the alias type that shares nvarchar's system type.
                        If tname = "nvarchar" AndAlso seen.Add("sysname") Then Ins(tn, "sysname", ti(0), 256, 4, 256, 0, 0, 0, 0)
                    Case Else
                        Ins(tn, db, "dbo", x(1), x(3), CLng(x(2)) + 1, x(8), If(nul = 1, "YES", "NO"), tname, If(isChar, CObj(If(ml > 0 AndAlso tname.StartsWith("n"), ml \ 2, ml)), DBNull.Value),
                            If(isChar, DBNull.Value, CObj(prec)), If(c.Kind = "i"c OrElse c.Kind = "d"c, CObj(sc), DBNull.Value))
                End Select
            Next
        End Sub

        Private Sub Ins(table As String, ParamArray v() As Object)
            Using cmd As New SqliteCommand("INSERT INTO " & table & " VALUES (" & String.Join(",", v.Select(Function(x, i) "@p" & i)) & ")", _con)
                For i = 0 To v.Length - 1 : cmd.Parameters.Add(New SqliteParameter("@p" & i, If(v(i), DBNull.Value))) : Next
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        Friend ReadOnly Property TranCount As Integer
            Get
                Return _tx
            End Get
        End Property
    End Class
End Namespace
