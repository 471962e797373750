' Handles the main window's menu items for warehouse, production, customer calling, service,
' appointment booking, web shop, EDI, courier, phone and e-mail, document filing, reports and
' toolbar buttons. Most handlers do one of two things: they create a form and pass it to
' pt.ShowForm with the clicked menu item, or they build a SELECT and hand it to pt.SqlMutat for a
' grid, sometimes with a callback that acts on the chosen row. Master-data screens fill a
' frm_t_Torzskarbantarto with one FormInputElem per column, end with an id field, and set
' cSqlTableName before showing it. Handlers that change data first collect input through pt
' dialogs and then write through pt.SQL, putting related statements between BeginTransaction and
' EndTransaction so they commit together. A background worker pushes queued stock quantities to
' the web shop and reports progress to a status strip bar.
Partial Public Class frm_Main

    ' ******************************************* Raktár *******************************************

    Private Sub BevételezésRaktárbaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BevételezésRaktárbaToolStripMenuItem.Click
        ' The same form also opens from KészreJelentés, where only the title changes; here it
        ' keeps the title it already has.
        Dim f As New frm_r_BevetelezesKiadas
        ' The menu item is passed so ShowForm can tie the opened window to this entry. The
        ' trailing False, True pair is the usual pair for non-dialog windows in this file.
        ' Dialog-style calls pass True first and read the returned DialogResult.
        pt.ShowForm(f, f.ToolTip1, Me, BevételezésRaktárbaToolStripMenuItem, False, True)
    End Sub

    Private Sub KészletMegtekintéseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KészletMegtekintéseToolStripMenuItem.Click
        Dim f As New frm_R_Keszlet
        pt.ShowForm(f, f.ToolTip1, Me, KészletMegtekintéseToolStripMenuItem, False, True)
    End Sub

    ''' <summary>
    ''' Raktári mozgás bizonylatok listája (fejenként egy sor), a kijelölt bizonylat nyomtatható.
    ''' </summary>
    Private Sub RaktárBizonylatokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RaktárBizonylatokToolStripMenuItem.Click
        ' The view has one row per document line, so DISTINCT over header-only columns collapses
        ' each document to a single row. Irány 1 shows as incoming and -1 as outgoing; any other
        ' value yields NULL in that column. [Raktárbizonylat ID] is repeated as [id], the column
        ' every SqlMutat listing in this file ends with.
        Dim cSQL As String = "SELECT DISTINCT [Kelt],[Bizonylat sorszáma],CASE WHEN [Irány]=1 THEN 'Bejövő' WHEN [Irány]=-1 THEN 'Kimenő' END AS [Irány Be/Ki]," &
            "[Alap raktár elnevezése],[Partner raktár elnevezése],[Partner ügyfél neve],[Külső bizonylat sorszáma],[Bizonylat megjegyzés],[Érvénytelen],[Rögzítette]," &
            "[Raktárbizonylat ID],[Raktárbizonylat ID] AS [id] FROM pt_v_raktar_mozgas_tetel"
        ' W_RaktarakEngedelyei builds a condition on the document's base warehouse column from the
        ' current user's warehouse permissions. When it returns an empty string, no WHERE is added
        ' and every document in the view is listed.
        Dim ws As String = pt.W_RaktarakEngedelyei("Alap pt_t_raktarak_id")
        If ws <> "" Then cSQL &= " WHERE " & ws
        ' ORDER BY must be appended after the optional WHERE, or the SQL would be invalid. Newest
        ' Kelt comes first, and documents on the same day are ordered by descending ID.
        cSQL &= " ORDER BY [Kelt] DESC,[Raktárbizonylat ID] DESC"
        ' The menu text goes through pt.R to get the window title. "Kelt" is passed in the slot
        ' that receives the main date column in the other listings. RaktarBizonylatNyomtatasa is
        ' passed by AddressOf as the action for a selected row, which is how the chosen document
        ' gets printed.
        pt.SqlMutat(cSQL, pt.R(RaktárBizonylatokToolStripMenuItem.Text), True, False, "", "Kelt", AddressOf pt_raktar.RaktarBizonylatNyomtatasa)
    End Sub

    ''' <summary>
    ''' A leltár korrekció a készlet listában a kijelölt készletsor mennyiségének módosításával
    ''' (korrekciós ok megadásával) történik.
    ''' </summary>
    Private Sub LeltárKorrekcióFelrögzítéseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LeltárKorrekcióFelrögzítéseToolStripMenuItem.Click
        Dim f As New frm_R_Keszlet
        ' The inventory correction uses the ordinary stock form; only the window title changes.
        ' The correction itself happens in that form by editing a stock line's quantity.
        f.Text = pt.R(LeltárKorrekcióFelrögzítéseToolStripMenuItem.Text)
        pt.ShowForm(f, f.ToolTip1, Me, LeltárKorrekcióFelrögzítéseToolStripMenuItem, False, True)
    End Sub

    Private Sub FoglalásokKezeléseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FoglalásokKezeléseToolStripMenuItem.Click
        Dim f As New frm_R_Foglalasokkezelese
        f.Text = pt.R(FoglalásokKezeléseToolStripMenuItem.Text)
        pt.ShowForm(f, ToolTip1, Me, FoglalásokKezeléseToolStripMenuItem, False, True)
    End Sub

    ''' <summary>
    ''' Beszerzésre (rendelésre) feladott, de még ki nem rendelt tételek.
    ''' </summary>
    Private Sub RendelésreFeladottTételekToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RendelésreFeladottTételekToolStripMenuItem.Click
        ' This listing and the next split the same view on [Kirendelve időpont]. Rows with NULL
        ' there have been requested but not yet ordered from a supplier. Once a time is written,
        ' the row moves to the next listing.
        pt.SqlMutat("SELECT [Kelt],[Megnevezés],[Cikkszám],[Mennyiség],[Mértékegység],[Javasolt készlet mennyiség],[Készlet minimum],[Alapértelmezett beszállító számlázási név]," &
                    "[Számlázási név],[Tervezett felhasználás dátuma],[Megjegyzés],[Rögzítette felhasználó],[Tétel ID],[id] FROM pt_v_r_rendelesre_feladott_tetelek " &
                    "WHERE [Kirendelve időpont] IS NULL ORDER BY [Kelt] DESC", pt.R(RendelésreFeladottTételekToolStripMenuItem.Text), True, False, "", "Kelt")
    End Sub

    ''' <summary>
    ''' Kirendelt (beszállítótól megrendelt), de még nem teljesen beérkezett rendelés pozíciók.
    ''' </summary>
    Private Sub RaktárRendelésPozíciókToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RaktárRendelésPozíciókToolStripMenuItem.Click
        ' Only rows that have been ordered and are still short appear, so [Hiányzó mennyiség] is
        ' always positive. For example, 10 ordered and 4 received shows 6 missing. When 10 (or
        ' more) have arrived, the row drops out of the list.
        pt.SqlMutat("SELECT [Kirendelve időpont],[Megnevezés],[Cikkszám],[Mennyiség],[Beérkezett mennyiség],[Mennyiség]-[Beérkezett mennyiség] AS [Hiányzó mennyiség],[Mértékegység]," &
                    "[Alapértelmezett beszállító számlázási név],[Számlázási név],[Utolsó beérkezés dátuma],[Megjegyzés],[Rögzítette felhasználó],[Tétel ID],[id] FROM pt_v_r_rendelesre_feladott_tetelek " &
                    "WHERE [Kirendelve időpont] IS NOT NULL AND [Beérkezett mennyiség]<[Mennyiség] ORDER BY [Kirendelve időpont] DESC", pt.R(RaktárRendelésPozíciókToolStripMenuItem.Text), True, False, "", "Kirendelve időpont")
    End Sub

    Private Sub KiadásTúraAlapjánToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KiadásTúraAlapjánToolStripMenuItem.Click
        Dim f As New frm_t_TuraRakodas
        pt.ShowForm(f, f.ToolTip1, Me, KiadásTúraAlapjánToolStripMenuItem, False, True)
    End Sub

    Private Sub ÜgyfélreÖsszesítettMozgásokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÜgyfélreÖsszesítettMozgásokToolStripMenuItem.Click
        Dim f As New frm_R_UgyfelreOsszesitettMozgasok
        pt.ShowForm(f, f.ToolTip1, Me, ÜgyfélreÖsszesítettMozgásokToolStripMenuItem, False, True)
    End Sub

    ''' <summary>
    ''' Az értesítésekben számolt lejárt termékek (ugyanazzal a feltétellel) listája.
    ''' </summary>
    Private Sub LejártHatáridejűTermékAPolconToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LejártHatáridejűTermékAPolconToolStripMenuItem.Click
        ' A line qualifies only if it has stock and its earliest expiry is before today. A line
        ' whose earliest date is yesterday and latest is next month is listed, because only the
        ' minimum is tested. The title comes from the menu item's Tag when one is set, otherwise
        ' from its Text.
        pt.SqlMutat("SELECT [Raktár elnevezése],[Polchely],[Megnevezés],[Mennyiség],[Mértékegység],[MIN Lejárati dátum],[MAX Lejárati dátum],[Tétel ID],[id] FROM pt_v_raktar_keszlet " &
                    "WHERE [Mennyiség]>0 AND [MIN Lejárati dátum]<CURRENT_DATE ORDER BY [MIN Lejárati dátum],[Megnevezés]", pt.R(IIf(IsNothing(LejártHatáridejűTermékAPolconToolStripMenuItem.Tag), LejártHatáridejűTermékAPolconToolStripMenuItem.Text, LejártHatáridejűTermékAPolconToolStripMenuItem.Tag)), True)
    End Sub

    Private Sub ADRVeszélyesÁrukÖsszesítőToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ADRVeszélyesÁrukÖsszesítőToolStripMenuItem.Click
        Dim f As New frm_ADR_Veszelyes_aruk_osszesito_riport
        pt.ShowForm(f, f.ToolTip1, Me, ADRVeszélyesÁrukÖsszesítőToolStripMenuItem, False, True)
    End Sub

    Private Sub ADRVeszélyesÁrukÖsszesítőkMegtekintéseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ADRVeszélyesÁrukÖsszesítőkMegtekintéseToolStripMenuItem.Click
        Dim f As New frm_ADR_Veszelyes_aruk_osszesito_keres_nyomtat
        pt.ShowForm(f, f.ToolTip1, Me, ADRVeszélyesÁrukÖsszesítőkMegtekintéseToolStripMenuItem, False, True)
    End Sub

    Private Sub CsomagÖsszeállításToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CsomagÖsszeállításToolStripMenuItem.Click
        Dim f As New frm_m_CsomagOsszeallitas
        pt.ShowForm(f, f.ToolTip1, Me, CsomagÖsszeállításToolStripMenuItem, False, True)
    End Sub

    Private Sub CsomagolásiAdatokBöngészéseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CsomagolásiAdatokBöngészéseToolStripMenuItem.Click
        Dim f As New frm_M_CsomagOsszeallitas_Bongeszes
        pt.ShowForm(f, f.ToolTip1, Me, CsomagolásiAdatokBöngészéseToolStripMenuItem, False, True)
    End Sub

    ' ******************************************* Gyártás *******************************************

    ''' <summary>
    ''' A vevői rendelések a bejövő rendelés bizonylatok.
    ''' </summary>
    Private Sub VevőiRendelésekKezeléseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VevőiRendelésekKezeléseToolStripMenuItem.Click
        Dim f As New frm_M_BizonylatMuveletek
        ' The document type is assigned before ShowForm, so it is already set when the form opens.
        ' BejovoRendeles is the incoming-order type that the summary equates with customer orders.
        frm_M_BizonylatMuveletek.nBizonylatMűveletek_MegjelenitendoBiztipId = pt.Biztip.BejovoRendeles
        ' The title comes from this menu item because the same document-operations form is used
        ' for several document types.
        f.Text = pt.R(VevőiRendelésekKezeléseToolStripMenuItem.Text)
        pt.ShowForm(f, f.ToolTip1, Me, VevőiRendelésekKezeléseToolStripMenuItem, False, True)
    End Sub

    Private Sub AlapanyagIgényGyártásiTételenkéntToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlapanyagIgényGyártásiTételenkéntToolStripMenuItem.Click
        Dim f As New frm_Gy_AlapanyagIgenyGyartasiTetelenkent
        pt.ShowForm(f, f.ToolTip1, Me, AlapanyagIgényGyártásiTételenkéntToolStripMenuItem, False, True)
    End Sub

    ''' <summary>
    ''' A gyártási tételenkénti alapanyag igény beépülő tételenként összesítve.
    ''' </summary>
    Private Sub AlapanyagIgényÖsszesítveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlapanyagIgényÖsszesítveToolStripMenuItem.Click
        ' Rows are grouped per component. Need and quantities on order are summed, but free stock
        ' goes through MAX, so the per-component free quantity counts once however many production
        ' lines repeat it. Example: needs 5 and 3, free 4 on both rows, on order 1 and 0 give 8 −
        ' 4 − 1 = 3 missing. With free 10 the result is −3, which GREATEST raises to 0. Rows
        ' needing nothing are filtered out before grouping.
        pt.SqlMutat("SELECT [Gyermek megnevezés] AS [Alapanyag],[Gyermek mértékegység] AS [Mértékegység],SUM([Szükséges beépülő mennyiség]) AS [Szükséges mennyiség]," &
                    "MAX([Készlet szabad mennyiség]) AS [Készlet szabad mennyiség],SUM([Rendelésre feladott beépülő mennyiség]) AS [Rendelésre feladott mennyiség]," &
                    "GREATEST(SUM([Szükséges beépülő mennyiség])-MAX([Készlet szabad mennyiség])-SUM([Rendelésre feladott beépülő mennyiség]),0) AS [Hiányzó mennyiség]," &
                    "[Gyermek tétel ID] AS [Tétel ID] FROM pt_v_gy_gyartas_igeny_szukseges_alapanyag WHERE [Szükséges beépülő mennyiség]>0 " &
                    "GROUP BY [Gyermek tétel ID],[Gyermek megnevezés],[Gyermek mértékegység] ORDER BY [Gyermek megnevezés]", pt.R(AlapanyagIgényÖsszesítveToolStripMenuItem.Text), True)
    End Sub

    ''' <summary>
    ''' Gyártási utasítás kinyomtatása a száma alapján.
    ''' </summary>
    Private Sub GyártásiUtasításToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GyártásiUtasításToolStripMenuItem.Click
        Dim cSzam As String = ""
        ' The prompt is required, and any answer other than OK ends the handler without printing.
        If pt.SzovegBeker(cSzam, pt.R(GyártásiUtasításToolStripMenuItem.Text), "A nyomtatandó gyártási utasítás száma.", True, "", False, True) <> DialogResult.OK Then Exit Sub
        ' OrElse short-circuits, so the lookup runs only when the typed text converts to a
        ' positive number through Sval. Anything Sval reads as zero or negative is rejected with
        ' the same message as an unknown number. LIMIT 1 turns the query into a simple existence
        ' test.
        If pt.Sval(cSzam) <= 0 OrElse pt.SQL.Sql2DataTableP("SELECT [id] FROM pt_gy_gyartas_utasitas WHERE [Gyártási utasítás sorszáma]=? LIMIT 1", {pt.Sval(cSzam)}).Rows.Count = 0 Then
            pt_MsgBox.MsgBox("Nincs ilyen számú gyártási utasítás!", MsgBoxStyle.Exclamation, pt.R(GyártásiUtasításToolStripMenuItem.Text))
            Exit Sub
        End If
        ' The printer receives the converted instruction number, not a table row id. The
        ' production log listing below passes its [id] column, which holds the same number.
        pt.GyartasiUtasitasNyomtatasa(pt.Sval(cSzam))
    End Sub

    ''' <summary>
    ''' A késztermék bevételezése saját raktárba, a gyártási utasítás számának megadásával.
    ''' </summary>
    Private Sub KészreJelentésToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KészreJelentésToolStripMenuItem.Click
        Dim f As New frm_r_BevetelezesKiadas
        ' This is the receiving form from the warehouse menu again, opened with this item's title.
        ' Per the summary, the finished product is received into own stock by giving the
        ' production instruction number.
        f.Text = pt.R(KészreJelentésToolStripMenuItem.Text)
        pt.ShowForm(f, f.ToolTip1, Me, KészreJelentésToolStripMenuItem, False, True)
    End Sub

    ''' <summary>
    ''' A gyártási utasítások tételei; a kijelölt utasítás újranyomtatható.
    ''' </summary>
    Private Sub GyártásiNaplóMegtekintéseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GyártásiNaplóMegtekintéseToolStripMenuItem.Click
        ' There is one row per instruction line, and [id] is the instruction number rather than a
        ' row id. Every line of one instruction therefore hands the same value to
        ' GyartasiUtasitasNyomtatasa, and choosing any of them reprints the whole instruction.
        ' Rows are ordered newest instruction first, then by item name.
        pt.SqlMutat("SELECT [Gyártási utasítás sorszáma],[Kelt],[Ügyfél neve],[Bizonylat sorszám],[Tétel megnevezés],[Cikkszám],[Mennyiség],[Mértékegység]," &
                    "[Gyártási utasítás sorszáma] AS [id] FROM pt_v_gy_gyartas_utasitas ORDER BY [Gyártási utasítás sorszáma] DESC,[Tétel megnevezés]",
                    pt.R(GyártásiNaplóMegtekintéseToolStripMenuItem.Text), True, False, "", "Kelt", AddressOf pt.GyartasiUtasitasNyomtatasa)
    End Sub

    ' ******************************************* Ügyfelek / Ügyfélhívó *******************************************
    ' Az AddFormInputElem alapértékre állítaná az átadott mezőleírást; a ((InputElem)) másolatot ad át, így a beállítások a következő mezőre is érvényesek maradnak (az id mezőleírása új, alapértékű).

    Private Sub ÜgyfélCsoportokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÜgyfélCsoportokToolStripMenuItem.Click
        Dim FrmTorzskarbantarto As New frm_t_Torzskarbantarto
        Dim InputElem As New frm_t_Torzskarbantarto.FormInputElem

        ' Usr_lbl_leiras.Szoveg is the explanatory text shown on the maintenance form. Each
        ' master-data screen below sets its own text before adding fields.
        FrmTorzskarbantarto.Usr_lbl_leiras.Szoveg = "Ügyfél csoportok karbantartása. Az ügyfél adatlapján választható, hogy az ügyfél melyik csoportba tartozik."

        ' Field settings are written into the reusable InputElem and then added. Because of the
        ' copy-passing noted above, each later field starts from whatever the previous one left
        ' behind.
        InputElem.cText = "Ügyfél csoport elnevezése"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett
        InputElem.nTextBox_Maxlength = 100
        InputElem.cTooltip = "Például: viszonteladók, törzsvásárlók, stb."
        InputElem.lKotelezo = True
        InputElem.lEgyediErtek = True
        ' The name column is both required and unique, so the form can refuse an empty or repeated
        ' group name.
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        InputElem = New frm_t_Torzskarbantarto.FormInputElem With {.cText = "id"}
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        ' The table name is set after all fields are added and before the form is shown. Every
        ' maintenance screen in this file follows this order.
        FrmTorzskarbantarto.cSqlTableName = "pt_t_ugyfel_csoport"
        pt.ShowForm(FrmTorzskarbantarto, FrmTorzskarbantarto.ToolTip1, Me, ÜgyfélCsoportokToolStripMenuItem, False, True)
    End Sub

    Private Sub ÜgyfélablakTörzsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÜgyfélablakTörzsToolStripMenuItem.Click
        Dim FrmTorzskarbantarto As New frm_t_Torzskarbantarto
        Dim InputElem As New frm_t_Torzskarbantarto.FormInputElem

        FrmTorzskarbantarto.Usr_lbl_leiras.Szoveg = "Az ügyfélhívó ablakai (pultjai), ahová az ügyfeleket a sorszámuk alapján behívják."

        InputElem.cText = "Ügyfélablak elnevezés"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett
        InputElem.nTextBox_Maxlength = 50
        InputElem.cTooltip = "Például: 1. pult, pénztár, stb."
        InputElem.lKotelezo = True
        InputElem.lEgyediErtek = True
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        ' Only the text, length and tooltip change here. The field therefore inherits the text-box
        ' control, lKotelezo = True and lEgyediErtek = True from the name field, so the
        ' three-character identifier is also required and unique.
        InputElem.cText = "Ügyfélablak azonosító"
        InputElem.nTextBox_Maxlength = 3
        InputElem.cTooltip = "Legfeljebb három karakteres azonosító, a kijelzőn a behívott sorszám mellett jelenik meg."
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        ' Required and unique must be switched off explicitly; otherwise the checkbox would
        ' inherit both from the identifier field.
        InputElem.cText = "Aktív"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_CheckBox
        InputElem.cTooltip = "Csak aktív ügyfélablakba lehet ügyfelet behívni."
        InputElem.lKotelezo = False
        InputElem.lEgyediErtek = False
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        InputElem = New frm_t_Torzskarbantarto.FormInputElem With {.cText = "id"}
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        FrmTorzskarbantarto.cSqlTableName = "pt_uh_ugyfelablak"
        pt.ShowForm(FrmTorzskarbantarto, FrmTorzskarbantarto.ToolTip1, Me, ÜgyfélablakTörzsToolStripMenuItem, False, True)
    End Sub

    Private Sub SzolgáltatásKategóriákToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SzolgáltatásKategóriákToolStripMenuItem.Click
        Dim FrmTorzskarbantarto As New frm_t_Torzskarbantarto
        Dim InputElem As New frm_t_Torzskarbantarto.FormInputElem

        FrmTorzskarbantarto.Usr_lbl_leiras.Szoveg = "Az ügyfélhívó szolgáltatásainak kategóriái. A szolgáltatások kategóriák alá szerveződnek."

        InputElem.cText = "Szolgáltatás kategória megnevezés"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett
        InputElem.nTextBox_Maxlength = 100
        InputElem.cTooltip = "A kategória neve, a sorszámkiadón ez jelenik meg."
        InputElem.lKotelezo = True
        InputElem.lEgyediErtek = True
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        ' The description turns off required and unique, which the name field set. It keeps the
        ' text-box control carried over from above.
        InputElem.cText = "Szolgáltatás kategória leírás"
        InputElem.nTextBox_Maxlength = 250
        InputElem.cTooltip = "A kategória rövid leírása."
        InputElem.lKotelezo = False
        InputElem.lEgyediErtek = False
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        ' The note inherits the 250-character limit and the not-required, not-unique settings of
        ' the description, so only the text and tooltip are set.
        InputElem.cText = "Szolgáltatás kategória megjegyzés"
        InputElem.cTooltip = "Belső megjegyzés, nem jelenik meg az ügyfeleknek."
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        ' Súly is an integer from 0 to 9999. The service screen's category dropdown orders by
        ' [Súly] first, so lower values come first there.
        InputElem.cText = "Súly"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_nUpDown
        InputElem.nNumericUpDown_Min = 0
        InputElem.nNumericUpDown_Max = 9999
        InputElem.nNumericUpDown_DecimalPlaces = 0
        InputElem.cTooltip = "A kategóriák ennek sorrendjében jelennek meg."
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        ' The checkbox still carries the numeric range from Súly in InputElem, but its control
        ' type is now a checkbox.
        InputElem.cText = "Aktív"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_CheckBox
        InputElem.cTooltip = "Csak az aktív kategória szolgáltatásaira lehet sorszámot kérni."
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        InputElem = New frm_t_Torzskarbantarto.FormInputElem With {.cText = "id"}
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        FrmTorzskarbantarto.cSqlTableName = "pt_uh_szolgaltatas_kategoria"
        pt.ShowForm(FrmTorzskarbantarto, FrmTorzskarbantarto.ToolTip1, Me, SzolgáltatásKategóriákToolStripMenuItem, False, True)
    End Sub

    Private Sub SzolgáltatásokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SzolgáltatásokToolStripMenuItem.Click
        Dim FrmTorzskarbantarto As New frm_t_Torzskarbantarto
        Dim InputElem As New frm_t_Torzskarbantarto.FormInputElem

        FrmTorzskarbantarto.Usr_lbl_leiras.Szoveg = "Az ügyfélhívó szolgáltatásai, amelyekre az ügyfelek sorszámot kérhetnek."

        InputElem.cText = "Szolgáltatás megnevezés"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett
        InputElem.nTextBox_Maxlength = 100
        InputElem.cTooltip = "Például: ügyfélszolgálat, pénztár, csomagfelvétel, stb."
        InputElem.lKotelezo = True
        InputElem.lEgyediErtek = True
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        InputElem.cText = "Útvonal"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_Combobox
        InputElem.cComboBox_ComboBoxStyle = ComboBoxStyle.DropDownList
        ' Only active categories are offered, ordered by Súly and then by [Útvonal]. A category
        ' switched off disappears from this choice. cComboBox_SqlIdCel names the column that
        ' receives the chosen row's id.
        InputElem.cComboBox_SqlCommand = "SELECT [Útvonal],[id] FROM pt_uh_szolgaltatas_kategoria WHERE [Aktív]=TRUE ORDER BY [Súly],[Útvonal]"
        InputElem.cComboBox_SqlIdCel = "pt_uh_szolgaltatas_kategoria_id"
        InputElem.cTooltip = "A szolgáltatás ebbe a kategóriába tartozik."
        ' lKotelezo is not reset here and stays True from the name field, so a category must be
        ' chosen. Only uniqueness is switched off.
        InputElem.lEgyediErtek = False
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        InputElem.cText = "Szolgáltatás leírás"
        ' The control type has to be set back to a text box, because the previous field left
        ' InputElem on the combobox.
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett
        InputElem.nTextBox_Maxlength = 250
        InputElem.cTooltip = "A szolgáltatás rövid leírása."
        ' From this field on, the service fields are optional; the next field inherits that.
        InputElem.lKotelezo = False
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        InputElem.cText = "Szolgáltatás megjegyzés"
        InputElem.cTooltip = "Megjegyzés, a behívásnál a sorszám mellett látszik."
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        ' The same 0–9999 integer weight as for categories. The link screens' service dropdowns
        ' order by this [Súly].
        InputElem.cText = "Súly"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_nUpDown
        InputElem.nNumericUpDown_Min = 0
        InputElem.nNumericUpDown_Max = 9999
        InputElem.nNumericUpDown_DecimalPlaces = 0
        InputElem.cTooltip = "A szolgáltatások ennek sorrendjében jelennek meg."
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        InputElem.cText = "Aktív"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_CheckBox
        InputElem.cTooltip = "Csak aktív szolgáltatásra lehet sorszámot kérni."
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        InputElem = New frm_t_Torzskarbantarto.FormInputElem With {.cText = "id"}
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        ' The table name here carries the pt_v_ prefix of the views used in this file's listings,
        ' while the category screen names pt_uh_szolgaltatas_kategoria directly.
        FrmTorzskarbantarto.cSqlTableName = "pt_v_uh_szolgaltatas"
        pt.ShowForm(FrmTorzskarbantarto, FrmTorzskarbantarto.ToolTip1, Me, SzolgáltatásokToolStripMenuItem, False, True)
    End Sub

    Private Sub ÜgyfélablakésszolgáltatásösszekapcsolásToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÜgyfélablakésszolgáltatásösszekapcsolásToolStripMenuItem.Click
        Dim FrmTorzskarbantarto As New frm_t_Torzskarbantarto
        Dim InputElem As New frm_t_Torzskarbantarto.FormInputElem

        FrmTorzskarbantarto.Usr_lbl_leiras.Szoveg = "Melyik ügyfélablakban melyik szolgáltatás ügyfeleit lehet behívni."

        InputElem.cText = "Ügyfélablak elnevezés"
        ' Both sides of the link are dropdowns fed from active rows only. An inactive window or
        ' service cannot be linked here, though existing links to it stay in the table.
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_Combobox
        InputElem.cComboBox_ComboBoxStyle = ComboBoxStyle.DropDownList
        InputElem.cComboBox_SqlCommand = "SELECT [Ügyfélablak elnevezés],[id] FROM pt_uh_ugyfelablak WHERE [Aktív]=TRUE ORDER BY [Ügyfélablak elnevezés]"
        InputElem.cComboBox_SqlIdCel = "pt_uh_ugyfelablak_id"
        InputElem.cTooltip = "Az ügyfélablak (pult)."
        InputElem.lKotelezo = True
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        ' The service field inherits the combobox control, DropDownList style and lKotelezo = True
        ' from the window field. Only the query, target column and tooltip change.
        InputElem.cText = "Szolgáltatás megnevezés"
        InputElem.cComboBox_SqlCommand = "SELECT [Szolgáltatás megnevezés],[id] FROM pt_uh_szolgaltatas WHERE [Aktív]=TRUE ORDER BY [Súly],[Szolgáltatás megnevezés]"
        InputElem.cComboBox_SqlIdCel = "pt_uh_szolgaltatas_id"
        InputElem.cTooltip = "Az ügyfélablakban nyújtott szolgáltatás."
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        InputElem.cText = "Aktív"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_CheckBox
        InputElem.cTooltip = "Csak aktív összekapcsolás alapján lehet behívni."
        ' The link's own Aktív flag is optional, unlike the two required keys before it.
        InputElem.lKotelezo = False
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        InputElem = New frm_t_Torzskarbantarto.FormInputElem With {.cText = "id"}
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        FrmTorzskarbantarto.cSqlTableName = "pt_v_uh_ugyfelablak_es_szolgaltatas"
        pt.ShowForm(FrmTorzskarbantarto, FrmTorzskarbantarto.ToolTip1, Me, ÜgyfélablakésszolgáltatásösszekapcsolásToolStripMenuItem, False, True)
    End Sub

    Private Sub SzolgáltatásÉsFelhasználóÖsszekapcsolásToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SzolgáltatásÉsFelhasználóÖsszekapcsolásToolStripMenuItem.Click
        Dim FrmTorzskarbantarto As New frm_t_Torzskarbantarto
        Dim InputElem As New frm_t_Torzskarbantarto.FormInputElem

        FrmTorzskarbantarto.Usr_lbl_leiras.Szoveg = "Melyik felhasználó melyik szolgáltatás ügyfeleit hívhatja be."

        InputElem.cText = "Név"
        ' Users are listed by name, and only active ones, so a deactivated user cannot be linked
        ' to a service again.
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_Combobox
        InputElem.cComboBox_ComboBoxStyle = ComboBoxStyle.DropDownList
        InputElem.cComboBox_SqlCommand = "SELECT [Név],[id] FROM pt_t_felhasznalo WHERE [Aktív]=TRUE ORDER BY [Név]"
        InputElem.cComboBox_SqlIdCel = "pt_t_felhasznalo_id"
        InputElem.cTooltip = "A felhasználó."
        InputElem.lKotelezo = True
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        ' This field inherits the combobox settings and required flag of the user field. It uses
        ' the same service query as the window–service link screen.
        InputElem.cText = "Szolgáltatás megnevezés"
        InputElem.cComboBox_SqlCommand = "SELECT [Szolgáltatás megnevezés],[id] FROM pt_uh_szolgaltatas WHERE [Aktív]=TRUE ORDER BY [Súly],[Szolgáltatás megnevezés]"
        InputElem.cComboBox_SqlIdCel = "pt_uh_szolgaltatas_id"
        InputElem.cTooltip = "A felhasználó által nyújtott szolgáltatás."
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        InputElem.cText = "Aktív"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_CheckBox
        InputElem.cTooltip = "Csak aktív összekapcsolás alapján lehet behívni."
        InputElem.lKotelezo = False
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        InputElem = New frm_t_Torzskarbantarto.FormInputElem With {.cText = "id"}
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        FrmTorzskarbantarto.cSqlTableName = "pt_v_uh_felhasznalo_es_szolgaltatas"
        pt.ShowForm(FrmTorzskarbantarto, FrmTorzskarbantarto.ToolTip1, Me, SzolgáltatásÉsFelhasználóÖsszekapcsolásToolStripMenuItem, False, True)
    End Sub

    Private Sub ÜgyfélbekérőToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÜgyfélbekérőToolStripMenuItem.Click
        Dim f As New frm_uh_VarakozoUgyfelekBehivasa
        pt.ShowForm(f, f.ToolTip1, Me, ÜgyfélbekérőToolStripMenuItem, False, True)
    End Sub

    ''' <summary>
    ''' Az ügyfélhívó beállítása az ügyfélablakok, szolgáltatások és felhasználók összekapcsolásából
    ''' áll: ez mutatja meg egyben, ki melyik ablakban melyik szolgáltatás ügyfeleit hívhatja be.
    ''' </summary>
    Private Sub ÜgyfélhívóBeállításokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÜgyfélhívóBeállításokToolStripMenuItem.Click
        ' The LEFT JOIN keeps matrix rows whose user id has no user row; the Felhasználó column is
        ' then empty. ORDER BY 1,2,3 sorts by the selected columns' positions: user, window,
        ' service.
        pt.SqlMutat("SELECT pt_t_felhasznalo.[Név] AS [Felhasználó],pt_v_uh_matrix.[Ügyfélablak elnevezés],pt_v_uh_matrix.[Szolgáltatás megnevezés] FROM pt_v_uh_matrix " &
                    "LEFT JOIN pt_t_felhasznalo ON pt_t_felhasznalo.[id]=pt_v_uh_matrix.[pt_t_felhasznalo_id] ORDER BY 1,2,3", pt.R(ÜgyfélhívóBeállításokToolStripMenuItem.Text), True)
    End Sub

    Private Sub ÜgyfélhívóAdatokLekérdezéseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÜgyfélhívóAdatokLekérdezéseToolStripMenuItem.Click
        ' [Várakozási idő] is call time minus issue time, so it stays NULL for numbers not yet
        ' called. Both joins are LEFT so uncalled or unassigned numbers are still listed. They
        ' show with an empty window and caller.
        pt.SqlMutat("SELECT pt_v_uh_sorszam.[Kelt],pt_v_uh_sorszam.[Sorszám],pt_v_uh_sorszam.[Szolgáltatás megnevezés],pt_v_uh_sorszam.[Behívás időpontja]," &
                    "pt_v_uh_sorszam.[Behívás időpontja]-pt_v_uh_sorszam.[Kelt] AS [Várakozási idő],pt_uh_ugyfelablak.[Ügyfélablak elnevezés],pt_t_felhasznalo.[Név] AS [Behívta]," &
                    "pt_v_uh_sorszam.[Lezárás időpontja],pt_v_uh_sorszam.[id] FROM pt_v_uh_sorszam " &
                    "LEFT JOIN pt_uh_ugyfelablak ON pt_uh_ugyfelablak.[id]=pt_v_uh_sorszam.[Behívta pt_uh_ugyfelablak_id] " &
                    "LEFT JOIN pt_t_felhasznalo ON pt_t_felhasznalo.[id]=pt_v_uh_sorszam.[Behívta pt_t_felhasznalo_id] ORDER BY pt_v_uh_sorszam.[Kelt] DESC",
                    pt.R(ÜgyfélhívóAdatokLekérdezéseToolStripMenuItem.Text), True, True, "", "Kelt")
    End Sub

    ' ******************************************* Szerviz *******************************************

    ''' <summary>
    ''' Új ügyféligény (hibajegy és munkalap) rögzítése a felhasználó szervizében: ügyfél és hibaleírás
    ''' megadása után a hibajegy és a munkalap sorszámot kap, felkerülnek a munkalapra kötelező tételek,
    ''' majd a hibafelvételi lap és a munkalap nyomtatható.
    ''' </summary>
    Private Sub ÚjÜgyféligényRögzítéseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÚjÜgyféligényRögzítéseToolStripMenuItem.Click
        ' cCim is the translated menu text. It serves as the title for every prompt and message of
        ' this handler and as the transaction name.
        Dim cCim As String = pt.R(ÚjÜgyféligényRögzítéseToolStripMenuItem.Text)
        ' The current user's row is row 0 of pt.dtPt_v_t_felhasznalo. Sval turns its service id
        ' into an integer, so a missing value comes out as 0 or less and is caught just below.
        Dim nSzervizId As Integer = pt.Sval(pt.dtPt_v_t_felhasznalo.Rows(0)("pt_t_sz_szerviz_id"))
        If nSzervizId <= 0 Then
            pt_MsgBox.MsgBox("A felhasználóhoz nincs szerviz rendelve, ezért nem rögzíthet hibajegyet. A szerviz a felhasználók törzsben adható meg.", MsgBoxStyle.Exclamation, cCim)
            Exit Sub
        End If
        Dim nUgyfelId As Integer = 0, cUgyfel As String = ""
        ' ComboFormalValaszt fills both the chosen billing name and its id. A cancelled dialog or
        ' a non-positive id stops the handler before anything is written.
        If Not pt.ComboFormalValaszt("SELECT [Számlázási név],[id] FROM pt_t_ugyfel ORDER BY [Számlázási név]", cCim, "Az ügyfél, akinek az igényét rögzíti.", cUgyfel, nUgyfelId) OrElse nUgyfelId <= 0 Then Exit Sub
        Dim cHiba As String = ""
        ' The fault description is required, and cancelling here also leaves the database
        ' untouched.
        If pt.SzovegBeker(cHiba, cCim, "Feljegyzés, hiba leírása.", True) <> DialogResult.OK Then Exit Sub

        ' Numbering is per service: the highest [Sorszám] of this service plus one. With numbers
        ' 1–14 already used, the new ticket gets 15. On an empty service, MAX returns NULL, which
        ' Sval is expected to read as 0, giving 1.
        Dim nSorszam As Integer = pt.Sval(pt.SQL.Sql2DataTableP("SELECT MAX([Sorszám]) FROM pt_sz_bejelentetthiba WHERE [pt_t_sz_szerviz_id]=?", {nSzervizId}).Rows(0)(0)) + 1
        ' Az új hibajegy az első státuszba kerül (a hibajegyek böngészője státusz szerint szűr).
        Dim dtStatusz As DataTable = pt.SQL.Sql2DataTable("SELECT [id] FROM pt_t_sz_statusz ORDER BY [Sorrend],[id] LIMIT 1", False, Nothing)
        ' nId is filled by Add2TransactionP with the new ticket's id and is needed by every step
        ' after the insert.
        Dim nId As Integer = 0
        pt.SQL.BeginTransaction(cCim)
        ' [Hibajegy sorszáma] joins the current year, "/H" and the per-service number, so the 15th
        ' ticket reads year/H15. The reporter name is the customer's billing name. The currency is
        ' fixed as HUF. When no status rows exist, the status id is written as 0.
        pt.SQL.Add2TransactionP("INSERT INTO pt_sz_bejelentetthiba SET [Kelt]=?,[Bejelentés időpontja]=NOW(),[pt_t_ugyfel_id]=?,[pt_t_sz_szerviz_id]=?,[Sorszám]=?," &
                               "[Hibajegy sorszáma]=?,[Bejelentő neve]=?,[Feljegyzés, hiba leírása]=?,[Pénznem]='HUF',[pt_t_sz_statusz_id]=?",
                               {pt.Snow.Date, nUgyfelId, nSzervizId, nSorszam, Year(pt.Snow) & "/H" & nSorszam, pt.Strim(cUgyfel), pt.Strim(cHiba), CInt(If(dtStatusz.Rows.Count = 0, 0, dtStatusz.Rows(0)(0)))}, nId)
        ' The worksheet number is created right after the insert because it needs the new ticket
        ' id. It comes before EndTransaction so it is issued in the same batch.
        pt_szerviz.MunkalapSorszamanakLetrehozasa(nId)
        ' If the commit fails, the handler stops before mandatory items are added or anything is
        ' printed.
        If Not pt.SQL.EndTransaction() Then Exit Sub
        ' Mandatory worksheet items are added only after a successful commit, outside the
        ' transaction, using the now stored ticket id.
        pt_szerviz.MunkalapKotelezoTeteleinekFelvetele(nId)

        ' The print-and-details form receives the ticket id through nPt_sz_bejelentetthiba_id
        ' before it is shown.
        Dim f As New frm_sz_Szerviz_HibaBejelentes_Adatlap_RogzitveNyomtatas
        f.nPt_sz_bejelentetthiba_id = nId
        ' No menu item is passed, and the True, False pair differs from the ordinary menu windows.
        pt.ShowForm(f, ToolTip1, Me, Nothing, True, False)
    End Sub

    Private Sub BejelentettHibákToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BejelentettHibákToolStripMenuItem.Click
        Dim f As New frm_sz_AdatokBongeszese
        pt.ShowForm(f, f.ToolTip1, Me, BejelentettHibákToolStripMenuItem, False, True)
    End Sub

    ''' <summary>
    ''' A munkalap sorszáma alapján: ha nincs kiadva, kiadás a kiválasztott (szabad) szervizesnek;
    ''' ha ki van adva, visszavétele, a még dolgozó segítők befejezésével együtt.
    ''' </summary>
    Private Sub MunkalapKiadásaÉsVisszavételeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MunkalapKiadásaÉsVisszavételeToolStripMenuItem.Click
        Dim cCim As String = pt.R(MunkalapKiadásaÉsVisszavételeToolStripMenuItem.Text)
        Dim cMunkalap As String = ""
        If pt.SzovegBeker(cMunkalap, cCim, "A munkalap sorszáma (beolvasható vonalkódról is).", True, "", False, True) <> DialogResult.OK Then Exit Sub
        ' Trim removes spaces, or a trailing character from a barcode scanner, before the
        ' exact-match lookup.
        cMunkalap = Trim(cMunkalap)
        ' The worksheet number is compared as text, so leading zeros or other formatting must
        ' match what is stored.
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT [id] FROM pt_sz_bejelentetthiba WHERE [Munkalap sorszáma]=? LIMIT 1", {cMunkalap})
        If dt.Rows.Count = 0 Then
            pt_MsgBox.MsgBox("Nincs ilyen sorszámú munkalap: " & cMunkalap, MsgBoxStyle.Exclamation, cCim)
            Exit Sub
        End If
        ' The current user's id is recorded as the one who registered the issue or the return.
        Dim nFelhasznaloId As Integer = pt.dtPt_v_t_felhasznalo.Rows(0)("id")
        Dim cKiadva As String = "", nTortenetId As Integer = 0
        ' MunkalapNincsKiadva decides the branch. When the worksheet is already out, it returns
        ' False and fills cKiadva with a description and nTortenetId with the open history row,
        ' both used in the Else branch.
        If pt_szerviz.MunkalapNincsKiadva(cMunkalap, cKiadva, nTortenetId) Then
            Dim nAtvevoId As Integer = 0, cOk As String = ""
            ' Any active user can be picked as receiver; passing "" as the name argument sets no
            ' starting choice. Cancelling or picking nothing ends the handler.
            If Not pt.ComboFormalValaszt("SELECT [Név],[id] FROM pt_t_felhasznalo WHERE [Aktív]=TRUE ORDER BY [Név]", cCim, "A munkalapot átvevő szervizes.", "", nAtvevoId) OrElse nAtvevoId <= 0 Then Exit Sub
            ' SzervizesFelhasznaloSzabad refuses a receiver who is not free and puts the reason in
            ' cOk, which is shown as the message.
            If Not pt_szerviz.SzervizesFelhasznaloSzabad(nAtvevoId, cOk) Then
                pt_MsgBox.MsgBox(cOk, MsgBoxStyle.Exclamation, cCim)
                Exit Sub
            End If
            ' Issuing is a single insert of a new history row and needs no transaction. The return
            ' fields stay unset until the worksheet is taken back.
            pt.SQL.Sql2ExecuteP("INSERT INTO pt_sz_munkalap_tortenet SET [pt_sz_bejelentetthiba_id]=?,[Kiadás időpontja]=NOW()," &
                               "[Kiadást rögzítette pt_t_felhasznalo_id]=?,[Átvevő pt_t_felhasznalo_id]=?", {dt.Rows(0)("id"), nFelhasznaloId, nAtvevoId})
            pt_MsgBox.MsgBox("A munkalap kiadva.", MsgBoxStyle.Information, cCim)
        Else
            ' The user sees cKiadva and must answer Yes before anything is changed.
            If pt_MsgBox.MsgBox(cKiadva & vbCrLf & vbCrLf & "Visszaveszi a munkalapot?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, cCim) <> MsgBoxResult.Yes Then Exit Sub
            pt.SQL.BeginTransaction(cCim)
            ' The history row found by MunkalapNincsKiadva gets the return time and the returning
            ' user.
            pt.SQL.Add2TransactionP("UPDATE pt_sz_munkalap_tortenet SET [Visszavét időpontja]=NOW(),[Visszavétet rögzítette pt_t_felhasznalo_id]=? WHERE [id]=?", {nFelhasznaloId, nTortenetId})
            ' Helper rows of the same history row that have no end time are closed with the same
            ' timestamp. Helpers already finished keep their own end time. Both updates commit
            ' together, so a worksheet is never returned with helpers left open.
            pt.SQL.Add2TransactionP("UPDATE pt_sz_munkalap_tortenet_segitok SET [Befejezés időpontja]=NOW() WHERE [pt_sz_munkalap_tortenet_id]=? AND [Befejezés időpontja] IS NULL", {nTortenetId})
            If pt.SQL.EndTransaction() Then pt_MsgBox.MsgBox("A munkalap visszavéve.", MsgBoxStyle.Information, cCim)
        End If
    End Sub

    Private Sub SzervizSzámlázásToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SzervizSzámlázásToolStripMenuItem.Click
        Dim f As New frm_sz_Szamlazas
        pt.ShowForm(f, f.ToolTip1, Me, SzervizSzámlázásToolStripMenuItem, False, True)
    End Sub

    ''' <summary>
    ''' A megadott dátumnál régebbi hibajegyek és minden hozzájuk tartozó szerviz adat törlése.
    ''' </summary>
    Private Sub SzervizAdatokTörléseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SzervizAdatokTörléseToolStripMenuItem.Click
        Dim cCim As String = pt.R(SzervizAdatokTörléseToolStripMenuItem.Text)
        ' The prompt starts one year before today's date, so accepting the default keeps the last
        ' year.
        Dim dDatum As DateTime = pt.Snow.Date.AddYears(-1)
        ' The date must lie between the fixed lower bound in the call and today. A cancelled
        ' prompt deletes nothing.
        If Not pt.DatumBekerese("Az ennél a napnál korábbi keltű hibajegyek minden adata törlődik:", #1/1/2000#, pt.Snow.Date, dDatum) Then Exit Sub
        ' cW is the one subquery that defines which tickets are affected. Each delete below embeds
        ' it with the same single date parameter, so all statements hit the same set of tickets.
        Dim cW As String = "SELECT [id] FROM pt_sz_bejelentetthiba WHERE [Kelt]<?"
        ' Counting first lets the handler stop early when nothing qualifies and put the exact
        ' number in the confirmation.
        Dim nDb As Integer = pt.Sval(pt.SQL.Sql2DataTableP("SELECT COUNT(*) FROM (" & cW & ") x", {dDatum.Date}).Rows(0)(0))
        If nDb = 0 Then
            pt_MsgBox.MsgBox("Nincs törölhető hibajegy.", MsgBoxStyle.Information, cCim)
            Exit Sub
        End If
        If pt_MsgBox.MsgBox(nDb & " hibajegy és minden kapcsolódó adata (ráfordítások, átvett tételek, járművek, státusz napló, munkalap történet) véglegesen törlődik." & vbCrLf & vbCrLf & "Biztosan törli?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, cCim) <> MsgBoxResult.Yes Then Exit Sub
        ' The busy indicator is switched on before the long delete batch and switched off after
        ' it, whether or not the commit succeeded.
        pt.Dolgozom(Me, True)
        pt.SQL.BeginTransaction(cCim)
        ' Helper rows hang on worksheet history rows, not directly on tickets. They must be
        ' deleted through the history ids before the history rows themselves go in the next step.
        pt.SQL.Add2TransactionP("DELETE FROM pt_sz_munkalap_tortenet_segitok WHERE [pt_sz_munkalap_tortenet_id] IN (SELECT [id] FROM pt_sz_munkalap_tortenet WHERE [pt_sz_bejelentetthiba_id] IN (" & cW & "))", {dDatum.Date})
        ' Each of these child tables refers to the ticket through pt_sz_bejelentetthiba_id, so one
        ' statement pattern serves them all. They are removed before the tickets they point to.
        For Each cTabla As String In {"pt_sz_munkalap_tortenet", "pt_sz_bejelentetthiba_raforditas", "pt_sz_bejelentetthiba_atvetttetelek", "pt_sz_bejelentetthiba_jarmu", "pt_sz_bejelentetthiba_statusz_naplo"}
            pt.SQL.Add2TransactionP("DELETE FROM " & cTabla & " WHERE [pt_sz_bejelentetthiba_id] IN (" & cW & ")", {dDatum.Date})
        Next
        ' The tickets go last, after every row that refers to them. The whole batch commits at
        ' once, so a failure leaves all tables unchanged.
        pt.SQL.Add2TransactionP("DELETE FROM pt_sz_bejelentetthiba WHERE [id] IN (" & cW & ")", {dDatum.Date})
        If pt.SQL.EndTransaction() Then pt_MsgBox.MsgBox("Törölve: " & nDb & " hibajegy.", MsgBoxStyle.Information, cCim)
        pt.Dolgozom(Me, False)
    End Sub

    ''' <summary>
    ''' Egy megnevezés oszlopos (és esetleg aktív jelzős) törzsek közös karbantartója.
    ''' </summary>
    Private Sub EgyOszloposTorzs(mnu As ToolStripMenuItem, cTabla As String, cMezo As String, cLeiras As String, cTooltip As String, lAktiv As Boolean)
        ' Shared by every screen with a single name column. mnu supplies the window title and the
        ' menu link. cTabla, cMezo, cLeiras and cTooltip fill the rest.
        Dim FrmTorzskarbantarto As New frm_t_Torzskarbantarto
        Dim InputElem As New frm_t_Torzskarbantarto.FormInputElem

        FrmTorzskarbantarto.Usr_lbl_leiras.Szoveg = cLeiras

        InputElem.cText = cMezo
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett
        InputElem.nTextBox_Maxlength = 100
        InputElem.cTooltip = cTooltip
        ' The name is always required and unique, with a 100-character limit.
        InputElem.lKotelezo = True
        InputElem.lEgyediErtek = True
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        ' The Aktív checkbox is added only when lAktiv is True. Required and unique are switched
        ' off for it, since the name field set both.
        If lAktiv Then
            InputElem.cText = "Aktív"
            InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_CheckBox
            InputElem.cTooltip = "Csak aktív elem választható."
            InputElem.lKotelezo = False
            InputElem.lEgyediErtek = False
            FrmTorzskarbantarto.AddFormInputElem((InputElem))
        End If

        ' A fresh element is created for the closing id field so none of the name or checkbox
        ' settings carry over.
        InputElem = New frm_t_Torzskarbantarto.FormInputElem With {.cText = "id"}
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        FrmTorzskarbantarto.cSqlTableName = cTabla
        pt.ShowForm(FrmTorzskarbantarto, FrmTorzskarbantarto.ToolTip1, Me, mnu, False, True)
    End Sub

    Private Sub HibaBejelentésiMódokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HibaBejelentésiMódokToolStripMenuItem.Click
        ' This table has an Aktív column, so lAktiv is True.
        EgyOszloposTorzs(HibaBejelentésiMódokToolStripMenuItem, "pt_t_sz_hibabejelentesimod", "Hibabejelentési mód", "Milyen módon érkezhet hibabejelentés.", "Például: telefonon, e-mailben, személyesen.", True)
    End Sub

    Private Sub SzervizfeladatokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SzervizfeladatokToolStripMenuItem.Click
        EgyOszloposTorzs(SzervizfeladatokToolStripMenuItem, "pt_t_sz_szervizfeladat", "Szervizfeladat megnevezés", "A szervizben elvégzendő feladatok listája.", "Például: bevizsgálás, javítás, karbantartás.", True)
    End Sub

    Private Sub HibajegyCsoportokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HibajegyCsoportokToolStripMenuItem.Click
        ' Per the description, mandatory worksheet items can be limited to one of these groups on
        ' the mandatory-items screen.
        EgyOszloposTorzs(HibajegyCsoportokToolStripMenuItem, "pt_sz_hibajegycsoport", "Hibajegycsoport megnevezés", "A hibajegyek csoportjai. A munkalapra kötelező tételek csoportonként is megadhatók.", "Például: garanciális, szerződéses, eseti.", True)
    End Sub

    Private Sub SzervizStátuszokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SzervizStátuszokToolStripMenuItem.Click
        Dim FrmTorzskarbantarto As New frm_t_Torzskarbantarto
        Dim InputElem As New frm_t_Torzskarbantarto.FormInputElem

        FrmTorzskarbantarto.Usr_lbl_leiras.Szoveg = "A hibajegyek státuszai, a hibajegy ezeken halad végig."

        InputElem.cText = "Szerviz státusz"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett
        InputElem.nTextBox_Maxlength = 100
        InputElem.cTooltip = "Például: bejelentve, javítás alatt, kész, átadva."
        InputElem.lKotelezo = True
        InputElem.lEgyediErtek = True
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        ' Sorrend is an integer from 0 to 9999. A new ticket gets the status with the lowest
        ' Sorrend, and on a tie the lowest id, because the new-ticket handler picks its first
        ' status by ORDER BY [Sorrend],[id].
        InputElem.cText = "Sorrend"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_nUpDown
        InputElem.nNumericUpDown_Min = 0
        InputElem.nNumericUpDown_Max = 9999
        InputElem.nNumericUpDown_DecimalPlaces = 0
        InputElem.cTooltip = "A státuszok ebben a sorrendben követik egymást."
        ' lKotelezo stays True from the status name, so Sorrend is required. Only uniqueness is
        ' switched off, so two statuses may share a position.
        InputElem.lEgyediErtek = False
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        InputElem = New frm_t_Torzskarbantarto.FormInputElem With {.cText = "id"}
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        FrmTorzskarbantarto.cSqlTableName = "pt_t_sz_statusz"
        pt.ShowForm(FrmTorzskarbantarto, FrmTorzskarbantarto.ToolTip1, Me, SzervizStátuszokToolStripMenuItem, False, True)
    End Sub

    Private Sub MunkalapraKötelezőTételekToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MunkalapraKötelezőTételekToolStripMenuItem.Click
        Dim FrmTorzskarbantarto As New frm_t_Torzskarbantarto
        Dim InputElem As New frm_t_Torzskarbantarto.FormInputElem

        FrmTorzskarbantarto.Usr_lbl_leiras.Szoveg = "A munkalap számlázásakor automatikusan felkerülő tételek. Szerviz vagy hibajegycsoport nélkül minden munkalapra vonatkozik."

        InputElem.cText = "Megnevezés"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_Combobox
        InputElem.cComboBox_ComboBoxStyle = ComboBoxStyle.DropDownList
        ' Every item in the item master can be chosen, not only services, ordered by name.
        InputElem.cComboBox_SqlCommand = "SELECT [Megnevezés],[id] FROM pt_t_tetel ORDER BY [Megnevezés]"
        InputElem.cComboBox_SqlIdCel = "pt_t_tetel_id"
        InputElem.cTooltip = "A munkalapra kötelezően felkerülő tétel vagy szolgáltatás."
        InputElem.lKotelezo = True
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        InputElem.cText = "Szerviz megnevezés"
        ' The first row, with an empty name and id 0, is how "no service" is chosen. Per the
        ' tooltip and the description, a stored 0 makes the rule apply to every service.
        InputElem.cComboBox_SqlCommand = "SELECT '' AS [Szerviz megnevezés],0 AS [id] UNION ALL (SELECT [Szerviz megnevezés],[id] FROM pt_t_sz_szerviz ORDER BY 1)"
        InputElem.cComboBox_SqlIdCel = "pt_t_sz_szerviz_id"
        InputElem.cTooltip = "Csak ennek a szerviznek a munkalapjaira (üres: mindegyikre)."
        ' Unlike the item field, the service is optional. The group field below inherits this.
        InputElem.lKotelezo = False
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        InputElem.cText = "Hibajegycsoport megnevezés"
        ' The same empty-row-with-0 pattern as the service field, for the ticket group.
        InputElem.cComboBox_SqlCommand = "SELECT '' AS [Hibajegycsoport megnevezés],0 AS [id] UNION ALL (SELECT [Hibajegycsoport megnevezés],[id] FROM pt_sz_hibajegycsoport ORDER BY 1)"
        InputElem.cComboBox_SqlIdCel = "pt_sz_hibajegycsoport_id"
        InputElem.cTooltip = "Csak ennek a hibajegycsoportnak a munkalapjaira (üres: mindegyikre)."
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        InputElem.cText = "Aktuális vevőre érvényes ár"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_CheckBox
        ' Per the tooltip, a checked box uses the customer's own price, and an unchecked one makes
        ' the price a percentage of the worksheet value.
        InputElem.cTooltip = "A tétel ára a vevőre érvényes ár. Ha nincs bejelölve, a munkalap értékének százaléka."
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        ' Allowed range 0–1000 with two decimals. Per the tooltips, 5.00 with the all-items
        ' checkbox on a 20 000 net worksheet gives a price of 1 000.
        InputElem.cText = "Árképzés százaléka"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_nUpDown
        InputElem.nNumericUpDown_Min = 0
        InputElem.nNumericUpDown_Max = 1000
        InputElem.nNumericUpDown_DecimalPlaces = 2
        InputElem.cTooltip = "A munkalap alább kiválasztott tételeinek nettó értékéből ennyi százalék lesz a tétel ára."
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        ' These three checkboxes choose which worksheet lines the percentage is taken from. Each
        ' later one inherits the checkbox control and changes only its text and tooltip.
        InputElem.cText = "Munkalap összes tételre százalékban"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_CheckBox
        InputElem.cTooltip = "A százalék a munkalap összes tételének nettó értékére vonatkozik."
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        InputElem.cText = "Munkalap összes alkatrész tételre százalékban"
        InputElem.cTooltip = "A százalék a munkalap alkatrész tételeinek nettó értékére vonatkozik."
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        InputElem.cText = "Munkalap összes szolgáltatás tételre százalékban"
        InputElem.cTooltip = "A százalék a munkalap szolgáltatás tételeinek nettó értékére vonatkozik."
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        InputElem = New frm_t_Torzskarbantarto.FormInputElem With {.cText = "id"}
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        FrmTorzskarbantarto.cSqlTableName = "pt_v_t_sz_munkalaprakotelezotetel"
        pt.ShowForm(FrmTorzskarbantarto, FrmTorzskarbantarto.ToolTip1, Me, MunkalapraKötelezőTételekToolStripMenuItem, False, True)
    End Sub

    ''' <summary>
    ''' Segítők rendelése a kiadott (vissza nem vett) munkalapokhoz. A befejezés időpontját a
    ''' munkalap visszavétele írja be.
    ''' </summary>
    Private Sub SegítőkMunkalaphozToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SegítőkMunkalaphozToolStripMenuItem.Click
        Dim FrmTorzskarbantarto As New frm_t_Torzskarbantarto
        Dim InputElem As New frm_t_Torzskarbantarto.FormInputElem

        FrmTorzskarbantarto.Usr_lbl_leiras.Szoveg = "A kiadott munkalapokon dolgozó segítők. Amíg a segítő munkája nincs befejezve, más munkalapot nem kaphat."

        InputElem.cText = "Munkalap sorszáma"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_Combobox
        InputElem.cComboBox_ComboBoxStyle = ComboBoxStyle.DropDownList
        ' The label joins the worksheet number and receiver name with " - ". COALESCE keeps the
        ' label when the receiver is missing, because concatenating NULL would blank the whole
        ' text. Only rows whose returning user is 0, meaning still out, are offered, newest first.
        InputElem.cComboBox_SqlCommand = "SELECT [Munkalap sorszáma] || ' - ' || COALESCE([Átvevő név],''),[id] FROM pt_v_sz_munkalap_tortenet WHERE [Visszavétet rögzítette pt_t_felhasznalo_id]=0 ORDER BY [id] DESC"
        InputElem.cComboBox_SqlIdCel = "pt_sz_munkalap_tortenet_id"
        InputElem.cTooltip = "A kiadott munkalap és átvevője."
        InputElem.lKotelezo = True
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        ' The helper field inherits the dropdown style and required flag of the worksheet field.
        InputElem.cText = "Név"
        InputElem.cComboBox_SqlCommand = "SELECT [Név],[id] FROM pt_t_felhasznalo WHERE [Aktív]=TRUE ORDER BY [Név]"
        InputElem.cComboBox_SqlIdCel = "pt_t_felhasznalo_id"
        InputElem.cTooltip = "A segítő felhasználó."
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        InputElem.cText = "Kezdés időpontja"
        ' The start time is entered with a date-and-time picker to the minute. The next field
        ' inherits the picker and format.
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_DateTimePicker
        InputElem.cDateTimePicker_CustomFormat = "yyyy.MM.dd HH:mm"
        InputElem.cTooltip = "A segítő munkájának kezdete."
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        ' The end time is hidden on the details form and is not required. The worksheet return
        ' handler fills it by closing open helper rows.
        InputElem.cText = "Befejezés időpontja"
        InputElem.lElrejteniAdatlapon = True
        InputElem.lKotelezo = False
        InputElem.cTooltip = "A munkalap visszavételekor kerül kitöltésre."
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        InputElem = New frm_t_Torzskarbantarto.FormInputElem With {.cText = "id"}
        ' The id field gets lElrejteniAdatlapon = False set explicitly right after it is created.
        InputElem.lElrejteniAdatlapon = False
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        FrmTorzskarbantarto.cSqlTableName = "pt_v_sz_munkalap_tortenet_segitok"
        pt.ShowForm(FrmTorzskarbantarto, FrmTorzskarbantarto.ToolTip1, Me, SegítőkMunkalaphozToolStripMenuItem, False, True)
    End Sub

    Private Sub TöbbSzervizKezeléseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TöbbSzervizKezeléseToolStripMenuItem.Click
        Dim FrmTorzskarbantarto As New frm_t_Torzskarbantarto
        Dim InputElem As New frm_t_Torzskarbantarto.FormInputElem

        FrmTorzskarbantarto.Usr_lbl_leiras.Szoveg = "Szervizek (telephelyek), mindegyik saját munkalap sorszámozással és nyomtatott szövegekkel. A felhasználó szervizét a felhasználók törzsben lehet megadni."

        InputElem.cText = "Szerviz megnevezés"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett
        InputElem.nTextBox_Maxlength = 100
        InputElem.cTooltip = "A szerviz neve, a nyomtatványokon is megjelenik."
        InputElem.lKotelezo = True
        InputElem.lEgyediErtek = True
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        ' The first worksheet number ranges 0 to 99 999 999 and is optional. Per the tooltip,
        ' later worksheets of this service continue from it.
        InputElem.cText = "Első munkalap sorszáma"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_nUpDown
        InputElem.nNumericUpDown_Min = 0
        InputElem.nNumericUpDown_Max = 99999999
        InputElem.nNumericUpDown_DecimalPlaces = 0
        InputElem.cTooltip = "A szerviz első munkalapja ezt a sorszámot kapja, a továbbiak ettől folytatódnak."
        InputElem.lKotelezo = False
        InputElem.lEgyediErtek = False
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        ' The two template texts are multi-line. Their columns are the same ones the closing-text
        ' menu items edit through SzervizNyomtatvanySzovegSzerkesztese.
        InputElem.cText = "Hibafelvételilap sablonszövege"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett
        InputElem.nTextBox_Maxlength = 0
        InputElem.lTextBox_MultiLine = True
        InputElem.cTooltip = "A hibafelvételi lap végére nyomtatott szöveg."
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        ' This field inherits the multi-line text box and length setting from the previous
        ' template field.
        InputElem.cText = "Munkalap sablonszövege"
        InputElem.cTooltip = "A munkalap végére nyomtatott szöveg."
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        InputElem.cText = "Aktív"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_CheckBox
        ' Multi-line is switched off again so the setting does not carry into the checkbox.
        InputElem.lTextBox_MultiLine = False
        InputElem.cTooltip = "Csak aktív szervizhez lehet hibajegyet rögzíteni."
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        InputElem = New frm_t_Torzskarbantarto.FormInputElem With {.cText = "id"}
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        FrmTorzskarbantarto.cSqlTableName = "pt_t_sz_szerviz"
        pt.ShowForm(FrmTorzskarbantarto, FrmTorzskarbantarto.ToolTip1, Me, TöbbSzervizKezeléseToolStripMenuItem, False, True)
    End Sub

    Private Sub GépjárműTörzsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GépjárműTörzsToolStripMenuItem.Click
        Dim FrmTorzskarbantarto As New frm_t_Torzskarbantarto
        Dim InputElem As New frm_t_Torzskarbantarto.FormInputElem

        FrmTorzskarbantarto.Usr_lbl_leiras.Szoveg = "A szervizbe érkező gépjárművek adatai. A hibajegyhez innen választható jármű."

        InputElem.cText = "Rendszám"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett
        InputElem.nTextBox_Maxlength = 20
        ' The plate number is forced to upper case, and it is required and unique.
        InputElem.nTextBox_CharacterCasing = CharacterCasing.Upper
        InputElem.cTooltip = "A jármű rendszáma."
        InputElem.lKotelezo = True
        InputElem.lEgyediErtek = True
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        InputElem.cText = "Gyártmány"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_Combobox
        InputElem.cComboBox_ComboBoxStyle = ComboBoxStyle.DropDownList
        InputElem.cComboBox_SqlCommand = "SELECT [Gyártmány],[id] FROM pt_t_tetel_gyartmany ORDER BY [Gyártmány]"
        InputElem.cComboBox_SqlIdCel = "pt_t_tetel_gyartmany_id"
        InputElem.cTooltip = "A jármű gyártmánya (gépjármű kategória)."
        ' Make is optional and not unique. The following fields inherit both settings.
        InputElem.lKotelezo = False
        InputElem.lEgyediErtek = False
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        InputElem.cText = "Számlázási név"
        InputElem.cComboBox_SqlCommand = "SELECT [Számlázási név],[id] FROM pt_t_ugyfel ORDER BY [Számlázási név]"
        ' The owner is stored in a column whose name differs from the default customer key, which
        ' is why cComboBox_SqlIdCel is set explicitly.
        InputElem.cComboBox_SqlIdCel = "Üzembentartó pt_t_ugyfel_id"
        InputElem.cTooltip = "A jármű üzembentartója."
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett
        InputElem.nTextBox_Maxlength = 50
        ' Casing is set back to Normal so the upper-case setting of the plate number does not
        ' reach these fields.
        InputElem.nTextBox_CharacterCasing = CharacterCasing.Normal
        ' Each name in the list becomes a 50-character optional text field. Its tooltip is built
        ' from the lower-cased name, so "Alvázszám" gets the tooltip "A jármű alvázszám.".
        For Each cMezo As String In {"Típus", "Alvázszám", "Motorszám", "Forgalmi engedély száma", "Évjárat"}
            InputElem.cText = cMezo
            InputElem.cTooltip = "A jármű " & LCase(cMezo) & "."
            FrmTorzskarbantarto.AddFormInputElem((InputElem))
        Next

        ' Both date fields use the date picker, set once and inherited by the second.
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_DateTimePicker
        InputElem.cText = "Forgalomba helyezés dátuma"
        InputElem.cTooltip = "A jármű első forgalomba helyezésének dátuma."
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        InputElem.cText = "Műszaki érvényességi dátuma"
        InputElem.cTooltip = "A műszaki vizsga érvényességének utolsó napja."
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        InputElem.cText = "Jármű megjegyzés"
        ' The note is a multi-line text box, so the control type is set back from the date picker.
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett
        InputElem.nTextBox_Maxlength = 0
        InputElem.lTextBox_MultiLine = True
        InputElem.cTooltip = "Egyéb megjegyzés a járműhöz."
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        InputElem = New frm_t_Torzskarbantarto.FormInputElem With {.cText = "id"}
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        FrmTorzskarbantarto.cSqlTableName = "pt_v_t_jarmu"
        pt.ShowForm(FrmTorzskarbantarto, FrmTorzskarbantarto.ToolTip1, Me, GépjárműTörzsToolStripMenuItem, False, True)
    End Sub

    ''' <summary>
    ''' A gépjárművek kategóriája a gyártmányuk (pt_t_jarmu.pt_t_tetel_gyartmany_id).
    ''' </summary>
    Private Sub mnu_GepjarmuKategoriak_Click(sender As Object, e As EventArgs) Handles mnu_GepjarmuKategoriak.Click
        ' The make table has no Aktív column, so lAktiv is False. Its rows are the makes offered
        ' in the vehicle screen's make dropdown.
        EgyOszloposTorzs(mnu_GepjarmuKategoriak, "pt_t_tetel_gyartmany", "Gyártmány", "Gépjármű kategóriák (gyártmányok). A gépjármű törzsben a járművek ezek szerint csoportosíthatók.", "Például: Mercedes, Volvo, MAN.", False)
    End Sub

    ''' <summary>
    ''' A kiválasztott szerviz nyomtatványaira kerülő sablonszöveg szerkesztése (pt_t_sz_szerviz).
    ''' </summary>
    Private Sub SzervizNyomtatvanySzovegSzerkesztese(mnu As ToolStripMenuItem, cMezo As String)
        ' Called from both closing-text menu items. cMezo is the column to edit in the service
        ' table.
        Dim cCim As String = pt.R(mnu.Text)
        Dim nSzervizId As Integer = 0
        ' The current user's service id goes in as the last argument. Cancelling or choosing
        ' nothing ends the method before any read or write.
        If Not pt.ComboFormalValaszt("SELECT [Szerviz megnevezés],[id] FROM pt_t_sz_szerviz ORDER BY [Szerviz megnevezés]", cCim, "Melyik szerviz nyomtatványainak szövege.", "", nSzervizId, False, "", True, pt.Sval(pt.dtPt_v_t_felhasznalo.Rows(0)("pt_t_sz_szerviz_id"))) OrElse nSzervizId <= 0 Then Exit Sub
        ' The column name cannot be a query parameter, so it is spliced into the SQL in brackets.
        ' Rows(0) is read directly because the id was just chosen from the same table.
        Dim cSzoveg As String = pt.Strim(pt.SQL.Sql2DataTableP("SELECT [" & cMezo & "] FROM pt_t_sz_szerviz WHERE [id]=?", {nSzervizId}).Rows(0)(0))
        If pt.SzovegBeker(cSzoveg, cCim, "A nyomtatvány végére kerülő szöveg. A ...... helyére kézzel lehet írni a kinyomtatott lapon.") <> DialogResult.OK Then Exit Sub
        ' The edited text is trimmed and written back only to the chosen service.
        pt.SQL.Sql2ExecuteP("UPDATE pt_t_sz_szerviz SET [" & cMezo & "]=? WHERE [id]=?", {pt.Strim(cSzoveg), nSzervizId})
    End Sub

    ''' <summary>
    ''' Értesítő sablonszöveg szerkesztése (pt_t_sz_sablonszoveg egyetlen sora, olvasása: pt.Sablonszoveg).
    ''' </summary>
    Private Sub ErtesitoSablonszovegSzerkesztese(mnu As ToolStripMenuItem, cMezo As String, cLeiras As String)
        ' The template table is used as a single row. If it is empty, one row is inserted first,
        ' so the UPDATE below has something to change.
        If pt.Sval(pt.SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_t_sz_sablonszoveg").Rows(0)(0)) = 0 Then pt.SQL.Sql2Execute("INSERT INTO pt_t_sz_sablonszoveg SET [" & cMezo & "]=''")
        ' The current value is read through pt.Sablonszoveg, the same reader the summary names, so
        ' the prompt starts from the stored text.
        Dim cSzoveg As String = pt.Sablonszoveg(cMezo)
        If pt.SzovegBeker(cSzoveg, pt.R(mnu.Text), cLeiras) <> DialogResult.OK Then Exit Sub
        ' WHERE [id]>0 updates every row, which here is the single row ensured above.
        pt.SQL.Sql2ExecuteP("UPDATE pt_t_sz_sablonszoveg SET [" & cMezo & "]=? WHERE [id]>0", {pt.Strim(cSzoveg)})
    End Sub

    Private Sub HIbafelvételilapZárószövegeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HIbafelvételilapZárószövegeToolStripMenuItem.Click
        SzervizNyomtatvanySzovegSzerkesztese(HIbafelvételilapZárószövegeToolStripMenuItem, "Hibafelvételilap sablonszövege")
    End Sub

    Private Sub MunkalapZárószövegeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MunkalapZárószövegeToolStripMenuItem.Click
        SzervizNyomtatvanySzovegSzerkesztese(MunkalapZárószövegeToolStripMenuItem, "Munkalap sablonszövege")
    End Sub

    Private Sub ElkészültJavításEmailÉrtesítőjeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ElkészültJavításEmailÉrtesítőjeToolStripMenuItem.Click
        ErtesitoSablonszovegSzerkesztese(ElkészültJavításEmailÉrtesítőjeToolStripMenuItem, "Elkészült javítás email értesítője", "Az ügyfélnek küldött e-mail szövege, amikor a javítás elkészült.")
    End Sub

    Private Sub SMSElkészültJavításSzövegeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SMSElkészültJavításSzövegeToolStripMenuItem.Click
        ErtesitoSablonszovegSzerkesztese(SMSElkészültJavításSzövegeToolStripMenuItem, "SMS elkészült javítás szövege", "Az ügyfélnek küldött SMS szövege, amikor a javítás elkészült.")
    End Sub

    Private Sub SMSBeérkezettRendelésSzövegeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SMSBeérkezettRendelésSzövegeToolStripMenuItem.Click
        ErtesitoSablonszovegSzerkesztese(SMSBeérkezettRendelésSzövegeToolStripMenuItem, "SMS beérkezett rendelés szövege", "Az ügyfélnek küldött SMS szövege, amikor a rendelt tétele beérkezett.")
    End Sub

    ' ******************************************* Időpontfoglalás *******************************************

    ''' <summary>
    ''' Kapcsoló tábla sorainak bejelölése listából: a ki nem jelölt elemek sorai törlődnek, az újonnan
    ''' jelöltekhez sor kerül be, a megmaradó sorok (és egyéb mezőik) változatlanok.
    ''' </summary>
    Private Sub KapcsolatokBejelolese(cCim As String, cInfo As String, cSqlLista As String, cTabla As String, cElemMezo As String, cSzuloMezo As String, nSzuloId As Integer)
        ' With no parent column the whole table is the set being edited. Otherwise only rows with
        ' the given parent id take part.
        Dim cW As String = IIf(cSzuloMezo = "", "", " WHERE [" & cSzuloMezo & "]=?")
        ' aW carries the parent id when there is one. It is prefixed to every statement's
        ' parameters so each placeholder lines up with the WHERE or SET text built from cW.
        Dim aW() As Object = IIf(cSzuloMezo = "", New Object() {}, New Object() {nSzuloId})
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT [" & cElemMezo & "] FROM " & cTabla & cW, aW)
        Dim aRegi As New List(Of Integer)
        For Each dr As DataRow In dt.Rows
            ' aRegi holds the item ids currently linked. They are checked in advance in the list
            ' and later compared with the new choice.
            aRegi.Add(pt.Sval(dr(0)))
        Next
        Dim frm As New usr_CheckedListbox
        ' Kotelezo = False lets the user confirm with nothing checked, which removes every link.
        frm.Kotelezo = False
        frm.aBejeloltSorokId = aRegi.ToArray()
        frm.Ini(cCim, cInfo, cSqlLista, False)
        ' A cancelled list leaves the table untouched.
        If frm.Kinyit() <> DialogResult.OK Then Exit Sub
        Dim aUj As New List(Of Integer)
        ' If the list returns no array, aUj stays empty and every old link is deleted.
        If Not IsNothing(frm.aBejeloltSorokId) Then aUj.AddRange(frm.aBejeloltSorokId)

        pt.SQL.BeginTransaction(cCim)
        ' Example: old {1,2,3}, new {2,4}. Except gives 1 and 3 to delete, the loop below inserts
        ' 4, and row 2 is left alone with its other columns. With a parent the statement reads
        ' "... WHERE [parent]=? AND [item]=?" with parameters {parentId, item}; without one it is
        ' "WHERE [item]=?".
        For Each nId As Integer In aRegi.Except(aUj)
            pt.SQL.Add2TransactionP("DELETE FROM " & cTabla & IIf(cW = "", " WHERE ", cW & " AND ") & "[" & cElemMezo & "]=?", aW.Concat({nId}).ToArray)
        Next
        For Each nId As Integer In aUj.Except(aRegi)
            ' The insert sets the parent column first when there is one, matching the parameter
            ' order of aW followed by the item id.
            pt.SQL.Add2TransactionP("INSERT INTO " & cTabla & " SET " & IIf(cSzuloMezo = "", "", "[" & cSzuloMezo & "]=?,") & "[" & cElemMezo & "]=?", aW.Concat({nId}).ToArray)
        Next
        ' All deletes and inserts commit together, so the table never holds a half-applied
        ' selection.
        pt.SQL.EndTransaction()
    End Sub

    Private Sub IdőpontFoglaláshozKiválaszthatóSzolgáltatásokToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles IdőpontFoglaláshozKiválaszthatóSzolgáltatásokToolStripMenuItem1.Click
        ' No parent column is passed, so the whole bookable-service table is edited. The booking
        ' screen's service dropdown reads this table.
        KapcsolatokBejelolese(pt.R(IdőpontFoglaláshozKiválaszthatóSzolgáltatásokToolStripMenuItem1.Text), "Jelölje be azokat a szolgáltatásokat, amelyekre időpontot lehet foglalni.",
                              "SELECT [Megnevezés],[id] FROM pt_t_tetel WHERE [Szolgáltatás]=TRUE ORDER BY [Megnevezés]", "pt_i_foglalhato_szolgaltatas", "pt_t_tetel_id", "", 0)
    End Sub

    Private Sub MunkanapokFelviteleToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles MunkanapokFelviteleToolStripMenuItem1.Click
        Dim f As New frm_i_MunkanapokFelvitele_adatlap
        ' ShowForm returns the details form's DialogResult here, and anything but OK leaves the
        ' working days unchanged.
        If pt.ShowForm(f, f.ToolTip1, Me, MunkanapokFelviteleToolStripMenuItem1, True, True) <> DialogResult.OK Then Exit Sub
        ' A kijelölt napok munkanapok (ezekre lehet időpontot foglalni) a megadott műszakkal; a napon meglévő műszak helyébe lép.
        pt.SQL.BeginTransaction(pt.R(MunkanapokFelviteleToolStripMenuItem1.Text), IsolationLevel.ReadCommitted, Nothing)
        ' For each selected day, the old row is deleted and a new one inserted, so a date never
        ' ends up with two shifts. Times are stored as the masked text boxes' text.
        For Each d As Date In f.Usr_Naptar1.KivalasztottNapok()
            pt.SQL.Add2TransactionP("DELETE FROM pt_i_munkanap WHERE [Dátum]=?", {d})
            pt.SQL.Add2TransactionP("INSERT INTO pt_i_munkanap SET [Dátum]=?,[Kezdés időpont]=?,[Befejezés időpont]=?,[Műszak elnevezése]=?", {d, f.msk_Tol.Text, f.msk_Ig.Text, pt.Strim(f.txt_MuszakElnevezese.Text)})
        Next
        pt.SQL.EndTransaction()
    End Sub

    Private Sub MunkabeosztásFelviteleToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles MunkabeosztásFelviteleToolStripMenuItem1.Click
        Dim f As New frm_i_MunkaBeosztasFelvitele_Adatlap
        If pt.ShowForm(f, f.ToolTip1, Me, MunkabeosztásFelviteleToolStripMenuItem1, True, True) <> DialogResult.OK Then Exit Sub
        ' A kijelölt napokra a kijelölt felhasználók beosztása; a napon meglévő beosztásuk helyébe lép.
        Dim aId() As Integer = f.chklst_Felhasznalok.Tag
        pt.SQL.BeginTransaction(pt.R(MunkabeosztásFelviteleToolStripMenuItem1.Text), IsolationLevel.ReadCommitted, Nothing)
        For Each d As Date In f.Usr_Naptar1.KivalasztottNapok()
            For Each i As Integer In f.chklst_Felhasznalok.CheckedIndices
                ' Deleting per day and user replaces only the chosen users' schedule. Other users'
                ' rows for that day stay as they are.
                pt.SQL.Add2TransactionP("DELETE FROM pt_i_munkabeosztas WHERE [Dátum]=? AND [pt_t_felhasznalo_id]=?", {d, aId(i)})
                pt.SQL.Add2TransactionP("INSERT INTO pt_i_munkabeosztas SET [Dátum]=?,[pt_t_felhasznalo_id]=?,[Kezdés időpont]=?,[Befejezés időpont]=?", {d, aId(i), f.msk_Tol.Text, f.msk_Ig.Text})
            Next
        Next
        pt.SQL.EndTransaction()
    End Sub

    ''' <summary>
    ''' Foglalás a törzskarbantartóban; az adatlap ellenőrzi a munkanapot, a munkabeosztást és az ütközést. A lemondott foglalás a naplóban marad.
    ''' </summary>
    Private Sub IdőpontFoglalásÉsLemondásToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IdőpontFoglalásÉsLemondásToolStripMenuItem.Click
        ' Fields are built with TorzsMezo, and an omitted second argument leaves that field's
        ' default control. The five-character limit on the times fits the hh:mm format. The
        ' service list contains only items marked bookable. The provider list contains only users
        ' linked to a service in pt_t_felhasznalo_szolgaltatas.
        TorzsMutat("Időpontfoglalás: munkanapra, a szolgáltatást nyújtó felhasználó munkabeosztásán belül, más foglalásával nem ütközve. Lemondás: a foglalás módosítása, Lemondva bejelölve.", "pt_v_i_foglalas", sender,
                   TorzsMezo("Dátum", frm_t_Torzskarbantarto.kontroll_DateTimePicker, "", True),
                   TorzsMezo("Kezdés időpont", , "óó:pp, például 09:30.", True, False, 5),
                   TorzsMezo("Befejezés időpont", , "óó:pp, például 10:00.", True, False, 5),
                   TorzsMezo("Szolgáltatás", frm_t_Torzskarbantarto.kontroll_Combobox, "", True, False, 0, "SELECT [Megnevezés],[id] FROM pt_t_tetel WHERE [id] IN (SELECT [pt_t_tetel_id] FROM pt_i_foglalhato_szolgaltatas) ORDER BY 1", "pt_t_tetel_id"),
                   TorzsMezo("Felhasználó", frm_t_Torzskarbantarto.kontroll_Combobox, "A szolgáltatást nyújtó felhasználó.", True, False, 0, "SELECT [Név],[id] FROM pt_t_felhasznalo WHERE [id] IN (SELECT [pt_t_felhasznalo_id] FROM pt_t_felhasznalo_szolgaltatas) ORDER BY 1", "pt_t_felhasznalo_id"),
                   TorzsMezo("Ügyfél", frm_t_Torzskarbantarto.kontroll_Combobox, "", True, False, 0, "SELECT [Számlázási név],[id] FROM pt_t_ugyfel ORDER BY 1", "pt_t_ugyfel_id"),
                   TorzsMezo("Lemondva", frm_t_Torzskarbantarto.kontroll_CheckBox))
    End Sub

    Private Sub FoglalásNaplóMegtekintéseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FoglalásNaplóMegtekintéseToolStripMenuItem.Click
        Dim f As New frm_i_Idopontfoglalas_NaploMegtekintes
        f.Text = pt.R(FoglalásNaplóMegtekintéseToolStripMenuItem.Text)
        pt.ShowForm(f, ToolTip1, Me, FoglalásNaplóMegtekintéseToolStripMenuItem, False, True)
    End Sub

    ' ******************************************* Webáruház *******************************************

    Private Sub RendelésekLetöltéseWebáruházbólToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RendelésekLetöltéseWebáruházbólToolStripMenuItem.Click
        pt_webaruhaz_illesztes.WebesrendelesekLetoltese()
    End Sub

    ''' <summary>
    ''' Egy webes rendelés adatai az egyedi adatátvételi URL-ről (első sor) az azonosítója alapján,
    ''' majd a bizonylat elkészítése úgy, mint induláskor a paraméterként kapott fájlból.
    ''' </summary>
    Private Sub SzámlázásWebáruházbólToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SzámlázásWebáruházbólToolStripMenuItem.Click
        Dim cCim As String = pt.R(SzámlázásWebáruházbólToolStripMenuItem.Text)
        ' The setting may hold several lines. It is split on CR LF and only the first line is
        ' used. An unset value still yields one empty element, which the check below catches.
        Dim cUrlek() As String = Split(pt.Strim(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_txt_WebaruhazEgyediAdatatvetelURL", "")), vbCrLf)
        If pt.Strim(cUrlek(0)) = "" Then
            pt_MsgBox.MsgBox("Nincs beállítva a webáruház adatátvételi URL-je (Fájl / Beállítások / Webáruház).", MsgBoxStyle.Exclamation, cCim)
            Exit Sub
        End If
        Dim cAzonosito As String = ""
        If pt.SzovegBeker(cAzonosito, cCim, "A webes rendelés azonosítója.", True, "", False, True) <> DialogResult.OK Then Exit Sub
        ' The order id is trimmed, because it is compared exactly and also appended to the URL.
        cAzonosito = Trim(cAzonosito)
        ' A document already carrying this web id triggers a question. Answering Yes makes a
        ' second document from the same order.
        If pt.SQL.Sql2DataTableP("SELECT [id] FROM pt_m_bizonylat_fej WHERE [Webes azonosító]=? LIMIT 1", {cAzonosito}).Rows.Count > 0 Then
            If pt_MsgBox.MsgBox("Ebből a webes rendelésből már készült bizonylat. Újra elkészíti?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, cCim) <> MsgBoxResult.Yes Then Exit Sub
        End If
        Dim SzamlaAdat As New cls_WebesAdatatvetel
        ' The id is appended to the first URL line as is, so that line must end where the id
        ' belongs. A failed request ends the handler without further messages here.
        If Not SzamlaAdat.Lekeres(pt.Strim(cUrlek(0)) & cAzonosito, cAzonosito) Then Exit Sub

        Dim npt_x_bizonylattipus_id As Integer = 0
        ' The type text is compared in upper case. An unknown type leaves the id at 0, which
        ' matches no document block, so such orders end at the error message below.
        Select Case UCase(SzamlaAdat.Bizonylat.SzamlaParameterek.cBizonylatTipusa)
            Case "SZÁMLA" : npt_x_bizonylattipus_id = pt.Biztip.Szamla
            Case "DÍJBEKÉRŐ" : npt_x_bizonylattipus_id = pt.Biztip.Dijbekero
            Case "SZÁLLÍTÓLEVÉL" : npt_x_bizonylattipus_id = pt.Biztip.Szallito
            Case "MEGRENDELÉS" : npt_x_bizonylattipus_id = pt.Biztip.BejovoRendeles
        End Select
        Dim aTomb As New List(Of Object) From {npt_x_bizonylattipus_id, pt.Strim(SzamlaAdat.Bizonylat.SzamlaParameterek.cPenznem)}
        ' The block name is added to the parameters only when given, matching the optional "AND
        ' [Tömb elnevezése]=?" inserted into the query.
        If SzamlaAdat.Bizonylat.SzamlaParameterek.cTombElnevezese <> "" Then aTomb.Add(pt.Strim(SzamlaAdat.Bizonylat.SzamlaParameterek.cTombElnevezese))
        Dim dtBizonylatTombok As DataTable = pt.SQL.Sql2DataTableP("SELECT * FROM pt_v_t_bizonylat_tombok WHERE pt_x_bizonylattipus_id=? AND [Pénznem]=? " &
                             IIf(SzamlaAdat.Bizonylat.SzamlaParameterek.cTombElnevezese <> "", "AND [Tömb elnevezése]=? ", "") &
                             "AND [Aktív]=TRUE AND [Módosítva]=FALSE ORDER BY ID LIMIT 1", aTomb.ToArray)
        If dtBizonylatTombok.Rows.Count = 0 Then
            pt.HibaUz("A bizonylat kiállítása nem lehetséges mert nincs '" & SzamlaAdat.Bizonylat.SzamlaParameterek.cPenznem & "' pénznemben " & SzamlaAdat.Bizonylat.SzamlaParameterek.cBizonylatTipusa & " tömb. Vagy a paraméterként átadott tömb elnevezés ismeretlen.", Nothing, False, True, False, "")
            Exit Sub
        End If
        Dim frm As New frm_M_UjBizonylatRogzitese
        frm.nPt_t_bizonylat_tombok_id = dtBizonylatTombok.Rows(0)("id")
        frm.nPt_m_bizonylat_fej_id = -1
        ' The downloaded document data is handed to the new-document form, together with the
        ' chosen block and a header id of -1.
        frm.WebesBizonylat = SzamlaAdat.Bizonylat
        pt.ShowForm(frm, frm.ToolTip1, Me, SzámlázásWebáruházbólToolStripMenuItem, False, True)
    End Sub

    ''' <summary>
    ''' A weben beállítandó készletek (pt_tmp_shoprenter_keszletszinkron) feltöltése a ShopRenterbe a
    ''' háttérben; a feltöltött sor törlődik a sorból.
    ''' </summary>
    Private Sub bgw_ShopRenterWebSzinkron_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgw_ShopRenterWebSzinkron.DoWork
        ' The queue is read once at the start. Rows added later wait for the next run.
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT [Cikkszám],[Mennyiség],[id] FROM pt_tmp_shoprenter_keszletszinkron ORDER BY [id]", False, Nothing)
        If IsNothing(dt) OrElse dt.Rows.Count = 0 Then Exit Sub
        Dim clsSR As New cls_ShopRenter("", "", "")
        For n As Integer = 0 To dt.Rows.Count - 1
            ' Cancellation is checked before each item, so a cancel request stops between items
            ' and marks the run as cancelled.
            If bgw_ShopRenterWebSzinkron.CancellationPending Then
                e.Cancel = True
                Exit Sub
            End If
            clsSR.TetelMennyisegBeallitasWeben(pt.Strim(dt.Rows(n)("Cikkszám")), pt.Sval(dt.Rows(n)("Mennyiség")))
            ' The queue row is deleted only after its quantity was sent. An exception in the send
            ' leaves that row and the rest queued for a later run.
            pt.SQL.Sql2ExecuteP("DELETE FROM pt_tmp_shoprenter_keszletszinkron WHERE [id]=?", {dt.Rows(n)("id")}, False, -1, False)
            ' Progress is items done out of total. With 3 rows it reports 33, 67 and 100, because
            ' CInt rounds 33.3 down and 66.7 up.
            bgw_ShopRenterWebSzinkron.ReportProgress(CInt((n + 1) * 100 / dt.Rows.Count))
        Next
    End Sub

    Private Sub bgw_ShopRenterWebSzinkron_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgw_ShopRenterWebSzinkron.ProgressChanged
        tsp_ShopRenter.Visible = True
        ' The value is clamped to 0–100 before it reaches the bar, so an out-of-range percentage
        ' cannot be assigned.
        tsp_ShopRenter.Value = Math.Min(Math.Max(e.ProgressPercentage, 0), 100)
        tsp_ShopRenter.ToolTipText = "ShopRenter készlet szinkron: " & e.ProgressPercentage & "%"
    End Sub

    Private Sub bgw_ShopRenterWebSzinkron_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgw_ShopRenterWebSzinkron.RunWorkerCompleted
        ' The bar is hidden at the end of every run. A message appears only when the worker ended
        ' with an exception; a cancelled run ends silently.
        tsp_ShopRenter.Visible = False
        If Not IsNothing(e.Error) Then pt.HibaUz("ShopRenter készlet szinkron nem sikerült.", e.Error, False, False, False, "")
    End Sub

    Private Sub WebáruházAlapbeállításokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WebáruházAlapbeállításokToolStripMenuItem.Click
        Dim f As New frm_F_Webaruhaz_Beallitasok
        pt.ShowForm(f, f.ToolTip1, Me, WebáruházAlapbeállításokToolStripMenuItem, True, True)
    End Sub

    ''' <summary>
    ''' A weboldal tartalmai; az üresen hagyott URL a tartalom címéből készül a karbantartó bezárásakor.
    ''' </summary>
    Private Sub TartalmakToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TartalmakToolStripMenuItem.Click
        Dim FrmTorzskarbantarto As New frm_t_Torzskarbantarto
        Dim InputElem As New frm_t_Torzskarbantarto.FormInputElem

        FrmTorzskarbantarto.Usr_lbl_leiras.Szoveg = "A weboldal tartalmai (oldalai). Ha az URL üresen marad, a tartalom címéből készül."

        InputElem.cText = "Tartalom címe"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett
        InputElem.nTextBox_Maxlength = 255
        InputElem.cTooltip = "A tartalom (oldal) címe."
        InputElem.lKotelezo = True
        InputElem.lEgyediErtek = True
        ' The title may be entered per language; the URL field switches this off again.
        InputElem.lNyelvekEngedve = True
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        InputElem.cText = "URL"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett ' az AddFormInputElem az elemet kiüríti
        InputElem.nTextBox_Maxlength = 255
        InputElem.cTooltip = "Az oldal webcíme a webáruházon belül, például: szallitasi-feltetelek."
        InputElem.lKotelezo = False
        InputElem.lNyelvekEngedve = False
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        ' The id field is added last so the form has the key column, as on every other maintenance
        ' screen.
        InputElem.cText = "id"
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        FrmTorzskarbantarto.cSqlTableName = "pt_w_tartalom"
        ' The lambda ignores the event arguments. Once the form closes,
        ' pt_w_tartalom_UresUrlEketFeltolt fills URLs left empty from the titles, so an URL can be
        ' left empty while editing.
        AddHandler FrmTorzskarbantarto.FormClosed, Sub() pt.pt_w_tartalom_UresUrlEketFeltolt()
        pt.ShowForm(FrmTorzskarbantarto, FrmTorzskarbantarto.ToolTip1, Me, TartalmakToolStripMenuItem, False, True)
    End Sub

    ''' <summary>
    ''' A tétel kategóriák fája: a szülő kategória választható, a teljes besorolás (útvonal) a
    ''' karbantartó bezárásakor újraszámolódik.
    ''' </summary>
    Private Sub TételÉsSzolgáltatásStruktúraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TételÉsSzolgáltatásStruktúraToolStripMenuItem.Click
        Dim FrmTorzskarbantarto As New frm_t_Torzskarbantarto
        Dim InputElem As New frm_t_Torzskarbantarto.FormInputElem

        FrmTorzskarbantarto.Usr_lbl_leiras.Szoveg = "A tételek és szolgáltatások kategória fája a webáruházban. A tétel a tételtörzsben sorolható kategóriába."

        InputElem.cText = "Termékkategória megnevezése"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett
        InputElem.nTextBox_Maxlength = 255
        InputElem.cTooltip = "A kategória neve."
        InputElem.lKotelezo = True
        InputElem.lNyelvekEngedve = True
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        InputElem.cText = "Kategória besorolás"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_Combobox
        InputElem.cComboBox_ComboBoxStyle = ComboBoxStyle.DropDownList
        ' The empty name with id 0 stands for "no parent", which makes a category a top-level one.
        InputElem.cComboBox_SqlCommand = "SELECT '' AS [Kategória besorolás],0 AS [id] UNION ALL (SELECT [Kategória besorolás],[id] FROM pt_t_tetel_katagoria ORDER BY 1)"
        InputElem.cComboBox_SqlIdCel = "Szülő pt_t_tetel_katagoria_id"
        InputElem.cTooltip = "A szülő kategória (üres: főkategória). A listában a kategória teljes besorolása látszik."
        InputElem.lKotelezo = False
        InputElem.lNyelvekEngedve = False
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        InputElem.cText = "id"
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        FrmTorzskarbantarto.cSqlTableName = "pt_t_tetel_katagoria"
        ' After the form closes, every category's full path is rebuilt, so moving a category under
        ' another parent updates the paths of all of them.
        AddHandler FrmTorzskarbantarto.FormClosed, Sub() pt.TetelKategoriakTeljesUtvonalKiir()
        pt.ShowForm(FrmTorzskarbantarto, FrmTorzskarbantarto.ToolTip1, Me, TételÉsSzolgáltatásStruktúraToolStripMenuItem, False, True)
    End Sub

    ''' <summary>
    ''' A weboldal tartalmainak típusai; a weboldal felépítésében választhatók.
    ''' </summary>
    Private Sub TartalomtípusokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TartalomtípusokToolStripMenuItem.Click
        ' The name is required, unique and at most 255 characters; the description uses
        ' TorzsMezo's remaining defaults.
        TorzsMutat("A weboldal tartalmainak típusai (például: szöveges oldal, terméklista, kapcsolat).", "pt_w_tartalomtipus", sender,
                   TorzsMezo("Tartalomtípus", , "A tartalomtípus neve.", True, True, 255),
                   TorzsMezo("Leírás", , "Mit jelenít meg a weboldal ennél a típusnál."))
    End Sub

    Private Sub MenüpontokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MenüpontokToolStripMenuItem.Click
        TorzsMutat("A weboldal menüpontjai; a weboldal felépítése rendeli hozzájuk a tartalmakat.", "pt_w_menupont", sender,
                   TorzsMezo("Menüpont", , "A menüpont felirata a weboldalon.", True, True, 255),
                   TorzsMezo("Sorrend", frm_t_Torzskarbantarto.kontroll_NumericUpDown, "A menüpontok ilyen sorrendben követik egymást."))
    End Sub

    ''' <summary>
    ''' A weboldal felépítése: melyik menüpont alatt, milyen típusú tartalmak, milyen sorrendben jelennek meg.
    ''' A választók a menüpont, a tartalomtípus és a tartalom nevét mentik.
    ''' </summary>
    Private Sub WeboldalFelepitesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WeboldalFelepitesToolStripMenuItem.Click
        ' The fields are built first as an array so their dropdown queries and styles can be set
        ' before TorzsMutat receives them. Menu point and content title are required; content type
        ' and order are not.
        Dim aMezok() As frm_t_Torzskarbantarto.FormInputElem = {
            TorzsMezo("Menüpont", frm_t_Torzskarbantarto.kontroll_Combobox, "Melyik menüpont alatt jelenjen meg.", True),
            TorzsMezo("Tartalomtípus", frm_t_Torzskarbantarto.kontroll_Combobox, "A megjelenő tartalom típusa."),
            TorzsMezo("Tartalom címe", frm_t_Torzskarbantarto.kontroll_Combobox, "A megjelenő tartalom (a Tartalmak közül).", True),
            TorzsMezo("Sorrend", frm_t_Torzskarbantarto.kontroll_NumericUpDown, "A menüpont tartalmai ilyen sorrendben követik egymást.")}
        aMezok(0).cComboBox_SqlCommand = "SELECT [Menüpont],[id] FROM pt_w_menupont ORDER BY [Sorrend],[Menüpont]"
        ' The content type list starts with an empty row of id 0 because the field is optional.
        aMezok(1).cComboBox_SqlCommand = "SELECT '' AS [Tartalomtípus],0 AS [id] UNION ALL (SELECT [Tartalomtípus],[id] FROM pt_w_tartalomtipus ORDER BY 1)"
        aMezok(2).cComboBox_SqlCommand = "SELECT [Tartalom címe],[id] FROM pt_w_tartalom ORDER BY 1"
        ' Indexes 0–2 are the three dropdowns; index 3, the order field, is numeric and left out.
        For i As Integer = 0 To 2
            aMezok(i).cComboBox_ComboBoxStyle = ComboBoxStyle.DropDownList
        Next
        TorzsMutat("A weboldal felépítése: a menüpontok alatt megjelenő tartalmak és sorrendjük.", "pt_w_weboldal_felepites", sender, aMezok)
    End Sub

    Private Sub KiemeltTermékekToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KiemeltTermékekToolStripMenuItem.Click
        ' The featured product is picked with a searchable combobox. The query is left empty, and
        ' the chosen item's id goes to pt_t_tetel_id. The product is required and unique, so it
        ' can be featured only once.
        TorzsMutat("A webáruház kiemelt termékei, a megadott sorrendben.", "pt_v_w_kiemelt_termek", sender,
                   TorzsMezo("Megnevezés", frm_t_Torzskarbantarto.kontroll_ComboboxKereso, "A kiemelt termék a tételtörzsből.", True, True, 0, "", "pt_t_tetel_id"),
                   TorzsMezo("Sorrend", frm_t_Torzskarbantarto.kontroll_NumericUpDown, "A kiemelt termékek ilyen sorrendben jelennek meg."))
    End Sub

    ''' <summary>
    ''' A weboldal fordítása a szótárban (pt_x_szotar) történik.
    ''' </summary>
    Private Sub WeoldalFordításaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WeoldalFordításaToolStripMenuItem.Click
        Dim f As New frm_fejl_SzotarKarbantartas
        f.Text = pt.R(WeoldalFordításaToolStripMenuItem.Text)
        pt.ShowForm(f, ToolTip1, Me, WeoldalFordításaToolStripMenuItem, False, True)
    End Sub

    ''' <summary>
    ''' Be- és kilépések: a felhasználók jelenléte a belépési napló alapján.
    ''' </summary>
    Private Sub BeÉsKilpésekNaplójaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BeÉsKilpésekNaplójaToolStripMenuItem.Click
        Dim f As New frm_l_FelhasznaloJelenlet
        f.Text = pt.R(BeÉsKilpésekNaplójaToolStripMenuItem.Text)
        pt.ShowForm(f, ToolTip1, Me, BeÉsKilpésekNaplójaToolStripMenuItem, False, True)
    End Sub

    Private Sub BejelentkezésiNaplóToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BejelentkezésiNaplóToolStripMenuItem.Click
        ' The computer name column is renamed for display. The listing is newest first, with the
        ' login time as the date column.
        pt.SqlMutat("SELECT [Bejelentkezés időpontja],[Név],[Felhasználó csoport elnevezése],[COMPUTERNAME] AS [Számítógép],[IP],[Verzió],[Kiadás],[Kijelentkezés időpontja],[id] FROM pt_v_x_login_naplo " &
                    "ORDER BY [Bejelentkezés időpontja] DESC", pt.R(BejelentkezésiNaplóToolStripMenuItem.Text), True, True, "", "Bejelentkezés időpontja")
    End Sub

    ''' <summary>
    ''' A webáruházban keresett kifejezések (a webáruház írja a pt_w_kereses táblába): hányszor keresték, hányszor nem volt találat.
    ''' </summary>
    Private Sub KereséselkÉsEredményekToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KereséselkÉsEredményekToolStripMenuItem.Click
        ' Grouping is by search term: total searches, searches with zero hits (counted by the
        ' CASE), the highest hit count and the latest Kelt. Example: five searches for one term,
        ' two of them with no hits, show 5 and 2. ORDER BY 2 DESC,1 lists the most searched terms
        ' first, ties alphabetically.
        pt.SqlMutat("SELECT [Keresett kifejezés],COUNT(*) AS [Keresések száma],SUM(CASE WHEN [Találatok száma]=0 THEN 1 ELSE 0 END) AS [Találat nélkül],MAX([Találatok száma]) AS [Legtöbb találat]," &
                    "MAX([Kelt]) AS [Utolsó keresés] FROM pt_w_kereses GROUP BY [Keresett kifejezés] ORDER BY 2 DESC,1", pt.R(KereséselkÉsEredményekToolStripMenuItem.Text), True, False, "", "Kelt")
    End Sub

    ''' <summary>
    ''' A webáruház teljes készletének és árainak feltöltése (a készlet lista azonos funkciójával).
    ''' </summary>
    Private Sub zennotor_WebáruházKészletSzinkronToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles zennotor_WebáruházKészletSzinkronToolStripMenuItem.Click
        ' The stock form is created only because WebaruhazTeljesKeszletFrissites takes it as an
        ' argument. It is never shown, and it is disposed right after the call.
        Dim f As New frm_R_Keszlet
        pt_zennotor.WebaruhazTeljesKeszletFrissites(f)
        f.Dispose()
    End Sub

    ' ******************************************* EDI *******************************************

    Private Sub EDIRendelésekÉlesForrásbólToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EDIRendelésekÉlesForrásbólToolStripMenuItem.Click
        ' Any run-time error in the lines below jumps to the hiba label.
        On Error GoTo hiba
        Dim EDI As New cls_EDI
        EDI.RendelesekEllenorzeseEsBeolvasasa()
        ' Exit Sub keeps the success path from falling into the error report.
        Exit Sub
hiba:
        ' Err.GetException hands the caught error to the common error display.
        pt.HibaUz("EDI rendelések beolvasása nem sikerült.", Err.GetException(), False, True, False, "")
    End Sub

    Private Sub EDIRendelésekFájlbólToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EDIRendelésekFájlbólToolStripMenuItem.Click
        Dim dlg As New OpenFileDialog
        dlg.Title = pt.R(EDIRendelésekFájlbólToolStripMenuItem.Text)
        dlg.Filter = "XML rendelés (*.xml)|*.xml|Minden fájl (*.*)|*.*"
        ' Several files can be read in one go. FileNames carries all of them to the reader.
        dlg.Multiselect = True
        dlg.InitialDirectory = pt.RegRead("EDI_RendelesFajlbol_InitialDirectory", "")
        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' The folder of the first selected file is remembered, so the dialog opens there next
        ' time.
        pt.RegWrite("EDI_RendelesFajlbol_InitialDirectory", IO.Path.GetDirectoryName(dlg.FileName))
        Dim EDI As New cls_EDI
        EDI.RendelesekEllenorzeseEsBeolvasasa_EdiTel(dlg.FileNames)
    End Sub

    ''' <summary>
    ''' A Galdevik EDI üzenetkezelés beállításai (POP3 postafiók és a fájlok könyvtára), egymás után bekérve.
    ''' </summary>
    Private Sub GaldevikEDIÜzenetkezelésBeállításaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GaldevikEDIÜzenetkezelésBeállításaToolStripMenuItem.Click
        Dim cCim As String = pt.R(GaldevikEDIÜzenetkezelésBeállításaToolStripMenuItem.Text)
        Dim aKulcsok() As String = {"GALDEVIK_POP_szerver", "GALDEVIK_POP_port", "GALDEVIK_POP_bejelentkezonev", "GALDEVIK_POP_jelszo", "GALDEVIK_DIR"}
        Dim aLeirasok() As String = {"POP3 szerver neve.", "POP3 port (általában 110).", "POP3 bejelentkezési név.", "POP3 jelszó.", "Az EDI üzenetfájlok könyvtára ezen a gépen."}
        ' Five values are read, edited and saved by index. The keys and descriptions arrays must
        ' stay in the same order.
        Dim aErtekek(4) As String
        For i As Integer = 0 To 4
            ' The shared flag is False only for the directory key, the one the prompt describes as
            ' a folder on this machine.
            Dim lMindenki As Boolean = (aKulcsok(i) <> "GALDEVIK_DIR")
            ' Only the port (index 1) has a non-empty default, 110.
            aErtekek(i) = pt.RegRead_AB(aKulcsok(i), IIf(i = 1, "110", ""), lMindenki, 0)
            ' The password is stored encrypted and decrypted before it is shown for editing; the
            ' save loop encrypts it again.
            If aKulcsok(i) = "GALDEVIK_POP_jelszo" Then aErtekek(i) = pt.DecryptData(aErtekek(i))
            ' The fourth argument is False only for index 3, the password. Cancelling any prompt
            ' ends the handler before anything is saved, because all writes happen in the loop
            ' below.
            If pt.SzovegBeker(aErtekek(i), cCim, aLeirasok(i), i <> 3, "", False, True) <> DialogResult.OK Then Exit Sub
        Next
        ' The port must convert to a positive number through Sval, so text such as "abc" or "0" is
        ' refused and nothing is saved.
        If pt.Sval(aErtekek(1)) <= 0 Then
            pt_MsgBox.MsgBox("A port csak pozitív szám lehet.", MsgBoxStyle.Exclamation, cCim)
            Exit Sub
        End If
        For i As Integer = 0 To 4
            ' Values are written with the same key names and shared flags used for reading. Only
            ' the password is encrypted on the way in.
            pt.RegWrite_AB(aKulcsok(i), IIf(aKulcsok(i) = "GALDEVIK_POP_jelszo", pt.EncryptData(aErtekek(i)), aErtekek(i)), aKulcsok(i) <> "GALDEVIK_DIR", 0)
        Next
    End Sub

    Private Sub GaldevikEDIÜzenetekOlvasásaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GaldevikEDIÜzenetekOlvasásaToolStripMenuItem.Click
        pt_galdevik.UzenetekLetoltese()
    End Sub

    Private Sub INVRPTKüldéskészletToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles INVRPTKüldéskészletToolStripMenuItem.Click
        On Error GoTo hiba
        ' The busy indicator is switched off on both the success and the error path, so the form
        ' is not left in its working state.
        pt.Dolgozom(Me, True)
        Dim cFile As String = pt_galdevik.LetrehozFiletINVRPT()
        pt.Dolgozom(Me, False)
        ' The returned file path is shown so the user knows where the stock message was written.
        pt_MsgBox.MsgBox("Az INVRPT (készlet) üzenet elkészült:" & vbCrLf & cFile, MsgBoxStyle.Information, pt.R(INVRPTKüldéskészletToolStripMenuItem.Text))
        Exit Sub
hiba:
        pt.Dolgozom(Me, False)
        pt.HibaUz("INVRPT üzenet készítése nem sikerült.", Err.GetException(), False, True, False, "")
    End Sub

    Private Sub SLSRPTKüldésToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SLSRPTKüldésToolStripMenuItem.Click
        On Error GoTo hiba
        ' The same structure as the stock message, for the sales message.
        pt.Dolgozom(Me, True)
        Dim cFile As String = pt_galdevik.LetrehozFiletSLSRPT()
        pt.Dolgozom(Me, False)
        pt_MsgBox.MsgBox("Az SLSRPT (értékesítés) üzenet elkészült:" & vbCrLf & cFile, MsgBoxStyle.Information, pt.R(SLSRPTKüldésToolStripMenuItem.Text))
        Exit Sub
hiba:
        pt.Dolgozom(Me, False)
        pt.HibaUz("SLSRPT üzenet készítése nem sikerült.", Err.GetException(), False, True, False, "")
    End Sub

    Private Sub ÁrlistaBeolvasásToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÁrlistaBeolvasásToolStripMenuItem.Click
        Dim frm As New frm_quavinix_mercedestetelesarlistaimport
        pt.ShowForm(frm, ToolTip1, Me, ÁrlistaBeolvasásToolStripMenuItem, True, True)
    End Sub

    ''' <summary>
    ''' A rendelés fájlok (faccap.txt, faclin.txt) beolvasása és a bizonylatok elkészítése.
    ''' </summary>
    Private Sub RendelésBeolvasásaRekordNyílásZáróToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RendelésBeolvasásaRekordNyílásZáróToolStripMenuItem.Click
        pt_raltalin.FileokOlvasasa()
    End Sub

    Private Sub RendelésBeolvasásaRalleTiaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RendelésBeolvasásaRalleTiaToolStripMenuItem.Click
        Dim f As New frm_egyedi_ELMERIA_Adatatvetel
        pt.ShowForm(f, f.ToolTip1, Me, RendelésBeolvasásaRalleTiaToolStripMenuItem, False, True)
    End Sub

    ' ******************************************* Futárszolgálat *******************************************

    Private Sub AdatfeladásFutárszolgálatFeléToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdatfeladásFutárszolgálatFeléToolStripMenuItem.Click
        ' Only non-temporary delivery notes and invoices are offered, the newest 500. A result of
        ' 0 or less means nothing was chosen.
        Dim nId As Integer = pt.GriddelValaszt("SELECT [Kelt],[Bizonylattípus megnevezése],[Bizonylat sorszám],[Ügyfél neve],[id] FROM pt_v_m_bizonylat_fej WHERE [tmp]=FALSE AND [pt_x_bizonylattipus_id] IN (" &
                                               pt.Biztip.Szallito & "," & pt.Biztip.Szamla & ") ORDER BY [Kelt] DESC,[id] DESC LIMIT 500", "Melyik bizonylat csomagját adja fel a futárszolgálatnak?")
        If nId > 0 Then pt_futar.Bizonylat2CsomagFeladasDialogus(nId)
    End Sub

    Private Sub FutárszolgáladFeladásiNaplóToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FutárszolgáladFeladásiNaplóToolStripMenuItem.Click
        ' The LEFT JOINs keep log entries whose document or preparing user cannot be found. The
        ' chosen row's [id] goes to CsomagCimkeMegtekintese to show its label.
        pt.SqlMutat("SELECT b.[Kelt],b.[Bizonylat sorszám],b.[Ügyfél neve],pt_futar_naplo.[Futárszolgáltató],f.[Név] AS [Előkészítette],pt_futar_naplo.[id] FROM pt_futar_naplo " &
                    "LEFT JOIN pt_m_bizonylat_fej b ON b.[id]=pt_futar_naplo.[pt_m_bizonylat_fej_id] LEFT JOIN pt_t_felhasznalo f ON f.[id]=pt_futar_naplo.[Előkészítette pt_t_felhasznalo_id] " &
                    "ORDER BY pt_futar_naplo.[id] DESC", pt.R(FutárszolgáladFeladásiNaplóToolStripMenuItem.Text), True, False, "", "Kelt", AddressOf pt_futar.CsomagCimkeMegtekintese)
    End Sub

    ' ******************************************* Telefon / E-mail / SMS *******************************************

    Private Sub HíváskezelőIndításaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HíváskezelőIndításaToolStripMenuItem.Click
        pt.TelefonInditasa(False)
    End Sub

    Private Sub HívásnaplóToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HívásnaplóToolStripMenuItem.Click
        ' The listing is newest call first, with the call start as its date column.
        pt.SqlMutat("SELECT [Hívás kezdete időpont],[Hívás iránya],[Telefonszám],[Számlázási név],[Felhasználó név],[Beszélgetés perc],[Szöveges jegyzet],[Híváskód],[Ügyfél ID],[id] " &
                    "FROM pt_v_telefon_beszelgetes_naplo ORDER BY [Hívás kezdete időpont] DESC", pt.R(HívásnaplóToolStripMenuItem.Text), True, True, "", "Hívás kezdete időpont")
    End Sub

    Private Sub VoIPKapcsolatToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VoIPKapcsolatToolStripMenuItem.Click
        Dim FrmTorzskarbantarto As New frm_t_Torzskarbantarto
        Dim InputElem As New frm_t_Torzskarbantarto.FormInputElem

        FrmTorzskarbantarto.Usr_lbl_leiras.Szoveg = "A VoIP (SIP) telefon kapcsolatok. A híváskezelő a bejelentkezett felhasználóhoz rendelt kapcsolattal indul."

        InputElem.cText = "Kijelzett név"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett
        InputElem.nTextBox_Maxlength = 100
        InputElem.cTooltip = "A hívott félnél megjelenő név."
        InputElem.lKotelezo = True
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        ' Az AddFormInputElem minden felvett elem után üríti az InputElem-et: a vezérlő típusa mezőnként kell.
        InputElem.cText = "Felhasználó"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett
        InputElem.cTooltip = "A SIP fiók felhasználóneve (mellék)."
        InputElem.lEgyediErtek = True
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        InputElem.cText = "Jelszó"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett
        InputElem.cTooltip = "A SIP fiók jelszava."
        ' The password field gets the flag that lets it be viewed on the details form. The next
        ' field resets it, so only this field has it.
        InputElem.lJelszoMegtekinthetoAdatlapon = True
        InputElem.lEgyediErtek = False
        InputElem.lKotelezo = False
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        InputElem.cText = "Proxy vagy szerver"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett
        InputElem.cTooltip = "A SIP szerver vagy proxy címe."
        InputElem.lJelszoMegtekinthetoAdatlapon = False
        InputElem.lKotelezo = True
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        InputElem.cText = "Port"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett
        InputElem.nTextBox_Maxlength = 5
        InputElem.cTooltip = "A SIP szerver portja, általában 5060."
        ' Port is limited to five characters and offers 5060 as its default value.
        InputElem.cAlapertelmezett = "5060"
        InputElem.lKotelezo = False
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        InputElem.cText = "MOST Felhasználó"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_Combobox
        InputElem.cComboBox_ComboBoxStyle = ComboBoxStyle.DropDownList
        InputElem.cComboBox_SqlCommand = "SELECT [Név],[id] FROM pt_t_felhasznalo WHERE [Aktív]=TRUE ORDER BY [Név]"
        InputElem.cComboBox_SqlIdCel = "MOST Felhasználó pt_t_felhasznalo_id"
        ' The default is set back to empty here, after the Port field's 5060, before the user
        ' dropdown is added.
        InputElem.cAlapertelmezett = ""
        InputElem.cTooltip = "A programba bejelentkező felhasználó, aki ezt a kapcsolatot használja."
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        InputElem.cText = "Hangrögzítés"
        ' The recording switch is a checkbox, the last data field before id.
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_CheckBox
        InputElem.cTooltip = "A beszélgetések rögzítése."
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        InputElem.cText = "id"
        FrmTorzskarbantarto.AddFormInputElem(InputElem)

        FrmTorzskarbantarto.cSqlTableName = "pt_v_telefon_voip_kapcsolat"
        pt.ShowForm(FrmTorzskarbantarto, FrmTorzskarbantarto.ToolTip1, Me, VoIPKapcsolatToolStripMenuItem, False, True)
    End Sub

    ''' <summary>
    ''' Teszt e-mail azonnali küldése a megadott címre a beállított levelezési adatokkal.
    ''' </summary>
    Private Sub TesztEmailKüldéseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TesztEmailKüldéseToolStripMenuItem.Click
        Dim cCim As String = pt.R(TesztEmailKüldéseToolStripMenuItem.Text)
        ' The prompt starts from the company's stored e-mail address, or empty when there is none.
        Dim cEmail As String = pt.Strim(pt.drPt_t_cegadatok("Email"), "", False)
        If pt.SzovegBeker(cEmail, cCim, "A teszt e-mail címzettje.", True, "", False, True) <> DialogResult.OK Then Exit Sub
        ' Spaces are removed and the text is split on semicolons, so "first; second" becomes two
        ' recipients. The success message appears only when EmailKuldesEgy returns True.
        If pt.EmailKuldesEgy(Split(Replace(cEmail, " ", ""), ";"), "Teszt email - " & pt.CegAlapAdatok.cNev, "Ez egy teszt üzenet, amely az e-mail küldés beállításainak ellenőrzésére szolgál." & vbCrLf & pt.Snow.ToString(), Nothing, "", 0, True, "", True) Then
            pt_MsgBox.MsgBox("A teszt e-mail elküldve: " & cEmail, MsgBoxStyle.Information, cCim)
        End If
    End Sub

    Private Sub SMSKüldésNaplóToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SMSKüldésNaplóToolStripMenuItem.Click
        Dim f As New frm_l_SmsNaplo
        f.Text = pt.R(SMSKüldésNaplóToolStripMenuItem.Text)
        pt.ShowForm(f, ToolTip1, Me, SMSKüldésNaplóToolStripMenuItem, False, True)
    End Sub

    ' ******************************************* Dokumentum kezelés *******************************************
    ' Az AddFormInputElem alapértékre állítaná az átadott mezőleírást; a ((InputElem)) másolatot ad át, így a beállítások a következő mezőre is érvényesek maradnak (az id mezőleírása új, alapértékű).

    Private Sub IktatásToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IktatásToolStripMenuItem.Click
        Dim f As New frm_D_Iktatas
        pt.ShowForm(f, f.ToolTip1, Me, IktatásToolStripMenuItem, False, True)
    End Sub

    Private Sub KeresésToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KeresésToolStripMenuItem.Click
        Dim f As New frm_D_Kereses
        pt.ShowForm(f, f.ToolTip1, Me, KeresésToolStripMenuItem, False, True)
    End Sub

    Private Sub IktatókönyvekToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IktatókönyvekToolStripMenuItem.Click
        Dim FrmTorzskarbantarto As New frm_t_Torzskarbantarto
        Dim InputElem As New frm_t_Torzskarbantarto.FormInputElem

        FrmTorzskarbantarto.Usr_lbl_leiras.Szoveg = "Iktatókönyvek. Minden iktatókönyv saját sorszámozással iktat. Ki iktathat és ki láthatja: Iktatókönyvek engedélyei."

        InputElem.cText = "Iktatókönyv neve"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett
        InputElem.nTextBox_Maxlength = 100
        InputElem.cTooltip = "Például: bejövő levelek, szerződések, számlák."
        InputElem.lKotelezo = True
        InputElem.lEgyediErtek = True
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        ' This field inherits the text-box control, required and unique flags from the book name.
        ' The short mark is therefore also required and unique, only 20 characters long.
        InputElem.cText = "Iktatókönyv jele"
        InputElem.nTextBox_Maxlength = 20
        InputElem.cTooltip = "Rövid jel, az iktatószám része."
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        InputElem = New frm_t_Torzskarbantarto.FormInputElem With {.cText = "id"}
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        FrmTorzskarbantarto.cSqlTableName = "pt_v_t_doku_iktatokonyv"
        pt.ShowForm(FrmTorzskarbantarto, FrmTorzskarbantarto.ToolTip1, Me, IktatókönyvekToolStripMenuItem, False, True)
    End Sub

    Private Sub IktatókönyvTárgyakToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IktatókönyvTárgyakToolStripMenuItem.Click
        Dim FrmTorzskarbantarto As New frm_t_Torzskarbantarto
        Dim InputElem As New frm_t_Torzskarbantarto.FormInputElem

        FrmTorzskarbantarto.Usr_lbl_leiras.Szoveg = "Iktatókönyvenként előre megadott tárgyak, iktatáskor ezekből is választható."

        InputElem.cText = "Iktatókönyv neve"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_Combobox
        InputElem.cComboBox_ComboBoxStyle = ComboBoxStyle.DropDownList
        InputElem.cComboBox_SqlCommand = "SELECT [Iktatókönyv neve],[id] FROM pt_t_doku_iktatokonyv ORDER BY [Iktatókönyv neve]"
        InputElem.cComboBox_SqlIdCel = "pt_t_doku_iktatokonyv_id"
        InputElem.cTooltip = "Az iktatókönyv, amelyhez a tárgy tartozik."
        InputElem.lKotelezo = True
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        ' The subject goes back to a text box but keeps lKotelezo = True from the book field, so
        ' it is required.
        InputElem.cText = "Tárgy"
        InputElem.cKontroll = frm_t_Torzskarbantarto.kontroll_AlapErtelmezett
        InputElem.nTextBox_Maxlength = 255
        InputElem.cTooltip = "Az iktatott dokumentum tárgya."
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        InputElem = New frm_t_Torzskarbantarto.FormInputElem With {.cText = "id"}
        FrmTorzskarbantarto.AddFormInputElem((InputElem))

        FrmTorzskarbantarto.cSqlTableName = "pt_v_t_doku_iktatokonyv_targy"
        pt.ShowForm(FrmTorzskarbantarto, FrmTorzskarbantarto.ToolTip1, Me, IktatókönyvTárgyakToolStripMenuItem, False, True)
    End Sub

    Private Sub DokumentumFormátumokToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DokumentumFormátumokToolStripMenuItem.Click
        ' Formats and locations have no Aktív column, so lAktiv is False for both.
        EgyOszloposTorzs(DokumentumFormátumokToolStripMenuItem, "pt_t_doku_formatum", "Formátum megnevezés", "Az iktatott dokumentumok formátumai.", "Például: papír, e-mail, fax, elektronikus.", False)
    End Sub

    Private Sub DokumentumElhelyezéselToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DokumentumElhelyezéselToolStripMenuItem.Click
        EgyOszloposTorzs(DokumentumElhelyezéselToolStripMenuItem, "pt_t_doku_elhelyezes", "Elhelyezés megnevezés", "Az iktatott papír dokumentumok fizikai helyei.", "Például: irattár 1. polc, pénzügy szekrény.", False)
    End Sub

    ''' <summary>
    ''' Egy iktatókönyv engedélyei: a kiválasztott iktatókönyvhöz a bejelölt felhasználók.
    ''' </summary>
    Private Sub IktatokonyvEngedelyek(mnu As ToolStripMenuItem, cTabla As String, cInfo As String)
        ' Shared by the two permission items. cTabla chooses which permission table is edited.
        Dim cCim As String = pt.R(mnu.Text)
        Dim nKonyvId As Integer = 0
        If Not pt.ComboFormalValaszt("SELECT [Iktatókönyv neve],[id] FROM pt_t_doku_iktatokonyv ORDER BY [Iktatókönyv neve]", cCim, "Az iktatókönyv, amelynek engedélyeit beállítja.", "", nKonyvId) OrElse nKonyvId <= 0 Then Exit Sub
        ' The book id becomes the parent, so only that book's rows are compared and changed. Only
        ' active users can be checked.
        KapcsolatokBejelolese(cCim, cInfo, "SELECT [Név],[id] FROM pt_t_felhasznalo WHERE [Aktív]=TRUE ORDER BY [Név]", cTabla, "pt_t_felhasznalo_id", "pt_t_doku_iktatokonyv_id", nKonyvId)
    End Sub

    Private Sub IktathatnakToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IktathatnakToolStripMenuItem.Click
        IktatokonyvEngedelyek(IktathatnakToolStripMenuItem, "pt_t_doku_iktatokonyv_iktathatnak", "Jelölje be azokat a felhasználókat, akik ebbe az iktatókönyvbe iktathatnak.")
    End Sub

    Private Sub MegtekinthetikToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MegtekinthetikToolStripMenuItem.Click
        IktatokonyvEngedelyek(MegtekinthetikToolStripMenuItem, "pt_t_doku_iktatokonyv_megtekinthetik", "Jelölje be azokat a felhasználókat, akik az iktatókönyv dokumentumait megtekinthetik.")
    End Sub

    ' ******************************************* Lekérdezések *******************************************

    Private Sub ÁFAKimutatásToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÁFAKimutatásToolStripMenuItem.Click
        Dim f As New frm_L_AfaKimutatas
        f.Text = pt.R(ÁFAKimutatásToolStripMenuItem.Text)
        pt.ShowForm(f, ToolTip1, Me, ÁFAKimutatásToolStripMenuItem, False, True)
    End Sub

    Private Sub KészletértékLekérdezésToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KészletértékLekérdezésToolStripMenuItem.Click
        Dim f As New frm_L_keszletertekLekerdezes
        pt.ShowForm(f, f.ToolTip1, Me, KészletértékLekérdezésToolStripMenuItem, False, True)
    End Sub

    Private Sub EladottÁrukBeszerzésiÉrtékeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EladottÁrukBeszerzésiÉrtékeToolStripMenuItem.Click
        Dim f As New frm_l_ELAB
        pt.ShowForm(f, f.ToolTip1, Me, EladottÁrukBeszerzésiÉrtékeToolStripMenuItem, False, True)
    End Sub

    Private Sub VevőForgalomBizonylatokAlapjánToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles VevőForgalomBizonylatokAlapjánToolStripMenuItem1.Click
        Dim f As New frm_l_VevoForgalomBizonylatokAlapjan
        pt.ShowForm(f, f.ToolTip1, Me, VevőForgalomBizonylatokAlapjánToolStripMenuItem1, False, True)
    End Sub

    Private Sub TételÉsSzolgáltatásForgalomBizonylatokAlapjánToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TételÉsSzolgáltatásForgalomBizonylatokAlapjánToolStripMenuItem.Click
        Dim f As New frm_l_TetelSzolgaltatasForgalomBizonylatokAlapjan
        f.Text = pt.R(TételÉsSzolgáltatásForgalomBizonylatokAlapjánToolStripMenuItem.Text)
        pt.ShowForm(f, ToolTip1, Me, TételÉsSzolgáltatásForgalomBizonylatokAlapjánToolStripMenuItem, False, True)
    End Sub

    ''' <summary>
    ''' A kiállított (érvényes) számlák forgalma tételcsoportonként.
    ''' </summary>
    Private Sub TételCsoportForgalomBizonylatAlapjánToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TételCsoportForgalomBizonylatAlapjánToolStripMenuItem.Click
        ' Only non-temporary, valid invoices that do not cancel another invoice are counted. Lines
        ' without a group are collected under an empty group name by COALESCE. Each group shows
        ' net and gross HUF totals and its number of distinct invoices, largest net first.
        pt.SqlMutat("SELECT COALESCE([Tétel csoport],'') AS [Tétel csoport],SUM([Tétel nettó érték HUF]) AS [Nettó érték HUF],SUM([Tétel bruttó érték HUF]) AS [Bruttó érték HUF]," &
                    "COUNT(DISTINCT [pt_m_bizonylat_fej_id]) AS [Számlák száma] FROM pt_v_m_bizonylat_tetel WHERE [pt_x_bizonylattipus_id]=" & pt.Biztip.Szamla &
                    " AND [tmp]=FALSE AND [Érvénytelen]=FALSE AND [Érvénytelenített számla pt_m_bizonylat_fej_id]=0 GROUP BY COALESCE([Tétel csoport],'') ORDER BY 2 DESC", pt.R(TételCsoportForgalomBizonylatAlapjánToolStripMenuItem.Text), True, False, "", "Kelt")
    End Sub

    ''' <summary>
    ''' CSI (ügyfél-elégedettségi) riport: az időszakban számlázott ügyfelek elérhetősége, számláik száma,
    ''' értéke és az utolsó számla kelte, az elégedettségi megkereséshez (az érvénytelenített számla és érvénytelenítője nélkül).
    ''' </summary>
    Private Sub CSIRiportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CSIRiportToolStripMenuItem.Click
        ' The inner join drops invoices without a matching customer. The same validity filters as
        ' the group report apply, and rows are grouped per customer with contact data, count,
        ' gross total and last invoice date, ordered by name.
        pt.SqlMutat("SELECT u.[Számlázási név] AS [Ügyfél neve],u.[Kapcsolattartó neve],u.[Telefon],u.[Email],COUNT(*) AS [Számlák száma],SUM(f.[Bizonylat bruttó érték KV]) AS [Bruttó érték KV]," &
                    "MAX(f.[Kelt]) AS [Utolsó számla kelte],u.[id] FROM pt_v_m_bizonylat_fej f JOIN pt_t_ugyfel u ON u.[id]=f.[pt_t_ugyfel_id] WHERE f.[pt_x_bizonylattipus_id]=" & pt.Biztip.Szamla &
                    " AND f.[tmp]=FALSE AND f.[Érvénytelen]=FALSE AND f.[Érvénytelenített számla pt_m_bizonylat_fej_id]=0 GROUP BY u.[id],u.[Számlázási név],u.[Kapcsolattartó neve],u.[Telefon],u.[Email] ORDER BY 1", pt.R(CSIRiportToolStripMenuItem.Text), True, False, "", "Kelt")
    End Sub

    Private Sub BevételekÉsKiadásokBizonylatonkéntToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BevételekÉsKiadásokBizonylatonkéntToolStripMenuItem.Click
        Dim f As New frm_l_BevetelekEsKiadasokBizonylatonkent
        pt.ShowForm(f, f.ToolTip1, Me, BevételekÉsKiadásokBizonylatonkéntToolStripMenuItem, False, True)
    End Sub

    Private Sub LemorzsolódóTételekÉsÜgyfelekToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles LemorzsolódóTételekÉsÜgyfelekToolStripMenuItem1.Click
        Dim f As New frm_l_LemorzsolodasLekerdezes
        pt.ShowForm(f, f.ToolTip1, Me, LemorzsolódóTételekÉsÜgyfelekToolStripMenuItem1, False, True)
    End Sub

    ''' <summary>
    ''' Több fájl csatolása egyszerre egy már iktatott dokumentumhoz (olyan iktatókönyvből, amelybe a
    ''' felhasználó iktathat), a meglévő csatolmányok után folytatólagos sorszámmal.
    ''' </summary>
    Private Sub FájlokTömegesCsatolásaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FájlokTömegesCsatolásaToolStripMenuItem.Click
        Dim cCim As String = pt.R(FájlokTömegesCsatolásaToolStripMenuItem.Text)
        ' Only filings in books where the current user has an active filing permission are
        ' offered, the newest 1000.
        Dim nIktatasId As Integer = pt.GriddelValaszt("SELECT [Kelt],[Iktatókönyv neve],[Sorszám],[Tárgy],[Ügyfél],[id] FROM pt_v_doku_iktatas WHERE [pt_t_doku_iktatokonyv_id] IN " &
                                                      "(SELECT [pt_t_doku_iktatokonyv_id] FROM pt_t_doku_iktatokonyv_iktathatnak WHERE [Aktív]=TRUE AND [pt_t_felhasznalo_id]=" & pt.dtPt_v_t_felhasznalo.Rows(0)("id") & ") " &
                                                      "ORDER BY [Kelt] DESC,[id] DESC LIMIT 1000", "Melyik iktatott dokumentumhoz csatolja a fájlokat?")
        If nIktatasId <= 0 Then Exit Sub
        Dim dlg As New OpenFileDialog
        dlg.Title = cCim
        dlg.Multiselect = True
        dlg.Filter = "Minden fájl (*.*)|*.*"
        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' Every attachment of one filing shares this prefix: the id padded to eight digits, so
        ' filing 42 gives "D_00000042_".
        Dim cElotag As String = "D_" & Format(nIktatasId, "00000000") & "_"
        ' Existing attachments are counted by the prefix, so new ones continue the sequence. With
        ' 2 already stored, three new files become D_00000042_003, _004 and _005.
        Dim nEddigCsatolt As Integer = pt.Sval(pt.SQL.Sql2DataTableP("SELECT COUNT(*) FROM pt_fajltarolo WHERE [Megnevezés] LIKE ?", {cElotag & "%"}).Rows(0)(0))
        pt.Dolgozom(Me, True)
        For nI As Integer = 0 To dlg.FileNames.Length - 1
            ' Each file is stored under the prefix plus a three-digit running number, with -1 as
            ' the second argument.
            pt.SaveFile2Database(dlg.FileNames(nI), -1, cElotag & Format(nEddigCsatolt + nI + 1, "000"))
        Next
        pt.Dolgozom(Me, False)
        pt_MsgBox.MsgBox("Csatolt fájlok száma: " & dlg.FileNames.Length, MsgBoxStyle.Information, cCim)
    End Sub

    ''' <summary>
    ''' XML árlista (például a Mercedes XPART árlista) átalakítása pontosvesszővel tagolt CSV-vé: a
    ''' legtöbb sort tartalmazó XML elemcsoport sorai kerülnek a fájlba, az XML mellé azonos névvel.
    ''' </summary>
    Private Sub ÁrlistaXMLbőlCSVKonverterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÁrlistaXMLbőlCSVKonverterToolStripMenuItem.Click
        Dim cCim As String = pt.R(ÁrlistaXMLbőlCSVKonverterToolStripMenuItem.Text)
        Dim dlg As New OpenFileDialog
        dlg.Title = cCim
        dlg.Filter = "XML árlista (*.xml)|*.xml"
        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        Try
            pt.Dolgozom(Me, True)
            Dim ds As New DataSet
            ' ReadXml builds one DataTable per repeating element group found in the file.
            ds.ReadXml(dlg.FileName)
            ' The table with the most rows is taken as the price list; any smaller tables are
            ' ignored.
            Dim dt As DataTable = (From t In ds.Tables.Cast(Of DataTable)() Order By t.Rows.Count Descending).FirstOrDefault()
            If IsNothing(dt) OrElse dt.Rows.Count = 0 Then
                pt.Dolgozom(Me, False)
                pt_MsgBox.MsgBox("Az XML fájlban nincs átalakítható adat.", MsgBoxStyle.Exclamation, cCim)
                Exit Sub
            End If
            ' Every value is quoted and inner quotes are doubled, so 12"x becomes "12""x".
            ' Separators or quotes inside the data cannot break the columns.
            Dim Mezo = Function(o As Object) """" & Replace(pt.Strim(o, "", False), """", """""") & """"
            Dim sb As New System.Text.StringBuilder
            ' The first line holds the column names, quoted the same way and joined with
            ' semicolons.
            sb.AppendLine(String.Join(";", dt.Columns.Cast(Of DataColumn)().Select(Function(c) Mezo(c.ColumnName))))
            For Each dr As DataRow In dt.Rows
                sb.AppendLine(String.Join(";", dr.ItemArray.Select(Function(o) Mezo(o))))
            Next
            Dim cCsv As String = IO.Path.ChangeExtension(dlg.FileName, ".csv")
            ' The CSV goes next to the XML under the same name with a .csv extension, overwriting
            ' an existing file. Encoding.UTF8 writes a byte order mark at the start.
            IO.File.WriteAllText(cCsv, sb.ToString(), System.Text.Encoding.UTF8)
            pt.Dolgozom(Me, False)
            pt_MsgBox.MsgBox("Kész: " & dt.Rows.Count & " sor." & vbCrLf & cCsv, MsgBoxStyle.Information, cCim)
        Catch ex As Exception
            pt.Dolgozom(Me, False)
            pt.HibaUz("Az árlista átalakítása nem sikerült.", ex, False, True, False, "")
        End Try
    End Sub

    ' ******************************************* Eszköztár gombok *******************************************

    Private Sub cmd_BevételezésRaktárbaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles cmd_BevételezésRaktárbaToolStripMenuItem.Click
        ' Each toolbar handler hands its own item to EszkoztarGomb2Menupont; the three handlers
        ' differ only in that argument.
        EszkoztarGomb2Menupont(cmd_BevételezésRaktárbaToolStripMenuItem)
    End Sub

    Private Sub cmd_SzámlázásWebáruházbólToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles cmd_SzámlázásWebáruházbólToolStripMenuItem.Click
        EszkoztarGomb2Menupont(cmd_SzámlázásWebáruházbólToolStripMenuItem)
    End Sub

    Private Sub cmd_IktatásToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles cmd_IktatásToolStripMenuItem.Click
        EszkoztarGomb2Menupont(cmd_IktatásToolStripMenuItem)
    End Sub

End Class
