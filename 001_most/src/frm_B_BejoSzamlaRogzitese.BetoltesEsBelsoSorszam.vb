' Prepares the incoming-invoice entry form each time it becomes visible: the Load handler only
' copies the form title to the tab, while VisibleChanged starts tmr_Load and its tick does the
' real filling. The tick fills the lookup combos, restores the last used settings through the
' registry-reading helpers, sets default dates, and prefills fields when a positive client id is
' present. It then asks BelsoSzamlaSorszam for the next internal serial number, which also sets
' lBelsoSorszamAutomata. Finally it applies the NAV invoice data stored earlier by
' NavSzamlaAdatokSet, so that call must come before the form is shown.
Partial Public Class frm_B_BejoSzamlaRogzitese
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The stored value is only read in the next timer tick, so it must be set before the form
    ''' becomes visible to take effect.
    ''' </summary>
    Public Sub NavSzamlaAdatokSet(sNavSzamlaAdatok_ As Object)
        sNavSzamlaAdatok = sNavSzamlaAdatok_
    End Sub
    Private Sub frm_B_BejoSzamlaRogzitese_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.TabPage1.Text = Text
    End Sub
    Private Sub frm_B_BejoSzamlaRogzitese_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' This runs on every show, so hiding and re-showing the form repeats the whole loading
        ' sequence.
        If Me.Visible Then tmr_Load.Enabled = True
    End Sub
    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' The timer is switched off first so that one show triggers exactly one load.
        tmr_Load.Enabled = False
        lbl_BruttoKonyvvezetesiPenznem.Text = "Bruttó érték " & drPt_t_cegadatok.Item("Könyvvezetés pénznem") & ":"
        lbl_AfaErtekeKonyvvezetesiPenznem.Text = "ÁFA érték " & drPt_t_cegadatok.Item("Könyvvezetés pénznem") & ":"

        'Setting betöltése ( ha a tábla még üres feltöltődik a táblában passzrályt kínáló értékekkel ):
        Usr_EgyediMezok1.Ini("pt_bejovoszamla_fej", "pt_bejovoszamla_fej_id", 0)

        ' The saved state is read under the key form name + "_" + control name, with 0 (unchecked)
        ' as the default.
        chk_PenztarbizonylatNyomtatasa.CheckState = CInt(RegRead(Me.Name & "_" & chk_PenztarbizonylatNyomtatasa.Name, 0))

        ' THE CSATOLA ( SQUANNEL ) USER CONTROL:
        Usr_FileSzkennelVagyCsatol1.Enabled = True

        SQL.Sql2ComboBox("SELECT [Név],[id] FROM pt_t_felhasznalo WHERE [Aktív]=TRUE ORDER BY [Név]", cmb_CimzettFelhasznalo, Nothing, False, "", "Összes")
        ' With module 50, the register-book list is limited to books the user in the first row of
        ' dtPt_v_t_felhasznalo may file into, and the last choices are restored. Without it, all
        ' books are listed, the first one and the current user are preselected, a fixed subject is
        ' set, and the group is locked.
        If VanIlyenModul(50) Then
            SQL.Sql2ComboBox("SELECT [Iktatókönyv neve],pt_t_doku_iktatokonyv.id FROM  pt_t_doku_iktatokonyv_iktathatnak " &
                         "LEFT JOIN pt_t_doku_iktatokonyv ON pt_t_doku_iktatokonyv.id=pt_t_doku_iktatokonyv_iktathatnak.pt_t_doku_iktatokonyv_id WHERE pt_t_felhasznalo_id=" & dtPt_v_t_felhasznalo.Rows(0).Item("id") & " " &
                         "AND [Aktív]=TRUE", cmb_IktatoKonyv, Nothing, False, "", "Összes")
            grp_IktatasParameterei.Enabled = True
            cmb_IktatoKonyv.SelectedValue = Sval(RegRead_AB(Me.Name & "_" & cmb_IktatoKonyv.Name, 0, False, 0))
            cmb_CimzettFelhasznalo.SelectedValue = Sval(RegRead_AB(Me.Name & "_" & cmb_CimzettFelhasznalo.Name, 0, False, 0))
            cmb_IktatokonyvTargy.Text = Strim(RegRead_AB(Me.Name & "_" & cmb_IktatokonyvTargy.Name, "", False, 0))
        Else
            SQL.Sql2ComboBox("SELECT [Iktatókönyv neve],pt_t_doku_iktatokonyv.id FROM  pt_t_doku_iktatokonyv_iktathatnak " &
                         "LEFT JOIN pt_t_doku_iktatokonyv ON pt_t_doku_iktatokonyv.id=pt_t_doku_iktatokonyv_iktathatnak.pt_t_doku_iktatokonyv_id " &
                         "AND [Aktív]=TRUE", cmb_IktatoKonyv, Nothing, False, "", "Összes")
            cmb_IktatoKonyv.SelectedIndex = 0
            cmb_CimzettFelhasznalo.SelectedValue = drPt_v_t_felhasznalo_akt.Item("id")
            cmb_IktatokonyvTargy.Text = "Bejövő számla nyomtatási képe"
            grp_IktatasParameterei.Enabled = False
        End If

        FillUgyfelCombo(Usrcmb_Ugyfel, False)

        SQL.Sql2ComboBox("SELECT DISTINCT [Pénznem],0 FROM pt_t_penznemekesbankszamlak WHERE [Aktív]=TRUE", cmb_Penznem, Nothing, False, "Pénznem", "Összes")
        ' All three dates default to the current moment.
        dtp_Kelt.Value = Now
        dtp_FizetesiHatarido.Value = Now
        dtp_TeljesitesDatuma.Value = Now

        SQL.Sql2ComboBox("SELECT [Fizetési mód],[id] FROM pt_t_fizetesimod ORDER BY [Fizetési mód]", cmb_FizetesiMod, Nothing, False, "", "Összes")

        SQL.Sql2ComboBox("SELECT DISTINCT [Bizonylat tárgya] FROM pt_bejovoszamla_fej WHERE [Bizonylat tárgya]<>'' ORDER BY [Bizonylat tárgya]", cmb_szamla_targya, Nothing, False, "", "Összes")
        SQL.Sql2ComboBox("SELECT DISTINCT [Költséghely] FROM pt_bejovoszamla_fej WHERE [Költséghely]<>'' ORDER BY [Költséghely]", cmb_Koltseghely, Nothing, False, "", "Összes")

        ' Module 30 enables the pay-from-cash-desk controls.
        If VanIlyenModul(30) Then 'Pénztár modul van. Engedi a kerdessel is.
            chk_PennztarbolKifizesse.Enabled = True
            cmb_Penztar.Enabled = True
        Else
            chk_PennztarbolKifizesse.Enabled = False
            cmb_Penztar.Enabled = False
        End If

        'AFA kulcs combok:
        AfakulcsFill(cmb_AFAkulcs1)
        AfakulcsFill(cmb_AFAkulcs2)
        AfakulcsFill(cmb_AFAkulcs3)
        AfakulcsFill(cmb_AFAkulcs4)

        'AFA napló kód combok:
        AFANaploKodFill(cmb_AFANaploKod1)
        AFANaploKodFill(cmb_AFANaploKod2)
        AFANaploKodFill(cmb_AFANaploKod3)
        AFANaploKodFill(cmb_AFANaploKod4)

        ' Prefilling happens only for a positive client id. VAT is then calculated for the first
        ' row from the gross value just set.
        If _nPt_t_ugyfel_id > 0 Then
            Usrcmb_Ugyfel.cmb_Kivalaszt.SelectedValue = _nPt_t_ugyfel_id
            txt_BejovoSzamlaSorszama.Text = _cEredetiSzamlaSorszama
            nud_Brutto1.Value = _nBruttoErtek
            cmb_szamla_targya.Text = "árubeszerzés"
            CmbSelect(cmb_Penznem, _cEredetiSzamlaPenzneme, True)
            Afaszamolas(cmb_AFAkulcs1, nud_Brutto1, txt_BruttoKonyvvezetesiPenznem1, txt_AFAErtekeKonyvvezetesiPenznem1)
        End If

        'Rögzítendõ számla belsõ sorszáma:
        txt_BejovoSzamlaSorszama_belso.Text = BelsoSzamlaSorszam()

        ' This runs last, so NAV data overrides the defaults set above.
        If Not IsNothing(sNavSzamlaAdatok.cSorszam) Then
            NavSzamlaAdatokAlapjanVezerlokBeallitasa(sNavSzamlaAdatok)
        End If

        'Showdialogban:
        Usrcmb_Ugyfel.Focus()

    End Sub

    Function BelsoSzamlaSorszam() As String
        On Error GoTo hiba
        ' Only the newest record by id matters, so rows are sorted descending.
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT [Bizonylat belső sorszám] FROM pt_bejovoszamla_fej ORDER BY [id] DESC")
        ' An empty table or a null value starts the numbering at "1".
        If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0).Item(0)) Then
            lBelsoSorszamAutomata = True
            Return CStr(1)
        ElseIf EzSzam(CStr(dt.Rows(0).Item(0)), 10) Then
            lBelsoSorszamAutomata = True
            Return dt.Rows(0).Item(0) + 1
        Else
            ' A non-numeric last value gives no automatic number; the empty result and the False
            ' flag leave the number to be typed in.
            lBelsoSorszamAutomata = False
            Return ""
        End If
        Exit Function
