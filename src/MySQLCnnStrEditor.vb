''' <summary>
''' Custom editor of the connection string builder for MySQL: server, port, database, user,
''' password and SSL mode.
''' </summary>
Public Class MySQLCnnStrEditor
    Inherits System.Data.Common.ConnectionStringDialog.ConnectionEditorBase

    Public Sub New()
        MyBase.New("MySql.Data.MySqlClient.MySqlConnection, MySql.Data", "Server", "Port", "Database", "Uid", "Pwd", "SslMode")
    End Sub

End Class
