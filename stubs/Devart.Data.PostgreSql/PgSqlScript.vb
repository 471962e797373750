' Replacement for Devart's dotConnect for PostgreSQL (Devart.Data.PostgreSql): PgSqlScript runs a
' script statement by statement; the module splits scripts for it and for PgSqlDump.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Public Class PgSqlScript

    Private ReadOnly cSzkript As String
    Private ReadOnly oKapcsolat As PgSqlConnection

    Public Sub New(script As String, connection As PgSqlConnection)
        cSzkript = script
        oKapcsolat = connection
    End Sub

    Public Sub Execute()
        PgSqlSzkript.Futtatas(New StringReader(cSzkript), oKapcsolat, 0, Nothing)
    End Sub

End Class

Friend Module PgSqlSzkript

    Private ReadOnly rxDollarJel As New Regex("\G\$([A-Za-z_][A-Za-z0-9_]*)?\$", RegexOptions.Compiled)
    Private ReadOnly rxMasolas As New Regex("^COPY\s[\s\S]*\sFROM\s+stdin\s*;$", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
    Private ReadOnly rxElejeMegjegyzes As New Regex("^(\s*--[^\n]*)*\s*", RegexOptions.Compiled)

    ''' <summary>
    ''' Length of the quoted text or comment that starts at i ('…', "…", $tag$…$tag$, -- …, /* … */):
    ''' 0 if none starts there, -1 if it does not end within s.
    ''' </summary>
    Friend Function KihagyandoHossza(s As String, i As Integer) As Integer
        Dim nVege As Integer
        Select Case s(i)
            Case "'"c, """"c
                nVege = s.IndexOf(s(i), i + 1)
                Return If(nVege < 0, -1, nVege - i + 1)
            Case "-"c
                If i + 1 < s.Length AndAlso s(i + 1) = "-"c Then
                    nVege = s.IndexOf(ControlChars.Lf, i)
                    Return If(nVege < 0, s.Length - i, nVege - i)
                End If
            Case "/"c
                If i + 1 < s.Length AndAlso s(i + 1) = "*"c Then
                    nVege = s.IndexOf("*/", i + 2, StringComparison.Ordinal)
                    Return If(nVege < 0, -1, nVege - i + 2)
                End If
            Case "$"c
                Dim m As Match = rxDollarJel.Match(s, i)
                If m.Success AndAlso (i = 0 OrElse Not (Char.IsLetterOrDigit(s(i - 1)) OrElse s(i - 1) = "_"c)) Then
                    nVege = s.IndexOf(m.Value, i + m.Length, StringComparison.Ordinal)
                    Return If(nVege < 0, -1, nVege + m.Length - i)
                End If
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' The statements of a script in order, leading comments dropped. A COPY … FROM stdin statement
    ''' comes with its data lines (Value); the others with Nothing. psql meta lines (\…) between
    ''' statements are skipped.
    ''' </summary>
    Friend Iterator Function Utasitasok(r As TextReader) As IEnumerable(Of KeyValuePair(Of String, String))
        Dim sb As New StringBuilder
        Dim i As Integer = 0
        Dim lTartalom As Boolean = False
        Dim sor As String = r.ReadLine()
        While sor IsNot Nothing
            If Not lTartalom AndAlso sor.StartsWith("\") Then
                sor = r.ReadLine()
                Continue While
            End If
            sb.Append(sor).Append(ControlChars.Lf)
            Dim s As String = sb.ToString()
            While i < s.Length
                Dim h As Integer = KihagyandoHossza(s, i)
                If h < 0 Then Exit While
                If h > 0 Then
                    If s(i) <> "-"c AndAlso s(i) <> "/"c Then lTartalom = True
                    i += h
                ElseIf s(i) = ";"c Then
                    Dim cUtasitas As String = rxElejeMegjegyzes.Replace(s.Substring(0, i + 1), "", 1)
                    Dim cAdat As String = Nothing
                    If rxMasolas.IsMatch(cUtasitas) Then
                        Dim sbAdat As New StringBuilder
                        Dim cAdatSor As String = r.ReadLine()
                        While cAdatSor IsNot Nothing AndAlso cAdatSor <> "\."
                            sbAdat.Append(cAdatSor).Append(ControlChars.Lf)
                            cAdatSor = r.ReadLine()
                        End While
                        cAdat = sbAdat.ToString()
                    End If
                    Yield New KeyValuePair(Of String, String)(cUtasitas, cAdat)
                    s = If(cAdat Is Nothing, s.Substring(i + 1), "")
                    If s.Trim() = "" Then s = ""
                    sb.Clear().Append(s)
                    i = 0
                    lTartalom = False
                Else
                    If Not Char.IsWhiteSpace(s(i)) Then lTartalom = True
                    i += 1
                End If
            End While
            sor = r.ReadLine()
        End While
        If lTartalom Then Yield New KeyValuePair(Of String, String)(rxElejeMegjegyzes.Replace(sb.ToString(), "", 1).TrimEnd(), Nothing)
    End Function

    ''' <summary>
    ''' Runs every statement of the script on the connection (opened for the run when closed),
    ''' committing every nKotegMeret statements when that is above 0; after each statement
    ''' fProgress gets its length (with its COPY data). Returns the number of statements run; the first error stops the run.
    ''' </summary>
    Friend Function Futtatas(r As TextReader, oKapcsolat As PgSqlConnection, nKotegMeret As Integer, fProgress As Action(Of Integer)) As Integer
        Return oKapcsolat.Nyitva(
            Function(npg)
                Dim tr As Npgsql.NpgsqlTransaction = Nothing
                Dim n As Integer = 0
                Try
                    For Each u In Utasitasok(r)
                        If tr Is Nothing AndAlso nKotegMeret > 0 Then tr = npg.BeginTransaction()
                        If u.Value Is Nothing Then
                            Using c As New Npgsql.NpgsqlCommand(u.Key, npg) With {.CommandTimeout = 0}
                                c.ExecuteNonQuery()
                            End Using
                        Else
                            Using w As TextWriter = npg.BeginTextImport(u.Key)
                                w.Write(u.Value)
                            End Using
                        End If
                        n += 1
                        If tr IsNot Nothing AndAlso n Mod nKotegMeret = 0 Then
                            tr.Commit()
                            tr = Nothing
                        End If
                        If fProgress IsNot Nothing Then fProgress(u.Key.Length + If(u.Value, "").Length)
                    Next
                    If tr IsNot Nothing Then tr.Commit()
                Catch
                    If tr IsNot Nothing Then tr.Rollback()
                    Throw
                End Try
                ' A pg_dump script empties search_path for its session.
                Using c As New Npgsql.NpgsqlCommand("RESET search_path", npg)
                    c.ExecuteNonQuery()
                End Using
                Return n
            End Function)
    End Function

End Module
