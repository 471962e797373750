' Runs a softphone call-handling window on top of the SIP phone component AbtoPhone. On load it
' configures and initializes the component from row 0 of dtPt_telefon_voip_kapcsolat, and Load has
' to run before any phone event arrives. Each phone event is logged through StatusLog and then
' drives the two child forms, the incoming-call popup f_Telefon_BejovoHivasFogadasa and the call
' data sheet fTelefon_HivasAdatlap, which are matched to events through their nLineId. Missed or
' rejected calls are inserted into pt_telefon_nemfogadott by NemFogadottHivasNaplozasa, and the
' tabbed grids (call log, missed calls, people to call, present colleagues) are reloaded from the
' database when the tab or the date range changes. Closing the window only hides it; TelefonKilep
' blanks the registration settings, reinitializes the component and disposes the form.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports SIPVoipSDK


Public Class frm_Telefon
    Private clsIdleTime As IdleTime                                             ' IdleTime globális objektum
    ''' <summary>
    ''' Latest MAX([Státusz frissítve]) seen by tmr_JelenlevokFrissitese_Tick; the
    ''' present-colleagues grid is refreshed only when the database value differs from this one.
    ''' </summary>
    Private dJelenlevokUtolsoFrissites As Date

    ''' <summary>
    ''' nMuted and nUnMute are the integer values written to PlaybackMuted and RecordMuted;
    ''' TelefonKilep and tmr_Demo_Tick also write nUnMute (0) into RingToneEnabled and
    ''' MP3RecordingEnabled.
    ''' </summary>
    Public Const nMuted As Integer = 1                                          ' Hang vétel letiltása
    Public Const nUnMute As Integer = 0                                         ' Hang vétel engedélyezése

    ''' <summary>
    ''' Set to False when OnEstablishedCall starts a recording and to True by OnRecordFinished, so
    ''' it tells whether the last started recording has ended.
    ''' </summary>
    Public lOnRecordFinished As Boolean
    Public WithEvents AbtoPhone As New CAbtoPhoneClass                          ' Abto telefon objektum
    ''' <summary>
    ''' Set to True only by OnPlayFinished; nothing in this form resets it.
    ''' </summary>
    Private lOnPlayFinished As Boolean
    ''' <summary>
    ''' Holds the line id reported by the latest OnEstablishedConnection event.
    ''' </summary>
    Private nLineId As Integer                                                  'ConnactionId a bejövő vagy éppen aktív hívás kapcsolat objektumra mutat
    ''' <summary>
    ''' Connection id from the latest OnEstablishedConnection; OnIncomingCall copies this stored
    ''' value into the popup, not an id taken from the incoming-call event itself.
    ''' </summary>
    Private nConnectionId As Integer
    ''' <summary>
    ''' Exists from OnIncomingCall until OnClearedConnection for the same line logs the call and
    ''' disposes it; while it is visible, any further incoming call is rejected.
    ''' </summary>
    Public f_Telefon_BejovoHivasFogadasa As frm_Telefon_BejovoHivasFogadasa     'Bejővő hívásánál az előugró ablak

    ''' <summary>
    ''' Reset to False at each incoming call that opens the popup, and read by OnClearedConnection
    ''' as the "rejected" flag of the missed-call record.
    ''' </summary>
    Public lElutasitottBejovoHivas As Boolean                                       'A bejövő hívás második csengetésénél az elutasítás jelzése
    ''' <summary>
    ''' At most one pt_t_ugyfel row (name and id) for the current caller, filled in OnIncomingCall.
    ''' </summary>
    Private dtBejovoHivasUf As DataTable                                            'A bejövő hívás ügyfele

    Private cBejovoHivastelefonszam As String                                       'A bejövő hívás telefon száma
    ''' <summary>
    ''' Row 0 is the VoIP connection used by this form (server, port, user, encrypted password,
    ''' display name, recording flag, id); Load closes the window when the table has no rows.
    ''' </summary>
    Public dtPt_telefon_voip_kapcsolat As DataTable

    ''' <summary>
    ''' Data sheet of the current call; Button2_Click creates a new one for each outgoing call, and
    ''' OnEstablishedCall writes the connected line id into its nLineId.
    ''' </summary>
    Public fTelefon_HivasAdatlap As frm_Telefon_HivasAdatlap
    ''' <summary>
    ''' Set to True by OnEstablishedConnection; the shown code does not reset it.
    ''' </summary>
    Public lOnEstablishedConnection As Boolean
    ''' <summary>
    ''' Full path of the current call recording under %TEMP%, or "" when recording is switched off
    ''' for the connection.
    ''' </summary>
    Public cHangFileNeve As String
    Private sCurrentLineInfo As LineInfo

    Public Enum VoIPstatusz
        Vár = 0
        Cseng = 1
        Beszél = 2
        Hív = 3
    End Enum

    ''' <summary>
    ''' Flag values for the Win32 SetThreadExecutionState call; ES_CONTINUOUS makes a request stay
    ''' in force until the next call that passes ES_CONTINUOUS.
    ''' </summary>
    Enum EXECUTION_STATE As UInteger
        ES_AWAYMODE_REQUIRED = &H40
        ES_CONTINUOUS = &H80000000UI
        ES_DISPLAY_REQUIRED = &H2
        ES_SYSTEM_REQUIRED = &H1
    End Enum

    ''' <summary>
    ''' SetLastError lets Marshal.GetLastWin32Error read the failure code; the function returns the
    ''' previous execution state, or 0 when it fails.
    ''' </summary>
    <DllImport("kernel32.dll", SetLastError:=True)>
    Private Shared Function SetThreadExecutionState(esFlags As EXECUTION_STATE) As EXECUTION_STATE
    End Function

    ''' <summary>
    ''' Called from Load; together with AllowSleep in TelefonKilep it brackets the whole lifetime of
    ''' the phone session.
    ''' </summary>
    Private Sub PreventSleep()
        ' Küldés az Operációs rendszernek, hogy a rendszer és a képernyő ne kerüljön alvó módba.
        Dim result As EXECUTION_STATE
        Try
            result = SetThreadExecutionState(EXECUTION_STATE.ES_CONTINUOUS Or EXECUTION_STATE.ES_DISPLAY_REQUIRED Or EXECUTION_STATE.ES_SYSTEM_REQUIRED)
        Catch ex As TypeLoadException
            Exit Sub ' Windows (kernel32) nélkül (Monón DllNotFound/EntryPointNotFound) nincs mit kérni az operációs rendszertől.
        End Try
        ' A return value of 0 is the Win32 failure signal, so only then is the last error code
        ' shown.
        If result = 0 Then
            ' Hiba kezelése
            Dim hibakod As Integer = Marshal.GetLastWin32Error()
            MessageBox.Show("Hiba történt! Hibakód: " & hibakod.ToString())
        End If
    End Sub

    ''' <summary>
    ''' Passing ES_CONTINUOUS alone clears the display and system requirements set by PreventSleep;
    ''' a missing kernel32 is ignored, as in PreventSleep.
    ''' </summary>
    Private Sub AllowSleep()
        Try
            SetThreadExecutionState(EXECUTION_STATE.ES_CONTINUOUS)
        Catch ex As TypeLoadException
        End Try
    End Sub


    ''' <summary>
    ''' Only checks through TextBoxUres that the number box is not empty; no call is started here.
    ''' </summary>
    Private Sub cmd_Hiv_Click(sender As Object, e As EventArgs)
        'Hívás gomb megnyomása
        If TextBoxUres(txt_KimenoHivasTelefonszam, ErrorProvider1) Then Exit Sub
    End Sub

    ''' <summary>
    ''' Because the close is cancelled, the form, the AbtoPhone object and its registration stay
    ''' alive; the form goes away only when it is disposed, as in TelefonKilep or after a new
    ''' connection is chosen.
    ''' </summary>
    Private Sub frm_Telefon_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'Az ablak bezárása helyett elrejtjük
        Me.Hide()
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Order matters: sleep prevention, demo timer, restoring UI settings, switching to a pending
    ''' connection, then configuration and Initialize, after which the component starts raising its
    ''' events.
    ''' </summary>
    Private Sub frm_Telefon_Load(sender As Object, e As EventArgs) Handles Me.Load
        PreventSleep()

        If lDemo Then
            MsgBox("Ön a Telefon Modul bemutató változatát futtatja, ezért az 3 perc múlva majd bezár.", MsgBoxStyle.Information)
            ' 3 * 60 * 1000 = 180000 ms, so the demo timer fires once after three minutes and
            ' tmr_Demo_Tick shuts the phone down.
            tmr_Demo.Interval = 3 * 60 * 1000
            tmr_Demo.Enabled = True
        End If

        ' Settings are read from keys built as form name + "_" + control name, with default 0,
        ' which are the same keys the change handlers write. Assigning a different value here
        ' raises the CheckedChanged or SelectedIndexChanged handlers, which write the value back;
        ' for do-not-disturb that also shows the balloon tip.
        chk_NeZavarjanak.CheckState = RegRead_AB(Me.Name & "_" & chk_NeZavarjanak.Name, 0)
        cmb_CsengetesiMod.SelectedIndex = RegRead_AB(Me.Name & "_" & cmb_CsengetesiMod.Name, 0)
        chk_CsakNemElertUgyfeleketMutassa.CheckState = RegRead_AB(Me.Name & "_" & chk_CsakNemElertUgyfeleketMutassa.Name, 0)

        Dim cfg As New CConfig
        ' Settings are written into the object returned by AbtoPhone.Config, and ApplyConfig is
        ' called after all of them are set.
        cfg = AbtoPhone.Config

        ' Detailed component logging is switched on only in development mode and only when the
        ' D:\TMP folder exists.
        If Fejlesztes() Then
            If IO.Directory.Exists("D:\TMP") Then
                cfg.LogLevel = LogLevelType.llDetailed
                cfg.LogPath = "D:\TMP\AbtoPhone.log"
            End If
        End If

        cfg.LicenseUserId = "{LICENSE_USER_ID}"
        cfg.LicenseKey = "{LICENSE_KEY}"

        Dim nPt_telefon_voip_kapcsolat_id_ As Integer

        ' A connection id chosen through VoipKapcsolatKivalasztasa waits in the registry; when it
        ' is > 0, it is assigned to the current user in the database and the key is reset to 0, so
        ' it is applied once. dtPt_telefon_voip_kapcsolat is not re-read here.
        nPt_telefon_voip_kapcsolat_id_ = CInt(Sval(RegRead_AB("Telefon pt_telefon_voip_kapcsolat_id", 0)))
        If nPt_telefon_voip_kapcsolat_id_ > 0 Then
            SQL.Sql2Execute("UPDATE pt_telefon_voip_kapcsolat SET [MOST Felhasználó pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & " " & "WHERE [id]=" & nPt_telefon_voip_kapcsolat_id_)
            RegWrite_AB("Telefon pt_telefon_voip_kapcsolat_id", 0)
        End If

        ' Without a connection row nothing is configured; Me.Close goes through FormClosing, so
        ' the form is hidden rather than destroyed.
        If dtPt_telefon_voip_kapcsolat.Rows.Count = 0 Then
            MsgBox("Nincs az aktuális felhasználó (" & Strim(dtPt_v_t_felhasznalo.Rows(0)("Név")) & ") hozzárendelve egy VoIP kapcsolathoz. Ez a beállítás a Telefon / Beállítás / VoIP kapcsolat menüpont alatt végezhető el.", vbExclamation, Me.Text)
            Me.Close()
        Else
            NotifyIcon1.Text = "MOST Híváskezelő - " & dtPt_telefon_voip_kapcsolat.Rows(0)("Kijelzett név")
            tsl_VoipKapcsolat.Text = dtPt_telefon_voip_kapcsolat.Rows(0)("Kijelzett név")
            Me.Text = "Híváskezelő - " & dtPt_telefon_voip_kapcsolat.Rows(0)("Kijelzett név")

            ' The server, port and user name come from row 0; the same user name is used both as
            ' RegUser and as RegAuthId, and the stored password goes through DecryptData first.
            cfg.RegDomain = dtPt_telefon_voip_kapcsolat.Rows(0)("Proxy vagy szerver")
            cfg.ListenPort = dtPt_telefon_voip_kapcsolat.Rows(0)("Port")

            cfg.RegUser = dtPt_telefon_voip_kapcsolat.Rows(0)("Felhasználó")
            cfg.RegAuthId = dtPt_telefon_voip_kapcsolat.Rows(0)("Felhasználó")

            cfg.RegPass = DecryptData(dtPt_telefon_voip_kapcsolat.Rows(0)("Jelszó"))

            cfg.KeepAliveTimeSIP = 30
            cfg.KeepAliveTimeRTP = 180

            ' ApplyConfig has to come before Initialize; the later OnInitialized and OnRegistered
            ' events report the outcome.
            AbtoPhone.ApplyConfig()

            StatusLog("Inicializálás folyamatban.")
            AbtoPhone.Initialize()

            Usr_DatumTolIg.MaiNapKivalasztasa()

            ' FelhasznaloStatuszKozzetesz is called with -1 here and again after each call-state
            ' change in this form.
            FelhasznaloStatuszKozzetesz(-1)
            Dolgozom(Me, False)

        End If

    End Sub

    ''' <summary>
    ''' Writes the text to the status strip and appends a timestamped line to the event box. Refresh
    ''' and DoEvents make it show while the calling handler is still running; DoEvents also lets
    ''' other queued messages, including further phone events, run before StatusLog returns.
    ''' </summary>
    Private Sub StatusLog(cSzoveg As String)
        tsl_AbtoStatusz.Text = cSzoveg
        txt_VoIpEsemenyek.AppendText(Format(Now, "yyyy.MM.dd HH:mm:ss") & " - " & cSzoveg & vbNewLine)
        StatusStrip1.Refresh()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' After a one-second Delay, playback and recording are both muted through fRef_frm_Telefon, so
    ''' nothing is heard or sent until OnEstablishedCall unmutes them.
    ''' </summary>
    Private Sub AbtoPhone_OnInitialized(Msg As String) Handles AbtoPhone.OnInitialized
        StatusLog("VoIP komponens inicializálva: " & Msg & " (OnInitialized)")

        Delay(1000)

        fRef_frm_Telefon.AbtoPhone.PlaybackMuted = nMuted
        fRef_frm_Telefon.AbtoPhone.RecordMuted = nMuted
    End Sub

    ''' <summary>
    ''' Stores the ids that OnIncomingCall later copies into the popup.
    ''' </summary>
    Private Sub AbtoPhone_OnEstablishedConnection(addrFrom As String, addrTo As String, connectionId As Integer, lineId As Integer) Handles AbtoPhone.OnEstablishedConnection
        StatusLog("Kapcsolat létrejött. addrFor=" & addrFrom & ", addrTo=" & addrTo & ", connectionId=" & connectionId & ", lineId=" & lineId & " (OnEstablishedConnection)")
        nLineId = lineId
        nConnectionId = connectionId
        lOnEstablishedConnection = True
    End Sub

    ''' <summary>
    ''' Stops the outgoing ring timer, then handles whichever child form is bound to the cleared
    ''' line. If the popup still exists for this line, the call is logged as missed with the
    ''' lElutasitottBejovoHivas flag, and the popup is disposed and set to Nothing, so a later
    ''' incoming call builds a new one.
    ''' </summary>
    Private Sub AbtoPhone_OnClearedConnection(connectionId As Integer, lineId As Integer) Handles AbtoPhone.OnClearedConnection
        StatusLog("Kapcsolat megszakadt, connectionId=" & connectionId & ", lineId=" & lineId & " (OnClearedConnection)")

        tmr_KimenioHivasBeepBeep.Enabled = False

        If Not IsNothing(f_Telefon_BejovoHivasFogadasa) Then          'Ha bejövő hívás van
            If f_Telefon_BejovoHivasFogadasa.nLineId = lineId Then     'A  beszédvonal bontása
                fRef_frm_Telefon.NemFogadottHivasNaplozasa(f_Telefon_BejovoHivasFogadasa.txt_Hivotelefonszama.Text, lElutasitottBejovoHivas)
                f_Telefon_BejovoHivasFogadasa.Dispose()
                f_Telefon_BejovoHivasFogadasa = Nothing
            End If
        End If

        If Not IsNothing(fTelefon_HivasAdatlap) Then
            ' The data sheet is ended through its HivasVege only when it is visible and bound to
            ' the same line.
            If fTelefon_HivasAdatlap.Visible And fTelefon_HivasAdatlap.nLineId = lineId Then     'A  beszédvonal bontása
                fTelefon_HivasAdatlap.HivasVege()
            End If
        End If
        FelhasznaloStatuszKozzetesz(-1)
    End Sub

    ''' <summary>
    ''' The checks run in a fixed order: do-not-disturb, an already ringing popup, a call already
    ''' open in the data sheet, and only then a new popup is built and filled from the database.
    ''' </summary>
    Private Sub AbtoPhone_OnIncomingCall(adress As String, lineId As Integer) Handles AbtoPhone.OnIncomingCall
        ' Bejövő hívás van.
        StatusLog("Bejövő hívás. adress=" & adress & ", lineId=" & lineId & " (OnIncomingCall)")
        ' In do-not-disturb mode the call is only recorded as missed; it is neither rejected nor
        ' answered here.
        If chk_NeZavarjanak.CheckState = CheckState.Checked Then
            ' Minden bejövő hívást azonnal rögzítünk mint nem fogadott.
            fRef_frm_Telefon.NemFogadottHivasNaplozasa(SipAdres2Telefonszam(adress), False)
            Exit Sub
        End If

        If Not IsNothing(f_Telefon_BejovoHivasFogadasa) Then          'Ha bejövő ablak még nyitva van.
            If f_Telefon_BejovoHivasFogadasa.Visible Then
                fRef_frm_Telefon.NemFogadottHivasNaplozasa(SipAdres2Telefonszam(adress), False)
                StatusLog("Bejövő hívás elutasítása, mert már csenget egy hívó:")
                ' RejectCall acts on the current line, so the new line is selected, rejected, and
                ' then the popup's line is made current again.
                AbtoPhone.SetCurrentLine(lineId)
                AbtoPhone.RejectCall()
                AbtoPhone.SetCurrentLine(f_Telefon_BejovoHivasFogadasa.nLineId)
                Exit Sub
            End If
        End If

        Dim cKapcsoltHivasJelzo As String = ""        'Ha egy hívásra kapcsolnak egy dolgozót, akkor a kapcsolt hívás jelzője kerül bele

        If Not IsNothing(fTelefon_HivasAdatlap) Then
            If fTelefon_HivasAdatlap.Visible Then
                ' lNotify True makes NemFogadottHivasNaplozasa show a balloon with the caller. If
                ' the event carries the data sheet's own line id, nothing is rejected, but the
                ' call is still logged and the method returns.
                fRef_frm_Telefon.NemFogadottHivasNaplozasa(SipAdres2Telefonszam(adress), False, True)
                If lineId <> fTelefon_HivasAdatlap.nLineId Then     ' Biztosan két különböző hívás
                    StatusLog("Bejövő hívás elutasítása, mert már van beszélgetés vagy az még nincs lezárva:")
                    AbtoPhone.SetCurrentLine(lineId)
                    AbtoPhone.RejectCall()
                    AbtoPhone.SetCurrentLine(fTelefon_HivasAdatlap.nLineId)
                End If
                Exit Sub
            End If
        End If

        With SQL
            ' The connection's [Kapcsolt hívás jelző] holds semicolon-separated text; a
            ' case-insensitive substring match on the caller's number selects it, and the second
            ' field becomes the "transferred by" text, e.g. "number;label" gives "label".
            Dim dtKapcsolt As DataTable = .Sql2DataTable("SELECT [Kapcsolt hívás jelző] FROM pt_telefon_voip_kapcsolat " & _
                         "WHERE [id]=" & fRef_frm_Telefon.dtPt_telefon_voip_kapcsolat.Rows(0)("id") & " " & _
                         "AND [Kapcsolt hívás jelző] ILIKE '%" & SqlT(fRef_frm_Telefon.SipAdres2Telefonszam(adress), -1, -1) & "%' " & _
                         "LIMIT 1")
            If dtKapcsolt.Rows.Count = 1 Then
                Dim x As String() = Split(Strim(dtKapcsolt.Rows(0)("Kapcsolt hívás jelző")), ";")
                cKapcsoltHivasJelzo = x(1)
            End If

            ' The marker is cleared whether or not it matched, so it is used up by this one
            ' incoming call.
            .Sql2Execute("UPDATE pt_telefon_voip_kapcsolat SET [Kapcsolt hívás jelző]='' WHERE [id]=" & fRef_frm_Telefon.dtPt_telefon_voip_kapcsolat.Rows(0)("id"))
        End With

        Dim wndHandle As IntPtr = Process.GetCurrentProcess().MainWindowHandle
        cls_talcaikonvillog.FlashWindow(wndHandle, True, True, 5)

        f_Telefon_BejovoHivasFogadasa = New frm_Telefon_BejovoHivasFogadasa
        ' Left and Top are set to the full working-area size, which puts the popup past the
        ' bottom-right corner until SarokbaLe moves it into view.
        f_Telefon_BejovoHivasFogadasa.Left = Screen.PrimaryScreen.WorkingArea.Width
        f_Telefon_BejovoHivasFogadasa.Top = Screen.PrimaryScreen.WorkingArea.Height

        f_Telefon_BejovoHivasFogadasa.dHívásKezdeteIdőpont = Snow

        f_Telefon_BejovoHivasFogadasa.txt_Hivotelefonszama.Text = fRef_frm_Telefon.SipAdres2Telefonszam(adress)

        If cKapcsoltHivasJelzo <> "" Then
            f_Telefon_BejovoHivasFogadasa.txt_Kapocsolta.Text = cKapcsoltHivasJelzo
        End If
        ' Clears the "kapcsoltmellek_" registry key of this connection's SIP user at each incoming
        ' call that reaches the popup.
        RegWrite_AB("kapcsoltmellek_" & Strim(fRef_frm_Telefon.dtPt_telefon_voip_kapcsolat.Rows(0)("Felhasználó")), "", True)

        lElutasitottBejovoHivas = False
        cBejovoHivastelefonszam = f_Telefon_BejovoHivasFogadasa.txt_Hivotelefonszama.Text
        ' Telefon2Pt_t_ugyfel_id returns 0 when nothing matches and -1 on error; when no customer
        ' row has the returned id, the name stays blank and Tag is 0.
        dtBejovoHivasUf = SQL.Sql2DataTable("SELECT [Számlázási név],[id] FROM pt_t_ugyfel WHERE [id]= " & Telefon2Pt_t_ugyfel_id(f_Telefon_BejovoHivasFogadasa.txt_Hivotelefonszama.Text) & " LIMIT 1")

        If dtBejovoHivasUf.Rows.Count = 1 Then
            f_Telefon_BejovoHivasFogadasa.txt_Hivoneve.Text = dtBejovoHivasUf.Rows(0)("Számlázási név")
            f_Telefon_BejovoHivasFogadasa.txt_Hivoneve.Tag = dtBejovoHivasUf.Rows(0)("id")
        Else
            f_Telefon_BejovoHivasFogadasa.txt_Hivoneve.Text = ""
            f_Telefon_BejovoHivasFogadasa.txt_Hivoneve.Tag = 0
        End If

        f_Telefon_BejovoHivasFogadasa.nLineId = lineId
        ' This is the stored nConnectionId from the latest OnEstablishedConnection.
        f_Telefon_BejovoHivasFogadasa.nConnectionId = nConnectionId

        f_Telefon_BejovoHivasFogadasa.cmd_Elutasit.Enabled = True
        f_Telefon_BejovoHivasFogadasa.cmd_Fogad.Enabled = True

        f_Telefon_BejovoHivasFogadasa.Text = Me.Text

        ' Lekérdezzük a rendelkezésre álló kollégákat
        Dim sSQL As String
        Dim dtSzabadMunkatarsak As DataTable

        ' Lists colleagues whose status id is 2, the same id that the present-colleagues grid
        ' colours green, leaving out the current user; the result fills the popup's text box and
        ' count label.
        sSQL = ""
        sSQL += "SELECT [Felhasználó],[Kijelzett név],[MOST Felhasználó],[Felhasználó csoport elnevezése],[Státusz],[Státusz frissítve],[pt_x_telefonstatusz_id],[id] "
        sSQL += "FROM pt_v_telefon_voip_kapcsolat "
        sSQL += "WHERE [pt_x_telefonstatusz_id]=" & 2 & " "
        ' Here the current user's id comes from drPt_v_t_felhasznalo_akt, while the other queries
        ' in this form use dtPt_v_t_felhasznalo.Rows(0).
        sSQL += "AND [MOST Felhasználó pt_t_felhasznalo_id]<>" & drPt_v_t_felhasznalo_akt("id") & " "
        sSQL += "ORDER BY [Felhasználó],[Kijelzett név] "

        dtSzabadMunkatarsak = SQL.Sql2DataTable(sSQL)

        If dtSzabadMunkatarsak.Rows.Count = 0 Then
            f_Telefon_BejovoHivasFogadasa.txt_ElerhetoMunkatarsak.Text = pt_dic.x("Senki más")
        Else
            For i As Integer = 0 To dtSzabadMunkatarsak.Rows.Count - 1
                f_Telefon_BejovoHivasFogadasa.txt_ElerhetoMunkatarsak.AppendText(Strim(dtSzabadMunkatarsak.Rows(i)("MOST Felhasználó")) & " - " & Strim(dtSzabadMunkatarsak.Rows(i)("Felhasználó csoport elnevezése")) & vbNewLine)
            Next
        End If

        f_Telefon_BejovoHivasFogadasa.lbl_SzabadMunkatarsakSzama.Text = pt_dic.x("Száma") & ": " & dtSzabadMunkatarsak.Rows.Count

        If dtBejovoHivasUf.Rows.Count > 0 Then
            'az utolsó két év forgalma:
            With SQL
                ' Turnover is the summed net value of the customer's invoices (type Biztip.Szamla)
                ' dated within the last two years. The pattern groups digits by three with spaces,
                ' e.g. 1234567 gives "1 234 567", and Strim trims any spaces the pattern leaves in
                ' front.
                Dim dt As DataTable = .Sql2DataTable("SELECT SUM([Bizonylat nettó érték]) FROM pt_m_bizonylat_fej WHERE [Kelt]>='" & SQL.SqlDatum(Now.AddYears(-2)) & "' AND [pt_t_ugyfel_id]=" & dtBejovoHivasUf.Rows(0)("id") & " AND [pt_x_bizonylattipus_id]=" & Biztip.Szamla)
                f_Telefon_BejovoHivasFogadasa.txt_Ugyfelertek.Text = Strim(Format(Sval(dt.Rows(0)(0)), "### ### ### ##0"))
            End With
        Else
            f_Telefon_BejovoHivasFogadasa.txt_Ugyfelertek.Text = "-"
        End If

        'Utolsó hívás:
        With SQL
            ' Takes the most recent call-log row with exactly the same number text, newest
            ' connection time first.
            Dim dt As DataTable = .Sql2DataTable("SELECT [Kapcsolat létrejött időpont],[Felhasználó név],[Beszélgetés perc],[Szöveges jegyzet] FROM pt_v_telefon_beszelgetes_naplo WHERE [Telefonszám]='" & SqlT(f_Telefon_BejovoHivasFogadasa.txt_Hivotelefonszama.Text) & "' ORDER BY [Kapcsolat létrejött időpont] DESC LIMIT 1")
            'Az előző hívás rekordja:
            If dt.Rows.Count = 1 Then
                Dim cIdo As String
                ' The age is shown in the largest unit that is still small: under 60 minutes in
                ' minutes, under 24 hours in hours, under 365 days in days, otherwise in years.
                ' For example, a call 90 minutes ago gives 90 minutes, so the hour branch runs and
                ' shows the number of hour boundaries crossed, 1 or 2.
                If DateDiff(DateInterval.Minute, dt.Rows(0)("Kapcsolat létrejött időpont"), Now) < 60 Then
                    cIdo = DateDiff(DateInterval.Minute, dt.Rows(0)("Kapcsolat létrejött időpont"), Now) & " perce"
                Else
                    If DateDiff(DateInterval.Hour, dt.Rows(0)("Kapcsolat létrejött időpont"), Now) < 24 Then
                        cIdo = DateDiff(DateInterval.Hour, dt.Rows(0)("Kapcsolat létrejött időpont"), Now) & " órája"
                    Else
                        If DateDiff(DateInterval.Day, dt.Rows(0)("Kapcsolat létrejött időpont"), Now) < 365 Then
                            cIdo = DateDiff(DateInterval.Day, dt.Rows(0)("Kapcsolat létrejött időpont"), Now) & " napja"
                        Else
                            cIdo = DateDiff(DateInterval.Year, dt.Rows(0)("Kapcsolat létrejött időpont"), Now) & " éve"

                        End If
                    End If

                End If
                f_Telefon_BejovoHivasFogadasa.txt_ElozoKapcsolat.Text = cIdo & ", " & Strim(dt.Rows(0)("Felhasználó név"))

                f_Telefon_BejovoHivasFogadasa.txt_UtolsoFeljegyzes.Text = Strim(dt.Rows(0)("Szöveges jegyzet"))
            Else
                f_Telefon_BejovoHivasFogadasa.txt_ElozoKapcsolat.Text = "-"
            End If
        End With

        ' SarokbaLe moves the filled popup into the bottom-right corner and shows it.
        SarokbaLe(f_Telefon_BejovoHivasFogadasa)

    End Sub

    ''' <summary>
    ''' Runs when the audio path is up: it stops the outgoing ring timer, sets both volumes to 100
    ''' and unmutes what OnInitialized muted.
    ''' </summary>
    Private Sub AbtoPhone_OnEstablishedCall(adress As String, lineId As Integer) Handles AbtoPhone.OnEstablishedCall
        ' Beszéd kapcsolat létrejött.
        tmr_KimenioHivasBeepBeep.Enabled = False

        StatusLog("Beszéd kapcsolat létrejött. adress=" & adress & ", lineId=" & lineId & " (OnEstablishedCall)")

        AbtoPhone.RecordVolume = 100
        AbtoPhone.PlaybackVolume = 100

        AbtoPhone.PlaybackMuted = nUnMute
        AbtoPhone.RecordMuted = nUnMute

        ' Kimenő hívás esetén engedélyezzük a némítás és az átkapcsolás gombokat
        If Not IsNothing(fTelefon_HivasAdatlap) Then
            fTelefon_HivasAdatlap.nLineId = lineId
            ' cHivasIrany is compared in upper case, so the "Ki" set by Button2_Click matches
            ' "KI".
            If UCase(fTelefon_HivasAdatlap.cHivasIrany) = "KI" Then
                fTelefon_HivasAdatlap.cmd_Nemit.Enabled = True
                fTelefon_HivasAdatlap.cmd_Atkapcsol.Enabled = True

            End If
        End If

        ' Ha be van kapcsolva a hangrögzítés, akkor elindítjuk.
        If dtPt_telefon_voip_kapcsolat.Rows(0)("Hangrögzítés") Then
            cHangFileNeve = Environ("TEMP") & "\" & "record.wav"
            If IO.File.Exists(cHangFileNeve) Then IO.File.Delete(cHangFileNeve)
            AbtoPhone.SetCurrentLine(lineId)
            AbtoPhone.StartRecording(cHangFileNeve)
            lOnRecordFinished = False
        Else
            cHangFileNeve = ""
        End If

        'A telefonszámhoz tartozó nem fogadott hívások megjelölése élő beszélgetésként
        With SQL
            ' Missed calls from this number that are still 0 are set to -1, which Button2_Click
            ' reads as a live conversation. The number is taken from fTelefon_HivasAdatlap, so
            ' this step expects the data sheet form to exist when a call is established.
            .Sql2Execute(
                "UPDATE pt_telefon_nemfogadott SET [Azóta első sikeres pt_telefon_beszelgetes_naplo_id]=" & -1 & " " &
                "WHERE [Telefonszám]='" & SqlT(fTelefon_HivasAdatlap.txt_Hivotelefonszama.Text) & "' AND [Azóta első sikeres pt_telefon_beszelgetes_naplo_id]=0 ")
        End With

    End Sub

    ''' <summary>
    ''' A non-zero status disposes the data sheet and plays the busy tone. Status 0 on the data
    ''' sheet's line clicks its enabled cmd_Elutasit button, which runs that form's own closing
    ''' logic.
    ''' </summary>
    Private Sub AbtoPhone_OnClearedCall(Msg As String, status As Integer, lineId As Integer) Handles AbtoPhone.OnClearedCall
        ' Hívás záródott.
        StatusLog("Hívás záródott. Msg=" & Msg & ", status=" & status & ", lineId=" & lineId & " (OnClearedCall)")
        tmr_KimenioHivasBeepBeep.Enabled = False
        If status <> 0 Then
            If Not IsNothing(fTelefon_HivasAdatlap) Then fTelefon_HivasAdatlap.Dispose()
            FoglaltBeepBeep()
        Else
            If Not IsNothing(fTelefon_HivasAdatlap) Then
                If lineId = fTelefon_HivasAdatlap.nLineId Then
                    If fTelefon_HivasAdatlap.cmd_Elutasit.Enabled Then
                        fTelefon_HivasAdatlap.cmd_Elutasit.PerformClick()
                    End If
                End If
            End If
        End If
        FelhasznaloStatuszKozzetesz(-1)
    End Sub

    ''' <summary>
    ''' Registration counts as successful only when the message contains "200 OK", compared in upper
    ''' case; otherwise it is logged and reported through HibaUz.
    ''' </summary>
    Private Sub AbtoPhone_OnRegistered(Msg As String) Handles AbtoPhone.OnRegistered
        ' Sikeres bejelentkezés a szerveren.
        If InStr(UCase(Msg), "200 OK") = 0 Then
            StatusLog("Sikertelen VoIP bejelentkezés! " & Msg)
            HibaUz("Sikertelen VoIP bejelentkezés!" & Msg, Err.GetException())
        Else
            StatusLog("Bejelentkezés státusza: " & Msg & " (OnRegistered)")
        End If
    End Sub

    Private Sub AbtoPhone_OnUnRegistered(Msg As String) Handles AbtoPhone.OnUnRegistered
        ' Kijelentkezés a szerverről.
        StatusLog("Kijelentkezés. " & Msg & " (OnUnRegistered)")
    End Sub

    ''' <summary>
    ''' A mouse double-click on the tray icon raises both DoubleClick and MouseDoubleClick, so this
    ''' handler and the next both run.
    ''' </summary>
    Private Sub NotifyIcon1_DoubleClick(sender As Object, e As EventArgs) Handles NotifyIcon1.DoubleClick
        If Me.Visible Then
            Me.BringToFront()
        Else
            SarokbaLe(Me)
        End If
    End Sub

    ''' <summary>
    ''' Also makes the main window visible and restores this form to normal size before moving it
    ''' into the corner.
    ''' </summary>
    Private Sub NotifyIcon1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        frm_Main_ref.Visible = True
        Me.WindowState = FormWindowState.Normal
        SarokbaLe(Me)
    End Sub

    Private Sub cmd_Fogad_EnabledChanged(sender As Object, e As EventArgs)
        GombEngedveTiltva(sender)
    End Sub

    Private Sub cmd_Viszahiv_EnabledChanged(sender As Object, e As EventArgs)
        GombEngedveTiltva(sender)
    End Sub

    Private Sub cmd_Elutasit_EnabledChanged(sender As Object, e As EventArgs)
        GombEngedveTiltva(sender)
    End Sub

    Private Sub cmd_Rogzit_EnabledChanged(sender As Object, e As EventArgs)
        GombEngedveTiltva(sender)
    End Sub

    Private Sub cmd_BejovoHivasAtkapcsol_EnabledChanged(sender As Object, e As EventArgs)
        GombEngedveTiltva(sender)
    End Sub


    Private Sub AbtoPhone_OnPlayFinished(Msg As String) Handles AbtoPhone.OnPlayFinished
        ' Hangfájl lejátszás vége.
        StatusLog("Hangfájl lejátszás vége. " & Msg & " (OnPlayFinished)")
        lOnPlayFinished = True
    End Sub

    ''' <summary>
    ''' Dials the number box directly and locks it for editing; no data sheet is created on this
    ''' path.
    ''' </summary>
    Private Sub cmd_KimenoHivasIndit_Click(sender As Object, e As EventArgs)
        txt_KimenoHivasTelefonszam.ReadOnly = True
        AbtoPhone.StartCall(txt_KimenoHivasTelefonszam.Text)

    End Sub

    Private Sub cmd_KimenoHivasIndit_EnabledChanged(sender As Object, e As EventArgs)
        GombEngedveTiltva(sender)
    End Sub

    Private Sub cmd_KimenoHivasVege_EnabledChanged(sender As Object, e As EventArgs)
        GombEngedveTiltva(sender)
    End Sub

    ''' <summary>
    ''' Unlocks and clears the number box, then hangs up the last call.
    ''' </summary>
    Private Sub cmd_KimenoHivasVege_Click(sender As Object, e As EventArgs)
        txt_KimenoHivasTelefonszam.ReadOnly = False
        txt_KimenoHivasTelefonszam.Text = ""
        AbtoPhone.HangUpLastCall()
    End Sub

    ''' <summary>
    ''' SqlSelectEgyediMezok supplies extra columns of pt_telefon_beszelgetes_naplo; the comma is
    ''' appended only when there are any, so the list still ends with [id]. Rows are limited to the
    ''' date range and listed newest id first.
    ''' </summary>
    Public Sub FillGridHivasNaplo()
        Dim sSQL As String = ""
        Dim cMezoSelect As String = SqlSelectEgyediMezok("pt_telefon_beszelgetes_naplo", False)
        If cMezoSelect <> "" Then cMezoSelect &= ","
        sSQL = "SELECT [Hívás kezdete időpont],[Kapcsolat létrejött időpont],[Kapcsolat befejezve időpont],[Hívás iránya],[Szöveges jegyzet],[Telefonszám],[Számlázási név],[Híváskód],[Felhasználó név],[Email],[Ügyfél ID]," & cMezoSelect & "[id] "
        sSQL &= "FROM pt_v_telefon_beszelgetes_naplo "
        sSQL &= "WHERE " & Usr_DatumTolIg.SqlBetween("Hívás kezdete időpont", "")
        sSQL &= "ORDER BY [id] DESC "
        UsrGrd_HivasNaplo.lDatumotIdovelIrjaKi = True
        UsrGrd_HivasNaplo.Adatfeltoltes(sSQL, Nothing, "", Nothing, Nothing, "", "", "", "")

    End Sub

    ''' <summary>
    ''' Missed calls are grouped by number, name, email, customer id and follow-up time, giving the
    ''' first and last call time, the call count, summed and latest callback attempts, and Min([id])
    ''' as the row id. For example, ids 40, 41 and 45 from one number form a single row with count 3
    ''' and id 40, and the callback in Button2_Click updates row 40.
    ''' </summary>
    Public Sub FillFridNemFogadottHivasok()
        Dim sSQL As String = ""
        sSQL = ""
        sSQL += "SELECT Min([Kelt]) AS [Első hívás időpontja],Max([Kelt]) AS [Utolsó hívás időpontja],COUNT(*) AS [Hívások száma],[Telefonszám],[Számlázási név],[Email],[Ügyfél ID],[Utólagos kapcsolatfelvétel időpontja],SUM([Visszahívás próbálkozás száma]) AS [Visszahívás próbálkozás száma],MAX([Visszahívás utoljára próbálva]) AS [Visszahívás utoljára próbálva],Min([id]) as [id] "
        sSQL &= "FROM pt_v_telefon_nemfogadott "
        sSQL &= "WHERE " & Usr_DatumTolIg.SqlBetween("Kelt", "") & " "

        ' When checked, only groups with no follow-up time are listed.
        Select Case chk_CsakNemElertUgyfeleketMutassa.CheckState
            Case Is = System.Windows.Forms.CheckState.Checked
                sSQL += "AND [Utólagos kapcsolatfelvétel időpontja] IS NULL "
        End Select

        sSQL &= "GROUP BY [Telefonszám],[Számlázási név],[Utólagos kapcsolatfelvétel időpontja],[Email],[Ügyfél ID] "
        sSQL &= "ORDER BY [id] DESC "
        UsrGrd_NemFogadottHivasok.lDatumotIdovelIrjaKi = True
        UsrGrd_NemFogadottHivasok.Adatfeltoltes(sSQL, Nothing, "", Nothing, Nothing, "", "", "", "")

    End Sub

    Private Sub cmd_1_Click(sender As Object, e As EventArgs) Handles cmd_1.Click
        TelBill("1")
    End Sub

    ''' <summary>
    ''' The keypad panel is disabled while the tone is sent; the digit is appended only after
    ''' SendTone returns, so a failing tone adds no digit, and the panel is enabled again in either
    ''' case.
    ''' </summary>
    Private Sub TelBill(cBill As String)
        pnl_Gombok.Enabled = False
        Try
            AbtoPhone.SendTone(cBill)
            txt_KimenoHivasTelefonszam.AppendText(cBill)
        Catch ex As Exception : End Try
        pnl_Gombok.Enabled = True
    End Sub

    Private Sub cmd_2_Click(sender As Object, e As EventArgs) Handles cmd_2.Click
        TelBill("2")
    End Sub

    Private Sub cmd_3_Click(sender As Object, e As EventArgs) Handles cmd_3.Click
        TelBill("3")

    End Sub

    Private Sub cmd_4_Click(sender As Object, e As EventArgs) Handles cmd_4.Click
        TelBill("4")

    End Sub

    Private Sub cmd_5_Click(sender As Object, e As EventArgs) Handles cmd_5.Click
        TelBill("5")

    End Sub

    Private Sub cmd_6_Click(sender As Object, e As EventArgs) Handles cmd_6.Click
        TelBill("6")

    End Sub

    Private Sub cmd_7_Click(sender As Object, e As EventArgs) Handles cmd_7.Click
        TelBill("7")

    End Sub

    Private Sub cmd_8_Click(sender As Object, e As EventArgs) Handles cmd_8.Click
        TelBill("8")

    End Sub

    Private Sub cmd_9_Click(sender As Object, e As EventArgs) Handles cmd_9.Click
        TelBill("9")

    End Sub

    Private Sub cmd_csillag_Click(sender As Object, e As EventArgs) Handles cmd_csillag.Click
        TelBill("*")

    End Sub

    Private Sub cmd_0_Click(sender As Object, e As EventArgs) Handles cmd_0.Click
        TelBill("0")

    End Sub

    Private Sub cmd_kettoskereszt_Click(sender As Object, e As EventArgs) Handles cmd_kettoskereszt.Click
        TelBill("#")

    End Sub

    ''' <summary>
    ''' Starts a call from the selected row of the active tab. Each callable branch starts the ring
    ''' timer, creates a new frm_Telefon_HivasAdatlap marked "Ki" with the number and customer id,
    ''' and shows it through SarokbaLe.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles cmd_Hivas.Click
        ' Hívás indítása a kiválasztott fül kijelölt sorára
        ErrorProvider1.Clear()

        Select Case TabControl1.SelectedTab.Name
            Case tp_Hivasnaplo.Name
                Dim nSzamlaID = UsrGrd_HivasNaplo.GetID("id")

                ' GetID returns 0 when no row is selected, and then nothing happens.
                If nSzamlaID = 0 Then : Exit Sub : End If
                Dim dt As DataTable = SQL.Sql2DataTable("SELECT [Telefonszám],[pt_t_ugyfel_id] FROM pt_telefon_beszelgetes_naplo WHERE [id]=" & nSzamlaID)
                tmr_KimenioHivasBeepBeep.Enabled = True

                fTelefon_HivasAdatlap = New frm_Telefon_HivasAdatlap
                fTelefon_HivasAdatlap.cHivasIrany = "Ki"
                fTelefon_HivasAdatlap.txt_Hivotelefonszama.Text = dt.Rows(0)("Telefonszám")
                fTelefon_HivasAdatlap.nPt_t_ugyfel_id = dt.Rows(0)("pt_t_ugyfel_id")
                SarokbaLe(fTelefon_HivasAdatlap)

            Case tp_KimenoHivasInditasa.Name
                ' Strips spaces, hyphens, slashes and parentheses, e.g. "(06 1) 234-5678" becomes
                ' "0612345678".
                txt_KimenoHivasTelefonszam.Text = Replace(txt_KimenoHivasTelefonszam.Text, " ", "")
                txt_KimenoHivasTelefonszam.Text = Replace(txt_KimenoHivasTelefonszam.Text, "-", "")
                txt_KimenoHivasTelefonszam.Text = Replace(txt_KimenoHivasTelefonszam.Text, "/", "")
                txt_KimenoHivasTelefonszam.Text = Replace(txt_KimenoHivasTelefonszam.Text, "(", "")
                txt_KimenoHivasTelefonszam.Text = Replace(txt_KimenoHivasTelefonszam.Text, ")", "")

                If TextBoxUres(txt_KimenoHivasTelefonszam, ErrorProvider1) Then Exit Sub

                Dim cStatszov As String = ""
                ' When the number is an extension whose status is not Elerheto, cStatszov holds
                ' the status text and the user must confirm before the call continues.
                If HaMellekAkkorAnnakStatusza(txt_KimenoHivasTelefonszam.Text, cStatszov) <> TelefonFelhasznaloStatusz.Elerheto Then
                    If MsgBox("A kért mellék státusza: " & cStatszov & vbCrLf &
                    "Kapcsolás folytatása?", vbQuestion + vbYesNo, Me.Text) = MsgBoxResult.No Then Exit Sub
                End If

                fTelefon_HivasAdatlap = New frm_Telefon_HivasAdatlap
                fTelefon_HivasAdatlap.Text = "Kimenő hívás"
                tmr_KimenioHivasBeepBeep.Enabled = True
                fTelefon_HivasAdatlap.cHivasIrany = "Ki"
                fTelefon_HivasAdatlap.txt_Hivotelefonszama.Text = txt_KimenoHivasTelefonszam.Text
                fTelefon_HivasAdatlap.nPt_t_ugyfel_id = Telefon2Pt_t_ugyfel_id(txt_KimenoHivasTelefonszam.Text)
                SarokbaLe(fTelefon_HivasAdatlap)

            Case tp_NemFogadottHivasok.Name
                Dim nNemFogadottHivasID = UsrGrd_NemFogadottHivasok.GetID("id")
                If nNemFogadottHivasID = 0 Then : Exit Sub : End If
                Dim dt As DataTable
                dt = SQL.Sql2DataTable("SELECT * FROM pt_telefon_nemfogadott WHERE [id]=" & nNemFogadottHivasID)

                ' -1 is the live-conversation mark written in OnEstablishedCall, so the user must
                ' confirm before calling back.
                If dt.Rows(0)("Azóta első sikeres pt_telefon_beszelgetes_naplo_id") = -1 Then
                    If MsgBox(pt_dic.x("Az adott telefonszámhoz jelenleg nem lezárt, élő beszélgetés tartozik. Biztosan folytatja a hívást?"), vbQuestion + vbYesNo) = vbNo Then Exit Sub
                End If

                ' Increments the callback attempts and sets the attempt time on the selected row,
                ' which is the group's lowest id, then refreshes the grid.
                SQL.Sql2Execute("UPDATE pt_telefon_nemfogadott SET [Visszahívás próbálkozás száma]=[Visszahívás próbálkozás száma]+1,[Visszahívás utoljára próbálva]=NOW() WHERE [id]=" & nNemFogadottHivasID)
                tmr_KimenioHivasBeepBeep.Enabled = True

                fTelefon_HivasAdatlap = New frm_Telefon_HivasAdatlap
                fTelefon_HivasAdatlap.cHivasIrany = "Ki"
                fTelefon_HivasAdatlap.txt_Hivotelefonszama.Text = dt.Rows(0)("Telefonszám")
                fTelefon_HivasAdatlap.nPt_t_ugyfel_id = dt.Rows(0)("pt_t_ugyfel_id")
                UsrGrd_NemFogadottHivasok.AdatFrissites(False)
                SarokbaLe(fTelefon_HivasAdatlap)

            Case tp_Felhivandok.Name
                Dim nFelhivandokID = UsrGrd_Felhivandok.GetID("id")
                If nFelhivandokID = 0 Then : Exit Sub : End If
                Dim dt As DataTable

                dt = SQL.Sql2DataTable("SELECT * FROM pt_telefon_felhivandok WHERE [id]=" & nFelhivandokID)

                ' The attempt counter and time of the people-to-call row are updated before
                ' dialing, and the row id is passed on to the data sheet.
                SQL.Sql2Execute("UPDATE pt_telefon_felhivandok SET [Hívás próbák száma]=[Hívás próbák száma]+1,[Hívás utolsó időpontja]=NOW() WHERE [id]=" & nFelhivandokID)
                tmr_KimenioHivasBeepBeep.Enabled = True

                fTelefon_HivasAdatlap = New frm_Telefon_HivasAdatlap
                fTelefon_HivasAdatlap.nPt_telefon_felhivandok_id = nFelhivandokID
                fTelefon_HivasAdatlap.cHivasIrany = "Ki"
                fTelefon_HivasAdatlap.txt_Hivotelefonszama.Text = dt.Rows(0)("Telefonszám")
                fTelefon_HivasAdatlap.nPt_t_ugyfel_id = dt.Rows(0)("pt_t_ugyfel_id")
                UsrGrd_Felhivandok.AdatFrissites(False)
                SarokbaLe(fTelefon_HivasAdatlap)
            Case tp_Jelenlevok.Name
                ' The selected colleague's SIP user name is dialed as the number. Unlike the
                ' outgoing tab, a colleague who is not available cannot be called here; the grid
                ' is refreshed and the call is refused.
                Dim cTelnev As String = usrgrd_Jelenlevok.GetCellaSzoveg("Felhasználó")
                If cTelnev <> "" Then
                    Dim cStatszov As String = ""
                    If HaMellekAkkorAnnakStatusza(cTelnev, cStatszov) <> TelefonFelhasznaloStatusz.Elerheto Then
                        usrgrd_Jelenlevok.AdatFrissites(False)
                        MsgBox("A kiválasztott mellék nem kapcsolható, mert: " & cStatszov, vbInformation + vbOKOnly, Me.Text)
                        Exit Sub
                    End If
                    tmr_KimenioHivasBeepBeep.Enabled = True

                    fTelefon_HivasAdatlap = New frm_Telefon_HivasAdatlap
                    fTelefon_HivasAdatlap.nPt_telefon_felhivandok_id = 0
                    fTelefon_HivasAdatlap.cHivasIrany = "Ki"
                    fTelefon_HivasAdatlap.txt_Hivotelefonszama.Text = cTelnev

                    fTelefon_HivasAdatlap.nPt_t_ugyfel_id = 0

                    usrgrd_Jelenlevok.AdatFrissites(False)
                    SarokbaLe(fTelefon_HivasAdatlap)

                End If

            Case Else
                MsgBox(TabControl1.SelectedTab.Text & " fülről nem indítható hívás!", vbExclamation, Me.Text)

        End Select
    End Sub

    ''' <summary>
    ''' Takes the text before "@" and then the part after "sip:", e.g. "sip:301234@host" gives
    ''' "301234"; the address is expected to contain both.
    ''' </summary>
    Public Function SipAdres2Telefonszam(cSipAzonosito As String) As String
        ' sip:telefonszam@szerver
        Dim n As Integer = InStr(cSipAzonosito, "@")
        Dim cT As String = Mid(cSipAzonosito, 1, n - 1)
        n = InStr(cT, "sip:")
        cT = Mid(cT, n + 4)
        Return cT
    End Function

    ''' <summary>
    ''' Publishes the status, shows the form with Left at the working area's right edge, then places
    ''' it using its size after Show. For example, a 1920 x 1040 working area and a 400 x 300 form
    ''' give Location (1520, 740). Setting TopMost to True and back to False raises the form above
    ''' other windows once without keeping it on top.
    ''' </summary>
    Public Sub SarokbaLe(f As Form)
        ' Form jobb alsó sarokba pozicionálása

        FelhasznaloStatuszKozzetesz(-1)

        f.Left = Screen.PrimaryScreen.WorkingArea.Width
        f.WindowState = FormWindowState.Normal
        f.Show()
        f.ShowInTaskbar = True
        f.BringToFront()

        Dim nMagassag As Integer = Screen.PrimaryScreen.WorkingArea.Height - f.Height
        Dim nSzelesseg As Integer = Screen.PrimaryScreen.WorkingArea.Width - f.Width

        f.Location = New System.Drawing.Point(nSzelesseg, nMagassag)
        f.BringToFront()
        f.TopMost = True
        f.TopMost = False
    End Sub

    ''' <summary>
    ''' On the first call the button's original BackColor is stored in Tag and later used to restore
    ''' it, so the Tag of these buttons must hold nothing else. A disabled button is painted gray.
    ''' </summary>
    Public Sub GombEngedveTiltva(ByVal cmd As Button)
        If IsNothing(cmd.Tag) Then cmd.Tag = cmd.BackColor
        If cmd.Enabled Then
            cmd.BackColor = cmd.Tag
        Else
            cmd.BackColor = Color.Gray
        End If
    End Sub

    ''' <summary>
    ''' Looks up the customer for the number, falling back to id 0 and the name "Ismeretlen hívó",
    ''' inserts a missed-call row with the current time and rejection flag, refreshes the
    ''' missed-calls grid and, when lNotify is set, shows a balloon through frm_Main_ref. Inside
    ''' this method the parameter lElutasitottBejovoHivas hides the form field of the same name.
    ''' </summary>
    Public Sub NemFogadottHivasNaplozasa(cTelefonszam As String, lElutasitottBejovoHivas As Boolean, Optional lNotify As Boolean = False)
        Dim nT_ugyfel_id As Integer
        Dim dt As DataTable
        Dim cSzamlazasiNev As String

        ' Ha a telefonszám nincs ügyfélhez rendelve, akkor 0 ügyfél azonosítóval mentjük.
        nT_ugyfel_id = 0
        cSzamlazasiNev = "Ismeretlen hívó"
        dt = SQL.Sql2DataTable("SELECT [id],[Számlázási név] FROM pt_t_ugyfel WHERE [id]=" & Sval(Telefon2Pt_t_ugyfel_id(cTelefonszam)) & " ")
        If dt.Rows.Count = 1 Then : nT_ugyfel_id = dt.Rows(0)("id") : cSzamlazasiNev = Strim(dt.Rows(0)("Számlázási név")) : End If
        SQL.Sql2Execute("INSERT INTO pt_telefon_nemfogadott " &
                        "SET [Kelt]=NOW(),[Telefonszám]='" & SqlT(cTelefonszam) & "',[Elutasított hívás]=" & IIf(lElutasitottBejovoHivas, "TRUE", "FALSE") & "," &
                        "[pt_t_ugyfel_id]=" & nT_ugyfel_id)
        UsrGrd_NemFogadottHivasok.AdatFrissites(False)

        If lNotify Then
            Dim cNot As String = ""
            cNot &= "Telefon: " & cTelefonszam & vbNewLine
            cNot &= "Név: " & cSzamlazasiNev
            frm_Main_ref.Notify(cNot, ToolTipIcon.Info, , "Bejövő hívás folyamatban.")
        End If

        lElutasitottBejovoHivas = False

    End Sub

    ''' <summary>
    ''' Shuts the phone session down in a fixed order: publishes the logged-out status unless
    ''' lNincsHalozatiKapcsolat says there is no network, applies a configuration with empty domain,
    ''' user and password and port 0, reinitializes, releases the sleep lock and disposes the form.
    ''' Dispose bypasses the hide-on-close in FormClosing.
    ''' </summary>
    Public Sub TelefonKilep(Optional lNincsHalozatiKapcsolat As Boolean = False)

        Dolgozom(Me, True)

        If Not lNincsHalozatiKapcsolat Then
            FelhasznaloStatuszKozzetesz(TelefonFelhasznaloStatusz.NincsBejelentkezve)
        End If

        Dim cfg As New CConfig
        cfg = AbtoPhone.Config

        cfg.RegDomain = ""
        cfg.ListenPort = 0
        cfg.RegUser = ""
        cfg.RegAuthId = ""
        cfg.RegPass = ""
        cfg.RingToneEnabled = nUnMute
        cfg.MP3RecordingEnabled = nUnMute

        AbtoPhone.ApplyConfig()
        AbtoPhone.Initialize()
        AllowSleep()
        Dolgozom(Me, False)
        Me.Dispose()

    End Sub

    Private Sub lnk_Kilepes_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Kilepes.LinkClicked
        If MsgBox(K(ToolTip1.GetToolTip(lnk_Kilepes)), vbYesNo + vbQuestion, R(lnk_Kilepes.Text)) = vbYes Then
            TelefonKilep()
        End If
    End Sub

    Private Sub AbtoPhone_OnRecordFinished(Msg As String) Handles AbtoPhone.OnRecordFinished
        ' Hang rögzítés vége.
        StatusLog("Hangrögzítés vége. " & Msg & " (OnRecordFinished)")
        lOnRecordFinished = True
    End Sub

    Private Sub AbtoPhone_OnDetectedAnswerTime(nTimeStamp As Integer, lineId As Integer) Handles AbtoPhone.OnDetectedAnswerTime
    End Sub

    ''' <summary>
    ''' Maps a phone number to a customer id by comparing digits only, e.g. "+36 30 123 4567"
    ''' becomes "36301234567", which must equal the stored number with all non-digits removed. The
    ''' customer table is searched first, with the highest id winning; if nothing matches, the
    ''' customer id of the newest call-log row with that number is used. The result is 0 when
    ''' neither matches and -1 when any step raises an error.
    ''' </summary>
    Public Function Telefon2Pt_t_ugyfel_id(cTelefon As String) As Integer
        On Error GoTo L0
        Telefon2Pt_t_ugyfel_id = 0

        Dim cSQL As String = ""
        Dim dt As DataTable

        cTelefon = CsakszamMaradhat(cTelefon, 250)
        'megpróbálunk csak telefont keresni (a regexp_replace miatti lassulás ellenére):
        cSQL = ""
        cSQL += "SELECT [id] "
        cSQL += "FROM pt_t_ugyfel "
        cSQL += "WHERE regexp_replace([Telefon],'[^0-9]', '', 'g') = '" & cTelefon & "' "
        cSQL += "ORDER BY [id] DESC "
        cSQL += "LIMIT 1"
        dt = SQL.Sql2DataTable(cSQL)
        If dt.Rows.Count > 0 Then
            Telefon2Pt_t_ugyfel_id = dt.Rows(0)("id")
        Else  'ha nincs ilyen ügyfél, akkor a beszélgetés naplóban keressük
            cSQL = ""
            cSQL += "SELECT [pt_t_ugyfel_id] "
            cSQL += "FROM pt_telefon_beszelgetes_naplo "
            cSQL += "WHERE regexp_replace([Telefonszám],'[^0-9]', '', 'g') = '" & cTelefon & "' "
            cSQL += "ORDER BY [id] DESC "
            cSQL += "LIMIT 1"
            dt = SQL.Sql2DataTable(cSQL)
            If dt.Rows.Count > 0 Then
                Telefon2Pt_t_ugyfel_id = dt.Rows(0)("pt_t_ugyfel_id")
            End If
        End If
        dt.Dispose()
        Exit Function
L0:
        Telefon2Pt_t_ugyfel_id = -1
    End Function

    ''' <summary>
    ''' The chosen connection is only saved to the registry; Load applies it at the next opening, so
    ''' the form is disposed here without reconfiguring AbtoPhone.
    ''' </summary>
    Private Sub ToolStripStatusLabel1_Click(sender As Object, e As EventArgs) Handles tsl_VoipKapcsolat.Click
        ' Az új beállítás alkalmazásához újra be kell lépni a "Telefon/Híváskezelő" menübe
        Dim nPt_telefon_voip_kapcsolat_id As Integer

        If VoipKapcsolatKivalasztasa(nPt_telefon_voip_kapcsolat_id) Then
            MsgBox(pt_dic.x("Az új beállítás használatához lépjen be újra a Telefon / Híváskezelő menübe."), vbInformation + vbOKOnly, Me.Text)
            Me.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' If the user already has a connection id &gt; 0, the list offers only that connection,
    ''' otherwise all connections sorted by display name. The picked id comes back through the ByRef
    ''' parameter, is saved under the registry key that Load reads, and the function returns True.
    ''' </summary>
    Private Function VoipKapcsolatKivalasztasa(Optional ByRef nPt_telefon_voip_kapcsolat_id As Integer = 0) As Boolean
        Dim sSQL As String = ""
        Dim cTitle As String
        Dim cInfo As String
        Dim cDefault As String

        sSQL += "SELECT [Kijelzett név],[id] "
        sSQL += "FROM pt_telefon_voip_kapcsolat "
        If dtPt_v_t_felhasznalo.Rows(0)("pt_telefon_voip_kapcsolat_id") > 0 Then
            sSQL += "WHERE [id]=" & dtPt_v_t_felhasznalo.Rows(0)("pt_telefon_voip_kapcsolat_id") & " "
        End If
        sSQL += "ORDER BY [Kijelzett név]"

        cTitle = "VoIP kapcsolat választása"
        cInfo = "Válassza ki az a VoIP kapcsolatot amelyiken a hívásokat indítani és fogadni szeretné. A Telefon / Beállítások / VoIP kapcsolatokban lehet létrehozni VoIP kapcsolatokat."
        cDefault = ""

        If ComboFormalValaszt(sSQL, cTitle, cInfo, cDefault, nPt_telefon_voip_kapcsolat_id, False, "Összes", True) Then
            RegWrite_AB("Telefon pt_telefon_voip_kapcsolat_id", nPt_telefon_voip_kapcsolat_id)
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Enter runs cmd_Hivas, whose handler chooses the action by the active tab.
    ''' </summary>
    Private Sub txt_KimenoHivasTelefonszam_KeyUp(sender As Object, e As KeyEventArgs) Handles txt_KimenoHivasTelefonszam.KeyUp
        If e.KeyCode = Keys.Enter Then
            cmd_Hivas.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' The timer is disabled first so it fires only once; the call is hung up and the registration
    ''' data cleared, errors being ignored, and then TelefonKilep repeats the shutdown and disposes
    ''' the form.
    ''' </summary>
    Private Sub tmr_Demo_Tick(sender As Object, e As EventArgs) Handles tmr_Demo.Tick
        'Figyelmeztetés:
        tmr_Demo.Enabled = False
        Try
            AbtoPhone.HangUpLastCall()
            Dim cfg As New CConfig
            cfg = AbtoPhone.Config

            cfg.RegDomain = ""
            cfg.ListenPort = 0
            cfg.RegUser = ""
            cfg.RegAuthId = ""
            cfg.RegPass = ""
            cfg.RingToneEnabled = nUnMute
            cfg.MP3RecordingEnabled = nUnMute

            AbtoPhone.ApplyConfig()
            AbtoPhone.Initialize()
        Catch ex As Exception : End Try
        MsgBox("Ön a program bemutató változatát futtatja, a Telefon Modul 3 perces időkorlátja lejárt ezért most bezár.", vbInformation + vbOKOnly)

        TelefonKilep()


    End Sub

    Private Sub AbtoPhone_OnRemoteAlerting(nConnectuionId As Integer, nResponseCode As Integer, cReasonMsg As String) Handles AbtoPhone.OnRemoteAlerting
        StatusLog("Távoli figyelmeztetés. " & cReasonMsg & ",ConnectionId=" & nConnectuionId & ",ResponseCode=" & nResponseCode & " (OnRemoteAlerting)")

    End Sub

    ''' <summary>
    ''' Disabling and re-enabling restarts the timer's interval; this handler itself makes no sound.
    ''' The call events stop the timer when the call is established or cleared.
    ''' </summary>
    Private Sub tmr_KimenioHivasBeepBeep_Tick(sender As Object, e As EventArgs) Handles tmr_KimenioHivasBeepBeep.Tick
        tmr_KimenioHivasBeepBeep.Enabled = False
        tmr_KimenioHivasBeepBeep.Enabled = True

    End Sub

    ''' <summary>
    ''' Three 400 Hz beeps of 400 ms with 300 ms pauses between them take about 3 * 400 + 2 * 300 =
    ''' 1800 ms.
    ''' </summary>
    Private Sub FoglaltBeepBeep()
        For i As Integer = 1 To 3
            Console.Beep(400, 400)
            If i < 3 Then Delay(300)
        Next
    End Sub

    Private Sub lnk_EsemenyListaTorlese_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_EsemenyListaTorlese.LinkClicked
        txt_VoIpEsemenyek.Text = ""
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Console.Beep(425, 1000)
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs)
        Call FoglaltBeepBeep()
    End Sub

    Private Sub UsrGrd_HivasNaplo_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles UsrGrd_HivasNaplo.CellFormatting
    End Sub

    Private Sub UsrGrd_HivasNaplo_Load(sender As Object, e As EventArgs) Handles UsrGrd_HivasNaplo.Load
    End Sub

    ''' <summary>
    ''' Groups with no follow-up yet get a MistyRose background, and those with zero callback
    ''' attempts also get red text; any error, such as a missing column or a null value, is cleared
    ''' and the row keeps its style.
    ''' </summary>
    Private Sub UsrGrd_NemFogadottHivasok_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles UsrGrd_NemFogadottHivasok.CellFormatting
        ' A még nem elért hívók kiemelése
        On Error GoTo L0

        Dim grid As DataGridView = CType(sender, DataGridView)
        Dim row As DataGridViewRow = grid.Rows(e.RowIndex)

        If (Strim(row.Cells("Utólagos kapcsolatfelvétel időpontja").Value) = "") Then
            row.DefaultCellStyle.BackColor = Color.MistyRose
            If (row.Cells("Visszahívás próbálkozás száma").Value = 0) Then
                row.DefaultCellStyle.ForeColor = Color.Red
            End If

        End If
        Exit Sub
L0:     Err.Clear()
    End Sub

    Private Sub UsrGrd_NemFogadottHivasok_Load(sender As Object, e As EventArgs) Handles UsrGrd_NemFogadottHivasok.Load
    End Sub

    ''' <summary>
    ''' Shows every logged call with the selected row's exact number, newest first, using the
    ''' button's tooltip as the title; only the call-log and missed-calls tabs are supported.
    ''' </summary>
    Private Sub Button1_Click_2(sender As Object, e As EventArgs) Handles cmd_Elozmenyek.Click
        Dim cTelefonszam As String

        Select Case TabControl1.SelectedTab.Name
            Case tp_Hivasnaplo.Name
                Dim nID = UsrGrd_HivasNaplo.GetID("id")
                If nID = 0 Then : Exit Sub : End If
                cTelefonszam = UsrGrd_HivasNaplo.DataGridView1.CurrentRow.Cells("Telefonszám").Value.ToString
            Case tp_NemFogadottHivasok.Name
                Dim nID = UsrGrd_NemFogadottHivasok.GetID("id")
                If nID = 0 Then : Exit Sub : End If
                cTelefonszam = UsrGrd_NemFogadottHivasok.DataGridView1.CurrentRow.Cells("Telefonszám").Value.ToString
            Case Else
                MsgBox(TabControl1.SelectedTab.Text & " fülről nem tekinthető meg előzmény!", vbExclamation, Me.Text)
                Exit Sub
        End Select

        SqlMutat("SELECT [Hívás iránya],[Hívás kezdete időpont],[Szöveges jegyzet],[Híváskód],[Felhasználó név],[Beszélgetés perc] FROM pt_v_telefon_beszelgetes_naplo WHERE [Telefonszám]='" + SqlT(cTelefonszam) + "' ORDER BY [Hívás kezdete időpont] DESC", ToolTip1.GetToolTip(sender), False, True, "pt_telefon_beszelgetes_naplo")

    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs)
        tmr_KimenioHivasBeepBeep.Enabled = True
    End Sub

    ''' <summary>
    ''' Persists the setting under the key that Load reads, shows a balloon for the new mode and
    ''' republishes the user's status.
    ''' </summary>
    Private Sub chk_NeZavarjanak_CheckedChanged(sender As Object, e As EventArgs) Handles chk_NeZavarjanak.CheckedChanged
        RegWrite_AB(Me.Name & "_" & chk_NeZavarjanak.Name, chk_NeZavarjanak.CheckState)
        If chk_NeZavarjanak.CheckState = CheckState.Checked Then
            BuborekTipp(sender, "A bejövő hívások mostantól NEM kerülnek csengetésre.", "Ne zavarj üzemmód - BE", ToolTipIcon.Warning)
        Else
            BuborekTipp(sender, "A bejövő hívások mostantól kicsengenek.", "Ne zavarj üzemmód - KI", ToolTipIcon.Info)
        End If
        FelhasznaloStatuszKozzetesz(-1)
    End Sub

    Private Sub AbtoPhone_OnVolumeUpdated()
    End Sub

    Private Sub cmb_CsengetesiMod_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_CsengetesiMod.SelectedIndexChanged
        RegWrite_AB(Me.Name & "_" & cmb_CsengetesiMod.Name, cmb_CsengetesiMod.SelectedIndex, False, 0)
    End Sub

    ''' <summary>
    ''' Opens the link menu for the selected row on the call-log and missed-calls tabs only, when a
    ''' row with id &gt; 0 is selected.
    ''' </summary>
    Private Sub cmd_Asatkapcsolat_Click(sender As Object, e As EventArgs) Handles cmd_Asatkapcsolat.Click
        ' Kapcsolatokat kezelő menü a fülekhez:
        Select Case TabControl1.SelectedTab.Name
            Case tp_Hivasnaplo.Name
                If UsrGrd_HivasNaplo.GetID("id") > 0 Then
                    WeblinkKapcsolatMenu(sender, UsrGrd_HivasNaplo.DataGridView1.CurrentRow)
                End If
            Case tp_KimenoHivasInditasa.Name
                MsgBox(pt_dic.x("Ezen a fülön ez a funkció nem használható."), vbInformation, Me.Text)
            Case tp_NemFogadottHivasok.Name
                If UsrGrd_NemFogadottHivasok.GetID("id") > 0 Then
                    WeblinkKapcsolatMenu(sender, UsrGrd_NemFogadottHivasok.DataGridView1.CurrentRow)
                End If
        End Select
    End Sub

    Private Sub cmdu_Adatkapcsolat_Opening(sender As Object, e As CancelEventArgs)
    End Sub

    ''' <summary>
    ''' The customer id comes from the "Ügyfél ID" column of the selected row on the call-log or
    ''' missed-calls tab; 0, which includes other tabs, stops with a message.
    ''' </summary>
    Private Sub HESKÜgyfélHibajegyekToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim nT_ugyfel_id As Integer = 0

        Select Case TabControl1.SelectedTab.Name
            Case tp_Hivasnaplo.Name
                nT_ugyfel_id = Sval(UsrGrd_HivasNaplo.GetID("Ügyfél ID"))
            Case tp_NemFogadottHivasok.Name
                nT_ugyfel_id = Sval(UsrGrd_NemFogadottHivasok.GetID("Ügyfél ID"))
        End Select

        If nT_ugyfel_id = 0 Then
            MsgBox("A híváshoz nincs ügyfél rendelve!", vbExclamation)
            Exit Sub
        End If

        UgyfelHibaJegyeketMutat(nT_ugyfel_id)

    End Sub

    Private Sub Usr_DatumTolIg_Valtoztatva() Handles Usr_DatumTolIg.Valtoztatva
        'A dátumtól dátumig komponens változásakor frissítjük a grid-et:
        FillGrid()
    End Sub

    ''' <summary>
    ''' Reuses the tab-change handler, so a date-range change reloads only the active tab.
    ''' </summary>
    Private Sub FillGrid()
        TabControl1_SelectedIndexChanged(TabControl1, System.EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' The presence timer is switched off on each tab change, and only FillGridJelenlevok switches
    ''' it back on, so it runs only while the present-colleagues tab is loaded.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        Dolgozom(Me)
        tmr_JelenlevokFrissitese.Enabled = False
        Select Case TabControl1.SelectedTab.Name
            Case tp_Hivasnaplo.Name


                FillGridHivasNaplo()
            Case tp_NemFogadottHivasok.Name


                FillFridNemFogadottHivasok()
            Case tp_Felhivandok.Name

                FillGridFelhivandok()
            Case tp_Jelenlevok.Name

                FillGridJelenlevok()

        End Select
        Dolgozom(Me, False)

    End Sub

    ''' <summary>
    ''' Lists every connection whose status id is at least 2 and starts the presence polling timer.
    ''' </summary>
    Public Sub FillGridJelenlevok()
        Dim sSql As String = ""
        sSql = ""
        sSql += "SELECT [Felhasználó],[Kijelzett név],[MOST Felhasználó],[Felhasználó csoport elnevezése],[Státusz],[Státusz frissítve],[pt_x_telefonstatusz_id],[id] "
        sSql += "FROM pt_v_telefon_voip_kapcsolat "
        sSql += "WHERE [pt_x_telefonstatusz_id]>=2 "
        sSql += "ORDER BY [Felhasználó],[Kijelzett név] "
        usrgrd_Jelenlevok.Adatfeltoltes(sSql)

        tmr_JelenlevokFrissitese.Enabled = True
    End Sub

    ''' <summary>
    ''' Rows qualify when the requested window lies within the date range and the row is either
    ''' delegated to the user's group with no user set or delegated to this user; AND binds before
    ''' OR, so the parentheses hold "(group AND no user) OR this user".
    ''' </summary>
    Public Sub FillGridFelhivandok()
        Dim sSQL As String = ""

        sSQL = ""
        sSQL += "SELECT * "
        sSQL += "FROM pt_v_telefon_felhivandok "
        sSQL += "WHERE [Hívás kért időszak kezdete] >= '" & SQL.SqlDatum(Usr_DatumTolIg.dtp_UsrTol.Value) & "' "
        sSQL += "AND [Hívás kért időszak vége] <= '" & SQL.SqlDatum(Usr_DatumTolIg.dtp_UsrIg.Value) & "' "

        sSQL += "AND ([Delegálva pt_t_felhasznalo_id]=0 AND [Delegálva pt_t_felhasznalocsoportok_id]=" & dtPt_v_t_felhasznalo.Rows(0)("pt_t_felhasznalocsoportok_id") & " "
        sSQL += "OR [Delegálva pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & ") "
        sSQL += "ORDER BY [Hívás kért időszak kezdete] "
        UsrGrd_Felhivandok.lDatumotIdovelIrjaKi = True
        UsrGrd_Felhivandok.Adatfeltoltes(sSQL)
    End Sub

    ''' <summary>
    ''' Rows not yet called successfully turn red once the end of their requested window has passed;
    ''' rows with a successful caller turn green. Errors are cleared.
    ''' </summary>
    Private Sub UsrGrd_Felhivandok_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles UsrGrd_Felhivandok.CellFormatting
        ' Vörös a felhívás célideje miatt
        On Error GoTo L0

        Dim grid As DataGridView = CType(sender, DataGridView)
        Dim row As DataGridViewRow = grid.Rows(e.RowIndex)

        If (Strim(row.Cells("Sikeres felhívás felhasználó").Value) = "") Then
            Dim dDate As Date = row.Cells("Hívás kért időszak vége").Value

            If dDate < Now Then
                row.DefaultCellStyle.ForeColor = Color.Red
            End If
        Else
            row.DefaultCellStyle.ForeColor = Color.Green

        End If
        Exit Sub
L0:     Err.Clear()

    End Sub

    Private Sub frm_Telefon_Closing(sender As Object, e As CancelEventArgs)
    End Sub

    Private Sub frm_Telefon_BindingContextChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub txt_KimenoHivasTelefonszam_TextChanged(sender As Object, e As EventArgs) Handles txt_KimenoHivasTelefonszam.TextChanged
    End Sub

    ''' <summary>
    ''' Only disables itself, so it acts once after being enabled.
    ''' </summary>
    Private Sub tmr_NincsAGepnelEszleles_Tick(sender As Object, e As EventArgs) Handles tmr_NincsAGepnelEszleles.Tick
        tmr_NincsAGepnelEszleles.Enabled = False
    End Sub

    Private Sub usrgrd_Jelenlevok_Load(sender As Object, e As EventArgs) Handles usrgrd_Jelenlevok.Load
    End Sub

    ''' <summary>
    ''' Status id 2 is green and any other status red; an error leaves the row as it is.
    ''' </summary>
    Private Sub usrgrd_Jelenlevok_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles usrgrd_Jelenlevok.CellFormatting
        ' Zöld az elérhető, vörös a többi mellék
        On Error GoTo L0

        Dim grid As DataGridView = CType(sender, DataGridView)
        Dim row As DataGridViewRow = grid.Rows(e.RowIndex)

        If Sval(row.Cells("pt_x_telefonstatusz_id").Value) = 2 Then
            row.DefaultCellStyle.ForeColor = Color.Green
        Else
            row.DefaultCellStyle.ForeColor = Color.Red
        End If
        Exit Sub
L0:     Err.Clear()
    End Sub

    ''' <summary>
    ''' Mutes both directions, the same as OnInitialized does.
    ''' </summary>
    Private Sub Button2_Click_2(sender As Object, e As EventArgs)
        fRef_frm_Telefon.AbtoPhone.PlaybackMuted = nMuted
        fRef_frm_Telefon.AbtoPhone.RecordMuted = nMuted

    End Sub

    Private Sub frm_Telefon_VisibleChanged(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Polls only the latest status-change time and refreshes the grid when it differs from the
    ''' stored one; a null or failing query is cleared and waits for the next tick.
    ''' </summary>
    Private Sub tmr_JelenlevokFrissitese_Tick(sender As Object, e As EventArgs) Handles tmr_JelenlevokFrissitese.Tick
        On Error GoTo L0
        Dim dt As DataTable
        dt = SQL.Sql2DataTable("SELECT MAX([Státusz frissítve]) FROM pt_telefon_voip_kapcsolat")
        If dt.Rows(0)(0) <> dJelenlevokUtolsoFrissites Then
            dJelenlevokUtolsoFrissites = dt.Rows(0)(0)
            usrgrd_Jelenlevok.AdatFrissites(False)
        End If
        Exit Sub
L0:     Err.Clear()
    End Sub

    ''' <summary>
    ''' Republishes the user's status with -1 when the window gets focus.
    ''' </summary>
    Private Sub frm_Telefon_GotFocus(sender As Object, e As EventArgs)
        FelhasznaloStatuszKozzetesz(-1)
    End Sub

    Private Sub GroupBox2_Enter(sender As Object, e As EventArgs) Handles GroupBox2.Enter
    End Sub

    ''' <summary>
    ''' Persists the filter and reloads the missed-calls grid at once, even when another tab is
    ''' showing.
    ''' </summary>
    Private Sub chk_CsakNemElertUgyfeleketMutassa_CheckedChanged(sender As Object, e As EventArgs) Handles chk_CsakNemElertUgyfeleketMutassa.CheckedChanged
        RegWrite_AB(Me.Name & "_" & chk_CsakNemElertUgyfeleketMutassa.Name, chk_CsakNemElertUgyfeleketMutassa.CheckState)
        FillFridNemFogadottHivasok()
    End Sub

    '
    ' Konténer osztály állapottáblázathoz
    '
    Public Class LineInfo
        ''' <summary>
        ''' LineInfo groups one line's state: its id, a map from integer keys to strings, flags for
        ''' calling, established, held, playing and recording, and the user input typed so far.
        ''' </summary>
        Public m_conn As Dictionary(Of Integer, String)
        Public m_id As Integer = 0
        Public m_bCalling As Boolean = False
        Public m_bCallEstablished As Boolean = False
        Public m_bCallHeld As Boolean = False
        Public m_bCallPlayStarted As Boolean = False
        Public m_bCallRecordStarted As Boolean = False
        Public m_usrInputStr As String = ""

        ''' <summary>
        ''' Sets the line id and a new empty map and puts every flag and the input back to its
        ''' default.
        ''' </summary>
        Sub New(id As Integer)
            m_id = id
            m_conn = New Dictionary(Of Integer, String)
            m_bCalling = False
            m_bCallEstablished = False
            m_bCallHeld = False
            m_bCallPlayStarted = False
            m_bCallRecordStarted = False
            m_usrInputStr = ""
        End Sub

    End Class

End Class
