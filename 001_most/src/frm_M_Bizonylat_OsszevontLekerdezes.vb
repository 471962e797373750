''' <summary>
''' Shows summed quantity, net and gross values from pt_v_m_bizonylat_tetel, grouped by item name,
''' item group or customer name, and filtered by date range, document type, block and currency.
''' Showing the form starts a one-shot timer whose tick fills the filter controls and then calls
''' FillGrid. Every filter change also calls FillGrid. FillGrid builds the grid query from the cSUM,
''' cWHERE and cGRP fields, loads the grid and the chart, and calls OsszesenSzamol. OsszesenSzamol
''' reuses cSUM and cWHERE for the total boxes and runs again whenever the grid's own filter
''' changes.
''' </summary>
Public Class frm_M_Bizonylat_OsszevontLekerdezes
    ''' <summary>
    ''' Stays False until the timer has filled every filter control, so change events raised while
    ''' filling do not reach the query building in FillGrid.
    ''' </summary>
    Dim lLoaded As Boolean = False
    Dim cSQL, cSUM, cWHERE, cGRP As String

    Private Sub cmd_Megsem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub

    Private Sub tmr_Load_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_Load.Tick
        ' The timer is switched off first, so the setup runs once each time the form becomes
        ' visible.
        Me.tmr_Load.Enabled = False

        'Dátumok beállítása
        dtp_Tol.Value = DateAdd(DateInterval.Month, -1, Now)
        dtp_Ig.Value = Now

        'Bizonylat típusok feltöltése
        pt.BizonylatTipusokFelolvasasaCmbbe(Me.cmb_BizonylatTipusok, False, "Összes")

        Me.cmb_Osszevonas.Items.Clear()
        Me.cmb_Osszevonas.Items.Add("Tétel megnevezés")
        Dim dt As DataTable = pt.SQL.Sql2DataTable("SELECT COUNT(*) FROM pt_t_tetel_csoport")
        ' The item-group option is offered only when pt_t_tetel_csoport has at least one row.
        If pt.Sval(dt.Rows(0).Item(0)) > 0 Then Me.cmb_Osszevonas.Items.Add("Tétel csoport")
        Me.cmb_Osszevonas.Items.Add("Ügyfél neve")
        Me.cmb_Osszevonas.SelectedIndex = 0

        'Penznemek feltöltése
        pt.SQL.Sql2ComboBox("SELECT DISTINCT [Pénznem],0 FROM pt_t_penznemekesbankszamlak ORDER BY [Pénznem]", Me.cmb_Penznem, Nothing, True, "", "Összes")

        lLoaded = True
        FillGrid()

    End Sub

    Private Sub frm_M_Bizonylat_TetelreOsszevontLekerdezes_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frm_M_Bizonylat_TetelreOsszevontLekerdezes_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            ' Setup is left to the timer, so it runs after the form is already visible rather than
            ' inside the event.
            tmr_Load.Enabled = True
        End If
    End Sub

    Private Sub cmb_Tomb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Tomb.SelectedIndexChanged
        FillGrid()
    End Sub

    Private Sub cmb_BizonylatTipusok_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_BizonylatTipusok.SelectedIndexChanged
        Dim cSQL As String
        ' This local cSQL shadows the field, so the query stored there by FillGrid is left alone.
        ' The block list is limited to active, unmodified blocks of the chosen document type that
        ' pass the rule from CsoportEgedelyTombokre.
        cSQL = "SELECT [Tömb elnevezése],[id] FROM pt_t_bizonylat_tombok WHERE [pt_x_bizonylattipus_id]=" & pt.Sval(Me.cmb_BizonylatTipusok.SelectedValue) & " AND [Aktív]=TRUE AND [Módosítva]=FALSE AND " & pt.CsoportEgedelyTombokre("id") & " ORDER BY 1"
        pt.SQL.Sql2ComboBox(cSQL, Me.cmb_Tomb, Nothing, True, "", "Összes")
        ' An empty list means no block passed the filter, and the error icon on the block combo
        ' shows this.
        If Me.cmb_Tomb.Items.Count = 0 Then
            pt.SetError(Me.cmb_Tomb, Me.ErrorProvider1, "Önnek nincs jogosultásga egyetlen tömb megtekintéséhez sem.")
        Else
            ErrorProvider1.Clear()
        End If
        FillGrid()
    End Sub

    Public Sub FillGrid()
        ' Keeps the last grid query between calls, so an unchanged filter does not query the
        ' database again.
        Static cTorzs As String = ""
        If Not lLoaded Then Exit Sub
        pt.Dolgozom(Me, True)

        '' In the next block, builds the sql cmd

        Me.cSUM = "SUM([Mennyiség]) AS [Mennyiség],SUM([Tétel nettó érték KV]) AS [Tétel nettó érték KV],SUM([Tétel bruttó érték KV]) AS [Tétel bruttó érték KV] "

        ' Rows with tmp set are always left out, and both date bounds are inclusive.
        Me.cWHERE = "WHERE [tmp]=false "
        Me.cWHERE &= "AND [Kelt]>='" & pt.SQL.SqlDatum(dtp_Tol.Value) & "' AND [Kelt]<='" & pt.SQL.SqlDatum(dtp_Ig.Value) & "' "
        Me.cWHERE &= "AND [pt_x_bizonylattipus_id]=" & pt.Sval(Me.cmb_BizonylatTipusok.SelectedValue) & " "
        ' Index 0 adds no currency condition, so the first entry in the list means all currencies.
        If Me.cmb_Penznem.SelectedIndex > 0 Then
            cWHERE &= "AND [Pénznem]='" & pt.SqlT(Me.cmb_Penznem.Text) & "' "
        End If
        If Me.cmb_Tomb.SelectedIndex > 0 Then cWHERE &= "AND [Tömb elnevezése]='" & pt.SqlT(Me.cmb_Tomb.Text) & "' "

        ' The selected text is used directly as a column name, so each entry in cmb_Osszevonas
        ' must match a column of the view.
        Me.cGRP = "[" & Me.cmb_Osszevonas.Text & "] "

        Me.cSQL = ""
        Me.cSQL &= "SELECT " & Me.cGRP & "," & Me.cSUM
        Me.cSQL &= "FROM pt_v_m_bizonylat_tetel "
        Me.cSQL &= Me.cWHERE
        Me.cSQL &= "GROUP BY " & Me.cGRP

        ' Ha nem változott a cmd, nem kérdezzük újra le az adatokat a DB-ből
        If cTorzs = Me.cSQL Then
            pt.Dolgozom(Me, False)
            Exit Sub
        End If
        ' The grid query is stored before Me.cSQL is reused below.
        cTorzs = Me.cSQL

        '' From this line adatfeltoltese

        Me.Usr_datagridview1.Adatfeltoltes(Me.cSQL)

        'Grafikon feltöltése
        cSQL = ""
        ' Me.cSQL now becomes the chart query, which has one series of gross sums per group. After
        ' FillGrid returns, the field holds this query and not the grid query.
        cSQL &= "SELECT [" & Me.cmb_Osszevonas.Text & "],SUM([Tétel bruttó érték KV]) AS [Tétel bruttó érték KV] "
        cSQL &= "FROM pt_v_m_bizonylat_tetel "
        cSQL &= Me.cWHERE
        cSQL &= "GROUP BY [" & Me.cmb_Osszevonas.Text & "]"
        ' OsszesenSzamol runs after cWHERE and cSUM have been set for this call.
        OsszesenSzamol()

        Dim dt As DataTable = pt.SQL.Sql2DataTable(Me.cSQL)
        Me.Usr_GrafikonMegjelenito1.Megjegyzes("Szűrés: " & Me.cmb_BizonylatTipusok.Text & "/" & Me.cmb_Tomb.Text & ", " & Format(dtp_Tol.Value, "yyyy.MM.dd") & "-" & Format(dtp_Ig.Value, "yyyy.MM.dd") & "  ")
        Me.Usr_GrafikonMegjelenito1.GrafikonFeltoltes(dt, "Összevont forgalmi adatok", Me.cmb_Osszevonas.Text, "Tétel bruttó érték HUF", True, True, False)

        pt.Dolgozom(Me, False)

    End Sub

    Private Sub cmb_Penznem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_Penznem.SelectedIndexChanged
        FillGrid()
    End Sub

    Private Sub dtp_Tol_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtp_Tol.CloseUp
        FillGrid()
    End Sub

    Private Sub dtp_Tol_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtp_Tol.ValueChanged

    End Sub

    Private Sub dtp_Ig_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtp_Ig.CloseUp
        FillGrid()
    End Sub

    Private Sub dtp_Ig_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtp_Ig.ValueChanged
        FillGrid()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_Osszevonas.SelectedIndexChanged
        FillGrid()
    End Sub

    Private Sub Usr_datagridview1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Usr_datagridview1.Load

    End Sub

    Private Sub Usr_datagridview1_SzuresMegvaltozott() Handles Usr_datagridview1.SzuresMegvaltozott
        OsszesenSzamol()
    End Sub

    Sub OsszesenSzamol()
        Dim dt As DataTable
        Dim s As String

        ' Strips the keyword so the outer filter can be wrapped in brackets and joined with the
        ' grid's inner filter.
        s = Replace(Me.cWHERE, "WHERE ", "")
        ' For example, an outer condition A and an inner condition B give "(A) AND (B)", so the
        ' totals match only the rows still visible in the grid.
        If Me.Usr_datagridview1.cWHERE_BELSO <> "" Then s = "(" & s & ") AND (" & Me.Usr_datagridview1.cWHERE_BELSO & ")"
        dt = pt.SQL.Sql2DataTable("SELECT " & Me.cSUM & " FROM pt_v_m_bizonylat_tetel WHERE " & s)
        If dt.Rows.Count = 0 Then
            Me.txt_Netto.Text = "0.00"
            Me.txt_Brutto.Text = "0.00"
        Else
            Me.txt_Netto.Text = pt.PenzKiir(pt.Sval(dt.Rows(0).Item("Tétel nettó érték KV")), True)
            Me.txt_Brutto.Text = pt.PenzKiir(pt.Sval(dt.Rows(0).Item("Tétel bruttó érték KV")), True)
        End If
        ' VAT is derived as gross minus net. For example, 1270 gross and 1000 net give 270.
        Me.txt_Afa.Text = pt.PenzKiir(pt.Sval(dt.Rows(0).Item("Tétel bruttó érték KV")) - pt.Sval(dt.Rows(0).Item("Tétel nettó érték KV")), True)
    End Sub

End Class
