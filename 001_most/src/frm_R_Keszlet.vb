' Builds a stock-list SQL query from the form's filter controls and loads it into
' Usr_datagridview1. The WHERE text is collected in the shared field cW, and the column lists in
' several veget_ér_* strings. Both feed one of two SELECT statements in cSQL: one row per stock
' row, or one row per item with quantities summed when chk_TetelreOsszevon is checked. The grid is
' reloaded only when the SQL differs from the last text loaded. cmb_DatumMezo is filled from the
' grid's date columns after the first load, and its choice then feeds later calls.
Partial Public Class frm_R_Keszlet
    Inherits Form

    Sub FillGrid()
        ' Until lLoaded is set, nothing runs, so no query is sent and the busy state is never
        ' switched on.
        If Not lLoaded Then Exit Sub
        ' Turns the busy state on; both branches of the final If turn it off again, including the
        ' one where no reload happens.
        Dolgozom(Me, True)

        ErrorProvider1.Clear()

        ' Each condition is appended with a leading "AND " only when cW already has text, so the
        ' first condition gets no connector.
        cW = ""
        If Sval(cmb_Raktar.SelectedValue) > 0 Then cW &= IIf(cW = "", "", "AND ") & "pt_v_raktar_keszlet.[pt_t_raktarak_id]=" & cmb_Raktar.SelectedValue & " "
        ' An Indeterminate checkbox adds no condition, so both values of [Aktív] are listed.
        Select Case chk_Aktiv.CheckState
            Case CheckState.Checked : cW &= IIf(cW = "", "", "AND ") & "[Aktív]=TRUE "
            Case CheckState.Unchecked : cW &= IIf(cW = "", "", "AND ") & "[Aktív]=FALSE "
        End Select
        If UsrCmb_Beszallito.SelectedValue > 0 Then cW &= IIf(cW = "", "", "AND ") & "[Alapértelmezett beszállító Ügyfél ID]=" & UsrCmb_Beszallito.SelectedValue & " "
        ' Null quantities count as 0, so a row with no quantity falls under the "zero or below"
        ' radio, not this one.
        If rdo_VanKeszleten.Checked Then cW &= IIf(cW = "", "", "AND ") & "coalesce(pt_v_raktar_keszlet.[Mennyiség],0) > 0 "
        If rdo_NullaVagyNullaAlattiVoltKeszleten.Checked Then cW &= IIf(cW = "", "", "AND ") & "coalesce(pt_v_raktar_keszlet.[Mennyiség],0) <= 0 "
        If chk_HIbasLejaratiDatumok.CheckState = CheckState.Checked Then cW &= IIf(cW = "", "", "AND ") & "coalesce(pt_v_raktar_keszlet.[Mennyiség],0) <> [Lejárati dátum Mennyiség] AND [Lejárati dátum kezelése]=TRUE "
        ' This radio adds no condition, so it lists the same rows as having no stock radio
        ' checked.
        If rdo_NullaVagyNullaAlattiNemVoltKeszleten.Checked Then
        End If
        ' Index 0 adds no filter. Indexes 1 and 2 compare [Mennyiség] or [Szabad mennyiség] with
        ' the minimum, and skip items whose minimum is 0. Index 3 lists negative free quantity.
        Select Case cmb_MinimumKeszlet.SelectedIndex
            Case 0
            Case 1 : cW &= IIf(cW = "", "", "AND ") & "pt_v_raktar_keszlet.[Mennyiség]<pt_v_raktar_keszlet.[Készlet minimum] AND pt_v_raktar_keszlet.[Készlet minimum]>0 "
            Case 2 : cW &= IIf(cW = "", "", "AND ") & "pt_v_raktar_keszlet.[Szabad mennyiség]<pt_v_raktar_keszlet.[Készlet minimum] AND pt_v_raktar_keszlet.[Készlet minimum]>0 "
            Case 3 : cW &= IIf(cW = "", "", "AND ") & "pt_v_raktar_keszlet.[Szabad mennyiség]<0 "
        End Select
        ' Index 0 of the item-group combo means all groups, so no condition is added.
        If cmb_TetelCsoport.SelectedIndex > 0 Then cW &= IIf(cW = "", "", "AND ") & "[pt_t_tetel_csoport_id]=" & Sval(cmb_TetelCsoport.SelectedValue) & " "

        ' lehessen beállítani, hogy milyen dátumtækrége vankihatásra az értékekre, ahogy ez van az adatáttekintés nevű táblában
        If cmb_DatumMezo.SelectedIndex > 0 Then
            ' The combo text is used as the column name. Index 0 is the "Ne legyen dátum szűrés"
            ' entry added further down, so only real date columns reach SqlBetween.
            cW &= IIf(cW = "", "", "AND ") & Usr_DatumTolIg1.SqlBetween(cmb_DatumMezo.Text, "") & " "

            ' The MIN and MAX expiry columns are only selected when expiry tracking is on, so the
            ' filter also requires [Lejárati dátum kezelése].
            If cmb_DatumMezo.Text = "MAX Lejárati dátum" Or cmb_DatumMezo.Text = "MIN Lejárati dátum" Then
                cW &= IIf(cW = "", "", "AND ") & "[Lejárati dátum kezelése]=TRUE "
            End If
        End If

        ' A tri-state checkbox: Indeterminate leaves both values, Checked maps to TRUE and
        ' Unchecked maps to FALSE.
        If chk_WebaruhazbanMegjelenik.CheckState <> CheckState.Indeterminate Then cW &= IIf(cW = "", "", "AND ") & "[Webáruházban megjelenik]=" & IIf(chk_WebaruhazbanMegjelenik.CheckState = CheckState.Checked, "TRUE", "FALSE") & " "

        ' This condition is added every time, so cW is never empty from here on. Every later
        ' append therefore starts with "AND ", and the WHERE at the end is always added.
        cW &= IIf(cW = "", "", "AND ") & "[Szolgáltatás]=FALSE "

        ' Limits rows to the warehouses that W_RaktarakEngedelyei returns for the pt_t_raktarak_id
        ' column.
        cW &= IIf(cW = "", "", "AND ") & W_RaktarakEngedelyei("pt_t_raktarak_id") & "  "

        If rdo_AE_DragabbanJott.Checked Then
            'Draga az ajánlott eladási ár
            cW &= IIf(cW = "", "", "AND ") & "[Beszerzési nettó egységár] > [Utolsó nettó beszerzési ár] "
        End If
        ' The opposite of the comparison above; a row whose two prices are equal matches neither
        ' radio.
        If rdo_AE_OlcsobbanJott.Checked Then
            cW &= IIf(cW = "", "", "AND ") & "[Beszerzési nettó egységár] < [Utolsó nettó beszerzési ár] "
        End If
        If txt_GyariSzam.Text <> "" Then
            ' Does a case-insensitive substring match (PostgreSQL ILIKE) on serial numbers and
            ' returns the ids of the matching stock rows.
            Dim dt As DataTable = SQL.Sql2DataTable("SELECT pt_raktar_keszlet_id FROM pt_raktar_keszlet_gyariszam WHERE [Gyári szám] ILIKE '%" & SqlT(txt_GyariSzam.Text, -1, -1) & "%' ", False, Nothing)
            If dt.Rows.Count = 0 Then
                ' With no match, the filter becomes a condition on id -1 instead of being left
                ' out, so the serial-number filter still applies.
                cW &= IIf(cW = "", "", "AND ") & "[id]=-1 "
            Else
                Dim s As String = ""
                ' Joins the ids with OR and drops the connector after the last one. For ids 5 and
                ' 9, s is "[id]=5 OR [id]=9 ", which is appended in parentheses.
                For i As Integer = 0 To dt.Rows.Count - 1
                    s &= "[id]=" & dt.Rows(i)("pt_raktar_keszlet_id") & " "
                    If i = dt.Rows.Count - 1 Then
                    Else : s &= "OR "
                    End If
                Next
                cW &= IIf(cW = "", "", "AND ") & "(" & s & ") "
            End If
        End If

        If chk_TeteltorzsbenEladasiArBeirva.CheckState = CheckState.Checked Then
            cW &= IIf(cW = "", "", "AND ") & "[Eladási nettó egységár]<>0 "
        End If

        ' Not reached with an empty cW, because conditions are always appended above.
        If cW <> "" Then cW = "WHERE " & cW

        Dim veget_ér_1 As String = ""
        ' Purchase-price columns are added only when the user's "Beszerzési árak elrejtése" flag
        ' is false. This string is used only in the per-row query.
        If Not dtPt_v_t_felhasznalo.Rows(0)("Beszerzési árak elrejtése") Then
            veget_ér_1 &= "pt_v_raktar_keszlet.[Beszerzési nettó egységár],pt_v_raktar_keszlet.[Beszerzési bruttó egységár],pt_v_raktar_keszlet.[Átlagos beszerzési nettó ár KV],pt_v_raktar_keszlet.[Átlagos beszerzési bruttó ár KV], pt_v_raktar_keszlet.[Utolsó nettó beszerzési ár KV],[Utolsó nettó beszerzési ár],[Utolsó beszerzés pénznem],[Utolsó beszerzés pénznem KV],"
            veget_ér_1 &= "[Csúsztatott nettó beszerzési átlagár KV],[Csúsztatott nettó beszerzési átlagár érték KV],[Csúsztatott nettó beszerzési átlagár KV pénznem],"
        End If

        Dim nUgyfelID As Integer = 0
        ' nUgyfelID stays 0 unless a customer is chosen and chk_AlapertelmezettAr is Unchecked.
        ' The check further down tests the combo itself, so a chosen customer with the box checked
        ' calls UgyfelEgyediNettoAra with 0.
        If UsrCmb_Ugyfel.SelectedValue > 0 And Me.chk_AlapertelmezettAr.CheckState = CheckState.Unchecked Then
            nUgyfelID = UsrCmb_Ugyfel.SelectedValue
        End If

        Dim veget_ér_2 As String = ""
        If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_rdo_BeszerzesiArbolSzamoljonEladasiArat", "") = 1 Then
        End If

        Dim veget_ér_3 As String = ""
        ' Takes at most one active default price category. Its id and name produce a net and a
        ' gross price column; the gross is net × (1 + ÁFA/100), so net 1000 at 27 gives 1270.
        Dim vankategoriak = SQL.Sql2DataTable("SELECT * FROM pt_t_arkategoria_csoport WHERE [Alapértelmezett]=TRUE AND [Aktív]=TRUE LIMIT 1", False, Nothing)
        If vankategoriak.Rows.Count = 1 Then
            veget_ér_3 &= ",eladasinettoarkategoriaban(" & vankategoriak.Rows(0)("id") & ",[pt_t_tetel_id],[Pénznem]) "
            veget_ér_3 &= "AS [" & vankategoriak.Rows(0)("Árkategória") & " nettó ár] "
            veget_ér_3 &= ",eladasinettoarkategoriaban(" & vankategoriak.Rows(0)("id") & ",[pt_t_tetel_id],[Pénznem])*(1+([ÁFA kulcs]/100.00)) "
            veget_ér_3 &= "AS [" & vankategoriak.Rows(0)("Árkategória") & " bruttó ár] "
        End If

        If CegQuaviNix() Or CegObnoVik() Then
            ' In grouped mode the list price is wrapped in MAX, because it is not in the GROUP BY
            ' list.
            veget_ér_3 &= IIf(chk_TetelreOsszevon.CheckState = CheckState.Checked, ",MAX([Hivatalos listaár]) AS [Hivatalos listaár] ", ",[Hivatalos listaár] ")
        End If

        If chk_TetelreOsszevon.CheckState = CheckState.Unchecked Then
            veget_ér_3 &= ",[Utolsó beszerzés kelt]"
            veget_ér_3 &= ",[Utolsó kiadás kelt]"
            veget_ér_3 &= ",[Első mozgás dátuma]"
            veget_ér_3 &= ",[Utolsó mozgás dátuma]"
        Else
            veget_ér_3 &= ",MAX([Utolsó beszerzés kelt]) AS [Utolsó beszerzés kelt]"
            veget_ér_3 &= ",MAX([Utolsó kiadás kelt]) AS [Utolsó kiadás kelt]"
            veget_ér_3 &= ",MIN([Első mozgás dátuma]) AS [Első mozgás dátuma]"
            veget_ér_3 &= ",MAX([Utolsó mozgás dátuma]) AS [Utolsó mozgás dátuma]"
        End If

        veget_ér_3 &= ",[Eladási nettó egységár utoljára módosítva]"

        ' The custom item fields go into the select list here and into the GROUP BY list through
        ' veget_ér_4, so the grouped query accepts them.
        Dim egyedi_mezok = pt_crm.SqlSelectEgyediMezok("pt_t_tetel", False)
        If egyedi_mezok <> "" Then
            veget_ér_3 &= "," & egyedi_mezok
        End If

        If VanIlyenModul(40, False) Then
            'én csak annyit módosítok, hogy ha az összevonásnál van összesítés, akkor SUM-al num
            If lSet_sql_chk_lejaratiDatumKezelese Then
                If chk_TetelreOsszevon.CheckState = CheckState.Checked Then
                    ' When grouping, the expiry quantities are summed and the expiry dates are
                    ' reduced to the earliest minimum and the latest maximum.
                    veget_ér_3 &= ",SUM([Lejárati dátum Mennyiség]) AS [Lejárati dátum Mennyiség],[Lejárati dátum kezelése],MIN([MIN Lejárati dátum]) AS [MIN Lejárati dátum],MAX([MAX Lejárati dátum]) AS [MAX Lejárati dátum] "
                Else
                    veget_ér_3 &= ",[Lejárati dátum Mennyiség],[Lejárati dátum kezelése],[MIN Lejárati dátum],[MAX Lejárati dátum] "
                End If
            End If
        End If

        Dim veget_ér_4 As String = ""
        ' veget_ér_4 is used only at the end of the grouped query's GROUP BY.
        veget_ér_4 &= ",[pt_t_raktarak_polchely_id],[Alapértelmezett beszállító számlázási név],[Alapértelmezett beszállító Ügyfél ID],[Eladási nettó egységár utoljára módosítva] "
        If egyedi_mezok <> "" Then
            veget_ér_4 &= "," & egyedi_mezok & " "
        End If


        ' The serial-number column goes into both the select list and the GROUP BY list, so the
        ' grouped query accepts it.
        If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_GyariSzamHasznalata", "")) Then
            veget_ér_3 &= ",[Gyári számok] "
            veget_ér_4 &= ",[Gyári számok] "
        End If

        ' Without a customer, both customer price columns are constant 0, so the grid keeps the
        ' same columns.
        If Sval(UsrCmb_Ugyfel.SelectedValue) = 0 Then
            veget_ér_3 &= ",0 AS [Nettó egységár ügyfélre], 0 AS [Bruttó egységár ügyfélre] "
        Else
            ' The customer price is always asked for in 'HUF'. The gross casts ÁFA to decimal(8,2)
            ' before dividing by 100.
            veget_ér_3 &= ",UgyfelEgyediNettoAra(" & nUgyfelID & ",[pt_t_tetel_id],'HUF') AS [Nettó egységár ügyfélre], UgyfelEgyediNettoAra(" & nUgyfelID & ",[pt_t_tetel_id],'HUF') * (1+( [ÁFA kulcs]::decimal(8,2) /100)) AS [Bruttó egységár ügyfélre] "
        End If

        Dim veget_ér_5 As String = ""
        veget_ér_5 &= ",[Tételérték eladási nettó egységár],[Tételérték eladási bruttó egységár] "
        ' Purchase-based value columns follow the same user flag as veget_ér_1.
        If Not dtPt_v_t_felhasznalo.Rows(0)("Beszerzési árak elrejtése") Then
            veget_ér_5 &= ",[Tételérték beszerzési nettó egységár],[Tételérték beszerzési bruttó egységár],[Tételérték átlagos beszerzési nettó ár KV],[Tételérték átlagos beszerzési bruttó ár KV] "
        End If
        If chk_TetelreOsszevon.CheckState = CheckState.Checked Then
            'végigmegyek rajta, és mindegyik elejére rárakom a SUM-ot. én csak ennynyit változtatok rajta
            Dim veget_ér_5B As String = ""
            ' Splitting on commas gives a leading empty part, which Strim filters out. ",[A],[B] "
            ' becomes ",SUM([A]) AS [A],SUM([B] ) AS [B] ".
            Dim parts() As String = Split(veget_ér_5, ",")
            For i = 0 To UBound(parts)
                If Strim(parts(i), "", False) <> "" Then
                    veget_ér_5B &= ",SUM(" & parts(i) & ") AS " & parts(i)
                End If
            Next i
            veget_ér_5 = veget_ér_5B
        End If

        If chk_TetelreOsszevon.CheckState = CheckState.Unchecked Then
            ' Per-row query: one row per stock row, with its warehouse, shelf location and [id].
            cSQL = "SELECT coalesce(pt_v_raktar_keszlet.[Raktár elnevezése],'N/A') AS [Raktár elnevezése],[Polchely],[Raktár ID]," & IIf(cmb_TetelCsoport.Enabled, "pt_v_raktar_keszlet.[Tétel csoport],", "") &
                "pt_v_raktar_keszlet.[Megnevezés]," & pt.OpcionalisTetelMezok("", "", "", "pt_v_raktar_keszlet", True) &
                " coalesce(pt_v_raktar_keszlet.[Mennyiség],0) AS [Mennyiség],coalesce(pt_v_raktar_keszlet.[Szabad mennyiség],0) AS [Szabad mennyiség],coalesce(pt_v_raktar_keszlet.[Lefoglalt mennyiség],0) AS [Lefoglalt mennyiség],pt_v_raktar_keszlet.[Készlet minimum],pt_v_raktar_keszlet.[Javasolt készlet mennyiség],pt_v_raktar_keszlet.[Mértékegység],pt_v_raktar_keszlet.[Tétel megjegyzés],pt_v_raktar_keszlet.[Eladási nettó egységár],pt_v_raktar_keszlet.[Eladási bruttó egységár],[Tétel ID]," &
                veget_ér_1 &
                "pt_v_raktar_keszlet.[Pénznem]" & veget_ér_3 & ",[Készletsor megjegyzés]," & veget_ér_2 & "pt_v_raktar_keszlet.[id]" &
                IIf(pt_zennotor.lBekapcsolva, ", [Növény csomagolás],[Növény méret],[Növény szaporító],[Növény formára vágott],[Növény teljes megnevezés] ", "") &
                veget_ér_5 & ",[Alapértelmezett beszállító számlázási név],[Alapértelmezett beszállító Ügyfél ID],[Beszerzés alatti mennyiség],[Kirendelt mennyiség],[ÁFA kulcs],[pt_t_tetel_id],[pt_t_raktarak_polchely_id],[Aktív],[Utolsó módosítás időpontja] " &
                IIf(TetelWebaruhazbanMegjelenikMezoHasznalva(), ",[Webáruházban megjelenik],[Maximum megjeleníthető mennyiség],[Minimum megjeleníthető mennyiség]", "") & " " &
                "FROM pt_v_raktar_keszlet " &
                cW

        Else
            ' Purchase prices in grouped mode are both selected and grouped, so they are added to
            ' both lists through E_Ar.
            Dim E_Ar As String = ""
            If Not dtPt_v_t_felhasznalo.Rows(0)("Beszerzési árak elrejtése") Then
                E_Ar = ",[Beszerzési nettó egységár],[Beszerzési bruttó egységár]" 'ide is kerül ár de a count kiszámolt feltétel miatt nem rakom ide az evvel egy csoportban lévő adatokat ha nem szabad meglátnia
            End If

            ' Grouped query: quantities are summed per item and MIN(id) is kept as the row's [id].
            ' In this branch the checkbox test inside GROUP BY is always Checked, so [Lejárati
            ' dátum Mennyiség] is never a grouping column here.
            cSQL = "SELECT  " & IIf(cmb_TetelCsoport.Enabled, "pt_v_raktar_keszlet.[Tétel csoport],", "") & "pt_v_raktar_keszlet.[Megnevezés],[ÁFA kulcs]," &
                pt.OpcionalisTetelMezok("", "", "", "pt_v_raktar_keszlet", True) &
                " SUM(coalesce(pt_v_raktar_keszlet.[Mennyiség],0)) AS [Mennyiség], SUM(coalesce(pt_v_raktar_keszlet.[Szabad mennyiség],0)) AS [Szabad mennyiség],SUM(coalesce(pt_v_raktar_keszlet.[Lefoglalt mennyiség],0)) AS [Lefoglalt mennyiség],pt_v_raktar_keszlet.[Készlet minimum],pt_v_raktar_keszlet.[Javasolt készlet mennyiség],pt_v_raktar_keszlet.[Mértékegység],pt_v_raktar_keszlet.[Tétel megjegyzés]" & E_Ar & ",pt_v_raktar_keszlet.[Eladási nettó egységár],pt_v_raktar_keszlet.[Eladási bruttó egységár],pt_v_raktar_keszlet.[Pénznem]" & veget_ér_3 &
                ",[Tétel ID], MIN(pt_v_raktar_keszlet.[id]) AS [id]" &
                IIf(pt_zennotor.lBekapcsolva, ", [Növény csomagolás],[Növény méret],[Növény szaporító],[Növény formára vágott],[Növény teljes megnevezés] ", "") &
                veget_ér_5 & ",[pt_t_tetel_id],[pt_t_raktarak_polchely_id] " &
                IIf(TetelWebaruhazbanMegjelenikMezoHasznalva(), ",[Webáruházban megjelenik],[Maximum megjeleníthető mennyiség],[Minimum megjeleníthető mennyiség]", "") & " " &
                "FROM pt_v_raktar_keszlet " &
                cW & " " &
                "GROUP BY " &
                IIf(TetelWebaruhazbanMegjelenikMezoHasznalva(), "[Webáruházban megjelenik],[Maximum megjeleníthető mennyiség],[Minimum megjeleníthető mennyiség],", "") &
                IIf(chk_TetelreOsszevon.CheckState = CheckState.Checked, "", "[Lejárati dátum Mennyiség]") &
                "[Lejárati dátum kezelése], [ÁFA kulcs],pt_v_raktar_keszlet.pt_t_tetel_id, " & IIf(cmb_TetelCsoport.Enabled, "pt_v_raktar_keszlet.[Tétel csoport],", "") & "pt_v_raktar_keszlet.[Megnevezés]," & pt.OpcionalisTetelMezok("", "", "", "pt_v_raktar_keszlet", True) &
                " pt_v_raktar_keszlet.[Készlet minimum],pt_v_raktar_keszlet.[Javasolt készlet mennyiség],pt_v_raktar_keszlet.[Mértékegység],pt_v_raktar_keszlet.[Tétel megjegyzés],[Tétel ID],pt_v_raktar_keszlet.[Pénznem],pt_v_raktar_keszlet.[Eladási nettó egységár],pt_v_raktar_keszlet.[Eladási bruttó egységár]" & E_Ar &
                IIf(pt_zennotor.lBekapcsolva, ", [Növény csomagolás],[Növény méret],[Növény szaporító],[Növény formára vágott],[Növény teljes megnevezés] ", "") &
                veget_ér_4
        End If
        Usr_datagridview1.lDatumotIdovelIrjaKi = True

        ' The Static value survives between calls and holds the last SQL text loaded. Identical
        ' SQL only clears the busy state and keeps the current grid contents.
        Static fz As String = ""
        If fz = cSQL Then
            Dolgozom(Me, False)
        Else
            fz = cSQL
            Usr_datagridview1.Adatfeltoltes(cSQL, {"Készletsor megjegyzés"}, "pt_t_tetel", Nothing, Nothing, "", "", "", "", False)
            ' The date combo is filled only once, from the DateTime columns of the first loaded
            ' result. Its entry 0 is the "no date filter" choice that the date filter above skips.
            If cmb_DatumMezo.Items.Count = 0 Then
                cmb_DatumMezo.DropDownStyle = ComboBoxStyle.DropDownList
                cmb_DatumMezo.Items.Add("Ne legyen dátum szűrés")
                For i As Integer = 0 To Usr_datagridview1.DataGridView1.Columns.Count - 1
                    If Usr_datagridview1.DataGridView1.Columns(i).ValueType.Name = "DateTime" Then
                        cmb_DatumMezo.Items.Add(Usr_datagridview1.DataGridView1.Columns(i).HeaderText)
                    End If
                Next
                cmb_DatumMezo.SelectedIndex = 0
            End If
            Dolgozom(Me, False)
        End If
    End Sub

End Class
