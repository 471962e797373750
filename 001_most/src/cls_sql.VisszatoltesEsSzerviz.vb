' Backs up a PostgreSQL database by typing a pg_dump command into a hidden cmd.exe, and restores
' one from an encrypted backup file, either by running its SQL statements one at a time or through
' Devart's PgSqlDump. A restore starts in AdatbazisVisszatoltese. It stores the file path in the
' shared field cBackupRestoreFileNeve and shows a frm_X_Dolgozom dialog whose Dolgozz event runs
' the chosen worker, so the field must be set before the worker runs. Each worker decrypts to a
' temp file, checks that a line starting with "SET " appears near the top, drops views and tables,
' loads the data, and ends the dialog with OK or Cancel. Smaller helpers query information_schema
' for tables, column types and lengths, fill empty barcodes, and show a network-error panel on the
' main window.
Imports System.IO
Imports Devart.Data.PostgreSql

Partial Public Class cls_sql

    ''' <summary>
    ''' Builds the pg_dump argument string by replacing each angle-bracket placeholder with a
    ''' connection value, then turns every single quote into a double quote so each value reaches
    ''' cmd.exe quoted. The options ask for the custom archive format at the highest compression,
    ''' and --no-password means pg_dump never prompts, so login must succeed without a prompt. Every
    ''' exit path closes frmDolg: DialogResult is OK only when pg_dump exits with code zero and the
    ''' target file exists and is not empty; otherwise it is Abort.
    ''' </summary>
    Sub AdatbazisMentes_csinald_regi()
        Dim cParancs As String = " --host <host> --port <port> --username '<user>' --no-password  --format=c --compress=9 --blobs --verbose --file '<bak_file>' '<database>'"
        ' The bundled executable under the application's bin folder is used, except in
        ' development, where a fixed install path replaces it.
        Dim pg_dump_exe As String = Application.StartupPath & "\bin\pg_dump.exe"

        If Fejlesztes() Then
            pg_dump_exe = "C:\PostgreSQL\bin\pg_dump.exe"
        End If

        ' A missing executable jumps to legvege, which aborts the dialog before any process is
        ' started.
        If Not System.IO.File.Exists(pg_dump_exe) Then
            HibaUz("A biztonsági mentés nem futtatható mert nem található ez a fájl:" & vbCrLf & pg_dump_exe, Nothing, False, False, False, "")
            GoTo legvege
        End If

        ' An existing target is deleted first so that an old backup cannot pass the size check
        ' made after the dump.
        If System.IO.File.Exists(cBackupRestoreFileNeve) Then
            Try
                System.IO.File.Delete(cBackupRestoreFileNeve)
            Catch ex As Exception
                HibaUz("A biztonsági mentéshez kijelölt célfájl már létezik, törlése nem sikerült:" & vbCrLf & cBackupRestoreFileNeve, Nothing, False, False, False, "")
                GoTo legvege
            End Try
        End If

        If UA(PGcon.Host, -1) = "LOCALHOST" Then
            cParancs = Replace(cParancs, "<host>", "127.0.0.1")  'win10 bug
        Else
            cParancs = Replace(cParancs, "<host>", PGcon.Host)
        End If
        cParancs = Replace(cParancs, "<port>", PGcon.Port)
        cParancs = Replace(cParancs, "<database>", PGcon.Database)
        cParancs = Replace(cParancs, "<user>", PGstring.UserId)
        cParancs = Replace(cParancs, "<bak_file>", cBackupRestoreFileNeve)
        cParancs = Replace(cParancs, "'", Chr(34))  'A nem idéző jeleket idézőjelre cseréljük

        ' pg_dump is not launched directly. A cmd.exe with all three streams redirected receives
        ' the command line and then "exit", so the process watched below, and the ExitCode checked
        ' later, belong to cmd.exe.
        Dim oStartInfo = New ProcessStartInfo
        oStartInfo.FileName = "cmd.exe"
        oStartInfo.UseShellExecute = False
        oStartInfo.CreateNoWindow = True
        oStartInfo.RedirectStandardInput = True
        oStartInfo.RedirectStandardOutput = True
        oStartInfo.RedirectStandardError = True

        Dim oProcess As Process = New Process()
        oProcess.StartInfo = oStartInfo
        oProcess.Start()

        Dim sinWriter = oProcess.StandardInput
        Dim stdOutput = oProcess.StandardOutput
        Dim stdError = oProcess.StandardError

        sinWriter.AutoFlush = True
        ' The executable path is wrapped in double quotes because the application folder may
        ' contain spaces.
        sinWriter.Write(Chr(34) & pg_dump_exe & Chr(34) & " " & cParancs & Environment.NewLine)

        sinWriter.Write("exit" & Environment.NewLine)
        sinWriter.Flush()


        Dim cHibaKimenet As String = ""
        Dim stdResult As String = ""
        Application.UseWaitCursor = True
        Application.DoEvents()

        frmDolg.Refresh()
        Application.DoEvents()

        ' Polls until cmd.exe exits, pumping UI messages and taking at most one line from each
        ' stream per pass. Each stderr line moves the progress bar one step, because --verbose
        ' makes pg_dump report each step there.
        Do While Not oProcess.HasExited
            Application.DoEvents()
            If stdOutput.Peek() > -1 Then
                stdResult = stdResult & stdOutput.ReadLine & vbCrLf
            End If
            If stdError.Peek() > -1 Then
                cHibaKimenet = cHibaKimenet & stdError.ReadLine & vbCrLf    'A pg_dump normál működése mellett is használja ezt a pipát, tehát ez valójában nem hiba üzenet
                frmDolg.Usr_ProgressBar1.Lepj(1)
            End If

        Loop

        'Kiolvassa ami napig esetleg utána maradt a bufferban
        Do While stdOutput.Peek() > -1
            stdResult = stdResult & stdOutput.ReadLine & vbCrLf
        Loop

        Do While stdError.Peek() > -1
            cHibaKimenet = cHibaKimenet & stdError.ReadLine & vbCrLf 'A pg_dump normál működése mellett is használja ezt a pipát, tehát ez valójában nem hiba üzenet
        Loop

        Application.UseWaitCursor = False

        ' A nonzero exit shows the collected stderr and stdout text together and aborts the dialog
        ' without checking the file.
        If oProcess.ExitCode <> 0 Then
            HibaUz("A biztonsági mentés futása hibakóddal tért vissza: " & oProcess.ExitCode & " A mentés SIKERTELEN! Részletek: " & vbCrLf & cHibaKimenet & vbCrLf & vbCrLf & stdResult, Nothing, False, False, False, "")
            frmDolg.DialogResult = DialogResult.Abort
            frmDolg.Close()
            Exit Sub
        End If

        'Processsuccessfull
        Dim cHiba As String = BakupFileRendben(cBackupRestoreFileNeve)
        ' A zero exit code alone is not accepted; the backup file must also exist and have a
        ' length above zero.
        If cHiba <> "OK" Then
            HibaUz("A biztonsági mentés sikertelen: " & cHiba, Nothing, False, True, False, "")
            frmDolg.DialogResult = DialogResult.Abort
            frmDolg.Close()
            Exit Sub
        End If

        frmDolg.DialogResult = DialogResult.OK
        frmDolg.Close()
        Exit Sub

