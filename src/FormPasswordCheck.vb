''' <summary>
''' Asks for the password of the current user (the UserSet row whose UserName is the Windows user
''' name). IsValid tells whether the typed password matched.
''' </summary>
Public Class FormPasswordCheck

    Public ReadOnly Property IsValid As Boolean
        Get
            Return _IsValid
        End Get
    End Property
    Private _IsValid As Boolean = False

    Private Sub FormPasswordCheck_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Resetting here means a form reopened after a successful check starts invalid again, and
        ' it stays False if Cancel closes it.
        _IsValid = False
        UserName.Text = Environment.UserName
        Password.Text = ""
        If MainForm.MainLanguage <> 0 Then
            Me.Text = "Password"
            LabelUser.Text = "User"
            LabelPassword.Text = "Password"
            CheckPassword.Text = "OK"
            CancelCheck.Text = "Cancel"
        End If
    End Sub

    Private Sub CheckPassword_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckPassword.Click
        Dim da As New TellanoDataSetTableAdapters.UserSetTableAdapter
        Dim dt As New TellanoDataSet.UserSetDataTable
        da.Fill(dt)
        _IsValid = False
        ' All rows are scanned with no early exit, so if several rows carry the Windows user name,
        ' the last one decides; if none does, _IsValid stays False and the wrong-password message
        ' appears.
        For Each objUser As DataRow In dt.Rows
            If objUser("UserName").ToString = Environment.UserName Then _IsValid = (objUser("Password").ToString = Password.Text)
        Next
        If _IsValid Then
            DialogResult = DialogResult.OK
            Close()
        Else
            MsgBox(If(MainForm.MainLanguage = 0, "Das Passwort ist falsch.", "The password is wrong."), MsgBoxStyle.Exclamation, Me.Text)
            ' The form stays open with the typed text selected, so the next keystrokes replace it.
            Password.SelectAll()
        End If
    End Sub

    Private Sub CancelCheck_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelCheck.Click
        Close()
    End Sub

End Class
