' Stand-in for DevExpress XtraRichEdit.UI (the RichEdit ribbon pages, page groups, categories, bars and command
' bar items, RichEditBarController): plain subclasses of the XtraBars/Ribbon stand-in types. Items get a caption
' made from their class name; they carry no editing command (the program's own handlers do the work).
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon

Namespace DevExpress.XtraRichEdit.UI

    Friend Module UiText
        ''' <summary>"ToggleFontBoldItem" gives "Toggle Font Bold".</summary>
        Function Caption(o As Object) As String
            Dim n = System.Text.RegularExpressions.Regex.Replace(o.GetType().Name, "(Item|Items|SubItem)$", "")
            Return System.Text.RegularExpressions.Regex.Replace(n, "(?<=[a-z])(?=[A-Z])", " ")
        End Function
    End Module

    ''' <summary>Links the command items of a ribbon or bar manager to a RichEditControl.</summary>
    Public Class RichEditCommandBarButtonItem : Inherits BarButtonItem
        Public Sub New()
            Caption = UiText.Caption(Me)
        End Sub
    End Class
    Public Class RichEditCommandBarCheckItem : Inherits BarCheckItem
        Public Sub New()
            Caption = UiText.Caption(Me)
        End Sub
    End Class
    Public Class RichEditCommandBarSubItem : Inherits BarSubItem
        Public Sub New()
            Caption = UiText.Caption(Me)
        End Sub
    End Class
    Public Class RichEditCommandBarEditItem : Inherits BarEditItem
        Public Sub New()
            Caption = UiText.Caption(Me)
        End Sub
    End Class
    Public Class RichEditCommandGalleryBarItem : Inherits RibbonGalleryBarItem
        Public Sub New()
            Caption = UiText.Caption(Me)
        End Sub
    End Class

    ''' <summary>Links the command items of a ribbon or bar manager to a RichEditControl.</summary>
    Public Class RichEditBarController
        Inherits System.ComponentModel.Component
        Public Property Control As RichEditControl
        Public ReadOnly Property BarItems As New List(Of BarItem)
    End Class

    Public Class AddSpacingAfterParagraphItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class AddSpacingBeforeParagraphItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class ChangeFloatingObjectFillColorItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class ChangeFloatingObjectOutlineColorItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class ChangeFontBackColorItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class ChangeFontColorItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class ChangePageColorItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class ChangeParagraphBackColorItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class ChangeRangeEditingPermissionsItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class ChangeSectionPaperKindItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class ChangeTableBorderColorItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class ChangeTableCellsShadingItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class CheckSpellingItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class ClearFormattingItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class ClosePageHeaderFooterItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class CopyItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class CutItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class DecreaseIndentItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class DeleteTableColumnsItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class DeleteTableItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class DeleteTableRowsItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class EditPageFooterItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class EditPageHeaderItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class FileNewItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class FileOpenItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class FileSaveAsItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class FileSaveItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class FindItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class FloatingObjectBringForwardItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class FloatingObjectBringInFrontOfTextItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class FloatingObjectBringToFrontItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class FloatingObjectSendBackwardItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class FloatingObjectSendBehindTextItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class FloatingObjectSendToBackItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class FontSizeDecreaseItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class FontSizeIncreaseItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class GoToNextHeaderFooterItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class GoToPageFooterItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class GoToPageHeaderItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class GoToPreviousHeaderFooterItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class IncreaseIndentItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class InsertBookmarkItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class InsertColumnBreakItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class InsertEquationsCaptionItems : Inherits RichEditCommandBarButtonItem : End Class
    Public Class InsertFiguresCaptionItems : Inherits RichEditCommandBarButtonItem : End Class
    Public Class InsertFloatingPictureItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class InsertHyperlinkItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class InsertMergeFieldItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class InsertPageBreakItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class InsertPageCountItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class InsertPageNumberItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class InsertPictureItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class InsertSectionBreakEvenPageItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class InsertSectionBreakNextPageItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class InsertSectionBreakOddPageItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class InsertSymbolItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class InsertTableColumnToLeftItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class InsertTableColumnToRightItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class InsertTableItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class InsertTableOfContentsItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class InsertTableOfEquationsItems : Inherits RichEditCommandBarButtonItem : End Class
    Public Class InsertTableOfFiguresItems : Inherits RichEditCommandBarButtonItem : End Class
    Public Class InsertTableOfTablesItems : Inherits RichEditCommandBarButtonItem : End Class
    Public Class InsertTableRowAboveItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class InsertTableRowBelowItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class InsertTablesCaptionItems : Inherits RichEditCommandBarButtonItem : End Class
    Public Class InsertTextBoxItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class MakeTextLowerCaseItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class MakeTextUpperCaseItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class MergeTableCellsItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class PasteItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class PasteSpecialItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class PrintPreviewItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class ProtectDocumentItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class RedoItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class RemoveSpacingAfterParagraphItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class RemoveSpacingBeforeParagraphItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class ReplaceItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class ResetTableCellsAllBordersItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SelectTableCellItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SelectTableColumnItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SelectTableItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SelectTableRowItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SetDoubleParagraphSpacingItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SetFloatingObjectBehindTextWrapTypeItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SetFloatingObjectBottomCenterAlignmentItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SetFloatingObjectBottomLeftAlignmentItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SetFloatingObjectBottomRightAlignmentItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SetFloatingObjectInFrontOfTextWrapTypeItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SetFloatingObjectMiddleCenterAlignmentItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SetFloatingObjectMiddleLeftAlignmentItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SetFloatingObjectMiddleRightAlignmentItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SetFloatingObjectSquareTextWrapTypeItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SetFloatingObjectThroughTextWrapTypeItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SetFloatingObjectTightTextWrapTypeItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SetFloatingObjectTopAndBottomTextWrapTypeItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SetFloatingObjectTopCenterAlignmentItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SetFloatingObjectTopLeftAlignmentItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SetFloatingObjectTopRightAlignmentItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SetLandscapePageOrientationItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SetModerateSectionPageMarginsItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SetNarrowSectionPageMarginsItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SetNormalSectionPageMarginsItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SetPortraitPageOrientationItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SetSectionLineNumberingContinuousItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SetSectionLineNumberingNoneItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SetSectionLineNumberingRestartNewPageItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SetSectionLineNumberingRestartNewSectionItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SetSectionOneColumnItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SetSectionThreeColumnsItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SetSectionTwoColumnsItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SetSesquialteralParagraphSpacingItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SetSingleParagraphSpacingItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SetWideSectionPageMarginsItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class ShowAllFieldCodesItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class ShowAllFieldResultsItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class ShowColumnsSetupFormItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class ShowDeleteTableCellsFormItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class ShowEditStyleFormItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class ShowFontFormItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class ShowLineNumberingFormItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class ShowLineSpacingFormItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class ShowPageMarginsSetupFormItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class ShowParagraphFormItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class ShowSplitTableCellsForm : Inherits RichEditCommandBarButtonItem : End Class
    Public Class ShowTableOptionsFormItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class ShowTablePropertiesFormItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SplitTableItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class UndoItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class UnprotectDocumentItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class UpdateTableOfContentsItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class ZoomInItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class ZoomOutItem : Inherits RichEditCommandBarButtonItem : End Class
    Public Class SwitchToDraftViewItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class SwitchToPrintLayoutViewItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class SwitchToSimpleViewItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleBulletedListItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleDifferentFirstPageItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleDifferentOddAndEvenPagesItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleFontBoldItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleFontDoubleStrikeoutItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleFontDoubleUnderlineItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleFontItalicItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleFontStrikeoutItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleFontSubscriptItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleFontSuperscriptItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleFontUnderlineItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleLinkToPreviousItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleMultiLevelListItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleNumberingListItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleParagraphAlignmentCenterItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleParagraphAlignmentJustifyItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleParagraphAlignmentLeftItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleParagraphAlignmentRightItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleParagraphSuppressLineNumbersItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleShowHorizontalRulerItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleShowTableGridLinesItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleShowVerticalRulerItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleShowWhitespaceItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleTableAutoFitContentsItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleTableAutoFitWindowItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleTableCellsAllBordersItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleTableCellsBottomBorderItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleTableCellsBottomCenterAlignmentItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleTableCellsBottomLeftAlignmentItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleTableCellsBottomRightAlignmentItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleTableCellsInsideBorderItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleTableCellsInsideHorizontalBorderItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleTableCellsInsideVerticalBorderItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleTableCellsLeftBorderItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleTableCellsMiddleCenterAlignmentItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleTableCellsMiddleLeftAlignmentItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleTableCellsMiddleRightAlignmentItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleTableCellsOutsideBorderItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleTableCellsRightBorderItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleTableCellsTopBorderItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleTableCellsTopCenterAlignmentItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleTableCellsTopLeftAlignmentItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleTableCellsTopRightAlignmentItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleTableFixedColumnWidthItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleTextCaseItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class ToggleViewMergedDataItem : Inherits RichEditCommandBarCheckItem : End Class
    Public Class AddParagraphsToTableOfContentItem : Inherits RichEditCommandBarSubItem : End Class
    Public Class ChangeFloatingObjectAlignmentItem : Inherits RichEditCommandBarSubItem : End Class
    Public Class ChangeFloatingObjectTextWrapTypeItem : Inherits RichEditCommandBarSubItem : End Class
    Public Class ChangeParagraphLineSpacingItem : Inherits RichEditCommandBarSubItem : End Class
    Public Class ChangeSectionColumnsItem : Inherits RichEditCommandBarSubItem : End Class
    Public Class ChangeSectionLineNumberingItem : Inherits RichEditCommandBarSubItem : End Class
    Public Class ChangeSectionPageMarginsItem : Inherits RichEditCommandBarSubItem : End Class
    Public Class ChangeSectionPageOrientationItem : Inherits RichEditCommandBarSubItem : End Class
    Public Class ChangeTableBordersItem : Inherits RichEditCommandBarSubItem : End Class
    Public Class ChangeTextCaseItem : Inherits RichEditCommandBarSubItem : End Class
    Public Class DeleteTableElementsItem : Inherits RichEditCommandBarSubItem : End Class
    Public Class FloatingObjectBringForwardSubItem : Inherits RichEditCommandBarSubItem : End Class
    Public Class FloatingObjectSendBackwardSubItem : Inherits RichEditCommandBarSubItem : End Class
    Public Class InsertBreakItem : Inherits RichEditCommandBarSubItem : End Class
    Public Class InsertCaptionPlaceholderItem : Inherits RichEditCommandBarSubItem : End Class
    Public Class InsertTableOfFiguresPlaceholderItem : Inherits RichEditCommandBarSubItem : End Class
    Public Class SelectTableElementsItem : Inherits RichEditCommandBarSubItem : End Class
    Public Class ToggleTableAutoFitItem : Inherits RichEditCommandBarSubItem : End Class
    Public Class ChangeFloatingObjectOutlineWeightItem : Inherits RichEditCommandBarEditItem : End Class
    Public Class ChangeFontNameItem : Inherits RichEditCommandBarEditItem : End Class
    Public Class ChangeFontSizeItem : Inherits RichEditCommandBarEditItem : End Class
    Public Class ChangeStyleItem : Inherits RichEditCommandBarEditItem : End Class
    Public Class ChangeTableBorderLineStyleItem : Inherits RichEditCommandBarEditItem : End Class
    Public Class ChangeTableBorderLineWeightItem : Inherits RichEditCommandBarEditItem : End Class
    Public Class GalleryChangeStyleItem : Inherits RichEditCommandGalleryBarItem : End Class
    Public Class SetParagraphHeadingLevelItem : Inherits RichEditCommandBarButtonItem
        Public Property OutlineLevel As Integer
    End Class
    Public Class ClipboardBar : Inherits Bar : Public Property Control As RichEditControl : End Class
    Public Class DocumentViewsBar : Inherits Bar : Public Property Control As RichEditControl : End Class
    Public Class EditingBar : Inherits Bar : Public Property Control As RichEditControl : End Class
    Public Class FontBar : Inherits Bar : Public Property Control As RichEditControl : End Class
    Public Class PageBackgroundBar : Inherits Bar : Public Property Control As RichEditControl : End Class
    Public Class PageSetupBar : Inherits Bar : Public Property Control As RichEditControl : End Class
    Public Class ParagraphBar : Inherits Bar : Public Property Control As RichEditControl : End Class
    Public Class ShowBar : Inherits Bar : Public Property Control As RichEditControl : End Class
    Public Class StylesBar : Inherits Bar : Public Property Control As RichEditControl : End Class
    Public Class ZoomBar : Inherits Bar : Public Property Control As RichEditControl : End Class
    Public Class FileRibbonPage : Inherits RibbonPage : End Class
    Public Class FloatingPictureToolsFormatPage : Inherits RibbonPage : End Class
    Public Class HeaderFooterToolsDesignRibbonPage : Inherits RibbonPage : End Class
    Public Class HomeRibbonPage : Inherits RibbonPage : End Class
    Public Class InsertRibbonPage : Inherits RibbonPage : End Class
    Public Class MailingsRibbonPage : Inherits RibbonPage : End Class
    Public Class PageLayoutRibbonPage : Inherits RibbonPage : End Class
    Public Class ReferencesRibbonPage : Inherits RibbonPage : End Class
    Public Class ReviewRibbonPage : Inherits RibbonPage : End Class
    Public Class TableDesignRibbonPage : Inherits RibbonPage : End Class
    Public Class TableLayoutRibbonPage : Inherits RibbonPage : End Class
    Public Class ViewRibbonPage : Inherits RibbonPage : End Class
    Public Class CaptionsRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class ClipboardRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class CommonRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class DocumentProofingRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class DocumentProtectionRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class DocumentViewsRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class EditingRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class FloatingPictureToolsArrangePageGroup : Inherits RibbonPageGroup : End Class
    Public Class FloatingPictureToolsShapeStylesPageGroup : Inherits RibbonPageGroup : End Class
    Public Class FontRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class HeaderFooterRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class HeaderFooterToolsDesignCloseRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class HeaderFooterToolsDesignNavigationRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class HeaderFooterToolsDesignOptionsRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class IllustrationsRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class LinksRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class MailMergeRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class PageBackgroundRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class PageSetupRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class PagesRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class ParagraphRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class ShowRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class StylesRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class SymbolsRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class TableAlignmentRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class TableCellSizeRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class TableDrawBordersRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class TableMergeRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class TableOfContentsRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class TableRowsAndColumnsRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class TableStylesRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class TableTableRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class TablesRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class TextRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class ZoomRibbonPageGroup : Inherits RibbonPageGroup : End Class
    Public Class FloatingPictureToolsRibbonPageCategory : Inherits RibbonPageCategory : Public Property Control As RichEditControl : End Class
    Public Class HeaderFooterToolsRibbonPageCategory : Inherits RibbonPageCategory : Public Property Control As RichEditControl : End Class
    Public Class TableToolsRibbonPageCategory : Inherits RibbonPageCategory : Public Property Control As RichEditControl : End Class
End Namespace
