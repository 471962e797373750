' Configures the document list form for the chosen document type and loads its header rows into
' the grid. Changing the type resets every type-dependent control, fills two parallel date-field
' combos and then reloads the grid through FillGrid. Fillgrid_BizonylatFej builds the column list
' from the selected type, enabled modules, currency and settings, and hands the query to
' UsrGrd_Bizonylatok. lLoaded is cleared while several controls are changed in a row and set again
' before the grid is filled. TetelModositasEngedTilt must run before the column list is built,
' because one column depends on the menu state it sets.
Partial Public Class frm_M_BizonylatMuveletek
    Inherits System.Windows.Forms.Form

    Private Sub cmb_BizonylatTipusok_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmb_BizonylatTipusok.SelectedIndexChanged

        ' The handler does nothing while lLoaded is False, so changing the type from code during
        ' form setup or a reset does not rebuild the form.
        If Not lLoaded Then Exit Sub 'a átállás a formterv beállítása esetén lefut

        PRITEFEN_PRITEFEN_GyorsbeallitasAlapba()

        'projekt átállás miatt kell
        lLoaded = False

        ' This must run before the grid fill below, since Fillgrid_BizonylatFej adds the
        ' quantity-change column only when this menu item is enabled.
        TetelModositasEngedTilt()

        pt.EgyBeallitasMenteseVezerloAlapjan(cmb_BizonylatTipusok, True, "", 0)

        Dim cS As String
        cS = "SELECT [Tömb elnevezése],[id] FROM pt_t_bizonylat_tombok WHERE [pt_x_bizonylattipus_id]=" & cmb_BizonylatTipusok.SelectedValue & " " _
            & "AND [Aktív]=TRUE " _
            & "AND [Módosítva]=FALSE " _
            & "AND " & pt.CsoportEgedelyTombokre("id") & " " _
            & "ORDER BY 1" 'Also lekérdezésből töltjük fel a comboboxban szereplő sorok számát. Ha erre van jogosultsága a felhasználónak, akkor az ő előre vagy hátra sorszámozott tömbjeit lehet csak választásra kínálni a felhasználónak
        ' Fills cmb_Tomb with only the blocks the user may pick for this type; an empty list means
        ' no permission at all, which is shown as an error on the combo.
        pt.ValaszthatoBiztombokComboFeltolt(cmb_Tomb, cmb_BizonylatTipusok.SelectedValue, True, False)
        If cmb_Tomb.Items.Count = 0 Then
            pt.SetError(cmb_Tomb, ErrorProvider1, pt_dic.x("Önnek nincs jogosultásga egyetlen tömb megtekintéséhez sem."))
        Else
            ErrorProvider1.Clear()
        End If

        ' lDatumListakFeltoltendok also controls the payment method combo, and lFizetesiModUzen
        ' controls the payment status filters; both start False and only the matching type cases
        ' set them.
        Dim lDatumListakFeltoltendok, lFizetesiModUzen As Boolean  'azt tartalmazza, hogy az megjelenő dátumok közül a fizetésire es a fizetési módra lehet-e szűrni
        lDatumListakFeltoltendok = False
        lFizetesiModUzen = False

        ToolTip1.SetToolTip(cmd_Teljesites, "")
        ToolTip1.SetToolTip(cmd_Ervenytelenit, "")

        'alapálapotra állítjuk őket, szükség esetetn a bizonylat típus alapján külön-külön engedélyezzük majd
        AktuálisSzámlaTávnyomtatásaToolStripMenuItem.Enabled = False
        ' All type-dependent controls are first set to their disabled or neutral state, and the
        ' Select Case below enables only what the current type needs.
        cmd_Teljesites.Enabled = False
        chk_Teljesitheto.CheckState = CheckState.Indeterminate
        chk_Teljesitheto.Enabled = True
        cmb_ElolegVagyVegszamla.Enabled = False
        lbl_CsoportosSzamla.Enabled = False
        cmb_CsoportosSzamla.Enabled = False
        cmb_CsoportosSzamla.SelectedIndex = 0
        SzámlaElektronikusAláírásaFEJLESZTÉSBENToolStripMenuItem.Enabled = False
        ElektronikusSzámlaLetöltésiLinkekToolStripMenuItem.Enabled = False
        ' The two combos are kept in step by index: the visible one gets the pt_dic.x translated
        ' label, and the _HUN one gets the raw column name that is later used in ORDER BY. Each
        ' Add pair must stay in the same order.
        With cmb_DatumMezoAlapjan.Items
            .Clear()
            cmb_DatumMezoAlapjan_HUN.Items.Clear()
            'az első helyen kell lennie, ne lehessen törölni
            .Add(pt_dic.x("Kelt"))
            cmb_DatumMezoAlapjan_HUN.Items.Add("Kelt")

            Select Case cmb_BizonylatTipusok.SelectedValue

                Case pt.Biztip.Arajanlat
                    .Add(pt_dic.x("Árajánlat érvényes eddig"))
                    cmb_DatumMezoAlapjan_HUN.Items.Add("Árajánlat érvényes eddig")
                    lDatumListakFeltoltendok = True
                    ' The fulfilment button depends on the modify permission flag, not only on the
                    ' type.
                    cmd_Teljesites.Enabled = lVanJogaModositas
                    ToolTip1.SetToolTip(cmd_Teljesites, pt_dic.x("Szállítólevél, díjbekérő vagy számla készítése az árajánat alapján."))
                    ToolTip1.SetToolTip(cmd_Ervenytelenit, pt_dic.x("Aktuális árajánlat érvénytelenítése."))

                Case pt.Biztip.BejovoRendeles
                    .Add(pt_dic.x("Határidő"))
                    cmb_DatumMezoAlapjan_HUN.Items.Add("Határidő")
                    lDatumListakFeltoltendok = True
                    cmd_Teljesites.Enabled = lVanJogaModositas
                    ToolTip1.SetToolTip(cmd_Teljesites, pt_dic.x("Megrendelés teljesítése, szállítólevél, díjbekérő vagy számla készítése."))

                Case pt.Biztip.Dijbekero
                    .Add(pt_dic.x("Fizetési határidő"))
                    cmb_DatumMezoAlapjan_HUN.Items.Add("Fizetési határidő")
                    lDatumListakFeltoltendok = True
                    cmd_Teljesites.Enabled = lVanJogaModositas
                    ToolTip1.SetToolTip(cmd_Teljesites, pt_dic.x("Számla kiállítása díjbekérő alapján."))
                    ToolTip1.SetToolTip(cmd_Ervenytelenit, pt_dic.x("Aktuális díjbekérő érvénytelenítése."))

                Case pt.Biztip.Szallito
                    .Add(pt_dic.x("Teljesítés dátuma"))
                    cmb_DatumMezoAlapjan_HUN.Items.Add("Teljesítés dátuma")
                    cmd_Teljesites.Enabled = lVanJogaModositas
                    ToolTip1.SetToolTip(cmd_Ervenytelenit, pt_dic.x("Aktuális szállítólevél érvénytelenítése."))
                    ToolTip1.SetToolTip(cmd_Teljesites, pt_dic.x("Díjbekérő vagy számla készítése szállítólevél alapján."))

                ' For Szamla the date list becomes Kelt, Teljesítés dátuma, Fizetési határidő,
                ' Kifizetetés dátuma, so "Fizetési határidő" lands at index 2.
                Case pt.Biztip.Szamla
                    cmb_ElolegVagyVegszamla.Enabled = True
                    chk_Teljesitheto.Enabled = False
                    .Add(pt_dic.x("Teljesítés dátuma"))
                    cmb_DatumMezoAlapjan_HUN.Items.Add("Teljesítés dátuma")
                    .Add(pt_dic.x("Fizetési határidő"))
                    cmb_DatumMezoAlapjan_HUN.Items.Add("Fizetési határidő")
                    .Add(pt_dic.x("Kifizetetés dátuma"))
                    cmb_DatumMezoAlapjan_HUN.Items.Add("Kifizetetés dátuma")
                    lDatumListakFeltoltendok = True 'így a kifizetési mód controlt is kell, hogy tartalmazza
                    lFizetesiModUzen = True
                    cmd_Teljesites.Enabled = lVanJogaModositas
                    ToolTip1.SetToolTip(cmd_Teljesites, pt_dic.x("Számla alapján befizetett összeg beírása."))
                    ToolTip1.SetToolTip(cmd_Ervenytelenit, pt_dic.x("Aktuális számla érvénytelenítése (storno), új érvénytelenítő számla kiállítása mai dátummal."))
                    AktuálisSzámlaTávnyomtatásaToolStripMenuItem.Enabled = True
                    If VanIlyenModul(70, False) Then
                        SzámlaElektronikusAláírásaFEJLESZTÉSBENToolStripMenuItem.Enabled = True
                        ElektronikusSzámlaLetöltésiLinkekToolStripMenuItem.Enabled = True
                    End If
                    If VanIlyenModul(12, False) Then
                        lbl_CsoportosSzamla.Enabled = True
                        cmb_CsoportosSzamla.Enabled = True
                    End If

            End Select

        End With

        ' The label follows the button, so it reflects both the type and the permission check.
        lbl_Teljesites.Enabled = cmd_Teljesites.Enabled

        cmb_DatumMezoAlapjan.SelectedIndex = 0

        cmb_KifizetesAllapota.Enabled = lFizetesiModUzen
        lnk_LejartKifizetetlenek.Enabled = lFizetesiModUzen
        lbl_KifizetesAllapota.Enabled = lFizetesiModUzen

        lbl_FizetesiMod.Enabled = lDatumListakFeltoltendok
        cmb_FizetesiMod.Enabled = lDatumListakFeltoltendok
        ' When the payment method combo is disabled it is reset to index 0, so an earlier
        ' selection does not stay active unseen.
        If Not lDatumListakFeltoltendok Then cmb_FizetesiMod.SelectedIndex = 0

        ' The NAV status check runs only for Szamla and only when the company's tax number passes
        ' MagyarAdoszam.
        If cmb_BizonylatTipusok.SelectedValue = pt.Biztip.Szamla And MagyarAdoszam(drPt_t_cegadatok("Adószám")) Then

            lnk_NavOnlineSzamlaStatusz.Enabled = True

            Dim cUzenet As String = ""
            If pt_nav.VanNemDoneSzamlaFigyelmeztetes(True, Nothing, cUzenet) Then
                'figyelmeztetett a rendszer
                frm_Main_ref.cHelpRequested = "NAV_OSZ30"
                If pt_MsgBox.MsgBox(pt_dic.x("A számlalistában szerepelnek olyan számlák amelyeknek a NAV Online Számla invoiceStatus értéke nem DONE!") & vbCrLf & cUzenet & vbCrLf & vbCrLf & pt_dic.x("Megtekintés most?"), MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxHelp, Me.Text) = vbYes Then

                    ' lLoaded is cleared so that setting the five filters below does not reload
                    ' the grid once for each change; a single FillGrid follows after it is set
                    ' again.
                    lLoaded = False
                    cmb_FizetesiMod.SelectedIndex = 0
                    chk_ErvenytelenitetteketIsMutassa.CheckState = CheckState.Checked
                    cmb_Penznem.SelectedIndex = 0
                    CsakANemDONESzámlákatMutassaToolStripMenuItem.CheckState = CheckState.Checked
                    ' Clicking the menu item clears the date filter, so the non-DONE invoices are
                    ' shown whatever their dates.
                    Usr_DatumTolIg1.NeLegyenDátumszűrésToolStripMenuItem.PerformClick()
                    lLoaded = True
                    Me.FillGrid(False)
                    ' The second question offers the ÖsszesNe action on the grid just filtered to
                    ' non-DONE invoices.
                    If pt_MsgBox.MsgBox(pt.K(ÖsszesNeToolStripMenuItem.Text), MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxHelp, Nothing) = vbYes Then Me.ÖsszesNeToolStripMenuItem.PerformClick()

                End If
            End If
        Else
            lnk_NavOnlineSzamlaStatusz.Enabled = False
        End If

        ' The e-invoice checkbox applies only to Szamla; for other types it is disabled and put
        ' back to Indeterminate.
        If cmb_BizonylatTipusok.SelectedValue = pt.Biztip.Szamla Then
            chk_Eszamla.Enabled = True
        Else
            chk_Eszamla.Enabled = False
            chk_Eszamla.CheckState = CheckState.Indeterminate
        End If

        ' lLoaded is set again only now, after every control has been reset, so the grid is filled
        ' once for the final state.
        lLoaded = True

        Me.FillGrid(False)

        ' The new order warning comes after the grid is filled, so the list already shows the
        ' orders.
        If cmb_BizonylatTipusok.SelectedValue = pt.Biztip.BejovoRendeles Then
            VanUjRendelesFigyelmeztetes(True)
        End If

    End Sub


    Private Sub cmb_DatumMezoAlapjan_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_DatumMezoAlapjan.SelectedIndexChanged
        ' Copies the index to the _HUN combo, whose text supplies the ORDER BY column in
        ' Fillgrid_BizonylatFej.
        cmb_DatumMezoAlapjan_HUN.SelectedIndex = cmb_DatumMezoAlapjan.SelectedIndex()
        Me.FillGrid(False)
    End Sub

    Private Sub dtp_Tol_CloseUp(sender As Object, e As EventArgs)
        Me.FillGrid(False)
    End Sub

    Private Sub dtp_Tol_ValueChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub dtp_Ig_CloseUp(sender As Object, e As EventArgs)
        Me.FillGrid(False)
    End Sub

    Private Sub dtp_Ig_ValueChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub cmb_KifizetesAllapota_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_KifizetesAllapota.SelectedIndexChanged
        Me.FillGrid(False)
    End Sub

    Private Sub lnk_LejartKifizetetlenek_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_LejartKifizetetlenek.LinkClicked
        lLoaded = False
        ' The range runs from six months before now to one day before now, so only deadlines that
        ' have already passed are included.
        Usr_DatumTolIg1.dtp_UsrTol.Value = DateAdd(DateInterval.Month, -6, Now)
        Usr_DatumTolIg1.dtp_UsrIg.Value = DateAdd(DateInterval.Day, -1, Now)
        ' The index is looked up in the _HUN combo because it holds the untranslated names; this
        ' link is enabled only for Szamla, whose list includes "Fizetési határidő".
        cmb_DatumMezoAlapjan.SelectedIndex = cmb_DatumMezoAlapjan_HUN.FindStringExact("Fizetési határidő")
        cmb_KifizetesAllapota.SelectedIndex = 1
        cmb_FizetesiMod.SelectedIndex = 0
        lLoaded = True
        Me.FillGrid(False)
    End Sub

    ''' <summary>
    ''' Builds a SELECT over pt_v_m_bizonylat_tetel with the columns that fit the current type,
    ''' enabled modules, currency and settings, then loads it into UsrGrd_Bizonylatok. lForce is not
    ''' read here.
    ''' </summary>
    Public Sub Fillgrid_BizonylatFej(ByVal lForce As Boolean)

        Dim sTmpSQL As String = ""
        Dim c As String = ""

        ' Each added piece ends with a comma, so pieces can be joined in any order; the final
        ' column added further down carries no comma.
        sTmpSQL &= "[Tömb elnevezése],[Bizonylat sorszám],[Kelt],"

        sTmpSQL &= "[Csomagolás csomagok száma],[Csomagolás raklapos],"

        ' Type-specific date columns are added here; they match the names placed in
        ' cmb_DatumMezoAlapjan_HUN, so the ORDER BY column is present in the selected list.
        Select Case cmb_BizonylatTipusok.SelectedValue

            Case pt.Biztip.BejovoRendeles

                sTmpSQL &= "[Fizetési határidő],[Fizetési mód],"
                sTmpSQL &= "[Bizonylat utolsó módosítás időpontja],"

                sTmpSQL &= "[Határidő],"

            Case pt.Biztip.Arajanlat

                sTmpSQL &= "[Árajánlat érvényes eddig],"
                sTmpSQL &= "[Bizonylat utolsó módosítás időpontja],"

            Case pt.Biztip.Dijbekero

                sTmpSQL &= "[Fizetési határidő],[Fizetési mód],"
                sTmpSQL &= "[Bizonylat utolsó módosítás időpontja],"

            Case pt.Biztip.Szallito

                sTmpSQL &= "[Teljesítés dátuma],"
                sTmpSQL &= "[Bizonylat utolsó módosítás időpontja],"

                sTmpSQL &= "[Érvénytelenített bizonylat sorszám],"

            Case pt.Biztip.Szamla
                sTmpSQL &= "[Előleg vagy végszámla],"
                sTmpSQL &= "[Előleg számlák sorszámai],"
                sTmpSQL &= "[Végszámla bizonylat sorszáma],"
                sTmpSQL &= "[Teljesítés dátuma],[Fizetési határidő],[Fizetési mód],"
                sTmpSQL &= "[Kifizetett összeg],[Kifizetetés dátuma],[Hátralék],"

                sTmpSQL &= "[Helyesbített számla sorszáma],"
                sTmpSQL &= "[Érvénytelenített bizonylat sorszám],"

                sTmpSQL &= "[Számlázott időszak kezdete],[Számlázott időszak vége],"

                sTmpSQL &= "[Forintos számla EUR árfolyama],"

                If VanIlyenModul(70, False) Then
                    sTmpSQL &= "[E-számla],"
                End If

        End Select
        sTmpSQL &= "[Bizonylat lezárva dátum],"
        sTmpSQL &= "[Bizonylat lezárva megjegyzés],"

        If VanIlyenModul(40, False) Then
            If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_SulyMertekegyseg", "")) Then sTmpSQL &= "[Bizonylat összesen súlya],"
        End If


        ' Árfolyam is placed early for foreign currencies and late for HUF, so it is always
        ' selected once but shown in a different position; for "EUR" it follows the closing
        ' fields, and for "HUF" it follows the bank fields.
        If cmb_Penznem.Text <> "HUF" Then sTmpSQL &= "[Árfolyam],"
        sTmpSQL &= "[Ügyfél neve],[Ügyfél címe],[Ügyfél település],[Ügyfél irányítószám],[Ügyfél ország],[Ügyfél adószám],[Ügyfél adószám közösségi],[Ügyfél ID],"
        sTmpSQL &= "[Kapcsolattartó neve],[Ügyfél email],[Ügyfélkód],"  'Kapcsolattartó neve(1)
        sTmpSQL &= "[Pénznem],"

        sTmpSQL &= "[Bizonylat nettó érték],[Bizonylat ÁFA érték],[Bizonylat bruttó érték],"
        sTmpSQL &= "[Bizonylat tárgya szöveg],"
        sTmpSQL &= "[IBAN],[SWIFT],[Bankszámlaszám],[Bank neve, címe],"
        If cmb_Penznem.Text = "HUF" Then sTmpSQL &= "[Árfolyam],"
        sTmpSQL &= "[Vevői rendelés sorszáma],[Vevői rendelés dátuma],"

        sTmpSQL &= "[Teljesíthető],"

        sTmpSQL &= "[Külföldi],[Bizonylat megjegyzés],"

        sTmpSQL &= "[Bizonylat ID],"
        sTmpSQL &= "[Kapcsolattartó neve (2)],[Kapcsolattartó telefon],[Kapcsolattartó fax],[Kapcsolattartó email(ek)],[Kapcsolattartó megjegyzés],"

        sTmpSQL &= "[pt_m_bizonylat_fej_id],"

        ' Depends on the state set by TetelModositasEngedTilt before this method runs.
        If MennyiségMódosításaToolStripMenuItem.Enabled = True Then
            sTmpSQL &= "[Mennyiség módosítva], "
        End If

        ' These cost-centre controls are only ever made visible here, never hidden.
        If CegObnoVik() Then
            txt_TR_Koltseghely.Visible = True
            lbl_TR_Koltseghely.Visible = True
            cmd_TR_KoltseghelyekSzamolasa.Visible = True
        End If

        If VanIlyenModul(53, False) Then
            sTmpSQL &= "[Szerviz megnevezés],"
        End If

        sTmpSQL &= "[Szállítási ország],[Szállítási név],[Szállítási helység],[Szállítási irányítószám],[Szállítási cím],"

        If VanIlyenModul(100, False) Then
            sTmpSQL &= "[Szállítási EDI kód],"
            sTmpSQL &= "[Ügyfél EDI kód],"
            If cmb_BizonylatTipusok.SelectedValue <> pt.Biztip.Szamla Then
                sTmpSQL &= "[Számlafizető EDI kód],"
                sTmpSQL &= "[Számlafizető számlázási név],"
                sTmpSQL &= "[Számlafizető adószám],"
                sTmpSQL &= "[Számlafizető adószám közösségi],"
            End If
        End If


        If VanIlyenModul(40, False) Then

            sTmpSQL &= "[Szállítást végző külső partner számlázási név],"
            sTmpSQL &= "[Szállítást végző külső partner ügyfél ID],"

        End If

        If cmb_BizonylatTipusok.SelectedValue = pt.Biztip.Szamla And pt.SzamlakibocstoNavOnlineSzamlaAlanya() Then
            sTmpSQL &= "[NAV Online Számla TransactionID],[NAV Online Számla invoiceStatus],"
        End If

        sTmpSQL &= "[Webes azonosító],"

        If VanIlyenModul(12, False) Then
            sTmpSQL &= "[Csoportos számla],"
        End If

        If cmb_BizonylatTipusok.SelectedValue = pt.Biztip.Szamla And VanIlyenModul(45, False) Then
            sTmpSQL &= "[Nyugta sorszám],"
        End If

        ' The trim and comma check handle pieces that end in a space, such as "[Mennyiség
        ' módosítva], ": it becomes "...,", the last character is a comma, and nothing more is
        ' added.
        sTmpSQL = RTrim(sTmpSQL)
        sTmpSQL &= IIf(SRight(sTmpSQL, 1) <> ",", ",", "") & "[Kiállította],"
        sTmpSQL &= "[Bizonylatzáró szöveg szöveg],"
        sTmpSQL &= "[Érvénytelen],"
        ' The key is selected a second time as [id], with no trailing comma, so the custom field
        ' lists below are joined with a leading comma only when they are not empty.
        sTmpSQL &= "[pt_m_bizonylat_fej_id] as [id] "

        Dim cS1a As String = pt_crm.SqlSelectEgyediMezok("pt_m_bizonylat_fej", False)
        sTmpSQL &= IIf(cS1a = "", "", "," & cS1a)

        cS1a = pt_crm.SqlSelectEgyediMezok("pt_t_ugyfel", False)
        sTmpSQL &= IIf(cS1a = "", "", "," & cS1a)

        ' cW is the form-level WHERE clause. DISTINCT collapses rows that share all selected
        ' values, and rows are sorted by the chosen date column, newest first, then by sequence
        ' number.
        c = "SELECT DISTINCT " & sTmpSQL & " FROM pt_v_m_bizonylat_tetel " & cW & " ORDER BY [" & cmb_DatumMezoAlapjan_HUN.Text & "] DESC,[Bizonylat sorszám] DESC "

        Dim cFillGridExtra() As String = Nothing
        ' When the NETA setting is on, two extra column names are passed to the grid loader;
        ' otherwise Nothing is passed.
        If BVal(pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_NETA_bekapcsolva", "")) Then
            ReDim cFillGridExtra(1)
            cFillGridExtra(0) = "NETA számításhoz termékegység mennyisége"
            cFillGridExtra(1) = "NETA mértéke"
        End If

        UsrGrd_Bizonylatok.Adatfeltoltes(c, cFillGridExtra, "pt_m_bizonylat_fej", Nothing, Nothing, "", "", "pt_m_bizonylat_fej", "pt_m_bizonylat_fej_id", False)

    End Sub

    Private Sub cmb_FizetesiMod_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_FizetesiMod.SelectedIndexChanged
        Me.FillGrid(False)
        ' Runs after the grid reload.
        PRITEFEN_PRITEFEN_GyorsbeallitasAlapba()

    End Sub

    Private Sub cmd_BizonylatNyomtatása_Click(sender As Object, e As EventArgs) Handles cmd_BizonylatNyomtatása.Click
        ' The print menu opens only on the two tabs passed here.
        If FunkcioEzekenFulekenHasznalhato(TabControl1.SelectedTab, tp_Bizonylatok, tp_TetelesMegjelenites) Then
            pt_dic.Control_Fordit(cmnu_Nyomtatas)
            ' Negative offsets put the menu above the button with right edges aligned; for
            ' example, a 200-wide menu over a 120-wide button is shifted 80 to the left.
            cmnu_Nyomtatas.Show(cmd_BizonylatNyomtatása, New Drawing.Point(-1 * (cmnu_Nyomtatas.Width - cmd_BizonylatNyomtatása.Width), -1 * cmnu_Nyomtatas.Height))
        End If
    End Sub


    ''' <summary>
    ''' The quantity-change menu item is enabled only on the itemised tab, for types other than
    ''' Szamla, and only when the setting allowing item changes on finished documents is on.
    ''' </summary>
    Public Sub TetelModositasEngedTilt()
        If (TabControl1.SelectedTab.Name <> tp_TetelesMegjelenites.Name) Then
            MennyiségMódosításaToolStripMenuItem.Enabled = False
        Else
            If cmb_BizonylatTipusok.SelectedValue = pt.Biztip.Szamla Then
                MennyiségMódosításaToolStripMenuItem.Enabled = False

            Else
                If Not pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_TetelModositasaKeszBizonylatonMegengedett", "") Then
                    MennyiségMódosításaToolStripMenuItem.Enabled = False

                Else
                    MennyiségMódosításaToolStripMenuItem.Enabled = True

                End If
            End If
        End If


    End Sub
End Class
