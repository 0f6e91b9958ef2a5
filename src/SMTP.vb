''' <summary>
''' Sends one e-mail through an SMTP server (System.Net.Mail). The server, user and password
''' stored in the user settings (SMTPServer, SMTPUser, SMTPPass) take the place of the ones the
''' caller sets when they are filled in. A server may be written as host:port.
''' </summary>
Public Class SMTP

    Public SMTP_Server As String = ""
    Public SMTP_User As String = ""
    Public SMTP_Password As String = ""

    ''' <summary>
    ''' Sends the message. Attachments holds file paths; ReplyTo and Bcc may be empty.
    ''' </summary>
    Public Sub SendMail(ByVal MailFrom As String, ByVal MailTo As String, ByVal ReplyTo As String, ByVal Bcc As String, _
                        ByVal Subject As String, ByVal Body As String, ByVal IsBodyHtml As Boolean, ByVal Attachments As ArrayList)
        Dim server As String = If(My.Settings.SMTPServer <> "", My.Settings.SMTPServer, SMTP_Server)
        Dim user As String = If(My.Settings.SMTPServer <> "", My.Settings.SMTPUser, SMTP_User)
        Dim password As String = If(My.Settings.SMTPServer <> "", My.Settings.SMTPPass, SMTP_Password)
        Dim port As Integer = 25
        If server.Contains(":") Then
            port = CInt(server.Substring(server.IndexOf(":") + 1))
            server = server.Substring(0, server.IndexOf(":"))
        End If

        Using message As New System.Net.Mail.MailMessage(MailFrom, MailTo)
            If ReplyTo <> "" Then message.ReplyToList.Add(ReplyTo)
            If Bcc <> "" Then message.Bcc.Add(Bcc)
            message.Subject = Subject
            message.Body = Body
            message.IsBodyHtml = IsBodyHtml
            If Attachments IsNot Nothing Then
                For Each FileName In Attachments
                    message.Attachments.Add(New System.Net.Mail.Attachment(FileName.ToString))
                Next
            End If
            Using client As New System.Net.Mail.SmtpClient(server, port)
                If user <> "" Then client.Credentials = New System.Net.NetworkCredential(user, password)
                client.Send(message)
            End Using
        End Using
    End Sub

End Class
