' Replacement for Devart's dotConnect for PostgreSQL (Devart.Data.PostgreSql): the connection string
' builder. It keeps the settings under its own keys; PgSqlConnection turns them into an Npgsql
' connection string when it opens.
Imports System.Data.Common
Imports System.Net
Imports System.Net.Sockets

Public Enum SslMode
    Disable
    Allow
    Prefer
    Require
End Enum

Public Class PgSqlConnectionStringBuilder
    Inherits DbConnectionStringBuilder

    ' Npgsql refuses a connection timeout above 1024 seconds; the callers ask for up to 3000.
    Private Const MaxKapcsolodasiIdo As Integer = 1024

    Private Function Ertek(cKulcs As String, oAlap As Object) As Object
        Dim o As Object = Nothing
        If TryGetValue(cKulcs, o) AndAlso o IsNot Nothing AndAlso o.ToString() <> "" Then Return o
        Return oAlap
    End Function

    Public Property Host As String
        Get
            Return CStr(Ertek("Host", ""))
        End Get
        Set(value As String)
            Me("Host") = value
        End Set
    End Property
    Public Property Port As Integer
        Get
            Return CInt(Ertek("Port", 5432))
        End Get
        Set(value As Integer)
            Me("Port") = value
        End Set
    End Property
    Public Property Database As String
        Get
            Return CStr(Ertek("Database", ""))
        End Get
        Set(value As String)
            Me("Database") = value
        End Set
    End Property
    Public Property UserId As String
        Get
            Return CStr(Ertek("User Id", ""))
        End Get
        Set(value As String)
            Me("User Id") = value
        End Set
    End Property
    Public Property Password As String
        Get
            Return CStr(Ertek("Password", ""))
        End Get
        Set(value As String)
            Me("Password") = value
        End Set
    End Property
    Public Property SslMode As SslMode
        Get
            Return CType([Enum].Parse(GetType(SslMode), CStr(Ertek("SSL Mode", "Disable")), True), SslMode)
        End Get
        Set(value As SslMode)
            Me("SSL Mode") = value.ToString()
        End Set
    End Property
    Public Property ForceIPv4 As Boolean
        Get
            Return CBool(Ertek("Force IPv4", False))
        End Get
        Set(value As Boolean)
            Me("Force IPv4") = value
        End Set
    End Property
    Public Property Pooling As Boolean
        Get
            Return CBool(Ertek("Pooling", True))
        End Get
        Set(value As Boolean)
            Me("Pooling") = value
        End Set
    End Property
    ''' <summary>Seconds; 0 = no limit.</summary>
    Public Property DefaultCommandTimeout As Integer
        Get
            Return CInt(Ertek("Default Command Timeout", 30))
        End Get
        Set(value As Integer)
            Me("Default Command Timeout") = value
        End Set
    End Property
    ''' <summary>Seconds.</summary>
    Public Property ConnectionTimeout As Integer
        Get
            Return CInt(Ertek("Connection Timeout", 15))
        End Get
        Set(value As Integer)
            Me("Connection Timeout") = value
        End Set
    End Property
    ''' <summary>Seconds a pooled connection lives; 0 = no limit.</summary>
    Public Property ConnectionLifetime As Integer
        Get
            Return CInt(Ertek("Connection Lifetime", 0))
        End Get
        Set(value As Integer)
            Me("Connection Lifetime") = value
        End Set
    End Property
    ''' <summary>Seconds between keep-alive messages; 0 = none.</summary>
    Public Property KeepAlive As Integer
        Get
            Return CInt(Ertek("Keep Alive", 0))
        End Get
        Set(value As Integer)
            Me("Keep Alive") = value
        End Set
    End Property
    Public Property Charset As String
        Get
            Return CStr(Ertek("Charset", "UTF8"))
        End Get
        Set(value As String)
            Me("Charset") = value
        End Set
    End Property

    ''' <summary>The host to connect to: with ForceIPv4 a name is resolved to its first IPv4 address.</summary>
    Friend Function CelHost() As String
        If Not ForceIPv4 OrElse Host = "" Then Return Host
        Dim ip As IPAddress = Nothing
        If IPAddress.TryParse(Host, ip) Then Return Host
        For Each ip In Dns.GetHostAddresses(Host)
            If ip.AddressFamily = AddressFamily.InterNetwork Then Return ip.ToString()
        Next
        Return Host
    End Function

    ''' <summary>The same settings as an Npgsql connection string.</summary>
    Friend Function NpgsqlKapcsolatiSzoveg() As String
        Dim n As New Npgsql.NpgsqlConnectionStringBuilder With {
            .Host = CelHost(), .Port = Port, .Database = Database, .Username = UserId, .Password = Password,
            .SslMode = If(SslMode = SslMode.Require, Npgsql.SslMode.Require, If(SslMode = SslMode.Disable, Npgsql.SslMode.Disable,
                          If(SslMode = SslMode.Allow, Npgsql.SslMode.Allow, Npgsql.SslMode.Prefer))),
            .Pooling = Pooling, .CommandTimeout = DefaultCommandTimeout,
            .Timeout = Math.Min(Math.Max(ConnectionTimeout, 0), MaxKapcsolodasiIdo),
            .ConnectionLifetime = ConnectionLifetime, .KeepAlive = KeepAlive, .Encoding = Charset}
        Return n.ConnectionString
    End Function

End Class
