' A part of the SQLComposer form that declares its rich edit toolbar and tree tool strip fields,
' two write-only configuration properties, and its load and closing handlers. Setting
' ConnectionString calls dboTree only when the value differs from the last one applied, while
' ConnectionProvider maps a provider key onto ConnectionMode without reloading anything. Loading
' sets localized button captions, then calls cmdQueryForm, ShowComposerWindow and dboTree in that
' order inside one Try. Closing never disposes the form: it hides it, either formats the SQL or
' clears text highlighting, cancels the close and raises SaveSql so subscribers can collect the
' text.
Imports DevExpress.XtraEditors


Imports DevExpress.XtraBars
Imports DevExpress.XtraLayout
Imports DevExpress.XtraCharts


Imports DevExpress.XtraPrinting
Imports DevExpress.XtraCharts.UserInterface

Imports System.Drawing.Text

Imports DevExpress.XtraEditors.Controls
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.Drawing
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Columns


Imports System.Data.OleDb
Imports ADODB
Imports VBQueryMaker

Imports PoorMansTSqlFormatterLib
Imports DevExpress.XtraRichEdit.API.Native

Partial Public Class SQLComposer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets Handles clauses in other parts of the class bind to these rich edit toolbar
    ''' items, so renaming a field here means renaming every handler that names it.
    ''' </summary>
    Friend WithEvents EditingBar1 As DevExpress.XtraRichEdit.UI.EditingBar
    Friend WithEvents FindItem1 As DevExpress.XtraRichEdit.UI.FindItem
    Friend WithEvents ReplaceItem1 As DevExpress.XtraRichEdit.UI.ReplaceItem
    Friend WithEvents PageSetupBar1 As DevExpress.XtraRichEdit.UI.PageSetupBar
    Friend WithEvents ChangeSectionPageMarginsItem1 As DevExpress.XtraRichEdit.UI.ChangeSectionPageMarginsItem
    Friend WithEvents SetNormalSectionPageMarginsItem1 As DevExpress.XtraRichEdit.UI.SetNormalSectionPageMarginsItem
    Friend WithEvents SetNarrowSectionPageMarginsItem1 As DevExpress.XtraRichEdit.UI.SetNarrowSectionPageMarginsItem
    Friend WithEvents SetModerateSectionPageMarginsItem1 As DevExpress.XtraRichEdit.UI.SetModerateSectionPageMarginsItem
    Friend WithEvents SetWideSectionPageMarginsItem1 As DevExpress.XtraRichEdit.UI.SetWideSectionPageMarginsItem
    Friend WithEvents ShowPageMarginsSetupFormItem1 As DevExpress.XtraRichEdit.UI.ShowPageMarginsSetupFormItem
    Friend WithEvents ChangeSectionPageOrientationItem1 As DevExpress.XtraRichEdit.UI.ChangeSectionPageOrientationItem
    Friend WithEvents SetPortraitPageOrientationItem1 As DevExpress.XtraRichEdit.UI.SetPortraitPageOrientationItem
    Friend WithEvents SetLandscapePageOrientationItem1 As DevExpress.XtraRichEdit.UI.SetLandscapePageOrientationItem
    Friend WithEvents ChangeSectionPaperKindItem1 As DevExpress.XtraRichEdit.UI.ChangeSectionPaperKindItem
    Friend WithEvents ChangeSectionColumnsItem1 As DevExpress.XtraRichEdit.UI.ChangeSectionColumnsItem
    Friend WithEvents SetSectionOneColumnItem1 As DevExpress.XtraRichEdit.UI.SetSectionOneColumnItem
    Friend WithEvents SetSectionTwoColumnsItem1 As DevExpress.XtraRichEdit.UI.SetSectionTwoColumnsItem
    Friend WithEvents SetSectionThreeColumnsItem1 As DevExpress.XtraRichEdit.UI.SetSectionThreeColumnsItem
    Friend WithEvents ShowColumnsSetupFormItem1 As DevExpress.XtraRichEdit.UI.ShowColumnsSetupFormItem
    Friend WithEvents InsertBreakItem1 As DevExpress.XtraRichEdit.UI.InsertBreakItem
    Friend WithEvents InsertPageBreakItem1 As DevExpress.XtraRichEdit.UI.InsertPageBreakItem
    Friend WithEvents InsertColumnBreakItem1 As DevExpress.XtraRichEdit.UI.InsertColumnBreakItem
    Friend WithEvents InsertSectionBreakNextPageItem1 As DevExpress.XtraRichEdit.UI.InsertSectionBreakNextPageItem
    Friend WithEvents InsertSectionBreakEvenPageItem1 As DevExpress.XtraRichEdit.UI.InsertSectionBreakEvenPageItem
    Friend WithEvents InsertSectionBreakOddPageItem1 As DevExpress.XtraRichEdit.UI.InsertSectionBreakOddPageItem
    Friend WithEvents ChangeSectionLineNumberingItem1 As DevExpress.XtraRichEdit.UI.ChangeSectionLineNumberingItem
    Friend WithEvents SetSectionLineNumberingNoneItem1 As DevExpress.XtraRichEdit.UI.SetSectionLineNumberingNoneItem
    Friend WithEvents SetSectionLineNumberingContinuousItem1 As DevExpress.XtraRichEdit.UI.SetSectionLineNumberingContinuousItem
    Friend WithEvents SetSectionLineNumberingRestartNewPageItem1 As DevExpress.XtraRichEdit.UI.SetSectionLineNumberingRestartNewPageItem
    Friend WithEvents SetSectionLineNumberingRestartNewSectionItem1 As DevExpress.XtraRichEdit.UI.SetSectionLineNumberingRestartNewSectionItem
    Friend WithEvents ToggleParagraphSuppressLineNumbersItem1 As DevExpress.XtraRichEdit.UI.ToggleParagraphSuppressLineNumbersItem
    Friend WithEvents ShowLineNumberingFormItem1 As DevExpress.XtraRichEdit.UI.ShowLineNumberingFormItem
    Friend WithEvents PageBackgroundBar1 As DevExpress.XtraRichEdit.UI.PageBackgroundBar
    Friend WithEvents ChangePageColorItem1 As DevExpress.XtraRichEdit.UI.ChangePageColorItem
    Friend WithEvents DocumentViewsBar1 As DevExpress.XtraRichEdit.UI.DocumentViewsBar
    Friend WithEvents SwitchToSimpleViewItem1 As DevExpress.XtraRichEdit.UI.SwitchToSimpleViewItem
    Friend WithEvents SwitchToDraftViewItem1 As DevExpress.XtraRichEdit.UI.SwitchToDraftViewItem
    Friend WithEvents SwitchToPrintLayoutViewItem1 As DevExpress.XtraRichEdit.UI.SwitchToPrintLayoutViewItem
    Friend WithEvents ShowBar1 As DevExpress.XtraRichEdit.UI.ShowBar
    Friend WithEvents ToggleShowHorizontalRulerItem1 As DevExpress.XtraRichEdit.UI.ToggleShowHorizontalRulerItem
    Friend WithEvents ToggleShowVerticalRulerItem1 As DevExpress.XtraRichEdit.UI.ToggleShowVerticalRulerItem
    Friend WithEvents ZoomBar1 As DevExpress.XtraRichEdit.UI.ZoomBar
    Friend WithEvents ZoomOutItem1 As DevExpress.XtraRichEdit.UI.ZoomOutItem
    Friend WithEvents ZoomInItem1 As DevExpress.XtraRichEdit.UI.ZoomInItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ChangeFontNameItem1 As DevExpress.XtraRichEdit.UI.ChangeFontNameItem
    Friend WithEvents RepositoryItemFontEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemFontEdit
    Friend WithEvents RichEditBarController1 As DevExpress.XtraRichEdit.UI.RichEditBarController
    ''' <summary>
    ''' FormatSqlText is also triggered from code in the closing handler through PerformClick, so
    ''' its click handler runs both for user clicks and on every close when auto-format is on.
    ''' </summary>
    Friend WithEvents FormatSqlText As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FormDesigner As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Tool strip controls for the object tree; strSearch holds the text that btnSearchTree is
    ''' paired with.
    ''' </summary>
    Friend WithEvents ReloadTree As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExpandTree As System.Windows.Forms.ToolStripButton
    Friend WithEvents CollapsTree As System.Windows.Forms.ToolStripButton
    Friend WithEvents strSearch As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnSearchTree As System.Windows.Forms.ToolStripButton
    Friend WithEvents FormTesten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents CheckQuery As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents AddQuickLaunchApp As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents FormDelete As DevExpress.XtraBars.BarButtonItem

    ''' <summary>
    ''' Raised once per close request, after formatting or highlight clearing, so subscribers read
    ''' the final editor text; RaiseEvent passes no arguments, so the handler type takes none.
    ''' </summary>
    Public Event SaveSql As SaveSqlEventHandler

    ''' <summary>
    ''' Write-only, so callers can't read it back. Comparing against _CurrentConnectionString skips
    ''' redundant reloads: setting "A" calls dboTree, setting "A" again does nothing, and setting
    ''' "B" calls it again. Under VB string comparison Nothing equals "", so assigning an empty
    ''' string before any other value triggers no reload.
    ''' </summary>
    Public WriteOnly Property ConnectionString As String
        Set(value As String)
            _ConnectionString = value
            If _ConnectionString <> _CurrentConnectionString Then
                _CurrentConnectionString = _ConnectionString
                dboTree()

            End If
        End Set
    End Property
    ''' <summary>
    ''' Values outside the four keys match no Case and leave ConnectionMode at whatever it held
    ''' before. Matching is exact and case-sensitive under the default compare, so "sqlserver" is
    ''' not mapped. Setting the provider never calls dboTree.
    ''' </summary>
    Public WriteOnly Property ConnectionProvider As String
        Set(value As String)
            _ConnectionProvider = value
            Select Case _ConnectionProvider
                Case "SQLSERVER"
                    ConnectionMode = "Native"
                Case "OLEDB"
                    ConnectionMode = "OleDb"
                Case "ORACLE"
                    ConnectionMode = "Oracle"
                Case "MYSQL"
                    ConnectionMode = "MySql"
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Handles every close request the same way, since e.CloseReason is never checked.
    ''' </summary>
    Private Sub SQLComposer_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Hiding first means the formatting and recolouring below happen while the window is off
        ' screen.
        Me.Hide()
        ' With auto-format on, the formatting work is left to the FormatSqlText click handler, and
        ' the highlight-clearing branch is skipped.
        If My.Settings.SnippetAutoFormatCode = True Then
            FormatSqlText.PerformClick()

        Else
            ' Begin and EndUpdateCharacters must be paired; the changes made to cp take effect on
            ' EndUpdateCharacters. Document.Range spans the whole text, so every character loses
            ' its background colour.
            Dim cp As CharacterProperties
            cp = ComposerBox.Document.BeginUpdateCharacters(ComposerBox.Document.Range)
            cp.BackColor = Color.Transparent
            ComposerBox.Document.EndUpdateCharacters(cp)
        End If
        ' Cancelling keeps the form instance and its editor contents alive, so the same instance
        ' can be shown again later.
        e.Cancel = True
        RaiseEvent SaveSql()
        ' Hides once more after the SaveSql subscribers have run.
        Me.Hide()

    End Sub
    ''' <summary>
    ''' Captions are set before the Try, so a failure in the calls below still leaves the buttons
    ''' labelled.
    ''' </summary>
    Private Sub SQLComposer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Item As New ArrayList
        ' GetText looks up a caption by the current language and a numeric text id, one id per
        ' button.
        FormatSqlText.Caption = MainForm.AppDb.GetText(MainForm.MainLanguage, 206)
        FormDesigner.Caption = MainForm.AppDb.GetText(MainForm.MainLanguage, 207)
        FormTesten.Caption = MainForm.AppDb.GetText(MainForm.MainLanguage, 208)
        FormDelete.Caption = MainForm.AppDb.GetText(MainForm.MainLanguage, 209)
        CheckQuery.Caption = MainForm.AppDb.GetText(MainForm.MainLanguage, 210)

        AddQuickLaunchApp.Caption = MainForm.AppDb.GetText(MainForm.MainLanguage, 211)
        ' The three calls share one Try: if cmdQueryForm throws, ShowComposerWindow and dboTree
        ' are skipped, and the form still finishes loading.
        Try
            cmdQueryForm()

            ShowComposerWindow()
            dboTree()

        Catch ex As Exception
            ' Logs the failing method and the full exception text instead of rethrowing, so load
            ' errors surface only in the log.
            LogWriter.WriteRow(ex.TargetSite.ToString, ex.ToString)
        End Try


    End Sub

End Class