' Reached only from the two early failures, the missing executable and an undeletable target.
legvege:
        frmDolg.DialogResult = DialogResult.Abort
        frmDolg.Close()

    End Sub

    ''' <summary>
    ''' Returns the literal "OK" or a Hungarian reason, and callers compare against "OK". A missing
    ''' file gives the "does not exist" text, and a file of length 0 gives the "empty" text.
    ''' </summary>
    Private Function BakupFileRendben(ByVal cFileName As String) As String
        If Not System.IO.File.Exists(cFileName) Then
            Return "Mentési állomány nem létezik: " & cFileName
        End If

        Dim infoReader As System.IO.FileInfo
        infoReader = New System.IO.FileInfo(cFileName)

        Dim lHossz As Long = infoReader.Length

        If lHossz = 0 Then
            Return "A mentési állomány üres!"
        End If

        Return "OK"
    End Function

    ''' <summary>
    ''' Validates the file, disables the main window's keep-alive timer for the duration of the
    ''' restore and stores the path where the workers read it. It then attaches either the Devart
    ''' worker or the statement-by-statement worker to the dialog's Dolgozz event and shows the
    ''' dialog modally. An OK result restarts the application, with lApplicationRestart set first.
    ''' Any other result turns the idle timer back on and returns False. The keep-alive timer is
    ''' re-enabled in both cases.
    ''' </summary>
    Public Function AdatbazisVisszatoltese(cFileName As String, Optional lDevartrestorral As Boolean = False) As Boolean

        Dim cHiba As String = BakupFileRendben(cFileName)
        If cHiba <> "OK" Then
            HibaUz("A visszatöltésre kiválasztott állomány hibás: " & cHiba, Nothing, False, False, False, "")
            Return False
        End If

        frm_Main_ref.tmr_KeepAlive.Enabled = False
        cBackupRestoreFileNeve = cFileName
        Application.UseWaitCursor = True

        ' fd is a class-level field, not a local. The Devart worker advances the progress bar
        ' through fd, so fd must be the dialog that is being shown.
        fd = New frm_X_Dolgozom

        If lDevartrestorral Then
            AddHandler fd.Dolgozz, AddressOf Me.AdatbazisVisszatoltese_csinald_devart
        Else
            AddHandler fd.Dolgozz, AddressOf Me.AdatbazisVisszatoltese_csinald_sajat
        End If


        If Not fd.Enabled Then frmDolg.Enabled = True
        fd.Label1.Text = "Adatbázis visszatöltése folyamatban, kérem várjon..."
        Application.UseWaitCursor = True

        fd.ShowDialog()

        frm_Main_ref.tmr_KeepAlive.Enabled = True

        ' DialogResult is OK only when the chosen worker finished; the restored schema is then
        ' loaded fresh by restarting.
        If fd.DialogResult = DialogResult.OK Then
            IdleTimerElapsedReStart()
            MsgBox("Az adatbázis visszatöltése lefutott, a program most újraindul!", vbInformation, Nothing)
            lApplicationRestart = True
            Application.Restart()
            Return True
        End If

        IdleTimerElapsedReStart()  'Visszakapcsol
        Return False

    End Function

    ''' <summary>
    ''' Restores without a progress dialog and without dropping existing tables. It decrypts to a
    ''' temp file, applies the same "SET " format check and runs PgSqlDump.Restore synchronously on
    ''' PGcon. A bad format raises an error, and a failed restore is rethrown, in both cases after
    ''' the temp file is deleted.
    ''' </summary>
    Public Function EgyAdatbazisVisszatoltese(cFileName As String) As Boolean

        Dim cHiba As String = BakupFileRendben(cFileName)
        If cHiba <> "OK" Then
            HibaUz("A visszatöltésre kiválasztott állomány hibás: " & cHiba, Nothing, False, False, False, "")
            Return False
        End If
        cBackupRestoreFileNeve = cFileName

        ' GetTempFileName creates an empty file right away, and the decrypted SQL is then written
        ' into it.
        Dim cTitkositatlan As String = System.IO.Path.GetTempFileName
        pt_filetitkosit.DecryptFile(cBackupRestoreFileNeve, cTitkositatlan)  'Alapfeloldás

        Dim sr As New System.IO.StreamReader(cTitkositatlan)
        Dim lOK As Boolean = False
        Dim cElsoSorok As String
        Dim i As Double
        ' Starting from i = 0, the loop reads at most six lines (i = 0 to 5). A file whose first
        ' "SET " line is the sixth is accepted; one whose first "SET " line is the seventh is
        ' rejected.
        While Not sr.EndOfStream And i <= 5
            cElsoSorok = sr.ReadLine
            If SLeft(cElsoSorok, 4) = "SET " Then
                lOK = True
                Exit While
            End If
            i += 1
        End While
        sr.Close()

        If Not lOK Then
            System.IO.File.Delete(cTitkositatlan)
            Err.Raise(1, , "A kiválasztott fájl visszatöltése nem lehetséges mert a formátuma hibás.")
            Return False
        End If

        ' The decrypted temp file is plain SQL, and PgSqlDump runs it on the shared PGcon
        ' connection.
        Dim dmp As New Devart.Data.PostgreSql.PgSqlDump(PGcon)
        Try
            dmp.Restore(cTitkositatlan)
        Catch
            System.IO.File.Delete(cTitkositatlan)
            Throw
        End Try

        'Restore errors
        Dim nErrors As Integer = 0

        'A fájl restorálása utáni törlés
        If Fejlesztes() Then
            ' In development the decrypted SQL is kept as a copy before the temp file is deleted.
            System.IO.File.Copy(cTitkositatlan, "D:\TMP\postgre_sql_restore.sql", True)
        End If
        ' The decrypted plain text is removed once the restore returns. If Restore throws, it is
        ' removed before the exception propagates.
        System.IO.File.Delete(cTitkositatlan)

        If nErrors <> 0 Then
            MsgBox("A visszatöltés közben " & nErrors & " hiba történt, amelynek figyelmenkívűl hagyásával a visszatöltés megtörtént.", MsgBoxStyle.Exclamation, Nothing)
        End If

        Return True

    End Function

    ''' <summary>
    ''' Runs as the Dolgozz handler. The order matters: decrypt, check the format, drop views and
    ''' tables, run the SQL file, then rebuild. The rebuild reloads a cache, applies schema changes,
    ''' creates id indexes, creates data indexes and recreates the views. Labels are updated through
    ''' ref_frm_X_Dolgozom, while the result is set on the fDolgozo passed in.
    ''' </summary>
    Sub AdatbazisVisszatoltese_csinald_sajat(ByRef fDolgozo As frm_X_Dolgozom)

        ' Any runtime error, including the Err.Raise for a bad format, jumps to hiba.
        On Error GoTo hiba

        Dim cTitkositatlan As String = System.IO.Path.GetTempFileName
        Dim reader As StreamReader
        Dim first_line As String
        Dim adat_kezdodik_itt As Boolean = False

        '-------------------------------------------------
        pt_filetitkosit.DecryptFile(cBackupRestoreFileNeve, cTitkositatlan)  'Alapfeloldás
        ' In development a copy of the decrypted file is written to the TEMP folder and the folder
        ' is opened for inspection.
        If Fejlesztes() Then
            Dim cTempDir As String = Environ("TEMP")
            System.IO.File.Copy(cTitkositatlan, cTempDir & "\pt_most_visszatitkositott.backup", True)
            FajltTartalmazoMappaNyitasa(cTempDir & "\pt_most_visszatitkositott.backup")
        End If

        '-------------------------------------------------
        ref_frm_X_Dolgozom.lbl_EgyebInfo.Text = "Fájl ellenőrzése..."
        ref_frm_X_Dolgozom.Refresh()
        Application.DoEvents()

        '-------------------------------------------------
        reader = New StreamReader(cTitkositatlan)
        Dim i As Double
        ' Same six-line check as elsewhere: a line whose first four characters, as SLeft returns
        ' them, are "SET " marks a usable dump.
        While Not reader.EndOfStream And i <= 5
            first_line = reader.ReadLine
            If SLeft(first_line, 4) = "SET " Then
                adat_kezdodik_itt = True
                Exit While
            End If
            i += 1
        End While
        reader.Close()

        If Not adat_kezdodik_itt Then
            Err.Raise(1, , "A kiválasztott fájl visszatöltése nem lehetséges mert a formátuma hibás.")
            Exit Sub
        End If

        '----------------------------------------------------------------
        fDolgozo.Usr_ProgressBar1.Style = ProgressBarStyle.Continuous

        '---------------------------------------
        'Törlések
        SQL.NezetekLetrehozasaFrissitese(True)
        ' SqlFileFuttatasa below drops views and tables again itself before it starts executing.
        SQL.TablakTorlese()

        '---------------------------------------
        Dim nErrs As Integer = SqlFileFuttatasa(cTitkositatlan)

        'Takarítás
        File.Delete(cTitkositatlan)

        '------------------------------------------------------------------
        ref_frm_X_Dolgozom.lbl_EgyebInfo.Text = "Adatbázis szerkezet ellenőrzése..."
        ref_frm_X_Dolgozom.Refresh()
        Application.DoEvents()
        ' The cache is cleared and reloaded before AdatbazisModositasok, so the schema changes run
        ' against the state of the freshly restored data.
        RegRead_AB_gyorstar_torlese()
        RegRead_AB_gyorstar_ini()
        SQL.AdatbazisModositasok()

        ref_frm_X_Dolgozom.lbl_EgyebInfo.Text = "Kulcsok indexelése..."
        ref_frm_X_Dolgozom.Refresh()
        Application.DoEvents()
        SQL.IdIndexekLetrehozasa()

        ref_frm_X_Dolgozom.lbl_EgyebInfo.Text = "Adatok indexelése..."
        ref_frm_X_Dolgozom.Refresh()
        Application.DoEvents()
        SQL.Indexeles(False)

        ref_frm_X_Dolgozom.lbl_EgyebInfo.Text = "Nézetek..."
        ref_frm_X_Dolgozom.Refresh()
        Application.DoEvents()
        ' Views are recreated last because the restore dropped them and the earlier steps may have
        ' changed the tables they read.
        SQL.NezetekLetrehozasaFrissitese(False)

        ' The bar is forced to full because the per-1000-line steps do not land exactly on the
        ' maximum.
        ref_frm_X_Dolgozom.Usr_ProgressBar1.ProgressBar1.Value = ref_frm_X_Dolgozom.Usr_ProgressBar1.ProgressBar1.Maximum

        '-------------------------------------------------------------------------
        If nErrs <> 0 Then
            MsgBox("A visszatöltés közben " & nErrs & " hiba történt, amelynek figyelmenkívűl hagyásával a visszatöltés megtörtént.", vbExclamation, Nothing)
        End If

        ' Setting DialogResult on the modal dialog is what tells AdatbazisVisszatoltese to restart
        ' the program.
        fDolgozo.DialogResult = DialogResult.OK
        fDolgozo.Close()

        Exit Sub
