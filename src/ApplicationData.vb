' Keeps the session state of one Windows user and moves documents, connections, script snippets,
' log entries and UI texts between that state and the database through typed table adapters. The
' constructor finds or creates the user row for the login name and loads the connection rows into
' _UserConnections. Setting ApplicationId rebuilds the _DokIdsList filter that GetDocumentList
' needs, so it has to be set before documents can be listed. DocumentAdd and DocumentUpdate reload
' the whole document table, rebuild _UserDocuments from one owner's rows, and then either insert a
' new version row or write over an existing one. Lookups fill a whole table and filter it in
' memory with a DataView RowFilter, and many failures end in a message box and a default return
' value instead of an exception.
Imports System.Data.SqlClient

''' <summary>
''' Creating an instance runs the user and connection queries in the constructor. The user Id and
''' group found there drive every later filter by owner.
''' </summary>
Public Class ApplicationData
    Implements IDisposable


    ''' <summary>
    ''' Because this is a Structure, each assignment and each ArrayList.Add stores a copy. Changing
    ''' a document taken out of _UserDocuments therefore changes only that copy, not the cached
    ''' entry.
    ''' </summary>
    Public Structure SQLDocument
        ''' <summary>
        ''' Row Id in the document table. DocumentAdd passes it as the PreviousId of the row it
        ''' inserts, then overwrites it with the Id of the new row.
        ''' </summary>
        Public DokId As Integer
        Public Title As String
        Public OwnerId As Integer
        ''' <summary>
        ''' Filled from column 1 of the owner's user row, found by filtering the user table on the
        ''' Owner value.
        ''' </summary>
        Public OnwerName As String
        ''' <summary>
        ''' Receives the document row's Database column, which the readers also use as the
        ''' connection Id. The same number goes into ConnectionId, and 0 means no connection is
        ''' linked.
        ''' </summary>
        Public Database As String
        ''' <summary>
        ''' Column 1 of the environment row reached through column 2 of the linked connection row.
        ''' It stays Nothing when Database is 0.
        ''' </summary>
        Public Environment As String
        ''' <summary>
        ''' Only GetDocumentFile fills ScriptText and ScriptRTF from the row. The list-building
        ''' methods set both to Nothing.
        ''' </summary>
        Public ScriptText As String
        Public ScriptRTF As String
        ''' <summary>
        ''' DocumentAdd sets this to 1 for a title the owner does not have yet. Otherwise it is one
        ''' more than the highest version found under that title.
        ''' </summary>
        Public Version As Integer

        Public ConnectionId As Integer
        Public ConnectionString As String
        ''' <summary>
        ''' In the table an archived row holds -1, because CInt(True) is -1. GetDocumentList filters
        ''' on that value: IsArchived&gt;=0 for normal rows and IsArchived=-1 for archived ones.
        ''' </summary>
        Public IsArchived As Boolean
        ''' <summary>
        ''' Set only by DocumentUpdate and GetDocumentFile. DocumentAdd and GetDocumentList leave it
        ''' Nothing.
        ''' </summary>
        Public ConnectionProvider As String
    End Structure

    ''' <summary>
    ''' One entry of _UserConnections. ConnId is the ConnectionSet row Id, which is known only after
    ''' the row has been inserted or read back.
    ''' </summary>
    Public Structure ConnectionString

        Public ConnId As Integer
        Public ConnString As String
        Public ConnectionEnvironment As String
        Public ConnectionName As String
        Public ConnectionProvider As String
    End Structure

    Private ApplicationDataSet As TellanoDataSet = New TellanoDataSet

    ''' <summary>
    ''' DocumentAdd raises this event after the new version row and its application link row exist.
    ''' The argument carries the new DokId and the final version number.
    ''' </summary>
    Public Event NewDocument(ByVal DokId As SQLDocument)

    ''' <summary>
    ''' Stays 0 until a caller assigns ApplicationId. SetDokIds filters the application link table
    ''' by this value, and DocumentAdd writes it into each new link row.
    ''' </summary>
    Private _ApplicationId As Integer = 0
    ''' <summary>
    ''' Stays -1 until the constructor matches a user row. DocumentAdd and DocumentUpdate use it as
    ''' the owner when the document arrives with OwnerId 0, and the owner filters use it when UserId
    ''' is -1.
    ''' </summary>
    Private _UserId As Integer = -1
    ''' <summary>
    ''' The Windows login name, compared with the UserName column to find or create this user's row.
    ''' </summary>
    Private _UserName As String = Environment.UserName.ToString
    Private _UserPassword As String
    ''' <summary>
    ''' Filled from the UserGroup column. IsUser and IsAdmin compare it with fixed group strings.
    ''' </summary>
    Private _UserGroup As String
    Private _UserEmail As String
    Private _UserPhone As String


    ''' <summary>
    ''' Holds boxed ConnectionString values. The constructor fills it from every connection row,
    ''' UpdateConnection adds and replaces entries, and GetDatabaseConnection hands out this same
    ''' list object.
    ''' </summary>
    Private _UserConnections As New ArrayList
    ''' <summary>
    ''' DocumentAdd, DocumentUpdate and GetDocumentList each clear and refill this list.
    ''' GetDocumentList returns the list object itself, so a later call to any of the three changes
    ''' a list a caller still holds.
    ''' </summary>
    Private _UserDocuments As New ArrayList


    ''' <summary>
    ''' The last connection inserted by UpdateConnection in insert mode, with the ConnId the
    ''' database gave it. It is read back through the SetDatabaseConnection getter.
    ''' </summary>
    Private _RecentAddedConnection As ConnectionString

    Private _ConnectionProvider As String

    '##########################################################

    Private _DokIdsList As String
    Private _ConIdsList As String
    Private _UserIdsList As String
    ''' <summary>
    ''' True for the groups user and newuser. A group outside both lists, or a group that was never
    ''' loaded, makes IsUser and IsAdmin both False.
    ''' </summary>
    Public ReadOnly Property IsUser As Boolean
        Get
            If _UserGroup = "user" Or _UserGroup = "newuser" Then
                Return True
            End If
            Return False
        End Get
    End Property
    ''' <summary>
    ''' Each assignment reloads the link table and rebuilds the document Id list, even when the same
    ''' value is assigned again.
    ''' </summary>
    Public Property ApplicationId As Integer
        Get
            Return _ApplicationId
        End Get
        Set(ByVal value As Integer)
            _ApplicationId = value
            ' SetDokIds reads _ApplicationId itself, so the field has to be assigned first. If the
            ' order were swapped, the list would be built for the previous application.
            Call SetDokIds(_ApplicationId)
        End Set
    End Property
    ''' <summary>
    ''' True for the groups admin and global. The two group sets do not overlap, so a user is never
    ''' both IsUser and IsAdmin.
    ''' </summary>
    Public ReadOnly Property IsAdmin As Boolean
        Get
            If _UserGroup = "admin" Or _UserGroup = "global" Then
                Return True
            End If
            Return False
        End Get

    End Property
    ''' <summary>
    ''' Returns Nothing instead of an empty list when no connections are loaded, so callers must
    ''' test for Nothing before enumerating.
    ''' </summary>
    Public ReadOnly Property GetDatabaseConnection As ArrayList
        Get
            If _UserConnections.Count > 0 Then
                Return _UserConnections
            End If
            Return Nothing
        End Get

    End Property
    ''' <summary>
    ''' The setter inserts a new connection row. The getter returns the last successful insert,
    ''' which is not necessarily the value just set if that insert failed.
    ''' </summary>
    Public Property SetDatabaseConnection As ConnectionString
        Get
            Return _RecentAddedConnection
        End Get
        Set(ByVal value As ConnectionString)
            Call UpdateConnection(value, False)
        End Set
    End Property
    ''' <summary>
    ''' Write-only. It updates the existing row whose Id equals the value's ConnId.
    ''' </summary>
    Public WriteOnly Property ChangeDatabaseConnection As ConnectionString

        Set(ByVal value As ConnectionString)
            Call UpdateConnection(value, True)
        End Set
    End Property
    ''' <summary>
    ''' Update False inserts a row and learns its new Id; Update True rewrites the row with
    ''' cs.ConnId and replaces the cached entry. ByRef lets a direct caller receive the new ConnId.
    ''' When called through the property setters, only the setter's own copy of the value changes.
    ''' </summary>
    Public Sub UpdateConnection(ByRef cs As ConnectionString, Optional Update As Boolean = False)
        ' Fixed at True, so once Update is True the inner test in the Else branch always passes.
        Dim UpdateMode As Boolean = True
        If Update = False Then


            Try

                Dim taConnection As New TellanoDataSetTableAdapters.ConnectionSetTableAdapter
                ' Writes name, environment, connection string and provider. The Insert call gives
                ' back no key, which is why the table is read again below.
                taConnection.Insert(cs.ConnectionName, cs.ConnectionEnvironment, cs.ConnString, 1, cs.ConnectionProvider)
                Dim dtConnection As New TellanoDataSet.ConnectionSetDataTable
                taConnection.Fill(dtConnection)
                Dim dv As New DataView(dtConnection)
                ' Sorting the reloaded table by Id descending makes the first row the one with the
                ' largest Id, and that row is taken as the new one. For example, with Ids 3, 7 and
                ' 12 the view starts at 12, so cs.ConnId becomes 12. This depends on new rows
                ' getting the largest Id.
                dv.Sort = "Id DESC"
                cs.ConnId = dv(0).Item(0)

                ' Only after a successful insert and reload is the connection cached and
                ' remembered as the most recent one.
                _UserConnections.Add(cs)
                _RecentAddedConnection = cs
                dtConnection.Dispose()
                taConnection.Dispose()

            Catch ex As Exception
                ' If the reload fails after the insert, the row stays in the table but is not
                ' added to _UserConnections, and _RecentAddedConnection keeps its old value.
                MsgBox(ex.Message)
            End Try
        Else
            If Update = UpdateMode Then
                Dim strSql As String
                Try
                    Dim taConnection As New TellanoDataSetTableAdapters.ConnectionSetTableAdapter
                    taConnection.Connection.Open()
                    Dim index = 0
                    ' Removes the cached entry with the same ConnId so that the updated copy can
                    ' be added later. Exit For right after RemoveAt leaves the loop before the
                    ' ArrayList enumerator sees the changed list. The index is counted by hand
                    ' because the entries are boxed structures.
                    For Each objConnection In _UserConnections
                        Dim dbConnection As ConnectionString = objConnection
                        If dbConnection.ConnId = cs.ConnId Then
                            _UserConnections.RemoveAt(index)
                            Exit For
                        End If
                        index = index + 1
                    Next
                    Dim dtConnection As New TellanoDataSet.ConnectionSetDataTable

                    ' The parameterised UPDATE below runs on a separate SqlConnection built from
                    ' the adapter's connection string, not through the table adapter.
                    Dim sqlConnection As New SqlClient.SqlConnection(taConnection.Connection.ConnectionString)
                    sqlConnection.Open()
                    Dim Command As New SqlClient.SqlCommand
                    Command.Connection = sqlConnection
                    taConnection.Fill(dtConnection)
                    For Each objRow In dtConnection.Rows
                        Dim drConnection As TellanoDataSet.ConnectionSetRow = objRow
                        ' Column 0 is the Id. cs is re-added only inside this match, so a ConnId
                        ' with no row removes the cached entry, if there was one, and adds nothing
                        ' back.
                        If drConnection(0) = cs.ConnId Then
                            ' Sets name, environment, connection string and status.
                            ' ConnectionProvider is not written, so a changed provider reaches
                            ' only the cached entry added below.
                            strSql = "UPDATE [dbo].[ConnectionSet] SET [ConnectionName] = @ConnectionName,[Environment] = @Environment ,[ConnectionString] = @ConnectionString ,[Status] = 1  WHERE Id = @Id"
                            Command.CommandText = strSql
                            Command.Parameters.Clear()
                            ' If(x, "") turns a Nothing string into an empty string. A parameter
                            ' whose value is Nothing counts as not supplied when the command
                            ' executes, and the command would fail.
                            Command.Parameters.AddWithValue("@ConnectionName", If(cs.ConnectionName, ""))
                            Command.Parameters.AddWithValue("@Environment", If(cs.ConnectionEnvironment, ""))
                            Command.Parameters.AddWithValue("@ConnectionString", If(cs.ConnString, ""))
                            Command.Parameters.AddWithValue("@Id", cs.ConnId)
                            Command.ExecuteNonQuery()
                            _UserConnections.Add(cs)
                        End If
                    Next
                    ' Closes both the direct connection and the adapter connection opened above.
                    ' The table and the adapter are disposed after them.
                    Command.Connection.Close()
                    taConnection.Connection.Close()
                    dtConnection.Dispose()
                    taConnection.Dispose()

                Catch ex As Exception

                    MsgBox(ex.Message)

                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs in two phases. The first finds or creates the user row and sets the _User fields; the
    ''' second loads the connection rows. Each phase has its own Try, so a failure in the first
    ''' still lets the second run.
    ''' </summary>
    Sub New()
        ' Set only by a name match. The second phase loads connections only when it is True.
        Dim ExistsUser As Boolean = False
        Try
            Dim dt As New TellanoDataSet
            Dim da As New TellanoDataSetTableAdapters.UserSetTableAdapter
            da.Fill(dt.UserSet)
            ' The loop does not stop at the first match. If several rows share the user name, the
            ' values of the last matching row are kept. Column 0 is the user Id.
            For Each objUser In dt.UserSet.Rows
                If _UserName = objUser("UserName").ToString Then
                    ExistsUser = True
                    _UserId = objUser(0)
                    _UserEmail = objUser("Email").ToString
                    _UserGroup = objUser("UserGroup").ToString
                    _UserPassword = objUser("Password").ToString
                    _UserPhone = objUser("Phone").ToString

                End If
            Next

            ' No row matched, so a row is inserted with the group newuser, a default password, the
            ' e-mail from the settings and a one-space phone. The table is then reloaded, because
            ' the Id the database assigns is only known after reading the row back.
            If ExistsUser = False Then
                _UserPassword = "password"
                _UserGroup = "newuser"
                _UserEmail = My.Settings.UserEmail.Trim
                _UserPhone = " "
                da.Insert(_UserName, _UserPassword, _UserGroup, _UserEmail, _UserPhone, 0)
                ' Clearing first makes the second Fill start from an empty table, so the loop sees
                ' each row once.
                dt.UserSet.Clear()
                da.Fill(dt.UserSet)
                For Each objUser In dt.UserSet.Rows
                    If _UserName = objUser("UserName").ToString Then
                        ExistsUser = True
                        _UserId = objUser(0)
                        _UserEmail = objUser("Email").ToString
                        _UserGroup = objUser("UserGroup").ToString
                        _UserPassword = objUser("Password").ToString
                        _UserPhone = objUser("Phone").ToString

                    End If
                Next

            End If
            dt.Dispose()
            da.Dispose()

        Catch ex As Exception
            ' If the user query fails before a match, _UserId stays -1 and ExistsUser stays False,
            ' so the second phase adds no connections.
            MsgBox(ex.Message)

        End Try

        '#######################################################################################
        'Hole alle verbindungen
        '#######################################################################################
        Try
            ' Every connection row is read, not only this user's rows; ExistsUser only decides
            ' whether any of them are kept.
            Dim dt As New TellanoDataSet
            Dim da As New TellanoDataSetTableAdapters.ConnectionSetTableAdapter
            da.Fill(dt.ConnectionSet)

            Dim dv As New DataView(dt.ConnectionSet)
            ' The list is cleared before the rows are added, so running this phase again does not
            ' add duplicates.
            _UserConnections.Clear()
            ' dba is a structure, so each Add stores a boxed copy. Reusing the variable for the
            ' next row therefore leaves entries already added unchanged.
            Dim dba As ConnectionString
            For Each objRecord In dt.ConnectionSet.Rows

                If ExistsUser = True Then
                    dba.ConnId = objRecord(0)
                    dba.ConnectionName = objRecord("ConnectionName").ToString
                    dba.ConnectionEnvironment = objRecord("Environment").ToString
                    dba.ConnString = objRecord("ConnectionString").ToString
                    dba.ConnectionProvider = objRecord("ConnectionProvider").ToString
                    _UserConnections.Add(dba)

                End If
            Next
            dt.Dispose()
            da.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Saves objDocument as a new row instead of changing an existing one. The owner's rows are
    ''' scanned for the same title to pick the version and the predecessor. After the insert, the
    ''' new row is found again, linked to the current application, and given copies of the
    ''' predecessor's snippet rows. Returns the saved document, or an empty structure on error.
    ''' </summary>
    Public Function DocumentAdd(ByVal objDocument As SQLDocument, Optional ByVal UserId As Integer = -1) As SQLDocument

        Try


            Dim taUser As New TellanoDataSetTableAdapters.UserSetTableAdapter
            Dim dtUser As New TellanoDataSet.UserSetDataTable
            Dim taEnvironment As New TellanoDataSetTableAdapters.DbEnvironmentSetTableAdapter
            Dim dtEnvironment As New TellanoDataSet.DbEnvironmentSetDataTable
            Dim taDocumentSet As New TellanoDataSetTableAdapters.DocumentSetTableAdapter
            Dim dtDocumentSet As New TellanoDataSet.DocumentSetDataTable
            Dim tConnection As New TellanoDataSetTableAdapters.ConnectionSetTableAdapter
            Dim dtConnection As New TellanoDataSet.ConnectionSetDataTable
            Dim objReturn As New SQLDocument


            ' All four tables are read in full. Every filter below runs in memory on these copies.
            taUser.Fill(dtUser)
            taDocumentSet.Fill(dtDocumentSet)
            taEnvironment.Fill(dtEnvironment)
            tConnection.Fill(dtConnection)
            ' The cache is rebuilt from the owner's rows read here, plus the saved document at the
            ' end.
            Call _UserDocuments.Clear()
            Dim dvUser, dv As DataView
            dvUser = New DataView(dtUser)
            dv = New DataView(dtDocumentSet)
            'get all documents for this user
            If UserId = -1 Then
                ' With the default -1 the current user's documents are scanned, and any other
                ' UserId scans that owner's documents. Both orders are newest Id first.
                dv.RowFilter = "Owner=" & _UserId
                dv.Sort = "Id DESC"
            Else
                dv.RowFilter = "Owner=" & UserId
                dv.Sort = "Id DESC"
                ' This filter is set again for each row below, so the owner name always comes from
                ' the row's own Owner value.
                dvUser.RowFilter = "Id=" & UserId
            End If
            Dim blnExists As Boolean = False

            For Each objRecord In dv
                ' Each row starts from an empty structure and reads its own owner's name.
                objReturn = New SQLDocument
                ' Column 1 of this user row becomes OnwerName. An Owner value with no user row
                ' makes dvUser(0) throw, which ends the method in the Catch.
                dvUser.RowFilter = "Id=" & objRecord("Owner")

                ' A document row's Database value is the Id of its connection row. 0 means none,
                ' and the lookups below are skipped.
                Dim dbsnr As Integer = objRecord("Database")
                Dim dvConnection, dvEnvironment As DataView
                dvConnection = New DataView(dtConnection)
                dvEnvironment = New DataView(dtEnvironment)

                Dim eId As Integer

                If Not dbsnr = 0 Then
                    ' Column 2 of the connection row is the environment Id. A dbsnr with no
                    ' connection row makes dvConnection(0) throw, which ends the method in the
                    ' Catch.
                    dvConnection.RowFilter = "Id=" & dbsnr
                    eId = dvConnection(0)(2)
                    dvEnvironment.RowFilter = "Id=" & eId
                End If


                objReturn.DokId = objRecord(0)
                objReturn.Title = objRecord("Title")
                objReturn.OwnerId = objRecord("Owner")
                objReturn.Database = objRecord("Database")
                objReturn.ScriptText = Nothing
                objReturn.ScriptRTF = Nothing
                objReturn.Version = objRecord("Version")
                objReturn.OnwerName = dvUser(0)(1).ToString
                objReturn.IsArchived = objRecord("IsArchived")
                If Not dbsnr = 0 Then
                    objReturn.Environment = dvEnvironment(0)(1).ToString
                End If
                objReturn.ConnectionId = dbsnr
                If Not dbsnr = 0 Then
                    objReturn.ConnectionString = dvConnection(0)(3).ToString
                End If
                '###############################################################################
                'Füge ein neues Dokument ein oder update das bestehende
                '###############################################################################

                If objReturn.Title = objDocument.Title Then
                    blnExists = True
                    ' Across all rows with the same title, objDocument ends up with the highest
                    ' Version and the highest DokId seen. For example, rows (Id 55, version 3) and
                    ' (Id 40, version 2) turn an incoming DokId 0 and Version 0 into DokId 55 and
                    ' Version 3. The save below then writes version 4 with PreviousId 55.
                    If objDocument.Version < objReturn.Version Then
                        objDocument.Version = objReturn.Version
                    End If
                    If objDocument.DokId < objReturn.DokId Then
                        objDocument.DokId = objReturn.DokId
                    End If
                End If


                ' Every scanned row goes into the cache without script text, whether or not its
                ' title matches.
                _UserDocuments.Add(objReturn)

            Next

            Dim taScript As New TellanoDataSetTableAdapters.ScriptDefinitionTableAdapter
            Dim dtScript As New TellanoDataSet.ScriptDefinitionDataTable

            taScript.Fill(dtScript)


            '###########################################################################
            '###########################################################################
            Dim dvScript As New DataView(dtScript)
            ' The filter string is built now, from the predecessor's DokId. It stays on that Id
            ' even after DokId is reset or replaced further down.
            dvScript.RowFilter = "DokID=" & objDocument.DokId.ToString


            ' A matched title saves as the highest version plus one. A new title starts at version
            ' 1 with DokId 0, which becomes the PreviousId of that first version.
            If blnExists = True Then
                objDocument.Version = objDocument.Version + 1
            Else
                objDocument.Version = 1
                objDocument.DokId = 0
            End If

            ' These defaults are applied after the title comparison. An empty incoming title is
            ' therefore matched against stored empty titles, not against the placeholder title.
            If objDocument.OwnerId = 0 Then
                objDocument.OwnerId = _UserId
            End If
            If objDocument.Title = "" Then
                objDocument.Title = "[Leer]"
            End If
            ' Both texts must be empty for the placeholders to apply. A Nothing string compares
            ' equal to "" in Visual Basic, so Nothing counts as empty.
            If objDocument.ScriptText = "" And objDocument.ScriptRTF = "" Then
                objDocument.ScriptRTF = " "
                objDocument.ScriptText = "[Leer]"
            End If
            Dim InsertConfirmed As Integer = Nothing
            Debug.Print(objDocument.IsArchived)
            ' Insert returns the number of affected rows, so 1 means the row was written. The
            ' seventh argument is the PreviousId that the filter below looks for.
            InsertConfirmed = taDocumentSet.Insert(objDocument.Title,
                                                   objDocument.OwnerId,
                                                   objDocument.Database,
                                                   objDocument.ScriptText,
                                                   objDocument.ScriptRTF,
                                                   objDocument.Version,
                                                   objDocument.DokId,
                                                   objDocument.IsArchived)

            ' Any result other than 1 skips the lookup, link and copy steps. The method then shows
            ' a message and still returns objDocument with the predecessor's DokId.
            If InsertConfirmed = 1 Then

                Dim taDocument As New TellanoDataSetTableAdapters.DocumentSetTableAdapter
                Dim dtDocument As New TellanoDataSet.DocumentSetDataTable
                taDocument.Fill(dtDocument)
                Dim dvDocument As New DataView(dtDocument)

                ' Insert does not return the new Id, so after a full reload the row is found again
                ' by the values just written: PreviousId, owner, title, version, IsArchived and
                ' database. Quotes in the title are doubled for the filter literal.
                dvDocument.RowFilter = "PreviousId=" & objDocument.DokId & " AND Owner=" & objDocument.OwnerId & " AND Title='" & objDocument.Title.Replace("'", "''") & "' AND Version=" & objDocument.Version & " AND IsArchived=" & CInt(objDocument.IsArchived) & " AND Database=" & objDocument.Database


                ' Column 0 of the first matching row is the new Id. From here on objDocument.DokId
                ' names the new version, not its predecessor.
                objDocument.DokId = dvDocument(0)(0)

                '###############################################################################
                Dim taAppCrossTab As New TellanoDataSetTableAdapters.AppCrossTabTableAdapter
                ' SetDokIds later reads column 3 of these link rows as document Ids. _DokIdsList
                ' is not rebuilt here, so GetDocumentList shows the new version only after
                ' ApplicationId is assigned again.
                taAppCrossTab.Insert(_ApplicationId, objDocument.Database, objDocument.OwnerId, objDocument.DokId)
                'Suche oberflächenparameter 

                If blnExists Then

                    'Suche nach bestehendem Dokument
                    For Each objRecord In dvScript
                        ' Each snippet row of the predecessor is copied to the new version. Column
                        ' 1, the document Id, is replaced with the new DokId, and columns 2 to 11
                        ' are taken over unchanged.
                        taScript.Insert(objDocument.DokId, objRecord(2), objRecord(3), objRecord(4), objRecord(5), objRecord(6), objRecord(7), objRecord(8), objRecord(9), objRecord(10), objRecord(11))


                    Next

                End If

                '#################################################################################################################
                RaiseEvent NewDocument(objDocument)
                ' Added after the event is raised, so handlers of NewDocument see _UserDocuments
                ' without the new document.
                _UserDocuments.Add(objDocument)
                taAppCrossTab.Dispose()
                taDocument.Dispose()
                dvScript.Dispose()
                taScript.Dispose()
                dtScript.Dispose()
            Else
                MsgBox("Dokument wurde nicht korrekt gespeichert!")

            End If

            taDocumentSet.Dispose()
            dtDocumentSet.Dispose()
            taUser.Dispose()
            dtUser.Dispose()
            tConnection.Dispose()
            dtConnection.Dispose()
            taEnvironment.Dispose()
            dtEnvironment.Dispose()

            Return objDocument
        Catch ex As Exception
            MsgBox(ex.Message)
            ' Nothing converted to a structure gives its default value, so callers get DokId 0
            ' rather than a null reference.
            Return Nothing
        End Try



    End Function


    ''' <summary>
    ''' Writes objDocument over an existing row in place; it does not add a new version. The owner's
    ''' rows are scanned as in DocumentAdd, and the row with the resulting DokId is changed and sent
    ''' back through the adapter. Returns the written document, or an empty structure on error.
    ''' </summary>
    Public Function DocumentUpdate(ByVal objDocument As SQLDocument, Optional ByVal UserId As Integer = -1) As SQLDocument

        Try
            Dim taUser As New TellanoDataSetTableAdapters.UserSetTableAdapter
            Dim dtUser As New TellanoDataSet.UserSetDataTable
            Dim taEnvironment As New TellanoDataSetTableAdapters.DbEnvironmentSetTableAdapter
            Dim dtEnvironment As New TellanoDataSet.DbEnvironmentSetDataTable
            Dim taDocumentSet As New TellanoDataSetTableAdapters.DocumentSetTableAdapter
            Dim dtDocumentSet As New TellanoDataSet.DocumentSetDataTable
            Dim tConnection As New TellanoDataSetTableAdapters.ConnectionSetTableAdapter
            Dim dtConnection As New TellanoDataSet.ConnectionSetDataTable
            Dim blArchived As Boolean = False
            Dim objReturn As New SQLDocument

            ' UserId -999 suppresses this question. For an archived document, the answer decides
            ' whether the row is stored as a normal row again.
            If objDocument.IsArchived = True And UserId <> -999 Then
                If MsgBox("Wollen Sie das archivierte Dokument nach dem Aktualisieren wieder in den regulären Speicherort verschieben?", MsgBoxStyle.YesNo, "Aus Archiv kopieren") = MsgBoxResult.Yes Then
                    'archived 0 means normal row
                    blArchived = True
                Else
                    blArchived = False

                End If

            End If
            taUser.Fill(dtUser)
            taDocumentSet.Fill(dtDocumentSet)
            taEnvironment.Fill(dtEnvironment)
            tConnection.Fill(dtConnection)
            Call _UserDocuments.Clear()
            Dim dv, dvUser As DataView
            dvUser = New DataView(dtUser)
            dv = New DataView(dtDocumentSet)
            'get all documents for this user
            If UserId = -1 Then
                ' UserId -999 does not match -1, so it falls into the Else branch and filters on
                ' Owner=-999.
                dv.RowFilter = "Owner=" & _UserId
                dv.Sort = "Id DESC"
            Else
                dv.RowFilter = "Owner=" & UserId
                dv.Sort = "Id DESC"
                dvUser.RowFilter = "Id=" & UserId
            End If

            Dim blnExists = False

            For Each objRecord In dv
                ' Each row starts from an empty structure and reads its own owner's name.
                objReturn = New SQLDocument
                ' Column 1 of this user row becomes OnwerName. A missing owner row makes dvUser(0)
                ' throw, which ends the method in the Catch.
                dvUser.RowFilter = "Id=" & objRecord("Owner")

                Dim dbsnr As Integer = objRecord("Database")

                Dim dvConnection, dvEnvironment As DataView
                dvConnection = New DataView(dtConnection)
                dvEnvironment = New DataView(dtEnvironment)

                Dim eId As Integer
                Dim ConnectionProvider As String
                If Not dbsnr = 0 Then
                    dvConnection.RowFilter = "Id=" & dbsnr
                    ' Column 2 of the connection row is the environment Id, and column 5 is the
                    ' provider copied into ConnectionProvider below.
                    eId = dvConnection(0)(2)
                    ConnectionProvider = dvConnection(0)(5)
                    dvEnvironment.RowFilter = "Id=" & eId
                End If


                objReturn.DokId = objRecord(0)
                objReturn.Title = objRecord("Title")
                objReturn.OwnerId = objRecord("Owner")
                objReturn.Database = objRecord("Database")
                objReturn.ScriptText = Nothing
                objReturn.ScriptRTF = Nothing
                objReturn.Version = objRecord("Version")
                objReturn.OnwerName = dvUser(0)(1).ToString

                objReturn.IsArchived = objRecord("IsArchived")
                If Not dbsnr = 0 Then
                    objReturn.Environment = dvEnvironment(0)(1).ToString
                End If
                objReturn.ConnectionId = dbsnr
                If Not dbsnr = 0 Then
                    objReturn.ConnectionString = dvConnection(0)(3).ToString
                    objReturn.ConnectionProvider = dvConnection(0)(5).ToString
                End If

                '###############################################################################
                'Füge ein neues Dokument ein oder update das bestehende
                '###############################################################################

                If objReturn.Title = objDocument.Title Then
                    blnExists = True
                    ' Uses the same maximum rule as DocumentAdd. objDocument.DokId can move up to
                    ' the newest row with the same title, and that row is the one overwritten
                    ' below. Version is raised to the highest one found but not incremented.
                    If objDocument.Version < objReturn.Version Then
                        objDocument.Version = objReturn.Version
                    End If
                    If objDocument.DokId < objReturn.DokId Then
                        objDocument.DokId = objReturn.DokId
                    End If
                End If


                _UserDocuments.Add(objReturn)

            Next
            'blnExists = True wenn Dokument bereits existiert - entweder in neuer oder in alter version 

            If objDocument.OwnerId = 0 Then
                objDocument.OwnerId = _UserId
            End If
            If objDocument.Title = "" Then
                objDocument.Title = "[Leer]"
            End If
            If objDocument.ScriptText = "" And objDocument.ScriptRTF = "" Then
                objDocument.ScriptRTF = " "
                objDocument.ScriptText = "[Leer]"
            End If
            ' The whole table is searched, not the filtered view, so the row is found by Id even
            ' if it belongs to another owner. A DokId with no row changes nothing, and Update then
            ' writes nothing.
            For Each row In dtDocumentSet.Rows
                If objDocument.DokId = row(0) Then
                    row(1) = objDocument.Title
                    row(2) = objDocument.OwnerId
                    row(3) = objDocument.Database
                    row(4) = objDocument.ScriptText
                    row(5) = objDocument.ScriptRTF
                    row(6) = objDocument.Version
                    If blArchived = True Then
                        ' A Yes to the question above stores 0 in column 8, which turns the row
                        ' back into a normal one.
                        row(8) = 0
                    Else
                        ' CInt(True) is -1 and CInt(False) is 0, so the flag is stored as -1 or 0.
                        row(8) = CInt(objDocument.IsArchived)
                    End If
                End If
            Next

            ' Added before the database write, so a failing Update still leaves the document in
            ' the cache.
            _UserDocuments.Add(objDocument)
            'Update vollziehen
            taDocumentSet.Update(dtDocumentSet)

            Return objDocument
        Catch ex As Exception
            MsgBox(ex.Message)
            ' As in DocumentAdd, Nothing becomes the structure's default value.
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Rebuilds _UserDocuments from the document table without script text and returns that same
    ''' list object. Which rows are listed depends on UserId, as described at the filters below.
    ''' Errors show a message and return whatever was collected before them.
    ''' </summary>
    Public Function GetDocumentList(Optional ByVal UserId As Integer = -1) As ArrayList

        Dim objReturn As SQLDocument

        Try
            Dim taUser As New TellanoDataSetTableAdapters.UserSetTableAdapter
            Dim dtUser As New TellanoDataSet.UserSetDataTable
            Dim taEnvironment As New TellanoDataSetTableAdapters.DbEnvironmentSetTableAdapter
            Dim dtEnvironment As New TellanoDataSet.DbEnvironmentSetDataTable
            Dim taDocumentSet As New TellanoDataSetTableAdapters.DocumentSetTableAdapter
            Dim dtDocumentSet As New TellanoDataSet.DocumentSetDataTable
            Dim tConnection As New TellanoDataSetTableAdapters.ConnectionSetTableAdapter
            Dim dtConnection As New TellanoDataSet.ConnectionSetDataTable

            taUser.Fill(dtUser)
            taDocumentSet.Fill(dtDocumentSet)
            taEnvironment.Fill(dtEnvironment)
            tConnection.Fill(dtConnection)
            Call _UserDocuments.Clear()
            Dim dv, dvUser As DataView
            dv = New DataView(dtDocumentSet)
            dvUser = New DataView(dtUser)
            'get all documents for this user
            If IsNothing(_DokIdsList) Then
                ' Without an application the Id list is Nothing. The method then opens the
                ' application form and returns a new empty list, leaving _UserDocuments cleared.
                MsgBox("Bitte wählen Sie eine Applikations Umgebung aus.", MsgBoxStyle.Exclamation, "Dokumente")
                formApplicationManager.Show()
                Dim collList As New ArrayList
                Return collList
            End If
            If UserId = -1 Then
                ' IsArchived>=0 keeps normal rows. Id in _DokIdsList keeps only documents linked
                ' to the current application and user; for a list "(12,15)" only those two Ids
                ' pass.
                dv.RowFilter = "Owner=" & _UserId & " AND IsArchived>=0  AND Id in " & _DokIdsList


                dv.Sort = "Id DESC"
            ElseIf UserId = -999 Then
                ' -999 lists the current user's archived rows, which hold -1, within the same
                ' application list.
                dv.RowFilter = "Owner=" & _UserId & " AND IsArchived=-1  AND Id in " & _DokIdsList


                dv.Sort = "Id DESC"
            Else
                ' Any other UserId lists all of that owner's rows, with no application or archive
                ' filter.
                dv.RowFilter = "Owner=" & UserId
                dv.Sort = "Id DESC"
                dvUser.RowFilter = "Id=" & UserId
            End If


            For Each objRecord In dv
                ' Each row starts from an empty structure and reads its own owner's name.
                objReturn = New SQLDocument
                ' Column 1 of the owner row becomes OnwerName. A missing owner row throws and ends
                ' the loop in the Catch.
                dvUser.RowFilter = "Id=" & objRecord("Owner")

                Dim dbsnr As Integer = objRecord("Database")

                Dim dvConnection, dvEnvironment As DataView
                dvConnection = New DataView(dtConnection)
                dvEnvironment = New DataView(dtEnvironment)

                Dim eId As Integer

                If Not dbsnr = 0 Then
                    ' Column 2 of the connection row is the environment Id. A dbsnr with no
                    ' connection row throws here.
                    dvConnection.RowFilter = "Id=" & dbsnr
                    eId = dvConnection(0)(2)
                    dvEnvironment.RowFilter = "Id=" & eId
                End If

                objReturn.DokId = objRecord(0)
                objReturn.Title = objRecord("Title")
                objReturn.OwnerId = objRecord("Owner")
                objReturn.Database = objRecord("Database")
                objReturn.ScriptText = Nothing
                objReturn.ScriptRTF = Nothing
                objReturn.Version = objRecord("Version")
                objReturn.OnwerName = dvUser(0)(1).ToString
                objReturn.IsArchived = objRecord("IsArchived")

                If Not dbsnr = 0 Then
                    objReturn.Environment = dvEnvironment(0)(1).ToString
                End If

                objReturn.ConnectionId = dbsnr
                If Not dbsnr = 0 Then
                    objReturn.ConnectionString = dvConnection(0)(3).ToString
                End If

                _UserDocuments.Add(objReturn)
                dvConnection.Dispose()
                dvEnvironment.Dispose()
            Next

            taDocumentSet.Dispose()
            dtDocumentSet.Dispose()
            dv.Dispose()
            taUser.Dispose()
            dtUser.Dispose()
            dvUser.Dispose()
            tConnection.Dispose()
            dtConnection.Dispose()
            taEnvironment.Dispose()
            dtEnvironment.Dispose()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' The same list instance is returned each time, so callers should copy it if they need it
        ' to stay unchanged.
        Return _UserDocuments

    End Function

    ''' <summary>
    ''' Returns one document with both script texts and its connection details. When no row matches,
    ''' the result is the default structure with DokId 0; after an error it is the value built so
    ''' far.
    ''' </summary>
    Public Function GetDocumentFile(ByVal DocumentId As Integer) As SQLDocument
        Dim objReturn As SQLDocument
        Try
            Dim taUser As New TellanoDataSetTableAdapters.UserSetTableAdapter
            Dim dtUser As New TellanoDataSet.UserSetDataTable
            Dim taEnvironment As New TellanoDataSetTableAdapters.DbEnvironmentSetTableAdapter
            Dim dtEnvironment As New TellanoDataSet.DbEnvironmentSetDataTable
            Dim taDocumentSet As New TellanoDataSetTableAdapters.DocumentSetTableAdapter
            Dim dtDocumentSet As New TellanoDataSet.DocumentSetDataTable
            Dim tConnection As New TellanoDataSetTableAdapters.ConnectionSetTableAdapter
            Dim dtConnection As New TellanoDataSet.ConnectionSetDataTable
            taUser.Fill(dtUser)
            taDocumentSet.Fill(dtDocumentSet)
            taEnvironment.Fill(dtEnvironment)
            tConnection.Fill(dtConnection)
            Dim dv, dvUser As DataView

            dv = New DataView(dtDocumentSet)
            ' With DocumentId 0 or less no filter is set, and the first row of the whole unsorted
            ' table is returned.
            If DocumentId > 0 Then
                dv.RowFilter = "Id=" & DocumentId

            End If

            For Each objRecord In dv

                Dim objUserId As Integer = objRecord("Owner")
                dvUser = New DataView(dtUser)
                dvUser.RowFilter = "Id=" & objUserId
                Dim dbsnr As Integer = objRecord("Database")

                Dim dvConnection, dvEnvironment As DataView
                dvConnection = New DataView(dtConnection)
                dvEnvironment = New DataView(dtEnvironment)

                Dim eId As Integer
                Dim ConnectionProvider As String
                If Not dbsnr = 0 Then
                    dvConnection.RowFilter = "Id=" & dbsnr
                    eId = dvConnection(0)(2)
                    ' Column 5 of the connection row is the provider. It is assigned below even
                    ' when dbsnr is 0, so the field stays Nothing in that case.
                    ConnectionProvider = dvConnection(0)(5)
                    dvEnvironment.RowFilter = "Id=" & eId
                End If
                objReturn.DokId = objRecord(0)
                objReturn.Title = objRecord("Title")
                objReturn.OwnerId = objRecord("Owner")
                objReturn.Database = objRecord("Database")
                objReturn.ScriptText = objRecord("ScriptText")
                objReturn.ScriptRTF = objRecord("ScriptRTF")
                objReturn.Version = objRecord("Version")
                objReturn.IsArchived = objRecord("IsArchived")
                objReturn.OnwerName = dvUser(0)(1).ToString
                If Not dbsnr = 0 Then
                    objReturn.Environment = dvEnvironment(0)(1).ToString
                End If
                objReturn.ConnectionId = dbsnr
                If Not dbsnr = 0 Then
                    objReturn.ConnectionString = dvConnection(0)(3).ToString
                End If
                objReturn.ConnectionProvider = ConnectionProvider
                dvUser.Dispose()
                dvConnection.Dispose()
                dvEnvironment.Dispose()
                dv.Dispose()
                ' Only the first matching row is read.
                Exit For ' nur ein datensatz wird geöffnet
            Next
            taDocumentSet.Dispose()
            dtDocumentSet.Dispose()
            taUser.Dispose()
            dtUser.Dispose()
            tConnection.Dispose()
            dtConnection.Dispose()
            taEnvironment.Dispose()
            dtEnvironment.Dispose()
            Return objReturn


        Catch ex As Exception
            ' After the message the function ends without Return, which yields whatever objReturn
            ' holds at that point.
            MsgBox(ex.Message)

        End Try
    End Function
    ''' <summary>
    ''' Inserts one log row: application Id, document Id, snippet Id, the document's connection
    ''' string, the local time twice, the source, the current user and machine names, the text and
    ''' the success value. The String result is never assigned, so callers receive Nothing.
    ''' </summary>
    Public Function AddLogFileRecords(ByRef ApplicationId As Integer, ByRef Document As SQLDocument, ScriptSnippetId As Integer, LogFileSource As String, LogFileRecord As String, Optional ByVal Success As Integer = 0) As String
        Dim taLogFile As New TellanoDataSetTableAdapters.ExtLogFilesTableAdapter
        ' Now converted to DateTimeOffset carries the local offset of this machine.
        Dim dt As DateTimeOffset = Now
        Call taLogFile.Insert(ApplicationId, Document.DokId, ScriptSnippetId, Document.ConnectionString, Now, dt, LogFileSource, My.User.Name, My.Computer.Name, LogFileRecord, Success)
        taLogFile.Dispose()
    End Function
    ''' <summary>
    ''' Returns a view over a freshly filled log table, filtered to one application and document,
    ''' and optionally to one snippet. MaxRecords -1 returns every match. A value of 0 or more keeps
    ''' only the first MaxRecords rows in table order.
    ''' </summary>
    Public Function GetLogFileRecords(ByRef ApplicationId As Integer, ByRef Document As SQLDocument, ScriptSnippetId As Integer, Optional ByVal MaxRecords As Integer = -1) As DataView
        Dim taLogFile As New TellanoDataSetTableAdapters.ExtLogFilesTableAdapter
        Dim dtLogFile As New TellanoDataSet.ExtLogFilesDataTable
        taLogFile.Fill(dtLogFile)
        Dim dv As New DataView(dtLogFile)
        Dim strFilter As String


        Dim PackageList As New ArrayList

        Dim intApplicationId As Integer
        Dim intDokId As Integer
        intApplicationId = ApplicationId
        intDokId = Document.DokId
        Select Case ScriptSnippetId
            ' A nonzero ScriptSnippetId narrows the log to that snippet. 0 returns the log of
            ' every snippet in the document.
            Case Is <> 0
                'nur ein script snippet
                strFilter = "ApplicationId=" & intApplicationId & " AND DokId=" & intDokId & " AND ScriptId=" & ScriptSnippetId
            Case Else
                'alle snippets
                strFilter = "ApplicationId=" & intApplicationId & " AND DokId=" & intDokId
        End Select


        dv.RowFilter = strFilter
        Dim i As Integer = 1

        For Each objLogRecord In dv
            ' Collects the first MaxRecords rows in the view's order. With MaxRecords -1 neither
            ' branch runs, so nothing is collected.
            If MaxRecords > -1 And i <= MaxRecords Then
                PackageList.Add(objLogRecord)
            ElseIf MaxRecords > -1 And i > MaxRecords Then
                Exit For
            End If
            i = i + 1
        Next
        ' The Id IN list limits the returned view to the collected rows, and the leading 0 keeps
        ' the list well formed when nothing was collected. For example, MaxRecords 2 over rows
        ' with Ids 5, 9 and 14 adds "Id IN (0,5,9)".
        If MaxRecords > -1 Then dv.RowFilter = strFilter & " AND Id IN (0" & String.Concat(PackageList.Cast(Of DataRowView).Select(Function(r) "," & r("Id"))) & ")"


        Return dv
    End Function


    ''' <summary>
    ''' Builds _DokIdsList, the parenthesised list of document Ids linked to the current application
    ''' and user, which GetDocumentList inserts into its filter. On an error the previous list is
    ''' kept.
    ''' </summary>
    Public Function SetDokIds(Optional ByVal ApplicationId As Integer = -1)

        'Selected Application ls selected value from application combobox
        Dim intAppId As Integer = _ApplicationId
        Try
            ' Both paths leave intAppId equal to _ApplicationId, which is why the ApplicationId
            ' setter assigns the field before calling.
            If ApplicationId = -1 And _ApplicationId > 0 Then
                intAppId = _ApplicationId
            End If
            Dim taAppCrossTab As New TellanoDataSetTableAdapters.AppCrossTabTableAdapter
            Dim dtAppCrossTab As New TellanoDataSet.AppCrossTabDataTable
            taAppCrossTab.Fill(dtAppCrossTab)
            Dim dvAppCrosstab As New DataView(dtAppCrossTab)
            dvAppCrosstab.RowFilter = "ApplicationId=" & intAppId & " AND UserId=" & _UserId
            Dim DokIdList As String = "("

            For Each objRecord In dvAppCrosstab
                ' Column 3 of each link row is a document Id, appended with a trailing comma.
                DokIdList = DokIdList & objRecord(3) & ","
            Next
            ' Mid drops the last character. "(12,15," becomes "(12,15)", and with no rows "("
            ' becomes ")".
            DokIdList = Mid(DokIdList, 1, Len(DokIdList) - 1) & ")"
            'happens if no dokument exists
            If DokIdList = ")" Then DokIdList = "(0)"
            _DokIdsList = DokIdList
            taAppCrossTab.Dispose()
            dtAppCrossTab.Dispose()
            dvAppCrosstab.Dispose()
            'DokIdList Format kann so eingefügt werden: " & strDokIDList & "
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Function
    ''' <summary>
    ''' Returns the name in column 5 of the first ResultType=1 snippet row with this DokId and
    ''' CodeField. Any exception, including no match at dv(0), gives the text "Not found", which
    ''' callers cannot tell apart from a snippet really named that.
    ''' </summary>
    Public Function GetSnippetName(ByVal DokId As Integer, ByVal BookMarkName As String) As String

        Dim taScriptDefinition As New TellanoDataSetTableAdapters.ScriptDefinitionTableAdapter
        Dim dtScriptDefinition As New TellanoDataSet.ScriptDefinitionDataTable

        Try
            taScriptDefinition.Fill(dtScriptDefinition)
            Dim dv As DataView
            dv = New DataView(dtScriptDefinition)
            dv.RowFilter = "DokId=" & DokId & " AND CodeField='" & BookMarkName & "' AND ResultType=1"
            Dim strSnippetName As String = dv(0)(5)
            Return strSnippetName
        Catch ex As Exception
            Return "Not found"
        End Try

    End Function

    ''' <summary>
    ''' Looks the snippet up by name and returns column 2, the code field. It returns "Not found" on
    ''' no match or error.
    ''' </summary>
    Public Function GetSnippetCodeField(ByVal DokId As Integer, ByVal SnippetName As String) As String

        Dim taScriptDefinition As New TellanoDataSetTableAdapters.ScriptDefinitionTableAdapter
        Dim dtScriptDefinition As New TellanoDataSet.ScriptDefinitionDataTable

        Try
            taScriptDefinition.Fill(dtScriptDefinition)
            Dim dv As DataView
            dv = New DataView(dtScriptDefinition)
            dv.RowFilter = "DokId=" & DokId & " AND SnippetName='" & SnippetName & "' AND ResultType=1"

            Dim strCodeField As String = dv(0)(2)
            Return strCodeField
        Catch ex As Exception
            Return "Not found"
        End Try

    End Function
    ''' <summary>
    ''' Renames the first snippet row with this DokId and old name and writes it back at once.
    ''' Exceptions are caught and dropped, so a failed rename shows nothing to the user.
    ''' </summary>
    Public Function ChangeSnippetName(ByVal DokId As Integer, ByVal OldSnippetName As String, ByVal NewSnippetName As String)


        Dim taScriptDefinition As New TellanoDataSetTableAdapters.ScriptDefinitionTableAdapter
        Dim dtScriptDefinition As New TellanoDataSet.ScriptDefinitionDataTable
        Dim taQuickApp As New TellanoDataSetTableAdapters.QuickAppTableAdapter
        Dim dtQuickApp As New TellanoDataSet.QuickAppDataTable

        Try

            taScriptDefinition.Fill(dtScriptDefinition)


            For Each objScript As TellanoDataSet.ScriptDefinitionRow In dtScriptDefinition
                Dim drScript As DataRow
                drScript = objScript
                If drScript("DokId") = DokId And drScript("SnippetName") = OldSnippetName Then
                    drScript(5) = NewSnippetName
                    ' Update runs inside the loop but only this one row has changed, and Exit For
                    ' stops after it.
                    taScriptDefinition.Update(dtScriptDefinition)
                    Exit For
                End If
            Next

        Catch ex As Exception

        End Try
        dtScriptDefinition.Dispose()
        taScriptDefinition.Dispose()
    End Function
    ''' <summary>
    ''' Uses the same filter and returns the same column as GetSnippetCodeField.
    ''' </summary>
    Public Function GetCodeFieldName(ByVal DokId As Integer, ByVal SnippetName As String) As String

        Dim taScriptDefinition As New TellanoDataSetTableAdapters.ScriptDefinitionTableAdapter
        Dim dtScriptDefinition As New TellanoDataSet.ScriptDefinitionDataTable

        Try
            taScriptDefinition.Fill(dtScriptDefinition)
            Dim dv As DataView
            dv = New DataView(dtScriptDefinition)
            dv.RowFilter = "DokId=" & DokId & " AND SnippetName='" & SnippetName & "' AND ResultType=1"

            Dim strCodeField As String = dv(0)(2)
            Return strCodeField
        Catch ex As Exception
            Return "Not found"
        End Try
    End Function
    ''' <summary>
    ''' Returns column 3 of the snippet found by name, or "Not found".
    ''' </summary>
    Public Function GetSqlCodeBySnippetName(ByVal DokId As Integer, ByVal SnippetName As String) As String

        Dim taScriptDefinition As New TellanoDataSetTableAdapters.ScriptDefinitionTableAdapter
        Dim dtScriptDefinition As New TellanoDataSet.ScriptDefinitionDataTable

        Try

            taScriptDefinition.Fill(dtScriptDefinition)
            Dim dv As DataView
            dv = New DataView(dtScriptDefinition)
            dv.RowFilter = "DokId=" & DokId & " AND SnippetName='" & SnippetName & "' AND ResultType=1"

            Dim strSelect As String = dv(0)(3)

            Return strSelect
        Catch ex As Exception
            Return "Not found"
        End Try
    End Function
    ''' <summary>
    ''' Returns column 3 of the snippet found by code field, or "Not found".
    ''' </summary>
    Public Function GetSqlCodeByCodeField(ByVal DokId As Integer, ByVal CodeField As String) As String

        Dim taScriptDefinition As New TellanoDataSetTableAdapters.ScriptDefinitionTableAdapter
        Dim dtScriptDefinition As New TellanoDataSet.ScriptDefinitionDataTable

        Try
            taScriptDefinition.Fill(dtScriptDefinition)
            Dim dv As DataView
            dv = New DataView(dtScriptDefinition)
            dv.RowFilter = "DokId=" & DokId & " AND CodeField='" & CodeField & "' AND ResultType=1"

            Dim strSelect As String = dv(0)(3)

            Return strSelect
        Catch ex As Exception
            Return "Not found"

        End Try


    End Function
    ''' <summary>
    ''' Returns the snippet row Id from column 0. No match or any error gives 0.
    ''' </summary>
    Public Function GetSnippetID(ByVal DokId As Integer, ByVal BookMarkName As String) As Integer

        Dim taScriptDefinition As New TellanoDataSetTableAdapters.ScriptDefinitionTableAdapter
        Dim dtScriptDefinition As New TellanoDataSet.ScriptDefinitionDataTable

        Try
            taScriptDefinition.Fill(dtScriptDefinition)
            Dim dv As DataView
            dv = New DataView(dtScriptDefinition)
            dv.RowFilter = "DokId=" & DokId & " AND CodeField='" & BookMarkName & "' AND ResultType=1"
            Dim strScriptId As String = dv(0)(0)

            Return CInt(strScriptId)
        Catch ex As Exception
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' Returns column 10 of the snippet found by name. Unlike the getters above, this one returns
    ''' Nothing on no match or error.
    ''' </summary>
    Public Function GetFormBySnippetName(ByVal DokId As Integer, ByVal SnippetName As String) As String

        Dim taScriptDefinition As New TellanoDataSetTableAdapters.ScriptDefinitionTableAdapter
        Dim dtScriptDefinition As New TellanoDataSet.ScriptDefinitionDataTable

        Try
            taScriptDefinition.Fill(dtScriptDefinition)
            Dim dv As DataView
            dv = New DataView(dtScriptDefinition)
            dv.RowFilter = "DokId=" & DokId & " AND SnippetName='" & SnippetName & "' AND ResultType=1"
            Dim strFrmString As String = dv(0)(10)
            Return strFrmString
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns column 10 of the snippet found by code field, or Nothing on no match or error.
    ''' </summary>
    Public Function GetFormByCodeField(ByVal DokId As Integer, ByVal CodeField As String) As String
        Dim taScriptDefinition As New TellanoDataSetTableAdapters.ScriptDefinitionTableAdapter
        Dim dtScriptDefinition As New TellanoDataSet.ScriptDefinitionDataTable

        Try
            taScriptDefinition.Fill(dtScriptDefinition)
            Dim dv As DataView
            dv = New DataView(dtScriptDefinition)
            dv.RowFilter = "DokId=" & DokId & " AND CodeField='" & CodeField & "' AND ResultType=1"
            Dim strFrmString As String = dv(0)(10)
            Return strFrmString
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Matches on column 1 (DokId) and column 5 (name), writes FormString into column 10 of the
    ''' first match, and saves it. With no match nothing is written.
    ''' </summary>
    Public Sub SetFormBySnippetName(ByVal DokId As Integer, ByVal SnippetName As String, ByVal FormString As String)
        Dim taScriptDefinition As New TellanoDataSetTableAdapters.ScriptDefinitionTableAdapter
        Dim dtScriptDefinition As New TellanoDataSet.ScriptDefinitionDataTable

        Try
            taScriptDefinition.Fill(dtScriptDefinition)
            For Each objScript As TellanoDataSet.ScriptDefinitionRow In dtScriptDefinition
                Dim drScript As DataRow
                drScript = objScript
                If drScript(1) = DokId And drScript(5) = SnippetName Then
                    drScript(10) = FormString
                    taScriptDefinition.Update(dtScriptDefinition)
                    Exit For
                End If
            Next


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        dtScriptDefinition.Dispose()
        taScriptDefinition.Dispose()
    End Sub


    ''' <summary>
    ''' Same as SetFormBySnippetName, but matches column 2, the code field, instead of the name.
    ''' </summary>
    Public Sub SetFormByCodeField(ByVal DokId As Integer, ByVal CodeField As String, ByVal FormString As String)
        Dim taScriptDefinition As New TellanoDataSetTableAdapters.ScriptDefinitionTableAdapter
        Dim dtScriptDefinition As New TellanoDataSet.ScriptDefinitionDataTable

        Try
            taScriptDefinition.Fill(dtScriptDefinition)
            For Each objScript As TellanoDataSet.ScriptDefinitionRow In dtScriptDefinition
                Dim drScript As DataRow
                drScript = objScript
                If drScript(1) = DokId And drScript(2) = CodeField Then
                    drScript(10) = FormString
                    taScriptDefinition.Update(dtScriptDefinition)
                    Exit For
                End If
            Next


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        dtScriptDefinition.Dispose()
        taScriptDefinition.Dispose()
    End Sub

    ''' <summary>
    ''' Inserts a text for a message Id and language. The return value is the upper bound of the row
    ''' array from a fresh GetData call, that is the row count minus one; for example, 8 rows give
    ''' 7. Errors return 0.
    ''' </summary>
    Public Function PutText(ByVal MsgId As Integer, ByVal TextLanguage As Integer, ByVal strText As String) As Integer


        Try

            Dim taLanguage As New TellanoDataSetTableAdapters.ApplicationLanguageTableAdapter

            taLanguage.Insert(TextLanguage, strText, MsgId)

            Dim intID As Integer = taLanguage.GetData.Select.GetUpperBound(0)
            Return intID
        Catch ex As Exception
            MsgBox(ex.Message)
            Return 0

        End Try


    End Function

    ''' <summary>
    ''' Returns TextString from the first row with this MsgId and LanguageCode. A missing text
    ''' throws at dv(0), shows the message and returns Nothing.
    ''' </summary>
    Public Function GetText(ByVal LanguageCode As Integer, ByVal MsgId As Integer) As String
        'QUickinfo zurückgeben
        Try

            Dim taLanguage As New TellanoDataSetTableAdapters.ApplicationLanguageTableAdapter
            Dim dtLanguage As New TellanoDataSet.ApplicationLanguageDataTable
            taLanguage.Fill(dtLanguage)
            Dim dv As New DataView(dtLanguage)
            dv.RowFilter = "MsgId=" & MsgId & " AND LanguageCode=" & LanguageCode
            Dim strReturn As String = dv(0)("TextString").ToString
            Return strReturn
        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing
        End Try

    End Function


#Region "IDisposable Support"
    Private disposedValue As Boolean ' So ermitteln Sie überflüssige Aufrufe.

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Dispose only sets the flag, so repeated calls change nothing further.
        If Not Me.disposedValue Then

        End If
        Me.disposedValue = True
    End Sub

    ' Dieser Code wird von Visual Basic hinzugefügt, um das Dispose-Muster richtig zu implementieren.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Ändern Sie diesen Code nicht. Fügen Sie oben in Dispose(disposing As Boolean) Bereinigungscode ein.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
