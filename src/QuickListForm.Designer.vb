<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QuickListForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(QuickListForm))
        Me.QuickListBox = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'QuickListBox
        '
        Me.QuickListBox.BackColor = System.Drawing.SystemColors.Control
        Me.QuickListBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.QuickListBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.QuickListBox.Font = New System.Drawing.Font("Consolas", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuickListBox.ForeColor = System.Drawing.Color.Black
        Me.QuickListBox.FormattingEnabled = True
        Me.QuickListBox.ItemHeight = 15
        Me.QuickListBox.Location = New System.Drawing.Point(0, 0)
        Me.QuickListBox.Name = "QuickListBox"
        Me.QuickListBox.Size = New System.Drawing.Size(591, 137)
        Me.QuickListBox.TabIndex = 0
        '
        'QuickListForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(591, 137)
        Me.Controls.Add(Me.QuickListBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "QuickListForm"
        Me.Opacity = 0.9R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dokument Öffnen"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents QuickListBox As System.Windows.Forms.ListBox
End Class
