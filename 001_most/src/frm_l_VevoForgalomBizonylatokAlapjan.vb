''' <summary>
''' Lists customer turnover from document headers, summing net and gross values per customer and
''' currency for a date range and one document type, optionally narrowed to one pad and one
''' customer. Rows with the invalid flag, a nonzero cancelled-invoice reference or the tmp flag are
''' left out. Loading waits for a timer that starts when the form becomes visible: its tick fills
''' the combos, sets lLoaded, then fills the pads and the grid. Filter events call FillGrid, and
''' printing reuses the query it last built.
''' </summary>
Public Class frm_l_VevoForgalomBizonylatokAlapjan
    ''' <summary>
    ''' Stays false while the timer fills the combos, so change events raised meanwhile do not query
    ''' with half-set filters.
    ''' </summary>
    Dim lLoaded As Boolean = False
    ''' <summary>
    ''' Holds the last query FillGrid built, so the printout matches the grid; it is empty until the
    ''' first fill.
    ''' </summary>
    Dim cSQL As String = ""

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub

    Sub FillGrid()
        If Not lLoaded Then Exit Sub
        pt.Dolgozom(Me, True)

        cSQL = ""
        cSQL += "SELECT [Ügyfél neve],SUM([Bizonylat nettó érték KV]) AS [Nettó érték KV],SUM([Bizonylat bruttó érték KV]) AS [Bruttó érték KV],[Pénznem KV] "
        cSQL += "FROM pt_v_m_bizonylat_fej "
        cSQL += "WHERE " & Usr_DatumTolIg1.SqlBetween("Kelt")
        cSQL += "AND [pt_x_bizonylattipus_id]=" & cmb_Biztip.SelectedValue & " "
        ' A pad value of 0 or less adds no pad condition.
        If cmb_Tomb.SelectedValue > 0 Then cSQL += "AND " & pt.ID2EID_WhereOr(cmb_Tomb.SelectedValue, "pt_t_bizonylat_tombok") & " "
        ' The customer filter works the same way: 0 or less means every customer.
        If Usr_ComboKeresovel1.SelectedValue > 0 Then cSQL += "AND [pt_t_ugyfel_id]=" & Usr_ComboKeresovel1.SelectedValue & " "
        cSQL += "AND [Érvénytelen]=FALSE "
        cSQL += "AND [Érvénytelenített számla pt_m_bizonylat_fej_id]=0 "
        cSQL += "AND [tmp]=FALSE "
        cSQL += "GROUP BY [Ügyfél neve], [Pénznem KV] "

        ' The two names passed here match the SUM aliases in the SELECT exactly.
        Usr_datagridview1.Adatfeltoltes(cSQL, Nothing, "pt_m_bizonylat_fej",
                                        {"Nettó érték KV",
                                        "Bruttó érték KV"})
        pt.Dolgozom(Me, False)
    End Sub


    Private Sub frm_l_VevoForgalomBizonylatokAlapjan_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub frm_l_VevoForgalomBizonylatokAlapjan_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ' Every time the form becomes visible the timer is started again, so the combos and
            ' grid are refilled.
            tmr_Load.Enabled = True
        End If
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' The timer is switched off first, so one show gives only one load.
        tmr_Load.Enabled = False
        pt.SQL.Sql2ComboBox("SELECT [Bizonylattípus megnevezése],[id] FROM pt_x_bizonylattipus ORDER BY [Bizonylattípus megnevezése]", cmb_Biztip, Nothing, False, "", "Összes")
        ' Mono: a SelectedValue Equals-szel keres, az enum érték nem egyezik az Integer id-vel.
        cmb_Biztip.SelectedValue = CInt(pt.Biztip.Szamla)

        pt.FillUgyfelCombo(Usr_ComboKeresovel1, True)

        ' This is set before the two calls below because both exit at once while it is false.
        lLoaded = True
        TombokFeltoltese()
        FillGrid()

    End Sub

    Private Sub TombokFeltoltese()
        If Not lLoaded Then Exit Sub
        pt.ValaszthatoBiztombokComboFeltolt(cmb_Tomb, cmb_Biztip.SelectedValue, True, False)
    End Sub


    Private Sub cmb_Biztip_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Biztip.SelectedIndexChanged
        ' The pad list is refilled only for a positive type id; otherwise cmb_Tomb keeps its
        ' current items.
        If pt.Sval(cmb_Biztip.SelectedValue) > 0 Then
            TombokFeltoltese()
        End If
    End Sub


    Private Sub cmb_Tomb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Tomb.SelectedIndexChanged
        FillGrid()
    End Sub

    Private Sub Usr_ComboKeresovel1_Load(sender As Object, e As EventArgs) Handles Usr_ComboKeresovel1.Load
    End Sub

    Private Sub Usr_ComboKeresovel1_SelectedValueChanged(sender As Object, e As EventArgs) Handles Usr_ComboKeresovel1.SelectedValueChanged
        FillGrid()
    End Sub

    Private Sub Usr_DatumTolIg1_Load(sender As Object, e As EventArgs) Handles Usr_DatumTolIg1.Load
    End Sub

    Private Sub Usr_DatumTolIg1_Valtoztatva() Handles Usr_DatumTolIg1.Valtoztatva
        FillGrid()
    End Sub

    Private Sub cmd_BizonylatNyomtatása_Click(sender As Object, e As EventArgs) Handles cmd_BizonylatNyomtatása.Click

        ' An upper bound of 3 gives four label slots, indices 0 to 3.
        Dim sCimkek(3) As cls_printing.str_CimkeAdattal

        sCimkek(0).cCimke = lbl_Biztip.Text
        sCimkek(0).cErtek = cmb_Biztip.Text

        sCimkek(1).cCimke = lbl_Tomb.Text
        sCimkek(1).cErtek = cmb_Tomb.Text

        sCimkek(2).cCimke = pt_dic.x("Ügyfél neve") & ":"
        sCimkek(2).cErtek = pt.Strim(Usr_ComboKeresovel1.cmb_Kivalaszt.Text)

        sCimkek(3).cCimke = pt_dic.x("Időszak") & ":"
        sCimkek(3).cErtek = Format(Usr_DatumTolIg1.dtp_UsrTol.Value, "yyyy.MM.dd") & "-" & Format(Usr_DatumTolIg1.dtp_UsrIg.Value, "yyyy.MM.dd")

        pt_print.Sql2Print(cSQL, Text,
                           sCimkek,
                           "",
                           {"Nettó érték KV", "Bruttó érték KV"})
    End Sub
End Class
