' Saves the header of the document being entered on this form as one SQL statement, inserting a
' new temporary row or updating the existing one. Values come from the form's controls, from the
' chosen customer's row (re-read from pt_t_ugyfel on each call), and from the already loaded
' currency/bank account, document block and payment mode tables. The same SET list serves both
' INSERT and UPDATE, and only the WHERE part differs. A remembered copy of the last statement
' skips the database call when nothing changed. After each executed save, the language fields of
' the header are set through pt.NyelvmezokbeallitasaBizonylaton.
Partial Public Class frm_M_UjBizonylatRogzitese
    Inherits System.Windows.Forms.Form

    Public Sub FejlecLetrehozasaVagyModositasa()
        ' These guards return silently before loading finishes, when there is no currency/bank
        ' account table, or when no customer is chosen, so no half-filled header is written.
        If lLoaded = False Then Return
        If IsNothing(dtPt_t_penznemekesbankszamlak) Then Return
        If cmb_Ugyfel.NincsKivalasztva Then Return
        ' As a Static local, eq keeps the last statement built between calls on this form
        ' instance. It starts empty, so the first call always executes.
        Static eq As String = ""
        Dim SQLstr4Ins As String = ""
        Dim SQLstr4Upd As String = ""
        ' The same temporary number is used in both the text serial and [Sorszám] of a new header.
        ' For example, 57 gives [Bizonylat sorszám]='tmp57' and [Sorszám]=57.
        Dim cTmpSorszam As String = pt.TmpSorszam
        ' INSERT ... SET is MySQL syntax, which lets the INSERT and the UPDATE share the column
        ' list built below. The UPDATE's WHERE clause is kept apart and appended at the very end.
        If nPt_m_bizonylat_fej_id <= 0 Then
            SQLstr4Ins &= "INSERT INTO pt_m_bizonylat_fej SET "
            SQLstr4Ins &= "[Bizonylat sorszám]='tmp" & cTmpSorszam & "',"
        Else
            SQLstr4Ins &= "UPDATE pt_m_bizonylat_fej SET "
            SQLstr4Upd &= "WHERE id=" & nPt_m_bizonylat_fej_id & " "
            ' Outside modification mode, only a row still flagged tmp can be updated by this
            ' statement.
            If lModositasMod = False Then SQLstr4Upd &= "AND [tmp]=TRUE "
        End If
        ' The later reads of this table use Rows(0), so they rely on this query returning the
        ' chosen customer's row.
        dtPt_t_ugyfel = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE [id]=" & pt.Sval(cmb_Ugyfel.SelectedValue) & " LIMIT 1", False, Nothing)
        ' Math.Max turns a missing or negative partner selection into 0.
        SQLstr4Ins &= "[Szállítást végző külső partner pt_t_ugyfel_id]=" & Math.Max(pt.Sval(UsrCmb_SzallitasKulsoPartner.SelectedValue), 0) & ","
        ' The orderer column is only written when an orderer is chosen. On an update with none
        ' chosen, the stored value stays as it was.
        If pt.Sval(UsrCmb_Megrendelo.SelectedValue) > 0 Then
            SQLstr4Ins &= "[Megrendelő pt_t_ugyfel_id]=" & pt.SqlSzam(UsrCmb_Megrendelo.SelectedValue, False) & ","
        End If
        ' In modification mode, [Sorszám] and [Kelt] are left out so the existing serial and issue
        ' date stay, and the last-modified time is set instead. The advance or final invoice id is
        ' written only for the invoice type, and the web id only when it is not blank.
        SQLstr4Ins &= IIf(lModositasMod, "", "[Sorszám]=" & cTmpSorszam & ",") &
            IIf(dtPt_t_bizonylat_tombok.Rows(0).Item("pt_x_bizonylattipus_id") = pt.Biztip.Szamla, "[pt_x_eloleg_vagy_vegszamla_id]=" & cmb_ElolegVagyVegszamla.SelectedValue & ",", "") &
            IIf(pt.Strim(WebesBizonylat.SzamlaParameterek.cWebesAzonosito, "", False) <> "", "[Webes azonosító]='" & pt.SqlT(WebesBizonylat.SzamlaParameterek.cWebesAzonosito, -1, 20) & "',", "") &
            "[Egységár tizedesek száma]=" & pt.nEgységárTizedesekSzáma & "," &
            "[pt_t_sz_szerviz_id]=" & pt.Sval(WebesBizonylat.SzamlaParameterek.nPt_t_sz_szerviz_id) & "," &
            IIf(lModositasMod, "[Bizonylat utolsó módosítás időpontja]=NOW(),", "") &
            "[pt_t_felhasznalo_id]=" & pt.dtPt_v_t_felhasznalo.Rows(0).Item("id") & "," &
            "[pt_x_bizonylattipus_id]=" & dtPt_t_bizonylat_tombok.Rows(0).Item("pt_x_bizonylattipus_id") & "," &
            IIf(lModositasMod, "", "[Kelt]='" & pt.SQL.SqlDatum(dtp_Kelt.Value, False, True) & "',") &
            "[pt_t_ugyfel_id]=" & pt.Sval(cmb_Ugyfel.SelectedValue) & "," &
            "[Ügyfél neve]='" & pt.SqlT(UgyfelID2UgyfelSzamlazasiNev(cmb_Ugyfel.SelectedValue), -1, -1) & "'," &
            "[Ügyfél címe]='" & pt.SqlT(txt_Ugyfel.Text, -1, -1) & "'," &
            "[Ügyfél cím]='" & pt.SqlT(dtPt_t_ugyfel.Rows(0).Item("Számlázási cím"), -1, -1) & "'," &
            "[Bizonylat megjegyzés]='" & pt.SqlT(txt_BizonylatMegjegyzes.Text, -1, -1) & "'," &
            "[Pénznem]='" & pt.SqlT(dtPt_t_penznemekesbankszamlak.Rows(0).Item("Pénznem"), -1, -1) & "'," &
            "[IBAN]='" & pt.SqlT(dtPt_t_penznemekesbankszamlak.Rows(0).Item("IBAN"), -1, -1) & "'," &
            "[SWIFT]='" & pt.SqlT(dtPt_t_penznemekesbankszamlak.Rows(0).Item("SWIFT"), -1, -1) & "'," &
            "[Bankszámlaszám]='" & pt.SqlT(dtPt_t_penznemekesbankszamlak.Rows(0).Item("Bankszámlaszám"), -1, -1) & "'," &
            "[Bank neve, címe]='" & pt.SqlT(dtPt_t_penznemekesbankszamlak.Rows(0).Item("Bank neve, címe"), -1, -1) & "'," &
            "[Tizedesek használata]=" & dtPt_t_penznemekesbankszamlak.Rows(0).Item("Tizedesek használata") & ","
        ' The currency code is the first three characters of the currency combo text. It is rate 1
        ' when the code equals the bookkeeping currency. Otherwise the rate comes from the
        ' bookkeeping-rate field if that is visible, else from the HUF field. For example, a EUR
        ' document with HUF bookkeeping takes its rate from whichever field is shown.
        If pt.drPt_t_cegadatok("Könyvvezetés pénznem") = Trim(pt.SLeft(cmb_Penznem.Text, 3)) Then
            SQLstr4Ins &= "[Árfolyam]=1,"
        Else
            If Usr_ArfolyamBeviteliMezo_KV.Visible Then
                SQLstr4Ins &= "[Árfolyam]=" & pt.SqlSzam(Usr_ArfolyamBeviteliMezo_KV.KonyvvezetesiArfolyamOda, False) & ","
            Else
                SQLstr4Ins &= "[Árfolyam]=" & pt.SqlSzam(Usr_ArfolyamBeviteliMezo_HUF.KonyvvezetesiArfolyamOda, False) & ","
            End If
        End If
        ' The HUF rate is decided separately from the bookkeeping rate, so a HUF document always
        ' stores 1 here.
        If pt.SLeft(cmb_Penznem.Text, 3) = "HUF" Then
            SQLstr4Ins &= "[Árfolyam HUF]=1,"
        Else
            SQLstr4Ins &= "[Árfolyam HUF]=" & pt.SqlSzam(Usr_ArfolyamBeviteliMezo_HUF.KonyvvezetesiArfolyamOda, False) & ","
        End If
        ' The bookkeeping currency is copied into the header, so the stored rate can be read
        ' against it.
        SQLstr4Ins &= "[Pénznem KV]='" & pt.drPt_t_cegadatok("Könyvvezetés pénznem") & "',"
        ' [Határidő] is only written when its date box is checked, so an unchecked box on update
        ' keeps the old value. An unchecked order date, by contrast, is written as NULL. The
        ' payment mode id becomes 0 when nothing is selected, and the secondary language is blank
        ' at index 0 or below. The subject and closing text are saved both as RTF and as plain
        ' text. The last column has no trailing comma, so the WHERE part can follow.
        SQLstr4Ins &= "[Teljesítés dátuma]='" & pt.SQL.SqlDatum(dtp_TeljesitesDatuma.Value, False, False) & "'," &
            "[Fizetési határidő]='" & pt.SQL.SqlDatum(dtp_FizetesiHatarido.Value, False, False) & "'," &
            "[Árajánlat érvényes eddig]='" & pt.SQL.SqlDatum(dtp_Ervenyes.Value, False, False) & "'," &
            IIf(dtp_Hatarido.Checked, "[Határidő]='" & pt.SQL.SqlDatum(dtp_Hatarido.Value, False, False) & "',", "") &
            "[Fizetési mód]='" & pt.SqlT(cmb_FizetesiMod.Text, -1, -1) & "'," &
            "[Fizetési mód elsődleges]=''," &
            "[Fizetési mód másodlagos]=''," &
            "[pt_t_fizetesimod_id]=" & IIf(IsNothing(cmb_FizetesiMod.SelectedValue), 0, cmb_FizetesiMod.SelectedValue) & "," &
            "[pt_x_sargacsekknyomtatasimodok_id]=" & dtPt_t_fizetesimod.Rows(0).Item("pt_x_sargacsekknyomtatasimodok_id") & "," &
            "[Nyelv1]='" & pt.SqlT(cmb_NyelvElsodleges.Text, -1, -1) & "'," &
            "[Nyelv2]='" & pt.SqlT(IIf(cmb_NyelvMasodlagos.SelectedIndex <= 0, "", cmb_NyelvMasodlagos.Text), -1, -1) & "'," &
            "[Bizonylat tárgya]='" & pt.Rtf2Sql(Usr_BizonylatTargya.RichTextBox1.Rtf) & "'," &
            "[Bizonylat tárgya szöveg]='" & pt.SqlT(Usr_BizonylatTargya.RichTextBox1.Text, -1, -1) & "'," &
            "[Bizonylatzáró szöveg]='" & pt.Rtf2Sql(usr_RichTextBox1.RichTextBox1.Rtf) & "'," &
            "[Bizonylatzáró szöveg szöveg]='" & pt.SqlT(usr_RichTextBox1.RichTextBox1.Text, -1, -1) & "'," &
            "[pt_t_cegadatok_id]=" & pt.drPt_t_cegadatok("id") & "," &
            "[Bizonylatkibocsátó adata alatt kinyomtatandó egyéb szöveg]='" & pt.SqlT(dtPt_t_bizonylat_tombok.Rows(0).Item("Bizonylatkibocsátó adata alatt kinyomtatandó egyéb szöveg"), -1, -1) & "'," &
            "[Ügyfél adószám]='" & pt.SqlT(dtPt_t_ugyfel.Rows(0).Item("Adószám"), -1, -1) & "'," &
            "[Ügyfél adószám közösségi]='" & pt.SqlT(dtPt_t_ugyfel.Rows(0).Item("Adószám közösségi"), -1, -1) & "'," &
            "[Ügyfél csoportazonosító szám]='" & pt.SqlT(dtPt_t_ugyfel.Rows(0).Item("Csoportazonosító szám"), -1, -1) & "'," &
            "[Kapcsolattartó neve]='" & pt.SqlT(dtPt_t_ugyfel.Rows(0).Item("Kapcsolattartó neve"), -1, -1) & "'," &
            "[Ügyfél település]='" & pt.SqlT(dtPt_t_ugyfel.Rows(0).Item("Számlázási település"), -1, -1) & "'," &
            "[Ügyfél ország]='" & pt.SqlT(dtPt_t_ugyfel.Rows(0).Item("Számlázási ország"), -1, -1) & "'," &
            "[Ügyfél irányítószám]='" & pt.SqlT(dtPt_t_ugyfel.Rows(0).Item("Számlázási irányítószám"), -1, -1) & "'," &
            "[Ügyfélkód]='" & pt.SqlT(dtPt_t_ugyfel.Rows(0).Item("Ügyfélkód"), -1, -1) & "'," &
            "[Ügyfél email]='" & pt.SqlT(dtPt_t_ugyfel.Rows(0).Item("Email"), -1, -1) & "'," &
            "[Ügyfél telefon]='" & pt.SqlT(dtPt_t_ugyfel.Rows(0).Item("Telefon"), -1, 50) & "'," &
            "[Ügyfél fax]='" & pt.SqlT(dtPt_t_ugyfel.Rows(0).Item("Fax"), -1, 50) & "'," &
            "[Ügyfél EDI kód]='" & pt.SqlT(dtPt_t_ugyfel.Rows(0).Item("EDI kód"), -1, -1) & "'," &
            "[Aláírásra és bélyegzésre legyen hely]=" & IIf(dtPt_t_bizonylat_tombok.Rows(0).Item("Aláírásra és bélyegzésre legyen hely"), "TRUE", "FALSE") & "," &
            "[pt_t_bizonylat_tombok_id]=" & nPt_t_bizonylat_tombok_id & "," &
            "[pt_t_bizonylat_tombok_eid]=" & pt.ID2EID("pt_t_bizonylat_tombok", nPt_t_bizonylat_tombok_id) & "," &
            "[Vevői rendelés sorszáma]='" & pt.SqlT(txt_VevoirendelesSorszama.Text, -1, -1) & "'," &
            "[Szerződés száma]='" & pt.SqlT(cmb_UgyfelSzerzodese.Text, -1, -1) & "'," &
            "[Beszállítói adataink]='" & pt.SqlT(dtPt_t_ugyfel.Rows(0).Item("Beszállítói adataink"), -1, -1) & "'," &
            "[Csomagolás csomagok száma]=" & pt.SqlSzam(Math.Max(nud_CsomagokSzama.Value, 0), False) & "," &
            "[Csomagolás raklapos]=" & IIf(chk_Raklapos.CheckState = CheckState.Checked, "TRUE", "FALSE") & "," &
            "[Forintos számla EUR árfolyama]=" & pt.SqlSzam(Usr_ArfolyamForintosSzamlaEurArfolyama.KonyvvezetesiArfolyamOda, False) & "," &
            "[Vevői rendelés dátuma]=" & IIf(dtp_VevoiRendelesDatuma.Checked, "'" & pt.SQL.SqlDatum(dtp_VevoiRendelesDatuma.Value, False, False) & "'", "NULL") & "," &
            "[pt_t_felhasznalo_id_Gépkocsivezető]=" & pt.Sval(cmb_RakodasGepkocsivezeto.SelectedValue) & "," &
            "[pt_t_felhasznalo_id_Szállítás_esetén_illetékes]=" & pt.Sval(cmb_RakodasIlletekes.SelectedValue) & "," &
            "[pt_t_ugyfel_kapcsolattarto_id]=" & pt.Sval(cmb_Kapcsolattarto.SelectedValue) & "," &
            "[Rakodás rendszám]='" & pt.SqlT(cmb_RakodasRendszam.Text, -1, -1) & "' " &
            SQLstr4Upd

        ' An unchanged statement means the same values as the last save, so both the database call
        ' and the language setup are skipped.
        If eq = SQLstr4Ins Then Exit Sub
        eq = SQLstr4Ins
        ' The insert passes nPt_m_bizonylat_fej_id along with the key column name "id", while the
        ' update passes -1 in that place.
        If nPt_m_bizonylat_fej_id <= 0 Then
            pt.SQL.Sql2Execute(SQLstr4Ins, False, nPt_m_bizonylat_fej_id, True, 60, -1, "", "id")
        Else
            pt.SQL.Sql2Execute(SQLstr4Ins, False, -1, True, 60, -1, "", "id")
        End If

        ' This runs after each executed save with the header id as it stands after the statement.
        pt.NyelvmezokbeallitasaBizonylaton(nPt_m_bizonylat_fej_id, 0, 0)
    End Sub

End Class
