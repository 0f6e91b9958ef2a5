Imports DevExpress.XtraRichEdit.API.Native
Imports System.Text.RegularExpressions

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ComposerClosing hands these two fields to ComposerClose when the composer raises SaveSql. No
    ''' handler in this file assigns them.
    ''' </summary>
    Public ComposerEditedText, ComposerEditedTextRTF As String

    ' ===============================================================================================================
    '.1.2.1.1 SQL SCript anlegen
    Public Sub MarkSqlScript_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddMark.ItemClick
        Dim doc As Document = SqlScript.Document
        Dim SnippetName As String = ""
        ' A snippet needs both a current document id and an application id. If either is 0, only a
        ' message is shown and nothing is inserted.
        If CurrentDocument.DokId = 0 Or Me.ApplicationId = 0 Then
            MsgBox(AppDb.GetText(MainLanguage, 5028), MsgBoxStyle.OkOnly, AppDb.GetText(MainLanguage, 5029))
        Else
            ' From here on, any runtime error jumps to SnippetError, which shows Err.Description
            ' and ends the handler. If the error comes after the list entries are added, those
            ' entries stay.
            On Error GoTo SnippetError
            ' Each pass draws a new name and reloads the whole ScriptDefinition table to check it.
            ' The loop ends only at Exit While, with a name that is unused and passes the length
            ' and character checks.
            While (True)
                Dim Zufallszahl As New System.Random
                ' Random.Next excludes its upper bound, so the number runs from 1 to
                ' Integer.MaxValue - 1, for example "SqlSnippet_48213".
                SnippetName = "SqlSnippet_" & Zufallszahl.Next(1, Integer.MaxValue)
                SnippetName = Replace(SnippetName, " ", "_")

                If Me.ApplicationId = 0 Or CurrentDocument.DokId = 0 Then
                    MsgBox(AppDb.GetText(MainLanguage, 5028), MsgBoxStyle.Exclamation, AppDb.GetText(MainLanguage, 5030))
                    Exit Sub
                End If
                Dim Da As New TellanoDataSetTableAdapters.ScriptDefinitionTableAdapter
                Dim Tbl As New TellanoDataSet.ScriptDefinitionDataTable
                Da.Fill(Tbl)
                Dim myDataView As DataView = New DataView(Tbl)

                Dim Exists As Boolean = False
                ' A name counts as taken if it equals any row's SnippetName or CodeField. The loop
                ' keeps going after a match, which does not change the result.
                For Each Drv In myDataView
                    If Drv("SnippetName").ToString = SnippetName Or Drv("CodeField") = SnippetName Then
                        Exists = True
                    End If
                Next

                ' GoTo NextTry skips the checks below and starts the next pass with a fresh name.
                If Exists = True Then
                    GoTo NextTry
                End If

                ' A name that is too short or has characters outside letters, digits and
                ' underscore shows a message. The pass then falls through to NextTry and another
                ' name is drawn.
                If Len(SnippetName) < 5 Then
                    MsgBox(AppDb.GetText(MainLanguage, 5031), MsgBoxStyle.Exclamation, AppDb.GetText(MainLanguage, 5032))
                ElseIf Not Regex.IsMatch(SnippetName, "^[A-Za-z0-9_]+$") Then
                    MsgBox(AppDb.GetText(MainLanguage, 5033), MsgBoxStyle.Exclamation, "Snippet Name")
                Else
                    Exit While
                End If
