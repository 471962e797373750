' Lists documents and their line items in a grid, filtered by the form's controls. FillGrid turns
' the filter controls into a WHERE clause in the form field cW. It compares that clause with the
' last one applied, kept in cEW, and only when they differ, or when lForce is set, re-runs the
' tab-change handler to reload the shown tab. Fillgrid_BizonylatTeteles builds the column list
' from the document type, licensed modules and stored settings, then joins it with cW and an ORDER
' BY on the chosen date column. It passes the query to the item grid, so it relies on FillGrid
' having built cW first. Fillgrid_BizonylatTeteles also enables or disables chk_Eszamla and shows
' the cost-centre controls, and FillGrid reads those states when it adds the matching filters.
Partial Public Class frm_M_BizonylatMuveletek
    Inherits System.Windows.Forms.Form

    ''' <param name="lForce">Ha kell, akkor a szöveges riport kényszerített újratöltésére is van lehetőség.</param>
    Public Sub FillGrid(Optional ByVal lForce As Boolean = False)
        'Az adathelyességére vonatkozó módosítások miatt az összes letöltött tab kiürítése
        '2018.07.17
        feltoltottTabok.Clear()

        ' These three guards leave cW and cEW unchanged, but feltoltottTabok has already been
        ' cleared, so every tab counts as not loaded even when no reload follows.
        If Not pt.Sval(cmb_BizonylatTipusok.SelectedValue) > 0 Then Exit Sub
        If Not lLoaded Then Exit Sub
        If cmb_DatumMezoAlapjan.Text = "" Then Exit Sub
        ' cW always starts with the document-type condition, and every later fragment has the form
        ' "AND ... " with a trailing space, so each one can be appended in any order without
        ' breaking the SQL.
        cW = "WHERE pt_x_bizonylattipus_id=" & cmb_BizonylatTipusok.SelectedValue & " "
        ' A three-state checkbox: Checked adds TRUE, Unchecked adds FALSE, and Indeterminate adds
        ' no condition; it only counts while enabled, which Fillgrid_BizonylatTeteles decides for
        ' invoices.
        If chk_Eszamla.Enabled Then
            Select Case chk_Eszamla.CheckState
                Case CheckState.Checked
                    cW &= "AND [E-számla]=TRUE "
                Case CheckState.Unchecked
                    cW &= "AND [E-számla]=FALSE "
            End Select
        End If
        If txt_BizonylatSorszam.Text <> "" Then
            ' Only a leading wildcard is added, so the typed text must match the end of the serial
            ' number, e.g. "123" matches "SZ-0123" but not "SZ-1230".
            cW &= "AND [Bizonylat sorszám] ILIKE '%" & pt.SqlT(txt_BizonylatSorszam.Text, -1, -1) & "' "
        End If

        ' In these combos, index 0 means "any" and adds no condition, so only later entries
        ' filter.
        If cmb_Penznem.SelectedIndex > 0 Then cW &= "AND [Pénznem]='" & pt.SqlT(cmb_Penznem.Text, -1, -1) & "' "

        If cmb_Ugyfel.cmb_Kivalaszt.SelectedIndex > 0 Then
            cW &= "AND [pt_t_ugyfel_id]=" & cmb_Ugyfel.SelectedValue & " "
        End If

        ' The client's country is compared without case to the company's registered seat country:
        ' 1 keeps matching countries, 2 keeps the others, and 0 adds nothing.
        Select Case cmb_Belfoldi.SelectedIndex
            Case 1
                cW &= "AND [Ügyfél ország] ILIKE '" & pt.SqlT(pt.drPt_t_cegadatok("Székhely ország"), -1, -1) & "' "
            Case 2
                cW &= "AND [Ügyfél ország] NOT ILIKE '" & pt.SqlT(pt.drPt_t_cegadatok("Székhely ország"), -1, -1) & "' "
        End Select

        Select Case cmb_KifizetesAllapota.SelectedIndex
            Case 0
                'nem kell semmi
            Case 1
                ' A balance counts as unpaid from an absolute value of 1 upward, so -1.5 is unpaid
                ' (overpayment included) while 0.4 is treated as settled by option 2.
                cW &= "AND ABS([Hátralék]) >=1 "
            Case 2
                cW &= "AND ABS([Hátralék]) < 1 "
        End Select
        If cmb_FizetesiMod.SelectedIndex > 0 Then cW &= "AND [pt_t_fizetesimod_id]=" & pt.Sval(cmb_FizetesiMod.SelectedValue) & " "


        ' The custom-field filter needs the group enabled, a field whose value is above 0, and
        ' non-blank search text; the column name comes from the combo's display text inside
        ' brackets, with wildcards on both sides of the search text.
        If grp_EgyediMezoSzures.Enabled And pt.Sval(cmb_EgyediAdatmezoNeve.SelectedValue) > 0 And (pt.Strim(txt_EgyediAdatmezoKereses.Text, "", False) <> "") Then
            cW &= "AND [" & cmb_EgyediAdatmezoNeve.Text & "] ILIKE '%" & pt.SqlT(txt_EgyediAdatmezoKereses.Text, -1, -1) & "%' "

        End If


        ' 1 keeps open documents (no close date), 2 keeps closed ones, 0 adds nothing.
        Select Case cmb_BizonylatLezartNyitott.SelectedIndex
            Case 1
                cW &= "AND [Bizonylat lezárva dátum] IS NULL "
            Case 2
                cW &= "AND NOT [Bizonylat lezárva dátum] IS NULL "

        End Select

        ' The group-invoice filter applies only when that module is licensed; otherwise the
        ' combo's selection is ignored.
        If pt.VanIlyenModul(pt.ModulNevek.Csoportos_szamla, False) Then
            Select Case cmb_CsoportosSzamla.SelectedIndex
                Case 0
                    'nem kell szűrni
                Case 1
                    cW &= "AND [Csoportos számla]=TRUE "
                Case 2
                    cW &= "AND [Csoportos számla]=FALSE "
            End Select
        End If


        ' Unlike chk_Eszamla this checkbox has no Enabled check, so its Checked or Unchecked state
        ' always filters and only Indeterminate leaves the field unfiltered.
        Select Case chk_Teljesitheto.CheckState
            Case CheckState.Checked
                cW &= "AND [Teljesíthető]=TRUE "
            Case CheckState.Unchecked
                cW &= "AND [Teljesíthető]=FALSE "
        End Select

        If cmb_Tomb.SelectedIndex <> 0 Then
            cW &= "AND " & pt.ID2EID_WhereOr(cmb_Tomb.SelectedValue, "pt_t_bizonylat_tombok", "")
        End If

        If cmb_ElolegVagyVegszamla.Enabled And cmb_ElolegVagyVegszamla.SelectedIndex > 0 Then
            cW &= "AND [pt_x_eloleg_vagy_vegszamla_id]=" & pt.Sval(cmb_ElolegVagyVegszamla.SelectedValue) & " "
        End If

        ' The date-range condition uses the Hungarian name of the chosen date column, and the same
        ' text later drives the ORDER BY in Fillgrid_BizonylatTeteles.
        cW &= "AND " & Usr_DatumTolIg1.SqlBetween(cmb_DatumMezoAlapjan_HUN.Text, "")
        IIf(cmb_FizetesiMod.SelectedIndex = 0, "", "AND [pt_t_fizetesimod_id]=" & pt.SqlSzam(cmb_FizetesiMod.SelectedValue, False) & " ")
        ' The pad permission condition is always appended, whatever other filters are set.
        cW &= "AND " & pt.CsoportEgedelyTombokre("pt_t_bizonylat_tombok_id") & " "

        ' The cost-centre mask is five characters where "?" becomes the SQL one-character
        ' wildcard, e.g. "12???" becomes LIKE '12___'; visibility of this box is set in
        ' Fillgrid_BizonylatTeteles.
        If txt_TR_Koltseghely.Visible And Not txt_TR_Koltseghely.Text.Length <> 5 And txt_TR_Koltseghely.Text <> "?????" Then
            cW &= "AND [Költséghely besorolás] LIKE '" & Replace(pt.SqlT(txt_TR_Koltseghely.Text, -1, -1), "?", "_") & "' "
        End If

        If cmb_Atvett.SelectedIndex > 0 Then
            ' 1 keeps lines fully handed over; 2 keeps lines still partly open, leaving out those
            ' marked as not to be passed to a next document.
            Select Case cmb_Atvett.SelectedIndex
                Case 1
                    cW &= "AND [Átadott mennyiség]=[Mennyiség] "
                Case 2
                    cW &= "AND [Átadott mennyiség]<[Mennyiség] "
                    cW &= "AND [Következő bizonylatra nem kell átadni]=FALSE "
            End Select
        End If

        ' 0 keeps all lines, 1 keeps goods (a NULL service flag counts as goods), and 2 keeps
        ' services only.
        Select Case cmb_Teteles_ArukSzolgaltatasok.SelectedIndex
            Case 0
                'mindegyik érdekli
            Case 1
                'csak az árukkal foglalkozó tételek kellenek
                cW &= "AND ([Szolgáltatás]=FALSE OR [Szolgáltatás] IS NULL) "
            Case 2
                'Csak a szolgáltatásokat kérjük be
                cW &= "AND  [Szolgáltatás]=TRUE "
        End Select
        If cmb_AFA.SelectedIndex > 0 Then
            cW &= "AND  [ÁFA neve]='" & pt.SqlT(pt.Strim(cmb_AFA.Text, "", False), -1, -1) & "' "
        End If
        If cmb_FokonyviSzam.SelectedIndex > 0 Then cW &= "AND [Főkönyvi szám]='" & pt.SqlT(cmb_FokonyviSzam.Text, -1, -1) & "' "

        ' When not every item group is ticked, each selected id is joined with OR, e.g. ids 3 and
        ' 7 give "[pt_t_tetel_csoport_id]=3 OR [pt_t_tetel_csoport_id]=7 OR ".
        If UsrChkLst_tetelcsoportok.OsszesBejelolve = False Then
            Dim peldatetelekSelect As String = ""
            Dim peldatetelekAnyDb As Integer = UBound(UsrChkLst_tetelcsoportok.aBejeloltSorokId)

            For i As Integer = 0 To peldatetelekAnyDb
                peldatetelekSelect &= "[pt_t_tetel_csoport_id]=" & UsrChkLst_tetelcsoportok.aBejeloltSorokId(i) & " "
                peldatetelekSelect &= "OR "
            Next
            ' Cutting the last three characters removes the trailing "OR " so the parenthesised
            ' group ends cleanly before the next fragment.
            peldatetelekSelect = pt.SLeft(peldatetelekSelect, peldatetelekSelect.Length - 3)
            cW &= "AND (" & peldatetelekSelect & ") "
        End If

        'NAV Onlineos számlák DONE szűrése 2018.08.13
        If cmb_BizonylatTipusok.SelectedValue = pt.Biztip.Szamla Then
            'ha esetleg a vizsgálthoz tartozik NAV online számla, akkor kikellene szűrni a DONE-s bizonylatokat is, mivel azok NOK-ok.
            If CsakANemDONESzámlákatMutassaToolStripMenuItem.CheckState = CheckState.Checked Then
                ' For invoices, while the menu option is checked, this keeps only documents sent
                ' to NAV Online Számla with a status other than DONE that were not taken over from
                ' another program, and a balloon tip reminds the user that the filter is on.
                cW &= "AND [NAV Online Számla TransactionID]<>'-'  "
                cW &= "AND [NAV Online Számla invoiceStatus]<>'DONE' "
                cW &= "AND [PTSZ programból átvett bizonylat]=FALSE "
                pt.BuborekTipp(lnk_NavOnlineSzamlaStatusz, CsakANemDONESzámlákatMutassaToolStripMenuItem.Text, "Súgó", ToolTipIcon.Warning)
            End If
        End If
        ' Temporary documents are always hidden, both by their flag and by a serial number
        ' starting with "tmp".
        cW &= "AND [tmp]=FALSE AND [Bizonylat sorszám] NOT LIKE 'tmp%' "

        If chk_ErvenytelenitetteketIsMutassa.CheckState = CheckState.Unchecked Then
            ' Unless the user asks to see them, documents marked invalid and documents that
            ' invalidate another one (non-zero reference) are both left out.
            cW &= "AND [Érvénytelen]=FALSE AND [Érvénytelenített számla pt_m_bizonylat_fej_id]=0 "

        End If

        ' Clearing cEW makes the next comparison fail, so a forced call always reloads even with
        ' unchanged filters.
        If lForce = True Then cEW = ""
        If cEW = cW Then Exit Sub
        pt.Dolgozom(Me, True)
        ' cEW is updated before the handler runs, so an identical later call exits early instead
        ' of reloading again.
        cEW = cW
        TabControl1_SelectedIndexChanged(TabControl1, EventArgs.Empty)
        pt.Dolgozom(Me, False)
        Exit Sub
    End Sub


    ''' <summary>
    ''' A user által kiválasztott eszközvezérlőben megjeleníti a kiválasztott típusú bizonylat tételeit
    ''' </summary>
    Public Sub Fillgrid_BizonylatTeteles(ByVal lForce As Boolean)
        ' Columns are appended as comma-terminated fragments, so the order of the appends sets the
        ' grid's column order.
        Dim sSelect As String = ""
        sSelect &= "[Tömb elnevezése],[Bizonylat sorszám],[Kelt],"
        sSelect &= "[Csomagolás csomagok száma],[Csomagolás raklapos],"

        Select Case cmb_BizonylatTipusok.SelectedValue
            Case pt.Biztip.BejovoRendeles
                sSelect &= "[Fizetési határidő],[Fizetési mód],"
                sSelect &= "[Bizonylat utolsó módosítás időpontja],"
                sSelect &= "[Határidő],"
            Case pt.Biztip.Arajanlat
                sSelect &= "[Árajánlat érvényes eddig],"
                sSelect &= "[Bizonylat utolsó módosítás időpontja],"
            Case pt.Biztip.Dijbekero
                sSelect &= "[Fizetési határidő],[Fizetési mód],"
                sSelect &= "[Bizonylat utolsó módosítás időpontja],"
            Case pt.Biztip.Szallito
                sSelect &= "[Teljesítés dátuma],"
                sSelect &= "[Bizonylat utolsó módosítás időpontja],"
                sSelect &= "[Érvénytelenített bizonylat sorszám],"
            ' For invoices this branch also enables or disables chk_Eszamla, which controls
            ' whether FillGrid applies the e-invoice filter.
            Case pt.Biztip.Szamla
                sSelect &= "[Előleg vagy végszámla],[Előleg számlák sorszámai],[Végszámla bizonylat sorszáma],[Teljesítés dátuma],[Fizetési határidő],[Fizetési mód],[Kifizetett összeg],[Kifizetetés dátuma],[Hátralék],[Helyesbített számla sorszáma],[Érvénytelenített bizonylat sorszám],"
                sSelect &= "[Számlázott időszak kezdete],[Számlázott időszak vége],"
                If pt.CegCalvaVo Then
                    sSelect &= "[Forintos számla EUR árfolyama],"
                End If
                If pt.VanIlyenModul(pt.ModulNevek.PTePosZ, False) Then
                    Me.chk_Eszamla.Enabled = True
                    sSelect &= "[E-számla],"
                Else
                    Me.chk_Eszamla.Enabled = False
                End If
        End Select
        sSelect &= "[Bizonylat lezárva dátum],"
        sSelect &= "[Bizonylat lezárva megjegyzés],"

        If cmb_Penznem.Text <> "HUF" Then
            sSelect &= "[Árfolyam],"
        End If

        sSelect &= "[Ügyfél neve],[Ügyfél címe],[Ügyfél település],[Ügyfél irányítószám],[Ügyfél ország],[Ügyfél adószám],[Ügyfél adószám közösségi],[Ügyfél ID],[Kapcsolattartó neve],[Ügyfél email],[Ügyfélkód],[Pénznem]," ' Ügyfél email-je
        sSelect &= "[Bizonylat nettó érték],[Bizonylat ÁFA érték],[Bizonylat bruttó érték],"
        sSelect &= "[Bizonylat nettó érték KV],[Bizonylat ÁFA érték KV],[Bizonylat bruttó érték KV],"
        sSelect &= "[Bizonylat tárgya szöveg],[IBAN],[SWIFT],[Bankszámlaszám],[Bank neve, címe],[Árfolyam],[Vevői rendelés sorszáma],[Vevői rendelés dátuma],[Teljesíthető],[Külföldi],[Bizonylat megjegyzés],[Bizonylat ID],"
        sSelect &= "[Kapcsolattartó neve (2)],[Kapcsolattartó telefon],[Kapcsolattartó fax],[Kapcsolattartó email(ek)],[Kapcsolattartó megjegyzés]," 'kapcsolattartó 2 adatai

        sSelect &= "[pt_m_bizonylat_fej_id]," 'Bizonylat fej id mindévben a jobb programozóhoz méltó megjelölésének kell fennállnia

        If MennyiségMódosításaToolStripMenuItem.Enabled Then
            sSelect &= "[Mennyiség módosítva], "
        End If

        ' Besides adding the column, this shows the cost-centre controls; FillGrid only applies
        ' the cost-centre mask while txt_TR_Koltseghely is visible.
        If pt.CegObnoVik Then 'Egyedi igény. 2018.02.23
            txt_TR_Koltseghely.Visible = True
            lbl_TR_Koltseghely.Visible = True
            cmd_TR_KoltseghelyekSzamolasa.Visible = True
            sSelect &= "[Költséghely besorolás],"
        End If

        If pt.VanIlyenModul(pt.ModulNevek.serviceables, False) Then
            sSelect &= "[Szerviz megnevezés],"
        End If

        sSelect &= "[Szállítási ország],[Szállítási név],[Szállítási helység],[Szállítási irányítószám],[Szállítási cím],"

        'Megrendelésnél a vevői kód oszlopba írják be a a partner kódját (címkéjét).
        '           Számlánál: A vevő törzsadatlap "szállíási cím" mezőjében adják meg a vevő kapott "nagykereskedelmi kód"-ját  4,mezőt , de ők maguk ("számlafizető") egy teljesen más kódot kapnak a 3.mezőbe	

        If pt.VanIlyenModul(pt.ModulNevek.EDImodul, False) Then
            sSelect &= "[Szállítási EDI kód],"

            '2019.04.11 kérésre
            sSelect &= "[Ügyfél EDI kód],"  'ez a paraméterként megkerülő fel lenne töltve, 
            ' The invoice-payer EDI columns are added for every document type except invoices.
            If cmb_BizonylatTipusok.SelectedValue <> pt.Biztip.Szamla Then
                sSelect &= "[Számlafizető EDI kód],"
                sSelect &= "[Számlafizető számlázási név],"
                sSelect &= "[Számlafizető adószám],"
                sSelect &= "[Számlafizető adószám közösségi],"
            End If

        End If

        If pt.VanIlyenModul(pt.ModulNevek.PARTNERI_SZALLITASSZERVEZES, False) Then sSelect &= "[Szállítást végző külső partner számlázási név],[Szállítást végző külső partner ügyfél ID],"

        'NAV Online Számla mezők lekérdezése 2018.05.08
        'Ha el van látva a számviteli szoftver teljes NAV online számla funkcionalitással, akkor lekéri ezt a 2 értéket is
        If cmb_BizonylatTipusok.SelectedValue = pt.Biztip.Szamla And pt.SzamlakibocstoNavOnlineSzamlaAlanya() Then
            sSelect &= "[NAV Online Számla TransactionID],[NAV Online Számla invoiceStatus],"
        End If
        sSelect &= "[Webes azonosító],"  'online bevitt bizonylatoknál szerepel. 
        If pt.VanIlyenModul(pt.ModulNevek.Csoportos_szamla, False) Then
            sSelect &= "[Csoportos számla],"
        End If
        If cmb_BizonylatTipusok.SelectedValue = pt.Biztip.Szamla And pt.VanIlyenModul(pt.ModulNevek.PtNyugta, False) Then
            sSelect &= "[Nyugta sorszám],"
        End If

        sSelect &= "[Tétel nettó érték KV],"
        sSelect &= "[Tétel bruttó érték KV],"
        sSelect &= "[ÁFA neve],"
        sSelect &= "[ÁFA kulcs],"
        sSelect &= "[Tétel csoport],"

        sSelect &= "[Szolgáltatás],"
        sSelect &= "[pt_t_tetel_id],"
        sSelect &= "[pt_t_tetel_id] AS [Tétel ID]," 'kiegészítő adatként kérték 
        sSelect &= "[Forrás bizonylat sorszáma],"

        ' Gyári számok kezelésének vizsgálata. Beállítás- Modulok -Gyári számok kezelése bekapcsolva
        Dim bGyariSzamBekapcsolvaEHaEgyBeallitasNincsMegadva As Boolean = CBool(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_GyariSzamHasznalata", ""))
        If bGyariSzamBekapcsolvaEHaEgyBeallitasNincsMegadva Then
            sSelect &= "[Gyári számok],"
        End If

        Dim bLejaratiDatumBekapcsolvaEHaEgyBeallitasNincsMegadva As Boolean = CBool(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_lejaratiDatumKezelese", ""))
        If bLejaratiDatumBekapcsolvaEHaEgyBeallitasNincsMegadva Then
            sSelect &= "[Lejárati dátum],"
        End If

        Dim bLOTSzamBekapcsolvaEHaEgyBeallitasNincsMegadva As Boolean = CBool(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_LOTkezelese", ""))
        If bLOTSzamBekapcsolvaEHaEgyBeallitasNincsMegadva Then
            sSelect &= "[LOT szám],"
        End If


        ' Optional item fields are inserted from OpcionalisTetelMezok, and the not-handed-over
        ' quantity is computed in SQL, e.g. quantity 10 with 4 handed over gives 6.
        sSelect &= "[Tétel megnevezés],[Megjegyzés]," & pt.OpcionalisTetelMezok("", "", "", "", True) & "[Főkönyvi szám],[Mennyiség],[Mértékegység],[Tétel nettó egységár],[Tétel bruttó egységár],[Tétel nettó érték],[Tétel bruttó érték],[Átadott mennyiség],[Mennyiség]-[Átadott mennyiség] AS [Nem átadott mennyiség],"
        If pt.Sval(cmb_BizonylatTipusok.SelectedValue) = 6 Then
            sSelect &= "[Összes bevételezett mennyiség],"
        End If

        'Cikkszámrendszer bekapcsolás esetén- amíg nincs erre EDI, elérhetővé tettem a "Partner oldali cikksámot" 2019.10.25
        If CBool(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_CikkszamHasznalata", "")) Then
            sSelect &= "[Partner oldali cikkszám],"
        End If

        If pt.VanIlyenModul(pt.ModulNevek.PARTNERI_SZALLITASSZERVEZES, False) Then

            sSelect &= "[Forrás raktár elnevezése],"
            sSelect &= "[Gépkocsivezető név],"
            sSelect &= "[Szállítás esetén illetékes név],"
            sSelect &= "[Rakodás rendszám],"

            'amennyiben van ilyen modulod, joga van átlagos beszerzési ár lekérdezni, és tétel vagy összert lekér, akkor legyen ott az értékek
            If pt.VanIlyenModul(pt.ModulNevek.PARTNERI_SZALLITASSZERVEZES, False) And pt.VanJoga(My.Forms.frm_Main.EladottÁrukBeszerzésiÉrtékeToolStripMenuItem, "Megtekintés") And Me.TabControl1.SelectedTab.Name = tp_TetelesMegjelenites.Name Then
                sSelect &= "[Átlagos beszerzési nettó ár KV],"
                sSelect &= "[Átlagos beszerzési bruttó ár KV],"
                sSelect &= "[Átlagos beszerzési nettó érték KV],"
                sSelect &= "[Átlagos beszerzési bruttó érték KV],"
                sSelect &= "[Árrés nettó átlagos beszerzéshez KV],"
                sSelect &= "[Árrés bruttó átlagos beszerzéshez KV],"
            End If

        End If
        sSelect &= "[Következő bizonylatra nem kell átadni],"
        sSelect &= "[Következő bizonylatra nem kell átadni utoljára módosítva],"

        '2020.09.04-től van súlyok rögzítésének opciója, amennyiben a súly-mértékegység be van kapcsolva- teljesítménymérés részletesebbé tételére
        If pt.VanIlyenModul(pt.ModulNevek.PARTNERI_SZALLITASSZERVEZES, False) Then
            Dim bSulyMertekegysegBekapcsolvaEHaEgyBeallitasNincsMegadva As Boolean = CBool(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_SulyMertekegyseg", ""))
            If bSulyMertekegysegBekapcsolvaEHaEgyBeallitasNincsMegadva Then
                sSelect &= "[Egységsúly],"
                sSelect &= "[Tétel összsúlya],"
            End If

        End If
        sSelect &= "[Lefoglalt mennyiség],"


        'NETA
        If CBool(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_NETA_bekapcsolva", "")) Then
            sSelect &= "[NETA számításhoz termékegység mennyisége],"
            sSelect &= "[NETA mértéke],"
            ' This fragment has no trailing comma, unlike all the others.
            sSelect &= "[NETA számított adó értéke]"
        End If


        ' The trim and the conditional comma join both cases: after the NETA column a comma is
        ' added, and after "[Lefoglalt mennyiség]," none is added.
        sSelect = RTrim(sSelect)

        'Így most rákényszerülünk, hogy nem ragasszuk az alábbi oszlopot, amit ÁFA vetítése miatt csináltunk
        sSelect += IIf(pt.SRight(sSelect, 1) <> ",", ",", "") & "[Kiállította],[Bizonylat tárgya szöveg],[Bizonylatzáró szöveg szöveg],"
        sSelect &= "[Érvénytelen],"
        ' The list ends on [id] without a comma, so the custom-field fragments below add their own
        ' leading comma, and only when they are non-empty.
        sSelect &= "[id] "

        Dim getEgyediMezoSelect As String = pt_crm.SqlSelectEgyediMezok("pt_m_bizonylat_fej", False)
        sSelect += IIf(getEgyediMezoSelect = "", "", "," & getEgyediMezoSelect)
        getEgyediMezoSelect = pt_crm.SqlSelectEgyediMezok("pt_t_ugyfel", False)
        sSelect += IIf(getEgyediMezoSelect = "", "", "," & getEgyediMezoSelect)

        ' SELECT DISTINCT over the item view uses the WHERE clause FillGrid left in cW and sorts
        ' newest first by the chosen date column, then by serial number.
        Dim sqlstr As String = "SELECT DISTINCT " & sSelect & " FROM pt_v_m_bizonylat_tetel " & cW &
            " ORDER BY [" & cmb_DatumMezoAlapjan_HUN.Text & "] DESC,[Bizonylat sorszám] DESC "


        Dim duplikacioEllenorzes As String() = Nothing
        ' When NETA is on, its two columns are passed as the duplicate-check list; otherwise
        ' Nothing is passed.
        If pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_NETA_bekapcsolva", "")) Then
            duplikacioEllenorzes = {"NETA számításhoz termékegység mennyisége", "NETA mértéke"}
        End If

        ' The grid receives the query along with the item table, the header table and the header
        ' id column name.
        UsrGrd_TetelesMegjelenites.Adatfeltoltes(sqlstr, duplikacioEllenorzes, "pt_m_bizonylat_tetel", Nothing, Nothing, "", "", "pt_m_bizonylat_fej", "pt_m_bizonylat_fej_id", False)

    End Sub


End Class
