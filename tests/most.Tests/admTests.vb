' Exercises the administration features of the running program through its menus, settings dialog
' and child windows, and checks each effect both on the forms and in the database through direct
' SQL. All tests in the Most collection share one program and one database. Tests that change
' settings, rows or permissions therefore put them back, several of them inside Finally. External
' services are replaced by loopback fakes defined at the end of the file: SMTP and FTP receivers
' built on a common TCP listener base, a one-shot HTTP receiver and a per-request HTTP responder.
' A fake browser launcher records opened addresses in a file.
Imports System.IO
Imports most

''' <summary>
''' Beállítások, adatbázis mentése és visszatöltése, licensz, súgó (J-ADM-*): a program menüin és
''' ablakain át.
''' </summary>
<Collection("Most")>
Public Class admTests

    ''' <summary>
    ''' Shared program instance; whatever a test changes here is seen by the tests that run after
    ''' it, which is why each test restores what it touched.
    ''' </summary>
    Private ReadOnly p As MostProgram

    Public Sub New(program As MostProgram)
        p = program
    End Sub

    ''' <summary>
    ''' Builds a unique temp path from "adm_", a dash-free GUID and the given extension. With an
    ''' empty extension the path serves as a not-yet-existing folder name for the export tests.
    ''' </summary>
    Private Shared Function TempFajl(cKiterjesztes As String) As String
        Return Path.Combine(Path.GetTempPath(), "adm_" & Guid.NewGuid().ToString("N") & cKiterjesztes)
    End Function

    ''' <summary>
    ''' Current error-provider text of one control, read through UI; an empty string means the
    ''' control carries no error.
    ''' </summary>
    Private Function Hiba(ep As ErrorProvider, c As Control) As String
        Return p.UI(Function() ep.GetError(c))
    End Function

    <Fact>
    Public Sub Nem_rendszergazda_szamlatetelt_visz_fel_es_modosithat()
        ' A Pultos csoport "MÓDOSÍTÁS" joga a bizonylat műveleteiben.
        Dim Modositas = Sub(lJog As Boolean) p.Sql("UPDATE pt_t_felhasznalocsoportok_engedelyek e SET [Módosítás]=? FROM pt_x_menurendszer m, pt_t_felhasznalocsoportok c WHERE m.[id]=e.[pt_x_menurendszer_id] AND c.[id]=e.[pt_t_felhasznalocsoportok_id] AND c.[Felhasználó csoport elnevezése]='Pultos' AND m.[Almenü elem neve]='BizonylatMűveletekToolStripMenuItem' RETURNING e.[id]", lJog)
        Try
            ' Logs in as the non-admin cashier, so the invoice below is created under that user's
            ' rights.
            p.PultosBelepes()
            ' Creates an invoice with quantity 2 of one item; reading the stored quantity back
            ' proves that a non-admin user could save the line.
            Dim nFej = p.UjBizonylat("ÚjSzámlaKészítéseToolStripMenuItem", Nothing, p.Ugyfel("Pult Vevő Kft."), p.Tetel("Pult kávé", 400), 2)
            Assert.Equal(2D, CDec(p.SqlErtek("SELECT [Mennyiség] FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=? AND [Tétel megnevezés]='Pult kávé'", nFej)))
            ' A megadott "MÓDOSÍTÁS" jog a bizonylat műveleteiben.
            p.Menu("BizonylatMűveletekToolStripMenuItem")
            Dim f = p.Ablak(Of frm_M_BizonylatMuveletek)()
            ' While the modify right is granted, both the fulfilment and the cancel buttons are
            ' enabled.
            Assert.True(p.UI(Function() f.cmd_Teljesites.Enabled AndAlso f.cmd_Ervenytelenit.Enabled))
            p.UI(Sub() f.Close())
            ' A "MÓDOSÍTÁS" jog nélkül a számlák listáján a Teljesítés (befizetés) sem választható.
            Modositas(False)
            ' The program is restarted as the cashier after the right is removed, so the changed
            ' right is read in again before the window is reopened.
            p.Ujrainditas("pultos", "Pult-42")
            p.Menu("BizonylatMűveletekToolStripMenuItem")
            f = p.Ablak(Of frm_M_BizonylatMuveletek)()
            ' Tetlen before and after picking the invoice type lets the list and the button states
            ' settle, so the check below does not see a half-refreshed window.
            p.Tetlen()
            p.UI(Sub() f.cmb_BizonylatTipusok.SelectedValue = CInt(pt.Biztip.Szamla))
            p.Tetlen()
            ' Without the modify right, neither fulfilment nor cancel may be enabled once invoices
            ' are listed.
            Assert.False(p.UI(Function() f.cmd_Teljesites.Enabled OrElse f.cmd_Ervenytelenit.Enabled))
            p.UI(Sub() f.Close())
            p.NincsHiba()
        Finally
            ' Grants the right back and restarts with the default login even when an assert
            ' failed, so later tests start as the usual user with the usual permissions.
            Modositas(True)
            p.Ujrainditas()
        End Try
    End Sub

    <Fact>
    Public Sub J_ADM_14_15_Mentes_es_visszatoltes_a_mentes_adatait_adja_vissza()
        ' Backup target in the temp folder with the program's backup extension; it is deleted at
        ' the end of the test.
        Dim cFajl As String = TempFajl(".mostbak")
        ' The lowest-id company row is used; after the restore its name must appear in the main
        ' window's status strip again.
        Dim nId As Integer = CInt(p.SqlErtek("SELECT MIN([id]) FROM pt_t_cegadatok"))
        Dim cNev As String = CStr(p.SqlErtek("SELECT [Név] FROM pt_t_cegadatok WHERE [id]=?", nId))
        ' Sortörés, pontosvessző a sor végén és idézőjel a szövegben: a mentés sorai így is visszatölthetők.
        Dim cCim As String = "Hosszú utca 1.;" & vbLf & "II. emelet 'B'"
        ' The awkward address is stored before the backup, so the restore has to reproduce it
        ' exactly.
        p.Sql("UPDATE pt_t_cegadatok SET [Székhely cím]=? WHERE [id]=? RETURNING [id]", cCim, nId)
        ' Counts the tables in the public schema, to show later that the restore recreates the
        ' same number of tables.
        Dim nTablak As Long = CLng(p.SqlErtek("SELECT COUNT(*) FROM pg_tables WHERE schemaname='public'"))

        p.Menu("AdatbázisMentéseToolStripMenuItem")
        p.FajlValasztas(cFajl)
        ' The success message has to contain the chosen path, and the file has to be non-empty.
        Assert.Contains(cFajl, p.Valasz("Az adatbázis mentése elkészült", DialogResult.OK))
        Assert.True(New FileInfo(cFajl).Length > 0)

        ' Renames the company and clears its address after the backup, so that only a working
        ' restore can bring both values back.
        p.Sql("UPDATE pt_t_cegadatok SET [Név]='Változott Kft.',[Székhely cím]='' WHERE [id]=? RETURNING [id]", nId)
        p.Menu("AdatbázisVisszatöltéseToolStripMenuItem")
        p.FajlValasztas(cFajl)
        ' Confirms the restore; the program then announces a restart, and the checks after
        ' Ujraindulas run against the restarted instance.
        p.Valasz("Biztosan visszatölti?", DialogResult.Yes)
        p.Valasz("a program most újraindul", DialogResult.OK)
        p.Ujraindulas()

        Assert.Equal(cNev, CStr(p.SqlErtek("SELECT [Név] FROM pt_t_cegadatok WHERE [id]=?", nId)))
        Assert.Equal(cCim, CStr(p.SqlErtek("SELECT [Székhely cím] FROM pt_t_cegadatok WHERE [id]=?", nId)))
        Assert.Equal(nTablak, CLng(p.SqlErtek("SELECT COUNT(*) FROM pg_tables WHERE schemaname='public'")))
        ' The restarted main window shows the restored company name, not the changed one.
        Assert.Equal(cNev, p.UI(Function() p.Foablak.tsl_CegNeve.Text))
        File.Delete(cFajl)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_ADM_15_Visszatoltes_hibas_formatumu_fajlbol_hibat_jelez_es_a_varakozo_ablak_bezarul()
        Dim cFajl As String = TempFajl(".mostbak")
        ' One plain text line that is not in backup format.
        File.WriteAllText(cFajl, "Ez nem adatbázis mentés." & vbLf)
        p.Menu("AdatbázisVisszatöltéseToolStripMenuItem")
        p.FajlValasztas(cFajl)
        p.Valasz("Biztosan visszatölti?", DialogResult.Yes)
        ' VartHiba waits for the error that mentions the wrong format.
        Assert.Contains("a formátuma hibás", p.VartHiba("formátuma hibás"))
        ' Waits until no visible busy window with the restore caption is left, which shows that
        ' the failed restore also closes its progress window.
        p.Varj(Function() p.UI(Function() Not Application.OpenForms.OfType(Of frm_X_Dolgozom)().Any(Function(x) x.Visible AndAlso x.Label1.Text.StartsWith("Adatbázis visszatöltése"))))
        ' The company table still has rows, so the failed restore did not leave the database
        ' empty.
        Assert.True(CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_t_cegadatok")) > 0)
        File.Delete(cFajl)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_ADM_13_Sajat_jelszo_csere_ellenorzi_a_regit_es_a_megerositest()
        Dim nId As Integer = CInt(p.SqlErtek("SELECT [id] FROM pt_t_felhasznalo WHERE [Bejelentkező név]=?", MostProgram.Felhasznalo))
        ' Four cases in order, each given as current password, new password, confirmation, and the
        ' expected error or Nothing: a wrong current password, a mismatched confirmation, a valid
        ' change, and a change back. The order matters, because the fourth case starts from the
        ' password set by the third and restores the configured one for later tests.
        For Each a In {({"rossz", "uj-jelszo", "uj-jelszo", "Hibás jelszó!"}), ({MostProgram.Jelszo, "uj-jelszo", "masik", "A jelszó megerősítése hibás."}),
                       ({MostProgram.Jelszo, "uj-jelszo", "uj-jelszo", Nothing}), ({"uj-jelszo", MostProgram.Jelszo, MostProgram.Jelszo, Nothing})}
            p.Menu("SajátJelszóMegváltoztatásaToolStripMenuItem")
            Dim f = p.Ablak(Of frm_f_SajatJelszoMegvaltoztatasa)()
            p.UI(Sub()
                     f.txt_JelenlegiJelszo.Text = a(0)
                     f.txt_UjJelszo1.Text = a(1)
                     f.txt_UjJelszo2.Text = a(2)
                 End Sub)
            ' The click goes through Indit, as the file does wherever a dialog may follow.
            p.Indit(Sub() f.cmd_Rendben.PerformClick())
            If a(3) IsNot Nothing Then
                ' A hibás adatot a mező mellett jelzi, az ablak nyitva marad, a jelszó nem változik.
                p.Varj(Function() p.UI(Function() f.ErrorProvider1.GetError(f.txt_JelenlegiJelszo) & f.ErrorProvider1.GetError(f.txt_UjJelszo1)) <> "")
                Assert.Equal(a(3), p.UI(Function() f.ErrorProvider1.GetError(f.txt_JelenlegiJelszo) & f.ErrorProvider1.GetError(f.txt_UjJelszo1)))
                ' The stored value must still equal the encryption of the original password, which
                ' shows that a rejected change wrote nothing.
                Assert.Equal(p.UI(Function() pt.EncryptData(MostProgram.Jelszo)), CStr(p.SqlErtek("SELECT [Jelszó] FROM pt_t_felhasznalo WHERE [id]=?", nId)))
                p.UI(Sub() f.Close())
            Else
                p.Valasz("A jelszó megváltozott.", DialogResult.OK)
                ' After a valid change both the encrypted column and the MD5 column must match the
                ' new password.
                Assert.Equal(p.UI(Function() pt.EncryptData(a(1))), CStr(p.SqlErtek("SELECT [Jelszó] FROM pt_t_felhasznalo WHERE [id]=?", nId)))
                Assert.Equal(p.UI(Function() pt.Str2MD5(a(1))), CStr(p.SqlErtek("SELECT [Jelszó MD5] FROM pt_t_felhasznalo WHERE [id]=?", nId)))
            End If
        Next
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_ADM_12_Cegadatok_mentese_uj_sorba_logoval_nem_valaszra_nem_ment()
        ' An 8x8 PNG written to a temp file serves as the logo to attach.
        Dim cLogo As String = TempFajl(".png")
        Using b As New Drawing.Bitmap(8, 8)
            b.Save(cLogo, Drawing.Imaging.ImageFormat.Png)
        End Using
        ' Highest company id before the test; a saved change adds a new row, so a larger maximum
        ' id means a save happened.
        Dim nElozo As Integer = CInt(p.SqlErtek("SELECT MAX([id]) FROM pt_t_cegadatok"))
        ' The first pass answers No and must save nothing, then cancels the form. The second pass
        ' answers Yes.
        For Each lIgen In {False, True}
            p.Menu("FelhasználóAdataiToolStripMenuItem")
            Dim f = p.Ablak(Of frm_F_Cegadatok)()
            ' Waits until the tax number field has been filled, which shows the form has loaded
            ' the existing data before it is edited.
            p.Varj(Function() p.UI(Function() f.txt_Adoszam.Text <> ""))
            p.UI(Sub()
                     f.txt_Email.Text = "iroda@pelda.example"
                     f.txt_Telefon.Text = "+36 1 234 5678"
                 End Sub)
            p.Indit(Sub() MostProgram.Kattint(f.lnk_LogoKivalasztasa))
            p.FajlValasztas(cLogo)
            p.Indit(Sub() f.cmd_Rendben.PerformClick())
            p.Valasz("Cégadatok rögzítése?", If(lIgen, DialogResult.Yes, DialogResult.No))
            If Not lIgen Then
                ' After No the highest id is unchanged, so no row was inserted.
                Assert.Equal(nElozo, CInt(p.SqlErtek("SELECT MAX([id]) FROM pt_t_cegadatok")))
                p.UI(Sub() f.cmd_Megsem.PerformClick())
            End If
        Next
        ' Az Igen után a mentés az üzenet bezárása után fut le.
        p.Varj(Function() CInt(p.SqlErtek("SELECT MAX([id]) FROM pt_t_cegadatok")) > nElozo AndAlso p.UI(Function() CStr(pt.drPt_t_cegadatok("Email"))) = "iroda@pelda.example")
        ' The newest row by id is the one this save inserted.
        Dim r = p.Sql("SELECT * FROM pt_t_cegadatok ORDER BY [id] DESC LIMIT 1").Rows(0)
        Assert.Equal("iroda@pelda.example", r("Email"))
        Assert.Equal("+36 1 234 5678", r("Telefon"))
        ' A logó a [Fájl mérete (bájt)] hosszon kerül vissza (GetFile2Database).
        Dim aLogo As Byte() = File.ReadAllBytes(cLogo)
        ' The size column must equal the file length. The stored content is only compared on its
        ' first size-many bytes, because the column may hold more than the file.
        Assert.Equal(aLogo.Length, CInt(r("Fájl mérete (bájt)")))
        Assert.Equal(aLogo, CType(r("Fájl tartalma"), Byte()).Take(aLogo.Length).ToArray())
        ' The program's current company record reads the new email as well as the database does.
        Assert.Equal("iroda@pelda.example", p.UI(Function() pt.drPt_t_cegadatok("Email")))
        File.Delete(cLogo)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_ADM_16_Adatbazis_szerviz_a_szerkezet_frissitese_visszaallitja_a_nezetet()
        ' Drops the view and, through CASCADE, anything that depends on it; the trailing SELECT 1
        ' gives the batch a result.
        p.Sql("DROP VIEW pt_v_t_afakulcs CASCADE; SELECT 1")
        p.Menu("AdatbázisSzervizToolStripMenuItem")
        Dim f = p.Ablak(Of frm_t_AdatbazisSzerviz)()
        ' The size label includes the configured database name.
        Assert.Contains(MostProgram.Adatbazis, p.UI(Function() f.lbl_Meret.Text))
        p.Indit(Sub() f.cmd_SzerkezetFrissitese.PerformClick())
        ' The structure refresh can take long, so this wait gets a larger limit. It ends once the
        ' log shows a timestamped "name: " style entry.
        p.Varj(Function() p.UI(Function() f.txt_Naplo.Text.Contains(": ")), 120)
        Assert.Contains("kész.", p.UI(Function() f.txt_Naplo.Text))
        ' After the refresh the dropped view exists again.
        Assert.Equal(1L, CLng(p.SqlErtek("SELECT COUNT(*) FROM information_schema.views WHERE table_name='pt_v_t_afakulcs'")))
        p.Indit(Sub() f.cmd_Bezar.PerformClick())
        ' Closing may finish later, so the window counts as closed when it is either disposed or
        ' hidden.
        p.Varj(Function() p.UI(Function() f.IsDisposed OrElse Not f.Visible))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_ADM_24_Nevjegy_a_bemutato_uzemmodot_es_az_adatbazist_mutatja()
        p.Menu("NévjegyToolStripMenuItem")
        Dim f = p.Ablak(Of frm_Nevjegy)()
        ' The size label is filled after the window opens, so the test waits until it shows "MB"
        ' before reading the other fields.
        p.Varj(Function() p.UI(Function() f.lbl_Meret.Text.Contains("MB")))
        Assert.True(p.UI(Function() f.txt_Demo.Visible AndAlso f.txt_Demo.Text.Contains("bemutató üzemmódban")))
        Assert.Contains("PostgreSQL 15", p.UI(Function() f.txt_AdatbazisMotorVerzioSzama.Text))
        ' The owner text must contain the newest company name by id.
        Assert.Contains(CStr(p.SqlErtek("SELECT [Név] FROM pt_t_cegadatok ORDER BY [id] DESC LIMIT 1")), p.UI(Function() f.txt_Tulaj.Text))
        p.UI(Sub() f.Close())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_ADM_01_Beallitasok_mentese_es_visszaolvasasa_nem_letezo_mentesi_konyvtarat_elutasit()
        ' The temp folder is a directory that surely exists, which makes it a valid backup folder.
        Dim cMappa As String = Path.GetTempPath()
        Dim f = p.Beallitasok()
        ' The original backup folder is saved so it can be written back at the end.
        Dim cEredetiMappa As String = p.UI(Function() f.set_reg_txt_BiztonsagiMentesKonyvtara.Text)
        p.UI(Sub()
                 ' A missing folder must block the save even though the other two settings are
                 ' changed in the same attempt.
                 f.set_reg_txt_BiztonsagiMentesKonyvtara.Text = "/nincs/ilyen/konyvtar"
                 f.set_sql_chk_LOTkezelese.Checked = True
                 f.set_sql_nud_EgysegarTizedeseinekSzama.Value = 3
             End Sub)
        p.Indit(Sub() f.cmd_Rendben.PerformClick())
        p.Varj(Function() Hiba(f.ErrorProvider1, f.set_reg_txt_BiztonsagiMentesKonyvtara) <> "")
        Assert.Equal("A beállított könvytár nem elérhető!", Hiba(f.ErrorProvider1, f.set_reg_txt_BiztonsagiMentesKonyvtara))
        ' After the rejection the settings form stays open, so the test can correct the folder in
        ' place.
        Assert.True(p.UI(Function() f.Visible))
        p.UI(Sub() f.set_reg_txt_BiztonsagiMentesKonyvtara.Text = cMappa)
        ' With an existing folder the same form is confirmed through BeallitasokRendben.
        p.BeallitasokRendben(f)
        ' Each key is read from its newest row by id; the checkbox is stored as "1" and the
        ' decimal count as "3".
        Assert.Equal("1", p.SqlErtek("SELECT [Érték] FROM pt_x_reg WHERE [Kulcs]='Beállítások_LOTkezelese' ORDER BY [id] DESC LIMIT 1"))
        Assert.Equal("3", p.SqlErtek("SELECT [Érték] FROM pt_x_reg WHERE [Kulcs]='Beállítások_EgysegarTizedeseinekSzama' ORDER BY [id] DESC LIMIT 1"))
        ' The program's own readers return the same values, including the in-memory decimal count
        ' used for unit prices.
        Assert.Equal(cMappa, p.UI(Function() pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_reg_txt_BiztonsagiMentesKonyvtara", "")))
        Assert.Equal(3, CInt(p.UI(Function() pt.nEgységárTizedesekSzáma)))

        ' Újra megnyitva a mentett értékeket mutatja; a teszt végén visszaállítja őket.
        f = p.Beallitasok()
        ' The reopened form shows all three saved values before they are put back.
        Assert.True(p.UI(Function() f.set_sql_chk_LOTkezelese.Checked AndAlso f.set_sql_nud_EgysegarTizedeseinekSzama.Value = 3 AndAlso f.set_reg_txt_BiztonsagiMentesKonyvtara.Text = cMappa))
        p.UI(Sub()
                 f.set_sql_chk_LOTkezelese.Checked = False
                 f.set_sql_nud_EgysegarTizedeseinekSzama.Value = 2
                 f.set_reg_txt_BiztonsagiMentesKonyvtara.Text = cEredetiMappa
             End Sub)
        p.BeallitasokRendben(f)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_ADM_02_Smtp_teszt_level_a_megadott_szerverre_megy_es_a_naploba_kerul()
        ' Local SMTP receiver on a free loopback port; Using stops it when the block ends.
        Using smtp As New SmtpFogado()
            ' The settings form is opened on the email tab.
            Dim f = p.Beallitasok()
            p.UI(Sub() f.TabControl1.SelectedTab = f.TabPage4)
            ' Üres SMTP szerverrel a teszt nem indul.
            p.UI(Sub() f.set_sql_txt_EmailSmtpSzerver.Text = "")
            ' Clicking the check link with an empty server must flag the field and send nothing.
            p.UI(Sub() MostProgram.Kattint(f.lnk_SmtpEllenorzes))
            Assert.Equal("Kötelező adat hiányzik.", Hiba(f.ErrorProvider1, f.set_sql_txt_EmailSmtpSzerver))
            p.UI(Sub()
                     f.set_sql_txt_EmailSmtpSzerver.Text = "127.0.0.1"
                     f.set_sql_nud_EmailSmtpPort.Value = smtp.Port
                     ' SSL is turned off because the fake receiver only speaks plain text.
                     f.set_sql_chk_EmailSmtpSSLTLS.Checked = False
                     f.set_sql_txt_EmailSmtpEmail.Text = "szamlazas@pelda.example"
                     f.set_sql_txt_EmailSmtpOlvashatoNev.Text = "Példa Kft."
                 End Sub)
            p.Indit(Sub() MostProgram.Kattint(f.lnk_SmtpEllenorzes))
            ' The check asks for a recipient address, and Beiras answers that prompt.
            p.Beiras("email címet", "vevo@pelda.example")
            p.Valasz("vevo@pelda.example postafiókot", DialogResult.OK)
            ' The receiver keeps every command line as sent, so the envelope sender and recipient
            ' appear word for word.
            Assert.Contains("RCPT TO:<vevo@pelda.example>", smtp.Parancsok)
            Assert.Contains("MAIL FROM:<szamlazas@pelda.example>", smtp.Parancsok)
            ' The newest email log row must record success, the recipient and the server address.
            Dim r = p.Sql("SELECT * FROM pt_email_kuldes_naplo ORDER BY [id] DESC LIMIT 1").Rows(0)
            Assert.True(CBool(r("Sikeres")))
            Assert.Equal("vevo@pelda.example", r("Címzett email címek"))
            Assert.Equal("127.0.0.1", r("SMTP szerver neve"))

            ' A napló megtekintése a küldést mutatja.
            p.Indit(Sub() MostProgram.Kattint(f.lnk_EmailNaploMegtekintese))
            ' The log viewer is awaited until its grid has rows, and its first row must be this
            ' test's send.
            Dim n = p.Ablak(Of frm_x_datagridview)()
            p.Varj(Function() p.UI(Function() n.Usr_datagridview1.DataGridView1.Rows.Count > 0))
            Assert.Equal("vevo@pelda.example", p.UI(Function() n.Usr_datagridview1.DataGridView1.Rows(0).Cells("Címzett email címek").Value))
            p.UI(Sub() n.Close())
            ' Cancel leaves the settings unsaved, so the SMTP values entered here are not kept.
            p.UI(Sub() f.cmd_Megsem.PerformClick())
        End Using
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_ADM_06_Webaruhazak_felvitele_modositasa_torlese()
        Dim f = p.Beallitasok()
        p.UI(Sub() f.TabControl1.SelectedTab = f.TabPage9)
        ' The row count before the test; exactly two rows must be added.
        Dim nElotte As Long = CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_t_webaruhaz"))
        ' Both shops are marked as default, so the second save has to clear the flag on the first.
        For Each cNev In {"Első bolt", "Második bolt"}
            p.Indit(Sub() MostProgram.Kattint(f.lnk_WebaruhazFelvitel))
            Dim a = p.Ablak(Of frm_F_Beallitasok_WebaruhazAdatlap)()
            ' Hiányzó adattal nem fogadja el.
            p.UI(Sub() a.txt_WebaruhazElnevezese.Text = cNev)
            ' Only the name is filled in, so OK must stop with a required-field error on the user
            ' name.
            p.UI(Sub() a.cmd_Rendben.PerformClick())
            Assert.Equal("Kötelező adat hiányzik.", Hiba(a.ErrorProvider1, a.txt_WebaruhazUnasUsername))
            p.UI(Sub()
                     a.txt_WebaruhazUnasUsername.Text = "felh"
                     a.txt_WebaruhazUnasPasswordCrypt.Text = "jelszo"
                     a.txt_WebaruhazUnasShopId.Text = "123"
                     a.txt_WebaruhazUnasAuthCode.Text = "kod"
                     a.chk_Alapertelmezett.Checked = True
                 End Sub)
            ' OK is sent through Indit; the form closes after saving, and the wait accepts either
            ' disposed or hidden.
            p.Indit(Sub() a.cmd_Rendben.PerformClick())
            p.Varj(Function() p.UI(Function() a.IsDisposed OrElse Not a.Visible))
            ' A mentés (és a lista frissítése) után jöhet a következő.
            p.Varj(Function() p.SqlErtek("SELECT [id] FROM pt_t_webaruhaz WHERE [Webáruház elnevezése]=?", cNev) IsNot Nothing AndAlso
                              p.UI(Function() f.grd_Webaruhazak.Rows.Cast(Of DataGridViewRow)().Any(Function(r) CStr(r.Cells(0).Value) = cNev)))
        Next
        ' Az alapértelmezett jelölés csak az utoljára felvitten marad.
        Assert.Equal("Második bolt", p.SqlErtek("SELECT [Webáruház elnevezése] FROM pt_t_webaruhaz WHERE [Alapértelmezett]"))
        ' The count rose by exactly two, one row per shop.
        Assert.Equal(nElotte + 2, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_t_webaruhaz")))

        ' The first shop's id is used to follow the same row through modify and delete.
        Dim nId As Integer = CInt(p.SqlErtek("SELECT [id] FROM pt_t_webaruhaz WHERE [Webáruház elnevezése]='Első bolt'"))
        ' Selects the grid row whose first cell holds the first shop's name; it is called again
        ' before each action on that row.
        Dim Kivalaszt = Sub() p.UI(Sub() f.grd_Webaruhazak.CurrentCell = f.grd_Webaruhazak.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "Első bolt").Cells(0))
        Kivalaszt()
        p.Indit(Sub() MostProgram.Kattint(f.lnk_WebaruhazModositas))
        Dim m = p.Ablak(Of frm_F_Beallitasok_WebaruhazAdatlap)()
        ' The modify form opens with the saved user name.
        Assert.Equal("felh", p.UI(Function() m.txt_WebaruhazUnasUsername.Text))
        p.UI(Sub() m.txt_WebaruhazUnasShopId.Text = "456")
        p.Indit(Sub() m.cmd_Rendben.PerformClick())
        ' Waits until the changed shop id is stored for that row.
        p.Varj(Function() CStr(p.SqlErtek("SELECT [UNAS ShopId] FROM pt_t_webaruhaz WHERE [id]=?", nId)) = "456")

        Kivalaszt()
        p.Indit(Sub() MostProgram.Kattint(f.lnk_WebaruhazTorles))
        p.Valasz("?", DialogResult.Yes)
        ' After the confirmation the row disappears from the table.
        p.Varj(Function() p.SqlErtek("SELECT [id] FROM pt_t_webaruhaz WHERE [id]=?", nId) Is Nothing)
        p.UI(Sub() f.cmd_Megsem.PerformClick())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_ADM_09_Ures_cikkszamok_feltoltese_az_azonositoval()
        ' One item without an article number and one that already has one, so the fill can be
        ' checked on both.
        Dim nId As Integer = CInt(p.Sql("INSERT INTO pt_t_tetel ([Megnevezés],[Cikkszám]) VALUES ('Cikkszám nélküli','') RETURNING [id]").Rows(0)(0))
        Dim nMasik As Integer = CInt(p.Sql("INSERT INTO pt_t_tetel ([Megnevezés],[Cikkszám]) VALUES ('Van cikkszáma','CSZ-1') RETURNING [id]").Rows(0)(0))
        Dim f = p.Beallitasok()
        ' The fill is confirmed first, then the report with the count of filled numbers is closed.
        p.Indit(Sub() MostProgram.Kattint(f.lnk_CikkszamGeneralasOsszestetelhez))
        p.Valasz("?", DialogResult.Yes)
        p.Valasz("Feltöltött cikkszámok száma", DialogResult.OK)
        ' An empty article number is filled with the item's own id as text.
        Assert.Equal(CStr(nId), p.SqlErtek("SELECT [Cikkszám] FROM pt_t_tetel WHERE [id]=?", nId))
        ' An existing article number is left as it was.
        Assert.Equal("CSZ-1", p.SqlErtek("SELECT [Cikkszám] FROM pt_t_tetel WHERE [id]=?", nMasik))
        p.UI(Sub() f.cmd_Megsem.PerformClick())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_ADM_28_Konyvelesi_export_a_tomb_vegleges_szamlainak_teteleit_irja_fokonyvi_szamokkal()
        ' A fresh path used as the export folder; it is deleted recursively at the end.
        Dim cMappa As String = TempFajl("")
        ' A customer with code 4242 and an item with domestic ledger number 9111; both values must
        ' appear in the exported line.
        Dim nUgyfel As Integer = CInt(p.SqlErtek("INSERT INTO pt_t_ugyfel ([Számlázási név],[Ügyfélkód],[Számlázási irányítószám],[Számlázási település],[Számlázási cím]) VALUES ('Könyvelt Vevő Kft.','4242','1111','Budapest','Fő u. 2.') RETURNING [id]"))
        Dim nTetel As Integer = CInt(p.SqlErtek("INSERT INTO pt_t_tetel ([Megnevezés],[Főkönyvi szám belföldre]) VALUES ('Könyvelt áru','9111') RETURNING [id]"))
        ' A random suffix makes the invoice number unique, so the exported line can be matched to
        ' it.
        Dim cSorszam As String = "KSZ-" & Guid.NewGuid().ToString("N").Substring(0, 6)
        ' Végleges számla a HUF tömbben két ÁFA kulccsal; egy ideiglenes és egy másik tömbbeli nem kerül az exportba.
        For Each a In {({cSorszam, "3", "false"}), ({"tmp" & cSorszam, "3", "true"}), ({"E" & cSorszam, "4", "false"})}
            ' Each header has document type 3, puts the given book number in both book columns,
            ' sets the temporary flag as given, and gets a due date eight days after today.
            Dim nFej As Integer = CInt(p.SqlErtek("INSERT INTO pt_m_bizonylat_fej (pt_x_bizonylattipus_id,pt_t_bizonylat_tombok_id,pt_t_bizonylat_tombok_eid,[tmp],[Kelt],[Teljesítés dátuma],[Fizetési határidő],[Bizonylat sorszám],pt_t_ugyfel_id,[Ügyfél neve],[Ügyfél adószám],[Pénznem],[Fizetési mód]) " &
                                                  "VALUES (3,?,?,?,CURRENT_DATE,CURRENT_DATE,CURRENT_DATE+8,?,?,'Könyvelt Vevő Kft.','12345678-2-41','HUF','Átutalás') RETURNING [id]", CInt(a(1)), CInt(a(1)), CBool(a(2)), a(0), nUgyfel))
            ' Every invoice gets two lines. The item is at 27% with net 1000, VAT 270 and gross
            ' 1270. A shipping line with item id 0 is at 5% with 200, 10 and 210, and its export
            ' uses the default item ledger number.
            p.Sql("INSERT INTO pt_m_bizonylat_tetel (pt_m_bizonylat_fej_id,pt_t_tetel_id,[Tétel megnevezés],[Mennyiség],[Mértékegység],[ÁFA kulcs],[ÁFA neve],[Tétel nettó érték],[Tétel ÁFA érték],[Tétel bruttó érték],[Sorrend]) VALUES " &
                  "(?,?,'Könyvelt áru',2,'db',27,'27%',1000,270,1270,1),(?,0,'Szállítási díj',1,'db',5,'5%',200,10,210,2) RETURNING [id]", nFej, nTetel, nFej)
        Next

        p.Menu("AdatátadásKettősKönyvitelreToolStripMenuItem")
        Dim f = p.Ablak(Of frm_F_AdatatadasKonyvelesre)()
        ' Waits until the book list is filled and the load timer has stopped, so the selections
        ' below are not overwritten by the load.
        p.Varj(Function() p.UI(Function() f.cmb_SzamlaTomb.Items.Count > 0 AndAlso Not f.tmr_Load.Enabled))
        ' The export format is chosen by its position in the list.
        p.UI(Sub() f.cmb_KonyveloSzoftver.SelectedIndex = 7)
        ' Az alapértelmezett tétel és vevő főkönyvi szám (a tételtörzsben üres főkönyvi számhoz).
        p.Indit(Sub() MostProgram.Kattint(f.lnk_AlapertelmezettTetelFokonyviSzam))
        ' Beiras answers the prompts for the default item (9129) and customer (311) ledger
        ' numbers.
        p.Beiras("kötőjel", "9129")
        p.Indit(Sub() MostProgram.Kattint(f.lnk_AlapertelmezettUgyfelFokonyviSzam))
        p.Beiras("kötőjel", "311")
        ' Mappa nélkül nem indul.
        p.UI(Sub() f.txt_Dir.Text = "")
        p.UI(Sub() f.cmd_Rendben.PerformClick())
        ' With the folder empty, OK must stop with a required-field error on the folder box.
        Assert.Equal("Kötelező adat hiányzik.", Hiba(f.ErrorProvider1, f.txt_Dir))
        p.UI(Sub()
                 f.txt_Dir.Text = cMappa
                 ' Book 3 is chosen, which holds the final invoice and the temporary one; the
                 ' third invoice is in book 4.
                 f.cmb_SzamlaTomb.SelectedValue = 3
             End Sub)
        p.Indit(Sub() f.cmd_Rendben.PerformClick())
        ' The result counts one invoice and two lines, because the temporary invoice and the other
        ' book's invoice are left out.
        p.Valasz("KulcsSzoft adatexport kész: 1 számla, 2 tételsor.", DialogResult.No)
        ' Exactly one export file matching the name pattern must exist in the folder.
        Dim aSorok = File.ReadAllLines(Directory.GetFiles(cMappa, "ptmost2kulcsszoft_*.csv").Single())
        ' Three lines in total: a header and the two item lines.
        Assert.Equal(3, aSorok.Length)
        Dim cKelt As String = p.UI(Function() Format(Today, pt.cDatumFormat))
        ' The item line, field by field: number; issue and fulfilment date (today); due date
        ' (today+8); customer code; name; tax number; customer ledger 311; item name; item ledger
        ' 9111; quantity 2; unit; rate 27 and its name; 1000, 270, 1270; currency; and 1.
        Assert.Equal(cSorszam & ";" & cKelt & ";" & cKelt & ";" & p.UI(Function() Format(Today.AddDays(8), pt.cDatumFormat)) & ";4242;Könyvelt Vevő Kft.;12345678-2-41;311;Könyvelt áru;9111;2;db;27;27%;1000;270;1270;HUF;1", aSorok(1))
        ' The shipping line has no ledger number of its own, so the default item number 9129 is
        ' used.
        Assert.EndsWith(";311;Szállítási díj;9129;1;db;5;5%;200;10;210;HUF;1", aSorok(2))
        Directory.Delete(cMappa, True)
        p.NincsHiba()
    End Sub

    ' Novitax export (Utalás fizetési móddal szűrve): az érvénytelenítő (negatív bruttójú) számla sorában a Plusz-Mínusz mező "-".
    <Fact>
    Public Sub J_ADM_28_Novitax_export_az_ervenytelenito_szamlat_minusz_jellel_irja()
        ' Creates a HUF invoice with one service line of 1000 through the normal new-invoice flow.
        Dim nFej = p.UjBizonylat("ÚjSzámlaKészítéseToolStripMenuItem", "HUF számlák", p.Ugyfel("Novitax Storno Kft."), p.Tetel("Teszt szolgáltatás", 1000D), 1)
        Dim cSorszam = CStr(p.SqlErtek("SELECT [Bizonylat sorszám] FROM pt_m_bizonylat_fej WHERE [id]=?", nFej))
        p.Menu("SzámlákMegtekintéseToolStripMenuItem")
        Dim m = p.Ablak(Of frm_M_BizonylatMuveletek)()
        ' Selects the invoice by its number in the document grid and cancels it.
        p.RacsSorValaszt(m.UsrGrd_Bizonylatok, "Bizonylat sorszám", cSorszam)
        p.Ervenytelenites(m)
        p.Tetlen()
        p.UI(Sub() m.Close())
        ' The cancelling invoice is found through its reference to the original; its book id
        ' selects the export below.
        Dim r = p.Sql("SELECT [Bizonylat sorszám],[pt_t_bizonylat_tombok_id] FROM pt_m_bizonylat_fej WHERE [Érvénytelenített számla pt_m_bizonylat_fej_id]=?", nFej).Rows(0)
        ' The last 10 characters of the cancelling invoice's number are what the export's third
        ' field is matched against.
        Dim cStorno = Microsoft.VisualBasic.Right(CStr(r(0)), 10)

        Dim cMappa As String = TempFajl("")
        p.Menu("AdatátadásKettősKönyvitelreToolStripMenuItem")
        Dim f = p.Ablak(Of frm_F_AdatatadasKonyvelesre)()
        p.Varj(Function() p.UI(Function() f.cmb_SzamlaTomb.Items.Count > 0 AndAlso Not f.tmr_Load.Enabled))
        p.UI(Sub()
                 ' The export format is picked by list position 5, and the payment method by its
                 ' exact text.
                 f.cmb_KonyveloSzoftver.SelectedIndex = 5
                 f.txt_Dir.Text = cMappa
                 f.cmb_SzamlaTomb.SelectedValue = CInt(r(1))
                 f.cmb_FizetesiMod.SelectedIndex = f.cmb_FizetesiMod.FindStringExact("Utalás")
             End Sub)
        p.Indit(Sub() f.cmd_Rendben.PerformClick())
        p.Valasz("Átadott számlák száma", DialogResult.OK)
        ' Splits every line on semicolons and takes the only line whose third field equals the
        ' shortened number.
        Dim aMezok = File.ReadAllLines(Directory.GetFiles(cMappa, "ntax_szamla_*.csv").Single()).Select(Function(s) s.Split(";"c)).Single(Function(a) a(2) = cStorno)
        ' Fields at zero-based positions 17 and 18 are joined with a bar: the sign field must be
        ' "-" and the next field 311.
        Assert.Equal("-|311", aMezok(17) & "|" & aMezok(18))
        Directory.Delete(cMappa, True)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_ADM_18_Bemutato_modulok_ki_es_bekapcsolasa_a_modulvizsgalatot_valtoztatja()
        ' Newest stored value of the flag for module 58; "1" means on and "0" means off.
        Const cKulcs As String = "SELECT [Érték] FROM pt_x_reg WHERE [Kulcs]='DEMO_MODUL_BEKI_58' ORDER BY [id] DESC LIMIT 1"
        ' Opens the module dialog from the given menu or toolbar item and returns the window.
        Dim Megnyit = Function(cElem As String)
                          p.Menu(cElem)
                          Return p.Ablak(Of frm_x_DemoModulokBeKiKapcsolasa)()
                      End Function
        ' The phone module's index is looked up by its text each time, because every opening
        ' creates a new dialog.
        Dim Telefon = Function(f As frm_x_DemoModulokBeKiKapcsolasa) p.UI(Function() f.chklst_Modulok.Items.IndexOf("Telefon, híváskezelő"))
        ' A Telefon modul kikapcsolása; a Mégse nem ment.
        Dim d = Megnyit("SzükségesModulokBeÉsKikapcsolásaToolStripMenuItem")
        p.UI(Sub() d.chklst_Modulok.SetItemChecked(Telefon(d), False))
        p.UI(Sub() d.cmd_Megsem.PerformClick())
        ' Cancel keeps the stored flag at "1".
        Assert.Equal("1", p.SqlErtek(cKulcs))
        d = Megnyit("SzükségesModulokBeÉsKikapcsolásaToolStripMenuItem")
        p.UI(Sub() d.chklst_Modulok.SetItemChecked(Telefon(d), False))
        ' OK saves the unchecked state: the flag becomes "0" and module 58 reports as missing,
        ' while module 57 is unaffected.
        p.Indit(Sub() d.cmd_Rendben.PerformClick())
        p.Valasz("A beállítás mentve.", DialogResult.OK)
        Assert.Equal("0", p.SqlErtek(cKulcs))
        Assert.False(p.UI(Function() pt.VanIlyenModul(58)))
        Assert.True(p.UI(Function() pt.VanIlyenModul(57)))
        ' Az eszköztár gombjával újra megnyitva kikapcsoltként látszik; a Mind újra bekapcsolja.
        d = Megnyit("cmd_DemoModulokBeKi")
        ' Opened from the toolbar button this time, the dialog shows the phone module unchecked.
        Assert.False(p.UI(Function() d.chklst_Modulok.GetItemChecked(Telefon(d))))
        ' Mind checks every item; saving brings the flag back to "1" and module 58 back into use.
        p.UI(Sub() MostProgram.Kattint(d.lnk_Mind))
        p.Indit(Sub() d.cmd_Rendben.PerformClick())
        p.Valasz("A beállítás mentve.", DialogResult.OK)
        Assert.Equal("1", p.SqlErtek(cKulcs))
        Assert.True(p.UI(Function() pt.VanIlyenModul(58)))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_ADM_17_Felhobe_mentes_beallitasa_es_mentes_most_a_titkositott_mentesig_az_FTP_hibaig()
        ' Opens the cloud backup settings and waits until the size label is filled and the load
        ' timer has stopped.
        Dim Megnyit = Function()
                          p.Menu("FelhőbeMentésBeállításaToolStripMenuItem")
                          Dim a = p.Ablak(Of frm_f_FelhobeMentesBeallitasa)()
                          p.Varj(Function() p.UI(Function() a.lbl_Meret.Text.Contains("MB") AndAlso Not a.tmr_Load.Enabled))
                          Return a
                      End Function
        Dim f = Megnyit()
        p.UI(Sub()
                 f.chk_FelhobeMentesFunkcioBekapcsolasa.Checked = True
                 f.txt_jelszo1.Text = "felho-titok"
                 f.txt_jelszo2.Text = "elgepelt"
             End Sub)
        p.UI(Sub() f.cmd_Rendben.PerformClick())
        ' Mismatched passwords are flagged on the label next to the password fields, and the form
        ' stays open.
        Assert.Equal("A két jelszónak azonosnak kellene lennie!", Hiba(f.ErrorProvider1, f.Label4))
        p.UI(Sub() f.txt_jelszo2.Text = "felho-titok")
        p.UI(Sub() f.cmd_Rendben.PerformClick())
        ' Matching passwords let OK save and hide the form.
        Assert.False(p.UI(Function() f.Visible))

        ' Újra megnyitva bekapcsolva, a jelszóval; a mentés helyben titkosítva elkészül, a feltöltés
        ' a kiszolgáló híján hibát jelez, az utolsó mentés időpontja nem változik.
        f = Megnyit()
        ' Reopened, the form shows the feature switched on and the saved password.
        Assert.True(p.UI(Function() f.chk_FelhobeMentesFunkcioBekapcsolasa.Checked AndAlso f.txt_jelszo1.Text = "felho-titok"))
        ' The expected local encrypted file name contains the day of the month. It is deleted
        ' first, so the size check below proves a fresh file.
        Dim cFajl As String = Path.Combine(Path.GetTempPath(), "pt_most_11111111_" & Format(Now, "dd") & ".mostbak.enc")
        File.Delete(cFajl)
        p.Indit(Sub() f.cmd_MentesMost.PerformClick())
        p.Valasz("felhőbe most", DialogResult.Yes)
        ' The upload fails because no server answers, and the error names the upload target.
        Assert.Contains("ftp://ftpbackup.example/11111111/", p.VartHiba("A felhőbe mentés közben hiba történt."))
        Assert.True(New FileInfo(cFajl).Length > 0)
        ' The last-backup label still reads "never", because a failed upload does not count as a
        ' backup.
        Assert.Equal("Utolsó mentés időpontja: (nem volt)", p.UI(Function() f.lbl_utolsoMentesInfo.Text))
        ' Waits until the backup progress window is no longer visible.
        p.Varj(Function() p.UI(Function() Not Application.OpenForms.OfType(Of frm_x_FelhobeMentes)().Any(Function(x) x.Visible)))
        ' Kikapcsolva hagyja (különben kilépéskor is mentene).
        p.UI(Sub() f.chk_FelhobeMentesFunkcioBekapcsolasa.Checked = False)
        p.UI(Sub() f.cmd_Rendben.PerformClick())
        ' The stored switch reads "0" after saving.
        Assert.Equal("0", p.SqlErtek("SELECT [Érték] FROM pt_x_reg WHERE [Kulcs]='CALNETO_BEKAPCOLVA' ORDER BY [id] DESC LIMIT 1"))
        File.Delete(cFajl)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_ADM_07_Megjelenes_asztal_hatterszine_es_eszkoztar_szine_a_foablakon()
        ' Two distinct colours: one for the desktop background and one for the toolbar.
        Dim cAsztal As Drawing.Color = Drawing.Color.FromArgb(10, 120, 200), cSav As Drawing.Color = Drawing.Color.FromArgb(200, 180, 20)
        ' Calls the protected OnClick through reflection, because a picture box has no public way
        ' to raise a click. It goes through Indit because a colour dialog opens.
        Dim Kattintas = Sub(c As Control) p.Indit(Sub() GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty}))
        Dim f = p.Beallitasok()
        p.UI(Sub() f.TabControl1.SelectedTab = f.TabPage7)
        ' The toolbar colour before the test, for the cancel check below.
        Dim nSavElotte As Integer = p.UI(Function() f.pct_EszkozSavHattere.BackColor.ToArgb())
        ' A színválasztás Mégse gombja semmit nem változtat.
        Kattintas(f.pct_EszkozSavHattere)
        p.SzinValasztas(Nothing)
        Assert.Equal(nSavElotte, p.UI(Function() f.pct_EszkozSavHattere.BackColor.ToArgb()))
        ' The link picks the desktop colour; picking a colour must also select the solid-colour
        ' option and show the colour in the preview.
        p.Indit(Sub() MostProgram.Kattint(f.LinkLabel7))
        p.SzinValasztas(cAsztal)
        Assert.True(p.UI(Function() f.set_sql_rdo_HatterSzin.Checked AndAlso f.pct_Hatterkep.BackColor.ToArgb() = cAsztal.ToArgb()))
        Kattintas(f.pct_EszkozSavHattere)
        p.SzinValasztas(cSav)
        ' Külön ablakos működésnél választható az ablakállapot.
        p.UI(Sub() f.set_reg_chk_MdiParentOff.Checked = True)
        ' Turning on separate windows enables the window-state choice. It is turned off again
        ' before saving, so the main window layout stays as it was.
        Assert.True(p.UI(Function() f.set_reg_cmb_MdiParentWindowState.Enabled))
        p.UI(Sub() f.set_reg_chk_MdiParentOff.Checked = False)
        p.BeallitasokRendben(f)
        ' The desktop colour is stored as the integer that the program's own converter produces.
        Assert.Equal(p.UI(Function() pt.Color2Integer(cAsztal)), CInt(p.SqlErtek("SELECT [Érték] FROM pt_x_reg WHERE [Kulcs]='AsztalHatterénekSzíne' ORDER BY [id] DESC LIMIT 1")))
        ' After saving, the main window's toolbar and the desktop form both show the chosen
        ' colours.
        Assert.Equal(cSav.ToArgb(), p.UI(Function() p.Foablak.ToolStrip1.BackColor.ToArgb()))
        Assert.Equal(cAsztal.ToArgb(), p.UI(Function() Application.OpenForms.OfType(Of frm_x_MostAsztal)().Single().BackColor.ToArgb()))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_ADM_10_Penztargep_jelentes_es_sarga_csekk_pozicio_mentese()
        Dim f = p.Beallitasok()
        ' A napi jelentés e-mail címe csak bekapcsolt jelentésnél adható meg.
        p.UI(Sub() f.set_sql_chk_AutomatikusPenztargepJelentes_Bekapcsolva.Checked = False)
        Assert.False(p.UI(Function() f.set_sql_txt_AutomatikusPenztargepJelentes_EmailCime.Enabled))
        p.UI(Sub() f.set_sql_chk_AutomatikusPenztargepJelentes_Bekapcsolva.Checked = True)
        Assert.True(p.UI(Function() f.set_sql_txt_AutomatikusPenztargepJelentes_EmailCime.Enabled))
        p.UI(Sub() f.set_sql_txt_AutomatikusPenztargepJelentes_EmailCime.Text = "konyvelo@pelda.example")
        ' Two passes: a non-zero offset of 3.5 and -2 that is reopened and checked, then 0 and 0,
        ' which put the offsets back.
        For Each n In {({3.5D, -2D}), ({0D, 0D})}
            p.Indit(Sub() MostProgram.Kattint(f.lnk_SargaCsekkPozicionalasBeallitasa))
            Dim a = p.Ablak(Of frm_M_UjBizonylatRogzitese_RogzitEsNyomtat_SargaCsekkBeallitAdatlap)()
            p.UI(Sub()
                     a.nud_SargaCsekkNyomtatasKorekcioXmm.Value = n(0)
                     a.nud_SargaCsekkNyomtatasKorekcioYmm.Value = n(1)
                 End Sub)
            p.Indit(Sub() a.cmd_Rendben.PerformClick())
            ' The offset form closes after saving; either disposed or hidden counts as closed.
            p.Varj(Function() p.UI(Function() a.IsDisposed OrElse Not a.Visible))
            If n(0) <> 0 Then
                ' Újra megnyitva a mentett eltolást mutatja; Mégse után is megmarad.
                p.Indit(Sub() MostProgram.Kattint(f.lnk_SargaCsekkPozicionalasBeallitasa))
                a = p.Ablak(Of frm_M_UjBizonylatRogzitese_RogzitEsNyomtat_SargaCsekkBeallitAdatlap)()
                ' The reopened form shows the saved X and Y offsets as a pair.
                Assert.Equal({3.5D, -2D}, p.UI(Function() {a.nud_SargaCsekkNyomtatasKorekcioXmm.Value, a.nud_SargaCsekkNyomtatasKorekcioYmm.Value}))
                p.UI(Sub() a.nud_SargaCsekkNyomtatasKorekcioXmm.Value = 9)
                p.UI(Sub() a.cmd_Megsem.PerformClick())
                ' Changing X to 9 and cancelling leaves the stored offsets at 3.5 and -2.
                Assert.Equal(3.5, CDbl(p.UI(Function() pt.Sval(pt.RegRead_AB("nud_SargaCsekkNyomtatasKorekcioXmm_value", 0, False, 0)))))
                Assert.Equal(-2.0, CDbl(p.UI(Function() pt.Sval(pt.RegRead_AB("nud_SargaCsekkNyomtatasKorekcioYmm_value", 0, False, 0)))))
            End If
        Next
        p.BeallitasokRendben(f)
        ' The report switch and its email address read back as saved.
        Assert.True(p.UI(Function() pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_AutomatikusPenztargepJelentes_Bekapcsolva", ""))))
        Assert.Equal("konyvelo@pelda.example", p.UI(Function() pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_AutomatikusPenztargepJelentes_EmailCime", "")))
        ' Kikapcsolva hagyja (belépéskor jelentést küldene).
        f = p.Beallitasok()
        ' The report is switched off again and saved.
        p.UI(Sub() f.set_sql_chk_AutomatikusPenztargepJelentes_Bekapcsolva.Checked = False)
        p.BeallitasokRendben(f)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_ADM_11_Szerviz_beallitasok_a_fuggo_opciok_a_foopcioval_valtoznak()
        Dim f = p.Beallitasok()
        p.UI(Sub()
                 f.set_sql_chk_GepjarmuSzerviz.Checked = True
                 f.set_sql_chk_GepjarmuSzerviz_KilometeroraUtolagosMegadasa.Checked = True
                 f.set_sql_chk_SzervizNemVisszaAdottMunkalapokVisszavetele.Checked = True
                 f.set_sql_chk_SzervizNemVisszaAdottDeVisszavettMunkalapokAutKiadasa.Checked = True
             End Sub)
        ' With the main option on, both dependent options are enabled.
        Assert.True(p.UI(Function() f.set_sql_chk_GepjarmuSzerviz_KilometeroraUtolagosMegadasa.Enabled AndAlso f.set_sql_chk_SzervizNemVisszaAdottDeVisszavettMunkalapokAutKiadasa.Enabled))
        ' A visszavétel kikapcsolása az automatikus kiadást is kikapcsolja és tiltja.
        p.UI(Sub() f.set_sql_chk_SzervizNemVisszaAdottMunkalapokVisszavetele.Checked = False)
        ' Turning off the return option unchecks and disables the automatic issue option.
        Assert.False(p.UI(Function() f.set_sql_chk_SzervizNemVisszaAdottDeVisszavettMunkalapokAutKiadasa.Enabled OrElse f.set_sql_chk_SzervizNemVisszaAdottDeVisszavettMunkalapokAutKiadasa.Checked))
        p.UI(Sub() f.set_sql_chk_GepjarmuSzerviz.Checked = False)
        ' Turning off the main option disables the odometer option.
        Assert.False(p.UI(Function() f.set_sql_chk_GepjarmuSzerviz_KilometeroraUtolagosMegadasa.Enabled))
        ' The main option is switched back on before saving, so the saved state keeps the odometer
        ' option on and the automatic issue off.
        p.UI(Sub() f.set_sql_chk_GepjarmuSzerviz.Checked = True)
        p.BeallitasokRendben(f)
        Assert.True(p.UI(Function() pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_GepjarmuSzerviz_KilometeroraUtolagosMegadasa", ""))))
        Assert.False(p.UI(Function() pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_SzervizNemVisszaAdottDeVisszavettMunkalapokAutKiadasa", ""))))
        f = p.Beallitasok()
        ' The reopened form shows the odometer option checked and the return option unchecked, as
        ' saved.
        Assert.True(p.UI(Function() f.set_sql_chk_GepjarmuSzerviz_KilometeroraUtolagosMegadasa.Checked AndAlso Not f.set_sql_chk_SzervizNemVisszaAdottMunkalapokVisszavetele.Checked))
        p.UI(Sub() f.cmd_Megsem.PerformClick())
        p.NincsHiba()
    End Sub

    ''' <summary>Az űrlap (application/x-www-form-urlencoded) mezői.</summary>
    Private Shared Function Urlap(c As String) As Dictionary(Of String, String)
        ' Splits on "&" and then "=", turns "+" into a space and percent-decodes the value, so
        ' "a+b%21" gives "a b!". A pair without "=" or a repeated key throws.
        Return c.Split("&"c).Select(Function(x) x.Split("="c)).ToDictionary(Function(x) x(0), Function(x) Uri.UnescapeDataString(x(1).Replace("+", " ")))
    End Function

    <Fact>
    Public Sub J_ADM_23_Hirlevel_feliratkozas_a_beallitott_cimre_kuldi_az_adatokat()
        ' One-shot HTTP receiver answering "OK". The newsletter address setting points at it and
        ' is cleared again in Finally.
        Using web As New HttpFogado("OK")
            p.UI(Sub() pt.RegWrite("HIRLEVEL_FELIRATKOZAS_URL", web.Url & "hirlevel"))
            Try
                p.Menu("HírlevélFeliratkozásToolStripMenuItem")
                Dim f = p.Ablak(Of frm_x_PtHirlevelFeliratkozas)()
                ' The opt-out checkbox is hidden on this form.
                Assert.False(p.UI(Function() f.chk_Nem.Visible))
                p.UI(Sub()
                         f.txt_Nev.Text = "Teszt Elek"
                         f.txt_Email.Text = "nem-email-cim"
                     End Sub)
                p.UI(Sub() f.cmd_Rendben.PerformClick())
                ' An invalid email is flagged on its field, and no request has reached the
                ' receiver yet.
                Assert.Equal("Az email cím nem megfelelő.", Hiba(f.ErrorProvider1, f.txt_Email))
                Assert.Null(web.Keres)
                p.UI(Sub() f.txt_Email.Text = "elek@pelda.example")
                p.Indit(Sub() f.cmd_Rendben.PerformClick())
                p.Valasz("feliratkozását rögzítettük", DialogResult.OK)
                ' The posted form body is parsed into its fields.
                Dim k = Urlap(web.Keres)
                ' The request line must be a POST to the configured path.
                Assert.Equal("POST /hirlevel", web.Sor)
                Assert.Equal("elek@pelda.example", k("email"))
                Assert.Equal("Teszt Elek", k("nev"))
                Assert.Equal("11111111-1-11", k("adoszam"))
                ' After subscribing, the setting behind the hidden checkbox is stored as "1".
                Assert.Equal("1", p.SqlErtek("SELECT [Érték] FROM pt_x_reg WHERE [Kulcs]='frm_x_PtHirlevelFeliratkozas_chk_Nem' ORDER BY [id] DESC LIMIT 1"))
            Finally
                p.UI(Sub() pt.RegWrite("HIRLEVEL_FELIRATKOZAS_URL", ""))
            End Try
        End Using
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_ADM_21_Uj_verzio_ellenorzese_kiszolgalo_nelkul_a_kapcsolat_hibajat_mutatja()
        p.Menu("ÚjVerzióEllenőrzéseToolStripMenuItem")
        Dim f = p.Ablak(Of frm_F_UjVerzioEllenorzeseEsFrissites_2017)()
        ' The online check fails without a server; this wait gets a larger limit than the default.
        p.Varj(Function() p.UI(Function() f.lbl_Statusz.Text.Contains("nem sikerült")), 60)
        Assert.Equal("Internetes lekérdezés nem sikerült! Van internet kapcsolat?", p.UI(Function() f.lbl_Statusz.Text))
        ' Letölteni ekkor nem enged.
        Assert.False(p.UI(Function() f.cmd_Rendben.Enabled))
        p.UI(Sub() f.cmd_Megsem.PerformClick())
        p.Varj(Function() p.UI(Function() f.IsDisposed OrElse Not f.Visible))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_ADM_19_Termek_aktivalas_kod_nelkul_nem_indul_a_licensz_kiszolgalo_hibajat_jelzi()
        ' The module count before the test must stay the same when activation fails.
        Dim nModulok As Long = CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_x_modulok"))
        p.Menu("TermékAktiválásToolStripMenuItem")
        Dim f = p.Ablak(Of frm_x_SzovegBeker)()
        p.UI(Sub() f.TextBox1.Text = "")
        p.UI(Sub() f.cmd_Rendben.PerformClick())
        ' An empty code is rejected on the text box.
        Assert.Equal("Kötelező adat hiányzik.", Hiba(f.ErrorProvider1, f.TextBox1))
        p.UI(Sub() f.TextBox1.Text = "AKT-1234-5678")
        p.Indit(Sub() f.cmd_Rendben.PerformClick())
        ' With a code entered, the request to the licence server fails and the error is shown.
        Assert.Contains("Webes lekérés sikertelen", p.VartHiba("Webes lekérés sikertelen"))
        ' Licensz nem kerül be, a program fut tovább (nincs újraindulás).
        Assert.Equal(nModulok, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_x_modulok")))
        ' Afterwards the main window is enabled again and the input dialog is gone.
        p.Varj(Function() p.UI(Function() p.Foablak.Enabled AndAlso Not Application.OpenForms.OfType(Of frm_x_SzovegBeker)().Any(Function(x) x.Visible)))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_ADM_03_Sms_teszt_adatok_nelkul_nem_indul_az_atjaro_hibajat_a_hivatkozasnal_jelzi()
        Dim f = p.Beallitasok()
        p.UI(Sub() f.TabControl1.SelectedTab = f.TabPage4)
        p.UI(Sub()
                 f.set_sql_txt_SmsEmailFelhasznalonev.Text = ""
                 f.set_sql_txt_SmsJelszo.Text = "sms-jelszo"
             End Sub)
        ' The SMS test link with an empty user name must flag that field.
        p.UI(Sub() MostProgram.Kattint(f.lnk_SmsTeszt))
        Assert.Equal("Kötelező adat hiányzik.", Hiba(f.ErrorProvider1, f.set_sql_txt_SmsEmailFelhasznalonev))
        p.UI(Sub() f.set_sql_txt_SmsEmailFelhasznalonev.Text = "sms@pelda.example")
        p.Indit(Sub() MostProgram.Kattint(f.lnk_SmsTeszt))
        ' Beiras with an empty match text answers the phone number prompt.
        p.Beiras("", "+36 30 123 4567")
        Assert.Contains("SMS küldése nem sikerült.", p.VartHiba("SMS küldése nem sikerült."))
        ' Besides the message box, the failure is also marked on the link itself.
        p.Varj(Function() Hiba(f.ErrorProvider1, f.lnk_SmsTeszt) <> "")
        Assert.Equal("A teszt SMS küldése nem sikerült.", Hiba(f.ErrorProvider1, f.lnk_SmsTeszt))
        ' A megadott szám a következő tesztnél ajánlott.
        Assert.Equal("+36 30 123 4567", p.UI(Function() pt.RegRead("frm_F_Beallitasok_lnk_SmsTeszt", "")))
        p.UI(Sub() f.cmd_Megsem.PerformClick())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_ADM_04_Eszamla_kiszolgalo_teszt_jelszo_es_minden_ugyfel_eszamlas()
        Dim f = p.Beallitasok()
        p.UI(Sub() f.TabControl1.SelectedTab = f.TabPage11)
        ' A ZaltaVan hitelesítő szolgáltató választásával adható meg a kiszolgáló.
        p.UI(Sub() f.set_sql_cmb_Eszamla_HitelesitoSzolgaltato.SelectedIndex = 0)
        ' Provider index 0 disables the server group and index 1 enables it.
        Assert.False(p.UI(Function() f.grp_ZaltaVan.Enabled))
        p.UI(Sub() f.set_sql_cmb_Eszamla_HitelesitoSzolgaltato.SelectedIndex = 1)
        Assert.True(p.UI(Function() f.grp_ZaltaVan.Enabled))
        ' Kiszolgáló teszt: cím nélkül nem indul, a helyi kiszolgálót eléri, a zárt portot nem.
        p.UI(Sub() f.set_sql_txt_Eszamla_KiszolgaloCime.Text = "")
        ' The server test with an empty address is flagged as required.
        p.UI(Sub() MostProgram.Kattint(f.lnk_Eszamla_KiszolgaloTeszt))
        Assert.Equal("Kötelező adat hiányzik.", Hiba(f.ErrorProvider1, f.set_sql_txt_Eszamla_KiszolgaloCime))
        ' A receiver answering with a minimal description document stands in for the service.
        Using web As New HttpFogado("<definitions/>")
            p.UI(Sub() f.set_sql_txt_Eszamla_KiszolgaloCime.Text = web.Url & "eszamla")
            p.Indit(Sub() MostProgram.Kattint(f.lnk_Eszamla_KiszolgaloTeszt))
            p.Valasz("A kiszolgáló elérhető.", DialogResult.OK)
            ' The test asks for the service description with GET and the "?WSDL" query.
            Assert.Equal("GET /eszamla?WSDL", web.Sor)
        End Using
        ' Port 1 on loopback is used as a port where nothing answers.
        p.UI(Sub() f.set_sql_txt_Eszamla_KiszolgaloCime.Text = "http://127.0.0.1:1/eszamla")
        p.UI(Sub() MostProgram.Kattint(f.lnk_Eszamla_KiszolgaloTeszt))
        ' That failure is shown on the test link, starting with "not reachable".
        Assert.StartsWith("A kiszolgáló nem érhető el.", Hiba(f.ErrorProvider1, f.lnk_Eszamla_KiszolgaloTeszt))
        ' A jelszó megjeleníthető és újra elrejthető.
        p.UI(Sub() MostProgram.Kattint(f.lnk_Eszamla_KiszolgaloJelszo_lathato))
        ' Toggling the link twice must change the password mask character, so the field can be
        ' shown and hidden again.
        Dim cJel As Char = p.UI(Function() f.set_sql_txt_Eszamla_KiszolgaloJelszo.PasswordChar)
        p.UI(Sub() MostProgram.Kattint(f.lnk_Eszamla_KiszolgaloJelszo_lathato))
        Assert.NotEqual(cJel, p.UI(Function() f.set_sql_txt_Eszamla_KiszolgaloJelszo.PasswordChar))

        ' Minden ügyfél e-számlás lesz; a teszt végén a korábbi állapot visszaáll.
        p.Sql("INSERT INTO pt_t_ugyfel ([Számlázási név],[Elektronikus számla kiállítása]) VALUES ('E-számla nélküli 1',FALSE),('E-számla nélküli 2',FALSE) RETURNING [id]")
        ' Ids of every customer currently without e-invoicing, including the two just inserted, so
        ' that only those are reset afterwards.
        Dim aNem = p.Sql("SELECT [id] FROM pt_t_ugyfel WHERE NOT [Elektronikus számla kiállítása]").Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))).ToArray()
        Try
            p.Indit(Sub() MostProgram.Kattint(f.lnk_LegyenMindenkiEszamlas))
            p.Valasz("?", DialogResult.Yes)
            ' The reported count must equal the number of collected ids.
            Assert.EndsWith("Módosított ügyfelek száma: " & aNem.Length, p.Valasz("Módosított ügyfelek száma", DialogResult.OK))
            Assert.Equal(0L, CLng(p.SqlErtek("SELECT COUNT(*) FROM pt_t_ugyfel WHERE NOT [Elektronikus számla kiállítása]")))
        Finally
            ' Puts the flag back on the collected ids even if an assert failed; the two inserted
            ' rows keep the IN list from being empty.
            p.Sql("UPDATE pt_t_ugyfel SET [Elektronikus számla kiállítása]=FALSE WHERE [id] IN (" & String.Join(",", aNem) & ") RETURNING [id]")
        End Try

        ' Webes felület jelszava: üresen nem fogadja el; az e-számla kiszolgáló híján hibát jelez.
        p.Indit(Sub() MostProgram.Kattint(f.lnk_EszamlaWebesJelszoBeallitasa))
        ' The web password prompt is a text-input dialog.
        Dim b = p.Ablak(Of frm_x_SzovegBeker)()
        p.UI(Sub() b.cmd_Rendben.PerformClick())
        ' An empty web password is rejected.
        Assert.Equal("Kötelező adat hiányzik.", Hiba(b.ErrorProvider1, b.TextBox1))
        p.UI(Sub() b.TextBox1.Text = "webes-jelszo")
        p.Indit(Sub() b.cmd_Rendben.PerformClick())
        ' With no server the request fails; the error is matched by its first words.
        Assert.Contains("Eszámla létrehozásának kezdeméyezése sikertelen!", p.VartHiba("Eszámla létrehozásának"))
        ' The settings form is enabled again and the prompt is closed.
        p.Varj(Function() p.UI(Function() f.Enabled AndAlso Not Application.OpenForms.OfType(Of frm_x_SzovegBeker)().Any(Function(x) x.Visible)))
        ' Kiszolgáló felhasználó nélkül a Mégse kiléptetné a programot (kötelező beállítás): vissza a szolgáltató nélküli állapotba.
        p.UI(Sub() f.set_sql_cmb_Eszamla_HitelesitoSzolgaltato.SelectedIndex = 0)
        ' Cancel closes the settings with no provider selected.
        p.UI(Sub() f.cmd_Megsem.PerformClick())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_ADM_05_Edi_szolgaltato_valasztas_es_EdiPort_kapcsolat_teszt_FTP_kiszolgalon()
        Dim f = p.Beallitasok()
        p.UI(Sub() f.TabControl1.SelectedTab = f.TabPage14)
        p.UI(Sub() f.set_sql_chk_Edi_FunkciokBekapcsolasa.Checked = False)
        ' With the EDI functions off, the provider tabs are disabled.
        Assert.False(p.UI(Function() f.tab_EdiSzolgaltato.Enabled))
        p.UI(Sub()
                 f.set_sql_chk_Edi_FunkciokBekapcsolasa.Checked = True
                 f.set_sql_rdo_Edi_EdiTel_valasztasa.Checked = True
                 f.set_sql_rdo_Edi_Ediport_valasztasa.Checked = True
             End Sub)
        ' A külön füleken lévő szolgáltatók közül egy választható.
        Assert.False(p.UI(Function() f.set_sql_rdo_Edi_EdiTel_valasztasa.Checked OrElse f.set_sql_rdo_Edi_FACT_valasztasa.Checked))
        ' A local FTP receiver on a free port stands in for the EDI server.
        Using ftp As New FtpFogado()
            p.UI(Sub()
                     ' The server is given as host and port together.
                     f.set_sql_txt_EdiSzerver.Text = "127.0.0.1:" & ftp.Port
                     f.set_sql_txt_EdiFelhasznalo.Text = "edifelh"
                     f.set_sql_txt_EdiJelszo.Text = "edijelszo"
                     ' SSL is turned off because the fake receiver has no TLS.
                     f.set_sql_chk_EdiPortSslEnable.Checked = False
                 End Sub)
            p.Indit(Sub() MostProgram.Kattint(f.lnk_EdiKapcsolatTesztelese))
            p.Valasz("Az EDI kapcsolat működik.", DialogResult.OK)
            ' Mind a hat mappába feltölt egy tesztfájlt, majd törli.
            Dim aMappak = {"MESSAGES_IN", "MESSAGES_IN/FAILED", "MESSAGES_IN/PROCESSED", "MESSAGES_OUT", "MESSAGES_OUT/FAILED", "MESSAGES_OUT/PROCESSED"}
            ' Exactly one STOR per folder, in this order.
            Assert.Equal(aMappak.Select(Function(m) "STOR " & m & "/zaldavik_edi_teszt.txt"), ftp.Parancsok.Where(Function(c) c.StartsWith("STOR")))
            ' Six DELE commands, one for each uploaded test file.
            Assert.Equal(6, ftp.Parancsok.Where(Function(c) c.StartsWith("DELE")).Count())
            Assert.Contains("USER edifelh", ftp.Parancsok)
            ' The uploaded text must contain the program's marker text.
            Assert.Contains("ZaldaVik MOST programmal készült", ftp.Tartalom)
        End Using
        ' Elérhetetlen kiszolgálónál a hivatkozás mellett jelzi.
        p.Indit(Sub() MostProgram.Kattint(f.lnk_EdiKapcsolatTesztelese))
        ' With the receiver disposed, the upload fails and the error is awaited.
        Assert.Contains("FTP fájl feltöltés nem sikerült.", p.VartHiba("FTP fájl feltöltés nem sikerült."))
        p.Varj(Function() Hiba(f.ErrorProvider1, f.lnk_EdiKapcsolatTesztelese) <> "")
        ' The failure is also marked on the test link.
        Assert.Equal("EDI kapcsolat nem működik.", Hiba(f.ErrorProvider1, f.lnk_EdiKapcsolatTesztelese))
        ' A jelszó megjeleníthető.
        Dim cJel As Char = p.UI(Function() f.set_sql_txt_EdiJelszo.PasswordChar)
        ' Clicking the show link changes the mask character of the EDI password.
        p.UI(Sub() MostProgram.Kattint(f.lnk_EdiportFtpJelszoMutat))
        Assert.NotEqual(cJel, p.UI(Function() f.set_sql_txt_EdiJelszo.PasswordChar))
        ' EDI is turned off before saving, while the provider choice itself is saved.
        p.UI(Sub() f.set_sql_chk_Edi_FunkciokBekapcsolasa.Checked = False)
        p.BeallitasokRendben(f)
        ' The second provider is saved as chosen and the first as not chosen.
        Assert.True(p.UI(Function() pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_Edi_Ediport_valasztasa", ""))))
        Assert.False(p.UI(Function() pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_Edi_EdiTel_valasztasa", ""))))
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_ADM_26_Import_szamlazo_programbol_allomany_nelkul_nem_indul_Access_meghajto_nelkul_hibat_jelez()
        Dim cMdb As String = TempFajl(".mdb")
        ' 256 zero bytes with the .mdb extension: the file exists but cannot be read as data.
        File.WriteAllBytes(cMdb, New Byte(255) {})
        p.Menu("ZaldaVikSzámlázóÉsHázipénztárProgrambólToolStripMenuItem")
        Dim f = p.Ablak(Of frm_F_Import)()
        p.UI(Sub() f.txt_Adatallomanyneve.Text = "")
        p.UI(Sub() f.cmd_Rendben.PerformClick())
        ' An empty file name is rejected on the text box.
        Assert.Equal("Nincs kiválasztva adatátvételhez állomány vagy nem elérhető!", Hiba(f.ErrorProvider1, f.txt_Adatallomanyneve))
        p.Indit(Sub() MostProgram.Kattint(f.lnk_Kivalasztas))
        p.FajlValasztas(cMdb)
        ' The file picker fills the chosen path into the box.
        Assert.Equal(cMdb, p.UI(Function() f.txt_Adatallomanyneve.Text))
        ' Az Access (.mdb) meghajtó itt nem létezik: az állomány nem olvasható, semmi nem kerül át.
        p.Indit(Sub() f.cmd_Rendben.PerformClick())
        ' Reading fails with an error, and the form stays open with OK enabled for another try.
        Assert.Contains("Adatállomány olvasása nem sikerült.", p.VartHiba("Adatállomány olvasása nem sikerült."))
        Assert.True(p.UI(Function() f.Visible AndAlso f.cmd_Rendben.Enabled))
        p.UI(Sub() f.cmd_Megsem.PerformClick())
        File.Delete(cMdb)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_ADM_27_Import_IRAT_programbol_kotelezo_adatok_es_elerhetetlen_SQL_kiszolgalo()
        p.Menu("ZaldaVikIRATDokumentumkezelőProgrambólToolStripMenuItem")
        Dim f = p.Ablak(Of frm_F_ImportIratProgrambol)()
        p.UI(Sub()
                 ' The server address gives port 1 on loopback after a comma, so the connection
                 ' cannot succeed.
                 f.txt_Server.Text = "127.0.0.1,1"
                 f.txt_Database.Text = "irat"
                 f.txt_SqlUser.Text = "sa"
                 f.txt_Password.Text = ""
             End Sub)
        p.UI(Sub() MostProgram.Kattint(f.lnk_SqlKapcsolodas))
        ' Connecting with an empty password is flagged as required.
        Assert.Equal("Kötelező adat hiányzik.", Hiba(f.ErrorProvider1, f.txt_Password))
        ' Az alapértelmezett SQL jelszó kitölthető; iktatókönyv nélkül az átvétel nem indul.
        p.UI(Sub() MostProgram.Kattint(f.lnk_AlapertelmezettSqljelszo))
        ' The default link fills in a non-empty password.
        Assert.NotEqual("", p.UI(Function() f.txt_Password.Text))
        p.UI(Sub() f.txt_IratJelszo.Text = "1234")
        p.UI(Sub() f.cmd_Rendben.PerformClick())
        ' Without a selected register book the transfer does not start, and the list is flagged.
        Assert.Equal("Ki kell választani legalább egy iktatókönyvet.", Hiba(f.ErrorProvider1, f.chklst_Iktatokonyvek))
        p.Indit(Sub() MostProgram.Kattint(f.lnk_SqlKapcsolodas))
        ' Connecting to the unreachable server fails; this wait gets a larger limit.
        Assert.Contains("Adatátvétel közben hiba történt.", p.VartHiba("Adatátvétel közben hiba történt.", 90))
        ' No register books are listed after the failed connection.
        Assert.Equal(0, p.UI(Function() f.chklst_Iktatokonyvek.Items.Count))
        p.UI(Sub() f.cmd_Megsem.PerformClick())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_ADM_08_Telefon_modul_a_fejlesztoi_es_kijelolt_cegen_kivul_nem_indithato()
        Dim f = p.Beallitasok()
        ' The phone group is disabled, and its caption says it is under development.
        Assert.False(p.UI(Function() f.grp_Telefon.Enabled))
        Assert.Equal("Telefon (fejlesztés alatt, hamarosan elérhető)", p.UI(Function() f.grp_Telefon.Text))
        p.UI(Sub() f.cmd_Megsem.PerformClick())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_ADM_01_Beallitasok_penztargep_felvitele_modositasa_torlese()
        Dim f = p.Beallitasok()
        p.UI(Sub() f.TabControl1.SelectedTab = f.TabPage13)
        p.Indit(Sub() MostProgram.Kattint(f.lnk_PenztargepUj))
        ' New till entry form from the till tab.
        Dim a = p.Ablak(Of frm_F_Beallitasok_PenztargepAdatlap)()
        ' Név nélkül nem fogadja el.
        p.UI(Sub() a.cmd_Rendben.PerformClick())
        ' OK without a name is rejected on the name field.
        Assert.Equal("Kötelező adat hiányzik.", Hiba(a.ErrorProvider1, a.txt_PenztargepNeve))
        p.UI(Sub()
                 a.txt_PenztargepNeve.Text = "Pult 1 kassza"
                 ' The first warehouse in the list is chosen; its id is read back for the check
                 ' below.
                 a.cmb_Raktar.SelectedIndex = 0
                 a.chk_CsakIgenyEsetenNyomtasson.Checked = True
                 a.txt_PosNyomtato_Zaroszoveg.Text = "Köszönjük a vásárlást!"
             End Sub)
        Dim nRaktar As Integer = CInt(p.UI(Function() a.cmb_Raktar.SelectedValue))
        p.Indit(Sub() a.cmd_Rendben.PerformClick())
        ' Waits until the till row is saved, then checks the warehouse, the print flag and the
        ' closing text.
        p.Varj(Function() p.SqlErtek("SELECT [id] FROM pt_t_penztargep WHERE [Pénztárgép elnevezése]='Pult 1 kassza'") IsNot Nothing)
        Dim r = p.Sql("SELECT * FROM pt_t_penztargep WHERE [Pénztárgép elnevezése]='Pult 1 kassza'").Rows(0)
        Assert.Equal(nRaktar, CInt(r("pt_t_raktarak_id")))
        Assert.True(CBool(r("Csak igény esetén nyomtasson")))
        Assert.Equal("Köszönjük a vásárlást!", r("Összesítő zárószövege"))
        ' Selects the till's grid row by name; it is called again before modify and delete.
        Dim Kivalaszt = Sub() p.UI(Sub() f.grd_Penztargepek.CurrentCell = f.grd_Penztargepek.Rows.Cast(Of DataGridViewRow)().First(Function(x) CStr(x.Cells(0).Value) = "Pult 1 kassza").Cells(0))
        ' The grid must list the new till before it can be selected.
        p.Varj(Function() p.UI(Function() f.grd_Penztargepek.Rows.Cast(Of DataGridViewRow)().Any(Function(x) CStr(x.Cells(0).Value) = "Pult 1 kassza")))
        ' Módosítás: a mentett adatokkal nyílik.
        Kivalaszt()
        p.Indit(Sub() MostProgram.Kattint(f.lnk_PenztargepModositas))
        a = p.Ablak(Of frm_F_Beallitasok_PenztargepAdatlap)()
        ' The modify form opens with the saved values.
        Assert.True(p.UI(Function() a.chk_CsakIgenyEsetenNyomtasson.Checked AndAlso a.txt_PosNyomtato_Zaroszoveg.Text = "Köszönjük a vásárlást!"))
        p.UI(Sub() a.chk_CsakIgenyEsetenNyomtasson.Checked = False)
        p.Indit(Sub() a.cmd_Rendben.PerformClick())
        ' Waits until the unchecked print flag is stored for the same row.
        p.Varj(Function() Not CBool(p.SqlErtek("SELECT [Csak igény esetén nyomtasson] FROM pt_t_penztargep WHERE [id]=?", r("id"))))
        Kivalaszt()
        p.Indit(Sub() MostProgram.Kattint(f.lnk_PenztargepTorles))
        p.Valasz("?", DialogResult.Yes)
        ' After the confirmation the till row is deleted.
        p.Varj(Function() p.SqlErtek("SELECT [id] FROM pt_t_penztargep WHERE [id]=?", r("id")) Is Nothing)
        p.UI(Sub() f.cmd_Megsem.PerformClick())
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_ADM_22_Tavsegitseg_nem_valaszra_nem_tolt_le_letoltesi_hibanal_nem_indit_semmit()
        p.Menu("ImgyenesTávsegítToolStripMenuItem")
        ' Answering No opens no download window.
        p.Valasz("Képernyő megosztása", DialogResult.No)
        Assert.False(p.UI(Function() Application.OpenForms.OfType(Of frm_x_FajlLetoltesFolyamatJelzovel)().Any()))
        ' A gyártó letöltő kiszolgálója itt nem érhető el: a hibát jelzi, a letöltött fájlt nem indítja.
        ' A letöltés végét a WebClient a UI szálra küldi (Post); Monón ez egy statikus, az első UI szálon
        ' készült vezérlőn át megy, a tesztben újraindított program UI szála ezt nem kapná meg.
        Dim fPost = GetType(WindowsFormsSynchronizationContext).GetField("invoke_control", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        Dim oRegi = fPost.GetValue(Nothing)
        p.UI(Sub()
                 ' A new control is made on the current UI thread. Reading Handle forces its
                 ' window to be created before the control is stored in the field.
                 Dim c As New Control
                 Dim h = c.Handle
                 fPost.SetValue(Nothing, c)
             End Sub)
        Try
            p.Menu("ImgyenesTávsegítToolStripMenuItem")
            p.Valasz("Képernyő megosztása", DialogResult.Yes)
            ' The download fails, and the error names the file it tried to fetch.
            Assert.Contains("remote_support.exe", p.VartHiba("A szükséges fájl letöltése nem sikerült"))
            ' The main window is enabled again and no download window is left visible.
            p.Varj(Function() p.UI(Function() p.Foablak.Enabled AndAlso Not Application.OpenForms.OfType(Of frm_x_FajlLetoltesFolyamatJelzovel)().Any(Function(x) x.Visible)))
        Finally
            fPost.SetValue(Nothing, oRegi)
        End Try
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_ADM_29_Fejlesztoi_teszt_gomb_a_fejlesztoi_gepeken_kivul_rejtett()
        ' The developer check is false here, so the developer toolbar button must be hidden.
        Assert.False(p.UI(Function() pt.Fejlesztes()))
        Assert.False(p.UI(Function() p.MenuElem("cmd_TesztFejlesztes").Visible))
        p.NincsHiba()
    End Sub

    ''' <summary>
    ''' A böngésző helyett egy xdg-open parancs (Linuxon ez nyitja a webcímeket), amely a kapott címet
    ''' egy fájlba írja; a fájl útvonalával tér vissza (üresen).
    ''' </summary>
    Friend Shared Function Bongeszo() As String
        ' Creates a shell script named xdg-open in a temp folder that appends its first argument
        ' as a line to url.txt. It is made executable, and its folder goes first on PATH so the
        ' program finds it before any other copy.
        Dim cMappa As String = Path.Combine(Path.GetTempPath(), "adm_bongeszo")
        Dim cNaplo As String = Path.Combine(cMappa, "url.txt")
        Directory.CreateDirectory(cMappa)
        File.WriteAllText(Path.Combine(cMappa, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & cNaplo & "'" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(cMappa, "xdg-open")).WaitForExit()
        ' The prefix check stops the folder from being added again on repeated calls; the change
        ' applies to this process and the processes it starts.
        If Not Environment.GetEnvironmentVariable("PATH").StartsWith(cMappa) Then Environment.SetEnvironmentVariable("PATH", cMappa & ":" & Environment.GetEnvironmentVariable("PATH"))
        ' Empties the log, so the line count equals the number of addresses opened since this
        ' call.
        File.WriteAllText(cNaplo, "")
        Return cNaplo
    End Function

    <Fact>
    Public Sub J_ADM_20_25_Sugo_a_kereses_es_a_megrendeles_a_bongeszoben_nyilik()
        Dim cNaplo As String = Bongeszo()
        ' Waits until the log holds exactly n lines and returns the last one; n counts the
        ' addresses opened so far in this test.
        Dim Utolso = Function(n As Integer)
                         p.Varj(Function() File.ReadAllLines(cNaplo).Length = n)
                         Return File.ReadAllLines(cNaplo).Last()
                     End Function
        ' Súgó a főablakhoz: a keresőszó a cím [] közötti része.
        p.Menu("SúgóToolStripMenuItem1")
        ' The first opened address carries the main window's search word.
        Assert.Equal("https://help.example/docs/?search=MOST Asztal", Utolso(1))
        ' Keresés a súgóban az eszköztárról (Enter).
        Dim t = CType(p.MenuElem("txt_fix_KeresesSugoban"), ToolStripTextBox)
        p.UI(Sub()
                 t.Text = "áfa kulcs"
                 ' OnKeyUp is protected, so Enter is delivered through reflection.
                 GetType(ToolStripTextBox).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(t, {New KeyEventArgs(Keys.Enter)})
             End Sub)
        ' The search text arrives percent-encoded as UTF-8, with the space as %20.
        Assert.Equal("https://most.zaldavik.example/docs/?search=%C3%A1fa%20kulcs", Utolso(2))
        ' After the search, the box shows its placeholder text again.
        Assert.Equal("Keresés a súgóban...", p.UI(Function() t.Text))
        ' Megrendelés: bemutató üzemmódban aktiválókód nélkül, egyébként a cég aktiválókódjával.
        p.Menu("MegrendelésFeladásaToolStripMenuItem")
        ' The third opened address is the order page.
        Dim cUrl As String = Utolso(3)
        ' The expected address depends on the demo flag: without demo the activation code is added
        ' as a parameter.
        Assert.Equal(p.UI(Function() If(CBool(pt.lDemo), "https://vendor.example/?q=megrendeles", "https://vendor.example/?q=megrendeles&aktivalokod=" & pt.RegRead_AB("Aktiválókód"))), cUrl)
        p.NincsHiba()
    End Sub

    <Fact>
    Public Sub J_ADM_06_Webaruhaz_kapcsolat_tesztek_ShopRenter_es_egyeb_API()
        Dim f = p.Beallitasok()
        p.UI(Sub() f.TabControl1.SelectedTab = f.TabPage9)
        ' Egyéb webáruház: bekapcsolva adható meg a cím és az API kulcs.
        p.UI(Sub() f.set_sql_chk_WebaruhazEgyeb.Checked = True)
        ' Switched on and then off, so the off handler runs; after that the link and the address
        ' field must be disabled.
        p.UI(Sub() f.set_sql_chk_WebaruhazEgyeb.Checked = False)
        Assert.False(p.UI(Function() f.lnk_WebaruhazEgyebTeszt.Enabled OrElse f.set_sql_txt_WebaruhazEgyeb_URL.Enabled))
        p.UI(Sub() f.set_sql_chk_WebaruhazEgyeb.Checked = True)
        ' Two replies: one containing an attribute list counts as a working connection, any other
        ' text as a failure.
        For Each cValasz In {"{""plant_attributes"":[]}", "nincs ilyen"}
            Using web As New HttpFogado(cValasz)
                p.UI(Sub()
                         ' The trailing slash is trimmed, because the program adds its own path.
                         f.set_sql_txt_WebaruhazEgyeb_URL.Text = web.Url.TrimEnd("/"c)
                         f.set_sql_txt_WebaruhazEgyeb_API.Text = "API-KULCS"
                     End Sub)
                ' Success shows a message box, so that click goes through Indit; failure only sets
                ' an error provider.
                If cValasz.Contains("plant_attributes") Then
                    p.Indit(Sub() MostProgram.Kattint(f.lnk_WebaruhazEgyebTeszt))
                    p.Valasz("A kapcsolat működik.", DialogResult.OK)
                Else
                    p.UI(Sub() MostProgram.Kattint(f.lnk_WebaruhazEgyebTeszt))
                    Assert.Equal("A kapcsolat nem működik.", Hiba(f.ErrorProvider1, f.lnk_WebaruhazEgyebTeszt))
                End If
                ' Both replies answer the same GET, which carries the API key and fixed parameters
                ' in the query.
                Assert.Equal("GET /adatkozles/?api=API-KULCS&getattributes&overview&ver=zaldavik", web.Sor)
            End Using
        Next
        ' The other-shop option is switched off before moving on.
        p.UI(Sub() f.set_sql_chk_WebaruhazEgyeb.Checked = False)
        ' ShopRenter: jelszó nélkül nem indul; a kiszolgáló válaszol.
        p.UI(Sub()
                 f.set_sql_txt_WebaruhazShopRenter_Felhasznalonev.Text = "srfelh"
                 f.set_sql_txt_WebaruhazShopRenter_Jelszo.Text = ""
             End Sub)
        p.UI(Sub() MostProgram.Kattint(f.lnk_ShopRenterTeszt))
        ' The test without a password is flagged as required.
        Assert.Equal("Kötelező adat hiányzik.", Hiba(f.ErrorProvider1, f.set_sql_txt_WebaruhazShopRenter_Jelszo))
        Using web As New HttpFogado("{""items"":[]}")
            p.UI(Sub()
                     f.set_sql_txt_WebaruhazShopRenter_Jelszo.Text = "srjelszo"
                     f.set_sql_txt_WebaruhazShopRenter_ApiUrl.Text = web.Url & "api"
                 End Sub)
            p.Indit(Sub() MostProgram.Kattint(f.lnk_ShopRenterTeszt))
            p.Valasz("A ShopRenter bejelentkezési adatok rendben vannak.", DialogResult.OK)
            ' The check asks for the tax rates below the configured API path.
            Assert.Equal("GET /api/taxRates", web.Sor)
        End Using
        ' Cancel leaves all these webshop values unsaved.
        p.UI(Sub() f.cmd_Megsem.PerformClick())
        p.NincsHiba()
    End Sub

End Class

''' <summary>
''' Helyi SMTP fogadó a teszthez: minden kapcsolatot kiszolgál (EHLO, MAIL, RCPT, DATA, QUIT), a
''' kapott parancsokat, a leveleket sorban és az utolsó üzenetet megőrzi.
''' </summary>
Public Class SmtpFogado
    Inherits TcpFogado

    ''' <summary>
    ''' Command lines from every connection. Each connection runs on its own thread, so additions
    ''' are made under SyncLock.
    ''' </summary>
    Public ReadOnly Parancsok As New List(Of String)
    ''' <summary>
    ''' Every received message body, in order of arrival.
    ''' </summary>
    Public ReadOnly Levelek As New List(Of String)
    ''' <summary>
    ''' The most recent message body; empty until DATA has been received.
    ''' </summary>
    Public Uzenet As String = ""

    ''' <summary>A levél szövege (MIME dekódolva).</summary>
    Public ReadOnly Property Szoveg As String
        Get
            ' Parses the last message as UTF-8 MIME with MimeKit and returns its plain text body,
            ' or the HTML body when there is no plain text.
            Dim m = MimeKit.MimeMessage.Load(New IO.MemoryStream(Text.Encoding.UTF8.GetBytes(Uzenet)))
            Return If(m.TextBody, m.HtmlBody)
        End Get
    End Property

    ''' <summary>
    ''' Serves one client connection with fixed replies until QUIT or until the client closes the
    ''' connection.
    ''' </summary>
    Protected Overrides Sub Kiszolgal(c As Net.Sockets.TcpClient)
        Try
            ' The writer flushes after each line and ends lines with CRLF as SMTP requires; Using
            ' disposes client, stream, reader and writer.
            Using k = c, s = k.GetStream(), r As New StreamReader(s), w As New StreamWriter(s) With {.AutoFlush = True, .NewLine = vbCrLf}
                w.WriteLine("220 teszt")
                Do
                    Dim sor As String = r.ReadLine()
                    ' ReadLine returns Nothing once the client closes the connection, which ends
                    ' the loop.
                    If sor Is Nothing Then Exit Do
                    SyncLock Parancsok
                        Parancsok.Add(sor)
                    End SyncLock
                    ' The upper-cased first word chooses the reply: greetings get 250, DATA
                    ' collects a body, QUIT ends the session, anything else gets 250.
                    Select Case sor.Split(" "c)(0).ToUpperInvariant()
                        Case "EHLO", "HELO" : w.WriteLine("250 teszt")
                        Case "DATA"
                            w.WriteLine("354 kezdje")
                            Dim sb As New Text.StringBuilder
                            Do
                                Dim d As String = r.ReadLine()
                                ' Body lines are collected until a line holding only a dot, or
                                ' until the stream ends.
                                If d Is Nothing OrElse d = "." Then Exit Do
                                sb.AppendLine(d)
                            Loop
                            SyncLock Levelek
                                Levelek.Add(sb.ToString())
                                ' The last message is set under the same lock as the list, so both
                                ' change together.
                                Uzenet = sb.ToString()
                            End SyncLock
                            w.WriteLine("250 rendben")
                        Case "QUIT"
                            w.WriteLine("221 viszlat")
                            Exit Do
                        Case Else : w.WriteLine("250 rendben")
                    End Select
                Loop
            End Using
        Catch
        End Try
    End Sub
End Class

''' <summary>
''' Helyi HTTP fogadó a teszthez: egy kérést szolgál ki, megőrzi a kérés sorát (metódus, útvonal) és
''' törzsét, és a megadott szöveggel válaszol.
''' </summary>
Public Class HttpFogado
    Implements IDisposable

    ''' <summary>
    ''' Port 0 lets the system choose a free loopback port; Url reads the real port back.
    ''' </summary>
    Private ReadOnly l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
    ''' <summary>
    ''' Sor and Keres stay Nothing until a request has been answered, which a test can use to prove
    ''' that nothing was sent.
    ''' </summary>
    Public Sor As String
    Public Keres As String

    Public Sub New(cValasz As String)
        l.Start()
        ' A background thread accepts exactly one connection, so each instance answers one
        ' request.
        Call New Threading.Thread(Sub() Fogad(cValasz)) With {.IsBackground = True}.Start()
    End Sub

    Public ReadOnly Property Url As String
        Get
            Return "http://127.0.0.1:" & CType(l.LocalEndpoint, Net.IPEndPoint).Port & "/"
        End Get
    End Property

    Private Sub Fogad(cValasz As String)
        ' Any failure, including the accept being cut off by Dispose, ends the thread without an
        ' exception.
        Try
            Using c = l.AcceptTcpClient(), s = c.GetStream(), r As New StreamReader(s, Text.Encoding.UTF8)
                ' The request line, for example "POST /path HTTP/1.1"; headers follow until an
                ' empty line.
                Dim cSor As String = r.ReadLine()
                Dim nHossz As Integer = 0
                Do
                    Dim h As String = r.ReadLine()
                    If String.IsNullOrEmpty(h) Then Exit Do
                    ' "Content-Length:" is 15 characters long, so the rest of the line is the
                    ' length: " 42" is trimmed to 42.
                    If h.StartsWith("Content-Length:", StringComparison.OrdinalIgnoreCase) Then nHossz = CInt(h.Substring(15).Trim())
                Loop
                ' A buffer of nHossz characters; with no body it is empty and the loop below does
                ' not run.
                Dim a(nHossz - 1) As Char
                Dim n As Integer = 0
                ' Reads until the announced length is reached or the stream ends.
                While n < nHossz
                    Dim k As Integer = r.Read(a, n, nHossz - n)
                    If k <= 0 Then Exit While
                    n += k
                End While
                Dim b = Text.Encoding.UTF8.GetBytes(cValasz)
                ' ASCII headers with the byte length of the UTF-8 reply, and Connection: close so
                ' the client does not wait for more.
                Dim f = Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Length: " & b.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                s.Write(f, 0, f.Length)
                s.Write(b, 0, b.Length)
                ' Keeps the first two words of the request line, for example "GET /eszamla?WSDL".
                Sor = String.Join(" ", cSor.Split(" "c).Take(2))
                Keres = New String(a, 0, n)
            End Using
        Catch
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stopping the listener makes a pending accept fail, and the thread then ends through its
        ' Catch.
        l.Stop()
    End Sub
End Class

''' <summary>
''' Helyi HTTP kiszolgáló (a webáruház vagy az SMS szolgáltató helyett): minden kérésre a kérésből
''' számolt választ adja hosszal, és a kapcsolatot nyitva hagyja, ahogy a valódi kiszolgálók. A kérések
''' lekérdezés részét sorban őrzi.
''' </summary>
Public Class HttpValaszolo
    Implements IDisposable

    Private ReadOnly l As New Net.HttpListener
    ''' <summary>
    ''' A random port from 50001 to 59999, since Next excludes its upper bound; nothing checks that
    ''' the port is free.
    ''' </summary>
    Private ReadOnly nPort As Integer = New Random().Next(50001, 60000)
    ''' <summary>
    ''' The query part of each request, in arrival order, safe to read from the test thread.
    ''' </summary>
    Public ReadOnly Keresek As New Concurrent.ConcurrentQueue(Of String)

    ''' <summary>
    ''' Valasz computes the reply text from each request.
    ''' </summary>
    Public Sub New(Valasz As Func(Of Net.HttpListenerRequest, String))
        ' The prefix is added before Start, because the listener only serves registered prefixes.
        l.Prefixes.Add(Url)
        l.Start()
        Call New Threading.Thread(Sub()
                                      Try
                                          Do
                                              ' Answers requests one after another until Close
                                              ' makes GetContext throw, which the Catch ends
                                              ' quietly.
                                              Dim c = l.GetContext()
                                              Keresek.Enqueue(c.Request.Url.Query)
                                              Dim v = Text.Encoding.UTF8.GetBytes(Valasz(c.Request))
                                              ' Sets the content length and closes only the
                                              ' response, which matches the summary's note that
                                              ' the connection stays usable.
                                              c.Response.ContentLength64 = v.Length
                                              c.Response.OutputStream.Write(v, 0, v.Length)
                                              c.Response.Close()
                                          Loop
                                      Catch
                                      End Try
                                  End Sub) With {.IsBackground = True}.Start()
    End Sub

    Public ReadOnly Property Url As String
        Get
            Return "http://127.0.0.1:" & nPort & "/"
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing the listener ends the serving loop.
        l.Close()
    End Sub
End Class

''' <summary>
''' Helyi TCP fogadó a tesztekhez: a loopback egy szabad portján figyel, minden kapcsolatot külön szálon
''' a leszármazott Kiszolgal eljárása szolgál ki.
''' </summary>
Public MustInherit Class TcpFogado
    Implements IDisposable

    ''' <summary>
    ''' Port 0 lets the system choose a free loopback port, which Port reports.
    ''' </summary>
    Private ReadOnly l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)

    Protected Sub New()
        l.Start()
        ' The accept loop runs on a background thread, and every accepted client gets its own
        ' background thread in Kiszolgal.
        Call New Threading.Thread(Sub()
                                      Try
                                          Do
                                              Dim c = l.AcceptTcpClient()
                                              Call New Threading.Thread(Sub() Kiszolgal(c)) With {.IsBackground = True}.Start()
                                          Loop
                                      Catch
                                      End Try
                                  End Sub) With {.IsBackground = True}.Start()
    End Sub

    Public ReadOnly Property Port As Integer
        Get
            Return CType(l.LocalEndpoint, Net.IPEndPoint).Port
        End Get
    End Property

    ''' <summary>
    ''' Serves one accepted client; the implementations here dispose it themselves with Using.
    ''' </summary>
    Protected MustOverride Sub Kiszolgal(c As Net.Sockets.TcpClient)

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        ' Stopping the listener makes the pending accept throw, and the loop ends through its
        ' Catch.
        l.Stop()
    End Sub
End Class

''' <summary>
''' Helyi FTP fogadó a teszthez (passzív mód): bejelentkezés, STOR és DELE; a parancsokat és a
''' feltöltött fájlok szövegét megőrzi. Minden kapcsolatot külön szálon szolgál ki.
''' </summary>
Public Class FtpFogado
    Inherits TcpFogado

    ''' <summary>
    ''' Command lines from all connections; the same lock also guards Tartalom.
    ''' </summary>
    Public ReadOnly Parancsok As New List(Of String)
    ''' <summary>
    ''' Text of all uploads joined in order.
    ''' </summary>
    Public Tartalom As String = ""

    Protected Overrides Sub Kiszolgal(c As Net.Sockets.TcpClient)
        ' The passive data listener is created by PASV and used by the next STOR, so a STOR must
        ' follow a PASV on the same connection.
        Dim adat As Net.Sockets.TcpListener = Nothing
        Try
            Using k = c, s = k.GetStream(), r As New StreamReader(s), w As New StreamWriter(s) With {.AutoFlush = True, .NewLine = vbCrLf}
                w.WriteLine("220 teszt")
                Do
                    Dim sor As String = r.ReadLine()
                    If sor Is Nothing Then Exit Do
                    SyncLock Parancsok
                        Parancsok.Add(sor)
                    End SyncLock
                    Dim cArg As String = If(sor.Contains(" "), sor.Substring(sor.IndexOf(" "c) + 1), "")
                    Select Case sor.Split(" "c)(0).ToUpperInvariant()
                        Case "USER" : w.WriteLine("331 jelszo")
                        Case "PASS" : w.WriteLine("230 belepve")
                        Case "PWD" : w.WriteLine("257 ""/""")
                        Case "CWD", "TYPE", "OPTS" : w.WriteLine("200 rendben")
                        Case "PASV"
                            adat = New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
                            adat.Start()
                            Dim n As Integer = CType(adat.LocalEndpoint, Net.IPEndPoint).Port
                            ' The port is sent as two bytes: 50000 gives 195 and 80, because
                            ' 195*256+80 = 50000.
                            w.WriteLine("227 Entering Passive Mode (127,0,0,1," & (n \ 256) & "," & (n Mod 256) & ")")
                        Case "STOR"
                            w.WriteLine("150 kuldje")
                            ' Accepts one data connection and reads it to the end, which the
                            ' client marks by closing it.
                            Using d = adat.AcceptTcpClient(), ds = d.GetStream(), dr As New StreamReader(ds)
                                Dim cSzoveg As String = dr.ReadToEnd()
                                SyncLock Parancsok
                                    Tartalom &= cSzoveg
                                End SyncLock
                            End Using
                            ' The data listener is stopped after each upload, so every STOR needs
                            ' a new PASV.
                            adat.Stop()
                            w.WriteLine("226 kesz")
                        Case "DELE" : w.WriteLine("250 torolve")
                        Case "QUIT"
                            w.WriteLine("221 viszlat")
                            Exit Do
                        ' Commands not handled here get 502.
                        Case Else : w.WriteLine("502 nincs")
                    End Select
                Loop
            End Using
        Catch
        End Try
    End Sub

End Class
