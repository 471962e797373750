' Saves stock-movement line items from an item-entry form into pt_raktar_mozgas_tetel, links stock
' reservations to them, and keeps the temporary movement header's totals in step. Both item-saving
' methods build one INSERT or UPDATE statement, chosen by whether the form carries an existing
' item id. Both then call FejlecSzamolasa, which re-sums the header's items and writes the totals
' and the exchange rate into the header row flagged tmp. They share nPt_raktar_mozgas_fej_id,
' nPt_raktar_mozgas_tetel_id_lastinserted and the lLoaded guard. FelkeszBizonylatTorlese deletes
' the user's tmp headers in one transaction. ForrasChanged reacts to a new source according to the
' checked radio button.
Partial Public Class frm_r_BevetelezesKiadas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A zero or negative item id on the form means a new row. The same SET list serves both the
    ''' INSERT and the UPDATE, and only the UPDATE gets a WHERE clause at the end.
    ''' </summary>
    Private Sub TetelFelvitelVagyModosit(f As frm_M_UjBizonylatRogzitese_TetelAdatlap)
        If Not lLoaded Then Exit Sub

        Dim c_sql As String
        If f.nPt_raktar_mozgas_tetel_id <= 0 Then
            c_sql = "INSERT INTO pt_raktar_mozgas_tetel SET "
            ' The label count is written only on insert, so editing an item leaves its existing
            ' label count unchanged.
            c_sql &= "[Nyomtatandó címkék száma]=0,"
        Else
            c_sql = "UPDATE pt_raktar_mozgas_tetel Set "
        End If
        c_sql &= "[pt_raktar_mozgas_fej_id]=" & Me.nPt_raktar_mozgas_fej_id & ","
        c_sql &= "[Tétel megnevezés]='" & pt.SqlT(pt.Id2Megnevezes(f.Usrcmb_Tetel.SelectedValue, "pt_t_tetel", "Megnevezés")) & "',"
        c_sql &= "[pt_t_tetel_id]=" & f.Usrcmb_Tetel.SelectedValue & ","
        c_sql &= "[Mértékegység]='" & pt.SqlT(f.txt_Mertekegyseg.Text) & "',"
        c_sql &= "[Mennyiség]=" & pt.SqlSzam(f.nud_Mennyiseg.Value, False) & ","
        c_sql &= "[Cikkszám]='" & pt.SqlT(f.cCikkszam) & "',"
        c_sql &= "[Tétel nettó egységár]=" & pt.SqlSzam(f.nud_EarNetto.Value, False) & ","
        c_sql &= "[Tétel bruttó egységár]=" & pt.SqlSzam(f.nud_EarBrutto.Value, False) & ","
        c_sql &= "[Tétel nettó érték]=" & pt.SqlSzam(f.nud_OsszNettoErtek.Value, False) & ","
        c_sql &= "[Tétel ÁFA érték]=" & pt.SqlSzam(f.nud_OsszAfaErtek.Value, False) & ","
        c_sql &= "[Tétel bruttó érték]=" & pt.SqlSzam(f.nud_OsszBruttoErtek.Value, False) & ","
        c_sql &= "[Tétel megjegyzés]='" & pt.SqlT(f.txt_Megjegyzes.Text) & "',"
        c_sql &= "[ÁFA kulcs]=" & pt.SqlSzam(f.nAfaKulcs, False) & ","
        ' This fragment has no trailing comma. Each optional column below starts with its own
        ' leading comma, so the SET list stays valid whichever of them are added.
        c_sql &= "[ÁFA neve]='" & pt.SqlT(f.cmb_AFA.Text) & "' "
        ' For a supplier receipt, the expiry date comes from the form's date picker, and only when
        ' that picker is enabled.
        If rdo_Beszallito.Checked And f.dtp_LejaratiDatumBevetelezeskor.Enabled Then
            c_sql &= ",[Lejárati dátum]='" & pt.SQL.SqlDatum(f.dtp_LejaratiDatumBevetelezeskor.Value, False) & "' "
        End If

        ' When issuing from the own warehouse, the combo holds the id of a row in
        ' pt_raktar_keszlet_lejaratidatum, and the expiry date is copied from that row.
        If rdo_SajatRaktar.Checked And pt.Sval(f.cmb_LejaratiDatumKiadaskor.SelectedValue) > 0 Then
            'Lekérdezzük a keszlet tablabol
            Dim dtTmp2 As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_raktar_keszlet_lejaratidatum WHERE [id]=" & f.cmb_LejaratiDatumKiadaskor.SelectedValue & " " & "LIMIT 1")
            ' If no such row exists, the column is left out, so an update keeps the item's
            ' previous expiry date.
            If dtTmp2.Rows.Count = 1 Then
                c_sql &= ",[Lejárati dátum]='" & pt.SQL.SqlDatum(CDate(dtTmp2.Rows(0).Item("Lejárati dátum"))) & "' "
            End If
        End If

        If f.cmb_LotSzam.Enabled Then
            c_sql &= ",[LOT szám]='" & pt.SqlT(f.cmb_LotSzam.Text) & "' "
        End If
        ' The WHERE clause relies on the trailing space of the previous fragment to separate it
        ' from the SET list.
        If f.nPt_raktar_mozgas_tetel_id > 0 Then
            c_sql &= "WHERE [id]=" & f.nPt_raktar_mozgas_tetel_id
        End If
        ' Reset before the call so that an id left from an earlier save is not reused. The
        ' reservation loop falls back to the form's item id when this is still 0.
        nPt_raktar_mozgas_tetel_id_lastinserted = 0
        pt.SQL.Sql2Execute(c_sql, False, nPt_raktar_mozgas_tetel_id_lastinserted)

        'Töröljuk a foglalásból, ez újrafoglaltatik
        If f.nPt_raktar_mozgas_tetel_id > 0 Then
            'Töröljuk a foglalásokat
            pt.SQL.Sql2Execute("DELETE FROM pt_gy_keszlet_foglalas WHERE [pt_raktar_mozgas_tetel_id]=" & f.nPt_raktar_mozgas_tetel_id & " " & "AND [pt_raktar_mozgas_tetel_id]<>0 ")
        End If

        'Ha a bizonylatról átvétel történik, akkor a lefoglalás a nem beérkezett rendelésfeladott tételekbe kerül!!
        Dim nOssz As Double = 0
        Dim dt As DataTable
        Dim cPenznem_Egyseg_ea As String = ""
        ' There are five reservation slots, with controls found by name suffix 1 to 5. A slot is
        ' skipped when it has no customer or its quantity is zero or less. For an edited item, the
        ' reservations deleted above are recreated here.
        For n As Integer = 1 To 5
            Dim Usrcmb_Foglalasba_Ugyfel As usr_ComboKeresovel =
                    pt.GetControl(f, "Usrcmb_Foglalasba_Ugyfel_" & n)
            If Usrcmb_Foglalasba_Ugyfel.SelectedValue > 0 Then
                Dim Nud_Foglalas_Mennyiseg As NumericUpDown =
                        pt.GetControl(f, "nud_Foglalasba_Mennyiseg_" & n)
                If Nud_Foglalas_Mennyiseg.Value <= 0 Then Continue For
                ' This fallback applies when the save produced no new id, for example on an
                ' update. The reservations then point at the edited item.
                If Me.nPt_raktar_mozgas_tetel_id_lastinserted = 0 Then
                    Me.nPt_raktar_mozgas_tetel_id_lastinserted =
                            f.nPt_raktar_mozgas_tetel_id
                End If
                'Lefoglaljuk az összes rendelésfeladott, de még be nem érkezett tételenként a legutolsó árazással!!
                dt = pt.SQL.Sql2DataTable("SELECT * FROM pt_r_rendelesre_feladott_tetelek WHERE [pt_t_tetel_id]=" & f.Usrcmb_Tetel.SelectedValue & " AND [pt_t_ugyfel_id]=" & Usrcmb_Foglalasba_Ugyfel.SelectedValue & " AND [Beérkezett mennyiség]<[Mennyiség] ORDER BY ID DESC LIMIT 1")
                ' The offered price comes from the newest line of this item for this customer
                ' whose received quantity is still below its ordered quantity.
                If dt.Rows.Count = 1 Then
                    nOssz = pt.Sval(dt.Rows(0).Item("Kiajánlott nettó ár"))
                    cPenznem_Egyseg_ea = pt.Strim(dt.Rows(0).Item("Kiajánlott nettó ár pénznem"))
                Else
                    ' With no open order line, the price is taken from the settings, always in
                    ' HUF.
                    nOssz = pt.TetelNettoEladasiEgysegaraBeallitasokSzerint(f.Usrcmb_Tetel.SelectedValue, Usrcmb_Foglalasba_Ugyfel.SelectedValue, "HUF")
                    cPenznem_Egyseg_ea = "HUF" 'Beállítások szerint csak HUF létezik
                End If

                ' The reservation is tied to the movement item, so the document-item id is 0. The
                ' date is now, the user comes from the first row of the user table, and the
                ' warehouse is the target warehouse.
                pt.SQL.Sql2Execute("INSERT INTO pt_gy_keszlet_foglalas SET " &
                                    "[Kelt]='" & pt.SQL.SqlDatum(Now(), , True) & "'," &
                                    "[pt_t_felhasznalo_id]=" & pt.dtPt_v_t_felhasznalo.Rows(0).Item("id") & "," &
                                    "[pt_t_tetel_id]=" & f.Usrcmb_Tetel.SelectedValue & "," &
                                    "[pt_t_raktarak_id]=" & cmb_CelRaktar.SelectedValue & "," &
                                    "[Lefoglalt mennyiség]=" & pt.SqlSzam(Nud_Foglalas_Mennyiseg.Value, False) & "," &
                                    "[pt_t_ugyfel_id]=" & Usrcmb_Foglalasba_Ugyfel.SelectedValue & "," &
                                    "[pt_m_bizonylat_tetel_id]=0," &
                                    "[pt_raktar_mozgas_tetel_id]=" & Me.nPt_raktar_mozgas_tetel_id_lastinserted & "," &
                                    "[Kiajánlott nettó ár]=" & pt.SqlSzam(nOssz, False) & "," &
                                    "[Kiajánlott nettó ár pénznem]='" & pt.SqlT(cPenznem_Egyseg_ea) & "'," &
                                    "[Lefoglalva eddig]='" & pt.SQL.SqlDatum(f.dtp_FoglalasEddig.Value, True, False) & "'" &
                                    "")
            End If
        Next

        ' Header totals are recomputed after every item save.
        Me.FejlecSzamolasa()
    End Sub

    ''' <summary>
    ''' Variant for the tour-vehicle item picker. It uses the same column mapping but no label
    ''' count, an empty note and no LOT number, and it creates no reservations.
    ''' </summary>
    Private Sub TetelFelvitelVagyModosit_TuraKocsin(f As frm_tura_ujbizonylat_tetelvalaszto)
        If Not lLoaded Then Exit Sub

        Dim c_sql As String
        If f.nPt_raktar_mozgas_tetel_id <= 0 Then
            c_sql = "INSERT INTO pt_raktar_mozgas_tetel SET "
        Else
            c_sql = "UPDATE pt_raktar_mozgas_tetel SET "
        End If
        c_sql &= "[pt_raktar_mozgas_fej_id]=" & Me.nPt_raktar_mozgas_fej_id & ","
        c_sql &= "[Tétel megnevezés]='" & pt.SqlT(pt.Id2Megnevezes(f.Usr_cmbTetel.SelectedValue, "pt_t_tetel", "Megnevezés")) & "',"
        c_sql &= "[pt_t_tetel_id]=" & f.Usr_cmbTetel.SelectedValue & ","
        c_sql &= "[Mértékegység]='" & pt.SqlT(f.txt_Mertekegyseg.Text) & "',"
        c_sql &= "[Mennyiség]=" & pt.SqlSzam(f.nud_Mennyiseg.Value, False) & ","
        c_sql &= "[Cikkszám]='" & pt.SqlT(f.cCikkszam) & "',"

        c_sql &= "[Tétel nettó egységár]=" & pt.SqlSzam(f.nud_EgysegarNetto.Value, False) & ","
        c_sql &= "[Tétel bruttó egységár]=" & pt.SqlSzam(f.nud_EgysegarBrutto.Value, False) & ","
        c_sql &= "[Tétel nettó érték]=" & pt.SqlSzam(f.nud_OsszNettoErtek.Value, False) & ","
        c_sql &= "[Tétel ÁFA érték]=" & pt.SqlSzam(f.nud_OsszAfaErtek.Value, False) & ","
        c_sql &= "[Tétel bruttó érték]=" & pt.SqlSzam(f.nud_OsszBruttoErtek.Value, False) & ","

        c_sql &= "[Tétel megjegyzés]='" & pt.SqlT("") & "',"
        ' The VAT rate is read from row 0 of the form's VAT table, so that table must hold at
        ' least one row.
        c_sql &= "[ÁFA kulcs]=" & pt.SqlSzam(f.dtPt_t_afakulcs.Rows(0).Item("ÁFA kulcs"), False) & ","
        c_sql &= "[ÁFA neve]='" & pt.SqlT(f.cmb_Afa.Text) & "' "

        ' The expiry date is written whenever the picker is enabled, whichever radio button is
        ' checked.
        If f.dtp_LejaratiDatum.Enabled Then
            c_sql &= ",[Lejárati dátum]='" & pt.SQL.SqlDatum(f.dtp_LejaratiDatum.Value, False) & "' "
        End If

        If f.nPt_raktar_mozgas_tetel_id > 0 Then
            c_sql &= "WHERE [id]=" & f.nPt_raktar_mozgas_tetel_id
        End If
        ' Reset before the call so that an id from an earlier save is not carried over.
        nPt_raktar_mozgas_tetel_id_lastinserted = 0

        pt.SQL.Sql2Execute(c_sql, False, nPt_raktar_mozgas_tetel_id_lastinserted)

        ' Header totals are recomputed after every item save.
        Me.FejlecSzamolasa()
    End Sub

    ''' <summary>
    ''' SUM without GROUP BY returns one row even when the header has no items. In that case the
    ''' sums are NULL and pass through the same Sval conversion before being written.
    ''' </summary>
    Public Sub FejlecSzamolasa()
        Dim nNettoErtek As Double = 0
        Dim nAfaErtek As Double = 0
        Dim nBruttoErtek As Double = 0
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT SUM([Tétel nettó érték]) AS [Tétel nettó érték],SUM([Tétel bruttó érték]) AS [Tétel bruttó érték],SUM([Tétel ÁFA érték]) AS [Tétel ÁFA érték] FROM pt_raktar_mozgas_tetel WHERE [pt_raktar_mozgas_fej_id]=" & Me.nPt_raktar_mozgas_fej_id)
        If dt.Rows.Count = 1 Then
            nNettoErtek = pt.Sval(dt.Rows(0).Item("Tétel nettó érték"))
            nBruttoErtek = pt.Sval(dt.Rows(0).Item("Tétel bruttó érték"))
            nAfaErtek = pt.Sval(dt.Rows(0).Item("Tétel ÁFA érték"))
        End If

        Dim c As String = ""
        c &= "UPDATE pt_raktar_mozgas_fej SET "
        c &= "[Bizonylat nettó érték]=" & pt.SqlSzam(nNettoErtek, False) & ","
        c &= "[Bizonylat ÁFA érték]=" & pt.SqlSzam(nAfaErtek, False) & ","
        c &= "[Bizonylat bruttó érték]=" & pt.SqlSzam(nBruttoErtek, False) & ","

        ' The exchange rate is the bookkeeping rate from the rate entry control, and the currency
        ' is the company's bookkeeping currency.
        c &= "[Árfolyam]=" & pt.SqlSzam(Me.Usr_ArfolyamBeviteliMezo1.KonyvvezetesiArfolyamOda, False) & ","
        c &= "[Pénznem KV]='" & pt.drPt_t_cegadatok.Item("Könyvvezetés pénznem") & "' "
        ' Only a header still flagged tmp is updated, so a finalized header is never changed here.
        c &= "WHERE [id]=" & nPt_raktar_mozgas_fej_id & " AND [tmp]=TRUE"
        pt.SQL.Sql2Execute(c)
    End Sub

    ''' <summary>
    ''' Each currency change re-initializes the rate control with the new currency and the document
    ''' date.
    ''' </summary>
    Private Sub cmb_Penznem_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Penznem.SelectedIndexChanged
        Me.Usr_ArfolyamBeviteliMezo1.Ini(Me.cmb_Penznem.Text, dtp_Kelt.Value, "")
    End Sub

    ''' <summary>
    ''' Returns True at once when the user has no tmp headers, True after a successful commit, and
    ''' False when the transaction fails. The header id is reset to -1 only on success.
    ''' </summary>
    Public Function FelkeszBizonylatTorlese() As Boolean
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [id] FROM pt_raktar_mozgas_fej WHERE [tmp]=TRUE AND pt_t_felhasznalo_id=" & pt.dtPt_v_t_felhasznalo.Rows(0).Item("id"))
        If dt.Rows.Count = 0 Then Return True
        ' The Cancel button's tooltip text is passed as the first argument of BeginTransaction.
        pt.SQL.BeginTransaction(ToolTip1.GetToolTip(Me.cmd_Megsem), IsolationLevel.ReadCommitted, Nothing)
        Dim n As Integer
        For n = 0 To dt.Rows.Count - 1
            'Először a foglalásokat töröljük
            Dim dtTetelek As DataTable = pt.SQL.Sql2DataTableTranzakcioban("SELECT [id] FROM pt_raktar_mozgas_tetel WHERE [pt_raktar_mozgas_fej_id]=" & pt.Sval(dt.Rows(n).Item("id")))
            Dim nn As Integer
            For nn = 0 To dtTetelek.Rows.Count - 1
                pt.SQL.Add2Transaction("DELETE FROM pt_gy_keszlet_foglalas WHERE [pt_raktar_mozgas_tetel_id]=" & dtTetelek.Rows(nn).Item("id") & " " & "")
            Next
            ' Besides the items of this header, this also removes items whose header id is 0 or
            ' -1.
            pt.SQL.Add2Transaction("DELETE FROM pt_raktar_mozgas_tetel WHERE [pt_raktar_mozgas_fej_id]=" & dt.Rows(n).Item("id") & " " & "OR [pt_raktar_mozgas_fej_id]=0 " & "OR [pt_raktar_mozgas_fej_id]=-1 "
                                   )

            ' The header is deleted last, after its dependent rows.
            pt.SQL.Add2Transaction("DELETE FROM pt_raktar_mozgas_fej WHERE [id]=" & dt.Rows(n).Item("id") & "")

        Next
        ' The queued deletes take effect only if EndTransaction reports success.
        If pt.SQL.EndTransaction = True Then
            Me.nPt_raktar_mozgas_fej_id = -1
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub lnk_UjUgyfelfelvitele_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

    End Sub

    Private Sub ForrasChanged()
        If Not lLoaded Then Exit Sub
        ' This Static value survives between calls and holds the last customer the question was
        ' asked about. It starts at -1, so the prompt appears at most once per newly chosen
        ' customer.
        Static nPt_t_ugyfel_id_KimenoRendeleseknelKiirva As Integer = -1
        If Me.rdo_Beszallito.Checked = True Then

            If pt.Sval(Me.usrcmb_Forras.SelectedValue) > 0 _
                    AndAlso nPt_t_ugyfel_id_KimenoRendeleseknelKiirva <> pt.Sval(Me.usrcmb_Forras.SelectedValue) Then
                'Csak akkor kérdezzünk rá arra, hogy szeretne-e kimenő bizonylatot választani, ha az ügyfélnek van még nem bevételezett kimenő rendelése!!
                Dim c As String = ""
                ' Counts document items from the past year for this customer with type id 6 whose
                ' quantity exceeds the total received quantity.
                c = c & "SELECT COUNT(*) "
                c = c & "FROM pt_v_m_bizonylat_tetel "
                c = c & "WHERE [Kelt]>='" & pt.SQL.SqlDatum(Now.AddYears(-1), , True) & "' "
                c = c & "AND [pt_t_ugyfel_id]=" & pt.Sval(Me.usrcmb_Forras.SelectedValue) & " "
                c = c & "AND [pt_x_bizonylattipus_id]=" & 6 & " "
                c = c & "AND [Mennyiség] > [Összes bevételezett mennyiség] "
                Dim dt As DataTable = pt.SQL.Sql2DataTable(c)
                ' The customer id is remembered only when such items exist, and the user may then
                ' open the outgoing-order picker.
                If pt.Sval(dt.Rows(0).Item(0)) > 0 Then
                    'Van egy olyan a bizonylatai, ahol elfogadott kimenő ajánlatból még van mit kiadni!!
                    nPt_t_ugyfel_id_KimenoRendeleseknelKiirva = pt.Sval(Me.usrcmb_Forras.SelectedValue)
                    If pt_MsgBox.MsgBox(pt_dic.x("Az ügyfélnek van nem bevételezett kimenő rendelése.") & vbCrLf & pt_dic.x("Kimenő rendelés kiválasztása?"), MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                        Me.Kimenorendeles_LinkClicked()
                    End If
                End If
            End If
        End If
        ' With the own-warehouse option, the source is a warehouse, and it becomes the default
        ' warehouse id.
        If Me.rdo_SajatRaktar.Checked = True Then
            nPt_t_raktarak_id_alap = pt.Sval(Me.usrcmb_Forras.SelectedValue)
        End If
        ' With the from-document option, the header id is reset to -1 before
        ' BevetelezesBizonylatrol loads the chosen document.
        If Me.rdo_Bizonylatrol.Checked And rdo_Bizonylatrol.Enabled Then
            If pt.Sval(Me.usrcmb_Forras.SelectedValue) > 0 Then
                Me.nPt_raktar_mozgas_fej_id = -1
                Me.BevetelezesBizonylatrol()
            End If
        End If
    End Sub

End Class
