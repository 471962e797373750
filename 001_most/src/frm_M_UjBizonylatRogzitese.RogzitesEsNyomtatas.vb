' Handles the print button on the document entry form, either saving changes to an existing
' document or running a long chain of checks before a new one is recorded, printed and sent. Each
' check that fails jumps to the hiba label at the end, which re-enables the button and returns
' without recording. Once the checks pass, the field f is filled in as the record-and-print dialog
' and shown modally. Only if that dialog returns OK do the follow-up steps run: reservation
' clean-up, web-order reply, online invoice status query and the completion form. The document's
' lines are read back from the database by the header id nPt_m_bizonylat_fej_id at every step.
Imports System.IO
Imports Devart.Data.PostgreSql
Imports System.Web.Services.Description
Imports System.Text.RegularExpressions
Imports System.Text

Partial Public Class frm_M_UjBizonylatRogzitese
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Click handler that records and prints the document. In modify mode it saves and exits early;
    ''' otherwise it validates and then opens the record-and-print dialog.
    ''' </summary>
    Private Sub cmd_BizonylatNyomtatása_Click(sender As Object, e As EventArgs) Handles cmd_BizonylatNyomtatása.Click
        ' When the issue date picker is locked, the issue date is refreshed to the current moment
        ' so the recorded date matches the time of recording.
        If Not dtp_Kelt.Enabled Then dtp_Kelt.Value = Now
        ' Modify mode skips every validation below: it rewrites the header and shipping address,
        ' offers one print of the saved header id, and closes the form whatever the answer is.
        If lModositasMod Then
            'Változások rögzítése.
            FejlecLetrehozasaVagyModositasa()
            SzallitasiCimKiirasa()
            If pt_MsgBox.MsgBox("Változások rögzítve, bizonylat nyomtatása?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then bizonylat_nyomtatas.EgyBizonylatNyomtatasa(nPt_m_bizonylat_fej_id)
            Me.Close()
            Exit Sub
        End If
        'Új bizonylat rögzítése
        If Not pt.lDemo Then
            ' Outside demo mode a failing technical user check leaves the handler directly,
            ' without passing through hiba, so the button state is left as it is.
            If Not pt_nav.NavTechnikaiFelhasznaloBeallitva() Then Exit Sub
        End If
        ' Called with True here; the other calls in this handler pass only Me, including the one
        ' at hiba.
        pt.Dolgozom(Me, True)
        ' No customer selected: the handler aborts without a message.
        If cmb_Ugyfel.NincsKivalasztva Then GoTo hiba
        ' The country is taken from the first row of the loaded customer table; only non-domestic
        ' customers get the FAD exemption check.
        If Not pt.MagyarOrszag(dtPt_t_ugyfel.Rows(0)("Számlázási ország")) Then
            'EU-s vagy külföldi partnerre készül a bizonylat, ellenőrizni kell hogy nem szerepel-e rajta ugyanakkor FAD áfa kód, amelyet csak belföldi parner részére lehet használni.
            Dim dtm_FadAfakodEllenorzes As DataTable = pt.SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_v_m_bizonylat_tetel WHERE pt_v_m_bizonylat_tetel.[pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " AND [NAV OSZ30 ÁFA mentesség oka érték]='FAD' ")
            ' The query returns a single COUNT row; any value above zero blocks the document, and
            ' the count is quoted in the message.
            If pt.Sval(dtm_FadAfakodEllenorzes.Rows(0)(0)) > 0 Then
                pt_MsgBox.MsgBox("A bizonylaton szerepel " & dtm_FadAfakodEllenorzes.Rows(0)(0) & " tétel amelynek NAV áfa kódja FAD. Ezzel az ÁFA kóddal viszont csak belföldi parner részére készülhet bizonylat.", MsgBoxStyle.Exclamation, Me.Text)
                GoTo hiba
            End If
        End If
        ' The If(...) operator returns the bizonylattipus comparison only when the user flag is
        ' set, and False otherwise. So the source check runs only for delivery notes issued by
        ' users restricted to invoiced items.
        If If(pt.BVal(pt.dtPt_v_t_felhasznalo.Rows(0)("Csak számlázott tételekről készíthet szállítólevelet")), dtPt_t_bizonylat_tombok.Rows(0)("pt_x_bizonylattipus_id") = pt.Biztip.Szallito, False) Then
            'Eladási számla és szállító level készítése egy formon történik. Amenniben a be van állítva, hogy csak számlázott tételekről
            'készíthető szállítólevél, akkor ellenőrizni kell, hogy az eladási forrás bizonylat készleten szerepel-e? Amennyiben valamelyik tétel nem készletről lett kiadva, akkor a bizonylatot nem lehet rögzíteni.
            Dim dtm_handler As DataTable
            ' Self-join: each line is matched with its source line through [Forrás
            ' pt_m_bizonylat_tetel_id], so the source line's document type and warehouse arrive in
            ' the same row. A line with no source gets NULL source columns from the LEFT JOIN.
            dtm_handler = pt.SQL.Sql2DataTable("SELECT pt_v_m_bizonylat_tetel.[Forrás pt_m_bizonylat_tetel_id], pt_v_m_bizonylat_tetel.[Tétel megnevezés],forras.[pt_x_bizonylattipus_id] AS [Forrás pt_x_bizonylattipus_id],forras.[Forrás pt_t_raktarak_id] FROM pt_v_m_bizonylat_tetel LEFT JOIN pt_v_m_bizonylat_tetel AS forras ON forras.[id]=pt_v_m_bizonylat_tetel.[Forrás pt_m_bizonylat_tetel_id] WHERE pt_v_m_bizonylat_tetel.[pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id)
            Dim cTetel As String = ""
            Dim cUzenet As String = ""
            ' The loop stops at the first failing line, and the three tests run in order: missing
            ' source id, then source type other than 3, then zero source warehouse. Only that
            ' first line's name and reason are reported.
            For i As Integer = 0 To dtm_handler.Rows.Count - 1
                If dtm_handler.Rows(i)("Forrás pt_m_bizonylat_tetel_id") = 0 Then
                    cTetel = dtm_handler.Rows(i)("Tétel megnevezés")
                    cUzenet = "A tételhez nem tartozik forrás bizonylat."
                    Exit For
                End If
                ' Sval turns the NULL from the outer join into a number before comparing, so a
                ' source line that is not found also fails this test.
                If pt.Sval(dtm_handler.Rows(i)("Forrás pt_x_bizonylattipus_id")) <> 3 Then
                    cTetel = dtm_handler.Rows(i)("Tétel megnevezés")
                    cUzenet = "A tétel forrásbizonylata nem számla."
                    Exit For
                End If
                If pt.Sval(dtm_handler.Rows(i)("Forrás pt_t_raktarak_id")) = 0 Then
                    cTetel = dtm_handler.Rows(i)("Tétel megnevezés")
                    cUzenet = "A forrás számlán a tétel nem készletről lett kiadva."
                    Exit For
                End If
            Next
            ' A non-empty cTetel is the signal that the loop found a failing line.
            If cTetel <> "" Then
                pt_MsgBox.MsgBox("A bizonylat tartalmaz olyan tételt amelyről korábban nem készült számla készletmozgással. Például: '" & cTetel & "'. " & vbNewLine & cUzenet & vbNewLine & vbNewLine & "A bizonylat nem rögzíthető!", MsgBoxStyle.Exclamation, Me.Text)
                GoTo hiba
            End If
        End If
        ' For final invoices the net total of all lines is summed and rounded to the number of
        ' decimals of the currency whose code is the first three characters of the currency combo.
        ' A total that is still below zero after rounding blocks recording.
        If cmb_ElolegVagyVegszamla.SelectedValue = pt.ElolegVagyVegszamla.VegSzamla Then
            Dim dtm_VegszamlaEllenorzes As DataTable = pt.SQL.Sql2DataTable("SELECT SUM([Tétel nettó érték]) FROM pt_v_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id)
            ' Rounding first means tiny negative rounding residues, for example -0.004 with two
            ' decimals, become 0 and do not block.
            If Math.Round(dtm_VegszamlaEllenorzes.Rows(0)(0), pt.PenznemTizedesekSzama(pt.SLeft(cmb_Penznem.Text, 3))) < 0 Then
                pt_MsgBox.MsgBox("Végszámla öszege nem lehet negatív! A különbözetet egy további előleg számlában kell rendezni, majd a kettőt egyben végszámlázni. A végszámla így nem rögzíthető!", MsgBoxStyle.Exclamation, Me.Text)
                GoTo hiba
            End If
        End If
        ' The stock-only rule is skipped when the advance/final selection value is 2. For other
        ' values it applies only to invoices in a pad flagged "items only from stock".
        If cmb_ElolegVagyVegszamla.SelectedValue <> 2 Then
            If If(pt.BVal(dtPt_t_bizonylat_tombok.Rows(0)("Tételek csak készletről")), dtPt_t_bizonylat_tombok.Rows(0)("pt_x_bizonylattipus_id") = pt.Biztip.Szamla, False) Then
                'Eladási számlát csak készletről lehet kiadni.
                Dim dtm_ellenorzes As DataTable = pt.SQL.Sql2DataTable("SELECT [Tétel megnevezés] FROM pt_v_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " AND [Forrás pt_t_raktarak_id]=0 AND [Szolgáltatás]=FALSE ")
                ' The query already excludes services, so any returned row is a goods line with no
                ' source warehouse; the first row's name is shown as an example.
                If dtm_ellenorzes.Rows.Count > 0 Then
                    Dim cS As String = ""
                    cS &= "A bizonylaton szerepel " & dtm_ellenorzes.Rows.Count & " olyan tételsor amely nem készletről került kiadásra, annak ellenére, hogy ebbe a tömbe csak készlet kiadással lehet dolgozni." & vbNewLine
                    cS &= "Például: " & dtm_ellenorzes.Rows(0)("Tétel megnevezés")
                    pt_MsgBox.MsgBox(cS, MsgBoxStyle.Exclamation, pt.R(cmd_BizonylatNyomtatása.Text))
                    GoTo hiba
                End If
            End If
        End If
        ' nTulOlcsoTetelDb holds the number of lines priced below margin; it blocks only when the
        ' "cannot sell below margin" setting is on.
        If nTulOlcsoTetelDb > 0 AndAlso pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_ArresAlattNemErtekesithet")) Then
            pt_MsgBox.MsgBox("A bizonylat nem rögzíthető mert " & nTulOlcsoTetelDb & " árrés alatti tétel szerepel rajta.", MsgBoxStyle.Exclamation, Me.Text)
            GoTo hiba
        End If
        ' The data-erasure checks apply only to invoices and delivery notes and only while the
        ' erasure-code button is enabled. VB And and Or evaluate both sides here.
        If cmd_AdattorloKodok.Enabled And
            (dtPt_t_bizonylat_tombok.Rows(0)("pt_x_bizonylattipus_id") = pt.Biztip.Szamla Or dtPt_t_bizonylat_tombok.Rows(0)("pt_x_bizonylattipus_id") = pt.Biztip.Szallito) Then
            'Tartós adathordozó ellenőrzés: Ha egy tétel tartós adathordozó és van adattörlő modul, akkor ellenőrizni kell,
            'hogy megadtak-e hozzá adattörlő kódot
            Dim dtm_Ellenoriz As DataTable
            ' The first pass finds lines that require erasure codes but have an empty code field;
            ' the second pass compares code counts with quantities.
            dtm_Ellenoriz = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " AND [Adattörlő kód használata]=TRUE AND [Adattörlő kódok]=''")
            If dtm_Ellenoriz.Rows.Count > 0 Then
                pt_MsgBox.MsgBox("A bizonylaton szerepel " & dtm_Ellenoriz.Rows.Count & " olyan tétel (pl.: " & dtm_Ellenoriz.Rows(0)("Tétel megnevezés") & ") amely tartós adathordozónak van jelölve, de nincs megadva hozzá adattörlő kód.", MsgBoxStyle.Exclamation, Me.Text)
                GoTo hiba
            End If
            'Az adattörlő kódok számának egyeznie kell a tétel mennyiségével.
            dtm_Ellenoriz = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " AND [Adattörlő kód használata]=TRUE ")
            For i As Integer = 0 To dtm_Ellenoriz.Rows.Count - 1
                Dim adattörlő_kódok() As String
                ' The codes are stored one per line. For example, "A" and "B" separated by a
                ' newline split into 2 codes, so a quantity of 3 is rejected. Empty fields were
                ' already rejected above, so each row here has at least one code.
                adattörlő_kódok = Split(dtm_Ellenoriz.Rows(i)("Adattörlő kódok"), vbNewLine)
                If adattörlő_kódok.Length <> dtm_Ellenoriz.Rows(i)("Mennyiség") Then
                    pt_MsgBox.MsgBox("A tétel mennyisége és a megadott adattörlő kódok száma nem azonos: " & dtm_Ellenoriz.Rows(i)("Tétel megnevezés"), MsgBoxStyle.Exclamation, Me.Text)
                    GoTo hiba
                End If
            Next
        End If
        '------------
        HaMasbefejezteEztBizonylatotAkkorZarjaBeFormot()
        If Me.IsDisposed Then Exit Sub
        ' The button is disabled and DoEvents lets the UI repaint before the slower steps, which
        ' stops a second click from starting a second run.
        cmd_BizonylatNyomtatása.Enabled = False
        Application.DoEvents()
        'NAV ZÁRADÉK
        NAV_ZaradekRogzitese()
        ' Szállítási cím kiírása.
        SzallitasiCimKiirasa()
        'Fel kell készíteni az rögzít és nyomtat formot
        f = New frm_M_UjBizonylatRogzitese_RogzitEsNyomtat
        f.Text = pt.R(ToolTip1.GetToolTip(cmd_BizonylatNyomtatása))
        f.nBiztip = dtPt_x_bizonylattipus.Rows(0)("id")
        f.dtPt_t_bizonylat_tombok = dtPt_t_bizonylat_tombok
        '-----------
        ErrorProvider1.Clear()
        If Not Kotelezokrendben(True) Then GoTo hiba 'Ha valami kitöltetlen akkor ezt a beállítások fülre kell ugrasztani manuálisan, mert a tab order miatt be nem lép a control a utolsó validated eseményében, így nem is lehet ezt ellenőrizni és leállítani a bizonylat folytatását.

        'ONLINE SZÁMLA MÓDSZERTAN SZERINTI ÜGYFÉL ÁLLAPOT LEKÉRDEZÉS: ADÓSZÁM ELLENŐRZÉS
        If Not pt.lDemo And pt.SzamlakibocstoNavOnlineSzamlaAlanya Then
            ' Online tax number check, only outside demo mode when the issuer is subject to online
            ' invoicing. cUzenet and the two flags start empty/False and are read afterwards as
            ' the outcome.
            cmb_Ugyfel.ErrorProvider1.Clear()
            Dim cUzenet = ""
            Dim lAdoszamKitoltoteMegfelel As Boolean = False
            Dim lTranzakcioBefejezve As Boolean = False
            Dim lUgyfelAtvitelEngedelyezett = pt.UgyfelnevEsAdoszamKomplexEllenorzese(pt.Strim(dtPt_t_ugyfel.Rows(0)("Számlázási ország")), dtPt_t_ugyfel.Rows(0)("Számlázási név"), pt.Strim(dtPt_t_ugyfel.Rows(0)("Adószám")), cUzenet, lAdoszamKitoltoteMegfelel, lTranzakcioBefejezve, pt.BVal(pt.RegRead_AB("OnlineNav2018_AdoszaobvoZozesKikapcsolva", 0)))
            ' A transaction that did not complete, for a customer with a tax number and with a
            ' message, aborts unless the "work even on error" setting is on. With that setting on,
            ' the code falls through to the checks below.
            If Not lTranzakcioBefejezve And pt.Strim(dtPt_t_ugyfel.Rows(0)("Adószám")) <> "" And cUzenet <> "" Then
                'Ha hiba jött és kihagyható az ellenőrzés és az üzemmód engedi ezt, akkor csak figyelmeztetünk
                If Not pt.BVal(pt.RegRead_AB("OnlineNav2018_HibaEsetenIsMukodjon", 0)) Then
                    pt_MsgBox.MsgBox(cUzenet, MsgBoxStyle.Exclamation, Me.Text)
                    GoTo hiba
                End If
            End If
            ' Three outcomes: valid format but not allowed asks the user to override; valid and
            ' allowed continues; anything else marks the customer selector with the message and
            ' aborts.
            If lAdoszamKitoltoteMegfelel And Not lUgyfelAtvitelEngedelyezett Then
                If pt_MsgBox.MsgBox(cUzenet & vbNewLine & "Ennek ellenére, biztosan rögzíti így a bizonylatot?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "NAV ADÓSZÁM HIBA") = MsgBoxResult.No Then GoTo hiba
            ElseIf lAdoszamKitoltoteMegfelel And lUgyfelAtvitelEngedelyezett Then
                'Ok. Mehet a bizonylat tovább
            Else
                pt.SetError(cmb_Ugyfel.lbl_Kivalaszt, cmb_Ugyfel.ErrorProvider1, cUzenet)
                GoTo hiba
            End If
        End If
        '------------------------
        'Figyelmeztetés, amennyiben egy KT-s bizonylat kelt- és teljesítési dátumának hónapja eltér. ÁFA előírás szerint ez nem lehet.
        If dtPt_t_bizonylat_tombok.Rows(0)("pt_x_bizonylattipus_id") <> pt.Biztip.Arajanlat And dtPt_t_bizonylat_tombok.Rows(0)("Figyelmeztetés kelt és teljesítés eltérő hónap esetén") = True Then
            If dtp_Kelt.Value.Month <> dtp_TeljesitesDatuma.Value.Month Then
                'A kelt és teljesítési dátum hónapja eltér. Figyelmeztetés.
                If pt_MsgBox.MsgBox("A kelt és teljesítés dátuma nem azonos hónap. Biztosan rögzíti a bizonylatot?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then
                    pt.SetError(lbl_TeljesitesDatuma, ErrorProvider1, "Eltérő teljesítés és kelt hónap")
                    GoTo hiba
                End If
            End If
        End If

        '------------
        'Raklapos és csomagok száma ellenőrzés. Ezeket az adatokat elláttos és eladási bizonylatnak is tartalmazni kell. Továbbá a raklapos/csomagok száma bizonylattípus függő, ezért egyszerre csak az egyiknek a megadását engedélyezem.
        If dtPt_t_bizonylat_tombok.Rows(0)("Csomagolási jellemzők megadása szükséges") Then
            ' A packages count of -1 means "not given", and an indeterminate pallet checkbox means
            ' "not set"; both are rejected when the pad requires packaging data.
            If nud_CsomagokSzama.Value = -1 Then : pt.SetError(nud_CsomagokSzama, ErrorProvider1, pt_dic.x("Csomagok száma nincs megadva.")) : GoTo hiba : End If
            If chk_Raklapos.CheckState = CheckState.Indeterminate Then : pt.SetError(chk_Raklapos, ErrorProvider1, pt_dic.x("Raklapos jellemző nincs beállítva.")) : GoTo hiba : End If
        End If

        ' This warning runs regardless of the pad setting: palletised or with packages, but with
        ' no line flagged as intermediated service, the user must confirm to go on.
        If chk_Raklapos.CheckState = CheckState.Checked Or nud_CsomagokSzama.Value > 0 Then
            'Amennyiben a bizonylat raklapos vagy a csomagok száma nagyobb mint nulla, és NINCS EGYETLEN tétele sem amely nem tartalmazza a közvetített szolgáltatást, akkor figyelmeztetni kell, és a felhasználó döntésétől függően lehet folytatni a rögzítést.
            Dim dtKozvetitettSzolgaltatasDb As DataTable
            dtKozvetitettSzolgaltatasDb = pt.SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & pt.Sval(nPt_m_bizonylat_fej_id) & " AND [Közvetített szolgáltatás]=TRUE")
            If pt.Sval(dtKozvetitettSzolgaltatasDb.Rows(0)(0)) = 0 Then
                If pt_MsgBox.MsgBox(pt_dic.x("A bizonylat raklapos és/vagy a csomagok száma nagyobb mint nulla, viszont nem tartalmaz közvetített szolgáltatást!") & vbNewLine & pt_dic.x("Biztosan folytatja?"), MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then GoTo hiba
            End If
        End If
        'Réfférencia és kedvezményezett kötelező megadásának ellenőrzése
        If Not NavZaradekOnellenorzeseOk() Then GoTo hiba
        ' The custom fields control validates its own required fields; on failure the handler
        ' aborts without adding a message of its own.
        If Not Usr_EgyediMezok1.KotelezokRendben() Then GoTo hiba
        ' In register mode the serial number is typed by hand, so a number that already exists
        ' aborts recording.
        If pt.BVal(dtPt_t_bizonylat_tombok.Rows(0)("Bizonylatnyilvántartó üzemmód")) Then
            'Kézi bizonylatszám rögzítés. Itt szoktam ellenőrizni, hogy nincs-e már ilyen sorszamma eladási bizonylat.
            If LetezoKeziBizonylatSorszam() Then GoTo hiba
        End If
        ' For invoices not in register mode, printing is forced on in the dialog and the checkbox
        ' is locked.
        If dtPt_x_bizonylattipus.Rows(0)("id") = pt.Biztip.Szamla And Not dtPt_t_bizonylat_tombok.Rows(0)("Bizonylatnyilvántartó üzemmód") Then
            f.chk_Nyomtassa.Enabled = False
            f.chk_Nyomtassa.CheckState = CheckState.Checked
        End If
        'CSATOLT FÁJLOK ELLENŐRZÉSE
        If chk_CsatoltDokumentumokKuldeseEszamlaba.CheckState = CheckState.Checked And lst_CsatoltFajlok.Items.Count > 0 Then
            ' The sizes of all attached files are summed in bytes. For example, 6 MB + 5 MB =
            ' 11,534,336 bytes, and 11,534,336/1024/1024 = 11 > 10, so the attachments are
            ' rejected.
            Dim nFileMeret As Long = 0
            For i As Integer = 0 To lst_CsatoltFajlok.Items.Count - 1
                Dim Fi As New FileInfo(lst_CsatoltFajlok.Items(i))
                nFileMeret += Fi.Length
            Next
            If nFileMeret / 1024 / 1024 > 10 Then
                pt.SetError(chk_CsatoltDokumentumokKuldeseEszamlaba, ErrorProvider1, pt_dic.x("A csatolt fájlok összmérete nem lehet több 10 MB-nál."))
                GoTo hiba
            End If
        End If
        'ADOTT ÉRTÉK MENTÉSE AZ AKTUÁLIS WINDOWS FELHASZNÁLÓ ADOTT BELÉPÉSÉNHEK AZ ADATAIRA
        pt.EgyBeallitasMenteseVezerloAlapjan(chk_DokumentumokIktatsaDokumentumkezelobe, 0)
        pt.EgyBeallitasMenteseVezerloAlapjan(chk_CsatoltDokumentumokKuldeseEszamlaba, 0)

        MindenTetelNyelvenekBeallitasa_UJRA()
        UgyfelEgyenlegeKiirFejbe()
        ' Reset here and set to True below only when at least one goods line comes from a
        ' warehouse.
        lKellkeszletetModositani = False
        ' Stock checks run only when module 40 is present and, when serial numbers are mandatory,
        ' only after the serial number data passes.
        If pt.VanIlyenModul(40) Then
            If cmd_GyariSzamokMegadasa.Enabled Then
                'Ha kötelező a gyári szám megadása és nem rendben van egy sor akkor kilép.
                If Not GyariSzamAdatokRendben(0) Then GoTo hiba
            End If
            'RAKTÁRKÉSZLET ELLENŐRZÉS ELÉSÉG
            Dim nMennyibolNincsKeszlet As Double = 0
            ' Lines are grouped per item and source warehouse, so the same item on several lines
            ' is checked once against its summed quantity. Services and lines with no source
            ' warehouse are excluded.
            Dim dtm_KeszletEllenorzes As DataTable = pt.SQL.Sql2DataTable("SELECT SUM([Mennyiség]) AS [Mennyiség],[Tétel megnevezés],[Mértékegység],[pt_t_tetel_id],[Forrás pt_t_raktarak_id] FROM pt_m_bizonylat_tetel LEFT JOIN pt_t_tetel ON pt_t_tetel.[id]=pt_m_bizonylat_tetel.[pt_t_tetel_id] WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " AND [Forrás pt_t_raktarak_id]>0 AND pt_t_tetel.[Szolgáltatás]=FALSE GROUP BY [Tétel megnevezés],[Mértékegység],[pt_t_tetel_id],[Forrás pt_t_raktarak_id]")
            For i As Integer = 0 To dtm_KeszletEllenorzes.Rows.Count - 1
                lKellkeszletetModositani = True
                'készletenben marad-e számla kiadása után 
                If Not pt.KeszletNegativMegengedett(dtm_KeszletEllenorzes.Rows(i)("Forrás pt_t_raktarak_id")) Then
                    ' Any row in the bill-of-materials view with this item as parent makes it a
                    ' composite item, and the check then moves to the component.
                    Dim dtm As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_t_tetel_darabjegyzek WHERE [Szülő pt_t_tetel_id]=" & dtm_KeszletEllenorzes.Rows(i)("pt_t_tetel_id"))
                    If dtm.Rows.Count = 0 Then
                        'Nem összetett tételről van szó
                        nMennyibolNincsKeszlet = pt.KeszletenMennyiVanBelole(dtm_KeszletEllenorzes.Rows(i)("Forrás pt_t_raktarak_id"), dtm_KeszletEllenorzes.Rows(i)("pt_t_tetel_id"))
                        ' Simple item: the summed quantity must not exceed the quantity in stock.
                        ' For example, 12 requested against 10 in stock aborts, and the message
                        ' shows 10 and the unit.
                        If dtm_KeszletEllenorzes.Rows(i)("Mennyiség") > nMennyibolNincsKeszlet Then
                            pt_MsgBox.MsgBox(pt_dic.x("A bizonylat nem rögzíthető mert nem áll rendelkezésre a szükséges készlet:") & " " & dtm_KeszletEllenorzes.Rows(i)("Tétel megnevezés") & ". " & pt_dic.x("A kiválasztott raktárban összesen") & " " & nMennyibolNincsKeszlet & " " & pt.Strim(dtm_KeszletEllenorzes.Rows(i)("Mértékegység")) & "." & vbNewLine & vbNewLine & pt_dic.x("Ellenőrizze a mennyiségeket illetve a raktár készlet adatokat."), MsgBoxStyle.Exclamation, Me.Text & " - " & pt.R(cmd_BizonylatNyomtatása.Text))
                            GoTo hiba
                        End If
                    Else
                        'Összetett tétel ellenőrzése.
                        nMennyibolNincsKeszlet = pt.KeszletenMennyiVanBelole(dtm_KeszletEllenorzes.Rows(i)("Forrás pt_t_raktarak_id"), dtm.Rows(0)("Gyermek pt_t_tetel_id"))
                        ' Composite item: only the first component row is used. The need is the
                        ' line quantity times the built-in quantity, for example 5 × 2 = 10,
                        ' compared with the component's stock in the same warehouse.
                        If dtm_KeszletEllenorzes.Rows(i)("Mennyiség") * dtm.Rows(0)("Beépülő mennyiség") > nMennyibolNincsKeszlet Then
                            pt_MsgBox.MsgBox(pt_dic.x("A bizonylat nem rögzíthető mert nem áll rendelkezésre a beépülő tételből szükséges készlet:") & " " & dtm.Rows(0)("Gyermek megnevezés") & ". " & pt_dic.x("A kiválasztott raktárban összesen alapanyag") & " " & nMennyibolNincsKeszlet & vbNewLine & vbNewLine & pt_dic.x("Ellenőrizze a mennyiségeket illetve a raktár készlet adatokat."), MsgBoxStyle.Exclamation, Me.Text & " - " & pt.R(cmd_BizonylatNyomtatása.Text))
                            GoTo hiba
                        End If
                    End If
                End If
            Next
            'LOT adatokból való kiadás elleörzése. Itt azt ellenőrizzük, hogy a lekérdezett lejárati napra van-e elég készlet
            If pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_lejaratiDatumKezelese")) Or pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_LOTkezelese")) Then
                dtm_KeszletEllenorzes = pt.SQL.Sql2DataTable("SELECT SUM([Mennyiség]) AS [Mennyiség],[Tétel megnevezés],[Mértékegység],[pt_t_tetel_id],[Forrás pt_t_raktarak_id],[LOT szám],[Lejárati dátum] FROM pt_m_bizonylat_tetel LEFT JOIN pt_t_tetel ON pt_t_tetel.[id]=pt_m_bizonylat_tetel.[pt_t_tetel_id] WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " AND [Forrás pt_t_raktarak_id]>0 AND pt_t_tetel.[Szolgáltatás]=FALSE AND ([LOT szám]<>'' OR [Lejárati dátum] IS NOT NULL) GROUP BY [Tétel megnevezés],[Mértékegység],[pt_t_tetel_id],[Forrás pt_t_raktarak_id],[LOT szám],[Lejárati dátum]")
                For i As Integer = 0 To dtm_KeszletEllenorzes.Rows.Count - 1
                    ' The LOT and expiry filters are added only when the line has a value for
                    ' them, so a line with only a LOT number is checked against all expiry dates
                    ' of that LOT.
                    Dim dtm_LotKeszlet As DataTable = pt.SQL.Sql2DataTable("SELECT SUM([Mennyiség]) AS [Mennyiség] FROM pt_v_raktar_keszlet_lejaratidatum WHERE [pt_t_raktarak_id]=" & dtm_KeszletEllenorzes.Rows(i)("Forrás pt_t_raktarak_id") & " " &
                                                                      "AND [pt_t_tetel_id]=" & dtm_KeszletEllenorzes.Rows(i)("pt_t_tetel_id") & " " &
                                                                      IIf(pt.Strim(dtm_KeszletEllenorzes.Rows(i)("LOT szám")) <> "", "AND [LOT szám]='" & pt.SqlT(dtm_KeszletEllenorzes.Rows(i)("LOT szám")) & "' ", "") &
                                                                      IIf(pt.Strim(dtm_KeszletEllenorzes.Rows(i)("Lejárati dátum")) <> "", "AND [Lejárati dátum]='" & pt.SQL.SqlDatum(dtm_KeszletEllenorzes.Rows(i)("Lejárati dátum"), False, True) & "' ", ""))
                    ' AndAlso binds tighter than OrElse, so the test reads as (rows exist AndAlso
                    ' stock < need) OrElse no rows. A missing stock row therefore counts as
                    ' insufficient.
                    If pt.Sval(dtm_LotKeszlet.Rows.Count) <> 0 AndAlso pt.Sval(dtm_LotKeszlet.Rows(0)("Mennyiség")) < pt.Sval(dtm_KeszletEllenorzes.Rows(i)("Mennyiség")) OrElse dtm_LotKeszlet.Rows.Count = 0 Then
                        'Nincs elég készlet. Hibaüzenet, rögzítés nélküli kilépés
                        pt_MsgBox.MsgBox(pt_dic.x("A bizonylat nem rögzíthető mert nem áll rendelkezésre a szükséges LOT/lejárati dátumból a készlet:") & " " & dtm_KeszletEllenorzes.Rows(i)("Tétel megnevezés") & ". " & pt_dic.x("Ellenőrizze a mennyiségeket illetve a raktár készlet adatokat."), MsgBoxStyle.Exclamation, Me.Text & " - " & pt.R(cmd_BizonylatNyomtatása.Text))
                        GoTo hiba
                    End If
                Next
            End If
        End If
        ' The customer row is reloaded from the database for the current selection, so the dialog
        ' and the later steps see the stored values and not the earlier cached row.
        dtPt_t_ugyfel = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE [id]=" & pt.Sval(cmb_Ugyfel.SelectedValue))
        f.dtPt_t_ugyfel = dtPt_t_ugyfel

        'NAV ONLINE SZÁMLA BEKÜLDÉS
        Dim NO_OSZ_Megjegyzes = ""
        ' Reset on every run; it becomes True only after the invoice XML passes validation, and
        ' decides both the dialog notice and the status query after recording.
        lNavOnlineSzamlaJelentesKell = False
        'NAV ONLINE SZÁMLA BEKÜLDÉS
        If dtPt_t_bizonylat_tombok.Rows(0)("pt_x_bizonylattipus_id") = pt.Biztip.Szamla And pt.SzamlakibocstoNavOnlineSzamlaAlanya And Not pt.lDemo Then
            ' Invoices only, outside demo mode. When the send decision is negative,
            ' NO_OSZ_Megjegyzes is appended to the "will not be sent" notice in the dialog.
            If pt_nav.NAV_OnlineSzamlaKuldendo(nPt_m_bizonylat_fej_id, True, NO_OSZ_Megjegyzes) Then
                Dim Kuldes As New cls_NAV_2018_onlineszamla
                Dim cXmlHiba As String = ""
                Kuldes = Nothing
                'Besorolási számok ellenőrzése
                If pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_VTSZSZJBekapcsolva")) And pt.BVal(dtPt_t_bizonylat_tombok.Rows(0)("Besorolási szám feltüntetése a bizonylaton")) Then
                    ' Rows whose classification number is blank or a single "-" are excluded by
                    ' the query, so only filled-in numbers are validated.
                    Dim dtm_Besorolas As DataTable = pt.SQL.Sql2DataTable("SELECT [Besorolási szám],[Tétel megnevezés] FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " AND TRIM([Besorolási szám]) <> '' AND TRIM([Besorolási szám]) <> '-' ORDER BY [id]")
                    For i As Integer = 0 To dtm_Besorolas.Rows.Count - 1
                        ' The cleaned number must be at least four characters long; the first bad
                        ' line is named and recording aborts.
                        If Len(pt.CsakszamMaradhat(dtm_Besorolas.Rows(i)("Besorolási szám"), 20)) < 4 Then
                            pt.Dolgozom(Me)
                            pt_MsgBox.MsgBox("A számlán szereplő tétel Besorolási szám száma érvénytelen, legalább négy számból kell állnia vagy egy - jelnek lennie." & vbNewLine & "Egy hibás tétel péda: '" & dtm_Besorolas.Rows(i)("Tétel megnevezés") & "'" & vbNewLine & vbNewLine & "A hibás tételt törölni kell a számláról, a törzsben javítani és újra a számlára újra felvenni.", MsgBoxStyle.Exclamation)
                            GoTo hiba
                        End If
                    Next
                End If
                'Éles vagy teszt paraméterek ellenőrzése
                If pt.RegRead_AB("OnlineNav2018_teszt_bekapcsolva", 0) = 0 Then
                    If pt.RegRead_AB("OnlineNav2018_FelhasznaloNev", "") = "" Then
                        pt.Dolgozom(Me)
                        pt_MsgBox.MsgBox("NAV Online Számla éles paraméterei nincsenek beállítva!", MsgBoxStyle.Exclamation, Me.Text)
                        GoTo hiba
                    End If
                Else
                    If pt.RegRead_AB("OnlineNav2018_FelhasznaloNev_teszt", "") = "" Then
                        pt.Dolgozom(Me)
                        pt_MsgBox.MsgBox("NAV Online Számla teszt paraméterei nincsenek beállítva!", MsgBoxStyle.Exclamation, Me.Text)
                        GoTo hiba
                    End If
                End If
                'A számla XML validálása
                Dim Validalo As New cls_NAV_2018_onlineszamla
                ' The invoice XML is built and validated before the dialog is shown, so a schema
                ' error aborts while nothing has been printed or sent yet. The validation text is
                ' included in the error.
                Dim cSzamlaXml As String = Validalo.Szamla2Xml_30(nPt_m_bizonylat_fej_id)
                If Not Validalo.SzamlaXmlValidacio(cSzamlaXml, cXmlHiba) Then
                    pt.Dolgozom(Me)
                    pt.HibaUz("A számla nem rögzíthető mert a létrejött XML fájl nem felel meg a NAV Online Számla rendszer elvárásainak." & vbNewLine & cXmlHiba)
                    GoTo hiba
                End If
                Validalo = Nothing
                ' Reached only after validation passes.
                lNavOnlineSzamlaJelentesKell = True
            Else
                lNavOnlineSzamlaJelentesKell = False
            End If
        End If
        '--------------------------------
        Usr_EgyediMezok1.KiirasAdatbazisba(nPt_m_bizonylat_fej_id)

        '------------------
        Dim dt As DataTable
        ' The pad row drives printer choice and copy counts for the dialog; the customer row
        ' decides between email and print.
        dt = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_t_bizonylat_tombok WHERE [id]=" & nPt_t_bizonylat_tombok_id)
        Dim dtUgyfel As DataTable
        dtUgyfel = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE [id]=" & pt.Sval(cmb_Ugyfel.SelectedValue))
        With dt.Rows(0)
            ' Customers flagged for emailed copies get index 1 in the copy-handling combo;
            ' otherwise printing is turned on.
            If pt.BVal(dtUgyfel.Rows(0)("Ügyfél példány küldése emailben")) Then
                f.cmb_UgyfelPeldanyanakKezelese.SelectedIndex = 1
            Else
                f.chk_Nyomtassa.CheckState = CheckState.Checked
            End If
            'FELSŐ ELEMEK BEALLITASA:
            If pt.Strim(dtUgyfel.Rows(0)("Email")) <> "" Then
                f.cmb_Email.Items.Add(pt.Strim(dtUgyfel.Rows(0)("Email")))
                f.cmb_Email.Text = pt.Strim(dtUgyfel.Rows(0)("Email"))
            End If
            If pt.Strim(dtUgyfel.Rows(0)("Számlatovábbítás email")) <> "" Then
                f.cmb_Email.Items.Add(pt.Strim(dtUgyfel.Rows(0)("Számlatovábbítás email")))
                f.cmb_Email.Text = pt.Strim(dtUgyfel.Rows(0)("Számlatovábbítás email"))
            End If

            pt.PrinterList2Combo(f.cmb_ElsoPldPrinter)
            ' The pad's configured printer is selected if present; otherwise the general document
            ' printer setting is used. The same fallback applies to the other-copies printer.
            If Not pt.CmbSelect(f.cmb_ElsoPldPrinter, .Item("Első példányt nyomtatása ezen a nyomtatón")) Then
                pt.CmbSelect(f.cmb_ElsoPldPrinter, pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_reg_cmb_BizonylatokNyomtatasanakHelye"))
            End If
            pt.PrinterList2Combo(f.cmb_TobbiPldPrinter, True)
            If Not pt.CmbSelect(f.cmb_TobbiPldPrinter, .Item("További példányok nyomtatása ezen a nyomtatón")) Then
                pt.CmbSelect(f.cmb_TobbiPldPrinter, pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_reg_cmb_BizonylatokNyomtatasanakHelye"))
            End If

            ' With distinguished copies and a copy-handling index below 2, printing is forced on
            ' and locked.
            If .Item("Példányok megkülönböztetése") Then
                If f.cmb_UgyfelPeldanyanakKezelese.SelectedIndex < 2 Then
                    f.chk_Nyomtassa.CheckState = CheckState.Checked
                    f.chk_Nyomtassa.Enabled = False
                End If
            Else
            End If
            ' The own-copies box excludes one copy. For example, 3 copies configured gives a value
            ' of 2; 0 copies turns printing off and allows 0.
            If .Item("Nyomtatandó példányok száma") = 0 Then
                f.chk_Nyomtassa.CheckState = CheckState.Unchecked
                f.nud_SajatPeldanyokSzama.Minimum = 0
                f.nud_SajatPeldanyokSzama.Value = 0
            Else
                f.chk_Nyomtassa.CheckState = CheckState.Checked
                f.nud_SajatPeldanyokSzama.Value = .Item("Nyomtatandó példányok száma") - 1
            End If

        End With
        ' The payment mode row decides whether the cash desk group is offered: module 30 must be
        ' present, and the mode must both pay into the cash desk and mark the invoice paid.
        dtPt_v_t_fizetesimod = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_t_fizetesimod WHERE [id]=" & pt.Sval(cmb_FizetesiMod.SelectedValue))
        If pt.VanIlyenModul(30) Then
            f.grp_Hazipenztar.Enabled = True
            pt.ValaszthatoPenztarak2Cmb(f.cmb_Hazipenztar, pt.SqlT(Mid(cmb_Penznem.Text, 1, 3)))
            If dtPt_v_t_fizetesimod.Rows.Count = 1 Then
                If dtPt_v_t_fizetesimod.Rows(0)("Befizetés pénztárba") And dtPt_v_t_fizetesimod.Rows(0)("Számlát állítsa kifizetettre") Then
                    ' A single available cash desk is preselected; with none, the group is
                    ' disabled.
                    If f.cmb_Hazipenztar.Items.Count = 1 Then f.cmb_Hazipenztar.SelectedIndex = 0
                    If f.cmb_Hazipenztar.Items.Count = 0 Then f.grp_Hazipenztar.Enabled = False
                Else
                    f.grp_Hazipenztar.Enabled = False
                End If
            Else
            End If
        Else
            f.grp_Hazipenztar.Enabled = False
        End If
        ' These settings run after the pad-based ones above and override them. Register mode
        ' always ends with zero copies and printing off.
        If dtPt_t_bizonylat_tombok.Rows(0)("Bizonylatnyilvántartó üzemmód") Then
            f.nud_SajatPeldanyokSzama.Minimum = 0
            f.nud_SajatPeldanyokSzama.Value = 0
            f.chk_Nyomtassa.CheckState = CheckState.Unchecked
        Else
            ' The document type's minimum copies sets the lower bound of the own-copies box, again
            ' minus one. For example, a minimum of 2 gives a Minimum of 1. The pad count minus one
            ' is applied only when it fits the range, and any exception from the assignment is
            ' swallowed.
            If dtPt_x_bizonylattipus.Rows(0)("Minimális példányok száma") > 0 Then
                f.nud_SajatPeldanyokSzama.Minimum = dtPt_x_bizonylattipus.Rows(0)("Minimális példányok száma") - 1
                If dtPt_t_bizonylat_tombok.Rows(0)("Nyomtatandó példányok száma") >= f.nud_SajatPeldanyokSzama.Minimum And dtPt_t_bizonylat_tombok.Rows(0)("Nyomtatandó példányok száma") - 1 <= f.nud_SajatPeldanyokSzama.Maximum Then
                    Try
                        f.nud_SajatPeldanyokSzama.Value = Math.Max(dtPt_t_bizonylat_tombok.Rows(0)("Nyomtatandó példányok száma") - 1, 0)
                    Catch ex As Exception : End Try
                End If
            End If
        End If
        ' Only invoices may select a cash desk; for any other type the selection is cleared and
        ' the group disabled.
        If dtPt_t_bizonylat_tombok.Rows(0)("pt_x_bizonylattipus_id") <> pt.Biztip.Szamla Then
            f.cmb_Hazipenztar.SelectedIndex = -1
            f.grp_Hazipenztar.Enabled = False
        End If
        '-----------------------
        If dtPt_t_bizonylat_tombok.Rows(0)("pt_x_bizonylattipus_id") = pt.Biztip.Szamla Then
            '-----------------
            pt.Dolgozom(Me)
            '----------------
            If tc_NavZaradekReszletek.Enabled And chk_NAV_ZaradekAtnezve.CheckState = CheckState.Unchecked Then
                ' An unreviewed NAV clause blocks recording only when the document did not come
                ' from a web import; the clause tab is shown and the checkbox is marked.
                If IsNothing(WebesBizonylat) Then
                    Dim cNavZaradekHibaUzenette = "NAV záradék nincs átnézve, jóváhagyás hiányzik."
                    TabControl1.SelectedTab = tp_NavZaradek
                    pt.SetError(chk_NAV_ZaradekAtnezve, ErrorProvider1, cNavZaradekHibaUzenette)
                    GoTo hiba
                End If
            End If
            '----------------------
            cmd_BizonylatNyomtatása.Enabled = True
            '-----------------------
            If chk_NAV_beszallokartya.CheckState = CheckState.Checked Then
                If pt.TextBoxUres(txt_NAV_jaratszam, ErrorProvider1) Then GoTo hiba
                If pt.TextBoxUres(txt_NAV_kedv_neve, ErrorProvider1) Then GoTo hiba
                If pt.TextBoxUres(txt_NAV_uticel, ErrorProvider1) Then GoTo hiba
            End If
            '---------------
            If chk_NAV_gazolaj_beszerz.CheckState = CheckState.Checked Then
                If pt.TextBoxUres(txt_NAV_gazolaj_beszerz_rendszam, ErrorProvider1) Then GoTo hiba
                If nud_NAV_gazolaj_beszerz_km_ora_allas.Value = 0 Then : pt.SetError(nud_NAV_gazolaj_beszerz_km_ora_allas, ErrorProvider1, pt_dic.x("Nem lehet nulla!")) : GoTo hiba : End If
            End If
            '---------------
            If chk_NAV_jov_eng_ker.CheckState = CheckState.Checked Then
                If pt.TextBoxUres(txt_NAV_eng_szam, ErrorProvider1) Then GoTo hiba
                If pt.TextBoxUres(txt_NAV_vevo_szam, ErrorProvider1) Then GoTo hiba
            End If
            '--------------
            If txt_NAV_csk.Text <> "" Or txt_NAV_kt.Text <> "" Then
                If nud_NAV_termdij_osszeg.Value = 0 Then : pt.SetError(nud_NAV_termdij_osszeg, ErrorProvider1, pt_dic.x("Nem lehet nulla!")) : GoTo hiba : End If
                If Not dtp_NAV_vissz_igeny_szla_kelte.Checked Then : pt.SetError(dtp_NAV_vissz_igeny_szla_kelte, ErrorProvider1, pt_dic.x("megadása kötelező!")) : GoTo hiba : End If
                If pt.TextBoxUres(txt_NAV_vissz_igeny_szla, ErrorProvider1) Then GoTo hiba
                If pt.TextBoxUres(txt_NAV_kotelezett_neve, ErrorProvider1) Then GoTo hiba
                If Usr_NAV_kotelezett_cime.txt_iranyitoszam.Text = "" Or
                   Usr_NAV_kotelezett_cime.txt_telepules.Text = "" Or
                   Usr_NAV_kotelezett_cime.txt_kozterulet_neve.Text = "" Then
                    pt.SetError(Usr_NAV_kotelezett_cime, ErrorProvider1, pt_dic.x("Cím adat hiányos!"))
                    GoTo hiba
                End If
                If pt.TextBoxUres(txt_NAV_kotelezett_adoszama, ErrorProvider1) Then GoTo hiba
            End If
            '--------------
        End If
        pt.Dolgozom(Me, True)
        cmd_BizonylatNyomtatása.Enabled = False
        '----------------------------------------
        If dtPt_t_fizetesimod.Rows(0)("pt_x_sargacsekknyomtatasimodok_id") = 2 Then
            f.lbl_CsekkesNyomtatas.Visible = True
        Else
            f.lbl_CsekkesNyomtatas.Visible = False
        End If
        '-----------
        If Not IsNothing(WebesBizonylat) Then If pt.VanIlyenModul(70) And WebesBizonylat.SzamlaParameterek.lEszamla Then f.lEszamlaKellene = True

        ' For invoices the dialog states whether the document goes to NAV Online Invoice, using
        ' the advance/final text with the matching article.
        If dtPt_t_bizonylat_tombok.Rows(0)("pt_x_bizonylattipus_id") = pt.Biztip.Szamla Then
            f.Usr_Info_Label_NavOnlineSzamlaLeszNemLesz_EsEgyeb.Visible = True
            If lNavOnlineSzamlaJelentesKell Then
                f.Usr_Info_Label_NavOnlineSzamlaLeszNemLesz_EsEgyeb.Szoveg = "Ez " & pt.AzVagyA(pt.UA(cmb_ElolegVagyVegszamla.Text), False) & " a NAV Online Számla rendszerbe beküldésre kerül!"
            Else
                f.Usr_Info_Label_NavOnlineSzamlaLeszNemLesz_EsEgyeb.Szoveg = "Ez " & pt.AzVagyA(pt.UA(cmb_ElolegVagyVegszamla.Text), False) & " a NAV Online Számla rendszerbe NEM lesz beküldve." & " " & NO_OSZ_Megjegyzes
            End If
        Else
            f.Usr_Info_Label_NavOnlineSzamlaLeszNemLesz_EsEgyeb.Visible = False
        End If
        ' Everything below the OK branch runs only after the user confirms in the dialog. Any
        ' other result re-enables the button and returns without the follow-up steps.
        If pt.ShowForm(f, f.ToolTip1, Me, Nothing, True, False) = DialogResult.OK Then
            ' Checked again after the modal dialog; if the form was closed meanwhile, nothing
            ' further is done.
            HaMasbefejezteEztBizonylatotAkkorZarjaBeFormot()
            If Me.IsDisposed Then Exit Sub
            '''''''''''''''''
            'Ha szervizes a cég akkor a szerviz idt be kell irni a számlázottakhoz, hogy ne jelenjen meg újból a számlázandók ablakában
            If pt.VanIlyenModul(53) Then
                pt.SQL.BizonylatSzervizIdFeltolt(nPt_m_bizonylat_fej_id)
                Dim frm As frm_sz_Szamlazas = pt.FormKeres("frm_sz_Szamlazas")
                If Not IsNothing(frm) Then
                    frm.FillGrid()
                End If
            End If
            '''''''''''''''''
            'Ha nem létezik, akkor létrehozza
            If IsNothing(frmDolg) Then frmDolg = New frm_X_Dolgozom
            ' With no email-sending parameter, printing and sending run through the worker form's
            ' Dolgozz event shown modally; otherwise only the next serial number is written.
            If pt.Strim(WebesBizonylat.SzamlaParameterek.cSZAMLA_ELKULDES_EMILBEN) = "" Then
                'Most megint együtt van a nyomtatás és az emailbe küldés, így függetlenül az email beállításától itt fut göngyölítve a kétféle működés
                AddHandler frmDolg.Dolgozz, AddressOf BizonylatNyomtatasKuldes
                frmDolg.Label1.Text = pt_dic.x("Bizonylat nyomtatás és/vagy továbbítás folyamatban...")
                frmDolg.ShowDialog(Me)
                frmDolg.Close()
            Else
                pt.KovetkezoBizonylatSorszamKiirasa(nPt_t_bizonylat_tombok_id, nPt_m_bizonylat_fej_id, dtp_Kelt.Value)
            End If
            '''''''''''''
            Application.DoEvents()
            '''''''''''''
            lBizonylatKinyomtatva = True
            ' A new local f for the completion form; from here on f refers to it and no longer to
            ' the record-and-print dialog.
            Dim f As New frm_M_UjBizonylatRogzitese_RogzitEsNyomtat_Kesz
            '''''
            If chk_DokumentumokIktatsaDokumentumkezelobe.CheckState = CheckState.Checked And lst_CsatoltFajlok.Items.Count > 0 Then
                pt.sIktatasAutomatizalas.cTargy = dtPt_t_bizonylat_tombok.Rows(0)("Tömb elnevezése")
                ReDim pt.sIktatasAutomatizalas.cCsatoltFileokNevei(lst_CsatoltFajlok.Items.Count - 1)
                For i As Integer = 0 To lst_CsatoltFajlok.Items.Count - 1
                    pt.sIktatasAutomatizalas.cCsatoltFileokNevei(i) = lst_CsatoltFajlok.Items(i)
                Next
                pt.sIktatasAutomatizalas.nPt_t_ugyfel_id = dtPt_t_ugyfel.Rows(0)("id")
                pt.sIktatasAutomatizalas.cKulcs1 = txt_KovetkezoSorszam.Text
                f.pct_DokumentumFeligIktatva.Visible = True
            End If
            If pt.VanIlyenModul(40) Then
                If dtPt_t_bizonylat_tombok.Rows(0)("pt_x_bizonylattipus_id") = pt.Biztip.Szallito Or dtPt_t_bizonylat_tombok.Rows(0)("pt_x_bizonylattipus_id") = pt.Biztip.Szamla Then
                    'Ha be van kapcsolva a raktár, akkor töröli a foglalásokat.
                    f.Text = pt_dic.x("Foglalások ellenőrzése, törlése...")
                    Dim dtm_Lefoglalasok As DataTable, dtm_FennalloLefoglalasok As DataTable
                    ' Reservation clean-up for delivery notes and invoices: every stock-issued
                    ' line is matched against this customer's reservations for the same item,
                    ' oldest id first.
                    dtm_Lefoglalasok = pt.SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " AND [Forrás pt_t_raktarak_id]>0 ORDER BY [id]")
                    For i As Integer = 0 To dtm_Lefoglalasok.Rows.Count - 1
                        'Megnézi, hogy az elsőzáró tételből van-e foglalása
                        dtm_FennalloLefoglalasok = pt.SQL.Sql2DataTable("SELECT * FROM pt_gy_keszlet_foglalas WHERE [pt_t_ugyfel_id]=" & cmb_Ugyfel.SelectedValue & " AND [pt_t_tetel_id]=" & dtm_Lefoglalasok.Rows(i)("pt_t_tetel_id") & " " &
                                                                    "ORDER BY [id]")
                        Dim nMaradekMennyiseg As Decimal = pt.Sval(dtm_Lefoglalasok.Rows(i)("Mennyiség"))
                        ' The loop stops as soon as the line's quantity has been used up, so later
                        ' reservations stay untouched.
                        For j As Integer = 0 To dtm_FennalloLefoglalasok.Rows.Count - 1
                            If nMaradekMennyiseg <= 0 Then Exit For
                            ' A reservation no larger than the remaining line quantity is deleted,
                            ' and a larger one is reduced by it. For example, 10 reserved and 4 invoiced
                            ' leaves 6. Reservations are matched by customer and item only, not by
                            ' warehouse.
                            If pt.Sval(dtm_FennalloLefoglalasok.Rows(j)("Lefoglalt mennyiség")) - nMaradekMennyiseg <= 0 Then
                                pt.SQL.Sql2Execute("DELETE FROM pt_gy_keszlet_foglalas WHERE [id]=" & dtm_FennalloLefoglalasok.Rows(j)("id") & " " &
                                                   "LIMIT 1", , , , , , , "id")
                            Else
                                pt.SQL.Sql2Execute("UPDATE pt_gy_keszlet_foglalas SET [Lefoglalt mennyiség]=[Lefoglalt mennyiség]-" & pt.SqlSzam(nMaradekMennyiseg) & " WHERE [id]=" & dtm_FennalloLefoglalasok.Rows(j)("id") & " " &
                                                   "LIMIT 1", , , , , , , "id")
                            End If
                            ' The whole reservation is subtracted even when it was only partly
                            ' used. For example, 4 remaining against a reservation of 3 leaves 1
                            ' for the next reservation, while 4 against 10 gives -6 and ends the
                            ' loop.
                            nMaradekMennyiseg -= pt.Sval(dtm_FennalloLefoglalasok.Rows(j)("Lefoglalt mennyiség"))
                        Next
                    Next
                End If
            End If
            If pt.VanIlyenModul(40) Then
                'ÁTLAGOS BESZERZÉSI ÁR FELTÖLTÉSE 
                pt.AtlagosbeszerzesiArakfeltolteseSzamlakon(Now.AddDays(-1), Now, nPt_m_bizonylat_fej_id)
                If dtPt_t_bizonylat_tombok.Rows(0)("pt_x_bizonylattipus_id") = pt.Biztip.BejovoRendeles Then
                    ' For incoming orders, creating reservations and outgoing order demands runs
                    ' inside its own transaction.
                    pt.SQL.BeginTransaction(pt_dic.x("Készlet foglalás és/vagy kimenő rendelési igény létrehozása"))
                    pt_raktar.UjBizonylat2Foglalas(nPt_m_bizonylat_fej_id, True)
                    pt.SQL.EndTransaction()
                End If
            End If
            f.Text = pt_dic.x("Bizonylat myomtatása / továbbítása kész.")
            f.nPt_m_bizonylat_fej_id = nPt_m_bizonylat_fej_id

            '----------
            If Not IsNothing(WebesBizonylat) Then

                ' Path.GetFileNameWithoutExtension drops the folder, so the reply goes to the
                ' current working directory. For example, in\order12.xml gives
                ' order12_most_valasz.xml. Write errors are swallowed.
                If pt.Strim(WebesBizonylat.cBeolvasottFileNeve) <> "" Then
                    Dim input_paramf As String = System.IO.Path.GetFileNameWithoutExtension(WebesBizonylat.cBeolvasottFileNeve) & "_most_valasz.xml"
                    Dim most_valasz As String = ""
                    most_valasz &= "<most_valasz>"
                    most_valasz &= pt_xml.xd("futas_kelt", Now)
                    most_valasz &= pt_xml.xt("felhasznalo", pt.drPt_v_t_felhasznalo_akt("Név"))
                    most_valasz &= pt_xml.xt("letrehozott_bizonylat_sorszam", txt_KovetkezoSorszam.Text)
                    most_valasz &= "</most_valasz>"
                    Try
                        System.IO.File.WriteAllText(input_paramf, most_valasz, System.Text.Encoding.UTF8)
                    Catch ex As Exception
                    End Try
                End If
                ' With module 105, an invoice and a configured webshop, the new serial number is
                ' written back to the web order.
                If pt.VanIlyenModul(105) AndAlso dtPt_t_bizonylat_tombok.Rows(0)("pt_x_bizonylattipus_id") = pt.Biztip.Szamla AndAlso pt_webaruhaz_illesztes.VanbeallitvaWebshop() Then
                    pt_webaruhaz_illesztes.WebesRendeleshezSzamlaSorszamBeirasa(WebesBizonylat.SzamlaParameterek.cWebesAzonosito, txt_KovetkezoSorszam.Text, False)
                End If
                If WebesBizonylat.SzamlaParameterek.lNYOMTATAS_UTAN_MASOLATOT_IS_NYOMTASSON Then
                    bizonylat_nyomtatas.EgyBizonylatNyomtatasa(nPt_m_bizonylat_fej_id,, , , , True)
                End If
                ' Web runs can end the whole process with exit code 1 right after printing.
                If pt.BVal(WebesBizonylat.SzamlaParameterek.lNyomtatasUtanKilepes) Then
                    System.Environment.Exit(1) : Exit Sub
                End If
            End If

            'NAV ONLINE SZÁMLA BEKÜLDÉS
            'NAV: Ha volt kiírva, hogy számla Online beküldésre kerül akkor kérdezzük le azonnal a számla státuszát, mert ennek visszakérdezése kötelező az alapozósok esetén.
            If lNavOnlineSzamlaJelentesKell Then
                f.Text = pt_dic.x("NAV Online számla státusz visszakérése...")
                Dim Valasz As New cls_NAV_2018_onlineszamla
                Dim dtm_OnlineSzamType As DataTable = pt.SQL.Sql2DataTable("SELECT [NAV Online Számla TransactionID] FROM pt_m_bizonylat_fej WHERE [id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1")
                If dtm_OnlineSzamType.Rows.Count = 1 Then
                    If pt.Strim(dtm_OnlineSzamType.Rows(0)("NAV Online Számla TransactionID")) <> "" Then
                        Dim sStatus As String = pt.Strim(Valasz.queryTransactionStatus(pt.Strim(dtm_OnlineSzamType.Rows(0)("NAV Online Számla TransactionID"))))
                        If sStatus <> "" Then
                            f.Text = "NAV Online Számla státusz: " & sStatus
                            pt.SQL.Sql2Execute("UPDATE pt_m_bizonylat_fej SET [NAV Online Számla invoiceStatus]='" & pt.SqlT(sStatus) & "',[NAV Online Számla invoiceStatus utoljára frissítve]=NOW() WHERE [id]=" & nPt_m_bizonylat_fej_id)
                            ' An ABORTED status, compared in upper case, raises a critical warning
                            ' but does not undo the recording.
                            If pt.UA(sStatus) = "ABORTED" Then pt_MsgBox.MsgBox(pt_dic.x("A kiállított számla beküldésre került a NAV Online Számla rendszerébe, ugyanakkor annak eredménye ABORTED, feltétlenül ellenőrizze, tájékozódjon ezzel kapcsolatban!"), MsgBoxStyle.Critical, pt_dic.x("HIBA - FONTOS FIGYELMEZTETÉS"))
                        End If
                    End If
                End If
            End If
            'NAV ONLINE SZÁMLA BEKÜLDÉS

            If IsNothing(WebesBizonylat) Then
                pt.ShowForm(f, f.ToolTip1, Me, cmd_BizonylatNyomtatása)
            Else
                If pt.CegZaltaVan Then End
                If Not WebesBizonylat.SzamlaParameterek.lNYOMTATAS_AZONNAL Then pt.ShowForm(f, f.ToolTip1, Me, cmd_BizonylatNyomtatása)
            End If
            ' Closing is wrapped so that an exception from Close does not stop the closing steps
            ' below.
            Try
                Me.Close()
            Catch ex As Exception
            End Try
        Else
            cmd_BizonylatNyomtatása.Enabled = True
            pt.Dolgozom(Me)
        End If 'OK-e a rögzitésre?
        ' A closed company ends the process after recording; otherwise the service invoicing list
        ' is refreshed when module 53 is present.
        If pt.CegZaltaVan Then Environment.Exit(1) : Exit Sub
        If pt.VanIlyenModul(53) Then pt_szerviz.SzamlazandokAblakFrissitese()
        pt.Dolgozom(Me)
        Exit Sub
' Target of every GoTo hiba in the validation chain. It re-enables the button so the user can
' correct the data and try again; nothing has been recorded on these paths.
hiba:   pt.Dolgozom(Me)
        cmd_BizonylatNyomtatása.Enabled = True
    End Sub


End Class
