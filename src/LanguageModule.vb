''' <summary>
''' Sets the visible text of MainForm's ribbon pages, page groups, buttons and settings items to the
''' chosen language. Each label is fetched from one shared ApplicationData instance by calling
''' GetText with the language and a numeric text id. Initialize sets each label once in ribbon order
''' and then rebuilds the entries of BarListItem1. Calling Initialize again with the other Language
''' value replaces the same set of labels, and the list is cleared before it is refilled, so a
''' second call does not double it.
''' </summary>
Module LanguageModule
    ''' <summary>
    ''' The one lookup source for this module. It is created when the module is first used and is
    ''' then shared by every call to Initialize, so a language switch reuses it rather than
    ''' constructing it again. Initialize makes well over a hundred GetText calls against this
    ''' single instance.
    ''' </summary>
    Private AppDatabase As New ApplicationData

#Region "Language"
#Region "ENums"
    ''' <summary>
    ''' The members have explicit numbers, so German always passes 0 and English always passes 1 to
    ''' GetText. Reordering the members or adding one in between leaves these values unchanged.
    ''' </summary>
    Public Enum Language
        German = 0
        English = 1
    End Enum

#End Region

    ''' <summary>
    ''' The parameter has the same name as the enum, so its type has to be written as
    ''' LanguageModule.Language. Inside the method, Language always means the parameter value. It is
    ''' handed unchanged to every GetText call. Each label is set in its own statement, so adding a
    ''' control means adding one line with the id of its text. The ids are not contiguous: 2, 23 to
    ''' 42, 76, 135 and 185 to 199 are not requested anywhere here.
    ''' </summary>
    Public Sub Initialize(Language As LanguageModule.Language)
        ' MainForm used without an instance is Visual Basic's default form instance. The labels
        ' change on that instance only, and a separately constructed copy of the form keeps its
        ' designer text.
        With MainForm
            .btnAnwendung.Caption = AppDatabase.GetText(Language, 1)
            ' This item gets its caption from id 3. Its list entries are filled separately at the
            ' end of the method, from ids 200 to 205.
            .BarListItem1.Caption = AppDatabase.GetText(Language, 3)
            .NewConnection.Caption = AppDatabase.GetText(Language, 4)
            .BarLinkDatabases.Caption = AppDatabase.GetText(Language, 5)
            .ExecuteSQL.Caption = AppDatabase.GetText(Language, 6)
            .ExecuteSingleSQL.Caption = AppDatabase.GetText(Language, 7)
            .btnTransaction.Caption = AppDatabase.GetText(Language, 8)
            .TransactionIsolationLevel.Caption = AppDatabase.GetText(Language, 9)
            .OpenTransactionsList.Caption = AppDatabase.GetText(Language, 10)
            .RemoveSelectedTabPage.Caption = AppDatabase.GetText(Language, 11)
            .RemoveAllTabPages.Caption = AppDatabase.GetText(Language, 12)
            .RemoveLastTabPage.Caption = AppDatabase.GetText(Language, 13)
            .btnPrintSelectedGrid.Caption = AppDatabase.GetText(Language, 14)
            .btnOpenComposer.Caption = AppDatabase.GetText(Language, 15)
            .ScriptCollection.Caption = AppDatabase.GetText(Language, 16)
            .AddMark.Caption = AppDatabase.GetText(Language, 17)
            .AddVariableForm.Caption = AppDatabase.GetText(Language, 18)
            .AddResult.Caption = AppDatabase.GetText(Language, 19)
            .AddChart.Caption = AppDatabase.GetText(Language, 20)
            .AddLog.Caption = AppDatabase.GetText(Language, 21)
            .ToggleFramesOnOff.Caption = AppDatabase.GetText(Language, 22)

            ' From here on, each ribbon page's Text comes first and is followed by the captions of
            ' that page's items in consecutive ids. For example, the File page uses 43 and its six
            ' items use 44 to 49. The Insert page then continues at 50 with items 51 to 61.
            .FileRibbonPage1.Text = AppDatabase.GetText(Language, 43)
            .FileNewItem1.Caption = AppDatabase.GetText(Language, 44)
            .FileOpenItem1.Caption = AppDatabase.GetText(Language, 45)
            .FileSaveItem1.Caption = AppDatabase.GetText(Language, 46)
            .FileSaveAsItem1.Caption = AppDatabase.GetText(Language, 47)
            .UndoItem1.Caption = AppDatabase.GetText(Language, 48)
            .RedoItem1.Caption = AppDatabase.GetText(Language, 49)

            .InsertRibbonPage1.Text = AppDatabase.GetText(Language, 50)
            .InsertPageBreakItem1.Caption = AppDatabase.GetText(Language, 51)
            .InsertTableItem1.Caption = AppDatabase.GetText(Language, 52)
            .InsertPictureItem1.Caption = AppDatabase.GetText(Language, 53)
            .InsertFloatingPictureItem1.Caption = AppDatabase.GetText(Language, 54)
            .InsertBookmarkItem1.Caption = AppDatabase.GetText(Language, 55)
            .InsertHyperlinkItem1.Caption = AppDatabase.GetText(Language, 56)
            .EditPageHeaderItem1.Caption = AppDatabase.GetText(Language, 57)
            .EditPageFooterItem1.Caption = AppDatabase.GetText(Language, 58)
            .InsertPageNumberItem1.Caption = AppDatabase.GetText(Language, 59)
            .InsertPageCountItem1.Caption = AppDatabase.GetText(Language, 60)
            .InsertTextBoxItem1.Caption = AppDatabase.GetText(Language, 61)

            .PageLayoutRibbonPage1.Text = AppDatabase.GetText(Language, 62)
            .ChangeSectionPageMarginsItem1.Caption = AppDatabase.GetText(Language, 63)
            .ChangeSectionPageOrientationItem1.Caption = AppDatabase.GetText(Language, 64)
            .ChangeSectionPaperKindItem1.Caption = AppDatabase.GetText(Language, 65)
            .ChangeSectionColumnsItem1.Caption = AppDatabase.GetText(Language, 66)
            .InsertBreakItem1.Caption = AppDatabase.GetText(Language, 67)
            .ChangeSectionLineNumberingItem1.Caption = AppDatabase.GetText(Language, 68)
            .ChangePageColorItem1.Caption = AppDatabase.GetText(Language, 69)

            ' References uses 70 for the page and 71 to 75 for its items. Mailings starts at 77,
            ' so id 76 is never fetched.
            .ReferencesRibbonPage1.Text = AppDatabase.GetText(Language, 70)
            .InsertTableOfContentsItem1.Caption = AppDatabase.GetText(Language, 71)
            .UpdateTableOfContentsItem1.Caption = AppDatabase.GetText(Language, 72)
            .AddParagraphsToTableOfContentItem1.Caption = AppDatabase.GetText(Language, 73)
            .InsertCaptionPlaceholderItem1.Caption = AppDatabase.GetText(Language, 74)
            .InsertTableOfFiguresPlaceholderItem1.Caption = AppDatabase.GetText(Language, 75)

            .MailingsRibbonPage1.Text = AppDatabase.GetText(Language, 77)
            .InsertMergeFieldItem1.Caption = AppDatabase.GetText(Language, 78)
            .ShowAllFieldCodesItem1.Caption = AppDatabase.GetText(Language, 79)
            .ShowAllFieldResultsItem1.Caption = AppDatabase.GetText(Language, 80)
            .ToggleViewMergedDataItem1.Caption = AppDatabase.GetText(Language, 81)

            .ReviewRibbonPage1.Text = AppDatabase.GetText(Language, 82)
            .CheckSpellingItem1.Caption = AppDatabase.GetText(Language, 83)
            .ProtectDocumentItem1.Caption = AppDatabase.GetText(Language, 84)
            .ChangeRangeEditingPermissionsItem1.Caption = AppDatabase.GetText(Language, 85)
            .UnprotectDocumentItem1.Caption = AppDatabase.GetText(Language, 86)

            .ViewRibbonPage1.Text = AppDatabase.GetText(Language, 87)
            .SwitchToSimpleViewItem1.Caption = AppDatabase.GetText(Language, 88)
            .SwitchToDraftViewItem1.Caption = AppDatabase.GetText(Language, 89)
            .SwitchToPrintLayoutViewItem1.Caption = AppDatabase.GetText(Language, 90)
            .ToggleShowHorizontalRulerItem1.Caption = AppDatabase.GetText(Language, 91)
            .ToggleShowVerticalRulerItem1.Caption = AppDatabase.GetText(Language, 92)
            .ZoomOutItem1.Caption = AppDatabase.GetText(Language, 93)
            .ZoomInItem1.Caption = AppDatabase.GetText(Language, 94)

            ' The header and footer design page takes 95, and its eight items follow in order from
            ' 96 to 103. The table design page then continues at 104.
            .HeaderFooterToolsDesignRibbonPage1.Text = AppDatabase.GetText(Language, 95)
            .GoToPageHeaderItem1.Caption = AppDatabase.GetText(Language, 96)
            .GoToPageFooterItem1.Caption = AppDatabase.GetText(Language, 97)
            .GoToNextHeaderFooterItem1.Caption = AppDatabase.GetText(Language, 98)
            .GoToPreviousHeaderFooterItem1.Caption = AppDatabase.GetText(Language, 99)
            .ToggleLinkToPreviousItem1.Caption = AppDatabase.GetText(Language, 100)
            .ToggleDifferentFirstPageItem1.Caption = AppDatabase.GetText(Language, 101)
            .ToggleDifferentOddAndEvenPagesItem1.Caption = AppDatabase.GetText(Language, 102)
            .ClosePageHeaderFooterItem1.Caption = AppDatabase.GetText(Language, 103)

            .TableDesignRibbonPage1.Text = AppDatabase.GetText(Language, 104)
            .ChangeTableCellsShadingItem1.Caption = AppDatabase.GetText(Language, 105)
            .ChangeTableBordersItem1.Caption = AppDatabase.GetText(Language, 106)
            .ChangeTableBorderColorItem1.Caption = AppDatabase.GetText(Language, 107)

            .TableLayoutRibbonPage1.Text = AppDatabase.GetText(Language, 108)
            .SelectTableElementsItem1.Caption = AppDatabase.GetText(Language, 109)
            .ToggleShowTableGridLinesItem1.Caption = AppDatabase.GetText(Language, 110)
            .ShowTablePropertiesFormItem1.Caption = AppDatabase.GetText(Language, 111)
            .DeleteTableElementsItem1.Caption = AppDatabase.GetText(Language, 112)
            .InsertTableRowAboveItem1.Caption = AppDatabase.GetText(Language, 113)
            .InsertTableRowBelowItem1.Caption = AppDatabase.GetText(Language, 114)
            .InsertTableColumnToLeftItem1.Caption = AppDatabase.GetText(Language, 115)
            .InsertTableColumnToRightItem1.Caption = AppDatabase.GetText(Language, 116)
            .MergeTableCellsItem1.Caption = AppDatabase.GetText(Language, 117)
            .ShowSplitTableCellsForm1.Caption = AppDatabase.GetText(Language, 118)
            .SplitTableItem1.Caption = AppDatabase.GetText(Language, 119)
            .ToggleTableAutoFitItem1.Caption = AppDatabase.GetText(Language, 120)
            .ShowTableOptionsFormItem1.Caption = AppDatabase.GetText(Language, 121)

            .FloatingPictureToolsFormatPage1.Text = AppDatabase.GetText(Language, 122)
            .ChangeFloatingObjectTextWrapTypeItem1.Caption = AppDatabase.GetText(Language, 123)
            .ChangeFloatingObjectAlignmentItem1.Caption = AppDatabase.GetText(Language, 124)
            .FloatingObjectBringForwardSubItem1.Caption = AppDatabase.GetText(Language, 125)
            .FloatingObjectSendBackwardItem1.Caption = AppDatabase.GetText(Language, 126)

            ' The Home page and its clipboard group take 127 and 128, and the four clipboard items
            ' take 129 to 132. After that, group titles and item captions are mixed rather than
            ' grouped by page.
            .HomeRibbonPage1.Text = AppDatabase.GetText(Language, 127)
            .ClipboardRibbonPageGroup1.Text = AppDatabase.GetText(Language, 128)
            .PasteItem1.Caption = AppDatabase.GetText(Language, 129)
            .CutItem1.Caption = AppDatabase.GetText(Language, 130)
            .CopyItem1.Caption = AppDatabase.GetText(Language, 131)
            .PasteSpecialItem1.Caption = AppDatabase.GetText(Language, 132)
            .FontRibbonPageGroup1.Text = AppDatabase.GetText(Language, 133)
            ' This reuses id 133, which the font group title on the previous line also uses, so
            ' both show the same text. The font size item then takes 134, and 135 is never
            ' requested.
            .ChangeFontNameItem1.Caption = AppDatabase.GetText(Language, 133)
            .ChangeFontSizeItem1.Caption = AppDatabase.GetText(Language, 134)

            .ParagraphRibbonPageGroup1.Text = AppDatabase.GetText(Language, 136)
            .ChangeParagraphLineSpacingItem1.Caption = AppDatabase.GetText(Language, 137)

            ' After the styles group (138) and the find and replace items (139, 140), each
            ' remaining group title takes the next id in order, from 141 for the editing group
            ' through 171 for the arrange group.
            .StylesRibbonPageGroup1.Text = AppDatabase.GetText(Language, 138)
            .FindItem1.Caption = AppDatabase.GetText(Language, 139)
            .ReplaceItem1.Caption = AppDatabase.GetText(Language, 140)
            .EditingRibbonPageGroup1.Text = AppDatabase.GetText(Language, 141)
            .CommonRibbonPageGroup1.Text = AppDatabase.GetText(Language, 142)
            .PagesRibbonPageGroup1.Text = AppDatabase.GetText(Language, 143)
            .TablesRibbonPageGroup1.Text = AppDatabase.GetText(Language, 144)
            .IllustrationsRibbonPageGroup1.Text = AppDatabase.GetText(Language, 145)
            .LinksRibbonPageGroup1.Text = AppDatabase.GetText(Language, 146)
            .HeaderFooterRibbonPageGroup1.Text = AppDatabase.GetText(Language, 147)
            .TextRibbonPageGroup1.Text = AppDatabase.GetText(Language, 148)
            .SymbolsRibbonPageGroup1.Text = AppDatabase.GetText(Language, 149)
            .PageSetupRibbonPageGroup1.Text = AppDatabase.GetText(Language, 150)
            .PageBackgroundRibbonPageGroup1.Text = AppDatabase.GetText(Language, 151)
            .TableOfContentsRibbonPageGroup1.Text = AppDatabase.GetText(Language, 152)
            .CaptionsRibbonPageGroup1.Text = AppDatabase.GetText(Language, 153)
            .MailMergeRibbonPageGroup1.Text = AppDatabase.GetText(Language, 154)
            .DocumentProofingRibbonPageGroup1.Text = AppDatabase.GetText(Language, 155)
            .DocumentProtectionRibbonPageGroup1.Text = AppDatabase.GetText(Language, 156)
            .DocumentViewsRibbonPageGroup1.Text = AppDatabase.GetText(Language, 157)
            .ShowRibbonPageGroup1.Text = AppDatabase.GetText(Language, 158)
            .ZoomRibbonPageGroup1.Text = AppDatabase.GetText(Language, 159)
            .HeaderFooterToolsDesignNavigationRibbonPageGroup1.Text = AppDatabase.GetText(Language, 160)
            .HeaderFooterToolsDesignOptionsRibbonPageGroup1.Text = AppDatabase.GetText(Language, 161)
            .HeaderFooterToolsDesignCloseRibbonPageGroup1.Text = AppDatabase.GetText(Language, 162)
            .TableStylesRibbonPageGroup1.Text = AppDatabase.GetText(Language, 163)
            .TableDrawBordersRibbonPageGroup1.Text = AppDatabase.GetText(Language, 164)
            .TableTableRibbonPageGroup1.Text = AppDatabase.GetText(Language, 165)
            .TableRowsAndColumnsRibbonPageGroup1.Text = AppDatabase.GetText(Language, 166)
            .TableMergeRibbonPageGroup1.Text = AppDatabase.GetText(Language, 167)
            .TableCellSizeRibbonPageGroup1.Text = AppDatabase.GetText(Language, 168)
            .TableAlignmentRibbonPageGroup1.Text = AppDatabase.GetText(Language, 169)
            .FloatingPictureToolsShapeStylesPageGroup1.Text = AppDatabase.GetText(Language, 170)
            .FloatingPictureToolsArrangePageGroup1.Text = AppDatabase.GetText(Language, 171)

            ' These two controls are set through Text rather than Caption, using ids 172 and 173.
            .ConnectionRepository.Text = AppDatabase.GetText(Language, 172)
            .AppSettings.Text = AppDatabase.GetText(Language, 173)

            .BarButtonItem9.Caption = AppDatabase.GetText(Language, 174)
            .UserSettings.Caption = AppDatabase.GetText(Language, 175)

            ' Captions for the settings items use ids 176 to 181, one per item in the order shown.
            .DefaultSnippetFrameColor.Caption = AppDatabase.GetText(Language, 176)
            .DefaultSnippetFont.Caption = AppDatabase.GetText(Language, 177)
            .DefaultFormatSnippetText.Caption = AppDatabase.GetText(Language, 178)
            .chkStartMinimized.Caption = AppDatabase.GetText(Language, 179)
            .chkAskSnippetSave.Caption = AppDatabase.GetText(Language, 180)
            .chkWarnExecution.Caption = AppDatabase.GetText(Language, 181)


            ' These three groups have generic designer names, so only their ids (182, 183 and 184)
            ' link them to their text.
            .RibbonPageGroup7.Text = AppDatabase.GetText(Language, 182)

            .RibbonPageGroup8.Text = AppDatabase.GetText(Language, 183)
            .RibbonPageGroup9.Text = AppDatabase.GetText(Language, 184)


            ' The list is emptied before it is refilled. Without this, every later call to
            ' Initialize would append another eight entries behind the old ones. After the Add
            ' calls, the list holds eight entries: positions 0 to 2 from ids 200 to 202, a blank
            ' at 3, ids 203 and 204 at 4 and 5, a blank at 6, and id 205 at 7.
            .BarListItem1.Strings.Clear()
            .BarListItem1.Strings.Add(AppDatabase.GetText(Language, 200))
            .BarListItem1.Strings.Add(AppDatabase.GetText(Language, 201))
            .BarListItem1.Strings.Add(AppDatabase.GetText(Language, 202))
            ' The blank entries are literal empty strings, not looked up, so they are the same in
            ' every language. They fall at positions 3 and 6 and divide the list into three runs.
            ' Inserting or removing an entry shifts the position of every entry after it.
            .BarListItem1.Strings.Add("")
            .BarListItem1.Strings.Add(AppDatabase.GetText(Language, 203))
            .BarListItem1.Strings.Add(AppDatabase.GetText(Language, 204))
            .BarListItem1.Strings.Add("")
            ' The last entry, id 205, sits alone after the second blank at position 7, which is
            ' the highest index the list reaches.
            .BarListItem1.Strings.Add(AppDatabase.GetText(Language, 205))

        End With

    End Sub

#End Region


End Module
