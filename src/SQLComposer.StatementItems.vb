' Generates SQL statement text from the checked nodes of SQLObjectTree and places it in the
' ComposerBox rich-text editor; the file also holds toolbar handlers for clearing, undo, redo,
' reloading and inserting single keywords. The delete, drop-column and drop-table generators walk
' a three-level tree (database, table, column) and collect the FullPath of every checked column.
' They group those paths into index-aligned database and table lists, then build one script per
' table in the dialect chosen by the form's ConnectionMode ("Native", "OleDb", "MySql" or
' "Oracle"). The drop-database handler reads checked top-level nodes instead. Every generator
' copies its text to the clipboard before inserting it, so text pasted over a selection comes from
' that clipboard.
Imports System.Data.SqlClient
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraRichEdit

Partial Public Class SQLComposer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the script name; ToolStripButton5 treats an empty value as no script selected and
    ''' refuses to reload.
    ''' </summary>
    Friend WithEvents SqlTagName As System.Windows.Forms.ToolStripTextBox

    ''' <summary>
    ''' Builds one DELETE FROM statement for each table that has at least one checked column, with
    ''' one editor insert per table. For example, in Native mode with Shop\Orders\Id checked, it
    ''' produces "USE Shop" and then "DELETE FROM Shop.dbo.Orders".
    ''' </summary>
    Private Sub ItemCreateDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemCreateDelete.Click
        Dim CheckedNodes As New ArrayList

        ' From here on, any runtime error skips the failing statement and execution continues, so
        ' a bad path yields partial text rather than an exception reaching the user.
        On Error Resume Next

        Dim CurrentDbNode As TreeNode
        Dim ColumnName, TableName, Databasename As String
        Dim CurrentTableNode, CurrentColumnNode As TreeNode

        ' Assumes the tree is database, then table, then column; only checked nodes at level 2 are
        ' collected, in tree order, which the grouping below relies on.
        For Each CurrentDbNode In SQLObjectTree.Nodes

            'Pobranie nazwy bazy danych
            Databasename = CurrentDbNode.Text

            'Rozwinięcie gałęzi z tabelami
            For Each CurrentTableNode In SQLObjectTree.Nodes(CurrentDbNode.Index).Nodes
                TableName = CurrentTableNode.Text

                'Rozwinięcie węzłów  kolumn
                For Each CurrentColumnNode In SQLObjectTree.Nodes(CurrentDbNode.Index).Nodes(CurrentTableNode.Index).Nodes
                    ColumnName = CurrentColumnNode.Text
                    If CurrentColumnNode.Level = 2 And CurrentColumnNode.Checked Then
                        ' FullPath joins the node texts with the TreeView path separator; the
                        ' Split on "\" below expects the default separator.
                        CheckedNodes.Add(CurrentColumnNode.FullPath)
                    End If

                Next CurrentColumnNode
            Next CurrentTableNode
        Next CurrentDbNode

        Dim varArr() As String

        Dim arrSourceScript, colarray, arrDestScript As New ArrayList

        Dim strDbName, strBuffer, strPom, strPom3 As String

        strDbName = ""
        strPom3 = ""
        strBuffer = ""

        Dim CheckedNode, CheckedTableNode As Object

        For Each CheckedNode In CheckedNodes
            strPom = CheckedNode
            ' A path such as "Shop\Orders\Id" splits into database, table and column; a name that
            ' itself contains "\" would shift these parts.
            varArr = strPom.Split("\")
            'Wyodrębienie nazwy bazy danych
            strDbName = varArr(0).ToString

            ' Paths arrive in tree order, so all columns of one table sit next to each other.
            ' Comparing with the previous path's database and table therefore lists each table
            ' once. arrSourceScript and colarray are always added together and stay index-aligned.
            If varArr(0).ToString & "\" & varArr(1).ToString <> strPom3 Then
                arrSourceScript.Add(varArr(0).ToString)
                colarray.Add(varArr(1).ToString)
            End If
            strPom3 = varArr(0).ToString & "\" & varArr(1).ToString
        Next CheckedNode

        ' tableIndex is the position of CheckedTableNode, so the database at the same position
        ' belongs to it even when two databases hold a table of that name.
        Dim tableIndex As Integer = -1
        ' CheckedTableNode is an Object, so the comparisons and concatenations with it below rely
        ' on late binding.
        For Each CheckedTableNode In colarray
            tableIndex += 1
            ' Rescans every collected path for each table, keeping only those whose table and
            ' database both match the current entry.
            For Each CheckedNode In CheckedNodes
                strPom = CheckedNode
                varArr = strPom.Split("\")
                strDbName = varArr(0).ToString
                strPom3 = varArr(1).ToString
                ' Stores the entry as "table.column", which differs from the bare column name the
                ' drop-column handler stores.
                If strPom3 = CheckedTableNode And strDbName = arrSourceScript(tableIndex) Then arrDestScript.Add("" & varArr(1).ToString & "." & varArr(2).ToString & "")
            Next CheckedNode

            strBuffer = ""
            If ConnectionMode = "Native" Then
                strBuffer = "USE " & arrSourceScript(tableIndex) & "" & Chr(13)
            End If

            ' Mid removes the last character, which is the trailing space of "DELETE ", so each
            ' mode branch supplies its own space before FROM.
            strBuffer = strBuffer & "DELETE "
            strBuffer = Mid(strBuffer, 1, Len(strBuffer) - 1)

            ' Native uses three-part db.dbo.table naming, OleDb and MySql use db.table, and Oracle
            ' uses the bare table name; any other mode leaves just "DELETE".
            If ConnectionMode = "Native" Then
                strBuffer = strBuffer & " FROM " & "" & arrSourceScript(tableIndex) & ".dbo." & CheckedTableNode & ""
            ElseIf ConnectionMode = "OleDb" Then
                strBuffer = strBuffer & " FROM " & "" & arrSourceScript(tableIndex) & "." & CheckedTableNode & ""
            ElseIf ConnectionMode = "MySql" Then
                strBuffer = strBuffer & " FROM " & "" & arrSourceScript(tableIndex) & "." & CheckedTableNode & ""

            ElseIf ConnectionMode = "Oracle" Then
                strBuffer = strBuffer & " FROM " & CheckedTableNode & ""

            End If

            ' One blank line before and two after keep the scripts of successive tables apart in
            ' the editor.
            strBuffer = Chr(13) & strBuffer & Chr(13) & Chr(13)


            ' Clearing and setting the clipboard replaces whatever the user had copied. The text
            ' is stored as plain text.
            System.Windows.Forms.Clipboard.Clear()
            Windows.Forms.Clipboard.SetText(strBuffer, Windows.Forms.TextDataFormat.Text)

            ' With no selection the text is inserted at the caret; otherwise the paste replaces the
            ' selection.
            If ComposerBox.Document.Selection.Length = 0 Then ComposerBox.Document.InsertText(ComposerBox.Document.CaretPosition, strBuffer) Else ComposerBox.Paste()
            ' The list is reused for the next table and must start empty for it.
            arrDestScript.Clear()
        Next CheckedTableNode

    End Sub

    ''' <summary>
    ''' Emits one ALTER TABLE … DROP COLUMN statement per checked column, grouped by table. For
    ''' example, in Native mode with Shop\Orders\Id and Shop\Orders\Total checked, the text is "USE
    ''' Shop" followed by " ALTER TABLE Shop.dbo.Orders DROP COLUMN Id;" and the same statement for
    ''' Total, each ending in a carriage return.
    ''' </summary>
    Private Sub ItemDropColumn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemDropColumn.Click
        Dim CheckedNodes As New ArrayList

        ' Errors are skipped statement by statement, as in the delete handler.
        On Error Resume Next

        Dim CurrentDbNode As TreeNode
        Dim ColumnName, TableName, Databasename As String
        Dim CurrentTableNode, CurrentColumnNode As TreeNode

        For Each CurrentDbNode In SQLObjectTree.Nodes

            'Pobranie nazwy bazy danych
            Databasename = CurrentDbNode.Text

            'Rozwinięcie gałęzi z tabelami
            For Each CurrentTableNode In SQLObjectTree.Nodes(CurrentDbNode.Index).Nodes
                TableName = CurrentTableNode.Text

                'Rozwinięcie węzłów  kolumn
                For Each CurrentColumnNode In SQLObjectTree.Nodes(CurrentDbNode.Index).Nodes(CurrentTableNode.Index).Nodes
                    ColumnName = CurrentColumnNode.Text
                    If CurrentColumnNode.Level = 2 And CurrentColumnNode.Checked Then
                        CheckedNodes.Add(CurrentColumnNode.FullPath)
                    End If

                Next CurrentColumnNode
            Next CurrentTableNode
        Next CurrentDbNode

        Dim varArr() As String

        Dim arrSourceScript, colarray, arrDestScript As New ArrayList

        Dim strDbName, strBuffer, strPom, strPom3 As String

        strDbName = ""
        strPom3 = ""
        strBuffer = ""

        Dim CheckedNode, CheckedTableNode, CheckedColNode As Object

        For Each CheckedNode In CheckedNodes
            strPom = CheckedNode
            varArr = strPom.Split("\")
            'Wyodrębienie nazwy bazy danych
            strDbName = varArr(0).ToString


            ' This uses the same adjacency grouping as the delete handler: arrSourceScript and
            ' colarray grow together, one entry per distinct database and table pair.
            If varArr(0).ToString & "\" & varArr(1).ToString <> strPom3 Then
                arrSourceScript.Add(varArr(0).ToString)
                colarray.Add(varArr(1).ToString)
            End If
            strPom3 = varArr(0).ToString & "\" & varArr(1).ToString
        Next CheckedNode

        ' tableIndex is the position of CheckedTableNode, so the database at the same position
        ' belongs to it even when two databases hold a table of that name.
        Dim tableIndex As Integer = -1
        For Each CheckedTableNode In colarray
            tableIndex += 1
            For Each CheckedNode In CheckedNodes
                strPom = CheckedNode
                varArr = strPom.Split("\")
                strDbName = varArr(0).ToString
                strPom3 = varArr(1).ToString
                ' Keeps only the column part of the path, because each DROP COLUMN already names
                ' its table.
                If strPom3 = CheckedTableNode And strDbName = arrSourceScript(tableIndex) Then arrDestScript.Add("" & varArr(2).ToString & "")
            Next CheckedNode
            strBuffer = ""
            If ConnectionMode = "Native" Then
                strBuffer = "USE " & arrSourceScript(tableIndex) & "" & Chr(13)
            End If

            ' Every column gets its own full statement with the table prefix repeated; for an
            ' unknown mode, only the "DROP COLUMN x;" part is written.
            For Each CheckedColNode In arrDestScript
                If ConnectionMode = "Native" Then
                    strBuffer = strBuffer & " ALTER TABLE " & "" & arrSourceScript(tableIndex) & ".dbo." & CheckedTableNode & " "
                ElseIf ConnectionMode = "OleDb" Then
                    strBuffer = strBuffer & " ALTER TABLE " & "" & arrSourceScript(tableIndex) & "." & CheckedTableNode & " "
                ElseIf ConnectionMode = "MySql" Then
                    strBuffer = strBuffer & " ALTER TABLE " & "" & arrSourceScript(tableIndex) & "." & CheckedTableNode & " "
                ElseIf ConnectionMode = "Oracle" Then
                    strBuffer = strBuffer & " ALTER TABLE " & CheckedTableNode & " "
                End If


                ' Every statement is terminated with a semicolon and a carriage return, so several
                ' columns of one table form a multi-statement script.
                strBuffer = strBuffer & "DROP COLUMN " & CheckedColNode & ";" & Chr(13)
            Next CheckedColNode

            strBuffer = Mid(strBuffer, 1, Len(strBuffer))
            strBuffer = Chr(13) & strBuffer & Chr(13) & Chr(13)

            System.Windows.Forms.Clipboard.Clear()
            Windows.Forms.Clipboard.SetText(strBuffer, Windows.Forms.TextDataFormat.Text)

            If ComposerBox.Document.Selection.Length = 0 Then ComposerBox.Document.InsertText(ComposerBox.Document.CaretPosition, strBuffer) Else ComposerBox.Paste()
            ' Clearing the list stops the next table's script from repeating this table's columns.
            arrDestScript.Clear()
        Next CheckedTableNode

    End Sub

    ''' <summary>
    ''' Emits one DROP TABLE for each table with any checked column, so checking a single column is
    ''' enough to select its table.
    ''' </summary>
    Private Sub ItemDropTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemDropTable.Click
        Dim CheckedNodes As New ArrayList

        ' As in the other generators, runtime errors skip the failing statement instead of
        ' aborting.
        On Error Resume Next

        Dim CurrentDbNode As TreeNode
        Dim ColumnName, TableName, Databasename As String
        Dim CurrentTableNode, CurrentColumnNode As TreeNode

        For Each CurrentDbNode In SQLObjectTree.Nodes

            'Pobranie nazwy bazy danych
            Databasename = CurrentDbNode.Text

            'Rozwinięcie gałęzi z tabelami
            For Each CurrentTableNode In SQLObjectTree.Nodes(CurrentDbNode.Index).Nodes
                TableName = CurrentTableNode.Text

                'Rozwinięcie węzłów  kolumn
                For Each CurrentColumnNode In SQLObjectTree.Nodes(CurrentDbNode.Index).Nodes(CurrentTableNode.Index).Nodes
                    ColumnName = CurrentColumnNode.Text
                    If CurrentColumnNode.Level = 2 And CurrentColumnNode.Checked Then
                        CheckedNodes.Add(CurrentColumnNode.FullPath)
                    End If

                Next CurrentColumnNode
            Next CurrentTableNode
        Next CurrentDbNode

        Dim varArr() As String

        Dim arrSourceScript, colarray, arrDestScript As New ArrayList

        Dim strDbName, strBuffer, strPom, strPom3 As String

        strDbName = ""
        strPom3 = ""
        strBuffer = ""

        Dim CheckedNode, CheckedTableNode As Object

        For Each CheckedNode In CheckedNodes
            strPom = CheckedNode
            varArr = strPom.Split("\")
            'Wyodrębienie nazwy bazy danych
            strDbName = varArr(0).ToString


            ' This groups paths into index-aligned database and table lists, with one entry per
            ' adjacent run of the same table.
            If varArr(0).ToString & "\" & varArr(1).ToString <> strPom3 Then
                arrSourceScript.Add(varArr(0).ToString)
                colarray.Add(varArr(1).ToString)
            End If
            strPom3 = varArr(0).ToString & "\" & varArr(1).ToString
        Next CheckedNode

        ' tableIndex is the position of CheckedTableNode, so the database at the same position
        ' belongs to it even when two databases hold a table of that name.
        Dim tableIndex As Integer = -1
        For Each CheckedTableNode In colarray
            tableIndex += 1
            For Each CheckedNode In CheckedNodes
                strPom = CheckedNode
                varArr = strPom.Split("\")
                strDbName = varArr(0).ToString
                strPom3 = varArr(1).ToString
                If strPom3 = CheckedTableNode And strDbName = arrSourceScript(tableIndex) Then arrDestScript.Add("" & varArr(2).ToString & "")
            Next CheckedNode
            strBuffer = ""
            If ConnectionMode = "Native" Then
                strBuffer = "USE " & arrSourceScript(tableIndex) & "" & Chr(13)
            End If


            If ConnectionMode = "Native" Then
                ' MySql wraps database and table in backticks, while the other modes emit the
                ' names bare; Oracle omits the database.
                strBuffer = strBuffer & " DROP TABLE " & "" & arrSourceScript(tableIndex) & ".dbo." & CheckedTableNode & ""
            ElseIf ConnectionMode = "OleDb" Then
                strBuffer = strBuffer & " DROP TABLE " & "" & arrSourceScript(tableIndex) & "." & CheckedTableNode & ""
            ElseIf ConnectionMode = "MySql" Then
                strBuffer = strBuffer & " DROP TABLE " & "`" & arrSourceScript(tableIndex) & "`.`" & CheckedTableNode & "`"
            ElseIf ConnectionMode = "Oracle" Then
                strBuffer = strBuffer & " DROP TABLE " & CheckedTableNode & ""
            End If


            ' Appends the terminating semicolon whatever the mode.
            strBuffer = Mid(strBuffer, 1, Len(strBuffer)) & ";"
            strBuffer = Chr(13) & strBuffer & Chr(13) & Chr(13)

            System.Windows.Forms.Clipboard.Clear()
            Windows.Forms.Clipboard.SetText(strBuffer, Windows.Forms.TextDataFormat.Text)

            If ComposerBox.Document.Selection.Length = 0 Then ComposerBox.Document.InsertText(ComposerBox.Document.CaretPosition, strBuffer) Else ComposerBox.Paste()
            arrDestScript.Clear()

        Next CheckedTableNode

    End Sub

    ''' <summary>
    ''' Works from checked database nodes at level 0, not from columns, and builds every statement
    ''' into one text inserted once.
    ''' </summary>
    Private Sub ItemDropDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemDropDatabase.Click
        Dim CheckedNodes As New ArrayList
        Dim Databasename As String
        Dim SQLCommand As String = ""

        ' Errors skip single statements, as in the other generators.
        On Error Resume Next

        Dim CurrentDbNode As TreeNode

        For Each CurrentDbNode In SQLObjectTree.Nodes
            'Pobranie nazwy bazy danych
            Databasename = CurrentDbNode.Text
            'Odczytanie czy węzeł bazy danych jest zaznaczony


            If CurrentDbNode.Level = 0 And CurrentDbNode.Checked Then
                ' Native emits "USE master" before the DROP DATABASE, as a database in use
                ' cannot be dropped. The name is trimmed.
                If ConnectionMode = "Native" Then
                    SQLCommand = SQLCommand & "USE master" & Chr(13)
                End If


                SQLCommand = SQLCommand & "DROP DATABASE " & Trim(CurrentDbNode.Text) & Chr(13)
            End If

        Next CurrentDbNode

        ' Strips the final carriage return and ends the text with ";", so only the last DROP
        ' DATABASE carries a semicolon. For example, with Shop and Test checked in Native mode,
        ' the text is "USE master", "DROP DATABASE Shop", "USE master", "DROP DATABASE Test;".
        SQLCommand = Mid(SQLCommand, 1, Len(SQLCommand) - 1) & ";"
        SQLCommand = Chr(13) & SQLCommand & Chr(13) & Chr(13)

        ' The clipboard is set first because Paste, used when text is selected, reads from it.
        System.Windows.Forms.Clipboard.Clear()
        Windows.Forms.Clipboard.SetText(SQLCommand, Windows.Forms.TextDataFormat.Text)
        If ComposerBox.Document.Selection.Length = 0 Then ComposerBox.Document.InsertText(ComposerBox.Document.CaretPosition, SQLCommand) Else ComposerBox.Paste()

    End Sub

    ''' <summary>
    ''' Reloads the editor from MainForm.SelectedText, replacing its whole content after a yes/no
    ''' prompt whose message and caption are looked up in MainForm.AppDb for MainForm.MainLanguage.
    ''' </summary>
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        If SqlTagName.Text <> "" Then
            If MsgBox(MainForm.AppDb.GetText(MainForm.MainLanguage, 5074), vbYesNo, MainForm.AppDb.GetText(MainForm.MainLanguage, 5075)) = vbYes Then
                ComposerBox.Text = MainForm.SelectedText
            End If
        Else
            ' Without a script name there is nothing to reload from, so only an information box is
            ' shown.
            MsgBox("No script name selected! To save this script to the reposit, close this window and click the 'Save' button.", vbInformation, "Unable to reload")
        End If
    End Sub


    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        ' Deletes the entire document range, which empties the editor.
        ComposerBox.Document.Delete(ComposerBox.Document.Range)
    End Sub

    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton11.Click
        ComposerBox.Undo()
    End Sub

    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton12.Click
        ComposerBox.Redo()
    End Sub

    ''' <summary>
    ''' The keyword buttons insert at the caret through InsertText; unlike the generators, they
    ''' never replace a selection or touch the clipboard.
    ''' </summary>
    Private Sub PutSELECT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PutSELECT.Click
        Try
            InsertText("SELECT ")
        Catch ex As Exception
            ' Records the failing method and the full exception text; the user sees nothing.
            LogWriter.WriteRow(ex.TargetSite.ToString, ex.ToString)
        End Try
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Try
            InsertText("INSERT ")
        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString, ex.ToString)
        End Try
    End Sub

    Private Sub DELETEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DELETEToolStripMenuItem.Click
        Try
            InsertText("DELETE ")
        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString, ex.ToString)
        End Try
    End Sub

    Private Sub FROMToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FROMToolStripMenuItem1.Click
        Try
            ' Inserts both keywords at once, ending in a space so a table name can follow
            ' directly.
            InsertText("DELETE FROM ")
        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString, ex.ToString)
        End Try
    End Sub


    Private Sub DROPToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DROPToolStripMenuItem.Click
        Try
            InsertText("DROP ")
        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts the text at the caret position and returns focus to the editor, so typing continues
    ''' right after the inserted keyword; failures are logged here before they can reach the
    ''' callers' own handlers.
    ''' </summary>
    Private Sub InsertText(ByRef sText As String)
        Try
            Dim StrX As String = sText
            ComposerBox.Document.InsertText(ComposerBox.Document.CaretPosition, StrX)
            Me.ComposerBox.Focus()
        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString, ex.ToString)
        End Try
    End Sub

    Private Sub FROMToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FROMToolStripMenuItem.Click
        Try
            ' The leading and trailing spaces separate FROM from the text before and after the
            ' caret.
            InsertText(" FROM ")
        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString, ex.ToString)
        End Try
    End Sub
End Class
