Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports DataManagerOne.ApplicationData

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ContextChangeSnippetName As System.Windows.Forms.ContextMenuStrip

    Private Sub ComposerClose(ByRef ReplaceText As String, ByRef ReplaceTextRTF As String)

        Dim AppDb As New ApplicationData
        Dim adp As TellanoDataSetTableAdapters.ScriptDefinitionTableAdapter
        Dim doc As DevExpress.XtraRichEdit.API.Native.Document = SqlScript.Document
        Dim shapes As DevExpress.XtraRichEdit.API.Native.ShapeCollection = doc.GetShapes(doc.Range)

        Dim MyShape As DevExpress.XtraRichEdit.API.Native.Shape
        Dim CurentBookmark As DevExpress.XtraRichEdit.API.Native.Bookmark

        'Find Bookmark for current Shape
        On Error GoTo ComposerCloseFailed
        For Each shape As DevExpress.XtraRichEdit.API.Native.Shape In shapes
            MyShape = shape
            If MyShape.Name = ScriptsOnForm.SelectedValue Then Exit For
        Next shape

        'if no Bookmark was found, Exit procedure
        If MyShape Is Nothing OrElse MyShape.Name <> ScriptsOnForm.SelectedValue Then Exit Sub

        For Each bookmk As DevExpress.XtraRichEdit.API.Native.Bookmark In doc.Bookmarks
            If bookmk.Name = MyShape.Name Then CurentBookmark = bookmk
        Next bookmk

        'Ask for overwrite code, the old code is not recoverable
        Dim DoSave As Boolean = True
        If My.Settings.AskSnippetSave = True Then
            ' Answering No keeps the old code: nothing is replaced, formatted or saved.
            If MsgBox(AppDb.GetText(MainLanguage, 5038), vbYesNo, AppDb.GetText(MainLanguage, 5039)) = DialogResult.No Then DoSave = False
        End If
        If DoSave = False Then Exit Sub

        ' replace the code in Text and RTF
        If DoSave = True Then
            ' The text box is emptied first, so the inserted RTF becomes the whole content of the
            ' shape.
            MyShape.TextBox.Document.Replace(MyShape.TextBox.Document.Range, "")
            MyShape.TextBox.Document.InsertRtfText(MyShape.TextBox.Document.Range.Start, ReplaceTextRTF)
            _SelectedText = ReplaceText
            _SelectedTextRTF = ReplaceTextRTF
        End If

        ' set the font options for the added code
        If My.Settings.SnippetAutoFormatCode = True Then
            Dim cp As DevExpress.XtraRichEdit.API.Native.CharacterProperties
            ' Character changes only take effect when EndUpdateCharacters is called with the same
            ' properties object.
            cp = MyShape.TextBox.Document.BeginUpdateCharacters(MyShape.TextBox.Document.Range)
            '' Font background color
            cp.BackColor = Color.Transparent
            ''Fontname
            cp.FontName = My.Settings.SnippetFont.FontFamily.Name.ToString
            ''FontSize
            cp.FontSize = My.Settings.SnippetFont.Size.ToString
            ''Fontbold
            cp.Bold = My.Settings.SnippetFont.Bold
            ''Fontitalic
            cp.Italic = My.Settings.SnippetFont.Italic
            ''FontStrickout
            cp.Strikeout = My.Settings.SnippetFont.Strikeout
            ''FontUnderline
            cp.Underline = My.Settings.SnippetFont.Underline
            MyShape.TextBox.Document.EndUpdateCharacters(cp)
        End If

        ' Update the Script and save it to the Database
        ''Define and fill the dataset to udate the new or changed item
        adp = New DataManagerOne.TellanoDataSetTableAdapters.ScriptDefinitionTableAdapter
        Dim dataTable = New TellanoDataSet.ScriptDefinitionDataTable
        ' The whole table is loaded and then filtered in memory by document and snippet name.
        adp.Fill(dataTable)
        Dim dataView As New DataView(dataTable)

        dataView.RowFilter = "DokId=" & CurrentDocument.DokId & " AND SnippetName='" & CurentBookmark.Name & "'"
        ' No matching row means this snippet is new to the database, so a row is inserted instead
        ' of updated.
        If dataView.Count <= 0 Then
            adp.Insert(CurrentDocument.DokId, CurentBookmark.Name, ReplaceText, 1, SQLComposer.NewReportAccountItem, "", "", "", "", "", 0)
        Else

            Dim i As Integer = 0
            ''change the text or create a new database entry
            dataView.RowFilter = "DokId=" & CurrentDocument.DokId
            For Each Row As Object In dataTable.Rows
                ' Columns are read by position, so this depends on the column order of
                ' ScriptDefinitionDataTable. Row is Object, so the comparisons and SqlCode are
                ' resolved late-bound at run time.
                If Row(1) = CurrentDocument.DokId And (Row(2) = CurentBookmark.Name Or Row(5) = ScriptsOnForm.SelectedValue) Then
                    Row.SqlCode = ReplaceText
                End If
            Next
            ' One Update call writes every row changed in the loop.
            adp.Update(dataTable)
        End If

        'Update the Database definitions
        Dim f As New QuickSaveForm
        f.ID = CurrentDocument.DokId
        f.MyTitel = CurrentDocument.Title
        f.MyDocumentOwner = CurrentDocument.OwnerId
        f.MyDatabase = CurrentDocument.Database
        f.MyScriptText = SqlScript.Text
        f.MyScriptrtf = SqlScript.RtfText
        f.MyVersion = CurrentDocument.Version
        f.MyConnection = CurrentDocument.ConnectionId
        f.MyEnvironment = CurrentDocument.Environment
        f.MyConnectionString = CurrentDocument.ConnectionString
        f.MyConnectionProvider = CurrentDocument.ConnectionProvider
        f.IsArchived = CurrentDocument.IsArchived
        f.UpdateDocument = True
        AddMark.Enabled = True
        ' The save handler is called directly and the form is never shown.
        f.SaveDocument_Click(Nothing, Nothing)
        Exit Sub

