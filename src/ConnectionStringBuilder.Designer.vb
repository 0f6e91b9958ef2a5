<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConnectionStringBuilder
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
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConnectionStringBuilder))
        Me.BuildButton = New System.Windows.Forms.Button
        Me.Label = New System.Windows.Forms.Label
        Me.CnnTypeCombo = New System.Windows.Forms.ComboBox
        Me.AllowTestCheckBox = New System.Windows.Forms.CheckBox
        Me.AllowAdvPropsCheckBox = New System.Windows.Forms.CheckBox
        Me.UsePreferedSizeCheckBox = New System.Windows.Forms.CheckBox
        Me.dbdlg = New System.Data.Common.ConnectionStringDialog.DBConnectionStringDialog
        Me.SuspendLayout()
        '
        'BuildButton
        '
        Me.BuildButton.Location = New System.Drawing.Point(375, 5)
        Me.BuildButton.Name = "BuildButton"
        Me.BuildButton.Size = New System.Drawing.Size(79, 23)
        Me.BuildButton.TabIndex = 0
        Me.BuildButton.Text = "Build ..."
        Me.BuildButton.UseVisualStyleBackColor = True
        '
        'Label
        '
        Me.Label.AutoSize = True
        Me.Label.Location = New System.Drawing.Point(12, 9)
        Me.Label.Name = "Label"
        Me.Label.Size = New System.Drawing.Size(121, 13)
        Me.Label.TabIndex = 2
        Me.Label.Text = "Connection String Type:"
        '
        'CnnTypeCombo
        '
        Me.CnnTypeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CnnTypeCombo.FormattingEnabled = True
        Me.CnnTypeCombo.Location = New System.Drawing.Point(137, 6)
        Me.CnnTypeCombo.Name = "CnnTypeCombo"
        Me.CnnTypeCombo.Size = New System.Drawing.Size(232, 21)
        Me.CnnTypeCombo.TabIndex = 3
        '
        'AllowTestCheckBox
        '
        Me.AllowTestCheckBox.AutoSize = True
        Me.AllowTestCheckBox.Checked = True
        Me.AllowTestCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AllowTestCheckBox.Location = New System.Drawing.Point(12, 30)
        Me.AllowTestCheckBox.Name = "AllowTestCheckBox"
        Me.AllowTestCheckBox.Size = New System.Drawing.Size(132, 17)
        Me.AllowTestCheckBox.TabIndex = 4
        Me.AllowTestCheckBox.Text = "Allow Test Connection"
        Me.AllowTestCheckBox.UseVisualStyleBackColor = True
        '
        'AllowAdvPropsCheckBox
        '
        Me.AllowAdvPropsCheckBox.AutoSize = True
        Me.AllowAdvPropsCheckBox.Checked = True
        Me.AllowAdvPropsCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AllowAdvPropsCheckBox.Location = New System.Drawing.Point(150, 30)
        Me.AllowAdvPropsCheckBox.Name = "AllowAdvPropsCheckBox"
        Me.AllowAdvPropsCheckBox.Size = New System.Drawing.Size(174, 17)
        Me.AllowAdvPropsCheckBox.TabIndex = 5
        Me.AllowAdvPropsCheckBox.Text = "Allow Edit Advanced Properties"
        Me.AllowAdvPropsCheckBox.UseVisualStyleBackColor = True
        '
        'UsePreferedSizeCheckBox
        '
        Me.UsePreferedSizeCheckBox.AutoSize = True
        Me.UsePreferedSizeCheckBox.Checked = True
        Me.UsePreferedSizeCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UsePreferedSizeCheckBox.Location = New System.Drawing.Point(12, 53)
        Me.UsePreferedSizeCheckBox.Name = "UsePreferedSizeCheckBox"
        Me.UsePreferedSizeCheckBox.Size = New System.Drawing.Size(111, 17)
        Me.UsePreferedSizeCheckBox.TabIndex = 6
        Me.UsePreferedSizeCheckBox.Text = "Use Prefered Size"
        Me.UsePreferedSizeCheckBox.UseVisualStyleBackColor = True
        '
        'dbdlg
        '
        Me.dbdlg.ConnectionString = ""
        Me.dbdlg.CustomEditorControl = Nothing
        Me.dbdlg.Title = ""
        '
        'ConnectionStringBuilder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(459, 30)
        Me.Controls.Add(Me.UsePreferedSizeCheckBox)
        Me.Controls.Add(Me.AllowAdvPropsCheckBox)
        Me.Controls.Add(Me.AllowTestCheckBox)
        Me.Controls.Add(Me.CnnTypeCombo)
        Me.Controls.Add(Me.Label)
        Me.Controls.Add(Me.BuildButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ConnectionStringBuilder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Connection String Builder"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BuildButton As System.Windows.Forms.Button
    Friend WithEvents Label As System.Windows.Forms.Label
    Friend WithEvents CnnTypeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents AllowTestCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents AllowAdvPropsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents UsePreferedSizeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents dbdlg As System.Data.Common.ConnectionStringDialog.DBConnectionStringDialog

End Class