hiba:
        ' The temp file may already be gone if the failure came after the data load, so it is
        ' deleted only when it still exists.
        HibaUz("Adatbázis visszatöltése sikertelen!", Err.GetException, False, False, False, "")
        fDolgozo.DialogResult = DialogResult.Cancel
        If File.Exists(cTitkositatlan) Then File.Delete(cTitkositatlan)

    End Sub

    ''' <summary>
    ''' Same decrypt and format check as the other worker, but the data is loaded by
    ''' PgSqlDump.BeginRestore in the background. The progress bar is sized in bytes of the
    ''' decrypted file. The waiting loop moves the bar toward nPgRestoreOffset, which the code here
    ''' never assigns; RestoreProgress_esemeny is attached as the restore's progress handler.
    ''' </summary>
    Sub AdatbazisVisszatoltese_csinald_devart(ByRef fDolgozo As frm_X_Dolgozom)

        On Error GoTo hiba

        Dim cTitkositatlan As String = System.IO.Path.GetTempFileName
        Dim reader As StreamReader
        Dim first_line As String
        Dim adat_kezdodik_itt As Boolean = False

        '-------------------------------------------------
        fDolgozo.EgyebInfo("Titkosítás feloldása...")
        pt_filetitkosit.DecryptFile(cBackupRestoreFileNeve, cTitkositatlan)  'Alapfeloldás
        If Fejlesztes() Then
            Dim cTempDir As String = Environ("TEMP")
            System.IO.File.Copy(cTitkositatlan, cTempDir & "\pt_most_visszatitkositott.backup", True)
            FajltTartalmazoMappaNyitasa(cTempDir & "\pt_most_visszatitkositott.backup")
        End If

        '-------------------------------------------------
        fDolgozo.EgyebInfo("Fájl ellenőrzése...")
        reader = New StreamReader(cTitkositatlan)
        Dim i As Double
        While Not reader.EndOfStream And i <= 5
            first_line = reader.ReadLine
            If SLeft(first_line, 4) = "SET " Then
                adat_kezdodik_itt = True
                Exit While
            End If
            i += 1
        End While
        reader.Close()

        If Not adat_kezdodik_itt Then
            Err.Raise(1, , "A kiválasztott fájl visszatöltése nem lehetséges mert a formátuma hibás.")
            Exit Sub
        End If

        '-------------------------------------------------
        fDolgozo.Usr_ProgressBar1.Style = ProgressBarStyle.Continuous
        ' The bar's maximum is the decrypted file's length in bytes, so nPgRestoreOffset values
        ' below map directly onto it.
        fDolgozo.Usr_ProgressBar1.Start(New System.IO.FileInfo(cTitkositatlan).Length, 1)

        '-------------------------------------------------
        'Törlések
        fDolgozo.EgyebInfo("Nézetek törlése...")
        SQL.NezetekLetrehozasaFrissitese(True)
        fDolgozo.EgyebInfo("Táblák törlése...")
        SQL.TablakTorlese()

        '-------------------------------------------------
        oPgSqlDump = New PgSqlDump(PGcon)

        ' The idle timer stays stopped for the rest of the restore; AdatbazisVisszatoltese
        ' restarts it after the dialog closes.
        IdleTimerElapsedStop()

        fDolgozo.EgyebInfo("Adatok visszatöltése...")

        AddHandler oPgSqlDump.RestoreProgress, AddressOf Me.RestoreProgress_esemeny
        ' Both the read block size and the commit batch size are 65536 (hex 10000).
        oPgSqlDump.BlockSize = &H10000
        oPgSqlDump.CommitBatchSize = &H10000

        Dim asyncArs As System.IAsyncResult = oPgSqlDump.BeginRestore(cTitkositatlan)
        Dim ujoffset As Long = 0
        fDolgozo.cmd_Megsem.Visible = True
        fDolgozo.cmd_Megsem.Enabled = True
        While Not asyncArs.IsCompleted      'Ciklus a várakozáshoz
            ' The bar moves only when the offset has changed, and by the gap between the offset
            ' and the bar's value. With the bar at 65536 and the offset at 131072, Lepj receives
            ' 65536.
            If ujoffset <> nPgRestoreOffset Then
                ujoffset = nPgRestoreOffset
                fd.Usr_ProgressBar1.Lepj(nPgRestoreOffset - fDolgozo.Usr_ProgressBar1.ProgressBar1.Value)
            End If
            ' The only cancel signal checked is cmd_Megsem becoming disabled. Closing the connection
            ' stops the background restore; EndRestore waits for it (its error is ignored), then
            ' the decrypted file is deleted and the dialog closed before the message.
            If fDolgozo.cmd_Megsem.Enabled = False Then
                PGcon.Close()
                On Error Resume Next
                oPgSqlDump.EndRestore(asyncArs)
                File.Delete(cTitkositatlan)
                fDolgozo.DialogResult = DialogResult.Cancel
                fDolgozo.Close()
                HibaUz("Az adatbázis visszatöltést a felhasználó megszakította. A program vélhetően nem fog működni ezzel az adatbázissal.", Nothing, True, False, False, "")
                Exit Sub
            End If
            fDolgozo.BringToFront()
        End While

        fDolgozo.Usr_ProgressBar1.ProgressBar1.Value = fDolgozo.Usr_ProgressBar1.ProgressBar1.Maximum

        ' Errors raised inside the background restore surface here and jump to hiba.
        oPgSqlDump.EndRestore(asyncArs)
        fDolgozo.EgyebInfo("Adatok visszatöltése kész!")

        'Takarítás
        File.Delete(cTitkositatlan)

        fDolgozo.DialogResult = DialogResult.OK
        fDolgozo.Close()

        Exit Sub
