' Replacement for Devart's dotConnect for PostgreSQL (Devart.Data.PostgreSql): PgSqlDump. Backup runs
' Debian's pg_dump (plain SQL, one INSERT per row) and writes its statements without the comment
' header, so the file starts with the "SET …" lines the program's restore check looks for, and in a
' form that restores into a database that already has the program's functions. Each statement
' stands on one line (line breaks inside texts as E'…\n' escapes), as the program's own restore
' reads a dump line by line, a statement ending with its line's ";". Restore runs a script
' through Npgsql statement by statement (COPY … FROM stdin blocks included).
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading.Tasks

Public Class RestoreProgressEventArgs
    Inherits EventArgs
End Class

Public Class PgSqlDump

    Private cUtolsoMentes As String = ""

    Public Property Connection As PgSqlConnection
    ''' <summary>Only this schema is dumped when set.</summary>
    Public Property Schema As String = ""
    ''' <summary>Large objects are dumped too.</summary>
    Public Property IncludeBlob As Boolean
    ''' <summary>The dump drops each object (IF EXISTS) before creating it.</summary>
    Public Property IncludeDrop As Boolean
    ''' <summary>A restore raises RestoreProgress 100 times per this many characters of script.</summary>
    Public Property BlockSize As Integer = &H10000
    ''' <summary>Restore commits after this many statements; 0 = each statement on its own.</summary>
    Public Property CommitBatchSize As Integer

    ''' <summary>Raised during a restore once for every BlockSize / 100 characters of script run.</summary>
    Public Event RestoreProgress(sender As Object, e As RestoreProgressEventArgs)

    Public Sub New()
    End Sub

    Public Sub New(connection As PgSqlConnection)
        Me.Connection = connection
    End Sub

    Public Sub Backup(fileName As String)
        Dim b As PgSqlConnectionStringBuilder = Connection.Beallitasok
        Dim cArg As String = "--format=plain --no-owner --no-privileges --inserts --encoding=UTF8" &
            If(IncludeDrop, " --clean --if-exists", "") & If(IncludeBlob, " --blobs", "") &
            If(Schema <> "", " --schema=" & Idez(Schema), "") &
            " --host=" & Idez(b.CelHost()) & " --port=" & b.Port & " --username=" & Idez(b.UserId) & " --dbname=" & Idez(b.Database)
        Dim psi As New ProcessStartInfo("pg_dump", cArg) With {.UseShellExecute = False, .RedirectStandardOutput = True,
            .RedirectStandardError = True, .StandardOutputEncoding = New UTF8Encoding(False)}
        psi.EnvironmentVariables("PGPASSWORD") = b.Password
        psi.EnvironmentVariables("PGSSLMODE") = b.SslMode.ToString().ToLowerInvariant()
        psi.EnvironmentVariables("PGCONNECT_TIMEOUT") = CStr(Math.Max(b.ConnectionTimeout, 2))
        Using p As Process = Process.Start(psi), w As New StreamWriter(fileName, False, New UTF8Encoding(False))
            Dim hibak As Task(Of String) = p.StandardError.ReadToEndAsync()
            w.NewLine = ControlChars.Lf
            For Each u In PgSqlSzkript.Utasitasok(p.StandardOutput)
                Dim cUtasitas As String = u.Key
                If cUtasitas = "SELECT pg_catalog.set_config('search_path', '', false);" Then Continue For
                cUtasitas = Regex.Replace(cUtasitas, "^CREATE (FUNCTION|PROCEDURE) ", "CREATE OR REPLACE $1 ")
                cUtasitas = Regex.Replace(cUtasitas, "^CREATE (SCHEMA|SEQUENCE) (?!IF NOT EXISTS )", "CREATE $1 IF NOT EXISTS ")
                w.WriteLine(If(u.Value Is Nothing, EgySorban(cUtasitas), cUtasitas))
                If u.Value IsNot Nothing Then
                    w.Write(u.Value)
                    w.WriteLine("\.")
                End If
            Next
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New InvalidOperationException("pg_dump: " & hibak.Result.Trim())
        End Using
        cUtolsoMentes = fileName
    End Sub

    Public Function BeginBackup(fileName As String) As IAsyncResult
        Return Task.Run(Sub() Backup(fileName))
    End Function

    Public Sub EndBackup(result As IAsyncResult)
        DirectCast(result, Task).GetAwaiter().GetResult()
    End Sub

    Public Sub Restore(fileName As String)
        Dim nKesz As Long = 0, nJelzett As Long = 0
        Using r As New StreamReader(fileName, Encoding.UTF8)
            PgSqlSzkript.Futtatas(r, Connection, CommitBatchSize,
                Sub(nHossz)
                    nKesz += nHossz
                    While nJelzett < nKesz \ Math.Max(BlockSize \ 100, 1)
                        nJelzett += 1
                        RaiseEvent RestoreProgress(Me, New RestoreProgressEventArgs())
                    End While
                End Sub)
        End Using
    End Sub

    ''' <summary>Restores the file of this object's last backup.</summary>
    Public Sub Restore()
        If cUtolsoMentes = "" Then Throw New InvalidOperationException("Nincs visszatölthető mentés.")
        Restore(cUtolsoMentes)
    End Sub

    Public Function BeginRestore(fileName As String) As IAsyncResult
        Return Task.Run(Sub() Restore(fileName))
    End Function

    ''' <summary>Waits for the restore; its error is thrown here.</summary>
    Public Sub EndRestore(result As IAsyncResult)
        DirectCast(result, Task).GetAwaiter().GetResult()
    End Sub

    ''' <summary>
    ''' The statement on one line: line breaks between tokens become spaces, comments are dropped, a
    ''' quoted or dollar-quoted text with a line break becomes an E'…' text with \n, \r escapes.
    ''' </summary>
    Friend Shared Function EgySorban(s As String) As String
        Dim sb As New StringBuilder
        Dim i As Integer = 0
        While i < s.Length
            Dim h As Integer = PgSqlSzkript.KihagyandoHossza(s, i)
            If h < 0 Then h = s.Length - i
            If h > 0 AndAlso s(i) = "'"c Then
                ' A '' inside the text is its quote: the text goes on.
                While i + h < s.Length AndAlso s(i + h) = "'"c
                    Dim n As Integer = PgSqlSzkript.KihagyandoHossza(s, i + h)
                    h += If(n < 0, s.Length - i - h, n)
                End While
            End If
            If h = 0 Then
                sb.Append(If(s(i) = ControlChars.Cr OrElse s(i) = ControlChars.Lf, " "c, s(i)))
                i += 1
                Continue While
            End If
            Dim cResz As String = s.Substring(i, h)
            If s(i) = "-"c OrElse s(i) = "/"c Then
                sb.Append(" "c)
            ElseIf s(i) = """"c OrElse cResz.IndexOfAny({ControlChars.Cr, ControlChars.Lf}) < 0 Then
                sb.Append(cResz)
            Else
                Dim cBelso As String
                If s(i) = "'"c Then
                    cBelso = cResz.Substring(1, cResz.Length - 2)
                Else
                    Dim nJel As Integer = cResz.IndexOf("$"c, 1) + 1
                    cBelso = cResz.Substring(nJel, cResz.Length - 2 * nJel).Replace("'", "''")
                End If
                sb.Append("E'").Append(cBelso.Replace("\", "\\").Replace(vbCr, "\r").Replace(vbLf, "\n")).Append("'"c)
            End If
            i += h
        End While
        Return sb.ToString().Trim()
    End Function

    Private Shared Function Idez(s As String) As String
        Return """" & s.Replace("""", "\""") & """"
    End Function

End Class
