<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataTabControl
    Inherits System.Windows.Forms.UserControl

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim SeriesLabel1 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Me.cTabControl = New DevExpress.XtraTab.XtraTabControl()
        Me.TabData = New DevExpress.XtraTab.XtraTabPage()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Definition = New DevExpress.XtraTab.XtraTabPage()
        Me.SplitContainerControl2 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.SplitContainerControl3 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.DokName = New DevExpress.XtraEditors.TextEdit()
        Me.RunExecuteSql = New System.Windows.Forms.Button()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.DokID = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.AppName = New DevExpress.XtraEditors.TextEdit()
        Me.BookmarkName = New DevExpress.XtraEditors.TextEdit()
        Me.AppID = New DevExpress.XtraEditors.TextEdit()
        Me.SnippetName1 = New DevExpress.XtraEditors.TextEdit()
        Me.SqlScriptText = New System.Windows.Forms.RichTextBox()
        Me.SplitContainerControl4 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.GridControl3 = New DevExpress.XtraGrid.GridControl()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.DetailTextView = New System.Windows.Forms.RichTextBox()
        Me.TabCard = New DevExpress.XtraTab.XtraTabPage()
        Me.GridControl2 = New DevExpress.XtraGrid.GridControl()
        Me.LayoutView1 = New DevExpress.XtraGrid.Views.Layout.LayoutView()
        Me.LayoutViewCard1 = New DevExpress.XtraGrid.Views.Layout.LayoutViewCard()
        Me.TabChartView = New DevExpress.XtraTab.XtraTabPage()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.StoreChartTemplate = New System.Windows.Forms.Button()
        Me.CaptureChart = New System.Windows.Forms.Button()
        Me.CheckShowLabels = New DevExpress.XtraEditors.CheckEdit()
        Me.StyleController1 = New DevExpress.XtraEditors.StyleController()
        Me.ChartType = New DevExpress.XtraEditors.ImageListBoxControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.SelectX = New DevExpress.XtraEditors.ListBoxControl()
        Me.SelectSeries = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.ChartControl1 = New DevExpress.XtraCharts.ChartControl()
        Me.ChartRadialMenu = New DevExpress.XtraBars.Ribbon.RadialMenu()
        CType(Me.cTabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cTabControl.SuspendLayout()
        Me.TabData.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Definition.SuspendLayout()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl2.SuspendLayout()
        CType(Me.SplitContainerControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl3.SuspendLayout()
        CType(Me.DokName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DokID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AppName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookmarkName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AppID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SnippetName1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl4.SuspendLayout()
        CType(Me.GridControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabCard.SuspendLayout()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutViewCard1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabChartView.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.CheckShowLabels.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SelectX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SelectSeries, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SeriesLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartRadialMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cTabControl
        '
        Me.cTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cTabControl.Location = New System.Drawing.Point(0, 0)
        Me.cTabControl.LookAndFeel.SkinName = "Office 2013"
        Me.cTabControl.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cTabControl.Name = "cTabControl"
        Me.cTabControl.SelectedTabPage = Me.TabData
        Me.cTabControl.Size = New System.Drawing.Size(1127, 559)
        Me.cTabControl.TabIndex = 0
        Me.cTabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.Definition, Me.TabData, Me.TabCard, Me.TabChartView})
        '
        'TabData
        '
        Me.TabData.Controls.Add(Me.GridControl1)
        Me.TabData.Name = "TabData"
        Me.TabData.Size = New System.Drawing.Size(1125, 534)
        Me.TabData.Text = "Data Grid"
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(0, 0)
        Me.GridControl1.LookAndFeel.SkinName = "Office 2013"
        Me.GridControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GridControl1.LookAndFeel.UseWindowsXPTheme = True
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(1125, 534)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.UseEmbeddedNavigator = True
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsCustomization.AllowRowSizing = True
        Me.GridView1.OptionsFilter.DefaultFilterEditorView = DevExpress.XtraEditors.FilterEditorViewMode.VisualAndText
        Me.GridView1.OptionsLayout.StoreAllOptions = True
        Me.GridView1.OptionsLayout.StoreAppearance = True
        Me.GridView1.OptionsMenu.ShowAddNewSummaryItem = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView1.OptionsMenu.ShowGroupSummaryEditorItem = True
        Me.GridView1.OptionsView.ShowAutoFilterRow = True
        Me.GridView1.OptionsView.ShowChildrenInGroupPanel = True
        Me.GridView1.OptionsView.ShowGroupedColumns = True
        Me.GridView1.OptionsView.ShowViewCaption = True
        Me.GridView1.SynchronizeClones = False
        '
        'Definition
        '
        Me.Definition.Controls.Add(Me.SplitContainerControl2)
        Me.Definition.Name = "Definition"
        Me.Definition.Size = New System.Drawing.Size(1125, 534)
        Me.Definition.Text = "Definition / Log"
        '
        'SplitContainerControl2
        '
        Me.SplitContainerControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl2.Horizontal = False
        Me.SplitContainerControl2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl2.Name = "SplitContainerControl2"
        '
        'SplitContainerControl2.Panel1
        '
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.SplitContainerControl3)
        Me.SplitContainerControl2.Panel1.Text = "Panel1"
        '
        'SplitContainerControl2.Panel2
        '
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.SplitContainerControl4)
        Me.SplitContainerControl2.Panel2.Text = "Panel2"
        Me.SplitContainerControl2.Size = New System.Drawing.Size(1125, 534)
        Me.SplitContainerControl2.SplitterPosition = 119
        Me.SplitContainerControl2.TabIndex = 0
        Me.SplitContainerControl2.Text = "SplitContainerControl2"
        '
        'SplitContainerControl3
        '
        Me.SplitContainerControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl3.IsSplitterFixed = True
        Me.SplitContainerControl3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl3.Name = "SplitContainerControl3"
        '
        'SplitContainerControl3.Panel1
        '
        Me.SplitContainerControl3.Panel1.Controls.Add(Me.DokName)
        Me.SplitContainerControl3.Panel1.Controls.Add(Me.RunExecuteSql)
        Me.SplitContainerControl3.Panel1.Controls.Add(Me.LabelControl4)
        Me.SplitContainerControl3.Panel1.Controls.Add(Me.LabelControl5)
        Me.SplitContainerControl3.Panel1.Controls.Add(Me.LabelControl6)
        Me.SplitContainerControl3.Panel1.Controls.Add(Me.DokID)
        Me.SplitContainerControl3.Panel1.Controls.Add(Me.LabelControl7)
        Me.SplitContainerControl3.Panel1.Controls.Add(Me.AppName)
        Me.SplitContainerControl3.Panel1.Controls.Add(Me.BookmarkName)
        Me.SplitContainerControl3.Panel1.Controls.Add(Me.AppID)
        Me.SplitContainerControl3.Panel1.Controls.Add(Me.SnippetName1)
        Me.SplitContainerControl3.Panel1.Text = "Panel1"
        '
        'SplitContainerControl3.Panel2
        '
        Me.SplitContainerControl3.Panel2.Controls.Add(Me.SqlScriptText)
        Me.SplitContainerControl3.Panel2.Text = "Panel2"
        Me.SplitContainerControl3.Size = New System.Drawing.Size(1125, 119)
        Me.SplitContainerControl3.SplitterPosition = 425
        Me.SplitContainerControl3.TabIndex = 12
        Me.SplitContainerControl3.Text = "SplitContainerControl3"
        '
        'DokName
        '
        Me.DokName.Enabled = False
        Me.DokName.Location = New System.Drawing.Point(188, 91)
        Me.DokName.Name = "DokName"
        Me.DokName.Size = New System.Drawing.Size(232, 20)
        Me.DokName.TabIndex = 9
        '
        'RunExecuteSql
        '
        Me.RunExecuteSql.Location = New System.Drawing.Point(320, 11)
        Me.RunExecuteSql.Name = "RunExecuteSql"
        Me.RunExecuteSql.Size = New System.Drawing.Size(100, 23)
        Me.RunExecuteSql.TabIndex = 11
        Me.RunExecuteSql.Text = "Erneut Ausführen"
        Me.RunExecuteSql.UseVisualStyleBackColor = True
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(7, 16)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(104, 13)
        Me.LabelControl4.TabIndex = 0
        Me.LabelControl4.Text = "Script Code Bookmark"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(7, 42)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(96, 13)
        Me.LabelControl5.TabIndex = 1
        Me.LabelControl5.Text = "Script Snippet Name"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(7, 68)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(66, 13)
        Me.LabelControl6.TabIndex = 2
        Me.LabelControl6.Text = "Application ID"
        '
        'DokID
        '
        Me.DokID.Enabled = False
        Me.DokID.Location = New System.Drawing.Point(117, 91)
        Me.DokID.Name = "DokID"
        Me.DokID.Size = New System.Drawing.Size(65, 20)
        Me.DokID.TabIndex = 8
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(7, 87)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(62, 13)
        Me.LabelControl7.TabIndex = 3
        Me.LabelControl7.Text = "Document ID"
        '
        'AppName
        '
        Me.AppName.Enabled = False
        Me.AppName.Location = New System.Drawing.Point(188, 65)
        Me.AppName.Name = "AppName"
        Me.AppName.Size = New System.Drawing.Size(232, 20)
        Me.AppName.TabIndex = 7
        '
        'BookmarkName
        '
        Me.BookmarkName.Enabled = False
        Me.BookmarkName.Location = New System.Drawing.Point(117, 13)
        Me.BookmarkName.Name = "BookmarkName"
        Me.BookmarkName.Size = New System.Drawing.Size(197, 20)
        Me.BookmarkName.TabIndex = 4
        '
        'AppID
        '
        Me.AppID.Enabled = False
        Me.AppID.Location = New System.Drawing.Point(117, 65)
        Me.AppID.Name = "AppID"
        Me.AppID.Size = New System.Drawing.Size(65, 20)
        Me.AppID.TabIndex = 6
        '
        'SnippetName1
        '
        Me.SnippetName1.Enabled = False
        Me.SnippetName1.Location = New System.Drawing.Point(117, 39)
        Me.SnippetName1.Name = "SnippetName1"
        Me.SnippetName1.Size = New System.Drawing.Size(303, 20)
        Me.SnippetName1.TabIndex = 5
        '
        'SqlScriptText
        '
        Me.SqlScriptText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SqlScriptText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SqlScriptText.Location = New System.Drawing.Point(0, 0)
        Me.SqlScriptText.Name = "SqlScriptText"
        Me.SqlScriptText.ReadOnly = True
        Me.SqlScriptText.Size = New System.Drawing.Size(695, 119)
        Me.SqlScriptText.TabIndex = 10
        Me.SqlScriptText.Text = ""
        '
        'SplitContainerControl4
        '
        Me.SplitContainerControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl4.Horizontal = False
        Me.SplitContainerControl4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl4.Name = "SplitContainerControl4"
        '
        'SplitContainerControl4.Panel1
        '
        Me.SplitContainerControl4.Panel1.Controls.Add(Me.GridControl3)
        Me.SplitContainerControl4.Panel1.Text = "Panel1"
        '
        'SplitContainerControl4.Panel2
        '
        Me.SplitContainerControl4.Panel2.Controls.Add(Me.DetailTextView)
        Me.SplitContainerControl4.Panel2.Text = "Panel2"
        Me.SplitContainerControl4.Size = New System.Drawing.Size(1125, 410)
        Me.SplitContainerControl4.SplitterPosition = 270
        Me.SplitContainerControl4.TabIndex = 1
        Me.SplitContainerControl4.Text = "SplitContainerControl4"
        '
        'GridControl3
        '
        Me.GridControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl3.Location = New System.Drawing.Point(0, 0)
        Me.GridControl3.MainView = Me.GridView3
        Me.GridControl3.Name = "GridControl3"
        Me.GridControl3.Size = New System.Drawing.Size(1125, 270)
        Me.GridControl3.TabIndex = 0
        Me.GridControl3.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView3})
        '
        'GridView3
        '
        Me.GridView3.GridControl = Me.GridControl3
        Me.GridView3.Name = "GridView3"
        '
        'DetailTextView
        '
        Me.DetailTextView.BackColor = System.Drawing.SystemColors.Info
        Me.DetailTextView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DetailTextView.Font = New System.Drawing.Font("Consolas", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailTextView.Location = New System.Drawing.Point(0, 0)
        Me.DetailTextView.Name = "DetailTextView"
        Me.DetailTextView.Size = New System.Drawing.Size(1125, 135)
        Me.DetailTextView.TabIndex = 0
        Me.DetailTextView.Text = ""
        '
        'TabCard
        '
        Me.TabCard.Controls.Add(Me.GridControl2)
        Me.TabCard.Name = "TabCard"
        Me.TabCard.Size = New System.Drawing.Size(1125, 534)
        Me.TabCard.Text = "Selected Row (Card View)"
        '
        'GridControl2
        '
        Me.GridControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl2.Location = New System.Drawing.Point(0, 0)
        Me.GridControl2.LookAndFeel.SkinName = "Office 2013"
        Me.GridControl2.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GridControl2.MainView = Me.LayoutView1
        Me.GridControl2.Name = "GridControl2"
        Me.GridControl2.Size = New System.Drawing.Size(1125, 534)
        Me.GridControl2.TabIndex = 0
        Me.GridControl2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.LayoutView1})
        '
        'LayoutView1
        '
        Me.LayoutView1.GridControl = Me.GridControl2
        Me.LayoutView1.Name = "LayoutView1"
        Me.LayoutView1.TemplateCard = Me.LayoutViewCard1
        '
        'LayoutViewCard1
        '
        Me.LayoutViewCard1.ExpandButtonLocation = DevExpress.Utils.GroupElementLocation.AfterText
        Me.LayoutViewCard1.Name = "LayoutViewCard1"
        '
        'TabChartView
        '
        Me.TabChartView.Controls.Add(Me.SplitContainerControl1)
        Me.TabChartView.Name = "TabChartView"
        Me.TabChartView.Size = New System.Drawing.Size(1125, 534)
        Me.TabChartView.Text = "Chart View"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.StoreChartTemplate)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.CaptureChart)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.CheckShowLabels)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.ChartType)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.LabelControl3)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.LabelControl2)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.LabelControl1)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.SelectX)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.SelectSeries)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.ChartControl1)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1125, 534)
        Me.SplitContainerControl1.SplitterPosition = 234
        Me.SplitContainerControl1.TabIndex = 1
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'StoreChartTemplate
        '
        Me.StoreChartTemplate.Location = New System.Drawing.Point(11, 478)
        Me.StoreChartTemplate.Name = "StoreChartTemplate"
        Me.StoreChartTemplate.Size = New System.Drawing.Size(105, 23)
        Me.StoreChartTemplate.TabIndex = 9
        Me.StoreChartTemplate.Text = "Save Template"
        Me.StoreChartTemplate.UseVisualStyleBackColor = True
        '
        'CaptureChart
        '
        Me.CaptureChart.Location = New System.Drawing.Point(122, 479)
        Me.CaptureChart.Name = "CaptureChart"
        Me.CaptureChart.Size = New System.Drawing.Size(111, 23)
        Me.CaptureChart.TabIndex = 8
        Me.CaptureChart.Text = "Copy to Clipboard"
        Me.CaptureChart.UseVisualStyleBackColor = True
        '
        'CheckShowLabels
        '
        Me.CheckShowLabels.Location = New System.Drawing.Point(90, 10)
        Me.CheckShowLabels.Name = "CheckShowLabels"
        Me.CheckShowLabels.Properties.Caption = "Show Chart Labels"
        Me.CheckShowLabels.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style12
        Me.CheckShowLabels.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckShowLabels.Size = New System.Drawing.Size(143, 22)
        Me.CheckShowLabels.StyleController = Me.StyleController1
        Me.CheckShowLabels.TabIndex = 7
        '
        'StyleController1
        '
        Me.StyleController1.LookAndFeel.SkinName = "DevExpress Dark Style"
        '
        'ChartType
        '
        Me.ChartType.Location = New System.Drawing.Point(11, 338)
        Me.ChartType.Name = "ChartType"
        Me.ChartType.Size = New System.Drawing.Size(222, 135)
        Me.ChartType.StyleController = Me.StyleController1
        Me.ChartType.TabIndex = 5
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(11, 319)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(54, 13)
        Me.LabelControl3.TabIndex = 4
        Me.LabelControl3.Text = "Chart Type"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(11, 169)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(62, 13)
        Me.LabelControl2.TabIndex = 3
        Me.LabelControl2.Text = "Select X-Axis"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(11, 13)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(62, 13)
        Me.LabelControl1.TabIndex = 2
        Me.LabelControl1.Text = "Select Y-Axis"
        '
        'SelectX
        '
        Me.SelectX.Location = New System.Drawing.Point(11, 188)
        Me.SelectX.Name = "SelectX"
        Me.SelectX.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.SelectX.Size = New System.Drawing.Size(222, 125)
        Me.SelectX.StyleController = Me.StyleController1
        Me.SelectX.TabIndex = 1
        '
        'SelectSeries
        '
        Me.SelectSeries.CheckOnClick = True
        Me.SelectSeries.Location = New System.Drawing.Point(9, 32)
        Me.SelectSeries.Name = "SelectSeries"
        Me.SelectSeries.Size = New System.Drawing.Size(224, 131)
        Me.SelectSeries.StyleController = Me.StyleController1
        Me.SelectSeries.TabIndex = 0
        '
        'ChartControl1
        '
        Me.ChartControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartControl1.Location = New System.Drawing.Point(0, 0)
        Me.ChartControl1.LookAndFeel.SkinName = "Office 2013"
        Me.ChartControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.ChartControl1.Name = "ChartControl1"
        Me.ChartControl1.SeriesSerializable = New DevExpress.XtraCharts.Series(-1) {}
        SeriesLabel1.Antialiasing = True
        SeriesLabel1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        SeriesLabel1.LineVisible = True
        Me.ChartControl1.SeriesTemplate.Label = SeriesLabel1
        Me.ChartControl1.Size = New System.Drawing.Size(886, 534)
        Me.ChartControl1.TabIndex = 0
        '
        'ChartRadialMenu
        '
        Me.ChartRadialMenu.Glyph = My.Resources.Resources.plus_icon
        Me.ChartRadialMenu.InnerRadius = 70
        Me.ChartRadialMenu.Name = "ChartRadialMenu"
        '
        'DataTabControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.cTabControl)
        Me.Name = "DataTabControl"
        Me.Size = New System.Drawing.Size(1127, 559)
        CType(Me.cTabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cTabControl.ResumeLayout(False)
        Me.TabData.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Definition.ResumeLayout(False)
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.ResumeLayout(False)
        CType(Me.SplitContainerControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl3.ResumeLayout(False)
        CType(Me.DokName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DokID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AppName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookmarkName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AppID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SnippetName1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl4.ResumeLayout(False)
        CType(Me.GridControl3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabCard.ResumeLayout(False)
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutViewCard1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabChartView.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.CheckShowLabels.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SelectX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SelectSeries, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SeriesLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartRadialMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cTabControl As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents TabData As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents TabCard As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GridControl2 As DevExpress.XtraGrid.GridControl
    Friend WithEvents TabChartDesigner As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TabChartView As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents SelectSeries As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents SelectX As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ChartType As DevExpress.XtraEditors.ImageListBoxControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CheckShowLabels As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutView1 As DevExpress.XtraGrid.Views.Layout.LayoutView
    Friend WithEvents LayoutViewCard1 As DevExpress.XtraGrid.Views.Layout.LayoutViewCard
    Friend WithEvents ChartRadialMenu As DevExpress.XtraBars.Ribbon.RadialMenu
    Friend WithEvents ChartControl1 As DevExpress.XtraCharts.ChartControl
    Friend WithEvents TabPrint As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents StyleController1 As DevExpress.XtraEditors.StyleController
    Friend WithEvents CaptureChart As System.Windows.Forms.Button
    Friend WithEvents Definition As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents SplitContainerControl2 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents GridControl3 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents SplitContainerControl3 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents DokName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents RunExecuteSql As System.Windows.Forms.Button
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DokID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents AppName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents BookmarkName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents AppID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SnippetName1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents SqlScriptText As System.Windows.Forms.RichTextBox
    Friend WithEvents StoreChartTemplate As System.Windows.Forms.Button
    Friend WithEvents SplitContainerControl4 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents DetailTextView As System.Windows.Forms.RichTextBox

End Class