hiba:
        ' The error path closes the dialog with Cancel; this worker does not delete the temp file
        ' on this path.
        HibaUz("Adatbázis visszatöltése sikertelen!", Err.GetException, True, True, False, "")
        fDolgozo.DialogResult = DialogResult.Cancel
        fDolgozo.Close()

    End Sub

    ''' <summary>
    ''' Retries Open with a one-second Delay after each failure. i goes from 1 to 6, so there are
    ''' six attempts. After the sixth failure the jump back finds i = 6 &gt; 5 and exits without
    ''' raising, so a caller must check the connection's state itself.
    ''' </summary>
    Public Sub pgOpen(ByRef oPgCon As Devart.Data.PostgreSql.PgSqlConnection)
        Dim i As Integer = 0
v:
        If i > 5 Then
            Exit Sub
        End If
        i += 1
        Try
            oPgCon.Open()

        Catch ex As Exception
            Delay(1000, Nothing)
            GoTo v
        End Try

    End Sub

    Sub AdatbazisVisszatoltese_Pgrestore_csinald()
        Dim dmp As New Devart.Data.PostgreSql.PgSqlDump(PGcon)
        dmp.Restore()

    End Sub

    ''' <summary>
    ''' Shows the service form with the title and icon of the main menu's service item; only a
    ''' DialogResult of OK gives True.
    ''' </summary>
    Public Function AdatbazisSzerviz() As Boolean
        Dim fAs As New frm_t_AdatbazisSzerviz
        fAs.Text = frm_Main_ref.AdatbázisSzervizToolStripMenuItem.Text
        fAs.Icon = Image2Icon(frm_Main_ref.AdatbázisSzervizToolStripMenuItem.Image, 16)
        If fAs.ShowDialog() = DialogResult.OK Then Return True

        Return False

    End Function

    Private Sub ID_oszlopok_serial_javitasa()
        'Mer a mentések korai verziói között vannak gondok ....        '
        Dim dt As DataTable = SQL.Sql2DataTable("select * from pg_tables where schemaname = 'public';", False, Nothing)
        For i = 0 To dt.Rows.Count - 1
        Next

    End Sub

    ''' <summary>
    ''' Builds one "drop table if exists ... cascade" statement for each table in the public schema
    ''' and runs them one by one. CASCADE also removes views and constraints that depend on the
    ''' table. IF EXISTS keeps a statement from failing if its table is already gone when it runs.
    ''' </summary>
    Sub TablakTorlese()
        Dim dt As DataTable = SQL.Sql2DataTable("select 'drop table if exists ' || tablename || ' cascade;'  from pg_tables  where schemaname = 'public';", False, Nothing)

        For i = 0 To dt.Rows.Count - 1
            SQL.Sql2Execute(dt.Rows(i)(0), False, -1, True, 60, -1, "", "id")
        Next
    End Sub

    ''' <summary>
    ''' Executes a plain SQL file one statement at a time on PGcon with a 60-second command timeout.
    ''' It returns the number of failed statements that matched none of the ignore markers. Each
    ''' counted failure is also shown to the user, and execution continues with the next statement.
    ''' </summary>
    Public Function SqlFileFuttatasa(cFileName As String) As Integer

        Dim nErrs As Integer
        Dim nRows As Integer = SorokSzamaTextfileban(cFileName)
        Dim sr As System.IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(cFileName)

        Dim cParancsa As String = ""

        '---------------------------------------
        'Törlések
        SQL.NezetekLetrehozasaFrissitese(True)
        SQL.TablakTorlese()

        Dim c As Integer = 0
        Dim cmd As New Devart.Data.PostgreSql.PgSqlCommand
        cmd.Connection = PGcon
        cmd.CommandTimeout = 60

        ref_frm_X_Dolgozom.lbl_EgyebInfo.Text = "Sorok számolása..."
        ref_frm_X_Dolgozom.lbl_EgyebInfo.Refresh()
        Application.DoEvents()
        ' Line count sets the progress bar's maximum; the bar then moves in steps of 1000 lines.
        Dim nVisszatoltendoSorokSzama As Integer = SorokSzamaTextfileban(cFileName)

        ref_frm_X_Dolgozom.lbl_EgyebInfo.Text = ""
        ref_frm_X_Dolgozom.lbl_EgyebInfo.Refresh()
        Application.DoEvents()

        ref_frm_X_Dolgozom.Usr_ProgressBar1.Start(nVisszatoltendoSorokSzama, 1)

        Dim counter As Integer = 0
        While Not sr.EndOfStream

            ref_frm_X_Dolgozom.lbl_EgyebInfo.Text = "Visszatöltés..."
            ref_frm_X_Dolgozom.lbl_EgyebInfo.Refresh()
            ' Lines are joined with a line feed after each. A statement is sent once the joined
            ' text, with trailing white space trimmed, ends in ";".
            cParancsa = cParancsa & sr.ReadLine & vbLf
            counter += 1

            If counter Mod 1000 = 0 Then
                ref_frm_X_Dolgozom.Usr_ProgressBar1.Lepj(1000)
                Application.DoEvents()
            End If

            ' With the lines "CREATE TABLE t (" and "  id int);", the first leaves "CREATE TABLE t
            ' (" plus a line feed, which does not end in ";". After the second, the trimmed text
            ' ends in ";", so both lines go out as one command. The buffer is then emptied whether
            ' the command succeeded or not.
            If Right(cParancsa.TrimEnd(), 1) = ";" Then

                cmd.CommandText = cParancsa
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    ' These markers are searched for in the statement text and in the error
                    ' message, case-insensitively. A failing statement that matches one is dropped
                    ' silently and not counted.
                    Dim KiZaroJelek() As String = {"SET DEFAULT nextval", "unterminated quoted string at or near"}
                    Dim kihagy As Boolean = False
                    For i = 0 To UBound(KiZaroJelek)
                        If InStr(UCase(cParancsa), UCase(KiZaroJelek(i))) > 0 OrElse InStr(UCase(ex.Message), UCase(KiZaroJelek(i))) > 0 Then kihagy = True
                    Next
                    If Not kihagy Then
                        HibaUz("Adatbázis visszatöltése közben hiba történt!" & vbCrLf & vbCrLf & cParancsa, ex, False, True, False, "")
                        nErrs += 1
                        ' Only failures that are not skipped are counted; a skipped statement is
                        ' dropped without any message.
                        Err.Clear()
                    End If
                End Try

                cParancsa = ""

            End If

        End While

        ' Covers the last partial block of fewer than 1000 lines, which the in-loop step never
        ' reaches.
        ref_frm_X_Dolgozom.Usr_ProgressBar1.Lepj(1000)

        '-------------------------------------------------------------
        ref_frm_X_Dolgozom.Refresh()
        Application.DoEvents()

        sr.Close()

        Return nErrs

    End Function

    ''' <summary>
    ''' Runs only when both the barcode setting and the automatic barcode setting read as true. Each
    ''' item whose barcode is empty or NULL gets the last six characters of its id padded with
    ''' zeros, and its modification time is set to now. Id 42 gives "000000000000042", whose last
    ''' six characters are "000042". Id 1234567 gives "234567", because only six digits are kept.
    ''' </summary>
    Public Sub UresVonalkodokFeltoltese()
        'Automatikus vonalkód generálása

        If Not CBool(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_VonalkodHasznalata", "")) Then Exit Sub
        If Not CBool(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_VonalkodAutomataGeneralasa", "")) Then Exit Sub
        SQL.Sql2Execute("UPDATE pt_t_tetel SET [Vonalkód] = RIGHT('0000000000000' || [id],6),[Utolsó módosítás időpontja]=NOW() WHERE [Vonalkód]='' OR  coalesce([Vonalkód], '')='' ", False, -1, True, 60, -1, "", "id")

    End Sub

    ''' <summary>
    ''' Every occurrence of "pt_v_" is replaced, not just a leading one; for example, "pt_v_tetel"
    ''' becomes "pt_tetel".
    ''' </summary>
    Function NezetNeve2TablaNeve(cNezetVagyTablaneve As String) As String
        'Ez egyszerű konverzió, nem néz semmit
        Return Replace(cNezetVagyTablaneve, "pt_v_", "pt_")
    End Function

    ''' <summary>
    ''' A főablak hálózati hiba panelje, amíg a kapcsolatot újrapróbálja: hányadik próba az összesből és a hiba
    ''' szövege. Háttérszálról a főablak szálán fut; a panel szövegére kattintva azonnal újrakapcsolódik.
    ''' </summary>
    Private Sub HalozatiHibaPanel(ByVal lMutat As Boolean, ByVal nOsszesProbaSzama As Integer, ByVal nAktProbaSorszama As Integer, Optional ByVal cHibaSzovege As String = "")
        Dim f As frm_Main = pt.frm_Main_ref
        If IsNothing(f) OrElse f.IsDisposed Then Exit Sub
        ' When called off the UI thread, the call is queued on the main window's thread with the
        ' same arguments and returns at once without waiting for it.
        If f.InvokeRequired Then
            f.BeginInvoke(New Action(Of Boolean, Integer, Integer, String)(AddressOf HalozatiHibaPanel), lMutat, nOsszesProbaSzama, nAktProbaSorszama, cHibaSzovege)
            Exit Sub
        End If
        If lMutat Then
            f.Label1.Text = pt_dic.x("Hálózati hiba: megszakadt a kapcsolat az adatbázis szerverrel.") & " " & pt_dic.x("Újrapróbálkozás") & ": " & nAktProbaSorszama & "/" & nOsszesProbaSzama & vbCrLf & cHibaSzovege
            f.pnl_HalozatiHiba.BringToFront()
        End If
        ' Hiding the panel leaves the label text as it was; it is rewritten the next time the
        ' panel is shown.
        f.pnl_HalozatiHiba.Visible = lMutat
        f.pnl_HalozatiHiba.Refresh()
    End Sub

    ''' <summary>
    ''' A linear scan over the table's columns that returns True at the first column whose name
    ''' equals cMezoNeve.
    ''' </summary>
    Public Function VanIlyenMezo(ByRef dt As DataTable, ByVal cMezoNeve As String) As Boolean

        For i = 0 To dt.Columns.Count - 1
            If dt.Columns(i).ColumnName = cMezoNeve Then Return True
        Next

        Return False
    End Function

    ''' <summary>
    ''' Looks up the column in information_schema.columns without filtering by schema and takes the
    ''' first match. It returns that column's data_type, or the text "-1" when nothing matches.
    ''' </summary>
    Public Function MezoTipusa(cSqlTablaneve As String, cSqlMezoNeve As String) As String
        Dim sTk As String = "select column_name,data_type" _
                            & " from information_schema.columns" _
                            & " where table_name = '" & SqlT(cSqlTablaneve, -1, -1) & "'" _
                            & " and column_name='" & SqlT(cSqlMezoNeve, -1, -1) & "' LIMIT 1"
        Dim dt As DataTable = SQL.Sql2DataTable(sTk, False, Nothing)
        If dt.Rows.Count <= 0 Then Return CStr(-1)
        Return CStr(dt.Rows(0).Item("data_type"))
    End Function

    ''' <summary>
    ''' Returns character_maximum_length for the first matching column, converted through Sval, or 0
    ''' when no row matches.
    ''' </summary>
    Function MezoHossza(ByVal table_name As String, ByVal column_name As String) As Integer

        Dim srv_version As String = "select character_maximum_length" _
                   & " from information_schema.columns" _
                   & " where table_name = '" & SqlT(table_name, -1, -1) & "'" _
                   & " and column_name='" & SqlT(column_name, -1, -1) & "' LIMIT 1"

        Dim dt As DataTable = SQL.Sql2DataTable(srv_version, False, Nothing)

        If dt.Rows.Count = 1 Then
            Return Convert.ToInt32(Sval(dt.Rows(0).Item(0)))
        End If

        Return 0
    End Function

    Sub BizonylatSzervizIdFeltolt(Optional nPt_m_bizonylat_fej_id As Integer = 0)
        '----------------------------------------------------------------------------------------
        If Not VanIlyenModul(53, False) Then Exit Sub
        Dim sTK As String = "SELECT DISTINCT [pt_t_sz_szerviz_id],[pt_m_bizonylat_fej_id],[Gyártmány gyűjtő]" _
                            & " FROM pt_v_sz_bejelentetthiba_raforditas" _
                            & " WHERE [pt_m_bizonylat_fej_id]>0 "
        If nPt_m_bizonylat_fej_id > 0 Then sTK = sTK & "AND pt_m_bizonylat_fej_id=" & nPt_m_bizonylat_fej_id & " "

        Dim dt As DataTable
        dt = most.SQL.Sql2DataTable(sTK, False, Nothing)

        SQL.BeginTransaction("BizonylatSzervizIdFeltolt", IsolationLevel.ReadCommitted, Nothing)

        SQL.EndTransaction()

    End Sub

    Sub BizonylatSzolgaltatasCsoportFeltoltese(ByVal nPt_m_bizonylat_fej_id As Integer)
    End Sub

    Sub MentesFolyamatsavval()
    End Sub

    ''' <summary>
    ''' Any "_v_" in the name becomes "_", so a view name is looked up as its table; for example,
    ''' "pt_v_tetel" is checked as "pt_tetel". Single quotes are doubled so the name stays inside
    ''' the SQL literal. Only the public schema is searched, and True needs at least one returned
    ''' row.
    ''' </summary>
    Public Function VanIlyenTabla(ByVal cTablaNeve As String) As Boolean

        'Táblanév várt!
        cTablaNeve = Replace(cTablaNeve, "_v_", "_")

        Dim dt As DataTable
        cTablaNeve = Replace(cTablaNeve, "'", "''")
        dt = SQL.Sql2DataTable("
        SELECT table_name
        FROM information_schema.tables
        WHERE table_schema = 'public'
          AND table_name = '" & cTablaNeve & "'
        LIMIT 1", True, Nothing)

        Return Not IsNothing(dt) AndAlso dt.Rows.Count > 0

    End Function

    ''' <summary>
    ''' Selects one row straight from the named table. It returns True whenever Sql2DataTable hands
    ''' back a table, even an empty one, so existence is judged only by whether the query produced a
    ''' result.
    ''' </summary>
    Public Function VanIlyenTabla_20260317ig(ByVal cTablaNeve As String) As Boolean

        'Táblanév várt!
        cTablaNeve = Replace(cTablaNeve, "_v_", "_")

        Dim dt As DataTable

        dt = SQL.Sql2DataTable("SELECT * FROM " & cTablaNeve & " LIMIT 1", True, Nothing)

        Return Not IsNothing(dt)

    End Function

End Class
