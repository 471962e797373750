''' <summary>
''' Backs up the PostgreSQL database to an FTP server while a progress form is shown. When the form
''' becomes visible, a timer tick runs the backup once, and its Boolean result sets the dialog
''' result before the form closes. The backup checks the database size, dumps the schema to a temp
''' .sql file and encrypts it into a .mostbak file, adding .enc when a stored password exists. It
''' then deletes the dump and uploads the file into a folder named from the first 8 characters of
''' the tax number. Cancel only disables its button, and the next status update turns that into an
''' error.
''' </summary>
Public Class frm_x_FelhobeMentes
    Private Const cFtpUser As String = "backupuser"          ' FTP felhasználónév
    Private Const cFtpPw As String = "<FTP_PASSWORD>" ' FTP jelszó
    Private Const cFtpServer As String = "ftpbackup.example"      ' FTP kiszolgáló

    ''' <summary>
    ''' Built once when the form is created, using only the day of month, so a backup on the 5th of
    ''' any month reuses the name ending "_05.sql".
    ''' </summary>
    Private cSqlBakFileNeve As String = Environ("TEMP") & "\pt_most_" & pt.SLeft(pt.drPt_t_cegadatok("Adószám"), 8) & "_" & Format(Now(), "dd") & ".sql"
    Private cMostBakFileNeve As String = Environ("TEMP") & "\pt_most_" & pt.SLeft(pt.drPt_t_cegadatok("Adószám"), 8) & "_" & Format(Now(), "dd") & ".mostbak"

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        ' Cancel is only a signal: StatuszKiir sees the disabled button and raises, and the error
        ' handler ends the backup.
        cmd_Megsem.Enabled = False
        cmd_Megsem.Refresh()
        Application.DoEvents()
    End Sub


    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' Stopping the timer first keeps the backup from running again on a later tick.
        tmr_Load.Enabled = False
        Me.BringToFront()
        If TM_AdatbazisMentes() Then
            Me.DialogResult = DialogResult.OK
        Else
            Me.DialogResult = DialogResult.Abort
        End If
        Me.Close()
    End Sub

    Private Sub frm_x_FelhobeMentes_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' The timer defers the blocking backup until after the form has been shown.
        If Me.Visible Then tmr_Load.Enabled = True
    End Sub

    Private Sub StatuszKiir(ByVal cSzoveg As String)
        If Not cmd_Megsem.Enabled Then
            ' Raised inside TM_AdatbazisMentes, this jumps to its hiba label, which cleans up and
            ' returns False.
            Err.Raise(2, , "Biztonsági mentés megszakítva.")
        End If
        lbl_Statusz.Text = cSzoveg
        lbl_Statusz.Refresh()
        Application.DoEvents()
    End Sub
    Private Function TM_AdatbazisMentes() As Boolean
        On Error GoTo hiba
        If pt.cFelhokod <> "" Then
            MsgBox("Az adatbázis felhőben fut, a felhőbe mentés funkció nem használható, ki kell kapcsolni a Fájl/" & pt.frm_Main_ref.FelhőbeMentésBeállításaToolStripMenuItem.Text & " menüpont alatt.", MsgBoxStyle.Exclamation, Nothing)
            Return False
        End If
        pt.Dolgozom(Me, True)
        Usr_ProgressBar1.Start(3, 1)
        StatuszKiir("Adatbázis mentése helyben...")

        ' ======== MŰVELETEK KEZDETE ==============================================================
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT pg_database_size('" & pt.SQL.PGcon.Database & "')", False, Nothing)
        If dt.Rows.Count = 1 Then
            ' The size is in bytes, so 157286400 bytes rounds to exactly 150 MB and still passes,
            ' because the test is strictly greater.
            If Math.Round(pt.Sval(dt.Rows(0)(0)) / 1024 / 1024, 2) > 150 Then
                Err.Raise(1, , "Az adatbázis mérete nagyobb mint a megengedett " & 150 & " MB.")
            End If
        End If

        Dim nCommitTimeout As Integer
        nCommitTimeout = pt.SQL.PGcon.CommitTimeout     ' Lementem az értéket

        pt.SQL.PGcon.CommitTimeout = 0      ' ∞ timeout, mivel most az adatmentés a lényeg

        ' ========= > Adatfile elkészítése hátul lévő file-ba
        Dim oDump As Devart.Data.PostgreSql.PgSqlDump = New Devart.Data.PostgreSql.PgSqlDump(pt.SQL.PGcon)
        oDump.Schema = pt.SQL.PGcon.Schema
        oDump.IncludeBlob = True
        oDump.IncludeDrop = False
        ' Removes an earlier dump with the same day-based name before the new dump is written.
        pt.FileTorol(cSqlBakFileNeve)
        oDump.EndBackup(oDump.BeginBackup(cSqlBakFileNeve))
        '
        ' ======== > KITÖLTÉS KEZDETE

        Usr_ProgressBar1.Lepj(1)
        StatuszKiir("Mentett adatbázis titkosítása helyben...")
        '
        ' TITKOSÍTÁS
        ' Ha van titkosító jelszó megadva a beállításokban, akkor titkosított file-t készítünk itt:
        Dim cTitkosJelszo As String = ""
        Dim cTitkosExt As String = ""
        cTitkosJelszo = pt.RegRead_AB("CALNETO_JELSZO", "", False, 0)
        If cTitkosJelszo <> "" Then
            cTitkosJelszo = pt.DecryptData(cTitkosJelszo)
            cTitkosExt = ".enc"
        End If
        ' With no stored password, an empty password is passed and the output has no .enc
        ' extension.
        pt_filetitkosit.EncryptFile(cSqlBakFileNeve, cMostBakFileNeve & cTitkosExt, cTitkosJelszo)
        '
        pt.SQL.PGcon.CommitTimeout = nCommitTimeout     ' Visszaírom a commit timeout értéket

        pt.FileTorol(cSqlBakFileNeve)
        ' Success is judged only by whether the output file exists, not by a result from
        ' EncryptFile.
        If Not System.IO.File.Exists(cMostBakFileNeve & cTitkosExt) Then
            Err.Raise(1, , "Fájl titkosítása nem sikerült, titkosított fájl nem jött létre.")
        End If
        Usr_ProgressBar1.Lepj(1)
        StatuszKiir("Titkosított adatok feltöltése távoli szerverre...")

        ' A .mostbak file-t a szerver FTP könyvtára alatt, az adott ügyfél (adószám szerinti) könyvtárába küldöm.

        Dim oFT As New cls_FtpClient

        If Not oFT.Upload(cMostBakFileNeve & cTitkosExt, cFtpServer, pt.SLeft(pt.drPt_t_cegadatok("Adószám"), 8), cFtpUser, cFtpPw, False, False, False) Then
            Err.Raise(1, , "Fájl feltöltés közben FTP hiba történt.")
        End If

        Usr_ProgressBar1.Lepj(1)
        pt.RegWrite_AB("FelhobeMentes_UtolsoIdopont", Format(Now(), "yyyy.MM.dd HH:mm"), True, 0)
        ' Records the raw byte size from the size query made at the start.
        pt.RegWrite_AB("FelhobeMentes_UtolsoMeret", CStr(dt.Rows(0)(0)), True, 0)

        ' ======= MŰVELETEK VÉGE ==================================================================
        StatuszKiir("Biztonsági mentés felhőbe kész! :-)")
        pt.Delay(3000, Nothing)
        pt.Dolgozom(Me, False)
        Return True
hiba:
        pt.HibaUz("A felhőbe mentés közben hiba történt.", Err.GetException(), False, False, False, "")
        ' The timeout is restored only if it is still 0, meaning the failure happened while the
        ' dump setting was in force.
        If pt.SQL.PGcon.CommitTimeout = 0 Then pt.SQL.PGcon.CommitTimeout = nCommitTimeout
        ' Only the plain dump is removed here, so any encrypted file already made stays in TEMP.
        pt.FileTorol(cSqlBakFileNeve)
        pt.Dolgozom(Me, False)
        Return False
    End Function

    Private Sub frm_x_FelhobeMentes_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

End Class
