' Handles the document menu of the main form: loading a stored SQL document, saving it as an
' update, a new copy or an archive, and deleting it, plus closing result tabs. Loading goes
' through QuickListForm, which raises DocumentUpdated into QL_DocumentUpdated; that copies the
' fields into CurrentDocument, fills the script editor, rebuilds the script lists from shapes
' matched to ScriptDefinition rows, and reconnects. CreateCommandList walks the same shape-to-row
' match to build the shared SqlCommandList, SqlForm and run-status lists that execution reads.
' CustomMarkDraw paints the custom marks that loading anchors at each shape.
Imports System
Imports System.Data
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
Imports System.Net.Mail
Imports DevExpress.XtraRichEdit.API.Native


Imports ADODB
Imports System.Runtime.InteropServices

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Used as a control here: the open-document branch triggers it through PerformClick to close
    ''' result tabs before the list form opens.
    ''' </summary>
    Friend WithEvents RemoveAllTabPages As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents btnOpenComposer As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Its Strings are kept in step with ScriptsOnForm.Items; both are cleared and filled together
    ''' on load.
    ''' </summary>
    Friend WithEvents ScriptCollection As DevExpress.XtraBars.BarListItem
    ''' <summary>
    ''' Enabled after a save form is opened, after a document is loaded, and whenever a menu action
    ''' completes while a document id is set.
    ''' </summary>
    Friend WithEvents AddMark As DevExpress.XtraBars.BarButtonItem

    ''' <summary>
    ''' Dispatches on the clicked item's position. Indexes with no Case branch fall through to the
    ''' final AddMark check. Each branch catches its own exceptions and shows only the message, so a
    ''' failure still reaches that check.
    ''' </summary>
    Private Sub BarListItem1_ListItemClick_1(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ListItemClickEventArgs) Handles BarListItem1.ListItemClick
        Select Case e.Index
            ' Opens a stored document for loading; refused while transactions are open so the tab
            ' reset and reconnect cannot drop uncommitted work.
            Case 0

                Try
                    If _OpenTransactions Or _TransactionMode Then
                        MsgBox(AppDb.GetText(MainLanguage, 5022), MsgBoxStyle.Exclamation, AppDb.GetText(MainLanguage, 5023))
                        Exit Sub
                    End If
                    Me.RemoveAllTabPages.PerformClick()
                    Dim frmQL As New QuickListForm
                    frmQL.ContentList.Clear()
                    ' The list is replaced by the database result. An empty result returns before
                    ' the handler is attached, so nothing opens and no subscription is added.
                    frmQL.ContentList = AppDb.GetDocumentList(-1)
                    If frmQL.ContentList.Count = 0 Then Exit Sub
                    ' QL_DocumentUpdated is the only way a chosen document reaches this form;
                    ' without this line the list form would close with no effect.
                    AddHandler frmQL.DocumentUpdated, AddressOf Me.QL_DocumentUpdated
                    frmQL.Show()

                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            ' Saves the open document as an update of its existing record: UpdateDocument is True
            ' and the current archive flag is carried over.
            Case 1
                Try
                    ' Without an application id the user is sent to the application setup item
                    ' instead of the save form.
                    If ApplicationId <= 0 Then
                        MsgBox(AppDb.GetText(MainLanguage, 5005), MsgBoxStyle.Information, AppDb.GetText(MainLanguage, 5025))
                        Me.btnAnwendung_ItemClick(sender, Nothing)
                        Exit Sub
                    End If
                    If LicenseValid = False Then
                        MsgBox(AppDb.GetText(MainLanguage, 5010), MsgBoxStyle.Critical, AppDb.GetText(MainLanguage, 5011))
                        LizenzManager.Show()
                        Exit Sub
                    End If
                    ' Lets NewDocumentCreated learn about a record created by the save form.
                    AddHandler AppDb.NewDocument, AddressOf NewDocumentCreated
                    Dim frmQS As New QuickSaveForm
                    ' The save form receives every document field plus the editor's plain text and
                    ' RTF, so it can store the script together with its shapes.
                    frmQS.ID = CurrentDocument.DokId
                    frmQS.MyTitel = CurrentDocument.Title
                    frmQS.MyDocumentOwner = CurrentDocument.OwnerId
                    frmQS.MyDatabase = CurrentDocument.Database
                    frmQS.MyScriptText = SqlScript.Text
                    frmQS.MyScriptrtf = SqlScript.RtfText
                    frmQS.MyVersion = CurrentDocument.Version
                    frmQS.MyConnection = CurrentDocument.ConnectionId
                    frmQS.MyEnvironment = CurrentDocument.Environment
                    frmQS.MyConnectionString = CurrentDocument.ConnectionString
                    frmQS.MyConnectionProvider = CurrentDocument.ConnectionProvider
                    frmQS.IsArchived = CurrentDocument.IsArchived

                    frmQS.UpdateDocument = True
                    Me.AddMark.Enabled = True
                    frmQS.Show()
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            ' Same as the update branch except UpdateDocument is False and IsArchived is forced to
            ' False, so the current content is stored as a separate document.
            Case 2
                Try
                    If ApplicationId <= 0 Then
                        MsgBox(AppDb.GetText(MainLanguage, 5024), MsgBoxStyle.Information, AppDb.GetText(MainLanguage, 5025))
                        Me.btnAnwendung_ItemClick(sender, Nothing)
                        Exit Sub
                    End If
                    If LicenseValid = False Then
                        MsgBox(AppDb.GetText(MainLanguage, 5010), MsgBoxStyle.Critical, AppDb.GetText(MainLanguage, 5011))
                        LizenzManager.Show()
                        Exit Sub
                    End If
                    AddHandler AppDb.NewDocument, AddressOf NewDocumentCreated
                    Dim frmQS As New QuickSaveForm
                    frmQS.ID = CurrentDocument.DokId
                    frmQS.MyTitel = CurrentDocument.Title
                    frmQS.MyDocumentOwner = CurrentDocument.OwnerId
                    frmQS.MyDatabase = CurrentDocument.Database
                    frmQS.MyScriptText = SqlScript.Text
                    frmQS.MyScriptrtf = SqlScript.RtfText
                    frmQS.MyVersion = CurrentDocument.Version
                    frmQS.MyConnection = CurrentDocument.ConnectionId
                    frmQS.MyEnvironment = CurrentDocument.Environment
                    frmQS.MyConnectionString = CurrentDocument.ConnectionString
                    frmQS.MyConnectionProvider = CurrentDocument.ConnectionProvider
                    frmQS.IsArchived = False
                    frmQS.UpdateDocument = False
                    Me.AddMark.Enabled = True
                    frmQS.Show()
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            ' Like the open branch, but asks for the list with -999, leaves existing result tabs
            ' in place, and shares the transaction guard.
            Case 4
                Try
                    If _OpenTransactions Or _TransactionMode Then
                        MsgBox(AppDb.GetText(MainLanguage, 5022), MsgBoxStyle.Exclamation, AppDb.GetText(MainLanguage, 5023))
                        Exit Sub
                    End If
                    Dim frmQL As New QuickListForm
                    frmQL.ContentList.Clear()
                    frmQL.ContentList = AppDb.GetDocumentList(-999)
                    If frmQL.ContentList.Count = 0 Then Exit Sub
                    AddHandler frmQL.DocumentUpdated, AddressOf Me.QL_DocumentUpdated
                    frmQL.Show()
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            ' Opens the save form as an update with Archivieren set; unlike the update and
            ' new-copy branches it has no LicenseValid check and does not pass IsArchived.
            Case 5
                Try
                    If ApplicationId <= 0 Then
                        MsgBox(AppDb.GetText(MainLanguage, 5024), MsgBoxStyle.Information, AppDb.GetText(MainLanguage, 5025))
                        Me.btnAnwendung_ItemClick(sender, Nothing)
                        Exit Sub
                    End If
                    AddHandler AppDb.NewDocument, AddressOf NewDocumentCreated
                    Dim frmQS As New QuickSaveForm
                    frmQS.ID = CurrentDocument.DokId
                    frmQS.MyTitel = CurrentDocument.Title
                    frmQS.MyDocumentOwner = CurrentDocument.OwnerId
                    frmQS.MyDatabase = CurrentDocument.Database
                    frmQS.MyScriptText = SqlScript.Text
                    frmQS.MyScriptrtf = SqlScript.RtfText
                    frmQS.MyVersion = CurrentDocument.Version
                    frmQS.MyConnection = CurrentDocument.ConnectionId
                    frmQS.MyEnvironment = CurrentDocument.Environment
                    frmQS.MyConnectionString = CurrentDocument.ConnectionString
                    frmQS.MyConnectionProvider = CurrentDocument.ConnectionProvider
                    frmQS.UpdateDocument = True
                    frmQS.Archivieren = True
                    Me.AddMark.Enabled = True
                    frmQS.Show()
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            ' Deletes the current document's record after a Yes/No prompt whose text has {Replace}
            ' swapped for the document title.
            Case 7
                Try
                    If ApplicationId <= 0 Then
                        MsgBox(AppDb.GetText(MainLanguage, 5024), MsgBoxStyle.Information, AppDb.GetText(MainLanguage, 5025))
                        Me.btnAnwendung_ItemClick(sender, Nothing)
                        Exit Sub
                    End If
                    If MsgBox(Replace(AppDb.GetText(MainLanguage, 5026), "{Replace}", CurrentDocument.Title), MsgBoxStyle.YesNo, AppDb.GetText(MainLanguage, 5027)) = vbYes Then
                        Dim TASet As New TellanoDataSetTableAdapters.DocumentSetTableAdapter
                        Dim DT As New TellanoDataSet.DocumentSetDataTable
                        ' Loads the full DocumentSet table, marks only the row whose Id equals
                        ' DokId as deleted, then Update writes that deletion; if no row matches,
                        ' Update has nothing to write.
                        TASet.Fill(DT)
                        For Each DR As TellanoDataSet.DocumentSetRow In DT
                            If DR.Id = CurrentDocument.DokId Then
                                DR.Delete()
                                Exit For
                            End If
                        Next
                        TASet.Update(DT)
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
        End Select
        ' Reached only when a branch did not Exit Sub; a DokId of 0 means no document is loaded,
        ' so AddMark keeps its state.
        If CurrentDocument.DokId <> 0 Then Me.AddMark.Enabled = True
    End Sub

    ''' <summary>
    ''' Callback for QuickListForm.DocumentUpdated. Order matters: the composer is closed and the
    ''' editor and both script lists are cleared before the new RTF is loaded and the lists are
    ''' rebuilt, so names from the old document never mix with the new ones.
    ''' </summary>
    Private Sub QL_DocumentUpdated(ByVal DokId As Integer, ByVal Title As String, ByVal OwnerId As Integer, ByVal Database As Integer, ByVal ScriptText As String, _
                                   ByVal ScriptRTF As String, ByVal Version As Integer, ByVal Environment As String, _
                                   ByVal ConnectionId As Integer, ByVal ConnectionString As String, ByVal IsArchived As Boolean, _
                                   ByVal ConnectionProvider As String)
        Try
            SQLComposer.Close()
            CurrentDocument.DokId = DokId
            CurrentDocument.Title = Title
            CurrentDocument.OwnerId = OwnerId
            CurrentDocument.Database = Database
            CurrentDocument.ScriptText = ScriptText
            CurrentDocument.ScriptRTF = ScriptRTF
            CurrentDocument.Version = Version
            CurrentDocument.Environment = Environment
            CurrentDocument.ConnectionId = ConnectionId
            CurrentDocument.ConnectionString = ConnectionString
            CurrentDocument.ConnectionProvider = ConnectionProvider
            CurrentDocument.IsArchived = IsArchived
            Me.SqlScript.ResetText()
            Me.ScriptsOnForm.Items.Clear()
            Me.ScriptCollection.Strings.Clear()
            Me._ConnectionString = CurrentDocument.ConnectionString
            Me.BarItemConnectionProvider.Caption = "Document"
            Me.BarItemConnectionName.Caption = "Stored Source"
            Me.BarItemConnectionString.Caption = CurrentDocument.ConnectionString

            ' An empty ScriptRTF leaves the editor as ResetText left it, and the shape loop then
            ' finds no shapes.
            If ScriptRTF <> "" Then
                SqlScript.RtfText = ScriptRTF
            End If
            Dim dcRtf As DevExpress.XtraRichEdit.API.Native.Document = SqlScript.Document
            ' Collects every shape in the whole document range; the loops below match them by
            ' name.
            Dim shapeCol As ShapeCollection = dcRtf.GetShapes(dcRtf.Range)

            Dim tfs As New TellanoDataSetTableAdapters.ScriptDefinitionTableAdapter
            Dim ds As New TellanoDataSet.ScriptDefinitionDataTable
            tfs.Fill(ds)

            Dim view1 As New DataView(ds)
            ' Limits the definitions to this document, e.g. DokId 42 gives the filter "DokId=42";
            ' sorting by Id makes the list order follow definition order, not shape position.
            view1.RowFilter = "DokId=" & CurrentDocument.DokId
            view1.Sort = "Id ASC"


            ' gemäss Skript und Word-Flächen den zugehörigen Namen zuweisen.

            Dim Shape As DevExpress.XtraRichEdit.API.Native.Shape
            Dim DRV As DataRowView
            For Each DRV In view1
                Dim SName, ShapeName As String
                For Each Shape In shapeCol
                    Dim shapnative = Shape
                    ' Anchors a custom mark at the shape's start with the shape name as user data;
                    ' CustomMarkDraw later paints that name beside the text.
                    Dim Ijk As CustomMark = dcRtf.CreateCustomMark(Shape.Range.Start, Shape.Name)
                    If shapnative.Name = DRV.Item("SnippetName") Then

                        SName = shapnative.Name
                        ShapeName = shapnative.Name
                        ' Only script shapes are listed. The first six characters are compared, so
                        ' "Table_Sales" is skipped and "Query1" is kept; an empty name gives ""
                        ' and is skipped too.
                        If Not (Mid(ShapeName, 1, 6) = "Table_") And Not (Mid(ShapeName, 1, 6) = "Chart_") And Not (Mid(shapnative.Name, 1, 6) = "DbLog_") And _
                                Not (Mid(shapnative.Name, 1, 6) = "") Then
                            ' Both branches add the same name to both lists.
                            If ShapeName = "Not found" Then
                                Me.ScriptsOnForm.Items.Add(SName)
                                Me.ScriptCollection.Strings.Add(SName)
                            Else

                                Me.ScriptsOnForm.Items.Add(ShapeName)
                                Me.ScriptCollection.Strings.Add(ShapeName)
                            End If

                        End If
                    End If

                Next
            Next

            Me.AddMark.Enabled = True
            Me.btnOpenComposer.Enabled = False
            ' An unrecognised provider string leaves _ConnectionType as it was before
            ' ConnectDatabase is called.
            Select Case CurrentDocument.ConnectionProvider
                Case "SQLSERVER" : _ConnectionType = DataTabControl.DbMode.IsSqlClient
                Case "ORACLE" : _ConnectionType = DataTabControl.DbMode.IsOracle
                Case "OLEDB" : _ConnectionType = DataTabControl.DbMode.IsOleDb
                Case "MYSQL" : _ConnectionType = DataTabControl.DbMode.IsMySql
            End Select
            ConnectDatabase(CurrentDocument.ConnectionString)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Paints every custom mark: a 3-pixel arrow from the left edge (x 0) at the mark's height to
    ''' the mark's location, then the mark's user data as text at x 50.
    ''' </summary>
    Private Sub richEditControl1_CustomMarkDraw(ByVal sender As Object, ByVal e As DevExpress.XtraRichEdit.RichEditCustomMarkDrawEventArgs) Handles SqlScript.CustomMarkDraw

        ' Loop over all custom mark visual information elements.
        ' Each element contains information about the visually displayed custom mark, which enables you to modify certain 
        ' characteristics of the mark display. 
        ' In this example, we retrieve a custom mark object and change its display mode according to certain criteria.

        For Each customMarkElem As DevExpress.XtraRichEdit.Layout.Export.CustomMarkVisualInfo In e.VisualInfoCollection
            Dim myRichEditDocument As DevExpress.XtraRichEdit.API.Native.Document = SqlScript.Document
            Dim customMark As DevExpress.XtraRichEdit.API.Native.CustomMark = myRichEditDocument.GetCustomMarkByVisualInfo(customMarkElem)
            ' Retrieve custom object pointing to an external place related to the custom mark.
            Dim dataMark As String = customMarkElem.UserData
            ' Change display mode according to some conditions...

            e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
            Dim cust As System.Drawing.Color = Color.Gray
            ' The mark whose name equals the script selected in ScriptsOnForm is highlighted in
            ' DarkOrange; all others are gray.
            If dataMark = Me.ScriptsOnForm.SelectedValue Then cust = Color.DarkOrange

            Dim cPen As New Pen(cust, 3)
            cPen.StartCap = Drawing2D.LineCap.Flat
            cPen.EndCap = Drawing2D.LineCap.ArrowAnchor
            e.Graphics.DrawLine(cPen, New Point(0, customMarkElem.Bounds.Y), customMarkElem.Bounds.Location)
            ' The pen is created and disposed once per mark, so no GDI handle is kept between
            ' paints.
            cPen.Dispose()
            Dim F1 As System.Drawing.Font = Me.Font
            e.Graphics.DrawString(dataMark, F1, Brushes.YellowGreen, New Point(50, customMarkElem.Bounds.Y))
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the shared execution lists from the editor's shapes. SqlCommandList and SqlForm
    ''' stay index-aligned, one entry per script shape, in ScriptDefinition Id order; the status
    ''' lists are rebuilt or kept depending on single-step mode.
    ''' </summary>
    Private Function CreateCommandList(ByVal SqlDocument As DevExpress.XtraRichEdit.RichEditControl) As ArrayList
        Dim dcRtf As DevExpress.XtraRichEdit.API.Native.Document = SqlDocument.Document
        Dim shapeCol As ShapeCollection = dcRtf.GetShapes(dcRtf.Range)
        ' Both lists are emptied on every call, so the result always reflects the editor's current
        ' shape text.
        SqlCommandList.Clear()
        SqlForm.Clear()

        ' The status and error lists are reset only for a full run with a script selected; in
        ' single-step mode earlier run results are kept.
        If RunSingleStep = False And Me.ScriptsOnForm.SelectedIndex > -1 Then
            SqlCommandRunStatus.Clear()
            SqlCommandHasError.Clear()
        End If


        Dim tfs As New TellanoDataSetTableAdapters.ScriptDefinitionTableAdapter
        Dim ds As New TellanoDataSet.ScriptDefinitionDataTable
        tfs.Fill(ds)

        Dim view1 As New DataView(ds)
        view1.RowFilter = "DokId=" & CurrentDocument.DokId
        view1.Sort = "Id ASC"


        ' gemäss Skript und Word-Flächen den zugehörigen Text zuweisen.

        For Each DRV As DataRowView In view1
            Dim Shape As DevExpress.XtraRichEdit.API.Native.Shape
            For Each Shape In shapeCol
                Dim shapnative = Shape
                If shapnative.Name = DRV.Item("SnippetName") Then
                    'Table-, Chart- und DbLog-Flächen werden nicht auf die Liste geschrieben !
                    If Not (Mid(shapnative.Name, 1, 6) = "Table_") And Not (Mid(shapnative.Name, 1, 6) = "Chart_") And Not (Mid(shapnative.Name, 1, 6) = "DbLog_") And _
                            Not (Mid(shapnative.Name, 1, 6) = "") Then
                        ' The command is the whole text inside the shape's text box.
                        Dim CommandText As String = shapnative.TextBox.Document.GetText(shapnative.TextBox.Document.Range)
                        SqlCommandList.Add(CommandText)
                        ' In single-step mode status entries are added only while their count
                        ' differs from the script list count. Example: three scripts and no
                        ' entries add False three times; three entries already present add none,
                        ' keeping earlier results.
                        If RunSingleStep = False Or Not (Me.ScriptsOnForm.ItemCount = SqlCommandRunStatus.Count) Then
                            SqlCommandRunStatus.Add(False)
                            SqlCommandHasError.Add(False)
                        End If
                        'Neu Form-Name ergänzen 
                        Dim FormName As String = Me.AppDb.GetFormBySnippetName(CurrentDocument.DokId, Shape.Name.ToString)
                        ' An empty or Nothing result still adds "", so SqlForm keeps one entry per
                        ' command and stays index-aligned with SqlCommandList.
                        If FormName <> "" Then
                            SqlForm.Add(FormName)
                        Else
                            SqlForm.Add("")
                        End If
                        'End Neu



                    End If
                End If
            Next
        Next

        ' Returns the field itself, not a copy, so the caller and later rebuilds share one list.
        Return SqlCommandList
    End Function

    Private Sub RemoveSelectedTabPage_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RemoveSelectedTabPage.ItemClick
        ' Passes the index of the selected tab to RemoveTab.
        RemoveTab(XtraTabControl1.SelectedTabPageIndex)
    End Sub

    Private Sub RemoveLastTabPage_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RemoveLastTabPage.ItemClick
        ' Calls the RemoveTab overload that takes no index.
        RemoveTab()
    End Sub

    ''' <summary>
    ''' Removes tabs from the highest index down to index 1, so the first tab stays; with four tabs,
    ''' indexes 3, 2 and 1 are removed. Going downward keeps the lower indexes valid while tabs are
    ''' removed.
    ''' </summary>
    Private Sub RemoveAllTabPages_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RemoveAllTabPages.ItemClick
        Dim TabpagesCount As Integer = XtraTabControl1.TabPages.Count
        For i As Integer = TabpagesCount To 2 Step -1
            RemoveTab(i - 1)
        Next
    End Sub

End Class
