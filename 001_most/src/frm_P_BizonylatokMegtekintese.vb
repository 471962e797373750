''' <summary>
''' Shows cash-register vouchers filtered by currency, the registers the user may use, an optional
''' single register and a date range, in an itemized or a per-voucher aggregated grid. Alongside the
''' grid it computes the opening balance, total income, total expense and closing balance for the
''' same filter. Loading is deferred to a timer that runs when the form becomes visible, and lLoaded
''' keeps FillGrid idle until that setup is done. FillGrid caches its last WHERE clause in cEW and
''' skips the queries when the filter has not changed, unless the caller forces a reload. Printing
''' goes through a context menu, and only the newest voucher of a register can be deleted.
''' </summary>
Public Class frm_P_BizonylatokMegtekintese
    Dim dtPt_v_t_hazipenztar_alapadatok As DataTable
    ''' <summary>
    ''' Last WHERE clause loaded into the grid; "-" never matches a built clause, so the next
    ''' FillGrid after a reset always queries.
    ''' </summary>
    Dim cEW As String = "-"
    ''' <summary>
    ''' Stays False until tmr_Load_Tick has filled the combos, so selection events raised during
    ''' that setup do not run FillGrid on half-filled controls.
    ''' </summary>
    Dim lLoaded As Boolean = False
    ''' <summary>
    ''' Ctrl+P clicks the print button, which opens the print menu.
    ''' </summary>
    Private Sub frm_P_BizonylatokMegtekintese_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.P
                    cmd_BizonylatNyomtatása.PerformClick()
            End Select
        End If
    End Sub

    Private Sub frm_P_BizonylatokMegtekintese_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub

    ''' <summary>
    ''' Each time the form is shown, the timer is started; its Tick turns it off again, so setup
    ''' runs once per showing.
    ''' </summary>
    Private Sub frm_P_BizonylatokMegtekintese_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            tmr_Load.Enabled = True
        End If
    End Sub
    Private Sub cmb_Penztar_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Penztar.SelectedIndexChanged
        FillGrid()
    End Sub
    ''' <summary>
    ''' lForced resets the cached clause so the grid reloads even when the filter text is unchanged.
    ''' Every early exit leaves the totals boxes as they were.
    ''' </summary>
    Sub FillGrid(Optional lForced As Boolean = False)
        If Not lLoaded Then Exit Sub
        If lForced Then cEW = "-"
        Dim cT As String = ""


        ErrorProvider1.Clear()
        ' Without a currency nothing is loaded and the error is shown beside the currency label.
        If cmb_Penznem.SelectedValue <= 0 Then
            SetError(lbl_Penznem, ErrorProvider1, x("Pénznem kiválasztása kötelező."))
            Exit Sub
        End If
        cT += "WHERE [Pénznem]='" & Replace(cmb_Penznem.Text, "'", "''") & "' "

        ' An empty permitted list would produce an empty IN list, so loading stops with a hint on
        ' how to enable registers.
        Dim PenztarId As Integer() = ValaszthatoPenztarak2Id(cmb_Penznem.Text)
        If PenztarId.Length = 0 Then
            SetError(lbl_PenztarKivalasztasa, ErrorProvider1, x("A pénztárak használata a Törzsadatok / Házipénztár alapadatok Engedélyek gombjával engedélyezhető."))
            Exit Sub
        End If
        cT += "AND [pt_t_hazipenztar_alapadatok_id] IN " & SQL.Array2WhereInhez(PenztarId) & " "

        If Sval(cmb_Penztar.SelectedValue) > 0 Then cT &= "AND [pt_t_hazipenztar_alapadatok_id]=" & cmb_Penztar.SelectedValue & " "

        ' cT is kept without the date range because the opening-balance query below needs all
        ' movements before the start date.
        Dim cEW2 As String = cT & "AND " & Usr_DatumTolIg1.SqlBetween("Kelt", "") & " "
        If cEW = cEW2 Then
            Exit Sub
        Else
            cEW = cEW2
        End If


        Dolgozom(Me, True)
        ' The amount is signed by multiplying with Irány (1 income, -1 expense, as the totals loop
        ' below reads it). For example, 500 with direction -1 shows as -500. ID is the voucher
        ' header id, so GetID("id") in print and delete refers to the whole voucher.
        If rdo_ListaTeteles.Checked Then Usr_datagridview1.Adatfeltoltes("SELECT [Kelt],[Bizonylat sorszáma],[Kiállította név],[Be/Ki fizető neve],[Készpénzforgalmi jogcím],[Könyvelési számlaszám],[Szöveg],[Összeg]*[Irány] AS [Összeg],[Pénznem],[pt_t_hazipenztar_alapadatok_id],[pt_penztarbizonylat_fejlec_id] AS [Sor],pt_penztarbizonylat_fejlec_id as ID FROM pt_v_penztarbizonylat_tetel " & cEW2 & " ORDER BY [Bizonylat sorszáma] DESC", Nothing, "", Nothing, Nothing, "", "", "", "", False)
        ' Aggregated mode gives one row per voucher header with the signed sum of its items.
        If rdo_ListaOsszevont.Checked Then Usr_datagridview1.Adatfeltoltes("SELECT [Kelt],[Bizonylat sorszáma],[Kiállította név],[Be/Ki fizető neve],SUM([Összeg]*[Irány]) AS [Összeg],[Pénznem],[pt_t_hazipenztar_alapadatok_id],[pt_penztarbizonylat_fejlec_id] as [Sor],pt_penztarbizonylat_fejlec_id as ID FROM pt_v_penztarbizonylat_tetel " & cEW2 & "GROUP BY [Kelt],[Bizonylat sorszáma],[Kiállította név],[Be/Ki fizető neve],[Pénznem],[pt_penztarbizonylat_fejlec_id],[pt_t_hazipenztar_alapadatok_id] ORDER BY [Bizonylat sorszáma] DESC", Nothing, "", Nothing, Nothing, "", "", "", "", False)
        ' Signed sum of all movements dated before the start date, with the same currency and
        ' register filter.
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT SUM([Összeg] * [Irány]) AS [Eredmény] FROM pt_v_penztarbizonylat_tetel " & cT & "AND [Kelt]<'" & SQL.SqlDatum(Usr_DatumTolIg1.dtp_UsrTol.Value, False, False) & "'", False, Nothing)
        Dim lHUF As Boolean = PenznemTizedesekHasznalata(cmb_Penznem.Text)





        ' Starting cash of the same registers is added to the earlier movements. For example,
        ' 10000 starting cash plus +2500 earlier gives an opening balance of 12500.
        Dim dtNyitopenzkeszlet As DataTable = SQL.Sql2DataTable("SELECT SUM([Kezdő pénzkészlet]) AS [Kezdő pénzkészlet] FROM pt_v_t_hazipenztar_alapadatok WHERE [id] IN " & SQL.Array2WhereInhez(PenztarId) & " AND [Pénznem]='" & Replace(cmb_Penznem.Text, "'", "''") & "' " & IIf(cmb_Penztar.SelectedValue > 0, "AND [id]=" & cmb_Penztar.SelectedValue & " ", ""), False, Nothing)
        txt_NyitoPenzkeszlet.Text = PenzKiir(Sval(dt.Rows(0)("Eredmény")) + dtNyitopenzkeszlet.Rows(0)("Kezdő pénzkészlet"), lHUF)

        dt.Dispose()

        ' Unsigned sums per direction. A direction with no rows keeps the zero written just below.
        dt = SQL.Sql2DataTable("SELECT SUM([Összeg]) AS [Eredmény],[Irány] FROM pt_v_penztarbizonylat_tetel " & cEW2 & "GROUP BY [Irány]", False, Nothing)
        txt_OsszesKiadas.Text = PenzKiir(0, lHUF)
        txt_OsszesBevetelezes.Text = PenzKiir(0, lHUF)
        For i = 0 To dt.Rows.Count - 1
            Select Case dt.Rows(i)("Irány")
                Case -1
                    txt_OsszesKiadas.Text = PenzKiir(dt.Rows(i)("Eredmény"), lHUF)
                Case 1
                    txt_OsszesBevetelezes.Text = PenzKiir(dt.Rows(i)("Eredmény"), lHUF)

            End Select
        Next

        ' Recomputed from the formatted text boxes: for example, 12500 + 3000 − 1200 = 14300.
        txt_ZaroPenzkeszlet.Text = PenzKiir(Sval(txt_NyitoPenzkeszlet.Text) + (Sval(txt_OsszesBevetelezes.Text) - Sval(txt_OsszesKiadas.Text)), lHUF)

        Dolgozom(Me, False)
    End Sub

    ''' <summary>
    ''' The query shape changes while the WHERE clause stays the same, so the reload must be forced.
    ''' </summary>
    Private Sub rdo_ListaTeteles_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_ListaTeteles.CheckedChanged
        FillGrid(True)
    End Sub

    Private Sub rdo_ListaOsszevont_CheckedChanged(sender As Object, e As EventArgs) Handles rdo_ListaOsszevont.CheckedChanged
        FillGrid(True)
    End Sub

    Private Sub dtp_Tol_ValueChanged(sender As Object, e As EventArgs)
        FillGrid()
    End Sub

    Private Sub dtp_Ig_ValueChanged(sender As Object, e As EventArgs)
        FillGrid()
    End Sub

    Private Sub chk_Osszesdatum_CheckedChanged(sender As Object, e As EventArgs)
        FillGrid()
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles cmd_BizonylatNyomtatása.Click
        GombhozTartozoMenuMegjelenitese(sender, cmnu_Nyomtatas, True)
    End Sub

    Private Sub cmnu_Nyomtatas_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmnu_Nyomtatas.Opening

    End Sub

    ''' <summary>
    ''' The periodic report needs one concrete register and uses the selected date range.
    ''' </summary>
    Private Sub cmi_IdoszakiPenztarJelentesNyomtatasa_Click(sender As Object, e As EventArgs) Handles cmi_IdoszakiPenztarJelentesNyomtatasa.Click
        If Sval(cmb_Penztar.SelectedValue) > 0 Then
            PenztarJelentesNyomtatasa(cmb_Penztar.SelectedValue, Usr_DatumTolIg1.dtp_UsrTol.Value, Usr_DatumTolIg1.dtp_UsrIg.Value)
        Else
            SetError(lbl_PenztarKivalasztasa, ErrorProvider1, "Nincs kiválasztva pénztár.")
        End If
    End Sub

    Private Sub cmi_BeKiBizonylatNyomtatasa_Click(sender As Object, e As EventArgs) Handles cmi_BeKiBizonylatNyomtatasa.Click
        If Usr_datagridview1.GetID("id") <= 0 Then Exit Sub
        Dim id As Integer = Usr_datagridview1.GetID("id")
        If id <= 0 Then Exit Sub
        PenztarbizonylatNyomtatasa(id, True)
    End Sub

    ''' <summary>
    ''' The timer is disabled first so the setup runs only once. lLoaded is set only after the
    ''' combos are filled, and then the grid is loaded.
    ''' </summary>
    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        tmr_Load.Enabled = False
        TabPage1.Text = Me.Text

        Penznem2Cmb(cmb_Penznem, False, "Összes")
        If cmb_Penztar.Items.Count >= 1 Then cmb_Penztar.SelectedIndex = 0


        lLoaded = True
        FillGrid(False)

    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click

    End Sub

    ''' <summary>
    ''' Only the voucher with the highest id in its register may be deleted. Otherwise the number of
    ''' that last voucher is shown and nothing changes.
    ''' </summary>
    Private Sub cmd_Torles_Click(sender As Object, e As EventArgs) Handles cmd_Torles.Click
        ErrorProvider1.Clear()
        If Usr_datagridview1.GetID("id") <= 0 Then Exit Sub
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT MAX([id]) FROM pt_penztarbizonylat_fejlec WHERE pt_t_hazipenztar_alapadatok_id=" & Usr_datagridview1.GetID("pt_t_hazipenztar_alapadatok_id"), False, Nothing)
        If dt.Rows.Count = 1 Then
            If Usr_datagridview1.GetID("id") <> Sval(dt.Rows(0)(0)) Then
                dt = SQL.Sql2DataTable("SELECT [Bizonylat sorszáma] FROM pt_penztarbizonylat_fejlec WHERE [id]=" & Sval(dt.Rows(0)(0)) & " LIMIT 1", False, Nothing)
                MsgBox(x("A kijelölt sor NEM az utolsó pénztárbizonylat!") & vbCrLf & x("Az utolsó bizonylat sorszáma") & ": " & dt.Rows(0)("Bizonylat sorszáma"), vbExclamation, Me.Text)
                Exit Sub
            Else
                If MsgBox(K(ToolTip1.GetToolTip(cmd_Torles)), vbQuestion + vbYesNo, R(cmd_Torles.Text)) = vbYes Then
                    Dolgozom(Me, True)
                    ' Items and header are removed in one transaction, items first because they
                    ' point to the header.
                    SQL.BeginTransaction(ToolTip1.GetToolTip(sender), IsolationLevel.ReadCommitted, Nothing)
                    SQL.Add2Transaction("DELETE FROM pt_penztarbizonylat_tetel WHERE pt_penztarbizonylat_fejlec_id=" & Usr_datagridview1.GetID("id"), -1, -1, False, "id")
                    SQL.Add2Transaction("DELETE FROM pt_penztarbizonylat_fejlec WHERE id=" & Usr_datagridview1.GetID("id"), -1, -1, False, "id")
                    SQL.EndTransaction()
                    ' A forced reload is needed because the filter itself is unchanged after the
                    ' delete.
                    FillGrid(True)
                    Dolgozom(Me, False)
                End If
            End If


        End If

    End Sub

    Private Sub Usr_DatumTolIg1_Load(sender As Object, e As EventArgs) Handles Usr_DatumTolIg1.Load

    End Sub

    Private Sub Usr_DatumTolIg1_Valtoztatva() Handles Usr_DatumTolIg1.Valtoztatva
        FillGrid()
    End Sub

    ''' <summary>
    ''' A currency change refills the register combo with the permitted registers for that currency.
    ''' It does not call FillGrid directly.
    ''' </summary>
    Private Sub cmb_Penznem_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Penznem.SelectedIndexChanged
        If Sval(cmb_Penznem.SelectedValue) > 0 Then ValaszthatoPenztarak2Cmb(cmb_Penztar, cmb_Penznem.Text, True)
    End Sub
End Class
