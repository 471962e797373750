''' <summary>
''' Lists per-item totals of net HUF value and quantity from document lines, filtered by date range,
''' document type, block, customer and item groups, and prints the same query. A timer is enabled
''' whenever the form becomes visible; its tick fills the filter controls and then sets lLoaded.
''' Until lLoaded is set, TombokFeltoltese and Fillgrid exit at once, so change events raised while
''' the combos are being filled run no query. After that, every filter change calls Fillgrid, which
''' rebuilds cSQL and reloads the grid. The print button reuses that cSQL, so the printout shows the
''' rows from the last grid load.
''' </summary>
Public Class frm_l_TetelSzolgaltatasForgalomBizonylatokAlapjan
    Private Sub cmd_Megsem_Click(sender As System.Object, e As System.EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Stays False until the load tick has filled every filter control.
    ''' </summary>
    Dim lLoaded As Boolean = False
    ''' <summary>
    ''' Kept as a field so the print handler can send the last built query unchanged.
    ''' </summary>
    Dim cSQL As String
    Dim cTetelMezok As String
    Private Sub tmr_Load_Tick(sender As System.Object, e As System.EventArgs) Handles tmr_Load.Tick
        ' Switching the timer off first means each enabling gives a single tick.
        tmr_Load.Enabled = False

        pt.SQL.Sql2ComboBox("SELECT [Bizonylattípus megnevezése],[id] FROM pt_x_bizonylattipus ORDER BY [Bizonylattípus megnevezése]", cmb_Biztip, Nothing, False, "", "Összes")
        ' Mono: a SelectedValue Equals-szel keres, az enum érték nem egyezik az Integer id-vel.
        cmb_Biztip.SelectedValue = CInt(pt.Biztip.Szamla)

        pt.FillUgyfelCombo(UsrCmb_ugyfel, True)

        Usr_CheckedListbox1.Ini("Tétel csoport", "Válasszon ki egy vagy több tételcsoportot.", "SELECT [Tétel csoport],[id] FROM pt_t_tetel_csoport ORDER BY [Tétel csoport]")

        ' These texts are used as column names in the ORDER BY, so each one must match a column
        ' alias in the SELECT.
        cmb_Sorrend.Items.Add("Tétel megnevezés")
        cmb_Sorrend.Items.Add("Nettó érték HUF")
        cmb_Sorrend.Items.Add("Mennyiség")
        cmb_Sorrend.SelectedIndex = 0

        ' Must be set before the two calls below, or both would exit without doing anything.
        lLoaded = True
        TombokFeltoltese()
        Fillgrid()
    End Sub
    Sub TombokFeltoltese()
        If Not lLoaded Then Exit Sub

        pt.ValaszthatoBiztombokComboFeltolt(cmb_Tomb, cmb_Biztip.SelectedValue, True)
    End Sub
    Sub Fillgrid()
        If Not lLoaded Then Exit Sub
        pt.Dolgozom(Me, True)

        cSQL = ""
        ' The same column list goes into both SELECT and GROUP BY, so every column that isn't
        ' summed is grouped.
        cTetelMezok = "[Tétel megnevezés],"
        cTetelMezok &= pt.OpcionalisTetelMezok("", "", "", "", True)
        cTetelMezok &= "[Tétel ID]"

        ' Mértékegység is grouped as well, so an item recorded in two units gives two rows, each
        ' with its own sums.
        cSQL &= "SELECT " & cTetelMezok & ",SUM([Tétel nettó érték HUF]) AS [Nettó érték HUF],SUM([Mennyiség]) AS [Mennyiség],[Mértékegység] "
        cSQL &= "FROM pt_v_m_bizonylat_tetel "
        cSQL &= "WHERE " & Usr_DatumTolIg1.SqlBetween("Kelt")
        cSQL += "AND [pt_x_bizonylattipus_id]=" & cmb_Biztip.SelectedValue & " "
        ' Only a positive block id narrows the rows; otherwise all blocks of the chosen type are
        ' included.
        If cmb_Tomb.SelectedValue > 0 Then
            cSQL &= "AND " & pt.ID2EID_WhereOr(cmb_Tomb.SelectedValue, "pt_t_bizonylat_tombok") & " "
        End If
        If UsrCmb_ugyfel.SelectedValue > 0 Then
            cSQL &= "AND [pt_t_ugyfel_id]=" & UsrCmb_ugyfel.SelectedValue & " "
        End If
        cSQL &= "AND [tmp]=FALSE "
        ' With no group or every group checked, no row is left out on the item group.
        If Not IsNothing(Usr_CheckedListbox1.aBejeloltSorokId) AndAlso Not Usr_CheckedListbox1.OsszesBejelolve Then
            cSQL &= "AND [pt_t_tetel_csoport_id] IN " & pt.SQL.Array2WhereInhez(Usr_CheckedListbox1.aBejeloltSorokId) & " "
        End If

        ' Repeats the selected item columns and adds the unit column, matching the non-aggregated
        ' columns of the SELECT.
        cSQL &= "GROUP BY " & cTetelMezok & ",[Mértékegység] "

        ' With empty text no ORDER BY is added, and the database's row order is kept.
        If cmb_Sorrend.Text <> "" Then
            cSQL &= "ORDER BY [" & cmb_Sorrend.Text & "] "
        End If

        Usrgrd_Tetelre.Adatfeltoltes(cSQL, Nothing, "pt_m_bizonylat_fej", {"Nettó érték HUF"})

        pt.Dolgozom(Me, False)
    End Sub

    Private Sub frm_l_TetelSzolgaltatasForgalomBizonylatokAlapjan_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frm_l_TetelSzolgaltatasForgalomBizonylatokAlapjan_VisibleChanged(sender As System.Object, e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then tmr_Load.Enabled = True
    End Sub

    Private Sub Usr_DatumTolIg1_Load(sender As System.Object, e As System.EventArgs) Handles Usr_DatumTolIg1.Load

    End Sub

    Private Sub Usr_DatumTolIg1_Valtoztatva() Handles Usr_DatumTolIg1.Valtoztatva
        Fillgrid()
    End Sub

    Private Sub cmb_Biztip_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmb_Biztip.SelectedIndexChanged
        ' A zero value makes the handler return before the block list is reloaded and the grid is
        ' refreshed.
        If pt.Sval(cmb_Biztip.SelectedValue) = 0 Then Exit Sub
        ' Reloads the block combo with only those blocks of the chosen type whose Módosítva flag
        ' is False.
        pt.SQL.Sql2ComboBox("SELECT [Tömb elnevezése],[eid] FROM pt_t_bizonylat_tombok WHERE [pt_x_bizonylattipus_id]=" & cmb_Biztip.SelectedValue & " " & "AND [Módosítva]=FALSE", cmb_Tomb, Nothing, True, "", "Összes")
        Fillgrid()
    End Sub

    Private Sub cmb_Tomb_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmb_Tomb.SelectedIndexChanged
        Fillgrid()
    End Sub

    Private Sub Usr_ComboKeresovel1_Load(sender As System.Object, e As System.EventArgs) Handles UsrCmb_ugyfel.Load

    End Sub

    Private Sub Usr_ComboKeresovel1_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles UsrCmb_ugyfel.SelectedValueChanged
        Fillgrid()
    End Sub

    Private Sub cmb_Sorrend_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmb_Sorrend.SelectedIndexChanged
        Fillgrid()
    End Sub

    Private Sub cmd_BizonylatNyomtatása_Click(sender As System.Object, e As System.EventArgs) Handles cmd_BizonylatNyomtatása.Click
        pt.Dolgozom(Me, True)

        ' The bound 4 gives five label/value pairs, indexes 0 to 4.
        Dim Cimkek(4) As cls_printing.str_CimkeAdattal

        Cimkek(0).cCimke = lbl_Biztip.Text
        Cimkek(0).cErtek = cmb_Biztip.Text

        Cimkek(1).cCimke = lbl_Tomb.Text
        Cimkek(1).cErtek = cmb_Tomb.Text

        Cimkek(2).cCimke = pt_dic.x("Ügyfél neve") & ":"
        Cimkek(2).cErtek = pt.Strim(UsrCmb_ugyfel.cmb_Kivalaszt.Text)

        Cimkek(3).cCimke = pt_dic.x("Időszak") & ":"
        ' Both ends of the period are formatted as yyyy.MM.dd and joined with a hyphen.
        Cimkek(3).cErtek = Format(Usr_DatumTolIg1.dtp_UsrTol.Value, "yyyy.MM.dd") & "-" & Format(Usr_DatumTolIg1.dtp_UsrIg.Value, "yyyy.MM.dd")

        Cimkek(4).cCimke = pt_dic.x("Sorrend") & ":"
        Cimkek(4).cErtek = cmb_Sorrend.Text

        ' The labels come from the controls' current text, while the rows come from the stored
        ' cSQL.
        pt_print.Sql2Print(cSQL, "Tételre összesített lista", Cimkek, "", {"Nettó érték HUF"})

        pt.Dolgozom(Me, False)
    End Sub

    Private Sub Usr_CheckedListbox1_Load(sender As System.Object, e As System.EventArgs) Handles Usr_CheckedListbox1.Load

    End Sub

    Private Sub Usr_CheckedListbox1_Valtoztatva() Handles Usr_CheckedListbox1.Valtoztatva
        Fillgrid()
    End Sub
End Class
