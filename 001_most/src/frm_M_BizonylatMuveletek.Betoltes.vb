' Prepares the document-operations form when it is first shown. It gates the editing buttons and
' menu items on one permission check and fills the filter combos from database tables and fixed
' lists. It shows optional menus according to module, company and development checks, and it adds
' active document templates to the print menu. Only after all of that does it set lLoaded and call
' the document-type selection handler directly, so the first load runs with every filter already
' in place.
Imports System.Drawing.Printing
Imports vb = Microsoft.VisualBasic
Imports Newtonsoft.Json
Imports System.Net.Http
Imports DocumentFormat.OpenXml
Imports OnlineSzamla_30

Partial Public Class frm_M_BizonylatMuveletek
    Inherits Form


    Private Sub frm_M_BizonylatMuveletek_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The permission for the "MÓDOSÍTÁS" action is read once and stored in lVanJogaModositas,
        ' and every editing control below is enabled from that one flag.
        lVanJogaModositas = VanJoga(frm_Main_ref.BizonylatMűveletekToolStripMenuItem, "MÓDOSÍTÁS")
        cmd_Teljesites.Enabled = lVanJogaModositas
        cmd_Ervenytelenit.Enabled = lVanJogaModositas
        cmd_TetelModositasa.Enabled = lVanJogaModositas
        ÖsszesNeToolStripMenuItem.Enabled = lVanJogaModositas
        KijelöltSzámlákTechnikaiÉrvénytelenítéseToolStripMenuItem.Enabled = lVanJogaModositas
        NullaKulcsosÁFATételekNAV30MegfelelőjénekMegváltoztatásaToolStripMenuItem.Enabled = lVanJogaModositas

        cmb_BizonylatLezartNyitott.SelectedIndex = 0
        cmb_Idoszak.SelectedIndex = 0
        cmb_Belfoldi.SelectedIndex = 0

        ' SLeft compares only the first 8 characters of the company tax number; in development the
        ' item is always shown and its caption gets an extra suffix.
        If SLeft(drPt_t_cegadatok("Adószám"), 8) = "23589320" Or Fejlesztes() Then
            egyedi_FogásazatiSzámlaXMLMentéseHelyiFájlbaToolStripMenuItem.Visible = True
            If Fejlesztes() Then
                egyedi_FogásazatiSzámlaXMLMentéseHelyiFájlbaToolStripMenuItem.Text &= " (EGYEDI, CSAK FOGÁSZATIS ÜGFYELEK)"
            End If
        End If

        Dim sEgyediMezoPrefix As String = EgyediMezoPrefixe("pt_m_bizonylat_fej")
        ' The custom-field names get the table's prefix inside the SQL, and a leading "Ne legyen
        ' szűrés" entry is added; if the table has no rows, that entry is the only item, so
        ' Items.Count is 1 and the whole filter group is disabled.
        SQL.Sql2ComboBox("SELECT '" & sEgyediMezoPrefix & "' || [Mező neve], [id] FROM pt_x_egyedimezo WHERE [Tábla neve]='pt_m_bizonylat_fej' ORDER BY [Mező neve]", cmb_EgyediAdatmezoNeve, Nothing, True, "", "Ne legyen szűrés")
        If cmb_EgyediAdatmezoNeve.Items.Count = 1 Then
            grp_EgyediMezoSzures.Enabled = False
        End If

        If CegPritefen() Or Fejlesztes() Then
            lnk_KeszletFoglalas.Visible = True
            lnk_PRITEFEN_Gyorsbeallitas.Visible = True
        Else
            lnk_KeszletFoglalas.Visible = False
            lnk_PRITEFEN_Gyorsbeallitas.Visible = False
        End If

        EDIMűveletekToolStripMenuItem.Visible = VanIlyenModul(100, False)

        ' These first index settings are repeated further down, after both combos are cleared and
        ' refilled with translated items.
        cmb_KifizetesAllapota.SelectedIndex = 0
        cmb_Atvett.SelectedIndex = 0
        If VanIlyenModul(70, False) Then
            SzámlaElektronikusAláírásaFEJLESZTÉSBENToolStripMenuItem.Visible = True
        End If

        If Not CegObnoVik() Then
            TételesListaExportálásaObnoVikToolStripMenuItem.Visible = False
        End If

        SQL.Sql2ComboBox("SELECT [Előleg vagy végszámla],[id] FROM pt_x_eloleg_vagy_vegszamla ORDER BY [id]", cmb_ElolegVagyVegszamla, Nothing, True, "", "Összes")
        cmb_ElolegVagyVegszamla.SelectedValue = 0
        UsrChkLst_tetelcsoportok.Ini("Tétel csoport", "", "SELECT  [Tétel csoport],[id] FROM pt_t_tetel_csoport ORDER BY [Tétel csoport]", True)

        BizonylatTipusokFelolvasasaCmbbe(cmb_BizonylatTipusok, False, "Összes")
        '30.7 előtt nem tudta, hogy a 0 az a (Minos vissza kell kérdeni) value-ja volt. A kérdést viszont nem kéri le ezért a 0-t használjuk "visszakérdeni" értéknek"
        If nBizonylatMűveletek_MegjelenitendoBiztipId > 0 Then
            cmb_BizonylatTipusok.SelectedValue = nBizonylatMűveletek_MegjelenitendoBiztipId
        Else
            EgyBeallitasVisszaolvasasaVezerloAlapjan(cmb_BizonylatTipusok, 0)
        End If
        nBizonylatMűveletek_MegjelenitendoBiztipId = 0

        ' The number of quantity decimal places comes from a stored setting rather than from a
        ' control on this form.
        nMennyisegTizedeseinekSzáma = EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_nud_MennyisegTizedeseinekSzama", "")
        cmb_Teteles_ArukSzolgaltatasok.SelectedIndex = 0
        BizonylatVTSZSZJSzerintiSúlykimutatásaToolStripMenuItem.Enabled = VanIlyenModul(40, False)
        FoglalRendelToolStripMenuItem.Enabled = VanIlyenModul(40, False)

        SQL.Sql2ComboBox("SELECT DISTINCT [Pénznem],0 FROM pt_t_penznemekesbankszamlak ORDER BY 1", cmb_Penznem, Nothing, True, "Pénznem", "Összes")
        ' If the currency combo ends up with nothing selected, the first entry is forced so the
        ' filter always has a value.
        If cmb_Penznem.SelectedIndex = -1 Then cmb_Penznem.SelectedIndex = 0
        FizetesiMod2Cmb(cmb_FizetesiMod, False, True)
        SQL.Sql2ComboBox("SELECT [ÁFA neve],[id] FROM pt_t_afakulcs ORDER BY [ÁFA neve]", cmb_AFA, Nothing, True, "", "Összes")


        FillUgyfelCombo(cmb_Ugyfel, True, "", "")

        EgyBeallitasVisszaolvasasaVezerloAlapjan(chk_ErvenytelenitetteketIsMutassa, 0)
        cmb_KifizetesAllapota.Items.Clear()
        cmb_KifizetesAllapota.Items.Add(" " & x("Összes"))
        cmb_KifizetesAllapota.Items.Add(x("Kifizetetlen"))
        cmb_KifizetesAllapota.Items.Add(x("Kifizetett"))
        cmb_KifizetesAllapota.SelectedIndex = 0
        With cmb_Teteles_ArukSzolgaltatasok.Items
            .Clear()
            .Add(x("Áruk és szolgáltatások"))
            .Add(x("Csak áruk"))
            .Add(x("Csak szolgáltatások"))
        End With
        cmb_Teteles_ArukSzolgaltatasok.SelectedIndex = 0
        With cmb_Atvett.Items
            .Clear()
            .Add(" " & x("Összes"))
            .Add(x("Átadott"))
            .Add(x("Nyitott"))
        End With
        cmb_Atvett.SelectedIndex = 0

        ' Only active templates whose BizonylatAlapja id is 3 are listed; the separator is added
        ' only when at least one exists.
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT [Dokumentum sablon elnevezése] FROM pt_t_dokumentum_sablon WHERE [BizonylatAlapja id]=3 AND [Aktív]=TRUE ORDER BY [Dokumentum sablon elnevezése]", False, Nothing)
        If dt.Rows.Count > 0 Then
            Dim seprator As New ToolStripSeparator
            cmnu_Nyomtatas.Items.Add(seprator)
            For i2 As Integer = 0 To dt.Rows.Count - 1
                cmnu_Nyomtatas.Items.Add(Strim(dt.Rows(i2).Item("Dokumentum sablon elnevezése"), "", False))
                ' The "DOKU" tag marks these entries as template items, as distinct from the fixed
                ' print options already in the menu.
                cmnu_Nyomtatas.Items(cmnu_Nyomtatas.Items.Count - 1).Tag = "DOKU"
                cmnu_Nyomtatas.Items(cmnu_Nyomtatas.Items.Count - 1).Image = frm_Main.DokumentumKitöltőSablonokToolStripMenuItem.Image
            Next
        Else
        End If
        dt.Dispose()

        ' lLoaded is set only after every combo has been filled, immediately before the
        ' type-selection handler is called by hand.
        lLoaded = True
        cmb_BizonylatTipusok_SelectedIndexChanged(cmb_BizonylatTipusok, EventArgs.Empty)
        ' When the saved NETA setting is off, both the separator and the NETA summary item are
        ' hidden together.
        If Not EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_NETA_bekapcsolva", "") Then
            NETA_elvalaszto.Visible = False
            NETAÖsszesítésBizonylatraToolStripMenuItem.Visible = False
        End If

        Dolgozom(Me, False)
    End Sub
End Class
