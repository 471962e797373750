' Replacement for Devart's dotConnect for PostgreSQL (Devart.Data.PostgreSql): the connection and its
' transaction, over Npgsql. The connection keeps its own settings, so Host, Password, Database and
' ConnectionString read back the same before and after Open (Npgsql drops the password once open).
Imports System.ComponentModel
Imports System.Data
Imports System.Threading
Imports Npgsql

Public Class PgSqlConnection
    Inherits Component

    Private oBeallitasok As New PgSqlConnectionStringBuilder
    Private cSzerverVerzio As String = ""
    Friend NpgKapcsolat As NpgsqlConnection

    ''' <summary>Seconds a Commit may take; 0 = no limit.</summary>
    Public Property CommitTimeout As Integer

    Shared Sub New()
        ' timestamptz values come back in local time, as the program expects (Npgsql 6+ gives UTC).
        AppContext.SetSwitch("Npgsql.EnableLegacyTimestampBehavior", True)
    End Sub

    Public Sub New()
    End Sub

    Public Sub New(connectionString As String)
        Me.ConnectionString = connectionString
    End Sub

    Public Property ConnectionString As String
        Get
            Return oBeallitasok.ConnectionString
        End Get
        Set(value As String)
            oBeallitasok = New PgSqlConnectionStringBuilder With {.ConnectionString = If(value, "")}
        End Set
    End Property

    ''' <summary>Set while closed: the next Open connects to this database.</summary>
    Public Property Database As String
        Get
            Return oBeallitasok.Database
        End Get
        Set(value As String)
            oBeallitasok.Database = value
        End Set
    End Property

    Public ReadOnly Property Host As String
        Get
            Return oBeallitasok.Host
        End Get
    End Property
    Public ReadOnly Property DataSource As String
        Get
            Return oBeallitasok.Host
        End Get
    End Property
    Public ReadOnly Property Port As Integer
        Get
            Return oBeallitasok.Port
        End Get
    End Property
    Public ReadOnly Property UserId As String
        Get
            Return oBeallitasok.UserId
        End Get
    End Property
    Public ReadOnly Property Password As String
        Get
            Return oBeallitasok.Password
        End Get
    End Property
    Friend ReadOnly Property Beallitasok As PgSqlConnectionStringBuilder
        Get
            Return oBeallitasok
        End Get
    End Property

    ''' <summary>The server version seen at the last Open ("" before the first).</summary>
    Public ReadOnly Property ServerVersion As String
        Get
            Return cSzerverVerzio
        End Get
    End Property

    ''' <summary>The current schema of the open connection; "public" while closed.</summary>
    Public ReadOnly Property Schema As String
        Get
            If State <> ConnectionState.Open Then Return "public"
            Using c As New NpgsqlCommand("SELECT current_schema()", NpgKapcsolat)
                Return CStr(c.ExecuteScalar())
            End Using
        End Get
    End Property

    Public ReadOnly Property State As ConnectionState
        Get
            If NpgKapcsolat Is Nothing Then Return ConnectionState.Closed
            Return NpgKapcsolat.State
        End Get
    End Property

    ''' <summary>Opening an open connection does nothing (the callers open again before each query).</summary>
    Public Sub Open()
        If State = ConnectionState.Open Then Return
        Close()
        Dim c As New NpgsqlConnection(oBeallitasok.NpgsqlKapcsolatiSzoveg())
        c.Open()
        NpgKapcsolat = c
        cSzerverVerzio = c.ServerVersion
    End Sub

    Public Sub Close()
        If NpgKapcsolat Is Nothing Then Return
        NpgKapcsolat.Dispose()
        NpgKapcsolat = Nothing
    End Sub

    Public Function BeginTransaction(Optional isolationLevel As IsolationLevel = IsolationLevel.ReadCommitted) As PgSqlTransaction
        If State <> ConnectionState.Open Then Throw New InvalidOperationException("A kapcsolat nincs megnyitva.")
        Return New PgSqlTransaction(Me, NpgKapcsolat.BeginTransaction(isolationLevel))
    End Function

    ''' <summary>Runs f on the Npgsql connection, opening it for the call when it is closed.</summary>
    Friend Function Nyitva(Of T)(f As Func(Of NpgsqlConnection, T)) As T
        Dim lNyitottam As Boolean = State <> ConnectionState.Open
        If lNyitottam Then Open()
        Try
            Return f(NpgKapcsolat)
        Finally
            If lNyitottam Then Close()
        End Try
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then Close()
        MyBase.Dispose(disposing)
    End Sub

End Class

Public Class PgSqlTransaction
    Implements IDisposable

    Private ReadOnly oKapcsolat As PgSqlConnection
    Friend ReadOnly NpgTranzakcio As NpgsqlTransaction

    Friend Sub New(kapcsolat As PgSqlConnection, tranzakcio As NpgsqlTransaction)
        oKapcsolat = kapcsolat
        NpgTranzakcio = tranzakcio
    End Sub

    Public ReadOnly Property Connection As PgSqlConnection
        Get
            Return oKapcsolat
        End Get
    End Property

    ''' <summary>The connection's CommitTimeout (seconds, 0 = none) limits the commit.</summary>
    Public Sub Commit()
        If oKapcsolat.CommitTimeout <= 0 Then
            NpgTranzakcio.Commit()
        Else
            Using cts As New CancellationTokenSource(TimeSpan.FromSeconds(oKapcsolat.CommitTimeout))
                NpgTranzakcio.CommitAsync(cts.Token).GetAwaiter().GetResult()
            End Using
        End If
    End Sub

    Public Sub Rollback()
        NpgTranzakcio.Rollback()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        NpgTranzakcio.Dispose()
    End Sub

End Class
