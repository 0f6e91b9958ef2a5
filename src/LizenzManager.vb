''' <summary>
''' Shows whether a valid licence is present and lets a licence key be entered. A key counts only
''' when SKGL accepts it; only then is MainForm.LicenseValid set.
''' </summary>
Public Class LizenzManager

    ''' <summary>
    ''' True when the form is opened at program start (modal); False when a licence-gated job opens
    ''' it.
    ''' </summary>
    Public Property StartMode As Boolean = False

    Private Sub LizenzManager_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LicenseKeyBox.Text = My.Settings.LicenseKey
        ' At start a stored key is checked again, so a licence entered earlier is found.
        If StartMode And MainForm.LicenseValid = False And My.Settings.LicenseKey <> "" Then CheckKey(My.Settings.LicenseKey)
        ShowState()
    End Sub

    Private Sub LizenzManager_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        StartMode = False
    End Sub

    Private Sub CheckLicense_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckLicense.Click
        If CheckKey(LicenseKeyBox.Text.Trim) Then
            My.Settings.LicenseKey = LicenseKeyBox.Text.Trim
            My.Settings.Save()
        Else
            MsgBox(If(MainForm.MainLanguage = 0, "Der Lizenzschlüssel ist nicht gültig.", "The licence key is not valid."), MsgBoxStyle.Exclamation, Me.Text)
        End If
        ShowState()
    End Sub

    Private Sub CloseLicense_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseLicense.Click
        Close()
    End Sub

    ''' <summary>
    ''' Checks the key with SKGL against the stored secret phrase.
    ''' </summary>
    Private Function CheckKey(ByVal Key As String) As Boolean
        If Key = "" Then Return False
        Dim Validate As New SKGL.Validate
        Validate.secretPhase = My.Settings.SecretPhrase
        Validate.Key = Key
        If Validate.IsValid Then
            MainForm.LicenseValid = True
            MainForm.LicenseKey = Key
        End If
        Return Validate.IsValid
    End Function

    Private Sub ShowState()
        If MainForm.LicenseValid Then
            LicenseState.Text = If(MainForm.MainLanguage = 0, "Eine gültige Lizenz ist vorhanden.", "A valid licence is present.")
            LicenseState.ForeColor = Color.DarkGreen
        Else
            LicenseState.Text = If(MainForm.MainLanguage = 0, "Keine gültige Lizenz vorhanden.", "No valid licence is present.")
            LicenseState.ForeColor = Color.DarkRed
        End If
        If MainForm.MainLanguage <> 0 Then
            Me.Text = "Licence Manager"
            KeyLabel.Text = "Licence key"
            CheckLicense.Text = "Check"
            CloseLicense.Text = "Close"
        End If
    End Sub

End Class
