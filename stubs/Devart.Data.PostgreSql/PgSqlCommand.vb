' Replacement for Devart's dotConnect for PostgreSQL (Devart.Data.PostgreSql): command, parameters
' and data adapter, over Npgsql. Absorbed differences: "?" placeholders become $1..$n; a reader is
' read out at once, so the connection is free for the next command; a closed connection is opened
' for the call and closed again.
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Common
Imports NpgsqlTypes
Imports Npgsql

Public Enum PgSqlType
    ByteA
    Int
End Enum

Public Class PgSqlParameter
    Public Property ParameterName As String
    Public Property Value As Object
    Friend Property Tipus As PgSqlType?
End Class

Public Class PgSqlParameterCollection
    Inherits ObjectModel.Collection(Of PgSqlParameter)

    Public Function AddWithValue(parameterName As String, value As Object) As PgSqlParameter
        Dim p As New PgSqlParameter With {.ParameterName = parameterName, .Value = value}
        Add(p)
        Return p
    End Function

    Public Overloads Function Add(parameterName As String, type As PgSqlType) As PgSqlParameter
        Dim p As New PgSqlParameter With {.ParameterName = parameterName, .Tipus = type}
        Add(p)
        Return p
    End Function
End Class

Public Class PgSqlCommand
    Inherits Component

    Private nIdokorlat As Integer = -1

    Public Property CommandText As String = ""
    Public Property Connection As PgSqlConnection
    Public Property Transaction As PgSqlTransaction
    Public ReadOnly Property Parameters As New PgSqlParameterCollection

    Public Sub New()
    End Sub

    Public Sub New(commandText As String, connection As PgSqlConnection)
        Me.CommandText = commandText
        Me.Connection = connection
    End Sub

    ''' <summary>Seconds; 0 = no limit. Until set, the connection's DefaultCommandTimeout.</summary>
    Public Property CommandTimeout As Integer
        Get
            If nIdokorlat >= 0 OrElse Connection Is Nothing Then Return Math.Max(nIdokorlat, 0)
            Return Connection.Beallitasok.DefaultCommandTimeout
        End Get
        Set(value As Integer)
            nIdokorlat = value
        End Set
    End Property

    Public Function ExecuteNonQuery() As Integer
        Return Futtat(Function(c) c.ExecuteNonQuery())
    End Function

    ''' <summary>The rows are read at once and handed back in a DataTableReader.</summary>
    Public Function ExecuteReader() As DbDataReader
        Return Futtat(Function(c)
                          Dim dt As New DataTable
                          Kitoltes(c, dt)
                          Return CType(dt.CreateDataReader(), DbDataReader)
                      End Function)
    End Function

    Friend Function Futtat(Of T)(f As Func(Of NpgsqlCommand, T)) As T
        If Connection Is Nothing Then Throw New InvalidOperationException("A parancsnak nincs kapcsolata (Connection).")
        Return Connection.Nyitva(Function(npg)
                                     Using c = NpgParancs(npg)
                                         Return f(c)
                                     End Using
                                 End Function)
    End Function

    ''' <summary>
    ''' Fills the table from the command. A column of a type Npgsql cannot read (e.g. aclitem[] of
    ''' "SELECT * FROM pg_class") comes as text, as Devart reads such types: the command runs again with
    ''' every column as text.
    ''' </summary>
    Friend Shared Function Kitoltes(c As NpgsqlCommand, dt As DataTable) As Integer
        Try
            Using da As New NpgsqlDataAdapter(c)
                Return da.Fill(dt)
            End Using
        Catch ex As Exception When (TypeOf ex Is InvalidCastException OrElse TypeOf ex Is NotSupportedException) AndAlso Not c.AllResultTypesAreUnknown
            dt.Reset()
            c.AllResultTypesAreUnknown = True
            Using da As New NpgsqlDataAdapter(c)
                Return da.Fill(dt)
            End Using
        End Try
    End Function

    Private Function NpgParancs(npg As NpgsqlConnection) As NpgsqlCommand
        Dim cSql As String = CommandText
        Dim lSorrendi As Boolean = Parameters.Count > 0 AndAlso KerdojelekSzamozasa(cSql)
        Dim c As New NpgsqlCommand(cSql, npg)
        If nIdokorlat >= 0 Then c.CommandTimeout = nIdokorlat
        If Transaction IsNot Nothing Then c.Transaction = Transaction.NpgTranzakcio
        For Each p In Parameters
            Dim np As New NpgsqlParameter With {.Value = If(p.Value, DBNull.Value)}
            If Not lSorrendi Then np.ParameterName = p.ParameterName
            If p.Tipus.HasValue Then np.NpgsqlDbType = If(p.Tipus.Value = PgSqlType.ByteA, NpgsqlDbType.Bytea, NpgsqlDbType.Integer)
            c.Parameters.Add(np)
        Next
        Return c
    End Function

    ''' <summary>
    ''' Turns each "?" outside quotes and comments into $1, $2, ... in order. True when any was found:
    ''' the parameters then go by position.
    ''' </summary>
    Friend Shared Function KerdojelekSzamozasa(ByRef cSql As String) As Boolean
        Dim sb As New Text.StringBuilder
        Dim n As Integer = 0
        Dim i As Integer = 0
        While i < cSql.Length
            Dim h As Integer = PgSqlSzkript.KihagyandoHossza(cSql, i)
            If h < 0 Then h = cSql.Length - i
            If h > 0 Then
                sb.Append(cSql, i, h)
                i += h
            ElseIf cSql(i) = "?"c Then
                n += 1
                sb.Append("$"c).Append(n)
                i += 1
            Else
                sb.Append(cSql(i))
                i += 1
            End If
        End While
        If n > 0 Then cSql = sb.ToString()
        Return n > 0
    End Function

End Class

''' <summary>Fills a DataTable from its SelectCommand; also placed on forms as a designer component.</summary>
Public Class PgSqlDataAdapter
    Inherits Component

    Public Property SelectCommand As PgSqlCommand

    Public Sub New()
    End Sub

    Public Sub New(selectCommand As PgSqlCommand)
        Me.SelectCommand = selectCommand
    End Sub

    Public Function Fill(dataTable As DataTable) As Integer
        Return SelectCommand.Futtat(Function(c) PgSqlCommand.Kitoltes(c, dataTable))
    End Function

End Class

''' <summary>
''' Devart's SQL monitor component; the main form only declares one (never created), and no code
''' here traces through it.
''' </summary>
Public Class PgSqlMonitor
    Inherits Component
End Class
