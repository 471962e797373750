' Saves one line item of a document from the item detail form f into pt_m_bizonylat_tetel and
' returns the id held in nIDENTITY. A single "SET" column list serves both INSERT and UPDATE; a
' positive item id on the form picks UPDATE. Item master data comes from pt_v_t_tetel, while
' prices, quantity and VAT come from the form. After the write, language fields are set for the
' item and, for an incoming order in modify mode, its reservation is built again. The method also
' reads this form's header id, customer, currency and fulfilment date fields, and runs IFA item
' creation last when that setting is on.
Partial Public Class frm_M_UjBizonylatRogzitese
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Header creation, the write, serial number, language fields, reservation and IFA steps run in
    ''' this order, because each later step uses the header id or the item id from the earlier
    ''' steps.
    ''' </summary>
    Public Function TetelRogzitVagyModosit(ByRef f As frm_M_UjBizonylatRogzitese_TetelAdatlap) As Integer
        'ha másbefejezte ezt a bizonylatot akkor bezárja a be a formot
        HaMasbefejezteEztBizonylatotAkkorZarjaBeFormot()

        Dim INSERT_UPDATE As String = ""
        Dim WHERE_Resz As String = ""

        Dim nSorrend As Integer = 0

        ' Every later query uses nPt_m_bizonylat_fej_id as the header id, so the header step must
        ' run before any of them.
        If nPt_m_bizonylat_fej_id <= 0 Then
            'létre kell hozni a fejlécet
            Call FejlecLetrehozasaVagyModositasa()
        End If

        ' An id of zero or below means a new item, so the statement is an INSERT; any positive id
        ' gives an UPDATE limited to that row.
        If f.nPt_m_bizonylat_tetel_id <= 0 Then
            'hozzáadás mód
            INSERT_UPDATE = "INSERT INTO "
            ' The next position is the header's largest Sorrend below 99999, plus one. With
            ' positions 1, 2, 5 and 99999, the new item gets 6, because the 99999 row is ignored.
            nSorrend = pt.Sval(pt.SQL.Sql2DataTable("SELECT MAX([Sorrend]) FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " AND [Sorrend]<" & 99999).Rows(0)(0)) + 1
            WHERE_Resz = ""

        Else
            'módosítás mód
            INSERT_UPDATE = "UPDATE "
            ' Sorrend is written only in insert mode, so updating an item keeps its place in the
            ' list.
            WHERE_Resz = "WHERE id=" & f.nPt_m_bizonylat_tetel_id
        End If

        ' Rows(0) of this table is read without a check, so the selected item must exist in
        ' pt_v_t_tetel.
        Dim dtTetel As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_t_tetel WHERE id=" & f.Usrcmb_Tetel.SelectedValue & " LIMIT 1")

        Dim cKedvezmenySzoveg As String = ""
        ' In discount mode 3 with a positive percentage, the text gives the net discount as list
        ' net minus unit net. For 10%, list 1000 and unit 900, it shows 100 formatted by
        ' pt.PenzKiir, followed by the first three characters of the currency combo.
        If f.nKedvezmenySzamitasModja = 3 And f.nud_Kedvezmeny.Value > 0 Then
            cKedvezmenySzoveg = f.nud_Kedvezmeny.Value & "% kedvezmény nettó értéke " & pt.PenzKiir(f.nud_EladasiArNettoTorzsben.Value - f.nud_EarNetto.Value, True) & " " & Trim(pt.SLeft(cmb_Penznem.Text, 3))
            ' When this setting is on, the net list price is put in front of the discount text.
            If pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_KedvNyomtat_MegjegyzesbeFuzveListaArral", "")) = True Then
                cKedvezmenySzoveg = "Nettó listaár " & pt.PenzKiir(f.nud_EladasiArNettoTorzsben.Value, True) & " / " & cKedvezmenySzoveg
            End If
        End If

        'ha az LOT szám es lejarati idő szerepel a forrás helyek listájában
        'akkor le kell vonni a készletből
        Dim cLejaratiDatumOszlopNev = ""
        Dim cLotOszlopNev = ""
        ' The expiry fragment carries its own trailing comma so it fits into the SET list. If the
        ' combo is disabled or no row is found, the column is left out of the statement.
        If f.cmb_LejaratiDatumKiadaskor.Enabled = True Then
            Dim dtLejaratiIdo As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_raktar_keszlet_lejaratidatum WHERE [id]=" & pt.Sval(f.cmb_LejaratiDatumKiadaskor.SelectedValue) & " LIMIT 1")
            If dtLejaratiIdo.Rows.Count = 1 Then
                cLejaratiDatumOszlopNev = "[Lejárati dátum]='" & pt.SQL.SqlDatum(dtLejaratiIdo.Rows(0)("Lejárati dátum"), False) & "',"
            End If
        End If
        If f.cmb_LotSzam.Enabled = True Then
            ' Only the text before " (" is stored, so "L123 (5 db)" becomes "L123".
            cLotOszlopNev = pt.SLeft(f.cmb_LotSzam.Text, InStr(f.cmb_LotSzam.Text, " (") - 1)
        End If

        ' In discount mode 2, the net unit price is recalculated from the list net price. It is
        ' converted from the master-data currency into the item currency at the fulfilment date
        ' rate, and it overwrites the form value before saving.
        If f.nKedvezmenySzamitasModja = 2 And f.nud_Kedvezmeny.Value > 0 Then
            'az árfolyamot az aktuális értékétől számított árfolyamra kell átszámítani mert csak az árrésneses kedvezményszámítás esetén volt jó a tétel hozzáadásakor megjelenített érték
            'az egységár uj kiszámításának a tétel pénznemében kell történnie annak érdekében hogy ez a szám ne változzon amikor utólag megjeleni a bizonylat nyomtatása amikor
            'tetelenként ujraszámoljuk az árrést. a kerekítést mindig rögzit ele
            f.nud_EarNetto.Value = pt.AratszamolArfolyamon(f.nud_EladasiArNettoTorzsben.Value, f.txt_PenznemtetelTorzsben.Text, f.txt_Penznem.Text, dtp_TeljesitesDatuma.Value)
        End If
        Dim dNetaFt_NettoErtek = pt.AratszamolArfolyamon(f.nud_OsszNettoErtek.Value, f.txt_Penznem.Text, pt.drPt_t_cegadatok("Könyvvezetés pénznem"), dtp_TeljesitesDatuma.Value)
        Dim dNETAszamitashozTermekegysegMennyisege = 0.0
        Dim dNETAMerteke = 0.0
        ' NETA values are copied from master data only when the billing country contains "MAGYAR"
        ' (upper-cased, so any letter case matches). Otherwise both are stored as 0.
        If InStr(UCase(dtPt_t_ugyfel.Rows(0)("Számlázási ország")), "MAGYAR") > 0 Then
            dNETAszamitashozTermekegysegMennyisege = dtTetel.Rows(0)("NETA számításhoz termékegység mennyisége")
            dNETAMerteke = dtTetel.Rows(0)("NETA mértéke")
        End If

        Dim nIDENTITY As Integer
        ' The name, unit and VAT name columns are written empty here. The item name comes from
        ' "Növény teljes megnevezés" when pt_zennotor.lBekapcsolva is on, and from "Megnevezés"
        ' otherwise. Afterwards, nIDENTITY is used as the new item's id.
        pt.SQL.Sql2Execute(INSERT_UPDATE & " pt_m_bizonylat_tetel SET " &
                           IIf(WHERE_Resz = "", "[Sorrend]=" & pt.SqlSzam(nSorrend) & ",", "") &
                           cLejaratiDatumOszlopNev &
                           "[LOT szám]='" & pt.SqlT(cLotOszlopNev) & "'," &
                           "[Forrás pt_t_raktarak_id]=" & pt.Sval(f.cmb_Raktar.SelectedValue) & "," &
                           "[Kedvezmény szövege]='" & pt.SqlT(cKedvezmenySzoveg) & "'," &
                           "[Kedvezmény százalék]=" & pt.SqlSzam(f.nud_Kedvezmeny.Value) & "," &
                           "[Főkönyvi szám]='" & pt.SqlT(f.cmb_FokonyviSzam.Text) & "'," &
                           "[Tétel megnevezés elsődleges]=''," &
                           "[Tétel megnevezés másodlagos]=''," &
                           "[Mértékegység elsődleges]=''," &
                           "[Mértékegység másodlagos]=''," &
                           "[Egységsúly]=" & pt.SqlSzam(dtTetel.Rows(0)("Egységsúly")) & "," &
                           "[Besorolási szám]='" & pt.SqlT(dtTetel.Rows(0)("Besorolási szám")) & "'," &
                           "[Vonalkód]='" & pt.SqlT(dtTetel.Rows(0)("Vonalkód")) & "'," &
                           "[Cikkszám]='" & pt.SqlT(dtTetel.Rows(0)("Cikkszám")) & "'," &
                           "[Partner oldali cikkszám]='" & pt.SqlT(pt.PartnerOldaliCikkszam(pt.Sval(cmb_Ugyfel.SelectedValue), f.Usrcmb_Tetel.SelectedValue)) & "'," &
                           "[EDI kód]='" & pt.SqlT(dtTetel.Rows(0)("EDI kód")) & "'," &
                           "[Közvetített szolgáltatás]='" & pt.BVal(dtTetel.Rows(0)("Közvetített szolgáltatás")) & "'," &
                           "[ÁFA neve elsődleges]=''," &
                           "[ÁFA neve másodlagos]=''," &
                           "[pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & "," &
                           "[pt_t_tetel_id]=" & f.Usrcmb_Tetel.SelectedValue & "," &
                           "[Tétel megnevezés]='" & pt.SqlT(IIf(pt_zennotor.lBekapcsolva = True, dtTetel.Rows(0)("Növény teljes megnevezés"), dtTetel.Rows(0)("Megnevezés"))) & "'," &
                           "[Mértékegység]='" & pt.SqlT(f.txt_Mertekegyseg.Text) & "'," &
                           "[pt_t_mennyisegiegyseg_id]=" & f.txt_Mertekegyseg.Tag & "," &
                           "[Mennyiség]=" & pt.SqlSzam(f.nud_Mennyiseg.Value) & "," &
                           "[Tétel nettó egységár]=" & pt.SqlSzam(f.nud_EarNetto.Value) & "," &
                           "[Tétel bruttó egységár]=" & pt.SqlSzam(f.nud_EarBrutto.Value) & "," &
                           "[Tétel nettó érték]=" & pt.SqlSzam(f.nud_OsszNettoErtek.Value) & "," &
                           "[Tétel ÁFA érték]=" & pt.SqlSzam(f.nud_OsszAfaErtek.Value) & "," &
                           "[Tétel bruttó érték]=" & pt.SqlSzam(f.nud_OsszBruttoErtek.Value) & "," &
                           "[Megjegyzés]='" & pt.SqlT(f.txt_Megjegyzes.Text) & "'," &
                           "[pt_t_afakulcs_id]=" & f.cmb_AFA.SelectedValue & "," &
                           "[ÁFA kulcs]=" & pt.SqlSzam(f.nAfaKulcs) & "," &
                           "[ÁFA neve]='" & pt.SqlT(f.cmb_AFA.Text) & "'," &
                           "[NETA számításhoz termékegység mennyisége]=" & pt.SqlSzam(dNETAszamitashozTermekegysegMennyisege) & "," &
                           "[NETA mértéke]=" & pt.SqlSzam(dNETAMerteke) & " " &
                           WHERE_Resz, False, nIDENTITY, True, 60, -1, "", "id")

        'gyári szám hozzáadása
        If f.Usrcmb_Tetel.cKivalasztashozHasznaltGyariszam <> "" And f.nPt_m_bizonylat_tetel_id = 0 Then
            ' The serial number row is added only for a new item (id 0) that was picked by its
            ' serial number, and it is linked through nIDENTITY.
            pt.SQL.Sql2Execute("INSERT INTO pt_m_bizonylat_tetel_gyariszam SET " _
                               & "[pt_m_bizonylat_tetel_id]=" & nIDENTITY & "," _
                               & "[Gyári szám]='" & pt.SqlT(f.Usrcmb_Tetel.cKivalasztashozHasznaltGyariszam) & "'", False, -1, True, 60, -1, "", "id")
        End If

        If f.nPt_m_bizonylat_tetel_id = 0 Then
            ' New items take their language fields by the id just returned from the insert.
            pt.NyelvmezokbeallitasaBizonylaton(nPt_m_bizonylat_fej_id, nIDENTITY)

            'ha ujrendelésűt terv ,modosítás módban van és befogadott rendelés bizonylatot nyitottunk meg
            'ekkor nem kerülne be az elvárt raktárkészletcsökkenés miatt a raktárkészletbe 
            'hanem csak beáll forrás hely változásnál és igy a rakszárkészlet hiányos lenne
            'azért hogy ez ne forduljon elő beállitjuk a helyett a foglalást az elvárt érték ellenében
            If lModositasMod = True And dtPt_t_bizonylat_tombok.Rows(0)("pt_x_bizonylattipus_id") = pt.Biztip.BejovoRendeles Then
                ' A reservation is made only for incoming orders opened in modify mode.
                Call pt_raktar.UjBizonylat2Foglalas(nPt_m_bizonylat_fej_id, True, nIDENTITY)
            End If
        Else
            pt.NyelvmezokbeallitasaBizonylaton(nPt_m_bizonylat_fej_id, f.nPt_m_bizonylat_tetel_id)

            'ha modosítás módban van és befogadott rendelés bizonylatot nyitottunk meg
            If lModositasMod = True And dtPt_t_bizonylat_tombok.Rows(0)("pt_x_bizonylattipus_id") = pt.Biztip.BejovoRendeles Then
                ' For an edited item, the old reservation is removed before a new one is built
                ' from the just-saved row, in that order.
                Call pt_raktar.ToroltBizonylattetel2Foglalas(f.nPt_m_bizonylat_tetel_id)
                Call pt_raktar.UjBizonylat2Foglalas(nPt_m_bizonylat_fej_id, True, f.nPt_m_bizonylat_tetel_id)
            End If
        End If

        'ha be van kapcsolva az IFA akkor itt kell létrehozni a tétel adatait
        If lSet_sql_chk_IFA_bekapcsolva = True Then
            ' IFA item creation runs only after the item row and its reservation are in place.
            Call IFA_TetelLetrehozasa()
        End If

        'visszaadja a tétel id-t
        Return nIDENTITY

    End Function
End Class
