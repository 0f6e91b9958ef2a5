Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon.ViewInfo
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraRichEdit.Commands

Imports DevExpress.XtraRichEdit.Base
Imports DevExpress.XtraRichEdit.Commands.Internal
Imports DevExpress.Utils

Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        With Me.BarListItem1.ItemAppearance
            Me.BarListItem1.ItemAppearance.Hovered.Options.UseBackColor = True

        End With
        Me.BarListItem1.MenuCaption = "Quick Scripts"
        Me.BarListItem1.Name = "BarListItem1"
        Me.BarListItem1.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        Me.BarListItem1.Strings.AddRange(New Object() {"Dokumente auflisten", "Version Aktualisieren ", "Neue Version Speichern", "", "Archivierte Dokumente", "Jetzt Archivieren", "", "Definitiv Löschen"})
        resources.ApplyResources(Me.BarButtonItem1, "BarButtonItem1")
        Me.BarButtonItem1.Id = 18
        Me.BarButtonItem1.Name = "BarButtonItem1"
        resources.ApplyResources(Me.BarButtonItem2, "BarButtonItem2")
        Me.BarButtonItem2.Id = 19
        Me.BarButtonItem2.Name = "BarButtonItem2"
        resources.ApplyResources(Me.BarButtonItem3, "BarButtonItem3")
        Me.BarButtonItem3.Id = 20
        Me.BarButtonItem3.Name = "BarButtonItem3"
        resources.ApplyResources(Me.BarButtonItem4, "BarButtonItem4")
        Me.BarButtonItem4.Id = 21
        Me.BarButtonItem4.Name = "BarButtonItem4"
        resources.ApplyResources(Me.BarButtonItem5, "BarButtonItem5")
        Me.BarButtonItem5.Id = 22
        Me.BarButtonItem5.Name = "BarButtonItem5"
        resources.ApplyResources(Me.BarListItem2, "BarListItem2")
        Me.BarListItem2.Id = 23
        Me.BarListItem2.Name = "BarListItem2"
        Me.BarListItem2.Strings.AddRange(New Object() {"Productive", "User Accesptance", "Infrastructure Integration", "Component Integration", "Development Status Beta", "Development Status Alpha"})
        resources.ApplyResources(Me.BarStaticItem1, "BarStaticItem1")
        Me.BarStaticItem1.Id = 24
        Me.BarStaticItem1.Name = "BarStaticItem1"
        Me.BarStaticItem1.TextAlignment = System.Drawing.StringAlignment.Near
        resources.ApplyResources(Me.BarEditItem1, "BarEditItem1")
        Me.BarEditItem1.Edit = Nothing
        Me.BarEditItem1.Id = 25
        Me.BarEditItem1.Name = "BarEditItem1"
        resources.ApplyResources(Me.ShowPermissionManager, "ShowPermissionManager")
        Me.ShowPermissionManager.Glyph = Global.DataManagerOne.My.Resources.Resources.Key
        Me.ShowPermissionManager.GlyphDisabled = Global.DataManagerOne.My.Resources.Resources.nok
        Me.ShowPermissionManager.Id = 26
        Me.ShowPermissionManager.Name = "ShowPermissionManager"
        Me.ShowPermissionManager.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        resources.ApplyResources(Me.ExecuteSQL, "ExecuteSQL")
        Me.ExecuteSQL.Glyph = Global.DataManagerOne.My.Resources.Resources.run_icon_all
        Me.ExecuteSQL.Id = 34
        Me.ExecuteSQL.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F5)
        Me.ExecuteSQL.Name = "ExecuteSQL"
        Me.ExecuteSQL.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        resources.ApplyResources(Me.RemoveLastTab, "RemoveLastTab")
        Me.RemoveLastTab.Id = 35
        Me.RemoveLastTab.Name = "RemoveLastTab"
        resources.ApplyResources(Me.BarListItem3, "BarListItem3")
        Me.BarListItem3.Id = 37
        Me.BarListItem3.Name = "BarListItem3"
        resources.ApplyResources(Me.RemoveSelectedTab, "RemoveSelectedTab")
        Me.RemoveSelectedTab.Id = 38
        Me.RemoveSelectedTab.Name = "RemoveSelectedTab"
        resources.ApplyResources(Me.RemoveAllTabs, "RemoveAllTabs")
        Me.RemoveAllTabs.Id = 39
        Me.RemoveAllTabs.Name = "RemoveAllTabs"
        resources.ApplyResources(Me.btnPrintGrid, "btnPrintGrid")
        Me.btnPrintGrid.Glyph = Global.DataManagerOne.My.Resources.Resources.PreviewPrint
        Me.btnPrintGrid.Id = 40
        Me.btnPrintGrid.LargeGlyph = Global.DataManagerOne.My.Resources.Resources.PreviewPrint
        Me.btnPrintGrid.Name = "btnPrintGrid"
        Me.btnPrintGrid.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        resources.ApplyResources(Me.RemoveSelectedTabPage, "RemoveSelectedTabPage")
        Me.RemoveSelectedTabPage.Glyph = Global.DataManagerOne.My.Resources.Resources.löschen_grün
        Me.RemoveSelectedTabPage.Id = 47
        Me.RemoveSelectedTabPage.Name = "RemoveSelectedTabPage"
        resources.ApplyResources(Me.RemoveLastTabPage, "RemoveLastTabPage")
        Me.RemoveLastTabPage.Glyph = Global.DataManagerOne.My.Resources.Resources.löschen_grün
        Me.RemoveLastTabPage.Id = 48
        Me.RemoveLastTabPage.Name = "RemoveLastTabPage"
        resources.ApplyResources(Me.RemoveAllTabPages, "RemoveAllTabPages")
        Me.RemoveAllTabPages.Glyph = Global.DataManagerOne.My.Resources.Resources.löschen_grün
        Me.RemoveAllTabPages.Id = 49
        Me.RemoveAllTabPages.Name = "RemoveAllTabPages"
        resources.ApplyResources(Me.btnPrintSelectedGrid, "btnPrintSelectedGrid")
        Me.btnPrintSelectedGrid.Glyph = Global.DataManagerOne.My.Resources.Resources.PreviewPrint1
        Me.btnPrintSelectedGrid.Id = 50
        Me.btnPrintSelectedGrid.Name = "btnPrintSelectedGrid"
        Me.btnPrintSelectedGrid.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        resources.ApplyResources(Me.btnOpenComposer, "btnOpenComposer")
        Me.btnOpenComposer.Enabled = False
        Me.btnOpenComposer.Glyph = Global.DataManagerOne.My.Resources.Resources.cubes64x64
        Me.btnOpenComposer.Id = 53
        Me.btnOpenComposer.Name = "btnOpenComposer"
        Me.btnOpenComposer.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        resources.ApplyResources(Me.ScriptCollection, "ScriptCollection")
        Me.ScriptCollection.Glyph = Global.DataManagerOne.My.Resources.Resources.Snippets_datastore_icon
        Me.ScriptCollection.Id = 56
        Me.ScriptCollection.Name = "ScriptCollection"
        Me.ScriptCollection.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        resources.ApplyResources(Me.NewConnection, "NewConnection")
        Me.NewConnection.Glyph = Global.DataManagerOne.My.Resources.Resources.database_neu_coloured_64x64
        Me.NewConnection.Id = 58
        Me.NewConnection.Name = "NewConnection"
        Me.NewConnection.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        resources.ApplyResources(Me.btnAnwendung, "btnAnwendung")
        Me.btnAnwendung.Glyph = Global.DataManagerOne.My.Resources.Resources.Application64x64
        Me.btnAnwendung.Id = 59
        Me.btnAnwendung.Name = "btnAnwendung"
        Me.btnAnwendung.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        resources.ApplyResources(Me.AddMark, "AddMark")
        Me.AddMark.Glyph = Global.DataManagerOne.My.Resources.Resources.Snippet_Icon
        Me.AddMark.Id = 61
        Me.AddMark.Name = "AddMark"
        Me.AddMark.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        resources.ApplyResources(Me.ExecuteSingleSQL, "ExecuteSingleSQL")
        Me.ExecuteSingleSQL.Glyph = Global.DataManagerOne.My.Resources.Resources.run_icon_one
        Me.ExecuteSingleSQL.Id = 62
        Me.ExecuteSingleSQL.Name = "ExecuteSingleSQL"
        Me.ExecuteSingleSQL.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        resources.ApplyResources(Me.AddResult, "AddResult")
        Me.AddResult.Glyph = Global.DataManagerOne.My.Resources.Resources.icon_TabelleTecniche
        Me.AddResult.Id = 65
        Me.AddResult.Name = "AddResult"
        Me.AddResult.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        resources.ApplyResources(Me.AddChart, "AddChart")
        Me.AddChart.Glyph = Global.DataManagerOne.My.Resources.Resources.pice_chart_359
        Me.AddChart.Id = 66
        Me.AddChart.Name = "AddChart"
        Me.AddChart.RibbonStyle = CType((DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large Or DevExpress.XtraBars.Ribbon.RibbonItemStyles.SmallWithText), DevExpress.XtraBars.Ribbon.RibbonItemStyles)
        resources.ApplyResources(Me.ShowEnvironmentSettings, "ShowEnvironmentSettings")
        Me.ShowEnvironmentSettings.Id = 77
        Me.ShowEnvironmentSettings.Name = "ShowEnvironmentSettings"
        resources.ApplyResources(Me.BarLinkDatabases, "BarLinkDatabases")
        Me.BarLinkDatabases.Glyph = Global.DataManagerOne.My.Resources.Resources.database_coloured_32x32
        Me.BarLinkDatabases.Id = 79
        Me.BarLinkDatabases.Name = "BarLinkDatabases"
        Me.BarLinkDatabases.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        resources.ApplyResources(Me.AddLog, "AddLog")
        Me.AddLog.Glyph = Global.DataManagerOne.My.Resources.Resources.log_file_icon
        Me.AddLog.Id = 80
        Me.AddLog.Name = "AddLog"
        Me.AddLog.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        resources.ApplyResources(Me.ToggleFramesOnOff, "ToggleFramesOnOff")
        Me.ToggleFramesOnOff.Glyph = Global.DataManagerOne.My.Resources.Resources.frame_black64x64
        Me.ToggleFramesOnOff.Id = 81
        Me.ToggleFramesOnOff.Name = "ToggleFramesOnOff"
        Me.ToggleFramesOnOff.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        resources.ApplyResources(Me.AddVariableForm, "AddVariableForm")
        Me.AddVariableForm.Id = 82
        Me.AddVariableForm.LargeGlyph = Global.DataManagerOne.My.Resources.Resources.icon_formular1
        Me.AddVariableForm.Name = "AddVariableForm"
        resources.ApplyResources(Me.btnTransaction, "btnTransaction")
        Me.btnTransaction.Id = 84
        Me.btnTransaction.LargeGlyph = CType(resources.GetObject("btnTransaction.LargeGlyph"), System.Drawing.Image)
        Me.btnTransaction.Name = "btnTransaction"
        Me.btnTransaction.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        resources.ApplyResources(Me.btnCommit, "btnCommit")
        Me.btnCommit.Enabled = False
        Me.btnCommit.Glyph = Global.DataManagerOne.My.Resources.Resources.ok
        Me.btnCommit.Id = 85
        Me.btnCommit.Name = "btnCommit"
        Me.btnCommit.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        resources.ApplyResources(Me.btnRollback, "btnRollback")
        Me.btnRollback.Enabled = False
        Me.btnRollback.Glyph = Global.DataManagerOne.My.Resources.Resources.nok
        Me.btnRollback.Id = 86
        Me.btnRollback.Name = "btnRollback"
        Me.btnRollback.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        resources.ApplyResources(Me.TransactionIsolationLevel, "TransactionIsolationLevel")
        Me.TransactionIsolationLevel.Id = 87
        Me.TransactionIsolationLevel.Name = "TransactionIsolationLevel"
        Me.TransactionIsolationLevel.Strings.AddRange(New Object() {"Unspecified", "Chaos", "Read Uncommitted", "Read Committed", "Repeatable Read", "Serializable", "Snapshot"})
        Me.TransactionIsolationLevel.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        resources.ApplyResources(Me.OpenTransactionsList, "OpenTransactionsList")
        Me.OpenTransactionsList.Id = 93
        Me.OpenTransactionsList.LargeGlyph = Global.DataManagerOne.My.Resources.Resources.LinqIcon
        Me.OpenTransactionsList.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.SmallImagesText
        Me.OpenTransactionsList.Name = "OpenTransactionsList"
        Me.OpenTransactionsList.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        Me.OpenTransactionsList.ShowChecks = True
        Me.OpenTransactionsList.ShowNumbers = True
        Me.OpenTransactionsList.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        resources.ApplyResources(Me.License, "License")
        Me.License.Glyph = Global.DataManagerOne.My.Resources.Resources.silver_planet1
        Me.License.Id = 94
        Me.License.Name = "License"
        Me.License.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        resources.ApplyResources(Me.BarButtonItem9, "BarButtonItem9")
        Me.BarButtonItem9.Glyph = Global.DataManagerOne.My.Resources.Resources.connection
        Me.BarButtonItem9.Id = 99
        Me.BarButtonItem9.Name = "BarButtonItem9"
        Me.BarButtonItem9.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
        resources.ApplyResources(Me.DefaultSnippetFrameColor, "DefaultSnippetFrameColor")
        Me.DefaultSnippetFrameColor.Edit = Me.RepositoryItemColorPickEdit1
        Me.DefaultSnippetFrameColor.Id = 100
        Me.DefaultSnippetFrameColor.Name = "DefaultSnippetFrameColor"
        resources.ApplyResources(Me.RepositoryItemColorPickEdit1, "RepositoryItemColorPickEdit1")
        Me.RepositoryItemColorPickEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemColorPickEdit1.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.RepositoryItemColorPickEdit1.Name = "RepositoryItemColorPickEdit1"
        resources.ApplyResources(Me.DefaultSnippetFont, "DefaultSnippetFont")
        Me.DefaultSnippetFont.Edit = Me.RepositoryItemFontEdit2
        Me.DefaultSnippetFont.Id = 101
        Me.DefaultSnippetFont.Name = "DefaultSnippetFont"
        resources.ApplyResources(Me.RepositoryItemFontEdit2, "RepositoryItemFontEdit2")
        Me.RepositoryItemFontEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemFontEdit2.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.RepositoryItemFontEdit2.Name = "RepositoryItemFontEdit2"
        resources.ApplyResources(Me.chkStartMinimized, "chkStartMinimized")
        Me.chkStartMinimized.Edit = Me.RepositoryItemCheckEdit2
        Me.chkStartMinimized.Id = 104
        Me.chkStartMinimized.Name = "chkStartMinimized"
        resources.ApplyResources(Me.RepositoryItemCheckEdit2, "RepositoryItemCheckEdit2")
        Me.RepositoryItemCheckEdit2.Name = "RepositoryItemCheckEdit2"
        resources.ApplyResources(Me.chkAskSnippetSave, "chkAskSnippetSave")
        Me.chkAskSnippetSave.Edit = Me.RepositoryItemCheckEdit2
        Me.chkAskSnippetSave.Id = 105
        Me.chkAskSnippetSave.Name = "chkAskSnippetSave"
        resources.ApplyResources(Me.DefaultFormatSnippetText, "DefaultFormatSnippetText")
        Me.DefaultFormatSnippetText.Edit = Me.RepositoryItemCheckEdit3
        Me.DefaultFormatSnippetText.Id = 106
        Me.DefaultFormatSnippetText.Name = "DefaultFormatSnippetText"
        resources.ApplyResources(Me.RepositoryItemCheckEdit3, "RepositoryItemCheckEdit3")
        Me.RepositoryItemCheckEdit3.Name = "RepositoryItemCheckEdit3"
        resources.ApplyResources(Me.DefaultFormFont, "DefaultFormFont")
        Me.DefaultFormFont.Edit = Me.RepositoryItemFontEdit3
        Me.DefaultFormFont.Id = 107
        Me.DefaultFormFont.Name = "DefaultFormFont"
        resources.ApplyResources(Me.RepositoryItemFontEdit3, "RepositoryItemFontEdit3")
        Me.RepositoryItemFontEdit3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemFontEdit3.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.RepositoryItemFontEdit3.Name = "RepositoryItemFontEdit3"
        resources.ApplyResources(Me.DefaultDocumentView, "DefaultDocumentView")
        Me.DefaultDocumentView.Id = 110
        Me.DefaultDocumentView.Name = "DefaultDocumentView"
        Me.DefaultDocumentView.Strings.AddRange(New Object() {"Einfache Ansicht", "Entwurfsansicht", "Drucklayout"})
        resources.ApplyResources(Me.UserSettings, "UserSettings")
        Me.UserSettings.Id = 111
        Me.UserSettings.LargeGlyph = Global.DataManagerOne.My.Resources.Resources.User_icon
        Me.UserSettings.Name = "UserSettings"
        resources.ApplyResources(Me.chkWarnExecution, "chkWarnExecution")
        Me.chkWarnExecution.Edit = Me.RepositoryItemCheckEdit4
        Me.chkWarnExecution.Id = 113
        Me.chkWarnExecution.Name = "chkWarnExecution"
        resources.ApplyResources(Me.RepositoryItemCheckEdit4, "RepositoryItemCheckEdit4")
        Me.RepositoryItemCheckEdit4.Name = "RepositoryItemCheckEdit4"
        resources.ApplyResources(Me.SetGerman, "SetGerman")
        Me.SetGerman.Id = 126
        Me.SetGerman.Name = "SetGerman"
        resources.ApplyResources(Me.SetEnglish, "SetEnglish")
        Me.SetEnglish.Id = 127
        Me.SetEnglish.Name = "SetEnglish"
        resources.ApplyResources(Me.SendSupportRequest, "SendSupportRequest")
        Me.SendSupportRequest.Id = 128
        Me.SendSupportRequest.LargeGlyph = Global.DataManagerOne.My.Resources.Resources.Support_Request_64x64
        Me.SendSupportRequest.Name = "SendSupportRequest"
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup1, Me.RibbonPageGroup3, Me.RibbonPageGroup2, Me.TabPageCommands, Me.RibbonPageGroup6, Me.SqlTools})
        Me.RibbonPage1.Image = Global.DataManagerOne.My.Resources.Resources.LinqIcon16x16
        Me.RibbonPage1.Name = "RibbonPage1"
        resources.ApplyResources(Me.RibbonPage1, "RibbonPage1")
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnAnwendung)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarListItem1)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.NewConnection, True)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarLinkDatabases)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        resources.ApplyResources(Me.RibbonPageGroup1, "RibbonPageGroup1")
        Me.RibbonPageGroup3.ItemLinks.Add(Me.ExecuteSQL)
        Me.RibbonPageGroup3.ItemLinks.Add(Me.ExecuteSingleSQL)
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        resources.ApplyResources(Me.RibbonPageGroup3, "RibbonPageGroup3")
        Me.RibbonPageGroup2.ItemLinks.Add(Me.BarEditItem1)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.btnTransaction)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.btnCommit)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.btnRollback)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.TransactionIsolationLevel)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.OpenTransactionsList)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        resources.ApplyResources(Me.RibbonPageGroup2, "RibbonPageGroup2")
        Me.TabPageCommands.ItemLinks.Add(Me.RemoveSelectedTabPage)
        Me.TabPageCommands.ItemLinks.Add(Me.RemoveAllTabPages)
        Me.TabPageCommands.ItemLinks.Add(Me.RemoveLastTabPage)
        Me.TabPageCommands.Name = "TabPageCommands"
        resources.ApplyResources(Me.TabPageCommands, "TabPageCommands")
        Me.RibbonPageGroup6.ItemLinks.Add(Me.btnPrintSelectedGrid)
        Me.RibbonPageGroup6.Name = "RibbonPageGroup6"
        resources.ApplyResources(Me.RibbonPageGroup6, "RibbonPageGroup6")
        Me.SqlTools.ItemLinks.Add(Me.btnOpenComposer)
        Me.SqlTools.ItemLinks.Add(Me.ScriptCollection)
        Me.SqlTools.ItemLinks.Add(Me.AddMark)
        Me.SqlTools.ItemLinks.Add(Me.AddVariableForm)
        Me.SqlTools.ItemLinks.Add(Me.AddResult)
        Me.SqlTools.ItemLinks.Add(Me.AddChart)
        Me.SqlTools.ItemLinks.Add(Me.AddLog)
        Me.SqlTools.ItemLinks.Add(Me.ToggleFramesOnOff)
        Me.SqlTools.ItemLinks.Add(Me.SendSupportRequest)
        Me.SqlTools.Name = "SqlTools"
        resources.ApplyResources(Me.SqlTools, "SqlTools")
        Me.ConnectionRepository.Image = Global.DataManagerOne.My.Resources.Resources.database_coloured_16x16
        Me.ConnectionRepository.Name = "ConnectionRepository"
        resources.ApplyResources(Me.ConnectionRepository, "ConnectionRepository")
        Me.AppSettings.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup7, Me.RibbonPageGroup8, Me.RibbonPageGroup9, Me.LanguageRibbonPageGroup1})
        Me.AppSettings.Image = Global.DataManagerOne.My.Resources.Resources.icon_formular
        Me.AppSettings.Name = "AppSettings"
        resources.ApplyResources(Me.AppSettings, "AppSettings")
        Me.RibbonPageGroup7.ItemLinks.Add(Me.BarButtonItem9)
        Me.RibbonPageGroup7.ItemLinks.Add(Me.UserSettings)
        Me.RibbonPageGroup7.Name = "RibbonPageGroup7"
        resources.ApplyResources(Me.RibbonPageGroup7, "RibbonPageGroup7")
        Me.RibbonPageGroup8.Glyph = Global.DataManagerOne.My.Resources.Resources.cubes64x64
        Me.RibbonPageGroup8.ItemLinks.Add(Me.DefaultSnippetFrameColor)
        Me.RibbonPageGroup8.ItemLinks.Add(Me.DefaultSnippetFont)
        Me.RibbonPageGroup8.ItemLinks.Add(Me.DefaultFormatSnippetText)
        Me.RibbonPageGroup8.Name = "RibbonPageGroup8"
        resources.ApplyResources(Me.RibbonPageGroup8, "RibbonPageGroup8")
        Me.RibbonPageGroup9.ItemLinks.Add(Me.chkStartMinimized)
        Me.RibbonPageGroup9.ItemLinks.Add(Me.chkAskSnippetSave)
        Me.RibbonPageGroup9.ItemLinks.Add(Me.chkWarnExecution)
        Me.RibbonPageGroup9.Name = "RibbonPageGroup9"
        resources.ApplyResources(Me.RibbonPageGroup9, "RibbonPageGroup9")
        Me.LanguageRibbonPageGroup1.ItemLinks.Add(Me.SetGerman)
        Me.LanguageRibbonPageGroup1.ItemLinks.Add(Me.SetEnglish)
        Me.LanguageRibbonPageGroup1.Name = "LanguageRibbonPageGroup1"
        resources.ApplyResources(Me.LanguageRibbonPageGroup1, "LanguageRibbonPageGroup1")
        resources.ApplyResources(Me.RepositoryItemImageComboBox1, "RepositoryItemImageComboBox1")
        Me.RepositoryItemImageComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemImageComboBox1.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.RepositoryItemImageComboBox1.Name = "RepositoryItemImageComboBox1"
        resources.ApplyResources(Me.RepositoryItemImageComboBox3, "RepositoryItemImageComboBox3")
        Me.RepositoryItemImageComboBox3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemImageComboBox3.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.RepositoryItemImageComboBox3.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem(resources.GetString("RepositoryItemImageComboBox3.Items"), resources.GetString("RepositoryItemImageComboBox3.Items1"), CType(resources.GetObject("RepositoryItemImageComboBox3.Items2"), Integer)), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(resources.GetString("RepositoryItemImageComboBox3.Items3"), resources.GetString("RepositoryItemImageComboBox3.Items4"), CType(resources.GetObject("RepositoryItemImageComboBox3.Items5"), Integer)), New DevExpress.XtraEditors.Controls.ImageComboBoxItem(resources.GetString("RepositoryItemImageComboBox3.Items6"), resources.GetString("RepositoryItemImageComboBox3.Items7"), CType(resources.GetObject("RepositoryItemImageComboBox3.Items8"), Integer))})
        Me.RepositoryItemImageComboBox3.Name = "RepositoryItemImageComboBox3"
        resources.ApplyResources(Me.RepositoryItemBorderLineStyle2, "RepositoryItemBorderLineStyle2")
        Me.RepositoryItemBorderLineStyle2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemBorderLineStyle2.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.RepositoryItemBorderLineStyle2.Control = Nothing
        Me.RepositoryItemBorderLineStyle2.Name = "RepositoryItemBorderLineStyle2"
        resources.ApplyResources(Me.RepositoryItemBorderLineWeight2, "RepositoryItemBorderLineWeight2")
        Me.RepositoryItemBorderLineWeight2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemBorderLineWeight2.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.RepositoryItemBorderLineWeight2.Control = Nothing
        Me.RepositoryItemBorderLineWeight2.Name = "RepositoryItemBorderLineWeight2"
        resources.ApplyResources(Me.RepositoryItemCheckEdit1, "RepositoryItemCheckEdit1")
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        resources.ApplyResources(Me.RepositoryItemComboBox1, "RepositoryItemComboBox1")
        Me.RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemComboBox1.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        resources.ApplyResources(Me.RepositoryItemImageComboBox4, "RepositoryItemImageComboBox4")
        Me.RepositoryItemImageComboBox4.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemImageComboBox4.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.RepositoryItemImageComboBox4.Name = "RepositoryItemImageComboBox4"
        Me.RepositoryItemRadioGroup1.Name = "RepositoryItemRadioGroup1"
        Me.RepositoryItemRadioGroup2.Name = "RepositoryItemRadioGroup2"
        Me.XtraTabControl1.AllowDrop = True
        resources.ApplyResources(Me.XtraTabControl1, "XtraTabControl1")
        Me.XtraTabControl1.LookAndFeel.SkinName = "Office 2013"
        Me.XtraTabControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage1
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1})
        Me.XtraTabPage1.Controls.Add(Me.SplitContainerControl2)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        resources.ApplyResources(Me.XtraTabPage1, "XtraTabPage1")
        resources.ApplyResources(Me.RepositoryItemImageComboBox2, "RepositoryItemImageComboBox2")
        Me.RepositoryItemImageComboBox2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("RepositoryItemImageComboBox2.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.RepositoryItemImageComboBox2.Name = "RepositoryItemImageComboBox2"
        Me.barDockControlTop.CausesValidation = False
        resources.ApplyResources(Me.barDockControlTop, "barDockControlTop")
        Me.barDockControlBottom.CausesValidation = False
        resources.ApplyResources(Me.barDockControlBottom, "barDockControlBottom")
        Me.barDockControlLeft.CausesValidation = False
        resources.ApplyResources(Me.barDockControlLeft, "barDockControlLeft")
        Me.barDockControlRight.CausesValidation = False
        resources.ApplyResources(Me.barDockControlRight, "barDockControlRight")
        Me.RichEditBarController1.BarItems.Add(Me.FileNewItem1)
        Me.RichEditBarController1.BarItems.Add(Me.FileOpenItem1)
        Me.RichEditBarController1.BarItems.Add(Me.FileSaveItem1)
        Me.RichEditBarController1.BarItems.Add(Me.FileSaveAsItem1)
        Me.RichEditBarController1.BarItems.Add(Me.UndoItem1)
        Me.RichEditBarController1.BarItems.Add(Me.RedoItem1)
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
        Me.RichEditBarController1.BarItems.Add(Me.GalleryChangeStyleItem1)
        Me.RichEditBarController1.BarItems.Add(Me.FindItem1)
        Me.RichEditBarController1.BarItems.Add(Me.ReplaceItem1)
        Me.RichEditBarController1.BarItems.Add(Me.InsertPageBreakItem1)
        Me.RichEditBarController1.BarItems.Add(Me.InsertTableItem1)
        Me.RichEditBarController1.BarItems.Add(Me.InsertPictureItem1)
        Me.RichEditBarController1.BarItems.Add(Me.InsertFloatingPictureItem1)
        Me.RichEditBarController1.BarItems.Add(Me.InsertBookmarkItem1)
        Me.RichEditBarController1.BarItems.Add(Me.InsertHyperlinkItem1)
        Me.RichEditBarController1.BarItems.Add(Me.EditPageHeaderItem1)
        Me.RichEditBarController1.BarItems.Add(Me.EditPageFooterItem1)
        Me.RichEditBarController1.BarItems.Add(Me.InsertPageNumberItem1)
        Me.RichEditBarController1.BarItems.Add(Me.InsertPageCountItem1)
        Me.RichEditBarController1.BarItems.Add(Me.InsertTextBoxItem1)
        Me.RichEditBarController1.BarItems.Add(Me.InsertSymbolItem1)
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
        Me.RichEditBarController1.BarItems.Add(Me.InsertPageBreakItem2)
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

    End Sub
End Class
