<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LizenzManager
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
        Me.LicenseState = New System.Windows.Forms.Label()
        Me.KeyLabel = New System.Windows.Forms.Label()
        Me.LicenseKeyBox = New System.Windows.Forms.TextBox()
        Me.CheckLicense = New System.Windows.Forms.Button()
        Me.CloseLicense = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LicenseState
        '
        Me.LicenseState.AutoSize = True
        Me.LicenseState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LicenseState.Location = New System.Drawing.Point(12, 15)
        Me.LicenseState.Name = "LicenseState"
        Me.LicenseState.Size = New System.Drawing.Size(170, 16)
        Me.LicenseState.TabIndex = 0
        Me.LicenseState.Text = "Keine gültige Lizenz vorhanden."
        '
        'KeyLabel
        '
        Me.KeyLabel.AutoSize = True
        Me.KeyLabel.Location = New System.Drawing.Point(12, 48)
        Me.KeyLabel.Name = "KeyLabel"
        Me.KeyLabel.Size = New System.Drawing.Size(82, 13)
        Me.KeyLabel.TabIndex = 1
        Me.KeyLabel.Text = "Lizenzschlüssel"
        '
        'LicenseKeyBox
        '
        Me.LicenseKeyBox.Location = New System.Drawing.Point(12, 64)
        Me.LicenseKeyBox.Name = "LicenseKeyBox"
        Me.LicenseKeyBox.Size = New System.Drawing.Size(360, 20)
        Me.LicenseKeyBox.TabIndex = 2
        '
        'CheckLicense
        '
        Me.CheckLicense.Location = New System.Drawing.Point(216, 98)
        Me.CheckLicense.Name = "CheckLicense"
        Me.CheckLicense.Size = New System.Drawing.Size(75, 23)
        Me.CheckLicense.TabIndex = 3
        Me.CheckLicense.Text = "Prüfen"
        Me.CheckLicense.UseVisualStyleBackColor = True
        '
        'CloseLicense
        '
        Me.CloseLicense.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseLicense.Location = New System.Drawing.Point(297, 98)
        Me.CloseLicense.Name = "CloseLicense"
        Me.CloseLicense.Size = New System.Drawing.Size(75, 23)
        Me.CloseLicense.TabIndex = 4
        Me.CloseLicense.Text = "Schließen"
        Me.CloseLicense.UseVisualStyleBackColor = True
        '
        'LizenzManager
        '
        Me.AcceptButton = Me.CheckLicense
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CloseLicense
        Me.ClientSize = New System.Drawing.Size(384, 133)
        Me.Controls.Add(Me.CloseLicense)
        Me.Controls.Add(Me.CheckLicense)
        Me.Controls.Add(Me.LicenseKeyBox)
        Me.Controls.Add(Me.KeyLabel)
        Me.Controls.Add(Me.LicenseState)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LizenzManager"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lizenz Manager"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LicenseState As System.Windows.Forms.Label
    Friend WithEvents KeyLabel As System.Windows.Forms.Label
    Friend WithEvents LicenseKeyBox As System.Windows.Forms.TextBox
    Friend WithEvents CheckLicense As System.Windows.Forms.Button
    Friend WithEvents CloseLicense As System.Windows.Forms.Button
End Class
