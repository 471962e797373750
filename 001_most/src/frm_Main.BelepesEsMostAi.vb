' Handles the main form's first display: it prevents a second running instance and then chooses
' tour mode, a direct local database connection or the login dialog. After that it builds the
' menus inside a modal worker window, applies permission gating and places a marketing bubble
' under the AI toolbar button. The lBelepve and lTobb fields carry state across these steps, and
' lBelepve also stops the Shown handler from running twice. The bubble is hidden whenever an MDI
' child activates, and closing it stores a flag that suppresses it at later starts. Two menu
' handlers run a VIES tax-number check and show its log.
Imports Devart.Data.PostgreSql
Imports System.IO
Imports Newtonsoft.Json
Imports System.Text
Imports System.Net.Http

Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private Sub frm_Main_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Mono raises Shown again when the hidden main window is shown after login.
        If lBelepve Then Exit Sub
        pt.Dolgozom(Me, True)
        Me.UseWaitCursor = True
        ' The lTobb result is reused later. When it is True, the single-instance scan is skipped
        ' and the login dialog is always shown.
        lTobb = pt.TobbCegKezelese(Nothing)
        If pt.Fejlesztes = False Then
            If lTobb = False Then
                Dim kl As New Text.StringBuilder
                Dim mp As New Process
                Dim [of] As Process = Process.GetCurrentProcess
                Dim Java As Process() = Process.GetProcesses
                ' Any other process whose pt.UA-converted name equals "MOST" and whose Id differs
                ' from this one is brought forward, and this instance then ends. Per-process
                ' exceptions are swallowed so that one unreadable process does not stop the scan.
                For Each mp In Java
                    Try
                        If pt.UA(mp.ProcessName, -1) = "MOST" Then
                            If mp.Id = [of].Id Then
                                'Ez csak szimpla lenne, ami mindig bele tartozik process listába,
                                'ezért nem kell a 2. példányra sem vizsgálnunk
                            Else
                                AppActivate(mp.Id)
                                End
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                Next
            End If
        End If

        If pt.Fejlesztes Then
            GaldevikEDIInterfaceBeállításaiToolStripMenuItem.Visible = True
        Else
            GaldevikEDIInterfaceBeállításaiToolStripMenuItem.Visible = False
        End If

        pt.frm_Main_ref = Me
        Me.UseWaitCursor = True
        Me.Refresh()
        ' DoEvents lets the wait cursor and the cleared window repaint before the slow startup
        ' work blocks the UI thread.
        Application.DoEvents()

        Me.Text = pt.cTermekMegnevezeseVerzioszammal

        pt.Kulcs.lHalozatosFunkciokElerheoek = True
        pt.Kulcs.lHazipenztarElerheto = False

        fLogin.Icon = Me.Icon
        Dim lDirekt As Boolean = False
        ' Tour mode needs all three settings: TURA_UZEMMOD equal to 1 and a non-empty central
        ' database and server. In that case frm_tura_main replaces this form, and none of the
        ' login or menu setup below runs.
        If pt.Sval(pt.RegRead("TURA_UZEMMOD", 0)) = 1 And pt.Strim(pt.RegRead("KOZPONTI_ADATBAZIS", ""), "", False) <> "" And pt.Strim(pt.RegRead("KOZPONTI_SZERVER", ""), "", False) <> "" Then
            Dim fTura As New frm_tura_main
            Me.Hide()
            fTura.Show()
            Me.UseWaitCursor = False
        Else
            ' lDirekt True means the login dialog will be shown. It starts False only when the
            ' skip-login setting is 1, and each later check can only set it to True.
            If CDbl(pt.RegRead("LOGIN_BelepesikepernyoAtlepese", 0)) = 1 Then
                lDirekt = False
            Else
                lDirekt = True
            End If
            If lTobb Then   'Ha több cég elleni futások zajlanak és nincs kliens szerverünk, akkor a belépéskor ne kérdezze a password-ot, hanem álljon bejelentkezettre
                lDirekt = True
                ' The skip option is disabled and saved as unchecked (0), so the setting stays off
                ' across restarts in this mode.
                BelepesiKepernyoAtlepeseToolStripMenuItem.Enabled = False
                BelepesiKepernyoAtlepeseToolStripMenuItem.CheckState = CheckState.Unchecked
                pt.RegWrite("LOGIN_BelepesikepernyoAtlepese", CInt(BelepesiKepernyoAtlepeseToolStripMenuItem.CheckState))
            End If
            Dim cParams As String() = System.Environment.GetCommandLineArgs
            ' The array includes the executable path, so a count of 2 means exactly one user
            ' argument. It is treated as an invoice file path with its quotes removed, and a
            ' missing file exits the process with code 1.
            If cParams.Count = 2 Then  'Magyarán, ha meg van adva egy paraméter
                pt.cSzamlaFileNeveInditaskor = Replace(cParams(1), """", "")
                If System.IO.File.Exists(pt.cSzamlaFileNeveInditaskor) = False Then
                    pt.HibaUz("A paraméterként átadott fájl nem létezik! Fájl neve:" & vbCrLf & pt.cSzamlaFileNeveInditaskor & vbCrLf & vbCrLf & "A program most kilép.", Nothing, True, True, False, "")
                    System.Environment.Exit(1)
                    Exit Sub
                Else
                    If pt.FelugyeletNelkuliSzamlazas Then
                        Me.WindowState = FormWindowState.Minimized
                    End If
                    pt.DolgozomForm("Bizonylat készítése fájlból...", False)
                End If
            Else
                ' When there is no argument, a stored remote-access code that decrypts to a
                ' non-empty value forces the login dialog.
                If pt.DecryptData(pt.RegRead("SQL_TAVOLIELERESKOD", "")) <> "" Then lDirekt = True
            End If
            If pt.RegRead("SQL_SERVER", "127.0.0.1") = "localhost" Or pt.RegRead("SQL_SERVER", "127.0.0.1") = "127.0.0.1" Then

            Else
                lDirekt = True
            End If
            If lDirekt = False Then
                ' A stored SQL_PORT whose Sval is 0, such as an empty value, falls back to 5432.
                ' If the connection fails, the code falls back to the login dialog rather than
                ' stopping.
                If pt.SQL.Kapcsolodas("127.0.0.1", IIf(pt.Sval(pt.RegRead("SQL_PORT", 5432)) = 0, 5432, pt.RegRead("SQL_PORT", 5432)), pt.RegRead("SQL_DATABASE", "pt_most"), most_runtime.Class1.BelepesiAdatok.PostgreSqlLocalhost.Password, True, "") Then
                    lBelepve = True ' A belépési képernyő átlépésével is bejelentkezett (a betöltés utáni kezelők ezt nézik).
                Else
                    lDirekt = True
                End If
            End If
            If lDirekt Then
                Me.Hide()

                ' Cancelling the dialog ends the whole process.
                If fLogin.ShowDialog() = DialogResult.OK Then
                    Dim lnC As New Text.StringBuilder
                    Dim lnP As New Process

                    If lTobb Then
                        ' The registry keeps the process id of the last logged-in instance. If
                        ' that process can still be activated, this instance ends. If it cannot,
                        ' the entry is reset and then overwritten with the current id.
                        Dim nID As Integer = Sval(pt.RegRead(pt.cTobbCeg_KivalasztottCeg, 0))
                        If nID > 0 Then
                            Try
                                AppActivate(nID)
                                End
                            Catch ex As Exception
                                pt.RegWrite(pt.cTobbCeg_KivalasztottCeg, 0)
                            End Try
                        End If
                        pt.RegWrite(pt.cTobbCeg_KivalasztottCeg, Process.GetCurrentProcess().Id)
                    End If

                    lBelepve = True
                    Me.WindowState = FormWindowState.Maximized
                    Me.Show()

                    If pt.cSzamlaFileNeveInditaskor = "" Then
                        Me.BringToFront()
                    Else
                        If pt.FelugyeletNelkuliSzamlazas Then Me.SendToBack()
                    End If
                Else
                    End
                End If
            Else

            End If
            CRMToolStripMenuItem.Visible = False
            CRMToolStripMenuItem.Enabled = False
            ' Menu setup runs in dw through fS's Dolgozz event while fS is shown modally. The
            ' Cancel button is hidden, so this step cannot be aborted.
            fS = New frm_X_Dolgozom
            fS.cmd_Megsem.Visible = False
            fS.EgyebInfo("Menürendszer, engedélyek és egyebek...")
            AddHandler fS.Dolgozz, AddressOf dw
            fS.ShowDialog()
            ' Under Mono the menu items read as disabled while the modal window was open, so the
            ' permission-based gating (and the toolbar it rebuilds) runs now, after all module-based
            ' gating of dw, starting from the module-gated menu states.
            MenurendszerEngedTiltJogosultsagSzerint()
            ' This hiding step runs after the permission gating, so it acts on the final enabled
            ' states.
            If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_LetiltottMenupontokElrejtese")) Then NemEngedelyezettMenupuntokElrejtese()
            KilépésToolStripMenuItem.Enabled = True

            pt_webaruhaz_illesztes.VanUjRendelesFigyelmeztetes(True)

            If pt.Fejlesztes Then
                cmd_TesztFejlesztes.Visible = True
                cmd_TesztFejlesztes.Enabled = True
            End If

            ' The bubble is positioned last because the gating above rebuilds the toolbar that
            ' holds cmd_mostai.
            MostAiBuborekMegjelenitese()

        End If
    End Sub

    ''' <summary>
    ''' The bubble is skipped when the module is present or when the user has already dismissed it.
    ''' Any error, for example cmd_mostai having no parent ToolStrip, is cleared and leaves the
    ''' bubble hidden.
    ''' </summary>
    Private Sub MostAiBuborekMegjelenitese()
        On Error GoTo hiba

        If pt.VanIlyenModul(pt.cMODUL_MostAiMarketingartikk, False) Then
            Exit Sub
        End If

        If Sval(pt.RegRead_AB(img_MostAiMarketing_Close.Name, 0, False, 0)) = 1 Then
            Exit Sub
        End If

        Dim toolStrip As ToolStrip = cmd_mostai.GetCurrentParent()
        ' The button's top-left corner is converted from ToolStrip coordinates to the panel
        ' parent's client coordinates. For example, with the button at (800, 40), height 24 and a
        ' panel width of 300, the panel gets Left 500 and Top 74, so its right edge lines up with
        ' the button's left edge.
        Dim screenPoint As Point = toolStrip.PointToScreen(New Point(cmd_mostai.Bounds.Left, cmd_mostai.Bounds.Top))
        Dim clientPoint As Point = pnl_MostAiMarketing.Parent.PointToClient(screenPoint)

        pnl_MostAiMarketing.Left = clientPoint.X - pnl_MostAiMarketing.Width
        pnl_MostAiMarketing.Top = clientPoint.Y + cmd_mostai.Bounds.Height + 10
        pnl_MostAiMarketing.Visible = True

        Exit Sub
hiba:
        Err.Clear()
        Exit Sub

    End Sub

    Private Sub frm_Main_MdiChildActivate(sender As Object, e As EventArgs) Handles Me.MdiChildActivate
        ' Hiding the bubble here saves nothing, so it appears again at the next start.
        If pnl_MostAiMarketing.Visible Then
            pnl_MostAiMarketing.Visible = False

        End If

    End Sub

    Private Sub img_MostAiMarketing_Close_Click(sender As Object, e As EventArgs) Handles img_MostAiMarketing_Close.Click
        ' Storing 1 makes MostAiBuborekMegjelenitese skip the bubble at every later start.
        pt.RegWrite_AB(img_MostAiMarketing_Close.Name, 1, False, 0)
        pnl_MostAiMarketing.Visible = False
    End Sub

    ''' <summary>
    ''' The bubble's picture, text and title all forward their clicks to the AI toolbar button.
    ''' </summary>
    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        cmd_mostai.PerformClick()
    End Sub

    Private Sub pnl_MostAiMarketing_Szoveg_Click(sender As Object, e As EventArgs) Handles pnl_MostAiMarketing_Szoveg.Click
        cmd_mostai.PerformClick()

    End Sub

    Private Sub pnl_MostAiMarketing_Cim_Click(sender As Object, e As EventArgs) Handles pnl_MostAiMarketing_Cim.Click
        cmd_mostai.PerformClick()

    End Sub

    Private Sub ÚjVIESellenőrzésToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÚjVIESellenőrzésToolStripMenuItem.Click
        Dim c As String = InputBox("Gépelje be az ellenőrizni szükséges adószámot. Például: HU12345678.", cmd_EUAdószámEllenőrzése.ToolTipText, "")
        ' An empty entry and Cancel both return "", and either one aborts the check.
        If c = "" Then Exit Sub
        pt_vies.EuAdoszamEllenorzeseNyomtatassal(c)
    End Sub

    Private Sub VIESellenőrzésiNaplóToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VIESellenőrzésiNaplóToolStripMenuItem.Click

        ' The query sorts the newest requests first, with id breaking ties between requests made
        ' at the same moment.
        Dim cSQL As String = "SELECT [Országkód] AS [Ország]," &
            "[Adószám]," &
            "[Érvényes]," &
            "[VIES válasz dátuma]," &
            "[Név]," &
            "[Cím]," &
            " [VIES kérésazonosító]," &
            "[Ellenőrizte felhasználó név]," &
            "[id]" &
            " FROM pt_v_vies_adoszam_lekerdezes_naplo" &
            " ORDER BY [Lekérés időpontja] DESC,[id] DESC"

        ' pt_vies.ViesBizonylatNyomtatasa is passed to pt.SqlMutat as a delegate, together with
        ' the menu caption and the "VIES válasz dátuma" column name.
        pt.SqlMutat(cSQL, VIESellenőrzésiNaplóToolStripMenuItem.Text, True, False, "", "VIES válasz dátuma", AddressOf pt_vies.ViesBizonylatNyomtatasa)

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components are released only on an explicit dispose, while the Finally block makes
        ' sure the base Dispose runs even if that release throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
