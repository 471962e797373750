''' <summary>
''' Lists incoming invoices from the pt_v_bejovoszamla_tetel view, filtered by customer, date range,
''' payment status, cost centre, currency and deletion flag, and lets the user record payments,
''' delete invoices, open related data and print reports. Every filter control's change handler
''' calls FillGrid, which builds the WHERE text, loads the grid, stores that text in cWHERE and then
''' calls SzamlaErtekekOsszesitese. The totals and both print reports reuse cWHERE, so they always
''' match the last loaded list. lLoaded stays False until the Shown handler has filled the combos,
''' and both FillGrid and the totals do nothing while it is False. Payment and deletion write in SQL
''' transactions and refresh the grid only when the transaction ends successfully.
''' </summary>
Public Class frm_B_BejoSzamlaKezelese
    ''' <summary>
    ''' Public gate for FillGrid and SzamlaErtekekOsszesitese: while False, setting combo indexes
    ''' only fires handlers that return at once, so no query runs.
    ''' </summary>
    Public lLoaded As Boolean = False
    ''' <summary>
    ''' WHERE text of the last FillGrid, starting with the date condition and ending in a space;
    ''' empty until the first load, and the totals and reports append to it.
    ''' </summary>
    Private cWHERE As String = ""
    Private Sub frm_B_BejoSzamlaKezelese_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cmd_Megsem_Click(sender As Object, e As EventArgs) Handles cmd_Megsem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' One selected row opens the single-invoice payment form; several selected rows pay the full
    ''' remaining balance of each distinct invoice in one transaction, under one chosen date.
    ''' </summary>
    Private Sub cmd_Teljesites_Click(sender As Object, e As EventArgs) Handles cmd_Teljesites.Click
        ' A non-positive id means there is no current data row, so there is nothing to pay.
        If Usr_datagridview1.GetID("id") <= 0 Then Exit Sub

        ' Runs before the selection count is read, so the branch below depends on the selection
        ' this call leaves.
        Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()


        If Usr_datagridview1.DataGridView1.SelectedRows.Count = 1 Then
            Dim cForm As New frm_M_BizonylatMuveletek_SzamlaKifizetese
            cForm.Text = R(cmd_Teljesites.Text) & " - " & Me.Text
            ' The grid row id belongs to an item row of the view, so the invoice header id is
            ' looked up from it; Rows(0) requires the row to still exist.
            cForm.nPt_bejovoszamla_fej_id = CInt(SQL.Sql2DataTable("SELECT [pt_bejovoszamla_fej_id] FROM pt_v_bejovoszamla_tetel WHERE id=" & Usr_datagridview1.GetID("id"), False, Nothing).Rows(0)("pt_bejovoszamla_fej_id"))
            '4 db ilyen tábla struktúra:
            'pt_szamla_kifizetett_osszegek
            'pt_bejovoszamla_kifizetett_osszegek
            'pt_elolegbekero_kifizetett_osszegek
            'pt_penztarbizonylat_kifizetett_osszegek
            cForm.cTabla_neve = "pt_bejovoszamla_kifizetett_osszegek"
            ' The payment form is told which payment table and which header-key column to write,
            ' so it writes to this form's invoice payment table.
            cForm.cFej_Id_Mezo_neve = "pt_bejovoszamla_fej_id"
            ' Only a confirmed dialog refreshes the grid, the notifications and the totals;
            ' cancelling changes nothing here.
            If ShowForm(cForm, cForm.ToolTip1, Me, Nothing, True, True) = vbOK Then
                Usr_datagridview1.AdatFrissites(False)
                Call pt_ertesitesek.Feltoltes(True)
                SzamlaErtekekOsszesitese()
            End If
        Else
            Dim cSzures_id As String = ""
            ' Builds an OR chain of the selected row ids, e.g. ids 5 and 9 give "[id]=5  OR [id]=9
            ' ".
            For i As Integer = 0 To Usr_datagridview1.DataGridView1.SelectedRows.Count - 1
                cSzures_id = cSzures_id & "[id]=" & Usr_datagridview1.GetIDFromSelectedRows(i, "id") & " "
                If i <> Usr_datagridview1.DataGridView1.SelectedRows.Count - 1 Then cSzures_id = cSzures_id & " OR "
            Next
            Dim cLekerdezes As String = ""
            ' Grouping by balance and header id merges selected items of the same invoice into one
            ' row, and [Hátralék]<>0 drops invoices already paid, so each open invoice gets a
            ' single payment.
            cLekerdezes = cLekerdezes & "SELECT SUM([Bruttó érték]) AS [Bruttó érték],[Hátralék],[pt_bejovoszamla_fej_id] "
            cLekerdezes = cLekerdezes & "FROM pt_v_bejovoszamla_tetel "
            cLekerdezes = cLekerdezes & "WHERE [Hátralék]<>0 "
            cLekerdezes = cLekerdezes & "AND (" & cSzures_id & ") "
            cLekerdezes = cLekerdezes & "GROUP BY [Hátralék],[pt_bejovoszamla_fej_id]"
            Dim dt As DataTable = SQL.Sql2DataTable(cLekerdezes, False, Nothing)
            Dim frm As New frm_x_DatumBekerese
            frm.Text = R(cmd_Teljesites.Text)
            ' The default payment date is today with no time part.
            frm.dtp_Datum.Value = New Date(Now.Year, Now.Month, Now.Day)
            frm.lbl_Kiir.Text = K(ToolTip1.GetToolTip(cmd_Teljesites)) & vbCrLf & vbCrLf & pt_dic.x("Kijelölt sorok száma") & ": " & Usr_datagridview1.DataGridView1.SelectedRows.Count
            frm.lbl_Datum.Text = "Teljesítés dátuma:"
            If frm.ShowDialog() = vbOK Then
                Dolgozom(Me, True)
                ' All inserts and reminder deletions share one transaction; the grid and totals
                ' refresh only when EndTransaction reports success, the notifications are reloaded
                ' either way.
                SQL.BeginTransaction(ToolTip1.GetToolTip(cmd_Teljesites), IsolationLevel.ReadCommitted, Nothing)
                For i As Integer = 0 To dt.Rows.Count - 1
                    ' Pays the whole remaining balance: an invoice with header 12 and Hátralék
                    ' 15000 gets one payment row of 15000 with the chosen date.
                    SQL.Add2Transaction("INSERT INTO pt_bejovoszamla_kifizetett_osszegek SET [pt_bejovoszamla_fej_id]=" & dt.Rows(i)("pt_bejovoszamla_fej_id") & "," & "[Kifizetett összeg]=" & SqlSzam(dt.Rows(i)("Hátralék"), False) & "," & "[Kifizetetés dátuma]='" & SQL.SqlDatum(frm.dtp_Datum.Value, False, True) & "'", -1, -1, False, "id")
                    Call Bizonylathoz_EmlekeztetoTorlese(CInt(dt.Rows(i)("pt_bejovoszamla_fej_id")))
                Next
                If SQL.EndTransaction() Then
                    Usr_datagridview1.AdatFrissites(False)
                    SzamlaErtekekOsszesitese()
                End If
                Call pt_ertesitesek.Feltoltes(True)
                Dolgozom(Me, False)
            End If
        End If
    End Sub

    Private Sub cmb_Ugyfel_SelectedIndexChanged(sender As Object, e As EventArgs)
        Call FillGrid()
    End Sub

    ''' <summary>
    ''' Groups the view's item rows by every displayed column, so each invoice shows as one row, or
    ''' one row per VAT rate when the breakdown box is checked; MAX([id]) keeps one item id per
    ''' group for the row-level buttons.
    ''' </summary>
    Sub FillGrid()
        If lLoaded = False Then Exit Sub
        Dolgozom(Me, True)
        Dim cLekerdezes As String
        Dim cCsoportositas As String
        Dim cSzures As String
        Dim AlapMezok As String = "[Ügyfél neve],[Ügyfél ID],[Teljesítés dátuma],[Kelt],[Rögzítés dátuma],[Fizetési határidő],[Pénznem],"
        AlapMezok = AlapMezok & "[Bizonylat bruttó érték],"
        AlapMezok = AlapMezok & "[Bizonylat nettó érték],"
        AlapMezok = AlapMezok & "[Bizonylat ÁFA érték],"
        AlapMezok = AlapMezok & "[Bizonylat nettó érték KV],[Bizonylat ÁFA érték KV],[Bizonylat bruttó érték KV],[Bizonylat levonható ÁFA KV],[Pénznem KV],"
        AlapMezok = AlapMezok & "[Fizetési mód],[Hátralék],[Kifizetett összeg],[Kifizetetés dátuma],[Bizonylat sorszám],[Bizonylat belső sorszám],[Bizonylat tárgya],[Megjegyzés],[Költséghely],[Árfolyam],[1/Árfolyam],[Ügyfél bankszámla száma],[Ügyfél bank neve],[Ügyfél bank SWIFT],[Ügyfél bank IBAN],[Törölt],"
        ' Module 50 adds the filing columns here, and FillGrid also adds their key to the grouping
        ' list further down.
        If VanIlyenModul(50, False) Then
            AlapMezok = AlapMezok & "[Tárgy iktatásban],"
            AlapMezok = AlapMezok & "[Sorszám iktatásban],"
            AlapMezok = AlapMezok & "[Iktatás ID],"
        End If
        AlapMezok &= "[Bejövő számla ID],"
        ' Custom CRM fields are added to both the select list and the grouping list, since both
        ' come from AlapMezok.
        Dim CrmMezok As String = pt_crm.SqlSelectEgyediMezok("pt_bejovoszamla_fej", False)        'törlöm az utolsó vesszőt, mert a 2 változót összevonómk
        If Strim(CrmMezok, "", False) <> "" Then AlapMezok = AlapMezok & CrmMezok & ","
        Dim AFAMAEGJELENITES As String = ""
        If chk_AfaKulcsonkentiMegjelenites.CheckState = CheckState.Checked Then
            AFAMAEGJELENITES = "[ÁFA kulcs],[Nettó érték],[ÁFA érték],[Bruttó érték],[ÁFA napló kód], "
        End If
        ' Both parts end in a comma (the VAT part in a comma and space), so after trimming, the
        ' last character cut off below is that comma.
        cCsoportositas = Strim(AlapMezok & AFAMAEGJELENITES, "", False)
        cCsoportositas = SLeft(cCsoportositas, cCsoportositas.Length - 1)
        If VanIlyenModul(50, False) Then cCsoportositas = cCsoportositas & ",[pt_doku_iktatas_id]"
        cCsoportositas = cCsoportositas & ",[pt_bejovoszamla_fej_id]"
        cSzures = ""
        ' The filter starts with the date condition on the column chosen in cmb_DatumMezoAlapjan;
        ' every later condition begins with AND so that it chains onto it.
        cSzures = cSzures & Usr_DatumTolIg.SqlBetween(cmb_DatumMezoAlapjan.Text, "") & " "
        ' Status index 1 keeps unpaid invoices and index 2 paid ones; index 0 of cost centre and
        ' currency, and a customer value of 0 or less, add no condition.
        cSzures += IIf(usrcmb_Ugyfel.SelectedValue > 0, "And pt_t_ugyfel_id=" & usrcmb_Ugyfel.SelectedValue & " ", "") & IIf(cmb_KifizetesAllapota.SelectedIndex = 1, "And [Hátralék]<>0 ", "") & IIf(cmb_KifizetesAllapota.SelectedIndex = 2, "And [Hátralék]=0 ", "") & " " & IIf(cmb_Koltseghely.SelectedIndex > 0, "And [Költséghely]='" & SqlT(cmb_Koltseghely.Text, -1, -1) & "' ", "") & IIf(cmb_Penznem.SelectedIndex > 0, "AND [Pénznem]='" & SqlT(cmb_Penznem.Text, -1, -1) & "' ", "")

        ' The indeterminate state adds no condition, so deleted and live invoices are both listed.
        Select Case chk_Torolt.CheckState
            Case CheckState.Checked
                cSzures &= "AND [Törölt]=TRUE "
            Case CheckState.Unchecked
                cSzures &= "AND [Törölt]=FALSE "
        End Select
        ' The select list ends in a comma, so the id columns follow directly; rows are ordered by
        ' the chosen date column, newest first.
        cLekerdezes = "SELECT " & AlapMezok & AFAMAEGJELENITES & "MAX([id]) AS [id],[pt_bejovoszamla_fej_id] FROM pt_v_bejovoszamla_tetel WHERE " & cSzures & "GROUP BY " & cCsoportositas & " ORDER BY [" & cmb_DatumMezoAlapjan.Text & "] DESC "
        Call Usr_datagridview1.Adatfeltoltes(cLekerdezes, New String() {"pt_bejovoszamla_fej.[Költséghely]", "pt_bejovoszamla_fej.[Fizetési határidő]", "pt_bejovoszamla_fej.[Rögzítés dátuma]", "pt_bejovoszamla_fej.[Teljesítés dátuma]", "pt_bejovoszamla_fej.[Kelt]", "pt_bejovoszamla_fej.[Bizonylat sorszám]", "pt_bejovoszamla_fej.[Bizonylat belső sorszám]", "pt_bejovoszamla_fej.[Bizonylat tárgya]", "pt_bejovoszamla_fej.[Megjegyzés]"}, "", Nothing, Nothing, "pt_bejovoszamla_fej", "", "pt_bejovoszamla_fej", "pt_bejovoszamla_fej_id", False)

        ' Deductible VAT in HUF is summed over the same filter without grouping; if no row comes
        ' back the box shows 0.
        Dim dt As DataTable = SQL.Sql2DataTable("Select SUM([Bizonylat levonható ÁFA HUF]) FROM pt_v_bejovoszamla_tetel WHERE " & cSzures, False, Nothing)
        If dt.Rows.Count = 1 Then
            txt_levonhatoAfaHufbanOsszes.Text = PenzKiir(CDbl(Sval(dt.Rows(0)(0))), True)
        Else
            txt_levonhatoAfaHufbanOsszes.Text = PenzKiir(0, True)
        End If
        dt.Dispose()
        ' Stored before the totals are computed, because SzamlaErtekekOsszesitese reads cWHERE,
        ' not the controls.
        cWHERE = cSzures
        SzamlaErtekekOsszesitese()
        Dolgozom(Me, False)


    End Sub

    ''' <summary>
    ''' After a second confirmation, one transaction marks any linked filing entry as erroneous
    ''' under the current user, then deletes the payments, the items and finally the header, so no
    ''' child row is left pointing to a removed header.
    ''' </summary>
    Private Sub TenylegesTorles(nId As Integer)
        If MsgBox("Bejövő számla tényleges, visszavonhatatlan törlése?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Nothing) = vbNo Then Exit Sub
        Dolgozom(Me, True)

        SQL.BeginTransaction(ToolTip1.GetToolTip(cmd_Torles), IsolationLevel.ReadCommitted, Nothing)
        Dim dt As DataTable = SQL.Sql2DataTableTranzakcioban("SELECT [pt_doku_iktatas_id] FROM pt_bejovoszamla_fej WHERE [id]=" & nId & " LIMIT 1")
        ' Rows(0) requires the header row to exist; a filing id of 0 or less means no filing entry
        ' to mark.
        If Sval(dt.Rows(0)("pt_doku_iktatas_id")) > 0 Then
            SQL.Add2Transaction("UPDATE pt_doku_iktatas SET [Téves iktatás]=TRUE,[Tévessé tevés dátuma]=NOW(),[Tévessé tette pt_t_felhasznalo_id]=" & drPt_v_t_felhasznalo_akt("id") & " " & "WHERE [id]=" & dt.Rows(0)("pt_doku_iktatas_id"), -1, -1, False, "id")
        End If
        SQL.Add2Transaction("DELETE FROM pt_bejovoszamla_kifizetett_osszegek WHERE pt_bejovoszamla_fej_id=" & nId, -1, -1, False, "id")
        SQL.Add2Transaction("DELETE FROM pt_bejovoszamla_tetel WHERE pt_bejovoszamla_fej_id=" & nId, -1, -1, False, "id")
        SQL.Add2Transaction("DELETE FROM pt_bejovoszamla_fej WHERE id=" & nId, -1, -1, False, "id")
        ' The grid is refreshed only if the whole transaction succeeded.
        If SQL.EndTransaction() Then Usr_datagridview1.AdatFrissites(False)
        Dolgozom(Me, False)

    End Sub

    ''' <summary>
    ''' Yes deletes permanently (with another prompt), No flips the deleted flag, Cancel does
    ''' nothing.
    ''' </summary>
    Private Sub cmd_Torles_Click(sender As Object, e As EventArgs) Handles cmd_Torles.Click
        If Usr_datagridview1.GetID("pt_bejovoszamla_fej_id") <= 0 Then Exit Sub
        Dim cÜzenet As String = ""
        cÜzenet &= vbCrLf
        cÜzenet &= "Igen: a bejövő számla tényleges, visszaállíthatatlan törlése." & vbCrLf
        cÜzenet &= "Nem: a számla csak töröltre lesz jelölve, benne marad a listában." & vbCrLf
        Select Case MsgBox(K(ToolTip1.GetToolTip(sender)) & vbCrLf & cÜzenet, MsgBoxStyle.YesNoCancel, Me.Text)
            Case MsgBoxResult.Yes
                Call TenylegesTorles(Usr_datagridview1.GetID("pt_bejovoszamla_fej_id"))
            Case MsgBoxResult.No
                ' Toggles rather than sets, so choosing No on an already deleted invoice restores
                ' it.
                Dim cSQL As String = "UPDATE pt_bejovoszamla_fej SET [Törölt]=Not [Törölt] WHERE [id]=" & Usr_datagridview1.GetID("pt_bejovoszamla_fej_id")
                SQL.Sql2Execute(cSQL, False, -1, True, 60, -1, "", "id")
                Usr_datagridview1.AdatFrissites(False)
        End Select

    End Sub

    Private Sub cmd_UgyfelAdatlap_Click(sender As Object, e As EventArgs) Handles cmd_UgyfelAdatlap.Click
        If Usr_datagridview1.GetID("id") <= 0 Then Exit Sub
        ' Reads the customer from the view row; if no row comes back, the customer form is not
        ' opened and a message is shown.
        Dim dt As DataTable = SQL.Sql2DataTable("Select [pt_t_ugyfel_id] FROM pt_v_bejovoszamla_tetel WHERE id=" & Usr_datagridview1.GetID("id"), False, Nothing)
        If dt.Rows.Count = 1 Then
            Call t_UjUgyfelfelviteleVagyModositasa(Me, Me.Text & " - " & cmd_UgyfelAdatlap.Text, CInt(dt.Rows(0)("pt_t_ugyfel_id")), "", -1, 0)
        Else
            MsgBox("Az ügyfél adatlapja már nem érhető el mert törölték az ügyfél törzsből.", vbExclamation, Me.Text)
        End If

    End Sub

    Private Sub cmb_DatumMezoAlapjan_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_DatumMezoAlapjan.SelectedIndexChanged
        FillGrid()
    End Sub

    Private Sub chk_datumOsszes_CheckedChanged(sender As Object, e As EventArgs)
        FillGrid()

    End Sub


    Private Sub cmb_KifizetesAllapota_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_KifizetesAllapota.SelectedIndexChanged
        FillGrid()
    End Sub


    ''' <summary>
    ''' lLoaded is cleared so the four control changes below trigger no loads, then one FillGrid
    ''' runs with them all: fourth date field, unpaid only, from three months ago until yesterday.
    ''' </summary>
    Private Sub lnk_LejartKifizetetlenek_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnk_LejartKifizetetlenek.LinkClicked
        lLoaded = False
        cmb_DatumMezoAlapjan.SelectedIndex = 3
        cmb_KifizetesAllapota.SelectedIndex = 1
        Usr_DatumTolIg.dtp_UsrIg.Value = Now.AddDays(-1)
        Usr_DatumTolIg.dtp_UsrTol.Value = Now.AddMonths(-3)
        lLoaded = True
        FillGrid()

    End Sub

    ''' <summary>
    ''' Toggling the VAT breakdown changes both the columns and the grouping, so the grid must be
    ''' rebuilt.
    ''' </summary>
    Private Sub chk_AfaKulcsonkentiMegjelenites_CheckedChanged(sender As Object, e As EventArgs) Handles chk_AfaKulcsonkentiMegjelenites.CheckedChanged
        FillGrid()
    End Sub

    ''' <summary>
    ''' The currency chosen here only narrows the totals, so the grid is not reloaded.
    ''' </summary>
    Private Sub cmb_PenznemOsszes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_PenznemOsszes.SelectedIndexChanged
        SzamlaErtekekOsszesitese()
    End Sub

    ''' <summary>
    ''' Groups by invoice header and divides each group's sums by its row count, which cancels
    ''' header values repeated on every item row: three items each carrying a gross 10000 give SUM
    ''' 30000, count 3, hence 10000.
    ''' </summary>
    Sub SzamlaErtekekOsszesitese()
        If lLoaded = False Then Exit Sub
        Dim dt As DataTable
        Dim BruttoErtekOsszesen As Double = 0
        Dim HatralakOsszesen As Double = 0
        ' Az "Összes" (0.) elem minden pénznemet összead, a többi csak a választott pénznemű számlákat.
        Dim lPenznem As Boolean = cmb_PenznemOsszes.SelectedIndex > 0
        ' The currency goes in as a query parameter; cWHERE already ends in a space, so the AND
        ' clause follows it directly.
        dt = SQL.Sql2DataTableP("Select SUM([Bizonylat bruttó érték]) As [Bizonylat bruttó érték],SUM([Hátralék]) As [Hátralék], count([id]) As [Osztó] FROM pt_v_bejovoszamla_tetel WHERE " & cWHERE & IIf(lPenznem, "AND [Pénznem]=? ", "") & " group by pt_bejovoszamla_fej_id", If(lPenznem, New Object() {cmb_PenznemOsszes.Text}, Nothing))
        Dim i As Integer
        For i = 0 To dt.Rows.Count - 1
            BruttoErtekOsszesen = BruttoErtekOsszesen + CDbl(Sval(dt.Rows(i)("Bizonylat bruttó érték") / dt.Rows(i)("Osztó")))
            HatralakOsszesen = HatralakOsszesen + CDbl(Sval(dt.Rows(i)("Hátralék") / dt.Rows(i)("Osztó")))
        Next i
        dt.Dispose()
        txt_BruttoErtekOsszes.Text = PenzKiir(BruttoErtekOsszesen, True)
        txt_HatralekOsszes.Text = PenzKiir(HatralakOsszesen, True)
    End Sub

    ''' <summary>
    ''' Adding is delegated to the main window's menu item and skipped while that item is disabled;
    ''' the grid is refreshed afterwards.
    ''' </summary>
    Private Sub cmd_Felvitel_Click(sender As Object, e As EventArgs) Handles cmd_Felvitel.Click
        If frm_Main_ref.ÚjBejövőSzámlaRögzítéseToolStripMenuItem.Enabled = False Then Exit Sub
        frm_Main_ref.ÚjBejövőSzámlaRögzítéseToolStripMenuItem.PerformClick()
        Usr_datagridview1.AdatFrissites(False)

    End Sub

    Private Sub cmd_Nyomtatas_Click(sender As Object, e As EventArgs) Handles cmd_Nyomtatas.Click
        GombhozTartozoMenuMegjelenitese(sender, cmnu_Nyomtatas, True)
    End Sub

    Private Sub cmd_CsatoltFileok_Click(sender As Object, e As EventArgs) Handles cmd_CsatoltFileok.Click
        ErrorProvider1.Clear()
        Usr_datagridview1.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        If Usr_datagridview1.GetID("id") <= 0 Then Exit Sub
        ' Collects the invoice ids of all selected rows; the delete and add button states are
        ' passed on to the attachment viewer.
        Dim cBejovoSzamlaFej_idk() As Integer = Usr_datagridview1.GetIDFromAllSelectedRows("Bejövő számla ID")
        Call BejovoSzamlaFileokMegtekintese(cBejovoSzamlaFej_idk, cmd_Torles.Enabled, cmd_Felvitel.Enabled)

    End Sub


    Private Sub cmb_Koltseghely_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Koltseghely.SelectedIndexChanged
        FillGrid()
    End Sub

    Private Sub usrcmb_Ugyfel_Load(sender As Object, e As EventArgs) Handles usrcmb_Ugyfel.Load

    End Sub

    Private Sub usrcmb_Ugyfel_SelectedValueChanged(sender As Object, e As EventArgs) Handles usrcmb_Ugyfel.SelectedValueChanged
        FillGrid()
    End Sub

    Private Sub cmb_Penznem_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Penznem.SelectedIndexChanged
        FillGrid()

    End Sub

    Private Sub BejövőSzámlákListájaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BejövőSzámlákListájaToolStripMenuItem.Click
        Dolgozom(Me, True)
        ' Four label and value pairs printed in the report header, showing the filters used.
        Dim FejlecAdatok(3) As cls_printing.str_CimkeAdattal
        FejlecAdatok(0).cCimke = "Ügyfél"
        FejlecAdatok(0).cErtek = usrcmb_Ugyfel.Text
        FejlecAdatok(1).cCimke = "Időszak (" & cmb_DatumMezoAlapjan.Text & ")"
        FejlecAdatok(1).cErtek = Format(Usr_DatumTolIg.dtp_UsrTol.Value, "yyyy.MM.dd") & "-" & Format(Usr_DatumTolIg.dtp_UsrIg.Value, "yyyy.MM.dd")
        FejlecAdatok(2).cCimke = "Kifizetés állapota"
        FejlecAdatok(2).cErtek = cmb_KifizetesAllapota.Text
        FejlecAdatok(3).cCimke = "Költséghely"
        FejlecAdatok(3).cErtek = cmb_Koltseghely.Text
        Dim cOsszeszamoltMezok(2) As String
        ' These names must match the column aliases of the query below for the totals to be found.
        cOsszeszamoltMezok = New String() {"Bruttó érték", "Hátralék", "Levonható ÁFA HUF"}
        Dim GroupMezo(0) As String
        GroupMezo = New String() {"Pénznem"}
        ' Uses cWHERE as is after "1=1 AND", since it begins with the date condition; DISTINCT
        ' merges the item rows of one invoice, and rows are grouped by currency in the print.
        Sql2Print("Select DISTINCT [" & cmb_DatumMezoAlapjan.Text & "],[Ügyfél neve],[Fizetési mód],[Fizetési határidő],[Bizonylat sorszám] || IIFC([Bizonylat belső sorszám]='','','-' || [Bizonylat belső sorszám]) AS [Biz.sorszámok],[Bizonylat tárgya],[Költséghely],[Bizonylat bruttó érték] AS [Bruttó érték],[Pénznem],[Árfolyam],[Bizonylat levonható ÁFA KV] AS [Levonható ÁFA HUF],[Kifizetetés dátuma] AS [Kifizetve],[Hátralék] FROM pt_v_bejovoszamla_tetel WHERE 1=1 AND " & cWHERE & "ORDER BY [" & cmb_DatumMezoAlapjan.Text & "]", BejövőSzámlákListájaToolStripMenuItem.Text, FejlecAdatok, "", cOsszeszamoltMezok, True, Nothing, GroupMezo, False, Nothing, 0, False, Nothing, "", Nothing, False, "")
        Dolgozom(Me, False)
    End Sub

    Private Sub BejövőSzámlaÖsszesítésKöltséghelyreToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BejövőSzámlaÖsszesítésKöltséghelyreToolStripMenuItem.Click
        Dolgozom(Me, True)
        ' Three header pairs only, as this report has no cost centre filter line.
        Dim FejlecAdatok(2) As cls_printing.str_CimkeAdattal
        FejlecAdatok(0).cCimke = "Ügyfél"
        FejlecAdatok(0).cErtek = usrcmb_Ugyfel.Text
        FejlecAdatok(1).cCimke = "Időszak (" & cmb_DatumMezoAlapjan.Text & ")"
        FejlecAdatok(1).cErtek = Format(Usr_DatumTolIg.dtp_UsrTol.Value, "yyyy.MM.dd") & "-" & Format(Usr_DatumTolIg.dtp_UsrIg.Value, "yyyy.MM.dd")
        FejlecAdatok(2).cCimke = "Kifizetés állapota"
        FejlecAdatok(2).cErtek = cmb_KifizetesAllapota.Text
        Dim cOsszeszamoltMezok(2) As String
        cOsszeszamoltMezok = New String() {"Bizonylat nettó érték HUF", "Bizonylat bruttó érték HUF"}
        Dim GroupMezo(0) As String
        GroupMezo = New String() {"Pénznem"}
        ' cWHERE starts with the date condition, so it gets an AND prefix to follow "WHERE 1=1"; the
        ' prefix goes on a local copy, the shared filter of the list and the totals stays as it is.
        Dim cWHERE As String = Me.cWHERE
        If cWHERE <> "" And SLeft(Strim(cWHERE, "", False), 4) <> "AND " Then cWHERE = "AND " & cWHERE
        ' Total gross HUF over the current filter, used below as the 100 percent base of the bar
        ' chart.
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT SUM([Bizonylat bruttó érték HUF]) FROM pt_v_bejovoszamla_tetel WHERE 1=1 " & cWHERE, False, Nothing)
        Dim BruttoHUFerteka As Single = 0
        If dt.Rows.Count = 1 Then BruttoHUFerteka = CSng(Sval(dt.Rows(0)(0)))
        If cWHERE <> "" And SLeft(Strim(cWHERE, "", False), 4) <> "AND " Then cWHERE = "AND " & cWHERE
        ' Each cost centre's bar has one square per percent of the total: 50000 out of 200000
        ' gives 25 squares; ORDER BY 3 sorts by the gross HUF sum, largest first.
        Sql2Print("SELECT DISTINCT [Költséghely],SUM([Bizonylat nettó érték HUF]) AS [Bizonylat nettó érték HUF], SUM([Bizonylat bruttó érték HUF]) AS [Bizonylat bruttó érték HUF], REPEAT('■',((SUM([Bizonylat bruttó érték HUF])/" & SqlSzam(BruttoHUFerteka, False) & ")*100)::int ) as [Grafikon]  FROM pt_v_bejovoszamla_tetel WHERE 1=1 " & cWHERE & "GROUP BY [Költséghely] ORDER BY 3 DESC ", BejövőSzámlaÖsszesítésKöltséghelyreToolStripMenuItem.Text, FejlecAdatok, "", cOsszeszamoltMezok, True, Nothing, Nothing, False, Nothing, 0, False, Nothing, "", Nothing, False, "")
        Dolgozom(Me, False)
    End Sub

    Private Sub Usr_DatumTolIg_Load(sender As Object, e As EventArgs) Handles Usr_DatumTolIg.Load

    End Sub

    Private Sub Usr_DatumTolIg_Valtoztatva() Handles Usr_DatumTolIg.Valtoztatva
        FillGrid()
    End Sub

    Private Sub cmd_NavOszMegtekint_Click(sender As Object, e As EventArgs) Handles cmd_NavOszMegtekint.Click
        ' Uses the header id, not the item id; Rows(0) below requires that header to still exist.
        Dim nPt_bejovoszamla_fej_id As Integer = Usr_datagridview1.GetID("pt_bejovoszamla_fej_id")
        If nPt_bejovoszamla_fej_id <= 0 Then Exit Sub
        Dim dt As DataTable = SQL.Sql2DataTable("SELECT [pt_t_ugyfel_id],[Bizonylat sorszám] FROM pt_bejovoszamla_fej WHERE [id]=" & nPt_bejovoszamla_fej_id & " " & "LIMIT 1", False, Nothing)
        NavOnlineSzamlaEgySzamlaLekerEsMutat(CInt(dt.Rows(0)("pt_t_ugyfel_id")), CStr(dt.Rows(0)("Bizonylat sorszám")), "BE")
    End Sub

    ''' <summary>
    ''' CheckStateChanged is handled because the box has three states, and CheckedChanged does not
    ''' fire when moving between Checked and Indeterminate.
    ''' </summary>
    Private Sub chk_Torolt_CheckStateChanged(sender As Object, e As EventArgs) Handles chk_Torolt.CheckStateChanged
        FillGrid()
    End Sub

    Private Sub chk_Torolt_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Torolt.CheckedChanged

    End Sub

    Private Sub Usr_datagridview1_Load(sender As Object, e As EventArgs) Handles Usr_datagridview1.Load

    End Sub

    ''' <summary>
    ''' Colours every row whose Törölt cell is true red; any error, such as a header cell with row
    ''' index -1, is cleared and the formatting left as is.
    ''' </summary>
    Private Sub Usr_datagridview1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles Usr_datagridview1.CellFormatting
        On Error GoTo hiba

        Dim senderGrid = DirectCast(sender, DataGridView)
        Dim aRow As DataGridViewRow = senderGrid.Rows(e.RowIndex)

        If BVal(aRow.Cells("Törölt").Value) = True Then
            aRow.DefaultCellStyle.ForeColor = Color.Red
        End If

        Exit Sub
hiba:
        Err.Clear()
    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub

    ''' <summary>
    ''' Fills the combos and sets default indexes while lLoaded is still False, so their change
    ''' handlers do nothing; then sets lLoaded and loads the grid once.
    ''' </summary>
    Private Sub frm_B_BejoSzamlaKezelese_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Penznem2Cmb(cmb_Penznem, True, "Összes")
        SQL.Sql2ComboBox("SELECT DISTINCT [Pénznem],0 FROM pt_t_penznemekesbankszamlak ORDER BY [Pénznem]", cmb_PenznemOsszes, Nothing, True, "Pénznem", "Összes")
        FillUgyfelCombo(usrcmb_Ugyfel, True, "", "")
        cmb_DatumMezoAlapjan.SelectedIndex = 0
        cmb_KifizetesAllapota.SelectedIndex = 0
        cmd_CsatoltFileok.Enabled = True

        SQL.Sql2ComboBox("SELECT DISTINCT [Költséghely],0 FROM pt_bejovoszamla_fej WHERE [Költséghely]<>'' ORDER BY [Költséghely]", cmb_Koltseghely, Nothing, True, "", "Összes")
        lLoaded = True
        FillGrid()
    End Sub
End Class
