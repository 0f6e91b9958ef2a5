' Implements the editing side of the SQL composer form: taking the main form's selection,
' inserting library items, highlighting search matches, and opening and saving scripts. Edits flow
' back to MainForm through the TextChanged handler, which copies the plain and RTF text there and
' clears FormSaved. Search highlighting is started from the toolbar and done in HighLightRTB.
' Errors in each handler are caught and written to LogWriter rather than shown to the user.
Imports Microsoft.VisualBasic.ControlChars
Imports DataManagerOne.DataTabControl
Imports System.Data.SqlClient
Imports System.IO
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Designer
Imports DevExpress.XtraCharts.Wizard
Imports DevExpress.XtraCharts.Native
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraRichEdit.Model
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraRichEdit.Services
Imports System.Text.RegularExpressions
Imports System.Web
Partial Public Class SQLComposer
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripSearch As System.Windows.Forms.ToolStripTextBox

    Public SqlText As String
    Sub ShowComposerWindow()
        ' Translates the main form's connection type into the ConnectionMode label; a value
        ' outside these four cases leaves ConnectionMode as it was.
        Select Case MainForm._ConnectionType
            Case DbMode.IsSqlClient
                ConnectionMode = "Native"
            Case DbMode.IsOleDb
                ConnectionMode = "OleDb"
            Case DbMode.IsOracle
                ConnectionMode = "Oracle"
            Case DbMode.IsMySql
                ConnectionMode = "MySql"
        End Select
        Dim selectionRTF As String
        selectionRTF = MainForm.SelectedText
        ' Only a non-empty selection replaces the composer's content. The whole document is
        ' deleted first, so the RTF from MainForm, with its formatting, is inserted into an empty
        ' document and becomes its entire content.
        If selectionRTF <> "" Then
            ComposerBox.Document.Delete(ComposerBox.Document.Range)
            ComposerBox.Document.InsertRtfText(ComposerBox.Document.CaretPosition, MainForm.SelectedTextRTF)
        End If

        SqlTagName.Text = CurrentReportAccountItem
    End Sub

    Private Sub SQLObjectLibrary_DoubleClick(sender As Object, e As EventArgs) Handles SQLObjectLibrary.DoubleClick
        Try
            ' The library item is lowercased and logged before it is inserted.
            Dim itemText As String = LCase(SQLObjectLibrary.Text.ToString)
            LogWriter.WriteRow("SQL", itemText)

            Dim selectionStart As Integer
            ' The selection start is a document position, not a string index, so the text from 0
            ' up to it is extracted and its length is used as the offset into ComposerBox.Text.
            ' For example, with the caret just after "SELECT " the offset is 7, and the item is
            ' inserted there.
            selectionStart = ComposerBox.Document.GetText(ComposerBox.Document.CreateRange(0, ComposerBox.Document.Selection.Start.ToInt)).Length
            ' Assigning Text replaces the whole document with a plain string that contains the
            ' insertion.
            ComposerBox.Text = ComposerBox.Text.Insert(selectionStart, itemText.ToString)

        Catch ex As Exception
            ' Failures are logged with the method that threw as the first value.
            LogWriter.WriteRow(ex.TargetSite.ToString, ex.ToString)
        End Try
    End Sub


    Private Sub HighLightRTB()
        Dim index As Integer = 0
        Try

            Dim searchText As String = ToolStripSearch.Text
            ' The search text is escaped, so characters like ( or * match literally. The
            ' lookarounds on each side make only whole-word matches count. An invalid
            ' pattern throws here and is only logged.
            Dim searchText2 As String = "(?<!\w)" & System.Text.RegularExpressions.Regex.Escape(searchText) & "(?!\w)"
            Dim regEx As New Regex(searchText2)
            ' FindAll returns every match. An empty result gives a UBound of -1, so the loop is
            ' skipped.
            Dim ranges As DocumentRange() = ComposerBox.Document.FindAll(regEx)
            Dim i As Integer
            If UBound(ranges) >= 0 Then
                For i = 0 To UBound(ranges)
                    ' Each match is recoloured inside its own BeginUpdateCharacters and
                    ' EndUpdateCharacters pair, and the new background takes effect when
                    ' EndUpdateCharacters is called.
                    Dim cprop As CharacterProperties = ComposerBox.Document.BeginUpdateCharacters(ranges(i))
                    cprop.BackColor = Color.Yellow
                    ComposerBox.Document.EndUpdateCharacters(cprop)
                Next
            End If
        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString, ex.ToString)
        End Try
    End Sub
    Private Sub txtSearch_GotFocus(sender As Object, e As EventArgs)

    End Sub
    Private Sub ComposerBox_TextChanged(sender As Object, e As EventArgs) Handles ComposerBox.TextChanged
        Try
            ' Any edit resets the search position fields to zero, then copies the plain and RTF
            ' text to MainForm and marks the form as unsaved.
            start = 0
            indexOfSearchText = 0
            SqlText = ComposerBox.Text
            MainForm.ComposerEditedText = ComposerBox.Text
            MainForm.ComposerEditedTextRTF = ComposerBox.RtfText
            FormSaved = False
        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString, ex.ToString)
        End Try
    End Sub

    Private Sub btnSearchRTF_Click(sender As Object, e As EventArgs)
        Try
            ' Runs the same whole-word highlight as the toolbar search button.
            HighLightRTB()
        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString, ex.ToString)

        End Try

    End Sub

    Private Sub ExecuteQuery_Click(sender As Object, e As EventArgs)
        Try
        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString, ex.ToString)

        End Try
    End Sub


    Private Sub sql_btn_OpenFile_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim openFileDialog1 As OpenFileDialog = New OpenFileDialog
        Try
            Dim initDir As String
            ' The dialog starts in the user's Documents folder and shows the .sql filter first.
            initDir = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            openFileDialog1.Filter = "SQL files (*.sql)|*.sql|All files (*.*)|*.*"
            openFileDialog1.InitialDirectory = initDir
            openFileDialog1.DefaultExt = "sql"
            openFileDialog1.AddExtension = True
            ' Cancelling the dialog leaves the current document unchanged.
            If openFileDialog1.ShowDialog() <> DialogResult.OK Then Return
            Dim file As String
            file = openFileDialog1.FileName
            ' Scripts saved here are RTF; any other .sql file is read as plain text.
            ComposerBox.LoadDocument(file, If(IO.File.ReadAllText(file).StartsWith("{\rtf"), DocumentFormat.Rtf, DocumentFormat.PlainText))
        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString, ex.ToString)
        End Try

    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Dim saveFileDialog1 As SaveFileDialog = New SaveFileDialog
        Try
            Dim initDir As String
            initDir = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            saveFileDialog1.Filter = "SQL files (*.sql)|*.sql|All files (*.*)|*.*"
            saveFileDialog1.InitialDirectory = initDir
            ' With AddExtension on, the suggested name SqlScript is saved as SqlScript.sql unless
            ' the user types another extension.
            saveFileDialog1.FileName = "SqlScript"
            saveFileDialog1.DefaultExt = "sql"
            saveFileDialog1.AddExtension = True
            If saveFileDialog1.ShowDialog() = DialogResult.OK Then
                Dim file As String
                file = saveFileDialog1.FileName
                ' Scripts are written as RTF even under a .sql extension. Open reads them back as
                ' RTF and other files as plain text.
                ComposerBox.SaveDocument(file, DocumentFormat.Rtf)
            End If
        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString, ex.ToString)
        End Try
    End Sub

    Private Sub sql_btn_SaveFile_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        Try
            ' This toolbar button highlights every whole-word match of the text in
            ' ToolStripSearch.
            HighLightRTB()
        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString, ex.ToString)

        End Try
    End Sub


End Class
