' Lazy loading of the document-operations form's result tabs, grouped summaries, a tab-separated
' export of the itemized list, a bulk NAV Online Számla status refresh and item reservation. Tabs
' are filled on first selection only; the set feltoltottTabok records which tab indices are
' current for the present filter. All grouped tabs build one SQL text from a grouping column list
' and the shared filter cW. The export and the reservation both work from the itemized tab's grid.
' The NAV refresh lists open invoices, optionally sends the unsent ones, then queries and stores
' each transaction's status.
Partial Public Class frm_M_BizonylatMuveletek
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A következő megnyitáskor ezt a bizonylattípust mutatja (a megnyitó állítja be a megnyitás
    ''' előtt, pl. "Számlák megtekintése"); 0 esetén a mentett beállítás szerinti típus. Betöltéskor nullázódik.
    ''' </summary>
    Public Shared nBizonylatMűveletek_MegjelenitendoBiztipId As Integer = 0

    ''' <summary>
    ''' Fülváltáskor csak az aktuális fül töltődik be, és csak egyszer, amíg a FillGrid új szűrésnél
    ''' (feltoltottTabok.Clear) újra nem kéri.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Selection changes while the form is still loading, or with no tab selected, are ignored,
        ' so nothing is queried before the filters are ready.
        If Not lLoaded OrElse IsNothing(TabControl1.SelectedTab) Then Exit Sub
        ' An index already in the set means that tab already holds data for the current filter, so
        ' switching back to it costs nothing.
        If feltoltottTabok.Contains(TabControl1.SelectedIndex) Then Exit Sub
        pt.Dolgozom(Me, True)
        ' Tabs are matched by Name rather than index, so reordering the tab pages does not change
        ' which fill runs.
        Select Case TabControl1.SelectedTab.Name
            Case tp_Bizonylatok.Name : Fillgrid_BizonylatFej(True)
            Case tp_TetelesMegjelenites.Name : Fillgrid_BizonylatTeteles(True)
            Case tp_IdoszakraOsszevon.Name : IdoszakraOsszevontGridFeltoltese()
            Case tp_FizetesiModraOsszevont.Name : FizetesiModraOsszevontFeltoltese()
            Case tp_BepuloTetelSzolgaltatas.Name : BepuloTetelSzolgaltatasFeltoltes()
            Case tp_EgyediMezore.Name : EgyediMezoKivalasztoFeltoltese()
            ' The grouping list goes verbatim into SELECT, GROUP BY and ORDER BY. Quantity is
            ' summed only where the grouping includes the unit of measure, so unlike units are
            ' never added together.
            Case tp_UgyfelreOsszevont.Name : OsszevontGridFeltoltese(UsrGrd_UgyfelreOsszevon, "[Ügyfél neve],[Ügyfél ID]", False)
            Case tp_TetelreOsszevont.Name : OsszevontGridFeltoltese(UsrGrd_TetelreOsszevon, "[Tétel megnevezés],[Mértékegység],[pt_t_tetel_id]", True)
            Case tp_UgyfelEstetelreOsszevon.Name : OsszevontGridFeltoltese(UsrGrd_UgyfelreEstetelreOsszevon, "[Ügyfél neve],[Tétel megnevezés],[Mértékegység],[Ügyfél ID]", True)
            Case tp_TetelCsoportraOsszevont.Name : OsszevontGridFeltoltese(UsrGrd_TetelCsoportraOsszevon, "[Tétel csoport]", False)
            Case tp_SzolgaltatasVagytetel.Name : OsszevontGridFeltoltese(UsrGrd_SzolgaltatasVagyTetel, "[Szolgáltatás]", False)
            Case tp_PenznemreOsszevont.Name : OsszevontGridFeltoltese(usrgrd_PenznemreOsszevont, "[Pénznem]", False)
        End Select
        ' The index is recorded even for a tab with no matching Case, so such a tab is not retried
        ' on every switch.
        feltoltottTabok.Add(TabControl1.SelectedIndex)
        pt.Dolgozom(Me, False)
    End Sub

    ''' <summary>
    ''' Összevont fül a bizonylattételekből a FillGrid szűrésével (cW), mint a fizetési módra
    ''' összevont: sorok száma és könyvelési pénznemű összegek, választott devizánál a deviza
    ''' összegek is; tételes csoportosításnál a mennyiség összege is.
    ''' </summary>
    Private Sub OsszevontGridFeltoltese(grd As usr_datagridview, cCsoportositoMezok As String, lMennyiseg As Boolean)
        ' With "[Pénznem]" and no quantity this gives "SELECT [Pénznem],COUNT(*) AS
        ' [Sor],SUM([Tétel nettó érték KV]) AS ..., SUM([Tétel bruttó érték KV]) AS ... ".
        Dim c As String = "SELECT " & cCsoportositoMezok & ",COUNT(*) AS [Sor]," & If(lMennyiseg, "SUM([Mennyiség]) AS [SUM:Mennyiség],", "") &
                          "SUM([Tétel nettó érték KV]) AS [SUM:Tétel nettó érték KV],SUM([Tétel bruttó érték KV]) AS [SUM:Tétel bruttó érték KV] "
        ' Currency columns are added only when an entry after the first is chosen and it is not
        ' HUF. The currency code becomes part of each column name, e.g. "Tétel nettó érték EUR".
        If cmb_Penznem.SelectedIndex > 0 And cmb_Penznem.Text <> "HUF" Then
            c &= ",SUM([Tétel nettó érték]) AS [Tétel nettó érték " & cmb_Penznem.Text & "],SUM([Tétel bruttó érték]) AS [Tétel bruttó érték " & cmb_Penznem.Text & "] "
        End If
        ' cW sits directly between FROM and GROUP BY, so it must be empty or a complete WHERE
        ' clause ending in a space.
        c &= "FROM pt_v_m_bizonylat_tetel " & cW & "GROUP BY " & cCsoportositoMezok & " ORDER BY " & cCsoportositoMezok
        grd.Adatfeltoltes(c)
    End Sub

    ''' <summary>
    ''' A Tételes megjelenítés fül sorai (látható oszlopok, fejléccel) tabulátorral tagolt fájlba
    ''' (cFileName); a folyamatjelző ablakot OK-val zárja.
    ''' </summary>
    Private Sub TételesListaExportálásaTruckRepairToolStripMenuItem_Click_Csinald(ByRef f As frm_X_Dolgozom)
        Try
            ' The export reads the grid, so the itemized tab is filled first if it has not been
            ' loaded for the current filter.
            If Not feltoltottTabok.Contains(TabControl1.TabPages.IndexOf(tp_TetelesMegjelenites)) Then Fillgrid_BizonylatTeteles(True)
            Dim grd As DataGridView = UsrGrd_TetelesMegjelenites.DataGridView1
            ' Header and rows use this same list: visible columns in on-screen order.
            Dim aOszlopok As List(Of DataGridViewColumn) = grd.Columns.Cast(Of DataGridViewColumn).Where(Function(o) o.Visible).OrderBy(Function(o) o.DisplayIndex).ToList()
            f.Kiir(TételesListaExportálásaTruckRepairToolStripMenuItem.Text)
            ' Math.Max keeps the progress range at least 1 for an empty grid.
            f.ProgressBarIni(Math.Max(grd.Rows.Count, 1))
            Using sw As New IO.StreamWriter(cFileName, False, System.Text.Encoding.UTF8)
                sw.WriteLine(String.Join(vbTab, aOszlopok.Select(Function(o) o.HeaderText)))
                For Each sor As DataGridViewRow In grd.Rows
                    If sor.IsNewRow Then Continue For
                    ' Tabs and CRLF inside values become spaces, so each value stays in its own
                    ' column and each row stays on one line. FormattedValue writes each value as
                    ' it is displayed.
                    sw.WriteLine(String.Join(vbTab, aOszlopok.Select(Function(o) Replace(Replace(pt.Strim(sor.Cells(o.Index).FormattedValue, "", False), vbTab, " "), vbCrLf, " "))))
                    f.ProgressBarIncrement()
                Next
            End Using
            ' The caller learns the outcome through DialogResult, which is set on both paths
            ' before Close.
            f.DialogResult = DialogResult.OK
        Catch ex As Exception
            pt.HibaUz("A tételes lista exportálása nem sikerült: " & cFileName, ex)
            f.DialogResult = DialogResult.Cancel
        End Try
        f.Close()
    End Sub

    ''' <summary>
    ''' A nyitott (nem DONE) NAV online számlák frissítése: a még be nem küldött ("..." vagy üres
    ''' tranzakció azonosítójú) számlák beküldése (megerősítés után), majd a tranzakciók státuszának
    ''' lekérdezése és rögzítése. A "-" azonosítójú (nem beküldendő) számlák kimaradnak.
    ''' </summary>
    Private Sub NavOnlineSzamlakStatuszFrissitese()
        ' Rows whose invoiceStatus or TransactionID is NULL are kept because COALESCE turns NULL
        ' into an empty string. A document with no matching block has NULL in the register-mode
        ' column, fails the FALSE test and is excluded.
        Dim dt As DataTable = pt.SQL.Sql2DataTableP("SELECT pt_m_bizonylat_fej.[id],pt_m_bizonylat_fej.[NAV Online Számla TransactionID] FROM pt_m_bizonylat_fej " &
                                                   "LEFT JOIN pt_t_bizonylat_tombok ON pt_t_bizonylat_tombok.[id]=pt_m_bizonylat_fej.[pt_t_bizonylat_tombok_id] " &
                                                   "WHERE pt_m_bizonylat_fej.[pt_x_bizonylattipus_id]=? AND pt_m_bizonylat_fej.[tmp]=FALSE " &
                                                   "AND pt_m_bizonylat_fej.[PTSZ programból átvett bizonylat]=FALSE AND pt_t_bizonylat_tombok.[Bizonylatnyilvántartó üzemmód]=FALSE " &
                                                   "AND pt_m_bizonylat_fej.[Kelt]>=? " &
                                                   "AND COALESCE(pt_m_bizonylat_fej.[NAV Online Számla invoiceStatus],'')<>'DONE' " &
                                                   "AND COALESCE(pt_m_bizonylat_fej.[NAV Online Számla TransactionID],'')<>'-' ORDER BY pt_m_bizonylat_fej.[id]", {pt.Biztip.Szamla, New Date(2018, 7, 1)}, False)
        If dt.Rows.Count = 0 Then
            pt_MsgBox.MsgBox("Nincs nyitott (nem DONE státuszú) számla.", MsgBoxStyle.Information, ÖsszesNeToolStripMenuItem.Text)
            Exit Sub
        End If
        ' Unsent rows have a NULL, empty or "..." id. The user is asked only once, before the
        ' loop.
        Dim nBekuldetlen As Integer = dt.Select("[NAV Online Számla TransactionID] IS NULL OR [NAV Online Számla TransactionID]='' OR [NAV Online Számla TransactionID]='...'").Length
        Dim lKuldhet As Boolean = False
        If nBekuldetlen > 0 Then
            lKuldhet = pt_MsgBox.MsgBox(nBekuldetlen & " nyitott számla még nincs beküldve a NAV Online Számla rendszerébe. Beküldés most?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ÖsszesNeToolStripMenuItem.Text) = MsgBoxResult.Yes
        End If

        pt.Dolgozom(Me, True)
        frm_Main_ref.ProgressBarStart(dt.Rows.Count, ÖsszesNeToolStripMenuItem.Text)
        Dim nav As New cls_NAV_2018_onlineszamla
        Dim nDone As Integer = 0, nHiba As Integer = 0
        For Each r As DataRow In dt.Rows
            frm_Main_ref.ProgressBarLepj()
            Dim cTranz As String = pt.Strim(r("NAV Online Számla TransactionID"), "", False)
            Try
                If cTranz = "" OrElse cTranz = "..." Then
                    ' An unsent row counts as failed if sending was declined, if Kuldes returns
                    ' False, or if the id is still empty or "..." after the call. Only a row that
                    ' now has a real id goes on to the status query.
                    If Not lKuldhet OrElse Not nav.Kuldes(CInt(r("id")), cTranz, True) OrElse cTranz = "" OrElse cTranz = "..." Then nHiba += 1 : Continue For
                End If
                Dim cStatus As String = pt.Strim(nav.queryTransactionStatus(cTranz), "", False)
                ' An empty status counts as failed and leaves the row unchanged.
                If cStatus = "" Then nHiba += 1 : Continue For
                ' The status is stored exactly as returned, together with the refresh time.
                pt.SQL.Sql2ExecuteP("UPDATE pt_m_bizonylat_fej SET [NAV Online Számla invoiceStatus]=?,[NAV Online Számla invoiceStatus utoljára frissítve]=NOW() WHERE [id]=?", {cStatus, CInt(r("id"))})
                If pt.UA(cStatus) = "DONE" Then nDone += 1
            Catch ex As Exception
                ' A failure on one row is counted, and the loop moves on to the next row.
                nHiba += 1
            End Try
        Next
        frm_Main_ref.ProgressBarStop()
        ' The document grid is reloaded so the new statuses are shown.
        UsrGrd_Bizonylatok.AdatFrissites(False)
        pt.Dolgozom(Me, False)
        ' The exclamation style appears only when at least one row failed.
        pt_MsgBox.MsgBox("Kész: " & ÖsszesNeToolStripMenuItem.Text & vbCrLf & "Nyitott számlák: " & dt.Rows.Count & vbCrLf & "DONE státuszú lett: " & nDone & vbCrLf & "Nem frissíthető (hiba vagy nincs beküldve): " & nHiba,
                         IIf(nHiba = 0, MsgBoxStyle.Information, MsgBoxStyle.Exclamation), ÖsszesNeToolStripMenuItem.Text)
    End Sub

    ''' <summary>
    ''' A Tételes megjelenítés kijelölt sorának tételét a bizonylat ügyfelének foglalásba és/vagy
    ''' rendelésbe teszi (foglaláskezelő adatlap).
    ''' </summary>
    Private Sub FoglalRendel()
        ' Works only on the itemized tab, whose grid supplies both ids.
        If Not pt.FunkcioEzekenFulekenHasznalhato(TabControl1.SelectedTab, tp_TetelesMegjelenites) Then Exit Sub
        UsrGrd_TetelesMegjelenites.HaNincsKijelolveSorDeVanEgySoraAkkorJeloljeKiAzAktualist()
        ' Nothing opens without a selected row that has a positive item id.
        If UsrGrd_TetelesMegjelenites.GetID("Tétel ID") <= 0 Then Exit Sub
        Dim frm As New frm_R_Foglalasokkezelese_TeteltFoglalasbaEsRendelesbeTesz
        frm.nPt_t_ugyfel_id_ini = UsrGrd_TetelesMegjelenites.GetID("Ügyfél ID")
        frm.nPt_raktar_keszlet_id = 0
        frm.nPt_t_tetel_id = UsrGrd_TetelesMegjelenites.GetID("Tétel ID")
        ' The itemized grid is reloaded only when the form closes with OK.
        If pt.ShowForm(frm, ToolTip1, Me, FoglalRendelToolStripMenuItem, True, True) = DialogResult.OK Then UsrGrd_TetelesMegjelenites.AdatFrissites(False)
    End Sub

End Class
