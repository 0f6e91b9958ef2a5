' A save dialog that the caller fills through write-only properties before showing it; the save
' button then copies those values into an SQLDocument and either adds it or updates the current
' one through ApplicationData. The connection and environment properties also fill the read-only
' labels, and MyConnection looks up the connection's display name in the ConnectionSet table. The
' save is refused when no database or connection string was set or when MainForm has no positive
' ApplicationId. The stored result replaces MainForm.CurrentDocument.
Imports DataManagerOne.ApplicationData

Public Class QuickSaveForm

    Private _id As Integer
    Private _Titel As String
    Private _Owner As Integer
    Private _Database As Integer
    Private _ScriptText As String
    Private _ScriptRTF As String
    Private _Version As Integer
    Private _Environment As String
    Private _Connection As Integer
    Private _ConnectionString As String
    Private _ConnectionProvider As String
    ''' <summary>
    ''' Left at False, a save always adds a new document instead of updating.
    ''' </summary>
    Private _UpdateDocument As Boolean = False
    Private _IsArchived As Boolean
    Private _Archivieren As Boolean = False

    Private Sub QuickSaveForm_Load(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) Handles MyBase.Load

        ' Each caption is fetched from the application's text table for MainForm.MainLanguage, so
        ' the form follows the chosen language.
        Me.Text = MainForm.AppDb.GetText(MainForm.MainLanguage, 29)
        Label1.Text = MainForm.AppDb.GetText(MainForm.MainLanguage, 36) 'Umgebung
        Label2.Text = MainForm.AppDb.GetText(MainForm.MainLanguage, 37) 'Datenbank
        Label3.Text = MainForm.AppDb.GetText(MainForm.MainLanguage, 38) 'Name
        CancelSaveDocument.Text = MainForm.AppDb.GetText(MainForm.MainLanguage, 39) 'Abbrechen
        SaveDocument.Text = MainForm.AppDb.GetText(MainForm.MainLanguage, 40) 'Speichern

    End Sub

    Public WriteOnly Property ID() As Integer
        Set(ByVal value As Integer)
            _id = value
        End Set
    End Property

    Public WriteOnly Property MyTitel() As String
        Set(ByVal value As String)
            _Titel = value
            ' The save reads Titel1.Text rather than _Titel, so whatever the user types in the box
            ' is what gets stored.
            Titel1.Text = value
        End Set
    End Property

    Public WriteOnly Property MyDocumentOwner() As Integer
        Set(ByVal value As Integer)
            _Owner = value
        End Set
    End Property

    Public WriteOnly Property MyDatabase() As Integer
        Set(ByVal value As Integer)
            _Database = value
            ' This numeric text is a fallback: a later MyConnection call overwrites DatabaseName
            ' with the connection's name.
            DatabaseName.Text = CStr(value)
        End Set
    End Property

    Public WriteOnly Property MyScriptText() As String
        Set(ByVal value As String)
            _ScriptText = value
        End Set
    End Property

    Public WriteOnly Property MyScriptrtf() As String
        Set(ByVal value As String)
            _ScriptRTF = value
        End Set
    End Property

    Public WriteOnly Property MyVersion() As Integer
        Set(ByVal value As Integer)
            _Version = value
        End Set
    End Property

    Public WriteOnly Property MyEnvironment() As String
        Set(ByVal value As String)
            _Environment = value
            EnvName.Text = value
        End Set
    End Property

    Public WriteOnly Property MyConnection() As Integer
        Set(ByVal value As Integer)
            _Connection = value
            ' Errors here are ignored, so a failed lookup leaves the label as it was, while
            ' _Connection is still stored.
            On Error Resume Next
            Dim Verb As New DataManagerOne.TellanoDataSetTableAdapters.ConnectionSetTableAdapter
            Dim tbl As New TellanoDataSet.ConnectionSetDataTable
            Verb.Fill(tbl)
            Dim foundRows As New DataView(tbl)
            ' Selects the row whose Id equals the value; for example, 5 gives the filter "Id=5".
            foundRows.RowFilter = "Id=" & value
            ' Shows the second column of the first matching row; with no match the indexing fails
            ' and, under Resume Next, the label is left unchanged.
            DatabaseName.Text = foundRows(0)(1)
            foundRows.Dispose()
            tbl.Dispose() : Verb.Dispose()

        End Set
    End Property

    Public WriteOnly Property MyConnectionString() As String
        Set(ByVal value As String)
            _ConnectionString = value
        End Set
    End Property

    Public WriteOnly Property MyConnectionProvider() As String
        Set(ByVal value As String)
            _ConnectionProvider = value
        End Set
    End Property

    Public WriteOnly Property UpdateDocument() As Boolean
        Set(ByVal value As Boolean)
            _UpdateDocument = value
        End Set
    End Property

    Public WriteOnly Property Archivieren() As Boolean
        Set(ByVal value As Boolean)
            _Archivieren = value
        End Set
    End Property

    Public WriteOnly Property IsArchived() As Boolean
        Set(ByVal value As Boolean)
            _IsArchived = value
        End Set
    End Property

    Private Sub CancelSaveDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelSaveDocument.Click
        Me.Close()
    End Sub

    Private Function CheckConnectionString(ByVal cString As String, ByVal Id As Integer) As Boolean
        On Error Resume Next
        Dim Verb As New DataManagerOne.TellanoDataSetTableAdapters.ConnectionSetTableAdapter
        Dim tbl As New TellanoDataSet.ConnectionSetDataTable
        Dim pString As String
        Verb.Fill(tbl)
        Dim foundRows As New DataView(tbl)
        foundRows.RowFilter = "Id=" & Id
        pString = foundRows(0)(3)
        foundRows.Dispose()
        tbl.Dispose() : Verb.Dispose()

        ' The prompt appears only when the passed string differs from MainForm's; when they match,
        ' the function reaches its end and returns the default False.
        If Not MainForm.ConnectionString = cString Then
            If MsgBox("Derzeit ist eine andere Datenbank Verbindung ausgewählt. Soll das Script unter Verwendung der aktuellen Datenbank Verbindung abgespeichert werden?", MsgBoxStyle.YesNo, "Dokument Speichern") = MsgBoxResult.Yes Then
                Return True
            Else
                Return False
            End If
        End If

    End Function

    Public Sub SaveDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveDocument.Click

        Dim ApplData As New ApplicationData
        Dim document As New SQLDocument

        document.Title = Titel1.Text
        document.OwnerId = _Owner
        document.Database = _Database
        document.ScriptRTF = _ScriptRTF
        document.ScriptText = _ScriptText
        document.Version = _Version
        document.ConnectionId = _Connection
        document.Environment = _Environment
        document.ConnectionString = _ConnectionString
        document.ConnectionProvider = _ConnectionProvider
        document.IsArchived = _IsArchived

        ' Answering Yes swaps the stored database id for the connection id; No or matching strings
        ' keep _Database.
        If CheckConnectionString(_ConnectionString, _Database) Then
            document.Database = _Connection
        End If

        ' For an Integer, Nothing means 0, so a zero database id or an empty connection string
        ' stops the save before anything is written. The connection prompt above may already have
        ' been shown by then.
        If _Database = Nothing Or _ConnectionString = "" Then
            MsgBox("Sie haben keine Datenbank Verbindung ausgewählt. Bitte wählen Sie eine Datenbank Verbindung aus und versuchen Sie erneut zu speichern. Das Dokument wird NICHT im Archiv gespeichert oder aktualisiert!", MsgBoxStyle.Critical, "Speichern Fehlgeschlagen")
            Exit Sub
        End If

        ' Opens the archive manager and leaves this form open, so the user can pick an archive and
        ' press save again.
        If MainForm.ApplicationId <= 0 Or MainForm.ApplicationId = Nothing Then
            MsgBox("Sie haben kein Anwendungs Archiv ausgewählt. Bitte wählen Sie ein Anwendungs Archiv aus und versuchen Sie erneut zu speichern. Das Dokument wird NICHT gespeichert oder aktualisiert!", MsgBoxStyle.Critical, "Speichern Fehlgeschlagen")
            formApplicationManager.Show()
            Exit Sub
        End If

        ApplData.ApplicationId = MainForm.ApplicationId


        ' With no update flag, _Archivieren is ignored and the document is added with -1.
        If _UpdateDocument = False Then
            MainForm.CurrentDocument = ApplData.DocumentAdd(document, -1)
        ElseIf _UpdateDocument = True And _Archivieren = False Then
            ' An update reuses the DokId of MainForm.CurrentDocument, which must already hold the
            ' loaded document.
            document.DokId = MainForm.CurrentDocument.DokId
            MainForm.CurrentDocument = ApplData.DocumentUpdate(document, -1)
        ElseIf _UpdateDocument = True And _Archivieren = True Then

            document.DokId = MainForm.CurrentDocument.DokId
            ' Archiving forces IsArchived regardless of what the caller passed and calls
            ' DocumentUpdate with -999 instead of -1.
            document.IsArchived = True
            MainForm.CurrentDocument = ApplData.DocumentUpdate(document, -999)

        End If

        MainForm.ApplicationId = MainForm.ApplicationId

        Me.Close()

    End Sub


End Class
