' Scans a barcode or a serial number typed into txt_Vonalkod and adds the matching item as a line
' on the form that owns this one, either a new document (frm_M_UjBizonylatRogzitese) or a stock
' movement (frm_r_BevetelezesKiadas). Setup runs from tmr_Load, which VisibleChanged arms: it
' fills the warehouse and VAT combos, restores the scan mode from the registry and stores the
' owner in the matching typed field. Pressing Enter in the scan box loads the selected VAT rate
' into dtAFA and finds the item into dtPt_v_t_tetel. TetelfelvitelTulajdonosba then calls one of
' the two insert methods by owner type; each reads both tables and asks the owner to refresh. The
' typed owner fields are set only once the timer has ticked.
Imports Devart.Data.PostgreSql
Public Class frm_M_UjBizonylatRogzitese_Vonalkoddal
    ''' <summary>
    ''' Holds the item row found by the last Enter in the scan box; both insert methods read Rows(0)
    ''' from it.
    ''' </summary>
    Dim dtPt_v_t_tetel As DataTable
    ''' <summary>
    ''' VAT rate row for cmb_AFA's selection, reloaded on every Enter; tmr_Load_Tick declares a
    ''' local of the same name and leaves this field untouched.
    ''' </summary>
    Dim dtAFA As DataTable
    Dim fOwner_UjBizonylatRogzitese As frm_M_UjBizonylatRogzitese 'Ha frm_M_UjBizonylatRogzitese a tulajdonos form, akkor ez lesz feltöltve, egyébként Nothing
    Dim fOwner_BevetelezesKiadas As frm_r_BevetelezesKiadas 'Ha frm_r_BevetelezesKiadas a tulajdonos form, akkor ez lesz feltöltve, egyébként Nothing
    Private Sub frm_M_UjBizonylatRogzitese_Vonalkoddal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TabPage1.Text = Me.Text
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Adds the current item as a line on the owner's document and returns False only when, in
    ''' serial-number mode, that serial is already on the document. The owner's
    ''' FejlecLetrehozasaVagyModositasa is called before nPt_m_bizonylat_fej_id is read for the
    ''' duplicate check, the order number and the insert. Net unit price comes from
    ''' pt.TetelNettoEladasiEgysegaraBeallitasokSzerint for the item, the customer and the first
    ''' three characters of the currency text; gross = net × (1 + rate/100). Example: net 1000, rate
    ''' 27, quantity 2 gives gross unit 1270, net value 2000, gross value 2540, VAT 540.
    ''' </summary>
    Public Function UjBizonylatRogzitese_tetelfelvitel() As Boolean
        Dim dt_max As DataTable
        Dim nMax As Integer
        Dim nTetelNettoEladasiEgysegar As Double
        Dim nAFAkulcs As Double
        Dim nTetelBruttoEladasiegysegar As Double
        Dim nTetelNettoErtek As Double
        Dim nTetelBruttoErtek As Double
        Dim nTetelAfaErtek As Double
        Dim nTetelHUF_Netto As Double
        Dim nPt_m_bizonylat_tetel_id As Integer
        Dim cTetelMegjegyzes As String
        fOwner_UjBizonylatRogzitese.FejlecLetrehozasaVagyModositasa()
        If rdo_GyariSzambeolvasasa.Checked Then
            ' Looks only within this document's lines, so the same serial on another document does
            ' not block the scan.
            Dim dtGy As DataTable = pt.SQL.Sql2DataTable("SELECT pt_m_bizonylat_tetel_gyariszam.[Gyári szám] FROM pt_m_bizonylat_tetel_gyariszam LEFT JOIN pt_v_m_bizonylat_tetel ON pt_v_m_bizonylat_tetel.id=pt_m_bizonylat_tetel_gyariszam.pt_m_bizonylat_tetel_id WHERE [Gyári szám]='" & pt.SqlT(txt_Vonalkod.Text) & "' AND [pt_m_bizonylat_fej_id]=" & fOwner_UjBizonylatRogzitese.nPt_m_bizonylat_fej_id & " LIMIT 1")
            If dtGy.Rows.Count = 1 Then
                pt.SetError(txt_Vonalkod, ErrorProvider1, pt_dic.x("Ismétlődő gyáriszám."))
                Return False
            End If
            dtGy.Dispose()
        End If
        ' Sorrend is one more than the highest order number below 99999 on the document, or 1 for
        ' the first line, as in TetelRogzitVagyModosit; the lines at 99999 stay last.
        dt_max = pt.SQL.Sql2DataTable("SELECT COALESCE(MAX([Sorrend]),0)+1 FROM pt_m_bizonylat_tetel WHERE [pt_m_bizonylat_fej_id]=" & fOwner_UjBizonylatRogzitese.nPt_m_bizonylat_fej_id & " AND [Sorrend]<99999")
        nMax = Convert.ToInt32(pt.Sval(dt_max.Rows(0)(0)))
        nTetelNettoEladasiEgysegar = pt.TetelNettoEladasiEgysegaraBeallitasokSzerint(dtPt_v_t_tetel.Rows(0)("id"), fOwner_UjBizonylatRogzitese.cmb_Ugyfel.SelectedValue, pt.SLeft(fOwner_UjBizonylatRogzitese.cmb_Penznem.Text, 3))
        nAFAkulcs = dtAFA.Rows(0)("ÁFA kulcs")
        nTetelBruttoEladasiegysegar = nTetelNettoEladasiEgysegar * (1 + nAFAkulcs / 100)
        nTetelNettoErtek = nTetelNettoEladasiEgysegar * nud_Mennyiseg.Value
        nTetelBruttoErtek = nTetelNettoErtek * (1 + nAFAkulcs / 100)
        nTetelAfaErtek = nTetelBruttoErtek - nTetelNettoErtek
        nTetelHUF_Netto = pt.AratszamolArfolyamon(nTetelNettoErtek, pt.SLeft(fOwner_UjBizonylatRogzitese.cmb_Penznem.Text, 3), "HUF", Now, False, -1)
        cTetelMegjegyzes = ""
        ' The owner's document-block settings row decides whether the item master's note is copied
        ' onto the line; otherwise the note stays empty.
        If fOwner_UjBizonylatRogzitese.dtPt_t_bizonylat_tombok.Rows(0)("Tételtörzsben beállított megjegyzés átvétele bizonylatra") Then
            cTetelMegjegyzes = dtPt_v_t_tetel.Rows(0)("Tétel megjegyzés")
        End If
        ' Name, unit, codes and VAT name come from the item row and cmb_AFA. The primary and
        ' secondary name, unit and VAT-name fields are written empty, and the discount is zero.
        ' The source warehouse is cmb_raktar's value passed through pt.Sval.
        pt.SQL.Sql2Execute("INSERT INTO pt_m_bizonylat_tetel SET [Sorrend]=" & pt.SqlSzam(nMax, False) & ",[Forrás pt_t_raktarak_id]=" & pt.Sval(cmb_raktar.SelectedValue) & ",[Kedvezmény szövege]='" & "" & "',[Kedvezmény százalék]=" & 0 & ",[Tétel megnevezés elsődleges]='',[Tétel megnevezés másodlagos]='',[Mértékegység elsődleges]='',[Mértékegység másodlagos]='',[Besorolási szám]='" & pt.SqlT(dtPt_v_t_tetel.Rows(0)("Besorolási szám")) & "',[Vonalkód]='" & pt.SqlT(dtPt_v_t_tetel.Rows(0)("Vonalkód")) & "',[Cikkszám]='" & pt.SqlT(dtPt_v_t_tetel.Rows(0)("Cikkszám")) & "',[ÁFA neve elsődleges]='',[ÁFA neve másodlagos]='',[pt_m_bizonylat_fej_id]=" & fOwner_UjBizonylatRogzitese.nPt_m_bizonylat_fej_id & ",[pt_t_tetel_id]=" & dtPt_v_t_tetel.Rows(0)("id") & "," & "[Tétel megnevezés]='" & pt.SqlT(dtPt_v_t_tetel.Rows(0)("Megnevezés")) & "'," & "[Mértékegység]='" & pt.SqlT(dtPt_v_t_tetel.Rows(0)("Mértékegység")) & "'," & "[pt_t_mennyisegiegyseg_id]=" & dtPt_v_t_tetel.Rows(0)("pt_t_mennyisegiegyseg_id") & "," & "[Mennyiség]=" & pt.SqlSzam(nud_Mennyiseg.Value) & "," & "[Tétel nettó egységár]=" & pt.SqlSzam(nTetelNettoEladasiEgysegar) & "," & "[Tétel bruttó egységár]=" & pt.SqlSzam(nTetelBruttoEladasiegysegar) & "," & "[Tétel nettó érték]=" & pt.SqlSzam(nTetelNettoErtek) & "," & "[Tétel ÁFA érték]=" & pt.SqlSzam(nTetelAfaErtek) & "," & "[Tétel bruttó érték]=" & pt.SqlSzam(nTetelBruttoErtek) & "," & "[Megjegyzés]='" & pt.SqlT(cTetelMegjegyzes) & "'," & "[pt_t_afakulcs_id]=" & cmb_AFA.SelectedValue & "," & "[ÁFA kulcs]=" & pt.SqlSzam(nAFAkulcs) & "," & "[ÁFA neve]='" & pt.SqlT(cmb_AFA.Text) & "' " & "", False, nPt_m_bizonylat_tetel_id, True, 60)
        If rdo_GyariSzambeolvasasa.Checked Then
            ' The serial row is linked through nPt_m_bizonylat_tetel_id, which nothing in this
            ' method assigns except by passing it to Sql2Execute above.
            pt.SQL.Sql2Execute("INSERT INTO pt_m_bizonylat_tetel_gyariszam SET [Gyári szám]='" & pt.SqlT(txt_Vonalkod.Text) & "',[pt_m_bizonylat_tetel_id]=" & nPt_m_bizonylat_tetel_id)
        End If
        ' Refreshes the owner's line list so the new line shows.
        fOwner_UjBizonylatRogzitese.TeteleketMutat(True)
        Return True
    End Function
    ''' <summary>
    ''' Runs on every key release, not just Enter. When the warehouse combo is active, its value is
    ''' 0 or less and chk_Nekeszletrol is unchecked, each keystroke clears the scan box and flags
    ''' the combo. Nothing can be scanned until a warehouse is picked or the box is ticked.
    ''' </summary>
    Private Sub TextBox1_KeyUp(sender As Object, e As KeyEventArgs) Handles txt_Vonalkod.KeyUp
        If cmb_raktar.Enabled And cmb_raktar.SelectedValue <= 0 And chk_Nekeszletrol.CheckState = CheckState.Unchecked Then
            txt_Vonalkod.Text = ""
            pt.SetError(cmb_raktar, ErrorProvider1, "Nincs kiválasztva raktár!")
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter Then
            ' Loaded here for both modes, so a VAT choice changed since the last scan applies to
            ' this item.
            dtAFA = pt.SQL.Sql2DataTable("SELECT [ÁFA kulcs] FROM pt_t_afakulcs WHERE [id]=" & cmb_AFA.SelectedValue)

            If rdo_VonalkodBeolvasasa.Checked Then
                ErrorProvider1.Clear()
                ' The scan box text is replaced by pt.BC's result before the lookups, so both
                ' queries use that converted form.
                txt_Vonalkod.Text = pt.BC(txt_Vonalkod.Text)
                ' Paired with the pt.Dolgozom(Me, False) call after the lookup; the serial-number
                ' branch below has no such pair.
                pt.Dolgozom(Me, True)
                Dim nId As Integer = 0
                Dim dtId As DataTable = pt.SQL.Sql2DataTable("SELECT pt_t_tetel_id FROM pt_t_tetel_vonalkodok WHERE [Vonalkód]='" & pt.SqlT(txt_Vonalkod.Text) & "' LIMIT 1")
                If dtId.Rows.Count = 1 Then
                    nId = dtId.Rows(0)("pt_t_tetel_id")
                End If
                ' An item matches either by the view's own Vonalkód column or by the id found in
                ' pt_t_tetel_vonalkodok. When that table had no row, nId stays 0 and only the
                ' direct match remains.
                dtPt_v_t_tetel = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_t_tetel WHERE [Vonalkód]='" & pt.SqlT(txt_Vonalkod.Text) & "' OR [id]=" & nId & " LIMIT 1")
                If dtPt_v_t_tetel.Rows.Count = 1 Then
                    TetelfelvitelTulajdonosba()
                    ' Quantity goes back to 1 after each successful barcode scan, so a larger
                    ' quantity must be set again before each scan.
                    nud_Mennyiseg.Value = 1
                    txt_Vonalkod.Text = ""
                    txt_Vonalkod.Focus()
                Else
                    pt.SetError(txt_Vonalkod, ErrorProvider1, pt_dic.x("Ismeretlen vonalkód!"))
                    txt_Vonalkod.SelectAll()
                End If
                pt.Dolgozom(Me, False)
            End If
            If rdo_GyariSzambeolvasasa.Checked Then
                ' Serial numbers are looked up in the stock of the selected warehouse only; for a
                ' stock-movement owner that is the owner's target warehouse, set during load.
                Dim dtGy As DataTable = pt.SQL.Sql2DataTable("SELECT pt_raktar_keszlet.pt_t_tetel_id FROM pt_raktar_keszlet_gyariszam LEFT JOIN pt_raktar_keszlet ON pt_raktar_keszlet.id=pt_raktar_keszlet_gyariszam.pt_raktar_keszlet_id WHERE [Gyári szám]='" & pt.SqlT(txt_Vonalkod.Text) & "' AND pt_raktar_keszlet.pt_t_raktarak_id=" & pt.Sval(cmb_raktar.SelectedValue) & " LIMIT 1")
                If dtGy.Rows.Count = 1 Then
                    dtPt_v_t_tetel = pt.SQL.Sql2DataTable("SELECT * FROM pt_v_t_tetel WHERE [id]=" & dtGy.Rows(0)("pt_t_tetel_id") & " " & "LIMIT 1")
                    TetelfelvitelTulajdonosba()
                    txt_Vonalkod.Text = ""
                    txt_Vonalkod.Focus()
                Else
                    pt.SetError(txt_Vonalkod, ErrorProvider1, pt_dic.x("Ismeretlen gyári szám!"))
                    txt_Vonalkod.SelectAll()
                End If
            End If
        End If
    End Sub

    ' Adds the scanned item to the owner form: a document line or a stock movement line.
    Private Sub TetelfelvitelTulajdonosba()
        ' Dispatches on the owner's runtime type name; any other owner adds nothing.
        Select Case Owner.GetType().Name
            Case "frm_M_UjBizonylatRogzitese"
                UjBizonylatRogzitese_tetelfelvitel()
            Case "frm_r_BevetelezesKiadas"
                BevetelezesKiadas_tetelfelvitel()
        End Select
    End Sub

    ''' <summary>
    ''' Adds the item to the owner's stock movement, priced from the item's purchase net unit price
    ''' with the same gross and VAT arithmetic as the document case. Example: net 500, rate 5,
    ''' quantity 3 gives gross unit 525, net 1500, gross 1575, VAT 75. The owner then recomputes its
    ''' header and reloads its grid. No duplicate-serial check is made and no serial row is written
    ''' here.
    ''' </summary>
    Private Sub BevetelezesKiadas_tetelfelvitel()
        Dim nTetelNettoEgysegar As Double
        Dim nAFAkulcs As Double
        Dim nTetelBruttoEgysegar As Double
        Dim nTetelNettoErtek As Double
        Dim nTetelBruttoErtek As Double
        Dim nTetelAfaErtek As Double
        Dim nTetelHUF_Netto As Double
        Dim cSql As String
        nTetelNettoEgysegar = pt.Sval(dtPt_v_t_tetel.Rows(0)("Beszerzési nettó egységár"))
        nAFAkulcs = dtAFA.Rows(0)("ÁFA kulcs")
        nTetelBruttoEgysegar = nTetelNettoEgysegar * (1 + nAFAkulcs / 100)
        nTetelNettoErtek = nTetelNettoEgysegar * nud_Mennyiseg.Value
        nTetelBruttoErtek = nTetelNettoErtek * (1 + nAFAkulcs / 100)
        nTetelAfaErtek = nTetelBruttoErtek - nTetelNettoErtek
        nTetelHUF_Netto = pt.AratszamolArfolyamon(nTetelNettoErtek, pt.SLeft(fOwner_BevetelezesKiadas.cmb_Penznem.Text, 3), "HUF", Now, False, -1)

        cSql = "INSERT INTO pt_raktar_mozgas_tetel SET " &
                "[pt_raktar_mozgas_fej_id]=" & fOwner_BevetelezesKiadas.nPt_raktar_mozgas_fej_id & "," &
                "[Tétel megnevezés]='" & pt.SqlT(dtPt_v_t_tetel.Rows(0)("Megnevezés")) & "'," &
                "[pt_t_tetel_id]=" & pt.SqlT(dtPt_v_t_tetel.Rows(0)("id")) & "," &
                "[Mértékegység]='" & pt.SqlT(dtPt_v_t_tetel.Rows(0)("Mértékegység")) & "'," &
                "[Mennyiség]=" & pt.SqlT(nud_Mennyiseg.Value) & "," &
                "[Cikkszám]='" & pt.SqlT(dtPt_v_t_tetel.Rows(0)("Cikkszám")) & "'," &
                "[Tétel nettó egységár]=" & pt.SqlSzam(nTetelNettoEgysegar) & "," &
                "[Tétel bruttó egységár]=" & pt.SqlSzam(nTetelBruttoEgysegar) & "," &
                "[Tétel nettó érték]=" & pt.SqlSzam(nTetelNettoErtek) & "," &
                "[Tétel ÁFA érték]=" & pt.SqlSzam(nTetelAfaErtek) & "," &
                "[Tétel bruttó érték]=" & pt.SqlSzam(nTetelBruttoErtek) & "," &
                "[Tétel megjegyzés]='" & "" & "'," &
                "[ÁFA kulcs]=" & pt.SqlSzam(nAFAkulcs) & "," &
                "[ÁFA neve]='" & pt.SqlT(cmb_AFA.Text) & "' " &
                ""
        pt.SQL.Sql2Execute(cSql, False, -1, True, 60)
        fOwner_BevetelezesKiadas.FejlecSzamolasa()
        fOwner_BevetelezesKiadas.FillGrid()
    End Sub

    ''' <summary>
    ''' Deferred setup: the timer switches itself off first, so one visibility change runs this
    ''' once.
    ''' </summary>
    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        Dim dtAFA As DataTable
        Dim cAlapertelmezettAFAnev As String
        Dim s2 As String
        tmr_Load.Enabled = False

        ' Without pt.VanIlyenModul(40) the warehouse combo stays disabled, which also turns off
        ' the missing-warehouse check in the key handler.
        If pt.VanIlyenModul(40) Then
            pt.SQL.Sql2ComboBox("SELECT [Raktár elnevezése],[id] FROM pt_t_raktarak ORDER BY [Raktár elnevezése]", cmb_raktar, vbNullString, False, "Raktár elnevezése", "Összes")
            chk_Nekeszletrol.CheckState = CheckState.Unchecked
        Else
            cmb_raktar.Enabled = False
            chk_Nekeszletrol.Enabled = False
        End If

        ' A stored setting controls whether serial-number mode can be selected.
        If pt.EgyBeallitasVisszaolvasasaVezerloNeveAlapjan("set_sql_chk_GyariSzamHasznalata") Then 'Használja a gyári számot?
            rdo_GyariSzambeolvasasa.Enabled = True
        Else
            rdo_GyariSzambeolvasasa.Enabled = False
        End If

        ' Scan mode is restored per form name from the registry, defaulting to barcode mode;
        ' setting Checked fires the CheckedChanged handlers, which write the values back.
        rdo_VonalkodBeolvasasa.Checked = pt.RegRead(Name & "_" & rdo_VonalkodBeolvasasa.Name, 1)
        rdo_GyariSzambeolvasasa.Checked = pt.RegRead(Name & "_" & rdo_GyariSzambeolvasasa.Name, 0)

        cAlapertelmezettAFAnev = ""
        ' The first VAT key flagged as default, if any, becomes cmb_AFA's initial selection; with
        ' none the name stays empty.
        dtAFA = pt.SQL.Sql2DataTable("SELECT [ÁFA neve] FROM pt_t_afakulcs WHERE [Alapértelmezett]=TRUE LIMIT 1")
        If dtAFA.Rows.Count = 1 Then cAlapertelmezettAFAnev = dtAFA.Rows(0)(0)
        dtAFA.Dispose()

        s2 = "SELECT [ÁFA neve],[id] FROM pt_t_afakulcs ORDER BY [ÁFA neve]"
        pt.SQL.Sql2ComboBox(s2, cmb_AFA, cAlapertelmezettAFAnev, False, "", "Összes")

        ' The owner is stored in its typed field here and nowhere else, so the insert methods rely
        ' on this tick having run. For a stock movement the warehouse is fixed to the owner's
        ' target warehouse and the combo is locked.
        Select Case Owner.GetType().Name
            Case "frm_M_UjBizonylatRogzitese"
                fOwner_UjBizonylatRogzitese = Owner
            Case "frm_r_BevetelezesKiadas"
                fOwner_BevetelezesKiadas = Owner
                cmb_raktar.Enabled = False
                chk_Nekeszletrol.Enabled = False
                cmb_raktar.SelectedValue = pt.Sval(fOwner_BevetelezesKiadas.cmb_CelRaktar.SelectedValue)
            Case Else
                pt.HibaUz("Ismeretlen tulajdonos form a " & Name & " formhoz.")
        End Select

        txt_Vonalkod.Focus()
    End Sub

    ''' <summary>
    ''' This and the following change handlers send focus back to the scan box so scanner input
    ''' keeps landing there.
    ''' </summary>
    Private Sub cmb_raktar_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_raktar.SelectedIndexChanged
        txt_Vonalkod.Focus()
    End Sub

    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles nud_Mennyiseg.ValueChanged
        txt_Vonalkod.Focus()
    End Sub

    Private Sub chk_Nekeszletrol_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Nekeszletrol.CheckedChanged
        txt_Vonalkod.Focus()
    End Sub

    Private Sub cmb_AFA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_AFA.SelectedIndexChanged
        txt_Vonalkod.Focus()
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles txt_Vonalkod.TextChanged

    End Sub

    ''' <summary>
    ''' Serial mode forces quantity 1 and unticks and locks chk_Nekeszletrol; leaving it re-enables
    ''' both but keeps the quantity at 1.
    ''' </summary>
    Private Sub rdo_GyariSzambeolvasasa_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_GyariSzambeolvasasa.CheckedChanged
        If rdo_GyariSzambeolvasasa.Checked Then
            nud_Mennyiseg.Enabled = False
            nud_Mennyiseg.Value = 1
            chk_Nekeszletrol.Enabled = False
            chk_Nekeszletrol.CheckState = CheckState.Unchecked
        Else
            nud_Mennyiseg.Enabled = True
            chk_Nekeszletrol.Enabled = True
        End If
        pt.RegWrite(Name & "_" & rdo_GyariSzambeolvasasa.Name, rdo_GyariSzambeolvasasa.Checked)
        txt_Vonalkod.Focus()
    End Sub

    Private Sub rdo_VonalkodBeolvasasa_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_VonalkodBeolvasasa.CheckedChanged
        pt.EgyBeallitasMenteseVezerloAlapjan(sender, False)
        pt.RegWrite(Name & "_" & rdo_VonalkodBeolvasasa.Name, rdo_VonalkodBeolvasasa.Checked)
        txt_Vonalkod.Focus()
    End Sub

    Private Sub frm_M_UjBizonylatRogzitese_Vonalkoddal_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' VisibleChanged fires both when the form is shown and when it is hidden, so each change
        ' re-arms tmr_Load and repeats the setup.
        tmr_Load.Enabled = True
    End Sub
End Class
