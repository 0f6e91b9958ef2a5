<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SupportRequestForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SupportRequestForm))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ReplyAddress = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SendRequest = New System.Windows.Forms.Button()
        Me.SupportRequestText = New DevExpress.XtraRichEdit.RichEditControl()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.AddAttachment = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.AttachmentList = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(589, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Mit diesem Formular eröffnen Sie ein kostenloses Support Ticket. Sie erhalten eine" & _
            " Kopie des Ticket an Ihre E-Mail Adresse."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "E-Mail Adresse:"
        '
        'ReplyAddress
        '
        Me.ReplyAddress.Location = New System.Drawing.Point(98, 25)
        Me.ReplyAddress.Name = "ReplyAddress"
        Me.ReplyAddress.Size = New System.Drawing.Size(272, 20)
        Me.ReplyAddress.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(376, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(221, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "(Die Antwort wird an diese Adresse gesendet)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(213, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Bitte verfassen Sie im Textfeld Ihre Anfrage."
        '
        'SendRequest
        '
        Me.SendRequest.Location = New System.Drawing.Point(519, 511)
        Me.SendRequest.Name = "SendRequest"
        Me.SendRequest.Size = New System.Drawing.Size(75, 23)
        Me.SendRequest.TabIndex = 3
        Me.SendRequest.Text = "Senden"
        Me.SendRequest.UseVisualStyleBackColor = True
        '
        'SupportRequestText
        '
        Me.SupportRequestText.ActiveViewType = DevExpress.XtraRichEdit.RichEditViewType.Simple
        Me.SupportRequestText.Appearance.Text.Font = New System.Drawing.Font("Consolas", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SupportRequestText.Appearance.Text.Options.UseFont = True
        Me.SupportRequestText.Location = New System.Drawing.Point(15, 69)
        Me.SupportRequestText.LookAndFeel.SkinName = "Office 2013"
        Me.SupportRequestText.LookAndFeel.UseDefaultLookAndFeel = False
        Me.SupportRequestText.Name = "SupportRequestText"
        Me.SupportRequestText.Options.Export.Html.EmbedImages = True
        Me.SupportRequestText.Options.MailMerge.KeepLastParagraph = False
        Me.SupportRequestText.Size = New System.Drawing.Size(579, 436)
        Me.SupportRequestText.TabIndex = 2
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'AddAttachment
        '
        Me.AddAttachment.Location = New System.Drawing.Point(15, 511)
        Me.AddAttachment.Name = "AddAttachment"
        Me.AddAttachment.Size = New System.Drawing.Size(112, 23)
        Me.AddAttachment.TabIndex = 5
        Me.AddAttachment.Text = "Datei Anhängen"
        Me.AddAttachment.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(133, 516)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Anhänge:"
        '
        'AttachmentList
        '
        Me.AttachmentList.FormattingEnabled = True
        Me.AttachmentList.Location = New System.Drawing.Point(192, 512)
        Me.AttachmentList.Name = "AttachmentList"
        Me.AttachmentList.Size = New System.Drawing.Size(321, 21)
        Me.AttachmentList.TabIndex = 7
        '
        'SupportRequestForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(606, 541)
        Me.Controls.Add(Me.AttachmentList)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.AddAttachment)
        Me.Controls.Add(Me.SupportRequestText)
        Me.Controls.Add(Me.SendRequest)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ReplyAddress)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SupportRequestForm"
        Me.Text = "Support Anfrage"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ReplyAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents SendRequest As System.Windows.Forms.Button
    Friend WithEvents SupportRequestText As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents AddAttachment As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents AttachmentList As System.Windows.Forms.ComboBox
End Class