NextTry:
            End While

            ' Field highlighting is switched to Always, in dark orange, for the whole script
            ' editor.
            Me.SqlScript.Options.Fields.HighlightMode = DevExpress.XtraRichEdit.FieldsHighlightMode.Always
            Me.SqlScript.Options.Fields.HighlightColor = Color.DarkOrange

            ' The name goes into both ScriptsOnForm and ScriptCollection. ScriptsOnForm_Click
            ' later uses a list position as the index of a bookmark.
            Me.ScriptsOnForm.Items.Add(SnippetName)
            Me.ScriptCollection.Strings.Add(SnippetName)

            ' A selection of 0 or 1 characters is replaced by an empty range at the caret. In that
            ' case the bookmark below covers no text and the box gets placeholder text. The other
            ' handlers collapse only an empty selection.
            If doc.Selection.Length <= 1 Then
                Dim caretPos As DocumentPosition = doc.CaretPosition
                Dim newRange As DocumentRange = doc.CreateRange(caretPos, 0)
                doc.Selection = newRange
            End If

            Dim iBookmark As Bookmark
            ' The bookmark takes the snippet name. btnOpenComposer finds it by that same name, so
            ' the two must stay identical.
            iBookmark = Me.SqlScript.Document.CreateBookmark(doc.Selection, SnippetName)

            ' The box goes at the end of the selection. Its Name equals the snippet name, which is
            ' how btnOpenComposer finds it.
            Dim docPosition As DocumentPosition = doc.CreatePosition(doc.Selection.End.ToInt)
            Dim TextBox As Shape = doc.InsertTextBox(docPosition)
            TextBox.Name = SnippetName

            TextBox.Line.Thickness = 1
            ' The frame colour comes from the SnippetFrameColor setting, while the result, log and
            ' chart boxes use fixed dark orange.
            TextBox.Line.Color = My.Settings.SnippetFrameColor

            Dim docPosNew As DocumentPosition = TextBox.TextBox.Document.Range.Start
            If doc.GetText(doc.Selection).ToString = "" Then
                TextBox.TextBox.Document.InsertText(docPosNew, "/*'" & SnippetName & "'*/")
            Else
                TextBox.TextBox.Document.InsertText(docPosNew, doc.GetText(doc.Selection).ToString)
            End If

            TextBox.RelativeHorizontalPosition = CType(1, ShapeRelativeHorizontalPosition)
            TextBox.RelativeVerticalPosition = CType(1, ShapeRelativeVerticalPosition)
            ' An automatic height rule lets the box grow with its content.
            TextBox.TextBox.HeightRule = TextBoxSizeRule.Auto

            ' Selecting the new last entry makes it SelectedValue, which btnOpenComposer reads in
            ' the next call.
            Me.ScriptsOnForm.SelectedIndex = Me.ScriptsOnForm.Items.Count - 1

            ' The composer opens straight away on the new snippet. If the licence is invalid, that
            ' call only shows the licence manager and returns.
            btnOpenComposer_ItemClick(sender, e)

            ' The quick-save form is filled from CurrentDocument plus the script text and RTF,
            ' which now include the new box. Its save button is then clicked in code.
            Dim QSave As New QuickSaveForm
            With QSave
                .ID = CurrentDocument.DokId
                .MyTitel = CurrentDocument.Title
                .MyDocumentOwner = CurrentDocument.OwnerId
                .MyDatabase = CurrentDocument.Database
                .MyScriptText = Me.SqlScript.Text
                .MyScriptrtf = Me.SqlScript.RtfText
                .MyVersion = CurrentDocument.Version
                .MyConnection = CurrentDocument.ConnectionId
                .MyEnvironment = CurrentDocument.Environment
                .MyConnectionString = CurrentDocument.ConnectionString
                .MyConnectionProvider = CurrentDocument.ConnectionProvider
                .IsArchived = CurrentDocument.IsArchived
                .UpdateDocument = True
                .SaveDocument.PerformClick()
            End With
        End If
        ' Exit Sub keeps the normal path from running into the error handler below.
        Exit Sub