ComposerCloseFailed:
        ' A missing bookmark or a failed database write stops here and is shown.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
    End Sub

    ''' <summary>
    ''' Without a valid license nothing is cleared and the license manager opens instead.
    ''' </summary>
    Public Sub FileNewItem1_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles FileNewItem1.ItemClick
        ''If no valid licence is found, return
        If LicenseValid = False Then
            MsgBox(AppDb.GetText(MainLanguage, 5010), MsgBoxStyle.Critical, AppDb.GetText(MainLanguage, 5011))
            LizenzManager.Show()
            Exit Sub
        End If
        ScriptsOnForm.Items.Clear()
        ScriptCollection.Strings.Clear()
        AddMark.Enabled = True
        btnOpenComposer.Enabled = False
        ' The lists are cleared before the new document is assigned, so no snippet from the
        ' previous document stays selectable.
        CurrentDocument = New SQLDocument
    End Sub

    Private Sub ScriptCollection_ListItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ListItemClickEventArgs) Handles ScriptCollection.ListItemClick
        Dim i As Integer = e.Index
        ScriptsOnForm.SelectedIndex = i
        ' This takes the bookmark by position, so the document's bookmark order has to match the
        ' order of ScriptsOnForm.
        SqlScript.Document.SelectBookmark(SqlScript.Document.Bookmarks.Item(ScriptsOnForm.SelectedIndex))

    End Sub

    Private Sub BarLinkDatabases_ItemDoubleClick1(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarLinkDatabases.ItemDoubleClick
        CreateConnectionStringRecord.ShowDialog()
    End Sub

    Private Sub BarLinkDatabases_ListItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ListItemClickEventArgs) Handles BarLinkDatabases.ListItemClick
        Dim i As Integer = e.Index
        Dim Entry = BarLinkDatabases.Strings(i).ToString
        Dim DBId As Integer = 0
        For Each objs In ConnectionList
            Dim cS = CType(objs, ApplicationData.ConnectionString)
            If cS.ConnectionName = Entry Then DBId = cS.ConnId
        Next
        ' Dictionary lookup throws KeyNotFoundException when no button is registered for DBId.
        ' This includes 0 when no connection name matched Entry.
        ConnectionLink(DBId).PerformClick()
    End Sub

    Private Sub NewConnection_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles NewConnection.ItemClick
        ''If no valid licence is found, return
        If LicenseValid = False Then
            MsgBox(AppDb.GetText(MainLanguage, 5010), MsgBoxStyle.Critical, AppDb.GetText(MainLanguage, 5011))
            LizenzManager.Show()
            Exit Sub
        End If
        CreateConnectionStringRecord.ShowDialog()
    End Sub

    Private Sub btnAnwendung_ItemClick(ByVal sender As Object, Optional ByVal e As DevExpress.XtraBars.ItemClickEventArgs = Nothing) _
      Handles btnAnwendung.ItemClick

        formApplicationManager.Show()

    End Sub

    ''' <summary>
    ''' KeyUp fires on every keystroke. The validation below runs before the Enter check, so an
    ''' invalid character raises its message on any key.
    ''' </summary>
    Private Sub SnippetName_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles SnippetName.KeyUp
        Dim CurentSnippetName As String = ScriptsOnForm.SelectedValue
        Dim CurentBookmark As DevExpress.XtraRichEdit.API.Native.Bookmark
        Dim CurentSnippetNameNew As String = SnippetName.Text
        Dim shapes As DevExpress.XtraRichEdit.API.Native.ShapeCollection = SqlScript.Document.GetShapes(SqlScript.Document.Range)

        ' Check if the entry has value
        If CurentSnippetNameNew = "" Then Exit Sub
        ' Replace the "space"- characters to "_" and allow no other special characters ... by now
        Dim CalculatedText As String = Replace(CurentSnippetNameNew, " ", "_")

        ''validate the input 1= only letters and numbers
        If Not System.Text.RegularExpressions.Regex.IsMatch(CalculatedText, "^[A-Za-z0-9_]+$") Then
            MsgBox(AppDb.GetText(MainLanguage, 5040), vbExclamation, "Bookmark Name")
            Exit Sub
        End If

        ''If KeyCode.return ( = 13), then we have to do our changes
        Select Case e.KeyCode
            Case Keys.Enter
                ' Renaming needs a document already stored in the database; DokId 0 blocks it.
                If ApplicationId = 0 Or CurrentDocument.DokId = 0 Then
                    MsgBox(AppDb.GetText(MainLanguage, 5028), MsgBoxStyle.Exclamation, AppDb.GetText(MainLanguage, 5030))
                    Exit Sub
                Else

                    ''Define and fill the dataset to udate the new item
                    Dim adp As New DataManagerOne.TellanoDataSetTableAdapters.ScriptDefinitionTableAdapter
                    Dim dataTable = New TellanoDataSet.ScriptDefinitionDataTable
                    adp.Fill(dataTable)
                    Dim dataView As New DataView(dataTable)

                    ''check if the snippet name already has another bookmark or sniptet with the same name
                    Dim isName = False
                    For Each dataRowView As Object In dataView
                        ' DokId is compared as text against the integer, and both CodeField and
                        ' SnippetName are checked for a clash within this document.
                        If dataRowView("DokId").ToString = CurrentDocument.DokId And
                           (dataRowView("CodeField") = CalculatedText Or dataRowView("SnippetName") = CalculatedText) Then
                            isName = True
                        End If
                    Next dataRowView

                    'Snippet Name exist in this Document?
                    If isName = True Then
                        MsgBox(AppDb.GetText(MainLanguage, 5041), MsgBoxStyle.Critical, "Snippet Name")
                        ContextChangeSnippetName.Close()
                        Exit Sub
                    End If


                    'Change Snippet Name in Database (SQApplication.ScriptDefinition tabel)
                    AppDb.ChangeSnippetName(CurrentDocument.DokId, CurentSnippetName, CalculatedText)

                    ' Change the Index in Array
                    ScriptsOnForm.SetItemValue(CalculatedText, ScriptsOnForm.SelectedIndex)

                    ' Change the name in the Document

                    For Each shape As DevExpress.XtraRichEdit.API.Native.Shape In shapes
                        ' Companion shapes carry the snippet name behind a fixed prefix, so each
                        ' prefix has to be renamed along with it to keep the link.
                        Dim MyShape = shape
                        'Change name of Shape
                        If MyShape.Name = CurentSnippetName Then
                            MyShape.Name = CalculatedText ' Change Shape name
                        End If
                        If MyShape.Name = "Table_" & CurentSnippetName Then
                            MyShape.Name = "Table_" & CalculatedText ' Change Shape name
                        End If
                        If MyShape.Name = "Chart_" & CurentSnippetName Then
                            MyShape.Name = "Chart_" & CalculatedText ' Change Shape name
                        End If
                        If MyShape.Name = "DbLog_" & CurentSnippetName Then
                            MyShape.Name = "DbLog_" & CalculatedText ' Change Shape name
                        End If
                    Next shape

                    'Change CurentBookmark.Name
                    For Each bookmk As DevExpress.XtraRichEdit.API.Native.Bookmark In SqlScript.Document.Bookmarks
                        If bookmk.Name = CurentSnippetName Then
                            CurentBookmark = bookmk
                            ' A bookmark cannot be renamed, so a new one is created over the same
                            ' range. The old one is removed after the loop has ended.
                            SqlScript.Document.CreateBookmark(bookmk.Range, CalculatedText)
                            Exit For
                        End If
                    Next bookmk
                    If CurentBookmark IsNot Nothing Then SqlScript.Document.RemoveBookmark(CurentBookmark)

                    SqlScript.Refresh()

                    ''Call the Save Document and update that modified document
                    Dim f As New QuickSaveForm
                    f.ID = CurrentDocument.DokId
                    f.MyTitel = CurrentDocument.Title
                    f.MyDocumentOwner = CurrentDocument.OwnerId
                    f.MyDatabase = CurrentDocument.Database
                    f.MyScriptText = SqlScript.Text
                    f.MyScriptrtf = SqlScript.RtfText
                    f.MyVersion = CurrentDocument.Version
                    f.MyConnection = CurrentDocument.ConnectionId
                    f.MyEnvironment = CurrentDocument.Environment
                    f.MyConnectionString = CurrentDocument.ConnectionString
                    f.MyConnectionProvider = CurrentDocument.ConnectionProvider
                    f.IsArchived = CurrentDocument.IsArchived
                    f.UpdateDocument = True
                    AddMark.Enabled = True
                    ' This form is shown before its save handler runs, unlike the other quick
                    ' saves.
                    f.Show()
                    f.SaveDocument_Click(sender, e)

                    SnippetName.Clear()
                    ContextChangeSnippetName.Close()
                End If
        End Select
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click

        Dim Doc As DevExpress.XtraRichEdit.API.Native.Document
        Dim shapes As DevExpress.XtraRichEdit.API.Native.ShapeCollection
        Dim CurentBookmark As DevExpress.XtraRichEdit.API.Native.Bookmark

        Doc = SqlScript.Document
        shapes = doc.GetShapes(doc.Range)
        Dim ReplaceName As String
        ReplaceName = ScriptsOnForm.SelectedValue

        'Check if the SnippetName have data behind
        Dim Msg = MsgBox(Replace(AppDb.GetText(MainLanguage, 5086), "{Replace}", ReplaceName), MsgBoxStyle.YesNo, AppDb.GetText(MainLanguage, 5087))
        If Msg = vbNo Then Exit Sub

        'Delete all quick Apps from Database, based on Application ID and DokId from this document
        Dim adqa As New TellanoDataSetTableAdapters.QuickAppTableAdapter
        adqa.Delete(ApplicationId, CurrentDocument.DokId, ReplaceName)

        'Delete all related Scripts from database preferences
        Dim adps As New TellanoDataSetTableAdapters.ScriptDefinitionTableAdapter
        adps.Delete(CurrentDocument.DokId, ReplaceName)

        ' Check if the SnippetName have bookmark or Shape , if yes then delete them
        CurentBookmark = doc.Bookmarks(ReplaceName)
        For Each shape As DevExpress.XtraRichEdit.API.Native.Shape In shapes

            If IsNothing(CurentBookmark) Then
                'Nothing found, so we do not need to delet
            ElseIf Not InStr(shape.Name, ReplaceName) = 0 Then

                doc.Selection = shape.Range
                doc.Delete(doc.Selection)

            End If
        Next shape
        If Not IsNothing(CurentBookmark) Then doc.RemoveBookmark(CurentBookmark)

        'Delete the entry from BarItem and the Listbox
        ScriptCollection.Strings.RemoveAt(ScriptsOnForm.SelectedIndex)
        ScriptsOnForm.Items.Remove(ScriptsOnForm.SelectedItem)

        'Post a quick saved action and save this document 
        Dim f As New QuickSaveForm
        f.ID = CurrentDocument.DokId
        f.MyTitel = CurrentDocument.Title
        f.MyDocumentOwner = CurrentDocument.OwnerId
        f.MyDatabase = CurrentDocument.Database
        f.MyScriptText = SqlScript.Text
        f.MyScriptrtf = SqlScript.RtfText
        f.MyVersion = CurrentDocument.Version
        f.MyConnection = CurrentDocument.ConnectionId
        f.MyEnvironment = CurrentDocument.Environment
        f.MyConnectionString = CurrentDocument.ConnectionString
        f.MyConnectionProvider = CurrentDocument.ConnectionProvider
        f.IsArchived = CurrentDocument.IsArchived
        f.UpdateDocument = True
        f.SaveDocument_Click(sender, e)

        doc = Nothing
    End Sub

    Private Sub ExecuteSingleSQL_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExecuteSingleSQL.ItemClick
        Dim Doc As DevExpress.XtraRichEdit.API.Native.Document
        Dim shapes As DevExpress.XtraRichEdit.API.Native.ShapeCollection
        Dim MyShape As DevExpress.XtraRichEdit.API.Native.Shape
        Dim sqlCode As String

        Doc = SqlScript.Document
        'If no valid licence is found, return
        If LicenseValid = False Then
            MsgBox(AppDb.GetText(MainLanguage, 5010), MsgBoxStyle.Critical, AppDb.GetText(MainLanguage, 5011))
            LizenzManager.Show()
            Exit Sub
        End If
        ' The flags are reset for each run so a previous exception or sequential run does not
        ' carry over.
        RunException = False
        RunSingleStep = True

        ''Load the Rich Text Document and
        shapes = Doc.GetShapes(Doc.Range)

        'Store the current selected Script-Sniped
        _CurrentExecutedSnippet = ScriptsOnForm.SelectedValue

        ' A document without shapes has no snippet to run.
        If shapes.Count < 1 Then
            Exit Sub
        Else
            For Each shape As DevExpress.XtraRichEdit.API.Native.Shape In shapes
                MyShape = shape
                If MyShape.Name = _CurrentExecutedSnippet Then
                    'Get the SQL Code
                    Exit For
                End If
            Next shape
        End If
        ' No shape bears the selected snippet's name: there is no snippet to run.
        If MyShape.Name <> _CurrentExecutedSnippet Then Exit Sub

        ' Only plain text is taken from the shape; formatting is ignored when executing.
        sqlCode = MyShape.TextBox.Document.GetText(MyShape.TextBox.Document.Range).ToString
        Try
            ''Continue, if we are still connected to the correct Connectionstring
            If _ConnectionString = "" = False Then
                ' A remembered string that differs from the document's string needs the user's Yes
                ' to continue. No leaves through Exit Sub, and the Finally block still refreshes
                ' the list.
                If _ConnectionString = CurrentDocument.ConnectionString = False Then
                    If MsgBox(AppDb.GetText(MainLanguage, 5012), MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, AppDb.GetText(MainLanguage, 5013)) = MsgBoxResult.No Then Exit Sub
                End If
            Else
                _ConnectionString = CurrentDocument.ConnectionString
            End If


            ''Connect to Database defined in the Document
            ConnectDatabase(CurrentDocument.ConnectionString)

            ''Collect all SQLCommand´s in the Document
            CreateCommandList(Me.SqlScript)

            'Exit Sub if no SQL Script is implemented, we must not do anything
            If Me.SqlCommandList.Count = 0 Then
                Exit Sub
            End If

            '' If a SQL Code has more than one SELECT statement, then we have to collect every single result in it's own table
            ''So if we execute our sniped, then check if we have more than one Result to collect, then change the rundesicion.
            ''When we execute Execute Sequential, we do that for every Snipped in the Document, all Snippets who has a bookmark.
            RunSequential = False
            ' Any non-empty SqlForm entry switches this run to ExecuteSequential instead of
            ' running only the selected snippet's code.
            For Each f As Object In SqlForm
                If Len(f) > 0 Then
                    RunSequential = True
                End If
            Next f

            If RunSequential = False Then
                ExecuteSqlCommands(sqlCode)

                ''Find the tab who was affected and change the RunStatus to True, or False if any error occured
                SqlCommandRunStatus(ScriptsOnForm.SelectedIndex) = True

                ' The error flag is taken from the result tab whose SnippetName1 shows the
                ' selected snippet.
                For Each snippet As KeyValuePair(Of String, DataTabControl) In TabControlPages
                    If snippet.Value.SnippetName1.Text = ScriptsOnForm.SelectedValue Then
                        If snippet.Value.IsSuccessful = True Then
                            SqlCommandHasError(ScriptsOnForm.SelectedIndex) = False
                        Else
                            SqlCommandHasError(ScriptsOnForm.SelectedIndex) = True
                        End If
                    End If
                Next

            Else
                ExecuteSequential(ScriptsOnForm.SelectedIndex, 1)

            End If
        Catch ex As Exception

            ' Any failure during connecting or executing is shown to the user instead of
            ' propagating.
            MsgBox(ex.Message, MsgBoxStyle.Critical, ex.Source)

        Finally
            ' The list is redrawn whether the run succeeded, failed or exited early, so the status
            ' shown stays current.
            ScriptsOnForm.Refresh()
        End Try


    End Sub


End Class
