<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormUserAccount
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
        Me.LabelRepeat = New System.Windows.Forms.Label()
        Me.PasswordRepeat = New System.Windows.Forms.TextBox()
        Me.LabelEmail = New System.Windows.Forms.Label()
        Me.Email = New System.Windows.Forms.TextBox()
        Me.LabelPhone = New System.Windows.Forms.Label()
        Me.Phone = New System.Windows.Forms.TextBox()
        Me.SaveAccount = New System.Windows.Forms.Button()
        Me.CancelAccount = New System.Windows.Forms.Button()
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
        'LabelRepeat
        '
        Me.LabelRepeat.AutoSize = True
        Me.LabelRepeat.Location = New System.Drawing.Point(12, 74)
        Me.LabelRepeat.Name = "LabelRepeat"
        Me.LabelRepeat.Size = New System.Drawing.Size(100, 13)
        Me.LabelRepeat.TabIndex = 4
        Me.LabelRepeat.Text = "Passwort wiederholen"
        '
        'PasswordRepeat
        '
        Me.PasswordRepeat.Location = New System.Drawing.Point(130, 71)
        Me.PasswordRepeat.Name = "PasswordRepeat"
        Me.PasswordRepeat.UseSystemPasswordChar = True
        Me.PasswordRepeat.Size = New System.Drawing.Size(240, 20)
        Me.PasswordRepeat.TabIndex = 5
        '
        'LabelEmail
        '
        Me.LabelEmail.AutoSize = True
        Me.LabelEmail.Location = New System.Drawing.Point(12, 102)
        Me.LabelEmail.Name = "LabelEmail"
        Me.LabelEmail.Size = New System.Drawing.Size(100, 13)
        Me.LabelEmail.TabIndex = 6
        Me.LabelEmail.Text = "E-Mail"
        '
        'Email
        '
        Me.Email.Location = New System.Drawing.Point(130, 99)
        Me.Email.Name = "Email"
        Me.Email.Size = New System.Drawing.Size(240, 20)
        Me.Email.TabIndex = 7
        '
        'LabelPhone
        '
        Me.LabelPhone.AutoSize = True
        Me.LabelPhone.Location = New System.Drawing.Point(12, 130)
        Me.LabelPhone.Name = "LabelPhone"
        Me.LabelPhone.Size = New System.Drawing.Size(100, 13)
        Me.LabelPhone.TabIndex = 8
        Me.LabelPhone.Text = "Telefon"
        '
        'Phone
        '
        Me.Phone.Location = New System.Drawing.Point(130, 127)
        Me.Phone.Name = "Phone"
        Me.Phone.Size = New System.Drawing.Size(240, 20)
        Me.Phone.TabIndex = 9
        '
        'SaveAccount
        '
        Me.SaveAccount.Location = New System.Drawing.Point(214, 163)
        Me.SaveAccount.Name = "SaveAccount"
        Me.SaveAccount.Size = New System.Drawing.Size(75, 23)
        Me.SaveAccount.TabIndex = 10
        Me.SaveAccount.Text = "Speichern"
        Me.SaveAccount.UseVisualStyleBackColor = True
        '
        'CancelAccount
        '
        Me.CancelAccount.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelAccount.Location = New System.Drawing.Point(295, 163)
        Me.CancelAccount.Name = "CancelAccount"
        Me.CancelAccount.Size = New System.Drawing.Size(75, 23)
        Me.CancelAccount.TabIndex = 11
        Me.CancelAccount.Text = "Abbrechen"
        Me.CancelAccount.UseVisualStyleBackColor = True
        '
        'FormUserAccount
        '
        Me.AcceptButton = Me.SaveAccount
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CancelAccount
        Me.ClientSize = New System.Drawing.Size(384, 198)
        Me.Controls.Add(Me.CancelAccount)
        Me.Controls.Add(Me.SaveAccount)
        Me.Controls.Add(Me.Phone)
        Me.Controls.Add(Me.LabelPhone)
        Me.Controls.Add(Me.Email)
        Me.Controls.Add(Me.LabelEmail)
        Me.Controls.Add(Me.PasswordRepeat)
        Me.Controls.Add(Me.LabelRepeat)
        Me.Controls.Add(Me.Password)
        Me.Controls.Add(Me.LabelPassword)
        Me.Controls.Add(Me.UserName)
        Me.Controls.Add(Me.LabelUser)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormUserAccount"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Benutzerkonto"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelUser As System.Windows.Forms.Label
    Friend WithEvents UserName As System.Windows.Forms.TextBox
    Friend WithEvents LabelPassword As System.Windows.Forms.Label
    Friend WithEvents Password As System.Windows.Forms.TextBox
    Friend WithEvents LabelRepeat As System.Windows.Forms.Label
    Friend WithEvents PasswordRepeat As System.Windows.Forms.TextBox
    Friend WithEvents LabelEmail As System.Windows.Forms.Label
    Friend WithEvents Email As System.Windows.Forms.TextBox
    Friend WithEvents LabelPhone As System.Windows.Forms.Label
    Friend WithEvents Phone As System.Windows.Forms.TextBox
    Friend WithEvents SaveAccount As System.Windows.Forms.Button
    Friend WithEvents CancelAccount As System.Windows.Forms.Button
End Class