SnippetError:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Snippet Name")
    End Sub

    ''' <summary>
    ''' This adds a result placeholder box for the snippet selected in ScriptsOnForm. It creates no
    ''' bookmark.
    ''' </summary>
    Private Sub AddResult_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddResult.ItemClick
        If CurrentDocument.DokId = 0 Or Me.ApplicationId = 0 Then
            MsgBox(AppDb.GetText(MainLanguage, 5028), MsgBoxStyle.OkOnly, AppDb.GetText(MainLanguage, 5029))
        Else
            Dim doc As Document = SqlScript.Document
            Dim Snippetname As String = ""

            ' Answering No jumps to COUt and inserts nothing. Answering Yes with an invalid name
            ' shows a message and asks the same question again.
            While (True)
                ' The text's {Replace} marker is swapped for the selected snippet name.
                Dim resQuery As MsgBoxResult = MsgBox(Replace(AppDb.GetText(MainLanguage, 5034), "{Replace}", Me.ScriptsOnForm.SelectedValue), MsgBoxStyle.YesNo, AppDb.GetText(MainLanguage, 5035))
                If resQuery = MsgBoxResult.Yes Then
                    Snippetname = Convert.ToString(Me.ScriptsOnForm.SelectedValue)
                    ' With nothing selected, Convert.ToString returns an empty string and the
                    ' handler ends.
                    If Snippetname = "" Then Exit Sub
                    ' Spaces become underscores, so "my snippet" is checked and used as
                    ' "my_snippet".
                    Snippetname = Replace(Snippetname, " ", "_")
                    If Not Regex.IsMatch(Snippetname, "^[A-Za-z0-9_]+$") Then
                        MsgBox(AppDb.GetText(MainLanguage, 5033), MsgBoxStyle.Exclamation, "Snippet Name")
                    Else
                        Exit While
                    End If
                Else
                    GoTo COUt
                End If
            End While

            If doc.Selection.Length = 0 Then
                Dim caretPos As DocumentPosition = doc.CaretPosition
                Dim newRange As DocumentRange = doc.CreateRange(caretPos, 0)
                doc.Selection = newRange
            End If

            Dim docPosition As DocumentPosition = doc.CreatePosition(doc.Selection.End.ToInt)
            Dim TextBox As Shape = doc.InsertTextBox(docPosition)
            ' The box name gets the prefix "Table_", for example "Table_SqlSnippet_48213". This
            ' keeps it apart from the snippet box, whose name has no prefix.
            TextBox.Name = "Table_" & Snippetname

            TextBox.Line.Thickness = 1
            TextBox.Line.Color = Color.DarkOrange

            Dim TextPosition As DocumentPosition = TextBox.TextBox.Document.Range.Start
            ' The box text is message 5036 followed by a space and the snippet name.
            TextBox.TextBox.Document.InsertText(TextPosition, AppDb.GetText(MainLanguage, 5036) & " " & Snippetname)

            TextBox.RelativeHorizontalPosition = CType(1, ShapeRelativeHorizontalPosition)
            TextBox.RelativeVerticalPosition = CType(1, ShapeRelativeVerticalPosition)
            TextBox.TextBox.HeightRule = TextBoxSizeRule.Auto
COUt:
        End If
    End Sub

    ''' <summary>
    ''' This follows the same steps as AddResult_ItemClick, but the box prefix is "DbLog_" and its
    ''' text comes from message 5037.
    ''' </summary>
    Private Sub AddLog_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddLog.ItemClick
        If CurrentDocument.DokId = 0 Or Me.ApplicationId = 0 Then
            MsgBox(AppDb.GetText(MainLanguage, 5028), MsgBoxStyle.OkOnly, AppDb.GetText(MainLanguage, 5029))
        Else
            Dim doc As Document = SqlScript.Document
            Dim Snippetname As String = ""

            While (True)
                Dim resQuery As MsgBoxResult = MsgBox("Wollen Sie für das Snippet '" & Me.ScriptsOnForm.SelectedValue & "' wirklich einen Log Bereich erstellen?", MsgBoxStyle.YesNo, "Resultat Bereich")
                If resQuery = MsgBoxResult.Yes Then
                    Snippetname = Convert.ToString(Me.ScriptsOnForm.SelectedValue)
                    If Snippetname = "" Then Exit Sub
                    Snippetname = Replace(Snippetname, " ", "_")
                    If Not Regex.IsMatch(Snippetname, "^[A-Za-z0-9_]+$") Then
                        MsgBox(AppDb.GetText(MainLanguage, 5033), MsgBoxStyle.Exclamation, "Snippet Name")
                    Else
                        Exit While
                    End If
                Else
                    GoTo COUt
                End If
            End While

            If doc.Selection.Length = 0 Then
                Dim caretPos As DocumentPosition = doc.CaretPosition
                Dim newRange As DocumentRange = doc.CreateRange(caretPos, 0)
                doc.Selection = newRange
            End If

            Dim docPosition As DocumentPosition = doc.CreatePosition(doc.Selection.End.ToInt)
            Dim TextBox As Shape = doc.InsertTextBox(docPosition)
            ' The "DbLog_" prefix means btnOpenComposer never matches this box, because it looks
            ' for the bare snippet name.
            TextBox.Name = "DbLog_" & Snippetname

            TextBox.Line.Thickness = 1
            TextBox.Line.Color = Color.DarkOrange

            Dim TextPosition As DocumentPosition = TextBox.TextBox.Document.Range.Start
            TextBox.TextBox.Document.InsertText(TextPosition, AppDb.GetText(MainLanguage, 5037) & " " & Snippetname)

            TextBox.RelativeHorizontalPosition = CType(1, ShapeRelativeHorizontalPosition)
            TextBox.RelativeVerticalPosition = CType(1, ShapeRelativeVerticalPosition)
            TextBox.TextBox.HeightRule = TextBoxSizeRule.Auto
