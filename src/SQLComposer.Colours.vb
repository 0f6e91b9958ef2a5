' Colours the SQL in ComposerBox by splitting its text into tokens with the
' PoorMansTSqlFormatterLib tokenizer, then, for each token, finding every whole-word occurrence of
' its trimmed text in the rich-edit document and restyling those ranges. Each found range first
' gets the SnippetFont setting's font, then a foreground colour picked by the token's type and,
' for plain words, by its upper-cased value. Every range opened with BeginUpdateCharacters is
' closed with EndUpdateCharacters in whichever branch runs. A timer lets the user stop long runs
' about once a minute. Option Strict Off allows the implicit conversions used below, such as a
' string assigned to a numeric font size.
Option Strict Off
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Text
Imports System.Text.RegularExpressions
Imports MySql.Data.MySqlClient

Partial Public Class SQLComposer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tokens come from one read of ComposerBox.Text at the start, and the loop only changes
    ''' character properties, never the text, so the ranges FindAll returns keep pointing at the
    ''' right characters while the loop runs.
    ''' </summary>
    Private Sub FormatSQLColors()
        ' The timer starts when the method starts, so no prompt can appear within the first minute
        ' of colouring.
        Dim lastPrompt As Date = Now
        ' TimeSpan ticks are 100 nanoseconds, so 600000000 ticks is 60 seconds between prompts.
        Dim limit As New TimeSpan(600000000)
        Dim SQLFormatter As New PoorMansTSqlFormatterLib.SqlFormattingManager
        Dim Sql As String = ComposerBox.Text
        Dim cont As Boolean = False

        Dim Tokens As New PoorMansTSqlFormatterLib.TokenList
        Tokens = SQLFormatter.Tokenizer.TokenizeSQL(Sql)

        ' From here on, a runtime error in any statement is passed over and execution goes on with
        ' the next statement, so one failed search or property assignment does not end the
        ' colouring pass.
        On Error Resume Next
        For Each item In Tokens
            Dim itm As String
            Dim tokenValue As String = item.Value
            ' Trimming drops surrounding whitespace so the pattern matches the word itself, while
            ' the value comparisons further down use the untrimmed item.Value.
            Dim word As String = tokenValue.Trim()
            ' Regex.Escape makes characters such as "." or "(" match literally. The word-character
            ' checks on each side stop a short token such as IN from matching inside INSERT.
            itm = "(?<!\w)" + Regex.Escape(word) + "(?!\w)"
            Dim myreg As New System.Text.RegularExpressions.Regex(itm)
            ' FindAll searches the whole document, not only this token's position, so every
            ' occurrence of the same text is restyled at once; a later token with the same text
            ' restyles those ranges again, and its type then decides their colour.
            Dim hits As DevExpress.XtraRichEdit.API.Native.DocumentRange() = ComposerBox.Document.FindAll(myreg)
            ' Example: if 61 seconds have passed since the last prompt, 61 s exceeds the 60 s
            ' limit and the question is shown; answering No resets the timer, so the next prompt
            ' comes at least 60 seconds later.
            If Now - lastPrompt > limit Then
                If MsgBox(MainForm.AppDb.GetText(MainForm.MainLanguage, 5072), MsgBoxStyle.YesNo, MainForm.AppDb.GetText(MainForm.MainLanguage, 5073)) = MsgBoxResult.Yes Then
                    ' Yes leaves before the current token's hits are styled; ranges already done
                    ' keep their new formatting and the rest keep whatever they had.
                    Exit Sub
                Else
                    lastPrompt = Now
                End If
            End If

            ' An empty result array has UBound -1, so a token with no matches is skipped.
            If UBound(hits) >= 0 Then
                For howmany = 0 To UBound(hits)
                    ' Changes made to the returned properties take effect when EndUpdateCharacters
                    ' is called with the same object, which is why every branch of the type test
                    ' below ends with that call.
                    Dim myevent As DevExpress.XtraRichEdit.API.Native.CharacterProperties = ComposerBox.Document.BeginUpdateCharacters(hits(howmany))
                    ' Every hit gets the snippet font before any colour is chosen, so a hit whose
                    ' type or value matches nothing still has its font replaced but keeps its
                    ' previous colour.
                    myevent.FontName = My.Settings.SnippetFont.FontFamily.Name
                    ' The size is passed as a string and converted back to a number at run time,
                    ' which Option Strict Off permits.
                    myevent.FontSize = My.Settings.SnippetFont.Size.ToString
                    myevent.Bold = My.Settings.SnippetFont.Bold
                    myevent.Italic = My.Settings.SnippetFont.Italic
                    myevent.Strikeout = My.Settings.SnippetFont.Strikeout
                    myevent.Underline = My.Settings.SnippetFont.Underline

                    ' Only tokens typed OtherNode are compared against the word list; each If runs
                    ' independently, the listed values differ except for one repeated entry with
                    ' the same colour, so at most one colour is applied and the order of the
                    ' checks does not matter.
                    If item.Type = PoorMansTSqlFormatterLib.Interfaces.SqlTokenType.OtherNode Then
                        If UCase(item.Value) = "USE" Then myevent.ForeColor = Color.Crimson

                        ' Each colour group is held in a local Color so all words in the group
                        ' share one value and can be recoloured by changing a single line.
                        Dim Keywords As Color = Color.Blue
                        If UCase(item.Value) = "SELECT" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "FROM" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "WHERE" Then myevent.ForeColor = Keywords

                        If UCase(item.Value) = "INSERT" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "INTO" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "CREATE" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "DELETE" Then myevent.ForeColor = Keywords

                        If UCase(item.Value) = "DROP" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "ALTER" Then myevent.ForeColor = Keywords

                        If UCase(item.Value) = "UPDATE" Then myevent.ForeColor = Keywords

                        If UCase(item.Value) = "EXEC" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "EXECUTE" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "PROCEDURE" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "PROC" Then myevent.ForeColor = Keywords

                        If UCase(item.Value) = "TABLE" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "COLUMN" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "COL" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "GROUP" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "ORDER" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "HAVING" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "SORT" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "BY" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "IS" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "ASC" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "DESC" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "LOADFILE" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "SAVEFILE" Then myevent.ForeColor = Keywords

                        If UCase(item.Value) = "CONSTRAINT" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "PRIMARY" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "KEY" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "ROWNUM" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "TOP" Then myevent.ForeColor = Keywords

                        If UCase(item.Value) = "IDENTITY" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "IGNORE_DUP_KEY" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "STATISTICS_NORECOMPUTE" Then myevent.ForeColor = Keywords

                        If UCase(item.Value) = "PAD_INDEX" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "ALLOW_ROW_LOCKS" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "CLUSTERED" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "ALLOW_PAGE_LOCKS" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "STATISTICS_NORECOMPUTE" Then myevent.ForeColor = Keywords

                        If UCase(item.Value) = "TEXTIMAGE_ON" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "TEXTIMAGE_OFF" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "ON" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "OFF" Then myevent.ForeColor = Keywords

                        If UCase(item.Value) = "ALLOW" Then myevent.ForeColor = Keywords
                        If UCase(item.Value) = "DENY" Then myevent.ForeColor = Keywords

                        If UCase(item.Value) = "AS" Then myevent.ForeColor = Keywords


                        ' Join words get their own colour, distinct from the general keyword
                        ' colour above.
                        Dim alljoins As Color = Color.Navy
                        If UCase(item.Value) = "LEFT" Then myevent.ForeColor = alljoins
                        If UCase(item.Value) = "RIGHT" Then myevent.ForeColor = alljoins
                        If UCase(item.Value) = "OUTER" Then myevent.ForeColor = alljoins
                        If UCase(item.Value) = "INNER" Then myevent.ForeColor = alljoins
                        If UCase(item.Value) = "JOIN" Then myevent.ForeColor = alljoins

                        ' Transaction-control words share one colour.
                        Dim trancolor As Color = Color.DarkRed
                        If UCase(item.Value) = "TRANSACTION" Then myevent.ForeColor = trancolor
                        If UCase(item.Value) = "TRAN" Then myevent.ForeColor = trancolor
                        If UCase(item.Value) = "COMMIT" Then myevent.ForeColor = trancolor
                        If UCase(item.Value) = "ROLLBACK" Then myevent.ForeColor = trancolor

                        ' Flow-control words and the boolean operators share one colour.
                        Dim logic As Color = Color.OrangeRed
                        If UCase(item.Value) = "BEGIN" Then myevent.ForeColor = logic
                        If UCase(item.Value) = "END" Then myevent.ForeColor = logic
                        If UCase(item.Value) = "IF" Then myevent.ForeColor = logic
                        If UCase(item.Value) = "THEN" Then myevent.ForeColor = logic
                        If UCase(item.Value) = "ELSE" Then myevent.ForeColor = logic
                        If UCase(item.Value) = "ELSEIF" Then myevent.ForeColor = logic
                        If UCase(item.Value) = "AND" Then myevent.ForeColor = logic
                        If UCase(item.Value) = "OR" Then myevent.ForeColor = logic
                        If UCase(item.Value) = "NOT" Then myevent.ForeColor = logic

                        Dim variables As Color = Color.Indigo
                        If UCase(item.Value) = "DECLARE" Then myevent.ForeColor = variables
                        If UCase(item.Value) = "SET" Then myevent.ForeColor = variables

                        Dim datadefinitionandserverkeywords As Color = Color.SteelBlue

                        If UCase(item.Value) = "VARBINARY" Then myevent.ForeColor = datadefinitionandserverkeywords
                        ' Entries containing a space compare against the whole token value, so
                        ' they match only when the tokenizer returns that phrase as a single
                        ' token.
                        If UCase(item.Value) = "BINARY VARYING" Then myevent.ForeColor = datadefinitionandserverkeywords
                        If UCase(item.Value) = "VARCHAR" Then myevent.ForeColor = datadefinitionandserverkeywords
                        If UCase(item.Value) = "CHARACTER VARYING" Then myevent.ForeColor = datadefinitionandserverkeywords
                        If UCase(item.Value) = "CHARACTER" Then myevent.ForeColor = datadefinitionandserverkeywords
                        If UCase(item.Value) = "CHAR" Then myevent.ForeColor = datadefinitionandserverkeywords
                        If UCase(item.Value) = "DECIMAL" Then myevent.ForeColor = datadefinitionandserverkeywords
                        If UCase(item.Value) = "DEC" Then myevent.ForeColor = datadefinitionandserverkeywords
                        If UCase(item.Value) = "FLOAT" Then myevent.ForeColor = datadefinitionandserverkeywords
                        If UCase(item.Value) = "DOUBLE PRECISION" Then myevent.ForeColor = datadefinitionandserverkeywords
                        If UCase(item.Value) = "INTEGER" Then myevent.ForeColor = datadefinitionandserverkeywords
                        If UCase(item.Value) = "INT" Then myevent.ForeColor = datadefinitionandserverkeywords
                        If UCase(item.Value) = "NCHAR" Then myevent.ForeColor = datadefinitionandserverkeywords
                        If UCase(item.Value) = "NATIONAL CHARACTER" Then myevent.ForeColor = datadefinitionandserverkeywords
                        If UCase(item.Value) = "NATIONAL CHAR" Then myevent.ForeColor = datadefinitionandserverkeywords
                        If UCase(item.Value) = "NVARCHAR" Then myevent.ForeColor = datadefinitionandserverkeywords
                        If UCase(item.Value) = "NTEXT" Then myevent.ForeColor = datadefinitionandserverkeywords
                        If UCase(item.Value) = "BIGINT" Then myevent.ForeColor = datadefinitionandserverkeywords
                        If UCase(item.Value) = "TIMESTAMP" Then myevent.ForeColor = datadefinitionandserverkeywords

                        If UCase(item.Value) = "CAST" Then myevent.ForeColor = datadefinitionandserverkeywords
                        If UCase(item.Value) = "CONVERT" Then myevent.ForeColor = datadefinitionandserverkeywords
                        If UCase(item.Value) = "NULL" Then myevent.ForeColor = datadefinitionandserverkeywords

                        '----SQL date parts
                        If UCase(item.Value) = "DAY" Then myevent.ForeColor = datadefinitionandserverkeywords
                        If UCase(item.Value) = "WEEK" Then myevent.ForeColor = datadefinitionandserverkeywords
                        If UCase(item.Value) = "YEAR" Then myevent.ForeColor = datadefinitionandserverkeywords
                        If UCase(item.Value) = "HOUR" Then myevent.ForeColor = datadefinitionandserverkeywords
                        If UCase(item.Value) = "MINUTE" Then myevent.ForeColor = datadefinitionandserverkeywords
                        If UCase(item.Value) = "SECOND" Then myevent.ForeColor = datadefinitionandserverkeywords
                        If UCase(item.Value) = "DATEADD" Then myevent.ForeColor = datadefinitionandserverkeywords

                        ' MIN and MAX use DarkMagenta, the same colour as numbers and binary
                        ' values.
                        If UCase(item.Value) = "MIN" Then myevent.ForeColor = Color.DarkMagenta
                        If UCase(item.Value) = "MAX" Then myevent.ForeColor = Color.DarkMagenta

                        ' Commits the font and any colour set above for this OtherNode range.
                        ComposerBox.Document.EndUpdateCharacters(myevent)
                    ElseIf item.Type = PoorMansTSqlFormatterLib.Interfaces.SqlTokenType.MultiLineComment Then
                        ' Multi-line and single-line comments both become green.
                        myevent.ForeColor = Color.Green
                        ComposerBox.Document.EndUpdateCharacters(myevent)
                    ElseIf item.Type = PoorMansTSqlFormatterLib.Interfaces.SqlTokenType.SingleLineComment Then
                        myevent.ForeColor = Color.Green
                        ComposerBox.Document.EndUpdateCharacters(myevent)
                    ElseIf item.Type = PoorMansTSqlFormatterLib.Interfaces.SqlTokenType.BracketQuotedName Or item.Type = PoorMansTSqlFormatterLib.Interfaces.SqlTokenType.QuotedString Or item.Type = PoorMansTSqlFormatterLib.Interfaces.SqlTokenType.String Then
                        myevent.ForeColor = Color.RoyalBlue
                        ComposerBox.Document.EndUpdateCharacters(myevent)
                    ElseIf item.Type = PoorMansTSqlFormatterLib.Interfaces.SqlTokenType.Number Or item.Type = PoorMansTSqlFormatterLib.Interfaces.SqlTokenType.BinaryValue Then
                        myevent.ForeColor = Color.DarkMagenta
                        ComposerBox.Document.EndUpdateCharacters(myevent)
                    Else
                        ' Any other token type commits only the font reset, leaving its colour
                        ' unchanged.
                        ComposerBox.Document.EndUpdateCharacters(myevent)
                    End If

                Next
            End If

        Next
    End Sub

End Class
