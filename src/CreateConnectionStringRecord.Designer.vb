<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CreateConnectionStringRecord
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CreateConnectionStringRecord))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtConnectionName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.listConnectionEnvironment = New System.Windows.Forms.ListBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.boxConnectionString = New System.Windows.Forms.TextBox()
        Me.Ampel_Rot = New System.Windows.Forms.PictureBox()
        Me.Ampel_Gelb = New System.Windows.Forms.PictureBox()
        Me.Ampel_Gruen = New System.Windows.Forms.PictureBox()
        Me.btnTestConnection = New System.Windows.Forms.Button()
        Me.listConnectionProvider = New System.Windows.Forms.ListBox()
        Me.chkStatus = New System.Windows.Forms.CheckBox()
        Me.SaveConnection = New System.Windows.Forms.Button()
        Me.ShowOleDbWizard = New System.Windows.Forms.Button()
        CType(Me.Ampel_Rot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ampel_Gelb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ampel_Gruen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name in der Liste"
        '
        'txtConnectionName
        '
        Me.txtConnectionName.Location = New System.Drawing.Point(137, 6)
        Me.txtConnectionName.Name = "txtConnectionName"
        Me.txtConnectionName.Size = New System.Drawing.Size(239, 20)
        Me.txtConnectionName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(115, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Datenbank Umgebung"
        '
        'listConnectionEnvironment
        '
        Me.listConnectionEnvironment.FormattingEnabled = True
        Me.listConnectionEnvironment.Location = New System.Drawing.Point(137, 29)
        Me.listConnectionEnvironment.Name = "listConnectionEnvironment"
        Me.listConnectionEnvironment.Size = New System.Drawing.Size(239, 69)
        Me.listConnectionEnvironment.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 107)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Definition"
        '
        'boxConnectionString
        '
        Me.boxConnectionString.BackColor = System.Drawing.SystemColors.MenuText
        Me.boxConnectionString.ForeColor = System.Drawing.Color.LightGreen
        Me.boxConnectionString.Location = New System.Drawing.Point(6, 128)
        Me.boxConnectionString.Multiline = True
        Me.boxConnectionString.Name = "boxConnectionString"
        Me.boxConnectionString.Size = New System.Drawing.Size(426, 116)
        Me.boxConnectionString.TabIndex = 5
        '
        'Ampel_Rot
        '
        Me.Ampel_Rot.Image = My.Resources.Resources.Ampel_Rot
        Me.Ampel_Rot.Location = New System.Drawing.Point(391, 6)
        Me.Ampel_Rot.Name = "Ampel_Rot"
        Me.Ampel_Rot.Size = New System.Drawing.Size(41, 92)
        Me.Ampel_Rot.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ampel_Rot.TabIndex = 6
        Me.Ampel_Rot.TabStop = False
        '
        'Ampel_Gelb
        '
        Me.Ampel_Gelb.Image = My.Resources.Resources.Ampel_Gelb
        Me.Ampel_Gelb.Location = New System.Drawing.Point(391, 6)
        Me.Ampel_Gelb.Name = "Ampel_Gelb"
        Me.Ampel_Gelb.Size = New System.Drawing.Size(41, 92)
        Me.Ampel_Gelb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ampel_Gelb.TabIndex = 7
        Me.Ampel_Gelb.TabStop = False
        '
        'Ampel_Gruen
        '
        Me.Ampel_Gruen.Image = My.Resources.Resources.Ampel_Grün
        Me.Ampel_Gruen.Location = New System.Drawing.Point(391, 6)
        Me.Ampel_Gruen.Name = "Ampel_Gruen"
        Me.Ampel_Gruen.Size = New System.Drawing.Size(41, 92)
        Me.Ampel_Gruen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ampel_Gruen.TabIndex = 8
        Me.Ampel_Gruen.TabStop = False
        '
        'btnTestConnection
        '
        Me.btnTestConnection.Location = New System.Drawing.Point(194, 102)
        Me.btnTestConnection.Name = "btnTestConnection"
        Me.btnTestConnection.Size = New System.Drawing.Size(105, 23)
        Me.btnTestConnection.TabIndex = 9
        Me.btnTestConnection.Text = "Verbindung Testen"
        Me.btnTestConnection.UseVisualStyleBackColor = True
        '
        'listConnectionProvider
        '
        Me.listConnectionProvider.FormattingEnabled = True
        Me.listConnectionProvider.Items.AddRange(New Object() {"SQL Server", "Oracle", "OleDb", "MySql"})
        Me.listConnectionProvider.Location = New System.Drawing.Point(9, 42)
        Me.listConnectionProvider.Name = "listConnectionProvider"
        Me.listConnectionProvider.Size = New System.Drawing.Size(127, 56)
        Me.listConnectionProvider.TabIndex = 10
        '
        'chkStatus
        '
        Me.chkStatus.AutoSize = True
        Me.chkStatus.Checked = True
        Me.chkStatus.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkStatus.Location = New System.Drawing.Point(387, 106)
        Me.chkStatus.Name = "chkStatus"
        Me.chkStatus.Size = New System.Drawing.Size(50, 17)
        Me.chkStatus.TabIndex = 11
        Me.chkStatus.Text = "Aktiv"
        Me.chkStatus.UseVisualStyleBackColor = True
        '
        'SaveConnection
        '
        Me.SaveConnection.Location = New System.Drawing.Point(305, 102)
        Me.SaveConnection.Name = "SaveConnection"
        Me.SaveConnection.Size = New System.Drawing.Size(68, 23)
        Me.SaveConnection.TabIndex = 12
        Me.SaveConnection.Text = "Speichern"
        Me.SaveConnection.UseVisualStyleBackColor = True
        '
        'ShowOleDbWizard
        '
        Me.ShowOleDbWizard.Location = New System.Drawing.Point(73, 102)
        Me.ShowOleDbWizard.Name = "ShowOleDbWizard"
        Me.ShowOleDbWizard.Size = New System.Drawing.Size(115, 23)
        Me.ShowOleDbWizard.TabIndex = 13
        Me.ShowOleDbWizard.Text = "Assistenten Starten"
        Me.ShowOleDbWizard.UseVisualStyleBackColor = True
        '
        'CreateConnectionStringRecord
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(439, 250)
        Me.Controls.Add(Me.ShowOleDbWizard)
        Me.Controls.Add(Me.SaveConnection)
        Me.Controls.Add(Me.chkStatus)
        Me.Controls.Add(Me.listConnectionProvider)
        Me.Controls.Add(Me.btnTestConnection)
        Me.Controls.Add(Me.Ampel_Gruen)
        Me.Controls.Add(Me.Ampel_Gelb)
        Me.Controls.Add(Me.Ampel_Rot)
        Me.Controls.Add(Me.boxConnectionString)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.listConnectionEnvironment)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtConnectionName)
        Me.Controls.Add(Me.Label1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CreateConnectionStringRecord"
        Me.Opacity = 0.8R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Neue Datenbank Verbindung"
        Me.TopMost = True
        CType(Me.Ampel_Rot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ampel_Gelb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ampel_Gruen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtConnectionName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents listConnectionEnvironment As System.Windows.Forms.ListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents boxConnectionString As System.Windows.Forms.TextBox
    Friend WithEvents Ampel_Rot As System.Windows.Forms.PictureBox
    Friend WithEvents Ampel_Gelb As System.Windows.Forms.PictureBox
    Friend WithEvents Ampel_Gruen As System.Windows.Forms.PictureBox
    Friend WithEvents btnTestConnection As System.Windows.Forms.Button
    Friend WithEvents listConnectionProvider As System.Windows.Forms.ListBox
    Friend WithEvents chkStatus As System.Windows.Forms.CheckBox
    Friend WithEvents SaveConnection As System.Windows.Forms.Button
    Friend WithEvents ShowOleDbWizard As System.Windows.Forms.Button
End Class
