Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Dim GalleryItemGroup2 As DevExpress.XtraBars.Ribbon.GalleryItemGroup = New DevExpress.XtraBars.Ribbon.GalleryItemGroup()
        Dim BorderInfo2 As DevExpress.XtraRichEdit.Model.BorderInfo = New DevExpress.XtraRichEdit.Model.BorderInfo()
        Me.RibbonControl2.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl2.ExpandCollapseItem, Me.FileNewItem1, Me.FileOpenItem1, Me.FileSaveItem1, Me.FileSaveAsItem1, Me.UndoItem1, Me.RedoItem1, Me.PasteItem1, Me.CutItem1, Me.CopyItem1, Me.PasteSpecialItem1, Me.ChangeFontNameItem1, Me.ChangeFontSizeItem1, Me.FontSizeIncreaseItem1, Me.FontSizeDecreaseItem1, Me.ToggleFontBoldItem1, Me.ToggleFontItalicItem1, Me.ToggleFontUnderlineItem1, Me.ToggleFontDoubleUnderlineItem1, Me.ToggleFontStrikeoutItem1, Me.ToggleFontDoubleStrikeoutItem1, Me.ToggleFontSuperscriptItem1, Me.ToggleFontSubscriptItem1, Me.ChangeFontColorItem1, Me.ChangeFontBackColorItem1, Me.ChangeTextCaseItem1, Me.MakeTextUpperCaseItem1, Me.MakeTextLowerCaseItem1, Me.ToggleTextCaseItem1, Me.ClearFormattingItem1, Me.ToggleBulletedListItem1, Me.ToggleNumberingListItem1, Me.ToggleMultiLevelListItem1, Me.DecreaseIndentItem1, Me.IncreaseIndentItem1, Me.BarButtonGroup6, Me.ToggleParagraphAlignmentLeftItem1, Me.ToggleParagraphAlignmentCenterItem1, Me.ToggleParagraphAlignmentRightItem1, Me.ToggleParagraphAlignmentJustifyItem1, Me.ToggleShowWhitespaceItem1, Me.ChangeParagraphLineSpacingItem1, Me.SetSingleParagraphSpacingItem1, Me.SetSesquialteralParagraphSpacingItem1, Me.SetDoubleParagraphSpacingItem1, Me.ShowLineSpacingFormItem1, Me.AddSpacingBeforeParagraphItem1, Me.RemoveSpacingBeforeParagraphItem1, Me.AddSpacingAfterParagraphItem1, Me.RemoveSpacingAfterParagraphItem1, Me.ChangeParagraphBackColorItem1, Me.GalleryChangeStyleItem1, Me.FindItem1, Me.ReplaceItem1, Me.InsertPageBreakItem1, Me.InsertTableItem1, Me.InsertPictureItem1, Me.InsertFloatingPictureItem1, Me.InsertBookmarkItem1, Me.InsertHyperlinkItem1, Me.EditPageHeaderItem1, Me.EditPageFooterItem1, Me.InsertPageNumberItem1, Me.InsertPageCountItem1, Me.InsertTextBoxItem1, Me.InsertSymbolItem1, Me.ChangeSectionPageMarginsItem1, Me.SetNormalSectionPageMarginsItem1, Me.SetNarrowSectionPageMarginsItem1, Me.SetModerateSectionPageMarginsItem1, Me.SetWideSectionPageMarginsItem1, Me.ShowPageMarginsSetupFormItem1, Me.ChangeSectionPageOrientationItem1, Me.SetPortraitPageOrientationItem1, Me.SetLandscapePageOrientationItem1, Me.ChangeSectionPaperKindItem1, Me.ChangeSectionColumnsItem1, Me.SetSectionOneColumnItem1, Me.SetSectionTwoColumnsItem1, Me.SetSectionThreeColumnsItem1, Me.ShowColumnsSetupFormItem1, Me.InsertBreakItem1, Me.InsertColumnBreakItem1, Me.InsertSectionBreakNextPageItem1, Me.InsertSectionBreakEvenPageItem1, Me.InsertSectionBreakOddPageItem1, Me.ChangeSectionLineNumberingItem1, Me.SetSectionLineNumberingNoneItem1, Me.SetSectionLineNumberingContinuousItem1, Me.SetSectionLineNumberingRestartNewPageItem1, Me.SetSectionLineNumberingRestartNewSectionItem1, Me.ToggleParagraphSuppressLineNumbersItem1, Me.ShowLineNumberingFormItem1, Me.ChangePageColorItem1, Me.InsertTableOfContentsItem1, Me.UpdateTableOfContentsItem1, Me.AddParagraphsToTableOfContentItem1, Me.SetParagraphHeadingLevelItem1, Me.SetParagraphHeadingLevelItem2, Me.SetParagraphHeadingLevelItem3, Me.SetParagraphHeadingLevelItem4, Me.SetParagraphHeadingLevelItem5, Me.SetParagraphHeadingLevelItem6, Me.SetParagraphHeadingLevelItem7, Me.SetParagraphHeadingLevelItem8, Me.SetParagraphHeadingLevelItem9, Me.SetParagraphHeadingLevelItem10, Me.InsertCaptionPlaceholderItem1, Me.InsertFiguresCaptionItems1, Me.InsertTablesCaptionItems1, Me.InsertEquationsCaptionItems1, Me.InsertTableOfFiguresPlaceholderItem1, Me.InsertTableOfFiguresItems1, Me.InsertTableOfTablesItems1, Me.InsertTableOfEquationsItems1, Me.InsertMergeFieldItem1, Me.ShowAllFieldCodesItem1, Me.ShowAllFieldResultsItem1, Me.ToggleViewMergedDataItem1, Me.CheckSpellingItem1, Me.ProtectDocumentItem1, Me.ChangeRangeEditingPermissionsItem1, Me.UnprotectDocumentItem1, Me.SwitchToSimpleViewItem1, Me.SwitchToDraftViewItem1, Me.SwitchToPrintLayoutViewItem1, Me.ToggleShowHorizontalRulerItem1, Me.ToggleShowVerticalRulerItem1, Me.ZoomOutItem1, Me.ZoomInItem1, Me.ChangeFloatingObjectTextWrapTypeItem1, Me.SetFloatingObjectSquareTextWrapTypeItem1, Me.SetFloatingObjectTightTextWrapTypeItem1, Me.SetFloatingObjectThroughTextWrapTypeItem1, Me.SetFloatingObjectTopAndBottomTextWrapTypeItem1, Me.SetFloatingObjectBehindTextWrapTypeItem1, Me.SetFloatingObjectInFrontOfTextWrapTypeItem1, Me.ChangeFloatingObjectAlignmentItem1, Me.SetFloatingObjectTopLeftAlignmentItem1, Me.SetFloatingObjectTopCenterAlignmentItem1, Me.SetFloatingObjectTopRightAlignmentItem1, Me.SetFloatingObjectMiddleLeftAlignmentItem1, Me.SetFloatingObjectMiddleCenterAlignmentItem1, Me.SetFloatingObjectMiddleRightAlignmentItem1, Me.SetFloatingObjectBottomLeftAlignmentItem1, Me.SetFloatingObjectBottomCenterAlignmentItem1, Me.SetFloatingObjectBottomRightAlignmentItem1, Me.FloatingObjectBringForwardSubItem1, Me.FloatingObjectBringForwardItem1, Me.FloatingObjectBringToFrontItem1, Me.FloatingObjectBringInFrontOfTextItem1, Me.FloatingObjectSendBackwardSubItem1, Me.FloatingObjectSendBackwardItem1, Me.FloatingObjectSendToBackItem1, Me.FloatingObjectSendBehindTextItem1, Me.SetTabTop, Me.SetTabLeft, Me.SetTabRight, Me.SetTabBottom, Me.BarItemConnectionName, Me.BarItemConnectionString, Me.BarItemConnectionProvider, Me.PhysicalMemory, Me.VirtualMemory, Me.BarLinkContainerItem7, Me.BarLinkContainerItem8, Me.BarButtonGroup15, Me.BarButtonGroup16, Me.BarButtonGroup17, Me.BarButtonGroup19, Me.BarButtonGroup20, Me.BarButtonGroup21, Me.BarButtonGroup22, Me.BarButtonGroup23, Me.BarButtonGroup24, Me.BarButtonGroup25, Me.BarButtonGroup26, Me.BarButtonGroup27, Me.BarButtonGroup28, Me.ChangeFloatingObjectFillColorItem1, Me.ChangeFloatingObjectOutlineColorItem1, Me.ChangeFloatingObjectOutlineWeightItem1, Me.ChangeTableCellsShadingItem1, Me.ChangeTableBordersItem1, Me.ToggleTableCellsBottomBorderItem1, Me.ToggleTableCellsTopBorderItem1, Me.ToggleTableCellsLeftBorderItem1, Me.ToggleTableCellsRightBorderItem1, Me.ResetTableCellsAllBordersItem1, Me.ToggleTableCellsAllBordersItem1, Me.ToggleTableCellsOutsideBorderItem1, Me.ToggleTableCellsInsideBorderItem1, Me.ToggleTableCellsInsideHorizontalBorderItem1, Me.ToggleTableCellsInsideVerticalBorderItem1, Me.ToggleShowTableGridLinesItem1, Me.ChangeTableBorderLineStyleItem1, Me.ChangeTableBorderLineWeightItem1, Me.ChangeTableBorderColorItem1, Me.SelectTableElementsItem1, Me.SelectTableCellItem1, Me.SelectTableColumnItem1, Me.SelectTableRowItem1, Me.SelectTableItem1, Me.ShowTablePropertiesFormItem1, Me.DeleteTableElementsItem1, Me.ShowDeleteTableCellsFormItem1, Me.DeleteTableColumnsItem1, Me.DeleteTableRowsItem1, Me.DeleteTableItem1, Me.InsertTableRowAboveItem1, Me.InsertTableRowBelowItem1, Me.InsertTableColumnToLeftItem1, Me.InsertTableColumnToRightItem1, Me.MergeTableCellsItem1, Me.ShowSplitTableCellsForm1, Me.SplitTableItem1, Me.ToggleTableAutoFitItem1, Me.ToggleTableAutoFitContentsItem1, Me.ToggleTableAutoFitWindowItem1, Me.ToggleTableFixedColumnWidthItem1, Me.ToggleTableCellsTopLeftAlignmentItem1, Me.ToggleTableCellsMiddleLeftAlignmentItem1, Me.ToggleTableCellsBottomLeftAlignmentItem1, Me.ToggleTableCellsTopCenterAlignmentItem1, Me.ToggleTableCellsMiddleCenterAlignmentItem1, Me.ToggleTableCellsBottomCenterAlignmentItem1, Me.ToggleTableCellsTopRightAlignmentItem1, Me.ToggleTableCellsMiddleRightAlignmentItem1, Me.ToggleTableCellsBottomRightAlignmentItem1, Me.ShowTableOptionsFormItem1, Me.GoToPageHeaderItem1, Me.GoToPageFooterItem1, Me.GoToNextHeaderFooterItem1, Me.GoToPreviousHeaderFooterItem1, Me.ToggleLinkToPreviousItem1, Me.ToggleDifferentFirstPageItem1, Me.ToggleDifferentOddAndEvenPagesItem1, Me.ClosePageHeaderFooterItem1, Me.ExportPDF, Me.PrintPreview})
        Me.RibbonControl2.ItemsVertAlign = DevExpress.Utils.VertAlignment.Center
        Me.RibbonControl2.MaxItemId = 393
        Me.RibbonControl2.Name = "RibbonControl2"
        Me.RibbonControl2.PageCategories.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageCategory() {Me.HeaderFooterToolsRibbonPageCategory1, Me.TableToolsRibbonPageCategory1, Me.FloatingPictureToolsRibbonPageCategory1})
        Me.RibbonControl2.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.HomeRibbonPage1, Me.FileRibbonPage1, Me.InsertRibbonPage1, Me.PageLayoutRibbonPage1, Me.ReferencesRibbonPage1, Me.MailingsRibbonPage1, Me.ReviewRibbonPage1, Me.ViewRibbonPage1})
        Me.RibbonControl2.SetPopupContextMenu(Me.RibbonControl2, Me.PopupMenu1)
        Me.RibbonControl1.SetPopupContextMenu(Me.RibbonControl2, Me.PopupMenu1)
        Me.RibbonControl2.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemFontEdit1, Me.RepositoryItemRichEditFontSizeEdit1, Me.RepositoryItemBorderLineStyle1, Me.RepositoryItemBorderLineWeight1, Me.RepositoryItemFloatingObjectOutlineWeight1, Me.RepositoryItemFloatingObjectOutlineWeight2, Me.RepositoryItemBorderLineStyle3, Me.RepositoryItemBorderLineWeight3})
        Me.RibbonControl2.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.MacOffice
        Me.RibbonControl2.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl2.ShowExpandCollapseButton = DevExpress.Utils.DefaultBoolean.[True]
        Me.RibbonControl2.ShowFullScreenButton = DevExpress.Utils.DefaultBoolean.[True]
        Me.RibbonControl2.ShowPageHeadersMode = DevExpress.XtraBars.Ribbon.ShowPageHeadersMode.ShowOnMultiplePages
        Me.RibbonControl2.StatusBar = Me.RibbonStatusBar1
        Me.RibbonControl2.ToolbarLocation = DevExpress.XtraBars.Ribbon.RibbonQuickAccessToolbarLocation.Hidden
        '
        'FileNewItem1
        '
        Me.FileNewItem1.Id = 8
        Me.FileNewItem1.Name = "FileNewItem1"
        '
        'FileOpenItem1
        '
        Me.FileOpenItem1.Id = 9
        Me.FileOpenItem1.Name = "FileOpenItem1"
        '
        'FileSaveItem1
        '
        Me.FileSaveItem1.Id = 10
        Me.FileSaveItem1.Name = "FileSaveItem1"
        '
        'FileSaveAsItem1
        '
        Me.FileSaveAsItem1.Id = 11
        Me.FileSaveAsItem1.Name = "FileSaveAsItem1"
        '
        'UndoItem1
        '
        Me.UndoItem1.Id = 15
        Me.UndoItem1.Name = "UndoItem1"
        '
        'RedoItem1
        '
        Me.RedoItem1.Id = 16
        Me.RedoItem1.Name = "RedoItem1"
        '
        'PasteItem1
        '
        Me.PasteItem1.Id = 17
        Me.PasteItem1.Name = "PasteItem1"
        '
        'CutItem1
        '
        Me.CutItem1.Id = 18
        Me.CutItem1.Name = "CutItem1"
        '
        'CopyItem1
        '
        Me.CopyItem1.Id = 19
        Me.CopyItem1.Name = "CopyItem1"
        '
        'PasteSpecialItem1
        '
        Me.PasteSpecialItem1.Id = 20
        Me.PasteSpecialItem1.Name = "PasteSpecialItem1"
        '
        'ChangeFontNameItem1
        '
        resources.ApplyResources(Me.ChangeFontNameItem1, "ChangeFontNameItem1")
        Me.ChangeFontNameItem1.Edit = Me.RepositoryItemFontEdit1
        Me.ChangeFontNameItem1.Id = 21
        Me.ChangeFontNameItem1.Name = "ChangeFontNameItem1"
        '
        'RepositoryItemFontEdit1
        '
        resources.ApplyResources(Me.RepositoryItemFontEdit1, "RepositoryItemFontEdit1")
        Me.RepositoryItemFontEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemFontEdit1.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.RepositoryItemFontEdit1.ImmediatePopup = True
        Me.RepositoryItemFontEdit1.Name = "RepositoryItemFontEdit1"
        '
        'ChangeFontSizeItem1
        '
        resources.ApplyResources(Me.ChangeFontSizeItem1, "ChangeFontSizeItem1")
        Me.ChangeFontSizeItem1.Edit = Me.RepositoryItemRichEditFontSizeEdit1
        Me.ChangeFontSizeItem1.Id = 22
        Me.ChangeFontSizeItem1.Name = "ChangeFontSizeItem1"
        '
        'RepositoryItemRichEditFontSizeEdit1
        '
        resources.ApplyResources(Me.RepositoryItemRichEditFontSizeEdit1, "RepositoryItemRichEditFontSizeEdit1")
        Me.RepositoryItemRichEditFontSizeEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemRichEditFontSizeEdit1.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.RepositoryItemRichEditFontSizeEdit1.Control = Me.SqlScript
        Me.RepositoryItemRichEditFontSizeEdit1.Name = "RepositoryItemRichEditFontSizeEdit1"
        '
        'SqlScript
        '
        Me.SqlScript.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        resources.ApplyResources(Me.SqlScript, "SqlScript")
        Me.SqlScript.LookAndFeel.SkinName = "Office 2013"
        Me.SqlScript.LookAndFeel.UseDefaultLookAndFeel = False
        Me.SqlScript.MenuManager = Me.RibbonControl2
        Me.SqlScript.Name = "SqlScript"
        Me.SqlScript.Options.Layout.PrintLayoutView.AllowTablesToExtendIntoMargins = True
        Me.SqlScript.Options.MailMerge.KeepLastParagraph = False
        Me.RibbonControl2.SetPopupContextMenu(Me.SqlScript, Me.RadialMenu1)
        Me.SqlScript.Views.DraftView.AllowDisplayLineNumbers = True
        Me.SqlScript.Views.PrintLayoutView.ZoomFactor = 1.5!
        Me.SqlScript.Views.SimpleView.AllowDisplayLineNumbers = True
        '
        'FontSizeIncreaseItem1
        '
        Me.FontSizeIncreaseItem1.Id = 23
        Me.FontSizeIncreaseItem1.Name = "FontSizeIncreaseItem1"
        '
        'FontSizeDecreaseItem1
        '
        Me.FontSizeDecreaseItem1.Id = 24
        Me.FontSizeDecreaseItem1.Name = "FontSizeDecreaseItem1"
        '
        'ToggleFontBoldItem1
        '
        Me.ToggleFontBoldItem1.Id = 25
        Me.ToggleFontBoldItem1.Name = "ToggleFontBoldItem1"
        '
        'ToggleFontItalicItem1
        '
        Me.ToggleFontItalicItem1.Id = 26
        Me.ToggleFontItalicItem1.Name = "ToggleFontItalicItem1"
        '
        'ToggleFontUnderlineItem1
        '
        Me.ToggleFontUnderlineItem1.Id = 27
        Me.ToggleFontUnderlineItem1.Name = "ToggleFontUnderlineItem1"
        '
        'ToggleFontDoubleUnderlineItem1
        '
        Me.ToggleFontDoubleUnderlineItem1.Id = 28
        Me.ToggleFontDoubleUnderlineItem1.Name = "ToggleFontDoubleUnderlineItem1"
        '
        'ToggleFontStrikeoutItem1
        '
        Me.ToggleFontStrikeoutItem1.Id = 29
        Me.ToggleFontStrikeoutItem1.Name = "ToggleFontStrikeoutItem1"
        '
        'ToggleFontDoubleStrikeoutItem1
        '
        Me.ToggleFontDoubleStrikeoutItem1.Id = 30
        Me.ToggleFontDoubleStrikeoutItem1.Name = "ToggleFontDoubleStrikeoutItem1"
        '
        'ToggleFontSuperscriptItem1
        '
        Me.ToggleFontSuperscriptItem1.Id = 31
        Me.ToggleFontSuperscriptItem1.Name = "ToggleFontSuperscriptItem1"
        '
        'ToggleFontSubscriptItem1
        '
        Me.ToggleFontSubscriptItem1.Id = 32
        Me.ToggleFontSubscriptItem1.Name = "ToggleFontSubscriptItem1"
        '
        'ChangeFontColorItem1
        '
        Me.ChangeFontColorItem1.ActAsDropDown = True
        Me.ChangeFontColorItem1.Id = 33
        Me.ChangeFontColorItem1.Name = "ChangeFontColorItem1"
        '
        'ChangeFontBackColorItem1
        '
        Me.ChangeFontBackColorItem1.ActAsDropDown = True
        resources.ApplyResources(Me.ChangeFontBackColorItem1, "ChangeFontBackColorItem1")
        Me.ChangeFontBackColorItem1.Id = 34
        Me.ChangeFontBackColorItem1.Name = "ChangeFontBackColorItem1"
        Me.ChangeFontBackColorItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.ChangeFontBackColorItem1.RibbonStyle = CType((DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText Or DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText), DevExpress.XtraBars.Ribbon.RibbonItemStyles)
        '
        'ChangeTextCaseItem1
        '
        Me.ChangeTextCaseItem1.Id = 35
        Me.ChangeTextCaseItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.MakeTextUpperCaseItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.MakeTextLowerCaseItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTextCaseItem1)})
        Me.ChangeTextCaseItem1.Name = "ChangeTextCaseItem1"
        '
        'MakeTextUpperCaseItem1
        '
        Me.MakeTextUpperCaseItem1.Id = 36
        Me.MakeTextUpperCaseItem1.Name = "MakeTextUpperCaseItem1"
        '
        'MakeTextLowerCaseItem1
        '
        Me.MakeTextLowerCaseItem1.Id = 37
        Me.MakeTextLowerCaseItem1.Name = "MakeTextLowerCaseItem1"
        '
        'ToggleTextCaseItem1
        '
        Me.ToggleTextCaseItem1.Id = 38
        Me.ToggleTextCaseItem1.Name = "ToggleTextCaseItem1"
        '
        'ClearFormattingItem1
        '
        Me.ClearFormattingItem1.Id = 39
        Me.ClearFormattingItem1.Name = "ClearFormattingItem1"
        '
        'ToggleBulletedListItem1
        '
        Me.ToggleBulletedListItem1.Id = 40
        Me.ToggleBulletedListItem1.Name = "ToggleBulletedListItem1"
        '
        'ToggleNumberingListItem1
        '
        Me.ToggleNumberingListItem1.Id = 41
        Me.ToggleNumberingListItem1.Name = "ToggleNumberingListItem1"
        '
        'ToggleMultiLevelListItem1
        '
        Me.ToggleMultiLevelListItem1.Id = 42
        Me.ToggleMultiLevelListItem1.Name = "ToggleMultiLevelListItem1"
        '
        'DecreaseIndentItem1
        '
        Me.DecreaseIndentItem1.Id = 43
        Me.DecreaseIndentItem1.Name = "DecreaseIndentItem1"
        '
        'IncreaseIndentItem1
        '
        Me.IncreaseIndentItem1.Id = 44
        Me.IncreaseIndentItem1.Name = "IncreaseIndentItem1"
        '
        'BarButtonGroup6
        '
        Me.BarButtonGroup6.Id = 6
        Me.BarButtonGroup6.Name = "BarButtonGroup6"
        Me.BarButtonGroup6.Tag = "{8E89E775-996E-49a0-AADA-DE338E34732E}"
        '
        'ToggleParagraphAlignmentLeftItem1
        '
        Me.ToggleParagraphAlignmentLeftItem1.Id = 46
        Me.ToggleParagraphAlignmentLeftItem1.Name = "ToggleParagraphAlignmentLeftItem1"
        '
        'ToggleParagraphAlignmentCenterItem1
        '
        Me.ToggleParagraphAlignmentCenterItem1.Id = 47
        Me.ToggleParagraphAlignmentCenterItem1.Name = "ToggleParagraphAlignmentCenterItem1"
        '
        'ToggleParagraphAlignmentRightItem1
        '
        Me.ToggleParagraphAlignmentRightItem1.Id = 48
        Me.ToggleParagraphAlignmentRightItem1.Name = "ToggleParagraphAlignmentRightItem1"
        '
        'ToggleParagraphAlignmentJustifyItem1
        '
        Me.ToggleParagraphAlignmentJustifyItem1.Id = 49
        Me.ToggleParagraphAlignmentJustifyItem1.Name = "ToggleParagraphAlignmentJustifyItem1"
        '
        'ToggleShowWhitespaceItem1
        '
        Me.ToggleShowWhitespaceItem1.Id = 45
        Me.ToggleShowWhitespaceItem1.Name = "ToggleShowWhitespaceItem1"
        '
        'ChangeParagraphLineSpacingItem1
        '
        Me.ChangeParagraphLineSpacingItem1.Id = 50
        Me.ChangeParagraphLineSpacingItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SetSingleParagraphSpacingItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetSesquialteralParagraphSpacingItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetDoubleParagraphSpacingItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ShowLineSpacingFormItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.AddSpacingBeforeParagraphItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.RemoveSpacingBeforeParagraphItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.AddSpacingAfterParagraphItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.RemoveSpacingAfterParagraphItem1)})
        Me.ChangeParagraphLineSpacingItem1.Name = "ChangeParagraphLineSpacingItem1"
        Me.ChangeParagraphLineSpacingItem1.RibbonStyle = CType((DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText Or DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithoutText), DevExpress.XtraBars.Ribbon.RibbonItemStyles)
        '
        'SetSingleParagraphSpacingItem1
        '
        Me.SetSingleParagraphSpacingItem1.Id = 51
        Me.SetSingleParagraphSpacingItem1.Name = "SetSingleParagraphSpacingItem1"
        '
        'SetSesquialteralParagraphSpacingItem1
        '
        Me.SetSesquialteralParagraphSpacingItem1.Id = 52
        Me.SetSesquialteralParagraphSpacingItem1.Name = "SetSesquialteralParagraphSpacingItem1"
        '
        'SetDoubleParagraphSpacingItem1
        '
        Me.SetDoubleParagraphSpacingItem1.Id = 53
        Me.SetDoubleParagraphSpacingItem1.Name = "SetDoubleParagraphSpacingItem1"
        '
        'ShowLineSpacingFormItem1
        '
        Me.ShowLineSpacingFormItem1.Id = 54
        Me.ShowLineSpacingFormItem1.Name = "ShowLineSpacingFormItem1"
        '
        'AddSpacingBeforeParagraphItem1
        '
        Me.AddSpacingBeforeParagraphItem1.Id = 55
        Me.AddSpacingBeforeParagraphItem1.Name = "AddSpacingBeforeParagraphItem1"
        '
        'RemoveSpacingBeforeParagraphItem1
        '
        Me.RemoveSpacingBeforeParagraphItem1.Id = 56
        Me.RemoveSpacingBeforeParagraphItem1.Name = "RemoveSpacingBeforeParagraphItem1"
        '
        'AddSpacingAfterParagraphItem1
        '
        Me.AddSpacingAfterParagraphItem1.Id = 57
        Me.AddSpacingAfterParagraphItem1.Name = "AddSpacingAfterParagraphItem1"
        '
        'RemoveSpacingAfterParagraphItem1
        '
        Me.RemoveSpacingAfterParagraphItem1.Id = 58
        Me.RemoveSpacingAfterParagraphItem1.Name = "RemoveSpacingAfterParagraphItem1"
        '
        'ChangeParagraphBackColorItem1
        '
        Me.ChangeParagraphBackColorItem1.ActAsDropDown = True
        Me.ChangeParagraphBackColorItem1.Id = 59
        Me.ChangeParagraphBackColorItem1.Name = "ChangeParagraphBackColorItem1"
        '
        'GalleryChangeStyleItem1
        '
        Me.GalleryChangeStyleItem1.Gallery.ColumnCount = 10
        Me.GalleryChangeStyleItem1.Gallery.Groups.AddRange(New DevExpress.XtraBars.Ribbon.GalleryItemGroup() {GalleryItemGroup2})
        Me.GalleryChangeStyleItem1.Gallery.ImageSize = New System.Drawing.Size(65, 46)
        Me.GalleryChangeStyleItem1.Id = 60
        Me.GalleryChangeStyleItem1.Name = "GalleryChangeStyleItem1"
        '
        'FindItem1
        '
        Me.FindItem1.Id = 61
        Me.FindItem1.Name = "FindItem1"
        '
        'ReplaceItem1
        '
        Me.ReplaceItem1.Id = 62
        Me.ReplaceItem1.Name = "ReplaceItem1"
        '
        'InsertPageBreakItem1
        '
        Me.InsertPageBreakItem1.Id = 63
        Me.InsertPageBreakItem1.Name = "InsertPageBreakItem1"
        '
        'InsertTableItem1
        '
        Me.InsertTableItem1.Id = 64
        Me.InsertTableItem1.Name = "InsertTableItem1"
        '
        'InsertPictureItem1
        '
        Me.InsertPictureItem1.Id = 65
        Me.InsertPictureItem1.Name = "InsertPictureItem1"
        '
        'InsertFloatingPictureItem1
        '
        Me.InsertFloatingPictureItem1.Id = 66
        Me.InsertFloatingPictureItem1.Name = "InsertFloatingPictureItem1"
        '
        'InsertBookmarkItem1
        '
        Me.InsertBookmarkItem1.Id = 67
        Me.InsertBookmarkItem1.Name = "InsertBookmarkItem1"
        '
        'InsertHyperlinkItem1
        '
        Me.InsertHyperlinkItem1.Id = 68
        Me.InsertHyperlinkItem1.Name = "InsertHyperlinkItem1"
        '
        'EditPageHeaderItem1
        '
        Me.EditPageHeaderItem1.Id = 69
        Me.EditPageHeaderItem1.Name = "EditPageHeaderItem1"
        '
        'EditPageFooterItem1
        '
        Me.EditPageFooterItem1.Id = 70
        Me.EditPageFooterItem1.Name = "EditPageFooterItem1"
        '
        'InsertPageNumberItem1
        '
        Me.InsertPageNumberItem1.Id = 71
        Me.InsertPageNumberItem1.Name = "InsertPageNumberItem1"
        '
        'InsertPageCountItem1
        '
        Me.InsertPageCountItem1.Id = 72
        Me.InsertPageCountItem1.Name = "InsertPageCountItem1"
        '
        'InsertTextBoxItem1
        '
        Me.InsertTextBoxItem1.Id = 73
        Me.InsertTextBoxItem1.Name = "InsertTextBoxItem1"
        '
        'InsertSymbolItem1
        '
        Me.InsertSymbolItem1.Id = 74
        Me.InsertSymbolItem1.Name = "InsertSymbolItem1"
        '
        'ChangeSectionPageMarginsItem1
        '
        Me.ChangeSectionPageMarginsItem1.Id = 75
        Me.ChangeSectionPageMarginsItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SetNormalSectionPageMarginsItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetNarrowSectionPageMarginsItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetModerateSectionPageMarginsItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetWideSectionPageMarginsItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ShowPageMarginsSetupFormItem1)})
        Me.ChangeSectionPageMarginsItem1.Name = "ChangeSectionPageMarginsItem1"
        '
        'SetNormalSectionPageMarginsItem1
        '
        Me.SetNormalSectionPageMarginsItem1.Id = 76
        Me.SetNormalSectionPageMarginsItem1.Name = "SetNormalSectionPageMarginsItem1"
        '
        'SetNarrowSectionPageMarginsItem1
        '
        Me.SetNarrowSectionPageMarginsItem1.Id = 77
        Me.SetNarrowSectionPageMarginsItem1.Name = "SetNarrowSectionPageMarginsItem1"
        '
        'SetModerateSectionPageMarginsItem1
        '
        Me.SetModerateSectionPageMarginsItem1.Id = 78
        Me.SetModerateSectionPageMarginsItem1.Name = "SetModerateSectionPageMarginsItem1"
        '
        'SetWideSectionPageMarginsItem1
        '
        Me.SetWideSectionPageMarginsItem1.Id = 79
        Me.SetWideSectionPageMarginsItem1.Name = "SetWideSectionPageMarginsItem1"
        '
        'ShowPageMarginsSetupFormItem1
        '
        Me.ShowPageMarginsSetupFormItem1.Id = 80
        Me.ShowPageMarginsSetupFormItem1.Name = "ShowPageMarginsSetupFormItem1"
        '
        'ChangeSectionPageOrientationItem1
        '
        Me.ChangeSectionPageOrientationItem1.Id = 81
        Me.ChangeSectionPageOrientationItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SetPortraitPageOrientationItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetLandscapePageOrientationItem1)})
        Me.ChangeSectionPageOrientationItem1.Name = "ChangeSectionPageOrientationItem1"
        '
        'SetPortraitPageOrientationItem1
        '
        Me.SetPortraitPageOrientationItem1.Id = 82
        Me.SetPortraitPageOrientationItem1.Name = "SetPortraitPageOrientationItem1"
        '
        'SetLandscapePageOrientationItem1
        '
        Me.SetLandscapePageOrientationItem1.Id = 83
        Me.SetLandscapePageOrientationItem1.Name = "SetLandscapePageOrientationItem1"
        '
        'ChangeSectionPaperKindItem1
        '
        Me.ChangeSectionPaperKindItem1.Id = 84
        Me.ChangeSectionPaperKindItem1.Name = "ChangeSectionPaperKindItem1"
        '
        'ChangeSectionColumnsItem1
        '
        Me.ChangeSectionColumnsItem1.Id = 85
        Me.ChangeSectionColumnsItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SetSectionOneColumnItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetSectionTwoColumnsItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetSectionThreeColumnsItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ShowColumnsSetupFormItem1)})
        Me.ChangeSectionColumnsItem1.Name = "ChangeSectionColumnsItem1"
        '
        'SetSectionOneColumnItem1
        '
        Me.SetSectionOneColumnItem1.Id = 86
        Me.SetSectionOneColumnItem1.Name = "SetSectionOneColumnItem1"
        '
        'SetSectionTwoColumnsItem1
        '
        Me.SetSectionTwoColumnsItem1.Id = 87
        Me.SetSectionTwoColumnsItem1.Name = "SetSectionTwoColumnsItem1"
        '
        'SetSectionThreeColumnsItem1
        '
        Me.SetSectionThreeColumnsItem1.Id = 88
        Me.SetSectionThreeColumnsItem1.Name = "SetSectionThreeColumnsItem1"
        '
        'ShowColumnsSetupFormItem1
        '
        Me.ShowColumnsSetupFormItem1.Id = 89
        Me.ShowColumnsSetupFormItem1.Name = "ShowColumnsSetupFormItem1"
        '
        'InsertBreakItem1
        '
        Me.InsertBreakItem1.Id = 90
        Me.InsertBreakItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.InsertPageBreakItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.InsertColumnBreakItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.InsertSectionBreakNextPageItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.InsertSectionBreakEvenPageItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.InsertSectionBreakOddPageItem1)})
        Me.InsertBreakItem1.Name = "InsertBreakItem1"
        '
        'InsertColumnBreakItem1
        '
        Me.InsertColumnBreakItem1.Id = 91
        Me.InsertColumnBreakItem1.Name = "InsertColumnBreakItem1"
        '
        'InsertSectionBreakNextPageItem1
        '
        Me.InsertSectionBreakNextPageItem1.Id = 92
        Me.InsertSectionBreakNextPageItem1.Name = "InsertSectionBreakNextPageItem1"
        '
        'InsertSectionBreakEvenPageItem1
        '
        Me.InsertSectionBreakEvenPageItem1.Id = 93
        Me.InsertSectionBreakEvenPageItem1.Name = "InsertSectionBreakEvenPageItem1"
        '
        'InsertSectionBreakOddPageItem1
        '
        Me.InsertSectionBreakOddPageItem1.Id = 94
        Me.InsertSectionBreakOddPageItem1.Name = "InsertSectionBreakOddPageItem1"
        '
        'ChangeSectionLineNumberingItem1
        '
        Me.ChangeSectionLineNumberingItem1.Id = 95
        Me.ChangeSectionLineNumberingItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SetSectionLineNumberingNoneItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetSectionLineNumberingContinuousItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetSectionLineNumberingRestartNewPageItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetSectionLineNumberingRestartNewSectionItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleParagraphSuppressLineNumbersItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ShowLineNumberingFormItem1)})
        Me.ChangeSectionLineNumberingItem1.Name = "ChangeSectionLineNumberingItem1"
        '
        'SetSectionLineNumberingNoneItem1
        '
        Me.SetSectionLineNumberingNoneItem1.Id = 96
        Me.SetSectionLineNumberingNoneItem1.Name = "SetSectionLineNumberingNoneItem1"
        '
        'SetSectionLineNumberingContinuousItem1
        '
        Me.SetSectionLineNumberingContinuousItem1.Id = 97
        Me.SetSectionLineNumberingContinuousItem1.Name = "SetSectionLineNumberingContinuousItem1"
        '
        'SetSectionLineNumberingRestartNewPageItem1
        '
        Me.SetSectionLineNumberingRestartNewPageItem1.Id = 98
        Me.SetSectionLineNumberingRestartNewPageItem1.Name = "SetSectionLineNumberingRestartNewPageItem1"
        '
        'SetSectionLineNumberingRestartNewSectionItem1
        '
        Me.SetSectionLineNumberingRestartNewSectionItem1.Id = 99
        Me.SetSectionLineNumberingRestartNewSectionItem1.Name = "SetSectionLineNumberingRestartNewSectionItem1"
        '
        'ToggleParagraphSuppressLineNumbersItem1
        '
        Me.ToggleParagraphSuppressLineNumbersItem1.Id = 100
        Me.ToggleParagraphSuppressLineNumbersItem1.Name = "ToggleParagraphSuppressLineNumbersItem1"
        '
        'ShowLineNumberingFormItem1
        '
        Me.ShowLineNumberingFormItem1.Id = 101
        Me.ShowLineNumberingFormItem1.Name = "ShowLineNumberingFormItem1"
        '
        'ChangePageColorItem1
        '
        Me.ChangePageColorItem1.Id = 102
        Me.ChangePageColorItem1.Name = "ChangePageColorItem1"
        '
        'InsertTableOfContentsItem1
        '
        Me.InsertTableOfContentsItem1.Id = 103
        Me.InsertTableOfContentsItem1.Name = "InsertTableOfContentsItem1"
        '
        'UpdateTableOfContentsItem1
        '
        Me.UpdateTableOfContentsItem1.Id = 104
        Me.UpdateTableOfContentsItem1.Name = "UpdateTableOfContentsItem1"
        '
        'AddParagraphsToTableOfContentItem1
        '
        Me.AddParagraphsToTableOfContentItem1.Id = 105
        Me.AddParagraphsToTableOfContentItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SetParagraphHeadingLevelItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetParagraphHeadingLevelItem2), New DevExpress.XtraBars.LinkPersistInfo(Me.SetParagraphHeadingLevelItem3), New DevExpress.XtraBars.LinkPersistInfo(Me.SetParagraphHeadingLevelItem4), New DevExpress.XtraBars.LinkPersistInfo(Me.SetParagraphHeadingLevelItem5), New DevExpress.XtraBars.LinkPersistInfo(Me.SetParagraphHeadingLevelItem6), New DevExpress.XtraBars.LinkPersistInfo(Me.SetParagraphHeadingLevelItem7), New DevExpress.XtraBars.LinkPersistInfo(Me.SetParagraphHeadingLevelItem8), New DevExpress.XtraBars.LinkPersistInfo(Me.SetParagraphHeadingLevelItem9), New DevExpress.XtraBars.LinkPersistInfo(Me.SetParagraphHeadingLevelItem10)})
        Me.AddParagraphsToTableOfContentItem1.Name = "AddParagraphsToTableOfContentItem1"
        '
        'SetParagraphHeadingLevelItem1
        '
        Me.SetParagraphHeadingLevelItem1.Id = 106
        Me.SetParagraphHeadingLevelItem1.Name = "SetParagraphHeadingLevelItem1"
        Me.SetParagraphHeadingLevelItem1.OutlineLevel = 0
        '
        'SetParagraphHeadingLevelItem2
        '
        Me.SetParagraphHeadingLevelItem2.Id = 107
        Me.SetParagraphHeadingLevelItem2.Name = "SetParagraphHeadingLevelItem2"
        Me.SetParagraphHeadingLevelItem2.OutlineLevel = 1
        '
        'SetParagraphHeadingLevelItem3
        '
        Me.SetParagraphHeadingLevelItem3.Id = 108
        Me.SetParagraphHeadingLevelItem3.Name = "SetParagraphHeadingLevelItem3"
        Me.SetParagraphHeadingLevelItem3.OutlineLevel = 2
        '
        'SetParagraphHeadingLevelItem4
        '
        Me.SetParagraphHeadingLevelItem4.Id = 109
        Me.SetParagraphHeadingLevelItem4.Name = "SetParagraphHeadingLevelItem4"
        Me.SetParagraphHeadingLevelItem4.OutlineLevel = 3
        '
        'SetParagraphHeadingLevelItem5
        '
        Me.SetParagraphHeadingLevelItem5.Id = 110
        Me.SetParagraphHeadingLevelItem5.Name = "SetParagraphHeadingLevelItem5"
        Me.SetParagraphHeadingLevelItem5.OutlineLevel = 4
        '
        'SetParagraphHeadingLevelItem6
        '
        Me.SetParagraphHeadingLevelItem6.Id = 111
        Me.SetParagraphHeadingLevelItem6.Name = "SetParagraphHeadingLevelItem6"
        Me.SetParagraphHeadingLevelItem6.OutlineLevel = 5
        '
        'SetParagraphHeadingLevelItem7
        '
        Me.SetParagraphHeadingLevelItem7.Id = 112
        Me.SetParagraphHeadingLevelItem7.Name = "SetParagraphHeadingLevelItem7"
        Me.SetParagraphHeadingLevelItem7.OutlineLevel = 6
        '
        'SetParagraphHeadingLevelItem8
        '
        Me.SetParagraphHeadingLevelItem8.Id = 113
        Me.SetParagraphHeadingLevelItem8.Name = "SetParagraphHeadingLevelItem8"
        Me.SetParagraphHeadingLevelItem8.OutlineLevel = 7
        '
        'SetParagraphHeadingLevelItem9
        '
        Me.SetParagraphHeadingLevelItem9.Id = 114
        Me.SetParagraphHeadingLevelItem9.Name = "SetParagraphHeadingLevelItem9"
        Me.SetParagraphHeadingLevelItem9.OutlineLevel = 8
        '
        'SetParagraphHeadingLevelItem10
        '
        Me.SetParagraphHeadingLevelItem10.Id = 115
        Me.SetParagraphHeadingLevelItem10.Name = "SetParagraphHeadingLevelItem10"
        Me.SetParagraphHeadingLevelItem10.OutlineLevel = 9
        '
        'InsertCaptionPlaceholderItem1
        '
        Me.InsertCaptionPlaceholderItem1.Id = 116
        Me.InsertCaptionPlaceholderItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.InsertFiguresCaptionItems1), New DevExpress.XtraBars.LinkPersistInfo(Me.InsertTablesCaptionItems1), New DevExpress.XtraBars.LinkPersistInfo(Me.InsertEquationsCaptionItems1)})
        Me.InsertCaptionPlaceholderItem1.Name = "InsertCaptionPlaceholderItem1"
        '
        'InsertFiguresCaptionItems1
        '
        Me.InsertFiguresCaptionItems1.Id = 117
        Me.InsertFiguresCaptionItems1.Name = "InsertFiguresCaptionItems1"
        '
        'InsertTablesCaptionItems1
        '
        Me.InsertTablesCaptionItems1.Id = 118
        Me.InsertTablesCaptionItems1.Name = "InsertTablesCaptionItems1"
        '
        'InsertEquationsCaptionItems1
        '
        Me.InsertEquationsCaptionItems1.Id = 119
        Me.InsertEquationsCaptionItems1.Name = "InsertEquationsCaptionItems1"
        '
        'InsertTableOfFiguresPlaceholderItem1
        '
        Me.InsertTableOfFiguresPlaceholderItem1.Id = 120
        Me.InsertTableOfFiguresPlaceholderItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.InsertTableOfFiguresItems1), New DevExpress.XtraBars.LinkPersistInfo(Me.InsertTableOfTablesItems1), New DevExpress.XtraBars.LinkPersistInfo(Me.InsertTableOfEquationsItems1)})
        Me.InsertTableOfFiguresPlaceholderItem1.Name = "InsertTableOfFiguresPlaceholderItem1"
        '
        'InsertTableOfFiguresItems1
        '
        Me.InsertTableOfFiguresItems1.Id = 121
        Me.InsertTableOfFiguresItems1.Name = "InsertTableOfFiguresItems1"
        '
        'InsertTableOfTablesItems1
        '
        Me.InsertTableOfTablesItems1.Id = 122
        Me.InsertTableOfTablesItems1.Name = "InsertTableOfTablesItems1"
        '
        'InsertTableOfEquationsItems1
        '
        Me.InsertTableOfEquationsItems1.Id = 123
        Me.InsertTableOfEquationsItems1.Name = "InsertTableOfEquationsItems1"
        '
        'InsertMergeFieldItem1
        '
        Me.InsertMergeFieldItem1.Id = 124
        Me.InsertMergeFieldItem1.Name = "InsertMergeFieldItem1"
        '
        'ShowAllFieldCodesItem1
        '
        Me.ShowAllFieldCodesItem1.Id = 125
        Me.ShowAllFieldCodesItem1.Name = "ShowAllFieldCodesItem1"
        '
        'ShowAllFieldResultsItem1
        '
        Me.ShowAllFieldResultsItem1.Id = 126
        Me.ShowAllFieldResultsItem1.Name = "ShowAllFieldResultsItem1"
        '
        'ToggleViewMergedDataItem1
        '
        Me.ToggleViewMergedDataItem1.Id = 127
        Me.ToggleViewMergedDataItem1.Name = "ToggleViewMergedDataItem1"
        '
        'CheckSpellingItem1
        '
        Me.CheckSpellingItem1.Id = 128
        Me.CheckSpellingItem1.Name = "CheckSpellingItem1"
        '
        'ProtectDocumentItem1
        '
        Me.ProtectDocumentItem1.Id = 129
        Me.ProtectDocumentItem1.Name = "ProtectDocumentItem1"
        '
        'ChangeRangeEditingPermissionsItem1
        '
        Me.ChangeRangeEditingPermissionsItem1.Id = 130
        Me.ChangeRangeEditingPermissionsItem1.Name = "ChangeRangeEditingPermissionsItem1"
        '
        'UnprotectDocumentItem1
        '
        Me.UnprotectDocumentItem1.Id = 131
        Me.UnprotectDocumentItem1.Name = "UnprotectDocumentItem1"
        '
        'SwitchToSimpleViewItem1
        '
        Me.SwitchToSimpleViewItem1.Id = 132
        Me.SwitchToSimpleViewItem1.Name = "SwitchToSimpleViewItem1"
        '
        'SwitchToDraftViewItem1
        '
        Me.SwitchToDraftViewItem1.Id = 133
        Me.SwitchToDraftViewItem1.Name = "SwitchToDraftViewItem1"
        '
        'SwitchToPrintLayoutViewItem1
        '
        Me.SwitchToPrintLayoutViewItem1.Id = 134
        Me.SwitchToPrintLayoutViewItem1.Name = "SwitchToPrintLayoutViewItem1"
        '
        'ToggleShowHorizontalRulerItem1
        '
        Me.ToggleShowHorizontalRulerItem1.Id = 135
        Me.ToggleShowHorizontalRulerItem1.Name = "ToggleShowHorizontalRulerItem1"
        '
        'ToggleShowVerticalRulerItem1
        '
        Me.ToggleShowVerticalRulerItem1.Id = 136
        Me.ToggleShowVerticalRulerItem1.Name = "ToggleShowVerticalRulerItem1"
        '
        'ZoomOutItem1
        '
        Me.ZoomOutItem1.Id = 137
        Me.ZoomOutItem1.Name = "ZoomOutItem1"
        '
        'ZoomInItem1
        '
        Me.ZoomInItem1.Id = 138
        Me.ZoomInItem1.Name = "ZoomInItem1"
        '
        'ChangeFloatingObjectTextWrapTypeItem1
        '
        Me.ChangeFloatingObjectTextWrapTypeItem1.Id = 198
        Me.ChangeFloatingObjectTextWrapTypeItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectSquareTextWrapTypeItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectTightTextWrapTypeItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectThroughTextWrapTypeItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectTopAndBottomTextWrapTypeItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectBehindTextWrapTypeItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectInFrontOfTextWrapTypeItem1)})
        Me.ChangeFloatingObjectTextWrapTypeItem1.Name = "ChangeFloatingObjectTextWrapTypeItem1"
        '
        'SetFloatingObjectSquareTextWrapTypeItem1
        '
        Me.SetFloatingObjectSquareTextWrapTypeItem1.Id = 199
        Me.SetFloatingObjectSquareTextWrapTypeItem1.Name = "SetFloatingObjectSquareTextWrapTypeItem1"
        '
        'SetFloatingObjectTightTextWrapTypeItem1
        '
        Me.SetFloatingObjectTightTextWrapTypeItem1.Id = 200
        Me.SetFloatingObjectTightTextWrapTypeItem1.Name = "SetFloatingObjectTightTextWrapTypeItem1"
        '
        'SetFloatingObjectThroughTextWrapTypeItem1
        '
        Me.SetFloatingObjectThroughTextWrapTypeItem1.Id = 201
        Me.SetFloatingObjectThroughTextWrapTypeItem1.Name = "SetFloatingObjectThroughTextWrapTypeItem1"
        '
        'SetFloatingObjectTopAndBottomTextWrapTypeItem1
        '
        Me.SetFloatingObjectTopAndBottomTextWrapTypeItem1.Id = 202
        Me.SetFloatingObjectTopAndBottomTextWrapTypeItem1.Name = "SetFloatingObjectTopAndBottomTextWrapTypeItem1"
        '
        'SetFloatingObjectBehindTextWrapTypeItem1
        '
        Me.SetFloatingObjectBehindTextWrapTypeItem1.Id = 203
        Me.SetFloatingObjectBehindTextWrapTypeItem1.Name = "SetFloatingObjectBehindTextWrapTypeItem1"
        '
        'SetFloatingObjectInFrontOfTextWrapTypeItem1
        '
        Me.SetFloatingObjectInFrontOfTextWrapTypeItem1.Id = 204
        Me.SetFloatingObjectInFrontOfTextWrapTypeItem1.Name = "SetFloatingObjectInFrontOfTextWrapTypeItem1"
        '
        'ChangeFloatingObjectAlignmentItem1
        '
        Me.ChangeFloatingObjectAlignmentItem1.Id = 205
        Me.ChangeFloatingObjectAlignmentItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectTopLeftAlignmentItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectTopCenterAlignmentItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectTopRightAlignmentItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectMiddleLeftAlignmentItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectMiddleCenterAlignmentItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectMiddleRightAlignmentItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectBottomLeftAlignmentItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectBottomCenterAlignmentItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SetFloatingObjectBottomRightAlignmentItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.FloatingObjectBringForwardSubItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.FloatingObjectSendBackwardSubItem1)})
        Me.ChangeFloatingObjectAlignmentItem1.Name = "ChangeFloatingObjectAlignmentItem1"
        '
        'SetFloatingObjectTopLeftAlignmentItem1
        '
        Me.SetFloatingObjectTopLeftAlignmentItem1.Id = 206
        Me.SetFloatingObjectTopLeftAlignmentItem1.Name = "SetFloatingObjectTopLeftAlignmentItem1"
        '
        'SetFloatingObjectTopCenterAlignmentItem1
        '
        Me.SetFloatingObjectTopCenterAlignmentItem1.Id = 207
        Me.SetFloatingObjectTopCenterAlignmentItem1.Name = "SetFloatingObjectTopCenterAlignmentItem1"
        '
        'SetFloatingObjectTopRightAlignmentItem1
        '
        Me.SetFloatingObjectTopRightAlignmentItem1.Id = 208
        Me.SetFloatingObjectTopRightAlignmentItem1.Name = "SetFloatingObjectTopRightAlignmentItem1"
        '
        'SetFloatingObjectMiddleLeftAlignmentItem1
        '
        Me.SetFloatingObjectMiddleLeftAlignmentItem1.Id = 209
        Me.SetFloatingObjectMiddleLeftAlignmentItem1.Name = "SetFloatingObjectMiddleLeftAlignmentItem1"
        '
        'SetFloatingObjectMiddleCenterAlignmentItem1
        '
        Me.SetFloatingObjectMiddleCenterAlignmentItem1.Id = 210
        Me.SetFloatingObjectMiddleCenterAlignmentItem1.Name = "SetFloatingObjectMiddleCenterAlignmentItem1"
        '
        'SetFloatingObjectMiddleRightAlignmentItem1
        '
        Me.SetFloatingObjectMiddleRightAlignmentItem1.Id = 211
        Me.SetFloatingObjectMiddleRightAlignmentItem1.Name = "SetFloatingObjectMiddleRightAlignmentItem1"
        '
        'SetFloatingObjectBottomLeftAlignmentItem1
        '
        Me.SetFloatingObjectBottomLeftAlignmentItem1.Id = 212
        Me.SetFloatingObjectBottomLeftAlignmentItem1.Name = "SetFloatingObjectBottomLeftAlignmentItem1"
        '
        'SetFloatingObjectBottomCenterAlignmentItem1
        '
        Me.SetFloatingObjectBottomCenterAlignmentItem1.Id = 213
        Me.SetFloatingObjectBottomCenterAlignmentItem1.Name = "SetFloatingObjectBottomCenterAlignmentItem1"
        '
        'SetFloatingObjectBottomRightAlignmentItem1
        '
        Me.SetFloatingObjectBottomRightAlignmentItem1.Id = 214
        Me.SetFloatingObjectBottomRightAlignmentItem1.Name = "SetFloatingObjectBottomRightAlignmentItem1"
        '
        'FloatingObjectBringForwardSubItem1
        '
        Me.FloatingObjectBringForwardSubItem1.Id = 215
        Me.FloatingObjectBringForwardSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.FloatingObjectBringForwardItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.FloatingObjectBringToFrontItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.FloatingObjectBringInFrontOfTextItem1)})
        Me.FloatingObjectBringForwardSubItem1.Name = "FloatingObjectBringForwardSubItem1"
        '
        'FloatingObjectBringForwardItem1
        '
        Me.FloatingObjectBringForwardItem1.Id = 216
        Me.FloatingObjectBringForwardItem1.Name = "FloatingObjectBringForwardItem1"
        '
        'FloatingObjectBringToFrontItem1
        '
        Me.FloatingObjectBringToFrontItem1.Id = 217
        Me.FloatingObjectBringToFrontItem1.Name = "FloatingObjectBringToFrontItem1"
        '
        'FloatingObjectBringInFrontOfTextItem1
        '
        Me.FloatingObjectBringInFrontOfTextItem1.Id = 218
        Me.FloatingObjectBringInFrontOfTextItem1.Name = "FloatingObjectBringInFrontOfTextItem1"
        '
        'FloatingObjectSendBackwardSubItem1
        '
        Me.FloatingObjectSendBackwardSubItem1.Id = 219
        Me.FloatingObjectSendBackwardSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.FloatingObjectSendBackwardItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.FloatingObjectSendToBackItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.FloatingObjectSendBehindTextItem1)})
        Me.FloatingObjectSendBackwardSubItem1.Name = "FloatingObjectSendBackwardSubItem1"
        '
        'FloatingObjectSendBackwardItem1
        '
        Me.FloatingObjectSendBackwardItem1.Id = 220
        Me.FloatingObjectSendBackwardItem1.Name = "FloatingObjectSendBackwardItem1"
        '
        'FloatingObjectSendToBackItem1
        '
        Me.FloatingObjectSendToBackItem1.Id = 221
        Me.FloatingObjectSendToBackItem1.Name = "FloatingObjectSendToBackItem1"
        '
        'FloatingObjectSendBehindTextItem1
        '
        Me.FloatingObjectSendBehindTextItem1.Id = 222
        Me.FloatingObjectSendBehindTextItem1.Name = "FloatingObjectSendBehindTextItem1"
        '
        'SetTabTop
        '
        resources.ApplyResources(Me.SetTabTop, "SetTabTop")
        Me.SetTabTop.Glyph = My.Resources.Resources.ArrowUp
        Me.SetTabTop.Id = 223
        Me.SetTabTop.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Up), System.Windows.Forms.Keys))
        Me.SetTabTop.Name = "SetTabTop"
        '
        'SetTabLeft
        '
        resources.ApplyResources(Me.SetTabLeft, "SetTabLeft")
        Me.SetTabLeft.Glyph = My.Resources.Resources.ArrowLeft
        Me.SetTabLeft.Id = 224
        Me.SetTabLeft.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Left), System.Windows.Forms.Keys))
        Me.SetTabLeft.Name = "SetTabLeft"
        Me.SetTabLeft.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText
        '
        'SetTabRight
        '
        resources.ApplyResources(Me.SetTabRight, "SetTabRight")
        Me.SetTabRight.Glyph = My.Resources.Resources.ArrowRight
        Me.SetTabRight.Id = 225
        Me.SetTabRight.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Right), System.Windows.Forms.Keys))
        Me.SetTabRight.Name = "SetTabRight"
        '
        'SetTabBottom
        '
        resources.ApplyResources(Me.SetTabBottom, "SetTabBottom")
        Me.SetTabBottom.Glyph = My.Resources.Resources.ArrowDown
        Me.SetTabBottom.Id = 226
        Me.SetTabBottom.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys))
        Me.SetTabBottom.Name = "SetTabBottom"
        Me.SetTabBottom.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        '
        'BarItemConnectionName
        '
        resources.ApplyResources(Me.BarItemConnectionName, "BarItemConnectionName")
        Me.BarItemConnectionName.Id = 227
        Me.BarItemConnectionName.Name = "BarItemConnectionName"
        Me.BarItemConnectionName.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarItemConnectionString
        '
        resources.ApplyResources(Me.BarItemConnectionString, "BarItemConnectionString")
        Me.BarItemConnectionString.Id = 228
        Me.BarItemConnectionString.Name = "BarItemConnectionString"
        Me.BarItemConnectionString.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarItemConnectionProvider
        '
        resources.ApplyResources(Me.BarItemConnectionProvider, "BarItemConnectionProvider")
        Me.BarItemConnectionProvider.Id = 229
        Me.BarItemConnectionProvider.Name = "BarItemConnectionProvider"
        Me.BarItemConnectionProvider.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'PhysicalMemory
        '
        Me.PhysicalMemory.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        resources.ApplyResources(Me.PhysicalMemory, "PhysicalMemory")
        Me.PhysicalMemory.Id = 232
        Me.PhysicalMemory.Name = "PhysicalMemory"
        Me.PhysicalMemory.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'VirtualMemory
        '
        Me.VirtualMemory.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        resources.ApplyResources(Me.VirtualMemory, "VirtualMemory")
        Me.VirtualMemory.Id = 233
        Me.VirtualMemory.Name = "VirtualMemory"
        Me.VirtualMemory.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarLinkContainerItem7
        '
        resources.ApplyResources(Me.BarLinkContainerItem7, "BarLinkContainerItem7")
        Me.BarLinkContainerItem7.Glyph = My.Resources.Resources.ArrowUp
        Me.BarLinkContainerItem7.Id = 246
        Me.BarLinkContainerItem7.LargeGlyph = My.Resources.Resources.ArrowUp
        Me.BarLinkContainerItem7.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SetTabTop), New DevExpress.XtraBars.LinkPersistInfo(Me.SetTabLeft), New DevExpress.XtraBars.LinkPersistInfo(Me.SetTabRight), New DevExpress.XtraBars.LinkPersistInfo(Me.SetTabBottom)})
        Me.BarLinkContainerItem7.Name = "BarLinkContainerItem7"
        Me.BarLinkContainerItem7.ShowMenuCaption = True
        '
        'BarLinkContainerItem8
        '
        resources.ApplyResources(Me.BarLinkContainerItem8, "BarLinkContainerItem8")
        Me.BarLinkContainerItem8.Glyph = My.Resources.Resources.OpenFile
        Me.BarLinkContainerItem8.Id = 247
        Me.BarLinkContainerItem8.LargeGlyph = My.Resources.Resources.OpenFile
        Me.BarLinkContainerItem8.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.FileNewItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.FileOpenItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.FileSaveItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.FileSaveAsItem1)})
        Me.BarLinkContainerItem8.Name = "BarLinkContainerItem8"
        Me.BarLinkContainerItem8.ShowMenuCaption = True
        '
        'BarButtonGroup15
        '
        resources.ApplyResources(Me.BarButtonGroup15, "BarButtonGroup15")
        Me.BarButtonGroup15.Glyph = My.Resources.Resources.TextGrösse32x32
        Me.BarButtonGroup15.Id = 260
        Me.BarButtonGroup15.ItemLinks.Add(Me.FontSizeIncreaseItem1)
        Me.BarButtonGroup15.ItemLinks.Add(Me.FontSizeDecreaseItem1)
        Me.BarButtonGroup15.LargeGlyph = My.Resources.Resources.TextGrösse32x32
        Me.BarButtonGroup15.MenuCaption = "Schrift"
        Me.BarButtonGroup15.Name = "BarButtonGroup15"
        Me.BarButtonGroup15.Tag = "{97BBE334-159B-44d9-A168-0411957565E8}"
        '
        'BarButtonGroup16
        '
        resources.ApplyResources(Me.BarButtonGroup16, "BarButtonGroup16")
        Me.BarButtonGroup16.Glyph = My.Resources.Resources.TextBold32x32
        Me.BarButtonGroup16.Id = 261
        Me.BarButtonGroup16.ItemLinks.Add(Me.ToggleFontBoldItem1)
        Me.BarButtonGroup16.ItemLinks.Add(Me.ToggleFontItalicItem1)
        Me.BarButtonGroup16.ItemLinks.Add(Me.ToggleFontUnderlineItem1)
        Me.BarButtonGroup16.ItemLinks.Add(Me.ToggleFontDoubleUnderlineItem1)
        Me.BarButtonGroup16.ItemLinks.Add(Me.ToggleFontStrikeoutItem1)
        Me.BarButtonGroup16.ItemLinks.Add(Me.ToggleFontDoubleStrikeoutItem1)
        Me.BarButtonGroup16.ItemLinks.Add(Me.ToggleFontSuperscriptItem1)
        Me.BarButtonGroup16.ItemLinks.Add(Me.ToggleFontSubscriptItem1)
        Me.BarButtonGroup16.LargeGlyph = My.Resources.Resources.TextBold32x32
        Me.BarButtonGroup16.Name = "BarButtonGroup16"
        Me.BarButtonGroup16.Tag = "{433DA7F0-03E2-4650-9DB5-66DD92D16E39}"
        '
        'BarButtonGroup17
        '
        resources.ApplyResources(Me.BarButtonGroup17, "BarButtonGroup17")
        Me.BarButtonGroup17.Glyph = My.Resources.Resources.TextFarbe36x36
        Me.BarButtonGroup17.Id = 262
        Me.BarButtonGroup17.ItemLinks.Add(Me.ChangeFontColorItem1)
        Me.BarButtonGroup17.ItemLinks.Add(Me.ChangeFontBackColorItem1)
        Me.BarButtonGroup17.ItemLinks.Add(Me.ChangeParagraphBackColorItem1)
        Me.BarButtonGroup17.LargeGlyph = My.Resources.Resources.TextFarbe36x36
        Me.BarButtonGroup17.Name = "BarButtonGroup17"
        Me.BarButtonGroup17.Tag = "{DF8C5334-EDE3-47c9-A42C-FE9A9247E180}"
        '
        'BarButtonGroup19
        '
        resources.ApplyResources(Me.BarButtonGroup19, "BarButtonGroup19")
        Me.BarButtonGroup19.Glyph = My.Resources.Resources.EinzugErhöhen36x36
        Me.BarButtonGroup19.Id = 264
        Me.BarButtonGroup19.ItemLinks.Add(Me.DecreaseIndentItem1)
        Me.BarButtonGroup19.ItemLinks.Add(Me.IncreaseIndentItem1)
        Me.BarButtonGroup19.ItemLinks.Add(Me.ToggleShowWhitespaceItem1)
        Me.BarButtonGroup19.LargeGlyph = My.Resources.Resources.EinzugErhöhen36x36
        Me.BarButtonGroup19.Name = "BarButtonGroup19"
        Me.BarButtonGroup19.Tag = "{4747D5AB-2BEB-4ea6-9A1D-8E4FB36F1B40}"
        '
        'BarButtonGroup20
        '
        resources.ApplyResources(Me.BarButtonGroup20, "BarButtonGroup20")
        Me.BarButtonGroup20.Glyph = My.Resources.Resources.Textausrichtung36x36
        Me.BarButtonGroup20.Id = 265
        Me.BarButtonGroup20.ItemLinks.Add(Me.ToggleParagraphAlignmentLeftItem1)
        Me.BarButtonGroup20.ItemLinks.Add(Me.ToggleParagraphAlignmentCenterItem1)
        Me.BarButtonGroup20.ItemLinks.Add(Me.ToggleParagraphAlignmentRightItem1)
        Me.BarButtonGroup20.ItemLinks.Add(Me.ToggleParagraphAlignmentJustifyItem1)
        Me.BarButtonGroup20.LargeGlyph = My.Resources.Resources.Textausrichtung36x36
        Me.BarButtonGroup20.Name = "BarButtonGroup20"
        Me.BarButtonGroup20.Tag = "{8E89E775-996E-49a0-AADA-DE338E34732E}"
        '
        'BarButtonGroup21
        '
        resources.ApplyResources(Me.BarButtonGroup21, "BarButtonGroup21")
        Me.BarButtonGroup21.Glyph = My.Resources.Resources.Zeilenabstand36x36
        Me.BarButtonGroup21.Id = 266
        Me.BarButtonGroup21.ItemLinks.Add(Me.ChangeParagraphLineSpacingItem1)
        Me.BarButtonGroup21.LargeGlyph = My.Resources.Resources.Zeilenabstand36x36
        Me.BarButtonGroup21.Name = "BarButtonGroup21"
        Me.BarButtonGroup21.Tag = "{9A8DEAD8-3890-4857-A395-EC625FD02217}"
        '
        'BarButtonGroup22
        '
        Me.BarButtonGroup22.Id = 269
        Me.BarButtonGroup22.ItemLinks.Add(Me.ChangeFontNameItem1)
        Me.BarButtonGroup22.ItemLinks.Add(Me.ChangeFontSizeItem1)
        Me.BarButtonGroup22.ItemLinks.Add(Me.FontSizeIncreaseItem1)
        Me.BarButtonGroup22.ItemLinks.Add(Me.FontSizeDecreaseItem1)
        Me.BarButtonGroup22.Name = "BarButtonGroup22"
        Me.BarButtonGroup22.Tag = "{97BBE334-159B-44d9-A168-0411957565E8}"
        '
        'BarButtonGroup23
        '
        Me.BarButtonGroup23.Id = 270
        Me.BarButtonGroup23.ItemLinks.Add(Me.ToggleFontBoldItem1)
        Me.BarButtonGroup23.ItemLinks.Add(Me.ToggleFontItalicItem1)
        Me.BarButtonGroup23.ItemLinks.Add(Me.ToggleFontUnderlineItem1)
        Me.BarButtonGroup23.ItemLinks.Add(Me.ToggleFontDoubleUnderlineItem1)
        Me.BarButtonGroup23.ItemLinks.Add(Me.ToggleFontStrikeoutItem1)
        Me.BarButtonGroup23.ItemLinks.Add(Me.ToggleFontDoubleStrikeoutItem1)
        Me.BarButtonGroup23.ItemLinks.Add(Me.ToggleFontSuperscriptItem1)
        Me.BarButtonGroup23.ItemLinks.Add(Me.ToggleFontSubscriptItem1)
        Me.BarButtonGroup23.Name = "BarButtonGroup23"
        Me.BarButtonGroup23.Tag = "{433DA7F0-03E2-4650-9DB5-66DD92D16E39}"
        '
        'BarButtonGroup24
        '
        Me.BarButtonGroup24.Id = 271
        Me.BarButtonGroup24.ItemLinks.Add(Me.ChangeFontColorItem1)
        Me.BarButtonGroup24.ItemLinks.Add(Me.ChangeFontBackColorItem1)
        Me.BarButtonGroup24.Name = "BarButtonGroup24"
        Me.BarButtonGroup24.Tag = "{DF8C5334-EDE3-47c9-A42C-FE9A9247E180}"
        '
        'BarButtonGroup25
        '
        Me.BarButtonGroup25.Id = 272
        Me.BarButtonGroup25.ItemLinks.Add(Me.ToggleBulletedListItem1)
        Me.BarButtonGroup25.ItemLinks.Add(Me.ToggleNumberingListItem1)
        Me.BarButtonGroup25.ItemLinks.Add(Me.ToggleMultiLevelListItem1)
        Me.BarButtonGroup25.Name = "BarButtonGroup25"
        Me.BarButtonGroup25.Tag = "{0B3A7A43-3079-4ce0-83A8-3789F5F6DC9F}"
        '
        'BarButtonGroup26
        '
        Me.BarButtonGroup26.Id = 273
        Me.BarButtonGroup26.ItemLinks.Add(Me.DecreaseIndentItem1)
        Me.BarButtonGroup26.ItemLinks.Add(Me.IncreaseIndentItem1)
        Me.BarButtonGroup26.ItemLinks.Add(Me.ToggleShowWhitespaceItem1)
        Me.BarButtonGroup26.Name = "BarButtonGroup26"
        Me.BarButtonGroup26.Tag = "{4747D5AB-2BEB-4ea6-9A1D-8E4FB36F1B40}"
        '
        'BarButtonGroup27
        '
        Me.BarButtonGroup27.Id = 274
        Me.BarButtonGroup27.ItemLinks.Add(Me.ToggleParagraphAlignmentLeftItem1)
        Me.BarButtonGroup27.ItemLinks.Add(Me.ToggleParagraphAlignmentCenterItem1)
        Me.BarButtonGroup27.ItemLinks.Add(Me.ToggleParagraphAlignmentRightItem1)
        Me.BarButtonGroup27.ItemLinks.Add(Me.ToggleParagraphAlignmentJustifyItem1)
        Me.BarButtonGroup27.Name = "BarButtonGroup27"
        Me.BarButtonGroup27.Tag = "{8E89E775-996E-49a0-AADA-DE338E34732E}"
        '
        'BarButtonGroup28
        '
        Me.BarButtonGroup28.Id = 275
        Me.BarButtonGroup28.ItemLinks.Add(Me.ChangeParagraphLineSpacingItem1)
        Me.BarButtonGroup28.ItemLinks.Add(Me.ChangeParagraphBackColorItem1)
        Me.BarButtonGroup28.Name = "BarButtonGroup28"
        Me.BarButtonGroup28.Tag = "{9A8DEAD8-3890-4857-A395-EC625FD02217}"
        '
        'ChangeFloatingObjectFillColorItem1
        '
        Me.ChangeFloatingObjectFillColorItem1.Id = 332
        Me.ChangeFloatingObjectFillColorItem1.Name = "ChangeFloatingObjectFillColorItem1"
        '
        'ChangeFloatingObjectOutlineColorItem1
        '
        Me.ChangeFloatingObjectOutlineColorItem1.Id = 333
        Me.ChangeFloatingObjectOutlineColorItem1.Name = "ChangeFloatingObjectOutlineColorItem1"
        '
        'ChangeFloatingObjectOutlineWeightItem1
        '
        Me.ChangeFloatingObjectOutlineWeightItem1.Edit = Me.RepositoryItemFloatingObjectOutlineWeight2
        Me.ChangeFloatingObjectOutlineWeightItem1.EditValue = 20
        Me.ChangeFloatingObjectOutlineWeightItem1.Id = 334
        Me.ChangeFloatingObjectOutlineWeightItem1.Name = "ChangeFloatingObjectOutlineWeightItem1"
        '
        'RepositoryItemFloatingObjectOutlineWeight2
        '
        resources.ApplyResources(Me.RepositoryItemFloatingObjectOutlineWeight2, "RepositoryItemFloatingObjectOutlineWeight2")
        Me.RepositoryItemFloatingObjectOutlineWeight2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemFloatingObjectOutlineWeight2.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.RepositoryItemFloatingObjectOutlineWeight2.Control = Me.SqlScript
        Me.RepositoryItemFloatingObjectOutlineWeight2.Name = "RepositoryItemFloatingObjectOutlineWeight2"
        '
        'ChangeTableCellsShadingItem1
        '
        Me.ChangeTableCellsShadingItem1.Id = 335
        Me.ChangeTableCellsShadingItem1.Name = "ChangeTableCellsShadingItem1"
        '
        'ChangeTableBordersItem1
        '
        Me.ChangeTableBordersItem1.Id = 336
        Me.ChangeTableBordersItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableCellsBottomBorderItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableCellsTopBorderItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableCellsLeftBorderItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableCellsRightBorderItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ResetTableCellsAllBordersItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableCellsAllBordersItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableCellsOutsideBorderItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableCellsInsideBorderItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableCellsInsideHorizontalBorderItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableCellsInsideVerticalBorderItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleShowTableGridLinesItem1)})
        Me.ChangeTableBordersItem1.Name = "ChangeTableBordersItem1"
        '
        'ToggleTableCellsBottomBorderItem1
        '
        Me.ToggleTableCellsBottomBorderItem1.Id = 337
        Me.ToggleTableCellsBottomBorderItem1.Name = "ToggleTableCellsBottomBorderItem1"
        '
        'ToggleTableCellsTopBorderItem1
        '
        Me.ToggleTableCellsTopBorderItem1.Id = 338
        Me.ToggleTableCellsTopBorderItem1.Name = "ToggleTableCellsTopBorderItem1"
        '
        'ToggleTableCellsLeftBorderItem1
        '
        Me.ToggleTableCellsLeftBorderItem1.Id = 339
        Me.ToggleTableCellsLeftBorderItem1.Name = "ToggleTableCellsLeftBorderItem1"
        '
        'ToggleTableCellsRightBorderItem1
        '
        Me.ToggleTableCellsRightBorderItem1.Id = 340
        Me.ToggleTableCellsRightBorderItem1.Name = "ToggleTableCellsRightBorderItem1"
        '
        'ResetTableCellsAllBordersItem1
        '
        Me.ResetTableCellsAllBordersItem1.Id = 341
        Me.ResetTableCellsAllBordersItem1.Name = "ResetTableCellsAllBordersItem1"
        '
        'ToggleTableCellsAllBordersItem1
        '
        Me.ToggleTableCellsAllBordersItem1.Id = 342
        Me.ToggleTableCellsAllBordersItem1.Name = "ToggleTableCellsAllBordersItem1"
        '
        'ToggleTableCellsOutsideBorderItem1
        '
        Me.ToggleTableCellsOutsideBorderItem1.Id = 343
        Me.ToggleTableCellsOutsideBorderItem1.Name = "ToggleTableCellsOutsideBorderItem1"
        '
        'ToggleTableCellsInsideBorderItem1
        '
        Me.ToggleTableCellsInsideBorderItem1.Id = 344
        Me.ToggleTableCellsInsideBorderItem1.Name = "ToggleTableCellsInsideBorderItem1"
        '
        'ToggleTableCellsInsideHorizontalBorderItem1
        '
        Me.ToggleTableCellsInsideHorizontalBorderItem1.Id = 345
        Me.ToggleTableCellsInsideHorizontalBorderItem1.Name = "ToggleTableCellsInsideHorizontalBorderItem1"
        '
        'ToggleTableCellsInsideVerticalBorderItem1
        '
        Me.ToggleTableCellsInsideVerticalBorderItem1.Id = 346
        Me.ToggleTableCellsInsideVerticalBorderItem1.Name = "ToggleTableCellsInsideVerticalBorderItem1"
        '
        'ToggleShowTableGridLinesItem1
        '
        Me.ToggleShowTableGridLinesItem1.Id = 347
        Me.ToggleShowTableGridLinesItem1.Name = "ToggleShowTableGridLinesItem1"
        '
        'ChangeTableBorderLineStyleItem1
        '
        Me.ChangeTableBorderLineStyleItem1.Edit = Me.RepositoryItemBorderLineStyle3
        BorderInfo2.Color = System.Drawing.Color.Black
        BorderInfo2.Frame = False
        BorderInfo2.Offset = 0
        BorderInfo2.Shadow = False
        BorderInfo2.Style = DevExpress.XtraRichEdit.Model.BorderLineStyle.[Single]
        BorderInfo2.Width = 10
        Me.ChangeTableBorderLineStyleItem1.EditValue = BorderInfo2
        Me.ChangeTableBorderLineStyleItem1.Id = 348
        Me.ChangeTableBorderLineStyleItem1.Name = "ChangeTableBorderLineStyleItem1"
        '
        'RepositoryItemBorderLineStyle3
        '
        resources.ApplyResources(Me.RepositoryItemBorderLineStyle3, "RepositoryItemBorderLineStyle3")
        Me.RepositoryItemBorderLineStyle3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemBorderLineStyle3.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.RepositoryItemBorderLineStyle3.Control = Me.SqlScript
        Me.RepositoryItemBorderLineStyle3.Name = "RepositoryItemBorderLineStyle3"
        '
        'ChangeTableBorderLineWeightItem1
        '
        Me.ChangeTableBorderLineWeightItem1.Edit = Me.RepositoryItemBorderLineWeight3
        Me.ChangeTableBorderLineWeightItem1.EditValue = 20
        Me.ChangeTableBorderLineWeightItem1.Id = 349
        Me.ChangeTableBorderLineWeightItem1.Name = "ChangeTableBorderLineWeightItem1"
        '
        'RepositoryItemBorderLineWeight3
        '
        resources.ApplyResources(Me.RepositoryItemBorderLineWeight3, "RepositoryItemBorderLineWeight3")
        Me.RepositoryItemBorderLineWeight3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemBorderLineWeight3.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.RepositoryItemBorderLineWeight3.Control = Me.SqlScript
        Me.RepositoryItemBorderLineWeight3.Name = "RepositoryItemBorderLineWeight3"
        '
        'ChangeTableBorderColorItem1
        '
        Me.ChangeTableBorderColorItem1.Id = 350
        Me.ChangeTableBorderColorItem1.Name = "ChangeTableBorderColorItem1"
        '
        'SelectTableElementsItem1
        '
        Me.SelectTableElementsItem1.Id = 351
        Me.SelectTableElementsItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.SelectTableCellItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SelectTableColumnItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SelectTableRowItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.SelectTableItem1)})
        Me.SelectTableElementsItem1.Name = "SelectTableElementsItem1"
        '
        'SelectTableCellItem1
        '
        Me.SelectTableCellItem1.Id = 352
        Me.SelectTableCellItem1.Name = "SelectTableCellItem1"
        '
        'SelectTableColumnItem1
        '
        Me.SelectTableColumnItem1.Id = 353
        Me.SelectTableColumnItem1.Name = "SelectTableColumnItem1"
        '
        'SelectTableRowItem1
        '
        Me.SelectTableRowItem1.Id = 354
        Me.SelectTableRowItem1.Name = "SelectTableRowItem1"
        '
        'SelectTableItem1
        '
        Me.SelectTableItem1.Id = 355
        Me.SelectTableItem1.Name = "SelectTableItem1"
        '
        'ShowTablePropertiesFormItem1
        '
        Me.ShowTablePropertiesFormItem1.Id = 356
        Me.ShowTablePropertiesFormItem1.Name = "ShowTablePropertiesFormItem1"
        '
        'DeleteTableElementsItem1
        '
        Me.DeleteTableElementsItem1.Id = 357
        Me.DeleteTableElementsItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ShowDeleteTableCellsFormItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.DeleteTableColumnsItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.DeleteTableRowsItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.DeleteTableItem1)})
        Me.DeleteTableElementsItem1.Name = "DeleteTableElementsItem1"
        '
        'ShowDeleteTableCellsFormItem1
        '
        Me.ShowDeleteTableCellsFormItem1.Id = 358
        Me.ShowDeleteTableCellsFormItem1.Name = "ShowDeleteTableCellsFormItem1"
        '
        'DeleteTableColumnsItem1
        '
        Me.DeleteTableColumnsItem1.Id = 359
        Me.DeleteTableColumnsItem1.Name = "DeleteTableColumnsItem1"
        '
        'DeleteTableRowsItem1
        '
        Me.DeleteTableRowsItem1.Id = 360
        Me.DeleteTableRowsItem1.Name = "DeleteTableRowsItem1"
        '
        'DeleteTableItem1
        '
        Me.DeleteTableItem1.Id = 361
        Me.DeleteTableItem1.Name = "DeleteTableItem1"
        '
        'InsertTableRowAboveItem1
        '
        Me.InsertTableRowAboveItem1.Id = 362
        Me.InsertTableRowAboveItem1.Name = "InsertTableRowAboveItem1"
        '
        'InsertTableRowBelowItem1
        '
        Me.InsertTableRowBelowItem1.Id = 363
        Me.InsertTableRowBelowItem1.Name = "InsertTableRowBelowItem1"
        '
        'InsertTableColumnToLeftItem1
        '
        Me.InsertTableColumnToLeftItem1.Id = 364
        Me.InsertTableColumnToLeftItem1.Name = "InsertTableColumnToLeftItem1"
        '
        'InsertTableColumnToRightItem1
        '
        Me.InsertTableColumnToRightItem1.Id = 365
        Me.InsertTableColumnToRightItem1.Name = "InsertTableColumnToRightItem1"
        '
        'MergeTableCellsItem1
        '
        Me.MergeTableCellsItem1.Id = 366
        Me.MergeTableCellsItem1.Name = "MergeTableCellsItem1"
        '
        'ShowSplitTableCellsForm1
        '
        Me.ShowSplitTableCellsForm1.Id = 367
        Me.ShowSplitTableCellsForm1.Name = "ShowSplitTableCellsForm1"
        '
        'SplitTableItem1
        '
        Me.SplitTableItem1.Id = 368
        Me.SplitTableItem1.Name = "SplitTableItem1"
        '
        'ToggleTableAutoFitItem1
        '
        Me.ToggleTableAutoFitItem1.Id = 369
        Me.ToggleTableAutoFitItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableAutoFitContentsItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableAutoFitWindowItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.ToggleTableFixedColumnWidthItem1)})
        Me.ToggleTableAutoFitItem1.Name = "ToggleTableAutoFitItem1"
        '
        'ToggleTableAutoFitContentsItem1
        '
        Me.ToggleTableAutoFitContentsItem1.Id = 370
        Me.ToggleTableAutoFitContentsItem1.Name = "ToggleTableAutoFitContentsItem1"
        '
        'ToggleTableAutoFitWindowItem1
        '
        Me.ToggleTableAutoFitWindowItem1.Id = 371
        Me.ToggleTableAutoFitWindowItem1.Name = "ToggleTableAutoFitWindowItem1"
        '
        'ToggleTableFixedColumnWidthItem1
        '
        Me.ToggleTableFixedColumnWidthItem1.Id = 372
        Me.ToggleTableFixedColumnWidthItem1.Name = "ToggleTableFixedColumnWidthItem1"
        '
        'ToggleTableCellsTopLeftAlignmentItem1
        '
        Me.ToggleTableCellsTopLeftAlignmentItem1.Id = 373
        Me.ToggleTableCellsTopLeftAlignmentItem1.Name = "ToggleTableCellsTopLeftAlignmentItem1"
        '
        'ToggleTableCellsMiddleLeftAlignmentItem1
        '
        Me.ToggleTableCellsMiddleLeftAlignmentItem1.Id = 374
        Me.ToggleTableCellsMiddleLeftAlignmentItem1.Name = "ToggleTableCellsMiddleLeftAlignmentItem1"
        '
        'ToggleTableCellsBottomLeftAlignmentItem1
        '
        Me.ToggleTableCellsBottomLeftAlignmentItem1.Id = 375
        Me.ToggleTableCellsBottomLeftAlignmentItem1.Name = "ToggleTableCellsBottomLeftAlignmentItem1"
        '
        'ToggleTableCellsTopCenterAlignmentItem1
        '
        Me.ToggleTableCellsTopCenterAlignmentItem1.Id = 376
        Me.ToggleTableCellsTopCenterAlignmentItem1.Name = "ToggleTableCellsTopCenterAlignmentItem1"
        '
        'ToggleTableCellsMiddleCenterAlignmentItem1
        '
        Me.ToggleTableCellsMiddleCenterAlignmentItem1.Id = 377
        Me.ToggleTableCellsMiddleCenterAlignmentItem1.Name = "ToggleTableCellsMiddleCenterAlignmentItem1"
        '
        'ToggleTableCellsBottomCenterAlignmentItem1
        '
        Me.ToggleTableCellsBottomCenterAlignmentItem1.Id = 378
        Me.ToggleTableCellsBottomCenterAlignmentItem1.Name = "ToggleTableCellsBottomCenterAlignmentItem1"
        '
        'ToggleTableCellsTopRightAlignmentItem1
        '
        Me.ToggleTableCellsTopRightAlignmentItem1.Id = 379
        Me.ToggleTableCellsTopRightAlignmentItem1.Name = "ToggleTableCellsTopRightAlignmentItem1"
        '
        'ToggleTableCellsMiddleRightAlignmentItem1
        '
        Me.ToggleTableCellsMiddleRightAlignmentItem1.Id = 380
        Me.ToggleTableCellsMiddleRightAlignmentItem1.Name = "ToggleTableCellsMiddleRightAlignmentItem1"
        '
        'ToggleTableCellsBottomRightAlignmentItem1
        '
        Me.ToggleTableCellsBottomRightAlignmentItem1.Id = 381
        Me.ToggleTableCellsBottomRightAlignmentItem1.Name = "ToggleTableCellsBottomRightAlignmentItem1"
        '
        'ShowTableOptionsFormItem1
        '
        Me.ShowTableOptionsFormItem1.Id = 382
        Me.ShowTableOptionsFormItem1.Name = "ShowTableOptionsFormItem1"
        '
        'GoToPageHeaderItem1
        '
        Me.GoToPageHeaderItem1.Id = 383
        Me.GoToPageHeaderItem1.Name = "GoToPageHeaderItem1"
        '
        'GoToPageFooterItem1
        '
        Me.GoToPageFooterItem1.Id = 384
        Me.GoToPageFooterItem1.Name = "GoToPageFooterItem1"
        '
        'GoToNextHeaderFooterItem1
        '
        Me.GoToNextHeaderFooterItem1.Id = 385
        Me.GoToNextHeaderFooterItem1.Name = "GoToNextHeaderFooterItem1"
        '
        'GoToPreviousHeaderFooterItem1
        '
        Me.GoToPreviousHeaderFooterItem1.Id = 386
        Me.GoToPreviousHeaderFooterItem1.Name = "GoToPreviousHeaderFooterItem1"
        '
        'ToggleLinkToPreviousItem1
        '
        Me.ToggleLinkToPreviousItem1.Id = 387
        Me.ToggleLinkToPreviousItem1.Name = "ToggleLinkToPreviousItem1"
        '
        'ToggleDifferentFirstPageItem1
        '
        Me.ToggleDifferentFirstPageItem1.Id = 388
        Me.ToggleDifferentFirstPageItem1.Name = "ToggleDifferentFirstPageItem1"
        '
        'ToggleDifferentOddAndEvenPagesItem1
        '
        Me.ToggleDifferentOddAndEvenPagesItem1.Id = 389
        Me.ToggleDifferentOddAndEvenPagesItem1.Name = "ToggleDifferentOddAndEvenPagesItem1"
        '
        'ClosePageHeaderFooterItem1
        '
        Me.ClosePageHeaderFooterItem1.Id = 390
        Me.ClosePageHeaderFooterItem1.Name = "ClosePageHeaderFooterItem1"
        '
        'ExportPDF
        '
        resources.ApplyResources(Me.ExportPDF, "ExportPDF")
        Me.ExportPDF.Id = 391
        Me.ExportPDF.LargeGlyph = My.Resources.Resources.pdf_64x64
        Me.ExportPDF.Name = "ExportPDF"
        '
        'PrintPreview
        '
        resources.ApplyResources(Me.PrintPreview, "PrintPreview")
        Me.PrintPreview.Id = 392
        Me.PrintPreview.LargeGlyph = My.Resources.Resources.PreviewPrint1
        Me.PrintPreview.Name = "PrintPreview"
        '
        'HeaderFooterToolsRibbonPageCategory1
        '
        Me.HeaderFooterToolsRibbonPageCategory1.Control = Me.SqlScript
        Me.HeaderFooterToolsRibbonPageCategory1.Name = "HeaderFooterToolsRibbonPageCategory1"
        Me.HeaderFooterToolsRibbonPageCategory1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.HeaderFooterToolsDesignRibbonPage1})
        '
        'HeaderFooterToolsDesignRibbonPage1
        '
        Me.HeaderFooterToolsDesignRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.HeaderFooterToolsDesignNavigationRibbonPageGroup1, Me.HeaderFooterToolsDesignOptionsRibbonPageGroup1, Me.HeaderFooterToolsDesignCloseRibbonPageGroup1})
        Me.HeaderFooterToolsDesignRibbonPage1.Name = "HeaderFooterToolsDesignRibbonPage1"
        '
        'HeaderFooterToolsDesignNavigationRibbonPageGroup1
        '
        Me.HeaderFooterToolsDesignNavigationRibbonPageGroup1.ItemLinks.Add(Me.GoToPageHeaderItem1)
        Me.HeaderFooterToolsDesignNavigationRibbonPageGroup1.ItemLinks.Add(Me.GoToPageFooterItem1)
        Me.HeaderFooterToolsDesignNavigationRibbonPageGroup1.ItemLinks.Add(Me.GoToNextHeaderFooterItem1)
        Me.HeaderFooterToolsDesignNavigationRibbonPageGroup1.ItemLinks.Add(Me.GoToPreviousHeaderFooterItem1)
        Me.HeaderFooterToolsDesignNavigationRibbonPageGroup1.ItemLinks.Add(Me.ToggleLinkToPreviousItem1)
        Me.HeaderFooterToolsDesignNavigationRibbonPageGroup1.Name = "HeaderFooterToolsDesignNavigationRibbonPageGroup1"
        '
        'HeaderFooterToolsDesignOptionsRibbonPageGroup1
        '
        Me.HeaderFooterToolsDesignOptionsRibbonPageGroup1.ItemLinks.Add(Me.ToggleDifferentFirstPageItem1)
        Me.HeaderFooterToolsDesignOptionsRibbonPageGroup1.ItemLinks.Add(Me.ToggleDifferentOddAndEvenPagesItem1)
        Me.HeaderFooterToolsDesignOptionsRibbonPageGroup1.Name = "HeaderFooterToolsDesignOptionsRibbonPageGroup1"
        '
        'HeaderFooterToolsDesignCloseRibbonPageGroup1
        '
        Me.HeaderFooterToolsDesignCloseRibbonPageGroup1.ItemLinks.Add(Me.ClosePageHeaderFooterItem1)
        Me.HeaderFooterToolsDesignCloseRibbonPageGroup1.Name = "HeaderFooterToolsDesignCloseRibbonPageGroup1"
        '
        'TableToolsRibbonPageCategory1
        '
        Me.TableToolsRibbonPageCategory1.Control = Me.SqlScript
        Me.TableToolsRibbonPageCategory1.Name = "TableToolsRibbonPageCategory1"
        Me.TableToolsRibbonPageCategory1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.TableDesignRibbonPage1, Me.TableLayoutRibbonPage1})
        '
        'TableDesignRibbonPage1
        '
        Me.TableDesignRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.TableStylesRibbonPageGroup1, Me.TableDrawBordersRibbonPageGroup1})
        Me.TableDesignRibbonPage1.Name = "TableDesignRibbonPage1"
        '
        'TableStylesRibbonPageGroup1
        '
        Me.TableStylesRibbonPageGroup1.ItemLinks.Add(Me.ChangeTableCellsShadingItem1)
        Me.TableStylesRibbonPageGroup1.ItemLinks.Add(Me.ChangeTableBordersItem1)
        Me.TableStylesRibbonPageGroup1.Name = "TableStylesRibbonPageGroup1"
        '
        'TableDrawBordersRibbonPageGroup1
        '
        Me.TableDrawBordersRibbonPageGroup1.ItemLinks.Add(Me.ChangeTableBorderLineStyleItem1)
        Me.TableDrawBordersRibbonPageGroup1.ItemLinks.Add(Me.ChangeTableBorderLineWeightItem1)
        Me.TableDrawBordersRibbonPageGroup1.ItemLinks.Add(Me.ChangeTableBorderColorItem1)
        Me.TableDrawBordersRibbonPageGroup1.Name = "TableDrawBordersRibbonPageGroup1"
        '
        'TableLayoutRibbonPage1
        '
        Me.TableLayoutRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.TableTableRibbonPageGroup1, Me.TableRowsAndColumnsRibbonPageGroup1, Me.TableMergeRibbonPageGroup1, Me.TableCellSizeRibbonPageGroup1, Me.TableAlignmentRibbonPageGroup1})
        Me.TableLayoutRibbonPage1.Name = "TableLayoutRibbonPage1"
        '
        'TableTableRibbonPageGroup1
        '
        Me.TableTableRibbonPageGroup1.ItemLinks.Add(Me.SelectTableElementsItem1)
        Me.TableTableRibbonPageGroup1.ItemLinks.Add(Me.ToggleShowTableGridLinesItem1)
        Me.TableTableRibbonPageGroup1.ItemLinks.Add(Me.ShowTablePropertiesFormItem1)
        Me.TableTableRibbonPageGroup1.Name = "TableTableRibbonPageGroup1"
        '
        'TableRowsAndColumnsRibbonPageGroup1
        '
        Me.TableRowsAndColumnsRibbonPageGroup1.ItemLinks.Add(Me.DeleteTableElementsItem1)
        Me.TableRowsAndColumnsRibbonPageGroup1.ItemLinks.Add(Me.InsertTableRowAboveItem1)
        Me.TableRowsAndColumnsRibbonPageGroup1.ItemLinks.Add(Me.InsertTableRowBelowItem1)
        Me.TableRowsAndColumnsRibbonPageGroup1.ItemLinks.Add(Me.InsertTableColumnToLeftItem1)
        Me.TableRowsAndColumnsRibbonPageGroup1.ItemLinks.Add(Me.InsertTableColumnToRightItem1)
        Me.TableRowsAndColumnsRibbonPageGroup1.Name = "TableRowsAndColumnsRibbonPageGroup1"
        '
        'TableMergeRibbonPageGroup1
        '
        Me.TableMergeRibbonPageGroup1.ItemLinks.Add(Me.MergeTableCellsItem1)
        Me.TableMergeRibbonPageGroup1.ItemLinks.Add(Me.ShowSplitTableCellsForm1)
        Me.TableMergeRibbonPageGroup1.ItemLinks.Add(Me.SplitTableItem1)
        Me.TableMergeRibbonPageGroup1.Name = "TableMergeRibbonPageGroup1"
        '
        'TableCellSizeRibbonPageGroup1
        '
        Me.TableCellSizeRibbonPageGroup1.ItemLinks.Add(Me.ToggleTableAutoFitItem1)
        Me.TableCellSizeRibbonPageGroup1.Name = "TableCellSizeRibbonPageGroup1"
        '
        'TableAlignmentRibbonPageGroup1
        '
        Me.TableAlignmentRibbonPageGroup1.ItemLinks.Add(Me.ToggleTableCellsTopLeftAlignmentItem1)
        Me.TableAlignmentRibbonPageGroup1.ItemLinks.Add(Me.ToggleTableCellsMiddleLeftAlignmentItem1)
        Me.TableAlignmentRibbonPageGroup1.ItemLinks.Add(Me.ToggleTableCellsBottomLeftAlignmentItem1)
        Me.TableAlignmentRibbonPageGroup1.ItemLinks.Add(Me.ToggleTableCellsTopCenterAlignmentItem1)
        Me.TableAlignmentRibbonPageGroup1.ItemLinks.Add(Me.ToggleTableCellsMiddleCenterAlignmentItem1)
        Me.TableAlignmentRibbonPageGroup1.ItemLinks.Add(Me.ToggleTableCellsBottomCenterAlignmentItem1)
        Me.TableAlignmentRibbonPageGroup1.ItemLinks.Add(Me.ToggleTableCellsTopRightAlignmentItem1)
        Me.TableAlignmentRibbonPageGroup1.ItemLinks.Add(Me.ToggleTableCellsMiddleRightAlignmentItem1)
        Me.TableAlignmentRibbonPageGroup1.ItemLinks.Add(Me.ToggleTableCellsBottomRightAlignmentItem1)
        Me.TableAlignmentRibbonPageGroup1.ItemLinks.Add(Me.ShowTableOptionsFormItem1)
        Me.TableAlignmentRibbonPageGroup1.Name = "TableAlignmentRibbonPageGroup1"
        '
        'FloatingPictureToolsRibbonPageCategory1
        '
        Me.FloatingPictureToolsRibbonPageCategory1.Control = Me.SqlScript
        Me.FloatingPictureToolsRibbonPageCategory1.Name = "FloatingPictureToolsRibbonPageCategory1"
        Me.FloatingPictureToolsRibbonPageCategory1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.FloatingPictureToolsFormatPage1})
        '
        'FloatingPictureToolsFormatPage1
        '
        Me.FloatingPictureToolsFormatPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.FloatingPictureToolsShapeStylesPageGroup1, Me.FloatingPictureToolsArrangePageGroup1})
        Me.FloatingPictureToolsFormatPage1.Name = "FloatingPictureToolsFormatPage1"
        '
        'FloatingPictureToolsShapeStylesPageGroup1
        '
        Me.FloatingPictureToolsShapeStylesPageGroup1.ItemLinks.Add(Me.ChangeFloatingObjectFillColorItem1)
        Me.FloatingPictureToolsShapeStylesPageGroup1.ItemLinks.Add(Me.ChangeFloatingObjectOutlineColorItem1)
        Me.FloatingPictureToolsShapeStylesPageGroup1.ItemLinks.Add(Me.ChangeFloatingObjectOutlineWeightItem1)
        Me.FloatingPictureToolsShapeStylesPageGroup1.Name = "FloatingPictureToolsShapeStylesPageGroup1"
        '
        'FloatingPictureToolsArrangePageGroup1
        '
        Me.FloatingPictureToolsArrangePageGroup1.ItemLinks.Add(Me.ChangeFloatingObjectTextWrapTypeItem1)
        Me.FloatingPictureToolsArrangePageGroup1.ItemLinks.Add(Me.ChangeFloatingObjectAlignmentItem1)
        Me.FloatingPictureToolsArrangePageGroup1.ItemLinks.Add(Me.FloatingObjectBringForwardSubItem1)
        Me.FloatingPictureToolsArrangePageGroup1.ItemLinks.Add(Me.FloatingObjectSendBackwardSubItem1)
        Me.FloatingPictureToolsArrangePageGroup1.Name = "FloatingPictureToolsArrangePageGroup1"
        '
        'HomeRibbonPage1
        '
        Me.HomeRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ClipboardRibbonPageGroup1, Me.FontRibbonPageGroup1, Me.ParagraphRibbonPageGroup1, Me.StylesRibbonPageGroup1, Me.EditingRibbonPageGroup1})
        Me.HomeRibbonPage1.Name = "HomeRibbonPage1"
        '
        'ClipboardRibbonPageGroup1
        '
        Me.ClipboardRibbonPageGroup1.ItemLinks.Add(Me.PasteItem1)
        Me.ClipboardRibbonPageGroup1.ItemLinks.Add(Me.CutItem1)
        Me.ClipboardRibbonPageGroup1.ItemLinks.Add(Me.CopyItem1)
        Me.ClipboardRibbonPageGroup1.ItemLinks.Add(Me.PasteSpecialItem1)
        Me.ClipboardRibbonPageGroup1.Name = "ClipboardRibbonPageGroup1"
        '
        'FontRibbonPageGroup1
        '
        Me.FontRibbonPageGroup1.ItemLinks.Add(Me.BarButtonGroup22)
        Me.FontRibbonPageGroup1.ItemLinks.Add(Me.BarButtonGroup23)
        Me.FontRibbonPageGroup1.ItemLinks.Add(Me.BarButtonGroup24)
        Me.FontRibbonPageGroup1.ItemLinks.Add(Me.ChangeTextCaseItem1)
        Me.FontRibbonPageGroup1.ItemLinks.Add(Me.ClearFormattingItem1)
        Me.FontRibbonPageGroup1.Name = "FontRibbonPageGroup1"
        '
        'ParagraphRibbonPageGroup1
        '
        Me.ParagraphRibbonPageGroup1.ItemLinks.Add(Me.BarButtonGroup25)
        Me.ParagraphRibbonPageGroup1.ItemLinks.Add(Me.BarButtonGroup26)
        Me.ParagraphRibbonPageGroup1.ItemLinks.Add(Me.BarButtonGroup27)
        Me.ParagraphRibbonPageGroup1.ItemLinks.Add(Me.BarButtonGroup28)
        Me.ParagraphRibbonPageGroup1.Name = "ParagraphRibbonPageGroup1"
        '
        'StylesRibbonPageGroup1
        '
        Me.StylesRibbonPageGroup1.ItemLinks.Add(Me.GalleryChangeStyleItem1)
        Me.StylesRibbonPageGroup1.Name = "StylesRibbonPageGroup1"
        '
        'EditingRibbonPageGroup1
        '
        Me.EditingRibbonPageGroup1.ItemLinks.Add(Me.FindItem1)
        Me.EditingRibbonPageGroup1.ItemLinks.Add(Me.ReplaceItem1)
        Me.EditingRibbonPageGroup1.Name = "EditingRibbonPageGroup1"
        '
        'FileRibbonPage1
        '
        Me.FileRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.CommonRibbonPageGroup1})
        Me.FileRibbonPage1.Name = "FileRibbonPage1"
        '
        'CommonRibbonPageGroup1
        '
        Me.CommonRibbonPageGroup1.ItemLinks.Add(Me.FileNewItem1)
        Me.CommonRibbonPageGroup1.ItemLinks.Add(Me.FileOpenItem1)
        Me.CommonRibbonPageGroup1.ItemLinks.Add(Me.FileSaveItem1)
        Me.CommonRibbonPageGroup1.ItemLinks.Add(Me.FileSaveAsItem1)
        Me.CommonRibbonPageGroup1.ItemLinks.Add(Me.UndoItem1)
        Me.CommonRibbonPageGroup1.ItemLinks.Add(Me.RedoItem1)
        Me.CommonRibbonPageGroup1.ItemLinks.Add(Me.ExportPDF)
        Me.CommonRibbonPageGroup1.ItemLinks.Add(Me.PrintPreview)
        Me.CommonRibbonPageGroup1.Name = "CommonRibbonPageGroup1"
        '
        'InsertRibbonPage1
        '
        Me.InsertRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.PagesRibbonPageGroup1, Me.TablesRibbonPageGroup1, Me.IllustrationsRibbonPageGroup1, Me.LinksRibbonPageGroup1, Me.HeaderFooterRibbonPageGroup1, Me.TextRibbonPageGroup1, Me.SymbolsRibbonPageGroup1})
        Me.InsertRibbonPage1.Name = "InsertRibbonPage1"
        '
        'PagesRibbonPageGroup1
        '
        Me.PagesRibbonPageGroup1.ItemLinks.Add(Me.InsertPageBreakItem1)
        Me.PagesRibbonPageGroup1.Name = "PagesRibbonPageGroup1"
        '
        'TablesRibbonPageGroup1
        '
        Me.TablesRibbonPageGroup1.ItemLinks.Add(Me.InsertTableItem1)
        Me.TablesRibbonPageGroup1.Name = "TablesRibbonPageGroup1"
        '
        'IllustrationsRibbonPageGroup1
        '
        Me.IllustrationsRibbonPageGroup1.ItemLinks.Add(Me.InsertPictureItem1)
        Me.IllustrationsRibbonPageGroup1.ItemLinks.Add(Me.InsertFloatingPictureItem1)
        Me.IllustrationsRibbonPageGroup1.Name = "IllustrationsRibbonPageGroup1"
        '
        'LinksRibbonPageGroup1
        '
        Me.LinksRibbonPageGroup1.ItemLinks.Add(Me.InsertBookmarkItem1)
        Me.LinksRibbonPageGroup1.ItemLinks.Add(Me.InsertHyperlinkItem1)
        Me.LinksRibbonPageGroup1.Name = "LinksRibbonPageGroup1"
        '
        'HeaderFooterRibbonPageGroup1
        '
        Me.HeaderFooterRibbonPageGroup1.ItemLinks.Add(Me.EditPageHeaderItem1)
        Me.HeaderFooterRibbonPageGroup1.ItemLinks.Add(Me.EditPageFooterItem1)
        Me.HeaderFooterRibbonPageGroup1.ItemLinks.Add(Me.InsertPageNumberItem1)
        Me.HeaderFooterRibbonPageGroup1.ItemLinks.Add(Me.InsertPageCountItem1)
        Me.HeaderFooterRibbonPageGroup1.Name = "HeaderFooterRibbonPageGroup1"
        '
        'TextRibbonPageGroup1
        '
        Me.TextRibbonPageGroup1.ItemLinks.Add(Me.InsertTextBoxItem1)
        Me.TextRibbonPageGroup1.Name = "TextRibbonPageGroup1"
        '
        'SymbolsRibbonPageGroup1
        '
        Me.SymbolsRibbonPageGroup1.ItemLinks.Add(Me.InsertSymbolItem1)
        Me.SymbolsRibbonPageGroup1.Name = "SymbolsRibbonPageGroup1"
        '
        'PageLayoutRibbonPage1
        '
        Me.PageLayoutRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.PageSetupRibbonPageGroup1, Me.PageBackgroundRibbonPageGroup1})
        Me.PageLayoutRibbonPage1.Name = "PageLayoutRibbonPage1"
        '
        'PageSetupRibbonPageGroup1
        '
        Me.PageSetupRibbonPageGroup1.ItemLinks.Add(Me.ChangeSectionPageMarginsItem1)
        Me.PageSetupRibbonPageGroup1.ItemLinks.Add(Me.ChangeSectionPageOrientationItem1)
        Me.PageSetupRibbonPageGroup1.ItemLinks.Add(Me.ChangeSectionPaperKindItem1)
        Me.PageSetupRibbonPageGroup1.ItemLinks.Add(Me.ChangeSectionColumnsItem1)
        Me.PageSetupRibbonPageGroup1.ItemLinks.Add(Me.InsertBreakItem1)
        Me.PageSetupRibbonPageGroup1.ItemLinks.Add(Me.ChangeSectionLineNumberingItem1)
        Me.PageSetupRibbonPageGroup1.Name = "PageSetupRibbonPageGroup1"
        '
        'PageBackgroundRibbonPageGroup1
        '
        Me.PageBackgroundRibbonPageGroup1.ItemLinks.Add(Me.ChangePageColorItem1)
        Me.PageBackgroundRibbonPageGroup1.Name = "PageBackgroundRibbonPageGroup1"
        '
        'ReferencesRibbonPage1
        '
        Me.ReferencesRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.TableOfContentsRibbonPageGroup1, Me.CaptionsRibbonPageGroup1})
        Me.ReferencesRibbonPage1.Name = "ReferencesRibbonPage1"
        '
        'TableOfContentsRibbonPageGroup1
        '
        Me.TableOfContentsRibbonPageGroup1.ItemLinks.Add(Me.InsertTableOfContentsItem1)
        Me.TableOfContentsRibbonPageGroup1.ItemLinks.Add(Me.UpdateTableOfContentsItem1)
        Me.TableOfContentsRibbonPageGroup1.ItemLinks.Add(Me.AddParagraphsToTableOfContentItem1)
        Me.TableOfContentsRibbonPageGroup1.Name = "TableOfContentsRibbonPageGroup1"
        '
        'CaptionsRibbonPageGroup1
        '
        Me.CaptionsRibbonPageGroup1.ItemLinks.Add(Me.InsertCaptionPlaceholderItem1)
        Me.CaptionsRibbonPageGroup1.ItemLinks.Add(Me.InsertTableOfFiguresPlaceholderItem1)
        Me.CaptionsRibbonPageGroup1.ItemLinks.Add(Me.UpdateTableOfContentsItem1)
        Me.CaptionsRibbonPageGroup1.Name = "CaptionsRibbonPageGroup1"
        '
        'MailingsRibbonPage1
        '
        Me.MailingsRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.MailMergeRibbonPageGroup1})
        Me.MailingsRibbonPage1.Name = "MailingsRibbonPage1"
        '
        'MailMergeRibbonPageGroup1
        '
        Me.MailMergeRibbonPageGroup1.ItemLinks.Add(Me.InsertMergeFieldItem1)
        Me.MailMergeRibbonPageGroup1.ItemLinks.Add(Me.ShowAllFieldCodesItem1)
        Me.MailMergeRibbonPageGroup1.ItemLinks.Add(Me.ShowAllFieldResultsItem1)
        Me.MailMergeRibbonPageGroup1.ItemLinks.Add(Me.ToggleViewMergedDataItem1)
        Me.MailMergeRibbonPageGroup1.Name = "MailMergeRibbonPageGroup1"
        '
        'ReviewRibbonPage1
        '
        Me.ReviewRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.DocumentProofingRibbonPageGroup1, Me.DocumentProtectionRibbonPageGroup1})
        Me.ReviewRibbonPage1.Name = "ReviewRibbonPage1"
        '
        'DocumentProofingRibbonPageGroup1
        '
        Me.DocumentProofingRibbonPageGroup1.ItemLinks.Add(Me.CheckSpellingItem1)
        Me.DocumentProofingRibbonPageGroup1.Name = "DocumentProofingRibbonPageGroup1"
        '
        'DocumentProtectionRibbonPageGroup1
        '
        Me.DocumentProtectionRibbonPageGroup1.ItemLinks.Add(Me.ProtectDocumentItem1)
        Me.DocumentProtectionRibbonPageGroup1.ItemLinks.Add(Me.ChangeRangeEditingPermissionsItem1)
        Me.DocumentProtectionRibbonPageGroup1.ItemLinks.Add(Me.UnprotectDocumentItem1)
        Me.DocumentProtectionRibbonPageGroup1.Name = "DocumentProtectionRibbonPageGroup1"
        '
        'ViewRibbonPage1
        '
        Me.ViewRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.DocumentViewsRibbonPageGroup1, Me.ShowRibbonPageGroup1, Me.ZoomRibbonPageGroup1})
        Me.ViewRibbonPage1.Name = "ViewRibbonPage1"
        '
        'DocumentViewsRibbonPageGroup1
        '
        Me.DocumentViewsRibbonPageGroup1.ItemLinks.Add(Me.SwitchToSimpleViewItem1)
        Me.DocumentViewsRibbonPageGroup1.ItemLinks.Add(Me.SwitchToDraftViewItem1)
        Me.DocumentViewsRibbonPageGroup1.ItemLinks.Add(Me.SwitchToPrintLayoutViewItem1)
        Me.DocumentViewsRibbonPageGroup1.Name = "DocumentViewsRibbonPageGroup1"
        '
        'ShowRibbonPageGroup1
        '
        Me.ShowRibbonPageGroup1.ItemLinks.Add(Me.ToggleShowHorizontalRulerItem1)
        Me.ShowRibbonPageGroup1.ItemLinks.Add(Me.ToggleShowVerticalRulerItem1)
        Me.ShowRibbonPageGroup1.Name = "ShowRibbonPageGroup1"
        '
        'ZoomRibbonPageGroup1
        '
        Me.ZoomRibbonPageGroup1.ItemLinks.Add(Me.ZoomOutItem1)
        Me.ZoomRibbonPageGroup1.ItemLinks.Add(Me.ZoomInItem1)
        Me.ZoomRibbonPageGroup1.Name = "ZoomRibbonPageGroup1"
        '
        'PopupMenu1
        '
        Me.PopupMenu1.ItemLinks.Add(Me.BarButtonGroup6)
        Me.PopupMenu1.ItemLinks.Add(Me.ChangeFloatingObjectTextWrapTypeItem1)
        Me.PopupMenu1.ItemLinks.Add(Me.ChangeFloatingObjectAlignmentItem1)
        Me.PopupMenu1.ItemLinks.Add(Me.FloatingObjectBringForwardSubItem1)
        Me.PopupMenu1.ItemLinks.Add(Me.FloatingObjectSendBackwardSubItem1)
        Me.PopupMenu1.ItemLinks.Add(Me.FloatingObjectSendToBackItem1)
        Me.PopupMenu1.ItemLinks.Add(Me.FloatingObjectSendBehindTextItem1)
        Me.PopupMenu1.Name = "PopupMenu1"
        Me.PopupMenu1.Ribbon = Me.RibbonControl2
        '
        'RepositoryItemBorderLineStyle1
        '
        resources.ApplyResources(Me.RepositoryItemBorderLineStyle1, "RepositoryItemBorderLineStyle1")
        Me.RepositoryItemBorderLineStyle1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemBorderLineStyle1.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.RepositoryItemBorderLineStyle1.Control = Me.SqlScript
        Me.RepositoryItemBorderLineStyle1.Name = "RepositoryItemBorderLineStyle1"
        '
        'RepositoryItemBorderLineWeight1
        '
        resources.ApplyResources(Me.RepositoryItemBorderLineWeight1, "RepositoryItemBorderLineWeight1")
        Me.RepositoryItemBorderLineWeight1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemBorderLineWeight1.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.RepositoryItemBorderLineWeight1.Control = Me.SqlScript
        Me.RepositoryItemBorderLineWeight1.Name = "RepositoryItemBorderLineWeight1"
        '
        'RepositoryItemFloatingObjectOutlineWeight1
        '
        resources.ApplyResources(Me.RepositoryItemFloatingObjectOutlineWeight1, "RepositoryItemFloatingObjectOutlineWeight1")
        Me.RepositoryItemFloatingObjectOutlineWeight1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemFloatingObjectOutlineWeight1.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.RepositoryItemFloatingObjectOutlineWeight1.Control = Me.SqlScript
        Me.RepositoryItemFloatingObjectOutlineWeight1.Name = "RepositoryItemFloatingObjectOutlineWeight1"
        '
        'RibbonStatusBar1
        '
        Me.RibbonStatusBar1.ItemLinks.Add(Me.BarItemConnectionProvider)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.BarItemConnectionName)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.BarItemConnectionString)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.PhysicalMemory)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.VirtualMemory)
        resources.ApplyResources(Me.RibbonStatusBar1, "RibbonStatusBar1")
        Me.RibbonStatusBar1.Name = "RibbonStatusBar1"
        Me.RibbonStatusBar1.Ribbon = Me.RibbonControl2
        '
        'RadialMenu1
        '
        Me.RadialMenu1.BorderColor = System.Drawing.Color.Blue
        Me.RadialMenu1.Glyph = My.Resources.Resources.Settings96x96
        Me.RadialMenu1.InnerRadius = 100
        Me.RadialMenu1.ItemLinks.Add(Me.BarButtonGroup15)
        Me.RadialMenu1.ItemLinks.Add(Me.BarButtonGroup16)
        Me.RadialMenu1.ItemLinks.Add(Me.BarButtonGroup17)
        Me.RadialMenu1.ItemLinks.Add(Me.BarButtonGroup19)
        Me.RadialMenu1.ItemLinks.Add(Me.BarButtonGroup20)
        Me.RadialMenu1.ItemLinks.Add(Me.BarButtonGroup21)
        Me.RadialMenu1.ItemLinks.Add(Me.ChangeFloatingObjectTextWrapTypeItem1)
        Me.RadialMenu1.ItemLinks.Add(Me.ChangeFloatingObjectAlignmentItem1)
        Me.RadialMenu1.ItemLinks.Add(Me.BarLinkContainerItem8)
        Me.RadialMenu1.ItemLinks.Add(Me.BarLinkContainerItem7)
        Me.RadialMenu1.MenuColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RadialMenu1.MenuRadius = 230
        Me.RadialMenu1.Name = "RadialMenu1"
        Me.RadialMenu1.Ribbon = Me.RibbonControl2
        Me.RadialMenu1.SubMenuHoverColor = System.Drawing.Color.DarkBlue
        '
        'SplitContainerControl3
        '
        resources.ApplyResources(Me.SplitContainerControl3, "SplitContainerControl3")
        Me.SplitContainerControl3.FixedPanel = DevExpress.XtraEditors.SplitFixedPanel.Panel2
        Me.SplitContainerControl3.Name = "SplitContainerControl3"
        '
        'SplitContainerControl3.Panel1
        '
        Me.SplitContainerControl3.Panel1.Controls.Add(Me.SqlScript)
        resources.ApplyResources(Me.SplitContainerControl3.Panel1, "SplitContainerControl3.Panel1")
        '
        'SplitContainerControl3.Panel2
        '
        Me.SplitContainerControl3.Panel2.Controls.Add(Me.SplitContainerControl4)
        Me.SplitContainerControl3.Panel2.MinSize = 200
        resources.ApplyResources(Me.SplitContainerControl3.Panel2, "SplitContainerControl3.Panel2")
        Me.SplitContainerControl3.SplitterPosition = 200
        '
        'SplitContainerControl4
        '
        resources.ApplyResources(Me.SplitContainerControl4, "SplitContainerControl4")
        Me.SplitContainerControl4.Horizontal = False
        Me.SplitContainerControl4.IsSplitterFixed = True
        Me.SplitContainerControl4.Name = "SplitContainerControl4"
        '
        'SplitContainerControl4.Panel1
        '
        Me.SplitContainerControl4.Panel1.Controls.Add(Me.ResetRunStatus)
        Me.SplitContainerControl4.Panel1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.SplitContainerControl4.Panel1, "SplitContainerControl4.Panel1")
        '
        'SplitContainerControl4.Panel2
        '
        Me.SplitContainerControl4.Panel2.Controls.Add(Me.ScriptsOnForm)
        resources.ApplyResources(Me.SplitContainerControl4.Panel2, "SplitContainerControl4.Panel2")
        Me.SplitContainerControl4.SplitterPosition = 25
        '
        'ResetRunStatus
        '
        resources.ApplyResources(Me.ResetRunStatus, "ResetRunStatus")
        Me.ResetRunStatus.Name = "ResetRunStatus"
        Me.ResetRunStatus.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'ScriptsOnForm
        '
        Me.ScriptsOnForm.ContextMenuStrip = Me.ContextChangeSnippetName
        resources.ApplyResources(Me.ScriptsOnForm, "ScriptsOnForm")
        Me.ScriptsOnForm.Name = "ScriptsOnForm"
        '
        'ContextChangeSnippetName
        '
        Me.ContextChangeSnippetName.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SnippetName, Me.ToolStripSeparator1, Me.ResetStatusToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.ContextChangeSnippetName.Name = "ContextChangeSnippetName"
        resources.ApplyResources(Me.ContextChangeSnippetName, "ContextChangeSnippetName")
        '
        'SnippetName
        '
        Me.SnippetName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SnippetName.Name = "SnippetName"
        resources.ApplyResources(Me.SnippetName, "SnippetName")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'ResetStatusToolStripMenuItem
        '
        Me.ResetStatusToolStripMenuItem.Name = "ResetStatusToolStripMenuItem"
        resources.ApplyResources(Me.ResetStatusToolStripMenuItem, "ResetStatusToolStripMenuItem")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'SplitContainerControl1
        '
        resources.ApplyResources(Me.SplitContainerControl1, "SplitContainerControl1")
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.IsSplitterFixed = True
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.RibbonControl1)
        resources.ApplyResources(Me.SplitContainerControl1.Panel1, "SplitContainerControl1.Panel1")
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.XtraTabControl1)
        resources.ApplyResources(Me.SplitContainerControl1.Panel2, "SplitContainerControl1.Panel2")
        Me.SplitContainerControl1.SplitterPosition = 124
        '
        'RibbonControl1
        '
        Me.RibbonControl1.AllowCustomization = True
        Me.RibbonControl1.AutoSaveLayoutToXml = True
        Me.RibbonControl1.AutoSizeItems = True
        Me.RibbonControl1.ExpandCollapseItem.Id = 0
        Me.RibbonControl1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl1.ExpandCollapseItem, Me.BarListItem1, Me.BarButtonItem1, Me.BarButtonItem2, Me.BarButtonItem3, Me.BarButtonItem4, Me.BarButtonItem5, Me.BarListItem2, Me.BarStaticItem1, Me.BarEditItem1, Me.ShowPermissionManager, Me.ExecuteSQL, Me.RemoveLastTab, Me.BarListItem3, Me.RemoveSelectedTab, Me.RemoveAllTabs, Me.btnPrintGrid, Me.RemoveSelectedTabPage, Me.RemoveLastTabPage, Me.RemoveAllTabPages, Me.btnPrintSelectedGrid, Me.btnOpenComposer, Me.ScriptCollection, Me.NewConnection, Me.btnAnwendung, Me.AddMark, Me.ExecuteSingleSQL, Me.AddResult, Me.AddChart, Me.ShowEnvironmentSettings, Me.BarLinkDatabases, Me.AddLog, Me.ToggleFramesOnOff, Me.AddVariableForm, Me.btnTransaction, Me.btnCommit, Me.btnRollback, Me.TransactionIsolationLevel, Me.OpenTransactionsList, Me.License, Me.BarButtonItem9, Me.DefaultSnippetFrameColor, Me.DefaultSnippetFont, Me.chkStartMinimized, Me.chkAskSnippetSave, Me.DefaultFormatSnippetText, Me.DefaultFormFont, Me.DefaultDocumentView, Me.UserSettings, Me.chkWarnExecution, Me.SetGerman, Me.SetEnglish, Me.SendSupportRequest})
        resources.ApplyResources(Me.RibbonControl1, "RibbonControl1")
        Me.RibbonControl1.MaxItemId = 129
        Me.RibbonControl1.Name = "RibbonControl1"
        Me.RibbonControl1.OptionsCustomizationForm.AllowEditBarItemPopups = True
        Me.RibbonControl1.OptionsCustomizationForm.FormIcon = CType(resources.GetObject("resource.FormIcon"), System.Drawing.Icon)
        Me.RibbonControl1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.RibbonPage1, Me.ConnectionRepository, Me.AppSettings})
        Me.RibbonControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemImageComboBox1, Me.RepositoryItemImageComboBox3, Me.RepositoryItemColorPickEdit1, Me.RepositoryItemFontEdit2, Me.RepositoryItemBorderLineStyle2, Me.RepositoryItemBorderLineWeight2, Me.RepositoryItemCheckEdit1, Me.RepositoryItemCheckEdit2, Me.RepositoryItemCheckEdit3, Me.RepositoryItemFontEdit3, Me.RepositoryItemComboBox1, Me.RepositoryItemCheckEdit4, Me.RepositoryItemImageComboBox4, Me.RepositoryItemRadioGroup1, Me.RepositoryItemRadioGroup2})
        Me.RibbonControl1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.MacOffice
        Me.RibbonControl1.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl1.StatusBar = Me.RibbonStatusBar1
        Me.RibbonControl1.ToolbarLocation = DevExpress.XtraBars.Ribbon.RibbonQuickAccessToolbarLocation.Hidden
        '
        'BarListItem1
        '
        resources.ApplyResources(Me.BarListItem1, "BarListItem1")
        Me.BarListItem1.Glyph = My.Resources.Resources.Folder2_64x64
        Me.BarListItem1.Id = 7
        Me.BarListItem1.ItemAppearance.Hovered.BackColor = CType(resources.GetObject("BarListItem1.ItemAppearance.Hovered.BackColor"), System.Drawing.Color)
    End Sub

End Class
