' Prepares the document-entry form when it is first shown. It reads the chosen document series row
' and company settings, fills combos from database tables, and shows or hides controls by document
' type and by installed modules. When nPt_m_bizonylat_fej_id is above zero, it loads that header
' and its delivery address into the controls, then calls FejlecLetrehozasaVagyModositasa;
' otherwise it may preselect a customer. The series row in dtPt_t_bizonylat_tombok and the type
' row in dtPt_x_bizonylattipus are kept in the class and read by the later steps. lLoaded is set
' only after the combos are filled, just before the customer change handler is run by hand, and
' setup can stop early on a stale temporary record or on missing NAV unit codes.
Partial Public Class frm_M_UjBizonylatRogzitese
    Inherits Form

    ''' <summary>
    ''' The order of steps matters here: every type-specific branch and query below reads
    ''' dtPt_t_bizonylat_tombok, so that table is loaded before them, and the header fields are
    ''' loaded before lLoaded and the customer handler run.
    ''' </summary>
    Private Sub frm_M_UjBizonylatRogzitese_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' Becomes True only in the branch that loads an existing header, and decides whether
        ' FejlecLetrehozasaVagyModositasa runs near the end.
        Dim lVanFejlecKitoltunkAdIntezkedesUtan As Boolean = False

        ' Resets the printed flag and the default VAT id on each showing, so no value carries over
        ' from an earlier use of this form instance.
        lBizonylatKinyomtatva = False
        nAlapertelmezettAfaEzenBizonylaton_Id = -1

        ' Moves the selector panel to the same vertical position and height as the add button.
        pnl_Gombelvalaszto.Top = cmd_Felvitel.Top
        pnl_Gombelvalaszto.Height = cmd_Felvitel.Height
        ' In modify mode the cancel and print buttons get other captions; their handlers are not
        ' changed here.
        If lModositasMod Then
            cmd_Megsem.Text = "Bezár"
            cmd_BizonylatNyomtatása.Text = "Nyomtat"
        End If
        cmb_Kapcsolattarto.SelectedIndex = 0

        ' Initialises the custom-field control for the header table with id 0.
        Usr_EgyediMezok1.Ini("pt_m_bizonylat_fej", "id", 0)

        ' Fills the orderer combo with the filter [id]=-1 instead of the full customer list.
        FillUgyfelCombo(UsrCmb_Megrendelo, False, "[id]=-1 ", "Megrendelő")

        ' nPt_t_bizonylat_tombok_id must name an existing series, because every later Rows(0)
        ' access on this table expects exactly one row.
        dtPt_t_bizonylat_tombok = SQL.Sql2DataTable("SELECT * FROM pt_t_bizonylat_tombok WHERE id=" & nPt_t_bizonylat_tombok_id & " LIMIT 1", False, Nothing)
        ' The HUF rate field is shown only for a NAV online invoicing subject, and it is
        ' initialised from the series currency to HUF at the performance date.
        If SzamlakibocstoNavOnlineSzamlaAlanya() Then
            Usr_ArfolyamBeviteliMezo_HUF.Visible = True
            Usr_ArfolyamBeviteliMezo_HUF.Ini(dtPt_t_bizonylat_tombok.Rows(0)("Pénznem"), dtp_TeljesitesDatuma.Value, "HUF")
        Else
            Usr_ArfolyamBeviteliMezo_HUF.Visible = False
        End If
        ' With HUF bookkeeping the bookkeeping-rate field is disabled and hidden; otherwise it is
        ' initialised from the series currency at the performance date.
        If drPt_t_cegadatok("Könyvvezetés pénznem") = "HUF" Then
            Usr_ArfolyamBeviteliMezo_KV.Enabled = False
            Usr_ArfolyamBeviteliMezo_KV.Visible = False
        Else
            Usr_ArfolyamBeviteliMezo_KV.Ini(dtPt_t_bizonylat_tombok.Rows(0)("Pénznem"), dtp_TeljesitesDatuma.Value, "")
        End If

        If dtPt_t_bizonylat_tombok.Rows(0)("pt_x_bizonylattipus_id") = Biztip.Szamla Then
            'Csak számla esetén kerül ellenőrzésre
            cmb_Ugyfel.lNavEllenorzesSzukseges = True
        Else
            cmb_Ugyfel.lNavEllenorzesSzukseges = False
        End If

        ' NAV clause settings are restored from the registry through RegRead_AB, with 0 or an
        ' empty string as the default when nothing is stored.
        chk_NAV_ZaradekAtnezve.CheckState = RegRead_AB(chk_NAV_ZaradekAtnezve.Name, 0, False, 0)
        ' Index 0 is set first, so the combo has a valid selection before the stored index,
        ' converted with Sval, is applied.
        cmb_NAV_kulonb_szer_szab.SelectedIndex = 0
        cmb_NAV_kulonb_szer_szab.SelectedIndex = Sval(RegRead_AB(cmb_NAV_kulonb_szer_szab.Name, 0, False, 0))
        txt_NAV_bekezdes_pontja.Text = RegRead_AB(txt_NAV_bekezdes_pontja.Name, "", False, 0)
        txt_NAV_bekezdes_alpontja.Text = RegRead_AB(txt_NAV_bekezdes_alpontja.Name, "", False, 0)

        ' The refund-claim invoice date starts at today's midnight but unchecked, so no date
        ' counts until the user ticks it.
        dtp_NAV_vissz_igeny_szla_kelte.Value = New Date(Now.Year, Now.Month, Now.Day)
        dtp_NAV_vissz_igeny_szla_kelte.Checked = False

        KovetkezoSorszamKiirasa()

        ' The issue date starts at now; a later step limits it, and for invoices it may be locked.
        dtp_Kelt.Value = Now

        ' Assigning 0 to Enabled converts to False, so the barcode menu item is off when barcode
        ' use is not configured.
        If Vonalkodhasznalata() = False Then VonalkóddalToolStripMenuItem.Enabled = 0
        txt_KovetkezoSorszam.BackColor = Me.BackColor


        ' Each setting is read by its control name through
        ' EgyBeallitasVisszaolvasasaVezerloNeveAlapjan; this one holds the number of quantity
        ' decimals.
        nMennyisegTizedeseinekSzáma = EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_nud_MennyisegTizedeseinekSzama", "")

        lSet_sql_chk_IFA_bekapcsolva = EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_IFA_bekapcsolva", "")

        If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_GyariSzamHasznalata", "") = True Then
            cmd_GyariSzamokMegadasa.Enabled = True
        Else
            cmd_GyariSzamokMegadasa.Enabled = False
        End If

        If EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_AdattorloKodFunkcioBekapcsolasa", "") = True Then
            cmd_AdattorloKodok.Enabled = True
        Else
            cmd_AdattorloKodok.Enabled = False
        End If

        Try
            ' Allows an issue date at most one month after now; on 15 March the latest choice is
            ' 15 April. Any exception from the assignment is ignored, and the previous limit
            ' stays.
            dtp_Kelt.MaxDate = DateAdd(DateInterval.Month, 1, Now)
        Catch ex As Exception

        End Try

        ' Module 70 governs the send-attachments-in-e-invoice checkbox; when present, its saved
        ' state is restored, otherwise it is forced unchecked and disabled.
        If VanIlyenModul(70, False) Then
            chk_CsatoltDokumentumokKuldeseEszamlaba.Enabled = True
            chk_CsatoltDokumentumokKuldeseEszamlaba.CheckState = Sval(EgyBeallitasVisszaolvasasaVezerloAlapjan(chk_CsatoltDokumentumokKuldeseEszamlaba, 0))
        Else
            chk_CsatoltDokumentumokKuldeseEszamlaba.Enabled = False
            chk_CsatoltDokumentumokKuldeseEszamlaba.CheckState = CheckState.Unchecked
        End If

        ' Module 50 governs the filing-to-document-manager checkbox in the same way.
        If VanIlyenModul(50, False) Then
            chk_DokumentumokIktatsaDokumentumkezelobe.Enabled = True
            chk_DokumentumokIktatsaDokumentumkezelobe.CheckState = Sval(EgyBeallitasVisszaolvasasaVezerloAlapjan(chk_DokumentumokIktatsaDokumentumkezelobe, 0))
        Else
            chk_DokumentumokIktatsaDokumentumkezelobe.Enabled = False
            chk_DokumentumokIktatsaDokumentumkezelobe.CheckState = CheckState.Unchecked
        End If

        ' The attachment group stays enabled while either module exists, and is disabled only when
        ' both are missing.
        If VanIlyenModul(70, False) Or VanIlyenModul(50, False) Then
            grp_CsatoltDokumentumok.Enabled = True
        Else
            grp_CsatoltDokumentumok.Enabled = False
        End If

        If VanIlyenModul(40, False) Then '-- ha van raktár modul
            FoglalásbólToolStripMenuItem.Enabled = 1

            grp_Rakodas.Enabled = True

            ' Drivers, active vehicle plates and responsible users fill the loading combos;
            ' SelectedIndex -1 leaves each one with no preselection.
            SQL.Sql2ComboBox("SELECT [Név],[id] FROM pt_t_felhasznalo WHERE [Gépkocsivezető]=TRUE ORDER BY [Név]", cmb_RakodasGepkocsivezeto, Nothing, False, "", "Összes")
            cmb_RakodasGepkocsivezeto.SelectedIndex = -1

            SQL.Sql2ComboBox("SELECT [Rendszám],[id] FROM pt_t_szallitoeszkoz WHERE [Aktív]=TRUE ORDER BY [Rendszám]", cmb_RakodasRendszam, Nothing, False, "", "Összes")
            cmb_RakodasRendszam.SelectedIndex = -1

            SQL.Sql2ComboBox("SELECT [Név],[id] FROM pt_t_felhasznalo WHERE [Szállítás esetében illetékes]=TRUE ORDER BY [Név]", cmb_RakodasIlletekes, Nothing, False, "", "Összes")
            cmb_RakodasIlletekes.SelectedIndex = -1

        Else
            FoglalásbólToolStripMenuItem.Enabled = 0
            grp_Rakodas.Enabled = False
        End If

        FillUgyfelCmb("")

        ' Validity is now plus a day count from the registry; with 30 stored the quote is valid
        ' for 30 days, and with nothing stored it is valid until now.
        dtp_Ervenyes.Value = Now.AddDays(RegRead_AB("Ajánlat érvényessége napokban", 0, False, 0))

        SQL.Sql2ComboBox("SELECT [Fizetési mód],[id] FROM pt_t_fizetesimod WHERE [Aktív]=TRUE ORDER BY 1", cmb_FizetesiMod, "", False, "", "Összes")
        Dim FizetesiMod As DataTable = SQL.Sql2DataTable("SELECT [id] FROM pt_t_fizetesimod WHERE [Alapértelmezett]=TRUE LIMIT 1", False, Nothing)
        ' The default payment method is applied only to a new document (header id 0), and only
        ' when exactly one default row exists.
        If FizetesiMod.Rows.Count = 1 And nPt_m_bizonylat_fej_id = 0 Then cmb_FizetesiMod.SelectedValue = FizetesiMod.Rows(0)("id")
        FizetesiMod.Dispose()

        dtp_TeljesitesDatuma.Value = Snow(False, False)

        ' Looks for headers of this document type from the last month whose serial starts with tmp
        ' but whose tmp flag is false. Finding any shows a database error, and the whole remaining
        ' setup in the Else branch is skipped.
        Dim dtSajatSor As DataTable = SQL.Sql2DataTable("select [id] from pt_m_bizonylat_fej where [Kelt] >'" & SQL.SqlDatum(Now.AddMonths(-1), False, False) & "' and [Bizonylat sorszám] like 'tmp%' and [pt_x_bizonylattipus_id]=" & dtPt_t_bizonylat_tombok.Rows(0)("pt_x_bizonylattipus_id") & " " &
                                            "and [tmp]=false", False, Nothing)
        If dtSajatSor.Rows.Count > 0 Then
            HibaUz("Adatbázis hiba. Az adatbázis lezárt de rögzítés alatti (tmp) státuszban lévő számlát tartalmaz.", Nothing, True, True, False, "")
        Else
            dtSajatSor.Dispose()

            dtPt_x_bizonylattipus = SQL.Sql2DataTable("SELECT * FROM pt_x_bizonylattipus WHERE [id]=" & dtPt_t_bizonylat_tombok.Rows(0)("pt_x_bizonylattipus_id") & " " &
                                                      "LIMIT 1", False, Nothing)
            ' The NAV clause controls start disabled; only the invoice branch below can enable
            ' them again.
            tc_NavZaradekReszletek.Enabled = False
            chk_NAV_ZaradekAtnezve.Enabled = False
            lnk_NAV_ZaradekAtnezve.Enabled = False

            'javítás alatt a kikapcs-al
            lbl_CsakSzamlaEsetenKellKitolteni.Visible = True
            lbl_CsakSzamlaEsetenKellKitolteni.Dock = DockStyle.Fill

            ' The secondary language combo gets an extra Nincs entry, unlike the primary one.
            Nyelv2Combo(cmb_NyelvElsodleges, False, "HUN")
            Nyelv2Combo(cmb_NyelvMasodlagos, True, "Nincs")

            ' The purchase-from-items menu item is enabled again only for outgoing orders.
            BeszerzésreFeladottTételekbőlToolStripMenuItem.Enabled = False

            ' Each document type hides or moves the date, validity and payment fields; types not
            ' listed keep the defaults set above.
            Select Case dtPt_x_bizonylattipus.Rows(0)("id")
                Case Biztip.Dijbekero
                    lbl_Ervenyes.Visible = False : dtp_Ervenyes.Visible = False
                ' A delivery note has no payment deadline, payment method or validity, so those
                ' controls are hidden.
                Case Biztip.Szallito
                    dtp_FizetesiHatarido.Visible = 0
                    lbl_Fizetesihatarido.Visible = 0
                    nud_FizetesiHatarido.Visible = 0
                    chk_FizetesiHataridoTeljesitesDatumatol.Visible = 0
                    cmb_FizetesiMod.Visible = 0
                    lbl_FizetesiMod.Visible = 0
                    lbl_Ervenyes.Visible = False : dtp_Ervenyes.Visible = False
                Case Biztip.Szamla
                    'ide tesztelés miatt berakattam --- S
                    If Now >= d2020Jul1 And BVal(dtPt_t_bizonylat_tombok.Rows(0)("Bizonylatnyilvántartó üzemmód")) = False Then
                        dtp_Kelt.Enabled = False
                        lbl_Kelt.Enabled = False
                        dtp_Kelt.Value = Now
                    End If
                    'ide tesztelés miatt berakattam --- E
                    lbl_CsakSzamlaEsetenKellKitolteni.Visible = False
                    lbl_CsakSzamlaEsetenKellKitolteni.Dock = DockStyle.None

                    ' The clause controls are enabled only when MagyarAdoszam accepts the
                    ' company's own tax number.
                    If MagyarAdoszam(drPt_t_cegadatok("Adószám")) Then
                        tc_NavZaradekReszletek.Enabled = True
                        chk_NAV_ZaradekAtnezve.Enabled = True
                        lnk_NAV_ZaradekAtnezve.Enabled = True
                    End If

                    lbl_Ervenyes.Visible = False : dtp_Ervenyes.Visible = False

                    'számla esetén Előleg vagy végszámla
                    lbl_ElolegVagyVegszamla.Visible = True
                    cmb_ElolegVagyVegszamla.Visible = True
                    ' The advance/final-invoice combo is filled ordered by id, and value 0 is then
                    ' selected.
                    SQL.Sql2ComboBox("SELECT [Előleg vagy végszámla],[id] FROM pt_x_eloleg_vagy_vegszamla ORDER BY [id]", cmb_ElolegVagyVegszamla, Nothing, False, "", "Összes")
                    cmb_ElolegVagyVegszamla.SelectedValue = 0


                Case Biztip.Arajanlat
                    ' For quotes, the validity picker and its label take the currency combo's left
                    ' position, and the performance and payment fields are hidden.
                    dtp_Ervenyes.Left = cmb_Penznem.Left : lbl_Ervenyes.Left = dtp_Ervenyes.Left
                    dtp_TeljesitesDatuma.Visible = False
                    lbl_TeljesitesDatuma.Visible = False
                    cmb_FizetesiMod.Visible = 0
                    lbl_FizetesiMod.Visible = 0
                    dtp_FizetesiHatarido.Visible = 0
                    lbl_Fizetesihatarido.Visible = 0
                    nud_FizetesiHatarido.Visible = 0
                    chk_FizetesiHataridoTeljesitesDatumatol.Visible = 0

                Case Biztip.BejovoRendeles
                    ' For incoming orders the deadline takes the currency combo's left position,
                    ' and the primary language text is set to HUN.
                    dtp_Hatarido.Left = cmb_Penznem.Left : lbl_Hatarido.Left = dtp_Hatarido.Left
                    dtp_Hatarido.Visible = True
                    lbl_Hatarido.Visible = True
                    dtp_Ervenyes.Visible = False
                    lbl_Ervenyes.Visible = False
                    cmb_NyelvElsodleges.Text = "HUN"
                Case Biztip.KimenoRendeles

                    ' For outgoing orders the deadline starts at today's midnight with an unticked
                    ' checkbox, so it stays optional until the user ticks it.
                    dtp_Hatarido.Value = New DateTime(Now.Year, Now.Month, Now.Day)
                    dtp_Hatarido.ShowCheckBox = True
                    dtp_Hatarido.Checked = False

                    dtp_Hatarido.Width = 120

                    dtp_Hatarido.Left = cmb_Penznem.Left : lbl_Hatarido.Left = dtp_Hatarido.Left
                    dtp_Hatarido.Visible = True
                    lbl_Hatarido.Visible = True
                    dtp_Ervenyes.Visible = False
                    lbl_Ervenyes.Visible = False
                    cmb_NyelvElsodleges.Text = "HUN"
                    cmb_NyelvElsodleges.Enabled = True
                    cmb_NyelvMasodlagos.Enabled = True
                    lbl_TeljesitesDatuma.Visible = False
                    dtp_TeljesitesDatuma.Visible = False
                    cmb_FizetesiMod.Visible = False
                    lbl_FizetesiMod.Visible = False
                    dtp_FizetesiHatarido.Visible = False
                    lbl_Fizetesihatarido.Visible = False
                    nud_FizetesiHatarido.Visible = False
                    chk_FizetesiHataridoTeljesitesDatumatol.Visible = False
                    BeszerzésreFeladottTételekbőlToolStripMenuItem.Enabled = True
            End Select

            ' The packaging panel follows the series flag, and the EUR rate field below may take
            ' its place when it is hidden.
            pnl_Csomagolas.Visible = dtPt_t_bizonylat_tombok.Rows(0)("Csomagolási jellemzők megadása szükséges")
            ' The validity-in-days link follows the validity picker's position and visibility, so
            ' it disappears for every type that hides validity.
            lnk_ErvenyesNapokbanAjanlat.Left = dtp_Ervenyes.Left
            lnk_ErvenyesNapokbanAjanlat.Visible = dtp_Ervenyes.Visible

            ' The series name is appended to the caption; TabPage1 copies this caption later.
            Text &= " - " & dtPt_t_bizonylat_tombok.Rows(0)("Tömb elnevezése")

            ' Lists the active accounts in the series currency as currency, space and account
            ' number, with the currency escaped by SqlT. The edit branch later matches this same
            ' text format with CmbSelect.
            SQL.Sql2ComboBox("SELECT [Pénznem]||CHR(32)||[Bankszámlaszám], ID FROM pt_t_penznemekesbankszamlak WHERE [Aktív]=TRUE AND [Pénznem]='" & SqlT(dtPt_t_bizonylat_tombok.Rows(0)("Pénznem"), -1, -1) & "' ORDER BY [Pénznem],[Bankszámlaszám]", cmb_Penznem, "", False, "", "Összes")

            ' The EUR rate of a HUF invoice is shown only when CegCalvaVo holds and the series is
            ' in HUF. It takes the packaging panel's place when that panel is hidden. Otherwise no
            ' rate is set, so none is stored or printed.
            Usr_ArfolyamForintosSzamlaEurArfolyama.KonyvvezetesiArfolyamOda = 0
            If CegCalvaVo() Then
                If dtPt_t_bizonylat_tombok.Rows(0)("Pénznem") = "HUF" Then
                    Usr_ArfolyamForintosSzamlaEurArfolyama.Visible = True
                    Usr_ArfolyamForintosSzamlaEurArfolyama.Ini("EUR", dtp_TeljesitesDatuma.Value, "")
                    If pnl_Csomagolas.Visible = False Then
                        Usr_ArfolyamForintosSzamlaEurArfolyama.Left = pnl_Csomagolas.Left
                    End If
                Else
                    Usr_ArfolyamForintosSzamlaEurArfolyama.Visible = False
                End If
            Else
                Usr_ArfolyamForintosSzamlaEurArfolyama.Visible = False
            End If

            Dim dtPenznemLekeres As DataTable = SQL.Sql2DataTable("SELECT [id] FROM pt_t_penznemekesbankszamlak WHERE [Aktív]=TRUE AND [Alapértelmezett]=TRUE AND [Pénznem]='" & SqlT(dtPt_t_bizonylat_tombok.Rows(0)("Pénznem"), -1, -1) & "' LIMIT 1", False, Nothing)
            If dtPenznemLekeres.Rows.Count = 1 Then cmb_Penznem.SelectedValue = CInt(Sval(dtPenznemLekeres.Rows(0)("id"))) ' Mono: a SelectedValue csak az oszlop típusával (Integer) egyező értéket talál meg.
            dtPenznemLekeres.Dispose()

            ' The currency handler is called directly, so its dependent settings run even when the
            ' default selection did not change the index.
            cmb_Penznem_SelectedIndexChanged(Me, System.EventArgs.Empty)

            ' Language defaults are stored per series: with eid 5 the primary key is
            ' lnk_AlapertelmezettNyelv_1_5, defaulting to index 2; the secondary defaults to index
            ' 0. A disabled combo keeps its value.
            If cmb_NyelvElsodleges.Enabled Then cmb_NyelvElsodleges.SelectedIndex = RegRead_AB(lnk_AlapertelmezettNyelv.Name & "_1_" & dtPt_t_bizonylat_tombok.Rows(0)("eid"), 2, False, 0)
            If cmb_NyelvMasodlagos.Enabled Then cmb_NyelvMasodlagos.SelectedIndex = RegRead_AB(lnk_AlapertelmezettNyelv.Name & "_2_" & dtPt_t_bizonylat_tombok.Rows(0)("eid"), 0, False, 0)

            ' Loads the closing-text templates that belong to this document type.
            usr_RichTextBox1.SablonokFelolvasasa("pt_t_bizonylatzaroszovegek", dtPt_x_bizonylattipus.Rows(0)("id"))

            TabPage1.Text = Text

            Dim nSFej_Id As Integer = -1

            SQL.Sql2ComboBox("SELECT DISTINCT [Ország] FROM pt_t_telepules ORDER BY [Ország]", cmb_SzallOrszag, Nothing, False, "", "Összes")


            ' A positive header id means an existing document; its stored values overwrite the
            ' defaults set above.
            If nPt_m_bizonylat_fej_id > 0 Then
                Dim dtOpenLezart As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_fej WHERE [id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1", False, Nothing)


                ' A customer is selected only when the stored customer id is not null.
                If dtOpenLezart.Rows(0)("pt_t_ugyfel_id") IsNot DBNull.Value Then CmbSelectByValue(cmb_Ugyfel.cmb_Kivalaszt, dtOpenLezart.Rows(0)("pt_t_ugyfel_id"))
                If Usr_ArfolyamBeviteliMezo_HUF.Visible AndAlso dtOpenLezart.Rows(0)("Árfolyam HUF") > 0 Then Usr_ArfolyamBeviteliMezo_HUF.KonyvvezetesiArfolyamOda = dtOpenLezart.Rows(0)("Árfolyam HUF")

                ' Contacts are loaded, and the stored one selected, only when a customer with a
                ' positive id ended up selected.
                If cmb_Ugyfel.SelectedValue > 0 Then
                    SQL.Sql2ComboBox("SELECT [Kapcsolattartó neve],[id] FROM pt_t_ugyfel_kapcsolattarto WHERE [pt_t_ugyfel_id]=" & cmb_Ugyfel.SelectedValue & " ORDER BY [Kapcsolattartó neve]", cmb_Kapcsolattarto, Nothing, True, "", "Mindegy")
                    CmbSelectByValue(cmb_Kapcsolattarto, dtOpenLezart.Rows(0)("pt_t_ugyfel_kapcsolattarto_id"))
                End If

                Usr_ArfolyamForintosSzamlaEurArfolyama.KonyvvezetesiArfolyamOda = dtOpenLezart.Rows(0)("Forintos számla EUR árfolyama")

                ' A null performance date falls back to now.
                If dtOpenLezart.Rows(0)("Teljesítés dátuma") Is DBNull.Value Then
                    dtp_TeljesitesDatuma.Value = Now
                Else
                    dtp_TeljesitesDatuma.Value = dtOpenLezart.Rows(0)("Teljesítés dátuma")
                End If

                ' With a single account entry that entry is used; otherwise the stored currency
                ' and account are joined with a space to match the combo text built earlier.
                If cmb_Penznem.Items.Count = 1 Then
                    cmb_Penznem.SelectedIndex = 0
                Else
                    CmbSelect(cmb_Penznem, Strim(dtOpenLezart.Rows(0)("Pénznem"), "", False) & " " & Strim(dtOpenLezart.Rows(0)("Bankszámlaszám"), "", False), False, False)
                End If

                Usr_ArfolyamBeviteliMezo_KV.KonyvvezetesiArfolyamOda = Sval(dtOpenLezart.Rows(0)("Árfolyam"))
                Usr_ArfolyamBeviteliMezo_HUF.KonyvvezetesiArfolyamOda = Sval(dtOpenLezart.Rows(0)("Árfolyam HUF"))


                CmbSelect(cmb_FizetesiMod, dtOpenLezart.Rows(0)("Fizetési mód"), False, False)

                ' FindStringExact returns -1 for a stored language that is not in the list, which
                ' leaves the combo without a selection; the secondary combo falls back to index 0
                ' a few lines below.
                cmb_NyelvElsodleges.SelectedIndex = cmb_NyelvElsodleges.FindStringExact(CStr(dtOpenLezart.Rows(0)("Nyelv1")))
                'Ha van olyan nyelv, hogy üres, akkor ez kell:
                cmb_NyelvMasodlagos.SelectedIndex = cmb_NyelvMasodlagos.FindStringExact(CStr(dtOpenLezart.Rows(0)("Nyelv2")))

                ' Closing text and subject are stored as SQL text and converted with Sql2Rtf; a
                ' subject that fails to convert is ignored, so loading continues.
                If dtOpenLezart.Rows(0)("Bizonylatzáró szöveg") Is DBNull.Value = False Then usr_RichTextBox1.RichTextBox1.Rtf = Sql2Rtf(dtOpenLezart.Rows(0)("Bizonylatzáró szöveg"))

                If Strim(dtOpenLezart.Rows(0)("Bizonylat tárgya"), "", False) <> "" Then
                    Try
                        Usr_BizonylatTargya.RichTextBox1.Rtf = Sql2Rtf(dtOpenLezart.Rows(0)("Bizonylat tárgya"))
                    Catch ex1 As Exception

                    End Try
                End If

                If Strim(dtOpenLezart.Rows(0)("Bizonylat megjegyzés"), "", False) <> "" Then txt_BizonylatMegjegyzes.Text = Strim(dtOpenLezart.Rows(0)("Bizonylat megjegyzés"), "", False)

                If cmb_NyelvMasodlagos.SelectedIndex = -1 Then cmb_NyelvMasodlagos.SelectedIndex = 0

                If dtOpenLezart.Rows(0)("Fizetési határidő") Is DBNull.Value = False Then dtp_FizetesiHatarido.Value = dtOpenLezart.Rows(0)("Fizetési határidő")
                If dtOpenLezart.Rows(0)("Árajánlat érvényes eddig") Is DBNull.Value = False Then dtp_Ervenyes.Value = dtOpenLezart.Rows(0)("Árajánlat érvényes eddig")

                nSFej_Id = dtOpenLezart.Rows(0)("pt_t_fizetesimod_id")

                ' The order date is read only when an order serial is stored; a null date leaves
                ' the picker unticked.
                If Strim(dtOpenLezart.Rows(0)("Vevői rendelés sorszáma"), "", False) <> "" Then
                    txt_VevoirendelesSorszama.Text = Strim(dtOpenLezart.Rows(0)("Vevői rendelés sorszáma"), "", False)
                    If dtOpenLezart.Rows(0)("Vevői rendelés dátuma") Is DBNull.Value Then
                        dtp_VevoiRendelesDatuma.Checked = False
                    Else
                        dtp_VevoiRendelesDatuma.Value = dtOpenLezart.Rows(0)("Vevői rendelés dátuma")
                        dtp_VevoiRendelesDatuma.Checked = True
                    End If
                End If

                ' Stored value 1 selects index 1 and keeps the combo editable, value 2 selects
                ' index 2 and locks it, and any other value leaves the combo as it is.
                If cmb_ElolegVagyVegszamla.Items.Count > 0 Then
                    Select Case dtOpenLezart.Rows(0)("pt_x_eloleg_vagy_vegszamla_id")
                        Case = 1
                            cmb_ElolegVagyVegszamla.Enabled = True
                            cmb_ElolegVagyVegszamla.SelectedIndex = 1
                        Case = 2
                            cmb_ElolegVagyVegszamla.Enabled = False
                            cmb_ElolegVagyVegszamla.SelectedIndex = 2
                    End Select
                End If

                dtOpenLezart.Dispose()

                ' szállítási cím feltöltése
                Dim dtSzallcim As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_fej_szallitasicim WHERE [pt_m_bizonylat_fej_id]=" & Sval(nPt_m_bizonylat_fej_id) & " LIMIT 1", False, Nothing)
                If dtSzallcim.Rows.Count = 1 Then
                    With dtSzallcim.Rows(0)
                        CmbSelect(cmb_SzallOrszag, .Item("Ország"), False, False)
                        CmbSelect(cmb_SzallHelyseg, .Item("Helység"), False, False)
                        cmb_SzallIrszam.Text = Strim(.Item("Irányítószám"), "", False)
                        txt_SzallNev.Text = Strim(.Item("Név"), "", False)
                        txt_SzallEDIkod.Text = Strim(.Item("EDI kód"), "", False)
                        txt_SzallCim.Text = Strim(.Item("Cím"), "", False)
                    End With
                End If
                dtSzallcim.Dispose()

                cmb_RakodasGepkocsivezeto.SelectedValue = dtOpenLezart.Rows(0)("pt_t_felhasznalo_id_Gépkocsivezető")
                cmb_RakodasRendszam.Text = Strim(dtOpenLezart.Rows(0)("Rakodás rendszám"), "", False)
                cmb_RakodasIlletekes.SelectedValue = dtOpenLezart.Rows(0)("pt_t_felhasznalo_id_Szállítás_esetén_illetékes")

                lVanFejlecKitoltunkAdIntezkedesUtan = True

            Else
                'ITT TÖRTÉNIK AZ, HOGY A BIZTOS ÜGYFÉL BEÁLLÍTÁS
                If SLeft(drPt_t_cegadatok("Adószám"), 8) = "11310585" Then
                    Dim dtCegKod As DataTable = SQL.Sql2DataTable("SELECT [id] FROM pt_t_ugyfel WHERE [Adószám] LIKE '" & SLeft(drPt_t_cegadatok("Adószám"), 8) & "%' LIMIT 1", False, Nothing)
                    If dtCegKod.Rows.Count = 1 Then CmbSelectByValue(cmb_Ugyfel.cmb_Kivalaszt, dtCegKod.Rows(0)("id"))
                    dtCegKod.Dispose()
                End If

            End If

            ' The item list is shown here for both new and existing headers.
            TeteleketMutat(True)

            ' An incoming web document is processed only when its buyer billing name has been set.
            If IsNothing(WebesBizonylat.Vevo.SzamlazasiCim.cNev) = False Then WebesBizonylatfeldolgozasa()

            ' Set only after every combo is filled; the customer change handler is then run by
            ' hand once, for the customer selected at this point.
            lLoaded = True

            cmb_Ugyfel_SelectedValueChanged(cmb_Ugyfel, System.EventArgs.Empty)

            ' Only an existing document has its header created or updated here, after the customer
            ' handler has run.
            If lVanFejlecKitoltunkAdIntezkedesUtan Then FejlecLetrehozasaVagyModositasa()

            cmb_Ugyfel.Focus()

            ' The delivery address is read again after the customer handler and written as plain
            ' text, so the stored address is what the controls show. If the query returns Nothing,
            ' the rest of setup is skipped.
            Dim dt As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_m_bizonylat_fej_szallitasicim WHERE [pt_m_bizonylat_fej_id]=" & nPt_m_bizonylat_fej_id & " LIMIT 1", False, Nothing)
            If IsNothing(dt) = False Then
                If dt.Rows.Count = 1 Then
                    cmb_SzallOrszag.Text = Strim(dt.Rows(0)("Ország"), "", False)
                    cmb_SzallHelyseg.Text = Strim(dt.Rows(0)("Helység"), "", False)
                    cmb_SzallIrszam.Text = Strim(dt.Rows(0)("Irányítószám"), "", False)
                    txt_SzallNev.Text = Strim(dt.Rows(0)("Név"), "", False)
                    txt_SzallCim.Text = Strim(dt.Rows(0)("Cím"), "", False)
                    txt_SzallEDIkod.Text = Strim(dt.Rows(0)("EDI kód"), "", False)
                End If
                dt.Dispose()
            Else
                Exit Sub
            End If

            Me.UseWaitCursor = False

            ' In register mode a new document asks for the original serial: an empty answer, which
            ' Cancel also gives, clicks the cancel button; any other answer passes through UA into
            ' the serial box.
            If BVal(dtPt_t_bizonylat_tombok.Rows(0)("Bizonylatnyilvántartó üzemmód")) And lModositasMod = False Then
                tc_NavZaradekReszletek.Enabled = False
                txt_KovetkezoSorszam.Text = ""
                Dim cResult As String = InputBox(x("Bizonylatnyilvántartó üzemmód van beállítva erre a tömbre.") & vbNewLine & vbNewLine & x("Eredeti bizonylat sorszáma") & ":", x("Eredeti bizonylat sorszáma"), "", -1, -1)
                If cResult = "" Then
                    'Kilépés
                    cmd_Megsem.PerformClick()
                Else
                    txt_KovetkezoSorszam.Text = UA(cResult, -1)
                    ToolTip1.SetToolTip(txt_KovetkezoSorszam, x("Kézi bizonylat sorszáma. Duplaklikk a módosításhoz."))
                    BuborekTipp(txt_KovetkezoSorszam, x("Duplaklikk a módosításhoz"), "Infó", ToolTipIcon.Info)
                End If
            End If

            ' A NAV subject cannot start a new document while any unit of measure has NAV unit id
            ' 0; the form closes with DialogResult Cancel.
            If SzamlakibocstoNavOnlineSzamlaAlanya() Then
                Dim dt_ShoperKod As DataTable = SQL.Sql2DataTable("SELECT * FROM pt_t_mennyisegiegyseg WHERE pt_x_nav_mennyisegi_egyseg_id=0 ", False, Nothing)
                If dt_ShoperKod.Rows.Count > 0 Then
                    Dolgozom(Me, False)
                    MsgBox(x("Új bizonylat nem készíthető, mert a Törzsadatok / Mennyiségi egységek menüpont alatt nincs MINDEN mértékegységnek beállítva a 'NAV Mmennyiségi egység' értéke."), vbExclamation, Text)
                    DialogResult = System.Windows.Forms.DialogResult.Cancel
                    Me.Close()
                    Exit Sub
                End If
            End If

            ' As the last step, the text set on the chosen customer is shown with the argument
            ' False.
            cmb_Ugyfel.UgyfelreBellitottSzovegMegjelenitese(False)

        End If

    End Sub

End Class
