' Prepares the stock form when it is first shown. Stored settings, a module check and the fixed
' warehouse id (nTura_pt_t_raktarak_id) decide which controls are visible or enabled. The
' warehouse and item group combos are filled from SQL, and the quantity filter is restored from
' the registry. An item id can prefill the grid's search box. Layout is compacted only after every
' visibility choice is made, and then lLoaded is set and FillGrid runs.
Imports Devart.Data.PostgreSql
Partial Public Class frm_R_Keszlet
    Inherits System.Windows.Forms.Form

    Private Sub frm_R_Keszlet_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' This is paired with Dolgozom(Me, False) at the end, so the form shows as busy for the
        ' whole setup.
        Dolgozom(Me, True)

        ' The extra option is added before SelectedIndex is set to 0 below, so the list is
        ' complete by then.
        If BVal(EgyBeallitasVisszaolvasasaVezerloAlapjan("set_sql_chk_RaktarFoglalasKeszletenFelul", 0)) Then
            cmb_MinimumKeszlet.Items.Add("Negatív szabad, túlfoglalt mennyiségek")
        End If

        If pt_webaruhaz_illesztes.WebaruhazTipusa() = pt_webaruhaz_illesztes.Webaruhazak.Nincs Then
            cmd_WebSzinkron.Visible = False
        Else
            cmd_WebSzinkron.Visible = True
        End If

        cmb_MinimumKeszlet.SelectedIndex = 0

        'Webáruház modul ellenőrzése:
        If VanIlyenModul(105, False) Then
            grp_Webaruhaz.Visible = True
        Else
            grp_Webaruhaz.Visible = False
        End If

        If BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_lejaratiDatumKezelese", "")) Then
            chk_HIbasLejaratiDatumok.Visible = True
        Else
            chk_HIbasLejaratiDatumok.Visible = False
        End If

        '--------------------------------------------------------------------------------------------------
        'A feltöltések sorrendje miatt ezt itt kell lekérni:
        '--------------------------------------------------------------------------------------------------
        FillUgyfelCombo(UsrCmb_Beszallito, True, "", "")

        ' The default is 1. The string value is matched against the numeric cases 1 to 3. Any
        ' other stored value leaves the radio buttons as designed.
        Dim cSzuresMode As String = RegRead(Name & "_KeszletSzuresMennyisegreMod", 1)
        Select Case cSzuresMode
            Case 1
                rdo_VanKeszleten.Checked = True
            Case 2
                rdo_NullaVagyNullaAlattiVoltKeszleten.Checked = True
            Case 3
                rdo_NullaVagyNullaAlattiNemVoltKeszleten.Checked = True
        End Select

        'Példa formátumra: 0,000
        nMennyisegTizedeseinekSzáma = EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_nud_MennyisegTizedeseinekSzama", "")
        '--------------------------------------------------------------------------------------------------
        'HA nem raktárfelelős a dolgozó akkor nem szerkeszthet karbantartási adatokat:
        '--------------------------------------------------------------------------------------------------
        If nTura_pt_t_raktarak_id = 0 Then
            ' With no fixed warehouse (id 0), the modify button depends on the user's "Módosítás"
            ' right on the stock viewing menu item. With a fixed warehouse, editing, serial
            ' number, reservation and material card actions are all switched off.
            cmd_KeszletModositas.Enabled = VanJoga(frm_Main_ref.KészletMegtekintéseToolStripMenuItem, "Módosítás")
        Else
            cmd_KeszletModositas.Enabled = False
            cmd_GyariSzamokMegtekintése.Enabled = False
            'Raktáros feltételtől függően lehessen szerkeszteni gyarisszámot:
            lnk_gyariszamSzerkeszt.Enabled = False
            'Ha nem raktárfelelős:
            cmd_Foglalasok.Enabled = False
            cmd_AnyagKarton.Enabled = False
        End If

        ' The expiry date setting is kept in a field for use outside this handler.
        lSet_sql_chk_lejaratiDatumKezelese = BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_lejaratiDatumKezelese", ""))

        ' The item name is used only when exactly one row comes back. It goes into the grid's
        ' filter box, and the filter timer is enabled to apply it.
        If nPt_t_tetel_id > 0 Then
            'Ezt saját magukba kell feltölteni hogy ne ütközzön a nyitott SQL1 és SQL2-es adatszettekkel.
            Dim dt_kieg As DataTable = SQL.Sql2DataTable("SELECT [Megnevezés] FROM pt_t_tetel WHERE id=" & nPt_t_tetel_id, False, Nothing)
            If dt_kieg.Rows.Count = 1 Then
                Usr_datagridview1.txt_Szures.Text = Strim(dt_kieg.Rows(0)("Megnevezés"), "", False)
                Usr_datagridview1.tmr_Szures.Enabled = True
            End If
        End If

        'Az alapértelmezett árat mindig be kell jelölni!
        chk_AlapertelmezettAr.CheckState = CheckState.Checked

        'Ha nincs bekapcsolva a set_sql_chk_GepjarmuSzerviz akkor a gép kiválasztó sose legyen látható.
        If CBool(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_GepjarmuSzerviz", "")) Then
            UsrCmb_Rendszam.Visible = True
            GepjarmuKivalasztoFeltoltese(UsrCmb_Rendszam, 0)
        Else
            UsrCmb_Rendszam.Visible = False
        End If

        'GyariSzam kezelés ellenőrzése:
        If CBool(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_GyariSzamHasznalata", "")) Then
            grp_GyariSzam.Visible = True
            ' If the customer price group is hidden, the serial number group takes its left
            ' position.
            If grp_UgyfelreSzabottAr.Visible = False Then
                grp_GyariSzam.Left = grp_UgyfelreSzabottAr.Left
            End If
        Else
            grp_GyariSzam.Visible = False
        End If

        ' The price checker group moves left by the hidden group's width plus a 10 pixel gap. For
        ' example, Left 500 and Width 200 give 290.
        If grp_GyariSzam.Visible = False Then
            grp_Arellenorzo.Left = grp_Arellenorzo.Left - grp_GyariSzam.Width - 10
        End If

        '--------------------------------------------------------------------------------------------------

        SQL.Sql2ComboBox("SELECT [Raktár elnevezése],[id] FROM pt_t_raktarak WHERE [Aktív]=TRUE AND " & W_RaktarakEngedelyei("id") & " " & IIf(nTura_pt_t_raktarak_id = 0, "", "AND [id]=" & nTura_pt_t_raktarak_id & " ") & "ORDER BY [Raktár elnevezése]", cmb_Raktar, "", True, "", "Összes")
        ' The warehouse list holds only active warehouses the user is permitted, plus an "Összes"
        ' entry. A fixed warehouse also limits it to that id, which is then preselected and
        ' locked. The minimum stock filter is hidden and reset to its first entry.
        If nTura_pt_t_raktarak_id > 0 Then
            cmb_Raktar.SelectedValue = nTura_pt_t_raktarak_id
            cmb_Raktar.Enabled = False

            cmb_MinimumKeszlet.Visible = False
            cmb_MinimumKeszlet.SelectedIndex = 0
        End If

        'Tételcsoport feltöltése:
        SQL.Sql2ComboBox("SELECT [Tétel csoport],[id] FROM pt_t_tetel_csoport ORDER BY [Tétel csoport]", cmb_TetelCsoport, Nothing, True, "", "Összes")

        ' This overrides the earlier state, so serial viewing needs both the setting and no fixed
        ' warehouse.
        If CBool(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_GyariSzamHasznalata", "")) Then
            cmd_GyariSzamokMegtekintése.Enabled = (nTura_pt_t_raktarak_id = 0)
        Else
            cmd_GyariSzamokMegtekintése.Enabled = False
        End If


        ' The button is enabled when either the LOT setting or the expiry date setting is on, and
        ' the menu item mirrors it.
        If CBool(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_LOTkezelese", "") Or
           EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_lejaratiDatumKezelese", "")) Then
            cmd_LejaratiDatumokMegtekintese.Enabled = True
        Else
            cmd_LejaratiDatumokMegtekintese.Enabled = False
        End If
        LejáratiLOTMennyiségekTételenkéntToolStripMenuItem.Enabled = cmd_LejaratiDatumokMegtekintese.Enabled


        ' With a single entry there is nothing to choose, so the combo and its label are disabled.
        If cmb_TetelCsoport.Items.Count = 1 Then
            cmb_TetelCsoport.Enabled = False
            lbl_TetelCsoport.Enabled = False
        End If

        lnk_gyariszamSzerkeszt.Top = Label4.Top
        lnk_gyariszamSzerkeszt.Left = cmd_GyariSzamokMegtekintése.Left

        ' Compacting runs after all visibility changes above, so hidden group boxes and buttons
        ' leave no gaps.
        LathatoGroupBoxokBalraZarasa(Panel1)

        AlsoLathatoGombokBalraZarasa(Me, Usr_datagridview1.Left, 8, 300)


        ' lLoaded becomes True only after every control is filled, immediately before the first
        ' FillGrid.
        lLoaded = True
        FillGrid()

        Dolgozom(Me, False)
        ' The wait cursor is cleared separately after the busy state is ended.
        UseWaitCursor = False

    End Sub

End Class
