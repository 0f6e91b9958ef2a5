<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QuickSaveForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(QuickSaveForm))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.EnvName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DatabaseName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Titel1 = New System.Windows.Forms.TextBox()
        Me.CancelSaveDocument = New System.Windows.Forms.Button()
        Me.SaveDocument = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(7, 10)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Environment"
        '
        'EnvName
        '
        Me.EnvName.Enabled = False
        Me.EnvName.Location = New System.Drawing.Point(85, 6)
        Me.EnvName.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.EnvName.Name = "EnvName"
        Me.EnvName.Size = New System.Drawing.Size(70, 23)
        Me.EnvName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(157, 10)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Database"
        '
        'DatabaseName
        '
        Me.DatabaseName.Enabled = False
        Me.DatabaseName.Location = New System.Drawing.Point(220, 6)
        Me.DatabaseName.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.DatabaseName.Name = "DatabaseName"
        Me.DatabaseName.Size = New System.Drawing.Size(217, 23)
        Me.DatabaseName.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(7, 38)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Name"
        '
        'Titel1
        '
        Me.Titel1.Location = New System.Drawing.Point(85, 35)
        Me.Titel1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Titel1.Name = "Titel1"
        Me.Titel1.Size = New System.Drawing.Size(352, 23)
        Me.Titel1.TabIndex = 5
        '
        'CancelSaveDocument
        '
        Me.CancelSaveDocument.ForeColor = System.Drawing.Color.Black
        Me.CancelSaveDocument.Location = New System.Drawing.Point(444, 6)
        Me.CancelSaveDocument.Name = "CancelSaveDocument"
        Me.CancelSaveDocument.Size = New System.Drawing.Size(75, 23)
        Me.CancelSaveDocument.TabIndex = 8
        Me.CancelSaveDocument.Text = "Abbrechen"
        Me.CancelSaveDocument.UseVisualStyleBackColor = True
        '
        'SaveDocument
        '
        Me.SaveDocument.ForeColor = System.Drawing.Color.Black
        Me.SaveDocument.Location = New System.Drawing.Point(444, 35)
        Me.SaveDocument.Name = "SaveDocument"
        Me.SaveDocument.Size = New System.Drawing.Size(75, 23)
        Me.SaveDocument.TabIndex = 9
        Me.SaveDocument.Text = "Speichern"
        Me.SaveDocument.UseVisualStyleBackColor = True
        '
        'QuickSaveForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(526, 64)
        Me.Controls.Add(Me.SaveDocument)
        Me.Controls.Add(Me.CancelSaveDocument)
        Me.Controls.Add(Me.Titel1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DatabaseName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.EnvName)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "QuickSaveForm"
        Me.Opacity = 0.9R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Speichern"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents EnvName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DatabaseName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Titel1 As System.Windows.Forms.TextBox
    Friend WithEvents CancelSaveDocument As System.Windows.Forms.Button
    Friend WithEvents SaveDocument As System.Windows.Forms.Button
End Class
