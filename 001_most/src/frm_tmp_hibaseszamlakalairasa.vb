' Finds stored e-invoice PDFs that lack an electronic signature and writes signed replacements
' back to the database. Start walks backwards day by day from today. For each day it reads the log
' rows from PostgreSQL, checks each PDF, lists the unsigned ones in the text box and copies them
' into a folder. The upload button reads signed files from a subfolder and writes each into its
' log row inside a transaction. Both paths share the connection built by the connect routine, and
' both stop early through the Stop button's Enabled state, which DoEvents lets the user change
' mid-loop.
Imports Devart.Data.PostgreSql
Public Class frm_tmp_hibaseszamlakalairasa
    ''' <summary>
    ''' Shared by the scan and the upload, and reset on every connect call.
    ''' </summary>
    Private pgConStringBuilder_pt_eszamla As New PgSqlConnectionStringBuilder
    Private pgCon_pt_eszamla As Devart.Data.PostgreSql.PgSqlConnection
    Private clsPTESZ As New cls_ZaldaVikEszamla

    Private Sub cmd_Start_Click(sender As Object, e As EventArgs) Handles cmd_Start.Click
        AdatbazisKapcsolodas_pt_eszamla()
        cmd_Start.Enabled = False

        ' The bar's maximum equals the day count, so on the last day (i = 99) the value reaches
        ' 100.
        Dim NapokSzama As Integer = 100
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = NapokSzama

        Try
            ' Empties the backup folder so each scan starts fresh, since the later File.Copy does
            ' not overwrite. Kill throws when no file matches, and that is ignored.
            Kill("D:\TMP\HIBASESZAMLAK\*.*")
        Catch ex As Exception

        End Try

        For i = 0 To NapokSzama - 1
            ProgressBar1.Value = i + 1
            Refresh()
            Application.DoEvents()

            ' i = 0 is today and i = 99 is 99 days back.
            Dim dNap As Date = Now.AddDays(-i)
            txt_Vizsgaltnap.Text = dNap.ToString("yyyy-MM-dd")
            AdottNapSzamlainakEllenorzese(dNap)

            If Not cmd_Stop.Enabled Then Exit For
        Next

    End Sub

    Private Sub AdottNapSzamlainakEllenorzese(dNap As Date)
        Dim dt As DataTable
        ' One temp file is overwritten for every row of the day and deleted after the loop.
        Dim TempFilePDF As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName() & ".pdf")
        ' Takes the rows whose Kelt date equals the examined day, newest id first.
        dt = pt.SQL.Sql2DataTable("SELECT * FROM pt_eszamla_log WHERE DATE([Kelt]) ='" & pt.DateTime2Date(pt.SQL.SqlDatum(dNap)) & "' ORDER BY [id] DESC", False, pgCon_pt_eszamla)
        For i = 0 To dt.Rows.Count - 1
            IO.File.WriteAllBytes(TempFilePDF, dt.Rows(i)("Számla PDF"))
            If clsPTESZ.PdfFileElektronkusanAlairva(TempFilePDF) Then
                ' The count of signed invoices is kept only as the text box value.
                txt_AlairtSzamlakSzama.Text = pt.Sval(txt_AlairtSzamlakSzama.Text) + 1
            Else
                ' Writes one semicolon-separated line per unsigned invoice, ending with the
                ' customer name and CRLF.
                TextBox1.AppendText(pt.Strim(dt.Rows(i)("id")) & ";")
                TextBox1.AppendText(pt.Strim(dt.Rows(i)("Kelt")) & ";")
                TextBox1.AppendText(pt.Strim(dt.Rows(i)("Adószám")) & ";")
                TextBox1.AppendText(pt.Strim(dt.Rows(i)("Bizonylat sorszám")) & ";")
                TextBox1.AppendText(pt.Strim(dt.Rows(i)("SID")) & ";")
                TextBox1.AppendText(pt.Strim(dt.Rows(i)("Feladó e-mail")) & ";")
                TextBox1.AppendText(pt.Strim(dt.Rows(i)("Ügyfél neve")) & vbCrLf)

                ' Named tax number_id.pdf. The upload splits on underscores to recover the id. For
                ' "...\ALAIRTAK\12345678_987_e.pdf", part 1 is "987", which works because the
                ' folder path itself contains no underscore.
                Dim BackupFilePDF As String = "D:\TMP\HIBASESZAMLAK\" & pt.Strim(dt.Rows(i)("Adószám")) & "_" & pt.Strim(dt.Rows(i)("id")) & ".pdf"
                IO.File.Copy(TempFilePDF, BackupFilePDF)
            End If

            If Not cmd_Stop.Enabled Then Exit For
        Next
        IO.File.Delete(TempFilePDF)
    End Sub

    Private Sub cmd_Stop_Click(sender As Object, e As EventArgs) Handles cmd_Stop.Click
        ' Stop only disables itself. The scan and day loops poll this flag.
        cmd_Stop.Enabled = False
    End Sub

    Private Sub AdatbazisKapcsolodas_pt_eszamla()
        pgConStringBuilder_pt_eszamla.SslMode = Devart.Data.PostgreSql.SslMode.Require
        pgConStringBuilder_pt_eszamla.ForceIPv4 = True
        pgConStringBuilder_pt_eszamla.Pooling = True
        pgConStringBuilder_pt_eszamla.Database = "_pt_eszamla"
        pgConStringBuilder_pt_eszamla.Host = "dbserver.example"
        pgConStringBuilder_pt_eszamla.Port = 5432
        pgConStringBuilder_pt_eszamla.Password = pt.SQL.GetPw(pt.SQL.secPgMostPasswordTSZ)
        pgConStringBuilder_pt_eszamla.UserId = "eszamla_app_user"
        pgConStringBuilder_pt_eszamla.DefaultCommandTimeout = 60
        pgConStringBuilder_pt_eszamla.ConnectionTimeout = 15
        pgConStringBuilder_pt_eszamla.ConnectionLifetime = 300
        pgConStringBuilder_pt_eszamla.KeepAlive = 60
        pgConStringBuilder_pt_eszamla.Charset = "UTF8"
        ' Disposes the earlier connection before replacing it, so repeated clicks do not leave old
        ' connections behind.
        If pgCon_pt_eszamla IsNot Nothing Then pgCon_pt_eszamla.Dispose()
        pgCon_pt_eszamla = New Devart.Data.PostgreSql.PgSqlConnection(pgConStringBuilder_pt_eszamla.ConnectionString)
        Try
            ' A failed open is reported here and does not propagate to the caller.
            pgCon_pt_eszamla.Open()
        Catch ex As Exception
            pt.HibaUz("Nem sikerült csatlakozni az elektronikus számla szerver adatbázishoz.", ex, False, True, False)
        End Try
    End Sub

    Private Sub frm_tmp_hibaseszamlakalairasa_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cmd_Alair_Click(sender As Object, e As EventArgs) Handles cmd_Alair.Click
        pt_MsgBox.MsgBox("Az aláírás csak szerveren történhet. Erre van a /etc/eszigno3/teszt/HIBASESZAMLAK mappa.", MsgBoxStyle.Information, Me.Text)
    End Sub

    Private Sub cmd_Feltolt_Click(sender As Object, e As EventArgs) Handles cmd_Feltolt.Click
        Dim eSzamla As New hu.zaldavik.eszamla2.zaldavik_eszamla

        AdatbazisKapcsolodas_pt_eszamla()
        ' Only files matching the signed naming pattern are picked up.
        Dim files() As String = IO.Directory.GetFiles("D:\TMP\HIBASESZAMLAK\ALAIRTAK", "*_*_e.pdf")
        For Each TempFilePDF In files
            TextBox1.AppendText(TempFilePDF)
            Dim Parts As String() = TempFilePDF.Split("_"c)
            Dim id As Integer = Integer.Parse(Parts(1))
            ' The first unsigned file ends the whole batch, so no later file is uploaded.
            If Not clsPTESZ.PdfFileElektronkusanAlairva(TempFilePDF) Then
                TextBox1.AppendText(vbTab & "ERROR: A számla nincs is aláírva!" & vbCrLf)
                Exit For
            End If

            Dim pdfData As Byte() = IO.File.ReadAllBytes(TempFilePDF)
            ' The PDF bytes and id go in as typed parameters rather than concatenated text.
            Dim sql As String = "UPDATE pt_eszamla_log SET ""Számla PDF"" = :pdfData WHERE id = :id"
            Dim command As New PgSqlCommand(sql, pgCon_pt_eszamla)
            command.Parameters.Add("pdfData", PgSqlType.ByteA).Value = pdfData
            command.Parameters.Add("id", PgSqlType.Int).Value = id

            Dim pgTr As PgSqlTransaction = Nothing
            pgTr = pgCon_pt_eszamla.BeginTransaction
            command.Transaction = pgTr

            Dim rowsAffected As Integer = command.ExecuteNonQuery()
            ' Commits only when exactly one row changed. Zero or several rows roll back and stop
            ' the batch.
            If rowsAffected = 1 Then
                pgTr.Commit()
                TextBox1.AppendText(vbTab & "OK" & vbCrLf)
            Else
                pgTr.Rollback()
                TextBox1.AppendText(vbTab & "ERROR: Nem egyértelmű frissítés, módosított sorok száma: " & rowsAffected & vbCrLf)
                Exit For
            End If

            Refresh()
            Application.DoEvents()
        Next

        ' The completion message reuses the clicked button's tooltip text.
        pt_MsgBox.MsgBox("Kész: " & Me.ToolTip1.GetToolTip(sender), MsgBoxStyle.Information, Me.Text)
    End Sub

    Private Sub cmd_Backup_Click(sender As Object, e As EventArgs) Handles cmd_Backup.Click

    End Sub
End Class