COUt:
        End If
    End Sub

    ''' <summary>
    ''' This follows the same steps as AddResult_ItemClick, but the box prefix is "Chart_" and its
    ''' text comes from message 5061.
    ''' </summary>
    Private Sub AddChart_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddChart.ItemClick
        If CurrentDocument.DokId = 0 Or Me.ApplicationId = 0 Then
            MsgBox(AppDb.GetText(MainLanguage, 5028), MsgBoxStyle.OkOnly, AppDb.GetText(MainLanguage, 5029))
        Else
            Dim doc As Document = SqlScript.Document
            Dim Snippetname As String = ""

            While (True)
                Dim resQuery As MsgBoxResult = MsgBox("Wollen Sie für das Snippet '" & Me.ScriptsOnForm.SelectedValue & "' wirklich einen Resultatbereich erstellen?", MsgBoxStyle.YesNo, "Resultat Bereich")
                If resQuery = MsgBoxResult.Yes Then
                    Snippetname = Convert.ToString(Me.ScriptsOnForm.SelectedValue)
                    If Snippetname = "" Then Exit Sub
                    Snippetname = Replace(Snippetname, " ", "_")
                    If Not Regex.IsMatch(Snippetname, "^[A-Za-z0-9_]+$") Then
                        MsgBox(AppDb.GetText(MainLanguage, 5033), MsgBoxStyle.Exclamation, "Snippet Name")
                    Else
                        Exit While
                    End If
                Else
                    GoTo COUt
                End If
            End While

            If doc.Selection.Length = 0 Then
                Dim caretPos As DocumentPosition = doc.CaretPosition
                Dim newRange As DocumentRange = doc.CreateRange(caretPos, 0)
                doc.Selection = newRange
            End If

            Dim docPosition As DocumentPosition = doc.CreatePosition(doc.Selection.End.ToInt)
            Dim TextBox As Shape = doc.InsertTextBox(docPosition)
            TextBox.Name = "Chart_" & Snippetname

            TextBox.Line.Thickness = 1
            TextBox.Line.Color = Color.DarkOrange

            Dim TextPosition As DocumentPosition = TextBox.TextBox.Document.Range.Start
            TextBox.TextBox.Document.InsertText(TextPosition, AppDb.GetText(MainLanguage, 5061) & " " & Snippetname)

            TextBox.RelativeHorizontalPosition = CType(1, ShapeRelativeHorizontalPosition)
            TextBox.RelativeVerticalPosition = CType(1, ShapeRelativeVerticalPosition)
            TextBox.TextBox.HeightRule = TextBoxSizeRule.Auto
