''' <summary>
''' Lets the user pick an application from a list backed by the Applications table, and hands the
''' chosen row's first two columns to MainForm as ApplicationId and ApplicationName. Load fills that
''' table and a user-name combo box. Closing saves edits back to the database and has MainForm
''' reload its connection strings.
''' </summary>
Public Class formApplicationManager

    Private Sub formApplicationManager_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Validate and EndEdit commit any pending edit into the table first, so Update writes it
        ' too.
        Me.Validate()
        Me.ApplicationsBindingSource.EndEdit()
        Me.ApplicationsTableAdapter.Update(Me.TellanoDataSet.Applications)
        MainForm.LoadConnectionStrings()
    End Sub

    Private Sub formApplicationManager_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        'Form Sprache
        Me.Text = MainForm.AppDb.GetText(MainForm.MainLanguage, 41)

        'Fill Datasource
        Me.ApplicationsTableAdapter.Fill(Me.TellanoDataSet.Applications)

        'Use Dataset
        Dim userConnectionsTable As New TellanoDataSet.UserSetDataTable
        Dim userconnectionstableAdapter As New TellanoDataSetTableAdapters.UserSetTableAdapter
        userconnectionstableAdapter.Fill(userConnectionsTable)
        For Each row As TellanoDataSet.UserSetRow In userConnectionsTable
            ' Each UserSet row adds its UserName as a combo item.
            RepositoryItemComboBox1.Items.Add(row.UserName.ToString)
        Next


    End Sub

    Private Sub ListBoxControl1_Click(sender As Object, e As System.EventArgs) Handles ListBoxControl1.Click
        On Error Resume Next
        ' SelectedIndex is used as the row position. With no selection (-1) the error is skipped
        ' and the previous values stay.
        MainForm.ApplicationId = Me.TellanoDataSet.Applications.Rows(ListBoxControl1.SelectedIndex).Item(0)
        MainForm.ApplicationName = Me.TellanoDataSet.Applications.Rows(ListBoxControl1.SelectedIndex).Item(1)
    End Sub

    Private Sub ListBoxControl1_DoubleClick(sender As System.Object, e As System.EventArgs) Handles ListBoxControl1.DoubleClick
        On Error Resume Next
        MainForm.ApplicationId = Me.TellanoDataSet.Applications.Rows(ListBoxControl1.SelectedIndex).Item(0)
        MainForm.ApplicationName = Me.TellanoDataSet.Applications.Rows(ListBoxControl1.SelectedIndex).Item(1)
        ' Closing here runs FormClosing, which saves and reloads.
        Me.Close()
    End Sub

    Private Sub ListBoxControl1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ListBoxControl1.SelectedIndexChanged
        On Error Resume Next
        MainForm.ApplicationId = Me.TellanoDataSet.Applications.Rows(ListBoxControl1.SelectedIndex).Item(0)
        MainForm.ApplicationName = Me.TellanoDataSet.Applications.Rows(ListBoxControl1.SelectedIndex).Item(1)
    End Sub
End Class
