Imports System.Management

Public Class SupportRequestForm
    ''' <summary>
    ''' Only these six OS languages are recognised; CheckOSLanguage maps Windows locale codes onto
    ''' them.
    ''' </summary>
    Private Enum Language
        German
        English
        Portugues
        Spanish
        Italian
        French
    End Enum

    ''' <summary>
    ''' Field initializers run in declaration order when the form is constructed, so these values
    ''' are captured once per form instance and are not refreshed if settings change while the form
    ''' is open.
    ''' </summary>
    Private LicenseKey As String = My.Settings.LicenseKey
    Private UserName As String = My.Settings.txtFirstName & " " & My.Settings.txtName
    Private UserAddress As String = My.Settings.txtAdresse & ", " & My.Settings.txtPLZ & " " & My.Settings.txtOrt & " (" & My.Settings.txtLand & ")"
    ''' <summary>
    ''' Holds the OSArchitecture property of the first Win32_OperatingSystem instance, or the text
    ''' getWMIInfo returns on failure.
    ''' </summary>
    Private OperatingSystem As String = getWMIInfo("OSArchitecture", "Win32_OperatingSystem")
    Private OperatingLanguage As String = OSLanguage.ToString
    Private ApplicationLanguage As String = System.Threading.Thread.CurrentThread.CurrentCulture.DisplayName
    ''' <summary>
    ''' Requires MainForm.CurrentDocument to be set before this form is created; the value is stored
    ''' but not used by the message shown here.
    ''' </summary>
    Private CurrentConnectionString As String = MainForm.CurrentDocument.ConnectionString
    Private ApplicationVersion As String = My.Settings.Version

    Private OSLanguage As Language

    ''' <summary>
    ''' Builds the mail body from the user's request text followed by a block of system and license
    ''' details, using &lt;BR&gt; as the line break throughout.
    ''' </summary>
    Private Function CreateMessage() As String
        Dim Message1 As String = "Support Request Sent " & LocalNow() & "<BR><BR>" & _
                            SupportRequestText.Text & "<BR><BR>"

        ' Each label is padded to 20 characters before the colon, so "OS Language" (11 characters)
        ' gets 9 trailing spaces.
        Dim Message2 As String = _
        "License Owner".PadRight(20).ToString & ": " & UserName & "<BR>" & _
        "Address".PadRight(20).ToString & ": " & UserAddress & "<BR>" & _
        "Operating System".PadRight(20).ToString & ": " & Environment.OSVersion.VersionString & " - " & OperatingSystem & "<BR>" & _
        "OS Language".PadRight(20).ToString & ": " & OperatingLanguage & "<BR><BR>" & _
        "Application Language".PadRight(20).ToString & ": " & ApplicationLanguage & "<BR>" & _
        "Application Version".PadRight(20).ToString & ": " & ApplicationVersion & "<BR><BR>" & _
        "License Key".PadRight(20).ToString & ": " & My.Settings.LicenseKey & "<BR>" & _
        "License Code".PadRight(20).ToString & ": " & My.Settings.SecretPhrase

        Return Message1 & Message2
    End Function

    ''' <summary>
    ''' Sends the message and attachments through the SMTP helper, with the reply address taken from
    ''' the read-only ReplyAddress box.
    ''' </summary>
    Private Sub SendMail(ByVal Message As String, ByVal FileAttachment As ArrayList)
        Dim mail As New SMTP

        mail.SMTP_Server = "outbound.mailhop.org"
        mail.SMTP_User = "<SMTP_USER>"
        mail.SMTP_Password = "<SMTP_PASSWORD>"
        Try
            mail.SendMail("no-reply@support.example", "tickets@support.example", ReplyAddress.Text, "helpdesk@support.example", "Support Request - " & My.Settings.UserEmail, Message, True, FileAttachment)
        Catch ex As Exception
            ' The error is shown here and then rethrown, so the caller can decide whether to close
            ' the form.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Ticket Mail System Communication Failed")
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Returns the named property of the first instance of the given WMI class, "Nothing!" when the
    ''' class has no instances, or the exception message if the query fails; the loop returns on its
    ''' first pass.
    ''' </summary>
    Public Function getWMIInfo(ByVal wmiObjectInfo As String, ByVal wmiRelativePath As String) As String
        Dim wmiClass As ManagementClass
        Dim wmiInstance As ManagementObject
        Dim infoResult As String
        Try
            infoResult = "Nothing!"
            wmiClass = New ManagementClass
            wmiInstance = New ManagementObject

            wmiClass.Path.RelativePath = wmiRelativePath

            For Each wmiInstance In wmiClass.GetInstances
                ' The property value is an Object and is converted to String implicitly.
                infoResult = wmiInstance(wmiObjectInfo)
                Return infoResult
            Next
        Catch generatedExceptionName As Exception
            infoResult = generatedExceptionName.Message
        End Try
        Return infoResult
    End Function

    ''' <summary>
    ''' Reads the Locale hex code of each operating system instance and sets the OSLanguage field
    ''' from its last two characters; for "0409", Mid(…, 3, 2) yields "09", which maps to English.
    ''' </summary>
    Private Function CheckOSLanguage()
        Dim OSLanguage As String

        Dim oquery As New WqlObjectQuery("select * from win32_OperatingSystem")
        Dim oSearcher As New ManagementObjectSearcher(oquery)
        Dim oReturn As ManagementObject

        For Each oReturn In oSearcher.Get()
            OSLanguage = Mid(oReturn("Locale"), 3, 2)

            If OSLanguage = "09" Then
                Me.OSLanguage = Language.English
            ElseIf OSLanguage = "07" Then
                Me.OSLanguage = Language.German
            ElseIf OSLanguage = "0a" Then
                Me.OSLanguage = Language.Spanish
            ElseIf OSLanguage = "0c" Then
                Me.OSLanguage = Language.French
            ElseIf OSLanguage = "16" Then
                Me.OSLanguage = Language.Portugues
            ElseIf OSLanguage = "10" Then
                Me.OSLanguage = Language.Italian
            Else
                ' Any other code ends the application after the message.
                MsgBox("Your Operation System Language is not supportet. Install this product on following OS Languages: German, English, Spanish, French, Portuguese, Italian")
                Application.Exit()
            End If
        Next
    End Function

    ''' <summary>
    ''' Resets the form on every load and fills the captions from the application's text table in
    ''' the current main language.
    ''' </summary>
    Private Sub SupportRequestForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ReplyAddress.Text = My.Settings.UserEmail
        ReplyAddress.ReadOnly = True


        AttachmentList.Items.Clear()

        SupportRequestText.ResetText()


        '    Template - Formularvorgaben
        '---------------------------------
        Me.Text = MainForm.AppDb.GetText(MainForm.MainLanguage, 219)

        'Label1 Zweck
        Me.Label1.Text = MainForm.AppDb.GetText(MainForm.MainLanguage, 212)
        'Label2 Reply Adresse
        Me.Label2.Text = MainForm.AppDb.GetText(MainForm.MainLanguage, 213)
        'Label3 Hinweis Antwortadresse
        Me.Label3.Text = MainForm.AppDb.GetText(MainForm.MainLanguage, 214)
        'Label4 Anfragetext
        Me.Label4.Text = MainForm.AppDb.GetText(MainForm.MainLanguage, 215)

        'Attachment Knopf Anhänge
        Me.AddAttachment.Text = MainForm.AppDb.GetText(MainForm.MainLanguage, 216)
        'Anhänge
        Me.Label5.Text = MainForm.AppDb.GetText(MainForm.MainLanguage, 217)

        'Senden Knopf
        Me.SendRequest.Text = MainForm.AppDb.GetText(MainForm.MainLanguage, 218)

    End Sub


    Private Sub SendRequest_Click(sender As Object, e As EventArgs) Handles SendRequest.Click
        ' Builds a unique temporary PDF name from the current date and time parts plus the license
        ' key.
        Dim FilePath As String = IO.Path.GetTempPath & "SupportRequest_" & Now.Year & Now.Month & Now.Day & "_" & Now.Hour & Now.Minute & Now.Second & "_(" & My.Settings.LicenseKey & ").pdf"

        Dim FileList As New ArrayList

        ' The request text is exported as a PDF and sent as the first attachment, ahead of any
        ' files the user picked.
        SupportRequestText.ExportToPdf(FilePath)
        FileList.Add(FilePath)

        For Each ListItem In AttachmentList.Items
            FileList.Add(ListItem)
        Next

        Dim Message As String = CreateMessage()

        ' SendMail has already shown the error, so a failure just leaves the form open with the
        ' text and attachments intact for another try; the form closes only after a successful
        ' send.
        Try
            SendMail(Message, FileList)
        Catch
            Return
        End Try
        Close()
    End Sub

    Private Sub AddAttachment_Click(sender As Object, e As EventArgs) Handles AddAttachment.Click
        Dim FileName As String = Nothing

        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Return
        FileName = OpenFileDialog1.FileName

        AttachmentList.Items.Add(FileName)
    End Sub

    ''' <summary>
    ''' Selecting an attachment removes it; the removal changes the selection and may raise this
    ''' event again with index -1, which the guard ignores.
    ''' </summary>
    Private Sub AttachmentList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles AttachmentList.SelectedIndexChanged
        If AttachmentList.SelectedIndex < 0 Then Return
        AttachmentList.Items.RemoveAt(AttachmentList.SelectedIndex)
    End Sub


End Class