COUt:
        End If
    End Sub


    '.1.2.1.2 Daten anzeigen 
    Private Sub btnPrintSelectedGrid_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnPrintSelectedGrid.ItemClick
        Try
            ' The print preview comes from the TabControlPages entry keyed by the selected tab
            ' page's name. If that lookup or the preview throws, message 5059 is shown instead.
            TabControlPages(XtraTabControl1.SelectedTabPage.Name).ShowPrintPreviewDialog()
        Catch ex As Exception
            MsgBox(AppDb.GetText(MainLanguage, 5059), MsgBoxStyle.Information, AppDb.GetText(MainLanguage, 5060))
        End Try
    End Sub

    Private Sub ScriptsOnForm_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ScriptsOnForm.Click
        Try
            ' The selection is first collapsed to an empty range at the caret, so the caret
            ' comparison below starts from a single position.
            SqlScript.Document.Selection = SqlScript.Document.CreateRange(SqlScript.Document.CaretPosition, 0)
            Dim myRange As DocumentRange
            Dim TextBox As DevExpress.XtraRichEdit.API.Native.Shape
            Dim shapeCol As DevExpress.XtraRichEdit.API.Native.ShapeCollection = SqlScript.Document.GetShapes(SqlScript.Document.Range)
            For Each TextBox In shapeCol
                Dim myTextBox As Shape = TextBox
                If myTextBox.Name = ScriptsOnForm.SelectedValue Then
                    myRange = myTextBox.TextBox.Document.Range
                End If
            Next

            ' The composer button is enabled once any list entry is selected.
            If Me.ScriptsOnForm.SelectedIndex >= 0 Then
                Me.btnOpenComposer.Enabled = True
            End If

            If ((Me.ScriptsOnForm.Items.Count > 0) And (Me.ScriptsOnForm.SelectedIndex >= 0)) Then
                Dim Doc As Document = Me.SqlScript.Document
                Dim UserCaret As DocumentPosition
                ' List position i is taken as Bookmarks.Item(i), so the list order must match the
                ' bookmark order. A caret before the bookmark moves to its end, and a caret at or
                ' after it moves to its start.
                If Doc.CaretPosition < Doc.Bookmarks.Item(Me.ScriptsOnForm.SelectedIndex).Range.Start Then
                    UserCaret = Doc.Bookmarks.Item(Me.ScriptsOnForm.SelectedIndex).Range.End
                    Me.SqlScript.Document.CaretPosition = UserCaret
                    Me.SqlScript.ScrollToCaret()
                    ' After scrolling to the caret, the view is moved 100 further down, so more of
                    ' the area after the bookmark is visible.
                    Dim ScrollF As Integer = Me.SqlScript.VerticalScrollPosition + 100
                    Me.SqlScript.VerticalScrollPosition = ScrollF
                Else
                    UserCaret = Doc.Bookmarks.Item(Me.ScriptsOnForm.SelectedIndex).Range.Start
                    Me.SqlScript.Document.CaretPosition = UserCaret
                    Me.SqlScript.ScrollToCaret()
                    Dim ScrollF As Integer = Me.SqlScript.VerticalScrollPosition - 100
                    ' The upward offset is clamped at 0. For example, a scroll position of 40
                    ' gives -60, so 0 is used.
                    If ScrollF >= 0 Then
                        Me.SqlScript.VerticalScrollPosition = ScrollF
                    Else
                        Me.SqlScript.VerticalScrollPosition = 0
                    End If
                End If
                ' Selecting the bookmark range highlights the snippet's text in the editor.
                Doc.SelectBookmark(Doc.Bookmarks.Item(Me.ScriptsOnForm.SelectedIndex))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' ===============================================================================================================

    '.1.3.1 SQL Comopser aufzerufen 
    Private Sub btnOpenComposer_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnOpenComposer.ItemClick
        Dim doc As Document = SqlScript.Document

        ' With an invalid licence, the licence manager opens and the composer does not.
        If LicenseValid = False Then
            MsgBox(AppDb.GetText(MainLanguage, 5010), MsgBoxStyle.Critical, AppDb.GetText(MainLanguage, 5011))
            LizenzManager.Show()
            Exit Sub
        End If

        Dim DokTextbox As Shape = Nothing
        Dim shapeCol As DevExpress.XtraRichEdit.API.Native.ShapeCollection = doc.GetShapes(doc.Range)
        For Each TextBox In shapeCol
            ' Only the box whose Name equals the selected value matches. With no selection or no
            ' such box, the handler returns without a message.
            If TextBox.Name = ScriptsOnForm.SelectedValue Then
                DokTextbox = TextBox
                Exit For
            End If
        Next
        If DokTextbox Is Nothing Then Exit Sub

        Dim myStringValue = Me.ScriptsOnForm.SelectedValue.ToString
        ' The bookmark is looked up by the same name, which relies on MarkSqlScript_ItemClick
        ' creating both under one name.
        Dim myBookmark As Bookmark = doc.Bookmarks.Item(myStringValue)

        ' The box content is stored as plain text and RTF. The SelectedText and SelectedTextRTF
        ' properties expose it.
        _SelectedText = DokTextbox.TextBox.Document.GetText(DokTextbox.TextBox.Document.Range)
        _SelectedTextRTF = DokTextbox.TextBox.Document.GetRtfText(DokTextbox.TextBox.Document.Range)
        SQLComposer.CurrentReportAccountItem = myBookmark.Name
        SQLComposer.Show()

        SQLComposer.ShowComposerWindow()
        ' Removing before adding leaves exactly one SaveSql subscription, however often the
        ' composer is opened.
        RemoveHandler SQLComposer.SaveSql, AddressOf ComposerClosing
        AddHandler SQLComposer.SaveSql, AddressOf ComposerClosing
    End Sub

    Private Sub ComposerClosing()
        ' The handler unsubscribes itself after the hand-off, so each opening of the composer
        ' leads to at most one ComposerClose call.
        ComposerClose(ComposerEditedText, ComposerEditedTextRTF)
        RemoveHandler SQLComposer.SaveSql, AddressOf ComposerClosing
    End Sub

End Class
