''' <summary>
''' Shown by My.Application while the main form starts.
''' </summary>
Public NotInheritable Class SplashScreen

    Private Sub SplashScreen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        VersionLabel.Text = "Version " & My.Application.Info.Version.ToString
    End Sub

End Class
