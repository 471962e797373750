''' <summary>
''' Shows net movement quantities per item and unit for a chosen period, summed per partner unless
''' one partner is selected, and can print the same result. Loading is put off to a timer that is
''' armed each time the form becomes visible. The timer fills the four filter combos, sets lLoaded,
''' then runs FillGrid. Every filter change reruns FillGrid, which rebuilds cSQL. Printing reuses
''' that last cSQL, with captions taken from the filter controls.
''' </summary>
Public Class frm_R_UgyfelreOsszesitettMozgasok
    ''' <summary>
    ''' Stays False until the combos are filled, so selection events raised while filling them don't
    ''' run FillGrid on half-set filters.
    ''' </summary>
    Dim lLoaded As Boolean = False
    Dim cSQL As String = ""
    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub

#Region "Feltöltések"
    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' Switched off first so each showing of the form loads only once.
        tmr_Load.Enabled = False
        pt.SQL.Sql2ComboBox("SELECT [Raktár elnevezése],[id] FROM pt_t_raktarak ORDER BY [Raktár elnevezése]", cmb_Raktar, Nothing, True, "", "Összes")
        pt.FillUgyfelCombo(usrcmb_Ugyfel, True, "", "")
        pt.SQL.Sql2ComboBox("SELECT [Irány],[id] FROM pt_x_irany WHERE [id]=1 OR [id]=-1 ORDER BY [Irány]", cmb_Irany, Nothing, True, "", "Összes")
        pt.SQL.Sql2ComboBox("SELECT [Tétel csoport],[id] FROM pt_t_tetel_csoport ORDER BY [Tétel csoport]", cmb_Tetelcsoport, Nothing, True, "", "Összes")
        lLoaded = True
        FillGrid()
    End Sub
    Private Sub FillGrid()
        If Not lLoaded Then Exit Sub
        Dim sOrder As String = ""
        cSQL = ""
        ' With one partner chosen, every row would have the same partner name, so that column is
        ' left out of both SELECT and GROUP BY.
        If usrcmb_Ugyfel.SelectedValue > 0 Then
        Else
            sOrder += "[Partner ügyfél neve],"
        End If
        ' sOrder feeds both SELECT and GROUP BY, so the two column lists always match.
        sOrder += "[Tétel megnevezés],[Mértékegység] "
        ' Each quantity is multiplied by its direction (1 or -1), giving a net figure: 10 in and 4
        ' out sum to 10*1 + 4*(-1) = 6.
        cSQL += "SELECT " + sOrder + ",SUM([Mennyiség]*[Irány]) AS [Mennyiség] "
        cSQL += "FROM pt_v_raktar_mozgas_tetel "
        cSQL += "WHERE " + Usr_DatumTolIg1.SqlBetween("Kelt", "") + " "
        If cmb_Raktar.SelectedValue > 0 Then cSQL += "AND [Alap pt_t_raktarak_id]=" & cmb_Raktar.SelectedValue & " "
        If usrcmb_Ugyfel.SelectedValue > 0 Then
            cSQL += "AND [Partner pt_t_ugyfel_id]=" & usrcmb_Ugyfel.SelectedValue & " "
        Else
            ' Without a chosen partner, rows with partner id 0 are left out.
            cSQL += "AND [Partner pt_t_ugyfel_id]<>0  "
        End If
        ' Tests the index, not the value, because direction -1 would fail a "> 0" test; index 0
        ' means no direction filter.
        If cmb_Irany.SelectedIndex > 0 Then cSQL += "AND [Irány]=" & cmb_Irany.SelectedValue & " "
        If cmb_Tetelcsoport.SelectedValue > 0 Then cSQL += "AND [pt_t_tetel_csoport_id]=" & cmb_Tetelcsoport.SelectedValue & " "
        cSQL += "GROUP BY " + sOrder + " "
        Usr_datagridview1.Adatfeltoltes(cSQL, Nothing, "", Nothing, Nothing, "", "", "", "", False)
    End Sub
#End Region
    Private Sub frm_R_UgyfelreOsszesitettMozgasok_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub frm_R_UgyfelreOsszesitettMozgasok_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Re-armed on each showing, so the combos and grid reload whenever the form reappears.
        If Me.Visible = True Then tmr_Load.Enabled = True
    End Sub

    Private Sub cmb_Raktar_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Raktar.SelectedIndexChanged
        FillGrid()
    End Sub

    Private Sub Usr_DatumTolIg1_Valtoztatva() Handles Usr_DatumTolIg1.Valtoztatva
        FillGrid()
    End Sub

    Private Sub cmb_Irany_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Irany.SelectedIndexChanged
        FillGrid()
    End Sub

    Private Sub usrcmb_Ugyfel_SelectedValueChanged(sender As Object, e As EventArgs) Handles usrcmb_Ugyfel.SelectedValueChanged
        FillGrid()
    End Sub
#Region "Nyomtatás"
    Private Sub cmd_BizonylatNyomtatása_Click(sender As Object, e As EventArgs) Handles cmd_BizonylatNyomtatása.Click
        ' Disabled while printing so a second click can't start another run.
        cmd_BizonylatNyomtatása.Enabled = False
        pt.Dolgozom(Me, True)
        ' Holds five caption/value pairs, indexes 0 to 4, one for each filter.
        Dim oPar(4) As cls_printing.str_CimkeAdattal
        oPar(0).cCimke = lbl_Raktar.Text
        oPar(0).cErtek = pt.Strim(cmb_Raktar.Text, "", False)
        oPar(1).cCimke = pt_dic.x("Időszak") + ":"
        ' The date range is printed only when the "no date filter" box is unchecked.
        If Usr_DatumTolIg1.chk_NeLegyenDatumSzures.CheckState = CheckState.Unchecked Then
            oPar(1).cErtek = Format(Usr_DatumTolIg1.dtp_UsrTol.Value, "yyyy.MM.dd") + "-" + Format(Usr_DatumTolIg1.dtp_UsrIg.Value, "yyyy.MM.dd")
        Else
            oPar(1).cErtek = "Összes"
        End If
        oPar(2).cCimke = usrcmb_Ugyfel.lbl_Kivalaszt.Text
        oPar(2).cErtek = pt.Strim(usrcmb_Ugyfel.cmb_Kivalaszt.Text, "", False)
        oPar(3).cCimke = lbl_Irany.Text
        oPar(3).cErtek = pt.Strim(cmb_Irany.Text, "", False)
        oPar(4).cCimke = lbl_Tetelcsoport.Text
        oPar(4).cErtek = pt.Strim(cmb_Tetelcsoport.Text, "", False)
        ' Prints cSQL as last built by FillGrid.
        pt_print.Sql2Print(cSQL, Me.Text, oPar, "", Nothing, False, Nothing, Nothing, False, Nothing, 0, False, Nothing, "", Nothing, False, "")
        pt.Dolgozom(Me, False)
        cmd_BizonylatNyomtatása.Enabled = True
    End Sub
#End Region

    Private Sub cmb_Tetelcsoport_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Tetelcsoport.SelectedIndexChanged
        FillGrid()
    End Sub
End Class
