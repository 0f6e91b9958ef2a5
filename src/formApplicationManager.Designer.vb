<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formApplicationManager
    Inherits System.Windows.Forms.Form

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
    'Das Bearbeiten ist mit dem Windows Form-Designer möalich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möalich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formApplicationManager))
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.SplitContainerControl2 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.ListBoxControl1 = New DevExpress.XtraEditors.ListBoxControl()
        Me.ApplicationsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TellanoDataSet = New DataManagerOne.TellanoDataSet()
        Me.DataNavigator1 = New DevExpress.XtraEditors.DataNavigator()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.CardView1 = New DevExpress.XtraGrid.Views.Card.CardView()
        Me.colId = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colApplicationName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colOwner = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.colDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colField1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colField2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colField3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colField4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colField5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ApplicationsTableAdapter = New DataManagerOne.TellanoDataSetTableAdapters.ApplicationsTableAdapter()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl2.SuspendLayout()
        CType(Me.ListBoxControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ApplicationsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TellanoDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.SplitContainerControl2)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(625, 224)
        Me.SplitContainerControl1.SplitterPosition = 0
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'SplitContainerControl2
        '
        Me.SplitContainerControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl2.Name = "SplitContainerControl2"
        '
        'SplitContainerControl2.Panel1
        '
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.ListBoxControl1)
        Me.SplitContainerControl2.Panel1.Text = "Panel1"
        '
        'SplitContainerControl2.Panel2
        '
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.DataNavigator1)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.GridControl1)
        Me.SplitContainerControl2.Panel2.Text = "Panel2"
        Me.SplitContainerControl2.Size = New System.Drawing.Size(625, 219)
        Me.SplitContainerControl2.SplitterPosition = 204
        Me.SplitContainerControl2.TabIndex = 0
        Me.SplitContainerControl2.Text = "SplitContainerControl2"
        '
        'ListBoxControl1
        '
        Me.ListBoxControl1.DataBindings.Add(New System.Windows.Forms.Binding("Tag", Me.ApplicationsBindingSource, "Id", True))
        Me.ListBoxControl1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ApplicationsBindingSource, "ApplicationName", True))
        Me.ListBoxControl1.DataSource = Me.ApplicationsBindingSource
        Me.ListBoxControl1.DisplayMember = "ApplicationName"
        Me.ListBoxControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBoxControl1.Location = New System.Drawing.Point(0, 0)
        Me.ListBoxControl1.Name = "ListBoxControl1"
        Me.ListBoxControl1.Size = New System.Drawing.Size(204, 219)
        Me.ListBoxControl1.TabIndex = 0
        '
        'ApplicationsBindingSource
        '
        Me.ApplicationsBindingSource.DataMember = "Applications"
        Me.ApplicationsBindingSource.DataSource = Me.TellanoDataSet
        '
        'TellanoDataSet
        '
        Me.TellanoDataSet.DataSetName = "TellanoDataSet"
        Me.TellanoDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'DataNavigator1
        '
        Me.DataNavigator1.Buttons.Remove.Enabled = False
        Me.DataNavigator1.Buttons.Remove.Visible = False
        Me.DataNavigator1.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.DataNavigator1.DataBindings.Add(New System.Windows.Forms.Binding("Tag", Me.ApplicationsBindingSource, "Id", True))
        Me.DataNavigator1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ApplicationsBindingSource, "ApplicationName", True))
        Me.DataNavigator1.DataSource = Me.ApplicationsBindingSource
        Me.DataNavigator1.Dock = System.Windows.Forms.DockStyle.Top
        Me.DataNavigator1.Location = New System.Drawing.Point(0, 0)
        Me.DataNavigator1.LookAndFeel.SkinName = "Office 2013"
        Me.DataNavigator1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.DataNavigator1.LookAndFeel.UseWindowsXPTheme = True
        Me.DataNavigator1.Name = "DataNavigator1"
        Me.DataNavigator1.Size = New System.Drawing.Size(416, 24)
        Me.DataNavigator1.TabIndex = 5
        Me.DataNavigator1.Text = "DataNavigator1"
        '
        'GridControl1
        '
        Me.GridControl1.DataBindings.Add(New System.Windows.Forms.Binding("Tag", Me.ApplicationsBindingSource, "Id", True))
        Me.GridControl1.DataSource = Me.ApplicationsBindingSource
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(0, 0)
        Me.GridControl1.LookAndFeel.SkinName = "Office 2013"
        Me.GridControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GridControl1.LookAndFeel.UseWindowsXPTheme = True
        Me.GridControl1.MainView = Me.CardView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemComboBox1})
        Me.GridControl1.Size = New System.Drawing.Size(416, 219)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.CardView1})
        '
        'CardView1
        '
        Me.CardView1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.CardView1.CardWidth = 400
        Me.CardView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colId, Me.colApplicationName, Me.colOwner, Me.colDescription, Me.colField1, Me.colField2, Me.colField3, Me.colField4, Me.colField5})
        Me.CardView1.DetailTabHeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Top
        Me.CardView1.FocusedCardTopFieldIndex = 0
        Me.CardView1.GridControl = Me.GridControl1
        Me.CardView1.MaximumCardColumns = 1
        Me.CardView1.MaximumCardRows = 1
        Me.CardView1.Name = "CardView1"
        Me.CardView1.PaintStyleName = "Office2003"
        Me.CardView1.ShowButtonMode = DevExpress.XtraGrid.Views.Base.ShowButtonModeEnum.ShowForFocusedRow
        '
        'colId
        '
        Me.colId.FieldName = "Id"
        Me.colId.Name = "colId"
        Me.colId.OptionsColumn.ReadOnly = True
        Me.colId.Visible = True
        Me.colId.VisibleIndex = 0
        '
        'colApplicationName
        '
        Me.colApplicationName.FieldName = "ApplicationName"
        Me.colApplicationName.Name = "colApplicationName"
        Me.colApplicationName.Visible = True
        Me.colApplicationName.VisibleIndex = 1
        '
        'colOwner
        '
        Me.colOwner.ColumnEdit = Me.RepositoryItemComboBox1
        Me.colOwner.FieldName = "Owner"
        Me.colOwner.Name = "colOwner"
        Me.colOwner.Visible = True
        Me.colOwner.VisibleIndex = 2
        '
        'RepositoryItemComboBox1
        '
        Me.RepositoryItemComboBox1.AutoHeight = False
        Me.RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        '
        'colDescription
        '
        Me.colDescription.FieldName = "Description"
        Me.colDescription.Name = "colDescription"
        Me.colDescription.Visible = True
        Me.colDescription.VisibleIndex = 3
        '
        'colField1
        '
        Me.colField1.FieldName = "Field1"
        Me.colField1.Name = "colField1"
        Me.colField1.Visible = True
        Me.colField1.VisibleIndex = 4
        '
        'colField2
        '
        Me.colField2.FieldName = "Field2"
        Me.colField2.Name = "colField2"
        Me.colField2.Visible = True
        Me.colField2.VisibleIndex = 5
        '
        'colField3
        '
        Me.colField3.FieldName = "Field3"
        Me.colField3.Name = "colField3"
        Me.colField3.Visible = True
        Me.colField3.VisibleIndex = 6
        '
        'colField4
        '
        Me.colField4.FieldName = "Field4"
        Me.colField4.Name = "colField4"
        Me.colField4.Visible = True
        Me.colField4.VisibleIndex = 7
        '
        'colField5
        '
        Me.colField5.FieldName = "Field5"
        Me.colField5.Name = "colField5"
        Me.colField5.Visible = True
        Me.colField5.VisibleIndex = 8
        '
        'ApplicationsTableAdapter
        '
        Me.ApplicationsTableAdapter.ClearBeforeFill = True
        '
        'formApplicationManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(625, 224)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formApplicationManager"
        Me.Opacity = 0.9R
        Me.ShowIcon = False
        Me.Text = "Applikationen"
        Me.TopMost = True
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.ResumeLayout(False)
        CType(Me.ListBoxControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ApplicationsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TellanoDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents SplitContainerControl2 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents TellanoDataSet As DataManagerOne.TellanoDataSet
    Friend WithEvents ApplicationsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ApplicationsTableAdapter As DataManagerOne.TellanoDataSetTableAdapters.ApplicationsTableAdapter
    Friend WithEvents DataNavigator1 As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents ListBoxControl1 As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents CardView1 As DevExpress.XtraGrid.Views.Card.CardView
    Friend WithEvents colId As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colApplicationName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colOwner As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colField1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colField2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colField3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colField4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colField5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
End Class
