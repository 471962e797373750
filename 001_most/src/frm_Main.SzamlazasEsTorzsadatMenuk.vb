' Connects the main window's menus, toolbar and status bar to the program's functions. It restores
' the saved window position, opens the invoicing, incoming-invoice, master-data, cash-desk, bank,
' NAV and database windows, and listens on a worker thread for a phone barcode scanner. Most
' handlers build a form and pass it to pt.ShowForm together with the menu item. Toolbar buttons
' are mapped by name onto menu items and run them through PerformClick. Master-data tables are
' edited in one generic editor: TorzsMezo builds each field description, and TorzsMutat adds a
' trailing id field, sets the table and opens it. Long loops share one cancel signal, the Enabled
' state of cmd_ProgressBarMegsem, which the button clears and the panel's VisibleChanged sets
' again.
Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

#Region "Indulás, ablak, eszköztár, állapotsor"

    ''' <summary>
    ''' Az előző futáskor megjegyzett ablak pozíció és méret (FormPozicioMegjegyzese), valamint a
    ''' belépési képernyő átlépésének pipája.
    ''' </summary>
    Private Sub frm_Main_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' On Error Resume Next makes any statement that fails below be skipped, and execution
        ' continues with the next one. An unreadable or non-numeric stored value therefore only
        ' leaves that one setting at its designer default instead of aborting Load.
        On Error Resume Next
        ' Restoring starts only when a width was stored at all. On a first run the key is empty,
        ' and the window opens with its designer size and start position.
        If pt.RegRead("FORM_MAIN_WIDTH", "") <> "" Then
            ' The rectangle is built from four stored values, each passed through pt.Sval, with
            ' the current Width and Height as fallbacks for the size keys. The check that follows
            ' asks Screen.FromRectangle for the nearest screen and restores only when that
            ' screen's working area overlaps the rectangle. For example, with a stored left of
            ' -3000 after a monitor was removed there is no overlap, so the window keeps its
            ' default placement.
            Dim rPozicio As New Rectangle(pt.Sval(pt.RegRead("FORM_MAIN_LEFT", 0)), pt.Sval(pt.RegRead("FORM_MAIN_TOP,", 0)), pt.Sval(pt.RegRead("FORM_MAIN_WIDTH", Width)), pt.Sval(pt.RegRead("FORM_MAIN_HEIGHT", Height)))
            ' Csak akkor áll vissza, ha a terület valamelyik képernyőn látszik.
            If Screen.FromRectangle(rPozicio).WorkingArea.IntersectsWith(rPozicio) Then
                ' A Manual start position is needed, otherwise the form's designer StartPosition
                ' would reposition the window when it is first shown and the restored Bounds would
                ' be lost.
                StartPosition = FormStartPosition.Manual
                Bounds = rPozicio
            End If
            ' The maximized state is applied outside the visibility check. A window last closed
            ' maximized therefore opens maximized even when its saved rectangle was off-screen.
            If pt.Sval(pt.RegRead("FORM_MAIN_WINDOWSTATE", 0)) = FormWindowState.Maximized Then WindowState = FormWindowState.Maximized
        End If
        ' The skip-login tick is on only when the stored value is exactly 1; a missing value
        ' (default 0) or any other number leaves it off. The value is the integer written by
        ' BelepesiKepernyoAtlepeseToolStripMenuItem_Click.
        BelepesiKepernyoAtlepeseToolStripMenuItem.Checked = pt.Sval(pt.RegRead("LOGIN_BelepesikepernyoAtlepese", 0)) = 1
    End Sub

    ''' <summary>
    ''' Handles both LocationChanged and ResizeEnd, so the stored position follows the window after
    ''' a move and after a finished resize. It does not save on every intermediate size step.
    ''' </summary>
    Private Sub frm_Main_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged, Me.ResizeEnd
        ' Nothing is saved before login or while the window is minimized. A minimized window's
        ' coordinates do not describe a usable position, and storing them would replace the last
        ' normal position.
        If Not lBelepve OrElse WindowState = FormWindowState.Minimized Then Exit Sub
        FormPozicioMegjegyzese()
    End Sub

    Private Sub BelepesiKepernyoAtlepeseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BelepesiKepernyoAtlepeseToolStripMenuItem.Click
        ' CheckState is stored as its integer value (Unchecked 0, Checked 1), which matches the
        ' check in Load that compares with 1. An Indeterminate state (2) would read back as
        ' unchecked.
        pt.RegWrite("LOGIN_BelepesikepernyoAtlepese", CInt(BelepesiKepernyoAtlepeseToolStripMenuItem.CheckState))
    End Sub

    Private Sub cmnu_PtRobot_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmnu_PtRobot.Opening
        ' Without a robot object the context menu is cancelled entirely, so no item that acts on
        ' pt.clsPtRobot is ever shown while the object is Nothing.
        If IsNothing(pt.clsPtRobot) Then e.Cancel = True : Exit Sub
        ÜtemezésFuttatásaMostToolStripMenuItem.Enabled = pt.clsPtRobot.BankiBefizetesSmsekFeldolgozasa And Not pt.SQL.lTransactionActive
        ' Turning the robot off is offered only while bank payment SMS processing is on. The
        ' run-now item set just above also requires that no database transaction is active, so a
        ' manual run cannot start inside another operation's transaction.
        RobotKikapcsolásaToolStripMenuItem.Enabled = pt.clsPtRobot.BankiBefizetesSmsekFeldolgozasa
    End Sub

    Private Sub RobotKikapcsolásaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RobotKikapcsolásaToolStripMenuItem.Click
        ' Only an explicit Yes clears the processing flag; any other answer leaves the scheduled
        ' robot running.
        If pt_MsgBox.MsgBox(pt_dic.x("Az ütemezett robot feladatok leállnak a program újraindításáig.") & vbCrLf & pt_dic.x("Biztosan kikapcsolja?"), MsgBoxStyle.YesNo + MsgBoxStyle.Question, nti_PtRobot.Text) = vbYes Then
            ' A tálca ikont is elrejti.
            pt.clsPtRobot.BankiBefizetesSmsekFeldolgozasa = False
        End If
    End Sub

    Private Sub LépcsőzetesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LépcsőzetesToolStripMenuItem.Click
        ' These three layout items act on the MDI children. AblakokToolStripMenuItem_Click enables
        ' them only when some window other than fMostAsztal is open.
        LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub VízszintesElrendezésToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VízszintesElrendezésToolStripMenuItem.Click
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub FüggőlegesElrendezésToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FüggőlegesElrendezésToolStripMenuItem.Click
        LayoutMdi(MdiLayout.TileVertical)
    End Sub

    ''' <summary>
    ''' Az elrendezés menüpontoknak csak akkor van értelme, ha a MOST Asztalon kívül is van nyitott ablak.
    ''' </summary>
    Private Sub AblakokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AblakokToolStripMenuItem.Click
        ' Any() stops at the first MDI child that is not fMostAsztal. With only the desktop open,
        ' or with no child at all, the result is False and all three layout items are disabled.
        Dim lVanAblak As Boolean = MdiChildren.Any(Function(f) f IsNot fMostAsztal)
        LépcsőzetesToolStripMenuItem.Enabled = lVanAblak
        VízszintesElrendezésToolStripMenuItem.Enabled = lVanAblak
        FüggőlegesElrendezésToolStripMenuItem.Enabled = lVanAblak
    End Sub

    ''' <summary>
    ''' A menüpontjukkal azonos nevű ("cmd_" + menüpont neve) eszköztár gombok, amelyeknek nincs saját
    ''' Click kezelője, a menüpontot indítják; így a menüpont jogosultság és modul tiltása rájuk is érvényes.
    ''' </summary>
    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        ' Only toolbar buttons without their own Click handler belong in this list. The buttons
        ' routed through EszkoztarGomb_Click are left out because ItemClicked fires for them too,
        ' and listing them here would run their menu item twice.
        Dim aGombok() As ToolStripItem = {cmd_ÚjDíjbekérőKészítéseToolStripMenuItem, cmd_ÚjSzállítólevélToolStripMenuItem, cmd_ÚjBejövőRendelésToolStripMenuItem, cmd_ÚjKimenőRendelésKészítéseToolStripMenuItem,
            cmd_KiadásiPénztárbizonylatKészítéseToolStripMenuItem, cmd_BevételiPénztárbizonylatRögzítéseToolStripMenuItem, cmd_BizonylatokMegtekintéseToolStripMenuItem,
            cmd_KészletMegtekintéseToolStripMenuItem, cmd_KeresésToolStripMenuItem, cmd_ÜgyfelekToolStripMenuItem}
        ' Contains compares item references, so only these exact button instances are forwarded.
        ' Separators, dropdowns and every other toolbar item are ignored here.
        If aGombok.Contains(e.ClickedItem) Then EszkoztarGomb2Menupont(e.ClickedItem)
    End Sub

    ''' <summary>
    ''' Az eszköztár gomb menüpontjának indítása (a gomb neve "cmd_" + a menüpont neve).
    ''' </summary>
    Private Sub EszkoztarGomb2Menupont(oGomb As ToolStripItem)
        ' Mid is 1-based, so Mid(Name, 5) drops the four-character "cmd_" prefix. For example,
        ' "cmd_ÚjSzállítólevélToolStripMenuItem" becomes "ÚjSzállítólevélToolStripMenuItem"
        ' unchanged, while "cmd_EUAdószámEllenőrzése" becomes "EUAdószámEllenőrzése" and gets
        ' "ToolStripMenuItem" appended. A button name may therefore carry the suffix or omit it.
        Dim mi As ToolStripMenuItem = pt.GetMenuItem(MenuStrip1, Mid(oGomb.Name, 5) & IIf(oGomb.Name.EndsWith("ToolStripMenuItem"), "", "ToolStripMenuItem"))
        ' If no menu item is found, or MenupontElerheto returns False, the button does nothing.
        ' Otherwise PerformClick runs the menu item's own Click handlers, so the button and the
        ' menu share one code path and one availability check.
        If Not IsNothing(mi) AndAlso MenupontElerheto(mi) Then mi.PerformClick()
    End Sub

    ''' <summary>
    ''' Menühasználatkor a MOST AI buborék ideiglenesen eltűnik (ahogy ablak nyitásakor is).
    ''' </summary>
    Private Sub MenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked
        ' Any main-menu item click hides the panel. The check skips the assignment when the panel
        ' is already hidden.
        If pnl_MostAiMarketing.Visible Then pnl_MostAiMarketing.Visible = False
    End Sub

    ''' <summary>
    ''' A Számlázás menü lenyitásakor az új bizonylat gombok az éppen aktív bizonylat tömbök szerint frissülnek
    ''' (a tömböket közben más felhasználó is módosíthatta).
    ''' </summary>
    Private Sub SzámlázásToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SzámlázásToolStripMenuItem.Click
        ' Runs on every click of the Számlázás menu, so the new-document items reflect the current
        ' state each time the menu opens. Before login nothing is changed.
        If lBelepve Then NemAktivBizonylattipusokGombjainakKikapcsolasa()
    End Sub

    ''' <summary>
    ''' A hosszú ciklusok a gomb Enabled állapotát figyelik: letiltva a felhasználó megszakította a folyamatot.
    ''' </summary>
    Private Sub cmd_ProgressBarMegsem_Click(sender As Object, e As EventArgs) Handles cmd_ProgressBarMegsem.Click
        ' Clearing Enabled is the cancel signal. Loops such as the one in
        ' AdóhatóságiEllenőrzésiAdatszolgáltatásToolStripMenuItem_Click test
        ' cmd_ProgressBarMegsem.Enabled before each step and leave at their next check. It also
        ' blocks repeated clicks while the loop is finishing.
        cmd_ProgressBarMegsem.Enabled = False
        lbl_Szoveg.Text = pt_dic.x("Megszakítás folyamatban...")
        ' Refresh repaints the panel at once, so the new text and the disabled button appear even
        ' while a loop running in a UI-thread handler keeps the message queue busy.
        pnl_ProgressBarMegsem.Refresh()
    End Sub

    ' Dolgozom állapotban is kattintható gombnak látsszon.
    Private Sub cmd_ProgressBarMegsem_MouseEnter(sender As Object, e As EventArgs) Handles cmd_ProgressBarMegsem.MouseEnter
        cmd_ProgressBarMegsem.UseWaitCursor = False
        ' The hand cursor is set only after the wait cursor is switched off for the button, so
        ' hovering shows the hand even while the form is busy.
        cmd_ProgressBarMegsem.Cursor = Cursors.Hand
    End Sub

    Private Sub cmd_ProgressBarMegsem_MouseLeave(sender As Object, e As EventArgs) Handles cmd_ProgressBarMegsem.MouseLeave
        cmd_ProgressBarMegsem.Cursor = Cursors.Default
        ' On leave the button takes over the form's current UseWaitCursor again. It therefore
        ' follows a busy state that began or ended while the mouse was over it.
        cmd_ProgressBarMegsem.UseWaitCursor = UseWaitCursor
    End Sub

    ' Minden új folyamat megszakítható állapotból indul.
    Private Sub pnl_ProgressBarMegsem_VisibleChanged(sender As Object, e As EventArgs) Handles pnl_ProgressBarMegsem.VisibleChanged
        ' Showing the panel re-enables the button, so a cancel left from the previous process does
        ' not stop the next loop at its first Enabled check. Hiding the panel leaves the state as
        ' it is.
        If pnl_ProgressBarMegsem.Visible Then cmd_ProgressBarMegsem.Enabled = True
    End Sub

    Private Sub tsp_ProgressBar_Click(sender As Object, e As EventArgs) Handles tsp_ProgressBar.Click
        ' The Maximum > 0 guard avoids a division by zero when no progress range is set. Int
        ' truncates the percentage: Value 37 of Maximum 120 gives 30.83, shown as "37 / 120
        ' (30%)".
        If tsp_ProgressBar.Maximum > 0 Then pt.BuborekTipp(StatusStrip1, tsp_ProgressBar.Value & " / " & tsp_ProgressBar.Maximum & " (" & Int(tsp_ProgressBar.Value / tsp_ProgressBar.Maximum * 100) & "%)", pt_dic.x("Dolgozom..."), ToolTipIcon.Info)
    End Sub

    Private Sub tsl_CegNeve_Click(sender As Object, e As EventArgs) Handles tsl_CegNeve.Click
        ' The company-name label opens the user data item only after login; before that a click
        ' does nothing.
        If lBelepve Then FelhasználóAdataiToolStripMenuItem.PerformClick()
    End Sub

    Private Sub tsl_Nyelv_Click(sender As Object, e As EventArgs) Handles tsl_Nyelv.Click
        Dim f As New frm_x_NyelvValasztas
        ' A new language chooser is created on each click and anchored to the tsl_Nyelv status
        ' label.
        pt.ShowForm(f, f.ToolTip1, Me, tsl_Nyelv, True, False)
    End Sub

    ''' <summary>
    ''' Hálózati hiba panel: kattintásra újra kapcsolódik az adatbázishoz, sikeres kapcsolat után eltűnik.
    ''' </summary>
    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        Try
            ' The busy state is switched on before the reconnect attempt. The Finally switches it
            ' off whether Open succeeds or throws.
            pt.Dolgozom(Me, True)
            ' Open is called only when the connection is not open already. If it is open, the
            ' click simply hides the error panel.
            If pt.SQL.PGcon.State <> ConnectionState.Open Then pt.SQL.PGcon.Open()
            ' Reached only when Open did not throw. After a failed attempt the panel stays visible
            ' and can be clicked again.
            pnl_HalozatiHiba.Visible = False
        Catch ex As Exception
            pt.HibaUz("Az adatbázis szerverhez nem sikerült újra kapcsolódni.", ex, False, True, False, "")
        Finally
            pt.Dolgozom(Me, False)
        End Try
    End Sub

    Private Sub cmd_mostai_Click(sender As Object, e As EventArgs) Handles cmd_mostai.Click
        ' The marketing bubble is hidden before the browser window opens, as on any menu use.
        pnl_MostAiMarketing.Visible = False
        Dim f As New frm_x_webview2
        pt.ShowForm(f, ToolTip1, Me, cmd_mostai, False, True)
    End Sub

    ''' <summary>
    ''' Mobil vonalkódolvasó: a telefonos alkalmazás TCP-n, soronként küldi a beolvasott kódokat
    ''' (port: MostVonalkodolvasoMobil_Port beállítás, alapértelmezetten 8123); minden kód az aktív
    ''' ablak aktív mezőjébe íródik Enterrel, mintha kézi vonalkódolvasó olvasta volna be.
    ''' </summary>
    Private Sub bgw_MobilVonalkodolvaso_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgw_MobilVonalkodolvaso.DoWork
        ' The port comes from the stored setting, with 8123 when none is stored; pt.Sval turns the
        ' stored value into a number.
        Dim nPort As Integer = pt.Sval(pt.RegRead("MostVonalkodolvasoMobil_Port", 8123))
        ' IPAddress.Any accepts connections on every local network interface, so the phone can
        ' reach the PC through whichever address it uses.
        Dim oFigyelo As New Net.Sockets.TcpListener(Net.IPAddress.Any, nPort)
        Try
            ' Start throws when the port is already taken. The Catch then reports the message in
            ' the status tooltip and the worker ends.
            oFigyelo.Start()
            ' DoWork runs on a worker thread, so the status label is changed only through
            ' BeginInvoke. BeginInvoke queues the change on the UI thread without waiting. The
            ' tooltip shows the address and port the phone must connect to.
            BeginInvoke(Sub() tsl_MostVonalkodolvasoMobil.ToolTipText = cMyIp & ":" & nPort)
            ' lOnClosing is checked only between connections, because AcceptTcpClient blocks until
            ' the next phone connects.
            Do Until lOnClosing
                ' One phone connection is served at a time, and further connections wait in the
                ' listener's queue until this one ends. Using disposes the client and the reader
                ' when the stream ends or an exception leaves the block.
                Using oKliens As Net.Sockets.TcpClient = oFigyelo.AcceptTcpClient(), oOlvaso As New IO.StreamReader(oKliens.GetStream(), System.Text.Encoding.UTF8)
                    ' ReadLine returns Nothing when the phone closes the connection, which ends
                    ' the inner loop and frees the listener for the next client.
                    Dim cSor As String = oOlvaso.ReadLine()
                    Do Until IsNothing(cSor)
                        ' Whitespace is trimmed and blank lines send nothing. Typing goes through
                        ' a synchronous Invoke, so codes are typed in arrival order and the next
                        ' line is read only after the previous keystrokes were sent. The regex
                        ' puts each SendKeys special character in braces so it is typed literally:
                        ' "AB+12(3)" is sent as "AB{+}12{(}3{)}{ENTER}".
                        Dim cKod As String = cSor.Trim()
                        ' Aktív ablak nélkül (Monón ablakkezelő hiányában) nincs hová írni: a célt vesztett billentyűk a kilépést megakasztanák.
                        If cKod <> "" Then Invoke(Sub() If Not IsNothing(Form.ActiveForm) Then SendKeys.SendWait(System.Text.RegularExpressions.Regex.Replace(cKod, "[+^%~(){}\[\]]", "{$0}") & "{ENTER}"))
                        ' Reads the next code from the same connection; the loop ends when the
                        ' connection closes.
                        cSor = oOlvaso.ReadLine()
                    Loop
                End Using
            Loop
        Catch ex As Exception
            ' An exception raised while the form is closing is not reported. Any other one is
            ' shown in the status tooltip via BeginInvoke, since this still runs on the worker
            ' thread. After a Catch the worker ends and no longer listens.
            If Not lOnClosing Then BeginInvoke(Sub() tsl_MostVonalkodolvasoMobil.ToolTipText = pt_dic.x("Mobil vonalkódolvasó hiba") & ": " & ex.Message)
        Finally
            ' Stop runs on every exit path and releases the port for the next start.
            oFigyelo.Stop()
        End Try
    End Sub

    ''' <summary>
    ''' Kattintásra frissíti és lenyitja az értesítések listáját.
    ''' </summary>
    Private Sub cmd_Ertesitesek_ButtonClick(sender As Object, e As EventArgs) Handles cmd_Ertesitesek.ButtonClick
        ' Feltoltes(True) refills the notification list before the dropdown opens, so the list is
        ' current on every click.
        pt_ertesitesek.Feltoltes(True)
        cmd_Ertesitesek.ShowDropDown()
    End Sub

    Private Sub BeállításToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles BeállításToolStripMenuItem1.Click
        Dim f As New frm_Main_ErtesitesekBeallitasa
        ' The notification list is refilled only when the settings dialog returns OK; a cancelled
        ' dialog leaves the list as it was.
        If pt.ShowForm(f, ToolTip1, Me, sender, True, False) = DialogResult.OK Then pt_ertesitesek.Feltoltes(True)
    End Sub

#End Region

#Region "Számlázás, bejövő számlák, vételi jegy"

    ''' <summary>
    ''' Új bizonylat: tömb választás (vagy a félbehagyott bizonylat folytatása), majd a bizonylat
    ''' rögzítő ablak. Ha az adott típusú bizonylat már nyitva van, azt hozza előre.
    ''' </summary>
    Private Sub UjBizonylatToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÚjSzámlaKészítéseToolStripMenuItem.Click, ÚjDíjbekérőKészítéseToolStripMenuItem.Click, ÚjSzállítólevélToolStripMenuItem.Click, ÚjÁrajánlatToolStripMenuItem.Click, ÚjBejövőRendelésToolStripMenuItem.Click, ÚjKimenőRendelésKészítéseToolStripMenuItem.Click
        ' Only the six handled menu items can arrive here, and PerformClick from toolbar buttons
        ' passes the menu item too, so sender is used directly as a menu item.
        Dim mi As ToolStripMenuItem = sender
        Dim nBiztip As Integer
        ' Select Case True tests each case by reference, in order, and the first matching item
        ' decides the document type.
        Select Case True
            Case mi Is ÚjDíjbekérőKészítéseToolStripMenuItem : nBiztip = pt.Biztip.Dijbekero
            Case mi Is ÚjSzállítólevélToolStripMenuItem : nBiztip = pt.Biztip.Szallito
            Case mi Is ÚjÁrajánlatToolStripMenuItem : nBiztip = pt.Biztip.Arajanlat
            Case mi Is ÚjBejövőRendelésToolStripMenuItem : nBiztip = pt.Biztip.BejovoRendeles
            Case mi Is ÚjKimenőRendelésKészítéseToolStripMenuItem : nBiztip = pt.Biztip.KimenoRendeles
            ' The invoice item has no case of its own and lands here, as would any sender not
            ' listed above.
            Case Else : nBiztip = pt.Biztip.Szamla
        End Select
        Dim nTombId As Integer = 0, nFejId As Integer = 0
        ' Both ids start at 0 and are handed to the chooser. The window opens only when the
        ' chooser returns True and the block id is positive, so a cancelled choice opens nothing.
        If Not pt.BizonylatTombValaszto(nBiztip, mi, nTombId, nFejId) OrElse nTombId <= 0 Then Exit Sub
        Dim f As New frm_M_UjBizonylatRogzitese
        f.nPt_t_bizonylat_tombok_id = nTombId
        f.nPt_m_bizonylat_fej_id = nFejId
        ' The block id and header id are set on the new-document window before ShowForm, together
        ' with the menu item that started it.
        pt.ShowForm(f, f.ToolTip1, Me, mi, False, True)
    End Sub

    ''' <summary>
    ''' Saját Click kezelős eszköztár gombok: a menüpontjukat indítják.
    ''' </summary>
    Private Sub EszkoztarGomb_Click(sender As Object, e As EventArgs) Handles cmd_ÚjSzámlaKészítéseToolStripMenuItem.Click, cmd_ÚjÁrajánlatToolStripMenuItem.Click, cmd_TételekÉsSzolgáltatásokToolStripMenuItem.Click, cmd_EUAdószámEllenőrzése.Click, cmd_BizonylatMűveletekToolStripMenuItem.ButtonClick
        ' sender is the toolbar button itself, and its name is mapped to its menu item by
        ' EszkoztarGomb2Menupont. For the split button only ButtonClick is handled, so opening its
        ' arrow dropdown does not start the menu item.
        EszkoztarGomb2Menupont(sender)
    End Sub

    Private Sub BizonylatMűveletekToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BizonylatMűveletekToolStripMenuItem.Click
        Dim f As New frm_M_BizonylatMuveletek
        pt.ShowForm(f, f.ToolTip1, Me, sender, False, True)
    End Sub

    ''' <summary>
    ''' Bizonylat műveletek a menüpont bizonylattípusára szűrve.
    ''' </summary>
    Private Sub BizonylatokMegtekinteseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÁrajánlatokMegtekintéseToolStripMenuItem.Click, DíjbekérőkMegtekintéseToolStripMenuItem.Click, SzállítólevelekMegtekintéseToolStripMenuItem.Click, BejövőRendelésekMegtekintéseToolStripMenuItem.Click, KimenőRendelésekMegtekitéseToolStripMenuItem.Click, SzámlákMegtekintéseToolStripMenuItem.Click
        ' As in UjBizonylatToolStripMenuItem_Click, the first reference match wins. The invoices
        ' item has no case of its own and gets the invoice type by default.
        Dim nBiztip As Integer
        Select Case True
            Case sender Is ÁrajánlatokMegtekintéseToolStripMenuItem : nBiztip = pt.Biztip.Arajanlat
            Case sender Is DíjbekérőkMegtekintéseToolStripMenuItem : nBiztip = pt.Biztip.Dijbekero
            Case sender Is SzállítólevelekMegtekintéseToolStripMenuItem : nBiztip = pt.Biztip.Szallito
            Case sender Is BejövőRendelésekMegtekintéseToolStripMenuItem : nBiztip = pt.Biztip.BejovoRendeles
            Case sender Is KimenőRendelésekMegtekitéseToolStripMenuItem : nBiztip = pt.Biztip.KimenoRendeles
            Case Else : nBiztip = pt.Biztip.Szamla
        End Select
        ' The clicked menu item is passed on unchanged, so it reaches ShowForm as the originating
        ' item.
        BizonylatMuveletekTipussal(sender, nBiztip)
    End Sub

    ''' <summary>
    ''' Bizonylat műveletek ablak a megadott bizonylattípussal; a Szuro a betöltés (Shown) után állítja
    ''' be a további szűrőket.
    ''' </summary>
    Private Sub BizonylatMuveletekTipussal(oMenu As Object, nBiztip As Integer, Optional Szuro As Action(Of frm_M_BizonylatMuveletek) = Nothing)
        ' A new window is made on every call, so filters applied by one caller never carry over to
        ' another window.
        Dim f As New frm_M_BizonylatMuveletek
        ' The document type is assigned through the type name, before ShowForm is called.
        frm_M_BizonylatMuveletek.nBizonylatMűveletek_MegjelenitendoBiztipId = nBiztip
        ' The filter callback is attached to Shown before ShowForm, so it runs once the window is
        ' displayed with its default filters. The lambda captures this f. Without a callback no
        ' handler is attached and the window keeps its defaults.
        If Not IsNothing(Szuro) Then AddHandler f.Shown, Sub() Szuro(f)
        pt.ShowForm(f, f.ToolTip1, Me, oMenu, False, True)
    End Sub

    ''' <summary>
    ''' Értesítés: lejárt fizetési határidejű, ki nem egyenlített kimenő számlák (mint a Bizonylat
    ''' műveletek "Lejárt kifizetetlenek" linkje).
    ''' </summary>
    Private Sub BefizetetlenKimenőSzámlákToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BefizetetlenKimenőSzámlákToolStripMenuItem.Click
        ' A jogosultságot a főmenü Számlák megtekintése pontja adja (az értesítés nincs a főmenüben).
        BizonylatMuveletekTipussal(SzámlákMegtekintéseToolStripMenuItem, pt.Biztip.Szamla, Sub(f)
                                                                 ' lLoaded is cleared before the filters change and
                                                                 ' set again afterwards. The grid is then filled
                                                                 ' once, explicitly, with FillGrid(False).
                                                                 f.lLoaded = False
                                                                 ' The range runs from six months back to yesterday.
                                                                 ' With the date field set to the payment due date
                                                                 ' below, this selects invoices whose due date has
                                                                 ' already passed.
                                                                 f.Usr_DatumTolIg1.dtp_UsrTol.Value = DateAdd(DateInterval.Month, -6, Now)
                                                                 f.Usr_DatumTolIg1.dtp_UsrIg.Value = DateAdd(DateInterval.Day, -1, Now)
                                                                 ' The index found in cmb_DatumMezoAlapjan_HUN is
                                                                 ' applied to cmb_DatumMezoAlapjan, so the two lists
                                                                 ' must hold their items in the same order. If the
                                                                 ' text is absent, FindStringExact gives -1 and no
                                                                 ' date field is selected.
                                                                 f.cmb_DatumMezoAlapjan.SelectedIndex = f.cmb_DatumMezoAlapjan_HUN.FindStringExact("Fizetési határidő")
                                                                 ' These are fixed item positions in the
                                                                 ' payment-state and payment-method lists. Reordering
                                                                 ' the items in those lists changes what this
                                                                 ' notification filters on.
                                                                 f.cmb_KifizetesAllapota.SelectedIndex = 1
                                                                 f.cmb_FizetesiMod.SelectedIndex = 0
                                                                 f.lLoaded = True
                                                                 f.FillGrid(False)
                                                             End Sub)
    End Sub

    ''' <summary>
    ''' Csoportos számlák: a számlák a csoportos számlákra szűrve, ahonnan a kijelöltek nyomtathatók.
    ''' </summary>
    Private Sub CsoportosSzámlákNyomtatásaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CsoportosSzámlákNyomtatásaToolStripMenuItem.Click
        ' Only the group-invoice filter is changed, to item 1, after the window is shown; the
        ' other filters keep their defaults.
        BizonylatMuveletekTipussal(sender, pt.Biztip.Szamla, Sub(f) f.cmb_CsoportosSzamla.SelectedIndex = 1)
    End Sub

    ''' <summary>
    ''' Bizonylat láncok: melyik bizonylat melyik bizonylat tételeiből készült (a tételek forrás
    ''' tétel hivatkozása alapján); a kiválasztott bizonylat nyomtatható.
    ''' </summary>
    Private Sub BuzonylatLáncokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BuzonylatLáncokToolStripMenuItem.Click
        ' The item table is joined to itself through the source-item reference, so only items
        ' copied from another item appear. DISTINCT folds many items of the same document pair
        ' into one row, but a document built from two source documents gives two rows. Headers
        ' flagged tmp are excluded, and the newest documents come first.
        Dim cSQL As String = "SELECT DISTINCT f.[Bizonylattípus megnevezése] AS [Bizonylat típusa],f.[Bizonylat sorszám],f.[Kelt],f.[Ügyfél neve]," &
            "ff.[Bizonylattípus megnevezése] AS [Forrás bizonylat típusa],ff.[Bizonylat sorszám] AS [Forrás bizonylat sorszám],ff.[Kelt] AS [Forrás bizonylat kelte],f.[id] " &
            "FROM pt_m_bizonylat_tetel t INNER JOIN pt_m_bizonylat_tetel ft ON ft.[id]=t.[Forrás pt_m_bizonylat_tetel_id] " &
            "INNER JOIN pt_v_m_bizonylat_fej f ON f.[id]=t.[pt_m_bizonylat_fej_id] INNER JOIN pt_v_m_bizonylat_fej ff ON ff.[id]=ft.[pt_m_bizonylat_fej_id] " &
            "WHERE f.[tmp]=FALSE ORDER BY f.[Kelt] DESC,f.[id] DESC"
        ' The last column, f.[id], identifies the chained document. The callback prints the
        ' document whose id it receives, using a freshly created default parameter set.
        pt.SqlMutat(cSQL, pt.R(BuzonylatLáncokToolStripMenuItem.Text), True, False, "", "", Sub(nId) bizonylat_nyomtatas.EgyBizonylatNyomtatasa(nId, New bizonylat_nyomtatas.NyomtatasParameterei, "", True, False, False, False, False, False))
    End Sub

    Private Sub ÁrfolyamLekérdezésToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÁrfolyamLekérdezésToolStripMenuItem.Click
        Dim dDatum As Date = Today ' ByRef paraméter: a Today-be visszaírva a rendszerdátumot állítaná
        pt.ArfolyamLekerdezese("EUR", dDatum, True)
    End Sub

    ''' <summary>
    ''' Értesítés: az elektronikus számlázás egyenlege (darab), feltöltés a webes rendeléssel.
    ''' </summary>
    Private Sub ElektronikusSzámlaEgyenlegToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ElektronikusSzámlaEgyenlegToolStripMenuItem.Click
        Try
            ' The busy state covers only the remote balance query.
            pt.Dolgozom(Me, True)
            Dim objEsz As New hu.zaldavik.eszamla2.zaldavik_eszamla
            ' Only the first eight characters of the company's tax number are sent:
            ' "12345678-2-41" becomes "12345678".
            Dim nEgyenleg As Integer = objEsz.EgyenlegLekerdezes(pt.SLeft(pt.drPt_t_cegadatok.Item("Adószám"), 8))
            ' The busy state ends before the question is shown, so no wait cursor is shown while
            ' the user answers. The Catch switches it off as well, because an exception before
            ' this point skips it.
            pt.Dolgozom(Me, False)
            If pt_MsgBox.MsgBox(pt_dic.x("E-számla egyenleg") & ": " & nEgyenleg & " " & pt_dic.x("darab") & vbCrLf & vbCrLf & pt_dic.x("Egyenleg feltöltése most?"), MsgBoxStyle.YesNo + MsgBoxStyle.Question, pt.R(ElektronikusSzámlaEgyenlegToolStripMenuItem.Tag)) = vbYes Then
                ' Yes starts the web order for topping up the balance; No just closes the message.
                pt.WebesRendelesInditasa()
            End If
        Catch ex As Exception
            pt.Dolgozom(Me, False)
            pt.HibaUz("Az e-számla egyenleg lekérdezése nem sikerült.", ex, False, True, False, "")
        End Try
    End Sub

    ''' <summary>
    ''' Bizonylatok készítése fájlból: a menüpont a beolvasás módjait kínálja; a legutóbbi beolvasási
    ''' mappát a Fájl és Könyvtár pontok súgója mutatja.
    ''' </summary>
    Private Sub BizonylatokKészítéseFájlbólToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BizonylatokKészítéseFájlbólToolStripMenuItem.Click
        Dim cMappa As String = pt.RegRead("BIZONYLAT_IMPORT_MAPPA", "")
        ' With no stored folder the tooltip stays empty instead of showing a bare label. Both
        ' submenu items show the same text.
        FájlToolStripMenuItem1.ToolTipText = IIf(cMappa = "", "", pt_dic.x("Legutóbbi mappa") & ": " & cMappa)
        KönyvtárToolStripMenuItem.ToolTipText = FájlToolStripMenuItem1.ToolTipText
    End Sub

    Private Sub FájlToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles FájlToolStripMenuItem1.Click
        ' The file mode passes only the title; the folder mode below adds the chosen folder as a
        ' second argument.
        pt_bizonylatok_keszitese_filebokbol.Start(BizonylatokKészítéseFájlbólToolStripMenuItem.Text & " - " & FájlToolStripMenuItem1.Text)
    End Sub

    ''' <summary>
    ''' A kiválasztott könyvtár minden fájljából bizonylat készül.
    ''' </summary>
    Private Sub KönyvtárToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KönyvtárToolStripMenuItem.Click
        Dim fbd As New FolderBrowserDialog
        fbd.Description = pt.R(BizonylatokKészítéseFájlbólToolStripMenuItem.Text)
        ' The dialog opens in the last confirmed folder, or in its own default when none is
        ' stored.
        fbd.SelectedPath = pt.RegRead("BIZONYLAT_IMPORT_MAPPA", "")
        If fbd.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' GetFiles counts the files directly in the folder, not those in subfolders. The user sees
        ' this count and must answer Yes before anything is created.
        If pt_MsgBox.MsgBox(pt.K(BizonylatokKészítéseFájlbólToolStripMenuItem.Text) & vbCrLf & fbd.SelectedPath & vbCrLf & pt_dic.x("Fájlok száma") & ": " & IO.Directory.GetFiles(fbd.SelectedPath).Length, MsgBoxStyle.YesNo + MsgBoxStyle.Question, pt.R(KönyvtárToolStripMenuItem.Text)) <> vbYes Then Exit Sub
        ' The folder is remembered only after confirmation, so a cancel at either question keeps
        ' the previous folder.
        pt.RegWrite("BIZONYLAT_IMPORT_MAPPA", fbd.SelectedPath)
        pt_bizonylatok_keszitese_filebokbol.Start(BizonylatokKészítéseFájlbólToolStripMenuItem.Text & " - " & KönyvtárToolStripMenuItem.Text, fbd.SelectedPath)
    End Sub

    ''' <summary>
    ''' E-mailben érkező bizonylat fájlok: a robot ablak, ahol a postafiók beállítható és az e-mail
    ''' feldolgozás azonnal vagy ütemezve futtatható.
    ''' </summary>
    Private Sub EmailToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EmailToolStripMenuItem.Click
        Dim f As New frm_Robot
        pt.ShowForm(f, f.ToolTip1, Me, sender, False, True)
    End Sub

    Private Sub ÚjBejövőSzámlaRögzítéseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÚjBejövőSzámlaRögzítéseToolStripMenuItem.Click
        Dim f As New frm_B_BejoSzamlaRogzitese
        pt.ShowForm(f, f.ToolTip1, Me, sender, True, True)
    End Sub

    Private Sub BejövőSzámlákKezeléseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BejövőSzámlákKezeléseToolStripMenuItem.Click
        Dim f As New frm_B_BejoSzamlaKezelese
        pt.ShowForm(f, f.ToolTip1, Me, sender, False, True)
    End Sub

    ''' <summary>
    ''' Értesítés: lejárt, kifizetetlen bejövő számlák (mint a bejövő számlák kezelése "Lejárt
    ''' kifizetetlenek" linkje).
    ''' </summary>
    Private Sub KifizetetlenBejövőSzámlákToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KifizetetlenBejövőSzámlákToolStripMenuItem.Click
        Dim f As New frm_B_BejoSzamlaKezelese
        ' Attached before ShowForm, so the filters are set after the window is shown with its
        ' defaults.
        AddHandler f.Shown, Sub()
                                f.lLoaded = False
                                ' Item 3 of the date-field list and item 1 of the payment-state
                                ' list are fixed positions; reordering those items changes this
                                ' filter.
                                f.cmb_DatumMezoAlapjan.SelectedIndex = 3
                                f.cmb_KifizetesAllapota.SelectedIndex = 1
                                ' The range runs from three months back to yesterday. The
                                ' outgoing-invoice notification uses six months instead.
                                f.Usr_DatumTolIg.dtp_UsrIg.Value = Now.AddDays(-1)
                                f.Usr_DatumTolIg.dtp_UsrTol.Value = Now.AddMonths(-3)
                                f.lLoaded = True
                                ' One explicit FillGrid after lLoaded is set back to True loads
                                ' the grid with all four filters in place.
                                f.FillGrid()
                            End Sub
        pt.ShowForm(f, f.ToolTip1, Me, BejövőSzámlákKezeléseToolStripMenuItem, False, True) ' a jogosultságot a főmenü pontja adja
    End Sub

    Private Sub ÚjVételiJegyRögzítéseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÚjVételiJegyRögzítéseToolStripMenuItem.Click
        Dim f As New frm_VJ_UjVeteliJegyRogzitese
        pt.ShowForm(f, f.ToolTip1, Me, sender, False, True)
    End Sub

    Private Sub VételiJegyekMegtekintéseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VételiJegyekMegtekintéseToolStripMenuItem.Click
        Dim f As New frm_VJ_VeteliJegyBongeszese
        pt.ShowForm(f, f.ToolTip1, Me, sender, False, True)
    End Sub

    Private Sub VáltozóTételekToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VáltozóTételekToolStripMenuItem.Click
        Dim f As New frm_cssz_Valtozotetelek
        pt.ShowForm(f, f.ToolTip1, Me, sender, False, True)
    End Sub

#End Region

#Region "Törzsadatok"

    ''' <summary>
    ''' Egy törzskarbantartó mező. Minden mező új elemből indul, így nem örökli az előző mező
    ''' beállításait; a legördülő lista az SQL első oszlopát mutatja, a második (id) a cComboIdCel mezőbe kerül.
    ''' </summary>
    Private Function TorzsMezo(cText As String, Optional nKontroll As Integer = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett, Optional cTooltip As String = "", Optional lKotelezo As Boolean = False,
                               Optional lEgyediErtek As Boolean = False, Optional nMaxHossz As Integer = 0, Optional cComboSql As String = "", Optional cComboIdCel As String = "", Optional nTizedes As Integer = 0) As frm_t_Torzskarbantarto.FormInputElem
        Dim m As New frm_t_Torzskarbantarto.FormInputElem
        ' The optional arguments map one to one onto the element's properties. nMaxHossz 0, the
        ' default, is copied as it is.
        m.cText = cText : m.cKontroll = nKontroll : m.cTooltip = cTooltip : m.lKotelezo = lKotelezo : m.lEgyediErtek = lEgyediErtek : m.nTextBox_Maxlength = nMaxHossz
        ' Combo settings are applied only when an id target column is given; a query without a
        ' target is ignored. DropDownList limits input to listed values. With a searchable combo
        ' and an empty query, as in the assembly lists, the query is simply set to "".
        If cComboIdCel <> "" Then m.cComboBox_SqlCommand = cComboSql : m.cComboBox_SqlIdCel = cComboIdCel : m.cComboBox_ComboBoxStyle = ComboBoxStyle.DropDownList
        ' Every searchable combo field gets the name-based search type; no other search type can
        ' be chosen through this function.
        If nKontroll = frm_t_Torzskarbantarto.kontroll_ComboboxKereso Then m.cComboboxKeresovelTipus = frm_t_Torzskarbantarto.comboboxKerehetoTipus_nevAlapu_2
        ' Numeric fields get an upper limit of 99999999 and nTizedes decimals. The default is 0,
        ' so money amounts must pass 2 explicitly and the assembly quantity passes 4.
        If nKontroll = frm_t_Torzskarbantarto.kontroll_NumericUpDown Then m.nNumericUpDown_Max = 99999999 : m.nNumericUpDown_DecimalPlaces = nTizedes
        Return m
    End Function

    ''' <summary>
    ''' A törzskarbantartó összerakása (a mezők után az id) és megnyitása a menüpont jogosultságaival.
    ''' </summary>
    Private Sub TorzsMutat(cLeiras As String, cTabla As String, oMenu As Object, ParamArray aMezok() As frm_t_Torzskarbantarto.FormInputElem)
        Dim f As New frm_t_Torzskarbantarto
        f.Usr_lbl_leiras.Szoveg = cLeiras
        ' UBound of an empty ParamArray is -1, so with no fields the loop does not run and only
        ' the id element is added.
        For i As Integer = 0 To UBound(aMezok)
            ' Fields are added in argument order, which is their order in the editor.
            f.AddFormInputElem(aMezok(i))
        Next
        ' The id element always goes in last, after every caller-supplied field.
        f.AddFormInputElem(New frm_t_Torzskarbantarto.FormInputElem With {.cText = "id"})   ' az id mezőnek nincs beviteli vezérlője
        ' The table name is set after the fields, just before the window is shown with the
        ' caller's menu item.
        f.cSqlTableName = cTabla
        pt.ShowForm(f, f.ToolTip1, Me, oMenu, False, True)
    End Sub

    Private Sub TételekÉsSzolgáltatásokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TételekÉsSzolgáltatásokToolStripMenuItem.Click
        ' The same item editor is opened with False here; the toolbar button reaches this handler
        ' through its own Click handler.
        TetelekEsSzolgaltatasokTorzs(False)
    End Sub

    Private Sub TételÉsSzolgáltatásCsoportokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TételÉsSzolgáltatásCsoportokToolStripMenuItem.Click
        ' TorzsMezo's positional arguments are label, control kind (empty means the default),
        ' tooltip, required, unique and maximum length. Here the group name is required, unique
        ' and at most 100 characters; the other two fields are optional.
        TorzsMutat("Tétel és szolgáltatás csoportok karbantartása. A tételtörzsben minden tétel egy csoportba tartozik.", "pt_t_tetel_csoport", sender,
                   TorzsMezo("Tétel csoport", , "Például: alkatrészek, munkadíjak, stb.", True, True, 100),
                   TorzsMezo("Rendezési sorrend", frm_t_Torzskarbantarto.kontroll_NumericUpDown, "Listákban ilyen sorrendben követik egymást a csoportok."),
                   TorzsMezo("Aktív", frm_t_Torzskarbantarto.kontroll_CheckBox, "Új tételhez csak aktív csoport választható."))
    End Sub

    Private Sub GyártmányToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GyártmányToolStripMenuItem.Click
        ' The single make field is required, unique and at most 100 characters.
        TorzsMutat("Gyártmányok (márkák) karbantartása a tételtörzshöz.", "pt_t_tetel_gyartmany", sender,
                   TorzsMezo("Gyártmány", , "A termék gyártója vagy márkaneve.", True, True, 100))
    End Sub

    Private Sub ÁFAKulcsokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÁFAKulcsokToolStripMenuItem.Click
        Dim mNev As frm_t_Torzskarbantarto.FormInputElem = TorzsMezo("ÁFA neve", , "A bizonylatokon ez a megnevezés jelenik meg, például: 27%, AAM, TAM, EU.", True, True, 20)
        ' lNyelvekEngedve is set only on the VAT name field; the other VAT fields keep the
        ' default.
        mNev.lNyelvekEngedve = True
        ' The NAV reason combo shows type, value and meaning joined with SQL's || operator and
        ' stores the chosen id in pt_x_navosz30_vatrate0_case_id. Its required flag is False, so
        ' the editor itself does not force it for 0% rates.
        TorzsMutat("ÁFA kulcsok karbantartása. 0%-os kulcsnál a NAV Online Számla adatszolgáltatáshoz a mentesség okát is meg kell adni.", "pt_v_t_afakulcs", sender, mNev,
                   TorzsMezo("ÁFA kulcs", frm_t_Torzskarbantarto.kontroll_NumericUpDown, "Az adó mértéke százalékban.", True),
                   TorzsMezo("NAV OSZ30 ÁFA mentesség oka jelentés", frm_t_Torzskarbantarto.kontroll_Combobox, "NAV Online Számla: az adómentesség, a fordított adózás vagy az áthárított adó esete 0%-os kulcsnál.", False, False, 0,
                             "SELECT [Típus] || ' ' || [Érték] || ' - ' || [Jelentés],[id] FROM pt_x_navosz30_vatrate0_case ORDER BY [id]", "pt_x_navosz30_vatrate0_case_id"),
                   TorzsMezo("Megjegyzés", , "", False, False, 250),
                   TorzsMezo("Alapértelmezett", frm_t_Torzskarbantarto.kontroll_CheckBox, "Új tétel felvitelekor ez a kulcs lesz kiválasztva."),
                   TorzsMezo("Aktív", frm_t_Torzskarbantarto.kontroll_CheckBox, "Csak aktív ÁFA kulcs választható."))
    End Sub

    ''' <summary>
    ''' Bizonylat tömbök: a már használt tömb módosítása új (eid szerint összetartozó) sort hoz létre,
    ''' a régi Módosítva jelzést kap, így a kiállított bizonylatok nyomtatási beállításai megmaradnak.
    ''' </summary>
    Private Sub BizonylatTömbökToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BizonylatTömbökToolStripMenuItem.Click
        ' The type combo lists the document types ordered by id and stores the chosen id in
        ' pt_x_bizonylattipus_id.
        Dim mTipus As frm_t_Torzskarbantarto.FormInputElem = TorzsMezo("Bizonylattípus megnevezése", frm_t_Torzskarbantarto.kontroll_Combobox, "Milyen bizonylatok készülnek ebben a tömbben.", True, False, 0,
                                                                       "SELECT [Bizonylattípus megnevezése],[id] FROM pt_x_bizonylattipus ORDER BY [id]", "pt_x_bizonylattipus_id")
        ' Set only on the type field.
        mTipus.lModositasEsetenUjRekordotHozzonletre = True
        Dim mPenznem As frm_t_Torzskarbantarto.FormInputElem = TorzsMezo("Pénznem", , "A tömb bizonylatainak pénzneme, például: HUF, EUR.", True, False, 3)
        ' The currency code is limited to 3 characters and upper-cased as typed, so "eur" is
        ' stored as "EUR".
        mPenznem.nTextBox_CharacterCasing = CharacterCasing.Upper
        Dim mElso As frm_t_Torzskarbantarto.FormInputElem = TorzsMezo("Első bizonylat sorszáma", frm_t_Torzskarbantarto.kontroll_NumericUpDown, "Az első bizonylat sorszáma, a továbbiak eggyel nőnek.", True)
        ' Numbering starts at 1 both as the minimum and as the default of a new row.
        mElso.nNumericUpDown_Min = 1 : mElso.nNumericUpDown_DefaultValue = 1
        Dim mPeldany As frm_t_Torzskarbantarto.FormInputElem = TorzsMezo("Nyomtatandó példányok száma", frm_t_Torzskarbantarto.kontroll_NumericUpDown, "", True)
        ' Copies range from 1 to 10, with 2 for a new row.
        mPeldany.nNumericUpDown_Min = 1 : mPeldany.nNumericUpDown_Max = 10 : mPeldany.nNumericUpDown_DefaultValue = 2
        Dim mNyomtato1 As frm_t_Torzskarbantarto.FormInputElem = TorzsMezo("Első példányt nyomtatása ezen a nyomtatón", frm_t_Torzskarbantarto.kontroll_Combobox, "Üresen a Windows alapértelmezett nyomtatója.")
        ' Both printer fields list printers instead of running an SQL query; empty means the
        ' system default printer, as the tooltip says.
        mNyomtato1.lComboBox_NyomtatoLista = True
        Dim mNyomtato2 As frm_t_Torzskarbantarto.FormInputElem = TorzsMezo("További példányok nyomtatása ezen a nyomtatón", frm_t_Torzskarbantarto.kontroll_Combobox, "Üresen a Windows alapértelmezett nyomtatója.")
        mNyomtato2.lComboBox_NyomtatoLista = True
        Dim mEgyeb As frm_t_Torzskarbantarto.FormInputElem = TorzsMezo("Bizonylatkibocsátó adata alatt kinyomtatandó egyéb szöveg")
        ' Multi-line input for the text printed under the issuer's data.
        mEgyeb.lTextBox_MultiLine = True
        Dim mZaro As frm_t_Torzskarbantarto.FormInputElem = TorzsMezo("Állandó bizonylatzáró szöveg", , "Minden bizonylat végére nyomtatódik.")
        mZaro.lTextBox_MultiLine = True
        ' Fields appear in the editor in exactly the order listed here, with the prepared elements
        ' in their places.
        TorzsMutat("Bizonylat tömbök karbantartása. Minden bizonylat egy tömbbe kerül, a tömb adja a sorszámát, pénznemét és nyomtatási beállításait.", "pt_v_t_bizonylat_tombok", sender, mTipus,
                   TorzsMezo("Tömb elnevezése", , "Például: Számla HUF, Árajánlat EUR.", True, False, 100), mPenznem, mElso,
                   TorzsMezo("Sorszám előtti egyéb karakterek", , "Például: SZ-, így a sorszám SZ-000001.", False, False, 10),
                   TorzsMezo("Évszám megjelenítése a bizonylat sorszáma előtt", frm_t_Torzskarbantarto.kontroll_CheckBox),
                   TorzsMezo("Bizonylat sorszáma minden évben egyesről induljon", frm_t_Torzskarbantarto.kontroll_CheckBox),
                   TorzsMezo("Papírméret", frm_t_Torzskarbantarto.kontroll_Combobox, "", False, False, 0, "SELECT [Papírméret],[id] FROM pt_x_bizonylat_papirmeret ORDER BY [id]", "pt_x_bizonylat_papirmeret_id"),
                   mPeldany, mNyomtato1, mNyomtato2,
                   TorzsMezo("Első példányt emailben küldje az ügyfélnek", frm_t_Torzskarbantarto.kontroll_CheckBox),
                   TorzsMezo("Példányok megkülönböztetése", frm_t_Torzskarbantarto.kontroll_CheckBox, "Eredeti és másolat példányok jelölése."), mEgyeb, mZaro,
                   TorzsMezo("Aláírásra és bélyegzésre legyen hely", frm_t_Torzskarbantarto.kontroll_CheckBox),
                   TorzsMezo("Cikkszám feltüntetése a bizonylaton", frm_t_Torzskarbantarto.kontroll_CheckBox),
                   TorzsMezo("VTSZ-SZJ-TESZOR besorolási szám feltüntetése a bizonylaton", frm_t_Torzskarbantarto.kontroll_CheckBox),
                   TorzsMezo("Sorszám nyomtatása vonalkódban", frm_t_Torzskarbantarto.kontroll_CheckBox),
                   TorzsMezo("Bruttó egységár nyomtatása", frm_t_Torzskarbantarto.kontroll_CheckBox),
                   TorzsMezo("Árfolyam információ nyomtatása", frm_t_Torzskarbantarto.kontroll_CheckBox),
                   TorzsMezo("Nyomtatásban az ár 0 legyen", frm_t_Torzskarbantarto.kontroll_CheckBox),
                   TorzsMezo("Rögzített bizonylat utólagos módosítása megengedett", frm_t_Torzskarbantarto.kontroll_CheckBox),
                   TorzsMezo("Aktív", frm_t_Torzskarbantarto.kontroll_CheckBox, "Új bizonylat csak aktív tömbbe készülhet."))
    End Sub

    Private Sub BizonylatTömbökEngedélyeiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BizonylatTömbökEngedélyeiToolStripMenuItem.Click
        ' The group combo lists only active groups. The block combo lists only rows whose
        ' Módosítva is FALSE, so superseded versions of a block cannot be granted. Its label joins
        ' name and currency, e.g. "Számla HUF (HUF)".
        TorzsMutat("Bizonylat tömbök engedélyei felhasználói csoportonként. Amelyik csoporthoz nincs itt sor, az minden tömböt használhat; amelyikhez van, az csak a felsoroltakat.", "pt_v_t_bizonylat_tombok_engedelyek", sender,
                   TorzsMezo("Felhasználó csoport elnevezése", frm_t_Torzskarbantarto.kontroll_Combobox, "", True, False, 0, "SELECT [Felhasználó csoport elnevezése],[id] FROM pt_t_felhasznalocsoportok WHERE [Aktív]=TRUE ORDER BY 1", "pt_t_felhasznalocsoportok_id"),
                   TorzsMezo("Tömb elnevezése", frm_t_Torzskarbantarto.kontroll_Combobox, "", True, False, 0, "SELECT [Tömb elnevezése] || ' (' || [Pénznem] || ')',[id] FROM pt_t_bizonylat_tombok WHERE [Módosítva]=FALSE ORDER BY 1", "pt_t_bizonylat_tombok_id"))
    End Sub

    Private Sub BizonylatzáróSzövegekToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BizonylatzáróSzövegekToolStripMenuItem.Click
        ' A rich-text control kind is passed for the closing text, with the text required.
        Dim mSzoveg As frm_t_Torzskarbantarto.FormInputElem = TorzsMezo("Szöveg", Kontrollok.usr_RichTextBox, "A bizonylat végére nyomtatott szöveg.", True)
        TorzsMutat("Bizonylatzáró szövegek bizonylattípusonként; az új bizonylaton kiválaszthatók.", "pt_v_t_bizonylatzaroszovegek", sender,
                   TorzsMezo("Bizonylattípus megnevezése", frm_t_Torzskarbantarto.kontroll_Combobox, "", True, False, 0, "SELECT [Bizonylattípus megnevezése],[id] FROM pt_x_bizonylattipus ORDER BY [id]", "pt_x_bizonylattipus_id"),
                   TorzsMezo("Bizonylatzáró szöveg megnevezése", , "", True, False, 100), mSzoveg,
                   TorzsMezo("Alapértelmezett", frm_t_Torzskarbantarto.kontroll_CheckBox, "Új bizonylaton ez a szöveg lesz kiválasztva."))
    End Sub

    Private Sub BzonylatkísárőSzövegekEmailbenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BzonylatkísárőSzövegekEmailbenToolStripMenuItem.Click
        Dim mSzoveg As frm_t_Torzskarbantarto.FormInputElem = TorzsMezo("Szöveg", Kontrollok.usr_RichTextBox, "Az e-mail szövege, amelyhez a bizonylat csatolva van.", True)
        ' The payment-method combo is optional (required False); the subject is required and
        ' limited to 250 characters.
        TorzsMutat("Bizonylatkísérő szövegek: a bizonylat e-mailben küldésekor az e-mail tárgya és szövege.", "pt_v_t_bizonylatkiseroszovegek", sender,
                   TorzsMezo("Bizonylattípus megnevezése", frm_t_Torzskarbantarto.kontroll_Combobox, "", True, False, 0, "SELECT [Bizonylattípus megnevezése],[id] FROM pt_x_bizonylattipus ORDER BY [id]", "pt_x_bizonylattipus_id"),
                   TorzsMezo("Bizonylatkísérő szöveg megnevezése", , "", True, False, 100),
                   TorzsMezo("Fizetési mód", frm_t_Torzskarbantarto.kontroll_Combobox, "Ha meg van adva, csak ilyen fizetési módú bizonylathoz ajánlja.", False, False, 0, "SELECT [Fizetési mód],[id] FROM pt_t_fizetesimod ORDER BY 1", "pt_t_fizetesimod_id"),
                   TorzsMezo("Tárgy", , "Az e-mail tárgya.", True, False, 250), mSzoveg,
                   TorzsMezo("Ügyfél példányát nyomtassa is", frm_t_Torzskarbantarto.kontroll_CheckBox),
                   TorzsMezo("Alapértelmezett", frm_t_Torzskarbantarto.kontroll_CheckBox))
    End Sub

    Private Sub FelhasználóiCsoportokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FelhasználóiCsoportokToolStripMenuItem.Click
        ' The group name is required, unique and limited to 30 characters.
        Dim mNev As frm_t_Torzskarbantarto.FormInputElem = TorzsMezo("Felhasználó csoport elnevezése", , "A menüpontok engedélyei csoportonként állíthatók.", True, True, 30)
        ' Az 1-es (rendszergazda) csoport nem módosítható.
        mNev.lNemModosithatoMezoHaIdEgyenloEgy = True
        TorzsMutat("Felhasználói csoportok karbantartása.", "pt_t_felhasznalocsoportok", sender, mNev,
                   TorzsMezo("Aktív", frm_t_Torzskarbantarto.kontroll_CheckBox))
    End Sub

    ''' <summary>
    ''' Felhasználók. A jelszó nem itt adható meg: új felhasználó jelszava 1234 (titkosítva), amelyet a
    ''' felhasználó a Saját jelszó megváltoztatása menüpontban cserél le.
    ''' </summary>
    Private Sub FelhasználókToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FelhasználókToolStripMenuItem.Click
        Dim mJelszo As frm_t_Torzskarbantarto.FormInputElem = TorzsMezo("Jelszó")
        ' The default is the encrypted form of the starting password, so new rows store it already
        ' encrypted.
        mJelszo.cAlapertelmezett = pt.EncryptData("1234")
        ' The password column is hidden on the data sheet, in the grid and in import alike, so it
        ' cannot be viewed or imported through this editor.
        mJelszo.lElrejteniAdatlapon = True : mJelszo.lElrejteniGridben = True : mJelszo.lElrejteniImportban = True
        ' The description quotes the current texts of the File menu and the password item through
        ' pt.R, so it names the menu path as it appears.
        TorzsMutat("Felhasználók karbantartása. Új felhasználó jelszava 1234, első belépés után megváltoztatható: " & pt.R(FájlToolStripMenuItem.Text) & " / " & pt.R(SajátJelszóMegváltoztatásaToolStripMenuItem.Text) & ".", "pt_v_t_felhasznalo", sender,
                   TorzsMezo("Név", , "", True, False, 100),
                   TorzsMezo("Bejelentkező név", , "Belépéskor ezt kell megadni.", True, True, 50), mJelszo,
                   TorzsMezo("Felhasználó csoport elnevezése", frm_t_Torzskarbantarto.kontroll_Combobox, "A csoport engedélyei érvényesek a felhasználóra.", True, False, 0, "SELECT [Felhasználó csoport elnevezése],[id] FROM pt_t_felhasznalocsoportok WHERE [Aktív]=TRUE ORDER BY 1", "pt_t_felhasznalocsoportok_id"),
                   TorzsMezo("Email", , "", False, False, 100),
                   TorzsMezo("Telefonszám", , "", False, False, 50),
                   TorzsMezo("Azonosító kód", , "Például proxy kártya kódja.", False, False, 50),
                   TorzsMezo("Beszerzési árak elrejtése", frm_t_Torzskarbantarto.kontroll_CheckBox),
                   TorzsMezo("Beszerzési árat módosíthat", frm_t_Torzskarbantarto.kontroll_CheckBox),
                   TorzsMezo("Eladási árat módosíthat", frm_t_Torzskarbantarto.kontroll_CheckBox),
                   TorzsMezo("Adatexport fájlba nem megengedett", frm_t_Torzskarbantarto.kontroll_CheckBox),
                   TorzsMezo("Csak számlázott tételekről készíthet szállítólevelet", frm_t_Torzskarbantarto.kontroll_CheckBox),
                   TorzsMezo("Gépkocsivezető", frm_t_Torzskarbantarto.kontroll_CheckBox),
                   TorzsMezo("Szállítás esetében illetékes", frm_t_Torzskarbantarto.kontroll_CheckBox),
                   TorzsMezo("Szervizes munkatárs", frm_t_Torzskarbantarto.kontroll_CheckBox),
                   TorzsMezo("Szerviz megnevezés", frm_t_Torzskarbantarto.kontroll_Combobox, "A felhasználó ebben a szervizben rögzít hibajegyet.", False, False, 0, "SELECT [Szerviz megnevezés],[id] FROM pt_t_sz_szerviz WHERE [Aktív]=TRUE ORDER BY 1", "pt_t_sz_szerviz_id"),
                   TorzsMezo("Aktív", frm_t_Torzskarbantarto.kontroll_CheckBox, "Csak aktív felhasználó léphet be."))
    End Sub

    Private Sub EngedélyekToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EngedélyekToolStripMenuItem.Click
        Dim f As New frm_t_CsoportEngedelyek
        pt.ShowForm(f, f.ToolTip1, Me, sender, False, True)
    End Sub

    Private Sub HázipénztárAlapadatokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HázipénztárAlapadatokToolStripMenuItem.Click
        Dim mPenznem As frm_t_Torzskarbantarto.FormInputElem = TorzsMezo("Pénznem", , "Például: HUF, EUR.", True, False, 3)
        mPenznem.nTextBox_CharacterCasing = CharacterCasing.Upper
        ' The cash-desk name and its mark are both unique; amounts use 2 decimals, and counters
        ' and copies are whole numbers.
        TorzsMutat("Házipénztárak alapadatai. A pénztárat használó felhasználók az Engedélyek gombbal jelölhetők ki.", "pt_t_hazipenztar_alapadatok", sender,
                   TorzsMezo("Pénztár neve", , "", True, True, 100),
                   TorzsMezo("Pénztár jel", , "A pénztárbizonylatok sorszámában szerepel, például: B/P1/00000001.", True, True, 10), mPenznem,
                   TorzsMezo("Első bevételi bizonylat sorszáma", frm_t_Torzskarbantarto.kontroll_NumericUpDown, "", True),
                   TorzsMezo("Első kiadási bizonylat sorszáma", frm_t_Torzskarbantarto.kontroll_NumericUpDown, "", True),
                   TorzsMezo("Kezdő pénzkészlet", frm_t_Torzskarbantarto.kontroll_NumericUpDown, "A pénztár nyitó egyenlege.", False, False, 0, "", "", 2),
                   TorzsMezo("Maximális pénzkészlet", frm_t_Torzskarbantarto.kontroll_NumericUpDown, "A pénztárban tartható legnagyobb összeg (pénzkezelési szabályzat).", False, False, 0, "", "", 2),
                   TorzsMezo("Példányszám", frm_t_Torzskarbantarto.kontroll_NumericUpDown, "Pénztárbizonylat nyomtatott példányainak száma."),
                   TorzsMezo("Egy lapra nyomtasson több példányt", frm_t_Torzskarbantarto.kontroll_CheckBox),
                   TorzsMezo("Aktív", frm_t_Torzskarbantarto.kontroll_CheckBox))
    End Sub

    Private Sub RaktárakToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RaktárakToolStripMenuItem.Click
        ' The country code is limited to two characters and upper-cased, so "hu" becomes "HU".
        Dim mOrszag As frm_t_Torzskarbantarto.FormInputElem = TorzsMezo("Raktár ország ISO Kód2", , "Például: HU.", False, False, 2)
        mOrszag.nTextBox_CharacterCasing = CharacterCasing.Upper
        TorzsMutat("Raktárak karbantartása.", "pt_t_raktarak", sender,
                   TorzsMezo("Raktár elnevezése", , "", True, True, 100), mOrszag,
                   TorzsMezo("Raktár irányítószám", , "", False, False, 10),
                   TorzsMezo("Raktár helység", , "", False, False, 100),
                   TorzsMezo("Raktár közterület neve", , "", False, False, 100),
                   TorzsMezo("Raktár házszám", , "", False, False, 20),
                   TorzsMezo("Első raktárbizonylat sorszáma", frm_t_Torzskarbantarto.kontroll_NumericUpDown),
                   TorzsMezo("Sorszám előtt az év", frm_t_Torzskarbantarto.kontroll_CheckBox),
                   TorzsMezo("Negatív készlet megengedett", frm_t_Torzskarbantarto.kontroll_CheckBox),
                   TorzsMezo("Automata foglalás engedélyezve", frm_t_Torzskarbantarto.kontroll_CheckBox),
                   TorzsMezo("Automata foglalás sorrend", frm_t_Torzskarbantarto.kontroll_NumericUpDown),
                   TorzsMezo("Webáruház készletén megjelenik", frm_t_Torzskarbantarto.kontroll_CheckBox),
                   TorzsMezo("Ár nyomtatása a bizonylatokon", frm_t_Torzskarbantarto.kontroll_CheckBox),
                   TorzsMezo("Túra gépkocsi készlete", frm_t_Torzskarbantarto.kontroll_CheckBox),
                   TorzsMezo("Alapértelmezett", frm_t_Torzskarbantarto.kontroll_CheckBox),
                   TorzsMezo("Aktív", frm_t_Torzskarbantarto.kontroll_CheckBox))
    End Sub

    Private Sub RaktárakEngedélyeiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RaktárakEngedélyeiToolStripMenuItem.Click
        ' Both combos list only active warehouses and active groups, each ordered by name.
        TorzsMutat("Raktárak engedélyei felhasználói csoportonként.", "pt_v_t_raktarak_engedelyek", sender,
                   TorzsMezo("Raktár elnevezése", frm_t_Torzskarbantarto.kontroll_Combobox, "", True, False, 0, "SELECT [Raktár elnevezése],[id] FROM pt_t_raktarak WHERE [Aktív]=TRUE ORDER BY 1", "pt_t_raktarak_id"),
                   TorzsMezo("Felhasználó csoport elnevezése", frm_t_Torzskarbantarto.kontroll_Combobox, "", True, False, 0, "SELECT [Felhasználó csoport elnevezése],[id] FROM pt_t_felhasznalocsoportok WHERE [Aktív]=TRUE ORDER BY 1", "pt_t_felhasznalocsoportok_id"))
    End Sub

    Private Sub RaktárPolchelyekToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RaktárPolchelyekToolStripMenuItem.Click
        ' Only active warehouses can be chosen for a shelf position.
        TorzsMutat("Raktárak polchelyei.", "pt_v_t_raktarak_polchely", sender,
                   TorzsMezo("Raktár elnevezése", frm_t_Torzskarbantarto.kontroll_Combobox, "", True, False, 0, "SELECT [Raktár elnevezése],[id] FROM pt_t_raktarak WHERE [Aktív]=TRUE ORDER BY 1", "pt_t_raktarak_id"),
                   TorzsMezo("Polchely", , "Például: A-01-03.", True, False, 50))
    End Sub

    Private Sub ÁrkategóriaElnevezésekToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÁrkategóriaElnevezésekToolStripMenuItem.Click
        Dim mPenznem As frm_t_Torzskarbantarto.FormInputElem = TorzsMezo("Pénznem", , "Az árkategória árainak pénzneme, például: HUF.", True, False, 3)
        ' The currency is upper-cased and limited to 3 characters, as in the other currency
        ' fields.
        mPenznem.nTextBox_CharacterCasing = CharacterCasing.Upper
        TorzsMutat("Árkategóriák (például nagyker, kisker). Az ügyfélhez rendelt árkategória árai kerülnek a bizonylatra.", "pt_t_arkategoria_csoport", sender,
                   TorzsMezo("Árkategória", , "", True, True, 50), mPenznem,
                   TorzsMezo("Súly a megjelenítéshez", frm_t_Torzskarbantarto.kontroll_NumericUpDown, "Listákban ilyen sorrendben jelennek meg."),
                   TorzsMezo("Alapértelmezett", frm_t_Torzskarbantarto.kontroll_CheckBox),
                   TorzsMezo("Aktív", frm_t_Torzskarbantarto.kontroll_CheckBox))
    End Sub

    Private Sub TételekÁrkategóriaÁraiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TételekÁrkategóriaÁraiToolStripMenuItem.Click
        Dim f As New frm_t_TelelTorzs_ArkategoriaArak
        pt.ShowForm(f, f.ToolTip1, Me, sender, False, True)
    End Sub

    Private Sub ÁrkategóriaÉsTételcsoportÁrrésToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÁrkategóriaÉsTételcsoportÁrrésToolStripMenuItem.Click
        ' The price-category combo lists active categories by display weight, then by name. The
        ' margin percentage uses 2 decimals.
        TorzsMutat("Árrés százalék árkategóriánként és tételcsoportonként; a beszerzési árból ezzel számolódik az árkategória ára.", "pt_v_t_tetel_csoport_es_pt_t_arkategoria_csoport_arres", sender,
                   TorzsMezo("Tétel csoport", frm_t_Torzskarbantarto.kontroll_Combobox, "", True, False, 0, "SELECT [Tétel csoport],[id] FROM pt_t_tetel_csoport ORDER BY 1", "pt_t_tetel_csoport_id"),
                   TorzsMezo("Árkategória", frm_t_Torzskarbantarto.kontroll_Combobox, "", True, False, 0, "SELECT [Árkategória],[id] FROM pt_t_arkategoria_csoport WHERE [Aktív]=TRUE ORDER BY [Súly a megjelenítéshez],1", "pt_t_arkategoria_csoport_id"),
                   TorzsMezo("Árrés százalék", frm_t_Torzskarbantarto.kontroll_NumericUpDown, "", True, False, 0, "", "", 2))
    End Sub

    Private Sub ÜgyfélEgyediÁrakToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÜgyfélEgyediÁrakToolStripMenuItem.Click
        Dim f As New frm_t_UgyfelEgyediArak
        pt.ShowForm(f, f.ToolTip1, Me, sender, False, True)
    End Sub

    Private Sub TelepülésJegyzékToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TelepülésJegyzékToolStripMenuItem.Click
        ' Postcode and settlement name are required; the country is optional.
        TorzsMutat("Településjegyzék: címek megadásakor az irányítószámból a település kitöltődik.", "pt_t_telepules", sender,
                   TorzsMezo("Irányítószám", , "", True, False, 10),
                   TorzsMezo("Település neve", , "", True, False, 100),
                   TorzsMezo("Ország", , "", False, False, 50))
    End Sub

    ''' <summary>
    ''' Összeállítási listák (darabjegyzék): a szülő tételbe beépülő gyermek tételek és mennyiségük.
    ''' </summary>
    Private Sub ÖsszeállításiListákToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÖsszeállításiListákToolStripMenuItem.Click
        ' The built-in quantity allows 4 decimals.
        Dim mMennyiseg As frm_t_Torzskarbantarto.FormInputElem = TorzsMezo("Beépülő mennyiség", frm_t_Torzskarbantarto.kontroll_NumericUpDown, "A szülő tétel egy egységébe beépülő mennyiség.", True, False, 0, "", "", 4)
        ' These three view columns stay in the grid but are hidden on the data sheet and in
        ' import.
        Dim aRejtett() As String = {"Szülő cikkszám", "Gyermek cikkszám", "Gyermek mértékegység"}
        ' The parent and child fields are searchable combos with no query of their own. The chosen
        ' item's id goes into the parent and child item id columns.
        Dim aMezok As New List(Of frm_t_Torzskarbantarto.FormInputElem) From {
            TorzsMezo("Szülő megnevezés", frm_t_Torzskarbantarto.kontroll_ComboboxKereso, "Az összeállított tétel.", True, False, 0, "", "Szülő pt_t_tetel_id"),
            TorzsMezo("Gyermek megnevezés", frm_t_Torzskarbantarto.kontroll_ComboboxKereso, "A beépülő tétel.", True, False, 0, "", "Gyermek pt_t_tetel_id"), mMennyiseg}
        For Each c As String In aRejtett
            ' Each hidden field starts from a fresh default element before its two hide flags are
            ' set.
            Dim m As frm_t_Torzskarbantarto.FormInputElem = TorzsMezo(c)
            m.lElrejteniAdatlapon = True : m.lElrejteniImportban = True
            aMezok.Add(m)
        Next
        ' ToArray passes the collected list as the ParamArray.
        TorzsMutat("Összeállítási listák: mely tételekből és milyen mennyiségben áll egy összeállított tétel.", "pt_v_t_tetel_darabjegyzek", sender, aMezok.ToArray())
    End Sub

    Private Sub DíjtételekToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DíjtételekToolStripMenuItem.Click
        Dim f As New frm_t_termekdij_tetel
        pt.ShowForm(f, f.ToolTip1, Me, sender, False, True)
    End Sub

    Private Sub UNSzámokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UNSzámokToolStripMenuItem.Click
        ' The UN number is required and unique; the multiplier is a whole number (0 decimals).
        TorzsMutat("ADR: veszélyes áruk UN számai. A tételtörzsben a tételhez rendelhető.", "pt_t_adr_un_szamok", sender,
                   TorzsMezo("UN-szám", , "Négyjegyű ENSZ azonosító szám.", True, True, 10),
                   TorzsMezo("UN szerinti megnevezés", , "", True, False, 250),
                   TorzsMezo("UN osztály", , "Az ADR szerinti osztály, például: 3.", True, False, 10),
                   TorzsMezo("Szállítási kategória", , "0-4.", True, False, 10),
                   TorzsMezo("Szorzó", frm_t_Torzskarbantarto.kontroll_NumericUpDown, "A szállítási kategória szorzója a pontszámításhoz.", True, False, 0, "", "", 0))
    End Sub

    ''' <summary>
    ''' ADR osztályok és szállítási kategóriák: az UN számok törzsében megadott értékek összesítve.
    ''' </summary>
    Private Sub UNSzerintiOsztályokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UNSzerintiOsztályokToolStripMenuItem.Click
        ' Groups UN numbers by class and counts them. MIN([id]) gives each group a single id
        ' column.
        pt.SqlMutat("SELECT [UN osztály],COUNT(*) AS [UN számok száma],MIN([id]) AS [id] FROM pt_t_adr_un_szamok GROUP BY [UN osztály] ORDER BY [UN osztály]", pt.R(UNSzerintiOsztályokToolStripMenuItem.Text), True)
    End Sub

    Private Sub SzállításiKategóriákToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SzállításiKategóriákToolStripMenuItem.Click
        ' Per transport category the largest multiplier is shown, so differing multipliers within
        ' one category show only the highest.
        pt.SqlMutat("SELECT [Szállítási kategória],MAX([Szorzó]) AS [Szorzó],COUNT(*) AS [UN számok száma],MIN([id]) AS [id] FROM pt_t_adr_un_szamok GROUP BY [Szállítási kategória] ORDER BY [Szállítási kategória]", pt.R(SzállításiKategóriákToolStripMenuItem.Text), True)
    End Sub

    Private Sub ADRFufarokmányraNyomtatandóSzövegToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ADRFufarokmányraNyomtatandóSzövegToolStripMenuItem.Click
        ' The stored text pre-fills the prompt and is written back only on OK, so cancelling keeps
        ' the previous text.
        Dim cSzoveg As String = pt.RegRead_AB("ADR_fuvarokmany_szovege", "", True, 0)
        If pt.SzovegBeker(cSzoveg, pt.R(ADRFufarokmányraNyomtatandóSzövegToolStripMenuItem.Text), "A veszélyes áruk fuvarokmányán a rakomány adatai után nyomtatott szöveg.") = DialogResult.OK Then
            pt.RegWrite_AB("ADR_fuvarokmany_szovege", cSzoveg, True, 0)
        End If
    End Sub

    Private Sub VételiJegyTömbökToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VételiJegyTömbökToolStripMenuItem.Click
        Dim mPenznem As frm_t_Torzskarbantarto.FormInputElem = TorzsMezo("Pénznem", , "Például: HUF.", True, False, 3)
        mPenznem.nTextBox_CharacterCasing = CharacterCasing.Upper
        ' The closing text is multi-line and optional.
        Dim mZaro As frm_t_Torzskarbantarto.FormInputElem = TorzsMezo("Bizonylatzáró szöveg")
        mZaro.lTextBox_MultiLine = True
        TorzsMutat("Vételi jegy tömbök: magánszemélytől történő vásárlás bizonylatainak sorszámozása.", "pt_t_vetelijegy_tomb", sender,
                   TorzsMezo("Tömb elnevezése", , "", True, True, 100), mPenznem,
                   TorzsMezo("Első bizonylat sorszáma", frm_t_Torzskarbantarto.kontroll_NumericUpDown, "", True),
                   TorzsMezo("Sorszám előtag", , "", False, False, 10),
                   TorzsMezo("Sorszám utótag", , "", False, False, 10),
                   TorzsMezo("1-levonás jogcíme", , "Például: költséghányad.", False, False, 100),
                   TorzsMezo("1-levonás százaléka", frm_t_Torzskarbantarto.kontroll_NumericUpDown, "", False, False, 0, "", "", 2), mZaro,
                   TorzsMezo("Aktív", frm_t_Torzskarbantarto.kontroll_CheckBox))
    End Sub

    Private Sub RögzítettÁrfolyamokÁrszámoláshozToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RögzítettÁrfolyamokÁrszámoláshozToolStripMenuItem.Click
        Dim mPenznem As frm_t_Torzskarbantarto.FormInputElem = TorzsMezo("Pénznem", , "Például: EUR.", True, True, 3)
        ' The currency is unique here, so each currency has at most one fixed-rate row. Both rates
        ' use 4 decimals.
        mPenznem.nTextBox_CharacterCasing = CharacterCasing.Upper
        TorzsMutat("Rögzített árfolyamok: a devizás árak forintosításához a napi árfolyam helyett ezek használhatók.", "pt_t_rogzitett_arfolyam", sender, mPenznem,
                   TorzsMezo("Rögzített eladási árfolyam", frm_t_Torzskarbantarto.kontroll_NumericUpDown, "", True, False, 0, "", "", 4),
                   TorzsMezo("Rögzített vételi árfolyam", frm_t_Torzskarbantarto.kontroll_NumericUpDown, "", True, False, 0, "", "", 4))
    End Sub

    Private Sub ÜgyfélCsoportSzámlázáshozToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÜgyfélCsoportSzámlázáshozToolStripMenuItem.Click
        ' A single, unique group name per row.
        TorzsMutat("Ügyfélcsoportok csoportos számlázáshoz: a változó tételek egy csoport minden ügyfelének számlázhatók.", "pt_cssz_ugyfelcsoport", sender,
                   TorzsMezo("Ügyfél csoport elnevezése", , "", True, True, 100))
    End Sub

#End Region

#Region "Pénztár, pénztárgép, banki befizetések"

    ''' <summary>
    ''' Időzített pénztárgép adat olvasás: a pénztárgépes nyugták közül a még készletre nem
    ''' vezetetteket raktárbizonylatra veszi (a gyakoriság a beállításokban, percben).
    ''' </summary>
    Private Sub tmr_Penztargep_Tick(sender As Object, e As EventArgs) Handles tmr_Penztargep.Tick
        ' Skipped before login and while another transaction is active; the work waits for the
        ' next tick.
        If Not lBelepve OrElse pt.SQL.lTransactionActive Then Exit Sub
        ' The timer is stopped while working so no tick starts a second run. It restarts
        ' afterwards whatever the outcome.
        tmr_Penztargep.Enabled = False
        Try
            ' The work runs only when pt.VanIlyenModul returns True for 40.
            If pt.VanIlyenModul(40, False) Then
                ' All receipts (the "%" argument) are booked inside one named transaction.
                pt.SQL.BeginTransaction("Pénztárgépes nyugták készletre vezetése")
                pt.RaktarBizonylatNyugtaAlapjan("%")
                pt.SQL.EndTransaction()
            End If
        Catch ex As Exception
            ' Errors are reported through HibaUz, and the timer is still re-enabled below.
            pt.HibaUz("A pénztárgépes nyugták készletre vezetése nem sikerült.", ex, False, False, False, "")
        End Try
        tmr_Penztargep.Enabled = True
    End Sub

    Private Sub PenztarbizonylatToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KiadásiPénztárbizonylatKészítéseToolStripMenuItem.Click, BevételiPénztárbizonylatRögzítéseToolStripMenuItem.Click
        ' The expense item gives -1 and every other sender +1.
        PenztarbizonylatKeszitese(sender, IIf(sender Is KiadásiPénztárbizonylatKészítéseToolStripMenuItem, -1, 1))
    End Sub

    ''' <summary>
    ''' Bevételi (nIrany=1) vagy kiadási (nIrany=-1) pénztárbizonylat: pénztár (a felhasználó
    ''' engedélyezett pénztárai közül), befizető/kifizető, jogcím, szöveg és összeg bekérése, majd
    ''' rögzítés és nyomtatás.
    ''' </summary>
    Private Sub PenztarbizonylatKeszitese(mi As ToolStripMenuItem, nIrany As Integer)
        Dim cCim As String = pt.R(mi.Text)
        Dim nPenztarId As Integer = 0, cPenztar As String = ""
        ' Lists the cash desks that have a permission row for the current user (the first row of
        ' dtPt_v_t_felhasznalo). DISTINCT keeps one line per desk. The method exits on cancel or a
        ' non-positive id.
        If Not pt.ComboFormalValaszt("SELECT DISTINCT [Pénztár neve] || ' (' || [Pénznem] || ')',[pt_t_hazipenztar_alapadatok_id] FROM pt_v_t_hazipenztar_alapadatok_engedelyek WHERE [pt_t_felhasznalo_id]=" & pt.SqlSzam(pt.dtPt_v_t_felhasznalo.Rows(0)("id")) & " ORDER BY 1",
                                     "Pénztár", cCim & vbCrLf & pt_dic.x("A pénztárak használata a Törzsadatok / Házipénztár alapadatok Engedélyek gombjával engedélyezhető."), cPenztar, nPenztarId) OrElse nPenztarId <= 0 Then Exit Sub
        Dim cNev As String = "", cJogcim As String = "", cSzoveg As String = "", cOsszeg As String = ""
        ' The prompt depends on the direction: the payer for income, the recipient for an expense.
        If pt.SzovegBeker(cNev, cCim, pt_dic.x(IIf(nIrany = 1, "Befizető neve", "Kifizetés címzettjének neve")), True) <> DialogResult.OK Then Exit Sub
        If pt.SzovegBeker(cJogcim, cCim, pt_dic.x("Készpénzforgalmi jogcím, például: áruvásárlás, bérkifizetés, pénzfelvétel bankból."), True) <> DialogResult.OK Then Exit Sub
        ' The free text is optional, unlike the name and title prompts.
        If pt.SzovegBeker(cSzoveg, cCim, pt_dic.x("Szöveg (nem kötelező)")) <> DialogResult.OK Then Exit Sub
        ' Repeats until the amount is positive or the user cancels. For example, "0" or "-500"
        ' shows the warning and asks again with the typed text kept.
        Do
            If pt.SzovegBeker(cOsszeg, cCim, pt_dic.x("Összeg") & " (" & cPenztar & ")", True) <> DialogResult.OK Then Exit Sub
            If pt.Sval(cOsszeg) > 0 Then Exit Do
            pt_MsgBox.MsgBox(pt_dic.x("Az összegnek nullánál nagyobb számnak kell lennie."), MsgBoxStyle.Exclamation, cCim)
        Loop
        ' The final check lists everything before saving. "#,##0.##" shows 12345.5 as 12,345.5
        ' (separators follow the culture) and drops trailing zeros.
        If pt_MsgBox.MsgBox(cCim & vbCrLf & vbCrLf & cPenztar & vbCrLf & cNev & vbCrLf & cJogcim & " " & cSzoveg & vbCrLf & pt_dic.x("Összeg") & ": " & Format(pt.Sval(cOsszeg), "#,##0.##") & vbCrLf & vbCrLf & pt_dic.x("Rögzítés és nyomtatás?"),
                            MsgBoxStyle.YesNo + MsgBoxStyle.Question, cCim) <> vbYes Then Exit Sub
        ' The direction is passed through to the cash-book call; the empty argument is passed as
        ' it is.
        Dim nId As Integer = pt_hazipenztar.KpPenztarBeKi(nPenztarId, cNev, cJogcim, cSzoveg, "", pt.Sval(cOsszeg), nIrany)
        ' Printing happens only when a positive id comes back.
        If nId > 0 Then pt_PenztarbizonylatNyomtatasa.PenztarbizonylatNyomtatasa(nId)
    End Sub

    Private Sub BizonylatokMegtekintéseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BizonylatokMegtekintéseToolStripMenuItem.Click
        Dim f As New frm_P_BizonylatokMegtekintese
        pt.ShowForm(f, f.ToolTip1, Me, sender, False, True)
    End Sub

    Private Sub BankiBefizetésekBeolvasásaFájlbólToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BankiBefizetésekBeolvasásaFájlbólToolStripMenuItem.Click
        Dim f As New frm_bank_BankiSzamlatortenetFelolvasasa_adatlap
        pt.ShowForm(f, f.ToolTip1, Me, sender, True, True)
    End Sub

    Private Sub BankiBefizetésekNaplóToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BankiBefizetésekNaplóToolStripMenuItem.Click
        Dim f As New frm_bank_befizeteseknaplo
        pt.ShowForm(f, f.ToolTip1, Me, sender, False, True)
    End Sub

    ''' <summary>
    ''' Banki befizetések beállítása: a számlatörténet beolvasásakor alapértelmezett bank (ugyanazt
    ''' a beállítást írja, mint a beolvasó ablak "alapértelmezett" linkje).
    ''' </summary>
    Private Sub BeállításokToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles BeállításokToolStripMenuItem1.Click
        ' An import window is created only to read its bank list and control names, and it is
        ' disposed once the items are copied.
        Dim fBank As New frm_bank_BankiSzamlatortenetFelolvasasa_adatlap
        ' The key is built from the window name and the combo name joined by "_".
        Dim cKulcs As String = fBank.Name & "_" & fBank.cmb_Bank.Name
        Dim f As New frm_x_ComboFormValaszt
        f.Text = pt.R(BankiBefizetésekToolStripMenuItem.Text) & " - " & pt.R(BeállításokToolStripMenuItem1.Text)
        f.Label1.Text = pt_dic.x("Alapértelmezett bank") & ":"
        f.Usr_InfoText1.Szoveg = pt_dic.x("A banki számlatörténet beolvasásakor ez a bank lesz kiválasztva.")
        For Each o As Object In fBank.cmb_Bank.Items
            f.ComboBox1.Items.Add(o)
        Next
        fBank.Dispose()
        ' -1 is returned when nothing is stored.
        Dim nBank As Integer = pt.Sval(pt.RegRead_AB(cKulcs, -1))
        ' -1 is below the count and selects nothing. A stored index beyond the current list, e.g.
        ' 5 with 3 banks, is not applied.
        If nBank < f.ComboBox1.Items.Count Then f.ComboBox1.SelectedIndex = nBank
        ' SelectedIndex is stored on OK, including -1 when nothing was chosen.
        If pt.ShowForm(f, ToolTip1, Me, sender, True, False) = DialogResult.OK Then pt.RegWrite_AB(cKulcs, f.ComboBox1.SelectedIndex)
    End Sub

#End Region

#Region "NAV"

    ''' <summary>
    ''' The check returns False when it has nothing to warn about, and only then is the all-DONE
    ''' message shown here.
    ''' </summary>
    Private Sub HibásNAVSzámlaAdatszolgáltatásToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HibásNAVSzámlaAdatszolgáltatásToolStripMenuItem.Click
        ' Figyelmeztet és igen esetén a számlákat nyitja meg.
        If Not pt_nav.VanNemDoneSzamlaFigyelmeztetes(False) Then pt_MsgBox.MsgBox(pt_dic.x("Minden számla NAV Online Számla státusza rendben (DONE)."), MsgBoxStyle.Information, pt.R(HibásNAVSzámlaAdatszolgáltatásToolStripMenuItem.Tag))
        ' Notifications are refreshed in both cases, so the error-count entry follows the current
        ' state.
        pt_ertesitesek.Feltoltes(True)
    End Sub

    ''' <summary>
    ''' NAV Online Számla technikai felhasználó adatai (a jelszó titkosítva tárolódik), majd a
    ''' bejelentkezés próbája.
    ''' </summary>
    Private Sub OnlineSzámlarendszerBejelentkezésiAdataiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OnlineSzámlarendszerBejelentkezésiAdataiToolStripMenuItem.Click
        Dim cCim As String = pt.R(OnlineSzámlarendszerBejelentkezésiAdataiToolStripMenuItem.Text)
        Dim cInfo As String = pt_dic.x("A NAV Online Számla rendszerében létrehozott technikai felhasználó adata.") & " "
        ' The stored user name and the signing and exchange keys pre-fill the prompts. The
        ' password prompt starts empty.
        Dim cFelhasznalo As String = pt.RegRead_AB("OnlineNav2018_FelhasznaloNev", "", True, 0)
        Dim cJelszo As String = ""
        Dim cAlairo As String = pt.RegRead_AB("OnlineNav2018_XmlAlairokulcs", "", True, 0)
        Dim cCsere As String = pt.RegRead_AB("OnlineNav2018_XmlCserekulcs", "", True, 0)
        If pt.SzovegBeker(cFelhasznalo, cCim, cInfo & pt_dic.x("Felhasználónév"), True) <> DialogResult.OK Then Exit Sub
        ' An empty password answer keeps the stored one, because it is written only when not
        ' empty.
        If pt.SzovegBeker(cJelszo, cCim, cInfo & pt_dic.x("Jelszó (üresen hagyva a korábbi marad)")) <> DialogResult.OK Then Exit Sub
        If pt.SzovegBeker(cAlairo, cCim, cInfo & pt_dic.x("XML aláírókulcs"), True) <> DialogResult.OK Then Exit Sub
        If pt.SzovegBeker(cCsere, cCim, cInfo & pt_dic.x("XML cserekulcs"), True) <> DialogResult.OK Then Exit Sub
        ' The values are trimmed before saving; all three are saved even if the login test below
        ' fails.
        pt.RegWrite_AB("OnlineNav2018_FelhasznaloNev", Trim(cFelhasznalo), True, 0)
        ' The password is written encrypted, and only when a new one was typed.
        If cJelszo <> "" Then pt.RegWrite_AB("OnlineNav2018_Jelszo", pt.EncryptData(cJelszo), True, 0)
        pt.RegWrite_AB("OnlineNav2018_XmlAlairokulcs", Trim(cAlairo), True, 0)
        pt.RegWrite_AB("OnlineNav2018_XmlCserekulcs", Trim(cCsere), True, 0)
        Dim cHiba As String = ""
        pt.Dolgozom(Me, True)
        ' A new client instance tests the login, and cHiba receives the error text. The busy state
        ' surrounds only this test.
        Dim lOk As Boolean = New cls_NAV_2018_onlineszamla().BejelentkezesOk(cHiba)
        pt.Dolgozom(Me, False)
        If lOk Then
            pt_MsgBox.MsgBox(pt_dic.x("Az adatok mentve, a bejelentkezés a NAV Online Számla rendszerébe sikeres."), MsgBoxStyle.Information, cCim)
        Else
            pt_MsgBox.MsgBox(pt_dic.x("Az adatok mentve, de a bejelentkezés a NAV Online Számla rendszerébe nem sikerült:") & vbCrLf & cHiba, MsgBoxStyle.Exclamation, cCim)
        End If
    End Sub

    ''' <summary>
    ''' A PTGSZLAH havi adatszolgáltatás helyébe 2018. július 1-től az online számla adatszolgáltatás
    ''' lépett: a számlák NAV státusza a Számlák megtekintése alatt ellenőrizhető.
    ''' </summary>
    Private Sub PTGSZLAHToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PTGSZLAHToolStripMenuItem.Click
        If pt_MsgBox.MsgBox(pt_dic.x("A PTGSZLAH adatlapon teljesítendő havi számla adatszolgáltatás helyébe 2018. július 1-től a NAV Online Számla adatszolgáltatás lépett, amelyet a program a számla kiállításakor automatikusan teljesít.") & vbCrLf & vbCrLf &
                            pt_dic.x("A számlák adatszolgáltatási státuszának megtekintése most?"), MsgBoxStyle.YesNo + MsgBoxStyle.Information, pt.R(PTGSZLAHToolStripMenuItem.Text)) = vbYes Then
            ' PerformClick runs the invoices menu item just as a menu click would.
            SzámlákMegtekintéseToolStripMenuItem.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Adóhatósági ellenőrzési adatszolgáltatás: az időszak kiállított számlái számlánként egy-egy
    ''' NAV (2005-ös séma szerinti) XML fájlba a kiválasztott könyvtárba.
    ''' </summary>
    Private Sub AdóhatóságiEllenőrzésiAdatszolgáltatásToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdóhatóságiEllenőrzésiAdatszolgáltatásToolStripMenuItem.Click
        Dim cCim As String = pt.R(AdóhatóságiEllenőrzésiAdatszolgáltatásToolStripMenuItem.Text)
        ' The defaults cover the previous calendar month: run in month M, dTol is day 1 of M-1 and
        ' dIg is the last day of M-1.
        Dim dTol As DateTime = New Date(Today.Year, Today.Month, 1).AddMonths(-1), dIg As DateTime = New Date(Today.Year, Today.Month, 1).AddDays(-1)
        ' The first day can be chosen up to today.
        If Not pt.DatumBekerese(cCim & vbCrLf & pt_dic.x("Időszak első napja:"), New Date(2000, 1, 1), Today, dTol) Then Exit Sub
        If dIg < dTol Then dIg = dTol   ' a felkínált utolsó nap nem lehet az első nap előtt
        ' The last day is limited to the range from dTol to today.
        If Not pt.DatumBekerese(cCim & vbCrLf & pt_dic.x("Időszak utolsó napja:"), dTol, Today, dIg) Then Exit Sub
        Dim fbd As New FolderBrowserDialog
        fbd.Description = cCim
        fbd.SelectedPath = pt.RegRead("AdohatosagiEllenorzesiAdatszolgaltatas_Mappa", "")
        If fbd.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' The folder is remembered as soon as it is confirmed, even if no invoice is found
        ' afterwards.
        pt.RegWrite("AdohatosagiEllenorzesiAdatszolgaltatas_Mappa", fbd.SelectedPath)
        ' Only invoices not flagged tmp are selected. The upper bound is midnight after dIg,
        ' exclusive, so invoices dated at any time on the last day are included.
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT [id] FROM pt_m_bizonylat_fej WHERE [pt_x_bizonylattipus_id]=? AND [tmp]=FALSE AND [Kelt]>=? AND [Kelt]<? ORDER BY [Kelt],[id]", {pt.Biztip.Szamla, dTol.Date, dIg.AddDays(1).Date}, False)
        ' With no invoices the method stops before the progress bar starts.
        If dt.Rows.Count = 0 Then pt_MsgBox.MsgBox(pt_dic.x("Az időszakban nincs kiállított számla."), MsgBoxStyle.Information, cCim) : Exit Sub
        ProgressBarStart(dt.Rows.Count, cCim, True)
        Dim nDb As Integer = 0
        Try
            For Each dr As DataRow In dt.Rows
                ' Tests the shared cancel signal before each invoice, so a cancel takes effect
                ' between files.
                If Not cmd_ProgressBarMegsem.Enabled Then Exit For
                ' Each XML file is named after the invoice's PDF name, with ".pdf" replaced by
                ' ".xml", in the chosen folder.
                pt.BizonylatKimasolasaXmlFileba(dr("id"), IO.Path.Combine(fbd.SelectedPath, Replace(bizonylat_nyomtatas.PdfFileNeve(dr("id")), ".pdf", ".xml")), False)
                ' Counts only the files actually written; it is shown in the final message.
                nDb += 1
                ProgressBarLepj()
            Next
        Catch ex As Exception
            ' An exception stops the whole loop. Files written until then remain, and the count
            ' shows how many.
            pt.HibaUz(cCim & ": " & pt_dic.x("az XML fájlok írása megszakadt."), ex, False, True, False, "")
        End Try
        ' Reached after a normal end, a cancel and an error alike, so the progress bar always
        ' closes.
        ProgressBarStop()
        ' For example, a cancel before the 41st of 120 invoices reports "40 / 120".
        pt_MsgBox.MsgBox(cCim & vbCrLf & pt_dic.x("Elkészült XML fájlok száma") & ": " & nDb & " / " & dt.Rows.Count & vbCrLf & fbd.SelectedPath, MsgBoxStyle.Information, cCim)
    End Sub

    ''' <summary>
    ''' Bejövő számla a NAV Online Számla rendszeréből: a szállító számlájának kiválasztása, majd a
    ''' bejövő számla rögzítése annak adataival.
    ''' </summary>
    Private Sub NAVOnlineSzámlaRendszerébőlToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NAVOnlineSzámlaRendszerébőlToolStripMenuItem.Click
        Dim xSzamla As System.Xml.Linq.XDocument = Nothing, nUgyfelId As Integer = 0
        ' Exits when nothing is chosen or no XML is returned; nUgyfelId receives the supplier's
        ' id.
        If Not pt_nav.BejovoUgyfelEgySzamlajanakKivalasztasaHaVan(-1, xSzamla, nUgyfelId) OrElse IsNothing(xSzamla) Then Exit Sub
        Dim f As New frm_B_BejoSzamlaRogzitese
        f._nPt_t_ugyfel_id = nUgyfelId
        ' The NAV XML is converted to invoice data and loaded into the window before it is shown.
        f.NavSzamlaAdatokSet(pt_nav.NavSzamlaXml2nav_osz_szamlaadatok(xSzamla))
        pt.ShowForm(f, f.ToolTip1, Me, sender, True, True)
        ' Notifications are refreshed after ShowForm returns.
        pt_ertesitesek.Feltoltes(True)
    End Sub

    ''' <summary>
    ''' Értesítés: a NAV rendszerében az utóbbi hónapban szereplő, de még nem rögzített bejövő számlák.
    ''' </summary>
    Private Sub NemBevételezettBejövőSzámlákToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NemBevételezettBejövőSzámlákToolStripMenuItem.Click
        pt.Dolgozom(Me, True)
        ' Returns the count of NAV incoming invoices not yet recorded. The busy state surrounds
        ' only this check.
        Dim nDb As Integer = pt_nav.UjNemKonyveltSzamlakEllenorzese(False)
        pt.Dolgozom(Me, False)
        If nDb = 0 Then
            pt_MsgBox.MsgBox(pt_dic.x("Nincs a NAV Online Számla rendszerében olyan bejövő számla, amely még nincs rögzítve."), MsgBoxStyle.Information, pt.R(NemBevételezettBejövőSzámlákToolStripMenuItem.Tag))
        ElseIf nDb > 0 AndAlso NAVOnlineSzámlaRendszerébőlToolStripMenuItem.Enabled Then
            If pt_MsgBox.MsgBox(pt_dic.x("Rögzítés most?"), MsgBoxStyle.YesNo + MsgBoxStyle.Question, pt.R(NAVOnlineSzámlaRendszerébőlToolStripMenuItem.Text)) = vbYes Then NAVOnlineSzámlaRendszerébőlToolStripMenuItem.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Eszköztárról (vagy billentyűzetről, lenyitott almenü nélkül) új VIES ellenőrzés; a menüben az
    ''' almenü pontjai választhatók.
    ''' </summary>
    Private Sub EUAdószámEllenőrzéseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EUAdószámEllenőrzéseToolStripMenuItem.Click
        ' Clicked from the menu, the dropdown is open and nothing happens. A toolbar click arrives
        ' through EszkoztarGomb2Menupont with it closed and starts a new VIES check.
        If Not EUAdószámEllenőrzéseToolStripMenuItem.DropDown.Visible Then ÚjVIESellenőrzésToolStripMenuItem.PerformClick()
    End Sub

#End Region

#Region "Fájl, beállítások, adatbázis, súgó"

    Private Sub SajátJelszóMegváltoztatásaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SajátJelszóMegváltoztatásaToolStripMenuItem.Click
        Dim f As New frm_f_SajatJelszoMegvaltoztatasa
        pt.ShowForm(f, f.ToolTip1, Me, sender, True, False)
    End Sub

    ''' <summary>
    ''' Adatbázis mentése a kiválasztott (titkosított .mostbak) fájlba.
    ''' </summary>
    Private Sub AdatbázisMentéseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdatbázisMentéseToolStripMenuItem.Click
        Dim sfd As New SaveFileDialog
        sfd.Title = pt.R(AdatbázisMentéseToolStripMenuItem.Text)
        sfd.Filter = "MOST mentés (*.mostbak)|*.mostbak"
        sfd.InitialDirectory = pt.RegRead("ADATBAZIS_MENTES_MAPPA", "")
        ' The default name joins the database name and a minute timestamp, e.g.
        ' "pt_most_<db>_<yyyyMMdd_HHmm>.mostbak".
        sfd.FileName = "pt_most_" & pt.SQL.PGcon.Database & "_" & Format(Now, "yyyyMMdd_HHmm") & ".mostbak"
        If sfd.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' The folder is remembered before the backup runs, whatever its result.
        pt.RegWrite("ADATBAZIS_MENTES_MAPPA", IO.Path.GetDirectoryName(sfd.FileName))
        ' The success message appears only when the backup returns True.
        If pt.SQL.AdatbazisMentese(sfd.FileName) Then
            pt_MsgBox.MsgBox(pt_dic.x("Az adatbázis mentése elkészült:") & vbCrLf & sfd.FileName, MsgBoxStyle.Information, sfd.Title)
        End If
    End Sub

    ''' <summary>
    ''' Adatbázis visszatöltése mentésből: a jelenlegi adatok helyébe a mentés adatai kerülnek, utána
    ''' a program újraindul.
    ''' </summary>
    Private Sub AdatbázisVisszatöltéseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdatbázisVisszatöltéseToolStripMenuItem.Click
        ' Ignores a second start while a restore is still running.
        If lAdatbazisVisszatoltesFut Then Exit Sub
        Dim ofd As New OpenFileDialog
        ofd.Title = pt.R(AdatbázisVisszatöltéseToolStripMenuItem.Text)
        ofd.Filter = "MOST mentés (*.mostbak)|*.mostbak|*.*|*.*"
        ofd.InitialDirectory = pt.RegRead("ADATBAZIS_MENTES_MAPPA", "")
        If ofd.ShowDialog() <> DialogResult.OK Then Exit Sub
        If pt_MsgBox.MsgBox(pt_dic.x("FIGYELEM! A visszatöltéssel a jelenlegi adatbázis összes adata elvész, helyébe a mentés adatai kerülnek:") & vbCrLf & ofd.FileName & vbCrLf & vbCrLf & pt_dic.x("Biztosan visszatölti?"),
                            MsgBoxStyle.YesNo + MsgBoxStyle.Critical, ofd.Title) <> vbYes Then Exit Sub
        ' Set just before the restore and reset in Finally, so an exception does not leave the
        ' guard on.
        lAdatbazisVisszatoltesFut = True
        Try
            pt.SQL.AdatbazisVisszatoltese(ofd.FileName)
        Finally
            lAdatbazisVisszatoltesFut = False
        End Try
    End Sub

    Private Sub AdatbázisSzervizToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdatbázisSzervizToolStripMenuItem.Click
        pt.SQL.AdatbazisSzerviz()
    End Sub

    Private Sub FelhőbeMentésBeállításaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FelhőbeMentésBeállításaToolStripMenuItem.Click
        Dim f As New frm_f_FelhobeMentesBeallitasa
        pt.ShowForm(f, f.ToolTip1, Me, sender, True, False)
    End Sub

    ''' <summary>
    ''' Bemutató üzemmódban a kipróbálni kívánt modulok be- és kikapcsolása (a gomb és a menüpont
    ''' csak bemutató üzemmódban látszik).
    ''' </summary>
    Private Sub SzükségesModulokBeÉsKikapcsolásaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SzükségesModulokBeÉsKikapcsolásaToolStripMenuItem.Click, cmd_DemoModulokBeKi.Click
        Dim f As New frm_x_DemoModulokBeKiKapcsolasa
        ' The menu item is passed even when the toolbar button was clicked, so both open the
        ' window the same way.
        pt.ShowForm(f, f.ToolTip1, Me, SzükségesModulokBeÉsKikapcsolásaToolStripMenuItem, True, False)
    End Sub

    ''' <summary>
    ''' Termék aktiválása: az aktiválókód alapján a licensz kiszolgálóról letöltött modul adatok
    ''' betöltése, utána a program újraindul.
    ''' </summary>
    Private Sub TermékAktiválásToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TermékAktiválásToolStripMenuItem.Click
        Dim cCim As String = pt.R(TermékAktiválásToolStripMenuItem.Text)
        ' The stored code pre-fills the prompt.
        Dim cKod As String = pt.RegRead_AB("Aktiválókód", "", True, 0)
        If pt.SzovegBeker(cKod, cCim, pt_dic.x("Az aktiválókódot a megrendelés visszaigazolása tartalmazza."), True, "", False, True) <> DialogResult.OK Then Exit Sub
        pt.Dolgozom(Me, True)
        ' The code is trimmed. An empty file name means no data was retrieved, and the method
        ' exits without a message.
        Dim cFajl As String = pt.XmlLekereseWbrolAktKodAlapjan(Trim(cKod))
        pt.Dolgozom(Me, False)
        If cFajl = "" Then Exit Sub
        Dim lOk As Boolean = pt.TitkosXmlFajl2pt_x_modulok(cFajl)
        ' The downloaded file is deleted after loading, whether the load succeeded or not.
        IO.File.Delete(cFajl)
        If lOk Then
            pt_MsgBox.MsgBox(pt_dic.x("A termék aktiválása megtörtént, a program most újraindul."), MsgBoxStyle.Information, cCim)
            ' A restart follows only a successful load.
            pt.ApplicationRestart()
        Else
            pt_MsgBox.MsgBox(pt_dic.x("Az aktiválás nem sikerült, ellenőrizze az aktiválókódot."), MsgBoxStyle.Exclamation, cCim)
        End If
    End Sub

    Private Sub MegrendelésFeladásaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MegrendelésFeladásaToolStripMenuItem.Click
        pt.WebesPtMegrendelesFeladasa()
    End Sub

    Private Sub ÚjVerzióEllenőrzéseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÚjVerzióEllenőrzéseToolStripMenuItem.Click
        pt.UjVerzioEllenorzese(Me, sender)
    End Sub

    Private Sub ImgyenesTávsegítToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImgyenesTávsegítToolStripMenuItem.Click
        pt.TavsegitsegKerese()
    End Sub

    Private Sub HírlevélFeliratkozásToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HírlevélFeliratkozásToolStripMenuItem.Click
        Dim f As New frm_x_PtHirlevelFeliratkozas
        f.chk_Nem.Visible = False
        ' The current user's e-mail pre-fills the form when it is not empty. The opt-out box is
        ' hidden.
        If pt.Strim(pt.drPt_v_t_felhasznalo_akt("Email")) <> "" Then f.txt_Email.Text = pt.Strim(pt.drPt_v_t_felhasznalo_akt("Email"))
        pt.ShowForm(f, f.ToolTip1, Me, sender, True, False)
    End Sub

    Private Sub NévjegyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NévjegyToolStripMenuItem.Click
        Dim f As New frm_Nevjegy
        pt.ShowForm(f, f.ToolTip1, Me, sender, True, False)
    End Sub

    ''' <summary>
    ''' Online súgó az aktív ablakhoz (a MOST Asztal esetén a program egészéhez).
    ''' </summary>
    Private Sub SúgóToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SúgóToolStripMenuItem1.Click
        Dim fAktiv As Form = ActiveMdiChild
        ' With no active child, or with the desktop active, help is opened for the main form.
        If IsNothing(fAktiv) OrElse fAktiv Is fMostAsztal Then fAktiv = Me
        pt.OnlineSugo(fAktiv)
    End Sub

    Private Sub ZaldaVikSzámlázóÉsHázipénztárProgrambólToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZaldaVikSzámlázóÉsHázipénztárProgrambólToolStripMenuItem.Click
        Dim f As New frm_F_Import
        pt.ShowForm(f, f.ToolTip1, Me, sender, True, True)
    End Sub

    Private Sub ZaldaVikIRATDokumentumkezelőProgrambólToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZaldaVikIRATDokumentumkezelőProgrambólToolStripMenuItem.Click
        Dim f As New frm_F_ImportIratProgrambol
        pt.ShowForm(f, f.ToolTip1, Me, sender, True, True)
    End Sub

    Private Sub AdatátadásKettősKönyvitelreToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdatátadásKettősKönyvitelreToolStripMenuItem.Click
        Dim f As New frm_F_AdatatadasKonyvelesre
        ' The main form's ToolTip1 is passed, not the export window's own.
        pt.ShowForm(f, ToolTip1, Me, sender, False, True)
    End Sub

    ''' <summary>
    ''' Fejlesztői teszt ablak (a gomb csak fejlesztői módban látszik).
    ''' </summary>
    Private Sub cmd_TesztFejlesztes_Click(sender As Object, e As EventArgs) Handles cmd_TesztFejlesztes.Click
        Dim f As New frm_teszt
        ' The test window opens from the button itself, with the main form's ToolTip1.
        pt.ShowForm(f, ToolTip1, Me, cmd_TesztFejlesztes, False, True)
    End Sub

#End Region

End Class
