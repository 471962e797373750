''' <summary>
''' Túra gépkocsin új raktári bizonylat egy tételének kiválasztása vagy módosítása: tétel,
''' mennyiség, ÁFA, egységárak (a nettóból a bruttó és fordítva), értékek és lejárati dátum. A
''' mentést a hívó végzi (frm_r_BevetelezesKiadas.TetelFelvitelVagyModosit_TuraKocsin) a nyilvános
''' mezőkből; nPt_raktar_mozgas_tetel_id &gt; 0 esetén a meglévő tétel adatai töltődnek be.
''' </summary>
Public Class frm_tura_ujbizonylat_tetelvalaszto

    ''' <summary>
    ''' Zero means a new item. A positive value makes Load read that pt_raktar_mozgas_tetel row into
    ''' the controls before any recalculation is allowed.
    ''' </summary>
    Public nPt_raktar_mozgas_tetel_id As Integer = 0
    ''' <summary>
    ''' Public so the caller can read it after OK. It is set from the stored row in Load, or from
    ''' the chosen item's pt_t_tetel row when the item changes.
    ''' </summary>
    Public cCikkszam As String = ""
    ''' <summary>A kiválasztott ÁFA kulcs sora (pt_t_afakulcs); a hívó a 0. sor [ÁFA kulcs] mezőjét írja a tételbe.</summary>
    Public dtPt_t_afakulcs As New DataTable

    ''' <summary>
    ''' Stays True until Load has filled every control. While it is set, the item handler, the ÁFA
    ''' handler and Szamolas all exit, so the stored unit price and ÁFA are not replaced by the
    ''' item's current defaults.
    ''' </summary>
    Private lBetoltes As Boolean = True
    ''' <summary>
    ''' Guards against re-entry. Szamolas writes numeric boxes whose ValueChanged handlers call
    ''' Szamolas again. The item handler also sets this flag around its ÁFA combo assignment.
    ''' </summary>
    Private lSzamolas As Boolean = False

    Private Sub frm_tura_ujbizonylat_tetelvalaszto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SQL.Sql2ComboBox("SELECT [ÁFA neve],[id] FROM pt_t_afakulcs WHERE [Aktív]=TRUE ORDER BY [ÁFA kulcs]", cmb_Afa, Nothing, False, "", "Összes")
        Usr_cmbTetel.Ini({"Megnevezés", "Cikkszám", "id"}, "pt_t_tetel", "[Aktív]=TRUE", "Megnevezés", False, False, False)
        Dim lLejarat As Boolean = BVal(EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_lejaratiDatumKezelese", ""))

        If nPt_raktar_mozgas_tetel_id > 0 Then
            Dim dt As DataTable = SQL.Sql2DataTableP("SELECT * FROM pt_raktar_mozgas_tetel WHERE [id]=? LIMIT 1", {nPt_raktar_mozgas_tetel_id})
            If dt.Rows.Count = 1 Then
                With dt.Rows(0)
                    ' This fires SelectedValueChanged, but lBetoltes is still True, so the stored
                    ' unit, ÁFA and price stay as saved.
                    Usr_cmbTetel.SelectedValue = Sval(!pt_t_tetel_id)
                    cCikkszam = Strim(!Cikkszám)
                    txt_Mertekegyseg.Text = Strim(!Mértékegység)
                    CmbSelect(cmb_Afa, Strim(.Item("ÁFA neve")))
                    nud_Mennyiseg.Value = Sval(!Mennyiség)
                    nud_EgysegarNetto.Value = Sval(.Item("Tétel nettó egységár"))
                    ' A NULL expiry date leaves the picker at its default value.
                    If Not IsDBNull(.Item("Lejárati dátum")) Then dtp_LejaratiDatum.Value = .Item("Lejárati dátum")
                End With
            End If
        Else
            nud_Mennyiseg.Value = 1
        End If
        dtp_LejaratiDatum.Enabled = lLejarat
        ' The flag must be cleared before AfaKulcsBeallitas runs; otherwise Szamolas would exit
        ' and the gross price and totals would stay empty.
        lBetoltes = False
        AfaKulcsBeallitas()
    End Sub

    Private Sub Usr_cmbTetel_SelectedValueChanged(sender As Object, e As EventArgs) Handles Usr_cmbTetel.SelectedValueChanged
        ' Skips the event during loading and when no item is selected (value 0 or less).
        If lBetoltes OrElse Usr_cmbTetel.SelectedValue <= 0 Then Exit Sub
        Dim dt As DataTable = SQL.Sql2DataTableP("SELECT pt_t_tetel.[Cikkszám],pt_t_tetel.[pt_t_afakulcs_id],pt_t_mennyisegiegyseg.[Mértékegység] FROM pt_t_tetel " &
                                                "LEFT JOIN pt_t_mennyisegiegyseg ON pt_t_mennyisegiegyseg.[id]=pt_t_tetel.[pt_t_mennyisegiegyseg_id] " &
                                                "WHERE pt_t_tetel.[id]=? LIMIT 1", {Usr_cmbTetel.SelectedValue})
        ' For an unknown item id, the item number, unit, ÁFA and price are left unchanged.
        If dt.Rows.Count = 0 Then Exit Sub
        cCikkszam = Strim(dt.Rows(0)("Cikkszám"))
        txt_Mertekegyseg.Text = Strim(dt.Rows(0)("Mértékegység"))
        ' Keeps cmb_Afa_SelectedIndexChanged from loading the ÁFA row too. The row is loaded once,
        ' by the AfaKulcsBeallitas call below.
        lSzamolas = True
        cmb_Afa.SelectedValue = Sval(dt.Rows(0)("pt_t_afakulcs_id"))
        lSzamolas = False
        AfaKulcsBeallitas()
        ' The item's net selling price in HUF, clamped at 0. Setting it fires ValueChanged, and
        ' Szamolas(True) then recomputes gross and totals using the ÁFA row just loaded.
        nud_EgysegarNetto.Value = Math.Max(0, CDec(TetelNettoEladasiEgysegaraBeallitasokSzerint(Usr_cmbTetel.SelectedValue, 0, "HUF")))
    End Sub

    Private Sub cmb_Afa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Afa.SelectedIndexChanged
        If lBetoltes Or lSzamolas Then Exit Sub
        AfaKulcsBeallitas()
    End Sub

    Private Sub AfaKulcsBeallitas()
        ' If no pt_t_afakulcs row matches the selected id, the table is empty, AfaKulcs returns 0
        ' and cmd_Rendben refuses to close.
        dtPt_t_afakulcs = SQL.Sql2DataTableP("SELECT * FROM pt_t_afakulcs WHERE [id]=? LIMIT 1", {CInt(Sval(cmb_Afa.SelectedValue))})
        Szamolas(True)
    End Sub

    Private Function AfaKulcs() As Double
        ' With no ÁFA row the rate is 0, so the ÁFA value is computed with a 0 rate.
        If dtPt_t_afakulcs.Rows.Count = 0 Then Return 0
        Return Sval(dtPt_t_afakulcs.Rows(0)("ÁFA kulcs"))
    End Function

    ''' <summary>
    ''' Nettó egységárból (lNettobol) vagy bruttóból a másik egységár, majd a mennyiséggel az értékek.
    ''' </summary>
    Private Sub Szamolas(lNettobol As Boolean)
        If lBetoltes Or lSzamolas Then Exit Sub
        lSzamolas = True
        If lNettobol Then
            ' The edited side is the source. From net, the gross unit price is derived and rounded
            ' to 2 decimals; otherwise the reverse.
            nud_EgysegarBrutto.Value = Math.Round(CDec(Brutto(nud_EgysegarNetto.Value, AfaKulcs())), 2)
        Else
            nud_EgysegarNetto.Value = Math.Round(CDec(Netto(nud_EgysegarBrutto.Value, AfaKulcs())), 2)
        End If
        ' Line net is quantity × unit net, rounded to 2 decimals; for example, 3 × 12.34 = 37.02.
        ' ÁFA is computed on this rounded line net, and gross is net plus ÁFA, so gross can differ
        ' by a cent from quantity × unit gross.
        Dim nNetto As Double = Math.Round(nud_Mennyiseg.Value * nud_EgysegarNetto.Value, 2)
        Dim nAfa As Double = Math.Round(Afa(nNetto, AfaKulcs()), 2)
        nud_OsszNettoErtek.Value = nNetto
        nud_OsszAfaErtek.Value = nAfa
        nud_OsszBruttoErtek.Value = nNetto + nAfa
        lSzamolas = False
    End Sub

    ''' <summary>
    ''' Quantity changes also recompute from the net side, so the net unit price leads whenever
    ''' quantity is edited.
    ''' </summary>
    Private Sub nud_EgysegarNetto_ValueChanged(sender As Object, e As EventArgs) Handles nud_EgysegarNetto.ValueChanged, nud_Mennyiseg.ValueChanged
        Szamolas(True)
    End Sub

    ''' <summary>
    ''' Editing gross derives the net price. Writing the net box fires its handler, but lSzamolas
    ''' blocks it.
    ''' </summary>
    Private Sub nud_EgysegarBrutto_ValueChanged(sender As Object, e As EventArgs) Handles nud_EgysegarBrutto.ValueChanged
        Szamolas(False)
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click
        ErrorProvider1.Clear()
        If Usr_cmbTetel.SelectedValue <= 0 Then
            SetError(Usr_cmbTetel, ErrorProvider1, "Válasszon tételt.")
            Exit Sub
        End If
        ' The quantity must be positive; negative values are rejected too.
        If nud_Mennyiseg.Value <= 0 Then
            SetError(nud_Mennyiseg, ErrorProvider1, "A mennyiség nem lehet nulla.")
            Exit Sub
        End If
        ' The caller reads row 0 of dtPt_t_afakulcs after OK, so an empty table must not get
        ' through.
        If dtPt_t_afakulcs.Rows.Count = 0 Then
            SetError(cmb_Afa, ErrorProvider1, "Válasszon ÁFA kulcsot.")
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
