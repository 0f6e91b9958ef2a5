' Handles the main form's ribbon, list and timer events. These cover status-bar memory readings,
' framing and selecting snippets in the rich-text script editor, run-status colours per snippet,
' transaction mode and isolation level, and user preferences. Snippets exist twice: as named
' shapes in SqlScript's document and as entries in ScriptsOnForm. The SqlCommandRunStatus and
' SqlCommandHasError lists are read by list index, so they must stay aligned with the list items.
' Changing the transaction mode or isolation level empties the four transaction collections,
' closes the provider connections and reconnects through ConnectDatabase. Most preference handlers
' write to My.Settings and save at once.
Imports SKGL
Imports System.Globalization
Imports System.Threading
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Oracle.DataAccess.Client
Imports MySql.Data.MySqlClient
Imports VariableFormDesigner.MoveYourControls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars

Imports PoorMansTSqlFormatterLib.Interfaces
Imports PoorMansTSqlFormatterLib.Formatters
Imports PoorMansTSqlFormatterLib.ParseTreeNodes
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'TransactionHandling

    Friend WithEvents ConnectionRepository As DevExpress.XtraBars.Ribbon.RibbonPage
    ''' <summary>
    ''' Status-bar item whose caption TickTimer_Tick rewrites on each tick with the virtual-memory
    ''' percentage.
    ''' </summary>
    Friend WithEvents VirtualMemory As DevExpress.XtraBars.BarStaticItem
    ''' <summary>
    ''' Status-bar item whose caption TickTimer_Tick rewrites on each tick with the physical-memory
    ''' percentage.
    ''' </summary>
    Friend WithEvents PhysicalMemory As DevExpress.XtraBars.BarStaticItem

    ''' <summary>
    ''' Refreshes the memory captions and the window title on every timer tick, then repaints the
    ''' snippet list.
    ''' </summary>
    Private Sub TickTimer_Tick(sender As Object, e As EventArgs) Handles TickTimer.Tick
        Dim PhysicalMemPercent As Integer
        Dim VirtalMemPercent As Integer
        ' `/` always yields a Double, so the quotient is taken before multiplying and CInt rounds
        ' the result. For example, 100 / 16000 * (16000 - 12000) gives 25.
        PhysicalMemPercent = CInt(100 / My.Computer.Info.TotalPhysicalMemory * (My.Computer.Info.TotalPhysicalMemory - My.Computer.Info.AvailablePhysicalMemory))
        ' Same arithmetic as the physical figure, using the virtual-memory totals.
        VirtalMemPercent = CInt(100 / My.Computer.Info.TotalVirtualMemory * (My.Computer.Info.TotalVirtualMemory - My.Computer.Info.AvailableVirtualMemory))
        Dim phydesc As String = "Physical Mem Used [%] " & PhysicalMemPercent.ToString
        Dim vitdesc As String = "Virtual Mem Used [%] " & VirtalMemPercent.ToString
        PhysicalMemory.Caption = phydesc
        VirtualMemory.Caption = vitdesc
        ' The title joins the application name, the current document's title and DokId, and the
        ' text of the connection repository page, so it follows whichever document and connection
        ' are active.
        Me.Text = "SQL Data Manager Studio - [" & Me.ApplicationName & "]" & ">[" & Me.CurrentDocument.Title & " (" & CurrentDocument.DokId & ")]@[" & ConnectionRepository.Text & "]"
        ' Forces ScriptsOnForm to redraw, which runs ScriptsOnForm_DrawItem again, so colour
        ' changes from run-status updates show within one tick.
        ScriptsOnForm.Refresh()
    End Sub

    Private Sub NewDocumentCreated(DokId As ApplicationData.SQLDocument)
        MsgBox("newdocument")
    End Sub

    Private Sub FileOpenItem1_ItemClick(sender As Object, e As EventArgs) Handles FileOpenItem1.ItemClick, SqlScript.DocumentLoaded
    End Sub

    ''' <summary>
    ''' Toggles snippet frames on or off in the script document. The flag is flipped first, and then
    ''' every shape in the whole document range is repainted to match it.
    ''' </summary>
    Private Sub ToggleFramesOnOff_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ToggleFramesOnOff.ItemClick
        Try
            Dim Shapes As ShapeCollection = SqlScript.Document.GetShapes(SqlScript.Document.Range)

            If FrameOnOff = True Then
                FrameOnOff = False
            Else
                FrameOnOff = True
            End If

            For Each snippetShape As Shape In Shapes
                ' When frames are on, the line uses the colour stored in settings. When off, the
                ' line is transparent. Thickness stays 1 in both cases, so only visibility
                ' changes.
                If FrameOnOff Then
                    snippetShape.Line.Color = My.Settings.SnippetFrameColor
                    snippetShape.Line.Thickness = 1
                Else
                    snippetShape.Line.Color = Color.Transparent
                    snippetShape.Line.Thickness = 1
                End If
            Next
        Catch ex As Exception
            ' Any failure while reading or repainting shapes is shown to the user rather than
            ' rethrown.
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Moves the editor selection to the shape whose Name equals the selected list value, so shape
    ''' names are expected to match the list values.
    ''' </summary>
    Private Sub ScriptsOnForm_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ScriptsOnForm.SelectedIndexChanged
        ' Any failing statement is skipped and execution continues with the next one, so a missing
        ' shape or value does not stop the handler.
        On Error Resume Next
        Dim doc As Document = SqlScript.Document
        Dim Shapes As ShapeCollection = SqlScript.Document.GetShapes(SqlScript.Document.Range)
        Dim selValue As String = ScriptsOnForm.SelectedValue

        ' Collapses the selection to the start of the document first. If no shape matches, the
        ' selection stays there instead of on the previous snippet.
        Dim selRange As DocumentRange = doc.CreateRange(1, 1)
        doc.Selection = selRange

        For Each snippetShape As Shape In Shapes
            ' If several shapes share the name, the loop ends on the last one, so that one is
            ' selected.
            If snippetShape.Name = selValue Then
                doc.Selection = snippetShape.Range
            End If
        Next

    End Sub

    ''' <summary>
    ''' Opens the variable form designer for the selected snippet in edit mode. It requires a valid
    ''' license and a non-zero document and application id.
    ''' </summary>
    Private Sub AddVariableForm_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddVariableForm.ItemClick

        If LicenseValid = False Then
            MsgBox(AppDb.GetText(MainLanguage, 5010), MsgBoxStyle.Critical, AppDb.GetText(MainLanguage, 5011))
            LizenzManager.Show()
            Exit Sub
        End If

        ' A zero DokId or ApplicationId means no saved document or application, so there is
        ' nothing to attach a form to.
        If CurrentDocument.DokId = 0 Or ApplicationId = 0 Then
            MsgBox(AppDb.GetText(MainLanguage, 5028), MsgBoxStyle.OkOnly, AppDb.GetText(MainLanguage, 5029))
            Exit Sub
        End If

        Dim addFormVariables As New VariableFormDesigner.MoveYourControls.Form1
        addFormVariables = New VariableFormDesigner.MoveYourControls.Form1
        addFormVariables.IsEditMode = True
        addFormVariables.IsTestMode = False
        addFormVariables.TopMost = True
        ' Show is modeless, so this method returns while the designer stays open; saving happens
        ' later through the FormClosing handler added at the end.
        addFormVariables.Show()
        ' The designer receives the snippet's SQL, read from the application database by document
        ' id and snippet name.
        addFormVariables.QueryString = AppDb.GetSqlCodeBySnippetName(CurrentDocument.DokId, ScriptsOnForm.SelectedValue)
        addFormVariables.ConnectionString = Me._ConnectionString
        ' Maps the active connection type to the provider string the designer expects. For any
        ' other mode the provider is left unset.
        Select Case Me._ConnectionType
            Case DataTabControl.DbMode.IsSqlClient
                addFormVariables.ConnectionProvider = "SQLSERVER"
            Case DataTabControl.DbMode.IsOracle
                addFormVariables.ConnectionProvider = "ORACLE"
            Case DataTabControl.DbMode.IsOleDb
                addFormVariables.ConnectionProvider = "OLEDB"
            Case DataTabControl.DbMode.IsMySql
                addFormVariables.ConnectionProvider = "MYSQL"
        End Select
        Dim formXml As String = AppDb.GetFormBySnippetName(CurrentDocument.DokId, ScriptsOnForm.SelectedValue)
        ' An empty string means no form has been stored for this snippet yet, so the designer
        ' starts blank.
        If formXml <> "" Then
            addFormVariables.SetForm(formXml)
        End If
        ' The snippet the designer opened for, read again by SaveFormToDb when it closes.
        addFormVariables.Tag = ScriptsOnForm.SelectedValue
        ' SaveFormToDb runs each time this designer closes. The handler takes plain EventArgs,
        ' which VB's relaxed delegate conversion accepts for FormClosing.
        AddHandler addFormVariables.FormClosing, AddressOf SaveFormToDb

    End Sub

    ''' <summary>
    ''' Writes the designer's current form XML back to the application database when the designer
    ''' window closes.
    ''' </summary>
    Private Sub SaveFormToDb(sender As Object, e As EventArgs)

        ' The sender is always the designer instance that AddVariableForm_ItemClick wired up, so
        ' the cast to Form1 holds.
        Dim openedform As Form1 = CType(sender, Form1)
        ' The XML is saved under the snippet that was selected when the designer opened, even if
        ' another snippet is selected while it is open.
        AppDb.SetFormBySnippetName(CurrentDocument.DokId, openedform.Tag.ToString(), openedform.GetForm())

    End Sub

    ''' <summary>
    ''' Owner-draws one snippet entry using the two status lists at the same index as the item.
    ''' </summary>
    Private Sub ScriptsOnForm_DrawItem(sender As Object, e As ListBoxDrawItemEventArgs) Handles ScriptsOnForm.DrawItem

        ' An index with no matching entry in a status list raises an error, which is skipped here,
        ' so the item keeps whatever appearance was set before the failing statement.
        On Error Resume Next

        ' Regular font for normal entries; the strikeout font below marks entries whose last run
        ' had an error.
        Dim tmpFontBlack As New Font("Arial", 10, FontStyle.Regular)

        Dim _Font As New Font("Arial", 10, FontStyle.Strikeout)


        ' While the status list is empty, every entry draws black on white. Once it has entries, a
        ' True entry draws white on green and a False entry draws blue on yellow.
        If SqlCommandRunStatus.Count > 0 Then

            If SqlCommandRunStatus(e.Index) = True Then
                e.Appearance.Font = tmpFontBlack
                e.Appearance.BackColor = Color.Green
                e.Appearance.ForeColor = Color.White
                e.Graphics.DrawString(ScriptsOnForm.Items(e.Index), tmpFontBlack, Brushes.Azure, e.Bounds)
            ElseIf SqlCommandRunStatus(e.Index) = False Then
                e.Appearance.Font = tmpFontBlack
                e.Appearance.BackColor = Color.Yellow
                e.Appearance.ForeColor = Color.Blue
                e.Graphics.DrawString(ScriptsOnForm.Items(e.Index), tmpFontBlack, Brushes.Black, e.Bounds)
            End If

        Else

            e.Appearance.Font = tmpFontBlack
            e.Appearance.BackColor = Color.White
            e.Appearance.ForeColor = Color.Black
        End If

        ' This check runs after the run-status colours, so an error flag overrides them with red
        ' background, yellow text and border, and strikeout.
        If SqlCommandHasError.Count > 0 Then
            If SqlCommandHasError(e.Index) = True Then
                e.Appearance.Font = _Font
                e.Appearance.BorderColor = Color.Yellow
                e.Appearance.ForeColor = Color.Yellow
                e.Appearance.BackColor = Color.Red

            End If
        End If

    End Sub

    Private Sub ResetRunStatus_Click(sender As Object, e As EventArgs) Handles ResetRunStatus.Click
        ' Yes resets every snippet. No falls through to a second prompt about the selected snippet
        ' only, when a snippet is selected.
        If MsgBox(AppDb.GetText(MainLanguage, 5042), MsgBoxStyle.YesNo, AppDb.GetText(MainLanguage, 5043)) = MsgBoxResult.Yes Then
            ' Yes clears both flags for every snippet, so every item draws in its not-run colours.
            If SqlCommandRunStatus.Count > 0 Then
                For i = 0 To SqlCommandRunStatus.Count - 1
                    SqlCommandRunStatus(i) = False
                Next
            End If
            If SqlCommandHasError.Count > 0 Then
                For i = 0 To SqlCommandHasError.Count - 1
                    SqlCommandHasError(i) = False
                Next
            End If
        ElseIf ScriptsOnForm.SelectedIndex >= 0 Then

            ' The localized prompt contains a {Replace} placeholder that is filled with the
            ' selected snippet's name.
            If MsgBox(Replace(AppDb.GetText(MainLanguage, 5044), "{Replace}", ScriptsOnForm.SelectedValue), MsgBoxStyle.YesNo, ScriptsOnForm.SelectedValue & " " & AppDb.GetText(MainLanguage, 5045)) = MsgBoxResult.Yes Then
                SqlCommandRunStatus(ScriptsOnForm.SelectedIndex) = False
                SqlCommandHasError(ScriptsOnForm.SelectedIndex) = False

            End If

        End If
        ' Repaints the list so the cleared flags show at once.
        ScriptsOnForm.Refresh()

    End Sub

    ''' <summary>
    ''' Switches transaction mode on or off, updates the ribbon to match, and passes the new mode to
    ''' every data tab.
    ''' </summary>
    Private Sub btnTransaction_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnTransaction.ItemClick
        On Error Resume Next

        If LicenseValid = False Then
            MsgBox(AppDb.GetText(MainLanguage, 5010), MsgBoxStyle.Critical, AppDb.GetText(MainLanguage, 5011))
            LizenzManager.Show()
            Exit Sub
        End If

        ' Without a connection string there is nothing to reconnect, so the mode stays as it is.
        If _ConnectionString = "" Then Exit Sub

        Select Case _TransactionMode
            Case False
                btnTransaction.LargeGlyph = My.Resources.ButtonOn
                btnCommit.Visibility = BarItemVisibility.Always
                btnRollback.Visibility = BarItemVisibility.Always
                TransactionIsolationLevel.Visibility = BarItemVisibility.Always
                ' The open-transactions list appears only for SQL Server connections, but turning
                ' the mode off hides it for every provider.
                If _ConnectionType = DataTabControl.DbMode.IsSqlClient Then OpenTransactionsList.Visibility = BarItemVisibility.Always

                _TransactionMode = True
                MsgBox(AppDb.GetText(MainLanguage, 5048) & vbCr & vbCr & AppDb.GetText(MainLanguage, 5049) & vbCr & vbCr & AppDb.GetText(MainLanguage, 5050), MsgBoxStyle.Information, AppDb.GetText(MainLanguage, 5051))
                ' Closes all four provider connections and reconnects, so the connection is
                ' reopened under transaction mode.
                _SqlClient.Close()
                _OracleClient.Close()
                _OleClient.Close()
                _MySqlClient.Close()
                Me.ConnectDatabase("")
            Case True
                If MsgBox(AppDb.GetText(MainLanguage, 5046), MsgBoxStyle.YesNo, AppDb.GetText(MainLanguage, 5047)) = MsgBoxResult.Yes Then
                    btnTransaction.LargeGlyph = My.Resources.ButtonOff
                    btnCommit.Visibility = BarItemVisibility.Never
                    btnRollback.Visibility = BarItemVisibility.Never
                    TransactionIsolationLevel.Visibility = BarItemVisibility.Never
                    OpenTransactionsList.Visibility = BarItemVisibility.Never
                    _TransactionMode = False
                    ' Turning the mode off needs confirmation. It then empties the four
                    ' transaction collections and closes only the connections that are open.
                    SqlTransaction.Clear()
                    OleTransaction.Clear()
                    MySqlTransaction.Clear()
                    OracleTransaction.Clear()
                    If _SqlClient.State = ConnectionState.Open Then _SqlClient.Close()
                    If _OracleClient.State = ConnectionState.Open Then _OracleClient.Close()
                    If _OleClient.State = ConnectionState.Open Then _OleClient.Close()
                    If _MySqlClient.State = ConnectionState.Open Then _MySqlClient.Close()
                Else
                    ' Declining leaves the mode on and skips updating the tabs below.
                    Exit Sub
                End If
        End Select


        ' Tab pages are walked from index 1, so the first page is never updated. Each other page
        ' must hold a DataTabControl as its first control, or the cast fails.
        If XtraTabControl1.TabPages.Count > 1 Then
            For TabCount = 1 To XtraTabControl1.TabPages.Count - 1
                Dim tmpDataControl = CType(XtraTabControl1.TabPages(TabCount).Controls(0), DataTabControl)

                If Me._TransactionMode = True Then
                    tmpDataControl.UseTransactions = True
                Else
                    tmpDataControl.UseTransactions = False
                End If

                tmpDataControl = Nothing

            Next

            ' Raises a click on the isolation-level item once the tabs carry the new mode.
            TransactionIsolationLevel.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' Applies the isolation level chosen from the list and shows a hint explaining it.
    ''' </summary>
    Private Sub TransactionIsolationLevel_ListItemClick(sender As Object, e As DevExpress.XtraBars.ListItemClickEventArgs) Handles TransactionIsolationLevel.ListItemClick
        ' Errors are skipped statement by statement, so a failing hint or close still lets the
        ' reconnect at the end run.
        On Error Resume Next
        ToolTipController1.ToolTipStyle = DevExpress.Utils.ToolTipStyle.Windows7
        ToolTipController1.ToolTipType = DevExpress.Utils.ToolTipType.SuperTip
        ' List positions 0 to 6 map in order to Unspecified, Chaos, ReadUncommitted,
        ' ReadCommitted, RepeatableRead, Serializable and Snapshot. Any other index keeps the
        ' previous level but still reconnects below.
        Select Case TransactionIsolationLevel.ItemIndex
            Case 0
                _IsolationLevel = Data.IsolationLevel.Unspecified
                ToolTipController1.ToolTipLocation = DevExpress.Utils.ToolTipLocation.BottomCenter
                ' Each hint stays up for its own time in milliseconds, from 5000 for Chaos to
                ' 15000 for Unspecified and Snapshot.
                ToolTipController1.AutoPopDelay = 15000
                ToolTipController1.ShowHint(AppDb.GetText(MainLanguage, 5052))
            Case 1
                _IsolationLevel = Data.IsolationLevel.Chaos
                ToolTipController1.ToolTipLocation = DevExpress.Utils.ToolTipLocation.BottomCenter
                ToolTipController1.AutoPopDelay = 5000
                ToolTipController1.ShowHint(AppDb.GetText(MainLanguage, 5053))
            Case 2
                _IsolationLevel = Data.IsolationLevel.ReadUncommitted
                ToolTipController1.ToolTipLocation = DevExpress.Utils.ToolTipLocation.BottomCenter
                ToolTipController1.AutoPopDelay = 7000
                ToolTipController1.ShowHint(AppDb.GetText(MainLanguage, 5054))
            Case 3
                _IsolationLevel = Data.IsolationLevel.ReadCommitted
                ToolTipController1.ToolTipLocation = DevExpress.Utils.ToolTipLocation.BottomCenter
                ToolTipController1.AutoPopDelay = 10000
                ToolTipController1.ShowHint(AppDb.GetText(MainLanguage, 5055))
            Case 4
                _IsolationLevel = Data.IsolationLevel.RepeatableRead
                ToolTipController1.ToolTipLocation = DevExpress.Utils.ToolTipLocation.BottomCenter
                ToolTipController1.AutoPopDelay = 10000
                ToolTipController1.ShowHint(AppDb.GetText(MainLanguage, 5056))
            Case 5
                _IsolationLevel = Data.IsolationLevel.Serializable
                ToolTipController1.ToolTipLocation = DevExpress.Utils.ToolTipLocation.BottomCenter
                ToolTipController1.AutoPopDelay = 9000
                ToolTipController1.ShowHint(AppDb.GetText(MainLanguage, 5057))
            Case 6
                _IsolationLevel = Data.IsolationLevel.Snapshot
                ToolTipController1.ToolTipLocation = DevExpress.Utils.ToolTipLocation.BottomCenter
                ToolTipController1.AutoPopDelay = 15000
                ToolTipController1.ShowHint(AppDb.GetText(MainLanguage, 5058))
        End Select
        TransactionIsolationLevel.Caption = _IsolationLevel.ToString
        ' The setting stores the enum's numeric value, not its position in the list; for example,
        ' ReadCommitted is stored as 4096.
        My.Settings.TransactionType = CInt(_IsolationLevel)
        ' Empties all four transaction collections and closes the open connections before
        ' reconnecting, so the next connection starts fresh with the new level.
        SqlTransaction.Clear()
        OracleTransaction.Clear()
        OleTransaction.Clear()
        MySqlTransaction.Clear()
        If _SqlClient.State = ConnectionState.Open Then _SqlClient.Close()
        If _OracleClient.State = ConnectionState.Open Then _OracleClient.Close()
        If _OleClient.State = ConnectionState.Open Then _OleClient.Close()
        If _MySqlClient.State = ConnectionState.Open Then _MySqlClient.Close()

        Me.ConnectDatabase("")

    End Sub

    ''' <summary>
    ''' Clears only the run flag of the selected snippet and leaves its error flag. With no
    ''' selection, the index is -1, and the failing assignment is skipped.
    ''' </summary>
    Private Sub ResetStatusToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetStatusToolStripMenuItem.Click
        On Error Resume Next
        SqlCommandRunStatus(ScriptsOnForm.SelectedIndex) = False
        ScriptsOnForm.Refresh()
    End Sub

    Private Sub BarButtonItem9_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem9.ItemClick
        LizenzManager.Show()
    End Sub

    ''' <summary>
    ''' Left-clicking the tray icon restores the window only when it is minimized. The window comes
    ''' back maximized and the tray icon is hidden.
    ''' </summary>
    Private Sub NotifyIcon1_MouseClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then

            Try

                If e.Button = Windows.Forms.MouseButtons.Left Then

                    If (Me.WindowState = FormWindowState.Minimized) Then
                        Me.WindowState = FormWindowState.Maximized
                        NotifyIcon1.Visible = False
                        Show()
                        CenterToScreen()
                        Me.Focus()
                        CenterToParent()
                    End If

                End If

            Catch ex As Exception
                ' Failures are shown to the user and also written to the log with the method that
                ' raised them.
                MsgBox(ex)
                LogWriter.WriteRow(ex.TargetSite.ToString, ex.ToString)
            End Try

        End If
    End Sub

    Private Sub DefaultSnippetFrameColor_EditValueChanged(sender As Object, e As EventArgs) Handles DefaultSnippetFrameColor.EditValueChanged
        ' The picked colour is saved right away and is used by ToggleFramesOnOff_ItemClick the
        ' next time frames are shown.
        My.Settings.SnippetFrameColor = DefaultSnippetFrameColor.EditValue
        My.Settings.Save()

    End Sub

    Private Sub DefaultSnippetFrameColor_ShowingEditor(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DefaultSnippetFrameColor.ShowingEditor
        ' Loads the stored colour into the editor before it opens, so the picker starts from the
        ' current setting.
        DefaultSnippetFrameColor.EditValue = My.Settings.SnippetFrameColor
    End Sub


    ''' <summary>
    ''' Replaces only the font family and keeps size, style, unit, character set and vertical flag
    ''' from the stored font. For example, a stored Arial 10 Bold becomes Consolas 10 Bold when
    ''' Consolas is chosen.
    ''' </summary>
    Private Sub DefaultSnippetFont_EditValueChanged(sender As Object, e As EventArgs) Handles DefaultSnippetFont.EditValueChanged
        Dim f As Font = My.Settings.SnippetFont
        Dim myfont As New Font(DefaultSnippetFont.EditValue.ToString(), f.Size, f.Style, f.Unit, f.GdiCharSet, f.GdiVerticalFont)
        My.Settings.SnippetFont = myfont
    End Sub

    Private Sub DefaultSnippetFont_ShowingEditor(sender As Object, e As EventArgs) Handles DefaultSnippetFont.ShowingEditor
        ' The editor works with family names, so only the stored font's name is shown.
        DefaultSnippetFont.EditValue = My.Settings.SnippetFont.Name
    End Sub

    Private Sub DefaultSnippetFont_ItemClick_1(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DefaultSnippetFont.ItemClick
        ' A confirmed choice is stored whole; the editor then shows its name.
        If DefaultSnippetFontDialog.ShowDialog() = DialogResult.OK Then My.Settings.SnippetFont = DefaultSnippetFontDialog.Font : My.Settings.Save()
        DefaultSnippetFont.EditValue = My.Settings.SnippetFont.Name
    End Sub

    ''' <summary>
    ''' This handler and DefaultSnippetFont_EditValueChanged both answer the same event. This one
    ''' keeps the dialog on the font the other one stored, and saves it.
    ''' </summary>
    Private Sub DefaultSnippetFont_EditValueChanged_1(sender As Object, e As EventArgs) Handles DefaultSnippetFont.EditValueChanged
        DefaultSnippetFontDialog.Font = My.Settings.SnippetFont
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Stores the auto-format preference for snippet text and saves it at once.
    ''' </summary>
    Private Sub DefaultFormatSnippetText_ItemClick(sender As Object, e As EventArgs) Handles DefaultFormatSnippetText.EditValueChanged
        My.Settings.SnippetAutoFormatCode = DefaultFormatSnippetText.EditValue
        My.Settings.Save()
    End Sub


    Private Sub DefaultFormFont_ShowingEditor(sender As Object, e As EventArgs) Handles DefaultFormFont.ShowingEditor
        ' The form-font editor holds the whole Font object, not just its family name.
        DefaultFormFont.EditValue = My.Settings.FormFont
    End Sub

    Private Sub DefaultFormFont_ItemClick_1(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DefaultFormFont.ItemClick
        ' In a single-line If, both colon-separated statements belong to the Then part, so the
        ' settings are saved only when the dialog returns OK.
        If DefaultFormFontDialog.ShowDialog() = DialogResult.OK Then My.Settings.FormFont = DefaultFormFontDialog.Font : My.Settings.Save()
        DefaultFormFont.EditValue = My.Settings.FormFont
    End Sub

    ''' <summary>
    ''' Each of these checkbox handlers copies its EditValue into a typed setting and saves
    ''' immediately.
    ''' </summary>
    Private Sub chkAskSnippetSave_ItemClick(sender As Object, e As EventArgs) Handles chkAskSnippetSave.EditValueChanged
        My.Settings.AskSnippetSave = chkAskSnippetSave.EditValue
        My.Settings.Save()
    End Sub

    Private Sub chkWarnExecution_ItemClick(sender As Object, e As EventArgs) Handles chkWarnExecution.EditValueChanged
        My.Settings.chkWarnExecution = chkWarnExecution.EditValue
        My.Settings.Save()
    End Sub

    Private Sub chkStartMinimized_ItemClick(sender As Object, e As EventArgs) Handles chkStartMinimized.EditValueChanged
        My.Settings.StartMinimized = chkStartMinimized.EditValue
        My.Settings.Save()
    End Sub

    Private Sub UserSettings_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles UserSettings.ItemClick
        Dim userAccountForm As New FormUserAccount
        userAccountForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Switches the current thread's culture and UI culture to German and resets the editor
    ''' localizer to its default. It also sets MainLanguage to 0, which AppDb.GetText uses to pick
    ''' German texts.
    ''' </summary>
    Public Sub SetGerman_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SetGerman.ItemClick
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("de-DE")
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("de-DE")
        DevExpress.XtraEditors.Controls.Localizer.Active = DevExpress.XtraEditors.Controls.Localizer.CreateDefaultLocalizer
        MainLanguage = 0
        LanguageModule.Initialize(LanguageModule.Language.German)
        ' The language choice is stored in settings but not saved here.
        My.Settings.Language = 0
    End Sub

    ''' <summary>
    ''' Same as SetGerman_ItemClick for English, which uses MainLanguage 1.
    ''' </summary>
    Public Sub SetEnglish_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SetEnglish.ItemClick
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("en-US")
        DevExpress.XtraEditors.Controls.Localizer.Active = DevExpress.XtraEditors.Controls.Localizer.CreateDefaultLocalizer
        MainLanguage = 1
        LanguageModule.Initialize(LanguageModule.Language.English)
        My.Settings.Language = 1
    End Sub

    Private Sub SendSupportRequest_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SendSupportRequest.ItemClick
        SupportRequestForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Exports the script document as PDF to a path picked in a file dialog.
    ''' </summary>
    Private Sub ExportPDF_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportPDF.ItemClick
        On Error Resume Next
        Dim openFile As New OpenFileDialog
        Dim fileName As String
        ' CheckFileExists is off so a file name that does not exist yet can be typed.
        openFile.CheckFileExists = False
        openFile.ShowDialog()

        fileName = openFile.FileName

        SqlScript.ExportToPdf(fileName)
    End Sub

    Private Sub PrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintPreview.ItemClick
        ' Errors while building the preview are skipped.
        On Error Resume Next
        SqlScript.ShowPrintPreview()
    End Sub

End Class
