<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyConsoleWindow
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MyConsoleWindow))
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.ProcessDefinitionTabBar = New DevExpress.XtraTab.XtraTabControl()
        Me.ProcessDefinition = New DevExpress.XtraTab.XtraTabPage()
        Me.SplitContainerControl2 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.ImageListBoxControl1 = New DevExpress.XtraEditors.ImageListBoxControl()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.ProcessorList = New DevExpress.XtraEditors.ImageListBoxControl()
        Me.Password = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.UserName = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.IsProfileLoad = New DevExpress.XtraEditors.CheckEdit()
        Me.IsErrorDialog = New DevExpress.XtraEditors.CheckEdit()
        Me.IsNewWindow = New DevExpress.XtraEditors.CheckEdit()
        Me.IsShellProcess = New DevExpress.XtraEditors.CheckEdit()
        Me.MemoText = New System.Windows.Forms.TextBox()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.ArgumentDown = New DevExpress.XtraEditors.SimpleButton()
        Me.ArgumentUp = New DevExpress.XtraEditors.SimpleButton()
        Me.RemoveArgument = New DevExpress.XtraEditors.SimpleButton()
        Me.AddArgument = New DevExpress.XtraEditors.SimpleButton()
        Me.ArgumentList = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.SelectFile = New DevExpress.XtraEditors.SimpleButton()
        Me.FileName = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.Log = New DevExpress.XtraTab.XtraTabPage()
        Me.LogOutput = New System.Windows.Forms.RichTextBox()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.ProcessDefinitionTabBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ProcessDefinitionTabBar.SuspendLayout()
        Me.ProcessDefinition.SuspendLayout()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl2.SuspendLayout()
        CType(Me.ImageListBoxControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProcessorList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Password.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UserName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IsProfileLoad.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IsErrorDialog.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IsNewWindow.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IsShellProcess.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArgumentList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Log.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.IsSplitterFixed = True
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.ProcessDefinitionTabBar)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(795, 387)
        Me.SplitContainerControl1.SplitterPosition = 0
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'ProcessDefinitionTabBar
        '
        Me.ProcessDefinitionTabBar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProcessDefinitionTabBar.Location = New System.Drawing.Point(0, 0)
        Me.ProcessDefinitionTabBar.Name = "ProcessDefinitionTabBar"
        Me.ProcessDefinitionTabBar.SelectedTabPage = Me.ProcessDefinition
        Me.ProcessDefinitionTabBar.Size = New System.Drawing.Size(795, 382)
        Me.ProcessDefinitionTabBar.TabIndex = 0
        Me.ProcessDefinitionTabBar.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.ProcessDefinition, Me.Log})
        '
        'ProcessDefinition
        '
        Me.ProcessDefinition.Controls.Add(Me.SplitContainerControl2)
        Me.ProcessDefinition.Name = "ProcessDefinition"
        Me.ProcessDefinition.Size = New System.Drawing.Size(789, 354)
        Me.ProcessDefinition.Text = "Process Definition"
        '
        'SplitContainerControl2
        '
        Me.SplitContainerControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl2.Name = "SplitContainerControl2"
        '
        'SplitContainerControl2.Panel1
        '
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.ImageListBoxControl1)
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.LabelControl3)
        Me.SplitContainerControl2.Panel1.Text = "Panel1"
        '
        'SplitContainerControl2.Panel2
        '
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.LabelControl7)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.LabelControl6)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.SimpleButton3)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.SimpleButton2)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.SimpleButton1)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.ProcessorList)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.Password)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.LabelControl5)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.UserName)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.LabelControl4)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.IsProfileLoad)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.IsErrorDialog)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.IsNewWindow)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.IsShellProcess)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.MemoText)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.LabelControl2)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.ArgumentDown)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.ArgumentUp)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.RemoveArgument)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.AddArgument)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.ArgumentList)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.SelectFile)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.FileName)
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.LabelControl1)
        Me.SplitContainerControl2.Panel2.Text = "Panel2"
        Me.SplitContainerControl2.Size = New System.Drawing.Size(789, 354)
        Me.SplitContainerControl2.SplitterPosition = 218
        Me.SplitContainerControl2.TabIndex = 1
        Me.SplitContainerControl2.Text = "SplitContainerControl2"
        '
        'ImageListBoxControl1
        '
        Me.ImageListBoxControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImageListBoxControl1.ImageList = Me.ImageCollection1
        Me.ImageListBoxControl1.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageListBoxItem() {New DevExpress.XtraEditors.Controls.ImageListBoxItem("ProzessID", 0)})
        Me.ImageListBoxControl1.Location = New System.Drawing.Point(0, 0)
        Me.ImageListBoxControl1.Name = "ImageListBoxControl1"
        Me.ImageListBoxControl1.Size = New System.Drawing.Size(218, 354)
        Me.ImageListBoxControl1.TabIndex = 0
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(31, 84)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(93, 13)
        Me.LabelControl3.TabIndex = 9
        Me.LabelControl3.Text = "Process Description"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(20, 155)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(55, 13)
        Me.LabelControl7.TabIndex = 24
        Me.LabelControl7.Text = "Typisierung"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(20, 231)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(28, 13)
        Me.LabelControl6.TabIndex = 23
        Me.LabelControl6.Text = "Memo"
        '
        'SimpleButton3
        '
        Me.SimpleButton3.Location = New System.Drawing.Point(479, 321)
        Me.SimpleButton3.LookAndFeel.SkinName = "Office 2013"
        Me.SimpleButton3.LookAndFeel.UseDefaultLookAndFeel = False
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(75, 23)
        Me.SimpleButton3.TabIndex = 22
        Me.SimpleButton3.Text = "Cancel"
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Location = New System.Drawing.Point(398, 321)
        Me.SimpleButton2.LookAndFeel.SkinName = "Office 2013"
        Me.SimpleButton2.LookAndFeel.UseDefaultLookAndFeel = False
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(75, 23)
        Me.SimpleButton2.TabIndex = 21
        Me.SimpleButton2.Text = "Save"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Location = New System.Drawing.Point(289, 321)
        Me.SimpleButton1.LookAndFeel.SkinName = "Office 2013"
        Me.SimpleButton1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(75, 23)
        Me.SimpleButton1.TabIndex = 20
        Me.SimpleButton1.Text = "Test (Run)"
        '
        'ProcessorList
        '
        Me.ProcessorList.Location = New System.Drawing.Point(367, 178)
        Me.ProcessorList.Name = "ProcessorList"
        Me.ProcessorList.Size = New System.Drawing.Size(187, 48)
        Me.ProcessorList.TabIndex = 19
        '
        'Password
        '
        Me.Password.Location = New System.Drawing.Point(79, 204)
        Me.Password.Name = "Password"
        Me.Password.Size = New System.Drawing.Size(274, 20)
        Me.Password.TabIndex = 18
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(20, 207)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(44, 13)
        Me.LabelControl5.TabIndex = 17
        Me.LabelControl5.Text = "Passwort"
        '
        'UserName
        '
        Me.UserName.Location = New System.Drawing.Point(79, 178)
        Me.UserName.Name = "UserName"
        Me.UserName.Size = New System.Drawing.Size(274, 20)
        Me.UserName.TabIndex = 16
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(20, 178)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(43, 13)
        Me.LabelControl4.TabIndex = 15
        Me.LabelControl4.Text = "Benutzer"
        '
        'IsProfileLoad
        '
        Me.IsProfileLoad.Location = New System.Drawing.Point(365, 153)
        Me.IsProfileLoad.Name = "IsProfileLoad"
        Me.IsProfileLoad.Properties.Caption = "Profil Laden"
        Me.IsProfileLoad.Size = New System.Drawing.Size(75, 19)
        Me.IsProfileLoad.TabIndex = 14
        '
        'IsErrorDialog
        '
        Me.IsErrorDialog.Location = New System.Drawing.Point(275, 153)
        Me.IsErrorDialog.Name = "IsErrorDialog"
        Me.IsErrorDialog.Properties.Caption = "Error Dialog"
        Me.IsErrorDialog.Size = New System.Drawing.Size(109, 19)
        Me.IsErrorDialog.TabIndex = 13
        '
        'IsNewWindow
        '
        Me.IsNewWindow.Location = New System.Drawing.Point(173, 153)
        Me.IsNewWindow.Name = "IsNewWindow"
        Me.IsNewWindow.Properties.Caption = "Neues Fenster"
        Me.IsNewWindow.Size = New System.Drawing.Size(111, 19)
        Me.IsNewWindow.TabIndex = 12
        '
        'IsShellProcess
        '
        Me.IsShellProcess.Location = New System.Drawing.Point(77, 153)
        Me.IsShellProcess.Name = "IsShellProcess"
        Me.IsShellProcess.Properties.Caption = "Shell Prozess"
        Me.IsShellProcess.Size = New System.Drawing.Size(90, 19)
        Me.IsShellProcess.TabIndex = 11
        '
        'MemoText
        '
        Me.MemoText.Location = New System.Drawing.Point(79, 231)
        Me.MemoText.Multiline = True
        Me.MemoText.Name = "MemoText"
        Me.MemoText.Size = New System.Drawing.Size(475, 79)
        Me.MemoText.TabIndex = 10
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(20, 37)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(53, 13)
        Me.LabelControl2.TabIndex = 8
        Me.LabelControl2.Text = "Argumente"
        '
        'ArgumentDown
        '
        Me.ArgumentDown.Location = New System.Drawing.Point(479, 124)
        Me.ArgumentDown.LookAndFeel.SkinName = "Office 2013"
        Me.ArgumentDown.LookAndFeel.UseDefaultLookAndFeel = False
        Me.ArgumentDown.Name = "ArgumentDown"
        Me.ArgumentDown.Size = New System.Drawing.Size(75, 23)
        Me.ArgumentDown.TabIndex = 7
        Me.ArgumentDown.Text = "Move Down"
        '
        'ArgumentUp
        '
        Me.ArgumentUp.Location = New System.Drawing.Point(479, 95)
        Me.ArgumentUp.LookAndFeel.SkinName = "Office 2013"
        Me.ArgumentUp.LookAndFeel.UseDefaultLookAndFeel = False
        Me.ArgumentUp.Name = "ArgumentUp"
        Me.ArgumentUp.Size = New System.Drawing.Size(75, 23)
        Me.ArgumentUp.TabIndex = 6
        Me.ArgumentUp.Text = "Move Up"
        '
        'RemoveArgument
        '
        Me.RemoveArgument.Location = New System.Drawing.Point(479, 66)
        Me.RemoveArgument.LookAndFeel.SkinName = "Office 2013"
        Me.RemoveArgument.LookAndFeel.UseDefaultLookAndFeel = False
        Me.RemoveArgument.Name = "RemoveArgument"
        Me.RemoveArgument.Size = New System.Drawing.Size(75, 23)
        Me.RemoveArgument.TabIndex = 5
        Me.RemoveArgument.Text = "Remove"
        '
        'AddArgument
        '
        Me.AddArgument.Location = New System.Drawing.Point(479, 37)
        Me.AddArgument.LookAndFeel.SkinName = "Office 2013"
        Me.AddArgument.LookAndFeel.UseDefaultLookAndFeel = False
        Me.AddArgument.Name = "AddArgument"
        Me.AddArgument.Size = New System.Drawing.Size(75, 23)
        Me.AddArgument.TabIndex = 4
        Me.AddArgument.Text = "Add"
        '
        'ArgumentList
        '
        Me.ArgumentList.Location = New System.Drawing.Point(79, 37)
        Me.ArgumentList.Name = "ArgumentList"
        Me.ArgumentList.Size = New System.Drawing.Size(394, 110)
        Me.ArgumentList.TabIndex = 3
        '
        'SelectFile
        '
        Me.SelectFile.Location = New System.Drawing.Point(479, 8)
        Me.SelectFile.LookAndFeel.SkinName = "Office 2013"
        Me.SelectFile.LookAndFeel.UseDefaultLookAndFeel = False
        Me.SelectFile.Name = "SelectFile"
        Me.SelectFile.Size = New System.Drawing.Size(75, 23)
        Me.SelectFile.TabIndex = 2
        Me.SelectFile.Text = "Browse"
        '
        'FileName
        '
        Me.FileName.Location = New System.Drawing.Point(79, 11)
        Me.FileName.Name = "FileName"
        Me.FileName.Size = New System.Drawing.Size(394, 20)
        Me.FileName.TabIndex = 1
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(20, 14)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Datei Pfad"
        '
        'Log
        '
        Me.Log.Controls.Add(Me.LogOutput)
        Me.Log.Name = "Log"
        Me.Log.Size = New System.Drawing.Size(789, 354)
        Me.Log.Text = "Output (Log)"
        '
        'LogOutput
        '
        Me.LogOutput.BackColor = System.Drawing.Color.Black
        Me.LogOutput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LogOutput.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogOutput.ForeColor = System.Drawing.Color.LightGreen
        Me.LogOutput.Location = New System.Drawing.Point(0, 0)
        Me.LogOutput.Name = "LogOutput"
        Me.LogOutput.Size = New System.Drawing.Size(789, 354)
        Me.LogOutput.TabIndex = 0
        Me.LogOutput.Text = "Console Log"
        '
        'MyConsoleWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(795, 387)
        Me.ControlBox = False
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MyConsoleWindow"
        Me.Text = "Microsoft Process Commander"
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.ProcessDefinitionTabBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ProcessDefinitionTabBar.ResumeLayout(False)
        Me.ProcessDefinition.ResumeLayout(False)
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.ResumeLayout(False)
        CType(Me.ImageListBoxControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProcessorList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Password.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UserName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IsProfileLoad.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IsErrorDialog.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IsNewWindow.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IsShellProcess.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArgumentList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Log.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents ProcessDefinitionTabBar As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents ProcessDefinition As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents SplitContainerControl2 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents ImageListBoxControl1 As DevExpress.XtraEditors.ImageListBoxControl
    Friend WithEvents Log As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents ArgumentDown As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ArgumentUp As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents RemoveArgument As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents AddArgument As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ArgumentList As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents SelectFile As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents FileName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents MemoText As System.Windows.Forms.TextBox
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents IsShellProcess As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents IsErrorDialog As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents IsNewWindow As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ProcessorList As DevExpress.XtraEditors.ImageListBoxControl
    Friend WithEvents Password As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents UserName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents IsProfileLoad As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LogOutput As System.Windows.Forms.RichTextBox
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
End Class
