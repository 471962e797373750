' Loads a chosen item's data into the line-item form and fills the dependent fields. A barcode
' confirmed with Enter in the item combo is looked up in pt_t_tetel. A selection change reads the
' item's pt_v_t_tetel row into dtPt_v_t_tetel and fills unit, prices, discount, VAT, ledger
' numbers and the expiry and LOT controls from it. The selection handler branches on lRaktarMod:
' stock mode reads through frmOwnerRaktarBevet, otherwise through frmOwner and its customer and
' document-block tables. LejaratiDatumFeltolteseKiadaskor needs dtPt_v_t_tetel loaded first and is
' called from the selection handler for items with expiry handling.
Partial Public Class frm_M_UjBizonylatRogzitese_TetelAdatlap
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Acts only when barcode use is switched on and the released key is Enter; the combo text is
    ''' first replaced by what pt.BC returns, then matched exactly against the Vonalkód column.
    ''' </summary>
    Private Sub cmb_Tetel_KeyUp(sender As Object, e As KeyEventArgs)
        If lSet_sql_chk_VonalkodHasznalata And e.KeyCode = Keys.Enter Then

            'Vonalkóddal szűrés:
            Usrcmb_Tetel.Text = pt.BC(Usrcmb_Tetel.Text)


            ' Only exactly one matching row counts as a hit, so both an unknown barcode and
            ' several items sharing one barcode go to the error branch.
            Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [id] FROM pt_t_tetel WHERE [Vonalkód]='" & pt.SqlT(Usrcmb_Tetel.Text, -1, -1) & "'", False, Nothing)
            If dt.Rows.Count = 1 Then
                ErrorProvider1.Clear()

                ' After the item is selected, focus moves to the quantity box, and selecting from
                ' 0 with length 100 marks all of its text so the next typed quantity replaces it.
                Usrcmb_Tetel.SelectedValue = dt.Rows(0)("id")

                nud_Mennyiseg.Focus()
                nud_Mennyiseg.Select(0, 100)
            Else
                ' On a miss the combo text stays selected so the next scan overwrites it, and the
                ' error icon is attached to the combo's label.
                Usrcmb_Tetel.cmb_Kivalaszt.SelectAll()

                pt.SetError(Usrcmb_Tetel.lbl_Kivalaszt, ErrorProvider1, "Ismeretlen vonalkód!")

            End If
        End If
    End Sub

    Private Sub TetelSelectedIndexChanged(sender As Object, e As EventArgs)
        On Error GoTo HIBAKEZELES
        ' Nothing runs until the form sets lLoaded, so selection events raised while the form is
        ' being filled are ignored.
        If lLoaded = False Then Exit Sub

        ' Both error providers are cleared on each handled change so messages about the previous
        ' item do not remain.
        ErrorProvider1.Clear()
        err_Figyelmeztetes.Clear()

        ' A value that pt.Sval reads as positive goes to the item-loading branch; any other value
        ' falls to Case Else, which resets prices, discount, ledger number and note.
        If Usrcmb_Tetel.cmb_Kivalaszt.Visible Then
            Select Case pt.Sval(Usrcmb_Tetel.SelectedValue)
                Case Is > 0
                    ' The Static n keeps the last handled item id between calls, so a repeated
                    ' event for the same id exits without reloading anything.
                    Static n As Integer = -1

                    ' This parses as (SelectedIndex > 0) = False, so index 0 or -1 resets n to -1
                    ' and the first list entry is reloaded on every event; e.g. id 7 at index 3
                    ' loads once, then its repeat exits.
                    If Usrcmb_Tetel.cmb_Kivalaszt.SelectedIndex > 0 = False Then
                        n = -1
                    End If
                    If n = Usrcmb_Tetel.SelectedValue Then Exit Sub
                    n = Usrcmb_Tetel.SelectedValue

                    ' In stock mode cmb_FokonyviSzam is disabled here, which also makes the
                    ' ledger-number block further down skip.
                    If lRaktarMod Then
                        cmb_FokonyviSzam.Enabled = False
                        KirendelttetelekMegjelenitese()
                    End If

                    ' With no list index, only the unit, unit price and price-source tooltip are
                    ' cleared (the Else branch below).
                    If Usrcmb_Tetel.cmb_Kivalaszt.SelectedIndex >= 0 Then

                        ' dtPt_v_t_tetel is form-level state; the rest of this handler and
                        ' LejaratiDatumFeltolteseKiadaskor read it as Rows(0).
                        dtPt_v_t_tetel = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_t_tetel WHERE id=" & Usrcmb_Tetel.SelectedValue & " LIMIT 1", False, Nothing)

                        ' The packaging quantity label is shown only when the item has a nonzero
                        ' packaging unit id.
                        If pt.Sval(dtPt_v_t_tetel.Rows(0)("Csomagolási egység mértékegység pt_t_mennyisegiegyseg_id")) = 0 Then
                            lbl_CsomagolasraKiszamitottMennyiseg.Visible = False
                        Else
                            CsomagolasraKiszamitottMennyisegKiirasa()
                            lbl_CsomagolasraKiszamitottMennyiseg.Visible = True
                        End If
                        If Not lRaktarMod Then

                            ' Tiers are ordered by their Tól value so the tooltip lists them in
                            ' ascending order.
                            Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT pt_t_tetel_mennyisegi_kedvezmeny.*, pt_t_tetel.[Pénznem] FROM pt_t_tetel_mennyisegi_kedvezmeny LEFT JOIN pt_t_tetel ON pt_t_tetel.[id]=pt_t_tetel_mennyisegi_kedvezmeny.[pt_t_tetel_id] WHERE pt_t_tetel_mennyisegi_kedvezmeny.[pt_t_tetel_id]=" & Usrcmb_Tetel.SelectedValue & " ORDER BY pt_t_tetel_mennyisegi_kedvezmeny.[Tól]", False, Nothing)

                            If dt.Rows.Count > 0 Then
                                pct_MennyisegiKedvezmenyElerheto.Visible = True
                                Dim c As String = ""
                                c += "Mennyiségi kedvezmények:"
                                c += vbCrLf
                                ' Each tier gives one line "Tól-Ig: " followed by the fixed net
                                ' price and currency when that price is positive, else " -" and
                                ' the percentage; e.g. 10, 49, price 0, 5 percent gives "10-49:
                                ' -5%".
                                For i As Integer = 0 To dt.Rows.Count - 1
                                    c &= dt.Rows(i)("Tól")
                                    c += "-"
                                    c &= dt.Rows(i)("Ig")
                                    c += ": "
                                    If pt.Sval(dt.Rows(i)("Mennyiségi nettó egységár")) > 0 Then
                                        c += pt.PenzKiir(dt.Rows(i)("Mennyiségi nettó egységár"), True)
                                        c += " "
                                        c &= dt.Rows(i)("Pénznem")
                                    Else
                                        c += " -"
                                        c &= dt.Rows(i)("Kedvezmény százalék")
                                        c += "%"
                                    End If
                                    c += vbCrLf
                                Next
                                ToolTip1.SetToolTip(pct_MennyisegiKedvezmenyElerheto, c)
                            Else
                                pct_MennyisegiKedvezmenyElerheto.Visible = False
                            End If
                        End If

                        ' Expiry and LOT handling run only when pt.VanIlyenModul reports module 40
                        ' as present.
                        If pt.VanIlyenModul(40, False) Then
                            If pt.BVal(dtPt_v_t_tetel.Rows(0)("Lejárati dátum kezelése")) Then
                                ' The intake date picker is enabled but unchecked, so no date is
                                ' preset; the issue-side combo is filled from stock instead.
                                If dtp_LejaratiDatumBevetelezeskor.Visible Then
                                    dtp_LejaratiDatumBevetelezeskor.Enabled = True
                                    dtp_LejaratiDatumBevetelezeskor.Checked = False

                                End If

                                If cmb_LejaratiDatumKiadaskor.Visible Then
                                    cmb_LejaratiDatumKiadaskor.Enabled = True
                                    LejaratiDatumFeltolteseKiadaskor()
                                End If

                            Else
                                ' Items without expiry handling get both expiry controls disabled
                                ' whether or not they are visible.
                                cmb_LejaratiDatumKiadaskor.Enabled = False
                                dtp_LejaratiDatumBevetelezeskor.Enabled = False

                            End If
                            'LOT kezelése:
                            If pt.BVal(dtPt_v_t_tetel.Rows(0)("LOT kezelése")) Then

                                'Lejárati dátumnál land koordinálom, hogy melyik "cmb" legyen enbled és visible.
                                If nForras_Pt_t_raktarak_id > 0 Or Not lRaktarMod Then
                                    ' A nonzero source warehouse id counts as True here and is
                                    ' copied into cmb_Raktar before LotSzamFeltolteseKiadaskor
                                    ' runs.
                                    If nForras_Pt_t_raktarak_id Then
                                        cmb_Raktar.SelectedValue = nForras_Pt_t_raktarak_id
                                    End If
                                    LotSzamFeltolteseKiadaskor()

                                Else
                                    ' Stock mode without a source warehouse only enables the LOT
                                    ' label and combo without filling them.
                                    lbl_LotSzam.Enabled = True
                                    cmb_LotSzam.Enabled = True
                                End If
                            Else
                                lbl_LotSzam.Enabled = False
                                cmb_LotSzam.Enabled = False
                            End If
                            ' For a move into an own warehouse with the average-price setting on,
                            ' the unit price is the source warehouse's stored average purchase
                            ' price converted from the bookkeeping currency into the document
                            ' currency at Now; no stock row gives 0.
                            If lRaktarMod AndAlso frmOwnerRaktarBevet.rdo_SajatRaktar.Checked AndAlso pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloAlapjan("set_sql_chk_RaktarKoziMozgasnalEgysegarLegyenAzAtlagosBeszerzesi", 0)) Then
                                Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [Csúsztatott nettó beszerzési átlagár KV] FROM pt_v_raktar_keszlet WHERE [pt_t_tetel_id]=" & pt.Sval(Usrcmb_Tetel.SelectedValue) & " AND [pt_t_raktarak_id]=" & pt.Sval(frmOwnerRaktarBevet.usrcmb_Forras.SelectedValue) & " LIMIT 1", False, Nothing)
                                If dt.Rows.Count = 1 Then
                                    nud_EarNetto.Value = pt.AratszamolArfolyamon(pt.Sval(dt.Rows(0)("Csúsztatott nettó beszerzési átlagár KV")), pt.drPt_t_cegadatok("Könyvvezetés pénznem"), frmOwnerRaktarBevet.cmb_Penznem.Text, Now, False, -1)
                                Else
                                    nud_EarNetto.Value = 0
                                End If
                            End If

                        End If

                        txt_PenznemtetelTorzsben.Text = dtPt_v_t_tetel.Rows(0)("Pénznem")

                        ' When chk_RaktarNeVonjaLe is editable it follows the item's Szolgáltatás
                        ' flag; a non-service item also re-enables the warehouse combo.
                        If chk_RaktarNeVonjaLe.Enabled Then
                            If pt.BVal(dtPt_v_t_tetel.Rows(0)("Szolgáltatás")) Then
                                chk_RaktarNeVonjaLe.CheckState = CheckState.Checked

                            Else
                                chk_RaktarNeVonjaLe.CheckState = CheckState.Unchecked
                                cmb_Raktar.Enabled = True

                            End If
                        End If


                        ' A Szolgáltatás item has its warehouse selection cleared whenever the
                        ' warehouse combo is enabled.
                        If pt.BVal(dtPt_v_t_tetel.Rows(0)("Szolgáltatás")) AndAlso cmb_Raktar.Enabled Then
                            cmb_Raktar.SelectedIndex = -1
                        End If


                        ' The ledger list is rebuilt from the item's multi-line field, one trimmed
                        ' entry per CRLF-separated line; only a single entry is preselected, so
                        ' "A" CRLF "B" gives two entries and no selection.
                        If cmb_FokonyviSzam.Enabled Then
                            If pt.Strim(dtPt_v_t_tetel.Rows(0)("Főkönyvi számok"), "", False) = "" Then
                                cmb_FokonyviSzam.Items.Clear()
                                cmb_FokonyviSzam.Text = ""

                            Else

                                cmb_FokonyviSzam.Items.Clear()
                                cmb_FokonyviSzam.Text = ""

                                Dim T() = Split(dtPt_v_t_tetel.Rows(0)("Főkönyvi számok"), vbCrLf)
                                For i As Integer = 0 To UBound(T)
                                    cmb_FokonyviSzam.Items.Add(pt.Strim(T(i), "", False))

                                Next
                                If cmb_FokonyviSzam.Items.Count = 1 Then
                                    cmb_FokonyviSzam.SelectedIndex = 0
                                End If
                            End If
                        End If

                        cCikkszam = pt.Strim(dtPt_v_t_tetel.Rows(0)("Cikkszám"), "", False)
                        If Not lRaktarMod Then
                            ' The item's note is copied only when the owner's document block has
                            ' this option set.
                            If frmOwner.dtPt_t_bizonylat_tombok.Rows(0)("Tételtörzsben beállított megjegyzés átvétele bizonylatra") = True Then
                                txt_Megjegyzes.Text = pt.Strim(dtPt_v_t_tetel.Rows(0)("Tétel megjegyzés"), "", False)
                            End If
                        End If
                        ' Users whose profile hides purchase prices see 0 instead of the master
                        ' purchase price.
                        If CBool(pt.dtPt_v_t_felhasznalo.Rows(0)("Beszerzési árak elrejtése")) = True Then
                            nud_BeszerzesiArNettoTorzsben.Value = 0
                        Else
                            nud_BeszerzesiArNettoTorzsben.Value = dtPt_v_t_tetel.Rows(0)("Beszerzési nettó egységár")
                        End If
                        nud_EladasiArNettoTorzsben.Value = pt.Sval(dtPt_v_t_tetel.Rows(0)("Eladási nettó egységár"))


                        ' Outside stock mode the master sale price can be replaced twice: first by
                        ' a positive customer price-category price, then, with the purchase-price
                        ' setting on, by the settings-based price, which wins when both apply.
                        If Not lRaktarMod Then
                            Dim f As Single = 0
                            ' The customer table is taken from the owner form when it has not been
                            ' set yet.
                            If IsNothing(dtPt_t_ugyfel) Then
                                dtPt_t_ugyfel = frmOwner.dtPt_t_ugyfel
                            End If
                            If dtPt_t_ugyfel.Rows(0)("pt_t_arkategoria_csoport_id") > 0 Then
                                f = pt.UgyfelArkategoriaAra(dtPt_v_t_tetel.Rows(0)("id"), dtPt_t_ugyfel.Rows(0)("pt_t_arkategoria_csoport_id"))
                                If f > 0 Then
                                    nud_EladasiArNettoTorzsben.Value = f
                                End If
                            End If
                            If CBool(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_BeszerzesiArbolSzamoljonEladasiArat", "")) = True Then
                                nud_EladasiArNettoTorzsben.Value = pt.TetelNettoEladasiEgysegaraBeallitasokSzerint(dtPt_v_t_tetel.Rows(0)("id"), dtPt_t_ugyfel.Rows(0)("id"), txt_Penznem.Text, cArMeghatarozasModja)

                            End If

                        End If

                        txt_Mertekegyseg.Text = pt.Strim(dtPt_v_t_tetel.Rows(0)("Mértékegység"), "", False)
                        ' The unit's id is kept in the Tag next to its displayed name.
                        txt_Mertekegyseg.Tag = dtPt_v_t_tetel.Rows(0)("pt_t_mennyisegiegyseg_id")

                        ' DBNull leaves DecimalPlaces unchanged; true forces whole quantities,
                        ' false applies the configured number of decimals.
                        If Not IsDBNull(dtPt_v_t_tetel.Rows(0)("Csak egész lehet")) Then
                            If dtPt_v_t_tetel.Rows(0)("Csak egész lehet") Then
                                nud_Mennyiseg.DecimalPlaces = 0
                            Else
                                nud_Mennyiseg.DecimalPlaces = pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_nud_MennyisegTizedeseinekSzama", "")
                            End If
                        End If

                        'Ha nem egyezik a bizonylat és egység pénzneme:
                        Usr_ArfolyamBeviteliMezo1.Ini(txt_PenznemtetelTorzsben.Text, pt.Snow(False, False), cFrmOwner_Penznem)

                        ' A value of -1 means no default VAT is fixed for this document, so the
                        ' item's own VAT name is selected; otherwise the fixed VAT is used and
                        ' chk_AfaRogzitesKovetkezoTetelre is ticked.
                        If pt.nAlapertelmezettAfaEzenBizonylaton_Id = -1 Then
                            pt.CmbSelect(cmb_AFA, pt.Strim(dtPt_v_t_tetel.Rows(0)("ÁFA neve"), "", False), False, False)
                        Else
                            cmb_AFA.SelectedValue = pt.nAlapertelmezettAfaEzenBizonylaton_Id
                            chk_AfaRogzitesKovetkezoTetelre.CheckState = CheckState.Checked
                        End If

                        ' Called directly so its recalculation also runs when the VAT selection
                        ' did not change and so raised no event.
                        cmb_AFA_SelectedIndexChanged(cmb_AFA, EventArgs.Empty)

                        Dim lVan_e_kedvezmeny_termek_csoportra As Boolean = False

                        If Not lRaktarMod Then
                            If Not IsNothing(frmOwner) Then

                                ' cArMeghatarozasModja is reset so the price-source tooltip
                                ' describes only this item.
                                dtPt_t_ugyfel = frmOwner.dtPt_t_ugyfel
                                cArMeghatarozasModja = ""
                                ' A nonzero discount still set from earlier is run through its
                                ' change handler and marks the price source as a percentage
                                ' discount before being replaced below.
                                If nud_Kedvezmeny.Value <> 0 Then
                                    nud_Kedvezmeny_ValueChanged(nud_Kedvezmeny, EventArgs.Empty)
                                    cArMeghatarozasModja = pt_dic.x("Százalékos kedvezmény")

                                End If
                                ' A customer discount for the item's group takes precedence over
                                ' the customer's general percentage; e.g. group 10 and general 5
                                ' gives 10.
                                Dim cSqlParancs As String = "SELECT * FROM pt_t_ugyfel_tetelcsoport_kedvezmeny WHERE pt_t_ugyfel_id=" & pt.Sval(frmOwner.cmb_Ugyfel.SelectedValue) & " AND [pt_t_tetel_csoport_id]=" & dtPt_v_t_tetel.Rows(0)("pt_t_tetel_csoport_id") & " " & "LIMIT 1"

                                Dim dt2 As DataTable = pt.SQL.Sql2DataTable(cSqlParancs, False, Nothing)


                                If dt2.Rows.Count = 1 Then
                                    nud_Kedvezmeny.Value = dt2.Rows(0)("Kedvezmény")
                                Else
                                    nud_Kedvezmeny.Value = pt.Sval(dtPt_t_ugyfel.Rows(0)("Kedvezmény százaléka"))
                                End If

                                'Kedvezmény lekérésének ellenörzése, hogy egyb legyen levonva csak a számlán
                                Dim cNettoEladasiAr As Double

                                ' If the customer wants the discount only once on the invoice and
                                ' this document type is not Szamla, the line discount is zeroed
                                ' and the base price is the master sale price converted into the
                                ' document currency.
                                If pt.BVal(dtPt_t_ugyfel.Rows(0)("Kedvezmény csak a számlán legyen egyben levonva")) = True And frmOwner.dtPt_t_bizonylat_tombok.Rows(0)("pt_x_bizonylattipus_id") <> pt.Biztip.Szamla Then
                                    nud_Kedvezmeny.Value = 0
                                    cNettoEladasiAr = pt.AratszamolArfolyamon(nud_EladasiArNettoTorzsben.Value, txt_PenznemtetelTorzsben.Text, txt_Penznem.Text, Now, False, -1)

                                Else
                                    cNettoEladasiAr = pt.TetelNettoEladasiEgysegaraBeallitasokSzerint(dtPt_v_t_tetel.Rows(0)("id"), dtPt_t_ugyfel.Rows(0)("id"), txt_Penznem.Text, cArMeghatarozasModja)

                                End If
                                ' The computed price is kept in the Tag even when the visible unit
                                ' price is not overwritten.
                                nud_EarNetto.Tag = cNettoEladasiAr
                                ' While lbl_NETA_info is visible the unit price is left as it is;
                                ' a KimenoRendeles document uses the master purchase price instead
                                ' of the computed sale price.
                                If Not lbl_NETA_info.Visible Then
                                    Select Case frmOwner.dtPt_t_bizonylat_tombok.Rows(0)("pt_x_bizonylattipus_id")
                                        Case pt.Biztip.KimenoRendeles
                                            nud_EarNetto.Value = dtPt_v_t_tetel.Rows(0)("Beszerzési nettó egységár")
                                        Case Else
                                            nud_EarNetto.Value = cNettoEladasiAr
                                    End Select

                                End If
                                ToolTip1.SetToolTip(img_ArForrasInfo, cArMeghatarozasModja)
                            End If
                        Else
                            ' Stock mode rereads purchase price and currency from pt_t_tetel and
                            ' relabels the price field as a purchase price.
                            Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [Beszerzési nettó egységár],[Pénznem] FROM pt_t_tetel WHERE [id]=" & pt.Sval(Usrcmb_Tetel.SelectedValue) & " LIMIT 1", False, Nothing)

                            lbl_Arkategoria.Text = "Beszerzési nettó:"
                            If dt.Rows.Count = 1 Then
                                txt_PenznemtetelTorzsben.Text = dt.Rows(0)("Pénznem")
                                If CBool(pt.dtPt_v_t_felhasznalo.Rows(0)("Beszerzési árak elrejtése")) = True Then
                                    nud_BeszerzesiArNettoTorzsben.Value = 0
                                Else
                                    nud_BeszerzesiArNettoTorzsben.Value = dt.Rows(0)("Beszerzési nettó egységár")
                                End If
                                nud_EladasiArNettoTorzsben.Value = pt.Sval(dtPt_v_t_tetel.Rows(0)("Eladási nettó egységár"))
                            Else
                                nud_BeszerzesiArNettoTorzsben.Value = 0
                            End If

                            ' On supplier intake with the last-purchase-price setting on, the unit
                            ' price becomes the displayed purchase price converted at
                            ' dArfolyamDatuma, which is 0 when prices are hidden.
                            If frmOwnerRaktarBevet.rdo_Beszallito.Checked AndAlso pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_RaktarBevetelezeskorUtolsoBeszerzesiArFeklinalasa", "") Then
                                nud_EarNetto.Value = pt.AratszamolArfolyamon(nud_BeszerzesiArNettoTorzsben.Value, txt_PenznemtetelTorzsben.Text, txt_Penznem.Text, dArfolyamDatuma, False, -1)
                            End If

                            dt.Dispose()

                        End If

                        If txt_Penznem.Text <> dtPt_v_t_tetel.Rows(0)("Pénznem") And Not Usr_ArfolyamBeviteliMezo1.ArfolyamBeallitva() Then

                        End If

                    Else
                        ' Reached when no list index is selected: unit and unit price are cleared.
                        txt_Mertekegyseg.Text = ""
                        nud_EarNetto.Value = 0

                        ToolTip1.SetToolTip(img_ArForrasInfo, pt_dic.x(""))
                    End If

                ' A non-positive selection clears all price fields, discount, ledger number and
                ' note, then recomputes totals through OsszesentSzamol.
                Case Else
                    nud_BeszerzesiArNettoTorzsben.Value = 0
                    nud_BeszerzesiArBruttoTorzsben.Value = 0
                    nud_EladasiArNettoTorzsben.Value = 0
                    nud_EladasiArBruttoTorzsben.Value = 0
                    nud_Kedvezmeny.Value = 0
                    cmb_FokonyviSzam.Items.Clear()
                    cmb_FokonyviSzam.Text = ""
                    txt_Megjegyzes.Text = ""
                    nud_EarNetto.Value = 0
                    nud_EarBrutto.Value = 0
                    OsszesentSzamol()

            End Select
        End If

        Exit Sub
HIBAKEZELES:
        ' The exception is reported and Err cleared, so the handler ends normally after any
        ' runtime error.
        pt.HibaUz("Tétel kiválasztása közben nem várt hiba történt.", Err.GetException, False, True, False, "")
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Fills cmb_LejaratiDatumKiadaskor with the item's stock expiry dates; the guard exits below
    ''' leave the combo untouched when the item or warehouse context is not ready.
    ''' </summary>
    Public Sub LejaratiDatumFeltolteseKiadaskor()

        If chk_RaktarNeVonjaLe.CheckState = CheckState.Checked And Not lRaktarMod Then

            'Ez azért kell, hogw ha töltgeti a lejárati dátumot, akkor mire odaér, hogy csinálna vele valamit, addigra disabled és felesleges számszázelemekkel tölti fel.
            cmb_LejaratiDatumKiadaskor.Enabled = False
            lbl_LejaratiDatumKiadaskorEsbevetelkor.Enabled = False
            Exit Sub
        End If

        ' Stock mode needs a source warehouse, other modes need a selected cmb_Raktar, and in both
        ' the loaded item table must hold exactly one row.
        If nForras_Pt_t_raktarak_id = 0 And lRaktarMod Then
            Exit Sub
        End If

        If IsNothing(dtPt_v_t_tetel) Then
            Exit Sub
        End If

        If dtPt_v_t_tetel.Rows.Count <> 1 Then
            Exit Sub
        End If
        If cmb_Raktar.SelectedIndex < 0 And Not lRaktarMod Then
            Exit Sub
        End If


        If pt.BVal(dtPt_v_t_tetel.Rows(0)("Lejárati dátum kezelése")) Then
            cmb_LejaratiDatumKiadaskor.Enabled = True
            lbl_LejaratiDatumKiadaskorEsbevetelkor.Enabled = True
            Dim cMennyisegMegnevezes As String = ""

            ' Each entry is the expiry date followed by the quantity in parentheses, with the row
            ' id as value; rows from the selected or the source warehouse both qualify, and
            ' "Összes" is passed as an extra entry text.
            pt.SQL.Sql2ComboBox("SELECT [Lejárati dátum] || " & cMennyisegMegnevezes & " ' (' || [Mennyiség] || ')',[id] FROM pt_v_raktar_keszlet_lejaratidatum WHERE [pt_t_tetel_id]=" & dtPt_v_t_tetel.Rows(0)("pt_t_tetel_id") & " " & "AND ([pt_t_raktarak_id]=" & pt.Sval(cmb_Raktar.SelectedValue) & " OR [pt_t_raktarak_id]=" & nForras_Pt_t_raktarak_id & ")", cmb_LejaratiDatumKiadaskor, Nothing, False, "", "Összes")
            ' With expiry dates listed, LOT-managed items also get their LOT controls enabled.
            If pt.BVal(dtPt_v_t_tetel.Rows(0)("LOT kezelése")) Then
                lbl_LotSzam.Enabled = True
                cmb_LotSzam.Enabled = True
            End If
        Else
            ' Items without expiry handling get the issue-side expiry combo and its label
            ' disabled.
            cmb_LejaratiDatumKiadaskor.Enabled = False
            lbl_LejaratiDatumKiadaskorEsbevetelkor.Enabled = False
        End If

    End Sub


End Class
