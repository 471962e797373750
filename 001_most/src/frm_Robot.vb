' Runs an unattended robot window that periodically downloads POP3 mail, turns the marked body
' section of each message into a text file, and then starts document creation from those files. It
' also periodically launches the PRITEFEN order-reading form. A one-second timer counts down two
' independent intervals; each interval's remaining seconds are held in the Tag of its status-bar
' label. A label's Enabled flag decides whether that task is scheduled at all. All working files
' live in a per-company folder under TEMP that is created on load, and every event is written both
' to the on-screen log and to log.txt in that folder.
Imports Microsoft.VisualBasic.Logging
Imports OpenPop.Pop3.Exceptions
Imports System.IO
Imports System.Runtime.InteropServices
Imports OpenPop.Pop3
Imports OpenPop.Mime

Public Class frm_Robot

    ''' <summary>
    ''' Root working folder, e.g. TEMP\PT_MOST_ROBOT_ABCD\; it is set in Load and must exist before
    ''' Naploz can write log.txt.
    ''' </summary>
    Private cWorkDir As String
    ''' <summary>
    ''' Downloaded .eml files wait here; only files directly in this folder are picked up, so the
    ''' PROCESSED subfolder is excluded.
    ''' </summary>
    Private cWorkDirEmail As String
    Private cWorkDirEmail_Processed As String
    ''' <summary>
    ''' Each extracted text file is written here, and the folder is then handed to document
    ''' creation.
    ''' </summary>
    Private cWorkDirTxt As String

    <DllImport("kernel32.dll", EntryPoint:="SetThreadExecutionState", SetLastError:=True)>
    Private Shared Function SetThreadExecutionState(ByVal esFlags As EXECUTION_STATE) As EXECUTION_STATE
    End Function

    Public Enum EXECUTION_STATE As UInteger
        ES_AWAYMODE_REQUIRED = &H40
        ES_CONTINUOUS = &H80000000UI
        ES_DISPLAY_REQUIRED = &H2
        ES_SYSTEM_REQUIRED = &H1
    End Enum

    ''' <summary>
    ''' ES_CONTINUOUS with ES_SYSTEM_REQUIRED keeps the machine from idle sleep until AllowSleep
    ''' resets the state; a return of 0 means the call failed.
    ''' </summary>
    Private Sub PreventSleep()

        Dim es As EXECUTION_STATE
        Try
            es = SetThreadExecutionState(EXECUTION_STATE.ES_SYSTEM_REQUIRED Or EXECUTION_STATE.ES_CONTINUOUS)
        Catch ex As TypeLoadException
            Exit Sub ' Windows (kernel32) nélkül (Monón DllNotFound/EntryPointNotFound) nincs mit kérni az operációs rendszertől.
        End Try
        If es = 0 Then
            Dim error_code As Integer = Marshal.GetLastWin32Error()
            MessageBox.Show("Hiba történt! Hibakód: " + error_code.ToString())
        End If


    End Sub

    ''' <summary>
    ''' Passing ES_CONTINUOUS alone clears the system-required flag set by PreventSleep.
    ''' </summary>
    Private Sub AllowSleep()
        Try
            SetThreadExecutionState(EXECUTION_STATE.ES_CONTINUOUS)
        Catch ex As TypeLoadException
        End Try
    End Sub

    Private Sub tx_Leallit_Click(sender As Object, e As EventArgs) Handles cmd_Leallit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Normalises the company name, e.g. "Ab. Cd" becomes "abcd"; Load upper-cases the result to
    ''' build the working folder name.
    ''' </summary>
    Private Function CegnevEke()

        Dim xRet = pt.Eke(pt.drPt_t_cegadatok("Név"), False)

        xRet = LCase(xRet)
        xRet = Replace(xRet, " ", "")
        xRet = Replace(xRet, ".", "")


        Return xRet

    End Function

    ''' <summary>
    ''' Prefixes the text with a timestamp and a tab, shows it in txt_Log and appends it to log.txt;
    ''' any failure goes to HibaUz instead of raising.
    ''' </summary>
    Private Sub Naploz(ByVal cEsemenySzovege As String)

        On Error GoTo L0

        Dim cCegnev As String = CegnevEke()
        Dim cLogTxtFileTeljesEleresUtja As String = IO.Path.Combine(cWorkDir, "log.txt")
        Dim cLogFileSor As String = ""
        cEsemenySzovege = Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & cEsemenySzovege
        txt_Log.AppendText(cEsemenySzovege & vbCrLf)


        Using sw As New StreamWriter(cLogTxtFileTeljesEleresUtja, True)
            sw.WriteLine(cEsemenySzovege)
        End Using

        Exit Sub
L0:
        pt.HibaUz("Robot naplózás közben hiba történt.", Err.GetException, False, True, True, "")


    End Sub

    Private Sub MkDir(cPath As String)
        If Not IO.Directory.Exists(cPath) Then
            IO.Directory.CreateDirectory(cPath)
        End If

    End Sub

    Private Sub frm_Robot_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Environ("TEMP") is joined with a backslash, so every folder path here ends in "\" and
        ' later code appends file names directly.
        cWorkDir = Environ("TEMP") & "\PT_MOST_ROBOT_" & UCase(CegnevEke()) & "\"
        MkDir(cWorkDir)

        cWorkDirTxt = cWorkDir & "TXT\"
        MkDir(cWorkDirTxt)

        cWorkDirEmail = cWorkDir & "EMAIL\"
        MkDir(cWorkDirEmail)

        cWorkDirEmail_Processed = cWorkDirEmail & "PROCESSED\"
        MkDir(cWorkDirEmail_Processed)

        ' The label holds the folder path, so clicking it can open the folder through the shell.
        tsl_LogFileneve.Text = cWorkDir

        PreventSleep()


        Naploz("Robot elindítva.")
        cmd_Leallit.Focus()


    End Sub

    Private Sub tsl_LogFileneve_Click(sender As Object, e As EventArgs) Handles tsl_LogFileneve.Click
        Process.Start(tsl_LogFileneve.Text)
    End Sub

    Private Sub frm_Robot_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        AllowSleep()
        Naploz("Robot leállítva.")
    End Sub

    ''' <summary>
    ''' Stops the timer, re-enables both labels so TslHatralevoIdoAllit will not skip them, and
    ''' reloads both intervals from the minute settings. A setting of 0 leaves Tag at 0 and disables
    ''' that label, so the task is never scheduled.
    ''' </summary>
    Private Sub OsszesUtemezesReset()

        tmr_Utemezo.Enabled = False
        tsl_VisszaSzamoloSecEmailOlvasas.Enabled = True
        tsl_VisszaSzamoloSecRendelesekFelolvasasaPRITEFEN.Enabled = True

        tmr_Utemezo.Interval = 1000

        If pt.Fejlesztes() Then
        End If

        ' Minutes become seconds, e.g. 5 minutes gives Tag 300, which the one-second ticks count
        ' down.
        TslHatralevoIdoAllit(tsl_VisszaSzamoloSecEmailOlvasas, pt.RegRead_AB("robot_nud_OlvasasiGyakorisagPercben", "0", True, 0) * 60)
        If tsl_VisszaSzamoloSecEmailOlvasas.Tag = 0 Then
            tsl_VisszaSzamoloSecEmailOlvasas.Enabled = False
        End If

        TslHatralevoIdoAllit(tsl_VisszaSzamoloSecRendelesekFelolvasasaPRITEFEN, pt.RegRead_AB("robot_nud_Rendelések_felolvasása_PRITEFEN_futtatasa", "0", True, 0) * 60)
        If tsl_VisszaSzamoloSecRendelesekFelolvasasaPRITEFEN.Tag = 0 Then
            tsl_VisszaSzamoloSecRendelesekFelolvasasaPRITEFEN.Enabled = False
        End If


        tmr_Utemezo.Enabled = True

        Naploz("Ütemezés elindítva, várakozás a következő futásig.")

    End Sub

    ''' <summary>
    ''' Disabled labels are left untouched, so their Tag stays as it was. Negative values are
    ''' clamped to 0, which keeps a finished countdown from going below zero.
    ''' </summary>
    Private Sub TslHatralevoIdoAllit(ByRef tsl As ToolStripLabel, nHatralevoSec As Integer)

        If Not tsl.Enabled Then
            Exit Sub
        End If
        If nHatralevoSec < 0 Then
            nHatralevoSec = 0
        End If

        tsl.Text = nHatralevoSec & " mp"
        tsl.Tag = nHatralevoSec

        ' Repaints the label during long synchronous work on the UI thread.
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Each tick decrements both countdowns. With Tag 300, the task runs on the 300th tick, and Tag
    ''' is then reloaded directly from the setting. The label text therefore shows the new value
    ''' minus one only on the next tick.
    ''' </summary>
    Private Sub tmr_Utemezo_Tick(sender As Object, e As EventArgs) Handles tmr_Utemezo.Tick

        TslHatralevoIdoAllit(tsl_VisszaSzamoloSecEmailOlvasas, tsl_VisszaSzamoloSecEmailOlvasas.Tag - 1)
        If tsl_VisszaSzamoloSecEmailOlvasas.Enabled And tsl_VisszaSzamoloSecEmailOlvasas.Tag = 0 Then
            ' The timer is paused while the task runs so that no ticks are raised during the
            ' blocking work.
            tmr_Utemezo.Enabled = False

            EmailOlvasFeladatVegrehajtasa()

            tmr_Utemezo.Enabled = True

            tsl_VisszaSzamoloSecEmailOlvasas.Tag = pt.RegRead_AB("robot_nud_OlvasasiGyakorisagPercben", "0", True, 0) * 60

        End If


        ' A failed PRITEFEN run disables this label, so it stays idle until OsszesUtemezesReset
        ' enables it again.
        TslHatralevoIdoAllit(tsl_VisszaSzamoloSecRendelesekFelolvasasaPRITEFEN, tsl_VisszaSzamoloSecRendelesekFelolvasasaPRITEFEN.Tag - 1)
        If tsl_VisszaSzamoloSecRendelesekFelolvasasaPRITEFEN.Enabled And tsl_VisszaSzamoloSecRendelesekFelolvasasaPRITEFEN.Tag = 0 Then
            tmr_Utemezo.Enabled = False

            RendelesekOlvasasaPritefenFuttatasa()

            tmr_Utemezo.Enabled = True

            tsl_VisszaSzamoloSecRendelesekFelolvasasaPRITEFEN.Tag = pt.RegRead_AB("robot_nud_Rendelések_felolvasása_PRITEFEN_futtatasa", "0", True, 0) * 60

        End If

    End Sub

    ''' <summary>
    ''' Downloads all mail, then processes every .eml file in the folder, including files left over
    ''' from earlier runs. Re-enabling the timer is left to the callers.
    ''' </summary>
    Private Sub EmailOlvasFeladatVegrehajtasa()

        ' When Fejlesztes returns True, no handler is installed, so exceptions propagate instead
        ' of reaching L0.
        If Not pt.Fejlesztes() Then
            On Error GoTo L0
        End If

        cmd_MostCsinald.Enabled = False
        cmd_Beallitas.Enabled = False

        tmr_Utemezo.Enabled = False

        pt.Dolgozom(Me, True)

        Dim cEmailSzerverNeve = pt.RegRead_AB("robot_txt_EmailSzerverNeve", "", True, 0)
        Dim nEmailSzerverPortja As String = pt.Sval(pt.RegRead_AB("robot_nud_EmailSzerverPort", "995", True, 0))
        Dim cEmailSzerverPassword = pt.RegRead_AB("robot_txt_EmailSzerverPassword", "", True, 0)
        Dim cEmailSzerverUser = pt.RegRead_AB("robot_txt_EmailSzerverUser", "", True, 0)
        Dim cErtesitesiEmailCim = pt.RegRead_AB("robot_txt_ErtesitesiEmailCim", "", True, 0)

        Dim cPop3 As New cls_pop3
        ' The count is taken on a separate connection first; the download loop itself uses the
        ' count from its own session.
        Dim nMessagesOnServer = cPop3.CountAllMessages(cEmailSzerverNeve, nEmailSzerverPortja, True, cEmailSzerverUser, cEmailSzerverPassword)
        Naploz("Bejövő emailek emailek száma szerveren: " & nMessagesOnServer)

        If nMessagesOnServer > 0 Then

            Dim cFajlNev As String

            Using client As New Pop3Client()
            client.Connect(cEmailSzerverNeve, nEmailSzerverPortja, True)
            client.Authenticate(cEmailSzerverUser, cEmailSzerverPassword)

            Dim messageCount As Integer = client.GetMessageCount()
            Dim Downloaded As Integer = 0

            ' POP3 message numbers are 1-based, hence i + 1.
            For i = 0 To messageCount - 1
                Dim message As OpenPop.Mime.Message = Nothing

                message = client.GetMessage(i + 1, Nothing)

                Dim rawEmail As Byte() = client.GetMessageAsBytes(i + 1)
                ' The name is the sent time to hundredths of a second; if two messages share it, a
                ' GUID suffix keeps the first file from being overwritten.
                cFajlNev = cWorkDirEmail & "\" & message.Headers.DateSent.ToString("yyyyMMddHHmmssff") & ".eml"
                If IO.File.Exists(cFajlNev) Then
                    cFajlNev = cWorkDirEmail & "\" & message.Headers.DateSent.ToString("yyyyMMddHHmmssff") & "_" & Guid.NewGuid().ToString("N") & ".eml"
                End If

                IO.File.WriteAllBytes(cFajlNev, rawEmail)

                ' In POP3, DELE only marks a message; the server removes it when the session is
                ' closed.
                client.DeleteMessage(i + 1)
                Downloaded += 1

            Next i

            client.Disconnect()
            Naploz("Letöltött és szerverről törölt emailek száma: " & Downloaded)
            End Using
        End If

        For Each cEmailFile As String In Directory.GetFiles(cWorkDirEmail, "*.eml")

            Naploz("Email fájl feldolgozása: " & cEmailFile)

            Dim msubject As String
            Dim mtext As String

            Dim eml As OpenPop.Mime.Message


            Using stream As Stream = File.OpenRead(cEmailFile)
                eml = OpenPop.Mime.Message.Load(stream, Nothing)
            End Using

            msubject = eml.Headers.Subject
            Naploz("Email fájl tárgy: " & msubject)
            mtext = ""

            ' A single-part text body is used first. For multipart mail, the HTML version is
            ' preferred over plain text, which is why <br> variants are converted below. mtext
            ' stays empty if neither version is found.
            If eml.MessagePart.IsText Then
                mtext = eml.MessagePart.GetBodyAsText
            Else
                If Not eml.FindFirstHtmlVersion Is Nothing Then
                    mtext = eml.FindFirstHtmlVersion().GetBodyAsText()
                Else
                    If Not eml.FindFirstPlainTextVersion Is Nothing Then
                        mtext = eml.FindFirstPlainTextVersion().GetBodyAsText()
                    End If

                End If

            End If

            ' LastIndexOf takes the last occurrence of each marker, so a quoted earlier block
            ' loses to the newest one. If the last start marker comes after the last end marker,
            ' the message is rejected.
            Dim nFileElejePozicio = mtext.LastIndexOf("[FILE_ELEJE]")
            Dim nFileVegePozicio = mtext.LastIndexOf("[FILE_VEGE]")


            If nFileElejePozicio <> -1 AndAlso nFileVegePozicio <> -1 AndAlso nFileVegePozicio > nFileElejePozicio Then

                ' The length includes both markers. For example, in "abc[FILE_ELEJE]x[FILE_VEGE]"
                ' the start is at 3 and the end at 16, so ff = 16 + 11 - 3 = 24, covering indices
                ' 3 to 26.
                Dim ff = nFileVegePozicio + "[FILE_VEGE]".Length - nFileElejePozicio

                Dim file_s_tartalma = mtext.Substring(nFileElejePozicio, ff)
                file_s_tartalma = Replace(file_s_tartalma, "<br/>", vbCrLf)
                file_s_tartalma = Replace(file_s_tartalma, "<br />", vbCrLf)
                file_s_tartalma = Replace(file_s_tartalma, "<br>", vbCrLf)

                ' The text file takes the .eml base name, so each message yields one matching
                ' .txt.
                IO.File.WriteAllText(cWorkDirTxt & IO.Path.GetFileNameWithoutExtension(cEmailFile) & ".txt", file_s_tartalma)

                'feladatot elvégeztem, arhivál
                IO.File.Move(cEmailFile, cWorkDirEmail_Processed & IO.Path.GetFileName(cEmailFile))

            Else
                Naploz("Hibás tartalmú email, értesítés küldése majd eml fájl törlése.")

                ' The bad .eml is attached. It is moved only if sending succeeds; otherwise it
                ' stays in the EMAIL folder and is tried again on the next run.
                Dim cMailer As New cls_Mailer(New String() {cErtesitesiEmailCim}, "PtRobot küldi: a feldolgozásra beérkezett email tartalma nem megfelelő.", "A kapot email szöveg része nem tartalmaz [FILE_ELEJE] és/vagy [FILE_VEGE] adatszegmens jelölést. Csatolva az eredeti email.", "", "", "", "", 0, False, New String() {cEmailFile}, Nothing, "", "", "", 30000, False)
                If cMailer.Kuldes Then
                    'feladatot elvégeztem, arhivál
                    IO.File.Move(cEmailFile, cWorkDirEmail_Processed & IO.Path.GetFileName(cEmailFile))
                End If


            End If

        Next


        Naploz("Bizonylatok elkészítése txt fájlokból.")
        ' This runs even when no mail was processed, using whatever .txt files are in the folder.
        pt_bizonylatok_keszitese_filebokbol.Start("Robot bizonylat készítés fájlokból.", cWorkDirTxt, False, True, True, True)

        pt.Dolgozom(Me, False)
        cmd_MostCsinald.Enabled = True
        cmd_Beallitas.Enabled = True
        Exit Sub
' The error path restores the busy state and the buttons just like the normal exit.
L0:
        pt.HibaUz("Feladat végrehajtása közben hiba történt.", Err.GetException, False, True, True, "")
        pt.Dolgozom(Me, False)
        cmd_MostCsinald.Enabled = True
        cmd_Beallitas.Enabled = True
    End Sub

    ''' <summary>
    ''' If no notification address is set, the settings dialog is forced open. Closing it with
    ''' anything but OK closes the robot, because the mail tasks need that address.
    ''' </summary>
    Private Sub frm_Robot_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged

        If Me.Visible Then
            If pt.RegRead_AB("robot_txt_ErtesitesiEmailCim", "", True, 0) = "" Then

                Dim f As New frm_Robot_Beallitas
                If pt.ShowForm(f, ToolTip1, Me, cmd_Beallitas, True, True) = DialogResult.OK Then
                    'ha a felhasználó OK-zta be a beállítást, akkor jó az út
                Else
                    'ha nem zárta be a beállítást, akkor kilépünk, mert nincs beállítási adat
                    Me.Close()
                    Exit Sub
                End If


            End If

            OsszesUtemezesReset()

        End If

    End Sub

    Private Sub cmd_MostCsinald_Click(sender As Object, e As EventArgs) Handles cmd_MostCsinald.Click
        ' The timer is paused while the run-now menu is open; the menu's Closing handler restarts
        ' it.
        tmr_Utemezo.Enabled = False
        pt.GombhozTartozoMenuMegjelenitese(sender, cmnu_MostFuttatni, True)
    End Sub

    ''' <summary>
    ''' Shows the order-reading form with lPerformStart set, then reads its cError and nRendelesDb
    ''' after it closes. A non-empty cError turns off this schedule and mails a notification.
    ''' </summary>
    Private Sub RendelesekOlvasasaPritefenFuttatasa()

        Dim cErtesitesiEmailCim = pt.RegRead_AB("robot_txt_ErtesitesiEmailCim", "", True, 0)

        Naploz("Rendelések felolvasása (PRITEFEN) futtátasa indul.")

        Dim f As New frm_PRITEFEN_RendelesekOlvasasaMySqlbol
        f.lPerformStart = True
        pt.ShowForm(f, ToolTip1, Me, Nothing, True, True)

        If f.cError <> "" Then
            Naploz("Rendelések felolvasása (PRITEFEN) HIBA: " & f.cError)
            tsl_VisszaSzamoloSecRendelesekFelolvasasaPRITEFEN.Enabled = False
            tsl_VisszaSzamoloSecRendelesekFelolvasasaPRITEFEN.Text = "0 mp"

            Dim mailer As New cls_Mailer(New String() {cErtesitesiEmailCim}, "PtRobot küldi: Rendelések felolvasása (PRITEFEN) közben hiba történt", "A funkció futása hibával megszakadt: " & f.cError & vbCrLf & "Ezen feladat ütemezése kikapcsolva, kézi beavatkozás szükséges!", "", "", "", "", 0, False, Nothing, Nothing, "", "", "", 30000, False)
            mailer.Kuldes()
        Else
            Naploz("Rendelések felolvasása (PRITEFEN) rendelések száma: " & f.nRendelesDb)
        End If

    End Sub

    Private Sub EmailFeladadatFuttatásaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EmailFeladadatFuttatásaToolStripMenuItem.Click
        tmr_Utemezo.Enabled = False
        EmailOlvasFeladatVegrehajtasa()
        tmr_Utemezo.Enabled = True
    End Sub

    Private Sub cmd_Beallitas_Click(sender As Object, e As EventArgs) Handles cmd_Beallitas.Click

        Dim f As New frm_Robot_Beallitas

        ' The timer is stopped while settings are edited. Only OK reloads both countdowns; Cancel
        ' keeps the current ones.
        tmr_Utemezo.Enabled = False

        If pt.ShowForm(f, ToolTip1, Me, sender, True, True) = DialogResult.OK Then
            OsszesUtemezesReset()
        End If

        tmr_Utemezo.Enabled = True
    End Sub

    Private Sub cmnu_MostFuttatni_Closing(sender As Object, e As ToolStripDropDownClosingEventArgs) Handles cmnu_MostFuttatni.Closing
        tmr_Utemezo.Enabled = True
    End Sub

    Private Sub RendelésekFelolvasásaPRITEFENFeladatFuttatásaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RendelésekFelolvasásaPRITEFENFeladatFuttatásaToolStripMenuItem.Click
        RendelesekOlvasasaPritefenFuttatasa()

    End Sub

End Class
