''' <summary>
''' A filter dialog collects a date period, a result limit and four optional choices. It then opens
''' frm_x_GrafikonEsTablazat with query parts that group by [Ügyfél neve] and rank by the summed
''' [Tétel bruttó érték HUF]. Loading is deferred: when the form becomes visible, tmr_Load starts,
''' and its tick sets the default period, sets lLoaded and fills the four combo boxes. Each later
''' change of either date refills the combo boxes through KivalasztokFeltoltese. That method also
''' rebuilds cW, the period WHERE clause shared by the combo queries and the report filter.
''' </summary>
Public Class frm_L_LekerdezesSzuro

    ''' <summary>
    ''' Stays False until tmr_Load_Tick has set both dates, so the ValueChanged events raised before
    ''' then run no queries.
    ''' </summary>
    Dim lLoaded As Boolean = False
    Dim cW As String

    Private Sub frm_L_LekerdezesSzuro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TabPage1.Text = Me.Text
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub cmd_Rendben_Click(sender As Object, e As EventArgs) Handles cmd_Rendben.Click

        Dim frm As frm_x_GrafikonEsTablazat

        ErrorProvider1.Clear()
        ' The checks stop at the first failure, so only that control's error is shown.
        If dtp_Tol.Value > dtp_Ig.Value Then pt.SetError(dtp_Ig, ErrorProvider1, "A beállított dátum értékek hibásak!") : Exit Sub

        If pt.ComboBoxUres(cmb_Ugyfel, ErrorProvider1, False, Nothing) Then Exit Sub
        If pt.ComboBoxUres(cmb_Helyseg, ErrorProvider1, False, Nothing) Then Exit Sub
        If pt.ComboBoxUres(cmb_Orszag, ErrorProvider1, False, Nothing) Then Exit Sub
        If pt.ComboBoxUres(cmb_TermekVagySzolgaltatas, ErrorProvider1, False, Nothing) Then Exit Sub

        frm = New frm_x_GrafikonEsTablazat
        frm.Text = Me.Text
        ' cW already opens the WHERE clause and ends with a space, so each chosen value appends
        ' its own AND term. SelectedIndex 0 adds nothing, so with all four boxes at index 0 the
        ' filter is just the period.
        frm.cSQL_cWhereKifejezes = cW & IIf(cmb_Ugyfel.SelectedIndex > 0, "AND [Ügyfél neve]='" & pt.SqlT(cmb_Ugyfel.Text, -1, -1) & "' ", "") &
                                        IIf(cmb_Helyseg.SelectedIndex > 0, "AND [Ügyfél település]='" & pt.SqlT(cmb_Helyseg.Text, -1, -1) & "' ", "") &
                                        IIf(cmb_Orszag.SelectedIndex > 0, "AND [Ügyfél ország]='" & pt.SqlT(cmb_Orszag.Text, -1, -1) & "' ", "") &
                                        IIf(cmb_TermekVagySzolgaltatas.SelectedIndex > 0, "AND [Tétel megnevezés]='" & pt.SqlT(cmb_TermekVagySzolgaltatas.Text, -1, -1) & "' ", "")
        frm.aSQL_GroupByMezok = {"[Ügyfél neve]"}

        frm.aSQL_OrderByMezok = {"SUM([Tétel bruttó érték HUF]) DESC"}
        ' For example, a limit of 10 keeps the 10 [Ügyfél neve] groups with the highest summed
        ' value, given the descending order above.
        frm.nSQL_LIMIT = Convert.ToInt32(nud_Limit.Value)
        frm.cSzuresSzoveges = "Időszak: " & Format(dtp_Tol.Value, "yyyy.MM.dd") & "-" & Format(dtp_Ig.Value, "yyyy.MM.dd") & ", Ügyfél neve=" & cmb_Ugyfel.Text & ", Ügyfél település=" & cmb_Helyseg.Text & ", Ügyfél ország=" & cmb_Orszag.Text & ", Tétel megnevezés=" & cmb_TermekVagySzolgaltatas.Text & "."
        frm.cXTengelyCime = "Ügyfél neve"
        frm.cYTengelyCime = "HUF"
        pt.ShowForm(frm, frm.ToolTip1, pt.frm_Main_ref, Nothing, False, True)
        Close()
    End Sub

    Private Sub frm_L_LekerdezesSzuro_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' The timer is re-enabled each time the form becomes visible, so the default dates and the
        ' lists are reset on every showing.
        If Me.Visible Then tmr_Load.Enabled = True
    End Sub

    Private Sub KivalasztokFeltoltese()
        If Not lLoaded Then Exit Sub

        pt.Dolgozom(Me, True)

        ' Kept in the field because cmd_Rendben_Click reuses it, and rebuilt on every date change
        ' so it always matches the current period.
        cW = "WHERE [Kelt]>='" & pt.SQL.SqlDatum(dtp_Tol.Value, False, False) & "' AND [Kelt]<='" & pt.SQL.SqlDatum(dtp_Ig.Value, True, False) & "' "

        pt.SQL.Sql2ComboBox("SELECT DISTINCT [Ügyfél neve],1 FROM pt_m_bizonylat_fej " & cW & "AND [pt_x_bizonylattipus_id]=" & bizonylattipus.számla & " AND [Ügyfél neve]<>'' ORDER BY [Ügyfél neve]", cmb_Ugyfel, Nothing, True, "", "Összes")
        pt.SQL.Sql2ComboBox("SELECT DISTINCT [Ügyfél település],1 FROM pt_m_bizonylat_fej " & cW & "AND [pt_x_bizonylattipus_id]=" & bizonylattipus.számla & " AND [Ügyfél település]<>'' ORDER BY [Ügyfél település]", cmb_Helyseg, Nothing, True, "", "Összes")
        pt.SQL.Sql2ComboBox("SELECT DISTINCT [Ügyfél ország],1 FROM pt_m_bizonylat_fej " & cW & "AND [pt_x_bizonylattipus_id]=" & bizonylattipus.számla & " AND [Ügyfél ország]<>'' ORDER BY [Ügyfél ország]", cmb_Orszag, Nothing, True, "", "Összes")
        pt.SQL.Sql2ComboBox("SELECT DISTINCT [Tétel megnevezés],1 FROM pt_v_m_bizonylat_tetel " & cW & "AND [pt_x_bizonylattipus_id]=" & bizonylattipus.számla & " AND [Tétel megnevezés]<>'' ORDER BY [Tétel megnevezés]", cmb_TermekVagySzolgaltatas, Nothing, True, "", "Összes")

        pt.Dolgozom(Me, False)
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' Disabled first so that each enabling produces a single tick.
        tmr_Load.Enabled = False
        If pt.Fejlesztes() Then dtp_Tol.Value = Now.AddMonths(-12) Else dtp_Tol.Value = Now.AddMonths(-1)
        dtp_Ig.Value = Now
        lLoaded = True
        KivalasztokFeltoltese()
    End Sub

    Private Sub dtp_Tol_ValueChanged(sender As Object, e As EventArgs) Handles dtp_Tol.ValueChanged

        KivalasztokFeltoltese()

    End Sub

    Private Sub dtp_Ig_CloseUp(sender As Object, e As EventArgs) Handles dtp_Ig.CloseUp

    End Sub

    Private Sub dtp_Ig_ValueChanged(sender As Object, e As EventArgs) Handles dtp_Ig.ValueChanged

        KivalasztokFeltoltese()

    End Sub
End Class
