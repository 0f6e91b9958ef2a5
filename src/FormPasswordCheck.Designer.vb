<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPasswordCheck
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
        Me.LabelUser = New System.Windows.Forms.Label()
        Me.UserName = New System.Windows.Forms.TextBox()
        Me.LabelPassword = New System.Windows.Forms.Label()
        Me.Password = New System.Windows.Forms.TextBox()
        Me.CheckPassword = New System.Windows.Forms.Button()
        Me.CancelCheck = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelUser
        '
        Me.LabelUser.AutoSize = True
        Me.LabelUser.Location = New System.Drawing.Point(12, 18)
        Me.LabelUser.Name = "LabelUser"
        Me.LabelUser.Size = New System.Drawing.Size(100, 13)
        Me.LabelUser.TabIndex = 0
        Me.LabelUser.Text = "Benutzer"
        '
        'UserName
        '
        Me.UserName.Location = New System.Drawing.Point(130, 15)
        Me.UserName.Name = "UserName"
        Me.UserName.ReadOnly = True
        Me.UserName.Size = New System.Drawing.Size(240, 20)
        Me.UserName.TabIndex = 1
        '
        'LabelPassword
        '
        Me.LabelPassword.AutoSize = True
        Me.LabelPassword.Location = New System.Drawing.Point(12, 46)
        Me.LabelPassword.Name = "LabelPassword"
        Me.LabelPassword.Size = New System.Drawing.Size(100, 13)
        Me.LabelPassword.TabIndex = 2
        Me.LabelPassword.Text = "Passwort"
        '
        'Password
        '
        Me.Password.Location = New System.Drawing.Point(130, 43)
        Me.Password.Name = "Password"
        Me.Password.UseSystemPasswordChar = True
        Me.Password.Size = New System.Drawing.Size(240, 20)
        Me.Password.TabIndex = 3
        '
        'CheckPassword
        '
        Me.CheckPassword.Location = New System.Drawing.Point(214, 79)
        Me.CheckPassword.Name = "CheckPassword"
        Me.CheckPassword.Size = New System.Drawing.Size(75, 23)
        Me.CheckPassword.TabIndex = 4
        Me.CheckPassword.Text = "OK"
        Me.CheckPassword.UseVisualStyleBackColor = True
        '
        'CancelCheck
        '
        Me.CancelCheck.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelCheck.Location = New System.Drawing.Point(295, 79)
        Me.CancelCheck.Name = "CancelCheck"
        Me.CancelCheck.Size = New System.Drawing.Size(75, 23)
        Me.CancelCheck.TabIndex = 5
        Me.CancelCheck.Text = "Abbrechen"
        Me.CancelCheck.UseVisualStyleBackColor = True
        '
        'FormPasswordCheck
        '
        Me.AcceptButton = Me.CheckPassword
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CancelCheck
        Me.ClientSize = New System.Drawing.Size(384, 114)
        Me.Controls.Add(Me.CancelCheck)
        Me.Controls.Add(Me.CheckPassword)
        Me.Controls.Add(Me.Password)
        Me.Controls.Add(Me.LabelPassword)
        Me.Controls.Add(Me.UserName)
        Me.Controls.Add(Me.LabelUser)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormPasswordCheck"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Passwort"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelUser As System.Windows.Forms.Label
    Friend WithEvents UserName As System.Windows.Forms.TextBox
    Friend WithEvents LabelPassword As System.Windows.Forms.Label
    Friend WithEvents Password As System.Windows.Forms.TextBox
    Friend WithEvents CheckPassword As System.Windows.Forms.Button
    Friend WithEvents CancelCheck As System.Windows.Forms.Button
End Class
