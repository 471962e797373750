' A form that lists income and expense documents from the view
' pt_v_bevetel_es_kiadas_tartozik_kovetel, filtered by a date range, an optional client and an
' optional currency. The data fills four grids: one row per document, totals per client and
' currency, totals per currency, and an opening balance per currency for rows dated before the
' range start. Loading waits for a timer that starts when the form becomes visible, and lLoaded
' keeps Fillgrid from running while the filter controls are still being filled. Fillgrid stores
' its WHERE clause in cW, and the single-client print reuses it. A button opens a menu with two
' printed balance statements, and both require a specific currency.
Imports Devart.Data.PostgreSql

Public Class frm_l_BevetelekEsKiadasokBizonylatonkent
    ''' <summary>
    ''' Set only after the filter controls are filled, so change events raised during that filling
    ''' run no queries.
    ''' </summary>
    Dim lLoaded As Boolean = False

    Private Sub cmd_Megsem_Click(sender As System.Object, e As System.EventArgs) Handles cmd_Megsem.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frm_l_BevetelekEsKiadasokBizonylatonkent_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frm_l_BevetelekEsKiadasokBizonylatonkent_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Loading is deferred to the timer so the form can appear first.
        If Me.Visible Then tmr_Load.Enabled = True
    End Sub

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' The timer is switched off first so each time the form is shown it loads only once.
        tmr_Load.Enabled = False
        Usr_DatumTolIg1.UtóbbiEgyHónaposIdőszak()

        FillUgyfelCombo(UsrCmb_Ugyfel, True, "", "")
        Penznem2Cmb(cmb_Penznem, True, "Összes")
        ' lLoaded is set only after both combos are filled, and then one explicit refresh runs
        ' with the final filter values.
        lLoaded = True
        Fillgrid()
    End Sub

    Private Sub UsrCmb_Ugyfel_Load(sender As Object, e As EventArgs) Handles UsrCmb_Ugyfel.Load

    End Sub

    Private Sub UsrCmb_Ugyfel_SelectedValueChanged(sender As Object, e As EventArgs) Handles UsrCmb_Ugyfel.SelectedValueChanged
        Fillgrid()
    End Sub

    ''' <summary>
    ''' Holds the WHERE clause from the most recent Fillgrid, so it reflects the filters as they
    ''' were at the last refresh.
    ''' </summary>
    Dim cW As String

    ''' <summary>
    ''' Builds one shared filter, runs the same view through four queries and fills each grid. The
    ''' client combo, currency combo and date control all call this on change, so the grids and cW
    ''' follow every filter edit.
    ''' </summary>
    Private Sub Fillgrid()
        If Not lLoaded Then Exit Sub
        Dolgozom(Me, True)
        Dim SQLb As String = ""
        Dim SQLu As String = ""
        Dim SQLp As String = ""
        cW = ""

        SQLb &= "SELECT [Kelt],[Irány],[Bizonylat sorszám],[Ügyfél ID],[Ügyfél neve],[Pénznem],[Követel nettó érték],[Követel bruttó érték],[Tartozik nettó érték],[Tartozik bruttó érték],[Fizetési mód],[Fizetési határidő],[Kifizetett összeg],[Egyenleg],[Árfolyam],[Egyenleg HUF] "
        SQLb &= "FROM pt_v_bevetel_es_kiadas_tartozik_kovetel "

        ' The clause always begins with the date condition, so the optional client and currency
        ' parts can be appended with AND.
        cW = "WHERE " & Usr_DatumTolIg1.SqlBetween("Kelt", "")
        ' A value above zero means a client is chosen. Otherwise every client is included.
        If UsrCmb_Ugyfel.SelectedValue > 0 Then cW &= "AND [Ügyfél ID]=" & UsrCmb_Ugyfel.SelectedValue & " "
        ' Index 0 is the "Összes" entry added in tmr_Load_Tick, so only a later index narrows the
        ' rows to one currency.
        If cmb_Penznem.SelectedIndex > 0 Then cW &= "AND [Pénznem]='" & SqlT(cmb_Penznem.Text, -1, -1) & "' "

        UsrGrd_Bizonylatonkent.Adatfeltoltes(SQLb & cW, Nothing, "", {"Egyenleg HUF"}, Nothing, "", "", "", "", False)

        ' Grouping by currency as well as by client keeps amounts in different currencies from
        ' being added together.
        SQLu &= "SELECT [Ügyfél ID],[Ügyfél neve],[Pénznem],SUM([Követel nettó érték]) AS [Követel nettó érték],SUM([Követel bruttó érték]) AS [Követel bruttó érték],SUM([Tartozik nettó érték]) AS [Tartozik nettó érték],SUM([Tartozik bruttó érték]) AS [Tartozik bruttó érték],SUM([Kifizetett összeg]) AS [Kifizetett összeg],SUM([Egyenleg]) AS [Egyenleg],SUM([Egyenleg HUF]) AS [Egyenleg HUF] "
        SQLu &= "FROM pt_v_bevetel_es_kiadas_tartozik_kovetel "
        SQLu &= cW
        SQLu &= "GROUP BY [Ügyfél ID],[Ügyfél neve],[Pénznem] "

        UsrGrd_Ugyfelenkent.Adatfeltoltes(SQLu, Nothing, "", {"Egyenleg HUF"}, Nothing, "", "", "", "", False)

        SQLp &= "SELECT [Pénznem],SUM([Követel nettó érték]) AS [Követel nettó érték],SUM([Követel bruttó érték]) AS [Követel bruttó érték],SUM([Tartozik nettó érték]) AS [Tartozik nettó érték],SUM([Tartozik bruttó érték]) AS [Tartozik bruttó érték],SUM([Kifizetett összeg]) AS [Kifizetett összeg],SUM([Egyenleg]) AS [Egyenleg],SUM([Egyenleg HUF]) AS [Egyenleg HUF] "
        SQLp &= "FROM pt_v_bevetel_es_kiadas_tartozik_kovetel "
        SQLp &= cW
        SQLp &= "GROUP BY [Pénznem] "

        UsrGrd_Penznemre.Adatfeltoltes(SQLp, Nothing, "", {"Egyenleg HUF"}, Nothing, "", "", "", "", False)

        Dim SQLe As String
        ' Takes rows strictly before the start date and applies the client filter but not the
        ' currency filter, so the grid shows the opening balance of every currency.
        SQLe = "SELECT [Pénznem],SUM([Egyenleg]) AS [Egyenleg] FROM pt_v_bevetel_es_kiadas_tartozik_kovetel WHERE [Kelt]<'" & SQL.SqlDatum(Usr_DatumTolIg1.dtp_UsrTol.Value, False, True) & "' " & IIf(UsrCmb_Ugyfel.SelectedValue > 0, "AND [Ügyfél ID]=" & UsrCmb_Ugyfel.SelectedValue & " ", "") & "GROUP BY [Pénznem]"
        usrgrd_Egyenleg.Adatfeltoltes(SQLe, Nothing, "", Nothing, Nothing, "", "", "", "", False)


        Dolgozom(Me, False)
    End Sub


    Private Sub Usr_DatumTolIg1_Load(sender As Object, e As EventArgs) Handles Usr_DatumTolIg1.Load

    End Sub

    Private Sub Usr_DatumTolIg1_Valtoztatva() Handles Usr_DatumTolIg1.Valtoztatva
        Fillgrid()
    End Sub

    Private Sub usrgrd_Egyenleg_Load(sender As Object, e As EventArgs) Handles usrgrd_Egyenleg.Load

    End Sub



    ''' <summary>
    ''' Prints one client's statement for the period. A client must be chosen, and the "Összes"
    ''' entry is rejected with an error shown beside the currency combo.
    ''' </summary>
    Private Sub EgyenlegközlőEgyÜgfyélreToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EgyenlegközlőEgyÜgfyélreToolStripMenuItem.Click
        ErrorProvider1.Clear()
        If UsrCmb_Ugyfel.NincsKivalasztva() Then Exit Sub
        If cmb_Penznem.SelectedIndex = 0 Then
            SetError(cmb_Penznem, ErrorProvider1, x("Pénznem kiválasztása kötelező!"))
            Exit Sub
        End If

        Dolgozom(Me, True)
        ' Opening balance: the sum over this client's rows in this currency dated before the range
        ' start.
        Dim dtnyit_eg As DataTable = SQL.Sql2DataTable("SELECT SUM([Egyenleg]) AS [Egyenleg] FROM pt_v_bevetel_es_kiadas_tartozik_kovetel WHERE [Kelt]<'" & SQL.SqlDatum(Usr_DatumTolIg1.dtp_UsrTol.Value, False, True) & "' AND [Ügyfél ID]=" & UsrCmb_Ugyfel.SelectedValue & " AND [Pénznem]='" & SqlT(cmb_Penznem.Text, -1, -1) & "' ", False, Nothing)
        ' The period sum reuses cW. Every filter change refreshes cW, so it carries the same
        ' client and currency checked above.
        Dim dtzar_eg As DataTable = SQL.Sql2DataTable("SELECT SUM([Egyenleg]) AS [Egyenleg] FROM pt_v_bevetel_es_kiadas_tartozik_kovetel " & cW, False, Nothing)
        ' The header has four label and value pairs: client, period, currency and opening balance.
        Dim aFejlecAdatok(3) As cls_printing.str_CimkeAdattal
        aFejlecAdatok(0).cCimke = R(UsrCmb_Ugyfel.lbl_Kivalaszt.Text)
        aFejlecAdatok(0).cErtek = UsrCmb_Ugyfel.cmb_Kivalaszt.Text
        aFejlecAdatok(1).cCimke = x("Időszak") & ":"
        aFejlecAdatok(1).cErtek = Format(Usr_DatumTolIg1.dtp_UsrTol.Value, "yyyy.MM.dd") & "-" & Format(Usr_DatumTolIg1.dtp_UsrIg.Value, "yyyy.MM.dd")
        aFejlecAdatok(2).cCimke = x("Pénznem") & ":"
        aFejlecAdatok(2).cErtek = cmb_Penznem.Text
        aFejlecAdatok(3).cCimke = x("Nyitó egyenleg") & ":"
        aFejlecAdatok(3).cErtek = PenzKiir(CDbl(Sval(dtnyit_eg.Rows(0)(0))), True)

        Dim sqlb As String = ""
        sqlb &= "SELECT [Kelt],[Bizonylat sorszám],[Követel bruttó érték],[Tartozik bruttó érték],[Kifizetett összeg],[Egyenleg] "
        sqlb &= "FROM pt_v_bevetel_es_kiadas_tartozik_kovetel "
        sqlb &= "WHERE " & Usr_DatumTolIg1.SqlBetween("Kelt", "") & " "
        sqlb &= "AND [Ügyfél ID]=" & UsrCmb_Ugyfel.SelectedValue & " "
        sqlb &= "AND [Pénznem]='" & SqlT(cmb_Penznem.Text, -1, -1) & "' "
        ' Sorting by date and then document number prints the statement in chronological order.
        sqlb &= "ORDER BY [Kelt],[Bizonylat sorszám] "

        ' The closing balance is the opening sum plus the period sum. For example, an opening
        ' balance of 1000 and a period sum of 250 give 1250, which is printed with the currency
        ' name below the list.
        Sql2Print(sqlb, EgyenlegközlőEgyÜgfyélreToolStripMenuItem.Text, aFejlecAdatok, "Záró egyenleg: " & PenzKiir(CDbl(Sval(dtnyit_eg.Rows(0)(0)) + Sval(dtzar_eg.Rows(0)(0))), True) & " " & cmb_Penznem.Text, {"Követel bruttó érték", "Tartozik bruttó érték", "Kifizetett összeg", "Egyenleg"}, False, Nothing, Nothing, False, Nothing, 0, False, Nothing, "", Nothing, False, "")
        Dolgozom(Me, False)
    End Sub

    Private Sub cmd_BizonylatNyomtatása_Click(sender As Object, e As EventArgs) Handles cmd_BizonylatNyomtatása.Click
        ' The button only shows the context menu that holds the two print items.
        GombhozTartozoMenuMegjelenitese(sender, ContextMenuStrip1, True)
    End Sub

    Private Sub cmb_Penznem_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Penznem.SelectedIndexChanged
        Fillgrid()
    End Sub

    ''' <summary>
    ''' Prints the period balance of every client in one currency. The client selection is ignored
    ''' here, but a currency must be chosen.
    ''' </summary>
    Private Sub ÖsszesitettEgyenlegToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÖsszesitettEgyenlegToolStripMenuItem.Click
        ErrorProvider1.Clear()
        If cmb_Penznem.SelectedIndex = 0 Then
            SetError(cmb_Penznem, ErrorProvider1, x("Pénznem kiválasztása kötelező!"))
            Exit Sub
        End If

        Dolgozom(Me, True)
        ' The opening balance covers all clients: rows in this currency dated before the range
        ' start.
        Dim dtnyit_eg As DataTable = SQL.Sql2DataTable("SELECT SUM([Egyenleg]) AS [Egyenleg] FROM pt_v_bevetel_es_kiadas_tartozik_kovetel WHERE [Kelt]<'" & SQL.SqlDatum(Usr_DatumTolIg1.dtp_UsrTol.Value, False, True) & "' AND [Pénznem]='" & SqlT(cmb_Penznem.Text, -1, -1) & "' ", False, Nothing)
        ' Filters by the date range and currency only, like the other queries here.
        Dim dtzar_eg As DataTable = SQL.Sql2DataTable("SELECT SUM([Egyenleg]) AS [Egyenleg] FROM pt_v_bevetel_es_kiadas_tartozik_kovetel WHERE " & Usr_DatumTolIg1.SqlBetween("Kelt", "") & " AND [Pénznem]='" & SqlT(cmb_Penznem.Text, -1, -1) & "' ", False, Nothing)
        ' The header has three pairs, because no client row applies here.
        Dim aFejlecAdatok(2) As cls_printing.str_CimkeAdattal
        aFejlecAdatok(0).cCimke = x("Időszak") & ":"
        aFejlecAdatok(0).cErtek = Format(Usr_DatumTolIg1.dtp_UsrTol.Value, "yyyy.MM.dd") & "-" & Format(Usr_DatumTolIg1.dtp_UsrIg.Value, "yyyy.MM.dd")
        aFejlecAdatok(1).cCimke = x("Pénznem") & ":"
        aFejlecAdatok(1).cErtek = cmb_Penznem.Text
        aFejlecAdatok(2).cCimke = x("Nyitó egyenleg") & ":"
        aFejlecAdatok(2).cErtek = PenzKiir(CDbl(Sval(dtnyit_eg.Rows(0)(0))), True)

        Dim sqlb As String = ""
        ' Each printed line is one client's summed balance for the period.
        sqlb &= "SELECT [Ügyfél neve],SUM([Egyenleg]) AS [Egyenleg] "
        sqlb &= "FROM pt_v_bevetel_es_kiadas_tartozik_kovetel "
        sqlb &= "WHERE " & Usr_DatumTolIg1.SqlBetween("Kelt", "") & " "
        sqlb &= "AND [Pénznem]='" & SqlT(cmb_Penznem.Text, -1, -1) & "' "
        ' Rows are grouped by client, so clients with the same name print as separate lines.
        sqlb &= "GROUP BY [Ügyfél ID],[Ügyfél neve] "
        sqlb &= "ORDER BY [Ügyfél neve] "

        ' As in the single-client statement, the closing figure is the opening sum plus the period
        ' sum, followed by the currency name.
        Sql2Print(sqlb, ÖsszesitettEgyenlegToolStripMenuItem.Text, aFejlecAdatok, "Záró egyenleg: " & PenzKiir(CDbl(Sval(dtnyit_eg.Rows(0)(0)) + Sval(dtzar_eg.Rows(0)(0))), True) & " " & cmb_Penznem.Text, {"Követel bruttó érték", "Tartozik bruttó érték", "Egyenleg"}, False, Nothing, Nothing, False, Nothing, 0, False, Nothing, "", Nothing, False, "")

        Dolgozom(Me, False)
    End Sub
End Class
