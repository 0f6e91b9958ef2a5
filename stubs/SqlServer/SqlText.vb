' Stand-in for SQL Server's T-SQL parser (part of the SQL Server stand-in): splits a batch into statements and
' translates the T-SQL this program sends into SQLite: [dbo]./dbo. and <db>.dbo. prefixes, TOP n, SCOPE_IDENTITY(),
' GETDATE(), string + concatenation, N'...', ISNULL/LEN, CREATE TABLE with IDENTITY and T-SQL types, ALTER TABLE
' ADD, TRUNCATE, and the catalogue names sys.* / information_schema.* (mapped to temp tables filled on demand).
Namespace Global.SqlServerStandIn

    Friend Class Tok
        Public T As String, K As Char, Pre As String = " " ' K: w word, q quoted name, s string, n number, p punctuation
        Public Sub New(t As String, k As Char, Optional pre As String = " ")
            Me.T = t : Me.K = k : Me.Pre = pre
        End Sub
        Public ReadOnly Property U As String
            Get
                Return If(K = "w"c, T.ToUpperInvariant(), T)
            End Get
        End Property
        ''' <summary>The name without [ ] or " " quoting.</summary>
        Public ReadOnly Property Name As String
            Get
                If K = "q"c Then Return T.Substring(1, T.Length - 2).Replace("]]", "]").Replace("""""", """")
                Return T
            End Get
        End Property
        Public ReadOnly Property IsName As Boolean
            Get
                Return K = "w"c OrElse K = "q"c
            End Get
        End Property
    End Class

    Friend Module SqlText
        Public Function Q(name As String) As String
            Return """" & name.Replace("""", """""") & """"
        End Function

        Public Function Lex(s As String) As List(Of Tok)
            Dim r As New List(Of Tok), i = 0, pre As New StringBuilder
            s = If(s, "")
            Do While i < s.Length
                Dim c = s(i), nx = If(i + 1 < s.Length, s(i + 1), ChrW(0)), st = i, k = "p"c
                If Char.IsWhiteSpace(c) Then pre.Append(c) : i += 1 : Continue Do
                If c = "-"c AndAlso nx = "-"c Then
                    Do While i < s.Length AndAlso s(i) <> vbLf : i += 1 : Loop
                    pre.Append(" ") : Continue Do
                End If
                If c = "/"c AndAlso nx = "*"c Then
                    Dim e = s.IndexOf("*/", i + 2, StringComparison.Ordinal)
                    i = If(e < 0, s.Length, e + 2) : pre.Append(" ") : Continue Do
                End If
                If c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso nx = "'"c) Then
                    If c <> "'"c Then i += 1 : st = i
                    i += 1
                    Do While i < s.Length
                        If s(i) = "'"c Then
                            If i + 1 < s.Length AndAlso s(i + 1) = "'"c Then i += 2 : Continue Do
                            Exit Do
                        End If
                        i += 1
                    Loop
                    i = Math.Min(i + 1, s.Length) : k = "s"c
                ElseIf c = "["c OrElse c = """"c Then
                    Dim cl = If(c = "["c, "]"c, """"c)
                    i += 1
                    Do While i < s.Length
                        If s(i) = cl Then
                            If i + 1 < s.Length AndAlso s(i + 1) = cl Then i += 2 : Continue Do
                            Exit Do
                        End If
                        i += 1
                    Loop
                    i = Math.Min(i + 1, s.Length) : k = "q"c
                ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso Char.IsDigit(nx)) Then
                    Do While i < s.Length AndAlso (Char.IsLetterOrDigit(s(i)) OrElse s(i) = "."c OrElse
                        ((s(i) = "+"c OrElse s(i) = "-"c) AndAlso (s(i - 1) = "e"c OrElse s(i - 1) = "E"c) AndAlso Char.IsDigit(s(st))))
                        i += 1
                    Loop
                    k = "n"c
                ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c Then
                    Do While i < s.Length AndAlso (Char.IsLetterOrDigit(s(i)) OrElse "_@#$".IndexOf(s(i)) >= 0) : i += 1 : Loop
                    k = "w"c
                Else
                    i += 1
                    If i < s.Length AndAlso {"<>", "<=", ">=", "!=", "||", "!<", "!>"}.Contains(s.Substring(st, 2)) Then i += 1
                End If
                r.Add(New Tok(s.Substring(st, i - st), k, pre.ToString())) : pre.Clear()
            Loop
            Return r
        End Function

        Private ReadOnly StartWords As New HashSet(Of String) From {"SELECT", "INSERT", "UPDATE", "DELETE", "CREATE", "DROP", "ALTER", "USE",
            "SET", "BEGIN", "COMMIT", "ROLLBACK", "SAVE", "DECLARE", "EXEC", "EXECUTE", "TRUNCATE", "PRINT", "GO"}
        Private ReadOnly Joiners As New HashSet(Of String) From {"(", "UNION", "ALL", "EXCEPT", "INTERSECT", "AS", "ON", "FOR", ",", "OF", "INSTEAD", "DISTINCT"}

        ''' <summary>Splits a batch at ";" and where a new statement starts without one (T-SQL allows that).</summary>
        Public Function Split(toks As List(Of Tok)) As List(Of List(Of Tok))
            Dim r As New List(Of List(Of Tok)), cur As New List(Of Tok), depth = 0
            For i = 0 To toks.Count - 1
                Dim t = toks(i)
                If t.T = "(" Then depth += 1
                If t.T = ")" Then depth -= 1
                If t.T = ";" AndAlso depth <= 0 Then
                    If cur.Count > 0 Then r.Add(cur)
                    cur = New List(Of Tok) : Continue For
                End If
                If depth <= 0 AndAlso cur.Count > 0 AndAlso t.K = "w"c AndAlso StartWords.Contains(t.U) AndAlso Not Joiners.Contains(cur(cur.Count - 1).U) Then
                    Dim first = cur(0).U, nx = If(i + 1 < toks.Count, toks(i + 1).U, "")
                    Dim cut = True
                    If t.U = "SELECT" AndAlso first = "INSERT" AndAlso Not cur.Any(Function(x) x.U = "VALUES") Then cut = False
                    If t.U = "SET" AndAlso first = "UPDATE" AndAlso nx <> "FMTONLY" AndAlso nx <> "NO_BROWSETABLE" AndAlso nx <> "NOCOUNT" Then cut = False
                    If (t.U = "DROP" OrElse t.U = "SET") AndAlso first = "ALTER" Then cut = False
                    If first = "CREATE" AndAlso cur.Count > 1 AndAlso {"PROCEDURE", "PROC", "FUNCTION", "TRIGGER"}.Contains(cur(1).U) AndAlso t.U <> "GO" Then cut = False
                    If cut Then r.Add(cur) : cur = New List(Of Tok)
                End If
                cur.Add(t)
            Next
            If cur.Count > 0 Then r.Add(cur)
            Return r
        End Function

        Private Function Str(toks As IEnumerable(Of Tok)) As String
            Dim sb As New StringBuilder
            For Each t In toks : sb.Append(t.Pre).Append(t.T) : Next
            Return sb.ToString()
        End Function

        Private Function Eq(a As String, b As String) As Boolean
            Return String.Equals(a, b, StringComparison.OrdinalIgnoreCase)
        End Function

        ''' <summary>Translates one statement into SQLite; Nothing means "nothing to run" (accepted no-op).</summary>
        Public Function Translate(st As List(Of Tok), e As Engine, cats As List(Of String())) As String
            Dim k = st(0).U, k2 = If(st.Count > 1, st(1).U, "")
            If k = "ALTER" AndAlso k2 = "TABLE" Then
                Dim a = st.FindIndex(Function(x) x.U = "ADD" OrElse x.U = "CHECK" OrElse x.U = "NOCHECK" OrElse x.U = "WITH")
                ' ALTER TABLE with CHECK, NOCHECK or WITH, and ADD of a constraint on the next
                ' line, return Nothing and change nothing here, whereas SQL Server enables,
                ' disables or adds the constraint.
                If a > 0 AndAlso st(a).U <> "ADD" Then Return Nothing
                If a > 0 AndAlso a + 1 < st.Count AndAlso {"CONSTRAINT", "PRIMARY", "FOREIGN", "UNIQUE", "DEFAULT", "CHECK"}.Contains(st(a + 1).U) Then Return Nothing
                If a > 0 AndAlso a + 1 < st.Count AndAlso st(a + 1).U <> "COLUMN" Then st.Insert(a + 1, New Tok("COLUMN", "w"c))
            End If
            ' Rewritten as DELETE FROM, so unlike SQL Server's TRUNCATE TABLE the IDENTITY counter
            ' is not reset and new rows continue numbering after the highest id used.
            If k = "TRUNCATE" AndAlso k2 = "TABLE" Then st = New List(Of Tok)(st) : st(0) = New Tok("DELETE", "w"c, st(0).Pre) : st(1) = New Tok("FROM", "w"c)
            If k = "INSERT" AndAlso k2 <> "INTO" Then st.Insert(1, New Tok("INTO", "w"c))
            If k = "DELETE" AndAlso k2 <> "FROM" Then st.Insert(1, New Tok("FROM", "w"c))
            Dim o As New List(Of Tok), limit As String = Nothing
            Dim i = 0
            Do While i < st.Count
                Dim t = st(i), prevU = If(o.Count > 0, o(o.Count - 1).U, "")
                ' multi-part names
                If t.IsName AndAlso prevU <> "." AndAlso i + 1 < st.Count AndAlso st(i + 1).T = "." Then
                    Dim parts As New List(Of Tok) From {t}, j = i
                    Do While j + 1 < st.Count AndAlso st(j + 1).T = "."
                        If j + 2 < st.Count AndAlso st(j + 2).IsName Then
                            parts.Add(st(j + 2)) : j += 2
                        ElseIf j + 2 < st.Count AndAlso st(j + 2).T = "." Then
                            parts.Add(New Tok("", "w"c, "")) : j += 1
                        Else
                            Exit Do
                        End If
                    Loop
                    If parts.Count > 1 Then
                        Dim names = parts.Select(Function(x) x.Name.ToLowerInvariant()).ToList()
                        Dim si = names.FindIndex(Function(x) x = "sys" OrElse x = "information_schema")
                        If si >= 0 AndAlso si < names.Count - 1 Then
                            Dim db = If(si > 0, parts(si - 1).Name, e.Db), kind = names(si + 1)
                            If names(si) = "information_schema" Then kind &= "_is"
                            If kind = "databases" Then db = ""
                            ' Only these catalogue views are mapped; any other sys or
                            ' information_schema view raises error 208, though SQL Server provides
                            ' it.
                            If Not {"databases", "objects", "tables", "views", "columns", "types", "tables_is", "columns_is"}.Contains(kind) Then
                                Throw New SqlErr(208, "Invalid object name '" & String.Join(".", parts.Select(Function(x) x.Name)) & "'.")
                            End If
                            If Not cats.Any(Function(c) c(0) = kind AndAlso Eq(c(1), db)) Then cats.Add({kind, db})
                            o.Add(New Tok("temp.[cat_" & kind & "$" & db & "]", "q"c, t.Pre))
                            i = j + 1 : Continue Do
                        End If
                        Dim di = names.FindIndex(Function(x) x = "dbo" OrElse x = "")
                        Dim keep As New List(Of Tok)(parts)
                        If di >= 0 AndAlso di < names.Count - 1 Then
                            keep.RemoveAt(di)
                            If di = 1 Then
                                If Eq(parts(0).Name, e.Db) Then keep.RemoveAt(0) Else e.Attach(parts(0).Name)
                            End If
                        ElseIf parts.Count = 2 AndAlso {"FROM", "JOIN", "INTO", "UPDATE", "TABLE"}.Contains(prevU) Then
                            If Eq(parts(0).Name, e.Db) Then keep.RemoveAt(0) Else e.Attach(parts(0).Name)
                        End If
                        For n = 0 To keep.Count - 1
                            If n > 0 Then o.Add(New Tok(".", "p"c, ""))
                            o.Add(New Tok(keep(n).T, keep(n).K, If(n = 0, t.Pre, "")))
                        Next
                        i = j + 1 : Continue Do
                    End If
                End If
                Dim nx = If(i + 1 < st.Count, st(i + 1).T, ""), nx2 = If(i + 2 < st.Count, st(i + 2).T, "")
                If t.K = "w"c Then
                    Dim rep As String = Nothing
                    Select Case t.U
                        ' All three become the connection's last inserted rowid: IDENT_CURRENT's
                        ' table argument is skipped, and SQL Server's distinction between the
                        ' current scope (SCOPE_IDENTITY) and any scope including triggers
                        ' (@@IDENTITY) is lost.
                        Case "SCOPE_IDENTITY", "@@IDENTITY", "IDENT_CURRENT" : rep = "last_insert_rowid()"
                        Case "GETDATE", "SYSDATETIME", "CURRENT_TIMESTAMP", "SYSDATETIMEOFFSET" : rep = "(strftime('%Y-%m-%d %H:%M:%f','now','localtime'))"
                        Case "GETUTCDATE", "SYSUTCDATETIME" : rep = "(strftime('%Y-%m-%d %H:%M:%f','now'))"
                        ' Any argument is skipped, so this always gives the current database name,
                        ' where SQL Server's DB_NAME(id) names the database with that id.
                        Case "DB_NAME" : rep = "'" & e.Db.Replace("'", "''") & "'"
                        ' The count is written in as a literal when the statement is translated,
                        ' not read when it runs as in SQL Server.
                        Case "@@TRANCOUNT" : rep = CStr(e.TranCount)
                        Case "@@ROWCOUNT" : rep = "changes()"
                        Case "@@VERSION" : rep = "'Microsoft SQL Server (SQLite stand-in)'"
                        Case "ISNULL" : If nx = "(" Then rep = "IFNULL"
                        ' SQLite LENGTH counts trailing spaces, which SQL Server's LEN leaves out,
                        ' so 'ab ' gives 3 here and 2 there.
                        Case "LEN" : If nx = "(" Then rep = "LENGTH"
                        Case "CLUSTERED", "NONCLUSTERED" : i += 1 : Continue Do
                    End Select
                    If rep IsNot Nothing Then
                        o.Add(New Tok(rep, "n"c, t.Pre))
                        If nx = "(" AndAlso (t.U <> "ISNULL" AndAlso t.U <> "LEN") Then
                            Dim d = 0
                            Do
                                i += 1
                                If st(i).T = "(" Then d += 1
                                If st(i).T = ")" Then d -= 1
                            Loop Until d = 0 OrElse i >= st.Count - 1
                        End If
                        i += 1 : Continue Do
                    End If
                    ' SELECT TOP n -> LIMIT n
                    If t.U = "TOP" AndAlso limit Is Nothing AndAlso (prevU = "SELECT" OrElse prevU = "DISTINCT") Then
                        If nx = "(" Then limit = nx2 : i += 4 Else limit = nx : i += 2
                        If i < st.Count AndAlso st(i).U = "PERCENT" Then Throw New SqlErr(50000, "TOP ... PERCENT is not supported by the stand-in.")
                        Continue Do
                    End If
                    ' table hints WITH (NOLOCK), index options WITH (PAD_INDEX = OFF, ...), ON [PRIMARY]
                    If t.U = "WITH" AndAlso nx = "(" AndAlso (nx2.ToUpperInvariant() = "NOLOCK" OrElse (i + 3 < st.Count AndAlso st(i + 3).T = "=")) Then
                        Dim d = 0
                        Do
                            i += 1
                            If st(i).T = "(" Then d += 1
                            If st(i).T = ")" Then d -= 1
                        Loop Until d = 0 OrElse i >= st.Count - 1
                        i += 1 : Continue Do
                    End If
                    If (t.U = "ON" OrElse t.U = "TEXTIMAGE_ON") AndAlso i + 1 < st.Count AndAlso Eq(st(i + 1).Name, "PRIMARY") AndAlso (i + 2 >= st.Count OrElse st(i + 2).U <> "KEY") Then
                        i += 2 : Continue Do
                    End If
                End If
                ' nvarchar(max) -> nvarchar(-1)
                If t.K = "w"c AndAlso t.U = "MAX" AndAlso prevU = "(" AndAlso nx = ")" AndAlso o.Count > 1 AndAlso o(o.Count - 2).K <> "p"c Then
                    o.Add(New Tok("-1", "n"c, "")) : i += 1 : Continue Do
                End If
                ' string + string -> ||
                If t.T = "+" AndAlso ((o.Count > 0 AndAlso o(o.Count - 1).K = "s"c) OrElse (i + 1 < st.Count AndAlso st(i + 1).K = "s"c)) Then
                    o.Add(New Tok("||", "p"c, t.Pre)) : i += 1 : Continue Do
                End If
                o.Add(t) : i += 1
            Loop
            If o.Count = 0 Then Return Nothing
            If o(0).U = "CREATE" AndAlso o.Count > 2 AndAlso o(1).U = "TABLE" Then o = CreateTable(o)
            Dim sql = Str(o)
            If limit IsNot Nothing Then sql &= " LIMIT " & limit
            Return sql
        End Function

        ''' <summary>CREATE TABLE: IDENTITY column -> INTEGER PRIMARY KEY AUTOINCREMENT; text columns compare
        ''' case-insensitively (COLLATE NOCASE) and date columns by value (COLLATE TSDT), as in SQL Server.</summary>
        Private Function CreateTable(o As List(Of Tok)) As List(Of Tok)
            Dim open = o.FindIndex(Function(x) x.T = "(")
            If open < 0 Then Return o
            Dim items As New List(Of List(Of Tok)), cur As New List(Of Tok), d = 0, close = o.Count
            For i = open + 1 To o.Count - 1
                Dim t = o(i)
                If t.T = "(" Then d += 1
                If t.T = ")" Then
                    If d = 0 Then close = i : Exit For
                    d -= 1
                End If
                If t.T = "," AndAlso d = 0 Then items.Add(cur) : cur = New List(Of Tok) : Continue For
                cur.Add(t)
            Next
            If cur.Count > 0 Then items.Add(cur)
            Dim identCol As String = Nothing
            For Each it In items
                If it.Count > 0 AndAlso it.Any(Function(x) x.U = "IDENTITY") AndAlso it(0).U <> "CONSTRAINT" Then identCol = it(0).Name
            Next
            Dim outItems As New List(Of String)
            For Each it In items
                If it.Count = 0 Then Continue For
                Dim f = it(0).U
                If {"CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK", "INDEX"}.Contains(f) Then
                    ' Inline INDEX definitions are dropped, whereas SQL Server creates those
                    ' indexes.
                    If f = "INDEX" Then Continue For
                    Dim pk = it.FindIndex(Function(x) x.U = "PRIMARY")
                    If pk >= 0 AndAlso identCol IsNot Nothing Then
                        Dim cols = it.Skip(pk).Where(Function(x) x.IsName AndAlso x.U <> "PRIMARY" AndAlso x.U <> "KEY" AndAlso x.U <> "ASC" AndAlso x.U <> "DESC").ToList()
                        If cols.Count = 1 AndAlso Eq(cols(0).Name, identCol) Then Continue For
                        it(pk) = New Tok("UNIQUE", "w"c, it(pk).Pre) : it.RemoveAt(pk + 1)
                    End If
                    outItems.Add(Str(it)) : Continue For
                End If
                ' column definition: name, type words, constraints
                Dim te = 1
                Do While te < it.Count AndAlso Not {"NOT", "NULL", "CONSTRAINT", "PRIMARY", "DEFAULT", "IDENTITY", "UNIQUE", "REFERENCES", "CHECK", "COLLATE", "ROWGUIDCOL"}.Contains(it(te).U)
                    te += 1
                Loop
                Dim typ = Str(it.Skip(1).Take(te - 1)).Replace("[", "").Replace("]", "").Trim()
                Dim rest As New List(Of Tok), isIdent = False, j = te
                Do While j < it.Count
                    Dim u = it(j).U
                    If u = "IDENTITY" Then
                        ' Any IDENTITY(seed, increment) arguments are skipped; numbering follows
                        ' SQLite AUTOINCREMENT, starting at 1 and stepping by 1.
                        isIdent = True : j += 1
                        If j < it.Count AndAlso it(j).T = "(" Then
                            Do While j < it.Count AndAlso it(j).T <> ")" : j += 1 : Loop
                            j += 1
                        End If
                        Continue Do
                    End If
                    If u = "PRIMARY" AndAlso identCol IsNot Nothing Then
                        j += 2 : If Not isIdent AndAlso Not Eq(it(0).Name, identCol) Then rest.Add(New Tok("UNIQUE", "w"c))
                        Continue Do
                    End If
                    rest.Add(it(j)) : j += 1
                Loop
                Dim bt = typ.ToLowerInvariant().Split("("c)(0).Trim()
                Dim coll = ""
                If isIdent Then
                    typ = "INTEGER PRIMARY KEY AUTOINCREMENT"
                ElseIf {"nvarchar", "varchar", "nchar", "char", "ntext", "text", "sysname", "xml"}.Contains(bt) Then
                    coll = " COLLATE NOCASE"
                ElseIf {"datetime", "smalldatetime", "datetime2", "date", "datetimeoffset"}.Contains(bt) Then
                    coll = " COLLATE TSDT"
                End If
                outItems.Add(it(0).Pre & it(0).T & " " & typ & coll & Str(rest))
            Next
            Return Lex(Str(o.Take(open + 1)) & String.Join(",", outItems) & ")")
        End Function
    End Module
End Namespace
