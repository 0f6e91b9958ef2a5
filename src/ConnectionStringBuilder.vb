' Lets the user pick a connection type and edit a connection string, then hands the result to the
' CreateConnectionStringRecord form. On load, the type combo is filled from the ConnectionType
' enum plus two custom entries. Changing the selection clears the target text box and chooses the
' custom editor control that the Build handler passes to dbdlg. When the dialog returns OK, the
' edited string and a provider index mapped from the type are written back to that form.
Imports System.Data.Common.ConnectionStringDialog

Public Class ConnectionStringBuilder

    ''' <summary>
    ''' Holds the custom editor for the selected custom entry; it is Nothing for every enum entry
    ''' and until the user first changes the selection.
    ''' </summary>
    Private xCustomControl As ConnectionEditorBase

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call LoadConnectionTypes()
    End Sub

    Private Sub LoadConnectionTypes()

        Dim dt As New DataTable

        dt.Columns.Add(New DataColumn("Name", GetType(String)))
        dt.Columns.Add(New DataColumn("Value", GetType(Integer)))

        Dim values() As Integer = [Enum].GetValues(GetType(ConnectionType))
        For Each value As Integer In values
            Dim row As DataRow
            row = dt.NewRow()
            ' An enum value of -1 is skipped because -1 marks the custom rows added below.
            If value <> -1 Then
                row("Name") = [Enum].GetName(GetType(ConnectionType), value)
                row("Value") = value
                dt.Rows.Add(row)
            End If
        Next

        Dim extra As DataRow

        extra = dt.NewRow()
        extra("Name") = "Firebird (Custom)"
        extra("Value") = -1
        dt.Rows.Add(extra)

        ' Both custom rows share the value -1, so only their display text tells them apart.
        extra = dt.NewRow()
        extra("Name") = "My SQL (Custom)"
        extra("Value") = -1
        dt.Rows.Add(extra)

        Me.CnnTypeCombo.DisplayMember = "Name"
        Me.CnnTypeCombo.ValueMember = "Value"
        ' The handler is detached while binding, so assigning DataSource does not clear the target
        ' text box or pick an editor.
        RemoveHandler CnnTypeCombo.SelectedIndexChanged, AddressOf CnnTypeCombo_SelectedIndexChanged
        Me.CnnTypeCombo.DataSource = dt
        AddHandler CnnTypeCombo.SelectedIndexChanged, AddressOf CnnTypeCombo_SelectedIndexChanged
    End Sub

    Private Sub BuildButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuildButton.Click

        With dbdlg
            .Caption = "Connection String Editor"
            .ConnectionString = CreateConnectionStringRecord.boxConnectionString.Text

            .ConnectionType = CnnTypeCombo.SelectedValue
            .AllowAdvancedProperties = AllowAdvPropsCheckBox.Checked
            .AllowTestConnection = AllowTestCheckBox.Checked
            .UsePreferedSize = UsePreferedSizeCheckBox.Checked

            .DialogStartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            .CustomEditorControl = xCustomControl
            If (.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then

                ' The selected type is mapped to a provider list index: 0→0, 2→1, 3→2, 6→3. Values
                ' 1, 4 and 5 show a message box instead, and any other value leaves the list
                ' unchanged.
                Select Case Me.CnnTypeCombo.SelectedValue

                    Case 0
                        CreateConnectionStringRecord.listConnectionProvider.SelectedIndex = 0
                        'SQL Server 2000
                    Case 1
                        MsgBox("Nicht verfügbar")
                        'SQL Server 2005 2008
                    Case 2
                        CreateConnectionStringRecord.listConnectionProvider.SelectedIndex = 1
                        'OLE DB
                    Case 3
                        CreateConnectionStringRecord.listConnectionProvider.SelectedIndex = 2
                        'Oracle ODP.NET
                    Case 4
                        MsgBox("Nicht verfügbar")
                        'Oracle MSDAORA
                    Case 5
                        MsgBox("Nicht verfügbar")
                        'MYSQL NET

                    Case 6
                        CreateConnectionStringRecord.listConnectionProvider.SelectedIndex = 3

                End Select

                ' The string is written back even when the provider list was not changed.
                CreateConnectionStringRecord.boxConnectionString.Text = PrettyPrint(.ConnectionString)

            End If

        End With

        ' The form closes whether the dialog was confirmed or cancelled.
        Me.Close()

    End Sub

    Private Function PrettyPrint(ByVal sConnectionString As String) As String

        ' For example, "A=1;B=2" becomes "A=1;" followed by CRLF and then "B=2".
        Return sConnectionString.Replace(";", ";" & vbNewLine)

    End Function

    Private Sub CnnTypeCombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CnnTypeCombo.SelectedIndexChanged

        CreateConnectionStringRecord.boxConnectionString.Text = ""

        Select Case Me.CnnTypeCombo.SelectedValue

            Case -1
                ' SelectedValue is -1 for both custom rows, so the display text decides which
                ' editor to create.
                Select Case Me.CnnTypeCombo.Text
                    Case "Firebird (Custom)"
                        Me.xCustomControl = New FireBirdCnnStrEditor
                    Case "My SQL (Custom)"
                        Me.xCustomControl = New MySQLCnnStrEditor
                End Select

            Case Else
                Me.xCustomControl = Nothing


        End Select

    End Sub
End Class
