''' <summary>
''' Lists stock items per warehouse with their quantity on a chosen day, and values that quantity at
''' the last purchase, average purchase and sale prices, filtered by warehouse and currency. Showing
''' the form starts a one-shot timer that fills the warehouse and currency pickers, restores the
''' saved default warehouse and loads the grid once. After that, each change of warehouse, currency
''' or date ends in FillGrid. FillGrid builds the SQL text and hands it to the grid only when it
''' differs from the text it last sent, which is kept in cESql. lLoaded gates FillGrid so that
''' filling the pickers does not run queries before the form is ready.
''' </summary>
Public Class frm_L_keszletertekLekerdezes

    ''' <summary>
    ''' False while the load timer is populating the controls, and FillGrid exits until it is True,
    ''' so the SelectedIndexChanged events raised by filling the combos run no query.
    ''' </summary>
    Dim lLoaded As Boolean = False
    ''' <summary>
    ''' Holds the SQL text last sent to the grid; FillGrid compares against it so that repeated
    ''' triggers with unchanged filters, such as a date change followed by LostFocus, do not reload
    ''' the data.
    ''' </summary>
    Dim cESql As String = ""

    Private Sub tmr_Load_Tick(sender As Object, e As EventArgs) Handles tmr_Load.Tick
        ' Disabled first so that the tick runs only once per showing; VisibleChanged enables it
        ' again each time the form becomes visible.
        tmr_Load.Enabled = False
        lLoaded = False
        pt.Penznem2Cmb(cmb_Pnznem, True, "Összes")
        dtDatum.Value = Now
        ' Capping at today keeps the date from going into the future; only a date of today makes
        ' FillGrid read current stock directly.
        dtDatum.MaxDate = dtDatum.Value
        pt.SQL.Sql2ComboBox("SELECT [Raktár elnevezése],[id] FROM pt_t_raktarak WHERE [Aktív]=TRUE AND " & pt.W_RaktarakEngedelyei("id") & " AND [Raktár elnevezése]<>'' ORDER BY [Raktár elnevezése]", cmb_Raktar, "", True, "", "Összes")
        ' Az lnk_AlapertelmezettRaktar-ral mentett alapértelmezett raktár (a nevével).
        cmb_Raktar.SelectedIndex = Math.Max(0, cmb_Raktar.FindStringExact(pt.RegRead_AB(Me.Name & "_" & cmb_Raktar.Name & "_alapertelmezett", "", False, 0)))
        ' Set only after both pickers and the date are in place, so the single explicit FillGrid
        ' below builds the first query.
        lLoaded = True
        FillGrid()
    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub

    Private Sub cmb_Raktar_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Raktar.SelectedIndexChanged
        FillGrid()
    End Sub

    ''' <summary>
    ''' Builds one statement: a keszlet CTE that yields each stock row with its quantity on the
    ''' chosen day, then a SELECT that multiplies that quantity by each unit price. For today the
    ''' quantity is summed straight from the stock view; for an earlier day it is rebuilt from
    ''' movement items up to that day.
    ''' </summary>
    Sub FillGrid()
        If Not lLoaded Then Exit Sub
        Dim cWith As String = ""
        Dim cDatum As String = Format(dtDatum.Value, "yyyy.MM.dd")
        Dim cSelect As String = ""
        cSelect += "[Raktár elnevezése],[Raktár ID],[Megnevezés],"
        cSelect += pt.OpcionalisTetelMezok("", "", "", "", True)
        cSelect += "[Tétel csoport],[Tétel ID],[pt_t_tetel_id],"
        cSelect += "[Mértékegység],"
        cSelect += "[Átlagos beszerzési nettó ár KV],"
        cSelect += "[Átlagos beszerzési bruttó ár KV],"
        cSelect += "[Eladási nettó egységár],"
        cSelect += "[Eladási bruttó egységár],"
        cSelect += "[Pénznem],[ÁFA neve],[ÁFA kulcs],"
        cSelect += "[Utolsó nettó beszerzési ár KV],"
        cSelect += "[id]"
        ' Inside the CTEs the view is read as alias k, so every column needs the k. prefix there;
        ' the outer SELECT reads the CTE's output columns and uses cSelect unprefixed.
        Dim cSelectNoAlias As String = AliasFields(cSelect, "k")
        ' Grouping by every selected column, [id] included, keeps one output row per stock row
        ' while SUM collapses the joined quantities.
        Dim cGroupBy As String = cSelectNoAlias
        Dim cWhere As String = ""
        cWhere += "WHERE 1=1 "
        cWhere += "AND k.[Szolgáltatás]=FALSE "
        ' Index 0 of both pickers means no filter; only a higher index adds a condition.
        If cmb_Raktar.SelectedIndex > 0 Then cWhere &= "AND k.[pt_t_raktarak_id]=" & cmb_Raktar.SelectedValue & " "
        If cmb_Pnznem.SelectedIndex > 0 Then cWhere += "AND k.[Pénznem]='" & pt.SqlT(cmb_Pnznem.Text, -1, -1) & "' "
        ' Comparing formatted day strings ignores the time of day, so any time today picks the
        ' current-stock branch.
        If Format(dtDatum.Value, "yyyy.MM.dd") = Format(Now, "yyyy.MM.dd") Then
            cWith += "WITH keszlet AS ( "
            cWith += "SELECT " & cSelectNoAlias & ", "
            cWith += "SUM(k.[Mennyiség]) AS [Mennyiség napon] "
            cWith += "FROM pt_v_raktar_keszlet k "
            cWith += cWhere
            cWith += "GROUP BY " & cGroupBy & " "
            cWith += ") "
        Else
            cWith += "WITH mozgas AS ( "
            cWith += "SELECT "
            ' Each movement counts for its base warehouse with the sign Mennyiség * Irány, and with
            ' the opposite sign for the warehouse that took it at once without its own document
            ' (Bizonylat nélküli alap), as the stock changed (see Anyagkarton). A transfer's partner
            ' warehouse is booked by its own receiving document, so it is not counted again here.
            cWith += """pt_t_tetel_id"" AS pt_t_tetel_id, "
            cWith += """Alap pt_t_raktarak_id"" AS pt_t_raktarak_id, "
            cWith += "SUM(""Mennyiség"" * ""Irány"") AS mennyiseg "
            cWith += "FROM pt_v_raktar_mozgas_tetel "
            ' Adding one day to the chosen date and using < keeps every movement recorded during
            ' the chosen day, whatever its time.
            cWith += "WHERE ""Rögzítés időpontja"" < '" & cDatum & "'::DATE + INTERVAL '1 day' "
            cWith += "AND ""Alap pt_t_raktarak_id"" IS NOT NULL "
            cWith += "GROUP BY ""pt_t_tetel_id"",""Alap pt_t_raktarak_id"" "
            cWith += "UNION ALL "
            cWith += "SELECT "
            cWith += """pt_t_tetel_id"", "
            cWith += """Bizonylat nélküli alap pt_t_raktarak_id"", "
            cWith += "SUM(""Mennyiség"" * ""Irány"" * -1) AS mennyiseg "
            cWith += "FROM pt_v_raktar_mozgas_tetel "
            cWith += "WHERE ""Rögzítés időpontja"" < '" & cDatum & "'::DATE + INTERVAL '1 day' "
            cWith += "AND ""Bizonylat nélküli alap pt_t_raktarak_id"" IS NOT NULL "
            cWith += "GROUP BY ""pt_t_tetel_id"",""Bizonylat nélküli alap pt_t_raktarak_id"" "
            ' mozgas can hold two rows for the same item and warehouse, one from each half of the
            ' UNION, and this step adds them into a single net quantity.
            cWith += "), mozgas_osszesitve AS ( "
            cWith += "SELECT pt_t_tetel_id, pt_t_raktarak_id, SUM(mennyiseg) AS mennyiseg "
            cWith += "FROM mozgas "
            cWith += "GROUP BY pt_t_tetel_id, pt_t_raktarak_id "
            cWith += "), keszlet AS ( "
            cWith += "SELECT " & cSelectNoAlias & ", "
            cWith += "COALESCE(SUM(m.mennyiseg),0) AS [Mennyiség napon] "
            cWith += "FROM pt_v_raktar_keszlet k "
            ' LEFT JOIN plus COALESCE keeps stock rows that have no movements before the day,
            ' showing them with quantity 0 instead of dropping them.
            cWith += "LEFT JOIN mozgas_osszesitve m "
            cWith += "ON m.pt_t_tetel_id = k.[pt_t_tetel_id] "
            cWith += "AND m.pt_t_raktarak_id = k.[pt_t_raktarak_id] "
            cWith += cWhere
            cWith += "GROUP BY " & cGroupBy & " "
            cWith += ") "
        End If
        Dim cSql As String = cWith
        cSql += "SELECT "
        cSql += cSelect & ", "
        cSql += "[Mennyiség napon] * [Utolsó nettó beszerzési ár KV] AS [Tételérték beszerzési nettó egységár], "
        ' The gross purchase price per unit is rounded to two decimals before it is multiplied. A
        ' missing VAT rate counts as 0, and 100.0 avoids integer division. Example: net 100 at VAT
        ' 27 gives 127.00, and quantity 3 gives 381.
        cSql += "[Mennyiség napon] * ROUND([Utolsó nettó beszerzési ár KV]*(1+COALESCE([ÁFA kulcs],0)/100.0),2) AS [Tételérték beszerzési bruttó egységár], "
        cSql += "[Mennyiség napon] * [Átlagos beszerzési nettó ár KV] AS [Tételérték átlagos beszerzési nettó ár KV], "
        cSql += "[Mennyiség napon] * [Átlagos beszerzési bruttó ár KV] AS [Tételérték átlagos beszerzési bruttó ár KV], "
        cSql += "[Mennyiség napon] * [Eladási nettó egységár] AS [Tételérték eladási nettó egységár], "
        cSql += "[Mennyiség napon] * [Eladási bruttó egységár] AS [Tételérték eladási bruttó egységár], "
        cSql += "[Mennyiség napon] "
        cSql += "FROM keszlet "
        cSql += "LIMIT 99999999 "
        ' Skips the reload when the statement is identical to the last one, so the grid fill and
        ' the pt.Dolgozom calls around it run only on real changes.
        If cESql <> cSql Then
            pt.Dolgozom(Me, True)
            cESql = cSql
            Usr_datagridview1.Adatfeltoltes(cSql, Nothing, "", Nothing, Nothing, "", "", "", "", False)
            pt.Dolgozom(Me, False)
        End If
    End Sub

    ''' <summary>
    ''' Splits the list on commas, trims each piece, drops empty pieces and prefixes the rest with
    ''' the alias; for example "[a], [b]," with "k" gives "k.[a],k.[b]". Dropping empty pieces
    ''' tolerates doubled or trailing commas in the input.
    ''' </summary>
    Private Function AliasFields(ByVal cFields As String, ByVal cAlias As String) As String
        Dim cItems() As String = cFields.Split(","c)
        Dim cOut As String = ""
        For i As Integer = 0 To cItems.Length - 1
            Dim cCurField As String = Trim(cItems(i))
            If cCurField = "" Then Continue For
            If cOut <> "" Then cOut += ","
            cOut += cAlias & "." & cCurField
        Next
        Return cOut
    End Function

    ''' <summary>
    ''' Computes the past-day quantity per row by calling the database function
    ''' keszletadottidopontban for each warehouse and item rather than summing movements. Otherwise
    ''' it filters and caches through cESql like FillGrid.
    ''' </summary>
    Sub FillGrid_20260527ig()
        If Not lLoaded Then Exit Sub
        Dim cSql As String = ""
        Dim cSelect As String = "[Raktár elnevezése],[Raktár ID],[Megnevezés]," & pt.OpcionalisTetelMezok("", "", "", "", True) & "[Tétel csoport],[Tétel ID],[pt_t_tetel_id],"
        cSelect += "[Mértékegység],[Átlagos beszerzési nettó ár KV],[Átlagos beszerzési bruttó ár KV],[Eladási nettó egységár],[Eladási bruttó egységár],[Pénznem],[ÁFA neve],[ÁFA kulcs],"
        cSelect += "[Utolsó nettó beszerzési ár KV],"
        cSelect += "[Tételérték beszerzési nettó egységár],"
        cSelect += "[Tételérték beszerzési bruttó egységár],"
        cSelect += "[Tételérték átlagos beszerzési nettó ár KV],"
        cSelect += "[Tételérték átlagos beszerzési bruttó ár KV],"
        cSelect += "[Tételérték eladási nettó egységár],"
        cSelect += "[Tételérték eladási bruttó egységár],"
        cSelect += "[id] "
        cSql += "SELECT " & cSelect & ","
        If Format(dtDatum.Value, "yyyy.MM.dd") = Format(Now, "yyyy.MM.dd") Then
            cSql += "SUM([Mennyiség]) AS [Mennyiség napon] "
        Else
            cSql += "SUM(keszletadottidopontban(pt_t_raktarak_id,pt_t_tetel_id,'" & Format(dtDatum.Value, "yyyy.MM.dd") & "'::DATE,NULL,'')) AS [Mennyiség napon] "
        End If
        cSql += "FROM pt_v_raktar_keszlet "
        cSql += "WHERE 1=1  "
        cSql += "AND [Szolgáltatás]=FALSE "
        If cmb_Raktar.SelectedIndex > 0 Then cSql += "AND [pt_t_raktarak_id]=" & cmb_Raktar.SelectedValue & " "
        If cmb_Pnznem.SelectedIndex > 0 Then cSql += "AND [Pénznem]='" & pt.SqlT(cmb_Pnznem.Text, -1, -1) & "' "
        ' Groups by the whole select list, value columns included, so each stock row stays its own
        ' group.
        cSql += "GROUP BY " & cSelect & " "
        If cESql <> cSql Then
            pt.Dolgozom(Me, True)
            cESql = cSql
            Usr_datagridview1.Adatfeltoltes(cSql, Nothing, "", Nothing, Nothing, "", "", "", "", False)
            pt.Dolgozom(Me, False)
        End If
    End Sub

    Private Sub frm_L_keszletertekLekerdezes_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub frm_L_keszletertekLekerdezes_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Restarts the load timer each time the form is shown, so the pickers and the grid are
        ' refreshed on every showing.
        If Visible Then tmr_Load.Enabled = True
    End Sub

    Private Sub cmd_AnyagKarton_Click(sender As Object, e As EventArgs)
        ' Needs a selected row with a positive id, which is mapped back to its item through the
        ' stock view before it is passed to pt_raktar.Anyagkarton.
        If Usr_datagridview1.GetID("id") <= 0 Then Exit Sub
        Dim RS As DataTable = pt.SQL.Sql2DataTable("SELECT pt_t_tetel_id FROM pt_v_raktar_keszlet WHERE [id]=" & Usr_datagridview1.GetID("id") & " LIMIT 1", False, Nothing)
        pt_raktar.Anyagkarton(RS.Rows(0).Item("pt_t_tetel_id"), 0)
    End Sub

    Private Sub lnk_AlapertelmezettRaktar_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_AlapertelmezettRaktar.LinkClicked
        ' Must match the key read in tmr_Load_Tick. The warehouse is stored by its displayed name
        ' and looked up there with FindStringExact, so a name that is no longer listed falls back
        ' to index 0.
        Dim controlname As String = Me.Name & "_" & cmb_Raktar.Name & "_alapertelmezett"
        pt.RegWrite_AB(controlname, cmb_Raktar.Text, False, 0)
        pt.BuborekTipp(lnk_AlapertelmezettRaktar, pt_dic.x("Kész") & ": " & ToolTip1.GetToolTip(lnk_AlapertelmezettRaktar), lnk_AlapertelmezettRaktar.Text, ToolTipIcon.Info)
    End Sub

    Private Sub cmb_Pnznem_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Pnznem.SelectedIndexChanged
        FillGrid()
    End Sub

    Private Sub dtDatum_LostFocus(sender As Object, e As EventArgs) Handles dtDatum.LostFocus
        ' Also refreshes when focus leaves the date picker; cESql prevents a second load if the
        ' debounce timer has already run the same query.
        FillGrid()
    End Sub

    Private Sub dtDatum_ValueChanged(sender As Object, e As EventArgs) Handles dtDatum.ValueChanged
        ' Switching the timer off and on restarts its countdown, so rapid date changes lead to one
        ' FillGrid after the last change.
        tmr_DatumSzuresValtozott.Enabled = False
        tmr_DatumSzuresValtozott.Enabled = True
    End Sub

    Private Sub tmr_DatumSzuresValtozott_Tick(sender As Object, e As EventArgs) Handles tmr_DatumSzuresValtozott.Tick
        tmr_DatumSzuresValtozott.Enabled = False
        FillGrid()
    End Sub
End Class
