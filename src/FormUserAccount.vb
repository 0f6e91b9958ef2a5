''' <summary>
''' Edits the current user's row in UserSet (the row whose UserName is the Windows user name):
''' password, e-mail and phone.
''' </summary>
Public Class FormUserAccount

    ''' <summary>
    ''' Stays -1 when Load finds no row with the Windows user name, and SaveAccount then writes
    ''' nothing.
    ''' </summary>
    Private _UserId As Integer = -1

    Private Sub FormUserAccount_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim da As New TellanoDataSetTableAdapters.UserSetTableAdapter
        Dim dt As New TellanoDataSet.UserSetDataTable
        da.Fill(dt)
        ' There is no early exit, so with duplicate user names the last matching row fills the
        ' fields and supplies the Id.
        For Each objUser As DataRow In dt.Rows
            If objUser("UserName").ToString = Environment.UserName Then
                _UserId = objUser("Id")
                UserName.Text = objUser("UserName").ToString
                Password.Text = objUser("Password").ToString
                ' The repeat box is prefilled so that saving without touching the password passes
                ' the match check.
                PasswordRepeat.Text = Password.Text
                Email.Text = objUser("Email").ToString
                Phone.Text = objUser("Phone").ToString
            End If
        Next
        If MainForm.MainLanguage <> 0 Then
            Me.Text = "User Account"
            LabelUser.Text = "User"
            LabelPassword.Text = "Password"
            LabelRepeat.Text = "Repeat password"
            LabelEmail.Text = "E-mail"
            LabelPhone.Text = "Phone"
            SaveAccount.Text = "Save"
            CancelAccount.Text = "Cancel"
        End If
    End Sub

    Private Sub SaveAccount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveAccount.Click
        If Password.Text <> PasswordRepeat.Text Then
            MsgBox(If(MainForm.MainLanguage = 0, "Die Passwörter stimmen nicht überein.", "The passwords do not match."), MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        ' This runs after the password comparison, so a mismatch is still reported when no row was
        ' found; otherwise Save just leaves the form open.
        If _UserId < 0 Then Exit Sub
        Dim da As New TellanoDataSetTableAdapters.UserSetTableAdapter
        ' The adapter's connection is opened here and closed in Finally even if the update throws;
        ' the exception then propagates, and the settings and dialog result below are skipped.
        Using cmd As New SqlClient.SqlCommand("UPDATE UserSet SET Password = @Password, Email = @Email, Phone = @Phone WHERE Id = @Id", da.Connection)
            cmd.Parameters.AddWithValue("@Password", Password.Text)
            ' Email and phone are stored trimmed, while the password is stored exactly as typed.
            cmd.Parameters.AddWithValue("@Email", Email.Text.Trim)
            cmd.Parameters.AddWithValue("@Phone", Phone.Text.Trim)
            cmd.Parameters.AddWithValue("@Id", _UserId)
            cmd.Connection.Open()
            Try
                cmd.ExecuteNonQuery()
            Finally
                cmd.Connection.Close()
            End Try
        End Using
        My.Settings.UserEmail = Email.Text.Trim
        My.Settings.Save()
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub CancelAccount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelAccount.Click
        Close()
    End Sub

End Class
