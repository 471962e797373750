' Works out the item's net and gross unit prices and the line totals on this item form, responding
' to changes in VAT rate, gross price, quantity and discount. Price changes flow from net to gross
' through nud_EarBruttoSzamol, and most paths end in OsszesentSzamol, which derives the line
' gross, net and VAT totals from the gross unit price and the quantity. Prices taken from the item
' master or from earlier sales are converted by pt.AratszamolArfolyamon into the document currency
' at the owner form's fulfilment date. Shared state is nAfaKulcs (VAT percent), the
' quantity-discount flag and percentage, and the offered net price kept in nud_EarNetto.Tag.
Partial Public Class frm_M_UjBizonylatRogzitese_TetelAdatlap
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing when lRaktarMod is True. With a non-zero discount, the discount is applied to
    ''' the master list price before currency conversion: a list price of 1000 with a 10 discount
    ''' converts 900.
    ''' </summary>
    Public Sub nud_EarNetto_Szamol()
        If lRaktarMod = False Then
            If nud_Kedvezmeny.Value <> 0 Then
                nud_EarNetto.Value = pt.AratszamolArfolyamon(nud_EladasiArNettoTorzsben.Value * (1 - (nud_Kedvezmeny.Value / 100)), txt_PenznemtetelTorzsben.Text, txt_Penznem.Text, frmOwner.dtp_TeljesitesDatuma.Value, False, -1)
                ToolTip1.SetToolTip(img_ArForrasInfo, pt_dic.x("Beírt kedvezmény alapján."))
                nud_EarBruttoSzamol()
            Else
                ' The three settings are checked independently. If more than one is 1, the last
                ' match wins, because each overwrites the price and the tooltip. If none is 1, the
                ' net price is left as it was, but the gross is still recalculated.
                If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_UtolsoAr_NeKeresse", "") = 1 Then
                    ' The discount is zero in this branch, so the trailing factor is 1 and the
                    ' converted list price is used unchanged.
                    nud_EarNetto.Value = pt.AratszamolArfolyamon(nud_EladasiArNettoTorzsben.Value, txt_PenznemtetelTorzsben.Text, txt_Penznem.Text, frmOwner.dtp_TeljesitesDatuma.Value, False, -1) * ((100 - nud_Kedvezmeny.Value) / 100)
                    ToolTip1.SetToolTip(img_ArForrasInfo, pt_dic.x("Tételtörzsben megadott listaár."))
                End If
                If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_UtolsoAr_UtolsoEladasiArralDolgozzon", "") = 1 Then
                    ' Takes the most recent sale of this item by Kelt. Its stored price is
                    ' converted from that sale's own currency. With no earlier sale the price
                    ' becomes 0.
                    Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [Tétel nettó egységár],[Pénznem] FROM pt_v_m_bizonylat_tetel WHERE [pt_t_tetel_id]=" & pt.Sval(Usrcmb_Tetel.SelectedValue) & " ORDER BY [Kelt] DESC LIMIT 1", False, Nothing)
                    If dt.Rows.Count = 0 Then
                        nud_EarNetto.Value = 0
                    Else
                        nud_EarNetto.Value = pt.AratszamolArfolyamon(dt.Rows(0).Item("Tétel nettó egységár"), dt.Rows(0).Item("Pénznem"), txt_Penznem.Text, frmOwner.dtp_TeljesitesDatuma.Value, False, -1)
                    End If
                    ToolTip1.SetToolTip(img_ArForrasInfo, pt_dic.x("Utolsó eladási ár alapján."))
                End If
                If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_UtolsoAr_UtolsoEladasiArralDolgozzonDeVevonBelul", "") = 1 Then
                    ' Same as the previous lookup but limited to the customer chosen on the owner
                    ' form. The tooltip shows the date of the sale it found.
                    Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [Tétel nettó egységár],[Pénznem],[Kelt] FROM pt_v_m_bizonylat_tetel WHERE [pt_t_tetel_id]=" & pt.Sval(Usrcmb_Tetel.SelectedValue) & " AND [pt_t_ugyfel_id]=" & pt.Sval(frmOwner.cmb_Ugyfel.SelectedValue) & " ORDER BY [Kelt] DESC LIMIT 1", False, Nothing)
                    If dt.Rows.Count = 0 Then
                        nud_EarNetto.Value = 0
                        ToolTip1.SetToolTip(img_ArForrasInfo, pt_dic.x("Utolsó eladási ár alapján vevőre, de NEM talált."))
                    Else
                        nud_EarNetto.Value = pt.AratszamolArfolyamon(dt.Rows(0).Item("Tétel nettó egységár"), dt.Rows(0).Item("Pénznem"), txt_Penznem.Text, frmOwner.dtp_TeljesitesDatuma.Value, False, -1)
                        ToolTip1.SetToolTip(img_ArForrasInfo, pt_dic.x("Utolsó eladási ár alapján vevőre ekkor: " & dt.Rows(0).Item("Kelt")))
                    End If
                End If
                nud_EarBruttoSzamol()
            End If
        End If

    End Sub
    ''' <summary>
    ''' OK is re-enabled first. A zero VAT id exits early and leaves nAfaKulcs unchanged. Only a
    ''' lookup returning exactly one row sets the rate; any other result resets it to 0.
    ''' </summary>
    Private Sub cmb_AFA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_AFA.SelectedIndexChanged
        cmd_Rendben.Enabled = True
        lbl_Rendben.Enabled = True
        If pt.Sval(cmb_AFA.SelectedValue) = 0 Then
            Exit Sub
        End If
        If cmb_AFA.SelectedIndex >= 0 Then
            dtPt_t_afakulcs = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_afakulcs WHERE id=" & pt.Sval(cmb_AFA.SelectedValue), False, Nothing)
            If dtPt_t_afakulcs.Rows.Count = 1 Then
                nAfaKulcs = dtPt_t_afakulcs.Rows(0).Item("ÁFA kulcs")
                nud_EarBruttoSzamol()
            Else
                nAfaKulcs = 0
            End If
        Else
            nAfaKulcs = 0
        End If
        BruttoTorzsArakKiszamolasa()
    End Sub
    ''' <summary>
    ''' For example, a net price of 1000 at 27 becomes a gross of 1270. Any exception, such as
    ''' exceeding the control's maximum, is ignored, and the totals are recalculated anyway.
    ''' </summary>
    Private Sub nud_EarBruttoSzamol()
        Try
            nud_EarBrutto.Value = (nud_EarNetto.Value * (1 + (nAfaKulcs / 100)))
        Catch ex As Exception
        End Try
        OsszesentSzamol()
    End Sub


    Private Sub nud_EarBrutto_Click(sender As Object, e As EventArgs) Handles nud_EarBrutto.Click

    End Sub
    ''' <summary>
    ''' This is the inverse of the gross calculation: 1270 at 27 gives 1270/127*100 = 1000. Setting
    ''' the gross value from nud_EarBruttoSzamol also raises this event, so the net price is
    ''' re-derived from the gross.
    ''' </summary>
    Private Sub nud_EarBrutto_ValueChanged(sender As Object, e As EventArgs) Handles nud_EarBrutto.ValueChanged
        pt.SetNumericUpDownValue(nud_EarNetto, ((nud_EarBrutto.Value / (100 + nAfaKulcs)) * 100))
        OsszesentSzamol()
    End Sub

    ''' <summary>
    ''' Example: a gross price of 1270 times quantity 2 gives a gross total of 2540, a net total of
    ''' 2000 and VAT of 540. If a value exceeds a control's range, an error is shown and OK is
    ''' disabled until a valid recalculation succeeds.
    ''' </summary>
    Sub OsszesentSzamol()
        Try
            err_Figyelmeztetes.Clear()
            nud_OsszBruttoErtek.Value = nud_EarBrutto.Value * nud_Mennyiseg.Value
            nud_OsszNettoErtek.Value = (nud_OsszBruttoErtek.Value / (100 + nAfaKulcs)) * 100
            nud_OsszAfaErtek.Value = nud_OsszBruttoErtek.Value - nud_OsszNettoErtek.Value
            cmd_Rendben.Enabled = True
        Catch ex As Exception
            err_Figyelmeztetes.SetError(nud_OsszBruttoErtek, "Túl magas érték, a maximum " & nud_OsszBruttoErtek.Maximum & "! " & Err.Description)
            cmd_Rendben.Enabled = False
            Exit Sub
        End Try
    End Sub

    Private Sub nud_Mennyiseg_ValueChanged(sender As Object, e As EventArgs) Handles nud_Mennyiseg.ValueChanged
        ' Reset on every change so that a quantity outside all ranges drops the earlier discount:
        ' the price offered for the item (kept in nud_EarNetto.Tag) comes back.
        If lMennyisegiKedvezmenyAlkalmazva Then nud_EarNetto.Value = nud_EarNetto.Tag
        lMennyisegiKedvezmenyAlkalmazva = False
        nMennyisegiKedvezmenySzazalek = 0
        ' In stock mode, or with no item selected, no quantity band is looked up and the totals
        ' are just recalculated.
        If lRaktarMod = False And Usrcmb_Tetel.SelectedValue > 0 Then
            ' Finds the first band where Tól ≤ quantity ≤ Ig for this item.
            Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT * FROM pt_t_tetel_mennyisegi_kedvezmeny WHERE [pt_t_tetel_id]=" & Usrcmb_Tetel.SelectedValue & " AND [Tól]<=" & pt.SqlSzam(nud_Mennyiseg.Value, False) & " AND [Ig]>=" & pt.SqlSzam(nud_Mennyiseg.Value, False) & " LIMIT 1", False, Nothing)
            If dt.Rows.Count = 1 Then
                ' A fixed net price in the band takes precedence over a percentage. The percentage
                ' is applied to the offered price in Tag, not the current value: Tag 1000 with 5
                ' gives 950.
                If pt.Sval(dt.Rows(0).Item("Mennyiségi nettó egységár")) > 0 Then
                    nud_EarNetto.Value = dt.Rows(0).Item("Mennyiségi nettó egységár")
                    lMennyisegiKedvezmenyAlkalmazva = True
                    pt.BuborekTipp(nud_EarNetto, "Mennyiségi kedvezmény nettó egységár beállítás alkalmazva.", "Infó", ToolTipIcon.Info)
                Else
                    If pt.Sval(dt.Rows(0).Item("Kedvezmény százalék")) > 0 Then
                        nMennyisegiKedvezmenySzazalek = pt.Sval(dt.Rows(0).Item("Kedvezmény százalék"))
                        Dim tKedvSzaz As Single
                        tKedvSzaz = (nud_EarNetto.Tag * (nMennyisegiKedvezmenySzazalek / 100))
                        nud_EarNetto.Value = (nud_EarNetto.Tag - tKedvSzaz)
                        lMennyisegiKedvezmenyAlkalmazva = True
                        pt.BuborekTipp(nud_EarNetto, "Mennyiségi kedvezmény százalékos mérték beállítás alkalmazva.", "Infó", ToolTipIcon.Info)
                    End If
                End If
            End If
        End If
        CsomagolasraKiszamitottMennyisegKiirasa()
        OsszesentSzamol()
    End Sub

    ''' <summary>
    ''' Exits when the discount field is hidden or no item is chosen. If the calculation mode is not
    ''' 1, 2 or 3, the unit price stays 0.
    ''' </summary>
    Private Sub nud_Kedvezmeny_ValueChanged(sender As Object, e As EventArgs) Handles nud_Kedvezmeny.ValueChanged
        If nud_Kedvezmeny.Visible = False Then
            Exit Sub
        End If
        Dim nEgysegAr As Single = 0
        If pt.Sval(Usrcmb_Tetel.SelectedValue) = 0 Then
            Exit Sub
        End If
        Select Case Me.nKedvezmenySzamitasModja
            Case 1
                ' In mode 1, when the NETA amount is non-zero or the setting is on, the NETA
                ' portion is kept out of the discount. Example: list price 1000, NETA part 100,
                ' discount 10 gives 900×0.9 + 100 = 910.
                If pt.Sval(Me.dtPt_v_t_tetel.Rows(0).Item("NETA mértéke")) = 0 And pt.BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_NETA_kedvezmeny_netaval_csokkentett_egysegarra", "")) = False Then
                    nEgysegAr = nud_EladasiArNettoTorzsben.Value * ((100 - nud_Kedvezmeny.Value) / 100)
                    lbl_NETA_info.Visible = False
                Else
                    nEgysegAr = (nud_EladasiArNettoTorzsben.Value - (Me.dtPt_v_t_tetel.Rows(0).Item("NETA mértéke") * Me.dtPt_v_t_tetel.Rows(0).Item("NETA számításhoz termékegység mennyisége"))) * ((100 - nud_Kedvezmeny.Value) / 100)
                    nEgysegAr += (Me.dtPt_v_t_tetel.Rows(0).Item("NETA mértéke") * Me.dtPt_v_t_tetel.Rows(0).Item("NETA számításhoz termékegység mennyisége"))
                    lbl_NETA_info.Visible = True
                End If

            Case 2
                ' Mode 2 ignores the entered discount and uses the master list price.
                nEgysegAr = nud_EladasiArNettoTorzsben.Value
            Case 3
                nEgysegAr = nud_EladasiArNettoTorzsben.Value * ((100 - nud_Kedvezmeny.Value) / 100)
        End Select
        ' Currency conversion happens after the discount, as in nud_EarNetto_Szamol.
        nud_EarNetto.Value = pt.AratszamolArfolyamon(nEgysegAr, txt_PenznemtetelTorzsben.Text, txt_Penznem.Text, frmOwner.dtp_TeljesitesDatuma.Value, False, -1)
        ToolTip1.SetToolTip(img_ArForrasInfo, pt_dic.x("Beírt kedvezmény % alapján."))

    End Sub

End Class
