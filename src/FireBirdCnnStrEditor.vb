''' <summary>
''' Custom editor of the connection string builder for Firebird: server, port, database file,
''' user, password and character set.
''' </summary>
Public Class FireBirdCnnStrEditor
    Inherits System.Data.Common.ConnectionStringDialog.ConnectionEditorBase

    Public Sub New()
        MyBase.New("FirebirdSql.Data.FirebirdClient.FbConnection, FirebirdSql.Data.FirebirdClient", "DataSource", "Port", "Database", "User", "Password", "Charset")
    End Sub

End Class
