''' <summary>
''' Window that shows the current user's name and keeps an ordered list of command arguments, edited
''' through add and remove buttons; command submission prepares a Process tied to the log output
''' control.
''' </summary>
Public Class MyConsoleWindow

    Private Sub New()
        InitializeComponent()
        UserName.Text = My.User.Name
    End Sub
    Private Function SubmitCommand(ByRef Command As String) As Process
        Try
            Dim xProcess = New Process
            ' Any error dialog raised when starting this process is owned by the LogOutput
            ' control's window.
            xProcess.StartInfo.ErrorDialogParentHandle = LogOutput.Handle
        Catch ex As Exception

        End Try

    End Function

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click

    End Sub

    Private Sub ArgumentUp_Click(sender As Object, e As EventArgs) Handles ArgumentUp.Click

    End Sub

    Private Sub RemoveArgument_Click(sender As Object, e As EventArgs) Handles RemoveArgument.Click
        ' SelectedIndex is -1 when nothing is selected, so this check avoids an out-of-range
        ' RemoveAt.
        If ArgumentList.SelectedIndex >= 0 Then
            ArgumentList.Items.RemoveAt(ArgumentList.SelectedIndex)
        End If
    End Sub

    Private Sub AddArgument_Click(sender As Object, e As EventArgs) Handles AddArgument.Click

        ' The prompt shows the current count, which is the zero-based position the new argument
        ' takes; with two arguments it reads "Argument (2)".
        ArgumentList.Items.Add(InputBox("Argument (" & ArgumentList.Items.Count & ")", "Argument Erfassen"))
    End Sub
End Class