hiba:
        ' Any error takes the same path as a non-numeric value.
        Err.Clear()
        lBelsoSorszamAutomata = False
        Return ""
    End Function

    Sub AFANaploKodFill(ByRef cmb_AfaNaploKod As ComboBox)
        SQL.Sql2ComboBox("SELECT DISTINCT [ÁFA napló kód] FROM pt_bejovoszamla_tetel WHERE [ÁFA napló kód]<>''", cmb_AfaNaploKod, Nothing, False, "", "Összes")
        ' No code is preselected, and the text is cleared so entry starts empty.
        cmb_AfaNaploKod.SelectedIndex = -1
        cmb_AfaNaploKod.Text = ""
    End Sub
    Private Sub AfakulcsFill(ByRef cmb As System.Windows.Forms.ComboBox)
        ' IIf passes "ÁFA neve" as the fifth argument only for the combo whose name ends in "1",
        ' that is cmb_AFAkulcs1. The others get an empty string.
        SQL.Sql2ComboBox("SELECT [ÁFA neve],[ÁFA kulcs] FROM pt_t_afakulcs WHERE [Aktív]=TRUE ORDER BY  [ÁFA neve]",
                         cmb, Nothing, False, IIf(SRight(cmb.Name, 1) = "1", "ÁFA neve", ""), "Összes")
    End Sub

End Class
