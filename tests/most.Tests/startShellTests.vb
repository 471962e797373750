' Drives startup, main-window, background-job and communication features end to end through one
' shared MostProgram driver: each test opens menus, forms and buttons, then checks the database,
' registry, files or on-screen state. The helpers type into the text prompt, read grid columns as
' displayed and fill the settings form. SmtpFogado supplies a loopback mail receiver whose
' recorded conversations the e-mail tests inspect. Tests that change settings, restart the program
' or leave rows behind undo those changes, often in Finally blocks, because every test in the
' "Most" collection reuses the same running program and database. Each test ends by asserting,
' through NincsHiba, that no error was raised.
Imports most

''' <summary>
''' Indítás, főablak, háttérfeladatok (J-START-03…21) és e-mail / SMS / telefon (J-COMM-*): a
''' program saját menüin, ablakain és gombjain át, az eredmény az adatbázisban, fájlban, képernyőn.
''' </summary>
<Collection("Most")>
Public Class startShellTests

    ''' <summary>
    ''' Every test acts through this one instance, which xUnit injects from the collection. Windows,
    ''' settings and rows left by one test are therefore still present in the next.
    ''' </summary>
    Private ReadOnly p As MostProgram

    Public Sub New(program As MostProgram)
        p = program
    End Sub

    ' A megnyílt szövegbekérő ablakba írja a szöveget, és megnyomja a Rendben gombot.
    Private Sub SzovegetBeir(cSzoveg As String)
        ' A preceding menu or button action must already have opened the prompt. The closing wait
        ' stops the caller from reading results too early. If validation keeps the prompt open,
        ' that wait is never satisfied.
        Dim f = p.Ablak(Of frm_x_SzovegBeker)()
        p.UI(Sub() f.TextBox1.Text = cSzoveg)
        p.Indit(Sub() f.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() f.IsDisposed OrElse Not f.Visible))
    End Sub

    ' A rács sorai (a megjelenített oszlop értékei).
    Private Function RacsErtekek(g As DataGridView, cOszlop As String) As List(Of String)
        ' The placeholder new row is skipped, so an editable grid adds no blank entry.
        ' FormattedValue returns text as shown on screen: a duration appears as "00:02:30" and an
        ' empty cell as "".
        Return p.UI(Function() g.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(cOszlop).FormattedValue)).ToList())
    End Function

    ' A beállítások ablakban (Fájl > Beállítások) a megnevezett vezérlők értéke, majd Rendben.
    Private Sub Beallitasok(ParamArray aErtekek() As Object)
        ' Arguments come as flat name/value pairs, for example ("set_sql_nud_EmailSmtpPort", 2525)
        ' sets that spinner to 2525. The form is reached through the Settings menu and closed with
        ' OK, so each call saves immediately.
        p.Menu("BeállításokToolStripMenuItem")
        Dim f = p.Ablak(Of frm_F_Beallitasok)()
        p.UI(Sub()
                 For n As Integer = 0 To aErtekek.Length - 1 Step 2
                     ' The recursive Find also reaches controls on nested tabs and panels. Single
                     ' throws if a name matches no control or several. An odd number of arguments
                     ' fails on the n + 1 index.
                     Dim c = f.Controls.Find(CStr(aErtekek(n)), True).Single(), v = aErtekek(n + 1)
                     ' The value is converted to the control's own type. Checkboxes get a Boolean,
                     ' spinners a Decimal (an Integer port becomes a Decimal), and any other
                     ' control receives text.
                     If TypeOf c Is CheckBox Then
                         CType(c, CheckBox).Checked = CBool(v)
                     ElseIf TypeOf c Is NumericUpDown Then
                         CType(c, NumericUpDown).Value = CDec(v)
                     Else
                         c.Text = CStr(v)
                     End If
                 Next
             End Sub)
        p.Indit(Sub() f.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() f.IsDisposed OrElse Not f.Visible))
    End Sub

    ' Helyi SMTP kiszolgáló a teszt idejére: minden kapcsolat teljes párbeszédét (parancsok és levél) gyűjti.
    Private Class SmtpFogado
        Implements IDisposable
        ''' <summary>
        ''' Port 0 lets the operating system choose a free port. The chosen port is read back after
        ''' Start.
        ''' </summary>
        Private ReadOnly l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        ''' <summary>
        ''' Holds one entry per finished connection: every line the client sent, commands and
        ''' message body alike. The queue is concurrent because the listener thread fills it while
        ''' the test thread peeks at it and counts it.
        ''' </summary>
        Public ReadOnly Levelek As New Concurrent.ConcurrentQueue(Of String)
        Public ReadOnly Port As Integer

        Public Sub New()
            l.Start()
            Port = CType(l.LocalEndpoint, Net.IPEndPoint).Port
            ' As a background thread, it never keeps the test process alive.
            Call New Threading.Thread(AddressOf Fut) With {.IsBackground = True}.Start()
        End Sub

        ''' <summary>
        ''' Clients are served one at a time. Each gets a greeting and then one reply per line. DATA
        ''' switches to body mode, where only a lone "." ends the body. QUIT outside body mode
        ''' closes the conversation, and every other command is accepted.
        ''' </summary>
        Private Sub Fut()
            ' Dispose stops the listener, which makes the blocking accept throw. The empty Catch
            ' lets the thread end quietly instead of failing the test.
            Try
                Do
                    ' AutoFlush sends each reply at once, so the client never waits on buffered
                    ' output. CRLF line ends follow SMTP framing.
                    Using c = l.AcceptTcpClient(), s = c.GetStream(), r As New IO.StreamReader(s), w As New IO.StreamWriter(s) With {.AutoFlush = True, .NewLine = vbCrLf}
                        Dim sb As New Text.StringBuilder
                        w.WriteLine("220 teszt ESMTP")
                        Dim cSor As String = r.ReadLine()
                        Dim lAdat As Boolean = False
                        Do Until cSor Is Nothing
                            sb.AppendLine(cSor)
                            If lAdat Then
                                ' While in body mode, command words are not interpreted. A body
                                ' line beginning with QUIT therefore does not end the session.
                                If cSor = "." Then lAdat = False : w.WriteLine("250 ok")
                            ElseIf cSor.ToUpperInvariant().StartsWith("DATA") Then
                                lAdat = True : w.WriteLine("354 tovabb")
                            ElseIf cSor.ToUpperInvariant().StartsWith("QUIT") Then
                                w.WriteLine("221 viszlat")
                                Exit Do
                            Else
                                w.WriteLine("250 ok")
                            End If
                            cSor = r.ReadLine()
                        Loop
                        ' The transcript is queued after either QUIT or the client closing the
                        ' stream (ReadLine returning Nothing). It is therefore visible only once
                        ' the conversation is over.
                        Levelek.Enqueue(sb.ToString())
                    End Using
                Loop
            Catch
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Transcripts already queued stay readable after the listener stops.
            l.Stop()
        End Sub
    End Class

    ''' <summary>
    ''' The menu item toggles, so the test relies on it starting unchecked. It waits for the tick
    ''' and for the registry value "1". Then it shuts down and starts without supplying a login. No
    ''' visible login form may appear, and the status bar must show the test database.
    ''' </summary>
    <Fact>
    Public Sub J_START_03_Belepesi_kepernyo_atlepese_a_kovetkezo_inditaskor_bejelentkezo_ablak_nelkul_lep_be()
        Dim m = CType(p.Menu("BelepesiKepernyoAtlepeseToolStripMenuItem"), ToolStripMenuItem)
        p.Varj(Function() p.UI(Function() m.Checked))
        Assert.Equal("1", p.UI(Function() pt.RegRead("LOGIN_BelepesikepernyoAtlepese", 0)))
        p.Kilepes()
        Assert.Null(p.Inditas(False))
        p.InditasBefejezese()
        Assert.Empty(p.UI(Function() Application.OpenForms.OfType(Of frm_Login)().Where(Function(f) f.Visible).ToList()))
        Assert.Equal(MostProgram.Adatbazis, p.UI(Function() p.Foablak.tsl_Adatbazis.Text))
        Assert.True(p.UI(Function() CType(p.MenuElem("BelepesiKepernyoAtlepeseToolStripMenuItem"), ToolStripMenuItem).Checked))
        ' Kikapcsolva a következő indításkor újra a bejelentkező ablak jön.
        p.Menu("BelepesiKepernyoAtlepeseToolStripMenuItem")
        ' Switching the option back off and waiting for "0" in the registry restores the login
        ' screen for the tests that follow.
        p.Varj(Function() p.UI(Function() pt.RegRead("LOGIN_BelepesikepernyoAtlepese", 0)) = "0")
        p.Ujrainditas()
        p.NincsHiba()
    End Sub

    ''' <summary>
    ''' Each of the two menu items opens the text prompt. The texts land in separate columns of
    ''' pt_t_sz_sablonszoveg.
    ''' </summary>
    <Fact>
    Public Sub J_COMM_07_SMS_sablonszovegek_mentese()
        p.Menu("SMSBeérkezettRendelésSzövegeToolStripMenuItem")
        SzovegetBeir("Kedves Ügyfelünk! A rendelt tétele beérkezett.")
        p.Menu("SMSElkészültJavításSzövegeToolStripMenuItem")
        SzovegetBeir("A javítás elkészült, átvehető.")
        Assert.Equal("Kedves Ügyfelünk! A rendelt tétele beérkezett.", p.SqlErtek("SELECT [SMS beérkezett rendelés szövege] FROM pt_t_sz_sablonszoveg"))
        Assert.Equal("A javítás elkészült, átvehető.", p.SqlErtek("SELECT [SMS elkészült javítás szövege] FROM pt_t_sz_sablonszoveg"))
        ' Újra megnyitva a mentett szöveg jelenik meg; a Mégsem nem változtat rajta.
        p.Menu("SMSElkészültJavításSzövegeToolStripMenuItem")
        Dim f = p.Ablak(Of frm_x_SzovegBeker)()
        Assert.Equal("A javítás elkészült, átvehető.", p.UI(Function() f.TextBox1.Text))
        p.UI(Sub() f.TextBox1.Text = "más")
        ' Cancel must discard the edited text. The count check that follows also shows that
        ' repeated saves reuse one row rather than adding rows.
        p.Indit(Sub() f.cmd_Megsem.PerformClick())
        p.Varj(Function() p.UI(Function() f.IsDisposed OrElse Not f.Visible))
        Assert.Equal(1L, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_t_sz_sablonszoveg")))
        Assert.Equal("A javítás elkészült, átvehető.", p.SqlErtek("SELECT [SMS elkészült javítás szövege] FROM pt_t_sz_sablonszoveg"))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_COMM_06_SMS_kuldes_naplo()
        ' The logged-in test user's id serves as the owner of the inserted log rows.
        Dim nFelh = CInt(p.SqlErtek("SELECT [id] FROM pt_t_felhasznalo WHERE [Bejelentkező név]=?", MostProgram.Felhasznalo))
        p.Sql("INSERT INTO pt_sms_naplo ([pt_t_felhasznalo_id],[Telefonszám],[Üzenet szövege]) VALUES (?,'36301234567','Első üzenet'),(?,'36709876543','Második üzenet') RETURNING [id]", nFelh, nFelh)
        p.Menu("SMSKüldésNaplóToolStripMenuItem")
        Dim f = p.Ablak(Of frm_l_SmsNaplo)()
        Dim g = f.Usr_datagridview1.DataGridView1
        p.Varj(Function() RacsErtekek(g, "Telefonszám").Count >= 2)
        Dim a = RacsErtekek(g, "Telefonszám")
        ' Only the last two rows are compared, because earlier tests may have left rows in the
        ' log. These two are expected at the end of the grid, in insertion order.
        Assert.Equal({"36301234567", "36709876543"}, a.Skip(a.Count - 2))
        Assert.Contains("Második üzenet", RacsErtekek(g, "Üzenet szövege"))
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_COMM_02_Hivasnaplo_a_beszelgetesekkel_es_hosszukkal()
        Dim nFelh = CInt(p.SqlErtek("SELECT [id] FROM pt_t_felhasznalo WHERE [Bejelentkező név]=?", MostProgram.Felhasznalo))
        ' Worked example: the first call connects at now-9 min and ends at now-6 min 30 s, so it
        ' lasted 2 min 30 s. The second was never connected, so both of its times are NULL.
        p.Sql("INSERT INTO pt_telefon_beszelgetes_naplo ([pt_t_felhasznalo_id],[Telefonszám],[Hívás iránya],[Hívás kezdete időpont],[Kapcsolat létrejött időpont],[Kapcsolat befejezve időpont],[Szöveges jegyzet]) VALUES " &
              "(?,'+36301112233','Bejövő',NOW()-INTERVAL '10 minutes',NOW()-INTERVAL '9 minutes',NOW()-INTERVAL '6 minutes 30 seconds','Árajánlatot kért'),(?,'+36209998877','Kimenő',NOW()-INTERVAL '5 minutes',NULL,NULL,'Nem vette fel') RETURNING [id]", nFelh, nFelh)
        p.Menu("HívásnaplóToolStripMenuItem")
        Dim f = p.Ablak(Of frm_x_datagridview)()
        Dim g = f.Usr_datagridview1.DataGridView1
        p.Varj(Function() RacsErtekek(g, "Telefonszám").Count >= 2)
        ' Legújabb elöl; a beszélgetés hossza a kapcsolat létrejöttétől a befejezéséig.
        Assert.Equal({"+36209998877", "+36301112233"}, RacsErtekek(g, "Telefonszám").Take(2))
        ' The second call started later (now-5 min), so it is listed first, and its duration cell
        ' is "" because it has no connection times. The first call's duration shows as "00:02:30".
        Assert.Equal({"", "00:02:30"}, RacsErtekek(g, "Beszélgetés perc").Take(2))
        Assert.Equal("Árajánlatot kért", RacsErtekek(g, "Szöveges jegyzet")(1))
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_START_15_Ablakok_elrendezese()
        p.Menu("SMSKüldésNaplóToolStripMenuItem")
        Dim f1 = p.Ablak(Of frm_l_SmsNaplo)()
        p.Menu("HívásnaplóToolStripMenuItem")
        Dim f2 = p.Ablak(Of frm_x_datagridview)()
        p.Menu("AblakokToolStripMenuItem")
        Assert.True(p.UI(Function() p.Foablak.LépcsőzetesToolStripMenuItem.Enabled))
        p.Menu("FüggőlegesElrendezésToolStripMenuItem")
        ' Bounds are compared only after both child windows are in the normal state, since
        ' maximized windows would share one position.
        p.Varj(Function() p.UI(Function() f1.WindowState = FormWindowState.Normal AndAlso f2.WindowState = FormWindowState.Normal))
        Dim r1 = p.UI(Function() f1.Bounds), r2 = p.UI(Function() f2.Bounds)
        Assert.Equal(r1.Top, r2.Top)
        Assert.NotEqual(r1.Left, r2.Left)
        p.Menu("LépcsőzetesToolStripMenuItem")
        ' Cascading offsets both coordinates. Horizontal tiling keeps Left equal and stacks the
        ' windows vertically. Vertical tiling, checked above, shares Top.
        p.Varj(Function() p.UI(Function() f1.Top <> f2.Top AndAlso f1.Left <> f2.Left))
        p.Menu("VízszintesElrendezésToolStripMenuItem")
        p.Varj(Function() p.UI(Function() f1.Left = f2.Left AndAlso f1.Top <> f2.Top))
        p.UI(Sub()
                 f1.Close()
                 f2.Close()
             End Sub)
        ' Csak a MOST Asztal nyitva: nincs mit elrendezni.
        p.Menu("AblakokToolStripMenuItem")
        ' The Windows menu is opened before Enabled is read. With only the desktop form left, the
        ' cascade item must be disabled.
        Assert.False(p.UI(Function() p.Foablak.LépcsőzetesToolStripMenuItem.Enabled))
        p.NincsHiba()
    End Sub

    ''' <summary>
    ''' The third argument of ProgressBarStart shows the cancel panel. Pressing cancel must disable
    ''' the button and replace the status text until ProgressBarStop hides the panel.
    ''' </summary>
    <Fact>
    Public Sub J_START_17_Hosszu_folyamat_megszakitasa()
        p.UI(Sub() p.Foablak.ProgressBarStart(500, "Próba folyamat", True))
        Assert.True(p.UI(Function() p.Foablak.pnl_ProgressBarMegsem.Visible AndAlso p.Foablak.cmd_ProgressBarMegsem.Enabled))
        p.UI(Sub() p.Foablak.cmd_ProgressBarMegsem.PerformClick())
        Assert.False(p.UI(Function() p.Foablak.cmd_ProgressBarMegsem.Enabled))
        Assert.Equal("Megszakítás folyamatban...", p.UI(Function() p.Foablak.lbl_Szoveg.Text))
        p.UI(Sub() p.Foablak.ProgressBarStop())
        Assert.False(p.UI(Function() p.Foablak.pnl_ProgressBarMegsem.Visible))
        ' A következő folyamat újra megszakítható állapotból indul.
        p.UI(Sub() p.Foablak.ProgressBarStart(10, "Másik", True))
        ' Cancelling must not leak into the next run: a fresh start has the cancel button enabled
        ' again.
        Assert.True(p.UI(Function() p.Foablak.cmd_ProgressBarMegsem.Enabled))
        p.UI(Sub() p.Foablak.ProgressBarStop())
        p.NincsHiba()
    End Sub

    ''' <summary>
    ''' Both status-bar labels open their dialogs. The company-data dialog is cancelled. The
    ''' language dialog is confirmed with its first entry selected, which the test treats as the
    ''' unchanged choice.
    ''' </summary>
    <Fact>
    Public Sub J_START_18_Allapotsor_cegnev_es_nyelv()
        p.Indit(Sub() p.Foablak.tsl_CegNeve.PerformClick())
        Dim c = p.Ablak(Of frm_F_Cegadatok)()
        p.Indit(Sub() c.cmd_Megsem.PerformClick())
        p.Varj(Function() p.UI(Function() c.IsDisposed OrElse Not c.Visible))
        p.Indit(Sub() p.Foablak.tsl_Nyelv.PerformClick())
        Dim n = p.Ablak(Of frm_x_NyelvValasztas)()
        p.Varj(Function() p.UI(Function() n.cmb_Nyelv.SelectedIndex = 0))
        ' A választás változatlan: bezárul, nem indul újra a program.
        p.Indit(Sub() n.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() n.IsDisposed OrElse Not n.Visible))
        ' Confirming the unchanged language must leave the current main window open and
        ' undisposed.
        Assert.True(p.UI(Function() p.Foablak.Visible AndAlso Not p.Foablak.IsDisposed))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_COMM_04_Teszt_email_kuldese_a_beallitott_SMTP_kiszolgalon_at()
        ' The settings point the program at the loopback receiver's port with SSL off, because the
        ' receiver speaks only plain text. The Using block stops the listener at the end.
        Using smtp As New SmtpFogado
            Beallitasok("set_sql_txt_EmailSmtpSzerver", "127.0.0.1", "set_sql_nud_EmailSmtpPort", smtp.Port, "set_sql_txt_EmailSmtpEmail", "iroda@pelda.example", "set_sql_chk_EmailSmtpSSLTLS", False)
            p.Menu("TesztEmailKüldéseToolStripMenuItem")
            ' Üres címzett: a bekérő ablak nem engedi tovább.
            Dim f = p.Ablak(Of frm_x_SzovegBeker)()
            ' The empty-recipient case clicks through p.UI, not p.Indit, because the prompt stays
            ' open with an error on the text box.
            p.UI(Sub() f.TextBox1.Text = "")
            p.UI(Sub() f.cmd_Rendben.PerformClick())
            Assert.True(p.UI(Function() f.Visible AndAlso f.ErrorProvider1.GetError(f.TextBox1) <> ""))
            SzovegetBeir("vevo@pelda.example")
            Assert.Contains("A teszt e-mail elküldve: vevo@pelda.example", p.Valasz("A teszt e-mail elküldve", DialogResult.OK))
            Dim cLevel As String = Nothing
            ' TryPeek fills cLevel with the first finished conversation once the program's client
            ' has quit.
            p.Varj(Function() smtp.Levelek.TryPeek(cLevel))
            Assert.Contains("MAIL FROM:<iroda@pelda.example>", cLevel)
            Assert.Contains("RCPT TO:<vevo@pelda.example>", cLevel)
        End Using
        ' The log is read after the receiver has been disposed. The newest row must record the
        ' recipient, a subject starting with "Teszt email - ", success and the server name entered
        ' in the settings.
        Dim dt = p.Sql("SELECT [Címzett email címek],[Tárgy],[Sikeres],[SMTP szerver neve] FROM pt_email_kuldes_naplo ORDER BY [id] DESC LIMIT 1")
        Assert.Equal("vevo@pelda.example", dt.Rows(0)(0))
        Assert.StartsWith("Teszt email - ", CStr(dt.Rows(0)(1)))
        Assert.True(CBool(dt.Rows(0)(2)))
        Assert.Equal("127.0.0.1", dt.Rows(0)(3))
        p.NincsHiba()
    End Sub

    ''' <summary>
    ''' Two failure paths. With no server configured, the program offers the settings and the test
    ''' answers No. With an unreachable server, the program shows an error and writes a failed log
    ''' row.
    ''' </summary>
    <Fact>
    Public Sub J_COMM_04_Email_kuldes_beallitas_nelkul_es_eleretlen_kiszolgalonal()
        ' Nincs SMTP kiszolgáló: a program a beállítást kínálja, küldés és napló nincs.
        Beallitasok("set_sql_txt_EmailSmtpSzerver", "")
        ' The count taken here must be unchanged after the declined prompt, and exactly one higher
        ' after the failed send.
        Dim nNaplo = CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_email_kuldes_naplo"))
        p.Menu("TesztEmailKüldéseToolStripMenuItem")
        SzovegetBeir("vevo@pelda.example")
        p.Valasz("nincsenek megadva, beállítja most?", DialogResult.No)
        Assert.Equal(nNaplo, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_email_kuldes_naplo")))
        ' A kiszolgáló nem érhető el: hibajelzés, a napló sikertelen küldést és az okát őrzi.
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim nPort = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Beallitasok("set_sql_txt_EmailSmtpSzerver", "127.0.0.1", "set_sql_nud_EmailSmtpPort", nPort, "set_sql_txt_EmailSmtpEmail", "iroda@pelda.example")
        p.Menu("TesztEmailKüldéseToolStripMenuItem")
        SzovegetBeir("vevo@pelda.example")
        ' The expected error is consumed here. The log row with its failure text may be written
        ' slightly later, so its count is awaited.
        p.VartHiba("Email küldése NEM sikerült!")
        p.Varj(Function() CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_email_kuldes_naplo")) = nNaplo + 1)
        Dim dt = p.Sql("SELECT [Sikeres],[Hibaüzenet] FROM pt_email_kuldes_naplo ORDER BY [id] DESC LIMIT 1")
        Assert.False(CBool(dt.Rows(0)(0)))
        Assert.NotEqual("", CStr(dt.Rows(0)(1)))
        ' No visible form may carry a success message. A form whose message text comes back as
        ' Nothing is treated as "".
        Assert.Empty(p.UI(Function() Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso If(MostProgram.UzenetSzovege(x), "").Contains("elküldve")).ToList()))
        p.NincsHiba()
    End Sub

    ''' <summary>
    ''' Adds a VoIP connection through the generic master-data editor. It checks the required-field
    ''' validation, the stored values, the default port, the encrypted password and the refreshed
    ''' grid.
    ''' </summary>
    <Fact>
    Public Sub J_COMM_03_VoIP_kapcsolat_felvitele()
        p.Menu("VoIPKapcsolatToolStripMenuItem")
        Dim f = p.Ablak(Of frm_t_Torzskarbantarto)()
        ' The add button is clicked only after the load timer has stopped and the button is
        ' enabled, that is, after the grid has loaded.
        p.Varj(Function() p.UI(Function() Not f.tmr_Load.Enabled AndAlso f.cmd_Felvitel.Enabled))
        p.Indit(Sub() f.cmd_Felvitel.PerformClick())
        Dim a = p.Ablak(Of frm_t_Torzskarbantarto_Adatlap)()
        ' Input controls are named by field position. If "Jelszó" is the third entry of k_mind,
        ' its control is "input_2". An unknown label gives index -1, so Single fails on the
        ' missing "input_-1".
        Dim Mezo = Function(cText As String) a.Controls.Find("input_" & Array.FindIndex(a.k_mind, Function(k) k.cText = cText), True).Single()
        p.UI(Sub()
                 Mezo("Kijelzett név").Text = "Iroda 1"
                 Mezo("Felhasználó").Text = "101"
                 Mezo("Jelszó").Text = "titok"
                 Dim cmb = CType(Mezo("MOST Felhasználó"), ComboBox)
                 cmb.SelectedIndex = cmb.FindStringExact(CStr(p.SqlErtek("SELECT [Név] FROM pt_t_felhasznalo WHERE [Bejelentkező név]=?", MostProgram.Felhasznalo)))
             End Sub)
        ' A SIP szerver kötelező.
        p.UI(Sub() a.cmd_Rendben.PerformClick())
        ' With the server field empty, OK must keep the form open and mark that field.
        Assert.True(p.UI(Function() a.Visible AndAlso a.ErrorProvider1.GetError(Mezo("Proxy vagy szerver")) <> ""))
        p.UI(Sub() Mezo("Proxy vagy szerver").Text = "sip.pelda.example")
        p.UI(Sub() a.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() a.IsDisposed OrElse Not a.Visible))
        Dim dt = p.Sql("SELECT [Kijelzett név],[Port],[Proxy vagy szerver],[MOST Felhasználó pt_t_felhasznalo_id] FROM pt_telefon_voip_kapcsolat WHERE [Felhasználó]='101'")
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("Iroda 1", dt.Rows(0)(0))
        ' The port was never typed, so "5060" comes from the form's default. It is compared as
        ' text.
        Assert.Equal("5060", dt.Rows(0)(1))
        Assert.Equal("sip.pelda.example", dt.Rows(0)(2))
        Assert.Equal(CInt(p.SqlErtek("SELECT [id] FROM pt_t_felhasznalo WHERE [Bejelentkező név]=?", MostProgram.Felhasznalo)), CInt(dt.Rows(0)(3)))
        ' A jelszó titkosítva tárolódik: a híváskezelő (frm_Telefon) DecryptData-val olvassa.
        Dim cJelszo = CStr(p.SqlErtek("SELECT [Jelszó] FROM pt_telefon_voip_kapcsolat WHERE [Felhasználó]='101'"))
        ' The stored password must differ from the typed one but decrypt back to it with
        ' pt.DecryptData.
        Assert.NotEqual("titok", cJelszo)
        Assert.Equal("titok", p.UI(Function() pt.DecryptData(cJelszo)))
        p.Varj(Function() RacsErtekek(f.Usr_datagridview1.DataGridView1, "Kijelzett név").Contains("Iroda 1"))
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_COMM_01_Hivaskezelo_inditasa_a_felhasznalo_VoIP_kapcsolataval()
        Dim nFelh = CInt(p.SqlErtek("SELECT [id] FROM pt_t_felhasznalo WHERE [Bejelentkező név]=?", MostProgram.Felhasznalo))
        ' Removing this user's connections makes the "no connection" message reachable. The
        ' RETURNING clause is kept as in the other statements passed to p.Sql.
        p.Sql("DELETE FROM pt_telefon_voip_kapcsolat WHERE [MOST Felhasználó pt_t_felhasznalo_id]=? RETURNING [id]", nFelh)
        ' A telefon SDK a futtató program mellett keresendő (itt a tesztfuttató): nélküle a telepítést kínálja.
        Dim cSdk = IO.Path.Combine(Application.StartupPath, "SIPVoIPSDK.dll")
        ' Deleting the library next to Application.StartupPath makes the first start offer
        ' installation, which is declined. The copy made next comes from the already loaded
        ' assembly that defines the referenced type.
        IO.File.Delete(cSdk)
        p.Menu("HíváskezelőIndításaToolStripMenuItem")
        p.Valasz("A Telefon Modul nincs telepítve.", DialogResult.No)
        IO.File.Copy(GetType(SIPVoipSDK.CAbtoPhoneClass).Assembly.Location, cSdk)
        Try
            ' Kapcsolat nélkül a program megmondja, hol kell beállítani.
            p.Menu("HíváskezelőIndításaToolStripMenuItem")
            p.Valasz("Telefon / Beállítás / VoIP kapcsolat", DialogResult.OK)
            p.Sql("INSERT INTO pt_telefon_voip_kapcsolat ([Kijelzett név],[Felhasználó],[Proxy vagy szerver],[Port],[MOST Felhasználó pt_t_felhasznalo_id]) VALUES ('Recepció','102','sip.pelda.example','5060',?) RETURNING [id]", nFelh)
            ' Bemutató üzemmódban (a program pillanatnyi lDemo állapota szerint) a 3 perces korlátot jelzi.
            Dim lDemo = p.UI(Function() pt.lDemo)
            p.Menu("HíváskezelőIndításaToolStripMenuItem")
            ' The bemutató prompt appears only in demo mode, so it is answered only when pt.lDemo
            ' is set at this moment.
            If lDemo Then p.Valasz("bemutató változatát", DialogResult.OK)
            ' Nincs SIP kiszolgáló: a regisztráció sikertelen, ahogy a program jelzi.
            Assert.Contains("Sikertelen VoIP bejelentkezés!", p.VartHiba("Sikertelen VoIP bejelentkezés!"))
            Dim t = p.Ablak(Of frm_Telefon)()
            Assert.Equal("Híváskezelő - Recepció", p.UI(Function() t.Text))
            ' After the failed registration, the connection's status column must become 2. After
            ' the program exits, it must be 1.
            p.Varj(Function() CInt(p.SqlErtek("SELECT [pt_x_telefonstatusz_id] FROM pt_telefon_voip_kapcsolat WHERE [Felhasználó]='102'")) = 2)
            ' Bezárásra a híváskezelő a háttérben marad; a menüből újra előjön.
            p.UI(Sub() t.Close())
            ' Closing only hides the call handler, so the same instance comes back when the menu
            ' item is chosen again.
            Assert.False(p.UI(Function() t.Visible OrElse t.IsDisposed))
            p.Menu("HíváskezelőIndításaToolStripMenuItem")
            p.Varj(Function() p.UI(Function() t.Visible))
            ' Kilépéskor a program figyelmeztet, hogy a híváskezelő is bezárul.
            Dim fRegi = p.Foablak
            p.Menu("KilépésToolStripMenuItem")
            p.Valasz("Biztosan kilép?", DialogResult.Yes)
            ' The old main window is watched directly because a restart replaces p.Foablak. The
            ' second argument widens the wait for the slower shutdown.
            p.Varj(Function() fRegi.IsDisposed, 60)
            Assert.Equal(1, CInt(p.SqlErtek("SELECT [pt_x_telefonstatusz_id] FROM pt_telefon_voip_kapcsolat WHERE [Felhasználó]='102'")))
            ' The restart and login leave a running, logged-in program for later tests. The
            ' library copy is deleted in Finally either way.
            p.Bejelentkezes(p.Inditas())
            p.InditasBefejezese()
        Finally
            IO.File.Delete(cSdk)
        End Try
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_COMM_05_Altalanos_email_a_kijelolt_bizonylatok_ugyfeleinek()
        ' Two customers and three documents, the first customer owning two. The e-mail list must
        ' therefore hold two addresses with no duplicates.
        Dim nU1 = CInt(p.SqlErtek("INSERT INTO pt_t_ugyfel ([Számlázási név],[Email]) VALUES ('Levél Kft.','level@pelda.example') RETURNING [id]"))
        Dim nU2 = CInt(p.SqlErtek("INSERT INTO pt_t_ugyfel ([Számlázási név],[Email]) VALUES ('Posta Bt.','posta@pelda.example') RETURNING [id]"))
        For Each u In {nU1, nU2, nU1}
            ' The CTE inserts a document header and feeds its returned id into one line item. Each
            ' document number is "EMAIL-" followed by the customer id, so the first customer's two
            ' documents share a number.
            p.Sql("WITH f AS (INSERT INTO pt_m_bizonylat_fej ([pt_x_bizonylattipus_id],[pt_t_bizonylat_tombok_id],[Kelt],[Teljesítés dátuma],[Fizetési határidő],[pt_t_ugyfel_id],[Ügyfél neve],[Bizonylat sorszám],[tmp],[Érvénytelen],[Érvénytelenített számla pt_m_bizonylat_fej_id],[Pénznem]) " &
                  "VALUES (4,5,CURRENT_DATE,CURRENT_DATE,CURRENT_DATE,?,'x','EMAIL-'||?,FALSE,FALSE,0,'HUF') RETURNING [id]) INSERT INTO pt_m_bizonylat_tetel ([pt_m_bizonylat_fej_id],[Tétel megnevezés],[Mennyiség]) SELECT [id],'Munkadíj',1 FROM f RETURNING [id]", u, u)
        Next
        Using smtp As New SmtpFogado
            Beallitasok("set_sql_txt_EmailSmtpSzerver", "127.0.0.1", "set_sql_nud_EmailSmtpPort", smtp.Port, "set_sql_txt_EmailSmtpEmail", "iroda@pelda.example", "set_sql_chk_EmailSmtpSSLTLS", False)
            p.Menu("ÁrajánlatokMegtekintéseToolStripMenuItem")
            Dim f = p.Ablak(Of frm_M_BizonylatMuveletek)()
            Dim g = f.UsrGrd_Bizonylatok.DataGridView1
            ' Waits until exactly the three new documents are listed, so the selection below
            ' covers all of them.
            p.Varj(Function() RacsErtekek(g, "Bizonylat sorszám").Where(Function(c) c.StartsWith("EMAIL-")).Count() = 3)
            ' A három bizonylat kijelölése (két ügyfél, az egyiknek két bizonylata).
            p.UI(Sub()
                     g.ClearSelection()
                     For Each sor In g.Rows.Cast(Of DataGridViewRow)().Where(Function(x) CStr(x.Cells("Bizonylat sorszám").Value).StartsWith("EMAIL-"))
                         sor.Selected = True
                     Next
                 End Sub)
            Assert.Equal(3, p.UI(Function() g.SelectedRows.Count))
            p.Indit(Sub() f.ÁltalánosEmailKüldéseToolStripMenuItem.PerformClick())
            Dim e = p.Ablak(Of frm_X_EmailKuldese)()
            ' Three selected documents yield two recipients, in this order, with the repeated
            ' address listed once.
            Assert.Equal({"level@pelda.example", "posta@pelda.example"}, p.UI(Function() e.lst_EmailCimlista.Items.Cast(Of String)().ToArray()))
            ' Tárgy nélkül nem küld.
            p.UI(Sub() e.cmd_Rendben.PerformClick())
            ' Sending without a subject must keep the form open and flag the subject box.
            Assert.True(p.UI(Function() e.Visible AndAlso e.ErrorProvider1.GetError(e.txt_Targy) <> ""))
            p.UI(Sub()
                     e.txt_Targy.Text = "Ajánlatunk"
                     e.UsrRichText_Szoveg.RichTextBox1.Text = "Tisztelt Partnerünk!"
                     e.rdo_TobbEmeailEgyesevel.Checked = True
                 End Sub)
            p.Indit(Sub() e.cmd_Rendben.PerformClick())
            ' The confirmation is matched by the text of the one-by-one radio button. Choosing Yes
            ' sends a separate mail to each address, and the summary must report two.
            p.Valasz(p.UI(Function() e.rdo_TobbEmeailEgyesevel.Text), DialogResult.Yes)
            Assert.Contains("Összesen 2 email lett kiküldve.", p.Valasz("email lett kiküldve", DialogResult.OK))
            p.Varj(Function() smtp.Levelek.Count = 2)
            ' Címenként külön levél.
            Assert.Single(smtp.Levelek, Function(l) l.Contains("RCPT TO:<level@pelda.example>") AndAlso Not l.Contains("posta@"))
            Assert.Single(smtp.Levelek, Function(l) l.Contains("RCPT TO:<posta@pelda.example>"))
            Assert.Equal({"level@pelda.example|Ajánlatunk", "posta@pelda.example|Ajánlatunk"}, p.Sql("SELECT [Címzett email címek] || '|' || [Tárgy] FROM pt_email_kuldes_naplo WHERE [Sikeres] ORDER BY [id] DESC LIMIT 2").Rows.Cast(Of DataRow)().Select(Function(x) CStr(x(0))).OrderBy(Function(x) x).ToArray())
            p.UI(Sub() f.Close())
        End Using
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_START_21_Ertesitesek_lejart_befizetetlen_szamla_es_beallitasa()
        ' Darab counts distinct outgoing invoices (type 3) that are final, valid, past their due
        ' date and have a remaining balance of at least 1 in absolute value. It uses the same
        ' filter the notification is expected to report.
        Dim m = p.Foablak.BefizetetlenKimenőSzámlákToolStripMenuItem
        Dim Darab = Function() CInt(p.SqlErtek("SELECT COUNT(DISTINCT [pt_m_bizonylat_fej_id]) FROM pt_v_m_bizonylat_tetel WHERE [pt_x_bizonylattipus_id]=3 AND [tmp]=FALSE AND [Érvénytelen]=FALSE AND ABS([Hátralék])>=1 AND [Fizetési határidő]<CURRENT_DATE"))
        Dim nElotte = Darab()
        ' Lejárt, ki nem fizetett és még le nem járt kimenő számla: csak az első számít.
        For Each n In {-5, 10}
            ' Due dates of today-5 and today+10: only the first is overdue, so the count rises by
            ' exactly one.
            p.Sql("WITH f AS (INSERT INTO pt_m_bizonylat_fej ([pt_x_bizonylattipus_id],[pt_t_bizonylat_tombok_id],[Kelt],[Teljesítés dátuma],[Fizetési határidő],[Ügyfél neve],[Bizonylat sorszám],[tmp],[Érvénytelen],[Érvénytelenített számla pt_m_bizonylat_fej_id],[Pénznem],[Bizonylat bruttó érték]) " &
                  "VALUES (3,3,CURRENT_DATE-20,CURRENT_DATE-20,CURRENT_DATE+?,'Késő Kft.','ERT-'||?,FALSE,FALSE,0,'HUF',12700) RETURNING [id]) INSERT INTO pt_m_bizonylat_tetel ([pt_m_bizonylat_fej_id],[Tétel megnevezés],[Mennyiség]) SELECT [id],'Szerviz',1 FROM f RETURNING [id]", n, n)
        Next
        Assert.Equal(nElotte + 1, Darab())
        p.UI(Sub() p.Foablak.cmd_Ertesitesek.PerformButtonClick())
        p.Varj(Function() p.UI(Function() p.Foablak.cmd_Ertesitesek.DropDown.Visible))
        Assert.True(p.UI(Function() m.Visible))
        ' The menu text must carry the count, for example "Befizetetlen kimenő számlák (4)" when
        ' three overdue invoices already existed.
        Assert.Equal("Befizetetlen kimenő számlák (" & nElotte + 1 & ")", p.UI(Function() m.Text))
        Assert.StartsWith("Értesítések (", p.UI(Function() p.Foablak.cmd_Ertesitesek.Text))
        ' A beállításban kikapcsolva nem jelenik meg, a darabszámba sem számít.
        p.UI(Sub() p.Foablak.cmd_Ertesitesek.HideDropDown())
        ' The overall button text is saved before the notification is disabled. It must change
        ' while the item is off and return to the same text once the item is back on, so the total
        ' includes this item's count.
        Dim cOsszesElotte = p.UI(Function() p.Foablak.cmd_Ertesitesek.Text)
        p.Indit(Sub() p.Foablak.BeállításToolStripMenuItem1.PerformClick())
        Dim b = p.Ablak(Of frm_Main_ErtesitesekBeallitasa)()
        Assert.True(p.UI(Function() b.chk_BefizetetlenKimenőSzámlákToolStripMenuItem.Checked))
        p.UI(Sub() b.chk_BefizetetlenKimenőSzámlákToolStripMenuItem.Checked = False)
        p.Indit(Sub() b.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() b.IsDisposed OrElse Not b.Visible))
        p.Varj(Function() p.UI(Function() Not m.Available AndAlso p.Foablak.cmd_Ertesitesek.Text <> cOsszesElotte))
        ' Visszakapcsolva újra látszik.
        p.Indit(Sub() p.Foablak.BeállításToolStripMenuItem1.PerformClick())
        b = p.Ablak(Of frm_Main_ErtesitesekBeallitasa)()
        Assert.False(p.UI(Function() b.chk_BefizetetlenKimenőSzámlákToolStripMenuItem.Checked))
        p.UI(Sub() b.chk_BefizetetlenKimenőSzámlákToolStripMenuItem.Checked = True)
        p.Indit(Sub() b.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() b.IsDisposed OrElse Not b.Visible))
        p.Varj(Function() p.UI(Function() m.Available AndAlso p.Foablak.cmd_Ertesitesek.Text = cOsszesElotte))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_START_16_Egyedi_eszkoztar_beallitasa_gombja_es_eredeti_allapota()
        Dim nFelh = CInt(p.SqlErtek("SELECT [id] FROM pt_t_felhasznalo WHERE [Bejelentkező név]=?", MostProgram.Felhasznalo))
        ' Customizes the toolbar. An empty selection is refused. Choosing two Telefon items stores
        ' two rows and puts two buttons first. Resetting deletes the rows and restarts with the
        ' factory toolbar.
        p.Indit(Sub() p.Foablak.cmd_fix_EgyediToolbarBeallitasa.PerformClick())
        Dim f = p.Ablak(Of frm_x_Menubartestreszabasa)()
        ' Semmi sincs bejelölve: nem menti.
        p.UI(Sub() f.cmd_Rendben.PerformClick())
        Assert.True(p.UI(Function() f.Visible AndAlso f.ErrorProvider1.GetError(f.Label2) <> ""))
        p.UI(Sub()
                 Dim t = f.TreeView1.Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = "Telefon")
                 t.Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = "Hívásnapló").Checked = True
                 t.Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = "Híváskezelő indítása").Checked = True
             End Sub)
        p.Indit(Sub() f.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() f.IsDisposed OrElse Not f.Visible))
        ' Rows are sorted by the "main menu|item" text, so Híváskezelő indítása sorts before
        ' Hívásnapló.
        Assert.Equal({"Telefon|Híváskezelő indítása", "Telefon|Hívásnapló"}, p.Sql("SELECT [Főmenü neve] || '|' || [Menüpont neve] FROM pt_x_egyeditoolbar WHERE [pt_t_felhasznalo_id]=? ORDER BY 1", nFelh).Rows.Cast(Of DataRow)().Select(Function(x) CStr(x(0))).ToArray())
        ' Az eszköztáron az egyedi gombok állnak elöl, a gyári gombok helyett; a gomb a menüpontot indítja.
        p.Varj(Function() p.UI(Function() p.Foablak.ToolStrip1.Items(0).Name = "egyedi_HíváskezelőIndításaToolStripMenuItem" AndAlso p.Foablak.ToolStrip1.Items(1).Name = "egyedi_HívásnaplóToolStripMenuItem"))
        ' The custom buttons are named "egyedi_" plus the menu item's name and stand first. The
        ' factory new-invoice button must no longer be available.
        Assert.False(p.UI(Function() p.Foablak.cmd_ÚjSzámlaKészítéseToolStripMenuItem.Available))
        p.Indit(Sub() p.Foablak.ToolStrip1.Items(1).PerformClick())
        Dim h = p.Ablak(Of frm_x_datagridview)()
        Assert.Equal(p.UI(Function() p.Foablak.HívásnaplóToolStripMenuItem.Text), p.UI(Function() h.Text))
        p.UI(Sub() h.Close())
        ' Eredeti állapot: a sorok törlődnek, a program újraindul a gyári eszköztárral.
        p.Indit(Sub() p.Foablak.cmd_fix_EgyediToolbarBeallitasa.PerformClick())
        f = p.Ablak(Of frm_x_Menubartestreszabasa)()
        ' The link's tooltip text serves as the confirmation question. At most its first 20
        ' characters are matched, and Math.Min handles a shorter tooltip.
        Dim cKerdes = p.UI(Function() f.ToolTip1.GetToolTip(f.lnk_EredetiAllapot))
        ' A hivatkozás kezelőjéből jövő újraindítási kivétel (Restart) a program saját hibájaként jelenjen meg.
        p.Indit(Sub()
                    Try
                        MostProgram.Kattint(f.lnk_EredetiAllapot)
                    Catch ex As Reflection.TargetInvocationException
                        ' ExceptionDispatchInfo rethrows the inner exception with its original
                        ' stack trace, instead of the wrapper that the reflection call adds.
                        Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
                    End Try
                End Sub)
        p.Valasz(cKerdes.Substring(0, Math.Min(20, cKerdes.Length)), DialogResult.Yes)
        p.Valasz("A program most újraindul.", DialogResult.OK)
        ' A tesztfuttatóban az újraindítás nem zárja be a programot: a nyitva maradt ablakot a felhasználó zárja be.
        p.Indit(Sub() f.cmd_Megsem.PerformClick())
        ' After the restart, the user's rows must be gone and no "egyedi_" item may remain on the
        ' toolbar.
        p.Ujraindulas()
        Assert.Equal(0L, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_x_egyeditoolbar WHERE [pt_t_felhasznalo_id]=?", nFelh)))
        Assert.Empty(p.UI(Function() p.Foablak.ToolStrip1.Items.Cast(Of ToolStripItem)().Where(Function(x) x.Name.StartsWith("egyedi_")).ToList()))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_START_14_MOST_Asztal_egyedi_hatterkepe_es_egyszinu_hattere()
        ' A 40×30 red PNG in the temp folder serves as the custom desktop image. The restored
        ' background is recognised by its size.
        Dim cKep = IO.Path.Combine(IO.Path.GetTempPath(), "most_start_hatter.png")
        Using b As New Drawing.Bitmap(40, 30)
            Drawing.Graphics.FromImage(b).Clear(Drawing.Color.Red)
            b.Save(cKep, Drawing.Imaging.ImageFormat.Png)
        End Using
        Dim a = p.Ablak(Of frm_x_MostAsztal)()
        ' Az asztal hivatkozása a beállítások Megjelenés fülét nyitja; egyedi kép a fájlválasztóból.
        p.Indit(Sub() MostProgram.Kattint(a.lnk_Hatterkep))
        Dim f = p.Ablak(Of frm_F_Beallitasok)()
        p.Indit(Sub() MostProgram.Kattint(f.lnk_EgyediKepMegadasa))
        ' The file dialog opened by the link receives the temp path. The test then waits for the
        ' custom radio button and the preview before saving.
        p.FajlValasztas(cKep)
        p.Varj(Function() p.UI(Function() f.set_sql_rdo_HatterEgyedi.Checked AndAlso f.pct_Hatterkep.Image IsNot Nothing))
        p.Indit(Sub() f.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() f.IsDisposed OrElse Not f.Visible))
        Dim dt = p.Sql("SELECT [Fájl tartalma],[Fájl mérete (bájt)],[Fájl neve] FROM pt_fajltarolo WHERE [Megnevezés]='programhatter'")
        Assert.Equal(1, dt.Rows.Count)
        ' The stored content may be longer than the file, so only the first "Fájl mérete (bájt)"
        ' bytes are compared with the original.
        Assert.Equal(IO.File.ReadAllBytes(cKep), CType(dt.Rows(0)(0), Byte()).Take(CInt(dt.Rows(0)(1))).ToArray())
        Assert.Equal("most_start_hatter.png", dt.Rows(0)(2))
        p.Varj(Function() p.UI(Function() a.BackgroundImage IsNot Nothing AndAlso a.BackgroundImage.Size = New Drawing.Size(40, 30)))
        ' Egyszínű háttér: a kép eltűnik, a mentett szín látszik.
        p.Indit(Sub() MostProgram.Kattint(a.lnk_Hatterkep))
        f = p.Ablak(Of frm_F_Beallitasok)()
        p.UI(Sub() f.set_sql_rdo_HatterSzin.Checked = True)
        p.Indit(Sub() f.cmd_Rendben.PerformClick())
        p.Varj(Function() p.UI(Function() f.IsDisposed OrElse Not f.Visible))
        p.Varj(Function() p.UI(Function() a.BackgroundImage Is Nothing))
        ' The solid colour is read from the registry as an integer, converted with
        ' pt.Integer2Color and compared by ARGB with the desktop's BackColor.
        Assert.Equal(pt.Integer2Color(p.UI(Function() pt.RegRead_AB("AsztalHatterénekSzíne", 0, True, 0))).ToArgb(), p.UI(Function() a.BackColor.ToArgb()))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_START_13_Foablak_helye_es_merete_a_kovetkezo_inditaskor()
        ' These registry keys are spelled exactly as the program uses them. Their old values, the
        ' old bounds and the old window state are saved so the Finally block can restore all of
        ' them.
        Dim aKulcsok = {"FORM_MAIN_LEFT", "FORM_MAIN_TOP,", "FORM_MAIN_WIDTH", "FORM_MAIN_HEIGHT", "FORM_MAIN_WINDOWSTATE"}
        Dim aRegi = p.UI(Function() aKulcsok.Select(Function(k) CStr(pt.RegRead(k, ""))).ToArray())
        Dim rRegi = p.UI(Function() p.Foablak.Bounds), nRegiAllapot = p.UI(Function() p.Foablak.WindowState)
        Dim rUj As New Drawing.Rectangle(30, 40, 1100, 700)
        Try
            ' A legkisebb méret 1024 x 600: kisebbre nem húzható.
            p.UI(Sub()
                     p.Foablak.WindowState = FormWindowState.Normal
                     p.Foablak.Size = New Drawing.Size(800, 500)
                 End Sub)
            ' Requesting 800×500 must be clamped to the minimum of 1024×600.
            Assert.Equal(New Drawing.Size(1024, 600), p.UI(Function() p.Foablak.Size))
            ' Áthelyezéskor a helyét és méretét megjegyzi.
            p.UI(Sub() p.Foablak.Bounds = rUj)
            ' Moving to (30, 40) at 1100×700 must write each value to the registry as text, for
            ' example the width as "1100".
            p.Varj(Function() p.UI(Function() pt.RegRead("FORM_MAIN_LEFT", "") = "30" AndAlso pt.RegRead("FORM_MAIN_TOP,", "") = "40" AndAlso pt.RegRead("FORM_MAIN_WIDTH", "") = "1100" AndAlso pt.RegRead("FORM_MAIN_HEIGHT", "") = "700"))
            p.Ujrainditas()
            ' After the restart, the main window must reappear at exactly those bounds.
            Assert.Equal(rUj, p.UI(Function() p.Foablak.Bounds))
            ' A MOST Asztal az új főablakban is kitölti a munkaterületet.
            Assert.Equal(FormWindowState.Maximized, p.UI(Function() p.Ablak(Of frm_x_MostAsztal)().WindowState))
        Finally
            ' A többi teszt a korábbi ablakkal és beállítással fut tovább.
            p.UI(Sub()
                     p.Foablak.Bounds = rRegi
                     p.Foablak.WindowState = nRegiAllapot
                     ' The saved strings are written back key by key, so later restarts use the
                     ' earlier geometry.
                     For i = 0 To aKulcsok.Length - 1
                         pt.RegWrite(aKulcsok(i), aRegi(i))
                     Next
                 End Sub)
        End Try
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_START_11_Napi_elso_belepeskor_automata_biztonsagi_mentes()
        ' A fresh, empty temp directory ensures any backup found there was made by this test.
        Dim cKonyvtar = IO.Path.Combine(IO.Path.GetTempPath(), "most_start_mentes")
        If IO.Directory.Exists(cKonyvtar) Then IO.Directory.Delete(cKonyvtar, True)
        IO.Directory.CreateDirectory(cKonyvtar)
        Beallitasok("set_reg_txt_BiztonsagiMentesKonyvtara", cKonyvtar, "set_reg_chk_NekeszuljonBiztonsagiMentes", False)
        Try
            p.Ujrainditas()
            ' Weekdays map Monday to 1 … Sunday to 7, since Sunday's enum value 0 is replaced by
            ' 7. For example, on a Wednesday the file is "pt_most_<database>_3.mostbak".
            Dim cFajl = IO.Path.Combine(cKonyvtar, "pt_most_" & MostProgram.Adatbazis & "_" & If(Now.DayOfWeek = DayOfWeek.Sunday, 7, CInt(Now.DayOfWeek)) & ".mostbak")
            ' A teljes adatbázis mentése (a program saját mentés formátumában).
            p.Varj(Function() IO.File.Exists(cFajl) AndAlso New IO.FileInfo(cFajl).Length > 10000, 120)
            ' A mai mentés már elkészült: a következő belépés nem menti újra.
            IO.File.WriteAllText(cFajl, "mai mentés")
            p.Ujrainditas()
            ' The marker text survives the second restart, which shows that only one backup is
            ' made per day.
            Assert.Equal("mai mentés", IO.File.ReadAllText(cFajl))
        Finally
            ' Clearing the directory setting keeps later restarts from writing backups.
            Beallitasok("set_reg_txt_BiztonsagiMentesKonyvtara", "")
        End Try
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_START_05_Tura_uzemmod_belepes_az_uj_adatbazis_Rendszergazda_jelszavaval()
        ' Setting the tour-mode keys, the central server and the central database makes the next
        ' start open the tour login and the tour main window instead of the normal ones.
        p.UI(Sub()
                 pt.RegWrite("TURA_UZEMMOD", 1)
                 pt.RegWrite("KOZPONTI_SZERVER", "127.0.0.1")
                 pt.RegWrite("KOZPONTI_ADATBAZIS", MostProgram.Adatbazis)
             End Sub)
        p.Kilepes()
        p.Inditas(False)
        Dim l = p.Ablak(Of frm_tura_login)()
        Dim t = p.Ablak(Of frm_tura_main)()
        Try
            ' Hibás jelszóval nem lép be, a belépő ablak nyitva marad.
            p.UI(Sub()
                     l.txt_Nev.Text = MostProgram.Felhasznalo
                     l.txt_Jelszo.Text = "rossz"
                     l.cmd_Rendben.PerformClick()
                 End Sub)
            ' A wrong password leaves the login open with this message on Label1. The click goes
            ' through p.UI because no further dialog follows.
            Assert.Equal("A megadott név és/vagy jelszó nem megfelelő.", p.UI(Function() l.ErrorProvider1.GetError(l.Label1)))
            p.UI(Sub() l.txt_Jelszo.Text = MostProgram.Jelszo)
            ' With the right password, the tour main window must show the test database and the
            ' user's display name.
            p.Indit(Sub() l.cmd_Rendben.PerformClick())
            p.Varj(Function() p.UI(Function() t.tsl_Adatbazis.Text.StartsWith(MostProgram.Adatbazis)))
            Assert.Equal(CStr(p.SqlErtek("SELECT [Név] FROM pt_t_felhasznalo WHERE [Bejelentkező név]=?", MostProgram.Felhasznalo)), p.UI(Function() t.tsl_Felhasznalo.Text))
        Finally
            ' A túra ablak és a belépő Mégse gombja a programból is kilépne (Environment.Exit): a belépőt
            ' lezárja, a túra ablakot eldobja, majd a rejtett főablakot zárja.
            p.UI(Sub() pt.RegWrite("TURA_UZEMMOD", 0))
            If p.UI(Function() l.Visible) Then p.UI(Sub() l.DialogResult = DialogResult.OK)
            ' These fixed pauses are plain waits, not polled conditions. Tour mode is already
            ' switched off in the registry before the normal start that follows.
            Threading.Thread.Sleep(1000)
            p.UI(Sub()
                     t.Dispose()
                     p.Foablak.Close()
                 End Sub)
        End Try
        Threading.Thread.Sleep(2000)
        ' The restart with login returns the shared program to its normal, logged-in state for
        ' later tests.
        p.Bejelentkezes(p.Inditas())
        p.InditasBefejezese()
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_START_08_Kapcsolat_eletben_tartasa_idozitovel()
        ' The interval 300000 ms is five minutes.
        Assert.Equal(300000, p.UI(Function() p.Foablak.tmr_KeepAlive.Interval))
        Assert.True(p.UI(Function() p.Foablak.tmr_KeepAlive.Enabled))
        ' Az 5 perces időzítő helyett most rögtön: a program kapcsolatán fut a kérés.
        p.UI(Sub() p.Foablak.tmr_KeepAlive.Interval = 300)
        Try
            ' The query searches pg_stat_activity for another session on the same database,
            ' excluding the test's own via pg_backend_pid, whose last query is "select
            ' current_date". The interval is set back to five minutes in Finally whatever the
            ' outcome.
            p.Varj(Function() p.Sql("SELECT 1 FROM pg_stat_activity WHERE [datname]=? AND [pid]<>pg_backend_pid() AND lower([query])='select current_date'", MostProgram.Adatbazis).Rows.Count > 0)
        Finally
            p.UI(Sub() p.Foablak.tmr_KeepAlive.Interval = 300000)
        End Try
        Assert.True(p.UI(Function() p.Foablak.tmr_KeepAlive.Enabled))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_START_09_Indulaskor_a_lejart_keszletfoglalasok_torlese_es_a_belepesi_naplo()
        ' Foglalas inserts a reservation lasting until today plus nNap days. For example, -1 gives
        ' a reservation that expired yesterday. Van checks whether a given id still exists.
        Dim Foglalas = Function(nNap As Integer) CInt(p.SqlErtek("INSERT INTO pt_gy_keszlet_foglalas ([Lefoglalt mennyiség],[Lefoglalva eddig],[Megjegyzés]) VALUES (1,CURRENT_DATE+?,'indulás') RETURNING [id]", nNap))
        Dim Van = Function(nId As Integer) CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_gy_keszlet_foglalas WHERE [id]=?", nId)) = 1
        Dim nLejart = Foglalas(-1), nErvenyes = Foglalas(1)
        Dim nBelepes = CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_x_login_naplo"))
        p.Ujrainditas()
        Assert.False(Van(nLejart))
        Assert.True(Van(nErvenyes))
        ' The restart deletes the expired reservation, keeps the valid one and adds exactly one
        ' login-log row.
        Assert.Equal(nBelepes + 1, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_x_login_naplo")))
        ' Beállítva a lejártakat is megtartja.
        Beallitasok("set_sql_chk_RaktarFoglalasokatNeToroljeAutomatikusan", True)
        ' While the keep setting is on, a reservation three days overdue must survive a restart.
        ' The setting is turned back off in Finally.
        Try
            nLejart = Foglalas(-3)
            p.Ujrainditas()
            Assert.True(Van(nLejart))
        Finally
            Beallitasok("set_sql_chk_RaktarFoglalasokatNeToroljeAutomatikusan", False)
        End Try
        ' Rows tagged "indulás" are deleted so the test leaves no reservations behind.
        p.Sql("DELETE FROM pt_gy_keszlet_foglalas WHERE [Megjegyzés]='indulás' RETURNING [id]")
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_START_19_MOST_AI_megnyitasa_WebView2_futtatokornyezet_nelkul()
        ' A WebView2 megjelenítő itt nem tölthető be: a program jelzi, és az ablak bezárul.
        p.Indit(Sub() p.Foablak.cmd_mostai.PerformClick())
        ' The error message is answered with OK. No visible webview form may remain, and the
        ' marketing panel must be hidden.
        Assert.Contains("A MOST AI felület megnyitása nem sikerült.", p.Valasz("A MOST AI felület megnyitása nem sikerült.", DialogResult.OK))
        p.Varj(Function() p.UI(Function() Not Application.OpenForms.OfType(Of frm_x_webview2)().Any(Function(f) f.Visible)))
        Assert.False(p.UI(Function() p.Foablak.pnl_MostAiMarketing.Visible))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_START_10_Arfolyamfrissites_belepeskor_MNB_kiszolgalo_nelkul()
        Dim nArfolyam = CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_arfolyam"))
        ' Enabling the option and clearing the stored date force an attempt at the next login.
        Beallitasok("set_reg_chk_ArfolyamFrissitesbelepeskor", True)
        Try
            p.UI(Sub() pt.RegWrite_AB("ArfolyamFrissitesbelepeskor_FrissitveDatum", "", True, 0))
            ' Expected date: after a restart at 14:05, the stored value must equal today's date in
            ' yyyy.MM.dd form. Before noon it stays "". Either way, no new exchange-rate rows
            ' appear.
            p.Ujrainditas()
            ' Déltől, naponta egyszer: az MNB szolgáltatás itt nem érhető el, ezért új árfolyam nem kerül be,
            ' de a mai frissítés megtörtént (hibaüzenet nélkül); délelőtt még nem próbálkozik.
            Assert.Equal(If(Now.Hour >= 12, Format(Now, "yyyy.MM.dd"), ""), p.UI(Function() pt.RegRead_AB("ArfolyamFrissitesbelepeskor_FrissitveDatum", "", True, 0)))
            Assert.Equal(nArfolyam, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_arfolyam")))
        Finally
            ' Switching the option off keeps later restarts from attempting the update.
            Beallitasok("set_reg_chk_ArfolyamFrissitesbelepeskor", False)
        End Try
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_START_20_Mobil_vonalkodolvaso_figyeloje_a_beallitas_szerint_indul()
        ' A kódot a program SendKeys-szel az aktív ablakba írja: ablakkezelő nélküli X kiszolgálón nincs
        ' aktív ablak, ezért itt a figyelő indulása és a kapcsolat fogadása ellenőrizhető.
        Beallitasok("set_reg_chk_MostVonalkodolvasoMobilBekapcs", True)
        Try
            ' With the option on, the restart must show the status-bar label. Its tooltip carries
            ' the listening address, which must end in ":8123".
            p.Ujrainditas()
            Assert.True(p.UI(Function() p.Foablak.tsl_MostVonalkodolvasoMobil.Visible))
            Dim cCim As String = ""
            p.Varj(Function()
                       cCim = p.UI(Function() p.Foablak.tsl_MostVonalkodolvasoMobil.ToolTipText)
                       Return cCim.EndsWith(":8123") OrElse cCim.Contains(":")
                   End Function, 90)
            Assert.EndsWith(":8123", cCim)
            ' A code line ending in LF is sent to that port. Only the connection being accepted is
            ' checked here.
            Using c As New Net.Sockets.TcpClient("127.0.0.1", 8123), w As New IO.StreamWriter(c.GetStream()) With {.AutoFlush = True}
                w.Write("SZ-4711" & vbLf)
            End Using
        Finally
            Beallitasok("set_reg_chk_MostVonalkodolvasoMobilBekapcs", False)
        End Try
        ' After the option is switched off and the program restarted, the label must be hidden
        ' again.
        p.Ujrainditas()
        Assert.False(p.UI(Function() p.Foablak.tsl_MostVonalkodolvasoMobil.Visible))
        p.NincsHiba()
    End Sub

End Class
