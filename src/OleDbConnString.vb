''' <summary>
''' Edits a connection string in a small dialog, one keyword=value pair per line.
''' </summary>
Public Module OleDbConnString

    ''' <summary>
    ''' Returns the edited string on OK and the string passed in on Cancel.
    ''' </summary>
    Public Function EditConnectionString(ByVal owner As IWin32Window, ByVal connectionString As String) As String
        Using dlg As New Form, box As New TextBox, ok As New Button, cancel As New Button
            dlg.Text = "Connection String"
            dlg.StartPosition = FormStartPosition.CenterParent
            dlg.ClientSize = New Size(480, 260)
            dlg.MinimizeBox = False
            dlg.MaximizeBox = False
            box.Multiline = True
            box.ScrollBars = ScrollBars.Vertical
            box.SetBounds(8, 8, 464, 208)
            box.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            ' The string is split on semicolons, empty pieces are dropped and each pair is
            ' trimmed, so "A=1; B=2;" shows as two lines, "A=1" and "B=2". Nothing gives an empty
            ' box.
            box.Text = String.Join(vbCrLf, (If(connectionString, "")).Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(p) p.Trim()))
            ok.Text = "OK"
            ok.DialogResult = DialogResult.OK
            ok.SetBounds(316, 226, 75, 25)
            ok.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            cancel.Text = "Cancel"
            cancel.DialogResult = DialogResult.Cancel
            cancel.SetBounds(397, 226, 75, 25)
            cancel.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            dlg.Controls.AddRange(New Control() {box, ok, cancel})
            ' Escape closes the dialog as Cancel.
            dlg.CancelButton = cancel
            ' Cancel or closing the window returns the argument unchanged, even Nothing.
            If dlg.ShowDialog(owner) <> DialogResult.OK Then Return connectionString
            ' Lines are trimmed, blank ones dropped and the rest joined with ";" and no trailing
            ' separator, so the lines "A=1", "" and " B=2 " give "A=1;B=2".
            Return String.Join(";", box.Lines.Select(Function(l) l.Trim()).Where(Function(l) l <> ""))
        End Using
    End Function

End Module
