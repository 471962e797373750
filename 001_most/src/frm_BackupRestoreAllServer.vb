' Backs up and restores the PostgreSQL databases matching the pt_ name patterns through the shared
' SQL module's PGcon connection. Button1 dumps each one to C:\TM_PG_BAK\<name>.bak, and Button2
' recreates and loads a database from each .bak file there. Buttons 3 to 5 only write command text
' into TextBox1, and progress is logged through x.
Imports Devart.Data.PostgreSql
Imports System.IO

Public Class frm_BackupRestoreAllServer
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        x("Start...")
        Dim dt As DataTable
        Dim i As Integer
        ' AND binds before OR, so datistemplate = false limits only the 'pt_%' branch; in LIKE,
        ' '_' matches any one character, so '_pt_%' also takes names such as 'apt_x'.
        dt = SQL.Sql2DataTable("SELECT datname FROM pg_database WHERE datistemplate = false and datname LIKE 'pt_%' or datname LIKE '_pt_%' order by datname ")
        x("Összesen " & dt.Rows.Count & " adatbazis.")
        For i = 0 To dt.Rows.Count - 1
            x("Mentés alatt (" & i & "): " & dt.Rows(i).Item(0))
            ' A failed backup is logged and the loop goes on to the next database.
            If Not SQL.EgyAdatbazisMentese(dt.Rows(i).Item(0), "C:\TM_PG_BAK\" & dt.Rows(i).Item(0) & ".bak") Then
                x("HIBA: " & dt.Rows(i).Item(0))
            End If
        Next
        x("Vége!")
        SQL.PGcon.Close()
    End Sub
    Public Sub x(cMi As String)
        ' Prefixes each message with a two-digit-year timestamp and ends it with a line break.
        TextBox1.AppendText(Format(Now, "yy.MM.dd HH:mm:ss") & " " & cMi & vbCrLf)
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Restore is refused when the shared connection points at this host.
        If SQL.PGcon.Host = "backup-server.example" Then
            MsgBox("backup-server.example? Ide nem lehet visszatölteni!!!!!!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim i As Integer
        Dim file As String
        Dim fajl As String
        TextBox1.Text = ""

        x("Fájlok számolása.")
        i = 0
        ' Files are counted in a first pass only to report the total before the restore pass.
        For Each file In My.Computer.FileSystem.GetFiles("C:\TM_PG_BAK\", FileIO.SearchOption.SearchTopLevelOnly, "*.bak")
            i += 1
        Next
        x("Összesen " & i & " fájl lesz visszatöltve.")

        i = 0

        For Each file In My.Computer.FileSystem.GetFiles("C:\TM_PG_BAK\", FileIO.SearchOption.SearchTopLevelOnly, "*.bak")
            i += 1
            x("Visszatöltés alatt (" & i & "): " & file)
            fajl = IO.Path.GetFileName(file)
            ' Drops the four-character ".bak" extension, so "pt_abc.bak" becomes database name
            ' "pt_abc".
            fajl = Mid(fajl, 1, fajl.Length - 4)
            ' Embedded double quotes are doubled so the name stays one quoted identifier; the
            ' database is dropped and then created empty before loading.
            SQL.Sql2Execute("DROP DATABASE IF EXISTS """ & fajl.Replace("""", """""") & """", False)
            SQL.Sql2Execute("CREATE DATABASE """ & fajl.Replace("""", """""") & """", False)

            If SQL.PGcon.State = ConnectionState.Open Then SQL.PGcon.Close()

            ' The connection is reopened on the new database so the restore loads into it; after
            ' the loop it stays on the last restored database.
            SQL.PGcon.Database = fajl
            SQL.PGcon.Open()

            SQL.EgyAdatbazisVisszatoltese(file)

        Next

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim dt As DataTable
        Dim i As Integer
        Dim cString As String
        Dim cString2 As String

        dt = SQL.Sql2DataTable("SELECT datname FROM pg_database WHERE datistemplate = false and datname LIKE 'pt_%' or datname LIKE '_pt_%' order by datname ")


        cString = "'C:\Program Files (x86)\pgAdmin III\1.18\pg_dump.exe' --host backup-server.example --port 5432 --username 'sa' --no-password  --format tar --blobs --create --ignore-version --verbose --file 'C:\TM_PG_BAK\2\<DATABASE>.bak' '<DATABASE>'"
        ' Single quotes become double quotes, so the executable path with spaces stays one
        ' argument.
        cString = Replace(cString, "'", """")

        TextBox1.Text = ""
        For i = 0 To dt.Rows.Count - 1
            ' Both <DATABASE> placeholders take the name, so for pt_abc the dump goes to
            ' C:\TM_PG_BAK\2\pt_abc.bak.
            cString2 = Replace(cString, "<DATABASE>", dt.Rows(i).Item(0))
            TextBox1.AppendText(cString2 & vbCrLf)
        Next

        MsgBox("Kész!")

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim dt As DataTable
        Dim i As Integer
        Dim cString As String
        Dim cString2 As String

        dt = SQL.Sql2DataTable("SELECT datname FROM pg_database WHERE datistemplate = false and datname LIKE 'pt_%' or datname LIKE '_pt_%' order by datname ")


        cString = "'C:\Program Files (x86)\pgAdmin III\1.18\pg_restore.exe' --host 192.168.1.13 --port 5432 --username 'pt_most_program' --dbname '<DATABASE>' --no-password  --ignore-version --verbose '<DATABASE>.bak'"
        cString = Replace(cString, "'", """")

        TextBox1.Text = ""
        For i = 0 To dt.Rows.Count - 1
            ' The restore reads <name>.bak relative to the directory where the command is run.
            cString2 = Replace(cString, "<DATABASE>", dt.Rows(i).Item(0))
            TextBox1.AppendText(cString2 & vbCrLf)
        Next

        MsgBox("Kész!")

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim dt As DataTable
        Dim i As Integer

        dt = SQL.Sql2DataTable("SELECT datname FROM pg_database WHERE datistemplate = false and datname LIKE 'pt_%' or datname LIKE '_pt_%' order by datname ")

        TextBox1.Text = ""
        For i = 0 To dt.Rows.Count - 1
            ' Names are written unquoted, as plain CREATE DATABASE statements.
            TextBox1.AppendText("CREATE DATABASE " & dt.Rows(i).Item(0) & ";" & vbCrLf)
        Next

    End Sub
End Class
