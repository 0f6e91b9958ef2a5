' Keeps a SQL Server connection and an OLE DB connection side by side and exposes whichever
' matches ConnectionType through the untyped Connection property. Set ConnectionType before
' reading or assigning Connection, since both accessors branch on it. ConnectionString is only
' stored and is not applied to either connection here.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Public Class ClientConnection
    ''' <summary>
    ''' Both connections are created up front, so Connection returns a non-null object for either
    ''' type even if never assigned.
    ''' </summary>
    Private _SqlClient As SqlConnection = New SqlConnection
    Private _OleDbClient As OleDbConnection = New OleDbConnection
    Private _ConnectionString As String
    ''' <summary>
    ''' Starts as SqlClient, the enum's zero value.
    ''' </summary>
    Private _ConnectionType As SqlConnectionType

    Public Enum SqlConnectionType As Integer
        SqlClient = 0
        OleDbClient = 1
    End Enum

    Public Property ConnectionType() As SqlConnectionType
        Get
            Return _ConnectionType
        End Get
        Set(ByVal value As SqlConnectionType)
            _ConnectionType = value
        End Set
    End Property

    Public Property ConnectionString() As String
        Get
            Return _ConnectionString
        End Get
        Set(ByVal value As String)
            _ConnectionString = value
        End Set
    End Property

    Public Property Connection() As Object
        Get
            If _ConnectionType = SqlConnectionType.SqlClient Then
                Return _SqlClient
            ElseIf _ConnectionType = SqlConnectionType.OleDbClient Then
                Return _OleDbClient
            End If
            ' Reached only for values outside the enum members, such as CType(5,
            ' SqlConnectionType).
            Return Nothing
        End Get

        Set(ByVal value As Object)
            If _ConnectionType = SqlConnectionType.SqlClient Then
                ' CType throws InvalidCastException unless value is a SqlConnection or Nothing; an
                ' unknown type drops the assignment.
                _SqlClient = CType(value, SqlConnection)
            ElseIf _ConnectionType = SqlConnectionType.OleDbClient Then
                _OleDbClient = CType(value, OleDbConnection)
            End If
        End Set
    End Property
End Class
