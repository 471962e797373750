' Handles this item-detail form's events for choosing an item and item group, computing gross
' master prices, pre-filling up to five reservation rows, and filling the warehouse, expiry-date
' and LOT-number choices. Item selection always funnels into TetelSelectedIndexChanged. Warehouse
' availability flows from RaktarEngedTilt into lbl_Raktarneve's enabled state, and that label's
' EnabledChanged handler then enables or locks cmb_Raktar and chk_RaktarNeVonjaLe. The intake
' expiry picker's enabled state decides whether the issue-side expiry combo is active, and picking
' in that combo re-queries the LOT list. Handlers share the form's lLoaded, lRaktarMod,
' nForras_Pt_t_raktarak_id and the item row in dtPt_v_t_tetel.
Partial Public Class frm_M_UjBizonylatRogzitese_TetelAdatlap
    Inherits System.Windows.Forms.Form

    Private Sub cmb_tetelEsSzolgaltatasCsoport_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_tetelEsSzolgaltatasCsoport.SelectedIndexChanged

        '12326
        '1248326
        If Not lLoaded Then Exit Sub

        ' In warehouse mode every change refills the items; otherwise only a change to a different
        ' group value does.
        If lRaktarMod Then
            FillTetelek(0)
        Else
            ' Static keeps the last group value between calls on this form; starting at -1 makes
            ' the first real selection refill, and re-selecting the same group does nothing.
            Static nVolt As Integer = -1
            If nVolt <> pt.Sval(cmb_tetelEsSzolgaltatasCsoport.SelectedValue) Then
                nVolt = pt.Sval(cmb_tetelEsSzolgaltatasCsoport.SelectedValue)
                FillTetelek(0)
            End If
        End If
    End Sub


    Private Sub txt_Megjegyzes_GotFocus(sender As Object, e As EventArgs) Handles txt_Megjegyzes.GotFocus
        ' With no AcceptButton, Enter typed in the remark box cannot trigger cmd_Rendben;
        ' LostFocus puts the button back.
        Me.AcceptButton = Nothing
    End Sub


    Private Sub txt_Megjegyzes_LostFocus(sender As Object, e As EventArgs) Handles txt_Megjegyzes.LostFocus
        Me.AcceptButton = cmd_Rendben
    End Sub

    Private Sub txt_Megjegyzes_TextChanged(sender As Object, e As EventArgs) Handles txt_Megjegyzes.TextChanged

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Keszlet.LinkClicked
        ErrorProvider1.Clear()
        ' Stops when pt.ComboBoxUres reports the item combo empty, with ErrorProvider1 passed for
        ' the report; otherwise the stock of that single item is shown in a grid.
        If pt.ComboBoxUres(Usrcmb_Tetel.cmb_Kivalaszt, ErrorProvider1, False, Nothing) Then Exit Sub
        Call pt_raktar.TetelKeszletenekMutatasaGridben({Usrcmb_Tetel.SelectedValue}, False)
    End Sub


    Private Sub txt_Penznem_TextChanged(sender As Object, e As EventArgs) Handles txt_Penznem.TextChanged
        ' Keeps the second currency box identical to this one on every edit.
        txt_Penznem_Ertek.Text = txt_Penznem.Text
    End Sub

    Private Sub nud_BeszerzesiArNettoTorzsben_ValueChanged(sender As Object, e As EventArgs) Handles nud_BeszerzesiArNettoTorzsben.ValueChanged
        ' Only the purchase net price is wired here, but both gross values are recomputed.
        BruttoTorzsArakKiszamolasa()
    End Sub

    Private Sub BruttoTorzsArakKiszamolasa()
        ' Each gross price is derived from its net price and the form's nAfaKulcs through
        ' pt.Brutto.
        nud_EladasiArBruttoTorzsben.Value = pt.Brutto(nud_EladasiArNettoTorzsben.Value, nAfaKulcs)
        nud_BeszerzesiArBruttoTorzsben.Value = pt.Brutto(nud_BeszerzesiArNettoTorzsben.Value, nAfaKulcs)
    End Sub
    Private Sub lnk_Arak_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_Arak.LinkClicked
        ErrorProvider1.Clear()
        ' Nothing happens without a selected item; after the price dialog returns OK, the
        ' item-selection handler reruns so the changed prices are read back into the form.
        If Usrcmb_Tetel.NincsKivalasztva Then Exit Sub
        Dim tdl As New frm_M_UjBizonylatRogzitese_TetelAdatlap_beszerzesiEsEladasiArakModositasa
        tdl.nPt_t_tetel_id = Usrcmb_Tetel.SelectedValue
        If pt.ShowForm(tdl, tdl.ToolTip1, Me, lnk_Arak, True, True) = DialogResult.OK Then
            TetelSelectedIndexChanged(Me, EventArgs.Empty)
        End If
    End Sub


    Private Sub Usrcmb_Tetel_KivalasztottSzerkesztese(nID As Integer) Handles Usrcmb_Tetel.KivalasztottSzerkesztese

    End Sub

    Private Sub Usrcmb_Tetel_Load(sender As Object, e As EventArgs) Handles Usrcmb_Tetel.Load

    End Sub

    Private Sub Usrcmb_Tetel_SelectedValueChanged(sender As Object, e As EventArgs) Handles Usrcmb_Tetel.SelectedValueChanged
        TetelSelectedIndexChanged(sender, e)
    End Sub

    Private Sub rdo_Foglalasba_2_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_Foglalasba_2.CheckedChanged
        FoglalasUgyfelKivalasztasEngedelyezes(sender)
    End Sub

    Private Sub FoglalasUgyfelKivalasztasEngedelyezes(rdo As RadioButton)
        ' The last character of the radio's name picks the matching row, e.g. rdo_Foglalasba_3
        ' maps to Usrcmb_Foglalasba_Ugyfel_3 and nud_Foglalasba_Mennyiseg_3; one character limits
        ' this to rows 1 to 9.
        Dim nMelyikUgyfel As Integer = pt.SRight(rdo.Name.ToString, 1)
        Dim cmb As usr_ComboKeresovel = pt.GetControl(Me, "Usrcmb_Foglalasba_Ugyfel_" & nMelyikUgyfel)
        ' Only the first enabling fills the combo; later CheckedChanged events, including the
        ' uncheck ones, find it enabled and skip the reload.
        If cmb.Enabled = False Then
            ' pt.Dolgozom is switched on before the fill and off after enabling the quantity box.
            pt.Dolgozom(Me, True)
            cmb.Enabled = True
            pt.FillUgyfelCombo(cmb, False, "", "")
            Dim nud As NumericUpDown = pt.GetControl(Me, "nud_Foglalasba_Mennyiseg_" & nMelyikUgyfel)
            nud.Enabled = True
            pt.Dolgozom(Me, False)
        End If
    End Sub

    Private Sub rdo_Foglalasba_3_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_Foglalasba_3.CheckedChanged
        FoglalasUgyfelKivalasztasEngedelyezes(sender)

    End Sub

    Private Sub rdo_Foglalasba_4_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_Foglalasba_4.CheckedChanged
        FoglalasUgyfelKivalasztasEngedelyezes(sender)

    End Sub


    Private Sub rdo_Foglalasba_5_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_Foglalasba_5.CheckedChanged
        FoglalasUgyfelKivalasztasEngedelyezes(sender)

    End Sub


    Private Sub tp_beerKezettTetelekFoglalasba_Click(sender As Object, e As EventArgs) Handles tp_beerKezettTetelekFoglalasba.Click

    End Sub

    Private Sub rdo_Foglalasba_1_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_Foglalasba_1.CheckedChanged
        FoglalasUgyfelKivalasztasEngedelyezes(sender)

    End Sub

    Private Sub cmd_FoglalasbaKirendelesbol_Click(sender As Object, e As EventArgs) Handles cmd_FoglalasbaKirendelesbol.Click
        ErrorProvider1.Clear()
        ' Validates that the quantity is non-zero and a grid row is selected, then pre-fills
        ' reservation row 1 from that outgoing order row.
        If lLoaded = False Then Exit Sub
        If nud_Mennyiseg.Value = 0 Then
            pt.SetError(nud_Mennyiseg, ErrorProvider1, pt_dic.x("Mennyiség nem lehet nulla!"))
        ElseIf UsrGrd_Kimenorendelesek.GetID("id") <= 0 Then
            pt.SetError(UsrGrd_Kimenorendelesek, ErrorProvider1, pt_dic.x("Nincs kijelölve egyetlen sor sem."))
        Else

            ' i is fixed at 1, so only the first reservation row is read and filled here.
            Dim i As Integer = 1
            Dim rdo As RadioButton = pt.GetControl(Me, "rdo_Foglalasba_" & i)
            If rdo.Checked Then
                Dim Usrcmb_Foglalasba_Ugyfel_Kimeno As usr_ComboKeresovel = pt.GetControl(Me, "Usrcmb_Foglalasba_Ugyfel_" & i)
                ' Reads the selected outgoing order row by its grid id.
                Dim Dt As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_r_rendelesre_feladott_tetelek WHERE [id]=" & UsrGrd_Kimenorendelesek.GetID("id") & " LIMIT 1", False, Nothing)
                ' An empty result or a value the combo cannot take raises an exception here, which
                ' is swallowed, so the quantity step still runs.
                Try
                    Usrcmb_Foglalasba_Ugyfel_Kimeno.cmb_Kivalaszt.SelectedValue = Dt.Rows(0)("pt_t_ugyfel_id")
                Catch ex As Exception

                End Try


                Dim nud As NumericUpDown = pt.GetControl(Me, "nud_Foglalasba_Mennyiseg_" & i)
                ' Zero was rejected above, so this branch catches a negative received quantity.
                If nud_Mennyiseg.Value > 0 Then

                    ' The reserved amount is the smaller of the ordered and the received quantity,
                    ' e.g. 10 ordered and 4 received gives 4.
                    nud.Value = Math.Min(pt.Sval(Dt.Rows(0)("Mennyiség")), Me.nud_Mennyiseg.Value)
                    Dt.Dispose()
                Else
                    pt.SetError(cmd_FoglalasbaKirendelesbol, ErrorProvider1, pt_dic.x("A beérkező mennyiség nem lehet nulla vagy kevesebb."))
                End If

            Else
                ' The error shows when reservation row 1's radio button is not checked.
                pt.SetError(sender, ErrorProvider1, pt_dic.x("Nincs bejelölve fent foglalássor."))
            End If
        End If
    End Sub

    Private Sub chk_Foglalas_OsszesKirendeltetel_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Foglalas_OsszesKirendeltetel.CheckedChanged
        KirendelttetelekMegjelenitese()
    End Sub

    Public Sub KirendelttetelekMegjelenitese()
        ' Static per form instance: the last query text, so rebuilding an identical query skips
        ' reloading the grid.
        Static cvolt As String = ""

        ' Without a selected item the grid keeps its current contents.
        If pt.Sval(Usrcmb_Tetel.SelectedValue) <= 0 Then Exit Sub

        ' Lists ordered items dated within the last six months that are not fully received yet and
        ' carry a non-zero pt_t_ugyfel_id.
        Dim cSql As String = "SELECT [Kelt],[Mennyiség],[Mértékegység],[Számlázási név],[Adószám],[Ügyfélkód]," & pt.OpcionalisTetelMezok("", "", "", "", True) & "[id] " &
            "FROM pt_v_r_rendelesre_feladott_tetelek " &
            "WHERE [Kelt]>='" & pt.SQL.SqlDatum(DateAndTime.Now.AddMonths(-6), True, False) & "' AND [Beérkezett mennyiség]<[Mennyiség] AND [pt_t_ugyfel_id]<>0 "
        ' Only the Unchecked state narrows the list to the current item; Checked and Indeterminate
        ' both show every item.
        If chk_Foglalas_OsszesKirendeltetel.CheckState = CheckState.Unchecked Then cSql = cSql & "AND [pt_t_tetel_id]=" & pt.Sval(Usrcmb_Tetel.SelectedValue) & " "
        If cvolt = cSql Then Exit Sub
        cvolt = cSql

        UsrGrd_Kimenorendelesek.Adatfeltoltes(cSql, Nothing, "", Nothing, Nothing, "", "", "", "", False)
    End Sub

    Private Sub nud_Foglalasba_Mennyiseg_1_ValueChanged(sender As Object, e As EventArgs) Handles nud_Foglalasba_Mennyiseg_1.ValueChanged
        FoglalasraSumMennyiseg()

    End Sub


    Private Sub FoglalasraSumMennyiseg()
        ' The total is recomputed from all five row quantities whenever any of them changes.
        nud_FoglalasraSumMennyiseg.Value = nud_Foglalasba_Mennyiseg_1.Value + nud_Foglalasba_Mennyiseg_2.Value + nud_Foglalasba_Mennyiseg_3.Value + nud_Foglalasba_Mennyiseg_4.Value + nud_Foglalasba_Mennyiseg_5.Value
    End Sub

    Private Sub nud_Foglalasba_Mennyiseg_2_ValueChanged(sender As Object, e As EventArgs) Handles nud_Foglalasba_Mennyiseg_2.ValueChanged
        FoglalasraSumMennyiseg()
    End Sub


    Private Sub nud_Foglalasba_Mennyiseg_3_ValueChanged(sender As Object, e As EventArgs) Handles nud_Foglalasba_Mennyiseg_3.ValueChanged
        FoglalasraSumMennyiseg()
    End Sub

    Private Sub nud_Foglalasba_Mennyiseg_5_ValueChanged(sender As Object, e As EventArgs) Handles nud_Foglalasba_Mennyiseg_5.ValueChanged
        FoglalasraSumMennyiseg()
    End Sub

    Private Sub nud_Foglalasba_Mennyiseg_4_ValueChanged(sender As Object, e As EventArgs) Handles nud_Foglalasba_Mennyiseg_4.ValueChanged
        FoglalasraSumMennyiseg()
    End Sub


    Private Sub UsrGrd_Kimenorendelesek_GotFocus(sender As Object, e As EventArgs) Handles UsrGrd_Kimenorendelesek.GotFocus
        ' Same Enter handling as the remark box: the grid owns Enter while focused.
        Me.AcceptButton = Nothing
    End Sub


    Private Sub UsrGrd_Kimenorendelesek_Load(sender As Object, e As EventArgs) Handles UsrGrd_Kimenorendelesek.Load

    End Sub

    Private Sub UsrGrd_Kimenorendelesek_LostFocus(sender As Object, e As EventArgs) Handles UsrGrd_Kimenorendelesek.LostFocus
        Me.AcceptButton = cmd_Rendben
    End Sub

    Private Sub Usrcmb_Tetel_TerfogatVagyKobmeterMegadva(cMegjegyzeshez As String, nMennyiseg As Single) Handles Usrcmb_Tetel.TerfogatVagyKobmeterMegadva
        ' A zero quantity leaves the form untouched; a note goes above any existing remark, e.g.
        ' existing "A" plus note "B" gives "B", a new line, then "A".
        If nMennyiseg = 0 Then Exit Sub
        nud_Mennyiseg.Value = nMennyiseg
        If cMegjegyzeshez <> "" Then
            txt_Megjegyzes.Text = cMegjegyzeshez & IIf(txt_Megjegyzes.Text <> "", vbNewLine & txt_Megjegyzes.Text, "")
        End If
    End Sub

    Private Sub lbl_Raktarneve_Click(sender As Object, e As EventArgs) Handles lbl_Raktarneve.Click

    End Sub

    Private Sub lbl_Raktarneve_EnabledChanged(sender As Object, e As EventArgs) Handles lbl_Raktarneve.EnabledChanged
        ' In warehouse mode these controls are left as they are.
        If lRaktarMod Then Exit Sub


        ' Disabling the label forces chk_RaktarNeVonjaLe to Checked, which makes
        ' LotSzamFeltolteseKiadaskor turn LOT selection off.
        chk_RaktarNeVonjaLe.Enabled = lbl_Raktarneve.Enabled   '2323
        If lbl_Raktarneve.Enabled = False Then chk_RaktarNeVonjaLe.CheckState = CheckState.Checked

        cmb_Raktar.Enabled = lbl_Raktarneve.Enabled   '2323
    End Sub

    Public Sub RaktarEngedTilt()
        If lRaktarMod Then Exit Sub
        ' Without the RAKTAR module the warehouse label and stock link are disabled, and the
        ' label's EnabledChanged handler then locks the warehouse controls.
        If Not pt.VanIlyenModul(pt.Mod.RAKTAR, False) Then
            lbl_Raktarneve.Enabled = False
            lnk_Keszlet.Enabled = False
        Else
            If lRaktarMod Then
                lbl_Raktarneve.Enabled = False
            Else
                If lRaktarMod = False Then
                    ' The document type comes from the first row of the owner's
                    ' dtPt_t_bizonylat_tombok; for pt.Biztip.Arajanlat or pt.Biztip.Dijbekero the
                    ' label is disabled and the warehouse combo is not filled.
                    If frmOwner.dtPt_t_bizonylat_tombok.Rows(0).Item("pt_x_bizonylattipus_id") = pt.Biztip.Arajanlat Or
                            frmOwner.dtPt_t_bizonylat_tombok.Rows(0).Item("pt_x_bizonylattipus_id") = pt.Biztip.Dijbekero Then
                        lbl_Raktarneve.Enabled = False
                        Exit Sub
                    End If
                End If

                ' With a source warehouse id set, the combo gets only that warehouse, and only if
                ' it is active and passes pt.W_RaktarakEngedelyei; then it is selected.
                If nForras_Pt_t_raktarak_id > 0 Then
                    cmb_Raktar.Enabled = True
                    pt.SQL.Sql2ComboBox("SELECT [Raktár elnevezése],[id] FROM pt_t_raktarak WHERE " & pt.W_RaktarakEngedelyei("id") & " AND [id]=" & nForras_Pt_t_raktarak_id & " AND [Aktív]=TRUE ORDER BY [Raktár elnevezése]", cmb_Raktar, Nothing, False, "", "Összes")
                    cmb_Raktar.SelectedValue = nForras_Pt_t_raktarak_id
                End If
            End If
        End If
    End Sub

    Private Sub LotSzamFeltolteseKiadaskor()
        ' No item row loaded means nothing to decide.
        If IsNothing(dtPt_v_t_tetel) Then Exit Sub
        ' LOT choice is turned off when the item has no LOT handling or when chk_RaktarNeVonjaLe
        ' is checked.
        If Not dtPt_v_t_tetel.Rows(0)("LOT kezelése") Or chk_RaktarNeVonjaLe.CheckState = CheckState.Checked Then
            Me.lbl_LotSzam.Enabled = False
            cmb_LotSzam.Enabled = False
        Else
            Dim cSql As String
            Dim cW As String = ""
            Dim nRaktar_id As Integer = 0
            If cmb_LejaratiDatumKiadaskor.Enabled And cmb_LejaratiDatumKiadaskor.Visible Then
                ' The first ten characters of the expiry combo text are read as year at positions
                ' 1 to 4, month at 6 to 7 and day at 9 to 10.
                Dim cDat As String = pt.SLeft(cmb_LejaratiDatumKiadaskor.Text, 10)
                If pt.Strim(cDat, "", False) <> "" Then
                    Dim dDate As New DateTime(Mid(cDat, 1, 4), Mid(cDat, 6, 2), Mid(cDat, 9, 2))
                    ' A chosen expiry date narrows the LOT query to stock with that date.
                    cW = "AND [Lejárati dátum]='" & pt.SQL.SqlDatum(cDat, True, False) & "' "
                End If
            End If

            '*****9300
            nRaktar_id = pt.Sval(Me.cmb_Raktar.SelectedValue)
            ' With no warehouse picked, the source warehouse of the owning intake form, when there
            ' is one, is used.
            If nRaktar_id = 0 Then
                If Not IsNothing(Me.frmOwnerRaktarBevet) Then nRaktar_id = Me.frmOwnerRaktarBevet.usrcmb_Forras.SelectedValue '9300
            End If
            ' Outside warehouse mode the resolved id overwrites nForras_Pt_t_raktarak_id, which
            ' the LOT query below reads.
            If lRaktarMod = False Then
                nForras_Pt_t_raktarak_id = nRaktar_id
            End If
            ' The LOT list is filled only while the warehouse combo is enabled; each entry shows
            ' the LOT number with its quantity in brackets, smallest quantity first.
            If cmb_Raktar.Enabled = True Then
                cmb_LotSzam.Enabled = True
                Me.lbl_LotSzam.Enabled = True

                cSql = "SELECT [LOT szám] || ' (' || [Mennyiség] || ')',[Mennyiség],[id] " &
                    "FROM pt_v_raktar_keszlet_lejaratidatum " &
                    "WHERE pt_t_raktarak_id=" & pt.Sval(nForras_Pt_t_raktarak_id) & " AND pt_t_tetel_id=" & pt.Sval(Me.Usrcmb_Tetel.SelectedValue) & " " & cW & "ORDER BY [Mennyiség]"
                pt.SQL.Sql2ComboBox(cSql, cmb_LotSzam, Nothing, False, "", "Összes")
            End If
        End If
    End Sub

    Private Sub cmb_LejaratiDatumKiadaskor_EnabledChanged(sender As Object, e As EventArgs) Handles cmb_LejaratiDatumKiadaskor.EnabledChanged
        ' The shared expiry label follows the issue-side combo.
        Me.lbl_LejaratiDatumKiadaskorEsbevetelkor.Enabled = cmb_LejaratiDatumKiadaskor.Enabled
    End Sub

    Private Sub cmb_LejaratiDatumKiadaskor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_LejaratiDatumKiadaskor.SelectedIndexChanged

        LotSzamFeltolteseKiadaskor()

    End Sub

    Private Sub cmb_ArkategoriaValaszt_SelectedIndexChanged(sender As Object, e As EventArgs)
        If Me.Visible = True Then TetelSelectedIndexChanged(Nothing, EventArgs.Empty)
    End Sub



    Private Sub dtp_LejaratiDatumBevetelezeskor_EnabledChanged(sender As Object, e As EventArgs) Handles dtp_LejaratiDatumBevetelezeskor.EnabledChanged
        ' The issue-side expiry combo and the intake picker are never both enabled; the label
        ' stays enabled if either one is, and the unknown-expiry link follows the picker.
        Me.cmb_LejaratiDatumKiadaskor.Enabled = Not Me.dtp_LejaratiDatumBevetelezeskor.Enabled
        Me.lbl_LejaratiDatumKiadaskorEsbevetelkor.Enabled = Me.cmb_LejaratiDatumKiadaskor.Enabled Or Me.dtp_LejaratiDatumBevetelezeskor.Enabled
        lnk_IsmeretlenLejaratiDatum.Enabled = Me.dtp_LejaratiDatumBevetelezeskor.Enabled
    End Sub

    Private Sub dtp_LejaratiDatumBevetelezeskor_ValueChanged(sender As Object, e As EventArgs) Handles dtp_LejaratiDatumBevetelezeskor.ValueChanged


    End Sub

    Private Sub lbl_LejaratiDatumKiadaskorEsbevetelkor_Click(sender As Object, e As EventArgs) Handles lbl_LejaratiDatumKiadaskorEsbevetelkor.Click

    End Sub

    Private Sub lbl_LejaratiDatumKiadaskorEsbevetelkor_EnabledChanged(sender As Object, e As EventArgs) Handles lbl_LejaratiDatumKiadaskorEsbevetelkor.EnabledChanged
        ' The label is shown bold while enabled and regular while disabled.
        If Me.lbl_LejaratiDatumKiadaskorEsbevetelkor.Enabled = True Then
            Me.lbl_LejaratiDatumKiadaskorEsbevetelkor.Font = New Drawing.Font(lbl_LejaratiDatumKiadaskorEsbevetelkor.Font.Name, lbl_LejaratiDatumKiadaskorEsbevetelkor.Font.Size, FontStyle.Bold)
        Else
            Me.lbl_LejaratiDatumKiadaskorEsbevetelkor.Font = New Drawing.Font(lbl_LejaratiDatumKiadaskorEsbevetelkor.Font.Name, lbl_LejaratiDatumKiadaskorEsbevetelkor.Font.Size, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Also bound to Click, which just re-applies the same font; the font name and size are taken
    ''' from the expiry label.
    ''' </summary>
    Private Sub lbl_LotSzam_Click(sender As Object, e As EventArgs) Handles lbl_LotSzam.Click, lbl_LotSzam.EnabledChanged

        If Me.lbl_LotSzam.Enabled = True Then
            Me.lbl_LotSzam.Font = New Drawing.Font(lbl_LejaratiDatumKiadaskorEsbevetelkor.Font.Name, lbl_LejaratiDatumKiadaskorEsbevetelkor.Font.Size, FontStyle.Bold)
        Else
            Me.lbl_LotSzam.Font = New Drawing.Font(lbl_LejaratiDatumKiadaskorEsbevetelkor.Font.Name, lbl_LejaratiDatumKiadaskorEsbevetelkor.Font.Size, FontStyle.Regular)
        End If
    End Sub


    Private Sub dtp_LejaratiDatumBevetelezeskor_VisibleChanged(sender As Object, e As EventArgs) Handles dtp_LejaratiDatumBevetelezeskor.VisibleChanged
        ' The unknown-expiry link is shown only with the picker.
        lnk_IsmeretlenLejaratiDatum.Visible = Me.dtp_LejaratiDatumBevetelezeskor.Visible

    End Sub

    Private Sub lnk_IsmeretlenLejaratiDatum_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_IsmeretlenLejaratiDatum.LinkClicked
        ' The question text comes from the link's tooltip through pt.K; Yes sets the picker to its
        ' MaxDate.
        If pt_MsgBox.MsgBox(pt.K(ToolTip1.GetToolTip(sender)), vbYesNo + vbQuestion, lnk_IsmeretlenLejaratiDatum.Text) = vbYes Then
            dtp_LejaratiDatumBevetelezeskor.Value = dtp_LejaratiDatumBevetelezeskor.MaxDate
        End If
    End Sub


    Private Sub CsomagolasraKiszamitottMennyisegKiirasa()
        If IsNothing(dtPt_v_t_tetel) = False Then
            Dim nMennyiseg As Decimal = 0
            ' Multiplies the quantity by the item's packaging-unit quantity, rounds to the
            ' configured number of decimals, then drops the decimals of whole results, e.g. 2.5 ×
            ' 4 = 10.0 shows as 10, while 1.5 × 3 stays 4.5.
            nMennyiseg = nud_Mennyiseg.Value * dtPt_v_t_tetel.Rows(0)("Csomagolási egység mennyiség")
            Dim nTizedesszam As Integer = pt.Sval(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_nud_MennyisegTizedeseinekSzama", ""))
            nMennyiseg = Math.Round(nMennyiseg, nTizedesszam)
            If nMennyiseg = Math.Round(nMennyiseg, 0) Then nMennyiseg = Math.Round(nMennyiseg, 0)
            lbl_CsomagolasraKiszamitottMennyiseg.Text = nMennyiseg & " " & dtPt_v_t_tetel.Rows(0)("Csomagolási egység mértékegység")
        Else
            ' With no item loaded the packaging label is cleared.
            lbl_CsomagolasraKiszamitottMennyiseg.Text = ""
        End If

    End Sub

    Private Sub cmb_LotSzam_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_LotSzam.SelectedIndexChanged

    End Sub

    Private Sub cmb_LotSzam_EnabledChanged(sender As Object, e As EventArgs) Handles cmb_LotSzam.EnabledChanged
        Dim nErtek = 0
    End Sub

End Class
