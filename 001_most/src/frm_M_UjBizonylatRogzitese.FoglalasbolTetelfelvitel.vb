' Holds helper steps of the document entry form: customer list filling, currency and bank
' selection, pad reload, due date computation and check, serial number completeness, and adding
' items from the customer's stock reservations. Choosing a currency reloads
' dtPt_t_penznemekesbankszamlak and saves the header. Foglalasbol first makes sure the header row
' exists through FejlecLetrehozasaVagyModositasa, lets the user pick reservations, then inserts
' one item row per pick inside a single transaction. New rows are numbered after the highest
' existing Sorrend below the value kept for computed rows, so the computed rows stay last.
Partial Public Class frm_M_UjBizonylatRogzitese
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 2020.07.01-től minden számla adata NAV Online Számla köteles (a kelt nem módosítható).
    ''' </summary>
    Private ReadOnly d2020Jul1 As Date = New Date(2020, 7, 1)

    ''' <summary>
    ''' Számított (díj) tételsorok Sorrendje: mindig a bizonylat végén, nem átadandó tétel.
    ''' </summary>
    Private Enum TetelSor As Integer
        ''' <summary>
        ''' Used as an exclusive upper bound when numbering new items, so added rows sort before
        ''' computed ones.
        ''' </summary>
        SorrendUtolsoNapokTetele = nSorrendUtolsoLegyen
    End Enum

    Private Sub FillUgyfelCmb(cWhere As String)
        FillUgyfelCombo(cmb_Ugyfel, False, cWhere)
    End Sub

    ''' <summary>
    ''' A webes bizonylat feldolgozása a folyamatjelző ablak Dolgozz eseményében (az ablakot a feldolgozás zárja be).
    ''' </summary>
    Private Sub fc(ByRef f As frm_X_Dolgozom)
        WebesBizonylatfeldolgozasa_dolgozz()
    End Sub

    ''' <summary>
    ''' A bizonylat kiválasztott bankszámlája (pénznem) szerinti adatok betöltése és a fejléc mentése.
    ''' </summary>
    Private Sub cmb_Penznem_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Penznem.SelectedIndexChanged
        ' An empty or non-positive selection leaves the previous currency table in place.
        If Sval(cmb_Penznem.SelectedValue) <= 0 Then Exit Sub
        dtPt_t_penznemekesbankszamlak = SQL.Sql2DataTableP("SELECT * FROM pt_t_penznemekesbankszamlak WHERE [id]=? LIMIT 1", {CInt(Sval(cmb_Penznem.SelectedValue))}, False)
        ' With no row the table becomes Nothing, so later header saves return early until a valid
        ' currency is picked.
        If dtPt_t_penznemekesbankszamlak.Rows.Count = 0 Then dtPt_t_penznemekesbankszamlak = Nothing : Exit Sub
        FejlecLetrehozasaVagyModositasa()
    End Sub

    ''' <summary>
    ''' A tömb és a bizonylattípus adatainak újraolvasása a tömb azonosítója alapján.
    ''' </summary>
    Private Sub pt_t_bizonylat_tombok_id_Fill()
        dtPt_t_bizonylat_tombok = SQL.Sql2DataTableP("SELECT * FROM pt_t_bizonylat_tombok WHERE [id]=? LIMIT 1", {nPt_t_bizonylat_tombok_id}, False)
        ' Reads Rows(0) of the pad query, so the pad id must exist.
        dtPt_x_bizonylattipus = SQL.Sql2DataTableP("SELECT * FROM pt_x_bizonylattipus WHERE [id]=? LIMIT 1", {dtPt_t_bizonylat_tombok.Rows(0)("pt_x_bizonylattipus_id")}, False)
    End Sub

    ''' <summary>
    ''' Fizetési határidő = kelt (vagy bejelölve a teljesítés dátuma) + a megadott napok száma.
    ''' </summary>
    Private Sub FizetesiHataridoSzamol()
        Dim dAlap As Date = If(chk_FizetesiHataridoTeljesitesDatumatol.Checked, dtp_TeljesitesDatuma.Value, dtp_Kelt.Value)
        ' The time part is dropped before adding days, for example a base day plus 8 gives
        ' midnight eight days later.
        dtp_FizetesiHatarido.Value = dAlap.Date.AddDays(CDbl(nud_FizetesiHatarido.Value))
    End Sub

    ''' <summary>
    ''' A kelt változása után a határidő újraszámolása; ha így a kelt elé esik (teljesítéstől számolva), figyelmeztet.
    ''' </summary>
    Private Sub FizetesiHataridoEllEsFigyelmeztetes()
        ' Runs only after loading and while the due date field is shown.
        If Not lLoaded OrElse Not dtp_FizetesiHatarido.Visible Then Exit Sub
        FizetesiHataridoSzamol()
        ' Only date parts are compared, so a due date on the same day as the issue date passes.
        If dtp_FizetesiHatarido.Value.Date < dtp_Kelt.Value.Date Then
            SetError(dtp_FizetesiHatarido, ErrorProvider1, x("A fizetési határidő korábbi, mint a bizonylat kelte!"))
        End If
    End Sub

    ''' <summary>
    ''' Gyári számot használó, raktárból mozgó tételsorok (nPt_m_bizonylat_tetel_id = 0 esetén a
    ''' bizonylat összes ilyen sora) mennyiségnyi gyári számmal rendelkeznek-e; ha nem, jelzi a tételt.
    ''' </summary>
    Private Function GyariSzamAdatokRendben(nPt_m_bizonylat_tetel_id As Integer) As Boolean
        ' Counts non-empty serial numbers per item row, only for rows that use serial numbers and
        ' move from a warehouse. A positive item id adds a filter and a second parameter.
        Dim dt As DataTable = SQL.Sql2DataTableP("SELECT [Tétel megnevezés],[Mennyiség],(SELECT COUNT(*) FROM pt_m_bizonylat_tetel_gyariszam WHERE pt_m_bizonylat_tetel_gyariszam.[pt_m_bizonylat_tetel_id]=pt_v_m_bizonylat_tetel.[id] AND pt_m_bizonylat_tetel_gyariszam.[Gyári szám]<>'') AS [Megadott gyári számok] " &
                                                "FROM pt_v_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=? AND [Gyári szám használata]=TRUE AND [Forrás pt_t_raktarak_id]>0 " &
                                                If(nPt_m_bizonylat_tetel_id > 0, "AND [id]=? ", "") & "ORDER BY [Sorrend]",
                                                If(nPt_m_bizonylat_tetel_id > 0, New Object() {nPt_m_bizonylat_fej_id, nPt_m_bizonylat_tetel_id}, New Object() {nPt_m_bizonylat_fej_id}), False)
        For Each r As DataRow In dt.Rows
            ' The absolute quantity is used, so a quantity of -3 with 2 serial numbers fails just
            ' like +3, while 5 of 5 passes.
            If Sval(r("Megadott gyári számok")) < Math.Abs(Sval(r("Mennyiség"))) Then
                SetError(cmd_GyariSzamokMegadasa, ErrorProvider1, x("Nincs megadva minden gyári szám") & ": " & Strim(r("Tétel megnevezés"), "", False) &
                         " (" & Sval(r("Megadott gyári számok")) & " / " & Math.Abs(Sval(r("Mennyiség"))) & ")")
                ' Stops at the first failing row in Sorrend order, so only that item is reported.
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Tételek felvitele az ügyfél készletfoglalásaiból: a kijelölt foglalások tétele a foglalt
    ''' mennyiséggel és raktárral (Forrás raktár) kerül a bizonylatra, a foglalás ajánlott árán
    ''' (a bizonylat pénznemére számolva; ha nincs, a beállítások szerinti eladási áron). A
    ''' foglalás a bizonylat rögzítésekor csökken.
    ''' </summary>
    Private Sub Foglalasbol()
        HaMasbefejezteEztBizonylatotAkkorZarjaBeFormot()
        ' The previous call may close the form, so the rest is skipped once it is disposed.
        If Me.IsDisposed Then Exit Sub
        If Not FejlecOk() Then Exit Sub
        FejlecLetrehozasaVagyModositasa()
        ' The header save creates the row and its id. If the id is still zero or less, there is no
        ' header to attach items to.
        If nPt_m_bizonylat_fej_id <= 0 Then Exit Sub

        Dim f As New frm_x_GridbolValaszt_Adatlap
        f.Text = FoglalásbólToolStripMenuItem.Text
        f.Usr_Info_label1.Szoveg = x("Az ügyfél készletfoglalásai. A kijelölt foglalások tételei kerülnek a bizonylatra.")
        f.Usr_datagridview1.Adatfeltoltes("SELECT pt_t_tetel.[Megnevezés],pt_gy_keszlet_foglalas.[Lefoglalt mennyiség],pt_t_raktarak.[Raktár elnevezése],pt_gy_keszlet_foglalas.[Kiajánlott nettó ár]," &
                                          "pt_gy_keszlet_foglalas.[Kiajánlott nettó ár pénznem],pt_gy_keszlet_foglalas.[Lefoglalva eddig],pt_gy_keszlet_foglalas.[Megjegyzés],pt_gy_keszlet_foglalas.[id] " &
                                          "FROM pt_gy_keszlet_foglalas LEFT JOIN pt_t_tetel ON pt_t_tetel.[id]=pt_gy_keszlet_foglalas.[pt_t_tetel_id] " &
                                          "LEFT JOIN pt_t_raktarak ON pt_t_raktarak.[id]=pt_gy_keszlet_foglalas.[pt_t_raktarak_id] " &
                                          "WHERE pt_gy_keszlet_foglalas.[pt_t_ugyfel_id]=" & Sval(cmb_Ugyfel.SelectedValue) & " AND pt_gy_keszlet_foglalas.[Lefoglalt mennyiség]>0 " &
                                          "ORDER BY pt_gy_keszlet_foglalas.[Kelt]", Nothing, "", Nothing, Nothing, "", "", "", "", False)
        If ShowForm(f, ToolTip1, Me, FoglalásbólToolStripMenuItem, True, True) <> DialogResult.OK Then Exit Sub

        Dim cPenznem As String = SLeft(cmb_Penznem.Text, 3)
        ' The next number after this maximum goes to the first added item, keeping added items
        ' below the computed row value.
        Dim nSorrend As Integer = Sval(SQL.Sql2DataTableP("SELECT MAX([Sorrend]) FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=? AND [Sorrend]<?", {nPt_m_bizonylat_fej_id, TetelSor.SorrendUtolsoNapokTetele}).Rows(0)(0))
        Dolgozom(Me, True)
        SQL.BeginTransaction(FoglalásbólToolStripMenuItem.Text)
        For Each nFoglalasId As Integer In f.Usr_datagridview1.GetIDFromAllSelectedRows("id")
            ' Each reservation is read again by id, and Rows(0) assumes it still exists.
            Dim fo As DataRow = SQL.Sql2DataTableP("SELECT * FROM pt_gy_keszlet_foglalas WHERE [id]=? LIMIT 1", {nFoglalasId}).Rows(0)
            Dim dtTetel As DataTable = SQL.Sql2DataTableP("SELECT * FROM pt_v_t_tetel WHERE [id]=? LIMIT 1", {CInt(Sval(fo("pt_t_tetel_id")))})
            ' A reservation whose item is gone is skipped without using an order number.
            If dtTetel.Rows.Count = 0 Then Continue For
            Dim t As DataRow = dtTetel.Rows(0)
            Dim dtAfa As DataTable = SQL.Sql2DataTableP("SELECT * FROM pt_t_afakulcs WHERE [id]=? LIMIT 1", {CInt(Sval(t("pt_t_afakulcs_id")))})
            ' A missing VAT row gives a rate of 0 and an empty VAT name.
            Dim nAfaKulcs As Double = If(dtAfa.Rows.Count = 1, Sval(dtAfa.Rows(0)("ÁFA kulcs")), 0)
            Dim nMennyiseg As Double = Sval(fo("Lefoglalt mennyiség"))
            Dim nNetto As Double = Sval(fo("Kiajánlott nettó ár"))
            If nNetto > 0 Then
                ' A positive offered price is converted at the completion date rate. An empty
                ' price currency counts as the document currency.
                nNetto = AratszamolArfolyamon(nNetto, Strim(fo("Kiajánlott nettó ár pénznem"), cPenznem, False), cPenznem, dtp_TeljesitesDatuma.Value)
            Else
                ' A zero or negative offered price falls back to the price that the settings give
                ' for this item and customer.
                nNetto = TetelNettoEladasiEgysegaraBeallitasokSzerint(t("id"), Sval(cmb_Ugyfel.SelectedValue), cPenznem)
            End If
            nSorrend += 1
            ' Line values come from unit net times quantity, for example net 1000 and quantity 3
            ' give net 3000, with VAT and gross taken from Afa and Brutto of 3000. Secondary
            ' language fields start empty, and the warehouse comes from the reservation.
            SQL.Add2TransactionP("INSERT INTO pt_m_bizonylat_tetel SET [Sorrend]=?,[Forrás pt_t_raktarak_id]=?,[Kedvezmény szövege]='',[Kedvezmény százalék]=0," &
                                "[Tétel megnevezés elsődleges]='',[Tétel megnevezés másodlagos]='',[Mértékegység elsődleges]='',[Mértékegység másodlagos]='',[ÁFA neve elsődleges]='',[ÁFA neve másodlagos]=''," &
                                "[Besorolási szám]=?,[Vonalkód]=?,[Cikkszám]=?,[pt_m_bizonylat_fej_id]=?,[pt_t_tetel_id]=?,[Tétel megnevezés]=?," &
                                "[Megjegyzés]=?,[Mértékegység]=?,[pt_t_mennyisegiegyseg_id]=?,[Mennyiség]=?,[Tétel nettó egységár]=?,[Tétel bruttó egységár]=?," &
                                "[Tétel nettó érték]=?,[Tétel ÁFA érték]=?,[Tétel bruttó érték]=?,[pt_t_afakulcs_id]=?,[ÁFA kulcs]=?,[ÁFA neve]=?",
                                {nSorrend, CInt(Sval(fo("pt_t_raktarak_id"))), Strim(t("Besorolási szám")), Strim(t("Vonalkód")), Strim(t("Cikkszám")), nPt_m_bizonylat_fej_id, t("id"), Strim(t("Megnevezés")),
                                 Strim(fo("Megjegyzés"), "", False), Strim(t("Mértékegység")), CInt(Sval(t("pt_t_mennyisegiegyseg_id"))), nMennyiseg, nNetto, Brutto(nNetto, nAfaKulcs),
                                 nNetto * nMennyiseg, Afa(nNetto * nMennyiseg, nAfaKulcs), Brutto(nNetto * nMennyiseg, nAfaKulcs), CInt(Sval(t("pt_t_afakulcs_id"))), nAfaKulcs,
                                 Strim(If(dtAfa.Rows.Count = 1, dtAfa.Rows(0)("ÁFA neve"), ""))}, -1, -1, False, "id")
        Next
        SQL.EndTransaction()
        ' Items are shown again only after the transaction ends, so the list includes the new
        ' rows.
        TeteleketMutat(True)
        Dolgozom(Me, False)
    End Sub

End Class
