' Prepares the item-entry dialog once, on the first tick of tmr_Load, either for a line of a
' document owned by frm_M_UjBizonylatRogzitese or, when lRaktarMod is set or no such owner exists,
' for a warehouse movement owned by frm_r_BevetelezesKiadas. The tick handler applies user rights
' and module 40 settings, fills the group, warehouse and VAT combos, and then loads an edited line
' from pt_v_m_bizonylat_tetel or pt_raktar_mozgas_tetel, or a cloned line from
' pt_m_bizonylat_tetel. The warehouse checkbox and the warehouse combo handlers refill the expiry
' and LOT lists whenever the stock source changes. The handlers share lRaktarMod, lLoaded,
' frmOwner, frmOwnerRaktarBevet and dtPt_v_t_tetel, and the price boxes are linked because every
' net price change recalculates the gross price.
Partial Public Class frm_M_UjBizonylatRogzitese_TetelAdatlap
    Inherits Form

    Private Sub tmr_Focus_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' The timer is switched off before any work, so the load sequence runs once; otherwise
        ' every interval would query the database again and overwrite what the user typed.
        tmr_Load.Enabled = False
        If lRaktarMod Then
            ' The setting is read with an empty default, and the quantity is zeroed only in
            ' warehouse mode when the setting is truthy.
            If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_RaktarBevetelezeskorMennyisegNullaLegyen", "") Then
                nud_Mennyiseg.Value = 0
            End If
            ' The reservation deadline defaults to one week from now, for example a load on the
            ' 3rd gives the 10th at the same time of day.
            dtp_FoglalasEddig.Value = Now.AddDays(7)
            KirendelttetelekMegjelenitese()

        Else
            ' Without the FELVITEL right on the warehouse receipt menu, the warehouse cannot be
            ' chosen and the line is fixed to not deduct stock.
            If Not pt.VanJoga(pt.frm_Main_ref.BevételezésRaktárbaToolStripMenuItem, "FELVITEL") Then
                cmb_Raktar.Enabled = False
                chk_RaktarNeVonjaLe.Enabled = False
                chk_RaktarNeVonjaLe.CheckState = CheckState.Checked
            End If

            ' In document mode the owner must be a frm_M_UjBizonylatRogzitese: CType throws for
            ' any other type, and the next line reads frmOwner's controls.
            If IsNothing(frmOwner) Then frmOwner = CType(Me.Owner, frm_M_UjBizonylatRogzitese)

            ' When the type combo's value is not 1 and the document block's "Tételek csak
            ' készletről" flag is set, the checkbox is locked unchecked, so the line must be taken
            ' from stock.
            If frmOwner.cmb_ElolegVagyVegszamla.SelectedValue <> 1 AndAlso frmOwner.dtPt_t_bizonylat_tombok.Rows(0).Item("Tételek csak készletről") Then

                chk_RaktarNeVonjaLe.Enabled = False
                chk_RaktarNeVonjaLe.CheckState = CheckState.Unchecked

            End If

            ' The incoming-items reservation tab is removed outside warehouse mode.
            Me.TabControl1.TabPages.Remove(Me.tp_beerKezettTetelekFoglalasba)

            ' The net and gross sales price boxes follow the same user flag, so either both are
            ' editable or neither is.
            nud_EarBrutto.ReadOnly = Not BVal(dtPt_v_t_felhasznalo.Rows(0).Item("Eladási árat módosíthat"))
            nud_EarNetto.ReadOnly = Not BVal(dtPt_v_t_felhasznalo.Rows(0).Item("Eladási árat módosíthat"))

            If nud_EarBrutto.ReadOnly Then
                nud_EarBrutto.Enabled = False
                nud_EarNetto.Enabled = False
                ' Locked price boxes copy the colours of the read-only master purchase price box,
                ' so they look the same as it does.
                nud_EarBrutto.BackColor = nud_BeszerzesiArBruttoTorzsben.BackColor
                nud_EarNetto.BackColor = nud_BeszerzesiArBruttoTorzsben.BackColor
                nud_EarBrutto.ForeColor = nud_BeszerzesiArBruttoTorzsben.ForeColor
                nud_EarNetto.ForeColor = nud_BeszerzesiArBruttoTorzsben.ForeColor
            End If
        End If


        ' Expiry and LOT controls appear only with module 40 and their own settings enabled;
        ' otherwise they stay as designed.
        If VanIlyenModul(40, False) Then

            If VanIlyenModul(40, False) And
                    pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_lejaratiDatumKezelese", "") Then

                lbl_LejaratiDatumKiadaskorEsbevetelkor.Visible = True
                ' A source warehouse id of 0 in warehouse mode counts as a receipt: a date picker
                ' is shown for a new expiry date. In every other case a combo is shown to choose
                ' among expiry dates with quantities.
                If nForras_Pt_t_raktarak_id = 0 And lRaktarMod Then

                    lbl_LejaratiDatumKiadaskorEsbevetelkor.Text = "Lejárati dátum:"
                    dtp_LejaratiDatumBevetelezeskor.Visible = True
                    ' Only the date part of now is kept, so the default expiry is today at
                    ' 00:00:00.
                    dtp_LejaratiDatumBevetelezeskor.Value = New Date(Now.Year, Now.Month, Now.Day, 0, 0, 0)
                Else
                    lbl_LejaratiDatumKiadaskorEsbevetelkor.Text = "Lejárati dátum (mennyiség):"
                    cmb_LejaratiDatumKiadaskor.Visible = True
                End If
            End If

            If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_LOTkezelese", "") Then

                lbl_LotSzam.Visible = True

                ' On receipt the LOT combo is Simple, so a new LOT number can be typed, starting
                ' empty. On issue it is a DropDownList, so only listed entries can be chosen.
                If nForras_Pt_t_raktarak_id = 0 And lRaktarMod Then
                    lbl_LotSzam.Text = "LOT szám:"
                    cmb_LotSzam.Visible = True
                    cmb_LotSzam.Text = ""
                    cmb_LotSzam.DropDownStyle = ComboBoxStyle.Simple
                Else
                    lbl_LotSzam.Text = "LOT szám (menny):"
                    cmb_LotSzam.DropDownStyle = ComboBoxStyle.DropDownList
                    lbl_LotSzam.Visible = True
                    cmb_LotSzam.Visible = True
                End If
            End If


        End If

        ' Warehouse mode always deducts stock and preselects the source warehouse passed in
        ' through nForras_Pt_t_raktarak_id.
        If lRaktarMod Then
            chk_RaktarNeVonjaLe.CheckState = CheckState.Unchecked
            cmb_Raktar.SelectedValue = nForras_Pt_t_raktarak_id
        End If
        FormForm(Me, ErrorProvider1, ToolTip1)


        TabPage1.Text = Text

        ' The wait cursor stays on until the load steps near the end of this handler have run.
        Cursor = Cursors.WaitCursor
        UseWaitCursor = True

        ' Unit prices use the configured unit-price decimals, while the three total boxes are set
        ' to 2 decimals further down.
        nud_BeszerzesiArBruttoTorzsben.DecimalPlaces = nEgységárTizedesekSzáma
        nud_EarNetto.DecimalPlaces = nEgységárTizedesekSzáma
        nud_EarBrutto.DecimalPlaces = nEgységárTizedesekSzáma

        If Not pt.VanIlyenModul(40, False) Then
            lbl_Raktarneve.Enabled = False
            lnk_Keszlet.Enabled = False
        End If


        cTetelKivalaszoMezo = pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_cmb_TetelKivalasztasaUjBizonylatKeszitesekor", "")

        ' The owner's runtime class name decides which owner reference is set. Any other owner
        ' leaves both references as they were.
        If IsNothing(Me.Owner) = False Then
            Select Case Me.Owner.GetType.Name.ToString
                Case "frm_M_UjBizonylatRogzitese"
                    frmOwner = CType(Me.Owner, frm_M_UjBizonylatRogzitese)
                Case "frm_r_BevetelezesKiadas"
                    frmOwnerRaktarBevet = CType(Me.Owner, frm_r_BevetelezesKiadas)
                Case Else
            End Select
        End If

        sql.Sql2ComboBox("SELECT [Tétel csoport], [id] FROM pt_t_tetel_csoport ORDER BY pt_t_tetel_csoport.[Tétel csoport] ", cmb_tetelEsSzolgaltatasCsoport, Nothing, True, "Tétel csoport", "Összes")

        ' With a single entry in the group combo there is nothing to choose, so the combo and its
        ' label are disabled.
        If cmb_tetelEsSzolgaltatasCsoport.Items.Count = 1 Then
            cmb_tetelEsSzolgaltatasCsoport.Enabled = False
            lbl_TetelEsSzolgaltatasCsoport.Enabled = False
        Else
            If Not lRaktarMod Then
                ' The previous group is selected, and the group handler is called directly while
                ' lLoaded is True. The flag is then reset to False.
                If frmOwner.nPt_t_tetel_csoport_id_elozo > 0 Then
                    cmb_tetelEsSzolgaltatasCsoport.SelectedValue = frmOwner.nPt_t_tetel_csoport_id_elozo
                    lLoaded = True
                    cmb_tetelEsSzolgaltatasCsoport_SelectedIndexChanged(Me, EventArgs.Empty)
                    lLoaded = False
                End If
                ' When both are set, the group of the previously used item wins over the earlier
                ' group value because it is assigned second.
                If frmOwner.nElozoTetelhezHasznalt_pt_t_tetel_csoport_id > 0 Then
                    cmb_tetelEsSzolgaltatasCsoport.SelectedValue = frmOwner.nElozoTetelhezHasznalt_pt_t_tetel_csoport_id
                End If
            Else
                ' In warehouse mode the owner is taken again from Owner without a type check.
                frmOwnerRaktarBevet = Me.Owner
                If Not IsNothing(frmOwnerRaktarBevet) Then
                    If frmOwnerRaktarBevet.nElozoTetelhezHasznalt_pt_t_tetel_csoport_id > 0 Then
                        cmb_tetelEsSzolgaltatasCsoport.SelectedValue = frmOwnerRaktarBevet.nElozoTetelhezHasznalt_pt_t_tetel_csoport_id
                    End If
                End If
            End If
        End If

        cTetelKivalaszoMezo = pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_cmb_TetelKivalasztasaUjBizonylatKeszitesekor", "")

        ' Creating a new item from the picker is allowed only with the "Felvitel" right on the
        ' items menu.
        Usrcmb_Tetel.FelvitelMegengedett = pt.VanJoga(frm_Main.TételekÉsSzolgáltatásokToolStripMenuItem, "Felvitel")
        ' Both the index and the value are cleared, so no item is preselected.
        Usrcmb_Tetel.cmb_Kivalaszt.SelectedIndex = -1
        Usrcmb_Tetel.cmb_Kivalaszt.SelectedValue = -1
        nud_EarNetto.Value = 0


        ' Discount mode defaults to 1. The three settings are checked in order, and the first that
        ' reads 1 sets mode 1, 2 or 3.
        nKedvezmenySzamitasModja = 1
        If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_KedvNyomtat_EgyszeruenVonjaLeListaarbol", "") = 1 Then
            nKedvezmenySzamitasModja = 1
        Else
            If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_KedvNyomtat_TetelAlaNegativban", "") = 1 Then
                nKedvezmenySzamitasModja = 2
            Else
                If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_KedvNyomtat_MegjegyzesbeFuzve", "") = 1 Then
                    nKedvezmenySzamitasModja = 3
                End If
            End If
        End If


        ' A warehouse other than the default may be offered only when the document type is
        ' Szallito or Szamla.
        Dim lLehetEltérő As Boolean = False

        If Not IsNothing(frmOwner) Then
            If frmOwner.dtPt_t_bizonylat_tombok.Rows(0).Item("pt_x_bizonylattipus_id") = Biztip.Szallito Or
            frmOwner.dtPt_t_bizonylat_tombok.Rows(0).Item("pt_x_bizonylattipus_id") = Biztip.Szamla Then
                lLehetEltérő = True
            End If
        End If

        If pt.VanIlyenModul(40, False) And lLehetEltérő Then
            ' The list holds only permitted, active warehouses that are not tour vehicle stock. A
            ' source id such as 5 adds "AND [id]=5", so only that warehouse remains.
            sql.Sql2ComboBox("SELECT [Raktár elnevezése],[id] FROM pt_t_raktarak WHERE " & W_RaktarakEngedelyei("id") & " AND [Túra gépkocsi készlete]=FALSE AND [Aktív]=TRUE " &
                             IIf(nForras_Pt_t_raktarak_id > 0, "AND [id]=" & nForras_Pt_t_raktarak_id & " ", "") &
                             "ORDER BY [Raktár elnevezése]", cmb_Raktar, Nothing, False, "", "Összes")

            cmb_Raktar.SelectedIndex = -1

            ' With no warehouse the line cannot deduct stock. With one warehouse it is selected.
            ' With more, the default warehouse is selected, and the previous item's warehouse then
            ' overrides it.
            If cmb_Raktar.Items.Count = 0 Then
                chk_RaktarNeVonjaLe.Enabled = False
                chk_RaktarNeVonjaLe.CheckState = CheckState.Checked
            End If

            If cmb_Raktar.Items.Count = 1 Then
                cmb_Raktar.SelectedIndex = 0
            End If

            If cmb_Raktar.Items.Count > 1 Then

                Dim _dt As DataTable = sql.Sql2DataTable("SELECT [id] FROM pt_t_raktarak WHERE [Alapértelmezett] LIMIT 1", False, Nothing)
                If _dt.Rows.Count = 1 Then
                    pt.CmbSelectByValue(cmb_Raktar, _dt.Rows(0).Item("id"))
                End If
                _dt.Dispose()

            End If

            If IsNothing(frmOwner) = False Then
                If frmOwner.nElozoTetelhezHasznalt_pt_t_raktarak_id > 0 Then
                    cmb_Raktar.SelectedValue = frmOwner.nElozoTetelhezHasznalt_pt_t_raktarak_id
                End If
            End If

        Else
            lbl_Raktarneve.Enabled = False
        End If

        ' The master price and the three totals are always read-only, because they are computed.
        NumericUpDownReadOnly(nud_BeszerzesiArBruttoTorzsben, True)
        NumericUpDownReadOnly(nud_OsszNettoErtek, True)
        NumericUpDownReadOnly(nud_OsszAfaErtek, True)
        NumericUpDownReadOnly(nud_OsszBruttoErtek, True)

        nud_Kedvezmeny.Value = 0


        If Not IsNothing(frmOwner) Then
            ' The customer's discount percentage becomes the default discount, and it stays 0 when
            ' the customer row is not found.
            dtPt_t_ugyfel = sql.Sql2DataTable("SELECT * FROM pt_t_ugyfel WHERE id=" & Sval(frmOwner.cmb_Ugyfel.SelectedValue) & " LIMIT 1", False, Nothing)
            If dtPt_t_ugyfel.Rows.Count = 1 Then
                nud_Kedvezmeny.Value = Sval(dtPt_t_ugyfel.Rows(0).Item("Kedvezmény százaléka"))
            End If

            gtp_Egyeb.Text = pt_dic.x("Eladási árak és mennyiségek")
        Else
            ' Without a document owner the form switches to warehouse mode, hides the discount and
            ' captions the tab for purchase prices.
            lRaktarMod = True
            nud_Kedvezmeny.Visible = False
            lbl_Kedvezmeny.Visible = False
            gtp_Egyeb.Text = pt_dic.x("Beszerzési árak és mennyiségek")
        End If

        If nPt_t_penznemekesbankszamlak_id > 0 Then
            ' The currency row is expected to exist. Its decimal flag gives 2 decimals, or 0 when
            ' the flag is off. With no account id the form falls back to HUF with 0 decimals.
            dtPt_t_penznemekesbankszamlak = sql.Sql2DataTable("SELECT * FROM pt_t_penznemekesbankszamlak WHERE id=" & nPt_t_penznemekesbankszamlak_id, False, Nothing)
            txt_Penznem.Text = dtPt_t_penznemekesbankszamlak.Rows(0).Item("Pénznem")
            nPenznemTizedes = IIf(dtPt_t_penznemekesbankszamlak.Rows(0).Item("Tizedesek használata"), 2, 0)
        Else
            txt_Penznem.Text = "HUF"
            nPenznemTizedes = 0
        End If

        If lRaktarMod Then
            cFrmOwner_Penznem = frmOwnerRaktarBevet.cmb_Penznem.Text
        Else
            ' In document mode only the first three characters of the owner's currency text are
            ' kept, so a text beginning "EUR" gives "EUR".
            cFrmOwner_Penznem = pt.SLeft(frmOwner.cmb_Penznem.Text, 3)
        End If


        nud_OsszAfaErtek.DecimalPlaces = 2
        nud_OsszBruttoErtek.DecimalPlaces = 2
        nud_OsszNettoErtek.DecimalPlaces = 2

        Usrcmb_Tetel.cmb_Kivalaszt.SelectedIndex = -1

        sql.Sql2ComboBox("SELECT [ÁFA neve],id FROM pt_t_afakulcs WHERE [Aktív]=TRUE ORDER BY 1",
                         cmb_AFA, "", False, "ÁFA neve", "Összes")
        ' A value of -1 means the document has no default VAT. Any other id is preselected, and
        ' the carry-to-next-line box is checked.
        If Not nAlapertelmezettAfaEzenBizonylaton_Id = -1 Then
            cmb_AFA.SelectedValue = nAlapertelmezettAfaEzenBizonylaton_Id
            chk_AfaRogzitesKovetkezoTetelre.CheckState = CheckState.Checked
        End If

        Dim dt_Bizonylat_Tetel As DataTable = Nothing
        FillTetelek(0)

        ' An existing document line is loaded with lLoaded already True. The item's group is
        ' selected before the item itself.
        If Not lRaktarMod And nPt_m_bizonylat_tetel_id > 0 Then
            lLoaded = True
            dt_Bizonylat_Tetel = sql.Sql2DataTable("SELECT * FROM pt_v_m_bizonylat_tetel WHERE [id]=" & nPt_m_bizonylat_tetel_id, False, Nothing)

            If cmb_tetelEsSzolgaltatasCsoport.Enabled Then
                dtPt_v_t_tetel = sql.Sql2DataTable("SELECT pt_t_tetel_csoport_id FROM pt_t_tetel WHERE [id]=" & dt_Bizonylat_Tetel.Rows(0).Item("pt_t_tetel_id") & " " &
                                                   "LIMIT 1", False, Nothing)
                If dtPt_v_t_tetel.Rows.Count = 1 Then
                    cmb_tetelEsSzolgaltatasCsoport.SelectedValue = dtPt_v_t_tetel.Rows(0).Item(0)
                End If
                dtPt_v_t_tetel.Dispose()
            End If


            ' The setting value "Megnevezés" is mapped to the column name "Tétel megnevezés".
            If cTetelKivalaszoMezo = "Megnevezés" Then cTetelKivalaszoMezo = "Tétel megnevezés"


            Usrcmb_Tetel.SelectedValue = dt_Bizonylat_Tetel.Rows(0).Item("pt_t_tetel_id")
        End If

        If cmb_Raktar.Enabled And Not IsNothing(dt_Bizonylat_Tetel) Then
            ' A stored source warehouse id above 0 is restored. Zero means the line did not deduct
            ' stock, so the checkbox is checked.
            If dt_Bizonylat_Tetel.Rows(0).Item("Forrás pt_t_raktarak_id") > 0 Then
                cmb_Raktar.SelectedValue = dt_Bizonylat_Tetel.Rows(0).Item("Forrás pt_t_raktarak_id")
            Else
                chk_RaktarNeVonjaLe.CheckState = CheckState.Checked
            End If

        End If

        If Not IsNothing(dt_Bizonylat_Tetel) Then
            ' The net price is set before the VAT and the gross price. Setting the net price
            ' recalculates the gross, so writing the stored gross afterwards keeps the saved
            ' value.
            nud_Kedvezmeny.Value = dt_Bizonylat_Tetel.Rows(0).Item("Kedvezmény százalék")
            nud_EarNetto.Value = dt_Bizonylat_Tetel.Rows(0).Item("Tétel nettó egységár")
            CmbSelect(cmb_AFA, Strim(dt_Bizonylat_Tetel.Rows(0).Item("ÁFA neve"), "", False), False, False)
            nud_EarBrutto.Value = dt_Bizonylat_Tetel.Rows(0).Item("Tétel bruttó egységár")
            nud_Mennyiseg.Value = dt_Bizonylat_Tetel.Rows(0).Item("Mennyiség")
            txt_Megjegyzes.Text = Strim(dt_Bizonylat_Tetel.Rows(0).Item("Megjegyzés"), "", False)
            ' The item's ledger choices are filled above; the stored ledger number is kept.
            cmb_FokonyviSzam.Text = Strim(dt_Bizonylat_Tetel.Rows(0).Item("Főkönyvi szám"), "", False)
        End If


        ' For a warehouse movement line, the stored expiry date is restored only when the picker
        ' is visible and enabled and the value is not null.
        If lRaktarMod And nPt_raktar_mozgas_tetel_id > 0 Then
            dt_Bizonylat_Tetel = sql.Sql2DataTable("SELECT * FROM pt_raktar_mozgas_tetel WHERE [id]=" & nPt_raktar_mozgas_tetel_id, False, Nothing)
            lLoaded = True
            Usrcmb_Tetel.SelectedValue = dt_Bizonylat_Tetel.Rows(0).Item("pt_t_tetel_id")
            nud_EarNetto.Value = dt_Bizonylat_Tetel.Rows(0).Item("Tétel nettó egységár")
            CmbSelect(cmb_AFA, Strim(dt_Bizonylat_Tetel.Rows(0).Item("ÁFA neve"), "", False), False, False)
            nud_EarBrutto.Value = dt_Bizonylat_Tetel.Rows(0).Item("Tétel bruttó egységár")
            nud_Mennyiseg.Value = dt_Bizonylat_Tetel.Rows(0).Item("Mennyiség")
            txt_Megjegyzes.Text = Strim(dt_Bizonylat_Tetel.Rows(0).Item("Tétel megjegyzés"), "", False)
            If dtp_LejaratiDatumBevetelezeskor.Visible And dtp_LejaratiDatumBevetelezeskor.Enabled Then
                If Not IsDBNull(dt_Bizonylat_Tetel.Rows(0).Item("Lejárati dátum")) Then
                    dtp_LejaratiDatumBevetelezeskor.Value = dt_Bizonylat_Tetel.Rows(0).Item("Lejárati dátum")
                End If
            End If
        End If


        'Kedvezménytétel feldogozása
        If nPt_m_bizonylat_tetel_id > 0 Then
            ' A discount line linked to this line stores the percentage at the end of its name.
            ' For example "Kedvezmény 10%" loses the last character and becomes " 10" from its
            ' last space, which gives 10 and mode 2.
            Dim dt As DataTable = sql.Sql2DataTable("SELECT [Tétel megnevezés] FROM pt_m_bizonylat_tetel " &
                                                     "WHERE [pt_m_bizonylat_tetel_id kedvezménye]=" & nPt_m_bizonylat_tetel_id & " " &
                                                     "LIMIT 1", False, Nothing)
            If dt.Rows.Count = 1 Then
                Dim cszöveg As String = Strim(dt.Rows(0).Item("Tétel megnevezés"), "", False)
                cszöveg = Mid(cszöveg, 1, cszöveg.Length - 1)
                cszöveg = Mid(cszöveg, InStrRev(cszöveg, " "))
                nKedvezmenySzamitasModja = 2
                nud_Kedvezmeny.Value = Sval(cszöveg)
            End If
            ' A stored discount text overrides that result with mode 3. Two trailing characters
            ' are dropped, so a text ending in "15%)" yields 15.
            If Strim(dt_Bizonylat_Tetel.Rows(0).Item("Kedvezmény szövege"), "", False) <> "" Then
                Dim cszöveg As String = Strim(dt_Bizonylat_Tetel.Rows(0).Item("Kedvezmény szövege"), "", False)
                cszöveg = Mid(cszöveg, 1, cszöveg.Length - 2)
                cszöveg = Mid(cszöveg, InStrRev(cszöveg, " "))
                nKedvezmenySzamitasModja = 3
                nud_Kedvezmeny.Value = Sval(cszöveg)
            End If

        End If

        ' Loading is done, so the normal cursor returns and focus moves to the item picker.
        UseWaitCursor = False
        Cursor = Cursors.Arrow
        Usrcmb_Tetel.cmb_Kivalaszt.Focus()

        RaktarEngedTilt()

        ' From here lLoaded stays True. A cloned line then fills the item, the warehouse (or no
        ' deduction when the id is 0), the quantity, the discount, the net price and the note.
        lLoaded = True
        If nKlonozott_pt_m_bizonylat_tetel_id > 0 Then
            Dim dt As DataTable = sql.Sql2DataTable("SELECT * from pt_m_bizonylat_tetel WHERE [id]=" & nKlonozott_pt_m_bizonylat_tetel_id & " LIMIT 1", False, Nothing)
            Usrcmb_Tetel.SelectedValue = dt.Rows(0).Item("pt_t_tetel_id")
            If Sval(dt.Rows(0).Item("Forrás pt_t_raktarak_id")) = 0 Then
                chk_RaktarNeVonjaLe.CheckState = CheckState.Checked
            Else
                cmb_Raktar.SelectedValue = dt.Rows(0).Item("Forrás pt_t_raktarak_id")
            End If
            nud_Mennyiseg.Value = dt.Rows(0).Item("Mennyiség")
            nud_Kedvezmeny.Value = dt.Rows(0).Item("Kedvezmény százalék")
            nud_EarNetto.Value = dt.Rows(0).Item("Tétel nettó egységár")
            txt_Megjegyzes.Text = Strim(dt.Rows(0).Item("Megjegyzés"), "", False)
        End If
        Dolgozom(Me, False)
    End Sub

    ''' <summary>
    ''' Every net price change recalculates the gross price, including the values set during
    ''' loading.
    ''' </summary>
    Private Sub nud_EarNetto_ValueChanged_1(sender As Object, e As EventArgs) Handles nud_EarNetto.ValueChanged
        nud_EarBruttoSzamol()

    End Sub

    Private Sub chk_RaktarNeVonjaLe_CheckedChanged(sender As Object, e As EventArgs) Handles chk_RaktarNeVonjaLe.CheckedChanged

        ' Warehouse mode ignores this checkbox.
        If lRaktarMod Then Exit Sub

        If Not IsNothing(dtPt_v_t_tetel) Then
            If dtPt_v_t_tetel.Rows.Count > 0 Then
                ' A service item cannot deduct stock, so unchecking is reverted. Re-checking
                ' raises this handler again, which runs the checked branch and refreshes the
                ' lists.
                If dtPt_v_t_tetel.Rows(0).Item("Szolgáltatás") And chk_RaktarNeVonjaLe.CheckState = CheckState.Unchecked Then
                    chk_RaktarNeVonjaLe.CheckState = CheckState.Checked
                    Exit Sub
                End If
            End If
        End If

        ' When checked, the warehouse is cleared and locked. When unchecked, a single warehouse is
        ' selected and then the default warehouse is selected over it. In both cases the expiry
        ' and LOT lists are refilled.
        If chk_RaktarNeVonjaLe.CheckState = CheckState.Checked Then
            cmb_Raktar.SelectedIndex = -1
            cmb_Raktar.Enabled = False
        Else
            cmb_Raktar.Enabled = True

            If cmb_Raktar.Items.Count = 1 Then
                cmb_Raktar.SelectedIndex = 0
            End If

            Dim _dt As DataTable = sql.Sql2DataTable("SELECT [id] FROM pt_t_raktarak WHERE [Alapértelmezett]=TRUE LIMIT 1", False, Nothing)
            If _dt.Rows.Count = 1 Then
                cmb_Raktar.SelectedValue = _dt.Rows(0).Item("id")
            End If
            _dt.Dispose()
        End If

        LejaratiDatumFeltolteseKiadaskor()
        LotSzamFeltolteseKiadaskor()

    End Sub

    Private Sub cmb_Raktar_EnabledChanged(sender As Object, e As EventArgs) Handles cmb_Raktar.EnabledChanged

    End Sub

    ''' <summary>
    ''' Any change of warehouse refills the expiry and LOT choices for the new stock source.
    ''' </summary>
    Private Sub cmb_Raktar_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Raktar.SelectedIndexChanged
        LejaratiDatumFeltolteseKiadaskor()
        LotSzamFeltolteseKiadaskor()

    End Sub


    Private Sub chk_KedvezmenyKulonTetelLegyen_CheckedChanged(sender As Object, e As EventArgs)

        ' The net price is AratszamolArfolyamon's result for the master gross purchase price, both
        ' currency texts and the owner's performance date, times (100 − discount)/100. For
        ' example, 1000 with a 10% discount gives 900. This step requires frmOwner.
        nud_EarNetto.Value = AratszamolArfolyamon(nud_BeszerzesiArBruttoTorzsben.Value,
                                                  txt_PenznemtetelTorzsben.Text,
                                                  txt_Penznem.Text,
                                                  frmOwner.dtp_TeljesitesDatuma.Value, False, -1) *
        ((100 - nud_Kedvezmeny.Value) / 100)

        ' The discount handler is run afterwards so that the values depending on the discount
        ' follow the new net price.
        nud_Kedvezmeny_ValueChanged(Me, EventArgs.Empty)

    End Sub

End Class
