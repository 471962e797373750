' Runs the main window's one-time startup sequence after login. It applies the stored interface
' language and brings the database schema and views up to date. It loads the signed-in user and
' company data, writes a login record, and sets menu items enabled or visible from licensed module
' numbers, company checks and development mode. It then runs optional startup chores chosen by
' settings: exchange-rate refresh, web-shop order count, automatic document creation from a file
' given at start, backup, news and notification dialogs, and the keep-alive timer. The order
' matters because later steps read dtPt_v_t_felhasznalo, drPt_t_cegadatok, lDemo and the Enabled
' state of menus set by earlier steps, and many items are assigned several times so the last
' assignment wins.
Imports System.IO

Partial Class frm_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Everything here runs on the UI thread in sequence, so each blocking step (queries, web
    ''' requests, message boxes, modal dialogs) delays the point near the end where the window is
    ''' enabled again.
    ''' </summary>
    Public Sub FrmTmrLoadTick()
        ' The stored language index falls back to 0 and is used directly as an index into
        ' aNyelvek_Roviditese. A negative value or one above UBound resets the stored index to 0,
        ' but on that run the form is not translated at all.
        Dim nNyelv As Integer = pt.RegRead("frm_Login_Nyelv_SelectedIndex", 0)
        If (nNyelv >= 0 And nNyelv <= UBound(pt_dic.aNyelvek_Roviditese)) Then
            pt_dic.Ini(pt_dic.aNyelvek_Roviditese(nNyelv))
            pt_dic.FormFordit(Me, ToolTip1)
        Else
            pt.RegWrite("frm_Login_Nyelv_SelectedIndex", 0)
        End If


        ' Applied before any other query, so the selects below can rely on the tables and columns
        ' the schema changes add.
        SQL.AdatbazisModositasok() 'Újonnan készült funkcióknál szükséges változás adatbázisba írása
        ' The setting is in minutes and the timer needs milliseconds; for example 5 becomes 5 * 60
        ' * 1000 = 300000. Zero or a negative value leaves the cash-register timer switched off.
        Dim nPenztargepOlvasasiGyakorisag As Integer = pt.Sval(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_reg_nud_PenztargepOlvasasiGyakorisag"))
        If nPenztargepOlvasasiGyakorisag > 0 Then
            tmr_Penztargep.Interval = nPenztargepOlvasasiGyakorisag * 60 * 1000 'Percekből milliszekundumra
            tmr_Penztargep.Enabled = True
        End If

        ' Counts the views in the public schema whose names start with the literal text pt_v_. The
        ' backslash escape stops the underscore from acting as a single-character LIKE wildcard.
        ' Any count below 142 makes the views be created or refreshed with the argument False.
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT COUNT(*) FROM information_schema.views WHERE table_schema = 'public' AND table_name LIKE 'pt_v\_%' ESCAPE '\';")
        If Not IsNothing(dt) Then
            If dt.Rows.Count = 1 Then
                If dt.Rows(0)(0) < 142 Then 'Ha nincs minden nézet akkor az adatbázis nem kompatíbilis az aktuális verzióval, létre kell hozni a nézeteket
                    SQL.NezetekLetrehozasaFrissitese(False)
                End If
            End If
        End If
        dt.Dispose()

        ' The user table is loaded only when it is still Nothing. The query takes the row with id
        ' 1. An empty result raises error 1 with a message that points the user to the database
        ' service function. Otherwise the first row becomes drPt_v_t_felhasznalo_akt, which is
        ' used later for the newsletter e-mail prefill.
        If IsNothing(dtPt_v_t_felhasznalo) Then 'Ha még a felhasználó paraméterei nincsenek eltárolva (ez az első futásban bemásolja a bejelentkezett felhasználó adatait)
            dtPt_v_t_felhasznalo = SQL.Sql2DataTable("SELECT * FROM pt_v_t_felhasznalo WHERE [id]=1")
            If dtPt_v_t_felhasznalo.Rows.Count = 0 Then Err.Raise(1, , "Nincs Rendszergazda felhasználó, adatainak lekérése adatbázisból nem sikerült. Az 'Lehetőségek / Adatbázis szerviz' funkcióval a hiba javítható.")
            drPt_v_t_felhasznalo_akt = dtPt_v_t_felhasznalo.Rows(0) 'Az aktuális felhasználó (bejelentkezett) adatai egy datarowban
        End If

        ' The status bar shows the configured server name with the connection port, and the
        ' database name.
        tsl_Szerver.Text = SQL.cSzerverNevBeallitott & ":" & SQL.PGcon.Port
        tsl_Adatbazis.Text = SQL.PGcon.Database
        ' With module 20 the user group and name labels show the first user row. Without it those
        ' labels are hidden and the two PTGSZLA menu items are disabled.
        If VanIlyenModul(20) Then
            tsl_FelhasznaloCsoport.Text = dtPt_v_t_felhasznalo.Rows(0)("Felhasználó csoport elnevezése")
            tsl_FelhasznaloNeve.Text = dtPt_v_t_felhasznalo.Rows(0)("Név")
            tsl_FelhasznaloCsoport.Visible = True
            tsl_FelhasznaloNeve.Visible = True
        Else
            tsl_FelhasznaloCsoport.Visible = False
            tsl_FelhasznaloNeve.Visible = False
            PTGSZLAAToolStripMenuItem.Enabled = False
            PTGSZLAHToolStripMenuItem.Enabled = False
        End If

        TelefonToolStripMenuItem.Enabled = VanIlyenModul(58)

        ' The customer-caller menu needs both module 65 and module 1000. The two checks below can
        ' only switch it on: always for CegNorveLin, and in development mode when module 65 is
        ' present.
        If VanIlyenModul(65) And VanIlyenModul(1000) Then
            ÜgyfélhívóToolStripMenuItem.Enabled = True
        Else
            ÜgyfélhívóToolStripMenuItem.Enabled = False
        End If

        If CegNorveLin() Then
            ÜgyfélhívóToolStripMenuItem.Enabled = True
        End If

        If Fejlesztes() And VanIlyenModul(65) Then
            ÜgyfélhívóToolStripMenuItem.Enabled = True
        End If

        If Not VanIlyenModul(57) Then
            SMSBeérkezettRendelésSzövegeToolStripMenuItem.Enabled = False
            SMSElkészültJavításSzövegeToolStripMenuItem.Enabled = False
        End If

        ' Development mode or module 56 enables the booking menu here. The later
        ' MenuEngedTiltModulSzerint call with 56 applies to the same item afterwards.
        If Fejlesztes() Or BVal(VanIlyenModul(56)) Then IdőpontfoglalásToolStripMenuItem.Enabled = True Else IdőpontfoglalásToolStripMenuItem.Enabled = False

        If BVal(VanIlyenModul(58)) Or Fejlesztes() Or CegMinelio() Then
            TelefonToolStripMenuItem.Enabled = True
            TelefonToolStripMenuItem.Visible = True
        End If

        ' Company data must be read before the login record and before the drPt_t_cegadatok
        ' lookups further down.
        Pt_t_cegadatok_Felolvas()

        ' The login is logged in every case except development mode without CegZaldavik.
        Dim sCegmodosFeltetel As Boolean = True
        If Fejlesztes() Then
            If CegZaldavik() = False Then sCegmodosFeltetel = False
        End If
        ' Writes one login record holding the user id, version, build date, computer name, public
        ' IP and the current server time. Text values pass through SqlT before being spliced into
        ' the statement. The new record's id is handed back in nPt_x_login_naplo_id.
        If sCegmodosFeltetel = True Then
            SQL.Sql2Execute("INSERT INTO pt_x_login_naplo SET [pt_t_felhasznalo_id]=" & dtPt_v_t_felhasznalo.Rows(0)("id") & "," &
                                    "[Verzió]='" & Verzio3() & "'," &
                                    "[Kiadás]='" & GetBuildDateString() & "'," &
                                    "[COMPUTERNAME]='" & SqlT(Environ("COMPUTERNAME"), -1) & "'," &
                                    "[IP]='" & SqlT(GetPublicIP(), -1) & "'," &
                                    "[Bejelentkezés időpontja]=NOW()", False, nPt_x_login_naplo_id)
        End If

        If CegJalsaVia() Then
            GaldevikEDIInterfaceBeállításaiToolStripMenuItem.Visible = True
        End If

        ' Outside demo mode the demo module controls are hidden and an XML file is requested using
        ' the stored activation code. A non-empty file name means a file arrived: its content is
        ' loaded into pt_x_modulok and the file is deleted. An empty name skips the import. In
        ' demo mode the module toggle button is shown instead.
        If (Not lDemo) Then
            Me.cmd_DemoModulokBeKi.Visible = False
            Me.cmd_DemoModulokBeKi.Enabled = False
            Me.SzükségesModulokBeÉsKikapcsolásaToolStripMenuItem.Visible = False
            Dim sFajlNev As String = XmlLekereseWbrolAktKodAlapjan(RegRead_AB("Aktiválókód", "", True, 0), True)
            If sFajlNev <> "" Then
                TitkosXmlFajl2pt_x_modulok(sFajlNev)
                File.Delete(sFajlNev)
            End If
        Else
            cmd_DemoModulokBeKi.Visible = True
            cmd_DemoModulokBeKi.Enabled = True
        End If
        ' Loads the current company row into drPt_t_cegadatok, then builds the toolbar and the
        ' desktop and switches off the buttons of inactive document types.
        drPt_t_cegadatok_ini() 'Az aktuális cég adatok drPt_t_cegadatok -ba
        ToolbarIni()
        MostAsztalOsszerak(False)
        NemAktivBizonylattipusokGombjainakKikapcsolasa()

        Dim lUjInditas As Boolean = False

        ' A registry value of "0", which is also the default, marks the first start after
        ' installation. The code then sets lUjInditas, shows the welcome message and opens the
        ' settings dialog by clicking its menu item. lUjInditas later suppresses the new-version
        ' notice on this run.
        If BeállításokToolStripMenuItem.Enabled Then
            If RegRead("Program beállítva", "0") = "0" Then
                lUjInditas = True
                pt.DolgozomForm("")
                MsgBox("Gratulálunk, a szoftver telepítése sikeresen megtörtént!" & vbCrLf & vbCrLf &
                              "A használatához pár beállítást még el kell végezni. A következő dialógusban egy perc alatt ezek mind elvégezhetőek.", MsgBoxStyle.Information, Text)
                BeállításokToolStripMenuItem.PerformClick()
            End If
        End If

        ' The update check is skipped for the robot user and when its menu item is disabled.
        If ÚjVerzióEllenőrzéseToolStripMenuItem.Enabled And RobotFelhasznalo() = False Then
            If VerzioszamVanUjVerzio() = True Then
                pt.DolgozomForm("")
                ÚjVerzióEllenőrzéseToolStripMenuItem.PerformClick()
            End If
        End If

        ' Automatic backup runs only against a local database and only when a backup folder is
        ' configured.
        If SQL.lLocalAdatbazis = True And pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_reg_txt_BiztonsagiMentesKonyvtara") <> "" Then
            pt.DolgozomForm("")
            AutomataAdatMentes()
        End If

        pt.TitkosXml2Tabla(True, True)

        Me.UseWaitCursor = False
        pt.DolgozomForm("")

        vb_pt_x_szotar_feltoltese.Feltoltes()

        If Pt.UA(pt.CegAlapAdatok.cAdoszam, -1) = "11111111-1-11" Then lDemo = True

        ' For a non-demo database whose DataSource is not a local IP, a pt_x_modulok row for
        ' module 20 is required, and its absence is reported through HibaUz. The third HibaUz
        ' argument differs in development mode.
        If Not lDemo And Not SQL.LocalIPAddress(SQL.PGcon.DataSource) Then
            Dim dtModulok As DataTable = SQL.Sql2DataTable("Select * FROM pt_x_modulok WHERE [pt_most_modulok_ID]=" & 20)
            If dtModulok.Rows.Count = 0 Then pt.HibaUz("A megadott adatbázis (" & SQL.PGcon.DataSource & ") nem használható hálózatos üzemmódban, mert azon nincs hálózatos licensz.", Nothing, Not Fejlesztes(), True, False, "")
        End If

        ' The EDI link menu is enabled and visible only when CegObnoVik or CegQuaviNix holds, and
        ' is hidden otherwise.
        If CegObnoVik() Or CegQuaviNix() Then
            MBEDIKapcsolatToolStripMenuItem.Enabled = True
            MBEDIKapcsolatToolStripMenuItem.Visible = True
        Else
            MBEDIKapcsolatToolStripMenuItem.Enabled = False
            MBEDIKapcsolatToolStripMenuItem.Visible = False
        End If

        If CegPritefen() Then
            BuzonylatLáncokToolStripMenuItem.Visible = True
            BuzonylatLáncokToolStripMenuItem.Enabled = True
        End If

        ' This hosting-licence check applies only when the registry value SQL_CALNETO is 1
        ' and the program is not in demo mode.
        If Not lDemo And Sval(RegRead("SQL_CALNETO", 0)) = 1 Then
            ' Takes the row for module 1000 with the latest expiry date. No row ends with an
            ' error. A row expiring before today's midnight is reported as lapsed. An expiry equal
            ' to today is not earlier than midnight, so it still passes.
            Dim ldt As DataTable = SQL.Sql2DataTable("Select * FROM pt_x_modulok WHERE [pt_most_modulok_ID]=" & 1000 & " ORDER BY [Licensz lejár] DESC LIMIT 1")
            If ldt.Rows.Count = 0 Then
                pt.HibaUz("Nincs adatbázis tárhely szolgáltatás modul, a bejelentkezés nem lehetséges.", Nothing, Not Fejlesztes(), True, False, "")
            Else

                If ldt.Rows(0)("Licensz lejár") < New Date(Now.Year, Now.Month, Now.Day) Then
                    pt.HibaUz("Nincs évényes adatbázis tárhely szolgáltatás modul, a bejelentkezés nem lehetséges. A modul lejárt: " & Format(ldt.Rows(0)("Licensz lejár"), "yyyy.MM.dd"), Nothing, True, True, False, "")
                End If
            End If

            ldt.Dispose()
        End If


        ' MenuEngedTiltModulSzerint is called many times below, often several times for the same
        ' item and with different module numbers. Each item's final state therefore depends on
        ' every call for it, in the order they appear.
        MenuEngedTiltModulSzerint(105, WebáruházBeállításokToolStripMenuItem)
        MenuEngedTiltModulSzerint(10, AdatátadásNAVNyomtatványkitöltőhözToolStripMenuItem)

        ' Without module 10, the quick-create cmd_ items are disabled directly, and the related
        ' menu items also go through the rule with module 10.
        If Not VanIlyenModul(10) Then 'Számlakiállítás
            cmd_ÚjÁrajánlatToolStripMenuItem.Enabled = False
            cmd_ÚjDíjbekérőKészítéseToolStripMenuItem.Enabled = False
            cmd_ÚjSzállítólevélToolStripMenuItem.Enabled = False
            cmd_ÚjSzámlaKészítéseToolStripMenuItem.Enabled = False
            cmd_ÚjBejövőRendelésToolStripMenuItem.Enabled = False
            cmd_ÚjKimenőRendelésKészítéseToolStripMenuItem.Enabled = False
            cmd_SzámlázásWebáruházbólToolStripMenuItem.Enabled = False
            MenuEngedTiltModulSzerint(10, AdatátadásKettősKönyvitelreToolStripMenuItem)
            MenuEngedTiltModulSzerint(10, BizonylatokÖsszevonvaToolStripMenuItem)
            MenuEngedTiltModulSzerint(10, ÜgyfélKimutatásokToolStripMenuItem)
            MenuEngedTiltModulSzerint(10, TételKimutatásToolStripMenuItem)
            MenuEngedTiltModulSzerint(10, AdóhatóságiEllenőrzésiAdatszolgáltatásToolStripMenuItem)
            MenuEngedTiltModulSzerint(10, ÚjÁrajánlatToolStripMenuItem)
            MenuEngedTiltModulSzerint(10, ÚjBejövőRendelésToolStripMenuItem)
            MenuEngedTiltModulSzerint(10, ÚjDíjbekérőKészítéseToolStripMenuItem)
            MenuEngedTiltModulSzerint(10, ÚjSzállítólevélToolStripMenuItem)
            MenuEngedTiltModulSzerint(10, ÚjKimenőRendelésKészítéseToolStripMenuItem)
            MenuEngedTiltModulSzerint(10, ÚjSzámlaKészítéseToolStripMenuItem)
            MenuEngedTiltModulSzerint(10, SzámlázásWebáruházbólToolStripMenuItem)
            MenuEngedTiltModulSzerint(10, BizonylatMűveletekToolStripMenuItem)
            MenuEngedTiltModulSzerint(10, RendelésekLetöltéseWebáruházbólToolStripMenuItem)
            MenuEngedTiltModulSzerint(10, LemorzsolódóTételekÉsÜgyfelekToolStripMenuItem1)
            MenuEngedTiltModulSzerint(10, AdatfeladásFutárszolgálatFeléToolStripMenuItem)
            MenuEngedTiltModulSzerint(10, CsomagolásToolStripMenuItem)
            MenuEngedTiltModulSzerint(10, BizonylatokKészítéseFájlbólToolStripMenuItem)
            MenuEngedTiltModulSzerint(10, BankiBefizetésekToolStripMenuItem)
        End If

        ' The tax-form export item gets the module 11 rule only when module 10 is missing. Module
        ' 11 then forces it and the online account item enabled, and the online account item is
        ' disabled again when SzamlakibocstoNavOnlineSzamlaAlanya is false.
        If Not VanIlyenModul(10) Then MenuEngedTiltModulSzerint(11, AdatátadásNAVNyomtatványkitöltőhözToolStripMenuItem)

        If VanIlyenModul(11) Then 'Online NAV számlázó modul
            AdatátadásNAVNyomtatványkitöltőhözToolStripMenuItem.Enabled = True
            OnlineSzámlarendszerBejelentkezésiAdataiToolStripMenuItem.Enabled = True
        End If
        If Not SzamlakibocstoNavOnlineSzamlaAlanya() Then OnlineSzámlarendszerBejelentkezésiAdataiToolStripMenuItem.Enabled = False
        ' If the export item is still disabled but pt_m_bizonylat_fej holds at least one row, the
        ' export item and the audit data item are both re-enabled.
        If AdatátadásNAVNyomtatványkitöltőhözToolStripMenuItem.Enabled = False Then
            If SQL.Sql2DataTable("SELECT [id] FROM pt_m_bizonylat_fej LIMIT 1").Rows.Count > 0 Then
                AdatátadásNAVNyomtatványkitöltőhözToolStripMenuItem.Enabled = True
                AdóhatóságiEllenőrzésiAdatszolgáltatásToolStripMenuItem.Enabled = True
            End If
        End If

        MenuEngedTiltModulSzerint(10, PénzforgalmiAdatokToolStripMenuItem) ' Nincs engedélye, de van licensze.
        MenuEngedTiltModulSzerint(11, PénzforgalmiAdatokToolStripMenuItem) ' Van engedélye, de nincs licensze.
        MenuEngedTiltModulSzerint(10, EladottÁrukBeszerzésiÉrtékeToolStripMenuItem) 'Számlázó
        MenuEngedTiltModulSzerint(40, EladottÁrukBeszerzésiÉrtékeToolStripMenuItem) 'Raktár
        MenuEngedTiltModulSzerint(40, KészletértékLekérdezésToolStripMenuItem) 'Raktár
        MenuEngedTiltModulSzerint(75, ADRToolStripMenuItem)
        MenuEngedTiltModulSzerint(75, ADR_torzsadatok)
        MenuEngedTiltModulSzerint(50, DokumentumokToolStripMenuItem)
        MenuEngedTiltModulSzerint(50, DokumentumKezelésToolStripMenuItem)
        cmd_IktatásToolStripMenuItem.Enabled = DokumentumokToolStripMenuItem.Enabled
        cmd_KeresésToolStripMenuItem.Enabled = DokumentumokToolStripMenuItem.Enabled
        MenuEngedTiltModulSzerint(56, IdőpontfoglalásToolStripMenuItem)

        MenuEngedTiltModulSzerint(11, BejövőSzámlákToolStripMenuItem)
        MenuEngedTiltModulSzerint(12, CsoportosSzámlázásToolStripMenuItem)
        MenuEngedTiltModulSzerint(45, PénztárgépToolStripMenuItem1)
        cmd_PénztárgépesEladásToolStripMenuItem.Enabled = PénztárgépToolStripMenuItem1.Enabled
        MenuEngedTiltModulSzerint(45, PénztárgépKimutatásokToolStripMenuItem)
        MenuEngedTiltModulSzerint(41, KiadásTúraAlapjánToolStripMenuItem)
        MenuEngedTiltModulSzerint(20, FelhasználókÉsEngedélyekToolStripMenuItem)
        cmd_SzámlázásWebáruházbólToolStripMenuItem.Enabled = FelhasználókÉsEngedélyekToolStripMenuItem.Enabled
        If VanIlyenModul(105) Then 'Van webáruház modul
            SzámlázásWebáruházbólToolStripMenuItem.Enabled = True
            cmd_SzámlázásWebáruházbólToolStripMenuItem.Enabled = True
        End If

        MenuEngedTiltModulSzerint(20, BelepesiKepernyoAtlepeseToolStripMenuItem)
        If BelepesiKepernyoAtlepeseToolStripMenuItem.Enabled Then
            BelepesiKepernyoAtlepeseToolStripMenuItem.CheckState = CheckState.Unchecked
        End If
        MenuEngedTiltModulSzerint(20, AdatátadásKettősKönyvitelreToolStripMenuItem) 'Admin
        MenuEngedTiltModulSzerint(10, AdatátadásKettősKönyvitelreToolStripMenuItem) 'Számlázó
        MenuEngedTiltModulSzerint(53, SzervizToolStripMenuItem)
        MenuEngedTiltModulSzerint(53, SzervizSzámlázásToolStripMenuItem)

        MenuEngedTiltModulSzerint(20, FelhasználókÉsEngedélyekToolStripMenuItem)

        MenuEngedTiltModulSzerint(30, PénztárToolStripMenuItem)
        MenuEngedTiltModulSzerint(30, HázipénztárAlapadatokToolStripMenuItem)

        cmd_KiadásiPénztárbizonylatKészítéseToolStripMenuItem.Enabled = PénztárToolStripMenuItem.Enabled
        cmd_BevételiPénztárbizonylatRögzítéseToolStripMenuItem.Enabled = PénztárToolStripMenuItem.Enabled
        cmd_BizonylatokMegtekintéseToolStripMenuItem.Enabled = PénztárToolStripMenuItem.Enabled

        MenuEngedTiltModulSzerint(42, mnu_VeteliJegy)

        MenuEngedTiltModulSzerint(40, RaktárToolStripMenuItem)
        cmd_KészletMegtekintéseToolStripMenuItem.Enabled = RaktárToolStripMenuItem.Enabled
        cmd_BevételezésRaktárbaToolStripMenuItem.Enabled = RaktárToolStripMenuItem.Enabled
        MenuEngedTiltModulSzerint(40, RaktárakToolStripMenuItem)
        MenuEngedTiltModulSzerint(40, RaktárakEngedélyeiToolStripMenuItem)
        MenuEngedTiltModulSzerint(40, RaktárKészletKorrekcióOkokToolStripMenuItem)
        MenuEngedTiltModulSzerint(40, RaktárPolchelyekToolStripMenuItem)
        MenuEngedTiltModulSzerint(40, SzállításiKategóriákToolStripMenuItem)
        MenuEngedTiltModulSzerint(40, RaktárRendelésPozíciókToolStripMenuItem)
        MenuEngedTiltModulSzerint(40, SzállításiParaméterekToolStripMenuItem)

        MenuEngedTiltModulSzerint(50, DokumentumokToolStripMenuItem)
        cmd_IktatásToolStripMenuItem.Enabled = DokumentumKezelésToolStripMenuItem.Enabled
        cmd_KeresésToolStripMenuItem.Enabled = DokumentumKezelésToolStripMenuItem.Enabled
        MenuEngedTiltModulSzerint(52, DokumentumKitöltőSablonokToolStripMenuItem)
        MenuEngedTiltModulSzerint(55, GyártásToolStripMenuItem)

        MenuEngedTiltModulSzerint(10, ÁFAKimutatásToolStripMenuItem) ' Nincs engedélye, de van licensze.
        MenuEngedTiltModulSzerint(11, ÁFAKimutatásToolStripMenuItem) ' Van engedélye, de nincs licensze.
        MenuEngedTiltModulSzerint(57, SMSKüldésNaplóToolStripMenuItem)
        MenuEngedTiltModulSzerint(100, EDIRendelésekBeolvasásaToolStripMenuItem)
        ' Only when none of modules 40, 10, 53, 45, 11 and 42 is present are the master-data items
        ' passed to the rule with module 0 and True.
        If Not (VanIlyenModul(40) Or VanIlyenModul(10) Or VanIlyenModul(53) Or VanIlyenModul(45) Or VanIlyenModul(11) Or VanIlyenModul(42)) Then
            MenuEngedTiltModulSzerint(0, TételÉsSzolgáltatásCsoportokToolStripMenuItem, True)
            MenuEngedTiltModulSzerint(0, TételekÉsSzolgáltatásokToolStripMenuItem, True)
            MenuEngedTiltModulSzerint(0, TételÉsSzolgáltatásCsoportokToolStripMenuItem, True)
            MenuEngedTiltModulSzerint(0, TételekÉsSzolgáltatásokToolStripMenuItem, True)
            MenuEngedTiltModulSzerint(0, ÖsszeállításiListákToolStripMenuItem, True)
            MenuEngedTiltModulSzerint(0, ÁrkategóriákToolStripMenuItem, True)
            MenuEngedTiltModulSzerint(0, MennyiségiEgységekToolStripMenuItem, True)
            MenuEngedTiltModulSzerint(0, PénznemekÉsBankszámlákToolStripMenuItem, True)
            MenuEngedTiltModulSzerint(0, FizetésiMódokToolStripMenuItem, True)
            MenuEngedTiltModulSzerint(0, ÁFAKulcsokToolStripMenuItem, True)
        End If
        ' Each shortcut copies its menu item's state after that menu item's rule calls have run.
        cmd_TételekÉsSzolgáltatásokToolStripMenuItem.Enabled = TételekÉsSzolgáltatásokToolStripMenuItem.Enabled
        MenuEngedTiltModulSzerint(10, BizonylatTömbökToolStripMenuItem)
        MenuEngedTiltModulSzerint(10, BizonylatzáróSzövegekToolStripMenuItem)
        MenuEngedTiltModulSzerint(10, BzonylatkísárőSzövegekEmailbenToolStripMenuItem)
        cmd_BizonylatMűveletekToolStripMenuItem.Enabled = BizonylatTömbökToolStripMenuItem.Enabled

        MenuEngedTiltModulSzerint(10, ÚjÁrajánlatToolStripMenuItem)
        MenuEngedTiltModulSzerint(10, ÚjBejövőRendelésToolStripMenuItem)
        MenuEngedTiltModulSzerint(10, ÚjSzállítólevélToolStripMenuItem)
        MenuEngedTiltModulSzerint(10, ÚjDíjbekérőKészítéseToolStripMenuItem)
        MenuEngedTiltModulSzerint(10, ÚjSzámlaKészítéseToolStripMenuItem)
        MenuEngedTiltModulSzerint(10, BizonylatMűveletekToolStripMenuItem)
        MenuEngedTiltModulSzerint(10, GyorsBizonylatKeresőToolStripMenuItem)
        MenuEngedTiltModulSzerint(10, AdatfeladásFutárszolgálatFeléToolStripMenuItem)
        MenuEngedTiltModulSzerint(10, CsomagolásToolStripMenuItem)
        MenuEngedTiltModulSzerint(10, BizonylatokKészítéseFájlbólToolStripMenuItem)

        MenuEngedTiltModulSzerint(20, BizonylatokKészítéseFájlbólToolStripMenuItem)
        MenuEngedTiltModulSzerint(10, SzámlázásWebáruházbólToolStripMenuItem)

        MenuEngedTiltModulSzerint(20, SzámlázásWebáruházbólToolStripMenuItem)
        MenuEngedTiltModulSzerint(20, BizonylatTömbökEngedélyeiToolStripMenuItem)
        MenuEngedTiltModulSzerint(10, BizonylatTömbökEngedélyeiToolStripMenuItem)
        MenuEngedTiltModulSzerint(20, FelhasználókÉsEngedélyekToolStripMenuItem)

        MenuEngedTiltModulSzerint(58, TelefonToolStripMenuItem)

        MenuEngedTiltModulSzerint(10, BizonylatokÖsszevonvaToolStripMenuItem)
        MenuEngedTiltModulSzerint(10, ÜgyfélKimutatásokToolStripMenuItem)
        MenuEngedTiltModulSzerint(10, TételKimutatásToolStripMenuItem)
        MenuEngedTiltModulSzerint(105, Lekerdezes_WebáruházAdatokToolStripMenuItem)

        MenuEngedTiltModulSzerint(10, EUAdószámEllenőrzéseToolStripMenuItem)
        MenuEngedTiltModulSzerint(10, ÁrfolyamLekérdezésToolStripMenuItem)
        MenuEngedTiltModulSzerint(53, SzervizToolStripMenuItem1)
        cmd_EUAdószámEllenőrzése.Enabled = EUAdószámEllenőrzéseToolStripMenuItem.Enabled


        ' The phone part starts at login only when the setting is on and module 58 is present.
        If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_TelefonInditasabelepeskor") And VanIlyenModul(58) Then TelefonInditasa(True)


        ' The exchange-rate refresh runs only if MagyarAdoszam accepts the company's tax number,
        ' the setting is on, the local hour is 12 or later, and the stored refresh date is not
        ' today's date in yyyy.MM.dd form.
        If MagyarAdoszam(drPt_t_cegadatok("Adószám")) Then
            If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_reg_chk_ArfolyamFrissitesbelepeskor") AndAlso Now.Hour >= 12 Then ' Csak déltől 
                If RegRead_AB("ArfolyamFrissitesbelepeskor_FrissitveDatum", "", True, 0) <> Format(Snow(), "yyyy.MM.dd") Then
                    pt.Dolgozom(Me)
                    Dim dFrissitesDatum As DateTime = Now()

                    ' Lists every currency except the bookkeeping currency. The progress bar is
                    ' sized at seven steps per currency.
                    Dim dtPenznemek As DataTable = SQL.Sql2DataTable("SELECT DISTINCT [Pénznem] FROM pt_t_penznemekesbankszamlak WHERE [Pénznem] NOT LIKE '" & SqlT(drPt_t_cegadatok("Könyvvezetés pénznem")) & "' " &
                                                            "ORDER BY [Pénznem]", False)
                    tsp_ProgressBar.Maximum = dtPenznemek.Rows.Count * 7
                    ProgressBarStart(dtPenznemek.Rows.Count * 7, "Árfolyam frissítés...")
                    For nPenznemIndex As Integer = 0 To dtPenznemek.Rows.Count - 1
                        ' Walks back from today over offsets 0 to -7, which is eight days. The
                        ' walk stops at the first day whose rate is already in the database. A
                        ' missing rate is fetched and stored only if positive; a zero result moves
                        ' on to the previous day.
                        For nOffset As Integer = 0 To -7 Step -1
                            ProgressBarLepj()
                            Dim fArfolyam As Double = ArfolyamAdatbazisbol(dtPenznemek.Rows(nPenznemIndex)("Pénznem"), dFrissitesDatum.AddDays(nOffset), drPt_t_cegadatok("Könyvvezetés pénznem"), True, True)

                            If fArfolyam = 0 Then
                                fArfolyam = ArfolyamLekeres(dFrissitesDatum.AddDays(nOffset), dtPenznemek.Rows(nPenznemIndex)("Pénznem"), True)
                                If fArfolyam > 0 Then ArfolyamAdatbazisbaIrasa(dtPenznemek.Rows(nPenznemIndex)("Pénznem"), dFrissitesDatum.AddDays(nOffset), fArfolyam, drPt_t_cegadatok("Könyvvezetés pénznem"))
                            Else
                                Exit For
                            End If
                        Next
                    Next
                    ' Today's date is stored only after all currencies are done. This limits the
                    ' refresh to one completed run per day.
                    RegWrite_AB("ArfolyamFrissitesbelepeskor_FrissitveDatum", Format(Snow(), "yyyy.MM.dd"), True, 0)
                    ProgressBarStop()
                    pt.Dolgozom(Me, False)
                End If
            End If
        End If

        ' The window is switched to enabled only after the blocking startup work above.
        Me.UseWaitCursor = False
        Me.Enabled = True

        'Lejárt licenszek megjelenítése
        If RobotFelhasznalo() = False Then LejartLicenszekMegjelenitese()

        'automatikus megrendelés ellenőrzés
        If VanIlyenModul(10) And VanIlyenModul(20) And BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_BelepeskorEllenorizzeVanNemletoltottRendeles")) And RobotFelhasznalo() = False Then
            ' The setting holds one URL per CRLF-separated line, and blank lines are skipped. Each
            ' URL gets "*" appended and is loaded in a hidden WebBrowser. The wait loop pumps
            ' messages and pauses 3000 between ReadyState checks. The count adds up over all URLs,
            ' so only one message is shown.
            Dim UrlTomb() As String = Split(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_WebaruhazEgyediAdatatvetelURL"), vbCrLf)
            Dim nMegrenldelesekSzama As Integer = 0
            For nIndex As Integer = 0 To UrlTomb.Length - 1
                If Strim(UrlTomb(nIndex)) <> "" Then
                    Dim wb As New WebBrowser()
                    wb.Navigate(UrlTomb(nIndex) & "*")
                    While wb.ReadyState <> WebBrowserReadyState.Complete
                        Application.DoEvents()
                        Pt.Delay(3000)
                    End While
                    ' Each non-blank line of the returned page text is looked up as a web identifier.
                    ' Any line without a matching document header is counted as an order not yet
                    ' downloaded.
                    Dim sSorok() As String = Split(wb.Document.Body.InnerText, vbCrLf)
                    For nRowIndex As Integer = 0 To sSorok.Length - 1
                        If Strim(sSorok(nRowIndex)) = "" Then Continue For
                        Dim dtRendeles As DataTable = SQL.Sql2DataTable("SELECT [id] FROM pt_m_bizonylat_fej WHERE [Webes azonosító]='" & SqlT(sSorok(nRowIndex)) & "' LIMIT 1")
                        If dtRendeles.Rows.Count = 0 Then
                            nMegrenldelesekSzama += 1
                        End If

                    Next
                    wb.Dispose()
                End If
            Next
            If nMegrenldelesekSzama > 0 Then
                MsgBox("A webáruház(akban) összesen " & nMegrenldelesekSzama & " nem letöltött rendelés van.", vbInformation, Text)
            End If
        End If

        ' The status bar date uses the yyyy.MM.dd format followed by the day name.
        tsl_Datum.Text = Format(Snow(), "yyyy.MM.dd dddd")

        ' A file named at startup drives automatic document creation. With unattended billing the
        ' main window is minimized. The file is read as UTF-8 and parsed, and any non-empty error
        ' text raises error 1 together with the file name.
        If cSzamlaFileNeveInditaskor <> "" Then
            If FelugyeletNelkuliSzamlazas() Then WindowState = FormWindowState.Minimized

            'Weben keresztüli bizonylat készítés (inditaskor paraméter) adatok beolvasása (automatikus számlázás)
            Dim SzamlaAdat As New cls_WebesAdatatvetel
            Dim sErrorSzoveg As String = ""
            SzamlaAdat.SzamlaSztring2Strikturaba(System.IO.File.ReadAllText(cSzamlaFileNeveInditaskor, System.Text.Encoding.UTF8), True, sErrorSzoveg)
            SzamlaAdat.Bizonylat.cBeolvasottFileNeve = cSzamlaFileNeveInditaskor
            If sErrorSzoveg <> "" Then Err.Raise(1, , "Adatok átvétele " & cSzamlaFileNeveInditaskor & " fájlból sikertelen:  " & sErrorSzoveg)
            'dtBizonylatTombok lekérése
            Dim npt_x_bizonylattipus_id As Integer = 0
            ' The type text is upper-cased, so matching ignores case: SZÁMLA maps to 3, DÍJBEKÉRŐ
            ' to 1, SZÁLLÍTÓLEVÉL to 2 and MEGRENDELÉS to 5. Any other type leaves the id at 0.
            Select Case UCase(SzamlaAdat.Bizonylat.SzamlaParameterek.cBizonylatTipusa)
                Case "SZÁMLA"
                    npt_x_bizonylattipus_id = 3
                Case "DÍJBEKÉRŐ"
                    npt_x_bizonylattipus_id = 1
                Case "SZÁLLÍTÓLEVÉL"
                    npt_x_bizonylattipus_id = 2
                Case "MEGRENDELÉS"
                    npt_x_bizonylattipus_id = 5
            End Select

            ' Picks the active, unmodified document block with the lowest id for that type and
            ' currency. When the file names a block, that name is matched as well.
            Dim dtBizonylatTombok As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_v_t_bizonylat_tombok WHERE pt_x_bizonylattipus_id=" & npt_x_bizonylattipus_id & " AND [Pénznem]='" & pt.SqlT(SzamlaAdat.Bizonylat.SzamlaParameterek.cPenznem) & "' " &
                                 IIf(SzamlaAdat.Bizonylat.SzamlaParameterek.cTombElnevezese <> "", "AND [Tömb elnevezése]='" & Pt.SqlT(SzamlaAdat.Bizonylat.SzamlaParameterek.cTombElnevezese) & "' ", "") &
                                 "AND [Aktív]=TRUE " &
                                 "AND [Módosítva]=FALSE " &
                                 "ORDER BY ID " &
                                 "LIMIT 1")
            'Ellenőrzés
            If dtBizonylatTombok.Rows.Count = 0 Then
                ' No matching block shows an error about the currency and type, or an unknown
                ' block name, and closes the main window.
                pt.DolgozomForm("")
                HibaUz("A bizonylat kiállítása nem lehetséges mert nincs '" & SzamlaAdat.Bizonylat.SzamlaParameterek.cPenznem & "' pénznemben " & SzamlaAdat.Bizonylat.SzamlaParameterek.cBizonylatTipusa & " tömb. Vagy a paraméterként átadott tömb elnevezés ismeretlen.", Nothing, False, True, False, "")
                Me.Close()
            End If


            'Bizonylat készítési ablak megnyitása
            Dim frm As New frm_M_UjBizonylatRogzitese
            ' The id -1 for the header asks the entry form for a new document. WebesBizonylat
            ' passes in the parsed data.
            frm.nPt_t_bizonylat_tombok_id = dtBizonylatTombok.Rows(0)("id")
            frm.nPt_m_bizonylat_fej_id = -1
            frm.WebesBizonylat = SzamlaAdat.Bizonylat
            Dim Item As New ToolStripMenuItem
            Item.Text = Text & " - " & SzamlaAdat.Bizonylat.SzamlaParameterek.cBizonylatTipusa
            ShowForm(frm, frm.ToolTip1, Me, Nothing, False, True)
            If FelugyeletNelkuliSzamlazas() Then frm.WindowState = FormWindowState.Minimized
            pt.DolgozomForm("")
        End If
        ' Each ampersand in the company name is doubled so the label shows it literally instead of
        ' treating it as a mnemonic marker. The window title format depends on lTobb.
        tsl_CegNeve.Text = Replace(CegAlapAdatok.cNev, "&", "&&")
        If lTobb = False Then
            Text = cTermekMegnevezeseVerzioszammal & " - " & tsl_CegNeve.Text
        Else
            Text = cTobbCeg_KivalasztottCeg & " - " & cTermekMegnevezeseVerzioszammal
        End If
        NemAktivBizonylattipusokGombjainakKikapcsolasa()

        ' On hosts matching the Like pattern, database restore is disabled unless development mode
        ' is on.
        If SQL.PGcon.Host Like "*.zaldavik.example" And Fejlesztes() = False Then AdatbázisVisszatöltéseToolStripMenuItem.Enabled = False

        If VanIlyenModul(45) Then SQL.PenztargepenTermekkodFeltoltese(False)

        ' The mobile barcode reader gets the local IP from the computer name and runs on the
        ' background worker.
        If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_reg_chk_MostVonalkodolvasoMobilBekapcs")) Then
            tsl_MostVonalkodolvasoMobil.Visible = True
            cMyIp = GetIp(Environ("COMPUTERNAME"))
            bgw_MobilVonalkodolvaso.RunWorkerAsync()
        End If

        pt.Dolgozom(Me, False)

        drPt_t_cegadatok_ini()
        If Strim(drPt_t_cegadatok("Adószám")) = "11111111-1-11" Then
            lDemo = True
        Else
            lDemo = False
        End If


        ' In demo mode the module selection dialog is shown modally until the DEMO_MODUL_BEKI_10
        ' registry value is no longer empty.
        If lDemo Then
            If RegRead_AB("DEMO_MODUL_BEKI_10", "", True, 0) = "" Then
                Dim frm As New frm_x_DemoModulokBeKiKapcsolasa
                frm.ShowDialog()
            End If
        End If
        ' The unit price decimal count is replaced only by values above 2, so 2 or less keeps the
        ' current value. The quantity decimal count is always taken from the setting.
        If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_nud_EgysegarTizedeseinekSzama") > 2 Then
            nEgységárTizedesekSzáma = EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_nud_EgysegarTizedeseinekSzama")
        End If
        nMennyisegTizedeseinekSzáma = EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_nud_MennyisegTizedeseinekSzama")

        ' Unless the setting forbids it, stock reservations whose end time is earlier than now are
        ' deleted.
        If Not EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_RaktarFoglalasokatNeToroljeAutomatikusan") Then
            SQL.Sql2Execute("DELETE FROM pt_gy_keszlet_foglalas WHERE [Lefoglalva eddig]<'" & SQL.SqlDatum(Now(), False, True) & "'", False, , True)
        End If

        ' The login-skip check state comes from the registry. In multi-company mode it is forced
        ' unchecked, and only single-company mode sets the item enabled.
        If RegRead("LOGIN_BelepesikepernyoAtlepese", 0) = 0 Then
            BelepesiKepernyoAtlepeseToolStripMenuItem.CheckState = CheckState.Unchecked
        Else
            BelepesiKepernyoAtlepeseToolStripMenuItem.CheckState = CheckState.Checked
        End If
        If lTobb = False Then BelepesiKepernyoAtlepeseToolStripMenuItem.Enabled = True Else BelepesiKepernyoAtlepeseToolStripMenuItem.CheckState = CheckState.Unchecked

        BejelentettHibákToolStripMenuItem.Enabled = True

        ' The EDI settings menu is shown and its messages are downloaded only when CegJalsaVia
        ' holds.
        If CegJalsaVia() Then
            GaldevikEDIInterfaceBeállításaiToolStripMenuItem.Visible = True
            pt_galdevik.UzenetekLetoltese()
        Else
            GaldevikEDIInterfaceBeállításaiToolStripMenuItem.Visible = False
        End If

        Activate()
        If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_AutomatikusPenztargepJelentes_Bekapcsolva") Then AutomatikusPenztargepJelentesKuldese()

        ' With the web-shop setting on, pt_zennotor is refreshed first, because the sync menu's
        ' visibility reads its lBekapcsolva afterwards.
        If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_WebaruhazEgyeb")) Then
            pt_zennotor.Frissites()
            zennotor_WebáruházKészletSzinkronToolStripMenuItem.Visible = pt_zennotor.lBekapcsolva
            tsl_ZennotorMod.Visible = True
        Else
            zennotor_WebáruházKészletSzinkronToolStripMenuItem.Visible = False
            tsl_ZennotorMod.Visible = False
        End If

        If cSzamlaFileNeveInditaskor <> "" Then
            If FelugyeletNelkuliSzamlazas() Then WindowState = FormWindowState.Minimized
        End If
        BankiBefizetésekToolStripMenuItem.Visible = True

        'Automatikus felhőbementés
        felhobementes.FelhobeMentesHaSzukseges()

        ' In demo mode or on a first start, the current version is stored as already read so the
        ' notice does not appear later. The robot user also stores it silently.
        If lDemo = False And lUjInditas = False Then
            'Ha egy újabb verzió indul el mint amíg a tájékoztató volt elolvasva az ujverzioból lenne tájékoztató
            If RobotFelhasznalo() Then
                RegWrite_AB("UjVerzioTajekoztatoElolvasva", Verzio3(), False, 0)
            Else
                ' Versions are compared as numbers through Verzio2Szam, and a missing value
                ' defaults to "1.1.1". The change text is downloaded and <br> is turned into CRLF.
                If Verzio2Szam(RegRead_AB("UjVerzioTajekoztatoElolvasva", "1.1.1", False, 0)) < Verzio2Szam(Verzio3()) Then
                    Dim sTitle As String = "Újdonságok a  jelenleg futó " & Verzio3() & " verzióban"
                    Dim sMsg As String = ReadUrl2String("https://most.zaldavik.example/download/aktialis-verzio-valtozasok.php?ver=" & Verzio3())
                    sMsg = Replace(sMsg, "<br>", vbCrLf)
                    sMsg = sTitle & ":" & vbCrLf & vbCrLf & sMsg & vbCrLf & "Kérjük, olvassa el a legújabb szoftverfrissítéssel kapcsolatos részleteket az 'Elolvasom' gombra kattintva."

                    Dim chkAllapot As CheckState
                    Select Case pt.MsgBoxNegyzettel(sTitle, sMsg, "", chkAllapot, "Elolvasom", "Később", False)

                        ' Only Yes stores the version as read and opens the change list. Cancel
                        ' leaves the value unchanged, so the notice comes back at the next start.
                        Case DialogResult.Yes
                            pt.Dolgozom(Me)
                            RegWrite_AB("UjVerzioTajekoztatoElolvasva", Verzio3(), False, 0)
                            System.Diagnostics.Process.Start("https://most.zaldavik.example/valtozasok_listaja")
                            pt.Dolgozom(Me, False)

                        Case DialogResult.Cancel

                    End Select
                End If
            End If
        Else
            RegWrite_AB("UjVerzioTajekoztatoElolvasva", Verzio3(), False, 0)
        End If
        If RobotFelhasznalo() = False Then
            ' The newsletter form opens unless the opt-out value is set or the user is the robot.
            ' It is prefilled with the current user's e-mail when that is not blank.
            If Sval(RegRead_AB("frm_x_PtHirlevelFeliratkozas_chk_Nem", 0, False, 0)) = 0 Then
                Dim frm As New frm_x_PtHirlevelFeliratkozas
                frm.chk_Nem.Visible = True
                If Strim(drPt_v_t_felhasznalo_akt("Email")) <> "" Then frm.txt_Email.Text = Strim(drPt_v_t_felhasznalo_akt("Email"))
                ShowForm(frm, ToolTip1, Me, HírlevélFeliratkozásToolStripMenuItem, True, False)
            End If
        End If

        ' The robot object is created only for the robot user on a database whose name contains
        ' "zaldavik" while CegZaldavik holds. For other companies the robot user gets frm_Robot
        ' instead.
        If CegZaldavik() And InStr(SQL.PGcon.Database, "zaldavik") > 0 And RobotFelhasznalo() Then
            pt.clsPtRobot = New cls_PtRobot(False)
            pt.clsPtRobot.BankiBefizetesSmsekFeldolgozasa = True
        End If

        If CegZaldavik() = False And RobotFelhasznalo() Then
            Dim frm As New frm_Robot()
            ShowForm(frm, ToolTip1, Me, Nothing, False, True)
        End If

        If CegPritefen() Then
            RendelésekFelolvasásaMDToolStripMenuItem.Visible = True
            RendelésekFelolvasásaMDToolStripMenuItem.Enabled = ÚjSzámlaKészítéseToolStripMenuItem.Enabled
        End If

        If CegElmeRiaCentrum() Or Fejlesztes() Then
            RendelésBeolvasásaRalleTiaToolStripMenuItem.Visible = True
            RendelésBeolvasásaRalleTiaToolStripMenuItem.Enabled = True
            RendelésBeolvasásaRalleTiaToolStripMenuItem.Text += " (fejl. vagy RalleTiaCentrum)"
        End If

        ' The stored date is expected as an eight-character yyyyMMdd string and is split with Mid.
        ' Any other length leaves dDmsDatum at its default, so the data upload counts as overdue.
        ' The user is asked when no date is stored or the last date plus the interval in days is
        ' before now.
        If (CegObnoVik() Or CegQuaviNix()) And KüldésToolStripMenuItem.Enabled Then
            If RegRead("DMS_frissítés_gyakoriság_napokban", 0) > 0 Then
                'Mercedes DMS felhasználás ellenőrzése..
                Dim sDmsDatum As String = RegRead("DMS_frissítés_datum", "")
                Dim dDmsDatum As Date
                If sDmsDatum.Length = 8 Then dDmsDatum = New Date(Mid(sDmsDatum, 1, 4), Mid(sDmsDatum, 5, 2), Mid(sDmsDatum, 7, 2))
                If sDmsDatum = "" Or dDmsDatum.AddDays(RegRead("DMS_frissítés_gyakoriság_napokban", 0)) < Now() Then
                    If MsgBox("Mercedes DMS adatszolgáltatás utolsó napja " & IIf(sDmsDatum = "", "ismeretlen", Format(dDmsDatum, "yyyy.MM.dd")) & "." & vbCrLf &
                          "Adatszolgáltatás most?", vbCritical Or vbQuestion Or vbYesNo, Text) = vbYes Then
                        KüldésToolStripMenuItem.PerformClick()
                    End If
                End If
            End If

            ' Lists files on the FTP server that match the price-list pattern. A non-empty list
            ' offers to start the download through the price-list menu item.
            If BVal(RegRead("XPART_új_fájl_keresése_belépéskor", 0)) Then
                Dim ftp As New cls_FtpClient
                Dim sTomb() As String
                sTomb = ftp.List(cRALDELIX_FtpServer, "download", cRALDELIX_FtpUser, cRALDELIX_FtpPasword, "Xpart_pricelist_MB*.xml", True)
                If Not IsNothing(sTomb) Then
                    If sTomb.Count() > 0 Then
                        If MsgBox("A(z) Mercedes XPART szerveren " & sTomb.Count() & " fájl várakozik letöltésre." & vbCrLf &
                              "Letölti a fájlokat most?", vbQuestion Or vbYesNo, Text) = vbYes Then
                            ÁrlistaBeolvasásToolStripMenuItem.PerformClick()
                        End If
                    End If
                End If
            End If
        End If

        ' The keep-alive timer fires every 300000 ms, which is five minutes.
        tmr_KeepAlive.Interval = 300000
        tmr_KeepAlive.Enabled = True
        Me.UseWaitCursor = False
        ' Closes the fS form. Any exception, such as fS already being closed, is swallowed so
        ' startup still completes.
        Try
            fS.Close()
            fS.Dispose()
        Catch ex As Exception

        End Try

        ' Notifications are loaded as the final startup step.
        pt_ertesitesek.Feltoltes()

    End Sub
End Class
