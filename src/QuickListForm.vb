Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports VariableFormDesigner.MoveYourControls

Public Class QuickListForm

    Dim ListBox As New System.Collections.ArrayList
    Dim _SelectedItem As ApplicationData.SQLDocument
    Dim _SelectedIndex As Integer
    Dim AppData As New ApplicationData
    Dim da As New TellanoDataSetTableAdapters.DocumentSetTableAdapter
    Dim ds As New TellanoDataSet.DocumentSetDataTable

    Public Event DocumentUpdated(ByVal DokId As Integer, ByVal Title As String, ByVal OwnerId As Integer, ByVal Database As Integer, ByVal ScriptText As String, ByVal ScriptRTF As String, ByVal Version As Integer, ByVal Environment As String, ByVal ConnectionId As Integer, ByVal ConnectionString As String, ByVal IsArchived As Boolean, ByVal ConnectionProvider As String)

    ''' <summary>
    ''' Ruft die Liste mit SQL-Scripten ab oder legt sie fest.
    ''' </summary>
    Public Property ContentList() As System.Collections.ArrayList
        Get
            Return Me.ListBox
        End Get
        Set(ByVal Value As System.Collections.ArrayList)
            ' Clear empties the list handed in earlier when a different instance is assigned, so
            ' anything else holding that earlier instance sees it empty as well.
            If Not Object.ReferenceEquals(Me.ListBox, Value) Then Me.ListBox.Clear()
            Me.ListBox = Value
            Call Me.UpdateList()
        End Set
    End Property

    ''' <summary>
    ''' Aktuell selektierter Index.
    ''' </summary>
    Public Property SelectedIndex() As Integer
        Get
            Return Me._SelectedIndex
        End Get
        Set(ByVal Value As Integer)
            Me._SelectedIndex = Value
        End Set
    End Property

    ''' <summary>
    ''' Ruft das aktuell selektierte Element aus der Liste ab.
    ''' </summary>
    Public Property SelectedItem()
        Get
            Return Me._SelectedItem
        End Get
        Set(ByVal Value)
            Me._SelectedItem = Value
        End Set
    End Property

    ''' <summary>
    ''' Aktualisiert die Liste mit den Dokumenten.
    ''' </summary>
    Public Sub UpdateList()
        Me.QuickListBox.Items.Clear()

        Dim ListLine As String

        For Each Item As Object In Me.ListBox
            Dim SQL As ApplicationData.SQLDocument = CType(Item, ApplicationData.SQLDocument)

            ' Comparing a string to Nothing is also true for "", so blank values get the
            ' placeholder too.
            If SQL.Environment = Nothing Then
                SQL.Environment = "----"
            End If

            If SQL.Title = Nothing Then
                SQL.Title = "[Empty]"
            End If


            ' Version 7 shows as "007". The environment pads to 4 columns and the title to 60, but
            ' PadRight never truncates, so longer values shift the columns.
            ListLine = SQL.Environment.PadRight(4, " ") + " " + SQL.Title.PadRight(60, " ") + " Version: " + CStr(SQL.Version).PadLeft(3, "0")

            QuickListBox.Items.Add(ListLine)
        Next

        Me.QuickListBox.Refresh()
    End Sub


#Region "Listbox"

    ''' <summary>
    ''' Schliesst das Fenster.
    ''' </summary>
    Private Sub QuickListBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles QuickListBox.DoubleClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Wechselt den aktuellen Text und Datenbank.
    ''' </summary>
    Private Sub QuickListBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles QuickListBox.SelectedIndexChanged

        Dim Idx As Integer = -1

        Try
            Me._SelectedIndex = QuickListBox.SelectedIndex

            ' This relies on the list box lines being in the same order as ListBox, since
            ' UpdateList adds one line per entry.
            For Each Item As Object In ListBox
                Idx = Idx + 1
                If Idx = Me._SelectedIndex Then
                    Me._SelectedItem = CType(Item, ApplicationData.SQLDocument)
                End If
            Next

            ' If no entry matches the index, _SelectedItem keeps its previous value, or is Nothing
            ' and the error ends in the message box.
            Dim SQL As ApplicationData.SQLDocument = AppData.GetDocumentFile(Me._SelectedItem.DokId)

            ' The event carries the document returned by GetDocumentFile, not the list entry.
            RaiseEvent DocumentUpdated(SQL.DokId, SQL.Title, SQL.OwnerId, SQL.Database, SQL.ScriptText, SQL.ScriptRTF, SQL.Version, SQL.Environment, SQL.ConnectionId, SQL.ConnectionString, SQL.IsArchived, SQL.ConnectionProvider)

            SQLComposer.ReloadQuickApps()
            Me.Close()

        Catch Ex As Exception
            MsgBox(Ex.Message)
        End Try
    End Sub

#End Region

#Region "Form"

    ''' <summary>
    ''' Setzt die Texte entsprechend der Sprache.
    ''' </summary>
    Private Sub QuickListForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Texte setzen
        Text = AppData.GetText(My.Settings.Language, 2)

    End Sub

    ''' <summary>
    ''' Hält die Breite fest und begrenzt die Mindesthöhe.
    ''' </summary>
    Private Sub QuickListForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Setting Width here raises Resize again, but the second pass changes nothing, so it
        ' settles.
        Me.Width = 607
        If Me.Height < 176 Then Me.Height = 176
    End Sub


#End Region


End Class
