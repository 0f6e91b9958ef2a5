' Stand-in for DevExpress XtraRichEdit.UI (the RichEdit ribbon pages, page groups, categories, bars and command
' bar items, RichEditBarController): plain subclasses of the XtraBars/Ribbon stand-in types. Items get a caption
' made from their class name; they carry no editing command (the program's own handlers do the work), except
' File New and File Open, which work on the control linked by the RichEditBarController.

Namespace DevExpress.XtraRichEdit.UI

    Friend Module UiText
        ''' <summary>"ToggleFontBoldItem" gives "Toggle Font Bold".</summary>
        Function Caption(o As Object) As String
            ' Captions here are built from the class name; the library's items take their captions
            ' from its localized command strings instead, so ToggleFontBoldItem shows "Bold" there
            ' rather than "Toggle Font Bold".
            Dim n = System.Text.RegularExpressions.Regex.Replace(o.GetType().Name, "(Item|Items|SubItem)$", "")
            Return System.Text.RegularExpressions.Regex.Replace(n, "(?<=[a-z])(?=[A-Z])", " ")
        End Function
    End Module

    ''' <summary>Bases of the command items: the caption comes from the class name.</summary>
    Public Class UiButtonItem : Inherits BarButtonItem
        Friend Editor As RichEditControl ' set by the RichEditBarController
        Public Sub New()
            Caption = UiText.Caption(Me)
        End Sub
    End Class
    Public Class UiCheckItem : Inherits BarCheckItem
        Public Sub New()
            Caption = UiText.Caption(Me)
        End Sub
    End Class
    Public Class UiSubItem : Inherits BarSubItem
        Public Sub New()
            Caption = UiText.Caption(Me)
        End Sub
    End Class
    Public Class UiEditItem : Inherits BarEditItem
        Public Sub New()
            Caption = UiText.Caption(Me)
        End Sub
    End Class
    Public Class UiGalleryItem : Inherits RibbonGalleryBarItem
        Public Sub New()
            Caption = UiText.Caption(Me)
        End Sub
    End Class

    ''' <summary>Links the command items of a ribbon or bar manager to a RichEditControl.</summary>
    Public Class RichEditBarController
        Inherits System.ComponentModel.Component
        Implements System.ComponentModel.ISupportInitialize
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            ' Only button items get linked to the control here. Check, sub, edit and gallery items
            ' stay unlinked, while the library's controller binds every item in BarItems to the
            ' control. Setting Control after EndInit does not relink anything in this stub.
            For Each i In BarItems.OfType(Of UiButtonItem)()
                i.Editor = Control
            Next
        End Sub
        Public Property Control As RichEditControl
        Public ReadOnly Property BarItems As New List(Of BarItem)
    End Class

    ''' <summary>
    ''' Items declared with empty bodies run no editing command when clicked; only the base OnClick
    ''' runs. The library's items execute the command their name stands for, such as copy, undo or
    ''' inserting a table.
    ''' </summary>
    Public Class AddSpacingAfterParagraphItem : Inherits UiButtonItem : End Class
    Public Class AddSpacingBeforeParagraphItem : Inherits UiButtonItem : End Class
    Public Class ChangeFloatingObjectFillColorItem : Inherits UiButtonItem : End Class
    Public Class ChangeFloatingObjectOutlineColorItem : Inherits UiButtonItem : End Class
    Public Class ChangeFontBackColorItem : Inherits UiButtonItem : End Class
    Public Class ChangeFontColorItem : Inherits UiButtonItem : End Class
    Public Class ChangePageColorItem : Inherits UiButtonItem : End Class
    Public Class ChangeParagraphBackColorItem : Inherits UiButtonItem : End Class
    Public Class ChangeRangeEditingPermissionsItem : Inherits UiButtonItem : End Class
    Public Class ChangeSectionPaperKindItem : Inherits UiButtonItem : End Class
    Public Class ChangeTableBorderColorItem : Inherits UiButtonItem : End Class
    Public Class ChangeTableCellsShadingItem : Inherits UiButtonItem : End Class
    Public Class CheckSpellingItem : Inherits UiButtonItem : End Class
    Public Class ClearFormattingItem : Inherits UiButtonItem : End Class
    Public Class ClosePageHeaderFooterItem : Inherits UiButtonItem : End Class
    Public Class CopyItem : Inherits UiButtonItem : End Class
    Public Class CutItem : Inherits UiButtonItem : End Class
    Public Class DecreaseIndentItem : Inherits UiButtonItem : End Class
    Public Class DeleteTableColumnsItem : Inherits UiButtonItem : End Class
    Public Class DeleteTableItem : Inherits UiButtonItem : End Class
    Public Class DeleteTableRowsItem : Inherits UiButtonItem : End Class
    Public Class EditPageFooterItem : Inherits UiButtonItem : End Class
    Public Class EditPageHeaderItem : Inherits UiButtonItem : End Class
    ''' <summary>Empties the linked control's document.</summary>
    Public Class FileNewItem : Inherits UiButtonItem
        Protected Overrides Sub OnClick(link As BarItemLink)
            ' This stub only clears the control's text, with no prompt to save a modified
            ' document. The library's new-document command asks before discarding unsaved changes.
            If Editor IsNot Nothing Then Editor.ResetText()
            MyBase.OnClick(link)
        End Sub
    End Class
    ''' <summary>Loads an RTF or text file chosen in an open-file dialog into the linked control.</summary>
    Public Class FileOpenItem : Inherits UiButtonItem
        Protected Overrides Sub OnClick(link As BarItemLink)
            If Editor IsNot Nothing Then
                ' The dialog here offers only RTF and plain text, and picks the format from the
                ' .txt extension alone. The library's open command lists every format the control
                ' can load, such as DOCX, DOC and HTML. With no linked control, nothing is shown.
                Using d As New OpenFileDialog With {.Filter = "Rich Text Format (*.rtf)|*.rtf|Text Files (*.txt)|*.txt"}
                    If d.ShowDialog() = DialogResult.OK Then Editor.LoadDocument(d.FileName, If(d.FileName.EndsWith(".txt", StringComparison.OrdinalIgnoreCase), DocumentFormat.PlainText, DocumentFormat.Rtf))
                End Using
            End If
            MyBase.OnClick(link)
        End Sub
    End Class
    Public Class FileSaveAsItem : Inherits UiButtonItem : End Class
    Public Class FileSaveItem : Inherits UiButtonItem : End Class
    Public Class FindItem : Inherits UiButtonItem : End Class
    Public Class FloatingObjectBringForwardItem : Inherits UiButtonItem : End Class
    Public Class FloatingObjectBringInFrontOfTextItem : Inherits UiButtonItem : End Class
    Public Class FloatingObjectBringToFrontItem : Inherits UiButtonItem : End Class
    Public Class FloatingObjectSendBackwardItem : Inherits UiButtonItem : End Class
    Public Class FloatingObjectSendBehindTextItem : Inherits UiButtonItem : End Class
    Public Class FloatingObjectSendToBackItem : Inherits UiButtonItem : End Class
    Public Class FontSizeDecreaseItem : Inherits UiButtonItem : End Class
    Public Class FontSizeIncreaseItem : Inherits UiButtonItem : End Class
    Public Class GoToNextHeaderFooterItem : Inherits UiButtonItem : End Class
    Public Class GoToPageFooterItem : Inherits UiButtonItem : End Class
    Public Class GoToPageHeaderItem : Inherits UiButtonItem : End Class
    Public Class GoToPreviousHeaderFooterItem : Inherits UiButtonItem : End Class
    Public Class IncreaseIndentItem : Inherits UiButtonItem : End Class
    Public Class InsertBookmarkItem : Inherits UiButtonItem : End Class
    Public Class InsertColumnBreakItem : Inherits UiButtonItem : End Class
    Public Class InsertEquationsCaptionItems : Inherits UiButtonItem : End Class
    Public Class InsertFiguresCaptionItems : Inherits UiButtonItem : End Class
    Public Class InsertFloatingPictureItem : Inherits UiButtonItem : End Class
    Public Class InsertHyperlinkItem : Inherits UiButtonItem : End Class
    Public Class InsertMergeFieldItem : Inherits UiButtonItem : End Class
    Public Class InsertPageBreakItem : Inherits UiButtonItem : End Class
    Public Class InsertPageCountItem : Inherits UiButtonItem : End Class
    Public Class InsertPageNumberItem : Inherits UiButtonItem : End Class
    Public Class InsertPictureItem : Inherits UiButtonItem : End Class
    Public Class InsertSectionBreakEvenPageItem : Inherits UiButtonItem : End Class
    Public Class InsertSectionBreakNextPageItem : Inherits UiButtonItem : End Class
    Public Class InsertSectionBreakOddPageItem : Inherits UiButtonItem : End Class
    Public Class InsertSymbolItem : Inherits UiButtonItem : End Class
    Public Class InsertTableColumnToLeftItem : Inherits UiButtonItem : End Class
    Public Class InsertTableColumnToRightItem : Inherits UiButtonItem : End Class
    Public Class InsertTableItem : Inherits UiButtonItem : End Class
    Public Class InsertTableOfContentsItem : Inherits UiButtonItem : End Class
    Public Class InsertTableOfEquationsItems : Inherits UiButtonItem : End Class
    Public Class InsertTableOfFiguresItems : Inherits UiButtonItem : End Class
    Public Class InsertTableOfTablesItems : Inherits UiButtonItem : End Class
    Public Class InsertTableRowAboveItem : Inherits UiButtonItem : End Class
    Public Class InsertTableRowBelowItem : Inherits UiButtonItem : End Class
    Public Class InsertTablesCaptionItems : Inherits UiButtonItem : End Class
    Public Class InsertTextBoxItem : Inherits UiButtonItem : End Class
    Public Class MakeTextLowerCaseItem : Inherits UiButtonItem : End Class
    Public Class MakeTextUpperCaseItem : Inherits UiButtonItem : End Class
    Public Class MergeTableCellsItem : Inherits UiButtonItem : End Class
    Public Class PasteItem : Inherits UiButtonItem : End Class
    Public Class PasteSpecialItem : Inherits UiButtonItem : End Class
    Public Class PrintPreviewItem : Inherits UiButtonItem : End Class
    Public Class ProtectDocumentItem : Inherits UiButtonItem : End Class
    Public Class RedoItem : Inherits UiButtonItem : End Class
    Public Class RemoveSpacingAfterParagraphItem : Inherits UiButtonItem : End Class
    Public Class RemoveSpacingBeforeParagraphItem : Inherits UiButtonItem : End Class
    Public Class ReplaceItem : Inherits UiButtonItem : End Class
    Public Class ResetTableCellsAllBordersItem : Inherits UiButtonItem : End Class
    Public Class SelectTableCellItem : Inherits UiButtonItem : End Class
    Public Class SelectTableColumnItem : Inherits UiButtonItem : End Class
    Public Class SelectTableItem : Inherits UiButtonItem : End Class
    Public Class SelectTableRowItem : Inherits UiButtonItem : End Class
    Public Class SetDoubleParagraphSpacingItem : Inherits UiButtonItem : End Class
    Public Class SetFloatingObjectBehindTextWrapTypeItem : Inherits UiButtonItem : End Class
    Public Class SetFloatingObjectBottomCenterAlignmentItem : Inherits UiButtonItem : End Class
    Public Class SetFloatingObjectBottomLeftAlignmentItem : Inherits UiButtonItem : End Class
    Public Class SetFloatingObjectBottomRightAlignmentItem : Inherits UiButtonItem : End Class
    Public Class SetFloatingObjectInFrontOfTextWrapTypeItem : Inherits UiButtonItem : End Class
    Public Class SetFloatingObjectMiddleCenterAlignmentItem : Inherits UiButtonItem : End Class
    Public Class SetFloatingObjectMiddleLeftAlignmentItem : Inherits UiButtonItem : End Class
    Public Class SetFloatingObjectMiddleRightAlignmentItem : Inherits UiButtonItem : End Class
    Public Class SetFloatingObjectSquareTextWrapTypeItem : Inherits UiButtonItem : End Class
    Public Class SetFloatingObjectThroughTextWrapTypeItem : Inherits UiButtonItem : End Class
    Public Class SetFloatingObjectTightTextWrapTypeItem : Inherits UiButtonItem : End Class
    Public Class SetFloatingObjectTopAndBottomTextWrapTypeItem : Inherits UiButtonItem : End Class
    Public Class SetFloatingObjectTopCenterAlignmentItem : Inherits UiButtonItem : End Class
    Public Class SetFloatingObjectTopLeftAlignmentItem : Inherits UiButtonItem : End Class
    Public Class SetFloatingObjectTopRightAlignmentItem : Inherits UiButtonItem : End Class
    Public Class SetLandscapePageOrientationItem : Inherits UiButtonItem : End Class
    Public Class SetModerateSectionPageMarginsItem : Inherits UiButtonItem : End Class
    Public Class SetNarrowSectionPageMarginsItem : Inherits UiButtonItem : End Class
    Public Class SetNormalSectionPageMarginsItem : Inherits UiButtonItem : End Class
    Public Class SetPortraitPageOrientationItem : Inherits UiButtonItem : End Class
    Public Class SetSectionLineNumberingContinuousItem : Inherits UiButtonItem : End Class
    Public Class SetSectionLineNumberingNoneItem : Inherits UiButtonItem : End Class
    Public Class SetSectionLineNumberingRestartNewPageItem : Inherits UiButtonItem : End Class
    Public Class SetSectionLineNumberingRestartNewSectionItem : Inherits UiButtonItem : End Class
    Public Class SetSectionOneColumnItem : Inherits UiButtonItem : End Class
    Public Class SetSectionThreeColumnsItem : Inherits UiButtonItem : End Class
    Public Class SetSectionTwoColumnsItem : Inherits UiButtonItem : End Class
    Public Class SetSesquialteralParagraphSpacingItem : Inherits UiButtonItem : End Class
    Public Class SetSingleParagraphSpacingItem : Inherits UiButtonItem : End Class
    Public Class SetWideSectionPageMarginsItem : Inherits UiButtonItem : End Class
    Public Class ShowAllFieldCodesItem : Inherits UiButtonItem : End Class
    Public Class ShowAllFieldResultsItem : Inherits UiButtonItem : End Class
    Public Class ShowColumnsSetupFormItem : Inherits UiButtonItem : End Class
    Public Class ShowDeleteTableCellsFormItem : Inherits UiButtonItem : End Class
    Public Class ShowEditStyleFormItem : Inherits UiButtonItem : End Class
    Public Class ShowFontFormItem : Inherits UiButtonItem : End Class
    Public Class ShowLineNumberingFormItem : Inherits UiButtonItem : End Class
    Public Class ShowLineSpacingFormItem : Inherits UiButtonItem : End Class
    Public Class ShowPageMarginsSetupFormItem : Inherits UiButtonItem : End Class
    Public Class ShowParagraphFormItem : Inherits UiButtonItem : End Class
    Public Class ShowSplitTableCellsForm : Inherits UiButtonItem : End Class
    Public Class ShowTableOptionsFormItem : Inherits UiButtonItem : End Class
    Public Class ShowTablePropertiesFormItem : Inherits UiButtonItem : End Class
    Public Class SplitTableItem : Inherits UiButtonItem : End Class
    Public Class UndoItem : Inherits UiButtonItem : End Class
    Public Class UnprotectDocumentItem : Inherits UiButtonItem : End Class
    Public Class UpdateTableOfContentsItem : Inherits UiButtonItem : End Class
    Public Class ZoomInItem : Inherits UiButtonItem : End Class
    Public Class ZoomOutItem : Inherits UiButtonItem : End Class
    Public Class SwitchToDraftViewItem : Inherits UiCheckItem : End Class
    Public Class SwitchToPrintLayoutViewItem : Inherits UiCheckItem : End Class
    Public Class SwitchToSimpleViewItem : Inherits UiCheckItem : End Class
    Public Class ToggleBulletedListItem : Inherits UiCheckItem : End Class
    Public Class ToggleDifferentFirstPageItem : Inherits UiCheckItem : End Class
    Public Class ToggleDifferentOddAndEvenPagesItem : Inherits UiCheckItem : End Class
    Public Class ToggleFontBoldItem : Inherits UiCheckItem : End Class
    Public Class ToggleFontDoubleStrikeoutItem : Inherits UiCheckItem : End Class
    Public Class ToggleFontDoubleUnderlineItem : Inherits UiCheckItem : End Class
    Public Class ToggleFontItalicItem : Inherits UiCheckItem : End Class
    Public Class ToggleFontStrikeoutItem : Inherits UiCheckItem : End Class
    Public Class ToggleFontSubscriptItem : Inherits UiCheckItem : End Class
    Public Class ToggleFontSuperscriptItem : Inherits UiCheckItem : End Class
    Public Class ToggleFontUnderlineItem : Inherits UiCheckItem : End Class
    Public Class ToggleLinkToPreviousItem : Inherits UiCheckItem : End Class
    Public Class ToggleMultiLevelListItem : Inherits UiCheckItem : End Class
    Public Class ToggleNumberingListItem : Inherits UiCheckItem : End Class
    Public Class ToggleParagraphAlignmentCenterItem : Inherits UiCheckItem : End Class
    Public Class ToggleParagraphAlignmentJustifyItem : Inherits UiCheckItem : End Class
    Public Class ToggleParagraphAlignmentLeftItem : Inherits UiCheckItem : End Class
    Public Class ToggleParagraphAlignmentRightItem : Inherits UiCheckItem : End Class
    Public Class ToggleParagraphSuppressLineNumbersItem : Inherits UiCheckItem : End Class
    Public Class ToggleShowHorizontalRulerItem : Inherits UiCheckItem : End Class
    Public Class ToggleShowTableGridLinesItem : Inherits UiCheckItem : End Class
    Public Class ToggleShowVerticalRulerItem : Inherits UiCheckItem : End Class
    Public Class ToggleShowWhitespaceItem : Inherits UiCheckItem : End Class
    Public Class ToggleTableAutoFitContentsItem : Inherits UiCheckItem : End Class
    Public Class ToggleTableAutoFitWindowItem : Inherits UiCheckItem : End Class
    Public Class ToggleTableCellsAllBordersItem : Inherits UiCheckItem : End Class
    Public Class ToggleTableCellsBottomBorderItem : Inherits UiCheckItem : End Class
    Public Class ToggleTableCellsBottomCenterAlignmentItem : Inherits UiCheckItem : End Class
    Public Class ToggleTableCellsBottomLeftAlignmentItem : Inherits UiCheckItem : End Class
    Public Class ToggleTableCellsBottomRightAlignmentItem : Inherits UiCheckItem : End Class
    Public Class ToggleTableCellsInsideBorderItem : Inherits UiCheckItem : End Class
    Public Class ToggleTableCellsInsideHorizontalBorderItem : Inherits UiCheckItem : End Class
    Public Class ToggleTableCellsInsideVerticalBorderItem : Inherits UiCheckItem : End Class
    Public Class ToggleTableCellsLeftBorderItem : Inherits UiCheckItem : End Class
    Public Class ToggleTableCellsMiddleCenterAlignmentItem : Inherits UiCheckItem : End Class
    Public Class ToggleTableCellsMiddleLeftAlignmentItem : Inherits UiCheckItem : End Class
    Public Class ToggleTableCellsMiddleRightAlignmentItem : Inherits UiCheckItem : End Class
    Public Class ToggleTableCellsOutsideBorderItem : Inherits UiCheckItem : End Class
    Public Class ToggleTableCellsRightBorderItem : Inherits UiCheckItem : End Class
    Public Class ToggleTableCellsTopBorderItem : Inherits UiCheckItem : End Class
    Public Class ToggleTableCellsTopCenterAlignmentItem : Inherits UiCheckItem : End Class
    Public Class ToggleTableCellsTopLeftAlignmentItem : Inherits UiCheckItem : End Class
    Public Class ToggleTableCellsTopRightAlignmentItem : Inherits UiCheckItem : End Class
    Public Class ToggleTableFixedColumnWidthItem : Inherits UiCheckItem : End Class
    Public Class ToggleTextCaseItem : Inherits UiCheckItem : End Class
    Public Class ToggleViewMergedDataItem : Inherits UiCheckItem : End Class
    Public Class AddParagraphsToTableOfContentItem : Inherits UiSubItem : End Class
    Public Class ChangeFloatingObjectAlignmentItem : Inherits UiSubItem : End Class
    Public Class ChangeFloatingObjectTextWrapTypeItem : Inherits UiSubItem : End Class
    Public Class ChangeParagraphLineSpacingItem : Inherits UiSubItem : End Class
    Public Class ChangeSectionColumnsItem : Inherits UiSubItem : End Class
    Public Class ChangeSectionLineNumberingItem : Inherits UiSubItem : End Class
    Public Class ChangeSectionPageMarginsItem : Inherits UiSubItem : End Class
    Public Class ChangeSectionPageOrientationItem : Inherits UiSubItem : End Class
    Public Class ChangeTableBordersItem : Inherits UiSubItem : End Class
    Public Class ChangeTextCaseItem : Inherits UiSubItem : End Class
    Public Class DeleteTableElementsItem : Inherits UiSubItem : End Class
    Public Class FloatingObjectBringForwardSubItem : Inherits UiSubItem : End Class
    Public Class FloatingObjectSendBackwardSubItem : Inherits UiSubItem : End Class
    Public Class InsertBreakItem : Inherits UiSubItem : End Class
    Public Class InsertCaptionPlaceholderItem : Inherits UiSubItem : End Class
    Public Class InsertTableOfFiguresPlaceholderItem : Inherits UiSubItem : End Class
    Public Class SelectTableElementsItem : Inherits UiSubItem : End Class
    Public Class ToggleTableAutoFitItem : Inherits UiSubItem : End Class
    Public Class ChangeFloatingObjectOutlineWeightItem : Inherits UiEditItem : End Class
    Public Class ChangeFontNameItem : Inherits UiEditItem : End Class
    Public Class ChangeFontSizeItem : Inherits UiEditItem : End Class
    Public Class ChangeStyleItem : Inherits UiEditItem : End Class
    Public Class ChangeTableBorderLineStyleItem : Inherits UiEditItem : End Class
    Public Class ChangeTableBorderLineWeightItem : Inherits UiEditItem : End Class
    Public Class GalleryChangeStyleItem : Inherits UiGalleryItem : End Class
    Public Class SetParagraphHeadingLevelItem : Inherits UiButtonItem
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
