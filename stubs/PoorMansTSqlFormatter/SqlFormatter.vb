' Stand-in for PoorMansTSqlFormatterLib (SqlFormattingManager, TokenList, Interfaces.IToken,
' Interfaces.SqlTokenType): a T-SQL tokenizer and a plain formatter (clauses on their own lines,
' keywords in capitals, one blank line between statements).

Namespace Global.PoorMansTSqlFormatterLib.Interfaces
    Public Enum SqlTokenType
        WhiteSpace
        OtherNode
        SingleLineComment
        MultiLineComment
        [String]
        QuotedString
        BracketQuotedName
        Number
        BinaryValue
        OpenParens
        CloseParens
        Comma
        Period
        Semicolon
        OtherOperator
    End Enum

    Public Interface IToken
        Property Value As String
        Property Type As SqlTokenType
    End Interface
End Namespace

Namespace Global.PoorMansTSqlFormatterLib
    Public Class Token
        Implements Interfaces.IToken
        Public Sub New(type As Interfaces.SqlTokenType, value As String)
            Me.Type = type : Me.Value = value
        End Sub
        Public Property Value As String Implements Interfaces.IToken.Value
        Public Property Type As Interfaces.SqlTokenType Implements Interfaces.IToken.Type
    End Class

    Public Class TokenList
        Inherits List(Of Interfaces.IToken)
    End Class

    ''' <summary>Splits T-SQL text into tokens; concatenating the values gives the input back.</summary>
    Public Class SqlTokenizer
        Private Shared ReadOnly TwoCharOps As String() = {"<=", ">=", "<>", "!=", "!<", "!>", "+=", "-=", "*=", "/=", "%=", "&=", "|=", "^=", "::", "||"}

        Public Function TokenizeSQL(sql As String) As TokenList
            Dim list As New TokenList
            If sql Is Nothing Then Return list
            Dim i As Integer = 0, n As Integer = sql.Length
            While i < n
                Dim c As Char = sql(i), s As Integer = i
                Dim nx As Char = If(i + 1 < n, sql(i + 1), ChrW(0))
                Dim t As Interfaces.SqlTokenType
                If Char.IsWhiteSpace(c) Then
                    While i < n AndAlso Char.IsWhiteSpace(sql(i)) : i += 1 : End While
                    t = Interfaces.SqlTokenType.WhiteSpace
                ElseIf c = "-"c AndAlso nx = "-"c Then
                    While i < n AndAlso sql(i) <> vbCr AndAlso sql(i) <> vbLf : i += 1 : End While
                    t = Interfaces.SqlTokenType.SingleLineComment
                ElseIf c = "/"c AndAlso nx = "*"c Then
                    Dim depth As Integer = 0
                    Do
                        If i + 1 < n AndAlso sql(i) = "/"c AndAlso sql(i + 1) = "*"c Then
                            depth += 1 : i += 2
                        ElseIf i + 1 < n AndAlso sql(i) = "*"c AndAlso sql(i + 1) = "/"c Then
                            depth -= 1 : i += 2
                        Else
                            i += 1
                        End If
                    Loop While depth > 0 AndAlso i < n
                    t = Interfaces.SqlTokenType.MultiLineComment
                ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso nx = "'"c) Then
                    If c <> "'"c Then i += 1
                    i = SkipQuoted(sql, i, "'"c)
                    t = Interfaces.SqlTokenType.String
                ElseIf c = """"c Then
                    i = SkipQuoted(sql, i, """"c)
                    t = Interfaces.SqlTokenType.QuotedString
                ElseIf c = "["c Then
                    i = SkipQuoted(sql, i, "]"c)
                    t = Interfaces.SqlTokenType.BracketQuotedName
                ElseIf c = "0"c AndAlso (nx = "x"c OrElse nx = "X"c) Then
                    i += 2
                    While i < n AndAlso Uri.IsHexDigit(sql(i)) : i += 1 : End While
                    t = Interfaces.SqlTokenType.BinaryValue
                ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso Char.IsDigit(nx)) OrElse (c = "$"c AndAlso Char.IsDigit(nx)) Then
                    If c = "$"c Then i += 1
                    While i < n AndAlso (Char.IsDigit(sql(i)) OrElse sql(i) = "."c) : i += 1 : End While
                    If i < n AndAlso (sql(i) = "e"c OrElse sql(i) = "E"c) Then
                        Dim j As Integer = i + 1
                        If j < n AndAlso (sql(j) = "+"c OrElse sql(j) = "-"c) Then j += 1
                        If j < n AndAlso Char.IsDigit(sql(j)) Then
                            i = j
                            While i < n AndAlso Char.IsDigit(sql(i)) : i += 1 : End While
                        End If
                    End If
                    t = Interfaces.SqlTokenType.Number
                ElseIf IsWordChar(c) OrElse (c = ":"c AndAlso (Char.IsLetter(nx) OrElse nx = "_"c) AndAlso (s = 0 OrElse sql(s - 1) <> ":"c)) Then
                    ' Words, @variables, #temp names and :name bind variables.
                    i += 1
                    While i < n AndAlso IsWordChar(sql(i)) : i += 1 : End While
                    t = Interfaces.SqlTokenType.OtherNode
                Else
                    i += 1
                    Select Case c
                        Case "("c : t = Interfaces.SqlTokenType.OpenParens
                        Case ")"c : t = Interfaces.SqlTokenType.CloseParens
                        Case ","c : t = Interfaces.SqlTokenType.Comma
                        Case "."c : t = Interfaces.SqlTokenType.Period
                        Case ";"c : t = Interfaces.SqlTokenType.Semicolon
                        Case Else
                            t = Interfaces.SqlTokenType.OtherOperator
                            If i < n AndAlso Array.IndexOf(TwoCharOps, c & sql(i)) >= 0 Then i += 1
                    End Select
                End If
                list.Add(New Token(t, sql.Substring(s, i - s)))
            End While
            Return list
        End Function

        Private Shared Function IsWordChar(c As Char) As Boolean
            Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c OrElse c = "$"c
        End Function

        ' Returns the index after the closing quote; a doubled closing quote stays inside.
        Private Shared Function SkipQuoted(sql As String, i As Integer, closing As Char) As Integer
            i += 1
            While i < sql.Length
                If sql(i) = closing Then
                    If i + 1 < sql.Length AndAlso sql(i + 1) = closing Then
                        i += 2
                    Else
                        Return i + 1
                    End If
                Else
                    i += 1
                End If
            End While
            Return i
        End Function
    End Class

    Public Class SqlFormattingManager
        Private Shared ReadOnly Keywords As New HashSet(Of String)(Split(
            "ADD ALL ALTER AND ANY AS ASC AUTHORIZATION BACKUP BEGIN BETWEEN BREAK BY CASCADE CASE CHECK CLOSE CLUSTERED COLLATE COLUMN COMMIT " &
            "CONSTRAINT CONTINUE CREATE CROSS CURRENT CURSOR DATABASE DEALLOCATE DECLARE DEFAULT DELETE DENY DESC DISTINCT DROP ELSE END ESCAPE EXCEPT " &
            "EXEC EXECUTE EXISTS FETCH FOR FOREIGN FROM FULL FUNCTION GO GOTO GRANT GROUP HAVING IDENTITY IF IN INDEX INNER INSERT INTERSECT INTO IS JOIN KEY LEFT LIKE " &
            "NOCOUNT NOT NULL OF OFF ON OPEN OR ORDER OUTER OUTPUT OVER PERCENT PRIMARY PRINT PROC PROCEDURE REFERENCES RETURN REVOKE RIGHT ROLLBACK " &
            "SAVE SELECT SET TABLE THEN TO TOP TRAN TRANSACTION TRIGGER TRUNCATE UNION UNIQUE UPDATE USE VALUES VIEW WHEN WHERE WHILE WITH NONCLUSTERED " &
            "INT INTEGER BIGINT SMALLINT TINYINT BIT DECIMAL NUMERIC FLOAT REAL MONEY CHAR VARCHAR NCHAR NVARCHAR TEXT NTEXT DATE DATETIME DATETIME2 VARBINARY BINARY MAX"), StringComparer.OrdinalIgnoreCase)
        ' Words that start a clause on a new line (at parenthesis depth 0, outside CASE ... END).
        Private Shared ReadOnly ClauseWords As New HashSet(Of String)(Split(
            "SELECT FROM WHERE GROUP ORDER HAVING INSERT VALUES UPDATE SET DELETE UNION EXCEPT INTERSECT INNER LEFT RIGHT FULL CROSS JOIN " &
            "CREATE ALTER DROP TRUNCATE EXEC EXECUTE USE DECLARE BEGIN END IF ELSE WHILE RETURN GO PRINT COMMIT ROLLBACK SAVE"), StringComparer.OrdinalIgnoreCase)
        Private Shared ReadOnly JoinPrefix As New HashSet(Of String)(Split("INNER LEFT RIGHT FULL CROSS OUTER"), StringComparer.OrdinalIgnoreCase)

        Public ReadOnly Property Tokenizer As New SqlTokenizer

        ''' <summary>
        ''' Puts clauses on their own lines but never indents them, unlike the library's standard
        ''' formatter, which by default indents nested clauses and subqueries with tabs.
        ''' </summary>
        Public Function Format(sql As String) As String
            Dim sb As New StringBuilder
            Dim depth As Integer = 0, caseDepth As Integer = 0
            Dim prev As Interfaces.IToken = Nothing, prevWord As String = "", prev2Word As String = ""
            Dim lineStart As Boolean = True, pendingBlank As Boolean = False
            For Each tk In Tokenizer.TokenizeSQL(sql)
                Dim v As String = tk.Value
                If tk.Type = Interfaces.SqlTokenType.WhiteSpace Then
                    ' A blank line in the input separates statements and is kept.
                    If v.Replace(vbCr, "").Split(CChar(vbLf)).Length > 2 Then pendingBlank = True
                    Continue For
                End If
                Dim word As String = If(tk.Type = Interfaces.SqlTokenType.OtherNode, v.ToUpperInvariant(), "")
                If word <> "" AndAlso Keywords.Contains(word) Then v = word
                Dim breakLine As Boolean = pendingBlank OrElse (word = "GO")
                If word <> "" AndAlso depth = 0 AndAlso caseDepth = 0 AndAlso ClauseWords.Contains(word) Then
                    If Not (word = "JOIN" AndAlso JoinPrefix.Contains(prevWord)) AndAlso Not (word = "IF" AndAlso prevWord = "ELSE") _
                       AndAlso Not (word = "FROM" AndAlso prevWord = "DELETE") Then breakLine = True
                End If
                If word = "CASE" Then caseDepth += 1
                If word = "END" AndAlso caseDepth > 0 Then caseDepth -= 1
                If Not lineStart AndAlso (breakLine OrElse prev.Type = Interfaces.SqlTokenType.SingleLineComment) Then
                    TrimEnd(sb) : sb.Append(vbCrLf) : lineStart = True
                End If
                If pendingBlank AndAlso sb.Length > 0 Then sb.Append(vbCrLf)
                pendingBlank = False
                If Not lineStart AndAlso NeedsSpace(prev, tk, prevWord, prev2Word) Then sb.Append(" "c)
                sb.Append(v)
                lineStart = False
                Select Case tk.Type
                    Case Interfaces.SqlTokenType.OpenParens : depth += 1
                    Case Interfaces.SqlTokenType.CloseParens : If depth > 0 Then depth -= 1
                    Case Interfaces.SqlTokenType.Semicolon : If depth = 0 Then pendingBlank = True
                End Select
                If word = "GO" Then pendingBlank = True
                prev = tk
                If tk.Type <> Interfaces.SqlTokenType.SingleLineComment AndAlso tk.Type <> Interfaces.SqlTokenType.MultiLineComment Then prev2Word = prevWord : prevWord = word
            Next
            TrimEnd(sb)
            Return sb.ToString()
        End Function

        Private Shared Sub TrimEnd(sb As StringBuilder)
            While sb.Length > 0 AndAlso sb(sb.Length - 1) = " "c : sb.Length -= 1 : End While
        End Sub

        Private Function NeedsSpace(prev As Interfaces.IToken, tk As Interfaces.IToken, prevWord As String, prev2Word As String) As Boolean
            Select Case tk.Type
                Case Interfaces.SqlTokenType.Comma, Interfaces.SqlTokenType.CloseParens, Interfaces.SqlTokenType.Period, Interfaces.SqlTokenType.Semicolon
                    Return False
                Case Interfaces.SqlTokenType.OpenParens
                    ' A function call keeps its parenthesis: COUNT(*), but IN (1, 2) and INTO t (a, b).
                    If prev.Type = Interfaces.SqlTokenType.OtherNode AndAlso Not Keywords.Contains(prevWord) AndAlso prev2Word <> "INTO" AndAlso prev2Word <> "TABLE" Then Return False
            End Select
            Return prev.Type <> Interfaces.SqlTokenType.OpenParens AndAlso prev.Type <> Interfaces.SqlTokenType.Period
        End Function
    End Class
End Namespace
