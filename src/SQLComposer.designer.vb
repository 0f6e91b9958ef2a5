Partial Class SQLComposer
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SQLComposer))
        Me.CREATEPROCEDUREToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.SearchTreeItem = New System.Windows.Forms.ToolStripTextBox
        Me.SearchTree = New System.Windows.Forms.ToolStripButton
        Me.ToggleCheckboxes = New System.Windows.Forms.ToolStripButton
        Me.SQLObjectLibrary = New System.Windows.Forms.ListBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ComposerBox = New DevExpress.XtraRichEdit.RichEditControl
        Me.rtbContext = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PutSELECT = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.DELETEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FROMToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.DROPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TABLEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TABLEToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.DATABASEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FROMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WHEREToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GROUPBYToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ORDERBYToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HEAVINGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.JOINToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LEFTJOINToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RIGHTJOINToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.INNERJOINToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OUTERJOINToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CREATEDATABASEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CREATEVIEWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ALTERTABLEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.ClipboardBar1 = New DevExpress.XtraRichEdit.UI.ClipboardBar
        Me.PasteItem1 = New DevExpress.XtraRichEdit.UI.PasteItem
        Me.CutItem1 = New DevExpress.XtraRichEdit.UI.CutItem
        Me.CopyItem1 = New DevExpress.XtraRichEdit.UI.CopyItem
        Me.PasteSpecialItem1 = New DevExpress.XtraRichEdit.UI.PasteSpecialItem
        Me.FontBar1 = New DevExpress.XtraRichEdit.UI.FontBar
        Me.ChangeFontSizeItem1 = New DevExpress.XtraRichEdit.UI.ChangeFontSizeItem
        Me.RepositoryItemRichEditFontSizeEdit1 = New DevExpress.XtraRichEdit.Design.RepositoryItemRichEditFontSizeEdit
        Me.FontSizeIncreaseItem1 = New DevExpress.XtraRichEdit.UI.FontSizeIncreaseItem
        Me.FontSizeDecreaseItem1 = New DevExpress.XtraRichEdit.UI.FontSizeDecreaseItem
        Me.ToggleFontBoldItem1 = New DevExpress.XtraRichEdit.UI.ToggleFontBoldItem
        Me.ToggleFontItalicItem1 = New DevExpress.XtraRichEdit.UI.ToggleFontItalicItem
        Me.ToggleFontUnderlineItem1 = New DevExpress.XtraRichEdit.UI.ToggleFontUnderlineItem
        Me.ToggleFontDoubleUnderlineItem1 = New DevExpress.XtraRichEdit.UI.ToggleFontDoubleUnderlineItem
        Me.ToggleFontStrikeoutItem1 = New DevExpress.XtraRichEdit.UI.ToggleFontStrikeoutItem
        Me.ToggleFontDoubleStrikeoutItem1 = New DevExpress.XtraRichEdit.UI.ToggleFontDoubleStrikeoutItem
        Me.ToggleFontSuperscriptItem1 = New DevExpress.XtraRichEdit.UI.ToggleFontSuperscriptItem
        Me.ToggleFontSubscriptItem1 = New DevExpress.XtraRichEdit.UI.ToggleFontSubscriptItem
        Me.ChangeFontColorItem1 = New DevExpress.XtraRichEdit.UI.ChangeFontColorItem
        Me.ChangeFontBackColorItem1 = New DevExpress.XtraRichEdit.UI.ChangeFontBackColorItem
        Me.ChangeTextCaseItem1 = New DevExpress.XtraRichEdit.UI.ChangeTextCaseItem
        Me.MakeTextUpperCaseItem1 = New DevExpress.XtraRichEdit.UI.MakeTextUpperCaseItem
        Me.MakeTextLowerCaseItem1 = New DevExpress.XtraRichEdit.UI.MakeTextLowerCaseItem
        Me.ToggleTextCaseItem1 = New DevExpress.XtraRichEdit.UI.ToggleTextCaseItem
        Me.ClearFormattingItem1 = New DevExpress.XtraRichEdit.UI.ClearFormattingItem
        Me.ShowFontFormItem1 = New DevExpress.XtraRichEdit.UI.ShowFontFormItem
        Me.ParagraphBar1 = New DevExpress.XtraRichEdit.UI.ParagraphBar
        Me.ToggleBulletedListItem1 = New DevExpress.XtraRichEdit.UI.ToggleBulletedListItem
        Me.ToggleNumberingListItem1 = New DevExpress.XtraRichEdit.UI.ToggleNumberingListItem
        Me.ToggleMultiLevelListItem1 = New DevExpress.XtraRichEdit.UI.ToggleMultiLevelListItem
        Me.DecreaseIndentItem1 = New DevExpress.XtraRichEdit.UI.DecreaseIndentItem
        Me.IncreaseIndentItem1 = New DevExpress.XtraRichEdit.UI.IncreaseIndentItem
        Me.ToggleParagraphAlignmentLeftItem1 = New DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentLeftItem
        Me.ToggleParagraphAlignmentCenterItem1 = New DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentCenterItem
        Me.ToggleParagraphAlignmentRightItem1 = New DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentRightItem
        Me.ToggleParagraphAlignmentJustifyItem1 = New DevExpress.XtraRichEdit.UI.ToggleParagraphAlignmentJustifyItem
        Me.ToggleShowWhitespaceItem1 = New DevExpress.XtraRichEdit.UI.ToggleShowWhitespaceItem
        Me.ChangeParagraphLineSpacingItem1 = New DevExpress.XtraRichEdit.UI.ChangeParagraphLineSpacingItem
        Me.SetSingleParagraphSpacingItem1 = New DevExpress.XtraRichEdit.UI.SetSingleParagraphSpacingItem
        Me.SetSesquialteralParagraphSpacingItem1 = New DevExpress.XtraRichEdit.UI.SetSesquialteralParagraphSpacingItem
        Me.SetDoubleParagraphSpacingItem1 = New DevExpress.XtraRichEdit.UI.SetDoubleParagraphSpacingItem
        Me.ShowLineSpacingFormItem1 = New DevExpress.XtraRichEdit.UI.ShowLineSpacingFormItem
        Me.AddSpacingBeforeParagraphItem1 = New DevExpress.XtraRichEdit.UI.AddSpacingBeforeParagraphItem
        Me.RemoveSpacingBeforeParagraphItem1 = New DevExpress.XtraRichEdit.UI.RemoveSpacingBeforeParagraphItem
        Me.AddSpacingAfterParagraphItem1 = New DevExpress.XtraRichEdit.UI.AddSpacingAfterParagraphItem
        Me.RemoveSpacingAfterParagraphItem1 = New DevExpress.XtraRichEdit.UI.RemoveSpacingAfterParagraphItem
        Me.ChangeParagraphBackColorItem1 = New DevExpress.XtraRichEdit.UI.ChangeParagraphBackColorItem
        Me.ShowParagraphFormItem1 = New DevExpress.XtraRichEdit.UI.ShowParagraphFormItem
        Me.StylesBar1 = New DevExpress.XtraRichEdit.UI.StylesBar
        Me.ChangeStyleItem1 = New DevExpress.XtraRichEdit.UI.ChangeStyleItem
        Me.RepositoryItemRichEditStyleEdit1 = New DevExpress.XtraRichEdit.Design.RepositoryItemRichEditStyleEdit
        Me.ShowEditStyleFormItem1 = New DevExpress.XtraRichEdit.UI.ShowEditStyleFormItem
        Me.EditingBar1 = New DevExpress.XtraRichEdit.UI.EditingBar
        Me.FindItem1 = New DevExpress.XtraRichEdit.UI.FindItem
        Me.ReplaceItem1 = New DevExpress.XtraRichEdit.UI.ReplaceItem
        Me.PageSetupBar1 = New DevExpress.XtraRichEdit.UI.PageSetupBar
        Me.ChangeSectionPageMarginsItem1 = New DevExpress.XtraRichEdit.UI.ChangeSectionPageMarginsItem
        Me.SetNormalSectionPageMarginsItem1 = New DevExpress.XtraRichEdit.UI.SetNormalSectionPageMarginsItem
        Me.SetNarrowSectionPageMarginsItem1 = New DevExpress.XtraRichEdit.UI.SetNarrowSectionPageMarginsItem
        Me.SetModerateSectionPageMarginsItem1 = New DevExpress.XtraRichEdit.UI.SetModerateSectionPageMarginsItem
        Me.SetWideSectionPageMarginsItem1 = New DevExpress.XtraRichEdit.UI.SetWideSectionPageMarginsItem
        Me.ShowPageMarginsSetupFormItem1 = New DevExpress.XtraRichEdit.UI.ShowPageMarginsSetupFormItem
        Me.ChangeSectionPageOrientationItem1 = New DevExpress.XtraRichEdit.UI.ChangeSectionPageOrientationItem
        Me.SetPortraitPageOrientationItem1 = New DevExpress.XtraRichEdit.UI.SetPortraitPageOrientationItem
        Me.SetLandscapePageOrientationItem1 = New DevExpress.XtraRichEdit.UI.SetLandscapePageOrientationItem
        Me.ChangeSectionPaperKindItem1 = New DevExpress.XtraRichEdit.UI.ChangeSectionPaperKindItem
        Me.ChangeSectionColumnsItem1 = New DevExpress.XtraRichEdit.UI.ChangeSectionColumnsItem
        Me.SetSectionOneColumnItem1 = New DevExpress.XtraRichEdit.UI.SetSectionOneColumnItem
        Me.SetSectionTwoColumnsItem1 = New DevExpress.XtraRichEdit.UI.SetSectionTwoColumnsItem
        Me.SetSectionThreeColumnsItem1 = New DevExpress.XtraRichEdit.UI.SetSectionThreeColumnsItem
        Me.ShowColumnsSetupFormItem1 = New DevExpress.XtraRichEdit.UI.ShowColumnsSetupFormItem
        Me.InsertBreakItem1 = New DevExpress.XtraRichEdit.UI.InsertBreakItem
        Me.InsertPageBreakItem1 = New DevExpress.XtraRichEdit.UI.InsertPageBreakItem
        Me.InsertColumnBreakItem1 = New DevExpress.XtraRichEdit.UI.InsertColumnBreakItem
        Me.InsertSectionBreakNextPageItem1 = New DevExpress.XtraRichEdit.UI.InsertSectionBreakNextPageItem
        Me.InsertSectionBreakEvenPageItem1 = New DevExpress.XtraRichEdit.UI.InsertSectionBreakEvenPageItem
        Me.InsertSectionBreakOddPageItem1 = New DevExpress.XtraRichEdit.UI.InsertSectionBreakOddPageItem
        Me.ChangeSectionLineNumberingItem1 = New DevExpress.XtraRichEdit.UI.ChangeSectionLineNumberingItem
        Me.SetSectionLineNumberingNoneItem1 = New DevExpress.XtraRichEdit.UI.SetSectionLineNumberingNoneItem
        Me.SetSectionLineNumberingContinuousItem1 = New DevExpress.XtraRichEdit.UI.SetSectionLineNumberingContinuousItem
        Me.SetSectionLineNumberingRestartNewPageItem1 = New DevExpress.XtraRichEdit.UI.SetSectionLineNumberingRestartNewPageItem
        Me.SetSectionLineNumberingRestartNewSectionItem1 = New DevExpress.XtraRichEdit.UI.SetSectionLineNumberingRestartNewSectionItem
        Me.ToggleParagraphSuppressLineNumbersItem1 = New DevExpress.XtraRichEdit.UI.ToggleParagraphSuppressLineNumbersItem
        Me.ShowLineNumberingFormItem1 = New DevExpress.XtraRichEdit.UI.ShowLineNumberingFormItem
        Me.PageBackgroundBar1 = New DevExpress.XtraRichEdit.UI.PageBackgroundBar
        Me.FormatSqlText = New DevExpress.XtraBars.BarButtonItem
        Me.FormDesigner = New DevExpress.XtraBars.BarButtonItem
        Me.FormTesten = New DevExpress.XtraBars.BarButtonItem
        Me.FormDelete = New DevExpress.XtraBars.BarButtonItem
        Me.CheckQuery = New DevExpress.XtraBars.BarButtonItem
        Me.AddQuickLaunchApp = New DevExpress.XtraBars.BarButtonItem
        Me.DocumentViewsBar1 = New DevExpress.XtraRichEdit.UI.DocumentViewsBar
        Me.SwitchToSimpleViewItem1 = New DevExpress.XtraRichEdit.UI.SwitchToSimpleViewItem
        Me.SwitchToDraftViewItem1 = New DevExpress.XtraRichEdit.UI.SwitchToDraftViewItem
        Me.SwitchToPrintLayoutViewItem1 = New DevExpress.XtraRichEdit.UI.SwitchToPrintLayoutViewItem
        Me.ChangePageColorItem1 = New DevExpress.XtraRichEdit.UI.ChangePageColorItem
        Me.ShowBar1 = New DevExpress.XtraRichEdit.UI.ShowBar
        Me.ToggleShowHorizontalRulerItem1 = New DevExpress.XtraRichEdit.UI.ToggleShowHorizontalRulerItem
        Me.ToggleShowVerticalRulerItem1 = New DevExpress.XtraRichEdit.UI.ToggleShowVerticalRulerItem
        Me.ZoomBar1 = New DevExpress.XtraRichEdit.UI.ZoomBar
        Me.ZoomOutItem1 = New DevExpress.XtraRichEdit.UI.ZoomOutItem
        Me.ZoomInItem1 = New DevExpress.XtraRichEdit.UI.ZoomInItem
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.ChangeFontNameItem1 = New DevExpress.XtraRichEdit.UI.ChangeFontNameItem
        Me.RepositoryItemFontEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemFontEdit
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.ReloadTree = New System.Windows.Forms.ToolStripButton
        Me.ExpandTree = New System.Windows.Forms.ToolStripButton
        Me.CollapsTree = New System.Windows.Forms.ToolStripButton
        Me.strSearch = New System.Windows.Forms.ToolStripTextBox
        Me.btnSearchTree = New System.Windows.Forms.ToolStripButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ComposerToolStrip = New System.Windows.Forms.ToolStrip
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.SQLObjectTree = New System.Windows.Forms.TreeView
        Me.CreateQueryContext = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ItemCreateSelect = New System.Windows.Forms.ToolStripMenuItem
        Me.ItemCreateInsert = New System.Windows.Forms.ToolStripMenuItem
        Me.ItemCreateDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.ItemDropColumn = New System.Windows.Forms.ToolStripMenuItem
        Me.ItemDropTable = New System.Windows.Forms.ToolStripMenuItem
        Me.ItemDropDatabase = New System.Windows.Forms.ToolStripMenuItem
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.RunFormDesigner = New System.Windows.Forms.ToolStripButton
        Me.formatSql = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.SqlTagName = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripExecuteQuery = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSearch = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.RichEditBarController1 = New DevExpress.XtraRichEdit.UI.RichEditBarController
        Me.Panel2.SuspendLayout()
        Me.rtbContext.SuspendLayout()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemRichEditFontSizeEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemRichEditStyleEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemFontEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.CreateQueryContext.SuspendLayout()
        CType(Me.RichEditBarController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CREATEPROCEDUREToolStripMenuItem
        '
        Me.CREATEPROCEDUREToolStripMenuItem.Name = "CREATEPROCEDUREToolStripMenuItem"
        Me.CREATEPROCEDUREToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.CREATEPROCEDUREToolStripMenuItem.Text = "CREATE PROCEDURE"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton8.Text = "ToolStripButton8"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton9.Text = "ToolStripButton9"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'SearchTreeItem
        '
        Me.SearchTreeItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SearchTreeItem.Name = "SearchTreeItem"
        Me.SearchTreeItem.Size = New System.Drawing.Size(100, 23)
        '
        'SearchTree
        '
        Me.SearchTree.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SearchTree.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SearchTree.Name = "SearchTree"
        Me.SearchTree.Size = New System.Drawing.Size(23, 22)
        Me.SearchTree.Text = "ToolStripButton10"
        '
        'ToggleCheckboxes
        '
        Me.ToggleCheckboxes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToggleCheckboxes.Image = CType(resources.GetObject("ToggleCheckboxes.Image"), System.Drawing.Image)
        Me.ToggleCheckboxes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToggleCheckboxes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToggleCheckboxes.Name = "ToggleCheckboxes"
        Me.ToggleCheckboxes.Size = New System.Drawing.Size(23, 22)
        Me.ToggleCheckboxes.Text = "ToggleCheckboxes"
        '
        'SQLObjectLibrary
        '
        Me.SQLObjectLibrary.AllowDrop = True
        Me.SQLObjectLibrary.BackColor = System.Drawing.Color.Black
        Me.SQLObjectLibrary.Font = New System.Drawing.Font("Lucida Console", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SQLObjectLibrary.ForeColor = System.Drawing.Color.LightGreen
        Me.SQLObjectLibrary.FormattingEnabled = True
        Me.SQLObjectLibrary.ItemHeight = 11
        Me.SQLObjectLibrary.Location = New System.Drawing.Point(3, 3)
        Me.SQLObjectLibrary.Name = "SQLObjectLibrary"
        Me.SQLObjectLibrary.Size = New System.Drawing.Size(262, 59)
        Me.SQLObjectLibrary.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ComposerBox)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(742, 367)
        Me.Panel2.TabIndex = 2
        '
        'ComposerBox
        '
        Me.ComposerBox.ContextMenuStrip = Me.rtbContext
        Me.ComposerBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComposerBox.Location = New System.Drawing.Point(0, 0)
        Me.ComposerBox.MenuManager = Me.BarManager1
        Me.ComposerBox.Name = "ComposerBox"
        Me.ComposerBox.Options.MailMerge.KeepLastParagraph = False
        Me.ComposerBox.Size = New System.Drawing.Size(742, 367)
        Me.ComposerBox.TabIndex = 0
        '
        'rtbContext
        '
        Me.rtbContext.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PutSELECT, Me.ToolStripMenuItem1, Me.DELETEToolStripMenuItem, Me.DROPToolStripMenuItem, Me.FROMToolStripMenuItem, Me.WHEREToolStripMenuItem, Me.GROUPBYToolStripMenuItem, Me.ORDERBYToolStripMenuItem, Me.HEAVINGToolStripMenuItem, Me.JOINToolStripMenuItem, Me.CREATEDATABASEToolStripMenuItem, Me.CREATEVIEWToolStripMenuItem, Me.CREATEPROCEDUREToolStripMenuItem, Me.ALTERTABLEToolStripMenuItem})
        Me.rtbContext.Name = "rtbContext"
        Me.rtbContext.Size = New System.Drawing.Size(186, 312)
        '
        'PutSELECT
        '
        Me.PutSELECT.Name = "PutSELECT"
        Me.PutSELECT.Size = New System.Drawing.Size(185, 22)
        Me.PutSELECT.Text = "SELECT "
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(185, 22)
        Me.ToolStripMenuItem1.Text = "INSERT"
        '
        'DELETEToolStripMenuItem
        '
        Me.DELETEToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FROMToolStripMenuItem1})
        Me.DELETEToolStripMenuItem.Name = "DELETEToolStripMenuItem"
        Me.DELETEToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.DELETEToolStripMenuItem.Text = "DELETE"
        '
        'FROMToolStripMenuItem1
        '
        Me.FROMToolStripMenuItem1.Name = "FROMToolStripMenuItem1"
        Me.FROMToolStripMenuItem1.Size = New System.Drawing.Size(107, 22)
        Me.FROMToolStripMenuItem1.Text = "FROM"
        '
        'DROPToolStripMenuItem
        '
        Me.DROPToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TABLEToolStripMenuItem, Me.TABLEToolStripMenuItem1, Me.DATABASEToolStripMenuItem})
        Me.DROPToolStripMenuItem.Name = "DROPToolStripMenuItem"
        Me.DROPToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.DROPToolStripMenuItem.Text = "DROP"
        '
        'TABLEToolStripMenuItem
        '
        Me.TABLEToolStripMenuItem.Name = "TABLEToolStripMenuItem"
        Me.TABLEToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.TABLEToolStripMenuItem.Text = "COLUMN"
        '
        'TABLEToolStripMenuItem1
        '
        Me.TABLEToolStripMenuItem1.Name = "TABLEToolStripMenuItem1"
        Me.TABLEToolStripMenuItem1.Size = New System.Drawing.Size(132, 22)
        Me.TABLEToolStripMenuItem1.Text = "TABLE"
        '
        'DATABASEToolStripMenuItem
        '
        Me.DATABASEToolStripMenuItem.Name = "DATABASEToolStripMenuItem"
        Me.DATABASEToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.DATABASEToolStripMenuItem.Text = "DATABASE"
        '
        'FROMToolStripMenuItem
        '
        Me.FROMToolStripMenuItem.Name = "FROMToolStripMenuItem"
        Me.FROMToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.FROMToolStripMenuItem.Text = "FROM"
        '
        'WHEREToolStripMenuItem
        '
        Me.WHEREToolStripMenuItem.Name = "WHEREToolStripMenuItem"
        Me.WHEREToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.WHEREToolStripMenuItem.Text = "WHERE"
        '
        'GROUPBYToolStripMenuItem
        '
        Me.GROUPBYToolStripMenuItem.Name = "GROUPBYToolStripMenuItem"
        Me.GROUPBYToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.GROUPBYToolStripMenuItem.Text = "GROUP BY"
        '
        'ORDERBYToolStripMenuItem
        '
        Me.ORDERBYToolStripMenuItem.Name = "ORDERBYToolStripMenuItem"
        Me.ORDERBYToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.ORDERBYToolStripMenuItem.Text = "ORDER BY"
        '
        'HEAVINGToolStripMenuItem
        '
        Me.HEAVINGToolStripMenuItem.Name = "HEAVINGToolStripMenuItem"
        Me.HEAVINGToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.HEAVINGToolStripMenuItem.Text = "HEAVING"
        '
        'JOINToolStripMenuItem
        '
        Me.JOINToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LEFTJOINToolStripMenuItem, Me.RIGHTJOINToolStripMenuItem, Me.INNERJOINToolStripMenuItem, Me.OUTERJOINToolStripMenuItem})
        Me.JOINToolStripMenuItem.Name = "JOINToolStripMenuItem"
        Me.JOINToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.JOINToolStripMenuItem.Text = "JOIN"
        '
        'LEFTJOINToolStripMenuItem
        '
        Me.LEFTJOINToolStripMenuItem.Name = "LEFTJOINToolStripMenuItem"
        Me.LEFTJOINToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.LEFTJOINToolStripMenuItem.Text = "LEFT JOIN"
        '
        'RIGHTJOINToolStripMenuItem
        '
        Me.RIGHTJOINToolStripMenuItem.Name = "RIGHTJOINToolStripMenuItem"
        Me.RIGHTJOINToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.RIGHTJOINToolStripMenuItem.Text = "RIGHT JOIN"
        '
        'INNERJOINToolStripMenuItem
        '
        Me.INNERJOINToolStripMenuItem.Name = "INNERJOINToolStripMenuItem"
        Me.INNERJOINToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.INNERJOINToolStripMenuItem.Text = "INNER JOIN"
        '
        'OUTERJOINToolStripMenuItem
        '
        Me.OUTERJOINToolStripMenuItem.Name = "OUTERJOINToolStripMenuItem"
        Me.OUTERJOINToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.OUTERJOINToolStripMenuItem.Text = "OUTER JOIN"
        '
        'CREATEDATABASEToolStripMenuItem
        '
        Me.CREATEDATABASEToolStripMenuItem.Name = "CREATEDATABASEToolStripMenuItem"
        Me.CREATEDATABASEToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.CREATEDATABASEToolStripMenuItem.Text = "CREATE DATABASE"
        '
        'CREATEVIEWToolStripMenuItem
        '
        Me.CREATEVIEWToolStripMenuItem.Name = "CREATEVIEWToolStripMenuItem"
        Me.CREATEVIEWToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.CREATEVIEWToolStripMenuItem.Text = "CREATE VIEW"
        '
        'ALTERTABLEToolStripMenuItem
        '
        Me.ALTERTABLEToolStripMenuItem.Name = "ALTERTABLEToolStripMenuItem"
        Me.ALTERTABLEToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.ALTERTABLEToolStripMenuItem.Text = "ALTER TABLE"
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.ClipboardBar1, Me.FontBar1, Me.ParagraphBar1, Me.StylesBar1, Me.EditingBar1, Me.PageSetupBar1, Me.PageBackgroundBar1, Me.DocumentViewsBar1, Me.ShowBar1, Me.ZoomBar1})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.PasteItem1, Me.CutItem1, Me.CopyItem1, Me.PasteSpecialItem1, Me.ChangeFontNameItem1, Me.ChangeFontSizeItem1, Me.FontSizeIncreaseItem1, Me.FontSizeDecreaseItem1, Me.ToggleFontBoldItem1, Me.ToggleFontItalicItem1, Me.ToggleFontUnderlineItem1, Me.ToggleFontDoubleUnderlineItem1, Me.ToggleFontStrikeoutItem1, Me.ToggleFontDoubleStrikeoutItem1, Me.ToggleFontSuperscriptItem1, Me.ToggleFontSubscriptItem1, Me.ChangeFontColorItem1, Me.ChangeFontBackColorItem1, Me.ChangeTextCaseItem1, Me.MakeTextUpperCaseItem1, Me.MakeTextLowerCaseItem1, Me.ToggleTextCaseItem1, Me.ClearFormattingItem1, Me.ShowFontFormItem1, Me.ToggleBulletedListItem1, Me.ToggleNumberingListItem1, Me.ToggleMultiLevelListItem1, Me.DecreaseIndentItem1, Me.IncreaseIndentItem1, Me.ToggleParagraphAlignmentLeftItem1, Me.ToggleParagraphAlignmentCenterItem1, Me.ToggleParagraphAlignmentRightItem1, Me.ToggleParagraphAlignmentJustifyItem1, Me.ToggleShowWhitespaceItem1, Me.ChangeParagraphLineSpacingItem1, Me.SetSingleParagraphSpacingItem1, Me.SetSesquialteralParagraphSpacingItem1, Me.SetDoubleParagraphSpacingItem1, Me.ShowLineSpacingFormItem1, Me.AddSpacingBeforeParagraphItem1, Me.RemoveSpacingBeforeParagraphItem1, Me.AddSpacingAfterParagraphItem1, Me.RemoveSpacingAfterParagraphItem1, Me.ChangeParagraphBackColorItem1, Me.ShowParagraphFormItem1, Me.ChangeStyleItem1, Me.ShowEditStyleFormItem1, Me.FindItem1, Me.ReplaceItem1, Me.ChangeSectionPageMarginsItem1, Me.SetNormalSectionPageMarginsItem1, Me.SetNarrowSectionPageMarginsItem1, Me.SetModerateSectionPageMarginsItem1, Me.SetWideSectionPageMarginsItem1, Me.ShowPageMarginsSetupFormItem1, Me.ChangeSectionPageOrientationItem1, Me.SetPortraitPageOrientationItem1, Me.SetLandscapePageOrientationItem1, Me.ChangeSectionPaperKindItem1, Me.ChangeSectionColumnsItem1, Me.SetSectionOneColumnItem1, Me.SetSectionTwoColumnsItem1, Me.SetSectionThreeColumnsItem1, Me.ShowColumnsSetupFormItem1, Me.InsertBreakItem1, Me.InsertPageBreakItem1, Me.InsertColumnBreakItem1, Me.InsertSectionBreakNextPageItem1, Me.InsertSectionBreakEvenPageItem1, Me.InsertSectionBreakOddPageItem1, Me.ChangeSectionLineNumberingItem1, Me.SetSectionLineNumberingNoneItem1, Me.SetSectionLineNumberingContinuousItem1, Me.SetSectionLineNumberingRestartNewPageItem1, Me.SetSectionLineNumberingRestartNewSectionItem1, Me.ToggleParagraphSuppressLineNumbersItem1, Me.ShowLineNumberingFormItem1, Me.ChangePageColorItem1, Me.SwitchToSimpleViewItem1, Me.SwitchToDraftViewItem1, Me.SwitchToPrintLayoutViewItem1, Me.ToggleShowHorizontalRulerItem1, Me.ToggleShowVerticalRulerItem1, Me.ZoomOutItem1, Me.ZoomInItem1, Me.FormatSqlText, Me.FormDesigner, Me.FormTesten, Me.CheckQuery, Me.AddQuickLaunchApp, Me.FormDelete})
        Me.BarManager1.MaxItemId = 91
        Me.BarManager1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemFontEdit1, Me.RepositoryItemRichEditFontSizeEdit1, Me.RepositoryItemRichEditStyleEdit1})
        '
        'ClipboardBar1
        '
        Me.ClipboardBar1.Control = Me.ComposerBox
        Me.ClipboardBar1.DockCol = 0
        Me.ClipboardBar1.DockRow = 0
        Me.ClipboardBar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.ClipboardBar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.PasteItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.CutItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.CopyItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.PasteSpecialItem1)})
        '
        'PasteItem1
        '
        Me.PasteItem1.Id = 0
        Me.PasteItem1.Name = "PasteItem1"
        '
        'CutItem1
        '
        Me.CutItem1.Id = 1
        Me.CutItem1.Name = "CutItem1"
        '
        'CopyItem1
        '
        Me.CopyItem1.Id = 2
        Me.CopyItem1.Name = "CopyItem1"
        '
        'PasteSpecialItem1
        '
        Me.PasteSpecialItem1.Id = 3
        Me.PasteSpecialItem1.Name = "PasteSpecialItem1"
        '
        'FontBar1
        '
        Me.FontBar1.Control = Me.ComposerBox
        Me.FontBar1.DockCol = 1
        Me.FontBar1.DockRow = 0
        Me.FontBar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.FontBar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ChangeFontSizeItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.FontSizeIncreaseItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.FontSizeDecreaseItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleFontBoldItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleFontItalicItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleFontUnderlineItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleFontDoubleUnderlineItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleFontStrikeoutItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleFontDoubleStrikeoutItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleFontSuperscriptItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleFontSubscriptItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ChangeFontColorItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ChangeFontBackColorItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ChangeTextCaseItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ClearFormattingItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ShowFontFormItem1)})
        '
        'ChangeFontSizeItem1
        '
        Me.ChangeFontSizeItem1.Edit = Me.RepositoryItemRichEditFontSizeEdit1
        Me.ChangeFontSizeItem1.Id = 4
        Me.ChangeFontSizeItem1.Name = "ChangeFontSizeItem1"
        '
        'RepositoryItemRichEditFontSizeEdit1
        '
        Me.RepositoryItemRichEditFontSizeEdit1.AutoHeight = False
        Me.RepositoryItemRichEditFontSizeEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemRichEditFontSizeEdit1.Control = Me.ComposerBox
        Me.RepositoryItemRichEditFontSizeEdit1.Name = "RepositoryItemRichEditFontSizeEdit1"
        '
        'FontSizeIncreaseItem1
        '
        Me.FontSizeIncreaseItem1.Id = 5
        Me.FontSizeIncreaseItem1.Name = "FontSizeIncreaseItem1"
        '
        'FontSizeDecreaseItem1
        '
        Me.FontSizeDecreaseItem1.Id = 6
        Me.FontSizeDecreaseItem1.Name = "FontSizeDecreaseItem1"
        '
        'ToggleFontBoldItem1
        '
        Me.ToggleFontBoldItem1.Id = 7
        Me.ToggleFontBoldItem1.Name = "ToggleFontBoldItem1"
        '
        'ToggleFontItalicItem1
        '
        Me.ToggleFontItalicItem1.Id = 8
        Me.ToggleFontItalicItem1.Name = "ToggleFontItalicItem1"
        '
        'ToggleFontUnderlineItem1
        '
        Me.ToggleFontUnderlineItem1.Id = 9
        Me.ToggleFontUnderlineItem1.Name = "ToggleFontUnderlineItem1"
        '
        'ToggleFontDoubleUnderlineItem1
        '
        Me.ToggleFontDoubleUnderlineItem1.Id = 10
        Me.ToggleFontDoubleUnderlineItem1.Name = "ToggleFontDoubleUnderlineItem1"
        '
        'ToggleFontStrikeoutItem1
        '
        Me.ToggleFontStrikeoutItem1.Id = 11
        Me.ToggleFontStrikeoutItem1.Name = "ToggleFontStrikeoutItem1"
        '
        'ToggleFontDoubleStrikeoutItem1
        '
        Me.ToggleFontDoubleStrikeoutItem1.Id = 12
        Me.ToggleFontDoubleStrikeoutItem1.Name = "ToggleFontDoubleStrikeoutItem1"
        '
        'ToggleFontSuperscriptItem1
        '
        Me.ToggleFontSuperscriptItem1.Id = 13
        Me.ToggleFontSuperscriptItem1.Name = "ToggleFontSuperscriptItem1"
        '
        'ToggleFontSubscriptItem1
        '
        Me.ToggleFontSubscriptItem1.Id = 14
        Me.ToggleFontSubscriptItem1.Name = "ToggleFontSubscriptItem1"
        '
        'ChangeFontColorItem1
        '
        Me.ChangeFontColorItem1.Id = 15
        Me.ChangeFontColorItem1.Name = "ChangeFontColorItem1"
        '
        'ChangeFontBackColorItem1
        '
        Me.ChangeFontBackColorItem1.Id = 16
        Me.ChangeFontBackColorItem1.Name = "ChangeFontBackColorItem1"
        '
        'ChangeTextCaseItem1
        '
        Me.ChangeTextCaseItem1.Id = 17
        Me.ChangeTextCaseItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.MakeTextUpperCaseItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.MakeTextLowerCaseItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTextCaseItem1)})
        Me.ChangeTextCaseItem1.Name = "ChangeTextCaseItem1"
        '
        'MakeTextUpperCaseItem1
        '
        Me.MakeTextUpperCaseItem1.Id = 18
        Me.MakeTextUpperCaseItem1.Name = "MakeTextUpperCaseItem1"
        '
        'MakeTextLowerCaseItem1
        '
        Me.MakeTextLowerCaseItem1.Id = 19
        Me.MakeTextLowerCaseItem1.Name = "MakeTextLowerCaseItem1"
        '
        'ToggleTextCaseItem1
        '
        Me.ToggleTextCaseItem1.Id = 20
        Me.ToggleTextCaseItem1.Name = "ToggleTextCaseItem1"
        '
        'ClearFormattingItem1
        '
        Me.ClearFormattingItem1.Id = 21
        Me.ClearFormattingItem1.Name = "ClearFormattingItem1"
        '
        'ShowFontFormItem1
        '
        Me.ShowFontFormItem1.Id = 22
        Me.ShowFontFormItem1.Name = "ShowFontFormItem1"
        '
        'ParagraphBar1
        '
        Me.ParagraphBar1.Control = Me.ComposerBox
        Me.ParagraphBar1.DockCol = 3
        Me.ParagraphBar1.DockRow = 1
        Me.ParagraphBar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.ParagraphBar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleBulletedListItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleNumberingListItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleMultiLevelListItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.DecreaseIndentItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.IncreaseIndentItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleParagraphAlignmentLeftItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleParagraphAlignmentCenterItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleParagraphAlignmentRightItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleParagraphAlignmentJustifyItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleShowWhitespaceItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ChangeParagraphLineSpacingItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ChangeParagraphBackColorItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ShowParagraphFormItem1)})
        Me.ParagraphBar1.Offset = 719
        '
        'ToggleBulletedListItem1
        '
        Me.ToggleBulletedListItem1.Id = 23
        Me.ToggleBulletedListItem1.Name = "ToggleBulletedListItem1"
        '
        'ToggleNumberingListItem1
        '
        Me.ToggleNumberingListItem1.Id = 24
        Me.ToggleNumberingListItem1.Name = "ToggleNumberingListItem1"
        '
        'ToggleMultiLevelListItem1
        '
        Me.ToggleMultiLevelListItem1.Id = 25
        Me.ToggleMultiLevelListItem1.Name = "ToggleMultiLevelListItem1"
        '
        'DecreaseIndentItem1
        '
        Me.DecreaseIndentItem1.Id = 26
        Me.DecreaseIndentItem1.Name = "DecreaseIndentItem1"
        '
        'IncreaseIndentItem1
        '
        Me.IncreaseIndentItem1.Id = 27
        Me.IncreaseIndentItem1.Name = "IncreaseIndentItem1"
        '
        'ToggleParagraphAlignmentLeftItem1
        '
        Me.ToggleParagraphAlignmentLeftItem1.Id = 28
        Me.ToggleParagraphAlignmentLeftItem1.Name = "ToggleParagraphAlignmentLeftItem1"
        '
        'ToggleParagraphAlignmentCenterItem1
        '
        Me.ToggleParagraphAlignmentCenterItem1.Id = 29
        Me.ToggleParagraphAlignmentCenterItem1.Name = "ToggleParagraphAlignmentCenterItem1"
        '
        'ToggleParagraphAlignmentRightItem1
        '
        Me.ToggleParagraphAlignmentRightItem1.Id = 30
        Me.ToggleParagraphAlignmentRightItem1.Name = "ToggleParagraphAlignmentRightItem1"
        '
        'ToggleParagraphAlignmentJustifyItem1
        '
        Me.ToggleParagraphAlignmentJustifyItem1.Id = 31
        Me.ToggleParagraphAlignmentJustifyItem1.Name = "ToggleParagraphAlignmentJustifyItem1"
        '
        'ToggleShowWhitespaceItem1
        '
        Me.ToggleShowWhitespaceItem1.Id = 32
        Me.ToggleShowWhitespaceItem1.Name = "ToggleShowWhitespaceItem1"
        '
        'ChangeParagraphLineSpacingItem1
        '
        Me.ChangeParagraphLineSpacingItem1.Id = 33
        Me.ChangeParagraphLineSpacingItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SetSingleParagraphSpacingItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetSesquialteralParagraphSpacingItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetDoubleParagraphSpacingItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ShowLineSpacingFormItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.AddSpacingBeforeParagraphItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.RemoveSpacingBeforeParagraphItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.AddSpacingAfterParagraphItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.RemoveSpacingAfterParagraphItem1)})
        Me.ChangeParagraphLineSpacingItem1.Name = "ChangeParagraphLineSpacingItem1"
        '
        'SetSingleParagraphSpacingItem1
        '
        Me.SetSingleParagraphSpacingItem1.Id = 34
        Me.SetSingleParagraphSpacingItem1.Name = "SetSingleParagraphSpacingItem1"
        '
        'SetSesquialteralParagraphSpacingItem1
        '
        Me.SetSesquialteralParagraphSpacingItem1.Id = 35
        Me.SetSesquialteralParagraphSpacingItem1.Name = "SetSesquialteralParagraphSpacingItem1"
        '
        'SetDoubleParagraphSpacingItem1
        '
        Me.SetDoubleParagraphSpacingItem1.Id = 36
        Me.SetDoubleParagraphSpacingItem1.Name = "SetDoubleParagraphSpacingItem1"
        '
        'ShowLineSpacingFormItem1
        '
        Me.ShowLineSpacingFormItem1.Id = 37
        Me.ShowLineSpacingFormItem1.Name = "ShowLineSpacingFormItem1"
        '
        'AddSpacingBeforeParagraphItem1
        '
        Me.AddSpacingBeforeParagraphItem1.Id = 38
        Me.AddSpacingBeforeParagraphItem1.Name = "AddSpacingBeforeParagraphItem1"
        '
        'RemoveSpacingBeforeParagraphItem1
        '
        Me.RemoveSpacingBeforeParagraphItem1.Id = 39
        Me.RemoveSpacingBeforeParagraphItem1.Name = "RemoveSpacingBeforeParagraphItem1"
        '
        'AddSpacingAfterParagraphItem1
        '
        Me.AddSpacingAfterParagraphItem1.Id = 40
        Me.AddSpacingAfterParagraphItem1.Name = "AddSpacingAfterParagraphItem1"
        '
        'RemoveSpacingAfterParagraphItem1
        '
        Me.RemoveSpacingAfterParagraphItem1.Id = 41
        Me.RemoveSpacingAfterParagraphItem1.Name = "RemoveSpacingAfterParagraphItem1"
        '
        'ChangeParagraphBackColorItem1
        '
        Me.ChangeParagraphBackColorItem1.Id = 42
        Me.ChangeParagraphBackColorItem1.Name = "ChangeParagraphBackColorItem1"
        '
        'ShowParagraphFormItem1
        '
        Me.ShowParagraphFormItem1.Id = 43
        Me.ShowParagraphFormItem1.Name = "ShowParagraphFormItem1"
        '
        'StylesBar1
        '
        Me.StylesBar1.Control = Me.ComposerBox
        Me.StylesBar1.DockCol = 2
        Me.StylesBar1.DockRow = 0
        Me.StylesBar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.StylesBar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ChangeStyleItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ShowEditStyleFormItem1)})
        '
        'ChangeStyleItem1
        '
        Me.ChangeStyleItem1.Edit = Me.RepositoryItemRichEditStyleEdit1
        Me.ChangeStyleItem1.Id = 44
        Me.ChangeStyleItem1.Name = "ChangeStyleItem1"
        '
        'RepositoryItemRichEditStyleEdit1
        '
        Me.RepositoryItemRichEditStyleEdit1.AutoHeight = False
        Me.RepositoryItemRichEditStyleEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemRichEditStyleEdit1.Control = Me.ComposerBox
        Me.RepositoryItemRichEditStyleEdit1.Name = "RepositoryItemRichEditStyleEdit1"
        '
        'ShowEditStyleFormItem1
        '
        Me.ShowEditStyleFormItem1.Id = 45
        Me.ShowEditStyleFormItem1.Name = "ShowEditStyleFormItem1"
        '
        'EditingBar1
        '
        Me.EditingBar1.Control = Me.ComposerBox
        Me.EditingBar1.DockCol = 3
        Me.EditingBar1.DockRow = 0
        Me.EditingBar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.EditingBar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.FindItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ReplaceItem1)})
        '
        'FindItem1
        '
        Me.FindItem1.Id = 46
        Me.FindItem1.Name = "FindItem1"
        '
        'ReplaceItem1
        '
        Me.ReplaceItem1.Id = 47
        Me.ReplaceItem1.Name = "ReplaceItem1"
        '
        'PageSetupBar1
        '
        Me.PageSetupBar1.Control = Me.ComposerBox
        Me.PageSetupBar1.DockCol = 0
        Me.PageSetupBar1.DockRow = 1
        Me.PageSetupBar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.PageSetupBar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ChangeSectionPageMarginsItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ChangeSectionPageOrientationItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ChangeSectionPaperKindItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ChangeSectionColumnsItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.InsertBreakItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ChangeSectionLineNumberingItem1)})
        '
        'ChangeSectionPageMarginsItem1
        '
        Me.ChangeSectionPageMarginsItem1.Id = 48
        Me.ChangeSectionPageMarginsItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SetNormalSectionPageMarginsItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetNarrowSectionPageMarginsItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetModerateSectionPageMarginsItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetWideSectionPageMarginsItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ShowPageMarginsSetupFormItem1)})
        Me.ChangeSectionPageMarginsItem1.Name = "ChangeSectionPageMarginsItem1"
        '
        'SetNormalSectionPageMarginsItem1
        '
        Me.SetNormalSectionPageMarginsItem1.Id = 49
        Me.SetNormalSectionPageMarginsItem1.Name = "SetNormalSectionPageMarginsItem1"
        '
        'SetNarrowSectionPageMarginsItem1
        '
        Me.SetNarrowSectionPageMarginsItem1.Id = 50
        Me.SetNarrowSectionPageMarginsItem1.Name = "SetNarrowSectionPageMarginsItem1"
        '
        'SetModerateSectionPageMarginsItem1
        '
        Me.SetModerateSectionPageMarginsItem1.Id = 51
        Me.SetModerateSectionPageMarginsItem1.Name = "SetModerateSectionPageMarginsItem1"
        '
        'SetWideSectionPageMarginsItem1
        '
        Me.SetWideSectionPageMarginsItem1.Id = 52
        Me.SetWideSectionPageMarginsItem1.Name = "SetWideSectionPageMarginsItem1"
        '
        'ShowPageMarginsSetupFormItem1
        '
        Me.ShowPageMarginsSetupFormItem1.Id = 53
        Me.ShowPageMarginsSetupFormItem1.Name = "ShowPageMarginsSetupFormItem1"
        '
        'ChangeSectionPageOrientationItem1
        '
        Me.ChangeSectionPageOrientationItem1.Id = 54
        Me.ChangeSectionPageOrientationItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SetPortraitPageOrientationItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetLandscapePageOrientationItem1)})
        Me.ChangeSectionPageOrientationItem1.Name = "ChangeSectionPageOrientationItem1"
        '
        'SetPortraitPageOrientationItem1
        '
        Me.SetPortraitPageOrientationItem1.Id = 55
        Me.SetPortraitPageOrientationItem1.Name = "SetPortraitPageOrientationItem1"
        '
        'SetLandscapePageOrientationItem1
        '
        Me.SetLandscapePageOrientationItem1.Id = 56
        Me.SetLandscapePageOrientationItem1.Name = "SetLandscapePageOrientationItem1"
        '
        'ChangeSectionPaperKindItem1
        '
        Me.ChangeSectionPaperKindItem1.Id = 57
        Me.ChangeSectionPaperKindItem1.Name = "ChangeSectionPaperKindItem1"
        '
        'ChangeSectionColumnsItem1
        '
        Me.ChangeSectionColumnsItem1.Id = 58
        Me.ChangeSectionColumnsItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SetSectionOneColumnItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetSectionTwoColumnsItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetSectionThreeColumnsItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ShowColumnsSetupFormItem1)})
        Me.ChangeSectionColumnsItem1.Name = "ChangeSectionColumnsItem1"
        '
        'SetSectionOneColumnItem1
        '
        Me.SetSectionOneColumnItem1.Id = 59
        Me.SetSectionOneColumnItem1.Name = "SetSectionOneColumnItem1"
        '
        'SetSectionTwoColumnsItem1
        '
        Me.SetSectionTwoColumnsItem1.Id = 60
        Me.SetSectionTwoColumnsItem1.Name = "SetSectionTwoColumnsItem1"
        '
        'SetSectionThreeColumnsItem1
        '
        Me.SetSectionThreeColumnsItem1.Id = 61
        Me.SetSectionThreeColumnsItem1.Name = "SetSectionThreeColumnsItem1"
        '
        'ShowColumnsSetupFormItem1
        '
        Me.ShowColumnsSetupFormItem1.Id = 62
        Me.ShowColumnsSetupFormItem1.Name = "ShowColumnsSetupFormItem1"
        '
        'InsertBreakItem1
        '
        Me.InsertBreakItem1.Id = 63
        Me.InsertBreakItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.InsertPageBreakItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.InsertColumnBreakItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.InsertSectionBreakNextPageItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.InsertSectionBreakEvenPageItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.InsertSectionBreakOddPageItem1)})
        Me.InsertBreakItem1.Name = "InsertBreakItem1"
        '
        'InsertPageBreakItem1
        '
        Me.InsertPageBreakItem1.Id = 64
        Me.InsertPageBreakItem1.Name = "InsertPageBreakItem1"
        '
        'InsertColumnBreakItem1
        '
        Me.InsertColumnBreakItem1.Id = 65
        Me.InsertColumnBreakItem1.Name = "InsertColumnBreakItem1"
        '
        'InsertSectionBreakNextPageItem1
        '
        Me.InsertSectionBreakNextPageItem1.Id = 66
        Me.InsertSectionBreakNextPageItem1.Name = "InsertSectionBreakNextPageItem1"
        '
        'InsertSectionBreakEvenPageItem1
        '
        Me.InsertSectionBreakEvenPageItem1.Id = 67
        Me.InsertSectionBreakEvenPageItem1.Name = "InsertSectionBreakEvenPageItem1"
        '
        'InsertSectionBreakOddPageItem1
        '
        Me.InsertSectionBreakOddPageItem1.Id = 68
        Me.InsertSectionBreakOddPageItem1.Name = "InsertSectionBreakOddPageItem1"
        '
        'ChangeSectionLineNumberingItem1
        '
        Me.ChangeSectionLineNumberingItem1.Id = 69
        Me.ChangeSectionLineNumberingItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SetSectionLineNumberingNoneItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetSectionLineNumberingContinuousItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetSectionLineNumberingRestartNewPageItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetSectionLineNumberingRestartNewSectionItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleParagraphSuppressLineNumbersItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ShowLineNumberingFormItem1)})
        Me.ChangeSectionLineNumberingItem1.Name = "ChangeSectionLineNumberingItem1"
        '
        'SetSectionLineNumberingNoneItem1
        '
        Me.SetSectionLineNumberingNoneItem1.Id = 70
        Me.SetSectionLineNumberingNoneItem1.Name = "SetSectionLineNumberingNoneItem1"
        '
        'SetSectionLineNumberingContinuousItem1
        '
        Me.SetSectionLineNumberingContinuousItem1.Id = 71
        Me.SetSectionLineNumberingContinuousItem1.Name = "SetSectionLineNumberingContinuousItem1"
        '
        'SetSectionLineNumberingRestartNewPageItem1
        '
        Me.SetSectionLineNumberingRestartNewPageItem1.Id = 72
        Me.SetSectionLineNumberingRestartNewPageItem1.Name = "SetSectionLineNumberingRestartNewPageItem1"
        '
        'SetSectionLineNumberingRestartNewSectionItem1
        '
        Me.SetSectionLineNumberingRestartNewSectionItem1.Id = 73
        Me.SetSectionLineNumberingRestartNewSectionItem1.Name = "SetSectionLineNumberingRestartNewSectionItem1"
        '
        'ToggleParagraphSuppressLineNumbersItem1
        '
        Me.ToggleParagraphSuppressLineNumbersItem1.Id = 74
        Me.ToggleParagraphSuppressLineNumbersItem1.Name = "ToggleParagraphSuppressLineNumbersItem1"
        '
        'ShowLineNumberingFormItem1
        '
        Me.ShowLineNumberingFormItem1.Id = 75
        Me.ShowLineNumberingFormItem1.Name = "ShowLineNumberingFormItem1"
        '
        'PageBackgroundBar1
        '
        Me.PageBackgroundBar1.BarName = ""
        Me.PageBackgroundBar1.Control = Me.ComposerBox
        Me.PageBackgroundBar1.DockCol = 0
        Me.PageBackgroundBar1.DockRow = 2
        Me.PageBackgroundBar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.PageBackgroundBar1.FloatLocation = New System.Drawing.Point(820, 199)
        Me.PageBackgroundBar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.FormatSqlText), New DevExpress.XtraBars.LinkPersistInfo(Me.FormDesigner), New DevExpress.XtraBars.LinkPersistInfo(Me.FormTesten), New DevExpress.XtraBars.LinkPersistInfo(Me.FormDelete), New DevExpress.XtraBars.LinkPersistInfo(Me.CheckQuery), New DevExpress.XtraBars.LinkPersistInfo(Me.AddQuickLaunchApp)})
        Me.PageBackgroundBar1.Offset = 1
        Me.PageBackgroundBar1.Text = ""
        '
        'FormatSqlText
        '
        Me.FormatSqlText.Caption = "SQL Text Formatieren"
        Me.FormatSqlText.Glyph = My.Resources.Resources.EinzugErhöhen36x36
        Me.FormatSqlText.Id = 85
        Me.FormatSqlText.Name = "FormatSqlText"
        Me.FormatSqlText.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'FormDesigner
        '
        Me.FormDesigner.Caption = "Formular Designer"
        Me.FormDesigner.Glyph = My.Resources.Resources.DevIcon
        Me.FormDesigner.Id = 86
        Me.FormDesigner.Name = "FormDesigner"
        Me.FormDesigner.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'FormTesten
        '
        Me.FormTesten.Caption = "Formular Test"
        Me.FormTesten.Glyph = My.Resources.Resources.DevIcon
        Me.FormTesten.Id = 87
        Me.FormTesten.Name = "FormTesten"
        Me.FormTesten.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'FormDelete
        '
        Me.FormDelete.Caption = "Formular Löschen"
        Me.FormDelete.Glyph = My.Resources.Resources.DevIcon
        Me.FormDelete.Id = 90
        Me.FormDelete.Name = "FormDelete"
        Me.FormDelete.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'CheckQuery
        '
        Me.CheckQuery.Caption = "SQL Ausführen"
        Me.CheckQuery.Glyph = My.Resources.Resources.recycle
        Me.CheckQuery.Id = 88
        Me.CheckQuery.Name = "CheckQuery"
        Me.CheckQuery.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'AddQuickLaunchApp
        '
        Me.AddQuickLaunchApp.Caption = "Quick Launch App"
        Me.AddQuickLaunchApp.Glyph = My.Resources.Resources.run1
        Me.AddQuickLaunchApp.Id = 89
        Me.AddQuickLaunchApp.Name = "AddQuickLaunchApp"
        Me.AddQuickLaunchApp.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'DocumentViewsBar1
        '
        Me.DocumentViewsBar1.Control = Me.ComposerBox
        Me.DocumentViewsBar1.DockCol = 2
        Me.DocumentViewsBar1.DockRow = 1
        Me.DocumentViewsBar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.DocumentViewsBar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SwitchToSimpleViewItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SwitchToDraftViewItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SwitchToPrintLayoutViewItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ChangePageColorItem1)})
        Me.DocumentViewsBar1.Offset = 454
        '
        'SwitchToSimpleViewItem1
        '
        Me.SwitchToSimpleViewItem1.Id = 77
        Me.SwitchToSimpleViewItem1.Name = "SwitchToSimpleViewItem1"
        '
        'SwitchToDraftViewItem1
        '
        Me.SwitchToDraftViewItem1.Id = 78
        Me.SwitchToDraftViewItem1.Name = "SwitchToDraftViewItem1"
        '
        'SwitchToPrintLayoutViewItem1
        '
        Me.SwitchToPrintLayoutViewItem1.Id = 79
        Me.SwitchToPrintLayoutViewItem1.Name = "SwitchToPrintLayoutViewItem1"
        '
        'ChangePageColorItem1
        '
        Me.ChangePageColorItem1.Id = 76
        Me.ChangePageColorItem1.Name = "ChangePageColorItem1"
        '
        'ShowBar1
        '
        Me.ShowBar1.Control = Me.ComposerBox
        Me.ShowBar1.DockCol = 1
        Me.ShowBar1.DockRow = 1
        Me.ShowBar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.ShowBar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleShowHorizontalRulerItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleShowVerticalRulerItem1)})
        Me.ShowBar1.Offset = 456
        '
        'ToggleShowHorizontalRulerItem1
        '
        Me.ToggleShowHorizontalRulerItem1.Id = 80
        Me.ToggleShowHorizontalRulerItem1.Name = "ToggleShowHorizontalRulerItem1"
        '
        'ToggleShowVerticalRulerItem1
        '
        Me.ToggleShowVerticalRulerItem1.Id = 81
        Me.ToggleShowVerticalRulerItem1.Name = "ToggleShowVerticalRulerItem1"
        '
        'ZoomBar1
        '
        Me.ZoomBar1.Control = Me.ComposerBox
        Me.ZoomBar1.DockCol = 4
        Me.ZoomBar1.DockRow = 0
        Me.ZoomBar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.ZoomBar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ZoomOutItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ZoomInItem1)})
        Me.ZoomBar1.Offset = 1068
        '
        'ZoomOutItem1
        '
        Me.ZoomOutItem1.Id = 82
        Me.ZoomOutItem1.Name = "ZoomOutItem1"
        '
        'ZoomInItem1
        '
        Me.ZoomInItem1.Id = 83
        Me.ZoomInItem1.Name = "ZoomInItem1"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(1016, 113)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 480)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1016, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 113)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 367)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1016, 113)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 367)
        '
        'ChangeFontNameItem1
        '
        Me.ChangeFontNameItem1.Edit = Me.RepositoryItemFontEdit1
        Me.ChangeFontNameItem1.Id = 84
        Me.ChangeFontNameItem1.Name = "ChangeFontNameItem1"
        '
        'RepositoryItemFontEdit1
        '
        Me.RepositoryItemFontEdit1.AutoHeight = False
        Me.RepositoryItemFontEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemFontEdit1.Name = "RepositoryItemFontEdit1"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(23, 22)
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReloadTree, Me.ExpandTree, Me.CollapsTree, Me.strSearch, Me.btnSearchTree})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 4)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(270, 25)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ReloadTree
        '
        Me.ReloadTree.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ReloadTree.Image = My.Resources.Resources.Reload
        Me.ReloadTree.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ReloadTree.Name = "ReloadTree"
        Me.ReloadTree.Size = New System.Drawing.Size(23, 22)
        Me.ReloadTree.Text = "Refresh Tree"
        '
        'ExpandTree
        '
        Me.ExpandTree.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ExpandTree.Image = My.Resources.Resources.ExpandTree
        Me.ExpandTree.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExpandTree.Name = "ExpandTree"
        Me.ExpandTree.Size = New System.Drawing.Size(23, 22)
        Me.ExpandTree.Text = "Expand All"
        '
        'CollapsTree
        '
        Me.CollapsTree.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CollapsTree.Image = My.Resources.Resources.CollapseTree
        Me.CollapsTree.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CollapsTree.Name = "CollapsTree"
        Me.CollapsTree.Size = New System.Drawing.Size(23, 22)
        Me.CollapsTree.Text = "Collapse Tree"
        '
        'strSearch
        '
        Me.strSearch.Name = "strSearch"
        Me.strSearch.Size = New System.Drawing.Size(150, 25)
        '
        'btnSearchTree
        '
        Me.btnSearchTree.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSearchTree.Image = My.Resources.Resources.Search
        Me.btnSearchTree.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSearchTree.Name = "btnSearchTree"
        Me.btnSearchTree.Size = New System.Drawing.Size(23, 22)
        Me.btnSearchTree.Text = "ToolStripButton13"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ComposerToolStrip)
        Me.Panel1.Controls.Add(Me.SplitContainer1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 113)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1016, 367)
        Me.Panel1.TabIndex = 6
        '
        'ComposerToolStrip
        '
        Me.ComposerToolStrip.AllowItemReorder = True
        Me.ComposerToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ComposerToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ComposerToolStrip.Name = "ComposerToolStrip"
        Me.ComposerToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ComposerToolStrip.ShowItemToolTips = False
        Me.ComposerToolStrip.Size = New System.Drawing.Size(1016, 0)
        Me.ComposerToolStrip.Stretch = True
        Me.ComposerToolStrip.TabIndex = 6
        Me.ComposerToolStrip.Text = "ToolStrip Menü"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.SQLObjectLibrary)
        Me.SplitContainer1.Panel1MinSize = 270
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel2)
        Me.SplitContainer1.Panel2MinSize = 740
        Me.SplitContainer1.Size = New System.Drawing.Size(1016, 367)
        Me.SplitContainer1.SplitterDistance = 270
        Me.SplitContainer1.TabIndex = 3
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.SQLObjectTree)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.ToolStrip2)
        Me.SplitContainer2.Size = New System.Drawing.Size(270, 367)
        Me.SplitContainer2.SplitterDistance = 334
        Me.SplitContainer2.TabIndex = 3
        '
        'SQLObjectTree
        '
        Me.SQLObjectTree.CausesValidation = False
        Me.SQLObjectTree.CheckBoxes = True
        Me.SQLObjectTree.ContextMenuStrip = Me.CreateQueryContext
        Me.SQLObjectTree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SQLObjectTree.ImageIndex = 4
        Me.SQLObjectTree.ImageList = Me.ImageList1
        Me.SQLObjectTree.Location = New System.Drawing.Point(0, 0)
        Me.SQLObjectTree.Name = "SQLObjectTree"
        Me.SQLObjectTree.SelectedImageIndex = 5
        Me.SQLObjectTree.Size = New System.Drawing.Size(270, 334)
        Me.SQLObjectTree.TabIndex = 3
        '
        'CreateQueryContext
        '
        Me.CreateQueryContext.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemCreateSelect, Me.ItemCreateInsert, Me.ItemCreateDelete, Me.ItemDropColumn, Me.ItemDropTable, Me.ItemDropDatabase})
        Me.CreateQueryContext.Name = "CreateQueryContext"
        Me.CreateQueryContext.Size = New System.Drawing.Size(167, 136)
        '
        'ItemCreateSelect
        '
        Me.ItemCreateSelect.Name = "ItemCreateSelect"
        Me.ItemCreateSelect.Size = New System.Drawing.Size(166, 22)
        Me.ItemCreateSelect.Text = "SELECT FROM "
        '
        'ItemCreateInsert
        '
        Me.ItemCreateInsert.Name = "ItemCreateInsert"
        Me.ItemCreateInsert.Size = New System.Drawing.Size(166, 22)
        Me.ItemCreateInsert.Text = "INSERT INTO"
        '
        'ItemCreateDelete
        '
        Me.ItemCreateDelete.Name = "ItemCreateDelete"
        Me.ItemCreateDelete.Size = New System.Drawing.Size(166, 22)
        Me.ItemCreateDelete.Text = "DELETE FROM"
        '
        'ItemDropColumn
        '
        Me.ItemDropColumn.Name = "ItemDropColumn"
        Me.ItemDropColumn.Size = New System.Drawing.Size(166, 22)
        Me.ItemDropColumn.Text = "DROP COLUMN"
        '
        'ItemDropTable
        '
        Me.ItemDropTable.Name = "ItemDropTable"
        Me.ItemDropTable.Size = New System.Drawing.Size(166, 22)
        Me.ItemDropTable.Text = "DROP TABLE"
        '
        'ItemDropDatabase
        '
        Me.ItemDropDatabase.Name = "ItemDropDatabase"
        Me.ItemDropDatabase.Size = New System.Drawing.Size(166, 22)
        Me.ItemDropDatabase.Text = "DROP DATABASE"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "ScriptManager.png")
        Me.ImageList1.Images.SetKeyName(1, "dbTable2_16x16.jpg")
        Me.ImageList1.Images.SetKeyName(2, "plus-icon.png")
        Me.ImageList1.Images.SetKeyName(3, "dbKey.jpg")
        Me.ImageList1.Images.SetKeyName(4, "Search.png")
        Me.ImageList1.Images.SetKeyName(5, "redo.png")
        Me.ImageList1.Images.SetKeyName(6, "cubes.jpg")
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(77, 20)
        Me.ToolStripButton1.Text = "Open File"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(72, 20)
        Me.ToolStripButton2.Text = "Save File"
        '
        'RunFormDesigner
        '
        Me.RunFormDesigner.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RunFormDesigner.Name = "RunFormDesigner"
        Me.RunFormDesigner.Size = New System.Drawing.Size(124, 20)
        Me.RunFormDesigner.Text = "Formular Designer"
        '
        'formatSql
        '
        Me.formatSql.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.formatSql.Name = "formatSql"
        Me.formatSql.Size = New System.Drawing.Size(122, 20)
        Me.formatSql.Text = "Format SQL Script"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripButton5.Size = New System.Drawing.Size(96, 20)
        Me.ToolStripButton5.Text = "Reload Script"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(107, 20)
        Me.ToolStripButton3.Text = "Script Manager"
        Me.ToolStripButton3.Visible = False
        '
        'SqlTagName
        '
        Me.SqlTagName.Name = "SqlTagName"
        Me.SqlTagName.Size = New System.Drawing.Size(200, 23)
        Me.SqlTagName.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripExecuteQuery
        '
        Me.ToolStripExecuteQuery.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripExecuteQuery.Name = "ToolStripExecuteQuery"
        Me.ToolStripExecuteQuery.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ToolStripExecuteQuery.Size = New System.Drawing.Size(48, 20)
        Me.ToolStripExecuteQuery.Text = "Run"
        Me.ToolStripExecuteQuery.Visible = False
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ToolStripButton10.Size = New System.Drawing.Size(54, 20)
        Me.ToolStripButton10.Text = "Clear"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.Image = CType(resources.GetObject("ToolStripButton11.Image"), System.Drawing.Image)
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(56, 20)
        Me.ToolStripButton11.Text = "Undo"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.Image = CType(resources.GetObject("ToolStripButton12.Image"), System.Drawing.Image)
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ToolStripButton12.Size = New System.Drawing.Size(54, 20)
        Me.ToolStripButton12.Text = "Redo"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripSearch
        '
        Me.ToolStripSearch.BackColor = System.Drawing.SystemColors.HighlightText
        Me.ToolStripSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ToolStripSearch.Name = "ToolStripSearch"
        Me.ToolStripSearch.Size = New System.Drawing.Size(200, 23)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton6.Text = "Search"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.ToolStripButton4.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton4.AutoToolTip = False
        Me.ToolStripButton4.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ToolStripButton4.Size = New System.Drawing.Size(73, 20)
        Me.ToolStripButton4.Text = "UnPinned"
        Me.ToolStripButton4.Visible = False
        '
        'RichEditBarController1
        '
        Me.RichEditBarController1.BarItems.Add(Me.PasteItem1)
        Me.RichEditBarController1.BarItems.Add(Me.CutItem1)
        Me.RichEditBarController1.BarItems.Add(Me.CopyItem1)
        Me.RichEditBarController1.BarItems.Add(Me.PasteSpecialItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeFontNameItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeFontSizeItem1)
        Me.RichEditBarController1.BarItems.Add(Me.FontSizeIncreaseItem1)
        Me.RichEditBarController1.BarItems.Add(Me.FontSizeDecreaseItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleFontBoldItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleFontItalicItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleFontUnderlineItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleFontDoubleUnderlineItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleFontStrikeoutItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleFontDoubleStrikeoutItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleFontSuperscriptItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleFontSubscriptItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeFontColorItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeFontBackColorItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeTextCaseItem1)
        Me.RichEditBarController1.BarItems.Add(Me.MakeTextUpperCaseItem1)
        Me.RichEditBarController1.BarItems.Add(Me.MakeTextLowerCaseItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleTextCaseItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ClearFormattingItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ShowFontFormItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleBulletedListItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleNumberingListItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleMultiLevelListItem1)
        Me.RichEditBarController1.BarItems.Add(Me.DecreaseIndentItem1)
        Me.RichEditBarController1.BarItems.Add(Me.IncreaseIndentItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleParagraphAlignmentLeftItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleParagraphAlignmentCenterItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleParagraphAlignmentRightItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleParagraphAlignmentJustifyItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleShowWhitespaceItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeParagraphLineSpacingItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetSingleParagraphSpacingItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetSesquialteralParagraphSpacingItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetDoubleParagraphSpacingItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ShowLineSpacingFormItem1)
        Me.RichEditBarController1.BarItems.Add(Me.AddSpacingBeforeParagraphItem1)
        Me.RichEditBarController1.BarItems.Add(Me.RemoveSpacingBeforeParagraphItem1)
        Me.RichEditBarController1.BarItems.Add(Me.AddSpacingAfterParagraphItem1)
        Me.RichEditBarController1.BarItems.Add(Me.RemoveSpacingAfterParagraphItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeParagraphBackColorItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ShowParagraphFormItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeStyleItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ShowEditStyleFormItem1)
        Me.RichEditBarController1.BarItems.Add(Me.FindItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ReplaceItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeSectionPageMarginsItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetNormalSectionPageMarginsItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetNarrowSectionPageMarginsItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetModerateSectionPageMarginsItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetWideSectionPageMarginsItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ShowPageMarginsSetupFormItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeSectionPageOrientationItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetPortraitPageOrientationItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetLandscapePageOrientationItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeSectionPaperKindItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeSectionColumnsItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetSectionOneColumnItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetSectionTwoColumnsItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetSectionThreeColumnsItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ShowColumnsSetupFormItem1)
        Me.RichEditBarController1.BarItems.Add(Me.InsertBreakItem1)
        Me.RichEditBarController1.BarItems.Add(Me.InsertPageBreakItem1)
        Me.RichEditBarController1.BarItems.Add(Me.InsertColumnBreakItem1)
        Me.RichEditBarController1.BarItems.Add(Me.InsertSectionBreakNextPageItem1)
        Me.RichEditBarController1.BarItems.Add(Me.InsertSectionBreakEvenPageItem1)
        Me.RichEditBarController1.BarItems.Add(Me.InsertSectionBreakOddPageItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangeSectionLineNumberingItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetSectionLineNumberingNoneItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetSectionLineNumberingContinuousItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetSectionLineNumberingRestartNewPageItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SetSectionLineNumberingRestartNewSectionItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleParagraphSuppressLineNumbersItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ShowLineNumberingFormItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ChangePageColorItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SwitchToSimpleViewItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SwitchToDraftViewItem1)
        Me.RichEditBarController1.BarItems.Add(Me.SwitchToPrintLayoutViewItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleShowHorizontalRulerItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ToggleShowVerticalRulerItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ZoomOutItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ZoomInItem1)
        Me.RichEditBarController1.Control = Me.ComposerBox
        '
        'SQLComposer
        '
        Me.ClientSize = New System.Drawing.Size(1016, 480)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SQLComposer"
        Me.Opacity = 0.9
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel2.ResumeLayout(False)
        Me.rtbContext.ResumeLayout(False)
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemRichEditFontSizeEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemRichEditStyleEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemFontEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.CreateQueryContext.ResumeLayout(False)
        CType(Me.RichEditBarController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
