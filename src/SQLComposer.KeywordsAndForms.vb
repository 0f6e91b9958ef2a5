' Adds SQL keywords to the composer editor from menu items, reformats the query text, and opens
' Form1 with the current query and connection, either to design a form or to test it. Form1 is
' keyed by the current document's DokId and CurrentReportAccountItem. The saved form design under
' that key is loaded when Form1 opens, and SaveFormDesign writes it back when Form1 closes. Option
' Strict Off allows late-bound calls such as GetText on AppDb held as Object.
Option Strict Off
Option Explicit On

Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraBars
Imports VariableFormDesigner.MoveYourControls
Imports PoorMansTSqlFormatterLib


Partial Public Class SQLComposer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Snippet name used as the key for both GetFormBySnippetName and SetFormBySnippetName, so a
    ''' design loads and saves under the same entry only while this value stays unchanged between
    ''' opening and closing Form1.
    ''' </summary>
    Public CurrentReportAccountItem As String

    ''' <summary>
    ''' Within this class part it is only assigned, mirroring the tag box text on every change.
    ''' </summary>
    Public NewReportAccountItem As String

    ''' <summary>
    ''' Holds the most recently opened Form1. Each designer or test click replaces it with a new
    ''' instance, and earlier windows stay open with their own FormClosing handler still attached.
    ''' </summary>
    Public VarForm As Form1

    Private _ConnectionString As String

    Private Sub WHEREToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WHEREToolStripMenuItem.Click
        Try
            ' The spaces on both sides keep the keyword apart from whatever text lies on either
            ' side of the point where InsertText places it.
            InsertText(" WHERE ")
        Catch ex As Exception
            ' Errors are written to the log instead of shown to the user, with TargetSite naming
            ' the method that threw.
            LogWriter.WriteRow(ex.TargetSite.ToString(), ex.ToString())
        End Try
    End Sub

    Private Sub GROUPBYToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GROUPBYToolStripMenuItem.Click
        Try
            InsertText(" GROUP BY ")
        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString(), ex.ToString())
        End Try
    End Sub

    Private Sub ORDERBYToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ORDERBYToolStripMenuItem.Click
        Try
            InsertText(" ORDER BY ")
        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString(), ex.ToString())
        End Try
    End Sub

    Private Sub HEAVINGToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HEAVINGToolStripMenuItem.Click
        Try
            ' The inserted keyword is HAVING, whatever the menu item's name says.
            InsertText(" HAVING ")
        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString(), ex.ToString())
        End Try
    End Sub

    Private Sub JOINToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles JOINToolStripMenuItem.Click
        Try
            InsertText(" JOIN ")
        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString(), ex.ToString())
        End Try
    End Sub

    Private Sub LEFTJOINToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LEFTJOINToolStripMenuItem.Click
        Try
            InsertText(" LEFT JOIN ")
        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString(), ex.ToString())
        End Try
    End Sub

    Private Sub RIGHTJOINToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RIGHTJOINToolStripMenuItem.Click
        Try
            InsertText(" RIGHT JOIN ")
        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString(), ex.ToString())
        End Try
    End Sub

    Private Sub INNERJOINToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles INNERJOINToolStripMenuItem.Click
        Try
            InsertText(" INNER JOIN ")
        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString(), ex.ToString())
        End Try
    End Sub

    Private Sub OUTERJOINToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OUTERJOINToolStripMenuItem.Click
        Try
            InsertText(" OUTER JOIN ")
        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString(), ex.ToString())
        End Try
    End Sub


    ''' <summary>
    ''' The statement-starting items follow the same padded-insert and log-on-error pattern as the
    ''' clause items above.
    ''' </summary>
    Private Sub CREATEDATABASEToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CREATEDATABASEToolStripMenuItem.Click
        Try
            InsertText(" CREATE DATABASE ")
        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString(), ex.ToString())
        End Try
    End Sub

    Private Sub CREATEVIEWToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CREATEVIEWToolStripMenuItem.Click
        Try
            InsertText(" CREATE VIEW ")
        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString(), ex.ToString())
        End Try
    End Sub

    Private Sub CREATEPROCEDUREToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CREATEPROCEDUREToolStripMenuItem.Click
        Try
            InsertText(" CREATE PROCEDURE ")
        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString(), ex.ToString())
        End Try
    End Sub

    Private Sub ALTERTABLEToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ALTERTABLEToolStripMenuItem.Click
        Try
            InsertText(" ALTER TABLE ")
        Catch ex As Exception
            LogWriter.WriteRow(ex.TargetSite.ToString(), ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Returns focus to the editor on repaint unless the tag box holds it, so typing goes into the query.
    ''' </summary>
    Private Sub SQLComposer_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        If Not SqlTagName.Focused Then ComposerBox.Focus()
    End Sub

    Private Sub SqlTagName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SqlTagName.TextChanged
        ' Only this field changes here. CurrentReportAccountItem, which keys the saved form
        ' design, is left as it was.
        NewReportAccountItem = SqlTagName.Text
    End Sub

    Private Sub formatSql_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles FormatSqlText.ItemClick
        Dim sqlFormatting As SqlFormattingManager = New SqlFormattingManager
        ' Assigning Text replaces the whole editor content, so any earlier coloring is gone;
        ' FormatSQLColors must run afterwards to restore it.
        ComposerBox.Text = sqlFormatting.Format(ComposerBox.Text).ToString
        Call FormatSQLColors() 'change color according to syntaxdefinition           
    End Sub
    Private Sub RunFormDesigner_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles FormDesigner.ItemClick
        Dim languageDb As Object = MainForm.AppDb
        ' With no valid license the designer is not opened. A message with texts looked up by id
        ' in the language database is shown, then the license manager.
        If MainForm.LicenseValid = False Then
            MsgBox(languageDb.GetText(MainForm.MainLanguage, 5010), MsgBoxStyle.Critical, languageDb.GetText(MainForm.MainLanguage, 5011))
            LizenzManager.Show()
        Else

            ' Edit mode with test mode off; the test handler below sets the opposite pair.
            VarForm = New Form1
            VarForm.IsEditMode = True
            VarForm.IsTestMode = False
            VarForm.TopMost = True
            VarForm.Show()

            VarForm.QueryString = ComposerBox.Text
            VarForm.ConnectionString = MainForm._ConnectionString
            ' A connection type outside these four cases leaves ConnectionProvider at whatever
            ' Form1 sets by default.
            Select Case MainForm._ConnectionType
                Case DataTabControl.DbMode.IsSqlClient
                    VarForm.ConnectionProvider = "SQLSERVER"
                Case DataTabControl.DbMode.IsOracle
                    VarForm.ConnectionProvider = "ORACLE"
                Case DataTabControl.DbMode.IsOleDb
                    VarForm.ConnectionProvider = "OLEDB"
                Case DataTabControl.DbMode.IsMySql
                    VarForm.ConnectionProvider = "MYSQL"
            End Select

            ' An empty string means no design is stored for this document and snippet, so Form1
            ' keeps its own starting layout.
            Dim myform As String = MainForm.AppDb.GetFormBySnippetName(MainForm.CurrentDocument.DokId, CurrentReportAccountItem)
            If myform <> "" Then
                VarForm.SetForm(myform)
            End If
            ' The handler is attached to this new instance only, so each open window saves itself
            ' on close.
            AddHandler VarForm.FormClosing, AddressOf SaveFormDesign
            ' SaveSql is raised only while FormSaved is False, and the flag is then set, so later
            ' designer openings do not raise it again.
            If FormSaved = False Then
                RaiseEvent SaveSql()
                FormSaved = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the same Form1 setup as the designer but skips the license check and never raises
    ''' SaveSql. SaveFormDesign is still attached, so closing a test window also writes its design
    ''' back.
    ''' </summary>
    Private Sub FormTest_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles FormTesten.ItemClick
        Dim languageDb As Object = MainForm.AppDb
        VarForm = New Form1
        VarForm.IsEditMode = False
        VarForm.IsTestMode = True
        VarForm.TopMost = True
        VarForm.Show()

        VarForm.QueryString = ComposerBox.Text
        VarForm.ConnectionString = MainForm._ConnectionString
        Select Case MainForm._ConnectionType
            Case DataTabControl.DbMode.IsSqlClient
                VarForm.ConnectionProvider = "SQLSERVER"
            Case DataTabControl.DbMode.IsOracle
                VarForm.ConnectionProvider = "ORACLE"
            Case DataTabControl.DbMode.IsOleDb
                VarForm.ConnectionProvider = "OLEDB"
            Case DataTabControl.DbMode.IsMySql
                VarForm.ConnectionProvider = "MYSQL"
        End Select

        Dim myform As String = MainForm.AppDb.GetFormBySnippetName(MainForm.CurrentDocument.DokId, CurrentReportAccountItem)
        If myform <> "" Then
            VarForm.SetForm(myform)
        End If
        AddHandler VarForm.FormClosing, AddressOf SaveFormDesign
    End Sub
    ''' <summary>
    ''' Reads sender, so it saves the Form1 that is closing.
    ''' </summary>
    Private Sub SaveFormDesign(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The cast assumes the handler is attached only to Form1 instances, which holds for both
        ' places in this class that attach it.
        Dim closingForm As Form1 = CType(sender, Form1)
        Dim content As String = closingForm.GetForm()
        MainForm.AppDb.SetFormBySnippetName(MainForm.CurrentDocument.DokId, CurrentReportAccountItem, content)
        ' Hands topmost back to the composer once the designer window closes, so the composer is
        ' not left behind other windows.
        Me.TopMost = True
        closingForm.TopMost = False
        ' Runs after the save, so the reload sees the design just stored.
        Call ReloadQuickApps()
    End Sub
End Class
